' Clears the working columns of the JISY07011 rows that match the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and have DIV 09. One select gathers the matching rows. For each row read, a separate UPDATE
' keyed on PKSEQ rewrites that row: 45 text columns become empty strings and 63 numeric columns
' become 0, while the key columns are written back with their own values. gikbn1 picks the insurer
' scope, either the single gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every insurer flagged in 保険者マスタ. The method returns
' True once the loop finishes and otherwise throws, so callers never receive False.
Option Explicit On

Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Partial Public Class ClsKousin
#Region "後期高齢者処理"
    '======================================================================================================="
    'J06.広域　_　02.異動_　統合　_　割合に基づく按分　_　13.24月再計算処理
    'JISY07011 広域国保一般(09)
    '======================================================================================================="
    Public Function J060113更22(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose it; it stays Nothing if the
        ' select fails before returning a reader, and the Finally check allows for that.
        Dim OdbcDataReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Starts as False, but only the path that finishes the loop sets True, and every failure
        ' leaves through the rethrow below, so a completed call always yields True.
        J060113更22 = False

        Dim strSQL As String

        ' Every selected column gets a tb1_ alias, and the loop looks values up by these aliases
        ' (for example tb1_PKSEQ for the update key), so an alias and its reader lookup must be
        ' changed together.
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J200101 as tb1_J200101"
        strSQL = strSQL & ",tb1.J200102 as tb1_J200102"
        strSQL = strSQL & ",tb1.J200103 as tb1_J200103"
        strSQL = strSQL & ",tb1.J200104 as tb1_J200104"
        strSQL = strSQL & ",tb1.J200105 as tb1_J200105"
        strSQL = strSQL & ",tb1.J200106 as tb1_J200106"
        strSQL = strSQL & ",tb1.J200107 as tb1_J200107"
        strSQL = strSQL & ",tb1.J200108 as tb1_J200108"
        strSQL = strSQL & ",tb1.J200109 as tb1_J200109"
        strSQL = strSQL & ",tb1.J200201 as tb1_J200201"
        strSQL = strSQL & ",tb1.J200202 as tb1_J200202"
        strSQL = strSQL & ",tb1.J200203 as tb1_J200203"
        strSQL = strSQL & ",tb1.J200204 as tb1_J200204"
        strSQL = strSQL & ",tb1.J200205 as tb1_J200205"
        strSQL = strSQL & ",tb1.J200206 as tb1_J200206"
        strSQL = strSQL & ",tb1.J200207 as tb1_J200207"
        strSQL = strSQL & ",tb1.J200208 as tb1_J200208"
        strSQL = strSQL & ",tb1.J200209 as tb1_J200209"
        strSQL = strSQL & ",tb1.J200301 as tb1_J200301"
        strSQL = strSQL & ",tb1.J200302 as tb1_J200302"
        strSQL = strSQL & ",tb1.J200303 as tb1_J200303"
        strSQL = strSQL & ",tb1.J200304 as tb1_J200304"
        strSQL = strSQL & ",tb1.J200305 as tb1_J200305"
        strSQL = strSQL & ",tb1.J200306 as tb1_J200306"
        strSQL = strSQL & ",tb1.J200307 as tb1_J200307"
        strSQL = strSQL & ",tb1.J200308 as tb1_J200308"
        strSQL = strSQL & ",tb1.J200309 as tb1_J200309"
        strSQL = strSQL & ",tb1.J200401 as tb1_J200401"
        strSQL = strSQL & ",tb1.J200402 as tb1_J200402"
        strSQL = strSQL & ",tb1.J200403 as tb1_J200403"
        strSQL = strSQL & ",tb1.J200404 as tb1_J200404"
        strSQL = strSQL & ",tb1.J200405 as tb1_J200405"
        strSQL = strSQL & ",tb1.J200406 as tb1_J200406"
        strSQL = strSQL & ",tb1.J200407 as tb1_J200407"
        strSQL = strSQL & ",tb1.J200408 as tb1_J200408"
        strSQL = strSQL & ",tb1.J200409 as tb1_J200409"
        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204008 as tb1_J204008"
        strSQL = strSQL & ",tb1.J204009 as tb1_J204009"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204108 as tb1_J204108"
        strSQL = strSQL & ",tb1.J204109 as tb1_J204109"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204408 as tb1_J204408"
        strSQL = strSQL & ",tb1.J204409 as tb1_J204409"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J204508 as tb1_J204508"
        strSQL = strSQL & ",tb1.J204509 as tb1_J204509"
        strSQL = strSQL & ",tb1.J234101 as tb1_J234101"
        strSQL = strSQL & ",tb1.J234102 as tb1_J234102"
        strSQL = strSQL & ",tb1.J234103 as tb1_J234103"
        strSQL = strSQL & ",tb1.J234104 as tb1_J234104"
        strSQL = strSQL & ",tb1.J234105 as tb1_J234105"
        strSQL = strSQL & ",tb1.J234106 as tb1_J234106"
        strSQL = strSQL & ",tb1.J234107 as tb1_J234107"
        strSQL = strSQL & ",tb1.J234108 as tb1_J234108"
        strSQL = strSQL & ",tb1.J234109 as tb1_J234109"
        strSQL = strSQL & ",tb1.J234501 as tb1_J234501"
        strSQL = strSQL & ",tb1.J234502 as tb1_J234502"
        strSQL = strSQL & ",tb1.J234503 as tb1_J234503"
        strSQL = strSQL & ",tb1.J234504 as tb1_J234504"
        strSQL = strSQL & ",tb1.J234505 as tb1_J234505"
        strSQL = strSQL & ",tb1.J234506 as tb1_J234506"
        strSQL = strSQL & ",tb1.J234507 as tb1_J234507"
        strSQL = strSQL & ",tb1.J234508 as tb1_J234508"
        strSQL = strSQL & ",tb1.J234509 as tb1_J234509"
        strSQL = strSQL & ",tb1.J264101 as tb1_J264101"
        strSQL = strSQL & ",tb1.J264102 as tb1_J264102"
        strSQL = strSQL & ",tb1.J264103 as tb1_J264103"
        strSQL = strSQL & ",tb1.J264104 as tb1_J264104"
        strSQL = strSQL & ",tb1.J264105 as tb1_J264105"
        strSQL = strSQL & ",tb1.J264106 as tb1_J264106"
        strSQL = strSQL & ",tb1.J264107 as tb1_J264107"
        strSQL = strSQL & ",tb1.J264108 as tb1_J264108"
        strSQL = strSQL & ",tb1.J264109 as tb1_J264109"
        strSQL = strSQL & ",tb1.J264501 as tb1_J264501"
        strSQL = strSQL & ",tb1.J264502 as tb1_J264502"
        strSQL = strSQL & ",tb1.J264503 as tb1_J264503"
        strSQL = strSQL & ",tb1.J264504 as tb1_J264504"
        strSQL = strSQL & ",tb1.J264505 as tb1_J264505"
        strSQL = strSQL & ",tb1.J264506 as tb1_J264506"
        strSQL = strSQL & ",tb1.J264507 as tb1_J264507"
        strSQL = strSQL & ",tb1.J264508 as tb1_J264508"
        strSQL = strSQL & ",tb1.J264509 as tb1_J264509"
        strSQL = strSQL & " from JISY07011 as tb1"
        ' NENDO is compared as a quoted text literal, while TCD and HCD below are placed unquoted
        ' and compared as numbers; gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are not declared in this
        ' method, so they must already hold the intended values before the call.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is written into the SQL as a constant, so the database switches each OR branch on
        ' or off. With gikbn1 = 0 only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match. With gikbn1 = 1
        ' the HCD filter is dropped and a row matches when its insurer's SEL is 1. Any other
        ' value, such as 2, makes both branches false, so no rows are read and the method still
        ' returns True.
        strSQL = strSQL & " and  ("
        strSQL = strSQL & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        strSQL = strSQL & " and   " & gikbn1.ToString & " = 0)"
        strSQL = strSQL & " or ( "
        ' The subquery looks up SEL by the row's own TCD and HCD; when no master row exists it
        ' yields NULL, the comparison with 1 is not true, and that row is excluded.
        strSQL = strSQL & "(select SEL from 保険者マスタ where  TCD = tb1.TCD "
        strSQL = strSQL & " and  HCD = tb1.HCD)  = 1"
        strSQL = strSQL & " and   " & gikbn1.ToString & "= 1)"
        strSQL = strSQL & ") "
        ' DIV is matched as the numeric literal 09, which compares as 9; the update later writes
        ' each row's DIV back unchanged.
        strSQL = strSQL & " and  tb1.DIV = 09 "

        Dim strSQL2 As String
        Try
            ' The select text is passed to db.ExecuteSql2 and its result is consumed as an
            ' OdbcDataReader one row at a time; each UPDATE below is sent through db.ExecuteSql
            ' while this reader is still open.
            OdbcDataReader = db.ExecuteSql2(strSQL)
            ' With no matching rows the loop is skipped and nothing is written, yet the call still
            ' counts as success.
            If OdbcDataReader.HasRows Then
                Do While OdbcDataReader.Read()
                    ' Each row gets its own UPDATE statement, rebuilt from scratch on every pass
                    ' so no text carries over between rows.
                    strSQL2 = "UPDATE JISY07011 SET "
                    ' NENDO and CHKKEY are embedded as quoted text, so any single quote in the
                    ' read value is doubled to keep the literal well-formed; these key columns,
                    ' like TCD, HCD and DIV, receive the values just read from the same row and so
                    ' end up unchanged.
                    strSQL2 += " NENDO =  '" & Replace(Convert.ToString(OdbcDataReader("tb1_NENDO")), "'", "''") & "'"
                    ' TCD, HCD and DIV are appended without quotes, matching how the select
                    ' compares TCD, HCD and DIV as numbers.
                    strSQL2 += ",TCD =  " & OdbcDataReader("tb1_TCD")
                    strSQL2 += ",HCD =  " & OdbcDataReader("tb1_HCD")
                    strSQL2 += ",DIV =  " & OdbcDataReader("tb1_DIV")
                    strSQL2 += ",CHKKEY =  '" & Replace(Convert.ToString(OdbcDataReader("tb1_CHKKEY")), "'", "''") & "'"
                    ' The 45 columns in the J2001, J2002, J2003, J2004 and J2040 groups, suffixes
                    ' 01 to 09 each, are reset to empty strings rather than to 0.
                    strSQL2 += ",J200101 =  ''"
                    strSQL2 += ",J200102 =  ''"
                    strSQL2 += ",J200103 =  ''"
                    strSQL2 += ",J200104 =  ''"
                    strSQL2 += ",J200105 =  ''"
                    strSQL2 += ",J200106 =  ''"
                    strSQL2 += ",J200107 =  ''"
                    strSQL2 += ",J200108 =  ''"
                    strSQL2 += ",J200109 =  ''"
                    strSQL2 += ",J200201 =  ''"
                    strSQL2 += ",J200202 =  ''"
                    strSQL2 += ",J200203 =  ''"
                    strSQL2 += ",J200204 =  ''"
                    strSQL2 += ",J200205 =  ''"
                    strSQL2 += ",J200206 =  ''"
                    strSQL2 += ",J200207 =  ''"
                    strSQL2 += ",J200208 =  ''"
                    strSQL2 += ",J200209 =  ''"
                    strSQL2 += ",J200301 =  ''"
                    strSQL2 += ",J200302 =  ''"
                    strSQL2 += ",J200303 =  ''"
                    strSQL2 += ",J200304 =  ''"
                    strSQL2 += ",J200305 =  ''"
                    strSQL2 += ",J200306 =  ''"
                    strSQL2 += ",J200307 =  ''"
                    strSQL2 += ",J200308 =  ''"
                    strSQL2 += ",J200309 =  ''"
                    strSQL2 += ",J200401 =  ''"
                    strSQL2 += ",J200402 =  ''"
                    strSQL2 += ",J200403 =  ''"
                    strSQL2 += ",J200404 =  ''"
                    strSQL2 += ",J200405 =  ''"
                    strSQL2 += ",J200406 =  ''"
                    strSQL2 += ",J200407 =  ''"
                    strSQL2 += ",J200408 =  ''"
                    strSQL2 += ",J200409 =  ''"
                    strSQL2 += ",J204001 =  ''"
                    strSQL2 += ",J204002 =  ''"
                    strSQL2 += ",J204003 =  ''"
                    strSQL2 += ",J204004 =  ''"
                    strSQL2 += ",J204005 =  ''"
                    strSQL2 += ",J204006 =  ''"
                    strSQL2 += ",J204007 =  ''"
                    strSQL2 += ",J204008 =  ''"
                    strSQL2 += ",J204009 =  ''"
                    ' From here the 63 columns in the J2041, J2044, J2045, J2341, J2345, J2641 and
                    ' J2645 groups, suffixes 01 to 09 each, are set to the number 0; the & 0
                    ' concatenation puts the digit 0 into the statement text unquoted.
                    strSQL2 += ",J204101 =  " & 0
                    strSQL2 += ",J204102 =  " & 0
                    strSQL2 += ",J204103 =  " & 0
                    strSQL2 += ",J204104 =  " & 0
                    strSQL2 += ",J204105 =  " & 0
                    strSQL2 += ",J204106 =  " & 0
                    strSQL2 += ",J204107 =  " & 0
                    strSQL2 += ",J204108 =  " & 0
                    strSQL2 += ",J204109 =  " & 0
                    strSQL2 += ",J204401 =  " & 0
                    strSQL2 += ",J204402 =  " & 0
                    strSQL2 += ",J204403 =  " & 0
                    strSQL2 += ",J204404 =  " & 0
                    strSQL2 += ",J204405 =  " & 0
                    strSQL2 += ",J204406 =  " & 0
                    strSQL2 += ",J204407 =  " & 0
                    strSQL2 += ",J204408 =  " & 0
                    strSQL2 += ",J204409 =  " & 0
                    strSQL2 += ",J204501 =  " & 0
                    strSQL2 += ",J204502 =  " & 0
                    strSQL2 += ",J204503 =  " & 0
                    strSQL2 += ",J204504 =  " & 0
                    strSQL2 += ",J204505 =  " & 0
                    strSQL2 += ",J204506 =  " & 0
                    strSQL2 += ",J204507 =  " & 0
                    strSQL2 += ",J204508 =  " & 0
                    strSQL2 += ",J204509 =  " & 0
                    strSQL2 += ",J234101 =  " & 0
                    strSQL2 += ",J234102 =  " & 0
                    strSQL2 += ",J234103 =  " & 0
                    strSQL2 += ",J234104 =  " & 0
                    strSQL2 += ",J234105 =  " & 0
                    strSQL2 += ",J234106 =  " & 0
                    strSQL2 += ",J234107 =  " & 0
                    strSQL2 += ",J234108 =  " & 0
                    strSQL2 += ",J234109 =  " & 0
                    strSQL2 += ",J234501 =  " & 0
                    strSQL2 += ",J234502 =  " & 0
                    strSQL2 += ",J234503 =  " & 0
                    strSQL2 += ",J234504 =  " & 0
                    strSQL2 += ",J234505 =  " & 0
                    strSQL2 += ",J234506 =  " & 0
                    strSQL2 += ",J234507 =  " & 0
                    strSQL2 += ",J234508 =  " & 0
                    strSQL2 += ",J234509 =  " & 0
                    strSQL2 += ",J264101 =  " & 0
                    strSQL2 += ",J264102 =  " & 0
                    strSQL2 += ",J264103 =  " & 0
                    strSQL2 += ",J264104 =  " & 0
                    strSQL2 += ",J264105 =  " & 0
                    strSQL2 += ",J264106 =  " & 0
                    strSQL2 += ",J264107 =  " & 0
                    strSQL2 += ",J264108 =  " & 0
                    strSQL2 += ",J264109 =  " & 0
                    strSQL2 += ",J264501 =  " & 0
                    strSQL2 += ",J264502 =  " & 0
                    strSQL2 += ",J264503 =  " & 0
                    strSQL2 += ",J264504 =  " & 0
                    strSQL2 += ",J264505 =  " & 0
                    strSQL2 += ",J264506 =  " & 0
                    strSQL2 += ",J264507 =  " & 0
                    strSQL2 += ",J264508 =  " & 0
                    strSQL2 += ",J264509 =  " & 0
                    ' The PKSEQ of the row being read limits the update to rows carrying that
                    ' PKSEQ; without this condition the statement would clear every row of
                    ' JISY07011.
                    strSQL2 += " where PKSEQ = " & OdbcDataReader("tb1_PKSEQ") & ";"
                    ' If this call throws, the loop stops partway, rows already updated stay
                    ' cleared, and control passes to the Catch below.
                    db.ExecuteSql(strSQL2)
                Loop
            End If

            ' Reached only after the reader has returned its last row, or directly when there were
            ' no rows.
            J060113更22 = True

            Exit Function
        Catch ex As Exception
            ' Wraps any error with the method name as a prefix and keeps the original as the inner
            ' exception, so callers can tell which step failed; the Finally block still runs
            ' before the exception leaves the method.
            Throw New Exception("J060113更22 " & ex.Message, ex)
        Finally
            ' Runs after the Exit Function on success and after the rethrow on failure, so the
            ' reader is released on both paths.
            If OdbcDataReader IsNot Nothing Then OdbcDataReader.Dispose()
        End Try

        Exit Function
    End Function
#End Region
End Class
