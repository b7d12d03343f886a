' Rolls up the per-hcd rows of table GETUE0 for one nendo, tuki and tcd into a single summary row
' whose hcd is the current gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The selection comes entirely from shared fields (gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv), and the method also writes the composed key into
' the shared gchkkey, so those fields must be set before it is called. The work runs as three SQL
' steps in a fixed order. First an existence check, then an all-zero insert when the row is
' missing, then a grouped sum whose totals overwrite that row. A source row is counted only when
' 報告マスタ has g_add = 1 for its tcd and hcd.
Imports System.Data.Odbc

Partial Public Class ClsSumm
    ''' <summary>
    ''' Returns True once the target row exists and, if any source rows qualified, holds their
    ''' totals. Every failure is rethrown wrapped, so a caller never actually receives False.
    ''' </summary>
    Public Function GE0集9() As Boolean
        ' Declared outside the Try so the Finally block can dispose whichever reader is current
        ' when the method leaves, including after an exception.
        Dim myReader As OdbcDataReader = Nothing
        ' Stays False until the last statement of the Try, so the result becomes True only after
        ' the existence check, the optional insert and the optional update have all run without
        ' throwing.
        GE0集9 = False
        ' Concatenates fixed-width parts in this order: year, year-month, tcd padded to two
        ' digits, hcd padded to three digits and div padded to two digits. For example, tcd 5, hcd
        ' 12 and div 3 give the tail "0501203" after the two date parts. The key is only written
        ' into the inserted row; the update does not change it.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' Filters on all four key columns, so it selects exactly the one summary row being
        ' maintained. It is reused by the existence check and, with its alias removed, by the
        ' final update, so both statements aim at the same row.
        Dim where As String = " where" & _
            " tb1.nendo = '" & gﾈﾝﾄﾞ & "'" & _
            " and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "'" & _
            " and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        where += " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Only used to test whether a matching row exists; the selected column's value is never
        ' read.
        Dim sql1_s As String = "select tcd from GETUE0 as tb1"
        sql1_s += where
        Dim sql1_i As String = "insert into GETUE0 ("
        sql1_i += " nendo"
        sql1_i += ",tuki"
        sql1_i += ",tcd"
        sql1_i += ",hcd"
        sql1_i += ",div"
        sql1_i += ",chkkey"
        ' The g0e numbers are not consecutive (for example g0e053, g0e059 and g0e065 are absent),
        ' and the VALUES list skips the same ones.
        sql1_i += ",g0e001"
        sql1_i += ",g0e002"
        sql1_i += ",g0e003"
        sql1_i += ",g0e004"
        sql1_i += ",g0e005"
        sql1_i += ",g0e006"
        sql1_i += ",g0e007"
        sql1_i += ",g0e008"
        sql1_i += ",g0e009"
        sql1_i += ",g0e010"
        sql1_i += ",g0e011"
        sql1_i += ",g0e012"
        sql1_i += ",g0e013"
        sql1_i += ",g0e014"
        sql1_i += ",g0e015"
        sql1_i += ",g0e016"
        sql1_i += ",g0e017"
        sql1_i += ",g0e018"
        sql1_i += ",g0e019"
        sql1_i += ",g0e020"
        sql1_i += ",g0e021"
        sql1_i += ",g0e022"
        sql1_i += ",g0e023"
        sql1_i += ",g0e024"
        sql1_i += ",g0e025"
        sql1_i += ",g0e026"
        sql1_i += ",g0e027"
        sql1_i += ",g0e028"
        sql1_i += ",g0e029"
        sql1_i += ",g0e030"
        sql1_i += ",g0e031"
        sql1_i += ",g0e032"
        sql1_i += ",g0e033"
        sql1_i += ",g0e034"
        sql1_i += ",g0e035"
        sql1_i += ",g0e036"
        sql1_i += ",g0e037"
        sql1_i += ",g0e038"
        sql1_i += ",g0e039"
        sql1_i += ",g0e040"
        sql1_i += ",g0e041"
        sql1_i += ",g0e042"
        sql1_i += ",g0e043"
        sql1_i += ",g0e044"
        sql1_i += ",g0e045"
        sql1_i += ",g0e046"
        sql1_i += ",g0e047"
        sql1_i += ",g0e048"
        sql1_i += ",g0e049"
        sql1_i += ",g0e050"
        sql1_i += ",g0e051"
        sql1_i += ",g0e052"
        sql1_i += ",g0e054"
        sql1_i += ",g0e055"
        sql1_i += ",g0e056"
        sql1_i += ",g0e057"
        sql1_i += ",g0e058"
        sql1_i += ",g0e060"
        sql1_i += ",g0e061"
        sql1_i += ",g0e062"
        sql1_i += ",g0e063"
        sql1_i += ",g0e064"
        sql1_i += ",g0e066"
        sql1_i += ",g0e067"
        sql1_i += ",g0e068"
        sql1_i += ",g0e069"
        sql1_i += ",g0e070"
        sql1_i += ",g0e071"
        sql1_i += ",g0e072"
        sql1_i += ",g0e073"
        sql1_i += ",g0e074"
        sql1_i += ",g0e075"
        sql1_i += ",g0e076"
        sql1_i += ",g0e077"
        sql1_i += ",g0e078"
        sql1_i += ",g0e079"
        sql1_i += ",g0e080"
        sql1_i += ",g0e081"
        sql1_i += ",g0e082"
        sql1_i += ",g0e083"
        sql1_i += ",g0e084"
        sql1_i += ",g0e085"
        sql1_i += ",g0e086"
        sql1_i += ",g0e087"
        sql1_i += ",g0e088"
        sql1_i += ",g0e089"
        sql1_i += ",g0e090"
        sql1_i += ",g0e135"
        sql1_i += ",g0e136"
        sql1_i += ",g0e137"
        sql1_i += ",g0e138"
        sql1_i += ",g0e139"
        sql1_i += ",g0e140"
        sql1_i += ",g0e141"
        sql1_i += ",g0e142"
        sql1_i += ",g0e143"
        sql1_i += ",g0e144"
        sql1_i += ",g0e147"
        sql1_i += ",g0e148"
        sql1_i += ",g0e149"
        sql1_i += ",g0e150"
        ' g0e150_a sits between g0e150 and g0e151 here. Its zero in the VALUES list is at the
        ' matching position.
        sql1_i += ",g0e150_a"
        sql1_i += ",g0e151"
        sql1_i += ",g0e152"
        sql1_i += ",g0e153"
        sql1_i += ",g0e154"
        sql1_i += ",g0e155"
        sql1_i += ",g0e156"
        sql1_i += ",g0e157"
        sql1_i += ",g0e160"
        sql1_i += ",g0e161"
        sql1_i += ",g0e162"
        sql1_i += ",g0e163"
        sql1_i += ",g0e164"
        sql1_i += ",g0e165"
        sql1_i += ",g0e166"
        sql1_i += ",g0e167"
        sql1_i += ",g0e177"
        sql1_i += ",g0e178"
        sql1_i += ",g0e179"
        sql1_i += ",g0e180"
        sql1_i += ",g0e181"
        sql1_i += ",g0e182"
        ' The three ritu columns start at zero here, and the update resets them to zero rather
        ' than summing them.
        sql1_i += ",ritu01"
        sql1_i += ",ritu02"
        sql1_i += ",ritu03"
        ' The msg columns are text and get empty strings in the insert. The update never touches
        ' them, so they keep whatever the insert or other code stored.
        sql1_i += ",msg101"
        sql1_i += ",msg102"
        sql1_i += ",msg103"
        sql1_i += ",sel"
        ' Both timestamps are set by the database's now() at insert time. The update leaves them
        ' unchanged.
        sql1_i += ",cdate"
        sql1_i += ",fdate"
        ' g0e183 and g0e184 come after the date columns in this list, so their zeros come after
        ' the two now() calls in VALUES as well.
        sql1_i += ",g0e183"
        sql1_i += ",g0e184"
        sql1_i += ")"
        sql1_i += " VALUES("
        ' gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ are quoted as text and converted with the default string conversion
        ' here. The key above uses explicit formats, so the stored text and the key parts can
        ' differ in form.
        sql1_i += " '" & gﾈﾝﾄﾞ & "'"
        sql1_i += ",'" & gﾈﾝｹﾞﾂ & "'"
        ' tcd, hcd and div are written unquoted as numbers, the same way the where clause compares
        ' tcd and hcd.
        sql1_i += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sql1_i += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sql1_i += "," & gdiv.ToString
        ' Stores the key built at the start of the method, in the position of chkkey in the column
        ' list.
        sql1_i += ",'" & gchkkey & "'"
        ' Every numeric measure begins at zero. If the sum query below finds no rows, the new row
        ' stays all zeros.
        sql1_i += ",0" ' "G0E001"
        sql1_i += ",0" ' "G0E002"
        sql1_i += ",0" ' "G0E003"
        sql1_i += ",0" ' "G0E004"
        sql1_i += ",0" ' "G0E005"
        sql1_i += ",0" ' "G0E006"
        sql1_i += ",0" ' "G0E007"
        sql1_i += ",0" ' "G0E008"
        sql1_i += ",0" ' "G0E009"
        sql1_i += ",0" ' "G0E010"
        sql1_i += ",0" ' "G0E011"
        sql1_i += ",0" ' "G0E012"
        sql1_i += ",0" ' "G0E013"
        sql1_i += ",0" ' "G0E014"
        sql1_i += ",0" ' "G0E015"
        sql1_i += ",0" ' "G0E016"
        sql1_i += ",0" ' "G0E017"
        sql1_i += ",0" ' "G0E018"
        sql1_i += ",0" ' "G0E019"
        sql1_i += ",0" ' "G0E020"
        sql1_i += ",0" ' "G0E021"
        sql1_i += ",0" ' "G0E022"
        sql1_i += ",0" ' "G0E023"
        sql1_i += ",0" ' "G0E024"
        sql1_i += ",0" ' "G0E025"
        sql1_i += ",0" ' "G0E026"
        sql1_i += ",0" ' "G0E027"
        sql1_i += ",0" ' "G0E028"
        sql1_i += ",0" ' "G0E029"
        sql1_i += ",0" ' "G0E030"
        sql1_i += ",0" ' "G0E031"
        sql1_i += ",0" ' "G0E032"
        sql1_i += ",0" ' "G0E033"
        sql1_i += ",0" ' "G0E034"
        sql1_i += ",0" ' "G0E035"
        sql1_i += ",0" ' "G0E036"
        sql1_i += ",0" ' "G0E037"
        sql1_i += ",0" ' "G0E038"
        sql1_i += ",0" ' "G0E039"
        sql1_i += ",0" ' "G0E040"
        sql1_i += ",0" ' "G0E041"
        sql1_i += ",0" ' "G0E042"
        sql1_i += ",0" ' "G0E043"
        sql1_i += ",0" ' "G0E044"
        sql1_i += ",0" ' "G0E045"
        sql1_i += ",0" ' "G0E046"
        sql1_i += ",0" ' "G0E047"
        sql1_i += ",0" ' "G0E048"
        sql1_i += ",0" ' "G0E049"
        sql1_i += ",0" ' "G0E050"
        sql1_i += ",0" ' "G0E051"
        sql1_i += ",0" ' "G0E052"
        sql1_i += ",0" ' "G0E054"
        sql1_i += ",0" ' "G0E055"
        sql1_i += ",0" ' "G0E056"
        sql1_i += ",0" ' "G0E057"
        sql1_i += ",0" ' "G0E058"
        sql1_i += ",0" ' "G0E060"
        sql1_i += ",0" ' "G0E061"
        sql1_i += ",0" ' "G0E062"
        sql1_i += ",0" ' "G0E063"
        sql1_i += ",0" ' "G0E064"
        sql1_i += ",0" ' "G0E066"
        sql1_i += ",0" ' "G0E067"
        sql1_i += ",0" ' "G0E068"
        sql1_i += ",0" ' "G0E069"
        sql1_i += ",0" ' "G0E070"
        sql1_i += ",0" ' "G0E071"
        sql1_i += ",0" ' "G0E072"
        sql1_i += ",0" ' "G0E073"
        sql1_i += ",0" ' "G0E074"
        sql1_i += ",0" ' "G0E075"
        sql1_i += ",0" ' "G0E076"
        sql1_i += ",0" ' "G0E077"
        sql1_i += ",0" ' "G0E078"
        sql1_i += ",0" ' "G0E079"
        sql1_i += ",0" ' "G0E080"
        sql1_i += ",0" ' "G0E081"
        sql1_i += ",0" ' "G0E082"
        sql1_i += ",0" ' "G0E083"
        sql1_i += ",0" ' "G0E084"
        sql1_i += ",0" ' "G0E085"
        sql1_i += ",0" ' "G0E086"
        sql1_i += ",0" ' "G0E087"
        sql1_i += ",0" ' "G0E088"
        sql1_i += ",0" ' "G0E089"
        sql1_i += ",0" ' "G0E090"
        sql1_i += ",0" ' "G0E135"
        sql1_i += ",0" ' "G0E136"
        sql1_i += ",0" ' "G0E137"
        sql1_i += ",0" ' "G0E138"
        sql1_i += ",0" ' "G0E139"
        sql1_i += ",0" ' "G0E140"
        sql1_i += ",0" ' "G0E141"
        sql1_i += ",0" ' "G0E142"
        sql1_i += ",0" ' "G0E143"
        sql1_i += ",0" ' "G0E144"
        sql1_i += ",0" ' "G0E147"
        sql1_i += ",0" ' "G0E148"
        sql1_i += ",0" ' "G0E149"
        sql1_i += ",0" ' "G0E150"
        sql1_i += ",0" ' "G0E150_a"
        sql1_i += ",0" ' "G0E151"
        sql1_i += ",0" ' "G0E152"
        sql1_i += ",0" ' "G0E153"
        sql1_i += ",0" ' "G0E154"
        sql1_i += ",0" ' "G0E155"
        sql1_i += ",0" ' "G0E156"
        sql1_i += ",0" ' "G0E157"
        sql1_i += ",0" ' "G0E160"
        sql1_i += ",0" ' "G0E161"
        sql1_i += ",0" ' "G0E162"
        sql1_i += ",0" ' "G0E163"
        sql1_i += ",0" ' "G0E164"
        sql1_i += ",0" ' "G0E165"
        sql1_i += ",0" ' "G0E166"
        sql1_i += ",0" ' "G0E167"
        sql1_i += ",0" ' "G0E177"
        sql1_i += ",0" ' "G0E178"
        sql1_i += ",0" ' "G0E179"
        sql1_i += ",0" ' "G0E180"
        sql1_i += ",0" ' "G0E181"
        sql1_i += ",0" ' "G0E182"
        sql1_i += ",0" ' "ritu01"
        sql1_i += ",0" ' "ritu02"
        sql1_i += ",0" ' "ritu03"
        sql1_i += ",''" '"msg101"
        sql1_i += ",''" '"msg102"
        sql1_i += ",''" '"msg103"
        sql1_i += ",0" ' "sel"
        ' The two now() calls fill cdate and fdate, matching their position in the column list.
        sql1_i += ", now()" ' cdate
        sql1_i += ", now()" ' fdate
        sql1_i += ",0" ' "G0E183"
        sql1_i += ",0" ' "G0E184"
        ' The statement ends with a semicolon, while the select statements are sent without one.
        sql1_i += ");"
        ' Rebuilt rather than derived from where, because the source rows must keep nendo, tuki
        ' and tcd but take a range of hcd values instead of the single target hcd.
        Dim where_week As String = " where" & _
          " tb1.nendo = '" & gﾈﾝﾄﾞ & "'" & _
          " and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "'" & _
          " and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Chooses which hcd values feed the total. With any value other than 0, 888 or 999, no hcd
        ' condition is added and every hcd of that tcd is summed.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' For 0, the range 1 to 887 leaves out hcd 0 itself, so the summary row is not added
            ' into its own total.
            Case 0 : where_week += " and tb1.hcd between 1   and 887 "
            ' For 888, only hcd 300 to 887 are summed. The 888 row lies outside that range.
            Case 888 : where_week += " and tb1.hcd between 300 and 887 "
            ' For 999, only hcd 1 to 299 are summed. Together with the 888 case this splits the 1
            ' to 887 range used for 0.
            Case 999 : where_week += " and tb1.hcd between 1   and 299 "
        End Select
        ' Correlated subquery per source row. When 報告マスタ has no entry for that tcd and hcd, the
        ' subquery yields null, the comparison is not true, and the row is left out.
        where_week += " and ((select g_add from 報告マスタ where "
        where_week += " tcd = tb1.tcd"
        where_week += " and hcd = tb1.hcd) = 1)"
        ' nendo, tuki and tcd are already fixed by the where clause, so grouping yields at most
        ' one row. When no source row qualifies, it yields none and the update step is skipped.
        where_week += " group by nendo, tuki, tcd;"
        ' Each alias tb1_X carries the sum of column X and is read back by that name when building
        ' the update. A column added here needs a matching alias lookup below.
        Dim sql1_u As String = "select "
        sql1_u += " sum(G0E001) as tb1_G0E001"
        sql1_u += ",sum(G0E002) as tb1_G0E002"
        sql1_u += ",sum(G0E003) as tb1_G0E003"
        sql1_u += ",sum(G0E004) as tb1_G0E004"
        sql1_u += ",sum(G0E005) as tb1_G0E005"
        sql1_u += ",sum(G0E006) as tb1_G0E006"
        sql1_u += ",sum(G0E007) as tb1_G0E007"
        sql1_u += ",sum(G0E008) as tb1_G0E008"
        sql1_u += ",sum(G0E009) as tb1_G0E009"
        sql1_u += ",sum(G0E010) as tb1_G0E010"
        sql1_u += ",sum(G0E011) as tb1_G0E011"
        sql1_u += ",sum(G0E012) as tb1_G0E012"
        sql1_u += ",sum(G0E013) as tb1_G0E013"
        sql1_u += ",sum(G0E014) as tb1_G0E014"
        sql1_u += ",sum(G0E015) as tb1_G0E015"
        sql1_u += ",sum(G0E016) as tb1_G0E016"
        sql1_u += ",sum(G0E017) as tb1_G0E017"
        sql1_u += ",sum(G0E018) as tb1_G0E018"
        sql1_u += ",sum(G0E019) as tb1_G0E019"
        sql1_u += ",sum(G0E020) as tb1_G0E020"
        sql1_u += ",sum(G0E021) as tb1_G0E021"
        sql1_u += ",sum(G0E022) as tb1_G0E022"
        sql1_u += ",sum(G0E023) as tb1_G0E023"
        sql1_u += ",sum(G0E024) as tb1_G0E024"
        sql1_u += ",sum(G0E025) as tb1_G0E025"
        sql1_u += ",sum(G0E026) as tb1_G0E026"
        sql1_u += ",sum(G0E027) as tb1_G0E027"
        sql1_u += ",sum(G0E028) as tb1_G0E028"
        sql1_u += ",sum(G0E029) as tb1_G0E029"
        sql1_u += ",sum(G0E030) as tb1_G0E030"
        sql1_u += ",sum(G0E031) as tb1_G0E031"
        sql1_u += ",sum(G0E032) as tb1_G0E032"
        sql1_u += ",sum(G0E033) as tb1_G0E033"
        sql1_u += ",sum(G0E034) as tb1_G0E034"
        sql1_u += ",sum(G0E035) as tb1_G0E035"
        sql1_u += ",sum(G0E036) as tb1_G0E036"
        sql1_u += ",sum(G0E037) as tb1_G0E037"
        sql1_u += ",sum(G0E038) as tb1_G0E038"
        sql1_u += ",sum(G0E039) as tb1_G0E039"
        sql1_u += ",sum(G0E040) as tb1_G0E040"
        sql1_u += ",sum(G0E041) as tb1_G0E041"
        sql1_u += ",sum(G0E042) as tb1_G0E042"
        sql1_u += ",sum(G0E043) as tb1_G0E043"
        sql1_u += ",sum(G0E044) as tb1_G0E044"
        sql1_u += ",sum(G0E045) as tb1_G0E045"
        sql1_u += ",sum(G0E046) as tb1_G0E046"
        sql1_u += ",sum(G0E047) as tb1_G0E047"
        sql1_u += ",sum(G0E048) as tb1_G0E048"
        sql1_u += ",sum(G0E049) as tb1_G0E049"
        sql1_u += ",sum(G0E050) as tb1_G0E050"
        sql1_u += ",sum(G0E051) as tb1_G0E051"
        sql1_u += ",sum(G0E052) as tb1_G0E052"
        sql1_u += ",sum(G0E054) as tb1_G0E054"
        sql1_u += ",sum(G0E055) as tb1_G0E055"
        sql1_u += ",sum(G0E056) as tb1_G0E056"
        sql1_u += ",sum(G0E057) as tb1_G0E057"
        sql1_u += ",sum(G0E058) as tb1_G0E058"
        sql1_u += ",sum(G0E060) as tb1_G0E060"
        sql1_u += ",sum(G0E061) as tb1_G0E061"
        sql1_u += ",sum(G0E062) as tb1_G0E062"
        sql1_u += ",sum(G0E063) as tb1_G0E063"
        sql1_u += ",sum(G0E064) as tb1_G0E064"
        sql1_u += ",sum(G0E066) as tb1_G0E066"
        sql1_u += ",sum(G0E067) as tb1_G0E067"
        sql1_u += ",sum(G0E068) as tb1_G0E068"
        sql1_u += ",sum(G0E069) as tb1_G0E069"
        sql1_u += ",sum(G0E070) as tb1_G0E070"
        sql1_u += ",sum(G0E071) as tb1_G0E071"
        sql1_u += ",sum(G0E072) as tb1_G0E072"
        sql1_u += ",sum(G0E073) as tb1_G0E073"
        sql1_u += ",sum(G0E074) as tb1_G0E074"
        sql1_u += ",sum(G0E075) as tb1_G0E075"
        sql1_u += ",sum(G0E076) as tb1_G0E076"
        sql1_u += ",sum(G0E077) as tb1_G0E077"
        sql1_u += ",sum(G0E078) as tb1_G0E078"
        sql1_u += ",sum(G0E079) as tb1_G0E079"
        sql1_u += ",sum(G0E080) as tb1_G0E080"
        sql1_u += ",sum(G0E081) as tb1_G0E081"
        sql1_u += ",sum(G0E082) as tb1_G0E082"
        sql1_u += ",sum(G0E083) as tb1_G0E083"
        sql1_u += ",sum(G0E084) as tb1_G0E084"
        sql1_u += ",sum(G0E085) as tb1_G0E085"
        sql1_u += ",sum(G0E086) as tb1_G0E086"
        sql1_u += ",sum(G0E087) as tb1_G0E087"
        sql1_u += ",sum(G0E088) as tb1_G0E088"
        sql1_u += ",sum(G0E089) as tb1_G0E089"
        sql1_u += ",sum(G0E090) as tb1_G0E090"
        sql1_u += ",sum(G0E135) as tb1_G0E135"
        sql1_u += ",sum(G0E136) as tb1_G0E136"
        sql1_u += ",sum(G0E137) as tb1_G0E137"
        sql1_u += ",sum(G0E138) as tb1_G0E138"
        sql1_u += ",sum(G0E139) as tb1_G0E139"
        sql1_u += ",sum(G0E140) as tb1_G0E140"
        sql1_u += ",sum(G0E141) as tb1_G0E141"
        sql1_u += ",sum(G0E142) as tb1_G0E142"
        sql1_u += ",sum(G0E143) as tb1_G0E143"
        sql1_u += ",sum(G0E144) as tb1_G0E144"
        ' G0E147 to G0E150 are not summed here. The update sets them to zero, while G0E150_A is
        ' summed like the others.
        sql1_u += ",sum(G0E150_A) as tb1_G0E150_A"
        sql1_u += ",sum(G0E151) as tb1_G0E151"
        sql1_u += ",sum(G0E152) as tb1_G0E152"
        sql1_u += ",sum(G0E153) as tb1_G0E153"
        sql1_u += ",sum(G0E154) as tb1_G0E154"
        sql1_u += ",sum(G0E155) as tb1_G0E155"
        sql1_u += ",sum(G0E156) as tb1_G0E156"
        sql1_u += ",sum(G0E157) as tb1_G0E157"
        sql1_u += ",sum(G0E160) as tb1_G0E160"
        sql1_u += ",sum(G0E161) as tb1_G0E161"
        sql1_u += ",sum(G0E162) as tb1_G0E162"
        sql1_u += ",sum(G0E163) as tb1_G0E163"
        sql1_u += ",sum(G0E164) as tb1_G0E164"
        sql1_u += ",sum(G0E165) as tb1_G0E165"
        sql1_u += ",sum(G0E166) as tb1_G0E166"
        sql1_u += ",sum(G0E167) as tb1_G0E167"
        sql1_u += ",sum(G0E177) as tb1_G0E177"
        sql1_u += ",sum(G0E178) as tb1_G0E178"
        sql1_u += ",sum(G0E179) as tb1_G0E179"
        sql1_u += ",sum(G0E180) as tb1_G0E180"
        sql1_u += ",sum(G0E181) as tb1_G0E181"
        sql1_u += ",sum(G0E182) as tb1_G0E182"
        sql1_u += ",sum(G0E183) as tb1_G0E183"
        sql1_u += ",sum(G0E184) as tb1_G0E184"
        ' The select reads from the same GETUE0 table that holds the summary row. The hcd ranges
        ' above keep the target hcd out of the rows being added.
        sql1_u += " from GETUE0 as tb1"
        sql1_u += where_week
        ' The order of steps matters. The insert must happen before the update, because the update
        ' only changes an existing row and would otherwise affect nothing.
        Try
            ' Existence check on the single target row, using the reader returned for sql1_s.
            myReader = db.ExecuteSql2(sql1_s, -1) '存在チェック
            ' Inserts the zero row only when none exists, so repeated calls do not create
            ' duplicates for the same four key values.
            If myReader.HasRows() = False Then
                db.ExecuteSql(sql1_i, -1) 'insert
            End If
            ' Disposed before the variable is reused for the sum query. Otherwise the first reader
            ' would be left open until garbage collection.
            myReader.Dispose()
            ' The second reader holds at most one grouped row of sums.
            myReader = db.ExecuteSql2(sql1_u, -1)
            ' With no qualifying source rows, the existing row keeps its previous values (zeros if
            ' it was just inserted), and the method still reports True.
            If myReader.HasRows() = True Then
                ' Moves to the single grouped row. Each value is then read by its alias name.
                myReader.Read()
                ' Each sum is converted to text and concatenated into the statement. The SET list
                ' order does not have to match the select order, but every alias looked up must
                ' exist in the sum query.
                Dim sql1_update As String = "update GETUE0 set "
                sql1_update &= " G0E001 = " & myReader("tb1_G0E001")
                sql1_update &= ",G0E002 = " & myReader("tb1_G0E002")
                sql1_update &= ",G0E003 = " & myReader("tb1_G0E003")
                sql1_update &= ",G0E004 = " & myReader("tb1_G0E004")
                sql1_update &= ",G0E005 = " & myReader("tb1_G0E005")
                sql1_update &= ",G0E006 = " & myReader("tb1_G0E006")
                sql1_update &= ",G0E007 = " & myReader("tb1_G0E007")
                sql1_update &= ",G0E008 = " & myReader("tb1_G0E008")
                sql1_update &= ",G0E009 = " & myReader("tb1_G0E009")
                sql1_update &= ",G0E010 = " & myReader("tb1_G0E010")
                sql1_update &= ",G0E011 = " & myReader("tb1_G0E011")
                sql1_update &= ",G0E012 = " & myReader("tb1_G0E012")
                sql1_update &= ",G0E013 = " & myReader("tb1_G0E013")
                sql1_update &= ",G0E014 = " & myReader("tb1_G0E014")
                sql1_update &= ",G0E015 = " & myReader("tb1_G0E015")
                sql1_update &= ",G0E016 = " & myReader("tb1_G0E016")
                sql1_update &= ",G0E017 = " & myReader("tb1_G0E017")
                sql1_update &= ",G0E018 = " & myReader("tb1_G0E018")
                sql1_update &= ",G0E019 = " & myReader("tb1_G0E019")
                sql1_update &= ",G0E020 = " & myReader("tb1_G0E020")
                sql1_update &= ",G0E021 = " & myReader("tb1_G0E021")
                sql1_update &= ",G0E022 = " & myReader("tb1_G0E022")
                sql1_update &= ",G0E023 = " & myReader("tb1_G0E023")
                sql1_update &= ",G0E024 = " & myReader("tb1_G0E024")
                sql1_update &= ",G0E025 = " & myReader("tb1_G0E025")
                sql1_update &= ",G0E026 = " & myReader("tb1_G0E026")
                sql1_update &= ",G0E027 = " & myReader("tb1_G0E027")
                sql1_update &= ",G0E028 = " & myReader("tb1_G0E028")
                sql1_update &= ",G0E029 = " & myReader("tb1_G0E029")
                sql1_update &= ",G0E030 = " & myReader("tb1_G0E030")
                sql1_update &= ",G0E031 = " & myReader("tb1_G0E031")
                sql1_update &= ",G0E032 = " & myReader("tb1_G0E032")
                sql1_update &= ",G0E033 = " & myReader("tb1_G0E033")
                sql1_update &= ",G0E034 = " & myReader("tb1_G0E034")
                sql1_update &= ",G0E035 = " & myReader("tb1_G0E035")
                sql1_update &= ",G0E036 = " & myReader("tb1_G0E036")
                sql1_update &= ",G0E037 = " & myReader("tb1_G0E037")
                sql1_update &= ",G0E038 = " & myReader("tb1_G0E038")
                sql1_update &= ",G0E039 = " & myReader("tb1_G0E039")
                sql1_update &= ",G0E040 = " & myReader("tb1_G0E040")
                sql1_update &= ",G0E041 = " & myReader("tb1_G0E041")
                sql1_update &= ",G0E042 = " & myReader("tb1_G0E042")
                sql1_update &= ",G0E043 = " & myReader("tb1_G0E043")
                sql1_update &= ",G0E044 = " & myReader("tb1_G0E044")
                sql1_update &= ",G0E045 = " & myReader("tb1_G0E045")
                sql1_update &= ",G0E046 = " & myReader("tb1_G0E046")
                sql1_update &= ",G0E047 = " & myReader("tb1_G0E047")
                sql1_update &= ",G0E048 = " & myReader("tb1_G0E048")
                sql1_update &= ",G0E049 = " & myReader("tb1_G0E049")
                sql1_update &= ",G0E050 = " & myReader("tb1_G0E050")
                sql1_update &= ",G0E051 = " & myReader("tb1_G0E051")
                sql1_update &= ",G0E052 = " & myReader("tb1_G0E052")
                sql1_update &= ",G0E054 = " & myReader("tb1_G0E054")
                sql1_update &= ",G0E055 = " & myReader("tb1_G0E055")
                sql1_update &= ",G0E056 = " & myReader("tb1_G0E056")
                sql1_update &= ",G0E057 = " & myReader("tb1_G0E057")
                sql1_update &= ",G0E058 = " & myReader("tb1_G0E058")
                sql1_update &= ",G0E060 = " & myReader("tb1_G0E060")
                sql1_update &= ",G0E061 = " & myReader("tb1_G0E061")
                sql1_update &= ",G0E062 = " & myReader("tb1_G0E062")
                sql1_update &= ",G0E063 = " & myReader("tb1_G0E063")
                sql1_update &= ",G0E064 = " & myReader("tb1_G0E064")
                sql1_update &= ",G0E066 = " & myReader("tb1_G0E066")
                sql1_update &= ",G0E067 = " & myReader("tb1_G0E067")
                sql1_update &= ",G0E068 = " & myReader("tb1_G0E068")
                sql1_update &= ",G0E069 = " & myReader("tb1_G0E069")
                sql1_update &= ",G0E070 = " & myReader("tb1_G0E070")
                sql1_update &= ",G0E071 = " & myReader("tb1_G0E071")
                sql1_update &= ",G0E072 = " & myReader("tb1_G0E072")
                sql1_update &= ",G0E073 = " & myReader("tb1_G0E073")
                sql1_update &= ",G0E074 = " & myReader("tb1_G0E074")
                sql1_update &= ",G0E075 = " & myReader("tb1_G0E075")
                sql1_update &= ",G0E076 = " & myReader("tb1_G0E076")
                sql1_update &= ",G0E077 = " & myReader("tb1_G0E077")
                sql1_update &= ",G0E078 = " & myReader("tb1_G0E078")
                sql1_update &= ",G0E079 = " & myReader("tb1_G0E079")
                sql1_update &= ",G0E080 = " & myReader("tb1_G0E080")
                sql1_update &= ",G0E081 = " & myReader("tb1_G0E081")
                sql1_update &= ",G0E082 = " & myReader("tb1_G0E082")
                sql1_update &= ",G0E083 = " & myReader("tb1_G0E083")
                sql1_update &= ",G0E084 = " & myReader("tb1_G0E084")
                sql1_update &= ",G0E085 = " & myReader("tb1_G0E085")
                sql1_update &= ",G0E086 = " & myReader("tb1_G0E086")
                sql1_update &= ",G0E087 = " & myReader("tb1_G0E087")
                sql1_update &= ",G0E088 = " & myReader("tb1_G0E088")
                sql1_update &= ",G0E089 = " & myReader("tb1_G0E089")
                sql1_update &= ",G0E090 = " & myReader("tb1_G0E090")
                sql1_update &= ",G0E135 = " & myReader("tb1_G0E135")
                sql1_update &= ",G0E136 = " & myReader("tb1_G0E136")
                sql1_update &= ",G0E137 = " & myReader("tb1_G0E137")
                sql1_update &= ",G0E138 = " & myReader("tb1_G0E138")
                sql1_update &= ",G0E139 = " & myReader("tb1_G0E139")
                sql1_update &= ",G0E140 = " & myReader("tb1_G0E140")
                sql1_update &= ",G0E141 = " & myReader("tb1_G0E141")
                sql1_update &= ",G0E142 = " & myReader("tb1_G0E142")
                sql1_update &= ",G0E143 = " & myReader("tb1_G0E143")
                sql1_update &= ",G0E144 = " & myReader("tb1_G0E144")
                ' These four columns are not in the sum query, so the update forces them to zero
                ' on each run.
                sql1_update &= ",G0E147 = 0"
                sql1_update &= ",G0E148 = 0"
                sql1_update &= ",G0E149 = 0"
                sql1_update &= ",G0E150 = 0"
                ' Summed even though the plain G0E150 next to it is zeroed.
                sql1_update &= ",G0E150_A = " & myReader("tb1_G0E150_A")
                sql1_update &= ",G0E151 = " & myReader("tb1_G0E151")
                sql1_update &= ",G0E152 = " & myReader("tb1_G0E152")
                sql1_update &= ",G0E153 = " & myReader("tb1_G0E153")
                sql1_update &= ",G0E154 = " & myReader("tb1_G0E154")
                sql1_update &= ",G0E155 = " & myReader("tb1_G0E155")
                sql1_update &= ",G0E156 = " & myReader("tb1_G0E156")
                sql1_update &= ",G0E157 = " & myReader("tb1_G0E157")
                ' The ritu columns are reset to zero on each run instead of being derived from the
                ' source rows.
                sql1_update &= ",RITU01 = 0"
                sql1_update &= ",RITU02 = 0"
                sql1_update &= ",RITU03 = 0"
                ' From here on, the sums continue in the same order as in the select list.
                sql1_update &= ",G0E160 = " & myReader("tb1_G0E160")
                sql1_update &= ",G0E161 = " & myReader("tb1_G0E161")
                sql1_update &= ",G0E162 = " & myReader("tb1_G0E162")
                sql1_update &= ",G0E163 = " & myReader("tb1_G0E163")
                sql1_update &= ",G0E164 = " & myReader("tb1_G0E164")
                sql1_update &= ",G0E165 = " & myReader("tb1_G0E165")
                sql1_update &= ",G0E166 = " & myReader("tb1_G0E166")
                sql1_update &= ",G0E167 = " & myReader("tb1_G0E167")
                sql1_update &= ",G0E177 = " & myReader("tb1_G0E177")
                sql1_update &= ",G0E178 = " & myReader("tb1_G0E178")
                sql1_update &= ",G0E179 = " & myReader("tb1_G0E179")
                sql1_update &= ",G0E180 = " & myReader("tb1_G0E180")
                sql1_update &= ",G0E181 = " & myReader("tb1_G0E181")
                sql1_update &= ",G0E182 = " & myReader("tb1_G0E182")
                sql1_update &= ",G0E183 = " & myReader("tb1_G0E183")
                sql1_update &= ",G0E184 = " & myReader("tb1_G0E184")
                ' Reuses the target row's filter and removes the "tb1." prefix, because the update
                ' statement declares no alias. This limits the totals to the single row with hcd
                ' equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
                sql1_update &= where.Replace("tb1.", "")
                ' The update text is passed to db.ExecuteSql while the sum reader is still open.
                db.ExecuteSql(sql1_update, -1) 'update実行
            End If
            ' Reached only when no statement threw, whether or not the update ran.
            GE0集9 = True
        Catch ex As System.Exception
            ' Wraps any failure with the method name as the message and the original exception as
            ' the inner one. Callers see an exception rather than a False result.
            Throw New Exception("GE0集9", ex)
        Finally
            ' Runs on success and on failure. It disposes the reader current at that point, which
            ' can be the one already disposed at the earlier step if the second query threw.
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function
End Class
