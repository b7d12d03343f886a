' Reads rows of JISY07002 for a range of years and one prefecture, optionally narrowed to one
' insurer, and turns each row into fixed-width text fields in the shared two-dimensional array
' JISYFDW. The row counter OUTCNT and JISYFDW are not reset here, so rows from earlier calls stay
' and each new row is appended after them. The query keeps only insurers present in 保険者マスタ with
' J_FPD = 1 in 報告マスタ, and Refer2 fetches one more value from 保険者マスタ per row. Numbers become
' zero-padded strings with a leading sign character, and some are first scaled to drop decimals.
' The function returns True on success and otherwise rethrows the error wrapped with its own name.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


#Region "DJOY060017 DJOY060017 "
    ''' <summary>
    ''' DJOY060017 DJOY060017 
    ''' </summary>
    Public Function DJOY060017(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starting at Nothing lets the Finally block tell whether a reader was ever obtained, for
        ' example when ExecuteSql2 itself throws.
        Dim objRS As OdbcDataReader = Nothing
        Dim sql As String = ""
        ' Each column is aliased with a tb1_ prefix, and the loop below reads the values back by
        ' those aliases, so a renamed alias must be changed in both places.
        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.J400108 As tb1_J400108"
        sql += ", tb1.J404108 As tb1_J404108"
        sql += ", tb1.J404208 As tb1_J404208"
        sql += ", tb1.J404408 As tb1_J404408"
        sql += ", tb1.J404508 As tb1_J404508"
        sql += ", tb1.J404708 As tb1_J404708"
        sql += ", tb1.J404808 As tb1_J404808"
        sql += ", tb1.J400109 As tb1_J400109"
        sql += ", tb1.J404109 As tb1_J404109"
        sql += ", tb1.J404209 As tb1_J404209"
        sql += ", tb1.J404409 As tb1_J404409"
        sql += ", tb1.J404509 As tb1_J404509"
        sql += ", tb1.J404709 As tb1_J404709"
        sql += ", tb1.J404809 As tb1_J404809"
        sql += ", tb1.J4191 As tb1_J4191"
        sql += ", tb1.J4201 As tb1_J4201"
        sql += ", tb1.J4202 As tb1_J4202"
        sql += ", tb1.J4205 As tb1_J4205"
        sql += ", tb1.J4207 As tb1_J4207"
        sql += ", tb1.J4208 As tb1_J4208"
        sql += ", tb1.J4211 As tb1_J4211"
        sql += ", tb1.J4212 As tb1_J4212"
        sql += ", tb1.J4215 As tb1_J4215"
        sql += ", tb1.J4217 As tb1_J4217"
        sql += ", tb1.J4218 As tb1_J4218"
        sql += ", tb1.J4221 As tb1_J4221"
        sql += ", tb1.J5191 As tb1_J5191"
        sql += ", tb1.J5211 As tb1_J5211"
        sql += ", tb1.J5212 As tb1_J5212"
        sql += ", tb1.J5213 As tb1_J5213"
        sql += ", tb1.J5215 As tb1_J5215"
        sql += ", tb1.J5217 As tb1_J5217"
        sql += ", tb1.J5218 As tb1_J5218"
        sql += ", tb1.J5219 As tb1_J5219"
        sql += ", tb1.J5220 As tb1_J5220"
        ' Only the single table is read here, and its rows are filtered by the subqueries in the
        ' WHERE clause.
        sql += " from JISY07002 As tb1 "
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' An empty insurer number selects every insurer in the prefecture. Rows must exist in
            ' 保険者マスタ, have J_FPD = 1 in 報告マスタ, carry DIV 00, and not use codes 901 to 914. Year
            ' bounds are quoted with single quotes doubled, and the other numbers go through Val,
            ' so non-numeric text becomes 0.
            sql += " where  tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')   and   tb1.DIV=00"
        Else
            ' Same filter as the branch above, plus one insurer. HCD is compared as a number from
            ' Val, so "012" and "12" both match insurer 12, while the 901 to 914 exclusions are
            ' compared as quoted text.
            sql += " where  tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')   and   tb1.DIV=00 "
        End If
        DJOY060017 = False
        Try
            ' The reader returned here is the one that the Finally block disposes.
            objRS = dbj.ExecuteSql2(sql)
            ' With no matching rows nothing is appended and OUTCNT keeps its value.
            If objRS.HasRows Then
                ' Each reader row becomes one new column index of JISYFDW. The query has no ORDER
                ' BY, so output order is whatever the database returns.
                While objRS.Read()
                    ' Assigning the column to a Date converts it, so a NENDO that cannot become a
                    ' date throws here, before OUTCNT is raised, and the Catch wraps the error.
                    Dim 年度 As Date = objRS("tb1_NENDO")
                    ' The counter is raised before the array is grown, so the ReDim below always
                    ' makes room for the index about to be written.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so field numbers stay first
                    ' (0 to 200) and the row index is last. Row 0 is never filled; the first row
                    ' lands at OUTCNT + 1.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO must parse as a date. Only its two-digit year is written.
                    JISYFDW(0, OUTCNT) = Date.Parse(objRS("tb1_NENDO")).ToString("yy")
                    ' Prefecture code padded to two digits, for example 1 gives "01".
                    JISYFDW(1, OUTCNT) = Val(objRS("tb1_TCD")).ToString("00")
                    ' Insurer code padded to three digits, for example 5 gives "005".
                    JISYFDW(2, OUTCNT) = Val(objRS("tb1_HCD")).ToString("000")
                    ' Fixed record type for every row this method writes.
                    JISYFDW(3, OUTCNT) = "07"
                    ' This is the date of the run, not of the data, so output for the same rows
                    ' differs from day to day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The lookup matches on HCD and TCD, and writes a single digit. Val
                    ' turns an empty result into "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objRS("tb1_HCD") & " and TCD=" & objRS("tb1_TCD"))).ToString("0")
                    ' This field is always 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(CType(Chr(32), Char), 84)
                    ' Padded with spaces to 10, measured by LenB. Values already 10 or longer are
                    ' passed through unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(objRS("tb1_J400108")) < 10, objRS("tb1_J400108") & New String(CType(Chr(32), Char), 10 - LenB(objRS("tb1_J400108"))), objRS("tb1_J400108"))
                    ' Signed field of 13 characters: "0" for zero or positive, "-" for negative,
                    ' then the absolute value in 12 digits. Example: -1234 gives "-000000001234",
                    ' 56 gives "0000000000056".
                    JISYFDW(77, OUTCNT) = If(objRS("tb1_J404108") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J404108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J404108"))).ToString("000000000000"))
                    ' Same 13-character signed format as field 77. Every field from 77 to 106 in
                    ' this method uses it, except 79 and 85.
                    JISYFDW(78, OUTCNT) = If(objRS("tb1_J404208") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J404208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J404208"))).ToString("000000000000"))
                    ' Scaled by 100000, so five decimal places become whole digits: 1.23456 gives
                    ' "0000000123456". The first character is always "0".
                    JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(objRS("tb1_J404408") * 100000)).ToString("000000000000").ToString
                    ' This method writes fields 0 to 6, 47, 48, 67 to 69 and 77 to 106. All other
                    ' slots of a new row are left as Nothing.
                    JISYFDW(80, OUTCNT) = If(objRS("tb1_J404508") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J404508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J404508"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(objRS("tb1_J404708") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J404708"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J404708"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(objRS("tb1_J404808") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J404808"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J404808"))).ToString("000000000000"))
                    ' Field 48 is padded the same way as field 47, using the 09 column instead of
                    ' the 08 column.
                    JISYFDW(48, OUTCNT) = If(LenB(objRS("tb1_J400109")) < 10, objRS("tb1_J400109") & New String(CType(Chr(32), Char), 10 - LenB(objRS("tb1_J400109"))), objRS("tb1_J400109"))
                    ' Fields 83 to 88 repeat the layout of fields 77 to 82 for the columns ending
                    ' in 09.
                    JISYFDW(83, OUTCNT) = If(objRS("tb1_J404109") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J404109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J404109"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(objRS("tb1_J404209") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J404209"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J404209"))).ToString("000000000000"))
                    ' Scaled like field 79, and Math.Abs drops any sign. For example, -0.00001
                    ' becomes -1, then 1, then "0000000000001", the same text as +0.00001.
                    JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(objRS("tb1_J404409") * 100000)).ToString("000000000000").ToString
                    JISYFDW(86, OUTCNT) = If(objRS("tb1_J404509") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J404509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J404509"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(objRS("tb1_J404709") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J404709"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J404709"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(objRS("tb1_J404809") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J404809"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J404809"))).ToString("000000000000"))
                    ' From here through field 103, fields 89 to 103 follow the order of the
                    ' selected columns J4191 to J5212.
                    JISYFDW(89, OUTCNT) = If(objRS("tb1_J4191") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J4191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J4191"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(objRS("tb1_J4201") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J4201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J4201"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(objRS("tb1_J4202") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J4202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J4202"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(objRS("tb1_J4205") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J4205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J4205"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(objRS("tb1_J4207") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J4207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J4207"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(objRS("tb1_J4208") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J4208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J4208"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(objRS("tb1_J4211") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J4211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J4211"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(objRS("tb1_J4212") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J4212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J4212"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(objRS("tb1_J4215") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J4215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J4215"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(objRS("tb1_J4217") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J4217"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J4217"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(objRS("tb1_J4218") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J4218"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J4218"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(objRS("tb1_J4221") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J4221"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J4221"))).ToString("000000000000"))
                    ' The J5 columns use the same signed format as the J4 columns. J5213, J5218
                    ' and J5220 are the exceptions and go to fields 67 to 69 below.
                    JISYFDW(101, OUTCNT) = If(objRS("tb1_J5191") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J5191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J5191"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(objRS("tb1_J5211") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J5211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J5211"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(objRS("tb1_J5212") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J5212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J5212"))).ToString("000000000000"))
                    ' Scaled by 1000 into a 10-digit body, 11 characters with the sign. Example:
                    ' 12.345 gives "00000012345", -0.5 gives "-0000000500".
                    JISYFDW(67, OUTCNT) = If(objRS("tb1_J5213") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J5213") * 1000)).ToString("0000000000").ToString, "-" & Math.Abs(Decimal.Parse(objRS("tb1_J5213") * 1000)).ToString("0000000000").ToString)
                    ' Field numbers resume at 104 after the scaled J5213 value is written to field
                    ' 67.
                    JISYFDW(104, OUTCNT) = If(objRS("tb1_J5215") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J5215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J5215"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(objRS("tb1_J5217") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J5217"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J5217"))).ToString("000000000000"))
                    ' Field 68 uses the same ×1000 scaling and 11-character layout as field 67,
                    ' for example 2.5 gives "00000002500".
                    JISYFDW(68, OUTCNT) = If(objRS("tb1_J5218") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J5218") * 1000)).ToString("0000000000").ToString, "-" & Math.Abs(Decimal.Parse(objRS("tb1_J5218") * 1000)).ToString("0000000000").ToString)
                    ' Field 106 is the last signed 13-character field this method fills.
                    JISYFDW(106, OUTCNT) = If(objRS("tb1_J5219") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J5219"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objRS("tb1_J5219"))).ToString("000000000000"))
                    ' Field 69 uses the same ×1000 format as fields 67 and 68, for example -1.2
                    ' gives "-0000001200".
                    JISYFDW(69, OUTCNT) = If(objRS("tb1_J5220") >= 0, "0" & Math.Abs(Decimal.Parse(objRS("tb1_J5220") * 1000)).ToString("0000000000").ToString, "-" & Math.Abs(Decimal.Parse(objRS("tb1_J5220") * 1000)).ToString("0000000000").ToString)
                End While
            End If
        Catch ex As Exception
            ' The method name is prepended to the message and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY060017 " + ex.Message, ex)
        Finally
            ' The reader is disposed whether reading succeeds or throws.
            If objRS IsNot Nothing Then
                ' Disposing the reader here also covers the path where the Catch rethrows the
                ' wrapped error.
                objRS.Dispose()
            End If
        End Try
        ' Also reached when no rows match. A failure throws instead of returning False.
        DJOY060017 = True
    End Function
#End Region

End Class
