Imports System.Text
Imports ORCA_GairaiSeikyu_Print.basNetKyoutu7

''' <summary>The trial check, about, manual, version-up check and exit.</summary>
Public Class TrialTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    Private Function ShowTrial() As frmKariPass7
        ' A fixed number of free days makes the remaining-days text predictable.
        intFreeDay = 21
        ' The dialog is shown modally on the UI thread. The returned event is not used, and Using
        ' disposes the dialog once it closes.
        Begin(Sub()
                  Using f As New frmKariPass7
                      f.ShowDialog()
                  End Using
              End Sub)
        Return WaitDialog(Of frmKariPass7)()
    End Function

    <Fact>
    Public Sub FirstStartRecordsTheDayAndEveryPasswordIsRefused()
        ResetIni()
        ' With no settings file at all, the dialog treats this as the first start and writes today
        ' as FirstDay.
        File.Delete(IniFile)
        Dim dlg = ShowTrial()
        Dim sb As New StringBuilder(256)
        GetPrivateProfileString("KariPass", "FirstDay", "", sb, sb.Capacity, IniFile)
        Assert.Equal(Date.Today.ToString("yyyy/MM/dd"), sb.ToString)
        ' On the first day, all 21 free days remain.
        Assert.Equal("試用期間：残り 21 日", Run(Function() dlg.lblTrial.Text))
        Post(Sub()
                 dlg.txtPass.Text = "ZP-1234-5678"
                 dlg.cmdPass.PerformClick()
             End Sub)
        Assert.Equal("パスワードが違います。", Answer("パスワード登録"))
        ' -1 stays after a refused password, and after cmdEnd as well.
        Assert.Equal(-1, intUserComplet)
        Run(Sub() dlg.cmdEnd.PerformClick())
        Assert.Equal(-1, intUserComplet)
    End Sub

    <Fact>
    Public Sub TrialEndsAfterTheFreeDaysOrWhenTheFirstDayLiesAhead()
        ' -21 puts the first day 21 days back, when the 21 free days have run out. 1 puts it
        ' tomorrow. The test expects both to end the trial.
        For Each intDays In {-21, 1}
            ResetIni()
            WritePrivateProfileString("KariPass", "FirstDay", Date.Today.AddDays(intDays).ToString("yyyy/MM/dd"), IniFile)
            Dim dlg = ShowTrial()
            Run(Sub()
                    Assert.Equal("試用期間が終了しました。", dlg.lblTrial.Text)
                    Assert.False(dlg.cmdTrial.Enabled)
                    ' PerformClick does nothing on a disabled button, so intUserComplet stays -1.
                    dlg.cmdTrial.PerformClick()
                    Assert.Equal(-1, intUserComplet)
                    dlg.cmdEnd.PerformClick()
                End Sub)
        Next
    End Sub

    <Fact>
    Public Sub AboutShowsTitleVersionAndCopyright()
        ResetIni()
        Dim frm = StartMain()
        Dim done = Begin(Sub() frm.mnuHelpAbout.PerformClick())
        Dim dlg = WaitDialog(Of frmAbout2)()
        Run(Sub()
                ' The dialog shows the program's title and its four-part version.
                Assert.Equal({"ORCA 外来月間請求書", "Version 1.0.0.0"}, {dlg.lblTitle.Text, dlg.lblVersion.Text})
                Assert.StartsWith("Copyright", dlg.lblCopyright.Text)
                dlg.cmdOK.PerformClick()
            End Sub)
        Finish(done)
    End Sub

    <Fact>
    Public Sub ManualMenuIsEnabledOnlyWithManualPdf()
        Dim strPdf = Path.Combine(Get_AppPath2(), "manual.pdf")
        ' The file is deleted first, so the first start sees no manual.
        File.Delete(strPdf)
        ResetIni()
        Dim frm = StartMain()
        Assert.False(Run(Function() frm.mnuHelpManual.Enabled))
        CloseAll()
        ' Only the file's presence should matter to the menu; it holds just a PDF header.
        File.WriteAllText(strPdf, "%PDF-1.4")
        Try
            frm = StartMain()
            Assert.True(Run(Function() frm.mnuHelpManual.Enabled))
        Finally
            ' The file is removed even on failure, so other tests start without a manual.
            File.Delete(strPdf)
        End Try
    End Sub

    Private Function CheckUpdate(strUrl As String, strCaption As String, Optional strButton As String = "OK") As Integer
        Dim intRC As Integer
        ' Auto_Update7 reads its page from strUpdateURL.
        strUpdateURL = strUrl
        ' It runs on the UI thread through Begin, since it shows a message box that must be
        ' answered.
        Dim done = Begin(Sub() intRC = Auto_Update7(0))
        Answer(strCaption, strButton)
        Finish(done)
        Return intRC
    End Function

    <Fact>
    Public Sub VersionUpCheckComparesThePagesVersionWithTheProgramsOwn()
        ' The page is found four folders above the test output folder.
        Dim strPage = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/update/2017/ORCA_GairaiSeikyu_Print.html"))
        ' The page's version equals the program's own, so the check returns 0.
        Assert.Equal(0, CheckUpdate(New Uri(strPage).AbsoluteUri, "バージョンアップ確認"))
        Dim strNewer = Path.Combine(Path.GetTempPath(), "verup-test.html")
        ' Changing the version in a copy to 1.0.1 makes the page newer. Answering No gives 1.
        File.WriteAllText(strNewer, File.ReadAllText(strPage).Replace(">1.0.0<", ">1.0.1<"))
        Assert.Equal(1, CheckUpdate(New Uri(strNewer).AbsoluteUri, "バージョンアップ確認", "No"))
        ' A page that does not exist leads to the error box and -1.
        Assert.Equal(-1, CheckUpdate(New Uri(strNewer & ".none").AbsoluteUri, "エラー発生"))
    End Sub

    <Fact>
    Public Sub EndButtonAndFileEndCloseTheProgram()
        ResetIni()
        Dim frm = StartMain()
        ' Run is enough here, since no dialog opens. The click closes and disposes the form.
        Run(Sub() frm.cmdEnd.PerformClick())
        Assert.True(frm.IsDisposed)
        ' The old form is disposed, so this start gets a new default instance, which the File >
        ' End test then closes.
        frm = StartMain()
        Run(Sub() frm.mnuFileEnd.PerformClick())
        Assert.True(frm.IsDisposed)
    End Sub
End Class
