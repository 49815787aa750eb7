' Builds and previews a multi-page outpatient billing statement from the rows of frmMain.dgvData,
' using a VBReport CellReport over an .xls template. On load, the form turns eight template cell
' addresses into a table of 28 consecutive cells per column. It then calls Print_Seikyuusyo, which
' groups consecutive grid rows that share a patient code through Set_Print_Data. Each group is
' written eight records per page, and continuation sheets are added for larger groups. The class
' fields carry the per-record data and the current group count between the two methods.
Imports System.Drawing.Printing 'PrintDocument用
Imports AdvanceSoftware.VBReport8

Public Class frmPrint

    ''' <summary>
    ''' Per-record item values for the current patient group: the first index is the record number
    ''' within the group (1 to intWDayCount) and the second is the item number 1 to 28.
    ''' Set_Print_Data fills it and Print_Seikyuusyo reads it. Index 0 is never used, and nothing
    ''' clears the array between groups, so only entries up to the current count are rewritten.
    ''' </summary>
    Dim StrWDayPrintData(40, 28) As String  '日にちごと（1ヶ月分）の項目名用EXCEL印刷用データ配列
    ''' <summary>
    ''' Cell addresses for the record columns: the first index is one of eight column slots on a
    ''' page and the second is the item row 1 to 28. frmPrint_Load builds it once, and
    ''' Print_Seikyuusyo reuses it for every page, shifting record numbers back into the range 1 to
    ''' 8.
    ''' </summary>
    Dim StrWDayPrintCell(8, 28) As String   '日にちごと（1ヶ月分）の項目名用EXCEL印刷用セル配列

    ''' <summary>
    ''' Number of consecutive grid rows collected for the current patient, set by Set_Print_Data and
    ''' also returned from it.
    ''' </summary>
    Dim intWDayCount As Integer = 0
    ''' <summary>
    ''' Patient code of the group being collected; Set_Print_Data compares each following row
    ''' against it.
    ''' </summary>
    Dim strWCode As String = ""
    Dim intWRowS As Integer = 0
    Dim intWRowE As Integer = 0

    Private Sub frmPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim returnCode As Integer = 0
        Dim strWPath_hakkou(10) As String   '入力情報レイアウト項目名用XMLファイルパス用配列
        Dim strWPrintFormat(20) As String   '入力情報項目名用XMLファイルデータ用配列
        Dim intWCntPrintData As Integer = 0
        Dim strWPrintFileName As String = Get_AppPath2() + "\" + "外来会計請求書" + ".xls"
        Dim i As Integer = 0
        Dim j As Integer = 0

        Dim strWPrintFormatCell(8) As String    '月ごとの項目名4列分のセルアドレス
        Dim intPrintFormatNo(8) As Integer      '月ごとの項目名4列分の開始インデックス
        Try
            '最大化表示
            Me.WindowState = FormWindowState.Maximized

            Me.ViewerControl1.Clear()

            ' Each of strPrintFormat(18) to (25) is split on the assumption that its last two
            ' characters are the row number. For example, "C14" gives column "C" and start row 14,
            ' so slot 1 covers C14 to C41. A row part that is not exactly two digits would be
            ' split in the wrong place.
            strWPrintFormatCell(1) = strPrintFormat(18).Substring(0, strPrintFormat(18).Length - 2)
            intPrintFormatNo(1) = Integer.Parse(strPrintFormat(18).Replace(strWPrintFormatCell(1), ""))
            strWPrintFormatCell(2) = strPrintFormat(19).Substring(0, strPrintFormat(19).Length - 2)
            intPrintFormatNo(2) = Integer.Parse(strPrintFormat(19).Replace(strWPrintFormatCell(2), ""))
            strWPrintFormatCell(3) = strPrintFormat(20).Substring(0, strPrintFormat(20).Length - 2)
            intPrintFormatNo(3) = Integer.Parse(strPrintFormat(20).Replace(strWPrintFormatCell(3), ""))
            strWPrintFormatCell(4) = strPrintFormat(21).Substring(0, strPrintFormat(21).Length - 2)
            intPrintFormatNo(4) = Integer.Parse(strPrintFormat(21).Replace(strWPrintFormatCell(4), ""))
            strWPrintFormatCell(5) = strPrintFormat(22).Substring(0, strPrintFormat(22).Length - 2)
            intPrintFormatNo(5) = Integer.Parse(strPrintFormat(22).Replace(strWPrintFormatCell(5), ""))
            strWPrintFormatCell(6) = strPrintFormat(23).Substring(0, strPrintFormat(23).Length - 2)
            intPrintFormatNo(6) = Integer.Parse(strPrintFormat(23).Replace(strWPrintFormatCell(6), ""))
            strWPrintFormatCell(7) = strPrintFormat(24).Substring(0, strPrintFormat(24).Length - 2)
            intPrintFormatNo(7) = Integer.Parse(strPrintFormat(24).Replace(strWPrintFormatCell(7), ""))
            strWPrintFormatCell(8) = strPrintFormat(25).Substring(0, strPrintFormat(25).Length - 2)
            intPrintFormatNo(8) = Integer.Parse(strPrintFormat(25).Replace(strWPrintFormatCell(8), ""))

            ' Each slot gets 28 addresses down one column, starting at its own start row.
            For i = 1 To 28
                StrWDayPrintCell(1, i) = strWPrintFormatCell(1) + (intPrintFormatNo(1) + i - 1).ToString
                StrWDayPrintCell(2, i) = strWPrintFormatCell(2) + (intPrintFormatNo(2) + i - 1).ToString
                StrWDayPrintCell(3, i) = strWPrintFormatCell(3) + (intPrintFormatNo(3) + i - 1).ToString
                StrWDayPrintCell(4, i) = strWPrintFormatCell(4) + (intPrintFormatNo(4) + i - 1).ToString
                StrWDayPrintCell(5, i) = strWPrintFormatCell(5) + (intPrintFormatNo(5) + i - 1).ToString
                StrWDayPrintCell(6, i) = strWPrintFormatCell(6) + (intPrintFormatNo(6) + i - 1).ToString
                StrWDayPrintCell(7, i) = strWPrintFormatCell(7) + (intPrintFormatNo(7) + i - 1).ToString
                StrWDayPrintCell(8, i) = strWPrintFormatCell(8) + (intPrintFormatNo(8) + i - 1).ToString
            Next

            ' Must run after StrWDayPrintCell is filled, because every page write reads those
            ' addresses. The return value is always 0 and is not checked.
            returnCode = Print_Seikyuusyo()

            Cursor.Current = Cursors.WaitCursor
            ViewerControl1.SetPrinter(False, strDefaultPrinterName)
            ' Fetches the finished document by the same report name that Print_Seikyuusyo passed
            ' to Report.Start.
            ViewerControl1.Document = CellReport1.GetDocument("外来会計請求書")
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Any failure, including a bad format address in strPrintFormat, ends the load with
            ' only a message box, leaving the viewer cleared.
            MessageBox.Show("エラー:" + ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Writes one statement per patient group in the range intPrintRowStart to intPrintRowEnd,
    ''' spilling onto up to three continuation sheets. It always returns 0, and errors are shown
    ''' rather than raised.
    ''' </summary>
    Private Function Print_Seikyuusyo() As Integer
        Dim returnCode As Integer = 0

        Dim i As Integer = 0
        Dim intWPage As Integer = 0
        Dim intWRow As Integer = 0
        Dim j As Integer = 0     'データのセル行
        Dim k As Integer = 0
        Dim m As Integer = 0
        Dim intWDayDataMax As Integer = 0

        Try
            ' Set_Print_Data reassigns strWCode from the cell value before any comparison uses it.
            strWCode = frmMain.dgvData.Rows(0).Cells(0).ToString

            With CellReport1
                .FileName = Get_AppPath2() + "\" + "外来会計請求書" + ".xls"
                .Report.Start("外来会計請求書")
                .Report.File()

                For intWRow = intPrintRowStart To intPrintRowEnd
                    intWDayDataMax = Set_Print_Data(intWRow)

                    ' Skips the loop variable past the rows already consumed by this group, so
                    ' Next lands on the next patient's first row. Example: a group that starts at
                    ' row 5 with 3 records sets intWRow to 7, and the loop continues at 8.
                    intWRow = intWRow + intWDayDataMax - 1

                    .Page.Start("外来会計請求書", "1")
                    intWPage += 1

                    j = 1
                    'データをセルへ
                    For i = 1 To 17 '1枚目
                        ' Header fields 1 to 17 and subtotals 26 to 31 go only on the first sheet;
                        ' the ten strJihiName labels go to cells strPrintFormat(32) to (41).
                        .Cell(strPrintFormat(i)).Value = strPrintData(i)
                    Next
                    For i = 26 To 31
                        .Cell(strPrintFormat(i)).Value = strPrintData(i)
                    Next
                    For i = 1 To 10
                        .Cell(strPrintFormat(i + 31)).Value = strJihiName(i)
                    Next

                    ' Records are placed eight to a sheet: sheet 1 holds 1 to 8, sheet 2 holds 9
                    ' to 16, sheet 3 holds 17 to 24, and sheet 4 holds 25 onward. Example: 20
                    ' records fail the test for more than 24 but pass the test for more than 16,
                    ' giving sheets of 8, 8 and 4 records. The last two are labelled with the
                    ' suffixes " ２" and " ３".
                    If intWDayDataMax > 8 Then
                        '一枚目のセルへ
                        For i = 1 To 8
                            For j = 1 To 28
                                ' The first sheet is full here, so all eight columns are written.
                                .Cell(StrWDayPrintCell(i, j)).Value = StrWDayPrintData(i, j)
                            Next
                        Next

                        .Page.End()


                        .Page.Start("外来会計請求書", "1")

                        ' Continuation sheets write only field 9 with a sheet-number suffix, plus
                        ' the item labels. The other header and subtotal fields appear only on the
                        ' first sheet.
                        .Cell(strPrintFormat(9)).Value = strPrintData(9) + " ２"
                        'データをセルへ
                        For i = 1 To 10
                            .Cell(strPrintFormat(i + 31)).Value = strJihiName(i)
                        Next

                        If intWDayDataMax > 24 Then
                            '２枚目のセルへ
                            For i = 9 To 16
                                For j = 1 To 28
                                    ' Subtracting 8 maps records 9 to 16 onto column slots 1 to 8
                                    ' of this sheet.
                                    .Cell(StrWDayPrintCell(i - 8, j)).Value = StrWDayPrintData(i, j)
                                Next
                            Next

                            .Page.End()


                            .Page.Start("外来会計請求書", "1")

                            .Cell(strPrintFormat(9)).Value = strPrintData(9) + " ３"
                            'データをセルへ
                            For i = 1 To 10
                                .Cell(strPrintFormat(i + 31)).Value = strJihiName(i)
                            Next

                            '３枚目のセルへ
                            For i = 17 To 24
                                For j = 1 To 28
                                    ' Subtracting 16 maps records 17 to 24 onto slots 1 to 8.
                                    .Cell(StrWDayPrintCell(i - 16, j)).Value = StrWDayPrintData(i, j)
                                Next
                            Next

                            .Page.End()


                            .Page.Start("外来会計請求書", "1")

                            .Cell(strPrintFormat(9)).Value = strPrintData(9) + " ４"
                            'データをセルへ
                            For i = 1 To 10
                                .Cell(strPrintFormat(i + 31)).Value = strJihiName(i)
                            Next

                            '４枚目のセルへ

                            For i = 25 To intWDayDataMax
                                For j = 1 To 28
                                    ' Subtracting 24 maps records 25 onward onto slots starting at
                                    ' 1.
                                    .Cell(StrWDayPrintCell(i - 24, j)).Value = StrWDayPrintData(i, j)
                                Next
                            Next


                        ElseIf intWDayDataMax > 16 Then

                            '２枚目のセルへ
                            For i = 9 To 16
                                For j = 1 To 28
                                    .Cell(StrWDayPrintCell(i - 8, j)).Value = StrWDayPrintData(i, j)
                                Next
                            Next

                            .Page.End()


                            .Page.Start("外来会計請求書", "1")

                            .Cell(strPrintFormat(9)).Value = strPrintData(9) + " ３"
                            'データをセルへ
                            For i = 1 To 10
                                .Cell(strPrintFormat(i + 31)).Value = strJihiName(i)
                            Next

                            '３枚目のセルへ
                            For i = 17 To intWDayDataMax
                                For j = 1 To 28
                                    .Cell(StrWDayPrintCell(i - 16, j)).Value = StrWDayPrintData(i, j)
                                Next
                            Next

                        ElseIf intWDayDataMax <= 16 Then

                            '２枚目のセル
                            For i = 9 To intWDayDataMax
                                For j = 1 To 28
                                    .Cell(StrWDayPrintCell(i - 8, j)).Value = StrWDayPrintData(i, j)
                                Next
                            Next

                        End If

                    Else
                        '一枚目
                        For i = 1 To intWDayDataMax
                            For j = 1 To 28
                                ' For eight or fewer records, only the filled columns are written,
                                ' so stale entries from a larger earlier group are not printed.
                                .Cell(StrWDayPrintCell(i, j)).Value = StrWDayPrintData(i, j)
                            Next
                        Next

                    End If


                    ' Closes whichever sheet is still open: the first sheet, or the last
                    ' continuation sheet opened above.
                    .Page.End()
                    If intWRow > intPrintRowEnd Then
                        .Page.Start("外来会計請求書", "1")
                    End If


                Next

                .Report.End()
            End With
        Catch ex As Exception
            ' The error is shown, and Report.End is skipped for that run.
            MessageBox.Show(ex.Message)
            Exit Try
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Fills strPrintData and StrWDayPrintData for the patient whose first row is intWRow. It
    ''' extends over the following rows while the code in column 0 stays the same, and returns the
    ''' number of records taken.
    ''' </summary>
    Private Function Set_Print_Data(intWRow As Integer) As Integer

        Dim returncode As Integer = 0
        Dim i As Integer = 0
        Dim k As Integer = 0    '表示日付数
        Dim j As Integer = 0
        Dim strWSeikyuuEigouDate As String = ""  '請求営業日
        Dim strWNyuukinYoteiDate As String = ""  '入金予定日

        Dim intWShoukeiIryouHi As Integer = 0 '小計（医療費）
        Dim intWShoukeiChouzai As Integer = 0 '小計（調剤）
        Dim intWShoukeiYakuzaiTekiyou As Integer = 0 '小計（薬剤使用料）
        Dim intWShoukeiZaiAngou As Integer = 0 '小計（在宅算呈）
        Dim intWShoukeiMukenKeiyu As Integer = 0 '小計（無菌・経有）

        Try
            '項目クリア
            For i = 1 To 100
                strPrintData(i) = ""
            Next

            strPrintData(2) = Convert_Date_Wareki(frmMain.txtPrintDay.Value, 1) '発行年月日
            strPrintData(3) = strHospZip '医療機関郵便番号
            strPrintData(4) = strHospAdd '医療機関住所
            strPrintData(5) = strHospName '医療機関名称
            strPrintData(6) = strHospTel '医療機関電話番号
            strPrintData(10) = strTitle '件名
            strPrintData(15) = strKozaInfo '口座情報
            strPrintData(16) = strKouzaFurikaeAnnai '口座振替案内文
            strPrintData(17) = frmMain.txtComment.Text  '摘要

            With frmMain.dgvData
                ' Column 0 is the patient code used for grouping; columns 48 to 50 are the address
                ' lines, and column 1 is the requester name.
                strPrintData(1) = .Rows(intWRow).Cells(0).Value.ToString.Trim       '患者番号
                strPrintData(7) = .Rows(intWRow).Cells(48).Value.ToString.Trim      '郵便番号
                strPrintData(8) = .Rows(intWRow).Cells(49).Value.ToString.Trim      '住所１
                strPrintData(9) = .Rows(intWRow).Cells(50).Value.ToString.Trim      '住所２
                strPrintData(11) = .Rows(intWRow).Cells(1).Value.ToString.Trim      '依頼者名
                strWCode = .Rows(intWRow).Cells(0).Value.ToString.Trim
                strPrintData(12) = Convert_Date_Wareki(frmMain.txtSMonth.Value, 5) + " 診療分" '年月
                strPrintData(14) = .Rows(intWRow).Cells(7).Value.ToString.Trim      '医療機関担当者名
                ' Item mapping per record: item 1 is column 8, items 2 to 15 are columns 10 to 23,
                ' items 16 and 17 are columns 25 and 26, items 18 to 27 are columns 31 to 40, and
                ' item 28 is column 42. The remaining columns are not printed.
                StrWDayPrintData(1, 1) = .Rows(intWRow).Cells(8).Value.ToString       '対象数
                For i = 1 To 14
                    StrWDayPrintData(1, i + 1) = CStr(.Rows(intWRow).Cells(i + 9).FormattedValue)                     '該当項目
                Next
                StrWDayPrintData(1, 16) = CStr(.Rows(intWRow).Cells(25).FormattedValue)                     '該当項目(医療費)
                StrWDayPrintData(1, 17) = CStr(.Rows(intWRow).Cells(26).FormattedValue)                     '該当項目
                For i = 1 To 10
                    StrWDayPrintData(1, i + 17) = (.Rows(intWRow).Cells(i + 30).FormattedValue.ToString.Trim)                     '該当項目
                Next
                StrWDayPrintData(1, 28) = CStr(.Rows(intWRow).Cells(42).FormattedValue)                     '該当項目

                '合計計算
                intWShoukeiIryouHi = CInt(.Rows(intWRow).Cells(26).Value)                    '小計（医療費）
                ' The subtotals start from the first row's raw values, so a non-numeric cell
                ' raises an error and control goes to the handler below.
                intWShoukeiChouzai = CInt(.Rows(intWRow).Cells(42).Value)                    '小計（調剤）
                intWShoukeiYakuzaiTekiyou = CInt(.Rows(intWRow).Cells(44).Value)             '小計（薬剤使用料）
                intWShoukeiZaiAngou = CInt(.Rows(intWRow).Cells(45).Value)                   '小計（在宅算呈）
                intWShoukeiMukenKeiyu = CInt(.Rows(intWRow).Cells(43).Value)                 '小計（無菌・経有）

                ' The starting row counts as the first record.
                intWDayCount = 1

                ' The scan stops at the first row with a different code, so rows for one patient
                ' must be adjacent in the grid. The scan is bounded by the grid's row count, not
                ' by intPrintRowEnd, so a group can extend past the end of the print range.
                k = .Rows.Count - 1
                For j = intWRow + 1 To k '行数分

                    If strWCode = .Rows(j).Cells(0).Value.ToString.Trim Then
                        intWDayCount += 1
                        ' Each matching row becomes the next record and is mapped to the same
                        ' items as the first row.
                        StrWDayPrintData(intWDayCount, 1) = .Rows(j).Cells(8).Value.ToString       '対象数
                        For i = 1 To 14
                            StrWDayPrintData(intWDayCount, i + 1) = CStr(.Rows(j).Cells(i + 9).FormattedValue)                     '該当項目
                        Next
                        StrWDayPrintData(intWDayCount, 16) = CStr(.Rows(j).Cells(25).FormattedValue)                     '該当項目(医療費)
                        StrWDayPrintData(intWDayCount, 17) = CStr(.Rows(j).Cells(26).FormattedValue)                     '該当項目
                        For i = 1 To 10
                            StrWDayPrintData(intWDayCount, i + 17) = (.Rows(j).Cells(i + 30).FormattedValue.ToString.Trim)                     '該当項目
                        Next
                        StrWDayPrintData(intWDayCount, 28) = CStr(.Rows(j).Cells(42).FormattedValue)                     '該当項目

                        '合計計算
                        intWShoukeiIryouHi = CInt(intWShoukeiIryouHi + .Rows(j).Cells(26).Value)                     '小計（医療費）
                        intWShoukeiChouzai = CInt(intWShoukeiChouzai + .Rows(j).Cells(42).Value)                     '小計（調剤）
                        intWShoukeiYakuzaiTekiyou = CInt(intWShoukeiYakuzaiTekiyou + .Rows(j).Cells(44).Value)              '小計（薬剤使用料）
                        intWShoukeiZaiAngou = CInt(intWShoukeiZaiAngou + .Rows(j).Cells(45).Value)                    '小計（在宅算呈）
                        intWShoukeiMukenKeiyu = CInt(intWShoukeiMukenKeiyu + .Rows(j).Cells(43).Value)                  '小計（無菌・経有）

                    Else
                        Exit For
                    End If
                Next

            End With

            ' The billed total adds the medical, dispensing and drug-fee subtotals and subtracts
            ' the home-care subtotal; the sterile subtotal is printed separately but is not
            ' included. Example: 10000 + 2000 + 500 - 300 is formatted with "#,##0" as "12,200".
            strPrintData(13) = (intWShoukeiIryouHi + intWShoukeiChouzai + intWShoukeiYakuzaiTekiyou - intWShoukeiZaiAngou).ToString("#,##0") 'チェック用合計

            strPrintData(26) = intWShoukeiIryouHi.ToString("#,##0")                 '小計（医療費）
            strPrintData(27) = intWShoukeiChouzai.ToString("#,##0")                 '小計（調剤）
            strPrintData(28) = intWShoukeiYakuzaiTekiyou.ToString("#,##0")          '小計（薬剤使用料）
            strPrintData(29) = intWShoukeiZaiAngou.ToString("#,##0")                '小計（在宅算呈）
            ' This is the same formula as field 13, stored for the subtotal area.
            strPrintData(30) = (intWShoukeiIryouHi + intWShoukeiChouzai + intWShoukeiYakuzaiTekiyou - intWShoukeiZaiAngou).ToString("#,##0")  '小計（請求額）
            strPrintData(31) = intWShoukeiMukenKeiyu.ToString("#,##0")              '小計（無菌・経有）

            Return intWDayCount
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Returning 1 after an error makes the caller advance by a single row.
            Return 1
        End Try

    End Function

End Class
