'--------------------------------------------------------------------------------
'機能：体験用パスワード（試用期間のチェック）
'備考：ベンダーのパスワード方式はこのコードに含まれていないため、
'      入力されたパスワードは全て拒否する（パスワードによる登録はできない）。
'      試用は初回起動日から intFreeDay 日未満の間だけ認める。
'--------------------------------------------------------------------------------
Imports System.Text
Imports System.Globalization

''' <summary>
''' The form's only output is the shared intUserComplet: Load resets it to -1, and only cmdTrial
''' during a valid trial sets it to 0, so closing the window any other way leaves -1.
''' </summary>
Public Class frmKariPass7

    '試用期間内のとき0、それ以外は-1
    Private intTrialOK As Integer = -1

    '--------------------------------------------------------------------------------
    '機能：初期処理
    '引数：なし
    '戻値：なし
    '機能説明：初回起動日をINIファイルから読み（無ければ今日を書込む）、試用期間の残りを表示する
    '備考：初回起動日は [KariPass] FirstDay に yyyy/MM/dd で記録する
    '--------------------------------------------------------------------------------
    Private Sub frmKariPass7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intRetCD As Integer = 0
        Dim intPassDay As Integer = 0
        Dim strIniFile As String = ""
        Dim strPath As String = ""
        Dim strFirstDay As String = ""
        Dim dtFirstDay As Date
        Dim sb As New StringBuilder

        '終了扱いで開始する
        intUserComplet = -1
        ' Resetting both flags and disabling cmdTrial before the Try means any exception below
        ' leaves the form in the expired state.
        intTrialOK = -1
        cmdTrial.Enabled = False

        Try
            '製品コード
            lblProductID.Text = "製品コード：" & strProductID1 & strProductID2
            'パスワード取得ページ
            lnkMemberHP.Text = strMemberHP

            sb.Capacity = 256

            strPath = basNetKyoutu7.Get_AppPath2
            If strPath.EndsWith("\") = False Then
                strPath += "\"
            End If

            strIniFile = strPath + basNetKyoutu7.Get_AppExeName2 + ".ini"

            '初回起動日
            intRetCD = basNetKyoutu7.GetPrivateProfileString("KariPass", "FirstDay", "", sb, sb.Capacity, strIniFile)
            strFirstDay = sb.ToString

            ' An empty value, whether the key is missing or blank, is treated as first launch:
            ' today is used and written back.
            If strFirstDay.Length = 0 Then
                '初回起動なので今日を記録する
                strFirstDay = Date.Today.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture)
                intRetCD = basNetKyoutu7.WritePrivateProfileString("KariPass", "FirstDay", strFirstDay, strIniFile)
            End If

            ' Any other form, such as a value with hyphens, makes ParseExact throw, which the
            ' Catch reports as an expired trial.
            dtFirstDay = Date.ParseExact(strFirstDay, "yyyy/MM/dd", CultureInfo.InvariantCulture)

            '経過日数
            intPassDay = (Date.Today - dtFirstDay).Days

            '初回起動日より前の日付（記録の書換え）は試用期間外とする
            If intPassDay >= 0 AndAlso intPassDay < intFreeDay Then
                ' Remaining days are intFreeDay minus days elapsed: with intFreeDay 30, day 0
                ' shows 30, day 29 shows 1 and day 30 fails the test above; intFreeDay 0 never
                ' allows a trial.
                lblTrial.Text = "試用期間：残り " & (intFreeDay - intPassDay).ToString & " 日"
                intTrialOK = 0
                cmdTrial.Enabled = True
            Else
                lblTrial.Text = "試用期間が終了しました。"
            End If

        Catch ex As Exception
            ' An error also shows the expired text, and the flags set before the Try stay at -1.
            lblTrial.Text = "試用期間が終了しました。"
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    '--------------------------------------------------------------------------------
    '機能：パスワード登録ボタン押し
    '引数：なし
    '戻値：なし
    '機能説明：入力されたパスワードを拒否する
    '備考：パスワード方式がこのコードに無いため、どのパスワードも受け付けない
    '--------------------------------------------------------------------------------
    Private Sub cmdPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPass.Click
        MessageBox.Show("パスワードが違います。", "パスワード登録", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub
    '--------------------------------------------------------------------------------
    '機能：試用するボタン押し
    '引数：なし
    '戻値：なし
    '機能説明：試用期間内であれば試用として起動する
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub cmdTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrial.Click
        ' Acts only when Load reached the in-period branch, independent of the button's Enabled
        ' state.
        If intTrialOK = 0 Then
            intUserComplet = 0
            Me.Close()
        End If
    End Sub
    '--------------------------------------------------------------------------------
    '機能：終了ボタン押し
    '引数：なし
    '戻値：なし
    '機能説明：プログラムを終了させる
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        ' Sets -1 explicitly, so ending here gives the same result as never choosing a trial.
        intUserComplet = -1
        Me.Close()
    End Sub
    '--------------------------------------------------------------------------------
    '機能：パスワード取得ページのリンク押し
    '引数：なし
    '戻値：なし
    '機能説明：登録ユーザーがパスワードを取得するページを開く
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub lnkMemberHP_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMemberHP.LinkClicked
        Try
            ' strMemberHP is passed as is; an empty or unopenable value throws and is shown as a
            ' message.
            Process.Start(strMemberHP)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
