' Rolls up GETUF04 figures for one year and one tcd so that, month by month, the row whose hcd is
' gikbn1 holds the totals of every row whose hcd maps to gikbn1 through NEWHCD in 保険者マスタ. 合_GF合04
' first calls cm.Data_Insert once per month from gskbn1 to gskbn2. It then runs one grouped SELECT
' that sums 100 columns per month and turns each result row into an UPDATE of the target row. The
' SELECT and the UPDATEs run between BeginTransaction and CommitTransaction on db, and the class
' fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gikbn1, gskbn1 and gskbn2 must be set before the call.
Partial Public Class ClsSummGpig

    ''' <summary>
    ''' '合_GF合04
    ''' </summary>
    Public Function 合_GF合04() As Boolean
        ' Declared before the Try so the Finally block can dispose it even when the SELECT or an
        ' UPDATE throws; it stays Nothing if ExecuteSql2 fails.
        Dim reader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Set only on the commit path, and every failure path throws, so the function returns True
        ' or raises and never returns False.
        Dim success As Boolean = False

        Dim Wsql As String
        Dim Stmt As String
        Dim WStr As String
        Dim UpStr As String
        ' These copies are the month cursor for the insert loop, so gskbn1 and gskbn2 themselves
        ' stay untouched for the WHERE clause built after the loop.
        Dim d_fromym As String = gskbn1
        Dim d_toym As String = gskbn2

        ' Do ... Loop Until tests at the bottom, so Data_Insert runs for the starting month even
        ' if it already lies after d_toym. This loop sits outside the Try, so a failure here is
        ' not wrapped and triggers no rollback.
        Do
            'GETUF04:Insert
            cm.Data_Insert("GETUF04", gﾈﾝﾄﾞ, d_fromym, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString, gikbn1.ToString, gdiv.ToString)
            ' DateAdd parses the string, adds one month and the Date is stored back into the
            ' String, so the Loop Until test compares the two values as strings, not as dates.
            d_fromym = DateAdd("m", 1, d_fromym)
        Loop Until d_fromym > d_toym

        'Wsql:WHERE句
        Wsql = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The month range is inclusive at both ends because BETWEEN is used, matching the insert
        ' loop, which also covers gskbn1 through gskbn2.
        Wsql += " and tb1.tuki between '" & gskbn1 & "' and '" & gskbn2 & "' and "
        ' A correlated subquery picks rows whose insurer maps to gikbn1 through NEWHCD. If the
        ' target row itself maps to gikbn1, its own current values are part of the sum it
        ' receives.
        Wsql += " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString
        ' Grouping by nendo, tuki and tcd, with nendo and tcd already fixed, yields at most one
        ' summed row per month in the range.
        Wsql += " group by nendo, tuki, tcd;"

        'SELECT文
        Stmt = "select "
        ' The SELECT list and the UPDATE list below must name the same 100 columns: 324–377 (54),
        ' 450–467 (18), 516–539 (24) and 566–569 (4). Each UPDATE reads its value back by the
        ' alias tb1_ plus the column name, so a column added here without a matching UPDATE line
        ' is never written.
        Stmt += " NENDO"
        Stmt += ",TUKI"
        Stmt += ",TCD"
        Stmt += ",sum(G0F324) as tb1_G0F324"
        Stmt += ",sum(G0F325) as tb1_G0F325"
        Stmt += ",sum(G0F326) as tb1_G0F326"
        Stmt += ",sum(G0F327) as tb1_G0F327"
        Stmt += ",sum(G0F328) as tb1_G0F328"
        Stmt += ",sum(G0F329) as tb1_G0F329"
        Stmt += ",sum(G0F330) as tb1_G0F330"
        Stmt += ",sum(G0F331) as tb1_G0F331"
        Stmt += ",sum(G0F332) as tb1_G0F332"
        Stmt += ",sum(G0F333) as tb1_G0F333"
        Stmt += ",sum(G0F334) as tb1_G0F334"
        Stmt += ",sum(G0F335) as tb1_G0F335"
        Stmt += ",sum(G0F336) as tb1_G0F336"
        Stmt += ",sum(G0F337) as tb1_G0F337"
        Stmt += ",sum(G0F338) as tb1_G0F338"
        Stmt += ",sum(G0F339) as tb1_G0F339"
        Stmt += ",sum(G0F340) as tb1_G0F340"
        Stmt += ",sum(G0F341) as tb1_G0F341"
        Stmt += ",sum(G0F342) as tb1_G0F342"
        Stmt += ",sum(G0F343) as tb1_G0F343"
        Stmt += ",sum(G0F344) as tb1_G0F344"
        Stmt += ",sum(G0F345) as tb1_G0F345"
        Stmt += ",sum(G0F346) as tb1_G0F346"
        Stmt += ",sum(G0F347) as tb1_G0F347"
        Stmt += ",sum(G0F348) as tb1_G0F348"
        Stmt += ",sum(G0F349) as tb1_G0F349"
        Stmt += ",sum(G0F350) as tb1_G0F350"
        Stmt += ",sum(G0F351) as tb1_G0F351"
        Stmt += ",sum(G0F352) as tb1_G0F352"
        Stmt += ",sum(G0F353) as tb1_G0F353"
        Stmt += ",sum(G0F354) as tb1_G0F354"
        Stmt += ",sum(G0F355) as tb1_G0F355"
        Stmt += ",sum(G0F356) as tb1_G0F356"
        Stmt += ",sum(G0F357) as tb1_G0F357"
        Stmt += ",sum(G0F358) as tb1_G0F358"
        Stmt += ",sum(G0F359) as tb1_G0F359"
        Stmt += ",sum(G0F360) as tb1_G0F360"
        Stmt += ",sum(G0F361) as tb1_G0F361"
        Stmt += ",sum(G0F362) as tb1_G0F362"
        Stmt += ",sum(G0F363) as tb1_G0F363"
        Stmt += ",sum(G0F364) as tb1_G0F364"
        Stmt += ",sum(G0F365) as tb1_G0F365"
        Stmt += ",sum(G0F366) as tb1_G0F366"
        Stmt += ",sum(G0F367) as tb1_G0F367"
        Stmt += ",sum(G0F368) as tb1_G0F368"
        Stmt += ",sum(G0F369) as tb1_G0F369"
        Stmt += ",sum(G0F370) as tb1_G0F370"
        Stmt += ",sum(G0F371) as tb1_G0F371"
        Stmt += ",sum(G0F372) as tb1_G0F372"
        Stmt += ",sum(G0F373) as tb1_G0F373"
        Stmt += ",sum(G0F374) as tb1_G0F374"
        Stmt += ",sum(G0F375) as tb1_G0F375"
        Stmt += ",sum(G0F376) as tb1_G0F376"
        Stmt += ",sum(G0F377) as tb1_G0F377"
        Stmt += ",sum(G0F450) as tb1_G0F450"
        Stmt += ",sum(G0F451) as tb1_G0F451"
        Stmt += ",sum(G0F452) as tb1_G0F452"
        Stmt += ",sum(G0F453) as tb1_G0F453"
        Stmt += ",sum(G0F454) as tb1_G0F454"
        Stmt += ",sum(G0F455) as tb1_G0F455"
        Stmt += ",sum(G0F456) as tb1_G0F456"
        Stmt += ",sum(G0F457) as tb1_G0F457"
        Stmt += ",sum(G0F458) as tb1_G0F458"
        Stmt += ",sum(G0F459) as tb1_G0F459"
        Stmt += ",sum(G0F460) as tb1_G0F460"
        Stmt += ",sum(G0F461) as tb1_G0F461"
        Stmt += ",sum(G0F462) as tb1_G0F462"
        Stmt += ",sum(G0F463) as tb1_G0F463"
        Stmt += ",sum(G0F464) as tb1_G0F464"
        Stmt += ",sum(G0F465) as tb1_G0F465"
        Stmt += ",sum(G0F466) as tb1_G0F466"
        Stmt += ",sum(G0F467) as tb1_G0F467"
        Stmt += ",sum(G0F516) as tb1_G0F516"
        Stmt += ",sum(G0F517) as tb1_G0F517"
        Stmt += ",sum(G0F518) as tb1_G0F518"
        Stmt += ",sum(G0F519) as tb1_G0F519"
        Stmt += ",sum(G0F520) as tb1_G0F520"
        Stmt += ",sum(G0F521) as tb1_G0F521"
        Stmt += ",sum(G0F522) as tb1_G0F522"
        Stmt += ",sum(G0F523) as tb1_G0F523"
        Stmt += ",sum(G0F524) as tb1_G0F524"
        Stmt += ",sum(G0F525) as tb1_G0F525"
        Stmt += ",sum(G0F526) as tb1_G0F526"
        Stmt += ",sum(G0F527) as tb1_G0F527"
        Stmt += ",sum(G0F528) as tb1_G0F528"
        Stmt += ",sum(G0F529) as tb1_G0F529"
        Stmt += ",sum(G0F530) as tb1_G0F530"
        Stmt += ",sum(G0F531) as tb1_G0F531"
        Stmt += ",sum(G0F532) as tb1_G0F532"
        Stmt += ",sum(G0F533) as tb1_G0F533"
        Stmt += ",sum(G0F534) as tb1_G0F534"
        Stmt += ",sum(G0F535) as tb1_G0F535"
        Stmt += ",sum(G0F536) as tb1_G0F536"
        Stmt += ",sum(G0F537) as tb1_G0F537"
        Stmt += ",sum(G0F538) as tb1_G0F538"
        Stmt += ",sum(G0F539) as tb1_G0F539"
        Stmt += ",sum(G0F566) as tb1_G0F566"
        Stmt += ",sum(G0F567) as tb1_G0F567"
        Stmt += ",sum(G0F568) as tb1_G0F568"
        Stmt += ",sum(G0F569) as tb1_G0F569"
        ' The alias tb1 is what the correlated subquery in Wsql refers to as tb1.TCD and tb1.HCD.
        Stmt += " from GETUF04 as tb1"
        ' Wsql ends with a semicolon, so nothing may be appended to Stmt after this line.
        Stmt += Wsql

        Try
            ' The transaction opens before the SELECT, so the read and every UPDATE fall within
            ' the one CommitTransaction below.
            db.BeginTransaction()

            'sql実行
            reader = Me.db.ExecuteSql2(Stmt, -1)
            ' With no matching rows, no UPDATE runs, yet the transaction is still committed and
            ' True is returned.
            If reader.HasRows() Then
                ' Each row read is one month of totals, and it is written back before the next row
                ' is read.
                Do While reader.Read()
                    'WHERE句
                    WStr = " where nendo = '" & reader("nendo") & "'" & " and tuki =  " & "'" & reader("tuki") & "'"
                    ' tcd is placed without quotes and nendo and tuki inside quotes, as in Wsql.
                    ' hcd is set to gikbn1, so the totals land on the row of the mapped-to code
                    ' and not on the rows summed into it.
                    WStr += " and tcd = " & reader("tcd") & " and hcd = " & gikbn1.ToString
                    'UPDATE文
                    UpStr = "update GETUF04 set "
                    ' The SET list starts with a space and no comma. Every later line starts with
                    ' a comma, so reordering must keep this first entry comma-free.
                    UpStr += " G0F324 = " & reader("tb1_G0F324")
                    UpStr += ",G0F325 = " & reader("tb1_G0F325")
                    UpStr += ",G0F326 = " & reader("tb1_G0F326")
                    UpStr += ",G0F327 = " & reader("tb1_G0F327")
                    UpStr += ",G0F328 = " & reader("tb1_G0F328")
                    UpStr += ",G0F329 = " & reader("tb1_G0F329")
                    UpStr += ",G0F330 = " & reader("tb1_G0F330")
                    UpStr += ",G0F331 = " & reader("tb1_G0F331")
                    UpStr += ",G0F332 = " & reader("tb1_G0F332")
                    UpStr += ",G0F333 = " & reader("tb1_G0F333")
                    UpStr += ",G0F334 = " & reader("tb1_G0F334")
                    UpStr += ",G0F335 = " & reader("tb1_G0F335")
                    UpStr += ",G0F336 = " & reader("tb1_G0F336")
                    UpStr += ",G0F337 = " & reader("tb1_G0F337")
                    UpStr += ",G0F338 = " & reader("tb1_G0F338")
                    UpStr += ",G0F339 = " & reader("tb1_G0F339")
                    UpStr += ",G0F340 = " & reader("tb1_G0F340")
                    UpStr += ",G0F341 = " & reader("tb1_G0F341")
                    UpStr += ",G0F342 = " & reader("tb1_G0F342")
                    UpStr += ",G0F343 = " & reader("tb1_G0F343")
                    UpStr += ",G0F344 = " & reader("tb1_G0F344")
                    UpStr += ",G0F345 = " & reader("tb1_G0F345")
                    UpStr += ",G0F346 = " & reader("tb1_G0F346")
                    UpStr += ",G0F347 = " & reader("tb1_G0F347")
                    UpStr += ",G0F348 = " & reader("tb1_G0F348")
                    UpStr += ",G0F349 = " & reader("tb1_G0F349")
                    UpStr += ",G0F350 = " & reader("tb1_G0F350")
                    UpStr += ",G0F351 = " & reader("tb1_G0F351")
                    UpStr += ",G0F352 = " & reader("tb1_G0F352")
                    UpStr += ",G0F353 = " & reader("tb1_G0F353")
                    UpStr += ",G0F354 = " & reader("tb1_G0F354")
                    UpStr += ",G0F355 = " & reader("tb1_G0F355")
                    UpStr += ",G0F356 = " & reader("tb1_G0F356")
                    UpStr += ",G0F357 = " & reader("tb1_G0F357")
                    UpStr += ",G0F358 = " & reader("tb1_G0F358")
                    UpStr += ",G0F359 = " & reader("tb1_G0F359")
                    UpStr += ",G0F360 = " & reader("tb1_G0F360")
                    UpStr += ",G0F361 = " & reader("tb1_G0F361")
                    UpStr += ",G0F362 = " & reader("tb1_G0F362")
                    UpStr += ",G0F363 = " & reader("tb1_G0F363")
                    UpStr += ",G0F364 = " & reader("tb1_G0F364")
                    UpStr += ",G0F365 = " & reader("tb1_G0F365")
                    UpStr += ",G0F366 = " & reader("tb1_G0F366")
                    UpStr += ",G0F367 = " & reader("tb1_G0F367")
                    UpStr += ",G0F368 = " & reader("tb1_G0F368")
                    UpStr += ",G0F369 = " & reader("tb1_G0F369")
                    UpStr += ",G0F370 = " & reader("tb1_G0F370")
                    UpStr += ",G0F371 = " & reader("tb1_G0F371")
                    UpStr += ",G0F372 = " & reader("tb1_G0F372")
                    UpStr += ",G0F373 = " & reader("tb1_G0F373")
                    UpStr += ",G0F374 = " & reader("tb1_G0F374")
                    UpStr += ",G0F375 = " & reader("tb1_G0F375")
                    UpStr += ",G0F376 = " & reader("tb1_G0F376")
                    UpStr += ",G0F377 = " & reader("tb1_G0F377")
                    UpStr += ",G0F450 = " & reader("tb1_G0F450")
                    UpStr += ",G0F451 = " & reader("tb1_G0F451")
                    UpStr += ",G0F452 = " & reader("tb1_G0F452")
                    UpStr += ",G0F453 = " & reader("tb1_G0F453")
                    UpStr += ",G0F454 = " & reader("tb1_G0F454")
                    UpStr += ",G0F455 = " & reader("tb1_G0F455")
                    UpStr += ",G0F456 = " & reader("tb1_G0F456")
                    UpStr += ",G0F457 = " & reader("tb1_G0F457")
                    UpStr += ",G0F458 = " & reader("tb1_G0F458")
                    UpStr += ",G0F459 = " & reader("tb1_G0F459")
                    UpStr += ",G0F460 = " & reader("tb1_G0F460")
                    UpStr += ",G0F461 = " & reader("tb1_G0F461")
                    UpStr += ",G0F462 = " & reader("tb1_G0F462")
                    UpStr += ",G0F463 = " & reader("tb1_G0F463")
                    UpStr += ",G0F464 = " & reader("tb1_G0F464")
                    UpStr += ",G0F465 = " & reader("tb1_G0F465")
                    UpStr += ",G0F466 = " & reader("tb1_G0F466")
                    UpStr += ",G0F467 = " & reader("tb1_G0F467")
                    UpStr += ",G0F516 = " & reader("tb1_G0F516")
                    UpStr += ",G0F517 = " & reader("tb1_G0F517")
                    UpStr += ",G0F518 = " & reader("tb1_G0F518")
                    UpStr += ",G0F519 = " & reader("tb1_G0F519")
                    UpStr += ",G0F520 = " & reader("tb1_G0F520")
                    UpStr += ",G0F521 = " & reader("tb1_G0F521")
                    UpStr += ",G0F522 = " & reader("tb1_G0F522")
                    UpStr += ",G0F523 = " & reader("tb1_G0F523")
                    UpStr += ",G0F524 = " & reader("tb1_G0F524")
                    UpStr += ",G0F525 = " & reader("tb1_G0F525")
                    UpStr += ",G0F526 = " & reader("tb1_G0F526")
                    UpStr += ",G0F527 = " & reader("tb1_G0F527")
                    UpStr += ",G0F528 = " & reader("tb1_G0F528")
                    UpStr += ",G0F529 = " & reader("tb1_G0F529")
                    UpStr += ",G0F530 = " & reader("tb1_G0F530")
                    UpStr += ",G0F531 = " & reader("tb1_G0F531")
                    UpStr += ",G0F532 = " & reader("tb1_G0F532")
                    UpStr += ",G0F533 = " & reader("tb1_G0F533")
                    UpStr += ",G0F534 = " & reader("tb1_G0F534")
                    UpStr += ",G0F535 = " & reader("tb1_G0F535")
                    UpStr += ",G0F536 = " & reader("tb1_G0F536")
                    UpStr += ",G0F537 = " & reader("tb1_G0F537")
                    UpStr += ",G0F538 = " & reader("tb1_G0F538")
                    UpStr += ",G0F539 = " & reader("tb1_G0F539")
                    UpStr += ",G0F566 = " & reader("tb1_G0F566")
                    UpStr += ",G0F567 = " & reader("tb1_G0F567")
                    UpStr += ",G0F568 = " & reader("tb1_G0F568")
                    UpStr += ",G0F569 = " & reader("tb1_G0F569")
                    ' WStr is appended last so the WHERE clause follows the full SET list.
                    UpStr += WStr

                    ' Each month's totals go out as a separate UPDATE while the reader is still
                    ' open on the grouped result.
                    db.ExecuteSql(UpStr, -1)
                Loop 'Do While reader.Read()
            End If

            ' Reached only after every row has been written, so the month updates are committed
            ' together.
            db.CommitTransaction() '○コミット
            success = True
            ' Returning inside the Try still runs the Finally block, so the reader is disposed
            ' before the caller sees True.
            Return success

        Catch ex As Exception
            ' The rollback depends on ConFlg. When it is False, the error is still rethrown but no
            ' rollback is issued here.
            If ConFlg Then
                db.RollbackTransaction() '■ロールバック

            End If
            ' The message is prefixed with the method name, and the original exception is kept as
            ' InnerException, so callers can tell which roll-up failed and still reach the root
            ' error.
            Throw New Exception("合_GF合04 " & ex.Message, ex)
        Finally
            ' The null check covers failures before ExecuteSql2 returned, when reader was never
            ' assigned.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
    End Function

End Class
