'ORCA API サーバーのスタンドイン（プログラムの試用・テスト用）。本物のORCAではありません。
'データファイル（orca-data.xml）を読み，リクエストの内容で絞り込んだ結果を xml2 形式で返す。
Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text
Imports System.Threading
Imports System.Xml

Public Class OrcaServer
    Private objListener As HttpListener
    Private objThread As Thread
    Private intPortNo As Integer
    Private objData As XmlDocument

    '点数区分コード（収納情報の Ac_Point_Detail に出す順）
    Private Shared strPointCodes() As String = {"A00", "B00", "C00", "D00", "E00", "F00", "G00", "H00", "I00", "J00", "K00", "L00", "M00", "N00", "A10"}

    '--------------------------------------------------------------------------------
    '機能：スタンドインの作成
    '引数：intPort:待ち受けポート，strDataFile:データファイル
    '戻値：なし
    '機能説明：データファイルを読み込む
    '備考：
    '--------------------------------------------------------------------------------
    Public Sub New(ByVal intPort As Integer, ByVal strDataFile As String)
        intPortNo = intPort
        objData = New XmlDocument()
        ' The data file is read only here, so later edits to it are not seen until a new
        ' OrcaServer is made, whereas a real ORCA server answers from its live database.
        objData.Load(strDataFile)
    End Sub

    '--------------------------------------------------------------------------------
    '機能：待ち受け開始
    '引数：なし
    '戻値：なし
    '機能説明：http://127.0.0.1:ポート/ で待ち受け，バックグラウンドのスレッドで処理する
    '備考：Basic認証は Do_Request で確かめる（リスナーに任せると Mono では GetContext が返らなくなることがある）
    '--------------------------------------------------------------------------------
    Public Sub Start()
        objListener = New HttpListener()
        ' Listens on the loopback address only, so only programs on this machine can reach it,
        ' whereas a real ORCA server is reached over the network at its own host and port.
        objListener.Prefixes.Add("http://127.0.0.1:" & intPortNo & "/")
        objListener.Start()

        objThread = New Thread(AddressOf Listen_Loop)
        objThread.IsBackground = True
        objThread.Start()
    End Sub

    '--------------------------------------------------------------------------------
    '機能：待ち受け終了
    '引数：なし
    '戻値：なし
    '機能説明：
    '備考：
    '--------------------------------------------------------------------------------
    Public Sub [Stop]()
        objListener.Stop()
        objListener.Close()
    End Sub

    '--------------------------------------------------------------------------------
    '機能：リクエスト受付ループ
    '引数：なし
    '戻値：なし
    '機能説明：リクエストを1件ずつ処理する。Stopで終わる
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub Listen_Loop()
        Dim objContext As HttpListenerContext

        Do
            Try
                objContext = objListener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try

            Try
                Do_Request(objContext)
            Catch ex As Exception
                Try
                    objContext.Response.StatusCode = 500
                    objContext.Response.Close()
                Catch ex2 As Exception
                End Try
            End Try
        Loop
    End Sub

    '--------------------------------------------------------------------------------
    '機能：リクエスト1件の処理
    '引数：objContext:リクエスト
    '戻値：なし
    '機能説明：認証を確かめ，パスでAPIを選んで応答を返す
    '備考：パスは /api01rv2/名前 と /api/api01rv2/名前 の両方を受け付ける
    '--------------------------------------------------------------------------------
    Private Sub Do_Request(ByVal objContext As HttpListenerContext)
        Dim objRoot As XmlElement = objData.DocumentElement
        Dim strAuth As String = objContext.Request.Headers("Authorization") & ""
        Dim strUserPass As String = Nothing
        Dim strPath As String = objContext.Request.Url.AbsolutePath
        Dim strBody As String = ""
        Dim strXML As String = ""
        Dim objReq As New XmlDocument()

        'Basic認証（ユーザー・パスワード違いは 401）
        If strAuth.StartsWith("Basic ", StringComparison.OrdinalIgnoreCase) Then
            Try
                strUserPass = Encoding.UTF8.GetString(Convert.FromBase64String(strAuth.Substring(6).Trim))
            Catch ex As FormatException
            End Try
        End If
        If strUserPass <> objRoot.GetAttribute("user") & ":" & objRoot.GetAttribute("password") Then
            objContext.Response.StatusCode = 401
            objContext.Response.AddHeader("WWW-Authenticate", "Basic realm=""ORCA""")
            objContext.Response.Close()
            Return
        End If

        'リクエストのBODY
        Using objReader As New StreamReader(objContext.Request.InputStream, Encoding.UTF8)
            strBody = objReader.ReadToEnd()
        End Using
        If strBody.Trim.Length > 0 Then objReq.LoadXml(strBody)

        If strPath.StartsWith("/api/") Then strPath = strPath.Substring(4)

        Select Case strPath
            Case "/api01rv2/system01lstv2"
                strXML = Get_System01(objReq, objContext.Request.QueryString("class"))
            Case "/api01rv2/visitptlstv2"
                strXML = Get_VisitList(objReq)
            Case "/api01rv2/patientgetv2"
                strXML = Get_PatientInfo(objContext.Request.QueryString("id"))
            Case "/api01rv2/incomeinfv2"
                strXML = Get_Income(objReq)
            ' Only these four APIs are answered, and any other path, including the other APIs a
            ' real ORCA server offers, gets 404.
            Case Else
                objContext.Response.StatusCode = 404
                objContext.Response.Close()
                Return
        End Select

        Dim bytData As Byte() = New UTF8Encoding(False).GetBytes(strXML)
        objContext.Response.ContentType = "application/xml"
        objContext.Response.ContentLength64 = bytData.Length
        objContext.Response.OutputStream.Write(bytData, 0, bytData.Length)
        objContext.Response.Close()
    End Sub

    '--------------------------------------------------------------------------------
    '機能：システム管理情報（system01lstv2）
    '引数：objReq:リクエストBODY，strClass:クエリのclass
    '戻値：応答XML
    '機能説明：01 診療科一覧，04 医療機関情報
    '備考：BODYの Request_Number を優先し，無ければ class を使う
    '--------------------------------------------------------------------------------
    Private Function Get_System01(ByVal objReq As XmlDocument, ByVal strClass As String) As String
        Dim strNo As String = Get_Req(objReq, "Request_Number")
        Dim strItems As New List(Of String)
        Dim objH As XmlElement = CType(objData.SelectSingleNode("/orca/hospital"), XmlElement)

        If strNo = "" Then strNo = strClass & ""

        Select Case strNo
            Case "01"
                For Each objKa As XmlElement In objData.SelectNodes("/orca/department")
                    strItems.Add(S("Code", objKa.GetAttribute("code")) & S("WholeName", objKa.GetAttribute("name")) &
                                 S("Name1", objKa.GetAttribute("name1")) & S("Receipt_Code", objKa.GetAttribute("receipt")))
                Next
                Return Make_Response("system01_manageres", "00", "処理終了", S("Request_Number", strNo) & A("Department_Information", strItems))
            Case "04"
                Return Make_Response("system01_manageres", "00", "処理終了", S("Request_Number", strNo) &
                    R("Institution_Information", S("Institution_Code", objH.GetAttribute("code")) &
                        S("Prefectures_Number", objH.GetAttribute("pref")) &
                        S("Institution_WholeName", objH.GetAttribute("name")) &
                        S("Administrator_WholeName", objH.GetAttribute("admin")) &
                        R("Location_Information", S("Address_ZipCode", objH.GetAttribute("zip")) &
                            S("WholeAddress", objH.GetAttribute("address")) &
                            S("PhoneNumber", objH.GetAttribute("phone")) &
                            S("FaxNumber", objH.GetAttribute("fax")))))
            Case Else
                Return Make_Response("system01_manageres", "91", "処理区分未設定", "")
        End Select
    End Function

    '--------------------------------------------------------------------------------
    '機能：来院患者一覧（visitptlstv2）
    '引数：objReq:リクエストBODY
    '戻値：応答XML
    '機能説明：01 Visit_Date（yyyy-mm-dd）の来院，02 Visit_Date（yyyy-mm）の月間来院（患者ごとに来院日カレンダー）
    '備考：Department_Code が空でなければ，その診療科の来院だけを対象にする
    '--------------------------------------------------------------------------------
    Private Function Get_VisitList(ByVal objReq As XmlDocument) As String
        Dim strNo As String = Get_Req(objReq, "Request_Number")
        Dim strDate As String = Get_Req(objReq, "Visit_Date")
        Dim strKa As String = Get_Req(objReq, "Department_Code")
        Dim strItems As New List(Of String)

        For Each objP As XmlElement In objData.SelectNodes("/orca/patient")
            Dim chrCalendar() As Char = New String("0"c, 31).ToCharArray()
            Dim intCount As Integer = 0

            For Each objV As XmlElement In objP.SelectNodes("visit")
                Dim strVDate As String = objV.GetAttribute("date")
                If strKa <> "" AndAlso objV.GetAttribute("dept") <> strKa Then Continue For

                If strNo = "01" AndAlso strVDate = strDate Then
                    '1日分：来院ごとに1件
                    Dim strPublic As String = ""
                    If objP.GetAttribute("pubinsurer") <> "" Then
                        strPublic = A("PublicInsurance_Information", New List(Of String) From {
                            S("PublicInsurer_Number", objP.GetAttribute("pubinsurer")) & S("PublicInsuredPerson_Number", objP.GetAttribute("pubnumber"))})
                    End If
                    strItems.Add(R("Patient_Information", Patient_Fields(objP)) &
                        S("Department_Code", objV.GetAttribute("dept")) &
                        S("Department_Name", Get_Name("department", objV.GetAttribute("dept"))) &
                        S("Physician_Code", objV.GetAttribute("dr")) &
                        S("Physician_WholeName", Get_Name("doctor", objV.GetAttribute("dr"))) &
                        S("Insurance_Combination_Number", objP.GetAttribute("combi")) &
                        R("HealthInsurance_Information", S("InsuranceProvider_Number", objP.GetAttribute("insurer")) &
                            S("HealthInsuredPerson_Symbol", objP.GetAttribute("symbol")) &
                            S("HealthInsuredPerson_Number", objP.GetAttribute("number")) &
                            S("HealthInsuredPerson_Branch_Number", objP.GetAttribute("branch")) & strPublic))
                ElseIf strNo = "02" AndAlso strDate.Length >= 7 AndAlso strVDate.StartsWith(strDate.Substring(0, 7) & "-") Then
                    '月間：来院日に1を立てる
                    chrCalendar(CInt(strVDate.Substring(8, 2)) - 1) = "1"c
                    intCount += 1
                End If
            Next

            If intCount > 0 Then
                strItems.Add(R("Patient_Information", Patient_Fields(objP)) & S("Visit_Calendar", New String(chrCalendar)))
            End If
        Next

        If strNo <> "01" AndAlso strNo <> "02" Then
            Return Make_Response("visitptlstres", "91", "処理区分未設定", "")
        ElseIf strItems.Count = 0 Then
            Return Make_Response("visitptlstres", "21", "対象の来院患者はいません", S("Visit_Date", strDate))
        End If
        Return Make_Response("visitptlstres", "00", "処理終了", S("Visit_Date", strDate) & A("Visit_List_Information", strItems))
    End Function

    '--------------------------------------------------------------------------------
    '機能：患者基本情報（patientgetv2）
    '引数：strId:患者番号（クエリのid）
    '戻値：応答XML
    '機能説明：患者番号は数値で照合する（12 で 00012 が見つかる）
    '備考：自宅住所（Home_Address_Information）を連絡先（Contact_Information）より前に出す
    '--------------------------------------------------------------------------------
    Private Function Get_PatientInfo(ByVal strId As String) As String
        Dim objP As XmlElement = Find_Patient(strId)
        Dim strContact As String = ""

        If objP Is Nothing Then
            Return Make_Response("patientinfores", "10", "患者番号に該当する患者が存在しません", "")
        End If

        Dim objC As XmlElement = CType(objP.SelectSingleNode("contact"), XmlElement)
        If objC IsNot Nothing Then
            strContact = R("Contact_Information", S("WholeName", objC.GetAttribute("name")) &
                S("Address_ZipCode", objC.GetAttribute("zip")) & S("WholeAddress1", objC.GetAttribute("address1")) &
                S("WholeAddress2", objC.GetAttribute("address2")) & S("PhoneNumber1", objC.GetAttribute("phone")))
        End If

        Return Make_Response("patientinfores", "00", "処理終了",
            R("Patient_Information", Patient_Fields(objP) &
                R("Home_Address_Information", S("Address_ZipCode", objP.GetAttribute("zip")) &
                    S("WholeAddress1", objP.GetAttribute("address1")) & S("WholeAddress2", objP.GetAttribute("address2")) &
                    S("PhoneNumber1", objP.GetAttribute("phone"))) &
                strContact &
                S("Condition3", objP.GetAttribute("condition3")) &
                S("Ic_Code", objP.GetAttribute("ic"))))
    End Function

    '--------------------------------------------------------------------------------
    '機能：収納情報（incomeinfv2）
    '引数：objReq:リクエストBODY
    '戻値：応答XML
    '機能説明：Patient_ID の患者の Perform_Month（yyyy-mm）の外来分，Perform_Date があればその日の分を返す
    '備考：保険分 = 点数 × 10円 × 負担割合（10円未満四捨五入），自費 = oe の合計，請求額 = 保険分 + 自費 = 入金額
    '--------------------------------------------------------------------------------
    Private Function Get_Income(ByVal objReq As XmlDocument) As String
        Dim objP As XmlElement = Find_Patient(Get_Req(objReq, "Patient_ID"))
        Dim strMonth As String = Get_Req(objReq, "Perform_Month")
        Dim strDay As String = Get_Req(objReq, "Perform_Date")
        Dim strItems As New List(Of String)
        Dim objVisits As XmlNodeList = objData.SelectNodes("/orca/patient/visit")

        If objP Is Nothing Then
            Return Make_Response("private_objects", "E10", "患者番号に該当する患者が存在しません", "")
        End If

        For intI As Integer = 0 To objVisits.Count - 1
            Dim objV As XmlElement = CType(objVisits(intI), XmlElement)
            Dim strVDate As String = objV.GetAttribute("date")
            Dim strPoints As New List(Of String)
            Dim strOes As New List(Of String)
            Dim intPoint As Integer = 0
            Dim intOe As Integer = 0

            If objV.ParentNode IsNot objP Then Continue For
            If strDay <> "" AndAlso strVDate <> strDay Then Continue For
            If strDay = "" AndAlso Not strVDate.StartsWith(strMonth & "-") Then Continue For

            For Each strCode As String In strPointCodes
                If objV.GetAttribute(strCode) <> "" Then
                    intPoint += CInt(objV.GetAttribute(strCode))
                    strPoints.Add(S("AC_Point_Code", strCode) & S("AC_Point", objV.GetAttribute(strCode)))
                End If
            Next
            For Each objOe As XmlElement In objV.SelectNodes("oe")
                intOe += CInt(objOe.GetAttribute("money"))
                strOes.Add(S("Oe_Etc_Number", objOe.GetAttribute("no")) & S("Oe_Etc_Money_Non_Taxable", objOe.GetAttribute("money")))
            Next

            '保険分（10円未満四捨五入）
            Dim intAi As Integer = CInt(Math.Round(CDec(intPoint) * CDec(Val(objP.GetAttribute("rate"))), MidpointRounding.AwayFromZero)) * 10

            strItems.Add(S("InOut", "O") & S("Invoice_Number", (intI + 1).ToString("0000000")) &
                S("Perform_Date", strVDate) & S("Perform_End_Date", strVDate) &
                S("Department_Code", objV.GetAttribute("dept")) & S("Department_Name", Get_Name("department", objV.GetAttribute("dept"))) &
                S("Ac_Money", CStr(intAi + intOe)) & S("Tax_In_Ac_Money", Get_Money(objV, "tax")) &
                S("Ic_Money", CStr(intAi + intOe)) & S("Ai_Money", CStr(intAi)) & S("Oe_Money", CStr(intOe)) &
                S("Dg_Smoney", Get_Money(objV, "dg")) & S("Om_Smoney", Get_Money(objV, "om")) & S("Pi_Smoney", Get_Money(objV, "pi")) &
                S("Meal_Smoney", Get_Money(objV, "meal")) & S("Living_Smoney", Get_Money(objV, "living")) &
                S("Dis_Money", Get_Money(objV, "dis")) & S("Ad_Money1", Get_Money(objV, "ad")) &
                S("Ac_Ttl_Point", CStr(intPoint)) & A("Ac_Point_Detail", strPoints) & A("Oe_Etc_Detail", strOes))
        Next

        If strItems.Count = 0 Then
            Return Make_Response("private_objects", "E20", "対象の収納情報が存在しません", R("Patient_Information", Patient_Fields(objP)))
        End If
        Return Make_Response("private_objects", "0000", "処理終了", R("Patient_Information", Patient_Fields(objP)) &
            S("Income_Information_Overflow", "false") & A("Income_Information", strItems))
    End Function

    '--------------------------------------------------------------------------------
    '機能：患者の検索
    '引数：strId:患者番号
    '戻値：患者の要素，無ければ Nothing
    '機能説明：番号は数値で照合する
    '備考：
    '--------------------------------------------------------------------------------
    Private Function Find_Patient(ByVal strId As String) As XmlElement
        If Not IsNumeric(strId) Then Return Nothing
        For Each objP As XmlElement In objData.SelectNodes("/orca/patient")
            If Val(objP.GetAttribute("id")) = Val(strId) Then Return objP
        Next
        Return Nothing
    End Function

    '患者の基本項目（患者番号は5桁にゼロ埋め）
    Private Function Patient_Fields(ByVal objP As XmlElement) As String
        Return S("Patient_ID", CInt(Val(objP.GetAttribute("id"))).ToString("00000")) &
            S("WholeName", objP.GetAttribute("name")) & S("WholeName_inKana", objP.GetAttribute("kana")) &
            S("BirthDate", objP.GetAttribute("birth")) & S("Sex", objP.GetAttribute("sex"))
    End Function

    '診療科名・医師名（strKind:department / doctor）
    Private Function Get_Name(ByVal strKind As String, ByVal strCode As String) As String
        For Each objE As XmlElement In objData.SelectNodes("/orca/" & strKind)
            If objE.GetAttribute("code") = strCode Then Return objE.GetAttribute("name")
        Next
        Return ""
    End Function

    '来院の金額項目（省略時 0）
    Private Function Get_Money(ByVal objV As XmlElement, ByVal strName As String) As String
        Return CStr(CInt(Val(objV.GetAttribute(strName))))
    End Function

    'リクエストBODYの項目の値（無ければ ""）
    Private Function Get_Req(ByVal objReq As XmlDocument, ByVal strName As String) As String
        Dim objNode As XmlNode = objReq.SelectSingleNode("//" & strName)
        If objNode Is Nothing Then Return ""
        Return objNode.InnerText.Trim
    End Function

    '--------------------------------------------------------------------------------
    '機能：xml2形式の応答を組み立てる
    '引数：strRecord:応答のレコード名，strResult:Api_Result，strMessage:Api_Result_Message，strBody:続く項目
    '戻値：応答XML
    '機能説明：先頭に Information_Date，Information_Time，Api_Result，Api_Result_Message を置く
    '備考：
    '--------------------------------------------------------------------------------
    Private Function Make_Response(ByVal strRecord As String, ByVal strResult As String, ByVal strMessage As String, ByVal strBody As String) As String
        Return "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & "<xmlio2>" &
            R(strRecord, S("Information_Date", Now.ToString("yyyy-MM-dd")) & S("Information_Time", Now.ToString("HH:mm:ss")) &
                S("Api_Result", strResult) & S("Api_Result_Message", strMessage) & strBody) & "</xmlio2>" & vbLf
    End Function

    '文字列項目
    Private Shared Function S(ByVal strName As String, ByVal strValue As String) As String
        Return "<" & strName & " type=""string"">" & SecurityElement.Escape(strValue) & "</" & strName & ">" & vbLf
    End Function

    'レコード項目
    Private Shared Function R(ByVal strName As String, ByVal strInner As String) As String
        Return "<" & strName & " type=""record"">" & vbLf & strInner & "</" & strName & ">" & vbLf
    End Function

    '配列項目（各要素は 名前_child のレコード）
    Private Shared Function A(ByVal strName As String, ByVal strItems As List(Of String)) As String
        Return "<" & strName & " type=""array"">" & vbLf & String.Join("", strItems.Select(Function(x) R(strName & "_child", x))) & "</" & strName & ">" & vbLf
    End Function
End Class
