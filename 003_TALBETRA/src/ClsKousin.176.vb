' Recalculates derived amounts on JISY08F111 rows and writes them back to each row. It reads the
' rows for the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ whose HCD is 001 to 887. Rates come from 基礎率 and
' 附表事業名 through Refer2. Each row gets its own UPDATE, keyed by PKSEQ, which runs while the reader
' is still open. Errors are rethrown with the method name prefixed, and the reader is always
' disposed.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' TSMr更新ＳＴ
    ''' </summary>
    Public Function J07032F更1(ByVal gikbn1 As Integer) As Boolean

        Dim rd As OdbcDataReader = Nothing      'AS DbDataReader
        Dim ret As Boolean = False
        Dim sql As String

        sql = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J0001 as tb1_J0001"
        sql += ",tb1.J0002 as tb1_J0002"
        sql += ",tb1.J0003 as tb1_J0003"
        sql += ",tb1.J0004 as tb1_J0004"
        sql += ",tb1.J0010 as tb1_J0010"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0012 as tb1_J0012"
        sql += ",tb1.J0013 as tb1_J0013"
        sql += ",tb1.J0014 as tb1_J0014"
        sql += ",tb1.J0015 as tb1_J0015"
        sql += ",tb1.J0016 as tb1_J0016"
        sql += ",tb1.J0017 as tb1_J0017"
        sql += ",tb1.J0018 as tb1_J0018"
        sql += ",tb1.J0019 as tb1_J0019"
        sql += " from JISY08F111 as tb1"
        ' gikbn1 goes into the SQL as a literal, so it picks the branch: 0 keeps only rows with
        ' the current gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps rows whose 保険者マスタ SEL is 1. Any other value
        ' matches no rows.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1" & " and  " & " " & gikbn1.ToString & "= 1))" & " and " & " tb1.HCD between 001 and 887 "
        Try

            rd = db.ExecuteSql2(sql)     'READ
            If rd.HasRows Then
                Do While rd.Read         'EOF
                    Dim 年度 As Date
                    Dim 保険者番号 As Decimal
                    Dim 事業所整理番号 As String
                    Dim 事業所整理番号SQL As String
                    Dim 総報酬額 As Decimal
                    Dim 標準報酬月額の総額 As Decimal
                    Dim 標準賞与額の総額 As Decimal
                    Dim 分子の標準報酬額の総額 As Decimal
                    Dim 分割保険料額の内訳 As Decimal
                    Dim 総報酬額分母 As Decimal

                    年度 = rd("tb1_NENDO")
                    保険者番号 = rd("tb1_HCD")
                    ' A null J0001 becomes an empty code, which later writes blank J0002 to J0004
                    ' and looks up 附表事業名 with an empty CD.
                    If IsDBNull(rd("tb1_J0001")) = True Then
                        事業所整理番号 = ""
                    Else
                        事業所整理番号 = rd("tb1_J0001")
                    End If
                    事業所整理番号SQL = 事業所整理番号.Replace("'", "''")
                    総報酬額 = rd("tb1_J0011")
                    標準報酬月額の総額 = rd("tb1_J0012")
                    標準賞与額の総額 = rd("tb1_J0014")
                    分子の標準報酬額の総額 = rd("tb1_J0015")
                    分割保険料額の内訳 = rd("tb1_J0016")

                    ' HCD 1 to 299 takes the 基礎率 rate for 区分コード 09, and 300 to 887 takes the rate
                    ' for 13. Any other value gives a zero rate.
                    Select Case True
                        Case 1 <= 保険者番号 And 保険者番号 <= 299
                            総報酬額分母 = Refer2("基礎率", "率", "年度 = '" & 年度 & "' And 区分コード = 09", "")
                        Case 300 <= 保険者番号 And 保険者番号 <= 887
                            総報酬額分母 = Refer2("基礎率", "率", "年度 = '" & 年度 & "' And 区分コード = 13", "")
                        Case Else
                            総報酬額分母 = 0
                    End Select

                    ' 調整率 is looked up by year, 区分 2 and the quote-escaped code. J0010 later uses
                    ' the same key.
                    Dim 調整率 As Decimal
                    調整率 = Refer2("附表事業名", "調整率", "NENDO = '" & 年度 & "' " & "And 区分 = 2 " & "And CD = '" & 事業所整理番号SQL & "'", "")

                    ' Each amount below is rounded with cm.Round, formatted with digit grouping,
                    ' then assigned back to a Decimal. Example: 総報酬額 1,000,000, 標準賞与額 200,000 and
                    ' 調整率 0.5 give 標準報酬の総額 400,000 and 賞与保険料率 320,000.
                    Dim 標準報酬の総額 As Decimal
                    Dim 賞与保険料率 As Decimal
                    Dim 分母額 As Decimal
                    Dim 賞与額計 As Decimal
                    Dim 養出計 As Decimal
                    Dim 予算額 As Decimal
                    Dim 按分額 As Decimal
                    Dim 調整後報酬月額 As Decimal
                    ' 予算額 is 0 when 総報酬額 minus 標準賞与額 is zero, so there is no division by zero.
                    ' Otherwise it keeps 8 decimals. 内訳額 takes 賞与額計 for DIV 1 to 9, 按分額 for DIV 10
                    ' to 18, and 調整後報酬月額 for any other DIV.
                    Dim 内訳額 As Decimal

                    標準報酬の総額 = String.Format("{0:###,###,###,##0}", cm.Round((総報酬額 - 標準賞与額の総額) * 調整率, 0, 1))
                    賞与保険料率 = String.Format("{0:###,###,###,##0}", cm.Round(標準報酬の総額 * 8 / 10, 0, 1))
                    分母額 = String.Format("{0:###,###,###,##0}", cm.Round(標準報酬の総額 * 総報酬額分母, 0, 1))
                    賞与額計 = 賞与保険料率 + 分母額
                    養出計 = String.Format("{0:###,###,###,##0}", cm.Round((総報酬額 - 標準賞与額の総額) * 8 / 10, 0, 1) + 分割保険料額の内訳)
                    予算額 = If(総報酬額 - 標準賞与額の総額 = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(養出計 / (総報酬額 - 標準賞与額の総額), 8, 0)))
                    按分額 = String.Format("{0:###,###,###,##0}", cm.Round(予算額 * 標準報酬の総額, 0, 1))
                    調整後報酬月額 = String.Format("{0:###,###,###,##0}", cm.Round(標準報酬月額の総額 * 調整率, 0, 1))
                    内訳額 = If(rd("tb1_DIV") >= 1 And rd("tb1_DIV") <= 9, 賞与額計, If(rd("tb1_DIV") >= 10 And rd("tb1_DIV") <= 18, 按分額, 調整後報酬月額))

                    'UPDATE
                    Dim SQLUPDATE As String

                    SQLUPDATE = "UPDATE " & "JISY08F111" & " SET "
                    SQLUPDATE += " J0001 =  '" & 事業所整理番号SQL & "'"

                    If 事業所整理番号 = "" Then
                        SQLUPDATE += ",J0002 =  ''"
                        SQLUPDATE += ",J0003 =  ''"
                        SQLUPDATE += ",J0004 =  ''"
                    Else
                        ' A non-empty code is split into three 2-character parts. A code shorter
                        ' than six characters throws here, which stops the loop through the Catch.
                        SQLUPDATE += ",J0002 =  '" & 事業所整理番号.Substring(0, 2).Replace("'", "''") & "'"
                        SQLUPDATE += ",J0003 =  '" & 事業所整理番号.Substring(2, 2).Replace("'", "''") & "'"
                        SQLUPDATE += ",J0004 =  '" & 事業所整理番号.Substring(4, 2).Replace("'", "''") & "'"
                    End If
                    SQLUPDATE += ",J0010 =  '" & Convert.ToString(Refer("附表事業名", "中名称", "NENDO = '" & 年度 & "' And 区分 = 2 And CD = '" & 事業所整理番号SQL & "'", "")).Replace("'", "''") & "'"
                    ' J0013 is what remains of 総報酬額 after the other three component totals are
                    ' subtracted.
                    SQLUPDATE += ",J0013 =  " & 総報酬額 - 標準報酬月額の総額 - 標準賞与額の総額 - 分子の標準報酬額の総額
                    SQLUPDATE += ",J0017 =  " & 調整率
                    SQLUPDATE += ",J0018 =  " & 標準報酬の総額
                    SQLUPDATE += ",J0019 =  " & 内訳額

                    ' PKSEQ targets the row just read, so each UPDATE changes only that row.
                    SQLUPDATE += " where PKSEQ = " & rd("tb1_PKSEQ") & ";"

                    db.ExecuteSql(SQLUPDATE)

                Loop
            End If

            ' True is set only after every selected row has been updated. On failure the method
            ' throws instead of returning False.
            ret = True

        Catch ex As Exception
            ' The original exception is kept as the inner exception.
            Throw New Exception("J07032F更1 " & ex.Message, ex)
        Finally
            If rd IsNot Nothing Then
                rd.Dispose()
            End If
        End Try
        Return ret
    End Function

End Class
