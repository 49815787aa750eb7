Imports System.Text
Imports ORCA_GairaiSeikyu_Print.basNetKyoutu7

''' <summary>The search and CSV jobs against the ORCA stand-in's data (stubs/orca/orca-data.xml).</summary>
Public Class SearchTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so the constructor gives each test a fresh
    ''' settings file and main form.
    ''' </summary>
    Private ReadOnly frm As frmMain

    Public Sub New()
        ResetIni()
        frm = StartMain()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub MonthAndDepartmentListsEachVisitWithItsChargesAndSkipsOtherPaymentKindsAndPatientsNotRead()
        ' The log is deleted, so the skip entry checked below can only come from this search.
        File.Delete(Path.Combine(Get_AppPath2(), Get_AppExeName2() & ".log"))
        Search(frm, 11)
        ' There are three rows: two visits of 00001 and one of 00004. The log check below shows
        ' that 00012 is skipped.
        Assert.Equal(3, Run(Function() frm.dgvData.Rows.Count))
        '00001 came twice to 内科: points by part, total points, insurance share, 自費1, tax, bill
        Assert.Equal({"00001", "佐藤 一郎", "男", "S37.03.14", "2026-11-05", "127", "225", "68", "420", "1260", "1260"},
                     {Cell(frm, 0, 0), Cell(frm, 0, 1), Cell(frm, 0, 3), Cell(frm, 0, 4), Cell(frm, 0, 8), Cell(frm, 0, 10), Cell(frm, 0, 11), Cell(frm, 0, 13), Cell(frm, 0, 25), Cell(frm, 0, 26), Cell(frm, 0, 46)})
        Assert.Equal({"2026-11-19", "110", "3300", "3300", "300", "4220"}, {Cell(frm, 1, 8), Cell(frm, 1, 18), Cell(frm, 1, 31), Cell(frm, 1, 42), Cell(frm, 1, 43), Cell(frm, 1, 46)})
        'the home address, or the contact's when Condition3 is not 00
        Assert.Equal({"1080074", "東京都港区高輪三丁目5番8号", "佐藤 一郎"}, {Cell(frm, 0, 48), Cell(frm, 0, 49), Cell(frm, 0, 50)})
        Assert.Equal({"00004", "2220033", "神奈川県横浜市港北区新横浜二丁目3番4号", "田中 誠"}, {Cell(frm, 2, 0), Cell(frm, 2, 48), Cell(frm, 2, 49), Cell(frm, 2, 50)})
        '00012 pays by another 入金区分
        Assert.Contains("入金区分不一致スキップ: 患者番号=00012,入金区分=02", File.ReadAllText(Path.Combine(Get_AppPath2(), Get_AppExeName2() & ".log")))
        'ORCA does not give 00004's patient information: not listed with 00001's 入金区分 and address
        basORCA_API7.strORCA_PORT = StartRelay("id=00004", "id=00099")
        ' Asking for 00004's patient information now asks for an unknown patient.
        Search(frm, 11)
        ' Only 00001's two visits are left. 00004 is dropped, not listed with data carried over
        ' from 00001.
        Assert.Equal({"00001", "00001"}, Run(Function() frm.dgvData.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()))
    End Sub

    <Fact>
    Public Sub MonthWithoutVisitsGetsTheMessage()
        ' No visits fall in December, so the search ends with this box, and Search returns its
        ' text.
        Assert.Equal("指定月の来院データがありません。", Search(frm, 12, caption:="月間指定"))
        Assert.Equal(0, Run(Function() frm.dgvData.Rows.Count))
    End Sub

    <Fact>
    Public Sub PatientNumberListsThatPatientsVisitsOfTheMonth()
        ' The patient number is given without leading zeros and matches 00002.
        Search(frm, 11, code:="2")
        Assert.Equal(10, Run(Function() frm.dgvData.Rows.Count))
        Assert.Equal({"00002", "鈴木 花子", "女", "2026-11-02", "337", "1010"}, {Cell(frm, 0, 0), Cell(frm, 0, 1), Cell(frm, 0, 3), Cell(frm, 0, 8), Cell(frm, 0, 25), Cell(frm, 0, 46)})
        Assert.Equal("2026-11-24", Cell(frm, 9, 8))
        ' An unknown number gets the message instead of a list.
        Assert.Equal("指定の患者データがありません。", Search(frm, 11, code:="99", caption:="患者指定"))
    End Sub

    <Fact>
    Public Sub CsvWritesTheGridToTheChosenFile()
        ' CSV output before any search only gets the message.
        Dim done = Begin(Sub() frm.cmdOut.PerformClick())
        Assert.Equal("検索を実行後に行って下さい。", Answer("データなし"))
        Finish(done)

        Search(frm, 11)
        Dim strFile = Path.Combine(Path.GetTempPath(), "gairai-test.csv")
        File.Delete(strFile)
        done = Begin(Sub() frm.cmdOut.PerformClick())
        ' The save dialog is found by its title. Its file name box is the combo that starts with
        ' the default name "外来請求-".
        Dim dlg = WaitForm(Function(f) f.Text = "保存するファイル名の指定")
        Run(Sub()
                Dim cmbName = dlg.Controls.OfType(Of ComboBox).First(Function(c) c.Text.StartsWith("外来請求-"))
                cmbName.Text = strFile
                dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
            End Sub)
        Assert.Equal(strFile & "で出力しました。", Answer("CSVファイル出力"))
        Finish(done)
        Dim strLines = File.ReadAllLines(strFile, Encoding.GetEncoding("Shift_JIS"))
        ' A header line and one line for each of the three grid rows.
        Assert.Equal(4, strLines.Length)
        Assert.StartsWith("患者番号,患者名,フリガナ,性,生年月日,", strLines(0))
        Assert.StartsWith("00004,田中 ミツ,タナカ ミツ,女,", strLines(3))
    End Sub
End Class
