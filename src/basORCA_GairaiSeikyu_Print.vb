' Keeps the printing settings in public module-level fields and copies them to and from an INI
' file in the application folder, named after the running executable, with every key under the
' "Option" section. Get_Sys loads all settings, including the 100 print-format entries. Put_Sys
' writes back the text settings but not the formats; Put_Sys_Format saves those on its own.
' Put_Sys_Format_First resets the format table to a built-in layout and then saves it through
' Put_Sys_Format. Arrays here are used from index 1, so element 0 is never read or written, and
' until Get_Sys runs the array elements are Nothing.
Imports System.Text

Module basORCA_GairaiSeikyu_Print
    ''' <summary>
    ''' Declares 11 elements (0 to 10), but only 1 to 10 are used; element i is the value of key
    ''' "Jihi" &amp; i.
    ''' </summary>
    Public strJihiName(10) As String
    Public strNyukinKubun As String = ""
    Public strHospZip As String = ""
    Public strHospAdd As String = ""
    Public strHospName As String = ""
    Public strHospTel As String = ""
    Public strTitle As String = ""
    Public strKozaInfo As String = ""
    Public strKouzaFurikaeAnnai As String = ""
    Public strDefaultPrinterName As String = ""


    ''' <summary>
    ''' Always returns 0; the result of each profile read is stored in intRetCD but never examined,
    ''' so a missing file or key simply yields the default given for that key.
    ''' </summary>
    Public Function Get_Sys() As Integer
        Dim intRetCD As Integer
        Dim strKey As String
        Dim strDefault As String
        Dim strSectionName As String
        Dim strReturn As String
        Dim strIniFile As String
        Dim strPath As String
        Dim sb As New StringBuilder
        Dim strKey2 As String = ""
        Dim strDefault2 As String = ""

        ' The same builder is the output buffer for every read, with its capacity passed as the
        ' size, so each value is copied out with ToString straight after its call, before the next
        ' read reuses the buffer.
        sb.Capacity = 256

        strPath = basNetKyoutu7.Get_AppPath2
        ' The trailing backslash is added so the file name joins correctly: if the folder is
        ' "C:\Prog" and the executable name is "Seikyu", the file becomes "C:\Prog\Seikyu.ini".
        If strPath.EndsWith("\") = False Then
            strPath += "\"
        End If

        strIniFile = strPath + basNetKyoutu7.Get_AppExeName2 + ".ini"

        '自費
        For i As Integer = 1 To 10
            ' For i = 3 the key is "Jihi3", and its default when the key is absent is "自費3".
            strKey2 = "Jihi" & i.ToString
            strDefault2 = "自費" & i.ToString
            intRetCD = basNetKyoutu7.GetPrivateProfileString("Option", strKey2, strDefault2, sb, sb.Capacity, strIniFile)
            strJihiName(i) = sb.ToString
        Next
        '入金区分
        intRetCD = basNetKyoutu7.GetPrivateProfileString("Option", "NyukinKubun", "01", sb, sb.Capacity, strIniFile)
        strNyukinKubun = sb.ToString
        '郵便番号
        intRetCD = basNetKyoutu7.GetPrivateProfileString("Option", "HospZip", "", sb, sb.Capacity, strIniFile)
        strHospZip = sb.ToString
        '住所
        intRetCD = basNetKyoutu7.GetPrivateProfileString("Option", "HospAdd", "", sb, sb.Capacity, strIniFile)
        strHospAdd = sb.ToString
        '病院名
        intRetCD = basNetKyoutu7.GetPrivateProfileString("Option", "HospName", "", sb, sb.Capacity, strIniFile)
        strHospName = sb.ToString
        '病院TEL
        intRetCD = basNetKyoutu7.GetPrivateProfileString("Option", "HospTel", "", sb, sb.Capacity, strIniFile)
        strHospTel = sb.ToString
        'タイトル
        intRetCD = basNetKyoutu7.GetPrivateProfileString("Option", "Title", "", sb, sb.Capacity, strIniFile)
        strTitle = sb.ToString
        '口座情報
        intRetCD = basNetKyoutu7.GetPrivateProfileString("Option", "KozaInfo", "", sb, sb.Capacity, strIniFile)
        strKozaInfo = sb.ToString
        '振替案内
        intRetCD = basNetKyoutu7.GetPrivateProfileString("Option", "FurikaeAnnai", "", sb, sb.Capacity, strIniFile)
        strKouzaFurikaeAnnai = sb.ToString

        'プリンター
        intRetCD = basNetKyoutu7.GetPrivateProfileString("Option", "PrinterName", "", sb, sb.Capacity, strIniFile)
        strDefaultPrinterName = sb.ToString

        ' The number is padded to three digits: i = 7 reads "PrintFormat007" and i = 100 reads
        ' "PrintFormat100". Put_Sys_Format writes the same key names.
        For i As Integer = 1 To 100
            strKey2 = "PrintFormat" & i.ToString("000")
            intRetCD = basNetKyoutu7.GetPrivateProfileString("Option", strKey2, "", sb, sb.Capacity, strIniFile)
            strPrintFormat(i) = sb.ToString
        Next


        Return 0

    End Function
    ''' <summary>
    ''' Writes the same keys and path that Get_Sys reads, except the PrintFormat entries, so a
    ''' change to strPrintFormat is only saved through Put_Sys_Format. Always returns 0.
    ''' </summary>
    Public Function Put_Sys() As Integer
        Dim intRetCD As Integer
        Dim strIniFile As String
        Dim strPath As String
        Dim strKey2 As String = ""
        Dim strDefault2 As String = ""


        strPath = basNetKyoutu7.Get_AppPath2
        If strPath.EndsWith("\") = False Then
            strPath += "\"
        End If

        strIniFile = strPath + basNetKyoutu7.Get_AppExeName2 + ".ini"

        '自費
        For i As Integer = 1 To 10
            strKey2 = "Jihi" & i.ToString
            strDefault2 = "自費" & i.ToString
            intRetCD = basNetKyoutu7.WritePrivateProfileString("Option", strKey2, strJihiName(i), strIniFile)
        Next
        '入金区分
        intRetCD = basNetKyoutu7.WritePrivateProfileString("Option", "NyukinKubun", strNyukinKubun, strIniFile)
        '郵便番号
        intRetCD = basNetKyoutu7.WritePrivateProfileString("Option", "HospZip", strHospZip, strIniFile)
        '住所
        intRetCD = basNetKyoutu7.WritePrivateProfileString("Option", "HospAdd", strHospAdd, strIniFile)
        '病院名
        intRetCD = basNetKyoutu7.WritePrivateProfileString("Option", "HospName", strHospName, strIniFile)
        '病院TEL
        intRetCD = basNetKyoutu7.WritePrivateProfileString("Option", "HospTel", strHospTel, strIniFile)
        'タイトル
        intRetCD = basNetKyoutu7.WritePrivateProfileString("Option", "Title", strTitle, strIniFile)
        '口座情報
        intRetCD = basNetKyoutu7.WritePrivateProfileString("Option", "KozaInfo", strKozaInfo, strIniFile)

        '振替案内
        intRetCD = basNetKyoutu7.WritePrivateProfileString("Option", "FurikaeAnnai", strKouzaFurikaeAnnai, strIniFile)

        'プリンター
        intRetCD = basNetKyoutu7.WritePrivateProfileString("Option", "PrinterName", strDefaultPrinterName, strIniFile)


        Return 0

    End Function

    Public strPrintData(100) As String
    ''' <summary>
    ''' Declared after the functions that use it, which is allowed for module fields; indexes 1 to
    ''' 100 match the keys PrintFormat001 to PrintFormat100.
    ''' </summary>
    Public strPrintFormat(100) As String
    ''' <summary>
    ''' Writes all 100 format entries, empty ones included, so the file matches the array in full.
    ''' Every write result is ignored, and the function returns 0.
    ''' </summary>
    Public Function Put_Sys_Format() As Integer
        Dim intRetCD As Integer = 0
        Dim intRetCD2 As Integer = 0
        Dim strKey As String
        Dim strDefault As String
        Dim strSectionName As String
        Dim strReturn As String
        Dim strIniFile As String
        Dim strPath As String
        Dim sb As New StringBuilder
        Dim strKey2 As String = ""
        Dim strDefault2 As String = ""

        sb.Capacity = 256
        strPath = basNetKyoutu7.Get_AppPath2
        If strPath.EndsWith("\") = False Then
            strPath += "\"
        End If
        strIniFile = strPath + basNetKyoutu7.Get_AppExeName2 + ".ini"


        '印刷位置
        For i As Integer = 1 To 100
            strKey2 = "PrintFormat" & i.ToString("000")
            intRetCD = basNetKyoutu7.WritePrivateProfileString("Option", strKey2, strPrintFormat(i), strIniFile)
        Next



        Return 0

    End Function
    ''' <summary>
    ''' Loads a fixed default layout into entries 1 to 41 after clearing all 100, leaving 42 to 100
    ''' empty. It then returns whatever Put_Sys_Format returns.
    ''' </summary>
    Public Function Put_Sys_Format_First() As Integer
        Dim intRetCD As Integer = 0
        Dim intRetCD2 As Integer = 0
        Dim strKey As String
        Dim strDefault As String
        Dim strSectionName As String
        Dim strReturn As String
        Dim strIniFile As String
        Dim strPath As String


        '印刷位置
        For i As Integer = 1 To 100
            ' Clearing first ensures that entries not set below are saved as empty instead of
            ' keeping values left by an earlier Get_Sys.
            strPrintFormat(i) = ""
        Next
        strPrintFormat(1) = "AB1"
        strPrintFormat(2) = "AA2"
        strPrintFormat(3) = "S3"
        strPrintFormat(4) = "S4"
        strPrintFormat(5) = "S6"
        strPrintFormat(6) = "S8"
        strPrintFormat(7) = "C2"
        strPrintFormat(8) = "C4"
        strPrintFormat(9) = "C6"
        strPrintFormat(10) = "B10"
        strPrintFormat(11) = "F13"
        strPrintFormat(12) = "A16"
        strPrintFormat(13) = "F18"
        strPrintFormat(14) = "F21"
        strPrintFormat(15) = "U13"
        strPrintFormat(16) = "U18"
        strPrintFormat(17) = "C23"
        strPrintFormat(18) = "F27"
        strPrintFormat(19) = "J27"
        strPrintFormat(20) = "N27"
        strPrintFormat(21) = "R27"
        strPrintFormat(22) = "V27"
        strPrintFormat(23) = "Z27"
        strPrintFormat(24) = "AD27"
        strPrintFormat(25) = "AH27"
        strPrintFormat(26) = "A57"
        strPrintFormat(27) = "J57"
        strPrintFormat(28) = "S57"
        strPrintFormat(29) = "AB57"
        strPrintFormat(30) = "M59"
        strPrintFormat(31) = "AD59"
        strPrintFormat(32) = "A44"
        strPrintFormat(33) = "A45"
        strPrintFormat(34) = "A46"
        strPrintFormat(35) = "A47"
        strPrintFormat(36) = "A48"
        strPrintFormat(37) = "A49"
        strPrintFormat(38) = "A50"
        strPrintFormat(39) = "A51"
        strPrintFormat(40) = "A52"
        strPrintFormat(41) = "A53"

        strPrintFormat(42) = ""
        strPrintFormat(43) = ""
        strPrintFormat(44) = ""


        ' The defaults reach the INI file only through this call; until then they exist only in
        ' memory, and a later Get_Sys reads the saved values back.
        intRetCD = Put_Sys_Format()


        Return intRetCD

    End Function

    Public intPrintRowStart As Integer = 0
    Public intPrintRowEnd As Integer = 0
    Public intGetPatiendData As Integer = 0
End Module
