' Builds or refreshes one monthly summary row in GETUF02 for a single prefecture and insurer
' number, using rows of the same table as its source. The class fields for year, year-month,
' prefecture, insurer and div must be set before GF0集02 is called, and the call also sets gchkkey
' as a side effect. Control runs an existence check, then an insert of a zero-filled row only if
' none exists, then a grouped SUM over the flagged insurer rows, and finally an update that copies
' those sums into the record. All four statements go through the shared db object. One reader
' variable carries the results of the two queries in turn.
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web
Imports System.Data.SqlClient

Partial Public Class ClsSumm

    ''' <summary>
    ''' Creates the monthly summary record for this prefecture and insurer number if it is missing.
    ''' It then overwrites its figures with the totals of the flagged insurers in the matching
    ''' number range. Returns True on success; every failure is thrown, so False is never returned.
    ''' </summary>
    Public Function GF0集02() As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened, even
        ' when the first query throws.
        Dim dr1 As Odbc.OdbcDataReader = Nothing
        ' Stays False until every statement has run; any exception leaves through the Catch before
        ' it changes.
        Dim ret As Boolean = False
        ' The four statements run in a fixed order: existence check, insert, totals query, update.
        ' The update text can only be finished inside the Try, because its values come from the
        ' open totals reader.
        Dim sql1 As String
        Dim sql2 As String
        Dim sql3 As String
        Dim sql4 As String

        ' The key is year, year-month, two-digit prefecture, three-digit insurer and two-digit
        ' div, joined with no separator. Example: year 2024, month May 2024, prefecture 13,
        ' insurer 0 and div 1 give "2024" "202405" "13" "000" "01", which joins to
        ' 20242024051300001.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                    gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
                    gdiv.ToString("d2")
        '抽出条件
        Dim whereSql As String
        ' Matches the summary record itself. div is not part of the match, so a row with the same
        ' year, month, prefecture and insurer counts as existing whatever its div, and the update
        ' reaches every such row.
        whereSql = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "'"
        ' The year and year-month fields are joined here with their default string conversion, not
        ' the yyyy and yyyyMM forms used in the key. The insert below uses the same conversion, so
        ' a row it creates is found again by this match on the next run.
        whereSql = whereSql & " and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "'"
        ' The prefecture and insurer numbers go in unquoted, so tcd and hcd are compared as
        ' numbers and leading zeros play no part here.
        whereSql = whereSql & " and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        whereSql = whereSql & " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        'Select文設定
        sql1 = "select tcd from GETUF02 as tb1"
        ' Only whether any row comes back matters; the selected tcd value itself is never read.
        sql1 = sql1 & whereSql
        'Insert文設定
        sql2 = "insert into GETUF02 ("
        ' The column list and the VALUES list are matched by position. Adding or removing a column
        ' means adding or removing exactly one value at the same place below.
        sql2 = sql2 & " nendo"
        sql2 = sql2 & ",tuki"
        sql2 = sql2 & ",tcd"
        sql2 = sql2 & ",hcd"
        sql2 = sql2 & ",div"
        sql2 = sql2 & ",chkkey"
        ' The figure columns come in three blocks: 210 with 217 to 269 (54 columns), 402 to 425
        ' (24) and 468 to 491 (24), which makes 102. The totals query and the update list the same
        ' 102 columns in the same order.
        sql2 = sql2 & ",g0f210"
        sql2 = sql2 & ",g0f217"
        sql2 = sql2 & ",g0f218"
        sql2 = sql2 & ",g0f219"
        sql2 = sql2 & ",g0f220"
        sql2 = sql2 & ",g0f221"
        sql2 = sql2 & ",g0f222"
        sql2 = sql2 & ",g0f223"
        sql2 = sql2 & ",g0f224"
        sql2 = sql2 & ",g0f225"
        sql2 = sql2 & ",g0f226"
        sql2 = sql2 & ",g0f227"
        sql2 = sql2 & ",g0f228"
        sql2 = sql2 & ",g0f229"
        sql2 = sql2 & ",g0f230"
        sql2 = sql2 & ",g0f231"
        sql2 = sql2 & ",g0f232"
        sql2 = sql2 & ",g0f233"
        sql2 = sql2 & ",g0f234"
        sql2 = sql2 & ",g0f235"
        sql2 = sql2 & ",g0f236"
        sql2 = sql2 & ",g0f237"
        sql2 = sql2 & ",g0f238"
        sql2 = sql2 & ",g0f239"
        sql2 = sql2 & ",g0f240"
        sql2 = sql2 & ",g0f241"
        sql2 = sql2 & ",g0f242"
        sql2 = sql2 & ",g0f243"
        sql2 = sql2 & ",g0f244"
        sql2 = sql2 & ",g0f245"
        sql2 = sql2 & ",g0f246"
        sql2 = sql2 & ",g0f247"
        sql2 = sql2 & ",g0f248"
        sql2 = sql2 & ",g0f249"
        sql2 = sql2 & ",g0f250"
        sql2 = sql2 & ",g0f251"
        sql2 = sql2 & ",g0f252"
        sql2 = sql2 & ",g0f253"
        sql2 = sql2 & ",g0f254"
        sql2 = sql2 & ",g0f255"
        sql2 = sql2 & ",g0f256"
        sql2 = sql2 & ",g0f257"
        sql2 = sql2 & ",g0f258"
        sql2 = sql2 & ",g0f259"
        sql2 = sql2 & ",g0f260"
        sql2 = sql2 & ",g0f261"
        sql2 = sql2 & ",g0f262"
        sql2 = sql2 & ",g0f263"
        sql2 = sql2 & ",g0f264"
        sql2 = sql2 & ",g0f265"
        sql2 = sql2 & ",g0f266"
        sql2 = sql2 & ",g0f267"
        sql2 = sql2 & ",g0f268"
        sql2 = sql2 & ",g0f269"
        sql2 = sql2 & ",g0f402"
        sql2 = sql2 & ",g0f403"
        sql2 = sql2 & ",g0f404"
        sql2 = sql2 & ",g0f405"
        sql2 = sql2 & ",g0f406"
        sql2 = sql2 & ",g0f407"
        sql2 = sql2 & ",g0f408"
        sql2 = sql2 & ",g0f409"
        sql2 = sql2 & ",g0f410"
        sql2 = sql2 & ",g0f411"
        sql2 = sql2 & ",g0f412"
        sql2 = sql2 & ",g0f413"
        sql2 = sql2 & ",g0f414"
        sql2 = sql2 & ",g0f415"
        sql2 = sql2 & ",g0f416"
        sql2 = sql2 & ",g0f417"
        sql2 = sql2 & ",g0f418"
        sql2 = sql2 & ",g0f419"
        sql2 = sql2 & ",g0f420"
        sql2 = sql2 & ",g0f421"
        sql2 = sql2 & ",g0f422"
        sql2 = sql2 & ",g0f423"
        sql2 = sql2 & ",g0f424"
        sql2 = sql2 & ",g0f425"
        sql2 = sql2 & ",g0f468"
        sql2 = sql2 & ",g0f469"
        sql2 = sql2 & ",g0f470"
        sql2 = sql2 & ",g0f471"
        sql2 = sql2 & ",g0f472"
        sql2 = sql2 & ",g0f473"
        sql2 = sql2 & ",g0f474"
        sql2 = sql2 & ",g0f475"
        sql2 = sql2 & ",g0f476"
        sql2 = sql2 & ",g0f477"
        sql2 = sql2 & ",g0f478"
        sql2 = sql2 & ",g0f479"
        sql2 = sql2 & ",g0f480"
        sql2 = sql2 & ",g0f481"
        sql2 = sql2 & ",g0f482"
        sql2 = sql2 & ",g0f483"
        sql2 = sql2 & ",g0f484"
        sql2 = sql2 & ",g0f485"
        sql2 = sql2 & ",g0f486"
        sql2 = sql2 & ",g0f487"
        sql2 = sql2 & ",g0f488"
        sql2 = sql2 & ",g0f489"
        sql2 = sql2 & ",g0f490"
        sql2 = sql2 & ",g0f491"
        ' sel gets its zero only at creation; the update further down never sets it, so an
        ' existing record keeps whatever sel value it already has.
        sql2 = sql2 & ",sel"
        sql2 = sql2 & ",cdate"
        sql2 = sql2 & ",fdate"
        sql2 = sql2 & ")"
        ' The first six values follow the first six columns: year and year-month as quoted text,
        ' then prefecture, insurer and div as bare numbers, then the key as quoted text.
        sql2 = sql2 & " VALUES("
        sql2 = sql2 & " '" & gﾈﾝﾄﾞ & "'"
        sql2 = sql2 & ",'" & gﾈﾝｹﾞﾂ & "'"
        ' These must stay equal to the values matched in the existence check, or a second run
        ' would miss this row and insert another one.
        sql2 = sql2 & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sql2 = sql2 & "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' div is written as a plain number, while the key carries it padded to two digits.
        ' Example: div 1 is stored as 1, but it appears as 01 at the end of chkkey.
        sql2 = sql2 & "," & gdiv.ToString()
        ' gchkkey was built at the top of the function, so it reflects the current field values at
        ' the moment this statement is prepared.
        sql2 = sql2 & ",'" & gchkkey & "'"
        ' One zero per figure column plus sel, 103 in all. A new record therefore starts with
        ' every figure at zero until the totals are written.
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        sql2 = sql2 & ",0"
        ' cdate and fdate are set only on creation; the later update leaves them untouched.
        sql2 = sql2 & ", now()"
        sql2 = sql2 & ", now()"
        ' The statement ends with a semicolon; it is sent on its own through db.ExecuteSql.
        sql2 = sql2 & ");"
        '抽出・更新条件
        Dim whereSql2 As String
        ' Same year, month and prefecture as the target record, but insurers are chosen by number
        ' range instead of by a single number.
        whereSql2 = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "'"
        ' These three conditions repeat the existence match, so the summed rows come from the same
        ' year, month and prefecture as the record being written.
        whereSql2 = whereSql2 & " and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "'"
        ' No hcd condition is added yet. The insurer filter comes entirely from the Select Case
        ' below and the g_add subquery.
        whereSql2 = whereSql2 & " and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        ' The ranges stop at 887, so the summary numbers 0, 888 and 999 never feed their own
        ' totals. Any other insurer number adds no range, which leaves only the g_add flag to
        ' limit which rows are summed.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' The two narrower ranges split the widest one. Rows 1 to 299 (used for 999) plus rows
            ' 300 to 887 (used for 888) make up 1 to 887 (used for 0). So, when the same rows are
            ' flagged, the 0 record holds the sum of the other two.
            Case 0
                whereSql2 = whereSql2 & " and tb1.hcd between 1   and 887 "
            Case 888
                whereSql2 = whereSql2 & " and tb1.hcd between 300 and 887 "
            Case 999
                whereSql2 = whereSql2 & " and tb1.hcd between 1   and 299 "
        End Select
        ' Only insurers whose master row has g_add = 1 are summed. The subquery must return at
        ' most one row per tcd and hcd. An insurer with no master row gives NULL and is left out.
        whereSql2 = whereSql2 & " and " & "((select g_add from 報告マスタ where " _
                                            & " tcd = tb1.tcd and hcd = tb1.hcd) = 1)"

        ' Every row already shares nendo, tuki and tcd, so the grouping yields at most one row of
        ' totals. With no matching insurer it yields no row at all.
        whereSql2 = whereSql2 & " group by nendo, tuki, tcd;"
        'Select文設定
        sql3 = "select "
        ' Each alias is read back by name in the update below, so the alias list and the set list
        ' must stay in step.
        sql3 = sql3 & " sum(G0F210) as tb1_G0F210"
        ' Each column is summed across every matching insurer row. Example: if two flagged
        ' insurers hold 5 and 7 in G0F210, tb1_G0F210 is 12.
        sql3 = sql3 & ",sum(G0F217) as tb1_G0F217"
        sql3 = sql3 & ",sum(G0F218) as tb1_G0F218"
        sql3 = sql3 & ",sum(G0F219) as tb1_G0F219"
        sql3 = sql3 & ",sum(G0F220) as tb1_G0F220"
        sql3 = sql3 & ",sum(G0F221) as tb1_G0F221"
        sql3 = sql3 & ",sum(G0F222) as tb1_G0F222"
        sql3 = sql3 & ",sum(G0F223) as tb1_G0F223"
        sql3 = sql3 & ",sum(G0F224) as tb1_G0F224"
        sql3 = sql3 & ",sum(G0F225) as tb1_G0F225"
        sql3 = sql3 & ",sum(G0F226) as tb1_G0F226"
        sql3 = sql3 & ",sum(G0F227) as tb1_G0F227"
        sql3 = sql3 & ",sum(G0F228) as tb1_G0F228"
        sql3 = sql3 & ",sum(G0F229) as tb1_G0F229"
        sql3 = sql3 & ",sum(G0F230) as tb1_G0F230"
        sql3 = sql3 & ",sum(G0F231) as tb1_G0F231"
        sql3 = sql3 & ",sum(G0F232) as tb1_G0F232"
        sql3 = sql3 & ",sum(G0F233) as tb1_G0F233"
        sql3 = sql3 & ",sum(G0F234) as tb1_G0F234"
        sql3 = sql3 & ",sum(G0F235) as tb1_G0F235"
        sql3 = sql3 & ",sum(G0F236) as tb1_G0F236"
        sql3 = sql3 & ",sum(G0F237) as tb1_G0F237"
        sql3 = sql3 & ",sum(G0F238) as tb1_G0F238"
        sql3 = sql3 & ",sum(G0F239) as tb1_G0F239"
        sql3 = sql3 & ",sum(G0F240) as tb1_G0F240"
        sql3 = sql3 & ",sum(G0F241) as tb1_G0F241"
        sql3 = sql3 & ",sum(G0F242) as tb1_G0F242"
        sql3 = sql3 & ",sum(G0F243) as tb1_G0F243"
        sql3 = sql3 & ",sum(G0F244) as tb1_G0F244"
        sql3 = sql3 & ",sum(G0F245) as tb1_G0F245"
        sql3 = sql3 & ",sum(G0F246) as tb1_G0F246"
        sql3 = sql3 & ",sum(G0F247) as tb1_G0F247"
        sql3 = sql3 & ",sum(G0F248) as tb1_G0F248"
        sql3 = sql3 & ",sum(G0F249) as tb1_G0F249"
        sql3 = sql3 & ",sum(G0F250) as tb1_G0F250"
        sql3 = sql3 & ",sum(G0F251) as tb1_G0F251"
        sql3 = sql3 & ",sum(G0F252) as tb1_G0F252"
        sql3 = sql3 & ",sum(G0F253) as tb1_G0F253"
        sql3 = sql3 & ",sum(G0F254) as tb1_G0F254"
        sql3 = sql3 & ",sum(G0F255) as tb1_G0F255"
        sql3 = sql3 & ",sum(G0F256) as tb1_G0F256"
        sql3 = sql3 & ",sum(G0F257) as tb1_G0F257"
        sql3 = sql3 & ",sum(G0F258) as tb1_G0F258"
        sql3 = sql3 & ",sum(G0F259) as tb1_G0F259"
        sql3 = sql3 & ",sum(G0F260) as tb1_G0F260"
        sql3 = sql3 & ",sum(G0F261) as tb1_G0F261"
        sql3 = sql3 & ",sum(G0F262) as tb1_G0F262"
        sql3 = sql3 & ",sum(G0F263) as tb1_G0F263"
        sql3 = sql3 & ",sum(G0F264) as tb1_G0F264"
        sql3 = sql3 & ",sum(G0F265) as tb1_G0F265"
        sql3 = sql3 & ",sum(G0F266) as tb1_G0F266"
        sql3 = sql3 & ",sum(G0F267) as tb1_G0F267"
        sql3 = sql3 & ",sum(G0F268) as tb1_G0F268"
        sql3 = sql3 & ",sum(G0F269) as tb1_G0F269"
        sql3 = sql3 & ",sum(G0F402) as tb1_G0F402"
        sql3 = sql3 & ",sum(G0F403) as tb1_G0F403"
        sql3 = sql3 & ",sum(G0F404) as tb1_G0F404"
        sql3 = sql3 & ",sum(G0F405) as tb1_G0F405"
        sql3 = sql3 & ",sum(G0F406) as tb1_G0F406"
        sql3 = sql3 & ",sum(G0F407) as tb1_G0F407"
        sql3 = sql3 & ",sum(G0F408) as tb1_G0F408"
        sql3 = sql3 & ",sum(G0F409) as tb1_G0F409"
        sql3 = sql3 & ",sum(G0F410) as tb1_G0F410"
        sql3 = sql3 & ",sum(G0F411) as tb1_G0F411"
        sql3 = sql3 & ",sum(G0F412) as tb1_G0F412"
        sql3 = sql3 & ",sum(G0F413) as tb1_G0F413"
        sql3 = sql3 & ",sum(G0F414) as tb1_G0F414"
        sql3 = sql3 & ",sum(G0F415) as tb1_G0F415"
        sql3 = sql3 & ",sum(G0F416) as tb1_G0F416"
        sql3 = sql3 & ",sum(G0F417) as tb1_G0F417"
        sql3 = sql3 & ",sum(G0F418) as tb1_G0F418"
        sql3 = sql3 & ",sum(G0F419) as tb1_G0F419"
        sql3 = sql3 & ",sum(G0F420) as tb1_G0F420"
        sql3 = sql3 & ",sum(G0F421) as tb1_G0F421"
        sql3 = sql3 & ",sum(G0F422) as tb1_G0F422"
        sql3 = sql3 & ",sum(G0F423) as tb1_G0F423"
        sql3 = sql3 & ",sum(G0F424) as tb1_G0F424"
        sql3 = sql3 & ",sum(G0F425) as tb1_G0F425"
        sql3 = sql3 & ",sum(G0F468) as tb1_G0F468"
        sql3 = sql3 & ",sum(G0F469) as tb1_G0F469"
        sql3 = sql3 & ",sum(G0F470) as tb1_G0F470"
        sql3 = sql3 & ",sum(G0F471) as tb1_G0F471"
        sql3 = sql3 & ",sum(G0F472) as tb1_G0F472"
        sql3 = sql3 & ",sum(G0F473) as tb1_G0F473"
        sql3 = sql3 & ",sum(G0F474) as tb1_G0F474"
        sql3 = sql3 & ",sum(G0F475) as tb1_G0F475"
        sql3 = sql3 & ",sum(G0F476) as tb1_G0F476"
        sql3 = sql3 & ",sum(G0F477) as tb1_G0F477"
        sql3 = sql3 & ",sum(G0F478) as tb1_G0F478"
        sql3 = sql3 & ",sum(G0F479) as tb1_G0F479"
        sql3 = sql3 & ",sum(G0F480) as tb1_G0F480"
        sql3 = sql3 & ",sum(G0F481) as tb1_G0F481"
        sql3 = sql3 & ",sum(G0F482) as tb1_G0F482"
        sql3 = sql3 & ",sum(G0F483) as tb1_G0F483"
        sql3 = sql3 & ",sum(G0F484) as tb1_G0F484"
        sql3 = sql3 & ",sum(G0F485) as tb1_G0F485"
        sql3 = sql3 & ",sum(G0F486) as tb1_G0F486"
        sql3 = sql3 & ",sum(G0F487) as tb1_G0F487"
        sql3 = sql3 & ",sum(G0F488) as tb1_G0F488"
        sql3 = sql3 & ",sum(G0F489) as tb1_G0F489"
        sql3 = sql3 & ",sum(G0F490) as tb1_G0F490"
        sql3 = sql3 & ",sum(G0F491) as tb1_G0F491"
        ' The totals are read from GETUF02 itself, the same table that holds the summary records
        ' being written.
        sql3 = sql3 & " from GETUF02 as tb1"
        ' whereSql2 already ends with the GROUP BY and a semicolon, so nothing can be appended
        ' after it.
        sql3 = sql3 & whereSql2

        ' The database work starts only after all the fixed statement text above has been
        ' prepared.
        Try
            '県番号毎データ存在数チェック
            dr1 = db.ExecuteSql2(sql1, -1)
            '登録
            If dr1.HasRows = False Then
                ' Runs only when no record exists, so a repeated run updates the existing record
                ' instead of adding another.
                db.ExecuteSql(sql2, -1)
            End If
            ' Closed here because dr1 is reused for the totals query, and the Finally block only
            ' disposes the last reader.
            dr1.Dispose()

            ' The first reader was disposed just above, so this assignment leaves only one reader
            ' open, and the Finally block closes it.
            dr1 = db.ExecuteSql2(sql3, -1)
            ' With no flagged insurer in the range the update is skipped. The record then keeps
            ' its previous figures, or zeros if it was just created.
            If dr1.HasRows Then
                ' Moves to the single totals row; its columns cannot be read before this.
                dr1.Read()
                '更新
                sql4 = "update GETUF02 set "
                ' Each sum is joined into the SQL as its string form read from the reader, in the
                ' same column order as the totals query.
                sql4 = sql4 & " G0F210 = " & dr1("tb1_G0F210")
                sql4 = sql4 & ",G0F217 = " & dr1("tb1_G0F217")
                sql4 = sql4 & ",G0F218 = " & dr1("tb1_G0F218")
                sql4 = sql4 & ",G0F219 = " & dr1("tb1_G0F219")
                sql4 = sql4 & ",G0F220 = " & dr1("tb1_G0F220")
                sql4 = sql4 & ",G0F221 = " & dr1("tb1_G0F221")
                sql4 = sql4 & ",G0F222 = " & dr1("tb1_G0F222")
                sql4 = sql4 & ",G0F223 = " & dr1("tb1_G0F223")
                sql4 = sql4 & ",G0F224 = " & dr1("tb1_G0F224")
                sql4 = sql4 & ",G0F225 = " & dr1("tb1_G0F225")
                sql4 = sql4 & ",G0F226 = " & dr1("tb1_G0F226")
                sql4 = sql4 & ",G0F227 = " & dr1("tb1_G0F227")
                sql4 = sql4 & ",G0F228 = " & dr1("tb1_G0F228")
                sql4 = sql4 & ",G0F229 = " & dr1("tb1_G0F229")
                sql4 = sql4 & ",G0F230 = " & dr1("tb1_G0F230")
                sql4 = sql4 & ",G0F231 = " & dr1("tb1_G0F231")
                sql4 = sql4 & ",G0F232 = " & dr1("tb1_G0F232")
                sql4 = sql4 & ",G0F233 = " & dr1("tb1_G0F233")
                sql4 = sql4 & ",G0F234 = " & dr1("tb1_G0F234")
                sql4 = sql4 & ",G0F235 = " & dr1("tb1_G0F235")
                sql4 = sql4 & ",G0F236 = " & dr1("tb1_G0F236")
                sql4 = sql4 & ",G0F237 = " & dr1("tb1_G0F237")
                sql4 = sql4 & ",G0F238 = " & dr1("tb1_G0F238")
                sql4 = sql4 & ",G0F239 = " & dr1("tb1_G0F239")
                sql4 = sql4 & ",G0F240 = " & dr1("tb1_G0F240")
                sql4 = sql4 & ",G0F241 = " & dr1("tb1_G0F241")
                sql4 = sql4 & ",G0F242 = " & dr1("tb1_G0F242")
                sql4 = sql4 & ",G0F243 = " & dr1("tb1_G0F243")
                sql4 = sql4 & ",G0F244 = " & dr1("tb1_G0F244")
                sql4 = sql4 & ",G0F245 = " & dr1("tb1_G0F245")
                sql4 = sql4 & ",G0F246 = " & dr1("tb1_G0F246")
                sql4 = sql4 & ",G0F247 = " & dr1("tb1_G0F247")
                sql4 = sql4 & ",G0F248 = " & dr1("tb1_G0F248")
                sql4 = sql4 & ",G0F249 = " & dr1("tb1_G0F249")
                sql4 = sql4 & ",G0F250 = " & dr1("tb1_G0F250")
                sql4 = sql4 & ",G0F251 = " & dr1("tb1_G0F251")
                sql4 = sql4 & ",G0F252 = " & dr1("tb1_G0F252")
                sql4 = sql4 & ",G0F253 = " & dr1("tb1_G0F253")
                sql4 = sql4 & ",G0F254 = " & dr1("tb1_G0F254")
                sql4 = sql4 & ",G0F255 = " & dr1("tb1_G0F255")
                sql4 = sql4 & ",G0F256 = " & dr1("tb1_G0F256")
                sql4 = sql4 & ",G0F257 = " & dr1("tb1_G0F257")
                sql4 = sql4 & ",G0F258 = " & dr1("tb1_G0F258")
                sql4 = sql4 & ",G0F259 = " & dr1("tb1_G0F259")
                sql4 = sql4 & ",G0F260 = " & dr1("tb1_G0F260")
                sql4 = sql4 & ",G0F261 = " & dr1("tb1_G0F261")
                sql4 = sql4 & ",G0F262 = " & dr1("tb1_G0F262")
                sql4 = sql4 & ",G0F263 = " & dr1("tb1_G0F263")
                sql4 = sql4 & ",G0F264 = " & dr1("tb1_G0F264")
                sql4 = sql4 & ",G0F265 = " & dr1("tb1_G0F265")
                sql4 = sql4 & ",G0F266 = " & dr1("tb1_G0F266")
                sql4 = sql4 & ",G0F267 = " & dr1("tb1_G0F267")
                sql4 = sql4 & ",G0F268 = " & dr1("tb1_G0F268")
                sql4 = sql4 & ",G0F269 = " & dr1("tb1_G0F269")
                sql4 = sql4 & ",G0F402 = " & dr1("tb1_G0F402")
                sql4 = sql4 & ",G0F403 = " & dr1("tb1_G0F403")
                sql4 = sql4 & ",G0F404 = " & dr1("tb1_G0F404")
                sql4 = sql4 & ",G0F405 = " & dr1("tb1_G0F405")
                sql4 = sql4 & ",G0F406 = " & dr1("tb1_G0F406")
                sql4 = sql4 & ",G0F407 = " & dr1("tb1_G0F407")
                sql4 = sql4 & ",G0F408 = " & dr1("tb1_G0F408")
                sql4 = sql4 & ",G0F409 = " & dr1("tb1_G0F409")
                sql4 = sql4 & ",G0F410 = " & dr1("tb1_G0F410")
                sql4 = sql4 & ",G0F411 = " & dr1("tb1_G0F411")
                sql4 = sql4 & ",G0F412 = " & dr1("tb1_G0F412")
                sql4 = sql4 & ",G0F413 = " & dr1("tb1_G0F413")
                sql4 = sql4 & ",G0F414 = " & dr1("tb1_G0F414")
                sql4 = sql4 & ",G0F415 = " & dr1("tb1_G0F415")
                sql4 = sql4 & ",G0F416 = " & dr1("tb1_G0F416")
                sql4 = sql4 & ",G0F417 = " & dr1("tb1_G0F417")
                sql4 = sql4 & ",G0F418 = " & dr1("tb1_G0F418")
                sql4 = sql4 & ",G0F419 = " & dr1("tb1_G0F419")
                sql4 = sql4 & ",G0F420 = " & dr1("tb1_G0F420")
                sql4 = sql4 & ",G0F421 = " & dr1("tb1_G0F421")
                sql4 = sql4 & ",G0F422 = " & dr1("tb1_G0F422")
                sql4 = sql4 & ",G0F423 = " & dr1("tb1_G0F423")
                sql4 = sql4 & ",G0F424 = " & dr1("tb1_G0F424")
                sql4 = sql4 & ",G0F425 = " & dr1("tb1_G0F425")
                sql4 = sql4 & ",G0F468 = " & dr1("tb1_G0F468")
                sql4 = sql4 & ",G0F469 = " & dr1("tb1_G0F469")
                sql4 = sql4 & ",G0F470 = " & dr1("tb1_G0F470")
                sql4 = sql4 & ",G0F471 = " & dr1("tb1_G0F471")
                sql4 = sql4 & ",G0F472 = " & dr1("tb1_G0F472")
                sql4 = sql4 & ",G0F473 = " & dr1("tb1_G0F473")
                sql4 = sql4 & ",G0F474 = " & dr1("tb1_G0F474")
                sql4 = sql4 & ",G0F475 = " & dr1("tb1_G0F475")
                sql4 = sql4 & ",G0F476 = " & dr1("tb1_G0F476")
                sql4 = sql4 & ",G0F477 = " & dr1("tb1_G0F477")
                sql4 = sql4 & ",G0F478 = " & dr1("tb1_G0F478")
                sql4 = sql4 & ",G0F479 = " & dr1("tb1_G0F479")
                sql4 = sql4 & ",G0F480 = " & dr1("tb1_G0F480")
                sql4 = sql4 & ",G0F481 = " & dr1("tb1_G0F481")
                sql4 = sql4 & ",G0F482 = " & dr1("tb1_G0F482")
                sql4 = sql4 & ",G0F483 = " & dr1("tb1_G0F483")
                sql4 = sql4 & ",G0F484 = " & dr1("tb1_G0F484")
                sql4 = sql4 & ",G0F485 = " & dr1("tb1_G0F485")
                sql4 = sql4 & ",G0F486 = " & dr1("tb1_G0F486")
                sql4 = sql4 & ",G0F487 = " & dr1("tb1_G0F487")
                sql4 = sql4 & ",G0F488 = " & dr1("tb1_G0F488")
                sql4 = sql4 & ",G0F489 = " & dr1("tb1_G0F489")
                sql4 = sql4 & ",G0F490 = " & dr1("tb1_G0F490")
                sql4 = sql4 & ",G0F491 = " & dr1("tb1_G0F491")
                ' The update has no tb1 alias, so the prefix is stripped. This reuses the match of
                ' the existence check and writes into the same record that was checked or
                ' inserted.
                sql4 = sql4 & whereSql.Replace("tb1.", "")
                ' The update runs while the totals reader is still open. The Finally block, not
                ' this branch, is what closes that reader.
                db.ExecuteSql(sql4, -1)
            End If
            ' Reached both when the update ran and when it was skipped for lack of totals, so True
            ' means only that nothing threw.
            ret = True
        Catch ex As Exception
            ' The function name becomes the message, and the original error is kept as the inner
            ' exception.
            Throw New Exception("GF0集02", ex)
        Finally
            ' Runs on success and on error alike, so the last reader opened is closed even when
            ' the exception is rethrown.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try
        ' Only the success path gets here, because the Catch always throws.
        Return ret
    End Function

End Class
