' Window owned by the given form, with its caption taken from the localized text table.
Imports GasCalc2.Source.ClsMultiLanguage

Imports System.Windows

Public Class FrmWorking

    Public Sub New(ByRef myOwner As Forms.Form)
        Me.Owner = myOwner
        InitializeComponent()
        loadLanguage()
    End Sub

    Private Sub loadLanguage()
        Me.Text = getItemNameFor("FrmWorking_TitleText")
    End Sub

End Class
