''' <summary>
''' Edits the ORCA connection settings held in shared variables: host, port, user, password, the
''' WebORCA or ORCA choice, and the P12 file name and password. Each time the form is shown, it
''' copies those values into its controls. OK copies them back, calls Put_Sys_ORCAAPI and closes
''' with DialogResult.OK, while Cancel closes and changes nothing.
''' </summary>
Public Class frmOption_ORCA_API

    '--------------------------------------------------------------------------------
    '機能：フォームロード
    '引数：なし
    '戻値：なし
    '機能説明：アイコンを設定する
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub frmOption_ORCA_API_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMain.Icon

    End Sub

    '--------------------------------------------------------------------------------
    '機能：フォーム表示
    '引数：なし
    '戻値：なし
    '機能説明：現在のORCA接続情報を表示する
    '備考：既定のインスタンスは閉じても隠れるだけなので、表示の度に表示し直す
    '--------------------------------------------------------------------------------
    Private Sub frmOption_ORCA_API_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged

        ' VisibleChanged also fires when the form is hidden, so only a change to visible reloads
        ' the fields, which drops anything typed before a Cancel.
        If Me.Visible = False Then
            Exit Sub
        End If

        txtHost.Text = strORCA_HOST
        txtPort.Text = strORCA_PORT
        txtUser.Text = strORCA_USER
        txtPasswd.Text = strORCA_PASSWD
        ' An intWebORCA of 1 selects WebORCA, and 0 or any other value selects the ORCA option.
        If intWebORCA = 1 Then
            optWebORCA.Checked = True
        Else
            optORCA.Checked = True
        End If
        txtP12FileName.Text = strP12FileName
        txtP12Password.Text = strP12Password

    End Sub

    '--------------------------------------------------------------------------------
    '機能：OKボタン押し
    '引数：なし
    '戻値：なし
    '機能説明：ORCA接続情報を設定してINIファイルに保存する
    '備考：ポートが空の時は8000
    '--------------------------------------------------------------------------------
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim intRC As Integer

        ' Only an empty box is defaulted, so a port of spaces or letters is kept as typed. The
        ' default goes into the box itself, so strORCA_PORT gets "8000" too.
        If txtPort.Text.Length = 0 Then
            txtPort.Text = "8000"
        End If

        strORCA_HOST = txtHost.Text
        strORCA_PORT = txtPort.Text
        strORCA_USER = txtUser.Text
        strORCA_PASSWD = txtPasswd.Text
        If optWebORCA.Checked = True Then
            intWebORCA = 1
        Else
            intWebORCA = 0
        End If
        strP12FileName = txtP12FileName.Text
        strP12Password = txtP12Password.Text

        intRC = Put_Sys_ORCAAPI()

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    '--------------------------------------------------------------------------------
    '機能：キャンセルボタン押し
    '引数：なし
    '戻値：なし
    '機能説明：保存せずに閉じる
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub
End Class
