' Copies qualifying detail rows from JISY09F21 and JISY09F21B into the JISY07WK work table, one
' insert per row read. Both methods use the same filter: the current year, prefecture and insurer
' globals, HCD 300 to 887, DIV 1 to 30, a non-empty J0010, and a non-zero J0011 on the row itself
' or on its DIV+30 partner row. J06021更21 empties JISY07WK first and J06021Z更21 does not, so the Z
' method must run after it to add its rows. Running them the other way round loses the Z rows.
' Each value is built into the SQL text, and SqlText escapes the string columns.
Imports System.Data.Odbc
Imports System.IO.Compression
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class ClsKousin

    ''' <summary>
    ''' Turns a column value into text for a quoted SQL literal. Nothing or DBNull gives an empty
    ''' string, and each single quote is doubled, so O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function SqlText(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns True when every row was copied. Any failure is rethrown with the method name
    ''' prefixed, so the function either returns True or throws and never returns False.
    ''' </summary>
    Public Function J06021更21(gikbn1 As Int32) As Boolean
        Dim OdRead As OdbcDataReader = Nothing
        Dim flg As Boolean = False
        Dim sql As String

        ' Clearing the work table first makes each call rebuild it from scratch. Rows from an
        ' earlier run, or rows added by J06021Z更21, are removed.
        db.ExecuteSql("Delete From JISY07WK")

        sql = "select "
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J0001 as tb1_J0001"
        sql &= ",tb1.J0002 as tb1_J0002"
        sql &= ",tb1.J0003 as tb1_J0003"
        sql &= ",tb1.J0004 as tb1_J0004"
        sql &= ",tb1.J0010 as tb1_J0010"
        sql &= ",tb1.J0011 as tb1_J0011"
        sql &= ",tb1.J0014 as tb1_J0014"
        sql &= ",tb1.J0017 as tb1_J0017"
        sql &= " from JISY09F21 as tb1"
        sql &= "  where "
        sql &= "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql &= " and  "
        sql &= "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sql &= " and  "
        ' gikbn1 picks the insurer scope. A value of 0 keeps only the current insurer number, 1
        ' keeps every insurer whose 保険者マスタ SEL is 1, and any other value matches no rows.
        sql &= "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        sql &= " and   " & gikbn1.ToString & " = 0) "
        sql &= "or " & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " & " " & gikbn1.ToString & "= 1))"
        sql &= " and  "
        sql &= "tb1.J0010<>''"
        sql &= " and  "
        sql &= "tb1.HCD between 300 and 887"
        sql &= " and  "
        sql &= "tb1.DIV between 01 and 30"
        sql &= " and  "
        ' A row with zero J0011 still qualifies when its partner row has a non-zero J0011. The
        ' partner has the same keys with DIV increased by 30, so for DIV 5 the partner is DIV 35.
        sql &= "(tb1.J0011<>0 " & " or " & " ( (select J0011 from JISY09F21 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)" & ") "
        Try

            ' ExecuteSql2 returns an open reader, and it stays open while the inserts in the loop
            ' run.
            OdRead = db.ExecuteSql2(sql)

            If OdRead.HasRows = True Then
                Do Until OdRead.Read = False
                    'INSERT
                    sql = "insert into JISY07WK("
                    sql &= "  NENDO"
                    sql &= " ,TUKI"
                    sql &= " ,TCD"
                    sql &= " ,HCD"
                    sql &= " ,DIV"
                    sql &= " ,CHKKEY"
                    sql &= " ,J0001"
                    sql &= " ,J0002"
                    sql &= " ,J0003"
                    sql &= " ,J0004"
                    sql &= " ,J0040"
                    sql &= " ,J0041"
                    sql &= " ,J0042"
                    sql &= " ,J0044"
                    sql &= " ,J0045"
                    sql &= ")"
                    sql &= " values("
                    ' The values line up with the column list by position. J0010 goes into J0040,
                    ' the net amount into J0041 and J0017 into J0044, while J0042 and J0045 are
                    ' set to 0.
                    sql += " '" & SqlText(OdRead("tb1_NENDO")) & "'"
                    ' A null TUKI is written as SQL null rather than as an empty quoted string.
                    sql += "," & IIf(IsDBNull(OdRead("tb1_TUKI")) = True, "null", "'" & SqlText(OdRead("tb1_TUKI")) & "'")
                    sql += "," & OdRead("tb1_TCD").ToString
                    sql += "," & OdRead("tb1_HCD").ToString
                    sql += ",'" & OdRead("tb1_DIV") & "'"
                    sql += ",'" & SqlText(OdRead("tb1_CHKKEY")) & "'"
                    sql += ",'" & SqlText(OdRead("tb1_J0001")) & "'"
                    sql += ",'" & SqlText(OdRead("tb1_J0002")) & "'"
                    sql += ",'" & SqlText(OdRead("tb1_J0003")) & "'"
                    sql += ",'" & SqlText(OdRead("tb1_J0004")) & "'"
                    sql += ",'" & SqlText(OdRead("tb1_J0010")) & "'"
                    ' The arithmetic runs before concatenation because & binds more loosely than +
                    ' and -. The amount is J0011 minus J0014, plus the partner row's J0011-J0014
                    ' read through Refer2. For example, 500 - 200 + 100 gives 400.
                    sql += "," & OdRead("tb1_J0011") - OdRead("tb1_J0014") + Refer2("JISY09F21", "J0011-J0014", "NENDO = '" & SqlText(OdRead("tb1_NENDO")) & "' And TCD = " & OdRead("tb1_TCD") & " And HCD = " & OdRead("tb1_HCD") & " And DIV = " & (OdRead("tb1_DIV") + 30), "") + 0
                    sql += ",0"
                    sql += ",'" & OdRead("tb1_J0017") + 0 & "'"
                    sql += ",0"


                    sql += ");"
                    db.ExecuteSql(sql)

                Loop
            End If

            flg = True
        Catch ex As Exception
            Throw New Exception("J06021更21 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finishes or throws.
            If OdRead IsNot Nothing Then OdRead.Dispose()
        End Try

        Return flg
    End Function


    ''' <summary>
    ''' Uses the same filter and column mapping as J06021更21, but reads JISY09F21B and appends to
    ''' JISY07WK without clearing it first.
    ''' </summary>
    Public Function J06021Z更21(gikbn1 As Int32) As Boolean
        Dim OdRead As OdbcDataReader = Nothing
        Dim flg As Boolean = False
        Dim sql As String

        sql = "select "
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J0001 as tb1_J0001"
        sql &= ",tb1.J0002 as tb1_J0002"
        sql &= ",tb1.J0003 as tb1_J0003"
        sql &= ",tb1.J0004 as tb1_J0004"
        sql &= ",tb1.J0010 as tb1_J0010"
        sql &= ",tb1.J0011 as tb1_J0011"
        sql &= ",tb1.J0014 as tb1_J0014"
        sql &= ",tb1.J0017 as tb1_J0017"
        sql &= " from JISY09F21B as tb1"
        sql &= "  where "
        sql &= "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql &= " and  "
        sql &= "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sql &= " and  "
        sql &= "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        sql &= " and   " & gikbn1.ToString & " = 0) "
        sql &= "or " & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " & " " & gikbn1.ToString & "= 1))"
        sql &= " and  "
        sql &= "tb1.J0010<>''"
        sql &= " and  "
        sql &= "tb1.HCD between 300 and 887"
        sql &= " and  "
        sql &= "tb1.DIV between 01 and 30"
        sql &= " and  "
        sql &= "(tb1.J0011<>0 " & " or " & " ( (select J0011 from JISY09F21B where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)" & ") "
        Try

            OdRead = db.ExecuteSql2(sql)

            If OdRead.HasRows = True Then
                Do Until OdRead.Read = False
                    'INSERT
                    sql = "insert into JISY07WK("
                    sql &= "  NENDO"
                    sql &= " ,TUKI"
                    sql &= " ,TCD"
                    sql &= " ,HCD"
                    sql &= " ,DIV"
                    sql &= " ,CHKKEY"
                    sql &= " ,J0001"
                    sql &= " ,J0002"
                    sql &= " ,J0003"
                    sql &= " ,J0004"
                    sql &= " ,J0040"
                    sql &= " ,J0041"
                    sql &= " ,J0042"
                    sql &= " ,J0044"
                    sql &= " ,J0045"
                    sql &= ")"
                    sql &= " values("
                    sql += " '" & SqlText(OdRead("tb1_NENDO")) & "'"
                    sql += "," & IIf(IsDBNull(OdRead("tb1_TUKI")) = True, "null", "'" & SqlText(OdRead("tb1_TUKI")) & "'")
                    sql += "," & OdRead("tb1_TCD").ToString
                    sql += "," & OdRead("tb1_HCD").ToString
                    ' The unary plus makes this DIV + 30, so the row is stored under its partner
                    ' division; for example, DIV 5 becomes 35.
                    sql += ",'" & OdRead("tb1_DIV") + +30 & "'"
                    ' The key keeps the first 15 characters of CHKKEY and appends the shifted
                    ' division, so for DIV 5 it is those 15 characters followed by 35. CHKKEY must
                    ' hold at least 15 characters, because a shorter value throws and surfaces as
                    ' the wrapped exception.
                    sql += ",'" & SqlText(OdRead("tb1_CHKKEY").ToString.Substring(0, 15)) & OdRead("tb1_DIV") + 30 & "'"
                    sql += ",'" & SqlText(OdRead("tb1_J0001")) & "'"
                    sql += ",'" & SqlText(OdRead("tb1_J0002")) & "'"
                    sql += ",'" & SqlText(OdRead("tb1_J0003")) & "'"
                    sql += ",'" & SqlText(OdRead("tb1_J0004")) & "'"
                    sql += ",'" & SqlText(OdRead("tb1_J0010")) & "'"
                    ' The partner amount is looked up in JISY09F21B, so both terms of the sum come
                    ' from the same source table.
                    sql += "," & OdRead("tb1_J0011") - OdRead("tb1_J0014") + Refer2("JISY09F21B", "J0011-J0014", "NENDO = '" & SqlText(OdRead("tb1_NENDO")) & "' And TCD = " & OdRead("tb1_TCD") & " And HCD = " & OdRead("tb1_HCD") & " And DIV = " & (OdRead("tb1_DIV") + 30), "") + 0
                    sql += ",0"
                    sql += ",'" & OdRead("tb1_J0017") + 0 & "'"
                    sql += ",0"


                    sql += ");"
                    db.ExecuteSql(sql)

                Loop
            End If

            flg = True
        Catch ex As Exception
            ' The method name in the message tells a caller which of the two copy steps failed.
            Throw New Exception("J06021Z更21 " & ex.Message, ex)
        Finally
            If OdRead IsNot Nothing Then OdRead.Dispose()
        End Try

        Return flg
    End Function
End Class
