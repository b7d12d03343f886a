' Recalculates the certification-status summary columns of JISY10 for one fiscal year and
' prefecture. It first reads the matching JISY10 rows of the DIV 02 kind, then processes each row
' in turn. For each row it uses Refer2 to fetch counts and totals from other tables. It then
' writes them back with an UPDATE keyed on PKSEQ, run while the reader is still open. The year,
' prefecture number and insurer number come from the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so those must be set before calling.
Option Strict Off
Option Explicit On


Imports System
Imports System.Data.OleDb
Imports System.Data.Odbc
Partial Public Class ClsKousin

#Region "変数宣言 "


#End Region

#Region "J09003更新 "

    ''' <summary>
    ''' gikbn1 picks the row set: 0 means only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 means every
    ''' insurer whose 保険者マスタ SEL is 1. Any other value makes both branches of the WHERE false, so no
    ''' row is updated and the function still returns True.
    ''' </summary>
    Public Function J09003更(ByVal gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader.
        Dim RsRead As Odbc.OdbcDataReader = Nothing
        J09003更 = False
        Dim psUpSQL As String

        ' Only the tb1_PKSEQ, tb1_NENDO, tb1_TCD and tb1_HCD aliases are read back below; the J0xx
        ' columns selected here are the ones the UPDATE overwrites.
        Dim psSelSQL As String = "select "
        psSelSQL += " tb1.PKSEQ as tb1_PKSEQ"
        psSelSQL += ",tb1.NENDO as tb1_NENDO"
        psSelSQL += ",tb1.TUKI as tb1_TUKI"
        psSelSQL += ",tb1.TCD as tb1_TCD"
        psSelSQL += ",tb1.HCD as tb1_HCD"
        psSelSQL += ",tb1.DIV as tb1_DIV"
        psSelSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        psSelSQL += ",tb1.J0111 as tb1_J0111"
        psSelSQL += ",tb1.J0121 as tb1_J0121"
        psSelSQL += ",tb1.J0131 as tb1_J0131"
        psSelSQL += ",tb1.J0132 as tb1_J0132"
        psSelSQL += ",tb1.J0133 as tb1_J0133"

        psSelSQL += ",tb1.J0211 as tb1_J0211"
        psSelSQL += ",tb1.J0221 as tb1_J0221"
        psSelSQL += ",tb1.J0231 as tb1_J0231"
        psSelSQL += ",tb1.J0232 as tb1_J0232"
        psSelSQL += ",tb1.J0233 as tb1_J0233"

        psSelSQL += ",tb1.J0311 as tb1_J0311"
        psSelSQL += ",tb1.J0321 as tb1_J0321"
        psSelSQL += ",tb1.J0331 as tb1_J0331"
        psSelSQL += ",tb1.J0332 as tb1_J0332"
        psSelSQL += ",tb1.J0333 as tb1_J0333"

        psSelSQL += ",tb1.J0411 as tb1_J0411"
        psSelSQL += ",tb1.J0421 as tb1_J0421"
        psSelSQL += ",tb1.J0431 as tb1_J0431"
        psSelSQL += ",tb1.J0432 as tb1_J0432"
        psSelSQL += ",tb1.J0433 as tb1_J0433"

        psSelSQL += ",tb1.J0511 as tb1_J0511"
        psSelSQL += ",tb1.J0521 as tb1_J0521"
        psSelSQL += ",tb1.J0531 as tb1_J0531"
        psSelSQL += ",tb1.J0532 as tb1_J0532"
        psSelSQL += ",tb1.J0533 as tb1_J0533"

        ' gikbn1 is pasted in as a literal, so the WHERE contains a constant test such as "0 = 0"
        ' or "1 = 1" that switches one OR branch on. HCD and DIV are compared as numbers, so 001
        ' and 299 mean 1 and 299, and 02 means 2.
        psSelSQL += " from JISY10 as tb1"

        '　毎月分（ 02 ）レコードのみ計算
        psSelSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " _
                & gikbn1.ToString & " = 0) " _
                & "or " & "( (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " _
                & " and   " & gikbn1.ToString & "= 1))" _
                & "  and  tb1.HCD between 001 and 299 " _
                & " and  DIV = 02 "     '与件

        Try
            RsRead = db.ExecuteSql2(psSelSQL)
            '          ※　　　保険者別の認定状況情報（１号保険者分）（集２）
            If RsRead.HasRows = True Then
                ' Each row is updated as soon as it is read, so the reader stays open over JISY10
                ' while the UPDATE statements run.
                While RsRead.Read = True
                    '--------------- 予防給付（要支援１） -----------------
                    Dim wk要支援1 As Decimal = Refer2("JISY07001", "J1215", "NENDO = '" & RsRead.Item("tb1_NENDO") & "' And TCD = " & RsRead.Item("tb1_TCD") & " And HCD = " & RsRead.Item("tb1_HCD") & " And DIV = 02", "")    '(12) 要支援１
                    ' Each 再 count uses the same NENDO/TCD/HCD/DIV 02 key as its base count, taken
                    ' from JISY07002 with a J?191 column instead of J?215.
                    Dim wk要支援1再 As Decimal = Refer2("JISY07002", "J1191", "NENDO = '" & RsRead.Item("tb1_NENDO") & "' And TCD = " & RsRead.Item("tb1_TCD") & " And HCD = " & RsRead.Item("tb1_HCD") & " And DIV = 02", "")    '(12-1)　要支援１に該当する者のうち、地域支援事業の第１号被保険者に関するもの
                    ' Each group's KBN total reads column J0192 from its own table (JISY092,
                    ' JISY0922, JISY0932, JISY093). This key has no DIV condition, unlike the
                    ' counts above.
                    Dim wkKBN1計 As Decimal = Refer2("JISY092", "J0192", "NENDO = '" & RsRead.Item("tb1_NENDO") & "'" _
                            & " And " & "TCD" & " = " & RsRead.Item("tb1_TCD") & " And " & "HCD" & " = " & RsRead.Item("tb1_HCD"), "")

                    '--------------- 予防給付（要支援２） -----------------
                    Dim wk要支援2 As Decimal = Refer2("JISY07001", "J2215", "NENDO = '" & RsRead.Item("tb1_NENDO") & "' And TCD = " & RsRead.Item("tb1_TCD") & " And HCD = " & RsRead.Item("tb1_HCD") & " And DIV = 02", "")    '(22) 要支援２
                    Dim wk要支援2再 As Decimal = Refer2("JISY07002", "J2191", "NENDO = '" & RsRead.Item("tb1_NENDO") & "' And TCD = " & RsRead.Item("tb1_TCD") & " And HCD = " & RsRead.Item("tb1_HCD") & " And DIV = 02", "")    '(22-1)　要支援２に該当する者のうち、地域支援事業の第１号被保険者に関するもの
                    ' Second group total; it is stored in J0233 and added into wkKBN合計.
                    Dim wkKBN2計 As Decimal = Refer2("JISY0922", "J0192", "NENDO = '" & RsRead.Item("tb1_NENDO") & "'" _
                            & " And " & "TCD" & " = " & RsRead.Item("tb1_TCD") & " And " & "HCD" & " = " & RsRead.Item("tb1_HCD"), "")

                    '--------------- 介護給付（要介護１） -----------------
                    Dim wk要介護1 As Decimal = Refer2("JISY07002", "J3215", "NENDO = '" & RsRead.Item("tb1_NENDO") & "' And TCD = " & RsRead.Item("tb1_TCD") & " And HCD = " & RsRead.Item("tb1_HCD") & " And DIV = 02", "")    '(32) 要介護１
                    Dim wk要介護1再 As Decimal = Refer2("JISY07002", "J3191", "NENDO = '" & RsRead.Item("tb1_NENDO") & "' And TCD = " & RsRead.Item("tb1_TCD") & " And HCD = " & RsRead.Item("tb1_HCD") & " And DIV = 02", "")    '(32-1)　要介護１に該当する者のうち、地域支援事業の第１号被保険者に関するもの
                    ' Third group total; it is stored in J0333 and added into wkKBN合計.
                    Dim wkKBN3計 As Decimal = Refer2("JISY0932", "J0192", "NENDO = '" & RsRead.Item("tb1_NENDO") & "'" _
                            & " And " & "TCD" & " = " & RsRead.Item("tb1_TCD") & " And " & "HCD" & " = " & RsRead.Item("tb1_HCD"), "")

                    '--------------- 介護給付（要介護２） -----------------
                    Dim wk要介護2 As Decimal = Refer2("JISY07002", "J4215", "NENDO = '" & RsRead.Item("tb1_NENDO") & "' And TCD = " & RsRead.Item("tb1_TCD") & " And HCD = " & RsRead.Item("tb1_HCD") & " And DIV = 02", "")    '(42) 要介護２
                    Dim wk要介護2再 As Decimal = Refer2("JISY07002", "J4191", "NENDO = '" & RsRead.Item("tb1_NENDO") & "' And TCD = " & RsRead.Item("tb1_TCD") & " And HCD = " & RsRead.Item("tb1_HCD") & " And DIV = 02", "")    '(42-1)　要介護２に該当する者のうち、地域支援事業の第１号被保険者に関するもの（再掲）
                    ' Fourth group total; it is stored in J0433 and is the last part of wkKBN合計.
                    Dim wkKBN4計 As Decimal = Refer2("JISY093", "J0192", "NENDO = '" & RsRead.Item("tb1_NENDO") & "'" _
                            & " And " & "TCD" & " = " & RsRead.Item("tb1_TCD") & " And " & "HCD" & " = " & RsRead.Item("tb1_HCD"), "")

                    '--------------- 介護給付（要介護３） -----------------
                    Dim wk要介護3 As Decimal = Refer2("JISY07002", "J5215", "NENDO = '" & RsRead.Item("tb1_NENDO") & "' And TCD = " & RsRead.Item("tb1_TCD") & " And HCD = " & RsRead.Item("tb1_HCD") & " And DIV = 02", "")    '(52) 要介護３
                    ' The fifth group has no KBN table of its own; its x32 and x33 columns are
                    ' derived from the four totals instead.
                    Dim wk要介護3再 As Decimal = Refer2("JISY07002", "J5191", "NENDO = '" & RsRead.Item("tb1_NENDO") & "' And TCD = " & RsRead.Item("tb1_TCD") & " And HCD = " & RsRead.Item("tb1_HCD") & " And DIV = 02", "")    '(52-1)　要介護３に該当する者のうち、地域支援事業の第１号被保険者に関するもの

                    ' Divisor for J0532; it is the same value written to J0531.
                    Dim work3 As Decimal = wk要介護3 + wk要介護3再
                    ' Dividend for J0532 and the value written to J0533.
                    Dim wkKBN合計 As Decimal = wkKBN1計 + wkKBN2計 + wkKBN3計 + wkKBN4計

                    ' Each of the first four groups follows one pattern: x11 base count, x21 再
                    ' count, x31 their sum, x32 J0193 from the group's KBN table, and x33 the
                    ' group's KBN total.
                    psUpSQL = "UPDATE JISY10 SET "
                    psUpSQL = psUpSQL & " J0111 =  " & wk要支援1
                    psUpSQL = psUpSQL & ",J0121 =  " & wk要支援1再
                    psUpSQL = psUpSQL & ",J0131 =  " & (wk要支援1 + wk要支援1再)
                    ' J0193 is fetched inline with the same key as the J0192 total, so it is not
                    ' kept in a variable.
                    psUpSQL = psUpSQL & ",J0132 =  " & Refer2("JISY092", "J0193", "NENDO = '" & RsRead.Item("tb1_NENDO") & "'" _
                    & " And " & "TCD" & " = " & RsRead.Item("tb1_TCD") & " And " & "HCD" & " = " & RsRead.Item("tb1_HCD"), "")
                    psUpSQL = psUpSQL & ",J0133 =  " & wkKBN1計
                    psUpSQL = psUpSQL & ",J0211 =  " & wk要支援2
                    psUpSQL = psUpSQL & ",J0221 =  " & wk要支援2再
                    psUpSQL = psUpSQL & ",J0231 =  " & (wk要支援2 + wk要支援2再)
                    psUpSQL = psUpSQL & ",J0232 =  " & Refer2("JISY0922", "J0193", "NENDO = '" & RsRead.Item("tb1_NENDO") & "'" _
                    & " And " & "TCD" & " = " & RsRead.Item("tb1_TCD") & " And " & "HCD" & " = " & RsRead.Item("tb1_HCD"), "")
                    psUpSQL = psUpSQL & ",J0233 =  " & wkKBN2計
                    psUpSQL = psUpSQL & ",J0311 =  " & wk要介護1
                    psUpSQL = psUpSQL & ",J0321 =  " & wk要介護1再
                    psUpSQL = psUpSQL & ",J0331 =  " & (wk要介護1 + wk要介護1再)
                    psUpSQL = psUpSQL & ",J0332 =  " & Refer2("JISY0932", "J0193", "NENDO = '" & RsRead.Item("tb1_NENDO") & "'" _
                    & " And " & "TCD" & " = " & RsRead.Item("tb1_TCD") & " And " & "HCD" & " = " & RsRead.Item("tb1_HCD"), "")
                    psUpSQL = psUpSQL & ",J0333 =  " & wkKBN3計
                    psUpSQL = psUpSQL & ",J0411 =  " & wk要介護2
                    psUpSQL = psUpSQL & ",J0421 =  " & wk要介護2再
                    psUpSQL = psUpSQL & ",J0431 =  " & (wk要介護2 + wk要介護2再)
                    psUpSQL = psUpSQL & ",J0432 =  " & Refer2("JISY093", "J0193", "NENDO = '" & RsRead.Item("tb1_NENDO") & "'" _
                    & " And " & "TCD" & " = " & RsRead.Item("tb1_TCD") & " And " & "HCD" & " = " & RsRead.Item("tb1_HCD"), "")
                    psUpSQL = psUpSQL & ",J0433 =  " & wkKBN4計
                    psUpSQL = psUpSQL & ",J0511 =  " & wk要介護3
                    psUpSQL = psUpSQL & ",J0521 =  " & wk要介護3再
                    psUpSQL = psUpSQL & ",J0531 =  " & (wk要介護3 + wk要介護3再)
                    ' The ratio of the summed KBN totals to the fifth group's count is guarded
                    ' against a zero divisor. For example, totals of 10, 5, 8 and 7 give 30, and a
                    ' count of 12 gives 30 / 12 = 2.5 before cm.Round. If work3 is 0, the column
                    ' is set to 0.
                    psUpSQL = psUpSQL & ",J0532 =  " & If(work3 = 0, 0, cm.Round(wkKBN合計 / work3, 8, 0))
                    ' Recomputes the same sum as wkKBN合計.
                    psUpSQL = psUpSQL & ",J0533 =  " & (wkKBN1計 + wkKBN2計 + wkKBN3計 + wkKBN4計)
                    ' PKSEQ from the SELECT pins the UPDATE to exactly the row being processed.
                    psUpSQL = psUpSQL & " where PKSEQ = " & RsRead.Item("tb1_PKSEQ") & ";"
                    ' Statements run one by one, and nothing in this method groups them into one
                    ' transaction. A failure partway leaves the earlier rows already updated.
                    db.ExecuteSql(psUpSQL)
                End While
            End If
            ' Also reached when the SELECT matches no rows, so True means no exception was raised,
            ' not that anything changed.
            J09003更 = True
            Exit Function
        Catch ex As Exception
            ' The method name is added to the message, and the original exception is kept as
            ' InnerException for the caller.
            Throw New Exception("J09003更 " + ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released even when an UPDATE
            ' throws mid-loop.
            If RsRead IsNot Nothing Then
                RsRead.Dispose()
            End If
        End Try

    End Function

#End Region

End Class
