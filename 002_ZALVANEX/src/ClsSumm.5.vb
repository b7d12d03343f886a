' Recomputes one monthly summary row in GETUB02 by totalling counters from GETUB02 rows of the
' same prefecture and month. It first makes sure the target row exists, identified by year, month,
' tcd and hcd, and inserts it with every counter at zero if it does not. It then runs one grouped
' SUM query over the member rows, chosen by an hcd range and the 報告マスタ flag, and writes the totals
' back with a single UPDATE. All inputs come from shared fields (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv) and the db helper, so these must be set before the call. The steps run in
' fixed order: existence check, insert, sum, update.
Option Explicit On
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Web.Configuration
Imports VB = Microsoft.VisualBasic
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.Owin.Security
Imports System.Web
Imports System.Web.Security.AntiXss
Imports System.Web.HttpContext
Imports System.Security.Claims
Imports System.Web.UI.WebControls
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports ZALVANEX.Common
Imports ZALVANEX.ClsFunctions

Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True only after every executed statement has completed. Any failure is rethrown
    ''' wrapped, so on the shown paths the method either returns True or throws; the initial False
    ''' is never what a caller receives.
    ''' </summary>
    Public Function GB0集82() As Boolean
        ' One reader variable serves both the existence check and the sum query. Starting it at
        ' Nothing lets the Finally block tell whether a reader was ever opened.
        Dim Dr As OdbcDataReader = Nothing
        GB0集82 = False
        ' sqlstr holds the INSERT text first and the UPDATE text later. sqlstr1 is the existence
        ' query, sqlstr2 the member-row filter, and sqlstr3 the filter for the single target row.
        Dim sqlstr As String
        Dim sqlstr1 As String
        Dim sqlstr2 As String
        Dim sqlstr3 As String

        ' gchkkey joins the year (yyyy), the year-month (yyyyMM), a two-digit prefecture number, a
        ' three-digit insurer number and a two-digit div, giving a 17-character key. For example,
        ' prefecture 5, insurer 12 and div 1 contribute 05, 012 and 01. Here it is only written
        ' into the chkkey column of a newly inserted row.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' sqlstr3 matches exactly the target row by year, month, tcd and hcd. It is used both by
        ' the existence check and, with the tb1 alias stripped, by the final UPDATE. Year and
        ' month are quoted in their default text form, not in the formatted form used for gchkkey.
        sqlstr3 = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sqlstr3 = sqlstr3 & " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        ' Only whether any row comes back matters; the tcd value that is selected is never read.
        sqlstr1 = "select tcd from GETUB02 as tb1"
        sqlstr1 = sqlstr1 & sqlstr3
        'GETUB02に 県番号報告者番号が登録済かデータチェック
        sqlstr = "insert into GETUB02 ("
        sqlstr = sqlstr & " nendo"
        sqlstr = sqlstr & ",tuki"
        sqlstr = sqlstr & ",tcd"
        sqlstr = sqlstr & ",hcd"
        sqlstr = sqlstr & ",div"
        sqlstr = sqlstr & ",chkkey"
        sqlstr = sqlstr & ",g0b220"
        sqlstr = sqlstr & ",g0b221"
        sqlstr = sqlstr & ",g0b222"
        sqlstr = sqlstr & ",g0b223"
        sqlstr = sqlstr & ",g0b224"
        sqlstr = sqlstr & ",g0b225"
        sqlstr = sqlstr & ",g0b226"
        sqlstr = sqlstr & ",g0b228"
        sqlstr = sqlstr & ",g0b229"
        sqlstr = sqlstr & ",g0b231"
        sqlstr = sqlstr & ",g0b232"
        sqlstr = sqlstr & ",g0b233"
        sqlstr = sqlstr & ",g0b234"
        sqlstr = sqlstr & ",g0b235"
        sqlstr = sqlstr & ",g0b236"
        sqlstr = sqlstr & ",g0b237"
        sqlstr = sqlstr & ",g0b238"
        sqlstr = sqlstr & ",g0b239"
        sqlstr = sqlstr & ",g0b240"
        sqlstr = sqlstr & ",g0b241"
        sqlstr = sqlstr & ",g0b242"
        sqlstr = sqlstr & ",g0b243"
        sqlstr = sqlstr & ",g0b244"
        sqlstr = sqlstr & ",g0b246"
        sqlstr = sqlstr & ",g0b247"
        sqlstr = sqlstr & ",g0b248"
        sqlstr = sqlstr & ",g0b249"
        sqlstr = sqlstr & ",g0b250"
        sqlstr = sqlstr & ",g0b251"
        sqlstr = sqlstr & ",g0b252"
        sqlstr = sqlstr & ",g0b253"
        sqlstr = sqlstr & ",g0b254"
        sqlstr = sqlstr & ",g0b255"
        sqlstr = sqlstr & ",g0b256"
        sqlstr = sqlstr & ",g0b257"
        sqlstr = sqlstr & ",g0b258"
        sqlstr = sqlstr & ",g0b259"
        sqlstr = sqlstr & ",g0b260"
        sqlstr = sqlstr & ",g0b278"
        sqlstr = sqlstr & ",g0b279"
        sqlstr = sqlstr & ",g0b280"
        sqlstr = sqlstr & ",g0b281"
        sqlstr = sqlstr & ",g0b282"
        sqlstr = sqlstr & ",g0b283"
        sqlstr = sqlstr & ",g0b284"
        sqlstr = sqlstr & ",g0b285"
        sqlstr = sqlstr & ",g0b286"
        sqlstr = sqlstr & ",g0b287"
        sqlstr = sqlstr & ",g0b288"
        ' sel sits among the counter columns, so it takes the fiftieth of the zeros after VALUES:
        ' 49 columns from g0b220 to g0b288, then sel.
        sqlstr = sqlstr & ",sel"
        ' cdate and fdate are both set to the database's now() on insert. The UPDATE below touches
        ' neither, so both keep the creation time.
        sqlstr = sqlstr & ",cdate"
        sqlstr = sqlstr & ",fdate"
        ' This block of 65 counter columns matches the 65 zeros that follow the two now() values.
        sqlstr = sqlstr & ",g0b293"
        sqlstr = sqlstr & ",g0b294"
        sqlstr = sqlstr & ",g0b295"
        sqlstr = sqlstr & ",g0b296"
        sqlstr = sqlstr & ",g0b297"
        sqlstr = sqlstr & ",g0b298"
        sqlstr = sqlstr & ",g0b299"
        sqlstr = sqlstr & ",g0b300"
        sqlstr = sqlstr & ",g0b301"
        sqlstr = sqlstr & ",g0b302"
        sqlstr = sqlstr & ",g0b303"
        sqlstr = sqlstr & ",g0b304"
        sqlstr = sqlstr & ",g0b305"
        sqlstr = sqlstr & ",g0b306"
        sqlstr = sqlstr & ",g0b307"
        sqlstr = sqlstr & ",g0b308"
        sqlstr = sqlstr & ",g0b309"
        sqlstr = sqlstr & ",g0b310"
        sqlstr = sqlstr & ",g0b311"
        sqlstr = sqlstr & ",g0b312"
        sqlstr = sqlstr & ",g0b313"
        sqlstr = sqlstr & ",g0b314"
        sqlstr = sqlstr & ",g0b315"
        sqlstr = sqlstr & ",g0b316"
        sqlstr = sqlstr & ",g0b317"
        sqlstr = sqlstr & ",g0b318"
        sqlstr = sqlstr & ",g0b319"
        sqlstr = sqlstr & ",g0b320"
        sqlstr = sqlstr & ",g0b321"
        sqlstr = sqlstr & ",g0b322"
        sqlstr = sqlstr & ",g0b323"
        sqlstr = sqlstr & ",g0b325"
        sqlstr = sqlstr & ",g0b328"
        sqlstr = sqlstr & ",g0b329"
        sqlstr = sqlstr & ",g0b330"
        sqlstr = sqlstr & ",g0b331"
        sqlstr = sqlstr & ",g0b332"
        sqlstr = sqlstr & ",g0b333"
        sqlstr = sqlstr & ",g0b334"
        sqlstr = sqlstr & ",g0b479"
        sqlstr = sqlstr & ",g0b480"
        sqlstr = sqlstr & ",g0b481"
        sqlstr = sqlstr & ",g0b487"
        sqlstr = sqlstr & ",g0b491"
        sqlstr = sqlstr & ",g0b492"
        sqlstr = sqlstr & ",g0b494"
        sqlstr = sqlstr & ",g0b495"
        sqlstr = sqlstr & ",g0b496"
        sqlstr = sqlstr & ",g0b497"
        sqlstr = sqlstr & ",g0b498"
        sqlstr = sqlstr & ",g0b499"
        sqlstr = sqlstr & ",g0b500"
        sqlstr = sqlstr & ",g0b501"
        sqlstr = sqlstr & ",g0b502"
        sqlstr = sqlstr & ",g0b503"
        sqlstr = sqlstr & ",g0b504"
        sqlstr = sqlstr & ",g0b505"
        sqlstr = sqlstr & ",g0b506"
        sqlstr = sqlstr & ",g0b507"
        sqlstr = sqlstr & ",g0b534"
        sqlstr = sqlstr & ",g0b535"
        sqlstr = sqlstr & ",g0b536"
        sqlstr = sqlstr & ",g0b537"
        sqlstr = sqlstr & ",g0b538"
        sqlstr = sqlstr & ",g0b539"
        sqlstr = sqlstr & ")"
        ' From here the values must follow the column order exactly: year, month, tcd, hcd, div,
        ' chkkey, fifty zeros, two timestamps, then sixty-five zeros.
        sqlstr = sqlstr & " VALUES("
        sqlstr = sqlstr & " '" & gﾈﾝﾄﾞ & "'"
        sqlstr = sqlstr & ",'" & gﾈﾝｹﾞﾂ & "'"
        sqlstr = sqlstr & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sqlstr = sqlstr & "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sqlstr = sqlstr & "," & gdiv.ToString
        sqlstr = sqlstr & ",'" & gchkkey & "'"
        ' These fifty zeros fill g0b220 through g0b288 and then sel, in column-list order.
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        ' The two now() calls line up with cdate and fdate; any column added before them shifts
        ' this alignment.
        sqlstr = sqlstr & ", now()"
        sqlstr = sqlstr & ", now()"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ",0"
        sqlstr = sqlstr & ");"

        ' sqlstr2 chooses the member rows to be summed for the same year, month and prefecture.
        ' The hcd range depends on the target row's own insurer number.
        sqlstr2 = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' A target of 0 sums every hcd from 1 to 887 inclusive. Because 0 lies outside that
            ' range, the target row never adds to its own total.
            Case 0
                sqlstr2 = sqlstr2 & " and tb1.hcd between 1   and 887 "
            ' A target of 888 sums hcd 300 through 887. This leaves out 1 through 299 and the 888
            ' row itself.
            Case 888
                sqlstr2 = sqlstr2 & " and tb1.hcd between 300 and 887 "
            ' A target of 999 sums hcd 1 through 299. There is no Case Else, so any other insurer
            ' number adds no hcd condition at all. In that case every hcd of the prefecture that
            ' passes the flag check below is summed, including the target row if it passes.
            Case 999
                sqlstr2 = sqlstr2 & " and tb1.hcd between 1   and 299 "
        End Select

        ' This correlated subquery counts a member row only when its tcd/hcd pair has g_add = 1 in
        ' 報告マスタ. A pair missing from 報告マスタ yields NULL, which does not equal 1, so that row is
        ' dropped from the totals.
        sqlstr2 = sqlstr2 & " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"

        ' nendo, tuki and tcd are already fixed by the where clause, so grouping on them collapses
        ' all member rows into at most one result row. When nothing matches, no row is returned at
        ' all rather than a row of zeros.
        sqlstr2 = sqlstr2 & " group by nendo, tuki, tcd;"

        Dim sqlstr4 As String
        sqlstr4 = vbNullString
        ' Each counter is totalled under an alias prefixed tb1_, which is the name the UPDATE
        ' reads back from the reader.
        sqlstr4 = sqlstr4 & "select "
        sqlstr4 = sqlstr4 & " sum(G0B220) as tb1_G0B220"
        sqlstr4 = sqlstr4 & ",sum(G0B221) as tb1_G0B221"
        sqlstr4 = sqlstr4 & ",sum(G0B222) as tb1_G0B222"
        sqlstr4 = sqlstr4 & ",sum(G0B223) as tb1_G0B223"
        sqlstr4 = sqlstr4 & ",sum(G0B224) as tb1_G0B224"
        sqlstr4 = sqlstr4 & ",sum(G0B225) as tb1_G0B225"
        sqlstr4 = sqlstr4 & ",sum(G0B226) as tb1_G0B226"
        sqlstr4 = sqlstr4 & ",sum(G0B228) as tb1_G0B228"
        sqlstr4 = sqlstr4 & ",sum(G0B229) as tb1_G0B229"
        sqlstr4 = sqlstr4 & ",sum(G0B231) as tb1_G0B231"
        sqlstr4 = sqlstr4 & ",sum(G0B232) as tb1_G0B232"
        sqlstr4 = sqlstr4 & ",sum(G0B233) as tb1_G0B233"
        sqlstr4 = sqlstr4 & ",sum(G0B234) as tb1_G0B234"
        sqlstr4 = sqlstr4 & ",sum(G0B235) as tb1_G0B235"
        sqlstr4 = sqlstr4 & ",sum(G0B236) as tb1_G0B236"
        sqlstr4 = sqlstr4 & ",sum(G0B237) as tb1_G0B237"
        sqlstr4 = sqlstr4 & ",sum(G0B238) as tb1_G0B238"
        sqlstr4 = sqlstr4 & ",sum(G0B239) as tb1_G0B239"
        sqlstr4 = sqlstr4 & ",sum(G0B240) as tb1_G0B240"
        sqlstr4 = sqlstr4 & ",sum(G0B241) as tb1_G0B241"
        sqlstr4 = sqlstr4 & ",sum(G0B242) as tb1_G0B242"
        sqlstr4 = sqlstr4 & ",sum(G0B243) as tb1_G0B243"
        sqlstr4 = sqlstr4 & ",sum(G0B244) as tb1_G0B244"
        sqlstr4 = sqlstr4 & ",sum(G0B246) as tb1_G0B246"
        sqlstr4 = sqlstr4 & ",sum(G0B247) as tb1_G0B247"
        sqlstr4 = sqlstr4 & ",sum(G0B248) as tb1_G0B248"
        sqlstr4 = sqlstr4 & ",sum(G0B249) as tb1_G0B249"
        sqlstr4 = sqlstr4 & ",sum(G0B250) as tb1_G0B250"
        sqlstr4 = sqlstr4 & ",sum(G0B251) as tb1_G0B251"
        sqlstr4 = sqlstr4 & ",sum(G0B252) as tb1_G0B252"
        sqlstr4 = sqlstr4 & ",sum(G0B253) as tb1_G0B253"
        sqlstr4 = sqlstr4 & ",sum(G0B254) as tb1_G0B254"
        sqlstr4 = sqlstr4 & ",sum(G0B255) as tb1_G0B255"
        sqlstr4 = sqlstr4 & ",sum(G0B256) as tb1_G0B256"
        sqlstr4 = sqlstr4 & ",sum(G0B257) as tb1_G0B257"
        sqlstr4 = sqlstr4 & ",sum(G0B258) as tb1_G0B258"
        sqlstr4 = sqlstr4 & ",sum(G0B259) as tb1_G0B259"
        sqlstr4 = sqlstr4 & ",sum(G0B260) as tb1_G0B260"
        sqlstr4 = sqlstr4 & ",sum(G0B278) as tb1_G0B278"
        sqlstr4 = sqlstr4 & ",sum(G0B279) as tb1_G0B279"
        sqlstr4 = sqlstr4 & ",sum(G0B280) as tb1_G0B280"
        sqlstr4 = sqlstr4 & ",sum(G0B281) as tb1_G0B281"
        sqlstr4 = sqlstr4 & ",sum(G0B282) as tb1_G0B282"
        sqlstr4 = sqlstr4 & ",sum(G0B283) as tb1_G0B283"
        sqlstr4 = sqlstr4 & ",sum(G0B284) as tb1_G0B284"
        sqlstr4 = sqlstr4 & ",sum(G0B285) as tb1_G0B285"
        sqlstr4 = sqlstr4 & ",sum(G0B286) as tb1_G0B286"
        sqlstr4 = sqlstr4 & ",sum(G0B287) as tb1_G0B287"
        sqlstr4 = sqlstr4 & ",sum(G0B288) as tb1_G0B288"
        ' The sum list is not in numeric order (G0B328, then G0B299, later G0B316) and covers only
        ' part of the inserted columns. Columns absent here, such as g0b293 to g0b298, are never
        ' updated and keep their stored values, which are zero for a freshly inserted row.
        sqlstr4 = sqlstr4 & ",sum(G0B328) as tb1_G0B328"
        sqlstr4 = sqlstr4 & ",sum(G0B299) as tb1_G0B299"
        sqlstr4 = sqlstr4 & ",sum(G0B329) as tb1_G0B329"
        sqlstr4 = sqlstr4 & ",sum(G0B330) as tb1_G0B330"
        sqlstr4 = sqlstr4 & ",sum(G0B331) as tb1_G0B331"
        sqlstr4 = sqlstr4 & ",sum(G0B332) as tb1_G0B332"
        sqlstr4 = sqlstr4 & ",sum(G0B316) as tb1_G0B316"
        sqlstr4 = sqlstr4 & ",sum(G0B333) as tb1_G0B333"
        sqlstr4 = sqlstr4 & ",sum(G0B334) as tb1_G0B334"
        sqlstr4 = sqlstr4 & ",sum(G0B479) as tb1_G0B479"
        sqlstr4 = sqlstr4 & ",sum(G0B480) as tb1_G0B480"
        sqlstr4 = sqlstr4 & ",sum(G0B481) as tb1_G0B481"
        sqlstr4 = sqlstr4 & ",sum(G0B487) as tb1_G0B487"
        sqlstr4 = sqlstr4 & ",sum(G0B491) as tb1_G0B491"
        sqlstr4 = sqlstr4 & ",sum(G0B492) as tb1_G0B492"
        sqlstr4 = sqlstr4 & ",sum(G0B494) as tb1_G0B494"
        sqlstr4 = sqlstr4 & ",sum(G0B495) as tb1_G0B495"
        sqlstr4 = sqlstr4 & ",sum(G0B496) as tb1_G0B496"
        sqlstr4 = sqlstr4 & ",sum(G0B497) as tb1_G0B497"
        sqlstr4 = sqlstr4 & ",sum(G0B498) as tb1_G0B498"
        sqlstr4 = sqlstr4 & ",sum(G0B499) as tb1_G0B499"
        sqlstr4 = sqlstr4 & ",sum(G0B500) as tb1_G0B500"
        sqlstr4 = sqlstr4 & ",sum(G0B501) as tb1_G0B501"
        sqlstr4 = sqlstr4 & ",sum(G0B502) as tb1_G0B502"
        sqlstr4 = sqlstr4 & ",sum(G0B503) as tb1_G0B503"
        sqlstr4 = sqlstr4 & ",sum(G0B504) as tb1_G0B504"
        sqlstr4 = sqlstr4 & ",sum(G0B505) as tb1_G0B505"
        sqlstr4 = sqlstr4 & ",sum(G0B506) as tb1_G0B506"
        sqlstr4 = sqlstr4 & ",sum(G0B507) as tb1_G0B507"
        sqlstr4 = sqlstr4 & ",sum(G0B534) as tb1_G0B534"
        sqlstr4 = sqlstr4 & ",sum(G0B535) as tb1_G0B535"
        sqlstr4 = sqlstr4 & ",sum(G0B536) as tb1_G0B536"
        sqlstr4 = sqlstr4 & ",sum(G0B537) as tb1_G0B537"
        sqlstr4 = sqlstr4 & ",sum(G0B538) as tb1_G0B538"
        sqlstr4 = sqlstr4 & ",sum(G0B539) as tb1_G0B539"
        ' The totals come from GETUB02 itself, so the target row lives in the same table as the
        ' rows it totals.
        sqlstr4 = sqlstr4 & " from GETUB02 as tb1"
        ' The member filter ends in a semicolon after its group by, so nothing may be appended to
        ' sqlstr4 after this point.
        sqlstr4 = sqlstr4 & sqlstr2

        Try
            ' The reader from sqlstr1 is used only to learn whether the target row already exists.
            Dr = db.ExecuteSql2(sqlstr1, -1)    'データの取得
            ' Inserting only when the row is absent means repeated runs do not add another target
            ' row. An existing row is reused, and the UPDATE then overwrites its summed counters.
            If Dr.HasRows = False Then
                db.ExecuteSql(sqlstr, -1)               'insert
            End If
            ' The first reader is disposed before Dr is reassigned, because the Finally block can
            ' release only the reader Dr holds at the end.
            Dr.Dispose()
            Dr = db.ExecuteSql2(sqlstr4, -1)    'データの取得
            ' No member rows means no result row. The UPDATE is then skipped, and the target keeps
            ' its previous counters, or zeros if it was inserted just now.
            If Dr.HasRows Then
                ' A single Read is enough because the grouping returns at most one row.
                Dr.Read()
                sqlstr = vbNullString
                ' Each SET pair writes a sum back to the column of the same name. The where clause
                ' added at the end limits the write to the target row.
                sqlstr = "update GETUB02 set "
                ' Each value is concatenated from the reader into the SQL text, so the default
                ' string form of every sum becomes the literal written to the column.
                sqlstr = sqlstr & " " & "G0B220" & " = " & Dr("tb1_" & "G0B220")
                sqlstr = sqlstr & "," & "G0B221" & " = " & Dr("tb1_" & "G0B221")
                sqlstr = sqlstr & "," & "G0B222" & " = " & Dr("tb1_" & "G0B222")
                sqlstr = sqlstr & "," & "G0B223" & " = " & Dr("tb1_" & "G0B223")
                sqlstr = sqlstr & "," & "G0B224" & " = " & Dr("tb1_" & "G0B224")
                sqlstr = sqlstr & "," & "G0B225" & " = " & Dr("tb1_" & "G0B225")
                sqlstr = sqlstr & "," & "G0B226" & " = " & Dr("tb1_" & "G0B226")
                sqlstr = sqlstr & "," & "G0B228" & " = " & Dr("tb1_" & "G0B228")
                sqlstr = sqlstr & "," & "G0B229" & " = " & Dr("tb1_" & "G0B229")
                sqlstr = sqlstr & "," & "G0B231" & " = " & Dr("tb1_" & "G0B231")
                sqlstr = sqlstr & "," & "G0B232" & " = " & Dr("tb1_" & "G0B232")
                sqlstr = sqlstr & "," & "G0B233" & " = " & Dr("tb1_" & "G0B233")
                sqlstr = sqlstr & "," & "G0B234" & " = " & Dr("tb1_" & "G0B234")
                sqlstr = sqlstr & "," & "G0B235" & " = " & Dr("tb1_" & "G0B235")
                sqlstr = sqlstr & "," & "G0B236" & " = " & Dr("tb1_" & "G0B236")
                sqlstr = sqlstr & "," & "G0B237" & " = " & Dr("tb1_" & "G0B237")
                sqlstr = sqlstr & "," & "G0B238" & " = " & Dr("tb1_" & "G0B238")
                sqlstr = sqlstr & "," & "G0B239" & " = " & Dr("tb1_" & "G0B239")
                sqlstr = sqlstr & "," & "G0B240" & " = " & Dr("tb1_" & "G0B240")
                sqlstr = sqlstr & "," & "G0B241" & " = " & Dr("tb1_" & "G0B241")
                sqlstr = sqlstr & "," & "G0B242" & " = " & Dr("tb1_" & "G0B242")
                sqlstr = sqlstr & "," & "G0B243" & " = " & Dr("tb1_" & "G0B243")
                sqlstr = sqlstr & "," & "G0B244" & " = " & Dr("tb1_" & "G0B244")
                sqlstr = sqlstr & "," & "G0B246" & " = " & Dr("tb1_" & "G0B246")
                sqlstr = sqlstr & "," & "G0B247" & " = " & Dr("tb1_" & "G0B247")
                sqlstr = sqlstr & "," & "G0B248" & " = " & Dr("tb1_" & "G0B248")
                sqlstr = sqlstr & "," & "G0B249" & " = " & Dr("tb1_" & "G0B249")
                sqlstr = sqlstr & "," & "G0B250" & " = " & Dr("tb1_" & "G0B250")
                sqlstr = sqlstr & "," & "G0B251" & " = " & Dr("tb1_" & "G0B251")
                sqlstr = sqlstr & "," & "G0B252" & " = " & Dr("tb1_" & "G0B252")
                sqlstr = sqlstr & "," & "G0B253" & " = " & Dr("tb1_" & "G0B253")
                sqlstr = sqlstr & "," & "G0B254" & " = " & Dr("tb1_" & "G0B254")
                sqlstr = sqlstr & "," & "G0B255" & " = " & Dr("tb1_" & "G0B255")
                sqlstr = sqlstr & "," & "G0B256" & " = " & Dr("tb1_" & "G0B256")
                sqlstr = sqlstr & "," & "G0B257" & " = " & Dr("tb1_" & "G0B257")
                sqlstr = sqlstr & "," & "G0B258" & " = " & Dr("tb1_" & "G0B258")
                sqlstr = sqlstr & "," & "G0B259" & " = " & Dr("tb1_" & "G0B259")
                sqlstr = sqlstr & "," & "G0B260" & " = " & Dr("tb1_" & "G0B260")
                sqlstr = sqlstr & "," & "G0B278" & " = " & Dr("tb1_" & "G0B278")
                sqlstr = sqlstr & "," & "G0B279" & " = " & Dr("tb1_" & "G0B279")
                sqlstr = sqlstr & "," & "G0B280" & " = " & Dr("tb1_" & "G0B280")
                sqlstr = sqlstr & "," & "G0B281" & " = " & Dr("tb1_" & "G0B281")
                sqlstr = sqlstr & "," & "G0B282" & " = " & Dr("tb1_" & "G0B282")
                sqlstr = sqlstr & "," & "G0B283" & " = " & Dr("tb1_" & "G0B283")
                sqlstr = sqlstr & "," & "G0B284" & " = " & Dr("tb1_" & "G0B284")
                sqlstr = sqlstr & "," & "G0B285" & " = " & Dr("tb1_" & "G0B285")
                sqlstr = sqlstr & "," & "G0B286" & " = " & Dr("tb1_" & "G0B286")
                sqlstr = sqlstr & "," & "G0B287" & " = " & Dr("tb1_" & "G0B287")
                sqlstr = sqlstr & "," & "G0B288" & " = " & Dr("tb1_" & "G0B288")
                sqlstr = sqlstr & "," & "G0B328" & " = " & Dr("tb1_" & "G0B328")
                sqlstr = sqlstr & "," & "G0B299" & " = " & Dr("tb1_" & "G0B299")
                sqlstr = sqlstr & "," & "G0B329" & " = " & Dr("tb1_" & "G0B329")
                sqlstr = sqlstr & "," & "G0B330" & " = " & Dr("tb1_" & "G0B330")
                sqlstr = sqlstr & "," & "G0B331" & " = " & Dr("tb1_" & "G0B331")
                sqlstr = sqlstr & "," & "G0B332" & " = " & Dr("tb1_" & "G0B332")
                sqlstr = sqlstr & "," & "G0B316" & " = " & Dr("tb1_" & "G0B316")
                sqlstr = sqlstr & "," & "G0B333" & " = " & Dr("tb1_" & "G0B333")
                sqlstr = sqlstr & "," & "G0B334" & " = " & Dr("tb1_" & "G0B334")
                sqlstr = sqlstr & "," & "G0B479" & " = " & Dr("tb1_" & "G0B479")
                sqlstr = sqlstr & "," & "G0B480" & " = " & Dr("tb1_" & "G0B480")
                sqlstr = sqlstr & "," & "G0B481" & " = " & Dr("tb1_" & "G0B481")
                sqlstr = sqlstr & "," & "G0B487" & " = " & Dr("tb1_" & "G0B487")
                sqlstr = sqlstr & "," & "G0B491" & " = " & Dr("tb1_" & "G0B491")
                sqlstr = sqlstr & "," & "G0B492" & " = " & Dr("tb1_" & "G0B492")
                sqlstr = sqlstr & "," & "G0B494" & " = " & Dr("tb1_" & "G0B494")
                sqlstr = sqlstr & "," & "G0B495" & " = " & Dr("tb1_" & "G0B495")
                sqlstr = sqlstr & "," & "G0B496" & " = " & Dr("tb1_" & "G0B496")
                sqlstr = sqlstr & "," & "G0B497" & " = " & Dr("tb1_" & "G0B497")
                sqlstr = sqlstr & "," & "G0B498" & " = " & Dr("tb1_" & "G0B498")
                sqlstr = sqlstr & "," & "G0B499" & " = " & Dr("tb1_" & "G0B499")
                sqlstr = sqlstr & "," & "G0B500" & " = " & Dr("tb1_" & "G0B500")
                sqlstr = sqlstr & "," & "G0B501" & " = " & Dr("tb1_" & "G0B501")
                sqlstr = sqlstr & "," & "G0B502" & " = " & Dr("tb1_" & "G0B502")
                sqlstr = sqlstr & "," & "G0B503" & " = " & Dr("tb1_" & "G0B503")
                sqlstr = sqlstr & "," & "G0B504" & " = " & Dr("tb1_" & "G0B504")
                sqlstr = sqlstr & "," & "G0B505" & " = " & Dr("tb1_" & "G0B505")
                sqlstr = sqlstr & "," & "G0B506" & " = " & Dr("tb1_" & "G0B506")
                sqlstr = sqlstr & "," & "G0B507" & " = " & Dr("tb1_" & "G0B507")
                sqlstr = sqlstr & "," & "G0B534" & " = " & Dr("tb1_" & "G0B534")
                sqlstr = sqlstr & "," & "G0B535" & " = " & Dr("tb1_" & "G0B535")
                sqlstr = sqlstr & "," & "G0B536" & " = " & Dr("tb1_" & "G0B536")
                sqlstr = sqlstr & "," & "G0B537" & " = " & Dr("tb1_" & "G0B537")
                sqlstr = sqlstr & "," & "G0B538" & " = " & Dr("tb1_" & "G0B538")
                sqlstr = sqlstr & "," & "G0B539" & " = " & Dr("tb1_" & "G0B539")
                ' The row filter is sqlstr3 with every "tb1." removed, because this UPDATE names
                ' GETUB02 without the tb1 alias. It therefore hits exactly the row that was
                ' checked, and inserted if needed, above.
                sqlstr = sqlstr & sqlstr3.Replace("tb1.", "")
                db.ExecuteSql(sqlstr, -1)
            End If
            ' This line is reached only when the check, the optional insert, the sum query and the
            ' optional update have all run without throwing.
            GB0集82 = True
        Catch ex As Exception
            ' The wrapping exception carries the method name as its message and keeps the database
            ' error as InnerException, so a caller can tell which summary step failed and why.
            Throw New Exception("GB0集82", ex)
        Finally
            ' This releases whichever reader Dr still holds. After a normal run that is the sum
            ' query's reader; if the insert failed, it is the first reader, which had not yet been
            ' disposed.
            If Dr IsNot Nothing Then
                Dr.Dispose()
            End If
        End Try

    End Function

End Class
