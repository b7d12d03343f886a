' Copies one row of a data reader into the page's text controls, then records two update-check
' values from that row in session state. Each numeric column is shown with digit grouping and no
' decimals, three ratio columns are shown with two decimals, and any database null becomes the
' text "0". Columns prefixed tb1_ and tb2_ arrive side by side in the same row, so the caller's
' query must supply both sets under exactly these names. The caller must have called Read on the
' reader and got True before calling this, because every lookup reads the current row. Controls
' are filled in a fixed sequence and the session write comes last, so that write happens only
' after every lookup above it has succeeded.
Imports System.Data.SqlClient

Partial Public Class GB0画92
    Inherits System.Web.UI.Page

    '*************************************************************
    ' 処 理 名：[画面情報の設定
    ' 関 数 名：Gamen_Set
    ' 機能詳細： 
    ' 引数   ：
    ' 戻り値 ：True-正常、False-エラー
    '*************************************************************
    Private Function Gamen_Set(ByVal Rd As System.Data.Odbc.OdbcDataReader) As Boolean

        ' IIf is an ordinary function, so both branches are evaluated before the test is applied:
        ' the format call runs even when the column is null, and its result is then dropped. The
        ' "#" placeholders suppress leading zeros while the final "0" keeps one digit, so 1234567
        ' shows as 1,234,567, zero shows as 0 and -5000 shows as -5,000. The pattern has no
        ' decimal places, so a fraction is rounded for display and 1234.6 appears as 1,235.
        B23.Text = IIf(Not IsDBNull(Rd("tb1_G0B023")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B023")), "0")
        B24.Text = IIf(Not IsDBNull(Rd("tb1_G0B024")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B024")), "0")
        B25.Text = IIf(Not IsDBNull(Rd("tb1_G0B025")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B025")), "0")
        B28.Text = IIf(Not IsDBNull(Rd("tb1_G0B028")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B028")), "0")
        B30.Text = IIf(Not IsDBNull(Rd("tb1_G0B030")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B030")), "0")
        B36.Text = IIf(Not IsDBNull(Rd("tb1_G0B036")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B036")), "0")
        B37.Text = IIf(Not IsDBNull(Rd("tb1_G0B037")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B037")), "0")
        B38.Text = IIf(Not IsDBNull(Rd("tb1_G0B038")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B038")), "0")
        B39.Text = IIf(Not IsDBNull(Rd("tb1_G0B039")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B039")), "0")
        ' This pattern has one more "#," group than its neighbours, but grouping repeats every
        ' three digits once a separator sits between digit placeholders, so both patterns give the
        ' same text; 12345678901 becomes 12,345,678,901 under either.
        B40.Text = IIf(Not IsDBNull(Rd("tb1_G0B040")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_G0B040")), "0")
        B41.Text = IIf(Not IsDBNull(Rd("tb1_G0B041")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B041")), "0")
        B42.Text = IIf(Not IsDBNull(Rd("tb1_G0B042")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B042")), "0")
        B43.Text = IIf(Not IsDBNull(Rd("tb1_G0B043")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B043")), "0")
        B44.Text = IIf(Not IsDBNull(Rd("tb1_G0B044")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B044")), "0")
        ' String.Format uses the current thread culture, so the group separator comes from the
        ' request's culture settings; under a culture that groups with periods, 1234567 would
        ' appear as 1.234.567.
        B71.Text = IIf(Not IsDBNull(Rd("tb1_G0B071")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B071")), "0")
        B72.Text = IIf(Not IsDBNull(Rd("tb1_G0B072")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B072")), "0")
        B73.Text = IIf(Not IsDBNull(Rd("tb1_G0B073")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B073")), "0")
        B74.Text = IIf(Not IsDBNull(Rd("tb1_G0B074")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B074")), "0")
        B75.Text = IIf(Not IsDBNull(Rd("tb1_G0B075")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B075")), "0")
        B77.Text = IIf(Not IsDBNull(Rd("tb1_G0B077")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B077")), "0")
        B78.Text = IIf(Not IsDBNull(Rd("tb1_G0B078")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B078")), "0")
        B79.Text = IIf(Not IsDBNull(Rd("tb1_G0B079")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B079")), "0")
        B80.Text = IIf(Not IsDBNull(Rd("tb1_G0B080")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B080")), "0")
        B84.Text = IIf(Not IsDBNull(Rd("tb1_G0B084")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B084")), "0")
        B85.Text = IIf(Not IsDBNull(Rd("tb1_G0B085")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B085")), "0")
        ' Each control is paired with the column that carries the same numeric suffix, so renaming
        ' either side means changing both the control and the column string here.
        B90.Text = IIf(Not IsDBNull(Rd("tb1_G0B090")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B090")), "0")
        B91.Text = IIf(Not IsDBNull(Rd("tb1_G0B091")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B091")), "0")
        B92.Text = IIf(Not IsDBNull(Rd("tb1_G0B092")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B092")), "0")
        B93.Text = IIf(Not IsDBNull(Rd("tb1_G0B093")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B093")), "0")
        B94.Text = IIf(Not IsDBNull(Rd("tb1_G0B094")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B094")), "0")
        ' This uses the same wider pattern as above, and its output matches the three-group
        ' pattern on the neighbouring lines.
        B95.Text = IIf(Not IsDBNull(Rd("tb1_G0B095")), String.Format("{0:#,###,###,###,##0}", Rd("tb1_G0B095")), "0")
        B96.Text = IIf(Not IsDBNull(Rd("tb1_G0B096")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B096")), "0")
        B97.Text = IIf(Not IsDBNull(Rd("tb1_G0B097")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B097")), "0")
        B98.Text = IIf(Not IsDBNull(Rd("tb1_G0B098")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B098")), "0")
        B99.Text = IIf(Not IsDBNull(Rd("tb1_G0B099")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B099")), "0")
        ' String.Format applies a custom pattern only to values that implement IFormattable, so a
        ' column that comes back as text is shown as stored, with no grouping added.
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
        B139.Text = IIf(Not IsDBNull(Rd("tb1_G0B139")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B139")), "0")
        B140.Text = IIf(Not IsDBNull(Rd("tb1_G0B140")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B140")), "0")
        B141.Text = IIf(Not IsDBNull(Rd("tb1_G0B141")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B141")), "0")
        B142.Text = IIf(Not IsDBNull(Rd("tb1_G0B142")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B142")), "0")
        B143.Text = IIf(Not IsDBNull(Rd("tb1_G0B143")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B143")), "0")

        ' Looking up a name that the reader's result does not contain throws
        ' IndexOutOfRangeException, which leaves this method with the controls above already
        ' filled and the ones below unchanged.
        B152.Text = IIf(Not IsDBNull(Rd("tb1_G0B152")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B152")), "0")
        B154.Text = IIf(Not IsDBNull(Rd("tb1_G0B154")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B154")), "0")

        B159.Text = IIf(Not IsDBNull(Rd("tb1_G0B159")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B159")), "0")
        B160.Text = IIf(Not IsDBNull(Rd("tb1_G0B160")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B160")), "0")
        B161.Text = IIf(Not IsDBNull(Rd("tb1_G0B161")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B161")), "0")
        B162.Text = IIf(Not IsDBNull(Rd("tb1_G0B162")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B162")), "0")
        B163.Text = IIf(Not IsDBNull(Rd("tb1_G0B163")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B163")), "0")


        ' Each column is read twice, once for the null test and once for formatting, and both
        ' reads come from the current row, so they always agree.
        B174.Text = IIf(Not IsDBNull(Rd("tb1_G0B174")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B174")), "0")
        B175.Text = IIf(Not IsDBNull(Rd("tb1_G0B175")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B175")), "0")

        B179.Text = IIf(Not IsDBNull(Rd("tb1_G0B179")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B179")), "0")
        B180.Text = IIf(Not IsDBNull(Rd("tb1_G0B180")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B180")), "0")
        B181.Text = IIf(Not IsDBNull(Rd("tb1_G0B181")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B181")), "0")
        B182.Text = IIf(Not IsDBNull(Rd("tb1_G0B182")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B182")), "0")

        B185.Text = IIf(Not IsDBNull(Rd("tb1_G0B185")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B185")), "0")
        B186.Text = IIf(Not IsDBNull(Rd("tb1_G0B186")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B186")), "0")

        B190.Text = IIf(Not IsDBNull(Rd("tb1_G0B190")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B190")), "0")
        B191.Text = IIf(Not IsDBNull(Rd("tb1_G0B191")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B191")), "0")
        B192.Text = IIf(Not IsDBNull(Rd("tb1_G0B192")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B192")), "0")

        B195.Text = IIf(Not IsDBNull(Rd("tb1_G0B195")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B195")), "0")

        B200.Text = IIf(Not IsDBNull(Rd("tb1_G0B200")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B200")), "0")
        B201.Text = IIf(Not IsDBNull(Rd("tb1_G0B201")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B201")), "0")

        B205.Text = IIf(Not IsDBNull(Rd("tb1_G0B205")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B205")), "0")
        B207.Text = IIf(Not IsDBNull(Rd("tb1_G0B207")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B207")), "0")

        B215.Text = IIf(Not IsDBNull(Rd("tb1_G0B215")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B215")), "0")
        B217.Text = IIf(Not IsDBNull(Rd("tb1_G0B217")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0B217")), "0")


        ' From here the values come from the tb2_ half of the row; a null there falls back to "0"
        ' the same way, so if every tb2_ column is null this whole block shows 0.
        B220.Text = IIf(Not IsDBNull(Rd("tb2_G0B220")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B220")), "0")
        B222.Text = IIf(Not IsDBNull(Rd("tb2_G0B222")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B222")), "0")
        B223.Text = IIf(Not IsDBNull(Rd("tb2_G0B223")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B223")), "0")
        B224.Text = IIf(Not IsDBNull(Rd("tb2_G0B224")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B224")), "0")
        ' This is another wide pattern, and it produces the same output as the shorter one.
        B226.Text = IIf(Not IsDBNull(Rd("tb2_G0B226")), String.Format("{0:#,###,###,###,##0}", Rd("tb2_G0B226")), "0")
        B228.Text = IIf(Not IsDBNull(Rd("tb2_G0B228")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B228")), "0")
        B229.Text = IIf(Not IsDBNull(Rd("tb2_G0B229")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B229")), "0")
        B231.Text = IIf(Not IsDBNull(Rd("tb2_G0B231")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B231")), "0")


        ' Grouping is applied after rounding, so 999.6 rounds to 1000 and is shown as 1,000 with a
        ' separator.
        B235.Text = IIf(Not IsDBNull(Rd("tb2_G0B235")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B235")), "0")
        B236.Text = IIf(Not IsDBNull(Rd("tb2_G0B236")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B236")), "0")
        B237.Text = IIf(Not IsDBNull(Rd("tb2_G0B237")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B237")), "0")

        ' A stored zero and a null column both display as 0 here, so the page cannot tell them
        ' apart.
        B241.Text = IIf(Not IsDBNull(Rd("tb2_G0B241")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B241")), "0")
        B243.Text = IIf(Not IsDBNull(Rd("tb2_G0B243")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B243")), "0")
        B244.Text = IIf(Not IsDBNull(Rd("tb2_G0B244")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B244")), "0")

        B246.Text = IIf(Not IsDBNull(Rd("tb2_G0B246")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B246")), "0")
        B248.Text = IIf(Not IsDBNull(Rd("tb2_G0B248")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B248")), "0")
        B249.Text = IIf(Not IsDBNull(Rd("tb2_G0B249")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B249")), "0")
        B250.Text = IIf(Not IsDBNull(Rd("tb2_G0B250")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B250")), "0")
        B251.Text = IIf(Not IsDBNull(Rd("tb2_G0B251")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B251")), "0")
        B252.Text = IIf(Not IsDBNull(Rd("tb2_G0B252")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B252")), "0")
        B253.Text = IIf(Not IsDBNull(Rd("tb2_G0B253")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B253")), "0")
        B254.Text = IIf(Not IsDBNull(Rd("tb2_G0B254")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B254")), "0")
        B255.Text = IIf(Not IsDBNull(Rd("tb2_G0B255")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B255")), "0")
        B256.Text = IIf(Not IsDBNull(Rd("tb2_G0B256")), String.Format("{0:#,###,###,###,##0}", Rd("tb2_G0B256")), "0")
        B257.Text = IIf(Not IsDBNull(Rd("tb2_G0B257")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B257")), "0")
        B258.Text = IIf(Not IsDBNull(Rd("tb2_G0B258")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B258")), "0")
        B259.Text = IIf(Not IsDBNull(Rd("tb2_G0B259")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B259")), "0")
        B260.Text = IIf(Not IsDBNull(Rd("tb2_G0B260")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B260")), "0")

        ' The pattern sets no upper limit on digits: a value wider than the placeholders still
        ' shows all its integer digits, grouped in threes.
        B278.Text = IIf(Not IsDBNull(Rd("tb2_G0B278")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B278")), "0")
        B279.Text = IIf(Not IsDBNull(Rd("tb2_G0B279")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B279")), "0")
        B280.Text = IIf(Not IsDBNull(Rd("tb2_G0B280")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B280")), "0")
        B281.Text = IIf(Not IsDBNull(Rd("tb2_G0B281")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B281")), "0")
        B282.Text = IIf(Not IsDBNull(Rd("tb2_G0B282")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B282")), "0")
        B283.Text = IIf(Not IsDBNull(Rd("tb2_G0B283")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B283")), "0")
        B284.Text = IIf(Not IsDBNull(Rd("tb2_G0B284")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B284")), "0")
        B285.Text = IIf(Not IsDBNull(Rd("tb2_G0B285")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B285")), "0")
        B286.Text = IIf(Not IsDBNull(Rd("tb2_G0B286")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B286")), "0")
        B287.Text = IIf(Not IsDBNull(Rd("tb2_G0B287")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B287")), "0")
        B288.Text = IIf(Not IsDBNull(Rd("tb2_G0B288")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B288")), "0")

        B299.Text = IIf(Not IsDBNull(Rd("tb2_G0B299")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B299")), "0")
        B316.Text = IIf(Not IsDBNull(Rd("tb2_G0B316")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B316")), "0")

        ' A negative value keeps its minus sign in front of the grouped digits, because the
        ' pattern has no separate section for negatives; -1234 appears as -1,234.
        B328.Text = IIf(Not IsDBNull(Rd("tb2_G0B328")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B328")), "0")
        B329.Text = IIf(Not IsDBNull(Rd("tb2_G0B329")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B329")), "0")
        B330.Text = IIf(Not IsDBNull(Rd("tb2_G0B330")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B330")), "0")
        B331.Text = IIf(Not IsDBNull(Rd("tb2_G0B331")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B331")), "0")
        B332.Text = IIf(Not IsDBNull(Rd("tb2_G0B332")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B332")), "0")
        B333.Text = IIf(Not IsDBNull(Rd("tb2_G0B333")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B333")), "0")
        B334.Text = IIf(Not IsDBNull(Rd("tb2_G0B334")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B334")), "0")

        ' IIf returns Object, so the chosen text is converted to String when it is stored in Text;
        ' a null column therefore always yields the literal "0", never an empty box.
        B479.Text = IIf(Not IsDBNull(Rd("tb2_G0B479")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B479")), "0")
        B480.Text = IIf(Not IsDBNull(Rd("tb2_G0B480")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B480")), "0")
        B481.Text = IIf(Not IsDBNull(Rd("tb2_G0B481")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B481")), "0")

        B487.Text = IIf(Not IsDBNull(Rd("tb2_G0B487")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B487")), "0")

        B491.Text = IIf(Not IsDBNull(Rd("tb2_G0B491")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B491")), "0")
        B492.Text = IIf(Not IsDBNull(Rd("tb2_G0B492")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B492")), "0")
        B494.Text = IIf(Not IsDBNull(Rd("tb2_G0B494")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B494")), "0")
        B495.Text = IIf(Not IsDBNull(Rd("tb2_G0B495")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B495")), "0")
        B496.Text = IIf(Not IsDBNull(Rd("tb2_G0B496")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B496")), "0")
        B497.Text = IIf(Not IsDBNull(Rd("tb2_G0B497")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B497")), "0")
        B498.Text = IIf(Not IsDBNull(Rd("tb2_G0B498")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B498")), "0")
        B499.Text = IIf(Not IsDBNull(Rd("tb2_G0B499")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B499")), "0")
        B500.Text = IIf(Not IsDBNull(Rd("tb2_G0B500")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B500")), "0")
        B501.Text = IIf(Not IsDBNull(Rd("tb2_G0B501")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B501")), "0")
        B502.Text = IIf(Not IsDBNull(Rd("tb2_G0B502")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B502")), "0")
        B503.Text = IIf(Not IsDBNull(Rd("tb2_G0B503")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B503")), "0")
        B504.Text = IIf(Not IsDBNull(Rd("tb2_G0B504")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B504")), "0")
        B505.Text = IIf(Not IsDBNull(Rd("tb2_G0B505")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B505")), "0")
        B506.Text = IIf(Not IsDBNull(Rd("tb2_G0B506")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B506")), "0")
        B507.Text = IIf(Not IsDBNull(Rd("tb2_G0B507")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B507")), "0")
        B534.Text = IIf(Not IsDBNull(Rd("tb2_G0B534")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B534")), "0")
        B535.Text = IIf(Not IsDBNull(Rd("tb2_G0B535")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B535")), "0")
        B536.Text = IIf(Not IsDBNull(Rd("tb2_G0B536")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B536")), "0")
        B537.Text = IIf(Not IsDBNull(Rd("tb2_G0B537")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B537")), "0")
        B538.Text = IIf(Not IsDBNull(Rd("tb2_G0B538")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B538")), "0")
        B539.Text = IIf(Not IsDBNull(Rd("tb2_G0B539")), String.Format("{0:###,###,###,##0}", Rd("tb2_G0B539")), "0")

        ' The YB controls take their values from tb1_ columns with a two-part suffix, and they use
        ' the same grouping and null rule as the B controls.
        YB7_1.Text = IIf(Not IsDBNull(Rd("tb1_GYB7_1")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB7_1")), "0")
        YB7_2.Text = IIf(Not IsDBNull(Rd("tb1_GYB7_2")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB7_2")), "0")

        YB8_1.Text = IIf(Not IsDBNull(Rd("tb1_GYB8_1")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB8_1")), "0")
        YB8_2.Text = IIf(Not IsDBNull(Rd("tb1_GYB8_2")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB8_2")), "0")

        ' Only the _1 column is read for YB9.
        YB9_1.Text = IIf(Not IsDBNull(Rd("tb1_GYB9_1")), String.Format("{0:###,###,###,##0}", Rd("tb1_GYB9_1")), "0")

        ' Ratios use "##0.00", which gives always two decimals and no group separator, so 12.345
        ' shows as 12.35, 0.5 as 0.50 and 1234.5 as 1234.50. A null shows as "0" rather than
        ' "0.00", so an empty ratio and a stored zero display differently.
        B率1.Text = IIf(Not IsDBNull(Rd("tb1_RITU01")), String.Format("{0:##0.00}", Rd("tb1_RITU01")), "0")
        B率2.Text = IIf(Not IsDBNull(Rd("tb1_RITU02")), String.Format("{0:##0.00}", Rd("tb1_RITU02")), "0")
        ' The trailing zeros in the pattern are mandatory, so a value of 100 appears as 100.00 and
        ' 7 appears as 7.00.
        B率3.Text = IIf(Not IsDBNull(Rd("tb1_RITU03")), String.Format("{0:##0.00}", Rd("tb1_RITU03")), "0")

        備考01.Text = IIf(Not IsDBNull(Rd("tb1_MSG101")), Rd("tb1_MSG101"), "")
        備考02.Text = IIf(Not IsDBNull(Rd("tb1_MSG102")), Rd("tb1_MSG102"), "")
        備考03.Text = IIf(Not IsDBNull(Rd("tb1_MSG103")), Rd("tb1_MSG103"), "")

        ' The array is a page-level field and needs at least three slots. Slot 0 is set blank on
        ' each call, so its content never carries over from earlier use.
        gupdchk(0) = "" '更新用キー2（0は固定）
        ' Unlike the display columns, this value is read with no null test, so the row is expected
        ' to carry it; it is the tb1_ side's check value.
        gupdchk(1) = Rd("tb1_UPDCHK") '更新用キー3

        ' This does the same for the tb2_ side, giving the array the order: blank, tb1_ value,
        ' tb2_ value. Anything that reads the array back relies on that order.
        gupdchk(2) = Rd("tb2_UPDCHK") '更新用キー4

        ' Session keeps the array under the key "UpdChk" beyond this request. This write comes
        ' last, so if any lookup above throws, the session entry is left as it was.
        Session("UpdChk") = gupdchk
        ' Every path that reaches this line returns True, and failures inside the method surface
        ' as exceptions rather than as a False result.
        Return True
    End Function
End Class
