' Builds monthly totals in the GETUC02 table for one year, one tcd value and one target code held
' in gikbn1. First it calls cm.Data_Insert once for each month from gskbn1 to gskbn2. Then one
' grouped query sums 108 G0C columns over every row whose HCD maps to NEWHCD = gikbn1 in 保険者マスタ.
' Each grouped month's sums are written back with an UPDATE to the row whose hcd equals gikbn1.
' The updates sit between BeginTransaction and CommitTransaction. The method either returns True
' or throws, with the message prefixed by its own name.
Imports System.Data.Odbc

Partial Public Class ClsSummGpig

    ''' <summary>
    ''' Reads its inputs only from shared class state: gﾈﾝﾄﾞ as the year, gskbn1 and gskbn2 as the
    ''' month range, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as tcd, gikbn1 as both the NEWHCD filter and the target hcd, and
    ''' gdiv. Takes no parameters.
    ''' </summary>
    Public Function 合_GC合02() As Boolean

        Dim _reader As OdbcDataReader = Nothing
        ' Becomes True only after the commit; every failure path rethrows, so a caller never sees
        ' False returned.
        Dim _ret As Boolean = False

        Dim _sql1 As String
        Dim _sql2 As String
        Dim _sqlWhere As String
        Dim _sqlWhere2 As String
        ' tuki1 is the loop cursor and tuki2 the inclusive end; the query below still uses gskbn1
        ' and gskbn2 directly, so advancing tuki1 does not change the SQL range.
        Dim tuki1 As String = gskbn1
        Dim tuki2 As String = gskbn2

        ' The exit test sits after the insert, so the body runs at least once: the first month is
        ' inserted even when gskbn1 is already past gskbn2.
        Do
            ' The year, cursor month, tcd, gikbn1 and gdiv go to cm.Data_Insert for table GETUC02.
            ' The year, month, tcd and gikbn1 are the same values the UPDATE's WHERE later matches
            ' on. The tcd, gikbn1 and gdiv values go through ToString and then CType to Integer,
            ' so a non-numeric value throws here, before the Try block and before any transaction
            ' call.
            cm.Data_Insert("GETUC02", CType(gﾈﾝﾄﾞ, String), tuki1, CType(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString, Integer), CType(gikbn1.ToString, Integer), CType(gdiv.ToString, Integer))

            ' DateAdd parses tuki1 as a date and returns a Date one month later; assigning it back
            ' to the String variable stores that Date's text form.
            tuki1 = DateAdd("m", 1, tuki1)

            ' This is a string comparison, so the loop stops correctly only when the text form
            ' from DateAdd orders the same way as gskbn2's format, and a later month compares
            ' greater.
            If tuki1 > tuki2 Then
                Exit Do
            End If

        Loop

        ' Year, tcd and the month range are concatenated straight into the SQL text. Year and
        ' months are quoted as strings; tcd and gikbn1 are left unquoted as numbers.
        _sqlWhere = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "'"
        _sqlWhere = _sqlWhere & " and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The clause ends with "and " because the next line appends the subquery condition and
        ' completes it.
        _sqlWhere = _sqlWhere & " and tb1.tuki between '" & gskbn1 & "' and '" & gskbn2 & "' and "
        ' The correlated subquery looks up each GETUC02 row's own TCD and HCD in 保険者マスタ and keeps
        ' the row only if its NEWHCD equals gikbn1. Several HCDs can map to one NEWHCD, and their
        ' rows are what the sums add together.
        _sqlWhere = _sqlWhere & " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString
        ' Although named as a WHERE string, this also carries GROUP BY and the closing semicolon,
        ' so it must be appended after the FROM clause and last. Grouping by nendo, tuki and tcd
        ' gives one result row per month in range, since year and tcd are fixed by the filter.
        _sqlWhere = _sqlWhere & " group by nendo, tuki, tcd;"

        ' The select list sums 108 columns in four runs plus one single column: G0C180,
        ' G0C187–G0C239 (53), G0C372–G0C395 (24), G0C438–G0C461 (24) and G0C581–G0C586 (6). Each
        ' sum gets a tb1_ alias that the UPDATE below reads by name, so adding or dropping a
        ' column means editing both lists.
        _sql1 = "select "
        _sql1 = _sql1 & " NENDO"
        _sql1 = _sql1 & ",TUKI"
        _sql1 = _sql1 & ",TCD"
        _sql1 = _sql1 & ",sum(G0C180) as tb1_G0C180"
        _sql1 = _sql1 & ",sum(G0C187) as tb1_G0C187"
        _sql1 = _sql1 & ",sum(G0C188) as tb1_G0C188"
        _sql1 = _sql1 & ",sum(G0C189) as tb1_G0C189"
        _sql1 = _sql1 & ",sum(G0C190) as tb1_G0C190"
        _sql1 = _sql1 & ",sum(G0C191) as tb1_G0C191"
        _sql1 = _sql1 & ",sum(G0C192) as tb1_G0C192"
        _sql1 = _sql1 & ",sum(G0C193) as tb1_G0C193"
        _sql1 = _sql1 & ",sum(G0C194) as tb1_G0C194"
        _sql1 = _sql1 & ",sum(G0C195) as tb1_G0C195"
        _sql1 = _sql1 & ",sum(G0C196) as tb1_G0C196"
        _sql1 = _sql1 & ",sum(G0C197) as tb1_G0C197"
        _sql1 = _sql1 & ",sum(G0C198) as tb1_G0C198"
        _sql1 = _sql1 & ",sum(G0C199) as tb1_G0C199"
        _sql1 = _sql1 & ",sum(G0C200) as tb1_G0C200"
        _sql1 = _sql1 & ",sum(G0C201) as tb1_G0C201"
        _sql1 = _sql1 & ",sum(G0C202) as tb1_G0C202"
        _sql1 = _sql1 & ",sum(G0C203) as tb1_G0C203"
        _sql1 = _sql1 & ",sum(G0C204) as tb1_G0C204"
        _sql1 = _sql1 & ",sum(G0C205) as tb1_G0C205"
        _sql1 = _sql1 & ",sum(G0C206) as tb1_G0C206"
        _sql1 = _sql1 & ",sum(G0C207) as tb1_G0C207"
        _sql1 = _sql1 & ",sum(G0C208) as tb1_G0C208"
        _sql1 = _sql1 & ",sum(G0C209) as tb1_G0C209"
        _sql1 = _sql1 & ",sum(G0C210) as tb1_G0C210"
        _sql1 = _sql1 & ",sum(G0C211) as tb1_G0C211"
        _sql1 = _sql1 & ",sum(G0C212) as tb1_G0C212"
        _sql1 = _sql1 & ",sum(G0C213) as tb1_G0C213"
        _sql1 = _sql1 & ",sum(G0C214) as tb1_G0C214"
        _sql1 = _sql1 & ",sum(G0C215) as tb1_G0C215"
        _sql1 = _sql1 & ",sum(G0C216) as tb1_G0C216"
        _sql1 = _sql1 & ",sum(G0C217) as tb1_G0C217"
        _sql1 = _sql1 & ",sum(G0C218) as tb1_G0C218"
        _sql1 = _sql1 & ",sum(G0C219) as tb1_G0C219"
        _sql1 = _sql1 & ",sum(G0C220) as tb1_G0C220"
        _sql1 = _sql1 & ",sum(G0C221) as tb1_G0C221"
        _sql1 = _sql1 & ",sum(G0C222) as tb1_G0C222"
        _sql1 = _sql1 & ",sum(G0C223) as tb1_G0C223"
        _sql1 = _sql1 & ",sum(G0C224) as tb1_G0C224"
        _sql1 = _sql1 & ",sum(G0C225) as tb1_G0C225"
        _sql1 = _sql1 & ",sum(G0C226) as tb1_G0C226"
        _sql1 = _sql1 & ",sum(G0C227) as tb1_G0C227"
        _sql1 = _sql1 & ",sum(G0C228) as tb1_G0C228"
        _sql1 = _sql1 & ",sum(G0C229) as tb1_G0C229"
        _sql1 = _sql1 & ",sum(G0C230) as tb1_G0C230"
        _sql1 = _sql1 & ",sum(G0C231) as tb1_G0C231"
        _sql1 = _sql1 & ",sum(G0C232) as tb1_G0C232"
        _sql1 = _sql1 & ",sum(G0C233) as tb1_G0C233"
        _sql1 = _sql1 & ",sum(G0C234) as tb1_G0C234"
        _sql1 = _sql1 & ",sum(G0C235) as tb1_G0C235"
        _sql1 = _sql1 & ",sum(G0C236) as tb1_G0C236"
        _sql1 = _sql1 & ",sum(G0C237) as tb1_G0C237"
        _sql1 = _sql1 & ",sum(G0C238) as tb1_G0C238"
        _sql1 = _sql1 & ",sum(G0C239) as tb1_G0C239"
        _sql1 = _sql1 & ",sum(G0C372) as tb1_G0C372"
        _sql1 = _sql1 & ",sum(G0C373) as tb1_G0C373"
        _sql1 = _sql1 & ",sum(G0C374) as tb1_G0C374"
        _sql1 = _sql1 & ",sum(G0C375) as tb1_G0C375"
        _sql1 = _sql1 & ",sum(G0C376) as tb1_G0C376"
        _sql1 = _sql1 & ",sum(G0C377) as tb1_G0C377"
        _sql1 = _sql1 & ",sum(G0C378) as tb1_G0C378"
        _sql1 = _sql1 & ",sum(G0C379) as tb1_G0C379"
        _sql1 = _sql1 & ",sum(G0C380) as tb1_G0C380"
        _sql1 = _sql1 & ",sum(G0C381) as tb1_G0C381"
        _sql1 = _sql1 & ",sum(G0C382) as tb1_G0C382"
        _sql1 = _sql1 & ",sum(G0C383) as tb1_G0C383"
        _sql1 = _sql1 & ",sum(G0C384) as tb1_G0C384"
        _sql1 = _sql1 & ",sum(G0C385) as tb1_G0C385"
        _sql1 = _sql1 & ",sum(G0C386) as tb1_G0C386"
        _sql1 = _sql1 & ",sum(G0C387) as tb1_G0C387"
        _sql1 = _sql1 & ",sum(G0C388) as tb1_G0C388"
        _sql1 = _sql1 & ",sum(G0C389) as tb1_G0C389"
        _sql1 = _sql1 & ",sum(G0C390) as tb1_G0C390"
        _sql1 = _sql1 & ",sum(G0C391) as tb1_G0C391"
        _sql1 = _sql1 & ",sum(G0C392) as tb1_G0C392"
        _sql1 = _sql1 & ",sum(G0C393) as tb1_G0C393"
        _sql1 = _sql1 & ",sum(G0C394) as tb1_G0C394"
        _sql1 = _sql1 & ",sum(G0C395) as tb1_G0C395"
        _sql1 = _sql1 & ",sum(G0C438) as tb1_G0C438"
        _sql1 = _sql1 & ",sum(G0C439) as tb1_G0C439"
        _sql1 = _sql1 & ",sum(G0C440) as tb1_G0C440"
        _sql1 = _sql1 & ",sum(G0C441) as tb1_G0C441"
        _sql1 = _sql1 & ",sum(G0C442) as tb1_G0C442"
        _sql1 = _sql1 & ",sum(G0C443) as tb1_G0C443"
        _sql1 = _sql1 & ",sum(G0C444) as tb1_G0C444"
        _sql1 = _sql1 & ",sum(G0C445) as tb1_G0C445"
        _sql1 = _sql1 & ",sum(G0C446) as tb1_G0C446"
        _sql1 = _sql1 & ",sum(G0C447) as tb1_G0C447"
        _sql1 = _sql1 & ",sum(G0C448) as tb1_G0C448"
        _sql1 = _sql1 & ",sum(G0C449) as tb1_G0C449"
        _sql1 = _sql1 & ",sum(G0C450) as tb1_G0C450"
        _sql1 = _sql1 & ",sum(G0C451) as tb1_G0C451"
        _sql1 = _sql1 & ",sum(G0C452) as tb1_G0C452"
        _sql1 = _sql1 & ",sum(G0C453) as tb1_G0C453"
        _sql1 = _sql1 & ",sum(G0C454) as tb1_G0C454"
        _sql1 = _sql1 & ",sum(G0C455) as tb1_G0C455"
        _sql1 = _sql1 & ",sum(G0C456) as tb1_G0C456"
        _sql1 = _sql1 & ",sum(G0C457) as tb1_G0C457"
        _sql1 = _sql1 & ",sum(G0C458) as tb1_G0C458"
        _sql1 = _sql1 & ",sum(G0C459) as tb1_G0C459"
        _sql1 = _sql1 & ",sum(G0C460) as tb1_G0C460"
        _sql1 = _sql1 & ",sum(G0C461) as tb1_G0C461"
        _sql1 = _sql1 & ",sum(G0C581) as tb1_G0C581"
        _sql1 = _sql1 & ",sum(G0C582) as tb1_G0C582"
        _sql1 = _sql1 & ",sum(G0C583) as tb1_G0C583"
        _sql1 = _sql1 & ",sum(G0C584) as tb1_G0C584"
        _sql1 = _sql1 & ",sum(G0C585) as tb1_G0C585"
        _sql1 = _sql1 & ",sum(G0C586) as tb1_G0C586"

        ' The alias tb1 is what the correlated subquery's tb1.TCD and tb1.HCD refer to.
        _sql1 = _sql1 & " from GETUC02 as tb1"

        _sql1 = _sql1 & _sqlWhere

        Try
            ' The read and every per-month UPDATE run inside this one transaction, so either all
            ' months are written or, when ConFlg is True, the rollback below undoes them together.
            db.BeginTransaction()

            ' The reader stays open while the loop issues UPDATE statements against the same table
            ' it is reading from.
            _reader = db.ExecuteSql2(_sql1, -1)
            ' When no rows match the filter, nothing is updated, but the commit still runs and the
            ' method returns True.
            If _reader.HasRows Then
                While _reader.Read()

                    ' The month and year for the target row come from the grouped result, not from
                    ' tuki1. Only months that actually had matching source rows receive an UPDATE.
                    _sqlWhere2 = " where nendo = '" & _reader("nendo") & "'"
                    _sqlWhere2 = _sqlWhere2 & " and tuki =  " & "'" & _reader("tuki") & "'"
                    ' The target row is picked by hcd = gikbn1. That is the same number used as
                    ' the NEWHCD filter, so the totals land on the row keyed by the mapped code.
                    _sqlWhere2 = _sqlWhere2 & " and tcd = " & _reader("tcd") & " and hcd = " & gikbn1.ToString

                    ' Each SET term concatenates the reader's summed value as literal text. For
                    ' example, if two source rows in one month hold G0C180 values 3 and 5, the
                    ' statement contains "G0C180 = 8".
                    _sql2 = "update GETUC02 set "
                    _sql2 = _sql2 & " G0C180 = " & _reader("tb1_G0C180")
                    _sql2 = _sql2 & ",G0C187 = " & _reader("tb1_G0C187")
                    _sql2 = _sql2 & ",G0C188 = " & _reader("tb1_G0C188")
                    _sql2 = _sql2 & ",G0C189 = " & _reader("tb1_G0C189")
                    _sql2 = _sql2 & ",G0C190 = " & _reader("tb1_G0C190")
                    _sql2 = _sql2 & ",G0C191 = " & _reader("tb1_G0C191")
                    _sql2 = _sql2 & ",G0C192 = " & _reader("tb1_G0C192")
                    _sql2 = _sql2 & ",G0C193 = " & _reader("tb1_G0C193")
                    _sql2 = _sql2 & ",G0C194 = " & _reader("tb1_G0C194")
                    _sql2 = _sql2 & ",G0C195 = " & _reader("tb1_G0C195")
                    _sql2 = _sql2 & ",G0C196 = " & _reader("tb1_G0C196")
                    _sql2 = _sql2 & ",G0C197 = " & _reader("tb1_G0C197")
                    _sql2 = _sql2 & ",G0C198 = " & _reader("tb1_G0C198")
                    _sql2 = _sql2 & ",G0C199 = " & _reader("tb1_G0C199")
                    _sql2 = _sql2 & ",G0C200 = " & _reader("tb1_G0C200")
                    _sql2 = _sql2 & ",G0C201 = " & _reader("tb1_G0C201")
                    _sql2 = _sql2 & ",G0C202 = " & _reader("tb1_G0C202")
                    _sql2 = _sql2 & ",G0C203 = " & _reader("tb1_G0C203")
                    _sql2 = _sql2 & ",G0C204 = " & _reader("tb1_G0C204")
                    _sql2 = _sql2 & ",G0C205 = " & _reader("tb1_G0C205")
                    _sql2 = _sql2 & ",G0C206 = " & _reader("tb1_G0C206")
                    _sql2 = _sql2 & ",G0C207 = " & _reader("tb1_G0C207")
                    _sql2 = _sql2 & ",G0C208 = " & _reader("tb1_G0C208")
                    _sql2 = _sql2 & ",G0C209 = " & _reader("tb1_G0C209")
                    _sql2 = _sql2 & ",G0C210 = " & _reader("tb1_G0C210")
                    _sql2 = _sql2 & ",G0C211 = " & _reader("tb1_G0C211")
                    _sql2 = _sql2 & ",G0C212 = " & _reader("tb1_G0C212")
                    _sql2 = _sql2 & ",G0C213 = " & _reader("tb1_G0C213")
                    _sql2 = _sql2 & ",G0C214 = " & _reader("tb1_G0C214")
                    _sql2 = _sql2 & ",G0C215 = " & _reader("tb1_G0C215")
                    _sql2 = _sql2 & ",G0C216 = " & _reader("tb1_G0C216")
                    _sql2 = _sql2 & ",G0C217 = " & _reader("tb1_G0C217")
                    _sql2 = _sql2 & ",G0C218 = " & _reader("tb1_G0C218")
                    _sql2 = _sql2 & ",G0C219 = " & _reader("tb1_G0C219")
                    _sql2 = _sql2 & ",G0C220 = " & _reader("tb1_G0C220")
                    _sql2 = _sql2 & ",G0C221 = " & _reader("tb1_G0C221")
                    _sql2 = _sql2 & ",G0C222 = " & _reader("tb1_G0C222")
                    _sql2 = _sql2 & ",G0C223 = " & _reader("tb1_G0C223")
                    _sql2 = _sql2 & ",G0C224 = " & _reader("tb1_G0C224")
                    _sql2 = _sql2 & ",G0C225 = " & _reader("tb1_G0C225")
                    _sql2 = _sql2 & ",G0C226 = " & _reader("tb1_G0C226")
                    _sql2 = _sql2 & ",G0C227 = " & _reader("tb1_G0C227")
                    _sql2 = _sql2 & ",G0C228 = " & _reader("tb1_G0C228")
                    _sql2 = _sql2 & ",G0C229 = " & _reader("tb1_G0C229")
                    _sql2 = _sql2 & ",G0C230 = " & _reader("tb1_G0C230")
                    _sql2 = _sql2 & ",G0C231 = " & _reader("tb1_G0C231")
                    _sql2 = _sql2 & ",G0C232 = " & _reader("tb1_G0C232")
                    _sql2 = _sql2 & ",G0C233 = " & _reader("tb1_G0C233")
                    _sql2 = _sql2 & ",G0C234 = " & _reader("tb1_G0C234")
                    _sql2 = _sql2 & ",G0C235 = " & _reader("tb1_G0C235")
                    _sql2 = _sql2 & ",G0C236 = " & _reader("tb1_G0C236")
                    _sql2 = _sql2 & ",G0C237 = " & _reader("tb1_G0C237")
                    _sql2 = _sql2 & ",G0C238 = " & _reader("tb1_G0C238")
                    _sql2 = _sql2 & ",G0C239 = " & _reader("tb1_G0C239")
                    _sql2 = _sql2 & ",G0C372 = " & _reader("tb1_G0C372")
                    _sql2 = _sql2 & ",G0C373 = " & _reader("tb1_G0C373")
                    _sql2 = _sql2 & ",G0C374 = " & _reader("tb1_G0C374")
                    _sql2 = _sql2 & ",G0C375 = " & _reader("tb1_G0C375")
                    _sql2 = _sql2 & ",G0C376 = " & _reader("tb1_G0C376")
                    _sql2 = _sql2 & ",G0C377 = " & _reader("tb1_G0C377")
                    _sql2 = _sql2 & ",G0C378 = " & _reader("tb1_G0C378")
                    _sql2 = _sql2 & ",G0C379 = " & _reader("tb1_G0C379")
                    _sql2 = _sql2 & ",G0C380 = " & _reader("tb1_G0C380")
                    _sql2 = _sql2 & ",G0C381 = " & _reader("tb1_G0C381")
                    _sql2 = _sql2 & ",G0C382 = " & _reader("tb1_G0C382")
                    _sql2 = _sql2 & ",G0C383 = " & _reader("tb1_G0C383")
                    _sql2 = _sql2 & ",G0C384 = " & _reader("tb1_G0C384")
                    _sql2 = _sql2 & ",G0C385 = " & _reader("tb1_G0C385")
                    _sql2 = _sql2 & ",G0C386 = " & _reader("tb1_G0C386")
                    _sql2 = _sql2 & ",G0C387 = " & _reader("tb1_G0C387")
                    _sql2 = _sql2 & ",G0C388 = " & _reader("tb1_G0C388")
                    _sql2 = _sql2 & ",G0C389 = " & _reader("tb1_G0C389")
                    _sql2 = _sql2 & ",G0C390 = " & _reader("tb1_G0C390")
                    _sql2 = _sql2 & ",G0C391 = " & _reader("tb1_G0C391")
                    _sql2 = _sql2 & ",G0C392 = " & _reader("tb1_G0C392")
                    _sql2 = _sql2 & ",G0C393 = " & _reader("tb1_G0C393")
                    _sql2 = _sql2 & ",G0C394 = " & _reader("tb1_G0C394")
                    _sql2 = _sql2 & ",G0C395 = " & _reader("tb1_G0C395")
                    _sql2 = _sql2 & ",G0C438 = " & _reader("tb1_G0C438")
                    _sql2 = _sql2 & ",G0C439 = " & _reader("tb1_G0C439")
                    _sql2 = _sql2 & ",G0C440 = " & _reader("tb1_G0C440")
                    _sql2 = _sql2 & ",G0C441 = " & _reader("tb1_G0C441")
                    _sql2 = _sql2 & ",G0C442 = " & _reader("tb1_G0C442")
                    _sql2 = _sql2 & ",G0C443 = " & _reader("tb1_G0C443")
                    _sql2 = _sql2 & ",G0C444 = " & _reader("tb1_G0C444")
                    _sql2 = _sql2 & ",G0C445 = " & _reader("tb1_G0C445")
                    _sql2 = _sql2 & ",G0C446 = " & _reader("tb1_G0C446")
                    _sql2 = _sql2 & ",G0C447 = " & _reader("tb1_G0C447")
                    _sql2 = _sql2 & ",G0C448 = " & _reader("tb1_G0C448")
                    _sql2 = _sql2 & ",G0C449 = " & _reader("tb1_G0C449")
                    _sql2 = _sql2 & ",G0C450 = " & _reader("tb1_G0C450")
                    _sql2 = _sql2 & ",G0C451 = " & _reader("tb1_G0C451")
                    _sql2 = _sql2 & ",G0C452 = " & _reader("tb1_G0C452")
                    _sql2 = _sql2 & ",G0C453 = " & _reader("tb1_G0C453")
                    _sql2 = _sql2 & ",G0C454 = " & _reader("tb1_G0C454")
                    _sql2 = _sql2 & ",G0C455 = " & _reader("tb1_G0C455")
                    _sql2 = _sql2 & ",G0C456 = " & _reader("tb1_G0C456")
                    _sql2 = _sql2 & ",G0C457 = " & _reader("tb1_G0C457")
                    _sql2 = _sql2 & ",G0C458 = " & _reader("tb1_G0C458")
                    _sql2 = _sql2 & ",G0C459 = " & _reader("tb1_G0C459")
                    _sql2 = _sql2 & ",G0C460 = " & _reader("tb1_G0C460")
                    _sql2 = _sql2 & ",G0C461 = " & _reader("tb1_G0C461")
                    _sql2 = _sql2 & ",G0C581 = " & _reader("tb1_G0C581")
                    _sql2 = _sql2 & ",G0C582 = " & _reader("tb1_G0C582")
                    _sql2 = _sql2 & ",G0C583 = " & _reader("tb1_G0C583")
                    _sql2 = _sql2 & ",G0C584 = " & _reader("tb1_G0C584")
                    _sql2 = _sql2 & ",G0C585 = " & _reader("tb1_G0C585")
                    _sql2 = _sql2 & ",G0C586 = " & _reader("tb1_G0C586")

                    ' The per-row WHERE is appended after all 108 SET terms; it has no GROUP BY or
                    ' semicolon, unlike the query's WHERE string.
                    _sql2 = _sql2 & _sqlWhere2

                    ' One UPDATE is issued per grouped month. With a range of April to June and
                    ' matching data in all three months, three statements run.
                    db.ExecuteSql(_sql2, -1)
                End While
            End If
            ' The commit runs only after the reader has been fully read and every UPDATE has
            ' succeeded.
            db.CommitTransaction()

            ' Reached only after a successful commit.
            _ret = True

        Catch ex As Exception
            ' RollbackTransaction is called only when ConFlg is True; otherwise the exception is
            ' rethrown without any rollback call.
            If ConFlg = True Then
                db.RollbackTransaction()
            End If

            ' The new exception wraps the original as its inner exception, so the caller gets both
            ' the method-name prefix and the original stack trace.
            Throw New Exception("合_GC合02 " & ex.Message, ex)
        Finally
            ' The Finally block disposes the reader on success and on failure. It is Nothing only
            ' if the failure happened before ExecuteSql2 returned.
            If _reader IsNot Nothing Then
                _reader.Dispose()
            End If
        End Try

        ' Only the success path reaches here, so the value returned is always True.
        Return _ret

    End Function

End Class
