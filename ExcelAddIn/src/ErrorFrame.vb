Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Shows a report text, such as the cells whose formulas could not be converted, in a window of its
''' own; the text can be selected and copied. The window shows itself when it is created.
''' </summary>
Public Class ErrorFrame
    Inherits Form

    Public Sub New(text As String)
        Me.Text = "GasCalc"
        ClientSize = New Size(520, 300)
        Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
                                       .WordWrap = False, .Dock = DockStyle.Fill, .Text = text})
        Show()
    End Sub

End Class
