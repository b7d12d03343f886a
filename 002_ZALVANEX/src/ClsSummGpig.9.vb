' Builds monthly totals in GETUC05 for one year (gﾈﾝﾄﾞ), one tcd (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) and one target
' code (gikbn1). First, cm.Data_Insert is called once for each month from gskbn1 through gskbn2.
' Then a grouped query sums a fixed list of G0C columns over every GETUC05 row in that month range
' whose HCD maps to gikbn1 through NEWHCD in 保険者マスタ. Each resulting (nendo, tuki, tcd) group is
' written back by an update onto the row whose hcd equals gikbn1. The read and all the updates run
' inside one transaction on db, which is committed only after the last group is written.
Imports System.IO.Compression
Imports System.Data.Odbc

Partial Public Class ClsSummGpig

    ''' <summary>
    ''' Returns True once every group is updated and committed. Any failure inside the Try is
    ''' rethrown, so a caller never receives False. The shared fields gﾈﾝﾄﾞ, gskbn1, gskbn2,
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gikbn1, gdiv and ConFlg are read as they stand when the call starts.
    ''' </summary>
    Public Function 合_GC合05() As Boolean
        ' Declared outside the Try so the Finally block can test it. It stays Nothing if the query
        ' throws before returning a reader.
        Dim readODBC As OdbcDataReader = Nothing

        Dim blnReturn As Boolean = False

        Dim strSql As String
        Dim strColumnSQL As String

        Dim strWhere2 As String

        Dim updateSql As String

        ' Month cursor for the insert loop. It starts at gskbn1 and moves forward one month per
        ' pass.
        Dim tuki As String
        Dim tuki_T As String

        tuki = gskbn1
        tuki_T = gskbn2

        ' Do...Loop Until tests after the body, so Data_Insert runs at least once, for gskbn1,
        ' even when gskbn1 already sorts after gskbn2. This loop sits outside the Try, so an
        ' exception from Data_Insert propagates unwrapped and without a rollback.
        Do
            '合計テーブル作成
            cm.Data_Insert("GETUC05", gﾈﾝﾄﾞ, tuki, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString, gikbn1.ToString, gdiv.ToString)
            ' DateAdd returns a Date, which is converted back to text when stored in tuki. The
            ' Until test compares that text with gskbn2 as strings, not as dates, so the stopping
            ' point follows the text order of the two values.
            tuki = DateAdd("m", 1, tuki)
        Loop Until tuki > tuki_T

        ' Filter for the aggregate query: the same year and tcd as the inserts, the same month
        ' range, and only rows whose HCD is mapped to gikbn1. Values are spliced in as literals,
        ' with nendo and tuki quoted and tcd and NEWHCD compared unquoted.
        strWhere2 = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' between is inclusive at both ends, so the months gskbn1 and gskbn2 are both summed. The
        ' trailing "and" joins this range to the subquery condition on the next line.
        strWhere2 += " and tb1.tuki between '" & gskbn1 & "' and '" & gskbn2 & "' and "
        ' Correlated scalar lookup per source row. A (TCD, HCD) pair with no master row yields
        ' NULL, the comparison is then not true, and that row is left out of every sum.
        strWhere2 += " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString
        ' Year and tcd are fixed by the filter, so the grouping yields one result row per month
        ' that has matching data. The semicolon ends the statement, so nothing can follow
        ' strWhere2.
        strWhere2 += " group by nendo, tuki, tcd;"

        '合計テーブルの集計用クエリー書込み
        strSql = "select "
        ' The group key columns come first and keep their plain names, so the update loop can read
        ' them back as nendo, tuki and tcd.
        strSql += " NENDO"
        strSql += ",TUKI"
        strSql += ",TCD"

        ' The aggregate list is built separately and appended after the key columns. Each entry
        ' starts with a comma because it follows TCD.
        strColumnSQL = ""

        ' Each sum is aliased tb1_ plus the column name, and the update loop reads it back by
        ' exactly that alias. Adding a column here therefore needs a matching assignment below.
        strColumnSQL += ",sum(G0C510) as tb1_G0C510"
        strColumnSQL += ",sum(G0C511) as tb1_G0C511"
        strColumnSQL += ",sum(G0C512) as tb1_G0C512"
        strColumnSQL += ",sum(G0C513) as tb1_G0C513"
        strColumnSQL += ",sum(G0C514) as tb1_G0C514"
        strColumnSQL += ",sum(G0C515) as tb1_G0C515"
        strColumnSQL += ",sum(G0C516) as tb1_G0C516"
        strColumnSQL += ",sum(G0C517) as tb1_G0C517"
        strColumnSQL += ",sum(G0C518) as tb1_G0C518"
        strColumnSQL += ",sum(G0C519) as tb1_G0C519"
        strColumnSQL += ",sum(G0C520) as tb1_G0C520"
        strColumnSQL += ",sum(G0C521) as tb1_G0C521"
        strColumnSQL += ",sum(G0C522) as tb1_G0C522"
        strColumnSQL += ",sum(G0C523) as tb1_G0C523"
        strColumnSQL += ",sum(G0C524) as tb1_G0C524"
        strColumnSQL += ",sum(G0C525) as tb1_G0C525"
        strColumnSQL += ",sum(G0C526) as tb1_G0C526"
        strColumnSQL += ",sum(G0C527) as tb1_G0C527"
        strColumnSQL += ",sum(G0C528) as tb1_G0C528"
        strColumnSQL += ",sum(G0C529) as tb1_G0C529"
        strColumnSQL += ",sum(G0C530) as tb1_G0C530"
        strColumnSQL += ",sum(G0C531) as tb1_G0C531"
        strColumnSQL += ",sum(G0C532) as tb1_G0C532"
        strColumnSQL += ",sum(G0C533) as tb1_G0C533"
        strColumnSQL += ",sum(G0C534) as tb1_G0C534"
        strColumnSQL += ",sum(G0C535) as tb1_G0C535"
        strColumnSQL += ",sum(G0C536) as tb1_G0C536"
        strColumnSQL += ",sum(G0C537) as tb1_G0C537"
        strColumnSQL += ",sum(G0C538) as tb1_G0C538"
        strColumnSQL += ",sum(G0C539) as tb1_G0C539"
        strColumnSQL += ",sum(G0C540) as tb1_G0C540"
        strColumnSQL += ",sum(G0C541) as tb1_G0C541"
        strColumnSQL += ",sum(G0C542) as tb1_G0C542"
        strColumnSQL += ",sum(G0C543) as tb1_G0C543"
        strColumnSQL += ",sum(G0C544) as tb1_G0C544"
        strColumnSQL += ",sum(G0C545) as tb1_G0C545"
        strColumnSQL += ",sum(G0C546) as tb1_G0C546"
        strColumnSQL += ",sum(G0C547) as tb1_G0C547"
        strColumnSQL += ",sum(G0C548) as tb1_G0C548"
        strColumnSQL += ",sum(G0C549) as tb1_G0C549"
        strColumnSQL += ",sum(G0C550) as tb1_G0C550"
        strColumnSQL += ",sum(G0C551) as tb1_G0C551"
        strColumnSQL += ",sum(G0C552) as tb1_G0C552"
        strColumnSQL += ",sum(G0C553) as tb1_G0C553"
        strColumnSQL += ",sum(G0C554) as tb1_G0C554"
        strColumnSQL += ",sum(G0C555) as tb1_G0C555"
        strColumnSQL += ",sum(G0C556) as tb1_G0C556"
        strColumnSQL += ",sum(G0C557) as tb1_G0C557"
        strColumnSQL += ",sum(G0C558) as tb1_G0C558"
        strColumnSQL += ",sum(G0C559) as tb1_G0C559"
        strColumnSQL += ",sum(G0C560) as tb1_G0C560"
        strColumnSQL += ",sum(G0C561) as tb1_G0C561"
        strColumnSQL += ",sum(G0C562) as tb1_G0C562"
        strColumnSQL += ",sum(G0C563) as tb1_G0C563"
        strColumnSQL += ",sum(G0C564) as tb1_G0C564"
        strColumnSQL += ",sum(G0C565) as tb1_G0C565"
        strColumnSQL += ",sum(G0C566) as tb1_G0C566"
        strColumnSQL += ",sum(G0C567) as tb1_G0C567"
        strColumnSQL += ",sum(G0C568) as tb1_G0C568"
        strColumnSQL += ",sum(G0C569) as tb1_G0C569"
        strColumnSQL += ",sum(G0C570) as tb1_G0C570"
        strColumnSQL += ",sum(G0C571) as tb1_G0C571"
        strColumnSQL += ",sum(G0C572) as tb1_G0C572"
        strColumnSQL += ",sum(G0C573) as tb1_G0C573"
        strColumnSQL += ",sum(G0C574) as tb1_G0C574"
        strColumnSQL += ",sum(G0C575) as tb1_G0C575"
        strColumnSQL += ",sum(G0C576) as tb1_G0C576"
        strColumnSQL += ",sum(G0C577) as tb1_G0C577"
        strColumnSQL += ",sum(G0C578) as tb1_G0C578"
        strColumnSQL += ",sum(G0C579) as tb1_G0C579"
        ' The list jumps from G0C580 to G0C597. Columns G0C581 through G0C596 are neither summed
        ' nor updated, so they keep whatever the target row already holds.
        strColumnSQL += ",sum(G0C580) as tb1_G0C580"
        strColumnSQL += ",sum(G0C597) as tb1_G0C597"
        strColumnSQL += ",sum(G0C598) as tb1_G0C598"
        strColumnSQL += ",sum(G0C599) as tb1_G0C599"
        strColumnSQL += ",sum(G0C600) as tb1_G0C600"
        strColumnSQL += ",sum(G0C601) as tb1_G0C601"
        strColumnSQL += ",sum(G0C602) as tb1_G0C602"
        strColumnSQL += ",sum(G0C603) as tb1_G0C603"
        strColumnSQL += ",sum(G0C604) as tb1_G0C604"
        strColumnSQL += ",sum(G0C605) as tb1_G0C605"
        strColumnSQL += ",sum(G0C606) as tb1_G0C606"
        strColumnSQL += ",sum(G0C607) as tb1_G0C607"
        strColumnSQL += ",sum(G0C608) as tb1_G0C608"
        strColumnSQL += ",sum(G0C609) as tb1_G0C609"
        strColumnSQL += ",sum(G0C610) as tb1_G0C610"
        strColumnSQL += ",sum(G0C611) as tb1_G0C611"
        strColumnSQL += ",sum(G0C612) as tb1_G0C612"
        strColumnSQL += ",sum(G0C613) as tb1_G0C613"
        strColumnSQL += ",sum(G0C614) as tb1_G0C614"
        strColumnSQL += ",sum(G0C615) as tb1_G0C615"
        strColumnSQL += ",sum(G0C616) as tb1_G0C616"
        strColumnSQL += ",sum(G0C617) as tb1_G0C617"
        strColumnSQL += ",sum(G0C618) as tb1_G0C618"
        strColumnSQL += ",sum(G0C619) as tb1_G0C619"
        strColumnSQL += ",sum(G0C620) as tb1_G0C620"
        strColumnSQL += ",sum(G0C621) as tb1_G0C621"
        strColumnSQL += ",sum(G0C622) as tb1_G0C622"
        strColumnSQL += ",sum(G0C623) as tb1_G0C623"
        strColumnSQL += ",sum(G0C624) as tb1_G0C624"
        strColumnSQL += ",sum(G0C625) as tb1_G0C625"
        strColumnSQL += ",sum(G0C626) as tb1_G0C626"
        strColumnSQL += ",sum(G0C627) as tb1_G0C627"
        strColumnSQL += ",sum(G0C628) as tb1_G0C628"
        strColumnSQL += ",sum(G0C629) as tb1_G0C629"
        strColumnSQL += ",sum(G0C630) as tb1_G0C630"
        strColumnSQL += ",sum(G0C631) as tb1_G0C631"

        strSql += strColumnSQL

        ' tb1 is the alias that both the where clause and the correlated subquery refer to.
        strSql += " from GETUC05 as tb1"
        strSql += strWhere2
        Try

            ' The transaction opens before the select, so the read and every update are committed
            ' or rolled back together.
            Call db.BeginTransaction()
            readODBC = db.ExecuteSql2(strSql, -1)

            ' When no rows match, no update is issued, but the transaction is still committed and
            ' True is returned.
            If readODBC.HasRows = True Then

                Do While readODBC.Read() = True

                    Dim wrhereSql As String
                    ' Builds the target row key: the group's nendo and tuki quoted as text, tcd
                    ' unquoted, and hcd fixed to gikbn1. If no such row exists, the update simply
                    ' changes zero rows and raises no error.
                    wrhereSql = " where nendo = '" & readODBC("nendo") & "'"
                    wrhereSql += " and tuki =  " & "'" & readODBC("tuki") & "'"
                    ' The clause begins with a space so it can be appended directly after the last
                    ' assignment.
                    wrhereSql += " and tcd = " & readODBC("tcd") & " and hcd = " & gikbn1.ToString

                    '合計テーブルの更新作成
                    updateSql = "update GETUC05 set "

                    ' Each sum is spliced in as text. A sum that comes back NULL, which happens
                    ' when every value in that column is NULL, leaves nothing after the equals
                    ' sign, so such empty assignments are filled with NULL before the where clause.
                    updateSql += " G0C510 = " & readODBC("tb1_G0C510")
                    ' Every later assignment starts with a comma. The order follows the aggregate
                    ' list, including the same gap between G0C580 and G0C597.
                    updateSql += ",G0C511 = " & readODBC("tb1_G0C511")
                    updateSql += ",G0C512 = " & readODBC("tb1_G0C512")
                    updateSql += ",G0C513 = " & readODBC("tb1_G0C513")
                    updateSql += ",G0C514 = " & readODBC("tb1_G0C514")
                    updateSql += ",G0C515 = " & readODBC("tb1_G0C515")
                    updateSql += ",G0C516 = " & readODBC("tb1_G0C516")
                    updateSql += ",G0C517 = " & readODBC("tb1_G0C517")
                    updateSql += ",G0C518 = " & readODBC("tb1_G0C518")
                    updateSql += ",G0C519 = " & readODBC("tb1_G0C519")
                    updateSql += ",G0C520 = " & readODBC("tb1_G0C520")
                    updateSql += ",G0C521 = " & readODBC("tb1_G0C521")
                    updateSql += ",G0C522 = " & readODBC("tb1_G0C522")
                    updateSql += ",G0C523 = " & readODBC("tb1_G0C523")
                    updateSql += ",G0C524 = " & readODBC("tb1_G0C524")
                    updateSql += ",G0C525 = " & readODBC("tb1_G0C525")
                    updateSql += ",G0C526 = " & readODBC("tb1_G0C526")
                    updateSql += ",G0C527 = " & readODBC("tb1_G0C527")
                    updateSql += ",G0C528 = " & readODBC("tb1_G0C528")
                    updateSql += ",G0C529 = " & readODBC("tb1_G0C529")
                    updateSql += ",G0C530 = " & readODBC("tb1_G0C530")
                    updateSql += ",G0C531 = " & readODBC("tb1_G0C531")
                    updateSql += ",G0C532 = " & readODBC("tb1_G0C532")
                    updateSql += ",G0C533 = " & readODBC("tb1_G0C533")
                    updateSql += ",G0C534 = " & readODBC("tb1_G0C534")
                    updateSql += ",G0C535 = " & readODBC("tb1_G0C535")
                    updateSql += ",G0C536 = " & readODBC("tb1_G0C536")
                    updateSql += ",G0C537 = " & readODBC("tb1_G0C537")
                    updateSql += ",G0C538 = " & readODBC("tb1_G0C538")
                    updateSql += ",G0C539 = " & readODBC("tb1_G0C539")
                    updateSql += ",G0C540 = " & readODBC("tb1_G0C540")
                    updateSql += ",G0C541 = " & readODBC("tb1_G0C541")
                    updateSql += ",G0C542 = " & readODBC("tb1_G0C542")
                    updateSql += ",G0C543 = " & readODBC("tb1_G0C543")
                    updateSql += ",G0C544 = " & readODBC("tb1_G0C544")
                    updateSql += ",G0C545 = " & readODBC("tb1_G0C545")
                    updateSql += ",G0C546 = " & readODBC("tb1_G0C546")
                    updateSql += ",G0C547 = " & readODBC("tb1_G0C547")
                    updateSql += ",G0C548 = " & readODBC("tb1_G0C548")
                    updateSql += ",G0C549 = " & readODBC("tb1_G0C549")
                    updateSql += ",G0C550 = " & readODBC("tb1_G0C550")
                    updateSql += ",G0C551 = " & readODBC("tb1_G0C551")
                    updateSql += ",G0C552 = " & readODBC("tb1_G0C552")
                    updateSql += ",G0C553 = " & readODBC("tb1_G0C553")
                    updateSql += ",G0C554 = " & readODBC("tb1_G0C554")
                    updateSql += ",G0C555 = " & readODBC("tb1_G0C555")
                    updateSql += ",G0C556 = " & readODBC("tb1_G0C556")
                    updateSql += ",G0C557 = " & readODBC("tb1_G0C557")
                    updateSql += ",G0C558 = " & readODBC("tb1_G0C558")
                    updateSql += ",G0C559 = " & readODBC("tb1_G0C559")
                    updateSql += ",G0C560 = " & readODBC("tb1_G0C560")
                    updateSql += ",G0C561 = " & readODBC("tb1_G0C561")
                    updateSql += ",G0C562 = " & readODBC("tb1_G0C562")
                    updateSql += ",G0C563 = " & readODBC("tb1_G0C563")
                    updateSql += ",G0C564 = " & readODBC("tb1_G0C564")
                    updateSql += ",G0C565 = " & readODBC("tb1_G0C565")
                    updateSql += ",G0C566 = " & readODBC("tb1_G0C566")
                    updateSql += ",G0C567 = " & readODBC("tb1_G0C567")
                    updateSql += ",G0C568 = " & readODBC("tb1_G0C568")
                    updateSql += ",G0C569 = " & readODBC("tb1_G0C569")
                    updateSql += ",G0C570 = " & readODBC("tb1_G0C570")
                    updateSql += ",G0C571 = " & readODBC("tb1_G0C571")
                    updateSql += ",G0C572 = " & readODBC("tb1_G0C572")
                    updateSql += ",G0C573 = " & readODBC("tb1_G0C573")
                    updateSql += ",G0C574 = " & readODBC("tb1_G0C574")
                    updateSql += ",G0C575 = " & readODBC("tb1_G0C575")
                    updateSql += ",G0C576 = " & readODBC("tb1_G0C576")
                    updateSql += ",G0C577 = " & readODBC("tb1_G0C577")
                    updateSql += ",G0C578 = " & readODBC("tb1_G0C578")
                    updateSql += ",G0C579 = " & readODBC("tb1_G0C579")
                    updateSql += ",G0C580 = " & readODBC("tb1_G0C580")
                    updateSql += ",G0C597 = " & readODBC("tb1_G0C597")
                    updateSql += ",G0C598 = " & readODBC("tb1_G0C598")
                    updateSql += ",G0C599 = " & readODBC("tb1_G0C599")
                    updateSql += ",G0C600 = " & readODBC("tb1_G0C600")
                    updateSql += ",G0C601 = " & readODBC("tb1_G0C601")
                    updateSql += ",G0C602 = " & readODBC("tb1_G0C602")
                    updateSql += ",G0C603 = " & readODBC("tb1_G0C603")
                    updateSql += ",G0C604 = " & readODBC("tb1_G0C604")
                    updateSql += ",G0C605 = " & readODBC("tb1_G0C605")
                    updateSql += ",G0C606 = " & readODBC("tb1_G0C606")
                    updateSql += ",G0C607 = " & readODBC("tb1_G0C607")
                    updateSql += ",G0C608 = " & readODBC("tb1_G0C608")
                    updateSql += ",G0C609 = " & readODBC("tb1_G0C609")
                    updateSql += ",G0C610 = " & readODBC("tb1_G0C610")
                    updateSql += ",G0C611 = " & readODBC("tb1_G0C611")
                    updateSql += ",G0C612 = " & readODBC("tb1_G0C612")
                    updateSql += ",G0C613 = " & readODBC("tb1_G0C613")
                    updateSql += ",G0C614 = " & readODBC("tb1_G0C614")
                    updateSql += ",G0C615 = " & readODBC("tb1_G0C615")
                    updateSql += ",G0C616 = " & readODBC("tb1_G0C616")
                    updateSql += ",G0C617 = " & readODBC("tb1_G0C617")
                    updateSql += ",G0C618 = " & readODBC("tb1_G0C618")
                    updateSql += ",G0C619 = " & readODBC("tb1_G0C619")
                    updateSql += ",G0C620 = " & readODBC("tb1_G0C620")
                    updateSql += ",G0C621 = " & readODBC("tb1_G0C621")
                    updateSql += ",G0C622 = " & readODBC("tb1_G0C622")
                    updateSql += ",G0C623 = " & readODBC("tb1_G0C623")
                    updateSql += ",G0C624 = " & readODBC("tb1_G0C624")
                    updateSql += ",G0C625 = " & readODBC("tb1_G0C625")
                    updateSql += ",G0C626 = " & readODBC("tb1_G0C626")
                    updateSql += ",G0C627 = " & readODBC("tb1_G0C627")
                    updateSql += ",G0C628 = " & readODBC("tb1_G0C628")
                    updateSql += ",G0C629 = " & readODBC("tb1_G0C629")
                    updateSql += ",G0C630 = " & readODBC("tb1_G0C630")
                    updateSql += ",G0C631 = " & readODBC("tb1_G0C631")

                    ' Worked example: a NULL tb1_G0C631 leaves the text ending in "G0C631 = ".
                    ' Appending a comma gives "G0C631 = ,", Replace turns it into "G0C631 =
                    ' NULL,", and TrimEnd removes the comma added here. A non-null last value such
                    ' as "G0C631 = 12" only gains and then loses that comma. Empty assignments
                    ' earlier in the list already have the next comma after them and are filled
                    ' the same way.
                    updateSql = (updateSql & ",").Replace(" = ,", " = NULL,").TrimEnd(","c)
                    ' The where clause is added only after the NULL fill, so the Replace never
                    ' touches it.
                    updateSql += wrhereSql

                    ' Each group issues its own update inside the open transaction. A failure here
                    ' leaves the loop and goes to the Catch, so none of this call's updates are
                    ' committed.
                    Call db.ExecuteSql(updateSql, -1)

                Loop

            End If

            ' One commit after all groups, so this call never commits only part of the months.
            Call db.CommitTransaction()

            ' Set only after the commit returns without throwing.
            blnReturn = True

        Catch ex As Exception
            ' Rollback is called only when ConFlg is True. Either way, the original exception is
            ' wrapped as the inner exception of a new one whose message is prefixed with the
            ' method name.
            If ConFlg = True Then
                Call db.RollbackTransaction()
            End If
            Throw New Exception("合_GC合05 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is disposed after the commit or
            ' rollback has already been issued.
            If readODBC IsNot Nothing Then
                readODBC.Dispose()
            End If
        End Try

        Return blnReturn

    End Function

End Class
