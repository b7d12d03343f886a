' Makes sure a GETUE0 row exists for the key held in the shared values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv, then overwrites its numeric columns with totals summed
' from other GETUE0 rows of the same nendo, tuki and tcd. If no row has the key, a zero-filled row
' stamped with gchkkey and now() timestamps is inserted first. The totals come from rows whose hcd
' falls in a range chosen by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and whose 報告マスタ entry has g_add = 1. The shared values
' must be set before the call, and gchkkey is reassigned as a side effect.
Option Explicit On
Imports System.Math
Imports System.Data.SqlClient
Imports CLD
Imports CLM
Imports CLH
Imports ClsComFunc
Imports ClsCommon

Partial Public Class ClsSumm

    ''' <summary>
    ''' Runs three statements in a fixed order: probe for the target row, insert it if absent, then
    ''' sum and update. retc only becomes True after all of them succeed, and every exception is
    ''' rethrown, so the function either returns True or throws; it never returns False.
    ''' </summary>
    Public Function GE0集8() As Boolean
        Dim ssql_Read As String                 'Sql Select Command To Read From DataBase
        Dim dbRecR As Odbc.OdbcDataReader       'DataReader For Reading Data From DataBase
        Dim retc As Boolean = False
        Dim where As String
        ' Builds the check key from fixed-width parts: a 4-digit year from gﾈﾝﾄﾞ, a 6-digit
        ' year-month from gﾈﾝｹﾞﾂ, then tcd padded to 2, hcd to 3 and div to 2 digits. With tcd 5,
        ' hcd 12 and div 1 the tail is "05" "012" "01", giving a 17-character key; a value wider
        ' than its pad, such as hcd 1234, prints in full and lengthens the key. It is stored only
        ' by the insert below.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        ' Selects the target row. nendo and tuki get the default string conversion of & rather
        ' than the formats used for gchkkey; the insert uses the same & conversion, so an inserted
        ' row matches this filter. div is not part of the filter, so rows for every div under the
        ' key match.
        where = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' hcd must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ exactly, so for a group code such as 0, 888 or 999 the
        ' target is the row carrying that code itself. The update reuses this clause.
        where = where + " and tb1.hcd = " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        Dim sqltcd As String = ""

        '共同保険者(共通データ)情報を取得
        sqltcd = "select tcd from GETUE0 as tb1"
        ' Existence probe: only whether any row comes back is used, not the tcd value.
        sqltcd = sqltcd + where

        '挿入処理
        Dim sqlins As String = ""
        ' The column list here and the VALUES list below are matched by position only, so adding,
        ' removing or moving a column needs the same change at the same position in the values.
        sqlins = "insert into GETUE0 ("
        sqlins = sqlins + " nendo"
        sqlins = sqlins + ",tuki"
        sqlins = sqlins + ",tcd"
        sqlins = sqlins + ",hcd"
        sqlins = sqlins + ",div"
        ' chkkey is written only on insert; the later update leaves it, cdate, fdate, the msg
        ' columns and sel untouched.
        sqlins = sqlins + ",chkkey"
        sqlins = sqlins + ",g0e001"
        sqlins = sqlins + ",g0e002"
        sqlins = sqlins + ",g0e003"
        sqlins = sqlins + ",g0e004"
        sqlins = sqlins + ",g0e005"
        sqlins = sqlins + ",g0e006"
        sqlins = sqlins + ",g0e007"
        sqlins = sqlins + ",g0e008"
        sqlins = sqlins + ",g0e009"
        sqlins = sqlins + ",g0e010"
        sqlins = sqlins + ",g0e011"
        sqlins = sqlins + ",g0e012"
        sqlins = sqlins + ",g0e013"
        sqlins = sqlins + ",g0e014"
        sqlins = sqlins + ",g0e015"
        sqlins = sqlins + ",g0e016"
        sqlins = sqlins + ",g0e017"
        sqlins = sqlins + ",g0e018"
        sqlins = sqlins + ",g0e019"
        sqlins = sqlins + ",g0e020"
        sqlins = sqlins + ",g0e021"
        sqlins = sqlins + ",g0e022"
        sqlins = sqlins + ",g0e023"
        sqlins = sqlins + ",g0e024"
        sqlins = sqlins + ",g0e025"
        sqlins = sqlins + ",g0e026"
        sqlins = sqlins + ",g0e027"
        sqlins = sqlins + ",g0e028"
        sqlins = sqlins + ",g0e029"
        sqlins = sqlins + ",g0e030"
        sqlins = sqlins + ",g0e031"
        sqlins = sqlins + ",g0e032"
        sqlins = sqlins + ",g0e033"
        sqlins = sqlins + ",g0e034"
        sqlins = sqlins + ",g0e035"
        sqlins = sqlins + ",g0e036"
        sqlins = sqlins + ",g0e037"
        sqlins = sqlins + ",g0e038"
        sqlins = sqlins + ",g0e039"
        sqlins = sqlins + ",g0e040"
        sqlins = sqlins + ",g0e041"
        sqlins = sqlins + ",g0e042"
        sqlins = sqlins + ",g0e043"
        sqlins = sqlins + ",g0e044"
        sqlins = sqlins + ",g0e045"
        sqlins = sqlins + ",g0e046"
        sqlins = sqlins + ",g0e047"
        sqlins = sqlins + ",g0e048"
        sqlins = sqlins + ",g0e049"
        sqlins = sqlins + ",g0e050"
        sqlins = sqlins + ",g0e051"
        sqlins = sqlins + ",g0e052"
        ' The numbering skips g0e053, g0e059 and g0e065, and those columns are not named in the
        ' insert, the sum or the update.
        sqlins = sqlins + ",g0e054"
        sqlins = sqlins + ",g0e055"
        sqlins = sqlins + ",g0e056"
        sqlins = sqlins + ",g0e057"
        sqlins = sqlins + ",g0e058"
        sqlins = sqlins + ",g0e060"
        sqlins = sqlins + ",g0e061"
        sqlins = sqlins + ",g0e062"
        sqlins = sqlins + ",g0e063"
        sqlins = sqlins + ",g0e064"
        sqlins = sqlins + ",g0e066"
        sqlins = sqlins + ",g0e067"
        sqlins = sqlins + ",g0e068"
        sqlins = sqlins + ",g0e069"
        sqlins = sqlins + ",g0e070"
        sqlins = sqlins + ",g0e071"
        sqlins = sqlins + ",g0e072"
        sqlins = sqlins + ",g0e073"
        sqlins = sqlins + ",g0e074"
        sqlins = sqlins + ",g0e075"
        sqlins = sqlins + ",g0e076"
        sqlins = sqlins + ",g0e077"
        sqlins = sqlins + ",g0e078"
        sqlins = sqlins + ",g0e079"
        sqlins = sqlins + ",g0e080"
        sqlins = sqlins + ",g0e081"
        sqlins = sqlins + ",g0e082"
        sqlins = sqlins + ",g0e083"
        sqlins = sqlins + ",g0e084"
        sqlins = sqlins + ",g0e085"
        sqlins = sqlins + ",g0e086"
        sqlins = sqlins + ",g0e087"
        sqlins = sqlins + ",g0e088"
        sqlins = sqlins + ",g0e089"
        sqlins = sqlins + ",g0e090"
        ' The list jumps from g0e090 to g0e135; columns in between are not written by this method.
        sqlins = sqlins + ",g0e135"
        sqlins = sqlins + ",g0e136"
        sqlins = sqlins + ",g0e137"
        sqlins = sqlins + ",g0e138"
        sqlins = sqlins + ",g0e139"
        sqlins = sqlins + ",g0e140"
        sqlins = sqlins + ",g0e141"
        sqlins = sqlins + ",g0e142"
        sqlins = sqlins + ",g0e143"
        sqlins = sqlins + ",g0e144"
        ' g0e147 to g0e150 are inserted as 0 and are later forced to 0 by the update rather than
        ' summed.
        sqlins = sqlins + ",g0e147"
        sqlins = sqlins + ",g0e148"
        sqlins = sqlins + ",g0e149"
        sqlins = sqlins + ",g0e150"
        sqlins = sqlins + ",g0e150_a"
        sqlins = sqlins + ",g0e151"
        sqlins = sqlins + ",g0e152"
        sqlins = sqlins + ",g0e153"
        sqlins = sqlins + ",g0e154"
        sqlins = sqlins + ",g0e155"
        sqlins = sqlins + ",g0e156"
        sqlins = sqlins + ",g0e157"
        sqlins = sqlins + ",g0e160"
        sqlins = sqlins + ",g0e161"
        sqlins = sqlins + ",g0e162"
        sqlins = sqlins + ",g0e163"
        sqlins = sqlins + ",g0e164"
        sqlins = sqlins + ",g0e165"
        sqlins = sqlins + ",g0e166"
        sqlins = sqlins + ",g0e167"
        sqlins = sqlins + ",g0e177"
        sqlins = sqlins + ",g0e178"
        sqlins = sqlins + ",g0e179"
        sqlins = sqlins + ",g0e180"
        sqlins = sqlins + ",g0e181"
        sqlins = sqlins + ",g0e182"
        ' The ritu columns are zeroed both here and in the update, so they never carry summed
        ' values.
        sqlins = sqlins + ",ritu01"
        sqlins = sqlins + ",ritu02"
        sqlins = sqlins + ",ritu03"
        ' Each msg column gets an empty string literal in the values, the only text columns
        ' besides the key and chkkey.
        sqlins = sqlins + ",msg101"
        sqlins = sqlins + ",msg102"
        sqlins = sqlins + ",msg103"
        sqlins = sqlins + ",sel"
        ' cdate and fdate both take now() in the same statement, so a newly inserted row starts
        ' with the two equal.
        sqlins = sqlins + ",cdate"
        sqlins = sqlins + ",fdate"
        ' g0e183 and g0e184 are placed after fdate rather than with the other g0e columns, so
        ' their zero values are the last two in VALUES.
        sqlins = sqlins + ",g0e183"
        sqlins = sqlins + ",g0e184"
        sqlins = sqlins + ")"
        sqlins = sqlins + " VALUES("
        ' nendo, tuki and chkkey are quoted as strings; tcd, hcd and div are written as bare
        ' numbers.
        sqlins = sqlins + " '" & gﾈﾝﾄﾞ & "'"
        sqlins = sqlins + ",'" & gﾈﾝｹﾞﾂ & "'"
        sqlins = sqlins + "," + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sqlins = sqlins + "," + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sqlins = sqlins + "," + gdiv.ToString
        sqlins = sqlins + ",'" & gchkkey & "'"
        ' From here through the last plain ",0" before the empty strings there are 126 zeros, one
        ' for each column from g0e001 through ritu03 in the list above.
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        ' Three empty strings, one for each msg column.
        sqlins = sqlins + ",''"
        sqlins = sqlins + ",''"
        sqlins = sqlins + ",''"
        ' sel starts at 0.
        sqlins = sqlins + ",0"
        sqlins = sqlins + ", now()"
        sqlins = sqlins + ", now()"
        ' Zero values for g0e183 and g0e184, closing the positional match with the column list.
        sqlins = sqlins + ",0"
        sqlins = sqlins + ",0"
        sqlins = sqlins + ");"


        Dim where1 As String
        ' Source-row filter for the totals: same nendo, tuki and tcd as the target, with hcd
        ' narrowed by the Select Case below.
        where1 = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ picks which hcd range is summed into the target.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' Code 0 totals hcd 1 through 887; the target row itself, with hcd 0, lies outside the
            ' range and is not counted into its own total.
            Case 0 :
                where1 += " and tb1.hcd between 1   and 887 "

            ' Code 888 totals hcd 300 through 887, the upper part of the range used for 0.
            Case 888 :
                where1 += " and tb1.hcd between 300 and 887 "

            ' Code 999 totals hcd 1 through 299; together with 888 this splits 1 through 887, so
            ' when the same rows pass the g_add test, each 0 column equals the 888 value plus the
            ' 999 value, for example 120 + 80 = 200.
            Case 999 :
                where1 += " and tb1.hcd between 1   and 299 "

        End Select
        ' Any other code adds no hcd condition, so every hcd under the tcd passes, including the
        ' target row and any 0, 888 or 999 rows. A row counts only if its 報告マスタ entry has g_add =
        ' 1; with no matching entry the subquery yields null, the comparison is not true and the
        ' row is dropped.
        where1 += " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"

        ' All three grouping columns are fixed by the filter, so the query returns at most one
        ' row. If no source row passes, grouping produces no row at all rather than a row of
        ' nulls, and the update is skipped.
        where1 = where1 + " group by nendo, tuki, tcd;"


        'データ取得
        ssql_Read = "select "
        ' Each sum is aliased with a tb1_ prefix, and the update reads the values back by those
        ' alias names, so a renamed alias must be renamed in both places.
        ssql_Read = ssql_Read + " sum(G0E001) as tb1_G0E001"
        ssql_Read = ssql_Read + ",sum(G0E002) as tb1_G0E002"
        ssql_Read = ssql_Read + ",sum(G0E003) as tb1_G0E003"
        ssql_Read = ssql_Read + ",sum(G0E004) as tb1_G0E004"
        ssql_Read = ssql_Read + ",sum(G0E005) as tb1_G0E005"
        ssql_Read = ssql_Read + ",sum(G0E006) as tb1_G0E006"
        ssql_Read = ssql_Read + ",sum(G0E007) as tb1_G0E007"
        ssql_Read = ssql_Read + ",sum(G0E008) as tb1_G0E008"
        ssql_Read = ssql_Read + ",sum(G0E009) as tb1_G0E009"
        ssql_Read = ssql_Read + ",sum(G0E010) as tb1_G0E010"
        ssql_Read = ssql_Read + ",sum(G0E011) as tb1_G0E011"
        ssql_Read = ssql_Read + ",sum(G0E012) as tb1_G0E012"
        ssql_Read = ssql_Read + ",sum(G0E013) as tb1_G0E013"
        ssql_Read = ssql_Read + ",sum(G0E014) as tb1_G0E014"
        ssql_Read = ssql_Read + ",sum(G0E015) as tb1_G0E015"
        ssql_Read = ssql_Read + ",sum(G0E016) as tb1_G0E016"
        ssql_Read = ssql_Read + ",sum(G0E017) as tb1_G0E017"
        ssql_Read = ssql_Read + ",sum(G0E018) as tb1_G0E018"
        ssql_Read = ssql_Read + ",sum(G0E019) as tb1_G0E019"
        ssql_Read = ssql_Read + ",sum(G0E020) as tb1_G0E020"
        ssql_Read = ssql_Read + ",sum(G0E021) as tb1_G0E021"
        ssql_Read = ssql_Read + ",sum(G0E022) as tb1_G0E022"
        ssql_Read = ssql_Read + ",sum(G0E023) as tb1_G0E023"
        ssql_Read = ssql_Read + ",sum(G0E024) as tb1_G0E024"
        ssql_Read = ssql_Read + ",sum(G0E025) as tb1_G0E025"
        ssql_Read = ssql_Read + ",sum(G0E026) as tb1_G0E026"
        ssql_Read = ssql_Read + ",sum(G0E027) as tb1_G0E027"
        ssql_Read = ssql_Read + ",sum(G0E028) as tb1_G0E028"
        ssql_Read = ssql_Read + ",sum(G0E029) as tb1_G0E029"
        ssql_Read = ssql_Read + ",sum(G0E030) as tb1_G0E030"
        ssql_Read = ssql_Read + ",sum(G0E031) as tb1_G0E031"
        ssql_Read = ssql_Read + ",sum(G0E032) as tb1_G0E032"
        ssql_Read = ssql_Read + ",sum(G0E033) as tb1_G0E033"
        ssql_Read = ssql_Read + ",sum(G0E034) as tb1_G0E034"
        ssql_Read = ssql_Read + ",sum(G0E035) as tb1_G0E035"
        ssql_Read = ssql_Read + ",sum(G0E036) as tb1_G0E036"
        ssql_Read = ssql_Read + ",sum(G0E037) as tb1_G0E037"
        ssql_Read = ssql_Read + ",sum(G0E038) as tb1_G0E038"
        ssql_Read = ssql_Read + ",sum(G0E039) as tb1_G0E039"
        ssql_Read = ssql_Read + ",sum(G0E040) as tb1_G0E040"
        ssql_Read = ssql_Read + ",sum(G0E041) as tb1_G0E041"
        ssql_Read = ssql_Read + ",sum(G0E042) as tb1_G0E042"
        ssql_Read = ssql_Read + ",sum(G0E043) as tb1_G0E043"
        ssql_Read = ssql_Read + ",sum(G0E044) as tb1_G0E044"
        ssql_Read = ssql_Read + ",sum(G0E045) as tb1_G0E045"
        ssql_Read = ssql_Read + ",sum(G0E046) as tb1_G0E046"
        ssql_Read = ssql_Read + ",sum(G0E047) as tb1_G0E047"
        ssql_Read = ssql_Read + ",sum(G0E048) as tb1_G0E048"
        ssql_Read = ssql_Read + ",sum(G0E049) as tb1_G0E049"
        ssql_Read = ssql_Read + ",sum(G0E050) as tb1_G0E050"
        ssql_Read = ssql_Read + ",sum(G0E051) as tb1_G0E051"
        ssql_Read = ssql_Read + ",sum(G0E052) as tb1_G0E052"
        ssql_Read = ssql_Read + ",sum(G0E054) as tb1_G0E054"
        ssql_Read = ssql_Read + ",sum(G0E055) as tb1_G0E055"
        ssql_Read = ssql_Read + ",sum(G0E056) as tb1_G0E056"
        ssql_Read = ssql_Read + ",sum(G0E057) as tb1_G0E057"
        ssql_Read = ssql_Read + ",sum(G0E058) as tb1_G0E058"
        ssql_Read = ssql_Read + ",sum(G0E060) as tb1_G0E060"
        ssql_Read = ssql_Read + ",sum(G0E061) as tb1_G0E061"
        ssql_Read = ssql_Read + ",sum(G0E062) as tb1_G0E062"
        ssql_Read = ssql_Read + ",sum(G0E063) as tb1_G0E063"
        ssql_Read = ssql_Read + ",sum(G0E064) as tb1_G0E064"
        ssql_Read = ssql_Read + ",sum(G0E066) as tb1_G0E066"
        ssql_Read = ssql_Read + ",sum(G0E067) as tb1_G0E067"
        ssql_Read = ssql_Read + ",sum(G0E068) as tb1_G0E068"
        ssql_Read = ssql_Read + ",sum(G0E069) as tb1_G0E069"
        ssql_Read = ssql_Read + ",sum(G0E070) as tb1_G0E070"
        ssql_Read = ssql_Read + ",sum(G0E071) as tb1_G0E071"
        ssql_Read = ssql_Read + ",sum(G0E072) as tb1_G0E072"
        ssql_Read = ssql_Read + ",sum(G0E073) as tb1_G0E073"
        ssql_Read = ssql_Read + ",sum(G0E074) as tb1_G0E074"
        ssql_Read = ssql_Read + ",sum(G0E075) as tb1_G0E075"
        ssql_Read = ssql_Read + ",sum(G0E076) as tb1_G0E076"
        ssql_Read = ssql_Read + ",sum(G0E077) as tb1_G0E077"
        ssql_Read = ssql_Read + ",sum(G0E078) as tb1_G0E078"
        ssql_Read = ssql_Read + ",sum(G0E079) as tb1_G0E079"
        ssql_Read = ssql_Read + ",sum(G0E080) as tb1_G0E080"
        ssql_Read = ssql_Read + ",sum(G0E081) as tb1_G0E081"
        ssql_Read = ssql_Read + ",sum(G0E082) as tb1_G0E082"
        ssql_Read = ssql_Read + ",sum(G0E083) as tb1_G0E083"
        ssql_Read = ssql_Read + ",sum(G0E084) as tb1_G0E084"
        ssql_Read = ssql_Read + ",sum(G0E085) as tb1_G0E085"
        ssql_Read = ssql_Read + ",sum(G0E086) as tb1_G0E086"
        ssql_Read = ssql_Read + ",sum(G0E087) as tb1_G0E087"
        ssql_Read = ssql_Read + ",sum(G0E088) as tb1_G0E088"
        ssql_Read = ssql_Read + ",sum(G0E089) as tb1_G0E089"
        ssql_Read = ssql_Read + ",sum(G0E090) as tb1_G0E090"
        ssql_Read = ssql_Read + ",sum(G0E135) as tb1_G0E135"
        ssql_Read = ssql_Read + ",sum(G0E136) as tb1_G0E136"
        ssql_Read = ssql_Read + ",sum(G0E137) as tb1_G0E137"
        ssql_Read = ssql_Read + ",sum(G0E138) as tb1_G0E138"
        ssql_Read = ssql_Read + ",sum(G0E139) as tb1_G0E139"
        ssql_Read = ssql_Read + ",sum(G0E140) as tb1_G0E140"
        ssql_Read = ssql_Read + ",sum(G0E141) as tb1_G0E141"
        ssql_Read = ssql_Read + ",sum(G0E142) as tb1_G0E142"
        ssql_Read = ssql_Read + ",sum(G0E143) as tb1_G0E143"
        ssql_Read = ssql_Read + ",sum(G0E144) as tb1_G0E144"
        ' Only G0E150_A is summed here; G0E147 to G0E150 and the ritu columns are absent because
        ' the update writes 0 to them.
        ssql_Read = ssql_Read + ",sum(G0E150_A) as tb1_G0E150_A"
        ssql_Read = ssql_Read + ",sum(G0E151) as tb1_G0E151"
        ssql_Read = ssql_Read + ",sum(G0E152) as tb1_G0E152"
        ssql_Read = ssql_Read + ",sum(G0E153) as tb1_G0E153"
        ssql_Read = ssql_Read + ",sum(G0E154) as tb1_G0E154"
        ssql_Read = ssql_Read + ",sum(G0E155) as tb1_G0E155"
        ssql_Read = ssql_Read + ",sum(G0E156) as tb1_G0E156"
        ssql_Read = ssql_Read + ",sum(G0E157) as tb1_G0E157"
        ssql_Read = ssql_Read + ",sum(G0E160) as tb1_G0E160"
        ssql_Read = ssql_Read + ",sum(G0E161) as tb1_G0E161"
        ssql_Read = ssql_Read + ",sum(G0E162) as tb1_G0E162"
        ssql_Read = ssql_Read + ",sum(G0E163) as tb1_G0E163"
        ssql_Read = ssql_Read + ",sum(G0E164) as tb1_G0E164"
        ssql_Read = ssql_Read + ",sum(G0E165) as tb1_G0E165"
        ssql_Read = ssql_Read + ",sum(G0E166) as tb1_G0E166"
        ssql_Read = ssql_Read + ",sum(G0E167) as tb1_G0E167"
        ssql_Read = ssql_Read + ",sum(G0E177) as tb1_G0E177"
        ssql_Read = ssql_Read + ",sum(G0E178) as tb1_G0E178"
        ssql_Read = ssql_Read + ",sum(G0E179) as tb1_G0E179"
        ssql_Read = ssql_Read + ",sum(G0E180) as tb1_G0E180"
        ssql_Read = ssql_Read + ",sum(G0E181) as tb1_G0E181"
        ssql_Read = ssql_Read + ",sum(G0E182) as tb1_G0E182"
        ' G0E183 and G0E184 are summed like the others even though the insert lists them last.
        ssql_Read = ssql_Read + ",sum(G0E183) as tb1_G0E183"
        ssql_Read = ssql_Read + ",sum(G0E184) as tb1_G0E184"
        ' Reads from the same table the update writes to, so the summed rows and the target share
        ' GETUE0.
        ssql_Read = ssql_Read + " from GETUE0 as tb1"
        ssql_Read = ssql_Read + where1

        Try

            '共同データ取得
            dbRecR = db.ExecuteSql2(sqltcd, -1)
            ' The zero row is inserted only when the probe finds nothing; an existing row is kept
            ' as it is, and the update below then overwrites its summed columns.
            If dbRecR.HasRows = False Then

                '挿入処理
                db.ExecuteSql(sqlins, -1)

            End If
            ' The probe reader is closed before the variable is reused for the totals query.
            dbRecR.Dispose()


            '選択データが存在する時更新処理
            dbRecR = db.ExecuteSql2(ssql_Read, -1)
            ' No row here means no source row passed the filter; the target then keeps what it
            ' had, which is all zeros if it was just inserted.
            If dbRecR.HasRows Then
                ' Moves to the single grouped row so the tb1_ columns can be read.
                dbRecR.Read()
                'sql Update文
                Dim up As String = ""
                ' The SET list copies each total into the same-named column; values are joined
                ' into the SQL text with the default string conversion of the reader's values.
                up = "update GETUE0 set "
                up = up & " G0E001 = " & dbRecR("tb1_G0E001")
                up = up & ",G0E002 = " & dbRecR("tb1_G0E002")
                up = up & ",G0E003 = " & dbRecR("tb1_G0E003")
                up = up & ",G0E004 = " & dbRecR("tb1_G0E004")
                up = up & ",G0E005 = " & dbRecR("tb1_G0E005")
                up = up & ",G0E006 = " & dbRecR("tb1_G0E006")
                up = up & ",G0E007 = " & dbRecR("tb1_G0E007")
                up = up & ",G0E008 = " & dbRecR("tb1_G0E008")
                up = up & ",G0E009 = " & dbRecR("tb1_G0E009")
                up = up & ",G0E010 = " & dbRecR("tb1_G0E010")
                up = up & ",G0E011 = " & dbRecR("tb1_G0E011")
                up = up & ",G0E012 = " & dbRecR("tb1_G0E012")
                up = up & ",G0E013 = " & dbRecR("tb1_G0E013")
                up = up & ",G0E014 = " & dbRecR("tb1_G0E014")
                up = up & ",G0E015 = " & dbRecR("tb1_G0E015")
                up = up & ",G0E016 = " & dbRecR("tb1_G0E016")
                up = up & ",G0E017 = " & dbRecR("tb1_G0E017")
                up = up & ",G0E018 = " & dbRecR("tb1_G0E018")
                up = up & ",G0E019 = " & dbRecR("tb1_G0E019")
                up = up & ",G0E020 = " & dbRecR("tb1_G0E020")
                up = up & ",G0E021 = " & dbRecR("tb1_G0E021")
                up = up & ",G0E022 = " & dbRecR("tb1_G0E022")
                up = up & ",G0E023 = " & dbRecR("tb1_G0E023")
                up = up & ",G0E024 = " & dbRecR("tb1_G0E024")
                up = up & ",G0E025 = " & dbRecR("tb1_G0E025")
                up = up & ",G0E026 = " & dbRecR("tb1_G0E026")
                up = up & ",G0E027 = " & dbRecR("tb1_G0E027")
                up = up & ",G0E028 = " & dbRecR("tb1_G0E028")
                up = up & ",G0E029 = " & dbRecR("tb1_G0E029")
                up = up & ",G0E030 = " & dbRecR("tb1_G0E030")
                up = up & ",G0E031 = " & dbRecR("tb1_G0E031")
                up = up & ",G0E032 = " & dbRecR("tb1_G0E032")
                up = up & ",G0E033 = " & dbRecR("tb1_G0E033")
                up = up & ",G0E034 = " & dbRecR("tb1_G0E034")
                up = up & ",G0E035 = " & dbRecR("tb1_G0E035")
                up = up & ",G0E036 = " & dbRecR("tb1_G0E036")
                up = up & ",G0E037 = " & dbRecR("tb1_G0E037")
                up = up & ",G0E038 = " & dbRecR("tb1_G0E038")
                up = up & ",G0E039 = " & dbRecR("tb1_G0E039")
                up = up & ",G0E040 = " & dbRecR("tb1_G0E040")
                up = up & ",G0E041 = " & dbRecR("tb1_G0E041")
                up = up & ",G0E042 = " & dbRecR("tb1_G0E042")
                up = up & ",G0E043 = " & dbRecR("tb1_G0E043")
                up = up & ",G0E044 = " & dbRecR("tb1_G0E044")
                up = up & ",G0E045 = " & dbRecR("tb1_G0E045")
                up = up & ",G0E046 = " & dbRecR("tb1_G0E046")
                up = up & ",G0E047 = " & dbRecR("tb1_G0E047")
                up = up & ",G0E048 = " & dbRecR("tb1_G0E048")
                up = up & ",G0E049 = " & dbRecR("tb1_G0E049")
                up = up & ",G0E050 = " & dbRecR("tb1_G0E050")
                up = up & ",G0E051 = " & dbRecR("tb1_G0E051")
                up = up & ",G0E052 = " & dbRecR("tb1_G0E052")
                up = up & ",G0E054 = " & dbRecR("tb1_G0E054")
                up = up & ",G0E055 = " & dbRecR("tb1_G0E055")
                up = up & ",G0E056 = " & dbRecR("tb1_G0E056")
                up = up & ",G0E057 = " & dbRecR("tb1_G0E057")
                up = up & ",G0E058 = " & dbRecR("tb1_G0E058")
                up = up & ",G0E060 = " & dbRecR("tb1_G0E060")
                up = up & ",G0E061 = " & dbRecR("tb1_G0E061")
                up = up & ",G0E062 = " & dbRecR("tb1_G0E062")
                up = up & ",G0E063 = " & dbRecR("tb1_G0E063")
                up = up & ",G0E064 = " & dbRecR("tb1_G0E064")
                up = up & ",G0E066 = " & dbRecR("tb1_G0E066")
                up = up & ",G0E067 = " & dbRecR("tb1_G0E067")
                up = up & ",G0E068 = " & dbRecR("tb1_G0E068")
                up = up & ",G0E069 = " & dbRecR("tb1_G0E069")
                up = up & ",G0E070 = " & dbRecR("tb1_G0E070")
                up = up & ",G0E071 = " & dbRecR("tb1_G0E071")
                up = up & ",G0E072 = " & dbRecR("tb1_G0E072")
                up = up & ",G0E073 = " & dbRecR("tb1_G0E073")
                up = up & ",G0E074 = " & dbRecR("tb1_G0E074")
                up = up & ",G0E075 = " & dbRecR("tb1_G0E075")
                up = up & ",G0E076 = " & dbRecR("tb1_G0E076")
                up = up & ",G0E077 = " & dbRecR("tb1_G0E077")
                up = up & ",G0E078 = " & dbRecR("tb1_G0E078")
                up = up & ",G0E079 = " & dbRecR("tb1_G0E079")
                up = up & ",G0E080 = " & dbRecR("tb1_G0E080")
                up = up & ",G0E081 = " & dbRecR("tb1_G0E081")
                up = up & ",G0E082 = " & dbRecR("tb1_G0E082")
                up = up & ",G0E083 = " & dbRecR("tb1_G0E083")
                up = up & ",G0E084 = " & dbRecR("tb1_G0E084")
                up = up & ",G0E085 = " & dbRecR("tb1_G0E085")
                up = up & ",G0E086 = " & dbRecR("tb1_G0E086")
                up = up & ",G0E087 = " & dbRecR("tb1_G0E087")
                up = up & ",G0E088 = " & dbRecR("tb1_G0E088")
                up = up & ",G0E089 = " & dbRecR("tb1_G0E089")
                up = up & ",G0E090 = " & dbRecR("tb1_G0E090")
                up = up & ",G0E135 = " & dbRecR("tb1_G0E135")
                up = up & ",G0E136 = " & dbRecR("tb1_G0E136")
                up = up & ",G0E137 = " & dbRecR("tb1_G0E137")
                up = up & ",G0E138 = " & dbRecR("tb1_G0E138")
                up = up & ",G0E139 = " & dbRecR("tb1_G0E139")
                up = up & ",G0E140 = " & dbRecR("tb1_G0E140")
                up = up & ",G0E141 = " & dbRecR("tb1_G0E141")
                up = up & ",G0E142 = " & dbRecR("tb1_G0E142")
                up = up & ",G0E143 = " & dbRecR("tb1_G0E143")
                up = up & ",G0E144 = " & dbRecR("tb1_G0E144")
                ' G0E147 to G0E150 are reset to 0 on every run, whatever they held before.
                up = up & ",G0E147 = 0"
                up = up & ",G0E148 = 0"
                up = up & ",G0E149 = 0"
                up = up & ",G0E150 = 0"
                up = up & ",G0E150_A = " & dbRecR("tb1_G0E150_A")
                up = up & ",G0E151 = " & dbRecR("tb1_G0E151")
                up = up & ",G0E152 = " & dbRecR("tb1_G0E152")
                up = up & ",G0E153 = " & dbRecR("tb1_G0E153")
                up = up & ",G0E154 = " & dbRecR("tb1_G0E154")
                up = up & ",G0E155 = " & dbRecR("tb1_G0E155")
                up = up & ",G0E156 = " & dbRecR("tb1_G0E156")
                up = up & ",G0E157 = " & dbRecR("tb1_G0E157")
                ' RITU01 to RITU03 are reset to 0 on every run as well.
                up = up & ",RITU01 = 0"
                up = up & ",RITU02 = 0"
                up = up & ",RITU03 = 0"
                up = up & ",G0E160 = " & dbRecR("tb1_G0E160")
                up = up & ",G0E161 = " & dbRecR("tb1_G0E161")
                up = up & ",G0E162 = " & dbRecR("tb1_G0E162")
                up = up & ",G0E163 = " & dbRecR("tb1_G0E163")
                up = up & ",G0E164 = " & dbRecR("tb1_G0E164")
                up = up & ",G0E165 = " & dbRecR("tb1_G0E165")
                up = up & ",G0E166 = " & dbRecR("tb1_G0E166")
                up = up & ",G0E167 = " & dbRecR("tb1_G0E167")
                up = up & ",G0E177 = " & dbRecR("tb1_G0E177")
                up = up & ",G0E178 = " & dbRecR("tb1_G0E178")
                up = up & ",G0E179 = " & dbRecR("tb1_G0E179")
                up = up & ",G0E180 = " & dbRecR("tb1_G0E180")
                up = up & ",G0E181 = " & dbRecR("tb1_G0E181")
                up = up & ",G0E182 = " & dbRecR("tb1_G0E182")
                ' G0E183 and G0E184 take their totals here, so they are updated in the same
                ' statement as the rest.
                up = up & ",G0E183 = " & dbRecR("tb1_G0E183")
                up = up & ",G0E184 = " & dbRecR("tb1_G0E184")
                ' Reuses the target filter with the tb1. prefix stripped because the update names
                ' no alias, so it writes to the rows matching nendo, tuki, tcd and hcd of the key,
                ' for every div.
                up = up & where.Replace("tb1.", "")

                ' Executed only when a grouped row was read; there is no else branch.
                db.ExecuteSql(up, -1)

            End If

            ' Reached only after the probe, the optional insert and the optional update all finish
            ' without an exception.
            retc = True

        Catch ex As Exception

            ' Wraps any failure in a plain Exception whose message is the method name, keeping the
            ' original as the inner exception; callers must look there for the cause.
            Throw New Exception("GE0集8", ex)

        Finally

            ' Disposes whichever reader the variable last held; the Nothing check covers an
            ' exception thrown by the first ExecuteSql2 call, before any reader was assigned.
            If dbRecR IsNot Nothing Then dbRecR.Dispose()

        End Try

        ' Always True when reached, because every failure path throws instead.
        Return retc

    End Function

End Class
