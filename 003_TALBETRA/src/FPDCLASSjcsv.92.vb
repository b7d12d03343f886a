' Writes a CSV export of per-insurer figures from a single function in the partial class
' FPDCLASSjcsv. It opens a Shift-JIS writer on the given path, writes a fixed header of 376 quoted
' labels, then runs one join of four tables and builds a 376-field line for each returned row.
' Most fields come straight from the joined row. The insurer name comes from the insurer master
' through Refer, and J0151 and the section totals come from JISY08F42C through Refer2, all keyed
' on that row's year, TCD and HCD. The select list, the header and the row builder are three
' parallel lists that must stay in the same order, and the Finally decides whether the file
' survives and adds the data-line count to JISCNT.
Option Explicit On

Partial Public Class FPDCLASSjcsv


    '******************************************************************************************************************
    '     機能：全出力順での　高額明細書・給付費の内訳書出力（csvタイプ）　年度指定
    '******************************************************************************************************************
    Public Function JY07043F1CV(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The method writes one CSV line per joined row of JISYFINP1 to JISYFINP4 to pPATH. Each
        ' line has the year, the insurer number and the insurer name, then J0151, then for each
        ' section its group values followed by that section's totals. Besides the main query,
        ' every line makes 33 lookups: the name twice, J0151 once and 30 totals.
        Dim myReader As Odbc.OdbcDataReader = Nothing
        ' Holds the whole SELECT statement as it is built up piece by piece. It is sent to
        ' ExecuteSql2 once, after the header has been written, and is not changed afterwards. The
        ' aliases added here are the only names the row builder can read by, so a column missing
        ' from this list makes the matching myReader lookup throw for every row.
        Dim wSqlSTRx As String = ""
        ' Despite the name, this is the text buffer for one output data line. It is cleared at the
        ' top of each loop pass, filled field by field in header order, and written once per row.
        Dim wKENSU As String = ""
        ' This is True while the writer still needs closing, and the Finally closes the writer
        ' only in that case.
        Dim wOpen As Boolean = False
        ' This holds the number of data lines written so far, and it decides in the Finally
        ' whether the file is kept.
        Dim wRecordCount As Integer = 0
        '１．出力対象データを読込む

        wSqlSTRx = "SELECT "
        ' The select list has four sections. Every column is aliased with its table prefix, for
        ' example tb1_J101001, and the row builder reads the values by those aliases. A column
        ' renamed here must also be renamed there. TCD, NENDO and HCD are taken only from tb1.
        wSqlSTRx = wSqlSTRx & " tb1.TCD As tb1_TCD"
        ' NENDO is used in three places: as the first sort key, as the first output field through
        ' GetWareki2, and as the quoted NENDO condition of every JISY08F42C lookup. Only tb1's
        ' copy is selected, so the row builder reads tb1_NENDO even while it fills the tb2, tb3
        ' and tb4 totals; the join conditions make the four copies equal.
        wSqlSTRx = wSqlSTRx & ",tb1.NENDO As tb1_NENDO"
        ' HCD is the second sort key. It becomes the second output field after Val and zero
        ' padding, and it appears unquoted in the insurer name lookup and in all 31 JISY08F42C
        ' lookups of a row (J0151 plus 30 totals).
        wSqlSTRx = wSqlSTRx & ",tb1.HCD As tb1_HCD"
        ' tb1 has nine groups, and each group has positions 0 to 9 in the column J101p0g. Position
        ' 0 is text and position 7 is the ratio.
        wSqlSTRx = wSqlSTRx & ",tb1.J101001 As tb1_J101001"
        ' Within a group the list steps through the position digit in ascending order. J101101 is
        ' position 1 of group 1, so its value is field 6 of a data line: four leading fields, then
        ' the group's text at field 5. The header labels it J1011.
        wSqlSTRx = wSqlSTRx & ",tb1.J101101 As tb1_J101101"
        wSqlSTRx = wSqlSTRx & ",tb1.J101201 As tb1_J101201"
        wSqlSTRx = wSqlSTRx & ",tb1.J101301 As tb1_J101301"
        wSqlSTRx = wSqlSTRx & ",tb1.J101401 As tb1_J101401"
        wSqlSTRx = wSqlSTRx & ",tb1.J101501 As tb1_J101501"
        wSqlSTRx = wSqlSTRx & ",tb1.J101601 As tb1_J101601"
        ' Position 7 of group 1 is the first ratio column. Its value lands in field 12 under the
        ' label J1017, and it is the only item of the group that goes through Decimal.Parse and
        ' truncation.
        wSqlSTRx = wSqlSTRx & ",tb1.J101701 As tb1_J101701"
        wSqlSTRx = wSqlSTRx & ",tb1.J101801 As tb1_J101801"
        wSqlSTRx = wSqlSTRx & ",tb1.J101901 As tb1_J101901"
        ' Group 2 starts here and repeats the same ten positions. Its text item is field 15 and
        ' its ratio is field 22. Each later group shifts both by ten, so group g of tb1 has its
        ' text at field 10g − 5 and its ratio at field 10g + 2.
        wSqlSTRx = wSqlSTRx & ",tb1.J101002 As tb1_J101002"
        wSqlSTRx = wSqlSTRx & ",tb1.J101102 As tb1_J101102"
        wSqlSTRx = wSqlSTRx & ",tb1.J101202 As tb1_J101202"
        wSqlSTRx = wSqlSTRx & ",tb1.J101302 As tb1_J101302"
        wSqlSTRx = wSqlSTRx & ",tb1.J101402 As tb1_J101402"
        wSqlSTRx = wSqlSTRx & ",tb1.J101502 As tb1_J101502"
        wSqlSTRx = wSqlSTRx & ",tb1.J101602 As tb1_J101602"
        wSqlSTRx = wSqlSTRx & ",tb1.J101702 As tb1_J101702"
        wSqlSTRx = wSqlSTRx & ",tb1.J101802 As tb1_J101802"
        wSqlSTRx = wSqlSTRx & ",tb1.J101902 As tb1_J101902"
        ' Group 3 fills fields 25 to 34 of the line, under the labels J1030 to J1039.
        wSqlSTRx = wSqlSTRx & ",tb1.J101003 As tb1_J101003"
        wSqlSTRx = wSqlSTRx & ",tb1.J101103 As tb1_J101103"
        wSqlSTRx = wSqlSTRx & ",tb1.J101203 As tb1_J101203"
        wSqlSTRx = wSqlSTRx & ",tb1.J101303 As tb1_J101303"
        wSqlSTRx = wSqlSTRx & ",tb1.J101403 As tb1_J101403"
        wSqlSTRx = wSqlSTRx & ",tb1.J101503 As tb1_J101503"
        wSqlSTRx = wSqlSTRx & ",tb1.J101603 As tb1_J101603"
        wSqlSTRx = wSqlSTRx & ",tb1.J101703 As tb1_J101703"
        wSqlSTRx = wSqlSTRx & ",tb1.J101803 As tb1_J101803"
        wSqlSTRx = wSqlSTRx & ",tb1.J101903 As tb1_J101903"
        ' Group 4 fills fields 35 to 44, under the labels J1040 to J1049; its ratio, J101704, is
        ' field 42.
        wSqlSTRx = wSqlSTRx & ",tb1.J101004 As tb1_J101004"
        wSqlSTRx = wSqlSTRx & ",tb1.J101104 As tb1_J101104"
        wSqlSTRx = wSqlSTRx & ",tb1.J101204 As tb1_J101204"
        wSqlSTRx = wSqlSTRx & ",tb1.J101304 As tb1_J101304"
        wSqlSTRx = wSqlSTRx & ",tb1.J101404 As tb1_J101404"
        wSqlSTRx = wSqlSTRx & ",tb1.J101504 As tb1_J101504"
        wSqlSTRx = wSqlSTRx & ",tb1.J101604 As tb1_J101604"
        wSqlSTRx = wSqlSTRx & ",tb1.J101704 As tb1_J101704"
        wSqlSTRx = wSqlSTRx & ",tb1.J101804 As tb1_J101804"
        wSqlSTRx = wSqlSTRx & ",tb1.J101904 As tb1_J101904"
        ' Group 5 fills fields 45 to 54, under the labels J1050 to J1059.
        wSqlSTRx = wSqlSTRx & ",tb1.J101005 As tb1_J101005"
        wSqlSTRx = wSqlSTRx & ",tb1.J101105 As tb1_J101105"
        wSqlSTRx = wSqlSTRx & ",tb1.J101205 As tb1_J101205"
        wSqlSTRx = wSqlSTRx & ",tb1.J101305 As tb1_J101305"
        wSqlSTRx = wSqlSTRx & ",tb1.J101405 As tb1_J101405"
        wSqlSTRx = wSqlSTRx & ",tb1.J101505 As tb1_J101505"
        wSqlSTRx = wSqlSTRx & ",tb1.J101605 As tb1_J101605"
        wSqlSTRx = wSqlSTRx & ",tb1.J101705 As tb1_J101705"
        wSqlSTRx = wSqlSTRx & ",tb1.J101805 As tb1_J101805"
        wSqlSTRx = wSqlSTRx & ",tb1.J101905 As tb1_J101905"
        ' Group 6 fills fields 55 to 64; its ratio, J101706, is field 62 under the label J1067.
        wSqlSTRx = wSqlSTRx & ",tb1.J101006 As tb1_J101006"
        wSqlSTRx = wSqlSTRx & ",tb1.J101106 As tb1_J101106"
        wSqlSTRx = wSqlSTRx & ",tb1.J101206 As tb1_J101206"
        wSqlSTRx = wSqlSTRx & ",tb1.J101306 As tb1_J101306"
        wSqlSTRx = wSqlSTRx & ",tb1.J101406 As tb1_J101406"
        wSqlSTRx = wSqlSTRx & ",tb1.J101506 As tb1_J101506"
        wSqlSTRx = wSqlSTRx & ",tb1.J101606 As tb1_J101606"
        wSqlSTRx = wSqlSTRx & ",tb1.J101706 As tb1_J101706"
        wSqlSTRx = wSqlSTRx & ",tb1.J101806 As tb1_J101806"
        wSqlSTRx = wSqlSTRx & ",tb1.J101906 As tb1_J101906"
        ' Group 7 starts here: text at field 65, ratio at field 72, last item at field 74.
        wSqlSTRx = wSqlSTRx & ",tb1.J101007 As tb1_J101007"
        wSqlSTRx = wSqlSTRx & ",tb1.J101107 As tb1_J101107"
        wSqlSTRx = wSqlSTRx & ",tb1.J101207 As tb1_J101207"
        wSqlSTRx = wSqlSTRx & ",tb1.J101307 As tb1_J101307"
        wSqlSTRx = wSqlSTRx & ",tb1.J101407 As tb1_J101407"
        wSqlSTRx = wSqlSTRx & ",tb1.J101507 As tb1_J101507"
        wSqlSTRx = wSqlSTRx & ",tb1.J101607 As tb1_J101607"
        wSqlSTRx = wSqlSTRx & ",tb1.J101707 As tb1_J101707"
        wSqlSTRx = wSqlSTRx & ",tb1.J101807 As tb1_J101807"
        wSqlSTRx = wSqlSTRx & ",tb1.J101907 As tb1_J101907"
        ' Group 8 fills fields 75 to 84, under the labels J1080 to J1089.
        wSqlSTRx = wSqlSTRx & ",tb1.J101008 As tb1_J101008"
        wSqlSTRx = wSqlSTRx & ",tb1.J101108 As tb1_J101108"
        wSqlSTRx = wSqlSTRx & ",tb1.J101208 As tb1_J101208"
        wSqlSTRx = wSqlSTRx & ",tb1.J101308 As tb1_J101308"
        wSqlSTRx = wSqlSTRx & ",tb1.J101408 As tb1_J101408"
        wSqlSTRx = wSqlSTRx & ",tb1.J101508 As tb1_J101508"
        wSqlSTRx = wSqlSTRx & ",tb1.J101608 As tb1_J101608"
        wSqlSTRx = wSqlSTRx & ",tb1.J101708 As tb1_J101708"
        wSqlSTRx = wSqlSTRx & ",tb1.J101808 As tb1_J101808"
        wSqlSTRx = wSqlSTRx & ",tb1.J101908 As tb1_J101908"
        ' Group 9 is the last tb1 group, fields 85 to 94; its ratio, J101709, is field 92 under
        ' the label J1097.
        wSqlSTRx = wSqlSTRx & ",tb1.J101009 As tb1_J101009"
        wSqlSTRx = wSqlSTRx & ",tb1.J101109 As tb1_J101109"
        wSqlSTRx = wSqlSTRx & ",tb1.J101209 As tb1_J101209"
        wSqlSTRx = wSqlSTRx & ",tb1.J101309 As tb1_J101309"
        wSqlSTRx = wSqlSTRx & ",tb1.J101409 As tb1_J101409"
        wSqlSTRx = wSqlSTRx & ",tb1.J101509 As tb1_J101509"
        wSqlSTRx = wSqlSTRx & ",tb1.J101609 As tb1_J101609"
        wSqlSTRx = wSqlSTRx & ",tb1.J101709 As tb1_J101709"
        wSqlSTRx = wSqlSTRx & ",tb1.J101809 As tb1_J101809"
        ' This is the last tb1 column. Its value is field 94, the end of the tb1 detail block,
        ' after which the row builder inserts the eight tb1 totals as fields 95 to 102 before any
        ' tb2 value.
        wSqlSTRx = wSqlSTRx & ",tb1.J101909 As tb1_J101909"
        ' tb2 repeats the tb1 layout: nine groups of ten positions.
        wSqlSTRx = wSqlSTRx & ",tb2.J201001 As tb2_J201001"
        ' The tb2 block opens at field 103 with its group 1 text item, so this position 1 value is
        ' field 104. Group g of tb2 spans fields 10g + 93 to 10g + 102, which puts the end of
        ' group 9 at field 192.
        wSqlSTRx = wSqlSTRx & ",tb2.J201101 As tb2_J201101"
        wSqlSTRx = wSqlSTRx & ",tb2.J201201 As tb2_J201201"
        wSqlSTRx = wSqlSTRx & ",tb2.J201301 As tb2_J201301"
        wSqlSTRx = wSqlSTRx & ",tb2.J201401 As tb2_J201401"
        wSqlSTRx = wSqlSTRx & ",tb2.J201501 As tb2_J201501"
        wSqlSTRx = wSqlSTRx & ",tb2.J201601 As tb2_J201601"
        ' This is tb2's first ratio column: field 110, label J2017.
        wSqlSTRx = wSqlSTRx & ",tb2.J201701 As tb2_J201701"
        wSqlSTRx = wSqlSTRx & ",tb2.J201801 As tb2_J201801"
        wSqlSTRx = wSqlSTRx & ",tb2.J201901 As tb2_J201901"
        wSqlSTRx = wSqlSTRx & ",tb2.J201002 As tb2_J201002"
        wSqlSTRx = wSqlSTRx & ",tb2.J201102 As tb2_J201102"
        wSqlSTRx = wSqlSTRx & ",tb2.J201202 As tb2_J201202"
        wSqlSTRx = wSqlSTRx & ",tb2.J201302 As tb2_J201302"
        wSqlSTRx = wSqlSTRx & ",tb2.J201402 As tb2_J201402"
        wSqlSTRx = wSqlSTRx & ",tb2.J201502 As tb2_J201502"
        wSqlSTRx = wSqlSTRx & ",tb2.J201602 As tb2_J201602"
        wSqlSTRx = wSqlSTRx & ",tb2.J201702 As tb2_J201702"
        wSqlSTRx = wSqlSTRx & ",tb2.J201802 As tb2_J201802"
        wSqlSTRx = wSqlSTRx & ",tb2.J201902 As tb2_J201902"
        wSqlSTRx = wSqlSTRx & ",tb2.J201003 As tb2_J201003"
        wSqlSTRx = wSqlSTRx & ",tb2.J201103 As tb2_J201103"
        wSqlSTRx = wSqlSTRx & ",tb2.J201203 As tb2_J201203"
        wSqlSTRx = wSqlSTRx & ",tb2.J201303 As tb2_J201303"
        wSqlSTRx = wSqlSTRx & ",tb2.J201403 As tb2_J201403"
        wSqlSTRx = wSqlSTRx & ",tb2.J201503 As tb2_J201503"
        wSqlSTRx = wSqlSTRx & ",tb2.J201603 As tb2_J201603"
        wSqlSTRx = wSqlSTRx & ",tb2.J201703 As tb2_J201703"
        wSqlSTRx = wSqlSTRx & ",tb2.J201803 As tb2_J201803"
        wSqlSTRx = wSqlSTRx & ",tb2.J201903 As tb2_J201903"
        wSqlSTRx = wSqlSTRx & ",tb2.J201004 As tb2_J201004"
        wSqlSTRx = wSqlSTRx & ",tb2.J201104 As tb2_J201104"
        wSqlSTRx = wSqlSTRx & ",tb2.J201204 As tb2_J201204"
        wSqlSTRx = wSqlSTRx & ",tb2.J201304 As tb2_J201304"
        wSqlSTRx = wSqlSTRx & ",tb2.J201404 As tb2_J201404"
        wSqlSTRx = wSqlSTRx & ",tb2.J201504 As tb2_J201504"
        wSqlSTRx = wSqlSTRx & ",tb2.J201604 As tb2_J201604"
        wSqlSTRx = wSqlSTRx & ",tb2.J201704 As tb2_J201704"
        wSqlSTRx = wSqlSTRx & ",tb2.J201804 As tb2_J201804"
        wSqlSTRx = wSqlSTRx & ",tb2.J201904 As tb2_J201904"
        wSqlSTRx = wSqlSTRx & ",tb2.J201005 As tb2_J201005"
        wSqlSTRx = wSqlSTRx & ",tb2.J201105 As tb2_J201105"
        wSqlSTRx = wSqlSTRx & ",tb2.J201205 As tb2_J201205"
        wSqlSTRx = wSqlSTRx & ",tb2.J201305 As tb2_J201305"
        wSqlSTRx = wSqlSTRx & ",tb2.J201405 As tb2_J201405"
        wSqlSTRx = wSqlSTRx & ",tb2.J201505 As tb2_J201505"
        wSqlSTRx = wSqlSTRx & ",tb2.J201605 As tb2_J201605"
        wSqlSTRx = wSqlSTRx & ",tb2.J201705 As tb2_J201705"
        wSqlSTRx = wSqlSTRx & ",tb2.J201805 As tb2_J201805"
        wSqlSTRx = wSqlSTRx & ",tb2.J201905 As tb2_J201905"
        wSqlSTRx = wSqlSTRx & ",tb2.J201006 As tb2_J201006"
        wSqlSTRx = wSqlSTRx & ",tb2.J201106 As tb2_J201106"
        wSqlSTRx = wSqlSTRx & ",tb2.J201206 As tb2_J201206"
        wSqlSTRx = wSqlSTRx & ",tb2.J201306 As tb2_J201306"
        wSqlSTRx = wSqlSTRx & ",tb2.J201406 As tb2_J201406"
        wSqlSTRx = wSqlSTRx & ",tb2.J201506 As tb2_J201506"
        wSqlSTRx = wSqlSTRx & ",tb2.J201606 As tb2_J201606"
        wSqlSTRx = wSqlSTRx & ",tb2.J201706 As tb2_J201706"
        wSqlSTRx = wSqlSTRx & ",tb2.J201806 As tb2_J201806"
        wSqlSTRx = wSqlSTRx & ",tb2.J201906 As tb2_J201906"
        wSqlSTRx = wSqlSTRx & ",tb2.J201007 As tb2_J201007"
        wSqlSTRx = wSqlSTRx & ",tb2.J201107 As tb2_J201107"
        wSqlSTRx = wSqlSTRx & ",tb2.J201207 As tb2_J201207"
        wSqlSTRx = wSqlSTRx & ",tb2.J201307 As tb2_J201307"
        wSqlSTRx = wSqlSTRx & ",tb2.J201407 As tb2_J201407"
        wSqlSTRx = wSqlSTRx & ",tb2.J201507 As tb2_J201507"
        wSqlSTRx = wSqlSTRx & ",tb2.J201607 As tb2_J201607"
        wSqlSTRx = wSqlSTRx & ",tb2.J201707 As tb2_J201707"
        wSqlSTRx = wSqlSTRx & ",tb2.J201807 As tb2_J201807"
        wSqlSTRx = wSqlSTRx & ",tb2.J201907 As tb2_J201907"
        wSqlSTRx = wSqlSTRx & ",tb2.J201008 As tb2_J201008"
        wSqlSTRx = wSqlSTRx & ",tb2.J201108 As tb2_J201108"
        wSqlSTRx = wSqlSTRx & ",tb2.J201208 As tb2_J201208"
        wSqlSTRx = wSqlSTRx & ",tb2.J201308 As tb2_J201308"
        wSqlSTRx = wSqlSTRx & ",tb2.J201408 As tb2_J201408"
        wSqlSTRx = wSqlSTRx & ",tb2.J201508 As tb2_J201508"
        wSqlSTRx = wSqlSTRx & ",tb2.J201608 As tb2_J201608"
        wSqlSTRx = wSqlSTRx & ",tb2.J201708 As tb2_J201708"
        wSqlSTRx = wSqlSTRx & ",tb2.J201808 As tb2_J201808"
        wSqlSTRx = wSqlSTRx & ",tb2.J201908 As tb2_J201908"
        wSqlSTRx = wSqlSTRx & ",tb2.J201009 As tb2_J201009"
        wSqlSTRx = wSqlSTRx & ",tb2.J201109 As tb2_J201109"
        wSqlSTRx = wSqlSTRx & ",tb2.J201209 As tb2_J201209"
        wSqlSTRx = wSqlSTRx & ",tb2.J201309 As tb2_J201309"
        wSqlSTRx = wSqlSTRx & ",tb2.J201409 As tb2_J201409"
        wSqlSTRx = wSqlSTRx & ",tb2.J201509 As tb2_J201509"
        wSqlSTRx = wSqlSTRx & ",tb2.J201609 As tb2_J201609"
        wSqlSTRx = wSqlSTRx & ",tb2.J201709 As tb2_J201709"
        wSqlSTRx = wSqlSTRx & ",tb2.J201809 As tb2_J201809"
        ' This is the last tb2 column, field 192. The tb2 totals J2501 to J2509, without J2507,
        ' follow as fields 193 to 200.
        wSqlSTRx = wSqlSTRx & ",tb2.J201909 As tb2_J201909"
        ' tb3 has no position 6 column, so it has nine groups of nine positions.
        wSqlSTRx = wSqlSTRx & ",tb3.J301001 As tb3_J301001"
        ' The tb3 block opens at field 201 with its text item, so this value is field 202. With
        ' nine values per group, group g of tb3 spans fields 9g + 192 to 9g + 200. For example,
        ' group 2 starts at field 210 and group 9 ends at field 281.
        wSqlSTRx = wSqlSTRx & ",tb3.J301101 As tb3_J301101"
        wSqlSTRx = wSqlSTRx & ",tb3.J301201 As tb3_J301201"
        wSqlSTRx = wSqlSTRx & ",tb3.J301301 As tb3_J301301"
        wSqlSTRx = wSqlSTRx & ",tb3.J301401 As tb3_J301401"
        wSqlSTRx = wSqlSTRx & ",tb3.J301501 As tb3_J301501"
        ' In tb3, position 7 comes directly after position 5, so the ratio sits at offset 6 in the
        ' group: field 207 for group 1, label J3017. Adding a position 6 column here would also
        ' need a J3016 label and a row-builder value to keep every later tb3 and tb4 field
        ' aligned.
        wSqlSTRx = wSqlSTRx & ",tb3.J301701 As tb3_J301701"
        wSqlSTRx = wSqlSTRx & ",tb3.J301801 As tb3_J301801"
        wSqlSTRx = wSqlSTRx & ",tb3.J301901 As tb3_J301901"
        wSqlSTRx = wSqlSTRx & ",tb3.J301002 As tb3_J301002"
        wSqlSTRx = wSqlSTRx & ",tb3.J301102 As tb3_J301102"
        wSqlSTRx = wSqlSTRx & ",tb3.J301202 As tb3_J301202"
        wSqlSTRx = wSqlSTRx & ",tb3.J301302 As tb3_J301302"
        wSqlSTRx = wSqlSTRx & ",tb3.J301402 As tb3_J301402"
        wSqlSTRx = wSqlSTRx & ",tb3.J301502 As tb3_J301502"
        wSqlSTRx = wSqlSTRx & ",tb3.J301702 As tb3_J301702"
        wSqlSTRx = wSqlSTRx & ",tb3.J301802 As tb3_J301802"
        wSqlSTRx = wSqlSTRx & ",tb3.J301902 As tb3_J301902"
        wSqlSTRx = wSqlSTRx & ",tb3.J301003 As tb3_J301003"
        wSqlSTRx = wSqlSTRx & ",tb3.J301103 As tb3_J301103"
        wSqlSTRx = wSqlSTRx & ",tb3.J301203 As tb3_J301203"
        wSqlSTRx = wSqlSTRx & ",tb3.J301303 As tb3_J301303"
        wSqlSTRx = wSqlSTRx & ",tb3.J301403 As tb3_J301403"
        wSqlSTRx = wSqlSTRx & ",tb3.J301503 As tb3_J301503"
        wSqlSTRx = wSqlSTRx & ",tb3.J301703 As tb3_J301703"
        wSqlSTRx = wSqlSTRx & ",tb3.J301803 As tb3_J301803"
        wSqlSTRx = wSqlSTRx & ",tb3.J301903 As tb3_J301903"
        wSqlSTRx = wSqlSTRx & ",tb3.J301004 As tb3_J301004"
        wSqlSTRx = wSqlSTRx & ",tb3.J301104 As tb3_J301104"
        wSqlSTRx = wSqlSTRx & ",tb3.J301204 As tb3_J301204"
        wSqlSTRx = wSqlSTRx & ",tb3.J301304 As tb3_J301304"
        wSqlSTRx = wSqlSTRx & ",tb3.J301404 As tb3_J301404"
        wSqlSTRx = wSqlSTRx & ",tb3.J301504 As tb3_J301504"
        wSqlSTRx = wSqlSTRx & ",tb3.J301704 As tb3_J301704"
        wSqlSTRx = wSqlSTRx & ",tb3.J301804 As tb3_J301804"
        wSqlSTRx = wSqlSTRx & ",tb3.J301904 As tb3_J301904"
        wSqlSTRx = wSqlSTRx & ",tb3.J301005 As tb3_J301005"
        wSqlSTRx = wSqlSTRx & ",tb3.J301105 As tb3_J301105"
        wSqlSTRx = wSqlSTRx & ",tb3.J301205 As tb3_J301205"
        wSqlSTRx = wSqlSTRx & ",tb3.J301305 As tb3_J301305"
        wSqlSTRx = wSqlSTRx & ",tb3.J301405 As tb3_J301405"
        wSqlSTRx = wSqlSTRx & ",tb3.J301505 As tb3_J301505"
        wSqlSTRx = wSqlSTRx & ",tb3.J301705 As tb3_J301705"
        wSqlSTRx = wSqlSTRx & ",tb3.J301805 As tb3_J301805"
        wSqlSTRx = wSqlSTRx & ",tb3.J301905 As tb3_J301905"
        wSqlSTRx = wSqlSTRx & ",tb3.J301006 As tb3_J301006"
        wSqlSTRx = wSqlSTRx & ",tb3.J301106 As tb3_J301106"
        wSqlSTRx = wSqlSTRx & ",tb3.J301206 As tb3_J301206"
        wSqlSTRx = wSqlSTRx & ",tb3.J301306 As tb3_J301306"
        wSqlSTRx = wSqlSTRx & ",tb3.J301406 As tb3_J301406"
        wSqlSTRx = wSqlSTRx & ",tb3.J301506 As tb3_J301506"
        wSqlSTRx = wSqlSTRx & ",tb3.J301706 As tb3_J301706"
        wSqlSTRx = wSqlSTRx & ",tb3.J301806 As tb3_J301806"
        wSqlSTRx = wSqlSTRx & ",tb3.J301906 As tb3_J301906"
        wSqlSTRx = wSqlSTRx & ",tb3.J301007 As tb3_J301007"
        wSqlSTRx = wSqlSTRx & ",tb3.J301107 As tb3_J301107"
        wSqlSTRx = wSqlSTRx & ",tb3.J301207 As tb3_J301207"
        wSqlSTRx = wSqlSTRx & ",tb3.J301307 As tb3_J301307"
        wSqlSTRx = wSqlSTRx & ",tb3.J301407 As tb3_J301407"
        wSqlSTRx = wSqlSTRx & ",tb3.J301507 As tb3_J301507"
        wSqlSTRx = wSqlSTRx & ",tb3.J301707 As tb3_J301707"
        wSqlSTRx = wSqlSTRx & ",tb3.J301807 As tb3_J301807"
        wSqlSTRx = wSqlSTRx & ",tb3.J301907 As tb3_J301907"
        wSqlSTRx = wSqlSTRx & ",tb3.J301008 As tb3_J301008"
        wSqlSTRx = wSqlSTRx & ",tb3.J301108 As tb3_J301108"
        wSqlSTRx = wSqlSTRx & ",tb3.J301208 As tb3_J301208"
        wSqlSTRx = wSqlSTRx & ",tb3.J301308 As tb3_J301308"
        wSqlSTRx = wSqlSTRx & ",tb3.J301408 As tb3_J301408"
        wSqlSTRx = wSqlSTRx & ",tb3.J301508 As tb3_J301508"
        wSqlSTRx = wSqlSTRx & ",tb3.J301708 As tb3_J301708"
        wSqlSTRx = wSqlSTRx & ",tb3.J301808 As tb3_J301808"
        wSqlSTRx = wSqlSTRx & ",tb3.J301908 As tb3_J301908"
        wSqlSTRx = wSqlSTRx & ",tb3.J301009 As tb3_J301009"
        wSqlSTRx = wSqlSTRx & ",tb3.J301109 As tb3_J301109"
        wSqlSTRx = wSqlSTRx & ",tb3.J301209 As tb3_J301209"
        wSqlSTRx = wSqlSTRx & ",tb3.J301309 As tb3_J301309"
        wSqlSTRx = wSqlSTRx & ",tb3.J301409 As tb3_J301409"
        wSqlSTRx = wSqlSTRx & ",tb3.J301509 As tb3_J301509"
        wSqlSTRx = wSqlSTRx & ",tb3.J301709 As tb3_J301709"
        wSqlSTRx = wSqlSTRx & ",tb3.J301809 As tb3_J301809"
        ' This is the last tb3 column, field 281. The seven tb3 totals fill fields 282 to 288.
        wSqlSTRx = wSqlSTRx & ",tb3.J301909 As tb3_J301909"
        ' tb4 has the same nine-by-nine layout as tb3.
        wSqlSTRx = wSqlSTRx & ",tb4.J401001 As tb4_J401001"
        ' The tb4 block opens at field 289 with its text item, so this value is field 290. Group g
        ' of tb4 spans fields 9g + 280 to 9g + 288, ending at field 369 for group 9.
        wSqlSTRx = wSqlSTRx & ",tb4.J401101 As tb4_J401101"
        wSqlSTRx = wSqlSTRx & ",tb4.J401201 As tb4_J401201"
        wSqlSTRx = wSqlSTRx & ",tb4.J401301 As tb4_J401301"
        wSqlSTRx = wSqlSTRx & ",tb4.J401401 As tb4_J401401"
        wSqlSTRx = wSqlSTRx & ",tb4.J401501 As tb4_J401501"
        ' This is tb4's first ratio column: field 295, label J4017.
        wSqlSTRx = wSqlSTRx & ",tb4.J401701 As tb4_J401701"
        wSqlSTRx = wSqlSTRx & ",tb4.J401801 As tb4_J401801"
        wSqlSTRx = wSqlSTRx & ",tb4.J401901 As tb4_J401901"
        wSqlSTRx = wSqlSTRx & ",tb4.J401002 As tb4_J401002"
        wSqlSTRx = wSqlSTRx & ",tb4.J401102 As tb4_J401102"
        wSqlSTRx = wSqlSTRx & ",tb4.J401202 As tb4_J401202"
        wSqlSTRx = wSqlSTRx & ",tb4.J401302 As tb4_J401302"
        wSqlSTRx = wSqlSTRx & ",tb4.J401402 As tb4_J401402"
        wSqlSTRx = wSqlSTRx & ",tb4.J401502 As tb4_J401502"
        wSqlSTRx = wSqlSTRx & ",tb4.J401702 As tb4_J401702"
        wSqlSTRx = wSqlSTRx & ",tb4.J401802 As tb4_J401802"
        wSqlSTRx = wSqlSTRx & ",tb4.J401902 As tb4_J401902"
        wSqlSTRx = wSqlSTRx & ",tb4.J401003 As tb4_J401003"
        wSqlSTRx = wSqlSTRx & ",tb4.J401103 As tb4_J401103"
        wSqlSTRx = wSqlSTRx & ",tb4.J401203 As tb4_J401203"
        wSqlSTRx = wSqlSTRx & ",tb4.J401303 As tb4_J401303"
        wSqlSTRx = wSqlSTRx & ",tb4.J401403 As tb4_J401403"
        wSqlSTRx = wSqlSTRx & ",tb4.J401503 As tb4_J401503"
        wSqlSTRx = wSqlSTRx & ",tb4.J401703 As tb4_J401703"
        wSqlSTRx = wSqlSTRx & ",tb4.J401803 As tb4_J401803"
        wSqlSTRx = wSqlSTRx & ",tb4.J401903 As tb4_J401903"
        wSqlSTRx = wSqlSTRx & ",tb4.J401004 As tb4_J401004"
        wSqlSTRx = wSqlSTRx & ",tb4.J401104 As tb4_J401104"
        wSqlSTRx = wSqlSTRx & ",tb4.J401204 As tb4_J401204"
        wSqlSTRx = wSqlSTRx & ",tb4.J401304 As tb4_J401304"
        wSqlSTRx = wSqlSTRx & ",tb4.J401404 As tb4_J401404"
        wSqlSTRx = wSqlSTRx & ",tb4.J401504 As tb4_J401504"
        wSqlSTRx = wSqlSTRx & ",tb4.J401704 As tb4_J401704"
        wSqlSTRx = wSqlSTRx & ",tb4.J401804 As tb4_J401804"
        wSqlSTRx = wSqlSTRx & ",tb4.J401904 As tb4_J401904"
        wSqlSTRx = wSqlSTRx & ",tb4.J401005 As tb4_J401005"
        wSqlSTRx = wSqlSTRx & ",tb4.J401105 As tb4_J401105"
        wSqlSTRx = wSqlSTRx & ",tb4.J401205 As tb4_J401205"
        wSqlSTRx = wSqlSTRx & ",tb4.J401305 As tb4_J401305"
        wSqlSTRx = wSqlSTRx & ",tb4.J401405 As tb4_J401405"
        wSqlSTRx = wSqlSTRx & ",tb4.J401505 As tb4_J401505"
        wSqlSTRx = wSqlSTRx & ",tb4.J401705 As tb4_J401705"
        wSqlSTRx = wSqlSTRx & ",tb4.J401805 As tb4_J401805"
        wSqlSTRx = wSqlSTRx & ",tb4.J401905 As tb4_J401905"
        wSqlSTRx = wSqlSTRx & ",tb4.J401006 As tb4_J401006"
        wSqlSTRx = wSqlSTRx & ",tb4.J401106 As tb4_J401106"
        wSqlSTRx = wSqlSTRx & ",tb4.J401206 As tb4_J401206"
        wSqlSTRx = wSqlSTRx & ",tb4.J401306 As tb4_J401306"
        wSqlSTRx = wSqlSTRx & ",tb4.J401406 As tb4_J401406"
        wSqlSTRx = wSqlSTRx & ",tb4.J401506 As tb4_J401506"
        wSqlSTRx = wSqlSTRx & ",tb4.J401706 As tb4_J401706"
        wSqlSTRx = wSqlSTRx & ",tb4.J401806 As tb4_J401806"
        wSqlSTRx = wSqlSTRx & ",tb4.J401906 As tb4_J401906"
        wSqlSTRx = wSqlSTRx & ",tb4.J401007 As tb4_J401007"
        wSqlSTRx = wSqlSTRx & ",tb4.J401107 As tb4_J401107"
        wSqlSTRx = wSqlSTRx & ",tb4.J401207 As tb4_J401207"
        wSqlSTRx = wSqlSTRx & ",tb4.J401307 As tb4_J401307"
        wSqlSTRx = wSqlSTRx & ",tb4.J401407 As tb4_J401407"
        wSqlSTRx = wSqlSTRx & ",tb4.J401507 As tb4_J401507"
        wSqlSTRx = wSqlSTRx & ",tb4.J401707 As tb4_J401707"
        wSqlSTRx = wSqlSTRx & ",tb4.J401807 As tb4_J401807"
        wSqlSTRx = wSqlSTRx & ",tb4.J401907 As tb4_J401907"
        wSqlSTRx = wSqlSTRx & ",tb4.J401008 As tb4_J401008"
        wSqlSTRx = wSqlSTRx & ",tb4.J401108 As tb4_J401108"
        wSqlSTRx = wSqlSTRx & ",tb4.J401208 As tb4_J401208"
        wSqlSTRx = wSqlSTRx & ",tb4.J401308 As tb4_J401308"
        wSqlSTRx = wSqlSTRx & ",tb4.J401408 As tb4_J401408"
        wSqlSTRx = wSqlSTRx & ",tb4.J401508 As tb4_J401508"
        wSqlSTRx = wSqlSTRx & ",tb4.J401708 As tb4_J401708"
        wSqlSTRx = wSqlSTRx & ",tb4.J401808 As tb4_J401808"
        wSqlSTRx = wSqlSTRx & ",tb4.J401908 As tb4_J401908"
        wSqlSTRx = wSqlSTRx & ",tb4.J401009 As tb4_J401009"
        wSqlSTRx = wSqlSTRx & ",tb4.J401109 As tb4_J401109"
        wSqlSTRx = wSqlSTRx & ",tb4.J401209 As tb4_J401209"
        wSqlSTRx = wSqlSTRx & ",tb4.J401309 As tb4_J401309"
        wSqlSTRx = wSqlSTRx & ",tb4.J401409 As tb4_J401409"
        wSqlSTRx = wSqlSTRx & ",tb4.J401509 As tb4_J401509"
        wSqlSTRx = wSqlSTRx & ",tb4.J401709 As tb4_J401709"
        wSqlSTRx = wSqlSTRx & ",tb4.J401809 As tb4_J401809"
        ' This is the last selected column overall, field 369. The select list holds 345 columns:
        ' the three keys, 90 each for tb1 and tb2, and 81 each for tb3 and tb4.
        wSqlSTRx = wSqlSTRx & ",tb4.J401909 As tb4_J401909"
        ' tb1 is the left side of every join and supplies every key the row builder uses, both for
        ' the output fields and for the Refer and Refer2 conditions.
        wSqlSTRx = wSqlSTRx & " from JISYFINP1 As tb1 "
        ' Rows are matched on HCD, NENDO and TCD. Because these are inner joins, an insurer missing
        ' from any one of the four tables gets no output line at all.
        wSqlSTRx = wSqlSTRx & " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        ' tb3 is matched on the same three keys as tb2. Because these are inner joins, a key that
        ' occurs twice in any one table multiplies the joined rows, and that insurer and year then
        ' get repeated output lines.
        wSqlSTRx = wSqlSTRx & " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' tb4 completes the join. With the three key columns equal across all four aliases,
        ' reading the keys from tb1 alone is enough for the lookups and for the sort.
        wSqlSTRx = wSqlSTRx & " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Output lines follow this order: by year, then by insurer number, each compared in its
        ' stored column type.
        wSqlSTRx = wSqlSTRx & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' In Visual Basic the function name serves as its return variable, so this sets the result
        ' before any work starts. The writer constructor below runs outside the Try, and if it
        ' throws, the caller gets that exception and no return value at all.
        JY07043F1CV = False
        ' The writer is opened before the Try. A bad path or a locked file therefore throws
        ' straight to the caller without the method-name prefix, and the Finally does not run. The
        ' False argument overwrites an existing file instead of appending to it. Code page 932 is
        ' Shift-JIS; a character with no Shift-JIS form is written as a replacement character
        ' rather than raising.
        Dim objCsvFile As New System.IO.StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))
        ' This is set right after the constructor succeeds and before the Try. Any exception
        ' inside the Try, from the header write onward, therefore reaches the Finally with this
        ' flag still True.
        wOpen = True

        ' The protected region covers the header write, the query, every row and the normal Close.
        ' All of them share one Catch wrapper and one cleanup path.
        Try
            ' Collects all 376 header labels into one string before anything is written, so the
            ' first line of the file goes out in a single WriteLine call. The count is 4 leading
            ' labels, then 90 + 8 for tb1, 90 + 8 for tb2, 81 + 7 for tb3 and 81 + 7 for tb4.
            Dim GetData As String = ""
            ' The header labels must keep the same count and order as the values appended per row
            ' further down, because nothing pairs a label with its value by name. Labels follow
            ' the column names: a column J1 01 p 0g, where p is the position 0 to 9 and g the
            ' group 1 to 9, is labelled J10gp. So tb1.J101701 is J1017 and tb1.J101009 is J1090.
            ' The first three labels stand for the year, the insurer number and the insurer name.
            ' Adding or removing a value means changing the select list, this header and the row
            ' builder together.
            GetData &= """年度"""
            ' This is header field 2 and pairs with the zero-padded HCD value.
            GetData &= ",""保険者番号"""
            ' This is header field 3 and pairs with the result of the insurer master lookup.
            GetData &= ",""保険者名"""
            ' This is header field 4 and pairs with the truncated J0151 from JISY08F42C, the only
            ' value between the insurer name and the first tb1 group.
            GetData &= ",""J0151"""
            ' This is the first tb1 label, field 5, and it pairs with tb1_J101001, the text item
            ' of group 1.
            GetData &= ",""J1010"""
            GetData &= ",""J1011"""
            GetData &= ",""J1012"""
            GetData &= ",""J1013"""
            GetData &= ",""J1014"""
            GetData &= ",""J1015"""
            GetData &= ",""J1016"""
            ' This label pairs with the group 1 ratio, field 12. The naming rule works the same
            ' way for the other tables: tb2.J201703 has position 7 and group 3, so it is labelled
            ' J2037.
            GetData &= ",""J1017"""
            GetData &= ",""J1018"""
            GetData &= ",""J1019"""
            ' Group 2 labels start here at field 15. Each run of ten labels matches one J101?0g
            ' block in the select list, ordered by position.
            GetData &= ",""J1020"""
            GetData &= ",""J1021"""
            GetData &= ",""J1022"""
            GetData &= ",""J1023"""
            GetData &= ",""J1024"""
            GetData &= ",""J1025"""
            GetData &= ",""J1026"""
            GetData &= ",""J1027"""
            GetData &= ",""J1028"""
            GetData &= ",""J1029"""
            GetData &= ",""J1030"""
            GetData &= ",""J1031"""
            GetData &= ",""J1032"""
            GetData &= ",""J1033"""
            GetData &= ",""J1034"""
            GetData &= ",""J1035"""
            GetData &= ",""J1036"""
            GetData &= ",""J1037"""
            GetData &= ",""J1038"""
            GetData &= ",""J1039"""
            GetData &= ",""J1040"""
            GetData &= ",""J1041"""
            GetData &= ",""J1042"""
            GetData &= ",""J1043"""
            GetData &= ",""J1044"""
            GetData &= ",""J1045"""
            GetData &= ",""J1046"""
            GetData &= ",""J1047"""
            GetData &= ",""J1048"""
            GetData &= ",""J1049"""
            GetData &= ",""J1050"""
            GetData &= ",""J1051"""
            GetData &= ",""J1052"""
            GetData &= ",""J1053"""
            GetData &= ",""J1054"""
            GetData &= ",""J1055"""
            GetData &= ",""J1056"""
            GetData &= ",""J1057"""
            GetData &= ",""J1058"""
            GetData &= ",""J1059"""
            GetData &= ",""J1060"""
            GetData &= ",""J1061"""
            GetData &= ",""J1062"""
            GetData &= ",""J1063"""
            GetData &= ",""J1064"""
            GetData &= ",""J1065"""
            GetData &= ",""J1066"""
            GetData &= ",""J1067"""
            GetData &= ",""J1068"""
            GetData &= ",""J1069"""
            GetData &= ",""J1070"""
            GetData &= ",""J1071"""
            GetData &= ",""J1072"""
            GetData &= ",""J1073"""
            GetData &= ",""J1074"""
            GetData &= ",""J1075"""
            GetData &= ",""J1076"""
            GetData &= ",""J1077"""
            GetData &= ",""J1078"""
            GetData &= ",""J1079"""
            GetData &= ",""J1080"""
            GetData &= ",""J1081"""
            GetData &= ",""J1082"""
            GetData &= ",""J1083"""
            GetData &= ",""J1084"""
            GetData &= ",""J1085"""
            GetData &= ",""J1086"""
            GetData &= ",""J1087"""
            GetData &= ",""J1088"""
            GetData &= ",""J1089"""
            GetData &= ",""J1090"""
            GetData &= ",""J1091"""
            GetData &= ",""J1092"""
            GetData &= ",""J1093"""
            GetData &= ",""J1094"""
            GetData &= ",""J1095"""
            GetData &= ",""J1096"""
            GetData &= ",""J1097"""
            GetData &= ",""J1098"""
            ' This is the last tb1 detail label, field 94, and it pairs with tb1_J101909.
            GetData &= ",""J1099"""
            ' These are the labels for the tb1 totals from JISY08F42C; J1507 is not among them.
            GetData &= ",""J1501"""
            ' J1501 and J1502 fill fields 95 and 96. The total labels use three-digit codes after
            ' the section digit rather than the group-and-position scheme of the detail labels.
            GetData &= ",""J1502"""
            GetData &= ",""J1503"""
            GetData &= ",""J1504"""
            GetData &= ",""J1505"""
            GetData &= ",""J1506"""
            ' J1508 directly follows J1506 and pairs with the seventh tb1 total lookup, which is
            ' field 101. J1509 then closes the tb1 block at field 102.
            GetData &= ",""J1508"""
            GetData &= ",""J1509"""
            ' This is the first tb2 label, field 103, and it pairs with tb2_J201001.
            GetData &= ",""J2010"""
            GetData &= ",""J2011"""
            GetData &= ",""J2012"""
            GetData &= ",""J2013"""
            GetData &= ",""J2014"""
            GetData &= ",""J2015"""
            GetData &= ",""J2016"""
            ' This label pairs with the first tb2 ratio, field 110.
            GetData &= ",""J2017"""
            GetData &= ",""J2018"""
            GetData &= ",""J2019"""
            GetData &= ",""J2020"""
            GetData &= ",""J2021"""
            GetData &= ",""J2022"""
            GetData &= ",""J2023"""
            GetData &= ",""J2024"""
            GetData &= ",""J2025"""
            GetData &= ",""J2026"""
            GetData &= ",""J2027"""
            GetData &= ",""J2028"""
            GetData &= ",""J2029"""
            GetData &= ",""J2030"""
            GetData &= ",""J2031"""
            GetData &= ",""J2032"""
            GetData &= ",""J2033"""
            GetData &= ",""J2034"""
            GetData &= ",""J2035"""
            GetData &= ",""J2036"""
            GetData &= ",""J2037"""
            GetData &= ",""J2038"""
            GetData &= ",""J2039"""
            GetData &= ",""J2040"""
            GetData &= ",""J2041"""
            GetData &= ",""J2042"""
            GetData &= ",""J2043"""
            GetData &= ",""J2044"""
            GetData &= ",""J2045"""
            GetData &= ",""J2046"""
            GetData &= ",""J2047"""
            GetData &= ",""J2048"""
            GetData &= ",""J2049"""
            GetData &= ",""J2050"""
            GetData &= ",""J2051"""
            GetData &= ",""J2052"""
            GetData &= ",""J2053"""
            GetData &= ",""J2054"""
            GetData &= ",""J2055"""
            GetData &= ",""J2056"""
            GetData &= ",""J2057"""
            GetData &= ",""J2058"""
            GetData &= ",""J2059"""
            GetData &= ",""J2060"""
            GetData &= ",""J2061"""
            GetData &= ",""J2062"""
            GetData &= ",""J2063"""
            GetData &= ",""J2064"""
            GetData &= ",""J2065"""
            GetData &= ",""J2066"""
            GetData &= ",""J2067"""
            GetData &= ",""J2068"""
            GetData &= ",""J2069"""
            GetData &= ",""J2070"""
            GetData &= ",""J2071"""
            GetData &= ",""J2072"""
            GetData &= ",""J2073"""
            GetData &= ",""J2074"""
            GetData &= ",""J2075"""
            GetData &= ",""J2076"""
            GetData &= ",""J2077"""
            GetData &= ",""J2078"""
            GetData &= ",""J2079"""
            GetData &= ",""J2080"""
            GetData &= ",""J2081"""
            GetData &= ",""J2082"""
            GetData &= ",""J2083"""
            GetData &= ",""J2084"""
            GetData &= ",""J2085"""
            GetData &= ",""J2086"""
            GetData &= ",""J2087"""
            GetData &= ",""J2088"""
            GetData &= ",""J2089"""
            GetData &= ",""J2090"""
            GetData &= ",""J2091"""
            GetData &= ",""J2092"""
            GetData &= ",""J2093"""
            GetData &= ",""J2094"""
            GetData &= ",""J2095"""
            GetData &= ",""J2096"""
            GetData &= ",""J2097"""
            GetData &= ",""J2098"""
            GetData &= ",""J2099"""
            ' The tb2 totals start at field 193 and use the same eight codes as tb1's, each read
            ' from JISY08F42C with the J2 prefix.
            GetData &= ",""J2501"""
            GetData &= ",""J2502"""
            GetData &= ",""J2503"""
            GetData &= ",""J2504"""
            GetData &= ",""J2505"""
            GetData &= ",""J2506"""
            ' J2508 is field 199 and J2509, the next label, is field 200, the end of the tb2
            ' block.
            GetData &= ",""J2508"""
            GetData &= ",""J2509"""
            ' The tb3 labels skip every position 6 (J3016, J3026, and so on) to match the select
            ' list.
            GetData &= ",""J3010"""
            ' This is field 202. The tb3 labels run nine per group, so J3020, the group 2 text
            ' label, is field 210.
            GetData &= ",""J3011"""
            GetData &= ",""J3012"""
            GetData &= ",""J3013"""
            GetData &= ",""J3014"""
            GetData &= ",""J3015"""
            ' This is field 207. The tb3 label list goes from J3015 straight to J3017, matching
            ' tb3.J301701, whose position 7 and group 1 give J3017 under the usual naming rule.
            GetData &= ",""J3017"""
            GetData &= ",""J3018"""
            GetData &= ",""J3019"""
            GetData &= ",""J3020"""
            GetData &= ",""J3021"""
            GetData &= ",""J3022"""
            GetData &= ",""J3023"""
            GetData &= ",""J3024"""
            GetData &= ",""J3025"""
            GetData &= ",""J3027"""
            GetData &= ",""J3028"""
            GetData &= ",""J3029"""
            GetData &= ",""J3030"""
            GetData &= ",""J3031"""
            GetData &= ",""J3032"""
            GetData &= ",""J3033"""
            GetData &= ",""J3034"""
            GetData &= ",""J3035"""
            GetData &= ",""J3037"""
            GetData &= ",""J3038"""
            GetData &= ",""J3039"""
            GetData &= ",""J3040"""
            GetData &= ",""J3041"""
            GetData &= ",""J3042"""
            GetData &= ",""J3043"""
            GetData &= ",""J3044"""
            GetData &= ",""J3045"""
            GetData &= ",""J3047"""
            GetData &= ",""J3048"""
            GetData &= ",""J3049"""
            GetData &= ",""J3050"""
            GetData &= ",""J3051"""
            GetData &= ",""J3052"""
            GetData &= ",""J3053"""
            GetData &= ",""J3054"""
            GetData &= ",""J3055"""
            GetData &= ",""J3057"""
            GetData &= ",""J3058"""
            GetData &= ",""J3059"""
            GetData &= ",""J3060"""
            GetData &= ",""J3061"""
            GetData &= ",""J3062"""
            GetData &= ",""J3063"""
            GetData &= ",""J3064"""
            GetData &= ",""J3065"""
            GetData &= ",""J3067"""
            GetData &= ",""J3068"""
            GetData &= ",""J3069"""
            GetData &= ",""J3070"""
            GetData &= ",""J3071"""
            GetData &= ",""J3072"""
            GetData &= ",""J3073"""
            GetData &= ",""J3074"""
            GetData &= ",""J3075"""
            GetData &= ",""J3077"""
            GetData &= ",""J3078"""
            GetData &= ",""J3079"""
            GetData &= ",""J3080"""
            GetData &= ",""J3081"""
            GetData &= ",""J3082"""
            GetData &= ",""J3083"""
            GetData &= ",""J3084"""
            GetData &= ",""J3085"""
            GetData &= ",""J3087"""
            GetData &= ",""J3088"""
            GetData &= ",""J3089"""
            GetData &= ",""J3090"""
            GetData &= ",""J3091"""
            GetData &= ",""J3092"""
            GetData &= ",""J3093"""
            GetData &= ",""J3094"""
            GetData &= ",""J3095"""
            GetData &= ",""J3097"""
            GetData &= ",""J3098"""
            ' This is the last tb3 detail label, field 281, and it pairs with tb3_J301909.
            GetData &= ",""J3099"""
            ' The tb3 and tb4 total labels skip 506 as well as 507.
            GetData &= ",""J3501"""
            ' J3501 and J3502 are fields 282 and 283. There are seven tb3 totals, one fewer than
            ' in tb1 or tb2, so every later field sits one place earlier than it would with eight.
            GetData &= ",""J3502"""
            GetData &= ",""J3503"""
            GetData &= ",""J3504"""
            GetData &= ",""J3505"""
            ' J3508 is field 287 and J3509, the next label, is field 288, the last tb3 field.
            GetData &= ",""J3508"""
            GetData &= ",""J3509"""
            ' This is the first tb4 label, field 289, and it pairs with tb4_J401001.
            GetData &= ",""J4010"""
            GetData &= ",""J4011"""
            GetData &= ",""J4012"""
            GetData &= ",""J4013"""
            GetData &= ",""J4014"""
            GetData &= ",""J4015"""
            ' This label pairs with the first tb4 ratio, field 295.
            GetData &= ",""J4017"""
            GetData &= ",""J4018"""
            GetData &= ",""J4019"""
            GetData &= ",""J4020"""
            GetData &= ",""J4021"""
            GetData &= ",""J4022"""
            GetData &= ",""J4023"""
            GetData &= ",""J4024"""
            GetData &= ",""J4025"""
            GetData &= ",""J4027"""
            GetData &= ",""J4028"""
            GetData &= ",""J4029"""
            GetData &= ",""J4030"""
            GetData &= ",""J4031"""
            GetData &= ",""J4032"""
            GetData &= ",""J4033"""
            GetData &= ",""J4034"""
            GetData &= ",""J4035"""
            GetData &= ",""J4037"""
            GetData &= ",""J4038"""
            GetData &= ",""J4039"""
            GetData &= ",""J4040"""
            GetData &= ",""J4041"""
            GetData &= ",""J4042"""
            GetData &= ",""J4043"""
            GetData &= ",""J4044"""
            GetData &= ",""J4045"""
            GetData &= ",""J4047"""
            GetData &= ",""J4048"""
            GetData &= ",""J4049"""
            GetData &= ",""J4050"""
            GetData &= ",""J4051"""
            GetData &= ",""J4052"""
            GetData &= ",""J4053"""
            GetData &= ",""J4054"""
            GetData &= ",""J4055"""
            GetData &= ",""J4057"""
            GetData &= ",""J4058"""
            GetData &= ",""J4059"""
            GetData &= ",""J4060"""
            GetData &= ",""J4061"""
            GetData &= ",""J4062"""
            GetData &= ",""J4063"""
            GetData &= ",""J4064"""
            GetData &= ",""J4065"""
            GetData &= ",""J4067"""
            GetData &= ",""J4068"""
            GetData &= ",""J4069"""
            GetData &= ",""J4070"""
            GetData &= ",""J4071"""
            GetData &= ",""J4072"""
            GetData &= ",""J4073"""
            GetData &= ",""J4074"""
            GetData &= ",""J4075"""
            GetData &= ",""J4077"""
            GetData &= ",""J4078"""
            GetData &= ",""J4079"""
            GetData &= ",""J4080"""
            GetData &= ",""J4081"""
            GetData &= ",""J4082"""
            GetData &= ",""J4083"""
            GetData &= ",""J4084"""
            GetData &= ",""J4085"""
            GetData &= ",""J4087"""
            GetData &= ",""J4088"""
            GetData &= ",""J4089"""
            GetData &= ",""J4090"""
            GetData &= ",""J4091"""
            GetData &= ",""J4092"""
            GetData &= ",""J4093"""
            GetData &= ",""J4094"""
            GetData &= ",""J4095"""
            GetData &= ",""J4097"""
            GetData &= ",""J4098"""
            GetData &= ",""J4099"""
            ' The tb4 totals fill fields 370 to 376 and use the same seven codes as tb3.
            GetData &= ",""J4501"""
            GetData &= ",""J4502"""
            GetData &= ",""J4503"""
            GetData &= ",""J4504"""
            GetData &= ",""J4505"""
            GetData &= ",""J4508"""
            ' This is the last header label, field 376. The header ends here with no trailing
            ' comma, in the same way a data line ends after the J4509 lookup.
            GetData &= ",""J4509"""

            ' The header is written as built and is not passed through CNM_CUT, which each data
            ' line is. WriteLine ends it with the writer's default line terminator.
            objCsvFile.WriteLine(GetData)

            ' The query runs only after the header has been written. If the query fails, the file
            ' holds just the header, and the Finally removes it because the count is still 0.
            myReader = DBJ.ExecuteSql2(wSqlSTRx, -1)
            ' With no rows, nothing but the header is written and the count stays 0.
            If myReader.HasRows Then
                ' Read moves forward one row at a time in the ORDER BY sequence and returns False
                ' after the last row. A row is never revisited, so every value of a row has to be
                ' used inside this pass.
                While myReader.Read
                    ' Clearing the buffer here keeps the previous row's text out of this line. The
                    ' first field appended below has no leading comma, and every later one adds
                    ' its own.
                    wKENSU = ""
                    ' The year is taken from tb1, passed to GetWareki2 with the format ggJJ年度, and
                    ' always quoted.
                    wKENSU &= """" & GetWareki2(myReader("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val takes the leading number and the format pads it to at least three
                    ' digits. For example, 7 becomes 007, 45 becomes 045 and 1234 stays 1234. Text
                    ' with no leading digits gives 000. Unlike the year and the name, this field
                    ' is never quoted.
                    wKENSU &= "," & Val(myReader("tb1_HCD")).ToString("000")
                    ' The insurer name comes from the insurer master, keyed on TCD and HCD of this
                    ' row. An empty result leaves the field empty and unquoted; any other name is
                    ' quoted. The same lookup runs twice, once for the test and once for the
                    ' value.
                    wKENSU &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")), """", """""") & """", "")
                    ' J0151 is read from the yearly totals table JISY08F42C, not from the join,
                    ' and truncated to eight decimals. For example, 0.123456789 × 100000000 =
                    ' 12345678.9, Fix gives 12345678, and the result is 0.12345678. The year is
                    ' compared as quoted text and TCD and HCD as unquoted values, all taken from
                    ' the tb1 side of the row. The lookup result must be numeric text, otherwise
                    ' Decimal.Parse raises and the export stops.
                    wKENSU &= "," & (Fix(Decimal.Parse(Refer2("JISY08F42C", "J0151", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))) * CDec(100000000)) / CDec(100000000)).ToString("0.00000000")
                    ' The first item of each group is text. NULL and empty text both give an
                    ' empty, unquoted field; any other value is wrapped in double quotes, with
                    ' any quote inside it doubled.
                    wKENSU &= "," & If(IsDBNull(myReader("tb1_J101001")), "", If(myReader("tb1_J101001") <> "", """" & Replace(myReader("tb1_J101001"), """", """""") & """", ""))
                    ' Count and amount items are appended exactly as the reader returns them, with
                    ' no quoting and no number format, so their text form follows the value type
                    ' and the current culture.
                    wKENSU &= "," & myReader("tb1_J101101")
                    ' Positions 1 to 6 are appended unchanged. With positions 8 and 9 this makes
                    ' eight raw values per tb1 group, next to the one quoted text item and the one
                    ' truncated ratio.
                    wKENSU &= "," & myReader("tb1_J101201")
                    wKENSU &= "," & myReader("tb1_J101301")
                    wKENSU &= "," & myReader("tb1_J101401")
                    wKENSU &= "," & myReader("tb1_J101501")
                    wKENSU &= "," & myReader("tb1_J101601")
                    ' Ratio items are truncated toward zero to four decimals, not rounded. For
                    ' example, 12.345678 × 10000 = 123456.78, Fix gives 123456, and ÷ 10000 gives
                    ' 12.3456. A negative value also moves toward zero: -0.56789 gives -5678.9,
                    ' then -5678, then -0.5678. The format always prints four places, so 3 becomes
                    ' 3.0000. Decimal.Parse needs numeric text in the current culture; NULL or
                    ' text that does not parse raises and ends the whole export through the Catch.
                    ' This pattern repeats at the ratio position of every group in all four
                    ' sections.
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb1_J101701")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    ' Positions 8 and 9 follow the ratio and are appended raw like positions 1 to
                    ' 6, filling fields 13 and 14 for group 1.
                    wKENSU &= "," & myReader("tb1_J101801")
                    wKENSU &= "," & myReader("tb1_J101901")
                    ' This is group 2's text item, field 15. The outer If keeps the inner
                    ' comparison and Replace from ever seeing DBNull, because the Visual Basic If
                    ' operator evaluates only the branch it picks.
                    wKENSU &= "," & If(IsDBNull(myReader("tb1_J101002")), "", If(myReader("tb1_J101002") <> "", """" & Replace(myReader("tb1_J101002"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb1_J101102")
                    wKENSU &= "," & myReader("tb1_J101202")
                    wKENSU &= "," & myReader("tb1_J101302")
                    wKENSU &= "," & myReader("tb1_J101402")
                    wKENSU &= "," & myReader("tb1_J101502")
                    wKENSU &= "," & myReader("tb1_J101602")
                    ' This is group 2's ratio: field 22, label J1027.
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb1_J101702")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb1_J101802")
                    wKENSU &= "," & myReader("tb1_J101902")
                    wKENSU &= "," & If(IsDBNull(myReader("tb1_J101003")), "", If(myReader("tb1_J101003") <> "", """" & Replace(myReader("tb1_J101003"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb1_J101103")
                    wKENSU &= "," & myReader("tb1_J101203")
                    wKENSU &= "," & myReader("tb1_J101303")
                    wKENSU &= "," & myReader("tb1_J101403")
                    wKENSU &= "," & myReader("tb1_J101503")
                    wKENSU &= "," & myReader("tb1_J101603")
                    ' This is group 3's ratio: field 32, label J1037.
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb1_J101703")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb1_J101803")
                    wKENSU &= "," & myReader("tb1_J101903")
                    wKENSU &= "," & If(IsDBNull(myReader("tb1_J101004")), "", If(myReader("tb1_J101004") <> "", """" & Replace(myReader("tb1_J101004"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb1_J101104")
                    wKENSU &= "," & myReader("tb1_J101204")
                    wKENSU &= "," & myReader("tb1_J101304")
                    wKENSU &= "," & myReader("tb1_J101404")
                    wKENSU &= "," & myReader("tb1_J101504")
                    wKENSU &= "," & myReader("tb1_J101604")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb1_J101704")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb1_J101804")
                    wKENSU &= "," & myReader("tb1_J101904")
                    wKENSU &= "," & If(IsDBNull(myReader("tb1_J101005")), "", If(myReader("tb1_J101005") <> "", """" & Replace(myReader("tb1_J101005"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb1_J101105")
                    wKENSU &= "," & myReader("tb1_J101205")
                    wKENSU &= "," & myReader("tb1_J101305")
                    wKENSU &= "," & myReader("tb1_J101405")
                    wKENSU &= "," & myReader("tb1_J101505")
                    wKENSU &= "," & myReader("tb1_J101605")
                    ' This is group 5's ratio: field 52, label J1057.
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb1_J101705")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb1_J101805")
                    wKENSU &= "," & myReader("tb1_J101905")
                    wKENSU &= "," & If(IsDBNull(myReader("tb1_J101006")), "", If(myReader("tb1_J101006") <> "", """" & Replace(myReader("tb1_J101006"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb1_J101106")
                    wKENSU &= "," & myReader("tb1_J101206")
                    wKENSU &= "," & myReader("tb1_J101306")
                    wKENSU &= "," & myReader("tb1_J101406")
                    wKENSU &= "," & myReader("tb1_J101506")
                    wKENSU &= "," & myReader("tb1_J101606")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb1_J101706")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb1_J101806")
                    wKENSU &= "," & myReader("tb1_J101906")
                    wKENSU &= "," & If(IsDBNull(myReader("tb1_J101007")), "", If(myReader("tb1_J101007") <> "", """" & Replace(myReader("tb1_J101007"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb1_J101107")
                    wKENSU &= "," & myReader("tb1_J101207")
                    wKENSU &= "," & myReader("tb1_J101307")
                    wKENSU &= "," & myReader("tb1_J101407")
                    wKENSU &= "," & myReader("tb1_J101507")
                    wKENSU &= "," & myReader("tb1_J101607")
                    ' This is group 7's ratio: field 72, label J1077.
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb1_J101707")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb1_J101807")
                    wKENSU &= "," & myReader("tb1_J101907")
                    wKENSU &= "," & If(IsDBNull(myReader("tb1_J101008")), "", If(myReader("tb1_J101008") <> "", """" & Replace(myReader("tb1_J101008"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb1_J101108")
                    wKENSU &= "," & myReader("tb1_J101208")
                    wKENSU &= "," & myReader("tb1_J101308")
                    wKENSU &= "," & myReader("tb1_J101408")
                    wKENSU &= "," & myReader("tb1_J101508")
                    wKENSU &= "," & myReader("tb1_J101608")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb1_J101708")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb1_J101808")
                    wKENSU &= "," & myReader("tb1_J101908")
                    wKENSU &= "," & If(IsDBNull(myReader("tb1_J101009")), "", If(myReader("tb1_J101009") <> "", """" & Replace(myReader("tb1_J101009"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb1_J101109")
                    wKENSU &= "," & myReader("tb1_J101209")
                    wKENSU &= "," & myReader("tb1_J101309")
                    wKENSU &= "," & myReader("tb1_J101409")
                    wKENSU &= "," & myReader("tb1_J101509")
                    wKENSU &= "," & myReader("tb1_J101609")
                    ' This is group 9's ratio and the last ratio of tb1: field 92, label J1097.
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb1_J101709")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb1_J101809")
                    ' This value is field 94, the last tb1 detail value, and it pairs with the
                    ' label J1099.
                    wKENSU &= "," & myReader("tb1_J101909")
                    ' Section totals are read one column at a time from JISY08F42C, keyed the same
                    ' way as J0151. CStr passes the stored value through without truncation or
                    ' formatting. For tb1 and tb2 the totals are 501 to 506, 508 and 509, with no
                    ' 507, in the same order as the header.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J1501", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' This is field 96, J1502. Each total is a separate Refer2 call with a
                    ' condition string rebuilt from the reader for that call, so the tb1 totals
                    ' alone cost eight calls per output line.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J1502", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J1503", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J1504", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J1505", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' This is field 100. J1506 is read for tb1 and tb2 only, which is why those
                    ' sections have eight totals and tb3 and tb4 have seven.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J1506", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' This is field 101. J1508 follows J1506 directly, matching the header, which
                    ' has no J1507 label either.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J1508", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' This is field 102, the last tb1 total. The next value opens the tb2 block at
                    ' field 103.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J1509", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' The tb2 values use the same three patterns as tb1: quoted text at position
                    ' 0, raw values elsewhere, and a truncated ratio at position 7.
                    wKENSU &= "," & If(IsDBNull(myReader("tb2_J201001")), "", If(myReader("tb2_J201001") <> "", """" & Replace(myReader("tb2_J201001"), """", """""") & """", ""))
                    ' This is field 104, the first raw tb2 value. From here to field 192 the tb2
                    ' items repeat the tb1 handling group by group.
                    wKENSU &= "," & myReader("tb2_J201101")
                    wKENSU &= "," & myReader("tb2_J201201")
                    wKENSU &= "," & myReader("tb2_J201301")
                    wKENSU &= "," & myReader("tb2_J201401")
                    wKENSU &= "," & myReader("tb2_J201501")
                    wKENSU &= "," & myReader("tb2_J201601")
                    ' This is the tb2 group 1 ratio: field 110, label J2017. It goes through the
                    ' same Fix-based truncation to four places as the tb1 ratios.
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb2_J201701")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb2_J201801")
                    wKENSU &= "," & myReader("tb2_J201901")
                    wKENSU &= "," & If(IsDBNull(myReader("tb2_J201002")), "", If(myReader("tb2_J201002") <> "", """" & Replace(myReader("tb2_J201002"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb2_J201102")
                    wKENSU &= "," & myReader("tb2_J201202")
                    wKENSU &= "," & myReader("tb2_J201302")
                    wKENSU &= "," & myReader("tb2_J201402")
                    wKENSU &= "," & myReader("tb2_J201502")
                    wKENSU &= "," & myReader("tb2_J201602")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb2_J201702")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb2_J201802")
                    wKENSU &= "," & myReader("tb2_J201902")
                    wKENSU &= "," & If(IsDBNull(myReader("tb2_J201003")), "", If(myReader("tb2_J201003") <> "", """" & Replace(myReader("tb2_J201003"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb2_J201103")
                    wKENSU &= "," & myReader("tb2_J201203")
                    wKENSU &= "," & myReader("tb2_J201303")
                    wKENSU &= "," & myReader("tb2_J201403")
                    wKENSU &= "," & myReader("tb2_J201503")
                    wKENSU &= "," & myReader("tb2_J201603")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb2_J201703")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb2_J201803")
                    wKENSU &= "," & myReader("tb2_J201903")
                    wKENSU &= "," & If(IsDBNull(myReader("tb2_J201004")), "", If(myReader("tb2_J201004") <> "", """" & Replace(myReader("tb2_J201004"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb2_J201104")
                    wKENSU &= "," & myReader("tb2_J201204")
                    wKENSU &= "," & myReader("tb2_J201304")
                    wKENSU &= "," & myReader("tb2_J201404")
                    wKENSU &= "," & myReader("tb2_J201504")
                    wKENSU &= "," & myReader("tb2_J201604")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb2_J201704")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb2_J201804")
                    wKENSU &= "," & myReader("tb2_J201904")
                    wKENSU &= "," & If(IsDBNull(myReader("tb2_J201005")), "", If(myReader("tb2_J201005") <> "", """" & Replace(myReader("tb2_J201005"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb2_J201105")
                    wKENSU &= "," & myReader("tb2_J201205")
                    wKENSU &= "," & myReader("tb2_J201305")
                    wKENSU &= "," & myReader("tb2_J201405")
                    wKENSU &= "," & myReader("tb2_J201505")
                    wKENSU &= "," & myReader("tb2_J201605")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb2_J201705")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb2_J201805")
                    wKENSU &= "," & myReader("tb2_J201905")
                    wKENSU &= "," & If(IsDBNull(myReader("tb2_J201006")), "", If(myReader("tb2_J201006") <> "", """" & Replace(myReader("tb2_J201006"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb2_J201106")
                    wKENSU &= "," & myReader("tb2_J201206")
                    wKENSU &= "," & myReader("tb2_J201306")
                    wKENSU &= "," & myReader("tb2_J201406")
                    wKENSU &= "," & myReader("tb2_J201506")
                    wKENSU &= "," & myReader("tb2_J201606")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb2_J201706")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb2_J201806")
                    wKENSU &= "," & myReader("tb2_J201906")
                    wKENSU &= "," & If(IsDBNull(myReader("tb2_J201007")), "", If(myReader("tb2_J201007") <> "", """" & Replace(myReader("tb2_J201007"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb2_J201107")
                    wKENSU &= "," & myReader("tb2_J201207")
                    wKENSU &= "," & myReader("tb2_J201307")
                    wKENSU &= "," & myReader("tb2_J201407")
                    wKENSU &= "," & myReader("tb2_J201507")
                    wKENSU &= "," & myReader("tb2_J201607")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb2_J201707")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb2_J201807")
                    wKENSU &= "," & myReader("tb2_J201907")
                    wKENSU &= "," & If(IsDBNull(myReader("tb2_J201008")), "", If(myReader("tb2_J201008") <> "", """" & Replace(myReader("tb2_J201008"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb2_J201108")
                    wKENSU &= "," & myReader("tb2_J201208")
                    wKENSU &= "," & myReader("tb2_J201308")
                    wKENSU &= "," & myReader("tb2_J201408")
                    wKENSU &= "," & myReader("tb2_J201508")
                    wKENSU &= "," & myReader("tb2_J201608")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb2_J201708")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb2_J201808")
                    wKENSU &= "," & myReader("tb2_J201908")
                    wKENSU &= "," & If(IsDBNull(myReader("tb2_J201009")), "", If(myReader("tb2_J201009") <> "", """" & Replace(myReader("tb2_J201009"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb2_J201109")
                    wKENSU &= "," & myReader("tb2_J201209")
                    wKENSU &= "," & myReader("tb2_J201309")
                    wKENSU &= "," & myReader("tb2_J201409")
                    wKENSU &= "," & myReader("tb2_J201509")
                    wKENSU &= "," & myReader("tb2_J201609")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb2_J201709")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb2_J201809")
                    ' This value is field 192, the last tb2 detail value, and it pairs with the
                    ' label J2099.
                    wKENSU &= "," & myReader("tb2_J201909")
                    ' This is field 193. The tb2 totals are looked up with tb1's keys, because the
                    ' select list carries only tb1_NENDO, tb1_TCD and tb1_HCD, and the join
                    ' conditions make these equal to the tb2 keys.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J2501", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J2502", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J2503", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J2504", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J2505", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' This is field 198, J2506, the last tb2 total before the skipped 507 code.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J2506", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J2508", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' This is field 200, the last tb2 value. The next value opens the tb3 block at
                    ' field 201.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J2509", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' tb3 groups have no position 6, so the ratio comes seventh and each group
                    ' holds nine values instead of ten. The header skips J3016, J3026 and so on to
                    ' match this.
                    wKENSU &= "," & If(IsDBNull(myReader("tb3_J301001")), "", If(myReader("tb3_J301001") <> "", """" & Replace(myReader("tb3_J301001"), """", """""") & """", ""))
                    ' This is field 202. tb3 groups hold five raw values at positions 1 to 5
                    ' before the ratio, one fewer than tb1 and tb2.
                    wKENSU &= "," & myReader("tb3_J301101")
                    wKENSU &= "," & myReader("tb3_J301201")
                    wKENSU &= "," & myReader("tb3_J301301")
                    wKENSU &= "," & myReader("tb3_J301401")
                    wKENSU &= "," & myReader("tb3_J301501")
                    ' This is field 207, label J3017. This ratio and every other tb3 ratio go
                    ' through the same Fix-based truncation to four places as in tb1.
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb3_J301701")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    ' Positions 8 and 9 follow at offsets 7 and 8 of the group, so tb3 group 1
                    ' ends at field 209.
                    wKENSU &= "," & myReader("tb3_J301801")
                    wKENSU &= "," & myReader("tb3_J301901")
                    ' This is tb3 group 2's text item, field 210, under the label J3020.
                    wKENSU &= "," & If(IsDBNull(myReader("tb3_J301002")), "", If(myReader("tb3_J301002") <> "", """" & Replace(myReader("tb3_J301002"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb3_J301102")
                    wKENSU &= "," & myReader("tb3_J301202")
                    wKENSU &= "," & myReader("tb3_J301302")
                    wKENSU &= "," & myReader("tb3_J301402")
                    wKENSU &= "," & myReader("tb3_J301502")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb3_J301702")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb3_J301802")
                    wKENSU &= "," & myReader("tb3_J301902")
                    wKENSU &= "," & If(IsDBNull(myReader("tb3_J301003")), "", If(myReader("tb3_J301003") <> "", """" & Replace(myReader("tb3_J301003"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb3_J301103")
                    wKENSU &= "," & myReader("tb3_J301203")
                    wKENSU &= "," & myReader("tb3_J301303")
                    wKENSU &= "," & myReader("tb3_J301403")
                    wKENSU &= "," & myReader("tb3_J301503")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb3_J301703")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb3_J301803")
                    wKENSU &= "," & myReader("tb3_J301903")
                    wKENSU &= "," & If(IsDBNull(myReader("tb3_J301004")), "", If(myReader("tb3_J301004") <> "", """" & Replace(myReader("tb3_J301004"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb3_J301104")
                    wKENSU &= "," & myReader("tb3_J301204")
                    wKENSU &= "," & myReader("tb3_J301304")
                    wKENSU &= "," & myReader("tb3_J301404")
                    wKENSU &= "," & myReader("tb3_J301504")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb3_J301704")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb3_J301804")
                    wKENSU &= "," & myReader("tb3_J301904")
                    wKENSU &= "," & If(IsDBNull(myReader("tb3_J301005")), "", If(myReader("tb3_J301005") <> "", """" & Replace(myReader("tb3_J301005"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb3_J301105")
                    wKENSU &= "," & myReader("tb3_J301205")
                    wKENSU &= "," & myReader("tb3_J301305")
                    wKENSU &= "," & myReader("tb3_J301405")
                    wKENSU &= "," & myReader("tb3_J301505")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb3_J301705")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb3_J301805")
                    wKENSU &= "," & myReader("tb3_J301905")
                    wKENSU &= "," & If(IsDBNull(myReader("tb3_J301006")), "", If(myReader("tb3_J301006") <> "", """" & Replace(myReader("tb3_J301006"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb3_J301106")
                    wKENSU &= "," & myReader("tb3_J301206")
                    wKENSU &= "," & myReader("tb3_J301306")
                    wKENSU &= "," & myReader("tb3_J301406")
                    wKENSU &= "," & myReader("tb3_J301506")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb3_J301706")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb3_J301806")
                    wKENSU &= "," & myReader("tb3_J301906")
                    wKENSU &= "," & If(IsDBNull(myReader("tb3_J301007")), "", If(myReader("tb3_J301007") <> "", """" & Replace(myReader("tb3_J301007"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb3_J301107")
                    wKENSU &= "," & myReader("tb3_J301207")
                    wKENSU &= "," & myReader("tb3_J301307")
                    wKENSU &= "," & myReader("tb3_J301407")
                    wKENSU &= "," & myReader("tb3_J301507")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb3_J301707")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb3_J301807")
                    wKENSU &= "," & myReader("tb3_J301907")
                    wKENSU &= "," & If(IsDBNull(myReader("tb3_J301008")), "", If(myReader("tb3_J301008") <> "", """" & Replace(myReader("tb3_J301008"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb3_J301108")
                    wKENSU &= "," & myReader("tb3_J301208")
                    wKENSU &= "," & myReader("tb3_J301308")
                    wKENSU &= "," & myReader("tb3_J301408")
                    wKENSU &= "," & myReader("tb3_J301508")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb3_J301708")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb3_J301808")
                    wKENSU &= "," & myReader("tb3_J301908")
                    wKENSU &= "," & If(IsDBNull(myReader("tb3_J301009")), "", If(myReader("tb3_J301009") <> "", """" & Replace(myReader("tb3_J301009"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb3_J301109")
                    wKENSU &= "," & myReader("tb3_J301209")
                    wKENSU &= "," & myReader("tb3_J301309")
                    wKENSU &= "," & myReader("tb3_J301409")
                    wKENSU &= "," & myReader("tb3_J301509")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb3_J301709")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb3_J301809")
                    ' This value is field 281, the last tb3 detail value, and it pairs with the
                    ' label J3099.
                    wKENSU &= "," & myReader("tb3_J301909")
                    ' The tb3 and tb4 totals lack 506 as well as 507. The lookup order here must
                    ' follow the header order: 501 to 505, then 508 and 509.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J3501", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' This is field 283, J3502. As with the other sections, the condition uses
                    ' tb1's three key values.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J3502", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J3503", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J3504", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J3505", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' This is field 287. J3508 is appended directly after J3505, matching the
                    ' header's order.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J3508", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' This is field 288, the last tb3 total. The next value opens the tb4 block at
                    ' field 289.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J3509", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' tb4 follows the tb3 pattern of nine values per group, with the ratio
                    ' seventh.
                    wKENSU &= "," & If(IsDBNull(myReader("tb4_J401001")), "", If(myReader("tb4_J401001") <> "", """" & Replace(myReader("tb4_J401001"), """", """""") & """", ""))
                    ' This is field 290, the first raw tb4 value.
                    wKENSU &= "," & myReader("tb4_J401101")
                    wKENSU &= "," & myReader("tb4_J401201")
                    wKENSU &= "," & myReader("tb4_J401301")
                    wKENSU &= "," & myReader("tb4_J401401")
                    wKENSU &= "," & myReader("tb4_J401501")
                    ' This is the tb4 group 1 ratio: field 295, label J4017.
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb4_J401701")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb4_J401801")
                    wKENSU &= "," & myReader("tb4_J401901")
                    wKENSU &= "," & If(IsDBNull(myReader("tb4_J401002")), "", If(myReader("tb4_J401002") <> "", """" & Replace(myReader("tb4_J401002"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb4_J401102")
                    wKENSU &= "," & myReader("tb4_J401202")
                    wKENSU &= "," & myReader("tb4_J401302")
                    wKENSU &= "," & myReader("tb4_J401402")
                    wKENSU &= "," & myReader("tb4_J401502")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb4_J401702")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb4_J401802")
                    wKENSU &= "," & myReader("tb4_J401902")
                    wKENSU &= "," & If(IsDBNull(myReader("tb4_J401003")), "", If(myReader("tb4_J401003") <> "", """" & Replace(myReader("tb4_J401003"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb4_J401103")
                    wKENSU &= "," & myReader("tb4_J401203")
                    wKENSU &= "," & myReader("tb4_J401303")
                    wKENSU &= "," & myReader("tb4_J401403")
                    wKENSU &= "," & myReader("tb4_J401503")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb4_J401703")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb4_J401803")
                    wKENSU &= "," & myReader("tb4_J401903")
                    wKENSU &= "," & If(IsDBNull(myReader("tb4_J401004")), "", If(myReader("tb4_J401004") <> "", """" & Replace(myReader("tb4_J401004"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb4_J401104")
                    wKENSU &= "," & myReader("tb4_J401204")
                    wKENSU &= "," & myReader("tb4_J401304")
                    wKENSU &= "," & myReader("tb4_J401404")
                    wKENSU &= "," & myReader("tb4_J401504")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb4_J401704")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb4_J401804")
                    wKENSU &= "," & myReader("tb4_J401904")
                    wKENSU &= "," & If(IsDBNull(myReader("tb4_J401005")), "", If(myReader("tb4_J401005") <> "", """" & Replace(myReader("tb4_J401005"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb4_J401105")
                    wKENSU &= "," & myReader("tb4_J401205")
                    wKENSU &= "," & myReader("tb4_J401305")
                    wKENSU &= "," & myReader("tb4_J401405")
                    wKENSU &= "," & myReader("tb4_J401505")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb4_J401705")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb4_J401805")
                    wKENSU &= "," & myReader("tb4_J401905")
                    wKENSU &= "," & If(IsDBNull(myReader("tb4_J401006")), "", If(myReader("tb4_J401006") <> "", """" & Replace(myReader("tb4_J401006"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb4_J401106")
                    wKENSU &= "," & myReader("tb4_J401206")
                    wKENSU &= "," & myReader("tb4_J401306")
                    wKENSU &= "," & myReader("tb4_J401406")
                    wKENSU &= "," & myReader("tb4_J401506")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb4_J401706")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb4_J401806")
                    wKENSU &= "," & myReader("tb4_J401906")
                    wKENSU &= "," & If(IsDBNull(myReader("tb4_J401007")), "", If(myReader("tb4_J401007") <> "", """" & Replace(myReader("tb4_J401007"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb4_J401107")
                    wKENSU &= "," & myReader("tb4_J401207")
                    wKENSU &= "," & myReader("tb4_J401307")
                    wKENSU &= "," & myReader("tb4_J401407")
                    wKENSU &= "," & myReader("tb4_J401507")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb4_J401707")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb4_J401807")
                    wKENSU &= "," & myReader("tb4_J401907")
                    wKENSU &= "," & If(IsDBNull(myReader("tb4_J401008")), "", If(myReader("tb4_J401008") <> "", """" & Replace(myReader("tb4_J401008"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb4_J401108")
                    wKENSU &= "," & myReader("tb4_J401208")
                    wKENSU &= "," & myReader("tb4_J401308")
                    wKENSU &= "," & myReader("tb4_J401408")
                    wKENSU &= "," & myReader("tb4_J401508")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb4_J401708")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb4_J401808")
                    wKENSU &= "," & myReader("tb4_J401908")
                    wKENSU &= "," & If(IsDBNull(myReader("tb4_J401009")), "", If(myReader("tb4_J401009") <> "", """" & Replace(myReader("tb4_J401009"), """", """""") & """", ""))
                    wKENSU &= "," & myReader("tb4_J401109")
                    wKENSU &= "," & myReader("tb4_J401209")
                    wKENSU &= "," & myReader("tb4_J401309")
                    wKENSU &= "," & myReader("tb4_J401409")
                    wKENSU &= "," & myReader("tb4_J401509")
                    wKENSU &= "," & (Fix(Decimal.Parse(myReader("tb4_J401709")) * CDec(10000)) / CDec(10000)).ToString("0.0000")
                    wKENSU &= "," & myReader("tb4_J401809")
                    ' This value is field 369, the last detail value of the line, and it pairs
                    ' with the label J4099.
                    wKENSU &= "," & myReader("tb4_J401909")
                    ' This is field 370, J4501. The tb4 totals, like all the others, are keyed on
                    ' tb1's year, TCD and HCD.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J4501", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J4502", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J4503", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J4504", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' This is field 374, J4505, the last tb4 total before the skipped 506 and 507
                    ' codes.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J4505", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' This is field 375, J4508.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J4508", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' This is field 376, the last field of the line. The fields appended up to
                    ' here number 376, matching the header, before the line goes through CNM_CUT
                    ' and is written.
                    wKENSU &= "," & CStr(Refer2("JISY08F42C", "J4509", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))

                    'データを取得出来た時の処理
                    objCsvFile.WriteLine(CNM_CUT(wKENSU))
                    ' Only data lines are counted, never the header. This count alone decides in
                    ' the Finally whether the file is kept.
                    wRecordCount = wRecordCount + 1

                End While
            End If

            ' Closing inside the Try writes out any buffered lines, so a failure during that flush
            ' still goes through the Catch wrapper. wOpen is cleared only after the close
            ' succeeds.
            objCsvFile.Close()
            ' From here on the Finally leaves the writer alone; only the file check, the JISCNT
            ' update and the reader disposal remain.
            wOpen = False
        Catch ex As Exception
            ' Every failure inside the Try is rethrown with the method name in front of its
            ' message, and the original is kept as the inner exception. The Finally still runs
            ' before the new exception leaves the method.
            Throw New Exception("JY07043F1CV " & ex.Message, ex)
        Finally
            ' The writer must be closed before the delete below, because the file cannot be
            ' removed while this process still holds it open. wOpen is True here only when the Try
            ' ended before its own Close, so the writer is never closed twice.
            If wOpen Then
                ' This is reached only on the failure path. Close flushes whatever lines the
                ' writer still buffers, so a partly written file that stays in place holds every
                ' line WriteLine accepted before the failure.
                objCsvFile.Close()
            End If
            ' The header line is written before any data, so the file always exists at this point,
            ' and only data lines are counted. With zero data lines the whole file, header
            ' included, is removed and nothing is offered for download. This sits in Finally, so
            ' it also runs after a failure. If the failure came before the first data line, the
            ' file is removed. If it came later, the partly written file stays and its lines are
            ' still added to JISCNT.
            If wRecordCount = 0 And System.IO.File.Exists(pPATH) Then
                ' The writer has already been closed above, so its handle on the file is released
                ' before this delete. The condition uses And, not AndAlso, so File.Exists is
                ' evaluated even when rows were written, though the result changes nothing then.
                System.IO.File.Delete(pPATH)
                ' DLしない
            Else
                ' JISCNT is only added to and never reset in this method, so it keeps whatever
                ' total it held before this call.
                JISCNT = JISCNT + wRecordCount
            End If
            ' Disposal is guarded because myReader stays Nothing when the failure came before
            ' ExecuteSql2 returned a reader.
            If myReader Is Nothing = False Then
                ' This runs on the success path as well, so the reader is released before True is
                ' returned.
                myReader.Dispose()
            End If
        End Try

        ' This line is reached only when nothing was thrown, so a normal return is always True,
        ' even when the file was deleted for having no data lines. The earlier False is never
        ' returned to a caller.
        JY07043F1CV = True

    End Function

End Class
