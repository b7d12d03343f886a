' Rebuilds one summary row (HCD 999) in JBNB for the year gﾈﾝﾄﾞ and the code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ by
' totalling JISNB rows. Only HCD 1 to 299 are totalled, and only where the matching 報告マスタ row has
' J_ADD = 1. JBB0集1 first reads the single aggregate row and converts the twenty sums to Decimal.
' It then deletes any existing summary row and inserts the new one, filling the derived and zero
' columns. It shares the db connection object and the globals gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ with the
' rest of the class.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsSumm

#Region "事務処理基本台帳データ登録(JB00NB)"
    ''' <summary>
    ''' 事務処理基本台帳データ登録(JB00NB)
    ''' </summary>
    Public Function JBB0集1() As Boolean

        ' Holds the one-row aggregate result and is disposed in Finally whether the method
        ' succeeds or throws.
        Dim rs As OdbcDataReader = Nothing
        Dim RESULT As Boolean = False
        Dim SQL, SQL2, SQL3, SWK As String
        ' Written unquoted into the DIV column, so the SQL text gets the literal 01 rather than a
        ' string.
        Dim SCHOOL_KBN As String = "01"
        Dim CHKKEY As String

        ' Built from the four-digit year of gﾈﾝﾄﾞ, six zeros, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to two digits,
        ' then 99901; for gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 5 the key ends in "000000" & "05" & "99901", giving 17
        ' characters in all.
        CHKKEY = gﾈﾝﾄﾞ.ToString("yyyy") + "000000" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "99901"

        '削除
        SQL3 = "delete from JBNB"
        ' The old summary row (hcd 999) is removed before the insert, so a rerun replaces it rather
        ' than adding a second one.
        SQL3 += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = 999;"

        ' Twenty sums are taken, four per group for groups 01 to 04 and 09. The fifth value of
        ' each group is not read here because it is derived at insert time.
        SQL = "select "
        SQL += " NENDO as tb1_NENDO "
        SQL += ",TCD   as tb1_TCD "
        SQL += ",sum(J0011) as tb1_J0011"
        SQL += ",sum(J0012) as tb1_J0012"
        SQL += ",sum(J0013) as tb1_J0013"
        SQL += ",sum(J0014) as tb1_J0014"
        SQL += ",sum(J0021) as tb1_J0021"
        SQL += ",sum(J0022) as tb1_J0022"
        SQL += ",sum(J0023) as tb1_J0023"
        SQL += ",sum(J0024) as tb1_J0024"
        SQL += ",sum(J0031) as tb1_J0031"
        SQL += ",sum(J0032) as tb1_J0032"
        SQL += ",sum(J0033) as tb1_J0033"
        SQL += ",sum(J0034) as tb1_J0034"
        SQL += ",sum(J0041) as tb1_J0041"
        SQL += ",sum(J0042) as tb1_J0042"
        SQL += ",sum(J0043) as tb1_J0043"
        SQL += ",sum(J0044) as tb1_J0044"
        SQL += ",sum(J0091) as tb1_J0091"
        SQL += ",sum(J0092) as tb1_J0092"
        SQL += ",sum(J0093) as tb1_J0093"
        SQL += ",sum(J0094) as tb1_J0094"
        SQL += " from JISNB as tb1"
        ' NENDO and TCD are fixed by the filter, so the group by yields at most one row. The HCD
        ' range 1 to 299 keeps the 999 summary row from being summed into itself on a rerun.
        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
             & " and  tb1.HCD between 001 and 299 " _
             & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD " _
             & " and  HCD = tb1.HCD)  = 1 group by nendo, tcd;"

        Try

            'オープンレコードセット
            rs = db.ExecuteSql2(SQL)

            ' With no included offices, nothing is inserted, the summary row is still deleted, and
            ' the function still returns True.
            If rs.HasRows = True Then
                ' A single Read is enough because the grouping returns at most one row.
                rs.Read()

                ' Each sum is converted to Decimal here. If every value in a column is NULL, the
                ' sum comes back as DBNull, the conversion throws, and the Catch below rethrows
                ' it.
                Dim kei1 As Decimal = rs("tb1_J0011")
                Dim kei2 As Decimal = rs("tb1_J0012")
                Dim kei3 As Decimal = rs("tb1_J0013")
                Dim kei4 As Decimal = rs("tb1_J0014")
                Dim kei6 As Decimal = rs("tb1_J0021")
                Dim kei7 As Decimal = rs("tb1_J0022")
                Dim kei8 As Decimal = rs("tb1_J0023")
                Dim kei9 As Decimal = rs("tb1_J0024")
                Dim kei11 As Decimal = rs("tb1_J0031")
                Dim kei12 As Decimal = rs("tb1_J0032")
                Dim kei13 As Decimal = rs("tb1_J0033")
                Dim kei14 As Decimal = rs("tb1_J0034")
                Dim kei16 As Decimal = rs("tb1_J0041")
                Dim kei17 As Decimal = rs("tb1_J0042")
                Dim kei18 As Decimal = rs("tb1_J0043")
                Dim kei19 As Decimal = rs("tb1_J0044")
                Dim kei21 As Decimal = rs("tb1_J0091")
                Dim kei22 As Decimal = rs("tb1_J0092")
                Dim kei23 As Decimal = rs("tb1_J0093")
                Dim kei24 As Decimal = rs("tb1_J0094")

                SQL2 = "insert into JBNB("
                SQL2 += "  NENDO"
                SQL2 += " ,TUKI"
                SQL2 += " ,TCD"
                SQL2 += " ,HCD"
                SQL2 += " ,DIV"
                SQL2 += " ,CHKKEY"
                SQL2 += " ,JB0011"
                SQL2 += " ,JB0012"
                SQL2 += " ,JB0013"
                SQL2 += " ,JB0014"
                SQL2 += " ,JB0015"
                SQL2 += " ,JB0021"
                SQL2 += " ,JB0022"
                SQL2 += " ,JB0023"
                SQL2 += " ,JB0024"
                SQL2 += " ,JB0025"
                SQL2 += " ,JB0031"
                SQL2 += " ,JB0032"
                SQL2 += " ,JB0033"
                SQL2 += " ,JB0034"
                SQL2 += " ,JB0035"
                SQL2 += " ,JB0041"
                SQL2 += " ,JB0042"
                SQL2 += " ,JB0043"
                SQL2 += " ,JB0044"
                SQL2 += " ,JB0045"
                SQL2 += " ,JB0051"
                SQL2 += " ,JB0052"
                SQL2 += " ,JB0053"
                SQL2 += " ,JB0054"
                SQL2 += " ,JB0055"
                SQL2 += " ,JB0061"
                SQL2 += " ,JB0062"
                SQL2 += " ,JB0063"
                SQL2 += " ,JB0064"
                SQL2 += " ,JB0065"
                SQL2 += " ,JB0071"
                SQL2 += " ,JB0072"
                SQL2 += " ,JB0073"
                SQL2 += " ,JB0074"
                SQL2 += " ,JB0075"
                SQL2 += " ,JB0081"
                SQL2 += " ,JB0082"
                SQL2 += " ,JB0083"
                SQL2 += " ,JB0084"
                SQL2 += " ,JB0085"
                SQL2 += " ,JB0091"
                SQL2 += " ,JB0092"
                SQL2 += " ,JB0093"
                SQL2 += " ,JB0094"
                SQL2 += " ,JB0095"
                SQL2 += " ,JB0101"
                SQL2 += " ,JB0102"
                SQL2 += " ,JB0103"
                SQL2 += " ,JB0104"
                SQL2 += " ,JB0105"
                SQL2 += ")"
                SQL2 += " values("
                SQL2 += " '" & rs("tb1_NENDO") & "'"
                ' TUKI is left null for the summary row.
                SQL2 += ",null"
                SQL2 += "," & rs("tb1_TCD")
                ' 999 marks the row as the summary and matches the hcd the delete in SQL3 targets.
                SQL2 += "," & 999
                SQL2 += "," & SCHOOL_KBN
                SQL2 += ",'" & CHKKEY & "'"
                SQL2 += "," & kei1
                SQL2 += "," & kei2
                SQL2 += "," & kei3
                SQL2 += "," & kei4
                ' The fifth column of each group is first − second + third + fourth; for sums 10,
                ' 2, 3 and 1 it stores 12. Groups 02, 03, 04 and 09 use the same formula.
                SQL2 += "," & (kei1 - kei2 + kei3 + kei4)
                SQL2 += "," & kei6
                SQL2 += "," & kei7
                SQL2 += "," & kei8
                SQL2 += "," & kei9
                SQL2 += "," & (kei6 - kei7 + kei8 + kei9)
                SQL2 += "," & kei11
                SQL2 += "," & kei12
                SQL2 += "," & kei13
                SQL2 += "," & kei14
                SQL2 += "," & (kei11 - kei12 + kei13 + kei14)
                SQL2 += "," & kei16
                SQL2 += "," & kei17
                SQL2 += "," & kei18
                SQL2 += "," & kei19
                SQL2 += "," & (kei16 - kei17 + kei18 + kei19)
                ' Groups 05 to 08 (JB0051 to JB0085) have no source columns and are written as
                ' twenty zeros.
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                ' Group 09 takes the J009x sums. Group 10 below is written as five zeros.
                SQL2 += "," & kei21
                SQL2 += "," & kei22
                SQL2 += "," & kei23
                SQL2 += "," & kei24
                SQL2 += "," & (kei21 - kei22 + kei23 + kei24)
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += "," & 0
                SQL2 += ");"
                ' The delete runs only after the read and all conversions succeeded, so a failure
                ' before this point leaves the previous summary row untouched.
                db.ExecuteSql(SQL3)
                db.ExecuteSql(SQL2)

            Else
                ' With no source row, the old summary row is still cleared, so no stale total
                ' remains.
                db.ExecuteSql(SQL3)
            End If

            ' Set only after the statements complete; any failure leaves through the Catch
            ' instead.
            RESULT = True

        Catch ex As Exception
            ' Wraps the error with the function name prefixed and keeps the original as
            ' InnerException. Callers therefore get an exception on failure rather than a False
            ' result.
            Throw New Exception("JBB0集1 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Reached only on success, so the value returned here is True.
        Return RESULT

    End Function
#End Region


End Class
