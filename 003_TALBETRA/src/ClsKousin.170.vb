' Refreshes the rows of JISY08F21A for the selected year, prefecture and insurer(s). For each row
' it copies columns J0001–J0010 and the ratio J0017 from the JISY08F21C row with the same
' NENDO/TCD/HCD/DIV key. It also reads a base rate from 基礎率 (区分コード 09), derives the 高額 amounts and
' writes one UPDATE per row by PKSEQ. Option Strict Off is what lets reader values be compared and
' concatenated without casts.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Web

Partial Public Class ClsKousin

    '県番号
    '保険者番号
    '年度

    '**********************************************************************************************
    '*  処理名　：月報ファイルD作成（市町村別）データセット
    '*
    '*  構文　　：Function J07025F更1()
    '*
    '*  機能　　：市町村別給付実績表（高額レセプト等）より後期高齢分を更新する
    '*  
    '*  備考　　：[月報]－[月報ファイルD作成（市町村別）]
    '**********************************************************************************************
    Public Function J07025F更1(ByVal gikbn1 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing          'DB用
        Dim Ret As Boolean = False
        Dim wSQL As String
        Dim wNENDO As Date
        Dim w_高A As Decimal
        Dim w_高B As Decimal
        Dim w_高C As Decimal
        Dim w_counts As Decimal
        Dim w_割合 As Decimal
        Dim w_算定額 As Decimal
        Dim w_率 As Decimal
        Dim w_分担金 As Decimal
        Dim 計算1 As Decimal
        Dim 計算2 As Decimal
        Dim 計算3 As Decimal
        Dim 計算4 As Decimal
        Dim 計算5 As Decimal

        wSQL = "select "
        wSQL = wSQL & " tb1.PKSEQ as tb1_PKSEQ" 'PKSEQ
        wSQL = wSQL & ",tb1.NENDO as tb1_NENDO" '年度
        wSQL = wSQL & ",tb1.TUKI as tb1_TUKI" '月
        wSQL = wSQL & ",tb1.TCD as tb1_TCD" '都道府県コード
        wSQL = wSQL & ",tb1.HCD as tb1_HCD" '保険者コード
        wSQL = wSQL & ",tb1.DIV as tb1_DIV" '対象
        wSQL = wSQL & ",tb1.CHKKEY as tb1_CHKKEY" 'CHKKEY
        wSQL = wSQL & ",tb1.J0001 as tb1_J0001" '被保険者
        wSQL = wSQL & ",tb1.J0002 as tb1_J0002" '75歳以上
        wSQL = wSQL & ",tb1.J0003 as tb1_J0003" '日数
        wSQL = wSQL & ",tb1.J0004 as tb1_J0004" '一般分
        wSQL = wSQL & ",tb1.J0010 as tb1_J0010" '後期(2)
        wSQL = wSQL & ",tb1.J0011 as tb1_J0011" '計(3)
        wSQL = wSQL & ",tb1.J0012 as tb1_J0012" '医療費　療養の給付
        wSQL = wSQL & ",tb1.J0013 as tb1_J0013" '医療費　食事療養の給付
        wSQL = wSQL & ",tb1.J0014 as tb1_J0014" '一部負担金
        wSQL = wSQL & ",tb1.J0015 as tb1_J0015" '拠出金
        wSQL = wSQL & ",tb1.J0016 as tb1_J0016" '高額療養費
        wSQL = wSQL & ",tb1.J0017 as tb1_J0017" '割合
        wSQL = wSQL & ",tb1.J0018 as tb1_J0018" '拠出金算定額
        wSQL = wSQL & ",tb1.J0019 as tb1_J0019" '分担金
        wSQL = wSQL & " from JISY08F21A as tb1"
        ' gikbn1 = 0 selects only the current insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1 = 1 selects every
        ' insurer whose 保険者マスタ SEL is 1, and any other value matches no row; HCD is further
        ' limited to 1–299.
        wSQL = wSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " & gikbn1.ToString & "= 1)) " & " and " & " tb1.HCD between 001 and 299 "

        Try

            ' The reader stays open while the loop issues each UPDATE through db.ExecuteSql.
            rs = db.ExecuteSql2(wSQL)

            ' 存在？
            If rs.HasRows Then

                '該当データあり
                Do While rs.Read()
                    wNENDO = rs("tb1_NENDO")
                    計算1 = rs("tb1_J0011") '３,計
                    計算2 = rs("tb1_J0012") ' １,療養の給付
                    計算3 = rs("tb1_J0014") ' ５,一部負担金
                    計算4 = rs("tb1_J0015") ' ９,拠出金
                    計算5 = rs("tb1_J0016") '１０,高額療養費（再掲）

                    ' The ratio comes from the JISY08F21C row with the same four-part key as the
                    ' current row.
                    w_割合 = Refer2("JISY08F21C", "J0017", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD") & " And " & "DIV" & " = " & rs("tb1_DIV"), "")

                    ' 基礎率を取得する
                    w_counts = Refer2("基礎率", "率", "年度 = '" & wNENDO & "'" & " And " & "区分コード = 09", "")

                    ' 高A = rounded (計 − 一部負担金) × 割合. For example, (1,000,000 − 200,000) × 0.1 =
                    ' 80,000. Each result is formatted with digit grouping and parsed back to
                    ' Decimal.
                    w_高A = CDec(String.Format("{0:###,###,###,##0}", cm.Round(((計算1 - 計算3) * w_割合), 0, 1))) '１２,高額療養費相当療養給付費（一般）該当額a
                    ' 高C is 9/10 of 高A, so 80,000 gives 72,000.
                    w_高C = CDec(String.Format("{0:###,###,###,##0}", cm.Round((w_高A * CDec(9)) / CDec(10), 0, 1)))  '１３,高額療養費相当療養給付費（一般） c
                    ' w_counts is reused: it switches from the base rate to 高A × rate, so a rate
                    ' of 0.05 gives 4,000, and the next line makes it 72,000 + 4,000 = 76,000.
                    w_counts = CDec(String.Format("{0:###,###,###,##0}", cm.Round(w_高A * w_counts, 0, 1)))     '１６,一般分積算額　１２（a）Ｘ基礎率
                    w_counts = w_高C + w_counts

                    ' With 800,000 after the burden and a 高額療養費 of 50,000, 算定額 = 720,000 + 50,000
                    ' = 770,000.
                    w_算定額 = CDec(String.Format("{0:###,###,###,##0}", cm.Round(((計算1 - 計算3) * CDec(9)) / CDec(10), 0, 1) + 計算5))
                    '１８,拠出金算定額計算（１．療養の給付−５．一部負担金）×９/１０＋１０．高額療養費（再掲）

                    w_率 = CDec(If(計算1 - 計算3 = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(w_算定額 / (計算1 - 計算3), 8, 0))))
                    ' 率 is 算定額 / (計 − 一部負担金) kept to 8 decimals, or 0 when that difference is
                    ' zero, which avoids a division by zero. Here 770,000 / 800,000 = 0.9625, so
                    ' 高B = 0.9625 × 80,000 = 77,000.
                    w_高B = CDec(String.Format("{0:###,###,###,##0}", cm.Round(w_率 * w_高A, 0, 1)))
                    ' 高C is overwritten only after its 9/10 value has gone into w_counts, so the
                    ' order of these steps matters.
                    w_高C = CDec(String.Format("{0:###,###,###,##0}", cm.Round(計算2 * w_割合, 0, 1))) '療養の給付×割合

                    ' DIV 1–9 takes the base-rate total, DIV 10–18 takes 高B, and every other DIV
                    ' takes 療養の給付 × 割合.
                    w_分担金 = If(rs("tb1_DIV") >= 1 And rs("tb1_DIV") <= 9, w_counts, If(rs("tb1_DIV") >= 10 And rs("tb1_DIV") <= 18, w_高B, w_高C))

                    wSQL = "UPDATE JISY08F21A SET "
                    ' J0001–J0010 are written as quoted text, with embedded single quotes doubled.
                    wSQL = wSQL & " J0001 =  '" & Replace(Refer("JISY08F21C", "J0001", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD") & " And " & "DIV" & " = " & rs("tb1_DIV"), ""), "'", "''") & "'"
                    wSQL = wSQL & ",J0002 =  '" & Replace(Refer("JISY08F21C", "J0002", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD") & " And " & "DIV" & " = " & rs("tb1_DIV"), ""), "'", "''") & "'"
                    wSQL = wSQL & ",J0003 =  '" & Replace(Refer("JISY08F21C", "J0003", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD") & " And " & "DIV" & " = " & rs("tb1_DIV"), ""), "'", "''") & "'" '日数
                    wSQL = wSQL & ",J0004 =  '" & Replace(Refer("JISY08F21C", "J0004", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD") & " And " & "DIV" & " = " & rs("tb1_DIV"), ""), "'", "''") & "'"

                    wSQL = wSQL & ",J0010 =  '" & Replace(Refer("JISY08F21C", "J0010", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD") & " And " & "DIV" & " = " & rs("tb1_DIV"), ""), "'", "''") & "'"
                    ' J0013 is the remainder 計 − 療養の給付 − 一部負担金 − 拠出金. For example, 1,000,000 −
                    ' 700,000 − 200,000 − 50,000 = 50,000.
                    wSQL = wSQL & ",J0013 =  " & (計算1 - 計算2 - 計算3 - 計算4)
                    wSQL = wSQL & ",J0017 =  " & w_割合
                    wSQL = wSQL & ",J0018 =  " & w_高A
                    wSQL = wSQL & ",J0019 =  " & w_分担金

                    ' PKSEQ identifies the single row being updated.
                    wSQL += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"

                    db.ExecuteSql(wSQL)

                Loop

            End If

            ' Reaching this line means every matched row was updated; no matching rows also
            ' returns True.
            Ret = True

        Catch ex As Exception
            ' Failures are rethrown with the function name prefixed and the original exception
            ' kept as the inner one, so the caller never sees False from an error.
            Throw New Exception("J07025F更1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure.
            If rs IsNot Nothing Then rs.Dispose() : rs = Nothing
        End Try

        Return Ret
    End Function

End Class
