Imports System.IO

''' <summary>
''' The GasCalc2 tests run as one collection. Before the first of them the user's settings file is
''' kept (or noted as absent); after the last it is put back as it was, and the test's analysis
''' file is removed from the temp folder.
''' </summary>
<CollectionDefinition("GasCalc2")>
Public Class UserFiles
    Implements ICollectionFixture(Of UserFiles), IDisposable

    Private ReadOnly SettingsFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "GasCalc2", "Settings.xml")
    Private ReadOnly SettingsBytes As Byte() = If(File.Exists(SettingsFile), File.ReadAllBytes(SettingsFile), Nothing)

    Public Sub Dispose() Implements IDisposable.Dispose
        If SettingsBytes Is Nothing Then File.Delete(SettingsFile) Else File.WriteAllBytes(SettingsFile, SettingsBytes)
        File.Delete(Path.Combine(Path.GetTempPath(), "MenuTests.xga"))
    End Sub
End Class
