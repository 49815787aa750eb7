Imports ORCA_GairaiSeikyu_Print.basNetKyoutu7

''' <summary>
''' Checks the first start: the trial dialog, the saved option names, the request for ORCA settings
''' and the department list.
''' </summary>
Public Class StartTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub StartTakesTrialReadsSettingsAsksForOrcaAndListsDepartments()
        ' With no ORCA section in the file, the start asks for the connection settings.
        ResetIni(orca:=False)
        WritePrivateProfileString("Option", "Jihi1", "文書料", IniFile)
        Dim shown As Boolean = False
        ' The callback runs after the trial click, while the main form's Show is still running.
        ' The message box and the ORCA dialog appear inside that call.
        Dim frm = StartMain(Sub()
                                Assert.Equal("ORCAの接続設定を行って下さい。", Answer("初回起動"))
                                Dim dlg = WaitDialog(Of frmOption_ORCA_API)()
                                shown = True
                                Run(Sub()
                                        dlg.txtHost.Text = "127.0.0.1"
                                        dlg.txtPort.Text = Port.ToString
                                        dlg.txtUser.Text = "ormaster"
                                        dlg.txtPasswd.Text = "ormaster123"
                                        dlg.cmdOK.PerformClick()
                                    End Sub)
                            End Sub)
        Run(Sub()
                Assert.EndsWith(" - 試用中", frm.Text)
                ' The header of column 31 takes the saved Jihi1 name.
                Assert.Equal("文書料", frm.dgvData.Columns(31).HeaderText)
                Assert.Equal({"01-内科", "02-外科", "09-小児科"}, frm.cmbSKa.Items.Cast(Of String))
            End Sub)
        ' This proves that the callback reached the ORCA dialog and did not end early.
        Assert.True(shown)
    End Sub
End Class
