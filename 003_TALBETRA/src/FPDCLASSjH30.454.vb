' Builds one fixed-layout output record for each qualifying division 8 row of JISY08F11C, for a
' year range and a prefecture, optionally narrowed to one insurer. Each record is appended to the
' shared table JISYFDW while the shared counter OUTCNT is raised. For each year row read through
' dbj.ExecuteSql2, a second query joins the six rows of divisions 9 to 14 for the same year,
' prefecture and insurer, spreads their values into a 60-slot array and regroups them by column.
' The main row and the six groups are then written at fixed slot positions as padded labels and
' 13-character signed amounts, after the year, codes, creation date and a value looked up through
' Refer2. The two private helpers turn the caller's parameters into quoted string literals or
' canonical integers before they enter the SQL text.
Imports System.Data.Odbc
Imports System.Globalization
Imports System.Math

Partial Public Class FPDCLASSjH30

    '-- 20160804 ｶｲｾﾞﾝ
    Public Function DJOY07013F02(ByVal g開始年度 As String,
                                ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Result flag. It is never read before the final Return, so the value the caller sees
        ' depends only on whether the Try block ran to its end.
        Dim DJOY07013F02_rtn As Boolean

        ' Reader over the division 8 year rows. It stays open for the whole loop while the per-row
        ' related query runs, and it is disposed only in Finally.
        Dim MEJHA_dr1 As OdbcDataReader = Nothing
        ' Reader for the related-division query. It is replaced once per year row, and the
        ' previous instance is disposed just before each new query, so at most one of these is
        ' open at a time.
        Dim MEJHA_dr2 As OdbcDataReader = Nothing


        '======================================================
        ' 年度分   JISY08F11C＝データセット
        '======================================================
        Dim sSQL1 As String = ""
        ' Declared once outside the loop but cleared and rebuilt for every year row, so no text
        ' from the previous row's query carries over.
        Dim sSQL2 As String = ""
        ' The select list gives every column a tb1_ alias, and the loop reads the values back
        ' through those aliases, so renaming an alias here means changing every Item call that
        ' uses it.
        sSQL1 = "Select "
        sSQL1 = sSQL1 & " tb1.NENDO As tb1_NENDO"
        sSQL1 = sSQL1 & ", tb1.TCD As tb1_TCD"
        sSQL1 = sSQL1 & ", tb1.HCD As tb1_HCD"
        ' J0001 is treated as text: it is written as a label padded to 10 into slot 47 and is
        ' never parsed as a number.
        sSQL1 = sSQL1 & ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0019 map in order onto slots 77 to 85 of the output record, so J0011 goes to
        ' 77 and J0019 goes to 85.
        sSQL1 = sSQL1 & ", tb1.J0011 As tb1_J0011"
        sSQL1 = sSQL1 & ", tb1.J0012 As tb1_J0012"
        sSQL1 = sSQL1 & ", tb1.J0013 As tb1_J0013"
        sSQL1 = sSQL1 & ", tb1.J0014 As tb1_J0014"
        sSQL1 = sSQL1 & ", tb1.J0015 As tb1_J0015"
        sSQL1 = sSQL1 & ", tb1.J0016 As tb1_J0016"
        ' J0017 is the one amount in the main row that is multiplied by 100000 before it is
        ' formatted.
        sSQL1 = sSQL1 & ", tb1.J0017 As tb1_J0017"
        sSQL1 = sSQL1 & ", tb1.J0018 As tb1_J0018"
        sSQL1 = sSQL1 & ", tb1.J0019 As tb1_J0019"
        ' The three key columns are selected a second time under the same aliases. Both copies
        ' come from the same row and hold the same value, so the result does not depend on which
        ' copy a lookup by name returns.
        sSQL1 = sSQL1 & ", tb1.NENDO  As tb1_NENDO "
        sSQL1 = sSQL1 & ", tb1.TCD  As tb1_TCD "
        sSQL1 = sSQL1 & ", tb1.HCD  As tb1_HCD "
        ' The same table is read again in the per-row query, this time for divisions 9 to 14
        ' instead of 8.
        sSQL1 = sSQL1 & " from JISY08F11C As tb1 "

        ' With no insurer number, every insurer of the prefecture is selected; with one, only that
        ' insurer. Both branches keep only division 8 rows in the year range whose insurer exists
        ' in 保険者マスタ for the same TCD and whose 報告マスタ J_FPD is 1. They also leave out HCD 901 to
        ' 914. A missing 報告マスタ row makes the subquery NULL, which drops the row.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years are embedded as quoted literals, while the prefecture number is embedded
            ' as a canonical integer: " 013" becomes 13. The query is built before the Try block,
            ' so a non-numeric prefecture number throws FormatException without the method-name
            ' prefix the Catch adds.
            sSQL1 = sSQL1 & " where " & _
                            " tb1.NENDO between " & DJOY07013F02_Quote(g開始年度) & " and " & DJOY07013F02_Quote(g終了年度) & _
                            "   and   " & "tb1.TCD=" & DJOY07013F02_Number(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                            "  and   " & "tb1.DIV=8" & _
                            " and   " & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                            " and   " & "(select J_FPD from 報告マスタ where TCD=tb1.TCD" & _
                            "   and   " & "HCD=tb1.HCD)=1" & _
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908'" & _
                " and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filter as above, plus an exact insurer match. The insurer number also goes
            ' through DJOY07013F02_Number, so "012" is compared as 12, and empty or non-numeric
            ' text throws here, before any query runs. The 901 to 914 exclusion is still applied
            ' even when the caller names an insurer in that range, so such a call yields no rows.
            sSQL1 = sSQL1 & " where " & _
                            " tb1.NENDO between " & DJOY07013F02_Quote(g開始年度) & " and " & DJOY07013F02_Quote(g終了年度) & _
                            "   and   " & "tb1.TCD=" & DJOY07013F02_Number(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                            "   and   " & "tb1.HCD=" & DJOY07013F02_Number(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & _
                            "   and   " & "tb1.DIV=8" & _
                            " and   " & "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                            " and   " & "(select J_FPD from 報告マスタ where TCD=tb1.TCD" & _
                            "   and   " & "HCD=tb1.HCD)=1" & _
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908'" & _
                " and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Set to True only after the Try block completes. Every exception is rethrown, so the
        ' method either returns True or throws.
        DJOY07013F02_rtn = False

        '-- 実行
        Try

            '== 年度分   の取得 ==================================================
            MEJHA_dr1 = dbj.ExecuteSql2(sSQL1)

            ' With no matching year rows, no records are appended and OUTCNT is unchanged, yet the
            ' method still returns True.
            If MEJHA_dr1.HasRows = True Then
                ' Each row that is read produces exactly one appended record unless an exception
                ' stops the loop. A row does not need its related divisions to exist: when they
                ' are missing, the record is still written, filled with start values.
                While MEJHA_dr1.Read = True

                    ' Holds the year of the current row as a date for the related query. A NULL
                    ' NENDO cannot be converted and throws, and the Catch then wraps the
                    ' exception.
                    Dim wNENDO As DateTime
                    ' The NENDO value is converted to DateTime implicitly. It is kept so the
                    ' related query can be keyed to the same year.
                    wNENDO = MEJHA_dr1.Item("tb1_NENDO")

                    ' Cleared so that each row starts its own query text.
                    sSQL2 = ""
                    ' For each of the six aliases, this selects J0001 and J0011 to J0019 under a
                    ' tN_ prefix, ten columns per alias and sixty in all. That prefix is what the
                    ' slot-filling code reads by name.
                    sSQL2 = sSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019" & _
                    ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019" & _
                    ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019" & _
                    ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019" & _
                    ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019" & _
                    ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six aliases of one table, one per division, are each joined to t1 on NENDO,
                    ' TCD and HCD.
                    sSQL2 = sSQL2 & " FROM JISY08F11C As t1,JISY08F11C As t2,JISY08F11C As t3,JISY08F11C As t4,JISY08F11C As t5,JISY08F11C As t6"

                    ' The year is embedded as a date literal in yyyy/MM/dd form. In a .NET custom
                    ' format the "/" is the current culture's date separator, so the literal
                    ' depends on the culture the process runs under. The TCD and HCD values from
                    ' the current row are concatenated unquoted: a row with TCD 13 and HCD 12 adds
                    ' "t1.TCD=13 AND t1.HCD=12".
                    sSQL2 = sSQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD " & _
                    "AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD " & _
                    "AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD " & _
                    "AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD " & _
                    "AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD " & _
                    "AND " & _
                    " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' " & _
                    "AND t1.TCD=" & MEJHA_dr1.Item("tb1_TCD") & _
                    " AND t1.HCD=" & MEJHA_dr1.Item("tb1_HCD")
                    ' Divisions 9 through 14 are the six related divisions (01+8 = 9 up to 06+8 =
                    ' 14), one per join alias. The main query reads division 8. This is an inner
                    ' join, so if any one of the six rows is missing, the whole result is empty,
                    ' not just that division.
                    sSQL2 = sSQL2 & " AND t1.DIV=01+8 AND t2.DIV=02+8 AND t3.DIV=03+8 AND t4.DIV=04+8 AND t5.DIV=05+8 AND t6.DIV=06+8"

                    ' This releases the previous row's reader before it is overwritten. On the
                    ' first row the variable is still Nothing and the call is skipped.
                    If MEJHA_dr2 IsNot Nothing Then MEJHA_dr2.Dispose()
                    ' Runs the six-way self-join for the current year row. At most one row is read
                    ' from its result.
                    MEJHA_dr2 = dbj.ExecuteSql2(sSQL2)

                    ' Bound 60 gives 61 slots, and only 0 to 59 are filled. Division k (0-based,
                    ' t1 = 0) takes slots k*10 to k*10+9: J0001 at +0 and J0011 to J0019 at +1 to
                    ' +9, so t4_J0015 lands in slot 35. The array is created afresh for each year
                    ' row, so nothing carries over from the previous row. A NULL column leaves its
                    ' slot at the start value: "0" for an amount read by Decimal.Parse, else
                    ' Nothing.
                    Dim wJoutai(60) As String
                    ' Prefills the amount slots with "0", so that divisions with NULL amounts
                    ' still give parseable text further down.
                    For k As Integer = 1 To 59
                        ' Slots whose index ends in 0 (the J0001 labels) and in 7 (J0017) are
                        ' skipped and remain Nothing. For example, k = 35 gives 35 Mod 10 = 5 and
                        ' starts as "0", while k = 37 gives 7 and stays Nothing. Slot 60 is never
                        ' touched.
                        If k Mod 10 <> 0 AndAlso k Mod 10 <> 7 Then wJoutai(k) = "0"
                    Next

                    ' When any of the six divisions is missing, the join returns no rows and every
                    ' slot keeps its start value.
                    If MEJHA_dr2.HasRows AndAlso MEJHA_dr2.Read() Then
                        '---  DB情報を取得 ----
                        If IsDBNull(MEJHA_dr2.Item("t1_J0001")) = False Then wJoutai(0) = MEJHA_dr2.Item("t1_J0001")
                        ' t1, the division 9 row, fills slots 0 to 9. Each column value is stored
                        ' as a string through implicit conversion, and it is parsed back into a
                        ' number when the record is written.
                        If IsDBNull(MEJHA_dr2.Item("t1_J0011")) = False Then wJoutai(1) = MEJHA_dr2.Item("t1_J0011")
                        If IsDBNull(MEJHA_dr2.Item("t1_J0012")) = False Then wJoutai(2) = MEJHA_dr2.Item("t1_J0012")
                        If IsDBNull(MEJHA_dr2.Item("t1_J0013")) = False Then wJoutai(3) = MEJHA_dr2.Item("t1_J0013")
                        If IsDBNull(MEJHA_dr2.Item("t1_J0014")) = False Then wJoutai(4) = MEJHA_dr2.Item("t1_J0014")
                        If IsDBNull(MEJHA_dr2.Item("t1_J0015")) = False Then wJoutai(5) = MEJHA_dr2.Item("t1_J0015")
                        If IsDBNull(MEJHA_dr2.Item("t1_J0016")) = False Then wJoutai(6) = MEJHA_dr2.Item("t1_J0016")
                        ' t1_J0017 lands in slot 7, one of the slots that stays Nothing when its
                        ' column is NULL.
                        If IsDBNull(MEJHA_dr2.Item("t1_J0017")) = False Then wJoutai(7) = MEJHA_dr2.Item("t1_J0017")
                        If IsDBNull(MEJHA_dr2.Item("t1_J0018")) = False Then wJoutai(8) = MEJHA_dr2.Item("t1_J0018")
                        If IsDBNull(MEJHA_dr2.Item("t1_J0019")) = False Then wJoutai(9) = MEJHA_dr2.Item("t1_J0019")
                        ' t2, the division 10 row, starts at slot 10, which is its J0001 label.
                        If IsDBNull(MEJHA_dr2.Item("t2_J0001")) = False Then wJoutai(10) = MEJHA_dr2.Item("t2_J0001")
                        If IsDBNull(MEJHA_dr2.Item("t2_J0011")) = False Then wJoutai(11) = MEJHA_dr2.Item("t2_J0011")
                        If IsDBNull(MEJHA_dr2.Item("t2_J0012")) = False Then wJoutai(12) = MEJHA_dr2.Item("t2_J0012")
                        If IsDBNull(MEJHA_dr2.Item("t2_J0013")) = False Then wJoutai(13) = MEJHA_dr2.Item("t2_J0013")
                        If IsDBNull(MEJHA_dr2.Item("t2_J0014")) = False Then wJoutai(14) = MEJHA_dr2.Item("t2_J0014")
                        If IsDBNull(MEJHA_dr2.Item("t2_J0015")) = False Then wJoutai(15) = MEJHA_dr2.Item("t2_J0015")
                        If IsDBNull(MEJHA_dr2.Item("t2_J0016")) = False Then wJoutai(16) = MEJHA_dr2.Item("t2_J0016")
                        If IsDBNull(MEJHA_dr2.Item("t2_J0017")) = False Then wJoutai(17) = MEJHA_dr2.Item("t2_J0017")
                        If IsDBNull(MEJHA_dr2.Item("t2_J0018")) = False Then wJoutai(18) = MEJHA_dr2.Item("t2_J0018")
                        If IsDBNull(MEJHA_dr2.Item("t2_J0019")) = False Then wJoutai(19) = MEJHA_dr2.Item("t2_J0019")
                        ' t3, the division 11 row, takes slots 20 to 29.
                        If IsDBNull(MEJHA_dr2.Item("t3_J0001")) = False Then wJoutai(20) = MEJHA_dr2.Item("t3_J0001")
                        If IsDBNull(MEJHA_dr2.Item("t3_J0011")) = False Then wJoutai(21) = MEJHA_dr2.Item("t3_J0011")
                        If IsDBNull(MEJHA_dr2.Item("t3_J0012")) = False Then wJoutai(22) = MEJHA_dr2.Item("t3_J0012")
                        If IsDBNull(MEJHA_dr2.Item("t3_J0013")) = False Then wJoutai(23) = MEJHA_dr2.Item("t3_J0013")
                        If IsDBNull(MEJHA_dr2.Item("t3_J0014")) = False Then wJoutai(24) = MEJHA_dr2.Item("t3_J0014")
                        If IsDBNull(MEJHA_dr2.Item("t3_J0015")) = False Then wJoutai(25) = MEJHA_dr2.Item("t3_J0015")
                        If IsDBNull(MEJHA_dr2.Item("t3_J0016")) = False Then wJoutai(26) = MEJHA_dr2.Item("t3_J0016")
                        If IsDBNull(MEJHA_dr2.Item("t3_J0017")) = False Then wJoutai(27) = MEJHA_dr2.Item("t3_J0017")
                        If IsDBNull(MEJHA_dr2.Item("t3_J0018")) = False Then wJoutai(28) = MEJHA_dr2.Item("t3_J0018")
                        If IsDBNull(MEJHA_dr2.Item("t3_J0019")) = False Then wJoutai(29) = MEJHA_dr2.Item("t3_J0019")
                        ' t4, the division 12 row, takes slots 30 to 39.
                        If IsDBNull(MEJHA_dr2.Item("t4_J0001")) = False Then wJoutai(30) = MEJHA_dr2.Item("t4_J0001")
                        If IsDBNull(MEJHA_dr2.Item("t4_J0011")) = False Then wJoutai(31) = MEJHA_dr2.Item("t4_J0011")
                        If IsDBNull(MEJHA_dr2.Item("t4_J0012")) = False Then wJoutai(32) = MEJHA_dr2.Item("t4_J0012")
                        If IsDBNull(MEJHA_dr2.Item("t4_J0013")) = False Then wJoutai(33) = MEJHA_dr2.Item("t4_J0013")
                        If IsDBNull(MEJHA_dr2.Item("t4_J0014")) = False Then wJoutai(34) = MEJHA_dr2.Item("t4_J0014")
                        If IsDBNull(MEJHA_dr2.Item("t4_J0015")) = False Then wJoutai(35) = MEJHA_dr2.Item("t4_J0015")
                        If IsDBNull(MEJHA_dr2.Item("t4_J0016")) = False Then wJoutai(36) = MEJHA_dr2.Item("t4_J0016")
                        If IsDBNull(MEJHA_dr2.Item("t4_J0017")) = False Then wJoutai(37) = MEJHA_dr2.Item("t4_J0017")
                        If IsDBNull(MEJHA_dr2.Item("t4_J0018")) = False Then wJoutai(38) = MEJHA_dr2.Item("t4_J0018")
                        If IsDBNull(MEJHA_dr2.Item("t4_J0019")) = False Then wJoutai(39) = MEJHA_dr2.Item("t4_J0019")
                        ' t5, the division 13 row, takes slots 40 to 49.
                        If IsDBNull(MEJHA_dr2.Item("t5_J0001")) = False Then wJoutai(40) = MEJHA_dr2.Item("t5_J0001")
                        If IsDBNull(MEJHA_dr2.Item("t5_J0011")) = False Then wJoutai(41) = MEJHA_dr2.Item("t5_J0011")
                        If IsDBNull(MEJHA_dr2.Item("t5_J0012")) = False Then wJoutai(42) = MEJHA_dr2.Item("t5_J0012")
                        If IsDBNull(MEJHA_dr2.Item("t5_J0013")) = False Then wJoutai(43) = MEJHA_dr2.Item("t5_J0013")
                        If IsDBNull(MEJHA_dr2.Item("t5_J0014")) = False Then wJoutai(44) = MEJHA_dr2.Item("t5_J0014")
                        If IsDBNull(MEJHA_dr2.Item("t5_J0015")) = False Then wJoutai(45) = MEJHA_dr2.Item("t5_J0015")
                        If IsDBNull(MEJHA_dr2.Item("t5_J0016")) = False Then wJoutai(46) = MEJHA_dr2.Item("t5_J0016")
                        If IsDBNull(MEJHA_dr2.Item("t5_J0017")) = False Then wJoutai(47) = MEJHA_dr2.Item("t5_J0017")
                        If IsDBNull(MEJHA_dr2.Item("t5_J0018")) = False Then wJoutai(48) = MEJHA_dr2.Item("t5_J0018")
                        If IsDBNull(MEJHA_dr2.Item("t5_J0019")) = False Then wJoutai(49) = MEJHA_dr2.Item("t5_J0019")
                        ' t6, the division 14 row, takes slots 50 to 59, the last slots filled.
                        If IsDBNull(MEJHA_dr2.Item("t6_J0001")) = False Then wJoutai(50) = MEJHA_dr2.Item("t6_J0001")
                        If IsDBNull(MEJHA_dr2.Item("t6_J0011")) = False Then wJoutai(51) = MEJHA_dr2.Item("t6_J0011")
                        If IsDBNull(MEJHA_dr2.Item("t6_J0012")) = False Then wJoutai(52) = MEJHA_dr2.Item("t6_J0012")
                        If IsDBNull(MEJHA_dr2.Item("t6_J0013")) = False Then wJoutai(53) = MEJHA_dr2.Item("t6_J0013")
                        If IsDBNull(MEJHA_dr2.Item("t6_J0014")) = False Then wJoutai(54) = MEJHA_dr2.Item("t6_J0014")
                        If IsDBNull(MEJHA_dr2.Item("t6_J0015")) = False Then wJoutai(55) = MEJHA_dr2.Item("t6_J0015")
                        If IsDBNull(MEJHA_dr2.Item("t6_J0016")) = False Then wJoutai(56) = MEJHA_dr2.Item("t6_J0016")
                        If IsDBNull(MEJHA_dr2.Item("t6_J0017")) = False Then wJoutai(57) = MEJHA_dr2.Item("t6_J0017")
                        If IsDBNull(MEJHA_dr2.Item("t6_J0018")) = False Then wJoutai(58) = MEJHA_dr2.Item("t6_J0018")
                        ' If a slot is assigned twice, the later write wins, so the offset pattern
                        ' (group times 10 plus column position) must stay consistent with the
                        ' regrouping that follows.
                        If IsDBNull(MEJHA_dr2.Item("t6_J0019")) = False Then wJoutai(59) = MEJHA_dr2.Item("t6_J0019")
                    End If

                    '↓　複写
                    Dim PMONTH_NO() As String = New String() {wJoutai(0), wJoutai(10), wJoutai(20), wJoutai(30), wJoutai(40), wJoutai(50)}
                    ' Each regrouped array picks one column across the six divisions: PJ0011_NO(i)
                    ' = wJoutai(i*10+1). For example, PJ0011_NO(3) is slot 31, the J0011 of t4
                    ' (division 12).
                    Dim PJ0011_NO() As String = New String() {wJoutai(1), wJoutai(11), wJoutai(21), wJoutai(31), wJoutai(41), wJoutai(51)}
                    ' PJ0012_NO(i) = wJoutai(i*10+2), so index 5 reads slot 52.
                    Dim PJ0012_NO() As String = New String() {wJoutai(2), wJoutai(12), wJoutai(22), wJoutai(32), wJoutai(42), wJoutai(52)}
                    Dim PJ0013_NO() As String = New String() {wJoutai(3), wJoutai(13), wJoutai(23), wJoutai(33), wJoutai(43), wJoutai(53)}
                    Dim PJ0014_NO() As String = New String() {wJoutai(4), wJoutai(14), wJoutai(24), wJoutai(34), wJoutai(44), wJoutai(54)}
                    Dim PJ0015_NO() As String = New String() {wJoutai(5), wJoutai(15), wJoutai(25), wJoutai(35), wJoutai(45), wJoutai(55)}
                    Dim PJ0016_NO() As String = New String() {wJoutai(6), wJoutai(16), wJoutai(26), wJoutai(36), wJoutai(46), wJoutai(56)}
                    ' PJ0017_NO picks slots 7, 17, 27, 37, 47 and 57, the prefill-skipped slots.
                    ' Its values are scaled by 100000 when they are written.
                    Dim PJ0017_NO() As String = New String() {wJoutai(7), wJoutai(17), wJoutai(27), wJoutai(37), wJoutai(47), wJoutai(57)}
                    Dim PJ0018_NO() As String = New String() {wJoutai(8), wJoutai(18), wJoutai(28), wJoutai(38), wJoutai(48), wJoutai(58)}
                    ' PJ0019_NO(i) = wJoutai(i*10+9), the last column of each group. Index 0 is
                    ' slot 9 and index 5 is slot 59.
                    Dim PJ0019_NO() As String = New String() {wJoutai(9), wJoutai(19), wJoutai(29), wJoutai(39), wJoutai(49), wJoutai(59)}
                    '↑　複写

                    '------------------------------------------------------------
                    ' 1レコードづつ書き込み
                    '------------------------------------------------------------
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only resize the last dimension, so the first bound must
                    ' stay 200 wherever JISYFDW is resized, or it throws. OUTCNT is raised before
                    ' writing, so the slot at its old value is never written here. Records already
                    ' in the shared table are kept, not cleared.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '----データの編集
                    JISYFDW(0, OUTCNT) = DateTime.Parse(MEJHA_dr1.Item("tb1_NENDO")).ToString("yy")        '== 年度 ==
                    ' Val reads the leading digits and ignores the rest, and "00" pads to two
                    ' digits, so 7 becomes "07". Text with no leading digits gives 0, written
                    ' "00".
                    JISYFDW(1, OUTCNT) = Val(MEJHA_dr1.Item("tb1_TCD")).ToString("00")              '== 都道府県番号 ==
                    ' Pads to three digits: 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(MEJHA_dr1.Item("tb1_HCD")).ToString("000")             '== 保険者番号 ==
                    ' A fixed value in every record. This method writes only slots 0 to 6, 47 to
                    ' 53 and 77 to 139 of each record. The other slots of the new column keep the
                    ' Nothing that ReDim Preserve gives new elements.
                    JISYFDW(3, OUTCNT) = "02"         '== 方書分類番号 ==

                    ' Uses the server's local date at the moment each record is built, as yyMMdd
                    ' with no separators.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")  '== FDW作成日付 ==
                    ' Looked up by HCD and TCD. Val turns a result with no leading digits into 0, so
                    ' the field is then "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & MEJHA_dr1.Item("tb1_HCD") & " and TCD=" & MEJHA_dr1.Item("tb1_TCD"))).ToString("0")                      '== 事業主本人区分 ==

                    '---[ｽﾍﾟｰｽ埋め]
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' The label is padded with spaces up to 10 as measured by LenB: if LenB gives
                    ' 6, four spaces are added. A value that already measures 10 or more is kept
                    ' whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(MEJHA_dr1.Item("tb1_J0001")) < 10, MEJHA_dr1.Item("tb1_J0001") & New String(" ", 10 - LenB(MEJHA_dr1.Item("tb1_J0001"))), MEJHA_dr1.Item("tb1_J0001"))

                    ' The sign test compares the raw column value late-bound. Zero takes the "0"
                    ' prefix, like any positive amount.
                    If MEJHA_dr1.Item("tb1_J0011") >= 0 Then
                        ' Each amount is one sign character plus 12 zero-padded digits, 13
                        ' characters in all: 1234 gives "0000000001234" and -1234 gives
                        ' "-000000001234". Abs removes the sign, so only the prefix carries it.
                        ' The format rounds off any fractional part. A magnitude of 10^12 or more
                        ' prints more than 12 digits and widens the field.
                        JISYFDW(77, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0011"))).ToString("000000000000")
                    Else
                        ' A negative amount gets a "-" prefix in place of the leading "0". A value
                        ' that rounds to zero keeps the minus sign: -0.4 becomes "-000000000000".
                        JISYFDW(77, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0011"))).ToString("000000000000")
                    End If
                    ' Second main-row amount, J0012, written to slot 78 with the same sign-prefix
                    ' pattern.
                    If MEJHA_dr1.Item("tb1_J0012") >= 0 Then
                        ' Example: 500 is written as "0000000000500".
                        JISYFDW(78, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0012"))).ToString("000000000000")
                    Else
                        JISYFDW(78, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0012"))).ToString("000000000000")
                    End If
                    ' J0013 goes to slot 79.
                    If MEJHA_dr1.Item("tb1_J0013") >= 0 Then
                        JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0013"))).ToString("000000000000")
                    Else
                        JISYFDW(79, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0013"))).ToString("000000000000")
                    End If
                    ' J0014 goes to slot 80.
                    If MEJHA_dr1.Item("tb1_J0014") >= 0 Then
                        JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0014"))).ToString("000000000000")
                    Else
                        JISYFDW(80, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0014"))).ToString("000000000000")
                    End If
                    ' J0015 goes to slot 81.
                    If MEJHA_dr1.Item("tb1_J0015") >= 0 Then
                        JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0015"))).ToString("000000000000")
                    Else
                        JISYFDW(81, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0015"))).ToString("000000000000")
                    End If
                    ' J0016 goes to slot 82.
                    If MEJHA_dr1.Item("tb1_J0016") >= 0 Then
                        JISYFDW(82, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0016"))).ToString("000000000000")
                    Else
                        JISYFDW(82, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0016"))).ToString("000000000000")
                    End If
                    If MEJHA_dr1.Item("tb1_J0017") >= 0 Then
                        ' J0017 is multiplied by 100000 before formatting, so up to five decimal
                        ' places become whole digits: 0.12345 becomes 12345 and is written
                        ' "0000000012345". Only this item in each group is scaled, and any further
                        ' decimals are rounded off by the format.
                        JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0017") * 100000)).ToString("000000000000")
                    Else
                        ' The scaling happens before Abs, so the sign test above decides the
                        ' prefix: -0.12345 becomes -12345 and is written as "-000000012345".
                        JISYFDW(83, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0017") * 100000)).ToString("000000000000")
                    End If
                    ' J0018 goes to slot 84 unscaled.
                    If MEJHA_dr1.Item("tb1_J0018") >= 0 Then
                        JISYFDW(84, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0018"))).ToString("000000000000")
                    Else
                        JISYFDW(84, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0018"))).ToString("000000000000")
                    End If
                    ' J0019 goes to slot 85, the last amount taken from the main row.
                    If MEJHA_dr1.Item("tb1_J0019") >= 0 Then
                        JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0019"))).ToString("000000000000")
                    Else
                        JISYFDW(85, OUTCNT) = "-" & Math.Abs(Decimal.Parse(MEJHA_dr1.Item("tb1_J0019"))).ToString("000000000000")
                    End If

                    '↓2013/11/18 複写のため編集項目数件以上のため

                    JISYFDW(48, OUTCNT) = If(LenB(PMONTH_NO(0)) < 10, PMONTH_NO(0) & New String(" ", 10 - LenB(PMONTH_NO(0))), PMONTH_NO(0))
                    ' From here, group g (0-based, division 9+g) writes its label to slot 48+g and
                    ' its nine amounts to slots 86+9g through 94+9g. Group 0 therefore uses label
                    ' slot 48 and amount slots 86 to 94. The test compares the slot text with 0
                    ' through a late-bound conversion, so a prefilled "0" passes and is written as
                    ' "0000000000000".
                    If PJ0011_NO(0) >= 0 Then
                        ' Decimal.Parse reads the same string that was stored from the column, so
                        ' a value like "1234.6" rounds to "0000000001235".
                        JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0011_NO(0))).ToString("000000000000")
                    Else
                        JISYFDW(86, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0011_NO(0))).ToString("000000000000")
                    End If
                    If PJ0012_NO(0) >= 0 Then
                        JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0012_NO(0))).ToString("000000000000")
                    Else
                        JISYFDW(87, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0012_NO(0))).ToString("000000000000")
                    End If
                    If PJ0013_NO(0) >= 0 Then
                        JISYFDW(88, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0013_NO(0))).ToString("000000000000")
                    Else
                        JISYFDW(88, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0013_NO(0))).ToString("000000000000")
                    End If
                    If PJ0014_NO(0) >= 0 Then
                        JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0014_NO(0))).ToString("000000000000")
                    Else
                        JISYFDW(89, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0014_NO(0))).ToString("000000000000")
                    End If
                    If PJ0015_NO(0) >= 0 Then
                        JISYFDW(90, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0015_NO(0))).ToString("000000000000")
                    Else
                        JISYFDW(90, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0015_NO(0))).ToString("000000000000")
                    End If
                    If PJ0016_NO(0) >= 0 Then
                        JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0016_NO(0))).ToString("000000000000")
                    Else
                        JISYFDW(91, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0016_NO(0))).ToString("000000000000")
                    End If
                    If PJ0017_NO(0) >= 0 Then
                        ' As with the main row, the J0017 value of each group is multiplied by
                        ' 100000 before parsing: "0.5" becomes 50000 and is written as
                        ' "0000000050000".
                        JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0017_NO(0) * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(92, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0017_NO(0) * 100000)).ToString("000000000000")
                    End If
                    ' J0018 of group 0 goes to slot 93.
                    If PJ0018_NO(0) >= 0 Then
                        JISYFDW(93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0018_NO(0))).ToString("000000000000")
                    Else
                        JISYFDW(93, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0018_NO(0))).ToString("000000000000")
                    End If
                    ' J0019 of group 0 goes to slot 94, which closes group 0.
                    If PJ0019_NO(0) >= 0 Then
                        JISYFDW(94, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0019_NO(0))).ToString("000000000000")
                    Else
                        JISYFDW(94, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0019_NO(0))).ToString("000000000000")
                    End If
                    '--２

                    JISYFDW(49, OUTCNT) = If(LenB(PMONTH_NO(1)) < 10, PMONTH_NO(1) & New String(" ", 10 - LenB(PMONTH_NO(1))), PMONTH_NO(1))
                    ' Group 1 (t2, division 10) uses label slot 49 and amount slots 95 to 103: 86
                    ' + 9×1 = 95.
                    If PJ0011_NO(1) >= 0 Then
                        JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0011_NO(1))).ToString("000000000000")
                    Else
                        JISYFDW(95, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0011_NO(1))).ToString("000000000000")
                    End If
                    If PJ0012_NO(1) >= 0 Then
                        JISYFDW(96, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0012_NO(1))).ToString("000000000000")
                    Else
                        JISYFDW(96, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0012_NO(1))).ToString("000000000000")
                    End If
                    If PJ0013_NO(1) >= 0 Then
                        JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0013_NO(1))).ToString("000000000000")
                    Else
                        JISYFDW(97, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0013_NO(1))).ToString("000000000000")
                    End If
                    If PJ0014_NO(1) >= 0 Then
                        JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0014_NO(1))).ToString("000000000000")
                    Else
                        JISYFDW(98, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0014_NO(1))).ToString("000000000000")
                    End If
                    If PJ0015_NO(1) >= 0 Then
                        JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0015_NO(1))).ToString("000000000000")
                    Else
                        JISYFDW(99, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0015_NO(1))).ToString("000000000000")
                    End If
                    If PJ0016_NO(1) >= 0 Then
                        ' J0016 of group 1 lands in slot 100, which is 95 + 5.
                        JISYFDW(100, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0016_NO(1))).ToString("000000000000")
                    Else
                        JISYFDW(100, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0016_NO(1))).ToString("000000000000")
                    End If
                    If PJ0017_NO(1) >= 0 Then
                        ' J0017 of group 1, scaled by 100000, goes to slot 101.
                        JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0017_NO(1) * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(101, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0017_NO(1) * 100000)).ToString("000000000000")
                    End If
                    If PJ0018_NO(1) >= 0 Then
                        JISYFDW(102, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0018_NO(1))).ToString("000000000000")
                    Else
                        JISYFDW(102, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0018_NO(1))).ToString("000000000000")
                    End If
                    ' Last amount of group 1, slot 103.
                    If PJ0019_NO(1) >= 0 Then
                        JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0019_NO(1))).ToString("000000000000")
                    Else
                        JISYFDW(103, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0019_NO(1))).ToString("000000000000")
                    End If
                    '--３

                    JISYFDW(50, OUTCNT) = If(LenB(PMONTH_NO(2)) < 10, PMONTH_NO(2) & New String(" ", 10 - LenB(PMONTH_NO(2))), PMONTH_NO(2))
                    ' Group 2 (t3, division 11) uses label slot 50 and amount slots 104 to 112.
                    If PJ0011_NO(2) >= 0 Then
                        JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0011_NO(2))).ToString("000000000000")
                    Else
                        JISYFDW(104, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0011_NO(2))).ToString("000000000000")
                    End If
                    If PJ0012_NO(2) >= 0 Then
                        JISYFDW(105, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0012_NO(2))).ToString("000000000000")
                    Else
                        JISYFDW(105, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0012_NO(2))).ToString("000000000000")
                    End If
                    If PJ0013_NO(2) >= 0 Then
                        JISYFDW(106, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0013_NO(2))).ToString("000000000000")
                    Else
                        JISYFDW(106, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0013_NO(2))).ToString("000000000000")
                    End If
                    If PJ0014_NO(2) >= 0 Then
                        JISYFDW(107, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0014_NO(2))).ToString("000000000000")
                    Else
                        JISYFDW(107, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0014_NO(2))).ToString("000000000000")
                    End If
                    If PJ0015_NO(2) >= 0 Then
                        JISYFDW(108, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0015_NO(2))).ToString("000000000000")
                    Else
                        JISYFDW(108, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0015_NO(2))).ToString("000000000000")
                    End If
                    If PJ0016_NO(2) >= 0 Then
                        JISYFDW(109, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0016_NO(2))).ToString("000000000000")
                    Else
                        JISYFDW(109, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0016_NO(2))).ToString("000000000000")
                    End If
                    ' J0017 of group 2, scaled, goes to slot 110.
                    If PJ0017_NO(2) >= 0 Then
                        JISYFDW(110, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0017_NO(2) * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(110, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0017_NO(2) * 100000)).ToString("000000000000")
                    End If
                    If PJ0018_NO(2) >= 0 Then
                        JISYFDW(111, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0018_NO(2))).ToString("000000000000")
                    Else
                        JISYFDW(111, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0018_NO(2))).ToString("000000000000")
                    End If
                    ' Last amount of group 2, slot 112.
                    If PJ0019_NO(2) >= 0 Then
                        JISYFDW(112, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0019_NO(2))).ToString("000000000000")
                    Else
                        JISYFDW(112, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0019_NO(2))).ToString("000000000000")
                    End If
                    '--４

                    JISYFDW(51, OUTCNT) = If(LenB(PMONTH_NO(3)) < 10, PMONTH_NO(3) & New String(" ", 10 - LenB(PMONTH_NO(3))), PMONTH_NO(3))
                    ' Group 3 (t4, division 12) uses label slot 51 and amount slots 113 to 121.
                    If PJ0011_NO(3) >= 0 Then
                        JISYFDW(113, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0011_NO(3))).ToString("000000000000")
                    Else
                        JISYFDW(113, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0011_NO(3))).ToString("000000000000")
                    End If
                    If PJ0012_NO(3) >= 0 Then
                        JISYFDW(114, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0012_NO(3))).ToString("000000000000")
                    Else
                        JISYFDW(114, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0012_NO(3))).ToString("000000000000")
                    End If
                    If PJ0013_NO(3) >= 0 Then
                        JISYFDW(115, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0013_NO(3))).ToString("000000000000")
                    Else
                        JISYFDW(115, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0013_NO(3))).ToString("000000000000")
                    End If
                    ' Slot 116 receives PJ0014_NO(3), which is wJoutai(34), the t4_J0014 column.
                    If PJ0014_NO(3) >= 0 Then
                        JISYFDW(116, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0014_NO(3))).ToString("000000000000")
                    Else
                        JISYFDW(116, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0014_NO(3))).ToString("000000000000")
                    End If
                    If PJ0015_NO(3) >= 0 Then
                        JISYFDW(117, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0015_NO(3))).ToString("000000000000")
                    Else
                        JISYFDW(117, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0015_NO(3))).ToString("000000000000")
                    End If
                    If PJ0016_NO(3) >= 0 Then
                        JISYFDW(118, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0016_NO(3))).ToString("000000000000")
                    Else
                        JISYFDW(118, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0016_NO(3))).ToString("000000000000")
                    End If
                    ' J0017 of group 3, scaled, goes to slot 119.
                    If PJ0017_NO(3) >= 0 Then
                        JISYFDW(119, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0017_NO(3) * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(119, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0017_NO(3) * 100000)).ToString("000000000000")
                    End If
                    If PJ0018_NO(3) >= 0 Then
                        JISYFDW(120, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0018_NO(3))).ToString("000000000000")
                    Else
                        JISYFDW(120, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0018_NO(3))).ToString("000000000000")
                    End If
                    ' Last amount of group 3, slot 121.
                    If PJ0019_NO(3) >= 0 Then
                        JISYFDW(121, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0019_NO(3))).ToString("000000000000")
                    Else
                        JISYFDW(121, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0019_NO(3))).ToString("000000000000")
                    End If
                    '--５

                    JISYFDW(52, OUTCNT) = If(LenB(PMONTH_NO(4)) < 10, PMONTH_NO(4) & New String(" ", 10 - LenB(PMONTH_NO(4))), PMONTH_NO(4))
                    ' Group 4 (t5, division 13) uses label slot 52 and amount slots 122 to 130.
                    If PJ0011_NO(4) >= 0 Then
                        JISYFDW(122, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0011_NO(4))).ToString("000000000000")
                    Else
                        JISYFDW(122, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0011_NO(4))).ToString("000000000000")
                    End If
                    If PJ0012_NO(4) >= 0 Then
                        JISYFDW(123, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0012_NO(4))).ToString("000000000000")
                    Else
                        JISYFDW(123, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0012_NO(4))).ToString("000000000000")
                    End If
                    If PJ0013_NO(4) >= 0 Then
                        JISYFDW(124, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0013_NO(4))).ToString("000000000000")
                    Else
                        JISYFDW(124, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0013_NO(4))).ToString("000000000000")
                    End If
                    If PJ0014_NO(4) >= 0 Then
                        JISYFDW(125, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0014_NO(4))).ToString("000000000000")
                    Else
                        JISYFDW(125, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0014_NO(4))).ToString("000000000000")
                    End If
                    If PJ0015_NO(4) >= 0 Then
                        JISYFDW(126, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0015_NO(4))).ToString("000000000000")
                    Else
                        JISYFDW(126, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0015_NO(4))).ToString("000000000000")
                    End If
                    If PJ0016_NO(4) >= 0 Then
                        JISYFDW(127, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0016_NO(4))).ToString("000000000000")
                    Else
                        JISYFDW(127, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0016_NO(4))).ToString("000000000000")
                    End If
                    ' J0017 of group 4, scaled, goes to slot 128.
                    If PJ0017_NO(4) >= 0 Then
                        JISYFDW(128, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0017_NO(4) * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(128, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0017_NO(4) * 100000)).ToString("000000000000")
                    End If
                    If PJ0018_NO(4) >= 0 Then
                        JISYFDW(129, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0018_NO(4))).ToString("000000000000")
                    Else
                        JISYFDW(129, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0018_NO(4))).ToString("000000000000")
                    End If
                    ' Last amount of group 4, slot 130.
                    If PJ0019_NO(4) >= 0 Then
                        JISYFDW(130, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0019_NO(4))).ToString("000000000000")
                    Else
                        JISYFDW(130, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0019_NO(4))).ToString("000000000000")
                    End If
                    '--６

                    JISYFDW(53, OUTCNT) = If(LenB(PMONTH_NO(5)) < 10, PMONTH_NO(5) & New String(" ", 10 - LenB(PMONTH_NO(5))), PMONTH_NO(5))
                    ' Group 5 (t6, division 14) uses label slot 53 and amount slots 131 to 139: 86
                    ' + 9×5 = 131.
                    If PJ0011_NO(5) >= 0 Then
                        JISYFDW(131, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0011_NO(5))).ToString("000000000000")
                    Else
                        JISYFDW(131, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0011_NO(5))).ToString("000000000000")
                    End If
                    If PJ0012_NO(5) >= 0 Then
                        JISYFDW(132, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0012_NO(5))).ToString("000000000000")
                    Else
                        JISYFDW(132, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0012_NO(5))).ToString("000000000000")
                    End If
                    If PJ0013_NO(5) >= 0 Then
                        JISYFDW(133, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0013_NO(5))).ToString("000000000000")
                    Else
                        JISYFDW(133, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0013_NO(5))).ToString("000000000000")
                    End If
                    If PJ0014_NO(5) >= 0 Then
                        JISYFDW(134, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0014_NO(5))).ToString("000000000000")
                    Else
                        JISYFDW(134, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0014_NO(5))).ToString("000000000000")
                    End If
                    If PJ0015_NO(5) >= 0 Then
                        JISYFDW(135, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0015_NO(5))).ToString("000000000000")
                    Else
                        JISYFDW(135, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0015_NO(5))).ToString("000000000000")
                    End If
                    If PJ0016_NO(5) >= 0 Then
                        JISYFDW(136, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0016_NO(5))).ToString("000000000000")
                    Else
                        JISYFDW(136, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0016_NO(5))).ToString("000000000000")
                    End If
                    ' J0017 of group 5, scaled, goes to slot 137.
                    If PJ0017_NO(5) >= 0 Then
                        JISYFDW(137, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0017_NO(5) * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(137, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0017_NO(5) * 100000)).ToString("000000000000")
                    End If
                    If PJ0018_NO(5) >= 0 Then
                        JISYFDW(138, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0018_NO(5))).ToString("000000000000")
                    Else
                        JISYFDW(138, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0018_NO(5))).ToString("000000000000")
                    End If
                    ' Slot 139 is the highest slot this method writes, well inside the fixed first
                    ' bound of 200.
                    If PJ0019_NO(5) >= 0 Then
                        ' Example: a stored "12" for t6_J0019 is written as "0000000000012".
                        JISYFDW(139, OUTCNT) = "0" & Math.Abs(Decimal.Parse(PJ0019_NO(5))).ToString("000000000000")
                    Else
                        JISYFDW(139, OUTCNT) = "-" & Math.Abs(Decimal.Parse(PJ0019_NO(5))).ToString("000000000000")
                    End If
                    '↑2013/11/18 複写のため編集項目数件以上のため

                End While
            End If

        Catch ex As Exception
            ' Rethrows with the method name prefixed to the message and keeps the original as the
            ' inner exception.
            Throw New Exception("DJOY07013F02 " + ex.Message, ex)
        Finally
            ' Runs both after a normal finish and before a wrapped exception leaves the method.
            ' The related reader may still be Nothing if there were no year rows, hence the check.
            If MEJHA_dr2 IsNot Nothing Then MEJHA_dr2.Dispose()
            ' Disposes the year reader whether or not building the records failed.
            If MEJHA_dr1 IsNot Nothing Then
                ' Disposed after the related reader, so the outer result set stays open until no
                ' inner query can still be using it.
                MEJHA_dr1.Dispose()
            End If
        End Try

        ' Reached only when the Try block completed. On the exception path, Finally runs and the
        ' wrapped exception propagates without this assignment.
        DJOY07013F02_rtn = True

        ' Returns True whenever no exception occurred, including the case where no rows matched
        ' and nothing was appended.
        Return DJOY07013F02_rtn

    End Function

    ''' <summary>
    ''' Wraps a value as an SQL string literal and doubles embedded single quotes: O'x becomes
    ''' 'O''x'. Nothing is treated like an empty string.
    ''' </summary>
    Private Shared Function DJOY07013F02_Quote(ByVal s As String) As String
        ' Nothing becomes an empty string, so the literal becomes '' and the BETWEEN compares
        ' against an empty value instead of failing.
        If s Is Nothing Then s = ""
        ' Quote doubling keeps the value inside one literal: a year value 2015 becomes '2015', and
        ' 1'0 becomes '1''0'.
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Parses an integer with the invariant culture and returns it in canonical form, so only
    ''' digits and an optional leading minus reach the SQL text. Surrounding whitespace and leading
    ''' zeros are dropped: " 013 " becomes "13". Empty or non-numeric text throws FormatException,
    ''' Nothing throws ArgumentNullException, and values outside the Long range throw
    ''' OverflowException.
    ''' </summary>
    Private Shared Function DJOY07013F02_Number(ByVal s As String) As String
        ' NumberStyles.Integer accepts a leading plus or minus sign: "+7" gives "7", and "-3"
        ' keeps its sign and reaches the SQL as -3. A decimal point or group separator, as in
        ' "1,000" or "1.0", is rejected with FormatException.
        Return Long.Parse(s, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
