' Builds fixed-layout report records from table JISY08F41B and appends them to the shared array
' JISYFDW. DJOY07046F05 first reads the DIV 19 rows for a year range and a prefecture, or for one
' insurer of it. For each of those rows it runs a second query that returns the DIV 20 to 25 rows
' of the same year, prefecture and insurer as one joined row. Figures from both queries, plus
' header fields from the outer row, Refer2 and today's date, fill one column of JISYFDW indexed by
' the shared counter OUTCNT, so each call appends after the records of earlier calls. ToSqlInteger
' turns the prefecture and insurer numbers into canonical form before they enter the SQL text.
' Option Strict Off is what lets the code below compare strings and reader values with numbers,
' multiply them and assign them to Date.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Math

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Every matching outer row produces exactly one new record, whatever the inner query finds.
    ''' The two year strings go into the SQL as quoted literals, so the database decides how they
    ''' compare with NENDO. The prefecture number must parse as a whole number. The SQL text is
    ''' built before the Try, so a bad prefecture or insurer number throws straight from
    ''' ToSqlInteger, without the method-name prefix that the Catch adds.
    ''' </summary>
    Public Function DJOY07046F05(ByVal g開始年度 As String, g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Outer reader over the DIV 19 rows. It stays open for the whole loop while each inner
        ' query runs, and it starts as Nothing so that Finally disposes it only if the first query
        ' returned one.
        Dim jis01 As OdbcDataReader = Nothing
        ' Inner reader, replaced once per outer row. Only the reader from the last row is still
        ' open when Finally runs.
        Dim jisyReader As OdbcDataReader = Nothing
        ' Holds the outer query. It is built completely before the Try and is not changed
        ' afterwards.
        Dim strSQL01 As String = ""
        ' Rebuilt from empty for every outer row, because the year, prefecture and insurer keys
        ' change from row to row.
        Dim strSQL02 As String = ""

        ' The loop reads the outer row by these tb1_ aliases, so renaming one here means renaming
        ' every jis01(...) lookup that uses it.
        strSQL01 = "Select "
        ' NENDO is used twice: as a Date that keys the inner query by day, and through Date.Parse
        ' to give the two-digit year in JISYFDW(0), so NENDO 2019/04/01 gives "19".
        strSQL01 &= " tb1.NENDO As tb1_NENDO"

        ' TCD goes unquoted into the inner query and into the Refer2 condition, and
        ' Val(...).ToString("00") writes it as two digits, so a TCD of 3 becomes "03" in
        ' JISYFDW(1).
        strSQL01 &= ", tb1.TCD As tb1_TCD"

        ' HCD is handled the same way but written as three digits, so an HCD of 12 becomes "012"
        ' in JISYFDW(2).
        strSQL01 &= ", tb1.HCD As tb1_HCD"

        ' J0001 is the only figure written as text. It goes to JISYFDW(47), padded with spaces up
        ' to 10 according to LenB, and is never parsed as a number.
        strSQL01 &= ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0019 go to columns 77 to 84 in this order. Each is written as a sign
        ' character, "0" or "-", followed by twelve digits of the absolute value, so 42 becomes
        ' "0000000000042".
        strSQL01 &= ", tb1.J0011 As tb1_J0011"
        strSQL01 &= ", tb1.J0012 As tb1_J0012"
        strSQL01 &= ", tb1.J0013 As tb1_J0013"
        strSQL01 &= ", tb1.J0014 As tb1_J0014"
        strSQL01 &= ", tb1.J0015 As tb1_J0015"
        ' J0016 is not selected, so the order jumps from J0015 to J0017, both here and in the
        ' inner query. J0017 is multiplied by 100000 before formatting: 0.25 becomes 25000 and is
        ' written as "0000000025000".
        strSQL01 &= ", tb1.J0017 As tb1_J0017"
        strSQL01 &= ", tb1.J0018 As tb1_J0018"
        ' J0019 fills column 84, the last of the total block, and the per-type blocks start at 85
        ' right after it.
        strSQL01 &= ", tb1.J0019 As tb1_J0019"

        ' NENDO, TCD and HCD are selected a second time under the same aliases. Both copies hold
        ' the same value, so whichever one a by-name lookup finds gives the same result.
        strSQL01 &= ", tb1.NENDO  As tb1_NENDO "

        strSQL01 &= ", tb1.TCD  As tb1_TCD "

        strSQL01 &= ", tb1.HCD  As tb1_HCD "
        ' DIV is not selected and serves only as a filter. The DIV 19 rows drive the loop, and the
        ' DIV 20 to 25 rows are reached only through the inner query.
        strSQL01 &= " from JISY08F41B As tb1 "

        ' VB treats Nothing as equal to "", so a missing insurer number also takes this branch. It
        ' selects every insurer of the prefecture that exists in 保険者マスタ and has J_FPD=1 in 報告マスタ,
        ' except HCD 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The excluded HCD values are compared as quoted strings, while the other branch
            ' compares HCD with an unquoted integer. If 報告マスタ has no row for the insurer, the
            ' subquery yields NULL, NULL=1 is not true, and the insurer is left out, just as when
            ' J_FPD holds any value other than 1. A prefecture string that does not parse as a
            ' whole number throws here, before any query runs.
            strSQL01 &= " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                " and " & _
                "  tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                " and " & _
                "  tb1.DIV=19" & _
                " and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ" & _
                " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                " and " & _
                "  HCD=tb1.HCD)=1" & _
                " and " & _
                " (tb1.HCD<>'901'" & " and tb1.HCD<>'902'" & " and tb1.HCD<>'903'" & " and tb1.HCD<>'904'" & " and tb1.HCD<>'905'" & " and tb1.HCD<>'906'" & " and tb1.HCD<>'907'" & " and tb1.HCD<>'908'" & " and tb1.HCD<>'909'" & " and tb1.HCD<>'910'" & " and tb1.HCD<>'911'" & " and tb1.HCD<>'912'" & " and tb1.HCD<>'913'" & " and tb1.HCD<>'914')"

        Else
            ' Both year bounds are inclusive BETWEEN literals with single quotes doubled. The
            ' insurer number is written as a bare integer, so "012" and "12" select the same
            ' insurer.
            strSQL01 &= " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                " and " & _
                "  tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & _
                " and " & _
                "  tb1.HCD=" & ToSqlInteger(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  " & _
                " and " & _
                "  tb1.DIV=19" & _
                " and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ" & _
                " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                " and " & _
                "  HCD=tb1.HCD)=1" & _
                " and " & _
                " (tb1.HCD<>'901'" & " and tb1.HCD<>'902'" & " and tb1.HCD<>'903'" & " and tb1.HCD<>'904'" & " and tb1.HCD<>'905'" & " and tb1.HCD<>'906'" & " and tb1.HCD<>'907'" & " and tb1.HCD<>'908'" & " and tb1.HCD<>'909'" & " and tb1.HCD<>'910'" & " and tb1.HCD<>'911'" & " and tb1.HCD<>'912'" & " and tb1.HCD<>'913'" & " and tb1.HCD<>'914') "
        End If
        ' The Catch always rethrows, so callers only ever get True, even when no row matches, or
        ' else an exception.
        DJOY07046F05 = False
        ' Only execution and formatting are guarded. Anything that fails from here on surfaces
        ' with the method name prefixed, and the readers are still disposed.
        Try
            ' The query has no ORDER BY, so rows come back in whatever order the database returns
            ' them, and the record order in JISYFDW follows that order.
            jis01 = dbj.ExecuteSql2(strSQL01)

            ' With no matching rows, no record is added and the call still returns True.
            If jis01.HasRows = True Then

                ' Each pass runs its own inner query, so one call makes one database round trip
                ' plus one more per DIV 19 row.
                Do While jis01.Read

                    ' The inner query keys on this value printed as yyyy/MM/dd, so NENDO 1 April
                    ' 2019 gives '2019/04/01'. In a .NET custom format "/" is replaced by the
                    ' current culture's date separator, so the literal follows the thread culture.
                    Dim J_開始年月日 As Date
                    ' NENDO is converted to Date through late binding. A NULL or unparseable NENDO
                    ' throws here and ends the whole call.
                    J_開始年月日 = jis01("tb1_NENDO")
                    ' Cleared first because the string is built only with &=.
                    strSQL02 = ""
                    ' Columns run from t1 to t6, nine figures each, in the same order as the jsi
                    ' slots are filled below, so the slot arithmetic depends on this order.
                    strSQL02 &= "SELECT t1.J0001 As t1_J0001," & _
                        "t1.J0011 As t1_J0011," & _
                        "t1.J0012 As t1_J0012," & _
                        "t1.J0013 As t1_J0013," & _
                        "t1.J0014 As t1_J0014," & _
                        "t1.J0015 As t1_J0015," & _
                        "t1.J0017 As t1_J0017," & _
                        "t1.J0018 As t1_J0018," & _
                        "t1.J0019 As t1_J0019," & _
                        "t2.J0001 As t2_J0001," & _
                        "t2.J0011 As t2_J0011," & _
                        "t2.J0012 As t2_J0012," & _
                        "t2.J0013 As t2_J0013," & _
                        "t2.J0014 As t2_J0014," & _
                        "t2.J0015 As t2_J0015," & _
                        "t2.J0017 As t2_J0017," & _
                        "t2.J0018 As t2_J0018," & _
                        "t2.J0019 As t2_J0019," & _
                        "t3.J0001 As t3_J0001," & _
                        "t3.J0011 As t3_J0011," & _
                        "t3.J0012 As t3_J0012," & _
                        "t3.J0013 As t3_J0013," & _
                        "t3.J0014 As t3_J0014," & _
                        "t3.J0015 As t3_J0015," & _
                        "t3.J0017 As t3_J0017," & _
                        "t3.J0018 As t3_J0018," & _
                        "t3.J0019 As t3_J0019," & _
                        "t4.J0001 As t4_J0001," & _
                        "t4.J0011 As t4_J0011," & _
                        "t4.J0012 As t4_J0012," & _
                        "t4.J0013 As t4_J0013," & _
                        "t4.J0014 As t4_J0014," & _
                        "t4.J0015 As t4_J0015," & _
                        "t4.J0017 As t4_J0017," & _
                        "t4.J0018 As t4_J0018," & _
                        "t4.J0019 As t4_J0019," & _
                        "t5.J0001 As t5_J0001," & _
                        "t5.J0011 As t5_J0011," & _
                        "t5.J0012 As t5_J0012," & _
                        "t5.J0013 As t5_J0013," & _
                        "t5.J0014 As t5_J0014," & _
                        "t5.J0015 As t5_J0015," & _
                        "t5.J0017 As t5_J0017," & _
                        "t5.J0018 As t5_J0018," & _
                        "t5.J0019 As t5_J0019," & _
                        "t6.J0001 As t6_J0001," & _
                        "t6.J0011 As t6_J0011," & _
                        "t6.J0012 As t6_J0012," & _
                        "t6.J0013 As t6_J0013," & _
                        "t6.J0014 As t6_J0014," & _
                        "t6.J0015 As t6_J0015," & _
                        "t6.J0017 As t6_J0017," & _
                        "t6.J0018 As t6_J0018," & _
                        "t6.J0019 As t6_J0019"
                    ' There are six aliases of one table, one per facility type, so a single
                    ' result row carries the figures of all six types.
                    strSQL02 &= " FROM JISY08F41B As t1,JISY08F41B As t2,JISY08F41B As t3,JISY08F41B As t4,JISY08F41B As t5,JISY08F41B As t6"
                    ' All six aliases are tied to the same year, prefecture and insurer, so this
                    ' is an inner join. If any of DIV 20 to 25 is missing for that key, no row
                    ' comes back and every slot of jsi keeps its start value.
                    strSQL02 &= " WHERE " & _
                        "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND " & _
                        "t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND " & _
                        "t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND " & _
                        "t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND " & _
                        "t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & _
                        " t1.NENDO='" & J_開始年月日.ToString("yyyy/MM/dd") & "'" & _
                        " AND t1.TCD=" & jis01("tb1_TCD") & _
                        " AND t1.HCD=" & jis01("tb1_HCD")
                    ' The database evaluates 01+19 through 06+19 to DIV 20 through 25, one row per
                    ' facility type. The outer query reads the DIV 19 row, which the comments call
                    ' the total. Renumbering either side breaks the pairing between the total and
                    ' the six types.
                    strSQL02 &= " AND t1.DIV=01+19" & _
                        " AND t2.DIV=02+19" & _
                        " AND t3.DIV=03+19" & _
                        " AND t4.DIV=04+19" & _
                        " AND t5.DIV=05+19" & _
                        " AND t6.DIV=06+19"

                    ' The previous row's reader is released before its variable is overwritten.
                    ' Without this step every earlier inner reader would stay open until the call
                    ' ends, because Finally only sees the last one.
                    If Not jisyReader Is Nothing Then jisyReader.Dispose()
                    ' Runs while jis01 is still open and positioned on the current row, through
                    ' the same dbj object.
                    jisyReader = dbj.ExecuteSql2(strSQL02)

                    ' jsi(54) holds 55 slots, and slot 54 is never filled. Type k (t1 to t6) uses
                    ' slots 9*(k-1) to 9*(k-1)+8 in the column order J0001, J0011, J0012, J0013,
                    ' J0014, J0015, J0017, J0018, J0019. For example, t3_J0013 lands in 9*2+3 =
                    ' 21. With no row, or a NULL column, an amount slot keeps "0" and is written as
                    ' zero; a J0001 slot stays Nothing.
                    Dim jsi(54) As String
                    ' k Mod 9 = 0 picks out slots 0, 9, 18, 27, 36 and 45, the J0001 slot of each
                    ' type, and the loop skips them.
                    For k As Integer = 0 To 53
                        ' Because an amount slot starts as "0", a missing amount passes the >= 0
                        ' test and Decimal.Parse below and is written as "0000000000000", thirteen
                        ' zeros.
                        If k Mod 9 <> 0 Then jsi(k) = "0"
                    Next
                    ' Only the first joined row is read. If the key has more than one row for some
                    ' DIV, the join returns several rows and the others are ignored.
                    If jisyReader.HasRows = True AndAlso jisyReader.Read() Then
                        '種類別
                        '定員
                        If IsDBNull(jisyReader("t1_J0001")) = False Then jsi(0) = jisyReader("t1_J0001")
                        '在籍人員
                        If IsDBNull(jisyReader("t1_J0011")) = False Then jsi(1) = jisyReader("t1_J0011")

                        '入所待期間30日以内
                        If IsDBNull(jisyReader("t1_J0012")) = False Then jsi(2) = jisyReader("t1_J0012")
                        '入所待期間31日以上
                        If IsDBNull(jisyReader("t1_J0013")) = False Then jsi(3) = jisyReader("t1_J0013")
                        '入院数うち要介護ⅰ
                        If IsDBNull(jisyReader("t1_J0014")) = False Then jsi(4) = jisyReader("t1_J0014")
                        '入院数うち要介護ⅱ
                        If IsDBNull(jisyReader("t1_J0015")) = False Then jsi(5) = jisyReader("t1_J0015")
                        '求人数
                        If IsDBNull(jisyReader("t1_J0017")) = False Then jsi(6) = jisyReader("t1_J0017")
                        '採用数
                        If IsDBNull(jisyReader("t1_J0018")) = False Then jsi(7) = jisyReader("t1_J0018")
                        '従事者(分母)
                        If IsDBNull(jisyReader("t1_J0019")) = False Then jsi(8) = jisyReader("t1_J0019")

                        '種類別
                        '定員
                        If IsDBNull(jisyReader("t2_J0001")) = False Then jsi(9) = jisyReader("t2_J0001")
                        '在籍人員
                        If IsDBNull(jisyReader("t2_J0011")) = False Then jsi(10) = jisyReader("t2_J0011")

                        '入所待期間30日以内
                        If IsDBNull(jisyReader("t2_J0012")) = False Then jsi(11) = jisyReader("t2_J0012")
                        '入所待期間31日以上
                        If IsDBNull(jisyReader("t2_J0013")) = False Then jsi(12) = jisyReader("t2_J0013")
                        '入院数うち要介護ⅰ
                        If IsDBNull(jisyReader("t2_J0014")) = False Then jsi(13) = jisyReader("t2_J0014")
                        '入院数うち要介護ⅱ
                        If IsDBNull(jisyReader("t2_J0015")) = False Then jsi(14) = jisyReader("t2_J0015")
                        '求人数
                        If IsDBNull(jisyReader("t2_J0017")) = False Then jsi(15) = jisyReader("t2_J0017")
                        '採用数
                        If IsDBNull(jisyReader("t2_J0018")) = False Then jsi(16) = jisyReader("t2_J0018")
                        '従事者(分母)
                        If IsDBNull(jisyReader("t2_J0019")) = False Then jsi(17) = jisyReader("t2_J0019")

                        '種類別
                        '定員
                        If IsDBNull(jisyReader("t3_J0001")) = False Then jsi(18) = jisyReader("t3_J0001")
                        '在籍人員
                        If IsDBNull(jisyReader("t3_J0011")) = False Then jsi(19) = jisyReader("t3_J0011")

                        '入所待期間30日以内
                        If IsDBNull(jisyReader("t3_J0012")) = False Then jsi(20) = jisyReader("t3_J0012")
                        '入所待期間31日以上
                        If IsDBNull(jisyReader("t3_J0013")) = False Then jsi(21) = jisyReader("t3_J0013")
                        '入院数うち要介護ⅰ
                        If IsDBNull(jisyReader("t3_J0014")) = False Then jsi(22) = jisyReader("t3_J0014")
                        '入院数うち要介護ⅱ
                        If IsDBNull(jisyReader("t3_J0015")) = False Then jsi(23) = jisyReader("t3_J0015")
                        '求人数
                        If IsDBNull(jisyReader("t3_J0017")) = False Then jsi(24) = jisyReader("t3_J0017")
                        '採用数
                        If IsDBNull(jisyReader("t3_J0018")) = False Then jsi(25) = jisyReader("t3_J0018")
                        '従事者(分母)
                        If IsDBNull(jisyReader("t3_J0019")) = False Then jsi(26) = jisyReader("t3_J0019")

                        '種類別
                        '定員
                        If IsDBNull(jisyReader("t4_J0001")) = False Then jsi(27) = jisyReader("t4_J0001")
                        '在籍人員
                        If IsDBNull(jisyReader("t4_J0011")) = False Then jsi(28) = jisyReader("t4_J0011")

                        '入所待期間30日以内
                        If IsDBNull(jisyReader("t4_J0012")) = False Then jsi(29) = jisyReader("t4_J0012")
                        '入所待期間31日以上
                        If IsDBNull(jisyReader("t4_J0013")) = False Then jsi(30) = jisyReader("t4_J0013")
                        '入院数うち要介護ⅰ
                        If IsDBNull(jisyReader("t4_J0014")) = False Then jsi(31) = jisyReader("t4_J0014")
                        '入院数うち要介護ⅱ
                        If IsDBNull(jisyReader("t4_J0015")) = False Then jsi(32) = jisyReader("t4_J0015")
                        '求人数
                        If IsDBNull(jisyReader("t4_J0017")) = False Then jsi(33) = jisyReader("t4_J0017")
                        '採用数
                        If IsDBNull(jisyReader("t4_J0018")) = False Then jsi(34) = jisyReader("t4_J0018")
                        '従事者(分母)
                        If IsDBNull(jisyReader("t4_J0019")) = False Then jsi(35) = jisyReader("t4_J0019")

                        '種類別
                        '定員
                        If IsDBNull(jisyReader("t5_J0001")) = False Then jsi(36) = jisyReader("t5_J0001")
                        '在籍人員
                        If IsDBNull(jisyReader("t5_J0011")) = False Then jsi(37) = jisyReader("t5_J0011")

                        '入所待期間30日以内
                        If IsDBNull(jisyReader("t5_J0012")) = False Then jsi(38) = jisyReader("t5_J0012")
                        '入所待期間31日以上
                        If IsDBNull(jisyReader("t5_J0013")) = False Then jsi(39) = jisyReader("t5_J0013")
                        '入院数うち要介護ⅰ
                        If IsDBNull(jisyReader("t5_J0014")) = False Then jsi(40) = jisyReader("t5_J0014")
                        '入院数うち要介護ⅱ
                        If IsDBNull(jisyReader("t5_J0015")) = False Then jsi(41) = jisyReader("t5_J0015")
                        '求人数
                        If IsDBNull(jisyReader("t5_J0017")) = False Then jsi(42) = jisyReader("t5_J0017")
                        '採用数
                        If IsDBNull(jisyReader("t5_J0018")) = False Then jsi(43) = jisyReader("t5_J0018")
                        '従事者(分母)
                        If IsDBNull(jisyReader("t5_J0019")) = False Then jsi(44) = jisyReader("t5_J0019")

                        '種類別
                        '定員
                        If IsDBNull(jisyReader("t6_J0001")) = False Then jsi(45) = jisyReader("t6_J0001")
                        '在籍人員
                        If IsDBNull(jisyReader("t6_J0011")) = False Then jsi(46) = jisyReader("t6_J0011")

                        '入所待期間30日以内
                        If IsDBNull(jisyReader("t6_J0012")) = False Then jsi(47) = jisyReader("t6_J0012")
                        '入所待期間31日以上
                        If IsDBNull(jisyReader("t6_J0013")) = False Then jsi(48) = jisyReader("t6_J0013")
                        '入院数うち要介護ⅰ
                        If IsDBNull(jisyReader("t6_J0014")) = False Then jsi(49) = jisyReader("t6_J0014")
                        '入院数うち要介護ⅱ
                        If IsDBNull(jisyReader("t6_J0015")) = False Then jsi(50) = jisyReader("t6_J0015")
                        '求人数
                        If IsDBNull(jisyReader("t6_J0017")) = False Then jsi(51) = jisyReader("t6_J0017")
                        '採用数
                        If IsDBNull(jisyReader("t6_J0018")) = False Then jsi(52) = jisyReader("t6_J0018")
                        '従事者(分母)
                        If IsDBNull(jisyReader("t6_J0019")) = False Then jsi(53) = jisyReader("t6_J0019")
                    End If


                    '種類別　総数
                    '種類別
                    '定員
                    Dim J1t1 As String = jsi(0)
                    ' Each JnTk takes jsi(9*(k-1)+n-1): the digit after J is the figure and the
                    ' digit after t is the facility type. For example, J4t5 is jsi(9*4+3) =
                    ' jsi(39).
                    Dim J1t2 As String = jsi(9)
                    ' J1t3 goes to JISYFDW(50). Each J1tk lands in column 47+k, next to the total
                    ' in 47, padded with spaces up to 10 by LenB in the same way as the total.
                    Dim J1t3 As String = jsi(18)
                    Dim J1t4 As String = jsi(27)
                    Dim J1t5 As String = jsi(36)
                    ' J1t6 goes to column 53, the last of the J0001 block 47 to 53.
                    Dim J1t6 As String = jsi(45)
                    '在籍人員
                    Dim J2t1 As String = jsi(1)
                    ' Each J2tk lands in column 85+8*(k-1), and the J3 to J9 series follow in the
                    ' next seven columns, so J2t2 goes to 93 and J9t2 to 100.
                    Dim J2t2 As String = jsi(10)
                    Dim J2t3 As String = jsi(19)
                    Dim J2t4 As String = jsi(28)
                    Dim J2t5 As String = jsi(37)
                    ' J2t6 goes to column 125, the first of the sixth type's block.
                    Dim J2t6 As String = jsi(46)
                    '入所待期間30日以内
                    Dim J3t1 As String = jsi(2)
                    ' The figure is still a string here. The later J3tk >= 0 test converts it to a
                    ' number under late binding, so a non-numeric value throws at that test, not
                    ' at this assignment.
                    Dim J3t2 As String = jsi(11)
                    Dim J3t3 As String = jsi(20)
                    Dim J3t4 As String = jsi(29)
                    Dim J3t5 As String = jsi(38)
                    Dim J3t6 As String = jsi(47)
                    '入所待期間31日以上
                    Dim J4t1 As String = jsi(3)
                    ' J4t5 ends up in JISYFDW(119), because 85 + 8*4 + 2 = 119.
                    Dim J4t2 As String = jsi(12)
                    Dim J4t3 As String = jsi(21)
                    Dim J4t4 As String = jsi(30)
                    Dim J4t5 As String = jsi(39)
                    Dim J4t6 As String = jsi(48)
                    '入院数うち要介護ⅰ
                    Dim J5t1 As String = jsi(4)
                    ' The twelve-zero format rounds a value with a fraction to a whole number, so
                    ' "3.6" is written as "0000000000004".
                    Dim J5t2 As String = jsi(13)
                    Dim J5t3 As String = jsi(22)
                    Dim J5t4 As String = jsi(31)
                    Dim J5t5 As String = jsi(40)
                    Dim J5t6 As String = jsi(49)
                    '入院数うち要介護ⅱ
                    Dim J6t1 As String = jsi(5)
                    ' A negative figure is written as "-" plus the absolute value, so "-7" becomes
                    ' "-000000000007", still thirteen characters.
                    Dim J6t2 As String = jsi(14)
                    Dim J6t3 As String = jsi(23)
                    Dim J6t4 As String = jsi(32)
                    Dim J6t5 As String = jsi(41)
                    Dim J6t6 As String = jsi(50)
                    '求人数
                    Dim J7t1 As String = jsi(6)
                    ' The J7 series is multiplied by 100000 before formatting, the same scaling as
                    ' the total J0017, so "1.5" becomes 150000 and is written as "0000000150000".
                    Dim J7t2 As String = jsi(15)
                    Dim J7t3 As String = jsi(24)
                    Dim J7t4 As String = jsi(33)
                    Dim J7t5 As String = jsi(42)
                    ' A value that needs more than twelve digits after scaling is written in full,
                    ' so the field then grows past thirteen characters.
                    Dim J7t6 As String = jsi(51)
                    '採用数
                    Dim J8t1 As String = jsi(7)
                    ' J8tk goes to column 91+8*(k-1), between the J7 and J9 columns of the same
                    ' type.
                    Dim J8t2 As String = jsi(16)
                    Dim J8t3 As String = jsi(25)
                    Dim J8t4 As String = jsi(34)
                    Dim J8t5 As String = jsi(43)
                    Dim J8t6 As String = jsi(52)
                    '従事者(分母)
                    Dim J9t1 As String = jsi(8)
                    ' The J9 series fills the last column of each block, 92+8*(k-1), so J9t1 goes
                    ' to 92.
                    Dim J9t2 As String = jsi(17)
                    Dim J9t3 As String = jsi(26)
                    Dim J9t4 As String = jsi(35)
                    Dim J9t5 As String = jsi(44)
                    ' J9t6 goes to 132, the highest column this method writes. Columns 7 to 46, 54
                    ' to 76 and 133 to 200 of each new record are never assigned here and stay
                    ' Nothing unless other code fills them.
                    Dim J9t6 As String = jsi(53)


                    ' OUTCNT is raised before the write, so each record takes the column after the
                    ' last one already in JISYFDW.
                    OUTCNT = OUTCNT + 1
                    ' A null figure in the DIV 19 row cannot go through the comparison and
                    ' Decimal.Parse below. The call then fails through the Catch, and the records
                    ' already added, including this half-filled one, stay in JISYFDW.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '年度 2    9to10
                    JISYFDW(0, OUTCNT) = Date.Parse(jis01("tb1_NENDO")).ToString("yy")

                    '都道府県番号　2 　11to12
                    JISYFDW(1, OUTCNT) = Val(jis01("tb1_TCD")).ToString("00")

                    '保険者番号		13to15
                    JISYFDW(2, OUTCNT) = Val(jis01("tb1_HCD")).ToString("000")

                    '調査票種類 2    16to17
                    JISYFDW(3, OUTCNT) = "05"

                    '作成年月日（西暦年6）    18to23
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    '作成主体区分     24
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & jis01("tb1_HCD") & " and TCD=" & jis01("tb1_TCD"))).ToString("0")

                    'ダミー
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    '種類別　総数
                    '定員
                    JISYFDW(47, OUTCNT) = If(LenB(jis01("tb1_J0001")) < 10, jis01("tb1_J0001") & New String(" "c, 10 - LenB(jis01("tb1_J0001"))), jis01("tb1_J0001"))

                    '在籍人員
                    JISYFDW(77, OUTCNT) = If(jis01("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(jis01("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(jis01("tb1_J0011"))).ToString("000000000000"))

                    '入所待期間30日以内
                    JISYFDW(78, OUTCNT) = If(jis01("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(jis01("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(jis01("tb1_J0012"))).ToString("000000000000"))

                    '入所待期間31日以上
                    JISYFDW(79, OUTCNT) = If(jis01("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(jis01("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(jis01("tb1_J0013"))).ToString("000000000000"))

                    '入院数うち要介護ⅰ
                    JISYFDW(80, OUTCNT) = If(jis01("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(jis01("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(jis01("tb1_J0014"))).ToString("000000000000"))

                    '入院数うち要介護ⅱ
                    JISYFDW(81, OUTCNT) = If(jis01("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(jis01("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(jis01("tb1_J0015"))).ToString("000000000000"))

                    '求人数
                    JISYFDW(82, OUTCNT) = If(jis01("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(jis01("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(jis01("tb1_J0017") * 100000)).ToString("000000000000"))

                    '採用数
                    JISYFDW(83, OUTCNT) = If(jis01("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(jis01("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(jis01("tb1_J0018"))).ToString("000000000000"))

                    '従事者(分母)
                    JISYFDW(84, OUTCNT) = If(jis01("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(jis01("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(jis01("tb1_J0019"))).ToString("000000000000"))

                    '種類別 介護老人福祉施設　定員
                    JISYFDW(48, OUTCNT) = If(LenB(J1t1) < 10, J1t1 & New String(" "c, 10 - LenB(J1t1)), J1t1)

                    '在籍人員
                    JISYFDW(85, OUTCNT) = If(J2t1 >= 0, "0" & Abs(Decimal.Parse(J2t1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2t1)).ToString("000000000000"))

                    '入所待期間30日以内
                    JISYFDW(86, OUTCNT) = If(J3t1 >= 0, "0" & Abs(Decimal.Parse(J3t1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J3t1)).ToString("000000000000"))

                    '入所待期間31日以上
                    JISYFDW(87, OUTCNT) = If(J4t1 >= 0, "0" & Abs(Decimal.Parse(J4t1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J4t1)).ToString("000000000000"))

                    '入院数うち要介護１
                    JISYFDW(88, OUTCNT) = If(J5t1 >= 0, "0" & Abs(Decimal.Parse(J5t1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J5t1)).ToString("000000000000"))

                    '入院数うち要介護２
                    JISYFDW(89, OUTCNT) = If(J6t1 >= 0, "0" & Abs(Decimal.Parse(J6t1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J6t1)).ToString("000000000000"))

                    '求人数
                    JISYFDW(90, OUTCNT) = If(J7t1 >= 0, "0" & Abs(Decimal.Parse(J7t1 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J7t1 * 100000)).ToString("000000000000"))

                    '採用数
                    JISYFDW(91, OUTCNT) = If(J8t1 >= 0, "0" & Abs(Decimal.Parse(J8t1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J8t1)).ToString("000000000000"))

                    '従事者(分母)
                    JISYFDW(92, OUTCNT) = If(J9t1 >= 0, "0" & Abs(Decimal.Parse(J9t1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J9t1)).ToString("000000000000"))

                    '介護老人福祉施設（局）　定員
                    JISYFDW(49, OUTCNT) = If(LenB(J1t2) < 10, J1t2 & New String(" "c, 10 - LenB(J1t2)), J1t2)

                    '在籍人員
                    JISYFDW(93, OUTCNT) = If(J2t2 >= 0, "0" & Abs(Decimal.Parse(J2t2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2t2)).ToString("000000000000"))

                    '入所待期間30日以内
                    JISYFDW(94, OUTCNT) = If(J3t2 >= 0, "0" & Abs(Decimal.Parse(J3t2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J3t2)).ToString("000000000000"))

                    '入所待期間31日以上
                    JISYFDW(95, OUTCNT) = If(J4t2 >= 0, "0" & Abs(Decimal.Parse(J4t2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J4t2)).ToString("000000000000"))

                    '入院数うち要介護ⅰ
                    JISYFDW(96, OUTCNT) = If(J5t2 >= 0, "0" & Abs(Decimal.Parse(J5t2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J5t2)).ToString("000000000000"))

                    '入院数うち要介護ⅱ
                    JISYFDW(97, OUTCNT) = If(J6t2 >= 0, "0" & Abs(Decimal.Parse(J6t2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J6t2)).ToString("000000000000"))

                    '求人数
                    JISYFDW(98, OUTCNT) = If(J7t2 >= 0, "0" & Abs(Decimal.Parse(J7t2 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J7t2 * 100000)).ToString("000000000000"))

                    '採用数
                    JISYFDW(99, OUTCNT) = If(J8t2 >= 0, "0" & Abs(Decimal.Parse(J8t2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J8t2)).ToString("000000000000"))

                    '従事者(分母)
                    JISYFDW(100, OUTCNT) = If(J9t2 >= 0, "0" & Abs(Decimal.Parse(J9t2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J9t2)).ToString("000000000000"))

                    '介護老人保健施設　定員
                    JISYFDW(50, OUTCNT) = If(LenB(J1t3) < 10, J1t3 & New String(" "c, 10 - LenB(J1t3)), J1t3)

                    '在籍人員
                    JISYFDW(101, OUTCNT) = If(J2t3 >= 0, "0" & Abs(Decimal.Parse(J2t3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2t3)).ToString("000000000000"))

                    '入所待期間30日以内
                    JISYFDW(102, OUTCNT) = If(J3t3 >= 0, "0" & Abs(Decimal.Parse(J3t3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J3t3)).ToString("000000000000"))

                    '入所待期間31日以上
                    JISYFDW(103, OUTCNT) = If(J4t3 >= 0, "0" & Abs(Decimal.Parse(J4t3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J4t3)).ToString("000000000000"))

                    '入院数うち要介護１
                    JISYFDW(104, OUTCNT) = If(J5t3 >= 0, "0" & Abs(Decimal.Parse(J5t3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J5t3)).ToString("000000000000"))

                    '入院数うち要介護２
                    JISYFDW(105, OUTCNT) = If(J6t3 >= 0, "0" & Abs(Decimal.Parse(J6t3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J6t3)).ToString("000000000000"))

                    '求人数
                    JISYFDW(106, OUTCNT) = If(J7t3 >= 0, "0" & Abs(Decimal.Parse(J7t3 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J7t3 * 100000)).ToString("000000000000"))

                    '採用数
                    JISYFDW(107, OUTCNT) = If(J8t3 >= 0, "0" & Abs(Decimal.Parse(J8t3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J8t3)).ToString("000000000000"))

                    '従事者(分母)
                    JISYFDW(108, OUTCNT) = If(J9t3 >= 0, "0" & Abs(Decimal.Parse(J9t3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J9t3)).ToString("000000000000"))

                    '介護療養型医療施設（局）　定員
                    JISYFDW(51, OUTCNT) = If(LenB(J1t4) < 10, J1t4 & New String(" "c, 10 - LenB(J1t4)), J1t4)

                    '在籍人員
                    JISYFDW(109, OUTCNT) = If(J2t4 >= 0, "0" & Abs(Decimal.Parse(J2t4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2t4)).ToString("000000000000"))

                    '入所待期間30日以内
                    JISYFDW(110, OUTCNT) = If(J3t4 >= 0, "0" & Abs(Decimal.Parse(J3t4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J3t4)).ToString("000000000000"))

                    '入所待期間31日以上
                    JISYFDW(111, OUTCNT) = If(J4t4 >= 0, "0" & Abs(Decimal.Parse(J4t4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J4t4)).ToString("000000000000"))

                    '入院数うち要介護ⅰ
                    JISYFDW(112, OUTCNT) = If(J5t4 >= 0, "0" & Abs(Decimal.Parse(J5t4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J5t4)).ToString("000000000000"))

                    '入院数うち要介護ⅱ
                    JISYFDW(113, OUTCNT) = If(J6t4 >= 0, "0" & Abs(Decimal.Parse(J6t4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J6t4)).ToString("000000000000"))

                    '求人数
                    JISYFDW(114, OUTCNT) = If(J7t4 >= 0, "0" & Abs(Decimal.Parse(J7t4 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J7t4 * 100000)).ToString("000000000000"))

                    '採用数
                    JISYFDW(115, OUTCNT) = If(J8t4 >= 0, "0" & Abs(Decimal.Parse(J8t4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J8t4)).ToString("000000000000"))

                    '従事者(分母)
                    JISYFDW(116, OUTCNT) = If(J9t4 >= 0, "0" & Abs(Decimal.Parse(J9t4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J9t4)).ToString("000000000000"))

                    '経過的介護療養型医療施設（局）　定員
                    JISYFDW(52, OUTCNT) = If(LenB(J1t5) < 10, J1t5 & New String(" "c, 10 - LenB(J1t5)), J1t5)

                    '在籍人員
                    JISYFDW(117, OUTCNT) = If(J2t5 >= 0, "0" & Abs(Decimal.Parse(J2t5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2t5)).ToString("000000000000"))

                    '入所待期間30日以内
                    JISYFDW(118, OUTCNT) = If(J3t5 >= 0, "0" & Abs(Decimal.Parse(J3t5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J3t5)).ToString("000000000000"))

                    '入所待期間31日以上
                    JISYFDW(119, OUTCNT) = If(J4t5 >= 0, "0" & Abs(Decimal.Parse(J4t5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J4t5)).ToString("000000000000"))

                    '入院数うち要介護１
                    JISYFDW(120, OUTCNT) = If(J5t5 >= 0, "0" & Abs(Decimal.Parse(J5t5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J5t5)).ToString("000000000000"))

                    '入院数うち要介護２
                    JISYFDW(121, OUTCNT) = If(J6t5 >= 0, "0" & Abs(Decimal.Parse(J6t5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J6t5)).ToString("000000000000"))

                    '求人数
                    JISYFDW(122, OUTCNT) = If(J7t5 >= 0, "0" & Abs(Decimal.Parse(J7t5 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J7t5 * 100000)).ToString("000000000000"))

                    '採用数
                    JISYFDW(123, OUTCNT) = If(J8t5 >= 0, "0" & Abs(Decimal.Parse(J8t5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J8t5)).ToString("000000000000"))

                    '従事者(分母)
                    JISYFDW(124, OUTCNT) = If(J9t5 >= 0, "0" & Abs(Decimal.Parse(J9t5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J9t5)).ToString("000000000000"))

                    '介護医療院　定員
                    JISYFDW(53, OUTCNT) = If(LenB(J1t6) < 10, J1t6 & New String(" "c, 10 - LenB(J1t6)), J1t6)

                    '在籍人員
                    JISYFDW(125, OUTCNT) = If(J2t6 >= 0, "0" & Abs(Decimal.Parse(J2t6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2t6)).ToString("000000000000"))

                    '入所待期間30日以内
                    JISYFDW(126, OUTCNT) = If(J3t6 >= 0, "0" & Abs(Decimal.Parse(J3t6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J3t6)).ToString("000000000000"))

                    '入所待期間31日以上
                    JISYFDW(127, OUTCNT) = If(J4t6 >= 0, "0" & Abs(Decimal.Parse(J4t6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J4t6)).ToString("000000000000"))

                    '入院数うち要介護１
                    JISYFDW(128, OUTCNT) = If(J5t6 >= 0, "0" & Abs(Decimal.Parse(J5t6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J5t6)).ToString("000000000000"))

                    '入院数うち要介護２
                    JISYFDW(129, OUTCNT) = If(J6t6 >= 0, "0" & Abs(Decimal.Parse(J6t6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J6t6)).ToString("000000000000"))

                    '求人数
                    JISYFDW(130, OUTCNT) = If(J7t6 >= 0, "0" & Abs(Decimal.Parse(J7t6 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J7t6 * 100000)).ToString("000000000000"))

                    '採用数
                    JISYFDW(131, OUTCNT) = If(J8t6 >= 0, "0" & Abs(Decimal.Parse(J8t6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J8t6)).ToString("000000000000"))

                    '従事者(分母)
                    JISYFDW(132, OUTCNT) = If(J9t6 >= 0, "0" & Abs(Decimal.Parse(J9t6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J9t6)).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("DJOY07046F05 " & ex.Message, ex)
        Finally
            ' Runs after both success and the rethrow. The inner reader is released first, then
            ' the outer reader it was read alongside.
            If Not jisyReader Is Nothing Then jisyReader.Dispose()
            ' jis01 stays Nothing only when the first query threw before returning a reader, and
            ' this check covers that case.
            If Not jis01 Is Nothing Then jis01.Dispose()
        End Try
        ' Set after Finally, so both readers are already disposed by the time the caller sees
        ' True.
        DJOY07046F05 = True
    End Function

    ''' <summary>
    ''' The value is parsed with NumberStyles.Integer, which allows surrounding white space and a
    ''' leading sign, under the invariant culture, and is written back in canonical form. For
    ''' example " 07" becomes "7", and only digits and a sign reach the SQL text.
    ''' </summary>
    Private Shared Function ToSqlInteger(ByVal value As String) As String
        ' Long.Parse throws ArgumentNullException for Nothing, FormatException for "" or text such
        ' as "1a", and OverflowException for values outside the Long range. These reach the caller
        ' unwrapped because both call sites run before the Try. "+12" becomes "12", and "-3" stays
        ' "-3".
        Return Long.Parse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
