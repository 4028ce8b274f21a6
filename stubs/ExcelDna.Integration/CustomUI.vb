' Stand-in for the command bars of Excel-DNA's ExcelDna.Integration.CustomUI (Excel's classic menus),
' which are not to be had here. Only the members the add-in uses to add its menu: a command bar by
' name, and popups and caption buttons that run a macro by name (OnAction).

Namespace ExcelDna.Integration.CustomUI

    Public Enum MsoButtonStyle
        msoButtonCaption = 2
    End Enum

    Public NotInheritable Class ExcelCommandBarUtil
        Private Shared ReadOnly Bars As New CommandBars()

        Private Sub New()
        End Sub

        Public Shared Function GetCommandBars() As CommandBars
            Return Bars
        End Function
    End Class

    Public Class CommandBars
        Private ReadOnly _Bars As New Dictionary(Of String, CommandBar)

        Default Public ReadOnly Property Item(name As String) As CommandBar
            Get
                If Not _Bars.ContainsKey(name) Then _Bars.Add(name, New CommandBar())
                Return _Bars(name)
            End Get
        End Property
    End Class

    Public Class CommandBar
        Public ReadOnly Property Controls As New CommandBarControls()
    End Class

    Public Class CommandBarControls
        Private ReadOnly _Controls As New List(Of Object)

        Public Function AddPopup(caption As String) As CommandBarPopup
            Dim popup As New CommandBarPopup With {.Caption = caption}
            _Controls.Add(popup)
            Return popup
        End Function

        Public Function AddButton() As CommandBarButton
            Dim button As New CommandBarButton()
            _Controls.Add(button)
            Return button
        End Function
    End Class

    Public Class CommandBarPopup
        Public Property Caption As String
        Public ReadOnly Property Controls As New CommandBarControls()
    End Class

    Public Class CommandBarButton
        Public Property Caption As String
        Public Property Style As MsoButtonStyle
        Public Property OnAction As String
    End Class

End Namespace
