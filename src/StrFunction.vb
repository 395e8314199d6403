''' <summary>
''' 文字列処理
''' </summary>
Module StrFunction
    ''' <summary>
    ''' Shift_JIS のバイト数で Mid を行う。全角文字は２バイトとして数える。
    ''' </summary>
    Public Function MidB(ByVal Str As String, ByVal Start As Integer, ByVal Length As Integer) As String
        Dim Enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim Bytes() As Byte = Enc.GetBytes(Str)
        If Start > Bytes.Length Then Return ""
        ' Start is 1-based. A length running past the end is cut back, so with 5 bytes, Start 4
        ' and Length 10 give bytes 4 and 5.
        If Start - 1 + Length > Bytes.Length Then Length = Bytes.Length - Start + 1
        Return Enc.GetString(Bytes, Start - 1, Length)
    End Function
End Module
