' Tree node that keeps a localization lookup key and takes its displayed text from
' ClsMultiLanguage, so calling RefreshLanguage after a language change re-reads that key's text.
Option Explicit On
Option Strict On

Public Class LocalizedTreeNode
    Inherits Windows.Forms.TreeNode
    ' Replaces Text in treeview nodes with localized text via ClsMultiLanguage.

    Private _LocalizationLookup As String

    Protected Sub New()
    End Sub
    ''' <summary>
    ''' The single image index is used as both the normal and the selected image.
    ''' </summary>
    Public Sub New(localizationLookup As String, imgIndex As Integer)
        MyBase.New(ClsMultiLanguage.getItemNameFor(localizationLookup), imgIndex, imgIndex)
        _LocalizationLookup = localizationLookup
        RefreshLanguage()
    End Sub

    Public Sub New(localizationLookup As String, imgIndex As Integer, nodes As ICollection(Of TreeNode))
        MyBase.New(ClsMultiLanguage.getItemNameFor(localizationLookup), imgIndex, imgIndex)
        _LocalizationLookup = localizationLookup
        RefreshLanguage()
        ' Child nodes are added after the text is set, in the collection's enumeration order.
        For Each node In nodes
            Me.Nodes.Add(node)
        Next
    End Sub

    Public Overridable Sub RefreshLanguage()
        ' Assumes localization has been changed since constructor.
        Text = ClsMultiLanguage.getItemNameFor(_LocalizationLookup)
    End Sub

End Class
