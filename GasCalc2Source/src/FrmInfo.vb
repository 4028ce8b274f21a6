''' <summary>
''' Help ▸ Info: product name, version and the licence state of the running program.
''' </summary>
Public Class FrmInfo

    Private Sub FrmInfo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_HelpInfo")
        Me.LblProduct.Text = My.Application.Info.ProductName
        Me.LblVersion.Text = My.Application.Info.Version.ToString()
        Me.LblLicense.Text = FrmGasCalc.App.LicenseHandler.LicenseStateAsString
    End Sub

End Class
