' Rebuilds the work table JISY07WK from JISY08F41 rows for one year and prefecture, narrowed
' either to a single insurer or to every insurer flagged in 保険者マスタ. J060112更41 first empties the
' work table, then reads the matching source rows through db.ExecuteSql2 and writes one work row
' per source row with db.ExecuteSql. Each work row pairs a division with its partner division 18
' higher, summing J0011-J0014 from JISY08KF741 for three KBN codes and from JISY08F41 for a sort
' key. The query depends on the class-level values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ being
' set before the call.
Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports Microsoft.AspNet.FriendlyUrls.Resolvers
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsKousin
    '変数
    '府県番号
    '保険者番号
    '年度

#Region "保険者負担集計"
    ''' <summary>
    ''' 高齢者一部負担金内訳(一般)(J0040~J0045)作成(41様式)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J060112更41(gikbn1 As Integer) As Boolean
        'ODBC用
        Dim dbODBCdr As OdbcDataReader = Nothing
        ' Becomes True only after every row has been written; any error is rethrown instead, so a
        ' caller never actually receives False.
        Dim bln As Boolean = False

        ' The work table is emptied first so rows left from an earlier run never mix with this
        ' run's output.
        Call db.ExecuteSql("Delete From JISY07WK")

        Dim strSQL As String = ""
        ' Every column is aliased with a tb1_ prefix, and the insert loop reads the reader only by
        ' those aliases.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0002 as tb1_J0002"
        strSQL = strSQL & ",tb1.J0003 as tb1_J0003"
        strSQL = strSQL & ",tb1.J0004 as tb1_J0004"
        strSQL = strSQL & ",tb1.J0010 as tb1_J0010"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & " from JISY08F41 as tb1"
        ' gikbn1 chooses the insurer filter: 0 keeps rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps
        ' rows whose insurer has SEL = 1 in 保険者マスタ, and with gikbn1 = 1 the text reads "(... and 1
        ' = 0) or (... = 1 and 1= 1)", so only the master branch can match; any other value
        ' matches nothing. Rows also need non-empty J0010, HCD 300 to 887, DIV 1 to 18, and
        ' non-zero J0011 on themselves or on the partner row at DIV + 18.
        strSQL = strSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            "  and " & " (" &
            "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" &
            " or " &
            "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " &
            " and   " & gikbn1.ToString & "= 1))" &
            "  and " & " tb1.J0010<>''" &
            "  and " & " tb1.HCD between 300 and 887" &
            "  and " & " tb1.DIV between 01 and 18" &
            "  and " & " (tb1.J0011<>0 " & " or " &
            " ( (select J0011 from JISY08F41 where  NENDO = tb1.NENDO" &
            "  and  TCD = tb1.TCD " &
            " and  HCD = tb1.HCD " &
            " and  DIV = tb1.DIV+18) " & "<>0" &
            ")) "

        Try
            dbODBCdr = db.ExecuteSql2(strSQL)
            If dbODBCdr.HasRows Then
                ' Loops until Read returns False, producing one insert per selected row.
                Do Until dbODBCdr.Read = False
                    Dim str1 As String
                    str1 = "insert into JISY07WK("
                    str1 = str1 & "  NENDO"
                    str1 = str1 & " ,TUKI"
                    str1 = str1 & " ,TCD"
                    str1 = str1 & " ,HCD"
                    str1 = str1 & " ,DIV"
                    str1 = str1 & " ,CHKKEY"
                    str1 = str1 & " ,J0001"
                    str1 = str1 & " ,J0002"
                    str1 = str1 & " ,J0003"
                    str1 = str1 & " ,J0004"
                    str1 = str1 & " ,J0040"
                    str1 = str1 & " ,J0041"
                    str1 = str1 & " ,J0042"
                    str1 = str1 & " ,J0044"
                    str1 = str1 & " ,J0045"
                    str1 = str1 & " ,J0341"
                    str1 = str1 & " ,J0345"
                    str1 = str1 & " ,J0641"
                    str1 = str1 & " ,J0645"
                    str1 = str1 & " ,J0041SORT"
                    str1 = str1 & ")"
                    str1 = str1 & " values("
                    str1 += " '" & SqlText(dbODBCdr("tb1_NENDO")) & "'"
                    ' TUKI is the only column written as SQL null when the source is null; the
                    ' other text columns are always wrapped in quotes.
                    str1 += "," & IIf(IsDBNull(dbODBCdr("tb1_TUKI")), "null", "'" & SqlText(dbODBCdr("tb1_TUKI")) & "'")
                    str1 += "," & dbODBCdr("tb1_TCD").ToString
                    str1 += "," & dbODBCdr("tb1_HCD").ToString

                    str1 += ",'" & SqlText(dbODBCdr("tb1_DIV")) & "'"
                    str1 += ",'" & SqlText(dbODBCdr("tb1_CHKKEY")) & "'"
                    str1 += ",'" & SqlText(dbODBCdr("tb1_J0001")) & "'"
                    str1 += ",'" & SqlText(dbODBCdr("tb1_J0002")) & "'"
                    str1 += ",'" & SqlText(dbODBCdr("tb1_J0003")) & "'"
                    str1 += ",'" & SqlText(dbODBCdr("tb1_J0004")) & "'"

                    str1 += ",'" & SqlText(dbODBCdr("tb1_J0010")) & "'"

                    ' J0041 adds the J0011-J0014 figure for KBN '7414' at this DIV and at DIV +
                    ' 18, so DIV 3 also reads DIV 21 and both halves of the pair land in one work
                    ' row. Because + binds tighter than &, "DIV = " & DIV + 18 inserts the shifted
                    ' number rather than appending the text 18.
                    str1 += "," & Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & dbODBCdr("tb1_NENDO") & "' And " &
                                                                       "TCD = " & dbODBCdr("tb1_TCD") & " And " &
                                                                       "HCD = " & dbODBCdr("tb1_HCD") & " And " &
                                                                       "DIV = " & dbODBCdr("tb1_DIV") & " And " &
                                                                       "KBN = '7414'", "") + _
                                                                       Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & dbODBCdr("tb1_NENDO") & "' And " &
                                                                       "TCD = " & dbODBCdr("tb1_TCD") & " And " &
                                                                       "HCD = " & dbODBCdr("tb1_HCD") & " And " &
                                                                       "DIV = " & dbODBCdr("tb1_DIV") + 18 & " And " &
                                                                       "KBN = '7414'", "") + 0

                    ' J0042, J0045, J0345 and J0645 are always written as zero.
                    str1 += ",0"
                    ' J0017 from the source row goes into J0044 as a quoted value.
                    str1 += ",'" & dbODBCdr("tb1_J0017") + 0 & "'"

                    str1 += ",0"

                    ' J0341 uses the same DIV and DIV + 18 pairing as J0041, with KBN '7415'.
                    str1 += "," & Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & dbODBCdr("tb1_NENDO") & "' And " &
                                                                       "TCD = " & dbODBCdr("tb1_TCD") & " And " &
                                                                       "HCD = " & dbODBCdr("tb1_HCD") & " And " &
                                                                       "DIV = " & dbODBCdr("tb1_DIV") & " And " &
                                                                       "KBN = '7415'", "") + _
                                                                       Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & dbODBCdr("tb1_NENDO") & "' And " &
                                                                       "TCD = " & dbODBCdr("tb1_TCD") & " And " &
                                                                       "HCD = " & dbODBCdr("tb1_HCD") & " And " &
                                                                       "DIV = " & dbODBCdr("tb1_DIV") + 18 & " And " &
                                                                       "KBN = '7415'", "") + 0

                    str1 += ",0"

                    ' J0641 repeats the pairing for KBN '7416'.
                    str1 += "," & Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & dbODBCdr("tb1_NENDO") & "' And " &
                                                                       "TCD = " & dbODBCdr("tb1_TCD") & " And " &
                                                                       "HCD = " & dbODBCdr("tb1_HCD") & " And " &
                                                                       "DIV = " & dbODBCdr("tb1_DIV") & " And " &
                                                                       "KBN = '7416'", "") + _
                                                                       Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & dbODBCdr("tb1_NENDO") & "' And " &
                                                                       "TCD = " & dbODBCdr("tb1_TCD") & " And " &
                                                                       "HCD = " & dbODBCdr("tb1_HCD") & " And " &
                                                                       "DIV = " & dbODBCdr("tb1_DIV") + 18 & " And " &
                                                                       "KBN = '7416'", "") + 0

                    str1 += ",0"

                    ' J0041SORT is this row's J0011 minus J0014 plus the same difference from its
                    ' JISY08F41 partner row at DIV + 18; for example 500 - 100 on DIV 3 and 200 -
                    ' 50 on DIV 21 give 550.
                    str1 += "," & dbODBCdr("tb1_J0011") - dbODBCdr("tb1_J0014") + Refer2("JISY08F41", "J0011-J0014", "NENDO = '" & dbODBCdr("tb1_NENDO") & "' And " &
                                                                       "TCD = " & dbODBCdr("tb1_TCD") & " And " &
                                                                       "HCD = " & dbODBCdr("tb1_HCD") & " And " &
                                                                       "DIV = " & dbODBCdr("tb1_DIV") + 18, "") + 0
                    ' The 20 values above line up in order with the 20 columns listed in the
                    ' insert.
                    str1 += ");"

                    Call db.ExecuteSql(str1)
                Loop
            End If


            bln = True
            ' Exit Try still runs the Finally block, so the reader is disposed on success as well
            ' as after an error.
            Exit Try

        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner exception for tracing.
            Throw New Exception("J060112更41 " & ex.Message, ex)

        Finally
            If dbODBCdr IsNot Nothing Then
                dbODBCdr.Dispose()
            End If

        End Try
        Return bln
    End Function

#End Region

End Class
