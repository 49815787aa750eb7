Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Web
Imports System.Xml.Serialization
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Fetches one patient's record by ID over plain HTTP or HTTPS and parses the reply into public
''' module fields that other code reads. The two fetch functions only return the raw body, or an
''' empty string if the request fails before the body is read; the caller must pass that body to
''' Set_PatientInfo_Item to fill the fields. Host, port, credentials, intWebORCA and the certificate
''' settings are module-level values held outside this file. Each parse clears every field first, so
''' the fields describe only the most recent body parsed.
''' </summary>
Module basORCA_API7_Get_PatientInfo
    '患者情報の取得
    Public strORCA_PatientCode As String = ""
    Public strORCA_PatientKana As String = ""
    Public strORCA_PatientName As String = ""
    Public strORCA_Patientsex As String = ""
    Public strORCA_PatientBirth As String = ""
    Public strORCA_Home_Zip As String = ""
    Public strORCA_Home_Adr As String = ""
    Public strORCA_Home_Banti As String = ""
    Public strORCA_Home_Tel As String = ""
    Public strORCA_Home_Tel2 As String = ""
    Public strORCA_MobilePhone As String = ""
    Public strORCA_Emai As String = ""
    Public strORCA_Renraku_Zip As String = ""
    Public strORCA_Renraku_Adr As String = ""
    Public strORCA_Renraku_Banti As String = ""
    Public strORCA_Renraku_Name As String = ""
    Public strORCA_Renraku_Tel As String = ""
    Public strORCA_PatientCondition1 As String = ""
    Public strORCA_PatientCondition2 As String = ""
    Public strORCA_PatientCondition3 As String = ""
    Public strORCA_PatientComment1 As String = ""
    Public strORCA_PatientComment2 As String = ""
    Public strORCA_Patient_Bill As String = ""
    Public intPatient_info_Seted As Integer = 0
    ''' <summary>
    ''' Sends a GET with the patient ID appended to the URL exactly as given. On any exception it
    ''' shows a message box and returns whatever strResult holds, which is empty unless the body had
    ''' already been read.
    ''' </summary>
    Public Function ORCA_API_Get_PatientInfo(strWCode As String) As String
        Dim strResult As String = ""
        Dim strResultB As String = ""
        Dim i As Integer = 0
        Dim strWeb As String = ""

        Cursor.Current = Cursors.WaitCursor
        '患者情報の取得
        Try
            ' Any nonzero intWebORCA selects the /api path.
            If intWebORCA = 0 Then
                strWeb = "http://" & strORCA_HOST & ":" & strORCA_PORT & "/api01rv2/patientgetv2?id=" & strWCode
            Else
                strWeb = "http://" & strORCA_HOST & ":" & strORCA_PORT & "/api/api01rv2/patientgetv2?id=" & strWCode
            End If
            Dim req As HttpWebRequest = CType(WebRequest.Create(strWeb), HttpWebRequest)
            req.Method = "GET"
            req.Credentials = New NetworkCredential(strORCA_USER, strORCA_PASSWD)

            'レスポンスをもらう
            Dim resData As HttpWebResponse = CType(req.GetResponse(), HttpWebResponse)
            ' Logged after the response arrives, so a failed request leaves no send entry.
            i = Write_LogData("API送信（患者取得）:" & strWCode, strWeb)

            Dim resStream As Stream = resData.GetResponseStream()
            ' The body is decoded explicitly as UTF-8 rather than relying on the reader's default.
            Dim reStreamReader As StreamReader = New StreamReader(resStream, System.Text.Encoding.UTF8)
            System.Threading.Thread.Sleep(10)
            strResult = reStreamReader.ReadToEnd()
            resData.Close()
            i = Write_LogData("API送信結果（患者取得）:" & strWCode, strResult)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' HTTPS counterpart of ORCA_API_Get_PatientInfo. It presents a client certificate rebuilt from
    ''' strP12FileName on every call, and it sets process-wide TLS 1.1/1.2 and certificate-callback
    ''' settings that also apply to every later request.
    ''' </summary>
    Public Function ORCA_API_Get_PatientInfo_Cloud(strWCode As String) As String
        Dim strResult As String = ""
        Dim strResultB As String = ""
        Dim i As Integer = 0
        Dim strBuffer As String = ""
        Dim strWeb As String = ""

        Cursor.Current = Cursors.WaitCursor

        '患者情報の取得
        Try
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
            ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf OnRemoteCertificateValidationCallback)
            If intWebORCA = 0 Then
                strWeb = "https://" & strORCA_HOST & ":" & strORCA_PORT & "/api01rv2/patientgetv2?id=" & strWCode
            Else
                strWeb = "https://" & strORCA_HOST & ":" & strORCA_PORT & "/api/api01rv2/patientgetv2?id=" & strWCode
            End If
            Dim req As HttpWebRequest = CType(WebRequest.Create(strWeb), HttpWebRequest)
            req.Method = "GET"
            '証明書を追加する
            Dim cert As New X509Certificate2(ReadFileAsBytes(strP12FileName),
            strP12Password,
            X509KeyStorageFlags.MachineKeySet _
            Or X509KeyStorageFlags.PersistKeySet)
            req.ClientCertificates.Add(cert)
            req.ContentType = strORCA_CONTENT_TYPE
            req.Credentials = New NetworkCredential(strORCA_USER, strORCA_PASSWD)
            'レスポンスをもらう
            Dim resData As HttpWebResponse = CType(req.GetResponse(), HttpWebResponse)
            i = Write_LogData("API送信（患者取得）:" & strWCode, strWeb)

            Dim resStream As Stream = resData.GetResponseStream()
            Dim reStreamReader As StreamReader = New StreamReader(resStream, System.Text.Encoding.UTF8)
            ' Waits one second after the response arrives before reading the body, against 10 ms
            ' in the HTTP version.
            System.Threading.Thread.Sleep(1000)
            strResult = reStreamReader.ReadToEnd()
            resData.Close()
            i = Write_LogData("API送信結果（患者取得）:" & strWCode, strResult)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return strResult
    End Function


    ''' <summary>
    ''' Parses a body from either fetch function into the strORCA fields. It returns 0 in every
    ''' case, including when an exception is swallowed, so the outcome shows only in the fields.
    ''' </summary>
    Public Function Set_PatientInfo_Item(strWData As String) As Integer
        Dim Ret As Integer
        Dim intStart As Integer = 0
        Dim intEnd As Integer = 0
        Dim strBuffer As String = ""
        Dim strTmp As String = ""

        Try
            ' Everything is cleared first, so a body that throws partway leaves the fields not yet
            ' reached empty instead of holding the previous patient's data.
            strORCA_PatientCode = ""
            strORCA_PatientKana = ""
            strORCA_PatientName = ""
            strORCA_Patientsex = ""
            strORCA_PatientBirth = ""
            strORCA_Home_Zip = ""
            strORCA_Home_Adr = ""
            strORCA_Home_Banti = ""
            strORCA_Home_Tel = ""
            strORCA_Home_Tel2 = ""
            strORCA_MobilePhone = ""
            strORCA_Emai = ""
            strORCA_Renraku_Zip = ""
            strORCA_Renraku_Adr = ""
            strORCA_Renraku_Banti = ""
            strORCA_Renraku_Name = ""
            strORCA_Renraku_Tel = ""
            strORCA_PatientCondition1 = ""
            strORCA_PatientCondition2 = ""
            strORCA_PatientCondition3 = ""
            strORCA_PatientComment1 = ""
            strORCA_PatientComment2 = ""
            strORCA_Patient_Bill = ""

            strORCA_PatientCode = Get_XML_Key_Value(strWData, "Patient_ID")
            strORCA_PatientName = Get_XML_Key_Value(strWData, "WholeName")
            '患者（レセプト）
            If strORCA_PatientName = "【患者番号がありません】" = False Then
                strORCA_PatientKana = Get_XML_Key_Value(strWData, "WholeName_inKana")
                strORCA_PatientBirth = Get_XML_Key_Value(strWData, "BirthDate")
                strORCA_Patientsex = Get_XML_Key_Value(strWData, "Sex")
                strORCA_Home_Zip = Get_XML_Key_Value(strWData, "Address_ZipCode")
                strORCA_Home_Adr = Get_XML_Key_Value(strWData, "WholeAddress1")
                strORCA_Home_Banti = Get_XML_Key_Value(strWData, "WholeAddress2")
                strORCA_Home_Tel = Get_XML_Key_Value(strWData, "PhoneNumber1")
                strORCA_Home_Tel2 = Get_XML_Key_Value(strWData, "PhoneNumber2")
                ' The search starts at index 1, so intStart > 0 means the tag was found. The
                ' contact lookups reuse the home-address key names and differ from the home
                ' lookups only by the start position passed to Get_XML_Key_Value_StartAdd.
                intStart = strWData.IndexOf("<Contact_Information type=", 1)
                If intStart > 0 Then
                    strORCA_Renraku_Zip = Get_XML_Key_Value_StartAdd(strWData, "Address_ZipCode", intStart)
                    strORCA_Renraku_Adr = Get_XML_Key_Value_StartAdd(strWData, "WholeAddress1", intStart)
                    strORCA_Renraku_Banti = Get_XML_Key_Value_StartAdd(strWData, "WholeAddress2", intStart)
                    strORCA_Renraku_Tel = Get_XML_Key_Value_StartAdd(strWData, "PhoneNumber1", intStart)
                    strORCA_Renraku_Name = Get_XML_Key_Value_StartAdd(strWData, "WholeName", intStart)
                End If
                ' The condition, comment and Ic_Code lookups go back to using the whole body, not
                ' the contact position.
                strORCA_PatientCondition1 = Get_XML_Key_Value(strWData, "Condition1")
                strORCA_PatientCondition2 = Get_XML_Key_Value(strWData, "Condition2")
                strORCA_PatientCondition3 = Get_XML_Key_Value(strWData, "Condition3")
                strORCA_PatientComment1 = Get_XML_Key_Value(strWData, "Comment1")
                strORCA_PatientComment2 = Get_XML_Key_Value(strWData, "Comment2")
                strORCA_Patient_Bill = Get_XML_Key_Value(strWData, "Ic_Code")
                Ret = 0
            Else
                Ret = 0
                strORCA_PatientName = ""
            End If

        Catch Ex As Exception
        End Try

        Return Ret
    End Function

End Module
