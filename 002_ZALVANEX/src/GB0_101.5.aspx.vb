' Copies one database row, read through ODBC, onto the page's display fields and records the row's
' change-check markers for later requests. The row carries columns from two sources, told apart by
' tb1_ and tb2_ prefixes. Gamen_Set maps each column to one field by a fixed line: integers get
' digit grouping, three rates get two decimals and three remarks get their raw text. The caller
' opens the reader and calls Read before passing it in. The method only reads the current row and
' never advances or closes the reader. After all fields are set, the member array gupdchk receives
' the two markers, and that array is placed in Session("UpdChk").
Imports System.Data.Odbc

Partial Public Class GB0画101
    Inherits System.Web.UI.Page

#Region "Gamen_Set"
    ''' <summary>
    ''' Fills every display field from one row whose columns carry a tb1_ or tb2_ prefix, then
    ''' stores both change-check markers in the session. Rd must already be positioned on a row by
    ''' Read. Each Rd("name") lookup throws if the column is absent from the query, so a renamed or
    ''' dropped column stops the method at that field. Earlier fields stay filled, later fields keep
    ''' their previous text and Session("UpdChk") is not updated. Numeric nulls show as "0" and the
    ''' three remark fields show an empty string on null. The remark values come back from IIf as
    ''' Object and are converted implicitly to String for Text.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' IIf is a function, so both branches are evaluated before the choice is made.
        ' String.Format still runs on a null column and its result is discarded; only the null
        ' test picks "0". The pattern groups digits with the current culture's separator and shows
        ' no decimals, rounding any fraction. For example, 1234567.6 becomes "1,234,568", -4500
        ' becomes "-4,500", and 0 becomes "0" because of the final 0 placeholder. A stored zero
        ' and a null therefore look the same on screen. The number of # placeholders does not cap
        ' the width, and digits beyond them are still printed.
        B174.Text = IIf(IsDBNull(Rd("tb1_G0B174")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B174")), "0")
        ' The field name drops the leading zero of the three-digit column number, so B71 pairs
        ' with G0B071 and B21 with G0B021. Only this line ties a field to its column, so renaming
        ' either side means editing it here.
        B71.Text = IIf(IsDBNull(Rd("tb1_G0B071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B071")), "0")
        ' tb2_ columns are interleaved with tb1_ columns, not grouped by table. Each assignment
        ' reads one column and writes one field, so reordering these lines does not change the
        ' result.
        B220.Text = IIf(IsDBNull(Rd("tb2_G0B220")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B220")), "0")
        ' A field reads tb2_ or tb1_ according to the prefix written here, not according to its
        ' number. B231 shows tb2_G0B231, and the query must expose the column under exactly that
        ' alias or the lookup throws.
        B231.Text = IIf(IsDBNull(Rd("tb2_G0B231")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B231")), "0")
        ' Rd returns Object, so String.Format receives the value as stored. A Decimal, Integer or
        ' Double is shaped by the pattern. A value whose type has no custom number formatting,
        ' such as a String column, ignores the pattern and shows its own text.
        B72.Text = IIf(IsDBNull(Rd("tb1_G0B072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B072")), "0")
        B175.Text = IIf(IsDBNull(Rd("tb1_G0B175")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B175")), "0")
        B186.Text = IIf(IsDBNull(Rd("tb1_G0B186")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B186")), "0")
        ' The test compares IsDBNull with False rather than using Not, and both forms behave the
        ' same. A non-null value of 0 still takes the format branch and shows "0" through the
        ' final 0 placeholder.
        B73.Text = IIf(IsDBNull(Rd("tb1_G0B073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B073")), "0")
        B21.Text = IIf(IsDBNull(Rd("tb1_G0B021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B021")), "0")
        B232.Text = IIf(IsDBNull(Rd("tb2_G0B232")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B232")), "0")
        B187.Text = IIf(IsDBNull(Rd("tb1_G0B187")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B187")), "0")
        B74.Text = IIf(IsDBNull(Rd("tb1_G0B074")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B074")), "0")
        ' Each field looks its column up twice by name, once for the null test and once for
        ' formatting. Both lookups read the same current row, so they always see the same value.
        B176.Text = IIf(IsDBNull(Rd("tb1_G0B176")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B176")), "0")
        B75.Text = IIf(IsDBNull(Rd("tb1_G0B075")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B075")), "0")
        B221.Text = IIf(IsDBNull(Rd("tb2_G0B221")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B221")), "0")
        B233.Text = IIf(IsDBNull(Rd("tb2_G0B233")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B233")), "0")
        B246.Text = IIf(IsDBNull(Rd("tb2_G0B246")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B246")), "0")
        ' IIf returns Object, and assigning it to Text relies on an implicit conversion to String.
        ' Both possible results, the "0" literal and the formatted text, are already strings, so
        ' the conversion does not change their content.
        B177.Text = IIf(IsDBNull(Rd("tb1_G0B177")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B177")), "0")
        B188.Text = IIf(IsDBNull(Rd("tb1_G0B188")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B188")), "0")
        ' B152 and B154 read columns that are not adjacent, and no field reads G0B153. A column
        ' with that name in the result would simply go unused, because every read here names its
        ' column explicitly.
        B152.Text = IIf(IsDBNull(Rd("tb1_G0B152")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B152")), "0")
        B22.Text = IIf(IsDBNull(Rd("tb1_G0B022")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B022")), "0")
        B234.Text = IIf(IsDBNull(Rd("tb2_G0B234")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B234")), "0")
        ' No format provider is passed, so group separators follow the current culture of the
        ' thread handling the request. Under a culture that groups with a period, 1234567 shows as
        ' "1.234.567", and the same stored value can render differently for different users.
        B189.Text = IIf(IsDBNull(Rd("tb1_G0B189")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B189")), "0")
        B154.Text = IIf(IsDBNull(Rd("tb1_G0B154")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B154")), "0")
        B23.Text = IIf(IsDBNull(Rd("tb1_G0B023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B023")), "0")
        B235.Text = IIf(IsDBNull(Rd("tb2_G0B235")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B235")), "0")
        B190.Text = IIf(IsDBNull(Rd("tb1_G0B190")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B190")), "0")
        ' A negative value keeps its sign in front of the first digit, and grouping applies only
        ' to the digits. For example, -1234 shows "-1,234".
        B77.Text = IIf(IsDBNull(Rd("tb1_G0B077")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B077")), "0")
        B30.Text = IIf(IsDBNull(Rd("tb1_G0B030")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B030")), "0")
        B78.Text = IIf(IsDBNull(Rd("tb1_G0B078")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B078")), "0")
        ' From here the lines alternate between tb1_ and tb2_ columns. The order only decides
        ' which field is filled first, which matters only when a later lookup throws and stops the
        ' method.
        B293.Text = IIf(IsDBNull(Rd("tb2_G0B293")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B293")), "0")
        B79.Text = IIf(IsDBNull(Rd("tb1_G0B079")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B079")), "0")
        B294.Text = IIf(IsDBNull(Rd("tb2_G0B294")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B294")), "0")
        B80.Text = IIf(IsDBNull(Rd("tb1_G0B080")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B080")), "0")
        B295.Text = IIf(IsDBNull(Rd("tb2_G0B295")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B295")), "0")
        B305.Text = IIf(IsDBNull(Rd("tb2_G0B305")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B305")), "0")
        B296.Text = IIf(IsDBNull(Rd("tb2_G0B296")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B296")), "0")
        B306.Text = IIf(IsDBNull(Rd("tb2_G0B306")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B306")), "0")
        ' B473 to B477 read five consecutive tb2_ columns whose numbers lie well above the other
        ' tb2_ columns here. The tb2_ part of the query must still supply all five under these
        ' aliases.
        B473.Text = IIf(IsDBNull(Rd("tb2_G0B473")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B473")), "0")
        B474.Text = IIf(IsDBNull(Rd("tb2_G0B474")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B474")), "0")
        B475.Text = IIf(IsDBNull(Rd("tb2_G0B475")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B475")), "0")
        B476.Text = IIf(IsDBNull(Rd("tb2_G0B476")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B476")), "0")
        B477.Text = IIf(IsDBNull(Rd("tb2_G0B477")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B477")), "0")
        B81.Text = IIf(IsDBNull(Rd("tb1_G0B081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B081")), "0")
        B297.Text = IIf(IsDBNull(Rd("tb2_G0B297")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B297")), "0")
        B82.Text = IIf(IsDBNull(Rd("tb1_G0B082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B082")), "0")
        B298.Text = IIf(IsDBNull(Rd("tb2_G0B298")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B298")), "0")
        B247.Text = IIf(IsDBNull(Rd("tb2_G0B247")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B247")), "0")
        ' Fractions are rounded, not truncated, so a column holding 99.6 shows "100". A displayed
        ' figure can therefore differ from the stored value by up to half a unit.
        B207.Text = IIf(IsDBNull(Rd("tb1_G0B207")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B207")), "0")
        B156.Text = IIf(IsDBNull(Rd("tb1_G0B156")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B156")), "0")
        B299.Text = IIf(IsDBNull(Rd("tb2_G0B299")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B299")), "0")
        B83.Text = IIf(IsDBNull(Rd("tb1_G0B083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B083")), "0")
        B33.Text = IIf(IsDBNull(Rd("tb1_G0B033")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B033")), "0")
        B84.Text = IIf(IsDBNull(Rd("tb1_G0B084")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B084")), "0")
        B208.Text = IIf(IsDBNull(Rd("tb1_G0B208")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B208")), "0")
        B301.Text = IIf(IsDBNull(Rd("tb2_G0B301")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B301")), "0")
        B210.Text = IIf(IsDBNull(Rd("tb1_G0B210")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B210")), "0")
        B85.Text = IIf(IsDBNull(Rd("tb1_G0B085")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B085")), "0")
        B209.Text = IIf(IsDBNull(Rd("tb1_G0B209")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B209")), "0")
        B302.Text = IIf(IsDBNull(Rd("tb2_G0B302")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B302")), "0")
        B211.Text = IIf(IsDBNull(Rd("tb1_G0B211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B211")), "0")
        B307.Text = IIf(IsDBNull(Rd("tb2_G0B307")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B307")), "0")
        ' YB4_2, YB5_2 and YB6_2 follow a different naming scheme, with GYB columns and a numeric
        ' suffix. They still use the same tb1_ source and integer pattern as the G0B fields around
        ' them.
        YB4_2.Text = IIf(IsDBNull(Rd("tb1_GYB4_2")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB4_2")), "0")
        B308.Text = IIf(IsDBNull(Rd("tb2_G0B308")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B308")), "0")
        YB5_2.Text = IIf(IsDBNull(Rd("tb1_GYB5_2")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB5_2")), "0")
        B309.Text = IIf(IsDBNull(Rd("tb2_G0B309")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B309")), "0")
        YB6_2.Text = IIf(IsDBNull(Rd("tb1_GYB6_2")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB6_2")), "0")
        B310.Text = IIf(IsDBNull(Rd("tb2_G0B310")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B310")), "0")
        ' Every lookup is by name, so the order in which the query returns its columns does not
        ' matter. Only the aliases must match, and extra columns in the result have no effect
        ' here.
        B318.Text = IIf(IsDBNull(Rd("tb2_G0B318")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B318")), "0")
        B35.Text = IIf(IsDBNull(Rd("tb1_G0B035")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B035")), "0")
        B311.Text = IIf(IsDBNull(Rd("tb2_G0B311")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B311")), "0")
        B319.Text = IIf(IsDBNull(Rd("tb2_G0B319")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B319")), "0")
        B300.Text = IIf(IsDBNull(Rd("tb2_G0B300")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B300")), "0")
        B303.Text = IIf(IsDBNull(Rd("tb2_G0B303")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B303")), "0")
        B304.Text = IIf(IsDBNull(Rd("tb2_G0B304")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B304")), "0")
        B312.Text = IIf(IsDBNull(Rd("tb2_G0B312")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B312")), "0")
        B320.Text = IIf(IsDBNull(Rd("tb2_G0B320")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B320")), "0")
        ' A tb1_ field follows the same null rule as a tb2_ field: a DBNull column becomes the
        ' literal "0". Because that literal is fixed, culture has no effect on what a null field
        ' shows.
        B37.Text = IIf(IsDBNull(Rd("tb1_G0B037")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B037")), "0")
        B313.Text = IIf(IsDBNull(Rd("tb2_G0B313")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B313")), "0")
        B322.Text = IIf(IsDBNull(Rd("tb2_G0B322")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B322")), "0")
        B314.Text = IIf(IsDBNull(Rd("tb2_G0B314")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B314")), "0")
        B321.Text = IIf(IsDBNull(Rd("tb2_G0B321")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B321")), "0")
        B323.Text = IIf(IsDBNull(Rd("tb2_G0B323")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B323")), "0")
        B39.Text = IIf(IsDBNull(Rd("tb1_G0B039")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B039")), "0")
        B315.Text = IIf(IsDBNull(Rd("tb2_G0B315")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B315")), "0")
        B90.Text = IIf(IsDBNull(Rd("tb1_G0B090")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B090")), "0")
        B254.Text = IIf(IsDBNull(Rd("tb2_G0B254")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B254")), "0")
        B255.Text = IIf(IsDBNull(Rd("tb2_G0B255")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B255")), "0")
        B316.Text = IIf(IsDBNull(Rd("tb2_G0B316")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B316")), "0")
        B317.Text = IIf(IsDBNull(Rd("tb2_G0B317")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B317")), "0")
        B91.Text = IIf(IsDBNull(Rd("tb1_G0B091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B091")), "0")
        B93.Text = IIf(IsDBNull(Rd("tb1_G0B093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B093")), "0")
        B259.Text = IIf(IsDBNull(Rd("tb2_G0B259")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B259")), "0")
        B201.Text = IIf(IsDBNull(Rd("tb1_G0B201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B201")), "0")
        ' This pattern has one more leading # than the others but produces the same text, since
        ' grouping repeats for any length. For example, 12345678901 shows as "12,345,678,901"
        ' under either pattern.
        B226.Text = IIf(IsDBNull(Rd("tb2_G0B226")) = False, String.Format("{0:#,###,###,###,##0}", Rd("tb2_G0B226")), "0")
        B244.Text = IIf(IsDBNull(Rd("tb2_G0B244")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B244")), "0")
        B229.Text = IIf(IsDBNull(Rd("tb2_G0B229")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B229")), "0")
        ' B256 is one of four fields, with B226, B40 and B95, that use the pattern with the extra
        ' leading #. For any value, their output matches the standard pattern used elsewhere.
        B256.Text = IIf(IsDBNull(Rd("tb2_G0B256")) = False, String.Format("{0:#,###,###,###,##0}", Rd("tb2_G0B256")), "0")
        B260.Text = IIf(IsDBNull(Rd("tb2_G0B260")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B260")), "0")
        B257.Text = IIf(IsDBNull(Rd("tb2_G0B257")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B257")), "0")
        B36.Text = IIf(IsDBNull(Rd("tb1_G0B036")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B036")), "0")
        B185.Text = IIf(IsDBNull(Rd("tb1_G0B185")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B185")), "0")
        B38.Text = IIf(IsDBNull(Rd("tb1_G0B038")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B038")), "0")
        B94.Text = IIf(IsDBNull(Rd("tb1_G0B094")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B094")), "0")
        ' The wider pattern here applies to a tb1_ column, so the choice of pattern is not tied to
        ' the table a field comes from.
        B40.Text = IIf(IsDBNull(Rd("tb1_G0B040")) = False, String.Format("{0:#,###,###,###,##0}", Rd("tb1_G0B040")), "0")
        B92.Text = IIf(IsDBNull(Rd("tb1_G0B092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B092")), "0")
        B325.Text = IIf(IsDBNull(Rd("tb2_G0B325")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B325")), "0")
        B95.Text = IIf(IsDBNull(Rd("tb1_G0B095")) = False, String.Format("{0:#,###,###,###,##0}", Rd("tb1_G0B095")), "0")
        B41.Text = IIf(IsDBNull(Rd("tb1_G0B041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B041")), "0")
        B42.Text = IIf(IsDBNull(Rd("tb1_G0B042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B042")), "0")
        B43.Text = IIf(IsDBNull(Rd("tb1_G0B043")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B043")), "0")
        B44.Text = IIf(IsDBNull(Rd("tb1_G0B044")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B044")), "0")
        ' From B96 down to B138 the fields read tb1_ columns 096 to 138 without a gap, one line
        ' each. Nothing loops over the numbers, so adding or dropping a column in that range means
        ' adding or dropping its line here.
        B96.Text = IIf(IsDBNull(Rd("tb1_G0B096")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B096")), "0")
        B97.Text = IIf(IsDBNull(Rd("tb1_G0B097")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B097")), "0")
        B98.Text = IIf(IsDBNull(Rd("tb1_G0B098")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B098")), "0")
        B99.Text = IIf(IsDBNull(Rd("tb1_G0B099")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B099")), "0")
        B100.Text = IIf(IsDBNull(Rd("tb1_G0B100")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B100")), "0")
        B101.Text = IIf(IsDBNull(Rd("tb1_G0B101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B101")), "0")
        B102.Text = IIf(IsDBNull(Rd("tb1_G0B102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B102")), "0")
        B103.Text = IIf(IsDBNull(Rd("tb1_G0B103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B103")), "0")
        B104.Text = IIf(IsDBNull(Rd("tb1_G0B104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B104")), "0")
        B105.Text = IIf(IsDBNull(Rd("tb1_G0B105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B105")), "0")
        B106.Text = IIf(IsDBNull(Rd("tb1_G0B106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B106")), "0")
        B107.Text = IIf(IsDBNull(Rd("tb1_G0B107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B107")), "0")
        B108.Text = IIf(IsDBNull(Rd("tb1_G0B108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B108")), "0")
        B109.Text = IIf(IsDBNull(Rd("tb1_G0B109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B109")), "0")
        B110.Text = IIf(IsDBNull(Rd("tb1_G0B110")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B110")), "0")
        B111.Text = IIf(IsDBNull(Rd("tb1_G0B111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B111")), "0")
        B112.Text = IIf(IsDBNull(Rd("tb1_G0B112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B112")), "0")
        ' Each assignment replaces the field's Text outright. Nothing a user typed into the field
        ' beforehand is kept once this method runs over it.
        B113.Text = IIf(IsDBNull(Rd("tb1_G0B113")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B113")), "0")
        B114.Text = IIf(IsDBNull(Rd("tb1_G0B114")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B114")), "0")
        B115.Text = IIf(IsDBNull(Rd("tb1_G0B115")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B115")), "0")
        B116.Text = IIf(IsDBNull(Rd("tb1_G0B116")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B116")), "0")
        B117.Text = IIf(IsDBNull(Rd("tb1_G0B117")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B117")), "0")
        B118.Text = IIf(IsDBNull(Rd("tb1_G0B118")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B118")), "0")
        B119.Text = IIf(IsDBNull(Rd("tb1_G0B119")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B119")), "0")
        B120.Text = IIf(IsDBNull(Rd("tb1_G0B120")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B120")), "0")
        B121.Text = IIf(IsDBNull(Rd("tb1_G0B121")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B121")), "0")
        B122.Text = IIf(IsDBNull(Rd("tb1_G0B122")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B122")), "0")
        B123.Text = IIf(IsDBNull(Rd("tb1_G0B123")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B123")), "0")
        B124.Text = IIf(IsDBNull(Rd("tb1_G0B124")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B124")), "0")
        B125.Text = IIf(IsDBNull(Rd("tb1_G0B125")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B125")), "0")
        B126.Text = IIf(IsDBNull(Rd("tb1_G0B126")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B126")), "0")
        B127.Text = IIf(IsDBNull(Rd("tb1_G0B127")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B127")), "0")
        B128.Text = IIf(IsDBNull(Rd("tb1_G0B128")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B128")), "0")
        B129.Text = IIf(IsDBNull(Rd("tb1_G0B129")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B129")), "0")
        B130.Text = IIf(IsDBNull(Rd("tb1_G0B130")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B130")), "0")
        B131.Text = IIf(IsDBNull(Rd("tb1_G0B131")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B131")), "0")
        B132.Text = IIf(IsDBNull(Rd("tb1_G0B132")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B132")), "0")
        B133.Text = IIf(IsDBNull(Rd("tb1_G0B133")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B133")), "0")
        B134.Text = IIf(IsDBNull(Rd("tb1_G0B134")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B134")), "0")
        B135.Text = IIf(IsDBNull(Rd("tb1_G0B135")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B135")), "0")
        B136.Text = IIf(IsDBNull(Rd("tb1_G0B136")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B136")), "0")
        B137.Text = IIf(IsDBNull(Rd("tb1_G0B137")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B137")), "0")
        B138.Text = IIf(IsDBNull(Rd("tb1_G0B138")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B138")), "0")
        ' B278 to B282 read five consecutive tb2_ columns, and the lines below return to tb1_. A
        ' thrown lookup anywhere in this block leaves every field after it, including the rates
        ' and remarks, with its earlier text.
        B278.Text = IIf(IsDBNull(Rd("tb2_G0B278")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B278")), "0")
        B279.Text = IIf(IsDBNull(Rd("tb2_G0B279")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B279")), "0")
        B280.Text = IIf(IsDBNull(Rd("tb2_G0B280")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B280")), "0")
        B281.Text = IIf(IsDBNull(Rd("tb2_G0B281")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B281")), "0")
        B282.Text = IIf(IsDBNull(Rd("tb2_G0B282")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B282")), "0")
        ' B159 to B163 and then B139 to B143 close the integer fields. They are placed after B138
        ' in the code rather than in column order, and this placement does not change any value.
        B159.Text = IIf(IsDBNull(Rd("tb1_G0B159")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B159")), "0")
        B160.Text = IIf(IsDBNull(Rd("tb1_G0B160")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B160")), "0")
        B161.Text = IIf(IsDBNull(Rd("tb1_G0B161")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B161")), "0")
        B162.Text = IIf(IsDBNull(Rd("tb1_G0B162")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B162")), "0")
        B163.Text = IIf(IsDBNull(Rd("tb1_G0B163")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B163")), "0")
        B139.Text = IIf(IsDBNull(Rd("tb1_G0B139")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B139")), "0")
        B140.Text = IIf(IsDBNull(Rd("tb1_G0B140")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B140")), "0")
        B141.Text = IIf(IsDBNull(Rd("tb1_G0B141")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B141")), "0")
        B142.Text = IIf(IsDBNull(Rd("tb1_G0B142")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B142")), "0")
        B143.Text = IIf(IsDBNull(Rd("tb1_G0B143")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B143")), "0")
        ' Rates keep exactly two decimals with the culture's decimal separator. For example, 5.5
        ' shows "5.50", 0.126 shows "0.13", and 1234.5 shows "1234.50" with no grouping, because
        ' this pattern has no comma. A null rate shows "0", not "0.00", so a null and a stored
        ' zero do not render alike here, unlike the integer fields.
        B率1.Text = IIf(IsDBNull(Rd("tb1_RITU01")) = False, String.Format("{0:##0.00}", Rd("tb1_RITU01")), "0")
        ' The 0 before the decimal point keeps a leading zero for rates under one, so 0.5 shows
        ' "0.50". A rate of 0.004 shows "0.00", which still differs from the "0" shown for a null
        ' rate.
        B率2.Text = IIf(IsDBNull(Rd("tb1_RITU02")) = False, String.Format("{0:##0.00}", Rd("tb1_RITU02")), "0")
        ' Rates of 1000 or more still print every integer digit with no separator, so 12345.678
        ' shows "12345.68". The # signs only mark optional digits and set no limit.
        B率3.Text = IIf(IsDBNull(Rd("tb1_RITU03")) = False, String.Format("{0:##0.00}", Rd("tb1_RITU03")), "0")
        ' YB7_1 through YB9_1 return to the integer pattern, so their tb1_GYB columns get the same
        ' grouped, rounded display as the G0B fields. No field reads a YB9_2 partner.
        YB7_1.Text = IIf(IsDBNull(Rd("tb1_GYB7_1")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB7_1")), "0")
        YB7_2.Text = IIf(IsDBNull(Rd("tb1_GYB7_2")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB7_2")), "0")
        YB8_1.Text = IIf(IsDBNull(Rd("tb1_GYB8_1")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB8_1")), "0")
        YB8_2.Text = IIf(IsDBNull(Rd("tb1_GYB8_2")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB8_2")), "0")
        ' This is the last numeric field, so all numeric fields are already set before the first
        ' remark column is read. A remark lookup that throws leaves the numbers updated but the
        ' remarks and markers unchanged.
        YB9_1.Text = IIf(IsDBNull(Rd("tb1_GYB9_1")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB9_1")), "0")
        備考01.Text = IIf(IsDBNull(Rd("tb1_MSG101")) = False, Rd("tb1_MSG101"), "")
        備考02.Text = IIf(IsDBNull(Rd("tb1_MSG102")) = False, Rd("tb1_MSG102"), "")
        備考03.Text = IIf(IsDBNull(Rd("tb1_MSG103")) = False, Rd("tb1_MSG103"), "")
        ' The slot positions are fixed here: 0 is left empty, 1 holds the tb1 marker and 2 the tb2
        ' marker. gupdchk must have at least three elements, or these assignments throw
        ' IndexOutOfRangeException.
        gupdchk(0) = ""
        ' The markers are read without the DBNull check used for every display field above.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' The tb2_ marker is read after the tb1_ one, so an absent tb1_UPDCHK column throws before
        ' this line and gupdchk(2) keeps its earlier value. Each marker is stored as read,
        ' converted only as far as the array's element type requires.
        gupdchk(2) = Rd("tb2_UPDCHK")
        ' The session is written only after every field has been filled, so the stored markers
        ' belong to the values now on screen. An exception earlier in the method leaves the
        ' previous session value in place.
        Session("UpdChk") = gupdchk
        ' No path in this method returns False; a failure surfaces as an exception instead.
        Return True
    End Function
#End Region

End Class
