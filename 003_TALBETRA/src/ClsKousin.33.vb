' Rebuilds the JISY07WK work table. It empties the table, then copies in, as one insert each,
' every JISY08F221 row that passes a filter built from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the
' caller's gikbn1. Each new row's amount columns add the row's own figures to those of its partner
' row, whose DIV is 30 higher; the partner figures are fetched through Refer2. All SQL is built as
' text, and SqlTextQuoted quotes the text values.
Imports System.Data.Odbc
Imports System.Web

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 picks the mode: 0 keeps only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｼｮｳ's value gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
    ''' and 1 keeps rows whose 保険者マスタ SEL is 1. Any other value matches neither branch, so no rows
    ''' are copied and the method still returns True.
    ''' </summary>
    Function J060113更21(gikbn1 As Integer) As Boolean
        Dim reader2 As OdbcDataReader = Nothing

        '初期値
        J060113更21 = False

        '洗替
        db.ExecuteSql("Delete From JISY07WK")

        '更新
        Dim SQL As String
        SQL = "select "
        SQL = SQL & " tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.DIV as tb1_DIV"
        SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
        SQL = SQL & ",tb1.J0001 as tb1_J0001"
        SQL = SQL & ",tb1.J0002 as tb1_J0002"
        SQL = SQL & ",tb1.J0003 as tb1_J0003"
        SQL = SQL & ",tb1.J0004 as tb1_J0004"
        SQL = SQL & ",tb1.J0010 as tb1_J0010"
        SQL = SQL & ",tb1.J0017 as tb1_J0017"
        SQL = SQL & ",tb1.J0011 as tb1_J0011"
        SQL = SQL & ",tb1.J0014 as tb1_J0014"
        SQL = SQL & " from JISY08F221 as tb1"
        ' Rows need a non-empty J0010, an HCD from 300 to 887 and a DIV from 1 to 30. They also
        ' need a non-zero J0011 on either the row itself or its partner row. For DIV 5, the
        ' partner is the row with DIV 35.
        SQL = SQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " (" & "(tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0)" & " or " & "( " & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and " & "  " & gikbn1.ToString & "= 1)" & ") " & " and " & " tb1.J0010" & "<>''" & " and " & " tb1.HCD" & " between 300 and 887" & " and " & " tb1.DIV" & " between 01 and 30" & " and " & " (tb1.J0011<>0 " & " or " & " ( " & "(select J0011 from JISY08F221 where " & " NENDO = tb1.NENDO " & " and " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD " & " and " & " DIV = tb1.DIV+30)" & " <>0)" & ") "
        Try
            Dim SQL2 As String
            reader2 = db.ExecuteSql2(SQL)
            ' With no matching rows the loop is skipped, so JISY07WK stays empty and True is
            ' returned.
            If reader2.HasRows Then
                While reader2.Read()
                    SQL2 = "insert into JISY07WK("
                    SQL2 = SQL2 & "  NENDO"
                    SQL2 = SQL2 & " ,TUKI"
                    SQL2 = SQL2 & " ,TCD"
                    SQL2 = SQL2 & " ,HCD"
                    SQL2 = SQL2 & " ,DIV"
                    SQL2 = SQL2 & " ,CHKKEY"
                    SQL2 = SQL2 & " ,J0001"
                    SQL2 = SQL2 & " ,J0002"
                    SQL2 = SQL2 & " ,J0003"
                    SQL2 = SQL2 & " ,J0004"
                    SQL2 = SQL2 & " ,J0040"
                    SQL2 = SQL2 & " ,J0041"
                    SQL2 = SQL2 & " ,J0042"
                    SQL2 = SQL2 & " ,J0044"
                    SQL2 = SQL2 & " ,J0045"
                    SQL2 = SQL2 & " ,J0341"
                    SQL2 = SQL2 & " ,J0345"
                    SQL2 = SQL2 & " ,J0641"
                    SQL2 = SQL2 & " ,J0645"
                    SQL2 = SQL2 & " ,J0041SORT"
                    SQL2 = SQL2 & ")"
                    SQL2 = SQL2 & " values("
                    SQL2 += " " & SqlTextQuoted(reader2("tb1_NENDO"))
                    ' A null TUKI is written as SQL null instead of quoted empty text. IIf
                    ' evaluates both branches, so SqlTextQuoted still runs on the null value.
                    SQL2 += "," & IIf(IsDBNull(reader2("tb1_TUKI")), "null", SqlTextQuoted(reader2("tb1_TUKI")))
                    SQL2 = SQL2 & "," & reader2("tb1_TCD").ToString
                    SQL2 = SQL2 & "," & reader2("tb1_HCD").ToString
                    SQL2 += "," & SqlTextQuoted(reader2("tb1_DIV"))
                    SQL2 += "," & SqlTextQuoted(reader2("tb1_CHKKEY"))
                    SQL2 += "," & SqlTextQuoted(reader2("tb1_J0001"))
                    SQL2 += "," & SqlTextQuoted(reader2("tb1_J0002"))
                    SQL2 += "," & SqlTextQuoted(reader2("tb1_J0003"))
                    SQL2 += "," & SqlTextQuoted(reader2("tb1_J0004"))
                    SQL2 += "," & SqlTextQuoted(reader2("tb1_J0010"))
                    ' In VB, + binds tighter than &, so the two Refer2 results are added before
                    ' being appended. Likewise DIV + 30 is computed as a number inside the where
                    ' text, turning DIV 5 into 35. This gives J0041 the KBN 7217 figure of the row
                    ' plus that of its partner.
                    SQL2 = SQL2 & "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = " & SqlTextQuoted(reader2("tb1_NENDO")) & " And TCD = " & reader2("tb1_TCD") & " And HCD = " & reader2("tb1_HCD") & " And DIV = " & reader2("tb1_DIV") & " And KBN = '7217'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = " & SqlTextQuoted(reader2("tb1_NENDO")) & " And TCD = " & reader2("tb1_TCD") & " And HCD = " & reader2("tb1_HCD") & " And DIV = " & reader2("tb1_DIV") + 30 & " And KBN = '7217'", "") + 0
                    SQL2 = SQL2 & "," & 0
                    ' J0017 + 0 is evaluated before the quotes are concatenated around it.
                    SQL2 += "," & "'" & reader2("tb1_J0017") + 0 & "'"
                    SQL2 = SQL2 & "," & 0
                    ' Same summing pattern as J0041, but for KBN 7218, giving J0341.
                    SQL2 = SQL2 & "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = " & SqlTextQuoted(reader2("tb1_NENDO")) & " And TCD = " & reader2("tb1_TCD") & " And HCD = " & reader2("tb1_HCD") & " And DIV = " & reader2("tb1_DIV") & " And KBN = '7218'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = " & SqlTextQuoted(reader2("tb1_NENDO")) & " And TCD = " & reader2("tb1_TCD") & " And HCD = " & reader2("tb1_HCD") & " And DIV = " & reader2("tb1_DIV") + 30 & " And KBN = '7218'", "") + 0
                    SQL2 = SQL2 & "," & 0
                    ' Same summing pattern for KBN 7219, giving J0641.
                    SQL2 = SQL2 & "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = " & SqlTextQuoted(reader2("tb1_NENDO")) & " And TCD = " & reader2("tb1_TCD") & " And HCD = " & reader2("tb1_HCD") & " And DIV = " & reader2("tb1_DIV") & " And KBN = '7219'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = " & SqlTextQuoted(reader2("tb1_NENDO")) & " And TCD = " & reader2("tb1_TCD") & " And HCD = " & reader2("tb1_HCD") & " And DIV = " & reader2("tb1_DIV") + 30 & " And KBN = '7219'", "") + 0
                    SQL2 = SQL2 & "," & 0
                    ' Precedence makes this J0011 − J0014 of the row plus the partner row's
                    ' JISY08F221 value. For example, 100 − 20 + 30 appends 110 to J0041SORT.
                    SQL2 += "," & reader2("tb1_J0011") - reader2("tb1_J0014") + Refer2("JISY08F221", "J0011-J0014", "NENDO = " & SqlTextQuoted(reader2("tb1_NENDO")) & " And TCD = " & reader2("tb1_TCD") & " And HCD = " & reader2("tb1_HCD") & " And DIV = " & reader2("tb1_DIV") + 30, "") + 0
                    SQL2 = SQL2 & ");"
                    db.ExecuteSql(SQL2)
                End While
            End If

            J060113更21 = True

            ' Exit Function inside Try still runs the Finally block, so the reader is disposed on
            ' success too.
            Exit Function
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J060113更21 " & ex.Message, ex)
        Finally
            ' reader2 stays Nothing if ExecuteSql2 throws, which is why it starts as Nothing and
            ' is checked here.
            If reader2 IsNot Nothing Then
                reader2.Dispose()
            End If
        End Try
    End Function

    Private Shared Function SqlTextQuoted(value As Object) As String
        ' Appending "" turns the value into text before CStr. Each single quote is then doubled,
        ' so it's becomes 'it''s'.
        Return "'" & Replace(CStr(value & ""), "'", "''") & "'"
    End Function

End Class
