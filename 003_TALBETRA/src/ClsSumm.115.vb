' Rebuilds the JB08011 and JB08012 rows for the year in gﾈﾝﾄﾞ and the prefecture code in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. JB81集0 clears both tables for that pair. JB81集1 copies qualifying JISY01 rows
' into JB08011 and adds a computed ratio. JB81集2 writes zero-filled JB08012 rows keyed by fixed
' codes. Running the inserts without first calling JB81集0 would add rows beside any already stored
' for the same year and code.
Imports System.Data.Odbc

Partial Public Class ClsSumm
#Region "メンバー"
#End Region

    ''' <summary>
    ''' Both deletes go to db.ExecuteSql as one semicolon-separated batch. The method either returns
    ''' True or throws, so callers never get False back.
    ''' </summary>
    Function JB81集0() As Boolean
        Dim rtn = False
        Dim strSQL As String = ""

        ' NENDO is compared as a quoted string, while TCD is concatenated bare and compared as a
        ' number.
        strSQL = "  Delete From JB08011 as tb1 "
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ";"

        strSQL &= "  Delete From JB08012 as tb1 "
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ";"

        Try

            db.ExecuteSql(strSQL)
            rtn = True

        Catch ex As Exception
            ' The method name goes in front of the message and the original exception is kept as
            ' the inner exception, so a failure can be traced to this step.
            Throw New Exception("JB81集0 " & ex.Message, ex)

        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Each JISY01 row is inserted with its own ExecuteSql call while the reader is still open. The
    ''' same True-or-throw contract as JB81集0 applies.
    ''' </summary>
    Function JB81集1() As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim rtn = False
        Dim strSQL As String = "select *"
        strSQL &= " from JISY01 as tb1"
        ' The correlated subquery keeps only rows whose 報告マスタ entry for the same TCD and HCD has
        ' J_ADD = 1. HCD is limited to the range 300 to 887.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD between 300 and 887  and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        Try

            rs = db.ExecuteSql2(strSQL)

            If rs.HasRows = True Then
                While rs.Read

                    ' The denominator and numerator are read once here for the ratio below. The
                    ' same columns are also inserted directly as JB0015 and JB0020.
                    Dim 分母 As Decimal = rs("J0043") + 0
                    Dim 分子 As Decimal = rs("J0139") + 0

                    strSQL = "insert into JB08011("
                    strSQL &= "  NENDO"
                    strSQL &= " ,TCD"
                    strSQL &= " ,HCD"
                    strSQL &= " ,DIV"
                    strSQL &= " ,CHKKEY"
                    strSQL &= " ,JB0011"
                    strSQL &= " ,JB0012"
                    strSQL &= " ,JB0013"
                    strSQL &= " ,JB0014"
                    strSQL &= " ,JB0015"
                    strSQL &= " ,JB0016"
                    strSQL &= " ,JB0017"
                    strSQL &= " ,JB0018"

                    strSQL &= " ,JB0019"
                    strSQL &= " ,JB0020"

                    strSQL &= ")"

                    strSQL &= " values("
                    strSQL &= " " & "'" + rs("NENDO") + "'"
                    strSQL &= "," & rs("TCD")
                    strSQL &= "," & rs("HCD")
                    strSQL &= "," & rs("DIV")
                    ' CHKKEY is built from the first four characters of gﾈﾝﾄﾞ, then 000000, then
                    ' TCD as two digits, HCD as three digits and gdiv as two digits. For example,
                    ' TCD 5, HCD 312 and gdiv 1 give the tail 0531201. Substring(0, 4) throws if
                    ' gﾈﾝﾄﾞ is shorter than four characters.
                    strSQL &= ",'" & gﾈﾝﾄﾞ.ToString.Substring(0, 4) & "000000" & String.Format("{0:00}", rs("TCD")) & String.Format("{0:000}", rs("HCD")) & gdiv.ToString("00") & "'"
                    ' + binds tighter than &, so each field has 0 added first and the result is
                    ' then appended.
                    strSQL &= "," & rs("J0031") + 0
                    strSQL &= "," & rs("J0036_A") + 0
                    strSQL &= "," & rs("J0041_A") + 0
                    strSQL &= "," & rs("J0042_A") + 0
                    strSQL &= "," & rs("J0043") + 0
                    ' Refer2 looks up J0152 in JISY041 for the same NENDO, TCD and HCD, with "" as
                    ' its last argument. 0 is added to the result before it is appended.
                    strSQL &= "," & Refer2("JISY041", "J0152", "NENDO = '" & rs("NENDO") & "'" & " And " & "TCD" & " = " & rs("TCD") & " And " & "HCD" & " = " & rs("HCD"), "") + 0
                    ' The ratio is J0139 / J0043 × 100, passed to cm.Round with 2 and 0. For
                    ' example, 45 / 120 gives 37.5. A zero denominator writes 0 instead of
                    ' dividing.
                    strSQL &= "," & If(分母 = 0, 0, cm.Round(分子 / 分母 * 100, 2, 0))

                    strSQL &= "," & rs("J0111") + 0
                    strSQL &= "," & rs("J0138") + 0
                    strSQL &= "," & rs("J0139") + 0

                    strSQL &= ");"
                    ' Rows are inserted one statement at a time. If one insert fails, the rows
                    ' already written stay in the table and the exception propagates.
                    db.ExecuteSql(strSQL)

                End While

            End If

            rtn = True
        Catch ex As Exception
            Throw New Exception("JB81集1 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then rs.Dispose()

        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' One JB08012 row is inserted per 都道府県ﾏｽﾀ row that matches the current TCD. No row is written
    ''' when nothing matches.
    ''' </summary>
    Function JB81集2() As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim rtn = False
        Dim strSQL As String = "select *"
        strSQL &= " from 都道府県ﾏｽﾀ as tb1"
        ' Only TCD filters this query; the year comes from gﾈﾝﾄﾞ in the insert.
        strSQL &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        Try
            rs = db.ExecuteSql2(strSQL)

            If rs.HasRows = True Then
                While rs.Read

                    strSQL = "insert into JB08012("

                    strSQL &= "  NENDO"
                    strSQL &= " ,TCD"
                    strSQL &= " ,HCD01"
                    strSQL &= " ,HCD02"
                    strSQL &= " ,HCD03"
                    strSQL &= " ,DIV01"
                    strSQL &= " ,DIV02"
                    strSQL &= " ,DIV03"
                    strSQL &= " ,CHKKEY01"
                    strSQL &= " ,CHKKEY02"
                    strSQL &= " ,CHKKEY03"
                    strSQL &= " ,件数01"
                    strSQL &= " ,件数02"
                    strSQL &= " ,件数03"

                    strSQL &= " ,JB001101"
                    strSQL &= " ,JB001102"
                    strSQL &= " ,JB001103"

                    strSQL &= " ,JB001201"
                    strSQL &= " ,JB001202"
                    strSQL &= " ,JB001203"

                    strSQL &= " ,JB001301"
                    strSQL &= " ,JB001302"
                    strSQL &= " ,JB001303"

                    strSQL &= " ,JB001401"
                    strSQL &= " ,JB001402"
                    strSQL &= " ,JB001403"

                    strSQL &= " ,JB001501"
                    strSQL &= " ,JB001502"
                    strSQL &= " ,JB001503"

                    strSQL &= " ,JB001601"
                    strSQL &= " ,JB001602"
                    strSQL &= " ,JB001603"

                    strSQL &= " ,JB001701"
                    strSQL &= " ,JB001702"
                    strSQL &= " ,JB001703"

                    strSQL &= " ,JB001801"
                    strSQL &= " ,JB001802"
                    strSQL &= " ,JB001803"

                    strSQL &= " ,JB001901"
                    strSQL &= " ,JB001902"
                    strSQL &= " ,JB001903"

                    strSQL &= " ,JB002001"
                    strSQL &= " ,JB002002"
                    strSQL &= " ,JB002003"

                    strSQL &= ")"

                    strSQL &= " values("
                    strSQL &= " " & "'" & gﾈﾝﾄﾞ & "'"
                    strSQL &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' HCD01 to HCD03 are fixed at 999, 888 and 0, and the three DIV columns that
                    ' follow are 0.
                    strSQL &= "," & 999
                    strSQL &= "," & 888
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    ' The keys follow the JB81集1 pattern, with a fixed five-character suffix
                    ' standing for HCD plus a two-digit div. 88800, 99900 and 00000 fill CHKKEY01
                    ' to CHKKEY03 in that order.
                    strSQL &= ",'" & gﾈﾝﾄﾞ.ToString.Substring(0, 4) & "000000" & String.Format("{0:00}", rs("TCD")) & "88800'"
                    strSQL &= ",'" & gﾈﾝﾄﾞ.ToString.Substring(0, 4) & "000000" & String.Format("{0:00}", rs("TCD")) & "99900'"
                    strSQL &= ",'" & gﾈﾝﾄﾞ.ToString.Substring(0, 4) & "000000" & String.Format("{0:00}", rs("TCD")) & "00000'"


                    ' These three zeros fill 件数01 to 件数03.
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0

                    ' The thirty zeros fill JB001101 through JB002003 in column order. Adding or
                    ' removing a column means keeping this count in step with the column list.
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0
                    strSQL &= "," & 0

                    strSQL &= ");"
                    db.ExecuteSql(strSQL)

                End While
            End If
            rtn = True

        Catch ex As Exception
            ' This follows the same wrapping as the other methods. The reader is disposed in
            ' Finally whether or not an insert failed.
            Throw New Exception("JB81集2 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then rs.Dispose()

        End Try
        Return rtn
    End Function

End Class
