' Copies one row of an ODBC query result onto the page's controls. Numeric columns become grouped
' integer text, rate columns become text with two decimals, and remark columns become plain text.
' Gamen_Set is handed a reader already positioned on the row and reads every column by name from
' that row, whether the name has the tb1_ or the tb2_ prefix. A null numeric or rate column is
' shown as "0" and a null remark as an empty string. After the controls are filled, the two UPDCHK
' values go into gupdchk, which is then stored in session state under "UpdChk" so a later request
' can get back the values read here.
Imports System.Data.Odbc
Partial Public Class GB0画82
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The caller must already have called Read on Rd and got True; on an unpositioned or exhausted
    ''' reader, the first column access raises instead of returning data. Every column is looked up
    ''' by name, so a column absent from the result set raises IndexOutOfRangeException at its line.
    ''' The method then stops with the controls above that line already filled and the rest
    ''' untouched. On a normal return the result is always True, and failures reach the caller only
    ''' as exceptions.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        '-------------------------------------------------------------------------------
        '　機能：データセット処理
        '-------------------------------------------------------------------------------

        B174.Text = IIf(IsDBNull(Rd("tb1_G0B174")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B174")), "0")
        ' Each line has the same shape: IsDBNull chooses between the formatted value and the
        ' literal "0". The pattern "###,###,###,##0" puts a comma every three digits and keeps at
        ' least one digit. So 1234567 becomes "1,234,567", 5 becomes "5", 0 becomes "0" and -1500
        ' becomes "-1,500". Any fraction is rounded off, so 1234.4 shows as "1,234". A null column
        ' looks the same on screen as a real zero.
        B71.Text = IIf(IsDBNull(Rd("tb1_G0B071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B071")), "0")
        ' IIf is an ordinary function, so both of its arguments are evaluated before the choice is
        ' made, and String.Format runs even when the column is DBNull. DBNull is not IFormattable,
        ' so the pattern is ignored and an empty string comes back, which IIf then discards in
        ' favour of "0". Any replacement formatter used in this shape must also accept DBNull
        ' without raising, because the null check does not short-circuit.
        B220.Text = IIf(IsDBNull(Rd("tb2_G0B220")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B220")), "0")
        B231.Text = IIf(IsDBNull(Rd("tb2_G0B231")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B231")), "0")

        ' Each line reads the same column twice, once for the null check and once for the value.
        ' Both reads see the same value because nothing in this method advances the reader off its
        ' current row.
        B72.Text = IIf(IsDBNull(Rd("tb1_G0B072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B072")), "0")
        B175.Text = IIf(IsDBNull(Rd("tb1_G0B175")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B175")), "0")
        B186.Text = IIf(IsDBNull(Rd("tb1_G0B186")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B186")), "0")

        B73.Text = IIf(IsDBNull(Rd("tb1_G0B073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B073")), "0")
        B23.Text = IIf(IsDBNull(Rd("tb1_G0B023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B023")), "0")
        B235.Text = IIf(IsDBNull(Rd("tb2_G0B235")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B235")), "0")

        B190.Text = IIf(IsDBNull(Rd("tb1_G0B190")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B190")), "0")


        ' Controls are not cleared first, so each control listed here is overwritten on every
        ' call, while any control not listed keeps whatever text it already had.
        B74.Text = IIf(IsDBNull(Rd("tb1_G0B074")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B074")), "0")
        B24.Text = IIf(IsDBNull(Rd("tb1_G0B024")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B024")), "0")
        B236.Text = IIf(IsDBNull(Rd("tb2_G0B236")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B236")), "0")
        B191.Text = IIf(IsDBNull(Rd("tb1_G0B191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B191")), "0")

        B75.Text = IIf(IsDBNull(Rd("tb1_G0B075")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B075")), "0")
        B25.Text = IIf(IsDBNull(Rd("tb1_G0B025")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B025")), "0")
        B237.Text = IIf(IsDBNull(Rd("tb2_G0B237")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B237")), "0")
        B192.Text = IIf(IsDBNull(Rd("tb1_G0B192")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B192")), "0")

        ' Assignments are independent of one another, so their order only decides which controls
        ' are already filled if a later line raises.
        B246.Text = IIf(IsDBNull(Rd("tb2_G0B246")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B246")), "0")
        B205.Text = IIf(IsDBNull(Rd("tb1_G0B205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B205")), "0")

        ' B152 and B154 read tb1_ columns while B222 between them reads a tb2_ column. The prefix
        ' must match the name the result set actually uses, since tb1_G0B222 and tb2_G0B222 are
        ' different column names.
        B152.Text = IIf(IsDBNull(Rd("tb1_G0B152")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B152")), "0")
        B222.Text = IIf(IsDBNull(Rd("tb2_G0B222")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B222")), "0")
        B154.Text = IIf(IsDBNull(Rd("tb1_G0B154")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B154")), "0")

        ' Within a line, the column name appears twice, once in IsDBNull and once in
        ' String.Format. Renaming only one of them would null-check one column but display
        ' another. The digits in each control name match the column number padded to three digits,
        ' so B28 reads tb1_G0B028, but nothing in the code enforces that pairing.
        B28.Text = IIf(IsDBNull(Rd("tb1_G0B028")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B028")), "0")
        B77.Text = IIf(IsDBNull(Rd("tb1_G0B077")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B077")), "0")
        B328.Text = IIf(IsDBNull(Rd("tb2_G0B328")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B328")), "0")
        B329.Text = IIf(IsDBNull(Rd("tb2_G0B329")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B329")), "0")
        B331.Text = IIf(IsDBNull(Rd("tb2_G0B331")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B331")), "0")

        B78.Text = IIf(IsDBNull(Rd("tb1_G0B078")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B078")), "0")
        B30.Text = IIf(IsDBNull(Rd("tb1_G0B030")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B030")), "0")
        B241.Text = IIf(IsDBNull(Rd("tb2_G0B241")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B241")), "0")
        B195.Text = IIf(IsDBNull(Rd("tb1_G0B195")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B195")), "0")

        B79.Text = IIf(IsDBNull(Rd("tb1_G0B079")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B079")), "0")
        B223.Text = IIf(IsDBNull(Rd("tb2_G0B223")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B223")), "0")
        B80.Text = IIf(IsDBNull(Rd("tb1_G0B080")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B080")), "0")
        B224.Text = IIf(IsDBNull(Rd("tb2_G0B224")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B224")), "0")

        B84.Text = IIf(IsDBNull(Rd("tb1_G0B084")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B084")), "0")
        B207.Text = IIf(IsDBNull(Rd("tb1_G0B207")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B207")), "0")
        B243.Text = IIf(IsDBNull(Rd("tb2_G0B243")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B243")), "0")
        B228.Text = IIf(IsDBNull(Rd("tb2_G0B228")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B228")), "0")
        B85.Text = IIf(IsDBNull(Rd("tb1_G0B085")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B085")), "0")
        B299.Text = IIf(IsDBNull(Rd("tb2_G0B299")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B299")), "0")
        B330.Text = IIf(IsDBNull(Rd("tb2_G0B330")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B330")), "0")
        B332.Text = IIf(IsDBNull(Rd("tb2_G0B332")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B332")), "0")

        ' String.Format is called without a format provider, so the current thread's culture
        ' decides the separator actually printed for each comma in the pattern. Under a culture
        ' that groups with periods, 1234567 would show as "1.234.567".
        B248.Text = IIf(IsDBNull(Rd("tb2_G0B248")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B248")), "0")
        B333.Text = IIf(IsDBNull(Rd("tb2_G0B333")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B333")), "0")
        B215.Text = IIf(IsDBNull(Rd("tb1_G0B215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B215")), "0")
        B249.Text = IIf(IsDBNull(Rd("tb2_G0B249")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B249")), "0")

        B334.Text = IIf(IsDBNull(Rd("tb2_G0B334")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B334")), "0")
        B37.Text = IIf(IsDBNull(Rd("tb1_G0B037")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B037")), "0")
        B250.Text = IIf(IsDBNull(Rd("tb2_G0B250")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B250")), "0")
        B258.Text = IIf(IsDBNull(Rd("tb2_G0B258")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B258")), "0")

        B39.Text = IIf(IsDBNull(Rd("tb1_G0B039")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B039")), "0")
        B251.Text = IIf(IsDBNull(Rd("tb2_G0B251")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B251")), "0")
        B252.Text = IIf(IsDBNull(Rd("tb2_G0B252")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B252")), "0")
        B253.Text = IIf(IsDBNull(Rd("tb2_G0B253")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B253")), "0")
        B179.Text = IIf(IsDBNull(Rd("tb1_G0B179")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B179")), "0")
        B200.Text = IIf(IsDBNull(Rd("tb1_G0B200")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B200")), "0")

        ' IIf returns Object, so each Text assignment converts it implicitly to String. For the
        ' numeric columns the chosen value is already a formatted string, so that conversion
        ' leaves it as is.
        B217.Text = IIf(IsDBNull(Rd("tb1_G0B217")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B217")), "0")
        B90.Text = IIf(IsDBNull(Rd("tb1_G0B090")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B090")), "0")
        B254.Text = IIf(IsDBNull(Rd("tb2_G0B254")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B254")), "0")
        B255.Text = IIf(IsDBNull(Rd("tb2_G0B255")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B255")), "0")

        B316.Text = IIf(IsDBNull(Rd("tb2_G0B316")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B316")), "0")
        B91.Text = IIf(IsDBNull(Rd("tb1_G0B091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B091")), "0")
        B93.Text = IIf(IsDBNull(Rd("tb1_G0B093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B093")), "0")
        B259.Text = IIf(IsDBNull(Rd("tb2_G0B259")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B259")), "0")

        B201.Text = IIf(IsDBNull(Rd("tb1_G0B201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B201")), "0")
        ' "#,###,###,###,##0" has one more leading placeholder than the other lines, yet it gives
        ' the same output. Custom numeric patterns never cut off integer digits, so 12345678901
        ' shows as "12,345,678,901" under either pattern.
        B226.Text = IIf(IsDBNull(Rd("tb2_G0B226")) = False, String.Format("{0:#,###,###,###,##0}", Rd("tb2_G0B226")), "0")
        B244.Text = IIf(IsDBNull(Rd("tb2_G0B244")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B244")), "0")
        B229.Text = IIf(IsDBNull(Rd("tb2_G0B229")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B229")), "0")
        B256.Text = IIf(IsDBNull(Rd("tb2_G0B256")) = False, String.Format("{0:#,###,###,###,##0}", Rd("tb2_G0B256")), "0")
        B260.Text = IIf(IsDBNull(Rd("tb2_G0B260")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B260")), "0")
        B257.Text = IIf(IsDBNull(Rd("tb2_G0B257")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B257")), "0")

        B36.Text = IIf(IsDBNull(Rd("tb1_G0B036")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B036")), "0")
        B185.Text = IIf(IsDBNull(Rd("tb1_G0B185")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B185")), "0")
        B38.Text = IIf(IsDBNull(Rd("tb1_G0B038")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B038")), "0")
        B94.Text = IIf(IsDBNull(Rd("tb1_G0B094")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B094")), "0")

        ' B40 and B95 use the same wider pattern as B226 and B256; a value such as 1000000 gives
        ' "1,000,000" under it just as under the shorter one.
        B40.Text = IIf(IsDBNull(Rd("tb1_G0B040")) = False, String.Format("{0:#,###,###,###,##0}", Rd("tb1_G0B040")), "0")
        B92.Text = IIf(IsDBNull(Rd("tb1_G0B092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B092")), "0")
        B95.Text = IIf(IsDBNull(Rd("tb1_G0B095")) = False, String.Format("{0:#,###,###,###,##0}", Rd("tb1_G0B095")), "0")
        B41.Text = IIf(IsDBNull(Rd("tb1_G0B041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B041")), "0")
        B42.Text = IIf(IsDBNull(Rd("tb1_G0B042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B042")), "0")
        B43.Text = IIf(IsDBNull(Rd("tb1_G0B043")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B043")), "0")
        B44.Text = IIf(IsDBNull(Rd("tb1_G0B044")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B044")), "0")
        ' In this run each control reads the tb1_ column whose number equals its own, padded to
        ' three digits, so B96 uses tb1_G0B096 and B138 uses tb1_G0B138.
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

        ' These five read tb2_ columns in numeric order, from tb2_G0B278 to tb2_G0B282, each shown
        ' with the same grouped pattern and "0" for null.
        B278.Text = IIf(IsDBNull(Rd("tb2_G0B278")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B278")), "0")
        B279.Text = IIf(IsDBNull(Rd("tb2_G0B279")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B279")), "0")
        B280.Text = IIf(IsDBNull(Rd("tb2_G0B280")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B280")), "0")
        B281.Text = IIf(IsDBNull(Rd("tb2_G0B281")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B281")), "0")
        B282.Text = IIf(IsDBNull(Rd("tb2_G0B282")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B282")), "0")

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

        B283.Text = IIf(IsDBNull(Rd("tb2_G0B283")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B283")), "0")
        B284.Text = IIf(IsDBNull(Rd("tb2_G0B284")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B284")), "0")
        B285.Text = IIf(IsDBNull(Rd("tb2_G0B285")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B285")), "0")
        B286.Text = IIf(IsDBNull(Rd("tb2_G0B286")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B286")), "0")
        B287.Text = IIf(IsDBNull(Rd("tb2_G0B287")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B287")), "0")
        B288.Text = IIf(IsDBNull(Rd("tb2_G0B288")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B288")), "0")

        B180.Text = IIf(IsDBNull(Rd("tb1_G0B180")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B180")), "0")
        B181.Text = IIf(IsDBNull(Rd("tb1_G0B181")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B181")), "0")
        B182.Text = IIf(IsDBNull(Rd("tb1_G0B182")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B182")), "0")

        ' "##0.00" always prints exactly two decimals and at least one integer digit, with no
        ' thousands separator. So 12.3 becomes "12.30", 0.456 becomes "0.46" and 1234.5 becomes
        ' "1234.50". A null rate shows as "0", not "0.00", so on screen a missing rate looks
        ' different from a zero rate.
        B率1.Text = IIf(IsDBNull(Rd("tb1_RITU01")) = False, String.Format("{0:##0.00}", Rd("tb1_RITU01")), "0")
        B率2.Text = IIf(IsDBNull(Rd("tb1_RITU02")) = False, String.Format("{0:##0.00}", Rd("tb1_RITU02")), "0")
        B率3.Text = IIf(IsDBNull(Rd("tb1_RITU03")) = False, String.Format("{0:##0.00}", Rd("tb1_RITU03")), "0")

        ' These columns follow the name tb1_G plus the control name, so YB7_1 reads tb1_GYB7_1.
        ' They use the same grouped integer pattern as the B controls, with "0" for null.
        YB7_1.Text = IIf(IsDBNull(Rd("tb1_GYB7_1")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB7_1")), "0")
        YB7_2.Text = IIf(IsDBNull(Rd("tb1_GYB7_2")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB7_2")), "0")
        YB8_1.Text = IIf(IsDBNull(Rd("tb1_GYB8_1")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB8_1")), "0")
        YB8_2.Text = IIf(IsDBNull(Rd("tb1_GYB8_2")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB8_2")), "0")
        YB9_1.Text = IIf(IsDBNull(Rd("tb1_GYB9_1")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB9_1")), "0")


        備考01.Text = IIf(IsDBNull(Rd("tb1_MSG101")) = False, Rd("tb1_MSG101"), "")
        備考02.Text = IIf(IsDBNull(Rd("tb1_MSG102")) = False, Rd("tb1_MSG102"), "")
        備考03.Text = IIf(IsDBNull(Rd("tb1_MSG103")) = False, Rd("tb1_MSG103"), "")

        ' gupdchk is indexed at 0, 1 and 2, so it must already hold at least three elements before
        ' this runs or these lines raise. Slot 0 is reset to an empty string on every call, so
        ' nothing from an earlier call stays in it.
        gupdchk(0) = ""
        ' Slot 1 holds the tb1_ UPDCHK value and slot 2 the tb2_ one, so any code that reads the
        ' session array back must use the same slot order.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Both UPDCHK values come from the same row as the figures just displayed, so the stored
        ' pair matches exactly the data the page shows.
        gupdchk(2) = Rd("tb2_UPDCHK")


        ' The session entry is written only after all three slots are filled, so a later reader of
        ' "UpdChk" finds this row's values. If any earlier line raised, this assignment is skipped
        ' and the session keeps whatever entry it had before.
        Session("UpdChk") = gupdchk
        ' Reaching this line means every listed control and both UPDCHK slots were set from the
        ' current row.
        Return True

    End Function
End Class
