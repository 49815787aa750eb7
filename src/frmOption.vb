''' <summary>
''' Edits settings held in shared variables declared outside this form: Load copies them into the
''' text boxes, OK copies the boxes back and calls basORCA_GairaiSeikyu_Print.Put_Sys before
''' closing, and Cancel closes without touching them. The ten boxes txtJihi01 to txtJihi10 inside
''' GroupBox1 are found by building their names, so they map to strJihiName indexes 1 through 10.
''' The ORCA button chooses between two fetch routines by the value of strORCA_HOST and, when the
''' result is "OK", fills only the four hospital boxes.
''' </summary>
Public Class frmOption
    '--------------------------------------------------------------------------------
    '機能：初期処理
    '引数：なし
    '戻値：なし
    '機能説明：現在の設定内容を表示する
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer = 0

        Me.Icon = frmMain.Icon

        '自費名称
        For I = 1 To 10
            ' Controls.Item looks only among GroupBox1's direct children and returns Nothing for a
            ' missing name, which would make .Text throw; index 0 of strJihiName is never touched.
            GroupBox1.Controls.Item("txtJihi" & I.ToString("00")).Text = strJihiName(I)
        Next I

        '医療機関
        txtHospZip.Text = strHospZip
        txtHospAdd.Text = strHospAdd
        txtHospName.Text = strHospName
        txtHospTel.Text = strHospTel

        '請求書
        txtNyukinKubun.Text = strNyukinKubun
        txtTitle.Text = strTitle
        txtKozaInfo.Text = strKozaInfo
        txtFurikaeAnnai.Text = strKouzaFurikaeAnnai
        txtPrinterName.Text = strDefaultPrinterName
    End Sub
    '--------------------------------------------------------------------------------
    '機能：OKボタン押し
    '引数：なし
    '戻値：なし
    '機能説明：入力内容を設定してINIファイルに保存し、画面を閉じる
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim I As Integer = 0
        Dim intRC As Integer = 0

        '自費名称
        For I = 1 To 10
            strJihiName(I) = GroupBox1.Controls.Item("txtJihi" & I.ToString("00")).Text
        Next I

        '医療機関
        strHospZip = txtHospZip.Text
        strHospAdd = txtHospAdd.Text
        strHospName = txtHospName.Text
        strHospTel = txtHospTel.Text

        '請求書
        strNyukinKubun = txtNyukinKubun.Text
        strTitle = txtTitle.Text
        strKozaInfo = txtKozaInfo.Text
        strKouzaFurikaeAnnai = txtFurikaeAnnai.Text
        strDefaultPrinterName = txtPrinterName.Text

        ' The result of Put_Sys is not checked; the form closes either way.
        intRC = basORCA_GairaiSeikyu_Print.Put_Sys()

        Me.Close()
    End Sub
    '--------------------------------------------------------------------------------
    '機能：キャンセルボタン押し
    '引数：なし
    '戻値：なし
    '機能説明：設定を変更せずに画面を閉じる
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    '--------------------------------------------------------------------------------
    '機能：ORCAから取得ボタン押し
    '引数：なし
    '戻値：なし
    '機能説明：ORCAの医療機関情報から郵便番号、住所、名称、電話番号を表示する
    '備考：OKボタンを押すまで保存しない
    '--------------------------------------------------------------------------------
    Private Sub cmdGetHospital_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetHospital.Click
        Dim strResult As String = ""

        Try
            'クラウド（デモを含む）は証明書付きで接続する
            If strORCA_HOST = "ap-proxy.orca-ng.org" OrElse
                strORCA_HOST = "sms.orca-ng.org" OrElse
                strORCA_HOST = "sms.orca.orcamo.jp/rpc/" OrElse
                strORCA_HOST = "ap-proxy.glorca.orcamo.jp" OrElse
                strORCA_HOST = "weborca.cloud.orcamo.jp" OrElse
                strORCA_HOST = "demo-weborca.cloud.orcamo.jp" Then

                ' The host list above is matched by exact, case-sensitive equality, so a value
                ' with other case or an extra trailing slash takes the other branch.
                strResult = ORCA_API_Get_Hospital_Infomation_Cloud()
            Else
                strResult = ORCA_API_Get_Hospital_Infomation()
            End If

            ' Cursor.Current is put back to the default on both the normal and the exception path.
            Cursor.Current = Cursors.Default

            ' Only the exact string "OK" counts as success; any other result leaves the four boxes
            ' unchanged.
            If strResult = "OK" Then
                txtHospZip.Text = strHospitalZip
                txtHospAdd.Text = strHospitalAddress
                txtHospName.Text = strHospitalName
                txtHospTel.Text = strHospitalTel
            Else
                MessageBox.Show("ORCAから医療機関情報を取得できませんでした。", "ORCAから取得", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
