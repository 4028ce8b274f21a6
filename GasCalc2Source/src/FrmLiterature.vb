' Shows a literature list form in which each reference becomes a numbered row with a link, and
' clicking a link opens the matching PDF embedded in the assembly. The constructor builds the rows
' from the shared DOCUMENTS list and stores each entry in its link's Tag. LinkClicked reads that
' Tag back and passes the entry to OpenDocument. OpenDocument checks the entry's Active state
' against the license flag set during Load, copies the resource to the user app-data folder on
' first use and opens that copy. myOwner is assigned at the end of the constructor so that Load
' can take the owner's icon.
Option Strict On
Option Explicit On
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Resources
Imports System.Windows.Forms

Friend Class FrmLiterature
    Private myOwner As FrmGasCalc

    ''' <summary>
    ''' Decides whether and how a reference can be opened: Disable gives a disabled link and
    ''' OpenDocument ignores it, License needs the documentation-files license, and Allways opens
    ''' without a license check.
    ''' </summary>
    Friend Enum Active
        Disable = 0
        License = 1
        Allways = 2
    End Enum

    ''' <summary>
    ''' One reference entry; FileName is empty for entries that have no embedded file.
    ''' </summary>
    Friend Class LiteratureDocument
        Public Active As Active
        Public Number As Integer
        Public FileName As String
        Public Title As String

        Private Shared _INVALID_RESOURCE_CHARS As String = "[]- "

        Public Sub New(ByVal active As Active, ByVal number As Integer, ByVal fileName As String, ByVal title As String)
            Me.Active = active
            Me.Number = number
            Me.FileName = fileName
            Me.Title = title
        End Sub

        ''' <summary>
        ''' Strips the characters in _INVALID_RESOURCE_CHARS and cuts off the text from the last
        ''' kept dot onward. For example, "[06]_Methane_Number_ASUE.pdf" becomes
        ''' "06_Methane_Number_ASUE".
        ''' </summary>
        Public Function GetResourceName() As String
            Dim result As New Text.StringBuilder(Me.FileName.Length)
            Dim extensionDot As Integer = -1

            For Each c In Me.FileName
                If _INVALID_RESOURCE_CHARS.Contains(c) Then
                Else
                    If c = "." Then
                        ' Overwritten on every dot, so only the last dot marks the extension. Its
                        ' index is taken in the filtered result, not in FileName.
                        extensionDot = result.Length
                    End If
                    result.Append(c)
                End If
            Next

            ' A dot at index 0 is not treated as an extension, so a name like ".pdf" stays whole.
            ' With no dot, the value stays -1 and nothing is removed.
            If extensionDot > 0 Then
                result.Remove(extensionDot, result.Length - extensionDot)
            End If

            Return result.ToString
        End Function

    End Class

    ''' <summary>
    ''' Numbers are shown as "[n]" labels in list order, and entries are not sorted by them. Each
    ''' file name with content starts with the same "[n]" prefix.
    ''' </summary>
    Friend Shared DOCUMENTS As New List(Of LiteratureDocument) From {
        New LiteratureDocument(Active.Disable, 1, "", "ISO 6976 (1995): Natural Gas - calculation of calorific values, density, relative density and Wobbe index from composition, second edition 1995-12-01, corrected and reprinted 1996-02-01."),
        New LiteratureDocument(Active.Disable, 2, "", "DIN EN ISO 6976 (2005): Erdgas - Berechnung von Brenn- und Heizwert, Dichte, relativer Dichte und Wobbeindex aus der Zusammensetzung, September 2005."),
        New LiteratureDocument(Active.Disable, 3, "", "ISO 6976 (2016) Natural gas – Calculation of calorific values, density, relative density and Wobbe indices from composition, December 2016."),
        New LiteratureDocument(Active.Disable, 4, "", "DIN EN ISO 6976 (2016): Erdgas - Berechnung von Brenn- und Heizwert, Dichte, relativer Dichte und Wobbeindex aus der Zusammensetzung, Dezember 2016."),
        New LiteratureDocument(Active.Disable, 5, "", "ISO 14912 (2003): Gas analysis – Conversion of gas mixture composition data, first edition (2003).  "),
        New LiteratureDocument(Active.Allways, 6, "[06]_Methane_Number_ASUE.pdf", "BHKW und Methanzahl, Einfluss der Gasbeschaffenheit auf den Motorenbetrieb. ASUE (Arbeitsgemeinschaft für sparsamen und umweltfreundlichen Energieverbrauch E.V.)"),
        New LiteratureDocument(Active.Disable, 7, "", "EN 16726 (2015): Gas infrastructure – Quality of gas – Group H, December 2015 (English Version). "),
        New LiteratureDocument(Active.Allways, 8, "[08]_Transport_VDI.pdf", "DIN EN 16726 (2015): Gasinfrastruktur – Beschaffenheit von Gas – Gruppe H, April 2016. "),
        New LiteratureDocument(Active.Allways, 9, "[09]_Methane_Number_gwf-141_1.pdf", "P. Schley und H. Frieling: Bestimmung der Methanzahl aus Gasbeschaffen-heits¬¬¬kenngrößen. gwf-Gas/Erdgas, 141 (2000) Nr. 1, S. 714-719."),
        New LiteratureDocument(Active.Disable, 10, "", "ISO 12213-2: Natural Gas - Calculation of Compression Factor. Part 2: Calculation Using a Molar Composition Analysis, second edition (2006)."),
        New LiteratureDocument(Active.Disable, 11, "", "ISO 12213-3: Natural Gas - Calculation of Compression Factor. Part 3: Calculation Using Physical Properties. International Standard ISO 12213, second edition (2006)."),
        New LiteratureDocument(Active.Allways, 12, "[12]_Transport_Int.J.Themophys.Vol25.No6.p1623.pdf", "P. Schley, M. Jaeschke, C. Küchenmeister and E. Vogel: Viscosity Measurement and Predictions for Natural Gas. International Journal of Thermophysics, Vol. 25, No. 6, November 2004."),
        New LiteratureDocument(Active.Disable, 13, "", "P. Schley: Thermodynamische Stoffgrößen von Erdgasen zur Beschreibung einer kritischen Düsenströmung. VDI Fortschritt-Berichte, Reihe 7 (2001) Nr. 418, VDI Verlag, Düsseldorf."),
        New LiteratureDocument(Active.Allways, 14, "[14]_GERG2004_TM15.pdf", "O. Kunz, R. Klimeck, W. Wagner and M. Jaeschke: The GERG-2004 Wide Range Reference Equation of State for Natural Gases and Other Mixtures. GERG Technical Monograph TM 15, Fortschritt-Berichte VDI, Reihe 6, Nr. 557 April 2007."),
        New LiteratureDocument(Active.Disable, 15, "", "ISO 18453: Natural Gas – Correlation between water content and water dew point, first edition (2004)."),
        New LiteratureDocument(Active.Allways, 16, "[16]_Combustion.pdf", "P. Schley: Verbrennungsrechung auf Basis einer molaren Gasanalyse. Interner Bericht E.ON Valteza AG, Abteilung Energiemesstechnik. Mai 2007."),
        New LiteratureDocument(Active.Disable, 17, "", "ISO 20765-1: Natural Gas - Calculation of thermodynamic properties. Part 1: Gas phase properties for transmission and distribution application. First edition (2005)."),
        New LiteratureDocument(Active.Disable, 18, "", "ISO 20765-2: Natural Gas - Calculation of thermodynamic properties. Part 2: Single-phase properties (gas, liquid, and dense fluid) for extended ranges of application (2015)."),
        New LiteratureDocument(Active.Disable, 19, "", "ISO 5167: Measurement of Fluid Flow by Means of Pressure Differential Devices Inserted in Circular Cross-Section Conduits. Part 1: General Principles and Requirements. Part 2: Orifice Plates. Second edition, 2003-03-01."),
        New LiteratureDocument(Active.Allways, 20, "[20]_CO2_gwf_7-8_2010.pdf", "P. Schley: Alternatives Verfahren zur Bestimmung des CO2-Emissionsfaktors und des Heizwertes von Erdgasen, gwf-Gas/Erdgas, 151 (1010) Nr. 7-8, S. 462-474."),
        New LiteratureDocument(Active.Allways, 21, "[21]_CO2_gwf_international_2010.pdf", "P. Schley: Alternative Method to Determine the CO2 Emission Factors and Inferior Calorific Values of Natural Gases, gwf 2010 international, p. 32-37."),
        New LiteratureDocument(Active.Disable, 22, "", "DVGW Arbeitsblatt G 685-6, Gasabrechnung – Kompressibilitätszahl (K-Zahl). Deutscher Verein des Gas- und Wasserfachs e. V., Bonn, August 2022."),
        New LiteratureDocument(Active.Allways, 23, "[23]_DVGW_Forschung_Technischer_Bericht_SGERG-mod-H2.pdf", "DVGW Forschung, Technischer Bericht PK 1-5-3. Berechnung von Realgasfaktoren und K-Zahlen mit der modifizierten SGERG-Gleichung SGERG-mod-H2. 21. November 2021, korrigiert am 19. Mai 2022."),
        New LiteratureDocument(Active.Allways, 24, "[24]_DVGW_Research_Technical_Report_SGERG-mod-H2.pdf", "DVGW Forschung, Technical Report PK 1-5-3. Calculation of Compression Factors and Gas Law Deviation Factors Using the Modified SGERG-Equation SGERG-mod-H2. January 30th , 2021, corrected on May 19th, 2022.")
     }

    Friend Sub New(ByVal myOwner As FrmGasCalc)
        InitializeComponent()

        Me.TLP.Controls.Clear()
        ' Adds one row beyond the documents for the filler row appended after the loop.
        Me.TLP.RowCount = DOCUMENTS.Count + 1
        Me.TLP.RowStyles.Clear()

        ' Only the font size is changed, and the family is kept. Child labels take this font
        ' because they set none of their own.
        Me.TLP.Font = New Font(Me.TLP.Font.FontFamily, 12)

        Dim row As Integer = 0
        For Each doc In DOCUMENTS
            ' AutoSize rows grow to fit titles that wrap under DockStyle.Fill.
            Me.TLP.RowStyles.Add(New RowStyle(SizeType.AutoSize))

            Dim nr As New Label()
            nr.Text = "[" & doc.Number.ToString & "]"
            nr.AutoSize = True
            nr.Dock = DockStyle.Fill
            nr.Margin = New Padding(10)
            Me.TLP.Controls.Add(nr, 0, row)


            Dim link As New LinkLabel()
            link.AutoSize = True
            link.Text = doc.Title
            ' A disabled LinkLabel raises no Click, so Disable entries never reach OpenDocument
            ' through the UI.
            link.Enabled = (doc.Active <> Active.Disable)
            link.Dock = DockStyle.Fill
            link.Margin = New Padding(10)
            ' The Tag carries the entry to LinkClicked, which is how the shared handler knows
            ' which document was clicked.
            link.Tag = doc
            AddHandler link.Click, AddressOf LinkClicked

            Me.TLP.Controls.Add(link, 1, row)
            row += 1
        Next

        ' This filler row takes up the remaining height, so the AutoSize rows above stay packed at
        ' the top.
        Me.TLP.RowStyles.Add(New RowStyle(SizeType.Percent, 100))

        Me.myOwner = myOwner

    End Sub

    Private Sub FrmLiterature_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = myOwner.Icon
        Me.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_HelpLiterature")

        ' The license state is read once when the form loads. OpenDocument uses this stored flag,
        ' so a license change while the form is open has no effect until it is reopened.
        Me.lic = (FrmGasCalc.App.LicenseHandler.Lic_DocumentationFiles <> GasCalc.LicenseState.None)

    End Sub

    Private lic As Boolean
    ''' <summary>
    ''' Shows a notice in a FrmWorking window for one second and then disposes it. The Sleep blocks
    ''' this form's UI thread for that second. A client height of 0 leaves little more than the
    ''' caption bar visible.
    ''' </summary>
    Private Sub showLicMessage()
        Dim owner As Form = Me
        Dim nLicForm As New FrmWorking(owner)
        nLicForm.Text = "                                         " & ClsMultiLanguage.getItemNameFor("LicenceMessages_Documents")
        nLicForm.ClientSize = New Size(340, 0)
        nLicForm.TopMost = True
        nLicForm.Show()
        Threading.Thread.Sleep(1000)
        nLicForm.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Me.FindForm.Close()
    End Sub

    ''' <summary>
    ''' License entries are refused with a notice when lic is False, before any file access takes
    ''' place.
    ''' </summary>
    Private Sub OpenDocument(ByVal document As LiteratureDocument)
        If document.Active = Active.Disable Then
            Exit Sub
        Else
            If (document.Active = Active.License) AndAlso Not lic Then
                showLicMessage()
                Exit Sub
            End If

        End If

        ' The extracted copy keeps the original file name, including the "[n]" prefix, directly
        ' under the per-user application data folder.
        Dim fileAppPath As String = Application.UserAppDataPath & "\" & document.FileName
        ' The resource name is built from the raw FileName with a fixed namespace prefix.
        Dim resName As String = "GasCalc2.Source." & document.FileName
        Dim s = Assembly.GetExecutingAssembly.GetManifestResourceStream(resName)


        Try
            ' A missing resource (s is Nothing) creates no file, so no empty copy is opened later.
            If Not File.Exists(fileAppPath) AndAlso s IsNot Nothing Then
                Dim streamToCopy As New FileStream(fileAppPath, FileMode.OpenOrCreate, FileAccess.Write)
                s.CopyTo(streamToCopy)
                streamToCopy.Close()
            End If

            ' Opens the file with the shell's default handler for its extension. If no copy exists
            ' because the resource was missing, this throws and the Catch below handles it.
            Process.Start(fileAppPath)
        Catch ex As Exception
            ' Any failure in copying or launching ends up here and only shows the stack trace.
            MsgBox(ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' Wired to Click on every generated link. The TryCasts make a sender or Tag of another type do
    ''' nothing instead of throwing.
    ''' </summary>
    Private Sub LinkClicked(sender As Object, e As EventArgs)
        Dim link = TryCast(sender, LinkLabel)

        If link IsNot Nothing Then
            Dim attachedDoc = TryCast(link.Tag, LiteratureDocument)
            If attachedDoc IsNot Nothing Then
                OpenDocument(attachedDoc)
            End If
        End If
    End Sub

End Class
