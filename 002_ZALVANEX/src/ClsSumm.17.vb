' Rebuilds one summary row of GETUF04 from other GETUF04 rows that share its year, month and tcd.
' GF0集04 first checks whether the target row exists and inserts an all-zero row when it does not.
' It then sums one hundred G0F columns over the qualifying source rows and writes those totals
' onto the target row. The key comes from gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv,
' which must hold the target values before the call. The insert, the totals query and the update
' must run in that order, because the update only reaches a row that the insert step guarantees.
Imports System.Data.Odbc

Partial Public Class ClsSumm
    ''' <summary>
    ''' Returns True once every step finishes; any failure is rethrown wrapped, so callers never
    ''' receive False from this method.
    ''' </summary>
    Public Function GF0集04() As Boolean
        ' One reader variable serves first the existence check and then the totals query, and the
        ' Finally block disposes whichever one is current.
        Dim dr As OdbcDataReader = Nothing
        ' Stays False until the last statement inside Try has run.
        Dim fl As Boolean = False
        ' chkkey uses fixed widths so each part sits at a known position: a four-digit year, a
        ' six-digit year-month, a two-digit tcd, a three-digit hcd and a two-digit div. For
        ' example, tcd 5, hcd 42 and div 3 append 05, 042 and 03 after the two date parts. d2 and
        ' d3 pad with leading zeros but never truncate.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
                  gdiv.ToString("d2")

        'insert用whare句
        Dim whereI As String = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' whereI identifies the target row by nendo, tuki, tcd and hcd only, and div is not part
        ' of it. Here gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ go in through default string conversion, not through the
        ' yyyy formats used for chkkey. The insert below uses the same conversion, so an inserted
        ' row is found again by this clause.
        whereI &= " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Only whether a row is present matters here; the selected tcd value is never read.
        Dim strSQLI As String = "select tcd from GETUF04 as tb1"
        strSQLI &= whereI

        ' This column list and the VALUES list below must keep the same order and count: six key
        ' columns, one hundred G0F columns, then sel, cdate and fdate, which makes 109 in all.
        Dim instSql As String = "insert into GETUF04 ("
        instSql &= " nendo"
        instSql &= ",tuki"
        instSql &= ",tcd"
        instSql &= ",hcd"
        instSql &= ",div"
        instSql &= ",chkkey"
        instSql &= ",g0f324"
        instSql &= ",g0f325"
        instSql &= ",g0f326"
        instSql &= ",g0f327"
        instSql &= ",g0f328"
        instSql &= ",g0f329"
        instSql &= ",g0f330"
        instSql &= ",g0f331"
        instSql &= ",g0f332"
        instSql &= ",g0f333"
        instSql &= ",g0f334"
        instSql &= ",g0f335"
        instSql &= ",g0f336"
        instSql &= ",g0f337"
        instSql &= ",g0f338"
        instSql &= ",g0f339"
        instSql &= ",g0f340"
        instSql &= ",g0f341"
        instSql &= ",g0f342"
        instSql &= ",g0f343"
        instSql &= ",g0f344"
        instSql &= ",g0f345"
        instSql &= ",g0f346"
        instSql &= ",g0f347"
        instSql &= ",g0f348"
        instSql &= ",g0f349"
        instSql &= ",g0f350"
        instSql &= ",g0f351"
        instSql &= ",g0f352"
        instSql &= ",g0f353"
        instSql &= ",g0f354"
        instSql &= ",g0f355"
        instSql &= ",g0f356"
        instSql &= ",g0f357"
        instSql &= ",g0f358"
        instSql &= ",g0f359"
        instSql &= ",g0f360"
        instSql &= ",g0f361"
        instSql &= ",g0f362"
        instSql &= ",g0f363"
        instSql &= ",g0f364"
        instSql &= ",g0f365"
        instSql &= ",g0f366"
        instSql &= ",g0f367"
        instSql &= ",g0f368"
        instSql &= ",g0f369"
        instSql &= ",g0f370"
        instSql &= ",g0f371"
        instSql &= ",g0f372"
        instSql &= ",g0f373"
        instSql &= ",g0f374"
        instSql &= ",g0f375"
        instSql &= ",g0f376"
        instSql &= ",g0f377"
        ' The G0F columns come in four runs: 324 to 377, 450 to 467, 516 to 539 and 566 to 569.
        ' The sum query and the update repeat exactly these runs.
        instSql &= ",g0f450"
        instSql &= ",g0f451"
        instSql &= ",g0f452"
        instSql &= ",g0f453"
        instSql &= ",g0f454"
        instSql &= ",g0f455"
        instSql &= ",g0f456"
        instSql &= ",g0f457"
        instSql &= ",g0f458"
        instSql &= ",g0f459"
        instSql &= ",g0f460"
        instSql &= ",g0f461"
        instSql &= ",g0f462"
        instSql &= ",g0f463"
        instSql &= ",g0f464"
        instSql &= ",g0f465"
        instSql &= ",g0f466"
        instSql &= ",g0f467"
        instSql &= ",g0f516"
        instSql &= ",g0f517"
        instSql &= ",g0f518"
        instSql &= ",g0f519"
        instSql &= ",g0f520"
        instSql &= ",g0f521"
        instSql &= ",g0f522"
        instSql &= ",g0f523"
        instSql &= ",g0f524"
        instSql &= ",g0f525"
        instSql &= ",g0f526"
        instSql &= ",g0f527"
        instSql &= ",g0f528"
        instSql &= ",g0f529"
        instSql &= ",g0f530"
        instSql &= ",g0f531"
        instSql &= ",g0f532"
        instSql &= ",g0f533"
        instSql &= ",g0f534"
        instSql &= ",g0f535"
        instSql &= ",g0f536"
        instSql &= ",g0f537"
        instSql &= ",g0f538"
        instSql &= ",g0f539"
        instSql &= ",g0f566"
        instSql &= ",g0f567"
        instSql &= ",g0f568"
        instSql &= ",g0f569"

        instSql &= ",sel"
        instSql &= ",cdate"
        instSql &= ",fdate"
        instSql &= ")"
        instSql &= " VALUES("
        ' Year and month are quoted as text, while tcd, hcd and div go in as bare numbers,
        ' matching how whereI compares them.
        instSql &= " '" & gﾈﾝﾄﾞ & "'"
        instSql &= ",'" & gﾈﾝｹﾞﾂ & "'"
        instSql &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        instSql &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        instSql &= "," & gdiv.ToString
        instSql &= ",'" & gchkkey & "'"
        ' From here, 101 zeros fill the 100 G0F columns and then sel, so a new row starts with
        ' every total at zero until the update overwrites it.
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        instSql &= ",0"
        ' This last zero belongs to sel, not to a G0F column. Any G0F column added to or removed
        ' from the list needs a matching zero above this line.
        instSql &= ",0"
        ' cdate and fdate both take the database's current time on insert; the update below sets
        ' neither.
        instSql &= ", now()"
        instSql &= ", now()"
        instSql &= ");"

        ' Source rows must share year, month and tcd with the target row; which hcd values count
        ' depends on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        Dim where As String = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Only 0, 888 and 999 add an hcd range. Any other gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ adds no hcd condition, so
        ' every hcd of that tcd is summed, including the target row's own.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' Target hcd 0 totals hcd 1 through 887, which is the union of the 888 and 999 ranges.
            ' Because 0 lies outside that range, the target row does not feed its own totals.
            Case 0
                where &= " and tb1.hcd between 1   and 887 "

            ' Target hcd 888 totals hcd 300 through 887; 888 itself falls outside the range.
            Case 888
                where &= " and tb1.hcd between 300 and 887 "

            ' Target hcd 999 totals hcd 1 through 299, the part that 888 leaves out. For example,
            ' source hcd 150 counts toward both 999 and 0, while hcd 400 counts toward both 888
            ' and 0.
            Case 999
                where &= " and tb1.hcd between 1   and 299 "
        End Select

        'where用方側追加
        where &= " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"
        where &= " group by nendo, tuki, tcd;"

        ' The where clause also keeps only source rows whose tcd and hcd pair has g_add equal to 1
        ' in 報告マスタ. Since nendo, tuki and tcd are already fixed, grouping on them gives at most
        ' one row of totals, or no row when nothing qualifies.
        Dim sql As String = "select "
        sql &= " sum(G0F324) as tb1_G0F324"
        sql &= ",sum(G0F325) as tb1_G0F325"
        sql &= ",sum(G0F326) as tb1_G0F326"
        sql &= ",sum(G0F327) as tb1_G0F327"
        sql &= ",sum(G0F328) as tb1_G0F328"
        sql &= ",sum(G0F329) as tb1_G0F329"
        sql &= ",sum(G0F330) as tb1_G0F330"
        sql &= ",sum(G0F331) as tb1_G0F331"
        sql &= ",sum(G0F332) as tb1_G0F332"
        sql &= ",sum(G0F333) as tb1_G0F333"
        sql &= ",sum(G0F334) as tb1_G0F334"
        sql &= ",sum(G0F335) as tb1_G0F335"
        sql &= ",sum(G0F336) as tb1_G0F336"
        sql &= ",sum(G0F337) as tb1_G0F337"
        sql &= ",sum(G0F338) as tb1_G0F338"
        sql &= ",sum(G0F339) as tb1_G0F339"
        sql &= ",sum(G0F340) as tb1_G0F340"
        sql &= ",sum(G0F341) as tb1_G0F341"
        sql &= ",sum(G0F342) as tb1_G0F342"
        sql &= ",sum(G0F343) as tb1_G0F343"
        sql &= ",sum(G0F344) as tb1_G0F344"
        sql &= ",sum(G0F345) as tb1_G0F345"
        sql &= ",sum(G0F346) as tb1_G0F346"
        sql &= ",sum(G0F347) as tb1_G0F347"
        sql &= ",sum(G0F348) as tb1_G0F348"
        sql &= ",sum(G0F349) as tb1_G0F349"
        sql &= ",sum(G0F350) as tb1_G0F350"
        sql &= ",sum(G0F351) as tb1_G0F351"
        sql &= ",sum(G0F352) as tb1_G0F352"
        sql &= ",sum(G0F353) as tb1_G0F353"
        sql &= ",sum(G0F354) as tb1_G0F354"
        sql &= ",sum(G0F355) as tb1_G0F355"
        sql &= ",sum(G0F356) as tb1_G0F356"
        sql &= ",sum(G0F357) as tb1_G0F357"
        sql &= ",sum(G0F358) as tb1_G0F358"
        sql &= ",sum(G0F359) as tb1_G0F359"
        sql &= ",sum(G0F360) as tb1_G0F360"
        sql &= ",sum(G0F361) as tb1_G0F361"
        sql &= ",sum(G0F362) as tb1_G0F362"
        sql &= ",sum(G0F363) as tb1_G0F363"
        sql &= ",sum(G0F364) as tb1_G0F364"
        sql &= ",sum(G0F365) as tb1_G0F365"
        sql &= ",sum(G0F366) as tb1_G0F366"
        sql &= ",sum(G0F367) as tb1_G0F367"
        sql &= ",sum(G0F368) as tb1_G0F368"
        sql &= ",sum(G0F369) as tb1_G0F369"
        sql &= ",sum(G0F370) as tb1_G0F370"
        sql &= ",sum(G0F371) as tb1_G0F371"
        sql &= ",sum(G0F372) as tb1_G0F372"
        sql &= ",sum(G0F373) as tb1_G0F373"
        sql &= ",sum(G0F374) as tb1_G0F374"
        sql &= ",sum(G0F375) as tb1_G0F375"
        sql &= ",sum(G0F376) as tb1_G0F376"
        sql &= ",sum(G0F377) as tb1_G0F377"
        sql &= ",sum(G0F450) as tb1_G0F450"
        sql &= ",sum(G0F451) as tb1_G0F451"
        sql &= ",sum(G0F452) as tb1_G0F452"
        sql &= ",sum(G0F453) as tb1_G0F453"
        sql &= ",sum(G0F454) as tb1_G0F454"
        sql &= ",sum(G0F455) as tb1_G0F455"
        sql &= ",sum(G0F456) as tb1_G0F456"
        sql &= ",sum(G0F457) as tb1_G0F457"
        sql &= ",sum(G0F458) as tb1_G0F458"
        sql &= ",sum(G0F459) as tb1_G0F459"
        sql &= ",sum(G0F460) as tb1_G0F460"
        sql &= ",sum(G0F461) as tb1_G0F461"
        sql &= ",sum(G0F462) as tb1_G0F462"
        sql &= ",sum(G0F463) as tb1_G0F463"
        sql &= ",sum(G0F464) as tb1_G0F464"
        sql &= ",sum(G0F465) as tb1_G0F465"
        sql &= ",sum(G0F466) as tb1_G0F466"
        sql &= ",sum(G0F467) as tb1_G0F467"
        sql &= ",sum(G0F516) as tb1_G0F516"
        sql &= ",sum(G0F517) as tb1_G0F517"
        sql &= ",sum(G0F518) as tb1_G0F518"
        sql &= ",sum(G0F519) as tb1_G0F519"
        sql &= ",sum(G0F520) as tb1_G0F520"
        sql &= ",sum(G0F521) as tb1_G0F521"
        sql &= ",sum(G0F522) as tb1_G0F522"
        sql &= ",sum(G0F523) as tb1_G0F523"
        sql &= ",sum(G0F524) as tb1_G0F524"
        sql &= ",sum(G0F525) as tb1_G0F525"
        sql &= ",sum(G0F526) as tb1_G0F526"
        sql &= ",sum(G0F527) as tb1_G0F527"
        sql &= ",sum(G0F528) as tb1_G0F528"
        sql &= ",sum(G0F529) as tb1_G0F529"
        sql &= ",sum(G0F530) as tb1_G0F530"
        sql &= ",sum(G0F531) as tb1_G0F531"
        sql &= ",sum(G0F532) as tb1_G0F532"
        sql &= ",sum(G0F533) as tb1_G0F533"
        sql &= ",sum(G0F534) as tb1_G0F534"
        sql &= ",sum(G0F535) as tb1_G0F535"
        sql &= ",sum(G0F536) as tb1_G0F536"
        sql &= ",sum(G0F537) as tb1_G0F537"
        sql &= ",sum(G0F538) as tb1_G0F538"
        sql &= ",sum(G0F539) as tb1_G0F539"
        sql &= ",sum(G0F566) as tb1_G0F566"
        sql &= ",sum(G0F567) as tb1_G0F567"
        sql &= ",sum(G0F568) as tb1_G0F568"
        sql &= ",sum(G0F569) as tb1_G0F569"
        ' Each tb1_ alias is read back by name in the update, so the alias list and the update
        ' list must stay in step.
        sql &= " from GETUF04 as tb1"
        sql &= where

        Try
            'レコードの有無チェック
            dr = db.ExecuteSql2(strSQLI, -1)

            ' When no key row exists, an all-zero row is inserted first so that the update further
            ' down always has a target.
            If Not dr.HasRows Then
                'レコードが無い場合は、insertを行う
                db.ExecuteSql(instSql, -1)

            End If
            ' The first reader is closed before dr is reassigned, so it does not stay open while
            ' the totals query runs.
            dr.Dispose()

            '変更用データが存在するかチェック
            dr = db.ExecuteSql2(sql, -1)

            ' No rows means no source row passed the filters. The target then keeps its current
            ' values, which are zeros if it was just inserted.
            If dr.HasRows Then
                '読み込みデータが存在する時
                dr.Read()

                'UPDATE
                Dim sqlUp As String = "update GETUF04 set "
                ' Each total is concatenated into the statement as text in the order of the select
                ' list; every assignment pairs a column with its own tb1_ alias.
                sqlUp &= " G0F324 = " & dr.Item("tb1_G0F324")
                sqlUp &= ",G0F325 = " & dr.Item("tb1_G0F325")
                sqlUp &= ",G0F326 = " & dr.Item("tb1_G0F326")
                sqlUp &= ",G0F327 = " & dr.Item("tb1_G0F327")
                sqlUp &= ",G0F328 = " & dr.Item("tb1_G0F328")
                sqlUp &= ",G0F329 = " & dr.Item("tb1_G0F329")
                sqlUp &= ",G0F330 = " & dr.Item("tb1_G0F330")
                sqlUp &= ",G0F331 = " & dr.Item("tb1_G0F331")
                sqlUp &= ",G0F332 = " & dr.Item("tb1_G0F332")
                sqlUp &= ",G0F333 = " & dr.Item("tb1_G0F333")
                sqlUp &= ",G0F334 = " & dr.Item("tb1_G0F334")
                sqlUp &= ",G0F335 = " & dr.Item("tb1_G0F335")
                sqlUp &= ",G0F336 = " & dr.Item("tb1_G0F336")
                sqlUp &= ",G0F337 = " & dr.Item("tb1_G0F337")
                sqlUp &= ",G0F338 = " & dr.Item("tb1_G0F338")
                sqlUp &= ",G0F339 = " & dr.Item("tb1_G0F339")
                sqlUp &= ",G0F340 = " & dr.Item("tb1_G0F340")
                sqlUp &= ",G0F341 = " & dr.Item("tb1_G0F341")
                sqlUp &= ",G0F342 = " & dr.Item("tb1_G0F342")
                sqlUp &= ",G0F343 = " & dr.Item("tb1_G0F343")
                sqlUp &= ",G0F344 = " & dr.Item("tb1_G0F344")
                sqlUp &= ",G0F345 = " & dr.Item("tb1_G0F345")
                sqlUp &= ",G0F346 = " & dr.Item("tb1_G0F346")
                sqlUp &= ",G0F347 = " & dr.Item("tb1_G0F347")
                sqlUp &= ",G0F348 = " & dr.Item("tb1_G0F348")
                sqlUp &= ",G0F349 = " & dr.Item("tb1_G0F349")
                sqlUp &= ",G0F350 = " & dr.Item("tb1_G0F350")
                sqlUp &= ",G0F351 = " & dr.Item("tb1_G0F351")
                sqlUp &= ",G0F352 = " & dr.Item("tb1_G0F352")
                sqlUp &= ",G0F353 = " & dr.Item("tb1_G0F353")
                sqlUp &= ",G0F354 = " & dr.Item("tb1_G0F354")
                sqlUp &= ",G0F355 = " & dr.Item("tb1_G0F355")
                sqlUp &= ",G0F356 = " & dr.Item("tb1_G0F356")
                sqlUp &= ",G0F357 = " & dr.Item("tb1_G0F357")
                sqlUp &= ",G0F358 = " & dr.Item("tb1_G0F358")
                sqlUp &= ",G0F359 = " & dr.Item("tb1_G0F359")
                sqlUp &= ",G0F360 = " & dr.Item("tb1_G0F360")
                sqlUp &= ",G0F361 = " & dr.Item("tb1_G0F361")
                sqlUp &= ",G0F362 = " & dr.Item("tb1_G0F362")
                sqlUp &= ",G0F363 = " & dr.Item("tb1_G0F363")
                sqlUp &= ",G0F364 = " & dr.Item("tb1_G0F364")
                sqlUp &= ",G0F365 = " & dr.Item("tb1_G0F365")
                sqlUp &= ",G0F366 = " & dr.Item("tb1_G0F366")
                sqlUp &= ",G0F367 = " & dr.Item("tb1_G0F367")
                sqlUp &= ",G0F368 = " & dr.Item("tb1_G0F368")
                sqlUp &= ",G0F369 = " & dr.Item("tb1_G0F369")
                sqlUp &= ",G0F370 = " & dr.Item("tb1_G0F370")
                sqlUp &= ",G0F371 = " & dr.Item("tb1_G0F371")
                sqlUp &= ",G0F372 = " & dr.Item("tb1_G0F372")
                sqlUp &= ",G0F373 = " & dr.Item("tb1_G0F373")
                sqlUp &= ",G0F374 = " & dr.Item("tb1_G0F374")
                sqlUp &= ",G0F375 = " & dr.Item("tb1_G0F375")
                sqlUp &= ",G0F376 = " & dr.Item("tb1_G0F376")
                sqlUp &= ",G0F377 = " & dr.Item("tb1_G0F377")
                sqlUp &= ",G0F450 = " & dr.Item("tb1_G0F450")
                sqlUp &= ",G0F451 = " & dr.Item("tb1_G0F451")
                sqlUp &= ",G0F452 = " & dr.Item("tb1_G0F452")
                sqlUp &= ",G0F453 = " & dr.Item("tb1_G0F453")
                sqlUp &= ",G0F454 = " & dr.Item("tb1_G0F454")
                sqlUp &= ",G0F455 = " & dr.Item("tb1_G0F455")
                sqlUp &= ",G0F456 = " & dr.Item("tb1_G0F456")
                sqlUp &= ",G0F457 = " & dr.Item("tb1_G0F457")
                sqlUp &= ",G0F458 = " & dr.Item("tb1_G0F458")
                sqlUp &= ",G0F459 = " & dr.Item("tb1_G0F459")
                sqlUp &= ",G0F460 = " & dr.Item("tb1_G0F460")
                sqlUp &= ",G0F461 = " & dr.Item("tb1_G0F461")
                sqlUp &= ",G0F462 = " & dr.Item("tb1_G0F462")
                sqlUp &= ",G0F463 = " & dr.Item("tb1_G0F463")
                sqlUp &= ",G0F464 = " & dr.Item("tb1_G0F464")
                sqlUp &= ",G0F465 = " & dr.Item("tb1_G0F465")
                sqlUp &= ",G0F466 = " & dr.Item("tb1_G0F466")
                sqlUp &= ",G0F467 = " & dr.Item("tb1_G0F467")
                sqlUp &= ",G0F516 = " & dr.Item("tb1_G0F516")
                sqlUp &= ",G0F517 = " & dr.Item("tb1_G0F517")
                sqlUp &= ",G0F518 = " & dr.Item("tb1_G0F518")
                sqlUp &= ",G0F519 = " & dr.Item("tb1_G0F519")
                sqlUp &= ",G0F520 = " & dr.Item("tb1_G0F520")
                sqlUp &= ",G0F521 = " & dr.Item("tb1_G0F521")
                sqlUp &= ",G0F522 = " & dr.Item("tb1_G0F522")
                sqlUp &= ",G0F523 = " & dr.Item("tb1_G0F523")
                sqlUp &= ",G0F524 = " & dr.Item("tb1_G0F524")
                sqlUp &= ",G0F525 = " & dr.Item("tb1_G0F525")
                sqlUp &= ",G0F526 = " & dr.Item("tb1_G0F526")
                sqlUp &= ",G0F527 = " & dr.Item("tb1_G0F527")
                sqlUp &= ",G0F528 = " & dr.Item("tb1_G0F528")
                sqlUp &= ",G0F529 = " & dr.Item("tb1_G0F529")
                sqlUp &= ",G0F530 = " & dr.Item("tb1_G0F530")
                sqlUp &= ",G0F531 = " & dr.Item("tb1_G0F531")
                sqlUp &= ",G0F532 = " & dr.Item("tb1_G0F532")
                sqlUp &= ",G0F533 = " & dr.Item("tb1_G0F533")
                sqlUp &= ",G0F534 = " & dr.Item("tb1_G0F534")
                sqlUp &= ",G0F535 = " & dr.Item("tb1_G0F535")
                sqlUp &= ",G0F536 = " & dr.Item("tb1_G0F536")
                sqlUp &= ",G0F537 = " & dr.Item("tb1_G0F537")
                sqlUp &= ",G0F538 = " & dr.Item("tb1_G0F538")
                sqlUp &= ",G0F539 = " & dr.Item("tb1_G0F539")
                sqlUp &= ",G0F566 = " & dr.Item("tb1_G0F566")
                sqlUp &= ",G0F567 = " & dr.Item("tb1_G0F567")
                sqlUp &= ",G0F568 = " & dr.Item("tb1_G0F568")
                sqlUp &= ",G0F569 = " & dr.Item("tb1_G0F569")
                ' whereI is reused with the tb1. prefix removed because the update names GETUF04
                ' without an alias. The update therefore sets every row with this nendo, tuki, tcd
                ' and hcd, whatever its div.
                sqlUp &= whereI.Replace("tb1.", "")
                ' Runs while the totals reader is still open; that reader is disposed in Finally.
                db.ExecuteSql(sqlUp, -1)

            End If

            ' Reached only after the existence check, any insert, the totals query and any update
            ' have all completed without an exception.
            fl = True
        Catch ex As Exception
            ' The method name becomes the message and the original exception is kept as the inner
            ' exception, so the cause is still available after the rethrow.
            Throw New Exception("GF0集04", ex)
        Finally
            ' On success this disposes the totals reader; on failure it disposes whichever reader
            ' dr holds at that moment.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' fl is always True here, because every failure leaves through the Throw above.
        Return fl
    End Function

End Class
