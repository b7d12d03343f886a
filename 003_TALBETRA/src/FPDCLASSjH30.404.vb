' Builds the output records for one year range, prefecture and KBN, optionally limited to one
' insurer. It reads the DIV 23 summary rows of JISY08KF711, and for each one runs a six-way
' self-join that fetches the DIV 24 to 29 breakdown rows with the same year, prefecture, insurer
' and KBN. Each summary row and its breakdowns become one new record column of the two-dimensional
' JISYFDW array, indexed by the counter OUTCNT. Fields are fixed-width text: zero-padded codes,
' space-padded counts and 13-character signed amounts. The breakdown query runs once per outer row
' while the outer reader stays open, and both readers are disposed in Finally. OUTCNT and JISYFDW
' are not reset here, so repeated calls append after earlier output.
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports System.Math

Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Web

Partial Public Class FPDCLASSjH30

    '***  帳票ID：JOY070111
    '***  帳票名：保健事業状況一覧表

    Public Function DJOY070111F05(g開始年度 As String, g終了年度 As String, gKBN As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '////////////////////////////////////////////////////////////////////////////////////
        '   関数名　：DJOY070111F05
        '   処理概要：データ出力クラス制御関数
        '   戻り　値：True  --> 正常終了
        '////////////////////////////////////////////////////////////////////////////////////

        Dim dbReader As OdbcDataReader = Nothing
        ' Declared outside the loop so that Finally can still dispose the reader opened for the
        ' last summary row. Each loop pass disposes the previous reader before it opens the next
        ' one.
        Dim dbReader2 As OdbcDataReader = Nothing
        Dim tmpSql As String = ""
        Dim strsql2 As String = ""

        '--  eﾃﾞｰﾀ  -------------------------------------------------------------------------

        tmpSql = "Select "
        ' Each column gets a tb1_ alias because the loop reads the row by those names. NENDO, TCD,
        ' HCD and KBN key the breakdown query, and J0001 plus J0011 to J0019 fill the summary
        ' block of the output record.
        tmpSql = tmpSql & " tb1.NENDO As tb1_NENDO"
        tmpSql = tmpSql & ", tb1.TCD As tb1_TCD"
        tmpSql = tmpSql & ", tb1.HCD As tb1_HCD"
        tmpSql = tmpSql & ", tb1.J0001 As tb1_J0001"
        tmpSql = tmpSql & ", tb1.J0011 As tb1_J0011"
        tmpSql = tmpSql & ", tb1.J0012 As tb1_J0012"
        tmpSql = tmpSql & ", tb1.J0013 As tb1_J0013"
        tmpSql = tmpSql & ", tb1.J0014 As tb1_J0014"
        tmpSql = tmpSql & ", tb1.J0015 As tb1_J0015"
        tmpSql = tmpSql & ", tb1.J0016 As tb1_J0016"
        tmpSql = tmpSql & ", tb1.J0017 As tb1_J0017"
        tmpSql = tmpSql & ", tb1.J0018 As tb1_J0018"
        tmpSql = tmpSql & ", tb1.J0019 As tb1_J0019"

        tmpSql = tmpSql & ", tb1.NENDO  As tb1_NENDO "
        tmpSql = tmpSql & ", tb1.TCD  As tb1_TCD "
        tmpSql = tmpSql & ", tb1.HCD  As tb1_HCD "
        ' KBN is read only to key the breakdown join, so every breakdown row must match the
        ' summary row's KBN as well as its year, prefecture and insurer.
        tmpSql = tmpSql & ", tb1.KBN  As tb1_KBN "

        tmpSql = tmpSql & " from JISY08KF711 As tb1 "

        ' An empty insurer number lists every insurer of the prefecture that passes the master
        ' checks; any other value narrows the query to that one insurer. Both branches apply the
        ' same year, DIV, master, report-flag, excluded-code and KBN conditions.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' BETWEEN includes both ends and compares the year values as quoted literals. Doubling
            ' single quotes keeps a quote inside an argument from ending the literal. A start year
            ' after the end year gives no rows, so nothing is appended and the method still
            ' returns True.
            tmpSql = tmpSql & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            tmpSql = tmpSql & "  and "
            ' Val reads the leading number of the argument, so "07" is written as TCD=7 and a
            ' non-numeric string becomes TCD=0.
            tmpSql = tmpSql & " " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            tmpSql = tmpSql & "  and "
            ' DIV 23 selects the summary record. Its six breakdown records, DIV 24 to 29, are
            ' fetched for each row by the second query.
            tmpSql = tmpSql & " " & " tb1.DIV=23 "

            tmpSql = tmpSql & "and   "
            ' The insurer must exist in 保険者マスタ under the same prefecture; a summary row with no
            ' master entry is dropped.
            tmpSql = tmpSql & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "

            tmpSql = tmpSql & " and   "
            ' This scalar subquery must yield 1. When 報告マスタ has no row for the pair, the subquery
            ' is NULL, the comparison is not true, and the row is dropped.
            tmpSql = tmpSql & "(select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            tmpSql = tmpSql & " and   "
            tmpSql = tmpSql & "HCD=tb1.HCD)=1 "

            ' Codes 901 to 914 are compared as string literals and excluded in both branches.
            tmpSql = tmpSql & "and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

            tmpSql = tmpSql & "  and "
            ' KBN is matched exactly, as a quoted literal with doubled quotes.
            tmpSql = tmpSql & " " & " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        Else

            tmpSql = tmpSql & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            tmpSql = tmpSql & "  and "
            tmpSql = tmpSql & " " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "
            tmpSql = tmpSql & "  and "
            ' Val also drops leading zeros here, so "012" becomes HCD=12. The 901 to 914 exclusion
            ' still applies, so asking for insurer 905 returns no rows.
            tmpSql = tmpSql & " " & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " "
            tmpSql = tmpSql & "  and "
            tmpSql = tmpSql & " " & " tb1.DIV=23 "

            tmpSql = tmpSql & "and   "
            tmpSql = tmpSql & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "

            tmpSql = tmpSql & " and   "
            tmpSql = tmpSql & "(select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            tmpSql = tmpSql & " and   "
            tmpSql = tmpSql & "HCD=tb1.HCD)=1 "

            tmpSql = tmpSql & "and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

            tmpSql = tmpSql & "  and "
            tmpSql = tmpSql & " " & " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        End If

        ' The Catch block rethrows, so a failure reaches the caller as an exception rather than as
        ' this False. True is set only after the Try block completes.
        DJOY070111F05 = False

        Try

            ' The summary query runs once, and its reader stays open for the whole loop while a
            ' second reader is opened for each row.
            dbReader = dbj.ExecuteSql2(tmpSql)

            ' With no matching rows the loop is skipped, OUTCNT and JISYFDW are left unchanged,
            ' and the method returns True.
            If dbReader.HasRows Then

                Do Until dbReader.Read = False

                    ' NENDO must convert to Date. A value that cannot is an error, caught below
                    ' and rethrown with the method name. The Date supplies the year literal of the
                    ' breakdown query.
                    Dim prmNENDO As Date = dbReader("tb1_NENDO")

                    ' Cleared on each pass so the query holds only the keys of the current summary
                    ' row.
                    strsql2 = ""

                    ' Every breakdown alias contributes the same ten columns, prefixed t1_ to t6_
                    ' so the reader can tell them apart. Later, t1 maps to slots 0–9, t2 to 10–19,
                    ' and so on up to t6 in 50–59.
                    strsql2 = strsql2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six aliases of the same table, one per breakdown DIV, are tied together by
                    ' the join conditions that follow.
                    strsql2 = strsql2 & " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6"
                    ' The four join keys tie all six breakdown rows to the outer record's NENDO,
                    ' TCD, HCD and KBN. It is an inner join, so if any one of the six DIV rows is
                    ' absent the query returns no row and every slot of ARRAY_J keeps its start
                    ' value. The '/' in "yyyy/MM/dd" is the current culture's date separator, so
                    ' the literal follows the thread culture.
                    strsql2 = strsql2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND " & " t1.NENDO='" & prmNENDO.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & dbReader("tb1_TCD") & " AND t1.HCD=" & dbReader("tb1_HCD") & " AND t1.KBN   = '" & dbReader("tb1_KBN") & "'"
                    ' SQL evaluates these sums, so t1 is DIV 24, t2 is DIV 25, and so on up to t6
                    ' at DIV 29. Breakdown n is DIV 23+n, one step above the summary row's DIV 23.
                    strsql2 = strsql2 & " AND t1.DIV=01+23 AND t2.DIV=02+23 AND t3.DIV=03+23 AND t4.DIV=04+23 AND t5.DIV=05+23 AND t6.DIV=06+23"

                    ' Disposing the previous row's reader before replacing it keeps at most two
                    ' readers open: the outer one and the current breakdown one.
                    If dbReader2 IsNot Nothing Then dbReader2.Dispose()
                    dbReader2 = dbj.ExecuteSql2(strsql2)

                    '2ﾚｺｰﾄﾞ以上取得できる？
                    Dim ARRAY_J() As String

                    ' This gives 61 slots (0 to 60). Amount slots read by Decimal.Parse start as
                    ' "0", the others as Nothing. Slots 0–59 are the only ones filled. A NULL
                    ' column or a missing joined row leaves its slot at the start value.
                    ReDim ARRAY_J(60)
                    ' For breakdown 2, slots 11–16, 18 and 19 become "0". Slot 10 (its count) and
                    ' slot 17 (its value later scaled by 100000) stay Nothing. Slot 0 also stays
                    ' Nothing, because the loop starts at 1.
                    For k As Integer = 1 To 59
                        If k Mod 10 <> 0 AndAlso k Mod 10 <> 7 Then ARRAY_J(k) = "0"
                    Next

                    ' Only the first joined row is read; any further matches for the same keys are
                    ' ignored.
                    If dbReader2.HasRows AndAlso dbReader2.Read Then
                        ' Alias tn fills slots (n-1)*10 through (n-1)*10+9 in column order J0001,
                        ' then J0011 to J0019; for example, t3_J0015 lands in slot 25. A NULL
                        ' column skips its assignment.
                        If IsDBNull(dbReader2("t1_J0001")) = False Then ARRAY_J(0) = dbReader2("t1_J0001")
                        If IsDBNull(dbReader2("t1_J0011")) = False Then ARRAY_J(1) = dbReader2("t1_J0011")
                        If IsDBNull(dbReader2("t1_J0012")) = False Then ARRAY_J(2) = dbReader2("t1_J0012")
                        If IsDBNull(dbReader2("t1_J0013")) = False Then ARRAY_J(3) = dbReader2("t1_J0013")
                        If IsDBNull(dbReader2("t1_J0014")) = False Then ARRAY_J(4) = dbReader2("t1_J0014")
                        If IsDBNull(dbReader2("t1_J0015")) = False Then ARRAY_J(5) = dbReader2("t1_J0015")
                        If IsDBNull(dbReader2("t1_J0016")) = False Then ARRAY_J(6) = dbReader2("t1_J0016")
                        If IsDBNull(dbReader2("t1_J0017")) = False Then ARRAY_J(7) = dbReader2("t1_J0017")
                        If IsDBNull(dbReader2("t1_J0018")) = False Then ARRAY_J(8) = dbReader2("t1_J0018")
                        If IsDBNull(dbReader2("t1_J0019")) = False Then ARRAY_J(9) = dbReader2("t1_J0019")

                        If IsDBNull(dbReader2("t2_J0001")) = False Then ARRAY_J(10) = dbReader2("t2_J0001")
                        If IsDBNull(dbReader2("t2_J0011")) = False Then ARRAY_J(11) = dbReader2("t2_J0011")
                        If IsDBNull(dbReader2("t2_J0012")) = False Then ARRAY_J(12) = dbReader2("t2_J0012")
                        If IsDBNull(dbReader2("t2_J0013")) = False Then ARRAY_J(13) = dbReader2("t2_J0013")
                        If IsDBNull(dbReader2("t2_J0014")) = False Then ARRAY_J(14) = dbReader2("t2_J0014")
                        If IsDBNull(dbReader2("t2_J0015")) = False Then ARRAY_J(15) = dbReader2("t2_J0015")
                        If IsDBNull(dbReader2("t2_J0016")) = False Then ARRAY_J(16) = dbReader2("t2_J0016")
                        If IsDBNull(dbReader2("t2_J0017")) = False Then ARRAY_J(17) = dbReader2("t2_J0017")
                        If IsDBNull(dbReader2("t2_J0018")) = False Then ARRAY_J(18) = dbReader2("t2_J0018")
                        If IsDBNull(dbReader2("t2_J0019")) = False Then ARRAY_J(19) = dbReader2("t2_J0019")

                        If IsDBNull(dbReader2("t3_J0001")) = False Then ARRAY_J(20) = dbReader2("t3_J0001")
                        If IsDBNull(dbReader2("t3_J0011")) = False Then ARRAY_J(21) = dbReader2("t3_J0011")
                        If IsDBNull(dbReader2("t3_J0012")) = False Then ARRAY_J(22) = dbReader2("t3_J0012")
                        If IsDBNull(dbReader2("t3_J0013")) = False Then ARRAY_J(23) = dbReader2("t3_J0013")
                        If IsDBNull(dbReader2("t3_J0014")) = False Then ARRAY_J(24) = dbReader2("t3_J0014")
                        If IsDBNull(dbReader2("t3_J0015")) = False Then ARRAY_J(25) = dbReader2("t3_J0015")
                        If IsDBNull(dbReader2("t3_J0016")) = False Then ARRAY_J(26) = dbReader2("t3_J0016")
                        If IsDBNull(dbReader2("t3_J0017")) = False Then ARRAY_J(27) = dbReader2("t3_J0017")
                        If IsDBNull(dbReader2("t3_J0018")) = False Then ARRAY_J(28) = dbReader2("t3_J0018")
                        If IsDBNull(dbReader2("t3_J0019")) = False Then ARRAY_J(29) = dbReader2("t3_J0019")

                        If IsDBNull(dbReader2("t4_J0001")) = False Then ARRAY_J(30) = dbReader2("t4_J0001")
                        If IsDBNull(dbReader2("t4_J0011")) = False Then ARRAY_J(31) = dbReader2("t4_J0011")
                        If IsDBNull(dbReader2("t4_J0012")) = False Then ARRAY_J(32) = dbReader2("t4_J0012")
                        If IsDBNull(dbReader2("t4_J0013")) = False Then ARRAY_J(33) = dbReader2("t4_J0013")
                        If IsDBNull(dbReader2("t4_J0014")) = False Then ARRAY_J(34) = dbReader2("t4_J0014")
                        If IsDBNull(dbReader2("t4_J0015")) = False Then ARRAY_J(35) = dbReader2("t4_J0015")
                        If IsDBNull(dbReader2("t4_J0016")) = False Then ARRAY_J(36) = dbReader2("t4_J0016")
                        If IsDBNull(dbReader2("t4_J0017")) = False Then ARRAY_J(37) = dbReader2("t4_J0017")
                        If IsDBNull(dbReader2("t4_J0018")) = False Then ARRAY_J(38) = dbReader2("t4_J0018")
                        If IsDBNull(dbReader2("t4_J0019")) = False Then ARRAY_J(39) = dbReader2("t4_J0019")

                        If IsDBNull(dbReader2("t5_J0001")) = False Then ARRAY_J(40) = dbReader2("t5_J0001")
                        If IsDBNull(dbReader2("t5_J0011")) = False Then ARRAY_J(41) = dbReader2("t5_J0011")
                        If IsDBNull(dbReader2("t5_J0012")) = False Then ARRAY_J(42) = dbReader2("t5_J0012")
                        If IsDBNull(dbReader2("t5_J0013")) = False Then ARRAY_J(43) = dbReader2("t5_J0013")
                        If IsDBNull(dbReader2("t5_J0014")) = False Then ARRAY_J(44) = dbReader2("t5_J0014")
                        If IsDBNull(dbReader2("t5_J0015")) = False Then ARRAY_J(45) = dbReader2("t5_J0015")
                        If IsDBNull(dbReader2("t5_J0016")) = False Then ARRAY_J(46) = dbReader2("t5_J0016")
                        If IsDBNull(dbReader2("t5_J0017")) = False Then ARRAY_J(47) = dbReader2("t5_J0017")
                        If IsDBNull(dbReader2("t5_J0018")) = False Then ARRAY_J(48) = dbReader2("t5_J0018")
                        If IsDBNull(dbReader2("t5_J0019")) = False Then ARRAY_J(49) = dbReader2("t5_J0019")

                        If IsDBNull(dbReader2("t6_J0001")) = False Then ARRAY_J(50) = dbReader2("t6_J0001")
                        If IsDBNull(dbReader2("t6_J0011")) = False Then ARRAY_J(51) = dbReader2("t6_J0011")
                        If IsDBNull(dbReader2("t6_J0012")) = False Then ARRAY_J(52) = dbReader2("t6_J0012")
                        If IsDBNull(dbReader2("t6_J0013")) = False Then ARRAY_J(53) = dbReader2("t6_J0013")
                        If IsDBNull(dbReader2("t6_J0014")) = False Then ARRAY_J(54) = dbReader2("t6_J0014")
                        If IsDBNull(dbReader2("t6_J0015")) = False Then ARRAY_J(55) = dbReader2("t6_J0015")
                        If IsDBNull(dbReader2("t6_J0016")) = False Then ARRAY_J(56) = dbReader2("t6_J0016")
                        If IsDBNull(dbReader2("t6_J0017")) = False Then ARRAY_J(57) = dbReader2("t6_J0017")
                        If IsDBNull(dbReader2("t6_J0018")) = False Then ARRAY_J(58) = dbReader2("t6_J0018")
                        If IsDBNull(dbReader2("t6_J0019")) = False Then ARRAY_J(59) = dbReader2("t6_J0019")
                    End If

                    ' Each group of six locals takes the same position from all six ten-slot
                    ' blocks. This first group takes position 0, the count, from slots 0, 10, 20,
                    ' 30, 40 and 50.
                    Dim g01_健診受診実績_人数_集計 As String = ARRAY_J(0)
                    Dim g02_健診受診実績_人数_集団健診 As String = ARRAY_J(10)
                    Dim g03_健診受診実績_人数_健診事業所 As String = ARRAY_J(20)
                    Dim g04_健診受診実績_人数_人間ドック As String = ARRAY_J(30)
                    Dim g05_健診受診実績_人数_その他 As String = ARRAY_J(40)
                    Dim g06_健診受診実績_人数_健診実施機関 As String = ARRAY_J(50)

                    ' Positions 1 to 6 and 8 to 9, taken by this group and the ones that follow,
                    ' are the unscaled amounts that started as "0".
                    Dim g01_健診受診実績_受診率_集計 As String = ARRAY_J(1)
                    Dim g02_健診受診実績_受診率_集団健診 As String = ARRAY_J(11)
                    Dim g03_健診受診実績_受診率_健診事業所 As String = ARRAY_J(21)
                    Dim g04_健診受診実績_受診率_人間ドック As String = ARRAY_J(31)
                    Dim g05_健診受診実績_受診率_その他 As String = ARRAY_J(41)
                    Dim g06_健診受診実績_受診率_健診実施機関 As String = ARRAY_J(51)

                    Dim g01_健診受診実績_自己負担_窓口_無料 As String = ARRAY_J(2)
                    Dim g02_健診受診実績_自己負担_窓口_集団健診 As String = ARRAY_J(12)
                    Dim g03_健診受診実績_自己負担_窓口_健診事業所 As String = ARRAY_J(22)
                    Dim g04_健診受診実績_自己負担_窓口_人間ドック As String = ARRAY_J(32)
                    Dim g05_健診受診実績_自己負担_窓口_その他 As String = ARRAY_J(42)
                    Dim g06_健診受診実績_自己負担_窓口_健診実施機関 As String = ARRAY_J(52)

                    Dim g01_健診受診実績_自己負担_償還_無料 As String = ARRAY_J(3)
                    Dim g02_健診受診実績_自己負担_償還_集団健診 As String = ARRAY_J(13)
                    Dim g03_健診受診実績_自己負担_償還_健診事業所 As String = ARRAY_J(23)
                    Dim g04_健診受診実績_自己負担_償還_人間ドック As String = ARRAY_J(33)
                    Dim g05_健診受診実績_自己負担_償還_その他 As String = ARRAY_J(43)
                    Dim g06_健診受診実績_自己負担_償還_健診実施機関 As String = ARRAY_J(53)

                    Dim g01_健診受診実績_健診ｾﾝﾀ_無料 As String = ARRAY_J(4)
                    Dim g02_健診受診実績_健診ｾﾝﾀ_集団健診 As String = ARRAY_J(14)
                    Dim g03_健診受診実績_健診ｾﾝﾀ_健診事業所 As String = ARRAY_J(24)
                    Dim g04_健診受診実績_健診ｾﾝﾀ_人間ドック As String = ARRAY_J(34)
                    Dim g05_健診受診実績_健診ｾﾝﾀ_その他 As String = ARRAY_J(44)
                    Dim g06_健診受診実績_健診ｾﾝﾀ_健診実施機関 As String = ARRAY_J(54)

                    Dim g01_健診受診実績_委託者_無料 As String = ARRAY_J(5)
                    Dim g02_健診受診実績_委託者_集団健診 As String = ARRAY_J(15)
                    Dim g03_健診受診実績_委託者_健診事業所 As String = ARRAY_J(25)
                    Dim g04_健診受診実績_委託者_人間ドック As String = ARRAY_J(35)
                    Dim g05_健診受診実績_委託者_その他 As String = ARRAY_J(45)
                    Dim g06_健診受診実績_委託者_健診実施機関 As String = ARRAY_J(55)

                    Dim g01_健診受診実績_特別徴収の付加給付額 As String = ARRAY_J(6)
                    Dim g02_健診受診実績_特別徴収の付加給付額_集団健診 As String = ARRAY_J(16)
                    Dim g03_健診受診実績_特別徴収の付加給付額_健診事業所 As String = ARRAY_J(26)
                    Dim g04_健診受診実績_特別徴収の付加給付額_人間ドック As String = ARRAY_J(36)
                    Dim g05_健診受診実績_特別徴収の付加給付額_その他 As String = ARRAY_J(46)
                    Dim g06_健診受診実績_特別徴収の付加給付額_健診実施機関 As String = ARRAY_J(56)

                    ' Position 7 is the one amount that the start loop leaves Nothing, and it is
                    ' the one multiplied by 100000 when written.
                    Dim g01_健診受診実績_疲労度_集計 As String = ARRAY_J(7)
                    Dim g02_健診受診実績_疲労度_集団健診 As String = ARRAY_J(17)
                    Dim g03_健診受診実績_疲労度_健診事業所 As String = ARRAY_J(27)
                    Dim g04_健診受診実績_疲労度_人間ドック As String = ARRAY_J(37)
                    Dim g05_健診受診実績_疲労度_その他 As String = ARRAY_J(47)
                    Dim g06_健診受診実績_疲労度_健診実施機関 As String = ARRAY_J(57)

                    Dim g01_保健指導利用実績_信用者利用者 As String = ARRAY_J(8)
                    Dim g02_保健指導利用実績_信用者利用者_集団健診 As String = ARRAY_J(18)
                    Dim g03_保健指導利用実績_信用者利用者_健診事業所 As String = ARRAY_J(28)
                    Dim g04_保健指導利用実績_信用者利用者_人間ドック As String = ARRAY_J(38)
                    Dim g05_保健指導利用実績_信用者利用者_その他 As String = ARRAY_J(48)
                    Dim g06_保健指導利用実績_信用者利用者_健診実施機関 As String = ARRAY_J(58)

                    Dim g01_保健指導利用実績_信用者利用者_動機型支援 As String = ARRAY_J(9)
                    Dim g02_保健指導利用実績_信用者利用者_動機型支援_集団健診 As String = ARRAY_J(19)
                    Dim g03_保健指導利用実績_信用者利用者_動機型支援_健診事業所 As String = ARRAY_J(29)
                    Dim g04_保健指導利用実績_信用者利用者_動機型支援_人間ドック As String = ARRAY_J(39)
                    Dim g05_保健指導利用実績_信用者利用者_動機型支援_その他 As String = ARRAY_J(49)
                    Dim g06_保健指導利用実績_信用者利用者_動機型支援_健診実施機関 As String = ARRAY_J(59)

                    ' OUTCNT is not local, so its value carries over between calls. Each summary
                    ' row takes the next index, the first being one above the value OUTCNT had on
                    ' entry.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only grow the last dimension, so JISYFDW keeps 201 field
                    ' rows (0–200) and gains one record column per summary row. An existing array
                    ' with a different first bound makes this statement throw.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO; for example, a NENDO in 2023 gives "23".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yy") '06年報告年度

                    ' Val followed by the "00" format pads to two digits, so TCD 7 gives "07".
                    JISYFDW(1, OUTCNT) = (Val(dbReader("tb1_TCD"))).ToString("00") '13道府県番号

                    ' Same treatment for the insurer code with three digits, so HCD 12 gives
                    ' "012".
                    JISYFDW(2, OUTCNT) = (Val(dbReader("tb1_HCD"))).ToString("000") '03保険者番号

                    JISYFDW(3, OUTCNT) = "05" '02帳票種類  

                    ' The date of this run, not of the data, written as yyMMdd.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd") '06作成年月日

                    ' Refer2 is asked for DIV from 保険者マスタ for this insurer and prefecture. Val
                    ' turns its result into a number, so a non-numeric result is written as "0",
                    ' and the "0" format writes it without padding.
                    JISYFDW(5, OUTCNT) = (Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD")))).ToString("0") '00導入形態

                    ' Field 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84) '01メンバー用

                    ' The summary count is padded on the right with 10 − LenB spaces when LenB is
                    ' below 10. When LenB is 10 or more, the count is left as is, not cut. If LenB
                    ' returns 4, six spaces follow.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J0001")) < 10, dbReader("tb1_J0001") & Space(10 - LenB(dbReader("tb1_J0001"))), dbReader("tb1_J0001")) '41健診受診実績_人数_集計
                    ' Each amount becomes a sign character followed by its absolute value in
                    ' twelve digits. The sign is "0" for zero or above and "-" below zero, so 345
                    ' gives "0000000000345" and −12 gives "-000000000012". The format writes no
                    ' decimals, so a fraction is rounded to a whole number. A value of 13 or more
                    ' digits is written in full, making the field longer than 13 characters.
                    ' Fields 77–85 hold the summary amounts in the same nine-field layout used by
                    ' each breakdown block that follows.
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dbReader("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so 1.5 becomes 150000 and is
                    ' written "0000000150000"; up to five decimal places survive as digits.
                    JISYFDW(83, OUTCNT) = If(dbReader("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dbReader("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"))

                    ' Same right padding as the summary count, applied to breakdown 1's count from
                    ' slot 0. Breakdown counts go to fields 48–53, right after the summary count
                    ' in field 47.
                    JISYFDW(48, OUTCNT) = If(LenB(g01_健診受診実績_人数_集計) < 10, g01_健診受診実績_人数_集計 & Space(10 - LenB(g01_健診受診実績_人数_集計)), g01_健診受診実績_人数_集計)
                    ' Breakdown n writes nine amounts to columns 86+(n-1)*9 through 94+(n-1)*9,
                    ' and its count to column 47+n. For example, breakdown 3 uses count column 50
                    ' and amount columns 104–112. An unscaled value missing from the row or NULL
                    ' keeps its start value "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(g01_健診受診実績_受診率_集計 >= 0, "0" & Abs(Decimal.Parse(g01_健診受診実績_受診率_集計)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g01_健診受診実績_受診率_集計)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(g01_健診受診実績_自己負担_窓口_無料 >= 0, "0" & Abs(Decimal.Parse(g01_健診受診実績_自己負担_窓口_無料)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g01_健診受診実績_自己負担_窓口_無料)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(g01_健診受診実績_自己負担_償還_無料 >= 0, "0" & Abs(Decimal.Parse(g01_健診受診実績_自己負担_償還_無料)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g01_健診受診実績_自己負担_償還_無料)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(g01_健診受診実績_健診ｾﾝﾀ_無料 >= 0, "0" & Abs(Decimal.Parse(g01_健診受診実績_健診ｾﾝﾀ_無料)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g01_健診受診実績_健診ｾﾝﾀ_無料)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(g01_健診受診実績_委託者_無料 >= 0, "0" & Abs(Decimal.Parse(g01_健診受診実績_委託者_無料)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g01_健診受診実績_委託者_無料)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(g01_健診受診実績_特別徴収の付加給付額 >= 0, "0" & Abs(Decimal.Parse(g01_健診受診実績_特別徴収の付加給付額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g01_健診受診実績_特別徴収の付加給付額)).ToString("000000000000"))
                    ' The string slot is converted to a number for both the sign test and the
                    ' multiplication, so the same 100000 scaling as the summary's J0017 applies:
                    ' "0.25" becomes 25000.
                    JISYFDW(92, OUTCNT) = If(g01_健診受診実績_疲労度_集計 >= 0, "0" & Abs(Decimal.Parse(g01_健診受診実績_疲労度_集計 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g01_健診受診実績_疲労度_集計 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(g01_保健指導利用実績_信用者利用者 >= 0, "0" & Abs(Decimal.Parse(g01_保健指導利用実績_信用者利用者)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g01_保健指導利用実績_信用者利用者)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(g01_保健指導利用実績_信用者利用者_動機型支援 >= 0, "0" & Abs(Decimal.Parse(g01_保健指導利用実績_信用者利用者_動機型支援)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g01_保健指導利用実績_信用者利用者_動機型支援)).ToString("000000000000"))

                    ' Breakdown 2, the DIV 25 row: its count goes from slot 10 into field 49, and
                    ' its amounts go from slots 11–19 into fields 95–103, with the slot 17 value
                    ' scaled.
                    JISYFDW(49, OUTCNT) = If(LenB(g02_健診受診実績_人数_集団健診) < 10, g02_健診受診実績_人数_集団健診 & Space(10 - LenB(g02_健診受診実績_人数_集団健診)), g02_健診受診実績_人数_集団健診)
                    JISYFDW(95, OUTCNT) = If(g02_健診受診実績_受診率_集団健診 >= 0, "0" & Abs(Decimal.Parse(g02_健診受診実績_受診率_集団健診)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g02_健診受診実績_受診率_集団健診)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(g02_健診受診実績_自己負担_窓口_集団健診 >= 0, "0" & Abs(Decimal.Parse(g02_健診受診実績_自己負担_窓口_集団健診)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g02_健診受診実績_自己負担_窓口_集団健診)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(g02_健診受診実績_自己負担_償還_集団健診 >= 0, "0" & Abs(Decimal.Parse(g02_健診受診実績_自己負担_償還_集団健診)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g02_健診受診実績_自己負担_償還_集団健診)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(g02_健診受診実績_健診ｾﾝﾀ_集団健診 >= 0, "0" & Abs(Decimal.Parse(g02_健診受診実績_健診ｾﾝﾀ_集団健診)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g02_健診受診実績_健診ｾﾝﾀ_集団健診)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(g02_健診受診実績_委託者_集団健診 >= 0, "0" & Abs(Decimal.Parse(g02_健診受診実績_委託者_集団健診)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g02_健診受診実績_委託者_集団健診)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(g02_健診受診実績_特別徴収の付加給付額_集団健診 >= 0, "0" & Abs(Decimal.Parse(g02_健診受診実績_特別徴収の付加給付額_集団健診)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g02_健診受診実績_特別徴収の付加給付額_集団健診)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(g02_健診受診実績_疲労度_集団健診 >= 0, "0" & Abs(Decimal.Parse(g02_健診受診実績_疲労度_集団健診 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g02_健診受診実績_疲労度_集団健診 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(g02_保健指導利用実績_信用者利用者_集団健診 >= 0, "0" & Abs(Decimal.Parse(g02_保健指導利用実績_信用者利用者_集団健診)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g02_保健指導利用実績_信用者利用者_集団健診)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(g02_保健指導利用実績_信用者利用者_動機型支援_集団健診 >= 0, "0" & Abs(Decimal.Parse(g02_保健指導利用実績_信用者利用者_動機型支援_集団健診)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g02_保健指導利用実績_信用者利用者_動機型支援_集団健診)).ToString("000000000000"))

                    JISYFDW(50, OUTCNT) = If(LenB(g03_健診受診実績_人数_健診事業所) < 10, g03_健診受診実績_人数_健診事業所 & Space(10 - LenB(g03_健診受診実績_人数_健診事業所)), g03_健診受診実績_人数_健診事業所)
                    JISYFDW(104, OUTCNT) = If(g03_健診受診実績_受診率_健診事業所 >= 0, "0" & Abs(Decimal.Parse(g03_健診受診実績_受診率_健診事業所)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g03_健診受診実績_受診率_健診事業所)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(g03_健診受診実績_自己負担_窓口_健診事業所 >= 0, "0" & Abs(Decimal.Parse(g03_健診受診実績_自己負担_窓口_健診事業所)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g03_健診受診実績_自己負担_窓口_健診事業所)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(g03_健診受診実績_自己負担_償還_健診事業所 >= 0, "0" & Abs(Decimal.Parse(g03_健診受診実績_自己負担_償還_健診事業所)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g03_健診受診実績_自己負担_償還_健診事業所)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(g03_健診受診実績_健診ｾﾝﾀ_健診事業所 >= 0, "0" & Abs(Decimal.Parse(g03_健診受診実績_健診ｾﾝﾀ_健診事業所)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g03_健診受診実績_健診ｾﾝﾀ_健診事業所)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(g03_健診受診実績_委託者_健診事業所 >= 0, "0" & Abs(Decimal.Parse(g03_健診受診実績_委託者_健診事業所)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g03_健診受診実績_委託者_健診事業所)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(g03_健診受診実績_特別徴収の付加給付額_健診事業所 >= 0, "0" & Abs(Decimal.Parse(g03_健診受診実績_特別徴収の付加給付額_健診事業所)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g03_健診受診実績_特別徴収の付加給付額_健診事業所)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(g03_健診受診実績_疲労度_健診事業所 >= 0, "0" & Abs(Decimal.Parse(g03_健診受診実績_疲労度_健診事業所 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g03_健診受診実績_疲労度_健診事業所 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(g03_保健指導利用実績_信用者利用者_健診事業所 >= 0, "0" & Abs(Decimal.Parse(g03_保健指導利用実績_信用者利用者_健診事業所)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g03_保健指導利用実績_信用者利用者_健診事業所)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(g03_保健指導利用実績_信用者利用者_動機型支援_健診事業所 >= 0, "0" & Abs(Decimal.Parse(g03_保健指導利用実績_信用者利用者_動機型支援_健診事業所)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g03_保健指導利用実績_信用者利用者_動機型支援_健診事業所)).ToString("000000000000"))

                    ' Breakdown 4, the DIV 27 row: slots 30–39 go to count field 51 and amount
                    ' fields 113–121.
                    JISYFDW(51, OUTCNT) = If(LenB(g04_健診受診実績_人数_人間ドック) < 10, g04_健診受診実績_人数_人間ドック & Space(10 - LenB(g04_健診受診実績_人数_人間ドック)), g04_健診受診実績_人数_人間ドック)
                    JISYFDW(113, OUTCNT) = If(g04_健診受診実績_受診率_人間ドック >= 0, "0" & Abs(Decimal.Parse(g04_健診受診実績_受診率_人間ドック)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g04_健診受診実績_受診率_人間ドック)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(g04_健診受診実績_自己負担_窓口_人間ドック >= 0, "0" & Abs(Decimal.Parse(g04_健診受診実績_自己負担_窓口_人間ドック)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g04_健診受診実績_自己負担_窓口_人間ドック)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(g04_健診受診実績_自己負担_償還_人間ドック >= 0, "0" & Abs(Decimal.Parse(g04_健診受診実績_自己負担_償還_人間ドック)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g04_健診受診実績_自己負担_償還_人間ドック)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(g04_健診受診実績_健診ｾﾝﾀ_人間ドック >= 0, "0" & Abs(Decimal.Parse(g04_健診受診実績_健診ｾﾝﾀ_人間ドック)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g04_健診受診実績_健診ｾﾝﾀ_人間ドック)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(g04_健診受診実績_委託者_人間ドック >= 0, "0" & Abs(Decimal.Parse(g04_健診受診実績_委託者_人間ドック)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g04_健診受診実績_委託者_人間ドック)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(g04_健診受診実績_特別徴収の付加給付額_人間ドック >= 0, "0" & Abs(Decimal.Parse(g04_健診受診実績_特別徴収の付加給付額_人間ドック)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g04_健診受診実績_特別徴収の付加給付額_人間ドック)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(g04_健診受診実績_疲労度_人間ドック >= 0, "0" & Abs(Decimal.Parse(g04_健診受診実績_疲労度_人間ドック * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g04_健診受診実績_疲労度_人間ドック * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(g04_保健指導利用実績_信用者利用者_人間ドック >= 0, "0" & Abs(Decimal.Parse(g04_保健指導利用実績_信用者利用者_人間ドック)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g04_保健指導利用実績_信用者利用者_人間ドック)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(g04_保健指導利用実績_信用者利用者_動機型支援_人間ドック >= 0, "0" & Abs(Decimal.Parse(g04_保健指導利用実績_信用者利用者_動機型支援_人間ドック)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g04_保健指導利用実績_信用者利用者_動機型支援_人間ドック)).ToString("000000000000"))

                    ' Breakdown 5, the DIV 28 row: slots 40–49 go to count field 52 and amount
                    ' fields 122–130.
                    JISYFDW(52, OUTCNT) = If(LenB(g05_健診受診実績_人数_その他) < 10, g05_健診受診実績_人数_その他 & Space(10 - LenB(g05_健診受診実績_人数_その他)), g05_健診受診実績_人数_その他)
                    JISYFDW(122, OUTCNT) = If(g05_健診受診実績_受診率_その他 >= 0, "0" & Abs(Decimal.Parse(g05_健診受診実績_受診率_その他)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g05_健診受診実績_受診率_その他)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(g05_健診受診実績_自己負担_窓口_その他 >= 0, "0" & Abs(Decimal.Parse(g05_健診受診実績_自己負担_窓口_その他)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g05_健診受診実績_自己負担_窓口_その他)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(g05_健診受診実績_自己負担_償還_その他 >= 0, "0" & Abs(Decimal.Parse(g05_健診受診実績_自己負担_償還_その他)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g05_健診受診実績_自己負担_償還_その他)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(g05_健診受診実績_健診ｾﾝﾀ_その他 >= 0, "0" & Abs(Decimal.Parse(g05_健診受診実績_健診ｾﾝﾀ_その他)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g05_健診受診実績_健診ｾﾝﾀ_その他)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(g05_健診受診実績_委託者_その他 >= 0, "0" & Abs(Decimal.Parse(g05_健診受診実績_委託者_その他)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g05_健診受診実績_委託者_その他)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(g05_健診受診実績_特別徴収の付加給付額_その他 >= 0, "0" & Abs(Decimal.Parse(g05_健診受診実績_特別徴収の付加給付額_その他)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g05_健診受診実績_特別徴収の付加給付額_その他)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(g05_健診受診実績_疲労度_その他 >= 0, "0" & Abs(Decimal.Parse(g05_健診受診実績_疲労度_その他 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g05_健診受診実績_疲労度_その他 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(g05_保健指導利用実績_信用者利用者_その他 >= 0, "0" & Abs(Decimal.Parse(g05_保健指導利用実績_信用者利用者_その他)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g05_保健指導利用実績_信用者利用者_その他)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(g05_保健指導利用実績_信用者利用者_動機型支援_その他 >= 0, "0" & Abs(Decimal.Parse(g05_保健指導利用実績_信用者利用者_動機型支援_その他)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g05_保健指導利用実績_信用者利用者_動機型支援_その他)).ToString("000000000000"))

                    ' Breakdown 6, the DIV 29 row: slots 50–59 go to count field 53 and amount
                    ' fields 131–139. Field 139 is the last field this method writes; fields 7–46,
                    ' 54–76 and 140–200 are not set here.
                    JISYFDW(53, OUTCNT) = If(LenB(g06_健診受診実績_人数_健診実施機関) < 10, g06_健診受診実績_人数_健診実施機関 & Space(10 - LenB(g06_健診受診実績_人数_健診実施機関)), g06_健診受診実績_人数_健診実施機関)
                    JISYFDW(131, OUTCNT) = If(g06_健診受診実績_受診率_健診実施機関 >= 0, "0" & Abs(Decimal.Parse(g06_健診受診実績_受診率_健診実施機関)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g06_健診受診実績_受診率_健診実施機関)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(g06_健診受診実績_自己負担_窓口_健診実施機関 >= 0, "0" & Abs(Decimal.Parse(g06_健診受診実績_自己負担_窓口_健診実施機関)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g06_健診受診実績_自己負担_窓口_健診実施機関)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(g06_健診受診実績_自己負担_償還_健診実施機関 >= 0, "0" & Abs(Decimal.Parse(g06_健診受診実績_自己負担_償還_健診実施機関)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g06_健診受診実績_自己負担_償還_健診実施機関)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(g06_健診受診実績_健診ｾﾝﾀ_健診実施機関 >= 0, "0" & Abs(Decimal.Parse(g06_健診受診実績_健診ｾﾝﾀ_健診実施機関)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g06_健診受診実績_健診ｾﾝﾀ_健診実施機関)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(g06_健診受診実績_委託者_健診実施機関 >= 0, "0" & Abs(Decimal.Parse(g06_健診受診実績_委託者_健診実施機関)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g06_健診受診実績_委託者_健診実施機関)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(g06_健診受診実績_特別徴収の付加給付額_健診実施機関 >= 0, "0" & Abs(Decimal.Parse(g06_健診受診実績_特別徴収の付加給付額_健診実施機関)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g06_健診受診実績_特別徴収の付加給付額_健診実施機関)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(g06_健診受診実績_疲労度_健診実施機関 >= 0, "0" & Abs(Decimal.Parse(g06_健診受診実績_疲労度_健診実施機関 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g06_健診受診実績_疲労度_健診実施機関 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(g06_保健指導利用実績_信用者利用者_健診実施機関 >= 0, "0" & Abs(Decimal.Parse(g06_保健指導利用実績_信用者利用者_健診実施機関)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g06_保健指導利用実績_信用者利用者_健診実施機関)).ToString("000000000000"))
                    ' After this field the loop reads the next summary row. This row's breakdown
                    ' reader stays open until the next pass or until Finally.
                    JISYFDW(139, OUTCNT) = If(g06_保健指導利用実績_信用者利用者_動機型支援_健診実施機関 >= 0, "0" & Abs(Decimal.Parse(g06_保健指導利用実績_信用者利用者_動機型支援_健診実施機関)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g06_保健指導利用実績_信用者利用者_動機型支援_健診実施機関)).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' Any failure, whether from SQL, a date conversion or a number parse, is rethrown with
            ' "DJOY070111F05 " before its message and the original exception as the inner
            ' exception. Records already added to JISYFDW and the raised OUTCNT are not rolled
            ' back.
            Throw New Exception("DJOY070111F05 " + ex.Message, ex)
        Finally
            ' Runs on both success and failure, disposing the last breakdown reader and then the
            ' summary reader.
            If dbReader2 IsNot Nothing Then dbReader2.Dispose()
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        ' Reached only when the Try block finished without an exception.
        DJOY070111F05 = True
    End Function

End Class
