' Keeps the application's settings in one shared instance. On first use it loads them from an XML
' file under the user's application data folder, and falls back to defaults when that file is
' missing or cannot be read. After loading, handlers on every table rewrite the whole file
' whenever a row is added, changed or deleted, so edits persist at once. The shared
' CurrentOpenFileName property treats the OpenFiles table as a recent-files list and raises a
' shared PropertyChanged event on every set.
Imports System.ComponentModel
Imports System.IO

Friend NotInheritable Class ClsSettings
    Inherits Settings

    ''' <summary>
    ''' Built when the class is first used, so init has read the file before any caller can reach
    ''' Instance.
    ''' </summary>
    Private Shared pInstance As ClsSettings = New ClsSettings()
    Private Sub New()
        Init()
    End Sub

    Shared ReadOnly Property Instance() As ClsSettings
        Get
            Return pInstance
        End Get
    End Property

    Private Shared pCurrentOpenFileName As String
    Shared Property CurrentOpenFileName() As String
        Get
            ' With no cached name, the list is searched newest first for a file that still exists;
            ' if none exists or the list is empty, the example file is used instead.
            If pCurrentOpenFileName Is Nothing Then
                For FileCount = Instance.OpenFiles.Count - 1 To 0 Step -1
                    pCurrentOpenFileName = Instance.OpenFiles(FileCount).Filename
                    If File.Exists(pCurrentOpenFileName) Then Exit For
                Next
                If Not File.Exists(pCurrentOpenFileName) Then
                    pCurrentOpenFileName = FrmGasCalc.App.LicenseHandler.FullPath & "example.xga"
                End If
            End If
            Return pCurrentOpenFileName
        End Get
        Set(ByVal value As String)
            ' A new name is appended to a copy of the list, dropping the oldest first when ten are
            ' held, so the list never exceeds ten entries. Duplicates of older entries are not
            ' removed. Empty, Nothing or unchanged values only update the cache.
            If Not String.IsNullOrEmpty(value) AndAlso Not value.Equals(pCurrentOpenFileName) Then
                Dim templist As New List(Of String)
                For Each row As Settings.OpenFilesRow In Instance.OpenFiles
                    templist.Add(row.Filename)
                Next
                If templist.Count > 9 Then templist.RemoveAt(0)
                templist.Add(value)

                Instance.OpenFiles.Clear()
                For Each Filename In templist
                    Dim nr = Instance.OpenFiles.NewOpenFilesRow()
                    nr.Filename = Filename
                    ' Each added row raises RowChanged, so the file is rewritten once per row.
                    Instance.OpenFiles.Rows.Add(nr)
                Next
                pCurrentOpenFileName = value
            Else
                pCurrentOpenFileName = value
            End If
            RaiseEvent PropertyChanged(Nothing, New PropertyChangedEventArgs("CurrentOpenFileName"))
        End Set
    End Property

    Private ReadOnly Property SettingsPath As String
        Get
            Dim builder As New System.Text.StringBuilder
            builder.Append(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
            builder.Append(IO.Path.DirectorySeparatorChar)
            builder.Append("GasCalc2")
            builder.Append(IO.Path.DirectorySeparatorChar)
            ' The trailing separator lets callers append a file name directly.
            Return builder.ToString
        End Get
    End Property
    Private Sub init()
        If File.Exists(SettingsPath & "Settings.xml") Then
            Try
                ReadXml(SettingsPath & "Settings.xml")
            Catch ex As Exception
                MsgBox("Corrupt settings! Restoring defaults!")
                InitStandardValuesAndSave()
            End Try
        Else
            If Not Directory.Exists(SettingsPath) Then Directory.CreateDirectory(SettingsPath)
            InitStandardValuesAndSave()
        End If
        ' Handlers are attached only after loading, so reading the XML triggers no saves.
        For Each tbl As DataTable In Tables
            AddHandler tbl.RowChanged, AddressOf AnyTableRowChanged
            AddHandler tbl.RowDeleted, AddressOf AnyTableRowChanged
            AddHandler tbl.TableNewRow, AddressOf AnyTableNewRow
        Next
    End Sub

    Private Sub save()
        If Not Directory.Exists(SettingsPath) Then Directory.CreateDirectory(SettingsPath)
        WriteXml(SettingsPath & "Settings.xml")
    End Sub

    Private Sub InitStandardValuesAndSave()
        If LanguageSettings.Rows.Count < 1 Then
            Dim row = LanguageSettings.NewLanguageSettingsRow()
            row.LastLanguage = "EN"
            LanguageSettings.Rows.Add(row)
        Else
            ' Defaults reset the language to EN and seed the example file only into an empty list,
            ' then write the file, replacing a corrupt one.
            CType(LanguageSettings.Rows(0), Settings.LanguageSettingsRow).LastLanguage = "EN"
        End If

        If OpenFiles.Rows.Count < 1 Then
            Dim row = OpenFiles.NewOpenFilesRow
            row.Filename = FrmGasCalc.App.LicenseHandler.FullPath & "example.xga"
            OpenFiles.Rows.Add(row)
        End If
        save()
    End Sub
    Private Sub AnyTableRowChanged(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        save()
    End Sub
    Private Sub AnyTableNewRow(ByVal sender As Object, ByVal e As DataTableNewRowEventArgs)
        save()
    End Sub
    Public Shared Event PropertyChanged As PropertyChangedEventHandler
End Class
