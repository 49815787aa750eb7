Imports System.Text

Module basORCA_API7
    'ORCA接続情報
    Public strORCA_HOST As String = ""
    Public strORCA_PORT As String = ""
    Public strORCA_USER As String = ""
    Public strORCA_PASSWD As String = ""
    Public strORCA_CONTENT_TYPE As String = "application/xml"
    ''' <summary>
    ''' Stored in the INI as its ToString text and read back through Val.
    ''' </summary>
    Public intWebORCA As Integer = 0                    '0:ORCA 1:WebORCA
    'クライアント証明書
    Public strP12FileName As String = ""
    Public strP12Password As String = ""

    '--------------------------------------------------------------------------------
    '機能：ORCA接続情報取得
    '引数：なし
    '戻値：0
    '機能説明：INIファイルのORCAセクションからホスト・ポート・ユーザー・パスワード・接続先を読み込む
    '備考：
    '--------------------------------------------------------------------------------
    Public Function Get_Sys_ORCAAPI() As Integer
        Dim intRetCD As Integer
        Dim strIniFile As String
        Dim strPath As String
        Dim sb As New StringBuilder

        ' One builder serves every key: GetPrivateProfileString clears it on each call, and
        ' passing Capacity 256 as the size caps each value at 255 characters.
        sb.Capacity = 256

        strPath = basNetKyoutu7.Get_AppPath2
        ' The separator is added only when missing, since Get_AppPath2 ends with "\" just at a
        ' drive root.
        If strPath.EndsWith("\") = False Then
            strPath += "\"
        End If

        strIniFile = strPath + basNetKyoutu7.Get_AppExeName2 + ".ini"

        'ホスト
        intRetCD = basNetKyoutu7.GetPrivateProfileString("ORCA", "Host", "", sb, sb.Capacity, strIniFile)
        strORCA_HOST = sb.ToString
        'ポート
        intRetCD = basNetKyoutu7.GetPrivateProfileString("ORCA", "Port", "8000", sb, sb.Capacity, strIniFile)
        strORCA_PORT = sb.ToString
        'ユーザー
        intRetCD = basNetKyoutu7.GetPrivateProfileString("ORCA", "User", "", sb, sb.Capacity, strIniFile)
        strORCA_USER = sb.ToString
        'パスワード
        intRetCD = basNetKyoutu7.GetPrivateProfileString("ORCA", "Passwd", "", sb, sb.Capacity, strIniFile)
        strORCA_PASSWD = sb.ToString
        '接続先（0:ORCA 1:WebORCA）
        intRetCD = basNetKyoutu7.GetPrivateProfileString("ORCA", "WebORCA", "0", sb, sb.Capacity, strIniFile)
        ' Val reads the leading number and gives 0 for empty or non-numeric text, so "1x" selects
        ' 1 and "abc" selects 0.
        intWebORCA = Val(sb.ToString)

        ' Always 0; a missing or unreadable INI shows only as default values.
        Return 0

    End Function

    '--------------------------------------------------------------------------------
    '機能：クライアント証明書情報取得
    '引数：なし
    '戻値：0
    '機能説明：INIファイルのORCAセクションから証明書ファイル名と証明書パスワードを読み込む
    '備考：
    '--------------------------------------------------------------------------------
    Public Function Get_Sys_ORCAAPI_Cloud() As Integer
        Dim intRetCD As Integer
        Dim strIniFile As String
        Dim strPath As String
        Dim sb As New StringBuilder

        sb.Capacity = 256

        strPath = basNetKyoutu7.Get_AppPath2
        If strPath.EndsWith("\") = False Then
            strPath += "\"
        End If

        ' Reads the same file and section as Get_Sys_ORCAAPI, so the two can be called in either
        ' order.
        strIniFile = strPath + basNetKyoutu7.Get_AppExeName2 + ".ini"

        '証明書ファイル
        intRetCD = basNetKyoutu7.GetPrivateProfileString("ORCA", "P12FileName", "", sb, sb.Capacity, strIniFile)
        strP12FileName = sb.ToString
        '証明書パスワード
        intRetCD = basNetKyoutu7.GetPrivateProfileString("ORCA", "P12Password", "", sb, sb.Capacity, strIniFile)
        strP12Password = sb.ToString

        Return 0

    End Function

    '--------------------------------------------------------------------------------
    '機能：ORCA接続情報保存
    '引数：なし
    '戻値：0
    '機能説明：ORCA接続情報と証明書情報をINIファイルのORCAセクションに書き込む
    '備考：
    '--------------------------------------------------------------------------------
    Public Function Put_Sys_ORCAAPI() As Integer
        Dim intRetCD As Integer
        Dim strIniFile As String
        Dim strPath As String

        strPath = basNetKyoutu7.Get_AppPath2
        If strPath.EndsWith("\") = False Then
            strPath += "\"
        End If

        ' Each write below reloads and rewrites the whole INI; the results stored in intRetCD are
        ' not tested, so 0 is returned even when a write fails.
        strIniFile = strPath + basNetKyoutu7.Get_AppExeName2 + ".ini"

        'ホスト
        intRetCD = basNetKyoutu7.WritePrivateProfileString("ORCA", "Host", strORCA_HOST, strIniFile)
        'ポート
        intRetCD = basNetKyoutu7.WritePrivateProfileString("ORCA", "Port", strORCA_PORT, strIniFile)
        'ユーザー
        intRetCD = basNetKyoutu7.WritePrivateProfileString("ORCA", "User", strORCA_USER, strIniFile)
        'パスワード
        intRetCD = basNetKyoutu7.WritePrivateProfileString("ORCA", "Passwd", strORCA_PASSWD, strIniFile)
        '接続先
        intRetCD = basNetKyoutu7.WritePrivateProfileString("ORCA", "WebORCA", intWebORCA.ToString, strIniFile)
        '証明書ファイル
        intRetCD = basNetKyoutu7.WritePrivateProfileString("ORCA", "P12FileName", strP12FileName, strIniFile)
        '証明書パスワード
        intRetCD = basNetKyoutu7.WritePrivateProfileString("ORCA", "P12Password", strP12Password, strIniFile)

        Return 0

    End Function

    '--------------------------------------------------------------------------------
    '機能：XMLの値取得
    '引数：strData　XML文字列、strName　要素名
    '戻値：要素の値（無い時は""）
    '機能説明：最初の<要素名 type="...">値</要素名>の値を返す
    '備考：
    '--------------------------------------------------------------------------------
    Public Function Get_XML_Key_Value(strData As String, strName As String) As String

        Return Get_XML_Key_Value_StartAdd(strData, strName, 0)

    End Function

    '--------------------------------------------------------------------------------
    '機能：XMLの値取得（開始位置指定）
    '引数：strData　XML文字列、strName　要素名、intStart　検索開始位置
    '戻値：要素の値（無い時は""）
    '機能説明：intStart以降で最初の<要素名 type="...">値</要素名>の値を返す
    '備考："<要素名 type="で探すので、WholeNameがWholeName_inKanaに一致することは無い
    '--------------------------------------------------------------------------------
    Public Function Get_XML_Key_Value_StartAdd(strData As String, strName As String, intStart As Integer) As String
        ' Only the value is returned, not where it was found, so callers stepping through repeated
        ' elements must compute the next intStart themselves; an intStart beyond strData's length
        ' makes IndexOf throw.
        Dim intS As Integer
        Dim intE As Integer

        '開始タグ
        intS = strData.IndexOf("<" & strName & " type=", intStart, StringComparison.Ordinal)
        ' The search is ordinal and needs "<name type=" exactly, so an element without a type
        ' attribute, or with other spacing, is not found.
        If intS < 0 Then
            Return ""
        End If
        '開始タグの終わり
        intS = strData.IndexOf(">", intS, StringComparison.Ordinal)
        If intS < 0 Then
            Return ""
        End If
        ' intS now points just past ">", at the first character of the value.
        intS += 1
        '終了タグ
        intE = strData.IndexOf("</" & strName & ">", intS, StringComparison.Ordinal)
        If intE < 0 Then
            Return ""
        End If

        ' Text between the tags is returned raw: for <Zip type="string">1234</Zip> and strName
        ' "Zip" the result is "1234", and entities such as &amp; are not decoded.
        Return strData.Substring(intS, intE - intS)

    End Function
End Module
