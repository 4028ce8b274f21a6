''' <summary>
''' Start form that main shows and refreshes first, then disposes after the main form is built.
''' </summary>
Public Class FrmStart

End Class
