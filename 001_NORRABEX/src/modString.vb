''' <summary>
''' 文字列関数：LenB は Shift_JIS のバイト数。Mid / Left / Right は VB の同名関数と同じで、日付などは文字列にして扱う。
''' </summary>
Public Module modString

    ''' <summary>Shift_JIS のバイト数（Nothing / DBNull は 0）</summary>
    Public Function LenB(ByVal v As Object) As Integer
        ' Nothing and DBNull are caught here and give 0, because CStr on DBNull would throw.
        If v Is Nothing OrElse IsDBNull(v) Then Return 0
        ' Code page 932 is Shift_JIS, so full-width characters count two bytes each: "aあ" gives 3,
        ' not 2.
        Return Encoding.GetEncoding(932).GetByteCount(CStr(v))
    End Function

    Public Function Mid(ByVal s As Object, ByVal start As Integer, Optional ByVal length As Integer = -1) As String
        ' A negative length, the default, means "to the end of the string", because Strings.Mid
        ' rejects a negative length.
        If length < 0 Then Return Strings.Mid(ToText(s), start)
        Return Strings.Mid(ToText(s), start, length)
    End Function

    Public Function Left(ByVal s As Object, ByVal length As Integer) As String
        Return Strings.Left(ToText(s), length)
    End Function

    Public Function Right(ByVal s As Object, ByVal length As Integer) As String
        Return Strings.Right(ToText(s), length)
    End Function

    ''' <summary>
    ''' Mid, Left and Right all pass their input through here, so Nothing and DBNull become ""
    ''' before slicing.
    ''' </summary>
    Private Function ToText(ByVal v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return CStr(v)
    End Function

End Module
