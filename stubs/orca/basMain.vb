'ORCA API サーバーのスタンドイン（プログラムの試用・テスト用）。本物のORCAではありません。
'使い方：mono OrcaStub.exe ポート番号 データファイル（省略時 8000 / 実行フォルダの orca-data.xml）
Imports System.IO
Imports System.Threading

Module basMain
    '--------------------------------------------------------------------------------
    '機能：スタンドインの起動
    '引数：strArgs:コマンドライン引数（ポート番号，データファイル）
    '戻値：なし
    '機能説明：127.0.0.1の指定ポートで待ち受け，Enterで終了する
    '備考：標準入力がコンソールでない場合（バックグラウンド起動等）は終了させられるまで待ち続ける
    '--------------------------------------------------------------------------------
    Sub Main(ByVal strArgs() As String)
        Dim intPort As Integer = 8000
        Dim strDataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "orca-data.xml")

        If strArgs.Length > 0 Then intPort = CInt(strArgs(0))
        If strArgs.Length > 1 Then strDataFile = strArgs(1)

        Dim objServer As New OrcaServer(intPort, strDataFile)
        objServer.Start()
        Console.WriteLine("ORCA API stand-in: http://127.0.0.1:" & intPort & "/  data: " & strDataFile & "  (Enter: stop)")

        '標準入力が無い場合はそのまま待ち続ける
        If Console.ReadLine() Is Nothing Then Thread.Sleep(Timeout.Infinite)

        objServer.Stop()
    End Sub
End Module
