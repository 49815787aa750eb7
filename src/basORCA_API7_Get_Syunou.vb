' Fetches a patient's payment information from the configured server's incomeinfv2 API, either
' over plain HTTP or over HTTPS with a client certificate, and parses the returned XML into this
' module's public fields and arrays. Each fetch function fills the placeholders of a resource
' template with the patient ID, date and month, posts the text as UTF-8 with basic authentication,
' and returns a status prefix followed by the raw body. A caller checks that prefix and then
' passes the response text to Set_ORCA_Syunou_Data. That function clears the shared fields,
' refills the patient header and up to 50 visit rows, and returns the number of rows filled.
' Because the arrays are module-wide state, each parse overwrites the previous one, and readers
' should use only rows 1 to the returned count.
Imports System.Xml              'XMLを扱うよう宣言
Imports System.IO               'ファイル入出力を扱う宣言
Imports System.Text             'VB.NETの文字コードを取得用

Module basORCA_API7_Get_Syunou
    ''' <summary>
    ''' The template is read once, when the module is first used. Each call replaces placeholders on
    ''' a new string, so the template itself stays unchanged between calls.
    ''' </summary>
    Dim strSyunou_Base As String = My.Resources.Syunou_Get_Base              '収納取得BODY基
    ''' <summary>
    ''' These patient header fields are filled by Set_ORCA_Syunou_Data and reset to empty strings at
    ''' its start.
    ''' </summary>
    Public strSeikyu_PtNum As String = ""
    Public strSeikyu_PtName As String = ""
    Public strSeikyu_PtKana As String = ""
    Public strSeikyu_PtBirth As String = ""
    Public strSeikyu_PtSex As String = ""
    '診療年月分を繰り返し情報

    Public strSeikyu_SDay(50) As String                 '診療年月日（開始年月日）
    ''' <summary>
    ''' Like every per-visit array here, this one is declared with upper bound 50, so its indexes
    ''' run 0 to 50. The parser fills rows 1 to 50 and leaves row 0 unused.
    ''' </summary>
    Public strSeikyu_EDay(50) As String                 '診療年月日（終了年月日）
    Public strSeikyu_Gainyu(50) As String               '入外区分（１：入院、２：外来）
    Public strSeikyu_DepNum(50) As String               '請求書番号
    Public strSeikyu_KaCode(50) As String               '診療科コード
    Public strSeikyu_KaName(50) As String               '診療科名称
    Public strSeikyu_TotalMoney(50) As String           '（１．診療料）-（２．自己負担額（保険外金額））
    Public strSeikyu_Zei(50) As String                  '消費税額（内金額
    Public strSeikyu_Nyukin(50) As String               '入金額金‐還付金
    Public strSeikyu_Hokenkin(50) As String             '保険金額
    Public strSeikyu_HokengaiTotal(50) As String        '（２．自己負担額（保険外金額））　＋還付金
    Public strSeikyu_Yakuzai(50) As String              '薬剤 確定情報
    Public strSeikyu_Rojin(50) As String                '老人 確定情報
    Public strSeikyu_Kohi(50) As String                 '特殊公費等 確定情報
    Public strSeikyu_Syokuji(50) As String              '食事 確定情報
    Public strSeikyu_Seikatu(50) As String              '生活 確定情報
    Public strSeikyu_Genmen(50) As String               '減免額
    Public strSeikyu_Tyosei(50) As String               '調整額
    Public strSeikyu_TensuTotal(50) As String           '診療（点数）
    ''' <summary>
    ''' The second index is the point column chosen from the detail code in the parser's Select
    ''' Case: 1 to 16 for known codes, 0 for any other code.
    ''' </summary>
    Public strSeikyu_Tensu(50, 16) As String            '診療（区分点数）
    ''' <summary>
    ''' The second index comes straight from Oe_Etc_Number. A value outside 0 to 10, or text that is
    ''' not a number, throws, and the parser then returns 0.
    ''' </summary>
    Public strSeikyu_Hokengai(50, 10) As String         '自己負担（１１種類分）

    '*****************************************************************************
    '機能 :ｵｰﾙｲﾝｸ情報を取得する (Ver2.3.4ORCA)
    '返り :False/True
    '備考 :
    '*****************************************************************************
    Function ORCA_API_Get_Syunou(ByVal strWCode As String, ByVal strWDate As String, ByVal strWMonth As String) As String
        ' The function returns "OK" or "NG" followed by the raw body, or bare "NG" when there is
        ' no response. It returns "ERROR1" when building, sending or receiving throws, after a
        ' message box, and "ERROR2" when reading or parsing the body throws.
        Dim tReturnData As String = ""        'API関数からの返り値
        Dim intRtn As Integer = 0
        Dim strSData As String = ""
        Dim intS As Integer = 0

        Dim myRes As Net.HttpWebResponse = Nothing      'レスポンスオブジェクト
        Dim strTarget As String = ""
        Dim nFrom As Integer = 0
        Dim strRET As String = ""
        Dim strAPI As String = ""

        Dim myReq As System.Net.HttpWebRequest
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor        'カーソルを砂時計に

        ' Sending and reading are in separate Try blocks, so a connection failure and a parse
        ' failure come back as different codes.
        Try
            '*** 送信XML情報作成
            strSData = strSyunou_Base
            ' A placeholder absent from the template leaves the text unchanged, so the request is
            ' still sent without that value.
            strSData = strSData.Replace("Garrolio_PatientID", strWCode)
            strSData = strSData.Replace("Garrolio_DATE", strWDate)
            strSData = strSData.Replace("Garrolio_Month", strWMonth)

            'Urlの設定（Orca本体の入っているサーバーを呼び出す）
            If intWebORCA = 0 Then
                ' A value of 0 uses the path without the /api prefix and 1 adds it. Any other
                ' value leaves strAPI empty, WebRequest.Create throws, and the call returns
                ' ERROR1.
                strAPI = "http://" & strORCA_HOST & ":" & strORCA_PORT & "/api01rv2/incomeinfv2"
            ElseIf intWebORCA = 1 Then
                strAPI = "http://" & strORCA_HOST & ":" & strORCA_PORT & "/api/api01rv2/incomeinfv2"
            End If

            '送信文字コードをUTF8に設定
            Dim postDataBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(strSData)

            '***POSTでAPIを呼び出す
            myReq = CType(System.Net.WebRequest.Create(strAPI), System.Net.HttpWebRequest)
            'Method()をPostに設定
            myReq.Method = "POST"
            'ContentTypeをtext/xmlに設定
            myReq.ContentType = strORCA_CONTENT_TYPE
            'ContentLengthをpostDataBytesのバイト数に設定
            myReq.ContentLength = postDataBytes.Length
            'BASIC認証
            myReq.Credentials = New System.Net.NetworkCredential(strORCA_USER, strORCA_PASSWD)

            'サーバーに渡すストリームを取得
            Dim newStream As IO.Stream = myReq.GetRequestStream
            'サーバーにデータを送信
            newStream.Write(postDataBytes, 0, postDataBytes.Length)
            ' Closing the request stream completes the upload. The number of bytes written must
            ' equal the ContentLength set above, otherwise the request fails.
            newStream.Close()

            'API送信情報をログファイルへ保存
            intRtn = Write_LogData("API送信（収納取得）:", strAPI)

            '１秒待ち
            System.Threading.Thread.Sleep(1000)

            '*** WEBからの結果受信
            myRes = CType(myReq.GetResponse(), System.Net.HttpWebResponse)
        Catch ex As Exception
            ' GetResponse throws a WebException for an HTTP error status, so server-side
            ' rejections also end here. This path returns before anything is logged.
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return "ERROR1"
        End Try

        '***結果情報（返り値）精査
        Try
            ' The check for Nothing only matters if GetResponse returned nothing; in that case the
            ' result is a bare NG.
            If myRes IsNot Nothing Then
                Dim resStream As IO.Stream = myRes.GetResponseStream
                Dim reader As New IO.StreamReader(resStream)

                ''レスポンス取得
                Dim strResBody As String = reader.ReadToEnd()
                ' The body is read fully into memory before the response is closed, and closing it
                ' frees the connection.
                myRes.Close()

                strTarget = "<Api_Result type="
                nFrom = strResBody.IndexOf(strTarget)
                ' This reads the two characters 9 past the end of the search text. For <Api_Result
                ' type="string">00</Api_Result>, the quote, the word string, the closing quote and
                ' the > add up to 9 characters, so the two that follow are 00. If the tag is
                ' absent, IndexOf gives -1 and the read starts at index 25 of the body. A body
                ' shorter than that throws and yields ERROR2.
                strRET = strResBody.Substring(nFrom + strTarget.Length + 9, 2)

                ' Only 00 counts as success. The full body is kept in both cases so the caller can
                ' still read the result code and messages.
                If strRET = "00" Then
                    tReturnData = "OK" & strResBody
                Else
                    tReturnData = "NG" & strResBody
                End If

            Else
                tReturnData = "NG"
            End If

        Catch ex As Exception
            tReturnData = "ERROR2"
        End Try

        '**LogDataに書き込み
        intRtn = Write_LogData("API送信結果（収納取得）:", tReturnData)

        ' OK, NG and ERROR2 results are logged here; the ERROR1 path above has already returned.
        Return tReturnData
    End Function
    ''' <summary>
    ''' Sends the same request as ORCA_API_Get_Syunou, but over HTTPS with TLS 1.1 or 1.2, a
    ''' server-certificate check and a client certificate read from a PKCS#12 file. Send-phase
    ''' failures are logged and return "ERROR" rather than "ERROR1", with no message box.
    ''' </summary>
    Function ORCA_API_Get_Syunou_Cloud(strWCode As String, strWDate As String, strWMonth As String) As String
        Dim tReturnData As String = ""        'API関数からの返り値
        Dim intRtn As Integer = 0
        Dim strSData As String = ""
        Dim myRes As Net.HttpWebResponse = Nothing
        Dim nFrom As Integer = 0
        Dim nTo As Integer = 0
        Dim strTarget As String = ""
        Dim strRET As String = ""
        Dim strLog As String = ""
        Dim strAPI As String = ""

        Dim myReq As System.Net.HttpWebRequest
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor        'カーソルを砂時計に

        Try
            '*** 送信XML情報作成
            strSData = strSyunou_Base
            strSData = strSData.Replace("Garrolio_PatientID", strWCode)
            strSData = strSData.Replace("Garrolio_DATE", strWDate)
            strSData = strSData.Replace("Garrolio_Month", strWMonth)

            'セキュアブロトコルをTLS1.1,TLS1.2に設定
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls11 Or System.Net.SecurityProtocolType.Tls12
            '証明書の検証コールバックの設定
            System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf OnRemoteCertificateValidationCallback

            'Urlの設定（Orca本体の入っているサーバーを呼び出す）
            If intWebORCA = 0 Then
                ' The protocol and callback set just above are process-wide ServicePointManager
                ' settings. They also apply to every later HTTPS request the program makes,
                ' including those made by the plain function's callers.
                strAPI = "https://" & strORCA_HOST & ":" & strORCA_PORT & "/api01rv2/incomeinfv2"
            Else
                ' Any intWebORCA value other than 0 takes this /api path. The plain-HTTP function,
                ' by contrast, builds no URL for values other than 0 and 1.
                strAPI = "https://" & strORCA_HOST & ":" & strORCA_PORT & "/api/api01rv2/incomeinfv2"
            End If

            '送信文字コードをUTF8に設定
            Dim postDataBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(strSData)

            '***POSTでAPIを呼び出す
            myReq = CType(System.Net.WebRequest.Create(strAPI), System.Net.HttpWebRequest)

            'Method()をPostに設定
            myReq.Method = "POST"

            'p12形式のクライアント証明書を参照する,自動的にインストールされたパスワード
            ' MachineKeySet stores the private key in the machine key store and PersistKeySet
            ' keeps it there afterwards, so the process needs access to that store. A wrong
            ' password or an unreadable file throws and returns "ERROR".
            Dim cert As New System.Security.Cryptography.X509Certificates.X509Certificate2(ReadFileAsBytes(strP12FileName), strP12Password, System.Security.Cryptography.X509Certificates.X509KeyStorageFlags.MachineKeySet Or System.Security.Cryptography.X509Certificates.X509KeyStorageFlags.PersistKeySet)
            ' The certificate file is read and loaded again on every call. It is offered to the
            ' server when the server requests client authentication during the handshake.
            myReq.ClientCertificates.Add(cert)

            'ContentTypeをtext/xmlに設定
            myReq.ContentType = strORCA_CONTENT_TYPE

            'ContentLengthをpostDataBytesのバイト数に設定
            myReq.ContentLength = postDataBytes.Length
            'BASIC認証
            myReq.Credentials = New System.Net.NetworkCredential(strORCA_USER, strORCA_PASSWD)
            'API送信情報をログファイルへ保存
            intRtn = Write_LogData("API送信結果（収納取得）:", strAPI)

            'サーバーに渡すストリームを取得
            Dim newStream As IO.Stream = myReq.GetRequestStream
            'サーバーにデータを送信
            newStream.Write(postDataBytes, 0, postDataBytes.Length)
            ' The body is fully sent before the response is requested. The Sleep that follows adds
            ' a fixed one-second delay to every call.
            newStream.Close()
            '１秒待ち
            System.Threading.Thread.Sleep(1000)

            '*** WEB WEBAPI からの情報受信
            myRes = CType(myReq.GetResponse(), System.Net.HttpWebResponse)

            'LogDataに書き込み
            intRtn = Write_LogData("API送信結果（収納取得）:", tReturnData)

        Catch ex As Exception
            'LogDataに書き込み
            tReturnData = "ERROR"
            ' Failures up to and including GetResponse end here: a rejected server certificate, a
            ' handshake failure, an unreadable certificate file or an HTTP error status.
            intRtn = Write_LogData("エラー（Get_Syunou_Cloud）:", ex.Message)
            Return tReturnData
        End Try

        'WEB WEBAPI からの情報受信
        Try
            ' strLog keeps the raw body so it can be written as the detail of the final log entry.
            ' It stays empty when there is no response.
            strLog = ""
            If myRes IsNot Nothing Then
                Dim resStream As IO.Stream = myRes.GetResponseStream
                Dim reader As New IO.StreamReader(resStream)
                Dim retBody As String = reader.ReadToEnd()
                myRes.Close()
                strLog = retBody
                strTarget = "<Api_Result type="
                nFrom = retBody.IndexOf(strTarget)
                ' This uses the same fixed offset as the plain function. For type="string">00, the
                ' nine characters after "<Api_Result type=" end at the >, so "00" is read.
                strRET = retBody.Substring(nFrom + strTarget.Length + 9, 2)
                If strRET = "00" Then
                    tReturnData = "OK" & retBody
                Else
                    tReturnData = "NG" & retBody
                End If
            Else
                ' NG without a body means GetResponse returned nothing.
                tReturnData = "NG"
            End If
            'LogDataに書き込み
            intRtn = Write_LogData("収納取得結果:" & tReturnData, strLog)
        Catch ex As Exception
            'LogDataに書き込み
            tReturnData = "ERROR2"
            ' A body without the result tag that is too short for the fixed offset, or a failed
            ' read, lands here.
            intRtn = Write_LogData("収納取得エラー:", ex.Message)
        End Try

        ' Callers must handle "ERROR" from this function where the plain version returns "ERROR1".
        Return tReturnData
    End Function
    '*****************************************************************************
    '機能:帳票印刷のためのデータを作成し，返す（HT:最大件数を設定）
    '返り:件数
    '備考:
    '*****************************************************************************
    Function Set_ORCA_Syunou_Data(ByVal strWData As String) As Integer

        ' Returns the number of visit rows filled, from 0 to 50. It also returns 0 when any step
        ' throws, and in that case the arrays may hold a partly filled result.
        Dim intI As Integer = 0
        Dim intJ As Integer = 0
        Dim intK As Integer = 0
        Dim intStart As Integer = 0
        Dim intEnd As Integer = 0

        Dim strWData1 As String = ""
        Dim strKey As String = ""
        Dim strCode As String = ""
        Dim strTen As String = ""
        Dim strXMLName As String = ""
        Dim intR As Integer = 0
        Dim intC As Integer = 0
        Dim intKnt As Integer = 0
        Dim intRL As Integer = 0
        Dim strWNO As String = ""
        Dim strWRName As String = ""
        Dim strWData1_1 As String = ""
        Dim intStart1_1 As Integer = 0
        Dim intEnd1_1 As Integer = 0

        Try
            '大項目の情報初期化
            strSeikyu_PtNum = ""
            strSeikyu_PtName = ""
            strSeikyu_PtKana = ""
            strSeikyu_PtBirth = ""
            strSeikyu_PtSex = ""

            '繰り返し情報の初期化
            For intI = 1 To 50
                ' Rows 1 to 50 are reset, the point columns from 1 and the self-pay columns from 0
                ' (Oe_Etc_Number runs 0 to 10). Point column 0 is never read.
                strSeikyu_SDay(intI) = ""                   '診療年月日（開始年月日）
                strSeikyu_EDay(intI) = ""                   '診療年月日（終了年月日）
                strSeikyu_Gainyu(intI) = ""                 '入外区分（１：入院、２：外来）
                strSeikyu_DepNum(intI) = ""                 '請求書番号
                strSeikyu_KaCode(intI) = ""                 '診療科コード
                strSeikyu_KaName(intI) = ""                 '診療科名称
                strSeikyu_TotalMoney(intI) = ""             '（１．診療料）-（２．自己負担額（保険外金額））
                strSeikyu_Zei(intI) = ""                    '消費税額（内金額
                strSeikyu_Nyukin(intI) = ""                 '入金額金‐還付金
                strSeikyu_Hokenkin(intI) = ""               '保険金額
                strSeikyu_HokengaiTotal(intI) = ""          '（２．自己負担額（保険外金額））　＋還付金
                strSeikyu_Yakuzai(intI) = ""                '薬剤 確定情報
                strSeikyu_Rojin(intI) = ""                  '老人 確定情報
                strSeikyu_Kohi(intI) = ""                   '特殊公費等 確定情報
                strSeikyu_Syokuji(intI) = ""                '食事 確定情報
                strSeikyu_Seikatu(intI) = ""                '生活 確定情報
                strSeikyu_Genmen(intI) = ""                 '減免額
                strSeikyu_Tyosei(intI) = ""                 '調整額
                strSeikyu_TensuTotal(intI) = ""             '診療（点数）

                For intJ = 1 To 16
                    strSeikyu_Tensu(intI, intJ) = ""        '診療（各区分の点数）
                Next

                For intJ = 0 To 10
                    strSeikyu_Hokengai(intI, intJ) = ""     '自己負担（ＡＧＨＨＩＪＫＬＭＮア～テ：１１種類）
                Next
            Next

            ' intStart is the search position in the whole text, and intR is the last row written.
            intStart = 0
            intR = 0

            ' The header fields are looked up in the whole response text, not in a visit block.
            strSeikyu_PtNum = Get_XML_Key_Value(strWData, "Patient_ID")                '患者番号
            strSeikyu_PtName = Get_XML_Key_Value(strWData, "WholeName")                '氏名
            strSeikyu_PtKana = Get_XML_Key_Value(strWData, "WholeName_inKana")         '氏名カナ
            strSeikyu_PtBirth = Get_XML_Key_Value(strWData, "BirthDate")               '生年月日
            strSeikyu_PtSex = Get_XML_Key_Value(strWData, "Sex")                       '性別

            Do While (True)
                strWData1 = ""
                ' Each pass finds the next visit block, starting at intStart. The block runs from
                ' its opening tag up to, but not including, its closing tag.
                intStart = strWData.IndexOf("<Income_Information_child type=", intStart)
                intEnd = strWData.IndexOf("</Income_Information_child>", intStart + 1)

                ' When no opening tag remains, IndexOf has returned -1, the end search above then
                ' started at 0, and its result is simply discarded here.
                If intStart = -1 Then Exit Do

                ' A block with no closing tag gives intEnd -1 and a negative length. Substring
                ' then throws, and the function returns 0.
                strWData1 = strWData.Substring(intStart, intEnd - intStart)
                ' The arrays hold 50 visits, so a 51st and later ones are not read.
                If intR = 50 Then Exit Do
                intR = intR + 1
                strSeikyu_SDay(intR) = Get_XML_Key_Value(strWData1, "Perform_Date")                       '診療年月日（開始年月日）
                strSeikyu_EDay(intR) = Get_XML_Key_Value(strWData1, "Perform_End_Date")                   '診療年月日（終了年月日）
                strSeikyu_Gainyu(intR) = Get_XML_Key_Value(strWData1, "InOut")                            '入外区分（１：入院、２：外来）
                strSeikyu_DepNum(intR) = Get_XML_Key_Value(strWData1, "Invoice_Number")                   '請求書番号
                strSeikyu_KaCode(intR) = Get_XML_Key_Value(strWData1, "Department_Code")                  '診療科コード
                strSeikyu_KaName(intR) = Get_XML_Key_Value(strWData1, "Department_Name")                  '診療科名称
                strSeikyu_TotalMoney(intR) = Get_XML_Key_Value(strWData1, "Ac_Money")                     '（１．診療料）-（２．自己負担額（保険外金額））
                strSeikyu_Zei(intR) = Get_XML_Key_Value(strWData1, "Tax_In_Ac_Money")                     '消費税額（内金額
                strSeikyu_Nyukin(intR) = Get_XML_Key_Value(strWData1, "Ic_Money")                         '入金額金‐還付金
                strSeikyu_Hokenkin(intR) = Get_XML_Key_Value(strWData1, "Ai_Money")                       '保険金額
                strSeikyu_HokengaiTotal(intR) = Get_XML_Key_Value(strWData1, "Oe_Money")                  '（２．自己負担額（保険外金額））　＋還付金
                strSeikyu_Yakuzai(intR) = Get_XML_Key_Value(strWData1, "Dg_Smoney")                       '薬剤 確定情報
                strSeikyu_Rojin(intR) = Get_XML_Key_Value(strWData1, "Om_Smoney")                         '老人 確定情報
                strSeikyu_Kohi(intR) = Get_XML_Key_Value(strWData1, "Pi_Smoney")                          '特殊公費等 確定情報
                strSeikyu_Syokuji(intR) = Get_XML_Key_Value(strWData1, "Meal_Smoney")                     '食事 確定情報
                strSeikyu_Seikatu(intR) = Get_XML_Key_Value(strWData1, "Living_Smoney")                   '生活 確定情報
                strSeikyu_Genmen(intR) = Get_XML_Key_Value(strWData1, "Dis_Money")                        '減免額
                strSeikyu_Tyosei(intR) = Get_XML_Key_Value(strWData1, "Ad_Money1")                        '調整額
                strSeikyu_TensuTotal(intR) = Get_XML_Key_Value(strWData1, "Ac_Ttl_Point")                 '診療（点数）

                ' intC is used first as the point column and then as the self-pay index for the
                ' same row.
                intC = 0

                'Tensu
                intStart1_1 = 0
                Do While (True)
                    strWData1_1 = ""
                    ' The detail searches run only inside the current visit block and restart at 0
                    ' for each visit, so details from another visit are never picked up.
                    intStart1_1 = strWData1.IndexOf("<Ac_Point_Detail_child type=", intStart1_1)
                    intEnd1_1 = strWData1.IndexOf("</Ac_Point_Detail_child>", intStart1_1 + 1)

                    If intStart1_1 = -1 Then Exit Do

                    strWData1_1 = strWData1.Substring(intStart1_1, intEnd1_1 - intStart1_1)
                    strKey = Get_XML_Key_Value(strWData1_1, "AC_Point_Code")

                    ' Codes map to fixed columns in this order, not alphabetically: D00 is 9, E00
                    ' is 10, H00 is 11 and I00 is 12. Changing this order moves the values between
                    ' columns. Any other code goes to the unused column 0.
                    Select Case strKey
                        Case "A00"
                            intC = 1
                        Case "B00"
                            intC = 2
                        Case "C00"
                            intC = 3
                        Case "F00"
                            intC = 4
                        Case "G00"
                            intC = 5
                        Case "J00"
                            intC = 6
                        Case "K00"
                            intC = 7
                        Case "L00"
                            intC = 8
                        Case "D00"
                            intC = 9
                        Case "E00"
                            intC = 10
                        Case "H00"
                            intC = 11
                        Case "I00"
                            intC = 12
                        Case "M00"
                            intC = 13
                        Case "N00"
                            intC = 14
                        Case "A10"
                            intC = 15
                        Case "001"
                            intC = 16
                        Case Else
                            intC = 0
                    End Select

                    ' When two details land in the same column, for example two unknown codes that
                    ' both map to column 0, the later value overwrites the earlier one.
                    strTen = Get_XML_Key_Value(strWData1_1, "AC_Point").Trim
                    strSeikyu_Tensu(intR, intC) = strTen

                    ' Continuing from the closing tag makes the next search start after the
                    ' current opening tag, so each detail is read once.
                    intStart1_1 = intEnd1_1
                    ' DoEvents lets the window handle pending messages between details while a
                    ' long response is parsed.
                    System.Windows.Forms.Application.DoEvents()
                Loop

                'Hokengai
                intKnt = 0
                intStart1_1 = 0
                Do While (True)
                    strWData1_1 = ""
                    intStart1_1 = strWData1.IndexOf("<Oe_Etc_Detail_child type=", intStart1_1)
                    intEnd1_1 = strWData1.IndexOf("</Oe_Etc_Detail_child>", intStart1_1 + 1)

                    If intStart1_1 = -1 Then Exit Do

                    strWData1_1 = strWData1.Substring(intStart1_1, intEnd1_1 - intStart1_1)
                    strWNO = Get_XML_Key_Value(strWData1_1, "Oe_Etc_Number")
                    strWRName = Get_XML_Key_Value(strWData1_1, "Oe_Etc_Money_Non_Taxable").Trim
                    ' Example: an Oe_Etc_Number of "3" or "03" puts the non-taxable amount into
                    ' column 3; the number is used directly as one of the 11 columns, 0 to 10.
                    intC = Integer.Parse(strWNO)
                    strSeikyu_Hokengai(intR, intC) = strWRName

                    intStart1_1 = intEnd1_1
                    System.Windows.Forms.Application.DoEvents()
                Loop

                ' Moving the search start to the visit's closing tag keeps the next search past
                ' the current block.
                intStart = intEnd

                System.Windows.Forms.Application.DoEvents()

            Loop

            ' intR equals the number of rows written; rows above it hold the empty strings set
            ' during clearing.
            Return intR

        Catch ex As Exception
            Return 0
        End Try

    End Function
End Module
