' Recalculates and rewrites the business-report rows of JISY08F11A for the year in gﾈﾝﾄﾞ and the
' prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One reader walks the selected rows. For each row, the JISY08F121
' record with the same NENDO, TCD, HCD and DIV supplies text columns and the J0017 unit value, and
' the 基礎率 table supplies a rate for 区分コード 09. Amounts are derived from these values and the row's
' own counts, then written back with one UPDATE per row, matched by PKSEQ.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

#Region "事業報告"
    ''' <summary>
    ''' 事業報告　データ更新　一号該当
    ''' </summary>
    ''' <returns></returns>
    Public Function J07015F更1(ByVal gikbn1 As Integer) As Boolean
        Dim RS As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim SQL As String = "select "

        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.DIV as tb1_DIV"
        SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
        SQL = SQL & ",tb1.J0001 as tb1_J0001"
        SQL = SQL & ",tb1.J0002 as tb1_J0002"
        SQL = SQL & ",tb1.J0003 as tb1_J0003"
        SQL = SQL & ",tb1.J0004 as tb1_J0004"
        SQL = SQL & ",tb1.J0010 as tb1_J0010"
        SQL = SQL & ",tb1.J0011 as tb1_J0011"
        SQL = SQL & ",tb1.J0012 as tb1_J0012"
        SQL = SQL & ",tb1.J0013 as tb1_J0013"
        SQL = SQL & ",tb1.J0014 as tb1_J0014"
        SQL = SQL & ",tb1.J0015 as tb1_J0015"
        SQL = SQL & ",tb1.J0016 as tb1_J0016"
        SQL = SQL & ",tb1.J0017 as tb1_J0017"
        SQL = SQL & ",tb1.J0018 as tb1_J0018"
        SQL = SQL & ",tb1.J0019 as tb1_J0019"
        SQL = SQL & ",tb1.入力フラグ as tb1_入力フラグ"

        SQL = SQL & " from JISY08F11A as tb1"

        ' gikbn1 = 0 limits the rows to the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 = 1 takes every
        ' insurer whose 保険者マスタ SEL is 1. Any other value matches no row. HCD is further limited to
        ' 1–299.
        SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " " & " and " & " " & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " " & "(" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0)" & " or " & "( " & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)" & "  = 1  and   " & gikbn1.ToString & "= 1)" & ")" & " " & " and " & " " & "tb1.HCD between 001 and 299 "


        Try
            RS = db.ExecuteSql2(SQL)
            '取得した取り込み済の件数招集
            If RS.HasRows Then
                While RS.Read
                    ' The J0001 text of the JISY08F121 match decides the mode. When it is empty,
                    ' the flag is forced to 0 and the amounts are recalculated. Otherwise the
                    ' row's own 入力フラグ is kept, and a non-zero flag preserves the stored J0018 and
                    ' J0019.
                    Dim 説明 = Refer("JISY08F121", "J0001", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD") & " And " & "DIV" & " = " & RS("tb1_DIV"), "")
                    Dim 変更項目 As Decimal
                    If 説明 = "" Then
                        変更項目 = 0
                    Else
                        変更項目 = RS("tb1_入力フラグ")
                    End If

                    Dim wNENDO As Date = RS("tb1_NENDO")
                    Dim strTGK_当 As Decimal = RS("tb1_J0011") ' 1回の健診の対象者数
                    Dim strBIK As Decimal = RS("tb1_J0012") 'jis08f12.j0012=jis08f11a.j0012
                    Dim cnt_健診終了者 As Decimal = RS("tb1_J0014")
                    Dim strHAN As Decimal = RS("tb1_J0015") 'jis08f12.j0015=jis08f11a.j0015
                    Dim strHOK As Decimal = RS("tb1_J0016") 'jis08f12.j0016=jis08f11a.j0016

                    Dim strKIHON_RITU As Decimal = Refer2("基礎率", "率", "年度 = '" & wNENDO & "' And " & "区分コード" & " = 09", "")
                    Dim strTGK_現 As Decimal = Refer2("JISY08F121", "J0017", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD") & " And " & "DIV" & " = " & RS("tb1_DIV"), "")
                    ' The remaining count is J0011 minus J0014. For example, 12 − 2 = 10, and with
                    ' J0017 = 1000 this gives TGK = 10000.
                    Dim TGK As Decimal = If(変更項目 = 0, cm.Round((strTGK_当 - cnt_健診終了者) * strTGK_現, 0, 1), RS("tb1_J0018"))

                    Dim kin_健診_0 As Decimal = cm.Round(TGK * 7 / 10, 0, 1)
                    Dim kin_健診_1 As Decimal = cm.Round(TGK * strKIHON_RITU, 0, 1)

                    Dim work_kin_保険者加算 As Decimal = cm.Round(((strTGK_当 - cnt_健診終了者) * 7 / 10), 0, 1) + strHOK
                    ' The per-head factor is the remaining count × 7/10 (rounded) plus J0016,
                    ' divided by the remaining count and rounded to 8 places. A remaining count of
                    ' zero yields 0 instead of a division by zero. With remaining 10 and J0016 =
                    ' 3, (7 + 3) / 10 = 1, so TGK2 = 1 × 10000 = 10000.
                    Dim kin_保険者_予防 As Decimal = If(strTGK_当 - cnt_健診終了者 = 0, 0, cm.Round(work_kin_保険者加算 / (strTGK_当 - cnt_健診終了者), 8, 0))

                    Dim TGK2 As Decimal = cm.Round(kin_保険者_予防 * TGK, 0, 1)
                    Dim J0019 As Decimal = If(変更項目 = 0, kin_健診_0 + kin_健診_1, RS("tb1_J0019"))
                    Dim J0019_16 As Decimal = If(変更項目 = 0, TGK2, RS("tb1_J0019"))
                    Dim J0020 As Decimal = If(変更項目 = 0, cm.Round(strBIK * strTGK_現, 0, 1), RS("tb1_J0019"))
                    ' DIV 1–15 stores 70% of TGK plus TGK times the rate (7000 + 10000 × rate in
                    ' the example). DIV 16–30 stores TGK2. Any other DIV stores J0012 × J0017,
                    ' rounded. When the flag is non-zero, every branch yields the stored J0019, so
                    ' the value is unchanged.
                    Dim J0019_値 As Decimal = If(RS("tb1_DIV") >= 1 And RS("tb1_DIV") <= 15, J0019, If(RS("tb1_DIV") >= 16 And RS("tb1_DIV") <= 30, J0019_16, J0020))

                    Dim wSQL As String = "UPDATE JISY08F11A SET "

                    ' Text columns are copied from JISY08F121 with single quotes doubled, so they
                    ' stay valid inside the SQL string literals.
                    wSQL = wSQL & " J0001 =  '" & Replace(説明, "'", "''") & "'"
                    wSQL = wSQL & ",J0002 =  '" & Replace(Refer("JISY08F121", "J0002", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD") & " And " & "DIV" & " = " & RS("tb1_DIV"), ""), "'", "''") & "'"
                    wSQL = wSQL & ",J0003 =  '" & Replace(Refer("JISY08F121", "J0003", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD") & " And " & "DIV" & " = " & RS("tb1_DIV"), ""), "'", "''") & "'"
                    wSQL = wSQL & ",J0004 =  '" & Replace(Refer("JISY08F121", "J0004", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD") & " And " & "DIV" & " = " & RS("tb1_DIV"), ""), "'", "''") & "'"
                    wSQL = wSQL & ",J0010 =  '" & Replace(Refer("JISY08F121", "J0010", "NENDO = '" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD") & " And " & "DIV" & " = " & RS("tb1_DIV"), ""), "'", "''") & "'"
                    ' The remaining target is recomputed on every run, whatever the flag.
                    wSQL = wSQL & ",J0013 =  " & strTGK_当 - strBIK - cnt_健診終了者 - strHAN '対象残数=対象者数－被保険者数－健診終了者数-判定対象外者数
                    wSQL = wSQL & ",J0017 =  " & strTGK_現
                    wSQL = wSQL & ",J0018 =  " & TGK '総事業費（事業計画段階）
                    wSQL = wSQL & ",J0019 =  " & J0019_値 '' 交付額（事業計画段階）
                    wSQL = wSQL & ",入力フラグ =  " & 変更項目 ''  入力フラグ

                    ' PKSEQ identifies the row just read, so each update touches only that record.
                    ' Updates are issued while the reader is still open.
                    wSQL = wSQL + (" where PKSEQ = " & RS("tb1_PKSEQ") & ";")
                    db.ExecuteSql(wSQL)

                End While
            End If

            ret = True

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J07015F更1 " & ex.Message, ex)
        Finally
            ' Disposing here releases the reader on both success and failure.
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try
        Return ret
    End Function


#End Region

End Class
