' Builds one month's total row in GETUC04 for one prefecture code (tcd), stored under the current
' insurer number (hcd) and division. It runs in a fixed order. First it checks whether that row
' exists and, if not, inserts it with every counter column set to 0. Then one aggregate query sums
' the same 100 counter columns over a band of source rows, and an UPDATE copies those sums into
' the row. The year, month, prefecture, insurer and division values are read from shared
' g-prefixed state that must be set before the call, and the built key is written back to the
' shared gchkkey.
Imports ZALVANEX.ClsCom
Imports ZALVANEX.ClsMain

Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True only after every step succeeds; any failure is rethrown, so a caller never
    ''' receives False from this method.
    ''' </summary>
    Function GC0集04() As Boolean

        ' The same reader variable holds the existence-check reader and then the sum reader; the
        ' Finally block disposes whichever one it still refers to.
        Dim dR As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False

        ' The key is the formatted year, the formatted year-month, then the zero-padded
        ' prefecture, insurer and division numbers; for example tcd 5, hcd 888 and div 1 end the
        ' key with "05", "888" and "01". A value wider than its pad width, such as div 123, keeps
        ' all its digits, so the key gets longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' This filter selects the single target row; nendo and tuki are compared with the default
        ' string form of the values, not with the formatted forms used in the key.
        Dim G報告 As String = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' hcd here is the current insurer number itself, so this filter addresses only the total
        ' row and never the source rows being summed.
        G報告 = G報告 & " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        ' Only used to test whether the target row exists; the column fetched does not matter,
        ' only whether any row comes back.
        Dim sql1 As String = "select tcd from GETUC04 as tb1"
        sql1 = sql1 & G報告
        '該当レコードのデータを取得
        '集計時データを取得する為に抽出条件を変更
        Dim sqlins As String = "insert into GETUC04 ("
        ' The column order here must line up one-for-one with the VALUES list below: 6 key
        ' columns, 100 counters, sel, then the two timestamps.
        sqlins = sqlins & " nendo"
        sqlins = sqlins & ",tuki"
        sqlins = sqlins & ",tcd"
        sqlins = sqlins & ",hcd"
        sqlins = sqlins & ",div"
        sqlins = sqlins & ",chkkey"
        ' The counter columns come in four runs (294–347, 420–437, 486–509, 593–596); the same
        ' runs appear again in the sum query and in the UPDATE, so a column added here must be
        ' added in all three places.
        sqlins = sqlins & ",g0c294"
        sqlins = sqlins & ",g0c295"
        sqlins = sqlins & ",g0c296"
        sqlins = sqlins & ",g0c297"
        sqlins = sqlins & ",g0c298"
        sqlins = sqlins & ",g0c299"
        sqlins = sqlins & ",g0c300"
        sqlins = sqlins & ",g0c301"
        sqlins = sqlins & ",g0c302"
        sqlins = sqlins & ",g0c303"
        sqlins = sqlins & ",g0c304"
        sqlins = sqlins & ",g0c305"
        sqlins = sqlins & ",g0c306"
        sqlins = sqlins & ",g0c307"
        sqlins = sqlins & ",g0c308"
        sqlins = sqlins & ",g0c309"
        sqlins = sqlins & ",g0c310"
        sqlins = sqlins & ",g0c311"
        sqlins = sqlins & ",g0c312"
        sqlins = sqlins & ",g0c313"
        sqlins = sqlins & ",g0c314"
        sqlins = sqlins & ",g0c315"
        sqlins = sqlins & ",g0c316"
        sqlins = sqlins & ",g0c317"
        sqlins = sqlins & ",g0c318"
        sqlins = sqlins & ",g0c319"
        sqlins = sqlins & ",g0c320"
        sqlins = sqlins & ",g0c321"
        sqlins = sqlins & ",g0c322"
        sqlins = sqlins & ",g0c323"
        sqlins = sqlins & ",g0c324"
        sqlins = sqlins & ",g0c325"
        sqlins = sqlins & ",g0c326"
        sqlins = sqlins & ",g0c327"
        sqlins = sqlins & ",g0c328"
        sqlins = sqlins & ",g0c329"
        sqlins = sqlins & ",g0c330"
        sqlins = sqlins & ",g0c331"
        sqlins = sqlins & ",g0c332"
        sqlins = sqlins & ",g0c333"
        sqlins = sqlins & ",g0c334"
        sqlins = sqlins & ",g0c335"
        sqlins = sqlins & ",g0c336"
        sqlins = sqlins & ",g0c337"
        sqlins = sqlins & ",g0c338"
        sqlins = sqlins & ",g0c339"
        sqlins = sqlins & ",g0c340"
        sqlins = sqlins & ",g0c341"
        sqlins = sqlins & ",g0c342"
        sqlins = sqlins & ",g0c343"
        sqlins = sqlins & ",g0c344"
        sqlins = sqlins & ",g0c345"
        sqlins = sqlins & ",g0c346"
        sqlins = sqlins & ",g0c347"
        sqlins = sqlins & ",g0c420"
        sqlins = sqlins & ",g0c421"
        sqlins = sqlins & ",g0c422"
        sqlins = sqlins & ",g0c423"
        sqlins = sqlins & ",g0c424"
        sqlins = sqlins & ",g0c425"
        sqlins = sqlins & ",g0c426"
        sqlins = sqlins & ",g0c427"
        sqlins = sqlins & ",g0c428"
        sqlins = sqlins & ",g0c429"
        sqlins = sqlins & ",g0c430"
        sqlins = sqlins & ",g0c431"
        sqlins = sqlins & ",g0c432"
        sqlins = sqlins & ",g0c433"
        sqlins = sqlins & ",g0c434"
        sqlins = sqlins & ",g0c435"
        sqlins = sqlins & ",g0c436"
        sqlins = sqlins & ",g0c437"
        sqlins = sqlins & ",g0c486"
        sqlins = sqlins & ",g0c487"
        sqlins = sqlins & ",g0c488"
        sqlins = sqlins & ",g0c489"
        sqlins = sqlins & ",g0c490"
        sqlins = sqlins & ",g0c491"
        sqlins = sqlins & ",g0c492"
        sqlins = sqlins & ",g0c493"
        sqlins = sqlins & ",g0c494"
        sqlins = sqlins & ",g0c495"
        sqlins = sqlins & ",g0c496"
        sqlins = sqlins & ",g0c497"
        sqlins = sqlins & ",g0c498"
        sqlins = sqlins & ",g0c499"
        sqlins = sqlins & ",g0c500"
        sqlins = sqlins & ",g0c501"
        sqlins = sqlins & ",g0c502"
        sqlins = sqlins & ",g0c503"
        sqlins = sqlins & ",g0c504"
        sqlins = sqlins & ",g0c505"
        sqlins = sqlins & ",g0c506"
        sqlins = sqlins & ",g0c507"
        sqlins = sqlins & ",g0c508"
        sqlins = sqlins & ",g0c509"
        sqlins = sqlins & ",g0c593"
        sqlins = sqlins & ",g0c594"
        sqlins = sqlins & ",g0c595"
        sqlins = sqlins & ",g0c596"
        ' sel also gets 0; it is not summed or updated afterwards, so it keeps this inserted
        ' value.
        sqlins = sqlins & ",sel"
        ' cdate and fdate are both filled by the database's now() at insert time; the later UPDATE
        ' does not touch either of them.
        sqlins = sqlins & ",cdate"
        sqlins = sqlins & ",fdate"
        sqlins = sqlins & ")"
        ' The key values are written exactly as in the filter G報告, so the existence check finds
        ' this row on the next call and no second row is inserted.
        sqlins = sqlins & " VALUES("
        sqlins = sqlins & " '" & gﾈﾝﾄﾞ & "'"
        sqlins = sqlins & ",'" & gﾈﾝｹﾞﾂ & "'"
        sqlins = sqlins & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sqlins = sqlins & "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        sqlins = sqlins & "," & gdiv.ToString()
        ' The key string built above is stored in quotes; the three numeric codes before it are
        ' written unquoted.
        sqlins = sqlins & ",'" & gchkkey & "'"
        ' One "0" follows for each of the 100 counter columns and one more for sel, 101 zeros in
        ' all, so a new row starts at zero before the sums are applied.
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        sqlins = sqlins & ",0"
        ' These two now() entries fill cdate and fdate.
        sqlins = sqlins & ", now()"
        sqlins = sqlins & ", now()"
        sqlins = sqlins & ");"

        ' The sum filter repeats the year, month and prefecture match but replaces the exact hcd
        ' match with a band chosen below.
        Dim sql2 As String = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' The band depends on which total row is being built.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' 0 takes hcd 1 to 887, which covers both the 1–299 band and the 300–887 band.
            Case 0 : sql2 = sql2 & " and tb1.hcd between 1   and 887 "
            ' 888 takes hcd 300 to 887 only.
            Case 888 : sql2 = sql2 & " and tb1.hcd between 300 and 887 "
            ' 999 takes hcd 1 to 299 only. For each of these three cases the target row's own hcd
            ' falls outside its band, so the row's previous totals are never added back into
            ' themselves. Any other insurer number adds no hcd condition at all, so every hcd
            ' under that tcd that passes the g_add test is summed.
            Case 999 : sql2 = sql2 & " and tb1.hcd between 1   and 299 "
        End Select
        ' Only source rows whose 報告マスタ entry for the same tcd and hcd has g_add = 1 are counted. A
        ' source row with no master entry gets NULL from the subquery, fails the comparison, and
        ' is left out.
        sql2 = sql2 & " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"
        ' Year, month and prefecture are all fixed by the filter, so this grouping yields at most
        ' one row. If no source row matches, it yields no row at all rather than a row of zeros.
        sql2 = sql2 & " group by nendo, tuki, tcd;"
        ' Each sum is aliased with a tb1_ prefix, and the UPDATE below reads the values back by
        ' these exact names.
        Dim sql3 As String = "select "
        sql3 = sql3 & " sum(G0C294) as tb1_G0C294"
        sql3 = sql3 & ",sum(G0C295) as tb1_G0C295"
        sql3 = sql3 & ",sum(G0C296) as tb1_G0C296"
        sql3 = sql3 & ",sum(G0C297) as tb1_G0C297"
        sql3 = sql3 & ",sum(G0C298) as tb1_G0C298"
        sql3 = sql3 & ",sum(G0C299) as tb1_G0C299"
        sql3 = sql3 & ",sum(G0C300) as tb1_G0C300"
        sql3 = sql3 & ",sum(G0C301) as tb1_G0C301"
        sql3 = sql3 & ",sum(G0C302) as tb1_G0C302"
        sql3 = sql3 & ",sum(G0C303) as tb1_G0C303"
        sql3 = sql3 & ",sum(G0C304) as tb1_G0C304"
        sql3 = sql3 & ",sum(G0C305) as tb1_G0C305"
        sql3 = sql3 & ",sum(G0C306) as tb1_G0C306"
        sql3 = sql3 & ",sum(G0C307) as tb1_G0C307"
        sql3 = sql3 & ",sum(G0C308) as tb1_G0C308"
        sql3 = sql3 & ",sum(G0C309) as tb1_G0C309"
        sql3 = sql3 & ",sum(G0C310) as tb1_G0C310"
        sql3 = sql3 & ",sum(G0C311) as tb1_G0C311"
        sql3 = sql3 & ",sum(G0C312) as tb1_G0C312"
        sql3 = sql3 & ",sum(G0C313) as tb1_G0C313"
        sql3 = sql3 & ",sum(G0C314) as tb1_G0C314"
        sql3 = sql3 & ",sum(G0C315) as tb1_G0C315"
        sql3 = sql3 & ",sum(G0C316) as tb1_G0C316"
        sql3 = sql3 & ",sum(G0C317) as tb1_G0C317"
        sql3 = sql3 & ",sum(G0C318) as tb1_G0C318"
        sql3 = sql3 & ",sum(G0C319) as tb1_G0C319"
        sql3 = sql3 & ",sum(G0C320) as tb1_G0C320"
        sql3 = sql3 & ",sum(G0C321) as tb1_G0C321"
        sql3 = sql3 & ",sum(G0C322) as tb1_G0C322"
        sql3 = sql3 & ",sum(G0C323) as tb1_G0C323"
        sql3 = sql3 & ",sum(G0C324) as tb1_G0C324"
        sql3 = sql3 & ",sum(G0C325) as tb1_G0C325"
        sql3 = sql3 & ",sum(G0C326) as tb1_G0C326"
        sql3 = sql3 & ",sum(G0C327) as tb1_G0C327"
        sql3 = sql3 & ",sum(G0C328) as tb1_G0C328"
        sql3 = sql3 & ",sum(G0C329) as tb1_G0C329"
        sql3 = sql3 & ",sum(G0C330) as tb1_G0C330"
        sql3 = sql3 & ",sum(G0C331) as tb1_G0C331"
        sql3 = sql3 & ",sum(G0C332) as tb1_G0C332"
        sql3 = sql3 & ",sum(G0C333) as tb1_G0C333"
        sql3 = sql3 & ",sum(G0C334) as tb1_G0C334"
        sql3 = sql3 & ",sum(G0C335) as tb1_G0C335"
        sql3 = sql3 & ",sum(G0C336) as tb1_G0C336"
        sql3 = sql3 & ",sum(G0C337) as tb1_G0C337"
        sql3 = sql3 & ",sum(G0C338) as tb1_G0C338"
        sql3 = sql3 & ",sum(G0C339) as tb1_G0C339"
        sql3 = sql3 & ",sum(G0C340) as tb1_G0C340"
        sql3 = sql3 & ",sum(G0C341) as tb1_G0C341"
        sql3 = sql3 & ",sum(G0C342) as tb1_G0C342"
        sql3 = sql3 & ",sum(G0C343) as tb1_G0C343"
        sql3 = sql3 & ",sum(G0C344) as tb1_G0C344"
        sql3 = sql3 & ",sum(G0C345) as tb1_G0C345"
        sql3 = sql3 & ",sum(G0C346) as tb1_G0C346"
        sql3 = sql3 & ",sum(G0C347) as tb1_G0C347"
        sql3 = sql3 & ",sum(G0C420) as tb1_G0C420"
        sql3 = sql3 & ",sum(G0C421) as tb1_G0C421"
        sql3 = sql3 & ",sum(G0C422) as tb1_G0C422"
        sql3 = sql3 & ",sum(G0C423) as tb1_G0C423"
        sql3 = sql3 & ",sum(G0C424) as tb1_G0C424"
        sql3 = sql3 & ",sum(G0C425) as tb1_G0C425"
        sql3 = sql3 & ",sum(G0C426) as tb1_G0C426"
        sql3 = sql3 & ",sum(G0C427) as tb1_G0C427"
        sql3 = sql3 & ",sum(G0C428) as tb1_G0C428"
        sql3 = sql3 & ",sum(G0C429) as tb1_G0C429"
        sql3 = sql3 & ",sum(G0C430) as tb1_G0C430"
        sql3 = sql3 & ",sum(G0C431) as tb1_G0C431"
        sql3 = sql3 & ",sum(G0C432) as tb1_G0C432"
        sql3 = sql3 & ",sum(G0C433) as tb1_G0C433"
        sql3 = sql3 & ",sum(G0C434) as tb1_G0C434"
        sql3 = sql3 & ",sum(G0C435) as tb1_G0C435"
        sql3 = sql3 & ",sum(G0C436) as tb1_G0C436"
        sql3 = sql3 & ",sum(G0C437) as tb1_G0C437"
        sql3 = sql3 & ",sum(G0C486) as tb1_G0C486"
        sql3 = sql3 & ",sum(G0C487) as tb1_G0C487"
        sql3 = sql3 & ",sum(G0C488) as tb1_G0C488"
        sql3 = sql3 & ",sum(G0C489) as tb1_G0C489"
        sql3 = sql3 & ",sum(G0C490) as tb1_G0C490"
        sql3 = sql3 & ",sum(G0C491) as tb1_G0C491"
        sql3 = sql3 & ",sum(G0C492) as tb1_G0C492"
        sql3 = sql3 & ",sum(G0C493) as tb1_G0C493"
        sql3 = sql3 & ",sum(G0C494) as tb1_G0C494"
        sql3 = sql3 & ",sum(G0C495) as tb1_G0C495"
        sql3 = sql3 & ",sum(G0C496) as tb1_G0C496"
        sql3 = sql3 & ",sum(G0C497) as tb1_G0C497"
        sql3 = sql3 & ",sum(G0C498) as tb1_G0C498"
        sql3 = sql3 & ",sum(G0C499) as tb1_G0C499"
        sql3 = sql3 & ",sum(G0C500) as tb1_G0C500"
        sql3 = sql3 & ",sum(G0C501) as tb1_G0C501"
        sql3 = sql3 & ",sum(G0C502) as tb1_G0C502"
        sql3 = sql3 & ",sum(G0C503) as tb1_G0C503"
        sql3 = sql3 & ",sum(G0C504) as tb1_G0C504"
        sql3 = sql3 & ",sum(G0C505) as tb1_G0C505"
        sql3 = sql3 & ",sum(G0C506) as tb1_G0C506"
        sql3 = sql3 & ",sum(G0C507) as tb1_G0C507"
        sql3 = sql3 & ",sum(G0C508) as tb1_G0C508"
        sql3 = sql3 & ",sum(G0C509) as tb1_G0C509"
        sql3 = sql3 & ",sum(G0C593) as tb1_G0C593"
        sql3 = sql3 & ",sum(G0C594) as tb1_G0C594"
        sql3 = sql3 & ",sum(G0C595) as tb1_G0C595"
        sql3 = sql3 & ",sum(G0C596) as tb1_G0C596"
        ' The source rows and the total row share the GETUC04 table; the total row is kept out of
        ' the sum only by the hcd band above.
        sql3 = sql3 & " from GETUC04 as tb1"
        ' sql2 supplies the WHERE, the g_add test and the GROUP BY, and ends the statement with
        ' its semicolon.
        sql3 = sql3 & sql2

        Try

            ' The first round trip is only the existence test for the target row.
            dR = db.ExecuteSql2(sql1, -1)

            ' A row is inserted only when none exists, so running this again for the same month
            ' does not create duplicates. An existing row is not reset to zero here; it is
            ' overwritten by the UPDATE further down.
            If dR.HasRows = False Then

                ' The insert runs while the existence-check reader is still open; that reader is
                ' disposed on the next line.
                db.ExecuteSql(sqlins, -1)

            End If
            ' The first reader is closed before the variable is reused for the sum query.
            dR.Dispose()

            ' Runs the aggregate over the source band selected by sql2.
            dR = db.ExecuteSql2(sql3, -1)

            ' With no matching source rows there is nothing to copy, so the total row keeps
            ' whatever it already held: the fresh zeros after an insert, or the totals from an
            ' earlier run.
            If dR.HasRows Then
                ' Only the first row is read; the grouping guarantees there is no second one.
                dR.Read()
                ' Each sum is pasted into the statement as the text form of the reader value, in
                ' the same column order as the sum query.
                Dim sqlupd1 As String = "update GETUC04 set "
                sqlupd1 = sqlupd1 & " G0C294 = " & dR("tb1_G0C294")
                sqlupd1 = sqlupd1 & ",G0C295 = " & dR("tb1_G0C295")
                sqlupd1 = sqlupd1 & ",G0C296 = " & dR("tb1_G0C296")
                sqlupd1 = sqlupd1 & ",G0C297 = " & dR("tb1_G0C297")
                sqlupd1 = sqlupd1 & ",G0C298 = " & dR("tb1_G0C298")
                sqlupd1 = sqlupd1 & ",G0C299 = " & dR("tb1_G0C299")
                sqlupd1 = sqlupd1 & ",G0C300 = " & dR("tb1_G0C300")
                sqlupd1 = sqlupd1 & ",G0C301 = " & dR("tb1_G0C301")
                sqlupd1 = sqlupd1 & ",G0C302 = " & dR("tb1_G0C302")
                sqlupd1 = sqlupd1 & ",G0C303 = " & dR("tb1_G0C303")
                sqlupd1 = sqlupd1 & ",G0C304 = " & dR("tb1_G0C304")
                sqlupd1 = sqlupd1 & ",G0C305 = " & dR("tb1_G0C305")
                sqlupd1 = sqlupd1 & ",G0C306 = " & dR("tb1_G0C306")
                sqlupd1 = sqlupd1 & ",G0C307 = " & dR("tb1_G0C307")
                sqlupd1 = sqlupd1 & ",G0C308 = " & dR("tb1_G0C308")
                sqlupd1 = sqlupd1 & ",G0C309 = " & dR("tb1_G0C309")
                sqlupd1 = sqlupd1 & ",G0C310 = " & dR("tb1_G0C310")
                sqlupd1 = sqlupd1 & ",G0C311 = " & dR("tb1_G0C311")
                sqlupd1 = sqlupd1 & ",G0C312 = " & dR("tb1_G0C312")
                sqlupd1 = sqlupd1 & ",G0C313 = " & dR("tb1_G0C313")
                sqlupd1 = sqlupd1 & ",G0C314 = " & dR("tb1_G0C314")
                sqlupd1 = sqlupd1 & ",G0C315 = " & dR("tb1_G0C315")
                sqlupd1 = sqlupd1 & ",G0C316 = " & dR("tb1_G0C316")
                sqlupd1 = sqlupd1 & ",G0C317 = " & dR("tb1_G0C317")
                sqlupd1 = sqlupd1 & ",G0C318 = " & dR("tb1_G0C318")
                sqlupd1 = sqlupd1 & ",G0C319 = " & dR("tb1_G0C319")
                sqlupd1 = sqlupd1 & ",G0C320 = " & dR("tb1_G0C320")
                sqlupd1 = sqlupd1 & ",G0C321 = " & dR("tb1_G0C321")
                sqlupd1 = sqlupd1 & ",G0C322 = " & dR("tb1_G0C322")
                sqlupd1 = sqlupd1 & ",G0C323 = " & dR("tb1_G0C323")
                sqlupd1 = sqlupd1 & ",G0C324 = " & dR("tb1_G0C324")
                sqlupd1 = sqlupd1 & ",G0C325 = " & dR("tb1_G0C325")
                sqlupd1 = sqlupd1 & ",G0C326 = " & dR("tb1_G0C326")
                sqlupd1 = sqlupd1 & ",G0C327 = " & dR("tb1_G0C327")
                sqlupd1 = sqlupd1 & ",G0C328 = " & dR("tb1_G0C328")
                sqlupd1 = sqlupd1 & ",G0C329 = " & dR("tb1_G0C329")
                sqlupd1 = sqlupd1 & ",G0C330 = " & dR("tb1_G0C330")
                sqlupd1 = sqlupd1 & ",G0C331 = " & dR("tb1_G0C331")
                sqlupd1 = sqlupd1 & ",G0C332 = " & dR("tb1_G0C332")
                sqlupd1 = sqlupd1 & ",G0C333 = " & dR("tb1_G0C333")
                sqlupd1 = sqlupd1 & ",G0C334 = " & dR("tb1_G0C334")
                sqlupd1 = sqlupd1 & ",G0C335 = " & dR("tb1_G0C335")
                sqlupd1 = sqlupd1 & ",G0C336 = " & dR("tb1_G0C336")
                sqlupd1 = sqlupd1 & ",G0C337 = " & dR("tb1_G0C337")
                sqlupd1 = sqlupd1 & ",G0C338 = " & dR("tb1_G0C338")
                sqlupd1 = sqlupd1 & ",G0C339 = " & dR("tb1_G0C339")
                sqlupd1 = sqlupd1 & ",G0C340 = " & dR("tb1_G0C340")
                sqlupd1 = sqlupd1 & ",G0C341 = " & dR("tb1_G0C341")
                sqlupd1 = sqlupd1 & ",G0C342 = " & dR("tb1_G0C342")
                sqlupd1 = sqlupd1 & ",G0C343 = " & dR("tb1_G0C343")
                sqlupd1 = sqlupd1 & ",G0C344 = " & dR("tb1_G0C344")
                sqlupd1 = sqlupd1 & ",G0C345 = " & dR("tb1_G0C345")
                sqlupd1 = sqlupd1 & ",G0C346 = " & dR("tb1_G0C346")
                sqlupd1 = sqlupd1 & ",G0C347 = " & dR("tb1_G0C347")
                sqlupd1 = sqlupd1 & ",G0C420 = " & dR("tb1_G0C420")
                sqlupd1 = sqlupd1 & ",G0C421 = " & dR("tb1_G0C421")
                sqlupd1 = sqlupd1 & ",G0C422 = " & dR("tb1_G0C422")
                sqlupd1 = sqlupd1 & ",G0C423 = " & dR("tb1_G0C423")
                sqlupd1 = sqlupd1 & ",G0C424 = " & dR("tb1_G0C424")
                sqlupd1 = sqlupd1 & ",G0C425 = " & dR("tb1_G0C425")
                sqlupd1 = sqlupd1 & ",G0C426 = " & dR("tb1_G0C426")
                sqlupd1 = sqlupd1 & ",G0C427 = " & dR("tb1_G0C427")
                sqlupd1 = sqlupd1 & ",G0C428 = " & dR("tb1_G0C428")
                sqlupd1 = sqlupd1 & ",G0C429 = " & dR("tb1_G0C429")
                sqlupd1 = sqlupd1 & ",G0C430 = " & dR("tb1_G0C430")
                sqlupd1 = sqlupd1 & ",G0C431 = " & dR("tb1_G0C431")
                sqlupd1 = sqlupd1 & ",G0C432 = " & dR("tb1_G0C432")
                sqlupd1 = sqlupd1 & ",G0C433 = " & dR("tb1_G0C433")
                sqlupd1 = sqlupd1 & ",G0C434 = " & dR("tb1_G0C434")
                sqlupd1 = sqlupd1 & ",G0C435 = " & dR("tb1_G0C435")
                sqlupd1 = sqlupd1 & ",G0C436 = " & dR("tb1_G0C436")
                sqlupd1 = sqlupd1 & ",G0C437 = " & dR("tb1_G0C437")
                sqlupd1 = sqlupd1 & ",G0C486 = " & dR("tb1_G0C486")
                sqlupd1 = sqlupd1 & ",G0C487 = " & dR("tb1_G0C487")
                sqlupd1 = sqlupd1 & ",G0C488 = " & dR("tb1_G0C488")
                sqlupd1 = sqlupd1 & ",G0C489 = " & dR("tb1_G0C489")
                sqlupd1 = sqlupd1 & ",G0C490 = " & dR("tb1_G0C490")
                sqlupd1 = sqlupd1 & ",G0C491 = " & dR("tb1_G0C491")
                sqlupd1 = sqlupd1 & ",G0C492 = " & dR("tb1_G0C492")
                sqlupd1 = sqlupd1 & ",G0C493 = " & dR("tb1_G0C493")
                sqlupd1 = sqlupd1 & ",G0C494 = " & dR("tb1_G0C494")
                sqlupd1 = sqlupd1 & ",G0C495 = " & dR("tb1_G0C495")
                sqlupd1 = sqlupd1 & ",G0C496 = " & dR("tb1_G0C496")
                sqlupd1 = sqlupd1 & ",G0C497 = " & dR("tb1_G0C497")
                sqlupd1 = sqlupd1 & ",G0C498 = " & dR("tb1_G0C498")
                sqlupd1 = sqlupd1 & ",G0C499 = " & dR("tb1_G0C499")
                sqlupd1 = sqlupd1 & ",G0C500 = " & dR("tb1_G0C500")
                sqlupd1 = sqlupd1 & ",G0C501 = " & dR("tb1_G0C501")
                sqlupd1 = sqlupd1 & ",G0C502 = " & dR("tb1_G0C502")
                sqlupd1 = sqlupd1 & ",G0C503 = " & dR("tb1_G0C503")
                sqlupd1 = sqlupd1 & ",G0C504 = " & dR("tb1_G0C504")
                sqlupd1 = sqlupd1 & ",G0C505 = " & dR("tb1_G0C505")
                sqlupd1 = sqlupd1 & ",G0C506 = " & dR("tb1_G0C506")
                sqlupd1 = sqlupd1 & ",G0C507 = " & dR("tb1_G0C507")
                sqlupd1 = sqlupd1 & ",G0C508 = " & dR("tb1_G0C508")
                sqlupd1 = sqlupd1 & ",G0C509 = " & dR("tb1_G0C509")
                sqlupd1 = sqlupd1 & ",G0C593 = " & dR("tb1_G0C593")
                sqlupd1 = sqlupd1 & ",G0C594 = " & dR("tb1_G0C594")
                sqlupd1 = sqlupd1 & ",G0C595 = " & dR("tb1_G0C595")
                sqlupd1 = sqlupd1 & ",G0C596 = " & dR("tb1_G0C596")
                ' The UPDATE statement has no tb1 alias, so the prefix is stripped from the
                ' target-row filter; the statement therefore writes only the row tested or
                ' inserted above.
                sqlupd1 = sqlupd1 & G報告.Replace("tb1.", "")

                ' The sums reach the total row only here; an exception in this step leaves the row
                ' as it was after the insert step.
                db.ExecuteSql(sqlupd1, -1)
            End If

            ' Set last inside Try, so True means the existence check, any insert and any update
            ' all completed.
            rtn = True

        Catch ex As Exception
            ' The exception message carries only the method name; the database error is kept as
            ' the inner exception.
            Throw New System.Exception("GC0集04", ex)

        Finally
            ' Runs on both success and failure, disposing the sum reader or, if the failure came
            ' earlier, the first reader again.
            If dR IsNot Nothing Then dR.Dispose()
        End Try

        ' Reached only when no exception was thrown, so the value returned here is always True.
        Return rtn

    End Function

End Class
