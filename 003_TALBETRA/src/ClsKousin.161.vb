' Recomputes derived columns of JISY08F21F rows for year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' either for insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ alone or for every insurer flagged SEL = 1 in 保険者マスタ. Each
' selected row is read once and rates are looked up through Refer2. Amounts are derived from those
' rates, and an UPDATE is issued for that row by PKSEQ while the reader stays open. Any failure is
' rethrown with the function name prefixed; otherwise True is returned, including when no row
' matches.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsKousin

    'J07021FZ更1　国保（主入力：事業費調整額）（予防接種実施体制加算追記のため実施）
    Public Function J07021FZ更1(ByVal gikbn1 As Integer) As Boolean
        Dim rd As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim sql As String
        Dim KANSYA As Integer
        Dim AMARI As Integer

        sql = "select "
        'データユニークキー
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        'データ種別
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        '事業名
        sql = sql & ",tb1.J0001 as tb1_J0001"
        '連合会コード
        sql = sql & ",tb1.J0002 as tb1_J0002"
        '支部コード
        sql = sql & ",tb1.J0003 as tb1_J0003"
        '保険者コード
        sql = sql & ",tb1.J0004 as tb1_J0004"
        sql = sql & ",tb1.J0010 as tb1_J0010"
        '公費負担額
        sql = sql & ",tb1.J0011 as tb1_J0011"
        '一部負担金
        sql = sql & ",tb1.J0012 as tb1_J0012"
        sql = sql & ",tb1.J0013 as tb1_J0013"
        '療養給付費負担金等損失額
        sql = sql & ",tb1.J0014 as tb1_J0014"
        '介還額
        sql = sql & ",tb1.J0015 as tb1_J0015"
        '事業費調整額
        sql = sql & ",tb1.J0016 as tb1_J0016"
        sql = sql & ",tb1.J0017 as tb1_J0017"
        sql = sql & ",tb1.J0018 as tb1_J0018"
        sql = sql & ",tb1.J0019 as tb1_J0019"


        sql = sql & " from JISY08F21F as tb1"
        sql = sql & "  where "
        sql = sql & "tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and "
        sql = sql & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and "
        ' gikbn1 is embedded as a literal: with 0 only the current insurer's rows match, with 1
        ' only insurers whose master row has SEL = 1, and any other value matches nothing.
        sql = sql & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0)" &
                    " or ( " & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)" & "  = " & "1" & "  and   " & gikbn1.ToString & "= 1))" & "  and "
        ' Only insurer codes from 1 to 887 are fetched.
        sql = sql & " tb1.HCD between 001 and 887 "
        Try
            'データ取得
            rd = db.ExecuteSql2(sql)

            If rd.HasRows = True Then
                Do Until rd.Read = False
                    Dim NENDO As Date = rd.Item("tb1_NENDO")
                    Dim HCD As Decimal = rd.Item("tb1_HCD")
                    Dim J0001 As String
                    If IsDBNull(rd.Item("tb1_J0001")) Then
                        J0001 = ""
                    Else
                        J0001 = rd.Item("tb1_J0001")
                    End If
                    ' These amount columns are read without a DBNull check, so a null in any of
                    ' them fails the conversion and aborts the run through the Catch.
                    Dim J0011 As Decimal = rd.Item("tb1_J0011")
                    Dim J0012 As Decimal = rd.Item("tb1_J0012")
                    Dim J0014 As Decimal = rd.Item("tb1_J0014")
                    Dim J0015 As Decimal = rd.Item("tb1_J0015")
                    Dim J0016 As Decimal = rd.Item("tb1_J0016")
                    Dim KIJUN_RITU As Decimal
                    ' The base rate depends on the insurer code range: 1–299 reads 基礎率 with 区分コード
                    ' 09, and 300–887 reads it with 13.
                    If HCD >= 1 And HCD <= 299 Then
                        KIJUN_RITU = Refer2("基礎率", "率", "年度 = '" & NENDO & "' And 区分コード = 09", "")
                    ElseIf HCD >= 300 And HCD <= 887 Then
                        KIJUN_RITU = Refer2("基礎率", "率", "年度 = '" & NENDO & "' And 区分コード = 13", "")
                    Else
                        KIJUN_RITU = 0
                    End If
                    ' The adjustment rate comes from 附表事業名, keyed by year, 区分 2 and the row's
                    ' business code J0001.
                    Dim TYOUSEI_RITU As Decimal = Refer2("附表事業名", "調整率", "NENDO = '" & NENDO & "' And 区分 = 2 And CD = '" & J0001.Replace("'", "''") & "'", "")
                    'J07021FZと同じ処理
                    Dim TEMP02 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(((J0011 - J0014) * TYOUSEI_RITU), 0, ClsCommon.Roundkbn.五捨六入))
                    ' Continuing, TEMP03 is 400 × 8 / 10 = 320; with base rate 0.1, TEMP04 is 40
                    ' and TEMP05 is 360.
                    Dim TEMP03 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(((TEMP02 * 8) / 10), 0, ClsCommon.Roundkbn.五捨六入))
                    Dim TEMP04 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((TEMP02 * KIJUN_RITU), 0, ClsCommon.Roundkbn.五捨六入))
                    Dim TEMP05 As Decimal = TEMP03 + TEMP04

                    ' With J0016 60, TEMP06 is 800 × 0.8 + 60 = 700, TEMP07 is 700 / 800 = 0.875
                    ' to eight places, and TEMP08 is 0.875 × 400 = 350.
                    Dim TEMP06 As Decimal = String.Format("{0:###,###,###,##0}", (cm.Round(((J0011 - J0014) * 8 / 10), 0, ClsCommon.Roundkbn.五捨六入)) + J0016)
                    ' A zero base J0011 − J0014 sets TEMP07 to 0 instead of dividing.
                    Dim TEMP07 As Decimal = If(J0011 - J0014 = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round((TEMP06 / (J0011 - J0014)), 8, ClsCommon.Roundkbn.四捨五入)))
                    Dim TEMP08 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((TEMP07 * TEMP02), 0, ClsCommon.Roundkbn.五捨六入))

                    ' TEMP10 applies the adjustment rate to J0012 alone, for example 100 × 0.5 =
                    ' 50.
                    Dim TEMP10 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((J0012 * TYOUSEI_RITU), 0, ClsCommon.Roundkbn.五捨六入))

                    Dim J0017 As Decimal
                    Dim J0018 As Decimal
                    Dim J0019 As Decimal
                    ' DIV chooses the result: 1–15 takes TEMP05, 16–30 takes TEMP08, and anything
                    ' else takes TEMP10.
                    If rd.Item("tb1_DIV") >= 1 And rd.Item("tb1_DIV") <= 15 Then
                        J0017 = TEMP05
                    ElseIf rd.Item("tb1_DIV") >= 16 And rd.Item("tb1_DIV") <= 30 Then
                        J0017 = TEMP08
                    Else
                        J0017 = TEMP10
                    End If
                    ' The local J0017 holds the chosen amount and is written to column J0019,
                    ' while column J0017 receives the adjustment rate and J0018 receives TEMP02.
                    sql = "UPDATE JISY08F21F SET "
                    'J07021FZと同じ処理
                    sql = sql & " J0001 = " & " '" & J0001.Replace("'", "''") & "'"
                    If J0001 = "" Then
                        sql = sql & ",J0002 = " & " ''"
                        sql = sql & ",J0003 = " & " ''"
                        sql = sql & ",J0004 = " & " ''"
                    Else
                        ' A non-empty J0001 is split into three two-character codes at offsets 0,
                        ' 2 and 4, so it needs at least six characters or Substring throws.
                        sql = sql & ",J0002 = " & " '" & J0001.Substring(0, 2).Replace("'", "''") & "'"
                        sql = sql & ",J0003 = " & " '" & J0001.Substring(2, 2).Replace("'", "''") & "'"
                        sql = sql & ",J0004 = " & " '" & J0001.Substring(4, 2).Replace("'", "''") & "'"
                    End If
                    ' J0010 takes the 中名称 of the same 附表事業名 entry that supplied the adjustment
                    ' rate.
                    sql = sql & ",J0010 = " & " '" & Replace(Refer("附表事業名", "中名称", "NENDO = '" & NENDO & "' And 区分 = 2 And CD = '" & J0001.Replace("'", "''") & "'", ""), "'", "''") & "'"
                    ' Example: J0011 1000, J0012 100, J0014 200 and J0015 50 give J0013 650.
                    sql = sql & ",J0013 = " & " " & J0011 - J0012 - J0014 - J0015
                    sql = sql & ",J0017 = " & " " & TYOUSEI_RITU
                    sql = sql & ",J0018 = " & " " & TEMP02
                    sql = sql & ",J0019 = " & " " & J0017
                    sql += " where PKSEQ = " & rd.Item("tb1_PKSEQ") & ";"
                    ' Each row is updated on its own by PKSEQ as soon as it has been read.
                    db.ExecuteSql(sql)
                Loop
            End If

            ' This is reached only after every fetched row has been updated; an empty result also
            ' returns True.
            ret = True
        Catch ex As Exception
            ' The function name is prefixed to the message, and the original error is kept as the
            ' inner exception.
            Throw New Exception("J07021FZ更1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on every path, including after an error.
            If rd IsNot Nothing Then rd.Dispose()
        End Try
        Return ret
    End Function


End Class
