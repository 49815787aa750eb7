Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports ORCA_GairaiSeikyu_Print.basNetKyoutu7

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one UI thread, as the program does, and answers its modal dialogs the
''' way a user would: by waiting for the dialog and clicking its buttons. Also starts the ORCA stand-in.
''' </summary>
Public Module TestUi
    ''' <summary>
    ''' This is a hidden form on the UI thread. Every Run and Post goes through its handle.
    ''' </summary>
    Private host As Form
    Private server As OrcaStub.OrcaServer
    Public Port As Integer

    Public ReadOnly Property IniFile As String
        Get
            Return Path.Combine(Get_AppPath2(), Get_AppExeName2() & ".ini")
        End Get
    End Property

    Private Sub Init()
        If host IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                host = New Form()
                                ' Reading Handle creates the window handle. Invoke and BeginInvoke
                                ' throw when called from other threads before the handle exists.
                                Dim h = host.Handle
                                ready.Set()
                                ' The message loop runs with no main form, so closing the
                                ' program's forms does not end it. IsBackground lets the process
                                ' exit anyway.
                                Application.Run()
                            End Sub)
        ' Windows Forms needs an STA thread, for example for the save dialog used in the CSV test.
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ' Init must not return before the host's handle exists.
        ready.WaitOne()
        Port = FreePort()
        server = New OrcaStub.OrcaServer(Port, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "orca-data.xml"))
        server.Start()
    End Sub

    Private Function FreePort() As Integer
        ' Port 0 lets the system choose a free loopback port. The listener is stopped right after,
        ' so the port is free again for the caller.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>
    ''' Starts a relay to the ORCA stand-in that replaces strFrom with strTo in each request's path, query and
    ''' body, so that the stand-in answers that other request (an unknown patient, an unknown class); returns its port.
    ''' </summary>
    Public Function StartRelay(strFrom As String, strTo As String) As String
        Init()
        Dim intRelay = FreePort()
        Dim l As New HttpListener()
        l.Prefixes.Add("http://127.0.0.1:" & intRelay & "/")
        l.Start()
        Dim t As New Thread(Sub()
                                Do
                                    ' GetContext blocks until the next request, so requests are
                                    ' handled one at a time, in order.
                                    Dim ctx = l.GetContext()
                                    Dim req = CType(WebRequest.Create("http://127.0.0.1:" & Port & ctx.Request.Url.PathAndQuery.Replace(strFrom, strTo)), HttpWebRequest)
                                    req.Method = ctx.Request.HttpMethod
                                    If ctx.Request.Headers("Authorization") IsNot Nothing Then req.Headers("Authorization") = ctx.Request.Headers("Authorization")
                                    If req.Method = "POST" Then
                                        ' The body is read as UTF-8, the text is replaced, and it
                                        ' is sent again as UTF-8. Other request headers are not
                                        ' copied.
                                        Dim bytBody = Text.Encoding.UTF8.GetBytes(New StreamReader(ctx.Request.InputStream).ReadToEnd().Replace(strFrom, strTo))
                                        Using s = req.GetRequestStream()
                                            s.Write(bytBody, 0, bytBody.Length)
                                        End Using
                                    End If
                                    Dim res As HttpWebResponse
                                    Try
                                        ' For an error status, GetResponse throws a WebException
                                        ' that holds the response. The status and body, for
                                        ' example a 401, are passed on unchanged.
                                        res = CType(req.GetResponse(), HttpWebResponse)
                                    Catch ex As WebException
                                        res = CType(ex.Response, HttpWebResponse)
                                    End Try
                                    Using res
                                        ctx.Response.StatusCode = CInt(res.StatusCode)
                                        ' The authentication challenge is passed on with the
                                        ' status.
                                        If res.Headers("WWW-Authenticate") IsNot Nothing Then ctx.Response.AddHeader("WWW-Authenticate", res.Headers("WWW-Authenticate"))
                                        res.GetResponseStream().CopyTo(ctx.Response.OutputStream)
                                    End Using
                                    ' Closing the response sends it; the loop then waits for the
                                    ' next request. The listener is never stopped.
                                    ctx.Response.Close()
                                Loop
                            End Sub) With {.IsBackground = True}
        t.Start()
        Return intRelay.ToString
    End Function

    Public Sub Run(a As Action)
        Init()
        ' Invoke waits for the action and passes its exceptions on to this thread, so asserts
        ' inside Run fail the test.
        host.Invoke(a)
    End Sub

    Public Function Run(Of T)(f As Func(Of T)) As T
        Init()
        ' The result comes back as Object from Invoke and is cast to T.
        Return CType(host.Invoke(f), T)
    End Function

    ''' <summary>Queues an action that may open a modal dialog (a click, a menu item).</summary>
    Public Sub Post(a As Action)
        Init()
        ' BeginInvoke returns at once. With Invoke, a modal dialog would block this thread too,
        ' and the test could never answer it.
        host.BeginInvoke(a)
    End Sub

    ''' <summary>Queues a user's action; the event is set when it has run to its end.</summary>
    Public Function Begin(a As Action) As ManualResetEvent
        ' The event is set in a Finally, so a failing action does not keep Finish waiting the full
        ' minute.
        Dim done As New ManualResetEvent(False)
        Post(Sub()
                 Try
                     a()
                 Finally
                     done.Set()
                 End Try
             End Sub)
        Return done
    End Function

    Public Sub Finish(done As ManualResetEvent)
        ' The message lists the open forms, and any message box text, to show what still blocks
        ' the action.
        If Not done.WaitOne(60000) Then Throw New TimeoutException("the action did not end: " & OpenForms())
    End Sub

    Public Function WaitForm(pred As Func(Of Form, Boolean)) As Form
        ' It polls up to 300 times, 100 ms apart, which is about 30 seconds. OpenForms and pred
        ' are read on the UI thread.
        For i = 1 To 300
            ' LastOrDefault takes the visible match opened last, which is the top dialog when
            ' several match.
            Dim f = Run(Function() Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso pred(x)))
            If f IsNot Nothing Then Return f
            Thread.Sleep(100)
        Next
        Throw New TimeoutException("no such form: " & OpenForms())
    End Function

    Private Function OpenForms() As String
        ' Only message box forms have the private msgbox_text field. For other forms, ?. gives
        ' Nothing, so just the title is shown.
        Return Run(Function() String.Join(" / ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Text & " " &
            CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)))))
    End Function

    Public Function WaitDialog(Of T As Form)() As T
        Return CType(WaitForm(Function(f) TypeOf f Is T), T)
    End Function

    ''' <summary>Waits for a message box with this caption, clicks the button and returns its text.</summary>
    Public Function Answer(caption As String, Optional button As String = "OK") As String
        ' A message box is matched by its type name and its caption.
        Dim f = WaitForm(Function(x) x.GetType().Name = "MessageBoxForm" AndAlso x.Text = caption)
        Return Run(Function()
                       Dim strText = CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                       ' "&" mnemonic markers are removed before comparing, so "No" also matches
                       ' "&No". First throws if no button has that text.
                       f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                       Return strText
                   End Function)
    End Function

    ''' <summary>Settings of a new user of the program: a trial started yesterday, ORCA at the stand-in.</summary>
    Public Sub ResetIni(Optional orca As Boolean = True)
        Init()
        ' The file is deleted first, so keys from earlier tests do not carry over.
        File.Delete(IniFile)
        ' A first day of yesterday means the trial is running: it is neither a first start nor an
        ' ended trial.
        WritePrivateProfileString("KariPass", "FirstDay", Date.Today.AddDays(-1).ToString("yyyy/MM/dd"), IniFile)
        If orca Then
            WritePrivateProfileString("ORCA", "Host", "127.0.0.1", IniFile)
            WritePrivateProfileString("ORCA", "Port", Port.ToString, IniFile)
            WritePrivateProfileString("ORCA", "User", "ormaster", IniFile)
            WritePrivateProfileString("ORCA", "Passwd", "ormaster123", IniFile)
        End If
    End Sub

    ''' <summary>Starts the main form through its default instance, as the program does, and takes the trial.</summary>
    Public Function StartMain(Optional firstStart As Action = Nothing) As frmMain
        ' frm is set inside the queued action. It is read only after Finish, once Show has
        ' returned.
        Dim frm As frmMain = Nothing
        Dim done = Begin(Sub()
                             ' The default instance in My.Forms is created again after the old
                             ' form is disposed, so each start after CloseAll gets a new form.
                             frm = Global.ORCA_GairaiSeikyu_Print.My.MyProject.Forms.frmMain
                             frm.Show()
                         End Sub)
        ' The trial dialog opens modally while Show runs. Show returns only after cmdTrial closes
        ' it.
        Dim kari = WaitDialog(Of frmKariPass7)()
        Run(Sub() kari.cmdTrial.PerformClick())
        If firstStart IsNot Nothing Then firstStart()
        Finish(done)
        Return frm
    End Function

    ''' <summary>Searches as a user: month, department or patient number, then 検索.</summary>
    Public Function Search(frm As frmMain, month As Integer, Optional ka As String = "01-内科", Optional code As String = "", Optional caption As String = Nothing) As String
        Dim strText As String = Nothing
        Dim done = Begin(Sub()
                             frm.txtSMonth.Value = New Date(2026, month, 1)
                             frm.cmbSKa.Text = ka
                             frm.txtSCode.Text = code
                             frm.cmdSearch.PerformClick()
                         End Sub)
        ' A message box blocks the search click, so it must be answered before Finish can return.
        If caption IsNot Nothing Then strText = Answer(caption)
        Finish(done)
        Return strText
    End Function

    Public Function Cell(frm As frmMain, row As Integer, col As Integer) As String
        Return Run(Function() CStr(frm.dgvData.Rows(row).Cells(col).Value))
    End Function

    Public Sub CloseAll()
        Run(Sub()
                ' ToList takes a copy, because closing a form changes OpenForms. The host stays
                ' open so the UI thread can still be used.
                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot host).ToList()
                    f.Close()
                Next
            End Sub)
    End Sub
End Module
