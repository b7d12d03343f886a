' Keeps one summary row per year, month, prefecture code and insurer code in GETUF03, then fills
' its 102 G0F columns with totals from the same table. It reads only values held outside the
' method: the year, year-month, prefecture code, insurer code, division and the db helper. It runs
' three steps in a fixed order. First it checks whether the target row exists and inserts a
' zero-filled one if not. Next it runs a grouped SUM query over the source rows picked by
' insurer-code range and the 報告マスタ flag. Last it writes those sums back with an UPDATE.
Imports System.Data.Odbc
Imports System.IO.Compression
Imports System.Data.OleDb
Imports System.Web.UI

Partial Public Class ClsSumm
#Region "内部データ"
    ''' <summary>
    ''' Returns True whenever it returns at all, because any failure is rethrown wrapped rather than
    ''' turned into False. Existing G0F values in the target row are overwritten only when the SUM
    ''' query finds at least one source row. When no source row matches, the row keeps what it had
    ''' before, which is all zeros if it was just inserted.
    ''' </summary>
    Public Function GF0集03() As Boolean    ' F03集計

        ' GETUF03                                                                        
        Dim d1Reader As OdbcDataReader = Nothing
        ' Only set to True after the check, insert and update have all run without an exception.
        Dim rtn As Boolean = False
        ' The composite key stored in chkkey joins the four-digit year, the six-digit year-month,
        ' and the prefecture, insurer and division codes zero-padded to 2, 3 and 2 digits. For
        ' example, prefecture 5, insurer 7 and division 1 give "05", "007" and "01" after the year
        ' and year-month parts, 17 characters in all. A code wider than its pad width simply makes
        ' the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Identifies the target row by year, month, prefecture and insurer code only. The division
        ' is not part of it, so a row with any div counts as existing and the later UPDATE touches
        ' every div for that key. The year and month are written as quoted strings, while the two
        ' codes go in as bare numbers.
        Dim whereclause = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The "tb1." prefixes are needed here for the aliased SELECT. They are stripped again
        ' before this clause is reused for the UPDATE, which has no alias.
        whereclause = whereclause & " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        ' データの存在チェック
        Dim sqlstring As String = "select tcd from GETUF03 as tb1"
        ' Only whether any row comes back matters; the selected tcd value itself is never read.
        sqlstring &= whereclause


        ' セット(空のデータを書く）
        Dim insertstring As String = "insert into GETUF03 ("
        ' The column list and the VALUES list further down are matched purely by position. Adding
        ' or removing a column here needs the same change in the same place in VALUES, or the
        ' insert shifts values into the wrong columns or fails on a count mismatch.
        insertstring &= " nendo"
        insertstring &= ",tuki"
        insertstring &= ",tcd"
        insertstring &= ",hcd"
        insertstring &= ",div"

        ' Six key columns come first (nendo, tuki, tcd, hcd, div, chkkey), matching the six key
        ' values that open the VALUES list.
        insertstring &= ",chkkey"

        ' First block of summed columns, g0f270 through g0f323, which is 54 columns.
        insertstring &= ",g0f270"
        insertstring &= ",g0f271"
        insertstring &= ",g0f272"
        insertstring &= ",g0f273"
        insertstring &= ",g0f274"
        insertstring &= ",g0f275"
        insertstring &= ",g0f276"
        insertstring &= ",g0f277"
        insertstring &= ",g0f278"
        insertstring &= ",g0f279"
        insertstring &= ",g0f280"
        insertstring &= ",g0f281"
        insertstring &= ",g0f282"
        insertstring &= ",g0f283"
        insertstring &= ",g0f284"
        insertstring &= ",g0f285"
        insertstring &= ",g0f286"
        insertstring &= ",g0f287"
        insertstring &= ",g0f288"
        insertstring &= ",g0f289"
        insertstring &= ",g0f290"
        insertstring &= ",g0f291"
        insertstring &= ",g0f292"
        insertstring &= ",g0f293"
        insertstring &= ",g0f294"
        insertstring &= ",g0f295"
        insertstring &= ",g0f296"
        insertstring &= ",g0f297"
        insertstring &= ",g0f298"
        insertstring &= ",g0f299"
        insertstring &= ",g0f300"
        insertstring &= ",g0f301"
        insertstring &= ",g0f302"
        insertstring &= ",g0f303"
        insertstring &= ",g0f304"
        insertstring &= ",g0f305"
        insertstring &= ",g0f306"
        insertstring &= ",g0f307"
        insertstring &= ",g0f308"
        insertstring &= ",g0f309"
        insertstring &= ",g0f310"
        insertstring &= ",g0f311"
        insertstring &= ",g0f312"
        insertstring &= ",g0f313"
        insertstring &= ",g0f314"
        insertstring &= ",g0f315"
        insertstring &= ",g0f316"
        insertstring &= ",g0f317"
        insertstring &= ",g0f318"
        insertstring &= ",g0f319"
        insertstring &= ",g0f320"
        insertstring &= ",g0f321"
        insertstring &= ",g0f322"
        insertstring &= ",g0f323"
        ' Second block, g0f426 through g0f449, which is 24 columns. The numbers in between are not
        ' part of this table's totals.
        insertstring &= ",g0f426"
        insertstring &= ",g0f427"
        insertstring &= ",g0f428"
        insertstring &= ",g0f429"
        insertstring &= ",g0f430"
        insertstring &= ",g0f431"
        insertstring &= ",g0f432"
        insertstring &= ",g0f433"
        insertstring &= ",g0f434"
        insertstring &= ",g0f435"
        insertstring &= ",g0f436"
        insertstring &= ",g0f437"
        insertstring &= ",g0f438"
        insertstring &= ",g0f439"
        insertstring &= ",g0f440"
        insertstring &= ",g0f441"
        insertstring &= ",g0f442"
        insertstring &= ",g0f443"
        insertstring &= ",g0f444"
        insertstring &= ",g0f445"
        insertstring &= ",g0f446"
        insertstring &= ",g0f447"
        insertstring &= ",g0f448"
        insertstring &= ",g0f449"
        ' Third block, g0f492 through g0f515, which is 24 columns, for 102 G0F columns in total.
        ' These same 102 names must appear in the SUM query and in the UPDATE.
        insertstring &= ",g0f492"
        insertstring &= ",g0f493"
        insertstring &= ",g0f494"
        insertstring &= ",g0f495"
        insertstring &= ",g0f496"
        insertstring &= ",g0f497"
        insertstring &= ",g0f498"
        insertstring &= ",g0f499"
        insertstring &= ",g0f500"
        insertstring &= ",g0f501"
        insertstring &= ",g0f502"
        insertstring &= ",g0f503"
        insertstring &= ",g0f504"
        insertstring &= ",g0f505"
        insertstring &= ",g0f506"
        insertstring &= ",g0f507"
        insertstring &= ",g0f508"
        insertstring &= ",g0f509"
        insertstring &= ",g0f510"
        insertstring &= ",g0f511"
        insertstring &= ",g0f512"
        insertstring &= ",g0f513"
        insertstring &= ",g0f514"
        insertstring &= ",g0f515"
        ' sel is not a summed column, but it still takes one of the zeros in VALUES. That is why
        ' the zero list holds 103 entries: 102 G0F columns plus sel.
        insertstring &= ",sel"
        insertstring &= ",cdate"
        insertstring &= ",fdate"
        insertstring &= ")"
        insertstring &= " VALUES("
        ' Key values in the same order as the first six columns. The year and year-month are
        ' quoted, while the numeric codes are inserted unquoted.
        insertstring &= " '" & gﾈﾝﾄﾞ & "'"
        insertstring &= ",'" & gﾈﾝｹﾞﾂ & "'"
        insertstring &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        insertstring &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        insertstring &= "," & gdiv.ToString

        ' Stores the padded composite key built at the top, not the raw codes.
        insertstring &= ",'" & gchkkey & "'"

        ' Start of the 103 zero literals. They cover g0f270 through g0f515 and then sel, so a new
        ' row starts with every total at zero.
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        insertstring &= ",0"
        ' Both the cdate and fdate columns are set to the database's current time when the row is
        ' created. Neither is touched by the later UPDATE.
        insertstring &= ", now()"
        insertstring &= ", now()"
        insertstring &= ");"

        ' 集計(集計値の更新）
        Dim wherestring As String = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Picks which insurer codes feed the totals. The target row's own code is always outside
        ' the chosen range, so the summary row never adds itself into its own sum. For example,
        ' target hcd 888 sums hcd 300 to 887 and never row 888. Any other insurer code adds no hcd
        ' filter, so every insurer row for that prefecture, including the target itself, is
        ' summed.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' Target code 0 totals all individual insurer codes from 1 to 887. The codes 888 and
            ' 999 fall outside that range, so those rows are not counted twice.
            Case 0
                ' 普中特
                wherestring &= " and tb1.hcd between 1   and 887 "
            ' Target code 888 totals only codes 300 to 887, the upper part of the range covered by
            ' code 0.
            Case 888
                wherestring &= " and tb1.hcd between 300 and 887 "
            ' Target code 999 totals only codes 1 to 299, the lower part. Together with 888 this
            ' splits the same 1 to 887 range that code 0 covers.
            Case 999
                ' 共通
                wherestring &= " and tb1.hcd between 1   and 299 "
        End Select
        ' A source row counts only when its prefecture and insurer code have g_add equal to 1 in
        ' 報告マスタ. If the master has no such row, the subquery gives NULL, the comparison is not
        ' true, and the source row is left out.
        wherestring &= " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"
        ' The filter already fixes a single year, month and prefecture, so this grouping yields at
        ' most one result row. It yields none when nothing matches, which makes the later HasRows
        ' test skip the update.
        wherestring &= " group by nendo, tuki, tcd;"

        ' Despite its name, this string is a SELECT that computes the totals. Each sum is aliased
        ' with a tb1_ prefix, and the UPDATE reads the columns back by exactly those alias names.
        Dim updatestring As String = "select "
        updatestring &= " sum(G0F270) as tb1_G0F270"
        updatestring &= ",sum(G0F271) as tb1_G0F271"
        updatestring &= ",sum(G0F272) as tb1_G0F272"
        updatestring &= ",sum(G0F273) as tb1_G0F273"
        updatestring &= ",sum(G0F274) as tb1_G0F274"
        updatestring &= ",sum(G0F275) as tb1_G0F275"
        updatestring &= ",sum(G0F276) as tb1_G0F276"
        updatestring &= ",sum(G0F277) as tb1_G0F277"
        updatestring &= ",sum(G0F278) as tb1_G0F278"
        updatestring &= ",sum(G0F279) as tb1_G0F279"
        updatestring &= ",sum(G0F280) as tb1_G0F280"
        updatestring &= ",sum(G0F281) as tb1_G0F281"
        updatestring &= ",sum(G0F282) as tb1_G0F282"
        updatestring &= ",sum(G0F283) as tb1_G0F283"
        updatestring &= ",sum(G0F284) as tb1_G0F284"
        updatestring &= ",sum(G0F285) as tb1_G0F285"
        updatestring &= ",sum(G0F286) as tb1_G0F286"
        updatestring &= ",sum(G0F287) as tb1_G0F287"
        updatestring &= ",sum(G0F288) as tb1_G0F288"
        updatestring &= ",sum(G0F289) as tb1_G0F289"
        updatestring &= ",sum(G0F290) as tb1_G0F290"
        updatestring &= ",sum(G0F291) as tb1_G0F291"
        updatestring &= ",sum(G0F292) as tb1_G0F292"
        updatestring &= ",sum(G0F293) as tb1_G0F293"
        updatestring &= ",sum(G0F294) as tb1_G0F294"
        updatestring &= ",sum(G0F295) as tb1_G0F295"
        updatestring &= ",sum(G0F296) as tb1_G0F296"
        updatestring &= ",sum(G0F297) as tb1_G0F297"
        updatestring &= ",sum(G0F298) as tb1_G0F298"
        updatestring &= ",sum(G0F299) as tb1_G0F299"
        updatestring &= ",sum(G0F300) as tb1_G0F300"
        updatestring &= ",sum(G0F301) as tb1_G0F301"
        updatestring &= ",sum(G0F302) as tb1_G0F302"
        updatestring &= ",sum(G0F303) as tb1_G0F303"
        updatestring &= ",sum(G0F304) as tb1_G0F304"
        updatestring &= ",sum(G0F305) as tb1_G0F305"
        updatestring &= ",sum(G0F306) as tb1_G0F306"
        updatestring &= ",sum(G0F307) as tb1_G0F307"
        updatestring &= ",sum(G0F308) as tb1_G0F308"
        updatestring &= ",sum(G0F309) as tb1_G0F309"
        updatestring &= ",sum(G0F310) as tb1_G0F310"
        updatestring &= ",sum(G0F311) as tb1_G0F311"
        updatestring &= ",sum(G0F312) as tb1_G0F312"
        updatestring &= ",sum(G0F313) as tb1_G0F313"
        updatestring &= ",sum(G0F314) as tb1_G0F314"
        updatestring &= ",sum(G0F315) as tb1_G0F315"
        updatestring &= ",sum(G0F316) as tb1_G0F316"
        updatestring &= ",sum(G0F317) as tb1_G0F317"
        updatestring &= ",sum(G0F318) as tb1_G0F318"
        updatestring &= ",sum(G0F319) as tb1_G0F319"
        updatestring &= ",sum(G0F320) as tb1_G0F320"
        updatestring &= ",sum(G0F321) as tb1_G0F321"
        updatestring &= ",sum(G0F322) as tb1_G0F322"
        updatestring &= ",sum(G0F323) as tb1_G0F323"
        updatestring &= ",sum(G0F426) as tb1_G0F426"
        updatestring &= ",sum(G0F427) as tb1_G0F427"
        updatestring &= ",sum(G0F428) as tb1_G0F428"
        updatestring &= ",sum(G0F429) as tb1_G0F429"
        updatestring &= ",sum(G0F430) as tb1_G0F430"
        updatestring &= ",sum(G0F431) as tb1_G0F431"
        updatestring &= ",sum(G0F432) as tb1_G0F432"
        updatestring &= ",sum(G0F433) as tb1_G0F433"
        updatestring &= ",sum(G0F434) as tb1_G0F434"
        updatestring &= ",sum(G0F435) as tb1_G0F435"
        updatestring &= ",sum(G0F436) as tb1_G0F436"
        updatestring &= ",sum(G0F437) as tb1_G0F437"
        updatestring &= ",sum(G0F438) as tb1_G0F438"
        updatestring &= ",sum(G0F439) as tb1_G0F439"
        updatestring &= ",sum(G0F440) as tb1_G0F440"
        updatestring &= ",sum(G0F441) as tb1_G0F441"
        updatestring &= ",sum(G0F442) as tb1_G0F442"
        updatestring &= ",sum(G0F443) as tb1_G0F443"
        updatestring &= ",sum(G0F444) as tb1_G0F444"
        updatestring &= ",sum(G0F445) as tb1_G0F445"
        updatestring &= ",sum(G0F446) as tb1_G0F446"
        updatestring &= ",sum(G0F447) as tb1_G0F447"
        updatestring &= ",sum(G0F448) as tb1_G0F448"
        updatestring &= ",sum(G0F449) as tb1_G0F449"
        updatestring &= ",sum(G0F492) as tb1_G0F492"
        updatestring &= ",sum(G0F493) as tb1_G0F493"
        updatestring &= ",sum(G0F494) as tb1_G0F494"
        updatestring &= ",sum(G0F495) as tb1_G0F495"
        updatestring &= ",sum(G0F496) as tb1_G0F496"
        updatestring &= ",sum(G0F497) as tb1_G0F497"
        updatestring &= ",sum(G0F498) as tb1_G0F498"
        updatestring &= ",sum(G0F499) as tb1_G0F499"
        updatestring &= ",sum(G0F500) as tb1_G0F500"
        updatestring &= ",sum(G0F501) as tb1_G0F501"
        updatestring &= ",sum(G0F502) as tb1_G0F502"
        updatestring &= ",sum(G0F503) as tb1_G0F503"
        updatestring &= ",sum(G0F504) as tb1_G0F504"
        updatestring &= ",sum(G0F505) as tb1_G0F505"
        updatestring &= ",sum(G0F506) as tb1_G0F506"
        updatestring &= ",sum(G0F507) as tb1_G0F507"
        updatestring &= ",sum(G0F508) as tb1_G0F508"
        updatestring &= ",sum(G0F509) as tb1_G0F509"
        updatestring &= ",sum(G0F510) as tb1_G0F510"
        updatestring &= ",sum(G0F511) as tb1_G0F511"
        updatestring &= ",sum(G0F512) as tb1_G0F512"
        updatestring &= ",sum(G0F513) as tb1_G0F513"
        updatestring &= ",sum(G0F514) as tb1_G0F514"
        updatestring &= ",sum(G0F515) as tb1_G0F515"

        ' Reads from the same GETUF03 table it will write to, so the totals come from the
        ' individual insurer rows stored alongside the summary rows.
        updatestring &= " from GETUF03 as tb1"
        updatestring &= wherestring
        ' Everything that touches the database runs inside this block. The Finally below then
        ' closes whichever reader is current, even if a later step throws.
        Try


            ' データチェック
            d1Reader = db.ExecuteSql2(sqlstring, -1)
            ' HasRows is enough here, and no Read is needed. The insert must happen before the SUM
            ' query so that the UPDATE always has a row to land on.
            If d1Reader.HasRows = False Then
                ' データがなければ新規作成
                db.ExecuteSql(insertstring, -1)
            End If
            ' Closes the check reader before the variable is reused for the totals query. Only the
            ' last reader assigned is left for the Finally block.
            d1Reader.Dispose()


            ' データ抽出
            d1Reader = db.ExecuteSql2(updatestring, -1)
            ' With no matching source rows the SUM query returns no group, and the update is
            ' skipped.
            If d1Reader.HasRows Then
                ' Moves to the single grouped row. Its values are valid only after this Read call.
                d1Reader.Read()
                ' update
                Dim updatestring1 As String = "update GETUF03 set "

                ' Each value is put into the SQL text as its default string form, with no quoting,
                ' so each summed column is expected to hold a plain number.
                updatestring1 &= " G0F270 = " & d1Reader("tb1_G0F270")
                updatestring1 &= ",G0F271 = " & d1Reader("tb1_G0F271")
                updatestring1 &= ",G0F272 = " & d1Reader("tb1_G0F272")
                updatestring1 &= ",G0F273 = " & d1Reader("tb1_G0F273")
                updatestring1 &= ",G0F274 = " & d1Reader("tb1_G0F274")
                updatestring1 &= ",G0F275 = " & d1Reader("tb1_G0F275")
                updatestring1 &= ",G0F276 = " & d1Reader("tb1_G0F276")
                updatestring1 &= ",G0F277 = " & d1Reader("tb1_G0F277")
                updatestring1 &= ",G0F278 = " & d1Reader("tb1_G0F278")
                updatestring1 &= ",G0F279 = " & d1Reader("tb1_G0F279")
                updatestring1 &= ",G0F280 = " & d1Reader("tb1_G0F280")
                updatestring1 &= ",G0F281 = " & d1Reader("tb1_G0F281")
                updatestring1 &= ",G0F282 = " & d1Reader("tb1_G0F282")
                updatestring1 &= ",G0F283 = " & d1Reader("tb1_G0F283")
                updatestring1 &= ",G0F284 = " & d1Reader("tb1_G0F284")
                updatestring1 &= ",G0F285 = " & d1Reader("tb1_G0F285")
                updatestring1 &= ",G0F286 = " & d1Reader("tb1_G0F286")
                updatestring1 &= ",G0F287 = " & d1Reader("tb1_G0F287")
                updatestring1 &= ",G0F288 = " & d1Reader("tb1_G0F288")
                updatestring1 &= ",G0F289 = " & d1Reader("tb1_G0F289")
                updatestring1 &= ",G0F290 = " & d1Reader("tb1_G0F290")
                updatestring1 &= ",G0F291 = " & d1Reader("tb1_G0F291")
                updatestring1 &= ",G0F292 = " & d1Reader("tb1_G0F292")
                updatestring1 &= ",G0F293 = " & d1Reader("tb1_G0F293")
                updatestring1 &= ",G0F294 = " & d1Reader("tb1_G0F294")
                updatestring1 &= ",G0F295 = " & d1Reader("tb1_G0F295")
                updatestring1 &= ",G0F296 = " & d1Reader("tb1_G0F296")
                updatestring1 &= ",G0F297 = " & d1Reader("tb1_G0F297")
                updatestring1 &= ",G0F298 = " & d1Reader("tb1_G0F298")
                updatestring1 &= ",G0F299 = " & d1Reader("tb1_G0F299")
                updatestring1 &= ",G0F300 = " & d1Reader("tb1_G0F300")
                updatestring1 &= ",G0F301 = " & d1Reader("tb1_G0F301")
                updatestring1 &= ",G0F302 = " & d1Reader("tb1_G0F302")
                updatestring1 &= ",G0F303 = " & d1Reader("tb1_G0F303")
                updatestring1 &= ",G0F304 = " & d1Reader("tb1_G0F304")
                updatestring1 &= ",G0F305 = " & d1Reader("tb1_G0F305")
                updatestring1 &= ",G0F306 = " & d1Reader("tb1_G0F306")
                updatestring1 &= ",G0F307 = " & d1Reader("tb1_G0F307")
                updatestring1 &= ",G0F308 = " & d1Reader("tb1_G0F308")
                updatestring1 &= ",G0F309 = " & d1Reader("tb1_G0F309")
                updatestring1 &= ",G0F310 = " & d1Reader("tb1_G0F310")
                updatestring1 &= ",G0F311 = " & d1Reader("tb1_G0F311")
                updatestring1 &= ",G0F312 = " & d1Reader("tb1_G0F312")
                updatestring1 &= ",G0F313 = " & d1Reader("tb1_G0F313")
                updatestring1 &= ",G0F314 = " & d1Reader("tb1_G0F314")
                updatestring1 &= ",G0F315 = " & d1Reader("tb1_G0F315")
                updatestring1 &= ",G0F316 = " & d1Reader("tb1_G0F316")
                updatestring1 &= ",G0F317 = " & d1Reader("tb1_G0F317")
                updatestring1 &= ",G0F318 = " & d1Reader("tb1_G0F318")
                updatestring1 &= ",G0F319 = " & d1Reader("tb1_G0F319")
                updatestring1 &= ",G0F320 = " & d1Reader("tb1_G0F320")
                updatestring1 &= ",G0F321 = " & d1Reader("tb1_G0F321")
                updatestring1 &= ",G0F322 = " & d1Reader("tb1_G0F322")
                updatestring1 &= ",G0F323 = " & d1Reader("tb1_G0F323")
                ' Copies the second block of totals, g0f426 through g0f449, by the same tb1_
                ' aliases.
                updatestring1 &= ",G0F426 = " & d1Reader("tb1_G0F426")
                updatestring1 &= ",G0F427 = " & d1Reader("tb1_G0F427")
                updatestring1 &= ",G0F428 = " & d1Reader("tb1_G0F428")
                updatestring1 &= ",G0F429 = " & d1Reader("tb1_G0F429")
                updatestring1 &= ",G0F430 = " & d1Reader("tb1_G0F430")
                updatestring1 &= ",G0F431 = " & d1Reader("tb1_G0F431")
                updatestring1 &= ",G0F432 = " & d1Reader("tb1_G0F432")
                updatestring1 &= ",G0F433 = " & d1Reader("tb1_G0F433")
                updatestring1 &= ",G0F434 = " & d1Reader("tb1_G0F434")
                updatestring1 &= ",G0F435 = " & d1Reader("tb1_G0F435")
                updatestring1 &= ",G0F436 = " & d1Reader("tb1_G0F436")
                updatestring1 &= ",G0F437 = " & d1Reader("tb1_G0F437")
                updatestring1 &= ",G0F438 = " & d1Reader("tb1_G0F438")
                updatestring1 &= ",G0F439 = " & d1Reader("tb1_G0F439")
                updatestring1 &= ",G0F440 = " & d1Reader("tb1_G0F440")
                updatestring1 &= ",G0F441 = " & d1Reader("tb1_G0F441")
                updatestring1 &= ",G0F442 = " & d1Reader("tb1_G0F442")
                updatestring1 &= ",G0F443 = " & d1Reader("tb1_G0F443")
                updatestring1 &= ",G0F444 = " & d1Reader("tb1_G0F444")
                updatestring1 &= ",G0F445 = " & d1Reader("tb1_G0F445")
                updatestring1 &= ",G0F446 = " & d1Reader("tb1_G0F446")
                updatestring1 &= ",G0F447 = " & d1Reader("tb1_G0F447")
                updatestring1 &= ",G0F448 = " & d1Reader("tb1_G0F448")
                updatestring1 &= ",G0F449 = " & d1Reader("tb1_G0F449")
                ' Copies the third block, g0f492 through g0f515, the last of the 102 columns.
                updatestring1 &= ",G0F492 = " & d1Reader("tb1_G0F492")
                updatestring1 &= ",G0F493 = " & d1Reader("tb1_G0F493")
                updatestring1 &= ",G0F494 = " & d1Reader("tb1_G0F494")
                updatestring1 &= ",G0F495 = " & d1Reader("tb1_G0F495")
                updatestring1 &= ",G0F496 = " & d1Reader("tb1_G0F496")
                updatestring1 &= ",G0F497 = " & d1Reader("tb1_G0F497")
                updatestring1 &= ",G0F498 = " & d1Reader("tb1_G0F498")
                updatestring1 &= ",G0F499 = " & d1Reader("tb1_G0F499")
                updatestring1 &= ",G0F500 = " & d1Reader("tb1_G0F500")
                updatestring1 &= ",G0F501 = " & d1Reader("tb1_G0F501")
                updatestring1 &= ",G0F502 = " & d1Reader("tb1_G0F502")
                updatestring1 &= ",G0F503 = " & d1Reader("tb1_G0F503")
                updatestring1 &= ",G0F504 = " & d1Reader("tb1_G0F504")
                updatestring1 &= ",G0F505 = " & d1Reader("tb1_G0F505")
                updatestring1 &= ",G0F506 = " & d1Reader("tb1_G0F506")
                updatestring1 &= ",G0F507 = " & d1Reader("tb1_G0F507")
                updatestring1 &= ",G0F508 = " & d1Reader("tb1_G0F508")
                updatestring1 &= ",G0F509 = " & d1Reader("tb1_G0F509")
                updatestring1 &= ",G0F510 = " & d1Reader("tb1_G0F510")
                updatestring1 &= ",G0F511 = " & d1Reader("tb1_G0F511")
                updatestring1 &= ",G0F512 = " & d1Reader("tb1_G0F512")
                updatestring1 &= ",G0F513 = " & d1Reader("tb1_G0F513")
                updatestring1 &= ",G0F514 = " & d1Reader("tb1_G0F514")
                updatestring1 &= ",G0F515 = " & d1Reader("tb1_G0F515")

                ' find where 終了
                updatestring1 &= whereclause.Replace("tb1.", "")

                ' Writes the totals to every row matching the year, month, prefecture and insurer
                ' code. The division is not checked, so a row with any div value is updated.
                db.ExecuteSql(updatestring1, -1)
            End If
            ' Reached both when the update ran and when it was skipped for lack of source rows.
            rtn = True

        Catch ex As Exception
            ' Wraps any failure with the method name as the message and keeps the original
            ' exception as InnerException. The caller sees an exception instead of a False result.
            Throw New System.Exception("GF0集03", ex)
        Finally
            ' Disposes the reader from the last query that was assigned. If the totals query was
            ' never reached, this is the check reader, which was already disposed above.
            If d1Reader IsNot Nothing Then d1Reader.Dispose()
        End Try


        ' Any path that gets here has passed the assignment of True, so the value returned is
        ' always True.
        Return rtn
    End Function

#End Region


End Class
