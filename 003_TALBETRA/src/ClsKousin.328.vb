' Recalculates the summary columns of JISY101 rows for the shared year and prefecture. J09011更
' selects the matching rows and, for each one, looks up source figures through Refer2 using that
' row's NENDO, TCD and HCD. The lookups read JISY07011, JISY07012, JISY061 and the JISY081 to
' JISY0814 tables. The method then derives totals, DIV differences and one ratio, and writes them
' back with a single UPDATE per row keyed on PKSEQ. The partial class's shared year, prefecture
' and insurer fields, plus db and cm, must be set before the call.
Option Explicit On

Imports TALBETRA.ClsCommonSub

Partial Public Class ClsKousin
    '都道府県番号
    '保険者番号
    '年度

    'ｸﾗｽｲﾝｽﾀﾝｽ取得

#Region "EXCEL WORK JISY101"
    '2019/10 ADD-START ↓ 地域区分が７，８の場合は都道府県で見ない
    Public Function J09011更(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside Try so that Finally can dispose it even when the query itself throws.
        Dim RecJISY101 As Odbc.OdbcDataReader = Nothing
        ' Stays False only until the loop finishes; any failure throws instead, so callers get
        ' either True or an exception.
        Dim rtn As Boolean = False

        Dim strsql As String = ""
        Try

            strsql = "select "
            strsql = strsql & " tb1.PKSEQ as tb1_PKSEQ"
            strsql = strsql & ",tb1.NENDO as tb1_NENDO"
            strsql = strsql & ",tb1.TUKI as tb1_TUKI"
            strsql = strsql & ",tb1.TCD as tb1_TCD"
            strsql = strsql & ",tb1.HCD as tb1_HCD"
            strsql = strsql & ",tb1.DIV as tb1_DIV"
            strsql = strsql & ",tb1.CHKKEY as tb1_CHKKEY"
            strsql = strsql & ",tb1.J0111 as tb1_J0111"
            strsql = strsql & ",tb1.J0121 as tb1_J0121"
            strsql = strsql & ",tb1.J0131 as tb1_J0131"
            strsql = strsql & ",tb1.J0132 as tb1_J0132"
            strsql = strsql & ",tb1.J0133 as tb1_J0133"
            strsql = strsql & ",tb1.J0211 as tb1_J0211"
            strsql = strsql & ",tb1.J0221 as tb1_J0221"
            strsql = strsql & ",tb1.J0231 as tb1_J0231"
            strsql = strsql & ",tb1.J0232 as tb1_J0232"
            strsql = strsql & ",tb1.J0233 as tb1_J0233"
            strsql = strsql & ",tb1.J0311 as tb1_J0311"
            strsql = strsql & ",tb1.J0321 as tb1_J0321"
            strsql = strsql & ",tb1.J0331 as tb1_J0331"
            strsql = strsql & ",tb1.J0332 as tb1_J0332"
            strsql = strsql & ",tb1.J0333 as tb1_J0333"
            strsql = strsql & ",tb1.J0411 as tb1_J0411"
            strsql = strsql & ",tb1.J0421 as tb1_J0421"
            strsql = strsql & ",tb1.J0431 as tb1_J0431"
            strsql = strsql & ",tb1.J0432 as tb1_J0432"
            strsql = strsql & ",tb1.J0433 as tb1_J0433"
            strsql = strsql & ",tb1.J0511 as tb1_J0511"
            strsql = strsql & ",tb1.J0521 as tb1_J0521"
            strsql = strsql & ",tb1.J0531 as tb1_J0531"
            strsql = strsql & ",tb1.J0532 as tb1_J0532"
            strsql = strsql & ",tb1.J0533 as tb1_J0533"
            strsql = strsql & ",tb1.J0051 as tb1_J0051"
            strsql = strsql & ",tb1.J0061 as tb1_J0061"
            strsql = strsql & ",tb1.J0071 as tb1_J0071"
            strsql = strsql & " from JISY101 as tb1"
            ' gikbn1 is pasted into both branches as a literal, so the SQL compares a constant
            ' with 0 or 1 and switches the mode. With 0, only the row for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches.
            ' With 1, every HCD whose 保険者マスタ row for the same TCD has SEL = 1 matches. Any other
            ' value makes both branches false, so nothing is updated and True is still returned.
            ' Both modes stay bounded by prefecture, HCD 300 to 887 and DIV 00.
            strsql = strsql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & _
                                                                           " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) " & _
                                                                            "or ( " & _
                                                                            "(select SEL from 保険者マスタ where " & _
                                                                            " TCD = tb1.TCD " & _
                                                                            " and  HCD = tb1.HCD) " & _
                                                                            " = 1 " & _
                                                                            " and   " & gikbn1.ToString & "= 1)) " & _
                                                                            " and  tb1.HCD between 300 and 887 " & _
                                                                            " and  tb1.DIV = 00 "


            ' The reader stays open for the whole loop, while the UPDATE statements below run
            ' through db.ExecuteSql.
            RecJISY101 = db.ExecuteSql2(strsql)
            ' With no matching rows the loop is skipped and the function simply returns True.
            If RecJISY101.HasRows = True Then
                Do While RecJISY101.Read
                    ' Each lookup is scoped to the current row's NENDO (quoted as text), TCD and
                    ' HCD. The JISY07011, JISY07012 and JISY061 lookups also pin DIV = 00, but the
                    ' JISY081-family lookups do not.
                    Dim J0111値 As Decimal = Refer2("JISY07011", "J1215", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 00", "")
                    Dim J0121値 As Decimal = Refer2("JISY07012", "J1191", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 00", "")
                    ' From each JISY081-family table, J0192 feeds the xx33 columns and the J0533
                    ' sum, while J0193 is rounded into the xx32 columns further down.
                    Dim J0132値 As Decimal = Refer2("JISY081", "J0192", "NENDO = '" & RecJISY101("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RecJISY101("tb1_TCD") & " And " & "HCD" & " = " & RecJISY101("tb1_HCD"), "")
                    Dim J0211値 As Decimal = Refer2("JISY07011", "J2215", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 00", "") 'マスターファイルセット　2014/6/25
                    Dim J0221値 As Decimal = Refer2("JISY07012", "J2191", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 00", "")
                    Dim J0232値 As Decimal = Refer2("JISY0812", "J0192", "NENDO = '" & RecJISY101("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RecJISY101("tb1_TCD") & " And " & "HCD" & " = " & RecJISY101("tb1_HCD"), "")
                    Dim J0311値 As Decimal = Refer2("JISY07012", "J3215", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 00", "")
                    Dim J0321値 As Decimal = Refer2("JISY07012", "J3191", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 00", "")
                    Dim J0332値 As Decimal = Refer2("JISY0813", "J0192", "NENDO = '" & RecJISY101("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RecJISY101("tb1_TCD") & " And " & "HCD" & " = " & RecJISY101("tb1_HCD"), "")
                    Dim J0411値 As Decimal = Refer2("JISY07012", "J4215", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 00", "")
                    Dim J0421値 As Decimal = Refer2("JISY07012", "J4191", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 00", "")
                    Dim J0432値 As Decimal = Refer2("JISY0814", "J0192", "NENDO = '" & RecJISY101("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RecJISY101("tb1_TCD") & " And " & "HCD" & " = " & RecJISY101("tb1_HCD"), "")
                    Dim J0511値 As Decimal = Refer2("JISY07012", "J5215", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 00", "")
                    Dim J0521値 As Decimal = Refer2("JISY07012", "J5191", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 00", "")
                    ' This is the DIV 00 figure minus the DIV 01 figure of the expression
                    ' J0151-J0154, which Refer2 evaluates. For example, 500 and 120 give 380.
                    Dim J0051値 As Decimal = Refer2("JISY061", "J0151-J0154", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 00", "") - _
                                            Refer2("JISY061", "J0151-J0154", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 01", "")
                    ' Same DIV 00 minus DIV 01 pattern, applied to column J0162.
                    Dim J0061値 As Decimal = Refer2("JISY061", "J0162", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 00", "") - _
                                                  Refer2("JISY061", "J0162", "NENDO = '" & RecJISY101("tb1_NENDO") & "' And TCD = " & RecJISY101("tb1_TCD") & " And HCD = " & RecJISY101("tb1_HCD") & " And DIV = 01", "")
                    ' J0531 follows the same pattern as the other xx31 columns and is also the
                    ' denominator of the J0532 ratio.
                    Dim J0531値 As Decimal = J0511値 + J0521値
                    ' Sums the four J0192 lookups. For example, 10 + 20 + 30 + 40 gives 100.
                    Dim J0533値 As Decimal = J0132値 + J0232値 + J0332値 + J0432値

                    '更新処理
                    strsql = "UPDATE JISY101 SET "
                    ' Every value is concatenated into the statement as a literal, so the UPDATE
                    ' text holds all of the row's figures.
                    strsql = strsql & " J0111 =  " & J0111値
                    strsql = strsql & ",J0121 =  " & J0121値
                    ' Each xx31 column is the sum of its xx11 and xx21 values. For example, 120 +
                    ' 30 gives 150.
                    strsql = strsql & ",J0131 =  " & (J0111値 + J0121値)
                    ' The J0132 column takes J0193 passed through cm.Round with arguments 8 and 0.
                    ' J0133 instead receives the unrounded J0192 value from the same table.
                    strsql = strsql & ",J0132 =  " & cm.Round(Refer2("JISY081", "J0193", "NENDO = '" & RecJISY101("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RecJISY101("tb1_TCD") & " And " & "HCD" & " = " & RecJISY101("tb1_HCD"), ""), 8, 0)
                    strsql = strsql & ",J0133 =  " & J0132値
                    strsql = strsql & ",J0211 =  " & J0211値
                    strsql = strsql & ",J0221 =  " & J0221値
                    strsql = strsql & ",J0231 =  " & (J0211値 + J0221値)
                    strsql = strsql & ",J0232 =  " & cm.Round(Refer2("JISY0812", "J0193", "NENDO = '" & RecJISY101("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RecJISY101("tb1_TCD") & " And " & "HCD" & " = " & RecJISY101("tb1_HCD"), ""), 8, 0)
                    strsql = strsql & ",J0233 =  " & (J0232値)
                    strsql = strsql & ",J0311 =  " & J0311値
                    strsql = strsql & ",J0321 =  " & J0321値
                    strsql = strsql & ",J0331 =  " & (J0311値 + J0321値)
                    strsql = strsql & ",J0332 =  " & cm.Round(Refer2("JISY0813", "J0193", "NENDO = '" & RecJISY101("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RecJISY101("tb1_TCD") & " And " & "HCD" & " = " & RecJISY101("tb1_HCD"), ""), 8, 0)
                    strsql = strsql & ",J0333 =  " & J0332値
                    strsql = strsql & ",J0411 =  " & J0411値
                    strsql = strsql & ",J0421 =  " & J0421値
                    strsql = strsql & ",J0431 =  " & (J0411値 + J0421値)
                    strsql = strsql & ",J0432 =  " & cm.Round(Refer2("JISY0814", "J0193", "NENDO = '" & RecJISY101("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RecJISY101("tb1_TCD") & " And " & "HCD" & " = " & RecJISY101("tb1_HCD"), ""), 8, 0)
                    strsql = strsql & ",J0433 =  " & (J0432値)
                    strsql = strsql & ",J0511 =  " & J0511値
                    strsql = strsql & ",J0521 =  " & J0521値
                    strsql = strsql & ",J0531 =  " & J0531値
                    ' The ratio is J0533 over J0531; with the example sums 100 and 400 it is 0.25
                    ' before cm.Round. When J0531 is zero the column is written as 0, which avoids
                    ' division by zero.
                    strsql = strsql & ",J0532 =  " & If(J0531値 = 0, 0D, cm.Round(J0533値 / J0531値, 8, 0))
                    strsql = strsql & ",J0533 =  " & J0533値
                    strsql = strsql & ",J0051 =  " & J0051値
                    strsql = strsql & ",J0061 =  " & J0061値
                    ' J0071 adds the two DIV differences. For example, 380 + 70 gives 450.
                    strsql = strsql & ",J0071 =  " & (J0051値 + J0061値)

                    ' PKSEQ comes from the selected row, so each statement touches exactly the row
                    ' just read.
                    strsql += " where PKSEQ = " & RecJISY101("tb1_PKSEQ") & ";"
                    ' Updates are issued one by one with no transaction visible here, so rows
                    ' already updated stay changed if a later row fails.
                    db.ExecuteSql(strsql)
                Loop
            End If
            rtn = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException.
            Throw New Exception("J09011更 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is always closed before the method
            ' exits.
            If RecJISY101 IsNot Nothing Then
                RecJISY101.Dispose()
            End If
        End Try

        Return rtn
    End Function
    '2019/10 ADD-E ↑ 地域区分が７，８の場合は都道府県で見ない
#End Region

End Class
