' Copies 更生21 completion rows from two source tables into the work table JISY07WK, filtered by the
' current year, prefecture and insurer selection held in globals. J06011更21 empties JISY07WK and
' then copies JISY08F221 rows with DIV 1–30. J06011Z更21 reads JISY08F21F and appends to the table
' without clearing it, storing each DIV shifted up by 30. Both derive each row's J0041 by adding
' the J0011-J0014 difference of the companion row whose DIV is 30 higher. Option Strict Off lets
' the arithmetic on untyped reader values compile through late binding.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class ClsKousin

    '---------------------------------------------------------------------------
    '　機能：更生21完了登録(一覧) 国保　生活・療養
    '---------------------------------------------------------------------------
    Public Function J06011更21(ByVal gikbn1 As Integer) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        J06011更21 = False

        ' Clearing here makes each call rebuild JISY07WK from scratch; J06011Z更21 does not clear
        ' it, so its rows are added to whatever is already there.
        db.ExecuteSql("Delete From JISY07WK")     '2017/10/6　追加
        Dim SQL As String
        SQL = "select "
        SQL &= " tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TUKI as tb1_TUKI"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.DIV as tb1_DIV"
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        SQL &= ",tb1.J0001 as tb1_J0001"
        SQL &= ",tb1.J0002 as tb1_J0002"
        SQL &= ",tb1.J0003 as tb1_J0003"
        SQL &= ",tb1.J0004 as tb1_J0004"
        SQL &= ",tb1.J0010 as tb1_J0010"
        SQL &= ",tb1.J0011 as tb1_J0011"
        SQL &= ",tb1.J0014 as tb1_J0014"
        SQL &= ",tb1.J0017 as tb1_J0017"
        SQL &= " from JISY08F221 as tb1"
        SQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        ' gikbn1 is spliced in as a literal, so the database evaluates tests such as 0 = 0. With
        ' 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass; with 1, only rows whose 保険者マスタ entry
        ' has SEL = 1 pass; any other value selects nothing.
        SQL &= " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        '全件
        SQL &= " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "

        SQL &= " and " & " tb1.J0010<>'' "
        SQL &= " and " & " tb1.HCD between 300 and 887 "
        SQL &= " and " & " tb1.DIV between 01 and 30 "
        ' A row is kept when its own J0011 is nonzero, or when the companion row in the same table
        ' (for example DIV 35 for DIV 5) has a nonzero J0011. If there is no companion row, the
        ' subquery yields NULL and only the first test can admit the row.
        SQL &= " and " & " (tb1.J0011<>0 " _
            & " or  ( (select J0011 from JISY08F221 where " _
            & " NENDO = tb1.NENDO " _
            & " and  TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD " _
            & " and  DIV = tb1.DIV+30)" _
            & " <>0)) "
        Try
            dbReader = db.ExecuteSql2(SQL)
            If dbReader.HasRows Then
                ' Each source row is written by its own INSERT statement.
                While dbReader.Read
                    SQL = "insert into JISY07WK("
                    SQL &= "  NENDO"
                    SQL &= " ,TUKI"
                    SQL &= " ,TCD"
                    SQL &= " ,HCD"
                    SQL &= " ,DIV"
                    SQL &= " ,CHKKEY"
                    SQL &= " ,J0001"
                    SQL &= " ,J0002"
                    SQL &= " ,J0003"
                    SQL &= " ,J0004"
                    SQL &= " ,J0040"
                    SQL &= " ,J0041"
                    SQL &= " ,J0042"
                    SQL &= " ,J0044"
                    SQL &= " ,J0045"
                    SQL &= ")"
                    SQL &= " values("
                    ' Appending "" turns a DBNull into an empty string, and doubling single quotes
                    ' keeps the text literal intact; TUKI is written as SQL null when it is
                    ' missing.
                    SQL &= " '" & Replace(dbReader("tb1_NENDO") & "", "'", "''") & "'"
                    SQL &= "," & IIf(IsDBNull(dbReader("tb1_TUKI")), "null", "'" & Replace(dbReader("tb1_TUKI") & "", "'", "''") & "'")
                    SQL &= "," & dbReader("tb1_TCD").ToString
                    SQL &= "," & dbReader("tb1_HCD").ToString
                    SQL &= ",'" & dbReader("tb1_DIV") & "'"
                    SQL &= ",'" & Replace(dbReader("tb1_CHKKEY") & "", "'", "''") & "'"
                    SQL &= ",'" & Replace(dbReader("tb1_J0001") & "", "'", "''") & "'"
                    SQL &= ",'" & Replace(dbReader("tb1_J0002") & "", "'", "''") & "'"
                    SQL &= ",'" & Replace(dbReader("tb1_J0003") & "", "'", "''") & "'"
                    SQL &= ",'" & Replace(dbReader("tb1_J0004") & "", "'", "''") & "'"
                    SQL &= ",'" & Replace(dbReader("tb1_J0010") & "", "'", "''") & "'"
                    ' J0041 is this row's J0011 minus J0014, plus the same difference that Refer2
                    ' returns for the DIV+30 row. Because + binds tighter than &, DIV 5 produces
                    ' the condition DIV = 35. Example: 1000 − 200 plus a companion difference of
                    ' 300 gives 1100.
                    SQL &= "," & ((dbReader("tb1_J0011") - dbReader("tb1_J0014")) + Refer2("JISY08F221", "J0011-J0014", "NENDO = '" & Replace(dbReader("tb1_NENDO") & "", "'", "''") & "' And TCD = " & dbReader("tb1_TCD") & " And HCD = " & dbReader("tb1_HCD") & " And DIV = " & dbReader("tb1_DIV") + 30, "") + 0)
                    SQL &= ",0"

                    ' Adding 0 forces J0017 to a number under late binding, and the result is then
                    ' written as quoted text into J0044. J0042 and J0045 are fixed at 0.
                    SQL &= ",'" & dbReader("tb1_J0017") + 0 & "'"
                    SQL &= ",0"
                    SQL &= ");"
                    db.ExecuteSql(SQL)
                End While
            End If
            J06011更21 = True
        Catch ex As Exception
            ' Any failure is rethrown with the function name as a prefix, so callers get an
            ' exception rather than a False result.
            Throw New Exception("J06011更21 " & ex.Message, ex)
        Finally
            ' The Finally block releases the reader on both success and failure.
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

    End Function


    '---------------------------------------------------------------------------
    '　機能：生活更生21完了登録(一覧)（外来分） 1～3月分　国保　生活・療養
    '---------------------------------------------------------------------------
    Public Function J06011Z更21(ByVal gikbn1 As Integer) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        J06011Z更21 = False

        Dim SQL As String
        SQL = "select "
        SQL &= " tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TUKI as tb1_TUKI"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.DIV as tb1_DIV"
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        SQL &= ",tb1.J0001 as tb1_J0001"
        SQL &= ",tb1.J0002 as tb1_J0002"
        SQL &= ",tb1.J0003 as tb1_J0003"
        SQL &= ",tb1.J0004 as tb1_J0004"
        SQL &= ",tb1.J0010 as tb1_J0010"
        SQL &= ",tb1.J0011 as tb1_J0011"
        SQL &= ",tb1.J0014 as tb1_J0014"
        SQL &= ",tb1.J0017 as tb1_J0017"
        ' The selection is the same as in J06011更21, but it reads JISY08F21F and leaves JISY07WK
        ' as it is.
        SQL &= " from JISY08F21F as tb1"

        SQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        SQL &= " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        '全件
        SQL &= " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "

        SQL &= " and " & " tb1.J0010<>'' "
        SQL &= " and " & " tb1.HCD between 300 and 887 "
        SQL &= " and " & " tb1.DIV between 01 and 30 "
        SQL &= " and " & " (tb1.J0011<>0 " _
            & " or  ( (select J0011 from JISY08F21F where " _
            & " NENDO = tb1.NENDO " _
            & " and  TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD " _
            & " and  DIV = tb1.DIV+30)" _
            & " <>0)) "
        Try
            dbReader = db.ExecuteSql2(SQL)
            If dbReader.HasRows Then
                While dbReader.Read
                    SQL = "insert into JISY07WK("
                    SQL &= "  NENDO"
                    SQL &= " ,TUKI"
                    SQL &= " ,TCD"
                    SQL &= " ,HCD"
                    SQL &= " ,DIV"
                    SQL &= " ,CHKKEY"
                    SQL &= " ,J0001"
                    SQL &= " ,J0002"
                    SQL &= " ,J0003"
                    SQL &= " ,J0004"
                    SQL &= " ,J0040"
                    SQL &= " ,J0041"
                    SQL &= " ,J0042"
                    SQL &= " ,J0044"
                    SQL &= " ,J0045"
                    SQL &= ")"
                    SQL &= " values("
                    SQL &= " '" & Replace(dbReader("tb1_NENDO") & "", "'", "''") & "'"
                    SQL &= "," & IIf(IsDBNull(dbReader("tb1_TUKI")), "null", "'" & Replace(dbReader("tb1_TUKI") & "", "'", "''") & "'")
                    SQL &= "," & dbReader("tb1_TCD").ToString
                    SQL &= "," & dbReader("tb1_HCD").ToString
                    ' DIV is stored shifted by 30 (5 becomes '35'), so these rows fall in the
                    ' 31–60 range, which J06011更21 never writes because it copies only DIV 1–30.
                    SQL &= ",'" & dbReader("tb1_DIV") + 30 & "'"
                    ' CHKKEY is rebuilt from its first 15 characters followed by the shifted DIV.
                    ' A key shorter than 15 characters makes Substring throw, and the Catch block
                    ' wraps that error.
                    SQL &= ",'" & Replace(dbReader("tb1_CHKKEY").ToString.Substring(0, 15), "'", "''") & dbReader("tb1_DIV") + 30 & "'"
                    SQL &= ",'" & Replace(dbReader("tb1_J0001") & "", "'", "''") & "'"
                    SQL &= ",'" & Replace(dbReader("tb1_J0002") & "", "'", "''") & "'"
                    SQL &= ",'" & Replace(dbReader("tb1_J0003") & "", "'", "''") & "'"
                    SQL &= ",'" & Replace(dbReader("tb1_J0004") & "", "'", "''") & "'"
                    SQL &= ",'" & Replace(dbReader("tb1_J0010") & "", "'", "''") & "'"
                    ' The companion lookup uses the original DIV + 30 within JISY08F21F and is
                    ' computed the same way as J0041 in J06011更21.
                    SQL &= "," & ((dbReader("tb1_J0011") - dbReader("tb1_J0014")) + Refer2("JISY08F21F", "J0011-J0014", "NENDO = '" & Replace(dbReader("tb1_NENDO") & "", "'", "''") & "' And TCD = " & dbReader("tb1_TCD") & " And HCD = " & dbReader("tb1_HCD") & " And DIV = " & dbReader("tb1_DIV") + 30, "") + 0)
                    SQL &= ",0"

                    SQL &= ",'" & dbReader("tb1_J0017") + 0 & "'"
                    SQL &= ",0"
                    SQL &= ");"
                    db.ExecuteSql(SQL)
                End While
            End If
            J06011Z更21 = True
        Catch ex As Exception
            Throw New Exception("J06011Z更21 " & ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

    End Function

End Class
