' Builds one fixed-layout record of type 07 for each qualifying insurer and year, and appends it
' to the shared JISYFDW table. DJOY07023F07 first reads the base rows (data division 28) of
' JISY08F21D for a year range and a prefecture. For each base row, a second query joins the six
' sub-total rows of divisions 29 to 34 for the same year, prefecture and insurer. The base and
' sub-total values are copied into numbered fields of a new JISYFDW column, whose index comes from
' the shared counter OUTCNT. Each call therefore adds records after those of earlier calls and
' does not replace them.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every qualifying base row has become a record; any failure is rethrown
    ''' with the function name in front, so False never reaches a caller. The year bounds are
    ''' compared as quoted text, while the prefecture and insurer numbers pass through Val and go
    ''' into the SQL as bare numbers. An empty insurer number selects every insurer of the
    ''' prefecture except codes 901 to 914; a non-empty one selects just that insurer, still under
    ''' the same exclusion.
    ''' </summary>
    Public Function DJOY07023F07(ByVal g開始年度 As String,
                                 ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' JISH1 walks the base rows for the whole call, while JISH2 holds the sub-total result for
        ' the current base row only; both are disposed in Finally, and JISH2 is also disposed
        ' before each reuse inside the loop.
        Dim JISH1 As OdbcDataReader = Nothing  '実収月報(接種分)
        Dim JISH2 As OdbcDataReader = Nothing  '実収月報(接種分)得前８月
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        ' Nine values are read by alias from each base row below: the name J0001 and the eight
        ' amounts J0011 to J0015 and J0017 to J0019, together with the year, prefecture and
        ' insurer keys.
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"
        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "
        ' Base rows are the division 28 rows of JISY08F21D; the sub-total divisions 29 to 34 of
        ' the same table are read later, one query per base row.
        strSQL &= " from JISY08F21D As tb1 "
        ' An empty insurer number widens the query to every insurer in the prefecture; otherwise
        ' both branches apply the same year, division, master-table and exclusion filters.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Each single quote in the year bounds is doubled so the value stays inside its SQL
            ' literal; BETWEEN includes both bounds, so the same start and end year select just
            ' that year.
            strSQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  "
            ' Val reads the leading digits of the prefecture number, so "07" becomes 7, and text
            ' with no leading digits becomes 0, which then matches only rows whose TCD is 0.
            strSQL &= " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " '都道府県コード
            strSQL &= " and   tb1.DIV=28" 'データ区分(報告マスタより)
            ' A base row is kept only if its insurer and prefecture pair is present in the insurer
            ' master.
            strSQL &= " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' The report master must carry J_FPD equal to 1 for the same pair; when it has no such
            ' row, the subquery yields NULL, the comparison is not true and the base row is
            ' dropped.
            strSQL &= " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                      " and   HCD=tb1.HCD)=1"
            'その他　団体以外
            strSQL &= " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the branch above plus an insurer match; because the 901 to 914
            ' exclusion is still applied, asking for one of those codes returns no rows.
            strSQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  "
            strSQL &= " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " '都道府県コード
            ' Val turns "012" into 12, so leading zeros in the insurer number do not change the
            ' match.
            strSQL &= " and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " '保険者コード
            strSQL &= " and   tb1.DIV=28" 'データ区分(報告マスタより)
            strSQL &= " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strSQL &= " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                      " and   HCD=tb1.HCD)=1"
            'その他　団体以外
            strSQL &= " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' False is set first, but the Catch rethrows, so the only value that reaches a caller is
        ' the True set after the Try block.
        DJOY07023F07 = False
        Try

            JISH1 = dbj.ExecuteSql2(strSQL)

            ' With no base rows the loop is skipped, and the function still returns True having
            ' appended nothing.
            If JISH1.HasRows = True Then

                ' Each base row produces exactly one new record, whether or not its sub-totals are
                ' found.
                Do While JISH1.Read = True

                    ' The year column is read as a Date so it can be written back into the second
                    ' query in yyyy/MM/dd form; for example, a year stored as the first of April
                    ' 2019 becomes '2019/04/01'.
                    Dim tb1_NENDO As Date = JISH1("tb1_NENDO")

                    strSQL2 = ""
                    ' The second query returns one wide row per match, carrying the same nine
                    ' columns from each of six copies of the table, aliased t1_ to t6_ so they can
                    ' be read by name.
                    strSQL2 = strSQL2 & _
                            "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    strSQL2 = strSQL2 & _
  " FROM JISY08F21D As t1,JISY08F21D As t2,JISY08F21D As t3,JISY08F21D As t4,JISY08F21D As t5" + _
  ",JISY08F21D As t6"
                    ' All six copies must share the base row's year, prefecture and insurer; this
                    ' is an inner join, so if any one of the six divisions is absent, no row comes
                    ' back and every sub-total keeps its default.
                    strSQL2 = strSQL2 & _
   " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" + _
   " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" + _
   " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" + _
   " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" + _
   " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " _
  & " t1.NENDO='" & tb1_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & JISH1("tb1_TCD") & " AND t1.HCD=" & JISH1("tb1_HCD")
                    ' The database evaluates each sum, so t1 through t6 select divisions 29, 30,
                    ' 31, 32, 33 and 34, the six divisions following the base division 28.
                    strSQL2 = strSQL2 & " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND " + _
                      "t6.DIV=06+28"
                    ' The reader from the previous base row is released before the next query
                    ' replaces it.
                    If JISH2 IsNot Nothing Then JISH2.Dispose()
                    JISH2 = dbj.ExecuteSql2(strSQL2)
                    ' JISH has 55 slots, of which 0 to 53 are used. Block b (0 to 5) holds t(b+1)
                    ' starting at 9*b, in the order J0001, J0011, J0012, J0013, J0014, J0015,
                    ' J0017, J0018, J0019; for example, t3_J0014 lands at 9*2+4 = 22.
                    Dim JISH(54) As String
                    For k0 As Integer = 0 To 53
                        ' Every amount slot starts at "0"; the name slots 0, 9, 18, 27, 36 and 45
                        ' (k0 Mod 9 = 0) are skipped and stay Nothing until a value is read.
                        If k0 Mod 9 <> 0 Then JISH(k0) = "0"
                    Next
                    ' Only the first returned row is read; checking HasRows first means an empty
                    ' result leaves all defaults in place.
                    If JISH2.HasRows = True AndAlso JISH2.Read() Then

                        ' A NULL amount, or a missing sub-total row, leaves its slot at "0",
                        ' written as zero.
                        If IsDBNull(JISH2("t1_J0001")) = False Then JISH(0) = JISH2("t1_J0001") '１のJ0001
                        If IsDBNull(JISH2("t1_J0011")) = False Then JISH(1) = JISH2("t1_J0011") '１のJ0011
                        If IsDBNull(JISH2("t1_J0012")) = False Then JISH(2) = JISH2("t1_J0012") '１のJ0012
                        If IsDBNull(JISH2("t1_J0013")) = False Then JISH(3) = JISH2("t1_J0013") '１のJ0013
                        If IsDBNull(JISH2("t1_J0014")) = False Then JISH(4) = JISH2("t1_J0014") '１のJ0014
                        If IsDBNull(JISH2("t1_J0015")) = False Then JISH(5) = JISH2("t1_J0015") '１のJ0015
                        If IsDBNull(JISH2("t1_J0017")) = False Then JISH(6) = JISH2("t1_J0017") '１のJ0017
                        If IsDBNull(JISH2("t1_J0018")) = False Then JISH(7) = JISH2("t1_J0018") '１のJ0018
                        If IsDBNull(JISH2("t1_J0019")) = False Then JISH(8) = JISH2("t1_J0019") '１のJ0019

                        ' Block two, from t2, fills slots 9 to 17 in the same offset order as
                        ' block one.
                        If IsDBNull(JISH2("t2_J0001")) = False Then JISH(9) = JISH2("t2_J0001") '2のJ0001
                        If IsDBNull(JISH2("t2_J0011")) = False Then JISH(10) = JISH2("t2_J0011") '2のJ0011
                        If IsDBNull(JISH2("t2_J0012")) = False Then JISH(11) = JISH2("t2_J0012") '2のJ0012
                        If IsDBNull(JISH2("t2_J0013")) = False Then JISH(12) = JISH2("t2_J0013") '2のJ0013
                        If IsDBNull(JISH2("t2_J0014")) = False Then JISH(13) = JISH2("t2_J0014") '2のJ0014
                        If IsDBNull(JISH2("t2_J0015")) = False Then JISH(14) = JISH2("t2_J0015") '2のJ0015
                        If IsDBNull(JISH2("t2_J0017")) = False Then JISH(15) = JISH2("t2_J0017") '2のJ0017
                        If IsDBNull(JISH2("t2_J0018")) = False Then JISH(16) = JISH2("t2_J0018") '2のJ0018
                        If IsDBNull(JISH2("t2_J0019")) = False Then JISH(17) = JISH2("t2_J0019") '2のJ0019

                        If IsDBNull(JISH2("t3_J0001")) = False Then JISH(18) = JISH2("t3_J0001") '3のJ0001
                        If IsDBNull(JISH2("t3_J0011")) = False Then JISH(19) = JISH2("t3_J0011") '3のJ0011
                        If IsDBNull(JISH2("t3_J0012")) = False Then JISH(20) = JISH2("t3_J0012") '3のJ0012
                        If IsDBNull(JISH2("t3_J0013")) = False Then JISH(21) = JISH2("t3_J0013") '3のJ0013
                        If IsDBNull(JISH2("t3_J0014")) = False Then JISH(22) = JISH2("t3_J0014") '3のJ0014
                        If IsDBNull(JISH2("t3_J0015")) = False Then JISH(23) = JISH2("t3_J0015") '3のJ0015
                        If IsDBNull(JISH2("t3_J0017")) = False Then JISH(24) = JISH2("t3_J0017") '3のJ0017
                        If IsDBNull(JISH2("t3_J0018")) = False Then JISH(25) = JISH2("t3_J0018") '3のJ0018
                        If IsDBNull(JISH2("t3_J0019")) = False Then JISH(26) = JISH2("t3_J0019") '3のJ0019

                        If IsDBNull(JISH2("t4_J0001")) = False Then JISH(27) = JISH2("t4_J0001") '4のJ0001
                        If IsDBNull(JISH2("t4_J0011")) = False Then JISH(28) = JISH2("t4_J0011") '4のJ0011
                        If IsDBNull(JISH2("t4_J0012")) = False Then JISH(29) = JISH2("t4_J0012") '4のJ0012
                        If IsDBNull(JISH2("t4_J0013")) = False Then JISH(30) = JISH2("t4_J0013") '4のJ0013
                        If IsDBNull(JISH2("t4_J0014")) = False Then JISH(31) = JISH2("t4_J0014") '4のJ0014
                        If IsDBNull(JISH2("t4_J0015")) = False Then JISH(32) = JISH2("t4_J0015") '4のJ0015
                        If IsDBNull(JISH2("t4_J0017")) = False Then JISH(33) = JISH2("t4_J0017") '4のJ0017
                        If IsDBNull(JISH2("t4_J0018")) = False Then JISH(34) = JISH2("t4_J0018") '4のJ0018
                        If IsDBNull(JISH2("t4_J0019")) = False Then JISH(35) = JISH2("t4_J0019") '4のJ0019

                        If IsDBNull(JISH2("t5_J0001")) = False Then JISH(36) = JISH2("t5_J0001") '5のJ0001
                        If IsDBNull(JISH2("t5_J0011")) = False Then JISH(37) = JISH2("t5_J0011") '5のJ0011
                        If IsDBNull(JISH2("t5_J0012")) = False Then JISH(38) = JISH2("t5_J0012") '5のJ0012
                        If IsDBNull(JISH2("t5_J0013")) = False Then JISH(39) = JISH2("t5_J0013") '5のJ0013
                        If IsDBNull(JISH2("t5_J0014")) = False Then JISH(40) = JISH2("t5_J0014") '5のJ0014
                        If IsDBNull(JISH2("t5_J0015")) = False Then JISH(41) = JISH2("t5_J0015") '5のJ0015
                        If IsDBNull(JISH2("t5_J0017")) = False Then JISH(42) = JISH2("t5_J0017") '5のJ0017
                        If IsDBNull(JISH2("t5_J0018")) = False Then JISH(43) = JISH2("t5_J0018") '5のJ0018
                        If IsDBNull(JISH2("t5_J0019")) = False Then JISH(44) = JISH2("t5_J0019") '5のJ0019

                        If IsDBNull(JISH2("t6_J0001")) = False Then JISH(45) = JISH2("t6_J0001") '6のJ0001
                        If IsDBNull(JISH2("t6_J0011")) = False Then JISH(46) = JISH2("t6_J0011") '6のJ0011
                        If IsDBNull(JISH2("t6_J0012")) = False Then JISH(47) = JISH2("t6_J0012") '6のJ0012
                        If IsDBNull(JISH2("t6_J0013")) = False Then JISH(48) = JISH2("t6_J0013") '6のJ0013
                        If IsDBNull(JISH2("t6_J0014")) = False Then JISH(49) = JISH2("t6_J0014") '6のJ0014
                        If IsDBNull(JISH2("t6_J0015")) = False Then JISH(50) = JISH2("t6_J0015") '6のJ0015
                        If IsDBNull(JISH2("t6_J0017")) = False Then JISH(51) = JISH2("t6_J0017") '6のJ0017
                        If IsDBNull(JISH2("t6_J0018")) = False Then JISH(52) = JISH2("t6_J0018") '6のJ0018
                        If IsDBNull(JISH2("t6_J0019")) = False Then JISH(53) = JISH2("t6_J0019") '6のJ0019
                    End If
                    ' Each local J00xx_n names block n of JISH at the offset of xx, so J0011_2 is
                    ' JISH(9+1) = JISH(10) and J0019_6 is JISH(45+8) = JISH(53).
                    Dim J0001_1 As String = JISH(0)
                    Dim J0001_2 As String = JISH(9)
                    Dim J0001_3 As String = JISH(18)
                    Dim J0001_4 As String = JISH(27)
                    Dim J0001_5 As String = JISH(36)
                    Dim J0001_6 As String = JISH(45)
                    Dim J0011_1 As String = JISH(1)
                    Dim J0011_2 As String = JISH(10)
                    Dim J0011_3 As String = JISH(19)
                    Dim J0011_4 As String = JISH(28)
                    Dim J0011_5 As String = JISH(37)
                    Dim J0011_6 As String = JISH(46)
                    Dim J0012_1 As String = JISH(2)
                    Dim J0012_2 As String = JISH(11)
                    Dim J0012_3 As String = JISH(20)
                    Dim J0012_4 As String = JISH(29)
                    Dim J0012_5 As String = JISH(38)
                    Dim J0012_6 As String = JISH(47)
                    Dim J0013_1 As String = JISH(3)
                    Dim J0013_2 As String = JISH(12)
                    Dim J0013_3 As String = JISH(21)
                    Dim J0013_4 As String = JISH(30)
                    Dim J0013_5 As String = JISH(39)
                    Dim J0013_6 As String = JISH(48)
                    Dim J0014_1 As String = JISH(4)
                    Dim J0014_2 As String = JISH(13)
                    Dim J0014_3 As String = JISH(22)
                    Dim J0014_4 As String = JISH(31)
                    Dim J0014_5 As String = JISH(40)
                    Dim J0014_6 As String = JISH(49)
                    Dim J0015_1 As String = JISH(5)
                    Dim J0015_2 As String = JISH(14)
                    Dim J0015_3 As String = JISH(23)
                    Dim J0015_4 As String = JISH(32)
                    Dim J0015_5 As String = JISH(41)
                    Dim J0015_6 As String = JISH(50)
                    Dim J0017_1 As String = JISH(6)
                    Dim J0017_2 As String = JISH(15)
                    Dim J0017_3 As String = JISH(24)
                    Dim J0017_4 As String = JISH(33)
                    Dim J0017_5 As String = JISH(42)
                    Dim J0017_6 As String = JISH(51)
                    Dim J0018_1 As String = JISH(7)
                    Dim J0018_2 As String = JISH(16)
                    Dim J0018_3 As String = JISH(25)
                    Dim J0018_4 As String = JISH(34)
                    Dim J0018_5 As String = JISH(43)
                    Dim J0018_6 As String = JISH(52)
                    Dim J0019_1 As String = JISH(8)
                    Dim J0019_2 As String = JISH(17)
                    Dim J0019_3 As String = JISH(26)
                    Dim J0019_4 As String = JISH(35)
                    Dim J0019_5 As String = JISH(44)
                    Dim J0019_6 As String = JISH(53)
                    ' OUTCNT and JISYFDW are shared with the rest of the class and are not reset
                    ' here, so the new record goes in the column after the last one written, by
                    ' this call or an earlier one; if OUTCNT starts at 0, the first record lands
                    ' in column 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so records are columns and
                    ' fields are the fixed first index 0 to 200; the existing columns are carried
                    ' over each time a row is added.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the two-digit year of the base row, so a year in 2019 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(JISH1("tb1_NENDO")).ToString("yy")   '報告年度
                    ' Fields 1 and 2 are zero-padded: prefecture 7 gives "07" and insurer 12 gives
                    ' "012"; wider codes keep all their digits.
                    JISYFDW(1, OUTCNT) = Val(JISH1("tb1_TCD")).ToString("00")     '都道府県
                    JISYFDW(2, OUTCNT) = Val(JISH1("tb1_HCD")).ToString("000")     '保険者番号
                    ' Field 3 is the fixed record sequence "07", and field 4 is the run date
                    ' rather than a database value, so runs on different days differ in this
                    ' field.
                    JISYFDW(3, OUTCNT) = "07" '　　06-07 ﾚｺｰﾄｼｰｹﾝｽ
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '作成年月日
                    ' The data division is looked up by insurer and prefecture codes and written as a single
                    ' digit through Val, which yields 0 when the lookup text has no leading
                    ' digits.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & JISH1("tb1_HCD") & " and TCD=" & JISH1("tb1_TCD"))).ToString("0")  '　　データ区分
                    ' Field 6 is a filler of 84 spaces; fields 7 to 46, 54 to 76 and 133 to 200
                    ' are not written by this function.
                    JISYFDW(6, OUTCNT) = New String(" ", 84) '84の空白
                    ' The base name is right-padded with spaces until LenB reports 10; a value
                    ' whose LenB is 10 or more is copied unchanged and never cut.
                    JISYFDW(47, OUTCNT) = If(LenB(JISH1("tb1_J0001")) < 10, _
                        JISH1("tb1_J0001") & New String(" ", 10 - LenB(JISH1("tb1_J0001"))), _
                        JISH1("tb1_J0001"))  '  067-076 　カタカナ名
                    '
                    JISYFDW(77, OUTCNT) = If(JISH1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(JISH1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISH1("tb1_J0011"))).ToString("000000000000")) '　　077-088 接種金額
                    JISYFDW(78, OUTCNT) = If(JISH1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(JISH1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISH1("tb1_J0012"))).ToString("000000000000")) '　　089-100 接種金額(償還)
                    JISYFDW(79, OUTCNT) = If(JISH1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(JISH1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISH1("tb1_J0013"))).ToString("000000000000")) '　　101-112 一部負担金等
                    JISYFDW(80, OUTCNT) = If(JISH1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(JISH1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISH1("tb1_J0014"))).ToString("000000000000")) '　　113-124 保険者負担分
                    JISYFDW(81, OUTCNT) = If(JISH1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(JISH1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISH1("tb1_J0015"))).ToString("000000000000")) '   125-136 他もが負担
                    ' J0017 is multiplied by 100000 before formatting, so it carries five implied
                    ' decimal places: 12.5 gives "0000001250000". Digits beyond the fifth decimal
                    ' do not appear in the 12-digit integer format.
                    JISYFDW(82, OUTCNT) = If(JISH1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(JISH1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISH1("tb1_J0017") * 100000)).ToString("000000000000")) '   137-148 接種者数
                    JISYFDW(83, OUTCNT) = If(JISH1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(JISH1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISH1("tb1_J0018"))).ToString("000000000000")) '   149-160 件数
                    JISYFDW(84, OUTCNT) = If(JISH1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(JISH1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISH1("tb1_J0019"))).ToString("000000000000")) '   161-172 日日数
                    ''
                    JISYFDW(48, OUTCNT) = If(LenB(J0001_1) < 10, _
                        J0001_1 & New String(" ", 10 - LenB(J0001_1)), _
                        J0001_1) '　　173-182 カタカナ名
                    ' Block 1 (division 29) is written with the same 13-character rule. Under
                    ' Option Strict Off the sign test converts the string to a number before
                    ' comparing with 0, so the default "0" counts as non-negative and gives
                    ' "0000000000000".
                    JISYFDW(85, OUTCNT) = If(J0011_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_1)).ToString("000000000000")) '　　183-194 接種金額
                    JISYFDW(86, OUTCNT) = If(J0012_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_1)).ToString("000000000000")) '　　195-206 接種金額(償還)
                    JISYFDW(87, OUTCNT) = If(J0013_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_1)).ToString("000000000000")) '　　207-218 一部負担金
                    JISYFDW(88, OUTCNT) = If(J0014_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_1)).ToString("000000000000")) '　　219-230 保険者負担
                    JISYFDW(89, OUTCNT) = If(J0015_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_1)).ToString("000000000000")) '　　231-242 他機関負担
                    ' As with the base row, the block's J0017 is scaled by 100000 before
                    ' formatting; the string "3" gives 300000, written as "0000000300000".
                    JISYFDW(90, OUTCNT) = If(J0017_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_1 * 100000)).ToString("000000000000")) '　　243-254 接種者数
                    JISYFDW(91, OUTCNT) = If(J0018_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_1)).ToString("000000000000")) '　　255-266 件数
                    JISYFDW(92, OUTCNT) = If(J0019_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_1)).ToString("000000000000")) '　　267-278 日日数
                    ''
                    JISYFDW(49, OUTCNT) = If(LenB(J0001_2) < 10, _
                 J0001_2 & New String(" ", 10 - LenB(J0001_2)), _
                 J0001_2) '　　279-288 カタカナ名
                    ' Block 2 (division 30) fills name field 49 and amount fields 93 to 100. In
                    ' general, block n uses name field 47+n and amounts starting at 85+8*(n-1), so
                    ' J0017 of block 3 is field 85+16+5 = 106.
                    JISYFDW(93, OUTCNT) = If(J0011_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_2)).ToString("000000000000")) '　　接種金額
                    JISYFDW(94, OUTCNT) = If(J0012_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_2)).ToString("000000000000")) '　　接種金額(償還)
                    JISYFDW(95, OUTCNT) = If(J0013_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_2)).ToString("000000000000")) '　　一部負担金
                    JISYFDW(96, OUTCNT) = If(J0014_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_2)).ToString("000000000000")) '　　保険者負担
                    JISYFDW(97, OUTCNT) = If(J0015_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_2)).ToString("000000000000")) '　　他機関負担
                    JISYFDW(98, OUTCNT) = If(J0017_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_2 * 100000)).ToString("000000000000")) '　　接種者数
                    JISYFDW(99, OUTCNT) = If(J0018_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_2)).ToString("000000000000")) '　　件数
                    JISYFDW(100, OUTCNT) = If(J0019_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_2)).ToString("000000000000")) '　　日日数

                    ''
                    JISYFDW(50, OUTCNT) = If(LenB(J0001_3) < 10, _
                 J0001_3 & New String(" ", 10 - LenB(J0001_3)), _
                 J0001_3) '　　491-500 カタカナ名
                    ' Block 3 (division 31) goes to name field 50 and amount fields 101 to 108.
                    JISYFDW(101, OUTCNT) = If(J0011_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_3)).ToString("000000000000")) '　　501-512 接種金額
                    JISYFDW(102, OUTCNT) = If(J0012_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_3)).ToString("000000000000")) '　　513-524 接種金額(償還)
                    JISYFDW(103, OUTCNT) = If(J0013_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_3)).ToString("000000000000")) '　　525-536 一部負担金
                    JISYFDW(104, OUTCNT) = If(J0014_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_3)).ToString("000000000000")) '　　537-548 保険者負担
                    JISYFDW(105, OUTCNT) = If(J0015_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_3)).ToString("000000000000")) '　　549-560 他機関負担
                    JISYFDW(106, OUTCNT) = If(J0017_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_3 * 100000)).ToString("000000000000")) '　　561-572 接種者数
                    JISYFDW(107, OUTCNT) = If(J0018_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_3)).ToString("000000000000")) '　　573-584 件数
                    JISYFDW(108, OUTCNT) = If(J0019_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_3)).ToString("000000000000")) '　　585-596 日日数
                    ''
                    JISYFDW(51, OUTCNT) = If(LenB(J0001_4) < 10, _
               J0001_4 & New String(" ", 10 - LenB(J0001_4)), _
               J0001_4) '　　697-706 カタカナ名
                    ' Block 4 (division 32) goes to name field 51 and amount fields 109 to 116.
                    JISYFDW(109, OUTCNT) = If(J0011_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_4)).ToString("000000000000")) '　　707-718 接種金額
                    JISYFDW(110, OUTCNT) = If(J0012_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_4)).ToString("000000000000")) '　　719-730 接種金額(償還)
                    JISYFDW(111, OUTCNT) = If(J0013_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_4)).ToString("000000000000")) '　　731-742 一部負担金
                    JISYFDW(112, OUTCNT) = If(J0014_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_4)).ToString("000000000000")) '　　743-754 保険者負担
                    JISYFDW(113, OUTCNT) = If(J0015_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_4)).ToString("000000000000")) '　　755-766 他機関負担
                    JISYFDW(114, OUTCNT) = If(J0017_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_4 * 100000)).ToString("000000000000")) '　　767-778 接種者数
                    JISYFDW(115, OUTCNT) = If(J0018_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_4)).ToString("000000000000")) '　　779-790 件数
                    JISYFDW(116, OUTCNT) = If(J0019_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_4)).ToString("000000000000")) '　　791-802 日日数
                    ''
                    JISYFDW(52, OUTCNT) = If(LenB(J0001_5) < 10, _
              J0001_5 & New String(" ", 10 - LenB(J0001_5)), _
              J0001_5) '　　913-922 カタカナ名
                    ' Block 5 (division 33) goes to name field 52 and amount fields 117 to 124.
                    JISYFDW(117, OUTCNT) = If(J0011_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_5)).ToString("000000000000")) '　　923-934 接種金額
                    JISYFDW(118, OUTCNT) = If(J0012_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_5)).ToString("000000000000")) '　　935-946 接種金額(償還)
                    JISYFDW(119, OUTCNT) = If(J0013_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_5)).ToString("000000000000")) '　　947-958 一部負担金
                    JISYFDW(120, OUTCNT) = If(J0014_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_5)).ToString("000000000000")) '　　959-970 保険者負担
                    JISYFDW(121, OUTCNT) = If(J0015_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_5)).ToString("000000000000")) '　　971-982 他機関負担
                    JISYFDW(122, OUTCNT) = If(J0017_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_5 * 100000)).ToString("000000000000")) '　　983-994 接種者数
                    JISYFDW(123, OUTCNT) = If(J0018_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_5)).ToString("000000000000")) '　　995-1006 件数
                    JISYFDW(124, OUTCNT) = If(J0019_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_5)).ToString("000000000000")) '　　1007-1018 日日数
                    ''
                    JISYFDW(53, OUTCNT) = If(LenB(J0001_6) < 10, _
              J0001_6 & New String(" ", 10 - LenB(J0001_6)), _
              J0001_6) '　　1019-1028 カタカナ名
                    ' Block 6 (division 34) goes to name field 53 and amount fields 125 to 132,
                    ' the highest field this function writes.
                    JISYFDW(125, OUTCNT) = If(J0011_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_6)).ToString("000000000000")) '　　1029-1040 接種金額
                    JISYFDW(126, OUTCNT) = If(J0012_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_6)).ToString("000000000000")) '　　1041-1052 接種金額(償還)
                    JISYFDW(127, OUTCNT) = If(J0013_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_6)).ToString("000000000000")) '　　1053-1064 一部負担金
                    JISYFDW(128, OUTCNT) = If(J0014_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_6)).ToString("000000000000")) '　　1065-1076 保険者負担
                    JISYFDW(129, OUTCNT) = If(J0015_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_6)).ToString("000000000000")) '　　1077-1088 他機関負担
                    JISYFDW(130, OUTCNT) = If(J0017_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_6 * 100000)).ToString("000000000000")) '　　1089-1100 接種者数
                    JISYFDW(131, OUTCNT) = If(J0018_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_6)).ToString("000000000000")) '　　1101-1112 件数
                    JISYFDW(132, OUTCNT) = If(J0019_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_6)).ToString("000000000000")) '　　1113-1124 日日数

                Loop

            End If
        Catch ex As Exception
            ' Any error from the queries, the conversions or Refer2 is rethrown with the function
            ' name before the message and the original kept as the inner exception. Records
            ' already appended stay in JISYFDW, including one whose fields were only partly set,
            ' and OUTCNT stays advanced.
            Throw New Exception("DJOY07023F07 " & ex.Message, ex)  'ｴﾗｰの場合
        Finally
            ' Both readers are released whether the loop finished or failed; JISH1 goes last,
            ' having been open throughout.
            If JISH2 IsNot Nothing Then JISH2.Dispose()
            If Not JISH1 Is Nothing Then
                JISH1.Dispose()
            End If

        End Try

        ' Reached only when no exception escaped the Try block.
        DJOY07023F07 = True
    End Function


End Class
