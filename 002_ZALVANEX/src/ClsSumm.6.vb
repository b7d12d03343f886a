' Recomputes one summary row of table GETUB02 by summing the numeric columns of other rows that
' share its year, month and tcd. The method first makes sure the target row exists, inserting a
' zero-filled row keyed by the shared values if none matches. It then runs a grouped SUM over
' source rows chosen by an hcd range and a flag in 報告マスタ, and writes each sum back into the target
' row with an UPDATE. All inputs come from the shared fields gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv, which must be set before the call, and gchkkey is overwritten as a side
' effect. The steps run strictly as check, optional insert, sum, then update, with each reader
' released before the next statement.
Imports System.Data.Odbc
Imports E = System.Data.Entity
Imports System.Data.OleDb

Partial Public Class ClsSumm


    ''' <summary>
    ''' Whenever this returns normally it returns True, because every failure is rethrown wrapped in
    ''' a new exception. A caller that tests for False therefore never sees it and must catch the
    ''' exception instead.
    ''' </summary>
    Public Function GB0集92() As Boolean

        ' One reader variable is reused, first for the existence check and then for the sum query,
        ' so the Finally block only has to release whichever reader it holds last.
        Dim rs As OdbcDataReader = Nothing
        ' Stays False unless every step, up to and including the optional update, has finished.
        Dim b As Boolean = False
        Dim INSERTSQL As String

        ' Shared by the existence check and, with the alias removed, by the UPDATE, so both
        ' address exactly the same row.
        Dim WHERESQL As String = ""
        ' Despite its name, this holds only the WHERE and GROUP BY tail that is appended to the
        ' sum query.
        Dim SELECTSQL As String
        Dim CHKSQL As String
        Dim SQL As String

        ' Year and year-month come from Date values in fixed formats, and the numbers are
        ' left-padded with zeros. For example, tcd 5, hcd 888 and div 1 give "05", "888" and "01",
        ' so the key is the 4-digit year, the 6-digit year-month, then "0588801", 17 characters in
        ' all. A value wider than its pad keeps all of its digits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' nendo and tuki are compared as quoted text built from the default string conversion of
        ' the Dates, not from the formats used for chkkey. The INSERT uses the same conversion, so
        ' a row inserted here is found by this condition on the next run. tcd and hcd go in
        ' unquoted as numbers.
        WHERESQL = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString


        ' Matching hcd to the requested value pins the target to the summary row itself. div is
        ' not part of the match, so a row with the same year, month, tcd and hcd but a different
        ' div counts as existing and is the one updated.
        WHERESQL = WHERESQL & " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        ' Only whether any row comes back is used; the selected column is never read.
        CHKSQL = "select tcd from " & "GETUB02" & " as tb1"
        CHKSQL += WHERESQL

        ' The column list and the VALUES list are matched purely by position, so any column added
        ' or removed here needs a value at the same place below. Columns g0b328 to g0b334 are
        ' inserted but are neither summed nor updated, so they keep the 0 written here.
        INSERTSQL = "insert into " & "GETUB02" & " ("
        INSERTSQL += " nendo"
        INSERTSQL += ",tuki"
        INSERTSQL += ",tcd"
        INSERTSQL += ",hcd"
        INSERTSQL += ",div"
        INSERTSQL += ",chkkey"
        INSERTSQL += ",g0b220"
        INSERTSQL += ",g0b221"
        INSERTSQL += ",g0b222"
        INSERTSQL += ",g0b223"
        INSERTSQL += ",g0b224"
        INSERTSQL += ",g0b225"
        INSERTSQL += ",g0b226"
        INSERTSQL += ",g0b228"
        INSERTSQL += ",g0b229"
        INSERTSQL += ",g0b231"
        INSERTSQL += ",g0b232"
        INSERTSQL += ",g0b233"
        INSERTSQL += ",g0b234"
        INSERTSQL += ",g0b235"
        INSERTSQL += ",g0b236"
        INSERTSQL += ",g0b237"
        INSERTSQL += ",g0b238"
        INSERTSQL += ",g0b239"
        INSERTSQL += ",g0b240"
        INSERTSQL += ",g0b241"
        INSERTSQL += ",g0b242"
        INSERTSQL += ",g0b243"
        INSERTSQL += ",g0b244"
        INSERTSQL += ",g0b246"
        INSERTSQL += ",g0b247"
        INSERTSQL += ",g0b248"
        INSERTSQL += ",g0b249"
        INSERTSQL += ",g0b250"
        INSERTSQL += ",g0b251"
        INSERTSQL += ",g0b252"
        INSERTSQL += ",g0b253"
        INSERTSQL += ",g0b254"
        INSERTSQL += ",g0b255"
        INSERTSQL += ",g0b256"
        INSERTSQL += ",g0b257"
        INSERTSQL += ",g0b258"
        INSERTSQL += ",g0b259"
        INSERTSQL += ",g0b260"
        INSERTSQL += ",g0b278"
        INSERTSQL += ",g0b279"
        INSERTSQL += ",g0b280"
        INSERTSQL += ",g0b281"
        INSERTSQL += ",g0b282"
        INSERTSQL += ",g0b283"
        INSERTSQL += ",g0b284"
        INSERTSQL += ",g0b285"
        INSERTSQL += ",g0b286"
        INSERTSQL += ",g0b287"
        INSERTSQL += ",g0b288"
        ' sel takes the last value of the first run of zeros, and cdate and fdate take the two
        ' now() values that follow it.
        INSERTSQL += ",sel"
        INSERTSQL += ",cdate"
        INSERTSQL += ",fdate"
        INSERTSQL += ",g0b293"
        INSERTSQL += ",g0b294"
        INSERTSQL += ",g0b295"
        INSERTSQL += ",g0b296"
        INSERTSQL += ",g0b297"
        INSERTSQL += ",g0b298"
        INSERTSQL += ",g0b299"
        INSERTSQL += ",g0b300"
        INSERTSQL += ",g0b301"
        INSERTSQL += ",g0b302"
        INSERTSQL += ",g0b303"
        INSERTSQL += ",g0b304"
        INSERTSQL += ",g0b305"
        INSERTSQL += ",g0b306"
        INSERTSQL += ",g0b307"
        INSERTSQL += ",g0b308"
        INSERTSQL += ",g0b309"
        INSERTSQL += ",g0b310"
        INSERTSQL += ",g0b311"
        INSERTSQL += ",g0b312"
        INSERTSQL += ",g0b313"
        INSERTSQL += ",g0b314"
        INSERTSQL += ",g0b315"
        INSERTSQL += ",g0b316"
        INSERTSQL += ",g0b317"
        INSERTSQL += ",g0b318"
        INSERTSQL += ",g0b319"
        INSERTSQL += ",g0b320"
        INSERTSQL += ",g0b321"
        INSERTSQL += ",g0b322"
        INSERTSQL += ",g0b323"
        INSERTSQL += ",g0b325"
        INSERTSQL += ",g0b328"
        INSERTSQL += ",g0b329"
        INSERTSQL += ",g0b330"
        INSERTSQL += ",g0b331"
        INSERTSQL += ",g0b332"
        INSERTSQL += ",g0b333"
        INSERTSQL += ",g0b334"
        INSERTSQL += ",g0b473"
        INSERTSQL += ",g0b474"
        INSERTSQL += ",g0b475"
        INSERTSQL += ",g0b476"
        INSERTSQL += ",g0b477"
        INSERTSQL += ",g0b478"
        INSERTSQL += ",g0b479"
        INSERTSQL += ",g0b480"
        INSERTSQL += ",g0b481"
        INSERTSQL += ",g0b482"
        INSERTSQL += ",g0b483"
        INSERTSQL += ",g0b484"
        INSERTSQL += ",g0b485"
        INSERTSQL += ",g0b486"
        INSERTSQL += ",g0b487"
        INSERTSQL += ",g0b488"
        INSERTSQL += ",g0b489"
        INSERTSQL += ",g0b490"
        INSERTSQL += ",g0b491"
        INSERTSQL += ",g0b492"
        INSERTSQL += ")"
        ' After the six key values come 50 zeros (49 g0b columns plus sel), two now() calls, and
        ' 59 zeros for g0b293 through g0b492, which matches the column list one for one.
        INSERTSQL += " VALUES("
        ' Built with the same Date-to-text conversion as the WHERE clauses, so the inserted row is
        ' matched by the check and the update.
        INSERTSQL += " '" & gﾈﾝﾄﾞ & "'"
        INSERTSQL += ",'" & gﾈﾝｹﾞﾂ & "'"
        INSERTSQL += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        INSERTSQL += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        INSERTSQL += "," & gdiv.ToString
        INSERTSQL += ",'" & gchkkey & "'"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        ' now() is evaluated by the database, so both timestamps come from the server clock at
        ' insert time.
        INSERTSQL += ", now()"
        INSERTSQL += ", now()"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ",0"
        INSERTSQL += ");"

        '注意!　インサート後、必ず「Reader Is Nothing」のエラーが発生するので、インサート時、ReaderをClose・Disposeする事！


        SELECTSQL = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Chooses which hcd values feed the sum, and each range leaves out the target's own hcd.
        ' With 888, rows 300 to 887 are summed and the 888 row is excluded. With 0, rows 1 to 887
        ' are summed, and with 999 rows 1 to 299. The 888 and 999 ranges split 1 to 887 at
        ' 299/300, so together they cover the same rows as 0. Any other value adds no hcd
        ' condition, so every hcd of that tcd, including the target row itself, enters the sum.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            Case 0  '全ての表
                SELECTSQL = SELECTSQL & " and tb1.hcd between 1   and 887 "

            Case 888 '市町村
                SELECTSQL = SELECTSQL & " and tb1.hcd between 300 and 887 "

            Case 999 '都道府県
                SELECTSQL = SELECTSQL & " and tb1.hcd between 1   and 299 "

        End Select

        ' Correlated subquery: a source row counts only if its tcd/hcd pair has g_add = 1 in
        ' 報告マスタ. A pair with no master row yields NULL, the comparison is not true, and the row is
        ' left out.
        SELECTSQL = SELECTSQL & " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"


        ' The WHERE fixes all three grouping columns, so the query returns at most one row. It
        ' returns none when no source row passes the filters.
        SELECTSQL = SELECTSQL & " group by nendo, tuki, tcd;"

        ' Each sum is aliased with a tb1_ prefix, and the UPDATE reads it back by that exact name,
        ' so the alias here and the name read below must be renamed together.
        SQL = "select "
        SQL += " sum(G0B220) as tb1_G0B220"
        SQL += ",sum(G0B221) as tb1_G0B221"
        SQL += ",sum(G0B222) as tb1_G0B222"
        SQL += ",sum(G0B223) as tb1_G0B223"
        SQL += ",sum(G0B224) as tb1_G0B224"
        SQL += ",sum(G0B225) as tb1_G0B225"
        SQL += ",sum(G0B226) as tb1_G0B226"
        SQL += ",sum(G0B228) as tb1_G0B228"
        SQL += ",sum(G0B229) as tb1_G0B229"
        SQL += ",sum(G0B231) as tb1_G0B231"
        SQL += ",sum(G0B232) as tb1_G0B232"
        SQL += ",sum(G0B233) as tb1_G0B233"
        SQL += ",sum(G0B234) as tb1_G0B234"
        SQL += ",sum(G0B235) as tb1_G0B235"
        SQL += ",sum(G0B236) as tb1_G0B236"
        SQL += ",sum(G0B237) as tb1_G0B237"
        SQL += ",sum(G0B238) as tb1_G0B238"
        SQL += ",sum(G0B239) as tb1_G0B239"
        SQL += ",sum(G0B240) as tb1_G0B240"
        SQL += ",sum(G0B241) as tb1_G0B241"
        SQL += ",sum(G0B242) as tb1_G0B242"
        SQL += ",sum(G0B243) as tb1_G0B243"
        SQL += ",sum(G0B244) as tb1_G0B244"
        SQL += ",sum(G0B246) as tb1_G0B246"
        SQL += ",sum(G0B247) as tb1_G0B247"
        SQL += ",sum(G0B248) as tb1_G0B248"
        SQL += ",sum(G0B249) as tb1_G0B249"
        SQL += ",sum(G0B250) as tb1_G0B250"
        SQL += ",sum(G0B251) as tb1_G0B251"
        SQL += ",sum(G0B252) as tb1_G0B252"
        SQL += ",sum(G0B253) as tb1_G0B253"
        SQL += ",sum(G0B254) as tb1_G0B254"
        SQL += ",sum(G0B255) as tb1_G0B255"
        SQL += ",sum(G0B256) as tb1_G0B256"
        SQL += ",sum(G0B257) as tb1_G0B257"
        SQL += ",sum(G0B258) as tb1_G0B258"
        SQL += ",sum(G0B259) as tb1_G0B259"
        SQL += ",sum(G0B260) as tb1_G0B260"
        SQL += ",sum(G0B278) as tb1_G0B278"
        SQL += ",sum(G0B279) as tb1_G0B279"
        SQL += ",sum(G0B280) as tb1_G0B280"
        SQL += ",sum(G0B281) as tb1_G0B281"
        SQL += ",sum(G0B282) as tb1_G0B282"
        SQL += ",sum(G0B283) as tb1_G0B283"
        SQL += ",sum(G0B284) as tb1_G0B284"
        SQL += ",sum(G0B285) as tb1_G0B285"
        SQL += ",sum(G0B286) as tb1_G0B286"
        SQL += ",sum(G0B287) as tb1_G0B287"
        SQL += ",sum(G0B288) as tb1_G0B288"
        SQL += ",sum(G0B293) as tb1_G0B293"
        SQL += ",sum(G0B294) as tb1_G0B294"
        SQL += ",sum(G0B295) as tb1_G0B295"
        SQL += ",sum(G0B296) as tb1_G0B296"
        SQL += ",sum(G0B297) as tb1_G0B297"
        SQL += ",sum(G0B298) as tb1_G0B298"
        SQL += ",sum(G0B299) as tb1_G0B299"
        SQL += ",sum(G0B300) as tb1_G0B300"
        SQL += ",sum(G0B301) as tb1_G0B301"
        SQL += ",sum(G0B302) as tb1_G0B302"
        SQL += ",sum(G0B303) as tb1_G0B303"
        SQL += ",sum(G0B304) as tb1_G0B304"
        SQL += ",sum(G0B305) as tb1_G0B305"
        SQL += ",sum(G0B306) as tb1_G0B306"
        SQL += ",sum(G0B307) as tb1_G0B307"
        SQL += ",sum(G0B308) as tb1_G0B308"
        SQL += ",sum(G0B309) as tb1_G0B309"
        SQL += ",sum(G0B310) as tb1_G0B310"
        SQL += ",sum(G0B311) as tb1_G0B311"
        SQL += ",sum(G0B312) as tb1_G0B312"
        SQL += ",sum(G0B313) as tb1_G0B313"
        SQL += ",sum(G0B314) as tb1_G0B314"
        SQL += ",sum(G0B315) as tb1_G0B315"
        SQL += ",sum(G0B316) as tb1_G0B316"
        SQL += ",sum(G0B317) as tb1_G0B317"
        SQL += ",sum(G0B318) as tb1_G0B318"
        SQL += ",sum(G0B319) as tb1_G0B319"
        SQL += ",sum(G0B320) as tb1_G0B320"
        SQL += ",sum(G0B321) as tb1_G0B321"
        SQL += ",sum(G0B322) as tb1_G0B322"
        SQL += ",sum(G0B323) as tb1_G0B323"
        SQL += ",sum(G0B325) as tb1_G0B325"
        SQL += ",sum(G0B473) as tb1_G0B473"
        SQL += ",sum(G0B474) as tb1_G0B474"
        SQL += ",sum(G0B475) as tb1_G0B475"
        SQL += ",sum(G0B476) as tb1_G0B476"
        SQL += ",sum(G0B477) as tb1_G0B477"
        SQL += ",sum(G0B478) as tb1_G0B478"
        SQL += ",sum(G0B479) as tb1_G0B479"
        SQL += ",sum(G0B480) as tb1_G0B480"
        SQL += ",sum(G0B481) as tb1_G0B481"
        SQL += ",sum(G0B482) as tb1_G0B482"
        SQL += ",sum(G0B483) as tb1_G0B483"
        SQL += ",sum(G0B484) as tb1_G0B484"
        SQL += ",sum(G0B485) as tb1_G0B485"
        SQL += ",sum(G0B486) as tb1_G0B486"
        SQL += ",sum(G0B487) as tb1_G0B487"
        SQL += ",sum(G0B488) as tb1_G0B488"
        SQL += ",sum(G0B489) as tb1_G0B489"
        SQL += ",sum(G0B490) as tb1_G0B490"
        SQL += ",sum(G0B491) as tb1_G0B491"
        SQL += ",sum(G0B492) as tb1_G0B492"
        ' Source rows and the summary row live in the same table, which is why the hcd ranges
        ' above must exclude the target hcd to avoid summing a previous total into itself.
        SQL += " from " & "GETUB02" & " as tb1"
        SQL += SELECTSQL

        Try

            ' Passes the existence check to db.ExecuteSql2 and keeps the returned reader; only
            ' HasRows is used.
            rs = db.ExecuteSql2(CHKSQL, -1)

            ' When no target row exists, the check reader is released before the insert, as the
            ' note above requires, and a zero-filled row is added so the later UPDATE has a row to
            ' change.
            If Not rs.HasRows Then
                rs.Dispose()
                db.ExecuteSql(INSERTSQL, -1)
            End If

            ' Releases the check reader when the row already existed; in the insert branch it was
            ' already disposed and this call repeats the Dispose.
            rs.Dispose()

            ' Replaces rs with the sum reader, so from here on the Finally block releases this
            ' reader.
            rs = db.ExecuteSql2(SQL, -1) '列の内容を取り出し

            ' With no qualifying source rows, no update happens and the target keeps its current
            ' values: zeros if it was just inserted, or the totals left by an earlier run
            ' otherwise.
            If rs.HasRows Then

                ' Moves onto the single grouped row; the GROUP BY guarantees no second row.
                rs.Read()
                '集計結果でレコード更新
                Dim UPDATESQL As String = "update " & "GETUB02" & " set "
                ' Each sum is turned into text and spliced into the SET list, so the database
                ' receives the literal value that the reader returned.
                UPDATESQL &= " G0B220 = " & rs("tb1_G0B220")
                UPDATESQL &= ",G0B221 = " & rs("tb1_G0B221")
                UPDATESQL &= ",G0B222 = " & rs("tb1_G0B222")
                UPDATESQL &= ",G0B223 = " & rs("tb1_G0B223")
                UPDATESQL &= ",G0B224 = " & rs("tb1_G0B224")
                UPDATESQL &= ",G0B225 = " & rs("tb1_G0B225")
                UPDATESQL &= ",G0B226 = " & rs("tb1_G0B226")
                UPDATESQL &= ",G0B228 = " & rs("tb1_G0B228")
                UPDATESQL &= ",G0B229 = " & rs("tb1_G0B229")
                UPDATESQL &= ",G0B231 = " & rs("tb1_G0B231")
                UPDATESQL &= ",G0B232 = " & rs("tb1_G0B232")
                UPDATESQL &= ",G0B233 = " & rs("tb1_G0B233")
                UPDATESQL &= ",G0B234 = " & rs("tb1_G0B234")
                UPDATESQL &= ",G0B235 = " & rs("tb1_G0B235")
                UPDATESQL &= ",G0B236 = " & rs("tb1_G0B236")
                UPDATESQL &= ",G0B237 = " & rs("tb1_G0B237")
                UPDATESQL &= ",G0B238 = " & rs("tb1_G0B238")
                UPDATESQL &= ",G0B239 = " & rs("tb1_G0B239")
                UPDATESQL &= ",G0B240 = " & rs("tb1_G0B240")
                UPDATESQL &= ",G0B241 = " & rs("tb1_G0B241")
                UPDATESQL &= ",G0B242 = " & rs("tb1_G0B242")
                UPDATESQL &= ",G0B243 = " & rs("tb1_G0B243")
                UPDATESQL &= ",G0B244 = " & rs("tb1_G0B244")
                UPDATESQL &= ",G0B246 = " & rs("tb1_G0B246")
                UPDATESQL &= ",G0B247 = " & rs("tb1_G0B247")
                UPDATESQL &= ",G0B248 = " & rs("tb1_G0B248")
                UPDATESQL &= ",G0B249 = " & rs("tb1_G0B249")
                UPDATESQL &= ",G0B250 = " & rs("tb1_G0B250")
                UPDATESQL &= ",G0B251 = " & rs("tb1_G0B251")
                UPDATESQL &= ",G0B252 = " & rs("tb1_G0B252")
                UPDATESQL &= ",G0B253 = " & rs("tb1_G0B253")
                UPDATESQL &= ",G0B254 = " & rs("tb1_G0B254")
                UPDATESQL &= ",G0B255 = " & rs("tb1_G0B255")
                UPDATESQL &= ",G0B256 = " & rs("tb1_G0B256")
                UPDATESQL &= ",G0B257 = " & rs("tb1_G0B257")
                UPDATESQL &= ",G0B258 = " & rs("tb1_G0B258")
                UPDATESQL &= ",G0B259 = " & rs("tb1_G0B259")
                UPDATESQL &= ",G0B260 = " & rs("tb1_G0B260")
                UPDATESQL &= ",G0B278 = " & rs("tb1_G0B278")
                UPDATESQL &= ",G0B279 = " & rs("tb1_G0B279")
                UPDATESQL &= ",G0B280 = " & rs("tb1_G0B280")
                UPDATESQL &= ",G0B281 = " & rs("tb1_G0B281")
                UPDATESQL &= ",G0B282 = " & rs("tb1_G0B282")
                UPDATESQL &= ",G0B283 = " & rs("tb1_G0B283")
                UPDATESQL &= ",G0B284 = " & rs("tb1_G0B284")
                UPDATESQL &= ",G0B285 = " & rs("tb1_G0B285")
                UPDATESQL &= ",G0B286 = " & rs("tb1_G0B286")
                UPDATESQL &= ",G0B287 = " & rs("tb1_G0B287")
                UPDATESQL &= ",G0B288 = " & rs("tb1_G0B288")
                UPDATESQL &= ",G0B293 = " & rs("tb1_G0B293")
                UPDATESQL &= ",G0B294 = " & rs("tb1_G0B294")
                UPDATESQL &= ",G0B295 = " & rs("tb1_G0B295")
                UPDATESQL &= ",G0B296 = " & rs("tb1_G0B296")
                UPDATESQL &= ",G0B297 = " & rs("tb1_G0B297")
                UPDATESQL &= ",G0B298 = " & rs("tb1_G0B298")
                UPDATESQL &= ",G0B299 = " & rs("tb1_G0B299")
                UPDATESQL &= ",G0B300 = " & rs("tb1_G0B300")
                UPDATESQL &= ",G0B301 = " & rs("tb1_G0B301")
                UPDATESQL &= ",G0B302 = " & rs("tb1_G0B302")
                UPDATESQL &= ",G0B303 = " & rs("tb1_G0B303")
                UPDATESQL &= ",G0B304 = " & rs("tb1_G0B304")
                UPDATESQL &= ",G0B305 = " & rs("tb1_G0B305")
                UPDATESQL &= ",G0B306 = " & rs("tb1_G0B306")
                UPDATESQL &= ",G0B307 = " & rs("tb1_G0B307")
                UPDATESQL &= ",G0B308 = " & rs("tb1_G0B308")
                UPDATESQL &= ",G0B309 = " & rs("tb1_G0B309")
                UPDATESQL &= ",G0B310 = " & rs("tb1_G0B310")
                UPDATESQL &= ",G0B311 = " & rs("tb1_G0B311")
                UPDATESQL &= ",G0B312 = " & rs("tb1_G0B312")
                UPDATESQL &= ",G0B313 = " & rs("tb1_G0B313")
                UPDATESQL &= ",G0B314 = " & rs("tb1_G0B314")
                UPDATESQL &= ",G0B315 = " & rs("tb1_G0B315")
                UPDATESQL &= ",G0B316 = " & rs("tb1_G0B316")
                UPDATESQL &= ",G0B317 = " & rs("tb1_G0B317")
                UPDATESQL &= ",G0B318 = " & rs("tb1_G0B318")
                UPDATESQL &= ",G0B319 = " & rs("tb1_G0B319")
                UPDATESQL &= ",G0B320 = " & rs("tb1_G0B320")
                UPDATESQL &= ",G0B321 = " & rs("tb1_G0B321")
                UPDATESQL &= ",G0B322 = " & rs("tb1_G0B322")
                UPDATESQL &= ",G0B323 = " & rs("tb1_G0B323")
                ' g0b325 is the last of the lower-numbered columns written here; g0b328 to g0b334,
                ' sel, cdate and fdate are left untouched.
                UPDATESQL &= ",G0B325 = " & rs("tb1_G0B325")
                UPDATESQL &= ",G0B473 = " & rs("tb1_G0B473")
                UPDATESQL &= ",G0B474 = " & rs("tb1_G0B474")
                UPDATESQL &= ",G0B475 = " & rs("tb1_G0B475")
                UPDATESQL &= ",G0B476 = " & rs("tb1_G0B476")
                UPDATESQL &= ",G0B477 = " & rs("tb1_G0B477")
                UPDATESQL &= ",G0B478 = " & rs("tb1_G0B478")
                UPDATESQL &= ",G0B479 = " & rs("tb1_G0B479")
                UPDATESQL &= ",G0B480 = " & rs("tb1_G0B480")
                UPDATESQL &= ",G0B481 = " & rs("tb1_G0B481")
                UPDATESQL &= ",G0B482 = " & rs("tb1_G0B482")
                UPDATESQL &= ",G0B483 = " & rs("tb1_G0B483")
                UPDATESQL &= ",G0B484 = " & rs("tb1_G0B484")
                UPDATESQL &= ",G0B485 = " & rs("tb1_G0B485")
                UPDATESQL &= ",G0B486 = " & rs("tb1_G0B486")
                UPDATESQL &= ",G0B487 = " & rs("tb1_G0B487")
                UPDATESQL &= ",G0B488 = " & rs("tb1_G0B488")
                UPDATESQL &= ",G0B489 = " & rs("tb1_G0B489")
                UPDATESQL &= ",G0B490 = " & rs("tb1_G0B490")
                UPDATESQL &= ",G0B491 = " & rs("tb1_G0B491")
                UPDATESQL &= ",G0B492 = " & rs("tb1_G0B492")

                ' The UPDATE names the table without the tb1 alias, so the alias prefix is
                ' stripped. That leaves the same nendo, tuki, tcd and hcd condition used by the
                ' existence check, and every row it matches is updated regardless of div.
                UPDATESQL &= WHERESQL.Replace("tb1.", "")
                db.ExecuteSql(UPDATESQL, -1)

            End If

            ' Reached only after the check, the optional insert, the sum and the optional update
            ' have all completed without an exception.
            b = True

        Catch ex As Exception
            ' The method name becomes the message and the original error is kept as
            ' InnerException, so callers can trace which summary step failed.
            Throw New Exception("GB0集92", ex)
        Finally
            ' Covers the sum reader, and also the check reader if an error came before it was
            ' disposed.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        ' Always True at this point, since every failing path leaves through the Catch block.
        Return b
    End Function

End Class
