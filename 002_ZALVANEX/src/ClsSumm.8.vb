' Rolls the g0c columns of GETUC02 up into one target row, whose keys come from the shared fields
' gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv; these must be set before GC0集02 is called.
' The method checks whether the target row exists and inserts a zero-filled one if not. It then
' sums 108 g0c columns over rows with the same nendo, tuki and tcd whose hcd falls in a range
' chosen by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and whose 報告マスタ entry has g_add = 1, and writes those sums into the
' target row. The insert column list, the SELECT sums and the UPDATE assignments name the same
' columns and must be kept in step. Every statement is concatenated SQL text run through db.
Option Explicit On

Partial Public Class ClsSumm

    ''' <summary>
    ''' Takes no parameters and reads everything from class or shared state. It returns True on
    ''' every normal exit, because each failure is rethrown from the Catch block, so a caller never
    ''' sees False.
    ''' </summary>
    Public Function GC0集02() As Boolean
        ' One variable holds the check reader and then the aggregate reader, so the Finally block
        ' can dispose whichever reader is current when control leaves.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False

        ' The key concatenates gﾈﾝﾄﾞ formatted with "yyyy", gﾈﾝｹﾞﾂ with "yyyyMM", then the three
        ' codes zero-padded to 2, 3 and 2 digits. For example, tcd 5, hcd 12 and div 1 add "05",
        ' "012" and "01", so the key ends in "0501201". Values wider than the pad print in full,
        ' so hcd 1000 would lengthen the key. gchkkey is left holding this key after the call.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' Identifies the single target row by nendo, tuki, tcd and hcd only, so div plays no part
        ' in the existence check or the final update. The insert below writes nendo and tuki with
        ' the same default string conversion used here, so a freshly inserted row matches this
        ' filter.
        Dim whereCTE1 As String = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "'" &
                                 " and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                                 " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        '既存データをチェックする
        Dim sqlCHK As String = "" +
                               "select tcd" +
                               " from GETUC02 as tb1"
        ' Used only to test whether any row matches; the selected column is never read.
        sqlCHK = sqlCHK + whereCTE1
        'データが存在しない場合は、データ作成を行う
        Dim sqlINS As String = "" +
                               "insert into GETUC02 ("
        ' Order here must match the VALUES list position by position. The g0c names must also
        ' match the sums in the SELECT and the assignments in the UPDATE: 180, 187 to 239, 372 to
        ' 395, 438 to 461 and 581 to 586.
        sqlINS = sqlINS + " nendo"
        sqlINS = sqlINS + ",tuki"
        sqlINS = sqlINS + ",tcd"
        sqlINS = sqlINS + ",hcd"
        sqlINS = sqlINS + ",div"
        sqlINS = sqlINS + ",chkkey"
        sqlINS = sqlINS + ",g0c180"
        sqlINS = sqlINS + ",g0c187"
        sqlINS = sqlINS + ",g0c188"
        sqlINS = sqlINS + ",g0c189"
        sqlINS = sqlINS + ",g0c190"
        sqlINS = sqlINS + ",g0c191"
        sqlINS = sqlINS + ",g0c192"
        sqlINS = sqlINS + ",g0c193"
        sqlINS = sqlINS + ",g0c194"
        sqlINS = sqlINS + ",g0c195"
        sqlINS = sqlINS + ",g0c196"
        sqlINS = sqlINS + ",g0c197"
        sqlINS = sqlINS + ",g0c198"
        sqlINS = sqlINS + ",g0c199"
        sqlINS = sqlINS + ",g0c200"
        sqlINS = sqlINS + ",g0c201"
        sqlINS = sqlINS + ",g0c202"
        sqlINS = sqlINS + ",g0c203"
        sqlINS = sqlINS + ",g0c204"
        sqlINS = sqlINS + ",g0c205"
        sqlINS = sqlINS + ",g0c206"
        sqlINS = sqlINS + ",g0c207"
        sqlINS = sqlINS + ",g0c208"
        sqlINS = sqlINS + ",g0c209"
        sqlINS = sqlINS + ",g0c210"
        sqlINS = sqlINS + ",g0c211"
        sqlINS = sqlINS + ",g0c212"
        sqlINS = sqlINS + ",g0c213"
        sqlINS = sqlINS + ",g0c214"
        sqlINS = sqlINS + ",g0c215"
        sqlINS = sqlINS + ",g0c216"
        sqlINS = sqlINS + ",g0c217"
        sqlINS = sqlINS + ",g0c218"
        sqlINS = sqlINS + ",g0c219"
        sqlINS = sqlINS + ",g0c220"
        sqlINS = sqlINS + ",g0c221"
        sqlINS = sqlINS + ",g0c222"
        sqlINS = sqlINS + ",g0c223"
        sqlINS = sqlINS + ",g0c224"
        sqlINS = sqlINS + ",g0c225"
        sqlINS = sqlINS + ",g0c226"
        sqlINS = sqlINS + ",g0c227"
        sqlINS = sqlINS + ",g0c228"
        sqlINS = sqlINS + ",g0c229"
        sqlINS = sqlINS + ",g0c230"
        sqlINS = sqlINS + ",g0c231"
        sqlINS = sqlINS + ",g0c232"
        sqlINS = sqlINS + ",g0c233"
        sqlINS = sqlINS + ",g0c234"
        sqlINS = sqlINS + ",g0c235"
        sqlINS = sqlINS + ",g0c236"
        sqlINS = sqlINS + ",g0c237"
        sqlINS = sqlINS + ",g0c238"
        sqlINS = sqlINS + ",g0c239"
        sqlINS = sqlINS + ",g0c372"
        sqlINS = sqlINS + ",g0c373"
        sqlINS = sqlINS + ",g0c374"
        sqlINS = sqlINS + ",g0c375"
        sqlINS = sqlINS + ",g0c376"
        sqlINS = sqlINS + ",g0c377"
        sqlINS = sqlINS + ",g0c378"
        sqlINS = sqlINS + ",g0c379"
        sqlINS = sqlINS + ",g0c380"
        sqlINS = sqlINS + ",g0c381"
        sqlINS = sqlINS + ",g0c382"
        sqlINS = sqlINS + ",g0c383"
        sqlINS = sqlINS + ",g0c384"
        sqlINS = sqlINS + ",g0c385"
        sqlINS = sqlINS + ",g0c386"
        sqlINS = sqlINS + ",g0c387"
        sqlINS = sqlINS + ",g0c388"
        sqlINS = sqlINS + ",g0c389"
        sqlINS = sqlINS + ",g0c390"
        sqlINS = sqlINS + ",g0c391"
        sqlINS = sqlINS + ",g0c392"
        sqlINS = sqlINS + ",g0c393"
        sqlINS = sqlINS + ",g0c394"
        sqlINS = sqlINS + ",g0c395"
        sqlINS = sqlINS + ",g0c438"
        sqlINS = sqlINS + ",g0c439"
        sqlINS = sqlINS + ",g0c440"
        sqlINS = sqlINS + ",g0c441"
        sqlINS = sqlINS + ",g0c442"
        sqlINS = sqlINS + ",g0c443"
        sqlINS = sqlINS + ",g0c444"
        sqlINS = sqlINS + ",g0c445"
        sqlINS = sqlINS + ",g0c446"
        sqlINS = sqlINS + ",g0c447"
        sqlINS = sqlINS + ",g0c448"
        sqlINS = sqlINS + ",g0c449"
        sqlINS = sqlINS + ",g0c450"
        sqlINS = sqlINS + ",g0c451"
        sqlINS = sqlINS + ",g0c452"
        sqlINS = sqlINS + ",g0c453"
        sqlINS = sqlINS + ",g0c454"
        sqlINS = sqlINS + ",g0c455"
        sqlINS = sqlINS + ",g0c456"
        sqlINS = sqlINS + ",g0c457"
        sqlINS = sqlINS + ",g0c458"
        sqlINS = sqlINS + ",g0c459"
        sqlINS = sqlINS + ",g0c460"
        sqlINS = sqlINS + ",g0c461"
        sqlINS = sqlINS + ",g0c581"
        sqlINS = sqlINS + ",g0c582"
        sqlINS = sqlINS + ",g0c583"
        sqlINS = sqlINS + ",g0c584"
        sqlINS = sqlINS + ",g0c585"
        sqlINS = sqlINS + ",g0c586"
        ' The later UPDATE sets only g0c columns, so sel, cdate and fdate keep the values written
        ' here, or whatever an existing row already had.
        sqlINS = sqlINS + ",sel"
        sqlINS = sqlINS + ",cdate"
        sqlINS = sqlINS + ",fdate"
        sqlINS = sqlINS + ")"
        ' Values follow the column list position by position: five key values, the chkkey, 108
        ' zeros for the g0c columns, one for sel, then two timestamps. Adding or removing a column means adding
        ' or removing its value at the same place.
        sqlINS = sqlINS + " VALUES("
        ' nendo, tuki and chkkey go in as quoted text, while tcd, hcd and div go in as unquoted
        ' numbers, the same way whereCTE1 compares them.
        sqlINS = sqlINS + " '" & gﾈﾝﾄﾞ & "'"
        sqlINS = sqlINS + ",'" & gﾈﾝｹﾞﾂ & "'"
        sqlINS = sqlINS + "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sqlINS = sqlINS + "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sqlINS = sqlINS + "," & gdiv.ToString
        sqlINS = sqlINS + ",'" & gchkkey & "'"
        sqlINS = sqlINS + ",0"  'GC0C180
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"
        ' Last zero, for g0c586; the next value belongs to sel.
        sqlINS = sqlINS + ",0"
        sqlINS = sqlINS + ",0"  'sel
        ' now() is evaluated by the database inside the INSERT, so both timestamps take the
        ' server's clock, not the application's.
        sqlINS = sqlINS + ", now()" '日付　追加
        sqlINS = sqlINS + ", now()" '日付　更新
        sqlINS = sqlINS + ");"

        ' Selects the source rows for the sums. These share nendo, tuki and tcd with the target
        ' row, while hcd is left open here and narrowed just below.
        Dim whereCTE2 As String = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "'" &
                                 " and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The hcd range depends on the target's own hcd. With 888, rows 300 to 887 are summed;
        ' with 999, rows 1 to 299; with 0, rows 1 to 887. Any other value adds no hcd condition,
        ' so every hcd of the tcd is summed, the target row itself included.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            Case 0
                whereCTE2 = whereCTE2 + " and tb1.hcd between 1   and 887 "
            ' The 300–887 and 1–299 ranges together cover exactly 1–887. So once both are computed
            ' from the same data, the row for hcd 0 equals the row for 888 plus the row for 999.
            ' None of the ranges includes 0, 888 or 999, so these summary rows are not added into
            ' one another.
            Case 888
                whereCTE2 = whereCTE2 + " and tb1.hcd between 300 and 887 "
            Case 999
                whereCTE2 = whereCTE2 + " and tb1.hcd between 1   and 299 "
        End Select

        ' Scalar subquery evaluated for each source row. A row with no 報告マスタ entry yields NULL,
        ' which never equals 1, so it is excluded. Under standard SQL, a scalar subquery that
        ' returns more than one row makes the whole query fail.
        whereCTE2 = whereCTE2 + " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"
        ' All three grouping columns are fixed by the WHERE clause, so the query gives at most one
        ' group, and no row at all when nothing passes the filters.
        whereCTE2 = whereCTE2 + " group by nendo, tuki, tcd;"
        Dim sql As String = "select "


        ' Each sum gets a tb1_ alias, and the UPDATE reads values back by these aliases, so a
        ' renamed alias here must be renamed there as well. SUM skips NULLs and yields NULL when
        ' every source value is NULL.
        sql = sql + " sum(G0C180) as tb1_G0C180"
        sql = sql + ",sum(G0C187) as tb1_G0C187"
        sql = sql + ",sum(G0C188) as tb1_G0C188"
        sql = sql + ",sum(G0C189) as tb1_G0C189"
        sql = sql + ",sum(G0C190) as tb1_G0C190"
        sql = sql + ",sum(G0C191) as tb1_G0C191"
        sql = sql + ",sum(G0C192) as tb1_G0C192"
        sql = sql + ",sum(G0C193) as tb1_G0C193"
        sql = sql + ",sum(G0C194) as tb1_G0C194"
        sql = sql + ",sum(G0C195) as tb1_G0C195"
        sql = sql + ",sum(G0C196) as tb1_G0C196"
        sql = sql + ",sum(G0C197) as tb1_G0C197"
        sql = sql + ",sum(G0C198) as tb1_G0C198"
        sql = sql + ",sum(G0C199) as tb1_G0C199"
        sql = sql + ",sum(G0C200) as tb1_G0C200"
        sql = sql + ",sum(G0C201) as tb1_G0C201"
        sql = sql + ",sum(G0C202) as tb1_G0C202"
        sql = sql + ",sum(G0C203) as tb1_G0C203"
        sql = sql + ",sum(G0C204) as tb1_G0C204"
        sql = sql + ",sum(G0C205) as tb1_G0C205"
        sql = sql + ",sum(G0C206) as tb1_G0C206"
        sql = sql + ",sum(G0C207) as tb1_G0C207"
        sql = sql + ",sum(G0C208) as tb1_G0C208"
        sql = sql + ",sum(G0C209) as tb1_G0C209"
        sql = sql + ",sum(G0C210) as tb1_G0C210"
        sql = sql + ",sum(G0C211) as tb1_G0C211"
        sql = sql + ",sum(G0C212) as tb1_G0C212"
        sql = sql + ",sum(G0C213) as tb1_G0C213"
        sql = sql + ",sum(G0C214) as tb1_G0C214"
        sql = sql + ",sum(G0C215) as tb1_G0C215"
        sql = sql + ",sum(G0C216) as tb1_G0C216"
        sql = sql + ",sum(G0C217) as tb1_G0C217"
        sql = sql + ",sum(G0C218) as tb1_G0C218"
        sql = sql + ",sum(G0C219) as tb1_G0C219"
        sql = sql + ",sum(G0C220) as tb1_G0C220"
        sql = sql + ",sum(G0C221) as tb1_G0C221"
        sql = sql + ",sum(G0C222) as tb1_G0C222"
        sql = sql + ",sum(G0C223) as tb1_G0C223"
        sql = sql + ",sum(G0C224) as tb1_G0C224"
        sql = sql + ",sum(G0C225) as tb1_G0C225"
        sql = sql + ",sum(G0C226) as tb1_G0C226"
        sql = sql + ",sum(G0C227) as tb1_G0C227"
        sql = sql + ",sum(G0C228) as tb1_G0C228"
        sql = sql + ",sum(G0C229) as tb1_G0C229"
        sql = sql + ",sum(G0C230) as tb1_G0C230"
        sql = sql + ",sum(G0C231) as tb1_G0C231"
        sql = sql + ",sum(G0C232) as tb1_G0C232"
        sql = sql + ",sum(G0C233) as tb1_G0C233"
        sql = sql + ",sum(G0C234) as tb1_G0C234"
        sql = sql + ",sum(G0C235) as tb1_G0C235"
        sql = sql + ",sum(G0C236) as tb1_G0C236"
        sql = sql + ",sum(G0C237) as tb1_G0C237"
        sql = sql + ",sum(G0C238) as tb1_G0C238"
        sql = sql + ",sum(G0C239) as tb1_G0C239"
        sql = sql + ",sum(G0C372) as tb1_G0C372"
        sql = sql + ",sum(G0C373) as tb1_G0C373"
        sql = sql + ",sum(G0C374) as tb1_G0C374"
        sql = sql + ",sum(G0C375) as tb1_G0C375"
        sql = sql + ",sum(G0C376) as tb1_G0C376"
        sql = sql + ",sum(G0C377) as tb1_G0C377"
        sql = sql + ",sum(G0C378) as tb1_G0C378"
        sql = sql + ",sum(G0C379) as tb1_G0C379"
        sql = sql + ",sum(G0C380) as tb1_G0C380"
        sql = sql + ",sum(G0C381) as tb1_G0C381"
        sql = sql + ",sum(G0C382) as tb1_G0C382"
        sql = sql + ",sum(G0C383) as tb1_G0C383"
        sql = sql + ",sum(G0C384) as tb1_G0C384"
        sql = sql + ",sum(G0C385) as tb1_G0C385"
        sql = sql + ",sum(G0C386) as tb1_G0C386"
        sql = sql + ",sum(G0C387) as tb1_G0C387"
        sql = sql + ",sum(G0C388) as tb1_G0C388"
        sql = sql + ",sum(G0C389) as tb1_G0C389"
        sql = sql + ",sum(G0C390) as tb1_G0C390"
        sql = sql + ",sum(G0C391) as tb1_G0C391"
        sql = sql + ",sum(G0C392) as tb1_G0C392"
        sql = sql + ",sum(G0C393) as tb1_G0C393"
        sql = sql + ",sum(G0C394) as tb1_G0C394"
        sql = sql + ",sum(G0C395) as tb1_G0C395"
        sql = sql + ",sum(G0C438) as tb1_G0C438"
        sql = sql + ",sum(G0C439) as tb1_G0C439"
        sql = sql + ",sum(G0C440) as tb1_G0C440"
        sql = sql + ",sum(G0C441) as tb1_G0C441"
        sql = sql + ",sum(G0C442) as tb1_G0C442"
        sql = sql + ",sum(G0C443) as tb1_G0C443"
        sql = sql + ",sum(G0C444) as tb1_G0C444"
        sql = sql + ",sum(G0C445) as tb1_G0C445"
        sql = sql + ",sum(G0C446) as tb1_G0C446"
        sql = sql + ",sum(G0C447) as tb1_G0C447"
        sql = sql + ",sum(G0C448) as tb1_G0C448"
        sql = sql + ",sum(G0C449) as tb1_G0C449"
        sql = sql + ",sum(G0C450) as tb1_G0C450"
        sql = sql + ",sum(G0C451) as tb1_G0C451"
        sql = sql + ",sum(G0C452) as tb1_G0C452"
        sql = sql + ",sum(G0C453) as tb1_G0C453"
        sql = sql + ",sum(G0C454) as tb1_G0C454"
        sql = sql + ",sum(G0C455) as tb1_G0C455"
        sql = sql + ",sum(G0C456) as tb1_G0C456"
        sql = sql + ",sum(G0C457) as tb1_G0C457"
        sql = sql + ",sum(G0C458) as tb1_G0C458"
        sql = sql + ",sum(G0C459) as tb1_G0C459"
        sql = sql + ",sum(G0C460) as tb1_G0C460"
        sql = sql + ",sum(G0C461) as tb1_G0C461"
        sql = sql + ",sum(G0C581) as tb1_G0C581"
        sql = sql + ",sum(G0C582) as tb1_G0C582"
        sql = sql + ",sum(G0C583) as tb1_G0C583"
        sql = sql + ",sum(G0C584) as tb1_G0C584"
        sql = sql + ",sum(G0C585) as tb1_G0C585"
        sql = sql + ",sum(G0C586) as tb1_G0C586"
        ' Reads and writes the same table. The source ranges exclude the target's hcd whenever
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 888 or 999.
        sql = sql + " from GETUC02 as tb1"
        sql = sql + whereCTE2

        ' Order inside the block matters: the existence check and possible insert must finish
        ' before the UPDATE, which changes only rows that already exist.
        Try
            ' Only HasRows is consulted, so the reader is never advanced.
            dr = db.ExecuteSql2(sqlCHK, -1)
            If dr.HasRows Then
                'データが存在する場合
            Else
                'データが存在しない場合、データ作成
                db.ExecuteSql(sqlINS, -1)
            End If
            ' Closes the check reader before dr is reassigned; otherwise it would stay open with
            ' no variable left to dispose it.
            dr.Dispose()

            dr = db.ExecuteSql2(sql, -1)
            ' When no source row passes the filters, the update is skipped. The target row then
            ' keeps its inserted zeros or its earlier sums rather than being reset.
            If dr.HasRows Then
                ' A single Read suffices because the grouping yields at most one row.
                dr.Read()
                Dim sqlupd As String = "update GETUC02 set "
                ' Each sum is spliced into the statement using its default string conversion, in
                ' the same column order as the SELECT.
                sqlupd &= " G0C180 = " & dr("tb1_G0C180")
                sqlupd &= ",G0C187 = " & dr("tb1_G0C187")
                sqlupd &= ",G0C188 = " & dr("tb1_G0C188")
                sqlupd &= ",G0C189 = " & dr("tb1_G0C189")
                sqlupd &= ",G0C190 = " & dr("tb1_G0C190")
                sqlupd &= ",G0C191 = " & dr("tb1_G0C191")
                sqlupd &= ",G0C192 = " & dr("tb1_G0C192")
                sqlupd &= ",G0C193 = " & dr("tb1_G0C193")
                sqlupd &= ",G0C194 = " & dr("tb1_G0C194")
                sqlupd &= ",G0C195 = " & dr("tb1_G0C195")
                sqlupd &= ",G0C196 = " & dr("tb1_G0C196")
                sqlupd &= ",G0C197 = " & dr("tb1_G0C197")
                sqlupd &= ",G0C198 = " & dr("tb1_G0C198")
                sqlupd &= ",G0C199 = " & dr("tb1_G0C199")
                sqlupd &= ",G0C200 = " & dr("tb1_G0C200")
                sqlupd &= ",G0C201 = " & dr("tb1_G0C201")
                sqlupd &= ",G0C202 = " & dr("tb1_G0C202")
                sqlupd &= ",G0C203 = " & dr("tb1_G0C203")
                sqlupd &= ",G0C204 = " & dr("tb1_G0C204")
                sqlupd &= ",G0C205 = " & dr("tb1_G0C205")
                sqlupd &= ",G0C206 = " & dr("tb1_G0C206")
                sqlupd &= ",G0C207 = " & dr("tb1_G0C207")
                sqlupd &= ",G0C208 = " & dr("tb1_G0C208")
                sqlupd &= ",G0C209 = " & dr("tb1_G0C209")
                sqlupd &= ",G0C210 = " & dr("tb1_G0C210")
                sqlupd &= ",G0C211 = " & dr("tb1_G0C211")
                sqlupd &= ",G0C212 = " & dr("tb1_G0C212")
                sqlupd &= ",G0C213 = " & dr("tb1_G0C213")
                sqlupd &= ",G0C214 = " & dr("tb1_G0C214")
                sqlupd &= ",G0C215 = " & dr("tb1_G0C215")
                sqlupd &= ",G0C216 = " & dr("tb1_G0C216")
                sqlupd &= ",G0C217 = " & dr("tb1_G0C217")
                sqlupd &= ",G0C218 = " & dr("tb1_G0C218")
                sqlupd &= ",G0C219 = " & dr("tb1_G0C219")
                sqlupd &= ",G0C220 = " & dr("tb1_G0C220")
                sqlupd &= ",G0C221 = " & dr("tb1_G0C221")
                sqlupd &= ",G0C222 = " & dr("tb1_G0C222")
                sqlupd &= ",G0C223 = " & dr("tb1_G0C223")
                sqlupd &= ",G0C224 = " & dr("tb1_G0C224")
                sqlupd &= ",G0C225 = " & dr("tb1_G0C225")
                sqlupd &= ",G0C226 = " & dr("tb1_G0C226")
                sqlupd &= ",G0C227 = " & dr("tb1_G0C227")
                sqlupd &= ",G0C228 = " & dr("tb1_G0C228")
                sqlupd &= ",G0C229 = " & dr("tb1_G0C229")
                sqlupd &= ",G0C230 = " & dr("tb1_G0C230")
                sqlupd &= ",G0C231 = " & dr("tb1_G0C231")
                sqlupd &= ",G0C232 = " & dr("tb1_G0C232")
                sqlupd &= ",G0C233 = " & dr("tb1_G0C233")
                sqlupd &= ",G0C234 = " & dr("tb1_G0C234")
                sqlupd &= ",G0C235 = " & dr("tb1_G0C235")
                sqlupd &= ",G0C236 = " & dr("tb1_G0C236")
                sqlupd &= ",G0C237 = " & dr("tb1_G0C237")
                sqlupd &= ",G0C238 = " & dr("tb1_G0C238")
                sqlupd &= ",G0C239 = " & dr("tb1_G0C239")
                sqlupd &= ",G0C372 = " & dr("tb1_G0C372")
                sqlupd &= ",G0C373 = " & dr("tb1_G0C373")
                sqlupd &= ",G0C374 = " & dr("tb1_G0C374")
                sqlupd &= ",G0C375 = " & dr("tb1_G0C375")
                sqlupd &= ",G0C376 = " & dr("tb1_G0C376")
                sqlupd &= ",G0C377 = " & dr("tb1_G0C377")
                sqlupd &= ",G0C378 = " & dr("tb1_G0C378")
                sqlupd &= ",G0C379 = " & dr("tb1_G0C379")
                sqlupd &= ",G0C380 = " & dr("tb1_G0C380")
                sqlupd &= ",G0C381 = " & dr("tb1_G0C381")
                sqlupd &= ",G0C382 = " & dr("tb1_G0C382")
                sqlupd &= ",G0C383 = " & dr("tb1_G0C383")
                sqlupd &= ",G0C384 = " & dr("tb1_G0C384")
                sqlupd &= ",G0C385 = " & dr("tb1_G0C385")
                sqlupd &= ",G0C386 = " & dr("tb1_G0C386")
                sqlupd &= ",G0C387 = " & dr("tb1_G0C387")
                sqlupd &= ",G0C388 = " & dr("tb1_G0C388")
                sqlupd &= ",G0C389 = " & dr("tb1_G0C389")
                sqlupd &= ",G0C390 = " & dr("tb1_G0C390")
                sqlupd &= ",G0C391 = " & dr("tb1_G0C391")
                sqlupd &= ",G0C392 = " & dr("tb1_G0C392")
                sqlupd &= ",G0C393 = " & dr("tb1_G0C393")
                sqlupd &= ",G0C394 = " & dr("tb1_G0C394")
                sqlupd &= ",G0C395 = " & dr("tb1_G0C395")
                sqlupd &= ",G0C438 = " & dr("tb1_G0C438")
                sqlupd &= ",G0C439 = " & dr("tb1_G0C439")
                sqlupd &= ",G0C440 = " & dr("tb1_G0C440")
                sqlupd &= ",G0C441 = " & dr("tb1_G0C441")
                sqlupd &= ",G0C442 = " & dr("tb1_G0C442")
                sqlupd &= ",G0C443 = " & dr("tb1_G0C443")
                sqlupd &= ",G0C444 = " & dr("tb1_G0C444")
                sqlupd &= ",G0C445 = " & dr("tb1_G0C445")
                sqlupd &= ",G0C446 = " & dr("tb1_G0C446")
                sqlupd &= ",G0C447 = " & dr("tb1_G0C447")
                sqlupd &= ",G0C448 = " & dr("tb1_G0C448")
                sqlupd &= ",G0C449 = " & dr("tb1_G0C449")
                sqlupd &= ",G0C450 = " & dr("tb1_G0C450")
                sqlupd &= ",G0C451 = " & dr("tb1_G0C451")
                sqlupd &= ",G0C452 = " & dr("tb1_G0C452")
                sqlupd &= ",G0C453 = " & dr("tb1_G0C453")
                sqlupd &= ",G0C454 = " & dr("tb1_G0C454")
                sqlupd &= ",G0C455 = " & dr("tb1_G0C455")
                sqlupd &= ",G0C456 = " & dr("tb1_G0C456")
                sqlupd &= ",G0C457 = " & dr("tb1_G0C457")
                sqlupd &= ",G0C458 = " & dr("tb1_G0C458")
                sqlupd &= ",G0C459 = " & dr("tb1_G0C459")
                sqlupd &= ",G0C460 = " & dr("tb1_G0C460")
                sqlupd &= ",G0C461 = " & dr("tb1_G0C461")
                sqlupd &= ",G0C581 = " & dr("tb1_G0C581")
                sqlupd &= ",G0C582 = " & dr("tb1_G0C582")
                sqlupd &= ",G0C583 = " & dr("tb1_G0C583")
                sqlupd &= ",G0C584 = " & dr("tb1_G0C584")
                sqlupd &= ",G0C585 = " & dr("tb1_G0C585")
                sqlupd &= ",G0C586 = " & dr("tb1_G0C586")
                ' whereCTE1 was written for the tb1 alias, which this UPDATE does not declare, so
                ' the prefix is stripped. The result targets the same row the check looked for.
                sqlupd = sqlupd + whereCTE1.Replace("tb1.", "")
                db.ExecuteSql(sqlupd, -1)

            End If

            ' Reached only when every statement above completed without an exception.
            rtn = True

        Catch ex As Exception
            ' Rethrows with the method name as the message and the original exception as
            ' InnerException, so the real cause is found there.
            Throw New Exception("GC0集02", ex)
        Finally
            ' Disposes the reader still referenced. That is the aggregate reader after a normal
            ' run, or the check reader if the aggregate query itself failed.
            If dr IsNot Nothing Then dr.Dispose()

        End Try

        ' Here rtn is always True, since every failing path has already thrown.
        Return rtn

    End Function

End Class
