''' <summary>
''' Shows the program's about box: on load it copies the main form's icon and fills three labels
''' from the assembly information, and the OK button closes the form.
''' </summary>
Public Class frmAbout2
    '--------------------------------------------------------------------------------
    '機能：初期処理
    '引数：なし
    '戻値：なし
    '機能説明：プログラムのタイトル、バージョン、著作権を表示する
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub frmAbout2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' frmMain is referenced by its type name, so VB uses the main form's default instance for
        ' the icon.
        Me.Icon = frmMain.Icon

        lblTitle.Text = My.Application.Info.Title
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        lblCopyright.Text = My.Application.Info.Copyright
    End Sub
    '--------------------------------------------------------------------------------
    '機能：OKボタン押し
    '引数：なし
    '戻値：なし
    '機能説明：画面を閉じる
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
