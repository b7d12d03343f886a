' Copies the current row of a database reader onto the page. Each numeric column becomes grouped
' text in the label with the same number, or "0" when the column is null. The three message
' columns go into their labels as plain text, and the five UPDCHK columns are gathered into
' gupdchk and stored in session state under "UpdChk". Data moves one way, from the reader's
' current row to the controls, then the array, then the session, with no branching apart from the
' null test on each field. Lines are grouped by table prefix in screen order rather than numeric
' order, and each line stands alone, so a line can be added, removed or moved without touching the
' others.
Imports System.Data.Odbc
Imports G比較.帳票出力
Imports CARISDBI
Imports KLUtillity

Partial Public Class GC0画61
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills every amount label, the three message labels and the update-stamp array from the
    ''' single row Rd is on. Rd must already be positioned on a row by a successful Read, because
    ''' this method never calls Read. Each column is fetched by name, so the query behind Rd has to
    ''' return every tb1_ to tb5_ name used below. A missing name throws partway through, leaving
    ''' the labels before it set and the ones after it untouched.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As System.Data.Common.DbDataReader) As Boolean

        ' IIf is an ordinary function, not a short-circuit operator, so both the String.Format
        ' call and the "0" are evaluated before the DBNull test picks one. The format call
        ' therefore also runs when the column is null, and the test only decides which of the two
        ' results is kept. Every amount line below works the same way.
        C001.Text = IIf(Not IsDBNull(Rd("tb1_G0C001")),
                                            String.Format("{0:###,###,##0}", Rd("tb1_G0C001")),
                                            "0")
        ' This longer pattern gives the same text for every value as the shorter one on the first
        ' field of each run of five. Grouping and overflow digits behave identically in both, so
        ' swapping one pattern for the other changes nothing on screen.
        C002.Text = IIf(Not IsDBNull(Rd("tb1_G0C002")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C002")),
                                            "0")
        ' The column name appears twice on each line, once for the null test and once for the
        ' format call, and each use is a separate lookup by name on the current row. Renaming an
        ' alias means changing both places. If only one changes, the lookup throws, or the test
        ' and the shown value come from different columns.
        C003.Text = IIf(Not IsDBNull(Rd("tb1_G0C003")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C003")),
                                            "0")
        ' Worked example under a culture whose group separator is a comma: a stored 1234567 passes
        ' the null test, and the pattern turns it into "1,234,567". The leading # places print
        ' nothing when they have no digits to show, so 42 gives "42" with no padding or leading
        ' separators.
        C004.Text = IIf(Not IsDBNull(Rd("tb1_G0C004")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C004")),
                                            "0")
        ' The column read after G0C004 is G0C006, so G0C005 is not read by this method. Most
        ' groups of five in the tb1 to tb4 blocks end this way, with the fifth label two numbers
        ' past the fourth. The numbers therefore do not form a continuous range.
        C006.Text = IIf(Not IsDBNull(Rd("tb1_G0C006")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C006")),
                                            "0")
        ' The next group starts with C181 rather than C007, so the order of these lines follows
        ' the screen layout, not the column numbers: 001 to 006, then 181 to 186, then 094 to 098,
        ' then 007 to 012. Each assignment is independent, so reordering lines only changes which
        ' labels are already filled when a lookup throws partway through.
        C181.Text = IIf(Not IsDBNull(Rd("tb1_G0C181")),
                                            String.Format("{0:###,###,##0}", Rd("tb1_G0C181")),
                                            "0")
        ' A stored zero and a null both end up as "0". The null branch supplies the literal, and
        ' the final 0 placeholder in the pattern forces one digit for a zero value. The screen
        ' therefore cannot tell a missing amount from an amount of zero.
        C182.Text = IIf(Not IsDBNull(Rd("tb1_G0C182")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C182")),
                                            "0")
        ' Negative amounts keep their minus sign in front of the first digit, so -1234 becomes
        ' "-1,234". The pattern has no section separator, so negatives and positives share the
        ' same grouping.
        C183.Text = IIf(Not IsDBNull(Rd("tb1_G0C183")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C183")),
                                            "0")
        ' String.Format is called without a format provider, so the group separator comes from the
        ' current culture of the thread serving the request. Under a culture that groups with a
        ' period, 1234567 shows as "1.234.567", and every amount on the page follows that setting.
        C184.Text = IIf(Not IsDBNull(Rd("tb1_G0C184")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C184")),
                                            "0")
        ' The pattern has no decimal places, so a fractional amount is rounded to a whole number
        ' for display. For example, 1234.6 shows as "1,235" and 1234.4 as "1,234", and the
        ' fraction does not appear anywhere on the screen.
        C186.Text = IIf(Not IsDBNull(Rd("tb1_G0C186")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C186")),
                                            "0")
        ' This group holds only four labels, C094, C095, C096 and C098, and G0C097 is not read.
        ' After C098 the lines return to C007, the second group of tb1 columns, which again starts
        ' with the shorter pattern.
        C094.Text = IIf(Not IsDBNull(Rd("tb1_G0C094")),
                                            String.Format("{0:###,###,##0}", Rd("tb1_G0C094")),
                                            "0")
        ' Digits beyond the placeholders are still printed and grouped. For example, 12345678901
        ' becomes "12,345,678,901" with this pattern and also with the shorter pattern on C094.
        C095.Text = IIf(Not IsDBNull(Rd("tb1_G0C095")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C095")),
                                            "0")
        ' The format specifier takes effect only when the column arrives as a numeric type. If a
        ' column came back as text, String.Format would copy the text as stored, so "1234567"
        ' would stay ungrouped. The shown result therefore depends on the column type the query
        ' returns.
        C096.Text = IIf(Not IsDBNull(Rd("tb1_G0C096")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C096")),
                                            "0")
        ' IIf returns Object, so the chosen string reaches the label's Text property through a
        ' conversion. Both branches are strings here, so the conversion never alters the text that
        ' was picked.
        C098.Text = IIf(Not IsDBNull(Rd("tb1_G0C098")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C098")),
                                            "0")
        C007.Text = IIf(Not IsDBNull(Rd("tb1_G0C007")),
                                            String.Format("{0:###,###,##0}", Rd("tb1_G0C007")),
                                            "0")
        C008.Text = IIf(Not IsDBNull(Rd("tb1_G0C008")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C008")),
                                            "0")
        C009.Text = IIf(Not IsDBNull(Rd("tb1_G0C009")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C009")),
                                            "0")
        C010.Text = IIf(Not IsDBNull(Rd("tb1_G0C010")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C010")),
                                            "0")
        ' C012 closes the group begun at C007, and G0C011 is not read, matching the gap at the
        ' fifth label of the first group.
        C012.Text = IIf(Not IsDBNull(Rd("tb1_G0C012")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C012")),
                                            "0")
        ' From here the amounts come from the tb5_ columns of the same row, so the one query
        ' behind Rd returns the columns of all five tables side by side. The prefix selects the
        ' table, and the number after G0C matches the label it fills, so C510 shows tb5_G0C510.
        ' Renaming a column alias means changing the matching line here.
        C510.Text = IIf(Not IsDBNull(Rd("tb5_G0C510")),
                                            String.Format("{0:###,###,##0}", Rd("tb5_G0C510")),
                                            "0")
        ' Unlike the tb1 groups, the tb5 numbers in this block have no gaps: 510 to 514, 515 to
        ' 519, 520 to 524 and 525 to 529. Each group has the shorter pattern on its first label.
        C511.Text = IIf(Not IsDBNull(Rd("tb5_G0C511")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C511")),
                                            "0")
        C512.Text = IIf(Not IsDBNull(Rd("tb5_G0C512")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C512")),
                                            "0")
        C513.Text = IIf(Not IsDBNull(Rd("tb5_G0C513")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C513")),
                                            "0")
        C514.Text = IIf(Not IsDBNull(Rd("tb5_G0C514")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C514")),
                                            "0")
        C515.Text = IIf(Not IsDBNull(Rd("tb5_G0C515")),
                                            String.Format("{0:###,###,##0}", Rd("tb5_G0C515")),
                                            "0")
        C516.Text = IIf(Not IsDBNull(Rd("tb5_G0C516")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C516")),
                                            "0")
        C517.Text = IIf(Not IsDBNull(Rd("tb5_G0C517")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C517")),
                                            "0")
        C518.Text = IIf(Not IsDBNull(Rd("tb5_G0C518")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C518")),
                                            "0")
        C519.Text = IIf(Not IsDBNull(Rd("tb5_G0C519")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C519")),
                                            "0")
        C520.Text = IIf(Not IsDBNull(Rd("tb5_G0C520")),
                                            String.Format("{0:###,###,##0}", Rd("tb5_G0C520")),
                                            "0")
        C521.Text = IIf(Not IsDBNull(Rd("tb5_G0C521")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C521")),
                                            "0")
        C522.Text = IIf(Not IsDBNull(Rd("tb5_G0C522")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C522")),
                                            "0")
        C523.Text = IIf(Not IsDBNull(Rd("tb5_G0C523")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C523")),
                                            "0")
        C524.Text = IIf(Not IsDBNull(Rd("tb5_G0C524")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C524")),
                                            "0")
        ' C525 leads the last group of this tb5 block. After C529, no tb5 column is read again
        ' until C530 further down.
        C525.Text = IIf(Not IsDBNull(Rd("tb5_G0C525")),
                                            String.Format("{0:###,###,##0}", Rd("tb5_G0C525")),
                                            "0")
        C526.Text = IIf(Not IsDBNull(Rd("tb5_G0C526")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C526")),
                                            "0")
        C527.Text = IIf(Not IsDBNull(Rd("tb5_G0C527")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C527")),
                                            "0")
        C528.Text = IIf(Not IsDBNull(Rd("tb5_G0C528")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C528")),
                                            "0")
        C529.Text = IIf(Not IsDBNull(Rd("tb5_G0C529")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C529")),
                                            "0")
        ' After C529 the lines go back to tb1 columns. Switching prefixes needs nothing extra,
        ' because every lookup is by name on the same current row and the reader is never advanced
        ' between lines.
        C013.Text = IIf(Not IsDBNull(Rd("tb1_G0C013")),
                                            String.Format("{0:###,###,##0}", Rd("tb1_G0C013")),
                                            "0")
        ' IsDBNull is true only for DBNull.Value. A text column holding an empty string counts as
        ' present and is handed to String.Format, so its label would show an empty string rather
        ' than "0".
        C014.Text = IIf(Not IsDBNull(Rd("tb1_G0C014")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C014")),
                                            "0")
        C015.Text = IIf(Not IsDBNull(Rd("tb1_G0C015")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C015")),
                                            "0")
        C016.Text = IIf(Not IsDBNull(Rd("tb1_G0C016")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C016")),
                                            "0")
        C018.Text = IIf(Not IsDBNull(Rd("tb1_G0C018")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C018")),
                                            "0")
        C019.Text = IIf(Not IsDBNull(Rd("tb1_G0C019")),
                                            String.Format("{0:###,###,##0}", Rd("tb1_G0C019")),
                                            "0")
        C020.Text = IIf(Not IsDBNull(Rd("tb1_G0C020")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C020")),
                                            "0")
        C021.Text = IIf(Not IsDBNull(Rd("tb1_G0C021")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C021")),
                                            "0")
        C022.Text = IIf(Not IsDBNull(Rd("tb1_G0C022")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C022")),
                                            "0")
        C024.Text = IIf(Not IsDBNull(Rd("tb1_G0C024")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C024")),
                                            "0")
        ' The C144 group skips two numbers. It reads 144 to 147 and then 150, so neither G0C148
        ' nor G0C149 is read.
        C144.Text = IIf(Not IsDBNull(Rd("tb1_G0C144")),
                                            String.Format("{0:###,###,##0}", Rd("tb1_G0C144")),
                                            "0")
        C145.Text = IIf(Not IsDBNull(Rd("tb1_G0C145")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C145")),
                                            "0")
        C146.Text = IIf(Not IsDBNull(Rd("tb1_G0C146")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C146")),
                                            "0")
        C147.Text = IIf(Not IsDBNull(Rd("tb1_G0C147")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C147")),
                                            "0")
        C150.Text = IIf(Not IsDBNull(Rd("tb1_G0C150")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C150")),
                                            "0")
        ' C099 leads the group of 099 to 102 plus 104, skipping G0C103. The last tb1 group before
        ' the next tb5 block follows it, running 025 to 028 and then 030.
        C099.Text = IIf(Not IsDBNull(Rd("tb1_G0C099")),
                                            String.Format("{0:###,###,##0}", Rd("tb1_G0C099")),
                                            "0")
        C100.Text = IIf(Not IsDBNull(Rd("tb1_G0C100")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C100")),
                                            "0")
        C101.Text = IIf(Not IsDBNull(Rd("tb1_G0C101")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C101")),
                                            "0")
        C102.Text = IIf(Not IsDBNull(Rd("tb1_G0C102")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C102")),
                                            "0")
        C104.Text = IIf(Not IsDBNull(Rd("tb1_G0C104")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C104")),
                                            "0")
        C025.Text = IIf(Not IsDBNull(Rd("tb1_G0C025")),
                                            String.Format("{0:###,###,##0}", Rd("tb1_G0C025")),
                                            "0")
        C026.Text = IIf(Not IsDBNull(Rd("tb1_G0C026")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C026")),
                                            "0")
        C027.Text = IIf(Not IsDBNull(Rd("tb1_G0C027")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C027")),
                                            "0")
        C028.Text = IIf(Not IsDBNull(Rd("tb1_G0C028")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C028")),
                                            "0")
        C030.Text = IIf(Not IsDBNull(Rd("tb1_G0C030")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb1_G0C030")),
                                            "0")
        '新たに追加→［市町村民税（均等割）］
        C530.Text = IIf(Not IsDBNull(Rd("tb5_G0C530")),
                                            String.Format("{0:###,###,##0}", Rd("tb5_G0C530")),
                                            "0")
        C531.Text = IIf(Not IsDBNull(Rd("tb5_G0C531")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C531")),
                                            "0")
        ' Each call overwrites every label named in this method, so calling it again with a reader
        ' on another row replaces all of them. A label not named here keeps whatever text it
        ' already had.
        C532.Text = IIf(Not IsDBNull(Rd("tb5_G0C532")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C532")),
                                            "0")
        C533.Text = IIf(Not IsDBNull(Rd("tb5_G0C533")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C533")),
                                            "0")
        C534.Text = IIf(Not IsDBNull(Rd("tb5_G0C534")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C534")),
                                            "0")
        C535.Text = IIf(Not IsDBNull(Rd("tb5_G0C535")),
                                            String.Format("{0:###,###,##0}", Rd("tb5_G0C535")),
                                            "0")
        C536.Text = IIf(Not IsDBNull(Rd("tb5_G0C536")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C536")),
                                            "0")
        C537.Text = IIf(Not IsDBNull(Rd("tb5_G0C537")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C537")),
                                            "0")
        C538.Text = IIf(Not IsDBNull(Rd("tb5_G0C538")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C538")),
                                            "0")
        C539.Text = IIf(Not IsDBNull(Rd("tb5_G0C539")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C539")),
                                            "0")
        ' The group led by C540 has only four labels, 540 to 543. The next group starts at C544
        ' with the shorter pattern, so from here the tb5 runs are 544 to 548, then 627 to 631,
        ' then 549 to 553 and 554 to 558.
        C540.Text = IIf(Not IsDBNull(Rd("tb5_G0C540")),
                                            String.Format("{0:###,###,##0}", Rd("tb5_G0C540")),
                                            "0")
        C541.Text = IIf(Not IsDBNull(Rd("tb5_G0C541")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C541")),
                                            "0")
        C542.Text = IIf(Not IsDBNull(Rd("tb5_G0C542")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C542")),
                                            "0")
        C543.Text = IIf(Not IsDBNull(Rd("tb5_G0C543")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C543")),
                                            "0")
        C544.Text = IIf(Not IsDBNull(Rd("tb5_G0C544")),
                                            String.Format("{0:###,###,##0}", Rd("tb5_G0C544")),
                                            "0")
        C545.Text = IIf(Not IsDBNull(Rd("tb5_G0C545")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C545")),
                                            "0")
        C546.Text = IIf(Not IsDBNull(Rd("tb5_G0C546")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C546")),
                                            "0")
        C547.Text = IIf(Not IsDBNull(Rd("tb5_G0C547")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C547")),
                                            "0")
        C548.Text = IIf(Not IsDBNull(Rd("tb5_G0C548")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C548")),
                                            "0")
        '新たに追加→［所得税］，［合計］
        C627.Text = IIf(Not IsDBNull(Rd("tb5_G0C627")),
                                            String.Format("{0:###,###,##0}", Rd("tb5_G0C627")),
                                            "0")
        ' The 627 to 631 group sits between C548 and C549, so tb5 numbers do not appear in numeric
        ' order here; the placement follows the screen. Moving these five lines would change only
        ' the fill order.
        C628.Text = IIf(Not IsDBNull(Rd("tb5_G0C628")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C628")),
                                            "0")
        C629.Text = IIf(Not IsDBNull(Rd("tb5_G0C629")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C629")),
                                            "0")
        C630.Text = IIf(Not IsDBNull(Rd("tb5_G0C630")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C630")),
                                            "0")
        C631.Text = IIf(Not IsDBNull(Rd("tb5_G0C631")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C631")),
                                            "0")
        C549.Text = IIf(Not IsDBNull(Rd("tb5_G0C549")),
                                            String.Format("{0:###,###,##0}", Rd("tb5_G0C549")),
                                            "0")
        C550.Text = IIf(Not IsDBNull(Rd("tb5_G0C550")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C550")),
                                            "0")
        ' C549 and C554 lead the last two tb5 groups, each of five consecutive numbers. The tb5
        ' columns read in this block end at G0C558.
        C551.Text = IIf(Not IsDBNull(Rd("tb5_G0C551")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C551")),
                                            "0")
        C552.Text = IIf(Not IsDBNull(Rd("tb5_G0C552")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C552")),
                                            "0")
        C553.Text = IIf(Not IsDBNull(Rd("tb5_G0C553")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C553")),
                                            "0")
        C554.Text = IIf(Not IsDBNull(Rd("tb5_G0C554")),
                                            String.Format("{0:###,###,##0}", Rd("tb5_G0C554")),
                                            "0")
        C555.Text = IIf(Not IsDBNull(Rd("tb5_G0C555")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C555")),
                                            "0")
        C556.Text = IIf(Not IsDBNull(Rd("tb5_G0C556")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C556")),
                                            "0")
        C557.Text = IIf(Not IsDBNull(Rd("tb5_G0C557")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C557")),
                                            "0")
        C558.Text = IIf(Not IsDBNull(Rd("tb5_G0C558")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb5_G0C558")),
                                            "0")
        ' From here the amounts come from the tb2_ columns of the same row. The label number again
        ' matches the number after G0C in the column name.
        C187.Text = IIf(Not IsDBNull(Rd("tb2_G0C187")),
                                            String.Format("{0:###,###,##0}", Rd("tb2_G0C187")),
                                            "0")
        ' The tb2 block starts with 187 to 190 and then 192, skipping G0C191 in the same way as
        ' the tb1 groups.
        C188.Text = IIf(Not IsDBNull(Rd("tb2_G0C188")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C188")),
                                            "0")
        C189.Text = IIf(Not IsDBNull(Rd("tb2_G0C189")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C189")),
                                            "0")
        C190.Text = IIf(Not IsDBNull(Rd("tb2_G0C190")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C190")),
                                            "0")
        C192.Text = IIf(Not IsDBNull(Rd("tb2_G0C192")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C192")),
                                            "0")
        C193.Text = IIf(Not IsDBNull(Rd("tb2_G0C193")),
                                            String.Format("{0:###,###,##0}", Rd("tb2_G0C193")),
                                            "0")
        C194.Text = IIf(Not IsDBNull(Rd("tb2_G0C194")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C194")),
                                            "0")
        C195.Text = IIf(Not IsDBNull(Rd("tb2_G0C195")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C195")),
                                            "0")
        C196.Text = IIf(Not IsDBNull(Rd("tb2_G0C196")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C196")),
                                            "0")
        C198.Text = IIf(Not IsDBNull(Rd("tb2_G0C198")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C198")),
                                            "0")
        ' This tb2 group has four labels, 199 to 201 and 203, so G0C202 is not read. The following
        ' group jumps to 216, so columns 204 to 215 are not read by this method.
        C199.Text = IIf(Not IsDBNull(Rd("tb2_G0C199")),
                                            String.Format("{0:###,###,##0}", Rd("tb2_G0C199")),
                                            "0")
        C200.Text = IIf(Not IsDBNull(Rd("tb2_G0C200")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C200")),
                                            "0")
        C201.Text = IIf(Not IsDBNull(Rd("tb2_G0C201")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C201")),
                                            "0")
        C203.Text = IIf(Not IsDBNull(Rd("tb2_G0C203")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C203")),
                                            "0")
        C216.Text = IIf(Not IsDBNull(Rd("tb2_G0C216")),
                                            String.Format("{0:###,###,##0}", Rd("tb2_G0C216")),
                                            "0")
        ' C216 leads the group of 216 to 219 and 221, skipping G0C220.
        C217.Text = IIf(Not IsDBNull(Rd("tb2_G0C217")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C217")),
                                            "0")
        C218.Text = IIf(Not IsDBNull(Rd("tb2_G0C218")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C218")),
                                            "0")
        C219.Text = IIf(Not IsDBNull(Rd("tb2_G0C219")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C219")),
                                            "0")
        C221.Text = IIf(Not IsDBNull(Rd("tb2_G0C221")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C221")),
                                            "0")
        C222.Text = IIf(Not IsDBNull(Rd("tb2_G0C222")),
                                            String.Format("{0:###,###,##0}", Rd("tb2_G0C222")),
                                            "0")
        ' The tb2 groups from C222 on keep the same shape of four consecutive numbers plus one:
        ' 222 to 225 and 227, then 228 to 231 and 233.
        C223.Text = IIf(Not IsDBNull(Rd("tb2_G0C223")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C223")),
                                            "0")
        C224.Text = IIf(Not IsDBNull(Rd("tb2_G0C224")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C224")),
                                            "0")
        C225.Text = IIf(Not IsDBNull(Rd("tb2_G0C225")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C225")),
                                            "0")
        C227.Text = IIf(Not IsDBNull(Rd("tb2_G0C227")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C227")),
                                            "0")
        C228.Text = IIf(Not IsDBNull(Rd("tb2_G0C228")),
                                            String.Format("{0:###,###,##0}", Rd("tb2_G0C228")),
                                            "0")
        C229.Text = IIf(Not IsDBNull(Rd("tb2_G0C229")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C229")),
                                            "0")
        C230.Text = IIf(Not IsDBNull(Rd("tb2_G0C230")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C230")),
                                            "0")
        C231.Text = IIf(Not IsDBNull(Rd("tb2_G0C231")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C231")),
                                            "0")
        C233.Text = IIf(Not IsDBNull(Rd("tb2_G0C233")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C233")),
                                            "0")
        '@000001　レイアウト変更 S
        C234.Text = IIf(Not IsDBNull(Rd("tb2_G0C234")),
                                            String.Format("{0:###,###,##0}", Rd("tb2_G0C234")),
                                            "0")
        '@000001　レイアウト変更 E
        C235.Text = IIf(Not IsDBNull(Rd("tb2_G0C235")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C235")),
                                            "0")
        ' C234 leads a five-label group, 234 to 237 and 239, so the tb2 block ends without reading
        ' G0C238.
        C236.Text = IIf(Not IsDBNull(Rd("tb2_G0C236")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C236")),
                                            "0")
        C237.Text = IIf(Not IsDBNull(Rd("tb2_G0C237")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C237")),
                                            "0")
        C239.Text = IIf(Not IsDBNull(Rd("tb2_G0C239")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb2_G0C239")),
                                            "0")
        ' From here the amounts come from the tb3_ columns of the same row, following the same
        ' name-to-label matching.
        C241.Text = IIf(Not IsDBNull(Rd("tb3_G0C241")),
                                            String.Format("{0:###,###,##0}", Rd("tb3_G0C241")),
                                            "0")
        ' The tb3 block begins with 241 to 244 and 246, again leaving out the fifth number,
        ' G0C245.
        C242.Text = IIf(Not IsDBNull(Rd("tb3_G0C242")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C242")),
                                            "0")
        C243.Text = IIf(Not IsDBNull(Rd("tb3_G0C243")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C243")),
                                            "0")
        C244.Text = IIf(Not IsDBNull(Rd("tb3_G0C244")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C244")),
                                            "0")
        C246.Text = IIf(Not IsDBNull(Rd("tb3_G0C246")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C246")),
                                            "0")
        C247.Text = IIf(Not IsDBNull(Rd("tb3_G0C247")),
                                            String.Format("{0:###,###,##0}", Rd("tb3_G0C247")),
                                            "0")
        ' C247 starts the second tb3 group, 247 to 250 and 252, so G0C251 is not read.
        C248.Text = IIf(Not IsDBNull(Rd("tb3_G0C248")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C248")),
                                            "0")
        C249.Text = IIf(Not IsDBNull(Rd("tb3_G0C249")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C249")),
                                            "0")
        C250.Text = IIf(Not IsDBNull(Rd("tb3_G0C250")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C250")),
                                            "0")
        C252.Text = IIf(Not IsDBNull(Rd("tb3_G0C252")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C252")),
                                            "0")
        ' The group led by C253 holds four labels, 253 to 255 and 257. The next line jumps to
        ' C270, so columns 258 to 269 are not read. The S and E markers span six lines, from C257
        ' through the whole 270 to 275 group.
        C253.Text = IIf(Not IsDBNull(Rd("tb3_G0C253")),
                                            String.Format("{0:###,###,##0}", Rd("tb3_G0C253")),
                                            "0")
        C254.Text = IIf(Not IsDBNull(Rd("tb3_G0C254")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C254")),
                                            "0")
        C255.Text = IIf(Not IsDBNull(Rd("tb3_G0C255")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C255")),
                                            "0")
        '@000001　レイアウト変更 S
        C257.Text = IIf(Not IsDBNull(Rd("tb3_G0C257")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C257")),
                                            "0")

        C270.Text = IIf(Not IsDBNull(Rd("tb3_G0C270")),
                                            String.Format("{0:###,###,##0}", Rd("tb3_G0C270")),
                                            "0")
        C271.Text = IIf(Not IsDBNull(Rd("tb3_G0C271")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C271")),
                                            "0")
        C272.Text = IIf(Not IsDBNull(Rd("tb3_G0C272")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C272")),
                                            "0")
        C273.Text = IIf(Not IsDBNull(Rd("tb3_G0C273")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C273")),
                                            "0")
        C275.Text = IIf(Not IsDBNull(Rd("tb3_G0C275")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C275")),
                                            "0")
        '@000001　レイアウト変更 E
        C276.Text = IIf(Not IsDBNull(Rd("tb3_G0C276")),
                                            String.Format("{0:###,###,##0}", Rd("tb3_G0C276")),
                                            "0")
        C277.Text = IIf(Not IsDBNull(Rd("tb3_G0C277")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C277")),
                                            "0")
        C278.Text = IIf(Not IsDBNull(Rd("tb3_G0C278")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C278")),
                                            "0")
        C279.Text = IIf(Not IsDBNull(Rd("tb3_G0C279")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C279")),
                                            "0")
        C281.Text = IIf(Not IsDBNull(Rd("tb3_G0C281")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C281")),
                                            "0")
        ' From C282 the tb3 groups run 282 to 285 with 287, then 288 to 291 with 293. Each leaves
        ' out one number before its last label.
        C282.Text = IIf(Not IsDBNull(Rd("tb3_G0C282")),
                                            String.Format("{0:###,###,##0}", Rd("tb3_G0C282")),
                                            "0")
        C283.Text = IIf(Not IsDBNull(Rd("tb3_G0C283")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C283")),
                                            "0")
        C284.Text = IIf(Not IsDBNull(Rd("tb3_G0C284")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C284")),
                                            "0")
        C285.Text = IIf(Not IsDBNull(Rd("tb3_G0C285")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C285")),
                                            "0")
        C287.Text = IIf(Not IsDBNull(Rd("tb3_G0C287")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C287")),
                                            "0")
        C288.Text = IIf(Not IsDBNull(Rd("tb3_G0C288")),
                                            String.Format("{0:###,###,##0}", Rd("tb3_G0C288")),
                                            "0")
        C289.Text = IIf(Not IsDBNull(Rd("tb3_G0C289")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C289")),
                                            "0")
        C290.Text = IIf(Not IsDBNull(Rd("tb3_G0C290")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C290")),
                                            "0")
        C291.Text = IIf(Not IsDBNull(Rd("tb3_G0C291")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C291")),
                                            "0")
        C293.Text = IIf(Not IsDBNull(Rd("tb3_G0C293")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb3_G0C293")),
                                            "0")
        ' From here to the messages the amounts come from the tb4_ columns of the same row.
        C295.Text = IIf(Not IsDBNull(Rd("tb4_G0C295")),
                                            String.Format("{0:###,###,##0}", Rd("tb4_G0C295")),
                                            "0")
        ' The tb4 block opens with 295 to 298 and then 300, so G0C299 is not read.
        C296.Text = IIf(Not IsDBNull(Rd("tb4_G0C296")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C296")),
                                            "0")
        C297.Text = IIf(Not IsDBNull(Rd("tb4_G0C297")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C297")),
                                            "0")
        C298.Text = IIf(Not IsDBNull(Rd("tb4_G0C298")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C298")),
                                            "0")
        C300.Text = IIf(Not IsDBNull(Rd("tb4_G0C300")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C300")),
                                            "0")
        C301.Text = IIf(Not IsDBNull(Rd("tb4_G0C301")),
                                            String.Format("{0:###,###,##0}", Rd("tb4_G0C301")),
                                            "0")
        C302.Text = IIf(Not IsDBNull(Rd("tb4_G0C302")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C302")),
                                            "0")
        C303.Text = IIf(Not IsDBNull(Rd("tb4_G0C303")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C303")),
                                            "0")
        C304.Text = IIf(Not IsDBNull(Rd("tb4_G0C304")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C304")),
                                            "0")
        C306.Text = IIf(Not IsDBNull(Rd("tb4_G0C306")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C306")),
                                            "0")
        ' The C307 group has four labels, 307 to 309 and 311. The next line jumps to C324, leaving
        ' 312 to 323 unread here.
        C307.Text = IIf(Not IsDBNull(Rd("tb4_G0C307")),
                                            String.Format("{0:###,###,##0}", Rd("tb4_G0C307")),
                                            "0")
        C308.Text = IIf(Not IsDBNull(Rd("tb4_G0C308")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C308")),
                                            "0")
        C309.Text = IIf(Not IsDBNull(Rd("tb4_G0C309")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C309")),
                                            "0")
        C311.Text = IIf(Not IsDBNull(Rd("tb4_G0C311")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C311")),
                                            "0")
        C324.Text = IIf(Not IsDBNull(Rd("tb4_G0C324")),
                                            String.Format("{0:###,###,##0}", Rd("tb4_G0C324")),
                                            "0")
        C325.Text = IIf(Not IsDBNull(Rd("tb4_G0C325")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C325")),
                                            "0")
        C326.Text = IIf(Not IsDBNull(Rd("tb4_G0C326")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C326")),
                                            "0")
        C327.Text = IIf(Not IsDBNull(Rd("tb4_G0C327")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C327")),
                                            "0")
        C329.Text = IIf(Not IsDBNull(Rd("tb4_G0C329")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C329")),
                                            "0")
        C330.Text = IIf(Not IsDBNull(Rd("tb4_G0C330")),
                                            String.Format("{0:###,###,##0}", Rd("tb4_G0C330")),
                                            "0")
        ' The tb4 groups from C324 to C347 follow the regular shape of four consecutive numbers
        ' and a fifth two past the fourth: 324 to 327 and 329, 330 to 333 and 335, 336 to 339 and
        ' 341, 342 to 345 and 347.
        C331.Text = IIf(Not IsDBNull(Rd("tb4_G0C331")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C331")),
                                            "0")
        C332.Text = IIf(Not IsDBNull(Rd("tb4_G0C332")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C332")),
                                            "0")
        C333.Text = IIf(Not IsDBNull(Rd("tb4_G0C333")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C333")),
                                            "0")
        C335.Text = IIf(Not IsDBNull(Rd("tb4_G0C335")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C335")),
                                            "0")
        C336.Text = IIf(Not IsDBNull(Rd("tb4_G0C336")),
                                            String.Format("{0:###,###,##0}", Rd("tb4_G0C336")),
                                            "0")
        C337.Text = IIf(Not IsDBNull(Rd("tb4_G0C337")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C337")),
                                            "0")
        C338.Text = IIf(Not IsDBNull(Rd("tb4_G0C338")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C338")),
                                            "0")
        C339.Text = IIf(Not IsDBNull(Rd("tb4_G0C339")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C339")),
                                            "0")
        C341.Text = IIf(Not IsDBNull(Rd("tb4_G0C341")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C341")),
                                            "0")
        C342.Text = IIf(Not IsDBNull(Rd("tb4_G0C342")),
                                            String.Format("{0:###,###,##0}", Rd("tb4_G0C342")),
                                            "0")
        C343.Text = IIf(Not IsDBNull(Rd("tb4_G0C343")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C343")),
                                            "0")
        C344.Text = IIf(Not IsDBNull(Rd("tb4_G0C344")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C344")),
                                            "0")
        C345.Text = IIf(Not IsDBNull(Rd("tb4_G0C345")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C345")),
                                            "0")
        ' C347 is the last amount. Every amount line above uses the same null rule and one of two
        ' equivalent patterns. A new line can be copied from any of them, changing the label, the
        ' prefix and the number in both lookups.
        C347.Text = IIf(Not IsDBNull(Rd("tb4_G0C347")),
                                            String.Format("{0:###,###,###,##0}", Rd("tb4_G0C347")),
                                            "0")

        'エラーメッセージテキストの設定
        MSG101.Text = IIf(Not IsDBNull(Rd("tb1_MSG101")),
                                            Rd("tb1_MSG101"),
                                            "")
        ' The three message columns are copied as returned, with no number formatting. A null
        ' becomes an empty string, so the label shows nothing rather than "0" as the amounts do.
        ' MSG101 above follows the same rule.
        MSG102.Text = IIf(Not IsDBNull(Rd("tb1_MSG102")),
                                            Rd("tb1_MSG102"),
                                            "")
        ' The messages carry the tb1_ prefix, so they come from the same part of the row as the
        ' first amounts. A message stored as an empty string and one stored as null look the same
        ' on screen.
        MSG103.Text = IIf(Not IsDBNull(Rd("tb1_MSG103")),
                                            Rd("tb1_MSG103"),
                                            "")
        ' Slot 0 is left blank, and slots 1 to 5 hold the stamps of tb1 to tb5 in that order.
        ' Index n therefore always stands for table tbn, and any code reading the session array
        ' has to use the same numbering.
        gupdchk(0) = ""
        ' The stamps come from the same row as the amounts shown above, so the values on screen
        ' and the stamps describe one read of the data. They are kept so that a later save can
        ' detect a change made after this read.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Unlike every amount and message, the stamp columns are read with no DBNull test, so a
        ' null stamp is not replaced by a default before it reaches the array.
        gupdchk(2) = Rd("tb2_UPDCHK")
        ' Slot 3 takes the tb3 stamp, so the slot number stays equal to the prefix number. Code
        ' that skips slot 0 and counts from 1 meets the tables in prefix order.
        gupdchk(3) = Rd("tb3_UPDCHK")
        ' Reading a stamp by name throws if the query does not return that alias. Because the
        ' session write comes after these lines, a throw here leaves the earlier session array in
        ' place while the labels already show the new row.
        gupdchk(4) = Rd("tb4_UPDCHK")
        ' Slot 5 is the last one written, so gupdchk must accept indexes 0 to 5, six slots, for
        ' these assignments to succeed.
        gupdchk(5) = Rd("tb5_UPDCHK")
        ' The session entry is written only after every label above has been filled. If any column
        ' read throws first, Session("UpdChk") keeps whatever array an earlier fill stored. The
        ' whole array, including the blank slot 0, goes under the single key "UpdChk".
        Session("UpdChk") = gupdchk

        ' The result is always True. A failure leaves the method as an exception rather than as
        ' False, so testing the result for False never detects a problem here.
        Return True
    End Function

End Class
