Imports System.IO

''' <summary>
''' GasCalc2's start pieces: the language table and the default analysis file.
''' </summary>
<Collection("GasCalc2")>
Public Class ProgramTests
    <Fact>
    Public Sub LanguageTableAnswersInGermanAndEnglish()
        ' Reading the same keys first under "DE" and then under "EN" lets the NotEqual checks show
        ' that the table answers per language, for a string key and for a numeric key alike.
        ClsMultiLanguage.LanguageIdentifier = "DE"
        Dim german As String = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Gan")
        Dim methaneDe As String = ClsMultiLanguage.getItemNameFor(1)
        ClsMultiLanguage.LanguageIdentifier = "EN"
        Assert.NotEqual(german, ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Gan"))
        Assert.NotEqual(methaneDe, ClsMultiLanguage.getItemNameFor(1))
        Assert.Equal({"DE", "EN"}, ClsMultiLanguage.getLanguageList())
        ' An unknown key yields a text beginning with "DataBaseError" instead of throwing.
        Assert.StartsWith("DataBaseError", ClsMultiLanguage.getItemNameFor("NoSuchKey"))
    End Sub

    <Fact>
    Public Sub ExampleFileHoldsTheDemoGases()
        ' Assigning CurrentOpenFileName is what loads the analysis that CurrentAnalysis then
        ' exposes.
        ClsSettings.CurrentOpenFileName = FrmGasCalc.App.LicenseHandler.FullPath & "example.xga"
        Dim gases = clsGasAnalysis.CurrentAnalysis.Gas
        Assert.Equal(15, gases.Count)
        For Each gas As GasAnalysis.GasRow In gases
            Dim gan As GasCalc.IGan = clsGasAnalysis.ConvertToGAN(gas)
            ' Each converted composition must sum to 100 within 1e-5.
            Assert.InRange(gan.Sum, 99.99999, 100.00001)
            Assert.True(FrmGasCalc.App.LicenseHandler.IsDemoGan(gan), gas.Name)
        Next
        ' Merely opening the file must leave the analysis unchanged.
        Assert.False(clsGasAnalysis.HasChanges)
    End Sub
End Class
