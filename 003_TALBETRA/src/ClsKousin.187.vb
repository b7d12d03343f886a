' Recalculates the amount columns of the JISY08F41C rows for the year and TCD held in the shared
' fields gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and writes them back one row at a time. A select picks the
' rows. For each row, the rate and text columns are read again from JISY08F41 using the same
' NENDO, TCD, HCD and DIV, and a base rate is read from 基礎率. An UPDATE keyed by PKSEQ then stores
' the copied text and the computed amounts.
Imports System.Data.Odbc

Partial Public Class ClsKousin
    '変数


    'クラス
#Region "J07043F更1"
    ''' <summary>
    ''' gikbn1 chooses the scope: 0 limits the rows to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 takes every
    ''' HCD whose 保険者マスタ row has SEL = 1, and any other value matches no rows.
    ''' </summary>
    Public Function J07043F更1(ByVal gikbn1 As Integer) As Boolean
        Dim er As OdbcDataReader = Nothing

        Dim s As Boolean = False
        'SQL文の設定
        Dim strSQL As String = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"

        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0002 as tb1_J0002"
        strSQL += ",tb1.J0003 as tb1_J0003"
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0010 as tb1_J0010"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0018 as tb1_J0018"
        strSQL += ",tb1.J0019 as tb1_J0019"

        strSQL += " from JISY08F41C as tb1"

        ' Both branches are also limited to HCD values 1 to 299, so rows outside that range are
        ' never recalculated.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                  " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                  " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                  " and   " & gikbn1.ToString & " = 0) or ( " & _
                  "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & _
                  " = 1 " & _
                  " and   " & gikbn1.ToString & "= 1))" & _
                  "  and  tb1.HCD between 001 and 299 "

        Try
            er = db.ExecuteSql2(strSQL, True)

            If er.HasRows = True Then
                While er.Read = True

                    ' The code reads o as J0011, c as J0012, a as J0014, d as J0015 and e as
                    ' J0016. It uses o - a as the pay base for most of the amounts below.
                    Dim nendo As Date = er.Item("tb1_NENDO")
                    Dim o As Decimal = er.Item("tb1_J0011")
                    Dim c As Decimal = er.Item("tb1_J0012")
                    Dim a As Decimal = er.Item("tb1_J0014")
                    Dim d As Decimal = er.Item("tb1_J0015")
                    Dim e As Decimal = er.Item("tb1_J0016")

                    Dim 標準報酬率 As Decimal
                    Dim 標準報酬額 As Decimal

                    ' Each amount is rounded with cm.Round, formatted to a whole number and
                    ' converted back, so the stored values carry no fractional part.
                    Dim f As Decimal

                    標準報酬率 = Refer2("JISY08F41", "J0017", "NENDO = '" & er.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & er.Item("tb1_TCD") & " And " & "HCD" & " = " & er.Item("tb1_HCD") & " And " & "DIV" & " = " & er.Item("tb1_DIV"), "")
                    ' f is the 基礎率 rate whose 区分コード is 09 for this row's year.
                    f = Refer2("基礎率", "率", "年度 = '" & nendo & "' And 区分コード = 09", "")

                    標準報酬額 = CDec(String.Format("{0:###,###,###,##0}", cm.Round((o - a) * 標準報酬率, 0, 1)))

                    ' The example uses o = 300000, a = 0 and a rate of 0.1, which gives 標準報酬額 =
                    ' 30000. 月額1 is 80% of that, 24000. With f = 0.05, 月額2 is 1500, so 計 is 25500.
                    Dim 月額1 As Decimal
                    Dim 月額2 As Decimal

                    月額1 = CDec(String.Format("{0:###,###,###,##0}", cm.Round(標準報酬額 * 8 / 10, 0, 1)))
                    月額2 = CDec(String.Format("{0:###,###,###,##0}", cm.Round(標準報酬額 * f, 0, 1)))

                    ' 合計額
                    Dim 計 As Decimal = 月額1 + 月額2

                    ' 掛金総額 is 80% of o - a plus e. 単価 divides it by o - a to 8 decimal places, and
                    ' it is set to 0 when o - a is 0 so that no division by zero occurs.
                    Dim 掛金総額 As Decimal

                    掛金総額 = CDec(String.Format("{0:###,###,###,##0}", cm.Round((o - a) * 8 / 10, 0, 1) + e))

                    '給料１円当たりの額
                    Dim 単価 As Decimal
                    単価 = CDec(If((o - a) = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(掛金総額 / (o - a), 8, 0))))


                    ' 前月計 scales the per-yen rate back up to the standard remuneration amount.
                    Dim 前月計 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(単価 * 標準報酬額, 0, 1)))
                    Dim 月額型 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(c * 標準報酬率, 0, 1)))

                    ' DIV selects the total that is stored: 1 to 9 uses 計, 10 to 18 uses 前月計, and
                    ' any other DIV uses 月額型, which is based on c rather than o - a.
                    Dim 計1 As Decimal = CDec(If(er.Item("tb1_DIV") >= 1 And er.Item("tb1_DIV") <= 9, 計, If(er.Item("tb1_DIV") >= 10 And er.Item("tb1_DIV") <= 18, 前月計, 月額型)))
                    '標準報酬月額のセット
                    strSQL = "UPDATE JISY08F41C SET "
                    'J0001 給与月額
                    strSQL += " J0001 =  '" & Replace(Refer("JISY08F41", "J0001", "NENDO = '" & er.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & er.Item("tb1_TCD") & " And " & "HCD" & " = " & er.Item("tb1_HCD") & " And " & "DIV" & " = " & er.Item("tb1_DIV"), ""), "'", "''") & "'"
                    'J0002 加算額
                    strSQL += ",J0002 =  '" & Replace(Refer("JISY08F41", "J0002", "NENDO = '" & er.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & er.Item("tb1_TCD") & " And " & "HCD" & " = " & er.Item("tb1_HCD") & " And " & "DIV" & " = " & er.Item("tb1_DIV"), ""), "'", "''") & "'"
                    'J0003 日数
                    strSQL += ",J0003 =  '" & Replace(Refer("JISY08F41", "J0003", "NENDO = '" & er.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & er.Item("tb1_TCD") & " And " & "HCD" & " = " & er.Item("tb1_HCD") & " And " & "DIV" & " = " & er.Item("tb1_DIV"), ""), "'", "''") & "'"
                    'J0004 備考
                    strSQL += ",J0004 =  '" & Replace(Refer("JISY08F41", "J0004", "NENDO = '" & er.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & er.Item("tb1_TCD") & " And " & "HCD" & " = " & er.Item("tb1_HCD") & " And " & "DIV" & " = " & er.Item("tb1_DIV"), ""), "'", "''") & "'"
                    'J0010 摘要
                    strSQL += ",J0010 =  '" & Replace(Refer("JISY08F41", "J0010", "NENDO = '" & er.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & er.Item("tb1_TCD") & " And " & "HCD" & " = " & er.Item("tb1_HCD") & " And " & "DIV" & " = " & er.Item("tb1_DIV"), ""), "'", "''") & "'"
                    'J0013 差引額
                    strSQL += ",J0013 =  " & o - c - a - d
                    '標準報酬額
                    strSQL += ",J0017 =  " & 標準報酬率
                    ' J0018 and J0019 receive the newly computed amounts. J0017 is rewritten with
                    ' the rate read from JISY08F41.
                    strSQL += ",J0018 =  " & 標準報酬額
                    strSQL += ",J0019 =  " & 計1

                    ' PKSEQ identifies the row being read, so each UPDATE changes only that row.
                    strSQL += " where PKSEQ = " & er.Item("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strSQL)

                End While
            End If

            ' s becomes True only once every row has been updated. A failure is rethrown, so the
            ' function either returns True or throws.
            s = True

        Catch ex As Exception
            ' The message gets the function name as a prefix, and the original exception is kept
            ' as the inner exception.
            Throw New Exception("J07043F更1 " & ex.Message, ex)

        Finally
            ' The reader is disposed on both success and failure.
            If er IsNot Nothing Then
                'データベースの接続を解放
                er.Dispose()
            End If
        End Try

        Return s
    End Function
#End Region
End Class
