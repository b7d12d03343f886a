' Fills the page's display fields from a single database row and records that row's change-check
' stamps for a later save. Gamen_Set takes an OdbcDataReader that the caller has already moved
' onto a row. It writes each numeric column into its matching F control as grouped whole-number
' text, copies three note columns unchanged, and falls back to "0" or an empty string when a
' column is DBNull. It then writes the five tb1_ to tb5_ stamps into the gupdchk array and puts
' that array in session state under "UpdChk". That session entry is the state shared with the rest
' of the page, so this method must run on the current row before anything that reads "UpdChk"
' relies on it.
Imports System.Data.Odbc
Imports ZALVANEX.Constants
Imports ZALVANEX.Utility
Imports ZALVANEX.MethodsDB
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web

Partial Public Class GF0画61
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copies one row of the reader into the page's fields and stores the row's change-check stamps
    ''' in the session. The reader must already be positioned on a row. Each column is looked up by
    ''' name, so the query has to return every tb1_, tb2_ and tb3_ name used here. A missing name
    ''' raises an exception partway through, leaving earlier fields filled and the stamps not
    ''' stored.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' IIf is an ordinary function, so both branches are evaluated even when the column is
        ' DBNull. String.Format then receives DBNull, which has no format support, and returns an
        ' empty string that IIf discards, so the field shows "0". A call placed in the first
        ' branch must therefore cope with DBNull without throwing. The format follows the current
        ' culture's separator and group size. Under a culture that groups by threes with commas,
        ' 1234567 shows as "1,234,567", -1234 as "-1,234" and 0 as "0", because the final 0 forces
        ' at least one digit. The pattern has no decimal point, so any fraction is rounded to a
        ' whole number.
        F01.Text = IIf(Not IsDBNull(Rd("tb1_G0F001")), String.Format("{0:###,###,##0}", Rd("tb1_G0F001")), "0")
        ' The longer pattern gives the same text as the shorter one used on the first field of
        ' each block. Digits beyond the placeholders still print and keep being grouped, so
        ' 12345678901 shows as "12,345,678,901" under either pattern.
        F02.Text = IIf(Not IsDBNull(Rd("tb1_G0F002")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F002")), "0")
        ' A control's name is its column number with leading zeros dropped, while the column name
        ' pads the number to three digits. So F03 reads tb1_G0F003 and F211 reads tb1_G0F211, and
        ' a new field has to follow both spellings.
        F03.Text = IIf(Not IsDBNull(Rd("tb1_G0F003")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F003")), "0")
        ' A negative value keeps its sign in front of the grouped digits. The pattern has no
        ' separate section for negatives, so -12345678 shows as "-12,345,678" under a
        ' comma-grouping culture.
        F04.Text = IIf(Not IsDBNull(Rd("tb1_G0F004")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F004")), "0")
        ' If a column comes back as text rather than a number, String.Format finds no format
        ' support on a string and inserts the text unchanged. So "abc" would show as "abc", not as
        ' grouped digits.
        F06.Text = IIf(Not IsDBNull(Rd("tb1_G0F006")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F006")), "0")
        ' Assignment order does not follow column numbers: after F06 the method moves to F211,
        ' then F109, then back to F07. Every control is read by its own name, so reordering these
        ' lines only changes which fields are already filled if a later name is missing.
        F211.Text = IIf(Not IsDBNull(Rd("tb1_G0F211")), String.Format("{0:###,###,##0}", Rd("tb1_G0F211")), "0")
        F212.Text = IIf(Not IsDBNull(Rd("tb1_G0F212")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F212")), "0")
        ' Because IIf evaluates all its arguments, Rd is indexed by this column name twice on each
        ' line: once for the DBNull test and once for the value to format.
        F213.Text = IIf(Not IsDBNull(Rd("tb1_G0F213")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F213")), "0")
        F214.Text = IIf(Not IsDBNull(Rd("tb1_G0F214")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F214")), "0")
        F216.Text = IIf(Not IsDBNull(Rd("tb1_G0F216")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F216")), "0")
        ' A stored 0 and a DBNull column both display as "0", so the screen cannot tell an empty
        ' column from a real zero.
        F109.Text = IIf(Not IsDBNull(Rd("tb1_G0F109")), String.Format("{0:###,###,##0}", Rd("tb1_G0F109")), "0")
        F110.Text = IIf(Not IsDBNull(Rd("tb1_G0F110")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F110")), "0")
        ' The separator comes from the culture of the thread serving the request. Under a culture
        ' that groups with periods, 1234567 would show as "1.234.567" rather than "1,234,567".
        F111.Text = IIf(Not IsDBNull(Rd("tb1_G0F111")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F111")), "0")
        F113.Text = IIf(Not IsDBNull(Rd("tb1_G0F113")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F113")), "0")
        ' With no decimal places in the pattern, a fractional value is rounded to a whole number.
        ' So 1234.6 shows as "1,235" and 1234.4 as "1,234".
        F07.Text = IIf(Not IsDBNull(Rd("tb1_G0F007")), String.Format("{0:###,###,##0}", Rd("tb1_G0F007")), "0")
        F08.Text = IIf(Not IsDBNull(Rd("tb1_G0F008")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F008")), "0")
        F09.Text = IIf(Not IsDBNull(Rd("tb1_G0F009")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F009")), "0")
        F10.Text = IIf(Not IsDBNull(Rd("tb1_G0F010")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F010")), "0")
        F12.Text = IIf(Not IsDBNull(Rd("tb1_G0F012")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F012")), "0")
        ' The tb3_ prefix is part of the column name the query returns for this row, so these
        ' strings and the query's column names must change together.
        F540.Text = IIf(Not IsDBNull(Rd("tb3_G0F540")), String.Format("{0:###,###,##0}", Rd("tb3_G0F540")), "0")
        ' Within the tb3_ run, every fifth control starting at F540 (F540, F545, F550 and F555)
        ' uses the shorter pattern. This matches the groups of five seen among the tb1_ reads.
        F541.Text = IIf(Not IsDBNull(Rd("tb3_G0F541")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F541")), "0")
        F542.Text = IIf(Not IsDBNull(Rd("tb3_G0F542")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F542")), "0")
        F543.Text = IIf(Not IsDBNull(Rd("tb3_G0F543")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F543")), "0")
        F544.Text = IIf(Not IsDBNull(Rd("tb3_G0F544")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F544")), "0")
        F545.Text = IIf(Not IsDBNull(Rd("tb3_G0F545")), String.Format("{0:###,###,##0}", Rd("tb3_G0F545")), "0")
        F546.Text = IIf(Not IsDBNull(Rd("tb3_G0F546")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F546")), "0")
        F547.Text = IIf(Not IsDBNull(Rd("tb3_G0F547")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F547")), "0")
        F548.Text = IIf(Not IsDBNull(Rd("tb3_G0F548")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F548")), "0")
        F549.Text = IIf(Not IsDBNull(Rd("tb3_G0F549")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F549")), "0")
        F550.Text = IIf(Not IsDBNull(Rd("tb3_G0F550")), String.Format("{0:###,###,##0}", Rd("tb3_G0F550")), "0")
        F551.Text = IIf(Not IsDBNull(Rd("tb3_G0F551")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F551")), "0")
        F552.Text = IIf(Not IsDBNull(Rd("tb3_G0F552")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F552")), "0")
        F553.Text = IIf(Not IsDBNull(Rd("tb3_G0F553")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F553")), "0")
        F554.Text = IIf(Not IsDBNull(Rd("tb3_G0F554")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F554")), "0")
        F555.Text = IIf(Not IsDBNull(Rd("tb3_G0F555")), String.Format("{0:###,###,##0}", Rd("tb3_G0F555")), "0")
        F556.Text = IIf(Not IsDBNull(Rd("tb3_G0F556")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F556")), "0")
        F557.Text = IIf(Not IsDBNull(Rd("tb3_G0F557")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F557")), "0")
        F558.Text = IIf(Not IsDBNull(Rd("tb3_G0F558")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F558")), "0")
        F559.Text = IIf(Not IsDBNull(Rd("tb3_G0F559")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F559")), "0")
        ' The reads switch back to tb1_ columns here. The prefix in each string chooses which
        ' table's column is shown, so a tb1_ name copied onto a tb3_ line would show the other
        ' table's value if the query returns both names.
        F13.Text = IIf(Not IsDBNull(Rd("tb1_G0F013")), String.Format("{0:###,###,##0}", Rd("tb1_G0F013")), "0")
        F14.Text = IIf(Not IsDBNull(Rd("tb1_G0F014")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F014")), "0")
        F15.Text = IIf(Not IsDBNull(Rd("tb1_G0F015")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F015")), "0")
        F16.Text = IIf(Not IsDBNull(Rd("tb1_G0F016")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F016")), "0")
        F18.Text = IIf(Not IsDBNull(Rd("tb1_G0F018")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F018")), "0")
        F19.Text = IIf(Not IsDBNull(Rd("tb1_G0F019")), String.Format("{0:###,###,##0}", Rd("tb1_G0F019")), "0")
        F20.Text = IIf(Not IsDBNull(Rd("tb1_G0F020")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F020")), "0")
        F21.Text = IIf(Not IsDBNull(Rd("tb1_G0F021")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F021")), "0")
        F22.Text = IIf(Not IsDBNull(Rd("tb1_G0F022")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F022")), "0")
        F24.Text = IIf(Not IsDBNull(Rd("tb1_G0F024")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F024")), "0")
        ' F176 to F182 and F114 to F119 keep the same layout, with the first control of each group
        ' on the shorter pattern.
        F176.Text = IIf(Not IsDBNull(Rd("tb1_G0F176")), String.Format("{0:###,###,##0}", Rd("tb1_G0F176")), "0")
        F177.Text = IIf(Not IsDBNull(Rd("tb1_G0F177")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F177")), "0")
        F178.Text = IIf(Not IsDBNull(Rd("tb1_G0F178")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F178")), "0")
        F179.Text = IIf(Not IsDBNull(Rd("tb1_G0F179")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F179")), "0")
        F182.Text = IIf(Not IsDBNull(Rd("tb1_G0F182")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F182")), "0")
        F114.Text = IIf(Not IsDBNull(Rd("tb1_G0F114")), String.Format("{0:###,###,##0}", Rd("tb1_G0F114")), "0")
        F115.Text = IIf(Not IsDBNull(Rd("tb1_G0F115")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F115")), "0")
        F116.Text = IIf(Not IsDBNull(Rd("tb1_G0F116")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F116")), "0")
        F117.Text = IIf(Not IsDBNull(Rd("tb1_G0F117")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F117")), "0")
        F119.Text = IIf(Not IsDBNull(Rd("tb1_G0F119")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F119")), "0")
        F25.Text = IIf(Not IsDBNull(Rd("tb1_G0F025")), String.Format("{0:###,###,##0}", Rd("tb1_G0F025")), "0")
        F26.Text = IIf(Not IsDBNull(Rd("tb1_G0F026")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F026")), "0")
        F27.Text = IIf(Not IsDBNull(Rd("tb1_G0F027")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F027")), "0")
        F28.Text = IIf(Not IsDBNull(Rd("tb1_G0F028")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F028")), "0")
        F30.Text = IIf(Not IsDBNull(Rd("tb1_G0F030")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F030")), "0")
        ' The tb2_ run from F325 to F377 begins here. Its leading controls F325, F331, F337, F354,
        ' F360, F366 and F372 use the shorter pattern, and the rest use the longer one.
        F325.Text = IIf(Not IsDBNull(Rd("tb2_G0F325")), String.Format("{0:###,###,##0}", Rd("tb2_G0F325")), "0")
        F326.Text = IIf(Not IsDBNull(Rd("tb2_G0F326")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F326")), "0")
        F327.Text = IIf(Not IsDBNull(Rd("tb2_G0F327")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F327")), "0")
        F328.Text = IIf(Not IsDBNull(Rd("tb2_G0F328")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F328")), "0")
        F330.Text = IIf(Not IsDBNull(Rd("tb2_G0F330")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F330")), "0")
        F331.Text = IIf(Not IsDBNull(Rd("tb2_G0F331")), String.Format("{0:###,###,##0}", Rd("tb2_G0F331")), "0")
        F332.Text = IIf(Not IsDBNull(Rd("tb2_G0F332")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F332")), "0")
        F333.Text = IIf(Not IsDBNull(Rd("tb2_G0F333")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F333")), "0")
        F334.Text = IIf(Not IsDBNull(Rd("tb2_G0F334")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F334")), "0")
        F336.Text = IIf(Not IsDBNull(Rd("tb2_G0F336")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F336")), "0")
        F337.Text = IIf(Not IsDBNull(Rd("tb2_G0F337")), String.Format("{0:###,###,##0}", Rd("tb2_G0F337")), "0")
        F338.Text = IIf(Not IsDBNull(Rd("tb2_G0F338")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F338")), "0")
        F339.Text = IIf(Not IsDBNull(Rd("tb2_G0F339")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F339")), "0")
        F341.Text = IIf(Not IsDBNull(Rd("tb2_G0F341")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F341")), "0")
        F354.Text = IIf(Not IsDBNull(Rd("tb2_G0F354")), String.Format("{0:###,###,##0}", Rd("tb2_G0F354")), "0")
        F355.Text = IIf(Not IsDBNull(Rd("tb2_G0F355")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F355")), "0")
        F356.Text = IIf(Not IsDBNull(Rd("tb2_G0F356")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F356")), "0")
        F357.Text = IIf(Not IsDBNull(Rd("tb2_G0F357")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F357")), "0")
        F359.Text = IIf(Not IsDBNull(Rd("tb2_G0F359")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F359")), "0")
        F360.Text = IIf(Not IsDBNull(Rd("tb2_G0F360")), String.Format("{0:###,###,##0}", Rd("tb2_G0F360")), "0")
        F361.Text = IIf(Not IsDBNull(Rd("tb2_G0F361")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F361")), "0")
        F362.Text = IIf(Not IsDBNull(Rd("tb2_G0F362")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F362")), "0")
        F363.Text = IIf(Not IsDBNull(Rd("tb2_G0F363")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F363")), "0")
        F365.Text = IIf(Not IsDBNull(Rd("tb2_G0F365")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F365")), "0")
        F366.Text = IIf(Not IsDBNull(Rd("tb2_G0F366")), String.Format("{0:###,###,##0}", Rd("tb2_G0F366")), "0")
        F367.Text = IIf(Not IsDBNull(Rd("tb2_G0F367")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F367")), "0")
        F368.Text = IIf(Not IsDBNull(Rd("tb2_G0F368")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F368")), "0")
        F369.Text = IIf(Not IsDBNull(Rd("tb2_G0F369")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F369")), "0")
        F371.Text = IIf(Not IsDBNull(Rd("tb2_G0F371")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F371")), "0")
        F372.Text = IIf(Not IsDBNull(Rd("tb2_G0F372")), String.Format("{0:###,###,##0}", Rd("tb2_G0F372")), "0")
        F373.Text = IIf(Not IsDBNull(Rd("tb2_G0F373")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F373")), "0")
        F374.Text = IIf(Not IsDBNull(Rd("tb2_G0F374")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F374")), "0")
        F375.Text = IIf(Not IsDBNull(Rd("tb2_G0F375")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F375")), "0")
        F377.Text = IIf(Not IsDBNull(Rd("tb2_G0F377")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F377")), "0")
        ' From F31 to the end of the numeric fields, every line uses the longer pattern, including
        ' the first of each run. The displayed text is the same either way.
        F31.Text = IIf(Not IsDBNull(Rd("tb1_G0F031")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F031")), "0")
        F32.Text = IIf(Not IsDBNull(Rd("tb1_G0F032")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F032")), "0")
        F33.Text = IIf(Not IsDBNull(Rd("tb1_G0F033")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F033")), "0")
        F34.Text = IIf(Not IsDBNull(Rd("tb1_G0F034")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F034")), "0")
        ' F560 reads a tb3_ column between tb1_ reads. From here on, lines with different prefixes
        ' are interleaved, so each prefix has to be checked line by line rather than by block.
        F560.Text = IIf(Not IsDBNull(Rd("tb3_G0F560")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F560")), "0")
        F35.Text = IIf(Not IsDBNull(Rd("tb1_G0F035")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F035")), "0")
        F561.Text = IIf(Not IsDBNull(Rd("tb3_G0F561")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F561")), "0")
        F36.Text = IIf(Not IsDBNull(Rd("tb1_G0F036")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F036")), "0")
        F562.Text = IIf(Not IsDBNull(Rd("tb3_G0F562")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F562")), "0")
        F43.Text = IIf(Not IsDBNull(Rd("tb1_G0F043")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F043")), "0")
        F44.Text = IIf(Not IsDBNull(Rd("tb1_G0F044")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F044")), "0")
        F45.Text = IIf(Not IsDBNull(Rd("tb1_G0F045")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F045")), "0")
        F46.Text = IIf(Not IsDBNull(Rd("tb1_G0F046")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F046")), "0")
        F563.Text = IIf(Not IsDBNull(Rd("tb3_G0F563")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F563")), "0")
        F47.Text = IIf(Not IsDBNull(Rd("tb1_G0F047")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F047")), "0")
        F564.Text = IIf(Not IsDBNull(Rd("tb3_G0F564")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F564")), "0")
        F48.Text = IIf(Not IsDBNull(Rd("tb1_G0F048")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F048")), "0")
        F565.Text = IIf(Not IsDBNull(Rd("tb3_G0F565")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F565")), "0")
        F450.Text = IIf(Not IsDBNull(Rd("tb2_G0F450")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F450")), "0")
        F451.Text = IIf(Not IsDBNull(Rd("tb2_G0F451")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F451")), "0")
        F452.Text = IIf(Not IsDBNull(Rd("tb2_G0F452")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F452")), "0")
        F453.Text = IIf(Not IsDBNull(Rd("tb2_G0F453")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F453")), "0")
        ' F566 to F569 are read with the tb2_ prefix, while F560 to F565 and F570 to F571 use
        ' tb3_. The prefix follows each column, not the number range.
        F566.Text = IIf(Not IsDBNull(Rd("tb2_G0F566")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F566")), "0")
        F454.Text = IIf(Not IsDBNull(Rd("tb2_G0F454")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F454")), "0")
        F567.Text = IIf(Not IsDBNull(Rd("tb2_G0F567")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F567")), "0")
        F455.Text = IIf(Not IsDBNull(Rd("tb2_G0F455")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F455")), "0")
        F462.Text = IIf(Not IsDBNull(Rd("tb2_G0F462")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F462")), "0")
        F463.Text = IIf(Not IsDBNull(Rd("tb2_G0F463")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F463")), "0")
        F464.Text = IIf(Not IsDBNull(Rd("tb2_G0F464")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F464")), "0")
        F465.Text = IIf(Not IsDBNull(Rd("tb2_G0F465")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F465")), "0")
        F568.Text = IIf(Not IsDBNull(Rd("tb2_G0F568")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F568")), "0")
        F466.Text = IIf(Not IsDBNull(Rd("tb2_G0F466")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F466")), "0")
        F569.Text = IIf(Not IsDBNull(Rd("tb2_G0F569")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F569")), "0")
        F467.Text = IIf(Not IsDBNull(Rd("tb2_G0F467")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0F467")), "0")
        ' F64 is the last tb1_ numeric column read. Only the two tb3_ fields F570 and F571 follow
        ' before the note fields.
        F64.Text = IIf(Not IsDBNull(Rd("tb1_G0F064")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0F064")), "0")
        F570.Text = IIf(Not IsDBNull(Rd("tb3_G0F570")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F570")), "0")
        ' F571 is the last formatted field. Once it is set, every F control named in this method
        ' holds this row's value, so none keeps text from an earlier row.
        F571.Text = IIf(Not IsDBNull(Rd("tb3_G0F571")), String.Format("{0:###,###,###,##0}", Rd("tb3_G0F571")), "0")
        備考１01.Text = IIf(Not IsDBNull(Rd("tb1_MSG101")), Rd("tb1_MSG101"), "")
        備考１02.Text = IIf(Not IsDBNull(Rd("tb1_MSG102")), Rd("tb1_MSG102"), "")
        備考１03.Text = IIf(Not IsDBNull(Rd("tb1_MSG103")), Rd("tb1_MSG103"), "")

        ' Slot 0 is set to an empty string so that indexes 1 to 5 line up with the tb1_ to tb5_
        ' stamps.
        gupdchk(0) = ""
        ' Unlike the fields above, the stamps get no DBNull check, so the row must carry all five.
        ' That includes tb4 and tb5, although no other column of theirs is read here.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' gupdchk is not declared in this method. The stamps therefore land in an array that
        ' outlives the call, and other members of the page can see them besides through the
        ' session.
        gupdchk(2) = Rd("tb2_UPDCHK")
        gupdchk(3) = Rd("tb3_UPDCHK")
        gupdchk(4) = Rd("tb4_UPDCHK")
        ' If this last read throws, slots 1 to 4 already hold the new row's stamps and the session
        ' assignment below never runs.
        gupdchk(5) = Rd("tb5_UPDCHK")
        ' The whole array is kept under the "UpdChk" key for the later save, which uses it to spot
        ' edits made by someone else in between. The key and the slot order must match what the
        ' save reads.
        Session("UpdChk") = gupdchk

        ' Always returns True, so callers learn of a failure above only through an exception.
        Return True
    End Function

End Class
