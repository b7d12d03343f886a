' Rebuilds one total row with HCD 888 in table JBNC12 for the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
' The row is made from column sums over JISNC12 rows whose HCD lies between 300 and 887 and whose
' 報告マスタ entry has J_ADD equal to 1. The method builds a delete statement and a grouped select as
' SQL text, reads the sums through db.ExecuteSql2, and then runs the delete and the insert through
' db.ExecuteSql. The shared members gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and db must be set before the call. When
' no source rows match, only the delete runs, so the old total row is removed and no new one is
' written.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Partial Public Class ClsSumm
    ' メンバー変数

    '==============================================================================
    ' 機能：　JBC12の作成
    '
    ' 返り値：True-正常終了、False-異常終了
    '==============================================================================
    Function JBC12集2() As Boolean
        Dim dataReader As OdbcDataReader = Nothing
        Dim strSql As String
        Dim strSqlinsert As String
        Dim strTmp As String
        Dim strDIV As String
        Dim strCHKKEY As String

        ' These locals hold the 37 sums read from the single result row. The digit after EJ is the
        ' group and the last four digits name the source column, so ItemEJ3040 receives
        ' sum(J3040).
        Dim ItemEJ1014 As Decimal
        Dim ItemEJ1015 As Decimal
        Dim ItemEJ1016 As Decimal
        Dim ItemEJ1017 As Decimal
        Dim ItemEJ1018 As Decimal
        Dim ItemEJ1040 As Decimal
        Dim ItemEJ1041 As Decimal
        Dim ItemEJ1042 As Decimal
        Dim ItemEJ2014 As Decimal
        Dim ItemEJ2015 As Decimal
        Dim ItemEJ2016 As Decimal
        Dim ItemEJ2017 As Decimal
        Dim ItemEJ2018 As Decimal
        Dim ItemEJ2040 As Decimal
        Dim ItemEJ2041 As Decimal
        Dim ItemEJ3014 As Decimal
        Dim ItemEJ3015 As Decimal
        Dim ItemEJ3016 As Decimal
        Dim ItemEJ3017 As Decimal
        Dim ItemEJ3018 As Decimal
        Dim ItemEJ3040 As Decimal
        Dim ItemEJ3041 As Decimal
        Dim ItemEJ4014 As Decimal
        Dim ItemEJ4015 As Decimal
        Dim ItemEJ4016 As Decimal
        Dim ItemEJ4017 As Decimal
        Dim ItemEJ4018 As Decimal
        Dim ItemEJ4040 As Decimal
        Dim ItemEJ4041 As Decimal
        Dim ItemEJ6014 As Decimal
        Dim ItemEJ6015 As Decimal
        Dim ItemEJ6016 As Decimal
        Dim ItemEJ6017 As Decimal
        Dim ItemEJ6018 As Decimal
        Dim ItemEJ6040 As Decimal
        Dim ItemEJ6041 As Decimal
        Dim ItemEJ7014 As Decimal

        ' Any exception inside the Try is wrapped and rethrown, so a normal return always carries
        ' True and False is only the starting value.
        JBC12集2 = False

        ' This value is appended to the insert without quotes, so the SQL text carries the bare
        ' literal 02.
        strDIV = "02"
        ' The key is the yyyy text of gﾈﾝﾄﾞ, six zeros, the number padded to two digits and the
        ' fixed tail 88802, which repeats the HCD 888 and the DIV 02. For example, a number of 7
        ' gives "07", and the key is always 17 characters long.
        strCHKKEY = gﾈﾝﾄﾞ.ToString("yyyy") + "000000" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + "88802"

        ' JBC12テーブルの削除
        strSqlinsert = "delete from JBNC12"
        ' The delete is built here but run later, on either branch. It targets only the HCD 888
        ' row, so the source rows 300 to 887 in JISNC12 are never touched.
        strSqlinsert = strSqlinsert + " where nendo = '" + CStr(gﾈﾝﾄﾞ) + "' and tcd = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + " and hcd = 888;"

