''' <summary>
''' Helpers that cut and measure text in Shift_JIS bytes, where a full-width character takes two
''' bytes and a half-width one takes one, plus a character count by text elements. Each byte helper
''' encodes the whole string and decodes a byte slice; a slice that splits a two-byte character
''' decodes the cut byte through the encoding's fallback, and a range past either end throws. MidB
''' counts its start from 1.
''' </summary>
Module basVBString7
    'バイト文字列を取得（leftBに相当）
    Function GARROLIO_LeftB(ByVal stTarget As String, ByVal iByteSize As Integer) As String
        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim Buf() As Byte
        Buf = sjisEnc.GetBytes(stTarget)
        Return sjisEnc.GetString(Buf, 0, iByteSize)
    End Function
    'バイト文字列の根性を取得（LenBに相当）
    Function GARROLIO_LenB(ByVal stTarget As String) As Integer
        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim Buf() As Byte
        Buf = sjisEnc.GetBytes(stTarget)
        Return Buf.Length
    End Function
    '文字列の根性を取得（Lengthに相当）
    Function GARROLIO_Length(ByVal stTarget As String) As Integer
        Dim X As New System.Globalization.StringInfo(stTarget)
        Return X.LengthInTextElements
    End Function
    'バイト文字列を取得（MIDに相当）
    Function GARROLIO_MidB(ByVal stTarget As String, ByVal iStart As Integer, ByVal iByteSize As Integer) As String
        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim Buf() As Byte
        Buf = sjisEnc.GetBytes(stTarget)
        Return sjisEnc.GetString(Buf, iStart - 1, iByteSize)
    End Function
    'バイト文字列を取得（RightBに相当）
    Function GARROLIO_RightB(ByVal stTarget As String, ByVal iByteSize As Integer) As String
        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim Buf() As Byte
        Buf = sjisEnc.GetBytes(stTarget)
        Return sjisEnc.GetString(Buf, Buf.Length - iByteSize, iByteSize)
    End Function
End Module
