Imports System.IO

''' <summary>
''' Main window of a Windows Forms tool that pulls one month's outpatient billing data from an ORCA
''' server, shows it in a 52-column grid, and exports it to CSV or opens a print form for it. On
''' Load it runs the trial-password dialog, reads the settings, builds the grid columns with
''' Set_Grid, and fills the department list. A search takes one of two paths. For a single patient,
''' Get_Patient loads the shared patient fields and copies them into slot 1 of the shared visit-list
''' arrays. Otherwise Get_Raiin loads the visit list for the chosen month and department. Set_Data
''' then walks that list, reloads patient info whenever the patient number changes, keeps only
''' patients whose billing category matches strNyukinKubun, and adds one row per receipt from
''' Get_KaikeiData. All data passes through module-level variables, so each fetch must run before
''' its fields are read, and the cell indexes in Set_Data must match the column order built in
''' Set_Grid.
''' </summary>
Public Class frmMain
    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub
    '--------------------------------------------------------------------------------
    '機能：出力ボタン押し
    '引数：なし
    '戻値：なし
    '機能説明：一覧表示の内容をCSVファイルに出力する
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub cmdOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOut.Click
        Dim strWrite As String = ""
        Dim strFileName As String
        Dim intRC As Integer
        Dim intCount As Integer = 0

        Try
            ' An empty grid means no search has filled it yet, so the user is warned before any
            ' file dialog opens.
            If dgvData.Rows.Count = 0 Then
                MessageBox.Show("検索を実行後に行って下さい。", "データなし", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '保存するファイル名の指定
            strFileName = Save_FileName("外来請求-" & DateTime.Now.ToString("yyyyMMdd-HHmmss") & ".csv", Get_AppPath2, "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*", "保存するファイル名の指定")

            ' The suggested name carries a yyyyMMdd-HHmmss stamp, so exports made in different
            ' seconds get different default names. A zero-length result from Save_FileName means
            ' no name was chosen, and nothing is written.
            If strFileName.Length = 0 Then
                MessageBox.Show("保存するファイル名を指定して下さい。", "保存ファイル指定なし", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The overwrite question only matters for an existing path. Answering No returns
            ' without writing, and Yes lets DGV2CSV write to the same path.
            If File.Exists(strFileName) = True Then
                If MessageBox.Show("同じ名前のファイルが存在します。上書きしますか？", "上書き確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' The wait cursor covers the CSV write, which can take a while for a large grid.
            Cursor.Current = Cursors.WaitCursor

            'DataGridViewの内容をCSVファイルに出力
            intRC = DGV2CSV(dgvData, strFileName)

            Cursor.Current = Cursors.Default

            ' DGV2CSV reports success only as 0. Any other return code takes the failure message,
            ' and the success message shows the full chosen path.
            If intRC = 0 Then
                MessageBox.Show(strFileName & "で出力しました。", "CSVファイル出力", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("CSVファイルに失敗しました。", "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        Catch ex As Exception
            ' Any exception raised while choosing or writing the file is shown by its message
            ' text, and the handler returns.
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub
    '--------------------------------------------------------------------------------
    '機能：印刷ボタン押し
    '引数：なし
    '戻値：なし
    '機能説明：一覧表示の内容を印刷する
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim intRC As Integer = 0

        ' Unlike the CSV export, an empty grid here returns silently with no message.
        If dgvData.Rows.Count = 0 Then
            Exit Sub
        End If

        With dgvData
            ' The shared print range is set to every row, 0 through Rows.Count - 1. For example,
            ' 12 rows give 0 to 11. These are the only assignments to the range in this class, and
            ' they happen just before the print form opens.
            intPrintRowStart = 0
            intPrintRowEnd = .Rows.Count - 1
        End With

        ' A fresh print form is created on each click and shown modally with this window as owner.
        ' It is disposed explicitly, because closing a form shown with ShowDialog does not dispose
        ' it.
        Dim frmwk_Print As New frmPrint
        frmwk_Print.ShowDialog(Me)
        frmwk_Print.Dispose()

    End Sub
    '--------------------------------------------------------------------------------
    '機能：指定印刷ボタン押し
    '引数：なし
    '戻値：なし
    '機能説明：
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub cmdPrintTandoku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTandoku.Click

    End Sub
    '--------------------------------------------------------------------------------
    '機能：検索ボタン押し
    '引数：なし
    '戻値：なし
    '機能説明：指定の条件で一覧を表示する
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim intRC As Integer = 0
        Dim strGetCode As String = ""
        Dim strKanjya As String = ""

        'DataGridViewのクリア
        dgvData.Rows.Clear()

        ' A non-empty patient code selects single-patient mode. An empty code loads every visit
        ' for the chosen month and department instead.
        If txtSCode.Text.Length > 0 Then
            '患者情報取得
            intRC = Get_Patient(txtSCode.Text)

            ' Get_Patient returns -1 for an empty reply, a status other than "00", or any
            ' exception while parsing, so all of these show the same "no patient" message.
            If intRC = -1 Then
                MessageBox.Show("指定の患者データがありません。", "患者指定", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            intGetPatiendData = 1

            ' The single patient becomes the only entry of the visit-list arrays, at index 1
            ' because those arrays are used 1-based. This lets Set_Data walk both modes with the
            ' same loop.
            intRaiin_Count = 1

            ' These values come from the shared patient fields that Get_Patient filled just above,
            ' so this copy must follow a successful Get_Patient.
            strRaiin_PtNum(1) = strORCA_PatientCode
            strRaiin_PtName(1) = strORCA_PatientName
            strRaiin_PtKana(1) = strORCA_PatientKana
            strRaiin_PtBirth(1) = strORCA_PatientBirth
            strRaiin_PtSex(1) = strORCA_Patientsex

            'カレンダー情報クリア
            strRaiin_Visit_Calendar(1) = Space(31)

            ' Passing this patient's own code to Set_Data makes its first comparison match, so
            ' Get_Patient is not called a second time and the patient info loaded above stays in
            ' place.
            strKanjya = strORCA_PatientCode
        Else
            '来院情報取得
            intRC = Get_Raiin()

            ' Get_Raiin returns -1 only for an "NG" reply or an exception. Any other reply counts
            ' as success here.
            If intRC = -1 Then
                MessageBox.Show("指定月の来院データがありません。", "月間指定", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' In month mode the code passed to Set_Data is empty, so each visit entry with a
            ' patient number differs from it and triggers a patient lookup there.
            strKanjya = ""
        End If

        '来院取得成功の場合
        If intRaiin_Count > 0 Then
            ' Set_Data runs only when the shared visit count is positive, and it builds rows into
            ' the grid that was cleared at the start of this handler. Its return value is always
            ' 0.
            intRC = Set_Data(strKanjya)
        End If

    End Sub
    '--------------------------------------------------------------------------------
    '機能：初期処理
    '引数：
    '戻値：
    '機能説明：
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim intRC As Integer = 0
        Dim strResult As String = ""

        Try
            '体験用パスワード
            intFreeDay = 21
            ' The trial day count, the two product letters and intPassHoushiki are shared settings
            ' assigned before the password dialog is shown.
            strProductID1 = "Z"
            strProductID2 = "P"

            intPassHoushiki = 1

            strMemberHP = "http://www.vendor.example/pass/2017/member_orca_gairaiseikyu_print.htm"

            'コマンドライン取得
            strStartUpCommand = Get_CommandLine()

            'コピー防止
            If strStartUpCommand.Length > 0 Then
                ' When the startup command line contains this fixed marker, the user is marked as
                ' complete and no dialog is shown. The marker is removed from strStartUpCommand so
                ' later readers of the command line do not see it. Any other command line, or
                ' none, shows the trial-password dialog.
                If strStartUpCommand.IndexOf("Debug55") >= 0 Then
                    intUserComplet = 1
                    strStartUpCommand = strStartUpCommand.Replace("Debug55", "")
                Else
                    '体験用パスワードチェック
                    Dim frmwk_KariPass As New frmKariPass7
                    frmwk_KariPass.ShowInTaskbar = False

                    ' The dialog is modal and owned by this form, so the rest of Load waits until
                    ' the dialog closes and intUserComplet holds its result.
                    frmwk_KariPass.ShowDialog(Me)
                    frmwk_KariPass.Dispose()
                End If
            Else
                '体験用パスワードチェック
                Dim frmwk_KariPass As New frmKariPass7
                frmwk_KariPass.ShowInTaskbar = False

                frmwk_KariPass.ShowDialog(Me)
                frmwk_KariPass.Dispose()
            End If

            ' A value of -1 after the dialog ends the whole process at once with End, so none of
            ' the setup below runs.
            If intUserComplet = -1 Then
                End
            End If

            'システム情報取得
            intRC = Get_Sys()

            '印刷フォーマット
            intRC = Get_Sys_ORCAAPI()

            'ORCA接続情報取得
            intRC = Get_Sys_ORCAAPI_Cloud()

            ' A value of 0 means trial use, which is shown by adding a suffix to the window
            ' caption. A value of 1, set by the command-line marker, leaves the caption unchanged.
            If intUserComplet = 0 Then
                Me.Text = Me.Text & " - 試用中"
            End If

            'マニュアル表示ボタンを使用可能にする
            mnuHelpManual.Enabled = File.Exists(Get_AppPath2() & "\manual.pdf")

            '請求月
            txtSMonth.Value = Date.Today
            '発行日
            txtPrintDay.Value = Date.Today

            'DataGridViewの表示設定処理
            intRC = Set_Grid()

            'ORCA接続情報が無いと初回起動なのか
            If strORCA_HOST.Length = 0 Then
                'ORCA接続情報の確認
                MessageBox.Show("ORCAの接続設定を行って下さい。", "初回起動", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' An empty host means no connection settings have been saved, which is treated as
                ' a first run. The connection dialog is then opened through the form's default
                ' instance before any server call is made.
                frmOption_ORCA_API.ShowDialog(Me)
            End If

            ' The wait cursor covers the department request to the server that follows.
            Cursor.Current = Cursors.WaitCursor

            ' The Not around the five inequalities is true exactly when the host equals one of the
            ' five listed names. The demo name is also accepted through OrElse. Those hosts use
            ' the _Cloud variant of the call, and every other host uses the plain one.
            ' Get_KaikeiData, Get_Patient and both visit-list functions repeat this same test, so
            ' all five copies must be changed together.
            If Not (strORCA_HOST <> "ap-proxy.orca-ng.org" AndAlso
                strORCA_HOST <> "sms.orca-ng.org" AndAlso
                strORCA_HOST <> "sms.orca.orcamo.jp/rpc/" AndAlso
                strORCA_HOST <> "ap-proxy.glorca.orcamo.jp" AndAlso
                strORCA_HOST <> "weborca.cloud.orcamo.jp") OrElse
                strORCA_HOST = "demo-weborca.cloud.orcamo.jp" Then

                ' The return value is checked as "OK" below, and the department codes and names
                ' are read from the shared strHospital_ arrays.
                strResult = ORCA_API_Get_Hospital_Ka_Cloud()
            Else
                strResult = ORCA_API_Get_Hospital_Ka()
            End If

            '診療科のコンボボックスをクリア
            cmbSKa.Items.Clear()

            ' The combo box is filled only when the reply is "OK" and at least one department
            ' exists. Otherwise it stays empty, and Get_Raiin will later fail when it takes two
            ' characters from the empty text.
            If strResult = "OK" AndAlso intHospital_KaCount > 0 Then
                ' Departments are stored 1-based. Each entry reads "code-name", and Get_Raiin
                ' later takes its first two characters as the department code. For example, an
                ' entry "01-name" gives "01", so codes are expected to be two characters long.
                For ii = 1 To intHospital_KaCount
                    cmbSKa.Items.Add(strHospital_Kacode(ii) & "-" & strHospital_KaName(ii))
                Next ii

                '診療科
                cmbSKa.Text = strHospital_Kacode(1) & "-" & strHospital_KaName(1)
            End If

        Catch ex As Exception
            ' An exception shows its message and leaves Load, skipping any setup after the failing
            ' step. The window still opens afterwards.
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub
    '--------------------------------------------------------------------------------
    '機能：終了メニュー押し
    '引数：なし
    '戻値：なし
    '機能説明：アプリケーションを終了する
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub mnuFileEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileEnd.Click
        Me.Close()
    End Sub
    '--------------------------------------------------------------------------------
    '機能：バージョン情報メニュー押し
    '引数：なし
    '戻値：なし
    '機能説明：このアプリケーションのバージョン情報を表示する
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        ' The about box is modal, kept out of the taskbar, and disposed once it closes.
        Dim frmwk_About As New frmAbout2()
        frmwk_About.ShowInTaskbar = False
        frmwk_About.ShowDialog(Me)
        frmwk_About.Dispose()
    End Sub
    '--------------------------------------------------------------------------------
    '機能：マニュアル表示メニュー押し
    '引数：なし
    '戻値：なし
    '機能説明：このアプリケーションのマニュアルを表示する
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub mnuHelpManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpManual.Click
        ' Process.Start on a file path opens it with whatever program is registered for PDF files.
        ' The menu item was enabled at Load only if this file existed then.
        Process.Start(Get_AppPath2() & "\manual.pdf")
    End Sub
    '--------------------------------------------------------------------------------
    '機能：バージョンアップ確認メニュー押し
    '引数：なし
    '戻値：なし
    '機能説明：バージョンアップがあった場合にインストールするか確認する
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub mnuHelpVerup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpVerup.Click
        Dim intRC As Integer = 0

        ' The shared update location is assigned on every click, immediately before Auto_Update7
        ' is called with argument 0.
        strUpdateURL = "http://www.vendor.example/update/2017/ORCA_GairaiSeikyu_Print.html"

        intRC = Auto_Update7(0)
    End Sub
    '--------------------------------------------------------------------------------
    '機能：オプションメニュー押し
    '引数：なし
    '戻値：なし
    '機能説明：オプション設定画面を表示する
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub mnuToolOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolOption.Click
        ' The option dialogs below are each created new, shown modally without a taskbar entry,
        ' and disposed afterwards.
        Dim frmwk_Option As New frmOption
        frmwk_Option.ShowInTaskbar = False
        frmwk_Option.ShowDialog(Me)
        frmwk_Option.Dispose()
    End Sub
    '--------------------------------------------------------------------------------
    '機能：ORCA接続情報メニュー押し
    '引数：なし
    '戻値：なし
    '機能説明：ORCA接続情報ダイアログの表示
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub mnuToolORCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolORCA.Click
        ' This creates a separate instance, unlike the first-run path in Load, which uses the
        ' form's default instance.
        Dim frmwk_Option As New frmOption_ORCA_API
        frmwk_Option.ShowInTaskbar = False
        frmwk_Option.ShowDialog(Me)
        frmwk_Option.Dispose()
    End Sub
    '--------------------------------------------------------------------------------
    '機能：印刷フォーマットメニュー押し
    '引数：なし
    '戻値：なし
    '機能説明：印刷フォーマット画面を表示する
    '備考：
    '--------------------------------------------------------------------------------
    Private Sub mnuToolPrintFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolPrintFormat.Click
        Dim frmwk_PrintFormat As New frmPrintFormat
        frmwk_PrintFormat.ShowInTaskbar = False
        frmwk_PrintFormat.ShowDialog(Me)
        frmwk_PrintFormat.Dispose()
    End Sub

    '--------------------------------------------------------------------------------
    '機能：ORCA収納情報取得
    '引数：
    '戻値：取得件数,-1:取得失敗
    '機能説明：
    '備考：
    '--------------------------------------------------------------------------------
    Private Function Get_KaikeiData(ByVal strWCode As String) As Integer

        Dim intRC As Integer = 0
        Dim intWC As Integer = 0
        Dim strResult As String = ""
        Dim strGetMonth As String = ""

        ' The target month is the first seven characters of txtSMonth.Text with the slash changed
        ' to a hyphen. This requires the text to start as yyyy/MM, which then becomes yyyy-MM.
        Try
            '取得対象年月の取得
            strGetMonth = txtSMonth.Text.Substring(0, 7).Replace("/", "-")

            ' This is the same host test as in Load. The patient code, an empty second argument
            ' and the month go to the receipt call.
            If Not (strORCA_HOST <> "ap-proxy.orca-ng.org" AndAlso
            strORCA_HOST <> "sms.orca-ng.org" AndAlso
            strORCA_HOST <> "sms.orca.orcamo.jp/rpc/" AndAlso
            strORCA_HOST <> "ap-proxy.glorca.orcamo.jp" AndAlso
            strORCA_HOST <> "weborca.cloud.orcamo.jp") OrElse
            strORCA_HOST = "demo-weborca.cloud.orcamo.jp" Then

                strResult = ORCA_API_Get_Syunou_Cloud(strWCode, "", strGetMonth)
            Else
                strResult = ORCA_API_Get_Syunou(strWCode, "", strGetMonth)
            End If

            ' A reply starting with "OK" carries receipt data. A reply shorter than two characters
            ' makes Substring throw, and the Catch below turns that into -1.
            If strResult.Substring(0, 2) = "OK" Then
                ' The count returned by Set_ORCA_Syunou_Data becomes this function's result.
                ' Set_Data loops from 1 to that count over the shared strSeikyu_ arrays, so a
                ' count of 0 adds no rows.
                intRC = Set_ORCA_Syunou_Data(strResult)

                intWC = intRC
            Else
                ' A reply not starting with "OK" returns -1, which Set_Data treats like zero
                ' receipts because it only acts on a positive count.
                intWC = -1
            End If

        Catch ex As Exception

            intWC = -1

        End Try

        Return intWC
    End Function
    '--------------------------------------------------------------------------------
    '機能：ORCA患者情報取得
    '引数：
    '戻値：0:成功,-1:取得失敗
    '機能説明：
    '備考：
    '--------------------------------------------------------------------------------
    Private Function Get_Patient(ByVal strWCode As String) As Integer

        Dim strResult As String = ""
        Dim intBufferPoint As Integer = 0
        Dim intWC As Integer = 0

        Dim intResultEnd As Integer = 0
        Dim strResultStatus As String = ""
        Dim strResultMessage As String = ""

        Try

            ' The same host test as in Load chooses the cloud or plain patient-info call.
            If Not (strORCA_HOST <> "ap-proxy.orca-ng.org" AndAlso
                strORCA_HOST <> "sms.orca-ng.org" AndAlso
                strORCA_HOST <> "sms.orca.orcamo.jp/rpc/" AndAlso
                strORCA_HOST <> "ap-proxy.glorca.orcamo.jp" AndAlso
                strORCA_HOST <> "weborca.cloud.orcamo.jp") OrElse
                strORCA_HOST = "demo-weborca.cloud.orcamo.jp" Then

                strResult = ORCA_API_Get_PatientInfo_Cloud(strWCode)
            Else
                strResult = ORCA_API_Get_PatientInfo(strWCode)
            End If

            ' An empty reply is treated as "patient not found" without any parsing.
            If strResult.Length = 0 Then
                intWC = -1
            Else
                ' The reply is read by text search rather than by an XML parser. The two-character
                ' status is taken at a fixed offset past the start of the Api_Result tag, so the
                ' reply must keep exactly the tag layout that offset expects.
                intBufferPoint = strResult.IndexOf("<Api_Result type=")

                strResultStatus = strResult.Substring(intBufferPoint + 26, 2)

                intBufferPoint = strResult.IndexOf("<Api_Result_Message type=")
                intResultEnd = strResult.IndexOf("</Api_Result_Message>")

                ' The message text runs from a fixed offset after its opening tag up to the
                ' closing tag. If either tag is missing, IndexOf gives -1, the computed Substring
                ' arguments become invalid, and the exception is turned into -1 by the Catch.
                strResultMessage = strResult.Substring(intBufferPoint + 34, intResultEnd - intBufferPoint - 34)

                ' Only status "00" copies the reply into the shared strORCA_ patient fields. The
                ' return value of Set_PatientInfo_Item is then overwritten, so success is always
                ' reported as 0.
                If strResultStatus = "00" Then
                    intWC = Set_PatientInfo_Item(strResult)

                    intWC = 0
                Else
                    intWC = -1
                End If

            End If

        Catch ex As Exception

            ' Any exception, including a parse failure, makes the lookup report -1, the same as a
            ' status other than "00".
            intWC = -1

        End Try

        Return intWC

    End Function
    '--------------------------------------------------------------------------------
    '機能：来院一覧取得
    '引数：
    '戻値：0:成功,-1:取得失敗
    '機能説明：
    '備考：
    '--------------------------------------------------------------------------------
    Private Function Get_Raiin() As Integer

        Dim strResult As String = ""
        Dim intBufferPoint As Integer = 0
        Dim intWC As Integer = 0
        Dim intRC As Integer = 0

        Dim intResultEnd As Integer = 0
        Dim strResultStatus As String = ""
        Dim strResultMessage As String = ""

        Dim strGetMonth As String = ""

        Try

            Dim strGetSinryoKa As String

            '診療科
            strGetSinryoKa = cmbSKa.Text.Substring(0, 2)

            '取得対象年月の取得
            strGetMonth = txtSMonth.Text.Substring(0, 7).Replace("/", "-")

            ' The department code is the first two characters of the combo text, and the month is
            ' derived as in Get_KaikeiData. Combo text shorter than two characters makes Substring
            ' throw, which returns -1.
            If Not (strORCA_HOST <> "ap-proxy.orca-ng.org" AndAlso
                strORCA_HOST <> "sms.orca-ng.org" AndAlso
                strORCA_HOST <> "sms.orca.orcamo.jp/rpc/" AndAlso
                strORCA_HOST <> "ap-proxy.glorca.orcamo.jp" AndAlso
                strORCA_HOST <> "weborca.cloud.orcamo.jp") OrElse
                strORCA_HOST = "demo-weborca.cloud.orcamo.jp" Then

                strResult = ORCA_API_Get_Raiin_Ichiran_Cloud(strGetMonth, strGetSinryoKa)
            Else
                strResult = ORCA_API_Get_Raiin_Ichiran(strGetMonth, strGetSinryoKa)
            End If

            ' Only the exact reply "NG" gives -1 and "OK" gives 0. Any other reply leaves intWC at
            ' its initial 0, so the caller treats it as success. Set_Data then reads the visit
            ' list from the shared arrays in basORCA_API7_Get_Raiin_Ichiran.
            If strResult = "NG" Then
                intWC = -1
            ElseIf strResult = "OK" Then
                intWC = 0
            End If

        Catch ex As Exception

            intWC = -1

        End Try

        Return intWC

    End Function
    '--------------------------------------------------------------------------------
    '機能：来院一覧取得
    '引数：
    '戻値：0:成功,-1:取得失敗
    '機能説明：
    '備考：
    '--------------------------------------------------------------------------------
    Private Function Get_Raiin_Tandoku() As Integer

        Dim strResult As String = ""
        Dim intBufferPoint As Integer = 0
        Dim intWC As Integer = 0
        Dim intRC As Integer = 0

        Dim intResultEnd As Integer = 0
        Dim strResultStatus As String = ""
        Dim strResultMessage As String = ""

        Dim strGetMonth As String = ""

        Try

            Dim strGetSinryoKa As String

            '診療科
            strGetSinryoKa = cmbSKa.Text.Substring(0, 2)

            '取得対象年月の取得
            strGetMonth = txtSMonth.Text.Substring(0, 7).Replace("/", "-")

            ' This has the same steps and the same return rules as Get_Raiin: department from the
            ' combo, month from txtSMonth, and the host-based choice between the cloud and plain
            ' visit-list calls.
            If Not (strORCA_HOST <> "ap-proxy.orca-ng.org" AndAlso
                strORCA_HOST <> "sms.orca-ng.org" AndAlso
                strORCA_HOST <> "sms.orca.orcamo.jp/rpc/" AndAlso
                strORCA_HOST <> "ap-proxy.glorca.orcamo.jp" AndAlso
                strORCA_HOST <> "weborca.cloud.orcamo.jp") OrElse
                strORCA_HOST = "demo-weborca.cloud.orcamo.jp" Then

                strResult = ORCA_API_Get_Raiin_Ichiran_Cloud(strGetMonth, strGetSinryoKa)
            Else
                strResult = ORCA_API_Get_Raiin_Ichiran(strGetMonth, strGetSinryoKa)
            End If

            If strResult = "NG" Then
                intWC = -1
            ElseIf strResult = "OK" Then
                intWC = 0
            End If

        Catch ex As Exception

            intWC = -1

        End Try

        Return intWC

    End Function
    '--------------------------------------------------------------------------------
    '機能：DataGridViewに表示
    '引数：strWCode:特定の患者コード
    '戻値：0
    '機能説明：
    '備考：
    '--------------------------------------------------------------------------------
    Private Function Set_Data(ByVal strWCode As String) As Integer

        ' intRC is never changed below, so this function always returns 0, even after the error
        ' message at the end.
        Dim intRC As Integer = 0
        Dim intWC As Integer = 0
        Dim intI1 As Integer = 0
        Dim intI2 As Integer = 0
        ' The index starts at -1 so the first Rows.Add gives row 0. This relies on the grid being
        ' empty on entry, which cmdSearch ensures by clearing it first.
        Dim intRow As Integer = -1
        Dim strKanjaNo As String = ""
        Dim strSex As String = ""

        Try

            '患者番号
            strKanjaNo = strWCode

            ' The visit list is walked 1-based. The patient lookup runs only when the patient
            ' number differs from the previous entry's. For example, entries A, A, B need two
            ' lookups, while A, B, A need three, because only the immediately previous number is
            ' remembered.
            For intI1 = 1 To basORCA_API7_Get_Raiin_Ichiran.intRaiin_Count
                '患者情報の取得
                If basORCA_API7_Get_Raiin_Ichiran.strRaiin_PtNum(intI1) <> strKanjaNo Then
                    ' Get_Patient overwrites all shared patient fields. From here on, the billing
                    ' category and address columns for this entry come from this lookup.
                    intWC = Get_Patient(basORCA_API7_Get_Raiin_Ichiran.strRaiin_PtNum(intI1))
                    '取得できなかった患者は前の患者の入金区分・発送先で出さない
                    If intWC = -1 Then basORCA_API7_Get_PatientInfo.strORCA_Patient_Bill = ""

                    ' The remembered number is updated even when the lookup failed. The failed
                    ' patient is therefore not looked up again for the entries that directly
                    ' follow it, and those entries keep the cleared billing category.
                    strKanjaNo = basORCA_API7_Get_Raiin_Ichiran.strRaiin_PtNum(intI1)
                End If

                '入金区分の整合性チェック
                If basORCA_API7_Get_PatientInfo.strORCA_Patient_Bill = strNyukinKubun Then

                    '当月の請求データ取得
                    intWC = Get_KaikeiData(basORCA_API7_Get_Raiin_Ichiran.strRaiin_PtNum(intI1))

                    ' This point is reached only when the patient's billing category equals
                    ' strNyukinKubun. A receipt count of 0 or -1 from Get_KaikeiData adds no rows
                    ' for this entry, and any positive count adds one row per receipt.
                    If intWC > 0 Then

                        '来院分ループ
                        For intI2 = 1 To intWC

                            ' Each receipt intI2 of the current patient becomes its own grid row.
                            ' The receipt values come from the shared strSeikyu_ arrays filled by
                            ' Get_KaikeiData just above.
                            With dgvData

                                '行数を追加する
                                intRow += 1
                                ' intRow is advanced together with Rows.Add, so it always points
                                ' at the row just added, as long as rows are added only here.
                                .Rows.Add()

                                ' The number, name and reading are taken from the visit-list
                                ' entry, while the address columns further down come from the
                                ' patient-info fields loaded by Get_Patient.
                                .Rows.Item(intRow).Cells(0).Value = basORCA_API7_Get_Raiin_Ichiran.strRaiin_PtNum(intI1)             '患者番号
                                .Rows.Item(intRow).Cells(1).Value = basORCA_API7_Get_Raiin_Ichiran.strRaiin_PtName(intI1)           '患者名
                                .Rows.Item(intRow).Cells(2).Value = basORCA_API7_Get_Raiin_Ichiran.strRaiin_PtKana(intI1)            'フリガナ

                                strSex = "男"

                                ' Only a trimmed sex code of "2" is labelled female. Every other
                                ' value, including a blank one, keeps the male label.
                                If basORCA_API7_Get_Raiin_Ichiran.strRaiin_PtSex(intI1).Trim = "2" Then
                                    '女
                                    strSex = "女"
                                End If

                                .Rows.Item(intRow).Cells(3).Value = strSex                            '性別
                                ' CDate must be able to parse the trimmed birth date text. If it
                                ' cannot, the exception ends the whole loop through the Catch at
                                ' the bottom, and the rows added so far stay in the grid.
                                .Rows.Item(intRow).Cells(4).Value = Convert_Date_Wareki(CDate(basORCA_API7_Get_Raiin_Ichiran.strRaiin_PtBirth(intI1).Trim), 3)                             '（和暦・生年月日)

                                ' Column 5 gets a fixed label, and columns this screen does not
                                ' fill receive a single space rather than being left empty.
                                .Rows.Item(intRow).Cells(5).Value = "外来会計"                      '区分
                                .Rows.Item(intRow).Cells(6).Value = " "                             '保険者番号
                                .Rows.Item(intRow).Cells(7).Value = " "                             '保険名称
                                .Rows.Item(intRow).Cells(8).Value = basORCA_API7_Get_Syunou.strSeikyu_SDay(intI2)                            '当月１日
                                .Rows.Item(intRow).Cells(9).Value = basORCA_API7_Get_Syunou.strSeikyu_SDay(intI2)                          '当月末日
                                ' Columns 10 to 24 take the 15 point categories from
                                ' strSeikyu_Tensu(intI2, 1 to 15), trimmed. The column index is
                                ' the category number plus 9, so category 9 lands in column 18.
                                .Rows.Item(intRow).Cells(10).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 1).Trim            '初再診料
                                .Rows.Item(intRow).Cells(11).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 2).Trim            '医学管理等
                                .Rows.Item(intRow).Cells(12).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 3).Trim            '在宅医療
                                .Rows.Item(intRow).Cells(13).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 4).Trim            '投薬
                                .Rows.Item(intRow).Cells(14).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 5).Trim           '注射
                                .Rows.Item(intRow).Cells(15).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 6).Trim           '処置
                                .Rows.Item(intRow).Cells(16).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 7).Trim           '手術
                                .Rows.Item(intRow).Cells(17).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 8).Trim           '麻酔
                                .Rows.Item(intRow).Cells(18).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 9).Trim           '検査
                                .Rows.Item(intRow).Cells(19).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 10).Trim           '画像診断
                                .Rows.Item(intRow).Cells(20).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 11).Trim           'リハビリ
                                .Rows.Item(intRow).Cells(21).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 12).Trim           '精神科療法
                                .Rows.Item(intRow).Cells(22).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 13).Trim           '放射線治療
                                .Rows.Item(intRow).Cells(23).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 14).Trim           '病理診断
                                .Rows.Item(intRow).Cells(24).Value = basORCA_API7_Get_Syunou.strSeikyu_Tensu(intI2, 15).Trim           '入院

                                ' The totals pass through Space2Zero, while the per-category
                                ' values above are only trimmed.
                                .Rows.Item(intRow).Cells(25).Value = Space2Zero(basORCA_API7_Get_Syunou.strSeikyu_TensuTotal(intI2))          '保険点数
                                .Rows.Item(intRow).Cells(26).Value = Space2Zero(basORCA_API7_Get_Syunou.strSeikyu_Hokenkin(intI2))           '保険負担金

                                .Rows.Item(intRow).Cells(27).Value = " "                             '食事療養費
                                .Rows.Item(intRow).Cells(28).Value = " "                             '生活療養の食費
                                .Rows.Item(intRow).Cells(29).Value = " "                             '食事負担金
                                .Rows.Item(intRow).Cells(30).Value = " "                             '生活負担金
                                '自費1～10
                                For intI3 As Integer = 1 To 10
                                    ' Self-pay items 1 to 10 go to columns 31 to 40 (column = 30 +
                                    ' item). Item 10 therefore lands in column 40, whose header
                                    ' Set_Grid took from strJihiName(10).
                                    .Rows.Item(intRow).Cells(30 + intI3).Value = basORCA_API7_Get_Syunou.strSeikyu_Hokengai(intI2, intI3).Trim
                                Next intI3

                                .Rows.Item(intRow).Cells(41).Value = " "                            '室料差額
                                .Rows.Item(intRow).Cells(42).Value = Space2Zero(basORCA_API7_Get_Syunou.strSeikyu_HokengaiTotal(intI2))       '自費合計
                                .Rows.Item(intRow).Cells(43).Value = Space2Zero(basORCA_API7_Get_Syunou.strSeikyu_Zei(intI2))                '消費税
                                .Rows.Item(intRow).Cells(44).Value = Space2Zero(basORCA_API7_Get_Syunou.strSeikyu_Kohi(intI2))                '公費負担金
                                .Rows.Item(intRow).Cells(45).Value = Space2Zero(basORCA_API7_Get_Syunou.strSeikyu_Tyosei(intI2))              '調整金額
                                .Rows.Item(intRow).Cells(46).Value = Space2Zero(basORCA_API7_Get_Syunou.strSeikyu_TotalMoney(intI2))          '請求金額

                                .Rows.Item(intRow).Cells(47).Value = " "                            '負担割
                                '患者情報の発送先を使用の場合
                                If basORCA_API7_Get_PatientInfo.strORCA_PatientCondition3 = "00" Then
                                    .Rows.Item(intRow).Cells(48).Value = basORCA_API7_Get_PatientInfo.strORCA_Home_Zip                                                       '郵便番号
                                    .Rows.Item(intRow).Cells(49).Value = basORCA_API7_Get_PatientInfo.strORCA_Home_Adr + basORCA_API7_Get_PatientInfo.strORCA_Home_Banti     '住所
                                    .Rows.Item(intRow).Cells(50).Value = basORCA_API7_Get_PatientInfo.strORCA_PatientName                                                    '宛先名称
                                Else
                                    .Rows.Item(intRow).Cells(48).Value = basORCA_API7_Get_PatientInfo.strORCA_Renraku_Zip                                                       '郵便番号
                                    .Rows.Item(intRow).Cells(49).Value = basORCA_API7_Get_PatientInfo.strORCA_Renraku_Adr + basORCA_API7_Get_PatientInfo.strORCA_Renraku_Banti     '住所
                                    .Rows.Item(intRow).Cells(50).Value = basORCA_API7_Get_PatientInfo.strORCA_Renraku_Name                                                      '宛先名称
                                End If
                                .Rows.Item(intRow).Cells(51).Value = " "                           '病室情報

                            End With

                        Next intI2

                    End If
                Else
                    ' Patients whose billing category does not match are written to the log
                    ' instead of the grid. The return code of Write_LogData is stored but not
                    ' used.
                    intWC = Write_LogData("入金区分不一致スキップ:", "患者番号=" & basORCA_API7_Get_Raiin_Ichiran.strRaiin_PtNum(intI1) & ",入金区分=" & basORCA_API7_Get_PatientInfo.strORCA_Patient_Bill)
                End If

            Next intI1

        Catch ex As Exception
            ' An exception stops the loop after showing its message. Rows already added remain,
            ' and the function still returns 0.
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Return intRC

    End Function
    '--------------------------------------------------------------------------------
    '機能：一覧の列幅，表示位置等を設定する関数
    '引数：なし
    '戻値：函数値 = 0：正常終了，-1：   異常終了
    '機能説明：
    '備考：
    '--------------------------------------------------------------------------------
    Private Function Set_Grid() As Integer

        Dim intI1 As Integer
        Dim wkCol As DataGridViewColumn

        ' The wait cursor covers the column build, and the grid stays hidden until every column is
        ' configured.
        Cursor.Current = Cursors.WaitCursor

        Try
            With dgvData
                .Visible = False

                'ヘッダーセンタリング
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                '患者番号
                .Columns.Add("column1", "患者番号")

                ' Column indexes depend only on the order of the Add calls. Set_Data writes cells
                ' by these positions, so inserting or moving a column here means shifting every
                ' index there. The header text is set again after each Add, and some headers
                ' differ from the text passed to Add, such as column 3.
                .Columns(0).HeaderText = "患者番号"
                .Columns(0).Width = 90
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                '患者名
                .Columns.Add("column2", "患者名")

                .Columns(1).HeaderText = "患者名"
                .Columns(1).Width = 140
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                'フリガナ
                .Columns.Add("column3", "フリガナ")

                .Columns(2).HeaderText = "フリガナ"
                .Columns(2).Width = 140
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                '性別
                .Columns.Add("column4", "性別")

                .Columns(3).HeaderText = "性"
                .Columns(3).Width = 30
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                '（和暦・生年月日)
                .Columns.Add("column5", "生年月日")

                .Columns(4).HeaderText = "生年月日"
                .Columns(4).Width = 90
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                '区分
                .Columns.Add("column6", "区分")

                .Columns(5).HeaderText = "区分"
                .Columns(5).Width = 80
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                '保険者番号
                .Columns.Add("column7", "保険者No")

                .Columns(6).HeaderText = "保険者No"
                .Columns(6).Width = 90
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '保険名称
                .Columns.Add("column8", "保険種別")

                .Columns(7).HeaderText = "保険種別"
                .Columns(7).Width = 120
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                '（和暦・請求自)
                .Columns.Add("column9", "請求自")

                .Columns(8).HeaderText = "請求自"
                .Columns(8).Width = 90
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                '（和暦・請求至)
                .Columns.Add("column10", "請求至")

                .Columns(9).HeaderText = "請求至"
                .Columns(9).Width = 90
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                '初再診料
                .Columns.Add("column11", "初再診料")

                .Columns(10).HeaderText = "初再診料"
                .Columns(10).Width = 90
                .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '医学管理等
                .Columns.Add("column12", "医学管理等")

                .Columns(11).HeaderText = "医学管理等"
                .Columns(11).Width = 90
                .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '在宅医療
                .Columns.Add("column13", "在宅医療")

                .Columns(12).HeaderText = "在宅医療"
                .Columns(12).Width = 90
                .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '投薬
                .Columns.Add("column14", "投薬")

                .Columns(13).HeaderText = "投薬"
                .Columns(13).Width = 90
                .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '注射
                .Columns.Add("column15", "注射")

                .Columns(14).HeaderText = "注射"
                .Columns(14).Width = 90
                .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '処置
                .Columns.Add("column16", "処置")

                .Columns(15).HeaderText = "処置"
                .Columns(15).Width = 90
                .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '手術
                .Columns.Add("column17", "手術")

                .Columns(16).HeaderText = "手術"
                .Columns(16).Width = 90
                .Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '麻酔
                .Columns.Add("column18", "麻酔")

                .Columns(17).HeaderText = "麻酔"
                .Columns(17).Width = 90
                .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '検査
                .Columns.Add("column19", "検査")

                .Columns(18).HeaderText = "検査"
                .Columns(18).Width = 90
                .Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '画像診断
                .Columns.Add("column20", "画像診断")

                .Columns(19).HeaderText = "画像診断"
                .Columns(19).Width = 90
                .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                'リハビリ
                .Columns.Add("column21", "リハビリ")

                .Columns(20).HeaderText = "リハビリ"
                .Columns(20).Width = 90
                .Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '精神科療法
                .Columns.Add("column22", "精神科療法")

                .Columns(21).HeaderText = "精神科療法"
                .Columns(21).Width = 90
                .Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '放射線治療
                .Columns.Add("column23", "放射線治療")

                .Columns(22).HeaderText = "放射線治療"
                .Columns(22).Width = 90
                .Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '病理診断
                .Columns.Add("column24", "病理診断")

                .Columns(23).HeaderText = "病理診断"
                .Columns(23).Width = 90
                .Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '入院
                .Columns.Add("column25", "入院")

                .Columns(24).HeaderText = "入院"
                .Columns(24).Width = 90
                .Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '保険点数
                .Columns.Add("column26", "保険点数")

                .Columns(25).HeaderText = "保険点数"
                .Columns(25).Width = 90
                .Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '保険負担金
                .Columns.Add("column27", "保険負担金")

                .Columns(26).HeaderText = "保険負担金"
                .Columns(26).Width = 90
                .Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '食事療養費
                .Columns.Add("column28", "食事療養費")

                .Columns(27).HeaderText = "食事療養費"
                .Columns(27).Width = 90
                .Columns(27).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '生活療養
                .Columns.Add("column29", "生活療養")

                .Columns(28).HeaderText = "生活療養"
                .Columns(28).Width = 90
                .Columns(28).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '食事負担金
                .Columns.Add("column30", "食事負担")

                .Columns(29).HeaderText = "食事負担"
                .Columns(29).Width = 105
                .Columns(29).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '生活負担金
                .Columns.Add("column31", "生活負担")

                .Columns(30).HeaderText = "生活負担"
                .Columns(30).Width = 105
                .Columns(30).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '自費処理
                .Columns.Add("column32", "自費1")

                ' The ten self-pay headers come from strJihiName(1 to 10) as they stand when
                ' Set_Grid runs. Load calls it only after the three settings reads, and a later
                ' change to the names does not rename existing columns.
                .Columns(31).HeaderText = strJihiName(1)
                .Columns(31).Width = 90
                .Columns(31).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns.Add("column33", "自費2")

                .Columns(32).HeaderText = strJihiName(2)
                .Columns(32).Width = 90
                .Columns(32).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns.Add("column34", "自費3")

                .Columns(33).HeaderText = strJihiName(3)
                .Columns(33).Width = 90
                .Columns(33).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns.Add("column35", "自費4")

                .Columns(34).HeaderText = strJihiName(4)
                .Columns(34).Width = 90
                .Columns(34).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns.Add("column36", "自費5")

                .Columns(35).HeaderText = strJihiName(5)
                .Columns(35).Width = 90
                .Columns(35).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns.Add("column37", "自費6")

                .Columns(36).HeaderText = strJihiName(6)
                .Columns(36).Width = 90
                .Columns(36).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns.Add("column38", "自費7")

                .Columns(37).HeaderText = strJihiName(7)
                .Columns(37).Width = 90
                .Columns(37).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns.Add("column39", "自費8")

                .Columns(38).HeaderText = strJihiName(8)
                .Columns(38).Width = 90
                .Columns(38).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns.Add("column40", "自費9")

                .Columns(39).HeaderText = strJihiName(9)
                .Columns(39).Width = 90
                .Columns(39).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns.Add("column41", "自費10")

                .Columns(40).HeaderText = strJihiName(10)
                .Columns(40).Width = 90
                .Columns(40).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


                '室料差額
                .Columns.Add("column42", "室料差額")

                .Columns(41).HeaderText = "室料差額"
                .Columns(41).Width = 90
                .Columns(41).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '自費合計
                .Columns.Add("column43", "自費合計")

                .Columns(42).HeaderText = "自費合計"
                .Columns(42).Width = 90
                .Columns(42).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '消費税額
                .Columns.Add("column44", "消費税")

                .Columns(43).HeaderText = "消費税"
                .Columns(43).Width = 90
                .Columns(43).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '公費負担金
                .Columns.Add("column45", "公費負担")

                .Columns(44).HeaderText = "公費負担"
                .Columns(44).Width = 90
                .Columns(44).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '調整金額
                .Columns.Add("column46", "調整金")

                .Columns(45).HeaderText = "調整金"
                .Columns(45).Width = 90
                .Columns(45).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '請求金額
                .Columns.Add("column47", "請求金額")

                .Columns(46).HeaderText = "請求金額"
                .Columns(46).Width = 90
                .Columns(46).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '負担割
                .Columns.Add("column48", "負担割")

                .Columns(47).HeaderText = "負担割"
                .Columns(47).Width = 90
                .Columns(47).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                '郵便番号
                .Columns.Add("column49", "郵便番号")

                .Columns(48).HeaderText = "郵便番"
                .Columns(48).Width = 70
                .Columns(48).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                '患者住所
                .Columns.Add("column50", "住所")

                .Columns(49).HeaderText = "住所"
                .Columns(49).Width = 170
                .Columns(49).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                '宛先
                .Columns.Add("column51", "送付先名")

                .Columns(50).HeaderText = "送付先名"
                .Columns(50).Width = 140
                .Columns(50).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                '病室情報
                .Columns.Add("column52", "病室情報")

                .Columns(51).HeaderText = "病室情報"
                .Columns(51).Width = 100
                .Columns(51).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                ' The thousands format "#,##0" covers columns 10 through 46, from the first point
                ' category to the billed amount. This range includes the blank columns 27 to 30
                ' and 41.
                For intI1 = 10 To 46
                    .Columns(intI1).DefaultCellStyle.Format = "#,##0"
                Next intI1

                ' Freezing column 1 also freezes every column to its left. The patient number and
                ' name therefore stay visible while the wide billing columns scroll horizontally.
                .Columns(1).Frozen = True
            End With

            '全てのカラムでソートを許可しない
            For Each wkCol In dgvData.Columns
                ' Sorting is turned off for every column, so rows always stay in the order
                ' Set_Data added them: visit-list order, then receipt order.
                wkCol.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' Full-row selection is set after the columns exist, and only then is the grid made
            ' visible again.
            dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgvData.Visible = True

            ' Load stores this 0 or -1 result but does not act on it, since the error message has
            ' already been shown here.
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Return -1
        End Try


    End Function

End Class
