' Fills a page's display controls from one row of an ODBC query that returns columns of two tables
' under tb1_ and tb2_ aliases. The caller runs the query and moves the reader onto the row.
' Gamen_Set never calls Read, so each call shows exactly one record. Amounts and rates become
' display text through fixed patterns, and nulls become "0" or an empty string. Only after every
' control is filled are the two tables' change markers put into the gupdchk array and stored in
' Session under "UpdChk".
Option Explicit On
Imports System
Imports System.Data.Odbc
Imports System.Data.SqlClient
Partial Public Class GB0画81
    Inherits System.Web.UI.Page

#Region "画面セット"
    ''' <summary>
    ''' Copies one row that has already been read into the screen controls, then saves the row's
    ''' change markers in the session. The reader must already be on a row through Read. Every
    ''' column is looked up by name, so the query has to return each field under its tb1_ or tb2_
    ''' alias. A missing alias throws rather than showing zero. No line reads another control, so
    ''' the order of the assignments does not matter.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' Whole amounts use this pattern, which groups digits in threes and always shows at least
        ' one digit: 1234567 shows as "1,234,567", 0 as "0" and -5000 as "-5,000". Fractional
        ' values are rounded to whole units. IIf evaluates both branches, so Format also runs for
        ' a null value and its result is thrown away. IIf returns Object, so each Text assignment
        ' depends on an implicit conversion to String. Showing "0" for null makes a missing value
        ' look the same as a stored zero.
        B174.Text = IIf(Not IsDBNull(Rd("tb1_G0B174")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B174")), "0")
        ' Control names drop the leading zeros of the column number, so B71 reads tb1_G0B071, not
        ' tb1_G0B71.
        B71.Text = IIf(Not IsDBNull(Rd("tb1_G0B071")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B071")), "0")
        ' Fields named tb2_ come from the second table in the query. Lines for the two tables are
        ' mixed freely here, and moving a line does not change which table a value comes from.
        B220.Text = IIf(Not IsDBNull(Rd("tb2_G0B220")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B220")), "0")
        ' Here tb2_ fields run from G0B220 to G0B473, while tb1_ amount fields run from G0B021 to
        ' G0B211. To pick the alias for a field of a given number, look at which list it is
        ' already in rather than at its position here.
        B231.Text = IIf(Not IsDBNull(Rd("tb2_G0B231")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B231")), "0")
        B72.Text = IIf(Not IsDBNull(Rd("tb1_G0B072")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B072")), "0")
        B175.Text = IIf(Not IsDBNull(Rd("tb1_G0B175")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B175")), "0")
        ' Each column is looked up when its own line runs. If a lookup throws, the controls above
        ' it already hold the new row's text and the ones below still hold their earlier text.
        ' Session is not updated either, because that step comes last.
        B186.Text = IIf(Not IsDBNull(Rd("tb1_G0B186")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B186")), "0")
        B73.Text = IIf(Not IsDBNull(Rd("tb1_G0B073")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B073")), "0")
        B21.Text = IIf(Not IsDBNull(Rd("tb1_G0B021")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B021")), "0")
        B232.Text = IIf(Not IsDBNull(Rd("tb2_G0B232")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B232")), "0")
        B187.Text = IIf(Not IsDBNull(Rd("tb1_G0B187")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B187")), "0")
        B74.Text = IIf(Not IsDBNull(Rd("tb1_G0B074")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B074")), "0")
        ' Each line reads the same column twice, once for the null test and once for formatting.
        ' Both reads see the same row, because the reader is not moved inside this method.
        B176.Text = IIf(Not IsDBNull(Rd("tb1_G0B176")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B176")), "0")
        B75.Text = IIf(Not IsDBNull(Rd("tb1_G0B075")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B075")), "0")
        B221.Text = IIf(Not IsDBNull(Rd("tb2_G0B221")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B221")), "0")
        B233.Text = IIf(Not IsDBNull(Rd("tb2_G0B233")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B233")), "0")
        B246.Text = IIf(Not IsDBNull(Rd("tb2_G0B246")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B246")), "0")
        B177.Text = IIf(Not IsDBNull(Rd("tb1_G0B177")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B177")), "0")
        B188.Text = IIf(Not IsDBNull(Rd("tb1_G0B188")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B188")), "0")
        ' The numbered controls are not filled in numeric order. Adding a field means adding its
        ' own line anywhere in the method with the matching alias, since nothing here loops over
        ' the numbers.
        B152.Text = IIf(Not IsDBNull(Rd("tb1_G0B152")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B152")), "0")
        B22.Text = IIf(Not IsDBNull(Rd("tb1_G0B022")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B022")), "0")
        B234.Text = IIf(Not IsDBNull(Rd("tb2_G0B234")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B234")), "0")
        B189.Text = IIf(Not IsDBNull(Rd("tb1_G0B189")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B189")), "0")
        B154.Text = IIf(Not IsDBNull(Rd("tb1_G0B154")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B154")), "0")
        B23.Text = IIf(Not IsDBNull(Rd("tb1_G0B023")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B023")), "0")
        B235.Text = IIf(Not IsDBNull(Rd("tb2_G0B235")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B235")), "0")
        B190.Text = IIf(Not IsDBNull(Rd("tb1_G0B190")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B190")), "0")
        ' The digit pattern only takes effect when the column comes back as a number. A value that
        ' arrives as text passes through String.Format unchanged, so it appears without grouping,
        ' for example "1234567".
        B77.Text = IIf(Not IsDBNull(Rd("tb1_G0B077")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B077")), "0")
        B30.Text = IIf(Not IsDBNull(Rd("tb1_G0B030")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B030")), "0")
        B78.Text = IIf(Not IsDBNull(Rd("tb1_G0B078")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B078")), "0")
        B293.Text = IIf(Not IsDBNull(Rd("tb2_G0B293")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B293")), "0")
        B79.Text = IIf(Not IsDBNull(Rd("tb1_G0B079")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B079")), "0")
        B294.Text = IIf(Not IsDBNull(Rd("tb2_G0B294")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B294")), "0")
        ' Values under 1000 get no separator: 999 shows as "999" and 1000 as "1,000". The leftmost
        ' groups of # produce nothing when the value has fewer digits.
        B80.Text = IIf(Not IsDBNull(Rd("tb1_G0B080")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B080")), "0")
        B295.Text = IIf(Not IsDBNull(Rd("tb2_G0B295")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B295")), "0")
        B305.Text = IIf(Not IsDBNull(Rd("tb2_G0B305")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B305")), "0")
        B296.Text = IIf(Not IsDBNull(Rd("tb2_G0B296")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B296")), "0")
        B306.Text = IIf(Not IsDBNull(Rd("tb2_G0B306")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B306")), "0")
        ' B473 follows the same three-digit padding rule and the same tb2_ alias as the smaller
        ' tb2_ numbers. Its larger number needs no other handling here.
        B473.Text = IIf(Not IsDBNull(Rd("tb2_G0B473")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B473")), "0")
        B81.Text = IIf(Not IsDBNull(Rd("tb1_G0B081")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B081")), "0")
        B297.Text = IIf(Not IsDBNull(Rd("tb2_G0B297")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B297")), "0")
        B82.Text = IIf(Not IsDBNull(Rd("tb1_G0B082")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B082")), "0")
        B298.Text = IIf(Not IsDBNull(Rd("tb2_G0B298")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B298")), "0")
        B247.Text = IIf(Not IsDBNull(Rd("tb2_G0B247")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B247")), "0")
        ' Column numbers in the 200s are not only in the second table. B207 reads tb1_G0B207, so a
        ' number near the tb2_ range can still belong to tb1_.
        B207.Text = IIf(Not IsDBNull(Rd("tb1_G0B207")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B207")), "0")
        B156.Text = IIf(Not IsDBNull(Rd("tb1_G0B156")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B156")), "0")
        B299.Text = IIf(Not IsDBNull(Rd("tb2_G0B299")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B299")), "0")
        B83.Text = IIf(Not IsDBNull(Rd("tb1_G0B083")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B083")), "0")
        B33.Text = IIf(Not IsDBNull(Rd("tb1_G0B033")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B033")), "0")
        B84.Text = IIf(Not IsDBNull(Rd("tb1_G0B084")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B084")), "0")
        B208.Text = IIf(Not IsDBNull(Rd("tb1_G0B208")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B208")), "0")
        B301.Text = IIf(Not IsDBNull(Rd("tb2_G0B301")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B301")), "0")
        B210.Text = IIf(Not IsDBNull(Rd("tb1_G0B210")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B210")), "0")
        B85.Text = IIf(Not IsDBNull(Rd("tb1_G0B085")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B085")), "0")
        B209.Text = IIf(Not IsDBNull(Rd("tb1_G0B209")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B209")), "0")
        B302.Text = IIf(Not IsDBNull(Rd("tb2_G0B302")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B302")), "0")
        B211.Text = IIf(Not IsDBNull(Rd("tb1_G0B211")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B211")), "0")
        B307.Text = IIf(Not IsDBNull(Rd("tb2_G0B307")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B307")), "0")
        ' YB fields use a different column naming scheme. YB4_2 reads tb1_GYB4_2, so the control
        ' name is the column name after "tb1_G", with no "0B" and no zero padding.
        YB4_2.Text = IIf(Not IsDBNull(Rd("tb1_GYB4_2")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB4_2")), "0")
        B308.Text = IIf(Not IsDBNull(Rd("tb2_G0B308")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B308")), "0")
        ' YB5_2 follows the YB naming scheme and the ordinary amount pattern, so a stored 1234.4
        ' shows as "1,234".
        YB5_2.Text = IIf(Not IsDBNull(Rd("tb1_GYB5_2")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB5_2")), "0")
        B309.Text = IIf(Not IsDBNull(Rd("tb2_G0B309")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B309")), "0")
        YB6_2.Text = IIf(Not IsDBNull(Rd("tb1_GYB6_2")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB6_2")), "0")
        B310.Text = IIf(Not IsDBNull(Rd("tb2_G0B310")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B310")), "0")
        B318.Text = IIf(Not IsDBNull(Rd("tb2_G0B318")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B318")), "0")
        B35.Text = IIf(Not IsDBNull(Rd("tb1_G0B035")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B035")), "0")
        B311.Text = IIf(Not IsDBNull(Rd("tb2_G0B311")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B311")), "0")
        B319.Text = IIf(Not IsDBNull(Rd("tb2_G0B319")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B319")), "0")
        B300.Text = IIf(Not IsDBNull(Rd("tb2_G0B300")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B300")), "0")
        B303.Text = IIf(Not IsDBNull(Rd("tb2_G0B303")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B303")), "0")
        B304.Text = IIf(Not IsDBNull(Rd("tb2_G0B304")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B304")), "0")
        B312.Text = IIf(Not IsDBNull(Rd("tb2_G0B312")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B312")), "0")
        B320.Text = IIf(Not IsDBNull(Rd("tb2_G0B320")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B320")), "0")
        B37.Text = IIf(Not IsDBNull(Rd("tb1_G0B037")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B037")), "0")
        B313.Text = IIf(Not IsDBNull(Rd("tb2_G0B313")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B313")), "0")
        B322.Text = IIf(Not IsDBNull(Rd("tb2_G0B322")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B322")), "0")
        B314.Text = IIf(Not IsDBNull(Rd("tb2_G0B314")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B314")), "0")
        B321.Text = IIf(Not IsDBNull(Rd("tb2_G0B321")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B321")), "0")
        B323.Text = IIf(Not IsDBNull(Rd("tb2_G0B323")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B323")), "0")
        B39.Text = IIf(Not IsDBNull(Rd("tb1_G0B039")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B039")), "0")
        B315.Text = IIf(Not IsDBNull(Rd("tb2_G0B315")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B315")), "0")
        ' B90 reads tb1_G0B090. Here the padding adds a single zero, because two-digit numbers
        ' become three digits in the column name.
        B90.Text = IIf(Not IsDBNull(Rd("tb1_G0B090")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B090")), "0")
        B254.Text = IIf(Not IsDBNull(Rd("tb2_G0B254")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B254")), "0")
        B255.Text = IIf(Not IsDBNull(Rd("tb2_G0B255")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B255")), "0")
        B316.Text = IIf(Not IsDBNull(Rd("tb2_G0B316")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B316")), "0")
        B317.Text = IIf(Not IsDBNull(Rd("tb2_G0B317")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B317")), "0")
        B91.Text = IIf(Not IsDBNull(Rd("tb1_G0B091")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B091")), "0")
        B93.Text = IIf(Not IsDBNull(Rd("tb1_G0B093")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B093")), "0")
        B259.Text = IIf(Not IsDBNull(Rd("tb2_G0B259")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B259")), "0")
        ' B201 is read from the first table even though it sits among second-table lines. Only the
        ' prefix inside Rd decides which table's value is used.
        B201.Text = IIf(Not IsDBNull(Rd("tb1_G0B201")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B201")), "0")
        ' This longer pattern prints the same text as the shorter one. The number of # signs does
        ' not limit how many digits appear, so 12345678901 shows as "12,345,678,901" under either
        ' pattern.
        B226.Text = IIf(Not IsDBNull(Rd("tb2_G0B226")), String.Format("{0:#,###,###,###,##0}", Rd("tb2_G0B226")), "0")
        ' The shorter pattern comes back here. The page shows the same text whichever of the two
        ' amount patterns a line uses.
        B244.Text = IIf(Not IsDBNull(Rd("tb2_G0B244")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B244")), "0")
        B229.Text = IIf(Not IsDBNull(Rd("tb2_G0B229")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B229")), "0")
        ' B256 is one of the lines with the longer pattern. A value of 1234567890 still shows as
        ' "1,234,567,890", exactly as it would under the shorter pattern.
        B256.Text = IIf(Not IsDBNull(Rd("tb2_G0B256")), String.Format("{0:#,###,###,###,##0}", Rd("tb2_G0B256")), "0")
        B260.Text = IIf(Not IsDBNull(Rd("tb2_G0B260")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B260")), "0")
        B257.Text = IIf(Not IsDBNull(Rd("tb2_G0B257")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B257")), "0")
        B36.Text = IIf(Not IsDBNull(Rd("tb1_G0B036")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B036")), "0")
        B185.Text = IIf(Not IsDBNull(Rd("tb1_G0B185")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B185")), "0")
        B38.Text = IIf(Not IsDBNull(Rd("tb1_G0B038")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B038")), "0")
        B94.Text = IIf(Not IsDBNull(Rd("tb1_G0B094")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B094")), "0")
        ' The longer pattern also appears on tb1_ fields such as B40. The choice of pattern is
        ' made per line and is not tied to either table.
        B40.Text = IIf(Not IsDBNull(Rd("tb1_G0B040")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_G0B040")), "0")
        B92.Text = IIf(Not IsDBNull(Rd("tb1_G0B092")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B092")), "0")
        B325.Text = IIf(Not IsDBNull(Rd("tb2_G0B325")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B325")), "0")
        B95.Text = IIf(Not IsDBNull(Rd("tb1_G0B095")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_G0B095")), "0")
        B41.Text = IIf(Not IsDBNull(Rd("tb1_G0B041")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B041")), "0")
        B42.Text = IIf(Not IsDBNull(Rd("tb1_G0B042")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B042")), "0")
        B43.Text = IIf(Not IsDBNull(Rd("tb1_G0B043")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B043")), "0")
        B44.Text = IIf(Not IsDBNull(Rd("tb1_G0B044")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B044")), "0")
        B96.Text = IIf(Not IsDBNull(Rd("tb1_G0B096")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B096")), "0")
        B97.Text = IIf(Not IsDBNull(Rd("tb1_G0B097")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B097")), "0")
        B98.Text = IIf(Not IsDBNull(Rd("tb1_G0B098")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B098")), "0")
        B99.Text = IIf(Not IsDBNull(Rd("tb1_G0B099")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B099")), "0")
        ' From 100 upward the control number and the column number are written the same way, so
        ' B100 reads tb1_G0B100 with no padding added.
        B100.Text = IIf(Not IsDBNull(Rd("tb1_G0B100")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B100")), "0")
        B101.Text = IIf(Not IsDBNull(Rd("tb1_G0B101")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B101")), "0")
        B102.Text = IIf(Not IsDBNull(Rd("tb1_G0B102")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B102")), "0")
        B103.Text = IIf(Not IsDBNull(Rd("tb1_G0B103")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B103")), "0")
        B104.Text = IIf(Not IsDBNull(Rd("tb1_G0B104")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B104")), "0")
        B105.Text = IIf(Not IsDBNull(Rd("tb1_G0B105")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B105")), "0")
        B106.Text = IIf(Not IsDBNull(Rd("tb1_G0B106")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B106")), "0")
        B107.Text = IIf(Not IsDBNull(Rd("tb1_G0B107")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B107")), "0")
        B108.Text = IIf(Not IsDBNull(Rd("tb1_G0B108")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B108")), "0")
        B109.Text = IIf(Not IsDBNull(Rd("tb1_G0B109")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B109")), "0")
        B110.Text = IIf(Not IsDBNull(Rd("tb1_G0B110")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B110")), "0")
        B111.Text = IIf(Not IsDBNull(Rd("tb1_G0B111")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B111")), "0")
        B112.Text = IIf(Not IsDBNull(Rd("tb1_G0B112")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B112")), "0")
        B113.Text = IIf(Not IsDBNull(Rd("tb1_G0B113")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B113")), "0")
        B114.Text = IIf(Not IsDBNull(Rd("tb1_G0B114")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B114")), "0")
        B115.Text = IIf(Not IsDBNull(Rd("tb1_G0B115")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B115")), "0")
        B116.Text = IIf(Not IsDBNull(Rd("tb1_G0B116")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B116")), "0")
        ' B96 through B138 form an unbroken run in column order. An alias missing from the query
        ' anywhere in this run stops the method at that line.
        B117.Text = IIf(Not IsDBNull(Rd("tb1_G0B117")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B117")), "0")
        B118.Text = IIf(Not IsDBNull(Rd("tb1_G0B118")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B118")), "0")
        B119.Text = IIf(Not IsDBNull(Rd("tb1_G0B119")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B119")), "0")
        B120.Text = IIf(Not IsDBNull(Rd("tb1_G0B120")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B120")), "0")
        B121.Text = IIf(Not IsDBNull(Rd("tb1_G0B121")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B121")), "0")
        B122.Text = IIf(Not IsDBNull(Rd("tb1_G0B122")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B122")), "0")
        B123.Text = IIf(Not IsDBNull(Rd("tb1_G0B123")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B123")), "0")
        B124.Text = IIf(Not IsDBNull(Rd("tb1_G0B124")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B124")), "0")
        B125.Text = IIf(Not IsDBNull(Rd("tb1_G0B125")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B125")), "0")
        B126.Text = IIf(Not IsDBNull(Rd("tb1_G0B126")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B126")), "0")
        B127.Text = IIf(Not IsDBNull(Rd("tb1_G0B127")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B127")), "0")
        B128.Text = IIf(Not IsDBNull(Rd("tb1_G0B128")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B128")), "0")
        B129.Text = IIf(Not IsDBNull(Rd("tb1_G0B129")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B129")), "0")
        B130.Text = IIf(Not IsDBNull(Rd("tb1_G0B130")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B130")), "0")
        B131.Text = IIf(Not IsDBNull(Rd("tb1_G0B131")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B131")), "0")
        B132.Text = IIf(Not IsDBNull(Rd("tb1_G0B132")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B132")), "0")
        B133.Text = IIf(Not IsDBNull(Rd("tb1_G0B133")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B133")), "0")
        B134.Text = IIf(Not IsDBNull(Rd("tb1_G0B134")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B134")), "0")
        B135.Text = IIf(Not IsDBNull(Rd("tb1_G0B135")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B135")), "0")
        B136.Text = IIf(Not IsDBNull(Rd("tb1_G0B136")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B136")), "0")
        B137.Text = IIf(Not IsDBNull(Rd("tb1_G0B137")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B137")), "0")
        B138.Text = IIf(Not IsDBNull(Rd("tb1_G0B138")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B138")), "0")
        ' A run of tb2_ fields, B278 to B282, sits inside the tb1_ block. Their values still come
        ' from the second table's columns.
        B278.Text = IIf(Not IsDBNull(Rd("tb2_G0B278")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B278")), "0")
        B279.Text = IIf(Not IsDBNull(Rd("tb2_G0B279")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B279")), "0")
        B280.Text = IIf(Not IsDBNull(Rd("tb2_G0B280")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B280")), "0")
        B281.Text = IIf(Not IsDBNull(Rd("tb2_G0B281")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B281")), "0")
        B282.Text = IIf(Not IsDBNull(Rd("tb2_G0B282")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B282")), "0")
        ' B159 to B163 come before B139 to B143, which resume the earlier tb1_ run. This shows
        ' again that the order of lines here does not follow the column numbers.
        B159.Text = IIf(Not IsDBNull(Rd("tb1_G0B159")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B159")), "0")
        B160.Text = IIf(Not IsDBNull(Rd("tb1_G0B160")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B160")), "0")
        B161.Text = IIf(Not IsDBNull(Rd("tb1_G0B161")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B161")), "0")
        B162.Text = IIf(Not IsDBNull(Rd("tb1_G0B162")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B162")), "0")
        B163.Text = IIf(Not IsDBNull(Rd("tb1_G0B163")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B163")), "0")
        B139.Text = IIf(Not IsDBNull(Rd("tb1_G0B139")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B139")), "0")
        B140.Text = IIf(Not IsDBNull(Rd("tb1_G0B140")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B140")), "0")
        B141.Text = IIf(Not IsDBNull(Rd("tb1_G0B141")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B141")), "0")
        B142.Text = IIf(Not IsDBNull(Rd("tb1_G0B142")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B142")), "0")
        ' B143 is the last amount of the tb1_ run that continues below. After it the format
        ' switches to the two-decimal rate pattern for three lines only.
        B143.Text = IIf(Not IsDBNull(Rd("tb1_G0B143")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B143")), "0")
        ' Rates keep exactly two decimals and have no digit grouping: 12.346 shows as "12.35", 5
        ' as "5.00" and 1234.5 as "1234.50". A null rate shows "0", not "0.00", so its text
        ' differs from a stored zero rate.
        B率1.Text = IIf(Not IsDBNull(Rd("tb1_RITU01")), String.Format("{0:##0.00}", Rd("tb1_RITU01")), "0")
        ' The 0 just before the point forces a leading digit, so 0.5 shows as "0.50" and -3.456 as
        ' "-3.46". Rates get no thousands separator, unlike the amounts.
        B率2.Text = IIf(Not IsDBNull(Rd("tb1_RITU02")), String.Format("{0:##0.00}", Rd("tb1_RITU02")), "0")
        ' B率3 follows the same rate pattern. The fields use the RITU0n column names and not the
        ' G0B scheme, so their control names do not follow the column numbers.
        B率3.Text = IIf(Not IsDBNull(Rd("tb1_RITU03")), String.Format("{0:##0.00}", Rd("tb1_RITU03")), "0")
        ' YB7_1 uses the whole-number amount pattern and not the rate pattern. A stored 7.8 would
        ' show as "8".
        YB7_1.Text = IIf(Not IsDBNull(Rd("tb1_GYB7_1")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB7_1")), "0")
        YB7_2.Text = IIf(Not IsDBNull(Rd("tb1_GYB7_2")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB7_2")), "0")
        YB8_1.Text = IIf(Not IsDBNull(Rd("tb1_GYB8_1")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB8_1")), "0")
        YB8_2.Text = IIf(Not IsDBNull(Rd("tb1_GYB8_2")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB8_2")), "0")
        ' YB9_1 is the last formatted amount. The remark fields after it copy their text as it is,
        ' with no pattern, and a null remark becomes an empty string, not "0".
        YB9_1.Text = IIf(Not IsDBNull(Rd("tb1_GYB9_1")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB9_1")), "0")

        備考01.Text = IIf(Not IsDBNull(Rd("tb1_MSG101")), Rd("tb1_MSG101"), "")
        備考02.Text = IIf(Not IsDBNull(Rd("tb1_MSG102")), Rd("tb1_MSG102"), "")
        備考03.Text = IIf(Not IsDBNull(Rd("tb1_MSG103")), Rd("tb1_MSG103"), "")

        'データ設定
        gupdchk(0) = "" 'タイトル
        ' Both markers come from the same row that filled the controls, so they match the values
        ' on screen. gupdchk needs at least three slots, because slot 2 is written next.
        gupdchk(1) = Rd("tb1_UPDCHK") '共通項目テーブルUPDCHK
        ' Both markers go in as the reader returns them, without the null test and without the
        ' digit pattern the display values get. Whatever compares them later sees the stored
        ' value, not display text.
        gupdchk(2) = Rd("tb2_UPDCHK") '帳簿項目テーブルUPDCHK
        ' Stores the array under "UpdChk" and replaces whatever an earlier load put there, so only
        ' the markers of the record shown last are kept.
        Session("UpdChk") = gupdchk
        ' Always returns True. A missing column surfaces as an exception, not as False.
        Return True
    End Function
#End Region


End Class
