' VB-Report 8 の代替（スタブ）。セルの値を保持するだけで、描画・印刷は一切行わない。
' 名前空間はプロジェクトの RootNamespace（AdvanceSoftware.VBReport8）。
' .xls テンプレートは読まない（FileName は保持するだけ）。

Imports System.ComponentModel
Imports System.Text.RegularExpressions

'--------------------------------------------------------------------------------
'機能：レポート作成部品
'機能説明：Report.Start でページを消去し、Page.Start ～ Page.End の間に Cell へ書いた値を
'　　　　　ページごとに保持する。GetDocument で出来上がったページを返す。
'備考：Page.Start はページが開いていればそれを閉じてから新しいページを始める。
'　　　Report.End は開いているページを閉じる。
'--------------------------------------------------------------------------------
Public Class CellReport
    Inherits Component

    Private ReadOnly lstPages As New List(Of ReportPage)
    Private pageCurrent As ReportPage = Nothing
    Private ReadOnly opReport As ReportOperator
    Private ReadOnly opPage As PageOperator

    '--------------------------------------------------------------------------------
    '機能：コンストラクタ
    '引数：container --> 自身を追加するコンテナ
    '--------------------------------------------------------------------------------
    Public Sub New(ByVal container As IContainer)
        MyBase.New()
        container.Add(Me)
        opReport = New ReportOperator(Me)
        opPage = New PageOperator(Me)
    End Sub

    'テンプレートファイル名（保持するだけ）
    Public Property FileName As String

    '一時フォルダ（保持するだけ）
    Public Property TemporaryPath As String

    'レポート操作（Start / File / End）
    Public ReadOnly Property Report As ReportOperator
        Get
            Return opReport
        End Get
    End Property

    'ページ操作（Start / End）
    Public ReadOnly Property Page As PageOperator
        Get
            Return opPage
        End Get
    End Property

    '--------------------------------------------------------------------------------
    '機能：セルを返す
    '引数：strAddress --> Excel の A1 形式アドレス（例 "AB1"）
    '戻値：セル操作（.Value で読み書き）
    '備考：英字＋行番号（1 以上）でなければ ArgumentException。
    '--------------------------------------------------------------------------------
    Public Function Cell(ByVal strAddress As String) As CellOperator
        Dim intWRow As Integer = 0
        Dim m As Match

        If strAddress Is Nothing Then
            Throw New ArgumentException("セルアドレスが正しくありません: (Nothing)")
        End If
        m = Regex.Match(strAddress, "^([A-Za-z]+)([0-9]+)$")
        If Not m.Success OrElse Not Integer.TryParse(m.Groups(2).Value, intWRow) OrElse intWRow <= 0 Then
            Throw New ArgumentException("セルアドレスが正しくありません: " & strAddress)
        End If

        Return New CellOperator(Me, strAddress.ToUpperInvariant())
    End Function

    '--------------------------------------------------------------------------------
    '機能：出来上がったレポートを返す
    '引数：strName --> レポート名
    '戻値：ReportDocument（ページを作成順に）
    '--------------------------------------------------------------------------------
    Public Function GetDocument(ByVal strName As String) As ReportDocument
        Return New ReportDocument(strName, lstPages)
    End Function

    'Report.Start：以前のページを消去する
    Friend Sub Start_Report()
        lstPages.Clear()
        pageCurrent = Nothing
    End Sub

    'Report.End：開いているページを閉じる
    Friend Sub End_Report()
        pageCurrent = Nothing
    End Sub

    'Page.Start：開いているページを閉じて新しいページを始める
    Friend Sub Start_Page(ByVal strSheetName As String, ByVal strPageName As String)
        pageCurrent = New ReportPage(strSheetName, strPageName)
        lstPages.Add(pageCurrent)
    End Sub

    'Page.End：ページを閉じる
    Friend Sub End_Page()
        pageCurrent = Nothing
    End Sub

    '現在のページ（開いていなければ Nothing）
    Friend ReadOnly Property CurrentPage As ReportPage
        Get
            Return pageCurrent
        End Get
    End Property

End Class

'--------------------------------------------------------------------------------
'機能：CellReport.Report（Start / File / End）
'--------------------------------------------------------------------------------
Public Class ReportOperator

    Private ReadOnly rptOwner As CellReport

    Friend Sub New(ByVal rptWOwner As CellReport)
        rptOwner = rptWOwner
    End Sub

    'レポートを始める（以前のページは消去）
    Public Sub Start(ByVal strName As String)
        rptOwner.Start_Report()
    End Sub

    'テンプレートを使う指定（スタブでは何もしない）
    Public Sub File()
    End Sub

    'レポートを終える（開いているページを閉じる）
    Public Sub [End]()
        rptOwner.End_Report()
    End Sub

End Class

'--------------------------------------------------------------------------------
'機能：CellReport.Page（Start / End）
'--------------------------------------------------------------------------------
Public Class PageOperator

    Private ReadOnly rptOwner As CellReport

    Friend Sub New(ByVal rptWOwner As CellReport)
        rptOwner = rptWOwner
    End Sub

    '新しいページを始める
    Public Sub Start(ByVal strSheetName As String, ByVal strPageName As String)
        rptOwner.Start_Page(strSheetName, strPageName)
    End Sub

    'ページを閉じる
    Public Sub [End]()
        rptOwner.End_Page()
    End Sub

End Class

'--------------------------------------------------------------------------------
'機能：CellReport.Cell(address)（Value の読み書き）
'備考：現在のページのセルを読み書きする。ページが開いていないとき、読みは Nothing、
'　　　書きは InvalidOperationException。
'--------------------------------------------------------------------------------
Public Class CellOperator

    Private ReadOnly rptOwner As CellReport
    Private ReadOnly strAddress As String

    Friend Sub New(ByVal rptWOwner As CellReport, ByVal strWAddress As String)
        rptOwner = rptWOwner
        strAddress = strWAddress
    End Sub

    'セルの値
    Public Property Value As Object
        Get
            If rptOwner.CurrentPage Is Nothing Then
                Return Nothing
            End If
            Return rptOwner.CurrentPage.Get_Value(strAddress)
        End Get
        Set(ByVal objWValue As Object)
            If rptOwner.CurrentPage Is Nothing Then
                Throw New InvalidOperationException("ページが開始されていません")
            End If
            rptOwner.CurrentPage.Set_Value(strAddress, objWValue)
        End Set
    End Property

End Class
