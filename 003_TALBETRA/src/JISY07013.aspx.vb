' Builds output records in the shared two-dimensional string buffer JISYFDW from the DIV=15 rows
' of JISY08F121 that match a year range, a prefecture and, optionally, one insurer. The outer
' query selects those rows. For each row, two more queries keyed on the row's NENDO, TCD and HCD
' run one after the other. One is a 15-way self-join that collects J0161 for DIV 01 to 15, and the
' other reads nine columns of JISY08F122. Each row then grows JISYFDW by one record at index
' OUTCNT and fills header fields and signed 13-character amounts. Two private helpers check or
' escape caller text before it is joined into SQL.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one output record to JISYFDW for each DIV=15 row of JISY08F121 in the year range and
    ''' prefecture. It returns True when no exception escapes. Any failure is rethrown with the
    ''' method name prefixed.
    ''' </summary>
    Function DJOY07011F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' dr1 holds the outer result for the whole loop. dr2 is reused for both per-row queries
        ' and disposed before each reuse. Both start as Nothing so the Finally block can tell
        ' whether they were ever opened.
        Dim dr1 As OdbcDataReader = Nothing
        Dim dr2 As OdbcDataReader = Nothing
        ' SQLtxt holds the outer query and is built once. SQLw is rebuilt from empty for each of
        ' the two per-row queries.
        Dim SQLtxt As String = ""
        Dim SQLw As String = ""

        '-- 20140430 国1対応
        SQLtxt = "Select "
        ' The aliased names (tb1_NENDO and so on) are the keys the loop reads back through dr1, so
        ' renaming an alias here means changing every dr1(...) lookup that uses it.
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ", tb1.TCD As tb1_TCD"
        SQLtxt = SQLtxt & ", tb1.HCD As tb1_HCD"
        SQLtxt = SQLtxt & ", tb1.J0001 As tb1_J0001"
        SQLtxt = SQLtxt & ", tb1.J0011 As tb1_J0011"
        SQLtxt = SQLtxt & ", tb1.J0012 As tb1_J0012"
        SQLtxt = SQLtxt & ", tb1.J0013 As tb1_J0013"
        SQLtxt = SQLtxt & ", tb1.J0014 As tb1_J0014"
        SQLtxt = SQLtxt & ", tb1.J0015 As tb1_J0015"
        SQLtxt = SQLtxt & ", tb1.J0016 As tb1_J0016"
        SQLtxt = SQLtxt & ", tb1.J0017 As tb1_J0017"
        SQLtxt = SQLtxt & ", tb1.J0018 As tb1_J0018"
        SQLtxt = SQLtxt & ", tb1.J0019 As tb1_J0019"

        SQLtxt = SQLtxt & ", tb1.NENDO  As tb1_NENDO "
        SQLtxt = SQLtxt & ", tb1.TCD  As tb1_TCD "
        SQLtxt = SQLtxt & ", tb1.HCD  As tb1_HCD "

        ' The WHERE clause is appended in one of the two branches below, and each branch starts
        ' with " where ".
        SQLtxt = SQLtxt & " from JISY08F121 As tb1 "

        ' An empty insurer number selects every insurer in the prefecture. Both branches keep only
        ' insurers found in 保険者マスタ whose 報告マスタ J_FPD is 1, and they skip codes 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Both year bounds are escaped and quoted as text. The prefecture is checked as an
            ' integer and inserted unquoted. A bad prefecture makes ToSqlNumberLiteral3 throw
            ' here, before the Try, so it reaches the caller as its own ArgumentException rather
            ' than the wrapped exception built in the Catch.
            SQLtxt = SQLtxt & " where " & _
                      " tb1.NENDO between '" & ToSqlTextLiteral2(g開始年度) & "' and '" & ToSqlTextLiteral2(g終了年度) & "' " & _
                      "  and " & _
                    "  tb1.TCD=" & ToSqlNumberLiteral3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                    "  and " & _
                    "  tb1.DIV=15" & _
                    " and " & _
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
                    " tb1.HCD" & _
                    " and " & _
                    "TCD=tb1.TCD)" & _
                    "  and " & _
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                        " and   HCD=tb1.HCD)=1 and " & _
               " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The insurer number must be an integer string, or ToSqlNumberLiteral throws before
            ' any query runs.
            SQLtxt = SQLtxt & " where " & _
                      " tb1.NENDO between '" & ToSqlTextLiteral2(g開始年度) & "' and '" & ToSqlTextLiteral2(g終了年度) & "' " & _
                      "  and " & _
                      "  tb1.TCD=" & ToSqlNumberLiteral3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                      "  and " & _
                      "  tb1.HCD=" & ToSqlNumberLiteral3(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & _
                    "  and " & _
                    "  tb1.DIV=15" & _
                    " and " & _
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
                    " tb1.HCD" & _
                    " and " & _
                    "TCD=tb1.TCD)" & _
                    "  and " & _
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                        " and   HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The Catch always rethrows, so a caller sees either True or an exception. This False only
        ' holds while the method is running.
        DJOY07011F03 = False

        ' Only query execution, row reading and record formatting are inside the Try. SQL building
        ' above runs unguarded.
        Try
            ' When the outer query returns no rows, nothing is appended, OUTCNT is unchanged, and
            ' the method still returns True.
            dr1 = dbj.ExecuteSql2(SQLtxt)
            If dr1.HasRows = True Then
                ' Each outer row produces exactly one record, even when both per-row queries find
                ' nothing, in which case items 15 to 38 are all zero.
                While dr1.Read = True
                    ' NENDO is a date. It is written back as yyyy/MM/dd for the per-row queries.
                    ' "/" in a custom format becomes the current culture's date separator.
                    Dim 年度 As DateTime = dr1("tb1_NENDO")
                    ' SQLw is cleared so text from the previous row's second query does not carry
                    ' over.
                    SQLw = ""
                    ' This self-join needs all 15 DIV rows (01 to 15) for the same year,
                    ' prefecture and insurer. If even one is missing, it returns no row and every
                    ' item 15 to 29 stays "0".
                    SQLw = SQLw & "SELECT t1.J0161 As t1_J0161,t2.J0161 As t2_J0161,t3.J0161 As t3_J0161,t4.J0161 As t4_J0161,t5.J0161 As t5_J0161,t6.J0161 As t6_J0161,t7.J0161 As t7_J0161,t8.J0161 As t8_J0161,t9.J0161 As t9_J0161,t10.J0161 As t10_J0161,t11.J0161 As t11_J0161,t12.J0161 As t12_J0161,t13.J0161 As t13_J0161,t14.J0161 As t14_J0161,t15.J0161 As t15_J0161"
                    ' The same table appears 15 times, once per DIV value. The WHERE clause below
                    ' reduces this cross product to one row per DIV.
                    SQLw = SQLw & " FROM JISY08F121 As t1,JISY08F121 As t2,JISY08F121 As t3,JISY08F121 As t4,JISY08F121 As t5,JISY08F121 As t6,JISY08F121 As t7,JISY08F121 As t8,JISY08F121 As t9,JISY08F121 As t10,JISY08F121 As t11,JISY08F121 As t12,JISY08F121 As t13,JISY08F121 As t14,JISY08F121 As t15"
                    ' Every alias is tied to t1 on NENDO, TCD and HCD, so all 15 J0161 values come
                    ' from the same year, prefecture and insurer. The string ends with AND so the
                    ' key filter follows directly.
                    SQLw = SQLw & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.NENDO = t7.NENDO AND t1.TCD   = t7.TCD AND t1.HCD   = t7.HCD AND t1.NENDO = t8.NENDO AND t1.TCD   = t8.TCD AND t1.HCD   = t8.HCD AND t1.NENDO = t9.NENDO AND t1.TCD   = t9.TCD AND t1.HCD   = t9.HCD AND t1.NENDO = t10.NENDO AND t1.TCD   = t10.TCD AND t1.HCD   = t10.HCD AND t1.NENDO = t11.NENDO AND t1.TCD   = t11.TCD AND t1.HCD   = t11.HCD AND t1.NENDO = t12.NENDO AND t1.TCD   = t12.TCD AND t1.HCD   = t12.HCD AND t1.NENDO = t13.NENDO AND t1.TCD   = t13.TCD AND t1.HCD   = t13.HCD AND t1.NENDO = t14.NENDO AND t1.TCD   = t14.TCD AND t1.HCD   = t14.HCD AND t1.NENDO = t15.NENDO AND t1.TCD   = t15.TCD AND t1.HCD   = t15.HCD AND "
                    ' NENDO is quoted as yyyy/MM/dd text. TCD and HCD are taken from the outer row
                    ' and inserted unquoted, as numbers.
                    SQLw = SQLw & " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & dr1("tb1_TCD") & " AND t1.HCD=" & dr1("tb1_HCD")
                    ' DIV=01 and the other padded literals compare as the numbers 1 to 9. If a DIV
                    ' occurs more than once for the key, the join returns several rows, but only
                    ' the first is read below.
                    SQLw = SQLw & " AND t1.DIV=01 AND t2.DIV=02 AND t3.DIV=03 AND t4.DIV=04 AND t5.DIV=05 AND t6.DIV=06 AND t7.DIV=07 AND t8.DIV=08 AND t9.DIV=09 AND t10.DIV=10 AND t11.DIV=11 AND t12.DIV=12 AND t13.DIV=13 AND t14.DIV=14 AND t15.DIV=15"
                    ' On the first pass dr2 is still Nothing. On later passes it still holds the
                    ' previous row's JISY08F122 reader, which must be closed before reassignment.
                    If Not (dr2 Is Nothing) Then
                        dr2.Dispose()
                    End If
                    dr2 = dbj.ExecuteSql2(SQLw)
                    ' Sixteen slots, of which 0 to 14 are used; slot k holds J0161 of DIV k+1. A
                    ' null column leaves its slot at "0".
                    Dim t1(15) As String
                    ' Each slot starts at "0", so a missing row or a null column is written later
                    ' as zero instead of Nothing.
                    For k As Integer = 0 To 14
                        t1(k) = "0"
                    Next
                    ' Only the first row is consumed. HasRows False or a failed Read leaves all 15
                    ' slots at "0".
                    If dr2.HasRows = True AndAlso dr2.Read() Then
                        ' The column value is converted to String implicitly, so a numeric value
                        ' becomes its text form, and that text is parsed back with Decimal.Parse
                        ' when the record is formatted.
                        If IsDBNull(dr2("t1_J0161")) = False Then t1(0) = dr2("t1_J0161")
                        If IsDBNull(dr2("t2_J0161")) = False Then t1(1) = dr2("t2_J0161")
                        If IsDBNull(dr2("t3_J0161")) = False Then t1(2) = dr2("t3_J0161")
                        If IsDBNull(dr2("t4_J0161")) = False Then t1(3) = dr2("t4_J0161")
                        If IsDBNull(dr2("t5_J0161")) = False Then t1(4) = dr2("t5_J0161")
                        If IsDBNull(dr2("t6_J0161")) = False Then t1(5) = dr2("t6_J0161")
                        If IsDBNull(dr2("t7_J0161")) = False Then t1(6) = dr2("t7_J0161")
                        If IsDBNull(dr2("t8_J0161")) = False Then t1(7) = dr2("t8_J0161")
                        If IsDBNull(dr2("t9_J0161")) = False Then t1(8) = dr2("t9_J0161")
                        If IsDBNull(dr2("t10_J0161")) = False Then t1(9) = dr2("t10_J0161")
                        If IsDBNull(dr2("t11_J0161")) = False Then t1(10) = dr2("t11_J0161")
                        If IsDBNull(dr2("t12_J0161")) = False Then t1(11) = dr2("t12_J0161")
                        If IsDBNull(dr2("t13_J0161")) = False Then t1(12) = dr2("t13_J0161")
                        If IsDBNull(dr2("t14_J0161")) = False Then t1(13) = dr2("t14_J0161")
                        If IsDBNull(dr2("t15_J0161")) = False Then t1(14) = dr2("t15_J0161")
                    End If
                    ' The second query uses the same NENDO, TCD and HCD key on JISY08F122, with no
                    ' DIV filter. Only its first row is used.
                    SQLw = ""
                    SQLw = SQLw & "SELECT t1.J1311 As t1_J1311,t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    SQLw = SQLw & " FROM JISY08F122 As t1"
                    SQLw = SQLw & " WHERE  t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & dr1("tb1_TCD") & " AND t1.HCD=" & dr1("tb1_HCD")
                    ' The self-join reader is closed here before dr2 is reassigned to the
                    ' JISY08F122 query.
                    dr2.Dispose()
                    dr2 = dbj.ExecuteSql2(SQLw)
                    ' Slots 0 to 8 are used, in the column order of the query above.
                    Dim t2(9) As String
                    ' As with t1, each slot defaults to "0" so an absent JISY08F122 row still
                    ' gives nine zero amounts.
                    For k As Integer = 0 To 8
                        t2(k) = "0"
                    Next
                    ' First row only. Any further rows for the same key are ignored.
                    If dr2.HasRows = True AndAlso dr2.Read() Then
                        If IsDBNull(dr2("t1_J1311")) = False Then t2(0) = dr2("t1_J1311")
                        If IsDBNull(dr2("t1_J1501")) = False Then t2(1) = dr2("t1_J1501")
                        If IsDBNull(dr2("t1_J1502")) = False Then t2(2) = dr2("t1_J1502")
                        If IsDBNull(dr2("t1_J1503")) = False Then t2(3) = dr2("t1_J1503")
                        If IsDBNull(dr2("t1_J1504")) = False Then t2(4) = dr2("t1_J1504")
                        If IsDBNull(dr2("t1_J1505")) = False Then t2(5) = dr2("t1_J1505")
                        If IsDBNull(dr2("t1_J1506")) = False Then t2(6) = dr2("t1_J1506")
                        If IsDBNull(dr2("t1_J1508")) = False Then t2(7) = dr2("t1_J1508")
                        If IsDBNull(dr2("t1_J1509")) = False Then t2(8) = dr2("t1_J1509")
                    End If

                    ' Every value below is numeric; a missing row or a null column leaves "0",
                    ' written as zero.
                    Dim s1 As String = t1(0)
                    Dim s2 As String = t1(1)
                    Dim s3 As String = t1(2)
                    Dim s4 As String = t1(3)
                    Dim s5 As String = t1(4)
                    Dim s6 As String = t1(5)
                    Dim s7 As String = t1(6)
                    Dim s8 As String = t1(7)
                    Dim s9 As String = t1(8)
                    Dim s10 As String = t1(9)
                    Dim s11 As String = t1(10)
                    Dim s12 As String = t1(11)
                    Dim s13 As String = t1(12)
                    Dim s14 As String = t1(13)
                    Dim s15 As String = t1(14)

                    ' sA1 to sA9 feed items 30 to 38 (columns 101 to 109), and s1 to s15 feed
                    ' items 15 to 29 (columns 86 to 100). Every amount is written the same way:
                    ' "0" followed by the absolute value in 12 digits when the value is zero or
                    ' more, otherwise "-" followed by those 12 digits. So 1234 becomes
                    ' "0000000001234" and -56 becomes "-000000000056", 13 characters either way.
                    ' Any fractional part is rounded off by the integer format.
                    Dim sA1 As String = t2(0)
                    Dim sA2 As String = t2(1)
                    Dim sA3 As String = t2(2)
                    Dim sA4 As String = t2(3)
                    Dim sA5 As String = t2(4)
                    Dim sA6 As String = t2(5)
                    Dim sA7 As String = t2(6)
                    Dim sA8 As String = t2(7)
                    Dim sA9 As String = t2(8)

                    ' OUTCNT is shared state outside this method. With N outer rows it ends N
                    ' higher than on entry. In the new record, column 0 is the two-digit year of
                    ' NENDO. TCD is padded to two digits (7 becomes "07") and HCD to three (5
                    ' becomes "005"). Column 3 is "03" and column 4 is today's date as yyMMdd.
                    ' Column 5 is the Refer2 result passed through Val and formatted as a plain
                    ' integer. Column 6 is 84 spaces. J0001 is right-padded with spaces up to a
                    ' LenB length of 10. Item 12 is J0017 times 100000, so 0.12345 becomes
                    ' "0000000012345". Columns not assigned here stay Nothing.
                    OUTCNT += 1
                    ' ReDim Preserve may resize only the last dimension, so the first bound must
                    ' stay 200 (columns 0 to 200). Each record copies the whole buffer again.
                    ' OUTCNT is advanced before the write, so this record goes at the new index.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '-- 20140430 国1対応
                    '年度
                    JISYFDW(0, OUTCNT) = Date.Parse(dr1("tb1_NENDO")).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Format(Val(dr1("tb1_TCD")), "00")
                    '保険者コード 2013/03/11
                    JISYFDW(2, OUTCNT) = Format(Val(dr1("tb1_HCD")), "000")
                    '給付管理票区分
                    JISYFDW(3, OUTCNT) = "03"
                    '作成年月日
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    '独自管理
                    '保険者番号 2013/03/11
                    JISYFDW(5, OUTCNT) = Format(Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr1("tb1_HCD") & " and TCD=" & dr1("tb1_TCD"))), "0")
                    '介護保健事業給付費等支払計画書　項番４以降
                    JISYFDW(6, OUTCNT) = Space(84)

                    '項番5
                    JISYFDW(47, OUTCNT) = If(LenB(dr1("tb1_J0001")) < 10, dr1("tb1_J0001") & Space(10 - LenB(dr1("tb1_J0001"))), dr1("tb1_J0001"))
                    '項番6
                    JISYFDW(77, OUTCNT) = If(dr1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0011"))).ToString("000000000000"))
                    '項番7
                    JISYFDW(78, OUTCNT) = If(dr1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0012"))).ToString("000000000000"))
                    '項番8
                    JISYFDW(79, OUTCNT) = If(dr1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0013"))).ToString("000000000000"))
                    '項番9
                    JISYFDW(80, OUTCNT) = If(dr1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0014"))).ToString("000000000000"))
                    '項番10
                    JISYFDW(81, OUTCNT) = If(dr1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0015"))).ToString("000000000000"))
                    '項番11
                    JISYFDW(82, OUTCNT) = If(dr1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0016"))).ToString("000000000000"))
                    '項番12
                    JISYFDW(83, OUTCNT) = If(dr1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0017") * 100000)).ToString("000000000000"))
                    '項番13
                    JISYFDW(84, OUTCNT) = If(dr1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0018"))).ToString("000000000000"))
                    '項番14
                    JISYFDW(85, OUTCNT) = If(dr1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0019"))).ToString("000000000000"))

                    '----------------------------------------

                    '項番15
                    JISYFDW(86, OUTCNT) = If(s1 >= 0, "0" & Math.Abs(Decimal.Parse(s1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s1)).ToString("000000000000"))
                    '項番16
                    JISYFDW(87, OUTCNT) = If(s2 >= 0, "0" & Math.Abs(Decimal.Parse(s2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s2)).ToString("000000000000"))
                    '項番17
                    JISYFDW(88, OUTCNT) = If(s3 >= 0, "0" & Math.Abs(Decimal.Parse(s3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s3)).ToString("000000000000"))
                    '項番18
                    JISYFDW(89, OUTCNT) = If(s4 >= 0, "0" & Math.Abs(Decimal.Parse(s4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s4)).ToString("000000000000"))
                    '項番19
                    JISYFDW(90, OUTCNT) = If(s5 >= 0, "0" & Math.Abs(Decimal.Parse(s5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s5)).ToString("000000000000"))
                    '項番20
                    JISYFDW(91, OUTCNT) = If(s6 >= 0, "0" & Math.Abs(Decimal.Parse(s6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s6)).ToString("000000000000"))
                    '項番21
                    JISYFDW(92, OUTCNT) = If(s7 >= 0, "0" & Math.Abs(Decimal.Parse(s7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s7)).ToString("000000000000"))
                    '項番22
                    JISYFDW(93, OUTCNT) = If(s8 >= 0, "0" & Math.Abs(Decimal.Parse(s8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s8)).ToString("000000000000"))
                    '項番23
                    JISYFDW(94, OUTCNT) = If(s9 >= 0, "0" & Math.Abs(Decimal.Parse(s9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s9)).ToString("000000000000"))
                    '項番24
                    JISYFDW(95, OUTCNT) = If(s10 >= 0, "0" & Math.Abs(Decimal.Parse(s10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s10)).ToString("000000000000"))
                    '項番25
                    JISYFDW(96, OUTCNT) = If(s11 >= 0, "0" & Math.Abs(Decimal.Parse(s11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s11)).ToString("000000000000"))
                    '項番26
                    JISYFDW(97, OUTCNT) = If(s12 >= 0, "0" & Math.Abs(Decimal.Parse(s12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s12)).ToString("000000000000"))
                    '項番27
                    JISYFDW(98, OUTCNT) = If(s13 >= 0, "0" & Math.Abs(Decimal.Parse(s13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s13)).ToString("000000000000"))
                    '項番28
                    JISYFDW(99, OUTCNT) = If(s14 >= 0, "0" & Math.Abs(Decimal.Parse(s14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s14)).ToString("000000000000"))
                    '項番29
                    JISYFDW(100, OUTCNT) = If(s15 >= 0, "0" & Math.Abs(Decimal.Parse(s15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s15)).ToString("000000000000"))
                    '項番30
                    JISYFDW(101, OUTCNT) = If(sA1 >= 0, "0" & Math.Abs(Decimal.Parse(sA1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA1)).ToString("000000000000"))
                    '項番31
                    JISYFDW(102, OUTCNT) = If(sA2 >= 0, "0" & Math.Abs(Decimal.Parse(sA2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA2)).ToString("000000000000"))
                    '項番32
                    JISYFDW(103, OUTCNT) = If(sA3 >= 0, "0" & Math.Abs(Decimal.Parse(sA3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA3)).ToString("000000000000"))
                    '項番33
                    JISYFDW(104, OUTCNT) = If(sA4 >= 0, "0" & Math.Abs(Decimal.Parse(sA4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA4)).ToString("000000000000"))
                    '項番34
                    JISYFDW(105, OUTCNT) = If(sA5 >= 0, "0" & Math.Abs(Decimal.Parse(sA5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA5)).ToString("000000000000"))
                    '項番35
                    JISYFDW(106, OUTCNT) = If(sA6 >= 0, "0" & Math.Abs(Decimal.Parse(sA6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA6)).ToString("000000000000"))
                    '項番36
                    JISYFDW(107, OUTCNT) = If(sA7 >= 0, "0" & Math.Abs(Decimal.Parse(sA7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA7)).ToString("000000000000"))
                    '項番37
                    JISYFDW(108, OUTCNT) = If(sA8 >= 0, "0" & Math.Abs(Decimal.Parse(sA8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA8)).ToString("000000000000"))
                    '項番38
                    JISYFDW(109, OUTCNT) = If(sA9 >= 0, "0" & Math.Abs(Decimal.Parse(sA9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA9)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' The original exception is kept as the inner exception.
            Throw New Exception("DJOY07011F03 " & ex.Message, ex)
        Finally
            ' dr1 is disposed whether the loop ends normally or by exception.
            If Not (dr1 Is Nothing) Then
                ' The Finally block runs before a rethrown exception leaves the method, so neither
                ' reader stays open after a failure partway through the loop.
                dr1.Dispose()
            End If
            ' dr2 is still Nothing when the outer query had no rows or failed before the first
            ' per-row query ran. Otherwise it holds the last JISY08F122 reader.
            If Not (dr2 Is Nothing) Then
                dr2.Dispose()
            End If
        End Try

        ' This is reached only when the Try finished without an exception, which makes True the
        ' only value a caller can receive.
        DJOY07011F03 = True
    End Function

    ''' <summary>
    ''' Doubles backslashes and single quotes, so the value stays inside one quoted SQL literal.
    ''' Nothing is returned as is.
    ''' </summary>
    Private Shared Function ToSqlTextLiteral2(ByVal value As String) As String
        ' A Nothing bound is passed through. When it is concatenated into the query it contributes
        ' no characters, which gives the empty literal ''.
        If value Is Nothing Then Return value
        ' Each backslash is doubled and each single quote is doubled, so O'Brien\x becomes
        ' O''Brien\\x. Neither replacement produces the other's character, so the order of the two
        ' calls does not change the result.
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Accepts only integer-style text (optional sign and surrounding whitespace). It returns the
    ''' input unchanged, so "13" passes and "1.5", "13;" or Nothing throw.
    ''' </summary>
    Private Shared Function ToSqlNumberLiteral3(ByVal value As String) As String
        ' n is only a parse target. The value actually used in SQL is the caller's string, not
        ' this Decimal.
        Dim n As Decimal
        ' NumberStyles.Integer allows leading and trailing whitespace and a leading sign, and
        ' nothing else. It rejects decimal points, thousands separators and trailing text. The
        ' invariant culture fixes which sign characters are accepted. Digit strings beyond the
        ' Decimal range also fail and throw.
        If Not Decimal.TryParse(value, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, n) Then
            ' The message carries the method name and the rejected text. This throw happens during
            ' SQL building, so it is not wrapped again by the Catch in DJOY07011F03.
            Throw New ArgumentException("DJOY07011F03 数値ではありません: " & value)
        End If
        ' The input is returned exactly as given, so " 13 " keeps its spaces and "+13" keeps its
        ' sign inside the generated SQL.
        Return value
    End Function

End Class
