' For each insurer row in JISY10 that matches the current year, prefecture and insurer selection,
' the code reads per-insurer figures from JISY06, JISY07001, JISY07002, JISY0812A and JISY08A
' through Refer2. It writes them back into that row with derived totals, 32% amounts and a ratio,
' one UPDATE per row keyed by PKSEQ. The globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be
' set before the call. Any failure is rethrown with the method name prefixed.
Option Strict Off
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class ClsKousin

#Region " 局・区 医療費分析    一次418 "
    ''' <summary>医療費分析(2)[局別] 計算式（更新クエリ１）ＳＱＬ</summary>
    Public Function J09002更(ByVal gikbn1 As Integer) As Boolean
        Dim rSET As OdbcDataReader = Nothing
        ' Stays False unless the whole loop finishes, but an exception is rethrown rather than
        ' returned, so callers see either True or an exception.
        Dim retValue As Boolean = False
        Dim Sql As String = ""
        Sql &= "select "
        Sql &= " tb1.PKSEQ as tb1_PKSEQ"
        Sql &= ",tb1.NENDO as tb1_NENDO"
        Sql &= ",tb1.TUKI as tb1_TUKI"
        Sql &= ",tb1.TCD as tb1_TCD"
        Sql &= ",tb1.HCD as tb1_HCD"
        Sql &= ",tb1.DIV as tb1_DIV"
        Sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        Sql &= ",tb1.J0051 as tb1_J0051"
        Sql &= ",tb1.J0061 as tb1_J0061"
        Sql &= ",tb1.J0071 as tb1_J0071"
        Sql &= ",tb1.J0211 as tb1_J0211"
        Sql &= ",tb1.J0221 as tb1_J0221"
        Sql &= ",tb1.J0231 as tb1_J0231"
        Sql &= ",tb1.J0232 as tb1_J0232"
        Sql &= ",tb1.J0233 as tb1_J0233"
        Sql &= ",tb1.J0261 as tb1_J0261"
        Sql &= ",tb1.J0262 as tb1_J0262"
        Sql &= ",tb1.J0311 as tb1_J0311"
        Sql &= ",tb1.J0321 as tb1_J0321"
        Sql &= ",tb1.J0331 as tb1_J0331"
        Sql &= ",tb1.J0332 as tb1_J0332"
        Sql &= ",tb1.J0333 as tb1_J0333"
        Sql &= ",tb1.J0361 as tb1_J0361"
        Sql &= ",tb1.J0362 as tb1_J0362"
        Sql &= ",tb1.J0511 as tb1_J0511"
        Sql &= ",tb1.J0521 as tb1_J0521"
        Sql &= ",tb1.J0531 as tb1_J0531"
        Sql &= ",tb1.J0532 as tb1_J0532"
        Sql &= ",tb1.J0533 as tb1_J0533"
        Sql &= ",tb1.J0561 as tb1_J0561"
        Sql &= ",tb1.J0562 as tb1_J0562"
        Sql &= " from JISY10 as tb1"
        ' gikbn1 = 0 selects only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gikbn1 = 1 selects every
        ' insurer whose 保険者マスタ row has SEL = 1. Any other value satisfies neither branch and
        ' selects nothing. Rows are further limited to HCD 1 to 299 and DIV 1.
        Sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD" & " " & " and " & " HCD = tb1.HCD)  = 1" & " " & " and " & "  " & gikbn1.ToString & "= 1)) " & " and " & " tb1.HCD between 001 and 299 " & " and " & " DIV = 01 "
        Try
            '局,区
            rSET = db.ExecuteSql2(Sql)

            ' With no matching rows nothing is updated, yet the method still returns True.
            If rSET.HasRows = True Then
                Do Until rSET.Read <> True
                    ' Each lookup is filtered by the current row's NENDO, TCD and HCD. NENDO is
                    ' quoted as text while TCD and HCD are inserted as numbers. The expression
                    ' argument lets JISY06 compute J0151 minus J0154 in the query itself.
                    Dim gJ0151_A As Decimal = Refer2("JISY06", "J0151-J0154", "NENDO = '" &
                                                          rSET("tb1_NENDO") & "' And TCD = " &
                                                          rSET("tb1_TCD") & " And HCD = " &
                                                          rSET("tb1_HCD") & " And DIV = 01", "")
                    Dim gJ0162_A As Decimal = Refer2("JISY06", "J0162", "NENDO = '" &
                                                           rSET("tb1_NENDO") & "' And TCD = " &
                                                           rSET("tb1_TCD") & " And HCD = " &
                                                           rSET("tb1_HCD") & " And DIV = 01", "")

                    Dim gJ2215_A As Decimal = Refer2("JISY07001", "J2215", "NENDO = '" &
                                             rSET("tb1_NENDO") & "' And TCD = " &
                                             rSET("tb1_TCD") & " And HCD = " &
                                             rSET("tb1_HCD") & " And DIV = 01", "")

                    Dim gJ2191_A As Decimal = Refer2("JISY07002", "J2191", "NENDO = '" &
                                             rSET("tb1_NENDO") & "' And TCD = " &
                                             rSET("tb1_TCD") & " And HCD = " &
                                             rSET("tb1_HCD") & " And DIV = 01", "")
                    ' The JISY0812A and JISY08A lookups carry no DIV condition, unlike the JISY06
                    ' and JISY07xxx ones.
                    Dim gJ0192_A As Decimal = Refer2("JISY0812A", "J0192", "NENDO = '" &
                           rSET("tb1_NENDO") & "'" & " And " & "TCD" & " = " &
                           rSET("tb1_TCD") & " And " & "HCD" & " = " &
                           rSET("tb1_HCD"), "")

                    Dim gJ3221_A As Decimal = Refer2("JISY07001", "J2221", "NENDO = '" &
                                         rSET("tb1_NENDO") & "' And TCD = " &
                                         rSET("tb1_TCD") & " And HCD = " &
                                         rSET("tb1_HCD") & " And DIV = 01", "")
                    Dim gJ4215_A As Decimal = Refer2("JISY07002", "J3215", "NENDO = '" &
                                         rSET("tb1_NENDO") & "' And TCD = " &
                                         rSET("tb1_TCD") & " And HCD = " &
                                         rSET("tb1_HCD") & " And DIV = 01", "")
                    Dim gJ4191_A As Decimal = Refer2("JISY07002", "J3191", "NENDO = '" &
                                         rSET("tb1_NENDO") & "' And TCD = " &
                                         rSET("tb1_TCD") & " And HCD = " &
                                         rSET("tb1_HCD") & " And DIV = 01", "")
                    ' Reads column J0192 from JISY08A, while the previous lookup reads the same
                    ' column name from JISY0812A. The two values are summed later for J0533.
                    Dim gJ0193_A As Decimal = Refer2("JISY08A", "J0192", "NENDO = '" &
                          rSET("tb1_NENDO") & "'" & " And " & "TCD" & " = " &
                          rSET("tb1_TCD") & " And " & "HCD" & " = " &
                          rSET("tb1_HCD"), "")
                    Dim gJ5221_A As Decimal = Refer2("JISY07002", "J3221", "NENDO = '" &
                                   rSET("tb1_NENDO") & "' And TCD = " &
                                   rSET("tb1_TCD") & " And HCD = " &
                                   rSET("tb1_HCD") & " And DIV = 01", "")
                    Dim gJ6215_A As Decimal = Refer2("JISY07002", "J5215", "NENDO = '" &
                                   rSET("tb1_NENDO") & "' And TCD = " &
                                   rSET("tb1_TCD") & " And HCD = " &
                                   rSET("tb1_HCD") & " And DIV = 01", "")

                    Dim gJ6191_A As Decimal = Refer2("JISY07002", "J5191", "NENDO = '" &
                                   rSET("tb1_NENDO") & "' And TCD = " &
                                   rSET("tb1_TCD") & " And HCD = " &
                                   rSET("tb1_HCD") & " And DIV = 01", "")

                    ' 32% of J2221, rounded by cm.Round to 0 decimals with mode 1. For example,
                    ' 1000 gives 1000 * 32 / 100 = 320.
                    Dim gVAL_A261 As Decimal = cm.Round(gJ3221_A * 32 / 100, 0, 1)   '2020/10/30
                    Dim gVAL_A362 As Decimal = cm.Round(gJ5221_A * 32 / 100, 0, 1)
                    ' Held separately because it is the divisor for J0532 below, and the same sum
                    ' is also written to J0531.
                    Dim gJ0531_E As Decimal = gJ6215_A + gJ6191_A
                    ' Held separately because it is the dividend for J0532, and the same sum is
                    ' also written to J0533.
                    Dim gJ0533_E As Decimal = gJ0192_A + gJ0193_A   '2020/11/20
                    ' The Sql variable that built the SELECT is reused here, since VB names are
                    ' case-insensitive. The reader has already executed the SELECT, so overwriting
                    ' it does not affect the loop.
                    sql = "UPDATE JISY10 SET "
                    sql &= " J0051 =  " & gJ0151_A
                    sql &= ",J0061 =  " & gJ0162_A
                    sql &= ",J0071 =  " & gJ0151_A + gJ0162_A
                    sql &= ",J0211 =  " & gJ2215_A
                    sql &= ",J0221 =  " & gJ2191_A
                    sql &= ",J0231 =  " & gJ2215_A + gJ2191_A
                    ' J0232 and J0332 are fetched inline rather than through locals because no
                    ' other column uses them.
                    sql &= ",J0232 =  " & Refer2("JISY0812A", "J0193", "NENDO = '" &
                           rSET("tb1_NENDO") & "'" & " And " & "TCD" & " = " &
                           rSET("tb1_TCD") & " And " & "HCD" & " = " &
                           rSET("tb1_HCD"), "")
                    sql &= ",J0233 =  " & gJ0192_A
                    sql &= ",J0261 =  " & gJ3221_A
                    sql &= ",J0262 =  " & gVAL_A261
                    sql &= ",J0311 =  " & gJ4215_A
                    sql &= ",J0321 =  " & gJ4191_A
                    sql &= ",J0331 =  " & gJ4215_A + gJ4191_A
                    sql &= ",J0332 =  " & Refer2("JISY08A", "J0193", "NENDO = '" &
                           rSET("tb1_NENDO") & "'" & " And " & "TCD" & " = " &
                           rSET("tb1_TCD") & " And " & "HCD" & " = " &
                           rSET("tb1_HCD"), "")
                    sql &= ",J0333 =  " & gJ0193_A
                    sql &= ",J0361 =  " & gJ5221_A
                    sql &= ",J0362 =  " & gVAL_A362
                    sql &= ",J0511 =  " & gJ6215_A
                    sql &= ",J0521 =  " & gJ6191_A
                    sql &= ",J0531 =  " & gJ6215_A + gJ6191_A
                    ' A zero J0531 total writes 0 instead of dividing. Otherwise the ratio is
                    ' rounded to 8 decimals with mode 0. For example, J0533 = 150 and J0531 = 600
                    ' give 0.25.
                    sql &= ",J0532 =  " & If(gJ0531_E = 0, 0D, cm.Round(gJ0533_E / gJ0531_E, 8, 0))
                    sql &= ",J0533 =  " & gJ0192_A + gJ0193_A
                    ' J0561 and J0562 combine the two groups: J2221 plus J3221, and their two 32%
                    ' amounts.
                    sql &= ",J0561 =  " & gJ3221_A + gJ5221_A
                    sql &= ",J0562 =  " & gVAL_A261 + gVAL_A362
                    ' Each UPDATE targets exactly the row just read, through its PKSEQ, and runs
                    ' immediately, one statement per row.
                    sql += " where PKSEQ = " & rSET("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql)
                Loop
            End If
            retValue = True

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed so the
            ' failing step can be identified.
            Throw New Exception("J09002更 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released even when an update
            ' throws partway through the loop.
            If rSET IsNot Nothing Then rSET.Dispose()
        End Try

        Return retValue
    End Function
#End Region

End Class
