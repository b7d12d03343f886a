' Builds the shared two-dimensional string table JISYFDW, writing one fixed-width output column
' for each qualifying DIV 1 row of JISY08F121, and sets OUTCNT to the index of the last column
' written. DJOY07011F01 first selects those base rows for a year range and a prefecture,
' optionally narrowed to one insurer. For each base row it fetches the DIV 2 to 7 rows of the same
' table through a six-way self-join, and one J0151 value from JISY08F122. It gathers those values
' into a flat staging array, reorders them through w1 to w61, and writes numbered text fields:
' J0001 text is padded to ten, and counts become a sign character plus twelve zero-padded digits,
' with some columns scaled to fixed-point first. OUTCNT and JISYFDW are reset at the start of
' every call, so a caller must read the results before calling again.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Callers get either True or an exception. The two year arguments are compared as text with an
    ''' inclusive BETWEEN after their single quotes are doubled. The prefecture and insurer numbers
    ''' go through Val, so "13" becomes 13 and non-numeric text becomes 0. An empty insurer number
    ''' selects every insurer of the prefecture.
    ''' </summary>
    Public Function DJOY07011F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' READ1 stays open for the whole loop. READ2 is replaced twice per base row, so it is
        ' disposed before each reassignment, and both readers are released in Finally.
        Dim READ1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim READ2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strCNS As String = ""
        Dim sSQL As String = ""
        '初期化
        OUTCNT = -1
        ' Bound 200 in the first dimension gives 201 field slots per output column. The row index
        ' sits in the last dimension because ReDim Preserve may resize only that one. With no base
        ' rows the table keeps this single empty column 0.
        ReDim JISYFDW(200, 0)
        '   --データベースから読込み----------------------------------
        '（有歯顎者総数）
        strCNS = "Select "
        strCNS = strCNS & " tb1.NENDO As tb1_NENDO"
        strCNS = strCNS & ", tb1.TCD As tb1_TCD"
        strCNS = strCNS & ", tb1.HCD As tb1_HCD"
        strCNS = strCNS & ", tb1.J0001 As tb1_J0001"
        strCNS = strCNS & ", tb1.J0011 As tb1_J0011"
        strCNS = strCNS & ", tb1.J0012 As tb1_J0012"
        strCNS = strCNS & ", tb1.J0013 As tb1_J0013"
        strCNS = strCNS & ", tb1.J0014 As tb1_J0014"
        strCNS = strCNS & ", tb1.J0015 As tb1_J0015"
        strCNS = strCNS & ", tb1.J0016 As tb1_J0016"
        strCNS = strCNS & ", tb1.J0017 As tb1_J0017"
        strCNS = strCNS & ", tb1.J0018 As tb1_J0018"
        strCNS = strCNS & ", tb1.J0019 As tb1_J0019"
        strCNS = strCNS & ", tb1.HCD  As tb1_HCD "
        strCNS = strCNS & " from JISY08F121 As tb1 "
        ' Both branches apply the same filters: DIV 1 only, the insurer must exist in 保険者マスタ for
        ' the same prefecture, its 報告マスタ J_FPD must equal 1, and HCD values 901 to 914 are
        ' excluded. A missing 報告マスタ row makes that subquery NULL, so the base row is dropped. This
        ' branch leaves the insurer open.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strCNS = strCNS & " where " _
                                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                                & " " & " and " _
                                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                                & " " & "and " _
                                & "  tb1.DIV=1" _
                                & " " & "and " _
                                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                & " " & "and " _
                          & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                                & " " & "and " _
                                & "  HCD=tb1.HCD)=1" _
                                & " " & "and " _
                                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters plus an exact insurer match; for example, an argument of "007" is sent
            ' as tb1.HCD=7 after Val.
            strCNS = strCNS & " where " _
                                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                                & " " & " and " _
                                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                                & " " & " and " _
                                & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                                & " " & " and " _
                                & "  tb1.DIV=1" _
                                & " " & "and " _
                                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                & " " & "and " _
                          & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                                & " " & "and " _
                                & "  HCD=tb1.HCD)=1" _
                                & " " & "and " _
                                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' This False is never what a caller receives, because the Catch rethrows and the only
        ' normal exit is the True at the end.
        DJOY07011F01 = False
        Try
            READ1 = dbj.ExecuteSql2(strCNS)
            ' With no rows the loop is skipped, leaving OUTCNT at -1 while the method still
            ' returns True.
            If READ1.HasRows Then
                ' Each base row yields exactly one output column, whether or not its DIV 2 to 7
                ' rows or its J0151 value exist.
                While READ1.Read()   'テーブルを読取る（Tb1/1レコード）
                    ' NENDO is held as a Date so the follow-up queries can format it. A value that
                    ' does not convert raises an exception, which the Catch wraps.
                    Dim w対象年度 As Date = READ1("tb1_NENDO")
                    ' The year is sent back as yyyy/MM/dd text. The / in a custom format is the
                    ' current culture's date separator, so the literal sent to the database
                    ' depends on that setting.
                    sSQL = ""
                    ' Ten columns from each of the six aliases, named tN_J00xx, in the same order
                    ' the staging array uses below.
                    sSQL = sSQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    sSQL = sSQL & " FROM JISY08F121 As t1,JISY08F121 As t2,JISY08F121 As t3,JISY08F121 As t4,JISY08F121 As t5,JISY08F121 As t6"
                    ' This is an inner self-join on NENDO, TCD and HCD. If any one of DIV 2 to 7
                    ' is missing for this year and insurer, no row comes back and every w有歯顎有
                    ' amount slot keeps "0".
                    sSQL = sSQL & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " _
                        & " t1.NENDO='" & w対象年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & READ1("tb1_TCD") & " AND t1.HCD=" & READ1("tb1_HCD")
                    ' The database evaluates 01+1 to 06+1, so aliases t1 to t6 pick DIV 2 to DIV 7
                    ' in that order.
                    sSQL = sSQL & " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"
                    ' On the first base row READ2 is still Nothing. On later rows this releases
                    ' the J0151 reader left from the previous row.
                    If READ2 IsNot Nothing Then READ2.Dispose()
                    READ2 = dbj.ExecuteSql2(sSQL)
                    ' Index = (alias number - 1) * 10 + column position, with J0001 at 0 and J0011
                    ' to J0019 at 1 to 9. For example, t3_J0014 lands at 24. Bound 60 gives 61
                    ' slots, and index 60 is never filled. The array is declared inside the loop,
                    ' so each source row starts from "0" in every amount slot.
                    Dim w有歯顎有(60) As String
                    ' Only positions 1 to 9 of each block of ten are preset. Positions 0, 10, 20,
                    ' 30, 40 and 50, the J0001 values, are not, so they stay Nothing when the join
                    ' returns no row or the column is NULL.
                    For k0 As Integer = 0 To 59
                        If k0 Mod 10 <> 0 Then w有歯顎有(k0) = "0"
                    Next
                    ' Only the first row of the join is read; any further rows are ignored.
                    If READ2.HasRows AndAlso READ2.Read() Then
                        ' Each assignment keeps the preset value when the column is NULL, so a
                        ' NULL count is written as zero. The value is converted to String as it is
                        ' stored.
                        If Not IsDBNull(READ2("t1_J0001")) Then w有歯顎有(0) = READ2("t1_J0001")
                        If Not IsDBNull(READ2("t1_J0011")) Then w有歯顎有(1) = READ2("t1_J0011")
                        If Not IsDBNull(READ2("t1_J0012")) Then w有歯顎有(2) = READ2("t1_J0012")
                        If Not IsDBNull(READ2("t1_J0013")) Then w有歯顎有(3) = READ2("t1_J0013")
                        If Not IsDBNull(READ2("t1_J0014")) Then w有歯顎有(4) = READ2("t1_J0014")
                        If Not IsDBNull(READ2("t1_J0015")) Then w有歯顎有(5) = READ2("t1_J0015")
                        If Not IsDBNull(READ2("t1_J0016")) Then w有歯顎有(6) = READ2("t1_J0016")
                        If Not IsDBNull(READ2("t1_J0017")) Then w有歯顎有(7) = READ2("t1_J0017")
                        If Not IsDBNull(READ2("t1_J0018")) Then w有歯顎有(8) = READ2("t1_J0018")
                        If Not IsDBNull(READ2("t1_J0019")) Then w有歯顎有(9) = READ2("t1_J0019")
                        ' From here each alias fills the next block of ten: t2 at 10 to 19, and so
                        ' on up to t6 at 50 to 59.
                        If Not IsDBNull(READ2("t2_J0001")) Then w有歯顎有(10) = READ2("t2_J0001")
                        If Not IsDBNull(READ2("t2_J0011")) Then w有歯顎有(11) = READ2("t2_J0011")
                        If Not IsDBNull(READ2("t2_J0012")) Then w有歯顎有(12) = READ2("t2_J0012")
                        If Not IsDBNull(READ2("t2_J0013")) Then w有歯顎有(13) = READ2("t2_J0013")
                        If Not IsDBNull(READ2("t2_J0014")) Then w有歯顎有(14) = READ2("t2_J0014")
                        If Not IsDBNull(READ2("t2_J0015")) Then w有歯顎有(15) = READ2("t2_J0015")
                        If Not IsDBNull(READ2("t2_J0016")) Then w有歯顎有(16) = READ2("t2_J0016")
                        If Not IsDBNull(READ2("t2_J0017")) Then w有歯顎有(17) = READ2("t2_J0017")
                        If Not IsDBNull(READ2("t2_J0018")) Then w有歯顎有(18) = READ2("t2_J0018")
                        If Not IsDBNull(READ2("t2_J0019")) Then w有歯顎有(19) = READ2("t2_J0019")
                        If Not IsDBNull(READ2("t3_J0001")) Then w有歯顎有(20) = READ2("t3_J0001")
                        If Not IsDBNull(READ2("t3_J0011")) Then w有歯顎有(21) = READ2("t3_J0011")
                        If Not IsDBNull(READ2("t3_J0012")) Then w有歯顎有(22) = READ2("t3_J0012")
                        If Not IsDBNull(READ2("t3_J0013")) Then w有歯顎有(23) = READ2("t3_J0013")
                        If Not IsDBNull(READ2("t3_J0014")) Then w有歯顎有(24) = READ2("t3_J0014")
                        If Not IsDBNull(READ2("t3_J0015")) Then w有歯顎有(25) = READ2("t3_J0015")
                        If Not IsDBNull(READ2("t3_J0016")) Then w有歯顎有(26) = READ2("t3_J0016")
                        If Not IsDBNull(READ2("t3_J0017")) Then w有歯顎有(27) = READ2("t3_J0017")
                        If Not IsDBNull(READ2("t3_J0018")) Then w有歯顎有(28) = READ2("t3_J0018")
                        If Not IsDBNull(READ2("t3_J0019")) Then w有歯顎有(29) = READ2("t3_J0019")
                        If Not IsDBNull(READ2("t4_J0001")) Then w有歯顎有(30) = READ2("t4_J0001")
                        If Not IsDBNull(READ2("t4_J0011")) Then w有歯顎有(31) = READ2("t4_J0011")
                        If Not IsDBNull(READ2("t4_J0012")) Then w有歯顎有(32) = READ2("t4_J0012")
                        If Not IsDBNull(READ2("t4_J0013")) Then w有歯顎有(33) = READ2("t4_J0013")
                        If Not IsDBNull(READ2("t4_J0014")) Then w有歯顎有(34) = READ2("t4_J0014")
                        If Not IsDBNull(READ2("t4_J0015")) Then w有歯顎有(35) = READ2("t4_J0015")
                        If Not IsDBNull(READ2("t4_J0016")) Then w有歯顎有(36) = READ2("t4_J0016")
                        If Not IsDBNull(READ2("t4_J0017")) Then w有歯顎有(37) = READ2("t4_J0017")
                        If Not IsDBNull(READ2("t4_J0018")) Then w有歯顎有(38) = READ2("t4_J0018")
                        If Not IsDBNull(READ2("t4_J0019")) Then w有歯顎有(39) = READ2("t4_J0019")
                        If Not IsDBNull(READ2("t5_J0001")) Then w有歯顎有(40) = READ2("t5_J0001")
                        If Not IsDBNull(READ2("t5_J0011")) Then w有歯顎有(41) = READ2("t5_J0011")
                        If Not IsDBNull(READ2("t5_J0012")) Then w有歯顎有(42) = READ2("t5_J0012")
                        If Not IsDBNull(READ2("t5_J0013")) Then w有歯顎有(43) = READ2("t5_J0013")
                        If Not IsDBNull(READ2("t5_J0014")) Then w有歯顎有(44) = READ2("t5_J0014")
                        If Not IsDBNull(READ2("t5_J0015")) Then w有歯顎有(45) = READ2("t5_J0015")
                        If Not IsDBNull(READ2("t5_J0016")) Then w有歯顎有(46) = READ2("t5_J0016")
                        If Not IsDBNull(READ2("t5_J0017")) Then w有歯顎有(47) = READ2("t5_J0017")
                        If Not IsDBNull(READ2("t5_J0018")) Then w有歯顎有(48) = READ2("t5_J0018")
                        If Not IsDBNull(READ2("t5_J0019")) Then w有歯顎有(49) = READ2("t5_J0019")
                        If Not IsDBNull(READ2("t6_J0001")) Then w有歯顎有(50) = READ2("t6_J0001")
                        If Not IsDBNull(READ2("t6_J0011")) Then w有歯顎有(51) = READ2("t6_J0011")
                        If Not IsDBNull(READ2("t6_J0012")) Then w有歯顎有(52) = READ2("t6_J0012")
                        If Not IsDBNull(READ2("t6_J0013")) Then w有歯顎有(53) = READ2("t6_J0013")
                        If Not IsDBNull(READ2("t6_J0014")) Then w有歯顎有(54) = READ2("t6_J0014")
                        If Not IsDBNull(READ2("t6_J0015")) Then w有歯顎有(55) = READ2("t6_J0015")
                        If Not IsDBNull(READ2("t6_J0016")) Then w有歯顎有(56) = READ2("t6_J0016")
                        If Not IsDBNull(READ2("t6_J0017")) Then w有歯顎有(57) = READ2("t6_J0017")
                        If Not IsDBNull(READ2("t6_J0018")) Then w有歯顎有(58) = READ2("t6_J0018")
                        If Not IsDBNull(READ2("t6_J0019")) Then w有歯顎有(59) = READ2("t6_J0019")
                    End If
                    ' Second lookup for the same year, prefecture and insurer, this time in
                    ' JISY08F122, giving the value written to field 140.
                    sSQL = ""
                    sSQL = sSQL & "SELECT t1.J0151 As t1_J0151"
                    sSQL = sSQL & " FROM JISY08F122 As t1"
                    sSQL = sSQL & " WHERE " _
                        & " t1.NENDO='" & w対象年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & READ1("tb1_TCD") & " AND t1.HCD=" & READ1("tb1_HCD")
                    ' The join reader is finished once w有歯顎有 is filled, so it is disposed before
                    ' this lookup reuses the variable.
                    If READ2 IsNot Nothing Then READ2.Dispose()
                    READ2 = dbj.ExecuteSql2(sSQL)
                    ' w違反拒否(0) keeps "0" when JISY08F122 has no row or J0151 is NULL.
                    Dim w違反拒否(1) As String
                    w違反拒否(0) = "0"
                    ' Only the first row of JISY08F122 is read.
                    If READ2.HasRows AndAlso READ2.Read() Then
                        If Not IsDBNull(READ2("t1_J0151")) Then w違反拒否(0) = READ2("t1_J0151")
                    End If
                    ' w1 carries J0151. The other w variables reorder the staging array column by
                    ' column: wN takes index (a-1)*10 + c, where N = 1 + 6c + a, c is the column
                    ' position 0 to 9 and a is the alias 1 to 6. For example, w28 gives 27 = 6*4 +
                    ' 3, so c = 4, a = 3 and index 24, which is t3_J0014.
                    Dim w1 As String : w1 = w違反拒否(0)
                    ' w2 to w7 are the J0001 values of DIV 2 to 7 and feed the padded fields 48 to
                    ' 53.
                    Dim w2 As String : w2 = w有歯顎有(0)
                    Dim w3 As String : w3 = w有歯顎有(10)
                    Dim w4 As String : w4 = w有歯顎有(20)
                    Dim w5 As String : w5 = w有歯顎有(30)
                    Dim w6 As String : w6 = w有歯顎有(40)
                    Dim w7 As String : w7 = w有歯顎有(50)
                    ' From w8 on, each run of six consecutive w variables holds one column for DIV
                    ' 2 to 7. The writes below take every sixth variable, so DIV 2 uses w8, w14,
                    ' and so on up to w56.
                    Dim w8 As String : w8 = w有歯顎有(1)
                    Dim w9 As String : w9 = w有歯顎有(11)
                    Dim w10 As String : w10 = w有歯顎有(21)
                    Dim w11 As String : w11 = w有歯顎有(31)
                    Dim w12 As String : w12 = w有歯顎有(41)
                    Dim w13 As String : w13 = w有歯顎有(51)
                    Dim w14 As String : w14 = w有歯顎有(2)
                    Dim w15 As String : w15 = w有歯顎有(12)
                    Dim w16 As String : w16 = w有歯顎有(22)
                    Dim w17 As String : w17 = w有歯顎有(32)
                    Dim w18 As String : w18 = w有歯顎有(42)
                    Dim w19 As String : w19 = w有歯顎有(52)
                    Dim w20 As String : w20 = w有歯顎有(3)
                    Dim w21 As String : w21 = w有歯顎有(13)
                    Dim w22 As String : w22 = w有歯顎有(23)
                    Dim w23 As String : w23 = w有歯顎有(33)
                    Dim w24 As String : w24 = w有歯顎有(43)
                    Dim w25 As String : w25 = w有歯顎有(53)
                    Dim w26 As String : w26 = w有歯顎有(4)
                    Dim w27 As String : w27 = w有歯顎有(14)
                    Dim w28 As String : w28 = w有歯顎有(24)
                    Dim w29 As String : w29 = w有歯顎有(34)
                    Dim w30 As String : w30 = w有歯顎有(44)
                    Dim w31 As String : w31 = w有歯顎有(54)
                    Dim w32 As String : w32 = w有歯顎有(5)
                    Dim w33 As String : w33 = w有歯顎有(15)
                    Dim w34 As String : w34 = w有歯顎有(25)
                    Dim w35 As String : w35 = w有歯顎有(35)
                    Dim w36 As String : w36 = w有歯顎有(45)
                    Dim w37 As String : w37 = w有歯顎有(55)
                    Dim w38 As String : w38 = w有歯顎有(6)
                    Dim w39 As String : w39 = w有歯顎有(16)
                    Dim w40 As String : w40 = w有歯顎有(26)
                    Dim w41 As String : w41 = w有歯顎有(36)
                    Dim w42 As String : w42 = w有歯顎有(46)
                    Dim w43 As String : w43 = w有歯顎有(56)
                    Dim w44 As String : w44 = w有歯顎有(7)
                    Dim w45 As String : w45 = w有歯顎有(17)
                    Dim w46 As String : w46 = w有歯顎有(27)
                    Dim w47 As String : w47 = w有歯顎有(37)
                    Dim w48 As String : w48 = w有歯顎有(47)
                    Dim w49 As String : w49 = w有歯顎有(57)
                    Dim w50 As String : w50 = w有歯顎有(8)
                    Dim w51 As String : w51 = w有歯顎有(18)
                    Dim w52 As String : w52 = w有歯顎有(28)
                    Dim w53 As String : w53 = w有歯顎有(38)
                    Dim w54 As String : w54 = w有歯顎有(48)
                    Dim w55 As String : w55 = w有歯顎有(58)
                    Dim w56 As String : w56 = w有歯顎有(9)
                    Dim w57 As String : w57 = w有歯顎有(19)
                    Dim w58 As String : w58 = w有歯顎有(29)
                    Dim w59 As String : w59 = w有歯顎有(39)
                    Dim w60 As String : w60 = w有歯顎有(49)
                    Dim w61 As String : w61 = w有歯顎有(59)
                    ' Incremented before the writes, so the first base row fills column 0.
                    OUTCNT += 1        '出力テーブルの件数（０スタート）
                    ' Preserve keeps earlier columns, and new elements start as Nothing. Every
                    ' field this method does not assign (7 to 46, 54 to 76 and 141 to 200)
                    ' therefore stays Nothing in each column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The raw NENDO value is parsed again and cut to a two-digit year; a date in
                    ' 2019 gives "19".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(READ1("tb1_NENDO")).ToString("yy")    '実施年度              'NENDO
                    ' Val turns the value into a number, and "00" zero-pads it, so prefecture 1
                    ' becomes "01" and 13 stays "13".
                    JISYFDW(1, OUTCNT) = Val(READ1("tb1_TCD")).ToString("00")                 '都道府県番号
                    ' Insurer 7 becomes "007"; the format sets a minimum width and does not cut
                    ' longer values.
                    JISYFDW(2, OUTCNT) = Val(READ1("tb1_HCD")).ToString("000")                '市町村番号
                    ' Every column written by this method carries record kind "01".
                    JISYFDW(3, OUTCNT) = "01"                                                 'レコード区分
                    ' This is the run date, not the data year, as six digits yyMMdd, so output
                    ' differs between runs on different days.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")                      '基準日付
                    ' Refer2 is given the table, the column DIV and a condition built from this
                    ' row's HCD and TCD. Its result goes through Val and format "0", so a
                    ' non-numeric result becomes "0" and a fraction is rounded to a whole number.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & READ1("tb1_HCD") & " and TCD=" & READ1("tb1_TCD"))).ToString("0")           '被保険者区分
                    ' Field 6 is a fixed run of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Every numeric field follows one pattern: "0" for zero or above or "-" below
                    ' zero, then the absolute value zero-padded to at least twelve digits,
                    ' thirteen characters in all. J0151 is first multiplied by 100000000, keeping
                    ' eight implied decimals, so 0.25 becomes 25000000 and is written
                    ' "0000025000000". The comparison and the multiply convert the string
                    ' implicitly, so non-numeric text raises an exception.
                    JISYFDW(140, OUTCNT) = If(w1 >= 0, "0" & Math.Abs(Decimal.Parse(w1 * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1 * 100000000)).ToString("000000000000")) '総数　　対象者数
                    ' Field 47 takes the base row's J0001 text and pads it with spaces until LenB
                    ' reaches 10. Text whose LenB is 10 or more is passed through uncut.
                    JISYFDW(47, OUTCNT) = If(LenB(READ1("tb1_J0001")) < 10, READ1("tb1_J0001") & New String(" ", 10 - LenB(READ1("tb1_J0001"))), READ1("tb1_J0001")) '都道府県名
                    ' Fields 77 to 85, apart from 83, take the base row's J0011 to J0019 unscaled;
                    ' 345 becomes "0000000000345" and -12 becomes "-000000000012". The twelve-zero
                    ' format rounds away any fraction.
                    JISYFDW(77, OUTCNT) = If(READ1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(READ1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READ1("tb1_J0011"))).ToString("000000000000")) '1歳　　　対象者数
                    JISYFDW(78, OUTCNT) = If(READ1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(READ1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READ1("tb1_J0012"))).ToString("000000000000")) '3歳　　　対象者数
                    JISYFDW(79, OUTCNT) = If(READ1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(READ1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READ1("tb1_J0013"))).ToString("000000000000")) '5歳　　　対象者数
                    JISYFDW(80, OUTCNT) = If(READ1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(READ1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READ1("tb1_J0014"))).ToString("000000000000")) '6～11歳　対象者数
                    JISYFDW(81, OUTCNT) = If(READ1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(READ1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READ1("tb1_J0015"))).ToString("000000000000")) '12～17歳　対象者数
                    JISYFDW(82, OUTCNT) = If(READ1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(READ1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READ1("tb1_J0016"))).ToString("000000000000")) '18～64歳　対象者数
                    ' J0017 alone is scaled by 100000, giving five implied decimals; 12.5 becomes
                    ' 1250000, written "0000001250000".
                    JISYFDW(83, OUTCNT) = If(READ1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(READ1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READ1("tb1_J0017") * 100000)).ToString("000000000000")) '65～74歳　対象者数
                    JISYFDW(84, OUTCNT) = If(READ1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(READ1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READ1("tb1_J0018"))).ToString("000000000000")) '75～84歳　対象者数
                    JISYFDW(85, OUTCNT) = If(READ1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(READ1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READ1("tb1_J0019"))).ToString("000000000000")) '85歳～　　対象者数

                    ' Fields 48 to 53 pad the DIV 2 to 7 J0001 values the same way as field 47.
                    JISYFDW(48, OUTCNT) = If(LenB(w2) < 10, w2 & New String(" ", 10 - LenB(w2)), w2) '都道府県名
                    ' Block for DIV 2 (alias t1): fields 86 to 94 take J0011 to J0019. In general
                    ' DIV d starts at field 77 + 9*(d-1), which puts DIV 1 at 77 and DIV 7 at 131.
                    JISYFDW(86, OUTCNT) = If(w8 >= 0, "0" & Math.Abs(Decimal.Parse(w8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w8)).ToString("000000000000")) '総数　　処置有歯顎数
                    JISYFDW(87, OUTCNT) = If(w14 >= 0, "0" & Math.Abs(Decimal.Parse(w14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w14)).ToString("000000000000")) '総数　　乳歯処置者数
                    JISYFDW(88, OUTCNT) = If(w20 >= 0, "0" & Math.Abs(Decimal.Parse(w20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w20)).ToString("000000000000")) '総数　　永久歯処置者数_Ⅲ度未満
                    JISYFDW(89, OUTCNT) = If(w26 >= 0, "0" & Math.Abs(Decimal.Parse(w26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w26)).ToString("000000000000")) '総数　　永久歯処置者数_Ⅲ度以上
                    JISYFDW(90, OUTCNT) = If(w32 >= 0, "0" & Math.Abs(Decimal.Parse(w32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w32)).ToString("000000000000")) '総数　　永久歯喪失者数
                    JISYFDW(91, OUTCNT) = If(w38 >= 0, "0" & Math.Abs(Decimal.Parse(w38)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w38)).ToString("000000000000")) '総数　　Ⅲ度未満処置人数
                    ' As with field 83, the J0017 column of each DIV block (w44 to w49) is scaled
                    ' by 100000 before formatting.
                    JISYFDW(92, OUTCNT) = If(w44 >= 0, "0" & Math.Abs(Decimal.Parse(w44 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w44 * 100000)).ToString("000000000000")) 'Ⅲ度未満処置頻度
                    JISYFDW(93, OUTCNT) = If(w50 >= 0, "0" & Math.Abs(Decimal.Parse(w50)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w50)).ToString("000000000000")) 'Ⅲ度以上処置人数
                    JISYFDW(94, OUTCNT) = If(w56 >= 0, "0" & Math.Abs(Decimal.Parse(w56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w56)).ToString("000000000000")) 'Ⅲ度以上処置頻度

                    ' Block for DIV 3 (alias t2): fields 95 to 103, taking w9, w15 and so on up to
                    ' w57.
                    JISYFDW(49, OUTCNT) = If(LenB(w3) < 10, w3 & New String(" ", 10 - LenB(w3)), w3) '都道府県名
                    JISYFDW(95, OUTCNT) = If(w9 >= 0, "0" & Math.Abs(Decimal.Parse(w9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w9)).ToString("000000000000")) '1歳　　　処置有歯顎数
                    JISYFDW(96, OUTCNT) = If(w15 >= 0, "0" & Math.Abs(Decimal.Parse(w15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w15)).ToString("000000000000")) '1歳　　　乳歯処置者数
                    JISYFDW(97, OUTCNT) = If(w21 >= 0, "0" & Math.Abs(Decimal.Parse(w21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w21)).ToString("000000000000")) '1歳　　　永久歯処置者数_Ⅲ度未満
                    JISYFDW(98, OUTCNT) = If(w27 >= 0, "0" & Math.Abs(Decimal.Parse(w27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w27)).ToString("000000000000")) '1歳　　　永久歯処置者数_Ⅲ度以上
                    JISYFDW(99, OUTCNT) = If(w33 >= 0, "0" & Math.Abs(Decimal.Parse(w33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w33)).ToString("000000000000")) '1歳　　　永久歯喪失者数
                    JISYFDW(100, OUTCNT) = If(w39 >= 0, "0" & Math.Abs(Decimal.Parse(w39)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w39)).ToString("000000000000")) '1歳　　　Ⅲ度未満処置人数
                    JISYFDW(101, OUTCNT) = If(w45 >= 0, "0" & Math.Abs(Decimal.Parse(w45 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w45 * 100000)).ToString("000000000000")) '1歳　　　Ⅲ度未満処置頻度
                    JISYFDW(102, OUTCNT) = If(w51 >= 0, "0" & Math.Abs(Decimal.Parse(w51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w51)).ToString("000000000000")) '1歳　　　Ⅲ度以上処置人数
                    JISYFDW(103, OUTCNT) = If(w57 >= 0, "0" & Math.Abs(Decimal.Parse(w57)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w57)).ToString("000000000000")) '1歳　　　Ⅲ度以上処置頻度

                    ' Block for DIV 4 (alias t3): fields 104 to 112; for example, field 107 takes
                    ' w28, which is t3_J0014.
                    JISYFDW(50, OUTCNT) = If(LenB(w4) < 10, w4 & New String(" ", 10 - LenB(w4)), w4) '都道府県名
                    JISYFDW(104, OUTCNT) = If(w10 >= 0, "0" & Math.Abs(Decimal.Parse(w10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w10)).ToString("000000000000")) '3歳　　　処置有歯顎数
                    JISYFDW(105, OUTCNT) = If(w16 >= 0, "0" & Math.Abs(Decimal.Parse(w16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w16)).ToString("000000000000")) '3歳　　　乳歯処置者数
                    JISYFDW(106, OUTCNT) = If(w22 >= 0, "0" & Math.Abs(Decimal.Parse(w22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w22)).ToString("000000000000")) '3歳　　　永久歯処置者数_Ⅲ度未満
                    JISYFDW(107, OUTCNT) = If(w28 >= 0, "0" & Math.Abs(Decimal.Parse(w28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w28)).ToString("000000000000")) '3歳　　　永久歯処置者数_Ⅲ度以上
                    JISYFDW(108, OUTCNT) = If(w34 >= 0, "0" & Math.Abs(Decimal.Parse(w34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w34)).ToString("000000000000")) '3歳　　　永久歯喪失者数
                    JISYFDW(109, OUTCNT) = If(w40 >= 0, "0" & Math.Abs(Decimal.Parse(w40)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w40)).ToString("000000000000")) '3歳　　　Ⅲ度未満処置人数
                    JISYFDW(110, OUTCNT) = If(w46 >= 0, "0" & Math.Abs(Decimal.Parse(w46 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w46 * 100000)).ToString("000000000000")) '3歳　　　Ⅲ度未満処置頻度
                    JISYFDW(111, OUTCNT) = If(w52 >= 0, "0" & Math.Abs(Decimal.Parse(w52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w52)).ToString("000000000000")) '3歳　　　Ⅲ度以上処置人数
                    JISYFDW(112, OUTCNT) = If(w58 >= 0, "0" & Math.Abs(Decimal.Parse(w58)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w58)).ToString("000000000000")) '3歳　　　Ⅲ度以上処置頻度

                    ' Block for DIV 5 (alias t4): fields 113 to 121, taking w11, w17 and so on up
                    ' to w59.
                    JISYFDW(51, OUTCNT) = If(LenB(w5) < 10, w5 & New String(" ", 10 - LenB(w5)), w5) '都道府県名
                    JISYFDW(113, OUTCNT) = If(w11 >= 0, "0" & Math.Abs(Decimal.Parse(w11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w11)).ToString("000000000000")) '5歳　　　処置有歯顎数
                    JISYFDW(114, OUTCNT) = If(w17 >= 0, "0" & Math.Abs(Decimal.Parse(w17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w17)).ToString("000000000000")) '5歳　　　乳歯処置者数
                    JISYFDW(115, OUTCNT) = If(w23 >= 0, "0" & Math.Abs(Decimal.Parse(w23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w23)).ToString("000000000000")) '5歳　　　永久歯処置者数_Ⅲ度未満
                    JISYFDW(116, OUTCNT) = If(w29 >= 0, "0" & Math.Abs(Decimal.Parse(w29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w29)).ToString("000000000000")) '5歳　　　永久歯処置者数_Ⅲ度以上
                    JISYFDW(117, OUTCNT) = If(w35 >= 0, "0" & Math.Abs(Decimal.Parse(w35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w35)).ToString("000000000000")) '5歳　　　永久歯喪失者数
                    JISYFDW(118, OUTCNT) = If(w41 >= 0, "0" & Math.Abs(Decimal.Parse(w41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w41)).ToString("000000000000")) '5歳　　　Ⅲ度未満処置人数
                    JISYFDW(119, OUTCNT) = If(w47 >= 0, "0" & Math.Abs(Decimal.Parse(w47 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w47 * 100000)).ToString("000000000000")) '5歳　　　Ⅲ度未満処置頻度
                    JISYFDW(120, OUTCNT) = If(w53 >= 0, "0" & Math.Abs(Decimal.Parse(w53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w53)).ToString("000000000000")) '5歳　　　Ⅲ度以上処置人数
                    JISYFDW(121, OUTCNT) = If(w59 >= 0, "0" & Math.Abs(Decimal.Parse(w59)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w59)).ToString("000000000000")) '5歳　　　Ⅲ度以上処置頻度

                    ' Block for DIV 6 (alias t5): fields 122 to 130, taking w12, w18 and so on up
                    ' to w60.
                    JISYFDW(52, OUTCNT) = If(LenB(w6) < 10, w6 & New String(" ", 10 - LenB(w6)), w6) '都道府県名
                    JISYFDW(122, OUTCNT) = If(w12 >= 0, "0" & Math.Abs(Decimal.Parse(w12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w12)).ToString("000000000000")) '6～11歳　処置有歯顎数
                    JISYFDW(123, OUTCNT) = If(w18 >= 0, "0" & Math.Abs(Decimal.Parse(w18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w18)).ToString("000000000000")) '6～11歳　乳歯処置者数
                    JISYFDW(124, OUTCNT) = If(w24 >= 0, "0" & Math.Abs(Decimal.Parse(w24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w24)).ToString("000000000000")) '6～11歳　永久歯処置者数_Ⅲ度未満
                    JISYFDW(125, OUTCNT) = If(w30 >= 0, "0" & Math.Abs(Decimal.Parse(w30)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w30)).ToString("000000000000")) '6～11歳　永久歯処置者数_Ⅲ度以上
                    JISYFDW(126, OUTCNT) = If(w36 >= 0, "0" & Math.Abs(Decimal.Parse(w36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w36)).ToString("000000000000")) '6～11歳　永久歯喪失者数
                    JISYFDW(127, OUTCNT) = If(w42 >= 0, "0" & Math.Abs(Decimal.Parse(w42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w42)).ToString("000000000000")) '6～11歳　Ⅲ度未満処置人数
                    JISYFDW(128, OUTCNT) = If(w48 >= 0, "0" & Math.Abs(Decimal.Parse(w48 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w48 * 100000)).ToString("000000000000")) '6～11歳　Ⅲ度未満処置頻度
                    JISYFDW(129, OUTCNT) = If(w54 >= 0, "0" & Math.Abs(Decimal.Parse(w54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w54)).ToString("000000000000")) '6～11歳　Ⅲ度以上処置人数
                    JISYFDW(130, OUTCNT) = If(w60 >= 0, "0" & Math.Abs(Decimal.Parse(w60)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w60)).ToString("000000000000")) '6～11歳　Ⅲ度以上処置頻度

                    ' Block for DIV 7 (alias t6): fields 131 to 139, the last block before field
                    ' 140.
                    JISYFDW(53, OUTCNT) = If(LenB(w7) < 10, w7 & New String(" ", 10 - LenB(w7)), w7) '都道府県名
                    JISYFDW(131, OUTCNT) = If(w13 >= 0, "0" & Math.Abs(Decimal.Parse(w13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w13)).ToString("000000000000")) '12～17歳　処置有歯顎数
                    JISYFDW(132, OUTCNT) = If(w19 >= 0, "0" & Math.Abs(Decimal.Parse(w19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w19)).ToString("000000000000")) '12～17歳　乳歯処置者数
                    JISYFDW(133, OUTCNT) = If(w25 >= 0, "0" & Math.Abs(Decimal.Parse(w25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w25)).ToString("000000000000")) '12～17歳　永久歯処置者数_Ⅲ度未満
                    JISYFDW(134, OUTCNT) = If(w31 >= 0, "0" & Math.Abs(Decimal.Parse(w31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w31)).ToString("000000000000")) '12～17歳　永久歯処置者数_Ⅲ度以上
                    JISYFDW(135, OUTCNT) = If(w37 >= 0, "0" & Math.Abs(Decimal.Parse(w37)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w37)).ToString("000000000000")) '12～17歳　永久歯喪失者数
                    JISYFDW(136, OUTCNT) = If(w43 >= 0, "0" & Math.Abs(Decimal.Parse(w43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w43)).ToString("000000000000")) '12～17歳　Ⅲ度未満処置人数
                    JISYFDW(137, OUTCNT) = If(w49 >= 0, "0" & Math.Abs(Decimal.Parse(w49 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w49 * 100000)).ToString("000000000000")) '12～17歳　Ⅲ度未満処置頻度
                    JISYFDW(138, OUTCNT) = If(w55 >= 0, "0" & Math.Abs(Decimal.Parse(w55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w55)).ToString("000000000000")) '12～17歳　Ⅲ度以上処置人数
                    JISYFDW(139, OUTCNT) = If(w61 >= 0, "0" & Math.Abs(Decimal.Parse(w61)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w61)).ToString("000000000000")) '12～17歳　Ⅲ度以上処置頻度
                End While
            End If
        Catch ex As Exception
            ' Any failure from the queries, conversions or formatting is rethrown with the method
            ' name prefixed and the original kept as InnerException. Columns already written stay
            ' in JISYFDW, and since OUTCNT moves before the writes, the column being built when
            ' the failure happened may be only partly filled.
            Throw New Exception("DJOY07011F01 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. READ2 is disposed before READ1, and either may
            ' still be Nothing if the failure came early.
            If READ2 IsNot Nothing Then READ2.Dispose()
            If READ1 IsNot Nothing Then READ1.Dispose()
        End Try
        ' Reached only when the Try finished without an exception, including the case of zero base
        ' rows.
        DJOY07011F01 = True
    End Function

End Class
