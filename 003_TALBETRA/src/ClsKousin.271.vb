' Recomputes derived totals in JISY07012 rows for the current year and prefecture. The select
' reads rows with division 1 and insurer codes 300 to 887, either for one insurer or for every
' insurer flagged in 保険者マスタ. For each row it gets two amounts from JISY08A through Refer2, sums
' two seven-column groups, and builds combined totals and year-running totals, the latter also
' using JISY07011. Each row is then written back by its PKSEQ, and the reader is disposed in
' Finally.
Imports System.Data.Odbc
Imports System.Web.HttpContext
Imports System.Math
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.SqlClient

Partial Public Class ClsKousin

    ''' <summary>
    ''' The method returns True whenever it returns at all, because any failure is rethrown with the
    ''' method name prefixed, so a caller never sees False from it. gikbn1 picks the insurer scope,
    ''' as explained at the HCD filter below.
    ''' </summary>
    Public Function J06012更52(ByVal gikbn1 As Integer) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim bRet As Boolean = False
        Dim SQLs As String
        Dim SQL As String

        SQL = "select "

        '取得フィールド
        SQL &= " tb1.PKSEQ as tb1_PKSEQ"                '識別キー
        SQL &= ",tb1.NENDO as tb1_NENDO"                                           '年度
        SQL &= ",tb1.TUKI as tb1_TUKI"                                               '月
        SQL &= ",tb1.TCD as tb1_TCD"                                                  '都道府県
        SQL &= ",tb1.HCD as tb1_HCD"                                                 '保険者
        SQL &= ",tb1.DIV as tb1_DIV"                                                 '識別区分
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"                                      'チェックキー
        SQL &= ",tb1.J3021 as tb1_J3021"
        SQL &= ",tb1.J3031 as tb1_J3031"
        SQL &= ",tb1.J300101 as tb1_J300101"
        SQL &= ",tb1.J300102 as tb1_J300102"
        SQL &= ",tb1.J300103 as tb1_J300103"
        SQL &= ",tb1.J300104 as tb1_J300104"
        SQL &= ",tb1.J300105 as tb1_J300105"
        SQL &= ",tb1.J300106 as tb1_J300106"
        SQL &= ",tb1.J300107 as tb1_J300107"
        SQL &= ",tb1.J300201 as tb1_J300201"
        SQL &= ",tb1.J300202 as tb1_J300202"
        SQL &= ",tb1.J300203 as tb1_J300203"
        SQL &= ",tb1.J300204 as tb1_J300204"
        SQL &= ",tb1.J300205 as tb1_J300205"
        SQL &= ",tb1.J300206 as tb1_J300206"
        SQL &= ",tb1.J300207 as tb1_J300207"
        SQL &= ",tb1.J300301 as tb1_J300301"
        SQL &= ",tb1.J300302 as tb1_J300302"
        SQL &= ",tb1.J300303 as tb1_J300303"
        SQL &= ",tb1.J300304 as tb1_J300304"
        SQL &= ",tb1.J300305 as tb1_J300305"
        SQL &= ",tb1.J300306 as tb1_J300306"
        SQL &= ",tb1.J300307 as tb1_J300307"
        SQL &= ",tb1.J300401 as tb1_J300401"
        SQL &= ",tb1.J300402 as tb1_J300402"
        SQL &= ",tb1.J300403 as tb1_J300403"
        SQL &= ",tb1.J300404 as tb1_J300404"
        SQL &= ",tb1.J300405 as tb1_J300405"
        SQL &= ",tb1.J300406 as tb1_J300406"
        SQL &= ",tb1.J300407 as tb1_J300407"
        SQL &= ",tb1.J304001 as tb1_J304001"
        SQL &= ",tb1.J304002 as tb1_J304002"
        SQL &= ",tb1.J304003 as tb1_J304003"
        SQL &= ",tb1.J304004 as tb1_J304004"
        SQL &= ",tb1.J304005 as tb1_J304005"
        SQL &= ",tb1.J304006 as tb1_J304006"
        SQL &= ",tb1.J304007 as tb1_J304007"
        SQL &= ",tb1.J304101 as tb1_J304101"
        SQL &= ",tb1.J304102 as tb1_J304102"
        SQL &= ",tb1.J304103 as tb1_J304103"
        SQL &= ",tb1.J304104 as tb1_J304104"
        SQL &= ",tb1.J304105 as tb1_J304105"
        SQL &= ",tb1.J304106 as tb1_J304106"
        SQL &= ",tb1.J304107 as tb1_J304107"
        SQL &= ",tb1.J304401 as tb1_J304401"
        SQL &= ",tb1.J304402 as tb1_J304402"
        SQL &= ",tb1.J304403 as tb1_J304403"
        SQL &= ",tb1.J304404 as tb1_J304404"
        SQL &= ",tb1.J304405 as tb1_J304405"
        SQL &= ",tb1.J304406 as tb1_J304406"
        SQL &= ",tb1.J304407 as tb1_J304407"
        SQL &= ",tb1.J304501 as tb1_J304501"
        SQL &= ",tb1.J304502 as tb1_J304502"
        SQL &= ",tb1.J304503 as tb1_J304503"
        SQL &= ",tb1.J304504 as tb1_J304504"
        SQL &= ",tb1.J304505 as tb1_J304505"
        SQL &= ",tb1.J304506 as tb1_J304506"
        SQL &= ",tb1.J304507 as tb1_J304507"
        SQL &= ",tb1.J3201 as tb1_J3201"
        SQL &= ",tb1.J3205 as tb1_J3205"
        SQL &= ",tb1.J3211 as tb1_J3211"
        SQL &= ",tb1.J3215 as tb1_J3215"
        SQL &= ",tb1.J5211 as tb1_J5211"
        SQL &= ",tb1.J5215 as tb1_J5215"
        SQL &= ",tb1.J2191 as tb1_J2191"
        SQL &= ",tb1.J3191 as tb1_J3191"
        SQL &= ",tb1.J5191 as tb1_J5191"

        SQL &= " from JISY07012 as tb1"

        SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"                             '指定年度
        SQL &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()                   '指定都道府県
        ' With gikbn1 = 0, only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With gikbn1 = 1, every
        ' insurer whose 保険者マスタ row for the same TCD and HCD has SEL = 1 matches. Any other value
        ' makes both branches false, so no rows are read and the method still returns True.
        SQL &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))"  'gikbn1=0の場合は、指定保険者のみ対象
        ' BETWEEN is inclusive, so codes 300 and 887 are both processed.
        SQL &= "  and  tb1.HCD between 300 and 887"
        SQL &= "  and  tb1.DIV = 01 "

        Try
            dr = db.ExecuteSql2(SQL)
            ' With no matching rows nothing is updated and the result is still True.
            If dr.HasRows Then
                '存在する場合
                Do While dr.Read

                    Dim NENDO As Date = dr("tb1_NENDO")
                    ' Refer2 is given table JISY08A, a column expression and a where clause built
                    ' from the current row's year, prefecture and insurer, and its result becomes
                    ' J3021. J3031 on the next line uses the same filter with a different
                    ' expression.
                    Dim J3021 As Decimal = Refer2("JISY08A", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J3031 As Decimal = Refer2("JISY08A", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")

                    Dim J304101 As Decimal = dr("tb1_J304101")
                    Dim J304102 As Decimal = dr("tb1_J304102")
                    Dim J304103 As Decimal = dr("tb1_J304103")
                    Dim J304104 As Decimal = dr("tb1_J304104")
                    Dim J304105 As Decimal = dr("tb1_J304105")
                    Dim J304106 As Decimal = dr("tb1_J304106")
                    Dim J304107 As Decimal = dr("tb1_J304107")

                    Dim J304501 As Decimal = dr("tb1_J304501")
                    Dim J304502 As Decimal = dr("tb1_J304502")
                    Dim J304503 As Decimal = dr("tb1_J304503")
                    Dim J304504 As Decimal = dr("tb1_J304504")
                    Dim J304505 As Decimal = dr("tb1_J304505")
                    Dim J304506 As Decimal = dr("tb1_J304506")
                    Dim J304507 As Decimal = dr("tb1_J304507")

                    ' J3201 and J3205 are each the sum of one seven-column group. For example,
                    ' J304101 to J304107 holding 1 to 7 gives J3201 = 28.
                    Dim J3201 As Decimal = J304101 + J304102 + J304103 + J304104 + J304105 + J304106 + J304107
                    Dim J3205 As Decimal = J304501 + J304502 + J304503 + J304504 + J304505 + J304506 + J304507
                    ' Both combined totals add the two JISY08A amounts to a group sum. With J3021
                    ' = 100, J3031 = 50 and J3201 = 28, J3211 = 178.
                    Dim J3211 As Decimal = J3021 + J3031 + J3201
                    Dim J3215 As Decimal = J3021 + J3031 + J3205

                    ' J2191 and J3191 are written back unchanged, and only their sum in J5191 is
                    ' new.
                    Dim J2191 As Decimal = dr("tb1_J2191")
                    Dim J3191 As Decimal = dr("tb1_J3191")

                    '更新SQLの作成
                    SQLs = "UPDATE JISY07012 SET "                                            '更新コマンド
                    ' The key columns are reassigned the values just read, so they stay the same
                    ' and only the computed columns change.
                    SQLs &= " NENDO =  " & "'" & dr("tb1_NENDO") & "'"               '年度
                    SQLs &= ",TCD =  " & dr("tb1_TCD")                                      '都道府県
                    SQLs &= ",HCD =  " & dr("tb1_HCD")                                      '保険者
                    SQLs &= ",DIV =  " & dr("tb1_DIV")                                      '識別区分
                    ' Doubling single quotes keeps the CHKKEY text inside its SQL string literal.
                    SQLs &= ",CHKKEY =  " & "'" & dr("tb1_CHKKEY").ToString().Replace("'", "''") & "'"              'チェックキー
                    SQLs &= ",J3021 =  " & J3021
                    SQLs &= ",J3031 =  " & J3031
                    SQLs &= ",J3201 =  " & J3201
                    SQLs &= ",J3205 =  " & J3205
                    SQLs &= ",J3211 =  " & J3211
                    SQLs &= ",J3215 =  " & J3215
                    ' + binds tighter than &, so the JISY07011 J2211 value for the same year,
                    ' prefecture, insurer and division is added to J3211 before the result is
                    ' appended. J5215 does the same with J2215 and J3215.
                    SQLs &= ",J5211 =  " & Refer2("JISY07011", "J2211", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "") + J3211 '当該年度累計
                    SQLs &= ",J5215 =  " & Refer2("JISY07011", "J2215", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "") + J3215 '当該年度累計
                    SQLs &= ",J2191 =  " & J2191
                    SQLs &= ",J3191 =  " & J3191
                    ' The same precedence rule applies here. With J2191 = 40 and J3191 = 60, the
                    ' text appended is 100, not 4060.
                    SQLs &= ",J5191 =  " & J2191 + J3191  '累計

                    ' PKSEQ ties each update to the row just read, so one update runs per selected
                    ' row.
                    SQLs &= " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    '更新
                    db.ExecuteSql(SQLs)
                Loop
            End If

            bRet = True

        Catch ex As Exception
            ' Wrapping keeps the original exception as the inner exception and prefixes the method
            ' name, so the failing step can be located.
            Throw New Exception("J06012更52 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return bRet

    End Function

End Class
