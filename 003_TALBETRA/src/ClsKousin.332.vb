' Recalculates the unit counts, limits and claim amounts of each JISY01 row for the current NENDO
' and prefecture code, then writes them back to that row with one UPDATE per row. The select reads
' every input column once. For each row, the fee tables 別表06 and 別表07 are looked up by a band of
' SH/EH values, and totals are taken from JISY041, JISY12, JISY101, JISY102, JISY07041 and 組合調整率
' through Refer2. The stored J0031 and J0111 values tell whether a row's banded amounts must be
' looked up again or can be kept. Errors are rethrown with the method name in front, and the
' reader is disposed in every case.
Imports System.Web.UI.WebControls
Imports TALBETRA.clsCom

Partial Public Class ClsKousin

    ''' <summary>
    ''' JISY01(給付費請求内訳書テーブル:福祉用具貸与・介護予防)の更新２
    ''' </summary>
    Public Function J01更2(ByVal gikbn1 As Integer) As Boolean
        ' The reader stays open for the whole loop, because each row's UPDATE is issued while
        ' later rows are still being read; it is disposed in the Finally block.
        Dim myReader As Odbc.OdbcDataReader = Nothing
        ' Set to True only after the loop ends, so a caller gets True or an exception; False is
        ' never returned.
        Dim rtn As Boolean = False
        Dim sSql As String

        '実行するSQL文をセット（給付費請求内訳書テーブル側）
        sSql = "select "
        'JISY01(福祉用具貸与・介護予防共用：自社分)
        sSql = sSql & " tb1.PKSEQ as tb1_PKSEQ"
        sSql = sSql & ",tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.TUKI as tb1_TUKI"
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.DIV as tb1_DIV"
        sSql = sSql & ",tb1.CHKKEY as tb1_CHKKEY"
        sSql = sSql & ",tb1.J0021 as tb1_J0021"
        sSql = sSql & ",tb1.J0031 as tb1_J0031"
        sSql = sSql & ",tb1.J0022 as tb1_J0022"
        sSql = sSql & ",tb1.J0032_A as tb1_J0032_A"
        sSql = sSql & ",tb1.J0023_A as tb1_J0023_A"
        sSql = sSql & ",tb1.J0024 as tb1_J0024"
        sSql = sSql & ",tb1.J0033_A as tb1_J0033_A"
        sSql = sSql & ",tb1.J0034 as tb1_J0034"
        sSql = sSql & ",tb1.J0035_A as tb1_J0035_A"
        sSql = sSql & ",tb1.J0036_A as tb1_J0036_A"
        sSql = sSql & ",tb1.J0101 as tb1_J0101"
        sSql = sSql & ",tb1.J0111 as tb1_J0111"
        sSql = sSql & ",tb1.J0131 as tb1_J0131"
        sSql = sSql & ",tb1.J0134 as tb1_J0134"
        sSql = sSql & ",tb1.J0132 as tb1_J0132"
        sSql = sSql & ",tb1.J0133 as tb1_J0133"
        sSql = sSql & ",tb1.J0136 as tb1_J0136"
        sSql = sSql & ",tb1.J0137 as tb1_J0137"
        sSql = sSql & ",tb1.J0138 as tb1_J0138"
        sSql = sSql & ",tb1.J0139 as tb1_J0139"
        sSql = sSql & ",tb1.J0041_A as tb1_J0041_A"
        sSql = sSql & ",tb1.J0042_A as tb1_J0042_A"
        sSql = sSql & ",tb1.J0043 as tb1_J0043"
        sSql = sSql & ",tb1.J0051 as tb1_J0051"
        sSql = sSql & ",tb1.J0052 as tb1_J0052"
        sSql = sSql & ",tb1.J0053 as tb1_J0053"
        sSql = sSql & ",tb1.J0054 as tb1_J0054"
        sSql = sSql & ",tb1.J0061 as tb1_J0061"
        sSql = sSql & ",tb1.J0062 as tb1_J0062"
        sSql = sSql & ",tb1.J0063 as tb1_J0063"
        sSql = sSql & ",tb1.J0064 as tb1_J0064"
        sSql = sSql & ",tb1.J0065 as tb1_J0065"
        sSql = sSql & ",tb1.J0066 as tb1_J0066"
        sSql = sSql & ",tb1.J0071 as tb1_J0071"
        sSql = sSql & ",tb1.J0072 as tb1_J0072"
        sSql = sSql & ",tb1.J0073 as tb1_J0073"
        sSql = sSql & ",tb1.J0074 as tb1_J0074"
        sSql = sSql & ",tb1.J0081 as tb1_J0081"
        sSql = sSql & ",tb1.J0082 as tb1_J0082"
        sSql = sSql & ",tb1.J0083 as tb1_J0083"
        sSql = sSql & ",tb1.J0084 as tb1_J0084"
        sSql = sSql & ",tb1.J0091 as tb1_J0091"
        sSql = sSql & ",tb1.J0092 as tb1_J0092"
        sSql = sSql & ",tb1.J0093 as tb1_J0093"
        sSql = sSql & ",tb1.J0094 as tb1_J0094"
        sSql = sSql & ",tb1.J0121 as tb1_J0121"
        sSql = sSql & ",tb1.J0122 as tb1_J0122"
        sSql = sSql & ",tb1.J0123 as tb1_J0123"
        sSql = sSql & ",tb1.J0124 as tb1_J0124"
        sSql = sSql & ",tb1.J0141 as tb1_J0141"
        sSql = sSql & ",tb1.J0142 as tb1_J0142"
        sSql = sSql & ",tb1.J0143 as tb1_J0143"
        sSql = sSql & ",tb1.J0144 as tb1_J0144"
        sSql = sSql & ",tb1.J0171 as tb1_J0171"
        sSql = sSql & ",tb1.J0172 as tb1_J0172"
        sSql = sSql & ",tb1.J0173 as tb1_J0173"
        sSql = sSql & ",tb1.J0174 as tb1_J0174"
        sSql = sSql & ",tb1.J0160 as tb1_J0160"
        sSql = sSql & ",tb1.J0901 as tb1_J0901"

        ' The where clause that follows picks rows by NENDO and TCD. When gikbn1 is 0, only the
        ' row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is chosen. When gikbn1 is 1, only rows whose 保険者マスタ
        ' entry has SEL = 1 are chosen. Any other gikbn1 value selects nothing. Every row must
        ' also have HCD between 300 and 887.
        sSql = sSql & " from JISY01 as tb1"

        '抽出条件１
        sSql = sSql & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " (" &
                "(tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0) or " &
                "( (select SEL from 保険者マスタ where " &
                " TCD = tb1.TCD " &
                " and " & " HCD = tb1.HCD)  = 1 " &
                " and " & "  " & gikbn1.ToString & "= 1)) " &
                " and " & " tb1.HCD between 300 and 887 "

        ' Any exception raised in the select, in a lookup or in an UPDATE ends the whole run. Rows
        ' already updated before the failure keep their new values.
        Try

            'SQL発行（給付費請求内訳書テーブル側）
            myReader = CType(db.ExecuteSql2(sSql), Odbc.OdbcDataReader)

            ' When no row matches, the method does nothing and still returns True.
            If myReader.HasRows = True Then

                While myReader.Read

                    ' These three key values fill the 組合調整率 lookup further down. Right after them,
                    ' hm_SELKBN is set to 1 in two cases: 運用環境 has SYSTEM 1 and ZKM 1, or SYSTEM
                    ' is 2 and the 保険者マスタ row for this TCD/HCD has ZKM 1. A value of 1 zeroes the
                    ' four category codes, and the category-based amounts J0024, J0035_A, J0133
                    ' and J0137 then keep their stored values.
                    Dim wk_NENDO As Date = myReader.Item("tb1_NENDO")
                    Dim wk_TCD As Decimal = myReader.Item("tb1_TCD")
                    Dim wk_HCD As Decimal = myReader.Item("tb1_HCD")

                    '自社算定区分
                    Dim hm_SELKBN As Decimal = If((Refer2("運用環境", "SYSTEM", "", "") = 1 And
                        Refer2("運用環境", "ZKM", "", "") = 1) Or
                        (Refer2("運用環境", "SYSTEM", "", "") = 2 And
                        Refer2("保険者マスタ", "ZKM", "TCD = " & myReader.Item("tb1_TCD") & " And " & "HCD" & " = " & myReader.Item("tb1_HCD"), "") = 1),
                        1, 0)

                    ' J0021 and J0101 are the raw counts that are later turned into the band
                    ' values wk_Day1 and wk_Day2. J0032_A and J0134 go into the unit totals
                    ' unchanged.
                    Dim wk_J0021 As Decimal = myReader.Item("tb1_J0021")
                    Dim wk_J0032_A As Decimal = myReader.Item("tb1_J0032_A")
                    Dim wk_J0101 As Decimal = myReader.Item("tb1_J0101")
                    Dim wk_J0134 As Decimal = myReader.Item("tb1_J0134")

                    ' The limit amount J0043 is the sum of this J0051 and the J0141 below, both
                    ' read from the JISY041 row with the same NENDO, TCD and HCD. The same two
                    ' values are looked up again for J0041_A and J0042_A in the UPDATE.
                    Dim wk_J0051 As Decimal = Refer2("JISY041", "J0051",
                        "NENDO = '" & myReader.Item("tb1_NENDO") & "'" &
                        " And " & "TCD" & " = " & myReader.Item("tb1_TCD") &
                        " And " & "HCD" & " = " & myReader.Item("tb1_HCD"), "")

                    Dim wk_J0141 As Decimal = Refer2("JISY041", "J0141",
                        "NENDO = '" & myReader.Item("tb1_NENDO") & "'" &
                        " And " & "TCD" & " = " & myReader.Item("tb1_TCD") &
                        " And " & "HCD" & " = " & myReader.Item("tb1_HCD"), "")

                    Dim wk_J0052 As Decimal = myReader.Item("tb1_J0052")
                    ' J0082 is read from the JISY12 row with DIV = 00, while J0112, J0142, J0182
                    ' and J0522 below use DIV = 01. Each of these is paired with a stored tb1
                    ' column to produce the difference columns in the UPDATE.
                    Dim wk_J0082 As Decimal = Refer2("JISY12", "J0082",
                        "NENDO = '" & myReader.Item("tb1_NENDO") & "' And TCD = " & myReader.Item("tb1_TCD") & " And HCD = " & myReader.Item("tb1_HCD") & " And DIV = 00",
                        "")
                    ' The stored tb1 counterpart of wk_J0082. Its name carries an "a" because it
                    ' has the same column number as the JISY12 value.
                    Dim wk_J0082a As Decimal = myReader.Item("tb1_J0082")
                    Dim wk_J0112 As Decimal = Refer2("JISY12", "J0112",
                        "NENDO = '" & myReader.Item("tb1_NENDO") & "' And TCD = " & myReader.Item("tb1_TCD") & " And HCD = " & myReader.Item("tb1_HCD") & " And DIV = 01",
                        "")
                    Dim wk_J0092 As Decimal = myReader.Item("tb1_J0092")
                    Dim wk_J0142 As Decimal = Refer2("JISY12", "J0142",
                        "NENDO = '" & myReader.Item("tb1_NENDO") & "' And TCD = " & myReader.Item("tb1_TCD") & " And HCD = " & myReader.Item("tb1_HCD") & " And DIV = 01",
                        "")

                    Dim wk_J0122 As Decimal = myReader.Item("tb1_J0122")
                    Dim wk_J0182 As Decimal = Refer2("JISY12", "J0182",
                        "NENDO = '" & myReader.Item("tb1_NENDO") & "' And TCD = " & myReader.Item("tb1_TCD") & " And HCD = " & myReader.Item("tb1_HCD") & " And DIV = 01",
                        "")
                    Dim wk_J0142a As Decimal = myReader.Item("tb1_J0142")
                    Dim wk_J0522 As Decimal = Refer2("JISY12", "J0522",
                        "NENDO = '" & myReader.Item("tb1_NENDO") & "' And TCD = " & myReader.Item("tb1_TCD") & " And HCD = " & myReader.Item("tb1_HCD") & " And DIV = 01",
                        "")

                    Dim wk_J0172 As Decimal = myReader.Item("tb1_J0172")

                    'J0901が1ならJ0160を使用し、それ以外なら組合調整率の「支給調整率」項目を使用する
                    Dim wk_SiKyuTyoueki As Decimal
                    ' The rate is a percentage that scales the payment units. With J0901 = 1, the
                    ' row keeps its own J0160. Otherwise the 組合調整率 row with HJKBN = 2 supplies it,
                    ' and that value is then written into J0160.
                    If myReader.Item("tb1_J0901") = 1 Then
                        wk_SiKyuTyoueki = myReader.Item("tb1_J0160")
                    Else
                        wk_SiKyuTyoueki = Refer2("組合調整率", "支給調整率",
                            "NENDO = " & "'" & wk_NENDO & "'" & " And " & "HJKBN = 2" & " And " &
                            "TCD" & " = " & wk_TCD & " And " & "HCD" & " = " & wk_HCD, "")
                    End If
                    '----------------------------------------------------------------------
                    '【給付費請求内訳書】自社分：福祉用具貸与・介護予防
                    '----------------------------------------------------------------------
                    '日数を月単位に変換
                    Dim wk_Day1 As Decimal = cm.Round(wk_J0021 / 12, 0, TALBETRA.clsKeisan.enumHasuu.ROUNDDOWN)
                    ' Both values are the raw count divided by 12 and taken at 0 places with
                    ' ROUNDDOWN. For example, J0021 = 250 gives 250 / 12 = 20.83, which becomes
                    ' wk_Day1 = 20. wk_Day1 selects bands in 別表06, and wk_Day2 selects bands in
                    ' 別表07.
                    Dim wk_Day2 As Decimal = cm.Round(wk_J0101 / 12, 0, TALBETRA.clsKeisan.enumHasuu.ROUNDDOWN)

                    'wk_J0023_A
                    Dim wk_J0023_A As Decimal = If(IsDBNull(myReader.Item("tb1_J0023_A")) Or hm_SELKBN = 1, 0, Val(myReader.Item("tb1_J0023_A")))

                    'wk_J0034
                    Dim wk_J0034 As Decimal = If(hm_SELKBN = 1, 0, myReader.Item("tb1_J0034"))

                    'wk_J0132
                    Dim wk_J0132 As Decimal = If(IsDBNull(myReader.Item("tb1_J0132")) Or hm_SELKBN = 1, 0, Val(myReader.Item("tb1_J0132")))

                    'wk_J0136
                    Dim wk_J0136 As Decimal = If(hm_SELKBN = 1, 0, myReader.Item("tb1_J0136"))

                    '別表６（区分0）
                    Dim JPA3_s0 As Decimal = Refer2("別表06", "加算金額",
                        "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = 0 And SH <= " & wk_Day1 & " And EH >= " & wk_Day1,
                        "")
                    ' Each 別表06 lookup picks the band where SH <= wk_Day1 <= EH, for DIV = 2 and
                    ' the given 区分. 加算金額, 増加被保険者 and SH describe how much is added beyond the
                    ' start of that band.
                    Dim JPN3_s0 As Decimal = Refer2("別表06", "増加被保険者",
                        "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = 0 And SH <= " & wk_Day1 & " And EH >= " & wk_Day1,
                        "")
                    Dim SH3_s0 As Decimal = Refer2("別表06", "SH",
                        "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = 0 And SH <= " & wk_Day1 & " And EH >= " & wk_Day1,
                        "")
                    ' The extra amount is (wk_Day1 - SH) / 増加被保険者, taken down to whole steps, then
                    ' multiplied by 加算金額. For example, with wk_Day1 = 20, SH = 10, a step of 4 and
                    ' 加算金額 = 50: 10 / 4 = 2.5, which becomes 2 steps, giving 100. A zero step
                    ' means no extra amount.
                    Dim sansyou_s0 As Decimal = If((JPN3_s0 <> 0),
                        cm.Round((wk_Day1 - SH3_s0) / JPN3_s0, 0, TALBETRA.clsKeisan.enumHasuu.ROUNDDOWN) * JPA3_s0, 0)

                    'wk_J0022
                    Dim wk_J0022 As Decimal = If(
                        myReader.Item("tb1_J0022") = 0 Or
                        myReader.Item("tb1_J0031") <> wk_Day1,
                        Refer2("別表06", "金額",
                            "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = 0 And SH <= " & wk_Day1 & " And EH >= " & wk_Day1,
                            "") + sansyou_s0,
                        myReader.Item("tb1_J0022"))

                    '別表６（wk_J0023_Aの区分）
                    Dim JSKBN3_s1 As Decimal = If(
                        ((wk_J0023_A >= 1) And (wk_J0023_A <= 7)), wk_J0023_A, 99)
                    ' The category code is used only when it is 1 to 7, which also covers a null
                    ' or a code zeroed by hm_SELKBN. Outside that range, 区分 99 is set and all
                    ' three lookups are skipped with 0, so sansyou_s1 is 0.
                    Dim JPA3_s1 As Decimal = If(
                        ((wk_J0023_A >= 1) And (wk_J0023_A <= 7)),
                        Refer2("別表06", "加算金額",
                            "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & JSKBN3_s1 & " And SH <= " & wk_Day1 & " And EH >= " & wk_Day1,
                            ""),
                        0)
                    Dim JPN3_s1 As Decimal = If(
                        ((wk_J0023_A >= 1) And (wk_J0023_A <= 7)),
                        Refer2("別表06", "増加被保険者",
                            "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & JSKBN3_s1 & " And SH <= " & wk_Day1 & " And EH >= " & wk_Day1,
                            ""),
                        0)
                    Dim SH3_s1 As Decimal = If(
                        ((wk_J0023_A >= 1) And (wk_J0023_A <= 7)),
                        Refer2("別表06", "SH",
                            "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & JSKBN3_s1 & " And SH <= " & wk_Day1 & " And EH >= " & wk_Day1,
                            ""),
                        0)

                    ' This is the same step formula as sansyou_s0, applied to the band of category
                    ' JSKBN3_s1.
                    Dim sansyou_s1 As Decimal = If((JPN3_s1 <> 0),
                        cm.Round((wk_Day1 - SH3_s1) / JPN3_s1, 0, TALBETRA.clsKeisan.enumHasuu.ROUNDDOWN) * JPA3_s1, 0)

                    'wk_J0024
                    Dim wk_J0024 As Decimal = If(hm_SELKBN = 1, myReader.Item("tb1_J0024"), If(
                                                                 ((wk_J0023_A >= 1) And (wk_J0023_A <= 7)),
                                                                 If(
                                                                     ((myReader.Item("tb1_J0024") = 0) Or (myReader.Item("tb1_J0031") <> wk_Day1)),
                                                                     Refer2("別表06", "金額",
                                                                         "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & JSKBN3_s1 & " And SH <= " & wk_Day1 & " And EH >= " & wk_Day1,
                                                                         "") + sansyou_s1,
                                                                     myReader.Item("tb1_J0024")),
                                                                 0))

                    '別表６（wk_J0034の区分）
                    Dim wk_JSKBN3_j1_1 As Decimal = If(
                    (wk_J0034 >= 1) And (wk_J0034 <= 4),
                    wk_J0034 + 10,
                    99)
                    ' A J0034 code from 1 to 4 is moved up by 10 to reach 区分 11 to 14 in 別表06. For
                    ' example, code 3 looks up 区分 13. Any other code leaves the amount at 0.
                    Dim wk_JPGGK3_j1_1 As Decimal = If(
                        (wk_J0034 >= 1) And (wk_J0034 <= 4),
                        Refer2(
                            "別表06",
                            "加算金額",
                            "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & wk_JSKBN3_j1_1 & " And SH <= " & wk_Day1 & " And EH >= " & wk_Day1,
                            ""
                        ),
                        0)
                    Dim wk_JPGNIN3_j1_1 As Decimal = If(
                        (wk_J0034 >= 1) And (wk_J0034 <= 4),
                        Refer2(
                            "別表06",
                            "増加被保険者",
                            "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & wk_JSKBN3_j1_1 & " And SH <= " & wk_Day1 & " And EH >= " & wk_Day1,
                            ""
                        ),
                        0)
                    Dim wk_JSH3_j1_1 As Decimal = If(
                        (wk_J0034 >= 1) And (wk_J0034 <= 4),
                        Refer2(
                            "別表06",
                            "SH",
                            "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & wk_JSKBN3_j1_1 & " And SH <= " & wk_Day1 & " And EH >= " & wk_Day1,
                            ""
                        ),
                        0)
                    ' The same step formula again, for the J0034 category band. wk_J0035_A below
                    ' adds it to that band's 金額 only when the stored J0035_A is 0 or the band
                    ' value has changed.
                    Dim wk_Gg3_j1_1 As Decimal = If(wk_JPGNIN3_j1_1 <> 0,
                        cm.Round((wk_Day1 - wk_JSH3_j1_1) / wk_JPGNIN3_j1_1, 0, TALBETRA.clsKeisan.enumHasuu.ROUNDDOWN) * wk_JPGGK3_j1_1,
                        0)

                    'wk_J0035_A
                    Dim wk_J0035_A As Decimal = If(hm_SELKBN = 1, myReader.Item("tb1_J0035_A"),
                                    If(((wk_J0034 >= 1) And (wk_J0034 <= 4)),
                                       If((myReader.Item("tb1_J0035_A") = 0 Or myReader.Item("tb1_J0031") <> wk_Day1),
                                          Refer2("別表06", "金額",
                                              "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & wk_JSKBN3_j1_1 & " And SH <= " & wk_Day1 & " And EH >= " & wk_Day1,
                                              "") + wk_Gg3_j1_1,
                                          myReader.Item("tb1_J0035_A")), 0))

                    '【複合サービス費\集計・月決め分】
                    '別表７（区分0）
                    Dim wk_AJPGGK3_j1_1 As Decimal = Refer2("別表07", "加算金額",
                                                            "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = 0 And SH <= " & wk_Day2 & " And EH >= " & wk_Day2,
                                                            "")
                    ' 別表07 is looked up the same way as 別表06 but with wk_Day2. Its base amount
                    ' J0131 is recalculated whatever hm_SELKBN is, just like J0022.
                    Dim wk_AJPGNIN3_j1_1 As Decimal = Refer2("別表07", "増加被保険者",
                                                             "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = 0 And SH <= " & wk_Day2 & " And EH >= " & wk_Day2,
                                                             "")
                    Dim wk_AJSH3_j1_1 As Decimal = Refer2("別表07", "SH",
                                                          "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = 0 And SH <= " & wk_Day2 & " And EH >= " & wk_Day2,
                                                          "")
                    ' A fresh lookup happens only when the stored J0131 is 0 or the stored J0111
                    ' differs from the new wk_Day2. Because J0111 is overwritten with wk_Day2
                    ' below, a row whose J0101 stays the same keeps its J0131 on the next run.
                    Dim wk_AGg3_j1_1 As Decimal = If(wk_AJPGNIN3_j1_1 <> 0,
                                                     cm.Round((wk_Day2 - wk_AJSH3_j1_1) / wk_AJPGNIN3_j1_1, 0, TALBETRA.clsKeisan.enumHasuu.ROUNDDOWN) *
                                                     wk_AJPGGK3_j1_1, 0)

                    'wk_J0131
                    Dim wk_J0131 As Decimal = If(((myReader.Item("tb1_J0131") = 0) Or (myReader.Item("tb1_J0111") <> wk_Day2)),
                                        Refer2("別表07", "金額",
                                            "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = 0 And SH <= " & wk_Day2 & " And EH >= " & wk_Day2,
                                            "") + wk_AGg3_j1_1,
                                        myReader.Item("tb1_J0131"))

                    '別表７（wk_J0132の区分）
                    Dim wk_AJSKBN3_s2_1 As Decimal = If(((wk_J0132 >= 1) And (wk_J0132 <= 7)),
                                                        wk_J0132,
                                                        99)
                    ' J0132 uses the same 1 to 7 range check as J0023_A, now applied against 別表07.
                    Dim wk_AJPGGK3_s2_1 As Decimal = If(((wk_J0132 >= 1) And (wk_J0132 <= 7)),
                                                        Refer2("別表07", "加算金額",
                                                               "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & wk_AJSKBN3_s2_1 & " And SH <= " & wk_Day2 & " And EH >= " & wk_Day2,
                                                               ""),
                                                        0)
                    Dim wk_AJPGNIN3_s2_1 As Decimal = If(((wk_J0132 >= 1) And (wk_J0132 <= 7)),
                                                         Refer2("別表07", "増加被保険者",
                                                                "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & wk_AJSKBN3_s2_1 & " And SH <= " & wk_Day2 & " And EH >= " & wk_Day2,
                                                                ""),
                                                         0)
                    Dim wk_AJSH3_s2_1 As Decimal = If(((wk_J0132 >= 1) And (wk_J0132 <= 7)),
                                                      Refer2("別表07", "SH",
                                                             "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & wk_AJSKBN3_s2_1 & " And SH <= " & wk_Day2 & " And EH >= " & wk_Day2,
                                                             ""),
                                                      0)
                    ' The same step formula, for 別表07, using the J0132 category band and wk_Day2.
                    Dim wk_AGg3_s2_1 As Decimal = If(wk_AJPGNIN3_s2_1 <> 0,
                                                     cm.Round((wk_Day2 - wk_AJSH3_s2_1) / wk_AJPGNIN3_s2_1, 0, TALBETRA.clsKeisan.enumHasuu.ROUNDDOWN) *
                                                     wk_AJPGGK3_s2_1, 0)

                    'wk_J0133
                    Dim wk_J0133 As Decimal = If(hm_SELKBN = 1, myReader.Item("tb1_J0133"),
                                  If(((wk_J0132 >= 1) And (wk_J0132 <= 7)),
                                     If(((myReader.Item("tb1_J0133") = 0) Or (myReader.Item("tb1_J0111") <> wk_Day2)),
                                        Refer2("別表07", "金額",
                                            "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & wk_AJSKBN3_s2_1 & " And SH <= " & wk_Day2 & " And EH >= " & wk_Day2,
                                            "") + wk_AGg3_s2_1,
                                        myReader.Item("tb1_J0133")),
                                     0))

                    '別表７（wk_J0136の区分）
                    Dim JSKBN3_s3_2 As Decimal = If(((wk_J0136 >= 1) And (wk_J0136 <= 4)),
                                                    wk_J0136 + 10,
                                                    99)
                    ' J0136 codes 1 to 4 become 別表07 区分 11 to 14, the same shift by 10 used for
                    ' J0034.
                    Dim wk_AJPGGK3_s3_2 As Decimal = If(((wk_J0136 >= 1) And (wk_J0136 <= 4)),
                                                        Refer2("別表07", "加算金額",
                                                               "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & JSKBN3_s3_2 & " And SH <= " & wk_Day2 & " And EH >= " & wk_Day2,
                                                               ""),
                                                        0)
                    Dim bai3_s3_2 As Decimal = If(((wk_J0136 >= 1) And (wk_J0136 <= 4)),
                                                  Refer2("別表07", "増加被保険者",
                                                         "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & JSKBN3_s3_2 & " And SH <= " & wk_Day2 & " And EH >= " & wk_Day2,
                                                         ""),
                                                  0)
                    Dim wk_SH3_s3_2 As Decimal = If(((wk_J0136 >= 1) And (wk_J0136 <= 4)),
                                                    Refer2("別表07", "SH",
                                                           "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & JSKBN3_s3_2 & " And SH <= " & wk_Day2 & " And EH >= " & wk_Day2,
                                                           ""),
                                                    0)
                    ' The same step formula for the J0136 band. wk_J0137 uses it only when that
                    ' amount is recalculated.
                    Dim Gg3_s3_2 As Decimal = If(bai3_s3_2 <> 0,
                                                 cm.Round((wk_Day2 - wk_SH3_s3_2) / bai3_s3_2, 0, TALBETRA.clsKeisan.enumHasuu.ROUNDDOWN) * wk_AJPGGK3_s3_2, 0)

                    'wk_J0137
                    Dim wk_J0137 As Decimal = If(hm_SELKBN = 1, myReader.Item("tb1_J0137"),
                                  If(((wk_J0136 >= 1) And (wk_J0136 <= 4)),
                                     If(((myReader.Item("tb1_J0137") = 0) Or (myReader.Item("tb1_J0111") <> wk_Day2)),
                                        Refer2("別表07", "金額",
                                            "NENDO ='" & myReader.Item("tb1_NENDO") & "' And DIV = 2 And 区分 = " & JSKBN3_s3_2 & " And SH <= " & wk_Day2 & " And EH >= " & wk_Day2,
                                            "") + Gg3_s3_2,
                                        myReader.Item("tb1_J0137")),
                                     0))

                    '単位数合計
                    Dim wk_A_J0036 As Decimal = wk_J0022 + wk_J0024 + wk_J0032_A + wk_J0035_A
                    '複合サービス費\単位数合計
                    Dim wk_A_J0138 As Decimal = wk_J0131 + wk_J0133 + wk_J0134 + wk_J0137
                    '総数\単位数
                    Dim wk_A_J0139 As Decimal = wk_A_J0036 + wk_A_J0138
                    '限度額
                    Dim wk_A_J0043 As Decimal = wk_J0051 + wk_J0141
                    '支給単位数
                    Dim wk_A_J0051 As Decimal
                    ' Payment units are the smaller of the total units and the limit, times the
                    ' rate divided by 100, taken down to whole units. For example, a total of
                    ' 12000, a limit of 10000 and a rate of 90 give 10000 × 90 / 100 = 9000. With
                    ' a limit of 15000, the same inputs give 12000 × 90 / 100 = 10800.
                    If wk_A_J0139 > wk_A_J0043 Then
                        wk_A_J0051 = cm.Round(wk_A_J0043 * wk_SiKyuTyoueki / 100, 0, TALBETRA.clsKeisan.enumHasuu.ROUNDDOWN)
                    Else
                        wk_A_J0051 = cm.Round(wk_A_J0139 * wk_SiKyuTyoueki / 100, 0, TALBETRA.clsKeisan.enumHasuu.ROUNDDOWN)
                    End If

                    '請求額集計欄
                    Dim wk_S021_1 As Decimal = wk_J0082 + wk_J0112 + wk_J0182 + wk_J0142 + wk_J0522
                    ' wk_S021_1 sums the looked-up claim values and wk_S021_2 sums the matching
                    ' stored tb1 values. Their difference fills J0073 and J0074.
                    Dim wk_S021_2 As Decimal = wk_J0082a + wk_J0092 + wk_J0142a + wk_J0122 + wk_J0172

                    'sSql作成
                    sSql = "UPDATE JISY01 SET "
                    ' J0031 and J0111 save the current band values. The next run compares against
                    ' them to decide whether the banded amounts need a fresh lookup.
                    sSql = sSql + " J0031 =  " & wk_Day1
                    ' J0023_A and J0132 are written as quoted text, while the other codes are
                    ' written as bare numbers. J0033_A is always cleared to an empty string.
                    sSql = sSql + ",J0023_A =  '" & wk_J0023_A & "'"
                    sSql += ",J0033_A =  " & "''"
                    sSql = sSql + ",J0034 =  " & wk_J0034
                    ' This recomputes the same sum as wk_A_J0036.
                    sSql = sSql + ",J0036_A =  " & (wk_J0022 + wk_J0024 + wk_J0032_A + wk_J0035_A)
                    sSql = sSql + ",J0111 =  " & wk_Day2
                    sSql = sSql + ",J0132 =  '" & wk_J0132 & "'"
                    sSql = sSql + ",J0136 =  " & wk_J0136
                    sSql = sSql + ",J0022 =  " & wk_J0022
                    sSql = sSql + ",J0024 =  " & wk_J0024
                    sSql = sSql + ",J0035_A = " & wk_J0035_A
                    sSql = sSql + ",J0131 =  " & wk_J0131
                    sSql = sSql + ",J0133 =  " & wk_J0133
                    sSql = sSql + ",J0137 =  " & wk_J0137
                    sSql = sSql + ",J0138 =  " & wk_A_J0138
                    sSql = sSql + ",J0139 =  " & wk_A_J0139
                    ' These two lookups repeat the JISY041 queries behind wk_J0051 and wk_J0141,
                    ' so J0041_A + J0042_A equals the J0043 written next.
                    sSql = sSql + ",J0041_A =  " & Refer2("JISY041", "J0051", "NENDO = '" & myReader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader.Item("tb1_TCD") & " And " & "HCD" & " = " & myReader.Item("tb1_HCD"), "")
                    sSql = sSql + ",J0042_A =  " & Refer2("JISY041", "J0141", "NENDO = '" & myReader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader.Item("tb1_TCD") & " And " & "HCD" & " = " & myReader.Item("tb1_HCD"), "")
                    sSql = sSql + ",J0043 =  " & wk_A_J0043
                    sSql = sSql + ",J0051 =  " & wk_A_J0051
                    ' Each pair splits the difference between a computed value and a stored one
                    ' into two non-negative columns, at most one of them non-zero. For example, a
                    ' computed 9000 against a stored J0052 of 9500 gives J0053 = 0 and J0054 =
                    ' 500. Equal values give 0 in both.
                    sSql = sSql + ",J0053 =  " & If(wk_A_J0051 > wk_J0052, wk_A_J0051 - wk_J0052, 0)
                    sSql = sSql + ",J0054 =  " & If(wk_J0052 > wk_A_J0051, wk_J0052 - wk_A_J0051, 0)
                    ' J0061 sums four lookups: JISY101 J0533 and JISY102 J0533+J0633, each for DIV
                    ' 00 and DIV 01. A second column expression is passed to Refer2 as one
                    ' argument.
                    sSql = sSql + ",J0061 =  " & (Refer2("JISY101", "J0533", "NENDO = '" & myReader.Item("tb1_NENDO") & "' And TCD = " & myReader.Item("tb1_TCD") & " And HCD = " & myReader.Item("tb1_HCD") & " And DIV = 00", "") +
                                                  Refer2("JISY102", "J0533+J0633", "NENDO = '" & myReader.Item("tb1_NENDO") & "' And TCD = " & myReader.Item("tb1_TCD") & " And HCD = " & myReader.Item("tb1_HCD") & " And DIV = 00", "") +
                                                  Refer2("JISY101", "J0533", "NENDO = '" & myReader.Item("tb1_NENDO") & "' And TCD = " & myReader.Item("tb1_TCD") & " And HCD = " & myReader.Item("tb1_HCD") & " And DIV = 01", "") +
                                                  Refer2("JISY102", "J0533+J0633", "NENDO = '" & myReader.Item("tb1_NENDO") & "' And TCD = " & myReader.Item("tb1_TCD") & " And HCD = " & myReader.Item("tb1_HCD") & " And DIV = 01", ""))
                    ' J0062 to J0064 and J0066 are copied from single JISY07041 columns. J0065
                    ' adds JISY101 J0071 for DIV 00 and DIV 01.
                    sSql = sSql + ",J0062 =  " & Refer2("JISY07041", "J5242", "NENDO = '" & myReader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader.Item("tb1_TCD") & " And " & "HCD" & " = " & myReader.Item("tb1_HCD"), "")
                    sSql = sSql + ",J0063 =  " & Refer2("JISY07041", "J5323", "NENDO = '" & myReader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader.Item("tb1_TCD") & " And " & "HCD" & " = " & myReader.Item("tb1_HCD"), "")
                    sSql = sSql + ",J0064 =  " & Refer2("JISY07041", "J5283", "NENDO = '" & myReader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader.Item("tb1_TCD") & " And " & "HCD" & " = " & myReader.Item("tb1_HCD"), "")
                    sSql = sSql + ",J0065 =  " & (Refer2("JISY101", "J0071", "NENDO = '" & myReader.Item("tb1_NENDO") & "' And TCD = " & myReader.Item("tb1_TCD") & " And HCD = " & myReader.Item("tb1_HCD") & " And DIV = 00", "") +
                                                  Refer2("JISY101", "J0071", "NENDO = '" & myReader.Item("tb1_NENDO") & "' And TCD = " & myReader.Item("tb1_TCD") & " And HCD = " & myReader.Item("tb1_HCD") & " And DIV = 01", ""))
                    sSql = sSql + ",J0066 =  " & Refer2("JISY07041", "J5561", "NENDO = '" & myReader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader.Item("tb1_TCD") & " And " & "HCD" & " = " & myReader.Item("tb1_HCD"), "")
                    sSql = sSql + ",J0071 =  " & wk_S021_1
                    sSql = sSql + ",J0072 =  " & wk_S021_2
                    ' This is the same positive-part split as J0053/J0054, applied to the claim
                    ' totals.
                    sSql = sSql + ",J0073 =  " & If(wk_S021_1 > wk_S021_2, wk_S021_1 - wk_S021_2, 0)
                    sSql = sSql + ",J0074 =  " & If(wk_S021_2 > wk_S021_1, wk_S021_2 - wk_S021_1, 0)
                    ' J0081, J0091, J0121, J0141 and J0171 receive the looked-up JISY12 values.
                    ' Each is followed by its over and under columns against the stored
                    ' counterpart.
                    sSql = sSql + ",J0081 =  " & wk_J0082
                    sSql = sSql + ",J0083 =  " & If(wk_J0082 > wk_J0082a, wk_J0082 - wk_J0082a, 0)
                    sSql = sSql + ",J0084 =  " & If(wk_J0082a > wk_J0082, wk_J0082a - wk_J0082, 0)
                    sSql = sSql + ",J0091 =  " & wk_J0112
                    sSql = sSql + ",J0093 =  " & If(wk_J0112 > wk_J0092, wk_J0112 - wk_J0092, 0)
                    sSql = sSql + ",J0094 =  " & If(wk_J0092 > wk_J0112, wk_J0092 - wk_J0112, 0)
                    sSql = sSql + ",J0121 =  " & wk_J0142
                    sSql = sSql + ",J0123 =  " & If(wk_J0142 > wk_J0122, wk_J0142 - wk_J0122, 0)
                    sSql = sSql + ",J0124 =  " & If(wk_J0122 > wk_J0142, wk_J0122 - wk_J0142, 0)
                    sSql = sSql + ",J0141 =  " & wk_J0182
                    sSql = sSql + ",J0143 =  " & If(wk_J0182 > wk_J0142a, wk_J0182 - wk_J0142a, 0)
                    sSql = sSql + ",J0144 =  " & If(wk_J0142a > wk_J0182, wk_J0142a - wk_J0182, 0)
                    sSql = sSql + ",J0171 =  " & wk_J0522
                    sSql = sSql + ",J0173 =  " & If(wk_J0522 > wk_J0172, wk_J0522 - wk_J0172, 0)
                    sSql = sSql + ",J0174 =  " & If(wk_J0172 > wk_J0522, wk_J0172 - wk_J0522, 0)
                    ' Writing the rate back means a row with J0901 = 1 keeps its own J0160
                    ' unchanged, and any other row receives the master rate.
                    sSql = sSql + ",J0160 =  " & wk_SiKyuTyoueki

                    ' Each UPDATE targets one row by PKSEQ, so the rows are updated one by one in
                    ' the order the reader returns them.
                    sSql += " where PKSEQ = " & myReader.Item("tb1_PKSEQ") & ";"

                    'sSql発行（給付費請求内訳書テーブル側）
                    Call db.ExecuteSql(sSql)

                End While

            End If

            ' This is reached only when every row has been read and updated without an exception.
            rtn = True

        Catch ex As Exception
            ' The message gets the method name in front, and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J01更2 " & ex.Message, ex)
        Finally
            ' The reader is null only when the select failed before it was assigned.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' This returns True whenever the method returns at all, because failures leave through the
        ' rethrow instead.
        Return rtn

    End Function

End Class
