' Recalculates derived total columns in the JISNC2 and JISNG tables for rows matching gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and an insurer selection driven by gikbn1. Each method builds a SELECT by string
' concatenation and opens a reader through db.ExecuteSql2. For every row it computes new totals in
' Decimal from that row's own input columns and sends one UPDATE keyed by PKSEQ through
' db.ExecuteSql while the reader is still open. The two methods share filter shape and error
' handling but differ in table, HCD range and formulas, and neither reads what the other writes.
' Failures are rethrown with the method name prefixed, and the reader is disposed either way.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '事業別：　JISナンバリングファイル
    Public Function TALRORA2更(ByVal gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        ' R is set to True only after the loop finishes; because the Catch always rethrows, a
        ' caller never actually receives False.
        Dim R As Boolean = False
        Dim SQL As String = ""

        '---------- 抽出用SQL ----------
        SQL = "select "
        'add >>> 20170203
        SQL &= " tb1.PKSEQ as tb1_PKSEQ"
        SQL &= ",tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TUKI as tb1_TUKI"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.DIV as tb1_DIV"
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        SQL &= ",tb1.J0011 as tb1_J0011"
        SQL &= ",tb1.J0012 as tb1_J0012"
        SQL &= ",tb1.J0013 as tb1_J0013"
        SQL &= ",tb1.J0014 as tb1_J0014"
        SQL &= ",tb1.J0015 as tb1_J0015"
        SQL &= ",tb1.J0021 as tb1_J0021"
        SQL &= ",tb1.J0022 as tb1_J0022"
        SQL &= ",tb1.J0023 as tb1_J0023"
        SQL &= ",tb1.J0024 as tb1_J0024"
        SQL &= ",tb1.J0025 as tb1_J0025"
        SQL &= ",tb1.J0031 as tb1_J0031"
        SQL &= ",tb1.J0032 as tb1_J0032"
        SQL &= ",tb1.J0033 as tb1_J0033"
        SQL &= ",tb1.J0034 as tb1_J0034"
        SQL &= ",tb1.J0035 as tb1_J0035"
        SQL &= ",tb1.J0041 as tb1_J0041"
        SQL &= ",tb1.J0042 as tb1_J0042"
        SQL &= ",tb1.J0043 as tb1_J0043"
        SQL &= ",tb1.J0044 as tb1_J0044"
        SQL &= ",tb1.J0045 as tb1_J0045"
        SQL &= ",tb1.J0051 as tb1_J0051"
        SQL &= ",tb1.J0052 as tb1_J0052"
        SQL &= ",tb1.J0053 as tb1_J0053"
        SQL &= ",tb1.J0054 as tb1_J0054"
        SQL &= ",tb1.J0055 as tb1_J0055"
        'fin <<< 20170203
        SQL &= " from JISNC2 as tb1"
        ' gﾈﾝﾄﾞ is quoted, so NENDO is matched as text, while TCD and HCD are inlined unquoted
        ' through ToString and compared as numbers.
        SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        SQL &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' The inner select must yield at most one SEL per TCD/HCD pair in 保険者マスタ. If no master row
        ' matches, it yields NULL, the "= 1" test is not true, and the row is skipped even with
        ' gikbn1 = 1. gikbn1 is inlined, so the database only sees constant tests such as "1 = 0".
        SQL &= "  and  " & _
                        "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                            "  and   " & gikbn1.ToString() & " = 0) or (" & _
                        " (select SEL from 保険者マスタ where " & _
                            " TCD = tb1.TCD " & _
                            " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & _
                            "= 1))"
        ' Both bounds are inclusive numeric literals, so the leading zeros in 001 change nothing.
        ' With gikbn1 = 0 and a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 1–887, no rows come back and the method still
        ' returns True.
        SQL &= "  and  tb1.HCD between 001 and 887 "
        Try
            dr = db.ExecuteSql2(SQL)

            Dim str As String = ""
            ' An empty result updates nothing and still reaches R = True.
            If dr.HasRows Then
                While dr.Read()
                    ' CDec fails on a DBNull value, so a NULL in any column read here aborts the
                    ' loop. Rows updated before it stay updated, since no transaction is opened in
                    ' this method. J0033 and J0043 are not read because they are outputs below.
                    Dim DR_J0011 As Decimal = CDec(dr("tb1_J0011"))
                    Dim DR_J0012 As Decimal = CDec(dr("tb1_J0012"))
                    Dim DR_J0013 As Decimal = CDec(dr("tb1_J0013"))
                    Dim DR_J0014 As Decimal = CDec(dr("tb1_J0014"))

                    Dim DR_J0021 As Decimal = CDec(dr("tb1_J0021"))
                    Dim DR_J0022 As Decimal = CDec(dr("tb1_J0022"))
                    Dim DR_J0023 As Decimal = CDec(dr("tb1_J0023"))
                    Dim DR_J0024 As Decimal = CDec(dr("tb1_J0024"))

                    Dim DR_J0031 As Decimal = CDec(dr("tb1_J0031"))
                    Dim DR_J0032 As Decimal = CDec(dr("tb1_J0032"))
                    Dim DR_J0034 As Decimal = CDec(dr("tb1_J0034"))
                    Dim DR_J0035 As Decimal = CDec(dr("tb1_J0035"))

                    Dim DR_J0041 As Decimal = CDec(dr("tb1_J0041"))
                    Dim DR_J0042 As Decimal = CDec(dr("tb1_J0042"))
                    Dim DR_J0044 As Decimal = CDec(dr("tb1_J0044"))
                    Dim DR_J0045 As Decimal = CDec(dr("tb1_J0045"))

                    ' Example: J0031 = 50, J0032 = 10, J0034 = 5, J0035 = 3 gives 32. These two
                    ' subtotals are the same values written to J0033 and J0043, and together they
                    ' feed J0053.
                    Dim NGセ資合計1 As Decimal = DR_J0031 - DR_J0032 - DR_J0034 - DR_J0035
                    Dim NGｶｸ資合計1 As Decimal = DR_J0041 - DR_J0042 - DR_J0044 - DR_J0045


                    '数式
                    str = "UPDATE JISNC2 SET "

                    ' Every value is computed client-side from the row as read, so the order of
                    ' the SET clauses doesn't matter and any stored J0015 is simply overwritten.
                    ' Example: 200 - 40 + 10 + 0 = 170.
                    str &= " J0015 =  " & (DR_J0011 - DR_J0012 + DR_J0013 + DR_J0014).ToString()  '(1)収納額合計
                    str &= ",J0025 =  " & (DR_J0021 - DR_J0022 + DR_J0023 + DR_J0024).ToString()  '(2)未収納額合計
                    str &= ",J0033 =  " & (DR_J0031 - DR_J0032 - DR_J0034 - DR_J0035).ToString()  '(3)差引セ資
                    str &= ",J0043 =  " & (DR_J0041 - DR_J0042 - DR_J0044 - DR_J0045).ToString()  '(4)差引カクシ資

                    '納付済額（再掲）
                    str &= ",J0051 =  " & (DR_J0031 + DR_J0041).ToString()
                    str &= ",J0052 =  " & (DR_J0032 + DR_J0042).ToString()
                    ' This is J0033 + J0043 as computed for this row. With 32 for セ and 18 for カク,
                    ' J0053 becomes 50.
                    str &= ",J0053 =  " & (NGセ資合計1 + NGｶｸ資合計1).ToString()
                    '収納方法別納付件数
                    str &= ",J0054 =  " & (DR_J0034 + DR_J0044).ToString()
                    str &= ",J0055 =  " & (DR_J0035 + DR_J0045).ToString()

                    ' PKSEQ comes from the same reader row, so each UPDATE touches only the row
                    ' its values came from. The reader's row order is unspecified, but it cannot
                    ' change the results.
                    str += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(str)
                End While
            End If

            R = True

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name in front of
            ' the message tells callers which recalculation failed.
            Throw New Exception("TALRORA2更 " & ex.Message, ex)

        Finally
            ' Running in Finally closes the reader on success and on error alike. The Nothing
            ' check covers ExecuteSql2 throwing before dr was assigned.
            If dr IsNot Nothing Then dr.Dispose()

        End Try

        Return R
    End Function

    '事業別：　JISナンバリングファイル
    Public Function JNG0更(ByVal gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim R As Boolean = False
        Dim SQL As String = ""

        '---------- 抽出用SQL ----------
        SQL = "select "
        'add >>> 20170203
        SQL &= " tb1.PKSEQ as tb1_PKSEQ"
        SQL &= ",tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TUKI as tb1_TUKI"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.DIV as tb1_DIV"
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        SQL &= ",tb1.J0011 as tb1_J0011"
        SQL &= ",tb1.J0012 as tb1_J0012"
        SQL &= ",tb1.J0013 as tb1_J0013"
        SQL &= ",tb1.J0014 as tb1_J0014"
        SQL &= ",tb1.J0015 as tb1_J0015"
        SQL &= ",tb1.J0021 as tb1_J0021"
        SQL &= ",tb1.J0022 as tb1_J0022"
        SQL &= ",tb1.J0023 as tb1_J0023"
        SQL &= ",tb1.J0024 as tb1_J0024"
        SQL &= ",tb1.J0025 as tb1_J0025"
        SQL &= ",tb1.J0031 as tb1_J0031"
        SQL &= ",tb1.J0032 as tb1_J0032"
        SQL &= ",tb1.J0033 as tb1_J0033"
        SQL &= ",tb1.J0034 as tb1_J0034"
        SQL &= ",tb1.J0035 as tb1_J0035"
        SQL &= ",tb1.J0041 as tb1_J0041"
        SQL &= ",tb1.J0042 as tb1_J0042"
        SQL &= ",tb1.J0043 as tb1_J0043"
        SQL &= ",tb1.J0044 as tb1_J0044"
        SQL &= ",tb1.J0045 as tb1_J0045"
        SQL &= ",tb1.J0051 as tb1_J0051"
        SQL &= ",tb1.J0052 as tb1_J0052"
        SQL &= ",tb1.J0053 as tb1_J0053"
        SQL &= ",tb1.J0054 as tb1_J0054"
        SQL &= ",tb1.J0055 as tb1_J0055"
        SQL &= ",tb1.J0061 as tb1_J0061"
        SQL &= ",tb1.J0062 as tb1_J0062"
        SQL &= ",tb1.J0063 as tb1_J0063"
        SQL &= ",tb1.J0064 as tb1_J0064"
        SQL &= ",tb1.J0065 as tb1_J0065"
        SQL &= ",tb1.J0071 as tb1_J0071"
        SQL &= ",tb1.J0072 as tb1_J0072"
        SQL &= ",tb1.J0073 as tb1_J0073"
        SQL &= ",tb1.J0075 as tb1_J0075"
        SQL &= ",tb1.J0131 as tb1_J0131"
        SQL &= ",tb1.J0132 as tb1_J0132"
        SQL &= ",tb1.J0133 as tb1_J0133"
        SQL &= ",tb1.J0135 as tb1_J0135"
        SQL &= ",tb1.J0082 as tb1_J0082"
        SQL &= ",tb1.J0083 as tb1_J0083"
        SQL &= ",tb1.J0085 as tb1_J0085"
        SQL &= ",tb1.J0091 as tb1_J0091"
        SQL &= ",tb1.J0092 as tb1_J0092"
        SQL &= ",tb1.J0093 as tb1_J0093"
        SQL &= ",tb1.J0095 as tb1_J0095"
        SQL &= ",tb1.J0121 as tb1_J0121"
        SQL &= ",tb1.J0122 as tb1_J0122"
        SQL &= ",tb1.J0123 as tb1_J0123"
        SQL &= ",tb1.J0125 as tb1_J0125"
        SQL &= ",tb1.J0101 as tb1_J0101"
        SQL &= ",tb1.J0102 as tb1_J0102"
        SQL &= ",tb1.J0103 as tb1_J0103"
        SQL &= ",tb1.J0105 as tb1_J0105"
        SQL &= ",tb1.J0111 as tb1_J0111"
        SQL &= ",tb1.J0112 as tb1_J0112"
        SQL &= ",tb1.J0113 as tb1_J0113"
        SQL &= ",tb1.J0115 as tb1_J0115"
        'fin <<< 20170203
        SQL &= " from JISNG as tb1"
        SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        SQL &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Same insurer selection as in TALRORA2更: gikbn1 = 0 picks gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 picks insurers with
        ' SEL = 1, any other value selects nothing.
        SQL &= "  and  " & _
                        "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                            "  and   " & gikbn1.ToString() & " = 0) or (" & _
                        " (select SEL from 保険者マスタ where " & _
                            " TCD = tb1.TCD " & _
                            " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & _
                            "= 1))"
        ' The range here is 1 to 299 inclusive, narrower than the 1 to 887 used by TALRORA2更, so
        ' higher HCD values are never recalculated in JISNG.
        SQL &= "  and  tb1.HCD between 001 and 299 "
        Try
            dr = db.ExecuteSql2(SQL)

            Dim str As String = ""
            If dr.HasRows Then
                While dr.Read()
                    ' Unlike in TALRORA2更, J0033, J0043, J0053 and J0063 are read as inputs here,
                    ' and each of the first six groups writes its total to its fifth column.
                    Dim DR_J0011 As Decimal = CDec(dr("tb1_J0011"))
                    Dim DR_J0012 As Decimal = CDec(dr("tb1_J0012"))
                    Dim DR_J0013 As Decimal = CDec(dr("tb1_J0013"))
                    Dim DR_J0014 As Decimal = CDec(dr("tb1_J0014"))

                    Dim DR_J0021 As Decimal = CDec(dr("tb1_J0021"))
                    Dim DR_J0022 As Decimal = CDec(dr("tb1_J0022"))
                    Dim DR_J0023 As Decimal = CDec(dr("tb1_J0023"))
                    Dim DR_J0024 As Decimal = CDec(dr("tb1_J0024"))

                    Dim DR_J0031 As Decimal = CDec(dr("tb1_J0031"))
                    Dim DR_J0032 As Decimal = CDec(dr("tb1_J0032"))
                    Dim DR_J0033 As Decimal = CDec(dr("tb1_J0033"))
                    Dim DR_J0034 As Decimal = CDec(dr("tb1_J0034"))

                    Dim DR_J0041 As Decimal = CDec(dr("tb1_J0041"))
                    Dim DR_J0042 As Decimal = CDec(dr("tb1_J0042"))
                    Dim DR_J0043 As Decimal = CDec(dr("tb1_J0043"))
                    Dim DR_J0044 As Decimal = CDec(dr("tb1_J0044"))

                    Dim DR_J0051 As Decimal = CDec(dr("tb1_J0051"))
                    Dim DR_J0052 As Decimal = CDec(dr("tb1_J0052"))
                    Dim DR_J0053 As Decimal = CDec(dr("tb1_J0053"))
                    Dim DR_J0054 As Decimal = CDec(dr("tb1_J0054"))

                    Dim DR_J0061 As Decimal = CDec(dr("tb1_J0061"))
                    Dim DR_J0062 As Decimal = CDec(dr("tb1_J0062"))
                    Dim DR_J0063 As Decimal = CDec(dr("tb1_J0063"))
                    Dim DR_J0064 As Decimal = CDec(dr("tb1_J0064"))

                    Dim DR_J0071 As Decimal = CDec(dr("tb1_J0071"))
                    Dim DR_J0072 As Decimal = CDec(dr("tb1_J0072"))
                    ' J0073 is not read because it is written below from these three columns.
                    ' J0133, J0083, J0093, J0123 and J0103 are handled the same way.
                    Dim DR_J0075 As Decimal = CDec(dr("tb1_J0075"))

                    Dim DR_J0131 As Decimal = CDec(dr("tb1_J0131"))
                    Dim DR_J0132 As Decimal = CDec(dr("tb1_J0132"))
                    Dim DR_J0135 As Decimal = CDec(dr("tb1_J0135"))

                    ' J0081 is neither selected nor read, so the カク subtotal starts from zero
                    ' rather than from a base amount.
                    Dim DR_J0082 As Decimal = CDec(dr("tb1_J0082"))
                    Dim DR_J0085 As Decimal = CDec(dr("tb1_J0085"))

                    Dim DR_J0091 As Decimal = CDec(dr("tb1_J0091"))
                    Dim DR_J0092 As Decimal = CDec(dr("tb1_J0092"))
                    Dim DR_J0095 As Decimal = CDec(dr("tb1_J0095"))

                    Dim DR_J0121 As Decimal = CDec(dr("tb1_J0121"))
                    Dim DR_J0122 As Decimal = CDec(dr("tb1_J0122"))
                    Dim DR_J0125 As Decimal = CDec(dr("tb1_J0125"))

                    Dim DR_J0101 As Decimal = CDec(dr("tb1_J0101"))
                    Dim DR_J0102 As Decimal = CDec(dr("tb1_J0102"))
                    Dim DR_J0105 As Decimal = CDec(dr("tb1_J0105"))

                    Dim NGセ資合計0 As Decimal = DR_J0071 - DR_J0072 - DR_J0075
                    ' Example: J0082 = 7 and J0085 = 2 give -9, which is written to J0083 and also
                    ' counted in J0113.
                    Dim NGカク資合計0 As Decimal = 0 - DR_J0082 - DR_J0085
                    Dim NGクリ資合計0 As Decimal = DR_J0091 - DR_J0092 - DR_J0095
                    Dim NGそ資合計0 As Decimal = DR_J0101 - DR_J0102 - DR_J0105

                    '数式
                    str = "UPDATE JISNG SET "

                    str &= " J0015 =  " & (DR_J0011 - DR_J0012 + DR_J0013 + DR_J0014).ToString()  '(1)収納額合計
                    str &= ",J0025 =  " & (DR_J0021 - DR_J0022 + DR_J0023 + DR_J0024).ToString()  '(2)未収納額合計
                    ' Unlike TALRORA2, J0033 here is an input that is added, and the result goes to
                    ' J0035. Example: 100 - 30 + 20 + 5 = 95.
                    str &= ",J0035 =  " & (DR_J0031 - DR_J0032 + DR_J0033 + DR_J0034).ToString()  '(3)差引セ資
                    str &= ",J0045 =  " & (DR_J0041 - DR_J0042 + DR_J0043 + DR_J0044).ToString()  '(4)差引カク資
                    ' Here J0051–J0054 are inputs and J0055 is their total, whereas in JISNC2 the
                    ' J005x columns are all derived sums.
                    str &= ",J0055 =  " & (DR_J0051 - DR_J0052 + DR_J0053 + DR_J0054).ToString()  '(5)差引クリ資
                    str &= ",J0065 =  " & (DR_J0061 - DR_J0062 + DR_J0063 + DR_J0064).ToString()  '(8)差引そ資
                    ' Same value as NGセ資合計0. Example: 40 - 12 - 3 = 25.
                    str &= ",J0073 =  " & (DR_J0071 - DR_J0072 - DR_J0075).ToString()            '再掲 差引セ資
                    ' The 131–135 and 121–125 groups only produce their own differences; neither
                    ' is included in the J0111–J0115 totals below.
                    str &= ",J0133 =  " & (DR_J0131 - DR_J0132 - DR_J0135).ToString()            '再掲 差引カク国資
                    str &= ",J0083 =  " & (NGカク資合計0).ToString()                             '再掲 差引カク空資
                    str &= ",J0093 =  " & (DR_J0091 - DR_J0092 - DR_J0095).ToString()            '再掲 差引クリ資
                    str &= ",J0123 =  " & (DR_J0121 - DR_J0122 - DR_J0125).ToString()            '再掲 差引トク資
                    str &= ",J0103 =  " & (DR_J0101 - DR_J0102 - DR_J0105).ToString()            '再掲 差引その他資
                    ' Only the セ, クリ and そ groups are counted, because no J0081 exists to add;
                    ' J0112 does include J0082. Example: 4 + 2 + 1 = 7.
                    str &= ",J0111 =  " & (DR_J0071 + DR_J0091 + DR_J0101).ToString()            '（納付済額）件数
                    str &= ",J0112 =  " & (DR_J0072 + DR_J0082 + DR_J0092 + DR_J0102).ToString() '（納付済額）納付額
                    ' Sum of the four subtotals computed before the SET clauses. With 25, -9, 10
                    ' and 4, J0113 becomes 30.
                    str &= ",J0113 =  " & (NGセ資合計0 + NGカク資合計0 + NGクリ資合計0 + NGそ資合計0).ToString()    '(7)合計
                    ' Adds the fifth-column amounts of the same four groups, again leaving out
                    ' J0125 and J0135.
                    str &= ",J0115 =  " & (DR_J0075 + DR_J0085 + DR_J0095 + DR_J0105).ToString() '納付方法別納付件数

                    str += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(str)
                End While
            End If

            R = True

        Catch ex As Exception
            ' Same wrapping as TALRORA2更, with this method's name as the message prefix.
            Throw New Exception("JNG0更 " & ex.Message, ex)

        Finally
            If dr IsNot Nothing Then dr.Dispose()

        End Try

        Return R
    End Function

End Class
