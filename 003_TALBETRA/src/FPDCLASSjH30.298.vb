' Builds fixed-width output rows for the JIS survey data from table JISNC13, for a range of years
' and one prefecture, optionally narrowed to one insurer. The SQL text is assembled from the
' arguments and run through dbj.ExecuteSql2. Each returned row is written into a new column of the
' shared two-dimensional array JISYFDW. The shared counter OUTCNT is only ever increased here, so
' repeated calls keep appending after whatever rows earlier calls left in place.
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True whenever it returns at all, including when no rows match. Any failure is
    ''' rethrown as an exception instead of returning False.
    ''' </summary>
    Public Function DJON0C033(ByVal g開始年度 As String,
                         ByVal g終了年度 As String,
                         ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                         ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        'JIS調査票（①FD）出力データ作成処理
        '　引数　   年度・都道府県番号・保険者番号　

        Dim dr As OdbcDataReader = Nothing
        ' The column aliases in the query are the names the reading loop uses later, so a renamed
        ' alias must also be renamed where the row is read.
        Dim stSQL As String = ""

        stSQL = "Select "
        stSQL = stSQL + " tb1.NENDO As tb1_NENDO"
        stSQL = stSQL + ", tb1.TCD As tb1_TCD"
        stSQL = stSQL + ", tb1.HCD As tb1_HCD"

        ' Selects twenty-four amount columns, three for each of the eight groups 301 to 308. They
        ' map in order onto array slots 77 to 100.
        stSQL = stSQL + ", tb1.J3011 As tb1_J3011"
        stSQL = stSQL + ", tb1.J3012 As tb1_J3012"
        stSQL = stSQL + ", tb1.J3013 As tb1_J3013"
        stSQL = stSQL + ", tb1.J3021 As tb1_J3021"
        stSQL = stSQL + ", tb1.J3022 As tb1_J3022"
        stSQL = stSQL + ", tb1.J3023 As tb1_J3023"
        stSQL = stSQL + ", tb1.J3031 As tb1_J3031"
        stSQL = stSQL + ", tb1.J3032 As tb1_J3032"
        stSQL = stSQL + ", tb1.J3033 As tb1_J3033"
        stSQL = stSQL + ", tb1.J3041 As tb1_J3041"
        stSQL = stSQL + ", tb1.J3042 As tb1_J3042"
        stSQL = stSQL + ", tb1.J3043 As tb1_J3043"
        stSQL = stSQL + ", tb1.J3051 As tb1_J3051"
        stSQL = stSQL + ", tb1.J3052 As tb1_J3052"
        stSQL = stSQL + ", tb1.J3053 As tb1_J3053"
        stSQL = stSQL + ", tb1.J3061 As tb1_J3061"
        stSQL = stSQL + ", tb1.J3062 As tb1_J3062"
        stSQL = stSQL + ", tb1.J3063 As tb1_J3063"
        stSQL = stSQL + ", tb1.J3071 As tb1_J3071"
        stSQL = stSQL + ", tb1.J3072 As tb1_J3072"
        stSQL = stSQL + ", tb1.J3073 As tb1_J3073"
        stSQL = stSQL + ", tb1.J3081 As tb1_J3081"
        stSQL = stSQL + ", tb1.J3082 As tb1_J3082"
        stSQL = stSQL + ", tb1.J3083 As tb1_J3083"

        stSQL = stSQL + " from JISNC13 As tb1 "

        ' An empty insurer number selects every insurer in the prefecture. Any other value adds an
        ' HCD filter.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years are compared as quoted strings, with single quotes doubled. The prefecture
            ' number goes through Val, so "13" becomes 13 and non-numeric text becomes 0. Rows are
            ' kept only if the insurer exists in 保険者マスタ and its J_FPD flag in 報告マスタ is 1. HCD
            ' values 0, 888 and 999 are excluded.
            stSQL = stSQL + " where " _
                          & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'" _
                          & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                          & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                          & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                          & " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"

        Else
            ' Same as the branch above plus HCD equal to Val of the insurer number, so "012"
            ' matches HCD 12.
            stSQL = stSQL + " where " _
                          & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'" _
                          & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                          & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
                          & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                          & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                          & " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "
        End If
        Try
            DJON0C033 = False
            ' The reader stays open for the whole loop and is disposed in the Finally block.
            dr = dbj.ExecuteSql2(stSQL)

            If dr.HasRows = True Then
                Do While dr.Read()
                    Dim w月度 As Date = dr("tb1_NENDO")

                    ' OUTCNT is advanced before use, so column 0 of JISYFDW is never filled here
                    ' and the first row lands in column 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can grow only the last dimension, which is why rows are
                    ' columns and the field index stays fixed at 0 to 200. Slots this method does
                    ' not set stay Nothing in the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year column is parsed as a date and reduced to two digits, so a date in
                    ' 2023 gives "23".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' Zero-padded to fixed widths, so prefecture 1 becomes "01" and insurer 12
                    ' becomes "012".
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000")

                    ' Constant form code for this output.
                    JISYFDW(3, OUTCNT) = "03"
                    ' Stamped with the run date, not a value from the data.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' Looks up DIV for this insurer and prefecture through Refer2. Val turns an
                    ' empty result into 0, so the slot holds "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")
                    ' Fills slot 6 with 84 blanks as a filler field.
                    JISYFDW(6, OUTCNT) = New String(CChar(" "), 84)

                    ' Each amount becomes a 13-character field: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value padded to twelve
                    ' digits. For example, 56 gives "0000000000056" and -1234 gives
                    ' "-000000001234". A value with more than twelve integer digits produces a
                    ' longer string.
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J3011") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr("tb1_J3012") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr("tb1_J3013") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr("tb1_J3021") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3021"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr("tb1_J3022") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3022"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dr("tb1_J3023") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3023"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dr("tb1_J3031") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3031"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr("tb1_J3032") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3032"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dr("tb1_J3033") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3033"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(dr("tb1_J3041") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3041"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(dr("tb1_J3042") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3042"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(dr("tb1_J3043") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3043"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(dr("tb1_J3051") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3051"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(dr("tb1_J3052") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3052"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(dr("tb1_J3053") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3053"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(dr("tb1_J3061") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3061"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(dr("tb1_J3062") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3062"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(dr("tb1_J3063") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3063"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(dr("tb1_J3071") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3071"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(dr("tb1_J3072") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3072"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(dr("tb1_J3073") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3073"))).ToString("000000000000"))
                    ' The last group, J3081 to J3083, fills slots 98 to 100, which are the highest
                    ' slots this method writes.
                    JISYFDW(98, OUTCNT) = If(dr("tb1_J3081") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3081"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(dr("tb1_J3082") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3082"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(dr("tb1_J3083") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3083"))).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' Wraps any error, such as a database null or an unparsable value, with the method
            ' name prefixed and the original kept as the inner exception. Rows appended before the
            ' failure stay in JISYFDW and are counted in OUTCNT.
            Throw New Exception("DJON0C033 " & ex.Message, ex)

        Finally
            ' Runs on both success and failure, so the reader is released even when the wrapped
            ' exception propagates.
            If dr IsNot Nothing Then dr.Dispose()

        End Try
        ' Reached only when no exception was thrown, so the earlier assignment of False never
        ' becomes the returned value.
        DJON0C033 = True
    End Function
End Class
