''' <summary>
''' Groups the Windows and processor details that License compares section by section.
''' </summary>
Public Class SystemInformation
    Public Property Windows As New WindowsInformation
    Public Property Processor As New ProcessorInformation
End Class
