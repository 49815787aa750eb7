Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Web
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Fetches clinic details and the list of clinical departments from an HTTP API, then stores the
''' parsed values in public module fields for the rest of the program to read. Four fetch functions
''' build a POST body from the resource template strHospital_Base and send it, either over plain
''' HTTP or over HTTPS with a client certificate loaded from strP12FileName. When the reply carries
''' result code 00, they pass the body to Set_ORCA_HospitalData or Set_ORCA_HospitalKaData, which
''' overwrite the shared fields. Host, port, credentials, the path switch intWebORCA and the content
''' type are module-level settings held outside this file and must be set before any call. Each
''' fetch returns OK, NG, ERROR or ERROR1, or ERROR2 as its status and logs through Write_LogData.
''' </summary>
Module basORCA_API7_Get_Hospital_Infomation

    '医療機関情報取得(ローカル)
    Dim strHospital_Base As String = My.Resources.Hospital_Infomation_Get_Base
    ''' <summary>
    ''' Filled only by Set_ORCA_HospitalData, which clears this field and the eight after it before
    ''' parsing, so after a parse that throws partway the fields before the failing tag hold new
    ''' values and the rest are empty.
    ''' </summary>
    Public strHospitalCode As String = ""
    Public strHospitalKenCode As String = ""
    Public strHospitalZip As String = ""
    Public strHospitalAddress As String = ""
    Public strHospitalName As String = ""
    Public strHospitalDoctor1 As String = ""
    Public strHospitalDoctor2 As String = ""
    Public strHospitalTel As String = ""
    Public strHospitalFax As String = ""
    ''' <summary>
    ''' Department tables filled by Set_ORCA_HospitalKaData; the upper bound of 100 gives 101 slots,
    ''' but only indices 1 to intHospital_KaCount are written and index 0 is never used here.
    ''' </summary>
    Public strHospital_Kacode(100) As String
    Public strHospital_KaName(100) As String
    Public strHospital_ReceiptKacode(100) As String
    ''' <summary>
    ''' Count of departments stored in the tables above; reset to 0 at the start of each department
    ''' parse.
    ''' </summary>
    Public intHospital_KaCount As Integer = 0

    '医療機関情報の取得
    '01ラージコード・Get
    'API01^病院情報照会（クラウド・ローカル共通）
    Public Function ORCA_API_Get_Hospital_Infomation() As String
        ' Sends the clinic request over plain HTTP and parses the reply. Returns ERROR1 after a
        ' message box if building, sending or receiving throws (including a non-success HTTP
        ' status, which GetResponse raises as an exception), NG for no response or a non-00 code,
        ' ERROR2 if reading or parsing throws, and OK otherwise.
        Dim strResult As String = ""
        Dim strResultB As String = ""
        Dim intRtn As Integer = 0
        Dim strBuffer As String = ""
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim strXML As String = ""
        Dim strXMLType As String = ""
        Dim resData As HttpWebResponse = Nothing
        Dim strWeb As String = ""

        Cursor.Current = Cursors.WaitCursor

        Try
            strBuffer = strHospital_Base
            ' Every GARROLIO_DATE token in the template becomes today's date in yyyy-MM-dd form.
            strBuffer = strBuffer.Replace("GARROLIO_DATE", DateTime.Today.ToString("yyyy-MM-dd"))
            ' intWebORCA 0 gives the bare path and 1 adds an /api prefix; any other value leaves
            ' strWeb empty, WebRequest.Create then throws and the call returns ERROR1.
            If intWebORCA = 0 Then
                strWeb = "http://" & strORCA_HOST & ":" & strORCA_PORT & "/api01rv2/system01lstv2?class=04"
            ElseIf intWebORCA = 1 Then
                strWeb = "http://" & strORCA_HOST & ":" & strORCA_PORT & "/api/api01rv2/system01lstv2?class=04"
            End If

            ' ContentLength must be the UTF-8 byte count, not the character count, because
            ' multibyte characters in the template take several bytes each; it must also be set
            ' before GetRequestStream is called.
            Dim postDataBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(strBuffer)
            Dim req As HttpWebRequest = CType(WebRequest.Create(strWeb), HttpWebRequest)

            req.Method = "POST"
            req.ContentType = strORCA_CONTENT_TYPE
            req.ContentLength = postDataBytes.Length
            'cookieを増やしていく
            req.Credentials = New NetworkCredential(strORCA_USER, strORCA_PASSWD)
            'ポストデータを流す
            Dim reqStream As Stream = req.GetRequestStream()
            reqStream.Write(postDataBytes, 0, postDataBytes.Length)
            reqStream.Close()

            ' Logged only after the body has been written, so a failure while connecting leaves no
            ' send entry.
            intRtn = Write_LogData("API送信（医療機関情報取得）:", strWeb)

            ' Blocks the calling thread for one second between sending and asking for the
            ' response, so every call takes at least a second.
            System.Threading.Thread.Sleep(1000)

            'レスポンスをもらう
            resData = CType(req.GetResponse(), HttpWebResponse)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return "ERROR1"
        End Try

        Try
            If resData Is Nothing = False Then
                'レスポンスの内容を受け取る準備
                Dim resStream As Stream = resData.GetResponseStream()
                Dim reStreamReader As StreamReader = New StreamReader(resStream)

                'レスポンスをデータテーブルに代入
                Dim strResData As String = reStreamReader.ReadToEnd()
                ' The response is closed as soon as the whole body is in a string; everything
                ' below works on that string.
                resData.Close()

                '初期化
                strHospitalAddress = ""
                ' Set_ORCA_HospitalData clears these again, so this clear matters only for a
                ' non-00 reply: these six fields are then empty, while the code, prefecture and
                ' zip fields keep their earlier values.
                strHospitalName = ""
                strHospitalDoctor1 = ""
                strHospitalDoctor2 = ""
                strHospitalTel = ""
                strHospitalFax = ""

                strXMLType = "<Api_Result type="
                i = strResData.IndexOf(strXMLType)
                ' The status is read at a fixed offset: the marker is 17 characters, plus 9 more,
                ' so the two characters 26 past the marker start are taken. In a reply such as
                ' <Api_Result type="string">00, the text "string"> is exactly nine characters. If
                ' the marker is missing, IndexOf gives -1 and the read starts at index 25; a body
                ' shorter than that throws and yields ERROR2.
                strBuffer = strResData.Substring(i + strXMLType.Length + 9, 2)
                If strBuffer = "00" Then
                    intRtn = Set_ORCA_HospitalData(strResData)
                    strResult = "OK"
                Else
                    strResult = "NG"
                End If
            Else
                strResult = "NG"
            End If

        Catch ex As Exception
            strResult = "ERROR2"
            Exit Try
        End Try

        ' Every path that gets past the first Try is logged here, including NG and ERROR2.
        intRtn = Write_LogData("API送信結果（医療機関取得）:", strResult)
        Return strResult
    End Function

    '01ラージコード・Get
    'API01^病院情報照会（クラウド・ローカル共通）
    Public Function ORCA_API_Get_Hospital_Infomation_Cloud() As String
        ' Follows the same flow as ORCA_API_Get_Hospital_Infomation, but over HTTPS with a client
        ' certificate. A failure before the response arrives returns ERROR with no message box,
        ' and the URL is logged before the body is sent rather than after.
        Dim strResult As String = ""
        Dim strResultB As String = ""
        Dim intRtn As Integer = 0
        Dim resData As HttpWebResponse = Nothing
        Dim strBuffer As String = ""
        Dim strWeb As String = ""
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim strXML As String = ""
        Dim strXMLType As String = ""

        Cursor.Current = Cursors.WaitCursor

        Try

            strBuffer = strHospital_Base
            strBuffer = strBuffer.Replace("GARROLIO_DATE", DateTime.Today.ToString("yyyy-MM-dd"))
            ' These ServicePointManager settings are process-wide. They limit HTTPS to TLS 1.1 and
            ' 1.2 and route server certificate checks through
            ' OnRemoteCertificateValidationCallback for every later request in the process, not
            ' just this one.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
            ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf OnRemoteCertificateValidationCallback)
            ' As in the HTTP version, only 0 and 1 produce a URL; other values leave strWeb empty
            ' and end in ERROR.
            If intWebORCA = 0 Then
                strWeb = "https://" & strORCA_HOST & ":" & strORCA_PORT & "/api01rv2/system01lstv2?class=04"
            ElseIf intWebORCA = 1 Then
                strWeb = "https://" & strORCA_HOST & ":" & strORCA_PORT & "/api/api01rv2/system01lstv2?class=04"
            End If

            Dim postDataBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(strBuffer)
            Dim req As HttpWebRequest = CType(WebRequest.Create(strWeb), HttpWebRequest)

            req.Method = "POST"
            '証明書を追加する
            Dim cert As New X509Certificate2(ReadFileAsBytes(strP12FileName),
            strP12Password,
            X509KeyStorageFlags.MachineKeySet _
            Or X509KeyStorageFlags.PersistKeySet)
            ' The certificate is rebuilt from the PKCS#12 file bytes and strP12Password on every
            ' call. MachineKeySet and PersistKeySet place its private key in the machine key store
            ' and keep it there after the object is released.
            req.ClientCertificates.Add(cert)
            req.ContentType = strORCA_CONTENT_TYPE
            req.ContentLength = postDataBytes.Length
            'cookieを増やしていく
            req.Credentials = New NetworkCredential(strORCA_USER, strORCA_PASSWD)
            ' Written before the request is sent, under the same label that the final result line
            ' uses.
            intRtn = Write_LogData("API送信結果（医療機関取得）:", strWeb)
            'ポストデータを流す
            Dim reqStream As Stream = req.GetRequestStream()
            reqStream.Write(postDataBytes, 0, postDataBytes.Length)
            reqStream.Close()

            System.Threading.Thread.Sleep(1000)

            'レスポンスをもらう
            resData = CType(req.GetResponse(), HttpWebResponse)

        Catch ex As Exception
            strResult = "ERROR"
            Return strResult
        End Try

        Try
            If resData Is Nothing = False Then
                'レスポンスの内容を受け取る準備
                Dim resStream As Stream = resData.GetResponseStream()
                Dim reStreamReader As StreamReader = New StreamReader(resStream)
                'レスポンスをデータテーブルに代入
                Dim strResData As String = reStreamReader.ReadToEnd()
                resData.Close()
                '初期化
                strHospitalAddress = ""
                strHospitalName = ""
                strHospitalDoctor1 = ""
                strHospitalDoctor2 = ""
                strHospitalTel = ""
                strHospitalFax = ""
                strXMLType = "<Api_Result type="
                i = strResData.IndexOf(strXMLType)
                strBuffer = strResData.Substring(i + strXMLType.Length + 9, 2)
                If strBuffer = "00" Then
                    intRtn = Set_ORCA_HospitalData(strResData)
                    strResult = "OK"
                Else
                    strResult = "NG"
                End If
            Else
                strResult = "NG"
            End If

        Catch ex As Exception
            strResult = "ERROR2"
            Exit Try

        End Try
        intRtn = Write_LogData("API送信結果（医療機関取得）:", strResult)
        Return strResult
    End Function

    '01ラージコード・Get
    'API01^診療科情報照会・Get
    Public Function ORCA_API_Get_Hospital_Ka() As String
        ' Fetches the department list (class=01) over plain HTTP and passes a 00 reply to
        ' Set_ORCA_HospitalKaData; its return codes and error handling match
        ' ORCA_API_Get_Hospital_Infomation.
        Dim strResult As String = ""
        Dim strResultB As String = ""
        Dim intRtn As Integer = 0
        Dim strBuffer As String = ""
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim strXML As String = ""
        Dim strXMLType As String = ""
        Dim resData As HttpWebResponse = Nothing
        Dim strWeb As String = ""

        Cursor.Current = Cursors.WaitCursor

        Try
            strBuffer = strHospital_Base
            ' Every "04" in the template becomes "01", so the body asks for the same class as the
            ' URL. This runs before the date is inserted, so a 04 inside today's date is not
            ' rewritten.
            strBuffer = strBuffer.Replace("04", "01")
            strBuffer = strBuffer.Replace("GARROLIO_DATE", DateTime.Today.ToString("yyyy-MM-dd"))
            If intWebORCA = 0 Then
                strWeb = "http://" & strORCA_HOST & ":" & strORCA_PORT & "/api01rv2/system01lstv2?class=01"
            ElseIf intWebORCA = 1 Then
                strWeb = "http://" & strORCA_HOST & ":" & strORCA_PORT & "/api/api01rv2/system01lstv2?class=01"
            End If

            Dim postDataBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(strBuffer)
            Dim req As HttpWebRequest = CType(WebRequest.Create(strWeb), HttpWebRequest)

            req.Method = "POST"
            req.ContentType = strORCA_CONTENT_TYPE
            req.ContentLength = postDataBytes.Length
            'cookieを増やしていく
            req.Credentials = New NetworkCredential(strORCA_USER, strORCA_PASSWD)
            'ポストデータを流す
            Dim reqStream As Stream = req.GetRequestStream()
            reqStream.Write(postDataBytes, 0, postDataBytes.Length)
            reqStream.Close()

            intRtn = Write_LogData("API送信（診療科取得）:", strWeb)

            System.Threading.Thread.Sleep(1000)

            'レスポンスをもらう
            resData = CType(req.GetResponse(), HttpWebResponse)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return "ERROR1"
        End Try

        Try
            If resData Is Nothing = False Then
                'レスポンスの内容を受け取る準備
                Dim resStream As Stream = resData.GetResponseStream()
                Dim reStreamReader As StreamReader = New StreamReader(resStream)

                'レスポンスをデータテーブルに代入
                Dim strResData As String = reStreamReader.ReadToEnd()
                resData.Close()
                ' Unlike the clinic fetch, nothing is cleared here; the tables are reset only
                ' inside Set_ORCA_HospitalKaData, so an NG reply leaves the previous department
                ' list in place.
                strXMLType = "<Api_Result type="
                i = strResData.IndexOf(strXMLType)
                strBuffer = strResData.Substring(i + strXMLType.Length + 9, 2)
                If strBuffer = "00" Then
                    intRtn = Set_ORCA_HospitalKaData(strResData)
                    strResult = "OK"
                Else
                    strResult = "NG"
                End If
            Else
                strResult = "NG"
            End If

        Catch ex As Exception
            strResult = "ERROR2"
            Exit Try
        End Try

        intRtn = Write_LogData("API送信結果（診療科取得）:", strResult)
        Return strResult
    End Function

    '診療科情報の取得
    Public Function ORCA_API_Get_Hospital_Ka_Cloud() As String
        ' HTTPS version of ORCA_API_Get_Hospital_Ka. A failure before the response returns ERROR
        ' silently; after that, the raw reply body is logged together with the result, and an
        ' ERROR2 is logged with its exception message.
        Dim strResult As String = ""
        Dim strResultB As String = ""
        Dim resData As HttpWebResponse = Nothing
        Dim intRtn As Integer = 0
        Dim strBuffer As String = ""
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim strXML As String = ""
        Dim strXMLType As String = ""
        Dim strWData As String = ""
        Dim strWeb As String = ""

        Cursor.Current = Cursors.WaitCursor
        Try
            strBuffer = strHospital_Base
            strBuffer = strBuffer.Replace("04", "01")
            strBuffer = strBuffer.Replace("GARROLIO_DATE", DateTime.Today.ToString("yyyy-MM-dd"))
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
            ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf OnRemoteCertificateValidationCallback)
            ' Here any nonzero intWebORCA selects the /api path, whereas the clinic fetches accept
            ' only 0 and 1.
            If intWebORCA = 0 Then
                strWeb = "https://" & strORCA_HOST & ":" & strORCA_PORT & "/api01rv2/system01lstv2?class=01"
            Else
                strWeb = "https://" & strORCA_HOST & ":" & strORCA_PORT & "/api/api01rv2/system01lstv2?class=01"
            End If

            Dim postDataBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(strBuffer)

            Dim req As HttpWebRequest = CType(WebRequest.Create(strWeb), HttpWebRequest)
            req.Method = "POST"
            '証明書を追加する
            Dim cert As New X509Certificate2(ReadFileAsBytes(strP12FileName),
            strP12Password,
            X509KeyStorageFlags.MachineKeySet _
            Or X509KeyStorageFlags.PersistKeySet)
            req.ClientCertificates.Add(cert)
            req.ContentType = strORCA_CONTENT_TYPE
            req.ContentLength = postDataBytes.Length
            'cookieを増やしていく
            req.Credentials = New NetworkCredential(strORCA_USER, strORCA_PASSWD)
            intRtn = Write_LogData("API送信結果（診療科取得）:", strWeb)
            'ポストデータを流す
            Dim reqStream As Stream = req.GetRequestStream()
            reqStream.Write(postDataBytes, 0, postDataBytes.Length)
            reqStream.Close()

            System.Threading.Thread.Sleep(1000)

            'レスポンスをもらう
            resData = CType(req.GetResponse(), HttpWebResponse)
            ' strResult is still empty at this point, so this entry records only the label.
            intRtn = Write_LogData("API送信結果（診療科取得）:", strResult)

        Catch ex As Exception
            strResult = "ERROR"
            Return strResult
        End Try
        Try
            ' Holds a copy of the body for the result log entry below; it stays empty when there
            ' is no response.
            strWData = ""
            If resData Is Nothing = False Then
                'レスポンスの内容を受け取る準備
                Dim resStream As Stream = resData.GetResponseStream()
                Dim reStreamReader As StreamReader = New StreamReader(resStream)
                'レスポンスをデータテーブルに代入
                Dim strResData As String = reStreamReader.ReadToEnd()
                resData.Close()
                strWData = strResData
                strXMLType = "<Api_Result type="
                i = strResData.IndexOf(strXMLType)
                strBuffer = strResData.Substring(i + strXMLType.Length + 9, 2)
                If strBuffer = "00" Then
                    intRtn = Set_ORCA_HospitalKaData(strResData)
                    strResult = "OK"
                Else
                    strResult = "NG"
                End If
            Else
                strResult = "NG"

            End If
            ' Reached only when nothing throws; the Catch writes its own entry instead.
            intRtn = Write_LogData("診療科情報取得結果:" & strResult, strWData)

        Catch ex As Exception
            strResult = "ERROR2"
            intRtn = Write_LogData("診療科情報取得エラー:", ex.Message)
            Exit Try
        End Try
        Return strResult
    End Function

    '医療機関情報のセット
    Public Function Set_ORCA_HospitalData(strWData As String) As Integer
        ' Extracts eight clinic fields, each taken from the first occurrence of its tag, into the
        ' module fields. Ret is always 0, so callers learn the outcome only from the fields
        ' themselves.
        Dim Ret As Integer = 0
        Dim intStart As Integer = 0
        Dim intEnd As Integer = 0
        Dim strTmp As String = ""
        Dim strBuffer As String = ""

        Try

            ' Clearing all nine fields first means a parse that stops partway leaves the fields it
            ' never reached empty, rather than holding the previous clinic's values.
            strHospitalAddress = ""
            strHospitalName = ""
            strHospitalDoctor1 = ""
            strHospitalDoctor2 = ""
            strHospitalTel = ""
            strHospitalFax = ""

            strHospitalCode = ""
            strHospitalKenCode = ""
            strHospitalZip = ""

            ' A missing tag makes IndexOf return -1 and Substring throw; the empty Catch then ends
            ' parsing, so the earlier fields stay set and the later ones stay empty.
            strTmp = "<Institution_Code type="
            intStart = strWData.IndexOf(strTmp)
            intEnd = strWData.IndexOf("</Institution_Code>")
            ' Each value starts at the marker length plus 9 past the tag, assuming the same
            ' nine-character attribute text as the result code, and runs to the closing tag. For
            ' <Institution_Code type= (23 characters), a tag at 100 and a closing tag at 140 give
            ' start 132 and length 140 - 100 - 32 = 8.
            strHospitalCode = strWData.Substring(intStart + strTmp.Length + 9, intEnd - intStart - (strTmp.Length + 9))

            strTmp = "<Prefectures_Number type="
            intStart = strWData.IndexOf(strTmp)
            intEnd = strWData.IndexOf("</Prefectures_Number>")
            strHospitalKenCode = strWData.Substring(intStart + strTmp.Length + 9, intEnd - intStart - (strTmp.Length + 9))

            strTmp = "<Institution_WholeName type="
            intStart = strWData.IndexOf(strTmp)
            intEnd = strWData.IndexOf("</Institution_WholeName>")
            strHospitalName = strWData.Substring(intStart + strTmp.Length + 9, intEnd - intStart - (strTmp.Length + 9))

            strTmp = "<Administrator_WholeName type="
            intStart = strWData.IndexOf(strTmp)
            intEnd = strWData.IndexOf("</Administrator_WholeName")
            strHospitalDoctor1 = strWData.Substring(intStart + strTmp.Length + 9, intEnd - intStart - (strTmp.Length + 9))

            strTmp = "<WholeAddress type="
            intStart = strWData.IndexOf(strTmp)
            intEnd = strWData.IndexOf("</WholeAddress")
            strHospitalAddress = strWData.Substring(intStart + strTmp.Length + 9, intEnd - intStart - (strTmp.Length + 9))

            strTmp = "<Address_ZipCode type="
            intStart = strWData.IndexOf(strTmp)
            intEnd = strWData.IndexOf("</Address_ZipCode")
            strHospitalZip = strWData.Substring(intStart + strTmp.Length + 9, intEnd - intStart - (strTmp.Length + 9))

            strTmp = "<PhoneNumber type="
            intStart = strWData.IndexOf(strTmp)
            ' The closing marker is matched by the prefix </PhoneNumbe, which still finds
            ' </PhoneNumber>.
            intEnd = strWData.IndexOf("</PhoneNumbe")
            strHospitalTel = strWData.Substring(intStart + strTmp.Length + 9, intEnd - intStart - (strTmp.Length + 9))

            strTmp = "<FaxNumber type="
            intStart = strWData.IndexOf(strTmp)
            intEnd = strWData.IndexOf("</FaxNumber")
            strHospitalFax = strWData.Substring(intStart + strTmp.Length + 9, intEnd - intStart - (strTmp.Length + 9))

        Catch Ex As Exception

        End Try

        Return Ret
    End Function

    '診療科情報を取得・セットする
    Public Function Set_ORCA_HospitalKaData(strWData As String) As Integer
        ' Splits the reply into its Department_Information_child blocks, fills one table slot per
        ' block, and returns the count found, or 0 if anything throws.
        Dim Ret As Integer = 0
        Dim intStart As Integer = 0
        Dim i As Integer = 0
        Dim intEnd As Integer = 0
        Dim strTmp As String = ""
        Dim strKaData As String = ""

        Try
            ' Clears slots 1 to 100; slot 0 is never touched.
            For j As Integer = 1 To 100
                strHospital_Kacode(j) = ""
                strHospital_KaName(j) = ""
                strHospital_ReceiptKacode(j) = ""
            Next
            intHospital_KaCount = 0
            ' The first search starts at index 1 and each later one at the previous closing tag,
            ' so blocks are visited in document order and none is read twice.
            i = 1
            Do
                intStart = strWData.IndexOf("<Department_Information_child type=", i)
                ' The closing tag is searched before the -1 check; with intStart at -1 this search
                ' starts at 0, and the loop exits on the next line anyway.
                intEnd = strWData.IndexOf("</Department_Information_child", intStart + 1)
                'Orcaマスターから、診療科情報の取得
                If intStart = -1 Then Exit Do
                ' The block runs from the opening tag up to, but not including, its closing tag,
                ' so the key lookups see only this department. A missing closing tag makes intEnd
                ' -1, the length negative and Substring throw, so the function returns 0.
                strKaData = strWData.Substring(intStart, intEnd - intStart)
                ' A 101st block raises the count to 101 and then indexes past the upper bound of
                ' 100 and throws; the function returns 0, while intHospital_KaCount stays 101 and
                ' the tables keep the first 100 entries.
                intHospital_KaCount += 1
                strHospital_Kacode(intHospital_KaCount) = Get_XML_Key_Value(strKaData, "Code")
                strHospital_ReceiptKacode(intHospital_KaCount) = Get_XML_Key_Value(strKaData, "Receipt_Code")
                strHospital_KaName(intHospital_KaCount) = Get_XML_Key_Value(strKaData, "WholeName")
                i = intEnd

                ' Lets the UI process pending window messages between departments, since the loop
                ' runs on the calling thread.
                Application.DoEvents()
            Loop
            Ret = intHospital_KaCount

        Catch Ex As Exception
            Ret = 0
        End Try

        Return Ret
    End Function

End Module
