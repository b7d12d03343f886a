' Exports one CSV file of per-insurer figures. A single query joins four tables, and each joined
' row becomes one line made from its own columns plus values looked up for that row. JY07045F1CV
' builds the SELECT text, opens a Shift-JIS StreamWriter on pPATH, writes a fixed header, runs the
' query through DBJ.ExecuteSql2 and formats each reader row. Its Finally then either deletes a
' file with no data rows or adds the row count to the shared JISCNT. Three hand-written lists have
' to agree in count and order: the select list (345 columns), the header and the row builder. The
' row code relies on Option Strict Off, because reader values are Objects that are compared,
' concatenated and passed to Decimal.Parse through late binding.
Option Explicit On
Option Strict Off
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Imports System.Environment

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 保険者別集計CSV出力
    ''' </summary>
    ''' <param name="pPATH">出力パス</param>
    ''' <param name="pﾈﾝﾄﾞ">年度</param><param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param><param name="pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">保険者番号</param>
    ''' <returns>True:成功、False:失敗</returns>
    Public Function JY07045F1CV(pPATH As String,
            pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Writes a header line and then one CSV line per row of the four-table join. Outcome
        ' rules: the file at pPATH is always recreated. If no data row is written, it is deleted.
        ' Otherwise the rows written are added to JISCNT, even when a failure stops the export
        ' part way.
        Dim MyOleDbReader As OdbcDataReader = Nothing
        ' Built only by appending. Every piece after the first column starts with its own comma,
        ' so a piece can be moved or removed without touching its neighbours, as long as the
        ' header and row builder change with it. The finished text goes to DBJ.ExecuteSql2 inside
        ' the Try, so a malformed statement surfaces there and is rethrown with the function name
        ' in front.
        Dim SQL As String = ""
        ' Holds one data line while it is assembled. It lives outside the loop and is cleared at
        ' the top of each pass. It is passed through CNM_CUT before being written, so the file
        ' receives CNM_CUT's result, not this string as built.
        Dim CSV_ARRAY As String = ""
        ' Lets the Finally close SW exactly once. It is True from just after the open until the
        ' normal-path Close, then False. After a failure it is still True, so the Finally does the
        ' closing.
        Dim wOpen As Boolean = False
        ' The number of data rows written. Zero makes the Finally delete the file; any other value
        ' is added to JISCNT.
        Dim wCNT As Integer = 0

        '******************************
        'SQLの生成（SELECT項目指定）
        '******************************
        SQL = "SELECT "
        ' TCD, NENDO and HCD are read from tb1 only. Every lookup in the row loop takes its keys
        ' from these three.
        SQL &= " tb1.TCD As tb1_TCD"
        ' tb1_NENDO has two uses per row: the GetWareki2 year cell and the quoted NENDO='...' term
        ' of every Refer2 condition. The name lookup does not use it.
        SQL &= ",tb1.NENDO As tb1_NENDO"
        ' tb1_HCD feeds the three-digit insurer-number cell and appears unquoted in the Refer name
        ' condition and in all 31 Refer2 conditions. The HCD columns of the joined tables are not
        ' selected at all.
        SQL &= ",tb1.HCD As tb1_HCD"
        ' Column names end in a position digit (0 to 9) followed by a two-digit group number (01
        ' to 09), and the list runs group by group. The header spells the same pair as J10 + group
        ' + position, so J101302 (position 3, group 02) is written under J1023. This select list,
        ' the header and the row builder must keep one and the same order, or values land under
        ' the wrong names.
        SQL &= ",tb1.J101001 As tb1_J101001"
        ' Each alias is the table prefix, an underscore and the column name, and the row builder
        ' fetches values by these alias names. If an alias is renamed here without the matching
        ' reader call, the lookup by name throws on the first row and the export fails.
        SQL &= ",tb1.J101101 As tb1_J101101"
        SQL &= ",tb1.J101201 As tb1_J101201"
        SQL &= ",tb1.J101301 As tb1_J101301"
        SQL &= ",tb1.J101401 As tb1_J101401"
        SQL &= ",tb1.J101501 As tb1_J101501"
        ' tb1 keeps position 6. J101601 becomes output column 11 under J1016 and is written raw.
        SQL &= ",tb1.J101601 As tb1_J101601"
        ' J101701 is the first position-7 column and lands in output column 12 under J1017. Its
        ' value must be text Decimal.Parse can read, because the row builder parses it for
        ' truncation.
        SQL &= ",tb1.J101701 As tb1_J101701"
        SQL &= ",tb1.J101801 As tb1_J101801"
        SQL &= ",tb1.J101901 As tb1_J101901"
        ' Group 02 starts here. Its ten columns map to J1020 to J1029 and output columns 15 to 24.
        ' The group number's last digit follows J10, so J101002 is written under J1020.
        SQL &= ",tb1.J101002 As tb1_J101002"
        SQL &= ",tb1.J101102 As tb1_J101102"
        SQL &= ",tb1.J101202 As tb1_J101202"
        SQL &= ",tb1.J101302 As tb1_J101302"
        SQL &= ",tb1.J101402 As tb1_J101402"
        SQL &= ",tb1.J101502 As tb1_J101502"
        SQL &= ",tb1.J101602 As tb1_J101602"
        SQL &= ",tb1.J101702 As tb1_J101702"
        SQL &= ",tb1.J101802 As tb1_J101802"
        SQL &= ",tb1.J101902 As tb1_J101902"
        ' Group 03 gives output columns 25 to 34, under J1030 to J1039. Its position-7 value
        ' J101703 is truncated in column 32.
        SQL &= ",tb1.J101003 As tb1_J101003"
        SQL &= ",tb1.J101103 As tb1_J101103"
        SQL &= ",tb1.J101203 As tb1_J101203"
        SQL &= ",tb1.J101303 As tb1_J101303"
        SQL &= ",tb1.J101403 As tb1_J101403"
        SQL &= ",tb1.J101503 As tb1_J101503"
        SQL &= ",tb1.J101603 As tb1_J101603"
        SQL &= ",tb1.J101703 As tb1_J101703"
        SQL &= ",tb1.J101803 As tb1_J101803"
        SQL &= ",tb1.J101903 As tb1_J101903"
        ' Group 04 gives output columns 35 to 44 (J1040 to J1049). J101004 is the quoted text
        ' field in column 35.
        SQL &= ",tb1.J101004 As tb1_J101004"
        SQL &= ",tb1.J101104 As tb1_J101104"
        SQL &= ",tb1.J101204 As tb1_J101204"
        SQL &= ",tb1.J101304 As tb1_J101304"
        SQL &= ",tb1.J101404 As tb1_J101404"
        SQL &= ",tb1.J101504 As tb1_J101504"
        SQL &= ",tb1.J101604 As tb1_J101604"
        SQL &= ",tb1.J101704 As tb1_J101704"
        SQL &= ",tb1.J101804 As tb1_J101804"
        SQL &= ",tb1.J101904 As tb1_J101904"
        ' Group 05 gives output columns 45 to 54 (J1050 to J1059). J101905 closes it in column 54.
        SQL &= ",tb1.J101005 As tb1_J101005"
        SQL &= ",tb1.J101105 As tb1_J101105"
        SQL &= ",tb1.J101205 As tb1_J101205"
        SQL &= ",tb1.J101305 As tb1_J101305"
        SQL &= ",tb1.J101405 As tb1_J101405"
        SQL &= ",tb1.J101505 As tb1_J101505"
        SQL &= ",tb1.J101605 As tb1_J101605"
        SQL &= ",tb1.J101705 As tb1_J101705"
        SQL &= ",tb1.J101805 As tb1_J101805"
        SQL &= ",tb1.J101905 As tb1_J101905"
        ' Group 06 gives output columns 55 to 64. Its position-6 value J101606 is still written,
        ' raw, in column 61.
        SQL &= ",tb1.J101006 As tb1_J101006"
        SQL &= ",tb1.J101106 As tb1_J101106"
        SQL &= ",tb1.J101206 As tb1_J101206"
        SQL &= ",tb1.J101306 As tb1_J101306"
        SQL &= ",tb1.J101406 As tb1_J101406"
        SQL &= ",tb1.J101506 As tb1_J101506"
        SQL &= ",tb1.J101606 As tb1_J101606"
        SQL &= ",tb1.J101706 As tb1_J101706"
        SQL &= ",tb1.J101806 As tb1_J101806"
        SQL &= ",tb1.J101906 As tb1_J101906"
        ' Group 07 gives output columns 65 to 74 (J1070 to J1079). J101707 is truncated in column
        ' 72.
        SQL &= ",tb1.J101007 As tb1_J101007"
        SQL &= ",tb1.J101107 As tb1_J101107"
        SQL &= ",tb1.J101207 As tb1_J101207"
        SQL &= ",tb1.J101307 As tb1_J101307"
        SQL &= ",tb1.J101407 As tb1_J101407"
        SQL &= ",tb1.J101507 As tb1_J101507"
        SQL &= ",tb1.J101607 As tb1_J101607"
        SQL &= ",tb1.J101707 As tb1_J101707"
        SQL &= ",tb1.J101807 As tb1_J101807"
        SQL &= ",tb1.J101907 As tb1_J101907"
        ' Group 08 gives output columns 75 to 84 (J1080 to J1089).
        SQL &= ",tb1.J101008 As tb1_J101008"
        SQL &= ",tb1.J101108 As tb1_J101108"
        SQL &= ",tb1.J101208 As tb1_J101208"
        SQL &= ",tb1.J101308 As tb1_J101308"
        SQL &= ",tb1.J101408 As tb1_J101408"
        SQL &= ",tb1.J101508 As tb1_J101508"
        SQL &= ",tb1.J101608 As tb1_J101608"
        SQL &= ",tb1.J101708 As tb1_J101708"
        SQL &= ",tb1.J101808 As tb1_J101808"
        SQL &= ",tb1.J101908 As tb1_J101908"
        ' Group 09 gives output columns 85 to 94, the last tb1 group, under J1090 to J1099.
        SQL &= ",tb1.J101009 As tb1_J101009"
        SQL &= ",tb1.J101109 As tb1_J101109"
        SQL &= ",tb1.J101209 As tb1_J101209"
        SQL &= ",tb1.J101309 As tb1_J101309"
        SQL &= ",tb1.J101409 As tb1_J101409"
        SQL &= ",tb1.J101509 As tb1_J101509"
        SQL &= ",tb1.J101609 As tb1_J101609"
        SQL &= ",tb1.J101709 As tb1_J101709"
        SQL &= ",tb1.J101809 As tb1_J101809"
        ' J101909 is the last tb1 column and becomes output column 94 (J1099). The eight J15xx
        ' fields that follow it in the file come from Refer2, not from this query.
        SQL &= ",tb1.J101909 As tb1_J101909"
        ' tb2 columns follow the tb1 layout, with only the table digit changed, so the header and
        ' row code use the same 90 + 8 shape.
        SQL &= ",tb2.J201001 As tb2_J201001"
        ' tb2 values start at output column 103, after 102 columns of identity fields, J0151, tb1
        ' and its summaries. J201101 is column 104, under J2011.
        SQL &= ",tb2.J201101 As tb2_J201101"
        SQL &= ",tb2.J201201 As tb2_J201201"
        SQL &= ",tb2.J201301 As tb2_J201301"
        SQL &= ",tb2.J201401 As tb2_J201401"
        SQL &= ",tb2.J201501 As tb2_J201501"
        SQL &= ",tb2.J201601 As tb2_J201601"
        ' J201701 is tb2's first position-7 value. It is truncated to four decimals in output
        ' column 110.
        SQL &= ",tb2.J201701 As tb2_J201701"
        SQL &= ",tb2.J201801 As tb2_J201801"
        SQL &= ",tb2.J201901 As tb2_J201901"
        ' tb2 group 02 gives output columns 113 to 122, under J2020 to J2029.
        SQL &= ",tb2.J201002 As tb2_J201002"
        SQL &= ",tb2.J201102 As tb2_J201102"
        SQL &= ",tb2.J201202 As tb2_J201202"
        SQL &= ",tb2.J201302 As tb2_J201302"
        SQL &= ",tb2.J201402 As tb2_J201402"
        SQL &= ",tb2.J201502 As tb2_J201502"
        SQL &= ",tb2.J201602 As tb2_J201602"
        SQL &= ",tb2.J201702 As tb2_J201702"
        SQL &= ",tb2.J201802 As tb2_J201802"
        SQL &= ",tb2.J201902 As tb2_J201902"
        ' tb2 group 03 gives output columns 123 to 132 (J2030 to J2039).
        SQL &= ",tb2.J201003 As tb2_J201003"
        SQL &= ",tb2.J201103 As tb2_J201103"
        SQL &= ",tb2.J201203 As tb2_J201203"
        SQL &= ",tb2.J201303 As tb2_J201303"
        SQL &= ",tb2.J201403 As tb2_J201403"
        SQL &= ",tb2.J201503 As tb2_J201503"
        SQL &= ",tb2.J201603 As tb2_J201603"
        SQL &= ",tb2.J201703 As tb2_J201703"
        SQL &= ",tb2.J201803 As tb2_J201803"
        SQL &= ",tb2.J201903 As tb2_J201903"
        ' tb2 group 04 gives output columns 133 to 142 (J2040 to J2049).
        SQL &= ",tb2.J201004 As tb2_J201004"
        SQL &= ",tb2.J201104 As tb2_J201104"
        SQL &= ",tb2.J201204 As tb2_J201204"
        SQL &= ",tb2.J201304 As tb2_J201304"
        SQL &= ",tb2.J201404 As tb2_J201404"
        SQL &= ",tb2.J201504 As tb2_J201504"
        SQL &= ",tb2.J201604 As tb2_J201604"
        SQL &= ",tb2.J201704 As tb2_J201704"
        SQL &= ",tb2.J201804 As tb2_J201804"
        SQL &= ",tb2.J201904 As tb2_J201904"
        ' tb2 group 05 gives output columns 143 to 152 (J2050 to J2059).
        SQL &= ",tb2.J201005 As tb2_J201005"
        SQL &= ",tb2.J201105 As tb2_J201105"
        SQL &= ",tb2.J201205 As tb2_J201205"
        SQL &= ",tb2.J201305 As tb2_J201305"
        SQL &= ",tb2.J201405 As tb2_J201405"
        SQL &= ",tb2.J201505 As tb2_J201505"
        SQL &= ",tb2.J201605 As tb2_J201605"
        SQL &= ",tb2.J201705 As tb2_J201705"
        SQL &= ",tb2.J201805 As tb2_J201805"
        SQL &= ",tb2.J201905 As tb2_J201905"
        ' tb2 group 06 gives output columns 153 to 162. Position 6, J201606, is present here and
        ' goes raw to column 159.
        SQL &= ",tb2.J201006 As tb2_J201006"
        SQL &= ",tb2.J201106 As tb2_J201106"
        SQL &= ",tb2.J201206 As tb2_J201206"
        SQL &= ",tb2.J201306 As tb2_J201306"
        SQL &= ",tb2.J201406 As tb2_J201406"
        SQL &= ",tb2.J201506 As tb2_J201506"
        SQL &= ",tb2.J201606 As tb2_J201606"
        SQL &= ",tb2.J201706 As tb2_J201706"
        SQL &= ",tb2.J201806 As tb2_J201806"
        SQL &= ",tb2.J201906 As tb2_J201906"
        ' tb2 group 07 gives output columns 163 to 172 (J2070 to J2079).
        SQL &= ",tb2.J201007 As tb2_J201007"
        SQL &= ",tb2.J201107 As tb2_J201107"
        SQL &= ",tb2.J201207 As tb2_J201207"
        SQL &= ",tb2.J201307 As tb2_J201307"
        SQL &= ",tb2.J201407 As tb2_J201407"
        SQL &= ",tb2.J201507 As tb2_J201507"
        SQL &= ",tb2.J201607 As tb2_J201607"
        SQL &= ",tb2.J201707 As tb2_J201707"
        SQL &= ",tb2.J201807 As tb2_J201807"
        SQL &= ",tb2.J201907 As tb2_J201907"
        ' tb2 group 08 gives output columns 173 to 182 (J2080 to J2089).
        SQL &= ",tb2.J201008 As tb2_J201008"
        SQL &= ",tb2.J201108 As tb2_J201108"
        SQL &= ",tb2.J201208 As tb2_J201208"
        SQL &= ",tb2.J201308 As tb2_J201308"
        SQL &= ",tb2.J201408 As tb2_J201408"
        SQL &= ",tb2.J201508 As tb2_J201508"
        SQL &= ",tb2.J201608 As tb2_J201608"
        SQL &= ",tb2.J201708 As tb2_J201708"
        SQL &= ",tb2.J201808 As tb2_J201808"
        SQL &= ",tb2.J201908 As tb2_J201908"
        ' tb2 group 09 gives output columns 183 to 192 (J2090 to J2099).
        SQL &= ",tb2.J201009 As tb2_J201009"
        SQL &= ",tb2.J201109 As tb2_J201109"
        SQL &= ",tb2.J201209 As tb2_J201209"
        SQL &= ",tb2.J201309 As tb2_J201309"
        SQL &= ",tb2.J201409 As tb2_J201409"
        SQL &= ",tb2.J201509 As tb2_J201509"
        SQL &= ",tb2.J201609 As tb2_J201609"
        SQL &= ",tb2.J201709 As tb2_J201709"
        SQL &= ",tb2.J201809 As tb2_J201809"
        ' J201909 is the last tb2 column, output column 192 under J2099. The J25xx lookups then
        ' fill columns 193 to 200.
        SQL &= ",tb2.J201909 As tb2_J201909"
        ' From tb3 on, each group has 9 columns. Position 6 is not selected, and neither the
        ' header nor the row builder has a field for it.
        SQL &= ",tb3.J301001 As tb3_J301001"
        ' tb3 starts at output column 201. J301101 is column 202, under J3011.
        SQL &= ",tb3.J301101 As tb3_J301101"
        SQL &= ",tb3.J301201 As tb3_J301201"
        SQL &= ",tb3.J301301 As tb3_J301301"
        SQL &= ",tb3.J301401 As tb3_J301401"
        ' J301501 is the last column before the gap and goes raw to output column 206 (J3015).
        SQL &= ",tb3.J301501 As tb3_J301501"
        ' Position 6 is skipped here; the next column is position 7, which the row builder
        ' truncates to 4 decimals.
        SQL &= ",tb3.J301701 As tb3_J301701"
        ' Because position 6 is missing, positions 7 to 9 sit one place earlier inside a tb3 group
        ' than in tb1: offset 7 instead of 8. J301801 is therefore output column 208, under J3018.
        SQL &= ",tb3.J301801 As tb3_J301801"
        SQL &= ",tb3.J301901 As tb3_J301901"
        ' tb3 group 02 starts at output column 210. Each tb3 group is nine wide, so group g starts
        ' at 201 + 9 × (g − 1).
        SQL &= ",tb3.J301002 As tb3_J301002"
        SQL &= ",tb3.J301102 As tb3_J301102"
        SQL &= ",tb3.J301202 As tb3_J301202"
        SQL &= ",tb3.J301302 As tb3_J301302"
        SQL &= ",tb3.J301402 As tb3_J301402"
        SQL &= ",tb3.J301502 As tb3_J301502"
        SQL &= ",tb3.J301702 As tb3_J301702"
        SQL &= ",tb3.J301802 As tb3_J301802"
        SQL &= ",tb3.J301902 As tb3_J301902"
        ' tb3 group 03 gives output columns 219 to 227.
        SQL &= ",tb3.J301003 As tb3_J301003"
        SQL &= ",tb3.J301103 As tb3_J301103"
        SQL &= ",tb3.J301203 As tb3_J301203"
        SQL &= ",tb3.J301303 As tb3_J301303"
        SQL &= ",tb3.J301403 As tb3_J301403"
        SQL &= ",tb3.J301503 As tb3_J301503"
        SQL &= ",tb3.J301703 As tb3_J301703"
        SQL &= ",tb3.J301803 As tb3_J301803"
        SQL &= ",tb3.J301903 As tb3_J301903"
        ' tb3 group 04 gives output columns 228 to 236.
        SQL &= ",tb3.J301004 As tb3_J301004"
        SQL &= ",tb3.J301104 As tb3_J301104"
        SQL &= ",tb3.J301204 As tb3_J301204"
        SQL &= ",tb3.J301304 As tb3_J301304"
        SQL &= ",tb3.J301404 As tb3_J301404"
        SQL &= ",tb3.J301504 As tb3_J301504"
        SQL &= ",tb3.J301704 As tb3_J301704"
        SQL &= ",tb3.J301804 As tb3_J301804"
        SQL &= ",tb3.J301904 As tb3_J301904"
        ' tb3 group 05 gives output columns 237 to 245.
        SQL &= ",tb3.J301005 As tb3_J301005"
        SQL &= ",tb3.J301105 As tb3_J301105"
        SQL &= ",tb3.J301205 As tb3_J301205"
        SQL &= ",tb3.J301305 As tb3_J301305"
        SQL &= ",tb3.J301405 As tb3_J301405"
        SQL &= ",tb3.J301505 As tb3_J301505"
        SQL &= ",tb3.J301705 As tb3_J301705"
        SQL &= ",tb3.J301805 As tb3_J301805"
        SQL &= ",tb3.J301905 As tb3_J301905"
        ' tb3 group 06 gives output columns 246 to 254, with J301706 truncated in column 252.
        SQL &= ",tb3.J301006 As tb3_J301006"
        SQL &= ",tb3.J301106 As tb3_J301106"
        SQL &= ",tb3.J301206 As tb3_J301206"
        SQL &= ",tb3.J301306 As tb3_J301306"
        SQL &= ",tb3.J301406 As tb3_J301406"
        SQL &= ",tb3.J301506 As tb3_J301506"
        SQL &= ",tb3.J301706 As tb3_J301706"
        SQL &= ",tb3.J301806 As tb3_J301806"
        SQL &= ",tb3.J301906 As tb3_J301906"
        ' tb3 group 07 gives output columns 255 to 263.
        SQL &= ",tb3.J301007 As tb3_J301007"
        SQL &= ",tb3.J301107 As tb3_J301107"
        SQL &= ",tb3.J301207 As tb3_J301207"
        SQL &= ",tb3.J301307 As tb3_J301307"
        SQL &= ",tb3.J301407 As tb3_J301407"
        SQL &= ",tb3.J301507 As tb3_J301507"
        SQL &= ",tb3.J301707 As tb3_J301707"
        SQL &= ",tb3.J301807 As tb3_J301807"
        SQL &= ",tb3.J301907 As tb3_J301907"
        ' tb3 group 08 gives output columns 264 to 272.
        SQL &= ",tb3.J301008 As tb3_J301008"
        SQL &= ",tb3.J301108 As tb3_J301108"
        SQL &= ",tb3.J301208 As tb3_J301208"
        SQL &= ",tb3.J301308 As tb3_J301308"
        SQL &= ",tb3.J301408 As tb3_J301408"
        SQL &= ",tb3.J301508 As tb3_J301508"
        SQL &= ",tb3.J301708 As tb3_J301708"
        SQL &= ",tb3.J301808 As tb3_J301808"
        SQL &= ",tb3.J301908 As tb3_J301908"
        ' tb3 group 09 gives output columns 273 to 281.
        SQL &= ",tb3.J301009 As tb3_J301009"
        SQL &= ",tb3.J301109 As tb3_J301109"
        SQL &= ",tb3.J301209 As tb3_J301209"
        SQL &= ",tb3.J301309 As tb3_J301309"
        SQL &= ",tb3.J301409 As tb3_J301409"
        SQL &= ",tb3.J301509 As tb3_J301509"
        SQL &= ",tb3.J301709 As tb3_J301709"
        SQL &= ",tb3.J301809 As tb3_J301809"
        ' J301909 is tb3's last column, output column 281 under J3099. The seven J35xx lookups
        ' follow in columns 282 to 288.
        SQL &= ",tb3.J301909 As tb3_J301909"
        ' tb4 mirrors tb3, also without position 6.
        SQL &= ",tb4.J401001 As tb4_J401001"
        ' tb4 starts at output column 289. J401101 is column 290, under J4011.
        SQL &= ",tb4.J401101 As tb4_J401101"
        SQL &= ",tb4.J401201 As tb4_J401201"
        SQL &= ",tb4.J401301 As tb4_J401301"
        SQL &= ",tb4.J401401 As tb4_J401401"
        SQL &= ",tb4.J401501 As tb4_J401501"
        ' The position-7 value follows position 5 directly, as in tb3. J401701 is truncated in
        ' output column 295 under J4017.
        SQL &= ",tb4.J401701 As tb4_J401701"
        SQL &= ",tb4.J401801 As tb4_J401801"
        SQL &= ",tb4.J401901 As tb4_J401901"
        ' tb4 group 02 gives output columns 298 to 306 (289 + 9 = 298).
        SQL &= ",tb4.J401002 As tb4_J401002"
        SQL &= ",tb4.J401102 As tb4_J401102"
        SQL &= ",tb4.J401202 As tb4_J401202"
        SQL &= ",tb4.J401302 As tb4_J401302"
        SQL &= ",tb4.J401402 As tb4_J401402"
        SQL &= ",tb4.J401502 As tb4_J401502"
        SQL &= ",tb4.J401702 As tb4_J401702"
        SQL &= ",tb4.J401802 As tb4_J401802"
        SQL &= ",tb4.J401902 As tb4_J401902"
        ' tb4 group 03 gives output columns 307 to 315.
        SQL &= ",tb4.J401003 As tb4_J401003"
        SQL &= ",tb4.J401103 As tb4_J401103"
        SQL &= ",tb4.J401203 As tb4_J401203"
        SQL &= ",tb4.J401303 As tb4_J401303"
        SQL &= ",tb4.J401403 As tb4_J401403"
        SQL &= ",tb4.J401503 As tb4_J401503"
        SQL &= ",tb4.J401703 As tb4_J401703"
        SQL &= ",tb4.J401803 As tb4_J401803"
        SQL &= ",tb4.J401903 As tb4_J401903"
        ' tb4 group 04 gives output columns 316 to 324.
        SQL &= ",tb4.J401004 As tb4_J401004"
        SQL &= ",tb4.J401104 As tb4_J401104"
        SQL &= ",tb4.J401204 As tb4_J401204"
        SQL &= ",tb4.J401304 As tb4_J401304"
        SQL &= ",tb4.J401404 As tb4_J401404"
        SQL &= ",tb4.J401504 As tb4_J401504"
        SQL &= ",tb4.J401704 As tb4_J401704"
        SQL &= ",tb4.J401804 As tb4_J401804"
        SQL &= ",tb4.J401904 As tb4_J401904"
        ' tb4 group 05 gives output columns 325 to 333.
        SQL &= ",tb4.J401005 As tb4_J401005"
        SQL &= ",tb4.J401105 As tb4_J401105"
        SQL &= ",tb4.J401205 As tb4_J401205"
        SQL &= ",tb4.J401305 As tb4_J401305"
        SQL &= ",tb4.J401405 As tb4_J401405"
        SQL &= ",tb4.J401505 As tb4_J401505"
        SQL &= ",tb4.J401705 As tb4_J401705"
        SQL &= ",tb4.J401805 As tb4_J401805"
        SQL &= ",tb4.J401905 As tb4_J401905"
        ' tb4 group 06 gives output columns 334 to 342.
        SQL &= ",tb4.J401006 As tb4_J401006"
        SQL &= ",tb4.J401106 As tb4_J401106"
        SQL &= ",tb4.J401206 As tb4_J401206"
        SQL &= ",tb4.J401306 As tb4_J401306"
        SQL &= ",tb4.J401406 As tb4_J401406"
        SQL &= ",tb4.J401506 As tb4_J401506"
        SQL &= ",tb4.J401706 As tb4_J401706"
        SQL &= ",tb4.J401806 As tb4_J401806"
        SQL &= ",tb4.J401906 As tb4_J401906"
        ' tb4 group 07 gives output columns 343 to 351.
        SQL &= ",tb4.J401007 As tb4_J401007"
        SQL &= ",tb4.J401107 As tb4_J401107"
        SQL &= ",tb4.J401207 As tb4_J401207"
        SQL &= ",tb4.J401307 As tb4_J401307"
        SQL &= ",tb4.J401407 As tb4_J401407"
        SQL &= ",tb4.J401507 As tb4_J401507"
        SQL &= ",tb4.J401707 As tb4_J401707"
        SQL &= ",tb4.J401807 As tb4_J401807"
        SQL &= ",tb4.J401907 As tb4_J401907"
        ' tb4 group 08 gives output columns 352 to 360.
        SQL &= ",tb4.J401008 As tb4_J401008"
        SQL &= ",tb4.J401108 As tb4_J401108"
        SQL &= ",tb4.J401208 As tb4_J401208"
        SQL &= ",tb4.J401308 As tb4_J401308"
        SQL &= ",tb4.J401408 As tb4_J401408"
        SQL &= ",tb4.J401508 As tb4_J401508"
        SQL &= ",tb4.J401708 As tb4_J401708"
        SQL &= ",tb4.J401808 As tb4_J401808"
        SQL &= ",tb4.J401908 As tb4_J401908"
        ' tb4 group 09 gives output columns 361 to 369.
        SQL &= ",tb4.J401009 As tb4_J401009"
        SQL &= ",tb4.J401109 As tb4_J401109"
        SQL &= ",tb4.J401209 As tb4_J401209"
        SQL &= ",tb4.J401309 As tb4_J401309"
        SQL &= ",tb4.J401409 As tb4_J401409"
        SQL &= ",tb4.J401509 As tb4_J401509"
        SQL &= ",tb4.J401709 As tb4_J401709"
        SQL &= ",tb4.J401809 As tb4_J401809"
        ' This is the 345th and last selected column: 3 keys plus 90, 90, 81 and 81 J columns. It
        ' becomes output column 369 under J4099. Only the seven J45xx lookups come after it in the
        ' file.
        SQL &= ",tb4.J401909 As tb4_J401909"
        SQL &= " from JISYFINP1 As tb1 "
        ' Rows are matched on HCD, NENDO and TCD. An HCD missing from any of JISYFINP2, JISYFINP3 or
        ' JISYFINP4 produces no output row, so its figures from the other tables are not exported
        ' either.
        SQL &= " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        ' Every join condition is written against tb1's keys. Because all three joins are inner,
        ' their order does not change which rows come back.
        SQL &= " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' If a key triple has several rows in one of the joined tables, the inner join returns one
        ' result row per combination. Each becomes its own CSV line with the same year and insurer
        ' number.
        SQL &= " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Output order is fiscal year ascending, then insurer number ascending, as the database
        ' sorts these column types. This is the order the rows appear in the file.
        SQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The result starts as False and is replaced by True only at the end, after the Try block
        ' completes.
        JY07045F1CV = False

        ' The file is opened before the Try. If pPATH cannot be created or is locked, the
        ' exception leaves without the function-name prefix and the Finally never runs, so nothing
        ' is deleted or counted. Append is False, so any existing file at pPATH is overwritten.
        ' Code page 932 is Shift-JIS, which the Japanese header text and any Japanese names in the
        ' rows are written in.
        Dim SW As New StreamWriter(pPATH, False, Encoding.GetEncoding(932))
        ' Tells the Finally that SW is still open. It is set before the Try, so any failure inside
        ' the Try still closes the file and flushes what was written.
        wOpen = True

        ' Everything from here to the normal-path Close is covered: the header write, the query
        ' and the reader loop. Any exception in it, including a Decimal.Parse failure in the
        ' middle of a row, passes through the Catch and then the Finally.
        Try

            ' CSVヘッダー出力
            Dim CSV_HEADER As String = ""
            ' Every header field is quoted. There are 376 columns in all: 3 identity fields,
            ' J0151, 90 + 8 for tb1, 90 + 8 for tb2, 81 + 7 for tb3, and 81 + 7 for tb4. Each data
            ' row must write the same count in the same order.
            CSV_HEADER &= """年度"""
            ' Header field 2 is quoted, but its data cell, the three-digit insurer number, is not.
            CSV_HEADER &= ",""保険者番号"""
            ' Field 3 pairs with the Refer name lookup. A row whose lookup returns empty still
            ' writes this column as an empty field, so the count stays aligned.
            CSV_HEADER &= ",""保険者名"""
            ' J0151 comes from the JISY08F42A lookup, not from the four joined tables.
            CSV_HEADER &= ",""J0151"""
            ' J1010 to J1099 are the 90 tb1 columns, ten per group, in the order of the select
            ' list.
            CSV_HEADER &= ",""J1010"""
            ' J1011 heads output column 6 and takes J101101 raw.
            CSV_HEADER &= ",""J1011"""
            CSV_HEADER &= ",""J1012"""
            CSV_HEADER &= ",""J1013"""
            CSV_HEADER &= ",""J1014"""
            CSV_HEADER &= ",""J1015"""
            CSV_HEADER &= ",""J1016"""
            CSV_HEADER &= ",""J1017"""
            CSV_HEADER &= ",""J1018"""
            CSV_HEADER &= ",""J1019"""
            ' J1020 opens group 02 at output column 15 and pairs with J101002, the group's quoted
            ' position-0 text.
            CSV_HEADER &= ",""J1020"""
            CSV_HEADER &= ",""J1021"""
            CSV_HEADER &= ",""J1022"""
            CSV_HEADER &= ",""J1023"""
            CSV_HEADER &= ",""J1024"""
            CSV_HEADER &= ",""J1025"""
            CSV_HEADER &= ",""J1026"""
            CSV_HEADER &= ",""J1027"""
            CSV_HEADER &= ",""J1028"""
            CSV_HEADER &= ",""J1029"""
            ' J1030 opens group 03 at output column 25.
            CSV_HEADER &= ",""J1030"""
            CSV_HEADER &= ",""J1031"""
            CSV_HEADER &= ",""J1032"""
            CSV_HEADER &= ",""J1033"""
            CSV_HEADER &= ",""J1034"""
            CSV_HEADER &= ",""J1035"""
            CSV_HEADER &= ",""J1036"""
            CSV_HEADER &= ",""J1037"""
            CSV_HEADER &= ",""J1038"""
            CSV_HEADER &= ",""J1039"""
            ' J1040 opens group 04 at output column 35.
            CSV_HEADER &= ",""J1040"""
            CSV_HEADER &= ",""J1041"""
            CSV_HEADER &= ",""J1042"""
            CSV_HEADER &= ",""J1043"""
            CSV_HEADER &= ",""J1044"""
            CSV_HEADER &= ",""J1045"""
            CSV_HEADER &= ",""J1046"""
            CSV_HEADER &= ",""J1047"""
            CSV_HEADER &= ",""J1048"""
            CSV_HEADER &= ",""J1049"""
            ' J1050 opens group 05 at output column 45.
            CSV_HEADER &= ",""J1050"""
            CSV_HEADER &= ",""J1051"""
            CSV_HEADER &= ",""J1052"""
            CSV_HEADER &= ",""J1053"""
            CSV_HEADER &= ",""J1054"""
            CSV_HEADER &= ",""J1055"""
            CSV_HEADER &= ",""J1056"""
            CSV_HEADER &= ",""J1057"""
            CSV_HEADER &= ",""J1058"""
            CSV_HEADER &= ",""J1059"""
            ' J1060 opens group 06 at output column 55.
            CSV_HEADER &= ",""J1060"""
            CSV_HEADER &= ",""J1061"""
            CSV_HEADER &= ",""J1062"""
            CSV_HEADER &= ",""J1063"""
            CSV_HEADER &= ",""J1064"""
            CSV_HEADER &= ",""J1065"""
            CSV_HEADER &= ",""J1066"""
            CSV_HEADER &= ",""J1067"""
            CSV_HEADER &= ",""J1068"""
            CSV_HEADER &= ",""J1069"""
            ' J1070 opens group 07 at output column 65.
            CSV_HEADER &= ",""J1070"""
            CSV_HEADER &= ",""J1071"""
            CSV_HEADER &= ",""J1072"""
            CSV_HEADER &= ",""J1073"""
            CSV_HEADER &= ",""J1074"""
            CSV_HEADER &= ",""J1075"""
            CSV_HEADER &= ",""J1076"""
            CSV_HEADER &= ",""J1077"""
            CSV_HEADER &= ",""J1078"""
            CSV_HEADER &= ",""J1079"""
            ' J1080 opens group 08 at output column 75.
            CSV_HEADER &= ",""J1080"""
            CSV_HEADER &= ",""J1081"""
            CSV_HEADER &= ",""J1082"""
            CSV_HEADER &= ",""J1083"""
            CSV_HEADER &= ",""J1084"""
            CSV_HEADER &= ",""J1085"""
            CSV_HEADER &= ",""J1086"""
            CSV_HEADER &= ",""J1087"""
            CSV_HEADER &= ",""J1088"""
            CSV_HEADER &= ",""J1089"""
            ' J1090 opens group 09 at output column 85.
            CSV_HEADER &= ",""J1090"""
            CSV_HEADER &= ",""J1091"""
            CSV_HEADER &= ",""J1092"""
            CSV_HEADER &= ",""J1093"""
            CSV_HEADER &= ",""J1094"""
            CSV_HEADER &= ",""J1095"""
            CSV_HEADER &= ",""J1096"""
            CSV_HEADER &= ",""J1097"""
            CSV_HEADER &= ",""J1098"""
            ' J1099 is output column 94 and heads J101909, the last tb1 query value.
            CSV_HEADER &= ",""J1099"""
            ' These are the eight summary columns for tb1. J1507 has neither a header nor a value.
            CSV_HEADER &= ",""J1501"""
            ' The summary names carry no group digit, and each is the same text passed to Refer2
            ' as the column to fetch. J1502 is output column 96.
            CSV_HEADER &= ",""J1502"""
            CSV_HEADER &= ",""J1503"""
            CSV_HEADER &= ",""J1504"""
            CSV_HEADER &= ",""J1505"""
            CSV_HEADER &= ",""J1506"""
            ' J1508 is output column 101, directly after J1506 in column 100.
            CSV_HEADER &= ",""J1508"""
            ' J1509, output column 102, closes the tb1 part of the line.
            CSV_HEADER &= ",""J1509"""
            ' tb2 block: 90 columns, then J2501 to J2509 without J2507.
            CSV_HEADER &= ",""J2010"""
            ' J2011 heads output column 104.
            CSV_HEADER &= ",""J2011"""
            CSV_HEADER &= ",""J2012"""
            CSV_HEADER &= ",""J2013"""
            CSV_HEADER &= ",""J2014"""
            CSV_HEADER &= ",""J2015"""
            CSV_HEADER &= ",""J2016"""
            CSV_HEADER &= ",""J2017"""
            CSV_HEADER &= ",""J2018"""
            CSV_HEADER &= ",""J2019"""
            ' J2020 opens tb2 group 02 at output column 113.
            CSV_HEADER &= ",""J2020"""
            CSV_HEADER &= ",""J2021"""
            CSV_HEADER &= ",""J2022"""
            CSV_HEADER &= ",""J2023"""
            CSV_HEADER &= ",""J2024"""
            CSV_HEADER &= ",""J2025"""
            CSV_HEADER &= ",""J2026"""
            CSV_HEADER &= ",""J2027"""
            CSV_HEADER &= ",""J2028"""
            CSV_HEADER &= ",""J2029"""
            ' J2030 opens tb2 group 03 at output column 123.
            CSV_HEADER &= ",""J2030"""
            CSV_HEADER &= ",""J2031"""
            CSV_HEADER &= ",""J2032"""
            CSV_HEADER &= ",""J2033"""
            CSV_HEADER &= ",""J2034"""
            CSV_HEADER &= ",""J2035"""
            CSV_HEADER &= ",""J2036"""
            CSV_HEADER &= ",""J2037"""
            CSV_HEADER &= ",""J2038"""
            CSV_HEADER &= ",""J2039"""
            ' J2040 opens tb2 group 04 at output column 133.
            CSV_HEADER &= ",""J2040"""
            CSV_HEADER &= ",""J2041"""
            CSV_HEADER &= ",""J2042"""
            CSV_HEADER &= ",""J2043"""
            CSV_HEADER &= ",""J2044"""
            CSV_HEADER &= ",""J2045"""
            CSV_HEADER &= ",""J2046"""
            CSV_HEADER &= ",""J2047"""
            CSV_HEADER &= ",""J2048"""
            CSV_HEADER &= ",""J2049"""
            ' J2050 opens tb2 group 05 at output column 143.
            CSV_HEADER &= ",""J2050"""
            CSV_HEADER &= ",""J2051"""
            CSV_HEADER &= ",""J2052"""
            CSV_HEADER &= ",""J2053"""
            CSV_HEADER &= ",""J2054"""
            CSV_HEADER &= ",""J2055"""
            CSV_HEADER &= ",""J2056"""
            CSV_HEADER &= ",""J2057"""
            CSV_HEADER &= ",""J2058"""
            CSV_HEADER &= ",""J2059"""
            ' J2060 opens tb2 group 06 at output column 153.
            CSV_HEADER &= ",""J2060"""
            CSV_HEADER &= ",""J2061"""
            CSV_HEADER &= ",""J2062"""
            CSV_HEADER &= ",""J2063"""
            CSV_HEADER &= ",""J2064"""
            CSV_HEADER &= ",""J2065"""
            CSV_HEADER &= ",""J2066"""
            CSV_HEADER &= ",""J2067"""
            CSV_HEADER &= ",""J2068"""
            CSV_HEADER &= ",""J2069"""
            ' J2070 opens tb2 group 07 at output column 163.
            CSV_HEADER &= ",""J2070"""
            CSV_HEADER &= ",""J2071"""
            CSV_HEADER &= ",""J2072"""
            CSV_HEADER &= ",""J2073"""
            CSV_HEADER &= ",""J2074"""
            CSV_HEADER &= ",""J2075"""
            CSV_HEADER &= ",""J2076"""
            CSV_HEADER &= ",""J2077"""
            CSV_HEADER &= ",""J2078"""
            CSV_HEADER &= ",""J2079"""
            ' J2080 opens tb2 group 08 at output column 173.
            CSV_HEADER &= ",""J2080"""
            CSV_HEADER &= ",""J2081"""
            CSV_HEADER &= ",""J2082"""
            CSV_HEADER &= ",""J2083"""
            CSV_HEADER &= ",""J2084"""
            CSV_HEADER &= ",""J2085"""
            CSV_HEADER &= ",""J2086"""
            CSV_HEADER &= ",""J2087"""
            CSV_HEADER &= ",""J2088"""
            CSV_HEADER &= ",""J2089"""
            ' J2090 opens tb2 group 09 at output column 183.
            CSV_HEADER &= ",""J2090"""
            CSV_HEADER &= ",""J2091"""
            CSV_HEADER &= ",""J2092"""
            CSV_HEADER &= ",""J2093"""
            CSV_HEADER &= ",""J2094"""
            CSV_HEADER &= ",""J2095"""
            CSV_HEADER &= ",""J2096"""
            CSV_HEADER &= ",""J2097"""
            CSV_HEADER &= ",""J2098"""
            ' J2099 is output column 192, the last tb2 query value.
            CSV_HEADER &= ",""J2099"""
            ' J2501 starts the tb2 summaries at output column 193.
            CSV_HEADER &= ",""J2501"""
            CSV_HEADER &= ",""J2502"""
            CSV_HEADER &= ",""J2503"""
            CSV_HEADER &= ",""J2504"""
            CSV_HEADER &= ",""J2505"""
            CSV_HEADER &= ",""J2506"""
            ' J2508 is output column 199, directly after J2506.
            CSV_HEADER &= ",""J2508"""
            ' J2509 is output column 200 and closes the tb2 part.
            CSV_HEADER &= ",""J2509"""
            ' tb3 columns run J3010 to J3099, leaving out J3016, J3026 and so on up to J3096,
            ' which gives 81 columns to match the 9-column groups.
            CSV_HEADER &= ",""J3010"""
            ' J3011 heads output column 202.
            CSV_HEADER &= ",""J3011"""
            CSV_HEADER &= ",""J3012"""
            CSV_HEADER &= ",""J3013"""
            CSV_HEADER &= ",""J3014"""
            CSV_HEADER &= ",""J3015"""
            ' J3017 is output column 207. It directly follows J3015 and heads the truncated
            ' J301701.
            CSV_HEADER &= ",""J3017"""
            CSV_HEADER &= ",""J3018"""
            CSV_HEADER &= ",""J3019"""
            ' J3020 opens tb3 group 02 at output column 210.
            CSV_HEADER &= ",""J3020"""
            CSV_HEADER &= ",""J3021"""
            CSV_HEADER &= ",""J3022"""
            CSV_HEADER &= ",""J3023"""
            CSV_HEADER &= ",""J3024"""
            CSV_HEADER &= ",""J3025"""
            CSV_HEADER &= ",""J3027"""
            CSV_HEADER &= ",""J3028"""
            CSV_HEADER &= ",""J3029"""
            ' J3030 opens tb3 group 03 at output column 219.
            CSV_HEADER &= ",""J3030"""
            CSV_HEADER &= ",""J3031"""
            CSV_HEADER &= ",""J3032"""
            CSV_HEADER &= ",""J3033"""
            CSV_HEADER &= ",""J3034"""
            CSV_HEADER &= ",""J3035"""
            CSV_HEADER &= ",""J3037"""
            CSV_HEADER &= ",""J3038"""
            CSV_HEADER &= ",""J3039"""
            ' J3040 opens tb3 group 04 at output column 228.
            CSV_HEADER &= ",""J3040"""
            CSV_HEADER &= ",""J3041"""
            CSV_HEADER &= ",""J3042"""
            CSV_HEADER &= ",""J3043"""
            CSV_HEADER &= ",""J3044"""
            CSV_HEADER &= ",""J3045"""
            CSV_HEADER &= ",""J3047"""
            CSV_HEADER &= ",""J3048"""
            CSV_HEADER &= ",""J3049"""
            ' J3050 opens tb3 group 05 at output column 237.
            CSV_HEADER &= ",""J3050"""
            CSV_HEADER &= ",""J3051"""
            CSV_HEADER &= ",""J3052"""
            CSV_HEADER &= ",""J3053"""
            CSV_HEADER &= ",""J3054"""
            CSV_HEADER &= ",""J3055"""
            CSV_HEADER &= ",""J3057"""
            CSV_HEADER &= ",""J3058"""
            CSV_HEADER &= ",""J3059"""
            ' J3060 opens tb3 group 06 at output column 246.
            CSV_HEADER &= ",""J3060"""
            CSV_HEADER &= ",""J3061"""
            CSV_HEADER &= ",""J3062"""
            CSV_HEADER &= ",""J3063"""
            CSV_HEADER &= ",""J3064"""
            CSV_HEADER &= ",""J3065"""
            CSV_HEADER &= ",""J3067"""
            CSV_HEADER &= ",""J3068"""
            CSV_HEADER &= ",""J3069"""
            ' J3070 opens tb3 group 07 at output column 255.
            CSV_HEADER &= ",""J3070"""
            CSV_HEADER &= ",""J3071"""
            CSV_HEADER &= ",""J3072"""
            CSV_HEADER &= ",""J3073"""
            CSV_HEADER &= ",""J3074"""
            CSV_HEADER &= ",""J3075"""
            CSV_HEADER &= ",""J3077"""
            CSV_HEADER &= ",""J3078"""
            CSV_HEADER &= ",""J3079"""
            ' J3080 opens tb3 group 08 at output column 264.
            CSV_HEADER &= ",""J3080"""
            CSV_HEADER &= ",""J3081"""
            CSV_HEADER &= ",""J3082"""
            CSV_HEADER &= ",""J3083"""
            CSV_HEADER &= ",""J3084"""
            CSV_HEADER &= ",""J3085"""
            CSV_HEADER &= ",""J3087"""
            CSV_HEADER &= ",""J3088"""
            CSV_HEADER &= ",""J3089"""
            ' J3090 opens tb3 group 09 at output column 273.
            CSV_HEADER &= ",""J3090"""
            CSV_HEADER &= ",""J3091"""
            CSV_HEADER &= ",""J3092"""
            CSV_HEADER &= ",""J3093"""
            CSV_HEADER &= ",""J3094"""
            CSV_HEADER &= ",""J3095"""
            CSV_HEADER &= ",""J3097"""
            CSV_HEADER &= ",""J3098"""
            ' J3099 is output column 281, the last tb3 query value.
            CSV_HEADER &= ",""J3099"""
            ' J3506 and J3507 are absent, leaving seven summary columns.
            CSV_HEADER &= ",""J3501"""
            ' J3502 is output column 283.
            CSV_HEADER &= ",""J3502"""
            CSV_HEADER &= ",""J3503"""
            CSV_HEADER &= ",""J3504"""
            CSV_HEADER &= ",""J3505"""
            ' J3508 is output column 287 and follows J3505 in column 286.
            CSV_HEADER &= ",""J3508"""
            ' J3509 is output column 288 and closes the tb3 part.
            CSV_HEADER &= ",""J3509"""
            ' The tb4 block has the same gaps as tb3: no J40x6 columns, and no J4506 or J4507.
            CSV_HEADER &= ",""J4010"""
            ' J4011 heads output column 290.
            CSV_HEADER &= ",""J4011"""
            CSV_HEADER &= ",""J4012"""
            CSV_HEADER &= ",""J4013"""
            CSV_HEADER &= ",""J4014"""
            CSV_HEADER &= ",""J4015"""
            ' J4017 is output column 295 and heads the truncated J401701.
            CSV_HEADER &= ",""J4017"""
            CSV_HEADER &= ",""J4018"""
            CSV_HEADER &= ",""J4019"""
            ' J4020 opens tb4 group 02 at output column 298.
            CSV_HEADER &= ",""J4020"""
            CSV_HEADER &= ",""J4021"""
            CSV_HEADER &= ",""J4022"""
            CSV_HEADER &= ",""J4023"""
            CSV_HEADER &= ",""J4024"""
            CSV_HEADER &= ",""J4025"""
            CSV_HEADER &= ",""J4027"""
            CSV_HEADER &= ",""J4028"""
            CSV_HEADER &= ",""J4029"""
            ' J4030 opens tb4 group 03 at output column 307.
            CSV_HEADER &= ",""J4030"""
            CSV_HEADER &= ",""J4031"""
            CSV_HEADER &= ",""J4032"""
            CSV_HEADER &= ",""J4033"""
            CSV_HEADER &= ",""J4034"""
            CSV_HEADER &= ",""J4035"""
            CSV_HEADER &= ",""J4037"""
            CSV_HEADER &= ",""J4038"""
            CSV_HEADER &= ",""J4039"""
            ' J4040 opens tb4 group 04 at output column 316.
            CSV_HEADER &= ",""J4040"""
            CSV_HEADER &= ",""J4041"""
            CSV_HEADER &= ",""J4042"""
            CSV_HEADER &= ",""J4043"""
            CSV_HEADER &= ",""J4044"""
            CSV_HEADER &= ",""J4045"""
            CSV_HEADER &= ",""J4047"""
            CSV_HEADER &= ",""J4048"""
            CSV_HEADER &= ",""J4049"""
            ' J4050 opens tb4 group 05 at output column 325.
            CSV_HEADER &= ",""J4050"""
            CSV_HEADER &= ",""J4051"""
            CSV_HEADER &= ",""J4052"""
            CSV_HEADER &= ",""J4053"""
            CSV_HEADER &= ",""J4054"""
            CSV_HEADER &= ",""J4055"""
            CSV_HEADER &= ",""J4057"""
            CSV_HEADER &= ",""J4058"""
            CSV_HEADER &= ",""J4059"""
            ' J4060 opens tb4 group 06 at output column 334.
            CSV_HEADER &= ",""J4060"""
            CSV_HEADER &= ",""J4061"""
            CSV_HEADER &= ",""J4062"""
            CSV_HEADER &= ",""J4063"""
            CSV_HEADER &= ",""J4064"""
            CSV_HEADER &= ",""J4065"""
            CSV_HEADER &= ",""J4067"""
            CSV_HEADER &= ",""J4068"""
            CSV_HEADER &= ",""J4069"""
            ' J4070 opens tb4 group 07 at output column 343.
            CSV_HEADER &= ",""J4070"""
            CSV_HEADER &= ",""J4071"""
            CSV_HEADER &= ",""J4072"""
            CSV_HEADER &= ",""J4073"""
            CSV_HEADER &= ",""J4074"""
            CSV_HEADER &= ",""J4075"""
            CSV_HEADER &= ",""J4077"""
            CSV_HEADER &= ",""J4078"""
            CSV_HEADER &= ",""J4079"""
            ' J4080 opens tb4 group 08 at output column 352.
            CSV_HEADER &= ",""J4080"""
            CSV_HEADER &= ",""J4081"""
            CSV_HEADER &= ",""J4082"""
            CSV_HEADER &= ",""J4083"""
            CSV_HEADER &= ",""J4084"""
            CSV_HEADER &= ",""J4085"""
            CSV_HEADER &= ",""J4087"""
            CSV_HEADER &= ",""J4088"""
            CSV_HEADER &= ",""J4089"""
            ' J4090 opens tb4 group 09 at output column 361.
            CSV_HEADER &= ",""J4090"""
            CSV_HEADER &= ",""J4091"""
            CSV_HEADER &= ",""J4092"""
            CSV_HEADER &= ",""J4093"""
            CSV_HEADER &= ",""J4094"""
            CSV_HEADER &= ",""J4095"""
            CSV_HEADER &= ",""J4097"""
            CSV_HEADER &= ",""J4098"""
            ' J4099 is output column 369, the last tb4 query value.
            CSV_HEADER &= ",""J4099"""
            ' J4501 starts the final summaries at output column 370.
            CSV_HEADER &= ",""J4501"""
            CSV_HEADER &= ",""J4502"""
            CSV_HEADER &= ",""J4503"""
            CSV_HEADER &= ",""J4504"""
            CSV_HEADER &= ",""J4505"""
            ' J4508 is output column 375.
            CSV_HEADER &= ",""J4508"""
            ' J4509 is field 376, the last one. No comma follows it, and WriteLine adds the
            ' writer's default newline after the whole header.
            CSV_HEADER &= ",""J4509"""

            ' The header is always written, before any data is known. A file that ends up with
            ' nothing but this line counts as empty and is removed in the Finally.
            SW.WriteLine(CSV_HEADER) 'ヘッダー

            ' The query runs only after the header is on disk. An empty result therefore leaves a
            ' header-only file for a moment, which the Finally deletes because wCNT stays 0.
            MyOleDbReader = DBJ.ExecuteSql2(SQL, -1)

            ' With no rows, the loop is skipped and wCNT stays 0, which makes the Finally delete
            ' the file.
            If MyOleDbReader.HasRows Then

                ' Read returns False after the last row, which ends the loop. Rows arrive in the
                ' ORDER BY order.
                Do Until Not MyOleDbReader.Read

                    ' Reset for each row, so no field carries over from the previous one.
                    CSV_ARRAY = ""
                    ' The year cell is always quoted, whatever GetWareki2 returns. The raw NENDO
                    ' value itself is not written.
                    CSV_ARRAY &= """" & GetWareki2(MyOleDbReader("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val reads the leading number and ToString("000") pads it to at least three
                    ' digits. So "7" gives "007", "42" gives "042", and "1234" stays "1234" with
                    ' nothing cut. Text with no leading number gives 0, written "000". Unlike the
                    ' year and the name, this field is not quoted.
                    CSV_ARRAY &= "," & Val(MyOleDbReader("tb1_HCD")).ToString("000")
                    ' Refer runs once to test the name and again to write it, so a found name
                    ' costs two lookups per row. A found name is quoted; an empty result gives an
                    ' empty, unquoted field. TCD and HCD go into the condition without quotes,
                    ' while NENDO in the Refer2 conditions is quoted; keep that split if the key
                    ' column types change.
                    CSV_ARRAY &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD")), """", """""") & """", "")
                    ' J0151 comes from JISY08F42A, keyed by tb1's NENDO (quoted), TCD and HCD. It
                    ' is cut to 8 decimals by truncation: 0.123456789 × 100000000 = 12345678.9,
                    ' Fix gives 12345678, and dividing back gives "0.12345678". A lookup result
                    ' that Decimal.Parse cannot read, such as an empty string, throws and fails
                    ' the export. A value above roughly 7.9 × 10^20 overflows the multiplication.
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(Refer2("JISY08F42A", "J0151", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))) * 100000000) / 100000000).ToString("0.00000000")
                    ' The IsDBNull test has to come first. The three-argument If evaluates only
                    ' the branch it picks, so the <> "" comparison never receives DBNull, which
                    ' late binding cannot compare with a string. Null and empty both give an
                    ' empty, unquoted field; any other value is wrapped in double quotes. Every
                    ' position-0 column below follows this same pattern.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb1_J101001")), "", If(MyOleDbReader("tb1_J101001") <> "", """" & Replace(MyOleDbReader("tb1_J101001"), """", """""") & """", ""))
                    ' Positions 1 to 6, 8 and 9 are written raw and unquoted, as the reader
                    ' returns them.
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101101")
                    ' J101201 goes to output column 7. Raw values are concatenated in the default
                    ' string form of whatever type the reader returns, with no fixed decimals or
                    ' padding.
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101201")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101301")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101401")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101501")
                    ' J101601 is output column 11. tb1 still writes position 6; the tb3 and tb4
                    ' builders have no such line.
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101601")
                    ' Position 7 of every group is cut to 4 decimals by truncation toward zero,
                    ' not by rounding. For example, 12.34567 × 10000 = 123456.7, Fix gives 123456,
                    ' and dividing back gives "12.3456". Likewise -1.23459 gives "-1.2345", not
                    ' "-1.2346". A null or text that Decimal.Parse cannot read throws, and the
                    ' Catch turns that into a failure of the whole export.
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb1_J101701")) * 10000) / 10000).ToString("0.0000")
                    ' J101801 is output column 13, right after the truncated position-7 value.
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101801")
                    ' J101901 is output column 14 and closes group 01.
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101901")
                    ' Group 02 opens at output column 15. Replace doubles any embedded quote
                    ' before wrapping, so a value ab"c is written as "ab""c".
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb1_J101002")), "", If(MyOleDbReader("tb1_J101002") <> "", """" & Replace(MyOleDbReader("tb1_J101002"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101102")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101202")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101302")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101402")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101502")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101602")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb1_J101702")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101802")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101902")
                    ' Group 03 opens at output column 25. A value X is written as "X", while both
                    ' null and an empty string give nothing between the commas.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb1_J101003")), "", If(MyOleDbReader("tb1_J101003") <> "", """" & Replace(MyOleDbReader("tb1_J101003"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101103")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101203")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101303")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101403")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101503")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101603")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb1_J101703")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101803")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101903")
                    ' Group 04 opens at output column 35 with J101004.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb1_J101004")), "", If(MyOleDbReader("tb1_J101004") <> "", """" & Replace(MyOleDbReader("tb1_J101004"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101104")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101204")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101304")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101404")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101504")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101604")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb1_J101704")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101804")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101904")
                    ' Group 05 opens at output column 45 with J101005.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb1_J101005")), "", If(MyOleDbReader("tb1_J101005") <> "", """" & Replace(MyOleDbReader("tb1_J101005"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101105")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101205")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101305")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101405")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101505")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101605")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb1_J101705")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101805")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101905")
                    ' Group 06 opens at output column 55 with J101006.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb1_J101006")), "", If(MyOleDbReader("tb1_J101006") <> "", """" & Replace(MyOleDbReader("tb1_J101006"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101106")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101206")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101306")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101406")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101506")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101606")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb1_J101706")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101806")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101906")
                    ' Group 07 opens at output column 65 with J101007.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb1_J101007")), "", If(MyOleDbReader("tb1_J101007") <> "", """" & Replace(MyOleDbReader("tb1_J101007"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101107")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101207")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101307")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101407")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101507")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101607")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb1_J101707")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101807")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101907")
                    ' Group 08 opens at output column 75 with J101008.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb1_J101008")), "", If(MyOleDbReader("tb1_J101008") <> "", """" & Replace(MyOleDbReader("tb1_J101008"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101108")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101208")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101308")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101408")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101508")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101608")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb1_J101708")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101808")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101908")
                    ' Group 09 opens at output column 85 with J101009.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb1_J101009")), "", If(MyOleDbReader("tb1_J101009") <> "", """" & Replace(MyOleDbReader("tb1_J101009"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101109")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101209")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101309")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101409")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101509")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101609")
                    ' J101709 is truncated in output column 92. For example, 0.99999 × 10000 =
                    ' 9999.9, Fix gives 9999 and the cell reads "0.9999", not "1.0000".
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb1_J101709")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101809")
                    ' J101909 is output column 94, the last tb1 query value of the row.
                    CSV_ARRAY &= "," & MyOleDbReader("tb1_J101909")
                    ' Summary values are written raw and unquoted, one Refer2 lookup per column.
                    ' J1507 is not exported, matching the header. Each row makes 31 Refer2 calls
                    ' in all: J0151, plus 8 for each of the first two tables and 7 for each of the
                    ' last two.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J1501", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' Every Refer2 call builds the same condition text; only the column name
                    ' changes. Its result is written as returned, unlike J0151, which is parsed
                    ' and truncated.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J1502", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J1503", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J1504", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J1505", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' J1506 is output column 100.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J1506", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' J1508 follows J1506 directly. A J1507 call added here without a header field
                    ' would shift every later column by one.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J1508", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' J1509 is output column 102 and ends the tb1 part of the row.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J1509", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' The tb2 block repeats the tb1 rules: position 0 quoted unless null or empty,
                    ' position 7 truncated to 4 decimals, and the rest raw.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb2_J201001")), "", If(MyOleDbReader("tb2_J201001") <> "", """" & Replace(MyOleDbReader("tb2_J201001"), """", """""") & """", ""))
                    ' J201101 is output column 104.
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201101")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201201")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201301")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201401")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201501")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201601")
                    ' J201701 is output column 110. A whole number is padded: 100 × 10000 =
                    ' 1000000, Fix leaves it, and the cell reads "100.0000". Decimal.Parse and
                    ' ToString follow the current culture, so that culture decides the decimal
                    ' separator read and written.
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb2_J201701")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201801")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201901")
                    ' tb2 group 02 opens at output column 113.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb2_J201002")), "", If(MyOleDbReader("tb2_J201002") <> "", """" & Replace(MyOleDbReader("tb2_J201002"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201102")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201202")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201302")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201402")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201502")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201602")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb2_J201702")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201802")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201902")
                    ' tb2 group 03 opens at output column 123.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb2_J201003")), "", If(MyOleDbReader("tb2_J201003") <> "", """" & Replace(MyOleDbReader("tb2_J201003"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201103")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201203")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201303")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201403")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201503")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201603")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb2_J201703")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201803")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201903")
                    ' tb2 group 04 opens at output column 133.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb2_J201004")), "", If(MyOleDbReader("tb2_J201004") <> "", """" & Replace(MyOleDbReader("tb2_J201004"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201104")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201204")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201304")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201404")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201504")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201604")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb2_J201704")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201804")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201904")
                    ' tb2 group 05 opens at output column 143.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb2_J201005")), "", If(MyOleDbReader("tb2_J201005") <> "", """" & Replace(MyOleDbReader("tb2_J201005"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201105")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201205")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201305")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201405")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201505")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201605")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb2_J201705")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201805")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201905")
                    ' tb2 group 06 opens at output column 153.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb2_J201006")), "", If(MyOleDbReader("tb2_J201006") <> "", """" & Replace(MyOleDbReader("tb2_J201006"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201106")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201206")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201306")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201406")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201506")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201606")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb2_J201706")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201806")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201906")
                    ' tb2 group 07 opens at output column 163.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb2_J201007")), "", If(MyOleDbReader("tb2_J201007") <> "", """" & Replace(MyOleDbReader("tb2_J201007"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201107")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201207")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201307")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201407")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201507")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201607")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb2_J201707")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201807")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201907")
                    ' tb2 group 08 opens at output column 173.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb2_J201008")), "", If(MyOleDbReader("tb2_J201008") <> "", """" & Replace(MyOleDbReader("tb2_J201008"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201108")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201208")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201308")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201408")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201508")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201608")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb2_J201708")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201808")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201908")
                    ' tb2 group 09 opens at output column 183.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb2_J201009")), "", If(MyOleDbReader("tb2_J201009") <> "", """" & Replace(MyOleDbReader("tb2_J201009"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201109")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201209")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201309")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201409")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201509")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201609")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb2_J201709")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201809")
                    ' J201909 is output column 192, the last tb2 query value.
                    CSV_ARRAY &= "," & MyOleDbReader("tb2_J201909")
                    ' All summary lookups, including those in the tb2, tb3 and tb4 blocks, are
                    ' keyed by tb1's NENDO, TCD and HCD. The joined tables only share HCD with
                    ' tb1.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J2501", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' J2502 is output column 194.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J2502", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J2503", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J2504", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J2505", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J2506", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' J2508 is output column 199, directly after J2506.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J2508", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' J2509 is output column 200 and ends the tb2 part.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J2509", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' The tb3 groups have no position-6 field, so the truncated position-7 value
                    ' follows position 5 directly. The header matches this: J3015 is followed by
                    ' J3017.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb3_J301001")), "", If(MyOleDbReader("tb3_J301001") <> "", """" & Replace(MyOleDbReader("tb3_J301001"), """", """""") & """", ""))
                    ' J301101 is output column 202.
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301101")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301201")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301301")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301401")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301501")
                    ' J301701 is output column 207, one place earlier than a tb1 or tb2 position-7
                    ' value would sit within its group.
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb3_J301701")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301801")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301901")
                    ' tb3 group 02 opens at output column 210, which is 201 + 9.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb3_J301002")), "", If(MyOleDbReader("tb3_J301002") <> "", """" & Replace(MyOleDbReader("tb3_J301002"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301102")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301202")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301302")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301402")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301502")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb3_J301702")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301802")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301902")
                    ' tb3 group 03 opens at output column 219.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb3_J301003")), "", If(MyOleDbReader("tb3_J301003") <> "", """" & Replace(MyOleDbReader("tb3_J301003"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301103")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301203")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301303")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301403")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301503")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb3_J301703")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301803")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301903")
                    ' tb3 group 04 opens at output column 228.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb3_J301004")), "", If(MyOleDbReader("tb3_J301004") <> "", """" & Replace(MyOleDbReader("tb3_J301004"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301104")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301204")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301304")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301404")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301504")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb3_J301704")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301804")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301904")
                    ' tb3 group 05 opens at output column 237.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb3_J301005")), "", If(MyOleDbReader("tb3_J301005") <> "", """" & Replace(MyOleDbReader("tb3_J301005"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301105")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301205")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301305")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301405")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301505")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb3_J301705")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301805")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301905")
                    ' tb3 group 06 opens at output column 246.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb3_J301006")), "", If(MyOleDbReader("tb3_J301006") <> "", """" & Replace(MyOleDbReader("tb3_J301006"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301106")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301206")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301306")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301406")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301506")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb3_J301706")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301806")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301906")
                    ' tb3 group 07 opens at output column 255.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb3_J301007")), "", If(MyOleDbReader("tb3_J301007") <> "", """" & Replace(MyOleDbReader("tb3_J301007"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301107")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301207")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301307")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301407")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301507")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb3_J301707")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301807")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301907")
                    ' tb3 group 08 opens at output column 264.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb3_J301008")), "", If(MyOleDbReader("tb3_J301008") <> "", """" & Replace(MyOleDbReader("tb3_J301008"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301108")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301208")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301308")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301408")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301508")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb3_J301708")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301808")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301908")
                    ' tb3 group 09 opens at output column 273.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb3_J301009")), "", If(MyOleDbReader("tb3_J301009") <> "", """" & Replace(MyOleDbReader("tb3_J301009"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301109")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301209")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301309")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301409")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301509")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb3_J301709")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301809")
                    ' J301909 is output column 281, the last tb3 query value.
                    CSV_ARRAY &= "," & MyOleDbReader("tb3_J301909")
                    ' J3506 and J3507 are not exported. The header lists J3501 to J3505, then
                    ' J3508 and J3509, in this same order.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J3501", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' J3502 is output column 283.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J3502", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J3503", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J3504", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J3505", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' J3508 is output column 287 and follows J3505 directly.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J3508", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' J3509 is output column 288 and ends the tb3 part.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J3509", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' tb4 uses the same 9-column groups as tb3, with position 0 quoted and
                    ' position 7 truncated.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb4_J401001")), "", If(MyOleDbReader("tb4_J401001") <> "", """" & Replace(MyOleDbReader("tb4_J401001"), """", """""") & """", ""))
                    ' J401101 is output column 290.
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401101")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401201")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401301")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401401")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401501")
                    ' J401701 is output column 295, truncated like every position-7 value.
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb4_J401701")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401801")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401901")
                    ' tb4 group 02 opens at output column 298.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb4_J401002")), "", If(MyOleDbReader("tb4_J401002") <> "", """" & Replace(MyOleDbReader("tb4_J401002"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401102")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401202")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401302")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401402")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401502")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb4_J401702")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401802")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401902")
                    ' tb4 group 03 opens at output column 307.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb4_J401003")), "", If(MyOleDbReader("tb4_J401003") <> "", """" & Replace(MyOleDbReader("tb4_J401003"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401103")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401203")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401303")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401403")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401503")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb4_J401703")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401803")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401903")
                    ' tb4 group 04 opens at output column 316.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb4_J401004")), "", If(MyOleDbReader("tb4_J401004") <> "", """" & Replace(MyOleDbReader("tb4_J401004"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401104")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401204")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401304")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401404")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401504")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb4_J401704")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401804")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401904")
                    ' tb4 group 05 opens at output column 325.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb4_J401005")), "", If(MyOleDbReader("tb4_J401005") <> "", """" & Replace(MyOleDbReader("tb4_J401005"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401105")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401205")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401305")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401405")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401505")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb4_J401705")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401805")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401905")
                    ' tb4 group 06 opens at output column 334.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb4_J401006")), "", If(MyOleDbReader("tb4_J401006") <> "", """" & Replace(MyOleDbReader("tb4_J401006"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401106")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401206")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401306")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401406")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401506")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb4_J401706")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401806")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401906")
                    ' tb4 group 07 opens at output column 343.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb4_J401007")), "", If(MyOleDbReader("tb4_J401007") <> "", """" & Replace(MyOleDbReader("tb4_J401007"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401107")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401207")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401307")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401407")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401507")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb4_J401707")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401807")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401907")
                    ' tb4 group 08 opens at output column 352.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb4_J401008")), "", If(MyOleDbReader("tb4_J401008") <> "", """" & Replace(MyOleDbReader("tb4_J401008"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401108")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401208")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401308")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401408")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401508")
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb4_J401708")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401808")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401908")
                    ' tb4 group 09 opens at output column 361.
                    CSV_ARRAY &= "," & If(IsDBNull(MyOleDbReader("tb4_J401009")), "", If(MyOleDbReader("tb4_J401009") <> "", """" & Replace(MyOleDbReader("tb4_J401009"), """", """""") & """", ""))
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401109")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401209")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401309")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401409")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401509")
                    ' J401709 is output column 367. A parse failure this late still discards the
                    ' whole row, because nothing of it reaches SW before the line is complete.
                    CSV_ARRAY &= "," & (Fix(Decimal.Parse(MyOleDbReader("tb4_J401709")) * 10000) / 10000).ToString("0.0000")
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401809")
                    ' J401909 is output column 369, the last query value of the row.
                    CSV_ARRAY &= "," & MyOleDbReader("tb4_J401909")
                    ' This is the last block. J4506 and J4507 are skipped as in the header, which
                    ' ends with J4509, so this is the last field of the row.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J4501", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' J4501 is output column 370.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J4502", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J4503", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J4504", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J4505", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' J4508 is output column 375, directly after J4505.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J4508", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))
                    ' This is field 376. If any call in the row throws before this point, the row
                    ' is neither written nor counted in wCNT. Only complete rows reach the file.
                    CSV_ARRAY &= "," & Refer2("JISY08F42A", "J4509", "NENDO='" & MyOleDbReader("tb1_NENDO") & "' AND " & "TCD" & "=" & MyOleDbReader("tb1_TCD") & " AND " & "HCD" & "=" & MyOleDbReader("tb1_HCD"))

                    ' CNM_CUT is applied to data rows only; the header line is written without it.
                    SW.WriteLine(CNM_CUT(CSV_ARRAY))

                    ' Counts data rows only. The header is never counted, so zero here means the
                    ' file holds nothing but the header.
                    wCNT += 1
                Loop

            End If

            ' The file is closed here, inside the Try, so on the normal path all buffered rows are
            ' on disk before the Finally checks the file and possibly deletes it.
            SW.Close()
            ' Cleared so the Finally does not close SW a second time.
            wOpen = False

        Catch ex As Exception
            ' The message gets the function name in front, and the original exception is kept as
            ' the inner exception. The Finally below still runs before the exception leaves: it
            ' closes the file, deletes it if wCNT is 0, and disposes the reader.
            Throw New Exception("JY07045F1CV " & ex.Message, ex)     '呼出し元にThrow
        Finally
            '************************************
            'オブジェクト変数の解放
            '************************************
            If wOpen = True Then SW.Close()
            ' If no data row was written, the header-only file is deleted; otherwise wCNT is added
            ' to JISCNT. Else pairs with the whole And condition, so a zero count with no file on
            ' disk takes the Else branch and adds 0. This line also runs after a failure. A file
            ' that stopped part way keeps the rows already written, because the Close above
            ' flushes them, and those rows are still added to JISCNT.
            If wCNT = 0 And File.Exists(pPATH) Then File.Delete(pPATH) Else JISCNT += wCNT
            ' The reader is still Nothing when the failure came before ExecuteSql2 returned, for
            ' example while the header was being written. This test keeps Dispose from being
            ' called on Nothing. The reader is released after the file has been handled.
            If MyOleDbReader Is Nothing = False Then MyOleDbReader.Dispose()
        End Try

        ' This line is reached only when the Try finishes. Every failure inside it is rethrown by
        ' the Catch, and a failure to open the file is thrown before the Try. Callers therefore
        ' see either True or an exception, never False.
        JY07045F1CV = True

    End Function
End Class
