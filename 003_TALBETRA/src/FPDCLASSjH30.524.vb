' Builds form 07 output rows, one per summary record (DIV 31) in JISY08F21F that matches the
' requested year range and prefecture, and optionally one insurer. For each summary row a second
' query joins the same table to itself six times to fetch the detail records with DIV 32 to 37 for
' the same year, prefecture and insurer, and stages their values in a string array. The summary
' values and the six detail groups are then written into the two-dimensional array JISYFDW as
' space-padded text and signed 13-character numbers, with OUTCNT growing by one for each output
' row. Both readers come from dbj.ExecuteSql2 and are disposed in Finally, and any error is
' rethrown with the method name in front.
Imports System
Imports System.Data.Odbc
Imports System.Web.HttpContext
Imports Microsoft.VisualBasic

Partial Public Class FPDCLASSjH30

    '********************************************************************
    '　機能：地域別後期高齢（状況調査票）第２号    （摘要）の作成処理関数
    '　戻値：True ,False
    '********************************************************************
    Public Function DJOY07021FZ07( _
                    ByVal g開始年度 As String, _
                    ByVal g終了年度 As String, _
                    ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                    ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' AD steps through the summary rows and stays open while Rs is opened for each of them, so
        ' the two readers are open at the same time.
        Dim AD As OdbcDataReader = Nothing
        ' Rs holds the detail query result for the current summary row and is replaced on every
        ' pass of the loop.
        Dim Rs As OdbcDataReader = Nothing
        ' SQL holds the summary query text assembled below.
        Dim SQL As String = ""
        ' SQLSUM is cleared and rebuilt for each summary row.
        Dim SQLSUM As String = ""

        ' Every column gets a tb1_ alias, and the row loop reads values only through these
        ' aliases, so a column added or renamed here must use the same alias in the AD(...)
        ' lookups further down.
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "
        ' Only rows of this one table are returned, and the master tables take part only inside
        ' the filter conditions.
        SQL = SQL & " from JISY08F21F As tb1 "

        ' An empty insurer number selects every insurer in the prefecture, and the other branch
        ' adds an HCD filter. Both branches keep the same conditions: the year range, DIV 31, an
        ' insurer master entry with the same HCD and TCD, a report master J_FPD of 1, and an HCD
        ' outside 901 to 914. If the report master has no matching row, the subquery yields NULL
        ' and the row is dropped. Replace doubles single quotes so that a year bound cannot close
        ' its string literal.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where " & _
                   " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                   "  and " & _
                   "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                   "  and " & _
                   "  tb1.DIV=31" & _
                   " and " & _
                   "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                   " " & _
                   "and " & _
                   "  (select J_FPD from 報告マスタ where " & _
                   "TCD=tb1.TCD  " & _
                   " and   " & _
                   "HCD=tb1.HCD)=1 " & _
                   "and  " & _
                   "(tb1.HCD<>'901' " & _
                   "and tb1.HCD<>'902' " & _
                   "and tb1.HCD<>'903' " & _
                   "and tb1.HCD<>'904' " & _
                   "and tb1.HCD<>'905' " & _
                   "and tb1.HCD<>'906' " & _
                   "and tb1.HCD<>'907' " & _
                   "and tb1.HCD<>'908' " & _
                   "and tb1.HCD<>'909' " & _
                   "and tb1.HCD<>'910' " & _
                   "and tb1.HCD<>'911' " & _
                   "and tb1.HCD<>'912' " & _
                   "and tb1.HCD<>'913' " & _
                   "and tb1.HCD<>'914')"
        Else
            ' Val turns both numbers into plain numeric text, so leading zeros and any non-numeric
            ' tail are dropped: "012" gives tb1.HCD=12, and a non-numeric prefecture gives TCD=0.
            ' Any change to the shared conditions has to be made in both branches.
            SQL = SQL & " where " & _
                   " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                   "  and " & _
                   "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                   "   and " & _
                   "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                   "   and " & _
                   "  tb1.DIV=31" & _
                   " and " & _
                   "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                   " and " & _
                   "  (select J_FPD from 報告マスタ where " & _
                   "TCD=tb1.TCD  " & _
                   " and   " & _
                   "HCD=tb1.HCD)=1 " & _
                   "and  " & _
                   "(tb1.HCD<>'901' " & _
                   "and tb1.HCD<>'902' " & _
                   "and tb1.HCD<>'903' " & _
                   "and tb1.HCD<>'904' " & _
                   "and tb1.HCD<>'905' " & _
                   "and tb1.HCD<>'906' " & _
                   "and tb1.HCD<>'907' " & _
                   "and tb1.HCD<>'908' " & _
                   "and tb1.HCD<>'909' " & _
                   "and tb1.HCD<>'910' " & _
                   "and tb1.HCD<>'911' " & _
                   "and tb1.HCD<>'912' " & _
                   "and tb1.HCD<>'913' " & _
                   "and tb1.HCD<>'914') "

        End If

        ' The result is set to True only at Seg_OK. An exception leaves through the rethrow in
        ' Catch, so a caller gets either True or an exception.
        DJOY07021FZ07 = False

        Try

            ' dbj.ExecuteSql2 returns an open OdbcDataReader for the summary query.
            AD = dbj.ExecuteSql2(SQL)

            ' With no summary rows, nothing is appended to JISYFDW and the method still returns
            ' True.
            If AD.HasRows = True Then
                ' Each summary row produces exactly one output row, whether or not its detail
                ' query finds a match.
                While AD.Read = True
                    ' NENDO is converted to Date so it can be written back into the detail query
                    ' as a quoted literal in a fixed yyyy/MM/dd form.
                    Dim NENDO As Date = AD.Item("tb1_NENDO")
                    SQLSUM = ""
                    'g0101、0103、0105、0112、0114、0116（34行目）
                    SQLSUM = SQLSUM & "SELECT " & _
                                "t1.J0001 As t1_J0001," & _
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
                    ' The same table appears six times as t1 to t6, and each alias is tied to one
                    ' DIV below, so a single result row carries six detail records side by side.
                    SQLSUM = SQLSUM & " FROM " & _
                               "JISY08F21F As t1," & _
                               "JISY08F21F As t2," & _
                               "JISY08F21F As t3," & _
                               "JISY08F21F As t4," & _
                               "JISY08F21F As t5," & _
                               "JISY08F21F As t6"

                    ' All six aliases are joined on t1's year, prefecture and insurer, and t1 is
                    ' fixed to the current summary row. TCD and HCD are inserted as the reader
                    ' returned them, without quotes.
                    SQLSUM = SQLSUM & " WHERE " & _
                                 "t1.NENDO = t2.NENDO AND " & _
                                 "t1.TCD   = t2.TCD AND " & _
                                 "t1.HCD   = t2.HCD AND " & _
                                 "t1.NENDO = t3.NENDO AND " & _
                                 "t1.TCD   = t3.TCD AND " & _
                                 "t1.HCD   = t3.HCD AND " & _
                                 "t1.NENDO = t4.NENDO AND " & _
                                 "t1.TCD   = t4.TCD AND " & _
                                 "t1.HCD   = t4.HCD AND " & _
                                 "t1.NENDO = t5.NENDO AND " & _
                                 "t1.TCD   = t5.TCD AND " & _
                                 "t1.HCD   = t5.HCD AND " & _
                                 "t1.NENDO = t6.NENDO AND " & _
                                 "t1.TCD   = t6.TCD AND " & _
                                 "t1.HCD   = t6.HCD AND " & _
                                 " t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & AD("tb1_TCD") & " AND t1.HCD=" & AD("tb1_HCD")
                    ' Each alias takes one detail division, 01+31 to 06+31, which the database
                    ' evaluates to 32 to 37, so t1 is DIV 32 and t6 is DIV 37. Because these are
                    ' inner joins, one missing division for that year and insurer removes the
                    ' whole row, and then every detail slot keeps its default.
                    SQLSUM = SQLSUM & " AND t1.DIV=01+31" & _
                                " AND t2.DIV=02+31" & _
                                " AND t3.DIV=03+31" & _
                                " AND t4.DIV=04+31" & _
                                " AND t5.DIV=05+31" & _
                                " AND t6.DIV=06+31"
                    ' The detail reader from the previous summary row is disposed before the next
                    ' query opens, so only one detail reader is held at a time. The last one is
                    ' disposed in Finally.
                    If Rs IsNot Nothing Then Rs.Dispose()
                    ' The detail query is built from values of the current AD row, so it has to
                    ' run inside the loop while AD is still positioned on that row.
                    Rs = dbj.ExecuteSql2(SQLSUM)
                    ' Slot index = (table number - 1) * 9 + column position, with columns in the
                    ' order J0001, J0011 to J0015, J0017 to J0019. So t3.J0012 lands in 2*9 + 2 =
                    ' 20. A NULL amount leaves its slot at "0".
                    Dim SUM(54) As String
                    ' The slots where k Mod 9 = 0 (0, 9, 18, 27, 36 and 45) hold J0001 and are
                    ' left Nothing instead of "0", so a NULL or absent J0001 stays Nothing. Slot
                    ' 54 is never written or read. Because SUM is declared with bounds inside the
                    ' loop, each summary row starts with a new array.
                    For k As Integer = 0 To 53
                        If k Mod 9 <> 0 Then SUM(k) = "0"
                    Next
                    ' With no matching row, every amount slot keeps "0" for this insurer and year.
                    ' Only the first row of the result is read into the slots.
                    If Rs.HasRows AndAlso Rs.Read() Then
                        ' Slots 0 to 8 take the t1 record (DIV 32). Each value is converted to its
                        ' String form when assigned, following the (table - 1) * 9 + position
                        ' rule.
                        If IsDBNull(Rs("t1_J0001")) = False Then SUM(0) = Rs("t1_J0001")
                        If IsDBNull(Rs("t1_J0011")) = False Then SUM(1) = Rs("t1_J0011")
                        If IsDBNull(Rs("t1_J0012")) = False Then SUM(2) = Rs("t1_J0012")
                        If IsDBNull(Rs("t1_J0013")) = False Then SUM(3) = Rs("t1_J0013")
                        If IsDBNull(Rs("t1_J0014")) = False Then SUM(4) = Rs("t1_J0014")
                        If IsDBNull(Rs("t1_J0015")) = False Then SUM(5) = Rs("t1_J0015")
                        If IsDBNull(Rs("t1_J0017")) = False Then SUM(6) = Rs("t1_J0017")
                        If IsDBNull(Rs("t1_J0018")) = False Then SUM(7) = Rs("t1_J0018")
                        If IsDBNull(Rs("t1_J0019")) = False Then SUM(8) = Rs("t1_J0019")
                        ' Slots 9 to 17 take the t2 record (DIV 33).
                        If IsDBNull(Rs("t2_J0001")) = False Then SUM(9) = Rs("t2_J0001")
                        If IsDBNull(Rs("t2_J0011")) = False Then SUM(10) = Rs("t2_J0011")
                        If IsDBNull(Rs("t2_J0012")) = False Then SUM(11) = Rs("t2_J0012")
                        If IsDBNull(Rs("t2_J0013")) = False Then SUM(12) = Rs("t2_J0013")
                        If IsDBNull(Rs("t2_J0014")) = False Then SUM(13) = Rs("t2_J0014")
                        If IsDBNull(Rs("t2_J0015")) = False Then SUM(14) = Rs("t2_J0015")
                        If IsDBNull(Rs("t2_J0017")) = False Then SUM(15) = Rs("t2_J0017")
                        If IsDBNull(Rs("t2_J0018")) = False Then SUM(16) = Rs("t2_J0018")
                        If IsDBNull(Rs("t2_J0019")) = False Then SUM(17) = Rs("t2_J0019")
                        ' Slots 18 to 26 take the t3 record (DIV 34).
                        If IsDBNull(Rs("t3_J0001")) = False Then SUM(18) = Rs("t3_J0001")
                        If IsDBNull(Rs("t3_J0011")) = False Then SUM(19) = Rs("t3_J0011")
                        If IsDBNull(Rs("t3_J0012")) = False Then SUM(20) = Rs("t3_J0012")
                        If IsDBNull(Rs("t3_J0013")) = False Then SUM(21) = Rs("t3_J0013")
                        If IsDBNull(Rs("t3_J0014")) = False Then SUM(22) = Rs("t3_J0014")
                        If IsDBNull(Rs("t3_J0015")) = False Then SUM(23) = Rs("t3_J0015")
                        If IsDBNull(Rs("t3_J0017")) = False Then SUM(24) = Rs("t3_J0017")
                        If IsDBNull(Rs("t3_J0018")) = False Then SUM(25) = Rs("t3_J0018")
                        If IsDBNull(Rs("t3_J0019")) = False Then SUM(26) = Rs("t3_J0019")
                        ' Slots 27 to 35 take the t4 record (DIV 35).
                        If IsDBNull(Rs("t4_J0001")) = False Then SUM(27) = Rs("t4_J0001")
                        If IsDBNull(Rs("t4_J0011")) = False Then SUM(28) = Rs("t4_J0011")
                        If IsDBNull(Rs("t4_J0012")) = False Then SUM(29) = Rs("t4_J0012")
                        If IsDBNull(Rs("t4_J0013")) = False Then SUM(30) = Rs("t4_J0013")
                        If IsDBNull(Rs("t4_J0014")) = False Then SUM(31) = Rs("t4_J0014")
                        If IsDBNull(Rs("t4_J0015")) = False Then SUM(32) = Rs("t4_J0015")
                        If IsDBNull(Rs("t4_J0017")) = False Then SUM(33) = Rs("t4_J0017")
                        If IsDBNull(Rs("t4_J0018")) = False Then SUM(34) = Rs("t4_J0018")
                        If IsDBNull(Rs("t4_J0019")) = False Then SUM(35) = Rs("t4_J0019")
                        ' Slots 36 to 44 take the t5 record (DIV 36).
                        If IsDBNull(Rs("t5_J0001")) = False Then SUM(36) = Rs("t5_J0001")
                        If IsDBNull(Rs("t5_J0011")) = False Then SUM(37) = Rs("t5_J0011")
                        If IsDBNull(Rs("t5_J0012")) = False Then SUM(38) = Rs("t5_J0012")
                        If IsDBNull(Rs("t5_J0013")) = False Then SUM(39) = Rs("t5_J0013")
                        If IsDBNull(Rs("t5_J0014")) = False Then SUM(40) = Rs("t5_J0014")
                        If IsDBNull(Rs("t5_J0015")) = False Then SUM(41) = Rs("t5_J0015")
                        If IsDBNull(Rs("t5_J0017")) = False Then SUM(42) = Rs("t5_J0017")
                        If IsDBNull(Rs("t5_J0018")) = False Then SUM(43) = Rs("t5_J0018")
                        If IsDBNull(Rs("t5_J0019")) = False Then SUM(44) = Rs("t5_J0019")
                        ' Slots 45 to 53 take the t6 record (DIV 37).
                        If IsDBNull(Rs("t6_J0001")) = False Then SUM(45) = Rs("t6_J0001")
                        If IsDBNull(Rs("t6_J0011")) = False Then SUM(46) = Rs("t6_J0011")
                        If IsDBNull(Rs("t6_J0012")) = False Then SUM(47) = Rs("t6_J0012")
                        If IsDBNull(Rs("t6_J0013")) = False Then SUM(48) = Rs("t6_J0013")
                        If IsDBNull(Rs("t6_J0014")) = False Then SUM(49) = Rs("t6_J0014")
                        If IsDBNull(Rs("t6_J0015")) = False Then SUM(50) = Rs("t6_J0015")
                        If IsDBNull(Rs("t6_J0017")) = False Then SUM(51) = Rs("t6_J0017")
                        If IsDBNull(Rs("t6_J0018")) = False Then SUM(52) = Rs("t6_J0018")
                        If IsDBNull(Rs("t6_J0019")) = False Then SUM(53) = Rs("t6_J0019")
                    End If

                    ' The g names give the column first and the table second. The first two digits
                    ' are the column's position (01 for J0001, 02 for J0011, and so on up to 09
                    ' for J0019), and the last two pick the table: 01, 03, 05, 12, 14 and 16 stand
                    ' for t1 to t6. So g0305 is J0012 of t3, read from slot 20 = 2*9 + 2.
                    Dim g0101 As String = SUM(0)
                    Dim g0103 As String = SUM(9)
                    Dim g0105 As String = SUM(18)
                    Dim g0112 As String = SUM(27)
                    Dim g0114 As String = SUM(36)
                    Dim g0116 As String = SUM(45)
                    ' The g02 values take J0011 from each table, from slots 1, 10, 19, 28, 37 and
                    ' 46, which are always 9 apart.
                    Dim g0201 As String = SUM(1)
                    Dim g0203 As String = SUM(10)
                    Dim g0205 As String = SUM(19)
                    Dim g0212 As String = SUM(28)
                    Dim g0214 As String = SUM(37)
                    Dim g0216 As String = SUM(46)
                    ' The g03 values take J0012, from slots 2, 11, 20, 29, 38 and 47.
                    Dim g0301 As String = SUM(2)
                    Dim g0303 As String = SUM(11)
                    Dim g0305 As String = SUM(20)
                    Dim g0312 As String = SUM(29)
                    Dim g0314 As String = SUM(38)
                    Dim g0316 As String = SUM(47)
                    ' The g04 values take J0013, from slots 3, 12, 21, 30, 39 and 48.
                    Dim g0401 As String = SUM(3)
                    Dim g0403 As String = SUM(12)
                    Dim g0405 As String = SUM(21)
                    Dim g0412 As String = SUM(30)
                    Dim g0414 As String = SUM(39)
                    Dim g0416 As String = SUM(48)
                    ' The g05 values take J0014, from slots 4, 13, 22, 31, 40 and 49.
                    Dim g0501 As String = SUM(4)
                    Dim g0503 As String = SUM(13)
                    Dim g0505 As String = SUM(22)
                    Dim g0512 As String = SUM(31)
                    Dim g0514 As String = SUM(40)
                    Dim g0516 As String = SUM(49)
                    ' The g06 values take J0015, from slots 5, 14, 23, 32, 41 and 50.
                    Dim g0601 As String = SUM(5)
                    Dim g0603 As String = SUM(14)
                    Dim g0605 As String = SUM(23)
                    Dim g0612 As String = SUM(32)
                    Dim g0614 As String = SUM(41)
                    Dim g0616 As String = SUM(50)
                    ' The g07 values take J0017, which is the one column later multiplied by
                    ' 100000 before formatting.
                    Dim g0701 As String = SUM(6)
                    Dim g0703 As String = SUM(15)
                    Dim g0705 As String = SUM(24)
                    Dim g0712 As String = SUM(33)
                    Dim g0714 As String = SUM(42)
                    Dim g0716 As String = SUM(51)
                    ' The g08 values take J0018, from slots 7, 16, 25, 34, 43 and 52.
                    Dim g0801 As String = SUM(7)
                    Dim g0803 As String = SUM(16)
                    Dim g0805 As String = SUM(25)
                    Dim g0812 As String = SUM(34)
                    Dim g0814 As String = SUM(43)
                    Dim g0816 As String = SUM(52)
                    ' The g09 values take J0019, from slots 8, 17, 26, 35, 44 and 53.
                    Dim g0901 As String = SUM(8)
                    Dim g0903 As String = SUM(17)
                    Dim g0905 As String = SUM(26)
                    Dim g0912 As String = SUM(35)
                    Dim g0914 As String = SUM(44)
                    Dim g0916 As String = SUM(53)

                    ' OUTCNT and JISYFDW are not declared in this method, and this method never
                    ' resets them, so each call appends after rows already written. If OUTCNT
                    ' starts at 0, the first row lands at index 1 and index 0 is never filled
                    ' here.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can grow only the last dimension, so rows are indexed by the
                    ' second subscript and the first stays 0 to 200. The summary goes to column 47
                    ' and columns 77 to 84. Detail table n (t1 to t6) goes to column 47 + n and
                    ' columns 77 + 8n to 84 + 8n; for example, t3 fills 50 and 101 to 108. Columns
                    ' not written by this method stay Nothing in the new row.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Only the last two digits of the year are kept.
                    JISYFDW(0, OUTCNT) = Date.Parse(AD("tb1_NENDO")).ToString("yy")                     'データ年度
                    ' The format pads the prefecture to two digits, so 1 becomes "01", and the
                    ' insurer number on the next line is padded to three, so 12 becomes "012".
                    JISYFDW(1, OUTCNT) = (Val(AD("tb1_TCD"))).ToString("00")                            '都道府県コード
                    JISYFDW(2, OUTCNT) = (Val(AD("tb1_HCD"))).ToString("000")                           '保険者番号
                    ' The form number is the same constant for every row written by this method.
                    JISYFDW(3, OUTCNT) = "07"                                                           '様式番号
                    ' This is the date of the run (two-digit year, month and day), not a value
                    ' from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                  '年月日
                    ' The accounting class is looked up by HCD and TCD, and written as
                    ' a single digit.
                    JISYFDW(5, OUTCNT) = (Val(Refer2("保険者マスタ", "DIV", "HCD=" & AD("tb1_HCD") & " and TCD=" & AD("tb1_TCD")))).ToString("0")    '会計区分
                    ' After this blank field, each numeric column below uses the same 13-character
                    ' form: a sign character ("0" for zero or positive, "-" for negative) followed
                    ' by the absolute value in twelve digits. So 1234 becomes "0000000001234" and
                    ' -56 becomes "-000000000056". The format has no decimal places, so any
                    ' fraction is rounded away, and a value wider than twelve digits is written
                    ' longer rather than cut. The J0017 columns are multiplied by 100000 first, so
                    ' 0.85 becomes "0000000085000". A default "0" slot compares as 0 and gives
                    ' thirteen zeros. The J0001 columns are instead padded with spaces until LenB
                    ' reports 10, and longer values are kept as they are.
                    JISYFDW(6, OUTCNT) = Space(84)                                                      '空白項目

                    'tb1
                    JISYFDW(47, OUTCNT) = If(LenB(AD("tb1_J0001")) < 10, AD("tb1_J0001") & Space(10 - LenB(AD("tb1_J0001"))), AD("tb1_J0001"))
                    '5/e 予防給付決定件数
                    JISYFDW(77, OUTCNT) = If(AD("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(AD("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AD("tb1_J0011"))).ToString("000000000000"))
                    '7/g 予防給付計数以外の額（表示単位：円）
                    JISYFDW(78, OUTCNT) = If(AD("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(AD("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AD("tb1_J0012"))).ToString("000000000000"))
                    '8/h 要支援者数
                    JISYFDW(79, OUTCNT) = If(AD("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(AD("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AD("tb1_J0013"))).ToString("000000000000"))
                    '9/i 事業対象者数
                    JISYFDW(80, OUTCNT) = If(AD("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(AD("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AD("tb1_J0014"))).ToString("000000000000"))
                    '10/j　経過措置による要介護１該当者数 
                    JISYFDW(81, OUTCNT) = If(AD("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(AD("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AD("tb1_J0015"))).ToString("000000000000"))
                    '12/l　給付率（表示単位：％）
                    JISYFDW(82, OUTCNT) = If(AD("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(AD("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AD("tb1_J0017") * 100000)).ToString("000000000000"))
                    '13/m 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(83, OUTCNT) = If(AD("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(AD("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AD("tb1_J0018"))).ToString("000000000000"))
                    '14/n 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(84, OUTCNT) = If(AD("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(AD("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AD("tb1_J0019"))).ToString("000000000000"))

                    'g0101
                    JISYFDW(48, OUTCNT) = If(LenB(g0101) < 10, g0101 & Space(10 - LenB(g0101)), g0101)
                    '0101 5/e 予防給付決定件数
                    JISYFDW(85, OUTCNT) = If(g0201 >= 0, "0" & Math.Abs(Decimal.Parse(g0201)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0201)).ToString("000000000000"))
                    '0101 7/g 予防給付計数以外の額（表示単位：円）
                    JISYFDW(86, OUTCNT) = If(g0301 >= 0, "0" & Math.Abs(Decimal.Parse(g0301)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0301)).ToString("000000000000"))
                    '0101 8/h 要支援者数
                    JISYFDW(87, OUTCNT) = If(g0401 >= 0, "0" & Math.Abs(Decimal.Parse(g0401)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0401)).ToString("000000000000"))
                    '0101 9/i 事業対象者数
                    JISYFDW(88, OUTCNT) = If(g0501 >= 0, "0" & Math.Abs(Decimal.Parse(g0501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0501)).ToString("000000000000"))
                    '0101 10/j　経過措置による要介護１該当者数 
                    JISYFDW(89, OUTCNT) = If(g0601 >= 0, "0" & Math.Abs(Decimal.Parse(g0601)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0601)).ToString("000000000000"))
                    '0101 12/l　給付率（表示単位：％）
                    JISYFDW(90, OUTCNT) = If(g0701 >= 0, "0" & Math.Abs(Decimal.Parse(g0701 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0701 * 100000)).ToString("000000000000"))
                    '0101 13/m 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(91, OUTCNT) = If(g0801 >= 0, "0" & Math.Abs(Decimal.Parse(g0801)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0801)).ToString("000000000000"))
                    '0101 14/n 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(92, OUTCNT) = If(g0901 >= 0, "0" & Math.Abs(Decimal.Parse(g0901)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0901)).ToString("000000000000"))

                    'g0103
                    JISYFDW(49, OUTCNT) = If(LenB(g0103) < 10, g0103 & Space(10 - LenB(g0103)), g0103)
                    '0103 5/e 予防給付決定件数
                    JISYFDW(93, OUTCNT) = If(g0203 >= 0, "0" & Math.Abs(Decimal.Parse(g0203)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0203)).ToString("000000000000"))
                    '0103 7/g 予防給付計数以外の額（表示単位：円）
                    JISYFDW(94, OUTCNT) = If(g0303 >= 0, "0" & Math.Abs(Decimal.Parse(g0303)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0303)).ToString("000000000000"))
                    '0103 8/h 要支援者数
                    JISYFDW(95, OUTCNT) = If(g0403 >= 0, "0" & Math.Abs(Decimal.Parse(g0403)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0403)).ToString("000000000000"))
                    '0103 9/i 事業対象者数
                    JISYFDW(96, OUTCNT) = If(g0503 >= 0, "0" & Math.Abs(Decimal.Parse(g0503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0503)).ToString("000000000000"))
                    '0103 10/j　経過措置による要介護１該当者数 
                    JISYFDW(97, OUTCNT) = If(g0603 >= 0, "0" & Math.Abs(Decimal.Parse(g0603)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0603)).ToString("000000000000"))
                    '0103 12/l　給付率（表示単位：％）
                    JISYFDW(98, OUTCNT) = If(g0703 >= 0, "0" & Math.Abs(Decimal.Parse(g0703 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0703 * 100000)).ToString("000000000000"))
                    '0103 13/m 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(99, OUTCNT) = If(g0803 >= 0, "0" & Math.Abs(Decimal.Parse(g0803)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0803)).ToString("000000000000"))
                    '0103 14/n 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(100, OUTCNT) = If(g0903 >= 0, "0" & Math.Abs(Decimal.Parse(g0903)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0903)).ToString("000000000000"))

                    'g0105
                    JISYFDW(50, OUTCNT) = If(LenB(g0105) < 10, g0105 & Space(10 - LenB(g0105)), g0105)
                    '0105 5/e 予防給付決定件数
                    JISYFDW(101, OUTCNT) = If(g0205 >= 0, "0" & Math.Abs(Decimal.Parse(g0205)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0205)).ToString("000000000000"))
                    '0105 7/g 予防給付計数以外の額（表示単位：円）
                    JISYFDW(102, OUTCNT) = If(g0305 >= 0, "0" & Math.Abs(Decimal.Parse(g0305)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0305)).ToString("000000000000"))
                    '0105 8/h 要支援者数
                    JISYFDW(103, OUTCNT) = If(g0405 >= 0, "0" & Math.Abs(Decimal.Parse(g0405)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0405)).ToString("000000000000"))
                    '0105 9/i 事業対象者数
                    JISYFDW(104, OUTCNT) = If(g0505 >= 0, "0" & Math.Abs(Decimal.Parse(g0505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0505)).ToString("000000000000"))
                    '0105 10/j　経過措置による要介護１該当者数 
                    JISYFDW(105, OUTCNT) = If(g0605 >= 0, "0" & Math.Abs(Decimal.Parse(g0605)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0605)).ToString("000000000000"))
                    '0105 12/l　給付率（表示単位：％）
                    JISYFDW(106, OUTCNT) = If(g0705 >= 0, "0" & Math.Abs(Decimal.Parse(g0705 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0705 * 100000)).ToString("000000000000"))
                    '0105 13/m 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(107, OUTCNT) = If(g0805 >= 0, "0" & Math.Abs(Decimal.Parse(g0805)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0805)).ToString("000000000000"))
                    '0105 14/n 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(108, OUTCNT) = If(g0905 >= 0, "0" & Math.Abs(Decimal.Parse(g0905)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0905)).ToString("000000000000"))

                    'g0112
                    JISYFDW(51, OUTCNT) = If(LenB(g0112) < 10, g0112 & Space(10 - LenB(g0112)), g0112)
                    '0112 5/e 予防給付決定件数
                    JISYFDW(109, OUTCNT) = If(g0212 >= 0, "0" & Math.Abs(Decimal.Parse(g0212)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0212)).ToString("000000000000"))
                    '0112 7/g 予防給付計数以外の額（表示単位：円）
                    JISYFDW(110, OUTCNT) = If(g0312 >= 0, "0" & Math.Abs(Decimal.Parse(g0312)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0312)).ToString("000000000000"))
                    '0112 8/h 要支援者数
                    JISYFDW(111, OUTCNT) = If(g0412 >= 0, "0" & Math.Abs(Decimal.Parse(g0412)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0412)).ToString("000000000000"))
                    '0112 9/i 事業対象者数
                    JISYFDW(112, OUTCNT) = If(g0512 >= 0, "0" & Math.Abs(Decimal.Parse(g0512)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0512)).ToString("000000000000"))
                    '0112 10/j　経過措置による要介護１該当者数 
                    JISYFDW(113, OUTCNT) = If(g0612 >= 0, "0" & Math.Abs(Decimal.Parse(g0612)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0612)).ToString("000000000000"))
                    '0112 12/l　給付率（表示単位：％）
                    JISYFDW(114, OUTCNT) = If(g0712 >= 0, "0" & Math.Abs(Decimal.Parse(g0712 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0712 * 100000)).ToString("000000000000"))
                    '0112 13/m 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(115, OUTCNT) = If(g0812 >= 0, "0" & Math.Abs(Decimal.Parse(g0812)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0812)).ToString("000000000000"))
                    '0112 14/n 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(116, OUTCNT) = If(g0912 >= 0, "0" & Math.Abs(Decimal.Parse(g0912)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0912)).ToString("000000000000"))

                    'g0114
                    JISYFDW(52, OUTCNT) = If(LenB(g0114) < 10, g0114 & Space(10 - LenB(g0114)), g0114)
                    '0114 5/e 予防給付決定件数
                    JISYFDW(117, OUTCNT) = If(g0214 >= 0, "0" & Math.Abs(Decimal.Parse(g0214)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0214)).ToString("000000000000"))
                    '0114 7/g 予防給付計数以外の額（表示単位：円）
                    JISYFDW(118, OUTCNT) = If(g0314 >= 0, "0" & Math.Abs(Decimal.Parse(g0314)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0314)).ToString("000000000000"))
                    '0114 8/h 要支援者数
                    JISYFDW(119, OUTCNT) = If(g0414 >= 0, "0" & Math.Abs(Decimal.Parse(g0414)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0414)).ToString("000000000000"))
                    '0114 9/i 事業対象者数
                    JISYFDW(120, OUTCNT) = If(g0514 >= 0, "0" & Math.Abs(Decimal.Parse(g0514)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0514)).ToString("000000000000"))
                    '0114 10/j　経過措置による要介護１該当者数 
                    JISYFDW(121, OUTCNT) = If(g0614 >= 0, "0" & Math.Abs(Decimal.Parse(g0614)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0614)).ToString("000000000000"))
                    '0114 12/l　給付率（表示単位：％）
                    JISYFDW(122, OUTCNT) = If(g0714 >= 0, "0" & Math.Abs(Decimal.Parse(g0714 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0714 * 100000)).ToString("000000000000"))
                    '0114 13/m 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(123, OUTCNT) = If(g0814 >= 0, "0" & Math.Abs(Decimal.Parse(g0814)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0814)).ToString("000000000000"))
                    '0114 14/n 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(124, OUTCNT) = If(g0914 >= 0, "0" & Math.Abs(Decimal.Parse(g0914)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0914)).ToString("000000000000"))

                    'g0116
                    JISYFDW(53, OUTCNT) = If(LenB(g0116) < 10, g0116 & Space(10 - LenB(g0116)), g0116)
                    '0116 5/e 予防給付決定件数
                    JISYFDW(125, OUTCNT) = If(g0216 >= 0, "0" & Math.Abs(Decimal.Parse(g0216)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0216)).ToString("000000000000"))
                    '0116 7/g 予防給付計数以外の額（表示単位：円）
                    JISYFDW(126, OUTCNT) = If(g0316 >= 0, "0" & Math.Abs(Decimal.Parse(g0316)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0316)).ToString("000000000000"))
                    '0116 8/h 要支援者数
                    JISYFDW(127, OUTCNT) = If(g0416 >= 0, "0" & Math.Abs(Decimal.Parse(g0416)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0416)).ToString("000000000000"))
                    '0116 9/i 事業対象者数
                    JISYFDW(128, OUTCNT) = If(g0516 >= 0, "0" & Math.Abs(Decimal.Parse(g0516)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0516)).ToString("000000000000"))
                    '0116 10/j　経過措置による要介護１該当者数 
                    JISYFDW(129, OUTCNT) = If(g0616 >= 0, "0" & Math.Abs(Decimal.Parse(g0616)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0616)).ToString("000000000000"))
                    '0116 12/l　給付率（表示単位：％）
                    JISYFDW(130, OUTCNT) = If(g0716 >= 0, "0" & Math.Abs(Decimal.Parse(g0716 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0716 * 100000)).ToString("000000000000"))
                    '0116 13/m 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(131, OUTCNT) = If(g0816 >= 0, "0" & Math.Abs(Decimal.Parse(g0816)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0816)).ToString("000000000000"))
                    '0116 14/n 保険者機能強化推進交付金等の額（表示単位：円）
                    JISYFDW(132, OUTCNT) = If(g0916 >= 0, "0" & Math.Abs(Decimal.Parse(g0916)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g0916)).ToString("000000000000"))

                End While
            End If

            ' GoTo leaves the Try block, and Finally still runs before control reaches Seg_OK.
            GoTo Seg_OK
        Catch ex As Exception
            ' The new message starts with the method name and keeps the original exception as its
            ' inner exception. The result is never set to True on this path.
            Throw New Exception("DJOY07021FZ07 " & ex.Message, ex)
        Finally
            ' Disposal runs on both success and failure. Rs is checked for Nothing because no
            ' detail query runs when there are no summary rows.
            If Rs IsNot Nothing Then Rs.Dispose()
            ' AD is disposed last, after the detail reader that was opened while it was still
            ' open.
            If AD IsNot Nothing Then AD.Dispose()
        End Try
' Reached only after a normal exit from Try, including the case where the summary query returned
' no rows.
Seg_OK:
        DJOY07021FZ07 = True
    End Function

End Class
