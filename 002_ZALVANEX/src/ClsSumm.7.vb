' Rebuilds one total row in GETUC0 by adding up the per-hcd rows of the same month and prefecture
' code. GC0集0 reads its key from the class-level values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv, so the caller must set them first, and the method writes gchkkey as a
' side effect. It runs three steps in order: make sure the target row exists, inserting a
' zero-filled row if it does not; sum every G0C column over a range of hcd values that
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects, keeping only pairs whose 報告マスタ row has g_add = 1; then overwrite the
' target row with those sums. All SQL goes through the shared db object as plain text with the
' values written straight into it, and any failure is rethrown wrapped.
Imports System.Data.Odbc
Imports System.Web
Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True when all steps finish and throws on any failure, so it never returns False to a
    ''' caller. Running it again for the same key is repeatable: the insert is skipped once the row
    ''' exists, and the update replaces the old totals instead of adding to them.
    ''' </summary>
    Public Function GC0集0() As Boolean
        ' Holds the existence-check reader first and the sum reader second. The Finally block
        ' disposes whichever one it refers to last.
        Dim dr As OdbcDataReader = Nothing
        ' Becomes True only after the update step, at the end of the Try block. Because the Catch
        ' always rethrows, False never reaches a caller.
        Dim rtn As Boolean = False

        ' Builds the check key from fixed-width parts in this order: year, year+month, prefecture
        ' code padded to 2 digits, hcd padded to 3, div padded to 2. For example, tcd 13, hcd 0
        ' and div 1 add "13", "000" and "01" after the 4-character year and 6-character month,
        ' giving 17 characters. Padding only sets a minimum width, so a tcd of 100 would make the
        ' key one character longer. The key is stored only by the insert below.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Selects exactly the target row by nendo, tuki, tcd and hcd. Here the values are written
        ' in with their default string conversion, not the "yyyy" and "yyyyMM" formats used in
        ' gchkkey, so the stored nendo and tuki must compare equal to that default text for the
        ' row to be found. The div column takes no part in this match.
        Dim WHERE As String = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "'" _
                            & " and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "'" _
                            & " and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        WHERE += " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        ' SQL holds the existence check, SQL_HEAD first a SELECT prefix and then the insert
        ' statement, and SQL_WHERE the filter for the sum query. All three are built in full
        ' before anything runs.
        Dim SQL As String
        Dim SQL_HEAD As String
        Dim SQL_WHERE As String
        ' Wraps the caught exception with the method's name, so the caller can tell which step of
        ' the summary failed.
        Dim sqle As System.Exception = Nothing

        '既に登録されているか判断
        SQL_HEAD = "select tcd from GETUC0 as tb1"
        ' The existence check. It is run first inside the Try block, and only whether it returns a
        ' row matters, not the tcd value it returns.
        SQL = SQL_HEAD & WHERE

        '無ければ
        Dim sqli As String
        ' SQL_HEAD is reused here for the insert, after its earlier value has already been copied
        ' into SQL. The column list and the VALUES list further down are matched by position, so
        ' adding or removing a column means editing both at the same position.
        SQL_HEAD = "insert into GETUC0 ("
        SQL_HEAD += " nendo"
        SQL_HEAD += ",tuki"
        SQL_HEAD += ",tcd"
        SQL_HEAD += ",hcd"
        SQL_HEAD += ",div"
        ' chkkey is written only when the row is created. The update later in this method never
        ' changes it, and never changes div either.
        SQL_HEAD += ",chkkey"
        ' The g0c numbering skips some numbers (065, 067, 070, 072, 178 to 180 and 187 to 347).
        ' The same gapped set of 203 columns appears in this insert, in the sum query and in the
        ' update, so all three lists must change together.
        SQL_HEAD += ",g0c001"
        SQL_HEAD += ",g0c002"
        SQL_HEAD += ",g0c003"
        SQL_HEAD += ",g0c004"
        SQL_HEAD += ",g0c005"
        SQL_HEAD += ",g0c006"
        SQL_HEAD += ",g0c007"
        SQL_HEAD += ",g0c008"
        SQL_HEAD += ",g0c009"
        SQL_HEAD += ",g0c010"
        SQL_HEAD += ",g0c011"
        SQL_HEAD += ",g0c012"
        SQL_HEAD += ",g0c013"
        SQL_HEAD += ",g0c014"
        SQL_HEAD += ",g0c015"
        SQL_HEAD += ",g0c016"
        SQL_HEAD += ",g0c017"
        SQL_HEAD += ",g0c018"
        SQL_HEAD += ",g0c019"
        SQL_HEAD += ",g0c020"
        SQL_HEAD += ",g0c021"
        SQL_HEAD += ",g0c022"
        SQL_HEAD += ",g0c023"
        SQL_HEAD += ",g0c024"
        SQL_HEAD += ",g0c025"
        SQL_HEAD += ",g0c026"
        SQL_HEAD += ",g0c027"
        SQL_HEAD += ",g0c028"
        SQL_HEAD += ",g0c029"
        SQL_HEAD += ",g0c030"
        SQL_HEAD += ",g0c031"
        SQL_HEAD += ",g0c032"
        SQL_HEAD += ",g0c033"
        SQL_HEAD += ",g0c034"
        SQL_HEAD += ",g0c035"
        SQL_HEAD += ",g0c036"
        SQL_HEAD += ",g0c037"
        SQL_HEAD += ",g0c038"
        SQL_HEAD += ",g0c039"
        SQL_HEAD += ",g0c040"
        SQL_HEAD += ",g0c041"
        SQL_HEAD += ",g0c042"
        SQL_HEAD += ",g0c043"
        SQL_HEAD += ",g0c044"
        SQL_HEAD += ",g0c045"
        SQL_HEAD += ",g0c046"
        SQL_HEAD += ",g0c047"
        SQL_HEAD += ",g0c048"
        SQL_HEAD += ",g0c049"
        SQL_HEAD += ",g0c050"
        SQL_HEAD += ",g0c051"
        SQL_HEAD += ",g0c052"
        SQL_HEAD += ",g0c053"
        SQL_HEAD += ",g0c054"
        SQL_HEAD += ",g0c055"
        SQL_HEAD += ",g0c056"
        SQL_HEAD += ",g0c057"
        SQL_HEAD += ",g0c058"
        SQL_HEAD += ",g0c059"
        SQL_HEAD += ",g0c060"
        SQL_HEAD += ",g0c061"
        SQL_HEAD += ",g0c062"
        SQL_HEAD += ",g0c063"
        SQL_HEAD += ",g0c064"
        SQL_HEAD += ",g0c066"
        SQL_HEAD += ",g0c068"
        SQL_HEAD += ",g0c069"
        SQL_HEAD += ",g0c071"
        SQL_HEAD += ",g0c073"
        SQL_HEAD += ",g0c074"
        SQL_HEAD += ",g0c075"
        SQL_HEAD += ",g0c076"
        SQL_HEAD += ",g0c077"
        SQL_HEAD += ",g0c078"
        SQL_HEAD += ",g0c079"
        SQL_HEAD += ",g0c080"
        SQL_HEAD += ",g0c081"
        SQL_HEAD += ",g0c082"
        SQL_HEAD += ",g0c083"
        SQL_HEAD += ",g0c084"
        SQL_HEAD += ",g0c085"
        SQL_HEAD += ",g0c086"
        SQL_HEAD += ",g0c087"
        SQL_HEAD += ",g0c088"
        SQL_HEAD += ",g0c089"
        SQL_HEAD += ",g0c090"
        SQL_HEAD += ",g0c091"
        SQL_HEAD += ",g0c092"
        SQL_HEAD += ",g0c093"
        SQL_HEAD += ",g0c094"
        SQL_HEAD += ",g0c095"
        SQL_HEAD += ",g0c096"
        SQL_HEAD += ",g0c097"
        SQL_HEAD += ",g0c098"
        SQL_HEAD += ",g0c099"
        SQL_HEAD += ",g0c100"
        SQL_HEAD += ",g0c101"
        SQL_HEAD += ",g0c102"
        SQL_HEAD += ",g0c103"
        SQL_HEAD += ",g0c104"
        SQL_HEAD += ",g0c105"
        SQL_HEAD += ",g0c106"
        SQL_HEAD += ",g0c107"
        SQL_HEAD += ",g0c108"
        SQL_HEAD += ",g0c109"
        SQL_HEAD += ",g0c110"
        SQL_HEAD += ",g0c111"
        SQL_HEAD += ",g0c112"
        SQL_HEAD += ",g0c113"
        SQL_HEAD += ",g0c114"
        SQL_HEAD += ",g0c115"
        SQL_HEAD += ",g0c116"
        SQL_HEAD += ",g0c117"
        SQL_HEAD += ",g0c118"
        SQL_HEAD += ",g0c119"
        SQL_HEAD += ",g0c120"
        SQL_HEAD += ",g0c121"
        SQL_HEAD += ",g0c122"
        SQL_HEAD += ",g0c123"
        SQL_HEAD += ",g0c124"
        SQL_HEAD += ",g0c125"
        SQL_HEAD += ",g0c126"
        SQL_HEAD += ",g0c127"
        SQL_HEAD += ",g0c128"
        SQL_HEAD += ",g0c129"
        SQL_HEAD += ",g0c130"
        SQL_HEAD += ",g0c131"
        SQL_HEAD += ",g0c132"
        SQL_HEAD += ",g0c133"
        SQL_HEAD += ",g0c134"
        SQL_HEAD += ",g0c135"
        SQL_HEAD += ",g0c136"
        SQL_HEAD += ",g0c137"
        SQL_HEAD += ",g0c138"
        SQL_HEAD += ",g0c139"
        SQL_HEAD += ",g0c140"
        SQL_HEAD += ",g0c141"
        SQL_HEAD += ",g0c142"
        SQL_HEAD += ",g0c143"
        SQL_HEAD += ",g0c144"
        SQL_HEAD += ",g0c145"
        SQL_HEAD += ",g0c146"
        SQL_HEAD += ",g0c147"
        SQL_HEAD += ",g0c148"
        SQL_HEAD += ",g0c149"
        SQL_HEAD += ",g0c150"
        SQL_HEAD += ",g0c151"
        SQL_HEAD += ",g0c152"
        SQL_HEAD += ",g0c153"
        SQL_HEAD += ",g0c154"
        SQL_HEAD += ",g0c155"
        SQL_HEAD += ",g0c156"
        SQL_HEAD += ",g0c157"
        SQL_HEAD += ",g0c158"
        SQL_HEAD += ",g0c159"
        SQL_HEAD += ",g0c160"
        SQL_HEAD += ",g0c161"
        SQL_HEAD += ",g0c162"
        SQL_HEAD += ",g0c163"
        SQL_HEAD += ",g0c164"
        SQL_HEAD += ",g0c165"
        SQL_HEAD += ",g0c166"
        SQL_HEAD += ",g0c167"
        SQL_HEAD += ",g0c168"
        SQL_HEAD += ",g0c169"
        SQL_HEAD += ",g0c170"
        SQL_HEAD += ",g0c171"
        SQL_HEAD += ",g0c172"
        SQL_HEAD += ",g0c173"
        SQL_HEAD += ",g0c174"
        SQL_HEAD += ",g0c175"
        SQL_HEAD += ",g0c176"
        SQL_HEAD += ",g0c177"
        SQL_HEAD += ",g0c181"
        SQL_HEAD += ",g0c182"
        SQL_HEAD += ",g0c183"
        SQL_HEAD += ",g0c184"
        SQL_HEAD += ",g0c185"
        SQL_HEAD += ",g0c186"
        SQL_HEAD += ",g0c348"
        SQL_HEAD += ",g0c349"
        SQL_HEAD += ",g0c350"
        SQL_HEAD += ",g0c351"
        SQL_HEAD += ",g0c352"
        SQL_HEAD += ",g0c353"
        SQL_HEAD += ",g0c354"
        SQL_HEAD += ",g0c355"
        SQL_HEAD += ",g0c356"
        SQL_HEAD += ",g0c357"
        SQL_HEAD += ",g0c358"
        SQL_HEAD += ",g0c359"
        SQL_HEAD += ",g0c360"
        SQL_HEAD += ",g0c361"
        SQL_HEAD += ",g0c362"
        SQL_HEAD += ",g0c363"
        SQL_HEAD += ",g0c364"
        SQL_HEAD += ",g0c365"
        SQL_HEAD += ",g0c366"
        SQL_HEAD += ",g0c367"
        SQL_HEAD += ",g0c368"
        SQL_HEAD += ",g0c369"
        SQL_HEAD += ",g0c370"
        SQL_HEAD += ",g0c371"
        ' The nine msg columns and sel are set only here, to empty text and 0. The sum and update
        ' steps do not touch them.
        SQL_HEAD += ",msg101"
        SQL_HEAD += ",msg102"
        SQL_HEAD += ",msg103"
        SQL_HEAD += ",msg201"
        SQL_HEAD += ",msg202"
        SQL_HEAD += ",msg203"
        SQL_HEAD += ",msg301"
        SQL_HEAD += ",msg302"
        SQL_HEAD += ",msg303"
        SQL_HEAD += ",sel"
        ' Both timestamps are set to the server's now() when the row is created. The update does
        ' not refresh either of them.
        SQL_HEAD += ",cdate"
        SQL_HEAD += ",fdate"
        SQL_HEAD += ")"
        ' The first six values follow the key columns in order: nendo and tuki quoted as text,
        ' tcd, hcd and div as bare numbers, and chkkey quoted.
        SQL_HEAD += " VALUES("
        SQL_HEAD += " '" & gﾈﾝﾄﾞ & "'"
        SQL_HEAD += ",'" & gﾈﾝｹﾞﾂ & "'"
        SQL_HEAD += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        SQL_HEAD += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        SQL_HEAD += "," & gdiv.ToString
        SQL_HEAD += ",'" & gchkkey & "'"
        ' This line and each ",0" after it up to the empty-text block sets one g0c column to zero.
        ' There are 203 of them, one per listed g0c column, so a new row starts with zero totals
        ' until the update fills it.
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        SQL_HEAD += ",0"
        ' These nine empty strings line up with msg101 through msg303.
        SQL_HEAD += ",''"
        SQL_HEAD += ",''"
        SQL_HEAD += ",''"
        SQL_HEAD += ",''"
        SQL_HEAD += ",''"
        SQL_HEAD += ",''"
        SQL_HEAD += ",''"
        SQL_HEAD += ",''"
        SQL_HEAD += ",''"
        ' This zero belongs to sel, which comes after the msg columns.
        SQL_HEAD += ",0"
        ' now() is evaluated by the database, so cdate and fdate take the server's clock.
        SQL_HEAD += ", now()"
        SQL_HEAD += ", now()"
        ' The column count and the value count must agree here, 214 each. A mismatch makes the
        ' insert fail, and the Catch block then rethrows the error.
        SQL_HEAD += ");"

        ' This filter has the same month and prefecture conditions as the existence check but no
        ' hcd equality. The hcd condition is added below as a range, so the target row's own hcd
        ' is left out of its sums.
        SQL_WHERE = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "'" _
                  & " and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "'" _
                  & " and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Chooses which hcd values feed the total. Case 0 sums 1 to 887, 888 sums 300 to 887, and
        ' 999 sums 1 to 299. As a result, the 0 total for a month equals the 888 total plus the
        ' 999 total, provided both are computed from the same detail rows. The total rows
        ' themselves (0, 888, 999) fall outside every range, so they are never counted twice. Any
        ' other value adds no hcd condition, so every hcd for that tcd feeds the sums, including
        ' the target row itself.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            Case 0
                ' Covers both halves at once, 1 to 299 and 300 to 887, inclusive at both ends as
                ' BETWEEN is in SQL.
                SQL_WHERE += " and tb1.hcd between 1   and 887 "
            Case 888
                ' The upper half only. hcd 300 is included, matching where the 999 range stops at
                ' 299.
                SQL_WHERE += " and tb1.hcd between 300 and 887 "
            Case 999
                ' The lower half only, ending at 299 so that the 888 range can start at 300
                ' without overlap.
                SQL_WHERE += " and tb1.hcd between 1   and 299 "
        End Select
        ' Keeps a row only when its tcd/hcd pair has g_add = 1 in 報告マスタ. If no master row exists
        ' for the pair, the subquery yields null and the comparison is not true, so that row's
        ' figures are left out.
        SQL_WHERE += " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"
        ' All filtered rows share one nendo, tuki and tcd, so at most one group results. When no
        ' row matches, grouping produces no result row at all, which is what makes the update
        ' below be skipped.
        SQL_WHERE += " group by nendo, tuki, tcd;"

        ' Each sum is given a tb1_ alias, and the update reads it back by that exact name.
        ' Renaming an alias here without renaming it in the update makes the read fail.
        sqli = "select "
        sqli += " sum(G0C001) as tb1_G0C001"
        sqli += ",sum(G0C002) as tb1_G0C002"
        sqli += ",sum(G0C003) as tb1_G0C003"
        ' Adds up the same column over every selected hcd row. For example, values of 3, 5 and 0
        ' in three rows give 8 for the total row.
        sqli += ",sum(G0C004) as tb1_G0C004"
        sqli += ",sum(G0C005) as tb1_G0C005"
        sqli += ",sum(G0C006) as tb1_G0C006"
        sqli += ",sum(G0C007) as tb1_G0C007"
        sqli += ",sum(G0C008) as tb1_G0C008"
        sqli += ",sum(G0C009) as tb1_G0C009"
        sqli += ",sum(G0C010) as tb1_G0C010"
        sqli += ",sum(G0C011) as tb1_G0C011"
        sqli += ",sum(G0C012) as tb1_G0C012"
        sqli += ",sum(G0C013) as tb1_G0C013"
        sqli += ",sum(G0C014) as tb1_G0C014"
        sqli += ",sum(G0C015) as tb1_G0C015"
        sqli += ",sum(G0C016) as tb1_G0C016"
        sqli += ",sum(G0C017) as tb1_G0C017"
        sqli += ",sum(G0C018) as tb1_G0C018"
        sqli += ",sum(G0C019) as tb1_G0C019"
        sqli += ",sum(G0C020) as tb1_G0C020"
        sqli += ",sum(G0C021) as tb1_G0C021"
        sqli += ",sum(G0C022) as tb1_G0C022"
        sqli += ",sum(G0C023) as tb1_G0C023"
        sqli += ",sum(G0C024) as tb1_G0C024"
        sqli += ",sum(G0C025) as tb1_G0C025"
        sqli += ",sum(G0C026) as tb1_G0C026"
        sqli += ",sum(G0C027) as tb1_G0C027"
        sqli += ",sum(G0C028) as tb1_G0C028"
        sqli += ",sum(G0C029) as tb1_G0C029"
        sqli += ",sum(G0C030) as tb1_G0C030"
        sqli += ",sum(G0C031) as tb1_G0C031"
        sqli += ",sum(G0C032) as tb1_G0C032"
        sqli += ",sum(G0C033) as tb1_G0C033"
        sqli += ",sum(G0C034) as tb1_G0C034"
        sqli += ",sum(G0C035) as tb1_G0C035"
        sqli += ",sum(G0C036) as tb1_G0C036"
        sqli += ",sum(G0C037) as tb1_G0C037"
        sqli += ",sum(G0C038) as tb1_G0C038"
        sqli += ",sum(G0C039) as tb1_G0C039"
        sqli += ",sum(G0C040) as tb1_G0C040"
        sqli += ",sum(G0C041) as tb1_G0C041"
        sqli += ",sum(G0C042) as tb1_G0C042"
        sqli += ",sum(G0C043) as tb1_G0C043"
        sqli += ",sum(G0C044) as tb1_G0C044"
        sqli += ",sum(G0C045) as tb1_G0C045"
        sqli += ",sum(G0C046) as tb1_G0C046"
        sqli += ",sum(G0C047) as tb1_G0C047"
        sqli += ",sum(G0C048) as tb1_G0C048"
        sqli += ",sum(G0C049) as tb1_G0C049"
        sqli += ",sum(G0C050) as tb1_G0C050"
        sqli += ",sum(G0C051) as tb1_G0C051"
        sqli += ",sum(G0C052) as tb1_G0C052"
        sqli += ",sum(G0C053) as tb1_G0C053"
        sqli += ",sum(G0C054) as tb1_G0C054"
        sqli += ",sum(G0C055) as tb1_G0C055"
        sqli += ",sum(G0C056) as tb1_G0C056"
        sqli += ",sum(G0C057) as tb1_G0C057"
        sqli += ",sum(G0C058) as tb1_G0C058"
        sqli += ",sum(G0C059) as tb1_G0C059"
        sqli += ",sum(G0C060) as tb1_G0C060"
        sqli += ",sum(G0C061) as tb1_G0C061"
        sqli += ",sum(G0C062) as tb1_G0C062"
        sqli += ",sum(G0C063) as tb1_G0C063"
        sqli += ",sum(G0C064) as tb1_G0C064"
        sqli += ",sum(G0C066) as tb1_G0C066"
        sqli += ",sum(G0C068) as tb1_G0C068"
        sqli += ",sum(G0C069) as tb1_G0C069"
        sqli += ",sum(G0C071) as tb1_G0C071"
        sqli += ",sum(G0C073) as tb1_G0C073"
        sqli += ",sum(G0C074) as tb1_G0C074"
        sqli += ",sum(G0C075) as tb1_G0C075"
        sqli += ",sum(G0C076) as tb1_G0C076"
        sqli += ",sum(G0C077) as tb1_G0C077"
        sqli += ",sum(G0C078) as tb1_G0C078"
        sqli += ",sum(G0C079) as tb1_G0C079"
        sqli += ",sum(G0C080) as tb1_G0C080"
        sqli += ",sum(G0C081) as tb1_G0C081"
        sqli += ",sum(G0C082) as tb1_G0C082"
        sqli += ",sum(G0C083) as tb1_G0C083"
        sqli += ",sum(G0C084) as tb1_G0C084"
        sqli += ",sum(G0C085) as tb1_G0C085"
        sqli += ",sum(G0C086) as tb1_G0C086"
        sqli += ",sum(G0C087) as tb1_G0C087"
        sqli += ",sum(G0C088) as tb1_G0C088"
        sqli += ",sum(G0C089) as tb1_G0C089"
        sqli += ",sum(G0C090) as tb1_G0C090"
        sqli += ",sum(G0C091) as tb1_G0C091"
        sqli += ",sum(G0C092) as tb1_G0C092"
        sqli += ",sum(G0C093) as tb1_G0C093"
        sqli += ",sum(G0C094) as tb1_G0C094"
        sqli += ",sum(G0C095) as tb1_G0C095"
        sqli += ",sum(G0C096) as tb1_G0C096"
        sqli += ",sum(G0C097) as tb1_G0C097"
        sqli += ",sum(G0C098) as tb1_G0C098"
        sqli += ",sum(G0C099) as tb1_G0C099"
        sqli += ",sum(G0C100) as tb1_G0C100"
        sqli += ",sum(G0C101) as tb1_G0C101"
        sqli += ",sum(G0C102) as tb1_G0C102"
        sqli += ",sum(G0C103) as tb1_G0C103"
        sqli += ",sum(G0C104) as tb1_G0C104"
        sqli += ",sum(G0C105) as tb1_G0C105"
        sqli += ",sum(G0C106) as tb1_G0C106"
        sqli += ",sum(G0C107) as tb1_G0C107"
        sqli += ",sum(G0C108) as tb1_G0C108"
        sqli += ",sum(G0C109) as tb1_G0C109"
        sqli += ",sum(G0C110) as tb1_G0C110"
        sqli += ",sum(G0C111) as tb1_G0C111"
        sqli += ",sum(G0C112) as tb1_G0C112"
        sqli += ",sum(G0C113) as tb1_G0C113"
        sqli += ",sum(G0C114) as tb1_G0C114"
        sqli += ",sum(G0C115) as tb1_G0C115"
        sqli += ",sum(G0C116) as tb1_G0C116"
        sqli += ",sum(G0C117) as tb1_G0C117"
        sqli += ",sum(G0C118) as tb1_G0C118"
        sqli += ",sum(G0C119) as tb1_G0C119"
        sqli += ",sum(G0C120) as tb1_G0C120"
        sqli += ",sum(G0C121) as tb1_G0C121"
        sqli += ",sum(G0C122) as tb1_G0C122"
        sqli += ",sum(G0C123) as tb1_G0C123"
        sqli += ",sum(G0C124) as tb1_G0C124"
        sqli += ",sum(G0C125) as tb1_G0C125"
        sqli += ",sum(G0C126) as tb1_G0C126"
        sqli += ",sum(G0C127) as tb1_G0C127"
        sqli += ",sum(G0C128) as tb1_G0C128"
        sqli += ",sum(G0C129) as tb1_G0C129"
        sqli += ",sum(G0C130) as tb1_G0C130"
        sqli += ",sum(G0C131) as tb1_G0C131"
        sqli += ",sum(G0C132) as tb1_G0C132"
        sqli += ",sum(G0C133) as tb1_G0C133"
        sqli += ",sum(G0C134) as tb1_G0C134"
        sqli += ",sum(G0C135) as tb1_G0C135"
        sqli += ",sum(G0C136) as tb1_G0C136"
        sqli += ",sum(G0C137) as tb1_G0C137"
        sqli += ",sum(G0C138) as tb1_G0C138"
        sqli += ",sum(G0C139) as tb1_G0C139"
        sqli += ",sum(G0C140) as tb1_G0C140"
        sqli += ",sum(G0C141) as tb1_G0C141"
        sqli += ",sum(G0C142) as tb1_G0C142"
        sqli += ",sum(G0C143) as tb1_G0C143"
        sqli += ",sum(G0C144) as tb1_G0C144"
        sqli += ",sum(G0C145) as tb1_G0C145"
        sqli += ",sum(G0C146) as tb1_G0C146"
        sqli += ",sum(G0C147) as tb1_G0C147"
        sqli += ",sum(G0C148) as tb1_G0C148"
        sqli += ",sum(G0C149) as tb1_G0C149"
        sqli += ",sum(G0C150) as tb1_G0C150"
        sqli += ",sum(G0C151) as tb1_G0C151"
        sqli += ",sum(G0C152) as tb1_G0C152"
        sqli += ",sum(G0C153) as tb1_G0C153"
        sqli += ",sum(G0C154) as tb1_G0C154"
        sqli += ",sum(G0C155) as tb1_G0C155"
        sqli += ",sum(G0C156) as tb1_G0C156"
        sqli += ",sum(G0C157) as tb1_G0C157"
        sqli += ",sum(G0C158) as tb1_G0C158"
        sqli += ",sum(G0C159) as tb1_G0C159"
        sqli += ",sum(G0C160) as tb1_G0C160"
        sqli += ",sum(G0C161) as tb1_G0C161"
        sqli += ",sum(G0C162) as tb1_G0C162"
        sqli += ",sum(G0C163) as tb1_G0C163"
        sqli += ",sum(G0C164) as tb1_G0C164"
        sqli += ",sum(G0C165) as tb1_G0C165"
        sqli += ",sum(G0C166) as tb1_G0C166"
        sqli += ",sum(G0C167) as tb1_G0C167"
        sqli += ",sum(G0C168) as tb1_G0C168"
        sqli += ",sum(G0C169) as tb1_G0C169"
        sqli += ",sum(G0C170) as tb1_G0C170"
        sqli += ",sum(G0C171) as tb1_G0C171"
        sqli += ",sum(G0C172) as tb1_G0C172"
        sqli += ",sum(G0C173) as tb1_G0C173"
        sqli += ",sum(G0C174) as tb1_G0C174"
        sqli += ",sum(G0C175) as tb1_G0C175"
        sqli += ",sum(G0C176) as tb1_G0C176"
        sqli += ",sum(G0C177) as tb1_G0C177"
        sqli += ",sum(G0C181) as tb1_G0C181"
        sqli += ",sum(G0C182) as tb1_G0C182"
        sqli += ",sum(G0C183) as tb1_G0C183"
        sqli += ",sum(G0C184) as tb1_G0C184"
        sqli += ",sum(G0C185) as tb1_G0C185"
        sqli += ",sum(G0C186) as tb1_G0C186"
        sqli += ",sum(G0C348) as tb1_G0C348"
        sqli += ",sum(G0C349) as tb1_G0C349"
        sqli += ",sum(G0C350) as tb1_G0C350"
        sqli += ",sum(G0C351) as tb1_G0C351"
        sqli += ",sum(G0C352) as tb1_G0C352"
        sqli += ",sum(G0C353) as tb1_G0C353"
        sqli += ",sum(G0C354) as tb1_G0C354"
        sqli += ",sum(G0C355) as tb1_G0C355"
        sqli += ",sum(G0C356) as tb1_G0C356"
        sqli += ",sum(G0C357) as tb1_G0C357"
        sqli += ",sum(G0C358) as tb1_G0C358"
        sqli += ",sum(G0C359) as tb1_G0C359"
        sqli += ",sum(G0C360) as tb1_G0C360"
        sqli += ",sum(G0C361) as tb1_G0C361"
        sqli += ",sum(G0C362) as tb1_G0C362"
        sqli += ",sum(G0C363) as tb1_G0C363"
        sqli += ",sum(G0C364) as tb1_G0C364"
        sqli += ",sum(G0C365) as tb1_G0C365"
        sqli += ",sum(G0C366) as tb1_G0C366"
        sqli += ",sum(G0C367) as tb1_G0C367"
        sqli += ",sum(G0C368) as tb1_G0C368"
        sqli += ",sum(G0C369) as tb1_G0C369"
        sqli += ",sum(G0C370) as tb1_G0C370"
        sqli += ",sum(G0C371) as tb1_G0C371"
        ' Reads from the same table it later writes to. The range filter keeps the target row out
        ' for hcd 0, 888 and 999.
        sqli += " from GETUC0 as tb1"
        ' Appends the range and master filter built above. SQL_WHERE already ends with the GROUP
        ' BY and a semicolon, so nothing can be appended after it.
        sqli += SQL_WHERE

        Try
            ' Runs the existence check. Only HasRows is used, to decide whether the target row
            ' must be created.
            dr = db.ExecuteSql2(SQL, -1)
            ' Creates the zero-filled target row when none exists, so the update below has a row
            ' to change. Without this insert, the update for a new month would match nothing and
            ' the totals would not be stored.
            If dr.HasRows = False Then
                db.ExecuteSql(SQL_HEAD, -1)
            End If
            ' Releases the first reader before the same variable is reused for the sum query.
            dr.Dispose()

            ' Runs the sum query. Within a single call its result cannot include the row just
            ' inserted when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 888 or 999, because the range filter excludes those
            ' hcd values.
            dr = db.ExecuteSql2(sqli, -1)
            ' With no matching detail rows there is no result row, so the update is skipped. In
            ' that case the target row keeps whatever it held, either the fresh zeros or totals
            ' from an earlier run.
            If dr.HasRows = True Then
                ' Moves to the single grouped row. The GROUP BY allows only one row here, so no
                ' loop is needed.
                dr.Read()
                Dim sqlu As String
                ' Overwrites every summed column with the new totals rather than adding to them,
                ' which is why repeated runs do not inflate the figures.
                sqlu = "update GETUC0 set "
                ' Each sum is pasted into the statement as text taken from the reader's value, so
                ' the text form of that value is what the database receives.
                sqlu &= " G0C001 = " & dr("tb1_G0C001")
                sqlu &= ",G0C002 = " & dr("tb1_G0C002")
                sqlu &= ",G0C003 = " & dr("tb1_G0C003")
                sqlu &= ",G0C004 = " & dr("tb1_G0C004")
                sqlu &= ",G0C005 = " & dr("tb1_G0C005")
                sqlu &= ",G0C006 = " & dr("tb1_G0C006")
                sqlu &= ",G0C007 = " & dr("tb1_G0C007")
                sqlu &= ",G0C008 = " & dr("tb1_G0C008")
                sqlu &= ",G0C009 = " & dr("tb1_G0C009")
                sqlu &= ",G0C010 = " & dr("tb1_G0C010")
                sqlu &= ",G0C011 = " & dr("tb1_G0C011")
                sqlu &= ",G0C012 = " & dr("tb1_G0C012")
                sqlu &= ",G0C013 = " & dr("tb1_G0C013")
                sqlu &= ",G0C014 = " & dr("tb1_G0C014")
                sqlu &= ",G0C015 = " & dr("tb1_G0C015")
                sqlu &= ",G0C016 = " & dr("tb1_G0C016")
                sqlu &= ",G0C017 = " & dr("tb1_G0C017")
                sqlu &= ",G0C018 = " & dr("tb1_G0C018")
                sqlu &= ",G0C019 = " & dr("tb1_G0C019")
                sqlu &= ",G0C020 = " & dr("tb1_G0C020")
                sqlu &= ",G0C021 = " & dr("tb1_G0C021")
                sqlu &= ",G0C022 = " & dr("tb1_G0C022")
                sqlu &= ",G0C023 = " & dr("tb1_G0C023")
                sqlu &= ",G0C024 = " & dr("tb1_G0C024")
                sqlu &= ",G0C025 = " & dr("tb1_G0C025")
                sqlu &= ",G0C026 = " & dr("tb1_G0C026")
                sqlu &= ",G0C027 = " & dr("tb1_G0C027")
                sqlu &= ",G0C028 = " & dr("tb1_G0C028")
                sqlu &= ",G0C029 = " & dr("tb1_G0C029")
                sqlu &= ",G0C030 = " & dr("tb1_G0C030")
                sqlu &= ",G0C031 = " & dr("tb1_G0C031")
                sqlu &= ",G0C032 = " & dr("tb1_G0C032")
                sqlu &= ",G0C033 = " & dr("tb1_G0C033")
                sqlu &= ",G0C034 = " & dr("tb1_G0C034")
                sqlu &= ",G0C035 = " & dr("tb1_G0C035")
                sqlu &= ",G0C036 = " & dr("tb1_G0C036")
                sqlu &= ",G0C037 = " & dr("tb1_G0C037")
                sqlu &= ",G0C038 = " & dr("tb1_G0C038")
                sqlu &= ",G0C039 = " & dr("tb1_G0C039")
                sqlu &= ",G0C040 = " & dr("tb1_G0C040")
                sqlu &= ",G0C041 = " & dr("tb1_G0C041")
                sqlu &= ",G0C042 = " & dr("tb1_G0C042")
                sqlu &= ",G0C043 = " & dr("tb1_G0C043")
                sqlu &= ",G0C044 = " & dr("tb1_G0C044")
                sqlu &= ",G0C045 = " & dr("tb1_G0C045")
                sqlu &= ",G0C046 = " & dr("tb1_G0C046")
                sqlu &= ",G0C047 = " & dr("tb1_G0C047")
                sqlu &= ",G0C048 = " & dr("tb1_G0C048")
                sqlu &= ",G0C049 = " & dr("tb1_G0C049")
                sqlu &= ",G0C050 = " & dr("tb1_G0C050")
                sqlu &= ",G0C051 = " & dr("tb1_G0C051")
                sqlu &= ",G0C052 = " & dr("tb1_G0C052")
                sqlu &= ",G0C053 = " & dr("tb1_G0C053")
                sqlu &= ",G0C054 = " & dr("tb1_G0C054")
                sqlu &= ",G0C055 = " & dr("tb1_G0C055")
                sqlu &= ",G0C056 = " & dr("tb1_G0C056")
                sqlu &= ",G0C057 = " & dr("tb1_G0C057")
                sqlu &= ",G0C058 = " & dr("tb1_G0C058")
                sqlu &= ",G0C059 = " & dr("tb1_G0C059")
                sqlu &= ",G0C060 = " & dr("tb1_G0C060")
                sqlu &= ",G0C061 = " & dr("tb1_G0C061")
                sqlu &= ",G0C062 = " & dr("tb1_G0C062")
                sqlu &= ",G0C063 = " & dr("tb1_G0C063")
                sqlu &= ",G0C064 = " & dr("tb1_G0C064")
                sqlu &= ",G0C066 = " & dr("tb1_G0C066")
                sqlu &= ",G0C068 = " & dr("tb1_G0C068")
                sqlu &= ",G0C069 = " & dr("tb1_G0C069")
                sqlu &= ",G0C071 = " & dr("tb1_G0C071")
                sqlu &= ",G0C073 = " & dr("tb1_G0C073")
                sqlu &= ",G0C074 = " & dr("tb1_G0C074")
                sqlu &= ",G0C075 = " & dr("tb1_G0C075")
                sqlu &= ",G0C076 = " & dr("tb1_G0C076")
                sqlu &= ",G0C077 = " & dr("tb1_G0C077")
                sqlu &= ",G0C078 = " & dr("tb1_G0C078")
                sqlu &= ",G0C079 = " & dr("tb1_G0C079")
                sqlu &= ",G0C080 = " & dr("tb1_G0C080")
                sqlu &= ",G0C081 = " & dr("tb1_G0C081")
                sqlu &= ",G0C082 = " & dr("tb1_G0C082")
                sqlu &= ",G0C083 = " & dr("tb1_G0C083")
                sqlu &= ",G0C084 = " & dr("tb1_G0C084")
                sqlu &= ",G0C085 = " & dr("tb1_G0C085")
                sqlu &= ",G0C086 = " & dr("tb1_G0C086")
                sqlu &= ",G0C087 = " & dr("tb1_G0C087")
                sqlu &= ",G0C088 = " & dr("tb1_G0C088")
                sqlu &= ",G0C089 = " & dr("tb1_G0C089")
                sqlu &= ",G0C090 = " & dr("tb1_G0C090")
                sqlu &= ",G0C091 = " & dr("tb1_G0C091")
                sqlu &= ",G0C092 = " & dr("tb1_G0C092")
                sqlu &= ",G0C093 = " & dr("tb1_G0C093")
                sqlu &= ",G0C094 = " & dr("tb1_G0C094")
                sqlu &= ",G0C095 = " & dr("tb1_G0C095")
                sqlu &= ",G0C096 = " & dr("tb1_G0C096")
                sqlu &= ",G0C097 = " & dr("tb1_G0C097")
                sqlu &= ",G0C098 = " & dr("tb1_G0C098")
                sqlu &= ",G0C099 = " & dr("tb1_G0C099")
                sqlu &= ",G0C100 = " & dr("tb1_G0C100")
                sqlu &= ",G0C101 = " & dr("tb1_G0C101")
                sqlu &= ",G0C102 = " & dr("tb1_G0C102")
                sqlu &= ",G0C103 = " & dr("tb1_G0C103")
                sqlu &= ",G0C104 = " & dr("tb1_G0C104")
                sqlu &= ",G0C105 = " & dr("tb1_G0C105")
                sqlu &= ",G0C106 = " & dr("tb1_G0C106")
                sqlu &= ",G0C107 = " & dr("tb1_G0C107")
                sqlu &= ",G0C108 = " & dr("tb1_G0C108")
                sqlu &= ",G0C109 = " & dr("tb1_G0C109")
                sqlu &= ",G0C110 = " & dr("tb1_G0C110")
                sqlu &= ",G0C111 = " & dr("tb1_G0C111")
                sqlu &= ",G0C112 = " & dr("tb1_G0C112")
                sqlu &= ",G0C113 = " & dr("tb1_G0C113")
                sqlu &= ",G0C114 = " & dr("tb1_G0C114")
                sqlu &= ",G0C115 = " & dr("tb1_G0C115")
                sqlu &= ",G0C116 = " & dr("tb1_G0C116")
                sqlu &= ",G0C117 = " & dr("tb1_G0C117")
                sqlu &= ",G0C118 = " & dr("tb1_G0C118")
                sqlu &= ",G0C119 = " & dr("tb1_G0C119")
                sqlu &= ",G0C120 = " & dr("tb1_G0C120")
                sqlu &= ",G0C121 = " & dr("tb1_G0C121")
                sqlu &= ",G0C122 = " & dr("tb1_G0C122")
                sqlu &= ",G0C123 = " & dr("tb1_G0C123")
                sqlu &= ",G0C124 = " & dr("tb1_G0C124")
                sqlu &= ",G0C125 = " & dr("tb1_G0C125")
                sqlu &= ",G0C126 = " & dr("tb1_G0C126")
                sqlu &= ",G0C127 = " & dr("tb1_G0C127")
                sqlu &= ",G0C128 = " & dr("tb1_G0C128")
                sqlu &= ",G0C129 = " & dr("tb1_G0C129")
                sqlu &= ",G0C130 = " & dr("tb1_G0C130")
                sqlu &= ",G0C131 = " & dr("tb1_G0C131")
                sqlu &= ",G0C132 = " & dr("tb1_G0C132")
                sqlu &= ",G0C133 = " & dr("tb1_G0C133")
                sqlu &= ",G0C134 = " & dr("tb1_G0C134")
                sqlu &= ",G0C135 = " & dr("tb1_G0C135")
                sqlu &= ",G0C136 = " & dr("tb1_G0C136")
                sqlu &= ",G0C137 = " & dr("tb1_G0C137")
                sqlu &= ",G0C138 = " & dr("tb1_G0C138")
                sqlu &= ",G0C139 = " & dr("tb1_G0C139")
                sqlu &= ",G0C140 = " & dr("tb1_G0C140")
                sqlu &= ",G0C141 = " & dr("tb1_G0C141")
                sqlu &= ",G0C142 = " & dr("tb1_G0C142")
                sqlu &= ",G0C143 = " & dr("tb1_G0C143")
                sqlu &= ",G0C144 = " & dr("tb1_G0C144")
                sqlu &= ",G0C145 = " & dr("tb1_G0C145")
                sqlu &= ",G0C146 = " & dr("tb1_G0C146")
                sqlu &= ",G0C147 = " & dr("tb1_G0C147")
                sqlu &= ",G0C148 = " & dr("tb1_G0C148")
                sqlu &= ",G0C149 = " & dr("tb1_G0C149")
                sqlu &= ",G0C150 = " & dr("tb1_G0C150")
                sqlu &= ",G0C151 = " & dr("tb1_G0C151")
                sqlu &= ",G0C152 = " & dr("tb1_G0C152")
                sqlu &= ",G0C153 = " & dr("tb1_G0C153")
                sqlu &= ",G0C154 = " & dr("tb1_G0C154")
                sqlu &= ",G0C155 = " & dr("tb1_G0C155")
                sqlu &= ",G0C156 = " & dr("tb1_G0C156")
                sqlu &= ",G0C157 = " & dr("tb1_G0C157")
                sqlu &= ",G0C158 = " & dr("tb1_G0C158")
                sqlu &= ",G0C159 = " & dr("tb1_G0C159")
                sqlu &= ",G0C160 = " & dr("tb1_G0C160")
                sqlu &= ",G0C161 = " & dr("tb1_G0C161")
                sqlu &= ",G0C162 = " & dr("tb1_G0C162")
                sqlu &= ",G0C163 = " & dr("tb1_G0C163")
                sqlu &= ",G0C164 = " & dr("tb1_G0C164")
                sqlu &= ",G0C165 = " & dr("tb1_G0C165")
                sqlu &= ",G0C166 = " & dr("tb1_G0C166")
                sqlu &= ",G0C167 = " & dr("tb1_G0C167")
                sqlu &= ",G0C168 = " & dr("tb1_G0C168")
                sqlu &= ",G0C169 = " & dr("tb1_G0C169")
                sqlu &= ",G0C170 = " & dr("tb1_G0C170")
                sqlu &= ",G0C171 = " & dr("tb1_G0C171")
                sqlu &= ",G0C172 = " & dr("tb1_G0C172")
                sqlu &= ",G0C173 = " & dr("tb1_G0C173")
                sqlu &= ",G0C174 = " & dr("tb1_G0C174")
                sqlu &= ",G0C175 = " & dr("tb1_G0C175")
                sqlu &= ",G0C176 = " & dr("tb1_G0C176")
                sqlu &= ",G0C177 = " & dr("tb1_G0C177")
                sqlu &= ",G0C181 = " & dr("tb1_G0C181")
                sqlu &= ",G0C182 = " & dr("tb1_G0C182")
                sqlu &= ",G0C183 = " & dr("tb1_G0C183")
                sqlu &= ",G0C184 = " & dr("tb1_G0C184")
                sqlu &= ",G0C185 = " & dr("tb1_G0C185")
                ' The last of the lower-numbered columns. The list then jumps to G0C348, following
                ' the same gaps as the insert and the sum query.
                sqlu &= ",G0C186 = " & dr("tb1_G0C186")
                sqlu &= ",G0C348 = " & dr("tb1_G0C348")
                sqlu &= ",G0C349 = " & dr("tb1_G0C349")
                sqlu &= ",G0C350 = " & dr("tb1_G0C350")
                sqlu &= ",G0C351 = " & dr("tb1_G0C351")
                sqlu &= ",G0C352 = " & dr("tb1_G0C352")
                sqlu &= ",G0C353 = " & dr("tb1_G0C353")
                sqlu &= ",G0C354 = " & dr("tb1_G0C354")
                sqlu &= ",G0C355 = " & dr("tb1_G0C355")
                sqlu &= ",G0C356 = " & dr("tb1_G0C356")
                sqlu &= ",G0C357 = " & dr("tb1_G0C357")
                sqlu &= ",G0C358 = " & dr("tb1_G0C358")
                sqlu &= ",G0C359 = " & dr("tb1_G0C359")
                sqlu &= ",G0C360 = " & dr("tb1_G0C360")
                sqlu &= ",G0C361 = " & dr("tb1_G0C361")
                sqlu &= ",G0C362 = " & dr("tb1_G0C362")
                sqlu &= ",G0C363 = " & dr("tb1_G0C363")
                sqlu &= ",G0C364 = " & dr("tb1_G0C364")
                sqlu &= ",G0C365 = " & dr("tb1_G0C365")
                sqlu &= ",G0C366 = " & dr("tb1_G0C366")
                sqlu &= ",G0C367 = " & dr("tb1_G0C367")
                sqlu &= ",G0C368 = " & dr("tb1_G0C368")
                sqlu &= ",G0C369 = " & dr("tb1_G0C369")
                sqlu &= ",G0C370 = " & dr("tb1_G0C370")
                sqlu &= ",G0C371 = " & dr("tb1_G0C371")
                ' Reuses the existence-check filter, with the tb1. alias removed because the
                ' update has no alias. For example, " where tb1.nendo = ..." becomes " where nendo
                ' = ...". Only the row with the exact target hcd is changed, not the detail rows
                ' that were summed.
                sqlu &= WHERE.Replace("tb1.", "")
                ' Writes the totals. If the statement fails, control passes to the Catch block and
                ' the method throws instead of returning.
                db.ExecuteSql(sqlu, -1)
            End If
            ' Reached whether or not an update happened, so True means only that no step threw.
            rtn = True

        Catch ex As Exception
            ' Adds the method's name as the outer message and keeps the original exception as the
            ' inner one.
            sqle = New Exception("GC0集0", ex)
            ' Throws the wrapped exception, so the exception the caller catches is always the
            ' wrapper, with the original underneath.
            Throw sqle
        Finally
            ' Disposes whichever reader dr last held. This covers the sum reader and any exit
            ' through an exception.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' Reached only on success, so the value is True at this point.
        Return rtn
    End Function

End Class
