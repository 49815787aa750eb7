''' <summary>
''' Queries a remote HTTP API for a visit list and stores the parsed rows in shared public arrays
''' for the rest of the program to read. Each of the four request functions fills a resource
''' template with a request number, a date string and a department code. It posts the template as
''' UTF-8, waits, reads the XML reply and checks a two-character result code. When that code is
''' "00", request number "02" replies go to Set_ORCA_Raiin_Ichiran, which fills the 2000-slot arrays
''' including the visit calendar. Request number "01" replies go to Set_ORCA_Raiin_IchiranDay, which
''' also fills the 500-slot department, physician and insurance arrays. The _Cloud variants use
''' HTTPS with a client certificate and the others plain HTTP; callers should read rows 1 through
''' intRaiin_Count after an "OK" result, since each parse overwrites the shared arrays and neither
''' parser writes index 0.
''' </summary>
Module basORCA_API7_Get_Raiin_Ichiran
    ''' <summary>
    ''' Loaded when the module is first used. Each request function works on a copy and replaces
    ''' every occurrence of the GARROLIO_Request_Number, GARROLIO_Visit_Date and
    ''' GARROLIO_Department_Code tokens, so the stored template keeps its tokens for the next call.
    ''' </summary>
    Private strRaiin_Base As String = My.Resources.Raiin_Get_Base

    ''' <summary>
    ''' Row arrays shared with callers, declared 0 To 2000 (2001 slots). Both parsers write the nth
    ''' child element into index n starting at 1, but the day parser clears and fills only indices 1
    ''' to 500 of these.
    ''' </summary>
    Public strRaiin_PtNum(0 To 2000) As String
    Public strRaiin_PtName(0 To 2000) As String
    Public strRaiin_PtKana(0 To 2000) As String
    Public strRaiin_PtBirth(0 To 2000) As String
    Public strRaiin_PtSex(0 To 2000) As String
    ''' <summary>
    ''' Filled only by Set_ORCA_Raiin_Ichiran; the day parser neither clears nor writes it, so after
    ''' a day query it still holds values from the last monthly parse.
    ''' </summary>
    Public strRaiin_Visit_Calendar(0 To 2000) As String
    ''' <summary>
    ''' Row count from the most recent parse. It is reset to 0 when a parse starts and set to the
    ''' child count only when the whole scan finishes, so a parse that throws leaves it at 0.
    ''' </summary>
    Public intRaiin_Count As Integer = 0

    ''' <summary>
    ''' Declared 0 To 500 and written only by Set_ORCA_Raiin_IchiranDay, which limits a day reply to
    ''' 500 rows; a monthly parse leaves these untouched.
    ''' </summary>
    Public strRaiin_PTKaCode(0 To 500) As String
    Public strRaiin_PTKaName(0 To 500) As String
    Public strRaiin_PTDoctorCode(0 To 500) As String
    Public strRaiin_PTDoctorName(0 To 500) As String
    Public strRaiin_PTHokenCombi(0 To 500) As String
    Public strRaiin_PTHokenNumber(0 To 500) As String
    Public strRaiin_PTHokenKigo(0 To 500) As String
    Public strRaiin_PTHokenBango(0 To 500) As String
    Public strRaiin_PTHokeEdaban(0 To 500) As String

    Public strRaiin_PTKohiJNumber(0 To 500) As String
    Public strRaiin_PTKohiFNumber(0 To 500) As String

    ''' <summary>
    ''' Posts a request number "02" query for strWMonth and the department code over plain HTTP and,
    ''' on result code "00", hands the reply to Set_ORCA_Raiin_Ichiran. Returns "OK"; "NG" for a
    ''' non-"00" code or no response; "ERROR1" after a message box if building or sending the
    ''' request throws; or "ERROR2" if reading the reply throws.
    ''' </summary>
    Public Function ORCA_API_Get_Raiin_Ichiran(ByVal strWMonth As String, ByVal strWKaCode As String) As String
        'IN INPUT :
        'OUT OUTPUT : OK/NG/ERROR

        Dim strResult As String = ""
        Dim strResponce As String = ""
        Dim intReadCnt As Integer = 0

        Dim strWData = ""

        Dim Start_Pos As Integer = 0
        Dim strORCA_APIName As String = ""

        Dim strResult_KeyString As String = ""
        Dim strResult_String As String = ""

        Dim response As System.Net.HttpWebResponse = Nothing
        Dim strWORCA_API As String = ""

        ' Shows the wait cursor while the thread blocks on the request and the fixed pause below.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try

            strWData = strRaiin_Base
            ' Request number "02" is what distinguishes this query from the day functions, which
            ' send "01" to the same endpoint with the same template.
            strWData = strWData.Replace("GARROLIO_Request_Number", "02")
            strWData = strWData.Replace("GARROLIO_Visit_Date", strWMonth)
            strWData = strWData.Replace("GARROLIO_Department_Code", strWKaCode)

            ' intWebORCA 0 posts to /api01rv2/visitptlstv2 and 1 adds an /api prefix. Any other
            ' value leaves the URL empty, so WebRequest.Create throws and the call returns
            ' "ERROR1".
            If intWebORCA = 0 Then
                strWORCA_API = "http://" + strORCA_HOST + ":" + strORCA_PORT + "/api01rv2/visitptlstv2"
            ElseIf intWebORCA = 1 Then
                strWORCA_API = "http://" + strORCA_HOST + ":" + strORCA_PORT + "/api/api01rv2/visitptlstv2"
            End If

            '文字列をUTF8でバイト配列に変換
            Dim byteDatas As Byte() = System.Text.Encoding.UTF8.GetBytes(strWData)

            'リクエストの作成
            Dim sendData As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(strWORCA_API), System.Net.HttpWebRequest)

            sendData.Method = "POST"
            sendData.ContentType = strORCA_CONTENT_TYPE
            ' Uses the UTF-8 byte count, not the character count: a body of three 3-byte
            ' characters has string length 3 but 9 here. The header must equal the bytes written
            ' below.
            sendData.ContentLength = byteDatas.Length
            ' Authenticates with the shared strORCA_USER and strORCA_PASSWD settings.
            sendData.Credentials = New System.Net.NetworkCredential(strORCA_USER, strORCA_PASSWD)

            'データをPOST送信するためのStreamを取得
            Dim reqStream As System.IO.Stream = sendData.GetRequestStream()

            'データを書き込む()
            reqStream.Write(byteDatas, 0, byteDatas.Length)
            ' Closing the request stream completes the body; GetResponse below then waits for the
            ' reply.
            reqStream.Close()

            intReadCnt = Write_LogData("API送信（来院患者一覧）:", strWORCA_API)

            '遅延用
            System.Threading.Thread.Sleep(1000)

            ' A non-success HTTP status makes GetResponse throw a WebException, which is caught
            ' below, so server-side HTTP errors also end as "ERROR1".
            response = DirectCast(sendData.GetResponse(), System.Net.HttpWebResponse)

        Catch ex As Exception
            ' The user sees the exception message, and the function returns before the closing log
            ' entry is written.
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return "ERROR1"
        End Try

        Try
            If response Is Nothing = False Then
                Dim st As System.IO.Stream = response.GetResponseStream()
                ' StreamReader decodes the body as UTF-8 unless a byte order mark says otherwise.
                Dim sr As New System.IO.StreamReader(st)

                strResponce = sr.ReadToEnd()
                ' The whole body is already in strResponce, so the response can be closed before
                ' the result code is checked.
                response.Close()

                strResult_KeyString = "<Api_Result type="
                Start_Pos = strResponce.IndexOf(strResult_KeyString)
                ' The key is 17 characters long, so the two-character code is read 26 characters
                ' past its start: with the key at index 40 the code comes from indices 66 and 67.
                ' This relies on exactly 9 characters between type= and the code. If the key is
                ' missing, IndexOf gives -1 and the read starts at index 25; a body too short for
                ' the read throws into "ERROR2".
                strResult_String = strResponce.Substring(Start_Pos + strResult_KeyString.Length + 9, 2)

                If strResult_String = "00" Then
                    ' The result stays "OK" whatever count the parser returns, including 0 when
                    ' the reply has no child elements or the parser caught an error.
                    intReadCnt = Set_ORCA_Raiin_Ichiran(strResponce)

                    strResult = "OK"
                Else
                    strResult = "NG"
                End If

            Else
                strResult = "NG"
            End If

        Catch ex As Exception
            strResult = "ERROR2"
        End Try

        ' Every path that reaches here logs its result string; only the early "ERROR1" return
        ' skips this entry.
        intReadCnt = Write_LogData("API送信結果（来院患者一覧）:", strResult)
        Return strResult

    End Function

    ''' <summary>
    ''' Same query as ORCA_API_Get_Raiin_Ichiran, with request number "02" and the same parser, but
    ''' over HTTPS with a client certificate. Any intWebORCA other than 0 selects the /api-prefixed
    ''' path here.
    ''' </summary>
    Public Function ORCA_API_Get_Raiin_Ichiran_Cloud(ByVal strWMonth As String, ByVal strWKaCode As String) As String
        'IN INPUT :
        'OUT OUTPUT : OK/NG/ERROR

        Dim strResult As String = ""
        Dim strResponce As String = ""
        Dim intReadCnt As Integer = 0

        Dim strWData = ""

        Dim response As System.Net.HttpWebResponse = Nothing
        Dim StartPos As Integer = 0
        Dim strORCA_APIName As String = ""

        Dim strResult_KeyString As String = ""
        Dim strResult_String As String = ""
        Dim strWORCA_API As String = ""

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            strWData = strRaiin_Base
            strWData = strWData.Replace("GARROLIO_Request_Number", "02")
            strWData = strWData.Replace("GARROLIO_Visit_Date", strWMonth)
            strWData = strWData.Replace("GARROLIO_Department_Code", strWKaCode)

            ' ServicePointManager settings are process-wide, so these apply to every later request
            ' the application makes, and the callback replaces any validation callback set
            ' earlier.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12 Or System.Net.SecurityProtocolType.Tls11
            System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf OnRemoteCertificateValidationCallback)

            If intWebORCA = 0 Then
                strWORCA_API = "https://" + strORCA_HOST + ":" + strORCA_PORT + "/api01rv2/visitptlstv2"
            Else
                strWORCA_API = "https://" + strORCA_HOST + ":" + strORCA_PORT + "/api/api01rv2/visitptlstv2"
            End If

            '文字列をUTF8でバイト配列に変換
            Dim byteDatas As Byte() = System.Text.Encoding.UTF8.GetBytes(strWData)

            'リクエストの作成
            Dim sendData As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(strWORCA_API), System.Net.HttpWebRequest)

            sendData.Method = "POST"

            ' The certificate file named by strP12FileName is read and opened with strP12Password
            ' on every call. MachineKeySet and PersistKeySet put the private key in the machine
            ' key store and keep it there after the object is released; a missing file or wrong
            ' password throws and returns "ERROR".
            Dim cert As New System.Security.Cryptography.X509Certificates.X509Certificate2(ReadFileAsBytes(strP12FileName), strP12Password, System.Security.Cryptography.X509Certificates.X509KeyStorageFlags.MachineKeySet Or System.Security.Cryptography.X509Certificates.X509KeyStorageFlags.PersistKeySet)
            sendData.ClientCertificates.Add(cert)

            sendData.ContentType = strORCA_CONTENT_TYPE
            sendData.ContentLength = byteDatas.Length
            sendData.Credentials = New System.Net.NetworkCredential(strORCA_USER, strORCA_PASSWD)
            ' Logs the URL before sending, under the same label the final result entry uses.
            intReadCnt = Write_LogData("API送信結果（来院患者一覧）:", strWORCA_API)

            'データをPOST送信するためのStreamを取得
            Dim reqStream As System.IO.Stream = sendData.GetRequestStream()

            'データを書き込む
            reqStream.Write(byteDatas, 0, byteDatas.Length)
            reqStream.Close()
            ' The one-second pause sits after the body is written and before the reply is
            ' requested, as in the plain-HTTP function.
            System.Threading.Thread.Sleep(1000)

            response = DirectCast(sendData.GetResponse(), System.Net.HttpWebResponse)

        Catch ex As Exception
            ' Unlike the plain-HTTP functions, a failure here shows no message and writes no log
            ' entry, and the code is "ERROR" rather than "ERROR1".
            strResult = "ERROR"
            Return strResult
        End Try

        Try
            If response Is Nothing = False Then
                Dim st As System.IO.Stream = response.GetResponseStream()
                Dim sr As New System.IO.StreamReader(st)

                strResponce = sr.ReadToEnd()
                response.Close()

                strResult_KeyString = "<Api_Result type="
                StartPos = strResponce.IndexOf(strResult_KeyString)
                ' Same fixed offset as the other functions: 17 key characters plus 9, so the code
                ' sits 26 characters after the key's start.
                strResult_String = strResponce.Substring(StartPos + strResult_KeyString.Length + 9, 2)

                If strResult_String = "00" Then
                    intReadCnt = Set_ORCA_Raiin_Ichiran(strResponce)

                    strResult = "OK"
                Else
                    strResult = "NG"
                End If
            Else
                strResult = "NG"
            End If

        Catch ex As Exception
            strResult = "ERROR2"
        End Try

        intReadCnt = Write_LogData("API送信結果（来院患者一覧）:", strResult)
        Return strResult

    End Function

    ''' <summary>
    ''' Sends request number "01" with strWDay as the visit date to the same endpoint and parses a
    ''' "00" reply with Set_ORCA_Raiin_IchiranDay. Return codes and error handling match
    ''' ORCA_API_Get_Raiin_Ichiran.
    ''' </summary>
    Public Function ORCA_API_Get_RaiinDay_Ichiran(ByVal strWDay As String, ByVal strWKaCode As String) As String
        'IN INPUT :
        'OUT OUTPUT : OK/NG/ERROR

        Dim strResult As String = ""
        Dim strResponce As String = ""
        Dim intReadCnt As Integer = 0

        Dim strWData = ""

        Dim Start_Pos As Integer = 0
        Dim strORCA_APIName As String = ""

        Dim strResult_KeyString As String = ""
        Dim strResult_String As String = ""

        Dim response As System.Net.HttpWebResponse = Nothing
        Dim strWORCA_API As String = ""

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try

            strWData = strRaiin_Base
            strWData = strWData.Replace("GARROLIO_Request_Number", "01")
            strWData = strWData.Replace("GARROLIO_Visit_Date", strWDay)
            strWData = strWData.Replace("GARROLIO_Department_Code", strWKaCode)

            ' Sets the process-wide protocol list although this URL is plain HTTP, so the setting
            ' only affects later HTTPS requests in the application.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12 Or System.Net.SecurityProtocolType.Tls11

            If intWebORCA = 0 Then
                strWORCA_API = "http://" + strORCA_HOST + ":" + strORCA_PORT + "/api01rv2/visitptlstv2"
            ElseIf intWebORCA = 1 Then
                strWORCA_API = "http://" + strORCA_HOST + ":" + strORCA_PORT + "/api/api01rv2/visitptlstv2"
            End If

            '文字列をUTF8でバイト配列に変換
            Dim byteDatas As Byte() = System.Text.Encoding.UTF8.GetBytes(strWData)

            'リクエストの作成
            Dim sendData As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(strWORCA_API), System.Net.HttpWebRequest)

            sendData.Method = "POST"

            sendData.ContentType = basORCA_API7.strORCA_CONTENT_TYPE
            sendData.ContentLength = byteDatas.Length
            sendData.Credentials = New System.Net.NetworkCredential(strORCA_USER, strORCA_PASSWD)

            'データをPOST送信するためのStreamを取得
            Dim reqStream As System.IO.Stream = sendData.GetRequestStream()

            'データを書き込む()
            reqStream.Write(byteDatas, 0, byteDatas.Length)
            reqStream.Close()

            intReadCnt = Write_LogData("API送信（来院患者一覧指定日）:", strWORCA_API)

            '遅延用
            System.Threading.Thread.Sleep(1000)

            response = DirectCast(sendData.GetResponse(), System.Net.HttpWebResponse)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return "ERROR1"
        End Try

        Try
            If response Is Nothing = False Then
                Dim st As System.IO.Stream = response.GetResponseStream()
                Dim sr As New System.IO.StreamReader(st)

                strResponce = sr.ReadToEnd()
                response.Close()

                strResult_KeyString = "<Api_Result type="
                Start_Pos = strResponce.IndexOf(strResult_KeyString)
                strResult_String = strResponce.Substring(Start_Pos + strResult_KeyString.Length + 9, 2)

                If strResult_String = "00" Then
                    ' The day parser uses 500-slot arrays; a reply with more than 500 children
                    ' makes it return 0, though this function still reports "OK".
                    intReadCnt = Set_ORCA_Raiin_IchiranDay(strResponce)

                    strResult = "OK"
                Else
                    strResult = "NG"
                End If

            Else
                strResult = "NG"
            End If

        Catch ex As Exception
            strResult = "ERROR2"
        End Try

        intReadCnt = Write_LogData("API送信結果（来院患者一覧指定日）:", strResult)
        Return strResult

    End Function

    ''' <summary>
    ''' HTTPS counterpart of ORCA_API_Get_RaiinDay_Ichiran: request number "01" and the day parser,
    ''' with the certificate and callback setup of the monthly cloud function. Its strWMonth
    ''' parameter fills the same visit date token that strWDay fills in the plain-HTTP day function.
    ''' </summary>
    Public Function ORCA_API_Get_RaiinDay_Ichiran_Cloud(ByVal strWMonth As String, ByVal strWKaCode As String) As String
        'IN INPUT :
        'OUT OUTPUT : OK/NG/ERROR

        Dim strResult As String = ""
        Dim strResponce As String = ""
        Dim intReadCnt As Integer = 0

        Dim strWData = ""

        Dim response As System.Net.HttpWebResponse = Nothing
        Dim StartPos As Integer = 0
        Dim strORCA_APIName As String = ""

        Dim strResult_KeyString As String = ""
        Dim strResult_String As String = ""
        Dim strWORCA_API As String = ""

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            strWData = strRaiin_Base
            strWData = strWData.Replace("GARROLIO_Request_Number", "01")
            strWData = strWData.Replace("GARROLIO_Visit_Date", strWMonth)
            strWData = strWData.Replace("GARROLIO_Department_Code", strWKaCode)

            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12 Or System.Net.SecurityProtocolType.Tls11
            System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf OnRemoteCertificateValidationCallback)

            If intWebORCA = 0 Then
                strWORCA_API = "https://" + strORCA_HOST + ":" + strORCA_PORT + "/api01rv2/visitptlstv2"
            Else
                strWORCA_API = "https://" + strORCA_HOST + ":" + strORCA_PORT + "/api/api01rv2/visitptlstv2"
            End If

            '文字列をUTF8でバイト配列に変換
            Dim byteDatas As Byte() = System.Text.Encoding.UTF8.GetBytes(strWData)

            'リクエストの作成
            Dim sendData As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(strWORCA_API), System.Net.HttpWebRequest)

            sendData.Method = "POST"

            Dim cert As New System.Security.Cryptography.X509Certificates.X509Certificate2(ReadFileAsBytes(strP12FileName), strP12Password, System.Security.Cryptography.X509Certificates.X509KeyStorageFlags.MachineKeySet Or System.Security.Cryptography.X509Certificates.X509KeyStorageFlags.PersistKeySet)
            sendData.ClientCertificates.Add(cert)

            sendData.ContentType = strORCA_CONTENT_TYPE
            sendData.ContentLength = byteDatas.Length
            sendData.Credentials = New System.Net.NetworkCredential(strORCA_USER, strORCA_PASSWD)
            intReadCnt = Write_LogData("API送信結果（来院患者一覧指定日）:", strWORCA_API)

            'データをPOST送信するためのStreamを取得
            Dim reqStream As System.IO.Stream = sendData.GetRequestStream()

            'データを書き込む
            reqStream.Write(byteDatas, 0, byteDatas.Length)
            reqStream.Close()
            System.Threading.Thread.Sleep(1000)

            response = DirectCast(sendData.GetResponse(), System.Net.HttpWebResponse)

        Catch ex As Exception
            strResult = "ERROR"
            Return strResult
        End Try

        Try
            If response Is Nothing = False Then
                Dim st As System.IO.Stream = response.GetResponseStream()
                Dim sr As New System.IO.StreamReader(st)

                strResponce = sr.ReadToEnd()
                response.Close()

                strResult_KeyString = "<Api_Result type="
                StartPos = strResponce.IndexOf(strResult_KeyString)
                strResult_String = strResponce.Substring(StartPos + strResult_KeyString.Length + 9, 2)

                If strResult_String = "00" Then
                    intReadCnt = Set_ORCA_Raiin_IchiranDay(strResponce)

                    strResult = "OK"
                Else
                    strResult = "NG"
                End If
            Else
                strResult = "NG"
            End If

        Catch ex As Exception
            strResult = "ERROR2"
        End Try

        intReadCnt = Write_LogData("API送信結果（来院患者一覧指定日）:", strResult)
        Return strResult

    End Function
    ''' <summary>
    ''' Scans the reply text for successive Visit_List_Information_child elements and copies six
    ''' fields from each into index n of the 2000-slot arrays, where n counts children from 1. It
    ''' returns the number of children found and stores it in intRaiin_Count. On any exception it
    ''' returns 0 and leaves intRaiin_Count at 0, with rows already written still in the arrays.
    ''' Values come from Get_XML_Key_Value applied to each child's text, not from an XML parser.
    ''' </summary>
    Public Function Set_ORCA_Raiin_Ichiran(ByVal strWData As String) As Integer

        '＜－－　設定開始　－－＞ 
        Dim iRet As Integer = 0

        Dim Start_Pos As Integer = 0
        Dim End_Pos As Integer = 0
        Dim Start_Calc_Pos As Integer = 0
        Dim End_Calc_Pos As Integer = 0

        Dim strWork_String As String = ""

        Dim strWork_ChildString As String = ""

        Dim intWork_ChildCnt As Integer = 0

        Try
            Dim intLoopCnt As Integer
            ' Clears rows 1 to 2000 before parsing so a shorter reply leaves no rows from an
            ' earlier call.
            For intLoopCnt = 1 To 2000
                strRaiin_PtNum(intLoopCnt) = ""
                strRaiin_PtName(intLoopCnt) = ""
                strRaiin_PtKana(intLoopCnt) = ""
                strRaiin_PtBirth(intLoopCnt) = ""
                strRaiin_PtSex(intLoopCnt) = ""
                strRaiin_Visit_Calendar(intLoopCnt) = ""
            Next
            intRaiin_Count = 0

            ' The search starts at index 1; each pass then resumes from the previous closing tag,
            ' so children are visited once each in document order.
            Start_Calc_Pos = 1
            Do
                Start_Pos = strWData.IndexOf("<Visit_List_Information_child type=", Start_Calc_Pos)
                ' The closing tag is searched before the -1 check; when no opening tag remains,
                ' this result is discarded.
                End_Pos = strWData.IndexOf("</Visit_List_Information_child", Start_Pos + 1)

                If Start_Pos = -1 Then
                    Exit Do
                End If

                ' Takes the text from the opening tag up to, but not including, the closing tag:
                ' an opening tag at 120 and a closing tag at 980 give an 860-character slice. If
                ' the closing tag is missing, End_Pos is -1, the length is negative and Substring
                ' throws, so the parse returns 0.
                strWork_ChildString = strWData.Substring(Start_Pos, End_Pos - Start_Pos)

                ' A 2001st child would index past the arrays and throw, ending the parse with 0.
                intWork_ChildCnt += 1

                'XMLからデータを取得する
                strRaiin_PtNum(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "Patient_ID")
                strRaiin_PtName(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "WholeName")
                strRaiin_PtKana(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "WholeName_inKana")
                strRaiin_PtBirth(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "BirthDate")
                strRaiin_PtSex(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "Sex")
                strRaiin_Visit_Calendar(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "Visit_Calendar")

                ' Resuming at the closing tag, which lies past the opening tag just found, keeps
                ' the next search from matching the same child again.
                Start_Calc_Pos = End_Pos

                ' Lets the form process pending messages between children so the UI stays
                ' responsive. A handler that starts another query during this call would overwrite
                ' the same shared arrays.
                System.Windows.Forms.Application.DoEvents()
            Loop

            iRet = intWork_ChildCnt
            ' Set only after the loop ends, so callers see either the full count or 0.
            intRaiin_Count = intWork_ChildCnt

            Return iRet

        Catch ex As Exception
            iRet = 0
            Return iRet

        End Try

        '＜－－　設定終了　－－＞

    End Function
    ''' <summary>
    ''' Works like Set_ORCA_Raiin_Ichiran but fills five patient fields plus eleven department,
    ''' physician and insurance fields per child, and does not read Visit_Calendar. Its 500-slot
    ''' arrays cap a reply at 500 rows.
    ''' </summary>
    Public Function Set_ORCA_Raiin_IchiranDay(ByVal strWData As String) As Integer

        '＜－－　設定開始　－－＞ 
        Dim iRet As Integer = 0

        Dim Start_Pos As Integer = 0
        Dim End_Pos As Integer = 0
        Dim Start_Calc_Pos As Integer = 0
        Dim End_Calc_Pos As Integer = 0

        Dim strWork_String As String = ""

        Dim strWork_ChildString As String = ""

        Dim intWork_ChildCnt As Integer = 0

        Try
            Dim intLoopCnt As Integer
            ' Clears only rows 1 to 500, including in the 2000-slot patient arrays, so rows 501
            ' and above from an earlier monthly parse stay there; read only up to intRaiin_Count.
            For intLoopCnt = 1 To 500
                strRaiin_PtNum(intLoopCnt) = ""
                strRaiin_PtName(intLoopCnt) = ""
                strRaiin_PtKana(intLoopCnt) = ""
                strRaiin_PtBirth(intLoopCnt) = ""
                strRaiin_PtSex(intLoopCnt) = ""
                strRaiin_PTKaCode(intLoopCnt) = ""
                strRaiin_PTKaName(intLoopCnt) = ""
                strRaiin_PTDoctorCode(intLoopCnt) = ""
                strRaiin_PTDoctorName(intLoopCnt) = ""
                strRaiin_PTHokenCombi(intLoopCnt) = ""
                strRaiin_PTHokenNumber(intLoopCnt) = ""
                strRaiin_PTHokenKigo(intLoopCnt) = ""
                strRaiin_PTHokenBango(intLoopCnt) = ""
                strRaiin_PTHokeEdaban(intLoopCnt) = ""
                strRaiin_PTKohiJNumber(intLoopCnt) = ""
                strRaiin_PTKohiFNumber(intLoopCnt) = ""
            Next
            intRaiin_Count = 0

            Start_Calc_Pos = 1
            Do
                Start_Pos = strWData.IndexOf("<Visit_List_Information_child type=", Start_Calc_Pos)
                End_Pos = strWData.IndexOf("</Visit_List_Information_child", Start_Pos + 1)

                If Start_Pos = -1 Then
                    Exit Do
                End If

                ' Same slicing rule as the monthly parser; a missing closing tag throws and the
                ' parse returns 0.
                strWork_ChildString = strWData.Substring(Start_Pos, End_Pos - Start_Pos)

                ' The 501st child throws on the 500-slot arrays, so the function returns 0 with
                ' intRaiin_Count left at 0.
                intWork_ChildCnt += 1

                'XMLからデータを取得する
                strRaiin_PtNum(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "Patient_ID")
                strRaiin_PtName(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "WholeName")
                strRaiin_PtKana(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "WholeName_inKana")
                strRaiin_PtBirth(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "BirthDate")
                strRaiin_PtSex(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "Sex")

                strRaiin_PTKaCode(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "Department_Code")
                strRaiin_PTKaName(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "Department_Name")
                strRaiin_PTDoctorCode(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "Physician_Code")
                strRaiin_PTDoctorName(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "Physician_WholeName")
                strRaiin_PTHokenCombi(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "Insurance_Combination_Number")
                strRaiin_PTHokenNumber(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "InsuranceProvider_Number")
                strRaiin_PTHokenKigo(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "HealthInsuredPerson_Symbol")
                strRaiin_PTHokenBango(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "HealthInsuredPerson_Number")
                strRaiin_PTHokeEdaban(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "HealthInsuredPerson_Branch_Number")
                ' strRaiin_PTKohiFNumber takes PublicInsurer_Number and strRaiin_PTKohiJNumber
                ' takes PublicInsuredPerson_Number; match on the XML key, not the array order,
                ' when changing these.
                strRaiin_PTKohiFNumber(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "PublicInsurer_Number")
                strRaiin_PTKohiJNumber(intWork_ChildCnt) = Get_XML_Key_Value(strWork_ChildString, "PublicInsuredPerson_Number")

                Start_Calc_Pos = End_Pos

                System.Windows.Forms.Application.DoEvents()
            Loop

            iRet = intWork_ChildCnt
            intRaiin_Count = intWork_ChildCnt

            Return iRet

        Catch ex As Exception
            iRet = 0
            Return iRet

        End Try

        '＜－－　設定終了　－－＞

    End Function

End Module
