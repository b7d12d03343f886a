' Builds fixed-layout output records from the table JISY08F31C. An outer query picks the DIV 28
' rows for a range of NENDO values, one prefecture (TCD) and optionally one insurer (HCD). For
' each of those rows, a second query joins the six rows with DIV 29 to 34 that share its NENDO,
' TCD and HCD. The values of all seven rows become space-padded text fields and
' sign-plus-twelve-digit amount fields in one new column of the two-dimensional array JISYFDW.
' OUTCNT counts those columns and grows by one per outer row. Both readers come from
' dbj.ExecuteSql2 and are released in a Finally block, and any error is rethrown with the method
' name in front of its message.
Option Explicit On
Option Strict Off
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Web.HttpContext
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True once every selected row has been written; a failure reaches the caller as an
    ''' exception, not as False. The year bounds go into the SQL as quoted text. The prefecture and
    ''' insurer numbers pass through Val, so only their leading numeric part reaches the query: "13"
    ''' gives 13, "07" gives 7 and "abc" gives 0.
    ''' </summary>
    Public Function DJOY07033F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' * --- 機能 : 仕訳デ－タ出力用Ｆデータ作成
        '
        Dim cm1 As OdbcDataReader = Nothing
        ' cm1 walks the DIV 28 rows, and cm2 holds the joined DIV 29 to 34 row for the current cm1
        ' row and is replaced on each pass. Both are declared outside the Try so the Finally block
        ' can dispose them.
        Dim cm2 As OdbcDataReader = Nothing
        Dim SQLtxt1 As String = ""
        Dim SQLtxt2 As String = ""
        '対象データを全て取り出す
        SQLtxt1 = "Select "
        SQLtxt1 = SQLtxt1 & " tb1.NENDO As tb1_NENDO"
        SQLtxt1 = SQLtxt1 & ", tb1.TCD As tb1_TCD"
        SQLtxt1 = SQLtxt1 & ", tb1.HCD As tb1_HCD"
        SQLtxt1 = SQLtxt1 & ", tb1.J0001 As tb1_J0001"
        SQLtxt1 = SQLtxt1 & ", tb1.J0011 As tb1_J0011"
        SQLtxt1 = SQLtxt1 & ", tb1.J0012 As tb1_J0012"
        SQLtxt1 = SQLtxt1 & ", tb1.J0013 As tb1_J0013"
        SQLtxt1 = SQLtxt1 & ", tb1.J0014 As tb1_J0014"
        SQLtxt1 = SQLtxt1 & ", tb1.J0015 As tb1_J0015"
        SQLtxt1 = SQLtxt1 & ", tb1.J0017 As tb1_J0017"
        SQLtxt1 = SQLtxt1 & ", tb1.J0018 As tb1_J0018"
        SQLtxt1 = SQLtxt1 & ", tb1.J0019 As tb1_J0019"
        ' NENDO, TCD and HCD appear twice in the select list under the same aliases; both copies
        ' hold the same column, so the lookups by alias name below get the same value either way.
        SQLtxt1 = SQLtxt1 & ", tb1.NENDO  As tb1_NENDO "
        SQLtxt1 = SQLtxt1 & ", tb1.TCD  As tb1_TCD "
        SQLtxt1 = SQLtxt1 & ", tb1.HCD  As tb1_HCD "
        ' tb1 is the driving alias; the inner query reads this same table again under the aliases
        ' t1 to t6.
        SQLtxt1 = SQLtxt1 & " from JISY08F31C As tb1 "
        ' An empty insurer number selects every insurer of the prefecture. Any other text, even a
        ' single blank, adds an HCD filter, and Val(" ") gives 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' BETWEEN includes both end years. Single quotes in the year strings are doubled so
            ' they stay inside the SQL literals, while the prefecture number is spliced in as a
            ' bare number.
            SQLtxt1 = SQLtxt1 & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' Only DIV 28 rows drive the output; the per-category rows with DIV 29 to 34 are
            ' fetched separately for each driving row.
            SQLtxt1 = SQLtxt1 & "  and   tb1.DIV=28"
            ' Rows whose HCD and TCD pair has no entry in the insurer master are dropped.
            SQLtxt1 = SQLtxt1 & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) "
            ' The report master must hold J_FPD = 1 for the pair. With no matching row the
            ' subquery yields NULL, NULL = 1 is not true, and the row is dropped.
            SQLtxt1 = SQLtxt1 & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            ' Insurer codes 901 through 914 are excluded in both branches, so the two lists must
            ' be kept identical when either is changed.
            SQLtxt1 = SQLtxt1 & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the empty-insurer branch, plus HCD equal to the Val of the insurer
            ' number; for example, "123" gives HCD=123.
            SQLtxt1 = SQLtxt1 & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            SQLtxt1 = SQLtxt1 & "   and   tb1.DIV=28"
            SQLtxt1 = SQLtxt1 & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) "
            SQLtxt1 = SQLtxt1 & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            SQLtxt1 = SQLtxt1 & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The Catch below rethrows, so this False never reaches the caller; normal completion
        ' overwrites it with True.
        DJOY07033F07 = False
        Try
            ' The outer query has no ORDER BY, so rows arrive in whatever order the database
            ' returns them, and that order decides the column order in JISYFDW.
            cm1 = dbj.ExecuteSql2(SQLtxt1)
            ' With no matching rows nothing is appended, OUTCNT stays unchanged and the method
            ' still returns True.
            If cm1.HasRows Then
                Do While cm1.Read
                    ' Option Strict Off lets the column value convert to Date implicitly; the
                    ' value feeds the exact NENDO match of the inner query.
                    Dim wkDate As Date = cm1("tb1_NENDO")
                    SQLtxt2 = ""
                    ' Each of the six aliases contributes the same nine columns in this order:
                    ' J0001, then J0011 to J0015, J0017, J0018 and J0019. They fill UroSutt in
                    ' that order, nine slots per alias.
                    SQLtxt2 = SQLtxt2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six copies of the same table, one per category, are all tied to t1 by NENDO,
                    ' TCD and HCD, so the result has a row only when all six category rows exist
                    ' for that key.
                    SQLtxt2 = SQLtxt2 & " FROM JISY08F31C As t1,JISY08F31C As t2,JISY08F31C As t3,JISY08F31C As t4,JISY08F31C As t5,JISY08F31C As t6"
                    ' The "/" in "yyyy/MM/dd" is the current culture's date separator. TCD and HCD
                    ' of the outer row are spliced in unquoted.
                    SQLtxt2 = SQLtxt2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & " t1.NENDO='" & wkDate.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & cm1("tb1_TCD") & " AND t1.HCD=" & cm1("tb1_HCD")
                    ' The DIV sums are evaluated by SQL: 01+28 is 29 for t1, rising to 06+28,
                    ' which is 34, for t6.
                    SQLtxt2 = SQLtxt2 & " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                    ' The previous outer row's reader is disposed before a new one is opened; the
                    ' Finally block disposes the last one.
                    If cm2 IsNot Nothing Then cm2.Dispose()
                    cm2 = dbj.ExecuteSql2(SQLtxt2)
                    ' UroSutt(54) has 55 slots, 0 to 54. Slot 9*(n-1)+j holds the j-th selected
                    ' column of alias tn, counting J0001 as j=0, so t3_J0014 goes to 18+4=22.
                    Dim UroSutt(54) As String
                    ' Preset to "0" are the J0011 to J0015, J0018 and J0019 slots of each alias.
                    ' The J0001 slots (0, 9, 18, 27, 36, 45), the J0017 slots (6, 15, 24, 33, 42,
                    ' 51) and slot 54 are not preset and stay Nothing unless the query fills them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        UroSutt(k) = "0"
                    Next
                    ' Only the first joined row is read. If any of the six category rows is
                    ' missing, the join returns nothing and every UroSutt amount slot stays "0",
                    ' which the amount conversions below write as zero.
                    If cm2.HasRows AndAlso cm2.Read Then
                        ' A DBNull column leaves its slot as preset above, so a NULL amount in a
                        ' preset slot keeps "0" and a NULL J0001 stays Nothing.
                        If Not IsDBNull(cm2("t1_J0001")) Then UroSutt(0) = cm2("t1_J0001")
                        If Not IsDBNull(cm2("t1_J0011")) Then UroSutt(1) = cm2("t1_J0011")
                        If Not IsDBNull(cm2("t1_J0012")) Then UroSutt(2) = cm2("t1_J0012")
                        If Not IsDBNull(cm2("t1_J0013")) Then UroSutt(3) = cm2("t1_J0013")
                        If Not IsDBNull(cm2("t1_J0014")) Then UroSutt(4) = cm2("t1_J0014")
                        If Not IsDBNull(cm2("t1_J0015")) Then UroSutt(5) = cm2("t1_J0015")
                        If Not IsDBNull(cm2("t1_J0017")) Then UroSutt(6) = cm2("t1_J0017")
                        If Not IsDBNull(cm2("t1_J0018")) Then UroSutt(7) = cm2("t1_J0018")
                        If Not IsDBNull(cm2("t1_J0019")) Then UroSutt(8) = cm2("t1_J0019")
                        ' The t2 columns start at slot 9; t3 at 18, t4 at 27, t5 at 36 and t6 at
                        ' 45 follow the same nine-slot pattern.
                        If Not IsDBNull(cm2("t2_J0001")) Then UroSutt(9) = cm2("t2_J0001")
                        If Not IsDBNull(cm2("t2_J0011")) Then UroSutt(10) = cm2("t2_J0011")
                        If Not IsDBNull(cm2("t2_J0012")) Then UroSutt(11) = cm2("t2_J0012")
                        If Not IsDBNull(cm2("t2_J0013")) Then UroSutt(12) = cm2("t2_J0013")
                        If Not IsDBNull(cm2("t2_J0014")) Then UroSutt(13) = cm2("t2_J0014")
                        If Not IsDBNull(cm2("t2_J0015")) Then UroSutt(14) = cm2("t2_J0015")
                        If Not IsDBNull(cm2("t2_J0017")) Then UroSutt(15) = cm2("t2_J0017")
                        If Not IsDBNull(cm2("t2_J0018")) Then UroSutt(16) = cm2("t2_J0018")
                        If Not IsDBNull(cm2("t2_J0019")) Then UroSutt(17) = cm2("t2_J0019")
                        If Not IsDBNull(cm2("t3_J0001")) Then UroSutt(18) = cm2("t3_J0001")
                        If Not IsDBNull(cm2("t3_J0011")) Then UroSutt(19) = cm2("t3_J0011")
                        If Not IsDBNull(cm2("t3_J0012")) Then UroSutt(20) = cm2("t3_J0012")
                        If Not IsDBNull(cm2("t3_J0013")) Then UroSutt(21) = cm2("t3_J0013")
                        If Not IsDBNull(cm2("t3_J0014")) Then UroSutt(22) = cm2("t3_J0014")
                        If Not IsDBNull(cm2("t3_J0015")) Then UroSutt(23) = cm2("t3_J0015")
                        If Not IsDBNull(cm2("t3_J0017")) Then UroSutt(24) = cm2("t3_J0017")
                        If Not IsDBNull(cm2("t3_J0018")) Then UroSutt(25) = cm2("t3_J0018")
                        If Not IsDBNull(cm2("t3_J0019")) Then UroSutt(26) = cm2("t3_J0019")
                        If Not IsDBNull(cm2("t4_J0001")) Then UroSutt(27) = cm2("t4_J0001")
                        If Not IsDBNull(cm2("t4_J0011")) Then UroSutt(28) = cm2("t4_J0011")
                        If Not IsDBNull(cm2("t4_J0012")) Then UroSutt(29) = cm2("t4_J0012")
                        If Not IsDBNull(cm2("t4_J0013")) Then UroSutt(30) = cm2("t4_J0013")
                        If Not IsDBNull(cm2("t4_J0014")) Then UroSutt(31) = cm2("t4_J0014")
                        If Not IsDBNull(cm2("t4_J0015")) Then UroSutt(32) = cm2("t4_J0015")
                        If Not IsDBNull(cm2("t4_J0017")) Then UroSutt(33) = cm2("t4_J0017")
                        If Not IsDBNull(cm2("t4_J0018")) Then UroSutt(34) = cm2("t4_J0018")
                        If Not IsDBNull(cm2("t4_J0019")) Then UroSutt(35) = cm2("t4_J0019")
                        If Not IsDBNull(cm2("t5_J0001")) Then UroSutt(36) = cm2("t5_J0001")
                        If Not IsDBNull(cm2("t5_J0011")) Then UroSutt(37) = cm2("t5_J0011")
                        If Not IsDBNull(cm2("t5_J0012")) Then UroSutt(38) = cm2("t5_J0012")
                        If Not IsDBNull(cm2("t5_J0013")) Then UroSutt(39) = cm2("t5_J0013")
                        If Not IsDBNull(cm2("t5_J0014")) Then UroSutt(40) = cm2("t5_J0014")
                        If Not IsDBNull(cm2("t5_J0015")) Then UroSutt(41) = cm2("t5_J0015")
                        If Not IsDBNull(cm2("t5_J0017")) Then UroSutt(42) = cm2("t5_J0017")
                        If Not IsDBNull(cm2("t5_J0018")) Then UroSutt(43) = cm2("t5_J0018")
                        If Not IsDBNull(cm2("t5_J0019")) Then UroSutt(44) = cm2("t5_J0019")
                        If Not IsDBNull(cm2("t6_J0001")) Then UroSutt(45) = cm2("t6_J0001")
                        If Not IsDBNull(cm2("t6_J0011")) Then UroSutt(46) = cm2("t6_J0011")
                        If Not IsDBNull(cm2("t6_J0012")) Then UroSutt(47) = cm2("t6_J0012")
                        If Not IsDBNull(cm2("t6_J0013")) Then UroSutt(48) = cm2("t6_J0013")
                        If Not IsDBNull(cm2("t6_J0014")) Then UroSutt(49) = cm2("t6_J0014")
                        If Not IsDBNull(cm2("t6_J0015")) Then UroSutt(50) = cm2("t6_J0015")
                        If Not IsDBNull(cm2("t6_J0017")) Then UroSutt(51) = cm2("t6_J0017")
                        If Not IsDBNull(cm2("t6_J0018")) Then UroSutt(52) = cm2("t6_J0018")
                        If Not IsDBNull(cm2("t6_J0019")) Then UroSutt(53) = cm2("t6_J0019")
                    End If
                    ' The names encode category and field. S0k02 is the J0001 text of alias
                    ' t(k+1), S0k03 to S0k07 are its J0011 to J0015, and S0k09, S0k10 and S0k11
                    ' are its J0017, J0018 and J0019. For example, S0305 is UroSutt(27+3), which
                    ' is t4_J0013.
                    Dim S0002 As String = UroSutt(0)
                    Dim S0102 As String = UroSutt(9)
                    Dim S0202 As String = UroSutt(18)
                    Dim S0302 As String = UroSutt(27)
                    Dim S0402 As String = UroSutt(36)
                    Dim S0502 As String = UroSutt(45)
                    Dim S0003 As String = UroSutt(1)
                    Dim S0103 As String = UroSutt(10)
                    Dim S0203 As String = UroSutt(19)
                    Dim S0303 As String = UroSutt(28)
                    Dim S0403 As String = UroSutt(37)
                    Dim S0503 As String = UroSutt(46)
                    Dim S0004 As String = UroSutt(2)
                    Dim S0104 As String = UroSutt(11)
                    Dim S0204 As String = UroSutt(20)
                    Dim S0304 As String = UroSutt(29)
                    Dim S0404 As String = UroSutt(38)
                    Dim S0504 As String = UroSutt(47)
                    Dim S0005 As String = UroSutt(3)
                    Dim S0105 As String = UroSutt(12)
                    Dim S0205 As String = UroSutt(21)
                    Dim S0305 As String = UroSutt(30)
                    Dim S0405 As String = UroSutt(39)
                    Dim S0505 As String = UroSutt(48)
                    Dim S0006 As String = UroSutt(4)
                    Dim S0106 As String = UroSutt(13)
                    Dim S0206 As String = UroSutt(22)
                    Dim S0306 As String = UroSutt(31)
                    Dim S0406 As String = UroSutt(40)
                    Dim S0506 As String = UroSutt(49)
                    Dim S0007 As String = UroSutt(5)
                    Dim S0107 As String = UroSutt(14)
                    Dim S0207 As String = UroSutt(23)
                    Dim S0307 As String = UroSutt(32)
                    Dim S0407 As String = UroSutt(41)
                    Dim S0507 As String = UroSutt(50)
                    ' The J0017 values taken here are the ones scaled by 100000 further down.
                    Dim S0009 As String = UroSutt(6)
                    Dim S0109 As String = UroSutt(15)
                    Dim S0209 As String = UroSutt(24)
                    Dim S0309 As String = UroSutt(33)
                    Dim S0409 As String = UroSutt(42)
                    Dim S0509 As String = UroSutt(51)
                    Dim S0010 As String = UroSutt(7)
                    Dim S0110 As String = UroSutt(16)
                    Dim S0210 As String = UroSutt(25)
                    Dim S0310 As String = UroSutt(34)
                    Dim S0410 As String = UroSutt(43)
                    Dim S0510 As String = UroSutt(52)
                    Dim S0011 As String = UroSutt(8)
                    Dim S0111 As String = UroSutt(17)
                    Dim S0211 As String = UroSutt(26)
                    Dim S0311 As String = UroSutt(35)
                    Dim S0411 As String = UroSutt(44)
                    Dim S0511 As String = UroSutt(53)

                    ' OUTCNT and JISYFDW live outside this method and are not reset here, so each
                    ' call appends after any columns already present. The first row of a call
                    ' lands in column OUTCNT+1, counted from the value OUTCNT had on entry.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only change the last bound, so the first bound stays 200
                    ' (fields 0 to 200) and each outer row adds one column. Fields not assigned
                    ' below stay Nothing in the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The NENDO value is parsed back from text and reduced to its two-digit year,
                    ' so a NENDO in year 2023 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(cm1("tb1_NENDO")).ToString("yy")
                    ' The prefecture code is zero-padded to two digits, so 7 gives "07"; the
                    ' insurer code on the next line is padded to three, so 12 gives "012".
                    JISYFDW(1, OUTCNT) = Val(cm1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(cm1("tb1_HCD")).ToString("000")
                    ' The record kind is fixed at "07" for every row this method writes.
                    JISYFDW(3, OUTCNT) = "07"
                    ' This is the run date, not NENDO, as six characters: two-digit year, month,
                    ' day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer master is looked up by HCD and TCD. A missing or non-numeric
                    ' result becomes "0" through Val.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & cm1("tb1_HCD") & " and TCD=" & cm1("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' The outer row's J0001 text is right-padded with spaces up to 10 as measured
                    ' by LenB. Text whose LenB is 10 or more is written unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(cm1("tb1_J0001")) < 10, cm1("tb1_J0001") & New String(" ", 10 - LenB(cm1("tb1_J0001"))), cm1("tb1_J0001"))
                    ' Amount layout: a sign character ("0" for zero or positive, "-" for
                    ' negative), then the absolute value in at least 12 digits with no decimals.
                    ' So -1234 gives "-000000001234", 56 gives "0000000000056", and a fraction is
                    ' rounded by the format, 12.6 giving "0000000000013". A value of 13 or more
                    ' digits widens the field past 13 characters.
                    JISYFDW(77, OUTCNT) = If(cm1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(cm1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cm1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(cm1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(cm1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cm1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(cm1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(cm1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cm1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(cm1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(cm1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cm1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(cm1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(cm1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cm1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so a stored 0.12345 becomes
                    ' 12345 and is written as "0000000012345".
                    JISYFDW(82, OUTCNT) = If(cm1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(cm1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cm1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(cm1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(cm1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cm1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(cm1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(cm1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cm1("tb1_J0019"))).ToString("000000000000"))


                    ' From here the six categories follow in order, t1 to t6. Each J0001 text goes
                    ' to fields 48 to 53, and each group of eight amounts goes to 85–92, 93–100,
                    ' 101–108, 109–116, 117–124 and 125–132. They use the same padding and sign
                    ' layout as the outer row's fields 47 and 77–84.
                    JISYFDW(48, OUTCNT) = If(LenB(S0002) < 10, S0002 & New String(" ", 10 - LenB(S0002)), S0002)
                    ' The String slots are compared with 0 and parsed as numbers through late
                    ' binding. A slot left at "0" when the category row was absent is written as
                    ' "0000000000000".
                    JISYFDW(85, OUTCNT) = If(S0003 >= 0, "0" & Math.Abs(Decimal.Parse(S0003)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0003)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(S0004 >= 0, "0" & Math.Abs(Decimal.Parse(S0004)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0004)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(S0005 >= 0, "0" & Math.Abs(Decimal.Parse(S0005)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0005)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(S0006 >= 0, "0" & Math.Abs(Decimal.Parse(S0006)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0006)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(S0007 >= 0, "0" & Math.Abs(Decimal.Parse(S0007)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0007)).ToString("000000000000"))
                    ' Each category's J0017 field (fields 90, 98, 106, 114, 122 and 130) is scaled
                    ' by 100000 like field 82.
                    JISYFDW(90, OUTCNT) = If(S0009 >= 0, "0" & Math.Abs(Decimal.Parse(S0009 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0009 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(S0010 >= 0, "0" & Math.Abs(Decimal.Parse(S0010)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0010)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(S0011 >= 0, "0" & Math.Abs(Decimal.Parse(S0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0011)).ToString("000000000000"))
                    ' Category t2 uses text field 49 and amounts 93–100.
                    JISYFDW(49, OUTCNT) = If(LenB(S0102) < 10, S0102 & New String(" ", 10 - LenB(S0102)), S0102)
                    JISYFDW(93, OUTCNT) = If(S0103 >= 0, "0" & Math.Abs(Decimal.Parse(S0103)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0103)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(S0104 >= 0, "0" & Math.Abs(Decimal.Parse(S0104)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0104)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(S0105 >= 0, "0" & Math.Abs(Decimal.Parse(S0105)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0105)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(S0106 >= 0, "0" & Math.Abs(Decimal.Parse(S0106)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0106)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(S0107 >= 0, "0" & Math.Abs(Decimal.Parse(S0107)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0107)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(S0109 >= 0, "0" & Math.Abs(Decimal.Parse(S0109 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0109 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(S0110 >= 0, "0" & Math.Abs(Decimal.Parse(S0110)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0110)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(S0111 >= 0, "0" & Math.Abs(Decimal.Parse(S0111)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0111)).ToString("000000000000"))
                    ' Category t3 uses text field 50 and amounts 101–108.
                    JISYFDW(50, OUTCNT) = If(LenB(S0202) < 10, S0202 & New String(" ", 10 - LenB(S0202)), S0202)
                    JISYFDW(101, OUTCNT) = If(S0203 >= 0, "0" & Math.Abs(Decimal.Parse(S0203)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0203)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(S0204 >= 0, "0" & Math.Abs(Decimal.Parse(S0204)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0204)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(S0205 >= 0, "0" & Math.Abs(Decimal.Parse(S0205)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0205)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(S0206 >= 0, "0" & Math.Abs(Decimal.Parse(S0206)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0206)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(S0207 >= 0, "0" & Math.Abs(Decimal.Parse(S0207)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0207)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(S0209 >= 0, "0" & Math.Abs(Decimal.Parse(S0209 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0209 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(S0210 >= 0, "0" & Math.Abs(Decimal.Parse(S0210)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0210)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(S0211 >= 0, "0" & Math.Abs(Decimal.Parse(S0211)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0211)).ToString("000000000000"))
                    ' Category t4 uses text field 51 and amounts 109–116.
                    JISYFDW(51, OUTCNT) = If(LenB(S0302) < 10, S0302 & New String(" ", 10 - LenB(S0302)), S0302)
                    JISYFDW(109, OUTCNT) = If(S0303 >= 0, "0" & Math.Abs(Decimal.Parse(S0303)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0303)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(S0304 >= 0, "0" & Math.Abs(Decimal.Parse(S0304)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0304)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(S0305 >= 0, "0" & Math.Abs(Decimal.Parse(S0305)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0305)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(S0306 >= 0, "0" & Math.Abs(Decimal.Parse(S0306)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0306)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(S0307 >= 0, "0" & Math.Abs(Decimal.Parse(S0307)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0307)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(S0309 >= 0, "0" & Math.Abs(Decimal.Parse(S0309 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0309 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(S0310 >= 0, "0" & Math.Abs(Decimal.Parse(S0310)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0310)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(S0311 >= 0, "0" & Math.Abs(Decimal.Parse(S0311)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0311)).ToString("000000000000"))
                    ' Category t5 uses text field 52 and amounts 117–124.
                    JISYFDW(52, OUTCNT) = If(LenB(S0402) < 10, S0402 & New String(" ", 10 - LenB(S0402)), S0402)
                    JISYFDW(117, OUTCNT) = If(S0403 >= 0, "0" & Math.Abs(Decimal.Parse(S0403)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0403)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(S0404 >= 0, "0" & Math.Abs(Decimal.Parse(S0404)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0404)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(S0405 >= 0, "0" & Math.Abs(Decimal.Parse(S0405)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0405)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(S0406 >= 0, "0" & Math.Abs(Decimal.Parse(S0406)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0406)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(S0407 >= 0, "0" & Math.Abs(Decimal.Parse(S0407)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0407)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(S0409 >= 0, "0" & Math.Abs(Decimal.Parse(S0409 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0409 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(S0410 >= 0, "0" & Math.Abs(Decimal.Parse(S0410)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0410)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(S0411 >= 0, "0" & Math.Abs(Decimal.Parse(S0411)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0411)).ToString("000000000000"))
                    ' Category t6 closes the record with text field 53 and amounts 125–132; fields
                    ' 133 to 200 are left unset by this method.
                    JISYFDW(53, OUTCNT) = If(LenB(S0502) < 10, S0502 & New String(" ", 10 - LenB(S0502)), S0502)
                    JISYFDW(125, OUTCNT) = If(S0503 >= 0, "0" & Math.Abs(Decimal.Parse(S0503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0503)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(S0504 >= 0, "0" & Math.Abs(Decimal.Parse(S0504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0504)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(S0505 >= 0, "0" & Math.Abs(Decimal.Parse(S0505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0505)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(S0506 >= 0, "0" & Math.Abs(Decimal.Parse(S0506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0506)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(S0507 >= 0, "0" & Math.Abs(Decimal.Parse(S0507)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0507)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(S0509 >= 0, "0" & Math.Abs(Decimal.Parse(S0509 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0509 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(S0510 >= 0, "0" & Math.Abs(Decimal.Parse(S0510)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0510)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(S0511 >= 0, "0" & Math.Abs(Decimal.Parse(S0511)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S0511)).ToString("000000000000"))


                Loop
            End If
        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' InnerException; the Finally block still runs before the exception propagates.
            Throw New Exception("DJOY07033F07 " & ex.Message, ex)
        Finally
            ' cm2 is disposed before cm1, the reverse of opening order; either may still be
            ' Nothing if the failure came before it was opened.
            If cm2 IsNot Nothing Then cm2.Dispose()
            If cm1 IsNot Nothing Then cm1.Dispose()
        End Try
        ' Reached only when the Try block completes, so True means every selected row has been
        ' appended to JISYFDW.
        DJOY07033F07 = True

    End Function


End Class
