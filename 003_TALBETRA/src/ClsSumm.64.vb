' Builds two yearly child welfare summary rows in JBNC2 for the current year and prefecture from
' the per-office rows of JISNC2. The first function covers offices with HCD 1 to 299 and stores
' the result as HCD 999 with DIV 01. The second covers HCD 300 to 887 and stores it as HCD 888
' with DIV 02. Each function sums sixteen source columns over offices whose 報告マスタ row has J_ADD =
' 1, works out balance and total columns from those sums, then deletes its old summary row and
' inserts a new one. Both read gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and db from the rest of the partial class,
' and neither touches the other's HCD row, so they can run in either order.
Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class ClsSumm

#Region "児童福祉"
    ''' <summary>
    ''' JISNCからJBNCの集計処理
    ''' </summary>
    Public Function JBC2集1() As Boolean

        ' The reader is still open while the insert is built, because NENDO and TCD are read from
        ' it there; it is disposed only in Finally.
        Dim rs As OdbcDataReader = Nothing
        ' This becomes True once the delete, and the insert if any, have run. A failure is
        ' rethrown from Catch, so callers get an exception, not False.
        Dim functionReturnValue As Boolean = False

        Dim Sql As String
        Dim wSql As String
        ' DIV is added to the SQL without quotes, so it goes in as the numeric literal 01.
        Dim DIV As String = "01"
        Dim CHKKEY As String

        ' The key is the four-digit year, six zeros, the prefecture code padded to at least two
        ' digits, then 999 and DIV. For prefecture 5 it ends "0000000599901". A code of 100 or
        ' more widens the key.
        CHKKEY = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "99901"

        '削除
        Dim dsql As String

        ' The delete runs after the sums have been read, and also when the select finds no rows.
        ' In that case the old summary is removed and none is written.
        dsql = "delete from JBNC2"
        ' Here nendo uses the default string form of gﾈﾝﾄﾞ, the same form as the select filter, so
        ' the row removed has the same NENDO and TCD as the one inserted.
        dsql = dsql + " where nendo = '" & gﾈﾝﾄﾞ & "'" & _
                      " and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                      " and hcd = 999;"

        'Select
        wSql = "select "
        ' NENDO and TCD are fixed by the where clause, so grouping on them gives at most one row.
        wSql = wSql + " NENDO as tb1_NENDO "
        wSql = wSql + ",TCD   as tb1_TCD "

        ' J0033 and J0043 are not read. JB0033 and JB0043 are calculated from the other columns
        ' instead.
        wSql = wSql + ",sum(J0011) as tb1_J0011"
        wSql = wSql + ",sum(J0012) as tb1_J0012"
        wSql = wSql + ",sum(J0013) as tb1_J0013"
        wSql = wSql + ",sum(J0014) as tb1_J0014"
        wSql = wSql + ",sum(J0021) as tb1_J0021"
        wSql = wSql + ",sum(J0022) as tb1_J0022"
        wSql = wSql + ",sum(J0023) as tb1_J0023"
        wSql = wSql + ",sum(J0024) as tb1_J0024"
        wSql = wSql + ",sum(J0031) as tb1_J0031"
        wSql = wSql + ",sum(J0032) as tb1_J0032"
        wSql = wSql + ",sum(J0034) as tb1_J0034"
        wSql = wSql + ",sum(J0035) as tb1_J0035"
        wSql = wSql + ",sum(J0041) as tb1_J0041"
        wSql = wSql + ",sum(J0042) as tb1_J0042"
        wSql = wSql + ",sum(J0044) as tb1_J0044"
        wSql = wSql + ",sum(J0045) as tb1_J0045"

        wSql = wSql + " from JISNC2 as tb1"
        ' An office counts only if its 報告マスタ row for the same TCD and HCD has J_ADD = 1. With no
        ' master row the subquery gives NULL, which fails "= 1", so that office is left out.
        wSql = wSql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                      "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                      " and  tb1.HCD between 001 and 299 " & _
                      "  and   (select J_ADD from 報告マスタ where " & _
                      " TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" & _
                      " group by nendo, tcd;"
        Try


            ' If no office qualifies, the grouped query returns no rows and the Else branch runs.
            rs = db.ExecuteSql2(wSql)

            If rs.HasRows Then

                '取込対象データの取得
                rs.Read()

                ' Each aggregate is an Object. It is converted to Decimal by implicit conversion
                ' when assigned.
                Dim dJ0011 As Decimal = rs("tb1_J0011")
                Dim dJ0012 As Decimal = rs("tb1_J0012")
                Dim dJ0013 As Decimal = rs("tb1_J0013")
                Dim dJ0014 As Decimal = rs("tb1_J0014")
                Dim dJ0021 As Decimal = rs("tb1_J0021")
                Dim dJ0022 As Decimal = rs("tb1_J0022")
                Dim dJ0023 As Decimal = rs("tb1_J0023")
                Dim dJ0024 As Decimal = rs("tb1_J0024")
                Dim dJ0031 As Decimal = rs("tb1_J0031")
                Dim dJ0032 As Decimal = rs("tb1_J0032")
                Dim dJ0034 As Decimal = rs("tb1_J0034")
                Dim dJ0035 As Decimal = rs("tb1_J0035")
                Dim dJ0041 As Decimal = rs("tb1_J0041")
                Dim dJ0042 As Decimal = rs("tb1_J0042")
                Dim dJ0044 As Decimal = rs("tb1_J0044")
                Dim dJ0045 As Decimal = rs("tb1_J0045")

                ' These balances are used only to fill JB0053. For example, J0031=100, J0032=20,
                ' J0034=10 and J0035=5 give 65.
                Dim dJBC0051 As Decimal = dJ0031 - dJ0032 - dJ0034 - dJ0035
                Dim dJBC0052 As Decimal = dJ0041 - dJ0042 - dJ0044 - dJ0045

                'データ作成
                Sql = "insert into JBNC2("
                ' There are 31 columns here: six key columns, then JB0011 to JB0055. The values
                ' list below must keep the same order.
                Sql = Sql + "  NENDO"
                Sql = Sql + " ,TUKI"
                Sql = Sql + " ,TCD"
                Sql = Sql + " ,HCD"
                Sql = Sql + " ,DIV"
                Sql = Sql + " ,CHKKEY"
                Sql = Sql + " ,JB0011"
                Sql = Sql + " ,JB0012"
                Sql = Sql + " ,JB0013"
                Sql = Sql + " ,JB0014"
                Sql = Sql + " ,JB0015"
                Sql = Sql + " ,JB0021"
                Sql = Sql + " ,JB0022"
                Sql = Sql + " ,JB0023"
                Sql = Sql + " ,JB0024"
                Sql = Sql + " ,JB0025"
                Sql = Sql + " ,JB0031"
                Sql = Sql + " ,JB0032"
                Sql = Sql + " ,JB0033"
                Sql = Sql + " ,JB0034"
                Sql = Sql + " ,JB0035"
                Sql = Sql + " ,JB0041"
                Sql = Sql + " ,JB0042"
                Sql = Sql + " ,JB0043"
                Sql = Sql + " ,JB0044"
                Sql = Sql + " ,JB0045"
                Sql = Sql + " ,JB0051"
                Sql = Sql + " ,JB0052"
                Sql = Sql + " ,JB0053"
                Sql = Sql + " ,JB0054"
                Sql = Sql + " ,JB0055"

                Sql = Sql + ")"

                Sql = Sql + " values("
                Sql += " '" & rs("tb1_NENDO") & "'"
                ' TUKI is null, so this is a whole-year row, not a monthly one.
                Sql += ",null"
                Sql += "," & rs("tb1_TCD")
                ' This HCD must match the "hcd = 999" in the delete, or a rerun would leave two
                ' summary rows.
                Sql += "," & 999
                Sql += "," & DIV
                Sql += ",'" & CHKKEY & "'"
                ' In VB, & binds more weakly than + and -, so the arithmetic on each line is done
                ' before it is joined to the SQL text.
                Sql += "," & dJ0011
                Sql += "," & dJ0012
                Sql += "," & dJ0013
                Sql += "," & dJ0014
                ' JB0015 = J0011 − J0012 + J0013 + J0014. For example, 50, 10, 3 and 2 give 45.
                Sql += "," & dJ0011 - dJ0012 + dJ0013 + dJ0014
                Sql += "," & dJ0021
                Sql += "," & dJ0022
                Sql += "," & dJ0023
                Sql += "," & dJ0024
                Sql += "," & dJ0021 - dJ0022 + dJ0023 + dJ0024

                Sql += "," & dJ0031
                Sql += "," & dJ0032
                ' JB0033 sits between JB0032 and JB0034 in the column order. It is the group-3
                ' balance, the same formula as dJBC0051.
                Sql += "," & dJ0031 - dJ0032 - dJ0034 - dJ0035
                Sql += "," & dJ0034
                Sql += "," & dJ0035

                Sql += "," & dJ0041
                Sql += "," & dJ0042
                ' JB0043 is the group-4 balance, the same formula as dJBC0052.
                Sql += "," & dJ0041 - dJ0042 - dJ0044 - dJ0045
                Sql += "," & dJ0044
                Sql += "," & dJ0045

                ' JB0051 to JB0055 add the group-3 and group-4 columns at each position. For
                ' example, a JB0033 of 65 and a JB0043 of 40 give a JB0053 of 105.
                Sql += "," & dJ0031 + dJ0041
                Sql += "," & dJ0032 + dJ0042
                Sql += "," & dJBC0051 + dJBC0052
                Sql += "," & dJ0034 + dJ0044
                Sql += "," & dJ0035 + dJ0045

                Sql += ");"

                ' The delete runs right before the insert, so running the function again replaces
                ' the 999 row and does not duplicate it.
                db.ExecuteSql(dsql)
                db.ExecuteSql(Sql)

            Else
                db.ExecuteSql(dsql)
            End If

            functionReturnValue = True

        Catch ex As Exception
            ' The function name is added to the front of the message, and the original exception
            ' is kept as InnerException.
            Throw New Exception("JBC2集1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. It stays Nothing only if
            ' ExecuteSql2 threw.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        Return functionReturnValue

    End Function
    ''' <summary>
    ''' JISNCからJBNCの集計処理
    ''' </summary>
    Public Function JBC2集2() As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim functionReturnValue As Boolean = False

        Dim Sql As String
        Dim wSql As String
        ' DIV 02 goes into the SQL unquoted and becomes the fifth key column of the 888 row.
        Dim DIV As String = "02"
        Dim CHKKEY As String

        ' This key ends in 888 and DIV 02. For prefecture 5 it ends "0000000588802".
        CHKKEY = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "88802"

        '削除
        Dim dsql As String

        dsql = "delete from JBNC2"
        ' This delete clears only the 888 row, so the 999 row from JBC2集1 is left alone.
        dsql = dsql + " where nendo = '" & gﾈﾝﾄﾞ & "'" & _
                      " and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                      " and hcd = 888;"

        'Select
        wSql = "select "
        wSql = wSql + " NENDO as tb1_NENDO "
        wSql = wSql + ",TCD   as tb1_TCD "

        wSql = wSql + ",sum(J0011) as tb1_J0011"
        wSql = wSql + ",sum(J0012) as tb1_J0012"
        wSql = wSql + ",sum(J0013) as tb1_J0013"
        wSql = wSql + ",sum(J0014) as tb1_J0014"
        wSql = wSql + ",sum(J0021) as tb1_J0021"
        wSql = wSql + ",sum(J0022) as tb1_J0022"
        wSql = wSql + ",sum(J0023) as tb1_J0023"
        wSql = wSql + ",sum(J0024) as tb1_J0024"
        wSql = wSql + ",sum(J0031) as tb1_J0031"
        wSql = wSql + ",sum(J0032) as tb1_J0032"
        wSql = wSql + ",sum(J0034) as tb1_J0034"
        wSql = wSql + ",sum(J0035) as tb1_J0035"
        wSql = wSql + ",sum(J0041) as tb1_J0041"
        wSql = wSql + ",sum(J0042) as tb1_J0042"
        wSql = wSql + ",sum(J0044) as tb1_J0044"
        wSql = wSql + ",sum(J0045) as tb1_J0045"

        wSql = wSql + " from JISNC2 as tb1"
        ' Only HCD 300 to 887 is summed here. Together with JBC2集1, HCD 1 to 887 is covered, and
        ' rows with HCD 888 or 999 in JISNC2 are in neither total.
        wSql = wSql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                      "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                      " and  tb1.HCD between 300 and 887 " & _
                      "  and   (select J_ADD from 報告マスタ where " & _
                      " TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" & _
                      " group by nendo, tcd;"
        Try


            ' As in JBC2集1, an empty grouped result leads to the delete-only Else branch.
            rs = db.ExecuteSql2(wSql)

            If rs.HasRows Then

                '取込対象データの取得
                rs.Read()

                Dim dJ0011 As Decimal = rs("tb1_J0011")
                Dim dJ0012 As Decimal = rs("tb1_J0012")
                Dim dJ0013 As Decimal = rs("tb1_J0013")
                Dim dJ0014 As Decimal = rs("tb1_J0014")
                Dim dJ0021 As Decimal = rs("tb1_J0021")
                Dim dJ0022 As Decimal = rs("tb1_J0022")
                Dim dJ0023 As Decimal = rs("tb1_J0023")
                Dim dJ0024 As Decimal = rs("tb1_J0024")
                Dim dJ0031 As Decimal = rs("tb1_J0031")
                Dim dJ0032 As Decimal = rs("tb1_J0032")
                Dim dJ0034 As Decimal = rs("tb1_J0034")
                Dim dJ0035 As Decimal = rs("tb1_J0035")
                Dim dJ0041 As Decimal = rs("tb1_J0041")
                Dim dJ0042 As Decimal = rs("tb1_J0042")
                Dim dJ0044 As Decimal = rs("tb1_J0044")
                Dim dJ0045 As Decimal = rs("tb1_J0045")

                ' These group-3 and group-4 balances fill JB0053 further down.
                Dim dJBC0051 As Decimal = dJ0031 - dJ0032 - dJ0034 - dJ0035
                Dim dJBC0052 As Decimal = dJ0041 - dJ0042 - dJ0044 - dJ0045

                'データ作成
                Sql = "insert into JBNC2("
                Sql = Sql + "  NENDO"
                Sql = Sql + " ,TUKI"
                Sql = Sql + " ,TCD"
                Sql = Sql + " ,HCD"
                Sql = Sql + " ,DIV"
                Sql = Sql + " ,CHKKEY"
                Sql = Sql + " ,JB0011"
                Sql = Sql + " ,JB0012"
                Sql = Sql + " ,JB0013"
                Sql = Sql + " ,JB0014"
                Sql = Sql + " ,JB0015"
                Sql = Sql + " ,JB0021"
                Sql = Sql + " ,JB0022"
                Sql = Sql + " ,JB0023"
                Sql = Sql + " ,JB0024"
                Sql = Sql + " ,JB0025"
                Sql = Sql + " ,JB0031"
                Sql = Sql + " ,JB0032"
                Sql = Sql + " ,JB0033"
                Sql = Sql + " ,JB0034"
                Sql = Sql + " ,JB0035"
                Sql = Sql + " ,JB0041"
                Sql = Sql + " ,JB0042"
                Sql = Sql + " ,JB0043"
                Sql = Sql + " ,JB0044"
                Sql = Sql + " ,JB0045"
                Sql = Sql + " ,JB0051"
                Sql = Sql + " ,JB0052"
                Sql = Sql + " ,JB0053"
                Sql = Sql + " ,JB0054"
                Sql = Sql + " ,JB0055"

                Sql = Sql + ")"

                Sql = Sql + " values("
                Sql += " '" & rs("tb1_NENDO") & "'"
                Sql += ",null"
                Sql += "," & rs("tb1_TCD")
                ' This must match the "hcd = 888" in the delete above.
                Sql += "," & 888
                Sql += "," & DIV
                Sql += ",'" & CHKKEY & "'"
                Sql += "," & dJ0011
                Sql += "," & dJ0012
                Sql += "," & dJ0013
                Sql += "," & dJ0014
                ' JB0015 and JB0025 use the same add and subtract pattern as in JBC2集1.
                Sql += "," & dJ0011 - dJ0012 + dJ0013 + dJ0014
                Sql += "," & dJ0021
                Sql += "," & dJ0022
                Sql += "," & dJ0023
                Sql += "," & dJ0024
                Sql += "," & dJ0021 - dJ0022 + dJ0023 + dJ0024

                Sql += "," & dJ0031
                Sql += "," & dJ0032
                Sql += "," & dJ0031 - dJ0032 - dJ0034 - dJ0035
                Sql += "," & dJ0034
                Sql += "," & dJ0035

                Sql += "," & dJ0041
                Sql += "," & dJ0042
                Sql += "," & dJ0041 - dJ0042 - dJ0044 - dJ0045
                Sql += "," & dJ0044
                Sql += "," & dJ0045

                Sql += "," & dJ0031 + dJ0041
                Sql += "," & dJ0032 + dJ0042
                ' JB0053 is the group-3 balance plus the group-4 balance.
                Sql += "," & dJBC0051 + dJBC0052
                Sql += "," & dJ0034 + dJ0044
                Sql += "," & dJ0035 + dJ0045

                Sql += ");"

                ' The old 888 row is removed only after the new values have been read and the
                ' insert built.
                db.ExecuteSql(dsql)
                db.ExecuteSql(Sql)

            Else
                db.ExecuteSql(dsql)
            End If

            functionReturnValue = True

        Catch ex As Exception
            ' The prefix names this function, so a caller can tell which of the two summaries
            ' failed.
            Throw New Exception("JBC2集2 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        Return functionReturnValue

    End Function
#End Region

End Class