#Region "JBC12合計"
        ' Each sum keeps the source column name with a tb1_ prefix, and the reader lookups below
        ' depend on those exact aliases.
        strSql = "select "
        strSql += " NENDO as tb1_NENDO "
        strSql += ",TCD   as tb1_TCD "
        strSql += ",sum(J1014) as tb1_J1014"
        strSql += ",sum(J1015) as tb1_J1015"
        strSql += ",sum(J1016) as tb1_J1016"
        strSql += ",sum(J1017) as tb1_J1017"
        strSql += ",sum(J1018) as tb1_J1018"
        strSql += ",sum(J1040) as tb1_J1040"
        strSql += ",sum(J1041) as tb1_J1041"
        strSql += ",sum(J1042) as tb1_J1042"
        strSql += ",sum(J2014) as tb1_J2014"
        strSql += ",sum(J2015) as tb1_J2015"
        strSql += ",sum(J2016) as tb1_J2016"
        strSql += ",sum(J2017) as tb1_J2017"
        strSql += ",sum(J2018) as tb1_J2018"
        strSql += ",sum(J2040) as tb1_J2040"
        strSql += ",sum(J2041) as tb1_J2041"
        strSql += ",sum(J3014) as tb1_J3014"
        strSql += ",sum(J3015) as tb1_J3015"
        strSql += ",sum(J3016) as tb1_J3016"
        strSql += ",sum(J3017) as tb1_J3017"
        strSql += ",sum(J3018) as tb1_J3018"
        strSql += ",sum(J3040) as tb1_J3040"
        strSql += ",sum(J3041) as tb1_J3041"
        strSql += ",sum(J4014) as tb1_J4014"
        strSql += ",sum(J4015) as tb1_J4015"
        strSql += ",sum(J4016) as tb1_J4016"
        strSql += ",sum(J4017) as tb1_J4017"
        strSql += ",sum(J4018) as tb1_J4018"
        strSql += ",sum(J4040) as tb1_J4040"
        strSql += ",sum(J4041) as tb1_J4041"
        strSql += ",sum(J6014) as tb1_J6014"
        strSql += ",sum(J6015) as tb1_J6015"
        strSql += ",sum(J6016) as tb1_J6016"
        strSql += ",sum(J6017) as tb1_J6017"
        strSql += ",sum(J6018) as tb1_J6018"
        strSql += ",sum(J6040) as tb1_J6040"
        strSql += ",sum(J6041) as tb1_J6041"
        strSql += ",sum(J7014) as tb1_J7014"
        strSql += " from JISNC12 as tb1"
        strSql += "  where tb1.NENDO =  '" + CStr(gﾈﾝﾄﾞ) + "' "
        strSql += " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' BETWEEN is inclusive, so HCD 300 and HCD 887 both count. The total row itself, HCD 888,
        ' falls outside the range, so a rerun never adds the previous totals back into the new
        ' ones.
        strSql += " and  tb1.HCD between 300 and 887 "
        ' This is a correlated lookup that runs once for each source row. A row with no matching
        ' 報告マスタ entry yields NULL, and NULL = 1 is not true, so that row is left out of the sums.
        strSql += " and   (select J_ADD from 報告マスタ where "
        strSql += " TCD = tb1.TCD "
        strSql += " and  HCD = tb1.HCD)  = 1"
        ' NENDO and TCD are both fixed by the where clause, so the grouping gives at most one
        ' result row. That is why only one Read is done below.
        strSql += " group by nendo, tcd;"
#End Region

        Try
            dataReader = db.ExecuteSql2(strSql)

