' Recomputes one summary row of GETUC05 from the GETUC05 rows that share its nendo, tuki and tcd.
' The row is keyed by the current values of gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv,
' which are read rather than passed in, so they must be set before GC0集05 is called. The method
' first checks whether the target row exists and inserts a zero-filled one if it does not. It then
' sums each of the 106 G0C columns over the source rows chosen by an hcd range and the g_add flag
' in 報告マスタ, and writes those sums back with an update. Every statement is built as text and run
' through db: ExecuteSql2 returns an OdbcDataReader, and ExecuteSql runs the insert and the update
' with its result unused.
Imports System.Data.Odbc

Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True when all steps finish, and otherwise throws. ret only becomes True at the end
    ''' of the Try block, and the Catch always rethrows, so a caller never receives False.
    ''' </summary>
    Public Function GC0集05() As Boolean

        ' Holds whichever reader is current, first the existence check and then the aggregate. The
        ' Finally block disposes only the reader still held here, which is why the first reader is
        ' disposed by hand before the variable is reused.
        Dim dr As OdbcDataReader = Nothing
        ' Stays False unless the Try block runs to the end.
        Dim ret As Boolean = False

        'チェックキー作成
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") _
                 & gﾈﾝｹﾞﾂ.ToString("yyyyMM") _
                 & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                 & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") _
                 & gdiv.ToString("d2")

        'WHERE句の設定
        Dim where01 As String = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "'" & " and tb1.tuki =  " & "'" & gﾈﾝｹﾞﾂ & "'" & " and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' where01 matches the target row on nendo, tuki, tcd and hcd only. gdiv is not part of the
        ' match, so a row with any div for the same four values counts as existing. The same
        ' clause, with the tb1. alias stripped, also chooses which rows the final update changes.
        where01 = where01 & " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        '集計先データ
        '①該当する年月度がテーブル上に存在するか検索
        Dim getsql1 As String = "select tcd from GETUC05 as tb1"
        ' Only whether any row comes back matters here; the selected tcd value is never read.
        getsql1 &= where01

        '②ない場合はレコード追加
        Dim addsql2 As String = "insert into GETUC05 ("
        ' Columns in this list pair up with the VALUES list below by position, so a column added
        ' or removed here must change there too. The same G0C set also appears in getsql3 and
        ' updsql4.
        addsql2 &= " nendo"
        addsql2 &= ",tuki"
        addsql2 &= ",tcd"
        addsql2 &= ",hcd"
        addsql2 &= ",div"
        addsql2 &= ",chkkey"
        addsql2 &= ",g0c510"
        addsql2 &= ",g0c511"
        addsql2 &= ",g0c512"
        addsql2 &= ",g0c513"
        addsql2 &= ",g0c514"
        addsql2 &= ",g0c515"
        addsql2 &= ",g0c516"
        addsql2 &= ",g0c517"
        addsql2 &= ",g0c518"
        addsql2 &= ",g0c519"
        addsql2 &= ",g0c520"
        addsql2 &= ",g0c521"
        addsql2 &= ",g0c522"
        addsql2 &= ",g0c523"
        addsql2 &= ",g0c524"
        addsql2 &= ",g0c525"
        addsql2 &= ",g0c526"

        addsql2 &= ",g0c527"
        addsql2 &= ",g0c528"
        addsql2 &= ",g0c529"
        addsql2 &= ",g0c530"
        addsql2 &= ",g0c531"
        addsql2 &= ",g0c532"
        addsql2 &= ",g0c533"
        addsql2 &= ",g0c534"
        addsql2 &= ",g0c535"
        addsql2 &= ",g0c536"
        addsql2 &= ",g0c537"
        addsql2 &= ",g0c538"
        addsql2 &= ",g0c539"

        addsql2 &= ",g0c540"
        addsql2 &= ",g0c541"
        addsql2 &= ",g0c542"
        addsql2 &= ",g0c543"
        addsql2 &= ",g0c544"
        addsql2 &= ",g0c545"
        addsql2 &= ",g0c546"
        addsql2 &= ",g0c547"
        addsql2 &= ",g0c548"
        addsql2 &= ",g0c549"
        addsql2 &= ",g0c550"
        addsql2 &= ",g0c551"
        addsql2 &= ",g0c552"

        addsql2 &= ",g0c553"
        addsql2 &= ",g0c554"
        addsql2 &= ",g0c555"
        addsql2 &= ",g0c556"
        addsql2 &= ",g0c557"
        addsql2 &= ",g0c558"
        addsql2 &= ",g0c559"
        addsql2 &= ",g0c560"
        addsql2 &= ",g0c561"
        addsql2 &= ",g0c562"
        addsql2 &= ",g0c563"
        addsql2 &= ",g0c564"
        addsql2 &= ",g0c565"

        addsql2 &= ",g0c566"
        addsql2 &= ",g0c567"
        addsql2 &= ",g0c568"
        addsql2 &= ",g0c569"
        addsql2 &= ",g0c570"
        addsql2 &= ",g0c571"
        addsql2 &= ",g0c572"
        addsql2 &= ",g0c573"
        addsql2 &= ",g0c574"
        addsql2 &= ",g0c575"
        addsql2 &= ",g0c576"
        addsql2 &= ",g0c577"
        addsql2 &= ",g0c578"

        addsql2 &= ",g0c579"
        addsql2 &= ",g0c580"

        ' The numbering jumps from G0C580 to G0C597 here. The values, sum and update lists below
        ' skip the same range, which keeps all four lists aligned at 106 G0C columns.
        addsql2 &= ",g0c597"
        addsql2 &= ",g0c598"
        addsql2 &= ",g0c599"
        addsql2 &= ",g0c600"
        addsql2 &= ",g0c601"
        addsql2 &= ",g0c602"
        addsql2 &= ",g0c603"
        addsql2 &= ",g0c604"
        addsql2 &= ",g0c605"
        addsql2 &= ",g0c606"
        addsql2 &= ",g0c607"
        addsql2 &= ",g0c608"
        addsql2 &= ",g0c609"

        addsql2 &= ",g0c610"
        addsql2 &= ",g0c611"
        addsql2 &= ",g0c612"
        addsql2 &= ",g0c613"
        addsql2 &= ",g0c614"
        addsql2 &= ",g0c615"
        addsql2 &= ",g0c616"
        addsql2 &= ",g0c617"
        addsql2 &= ",g0c618"
        addsql2 &= ",g0c619"
        addsql2 &= ",g0c620"
        addsql2 &= ",g0c621"
        addsql2 &= ",g0c622"

        addsql2 &= ",g0c623"
        addsql2 &= ",g0c624"
        addsql2 &= ",g0c625"
        addsql2 &= ",g0c626"
        addsql2 &= ",g0c627"
        addsql2 &= ",g0c628"
        addsql2 &= ",g0c629"
        addsql2 &= ",g0c630"
        addsql2 &= ",g0c631"

        ' sel, cdate and fdate are only written by this insert. The later update does not touch
        ' them, so they keep the values set when the row was first created.
        addsql2 &= ",sel"
        addsql2 &= ",cdate"
        addsql2 &= ",fdate"
        addsql2 &= ")"
        addsql2 &= " VALUES("

        ' nendo and tuki are quoted and built from gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ by VB's default Date-to-string
        ' conversion, the same form used in where01 and where04. This is unlike the explicit yyyy
        ' and yyyyMM formats used for chkkey. tcd, hcd and div go in as unquoted numbers.
        addsql2 &= " '" & gﾈﾝﾄﾞ & "'"
        addsql2 &= ",'" & gﾈﾝｹﾞﾂ & "'"
        addsql2 &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        addsql2 &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        addsql2 &= "," & gdiv.ToString
        ' chkkey joins fixed-width parts: four year digits, six year-month digits, then tcd padded
        ' to 2, hcd to 3 and div to 2. For example, tcd 7, hcd 5 and div 1 give the tail
        ' "0700501", for 17 characters in all while each number fits its width.
        addsql2 &= ",'" & gchkkey & "'"

        ' Every G0C column starts at 0, so the row exists with zero totals even if the aggregate
        ' later finds no source rows and the update is skipped.
        addsql2 &= ",0" '      G0C510
        addsql2 &= ",0" '      G0C511
        addsql2 &= ",0" '      G0C512
        addsql2 &= ",0" '      G0C513
        addsql2 &= ",0" '      G0C514
        addsql2 &= ",0" '      G0C515
        addsql2 &= ",0" '      G0C516
        addsql2 &= ",0" '      G0C517
        addsql2 &= ",0" '      G0C518
        addsql2 &= ",0" '      G0C519
        addsql2 &= ",0" '      G0C520
        addsql2 &= ",0" '      G0C521
        addsql2 &= ",0" '      G0C522
        addsql2 &= ",0" '      G0C523
        addsql2 &= ",0" '      G0C524
        addsql2 &= ",0" '      G0C525
        addsql2 &= ",0" '      G0C526
        addsql2 &= ",0" '      G0C527
        addsql2 &= ",0" '      G0C528
        addsql2 &= ",0" '      G0C529
        addsql2 &= ",0" '      G0C530
        addsql2 &= ",0" '      G0C531
        addsql2 &= ",0" '      G0C532
        addsql2 &= ",0" '      G0C533
        addsql2 &= ",0" '      G0C534
        addsql2 &= ",0" '      G0C535
        addsql2 &= ",0" '      G0C536
        addsql2 &= ",0" '      G0C537
        addsql2 &= ",0" '      G0C538
        addsql2 &= ",0" '      G0C539
        addsql2 &= ",0" '      G0C540
        addsql2 &= ",0" '      G0C541
        addsql2 &= ",0" '      G0C542
        addsql2 &= ",0" '      G0C543
        addsql2 &= ",0" '      G0C544
        addsql2 &= ",0" '      G0C545
        addsql2 &= ",0" '      G0C546
        addsql2 &= ",0" '      G0C547
        addsql2 &= ",0" '      G0C548
        addsql2 &= ",0" '      G0C549
        addsql2 &= ",0" '      G0C550
        addsql2 &= ",0" '      G0C551
        addsql2 &= ",0" '      G0C552
        addsql2 &= ",0" '      G0C553
        addsql2 &= ",0" '      G0C554
        addsql2 &= ",0" '      G0C555
        addsql2 &= ",0" '      G0C556
        addsql2 &= ",0" '      G0C557
        addsql2 &= ",0" '      G0C558
        addsql2 &= ",0" '      G0C559
        addsql2 &= ",0" '      G0C560
        addsql2 &= ",0" '      G0C561
        addsql2 &= ",0" '      G0C562
        addsql2 &= ",0" '      G0C563
        addsql2 &= ",0" '      G0C564
        addsql2 &= ",0" '      G0C565
        addsql2 &= ",0" '      G0C566
        addsql2 &= ",0" '      G0C567
        addsql2 &= ",0" '      G0C568
        addsql2 &= ",0" '      G0C569
        addsql2 &= ",0" '      G0C570
        addsql2 &= ",0" '      G0C571
        addsql2 &= ",0" '      G0C572
        addsql2 &= ",0" '      G0C573
        addsql2 &= ",0" '      G0C574
        addsql2 &= ",0" '      G0C575
        addsql2 &= ",0" '      G0C576
        addsql2 &= ",0" '      G0C577
        addsql2 &= ",0" '      G0C578
        addsql2 &= ",0" '      G0C579
        addsql2 &= ",0" '      G0C580
        addsql2 &= ",0" '      G0C597
        addsql2 &= ",0" '      G0C598
        addsql2 &= ",0" '      G0C599
        addsql2 &= ",0" '      G0C600
        addsql2 &= ",0" '      G0C601
        addsql2 &= ",0" '      G0C602
        addsql2 &= ",0" '      G0C603
        addsql2 &= ",0" '      G0C604
        addsql2 &= ",0" '      G0C605
        addsql2 &= ",0" '      G0C606
        addsql2 &= ",0" '      G0C607
        addsql2 &= ",0" '      G0C608
        addsql2 &= ",0" '      G0C609
        addsql2 &= ",0" '      G0C610
        addsql2 &= ",0" '      G0C611
        addsql2 &= ",0" '      G0C612
        addsql2 &= ",0" '      G0C613
        addsql2 &= ",0" '      G0C614
        addsql2 &= ",0" '      G0C615
        addsql2 &= ",0" '      G0C616
        addsql2 &= ",0" '      G0C617
        addsql2 &= ",0" '      G0C618
        addsql2 &= ",0" '      G0C619
        addsql2 &= ",0" '      G0C620
        addsql2 &= ",0" '      G0C621
        addsql2 &= ",0" '      G0C622
        addsql2 &= ",0" '      G0C623
        addsql2 &= ",0" '      G0C624
        addsql2 &= ",0" '      G0C625
        addsql2 &= ",0" '      G0C626
        addsql2 &= ",0" '      G0C627
        addsql2 &= ",0" '      G0C628
        addsql2 &= ",0" '      G0C629
        addsql2 &= ",0" '      G0C630
        addsql2 &= ",0" '      G0C631
        ' Zero goes into sel. Unlike the G0C columns, sel is never overwritten by the update.
        addsql2 &= ",0" '      SEL
        ' now() is evaluated by the database when the insert runs, giving cdate and fdate the
        ' database server's time.
        addsql2 &= ", now()"
        addsql2 &= ", now()"
        addsql2 &= ");"

        '③集計対象条件句の設定
        Dim where04 As String = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "'" & " and tb1.tuki =  " & "'" & gﾈﾝｹﾞﾂ & "'" & " and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The target hcd decides which source hcd values are summed. Case 0 takes 1 to 887, case
        ' 888 takes 300 to 887, and case 999 takes 1 to 299. None of these ranges includes 0, 888
        ' or 999, so those target rows are never added into their own totals. Any other value adds
        ' no hcd condition at all.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' For example, with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 the target row has hcd 0 and receives the sums of
            ' rows with hcd 1 through 887.
            Case 0
                '全体
                where04 = where04 & " and tb1.hcd between 1" & "   and 887 "
            Case 888
                where04 = where04 & " and tb1.hcd between 300" & " and 887 "
            ' For example, with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 the target row has hcd 999 and receives the
            ' sums of rows with hcd 1 through 299.
            Case 999
                where04 = where04 & " and tb1.hcd between 1" & "   and 299 "
        End Select

        '集計対象
        where04 &= " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"
        ' A source row is summed only when its (tcd, hcd) has g_add = 1 in 報告マスタ. If there is no
        ' master row, the subquery yields NULL, the comparison is not true, and the row is left
        ' out. Because the WHERE already fixes nendo, tuki and tcd, the GROUP BY yields at most
        ' one group, and it yields no row at all when nothing qualifies.
        where04 &= " group by nendo, tuki, tcd;"
        '④レコード更新
        Dim getsql3 As String = "select "
        ' Each sum gets a tb1_ alias, and updsql4 reads the values back by exactly these names.
        ' Renaming an alias here means changing the matching dr lookup below.
        getsql3 &= " sum(G0C510) as tb1_G0C510"
        getsql3 &= ",sum(G0C511) as tb1_G0C511"
        getsql3 &= ",sum(G0C512) as tb1_G0C512"
        getsql3 &= ",sum(G0C513) as tb1_G0C513"
        getsql3 &= ",sum(G0C514) as tb1_G0C514"
        getsql3 &= ",sum(G0C515) as tb1_G0C515"
        getsql3 &= ",sum(G0C516) as tb1_G0C516"
        getsql3 &= ",sum(G0C517) as tb1_G0C517"
        getsql3 &= ",sum(G0C518) as tb1_G0C518"
        getsql3 &= ",sum(G0C519) as tb1_G0C519"
        getsql3 &= ",sum(G0C520) as tb1_G0C520"
        getsql3 &= ",sum(G0C521) as tb1_G0C521"
        getsql3 &= ",sum(G0C522) as tb1_G0C522"
        getsql3 &= ",sum(G0C523) as tb1_G0C523"
        getsql3 &= ",sum(G0C524) as tb1_G0C524"
        getsql3 &= ",sum(G0C525) as tb1_G0C525"
        getsql3 &= ",sum(G0C526) as tb1_G0C526"

        getsql3 &= ",sum(G0C527) as tb1_G0C527"
        getsql3 &= ",sum(G0C528) as tb1_G0C528"
        getsql3 &= ",sum(G0C529) as tb1_G0C529"
        getsql3 &= ",sum(G0C530) as tb1_G0C530"
        getsql3 &= ",sum(G0C531) as tb1_G0C531"
        getsql3 &= ",sum(G0C532) as tb1_G0C532"
        getsql3 &= ",sum(G0C533) as tb1_G0C533"
        getsql3 &= ",sum(G0C534) as tb1_G0C534"
        getsql3 &= ",sum(G0C535) as tb1_G0C535"
        getsql3 &= ",sum(G0C536) as tb1_G0C536"
        getsql3 &= ",sum(G0C537) as tb1_G0C537"
        getsql3 &= ",sum(G0C538) as tb1_G0C538"
        getsql3 &= ",sum(G0C539) as tb1_G0C539"

        getsql3 &= ",sum(G0C540) as tb1_G0C540"
        getsql3 &= ",sum(G0C541) as tb1_G0C541"
        getsql3 &= ",sum(G0C542) as tb1_G0C542"
        getsql3 &= ",sum(G0C543) as tb1_G0C543"
        getsql3 &= ",sum(G0C544) as tb1_G0C544"
        getsql3 &= ",sum(G0C545) as tb1_G0C545"
        getsql3 &= ",sum(G0C546) as tb1_G0C546"
        getsql3 &= ",sum(G0C547) as tb1_G0C547"
        getsql3 &= ",sum(G0C548) as tb1_G0C548"
        getsql3 &= ",sum(G0C549) as tb1_G0C549"
        getsql3 &= ",sum(G0C550) as tb1_G0C550"
        getsql3 &= ",sum(G0C551) as tb1_G0C551"
        getsql3 &= ",sum(G0C552) as tb1_G0C552"

        getsql3 &= ",sum(G0C553) as tb1_G0C553"
        getsql3 &= ",sum(G0C554) as tb1_G0C554"
        getsql3 &= ",sum(G0C555) as tb1_G0C555"
        getsql3 &= ",sum(G0C556) as tb1_G0C556"
        getsql3 &= ",sum(G0C557) as tb1_G0C557"
        getsql3 &= ",sum(G0C558) as tb1_G0C558"
        getsql3 &= ",sum(G0C559) as tb1_G0C559"
        getsql3 &= ",sum(G0C560) as tb1_G0C560"
        getsql3 &= ",sum(G0C561) as tb1_G0C561"
        getsql3 &= ",sum(G0C562) as tb1_G0C562"
        getsql3 &= ",sum(G0C563) as tb1_G0C563"
        getsql3 &= ",sum(G0C564) as tb1_G0C564"
        getsql3 &= ",sum(G0C565) as tb1_G0C565"

        getsql3 &= ",sum(G0C566) as tb1_G0C566"
        getsql3 &= ",sum(G0C567) as tb1_G0C567"
        getsql3 &= ",sum(G0C568) as tb1_G0C568"
        getsql3 &= ",sum(G0C569) as tb1_G0C569"
        getsql3 &= ",sum(G0C570) as tb1_G0C570"
        getsql3 &= ",sum(G0C571) as tb1_G0C571"
        getsql3 &= ",sum(G0C572) as tb1_G0C572"
        getsql3 &= ",sum(G0C573) as tb1_G0C573"
        getsql3 &= ",sum(G0C574) as tb1_G0C574"
        getsql3 &= ",sum(G0C575) as tb1_G0C575"
        getsql3 &= ",sum(G0C576) as tb1_G0C576"
        getsql3 &= ",sum(G0C577) as tb1_G0C577"
        getsql3 &= ",sum(G0C578) as tb1_G0C578"

        getsql3 &= ",sum(G0C579) as tb1_G0C579"
        getsql3 &= ",sum(G0C580) as tb1_G0C580"
        ' This list also skips G0C581 through G0C596, matching the insert and update lists.
        getsql3 &= ",sum(G0C597) as tb1_G0C597"
        getsql3 &= ",sum(G0C598) as tb1_G0C598"
        getsql3 &= ",sum(G0C599) as tb1_G0C599"
        getsql3 &= ",sum(G0C600) as tb1_G0C600"
        getsql3 &= ",sum(G0C601) as tb1_G0C601"
        getsql3 &= ",sum(G0C602) as tb1_G0C602"
        getsql3 &= ",sum(G0C603) as tb1_G0C603"
        getsql3 &= ",sum(G0C604) as tb1_G0C604"
        getsql3 &= ",sum(G0C605) as tb1_G0C605"
        getsql3 &= ",sum(G0C606) as tb1_G0C606"
        getsql3 &= ",sum(G0C607) as tb1_G0C607"

        getsql3 &= ",sum(G0C608) as tb1_G0C608"
        getsql3 &= ",sum(G0C609) as tb1_G0C609"
        getsql3 &= ",sum(G0C610) as tb1_G0C610"
        getsql3 &= ",sum(G0C611) as tb1_G0C611"
        getsql3 &= ",sum(G0C612) as tb1_G0C612"
        getsql3 &= ",sum(G0C613) as tb1_G0C613"
        getsql3 &= ",sum(G0C614) as tb1_G0C614"
        getsql3 &= ",sum(G0C615) as tb1_G0C615"
        getsql3 &= ",sum(G0C616) as tb1_G0C616"
        getsql3 &= ",sum(G0C617) as tb1_G0C617"
        getsql3 &= ",sum(G0C618) as tb1_G0C618"
        getsql3 &= ",sum(G0C619) as tb1_G0C619"
        getsql3 &= ",sum(G0C620) as tb1_G0C620"

        getsql3 &= ",sum(G0C621) as tb1_G0C621"
        getsql3 &= ",sum(G0C622) as tb1_G0C622"
        getsql3 &= ",sum(G0C623) as tb1_G0C623"
        getsql3 &= ",sum(G0C624) as tb1_G0C624"
        getsql3 &= ",sum(G0C625) as tb1_G0C625"
        getsql3 &= ",sum(G0C626) as tb1_G0C626"
        getsql3 &= ",sum(G0C627) as tb1_G0C627"
        getsql3 &= ",sum(G0C628) as tb1_G0C628"
        getsql3 &= ",sum(G0C629) as tb1_G0C629"
        getsql3 &= ",sum(G0C630) as tb1_G0C630"
        getsql3 &= ",sum(G0C631) as tb1_G0C631"
        ' The sums read from GETUC05, the same table that holds the target row. Whether the target
        ' row itself is summed depends only on the hcd range chosen above.
        getsql3 &= " from GETUC05 as tb1"
        getsql3 &= where04

        Try
            ' The existence check must run before the insert so that a second call for the same
            ' key does not add a second target row.
            dr = db.ExecuteSql2(getsql1, -1)
            If (dr.HasRows = False) Then
                '②レコード追加
                db.ExecuteSql(addsql2, -1)
            End If
            ' Disposing here is required because dr is reassigned on the next line. Without it,
            ' the first reader would never be disposed, since the Finally block only sees the
            ' second reader.
            dr.Dispose()
            ' The aggregate runs after any insert, although the totals do not depend on that
            ' insert because the target row falls outside each summed hcd range.
            dr = db.ExecuteSql2(getsql3, -1)
            ' If no source row passes the filters, the grouped query returns no row and the update
            ' is skipped. The target then keeps whatever G0C values it already had, which are
            ' zeros when it was just inserted.
            If (dr.HasRows = True) Then
                ' Only the first row is read, and with the fixed nendo, tuki and tcd there is at
                ' most one.
                dr.Read()
                Dim updsql4 As String = "update GETUC05 set "
                ' Each sum is appended as text through VB's default string conversion of the
                ' reader value. Every column is assigned in full, so earlier totals are replaced,
                ' not accumulated.
                updsql4 = updsql4 & " G0C510 = " & dr("tb1_G0C510")
                updsql4 = updsql4 & ",G0C511 = " & dr("tb1_G0C511")
                updsql4 = updsql4 & ",G0C512 = " & dr("tb1_G0C512")
                updsql4 = updsql4 & ",G0C513 = " & dr("tb1_G0C513")
                updsql4 = updsql4 & ",G0C514 = " & dr("tb1_G0C514")
                updsql4 = updsql4 & ",G0C515 = " & dr("tb1_G0C515")
                updsql4 = updsql4 & ",G0C516 = " & dr("tb1_G0C516")
                updsql4 = updsql4 & ",G0C517 = " & dr("tb1_G0C517")
                updsql4 = updsql4 & ",G0C518 = " & dr("tb1_G0C518")
                updsql4 = updsql4 & ",G0C519 = " & dr("tb1_G0C519")
                updsql4 = updsql4 & ",G0C520 = " & dr("tb1_G0C520")
                updsql4 = updsql4 & ",G0C521 = " & dr("tb1_G0C521")
                updsql4 = updsql4 & ",G0C522 = " & dr("tb1_G0C522")
                updsql4 = updsql4 & ",G0C523 = " & dr("tb1_G0C523")
                updsql4 = updsql4 & ",G0C524 = " & dr("tb1_G0C524")
                updsql4 = updsql4 & ",G0C525 = " & dr("tb1_G0C525")
                updsql4 = updsql4 & ",G0C526 = " & dr("tb1_G0C526")

                updsql4 = updsql4 & ",G0C527 = " & dr("tb1_G0C527")
                updsql4 = updsql4 & ",G0C528 = " & dr("tb1_G0C528")
                updsql4 = updsql4 & ",G0C529 = " & dr("tb1_G0C529")
                updsql4 = updsql4 & ",G0C530 = " & dr("tb1_G0C530")
                updsql4 = updsql4 & ",G0C531 = " & dr("tb1_G0C531")
                updsql4 = updsql4 & ",G0C532 = " & dr("tb1_G0C532")
                updsql4 = updsql4 & ",G0C533 = " & dr("tb1_G0C533")
                updsql4 = updsql4 & ",G0C534 = " & dr("tb1_G0C534")
                updsql4 = updsql4 & ",G0C535 = " & dr("tb1_G0C535")
                updsql4 = updsql4 & ",G0C536 = " & dr("tb1_G0C536")
                updsql4 = updsql4 & ",G0C537 = " & dr("tb1_G0C537")
                updsql4 = updsql4 & ",G0C538 = " & dr("tb1_G0C538")
                updsql4 = updsql4 & ",G0C539 = " & dr("tb1_G0C539")

                updsql4 = updsql4 & ",G0C540 = " & dr("tb1_G0C540")
                updsql4 = updsql4 & ",G0C541 = " & dr("tb1_G0C541")
                updsql4 = updsql4 & ",G0C542 = " & dr("tb1_G0C542")
                updsql4 = updsql4 & ",G0C543 = " & dr("tb1_G0C543")
                updsql4 = updsql4 & ",G0C544 = " & dr("tb1_G0C544")
                updsql4 = updsql4 & ",G0C545 = " & dr("tb1_G0C545")
                updsql4 = updsql4 & ",G0C546 = " & dr("tb1_G0C546")
                updsql4 = updsql4 & ",G0C547 = " & dr("tb1_G0C547")
                updsql4 = updsql4 & ",G0C548 = " & dr("tb1_G0C548")
                updsql4 = updsql4 & ",G0C549 = " & dr("tb1_G0C549")
                updsql4 = updsql4 & ",G0C550 = " & dr("tb1_G0C550")
                updsql4 = updsql4 & ",G0C551 = " & dr("tb1_G0C551")
                updsql4 = updsql4 & ",G0C552 = " & dr("tb1_G0C552")

                updsql4 = updsql4 & ",G0C553 = " & dr("tb1_G0C553")
                updsql4 = updsql4 & ",G0C554 = " & dr("tb1_G0C554")
                updsql4 = updsql4 & ",G0C555 = " & dr("tb1_G0C555")
                updsql4 = updsql4 & ",G0C556 = " & dr("tb1_G0C556")
                updsql4 = updsql4 & ",G0C557 = " & dr("tb1_G0C557")
                updsql4 = updsql4 & ",G0C558 = " & dr("tb1_G0C558")
                updsql4 = updsql4 & ",G0C559 = " & dr("tb1_G0C559")
                updsql4 = updsql4 & ",G0C560 = " & dr("tb1_G0C560")
                updsql4 = updsql4 & ",G0C561 = " & dr("tb1_G0C561")
                updsql4 = updsql4 & ",G0C562 = " & dr("tb1_G0C562")
                updsql4 = updsql4 & ",G0C563 = " & dr("tb1_G0C563")
                updsql4 = updsql4 & ",G0C564 = " & dr("tb1_G0C564")
                updsql4 = updsql4 & ",G0C565 = " & dr("tb1_G0C565")

                updsql4 = updsql4 & ",G0C566 = " & dr("tb1_G0C566")
                updsql4 = updsql4 & ",G0C567 = " & dr("tb1_G0C567")
                updsql4 = updsql4 & ",G0C568 = " & dr("tb1_G0C568")
                updsql4 = updsql4 & ",G0C569 = " & dr("tb1_G0C569")
                updsql4 = updsql4 & ",G0C570 = " & dr("tb1_G0C570")
                updsql4 = updsql4 & ",G0C571 = " & dr("tb1_G0C571")
                updsql4 = updsql4 & ",G0C572 = " & dr("tb1_G0C572")
                updsql4 = updsql4 & ",G0C573 = " & dr("tb1_G0C573")
                updsql4 = updsql4 & ",G0C574 = " & dr("tb1_G0C574")
                updsql4 = updsql4 & ",G0C575 = " & dr("tb1_G0C575")
                updsql4 = updsql4 & ",G0C576 = " & dr("tb1_G0C576")
                updsql4 = updsql4 & ",G0C577 = " & dr("tb1_G0C577")
                updsql4 = updsql4 & ",G0C578 = " & dr("tb1_G0C578")

                updsql4 = updsql4 & ",G0C579 = " & dr("tb1_G0C579")
                updsql4 = updsql4 & ",G0C580 = " & dr("tb1_G0C580")
                updsql4 = updsql4 & ",G0C597 = " & dr("tb1_G0C597")
                updsql4 = updsql4 & ",G0C598 = " & dr("tb1_G0C598")
                updsql4 = updsql4 & ",G0C599 = " & dr("tb1_G0C599")
                updsql4 = updsql4 & ",G0C600 = " & dr("tb1_G0C600")
                updsql4 = updsql4 & ",G0C601 = " & dr("tb1_G0C601")
                updsql4 = updsql4 & ",G0C602 = " & dr("tb1_G0C602")
                updsql4 = updsql4 & ",G0C603 = " & dr("tb1_G0C603")
                updsql4 = updsql4 & ",G0C604 = " & dr("tb1_G0C604")
                updsql4 = updsql4 & ",G0C605 = " & dr("tb1_G0C605")
                updsql4 = updsql4 & ",G0C606 = " & dr("tb1_G0C606")
                updsql4 = updsql4 & ",G0C607 = " & dr("tb1_G0C607")

                updsql4 = updsql4 & ",G0C608 = " & dr("tb1_G0C608")
                updsql4 = updsql4 & ",G0C609 = " & dr("tb1_G0C609")
                updsql4 = updsql4 & ",G0C610 = " & dr("tb1_G0C610")
                updsql4 = updsql4 & ",G0C611 = " & dr("tb1_G0C611")
                updsql4 = updsql4 & ",G0C612 = " & dr("tb1_G0C612")
                updsql4 = updsql4 & ",G0C613 = " & dr("tb1_G0C613")
                updsql4 = updsql4 & ",G0C614 = " & dr("tb1_G0C614")
                updsql4 = updsql4 & ",G0C615 = " & dr("tb1_G0C615")
                updsql4 = updsql4 & ",G0C616 = " & dr("tb1_G0C616")
                updsql4 = updsql4 & ",G0C617 = " & dr("tb1_G0C617")
                updsql4 = updsql4 & ",G0C618 = " & dr("tb1_G0C618")
                updsql4 = updsql4 & ",G0C619 = " & dr("tb1_G0C619")
                updsql4 = updsql4 & ",G0C620 = " & dr("tb1_G0C620")

                updsql4 = updsql4 & ",G0C621 = " & dr("tb1_G0C621")
                updsql4 = updsql4 & ",G0C622 = " & dr("tb1_G0C622")
                updsql4 = updsql4 & ",G0C623 = " & dr("tb1_G0C623")
                updsql4 = updsql4 & ",G0C624 = " & dr("tb1_G0C624")
                updsql4 = updsql4 & ",G0C625 = " & dr("tb1_G0C625")
                updsql4 = updsql4 & ",G0C626 = " & dr("tb1_G0C626")
                updsql4 = updsql4 & ",G0C627 = " & dr("tb1_G0C627")
                updsql4 = updsql4 & ",G0C628 = " & dr("tb1_G0C628")
                updsql4 = updsql4 & ",G0C629 = " & dr("tb1_G0C629")
                updsql4 = updsql4 & ",G0C630 = " & dr("tb1_G0C630")
                updsql4 = updsql4 & ",G0C631 = " & dr("tb1_G0C631")

                ' Stripping the alias turns " where tb1.nendo = ..." into " where nendo = ...",
                ' because the UPDATE names GETUC05 without tb1. The update therefore hits the same
                ' nendo, tuki, tcd and hcd rows that getsql1 checked.
                updsql4 = updsql4 & where01.Replace("tb1.", "")
                ' The update runs while dr is still open, because the statement text was fully
                ' built from it beforehand.
                db.ExecuteSql(updsql4, -1)
            End If
            ' Reached after the update, or after skipping it when no source rows qualified; both
            ' count as success.
            ret = True

        Catch ex As Exception
            ' Any failure in the check, insert, aggregate or update is rethrown with the message
            ' GC0集05, and the original exception is kept as the inner exception.
            Throw New Exception("GC0集05", ex)

        Finally
            ' Runs on success and on failure alike. dr is Nothing here only if the first
            ' ExecuteSql2 call failed before assigning it.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' Always True at this point, since every failure path has already thrown.
        Return ret

    End Function

End Class
