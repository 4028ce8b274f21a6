' Shows the program's license status and lets the user request or install a license. On load it
' clears the info link, fills the status label and module grid from the license handler held in
' pApplication, and fills in the version label. The request button writes a JSON file holding the
' file version and device ID into a chosen folder. It then shows a support message in the info
' link; clicking that link opens a mail address. The key button passes a chosen .lic file to the
' handler and refills the grid, so the form shows the new state straight away.
Imports System.Reflection
Imports SmartSim.License
Imports System.Text.Json

<Security.Permissions.UIPermission(Security.Permissions.SecurityAction.Assert, Unrestricted:=True)>
Friend Class FrmLicenseInfo

    Private Const GasCalcSupportEmail As String = "support@vendor.example"

    Private pApplication As IApplication

    Sub New(application As IApplication)
        pApplication = application
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub FrmLicense_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        showInfo("")

        InitializeValues()

        Dim ver As Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
        ' lblVersion.Text is used as the format template, so its text must hold {0}..{3} for the
        ' version parts and {4} for the bitness; IntPtr.Size is 8 in a 64-bit process, giving 64.
        lblVersion.Text = String.Format(System.Globalization.CultureInfo.InvariantCulture, lblVersion.Text, ver.Major, ver.Minor, ver.Build, ver.Revision, IntPtr.Size * 8)

    End Sub

    ''' <summary>
    ''' Valid gives " Licensed ", Demo gives " Demo ", and every other state falls through to " ---
    ''' ".
    ''' </summary>
    Private Function ToLicenseStateString(state As LicenseState) As String

        If state = LicenseState.Valid Then
            Return " Licensed "

        ElseIf state = LicenseState.Demo Then
            Return " Demo "
        End If

        Return " --- "

    End Function

    ''' <summary>
    ''' Runs on load and again after SetKey; clearing the rows first keeps the second run from
    ''' appending a duplicate set of twelve rows.
    ''' </summary>
    Private Sub InitializeValues()

        labLicenseState.Text = pApplication.LicenseHandler.LicenseStateAsString

        ' Show if a module license is expired
        dgvModules.Rows.Clear()
        Dim ExpireDate As String = " --- "
        ' New DateTime() equals DateTime.MinValue, so a date no later than that counts as unset
        ' and the column shows " --- ".
        If pApplication.LicenseHandler.MinimumModuleExpireDate > New DateTime() Then
            ExpireDate = pApplication.LicenseHandler.MinimumModuleExpireDate.ToShortDateString()
        End If
        ' Cells follow the grid's column order (name, state, expiry), and every row shares the one
        ' minimum expiry date rather than a per-module date.
        dgvModules.Rows.Add("Gas properties", ToLicenseStateString(pApplication.LicenseHandler.Lic_GasProperties), ExpireDate)
        dgvModules.Rows.Add("Combustion", ToLicenseStateString(pApplication.LicenseHandler.Lic_Combustion), ExpireDate)
        dgvModules.Rows.Add("CO2 emission", ToLicenseStateString(pApplication.LicenseHandler.Lic_CO2Emission), ExpireDate)
        dgvModules.Rows.Add("Methane number", ToLicenseStateString(pApplication.LicenseHandler.Lic_MethaneNumber), ExpireDate)
        dgvModules.Rows.Add("SGERG", ToLicenseStateString(pApplication.LicenseHandler.Lic_SGERG), ExpireDate)
        dgvModules.Rows.Add("AGA8", ToLicenseStateString(pApplication.LicenseHandler.Lic_AGA8), ExpireDate)
        dgvModules.Rows.Add("GERG Water", ToLicenseStateString(pApplication.LicenseHandler.Lic_GERGWater), ExpireDate)
        dgvModules.Rows.Add("Pre-Heater", ToLicenseStateString(pApplication.LicenseHandler.Lic_PreHeater), ExpireDate)
        dgvModules.Rows.Add("GERG 2008", ToLicenseStateString(pApplication.LicenseHandler.Lic_Gerg2008), ExpireDate)
        dgvModules.Rows.Add("Transport properties", ToLicenseStateString(pApplication.LicenseHandler.Lic_TransportProperties), ExpireDate)
        dgvModules.Rows.Add("Compressor", ToLicenseStateString(pApplication.LicenseHandler.Lic_Compressor), ExpireDate)
        dgvModules.Rows.Add("Orifice", ToLicenseStateString(pApplication.LicenseHandler.Lic_Orifice), ExpireDate)

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' On a Form, FindForm returns the form itself, so this closes this window.
        FindForm.Close()
    End Sub

    Private Sub labInfo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles labInfo.LinkClicked
        Try
            Dim txt As String = "mailto:" & GasCalcSupportEmail
            ' Starting a mailto URI hands it to the system's default mail handler; if that fails,
            ' the catch leaves the form unchanged.
            Diagnostics.Process.Start(txt)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Whitespace-only text is trimmed to empty and hides the label, which is why showInfo("")
    ''' serves as the reset call.
    ''' </summary>
    Private Sub showInfo(ByVal message As String)
        message = message.Trim()
        If message.Length > 0 Then
            labInfo.Visible = True
        Else
            labInfo.Visible = False
        End If
        labInfo.Text = message
    End Sub

    Private Sub btnGenerateRequest_Click(sender As Object, e As EventArgs) Handles btnGenerateRequest.Click

        Dim fileName As String = "license.req"

        Dim dialog As FolderBrowserDialog =
            New FolderBrowserDialog()

        dialog.Description = "Please select destination to store license request file." & vbCrLf &
                              "File name: " & fileName

        If dialog.ShowDialog() = DialogResult.OK Then
            Dim filePath As String = dialog.SelectedPath & "\" & fileName

            Dim request = New With {
                .Version = "GC" & Assembly.GetExecutingAssembly().
                    GetCustomAttribute(Of AssemblyFileVersionAttribute)().Version,
                .DeviceID = InfoService.GetCurrentWindowsDeviceId().ToString()
            }

            Dim opt = New JsonSerializerOptions() With {
                .WriteIndented = True
            }

            ' WriteAllText overwrites any license.req already in that folder.
            IO.File.WriteAllText(filePath, JsonSerializer.Serialize(request, opt))

            showInfo("Please send your stored license request file to " & GasCalcSupportEmail &
               ", to get a new license key.")
        Else
            ' Cancelling the dialog clears any earlier message.
            showInfo("")
        End If

    End Sub

    Private Sub btnSetKey_Click(sender As Object, e As EventArgs) Handles btnSetKey.Click

        showInfo("")

        Dim openFileDialog As New OpenFileDialog
        openFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        openFileDialog.Multiselect = False
        openFileDialog.RestoreDirectory = True
        openFileDialog.Filter = "license file (*.lic)|*.lic"

        If openFileDialog.ShowDialog = DialogResult.OK Then
            ' SetKey receives the file path, not the file contents; re-running InitializeValues
            ' refreshes both the status label and the grid.
            pApplication.LicenseHandler.SetKey(openFileDialog.FileName)
            InitializeValues()
        End If

    End Sub

End Class
