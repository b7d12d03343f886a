' Builds output rows in the shared JISYFDW array, one per matching JISY08F41 record with DIV=8,
' over a range of years for one prefecture code and optionally one insurer code. For each such
' record it runs two follow-up queries on the same year, TCD and HCD: one on JISY08F41 with DIV=9
' and one on JISY08F42. It then writes header fields and sign-plus-12-digit amounts into fixed
' slots of the new row. OUTCNT is the shared row counter and grows by one per record, and errors
' are rethrown with the method name added. Option Strict Off is what lets the Object-to-String and
' Object-to-Date assignments and the comparisons of strings with 0 below compile as late-bound
' conversions.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System.Data.Odbc
Imports System.Math
Imports System

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds go into a text BETWEEN comparison. The prefecture and insurer codes pass
    ''' through Val, so a non-numeric code becomes 0, and an empty insurer code selects every
    ''' insurer in the prefecture.
    ''' </summary>
    Public Function DJOY07041F02(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim sqlRd As OdbcDataReader = Nothing
        Dim sqlRd2 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        ' NENDO, TCD and HCD are selected a second time under the same aliases. Both copies hold
        ' the same column, so a read by alias gets the same value whichever copy is used.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0001 As tb1_J0001"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0014 As tb1_J0014"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0016 As tb1_J0016"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"

        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "
        strSQL += " from JISY08F41 As tb1 "
        ' Both branches require a matching row in 保険者マスタ and J_FPD=1 in 報告マスタ, and they drop HCD
        ' values '901' through '914' by text comparison. The branches differ only in the HCD
        ' filter.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Quotes in the year bounds are doubled before quoting. TCD is inserted unquoted as a
            ' number, so "13" becomes 13.
            strSQL += " where " _
             & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
            & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
            & "  and   tb1.DIV=8" _
            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
            & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' HCD is also inserted unquoted through Val, so "012" becomes 12.
            strSQL += " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
            & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
            & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
            & "   and   tb1.DIV=8" _
            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
            & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' The Catch always rethrows, so a caller gets either True or an exception, never False.
        DJOY07041F02 = False
        Try
            sqlRd = dbj.ExecuteSql2(strSQL)
            ' With no rows, nothing is appended and the method still returns True.
            If sqlRd.HasRows Then
                While sqlRd.Read()
                    ' NENDO is converted to Date so it can be reformatted with "yyyy/MM/dd" for
                    ' the equality tests below. In a .NET custom format, "/" is the current
                    ' culture's date separator.
                    Dim WK年度 As Date = sqlRd("tb1_NENDO")
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    '   件数取得                                                                  '
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    strSQL2 = ""
                    ' Companion row: same table and key, but DIV=1+8, i.e. 9. Its values feed W.
                    strSQL2 = "SELECT "
                    strSQL2 += "t1.J0001 As t1_J0001"
                    strSQL2 += ",t1.J0011 As t1_J0011"
                    strSQL2 += ",t1.J0012 As t1_J0012"
                    strSQL2 += ",t1.J0013 As t1_J0013"
                    strSQL2 += ",t1.J0014 As t1_J0014"
                    strSQL2 += ",t1.J0015 As t1_J0015"
                    strSQL2 += ",t1.J0016 As t1_J0016"
                    strSQL2 += ",t1.J0017 As t1_J0017"
                    strSQL2 += ",t1.J0018 As t1_J0018"
                    strSQL2 += ",t1.J0019 As t1_J0019"
                    strSQL2 += " FROM JISY08F41 As t1"
                    ' TCD and HCD come straight from the outer reader and are concatenated
                    ' unquoted.
                    strSQL2 += " WHERE " _
                       & " t1.NENDO='" & WK年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & sqlRd("tb1_TCD")
                    strSQL2 += " AND t1.HCD=" & sqlRd("tb1_HCD")
                    strSQL2 += " AND t1.DIV=1+8"
                    ' The reader left from the previous query or iteration is disposed before
                    ' being replaced, so at most one secondary reader is open alongside sqlRd.
                    If sqlRd2 IsNot Nothing Then sqlRd2.Dispose()
                    sqlRd2 = dbj.ExecuteSql2(strSQL2)
                    ' W holds the ten J00xx values and S the eight J15xx values. An amount
                    ' that is DBNull or missing stays "0".
                    Dim W(10) As String
                    For k As Integer = 0 To 9
                        If k Mod 10 <> 0 Then W(k) = "0"
                    Next
                    ' Only the first returned row is used. If none exists, W keeps the values set
                    ' by the loop above.
                    If sqlRd2.HasRows AndAlso sqlRd2.Read() Then
                        If Not (IsDBNull(sqlRd2("t1_J0001"))) Then W(0) = sqlRd2("t1_J0001")
                        If Not (IsDBNull(sqlRd2("t1_J0011"))) Then W(1) = sqlRd2("t1_J0011")
                        If Not (IsDBNull(sqlRd2("t1_J0012"))) Then W(2) = sqlRd2("t1_J0012")
                        If Not (IsDBNull(sqlRd2("t1_J0013"))) Then W(3) = sqlRd2("t1_J0013")
                        If Not (IsDBNull(sqlRd2("t1_J0014"))) Then W(4) = sqlRd2("t1_J0014")
                        If Not (IsDBNull(sqlRd2("t1_J0015"))) Then W(5) = sqlRd2("t1_J0015")
                        If Not (IsDBNull(sqlRd2("t1_J0016"))) Then W(6) = sqlRd2("t1_J0016")
                        If Not (IsDBNull(sqlRd2("t1_J0017"))) Then W(7) = sqlRd2("t1_J0017")
                        If Not (IsDBNull(sqlRd2("t1_J0018"))) Then W(8) = sqlRd2("t1_J0018")
                        If Not (IsDBNull(sqlRd2("t1_J0019"))) Then W(9) = sqlRd2("t1_J0019")
                    End If
                    strSQL2 = ""
                    ' JISY08F42 is queried without a DIV filter, and J1507 is not selected. S(6)
                    ' therefore holds J1508 and S(7) holds J1509.
                    strSQL2 = "SELECT "
                    strSQL2 += "t1.J1501 As t1_J1501"
                    strSQL2 += ",t1.J1502 As t1_J1502"
                    strSQL2 += ",t1.J1503 As t1_J1503"
                    strSQL2 += ",t1.J1504 As t1_J1504"
                    strSQL2 += ",t1.J1505 As t1_J1505"
                    strSQL2 += ",t1.J1506 As t1_J1506"
                    strSQL2 += ",t1.J1508 As t1_J1508"
                    strSQL2 += ",t1.J1509 As t1_J1509"
                    strSQL2 += " FROM JISY08F42 As t1"
                    strSQL2 += " WHERE " _
                       & " t1.NENDO='" & WK年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & sqlRd("tb1_TCD")
                    strSQL2 += " AND t1.HCD=" & sqlRd("tb1_HCD")
                    If sqlRd2 IsNot Nothing Then sqlRd2.Dispose()
                    sqlRd2 = dbj.ExecuteSql2(strSQL2)
                    ' Every S slot starts as "0", so a missing row or column formats as zero
                    ' below.
                    Dim S(8) As String
                    For k As Integer = 0 To 7
                        S(k) = "0"
                    Next
                    If sqlRd2.HasRows AndAlso sqlRd2.Read() Then
                        If Not (IsDBNull(sqlRd2("t1_J1501"))) Then S(0) = sqlRd2("t1_J1501")
                        If Not (IsDBNull(sqlRd2("t1_J1502"))) Then S(1) = sqlRd2("t1_J1502")
                        If Not (IsDBNull(sqlRd2("t1_J1503"))) Then S(2) = sqlRd2("t1_J1503")
                        If Not (IsDBNull(sqlRd2("t1_J1504"))) Then S(3) = sqlRd2("t1_J1504")
                        If Not (IsDBNull(sqlRd2("t1_J1505"))) Then S(4) = sqlRd2("t1_J1505")
                        If Not (IsDBNull(sqlRd2("t1_J1506"))) Then S(5) = sqlRd2("t1_J1506")
                        If Not (IsDBNull(sqlRd2("t1_J1508"))) Then S(6) = sqlRd2("t1_J1508")
                        If Not (IsDBNull(sqlRd2("t1_J1509"))) Then S(7) = sqlRd2("t1_J1509")
                    End If
                    Dim J0001 As String = W(0)
                    Dim J0011 As String = W(1)
                    Dim J0012 As String = W(2)
                    Dim J0013 As String = W(3)
                    Dim J0014 As String = W(4)
                    Dim J0015 As String = W(5)
                    Dim J0016 As String = W(6)
                    Dim J0017 As String = W(7)
                    Dim J0018 As String = W(8)
                    Dim J0019 As String = W(9)
                    Dim J1501 As String = S(0)    '件数
                    Dim J1502 As String = S(1)    '点数
                    Dim J1503 As String = S(2)
                    Dim J1504 As String = S(3)
                    Dim J1505 As String = S(4)
                    Dim J1506 As String = S(5)
                    Dim J1508 As String = S(6)
                    Dim J1509 As String = S(7)

                    ' OUTCNT is incremented before the resize, so the new row sits at the new
                    ' OUTCNT. ReDim Preserve may only change the last dimension, which is why the
                    ' row is the second index and each row has slots 0 to 200.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO: a date in 2023 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(sqlRd("tb1_NENDO")).ToString("yy")
                    ' TCD is padded to two digits (1 gives "01") and HCD to three (12 gives
                    ' "012").
                    JISYFDW(1, OUTCNT) = Val(sqlRd("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(sqlRd("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"
                    ' The date stamp is today's date, not data from the record: for example
                    ' "240315".
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Refer2 looks up DIV in 保険者マスタ for this HCD and TCD. Val turns a non-numeric
                    ' or empty result into 0, which is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & sqlRd("tb1_HCD") & " and TCD=" & sqlRd("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a blank filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' J0001 from the DIV=8 record is right-padded with spaces to a LenB length of
                    ' 10. Longer values are kept unchanged, so the width is not capped.
                    JISYFDW(47, OUTCNT) = If(LenB(sqlRd("tb1_J0001")) < 10, sqlRd("tb1_J0001") & New String(" ", 10 - LenB(sqlRd("tb1_J0001"))), sqlRd("tb1_J0001"))
                    ' Amount layout: a sign character ("0" for zero or positive, "-" for negative)
                    ' followed by 12 digits of the absolute value. Thus 1234 gives "0000000001234"
                    ' and -56 gives "-000000000056".
                    JISYFDW(77, OUTCNT) = If(sqlRd("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(sqlRd("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(sqlRd("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(sqlRd("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(sqlRd("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(sqlRd("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(sqlRd("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(sqlRd("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(sqlRd("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(sqlRd("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(sqlRd("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(sqlRd("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(sqlRd("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(sqlRd("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(sqlRd("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(sqlRd("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(sqlRd("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(sqlRd("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' survive as digits: 0.12345 gives "0000000012345".
                    JISYFDW(83, OUTCNT) = If(sqlRd("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(sqlRd("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(sqlRd("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(sqlRd("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(sqlRd("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(sqlRd("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(sqlRd("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(sqlRd("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(sqlRd("tb1_J0019"))).ToString("000000000000"))
                    ' Slots 48 and 86–94 repeat the same layout for the DIV=9 row, using the
                    ' strings from W.
                    JISYFDW(48, OUTCNT) = If(LenB(J0001) < 10, J0001 & New String(" ", 10 - LenB(J0001)), J0001)
                    ' J0011 is a string here. The comparison with 0 converts it to a number, so
                    ' the default "0" becomes "0000000000000".
                    JISYFDW(86, OUTCNT) = If(J0011 >= 0, "0" & Abs(Decimal.Parse(J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0011)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J0012 >= 0, "0" & Abs(Decimal.Parse(J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0012)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J0013 >= 0, "0" & Abs(Decimal.Parse(J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0013)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J0014 >= 0, "0" & Abs(Decimal.Parse(J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0014)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J0015 >= 0, "0" & Abs(Decimal.Parse(J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0015)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J0016 >= 0, "0" & Abs(Decimal.Parse(J0016)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0016)).ToString("000000000000"))
                    ' J0017 from the DIV=9 row is scaled by 100000, the same as slot 83.
                    JISYFDW(92, OUTCNT) = If(J0017 >= 0, "0" & Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(J0018 >= 0, "0" & Abs(Decimal.Parse(J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0018)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J0019 >= 0, "0" & Abs(Decimal.Parse(J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0019)).ToString("000000000000"))
                    ' Slots 95–102 carry the JISY08F42 values in S order: J1501–J1506, then J1508
                    ' and J1509.
                    JISYFDW(95, OUTCNT) = If(J1501 >= 0, "0" & Abs(Decimal.Parse(J1501)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J1501)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J1502 >= 0, "0" & Abs(Decimal.Parse(J1502)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J1502)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J1503 >= 0, "0" & Abs(Decimal.Parse(J1503)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J1503)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J1504 >= 0, "0" & Abs(Decimal.Parse(J1504)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J1504)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J1505 >= 0, "0" & Abs(Decimal.Parse(J1505)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J1505)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J1506 >= 0, "0" & Abs(Decimal.Parse(J1506)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J1506)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(J1508 >= 0, "0" & Abs(Decimal.Parse(J1508)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J1508)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J1509 >= 0, "0" & Abs(Decimal.Parse(J1509)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J1509)).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' The original exception is kept as the inner exception. Rows already appended and the
            ' raised OUTCNT remain in place.
            Throw New Exception("DJOY07041F02 " & ex.Message, ex)
        Finally
            ' The secondary reader is disposed first, then the outer reader, whether or not an
            ' error occurred.
            If sqlRd2 IsNot Nothing Then sqlRd2.Dispose()
            If Not sqlRd Is Nothing Then
                sqlRd.Dispose()
            End If
        End Try
        ' Reached only when every record has been read and formatted without an exception.
        DJOY07041F02 = True
    End Function
End Class
