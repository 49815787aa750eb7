' VB-Report 8 の代替（スタブ）。セルの値を保持するだけで、描画・印刷は一切行わない。
' 名前空間はプロジェクトの RootNamespace（AdvanceSoftware.VBReport8）。

Imports System.Text

'--------------------------------------------------------------------------------
'機能：レポートのビューア
'機能説明：Document を設定すると、各ページの記入済みセルを文字で一覧表示する。
'　　　　　ページごとに「ページ N」の行、続けてセルごとに「アドレス: 値」の行
'　　　　　（値が Nothing か "" のセルは出さない）。
'備考：表示は読み取り専用の複数行 TextBox（Name = "txtDocument"、Dock = Fill）。
'　　　SetPrinter はプリンタ名を保持するだけで印刷はしない。
'--------------------------------------------------------------------------------
Public Class ViewerControl
    Inherits UserControl

    Private ReadOnly txtDocument As TextBox
    Private docCurrent As ReportDocument = Nothing
    Private strKeepPrinterName As String = ""

    Public Sub New()
        MyBase.New()
        txtDocument = New TextBox()
        txtDocument.Name = "txtDocument"
        txtDocument.Multiline = True
        txtDocument.ReadOnly = True
        txtDocument.ScrollBars = ScrollBars.Both
        txtDocument.WordWrap = False
        txtDocument.Dock = DockStyle.Fill
        Me.Controls.Add(txtDocument)
    End Sub

    'レポート枠の表示（保持するだけ）
    Public Property ShowReportFrame As ReportFrame = ReportFrame.[False]

    '表示するレポート（設定すると表示する）
    Public Property Document As ReportDocument
        Get
            Return docCurrent
        End Get
        Set(ByVal docWValue As ReportDocument)
            docCurrent = docWValue
            txtDocument.Text = Make_Text(docCurrent)
        End Set
    End Property

    '--------------------------------------------------------------------------------
    '機能：表示を消去する
    '--------------------------------------------------------------------------------
    Public Sub Clear()
        docCurrent = Nothing
        txtDocument.Text = ""
    End Sub

    '--------------------------------------------------------------------------------
    '機能：プリンタを設定する
    '引数：blnDialog      --> 印刷ダイアログを出すか（使わない）
    '　　　strPrinterName --> プリンタ名
    '備考：プリンタ名を保持するだけ。
    '--------------------------------------------------------------------------------
    Public Sub SetPrinter(ByVal blnDialog As Boolean, ByVal strPrinterName As String)
        strKeepPrinterName = strPrinterName
    End Sub

    '--------------------------------------------------------------------------------
    '機能：表示用の文字列を作る
    '引数：doc --> レポート（Nothing なら ""）
    '戻値：「ページ N」と「アドレス: 値」の行
    '--------------------------------------------------------------------------------
    Private Function Make_Text(ByVal doc As ReportDocument) As String
        Dim sb As New StringBuilder()
        Dim intWPage As Integer = 0
        Dim strWValue As String = ""

        If doc Is Nothing Then
            Return ""
        End If

        For Each page As ReportPage In doc.Pages
            intWPage += 1
            sb.Append("ページ " & intWPage.ToString() & vbCrLf)
            For Each cell As ReportCell In page.Cells
                If cell.Value Is Nothing Then
                    Continue For
                End If
                strWValue = cell.Value.ToString()
                If strWValue = "" Then
                    Continue For
                End If
                sb.Append(cell.Address & ": " & strWValue & vbCrLf)
            Next
        Next

        Return sb.ToString()
    End Function

End Class
