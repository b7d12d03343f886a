' Builds one roll-up row in GETUE0 for the key held in gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' and gdiv, none of which is declared in this method. GE0集0 first looks the key up and, if nothing
' comes back, inserts a row filled with zeros, empty strings and the current time. It then sums
' the G0E columns of the GETUE0 rows with the same nendo, tuki and tcd, keeping only rows whose
' hcd lies in a range picked by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and whose 報告マスタ entry has g_add = 1. Last, it writes
' those sums back into the key's row with one update. Every statement goes through the db object
' as concatenated SQL text, so the key values must be set before the call.
Imports System.Data.Odbc

Partial Public Class ClsSumm

    '連結　【データ取得】　集計0
    Public Function GE0集0() As Boolean
        ' dr starts as Nothing so the Finally block can tell whether a reader was ever opened; the
        ' same variable holds the existence-check reader first and the sum-query reader after it.
        Dim dr As OdbcDataReader = Nothing
        ' Becomes True only after every step in the Try block has run.
        Dim flg_return As Boolean = False
        Dim where As String
        Dim where_sum As String

        ' gchkkey is not declared here, so the key written into it is still visible after the
        ' call, and it also fills the chkkey column of an inserted row. Each numeric part is
        ' padded to a fixed width: with gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 5, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 and gdiv = 1 the
        ' tail reads "05" & "888" & "01". A value wider than its pattern, such as 1234 under d3,
        ' is written in full and lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' This key filter is used for the existence check and, with its alias removed, for the
        ' final update. gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ are joined with &, which uses their default string
        ' conversion rather than the yyyy and yyyyMM patterns used for gchkkey. tcd and hcd are
        ' compared as unquoted numbers.
        where = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Matching hcd exactly ties the check to the single target row, unlike where_sum below,
        ' which replaces this test with a range.
        where = where & " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        ' Only whether a row comes back matters here; the selected tcd value is never read.
        Dim sql_ck1 As String = "select tcd from GETUE0 as tb1"
        sql_ck1 = sql_ck1 & where

        Dim sql_ins As String = "insert into GETUE0 ("

        ' This is the column list for the zero-filled row. The column numbers skip values (053,
        ' 059, 065, 091 to 134 and others), so the list cannot be generated by counting. It must
        ' match the VALUES list below position by position.
        sql_ins = sql_ins & " nendo"
        sql_ins = sql_ins & ",tuki"
        sql_ins = sql_ins & ",tcd"
        sql_ins = sql_ins & ",hcd"

        sql_ins = sql_ins & ",div"

        sql_ins = sql_ins & ",chkkey"

        sql_ins = sql_ins & ",g0e001"
        sql_ins = sql_ins & ",g0e002"
        sql_ins = sql_ins & ",g0e003"
        sql_ins = sql_ins & ",g0e004"
        sql_ins = sql_ins & ",g0e005"
        sql_ins = sql_ins & ",g0e006"
        sql_ins = sql_ins & ",g0e007"
        sql_ins = sql_ins & ",g0e008"
        sql_ins = sql_ins & ",g0e009"
        sql_ins = sql_ins & ",g0e010"
        sql_ins = sql_ins & ",g0e011"
        sql_ins = sql_ins & ",g0e012"
        sql_ins = sql_ins & ",g0e013"
        sql_ins = sql_ins & ",g0e014"
        sql_ins = sql_ins & ",g0e015"
        sql_ins = sql_ins & ",g0e016"
        sql_ins = sql_ins & ",g0e017"
        sql_ins = sql_ins & ",g0e018"
        sql_ins = sql_ins & ",g0e019"
        sql_ins = sql_ins & ",g0e020"
        sql_ins = sql_ins & ",g0e021"
        sql_ins = sql_ins & ",g0e022"
        sql_ins = sql_ins & ",g0e023"
        sql_ins = sql_ins & ",g0e024"
        sql_ins = sql_ins & ",g0e025"
        sql_ins = sql_ins & ",g0e026"
        sql_ins = sql_ins & ",g0e027"
        sql_ins = sql_ins & ",g0e028"
        sql_ins = sql_ins & ",g0e029"
        sql_ins = sql_ins & ",g0e030"
        sql_ins = sql_ins & ",g0e031"
        sql_ins = sql_ins & ",g0e032"
        sql_ins = sql_ins & ",g0e033"
        sql_ins = sql_ins & ",g0e034"
        sql_ins = sql_ins & ",g0e035"
        sql_ins = sql_ins & ",g0e036"
        sql_ins = sql_ins & ",g0e037"
        sql_ins = sql_ins & ",g0e038"
        sql_ins = sql_ins & ",g0e039"
        sql_ins = sql_ins & ",g0e040"
        sql_ins = sql_ins & ",g0e041"
        sql_ins = sql_ins & ",g0e042"
        sql_ins = sql_ins & ",g0e043"
        sql_ins = sql_ins & ",g0e044"
        sql_ins = sql_ins & ",g0e045"
        sql_ins = sql_ins & ",g0e046"
        sql_ins = sql_ins & ",g0e047"
        sql_ins = sql_ins & ",g0e048"
        sql_ins = sql_ins & ",g0e049"
        sql_ins = sql_ins & ",g0e050"
        sql_ins = sql_ins & ",g0e051"
        sql_ins = sql_ins & ",g0e052"
        sql_ins = sql_ins & ",g0e054"
        sql_ins = sql_ins & ",g0e055"
        sql_ins = sql_ins & ",g0e056"
        sql_ins = sql_ins & ",g0e057"
        sql_ins = sql_ins & ",g0e058"
        sql_ins = sql_ins & ",g0e060"
        sql_ins = sql_ins & ",g0e061"
        sql_ins = sql_ins & ",g0e062"
        sql_ins = sql_ins & ",g0e063"
        sql_ins = sql_ins & ",g0e064"
        sql_ins = sql_ins & ",g0e066"
        sql_ins = sql_ins & ",g0e067"
        sql_ins = sql_ins & ",g0e068"
        sql_ins = sql_ins & ",g0e069"
        sql_ins = sql_ins & ",g0e070"
        sql_ins = sql_ins & ",g0e071"
        sql_ins = sql_ins & ",g0e072"
        sql_ins = sql_ins & ",g0e073"
        sql_ins = sql_ins & ",g0e074"
        sql_ins = sql_ins & ",g0e075"
        sql_ins = sql_ins & ",g0e076"
        sql_ins = sql_ins & ",g0e077"
        sql_ins = sql_ins & ",g0e078"
        sql_ins = sql_ins & ",g0e079"
        sql_ins = sql_ins & ",g0e080"
        sql_ins = sql_ins & ",g0e081"
        sql_ins = sql_ins & ",g0e082"
        sql_ins = sql_ins & ",g0e083"
        sql_ins = sql_ins & ",g0e084"
        sql_ins = sql_ins & ",g0e085"
        sql_ins = sql_ins & ",g0e086"
        sql_ins = sql_ins & ",g0e087"
        sql_ins = sql_ins & ",g0e088"
        sql_ins = sql_ins & ",g0e089"
        sql_ins = sql_ins & ",g0e090"

        sql_ins = sql_ins & ",g0e135"
        sql_ins = sql_ins & ",g0e136"
        sql_ins = sql_ins & ",g0e137"
        sql_ins = sql_ins & ",g0e138"
        sql_ins = sql_ins & ",g0e139"
        sql_ins = sql_ins & ",g0e140"
        sql_ins = sql_ins & ",g0e141"
        sql_ins = sql_ins & ",g0e142"
        sql_ins = sql_ins & ",g0e143"
        sql_ins = sql_ins & ",g0e144"

        sql_ins = sql_ins & ",g0e147"
        sql_ins = sql_ins & ",g0e148"
        sql_ins = sql_ins & ",g0e149"
        sql_ins = sql_ins & ",g0e150"
        ' g0e150_a sits between g0e150 and g0e151, and its zero must keep the same position among
        ' the values.
        sql_ins = sql_ins & ",g0e150_a"
        sql_ins = sql_ins & ",g0e151"
        sql_ins = sql_ins & ",g0e152"
        sql_ins = sql_ins & ",g0e153"
        sql_ins = sql_ins & ",g0e154"
        sql_ins = sql_ins & ",g0e155"
        sql_ins = sql_ins & ",g0e156"
        sql_ins = sql_ins & ",g0e157"

        sql_ins = sql_ins & ",g0e160"
        sql_ins = sql_ins & ",g0e161"
        sql_ins = sql_ins & ",g0e162"
        sql_ins = sql_ins & ",g0e163"
        sql_ins = sql_ins & ",g0e164"
        sql_ins = sql_ins & ",g0e165"
        sql_ins = sql_ins & ",g0e166"
        sql_ins = sql_ins & ",g0e167"

        sql_ins = sql_ins & ",g0e177"
        sql_ins = sql_ins & ",g0e178"
        sql_ins = sql_ins & ",g0e179"
        sql_ins = sql_ins & ",g0e180"
        sql_ins = sql_ins & ",g0e181"
        sql_ins = sql_ins & ",g0e182"

        ' ritu01 to ritu03 end the numeric block. Together with the 123 g0e columns above, they
        ' take the 126 zeros in the VALUES list, and msg101 to msg103 then take the three empty
        ' strings.
        sql_ins = sql_ins & ",ritu01"
        sql_ins = sql_ins & ",ritu02"
        sql_ins = sql_ins & ",ritu03"
        sql_ins = sql_ins & ",msg101"
        sql_ins = sql_ins & ",msg102"
        sql_ins = sql_ins & ",msg103"
        sql_ins = sql_ins & ",sel"
        sql_ins = sql_ins & ",cdate"
        sql_ins = sql_ins & ",fdate"

        ' g0e183 and g0e184 come after fdate, so their zeros are the last two values, after the
        ' two now() calls, and not part of the main block of zeros.
        sql_ins = sql_ins & ",g0e183"
        sql_ins = sql_ins & ",g0e184"

        sql_ins = sql_ins & ")"

        sql_ins = sql_ins & " VALUES("

        ' The first five values repeat the key fields in the same forms the where filter uses, so
        ' the inserted row is found by the existence check on later calls.
        sql_ins = sql_ins & " '" & gﾈﾝﾄﾞ & "'"
        sql_ins = sql_ins & ",'" & gﾈﾝｹﾞﾂ & "'"
        sql_ins = sql_ins & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sql_ins = sql_ins & "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sql_ins = sql_ins & "," & gdiv.ToString

        ' chkkey is the only column that stores the padded, formatted form of the key fields.
        sql_ins = sql_ins & ",'" & gchkkey & "'"

        ' The zeros for g0e001 onward start here. They come in runs of 13, 80, 10, 10, 10 and 3,
        ' which add up to 126 and cover g0e001 through g0e182 plus ritu01 to ritu03. The runs do
        ' not line up with the column groups above, so count positions, not groups, when adding a
        ' column.
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"

        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"

        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"

        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"

        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"

        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"
        ' Empty strings go to msg101 to msg103, and the 0 after them goes to sel.
        sql_ins = sql_ins & ",''"
        sql_ins = sql_ins & ",''"
        sql_ins = sql_ins & ",''"
        sql_ins = sql_ins & ",0"
        ' cdate and fdate both take now() from the database at insert time. The update below never
        ' sets them, so they keep the time of the first insert.
        sql_ins = sql_ins & ", now()"
        sql_ins = sql_ins & ", now()"

        sql_ins = sql_ins & ",0"
        sql_ins = sql_ins & ",0"

        sql_ins = sql_ins & ");"

        ' This filter selects the rows whose values are summed: same nendo, tuki and tcd as the
        ' target, with hcd left open here and narrowed below.
        where_sum = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ picks the hcd range. For 0, 888 and 999 the target's own hcd lies outside
        ' its range, because 0 is below 1 and 888 and 999 are above 887. So the row being rebuilt
        ' never counts toward its own totals. Any other value adds no range, so every hcd of that
        ' tcd that passes the 報告マスタ test is summed, including the target row if it passes.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            ' 0 takes the full span 1 to 887, which is the union of the 999 span (1 to 299) and
            ' the 888 span (300 to 887).
            where_sum = where_sum & " and tb1.hcd between 1   and 887 "
        ElseIf gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            where_sum = where_sum & " and tb1.hcd between 300 and 887 "
        ElseIf gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            where_sum = where_sum & " and tb1.hcd between 1   and 299 "
        End If

        ' A row counts only if the 報告マスタ entry for its tcd and hcd has g_add equal to 1. A row
        ' with no matching entry gets NULL from the subquery, which fails the comparison, so that
        ' row is left out.
        where_sum = where_sum & " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"

        ' The filter fixes all three grouping columns, so the query returns at most one row. If no
        ' row passes the filter, it returns none, and the HasRows test below depends on that.
        where_sum = where_sum & " group by nendo, tuki, tcd;"

        Dim sql_sum As String = "select "

        ' Each sum is aliased with a tb1_ prefix, and the update reads the values back by these
        ' aliases, so renaming an alias here means renaming it there too. G0E147 to G0E150 and
        ' RITU01 to RITU03 are not summed; the update sets them to 0 instead.
        sql_sum = sql_sum & " sum(G0E001) as tb1_G0E001"
        sql_sum = sql_sum & ",sum(G0E002) as tb1_G0E002"
        sql_sum = sql_sum & ",sum(G0E003) as tb1_G0E003"
        sql_sum = sql_sum & ",sum(G0E004) as tb1_G0E004"
        sql_sum = sql_sum & ",sum(G0E005) as tb1_G0E005"
        sql_sum = sql_sum & ",sum(G0E006) as tb1_G0E006"
        sql_sum = sql_sum & ",sum(G0E007) as tb1_G0E007"
        sql_sum = sql_sum & ",sum(G0E008) as tb1_G0E008"
        sql_sum = sql_sum & ",sum(G0E009) as tb1_G0E009"
        sql_sum = sql_sum & ",sum(G0E010) as tb1_G0E010"
        sql_sum = sql_sum & ",sum(G0E011) as tb1_G0E011"
        sql_sum = sql_sum & ",sum(G0E012) as tb1_G0E012"
        sql_sum = sql_sum & ",sum(G0E013) as tb1_G0E013"
        sql_sum = sql_sum & ",sum(G0E014) as tb1_G0E014"
        sql_sum = sql_sum & ",sum(G0E015) as tb1_G0E015"
        sql_sum = sql_sum & ",sum(G0E016) as tb1_G0E016"
        sql_sum = sql_sum & ",sum(G0E017) as tb1_G0E017"
        sql_sum = sql_sum & ",sum(G0E018) as tb1_G0E018"
        sql_sum = sql_sum & ",sum(G0E019) as tb1_G0E019"
        sql_sum = sql_sum & ",sum(G0E020) as tb1_G0E020"
        sql_sum = sql_sum & ",sum(G0E021) as tb1_G0E021"
        sql_sum = sql_sum & ",sum(G0E022) as tb1_G0E022"
        sql_sum = sql_sum & ",sum(G0E023) as tb1_G0E023"
        sql_sum = sql_sum & ",sum(G0E024) as tb1_G0E024"
        sql_sum = sql_sum & ",sum(G0E025) as tb1_G0E025"
        sql_sum = sql_sum & ",sum(G0E026) as tb1_G0E026"
        sql_sum = sql_sum & ",sum(G0E027) as tb1_G0E027"
        sql_sum = sql_sum & ",sum(G0E028) as tb1_G0E028"
        sql_sum = sql_sum & ",sum(G0E029) as tb1_G0E029"
        sql_sum = sql_sum & ",sum(G0E030) as tb1_G0E030"
        sql_sum = sql_sum & ",sum(G0E031) as tb1_G0E031"
        sql_sum = sql_sum & ",sum(G0E032) as tb1_G0E032"
        sql_sum = sql_sum & ",sum(G0E033) as tb1_G0E033"
        sql_sum = sql_sum & ",sum(G0E034) as tb1_G0E034"
        sql_sum = sql_sum & ",sum(G0E035) as tb1_G0E035"
        sql_sum = sql_sum & ",sum(G0E036) as tb1_G0E036"
        sql_sum = sql_sum & ",sum(G0E037) as tb1_G0E037"
        sql_sum = sql_sum & ",sum(G0E038) as tb1_G0E038"
        sql_sum = sql_sum & ",sum(G0E039) as tb1_G0E039"
        sql_sum = sql_sum & ",sum(G0E040) as tb1_G0E040"
        sql_sum = sql_sum & ",sum(G0E041) as tb1_G0E041"
        sql_sum = sql_sum & ",sum(G0E042) as tb1_G0E042"
        sql_sum = sql_sum & ",sum(G0E043) as tb1_G0E043"
        sql_sum = sql_sum & ",sum(G0E044) as tb1_G0E044"
        sql_sum = sql_sum & ",sum(G0E045) as tb1_G0E045"
        sql_sum = sql_sum & ",sum(G0E046) as tb1_G0E046"
        sql_sum = sql_sum & ",sum(G0E047) as tb1_G0E047"
        sql_sum = sql_sum & ",sum(G0E048) as tb1_G0E048"
        sql_sum = sql_sum & ",sum(G0E049) as tb1_G0E049"
        sql_sum = sql_sum & ",sum(G0E050) as tb1_G0E050"
        sql_sum = sql_sum & ",sum(G0E051) as tb1_G0E051"
        sql_sum = sql_sum & ",sum(G0E052) as tb1_G0E052"
        ' G0E053 is missing here, just as it is from the insert and update lists.
        sql_sum = sql_sum & ",sum(G0E054) as tb1_G0E054"
        sql_sum = sql_sum & ",sum(G0E055) as tb1_G0E055"
        sql_sum = sql_sum & ",sum(G0E056) as tb1_G0E056"
        sql_sum = sql_sum & ",sum(G0E057) as tb1_G0E057"
        sql_sum = sql_sum & ",sum(G0E058) as tb1_G0E058"
        sql_sum = sql_sum & ",sum(G0E060) as tb1_G0E060"
        sql_sum = sql_sum & ",sum(G0E061) as tb1_G0E061"
        sql_sum = sql_sum & ",sum(G0E062) as tb1_G0E062"
        sql_sum = sql_sum & ",sum(G0E063) as tb1_G0E063"
        sql_sum = sql_sum & ",sum(G0E064) as tb1_G0E064"
        sql_sum = sql_sum & ",sum(G0E066) as tb1_G0E066"
        sql_sum = sql_sum & ",sum(G0E067) as tb1_G0E067"
        sql_sum = sql_sum & ",sum(G0E068) as tb1_G0E068"
        sql_sum = sql_sum & ",sum(G0E069) as tb1_G0E069"
        sql_sum = sql_sum & ",sum(G0E070) as tb1_G0E070"
        sql_sum = sql_sum & ",sum(G0E071) as tb1_G0E071"
        sql_sum = sql_sum & ",sum(G0E072) as tb1_G0E072"
        sql_sum = sql_sum & ",sum(G0E073) as tb1_G0E073"
        sql_sum = sql_sum & ",sum(G0E074) as tb1_G0E074"
        sql_sum = sql_sum & ",sum(G0E075) as tb1_G0E075"
        sql_sum = sql_sum & ",sum(G0E076) as tb1_G0E076"
        sql_sum = sql_sum & ",sum(G0E077) as tb1_G0E077"
        sql_sum = sql_sum & ",sum(G0E078) as tb1_G0E078"
        sql_sum = sql_sum & ",sum(G0E079) as tb1_G0E079"
        sql_sum = sql_sum & ",sum(G0E080) as tb1_G0E080"
        sql_sum = sql_sum & ",sum(G0E081) as tb1_G0E081"
        sql_sum = sql_sum & ",sum(G0E082) as tb1_G0E082"
        sql_sum = sql_sum & ",sum(G0E083) as tb1_G0E083"
        sql_sum = sql_sum & ",sum(G0E084) as tb1_G0E084"
        sql_sum = sql_sum & ",sum(G0E085) as tb1_G0E085"
        sql_sum = sql_sum & ",sum(G0E086) as tb1_G0E086"
        sql_sum = sql_sum & ",sum(G0E087) as tb1_G0E087"
        sql_sum = sql_sum & ",sum(G0E088) as tb1_G0E088"
        sql_sum = sql_sum & ",sum(G0E089) as tb1_G0E089"
        sql_sum = sql_sum & ",sum(G0E090) as tb1_G0E090"

        '計算項目追加 2016/03/24
        sql_sum = sql_sum & ",sum(G0E135) as tb1_G0E135"
        sql_sum = sql_sum & ",sum(G0E136) as tb1_G0E136"
        sql_sum = sql_sum & ",sum(G0E137) as tb1_G0E137"
        sql_sum = sql_sum & ",sum(G0E138) as tb1_G0E138"
        sql_sum = sql_sum & ",sum(G0E139) as tb1_G0E139"
        sql_sum = sql_sum & ",sum(G0E140) as tb1_G0E140"
        sql_sum = sql_sum & ",sum(G0E141) as tb1_G0E141"
        sql_sum = sql_sum & ",sum(G0E142) as tb1_G0E142"
        sql_sum = sql_sum & ",sum(G0E143) as tb1_G0E143"
        sql_sum = sql_sum & ",sum(G0E144) as tb1_G0E144"
        '人員 追加 2016/03/25
        sql_sum = sql_sum & ",sum(G0E150_A) as tb1_G0E150_A"
        sql_sum = sql_sum & ",sum(G0E151) as tb1_G0E151"
        sql_sum = sql_sum & ",sum(G0E152) as tb1_G0E152"
        sql_sum = sql_sum & ",sum(G0E153) as tb1_G0E153"
        sql_sum = sql_sum & ",sum(G0E154) as tb1_G0E154"
        sql_sum = sql_sum & ",sum(G0E155) as tb1_G0E155"
        sql_sum = sql_sum & ",sum(G0E156) as tb1_G0E156"
        sql_sum = sql_sum & ",sum(G0E157) as tb1_G0E157"

        sql_sum = sql_sum & ",sum(G0E160) as tb1_G0E160"
        sql_sum = sql_sum & ",sum(G0E161) as tb1_G0E161"
        sql_sum = sql_sum & ",sum(G0E162) as tb1_G0E162"
        sql_sum = sql_sum & ",sum(G0E163) as tb1_G0E163"
        sql_sum = sql_sum & ",sum(G0E164) as tb1_G0E164"
        sql_sum = sql_sum & ",sum(G0E165) as tb1_G0E165"
        sql_sum = sql_sum & ",sum(G0E166) as tb1_G0E166"
        sql_sum = sql_sum & ",sum(G0E167) as tb1_G0E167"

        sql_sum = sql_sum & ",sum(G0E177) as tb1_G0E177"
        sql_sum = sql_sum & ",sum(G0E178) as tb1_G0E178"
        sql_sum = sql_sum & ",sum(G0E179) as tb1_G0E179"
        sql_sum = sql_sum & ",sum(G0E180) as tb1_G0E180"
        sql_sum = sql_sum & ",sum(G0E181) as tb1_G0E181"
        sql_sum = sql_sum & ",sum(G0E182) as tb1_G0E182"

        sql_sum = sql_sum & ",sum(G0E183) as tb1_G0E183"
        sql_sum = sql_sum & ",sum(G0E184) as tb1_G0E184"

        'FROM
        sql_sum = sql_sum & " from GETUE0 as tb1"

        ' where_sum also carries the group by and the closing semicolon, so it must stay the last
        ' piece appended to sql_sum.
        sql_sum = sql_sum & where_sum

        Try

            ' The existence check runs before the sums so the update has a row to land on. The
            ' insert runs only when the key finds nothing, so repeated calls for the same key do
            ' not add rows.
            dr = db.ExecuteSql2(sql_ck1, -1)
            If dr.HasRows = False Then
                db.ExecuteSql(sql_ins, -1)
            End If
            ' The check reader is closed before dr is reassigned, because the Finally block only
            ' sees the reader dr holds last.
            dr.Dispose()

            dr = db.ExecuteSql2(sql_sum, -1)
            ' With no contributing rows the update is skipped. A row inserted on this call keeps
            ' its zeros, and an existing row keeps whatever totals it already held.
            If dr.HasRows Then

                ' Only the single grouped row is read; the result of Read is not checked, because
                ' HasRows has already shown that a row exists.
                dr.Read()

                Dim sql_upd As String = "update GETUE0 set "

                ' Each summed value is appended with &, so it enters the SQL text through its
                ' default string conversion. The statement is well formed only when every sum
                ' converts to a numeric literal.
                sql_upd = sql_upd & " G0E001 = " & dr("tb1_G0E001")
                sql_upd = sql_upd & ",G0E002 = " & dr("tb1_G0E002")
                sql_upd = sql_upd & ",G0E003 = " & dr("tb1_G0E003")
                sql_upd = sql_upd & ",G0E004 = " & dr("tb1_G0E004")
                sql_upd = sql_upd & ",G0E005 = " & dr("tb1_G0E005")
                sql_upd = sql_upd & ",G0E006 = " & dr("tb1_G0E006")
                sql_upd = sql_upd & ",G0E007 = " & dr("tb1_G0E007")
                sql_upd = sql_upd & ",G0E008 = " & dr("tb1_G0E008")
                sql_upd = sql_upd & ",G0E009 = " & dr("tb1_G0E009")
                sql_upd = sql_upd & ",G0E010 = " & dr("tb1_G0E010")
                sql_upd = sql_upd & ",G0E011 = " & dr("tb1_G0E011")
                sql_upd = sql_upd & ",G0E012 = " & dr("tb1_G0E012")
                sql_upd = sql_upd & ",G0E013 = " & dr("tb1_G0E013")
                sql_upd = sql_upd & ",G0E014 = " & dr("tb1_G0E014")
                sql_upd = sql_upd & ",G0E015 = " & dr("tb1_G0E015")
                sql_upd = sql_upd & ",G0E016 = " & dr("tb1_G0E016")
                sql_upd = sql_upd & ",G0E017 = " & dr("tb1_G0E017")
                sql_upd = sql_upd & ",G0E018 = " & dr("tb1_G0E018")
                sql_upd = sql_upd & ",G0E019 = " & dr("tb1_G0E019")
                sql_upd = sql_upd & ",G0E020 = " & dr("tb1_G0E020")
                sql_upd = sql_upd & ",G0E021 = " & dr("tb1_G0E021")
                sql_upd = sql_upd & ",G0E022 = " & dr("tb1_G0E022")
                sql_upd = sql_upd & ",G0E023 = " & dr("tb1_G0E023")
                sql_upd = sql_upd & ",G0E024 = " & dr("tb1_G0E024")
                sql_upd = sql_upd & ",G0E025 = " & dr("tb1_G0E025")
                sql_upd = sql_upd & ",G0E026 = " & dr("tb1_G0E026")
                sql_upd = sql_upd & ",G0E027 = " & dr("tb1_G0E027")
                sql_upd = sql_upd & ",G0E028 = " & dr("tb1_G0E028")
                sql_upd = sql_upd & ",G0E029 = " & dr("tb1_G0E029")
                sql_upd = sql_upd & ",G0E030 = " & dr("tb1_G0E030")
                sql_upd = sql_upd & ",G0E031 = " & dr("tb1_G0E031")
                sql_upd = sql_upd & ",G0E032 = " & dr("tb1_G0E032")
                sql_upd = sql_upd & ",G0E033 = " & dr("tb1_G0E033")
                sql_upd = sql_upd & ",G0E034 = " & dr("tb1_G0E034")
                sql_upd = sql_upd & ",G0E035 = " & dr("tb1_G0E035")
                sql_upd = sql_upd & ",G0E036 = " & dr("tb1_G0E036")
                sql_upd = sql_upd & ",G0E037 = " & dr("tb1_G0E037")
                sql_upd = sql_upd & ",G0E038 = " & dr("tb1_G0E038")
                sql_upd = sql_upd & ",G0E039 = " & dr("tb1_G0E039")
                sql_upd = sql_upd & ",G0E040 = " & dr("tb1_G0E040")
                sql_upd = sql_upd & ",G0E041 = " & dr("tb1_G0E041")
                sql_upd = sql_upd & ",G0E042 = " & dr("tb1_G0E042")
                sql_upd = sql_upd & ",G0E043 = " & dr("tb1_G0E043")
                sql_upd = sql_upd & ",G0E044 = " & dr("tb1_G0E044")
                sql_upd = sql_upd & ",G0E045 = " & dr("tb1_G0E045")
                sql_upd = sql_upd & ",G0E046 = " & dr("tb1_G0E046")
                sql_upd = sql_upd & ",G0E047 = " & dr("tb1_G0E047")
                sql_upd = sql_upd & ",G0E048 = " & dr("tb1_G0E048")
                sql_upd = sql_upd & ",G0E049 = " & dr("tb1_G0E049")
                sql_upd = sql_upd & ",G0E050 = " & dr("tb1_G0E050")
                sql_upd = sql_upd & ",G0E051 = " & dr("tb1_G0E051")
                sql_upd = sql_upd & ",G0E052 = " & dr("tb1_G0E052")
                sql_upd = sql_upd & ",G0E054 = " & dr("tb1_G0E054")
                sql_upd = sql_upd & ",G0E055 = " & dr("tb1_G0E055")
                sql_upd = sql_upd & ",G0E056 = " & dr("tb1_G0E056")
                sql_upd = sql_upd & ",G0E057 = " & dr("tb1_G0E057")
                sql_upd = sql_upd & ",G0E058 = " & dr("tb1_G0E058")
                sql_upd = sql_upd & ",G0E060 = " & dr("tb1_G0E060")
                sql_upd = sql_upd & ",G0E061 = " & dr("tb1_G0E061")
                sql_upd = sql_upd & ",G0E062 = " & dr("tb1_G0E062")
                sql_upd = sql_upd & ",G0E063 = " & dr("tb1_G0E063")
                sql_upd = sql_upd & ",G0E064 = " & dr("tb1_G0E064")
                sql_upd = sql_upd & ",G0E066 = " & dr("tb1_G0E066")
                sql_upd = sql_upd & ",G0E067 = " & dr("tb1_G0E067")
                sql_upd = sql_upd & ",G0E068 = " & dr("tb1_G0E068")
                sql_upd = sql_upd & ",G0E069 = " & dr("tb1_G0E069")
                sql_upd = sql_upd & ",G0E070 = " & dr("tb1_G0E070")
                sql_upd = sql_upd & ",G0E071 = " & dr("tb1_G0E071")
                sql_upd = sql_upd & ",G0E072 = " & dr("tb1_G0E072")
                sql_upd = sql_upd & ",G0E073 = " & dr("tb1_G0E073")
                sql_upd = sql_upd & ",G0E074 = " & dr("tb1_G0E074")
                sql_upd = sql_upd & ",G0E075 = " & dr("tb1_G0E075")
                sql_upd = sql_upd & ",G0E076 = " & dr("tb1_G0E076")
                sql_upd = sql_upd & ",G0E077 = " & dr("tb1_G0E077")
                sql_upd = sql_upd & ",G0E078 = " & dr("tb1_G0E078")
                sql_upd = sql_upd & ",G0E079 = " & dr("tb1_G0E079")
                sql_upd = sql_upd & ",G0E080 = " & dr("tb1_G0E080")
                sql_upd = sql_upd & ",G0E081 = " & dr("tb1_G0E081")
                sql_upd = sql_upd & ",G0E082 = " & dr("tb1_G0E082")
                sql_upd = sql_upd & ",G0E083 = " & dr("tb1_G0E083")
                sql_upd = sql_upd & ",G0E084 = " & dr("tb1_G0E084")
                sql_upd = sql_upd & ",G0E085 = " & dr("tb1_G0E085")
                sql_upd = sql_upd & ",G0E086 = " & dr("tb1_G0E086")
                sql_upd = sql_upd & ",G0E087 = " & dr("tb1_G0E087")
                sql_upd = sql_upd & ",G0E088 = " & dr("tb1_G0E088")
                sql_upd = sql_upd & ",G0E089 = " & dr("tb1_G0E089")
                sql_upd = sql_upd & ",G0E090 = " & dr("tb1_G0E090")

                '計算項目追加 2016/03/24
                sql_upd = sql_upd & ",G0E135 = " & dr("tb1_G0E135")
                sql_upd = sql_upd & ",G0E136 = " & dr("tb1_G0E136")
                sql_upd = sql_upd & ",G0E137 = " & dr("tb1_G0E137")
                sql_upd = sql_upd & ",G0E138 = " & dr("tb1_G0E138")
                sql_upd = sql_upd & ",G0E139 = " & dr("tb1_G0E139")
                sql_upd = sql_upd & ",G0E140 = " & dr("tb1_G0E140")
                sql_upd = sql_upd & ",G0E141 = " & dr("tb1_G0E141")
                sql_upd = sql_upd & ",G0E142 = " & dr("tb1_G0E142")
                sql_upd = sql_upd & ",G0E143 = " & dr("tb1_G0E143")
                sql_upd = sql_upd & ",G0E144 = " & dr("tb1_G0E144")

                '従事者数　追加 2016/03/25
                sql_upd = sql_upd & ",G0E147 = " & "0"
                sql_upd = sql_upd & ",G0E148 = " & "0"
                sql_upd = sql_upd & ",G0E149 = " & "0"
                sql_upd = sql_upd & ",G0E150 = " & "0"

                ' G0E150_A receives its sum even though G0E147 to G0E150, just above it, are
                ' forced to 0.
                sql_upd = sql_upd & ",G0E150_A = " & dr("tb1_G0E150_A")

                sql_upd = sql_upd & ",G0E151 = " & dr("tb1_G0E151")
                sql_upd = sql_upd & ",G0E152 = " & dr("tb1_G0E152")
                sql_upd = sql_upd & ",G0E153 = " & dr("tb1_G0E153")
                sql_upd = sql_upd & ",G0E154 = " & dr("tb1_G0E154")
                sql_upd = sql_upd & ",G0E155 = " & dr("tb1_G0E155")
                sql_upd = sql_upd & ",G0E156 = " & dr("tb1_G0E156")
                sql_upd = sql_upd & ",G0E157 = " & dr("tb1_G0E157")

                '比率
                sql_upd = sql_upd & ",RITU01 = " & "0"
                ' Like RITU01 above, RITU02 and RITU03 are written as 0, so any earlier value in
                ' these columns is overwritten on every run that finds contributing rows.
                sql_upd = sql_upd & ",RITU02 = " & "0"
                sql_upd = sql_upd & ",RITU03 = " & "0"

                ' The update lists G0E160 to G0E167 after the ratios, a different order from the
                ' select. This does not matter, because each value is fetched by its alias, not by
                ' position.
                sql_upd = sql_upd & ",G0E160 = " & dr("tb1_G0E160")
                sql_upd = sql_upd & ",G0E161 = " & dr("tb1_G0E161")
                sql_upd = sql_upd & ",G0E162 = " & dr("tb1_G0E162")
                sql_upd = sql_upd & ",G0E163 = " & dr("tb1_G0E163")
                sql_upd = sql_upd & ",G0E164 = " & dr("tb1_G0E164")
                sql_upd = sql_upd & ",G0E165 = " & dr("tb1_G0E165")
                sql_upd = sql_upd & ",G0E166 = " & dr("tb1_G0E166")
                sql_upd = sql_upd & ",G0E167 = " & dr("tb1_G0E167")


                sql_upd = sql_upd & ",G0E177 = " & dr("tb1_G0E177")
                sql_upd = sql_upd & ",G0E178 = " & dr("tb1_G0E178")
                sql_upd = sql_upd & ",G0E179 = " & dr("tb1_G0E179")
                sql_upd = sql_upd & ",G0E180 = " & dr("tb1_G0E180")
                sql_upd = sql_upd & ",G0E181 = " & dr("tb1_G0E181")
                sql_upd = sql_upd & ",G0E182 = " & dr("tb1_G0E182")

                sql_upd = sql_upd & ",G0E183 = " & dr("tb1_G0E183")
                sql_upd = sql_upd & ",G0E184 = " & dr("tb1_G0E184")

                ' The update reuses the key filter from the existence check. An update on GETUE0
                ' has no tb1 alias, so the prefixes are removed, turning " where tb1.nendo = ..."
                ' into " where nendo = ...". Because hcd is matched exactly, only the target row
                ' changes, and chkkey, msg101 to msg103, sel, cdate and fdate keep their values.
                sql_upd = sql_upd & where.Replace("tb1.", "")

                ' The update is sent while dr is still open on the sum query; that reader is
                ' closed only in the Finally block.
                db.ExecuteSql(sql_upd, -1)

            End If

            ' This is reached on both paths, whether or not the sum query returned a row.
            flg_return = True

        Catch ex As Exception

            ' Any failure in these steps is rethrown with the method name as the message and the
            ' original exception as the inner one. Because of this, the method never returns
            ' False: it either returns True or throws.
            Throw New Exception("GE0集0", ex)
        Finally
            ' Closes whichever reader dr last held; when the insert fails, that is the check
            ' reader. Because dr starts as Nothing, a failure inside the first ExecuteSql2 call
            ' leaves nothing to close.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' Only a run that finished the Try block reaches here, so the value returned is True.
        Return flg_return

    End Function

End Class