#Region "JBC12の作成_ループ処理"

            ' HasRows is true only when at least one source row passed every filter. The single
            ' grouped row is then read once, and all sums are copied out before any other
            ' statement runs.
            If dataReader.HasRows Then
                dataReader.Read()

                ItemEJ1014 = dataReader("tb1_J1014")
                ItemEJ1015 = dataReader("tb1_J1015")
                ItemEJ1016 = dataReader("tb1_J1016")
                ItemEJ1017 = dataReader("tb1_J1017")
                ItemEJ1018 = dataReader("tb1_J1018")
                ItemEJ1040 = dataReader("tb1_J1040")
                ItemEJ1041 = dataReader("tb1_J1041")
                ItemEJ1042 = dataReader("tb1_J1042")
                ItemEJ2014 = dataReader("tb1_J2014")
                ItemEJ2015 = dataReader("tb1_J2015")
                ItemEJ2016 = dataReader("tb1_J2016")
                ItemEJ2017 = dataReader("tb1_J2017")
                ItemEJ2018 = dataReader("tb1_J2018")
                ItemEJ2040 = dataReader("tb1_J2040")
                ItemEJ2041 = dataReader("tb1_J2041")
                ItemEJ3014 = dataReader("tb1_J3014")
                ItemEJ3015 = dataReader("tb1_J3015")
                ItemEJ3016 = dataReader("tb1_J3016")
                ItemEJ3017 = dataReader("tb1_J3017")
                ItemEJ3018 = dataReader("tb1_J3018")
                ItemEJ3040 = dataReader("tb1_J3040")
                ItemEJ3041 = dataReader("tb1_J3041")
                ItemEJ4014 = dataReader("tb1_J4014")
                ItemEJ4015 = dataReader("tb1_J4015")
                ItemEJ4016 = dataReader("tb1_J4016")
                ItemEJ4017 = dataReader("tb1_J4017")
                ItemEJ4018 = dataReader("tb1_J4018")
                ItemEJ4040 = dataReader("tb1_J4040")
                ItemEJ4041 = dataReader("tb1_J4041")
                ItemEJ6014 = dataReader("tb1_J6014")
                ItemEJ6015 = dataReader("tb1_J6015")
                ItemEJ6016 = dataReader("tb1_J6016")
                ItemEJ6017 = dataReader("tb1_J6017")
                ItemEJ6018 = dataReader("tb1_J6018")
                ItemEJ6040 = dataReader("tb1_J6040")
                ItemEJ6041 = dataReader("tb1_J6041")
                ItemEJ7014 = dataReader("tb1_J7014")

                ' Deleting before inserting means that running the method twice replaces the HCD
                ' 888 row rather than adding a second one. The same variable is then reused for
                ' the insert text.
                db.ExecuteSql(strSqlinsert)
                ' The list has 48 columns, and the values appended below must follow exactly the
                ' same order. Each JBx019 column sits right after the group it totals, and group 7
                ' has only JB7014 and no total.
                strSqlinsert = "insert into JBNC12("
                strSqlinsert += "  NENDO"
                strSqlinsert += " ,TUKI"
                strSqlinsert += " ,TCD"
                strSqlinsert += " ,HCD"
                strSqlinsert += " ,DIV"
                strSqlinsert += " ,CHKKEY"
                strSqlinsert += " ,JB1014"
                strSqlinsert += " ,JB1015"
                strSqlinsert += " ,JB1016"
                strSqlinsert += " ,JB1017"
                strSqlinsert += " ,JB1018"
                strSqlinsert += " ,JB1040"
                strSqlinsert += " ,JB1041"
                strSqlinsert += " ,JB1042"
                strSqlinsert += " ,JB1019"
                strSqlinsert += " ,JB2014"
                strSqlinsert += " ,JB2015"
                strSqlinsert += " ,JB2016"
                strSqlinsert += " ,JB2017"
                strSqlinsert += " ,JB2018"
                strSqlinsert += " ,JB2040"
                strSqlinsert += " ,JB2041"
                strSqlinsert += " ,JB2019"
                strSqlinsert += " ,JB3014"
                strSqlinsert += " ,JB3015"
                strSqlinsert += " ,JB3016"
                strSqlinsert += " ,JB3017"
                strSqlinsert += " ,JB3018"
                strSqlinsert += " ,JB3040"
                strSqlinsert += " ,JB3041"
                strSqlinsert += " ,JB3019"
                strSqlinsert += " ,JB4014"
                strSqlinsert += " ,JB4015"
                strSqlinsert += " ,JB4016"
                strSqlinsert += " ,JB4017"
                strSqlinsert += " ,JB4018"
                strSqlinsert += " ,JB4040"
                strSqlinsert += " ,JB4041"
                strSqlinsert += " ,JB4019"
                strSqlinsert += " ,JB6014"
                strSqlinsert += " ,JB6015"
                strSqlinsert += " ,JB6016"
                strSqlinsert += " ,JB6017"
                strSqlinsert += " ,JB6018"
                strSqlinsert += " ,JB6040"
                strSqlinsert += " ,JB6041"
                strSqlinsert += " ,JB6019"
                strSqlinsert += " ,JB7014"
                strSqlinsert += ")"
                strSqlinsert += " values("

                ' NENDO
                strSqlinsert += " '" & dataReader("tb1_NENDO") & "'"
                ' TUKI
                strSqlinsert += ",null"
                ' TCD
                strSqlinsert += "," & dataReader("tb1_TCD")
                ' HCD
                strSqlinsert += "," & 888
                ' DIV
                strSqlinsert += "," & strDIV
                ' CHKKEY
                strSqlinsert += ",'" & strCHKKEY & "'"
                ' JB1014
                strSqlinsert += "," & ItemEJ1014
                ' JB1015
                strSqlinsert += "," & ItemEJ1015
                ' JB1016
                strSqlinsert += "," & ItemEJ1016
                ' JB1017
                strSqlinsert += "," & ItemEJ1017
                ' JB1018
                strSqlinsert += "," & ItemEJ1018
                ' JB1040
                strSqlinsert += "," & ItemEJ1040
                ' JB1041
                strSqlinsert += "," & ItemEJ1041
                ' JB1042
                strSqlinsert += "," & ItemEJ1042
                ' JB1019
                strTmp = CStr(ItemEJ1014 + ItemEJ1015 + ItemEJ1016 + ItemEJ1017 + ItemEJ1018 + ItemEJ1040 + ItemEJ1041)
                ' JB1019 adds J1014 through J1018 plus J1040 and J1041, but not J1042, which is
                ' still stored in its own column. For example, sums of 10, 5, 0, 0, 0, 0, 0 with
                ' J1042 at 7 give a JB1019 of 15.
                strSqlinsert += "," & strTmp
                ' JB2014
                strSqlinsert += "," & ItemEJ2014
                ' JB2015
                strSqlinsert += "," & ItemEJ2015
                ' JB2016
                strSqlinsert += "," & ItemEJ2016
                ' JB2017
                strSqlinsert += "," & ItemEJ2017
                ' JB2018
                strSqlinsert += "," & ItemEJ2018
                ' JB2040
                strSqlinsert += "," & ItemEJ2040
                ' JB2041
                strSqlinsert += "," & ItemEJ2041
                ' JB2019
                strTmp = CStr(ItemEJ2014 + ItemEJ2015 + ItemEJ2016 + ItemEJ2017 + ItemEJ2018 + ItemEJ2040 _
                    + ItemEJ2041)
                ' Group 2 has no 2042 column, so its total uses all seven of its sums, following
                ' the same pattern as groups 3, 4 and 6 below.
                strSqlinsert += "," & strTmp
                ' JB3014
                strSqlinsert += "," & ItemEJ3014
                ' JB3015
                strSqlinsert += "," & ItemEJ3015
                ' JB3016
                strSqlinsert += "," & ItemEJ3016
                ' JB3017
                strSqlinsert += "," & ItemEJ3017
                ' JB3018
                strSqlinsert += "," & ItemEJ3018
                ' JB3040
                strSqlinsert += "," & ItemEJ3040
                ' JB3041
                strSqlinsert += "," & ItemEJ3041
                ' JB3019
                strTmp = CStr(ItemEJ3014 + ItemEJ3015 + ItemEJ3016 + ItemEJ3017 + ItemEJ3018 + ItemEJ3040 _
                    + ItemEJ3041)
                ' JB3019 is the sum of the seven group 3 values, added in the same column order as
                ' the insert list.
                strSqlinsert += "," & strTmp
                ' JB4014
                strSqlinsert += "," & ItemEJ4014
                ' JB4015
                strSqlinsert += "," & ItemEJ4015
                ' JB4016
                strSqlinsert += "," & ItemEJ4016
                ' JB4017
                strSqlinsert += "," & ItemEJ4017
                ' JB4018
                strSqlinsert += "," & ItemEJ4018
                ' JB4040
                strSqlinsert += "," & ItemEJ4040
                ' JB4041
                strSqlinsert += "," & ItemEJ4041
                ' JB4019
                strTmp = CStr(ItemEJ4014 + ItemEJ4015 + ItemEJ4016 + ItemEJ4017 + ItemEJ4018 + ItemEJ4040 _
                    + ItemEJ4041)
                ' JB4019 is the sum of the seven group 4 values.
                strSqlinsert += "," & strTmp
                ' JB6014
                strSqlinsert += "," & ItemEJ6014
                ' JB6015
                strSqlinsert += "," & ItemEJ6015
                ' JB6016
                strSqlinsert += "," & ItemEJ6016
                ' JB6017
                strSqlinsert += "," & ItemEJ6017
                ' JB6018
                strSqlinsert += "," & ItemEJ6018
                ' JB6040
                strSqlinsert += "," & ItemEJ6040
                ' JB6041
                strSqlinsert += "," & ItemEJ6041
                ' JB6019
                strTmp = CStr(ItemEJ6014 + ItemEJ6015 + ItemEJ6016 + ItemEJ6017 + ItemEJ6018 + ItemEJ6040 _
                    + ItemEJ6041)
                ' JB6019 is the sum of the seven group 6 values. No group 5 appears anywhere in
                ' the select or the insert.
                strSqlinsert += "," & strTmp
                ' JB7014
                strSqlinsert += "," & ItemEJ7014

                ' The statement is complete only here. The old total row was removed just before the
                ' insert text was built, after the sums had been read.
                strSqlinsert += ");"

                ' JBC12テーブルへのインサート処理
                db.ExecuteSql(strSqlinsert)

            Else
                ' When nothing matches, strSqlinsert still holds the delete text, so the stale
                ' total row is removed and no empty row is written.
                db.ExecuteSql(strSqlinsert)
            End If

#End Region

            ' This line is reached only after the delete, and the insert when there were rows, ran
            ' without an exception.
            JBC12集2 = True

        Catch ex As Exception
            ' The method name is put in front of the message, and the original exception is kept
            ' as InnerException, so the caller can still see the ODBC error.
            Throw New Exception("JBC12集2 " + ex.Message, ex)

        Finally

            ' The reader is still Nothing if the select threw, so it is disposed only when it was
            ' opened.
            If dataReader IsNot Nothing Then
                dataReader.Dispose()
            End If

        End Try

    End Function

End Class
