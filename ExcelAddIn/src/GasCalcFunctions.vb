' Adds a GasCalc popup menu to Excel's worksheet menu bar, with two buttons that run the public
' Shared macros in this part of the class: one opens Excel's Function Wizard and the other opens
' the GasCalc license form.
Imports ExcelDna.Integration
Imports ExcelDna.Integration.CustomUI

Partial Public Class GasCalcFunctions

    Private Shared Sub InitialisizeMenu()

        'Add a "GasCalc" popup menu to the worksheet menu bar
        Dim menuGasCal = ExcelCommandBarUtil.GetCommandBars()("Worksheet Menu Bar").
            Controls.AddPopup("GasCalc")
        menuGasCal.Caption = "GasCalc"

        Dim btnCalculations = menuGasCal.Controls.AddButton
        btnCalculations.Caption = "Calculations"
        btnCalculations.Style = ExcelDna.Integration.CustomUI.MsoButtonStyle.msoButtonCaption
        ' OnAction names the macro by its text, so it must match the name of the Shared Sub below.
        btnCalculations.OnAction = "GasCalc_ShowCalculations"

        Dim btnLicense = menuGasCal.Controls.AddButton
        btnLicense.Caption = "License"
        btnLicense.Style = ExcelDna.Integration.CustomUI.MsoButtonStyle.msoButtonCaption
        btnLicense.OnAction = "GasCalc_ShowLicense"

    End Sub

    Public Shared Sub GasCalc_ShowCalculations()
        ' Opens a new workbook when none is open before the Function Wizard dialog is shown.
        If ExcelApp.Application.Workbooks.Count < 1 Then
            Call ExcelApp.Application.Workbooks.Add
        End If

        With ExcelApp.Application.Dialogs(NetOffice.ExcelApi.Enums.XlBuiltInDialog.xlDialogFunctionWizard)
            Call .Show()
        End With

    End Sub

    Public Shared Sub GasCalc_ShowLicense()
        Try
            GasCalcApp.LicenseHandler.FormLicense()
        Catch ex As Exception
            ' Any failure from the license form is shown to the user in full.
            MsgBox(ex.ToString())
        End Try
    End Sub

End Class
