' Recomputes the derived amounts of the national health insurance association rows of JISY08F11C
' for the current year and prefecture, then writes them back row by row. One reader selects the
' rows. For each row, values are fetched from JISY08F121 through Refer and Refer2, matched on
' NENDO, TCD, HCD and DIV, and a rate is fetched from 基礎率. Amounts are derived with cm.Round, and
' each row gets its own UPDATE by PKSEQ through db.ExecuteSql. The globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ feed the row filter, so they must hold the wanted year, prefecture and insurer
' before the call.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    '広域処理用　全体の都道府県、保険者番号　新栄対象国保組合


    '-----------------------------------------------------------------
    '機能：保険者_基準収入額申請書(国保組合分)(JISY08F11C)のUPDATEを行う
    '
    '引数：gikbn1:議決区分
    '　　　　　1:第１回議決、2:特別調整交付金 、3:増加（補正）、4:減少（補正）
    '　　　　　10:第１回議決補正後、11:第２回議決補正後、12:第３回議決補正後、
    '　　　　　13:第４回議決補正後
    '戻値：True:成功､False:失敗
    '---------------------------------------------------------------
    Public Function J07013F更1(ByVal gikbn1 As Integer) As Boolean
        ' Every path that does not throw reaches the True assignment after the loop, including the
        ' case with no rows, so callers see failure only as the rethrown exception.
        J07013F更1 = False

        Dim rs1 As OdbcDataReader = Nothing

        Dim wSQL As String = "" 'SQL文

        Dim wHCD As String 'J0001 票数
        Dim wNENDO As Date    '年度
        Dim wJ0011 As Decimal 'J0011 総所得金額の（1）
        Dim wJ0012 As Decimal 'J0012 総所得金額の（2）
        Dim wﾆｭｳﾘｮｸﾌﾗｸﾞ As Decimal 'J0020 入力フラグ
        Dim wJ0002うち県補助分 As Decimal
        Dim wJ0003うち県調整交付金分 As Decimal
        Dim wJ0014 As Decimal

        Dim wJ0015 As Decimal 'J0015  総所得金額の（17）
        Dim wJ0016 As Decimal 'J0016  総所得金額の（17）

        Dim w調整交付金経由率 As Decimal
        Dim w調整交付金 As Decimal
        Dim w保険料相当額の額 As Decimal '保険料相当額の額

        Dim w被保険者1人当たり保険料 As Decimal
        Dim w健保分1 As Decimal
        Dim w国庫負担金 As Decimal
        Dim w被保険者調定額 As Decimal

        '更新SQL
        Dim upSQL As String   'SQL文

        Dim wJ0018 As Decimal 'J0018  


        'データリーダー作成
        wSQL = "select "
        wSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        wSQL &= ",tb1.NENDO as tb1_NENDO"
        wSQL &= ",tb1.TUKI as tb1_TUKI"
        wSQL &= ",tb1.TCD as tb1_TCD"
        wSQL &= ",tb1.HCD as tb1_HCD"
        wSQL &= ",tb1.DIV as tb1_DIV"
        wSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        wSQL &= ",tb1.J0001 as tb1_J0001"
        wSQL &= ",tb1.J0002 as tb1_J0002"
        wSQL &= ",tb1.J0003 as tb1_J0003"
        wSQL &= ",tb1.J0004 as tb1_J0004"
        wSQL &= ",tb1.J0010 as tb1_J0010"
        wSQL &= ",tb1.J0011 as tb1_J0011"
        wSQL &= ",tb1.J0012 as tb1_J0012"
        wSQL &= ",tb1.J0013 as tb1_J0013"
        wSQL &= ",tb1.J0014 as tb1_J0014"
        wSQL &= ",tb1.J0015 as tb1_J0015"
        wSQL &= ",tb1.J0016 as tb1_J0016"
        wSQL &= ",tb1.J0017 as tb1_J0017"
        wSQL &= ",tb1.J0018 as tb1_J0018"
        wSQL &= ",tb1.入力フラグ as tb1_入力フラグ"
        wSQL &= ",tb1.J0019 as tb1_J0019"
        wSQL &= " from JISY08F11C as tb1"
        wSQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"

        wSQL &= "  and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' gikbn1 is pasted into the SQL as a literal test. With 0, only the row of insurer
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, every insurer of the prefecture whose 保険者マスタ.SEL is 1
        ' matches. Any other value matches nothing, so the table is left as it is and True is
        ' still returned. In every case, only HCD 1 to 299 qualifies.
        wSQL &= "  and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        wSQL &= "  and   " & gikbn1.ToString & " = 0"
        wSQL &= ") or ( (select SEL from 保険者マスタ"
        wSQL &= " where "
        wSQL &= " TCD = tb1.TCD "
        wSQL &= " and "
        wSQL &= " HCD = tb1.HCD"
        wSQL &= ")  = 1 "
        wSQL &= " and   " & gikbn1.ToString & "= 1))"

        '対象は国保組合
        wSQL &= "  and  tb1.HCD between 001 and 299 "

        Try

            rs1 = db.ExecuteSql2(wSQL)

            If rs1.HasRows = True Then

                ' For each selected row, the J0001 looked up in JISY08F121 is written back into
                ' J0001 and also decides the input flag.
                While rs1.Read

                    'J0001 票数
                    wHCD = Refer("JISY08F121", "J0001", "NENDO = '" & rs1("tb1_NENDO") & "'" _
                                       & " And " & "TCD" & " = " & rs1("tb1_TCD") _
                                       & " And " & "HCD" & " = " & rs1("tb1_HCD") _
                                       & " And " & "DIV" & " = " & rs1("tb1_DIV"), "")


                    ' When the lookup gives an empty string, the flag is forced to 0, so this pass
                    ' recomputes J0018 and J0019 instead of keeping the stored values. Otherwise
                    ' the stored flag is kept and written back unchanged.
                    If wHCD = "" Then
                        '入力フラグ 初期値
                        wﾆｭｳﾘｮｸﾌﾗｸﾞ = 0
                    Else
                        '入力フラグ
                        wﾆｭｳﾘｮｸﾌﾗｸﾞ = rs1("tb1_入力フラグ")
                    End If

                    wNENDO = rs1("tb1_NENDO")

                    wJ0011 = rs1("tb1_J0011")
                    wJ0012 = rs1("tb1_J0012")

                    '被保険者数 (6)
                    wJ0014 = rs1("tb1_J0014")


                    wJ0015 = rs1("tb1_J0015")
                    wJ0016 = rs1("tb1_J0016")

                    '調整交付金経由率
                    w調整交付金経由率 = Refer2("基礎率", "率", "年度 = '" & wNENDO & "' And 区分コード = 09", "")

                    'J0017 調整交付金
                    w調整交付金 = Refer2("JISY08F121", "J0017", "NENDO = '" & rs1("tb1_NENDO") & "'" _
                                       & " And " & "TCD" & " = " & rs1("tb1_TCD") _
                                       & " And " & "HCD" & " = " & rs1("tb1_HCD") _
                                       & " And " & "DIV" & " = " & rs1("tb1_DIV"), "")


                    'J0018 保険料相当額の額
                    If wﾆｭｳﾘｮｸﾌﾗｸﾞ = 0 Then
                        ' Example: J0011 = 1000, J0014 = 200 and J0017 = 0.5 give (1000 - 200) *
                        ' 0.5 = 400.
                        w保険料相当額の額 = cm.Round((wJ0011 - wJ0014) * w調整交付金, 0, 1)
                    Else
                        ' With a nonzero flag, the stored J0018 is kept, so hand-entered amounts
                        ' survive this pass.
                        w保険料相当額の額 = rs1("tb1_J0018")
                    End If


                    '被保険者1人当たり保険料
                    wJ0018 = cm.Round(w保険料相当額の額 * 7 / 10, 0, 1)

                    '全体保険料
                    w健保分1 = cm.Round(w保険料相当額の額 * w調整交付金経由率, 0, 1)

                    ' The assessed amount is 7/10 of (J0011 - J0014), rounded, plus J0016. It is
                    ' the numerator of the ratio below.
                    w被保険者調定額 = cm.Round(((wJ0011 - wJ0014) * 7 / 10), 0, 1) + wJ0016

                    ' The ratio is kept to 8 digits and set to 0 when J0011 equals J0014, which
                    ' avoids a division by zero. It then scales J0018 into w国庫負担金.
                    Dim w被保険者 As Decimal = If((wJ0011 - wJ0014) = 0, 0, cm.Round(w被保険者調定額 / (wJ0011 - wJ0014), 8, 0))


                    w国庫負担金 = cm.Round(w被保険者 * w保険料相当額の額, 0, 1)

                    Dim w被保険者1人当たり保険料New As Decimal
                    Dim w調整交付金_基本分必要額New As Decimal
                    Dim w被保険者1人当たり保険料_基本分必要額 As Decimal

                    ' When the flag is nonzero, all three candidates are the stored J0019, so the
                    ' DIV choice below writes J0019 back unchanged.
                    w被保険者1人当たり保険料New = If(wﾆｭｳﾘｮｸﾌﾗｸﾞ = 0, wJ0018 + w健保分1, rs1("tb1_J0019"))
                    w調整交付金_基本分必要額New = If(wﾆｭｳﾘｮｸﾌﾗｸﾞ = 0, w国庫負担金, rs1("tb1_J0019"))

                    'J0012 保険料相当額 + J0013  見込額(8)
                    w被保険者1人当たり保険料_基本分必要額 = If(wﾆｭｳﾘｮｸﾌﾗｸﾞ = 0, cm.Round(wJ0012 * w調整交付金, 0, 1), rs1("tb1_J0019"))

                    Dim J0019 As Decimal
                    ' DIV 1 to 15 takes 7/10 of J0018 plus J0018 times the 基礎率 rate. Continuing
                    ' the example with a rate of 0.1, this gives 280 + 40 = 320. DIV 16 to 30
                    ' takes w国庫負担金, and any other DIV takes J0012 times J0017, rounded.
                    J0019 = If(rs1("tb1_DIV") >= 1 And rs1("tb1_DIV") <= 15, w被保険者1人当たり保険料New,
                                 If(rs1("tb1_DIV") >= 16 And rs1("tb1_DIV") <= 30, w調整交付金_基本分必要額New,
                                 w被保険者1人当たり保険料_基本分必要額))


                    '-------------- 現行（３年目）反映 --------------
                    upSQL = "UPDATE JISY08F11C SET "
                    ' Text columns copied from JISY08F121 are put in single quotes, with any
                    ' embedded single quote doubled so the literal stays intact. Numeric columns
                    ' are appended unquoted.
                    upSQL = upSQL & " J0001 = " & " '" & Replace(wHCD, "'", "''") & "'"

                    '調整対象被保険者数 (3)
                    upSQL = upSQL & ",J0002 = " & " '" & Replace(Refer("JISY08F121", "J0002", "NENDO = '" & rs1("tb1_NENDO") & "'" _
                                       & " And " & "TCD" & " = " & rs1("tb1_TCD") _
                                       & " And " & "HCD" & " = " & rs1("tb1_HCD") _
                                       & " And " & "DIV" & " = " & rs1("tb1_DIV"), ""), "'", "''") & "'"

                    '未同意者 (4)
                    upSQL = upSQL & ",J0003 = " & " '" & Replace(Refer("JISY08F121", "J0003", "NENDO = '" & rs1("tb1_NENDO") & "'" _
                                       & " And " & "TCD" & " = " & rs1("tb1_TCD") _
                                       & " And " & "HCD" & " = " & rs1("tb1_HCD") _
                                       & " And " & "DIV" & " = " & rs1("tb1_DIV"), ""), "'", "''") & "'"

                    '調整後被保険者数 (5)
                    upSQL = upSQL & ",J0004 = " & " '" & Replace(Refer("JISY08F121", "J0004", "NENDO = '" & rs1("tb1_NENDO") & "'" _
                                       & " And " & "TCD" & " = " & rs1("tb1_TCD") _
                                       & " And " & "HCD" & " = " & rs1("tb1_HCD") _
                                       & " And " & "DIV" & " = " & rs1("tb1_DIV"), ""), "'", "''") & "'"

                    '保険料相当額 (9)
                    upSQL = upSQL & ",J0010 = " & " '" & Replace(Refer("JISY08F121", "J0010", "NENDO = '" & rs1("tb1_NENDO") & "'" _
                                       & " And " & "TCD" & " = " & rs1("tb1_TCD") _
                                       & " And " & "HCD" & " = " & rs1("tb1_HCD") _
                                       & " And " & "DIV" & " = " & rs1("tb1_DIV"), ""), "'", "''") & "'"

                    'A - (B + C + D + E)  (13)
                    upSQL = upSQL & ",J0013 = " & " " & (wJ0011 - wJ0012 - wJ0014 - wJ0015) & ""


                    '調整交付金
                    upSQL = upSQL & ",J0017 = " & " " & w調整交付金 & ""

                    'J0018  保険料相当額の額(14)
                    upSQL = upSQL & ",J0018 = " & " " & w保険料相当額の額 & ""

                    'J0019
                    upSQL = upSQL & ",J0019 = " & " " & J0019 & ""

                    '入力フラグ
                    upSQL = upSQL & ",入力フラグ = " & " " & wﾆｭｳﾘｮｸﾌﾗｸﾞ & ""
                    ' Each UPDATE is keyed only by the PKSEQ of the current reader row. J0013
                    ' above is stored as J0011 minus J0012, J0014 and J0015, whatever the input
                    ' flag.
                    upSQL += " where PKSEQ = " & rs1("tb1_PKSEQ") & ";"

                    ' Updates run one per row while the reader is still being read, so a row that
                    ' throws stops the loop and leaves later rows unprocessed.
                    db.ExecuteSql(upSQL)

                End While

            End If

            J07013F更1 = True

        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception for the caller.
            Throw New Exception("J07013F更1 " + ex.Message, ex)

        Finally
            ' The reader is disposed on both the success and the failure path, because rs1 stays
            ' Nothing if ExecuteSql2 throws.
            If rs1 IsNot Nothing Then
                rs1.Dispose()
            End If

        End Try

    End Function

End Class
