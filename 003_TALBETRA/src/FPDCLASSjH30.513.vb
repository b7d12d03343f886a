' Reads yearly rows from JISY08F221 for one prefecture, and optionally one insurer, and turns each
' into one new column of the shared two-dimensional array JISYFDW, made of fixed-width text
' fields. An outer reader supplies the DIV 38 rows that pass the filters. For each of them a
' second query fetches the six companion rows with DIV 39 to 44 for the same NENDO, TCD and HCD,
' and their values are regrouped before formatting. Each output column is appended by raising the
' class counter OUTCNT, which is only ever incremented here, so repeated calls keep adding columns
' after those already present.
Imports System.Web
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' g開始年度 and g終了年度 become the inclusive BETWEEN bounds on NENDO. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must parse as a
    ''' Long. Those parses run before the Try, so a non-numeric value throws a FormatException
    ''' without the method-name prefix added in the Catch. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every
    ''' insurer.
    ''' </summary>
    Public Function DJOY07021F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Result flag. It is set to True only after the Try exits normally, so the False assigned
        ' later is never what the caller receives.
        Dim MainLOOP As Boolean
        Dim rs1 As OdbcDataReader = Nothing
        Dim rs2 As OdbcDataReader = Nothing
        ' strSQL is the outer DIV 38 query, built once. wkSQL is rebuilt for every outer row.
        Dim strSQL As String = ""
        Dim wkSQL As String = ""

        strSQL = ""
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        strSQL = strSQL & " from JISY08F221 As tb1 "
        ' The two branches differ only in the extra HCD condition. Long.Parse normalises the
        ' insurer number, so "012" is written as HCD=12, an unquoted numeric comparison.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Doubling each single quote keeps the year bounds inside their quoted SQL literals.
            ' The EXISTS clause drops rows whose HCD and TCD pair has no 保険者マスタ row. If 報告マスタ has
            ' no matching row, the J_FPD subquery yields NULL, and "=1" then fails, so the row is
            ' excluded too. HCD values '901' to '914' are excluded as string comparisons.
            strSQL = strSQL & " where " _
                                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                                & "   and" _
                                & "   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) _
                                & "  and" _
                                & "   tb1.DIV=38" _
                                & " and" _
                                & "   EXISTS(" _
                                & "SELECT" _
                                & " HCD" _
                                & " FROM 保険者マスタ" _
                                & " WHERE" _
                                & " HCD =  tb1.HCD" & " and TCD=tb1.TCD)" _
                                & "  and" _
                                & "   (select J_FPD" _
                                & " from 報告マスタ" _
                                & " where" _
                                & " TCD=tb1.TCD" _
                                & "   and" _
                                & "   HCD=tb1.HCD)=1" _
                                & " and" _
                                & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the branch above, plus the single-insurer condition.
            strSQL = strSQL & " where " _
                                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                                & "   and" _
                                & "   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) _
                                & "   and" _
                                & "   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) _
                                & "   and" _
                                & "   tb1.DIV=38" _
                                & " and" _
                                & "   EXISTS(" _
                                & "SELECT" _
                                & " HCD" _
                                & " FROM 保険者マスタ" _
                                & " WHERE" _
                                & " HCD =  tb1.HCD" & " and TCD=tb1.TCD)" _
                                & "  and" _
                                & "   (select J_FPD" _
                                & " from 報告マスタ" _
                                & " where" _
                                & " TCD=tb1.TCD" _
                                & "   and" _
                                & "   HCD=tb1.HCD)=1" _
                                & " and" _
                                & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Any exception from here on is rethrown by the Catch, so this value never reaches a
        ' Return.
        MainLOOP = False
        Try
            ' One output column is produced for every row of this reader.
            rs1 = dbj.ExecuteSql2(strSQL)
            ' With no matching rows the loop is skipped and JISYFDW and OUTCNT stay unchanged. The
            ' method still returns True.
            If rs1.HasRows Then
                Do Until rs1.Read = False

                    ' The year value is converted to a Date so it can be written back as a literal
                    ' in the companion query.
                    Dim NENDO As Date = rs1("tb1_NENDO")

                    ' The companion query reads the same nine columns from six aliases t1 to t6,
                    ' one alias per DIV value, giving 54 columns in a single row.
                    wkSQL = ""
                    wkSQL = wkSQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Inner self-join of six rows with the same NENDO, TCD and HCD. If any one of
                    ' the six DIV values is missing for the insurer and year, the query returns no
                    ' row and every amount slot in ary keeps "0".
                    wkSQL = wkSQL & " FROM JISY08F221 As t1,JISY08F221 As t2,JISY08F221 As t3,JISY08F221 As t4,JISY08F221 As t5,JISY08F221 As t6"
                    ' Every alias is tied to t1 on NENDO, TCD and HCD, so all six rows belong to
                    ' the same year, prefecture and insurer as the outer row.
                    wkSQL = wkSQL & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND "
                    ' In the "yyyy/MM/dd" format the "/" is replaced by the current culture's date
                    ' separator. The literal therefore follows that culture. TCD and HCD are
                    ' written unquoted, exactly as read from the outer row.
                    wkSQL = wkSQL & " t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs1("tb1_TCD") & " AND t1.HCD=" & rs1("tb1_HCD")
                    ' The database evaluates these sums, giving DIV 39 to 44: the six values that
                    ' follow the outer row's DIV 38.
                    wkSQL = wkSQL & " AND t1.DIV=01+38 AND t2.DIV=02+38 AND t3.DIV=03+38 AND t4.DIV=04+38 AND t5.DIV=05+38 AND t6.DIV=06+38"
                    ' Only one companion reader is kept at a time. The reader from the previous
                    ' outer row is disposed before it is replaced.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    rs2 = dbj.ExecuteSql2(wkSQL)
                    ' Staging buffer of nine slots for each of the six companion rows, laid out as
                    ' 9 * (alias number - 1) + column position.
                    Dim ary(54) As String
                    For k0 As Integer = 0 To 53
                        ' Slots 0, 9, 18, 27, 36 and 45 hold J0001, a text field, and are skipped
                        ' here. They stay Nothing when the query returns no row or a NULL, while
                        ' every amount slot starts as "0".
                        If k0 Mod 9 <> 0 Then ary(k0) = "0"
                    Next
                    ' Only the first joined row is used. If duplicate DIV rows would produce
                    ' several joined rows, the rest are ignored.
                    If rs2.HasRows AndAlso rs2.Read() Then
                        ' Slot index is (sub-record - 1) * 9 + column position. For example,
                        ' t3_J0013 goes to 2*9 + 3 = 21. A NULL amount leaves its slot at "0".
                        If Not IsDBNull(rs2("t1_J0001")) Then ary(0) = rs2("t1_J0001")
                        ' From here each amount goes into ary unchanged, as its implicit String
                        ' conversion. Formatting happens later, on the wk values.
                        If Not IsDBNull(rs2("t1_J0011")) Then ary(1) = rs2("t1_J0011")
                        If Not IsDBNull(rs2("t1_J0012")) Then ary(2) = rs2("t1_J0012")
                        If Not IsDBNull(rs2("t1_J0013")) Then ary(3) = rs2("t1_J0013")
                        If Not IsDBNull(rs2("t1_J0014")) Then ary(4) = rs2("t1_J0014")
                        If Not IsDBNull(rs2("t1_J0015")) Then ary(5) = rs2("t1_J0015")
                        If Not IsDBNull(rs2("t1_J0017")) Then ary(6) = rs2("t1_J0017")
                        If Not IsDBNull(rs2("t1_J0018")) Then ary(7) = rs2("t1_J0018")
                        If Not IsDBNull(rs2("t1_J0019")) Then ary(8) = rs2("t1_J0019")
                        If Not IsDBNull(rs2("t2_J0001")) Then ary(9) = rs2("t2_J0001")
                        If Not IsDBNull(rs2("t2_J0011")) Then ary(10) = rs2("t2_J0011")
                        If Not IsDBNull(rs2("t2_J0012")) Then ary(11) = rs2("t2_J0012")
                        If Not IsDBNull(rs2("t2_J0013")) Then ary(12) = rs2("t2_J0013")
                        If Not IsDBNull(rs2("t2_J0014")) Then ary(13) = rs2("t2_J0014")
                        If Not IsDBNull(rs2("t2_J0015")) Then ary(14) = rs2("t2_J0015")
                        If Not IsDBNull(rs2("t2_J0017")) Then ary(15) = rs2("t2_J0017")
                        If Not IsDBNull(rs2("t2_J0018")) Then ary(16) = rs2("t2_J0018")
                        If Not IsDBNull(rs2("t2_J0019")) Then ary(17) = rs2("t2_J0019")
                        If Not IsDBNull(rs2("t3_J0001")) Then ary(18) = rs2("t3_J0001")
                        If Not IsDBNull(rs2("t3_J0011")) Then ary(19) = rs2("t3_J0011")
                        If Not IsDBNull(rs2("t3_J0012")) Then ary(20) = rs2("t3_J0012")
                        If Not IsDBNull(rs2("t3_J0013")) Then ary(21) = rs2("t3_J0013")
                        If Not IsDBNull(rs2("t3_J0014")) Then ary(22) = rs2("t3_J0014")
                        If Not IsDBNull(rs2("t3_J0015")) Then ary(23) = rs2("t3_J0015")
                        If Not IsDBNull(rs2("t3_J0017")) Then ary(24) = rs2("t3_J0017")
                        If Not IsDBNull(rs2("t3_J0018")) Then ary(25) = rs2("t3_J0018")
                        If Not IsDBNull(rs2("t3_J0019")) Then ary(26) = rs2("t3_J0019")
                        If Not IsDBNull(rs2("t4_J0001")) Then ary(27) = rs2("t4_J0001")
                        If Not IsDBNull(rs2("t4_J0011")) Then ary(28) = rs2("t4_J0011")
                        If Not IsDBNull(rs2("t4_J0012")) Then ary(29) = rs2("t4_J0012")
                        If Not IsDBNull(rs2("t4_J0013")) Then ary(30) = rs2("t4_J0013")
                        If Not IsDBNull(rs2("t4_J0014")) Then ary(31) = rs2("t4_J0014")
                        If Not IsDBNull(rs2("t4_J0015")) Then ary(32) = rs2("t4_J0015")
                        If Not IsDBNull(rs2("t4_J0017")) Then ary(33) = rs2("t4_J0017")
                        If Not IsDBNull(rs2("t4_J0018")) Then ary(34) = rs2("t4_J0018")
                        If Not IsDBNull(rs2("t4_J0019")) Then ary(35) = rs2("t4_J0019")
                        If Not IsDBNull(rs2("t5_J0001")) Then ary(36) = rs2("t5_J0001")
                        If Not IsDBNull(rs2("t5_J0011")) Then ary(37) = rs2("t5_J0011")
                        If Not IsDBNull(rs2("t5_J0012")) Then ary(38) = rs2("t5_J0012")
                        If Not IsDBNull(rs2("t5_J0013")) Then ary(39) = rs2("t5_J0013")
                        If Not IsDBNull(rs2("t5_J0014")) Then ary(40) = rs2("t5_J0014")
                        If Not IsDBNull(rs2("t5_J0015")) Then ary(41) = rs2("t5_J0015")
                        If Not IsDBNull(rs2("t5_J0017")) Then ary(42) = rs2("t5_J0017")
                        If Not IsDBNull(rs2("t5_J0018")) Then ary(43) = rs2("t5_J0018")
                        If Not IsDBNull(rs2("t5_J0019")) Then ary(44) = rs2("t5_J0019")
                        If Not IsDBNull(rs2("t6_J0001")) Then ary(45) = rs2("t6_J0001")
                        If Not IsDBNull(rs2("t6_J0011")) Then ary(46) = rs2("t6_J0011")
                        If Not IsDBNull(rs2("t6_J0012")) Then ary(47) = rs2("t6_J0012")
                        If Not IsDBNull(rs2("t6_J0013")) Then ary(48) = rs2("t6_J0013")
                        If Not IsDBNull(rs2("t6_J0014")) Then ary(49) = rs2("t6_J0014")
                        If Not IsDBNull(rs2("t6_J0015")) Then ary(50) = rs2("t6_J0015")
                        If Not IsDBNull(rs2("t6_J0017")) Then ary(51) = rs2("t6_J0017")
                        If Not IsDBNull(rs2("t6_J0018")) Then ary(52) = rs2("t6_J0018")
                        If Not IsDBNull(rs2("t6_J0019")) Then ary(53) = rs2("t6_J0019")


                    End If
                    ' Regroups ary by column instead of by alias: wk(6 * c + r + 1) = ary(9 * r +
                    ' c), with c the column position (0 to 8) and r the alias (0 to 5). For
                    ' example, wk20 gives c = 3 and r = 1, so it reads ary(12), which holds
                    ' t2_J0013. wk1 to wk6 are the six J0001 texts, and wk37 to wk42 the six J0017
                    ' values.
                    Dim wk1 As String = ary(0)
                    Dim wk2 As String = ary(9)
                    Dim wk3 As String = ary(18)
                    Dim wk4 As String = ary(27)
                    Dim wk5 As String = ary(36)
                    Dim wk6 As String = ary(45)
                    Dim wk7 As String = ary(1)
                    Dim wk8 As String = ary(10)
                    Dim wk9 As String = ary(19)
                    Dim wk10 As String = ary(28)
                    Dim wk11 As String = ary(37)
                    Dim wk12 As String = ary(46)
                    Dim wk13 As String = ary(2)
                    Dim wk14 As String = ary(11)
                    Dim wk15 As String = ary(20)
                    Dim wk16 As String = ary(29)
                    Dim wk17 As String = ary(38)
                    Dim wk18 As String = ary(47)
                    Dim wk19 As String = ary(3)
                    Dim wk20 As String = ary(12)
                    Dim wk21 As String = ary(21)
                    Dim wk22 As String = ary(30)
                    Dim wk23 As String = ary(39)
                    Dim wk24 As String = ary(48)
                    Dim wk25 As String = ary(4)
                    Dim wk26 As String = ary(13)
                    Dim wk27 As String = ary(22)
                    Dim wk28 As String = ary(31)
                    Dim wk29 As String = ary(40)
                    Dim wk30 As String = ary(49)
                    Dim wk31 As String = ary(5)
                    Dim wk32 As String = ary(14)
                    Dim wk33 As String = ary(23)
                    Dim wk34 As String = ary(32)
                    Dim wk35 As String = ary(41)
                    Dim wk36 As String = ary(50)
                    Dim wk37 As String = ary(6)
                    Dim wk38 As String = ary(15)
                    Dim wk39 As String = ary(24)
                    Dim wk40 As String = ary(33)
                    Dim wk41 As String = ary(42)
                    Dim wk42 As String = ary(51)
                    Dim wk43 As String = ary(7)
                    Dim wk44 As String = ary(16)
                    Dim wk45 As String = ary(25)
                    Dim wk46 As String = ary(34)
                    Dim wk47 As String = ary(43)
                    Dim wk48 As String = ary(52)
                    Dim wk49 As String = ary(8)
                    Dim wk50 As String = ary(17)
                    Dim wk51 As String = ary(26)
                    Dim wk52 As String = ary(35)
                    Dim wk53 As String = ary(44)
                    Dim wk54 As String = ary(53)

                    '---------------------------------
                    ' ワークにデータをセット
                    '---------------------------------

                    OUTCNT = OUTCNT + 1
                    ' Preserve can change only the last dimension. Each call therefore keeps the
                    ' first bound at 200 and adds one column at index OUTCNT. The new column's
                    ' elements start as Nothing, and indices 7 to 46 and 54 to 76 are not set by
                    ' this method.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The "yy" format takes the last two digits of the year in the current
                    ' culture's calendar. Date.Parse reads the value's string form under the
                    ' current culture.
                    JISYFDW(0, OUTCNT) = Date.Parse(rs1("tb1_NENDO")).ToString("yy")                    '１．年度            2桁（H18の場合 18）
                    ' Val reads the leading number and "00" pads it to at least two digits: 7
                    ' becomes "07". A value above 99 keeps all its digits.
                    JISYFDW(1, OUTCNT) = Val(rs1("tb1_TCD")).ToString("00")                             '２．都道府県番号    2桁
                    ' Same as the prefecture, padded to at least three digits: "12" becomes "012".
                    JISYFDW(2, OUTCNT) = Val(rs1("tb1_HCD")).ToString("000")                            '３．保険者番号      3桁
                    JISYFDW(3, OUTCNT) = "08"                                                           '４．月報区分        2桁
                    ' The run date comes from the machine clock, so the same data exported on
                    ' another day differs in this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                  '５．交換処理年月日  和暦6桁（y1y2m1m2d1d2）
                    ' The lookup condition names HCD and TCD. The result is formatted as a single
                    ' digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs1("tb1_HCD") & " and TCD=" & rs1("tb1_TCD"))).ToString("0")    '６．保険者種別      1桁
                    ' Element 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)                                                      '７．空白            1頁を空白で初期化する

                    ' Layout of the rest of the column, with s = 0 for the outer row and s = 1 to
                    ' 6 for the companion rows t1 to t6. Element 47 + s holds the J0001 text, and
                    ' elements 77 + 8 * s to 84 + 8 * s hold that row's eight amounts in the order
                    ' J0011, J0012, J0013, J0014, J0015, J0017, J0018, J0019. The text is padded
                    ' with spaces until LenB reports 10. Longer text is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(rs1("tb1_J0001")) < 10, rs1("tb1_J0001") & Space(10 - LenB(rs1("tb1_J0001"))), rs1("tb1_J0001"))
                    ' Each amount is written as a sign character followed by 12 digits of its
                    ' absolute value. 1234 becomes "0000000001234", -56 becomes "-000000000056",
                    ' and zero takes the "0" prefix. The format rounds fractions to a whole
                    ' number, and a value with more than 12 digits makes the field longer.
                    JISYFDW(77, OUTCNT) = If(rs1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rs1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, keeping five decimal places
                    ' as whole digits. For example, 1.5 gives 150000, written as "0000000150000".
                    JISYFDW(82, OUTCNT) = If(rs1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(rs1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rs1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1("tb1_J0019"))).ToString("000000000000"))
                    ' s = 1. The text comes from t1. It is Nothing when the companion query
                    ' returned no row or a NULL, so only padding is written.
                    JISYFDW(48, OUTCNT) = If(LenB(wk1) < 10, wk1 & Space(10 - LenB(wk1)), wk1)
                    ' A slot left at "0" is written as zero.
                    JISYFDW(85, OUTCNT) = If(wk7 >= 0, "0" & Math.Abs(Decimal.Parse(wk7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk7)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(wk13 >= 0, "0" & Math.Abs(Decimal.Parse(wk13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk13)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wk19 >= 0, "0" & Math.Abs(Decimal.Parse(wk19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk19)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wk25 >= 0, "0" & Math.Abs(Decimal.Parse(wk25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk25)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wk31 >= 0, "0" & Math.Abs(Decimal.Parse(wk31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk31)).ToString("000000000000"))
                    ' J0017 of t1 gets the same 100000 scaling as the outer row's J0017.
                    JISYFDW(90, OUTCNT) = If(wk37 >= 0, "0" & Math.Abs(Decimal.Parse(wk37 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk37 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wk43 >= 0, "0" & Math.Abs(Decimal.Parse(wk43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk43)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(wk49 >= 0, "0" & Math.Abs(Decimal.Parse(wk49)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk49)).ToString("000000000000"))
                    ' s = 2, from t2: text at 49, amounts at 93 to 100. J0017 (wk38) is scaled at
                    ' 98.
                    JISYFDW(49, OUTCNT) = If(LenB(wk2) < 10, wk2 & Space(10 - LenB(wk2)), wk2)
                    JISYFDW(93, OUTCNT) = If(wk8 >= 0, "0" & Math.Abs(Decimal.Parse(wk8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk8)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wk14 >= 0, "0" & Math.Abs(Decimal.Parse(wk14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk14)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(wk20 >= 0, "0" & Math.Abs(Decimal.Parse(wk20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk20)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wk26 >= 0, "0" & Math.Abs(Decimal.Parse(wk26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk26)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wk32 >= 0, "0" & Math.Abs(Decimal.Parse(wk32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk32)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wk38 >= 0, "0" & Math.Abs(Decimal.Parse(wk38 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk38 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wk44 >= 0, "0" & Math.Abs(Decimal.Parse(wk44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk44)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(wk50 >= 0, "0" & Math.Abs(Decimal.Parse(wk50)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk50)).ToString("000000000000"))
                    ' s = 3, from t3: text at 50, amounts at 101 to 108. J0017 is scaled at 106.
                    JISYFDW(50, OUTCNT) = If(LenB(wk3) < 10, wk3 & Space(10 - LenB(wk3)), wk3)
                    JISYFDW(101, OUTCNT) = If(wk9 >= 0, "0" & Math.Abs(Decimal.Parse(wk9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk9)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(wk15 >= 0, "0" & Math.Abs(Decimal.Parse(wk15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk15)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(wk21 >= 0, "0" & Math.Abs(Decimal.Parse(wk21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk21)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(wk27 >= 0, "0" & Math.Abs(Decimal.Parse(wk27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk27)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(wk33 >= 0, "0" & Math.Abs(Decimal.Parse(wk33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk33)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(wk39 >= 0, "0" & Math.Abs(Decimal.Parse(wk39 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk39 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(wk45 >= 0, "0" & Math.Abs(Decimal.Parse(wk45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk45)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(wk51 >= 0, "0" & Math.Abs(Decimal.Parse(wk51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk51)).ToString("000000000000"))
                    ' s = 4, from t4: text at 51, amounts at 109 to 116. J0017 is scaled at 114.
                    JISYFDW(51, OUTCNT) = If(LenB(wk4) < 10, wk4 & Space(10 - LenB(wk4)), wk4)
                    JISYFDW(109, OUTCNT) = If(wk10 >= 0, "0" & Math.Abs(Decimal.Parse(wk10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk10)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(wk16 >= 0, "0" & Math.Abs(Decimal.Parse(wk16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk16)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(wk22 >= 0, "0" & Math.Abs(Decimal.Parse(wk22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk22)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(wk28 >= 0, "0" & Math.Abs(Decimal.Parse(wk28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk28)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(wk34 >= 0, "0" & Math.Abs(Decimal.Parse(wk34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk34)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(wk40 >= 0, "0" & Math.Abs(Decimal.Parse(wk40 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk40 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(wk46 >= 0, "0" & Math.Abs(Decimal.Parse(wk46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk46)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(wk52 >= 0, "0" & Math.Abs(Decimal.Parse(wk52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk52)).ToString("000000000000"))
                    ' s = 5, from t5: text at 52, amounts at 117 to 124. J0017 is scaled at 122.
                    JISYFDW(52, OUTCNT) = If(LenB(wk5) < 10, wk5 & Space(10 - LenB(wk5)), wk5)
                    JISYFDW(117, OUTCNT) = If(wk11 >= 0, "0" & Math.Abs(Decimal.Parse(wk11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk11)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(wk17 >= 0, "0" & Math.Abs(Decimal.Parse(wk17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk17)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(wk23 >= 0, "0" & Math.Abs(Decimal.Parse(wk23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk23)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(wk29 >= 0, "0" & Math.Abs(Decimal.Parse(wk29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk29)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(wk35 >= 0, "0" & Math.Abs(Decimal.Parse(wk35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk35)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(wk41 >= 0, "0" & Math.Abs(Decimal.Parse(wk41 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk41 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(wk47 >= 0, "0" & Math.Abs(Decimal.Parse(wk47)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk47)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(wk53 >= 0, "0" & Math.Abs(Decimal.Parse(wk53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk53)).ToString("000000000000"))
                    ' s = 6, from t6: text at 53, amounts at 125 to 132. J0017 is scaled at 130.
                    ' Element 132 is the last one this method writes.
                    JISYFDW(53, OUTCNT) = If(LenB(wk6) < 10, wk6 & Space(10 - LenB(wk6)), wk6)
                    JISYFDW(125, OUTCNT) = If(wk12 >= 0, "0" & Math.Abs(Decimal.Parse(wk12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk12)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(wk18 >= 0, "0" & Math.Abs(Decimal.Parse(wk18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk18)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(wk24 >= 0, "0" & Math.Abs(Decimal.Parse(wk24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk24)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(wk30 >= 0, "0" & Math.Abs(Decimal.Parse(wk30)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk30)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(wk36 >= 0, "0" & Math.Abs(Decimal.Parse(wk36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk36)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(wk42 >= 0, "0" & Math.Abs(Decimal.Parse(wk42 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk42 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(wk48 >= 0, "0" & Math.Abs(Decimal.Parse(wk48)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk48)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(wk54 >= 0, "0" & Math.Abs(Decimal.Parse(wk54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk54)).ToString("000000000000"))

                Loop
            End If
            ' Leaving the Try with GoTo still runs the Finally block before ExitPATH.
            GoTo ExitPATH
        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as InnerException. The
            ' Finally block still disposes both readers.
            Throw New Exception("DJOY07021F08 " & ex.Message, ex)
        Finally
            ' The companion reader is disposed before the outer one. Either can be Nothing if no
            ' query ran or its query failed.
            If rs2 IsNot Nothing Then rs2.Dispose()
            If (rs1 IsNot Nothing) Then
                rs1.Dispose()
            End If
        End Try
' Reached only through the GoTo after a normal pass, including when there were zero rows.
ExitPATH:
        MainLOOP = True
        ' The method returns True whenever it returns at all. Failures reach the caller only as
        ' exceptions.
        Return MainLOOP

    End Function

End Class
