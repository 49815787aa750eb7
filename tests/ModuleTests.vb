Imports System.Text
Imports ORCA_GairaiSeikyu_Print.basNetKyoutu7
Imports ORCA_GairaiSeikyu_Print.basORCA_API7

''' <summary>The rules that the jobs rest on: the INI file, the XML reading, the Japanese era, CSV.</summary>
Public Class ModuleTests

    <Fact>
    Public Sub IniReadsDefaultsAndWriteCreatesOrReplacesKeysInTheirSection()
        ' The temp file is shared by every run, so it is deleted first; otherwise the default read
        ' would not be tested, and old keys and sections would stay in the file.
        Dim strFile = Path.Combine(Path.GetTempPath(), "module-test.ini")
        File.Delete(strFile)
        Dim sb As New StringBuilder(256)
        ' The return value is the number of characters copied. The file is missing, so the default
        ' "01" comes back and the count is 2.
        Assert.Equal(2, GetPrivateProfileString("Option", "NyukinKubun", "01", sb, sb.Capacity, strFile))
        Assert.Equal("01", sb.ToString)
        WritePrivateProfileString("Option", "Jihi1", "文書料", strFile)
        WritePrivateProfileString("ORCA", "Host", "orca.example", strFile)
        WritePrivateProfileString("Option", "Jihi2", "診断書料", strFile)
        ' Section and key names match without regard to case: this write replaces the existing
        ' Jihi1 line in its place and keeps the first spelling of both names.
        WritePrivateProfileString("option", "JIHI1", "証明書料", strFile)
        ' The file is Shift_JIS. Sections appear in the order they were first written. Jihi2 joins
        ' the [Option] section even though [ORCA] was written between the two Option writes.
        Assert.Equal({"[Option]", "Jihi1=証明書料", "Jihi2=診断書料", "[ORCA]", "Host=orca.example"}, File.ReadAllLines(strFile, Encoding.GetEncoding("Shift_JIS")))
        ' A buffer size of 3 leaves room for two characters and the terminator, so the default
        ' "none" is cut to "no".
        GetPrivateProfileString("ORCA", "Jihi1", "none", sb, 3, strFile)
        Assert.Equal("no", sb.ToString)
    End Sub

    <Fact>
    Public Sub XmlValueIsTheFirstElementOfExactlyThatName()
        ' Receipt_Code and WholeName_inKana come before Code and WholeName, so a search that took
        ' a longer name holding the asked one would return the wrong value.
        Dim strXML = "<Receipt_Code type=""string"">10</Receipt_Code><WholeName_inKana type=""string"">サトウ</WholeName_inKana>" &
                     "<Code type=""string"">01</Code><WholeName type=""string"">佐藤</WholeName>" &
                     "<Contact_Information type=""record""><WholeName type=""string"">田中</WholeName></Contact_Information>"
        ' A missing element gives an empty string. The StartAdd variant starts searching at the
        ' given index, so it finds the WholeName nested in Contact_Information and not the first
        ' one.
        Assert.Equal({"01", "佐藤", "", "田中"}, {Get_XML_Key_Value(strXML, "Code"), Get_XML_Key_Value(strXML, "WholeName"),
                     Get_XML_Key_Value(strXML, "Ic_Code"), Get_XML_Key_Value_StartAdd(strXML, "WholeName", strXML.IndexOf("<Contact_Information"))})
    End Sub

    <Fact>
    Public Sub WarekiChangesEraOnItsFirstDay()
        ' Format 1 gives the era name with 年月日, 3 gives the era letter with two-digit fields, and
        ' 5 gives era, year and month only. The first year of an era is written as 1. Reiwa begins
        ' on 2019-05-01 and Heisei on 1989-01-08.
        Assert.Equal({"平成31年4月30日", "令和1年5月1日", "H31.04.30", "R01.05.01", "令和8年11月", "S64.01.07", "H01.01.08"},
                     {Convert_Date_Wareki(#4/30/2019#, 1), Convert_Date_Wareki(#5/1/2019#, 1), Convert_Date_Wareki(#4/30/2019#, 3),
                      Convert_Date_Wareki(#5/1/2019#, 3), Convert_Date_Wareki(#11/30/2026#, 5), Convert_Date_Wareki(#1/7/1989#, 3), Convert_Date_Wareki(#1/8/1989#, 3)})
    End Sub

    <Fact>
    Public Sub CsvQuotesFieldsThatNeedItAndFailsWithMinusOne()
        ' Without this the grid's empty new-row line would also be written as a data row.
        Dim dgv As New DataGridView With {.AllowUserToAddRows = False}
        dgv.Columns.Add("c1", "患者名")
        dgv.Columns.Add("c2", "住所")
        dgv.Rows.Add("佐藤 ""一郎""", "東京都,港区")
        ' A Nothing cell and an empty cell both become empty fields, so this row is written as a
        ' lone comma.
        dgv.Rows.Add(Nothing, "")
        Dim strFile = Path.Combine(Path.GetTempPath(), "module-test.csv")
        Assert.Equal(0, DGV2CSV(dgv, strFile))
        ' The first line holds the column header texts. Fields with a quote or a comma are quoted,
        ' and inner quotes are doubled.
        Assert.Equal({"患者名,住所", """佐藤 """"一郎"""""",""東京都,港区""", ","}, File.ReadAllLines(strFile, Encoding.GetEncoding("Shift_JIS")))
        ' strFile is now a file, so a path below it cannot be created; the test expects -1 here,
        ' not an exception.
        Assert.Equal(-1, DGV2CSV(dgv, Path.Combine(strFile, "x.csv")))
        ' Empty and blank-only text both become "0"; other text comes back unchanged.
        Assert.Equal({"0", "0", "12"}, {Space2Zero(""), Space2Zero("  "), Space2Zero("12")})
    End Sub
End Class
