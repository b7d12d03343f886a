' Builds fixed-width output records from rows of JISY09F21B whose DIV is 16, selected by a year
' range and a prefecture code, and optionally by one insurer code. Each row must also pass checks
' against 保険者マスタ and 報告マスタ. For each such row, a second query fetches the six rows with DIV 17 to
' 22 for the same year, prefecture and insurer. Their values pass through a 61-slot string array
' and then named locals. The row's own values and the six sections' values are then formatted into
' one new column of the class-level array JISYFDW, and OUTCNT counts the columns. Neither is reset
' here, so each call appends after whatever the count already was.
Partial Public Class FPDCLASSjH30

    '************************************************************************************************
    '*　機能：上下水道現況調査結果表（統括表）（下水道事業）（単独） のデータを作成する             *
    '*　関数名: DJOY08021FZ03／Function１                                                           *
    '*　戻り値:  FALSE--->失敗　True--->成功                                                        *
    '*　引数　：g開始年度   --->調査年度                                                            *
    '*　　　　　g終了年度   --->調査年度                                                            *
    '*　　　　　gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ --->都道府県コード                                                      *
    '*　　　　　gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ   --->保険者コード                                                      *
    '*  備考                                                                                      *
    '*  作成：2014.1.1                                                                            *
    '*  更新：2014.1.1                                                                            *
    '************************************************************************************************
    Public Function DJOY08021FZ03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' sqlstr holds the outer query and is built once. sqlstr2 is rebuilt for every outer row,
        ' because it embeds that row's year, prefecture and insurer.
        Dim sqlstr As String
        Dim sqlstr2 As String
        ' Holds the outer row's year value parsed as a date. It is formatted back to text only to
        ' key the inner query.
        Dim tmpDate As Date
        ' Naming scheme for these locals: in w項目_0sJJ, s is the section from 0 to 5 (t1 to t6) and
        ' JJ is the last two digits of the J column. For example, w項目_0314 holds t4.J0014 and
        ' w項目_0501 holds t6.J0001.
        Dim w項目_0001 As String
        Dim w項目_0011 As String
        Dim w項目_0012 As String
        Dim w項目_0013 As String
        Dim w項目_0014 As String
        Dim w項目_0015 As String
        Dim w項目_0016 As String
        Dim w項目_0017 As String
        Dim w項目_0018 As String
        Dim w項目_0019 As String
        Dim w項目_0101 As String
        Dim w項目_0111 As String
        Dim w項目_0112 As String
        Dim w項目_0113 As String
        Dim w項目_0114 As String
        Dim w項目_0115 As String
        Dim w項目_0116 As String
        Dim w項目_0117 As String
        Dim w項目_0118 As String
        Dim w項目_0119 As String
        Dim w項目_0201 As String
        Dim w項目_0211 As String
        Dim w項目_0212 As String
        Dim w項目_0213 As String
        Dim w項目_0214 As String
        Dim w項目_0215 As String
        Dim w項目_0216 As String
        Dim w項目_0217 As String
        Dim w項目_0218 As String
        Dim w項目_0219 As String
        Dim w項目_0301 As String
        Dim w項目_0311 As String
        Dim w項目_0312 As String
        Dim w項目_0313 As String
        Dim w項目_0314 As String
        Dim w項目_0315 As String
        Dim w項目_0316 As String
        Dim w項目_0317 As String
        Dim w項目_0318 As String
        Dim w項目_0319 As String
        Dim w項目_0401 As String
        Dim w項目_0411 As String
        Dim w項目_0412 As String
        Dim w項目_0413 As String
        Dim w項目_0414 As String
        Dim w項目_0415 As String
        Dim w項目_0416 As String
        Dim w項目_0417 As String
        Dim w項目_0418 As String
        Dim w項目_0419 As String
        Dim w項目_0501 As String
        Dim w項目_0511 As String
        Dim w項目_0512 As String
        Dim w項目_0513 As String
        Dim w項目_0514 As String
        Dim w項目_0515 As String
        Dim w項目_0516 As String
        Dim w項目_0517 As String
        Dim w項目_0518 As String
        Dim w項目_0519 As String


        ' The outer reader stays open for the whole loop. The inner reader DR2 is created once per
        ' outer row while DR is still open.
        Dim DR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim DR2 As System.Data.Odbc.OdbcDataReader = Nothing




        '文字列バッファクリア
        sqlstr = ""
        sqlstr2 = ""

        ' The outer query returns the summary row's keys plus J0001 and J0011 to J0019. J0001 is
        ' used as padded text at JISYFDW row 47, and J0011 to J0019 become signed amounts at rows
        ' 77 to 85.
        sqlstr = "Select "

        sqlstr = sqlstr & " tb1.NENDO As tb1_NENDO"
        sqlstr = sqlstr & ", tb1.TCD As tb1_TCD"
        sqlstr = sqlstr & ", tb1.HCD As tb1_HCD"
        sqlstr = sqlstr & ", tb1.J0001 As tb1_J0001"
        sqlstr = sqlstr & ", tb1.J0011 As tb1_J0011"
        sqlstr = sqlstr & ", tb1.J0012 As tb1_J0012"
        sqlstr = sqlstr & ", tb1.J0013 As tb1_J0013"
        sqlstr = sqlstr & ", tb1.J0014 As tb1_J0014"
        sqlstr = sqlstr & ", tb1.J0015 As tb1_J0015"
        sqlstr = sqlstr & ", tb1.J0016 As tb1_J0016"
        sqlstr = sqlstr & ", tb1.J0017 As tb1_J0017"
        sqlstr = sqlstr & ", tb1.J0018 As tb1_J0018"
        sqlstr = sqlstr & ", tb1.J0019 As tb1_J0019"
        sqlstr = sqlstr & ", tb1.NENDO  As tb1_NENDO "
        sqlstr = sqlstr & ", tb1.TCD  As tb1_TCD "
        sqlstr = sqlstr & ", tb1.HCD  As tb1_HCD "
        sqlstr = sqlstr & " from JISY09F21B As tb1 "

        ' An empty insurer code selects every qualifying insurer of the prefecture. Any other
        ' value restricts the query to that one insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years are quoted with single quotes doubled. The prefecture code goes through
            ' Val, so "13" gives 13, leading zeros are dropped, and text with no leading digits
            ' gives 0. Codes 901 to 914 are excluded as text, and a row needs a 保険者マスタ match and a
            ' 報告マスタ J_FPD of 1.
            sqlstr = sqlstr _
                & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & "  and   tb1.DIV=16" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                & "   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This branch is the same as the one above plus an insurer filter. Val turns an
            ' insurer code such as "013" into 13 before it is inlined.
            sqlstr = sqlstr _
                & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
                & "   and   tb1.DIV=16" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                & "   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result stays False until the normal path reaches EndSub. Any exception in the Try is
        ' rethrown, so callers get an exception rather than a False return. Columns already added
        ' to JISYFDW before the failure remain, and so does the higher OUTCNT.
        DJOY08021FZ03 = False

        Try

            ' Runs the outer query through dbj.ExecuteSql2. The returned reader is disposed in the
            ' Finally block.
            DR = dbj.ExecuteSql2(sqlstr)

            With DR

                ' With no matching rows the loop is skipped. The function still returns True and
                ' adds nothing to JISYFDW or OUTCNT.
                If (.HasRows) Then

                    ' Each outer row produces exactly one new JISYFDW column, whether or not its
                    ' six section rows are found.
                    While (.Read())

                        ' CDate parses the year column in the current culture. A value that cannot
                        ' be read as a date throws, and the exception is wrapped by the Catch
                        ' below.
                        tmpDate = CDate(DR("tb1_NENDO"))


                        '文字列バッファクリア
                        sqlstr2 = ""

                        'SQL文生成
                        sqlstr2 = sqlstr2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                        ' The same table is joined to itself six times, once per section. All six
                        ' rows must exist for the year, prefecture and insurer. If any one is
                        ' missing, the result is empty, HasRows is False, and every slot of s
                        ' keeps its start value.
                        sqlstr2 = sqlstr2 & " FROM JISY09F21B As t1,JISY09F21B As t2,JISY09F21B As t3,JISY09F21B As t4,JISY09F21B As t5,JISY09F21B As t6"
                        ' The last clause pins t1 to the outer row. The year is written as
                        ' yyyy/MM/dd, where "/" in a .NET custom format becomes the current
                        ' culture's date separator. TCD and HCD are inlined exactly as the outer
                        ' reader returned them.
                        sqlstr2 = sqlstr2 & " WHERE t1.NENDO = t2.NENDO " _
                                        & "AND t1.TCD   = t2.TCD " _
                                        & "AND t1.HCD   = t2.HCD " _
                                        & "AND t1.NENDO = t3.NENDO " _
                                        & "AND t1.TCD   = t3.TCD " _
                                        & "AND t1.HCD   = t3.HCD " _
                                        & "AND t1.NENDO = t4.NENDO " _
                                        & "AND t1.TCD   = t4.TCD " _
                                        & "AND t1.HCD   = t4.HCD " _
                                        & "AND t1.NENDO = t5.NENDO " _
                                        & "AND t1.TCD   = t5.TCD " _
                                        & "AND t1.HCD   = t5.HCD " _
                                        & "AND t1.NENDO = t6.NENDO " _
                                        & "AND t1.TCD   = t6.TCD " _
                                        & "AND t1.HCD   = t6.HCD " _
                                        & "AND  t1.NENDO='" & tmpDate.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & DR("tb1_TCD") & " AND t1.HCD=" & DR("tb1_HCD")
                        ' The sums make t1 to t6 match DIV 17, 18, 19, 20, 21 and 22, one above
                        ' the summary row's DIV of 16.
                        sqlstr2 = sqlstr2 & " AND t1.DIV=01+16 AND t2.DIV=02+16 AND t3.DIV=03+16 AND t4.DIV=04+16 AND t5.DIV=05+16 AND t6.DIV=06+16"

                        'SQL実行
                        If DR2 IsNot Nothing Then DR2.Dispose()
                        ' The previous row's inner reader is disposed just above, before this
                        ' variable is overwritten. The last one is disposed in Finally.
                        DR2 = dbj.ExecuteSql2(sqlstr2)

                        ' The array has 61 slots (0 to 60), but only 0 to 59 are filled. Section
                        ' t1 to t6 takes ten slots each: t1 uses 0 to 9, t2 uses 10 to 19, and so
                        ' on. In each group the J0001 name comes first and J0011 to J0019 follow.
                        ' For example, t3_J0014 lands in s(24). A NULL column, or an empty join,
                        ' leaves its slot at the start value ("0" for an amount).
                        Dim s() As String = New String(60) {}
                        ' The list has every slot except the name slots (0, 10, 20 and so on) and
                        ' the J0017 slots (7, 17, 27, 37, 47, 57). Those twelve slots start as
                        ' Nothing unless the query fills them.
                        For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                            s(k) = "0"
                        Next


                        '該当データあり
                        If (DR2.HasRows AndAlso DR2.Read()) Then


                            '該当データを変数へ
                            If (Not IsDBNull(DR2("t1_J0001"))) Then s(0) = DR2("t1_J0001")
                            If (Not IsDBNull(DR2("t1_J0011"))) Then s(1) = DR2("t1_J0011")
                            If (Not IsDBNull(DR2("t1_J0012"))) Then s(2) = DR2("t1_J0012")
                            If (Not IsDBNull(DR2("t1_J0013"))) Then s(3) = DR2("t1_J0013")
                            If (Not IsDBNull(DR2("t1_J0014"))) Then s(4) = DR2("t1_J0014")
                            If (Not IsDBNull(DR2("t1_J0015"))) Then s(5) = DR2("t1_J0015")
                            If (Not IsDBNull(DR2("t1_J0016"))) Then s(6) = DR2("t1_J0016")
                            If (Not IsDBNull(DR2("t1_J0017"))) Then s(7) = DR2("t1_J0017")
                            If (Not IsDBNull(DR2("t1_J0018"))) Then s(8) = DR2("t1_J0018")
                            If (Not IsDBNull(DR2("t1_J0019"))) Then s(9) = DR2("t1_J0019")
                            If (Not IsDBNull(DR2("t2_J0001"))) Then s(10) = DR2("t2_J0001")
                            If (Not IsDBNull(DR2("t2_J0011"))) Then s(11) = DR2("t2_J0011")
                            If (Not IsDBNull(DR2("t2_J0012"))) Then s(12) = DR2("t2_J0012")
                            If (Not IsDBNull(DR2("t2_J0013"))) Then s(13) = DR2("t2_J0013")
                            If (Not IsDBNull(DR2("t2_J0014"))) Then s(14) = DR2("t2_J0014")
                            If (Not IsDBNull(DR2("t2_J0015"))) Then s(15) = DR2("t2_J0015")
                            If (Not IsDBNull(DR2("t2_J0016"))) Then s(16) = DR2("t2_J0016")
                            If (Not IsDBNull(DR2("t2_J0017"))) Then s(17) = DR2("t2_J0017")
                            If (Not IsDBNull(DR2("t2_J0018"))) Then s(18) = DR2("t2_J0018")
                            If (Not IsDBNull(DR2("t2_J0019"))) Then s(19) = DR2("t2_J0019")
                            If (Not IsDBNull(DR2("t3_J0001"))) Then s(20) = DR2("t3_J0001")
                            If (Not IsDBNull(DR2("t3_J0011"))) Then s(21) = DR2("t3_J0011")
                            If (Not IsDBNull(DR2("t3_J0012"))) Then s(22) = DR2("t3_J0012")
                            If (Not IsDBNull(DR2("t3_J0013"))) Then s(23) = DR2("t3_J0013")
                            If (Not IsDBNull(DR2("t3_J0014"))) Then s(24) = DR2("t3_J0014")
                            If (Not IsDBNull(DR2("t3_J0015"))) Then s(25) = DR2("t3_J0015")
                            If (Not IsDBNull(DR2("t3_J0016"))) Then s(26) = DR2("t3_J0016")
                            If (Not IsDBNull(DR2("t3_J0017"))) Then s(27) = DR2("t3_J0017")
                            If (Not IsDBNull(DR2("t3_J0018"))) Then s(28) = DR2("t3_J0018")
                            If (Not IsDBNull(DR2("t3_J0019"))) Then s(29) = DR2("t3_J0019")
                            If (Not IsDBNull(DR2("t4_J0001"))) Then s(30) = DR2("t4_J0001")
                            If (Not IsDBNull(DR2("t4_J0011"))) Then s(31) = DR2("t4_J0011")
                            If (Not IsDBNull(DR2("t4_J0012"))) Then s(32) = DR2("t4_J0012")
                            If (Not IsDBNull(DR2("t4_J0013"))) Then s(33) = DR2("t4_J0013")
                            If (Not IsDBNull(DR2("t4_J0014"))) Then s(34) = DR2("t4_J0014")
                            If (Not IsDBNull(DR2("t4_J0015"))) Then s(35) = DR2("t4_J0015")
                            If (Not IsDBNull(DR2("t4_J0016"))) Then s(36) = DR2("t4_J0016")
                            If (Not IsDBNull(DR2("t4_J0017"))) Then s(37) = DR2("t4_J0017")
                            If (Not IsDBNull(DR2("t4_J0018"))) Then s(38) = DR2("t4_J0018")
                            If (Not IsDBNull(DR2("t4_J0019"))) Then s(39) = DR2("t4_J0019")
                            If (Not IsDBNull(DR2("t5_J0001"))) Then s(40) = DR2("t5_J0001")
                            If (Not IsDBNull(DR2("t5_J0011"))) Then s(41) = DR2("t5_J0011")
                            If (Not IsDBNull(DR2("t5_J0012"))) Then s(42) = DR2("t5_J0012")
                            If (Not IsDBNull(DR2("t5_J0013"))) Then s(43) = DR2("t5_J0013")
                            If (Not IsDBNull(DR2("t5_J0014"))) Then s(44) = DR2("t5_J0014")
                            If (Not IsDBNull(DR2("t5_J0015"))) Then s(45) = DR2("t5_J0015")
                            If (Not IsDBNull(DR2("t5_J0016"))) Then s(46) = DR2("t5_J0016")
                            If (Not IsDBNull(DR2("t5_J0017"))) Then s(47) = DR2("t5_J0017")
                            If (Not IsDBNull(DR2("t5_J0018"))) Then s(48) = DR2("t5_J0018")
                            If (Not IsDBNull(DR2("t5_J0019"))) Then s(49) = DR2("t5_J0019")
                            If (Not IsDBNull(DR2("t6_J0001"))) Then s(50) = DR2("t6_J0001")
                            If (Not IsDBNull(DR2("t6_J0011"))) Then s(51) = DR2("t6_J0011")
                            If (Not IsDBNull(DR2("t6_J0012"))) Then s(52) = DR2("t6_J0012")
                            If (Not IsDBNull(DR2("t6_J0013"))) Then s(53) = DR2("t6_J0013")
                            If (Not IsDBNull(DR2("t6_J0014"))) Then s(54) = DR2("t6_J0014")
                            If (Not IsDBNull(DR2("t6_J0015"))) Then s(55) = DR2("t6_J0015")
                            If (Not IsDBNull(DR2("t6_J0016"))) Then s(56) = DR2("t6_J0016")
                            If (Not IsDBNull(DR2("t6_J0017"))) Then s(57) = DR2("t6_J0017")
                            If (Not IsDBNull(DR2("t6_J0018"))) Then s(58) = DR2("t6_J0018")
                            If (Not IsDBNull(DR2("t6_J0019"))) Then s(59) = DR2("t6_J0019")

                        End If

                        ' Copies each slot into its named local: a section's J0001 goes from slot
                        ' (section−1)×10, and J00nn from slot (section−1)×10 + nn − 10. For
                        ' example, t5's J0013 goes from s(43) into w項目_0413.
                        w項目_0001 = s(0)
                        w項目_0101 = s(10)
                        w項目_0201 = s(20)
                        w項目_0301 = s(30)
                        w項目_0401 = s(40)
                        w項目_0501 = s(50)
                        w項目_0011 = s(1)
                        w項目_0111 = s(11)
                        w項目_0211 = s(21)
                        w項目_0311 = s(31)
                        w項目_0411 = s(41)
                        w項目_0511 = s(51)
                        w項目_0012 = s(2)
                        w項目_0112 = s(12)
                        w項目_0212 = s(22)
                        w項目_0312 = s(32)
                        w項目_0412 = s(42)
                        w項目_0512 = s(52)
                        w項目_0013 = s(3)
                        w項目_0113 = s(13)
                        w項目_0213 = s(23)
                        w項目_0313 = s(33)
                        w項目_0413 = s(43)
                        w項目_0513 = s(53)
                        w項目_0014 = s(4)
                        w項目_0114 = s(14)
                        w項目_0214 = s(24)
                        w項目_0314 = s(34)
                        w項目_0414 = s(44)
                        w項目_0514 = s(54)
                        w項目_0015 = s(5)
                        w項目_0115 = s(15)
                        w項目_0215 = s(25)
                        w項目_0315 = s(35)
                        w項目_0415 = s(45)
                        w項目_0515 = s(55)
                        w項目_0016 = s(6)
                        w項目_0116 = s(16)
                        w項目_0216 = s(26)
                        w項目_0316 = s(36)
                        w項目_0416 = s(46)
                        w項目_0516 = s(56)
                        w項目_0017 = s(7)
                        w項目_0117 = s(17)
                        w項目_0217 = s(27)
                        w項目_0317 = s(37)
                        w項目_0417 = s(47)
                        w項目_0517 = s(57)
                        w項目_0018 = s(8)
                        w項目_0118 = s(18)
                        w項目_0218 = s(28)
                        w項目_0318 = s(38)
                        w項目_0418 = s(48)
                        w項目_0518 = s(58)
                        w項目_0019 = s(9)
                        w項目_0119 = s(19)
                        w項目_0219 = s(29)
                        w項目_0319 = s(39)
                        w項目_0419 = s(49)
                        w項目_0519 = s(59)


                        '出力データ数設定
                        OUTCNT = OUTCNT + 1

                        ' OUTCNT is incremented just above, so this record goes into column OUTCNT
                        ' after the increment. ReDim Preserve can only change the last dimension,
                        ' so the first bound must stay 200 wherever JISYFDW is resized.
                        ReDim Preserve JISYFDW(200, OUTCNT)
                        '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
                        '２０１０年度の修正
                        JISYFDW(0, OUTCNT) = Date.Parse(DR("tb1_NENDO")).ToString("yy")                                          '01.年度
                        ' Val and the "00" format give a two-digit prefecture code, so 5 becomes
                        ' "05". A code of 100 or more stays three digits.
                        JISYFDW(1, OUTCNT) = Val(DR("tb1_TCD")).ToString("00")                                                       '02.都道府県コード
                        ' The insurer code is zero-padded to three digits, so 7 becomes "007" and
                        ' 123 stays "123".
                        JISYFDW(2, OUTCNT) = Val(DR("tb1_HCD")).ToString("000")                                                     '03.保険者コード
                        ' Every record made here carries the same form code, "03".
                        JISYFDW(3, OUTCNT) = "03"                                                                                          '04.帳票識別コード
                        ' The creation date is today's date as six characters, year, month and
                        ' day, taken when each record is written.
                        JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")  '05.作成年月日
                        ' Looks up the DIV column of 保険者マスタ for this insurer and prefecture
                        ' through Refer2. Val turns the returned value into a number, and the "0"
                        ' format writes it with no leading zeros.
                        JISYFDW(5, OUTCNT) = CStr(Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR("tb1_HCD") & " and TCD=" & DR("tb1_TCD"))).ToString("0"))          '06.区域区分
                        ' Row 6 is filled with 84 spaces. Rows 7 to 46 and 54 to 76 are not set by
                        ' this function.
                        JISYFDW(6, OUTCNT) = Space(84)                                                                                     '07.空白項目
                        ' The main row's J0001 is padded with spaces until modString.LenB reports
                        ' 10. If LenB gives 6, four spaces are added. Text already at 10 or more
                        ' is kept as is, not cut.
                        JISYFDW(47, OUTCNT) = CStr(If(modString.LenB(DR("tb1_J0001")) < 10, DR("tb1_J0001") & Space(10 - modString.LenB(DR("tb1_J0001"))), DR("tb1_J0001")))                                               '68.団体名
                        ' Each amount becomes 13 characters: a sign character ("0" for zero or
                        ' more, "-" for negative) followed by the absolute value padded to 12
                        ' digits. For example, 1234 gives "0000000001234" and −56 gives
                        ' "-000000000056". The format has no decimal point, so any fraction is
                        ' rounded to a whole number.
                        JISYFDW(77, OUTCNT) = CStr(If(DR("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0011"))).ToString("000000000000")))              '01.計画対象区域内人口
                        JISYFDW(78, OUTCNT) = CStr(If(DR("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0012"))).ToString("000000000000")))              '02.処理区域内人口
                        JISYFDW(79, OUTCNT) = CStr(If(DR("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0013"))).ToString("000000000000")))              '03.処理区域内人口普及率
                        JISYFDW(80, OUTCNT) = CStr(If(DR("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0014"))).ToString("000000000000")))              '04.非水洗化人口
                        JISYFDW(81, OUTCNT) = CStr(If(DR("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0015"))).ToString("000000000000")))              '05.水洗化率
                        JISYFDW(82, OUTCNT) = CStr(If(DR("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0016"))).ToString("000000000000")))              '06.人口集中地区人口　　
                        ' J0017 is scaled by 100000 before formatting, which keeps five decimal
                        ' places as whole digits. For example, 1234.5 becomes 123450000 and is
                        ' written as "0000123450000".
                        JISYFDW(83, OUTCNT) = CStr(If(DR("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0017") * 100000)).ToString("000000000000")))              '07.人口集中地区人口密度（人／k㎡）
                        JISYFDW(84, OUTCNT) = CStr(If(DR("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0018"))).ToString("000000000000")))              '09.日平均処理水量（１日最大）　
                        JISYFDW(85, OUTCNT) = CStr(If(DR("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0019"))).ToString("000000000000")))              '10.日平均処理水量（年間） 
                        ' The six section names go to rows 48 to 53 (t1 to t6), after the main
                        ' row's name at row 47. They are padded the same way.
                        JISYFDW(48, OUTCNT) = CStr(If(modString.LenB(w項目_0001) < 10, w項目_0001 & Space(10 - modString.LenB(w項目_0001)), w項目_0001))                                               '68.団体名
                        ' A section amount left unset (a NULL column, or no joined section row)
                        ' is "0" and is written as zero. Decimal.Parse reads the text in the
                        ' current culture.
                        JISYFDW(86, OUTCNT) = CStr(If(w項目_0011 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0011)).ToString("000000000000")))              '01.計画対象区域内人口
                        ' Section amounts fill rows 86 to 139, nine rows per section, in the order
                        ' J0011 to J0019. Section n starts at 86 + 9×(n−1), so t3's J0014 lands at
                        ' 104 + 3 = 107.
                        JISYFDW(87, OUTCNT) = CStr(If(w項目_0012 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0012)).ToString("000000000000")))              '02.処理区域内人口
                        JISYFDW(88, OUTCNT) = CStr(If(w項目_0013 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0013)).ToString("000000000000")))              '03.処理区域内人口普及率
                        JISYFDW(89, OUTCNT) = CStr(If(w項目_0014 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0014)).ToString("000000000000")))              '04.非水洗化人口
                        JISYFDW(90, OUTCNT) = CStr(If(w項目_0015 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0015)).ToString("000000000000")))              '05.水洗化率
                        JISYFDW(91, OUTCNT) = CStr(If(w項目_0016 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0016)).ToString("000000000000")))              '06.人口集中地区人口　　
                        ' Uses the same ×100000 scaling as the main row's J0017 at row 83, so the
                        ' two densities are formatted alike.
                        JISYFDW(92, OUTCNT) = CStr(If(w項目_0017 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0017 * 100000)).ToString("000000000000")))              '07.人口集中地区人口密度（人／k㎡）
                        JISYFDW(93, OUTCNT) = CStr(If(w項目_0018 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0018)).ToString("000000000000")))              '09.日平均処理水量（１日最大）　
                        JISYFDW(94, OUTCNT) = CStr(If(w項目_0019 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0019)).ToString("000000000000")))              '10.日平均処理水量（年間） 
                        ' Section 2 (t2) begins here: its name goes to row 49 and its amounts to
                        ' rows 95 to 103.
                        JISYFDW(49, OUTCNT) = CStr(If(modString.LenB(w項目_0101) < 10, w項目_0101 & Space(10 - modString.LenB(w項目_0101)), w項目_0101))                                               '68.団体名
                        JISYFDW(95, OUTCNT) = CStr(If(w項目_0111 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0111)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0111)).ToString("000000000000")))              '01.計画対象区域内人口
                        JISYFDW(96, OUTCNT) = CStr(If(w項目_0112 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0112)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0112)).ToString("000000000000")))              '02.処理区域内人口
                        JISYFDW(97, OUTCNT) = CStr(If(w項目_0113 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0113)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0113)).ToString("000000000000")))              '03.処理区域内人口普及率
                        JISYFDW(98, OUTCNT) = CStr(If(w項目_0114 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0114)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0114)).ToString("000000000000")))              '04.非水洗化人口
                        JISYFDW(99, OUTCNT) = CStr(If(w項目_0115 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0115)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0115)).ToString("000000000000")))              '05.水洗化率
                        JISYFDW(100, OUTCNT) = CStr(If(w項目_0116 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0116)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0116)).ToString("000000000000")))              '06.人口集中地区人口　　
                        JISYFDW(101, OUTCNT) = CStr(If(w項目_0117 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0117 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0117 * 100000)).ToString("000000000000")))              '07.人口集中地区人口密度（人／k㎡）
                        JISYFDW(102, OUTCNT) = CStr(If(w項目_0118 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0118)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0118)).ToString("000000000000")))              '09.日平均処理水量（１日最大）　
                        JISYFDW(103, OUTCNT) = CStr(If(w項目_0119 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0119)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0119)).ToString("000000000000")))              '10.日平均処理水量（年間） 
                        ' Section 3 (t3) has its name at row 50 and its amounts at rows 104 to
                        ' 112.
                        JISYFDW(50, OUTCNT) = CStr(If(modString.LenB(w項目_0201) < 10, w項目_0201 & Space(10 - modString.LenB(w項目_0201)), w項目_0201))                                               '68.団体名
                        JISYFDW(104, OUTCNT) = CStr(If(w項目_0211 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0211)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0211)).ToString("000000000000")))              '01.計画対象区域内人口
                        JISYFDW(105, OUTCNT) = CStr(If(w項目_0212 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0212)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0212)).ToString("000000000000")))              '02.処理区域内人口
                        JISYFDW(106, OUTCNT) = CStr(If(w項目_0213 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0213)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0213)).ToString("000000000000")))              '03.処理区域内人口普及率
                        JISYFDW(107, OUTCNT) = CStr(If(w項目_0214 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0214)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0214)).ToString("000000000000")))              '04.非水洗化人口
                        JISYFDW(108, OUTCNT) = CStr(If(w項目_0215 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0215)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0215)).ToString("000000000000")))              '05.水洗化率
                        JISYFDW(109, OUTCNT) = CStr(If(w項目_0216 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0216)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0216)).ToString("000000000000")))              '06.人口集中地区人口　　
                        JISYFDW(110, OUTCNT) = CStr(If(w項目_0217 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0217 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0217 * 100000)).ToString("000000000000")))              '07.人口集中地区人口密度（人／k㎡）
                        JISYFDW(111, OUTCNT) = CStr(If(w項目_0218 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0218)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0218)).ToString("000000000000")))              '09.日平均処理水量（１日最大）　
                        JISYFDW(112, OUTCNT) = CStr(If(w項目_0219 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0219)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0219)).ToString("000000000000")))              '10.日平均処理水量（年間） 
                        ' Section 4 (t4) has its name at row 51 and its amounts at rows 113 to
                        ' 121.
                        JISYFDW(51, OUTCNT) = CStr(If(modString.LenB(w項目_0301) < 10, w項目_0301 & Space(10 - modString.LenB(w項目_0301)), w項目_0301))                                               '68.団体名
                        JISYFDW(113, OUTCNT) = CStr(If(w項目_0311 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0311)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0311)).ToString("000000000000")))              '01.計画対象区域内人口
                        JISYFDW(114, OUTCNT) = CStr(If(w項目_0312 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0312)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0312)).ToString("000000000000")))              '02.処理区域内人口
                        JISYFDW(115, OUTCNT) = CStr(If(w項目_0313 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0313)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0313)).ToString("000000000000")))              '03.処理区域内人口普及率
                        JISYFDW(116, OUTCNT) = CStr(If(w項目_0314 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0314)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0314)).ToString("000000000000")))              '04.非水洗化人口
                        JISYFDW(117, OUTCNT) = CStr(If(w項目_0315 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0315)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0315)).ToString("000000000000")))              '05.水洗化率
                        JISYFDW(118, OUTCNT) = CStr(If(w項目_0316 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0316)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0316)).ToString("000000000000")))              '06.人口集中地区人口　　
                        JISYFDW(119, OUTCNT) = CStr(If(w項目_0317 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0317 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0317 * 100000)).ToString("000000000000")))              '07.人口集中地区人口密度（人／k㎡）
                        JISYFDW(120, OUTCNT) = CStr(If(w項目_0318 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0318)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0318)).ToString("000000000000")))              '09.日平均処理水量（１日最大）　
                        JISYFDW(121, OUTCNT) = CStr(If(w項目_0319 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0319)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0319)).ToString("000000000000")))              '10.日平均処理水量（年間） 
                        ' Section 5 (t5) has its name at row 52 and its amounts at rows 122 to
                        ' 130.
                        JISYFDW(52, OUTCNT) = CStr(If(modString.LenB(w項目_0401) < 10, w項目_0401 & Space(10 - modString.LenB(w項目_0401)), w項目_0401))                                               '68.団体名
                        JISYFDW(122, OUTCNT) = CStr(If(w項目_0411 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0411)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0411)).ToString("000000000000")))              '01.計画対象区域内人口
                        JISYFDW(123, OUTCNT) = CStr(If(w項目_0412 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0412)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0412)).ToString("000000000000")))              '02.処理区域内人口
                        JISYFDW(124, OUTCNT) = CStr(If(w項目_0413 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0413)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0413)).ToString("000000000000")))              '03.処理区域内人口普及率
                        JISYFDW(125, OUTCNT) = CStr(If(w項目_0414 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0414)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0414)).ToString("000000000000")))              '04.非水洗化人口
                        JISYFDW(126, OUTCNT) = CStr(If(w項目_0415 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0415)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0415)).ToString("000000000000")))              '05.水洗化率
                        JISYFDW(127, OUTCNT) = CStr(If(w項目_0416 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0416)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0416)).ToString("000000000000")))              '06.人口集中地区人口　　
                        JISYFDW(128, OUTCNT) = CStr(If(w項目_0417 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0417 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0417 * 100000)).ToString("000000000000")))              '07.人口集中地区人口密度（人／k㎡）
                        JISYFDW(129, OUTCNT) = CStr(If(w項目_0418 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0418)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0418)).ToString("000000000000")))              '09.日平均処理水量（１日最大）　
                        JISYFDW(130, OUTCNT) = CStr(If(w項目_0419 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0419)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0419)).ToString("000000000000")))              '10.日平均処理水量（年間） 
                        ' Section 6 (t6) has its name at row 53 and its amounts at rows 131 to
                        ' 139, the last row this function writes.
                        JISYFDW(53, OUTCNT) = CStr(If(modString.LenB(w項目_0501) < 10, w項目_0501 & Space(10 - modString.LenB(w項目_0501)), w項目_0501))                                               '68.団体名
                        JISYFDW(131, OUTCNT) = CStr(If(w項目_0511 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0511)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0511)).ToString("000000000000")))              '01.計画対象区域内人口
                        JISYFDW(132, OUTCNT) = CStr(If(w項目_0512 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0512)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0512)).ToString("000000000000")))              '02.処理区域内人口
                        JISYFDW(133, OUTCNT) = CStr(If(w項目_0513 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0513)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0513)).ToString("000000000000")))              '03.処理区域内人口普及率
                        JISYFDW(134, OUTCNT) = CStr(If(w項目_0514 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0514)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0514)).ToString("000000000000")))              '04.非水洗化人口
                        JISYFDW(135, OUTCNT) = CStr(If(w項目_0515 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0515)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0515)).ToString("000000000000")))              '05.水洗化率
                        JISYFDW(136, OUTCNT) = CStr(If(w項目_0516 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0516)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0516)).ToString("000000000000")))              '06.人口集中地区人口　　
                        JISYFDW(137, OUTCNT) = CStr(If(w項目_0517 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0517 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0517 * 100000)).ToString("000000000000")))              '07.人口集中地区人口密度（人／k㎡）
                        JISYFDW(138, OUTCNT) = CStr(If(w項目_0518 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0518)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0518)).ToString("000000000000")))              '09.日平均処理水量（１日最大）　
                        JISYFDW(139, OUTCNT) = CStr(If(w項目_0519 >= 0, "0" & Math.Abs(Decimal.Parse(w項目_0519)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w項目_0519)).ToString("000000000000")))              '10.日平均処理水量（年間） 


                    End While

                End If

            End With

            '終了処理
            GoTo EndSub

        Catch ex As Exception
            ' Prefixes the function name to the message and keeps the original exception as the
            ' inner exception. The Finally block still disposes both readers.
            Throw New Exception("DJOY08021FZ03 " + ex.Message, ex)

        Finally
            ' The inner reader is disposed before the outer one. Both checks allow for a failure
            ' before either reader was created.
            If DR2 IsNot Nothing Then DR2.Dispose()

            '後処理
            If DR IsNot Nothing Then
                DR.Dispose()
            End If

        End Try

' The GoTo from inside the Try reaches this label only after the Finally block has run, so both
' readers are already disposed here.
EndSub:

        ' This is reached only when every outer row has been written without an exception,
        ' including the case where no rows matched at all.
        DJOY08021FZ03 = True

    End Function

End Class
