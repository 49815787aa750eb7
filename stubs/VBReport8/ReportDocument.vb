' VB-Report 8 の代替（スタブ）。セルの値を保持するだけで、描画・印刷は一切行わない。
' 名前空間はプロジェクトの RootNamespace（AdvanceSoftware.VBReport8）。

Imports System.Collections.ObjectModel

'--------------------------------------------------------------------------------
'機能：出来上がったレポート（名前と、ページを作成順に）
'備考：CellReport.GetDocument が返す。ViewerControl.Document に渡して表示する。
'--------------------------------------------------------------------------------
Public Class ReportDocument

    Private ReadOnly strName As String
    Private ReadOnly lstPages As ReadOnlyCollection(Of ReportPage)

    Friend Sub New(ByVal strWName As String, ByVal lstWPages As List(Of ReportPage))
        strName = strWName
        lstPages = New ReadOnlyCollection(Of ReportPage)(New List(Of ReportPage)(lstWPages))
    End Sub

    'レポート名
    Public ReadOnly Property Name As String
        Get
            Return strName
        End Get
    End Property

    'ページ（作成順）
    Public ReadOnly Property Pages As ReadOnlyCollection(Of ReportPage)
        Get
            Return lstPages
        End Get
    End Property

End Class

'--------------------------------------------------------------------------------
'機能：１ページ分のセル（最初に書かれた順）
'備考：同じアドレスへ再度書くと、値だけ置き換わり順番は変わらない。
'--------------------------------------------------------------------------------
Public Class ReportPage

    Private ReadOnly strSheetName As String
    Private ReadOnly strPageName As String
    Private ReadOnly lstCells As New List(Of ReportCell)
    Private ReadOnly dicCells As New Dictionary(Of String, ReportCell)

    Friend Sub New(ByVal strWSheetName As String, ByVal strWPageName As String)
        strSheetName = strWSheetName
        strPageName = strWPageName
    End Sub

    'Page.Start に渡されたシート名
    Public ReadOnly Property SheetName As String
        Get
            Return strSheetName
        End Get
    End Property

    'Page.Start に渡されたページ名
    Public ReadOnly Property PageName As String
        Get
            Return strPageName
        End Get
    End Property

    'セル（最初に書かれた順）
    Public ReadOnly Property Cells As ReadOnlyCollection(Of ReportCell)
        Get
            Return lstCells.AsReadOnly()
        End Get
    End Property

    '--------------------------------------------------------------------------------
    '機能：セルの値を返す
    '引数：strAddress --> セルアドレス（大文字）
    '戻値：値（未記入なら Nothing）
    '--------------------------------------------------------------------------------
    Friend Function Get_Value(ByVal strAddress As String) As Object
        If dicCells.ContainsKey(strAddress) Then
            Return dicCells(strAddress).Value
        End If
        Return Nothing
    End Function

    '--------------------------------------------------------------------------------
    '機能：セルへ値を書く
    '引数：strAddress --> セルアドレス（大文字）
    '　　　objValue   --> 値
    '--------------------------------------------------------------------------------
    Friend Sub Set_Value(ByVal strAddress As String, ByVal objValue As Object)
        If dicCells.ContainsKey(strAddress) Then
            dicCells(strAddress).Value = objValue
        Else
            Dim cell As New ReportCell(strAddress, objValue)
            dicCells.Add(strAddress, cell)
            lstCells.Add(cell)
        End If
    End Sub

End Class

'--------------------------------------------------------------------------------
'機能：セル１つ（アドレスと値）
'--------------------------------------------------------------------------------
Public Class ReportCell

    Private ReadOnly strAddress As String
    Private objValue As Object

    Friend Sub New(ByVal strWAddress As String, ByVal objWValue As Object)
        strAddress = strWAddress
        objValue = objWValue
    End Sub

    'セルアドレス（大文字、例 "AB1"）
    Public ReadOnly Property Address As String
        Get
            Return strAddress
        End Get
    End Property

    '値
    Public Property Value As Object
        Get
            Return objValue
        End Get
        Friend Set(ByVal objWValue As Object)
            objValue = objWValue
        End Set
    End Property

End Class
