' Recalculates figures for rows of JISY08F21C and writes them back, one UPDATE per row. One SELECT
' picks the rows, with gikbn1 choosing between a single HCD (gﾎｹﾝｼｬﾊﾞﾝｼﾞｳ) and every HCD whose
' 保険者マスタ SEL is 1. Each row's rates are read from 基礎率 and 附表事業名. Its J0011, J0012, J0014, J0015
' and J0016 values then give J0013, J0017, J0018 and J0019. The function returns True once all
' rows are done; any failure is thrown again with the function name in front.
Option Explicit On

Imports TALBETRA.ClsCommonClass
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsKousin
    ''' <summary>
    ''' 自己負担額計算
    ''' </summary>
    Public Function J07022F更1(gikbn1 As Integer) As Boolean
        Dim reader As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        ' Values come from globals and gikbn1 by string concatenation. Only the single quotes in
        ' values taken from the rows themselves are doubled.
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
        strSQL += " from JISY08F21C as tb1"
        strSQL += "  where tb1.NENDO = " & " '" & CStr(gﾈﾝﾄﾞ) & "' "
        strSQL += " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' With gikbn1 = 0 only the gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ row matches, and with gikbn1 = 1 only rows whose
        ' 保険者マスタ SEL is 1 match. Any other gikbn1 value matches nothing.
        strSQL += " and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString & "= 1)) "
        strSQL += " and  tb1.HCD between 001 and 887 "
        Try

            reader = db.ExecuteSql2(strSQL)
            If reader.HasRows = True Then
                While reader.Read = True

                    Dim tb1_NENDO As Date = reader("tb1_NENDO")
                    Dim tb1_HCD As Decimal = reader("tb1_HCD")
                    Dim sJ0001 As String
                    ' A NULL J0001 becomes an empty string, which also blanks J0002–J0004 below.
                    If IsDBNull(reader("tb1_J0001")) Then
                        sJ0001 = ""
                    Else
                        sJ0001 = reader("tb1_J0001")
                    End If
                    Dim itemJ0011 As Decimal = reader("tb1_J0011")
                    Dim itemJ0012 As Decimal = reader("tb1_J0012")
                    Dim itemJ0014 As Decimal = reader("tb1_J0014")
                    Dim itemJ0015 As Decimal = reader("tb1_J0015")
                    Dim itemJ0016 As Decimal = reader("tb1_J0016")
                    ' HCD 1–299 reads the 基礎率 row with 区分コード 09, and 300–887 reads the one with
                    ' 13.
                    Dim iKihonritu As Decimal = If(tb1_HCD >= 1 And tb1_HCD <= 299, Refer2("基礎率", "率", "年度 = '" & CStr(tb1_NENDO) & "' And 区分コード = 09", ""), If(tb1_HCD >= 300 And tb1_HCD <= 887, Refer2("基礎率", "率", "年度 = '" & CStr(tb1_NENDO) & "' And 区分コード = 13", ""), 0))
                    Dim iTyouseiritu As Decimal = Refer2("附表事業名", "調整率", "NENDO = '" & CStr(tb1_NENDO) & "' And 区分 = 2 And CD = '" & Replace(sJ0001, "'", "''") & "'", "")
                    ' Formatting as a whole number and converting back to Decimal drops any
                    ' fraction. Example: J0011=1000, J0014=200 and rate 0.5 give 400. That makes
                    ' the 90% share 360, and a base rate of 0.1 adds 40, for a total of 400.
                    Dim iJisinentyousei As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(((itemJ0011 - itemJ0014) * iTyouseiritu), 0, 1))
                    Dim i90_価格 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(iJisinentyousei * 9 / 10, 0, 1))
                    Dim iJrituhenkanbun As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(iJisinentyousei * iKihonritu, 0, 1))
                    Dim i自己負担額納付対象額 As Decimal = i90_価格 + iJrituhenkanbun
                    ' Continuing the example with J0016=50: 800×9/10 = 720, plus 50, gives 770.
                    Dim i納付対象額 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(((itemJ0011 - itemJ0014) * 9 / 10), 0, 1) + itemJ0016)
                    ' A zero J0011−J0014 gives 0 instead of dividing by zero. Otherwise the ratio
                    ' keeps 8 decimals, e.g. 770/800 = 0.9625, which times 400 gives 385 on the
                    ' next line.
                    Dim iJ0017 As Decimal = If((itemJ0011 - itemJ0014) = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(i納付対象額 / (itemJ0011 - itemJ0014), 8, 0)))
                    Dim iJ0018 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(iJ0017 * iJisinentyousei, 0, 1))
                    Dim iJ0022 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(itemJ0012 * iTyouseiritu, 0, 1))
                    ' DIV 1–9 takes the self-burden total, DIV 10–18 takes the ratio-based amount,
                    ' and every other DIV takes J0012×adjustment rate.
                    Dim iJ0019 As Decimal = If(reader("tb1_DIV") >= 1 And reader("tb1_DIV") <= 9, i自己負担額納付対象額, If(reader("tb1_DIV") >= 10 And reader("tb1_DIV") <= 18, iJ0018, iJ0022))
                    strSQL = "UPDATE JISY08F21C SET "

                    strSQL += " J0001 = " & " '" & Replace(sJ0001, "'", "''") & "'"
                    If sJ0001 = "" Then
                        strSQL += ",J0002 = " & " ''"
                        strSQL += ",J0003 = " & " ''"
                        strSQL += ",J0004 = " & " ''"
                    Else
                        ' A non-empty J0001 is split into three 2-character codes. If it is
                        ' shorter than 6 characters, Substring throws and the whole call fails.
                        strSQL += ",J0002 = " & " '" & Replace(sJ0001.Substring(0, 2), "'", "''") & "'"
                        strSQL += ",J0003 = " & " '" & Replace(sJ0001.Substring(2, 2), "'", "''") & "'"
                        strSQL += ",J0004 = " & " '" & Replace(sJ0001.Substring(4, 2), "'", "''") & "'"
                    End If
                    strSQL += ",J0010 = " & " '" & Replace(CStr(Refer("附表事業名", "中名称", "NENDO = '" & CStr(tb1_NENDO) & "' And 区分 = 2 And CD = '" & Replace(sJ0001, "'", "''") & "'", "")), "'", "''") & "'"
                    strSQL += ",J0013 = " & " " & (itemJ0011 - itemJ0012 - itemJ0014 - itemJ0015)
                    ' J0017 receives the adjustment rate itself, not the ratio computed above.
                    strSQL += ",J0017 = " & " " & iTyouseiritu
                    strSQL += ",J0018 = " & " " & iJisinentyousei
                    strSQL += ",J0019 = " & " " & iJ0019


                    ' Each row is updated by its PKSEQ while the reader is still open.
                    strSQL += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strSQL)
                End While
            End If
            ret = True

        Catch ex As Exception
            ' The original exception is kept as InnerException.
            Throw New Exception("J07022F更1 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw.
            If reader IsNot Nothing Then reader.Dispose()
        End Try
        Return ret
    End Function

End Class
