' Builds or refreshes one aggregate row in GETUF0 by summing the numeric g0f columns of other
' GETUF0 rows that share its nendo, tuki and tcd. GF0集0 takes its inputs from values not declared
' here (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv) and sets gchkkey before the insert text
' reads it. The steps run in a fixed order: an existence check, a zero-filled insert only when no
' row matches, a grouped SUM over the hcd range chosen by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and an UPDATE that copies
' each sum into the target row. Every statement is built as plain SQL text and run through db. The
' insert, sum and update lists name the same columns in the same order and must be kept in step.
Imports System.Web.HttpContext
Imports System.Web
Imports System.Web.HttpServerUtility
Imports System.Web.UI
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True only after every statement has run. On any error it throws instead of
    ''' returning, so a caller never sees False from a failed run.
    ''' </summary>
    Function GF0集0() As Boolean
        ' Holds the first reader and later the second one; the Finally block disposes whichever it
        ' last refers to.
        Dim objOdbcDataReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' This False is the value only until the last line of the Try block sets True; the Catch
        ' rethrows, so the function never returns this value.
        GF0集0 = False

        ' Builds the key stored in the chkkey column. "d2" and "d3" pad integers to at least two
        ' or three digits: a tcd of 5, an hcd of 7 and a div of 1 add "05", "007" and "01" after
        ' the four-digit year and six-digit year-month parts. A value with more digits than the
        ' width, such as hcd 1234, is written in full, so the key length is not fixed.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim selWrk As String
        ' The WHERE text shared by the existence check and the final UPDATE. nendo and tuki are
        ' compared as quoted strings made by default conversion of gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ, while tcd and
        ' hcd are compared as bare numbers.
        selWrk = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' This clause ties the row to the exact gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ value. gdiv is not part of the
        ' condition, so a row with the same nendo, tuki, tcd and hcd but a different div still
        ' counts as existing and is the one updated.
        selWrk &= " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        ' Filled in further down with the WHERE, range and GROUP BY text for the summing query. It
        ' differs from selWrk in the hcd condition.
        Dim selWrk2 As String

        Dim sql1 As String
        ' Selects any column just to learn whether a matching row exists. Only HasRows is checked
        ' later; the value itself is never read.
        sql1 = "select tcd from GETUF0 as tb1"
        sql1 &= selWrk

        '--------------------------------------------
        'insert
        '--------------------------------------------
        Dim sql2 As String
        ' Insert text that creates the target row with every numeric column set to zero. It runs
        ' only when the existence check finds nothing, so the later UPDATE always has a row to
        ' change.
        sql2 = "insert into GETUF0 ("
        sql2 &= " nendo"
        sql2 &= ",tuki"
        sql2 &= ",tcd"
        sql2 &= ",hcd"
        sql2 &= ",div"
        sql2 &= ",chkkey"
        ' The g0f numeric columns start here. They skip g0f104 to g0f107 and g0f210, and the SUM
        ' list and the UPDATE list skip the same numbers, so all three lists stay matched.
        sql2 &= ",g0f001"
        sql2 &= ",g0f002"
        sql2 &= ",g0f003"
        sql2 &= ",g0f004"
        sql2 &= ",g0f005"
        sql2 &= ",g0f006"
        sql2 &= ",g0f007"
        sql2 &= ",g0f008"
        sql2 &= ",g0f009"
        sql2 &= ",g0f010"
        sql2 &= ",g0f011"
        sql2 &= ",g0f012"
        sql2 &= ",g0f013"
        sql2 &= ",g0f014"
        sql2 &= ",g0f015"
        sql2 &= ",g0f016"
        sql2 &= ",g0f017"
        sql2 &= ",g0f018"
        sql2 &= ",g0f019"
        sql2 &= ",g0f020"
        sql2 &= ",g0f021"
        sql2 &= ",g0f022"
        sql2 &= ",g0f023"
        sql2 &= ",g0f024"
        sql2 &= ",g0f025"
        sql2 &= ",g0f026"
        sql2 &= ",g0f027"
        sql2 &= ",g0f028"
        sql2 &= ",g0f029"
        sql2 &= ",g0f030"
        sql2 &= ",g0f031"
        sql2 &= ",g0f032"
        sql2 &= ",g0f033"
        sql2 &= ",g0f034"
        sql2 &= ",g0f035"
        sql2 &= ",g0f036"
        sql2 &= ",g0f037"
        sql2 &= ",g0f038"
        sql2 &= ",g0f039"
        sql2 &= ",g0f040"
        sql2 &= ",g0f041"
        sql2 &= ",g0f042"
        sql2 &= ",g0f043"
        sql2 &= ",g0f044"
        sql2 &= ",g0f045"
        sql2 &= ",g0f046"
        sql2 &= ",g0f047"
        sql2 &= ",g0f048"
        sql2 &= ",g0f049"
        sql2 &= ",g0f050"
        sql2 &= ",g0f051"
        sql2 &= ",g0f052"
        sql2 &= ",g0f053"
        sql2 &= ",g0f054"
        sql2 &= ",g0f055"
        sql2 &= ",g0f056"
        sql2 &= ",g0f057"
        sql2 &= ",g0f058"
        sql2 &= ",g0f059"
        sql2 &= ",g0f060"
        sql2 &= ",g0f061"
        sql2 &= ",g0f062"
        sql2 &= ",g0f063"
        sql2 &= ",g0f064"
        sql2 &= ",g0f065"
        sql2 &= ",g0f066"
        sql2 &= ",g0f067"
        sql2 &= ",g0f068"
        sql2 &= ",g0f069"
        sql2 &= ",g0f070"
        sql2 &= ",g0f071"
        sql2 &= ",g0f072"
        sql2 &= ",g0f073"
        sql2 &= ",g0f074"
        sql2 &= ",g0f075"
        sql2 &= ",g0f076"
        sql2 &= ",g0f077"
        sql2 &= ",g0f078"
        sql2 &= ",g0f079"
        sql2 &= ",g0f080"
        sql2 &= ",g0f081"
        sql2 &= ",g0f082"
        sql2 &= ",g0f083"
        sql2 &= ",g0f084"
        sql2 &= ",g0f085"
        sql2 &= ",g0f086"
        sql2 &= ",g0f087"
        sql2 &= ",g0f088"
        sql2 &= ",g0f089"
        sql2 &= ",g0f090"
        sql2 &= ",g0f091"
        sql2 &= ",g0f092"
        sql2 &= ",g0f093"
        sql2 &= ",g0f094"
        sql2 &= ",g0f095"
        sql2 &= ",g0f096"
        sql2 &= ",g0f097"
        sql2 &= ",g0f098"
        sql2 &= ",g0f099"
        sql2 &= ",g0f100"
        sql2 &= ",g0f101"
        sql2 &= ",g0f102"
        sql2 &= ",g0f103"
        ' After g0f103 the list goes straight to g0f108. Adding any of the skipped numbers means
        ' changing this list, the zero values, the SUM select and the UPDATE together.
        sql2 &= ",g0f108"
        sql2 &= ",g0f109"
        sql2 &= ",g0f110"
        sql2 &= ",g0f111"
        sql2 &= ",g0f112"
        sql2 &= ",g0f113"
        sql2 &= ",g0f114"
        sql2 &= ",g0f115"
        sql2 &= ",g0f116"
        sql2 &= ",g0f117"
        sql2 &= ",g0f118"
        sql2 &= ",g0f119"
        sql2 &= ",g0f120"
        sql2 &= ",g0f121"
        sql2 &= ",g0f122"
        sql2 &= ",g0f123"
        sql2 &= ",g0f124"
        sql2 &= ",g0f125"
        sql2 &= ",g0f126"
        sql2 &= ",g0f127"
        sql2 &= ",g0f128"
        sql2 &= ",g0f129"
        sql2 &= ",g0f130"
        sql2 &= ",g0f131"
        sql2 &= ",g0f132"
        sql2 &= ",g0f133"
        sql2 &= ",g0f134"
        sql2 &= ",g0f135"
        sql2 &= ",g0f136"
        sql2 &= ",g0f137"
        sql2 &= ",g0f138"
        sql2 &= ",g0f139"
        sql2 &= ",g0f140"
        sql2 &= ",g0f141"
        sql2 &= ",g0f142"
        sql2 &= ",g0f143"
        sql2 &= ",g0f144"
        sql2 &= ",g0f145"
        sql2 &= ",g0f146"
        sql2 &= ",g0f147"
        sql2 &= ",g0f148"
        sql2 &= ",g0f149"
        sql2 &= ",g0f150"
        sql2 &= ",g0f151"
        sql2 &= ",g0f152"
        sql2 &= ",g0f153"
        sql2 &= ",g0f154"
        sql2 &= ",g0f155"
        sql2 &= ",g0f156"
        sql2 &= ",g0f157"
        sql2 &= ",g0f158"
        sql2 &= ",g0f159"
        sql2 &= ",g0f160"
        sql2 &= ",g0f161"
        sql2 &= ",g0f162"
        sql2 &= ",g0f163"
        sql2 &= ",g0f164"
        sql2 &= ",g0f165"
        sql2 &= ",g0f166"
        sql2 &= ",g0f167"
        sql2 &= ",g0f168"
        sql2 &= ",g0f169"
        sql2 &= ",g0f170"
        sql2 &= ",g0f171"
        sql2 &= ",g0f172"
        sql2 &= ",g0f173"
        sql2 &= ",g0f174"
        sql2 &= ",g0f175"
        sql2 &= ",g0f176"
        sql2 &= ",g0f177"
        sql2 &= ",g0f178"
        sql2 &= ",g0f179"
        sql2 &= ",g0f180"
        sql2 &= ",g0f181"
        sql2 &= ",g0f182"
        sql2 &= ",g0f183"
        sql2 &= ",g0f184"
        sql2 &= ",g0f185"
        sql2 &= ",g0f186"
        sql2 &= ",g0f187"
        sql2 &= ",g0f188"
        sql2 &= ",g0f189"
        sql2 &= ",g0f190"
        sql2 &= ",g0f191"
        sql2 &= ",g0f192"
        sql2 &= ",g0f193"
        sql2 &= ",g0f194"
        sql2 &= ",g0f195"
        sql2 &= ",g0f196"
        sql2 &= ",g0f197"
        sql2 &= ",g0f198"
        sql2 &= ",g0f199"
        sql2 &= ",g0f200"
        sql2 &= ",g0f201"
        sql2 &= ",g0f202"
        sql2 &= ",g0f203"
        sql2 &= ",g0f204"
        sql2 &= ",g0f205"
        sql2 &= ",g0f206"
        sql2 &= ",g0f207"
        sql2 &= ",g0f208"
        sql2 &= ",g0f209"
        ' g0f210 is left out here and in the other two lists, so the run goes from g0f209 to
        ' g0f211.
        sql2 &= ",g0f211"
        sql2 &= ",g0f212"
        sql2 &= ",g0f213"
        sql2 &= ",g0f214"
        sql2 &= ",g0f215"
        sql2 &= ",g0f216"
        ' Nine columns with five-digit suffixes (37801 to 38403). They are zeroed, summed and
        ' copied like the three-digit columns.
        sql2 &= ",g0f37801"
        sql2 &= ",g0f37802"
        sql2 &= ",g0f37803"
        sql2 &= ",g0f38101"
        sql2 &= ",g0f38102"
        sql2 &= ",g0f38103"
        sql2 &= ",g0f38401"
        sql2 &= ",g0f38402"
        sql2 &= ",g0f38403"
        ' Six plain three-digit columns from g0f387 to g0f392. They come between the two
        ' five-digit groups, and the VALUES list and the other two lists keep that same position.
        sql2 &= ",g0f387"
        sql2 &= ",g0f388"
        sql2 &= ",g0f389"
        sql2 &= ",g0f390"
        sql2 &= ",g0f391"
        sql2 &= ",g0f392"
        ' The second group of nine five-digit columns, running from 39301 to 39903. It closes the
        ' numeric part of the column list.
        sql2 &= ",g0f39301"
        sql2 &= ",g0f39302"
        sql2 &= ",g0f39303"
        sql2 &= ",g0f39601"
        sql2 &= ",g0f39602"
        sql2 &= ",g0f39603"
        sql2 &= ",g0f39901"
        sql2 &= ",g0f39902"
        sql2 &= ",g0f39903"
        ' The nine msg columns get empty strings in the VALUES list, not zeros. They are never
        ' summed or updated in this function, so they keep whatever value they are given at
        ' insert.
        sql2 &= ",msg101"
        sql2 &= ",msg102"
        sql2 &= ",msg103"
        sql2 &= ",msg201"
        sql2 &= ",msg202"
        sql2 &= ",msg203"
        sql2 &= ",msg301"
        sql2 &= ",msg302"
        sql2 &= ",msg303"
        ' sel is set to 0 at insert and is not touched by the UPDATE below.
        sql2 &= ",sel"
        ' cdate and fdate both take the database's now() at insert time. The UPDATE does not
        ' refresh either one, so they record when the row was created, not when it was last
        ' summed.
        sql2 &= ",cdate"
        sql2 &= ",fdate"
        sql2 &= ")"
        ' VALUES must list items in the same order as the columns above: six key values, 235 zeros
        ' for the g0f columns, nine empty strings, one zero and two now() calls. Changing the
        ' column list without changing this count makes the insert fail.
        sql2 &= " VALUES("
        ' nendo and tuki are quoted and built by the same default conversion as in selWrk. The
        ' existence check and the UPDATE can only find this row if the two texts match.
        sql2 &= " '" & gﾈﾝﾄﾞ & "'"
        sql2 &= ",'" & gﾈﾝｹﾞﾂ & "'"
        ' tcd and hcd are written unquoted, the same way selWrk compares them.
        sql2 &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sql2 &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' div is written only here and in the chkkey text. No WHERE clause in this function
        ' filters on it.
        sql2 &= "," & gdiv.ToString
        ' gchkkey must already have been set, which it is at the start of this function.
        sql2 &= ",'" & gchkkey & "'"

        ' The first block of ten zeros. The blocks of ten that follow, plus the five at the end,
        ' give one zero for each of the 235 g0f columns: 211 three-digit columns and 24 five-digit
        ' ones.
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"

        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        sql2 &= ",0"
        ' The nine empty strings fill msg101 to msg303 in column order.
        sql2 &= ",''"
        sql2 &= ",''"
        sql2 &= ",''"
        sql2 &= ",''"
        sql2 &= ",''"
        sql2 &= ",''"
        sql2 &= ",''"
        sql2 &= ",''"
        sql2 &= ",''"
        ' This zero goes into sel, the column listed right after the msg columns.
        sql2 &= ",0"
        ' The first now() fills cdate and the second fills fdate, in the order those columns are
        ' named above.
        sql2 &= ", now()"
        sql2 &= ", now()"

        ' The insert text ends with a semicolon, which becomes part of the SQL sent through db.
        sql2 &= ");"

        '--------------------------------------------
        'update
        '--------------------------------------------

        selWrk2 = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Chooses which hcd values are summed into the target row. Each listed case gives a range
        ' that does not include the target's own hcd: 0 is outside 1 to 887, 888 is outside 300 to
        ' 887, and 999 is outside 1 to 299. So the aggregate row never adds its own old totals.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ             '### 2020/07/22
            ' For hcd 0 the range 1 to 887 covers everything that 888 and 999 cover between them.
            ' The row for 0 therefore gets the combined total of the other two ranges, given the
            ' same g_add filter.
            Case 0
                selWrk2 &= " and tb1.hcd between 1   and 887 "
            ' For hcd 888 only hcd 300 to 887 are summed. This is the upper part of the range used
            ' for case 0.
            Case 888
                selWrk2 &= " and tb1.hcd between 300 and 887 "
            ' For hcd 999 only hcd 1 to 299 are summed. This is the lower part of the range used
            ' for case 0.
            Case 999
                selWrk2 &= " and tb1.hcd between 1   and 299 "
        End Select
        ' Keeps only rows whose matching 報告マスタ entry has g_add equal to 1. If a row has no
        ' matching 報告マスタ entry, the scalar subquery gives NULL, the test is not true, and the row
        ' is left out. Any other gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ value adds no hcd range, so this test is the only
        ' filter on hcd.
        selWrk2 &= " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"
        ' The WHERE clause already fixes nendo, tuki and tcd, so this grouping yields at most one
        ' row. If no row passes the filters, the query returns nothing instead of a row of NULL
        ' sums.
        selWrk2 &= " group by nendo, tuki, tcd;"

        Dim sql3 As String
        ' Each column is summed under a tb1_ alias. The UPDATE below reads each value back by that
        ' alias, so renaming an alias here also means changing its read in the UPDATE.
        sql3 = "select "
        ' Columns are written in upper case here but in lower case in the insert. This works only
        ' if the database matches column names without regard to case.
        sql3 &= " sum(G0F001) as tb1_G0F001"
        sql3 &= ",sum(G0F002) as tb1_G0F002"
        sql3 &= ",sum(G0F003) as tb1_G0F003"
        sql3 &= ",sum(G0F004) as tb1_G0F004"
        sql3 &= ",sum(G0F005) as tb1_G0F005"
        sql3 &= ",sum(G0F006) as tb1_G0F006"
        sql3 &= ",sum(G0F007) as tb1_G0F007"
        sql3 &= ",sum(G0F008) as tb1_G0F008"
        sql3 &= ",sum(G0F009) as tb1_G0F009"
        sql3 &= ",sum(G0F010) as tb1_G0F010"
        sql3 &= ",sum(G0F011) as tb1_G0F011"
        sql3 &= ",sum(G0F012) as tb1_G0F012"
        sql3 &= ",sum(G0F013) as tb1_G0F013"
        sql3 &= ",sum(G0F014) as tb1_G0F014"
        sql3 &= ",sum(G0F015) as tb1_G0F015"
        sql3 &= ",sum(G0F016) as tb1_G0F016"
        sql3 &= ",sum(G0F017) as tb1_G0F017"
        sql3 &= ",sum(G0F018) as tb1_G0F018"
        sql3 &= ",sum(G0F019) as tb1_G0F019"
        sql3 &= ",sum(G0F020) as tb1_G0F020"
        sql3 &= ",sum(G0F021) as tb1_G0F021"
        sql3 &= ",sum(G0F022) as tb1_G0F022"
        sql3 &= ",sum(G0F023) as tb1_G0F023"
        sql3 &= ",sum(G0F024) as tb1_G0F024"
        sql3 &= ",sum(G0F025) as tb1_G0F025"
        sql3 &= ",sum(G0F026) as tb1_G0F026"
        sql3 &= ",sum(G0F027) as tb1_G0F027"
        sql3 &= ",sum(G0F028) as tb1_G0F028"
        sql3 &= ",sum(G0F029) as tb1_G0F029"
        sql3 &= ",sum(G0F030) as tb1_G0F030"
        sql3 &= ",sum(G0F031) as tb1_G0F031"
        sql3 &= ",sum(G0F032) as tb1_G0F032"
        sql3 &= ",sum(G0F033) as tb1_G0F033"
        sql3 &= ",sum(G0F034) as tb1_G0F034"
        sql3 &= ",sum(G0F035) as tb1_G0F035"
        sql3 &= ",sum(G0F036) as tb1_G0F036"
        sql3 &= ",sum(G0F037) as tb1_G0F037"
        sql3 &= ",sum(G0F038) as tb1_G0F038"
        sql3 &= ",sum(G0F039) as tb1_G0F039"
        sql3 &= ",sum(G0F040) as tb1_G0F040"
        sql3 &= ",sum(G0F041) as tb1_G0F041"
        sql3 &= ",sum(G0F042) as tb1_G0F042"
        sql3 &= ",sum(G0F043) as tb1_G0F043"
        sql3 &= ",sum(G0F044) as tb1_G0F044"
        sql3 &= ",sum(G0F045) as tb1_G0F045"
        sql3 &= ",sum(G0F046) as tb1_G0F046"
        sql3 &= ",sum(G0F047) as tb1_G0F047"
        sql3 &= ",sum(G0F048) as tb1_G0F048"
        sql3 &= ",sum(G0F049) as tb1_G0F049"
        sql3 &= ",sum(G0F050) as tb1_G0F050"
        sql3 &= ",sum(G0F051) as tb1_G0F051"
        sql3 &= ",sum(G0F052) as tb1_G0F052"
        sql3 &= ",sum(G0F053) as tb1_G0F053"
        sql3 &= ",sum(G0F054) as tb1_G0F054"
        sql3 &= ",sum(G0F055) as tb1_G0F055"
        sql3 &= ",sum(G0F056) as tb1_G0F056"
        sql3 &= ",sum(G0F057) as tb1_G0F057"
        sql3 &= ",sum(G0F058) as tb1_G0F058"
        sql3 &= ",sum(G0F059) as tb1_G0F059"
        sql3 &= ",sum(G0F060) as tb1_G0F060"
        sql3 &= ",sum(G0F061) as tb1_G0F061"
        sql3 &= ",sum(G0F062) as tb1_G0F062"
        sql3 &= ",sum(G0F063) as tb1_G0F063"
        sql3 &= ",sum(G0F064) as tb1_G0F064"
        sql3 &= ",sum(G0F065) as tb1_G0F065"
        sql3 &= ",sum(G0F066) as tb1_G0F066"
        sql3 &= ",sum(G0F067) as tb1_G0F067"
        sql3 &= ",sum(G0F068) as tb1_G0F068"
        sql3 &= ",sum(G0F069) as tb1_G0F069"
        sql3 &= ",sum(G0F070) as tb1_G0F070"
        sql3 &= ",sum(G0F071) as tb1_G0F071"
        sql3 &= ",sum(G0F072) as tb1_G0F072"
        sql3 &= ",sum(G0F073) as tb1_G0F073"
        sql3 &= ",sum(G0F074) as tb1_G0F074"
        sql3 &= ",sum(G0F075) as tb1_G0F075"
        sql3 &= ",sum(G0F076) as tb1_G0F076"
        sql3 &= ",sum(G0F077) as tb1_G0F077"
        sql3 &= ",sum(G0F078) as tb1_G0F078"
        sql3 &= ",sum(G0F079) as tb1_G0F079"
        sql3 &= ",sum(G0F080) as tb1_G0F080"
        sql3 &= ",sum(G0F081) as tb1_G0F081"
        sql3 &= ",sum(G0F082) as tb1_G0F082"
        sql3 &= ",sum(G0F083) as tb1_G0F083"
        sql3 &= ",sum(G0F084) as tb1_G0F084"
        sql3 &= ",sum(G0F085) as tb1_G0F085"
        sql3 &= ",sum(G0F086) as tb1_G0F086"
        sql3 &= ",sum(G0F087) as tb1_G0F087"
        sql3 &= ",sum(G0F088) as tb1_G0F088"
        sql3 &= ",sum(G0F089) as tb1_G0F089"
        sql3 &= ",sum(G0F090) as tb1_G0F090"
        sql3 &= ",sum(G0F091) as tb1_G0F091"
        sql3 &= ",sum(G0F092) as tb1_G0F092"
        sql3 &= ",sum(G0F093) as tb1_G0F093"
        sql3 &= ",sum(G0F094) as tb1_G0F094"
        sql3 &= ",sum(G0F095) as tb1_G0F095"
        sql3 &= ",sum(G0F096) as tb1_G0F096"
        sql3 &= ",sum(G0F097) as tb1_G0F097"
        sql3 &= ",sum(G0F098) as tb1_G0F098"
        sql3 &= ",sum(G0F099) as tb1_G0F099"
        sql3 &= ",sum(G0F100) as tb1_G0F100"
        sql3 &= ",sum(G0F101) as tb1_G0F101"
        sql3 &= ",sum(G0F102) as tb1_G0F102"
        sql3 &= ",sum(G0F103) as tb1_G0F103"
        ' As in the insert, the list goes from G0F103 to G0F108. The UPDATE reads exactly these
        ' aliases.
        sql3 &= ",sum(G0F108) as tb1_G0F108"
        sql3 &= ",sum(G0F109) as tb1_G0F109"
        sql3 &= ",sum(G0F110) as tb1_G0F110"
        sql3 &= ",sum(G0F111) as tb1_G0F111"
        sql3 &= ",sum(G0F112) as tb1_G0F112"
        sql3 &= ",sum(G0F113) as tb1_G0F113"
        sql3 &= ",sum(G0F114) as tb1_G0F114"
        sql3 &= ",sum(G0F115) as tb1_G0F115"
        sql3 &= ",sum(G0F116) as tb1_G0F116"
        sql3 &= ",sum(G0F117) as tb1_G0F117"
        sql3 &= ",sum(G0F118) as tb1_G0F118"
        sql3 &= ",sum(G0F119) as tb1_G0F119"
        sql3 &= ",sum(G0F120) as tb1_G0F120"
        sql3 &= ",sum(G0F121) as tb1_G0F121"
        sql3 &= ",sum(G0F122) as tb1_G0F122"
        sql3 &= ",sum(G0F123) as tb1_G0F123"
        sql3 &= ",sum(G0F124) as tb1_G0F124"
        sql3 &= ",sum(G0F125) as tb1_G0F125"
        sql3 &= ",sum(G0F126) as tb1_G0F126"
        sql3 &= ",sum(G0F127) as tb1_G0F127"
        sql3 &= ",sum(G0F128) as tb1_G0F128"
        sql3 &= ",sum(G0F129) as tb1_G0F129"
        sql3 &= ",sum(G0F130) as tb1_G0F130"
        sql3 &= ",sum(G0F131) as tb1_G0F131"
        sql3 &= ",sum(G0F132) as tb1_G0F132"
        sql3 &= ",sum(G0F133) as tb1_G0F133"
        sql3 &= ",sum(G0F134) as tb1_G0F134"
        sql3 &= ",sum(G0F135) as tb1_G0F135"
        sql3 &= ",sum(G0F136) as tb1_G0F136"
        sql3 &= ",sum(G0F137) as tb1_G0F137"
        sql3 &= ",sum(G0F138) as tb1_G0F138"
        sql3 &= ",sum(G0F139) as tb1_G0F139"
        sql3 &= ",sum(G0F140) as tb1_G0F140"
        sql3 &= ",sum(G0F141) as tb1_G0F141"
        sql3 &= ",sum(G0F142) as tb1_G0F142"
        sql3 &= ",sum(G0F143) as tb1_G0F143"
        sql3 &= ",sum(G0F144) as tb1_G0F144"
        sql3 &= ",sum(G0F145) as tb1_G0F145"
        sql3 &= ",sum(G0F146) as tb1_G0F146"
        sql3 &= ",sum(G0F147) as tb1_G0F147"
        sql3 &= ",sum(G0F148) as tb1_G0F148"
        sql3 &= ",sum(G0F149) as tb1_G0F149"
        sql3 &= ",sum(G0F150) as tb1_G0F150"
        sql3 &= ",sum(G0F151) as tb1_G0F151"
        sql3 &= ",sum(G0F152) as tb1_G0F152"
        sql3 &= ",sum(G0F153) as tb1_G0F153"
        sql3 &= ",sum(G0F154) as tb1_G0F154"
        sql3 &= ",sum(G0F155) as tb1_G0F155"
        sql3 &= ",sum(G0F156) as tb1_G0F156"
        sql3 &= ",sum(G0F157) as tb1_G0F157"
        sql3 &= ",sum(G0F158) as tb1_G0F158"
        sql3 &= ",sum(G0F159) as tb1_G0F159"
        sql3 &= ",sum(G0F160) as tb1_G0F160"
        sql3 &= ",sum(G0F161) as tb1_G0F161"
        sql3 &= ",sum(G0F162) as tb1_G0F162"
        sql3 &= ",sum(G0F163) as tb1_G0F163"
        sql3 &= ",sum(G0F164) as tb1_G0F164"
        sql3 &= ",sum(G0F165) as tb1_G0F165"
        sql3 &= ",sum(G0F166) as tb1_G0F166"
        sql3 &= ",sum(G0F167) as tb1_G0F167"
        sql3 &= ",sum(G0F168) as tb1_G0F168"
        sql3 &= ",sum(G0F169) as tb1_G0F169"
        sql3 &= ",sum(G0F170) as tb1_G0F170"
        sql3 &= ",sum(G0F171) as tb1_G0F171"
        sql3 &= ",sum(G0F172) as tb1_G0F172"
        sql3 &= ",sum(G0F173) as tb1_G0F173"
        sql3 &= ",sum(G0F174) as tb1_G0F174"
        sql3 &= ",sum(G0F175) as tb1_G0F175"
        sql3 &= ",sum(G0F176) as tb1_G0F176"
        sql3 &= ",sum(G0F177) as tb1_G0F177"
        sql3 &= ",sum(G0F178) as tb1_G0F178"
        sql3 &= ",sum(G0F179) as tb1_G0F179"
        sql3 &= ",sum(G0F180) as tb1_G0F180"
        sql3 &= ",sum(G0F181) as tb1_G0F181"
        sql3 &= ",sum(G0F182) as tb1_G0F182"
        sql3 &= ",sum(G0F183) as tb1_G0F183"
        sql3 &= ",sum(G0F184) as tb1_G0F184"
        sql3 &= ",sum(G0F185) as tb1_G0F185"
        sql3 &= ",sum(G0F186) as tb1_G0F186"
        sql3 &= ",sum(G0F187) as tb1_G0F187"
        sql3 &= ",sum(G0F188) as tb1_G0F188"
        sql3 &= ",sum(G0F189) as tb1_G0F189"
        sql3 &= ",sum(G0F190) as tb1_G0F190"
        sql3 &= ",sum(G0F191) as tb1_G0F191"
        sql3 &= ",sum(G0F192) as tb1_G0F192"
        sql3 &= ",sum(G0F193) as tb1_G0F193"
        sql3 &= ",sum(G0F194) as tb1_G0F194"
        sql3 &= ",sum(G0F195) as tb1_G0F195"
        sql3 &= ",sum(G0F196) as tb1_G0F196"
        sql3 &= ",sum(G0F197) as tb1_G0F197"
        sql3 &= ",sum(G0F198) as tb1_G0F198"
        sql3 &= ",sum(G0F199) as tb1_G0F199"
        sql3 &= ",sum(G0F200) as tb1_G0F200"
        sql3 &= ",sum(G0F201) as tb1_G0F201"
        sql3 &= ",sum(G0F202) as tb1_G0F202"
        sql3 &= ",sum(G0F203) as tb1_G0F203"
        sql3 &= ",sum(G0F204) as tb1_G0F204"
        sql3 &= ",sum(G0F205) as tb1_G0F205"
        sql3 &= ",sum(G0F206) as tb1_G0F206"
        sql3 &= ",sum(G0F207) as tb1_G0F207"
        sql3 &= ",sum(G0F208) as tb1_G0F208"
        sql3 &= ",sum(G0F209) as tb1_G0F209"
        ' G0F210 is skipped here as in the insert list, keeping all three lists the same length.
        sql3 &= ",sum(G0F211) as tb1_G0F211"
        sql3 &= ",sum(G0F212) as tb1_G0F212"
        sql3 &= ",sum(G0F213) as tb1_G0F213"
        sql3 &= ",sum(G0F214) as tb1_G0F214"
        sql3 &= ",sum(G0F215) as tb1_G0F215"
        sql3 &= ",sum(G0F216) as tb1_G0F216"

        ' The first nine five-digit columns are summed the same way as the three-digit ones.
        sql3 &= ",sum(G0F37801) as tb1_G0F37801"
        sql3 &= ",sum(G0F37802) as tb1_G0F37802"
        sql3 &= ",sum(G0F37803) as tb1_G0F37803"
        sql3 &= ",sum(G0F38101) as tb1_G0F38101"
        sql3 &= ",sum(G0F38102) as tb1_G0F38102"
        sql3 &= ",sum(G0F38103) as tb1_G0F38103"
        sql3 &= ",sum(G0F38401) as tb1_G0F38401"
        sql3 &= ",sum(G0F38402) as tb1_G0F38402"
        sql3 &= ",sum(G0F38403) as tb1_G0F38403"

        ' The six plain columns G0F387 to G0F392, kept in the same position as in the insert.
        sql3 &= ",sum(G0F387) as tb1_G0F387"
        sql3 &= ",sum(G0F388) as tb1_G0F388"
        sql3 &= ",sum(G0F389) as tb1_G0F389"
        sql3 &= ",sum(G0F390) as tb1_G0F390"
        sql3 &= ",sum(G0F391) as tb1_G0F391"
        sql3 &= ",sum(G0F392) as tb1_G0F392"

        ' The last nine five-digit columns. After them the select list ends and the FROM clause
        ' follows.
        sql3 &= ",sum(G0F39301) as tb1_G0F39301"
        sql3 &= ",sum(G0F39302) as tb1_G0F39302"
        sql3 &= ",sum(G0F39303) as tb1_G0F39303"
        sql3 &= ",sum(G0F39601) as tb1_G0F39601"
        sql3 &= ",sum(G0F39602) as tb1_G0F39602"
        sql3 &= ",sum(G0F39603) as tb1_G0F39603"
        sql3 &= ",sum(G0F39901) as tb1_G0F39901"
        sql3 &= ",sum(G0F39902) as tb1_G0F39902"
        sql3 &= ",sum(G0F39903) as tb1_G0F39903"


        ' The FROM clause uses the same tb1 alias that selWrk2 and its subquery refer to. Without
        ' this alias, tb1.tcd and tb1.hcd would not resolve.
        sql3 &= " from GETUF0 as tb1"
        sql3 &= selWrk2


        ' The existence check and the insert must finish before the summing query and the update
        ' run. Otherwise, on a first run the UPDATE would match no row and no totals would be
        ' stored.
        Try
            ' The result of this call is used as an OdbcDataReader whose only job is to report
            ' whether any row matched sql1.
            objOdbcDataReader = db.ExecuteSql2(sql1)

            ' A row is inserted only when the key has no existing row. On later runs the current
            ' row is kept and only its g0f columns are overwritten by the update.
            If objOdbcDataReader.HasRows = False Then
                db.ExecuteSql(sql2)
            End If
            ' The first reader is disposed before the variable is pointed at the result of the
            ' summing query.
            objOdbcDataReader.Dispose()

            ' Runs the grouped SUM. Because of the grouping, there is either one result row or
            ' none.
            objOdbcDataReader = db.ExecuteSql2(sql3)
            ' With no result row (no rows in the hcd range, or none passing the g_add test), no
            ' update runs. The target row then keeps its zeros from the insert, or its totals from
            ' an earlier run.
            If objOdbcDataReader.HasRows = True Then
                ' One Read() is enough because the grouping returns at most one row.
                objOdbcDataReader.Read()

                Dim sql4 As String
                ' Sets each G0F column of the target row to its sum. Each value is pasted into the
                ' SQL as text taken from the reader field with the matching tb1_ alias.
                sql4 = "update GETUF0 set "
                ' Each assignment turns the reader value into text with VB string concatenation.
                ' The sum must produce text that the database accepts as a number for the
                ' statement to run.
                sql4 &= " G0F001 = " & objOdbcDataReader("tb1_G0F001")
                sql4 &= ",G0F002 = " & objOdbcDataReader("tb1_G0F002")
                sql4 &= ",G0F003 = " & objOdbcDataReader("tb1_G0F003")
                sql4 &= ",G0F004 = " & objOdbcDataReader("tb1_G0F004")
                sql4 &= ",G0F005 = " & objOdbcDataReader("tb1_G0F005")
                sql4 &= ",G0F006 = " & objOdbcDataReader("tb1_G0F006")
                sql4 &= ",G0F007 = " & objOdbcDataReader("tb1_G0F007")
                sql4 &= ",G0F008 = " & objOdbcDataReader("tb1_G0F008")
                sql4 &= ",G0F009 = " & objOdbcDataReader("tb1_G0F009")
                sql4 &= ",G0F010 = " & objOdbcDataReader("tb1_G0F010")
                sql4 &= ",G0F011 = " & objOdbcDataReader("tb1_G0F011")
                sql4 &= ",G0F012 = " & objOdbcDataReader("tb1_G0F012")
                sql4 &= ",G0F013 = " & objOdbcDataReader("tb1_G0F013")
                sql4 &= ",G0F014 = " & objOdbcDataReader("tb1_G0F014")
                sql4 &= ",G0F015 = " & objOdbcDataReader("tb1_G0F015")
                sql4 &= ",G0F016 = " & objOdbcDataReader("tb1_G0F016")
                sql4 &= ",G0F017 = " & objOdbcDataReader("tb1_G0F017")
                sql4 &= ",G0F018 = " & objOdbcDataReader("tb1_G0F018")
                sql4 &= ",G0F019 = " & objOdbcDataReader("tb1_G0F019")
                sql4 &= ",G0F020 = " & objOdbcDataReader("tb1_G0F020")
                sql4 &= ",G0F021 = " & objOdbcDataReader("tb1_G0F021")
                sql4 &= ",G0F022 = " & objOdbcDataReader("tb1_G0F022")
                sql4 &= ",G0F023 = " & objOdbcDataReader("tb1_G0F023")
                sql4 &= ",G0F024 = " & objOdbcDataReader("tb1_G0F024")
                sql4 &= ",G0F025 = " & objOdbcDataReader("tb1_G0F025")
                sql4 &= ",G0F026 = " & objOdbcDataReader("tb1_G0F026")
                sql4 &= ",G0F027 = " & objOdbcDataReader("tb1_G0F027")
                sql4 &= ",G0F028 = " & objOdbcDataReader("tb1_G0F028")
                sql4 &= ",G0F029 = " & objOdbcDataReader("tb1_G0F029")
                sql4 &= ",G0F030 = " & objOdbcDataReader("tb1_G0F030")
                sql4 &= ",G0F031 = " & objOdbcDataReader("tb1_G0F031")
                sql4 &= ",G0F032 = " & objOdbcDataReader("tb1_G0F032")
                sql4 &= ",G0F033 = " & objOdbcDataReader("tb1_G0F033")
                sql4 &= ",G0F034 = " & objOdbcDataReader("tb1_G0F034")
                sql4 &= ",G0F035 = " & objOdbcDataReader("tb1_G0F035")
                sql4 &= ",G0F036 = " & objOdbcDataReader("tb1_G0F036")
                sql4 &= ",G0F037 = " & objOdbcDataReader("tb1_G0F037")
                sql4 &= ",G0F038 = " & objOdbcDataReader("tb1_G0F038")
                sql4 &= ",G0F039 = " & objOdbcDataReader("tb1_G0F039")
                sql4 &= ",G0F040 = " & objOdbcDataReader("tb1_G0F040")
                sql4 &= ",G0F041 = " & objOdbcDataReader("tb1_G0F041")
                sql4 &= ",G0F042 = " & objOdbcDataReader("tb1_G0F042")
                sql4 &= ",G0F043 = " & objOdbcDataReader("tb1_G0F043")
                sql4 &= ",G0F044 = " & objOdbcDataReader("tb1_G0F044")
                sql4 &= ",G0F045 = " & objOdbcDataReader("tb1_G0F045")
                sql4 &= ",G0F046 = " & objOdbcDataReader("tb1_G0F046")
                sql4 &= ",G0F047 = " & objOdbcDataReader("tb1_G0F047")
                sql4 &= ",G0F048 = " & objOdbcDataReader("tb1_G0F048")
                sql4 &= ",G0F049 = " & objOdbcDataReader("tb1_G0F049")
                sql4 &= ",G0F050 = " & objOdbcDataReader("tb1_G0F050")
                sql4 &= ",G0F051 = " & objOdbcDataReader("tb1_G0F051")
                sql4 &= ",G0F052 = " & objOdbcDataReader("tb1_G0F052")
                sql4 &= ",G0F053 = " & objOdbcDataReader("tb1_G0F053")
                sql4 &= ",G0F054 = " & objOdbcDataReader("tb1_G0F054")
                sql4 &= ",G0F055 = " & objOdbcDataReader("tb1_G0F055")
                sql4 &= ",G0F056 = " & objOdbcDataReader("tb1_G0F056")
                sql4 &= ",G0F057 = " & objOdbcDataReader("tb1_G0F057")
                sql4 &= ",G0F058 = " & objOdbcDataReader("tb1_G0F058")
                sql4 &= ",G0F059 = " & objOdbcDataReader("tb1_G0F059")
                sql4 &= ",G0F060 = " & objOdbcDataReader("tb1_G0F060")

                sql4 &= ",G0F061 = " & objOdbcDataReader("tb1_G0F061")
                sql4 &= ",G0F062 = " & objOdbcDataReader("tb1_G0F062")
                sql4 &= ",G0F063 = " & objOdbcDataReader("tb1_G0F063")
                sql4 &= ",G0F064 = " & objOdbcDataReader("tb1_G0F064")
                sql4 &= ",G0F065 = " & objOdbcDataReader("tb1_G0F065")
                sql4 &= ",G0F066 = " & objOdbcDataReader("tb1_G0F066")
                sql4 &= ",G0F067 = " & objOdbcDataReader("tb1_G0F067")
                sql4 &= ",G0F068 = " & objOdbcDataReader("tb1_G0F068")
                sql4 &= ",G0F069 = " & objOdbcDataReader("tb1_G0F069")
                sql4 &= ",G0F070 = " & objOdbcDataReader("tb1_G0F070")
                sql4 &= ",G0F071 = " & objOdbcDataReader("tb1_G0F071")
                sql4 &= ",G0F072 = " & objOdbcDataReader("tb1_G0F072")
                sql4 &= ",G0F073 = " & objOdbcDataReader("tb1_G0F073")
                sql4 &= ",G0F074 = " & objOdbcDataReader("tb1_G0F074")
                sql4 &= ",G0F075 = " & objOdbcDataReader("tb1_G0F075")
                sql4 &= ",G0F076 = " & objOdbcDataReader("tb1_G0F076")
                sql4 &= ",G0F077 = " & objOdbcDataReader("tb1_G0F077")
                sql4 &= ",G0F078 = " & objOdbcDataReader("tb1_G0F078")
                sql4 &= ",G0F079 = " & objOdbcDataReader("tb1_G0F079")
                sql4 &= ",G0F080 = " & objOdbcDataReader("tb1_G0F080")
                sql4 &= ",G0F081 = " & objOdbcDataReader("tb1_G0F081")
                sql4 &= ",G0F082 = " & objOdbcDataReader("tb1_G0F082")
                sql4 &= ",G0F083 = " & objOdbcDataReader("tb1_G0F083")
                sql4 &= ",G0F084 = " & objOdbcDataReader("tb1_G0F084")
                sql4 &= ",G0F085 = " & objOdbcDataReader("tb1_G0F085")
                sql4 &= ",G0F086 = " & objOdbcDataReader("tb1_G0F086")
                sql4 &= ",G0F087 = " & objOdbcDataReader("tb1_G0F087")
                sql4 &= ",G0F088 = " & objOdbcDataReader("tb1_G0F088")
                sql4 &= ",G0F089 = " & objOdbcDataReader("tb1_G0F089")
                sql4 &= ",G0F090 = " & objOdbcDataReader("tb1_G0F090")
                sql4 &= ",G0F091 = " & objOdbcDataReader("tb1_G0F091")
                sql4 &= ",G0F092 = " & objOdbcDataReader("tb1_G0F092")
                sql4 &= ",G0F093 = " & objOdbcDataReader("tb1_G0F093")
                sql4 &= ",G0F094 = " & objOdbcDataReader("tb1_G0F094")
                sql4 &= ",G0F095 = " & objOdbcDataReader("tb1_G0F095")
                sql4 &= ",G0F096 = " & objOdbcDataReader("tb1_G0F096")
                sql4 &= ",G0F097 = " & objOdbcDataReader("tb1_G0F097")
                sql4 &= ",G0F098 = " & objOdbcDataReader("tb1_G0F098")
                sql4 &= ",G0F099 = " & objOdbcDataReader("tb1_G0F099")
                sql4 &= ",G0F100 = " & objOdbcDataReader("tb1_G0F100")
                sql4 &= ",G0F101 = " & objOdbcDataReader("tb1_G0F101")
                sql4 &= ",G0F102 = " & objOdbcDataReader("tb1_G0F102")
                sql4 &= ",G0F103 = " & objOdbcDataReader("tb1_G0F103")
                ' The G0F104 to G0F107 gap is repeated here, matching the SUM aliases. Reading an
                ' alias that the select does not produce would fail when that line runs.
                sql4 &= ",G0F108 = " & objOdbcDataReader("tb1_G0F108")
                sql4 &= ",G0F109 = " & objOdbcDataReader("tb1_G0F109")
                sql4 &= ",G0F110 = " & objOdbcDataReader("tb1_G0F110")
                sql4 &= ",G0F111 = " & objOdbcDataReader("tb1_G0F111")
                sql4 &= ",G0F112 = " & objOdbcDataReader("tb1_G0F112")
                sql4 &= ",G0F113 = " & objOdbcDataReader("tb1_G0F113")
                sql4 &= ",G0F114 = " & objOdbcDataReader("tb1_G0F114")
                sql4 &= ",G0F115 = " & objOdbcDataReader("tb1_G0F115")
                sql4 &= ",G0F116 = " & objOdbcDataReader("tb1_G0F116")
                sql4 &= ",G0F117 = " & objOdbcDataReader("tb1_G0F117")
                sql4 &= ",G0F118 = " & objOdbcDataReader("tb1_G0F118")
                sql4 &= ",G0F119 = " & objOdbcDataReader("tb1_G0F119")
                sql4 &= ",G0F120 = " & objOdbcDataReader("tb1_G0F120")
                sql4 &= ",G0F121 = " & objOdbcDataReader("tb1_G0F121")
                sql4 &= ",G0F122 = " & objOdbcDataReader("tb1_G0F122")
                sql4 &= ",G0F123 = " & objOdbcDataReader("tb1_G0F123")
                sql4 &= ",G0F124 = " & objOdbcDataReader("tb1_G0F124")
                sql4 &= ",G0F125 = " & objOdbcDataReader("tb1_G0F125")
                sql4 &= ",G0F126 = " & objOdbcDataReader("tb1_G0F126")
                sql4 &= ",G0F127 = " & objOdbcDataReader("tb1_G0F127")
                sql4 &= ",G0F128 = " & objOdbcDataReader("tb1_G0F128")
                sql4 &= ",G0F129 = " & objOdbcDataReader("tb1_G0F129")
                sql4 &= ",G0F130 = " & objOdbcDataReader("tb1_G0F130")
                sql4 &= ",G0F131 = " & objOdbcDataReader("tb1_G0F131")
                sql4 &= ",G0F132 = " & objOdbcDataReader("tb1_G0F132")
                sql4 &= ",G0F133 = " & objOdbcDataReader("tb1_G0F133")
                sql4 &= ",G0F134 = " & objOdbcDataReader("tb1_G0F134")
                sql4 &= ",G0F135 = " & objOdbcDataReader("tb1_G0F135")
                sql4 &= ",G0F136 = " & objOdbcDataReader("tb1_G0F136")
                sql4 &= ",G0F137 = " & objOdbcDataReader("tb1_G0F137")
                sql4 &= ",G0F138 = " & objOdbcDataReader("tb1_G0F138")
                sql4 &= ",G0F139 = " & objOdbcDataReader("tb1_G0F139")
                sql4 &= ",G0F140 = " & objOdbcDataReader("tb1_G0F140")
                sql4 &= ",G0F141 = " & objOdbcDataReader("tb1_G0F141")
                sql4 &= ",G0F142 = " & objOdbcDataReader("tb1_G0F142")
                sql4 &= ",G0F143 = " & objOdbcDataReader("tb1_G0F143")
                sql4 &= ",G0F144 = " & objOdbcDataReader("tb1_G0F144")
                sql4 &= ",G0F145 = " & objOdbcDataReader("tb1_G0F145")
                sql4 &= ",G0F146 = " & objOdbcDataReader("tb1_G0F146")
                sql4 &= ",G0F147 = " & objOdbcDataReader("tb1_G0F147")
                sql4 &= ",G0F148 = " & objOdbcDataReader("tb1_G0F148")
                sql4 &= ",G0F149 = " & objOdbcDataReader("tb1_G0F149")
                sql4 &= ",G0F150 = " & objOdbcDataReader("tb1_G0F150")
                sql4 &= ",G0F151 = " & objOdbcDataReader("tb1_G0F151")
                sql4 &= ",G0F152 = " & objOdbcDataReader("tb1_G0F152")
                sql4 &= ",G0F153 = " & objOdbcDataReader("tb1_G0F153")
                sql4 &= ",G0F154 = " & objOdbcDataReader("tb1_G0F154")
                sql4 &= ",G0F155 = " & objOdbcDataReader("tb1_G0F155")
                sql4 &= ",G0F156 = " & objOdbcDataReader("tb1_G0F156")
                sql4 &= ",G0F157 = " & objOdbcDataReader("tb1_G0F157")
                sql4 &= ",G0F158 = " & objOdbcDataReader("tb1_G0F158")
                sql4 &= ",G0F159 = " & objOdbcDataReader("tb1_G0F159")
                sql4 &= ",G0F160 = " & objOdbcDataReader("tb1_G0F160")
                sql4 &= ",G0F161 = " & objOdbcDataReader("tb1_G0F161")
                sql4 &= ",G0F162 = " & objOdbcDataReader("tb1_G0F162")
                sql4 &= ",G0F163 = " & objOdbcDataReader("tb1_G0F163")
                sql4 &= ",G0F164 = " & objOdbcDataReader("tb1_G0F164")
                sql4 &= ",G0F165 = " & objOdbcDataReader("tb1_G0F165")
                sql4 &= ",G0F166 = " & objOdbcDataReader("tb1_G0F166")
                sql4 &= ",G0F167 = " & objOdbcDataReader("tb1_G0F167")
                sql4 &= ",G0F168 = " & objOdbcDataReader("tb1_G0F168")
                sql4 &= ",G0F169 = " & objOdbcDataReader("tb1_G0F169")
                sql4 &= ",G0F170 = " & objOdbcDataReader("tb1_G0F170")
                sql4 &= ",G0F171 = " & objOdbcDataReader("tb1_G0F171")

                sql4 &= ",G0F172 = " & objOdbcDataReader("tb1_G0F172")
                sql4 &= ",G0F173 = " & objOdbcDataReader("tb1_G0F173")
                sql4 &= ",G0F174 = " & objOdbcDataReader("tb1_G0F174")
                sql4 &= ",G0F175 = " & objOdbcDataReader("tb1_G0F175")
                sql4 &= ",G0F176 = " & objOdbcDataReader("tb1_G0F176")
                sql4 &= ",G0F177 = " & objOdbcDataReader("tb1_G0F177")
                sql4 &= ",G0F178 = " & objOdbcDataReader("tb1_G0F178")
                sql4 &= ",G0F179 = " & objOdbcDataReader("tb1_G0F179")
                sql4 &= ",G0F180 = " & objOdbcDataReader("tb1_G0F180")
                sql4 &= ",G0F181 = " & objOdbcDataReader("tb1_G0F181")
                sql4 &= ",G0F182 = " & objOdbcDataReader("tb1_G0F182")
                sql4 &= ",G0F183 = " & objOdbcDataReader("tb1_G0F183")
                sql4 &= ",G0F184 = " & objOdbcDataReader("tb1_G0F184")
                sql4 &= ",G0F185 = " & objOdbcDataReader("tb1_G0F185")
                sql4 &= ",G0F186 = " & objOdbcDataReader("tb1_G0F186")
                sql4 &= ",G0F187 = " & objOdbcDataReader("tb1_G0F187")
                sql4 &= ",G0F188 = " & objOdbcDataReader("tb1_G0F188")
                sql4 &= ",G0F189 = " & objOdbcDataReader("tb1_G0F189")
                sql4 &= ",G0F190 = " & objOdbcDataReader("tb1_G0F190")
                sql4 &= ",G0F191 = " & objOdbcDataReader("tb1_G0F191")
                sql4 &= ",G0F192 = " & objOdbcDataReader("tb1_G0F192")
                sql4 &= ",G0F193 = " & objOdbcDataReader("tb1_G0F193")
                sql4 &= ",G0F194 = " & objOdbcDataReader("tb1_G0F194")
                sql4 &= ",G0F195 = " & objOdbcDataReader("tb1_G0F195")
                sql4 &= ",G0F196 = " & objOdbcDataReader("tb1_G0F196")
                sql4 &= ",G0F197 = " & objOdbcDataReader("tb1_G0F197")
                sql4 &= ",G0F198 = " & objOdbcDataReader("tb1_G0F198")
                sql4 &= ",G0F199 = " & objOdbcDataReader("tb1_G0F199")
                sql4 &= ",G0F200 = " & objOdbcDataReader("tb1_G0F200")
                sql4 &= ",G0F201 = " & objOdbcDataReader("tb1_G0F201")
                sql4 &= ",G0F202 = " & objOdbcDataReader("tb1_G0F202")
                sql4 &= ",G0F203 = " & objOdbcDataReader("tb1_G0F203")
                sql4 &= ",G0F204 = " & objOdbcDataReader("tb1_G0F204")
                sql4 &= ",G0F205 = " & objOdbcDataReader("tb1_G0F205")
                sql4 &= ",G0F206 = " & objOdbcDataReader("tb1_G0F206")
                sql4 &= ",G0F207 = " & objOdbcDataReader("tb1_G0F207")
                sql4 &= ",G0F208 = " & objOdbcDataReader("tb1_G0F208")
                sql4 &= ",G0F209 = " & objOdbcDataReader("tb1_G0F209")
                sql4 &= ",G0F211 = " & objOdbcDataReader("tb1_G0F211")
                sql4 &= ",G0F212 = " & objOdbcDataReader("tb1_G0F212")
                sql4 &= ",G0F213 = " & objOdbcDataReader("tb1_G0F213")
                sql4 &= ",G0F214 = " & objOdbcDataReader("tb1_G0F214")
                sql4 &= ",G0F215 = " & objOdbcDataReader("tb1_G0F215")
                sql4 &= ",G0F216 = " & objOdbcDataReader("tb1_G0F216")
                ' The five-digit columns are copied in the same order as they are summed, each
                ' read by its tb1_ alias.
                sql4 &= ",G0F37801 = " & objOdbcDataReader("tb1_G0F37801")
                sql4 &= ",G0F37802 = " & objOdbcDataReader("tb1_G0F37802")
                sql4 &= ",G0F37803 = " & objOdbcDataReader("tb1_G0F37803")
                sql4 &= ",G0F38101 = " & objOdbcDataReader("tb1_G0F38101")
                sql4 &= ",G0F38102 = " & objOdbcDataReader("tb1_G0F38102")
                sql4 &= ",G0F38103 = " & objOdbcDataReader("tb1_G0F38103")
                sql4 &= ",G0F38401 = " & objOdbcDataReader("tb1_G0F38401")
                sql4 &= ",G0F38402 = " & objOdbcDataReader("tb1_G0F38402")
                sql4 &= ",G0F38403 = " & objOdbcDataReader("tb1_G0F38403")

                ' The plain G0F387 to G0F392 columns are copied back here, between the two
                ' five-digit groups.
                sql4 &= ",G0F387 = " & objOdbcDataReader("tb1_G0F387")
                sql4 &= ",G0F388 = " & objOdbcDataReader("tb1_G0F388")
                sql4 &= ",G0F389 = " & objOdbcDataReader("tb1_G0F389")
                sql4 &= ",G0F390 = " & objOdbcDataReader("tb1_G0F390")
                sql4 &= ",G0F391 = " & objOdbcDataReader("tb1_G0F391")
                sql4 &= ",G0F392 = " & objOdbcDataReader("tb1_G0F392")

                ' The last nine assignments. After them comes the WHERE clause that picks the
                ' target row.
                sql4 &= ",G0F39301 = " & objOdbcDataReader("tb1_G0F39301")
                sql4 &= ",G0F39302 = " & objOdbcDataReader("tb1_G0F39302")
                sql4 &= ",G0F39303 = " & objOdbcDataReader("tb1_G0F39303")
                sql4 &= ",G0F39601 = " & objOdbcDataReader("tb1_G0F39601")
                sql4 &= ",G0F39602 = " & objOdbcDataReader("tb1_G0F39602")
                sql4 &= ",G0F39603 = " & objOdbcDataReader("tb1_G0F39603")
                sql4 &= ",G0F39901 = " & objOdbcDataReader("tb1_G0F39901")
                sql4 &= ",G0F39902 = " & objOdbcDataReader("tb1_G0F39902")
                sql4 &= ",G0F39903 = " & objOdbcDataReader("tb1_G0F39903")

                ' Reuses selWrk with its tb1. prefixes removed, because this UPDATE names GETUF0
                ' without an alias. The result targets only the row whose hcd equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                ' not the summed range. div is still not part of the match.
                sql4 &= selWrk.Replace("tb1.", "")
                ' If more than one row shares nendo, tuki, tcd and hcd (for example, rows with
                ' different div), this statement sets all of them to the same sums.
                db.ExecuteSql(sql4)
            End If

            ' Reached only after the update has run or been skipped for lack of a sum row. It
            ' marks success for the caller.
            GF0集0 = True
        Catch ex As Exception
            ' Wraps the original error as the inner exception and uses the function name as the
            ' message, so callers can tell which summing step failed.
            Throw New Exception("GF0集0", ex)
        Finally
            ' The reader is disposed whether the Try block finished or threw. If nothing was
            ' assigned yet, the Nothing check prevents a call on an empty variable.
            If objOdbcDataReader IsNot Nothing Then
                objOdbcDataReader.Dispose()
            End If

        End Try
    End Function

End Class
