Imports System.Text
Imports ORCA_GairaiSeikyu_Print.basNetKyoutu7
Imports ORCA_GairaiSeikyu_Print.basORCA_GairaiSeikyu_Print

''' <summary>印字位置設定 and 印刷 through the VB-Report stand-in.</summary>
Public Class PrintTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>
    ''' A key that is missing reads as an empty string.
    ''' </summary>
    Private Function Ini(strKey As String) As String
        Dim sb As New StringBuilder(256)
        GetPrivateProfileString("Option", strKey, "", sb, sb.Capacity, IniFile)
        Return sb.ToString
    End Function

    <Fact>
    Public Sub PrintPositionsShowResetSaveAndAreReadAtTheNextStart()
        ResetIni()
        ' A saved position must be shown in place of the default.
        WritePrivateProfileString("Option", "PrintFormat001", "Z9", IniFile)
        Dim frm = StartMain()
        Dim done = Begin(Sub() frm.mnuToolPrintFormat.PerformClick())
        Dim dlg = WaitDialog(Of frmPrintFormat)()
        Run(Sub()
                Assert.Equal("Z9", dlg.txtData01.Text)
                ' cmdNew sets every position to its default. The check below shows these are saved
                ' at once, without cmdSave.
                dlg.cmdNew.PerformClick()
                Assert.Equal({"AB1", "F27", "A53"}, {dlg.txtData01.Text, dlg.txtData18.Text, dlg.txtData41.Text})
            End Sub)
        Assert.Equal("AB1", Ini("PrintFormat001"))
        Run(Sub()
                dlg.txtData02.Text = "AA3"
                dlg.cmdSave.PerformClick()
            End Sub)
        Finish(done)
        Assert.Equal("AA3", Ini("PrintFormat002"))
        CloseAll()
        ' The value in memory is cleared, so the check after the restart passes only if the start
        ' reads it from the file.
        strPrintFormat(2) = ""
        StartMain()
        Assert.Equal("AA3", strPrintFormat(2))
    End Sub

    Private Function PrintOut(frm As frmMain, Optional caption As String = Nothing) As String
        Dim done = Begin(Sub() frm.cmdPrint.PerformClick())
        If caption IsNot Nothing Then Assert.StartsWith("エラー:", Answer(caption))
        Dim prt = WaitDialog(Of frmPrint)()
        Dim strText = Run(Function() prt.ViewerControl1.Controls("txtDocument").Text)
        Run(Sub() prt.Close())
        Finish(done)
        Return strText
    End Function

    <Fact>
    Public Sub PrintHandsOneInvoicePerPatientWithFurtherPagesToTheReport()
        ResetIni()
        WritePrivateProfileString("Option", "HospName", "みなと台クリニック", IniFile)
        ' Print positions must be saved before printing; without them printing takes the error
        ' path tested below.
        Put_Sys_Format_First()
        Dim frm = StartMain()
        ' A fixed print date makes the AA2 line predictable.
        Run(Sub() frm.txtPrintDay.Value = New Date(2026, 12, 15))
        Search(frm, 11, "02-外科")
        ' Each page's text begins with "ページ ". RemoveEmptyEntries drops the empty piece before the
        ' first page.
        Dim strPages = PrintOut(frm).Split({"ページ "}, StringSplitOptions.RemoveEmptyEntries)
        '00002 came ten times: eight visits on the first page, two on the next
        Assert.Equal(2, strPages.Length)
        ' Each entry is "position: value". vbCrLf is added so that, for example, "F28: 75" cannot
        ' match a longer value on the same line.
        For Each strLine In {"AB1: 00002", "AA2: 令和8年12月15日", "S6: みなと台クリニック", "C2: 1080014", "C6: 鈴木 花子",
                             "A16: 令和8年11月 診療分", "F27: 2026-11-02", "F28: 75", "F37: 210", "F42: 337", "F43: 1010",
                             "AH27: 2026-11-19", "A57: 4,640", "M59: 4,640", "F18: 4,640", "A44: 自費1"}
            Assert.Contains(strLine & vbCrLf, strPages(0))
        Next
        ' The second page adds a full-width mark after the name and lists the remaining visits
        ' from F27 on. It has no AH27 entry.
        For Each strLine In {"C6: 鈴木 花子 ２", "F27: 2026-11-20", "J27: 2026-11-24", "J43: 590"}
            Assert.Contains(strLine & vbCrLf, strPages(1))
        Next
        Assert.DoesNotContain("AH27:", strPages(1))

        '内科: one invoice for each of two patients
        Search(frm, 11)
        ' Two patients give two invoices. M59 is the sum of the two pages: 2,180 + 3,300 = 5,480.
        Dim strText = PrintOut(frm)
        Assert.Equal(2, strText.Split({"ページ "}, StringSplitOptions.RemoveEmptyEntries).Length)
        For Each strLine In {"A57: 2,180", "J57: 3,300", "M59: 5,480", "AD59: 300"}
            Assert.Contains(strLine & vbCrLf, strText)
        Next
    End Sub

    <Fact>
    Public Sub PrintWithoutPositionsGetsTheErrorMessage()
        ResetIni()
        Dim frm = StartMain()
        Search(frm, 11)
        ' Without ResetIni's missing positions being set, the print ends in the error box, and the
        ' preview text is empty.
        Assert.Equal("", PrintOut(frm, "エラー発生"))
    End Sub
End Class
