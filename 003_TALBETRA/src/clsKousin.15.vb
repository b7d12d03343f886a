' Recomputes six total columns of JISY07011 from their nine sub-columns each, for the rows of the
' year, TCD and HCD held in the class-level values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. One
' SELECT picks the rows with DIV 07 and HCD in 300 to 887. A reader walks them and sends one
' UPDATE per row, keyed by PKSEQ, through db.ExecuteSql while the reader is still open. Those
' globals must be set before the call, since the WHERE clause is built from them directly.
Imports System.Data.Odbc

Partial Public Class ClsKousin

''' <summary>
''' gikbn1 picks the row filter: 0 keeps only the single HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps
''' every HCD whose 保険者マスタ entry for the same TCD has SEL = 1. Any other value satisfies neither
''' branch of the OR, so no rows are read and the function returns True with nothing changed.
''' </summary>
Public Function J060112Z更51(ByVal gikbn1 As Integer) As Boolean

    Dim rs As OdbcDataReader = Nothing
    ' Stays False until every selected row has been updated; a failure throws instead of returning
    ' False, so callers see False only through the exception path.
    J060112Z更51 = False

    Dim sql As String
    ' The column list is concatenated piece by piece and each column is aliased with a tb1_
    ' prefix; the reader below looks values up by these aliases, so renaming one here means
    ' changing the matching rs("...") lookup.
    sql = "select "
    sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
    sql = sql & ",tb1.NENDO as tb1_NENDO"
    sql = sql & ",tb1.TUKI as tb1_TUKI"
    sql = sql & ",tb1.TCD as tb1_TCD"
    sql = sql & ",tb1.HCD as tb1_HCD"
    sql = sql & ",tb1.DIV as tb1_DIV"
    sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
    sql = sql & ",tb1.J200101 as tb1_J200101"
    sql = sql & ",tb1.J200102 as tb1_J200102"
    sql = sql & ",tb1.J200103 as tb1_J200103"
    sql = sql & ",tb1.J200104 as tb1_J200104"
    sql = sql & ",tb1.J200105 as tb1_J200105"
    sql = sql & ",tb1.J200106 as tb1_J200106"
    sql = sql & ",tb1.J200107 as tb1_J200107"
    sql = sql & ",tb1.J200108 as tb1_J200108"
    sql = sql & ",tb1.J200109 as tb1_J200109"
    sql = sql & ",tb1.J200201 as tb1_J200201"
    sql = sql & ",tb1.J200202 as tb1_J200202"
    sql = sql & ",tb1.J200203 as tb1_J200203"
    sql = sql & ",tb1.J200204 as tb1_J200204"
    sql = sql & ",tb1.J200205 as tb1_J200205"
    sql = sql & ",tb1.J200206 as tb1_J200206"
    sql = sql & ",tb1.J200207 as tb1_J200207"
    sql = sql & ",tb1.J200208 as tb1_J200208"
    sql = sql & ",tb1.J200209 as tb1_J200209"
    sql = sql & ",tb1.J200301 as tb1_J200301"
    sql = sql & ",tb1.J200302 as tb1_J200302"
    sql = sql & ",tb1.J200303 as tb1_J200303"
    sql = sql & ",tb1.J200304 as tb1_J200304"
    sql = sql & ",tb1.J200305 as tb1_J200305"
    sql = sql & ",tb1.J200306 as tb1_J200306"
    sql = sql & ",tb1.J200307 as tb1_J200307"
    sql = sql & ",tb1.J200308 as tb1_J200308"
    sql = sql & ",tb1.J200309 as tb1_J200309"
    sql = sql & ",tb1.J200401 as tb1_J200401"
    sql = sql & ",tb1.J200402 as tb1_J200402"
    sql = sql & ",tb1.J200403 as tb1_J200403"
    sql = sql & ",tb1.J200404 as tb1_J200404"
    sql = sql & ",tb1.J200405 as tb1_J200405"
    sql = sql & ",tb1.J200406 as tb1_J200406"
    sql = sql & ",tb1.J200407 as tb1_J200407"
    sql = sql & ",tb1.J200408 as tb1_J200408"
    sql = sql & ",tb1.J200409 as tb1_J200409"
    sql = sql & ",tb1.J204001 as tb1_J204001"
    sql = sql & ",tb1.J204002 as tb1_J204002"
    sql = sql & ",tb1.J204003 as tb1_J204003"
    sql = sql & ",tb1.J204004 as tb1_J204004"
    sql = sql & ",tb1.J204005 as tb1_J204005"
    sql = sql & ",tb1.J204006 as tb1_J204006"
    sql = sql & ",tb1.J204007 as tb1_J204007"
    sql = sql & ",tb1.J204008 as tb1_J204008"
    sql = sql & ",tb1.J204009 as tb1_J204009"
    sql = sql & ",tb1.J204101 as tb1_J204101"
    sql = sql & ",tb1.J204102 as tb1_J204102"
    sql = sql & ",tb1.J204103 as tb1_J204103"
    sql = sql & ",tb1.J204104 as tb1_J204104"
    sql = sql & ",tb1.J204105 as tb1_J204105"
    sql = sql & ",tb1.J204106 as tb1_J204106"
    sql = sql & ",tb1.J204107 as tb1_J204107"
    sql = sql & ",tb1.J204108 as tb1_J204108"
    sql = sql & ",tb1.J204109 as tb1_J204109"
    sql = sql & ",tb1.J204401 as tb1_J204401"
    sql = sql & ",tb1.J204402 as tb1_J204402"
    sql = sql & ",tb1.J204403 as tb1_J204403"
    sql = sql & ",tb1.J204404 as tb1_J204404"
    sql = sql & ",tb1.J204405 as tb1_J204405"
    sql = sql & ",tb1.J204406 as tb1_J204406"
    sql = sql & ",tb1.J204407 as tb1_J204407"
    sql = sql & ",tb1.J204408 as tb1_J204408"
    sql = sql & ",tb1.J204409 as tb1_J204409"
    sql = sql & ",tb1.J204501 as tb1_J204501"
    sql = sql & ",tb1.J204502 as tb1_J204502"
    sql = sql & ",tb1.J204503 as tb1_J204503"
    sql = sql & ",tb1.J204504 as tb1_J204504"
    sql = sql & ",tb1.J204505 as tb1_J204505"
    sql = sql & ",tb1.J204506 as tb1_J204506"
    sql = sql & ",tb1.J204507 as tb1_J204507"
    sql = sql & ",tb1.J204508 as tb1_J204508"
    sql = sql & ",tb1.J204509 as tb1_J204509"
    sql = sql & ",tb1.J2201 as tb1_J2201"
    sql = sql & ",tb1.J2205 as tb1_J2205"
    sql = sql & ",tb1.J234101 as tb1_J234101"
    sql = sql & ",tb1.J234102 as tb1_J234102"
    sql = sql & ",tb1.J234103 as tb1_J234103"
    sql = sql & ",tb1.J234104 as tb1_J234104"
    sql = sql & ",tb1.J234105 as tb1_J234105"
    sql = sql & ",tb1.J234106 as tb1_J234106"
    sql = sql & ",tb1.J234107 as tb1_J234107"
    sql = sql & ",tb1.J234108 as tb1_J234108"
    sql = sql & ",tb1.J234109 as tb1_J234109"
    sql = sql & ",tb1.J234501 as tb1_J234501"
    sql = sql & ",tb1.J234502 as tb1_J234502"
    sql = sql & ",tb1.J234503 as tb1_J234503"
    sql = sql & ",tb1.J234504 as tb1_J234504"
    sql = sql & ",tb1.J234505 as tb1_J234505"
    sql = sql & ",tb1.J234506 as tb1_J234506"
    sql = sql & ",tb1.J234507 as tb1_J234507"
    sql = sql & ",tb1.J234508 as tb1_J234508"
    sql = sql & ",tb1.J234509 as tb1_J234509"
    sql = sql & ",tb1.J2501 as tb1_J2501"
    sql = sql & ",tb1.J2505 as tb1_J2505"
    sql = sql & ",tb1.J264101 as tb1_J264101"
    sql = sql & ",tb1.J264102 as tb1_J264102"
    sql = sql & ",tb1.J264103 as tb1_J264103"
    sql = sql & ",tb1.J264104 as tb1_J264104"
    sql = sql & ",tb1.J264105 as tb1_J264105"
    sql = sql & ",tb1.J264106 as tb1_J264106"
    sql = sql & ",tb1.J264107 as tb1_J264107"
    sql = sql & ",tb1.J264108 as tb1_J264108"
    sql = sql & ",tb1.J264109 as tb1_J264109"
    sql = sql & ",tb1.J264501 as tb1_J264501"
    sql = sql & ",tb1.J264502 as tb1_J264502"
    sql = sql & ",tb1.J264503 as tb1_J264503"
    sql = sql & ",tb1.J264504 as tb1_J264504"
    sql = sql & ",tb1.J264505 as tb1_J264505"
    sql = sql & ",tb1.J264506 as tb1_J264506"
    sql = sql & ",tb1.J264507 as tb1_J264507"
    sql = sql & ",tb1.J264508 as tb1_J264508"
    sql = sql & ",tb1.J264509 as tb1_J264509"
    sql = sql & ",tb1.J2801 as tb1_J2801"
    sql = sql & ",tb1.J2805 as tb1_J2805"
    sql = sql & " from JISY07011 as tb1"
    ' gikbn1 appears as a literal on both sides of the OR, so the database evaluates 0 = 0 or 1 =
    ' 1 to switch branches. The subquery must return at most one SEL for each TCD and HCD pair.
    ' The HCD range and DIV = 07 apply on top of either branch.
    sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & "  and  tb1.HCD between 300 and 887 " & " and  tb1.DIV = 07 "

    Try
        ' The reader returned here stays open for the whole loop, and it is released only in the
        ' Finally block.
        rs = db.ExecuteSql2(sql)

        Dim sqlup As String

        If rs.HasRows Then
            ' Read returning False ends the loop; the HasRows check only skips the loop when the
            ' SELECT matched nothing.
            Do Until rs.Read = False

                Dim ﾈﾝﾄﾞ As Date = rs("tb1_NENDO")

                ' Each value is converted to Decimal on assignment, so a NULL in any of these 54
                ' columns raises an exception. That exception aborts the remaining rows and is
                ' rewrapped below.
                Dim J204101 As Decimal = rs("tb1_J204101")
                Dim J204102 As Decimal = rs("tb1_J204102")
                Dim J204103 As Decimal = rs("tb1_J204103")
                Dim J204104 As Decimal = rs("tb1_J204104")
                Dim J204105 As Decimal = rs("tb1_J204105")
                Dim J204106 As Decimal = rs("tb1_J204106")
                Dim J204107 As Decimal = rs("tb1_J204107")
                Dim J204108 As Decimal = rs("tb1_J204108")
                Dim J204109 As Decimal = rs("tb1_J204109")
                Dim J204501 As Decimal = rs("tb1_J204501")
                Dim J204502 As Decimal = rs("tb1_J204502")
                Dim J204503 As Decimal = rs("tb1_J204503")
                Dim J204504 As Decimal = rs("tb1_J204504")
                Dim J204505 As Decimal = rs("tb1_J204505")
                Dim J204506 As Decimal = rs("tb1_J204506")
                Dim J204507 As Decimal = rs("tb1_J204507")
                Dim J204508 As Decimal = rs("tb1_J204508")
                Dim J204509 As Decimal = rs("tb1_J204509")
                Dim J234101 As Decimal = rs("tb1_J234101")
                Dim J234102 As Decimal = rs("tb1_J234102")
                Dim J234103 As Decimal = rs("tb1_J234103")
                Dim J234104 As Decimal = rs("tb1_J234104")
                Dim J234105 As Decimal = rs("tb1_J234105")
                Dim J234106 As Decimal = rs("tb1_J234106")
                Dim J234107 As Decimal = rs("tb1_J234107")
                Dim J234108 As Decimal = rs("tb1_J234108")
                Dim J234109 As Decimal = rs("tb1_J234109")
                Dim J234501 As Decimal = rs("tb1_J234501")
                Dim J234502 As Decimal = rs("tb1_J234502")
                Dim J234503 As Decimal = rs("tb1_J234503")
                Dim J234504 As Decimal = rs("tb1_J234504")
                Dim J234505 As Decimal = rs("tb1_J234505")
                Dim J234506 As Decimal = rs("tb1_J234506")
                Dim J234507 As Decimal = rs("tb1_J234507")
                Dim J234508 As Decimal = rs("tb1_J234508")
                Dim J234509 As Decimal = rs("tb1_J234509")
                Dim J264101 As Decimal = rs("tb1_J264101")
                Dim J264102 As Decimal = rs("tb1_J264102")
                Dim J264103 As Decimal = rs("tb1_J264103")
                Dim J264104 As Decimal = rs("tb1_J264104")
                Dim J264105 As Decimal = rs("tb1_J264105")
                Dim J264106 As Decimal = rs("tb1_J264106")
                Dim J264107 As Decimal = rs("tb1_J264107")
                Dim J264108 As Decimal = rs("tb1_J264108")
                Dim J264109 As Decimal = rs("tb1_J264109")
                Dim J264501 As Decimal = rs("tb1_J264501")
                Dim J264502 As Decimal = rs("tb1_J264502")
                Dim J264503 As Decimal = rs("tb1_J264503")
                Dim J264504 As Decimal = rs("tb1_J264504")
                Dim J264505 As Decimal = rs("tb1_J264505")
                Dim J264506 As Decimal = rs("tb1_J264506")
                Dim J264507 As Decimal = rs("tb1_J264507")
                Dim J264508 As Decimal = rs("tb1_J264508")
                Dim J264509 As Decimal = rs("tb1_J264509")

                sqlup = "UPDATE JISY07011 SET "

                ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read, so
                ' the row's identifying columns stay as they were; only the six totals actually
                ' change.
                sqlup += " NENDO =  '" & rs("tb1_NENDO") & "'"
                sqlup += ",TCD =  " & rs("tb1_TCD")
                sqlup += ",HCD =  " & rs("tb1_HCD")
                sqlup += ",DIV =  " & rs("tb1_DIV")
                ' Single quotes in CHKKEY are doubled so that a quote inside the value cannot end
                ' the SQL string literal early.
                sqlup += ",CHKKEY =  '" & rs("tb1_CHKKEY").ToString.Replace("'", "''") & "'"
                ' Because + binds tighter than & in Visual Basic, the nine Decimals are summed
                ' first and only the total is appended as text. For example, sub-columns holding 1
                ' through 9 produce ",J2201 =  45". The same pattern pairs J2205 with J2045xx,
                ' J2501 and J2505 with J2341xx and J2345xx, and J2801 and J2805 with J2641xx and
                ' J2645xx.
                sqlup += ",J2201 =  " & J204101 + J204102 + J204103 + J204104 + J204105 + J204106 + J204107 + J204108 + J204109
                sqlup += ",J2205 =  " & J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509
                sqlup += ",J2501 =  " & J234101 + J234102 + J234103 + J234104 + J234105 + J234106 + J234107 + J234108 + J234109
                sqlup += ",J2505 =  " & J234501 + J234502 + J234503 + J234504 + J234505 + J234506 + J234507 + J234508 + J234509
                sqlup += ",J2801 =  " & J264101 + J264102 + J264103 + J264104 + J264105 + J264106 + J264107 + J264108 + J264109
                sqlup += ",J2805 =  " & J264501 + J264502 + J264503 + J264504 + J264505 + J264506 + J264507 + J264508 + J264509
                ' PKSEQ comes from the same reader row, so each UPDATE touches exactly the row
                ' whose sub-columns were summed.
                sqlup += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"
                ' Each row is updated as soon as it is read. If a later row fails, the updates
                ' already sent are not undone by this method.
                db.ExecuteSql(sqlup)

            Loop
        End If

        ' Reached only after the loop has finished, including when no rows matched.
        J060112Z更51 = True
    Catch ex As Exception
        ' The method name is prefixed to the message and the original exception is kept as
        ' InnerException, so callers can tell which of the ClsKousin update routines failed.
        Throw New Exception("J060112Z更51 " & ex.Message, ex)
    Finally
        ' The reader is null only if ExecuteSql2 itself threw; otherwise it is disposed on both
        ' the success path and the error path.
        If rs IsNot Nothing Then
            rs.Dispose()
        End If
    End Try
End Function

End Class
