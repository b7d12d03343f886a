' Builds fixed-layout output records for form "04" from the JISY08F31A and JISY08F32A tables and
' appends them to the class-level JISYFDW array. An outer query picks DIV=17 rows for a year range
' and a prefecture, and optionally one insurer. For each such row, two follow-up queries fetch the
' DIV=18 row of JISY08F31A and the JISY08F32A row with the same year, prefecture and insurer. The
' outer row's values, the follow-up values and some header fields are formatted into one new
' record of JISYFDW, and OUTCNT counts the records. Records are added to whatever OUTCNT and
' JISYFDW already hold, and nothing here resets them.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matched row has been written. Any failure is rethrown with the
    ''' method name added in front, so False is never returned. The year arguments go into the SQL
    ''' as quoted strings with single quotes doubled. The prefecture and insurer numbers go through
    ''' Val, so a non-numeric value becomes 0.
    ''' </summary>
    Public Function DJOY07035F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '----------------
        'ｆｉｌｅ（高額合算）
        '----------------
        Dim myAdapter As OdbcDataReader
        ' Reused for both follow-up queries of every outer row; it is disposed before each reuse
        ' and again in Finally.
        Dim myAdapter2 As OdbcDataReader
        Dim strSQL As String
        Dim strSQL2 As String
        Dim bln As Boolean
        Dim dtHDATE As Date
        ' Holds the follow-up values as strings: slots 0–9 come from the DIV=18 JISY08F31A row and
        ' slots 10–17 from the JISY08F32A row.
        Dim JISY As String()

        bln = False
        ''rev 07.09.03
        strSQL = "Select  tb1.NENDO As tb1_NENDO" _
        & ", tb1.TCD As tb1_TCD" _
        & ", tb1.HCD As tb1_HCD" _
        & ", tb1.J0001 As tb1_J0001" _
        & ", tb1.J0011 As tb1_J0011" _
        & ", tb1.J0012 As tb1_J0012" _
        & ", tb1.J0013 As tb1_J0013" _
        & ", tb1.J0014 As tb1_J0014" _
        & ", tb1.J0015 As tb1_J0015" _
        & ", tb1.J0016 As tb1_J0016" _
        & ", tb1.J0017 As tb1_J0017" _
        & ", tb1.J0018 As tb1_J0018" _
        & ", tb1.J0019 As tb1_J0019" _
        & ", tb1.NENDO  As tb1_NENDO " _
        & ", tb1.TCD  As tb1_TCD " _
        & ", tb1.HCD  As tb1_HCD " _
        & " from JISY08F31A As tb1 "
        ' With an empty insurer number, every insurer in the prefecture that passes the filters is
        ' included. Both branches require a 保険者マスタ row for the same HCD and TCD, a 報告マスタ J_FPD of
        ' 1 for that pair, and an HCD outside 901–914. If the J_FPD subquery finds no row, it
        ' yields NULL, the comparison is not true, and the row is dropped.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL + " where  tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'  " _
            + " and   tb1.TCD=" + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
            + "  and   tb1.DIV=17" _
            + " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            + " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
            + " and   HCD=tb1.HCD)=1 " _
                + "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The insurer number is compared unquoted as a number, for example "012" becomes 12
            ' and gives "tb1.HCD=12".
            strSQL = strSQL + " where  tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'  " _
            + " and   tb1.TCD=" + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
            + "   and   tb1.HCD=" + Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
            + "   and   tb1.DIV=17" _
            + " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            + " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
            + " and   HCD=tb1.HCD)=1 " _
                + "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        Try


            ' The result is read forward once as an open reader; nothing is added when it has no
            ' rows.
            myAdapter = dbj.ExecuteSql2(strSQL)
            If myAdapter.HasRows = True Then
                Do Until myAdapter.Read = False
                    ' NENDO is converted to a Date here and formatted as yyyy/MM/dd in both
                    ' follow-up queries, so they match the outer row's year value.
                    dtHDATE = myAdapter("tb1_NENDO")

                    strSQL2 = ""
                    strSQL2 = strSQL2 + "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012" _
                    + ",t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015" _
                    + ",t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018" _
                    + ",t1.J0019 As t1_J0019" _
                    + " FROM JISY08F31A As t1"

                    ' DIV=1+17 evaluates to 18 in SQL, so this reads the DIV=18 row for the same
                    ' keys. TCD and HCD are appended exactly as the outer reader returns them.
                    strSQL2 = strSQL2 + " WHERE " _
                    + " t1.NENDO=" + "'" + dtHDATE.ToString("yyyy/MM/dd") + "' " _
                    + "AND t1.TCD=" & myAdapter("tb1_TCD") _
                    & " AND t1.HCD=" & myAdapter("tb1_HCD") _
                    & " AND t1.DIV=1+17"

                    ' Releases the previous row's reader before opening the next one on the same
                    ' variable.
                    If myAdapter2 IsNot Nothing Then myAdapter2.Dispose()
                    myAdapter2 = dbj.ExecuteSql2(strSQL2)
                    ' ReDim without Preserve recreates the array with 11 slots for each outer row,
                    ' so values from an earlier row do not carry over.
                    ReDim JISY(10)
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        JISY(k) = "0"
                    Next
                    ' Only the first matching row is used, and a NULL column keeps whatever the
                    ' slot already holds.
                    If myAdapter2.HasRows = True Then
                        myAdapter2.Read()
                        If IsDBNull(myAdapter2("t1_J0001")) = False Then JISY(0) = myAdapter2("t1_J0001")
                        If IsDBNull(myAdapter2("t1_J0011")) = False Then JISY(1) = myAdapter2("t1_J0011")
                        If IsDBNull(myAdapter2("t1_J0012")) = False Then JISY(2) = myAdapter2("t1_J0012")
                        If IsDBNull(myAdapter2("t1_J0013")) = False Then JISY(3) = myAdapter2("t1_J0013")
                        If IsDBNull(myAdapter2("t1_J0014")) = False Then JISY(4) = myAdapter2("t1_J0014")
                        If IsDBNull(myAdapter2("t1_J0015")) = False Then JISY(5) = myAdapter2("t1_J0015")
                        If IsDBNull(myAdapter2("t1_J0016")) = False Then JISY(6) = myAdapter2("t1_J0016")
                        If IsDBNull(myAdapter2("t1_J0017")) = False Then JISY(7) = myAdapter2("t1_J0017")
                        If IsDBNull(myAdapter2("t1_J0018")) = False Then JISY(8) = myAdapter2("t1_J0018")
                        If IsDBNull(myAdapter2("t1_J0019")) = False Then JISY(9) = myAdapter2("t1_J0019")
                    End If

                    strSQL2 = ""
                    strSQL2 = strSQL2 + "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503" _
                    + ",t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506" _
                    + ",t1.J2508 As t1_J2508,t1.J2509 As t1_J2509" _
                    + " FROM JISY08F32A As t1"

                    ' JISY08F32A is matched on year, prefecture and insurer only, with no DIV
                    ' filter.
                    strSQL2 = strSQL2 + " WHERE " _
                    + " t1.NENDO=" + "'" + dtHDATE.ToString("yyyy/MM/dd") + "' " _
                    + "AND t1.TCD=" & myAdapter("tb1_TCD") _
                    & " AND t1.HCD=" & myAdapter("tb1_HCD")

                    If myAdapter2 IsNot Nothing Then myAdapter2.Dispose()
                    myAdapter2 = dbj.ExecuteSql2(strSQL2)
                    ' Preserve keeps slots 0–9 and extends the array to 0–18; slots 10–17 are set
                    ' to "0" before the read.
                    ReDim Preserve JISY(18)
                    For k As Integer = 10 To 17
                        JISY(k) = "0"
                    Next
                    If myAdapter2.HasRows = True Then
                        myAdapter2.Read()
                        If IsDBNull(myAdapter2("t1_J2501")) = False Then JISY(10) = myAdapter2("t1_J2501")
                        If IsDBNull(myAdapter2("t1_J2502")) = False Then JISY(11) = myAdapter2("t1_J2502")
                        If IsDBNull(myAdapter2("t1_J2503")) = False Then JISY(12) = myAdapter2("t1_J2503")
                        If IsDBNull(myAdapter2("t1_J2504")) = False Then JISY(13) = myAdapter2("t1_J2504")
                        If IsDBNull(myAdapter2("t1_J2505")) = False Then JISY(14) = myAdapter2("t1_J2505")
                        If IsDBNull(myAdapter2("t1_J2506")) = False Then JISY(15) = myAdapter2("t1_J2506")
                        If IsDBNull(myAdapter2("t1_J2508")) = False Then JISY(16) = myAdapter2("t1_J2508")
                        If IsDBNull(myAdapter2("t1_J2509")) = False Then JISY(17) = myAdapter2("t1_J2509")
                    End If

                    ' Amount slots the second and third queries did not fill keep "0" and are
                    ' written as zero.
                    Dim a_J0001 As String = JISY(0)
                    Dim a_J0011 As String = JISY(1)
                    Dim a_J0012 As String = JISY(2)
                    Dim a_J0013 As String = JISY(3)
                    Dim a_J0014 As String = JISY(4)
                    Dim a_J0015 As String = JISY(5)
                    Dim a_J0016 As String = JISY(6)
                    Dim a_J0017 As String = JISY(7)
                    Dim a_J0018 As String = JISY(8)
                    Dim a_J0019 As String = JISY(9)

                    Dim a_J2501 As String = JISY(10)
                    Dim a_J2502 As String = JISY(11)
                    Dim a_J2503 As String = JISY(12)
                    Dim a_J2504 As String = JISY(13)
                    Dim a_J2505 As String = JISY(14)
                    Dim a_J2506 As String = JISY(15)
                    Dim a_J2508 As String = JISY(16)
                    Dim a_J2509 As String = JISY(17)

                    ' ReDim Preserve can grow only the last dimension, so each record is a column:
                    ' the first index (0–200) is the field and the second is the record number.
                    ' OUTCNT is incremented first, so when it starts at 0 the first record lands
                    ' in column 1.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year is parsed again from the outer reader and cut to its last two
                    ' digits. The prefecture number is padded to two digits, for example 7 becomes
                    ' "07".
                    JISYFDW(0, OUTCNT) = Date.Parse(myAdapter("tb1_NENDO")).ToString("yy") '年度 
                    JISYFDW(1, OUTCNT) = Val(myAdapter("tb1_TCD")).ToString("00") '都道府県番号 
                    ' The insurer number is padded to three digits, for example 12 becomes "012".
                    ' The creation date is always today's date, as yyMMdd.
                    JISYFDW(2, OUTCNT) = Val(myAdapter("tb1_HCD")).ToString("000") '保険者番号 
                    JISYFDW(3, OUTCNT) = "04" '様式番号
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Refer2 is given the table, the column and a condition built from the raw HCD
                    ' and TCD. Its result goes through Val and the "0" format, so it is not
                    ' padded, and non-numeric text becomes 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myAdapter("tb1_HCD") & " and TCD=" & myAdapter("tb1_TCD"))).ToString("0")

                    ' Field 6 is 84 spaces. Field 47 pads the outer J0001 with trailing spaces up
                    ' to width 10, as measured by modString.LenB. Longer values are kept whole.
                    JISYFDW(6, OUTCNT) = Space(84) 'スペース
                    'JISY
                    JISYFDW(47, OUTCNT) = If(modString.LenB(myAdapter("tb1_J0001")) < 10, myAdapter("tb1_J0001") & Space(10 - modString.LenB(myAdapter("tb1_J0001"))), myAdapter("tb1_J0001"))                 '高額・一般世帯名
                    ' Each amount field has 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) and the absolute value padded to 12 digits. For
                    ' example, 1234 becomes "0000000001234" and -1234 becomes "-000000001234".
                    ' With Option Strict Off, the comparison with 0 is late-bound, and values over
                    ' 12 digits give longer strings.
                    JISYFDW(77, OUTCNT) = If(myAdapter("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0011"))).ToString("000000000000"))                '基準額拳@他の世帯に基づき支給される金額
                    JISYFDW(78, OUTCNT) = If(myAdapter("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0012"))).ToString("000000000000"))                '基準額拳@申請に基づき支給される金額
                    JISYFDW(79, OUTCNT) = If(myAdapter("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0013"))).ToString("000000000000"))                '基準額拳@支給額
                    JISYFDW(80, OUTCNT) = If(myAdapter("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0014"))).ToString("000000000000"))                '現物提供額拳@一部負担金等のﾍ
                    JISYFDW(81, OUTCNT) = If(myAdapter("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0015"))).ToString("000000000000"))                '現物提供額拳@一部負担金等のﾍ
                    JISYFDW(82, OUTCNT) = If(myAdapter("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0016"))).ToString("000000000000"))                '基準額拳@算定額
                    ' J0017 is multiplied by 100000 before formatting. For example, 0.5 becomes
                    ' 50000 and then "0000000050000". Any fraction left after scaling is rounded
                    ' by the integer format.
                    JISYFDW(83, OUTCNT) = If(myAdapter("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0017") * 100000)).ToString("000000000000"))                '基準額拳@決定額
                    JISYFDW(84, OUTCNT) = If(myAdapter("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0018"))).ToString("000000000000"))                '基準額拳@控除額
                    JISYFDW(85, OUTCNT) = If(myAdapter("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myAdapter("tb1_J0019"))).ToString("000000000000"))                '基準額拳@支給額

                    'JISY2
                    JISYFDW(48, OUTCNT) = If(modString.LenB(a_J0001) < 10, a_J0001 & Space(10 - modString.LenB(a_J0001)), a_J0001)                 '高額・一般世帯名
                    ' Fields 86–94 repeat the layout of 77–85 using the DIV=18 follow-up values,
                    ' and field 48 pads that row's J0001 like field 47. The string slots are
                    ' converted to numbers for the comparison and for Decimal.Parse, so a "0" slot
                    ' gives "0000000000000".
                    JISYFDW(86, OUTCNT) = If(a_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(a_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J0011)).ToString("000000000000"))                '基準額拳@他の世帯に基づき支給される金額
                    JISYFDW(87, OUTCNT) = If(a_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(a_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J0012)).ToString("000000000000"))                '基準額拳@申請に基づき支給される金額
                    JISYFDW(88, OUTCNT) = If(a_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(a_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J0013)).ToString("000000000000"))                '基準額拳@支給額
                    JISYFDW(89, OUTCNT) = If(a_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(a_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J0014)).ToString("000000000000"))                '現物提供額拳@一部負担金等のﾍ
                    JISYFDW(90, OUTCNT) = If(a_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(a_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J0015)).ToString("000000000000"))                '現物提供額拳@一部負担金等のﾍ
                    JISYFDW(91, OUTCNT) = If(a_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(a_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J0016)).ToString("000000000000"))                '基準額拳@算定額
                    ' Scaled by 100000 the same way as field 83.
                    JISYFDW(92, OUTCNT) = If(a_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(a_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J0017 * 100000)).ToString("000000000000"))                '基準額拳@決定額
                    JISYFDW(93, OUTCNT) = If(a_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(a_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J0018)).ToString("000000000000"))                '基準額拳@控除額
                    JISYFDW(94, OUTCNT) = If(a_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(a_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J0019)).ToString("000000000000"))                '基準額拳@支給額

                    'JISY3
                    JISYFDW(95, OUTCNT) = If(a_J2501 >= 0, "0" & Math.Abs(Decimal.Parse(a_J2501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J2501)).ToString("000000000000"))
                    ' Fields 95–102 hold the JISY08F32A values in the same signed 13-character
                    ' format, with no scaling.
                    JISYFDW(96, OUTCNT) = If(a_J2502 >= 0, "0" & Math.Abs(Decimal.Parse(a_J2502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J2502)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(a_J2503 >= 0, "0" & Math.Abs(Decimal.Parse(a_J2503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J2503)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(a_J2504 >= 0, "0" & Math.Abs(Decimal.Parse(a_J2504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J2504)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(a_J2505 >= 0, "0" & Math.Abs(Decimal.Parse(a_J2505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J2505)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(a_J2506 >= 0, "0" & Math.Abs(Decimal.Parse(a_J2506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J2506)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(a_J2508 >= 0, "0" & Math.Abs(Decimal.Parse(a_J2508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J2508)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(a_J2509 >= 0, "0" & Math.Abs(Decimal.Parse(a_J2509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a_J2509)).ToString("000000000000"))

                Loop
            End If
            '------------------------------

            '----------------------------------------------------------------------------------
        Catch ex As Exception
            ' Adds the method name in front of the message and keeps the original as the inner
            ' exception. The Finally block still runs before the exception leaves.
            Throw New Exception("DJOY07035F04 " & ex.Message, ex)
        Finally
            ' Disposes both readers on every exit path, including after a partial loop that ended
            ' in an exception.
            If myAdapter2 IsNot Nothing Then myAdapter2.Dispose()
            If myAdapter IsNot Nothing Then myAdapter.Dispose()
        End Try
        '-'------------------------------------

        bln = True
        ' Reached only when the whole loop completed without an exception.
        Return bln
    End Function
End Class
