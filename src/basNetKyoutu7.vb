Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Module basNetKyoutu7
    '体験用パスワード（frmMainで設定し、frmKariPass7で参照）
    Public intFreeDay As Integer
    Public strProductID1 As String = ""
    Public strProductID2 As String = ""
    Public intPassHoushiki As Integer
    ''' <summary>
    ''' frmKariPass7 uses this both as the visible link text and as the target passed to
    ''' Process.Start, so it must be something the shell can open.
    ''' </summary>
    Public strMemberHP As String = ""
    Public strStartUpCommand As String = ""
    ''' <summary>
    ''' frmKariPass7 sets this to 0 only when a trial is accepted and to -1 on its other paths, so
    ''' it carries that form's result.
    ''' </summary>
    Public intUserComplet As Integer = -1

    'バージョンアップ確認ページのURL
    Public strUpdateURL As String = ""

    '--------------------------------------------------------------------------------
    '機能：アプリケーションのフォルダ取得
    '引数：なし
    '戻値：フォルダ名（末尾の区切り文字なし）
    '機能説明：このアセンブリのあるフォルダを返す
    '備考：
    '--------------------------------------------------------------------------------
    Public Function Get_AppPath2() As String
        ' GetDirectoryName gives no trailing separator except at a drive root, which is why the
        ' INI-path builders elsewhere test EndsWith("\") first.
        Return Path.GetDirectoryName(GetType(basNetKyoutu7).Assembly.Location)
    End Function
    '--------------------------------------------------------------------------------
    '機能：アプリケーションの実行ファイル名取得
    '引数：なし
    '戻値：ファイル名（拡張子なし）
    '機能説明：このアセンブリのファイル名を拡張子なしで返す
    '備考：
    '--------------------------------------------------------------------------------
    Public Function Get_AppExeName2() As String
        Return Path.GetFileNameWithoutExtension(GetType(basNetKyoutu7).Assembly.Location)
    End Function
    '--------------------------------------------------------------------------------
    '機能：INIファイル読込み
    '引数：strSection=セクション名、strKey=キー名、strDefault=既定値、sb=結果、intSize=sbの大きさ、strFileName=INIファイル名
    '戻値：sbに入れた文字数
    '機能説明：INIファイルからキーの値を読み込む。ファイル・セクション・キーがない時は既定値を返す
    '備考：Monoにはkernel32がないため自前で読む（Shift_JIS、セクション名・キー名の大文字小文字は区別しない）
    '--------------------------------------------------------------------------------
    Public Function GetPrivateProfileString(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String, ByVal sb As StringBuilder, ByVal intSize As Integer, ByVal strFileName As String) As Integer
        ' Starting from the default means a missing file, section or key all fall through to
        ' returning strDefault.
        Dim strValue As String = strDefault
        Dim blnSection As Boolean = False
        Dim strW As String
        Dim intPos As Integer

        Try
            If File.Exists(strFileName) = True Then
                For Each strLine As String In File.ReadAllLines(strFileName, Encoding.GetEncoding("Shift_JIS"))
                    strW = strLine.Trim
                    ' Only a trimmed line that both starts with "[" and ends with "]" counts as a
                    ' header; every other line inside the section is tested as a key.
                    If strW.StartsWith("[") AndAlso strW.EndsWith("]") Then
                        '次のセクションに入ったら終了
                        If blnSection = True Then Exit For
                        ' The text between the brackets is trimmed and compared
                        ' case-insensitively, so "[ orca ]" matches "ORCA".
                        blnSection = (String.Compare(strW.Substring(1, strW.Length - 2).Trim, strSection, True) = 0)
                    ElseIf blnSection = True Then
                        intPos = strW.IndexOf("=")
                        ' intPos > 0 skips lines with no "=" or with "=" first; the split is at
                        ' the first "=", so "Host=a=b" yields key "Host" and value "a=b".
                        If intPos > 0 AndAlso String.Compare(strW.Substring(0, intPos).Trim, strKey, True) = 0 Then
                            strValue = strW.Substring(intPos + 1).Trim
                            Exit For
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            strValue = strDefault
        End Try

        If strValue Is Nothing Then strValue = ""
        ' Keeps at most intSize - 1 characters, as a null-terminated buffer would; callers pass
        ' 256, so values longer than 255 characters are cut.
        If strValue.Length > intSize - 1 Then strValue = strValue.Substring(0, intSize - 1)

        ' Clearing first matters because callers reuse one StringBuilder for several keys;
        ' appending alone would concatenate the values.
        sb.Length = 0
        sb.Append(strValue)

        Return strValue.Length
    End Function
    '--------------------------------------------------------------------------------
    '機能：INIファイル書込み
    '引数：strSection=セクション名、strKey=キー名、strValue=値、strFileName=INIファイル名
    '戻値：1=正常、0=失敗
    '機能説明：INIファイルにキーの値を書き込む。ファイル・セクション・キーがない時は作成し、あるキーは置き換える
    '備考：Monoにはkernel32がないため自前で書く（Shift_JIS）
    '--------------------------------------------------------------------------------
    Public Function WritePrivateProfileString(ByVal strSection As String, ByVal strKey As String, ByVal strValue As String, ByVal strFileName As String) As Integer
        ' Each call reads and rewrites the whole file, so saving seven keys rewrites it seven
        ' times.
        Dim lstLine As New List(Of String)
        ' intSection is the matching header's index or -1; intInsert is where a new key line would
        ' go, with -1 meaning nothing to insert.
        Dim intSection As Integer = -1
        Dim intInsert As Integer = -1
        Dim strW As String
        Dim intPos As Integer

        Try
            If File.Exists(strFileName) = True Then
                lstLine.AddRange(File.ReadAllLines(strFileName, Encoding.GetEncoding("Shift_JIS")))
            End If

            For i As Integer = 0 To lstLine.Count - 1
                strW = lstLine(i).Trim
                If strW.StartsWith("[") AndAlso strW.EndsWith("]") Then
                    '次のセクションに入ったら終了
                    If intSection >= 0 Then Exit For
                    If String.Compare(strW.Substring(1, strW.Length - 2).Trim, strSection, True) = 0 Then
                        intSection = i
                        ' A new key goes directly under the header until a key line is seen, which
                        ' covers a section that has no keys yet.
                        intInsert = i + 1
                    End If
                ElseIf intSection >= 0 Then
                    intPos = strW.IndexOf("=")
                    If intPos > 0 Then
                        'キーがあれば置き換え
                        If String.Compare(strW.Substring(0, intPos).Trim, strKey, True) = 0 Then
                            ' The line is rebuilt from the trimmed key as written in the file, so
                            ' its case is kept but spacing around "=" is dropped.
                            lstLine(i) = strW.Substring(0, intPos).Trim & "=" & strValue
                            intInsert = -1
                            Exit For
                        End If
                        '追加位置はセクションの最後のキーの次
                        intInsert = i + 1
                    End If
                End If
            Next

            If intSection < 0 Then
                'セクションなし
                lstLine.Add("[" & strSection & "]")
                lstLine.Add(strKey & "=" & strValue)
            ElseIf intInsert >= 0 Then
                'キーなし
                lstLine.Insert(intInsert, strKey & "=" & strValue)
            End If

            ' Lines are rejoined with CRLF plus a final CRLF whatever the original line endings
            ' were, and the text is encoded as Shift_JIS again.
            File.WriteAllText(strFileName, String.Join(vbCrLf, lstLine) & vbCrLf, Encoding.GetEncoding("Shift_JIS"))

            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    '--------------------------------------------------------------------------------
    '機能：コマンドライン取得
    '引数：なし
    '戻値：コマンドライン引数（空白区切り）、なしの時は""
    '機能説明：プログラムのパスを除いたコマンドライン引数を返す
    '備考：
    '--------------------------------------------------------------------------------
    Public Function Get_CommandLine() As String
        ' Element 0 of GetCommandLineArgs is the program path, dropped by Skip(1); quoting is lost
        ' on rejoin, so arguments "a b" and "c" come back as "a b c".
        Return String.Join(" ", Environment.GetCommandLineArgs().Skip(1))
    End Function
    '--------------------------------------------------------------------------------
    '機能：ログ出力
    '引数：strTitle=タイトル、strData=内容
    '戻値：0=正常、-1=失敗
    '機能説明：アプリケーションのフォルダのログファイル（実行ファイル名.log）に1行追加する
    '備考：UTF-8
    '--------------------------------------------------------------------------------
    Public Function Write_LogData(ByVal strTitle As String, ByVal strData As String) As Integer
        Try
            ' In the format string "/" is the current culture's date separator, so the timestamp
            ' text can vary with regional settings; the path uses a literal "\".
            File.AppendAllText(Get_AppPath2() & "\" & Get_AppExeName2() & ".log",
                               DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & strTitle & " " & strData & vbCrLf, Encoding.UTF8)
            Return 0
        Catch ex As Exception
            Return -1
        End Try
    End Function
    '--------------------------------------------------------------------------------
    '機能：保存ファイル名の指定
    '引数：strFileName=初期ファイル名、strFolder=初期フォルダ、strFilter=フィルタ、strTitle=タイトル
    '戻値：選んだファイル名（フルパス）、キャンセルの時は""
    '機能説明：名前を付けて保存ダイアログを表示する
    '備考：上書きの確認は呼び出し元で行う
    '--------------------------------------------------------------------------------
    Public Function Save_FileName(ByVal strFileName As String, ByVal strFolder As String, ByVal strFilter As String, ByVal strTitle As String) As String
        Using sfd As New SaveFileDialog
            sfd.FileName = strFileName
            sfd.InitialDirectory = strFolder
            sfd.Filter = strFilter
            sfd.Title = strTitle
            sfd.OverwritePrompt = False

            If sfd.ShowDialog() = DialogResult.OK Then
                Return sfd.FileName
            End If
        End Using

        Return ""
    End Function
    '--------------------------------------------------------------------------------
    '機能：DataGridViewをCSVファイルに出力
    '引数：dgv=DataGridView、strFileName=出力ファイル名
    '戻値：0=正常、-1=失敗
    '機能説明：見出し行と全行をCSVファイルに書き込む
    '備考：Shift_JIS。カンマ・ダブルクォート・改行を含む項目は""で囲む
    '--------------------------------------------------------------------------------
    Public Function DGV2CSV(ByVal dgv As DataGridView, ByVal strFileName As String) As Integer
        ' Holds the header texts for the first output line and is then cleared and refilled for
        ' each row.
        Dim lstField As New List(Of String)
        Dim strW As String

        Try
            Using sw As New StreamWriter(strFileName, False, Encoding.GetEncoding("Shift_JIS"))
                '見出し行
                For Each col As DataGridViewColumn In dgv.Columns
                    lstField.Add(col.HeaderText)
                Next
                ' Starting at -1 sends the headers collected above through the same quoting and
                ' output steps as the data rows.
                For intRow As Integer = -1 To dgv.Rows.Count - 1
                    If intRow >= 0 Then
                        lstField.Clear()
                        For Each cell As DataGridViewCell In dgv.Rows(intRow).Cells
                            ' FormattedValue is the cell's displayed text, so the grid's
                            ' formatting, not the raw value, goes into the file.
                            If cell.FormattedValue Is Nothing Then
                                lstField.Add("")
                            Else
                                lstField.Add(cell.FormattedValue.ToString)
                            End If
                        Next
                    End If
                    'カンマ・ダブルクォート・改行を含む項目を囲む
                    For i As Integer = 0 To lstField.Count - 1
                        strW = lstField(i)
                        If strW.IndexOfAny(New Char() {","c, """"c, vbCr(0), vbLf(0)}) >= 0 Then
                            ' Embedded quotes are doubled inside the enclosing quotes: He said
                            ' "hi" becomes "He said ""hi""".
                            lstField(i) = """" & strW.Replace("""", """""") & """"
                        End If
                    Next
                    sw.Write(String.Join(",", lstField) & vbCrLf)
                Next
            End Using

            Return 0
        Catch ex As Exception
            Return -1
        End Try
    End Function
    '--------------------------------------------------------------------------------
    '機能：和暦変換
    '引数：dteDate=日付、intType=形式（1=令和8年12月15日、3=S55.04.01、5=令和8年12月）
    '戻値：和暦の文字列、該当なしの時は""
    '機能説明：日付を和暦に変換する
    '備考：MonoのJapaneseCalendarは使わず元号表で求める
    '--------------------------------------------------------------------------------
    Public Function Convert_Date_Wareki(ByVal dteDate As Date, ByVal intType As Integer) As String
        ' The arrays are parallel and ordered newest era first, so the first start date not after
        ' the given date selects the latest era that applies.
        Dim strGengo() As String = {"令和", "平成", "昭和", "大正", "明治"}
        Dim strGengoR() As String = {"R", "H", "S", "T", "M"}
        Dim dteStart() As Date = {#5/1/2019#, #1/8/1989#, #12/25/1926#, #7/30/1912#, #9/8/1868#}
        Dim intYear As Integer

        For i As Integer = 0 To dteStart.Length - 1
            If dteDate.Date >= dteStart(i) Then
                ' Era year is calendar year minus start year plus one, so an era's starting year
                ' is 1 and the next calendar year is 2.
                intYear = dteDate.Year - dteStart(i).Year + 1
                ' An intType other than 1, 3 or 5 matches no Case, leaves through Exit For and
                ' returns "".
                Select Case intType
                    Case 1
                        Return strGengo(i) & intYear.ToString & "年" & dteDate.Month.ToString & "月" & dteDate.Day.ToString & "日"
                    Case 3
                        ' The year is zero-padded to two digits; with era year 5, month 4 and day
                        ' 1 the result is the letter, "05", then ".04.01".
                        Return strGengoR(i) & intYear.ToString("00") & "." & dteDate.ToString("MM.dd")
                    Case 5
                        Return strGengo(i) & intYear.ToString & "年" & dteDate.Month.ToString & "月"
                End Select
                Exit For
            End If
        Next

        Return ""
    End Function
    '--------------------------------------------------------------------------------
    '機能：空白をゼロに変換
    '引数：strData=文字列
    '戻値：空・空白だけの時は"0"、それ以外はそのまま
    '機能説明：
    '備考：
    '--------------------------------------------------------------------------------
    Public Function Space2Zero(ByVal strData As String) As String
        ' Nothing and whitespace-only text both become "0"; any other text, numeric or not, is
        ' returned unchanged.
        If strData Is Nothing OrElse strData.Trim.Length = 0 Then
            Return "0"
        End If
        Return strData
    End Function
    '--------------------------------------------------------------------------------
    '機能：ファイルをバイト配列で読込み
    '引数：strPath=ファイル名
    '戻値：ファイルの内容
    '機能説明：
    '備考：
    '--------------------------------------------------------------------------------
    Public Function ReadFileAsBytes(ByVal strPath As String) As Byte()
        Return File.ReadAllBytes(strPath)
    End Function
    '--------------------------------------------------------------------------------
    '機能：バージョンアップ確認
    '引数：intMode=0（メニューから）
    '戻値：1=新しいバージョンあり、0=最新、-1=失敗
    '機能説明：strUpdateURLのページから最新バージョンとダウンロード先を読み、このプログラムより新しければ
    '　　　　　インストールするか確認し、「はい」ならダウンロード先を開く
    '備考：ページの <span id="version">1.0.0</span> と <a id="download" href="..."> を読む
    '--------------------------------------------------------------------------------
    Public Function Auto_Update7(ByVal intMode As Integer) As Integer
        Dim strPage As String
        Dim strNewVersion As String
        Dim strLink As String

        Try
            'ページの取得
            Using wc As New WebClient
                ' WebClient is forced to decode as UTF-8 regardless of what the server declares;
                ' an empty or malformed strUpdateURL throws into the outer Catch, which returns
                ' -1.
                wc.Encoding = Encoding.UTF8
                strPage = wc.DownloadString(strUpdateURL)
            End Using

            '最新バージョンとダウンロード先
            strNewVersion = Regex.Match(strPage, "<span\s+id=""version""\s*>([^<]*)</span>").Groups(1).Value.Trim
            ' Both patterns need the attributes double-quoted and, for the link, id before href; a
            ' failed Match gives an empty Groups(1).Value, caught by the length test below.
            strLink = Regex.Match(strPage, "<a\s+id=""download""\s+href=""([^""]*)""").Groups(1).Value.Trim

            If strNewVersion.Length = 0 OrElse strLink.Length = 0 Then
                MessageBox.Show("バージョン情報を読み取れませんでした。", "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return -1
            End If

            'このプログラムのバージョンと比較
            If New Version(strNewVersion) <= GetType(basNetKyoutu7).Assembly.GetName().Version Then
                MessageBox.Show("最新バージョンです。", "バージョンアップ確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return 0
            End If

            If MessageBox.Show("新しいバージョン（" & strNewVersion & "）があります。インストールしますか？", "バージョンアップ確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Try
                    ' Process.Start receives the link text as is; a failure here is shown but does
                    ' not change the return value.
                    Process.Start(strLink)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If

            ' 1 is returned whether the user answers Yes or No.
            Return 1
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try
    End Function
End Module
