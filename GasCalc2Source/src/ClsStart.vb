''' <summary>
'''     Entry-point for Application
''' </summary>
Public Class ClsStart
  Public Shared ObjFrmGasCalc As FrmGasCalc
  Public Shared ObjFrmStart As New FrmStart
  Friend Shared licence As String
  Friend Shared endTestDate As String

  ''' <summary>
  ''' The splash is shown and refreshed so it paints before the blocking work. The language is
  ''' restored from settings before FrmGasCalc is built. When the verification state is not
  ''' NoDateTest, a working window shows for four seconds and blocks this thread. Once the main form
  ''' closes and Run returns, the language is saved back and the temporary PDFs are deleted.
  ''' </summary>
  <STAThread()>
  Public Shared Sub main()
    ObjFrmStart.Show()
    ObjFrmStart.Refresh()
    licence = FrmGasCalc.App.LicenseHandler.LicenseStateAsString

    ClsMultiLanguage.LanguageIdentifier = lastLanguageIdentifier

    ObjFrmGasCalc = New FrmGasCalc
    If Not FrmGasCalc.App.LicenseHandler.VerificationState = GasCalc.VerificationState.NoDateTest Then
      Dim licencWait As FrmWorking = New FrmWorking(ObjFrmStart)
      ' Uses part 2 of the "$"-split "LicenceMessages" text, so that text needs at least three
      ' parts.
      licencWait.Text = New [String](ClsMultiLanguage.getItemNameFor("LicenceMessages").ToCharArray).Split(New Char() {"$"})(2)
      licencWait.TopMost = True
      licencWait.Show()
      System.Threading.Thread.Sleep(4000)
      licencWait.Dispose()
    End If

    ObjFrmStart.Dispose()
    clsGasAnalysis.CurrentAnalysis.AcceptChanges()

    Application.VisualStyleState = Windows.Forms.VisualStyles.VisualStyleState.NonClientAreaEnabled
    Application.Run(ObjFrmGasCalc)

    lastLanguageIdentifier = ClsMultiLanguage.LanguageIdentifier
    deleteTemporaryPDFFiles(0)
  End Sub

  ''' <summary>
  ''' Reads and writes the first LanguageSettings row, so the settings table must hold at least one
  ''' row.
  ''' </summary>
  Private Shared Property lastLanguageIdentifier As String
    Get
      Return CType(ClsSettings.Instance.LanguageSettings.Rows(0), Settings.LanguageSettingsRow).LastLanguage
    End Get
    Set(ByVal value As String)
      CType(ClsSettings.Instance.LanguageSettings.Rows(0), Settings.LanguageSettingsRow).LastLanguage = value
    End Set
  End Property

  ''' <summary>
  ''' Removes each literature document's file from the user app-data folder if it exists. Errors are
  ''' swallowed for each file, so one file that cannot be deleted does not stop the others.
  ''' </summary>
  Private Shared Sub deleteTemporaryPDFFiles(ByVal fileCounter As Integer)
    For Each doc As FrmLiterature.LiteratureDocument In FrmLiterature.DOCUMENTS
      Try
        If IO.File.Exists(Application.UserAppDataPath & "\" & doc.FileName) Then
          IO.File.Delete(Application.UserAppDataPath & "\" & doc.FileName)
        End If
      Catch ex As Exception

      End Try
    Next
  End Sub
End Class
