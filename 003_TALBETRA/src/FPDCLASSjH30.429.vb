' Builds fixed-width output rows for each year, prefecture and insurer found in table JISY08F121,
' optionally limited to one insurer. Each DIV 16 record that passes the filters leads to a second
' query, which joins the six records with DIV 17 to 22 under the same NENDO, TCD and HCD and reads
' them into a 60-slot array. Values from the base record and the six joined records become text
' fields in a new column of the class-level two-dimensional array JISYFDW, and that column is
' added by incrementing the class-level counter OUTCNT. Nothing here resets OUTCNT, so each call
' appends after whatever columns are already there. Both queries go through the class member dbj,
' and one field comes from Refer2. Errors come back as an exception tagged with the method name,
' and both readers are disposed on every exit.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    ''' <summary>
    '''事業F016市町村群
    ''' </summary>
    ''' <returns>True=正常終了</returns>
    Public Function DJOY07011F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                                      ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' R1 walks the DIV 16 rows from sql1, and R2 holds the joined DIV 17 to 22 row for the
        ' current R1 row. Both are declared outside the Try so that the Finally can dispose them.
        Dim R1 As OdbcDataReader = Nothing
        Dim R2 As OdbcDataReader = Nothing
        Dim sql1 As String = ""

        Dim sql2 As String = ""

        ' sql1 selects the key columns and the ten data columns J0001 and J0011 to J0019 of each
        ' DIV 16 record; the loop reads them by their tb1_ aliases.
        sql1 = "Select "
        sql1 = sql1 & " tb1.NENDO As tb1_NENDO"
        sql1 = sql1 & ", tb1.TCD As tb1_TCD"
        sql1 = sql1 & ", tb1.HCD As tb1_HCD"
        sql1 = sql1 & ", tb1.J0001 As tb1_J0001"
        sql1 = sql1 & ", tb1.J0011 As tb1_J0011"
        sql1 = sql1 & ", tb1.J0012 As tb1_J0012"
        sql1 = sql1 & ", tb1.J0013 As tb1_J0013"
        sql1 = sql1 & ", tb1.J0014 As tb1_J0014"
        sql1 = sql1 & ", tb1.J0015 As tb1_J0015"
        sql1 = sql1 & ", tb1.J0016 As tb1_J0016"
        sql1 = sql1 & ", tb1.J0017 As tb1_J0017"
        sql1 = sql1 & ", tb1.J0018 As tb1_J0018"
        sql1 = sql1 & ", tb1.J0019 As tb1_J0019"
        sql1 = sql1 & ", tb1.NENDO  As tb1_NENDO "
        sql1 = sql1 & ", tb1.TCD  As tb1_TCD "
        sql1 = sql1 & ", tb1.HCD  As tb1_HCD "
        sql1 = sql1 & " from JISY08F121 As tb1 "


        ' An empty insurer number selects every qualifying insurer of the prefecture. Any other
        ' value narrows the query to that one insurer, and the rest of the WHERE clause is the
        ' same in both branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' Year bounds go in as quoted literals with each single quote doubled, so O'X becomes
            ' O''X and the literal stays closed. The prefecture number goes through Val, so "07"
            ' is sent as tb1.TCD=7. A row is kept only when DIV is 16, the insurer exists in
            ' 保険者マスタ under the same TCD, its 報告マスタ J_FPD value is 1, and HCD is none of the
            ' fourteen codes '901' to '914'.
            sql1 = sql1 & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
                " and " & _
                "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                " " & _
                " and " & _
                "  tb1.DIV=16" & _
                " and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
                " tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and " & _
                "  HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and " & _
                "tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " & _
                "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " & _
                "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " & _
                "tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the other branch, plus tb1.HCD compared with the Val of the insurer
            ' number, so "045" is sent as 45.
            sql1 = sql1 & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
               " and " & _
               "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
               "  " & _
               " and " & _
               "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
               "  " & _
               " and " & _
               "  tb1.DIV=16" & _
               " and " & _
               "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
               " tb1.HCD and TCD=tb1.TCD) " & _
               " and " & _
               "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
               "  and " & _
               "  HCD=tb1.HCD)=1 and " & _
               " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and " & _
               "tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " & _
               "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " & _
               "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " & _
               "tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The return value is set to False first. Because the Catch rethrows, a failure reaches
        ' the caller as an exception, and the result becomes True only after every row is written.
        DJOY07011F04 = False
        Try

            ' dbj.ExecuteSql2 runs the text and returns a reader. Each row it yields becomes one
            ' output column in JISYFDW.
            R1 = dbj.ExecuteSql2(sql1)
            ' With no matching row nothing is appended, and the method still returns True.
            If R1.HasRows Then
                Do While R1.Read()

                    ' NENDO is held as a Date so it can be written into sql2 in the fixed
                    ' yyyy/MM/dd form. A value that cannot convert to a Date throws and ends the
                    ' whole run.
                    Dim STARTYR As Date = R1("tb1_NENDO")
                    ' The prefix names the DIV: C07 holds DIV 17 values, C08 holds DIV 18, and so
                    ' on up to C12 for DIV 22. Suffix 01 is J0001, and 02 to 10 are J0011 to
                    ' J0019.
                    Dim C07_01, C07_02, C07_03, C07_04, C07_05, C07_06, C07_07, C07_08, C07_09, C07_10 As String
                    Dim C08_01, C08_02, C08_03, C08_04, C08_05, C08_06, C08_07, C08_08, C08_09, C08_10 As String
                    Dim C09_01, C09_02, C09_03, C09_04, C09_05, C09_06, C09_07, C09_08, C09_09, C09_10 As String
                    Dim C10_01, C10_02, C10_03, C10_04, C10_05, C10_06, C10_07, C10_08, C10_09, C10_10 As String
                    Dim C11_01, C11_02, C11_03, C11_04, C11_05, C11_06, C11_07, C11_08, C11_09, C11_10 As String
                    Dim C12_01, C12_02, C12_03, C12_04, C12_05, C12_06, C12_07, C12_08, C12_09, C12_10 As String


                    ' sql2 is rebuilt for every outer row. It joins six copies of JISY08F121 so
                    ' that one result row carries all ten columns of the six DIV records, aliased
                    ' t1_ to t6_.
                    sql2 = ""
                    sql2 = sql2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019," & _
                        "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019," & _
                        "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019," & _
                        "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019," & _
                        "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019," & _
                        "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    sql2 = sql2 & " FROM JISY08F121 As t1,JISY08F121 As t2,JISY08F121 As t3,JISY08F121 As t4,JISY08F121 As t5,JISY08F121 As t6"
                    ' Every copy is tied to t1 on NENDO, TCD and HCD. t1 is pinned to the current
                    ' outer row's year, prefecture and insurer, giving for example t1.TCD=7 AND
                    ' t1.HCD=45.
                    sql2 = sql2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & STARTYR.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & R1("tb1_TCD") & " AND t1.HCD=" & R1("tb1_HCD")
                    ' The sums 01+16 to 06+16 are evaluated by the database, so t1 to t6 take DIV
                    ' 17 to 22 in order.
                    sql2 = sql2 & " AND t1.DIV=01+16 AND t2.DIV=02+16 AND t3.DIV=03+16 AND t4.DIV=04+16 AND t5.DIV=05+16 AND t6.DIV=06+16"

                    ' The reader from the previous outer row is disposed before a new one is
                    ' opened; the last one is disposed in the Finally.
                    If R2 IsNot Nothing Then R2.Dispose()
                    R2 = dbj.ExecuteSql2(sql2)
                    ' Ar has slots 0 to 60. Slots 0 to 59 take six groups of ten columns, with
                    ' group g at 10*g to 10*g+9, so t3_J0014 lands in Ar(24).
                    Dim Ar(60) As String
                    ' Only some slots are seeded with "0". Slots where k Mod 10 = 0 (the J0001
                    ' slots 10, 20, …) and k Mod 10 = 7 (the J0017 slots 7, 17, …) are passed
                    ' over, and slot 0 lies outside the loop. Those slots stay Nothing unless the
                    ' joined row fills them.
                    For k As Integer = 1 To 59
                        If k Mod 10 <> 0 AndAlso k Mod 10 <> 7 Then Ar(k) = "0"
                    Next
                    ' All six DIV rows must exist, because the self-join returns nothing when even
                    ' one is missing. The Ar slots then keep their start value, as they also do
                    ' for a NULL column, so an amount is written as zero. Only the first joined
                    ' row is read.
                    If R2.HasRows AndAlso R2.Read() Then
                        ' A column is copied only when it is not DBNull, so a NULL keeps whatever
                        ' the slot held after the seeding loop. t1 (DIV 17) fills Ar(0) to Ar(9)
                        ' in the order J0001, J0011 to J0019.
                        If IsDBNull(R2("t1_J0001")) = False Then Ar(0) = R2("t1_J0001")
                        If IsDBNull(R2("t1_J0011")) = False Then Ar(1) = R2("t1_J0011")
                        If IsDBNull(R2("t1_J0012")) = False Then Ar(2) = R2("t1_J0012")
                        If IsDBNull(R2("t1_J0013")) = False Then Ar(3) = R2("t1_J0013")
                        If IsDBNull(R2("t1_J0014")) = False Then Ar(4) = R2("t1_J0014")
                        If IsDBNull(R2("t1_J0015")) = False Then Ar(5) = R2("t1_J0015")
                        If IsDBNull(R2("t1_J0016")) = False Then Ar(6) = R2("t1_J0016")
                        If IsDBNull(R2("t1_J0017")) = False Then Ar(7) = R2("t1_J0017")
                        If IsDBNull(R2("t1_J0018")) = False Then Ar(8) = R2("t1_J0018")
                        If IsDBNull(R2("t1_J0019")) = False Then Ar(9) = R2("t1_J0019")
                        '********************************************
                        If IsDBNull(R2("t2_J0001")) = False Then Ar(10) = R2("t2_J0001")
                        ' t2 (DIV 18) fills Ar(10) to Ar(19) in the same column order.
                        If IsDBNull(R2("t2_J0011")) = False Then Ar(11) = R2("t2_J0011")
                        If IsDBNull(R2("t2_J0012")) = False Then Ar(12) = R2("t2_J0012")
                        If IsDBNull(R2("t2_J0013")) = False Then Ar(13) = R2("t2_J0013")
                        If IsDBNull(R2("t2_J0014")) = False Then Ar(14) = R2("t2_J0014")
                        If IsDBNull(R2("t2_J0015")) = False Then Ar(15) = R2("t2_J0015")
                        If IsDBNull(R2("t2_J0016")) = False Then Ar(16) = R2("t2_J0016")
                        If IsDBNull(R2("t2_J0017")) = False Then Ar(17) = R2("t2_J0017")
                        If IsDBNull(R2("t2_J0018")) = False Then Ar(18) = R2("t2_J0018")
                        If IsDBNull(R2("t2_J0019")) = False Then Ar(19) = R2("t2_J0019")
                        '********************************************
                        If IsDBNull(R2("t3_J0001")) = False Then Ar(20) = R2("t3_J0001")
                        ' t3 (DIV 19) fills Ar(20) to Ar(29).
                        If IsDBNull(R2("t3_J0011")) = False Then Ar(21) = R2("t3_J0011")
                        If IsDBNull(R2("t3_J0012")) = False Then Ar(22) = R2("t3_J0012")
                        If IsDBNull(R2("t3_J0013")) = False Then Ar(23) = R2("t3_J0013")
                        If IsDBNull(R2("t3_J0014")) = False Then Ar(24) = R2("t3_J0014")
                        If IsDBNull(R2("t3_J0015")) = False Then Ar(25) = R2("t3_J0015")
                        If IsDBNull(R2("t3_J0016")) = False Then Ar(26) = R2("t3_J0016")
                        If IsDBNull(R2("t3_J0017")) = False Then Ar(27) = R2("t3_J0017")
                        If IsDBNull(R2("t3_J0018")) = False Then Ar(28) = R2("t3_J0018")
                        If IsDBNull(R2("t3_J0019")) = False Then Ar(29) = R2("t3_J0019")
                        '********************************************
                        If IsDBNull(R2("t4_J0001")) = False Then Ar(30) = R2("t4_J0001")
                        ' t4 (DIV 20) fills Ar(30) to Ar(39).
                        If IsDBNull(R2("t4_J0011")) = False Then Ar(31) = R2("t4_J0011")
                        If IsDBNull(R2("t4_J0012")) = False Then Ar(32) = R2("t4_J0012")
                        If IsDBNull(R2("t4_J0013")) = False Then Ar(33) = R2("t4_J0013")
                        If IsDBNull(R2("t4_J0014")) = False Then Ar(34) = R2("t4_J0014")
                        If IsDBNull(R2("t4_J0015")) = False Then Ar(35) = R2("t4_J0015")
                        If IsDBNull(R2("t4_J0016")) = False Then Ar(36) = R2("t4_J0016")
                        If IsDBNull(R2("t4_J0017")) = False Then Ar(37) = R2("t4_J0017")
                        If IsDBNull(R2("t4_J0018")) = False Then Ar(38) = R2("t4_J0018")
                        If IsDBNull(R2("t4_J0019")) = False Then Ar(39) = R2("t4_J0019")
                        '********************************************
                        If IsDBNull(R2("t5_J0001")) = False Then Ar(40) = R2("t5_J0001")
                        ' t5 (DIV 21) fills Ar(40) to Ar(49).
                        If IsDBNull(R2("t5_J0011")) = False Then Ar(41) = R2("t5_J0011")
                        If IsDBNull(R2("t5_J0012")) = False Then Ar(42) = R2("t5_J0012")
                        If IsDBNull(R2("t5_J0013")) = False Then Ar(43) = R2("t5_J0013")
                        If IsDBNull(R2("t5_J0014")) = False Then Ar(44) = R2("t5_J0014")
                        If IsDBNull(R2("t5_J0015")) = False Then Ar(45) = R2("t5_J0015")
                        If IsDBNull(R2("t5_J0016")) = False Then Ar(46) = R2("t5_J0016")
                        If IsDBNull(R2("t5_J0017")) = False Then Ar(47) = R2("t5_J0017")
                        If IsDBNull(R2("t5_J0018")) = False Then Ar(48) = R2("t5_J0018")
                        If IsDBNull(R2("t5_J0019")) = False Then Ar(49) = R2("t5_J0019")
                        '********************************************
                        If IsDBNull(R2("t6_J0001")) = False Then Ar(50) = R2("t6_J0001")
                        ' t6 (DIV 22) fills Ar(50) to Ar(59).
                        If IsDBNull(R2("t6_J0011")) = False Then Ar(51) = R2("t6_J0011")
                        If IsDBNull(R2("t6_J0012")) = False Then Ar(52) = R2("t6_J0012")
                        If IsDBNull(R2("t6_J0013")) = False Then Ar(53) = R2("t6_J0013")
                        If IsDBNull(R2("t6_J0014")) = False Then Ar(54) = R2("t6_J0014")
                        If IsDBNull(R2("t6_J0015")) = False Then Ar(55) = R2("t6_J0015")
                        If IsDBNull(R2("t6_J0016")) = False Then Ar(56) = R2("t6_J0016")
                        If IsDBNull(R2("t6_J0017")) = False Then Ar(57) = R2("t6_J0017")
                        If IsDBNull(R2("t6_J0018")) = False Then Ar(58) = R2("t6_J0018")
                        If IsDBNull(R2("t6_J0019")) = False Then Ar(59) = R2("t6_J0019")
                    End If
                    ' Each line hands one column position to all six groups. This first line takes
                    ' J0001 of DIV 17 to 22 from Ar(0), Ar(10), … Ar(50), and the slot offset
                    ' within a group is the variable suffix minus one.
                    C07_01 = Ar(0) : C08_01 = Ar(10) : C09_01 = Ar(20) : C10_01 = Ar(30) : C11_01 = Ar(40) : C12_01 = Ar(50)
                    C07_02 = Ar(1) : C08_02 = Ar(11) : C09_02 = Ar(21) : C10_02 = Ar(31) : C11_02 = Ar(41) : C12_02 = Ar(51)
                    C07_03 = Ar(2) : C08_03 = Ar(12) : C09_03 = Ar(22) : C10_03 = Ar(32) : C11_03 = Ar(42) : C12_03 = Ar(52)
                    C07_04 = Ar(3) : C08_04 = Ar(13) : C09_04 = Ar(23) : C10_04 = Ar(33) : C11_04 = Ar(43) : C12_04 = Ar(53)
                    C07_05 = Ar(4) : C08_05 = Ar(14) : C09_05 = Ar(24) : C10_05 = Ar(34) : C11_05 = Ar(44) : C12_05 = Ar(54)
                    C07_06 = Ar(5) : C08_06 = Ar(15) : C09_06 = Ar(25) : C10_06 = Ar(35) : C11_06 = Ar(45) : C12_06 = Ar(55)
                    C07_07 = Ar(6) : C08_07 = Ar(16) : C09_07 = Ar(26) : C10_07 = Ar(36) : C11_07 = Ar(46) : C12_07 = Ar(56)
                    C07_08 = Ar(7) : C08_08 = Ar(17) : C09_08 = Ar(27) : C10_08 = Ar(37) : C11_08 = Ar(47) : C12_08 = Ar(57)
                    C07_09 = Ar(8) : C08_09 = Ar(18) : C09_09 = Ar(28) : C10_09 = Ar(38) : C11_09 = Ar(48) : C12_09 = Ar(58)
                    C07_10 = Ar(9) : C08_10 = Ar(19) : C09_10 = Ar(29) : C10_10 = Ar(39) : C11_10 = Ar(49) : C12_10 = Ar(59)

                    ' OUTCNT is the class-level column counter, and incrementing it before the
                    ' ReDim Preserve gives this row a new column. ReDim Preserve can change only
                    ' the last dimension, which is why the row index is second and the field
                    ' index, 0 to 200, is first.
                    OUTCNT += 1
                    'DATA
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO; a NENDO in 2019 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(R1("tb1_NENDO")).ToString("yy") '年度

                    ' Prefecture number as two digits, so 7 becomes "07".
                    JISYFDW(1, OUTCNT) = Val(R1("tb1_TCD")).ToString("00") '都道府県番号

                    ' Insurer number as three digits, so 45 becomes "045".
                    JISYFDW(2, OUTCNT) = Val(R1("tb1_HCD")).ToString("000") '保険者番号

                    JISYFDW(3, OUTCNT) = "04"

                    ' Today's date as six digits in yyMMdd form, so this field depends on the day
                    ' of the run rather than on the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' Refer2 is given a table, a column and condition text built from the current
                    ' row's HCD and TCD. Its result goes through Val and is written as a whole
                    ' number with no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & R1("tb1_HCD") & " and TCD=" & R1("tb1_TCD"))).ToString("0")

                    ' Field 6 is 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(CType(" ", Char), CType(84, Integer))

                    ' Field 47 holds J0001 of the DIV 16 record, right-padded with spaces when
                    ' LenB reports less than 10; LenB 6 adds 4 spaces. A value of 10 or more
                    ' passes through uncut. Fields 47 to 53 carry J0001 of DIV 16 to 22 in that
                    ' order.
                    JISYFDW(47, OUTCNT) = If(LenB(R1("tb1_J0001")) < 10, _
                            R1("tb1_J0001") & New String(CType(" ", Char), CType(10 - LenB(R1("tb1_J0001")), Integer)), _
                                              R1("tb1_J0001")) '都道府県名

                    ' Each amount field is 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value in 12 digits. So 1234 gives
                    ' "0000000001234" and -1234 gives "-000000001234". The format has no decimal
                    ' point, so a fraction is rounded, for example 12.6 is written as 13. Fields
                    ' 77 to 85 hold J0011 to J0019 of the DIV 16 record.
                    JISYFDW(77, OUTCNT) = If(R1("tb1_J0011") >= 0, _
                      "0" & Math.Abs(Decimal.Parse(R1("tb1_J0011"))).ToString("000000000000"), _
                        "-" & Math.Abs(Decimal.Parse(R1("tb1_J0011"))).ToString("000000000000"))

                    JISYFDW(78, OUTCNT) = If(R1("tb1_J0012") >= 0, _
                     "0" & Math.Abs(Decimal.Parse(R1("tb1_J0012"))).ToString("000000000000"), _
                       "-" & Math.Abs(Decimal.Parse(R1("tb1_J0012"))).ToString("000000000000"))

                    JISYFDW(79, OUTCNT) = If(R1("tb1_J0013") >= 0, _
                     "0" & Math.Abs(Decimal.Parse(R1("tb1_J0013"))).ToString("000000000000"), _
                       "-" & Math.Abs(Decimal.Parse(R1("tb1_J0013"))).ToString("000000000000"))

                    JISYFDW(80, OUTCNT) = If(R1("tb1_J0014") >= 0, _
                     "0" & Math.Abs(Decimal.Parse(R1("tb1_J0014"))).ToString("000000000000"), _
                       "-" & Math.Abs(Decimal.Parse(R1("tb1_J0014"))).ToString("000000000000"))

                    JISYFDW(81, OUTCNT) = If(R1("tb1_J0015") >= 0, _
                     "0" & Math.Abs(Decimal.Parse(R1("tb1_J0015"))).ToString("000000000000"), _
                       "-" & Math.Abs(Decimal.Parse(R1("tb1_J0015"))).ToString("000000000000"))

                    JISYFDW(82, OUTCNT) = If(R1("tb1_J0016") >= 0, _
                      "0" & Math.Abs(Decimal.Parse(R1("tb1_J0016"))).ToString("000000000000"), _
                        "-" & Math.Abs(Decimal.Parse(R1("tb1_J0016"))).ToString("000000000000"))

                    ' J0017 is multiplied by 100000 before formatting, which moves five decimal
                    ' places into the integer digits. So 0.12345 becomes 12345 and is written
                    ' "0000000012345".
                    JISYFDW(83, OUTCNT) = If(R1("tb1_J0017") >= 0, _
                       "0" & Math.Abs(Decimal.Parse(R1("tb1_J0017") * 100000)).ToString("000000000000"), _
                         "-" & Math.Abs(Decimal.Parse(R1("tb1_J0017") * 100000)).ToString("000000000000"))

                    JISYFDW(84, OUTCNT) = If(R1("tb1_J0018") >= 0, _
                   "0" & Math.Abs(Decimal.Parse(R1("tb1_J0018"))).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(R1("tb1_J0018"))).ToString("000000000000"))

                    JISYFDW(85, OUTCNT) = If(R1("tb1_J0019") >= 0, _
                  "0" & Math.Abs(Decimal.Parse(R1("tb1_J0019"))).ToString("000000000000"), _
                    "-" & Math.Abs(Decimal.Parse(R1("tb1_J0019"))).ToString("000000000000"))


                    ' The DIV 17 group puts its J0001 in field 48 and its amounts in fields 86 to
                    ' 94. Each later group moves the name field up by one and the amount range up
                    ' by nine.
                    JISYFDW(48, OUTCNT) = If(LenB(C07_01) < 10, _
                            C07_01 & New String(CType(" ", Char), CType(10 - LenB(C07_01), Integer)), _
                                              C07_01)

                    ' The C variables are Strings. Comparing them with 0 and parsing them makes VB
                    ' convert them to numbers at run time, so text that is not numeric throws and
                    ' ends the run through the Catch.
                    JISYFDW(86, OUTCNT) = If(C07_02 >= 0, _
                  "0" & Math.Abs(Decimal.Parse(C07_02)).ToString("000000000000"), _
                    "-" & Math.Abs(Decimal.Parse(C07_02)).ToString("000000000000"))

                    JISYFDW(87, OUTCNT) = If(C07_03 >= 0, _
                   "0" & Math.Abs(Decimal.Parse(C07_03)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C07_03)).ToString("000000000000"))

                    JISYFDW(88, OUTCNT) = If(C07_04 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C07_04)).ToString("000000000000"), _
                       "-" & Math.Abs(Decimal.Parse(C07_04)).ToString("000000000000"))

                    JISYFDW(89, OUTCNT) = If(C07_05 >= 0, _
                    "0" & Math.Abs(Decimal.Parse(C07_05)).ToString("000000000000"), _
                      "-" & Math.Abs(Decimal.Parse(C07_05)).ToString("000000000000"))

                    JISYFDW(90, OUTCNT) = If(C07_06 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C07_06)).ToString("000000000000"), _
                       "-" & Math.Abs(Decimal.Parse(C07_06)).ToString("000000000000"))

                    JISYFDW(91, OUTCNT) = If(C07_07 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C07_07)).ToString("000000000000"), _
                       "-" & Math.Abs(Decimal.Parse(C07_07)).ToString("000000000000"))

                    ' As with field 83, J0017 of DIV 17 is scaled by 100000 before the 12-digit
                    ' formatting.
                    JISYFDW(92, OUTCNT) = If(C07_08 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C07_08 * 100000)).ToString("000000000000"), _
                       "-" & Math.Abs(Decimal.Parse(C07_08 * 100000)).ToString("000000000000"))

                    JISYFDW(93, OUTCNT) = If(C07_09 >= 0, _
                    "0" & Math.Abs(Decimal.Parse(C07_09)).ToString("000000000000"), _
                      "-" & Math.Abs(Decimal.Parse(C07_09)).ToString("000000000000"))

                    JISYFDW(94, OUTCNT) = If(C07_10 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C07_10)).ToString("000000000000"), _
                       "-" & Math.Abs(Decimal.Parse(C07_10)).ToString("000000000000"))

                    ' The DIV 18 group uses name field 49 and amount fields 95 to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(C08_01) < 10, _
                            C08_01 & New String(CType(" ", Char), CType(10 - LenB(C08_01), Integer)), _
                                              C08_01)
                    JISYFDW(95, OUTCNT) = If(C08_02 >= 0, _
                 "0" & Math.Abs(Decimal.Parse(C08_02)).ToString("000000000000"), _
                   "-" & Math.Abs(Decimal.Parse(C08_02)).ToString("000000000000"))

                    JISYFDW(96, OUTCNT) = If(C08_03 >= 0, _
             "0" & Math.Abs(Decimal.Parse(C08_03)).ToString("000000000000"), _
               "-" & Math.Abs(Decimal.Parse(C08_03)).ToString("000000000000"))

                    JISYFDW(97, OUTCNT) = If(C08_04 >= 0, _
             "0" & Math.Abs(Decimal.Parse(C08_04)).ToString("000000000000"), _
               "-" & Math.Abs(Decimal.Parse(C08_04)).ToString("000000000000"))

                    JISYFDW(98, OUTCNT) = If(C08_05 >= 0, _
          "0" & Math.Abs(Decimal.Parse(C08_05)).ToString("000000000000"), _
            "-" & Math.Abs(Decimal.Parse(C08_05)).ToString("000000000000"))

                    JISYFDW(99, OUTCNT) = If(C08_06 >= 0, _
             "0" & Math.Abs(Decimal.Parse(C08_06)).ToString("000000000000"), _
               "-" & Math.Abs(Decimal.Parse(C08_06)).ToString("000000000000"))

                    JISYFDW(100, OUTCNT) = If(C08_07 >= 0, _
        "0" & Math.Abs(Decimal.Parse(C08_07)).ToString("000000000000"), _
          "-" & Math.Abs(Decimal.Parse(C08_07)).ToString("000000000000"))

                    ' J0017 of DIV 18 is scaled by 100000, the same as field 92.
                    JISYFDW(101, OUTCNT) = If(C08_08 >= 0, _
                   "0" & Math.Abs(Decimal.Parse(C08_08 * 100000)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C08_08 * 100000)).ToString("000000000000"))

                    JISYFDW(102, OUTCNT) = If(C08_09 >= 0, _
          "0" & Math.Abs(Decimal.Parse(C08_09)).ToString("000000000000"), _
            "-" & Math.Abs(Decimal.Parse(C08_09)).ToString("000000000000"))

                    JISYFDW(103, OUTCNT) = If(C08_10 >= 0, _
         "0" & Math.Abs(Decimal.Parse(C08_10)).ToString("000000000000"), _
           "-" & Math.Abs(Decimal.Parse(C08_10)).ToString("000000000000"))

                    ' The DIV 19 group uses name field 50 and amount fields 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(C09_01) < 10, _
                     C09_01 & New String(CType(" ", Char), CType(10 - LenB(C09_01), Integer)), _
                                       C09_01)
                    JISYFDW(104, OUTCNT) = If(C09_02 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C09_02)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C09_02)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(C09_03 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C09_03)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C09_03)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(C09_04 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C09_04)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C09_04)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(C09_05 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C09_05)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C09_05)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(C09_06 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C09_06)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C09_06)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(C09_07 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C09_07)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C09_07)).ToString("000000000000"))
                    ' J0017 of DIV 19 is scaled by 100000 before formatting.
                    JISYFDW(110, OUTCNT) = If(C09_08 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C09_08 * 100000)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C09_08 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(C09_09 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C09_09)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C09_09)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(C09_10 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C09_10)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C09_10)).ToString("000000000000"))


                    ' The DIV 20 group uses name field 51 and amount fields 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(C10_01) < 10, _
                     C10_01 & New String(CType(" ", Char), CType(10 - LenB(C10_01), Integer)), _
                                       C10_01)
                    JISYFDW(113, OUTCNT) = If(C10_02 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C10_02)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C10_02)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(C10_03 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C10_03)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C10_03)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(C10_04 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C10_04)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C10_04)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(C10_05 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C10_05)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C10_05)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(C10_06 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C10_06)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C10_06)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(C10_07 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C10_07)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C10_07)).ToString("000000000000"))
                    ' J0017 of DIV 20 is scaled by 100000 before formatting.
                    JISYFDW(119, OUTCNT) = If(C10_08 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C10_08 * 100000)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C10_08 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(C10_09 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C10_09)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C10_09)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(C10_10 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C10_10)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C10_10)).ToString("000000000000"))

                    ' The DIV 21 group uses name field 52 and amount fields 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(C11_01) < 10, _
                    C11_01 & New String(CType(" ", Char), CType(10 - LenB(C11_01), Integer)), _
                                      C11_01)
                    JISYFDW(122, OUTCNT) = If(C11_02 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C11_02)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C11_02)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(C11_03 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C11_03)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C11_03)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(C11_04 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C11_04)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C11_04)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(C11_05 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C11_05)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C11_05)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(C11_06 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C11_06)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C11_06)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(C11_07 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C11_07)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C11_07)).ToString("000000000000"))
                    ' J0017 of DIV 21 is scaled by 100000 before formatting.
                    JISYFDW(128, OUTCNT) = If(C11_08 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C11_08 * 100000)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C11_08 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(C11_09 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C11_09)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C11_09)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(C11_10 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C11_10)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C11_10)).ToString("000000000000"))

                    ' The DIV 22 group uses name field 53 and amount fields 131 to 139.
                    JISYFDW(53, OUTCNT) = If(LenB(C12_01) < 10, _
                      C12_01 & New String(CType(" ", Char), CType(10 - LenB(C12_01), Integer)), _
                                        C12_01)
                    JISYFDW(131, OUTCNT) = If(C12_02 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C12_02)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C12_02)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(C12_03 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C12_03)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C12_03)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(C12_04 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C12_04)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C12_04)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(C12_05 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C12_05)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C12_05)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(C12_06 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C12_06)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C12_06)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(C12_07 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C12_07)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C12_07)).ToString("000000000000"))
                    ' J0017 of DIV 22 is scaled by 100000 before formatting.
                    JISYFDW(137, OUTCNT) = If(C12_08 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C12_08 * 100000)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C12_08 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(C12_09 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C12_09)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C12_09)).ToString("000000000000"))
                    ' Field 139 is the last one this method writes. Fields 7 to 46, 54 to 76 and
                    ' 140 to 200 of the new column keep the default value that ReDim Preserve gave
                    ' them.
                    JISYFDW(139, OUTCNT) = If(C12_10 >= 0, _
                     "0" & Math.Abs(Decimal.Parse(C12_10)).ToString("000000000000"), _
                     "-" & Math.Abs(Decimal.Parse(C12_10)).ToString("000000000000"))


                Loop
            End If
        Catch ex As Exception

            ' The method name goes in front of the message, and the original exception is kept as
            ' InnerException with its stack trace.
            Throw New Exception("DJOY07011F04 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, disposing R2 before R1.
            If R2 IsNot Nothing Then R2.Dispose()
            If R1 IsNot Nothing Then R1.Dispose()
        End Try


        ' Reached only when every outer row has been processed without an exception.
        DJOY07011F04 = True
    End Function

End Class
