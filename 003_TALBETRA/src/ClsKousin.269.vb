' Rebuilds the work table JISY07WK and resets fields of JISY07012 for the scope set by the globals
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are matched against NENDO, TCD and HCD. In both
' methods gikbn1 chooses between that single HCD and every HCD flagged in 保険者マスタ. J06012更31
' empties JISY07WK and refills it from JISY08F111, adding each row's J0011 minus J0014 to the same
' difference from its partner row whose DIV is 18 higher. J06012更32 walks the DIV 01 rows of
' JISY07012 and issues one UPDATE per PKSEQ, blanking the J3001xx–J3040xx columns and zeroing
' J3041xx–J3045xx. Each method builds SQL by concatenation and runs statements through db while
' its reader is still open.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every matching row has been copied; failures inside the Try are rethrown
    ''' wrapped, so a caller gets True or an exception, never False.
    ''' </summary>
    Public Function J06012更31(ByVal gikbn1 As Integer) As Boolean

        Dim dR As OdbcDataReader = Nothing
        Dim sSql As String
        'Perform the database insertion
        J06012更31 = False

        'Delete From JISY07WK
        db.ExecuteSql("Delete From JISY07WK")

        ' Selects the source rows to copy; the scope values are pasted into the text as literals,
        ' NENDO quoted and TCD and HCD as bare numbers.
        sSql = "select "
        sSql = sSql & " tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.TUKI as tb1_TUKI"
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.DIV as tb1_DIV"
        sSql = sSql & ",tb1.CHKKEY as tb1_CHKKEY"
        sSql = sSql & ",tb1.J0001 as tb1_J0001"
        sSql = sSql & ",tb1.J0002 as tb1_J0002"
        sSql = sSql & ",tb1.J0003 as tb1_J0003"
        sSql = sSql & ",tb1.J0004 as tb1_J0004"
        sSql = sSql & ",tb1.J0010 as tb1_J0010"
        sSql = sSql & ",tb1.J0011 as tb1_J0011"
        sSql = sSql & ",tb1.J0014 as tb1_J0014"
        sSql = sSql & ",tb1.J0017 as tb1_J0017"
        sSql = sSql & " from JISY08F111 as tb1"
        sSql = sSql & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "' "
        sSql = sSql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sSql = sSql & " and  " & "(" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' Because gikbn1 becomes a literal, the test reads like "0 = 0": with 0 only the global
        ' HCD matches, with 1 every HCD whose 保険者マスタ SEL is 1, and any other value matches
        ' nothing.
        sSql = sSql & " and  " & " " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD" & ")" & "  = 1 " & " and " & "  " & gikbn1.ToString & "= 1)" & ")"  ' gikbn1=1は全部
        sSql = sSql & " " & " and  tb1.J0010<>''"
        sSql = sSql & " " & " and  tb1.HCD between 300 and 887"
        ' The literal 01 compares as 1, so only DIV 1 to 18 are read; rows with DIV 19 to 36 serve
        ' only as partners via DIV+18.
        sSql = sSql & " " & " and  tb1.DIV between 01 and 18"
        ' A row is kept if its own J0011 is nonzero or its DIV+18 partner's is; e.g. DIV 3 with
        ' J0011 = 0 is still copied when DIV 21 has J0011 = 120. A missing partner makes the
        ' subquery NULL, the comparison unknown, and leaves only the row's own J0011 deciding.
        sSql = sSql & " " & " and  " & "(" & "tb1.J0011<>0" & " " & " or " & " " & "(" & " " & "(select J0011 from JISY08F111 where " & " NENDO = tb1.NENDO " & " and " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD " & " and " & " DIV = tb1.DIV+18" & ") <>0" & ")"
        sSql = sSql & ") "

        Try
            dR = db.ExecuteSql2(sSql)
            'extracts the SQL data one row at a time
            If dR.HasRows = True Then
                While dR.Read
                    Dim insSql As String

                    ' Columns pair with values by position: J0010 goes into J0040, the computed
                    ' difference into J0041, J0017 into J0044, and J0042 and J0045 get 0.
                    insSql = "insert into JISY07WK("
                    insSql = insSql & "  NENDO"
                    insSql = insSql & " ,TUKI"
                    insSql = insSql & " ,TCD"
                    insSql = insSql & " ,HCD"
                    insSql = insSql & " ,DIV"
                    insSql = insSql & " ,CHKKEY"
                    insSql = insSql & " ,J0001"
                    insSql = insSql & " ,J0002"
                    insSql = insSql & " ,J0003"
                    insSql = insSql & " ,J0004"
                    insSql = insSql & " ,J0040"
                    insSql = insSql & " ,J0041"
                    insSql = insSql & " ,J0042"
                    insSql = insSql & " ,J0044"
                    insSql = insSql & " ,J0045"
                    insSql = insSql & ")"
                    insSql = insSql & " values("

                    insSql += " '" & dR("tb1_NENDO") & "'"
                    ' A NULL TUKI stays SQL NULL instead of becoming an empty quoted string.
                    insSql += "," & IIf(IsDBNull(dR("tb1_TUKI")), "null", "'" & dR("tb1_TUKI") & "'")
                    insSql += "," & dR("tb1_TCD").ToString
                    insSql += "," & dR("tb1_HCD").ToString
                    insSql += ",'" & dR("tb1_DIV") & "'"
                    ' Doubling apostrophes keeps text containing a quote from ending the SQL
                    ' literal early.
                    insSql += ",'" & dR("tb1_CHKKEY").ToString.Replace("'", "''") & "'"
                    insSql += ",'" & dR("tb1_J0001").ToString.Replace("'", "''") & "'"
                    insSql += ",'" & dR("tb1_J0002").ToString.Replace("'", "''") & "'"
                    insSql += ",'" & dR("tb1_J0003").ToString.Replace("'", "''") & "'"
                    insSql += ",'" & dR("tb1_J0004").ToString.Replace("'", "''") & "'"
                    insSql += ",'" & dR("tb1_J0010").ToString.Replace("'", "''") & "'"

                    ' Arithmetic binds tighter than &, so the sum is computed before being
                    ' appended, and DIV + 18 is likewise computed before it joins the condition.
                    ' Example: DIV 5, J0011 500, J0014 100 and a Refer2 result of 50 on the DIV 23
                    ' row give ",450".
                    insSql += "," & dR("tb1_J0011") - dR("tb1_J0014") + Refer2("JISY08F111", "J0011-J0014", "NENDO = '" & dR("tb1_NENDO") & "' And TCD = " & dR("tb1_TCD") & " And HCD = " & dR("tb1_HCD") & " And DIV = " & dR("tb1_DIV") + 18, "") + 0
                    insSql += ",0"
                    ' J0017 + 0 is evaluated before concatenation, so a value of 7 is written as
                    ' '7' into J0044.
                    insSql += ",'" & dR("tb1_J0017") + 0 & "'"
                    insSql += ",0"
                    insSql += ");"

                    ' Each row's INSERT runs at once, while the reader is still positioned on that
                    ' row.
                    Call db.ExecuteSql(insSql)

                End While
            End If
            ' Also reached when no rows match, leaving JISY07WK empty but still returning True.
            J06012更31 = True
        Catch ex As System.Exception
            ' The method name is prefixed to the message and the original exception kept as
            ' InnerException.
            Throw New Exception("J06012更31 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike so the reader is always released.
            If dR IsNot Nothing Then dR.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' Returns True after every DIV 01 row in scope is reset, or throws; unlike J06012更31 it
    ''' deletes nothing beforehand.
    ''' </summary>
    Public Function J06012更32(ByVal gikbn1 As Integer) As Boolean

        Dim dR As OdbcDataReader = Nothing
        Dim sSql As String
        'Perform the database update
        J06012更32 = False

        ' PKSEQ is read so each UPDATE can target the exact row fetched.
        sSql = "select "
        sSql = sSql & " tb1.PKSEQ as tb1_PKSEQ"
        sSql = sSql & ",tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.TUKI as tb1_TUKI"
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.DIV as tb1_DIV"
        sSql = sSql & ",tb1.CHKKEY as tb1_CHKKEY"
        sSql = sSql & ",tb1.J300101 as tb1_J300101"
        sSql = sSql & ",tb1.J300102 as tb1_J300102"
        sSql = sSql & ",tb1.J300103 as tb1_J300103"
        sSql = sSql & ",tb1.J300104 as tb1_J300104"
        sSql = sSql & ",tb1.J300105 as tb1_J300105"
        sSql = sSql & ",tb1.J300106 as tb1_J300106"
        sSql = sSql & ",tb1.J300107 as tb1_J300107"
        sSql = sSql & ",tb1.J300201 as tb1_J300201"
        sSql = sSql & ",tb1.J300202 as tb1_J300202"
        sSql = sSql & ",tb1.J300203 as tb1_J300203"
        sSql = sSql & ",tb1.J300204 as tb1_J300204"
        sSql = sSql & ",tb1.J300205 as tb1_J300205"
        sSql = sSql & ",tb1.J300206 as tb1_J300206"
        sSql = sSql & ",tb1.J300207 as tb1_J300207"
        sSql = sSql & ",tb1.J300301 as tb1_J300301"
        sSql = sSql & ",tb1.J300302 as tb1_J300302"
        sSql = sSql & ",tb1.J300303 as tb1_J300303"
        sSql = sSql & ",tb1.J300304 as tb1_J300304"
        sSql = sSql & ",tb1.J300305 as tb1_J300305"
        sSql = sSql & ",tb1.J300306 as tb1_J300306"
        sSql = sSql & ",tb1.J300307 as tb1_J300307"
        sSql = sSql & ",tb1.J300401 as tb1_J300401"
        sSql = sSql & ",tb1.J300402 as tb1_J300402"
        sSql = sSql & ",tb1.J300403 as tb1_J300403"
        sSql = sSql & ",tb1.J300404 as tb1_J300404"
        sSql = sSql & ",tb1.J300405 as tb1_J300405"
        sSql = sSql & ",tb1.J300406 as tb1_J300406"
        sSql = sSql & ",tb1.J300407 as tb1_J300407"
        sSql = sSql & ",tb1.J304001 as tb1_J304001"
        sSql = sSql & ",tb1.J304002 as tb1_J304002"
        sSql = sSql & ",tb1.J304003 as tb1_J304003"
        sSql = sSql & ",tb1.J304004 as tb1_J304004"
        sSql = sSql & ",tb1.J304005 as tb1_J304005"
        sSql = sSql & ",tb1.J304006 as tb1_J304006"
        sSql = sSql & ",tb1.J304007 as tb1_J304007"
        sSql = sSql & ",tb1.J304101 as tb1_J304101"
        sSql = sSql & ",tb1.J304102 as tb1_J304102"
        sSql = sSql & ",tb1.J304103 as tb1_J304103"
        sSql = sSql & ",tb1.J304104 as tb1_J304104"
        sSql = sSql & ",tb1.J304105 as tb1_J304105"
        sSql = sSql & ",tb1.J304106 as tb1_J304106"
        sSql = sSql & ",tb1.J304107 as tb1_J304107"
        sSql = sSql & ",tb1.J304401 as tb1_J304401"
        sSql = sSql & ",tb1.J304402 as tb1_J304402"
        sSql = sSql & ",tb1.J304403 as tb1_J304403"
        sSql = sSql & ",tb1.J304404 as tb1_J304404"
        sSql = sSql & ",tb1.J304405 as tb1_J304405"
        sSql = sSql & ",tb1.J304406 as tb1_J304406"
        sSql = sSql & ",tb1.J304407 as tb1_J304407"
        sSql = sSql & ",tb1.J304501 as tb1_J304501"
        sSql = sSql & ",tb1.J304502 as tb1_J304502"
        sSql = sSql & ",tb1.J304503 as tb1_J304503"
        sSql = sSql & ",tb1.J304504 as tb1_J304504"
        sSql = sSql & ",tb1.J304505 as tb1_J304505"
        sSql = sSql & ",tb1.J304506 as tb1_J304506"
        sSql = sSql & ",tb1.J304507 as tb1_J304507"
        sSql = sSql & " from JISY07012 as tb1"
        sSql = sSql & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "' "
        sSql = sSql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sSql = sSql & " and  " & "(" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' Same scope rule as in J06012更31: gikbn1 0 restricts to the global HCD, 1 takes every HCD
        ' with SEL = 1 in 保険者マスタ.
        sSql = sSql & " and  " & " " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD" & ")" & "  = 1 " & " and " & "  " & gikbn1.ToString & "= 1)" & ")"  ' gikbn1=1は全部
        ' Only DIV 1 rows are reset; there is no HCD range or J0010 test here, unlike the copy in
        ' J06012更31.
        sSql = sSql & " " & " and  tb1.DIV = 01 "

        Try
            dR = db.ExecuteSql2(sSql)
            'extracts the SQL data one row at a time
            If dR.HasRows = True Then
                While dR.Read
                    Dim insSql As String
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so they stay as they were; only the J3 columns change.
                    insSql = "UPDATE JISY07012 SET "
                    insSql += " NENDO =  '" & dR("tb1_NENDO") & "'"
                    insSql += ",TCD =  " & dR("tb1_TCD")
                    insSql += ",HCD =  " & dR("tb1_HCD")
                    insSql += ",DIV =  " & dR("tb1_DIV")
                    insSql += ",CHKKEY =  '" & dR("tb1_CHKKEY").ToString.Replace("'", "''") & "'"
                    ' Columns J300101 through J304007 are cleared to empty strings.
                    insSql += ",J300101 =  ''"
                    insSql += ",J300102 =  ''"
                    insSql += ",J300103 =  ''"
                    insSql += ",J300104 =  ''"
                    insSql += ",J300105 =  ''"
                    insSql += ",J300106 =  ''"
                    insSql += ",J300107 =  ''"
                    insSql += ",J300201 =  ''"
                    insSql += ",J300202 =  ''"
                    insSql += ",J300203 =  ''"
                    insSql += ",J300204 =  ''"
                    insSql += ",J300205 =  ''"
                    insSql += ",J300206 =  ''"
                    insSql += ",J300207 =  ''"
                    insSql += ",J300301 =  ''"
                    insSql += ",J300302 =  ''"
                    insSql += ",J300303 =  ''"
                    insSql += ",J300304 =  ''"
                    insSql += ",J300305 =  ''"
                    insSql += ",J300306 =  ''"
                    insSql += ",J300307 =  ''"
                    insSql += ",J300401 =  ''"
                    insSql += ",J300402 =  ''"
                    insSql += ",J300403 =  ''"
                    insSql += ",J300404 =  ''"
                    insSql += ",J300405 =  ''"
                    insSql += ",J300406 =  ''"
                    insSql += ",J300407 =  ''"
                    insSql += ",J304001 =  ''"
                    insSql += ",J304002 =  ''"
                    insSql += ",J304003 =  ''"
                    insSql += ",J304004 =  ''"
                    insSql += ",J304005 =  ''"
                    insSql += ",J304006 =  ''"
                    insSql += ",J304007 =  ''"
                    ' Columns J304101 through J304507 are set to the number 0 rather than to a
                    ' quoted string.
                    insSql += ",J304101 =  " & 0
                    insSql += ",J304102 =  " & 0
                    insSql += ",J304103 =  " & 0
                    insSql += ",J304104 =  " & 0
                    insSql += ",J304105 =  " & 0
                    insSql += ",J304106 =  " & 0
                    insSql += ",J304107 =  " & 0
                    insSql += ",J304401 =  " & 0
                    insSql += ",J304402 =  " & 0
                    insSql += ",J304403 =  " & 0
                    insSql += ",J304404 =  " & 0
                    insSql += ",J304405 =  " & 0
                    insSql += ",J304406 =  " & 0
                    insSql += ",J304407 =  " & 0
                    insSql += ",J304501 =  " & 0
                    insSql += ",J304502 =  " & 0
                    insSql += ",J304503 =  " & 0
                    insSql += ",J304504 =  " & 0
                    insSql += ",J304505 =  " & 0
                    insSql += ",J304506 =  " & 0
                    insSql += ",J304507 =  " & 0
                    ' The WHERE uses the PKSEQ of the current reader row, so each statement
                    ' touches only the row just read.
                    insSql += " where PKSEQ = " & dR("tb1_PKSEQ") & ";"

                    Call db.ExecuteSql(insSql)

                End While

            End If

            ' Reached after the loop, or straight away when no DIV 01 row is in scope.
            J06012更32 = True
        Catch ex As System.Exception
            ' Wrapped with the method name, matching J06012更31, so callers can tell which step
            ' failed.
            Throw New Exception("J06012更32 " & ex.Message, ex)
        Finally
            ' Disposes the reader whether the updates finished or an exception left the loop
            ' early.
            If dR IsNot Nothing Then dR.Dispose()
        End Try
    End Function


End Class
