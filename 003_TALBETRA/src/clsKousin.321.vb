' Resets chosen entry columns in JISY07031 for one year (gﾈﾝﾄﾞ) and prefecture (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ),
' limited to DIV 01 rows. The HCD scope is either the single value in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every HCD
' whose 保険者マスタ row has SEL = 1. One query reads the matching rows through an ODBC reader. For each
' row, an UPDATE keyed on PKSEQ is built and run through db while that reader stays open. Each
' update writes the key columns back unchanged, blanks or zeroes some column groups and copies the
' others back from the values just read.
Option Explicit On
Imports System.Data.SqlClient

Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 picks the scope: 0 limits rows to HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 selects every HCD whose
    ''' SEL is 1. Any other value makes both arms of the filter false, so nothing is read and the
    ''' function still returns True. Failures are thrown rather than reported as False.
    ''' </summary>
    Public Function J06032更22(gikbn1 As Integer) As Boolean
        ' The result stays False unless the loop completes; on an exception the assignment to True
        ' is never reached because the Catch rethrows.
        J06032更22 = False
        ' Declared outside the Try so that Finally can dispose it whichever step fails.
        Dim odrData As Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String
        Dim kins As String
        ' The select lists every column the update needs, each aliased with a tb1_ prefix so the
        ' loop reads them by those names.
        sqlstr = "select "
        sqlstr += " tb1.PKSEQ as tb1_PKSEQ"
        sqlstr += ",tb1.NENDO as tb1_NENDO"
        sqlstr += ",tb1.TUKI as tb1_TUKI"
        sqlstr += ",tb1.TCD as tb1_TCD"
        sqlstr += ",tb1.HCD as tb1_HCD"
        sqlstr += ",tb1.DIV as tb1_DIV"
        sqlstr += ",tb1.CHKKEY as tb1_CHKKEY"
        sqlstr += ",tb1.J200101 as tb1_J200101"
        sqlstr += ",tb1.J200102 as tb1_J200102"
        sqlstr += ",tb1.J200103 as tb1_J200103"
        sqlstr += ",tb1.J200104 as tb1_J200104"
        sqlstr += ",tb1.J200105 as tb1_J200105"
        sqlstr += ",tb1.J200106 as tb1_J200106"
        sqlstr += ",tb1.J200107 as tb1_J200107"
        sqlstr += ",tb1.J200201 as tb1_J200201"
        sqlstr += ",tb1.J200202 as tb1_J200202"
        sqlstr += ",tb1.J200203 as tb1_J200203"
        sqlstr += ",tb1.J200204 as tb1_J200204"
        sqlstr += ",tb1.J200205 as tb1_J200205"
        sqlstr += ",tb1.J200206 as tb1_J200206"
        sqlstr += ",tb1.J200207 as tb1_J200207"
        sqlstr += ",tb1.J200301 as tb1_J200301"
        sqlstr += ",tb1.J200302 as tb1_J200302"
        sqlstr += ",tb1.J200303 as tb1_J200303"
        sqlstr += ",tb1.J200304 as tb1_J200304"
        sqlstr += ",tb1.J200305 as tb1_J200305"
        sqlstr += ",tb1.J200306 as tb1_J200306"
        sqlstr += ",tb1.J200307 as tb1_J200307"
        sqlstr += ",tb1.J200401 as tb1_J200401"
        sqlstr += ",tb1.J200402 as tb1_J200402"
        sqlstr += ",tb1.J200403 as tb1_J200403"
        sqlstr += ",tb1.J200404 as tb1_J200404"
        sqlstr += ",tb1.J200405 as tb1_J200405"
        sqlstr += ",tb1.J200406 as tb1_J200406"
        sqlstr += ",tb1.J200407 as tb1_J200407"
        sqlstr += ",tb1.J204001 as tb1_J204001"
        sqlstr += ",tb1.J204002 as tb1_J204002"
        sqlstr += ",tb1.J204003 as tb1_J204003"
        sqlstr += ",tb1.J204004 as tb1_J204004"
        sqlstr += ",tb1.J204005 as tb1_J204005"
        sqlstr += ",tb1.J204006 as tb1_J204006"
        sqlstr += ",tb1.J204007 as tb1_J204007"
        sqlstr += ",tb1.J204101 as tb1_J204101"
        sqlstr += ",tb1.J204102 as tb1_J204102"
        sqlstr += ",tb1.J204103 as tb1_J204103"
        sqlstr += ",tb1.J204104 as tb1_J204104"
        sqlstr += ",tb1.J204105 as tb1_J204105"
        sqlstr += ",tb1.J204106 as tb1_J204106"
        sqlstr += ",tb1.J204107 as tb1_J204107"
        sqlstr += ",tb1.J204201 as tb1_J204201"
        sqlstr += ",tb1.J204202 as tb1_J204202"
        sqlstr += ",tb1.J204203 as tb1_J204203"
        sqlstr += ",tb1.J204204 as tb1_J204204"
        sqlstr += ",tb1.J204205 as tb1_J204205"
        sqlstr += ",tb1.J204206 as tb1_J204206"
        sqlstr += ",tb1.J204207 as tb1_J204207"
        sqlstr += ",tb1.J204401 as tb1_J204401"
        sqlstr += ",tb1.J204402 as tb1_J204402"
        sqlstr += ",tb1.J204403 as tb1_J204403"
        sqlstr += ",tb1.J204404 as tb1_J204404"
        sqlstr += ",tb1.J204405 as tb1_J204405"
        sqlstr += ",tb1.J204406 as tb1_J204406"
        sqlstr += ",tb1.J204407 as tb1_J204407"
        sqlstr += ",tb1.J204501 as tb1_J204501"
        sqlstr += ",tb1.J204502 as tb1_J204502"
        sqlstr += ",tb1.J204503 as tb1_J204503"
        sqlstr += ",tb1.J204504 as tb1_J204504"
        sqlstr += ",tb1.J204505 as tb1_J204505"
        sqlstr += ",tb1.J204506 as tb1_J204506"
        sqlstr += ",tb1.J204507 as tb1_J204507"
        sqlstr += ",tb1.J204701 as tb1_J204701"
        sqlstr += ",tb1.J204702 as tb1_J204702"
        sqlstr += ",tb1.J204703 as tb1_J204703"
        sqlstr += ",tb1.J204704 as tb1_J204704"
        sqlstr += ",tb1.J204705 as tb1_J204705"
        sqlstr += ",tb1.J204706 as tb1_J204706"
        sqlstr += ",tb1.J204707 as tb1_J204707"
        sqlstr += ",tb1.J204801 as tb1_J204801"
        sqlstr += ",tb1.J204802 as tb1_J204802"
        sqlstr += ",tb1.J204803 as tb1_J204803"
        sqlstr += ",tb1.J204804 as tb1_J204804"
        sqlstr += ",tb1.J204805 as tb1_J204805"
        sqlstr += ",tb1.J204806 as tb1_J204806"
        sqlstr += ",tb1.J204807 as tb1_J204807"
        sqlstr += " from JISY07031 as tb1"
        ' The scope test runs in SQL, with gikbn1 embedded as a literal. With gikbn1 = 0 the text
        ' reads "(tb1.HCD = n and 0 = 0) or (... = 1 and 0= 1)", so only the first arm can hold;
        ' with 1, only the subquery arm can. The subquery matches 保険者マスタ on the row's own TCD and
        ' HCD. NENDO is quoted as text, while TCD and HCD go in unquoted as numbers.
        sqlstr += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
            " " & " and " & " (" & "(tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and " & "  " & gikbn1.ToString() & " = 0" & ") or (" & _
            " (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD" & ")" & " " & " = 1" & " " & " and " & "  " & _
             gikbn1.ToString() & "= 1" & "))" & " " & " and " & " tb1.DIV = 01 "
        ' The query and every update share one Try, so the first failing statement stops the
        ' remaining rows.
        Try
            odrData = db.ExecuteSql2(sqlstr)
            ' When nothing matches, the loop is skipped and the function returns True without
            ' running any update.
            If odrData.HasRows = True Then
                Do
                    ' Read returns False after the last row, which ends the loop.
                    If odrData.Read() = False Then
                        Exit Do
                    End If
                    ' Each row gets its own UPDATE statement, run at once while the reader is
                    ' still positioned on that row.
                    kins = "UPDATE JISY07031 SET "

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so they keep their contents. NENDO and CHKKEY are quoted, while TCD, HCD and
                    ' DIV go in as numbers.
                    kins += " NENDO = " & " '" & odrData("tb1_NENDO") & "'"

                    kins += ",TCD = " & " " & odrData("tb1_TCD")

                    kins += ",HCD = " & " " & odrData("tb1_HCD")

                    kins += ",DIV = " & " " & odrData("tb1_DIV")

                    kins += ",CHKKEY = " & " '" & odrData("tb1_CHKKEY") & "'"

                    ' The J2001xx, J2002xx, J2003xx and J2004xx groups, seven columns each, are
                    ' set to a quoted empty value.
                    kins += ",J200101 = " & " '" & "" & "'"

                    kins += ",J200102 = " & " '" & "" & "'"

                    kins += ",J200103 = " & " '" & "" & "'"

                    kins += ",J200104 = " & " '" & "" & "'"

                    kins += ",J200105 = " & " '" & "" & "'"

                    kins += ",J200106 = " & " '" & "" & "'"

                    kins += ",J200107 = " & " '" & "" & "'"

                    kins += ",J200201 = " & " '" & "" & "'"

                    kins += ",J200202 = " & " '" & "" & "'"

                    kins += ",J200203 = " & " '" & "" & "'"

                    kins += ",J200204 = " & " '" & "" & "'"

                    kins += ",J200205 = " & " '" & "" & "'"

                    kins += ",J200206 = " & " '" & "" & "'"

                    kins += ",J200207 = " & " '" & "" & "'"

                    kins += ",J200301 = " & " '" & "" & "'"

                    kins += ",J200302 = " & " '" & "" & "'"

                    kins += ",J200303 = " & " '" & "" & "'"

                    kins += ",J200304 = " & " '" & "" & "'"

                    kins += ",J200305 = " & " '" & "" & "'"

                    kins += ",J200306 = " & " '" & "" & "'"

                    kins += ",J200307 = " & " '" & "" & "'"

                    kins += ",J200401 = " & " '" & "" & "'"

                    kins += ",J200402 = " & " '" & "" & "'"

                    kins += ",J200403 = " & " '" & "" & "'"

                    kins += ",J200404 = " & " '" & "" & "'"

                    kins += ",J200405 = " & " '" & "" & "'"

                    kins += ",J200406 = " & " '" & "" & "'"

                    kins += ",J200407 = " & " '" & "" & "'"

                    ' The J2040xx group is blanked the same way as the text groups above.
                    kins += ",J204001 = " & " '" & "" & "'"

                    kins += ",J204002 = " & " '" & "" & "'"

                    kins += ",J204003 = " & " '" & "" & "'"

                    kins += ",J204004 = " & " '" & "" & "'"

                    kins += ",J204005 = " & " '" & "" & "'"

                    kins += ",J204006 = " & " '" & "" & "'"

                    kins += ",J204007 = " & " '" & "" & "'"

                    ' The J2041xx group is set to an unquoted 0, unlike the quoted groups before
                    ' it.
                    kins += ",J204101 = " & " " & 0

                    kins += ",J204102 = " & " " & 0

                    kins += ",J204103 = " & " " & 0

                    kins += ",J204104 = " & " " & 0

                    kins += ",J204105 = " & " " & 0

                    kins += ",J204106 = " & " " & 0

                    kins += ",J204107 = " & " " & 0

                    ' The J2042xx group is carried over from the read row, so those values stay as
                    ' they were.
                    kins += ",J204201 = " & " " & odrData("tb1_J204201")

                    kins += ",J204202 = " & " " & odrData("tb1_J204202")

                    kins += ",J204203 = " & " " & odrData("tb1_J204203")

                    kins += ",J204204 = " & " " & odrData("tb1_J204204")

                    kins += ",J204205 = " & " " & odrData("tb1_J204205")

                    kins += ",J204206 = " & " " & odrData("tb1_J204206")

                    kins += ",J204207 = " & " " & odrData("tb1_J204207")

                    ' The J2044xx group is zeroed like J2041xx.
                    kins += ",J204401 = " & " " & 0

                    kins += ",J204402 = " & " " & 0

                    kins += ",J204403 = " & " " & 0

                    kins += ",J204404 = " & " " & 0

                    kins += ",J204405 = " & " " & 0

                    kins += ",J204406 = " & " " & 0

                    kins += ",J204407 = " & " " & 0

                    ' The J2045xx group is zeroed as well.
                    kins += ",J204501 = " & " " & 0

                    kins += ",J204502 = " & " " & 0

                    kins += ",J204503 = " & " " & 0

                    kins += ",J204504 = " & " " & 0

                    kins += ",J204505 = " & " " & 0

                    kins += ",J204506 = " & " " & 0

                    kins += ",J204507 = " & " " & 0

                    ' The J2047xx and J2048xx groups are copied back unchanged, like J2042xx.
                    kins += ",J204701 = " & " " & odrData("tb1_J204701")

                    kins += ",J204702 = " & " " & odrData("tb1_J204702")

                    kins += ",J204703 = " & " " & odrData("tb1_J204703")

                    kins += ",J204704 = " & " " & odrData("tb1_J204704")

                    kins += ",J204705 = " & " " & odrData("tb1_J204705")

                    kins += ",J204706 = " & " " & odrData("tb1_J204706")

                    kins += ",J204707 = " & " " & odrData("tb1_J204707")

                    kins += ",J204801 = " & " " & odrData("tb1_J204801")

                    kins += ",J204802 = " & " " & odrData("tb1_J204802")

                    kins += ",J204803 = " & " " & odrData("tb1_J204803")

                    kins += ",J204804 = " & " " & odrData("tb1_J204804")

                    kins += ",J204805 = " & " " & odrData("tb1_J204805")

                    kins += ",J204806 = " & " " & odrData("tb1_J204806")

                    kins += ",J204807 = " & " " & odrData("tb1_J204807")

                    ' Using PKSEQ from the same row ties each statement to exactly the record that
                    ' was read; the semicolon ends the statement.
                    kins += " where PKSEQ = " & odrData("tb1_PKSEQ") & ";"
                    ' Updates run one by one with no transaction opened here. If a later statement
                    ' fails, rows already processed keep their new values.
                    db.ExecuteSql(kins)
                Loop
            End If
            ' Reached only after every matched row has been updated.
            J06032更22 = True
        Catch ex As Exception
            ' Rethrows with the function name prefixed to the message and keeps the original
            ' exception as the inner exception.
            Throw New Exception("J06032更22 " & ex.Message, ex)
        Finally
            ' Disposing in Finally releases the reader on both success and failure. The Nothing
            ' check covers a failure that happens before ExecuteSql2 assigned it.
            If odrData IsNot Nothing Then
                odrData.Dispose()
            End If
        End Try
    End Function

End Class
