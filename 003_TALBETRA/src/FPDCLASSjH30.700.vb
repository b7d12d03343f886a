' Builds type 04 records for each insurer and prefecture that has a DIV 17 row in JISY08F41A
' within a year range, and appends them as new columns of the shared array JISYFDW, counted by
' OUTCNT. For each row of the main query, two follow-up queries fetch the matching DIV 18 row of
' the same table and the row of JISY08F42A for the same NENDO, TCD and HCD. Each record combines
' all three sources. Numbers are written as a sign character plus 12 zero-padded digits, and names
' are space-padded to 10 bytes. The result is True once every row is appended. Any failure is
' rethrown with the method name added, and both readers are disposed either way.
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' The year bounds are compared as quoted text. The prefecture and insurer numbers go through
    ''' Val, so "013" selects 13 and text that does not begin with digits selects 0. An empty
    ''' insurer number selects every insurer of the prefecture that passes the other filters.
    ''' </summary>
    Function DJOY07045F04(ByVal g開始年度 As String, _
            ByVal g終了年度 As String, _
            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
            ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' reader1 walks the DIV 17 rows and stays open for the whole loop. reader2 is reused for
        ' both lookups of every row and is disposed before each reuse and again in Finally.
        Dim reader1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim reader2 As System.Data.Odbc.OdbcDataReader = Nothing
        ' SQLtxt1 is built once before the loop, while SQLtxt2 is rebuilt from empty for each of
        ' the two lookups per row.
        Dim SQLtxt1 As String = ""
        Dim SQLtxt2 As String = ""


        ' J0001 and J0011-J0019 of each selected row feed fields 47 and 77-85 of its record.
        ' NENDO, TCD and HCD give the key for both lookups and for the code fields 0-2.
        SQLtxt1 = "Select "
        SQLtxt1 = SQLtxt1 & " tb1.NENDO As tb1_NENDO"   '1
        SQLtxt1 = SQLtxt1 & ", tb1.TCD As tb1_TCD"                                          '1
        SQLtxt1 = SQLtxt1 & ", tb1.HCD As tb1_HCD"                                          '2
        SQLtxt1 = SQLtxt1 & ", tb1.J0001 As tb1_J0001"                                      '24
        SQLtxt1 = SQLtxt1 & ", tb1.J0011 As tb1_J0011"                                      '25
        SQLtxt1 = SQLtxt1 & ", tb1.J0012 As tb1_J0012"                                      '26
        SQLtxt1 = SQLtxt1 & ", tb1.J0013 As tb1_J0013"                                      '27
        SQLtxt1 = SQLtxt1 & ", tb1.J0014 As tb1_J0014"                                      '28
        SQLtxt1 = SQLtxt1 & ", tb1.J0015 As tb1_J0015"                                      '29
        SQLtxt1 = SQLtxt1 & ", tb1.J0016 As tb1_J0016"                                      '30
        SQLtxt1 = SQLtxt1 & ", tb1.J0017 As tb1_J0017"                                      '31
        SQLtxt1 = SQLtxt1 & ", tb1.J0018 As tb1_J0018"                                      '32
        SQLtxt1 = SQLtxt1 & ", tb1.J0019 As tb1_J0019"                                      '33
        SQLtxt1 = SQLtxt1 & ", tb1.NENDO  As tb1_NENDO "                                    '5
        SQLtxt1 = SQLtxt1 & ", tb1.TCD  As tb1_TCD "                                        '6
        SQLtxt1 = SQLtxt1 & ", tb1.HCD  As tb1_HCD "                                        '7
        SQLtxt1 = SQLtxt1 & " from JISY08F41A As tb1 "                                      '8
        ' Both branches share every condition except the HCD match, which is added only when an
        ' insurer number is given.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row is kept only if three conditions hold: its insurer exists in 保険者マスタ for the
            ' same prefecture, its 報告マスタ row has J_FPD equal to 1, and its HCD is none of 901
            ' through 914. When no 報告マスタ row matches, the subquery yields NULL, the comparison is
            ' not true, and the row is dropped. Single quotes in the year bounds are doubled so
            ' they stay inside the literals.
            SQLtxt1 = SQLtxt1 & " where " & _
                     " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
             "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & _
             "  and   tb1.DIV=17" & _
             " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
             " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" & _
             "   and   HCD=tb1.HCD)=1" & _
             " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " & _
                   "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " & _
                   "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Here HCD is also matched against Val of the insurer number, so "005" and "5" select
            ' the same insurer.
            SQLtxt1 = SQLtxt1 & " where " & _
                     " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
             "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & _
             "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & _
             "   and   tb1.DIV=17" & _
             " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
             " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" & _
             "   and   HCD=tb1.HCD)=1" & _
             " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " & _
                   "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " & _
                   "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The Catch rethrows, so a caller sees either True at the end or an exception, never this
        ' False.
        DJOY07045F04 = False
        Try
            reader1 = dbj.ExecuteSql2(SQLtxt1)
            '対象がない場合

            If reader1.HasRows Then
                ' An empty result skips the loop and appends nothing, and the method still returns
                ' True.
                Do While reader1.Read()
                    Dim WK日付 As Date
                    Dim WK総表事業所区分 As String
                    Dim WK日計表事業所区分 As String
                    Dim WK給付実績表事業所区分 As String
                    Dim WK返戻再審査事業所区分 As String
                    Dim WK過不足額事業所区分 As String
                    Dim WK総表1() As String
                    Dim WK総表2() As String
                    Dim WK過不足額0 As String
                    Dim WK過不足額1 As String
                    Dim WK過不足額2 As String
                    Dim WK過不足額3 As String
                    Dim WK過不足額4 As String
                    Dim WK返戻再審査0 As String
                    Dim WK返戻再審査1 As String
                    Dim WK返戻再審査2 As String
                    Dim WK返戻再審査3 As String
                    Dim WK返戻再審査4 As String
                    Dim WK返戻再審査5 As String
                    Dim WK返戻再審査6 As String
                    Dim WK返戻再審査7 As String

                    ' NENDO is converted to Date so both lookups can write it back as a yyyy/MM/dd
                    ' literal. A value that does not convert raises an exception, which the Catch
                    ' wraps.
                    WK日付 = reader1("tb1_NENDO")

                    SQLtxt2 = ""
                    ' The first lookup reads the DIV 18 row of the same table for the same year,
                    ' prefecture and insurer.
                    SQLtxt2 = SQLtxt2 & "SELECT" & _
                             " t1.J0001 As t1_J0001," & _
                             "t1.J0011 As t1_J0011," & _
                             "t1.J0012 As t1_J0012," & _
                             "t1.J0013 As t1_J0013," & _
                             "t1.J0014 As t1_J0014," & _
                             "t1.J0015 As t1_J0015," & _
                             "t1.J0016 As t1_J0016," & _
                             "t1.J0017 As t1_J0017," & _
                             "t1.J0018 As t1_J0018," & _
                             "t1.J0019 As t1_J0019"
                    SQLtxt2 = SQLtxt2 & " FROM JISY08F41A As t1"
                    ' TCD and HCD are inserted unquoted, exactly as the main row returned them.
                    SQLtxt2 = SQLtxt2 & " WHERE " & _
                             " t1.NENDO='" & WK日付.ToString("yyyy/MM/dd") & "'" & _
                             " AND t1.TCD=" & reader1("tb1_TCD") & _
                             " AND t1.HCD=" & reader1("tb1_HCD")
                    ' 1+17 evaluates to 18 in SQL.
                    SQLtxt2 = SQLtxt2 & " AND t1.DIV=1+17"
                    ' On the first row reader2 is still Nothing, so there is nothing to dispose.
                    If reader2 IsNot Nothing Then reader2.Dispose()
                    reader2 = dbj.ExecuteSql2(SQLtxt2)
                    ' ReDim(10) makes 11 slots, 0 through 10. Slots 0-9 are filled, and slot 10 is
                    ' never read.
                    ReDim WK総表1(10)
                    ' Slots 0 and 7 are not in this list and start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        WK総表1(k) = "0"
                    Next
                    ' Only the first returned row is read, and any further matching rows are
                    ' ignored.
                    If reader2.HasRows AndAlso reader2.Read() Then
                        ' Each column is copied only when it is not NULL, so a NULL leaves the
                        ' slot at its preset value.
                        If IsDBNull(reader2("t1_J0001")) = False Then
                            WK総表1(0) = reader2("t1_J0001")
                        End If
                        If IsDBNull(reader2("t1_J0011")) = False Then
                            WK総表1(1) = reader2("t1_J0011")
                        End If
                        If IsDBNull(reader2("t1_J0012")) = False Then
                            WK総表1(2) = reader2("t1_J0012")
                        End If
                        If IsDBNull(reader2("t1_J0013")) = False Then
                            WK総表1(3) = reader2("t1_J0013")
                        End If
                        If IsDBNull(reader2("t1_J0014")) = False Then
                            WK総表1(4) = reader2("t1_J0014")
                        End If
                        If IsDBNull(reader2("t1_J0015")) = False Then
                            WK総表1(5) = reader2("t1_J0015")
                        End If
                        If IsDBNull(reader2("t1_J0016")) = False Then
                            WK総表1(6) = reader2("t1_J0016")
                        End If
                        If IsDBNull(reader2("t1_J0017")) = False Then
                            WK総表1(7) = reader2("t1_J0017")
                        End If
                        If IsDBNull(reader2("t1_J0018")) = False Then
                            WK総表1(8) = reader2("t1_J0018")
                        End If
                        If IsDBNull(reader2("t1_J0019")) = False Then
                            WK総表1(9) = reader2("t1_J0019")
                        End If
                    End If

                    ' The second lookup has no DIV condition and reads eight amounts from
                    ' JISY08F42A for the same key.
                    SQLtxt2 = ""
                    SQLtxt2 = SQLtxt2 & "SELECT" & _
                             " t1.J2501 As t1_J2501," & _
                             "t1.J2502 As t1_J2502," & _
                             "t1.J2503 As t1_J2503," & _
                             "t1.J2504 As t1_J2504," & _
                             "t1.J2505 As t1_J2505," & _
                             "t1.J2506 As t1_J2506," & _
                             "t1.J2508 As t1_J2508," & _
                             "t1.J2509 As t1_J2509"
                    SQLtxt2 = SQLtxt2 & " FROM JISY08F42A As t1"
                    SQLtxt2 = SQLtxt2 & " WHERE " & _
                             " t1.NENDO='" & WK日付.ToString("yyyy/MM/dd") & "'" & _
                             " AND t1.TCD=" & reader1("tb1_TCD") & _
                             " AND t1.HCD=" & reader1("tb1_HCD")
                    If reader2 IsNot Nothing Then reader2.Dispose()
                    reader2 = dbj.ExecuteSql2(SQLtxt2)
                    ' ReDim(8) makes 9 slots. Slots 0-7 are preset to "0" and filled, and slot 8
                    ' is never read.
                    ReDim WK総表2(8)
                    For k As Integer = 0 To 7
                        WK総表2(k) = "0"
                    Next
                    ' As with the first lookup, only the first row counts, and NULL columns keep
                    ' "0".
                    If reader2.HasRows AndAlso reader2.Read() Then
                        If IsDBNull(reader2("t1_J2501")) = False Then
                            WK総表2(0) = reader2("t1_J2501")
                        End If
                        If IsDBNull(reader2("t1_J2502")) = False Then
                            WK総表2(1) = reader2("t1_J2502")
                        End If
                        If IsDBNull(reader2("t1_J2503")) = False Then
                            WK総表2(2) = reader2("t1_J2503")
                        End If
                        If IsDBNull(reader2("t1_J2504")) = False Then
                            WK総表2(3) = reader2("t1_J2504")
                        End If
                        If IsDBNull(reader2("t1_J2505")) = False Then
                            WK総表2(4) = reader2("t1_J2505")
                        End If
                        If IsDBNull(reader2("t1_J2506")) = False Then
                            WK総表2(5) = reader2("t1_J2506")
                        End If
                        If IsDBNull(reader2("t1_J2508")) = False Then
                            WK総表2(6) = reader2("t1_J2508")
                        End If
                        If IsDBNull(reader2("t1_J2509")) = False Then
                            WK総表2(7) = reader2("t1_J2509")
                        End If
                    End If

                    ' If the DIV 18 row or the JISY08F42A row is missing, or a column is NULL, an
                    ' amount slot keeps "0" and is written as zero. Slot 0 feeds text field 48.
                    ' Slots 1-9 feed fields 86-94 in order.
                    WK総表事業所区分 = WK総表1(0)
                    ' Names go into two fields: J0001 of the main row into field 47, and slot 0
                    ' into field 48. Each is padded on the right with spaces until LenB reports
                    ' 10. A value LenB counts at 6 gets 4 spaces, and one of 10 or more passes
                    ' through uncut.
                    WK日計表事業所区分 = WK総表1(1)
                    WK給付実績表事業所区分 = WK総表1(2)
                    WK返戻再審査事業所区分 = WK総表1(3)
                    WK過不足額事業所区分 = WK総表1(4)

                    ' Each amount is written as a sign character, "0" for zero or above and "-"
                    ' for negative, followed by its absolute value in 12 zero-padded digits. So
                    ' -35 gives "-000000000035" and 120 gives "0000000000120". The format has no
                    ' decimal places, so fractions are rounded off. Values longer than 12 digits
                    ' print in full, which makes the field longer.
                    WK過不足額0 = WK総表1(5)
                    WK過不足額1 = WK総表1(6)
                    ' This slot (J0017 of the DIV 18 row, field 92) and J0017 of the main row
                    ' (field 83) are multiplied by 100000 before formatting. For example, 1.23
                    ' becomes 123000, written as "0000000123000". All other amounts are formatted
                    ' unscaled.
                    WK過不足額2 = WK総表1(7)
                    WK過不足額3 = WK総表1(8)
                    WK過不足額4 = WK総表1(9)

                    ' The eight JISY08F42A values go unscaled to fields 95-102, in the order
                    ' J2501-J2506, J2508, J2509.
                    WK返戻再審査0 = WK総表2(0)
                    WK返戻再審査1 = WK総表2(1)
                    WK返戻再審査2 = WK総表2(2)
                    WK返戻再審査3 = WK総表2(3)
                    WK返戻再審査4 = WK総表2(4)
                    WK返戻再審査5 = WK総表2(5)
                    WK返戻再審査6 = WK総表2(6)
                    WK返戻再審査7 = WK総表2(7)

                    ' OUTCNT is not reset here, so this call's records follow any already counted:
                    ' with OUTCNT at 5 on entry, the first row fills column 6. The fixed fields
                    ' work as follows. Field 1 is TCD as two digits (1 gives "01") and field 2 is
                    ' HCD as three (5 gives "005"). Field 0 is the two-digit year of NENDO and
                    ' field 4 is today's date as yyMMdd. Field 5 is the DIV that Refer2 returns
                    ' for this HCD and TCD in 保険者マスタ, passed through Val. Field 6 is 84 spaces.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps the earlier columns. Because it may only resize the last
                    ' dimension, the first bound must stay 200 wherever JISYFDW is resized. Only
                    ' indexes 0-6, 47-48 and 77-102 of the new column are written below, and every
                    ' other index keeps the value ReDim gives it.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ''*** 処理年月
                    JISYFDW(0, OUTCNT) = Date.Parse(reader1("tb1_NENDO")).ToString("yy")
                    ''*** 都道府県番号
                    JISYFDW(1, OUTCNT) = Val(reader1("tb1_TCD")).ToString("00")
                    ''*** 保険者番号
                    JISYFDW(2, OUTCNT) = Val(reader1("tb1_HCD")).ToString("000")
                    ''*** レコード区分(04)
                    JISYFDW(3, OUTCNT) = "04"
                    ''*** 作成日付
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ''*** 処理区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & reader1("tb1_HCD") & " and TCD=" & reader1("tb1_TCD"))).ToString("0")
                    ''*** その他
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ''*** 保険者事業所名称
                    'バイト数を調べる
                    JISYFDW(47, OUTCNT) = If(LenB(reader1("tb1_J0001")) < 10, reader1("tb1_J0001") & New String(" ", 10 - LenB(reader1("tb1_J0001"))), reader1("tb1_J0001"))
                    ''*** 被保険者等（月初）人数_計(J0011)
                    JISYFDW(77, OUTCNT) = If(reader1("tb1_J0011") >= 0, "0" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0011"))).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0011"))).ToString("000000000000"))
                    ''*** 被保険者等（月中異動）人数_計(J0012)
                    JISYFDW(78, OUTCNT) = If(reader1("tb1_J0012") >= 0, "0" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0012"))).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0012"))).ToString("000000000000"))
                    ''*** 被保険者等（月末）人数_計(J0013)
                    JISYFDW(79, OUTCNT) = If(reader1("tb1_J0013") >= 0, "0" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0013"))).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0013"))).ToString("000000000000"))
                    ''*** 資格喪失者計(J0014)
                    JISYFDW(80, OUTCNT) = If(reader1("tb1_J0014") >= 0, "0" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0014"))).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0014"))).ToString("000000000000"))
                    ''*** 被扶養者計(J0015)
                    JISYFDW(81, OUTCNT) = If(reader1("tb1_J0015") >= 0, "0" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0015"))).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0015"))).ToString("000000000000"))
                    ''*** 一般新規計(J0016)
                    JISYFDW(82, OUTCNT) = If(reader1("tb1_J0016") >= 0, "0" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0016"))).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0016"))).ToString("000000000000"))
                    ''*** 一般療養費支給額_計(J0017)
                    JISYFDW(83, OUTCNT) = If(reader1("tb1_J0017") >= 0, "0" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0017") * 100000)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0017") * 100000)).ToString("000000000000"))
                    ''*** 一般療養費件数_計(J0018)
                    JISYFDW(84, OUTCNT) = If(reader1("tb1_J0018") >= 0, "0" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0018"))).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0018"))).ToString("000000000000"))
                    ''*** 一般療養費日数_計(J0019)
                    JISYFDW(85, OUTCNT) = If(reader1("tb1_J0019") >= 0, "0" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0019"))).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(reader1("tb1_J0019"))).ToString("000000000000"))
                    ''*** 事業所区分(総表)
                    'バイト数を調べる
                    JISYFDW(48, OUTCNT) = If(LenB(WK総表事業所区分) < 10, WK総表事業所区分 & New String(" ", 10 - LenB(WK総表事業所区分)), WK総表事業所区分)
                    ''*** 被保険者等（月初）人数_計(J0101(総表))
                    JISYFDW(86, OUTCNT) = If(WK日計表事業所区分 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK日計表事業所区分)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK日計表事業所区分)).ToString("000000000000"))
                    ''*** 被保険者等（月中異動）人数_計(J0102(総表))
                    JISYFDW(87, OUTCNT) = If(WK給付実績表事業所区分 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK給付実績表事業所区分)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK給付実績表事業所区分)).ToString("000000000000"))
                    ''*** 被保険者等（月末）人数_計(J0103(総表))
                    JISYFDW(88, OUTCNT) = If(WK返戻再審査事業所区分 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK返戻再審査事業所区分)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK返戻再審査事業所区分)).ToString("000000000000"))
                    ''*** 資格喪失者計(J0104(総表))
                    JISYFDW(89, OUTCNT) = If(WK過不足額事業所区分 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK過不足額事業所区分)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK過不足額事業所区分)).ToString("000000000000"))
                    ''*** 被扶養者計(J0105(総表))
                    JISYFDW(90, OUTCNT) = If(WK過不足額0 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK過不足額0)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK過不足額0)).ToString("000000000000"))
                    ''*** 一般新規計(J0106(総表))
                    JISYFDW(91, OUTCNT) = If(WK過不足額1 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK過不足額1)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK過不足額1)).ToString("000000000000"))
                    ''*** 一般療養費支給額_計(J0107(総表))
                    JISYFDW(92, OUTCNT) = If(WK過不足額2 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK過不足額2 * 100000)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK過不足額2 * 100000)).ToString("000000000000"))
                    ''*** 一般療養費件数_計(J0108(総表))
                    JISYFDW(93, OUTCNT) = If(WK過不足額3 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK過不足額3)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK過不足額3)).ToString("000000000000"))
                    ''*** 一般療養費日数_計(J0109(総表))
                    JISYFDW(94, OUTCNT) = If(WK過不足額4 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK過不足額4)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK過不足額4)).ToString("000000000000"))
                    ''*** 請求者数(返戻再審査)
                    JISYFDW(95, OUTCNT) = If(WK返戻再審査0 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK返戻再審査0)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK返戻再審査0)).ToString("000000000000"))
                    ''*** 当初現金給付決定金額(返戻再審査)
                    JISYFDW(96, OUTCNT) = If(WK返戻再審査1 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK返戻再審査1)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK返戻再審査1)).ToString("000000000000"))
                    ''*** 内返戻金額(返戻再審査)
                    JISYFDW(97, OUTCNT) = If(WK返戻再審査2 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK返戻再審査2)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK返戻再審査2)).ToString("000000000000"))
                    ''*** 内再審査決定増減金額(返戻再審査)
                    JISYFDW(98, OUTCNT) = If(WK返戻再審査3 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK返戻再審査3)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK返戻再審査3)).ToString("000000000000"))
                    ''*** 内再審査後現金給付決定金額(返戻再審査)
                    JISYFDW(99, OUTCNT) = If(WK返戻再審査4 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK返戻再審査4)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK返戻再審査4)).ToString("000000000000"))
                    ''*** 当初一般療養費支給額(返戻再審査)
                    JISYFDW(100, OUTCNT) = If(WK返戻再審査5 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK返戻再審査5)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK返戻再審査5)).ToString("000000000000"))
                    ''*** 当初一般療養費件数(返戻再審査)
                    JISYFDW(101, OUTCNT) = If(WK返戻再審査6 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK返戻再審査6)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK返戻再審査6)).ToString("000000000000"))
                    ''*** 当初一般療養費日数(返戻再審査)
                    JISYFDW(102, OUTCNT) = If(WK返戻再審査7 >= 0, "0" + System.Math.Abs(Decimal.Parse(WK返戻再審査7)).ToString("000000000000"), "-" + System.Math.Abs(Decimal.Parse(WK返戻再審査7)).ToString("000000000000"))


                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner one. Records appended to JISYFDW before the failure, and the raised OUTCNT,
            ' remain.
            Throw New Exception("DJOY07045F04 " & ex.Message, ex)
        Finally
            ' Disposal runs on success and on failure, reader2 before reader1. Either may still be
            ' Nothing if the failure came before it was assigned.
            If reader2 IsNot Nothing Then reader2.Dispose()
            If reader1 IsNot Nothing Then reader1.Dispose()
        End Try

        ' This line is reached only after every selected row has been appended.
        DJOY07045F04 = True

    End Function
End Class
