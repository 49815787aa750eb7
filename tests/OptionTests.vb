Imports ORCA_GairaiSeikyu_Print.basNetKyoutu7
Imports ORCA_GairaiSeikyu_Print.basORCA_API7
Imports ORCA_GairaiSeikyu_Print.basORCA_GairaiSeikyu_Print

''' <summary>オプション and ORCA接続情報.</summary>
Public Class OptionTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit calls Dispose after each test. Closing every form but the host leaves the UI thread
    ''' free and makes the next StartMain build a new main form.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub OptionsShowSaveAndAreUsedAtTheNextStartAndReadTheHospitalFromOrca()
        ResetIni()
        ' This is written before the start, so the dialog must show the saved name for Jihi1 and
        ' the defaults (自費2, 01) for the keys that are not set.
        WritePrivateProfileString("Option", "Jihi1", "文書料", IniFile)
        Dim frm = StartMain()
        ' The menu opens a modal dialog, so the click is queued with Begin. Its event is set only
        ' after the dialog closes.
        Dim done = Begin(Sub() frm.mnuToolOption.PerformClick())
        Dim dlg = WaitDialog(Of frmOption)()
        Run(Sub()
                Assert.Equal({"文書料", "自費2", "01"}, {dlg.txtJihi01.Text, dlg.txtJihi02.Text, dlg.txtNyukinKubun.Text})
                dlg.cmdGetHospital.PerformClick()
                Assert.Equal({"1080023", "東京都港区芝浦九丁目1番2号 みなと台ビル2階", "医療法人みなと会 みなと台クリニック", "03-5555-0101"},
                             {dlg.txtHospZip.Text, dlg.txtHospAdd.Text, dlg.txtHospName.Text, dlg.txtHospTel.Text})
            End Sub)
        'ORCA answers an error for the hospital: the message, and the fields keep their text
        strORCA_PORT = StartRelay(">04<", ">99<")
        ' The relay sends ">99<" where the request had ">04<". Post is used because the click
        ' shows a message box that blocks the UI thread until Answer clicks it.
        Post(Sub() dlg.cmdGetHospital.PerformClick())
        Assert.Equal("ORCAから医療機関情報を取得できませんでした。", Answer("ORCAから取得"))
        strORCA_PORT = Port.ToString
        Run(Sub()
                Assert.Equal("医療法人みなと会 みなと台クリニック", dlg.txtHospName.Text)
                dlg.txtJihi01.Text = "診断書料"
                dlg.txtNyukinKubun.Text = "02"
                dlg.cmdOK.PerformClick()
            End Sub)
        ' This waits for the menu click to return after OK closed the dialog.
        Finish(done)
        CloseAll()
        ' After CloseAll the default instance is new, so the header and strHospName below can only
        ' match if the start read the saved settings.
        frm = StartMain()
        Assert.Equal({"診断書料", "医療法人みなと会 みなと台クリニック"}, {Run(Function() frm.dgvData.Columns(31).HeaderText), strHospName})
        'only 00012 pays by 入金区分 02
        Search(frm, 11)
        ' Patients whose 入金区分 is not 02 are left out of the list.
        Assert.Equal({"00012"}, Run(Function() frm.dgvData.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()))
    End Sub

    <Fact>
    Public Sub OrcaConnectionIsSavedAndUsedAndAWrongPasswordGetsTheErrorPath()
        ResetIni()
        Dim frm = StartMain()
        ' Each call opens the ORCA dialog and checks the values ResetIni wrote. It then sets only
        ' the password and saves it with OK.
        Dim SetPassword = Sub(strPass As String)
                              Dim done = Begin(Sub() frm.mnuToolORCA.PerformClick())
                              Dim dlg = WaitDialog(Of frmOption_ORCA_API)()
                              Run(Sub()
                                      Assert.Equal({"127.0.0.1", Port.ToString, "ormaster"}, {dlg.txtHost.Text, dlg.txtPort.Text, dlg.txtUser.Text})
                                      dlg.txtPasswd.Text = strPass
                                      dlg.cmdOK.PerformClick()
                                  End Sub)
                              Finish(done)
                          End Sub
        SetPassword("wrong")
        ' The search is queued because it raises two message boxes in turn. The click returns only
        ' after both have been answered.
        Dim searching = Begin(Sub()
                                  frm.txtSMonth.Value = New Date(2026, 11, 1)
                                  frm.txtSCode.Text = "1"
                                  frm.cmdSearch.PerformClick()
                              End Sub)
        Assert.Contains("401", Answer("エラー発生"))
        Assert.Equal("指定の患者データがありません。", Answer("患者指定"))
        Finish(searching)
        SetPassword("ormaster123")
        Search(frm, 11, code:="1")
        Assert.Equal(2, Run(Function() frm.dgvData.Rows.Count))
        ' Get_Sys_ORCAAPI reads the settings again, so the password checked below must come from
        ' the saved file.
        CloseAll()
        Get_Sys_ORCAAPI()
        Assert.Equal("ormaster123", strORCA_PASSWD)
    End Sub

    <Fact>
    Public Sub CancelKeepsTheOldSettings()
        ResetIni()
        Dim frm = StartMain()
        Dim done = Begin(Sub() frm.mnuToolOption.PerformClick())
        Dim opt = WaitDialog(Of frmOption)()
        Run(Sub()
                opt.txtJihi01.Text = "診断書料"
                opt.cmdCancel.PerformClick()
            End Sub)
        Finish(done)
        done = Begin(Sub() frm.mnuToolORCA.PerformClick())
        Dim orca = WaitDialog(Of frmOption_ORCA_API)()
        Run(Sub()
                orca.txtHost.Text = "orca.example"
                orca.cmdCancel.PerformClick()
            End Sub)
        Finish(done)
        ' After Cancel, neither the module values nor the saved file change. The restart below
        ' checks the file.
        Assert.Equal({"自費1", "127.0.0.1"}, {strJihiName(1), strORCA_HOST})
        CloseAll()
        frm = StartMain()
        Assert.Equal({"自費1", "127.0.0.1"}, {strJihiName(1), strORCA_HOST})
    End Sub
End Class
