Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' Loads a native module from the folder of GasCalc.dll (or its x86/x64 subfolder), so that the bare
''' module name of a Declare binds to it even when the host process (Excel, say) started elsewhere.
''' Where the module can't be loaded this way, the runtime's own search is left to find it.
''' </summary>
Friend NotInheritable Class LibraryLoader
    Private Declare Unicode Function LoadLibrary Lib "kernel32" Alias "LoadLibraryW" (fileName As String) As IntPtr

    Private Sub New()
    End Sub

    Friend Shared Sub Load(dllName As String)
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Return
        Try
            Dim folder As String = Path.GetDirectoryName(GetType(LibraryLoader).Assembly.Location)
            Dim subFolder As String = Path.Combine(folder, If(IntPtr.Size = 8, "x64", "x86"))
            If File.Exists(Path.Combine(subFolder, dllName)) Then folder = subFolder
            LoadLibrary(Path.Combine(folder, dllName))
        Catch ex As Exception
        End Try
    End Sub
End Class
