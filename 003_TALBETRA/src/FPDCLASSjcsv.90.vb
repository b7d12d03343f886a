' Exports the rows of four tables, JISYFINP1 to JISYFINP4, joined on TCD, NENDO and HCD, to one
' Shift-JIS CSV file through the single function JY07041F1CV. Control runs in a fixed order: the
' SELECT text is built in full, the writer opens the target path, a quoted header line is written,
' and then each joined row becomes one 376-field line. Each line mixes values read by alias from
' the reader with lookups made for that row through Refer, Refer2 and GetWareki2. The header
' builder and the row builder must stay in step field for field, and every value is read by the
' alias the SELECT list gives it. Cleanup in the Finally block depends on two locals, WW_FILE and
' the data-line counter, which the Try updates as it goes.
Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 基金集計表０７−０４１−Ｆ１ＣＶ
    ''' </summary>
    ''' <param name="pPATH">ＣＳＶファイル出力パス</param>
    ''' <param name="pﾈﾝﾄﾞ">年度</param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <param name="pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">保険者番号</param>
    Public Function JY07041F1CV(ByVal pPATH As String,
                            ByVal pﾈﾝﾄﾞ As String,
                            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                            ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes one header line to pPATH in Shift-JIS, then one line for each row of the
        ' four-table join, and returns True. Every failure reaches the caller as an exception
        ' rather than as a False result. A run that writes no data rows leaves no file behind. The
        ' number of data rows written is added to JISCNT.
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Grows by one += per selected column, so the finished statement names 345 columns: 3
        ' keys, 90 each from tb1 and tb2, and 81 each from tb3 and tb4. It is built completely
        ' before the writer opens, and it reaches the database in a single ExecuteSql2 call.
        Dim SQLcmd As String = ""
        ' Holds the header line first and then each data line in turn. The first field of a line
        ' is appended without a comma and every later field as a comma plus the field, so a line
        ' never starts or ends with a separator. For example, the fields a, b and c give the text
        ' a,b,c.
        Dim WW_LINEcsv As String = ""
        ' Starts False because the writer does not exist yet. Only the assignment made after the
        ' writer is created turns it on, and the two Close paths turn it off again.
        Dim WW_FILE As Boolean = False
        ' Counts data lines only, never the header. The Finally block uses it to decide whether
        ' the file is deleted and how much is added to JISCNT.
        Dim WW_CS0007F02_CNT As Integer = 0

        ' Each source column J<t>01<X>0<Y> is aliased with its table prefix and printed under
        ' header J<t><Y><X>. For example, tb1.J101702 lands under header J1027, and tb3.J301802
        ' lands under J3028. Tables 1 and 2 carry X from 0 to 9 for each Y from 1 to 9, which is
        ' 90 columns each. Tables 3 and 4 have no X = 6, which is 81 columns each. The row loop
        ' reads every value by these aliases, so renaming a column here means renaming it there
        ' too.
        SQLcmd = "SELECT "
        ' The three keys are read from tb1 only. The joins force tb2 to tb4 to carry the same TCD,
        ' NENDO and HCD, so selecting theirs would add nothing. TCD never appears as an output
        ' field; it is used only inside the lookup filters for the insurer name and the JISY08F42
        ' values.
        SQLcmd += " tb1.TCD As tb1_TCD"
        ' NENDO becomes the first CSV field through GetWareki2. It is also the value placed
        ' between single quotes in every JISY08F42 filter the row builder makes.
        SQLcmd += ",tb1.NENDO As tb1_NENDO"
        ' HCD feeds the second CSV field and appears in every lookup filter of the row, both for
        ' the insurer name and for the JISY08F42 values.
        SQLcmd += ",tb1.HCD As tb1_HCD"
        ' The order of this list has no effect on the output, because each value is fetched from
        ' the reader by its alias. Column order in the CSV is decided only by the sequence of
        ' appends in the row builder, which must match the header. This first column of each
        ' group, position 0, is the one the row builder treats as text and wraps in quotes.
        SQLcmd += ",tb1.J101001 As tb1_J101001"
        SQLcmd += ",tb1.J101101 As tb1_J101101"
        SQLcmd += ",tb1.J101201 As tb1_J101201"
        SQLcmd += ",tb1.J101301 As tb1_J101301"
        SQLcmd += ",tb1.J101401 As tb1_J101401"
        SQLcmd += ",tb1.J101501 As tb1_J101501"
        SQLcmd += ",tb1.J101601 As tb1_J101601"
        ' J101701 is the first position 7 column. In every group this is the value the row builder
        ' parses as a decimal and truncates, so it must hold text that Decimal.Parse accepts, or
        ' the export stops on that row.
        SQLcmd += ",tb1.J101701 As tb1_J101701"
        SQLcmd += ",tb1.J101801 As tb1_J101801"
        SQLcmd += ",tb1.J101901 As tb1_J101901"
        ' Group 2 starts here. Groups are listed one after another, and within a group the
        ' positions run from 0 to 9, which is the same order the header uses for J1020 to J1029.
        SQLcmd += ",tb1.J101002 As tb1_J101002"
        SQLcmd += ",tb1.J101102 As tb1_J101102"
        SQLcmd += ",tb1.J101202 As tb1_J101202"
        SQLcmd += ",tb1.J101302 As tb1_J101302"
        SQLcmd += ",tb1.J101402 As tb1_J101402"
        SQLcmd += ",tb1.J101502 As tb1_J101502"
        SQLcmd += ",tb1.J101602 As tb1_J101602"
        SQLcmd += ",tb1.J101702 As tb1_J101702"
        SQLcmd += ",tb1.J101802 As tb1_J101802"
        SQLcmd += ",tb1.J101902 As tb1_J101902"
        SQLcmd += ",tb1.J101003 As tb1_J101003"
        SQLcmd += ",tb1.J101103 As tb1_J101103"
        SQLcmd += ",tb1.J101203 As tb1_J101203"
        SQLcmd += ",tb1.J101303 As tb1_J101303"
        SQLcmd += ",tb1.J101403 As tb1_J101403"
        SQLcmd += ",tb1.J101503 As tb1_J101503"
        SQLcmd += ",tb1.J101603 As tb1_J101603"
        SQLcmd += ",tb1.J101703 As tb1_J101703"
        SQLcmd += ",tb1.J101803 As tb1_J101803"
        SQLcmd += ",tb1.J101903 As tb1_J101903"
        SQLcmd += ",tb1.J101004 As tb1_J101004"
        SQLcmd += ",tb1.J101104 As tb1_J101104"
        SQLcmd += ",tb1.J101204 As tb1_J101204"
        SQLcmd += ",tb1.J101304 As tb1_J101304"
        SQLcmd += ",tb1.J101404 As tb1_J101404"
        SQLcmd += ",tb1.J101504 As tb1_J101504"
        SQLcmd += ",tb1.J101604 As tb1_J101604"
        SQLcmd += ",tb1.J101704 As tb1_J101704"
        SQLcmd += ",tb1.J101804 As tb1_J101804"
        SQLcmd += ",tb1.J101904 As tb1_J101904"
        SQLcmd += ",tb1.J101005 As tb1_J101005"
        SQLcmd += ",tb1.J101105 As tb1_J101105"
        SQLcmd += ",tb1.J101205 As tb1_J101205"
        SQLcmd += ",tb1.J101305 As tb1_J101305"
        SQLcmd += ",tb1.J101405 As tb1_J101405"
        SQLcmd += ",tb1.J101505 As tb1_J101505"
        SQLcmd += ",tb1.J101605 As tb1_J101605"
        SQLcmd += ",tb1.J101705 As tb1_J101705"
        SQLcmd += ",tb1.J101805 As tb1_J101805"
        SQLcmd += ",tb1.J101905 As tb1_J101905"
        SQLcmd += ",tb1.J101006 As tb1_J101006"
        SQLcmd += ",tb1.J101106 As tb1_J101106"
        SQLcmd += ",tb1.J101206 As tb1_J101206"
        SQLcmd += ",tb1.J101306 As tb1_J101306"
        SQLcmd += ",tb1.J101406 As tb1_J101406"
        SQLcmd += ",tb1.J101506 As tb1_J101506"
        SQLcmd += ",tb1.J101606 As tb1_J101606"
        SQLcmd += ",tb1.J101706 As tb1_J101706"
        SQLcmd += ",tb1.J101806 As tb1_J101806"
        SQLcmd += ",tb1.J101906 As tb1_J101906"
        SQLcmd += ",tb1.J101007 As tb1_J101007"
        SQLcmd += ",tb1.J101107 As tb1_J101107"
        SQLcmd += ",tb1.J101207 As tb1_J101207"
        SQLcmd += ",tb1.J101307 As tb1_J101307"
        SQLcmd += ",tb1.J101407 As tb1_J101407"
        SQLcmd += ",tb1.J101507 As tb1_J101507"
        SQLcmd += ",tb1.J101607 As tb1_J101607"
        SQLcmd += ",tb1.J101707 As tb1_J101707"
        SQLcmd += ",tb1.J101807 As tb1_J101807"
        SQLcmd += ",tb1.J101907 As tb1_J101907"
        SQLcmd += ",tb1.J101008 As tb1_J101008"
        SQLcmd += ",tb1.J101108 As tb1_J101108"
        SQLcmd += ",tb1.J101208 As tb1_J101208"
        SQLcmd += ",tb1.J101308 As tb1_J101308"
        SQLcmd += ",tb1.J101408 As tb1_J101408"
        SQLcmd += ",tb1.J101508 As tb1_J101508"
        SQLcmd += ",tb1.J101608 As tb1_J101608"
        SQLcmd += ",tb1.J101708 As tb1_J101708"
        SQLcmd += ",tb1.J101808 As tb1_J101808"
        SQLcmd += ",tb1.J101908 As tb1_J101908"
        SQLcmd += ",tb1.J101009 As tb1_J101009"
        SQLcmd += ",tb1.J101109 As tb1_J101109"
        SQLcmd += ",tb1.J101209 As tb1_J101209"
        SQLcmd += ",tb1.J101309 As tb1_J101309"
        SQLcmd += ",tb1.J101409 As tb1_J101409"
        SQLcmd += ",tb1.J101509 As tb1_J101509"
        SQLcmd += ",tb1.J101609 As tb1_J101609"
        SQLcmd += ",tb1.J101709 As tb1_J101709"
        SQLcmd += ",tb1.J101809 As tb1_J101809"
        SQLcmd += ",tb1.J101909 As tb1_J101909"
        ' Same shape as table 1: ten columns for each of the nine groups, including position 6.
        SQLcmd += ",tb2.J201001 As tb2_J201001"
        SQLcmd += ",tb2.J201101 As tb2_J201101"
        SQLcmd += ",tb2.J201201 As tb2_J201201"
        SQLcmd += ",tb2.J201301 As tb2_J201301"
        SQLcmd += ",tb2.J201401 As tb2_J201401"
        SQLcmd += ",tb2.J201501 As tb2_J201501"
        ' J201601 is a position 6 column. Tables 1 and 2 have one in every group, and the row
        ' builder writes it unquoted, as read. Tables 3 and 4 have none, so their groups are one
        ' field shorter.
        SQLcmd += ",tb2.J201601 As tb2_J201601"
        SQLcmd += ",tb2.J201701 As tb2_J201701"
        SQLcmd += ",tb2.J201801 As tb2_J201801"
        SQLcmd += ",tb2.J201901 As tb2_J201901"
        SQLcmd += ",tb2.J201002 As tb2_J201002"
        SQLcmd += ",tb2.J201102 As tb2_J201102"
        SQLcmd += ",tb2.J201202 As tb2_J201202"
        SQLcmd += ",tb2.J201302 As tb2_J201302"
        SQLcmd += ",tb2.J201402 As tb2_J201402"
        SQLcmd += ",tb2.J201502 As tb2_J201502"
        SQLcmd += ",tb2.J201602 As tb2_J201602"
        SQLcmd += ",tb2.J201702 As tb2_J201702"
        SQLcmd += ",tb2.J201802 As tb2_J201802"
        SQLcmd += ",tb2.J201902 As tb2_J201902"
        SQLcmd += ",tb2.J201003 As tb2_J201003"
        SQLcmd += ",tb2.J201103 As tb2_J201103"
        SQLcmd += ",tb2.J201203 As tb2_J201203"
        SQLcmd += ",tb2.J201303 As tb2_J201303"
        SQLcmd += ",tb2.J201403 As tb2_J201403"
        SQLcmd += ",tb2.J201503 As tb2_J201503"
        SQLcmd += ",tb2.J201603 As tb2_J201603"
        SQLcmd += ",tb2.J201703 As tb2_J201703"
        SQLcmd += ",tb2.J201803 As tb2_J201803"
        SQLcmd += ",tb2.J201903 As tb2_J201903"
        SQLcmd += ",tb2.J201004 As tb2_J201004"
        SQLcmd += ",tb2.J201104 As tb2_J201104"
        SQLcmd += ",tb2.J201204 As tb2_J201204"
        SQLcmd += ",tb2.J201304 As tb2_J201304"
        SQLcmd += ",tb2.J201404 As tb2_J201404"
        SQLcmd += ",tb2.J201504 As tb2_J201504"
        SQLcmd += ",tb2.J201604 As tb2_J201604"
        SQLcmd += ",tb2.J201704 As tb2_J201704"
        SQLcmd += ",tb2.J201804 As tb2_J201804"
        SQLcmd += ",tb2.J201904 As tb2_J201904"
        SQLcmd += ",tb2.J201005 As tb2_J201005"
        SQLcmd += ",tb2.J201105 As tb2_J201105"
        SQLcmd += ",tb2.J201205 As tb2_J201205"
        SQLcmd += ",tb2.J201305 As tb2_J201305"
        SQLcmd += ",tb2.J201405 As tb2_J201405"
        SQLcmd += ",tb2.J201505 As tb2_J201505"
        SQLcmd += ",tb2.J201605 As tb2_J201605"
        SQLcmd += ",tb2.J201705 As tb2_J201705"
        SQLcmd += ",tb2.J201805 As tb2_J201805"
        SQLcmd += ",tb2.J201905 As tb2_J201905"
        SQLcmd += ",tb2.J201006 As tb2_J201006"
        SQLcmd += ",tb2.J201106 As tb2_J201106"
        SQLcmd += ",tb2.J201206 As tb2_J201206"
        SQLcmd += ",tb2.J201306 As tb2_J201306"
        SQLcmd += ",tb2.J201406 As tb2_J201406"
        SQLcmd += ",tb2.J201506 As tb2_J201506"
        SQLcmd += ",tb2.J201606 As tb2_J201606"
        SQLcmd += ",tb2.J201706 As tb2_J201706"
        SQLcmd += ",tb2.J201806 As tb2_J201806"
        SQLcmd += ",tb2.J201906 As tb2_J201906"
        SQLcmd += ",tb2.J201007 As tb2_J201007"
        SQLcmd += ",tb2.J201107 As tb2_J201107"
        SQLcmd += ",tb2.J201207 As tb2_J201207"
        SQLcmd += ",tb2.J201307 As tb2_J201307"
        SQLcmd += ",tb2.J201407 As tb2_J201407"
        SQLcmd += ",tb2.J201507 As tb2_J201507"
        SQLcmd += ",tb2.J201607 As tb2_J201607"
        SQLcmd += ",tb2.J201707 As tb2_J201707"
        SQLcmd += ",tb2.J201807 As tb2_J201807"
        SQLcmd += ",tb2.J201907 As tb2_J201907"
        SQLcmd += ",tb2.J201008 As tb2_J201008"
        SQLcmd += ",tb2.J201108 As tb2_J201108"
        SQLcmd += ",tb2.J201208 As tb2_J201208"
        SQLcmd += ",tb2.J201308 As tb2_J201308"
        SQLcmd += ",tb2.J201408 As tb2_J201408"
        SQLcmd += ",tb2.J201508 As tb2_J201508"
        SQLcmd += ",tb2.J201608 As tb2_J201608"
        SQLcmd += ",tb2.J201708 As tb2_J201708"
        SQLcmd += ",tb2.J201808 As tb2_J201808"
        SQLcmd += ",tb2.J201908 As tb2_J201908"
        SQLcmd += ",tb2.J201009 As tb2_J201009"
        SQLcmd += ",tb2.J201109 As tb2_J201109"
        SQLcmd += ",tb2.J201209 As tb2_J201209"
        SQLcmd += ",tb2.J201309 As tb2_J201309"
        SQLcmd += ",tb2.J201409 As tb2_J201409"
        SQLcmd += ",tb2.J201509 As tb2_J201509"
        SQLcmd += ",tb2.J201609 As tb2_J201609"
        SQLcmd += ",tb2.J201709 As tb2_J201709"
        SQLcmd += ",tb2.J201809 As tb2_J201809"
        ' Last table 2 column. With it the first 183 columns of the select list are in place: the
        ' 3 keys plus 90 from each of the first two tables.
        SQLcmd += ",tb2.J201909 As tb2_J201909"
        ' Table 3 has no J3016xx column. This matches the missing J3016, J3026 and later headers.
        ' Adding one needs a header field and a row field at the same position.
        SQLcmd += ",tb3.J301001 As tb3_J301001"
        SQLcmd += ",tb3.J301101 As tb3_J301101"
        SQLcmd += ",tb3.J301201 As tb3_J301201"
        SQLcmd += ",tb3.J301301 As tb3_J301301"
        SQLcmd += ",tb3.J301401 As tb3_J301401"
        SQLcmd += ",tb3.J301501 As tb3_J301501"
        ' After J301501 the list continues at J301701, because position 6 does not exist in this
        ' table. The row builder reads tb3_J3017xx through Decimal.Parse just as for tables 1 and
        ' 2, so this column also needs parseable numbers.
        SQLcmd += ",tb3.J301701 As tb3_J301701"
        SQLcmd += ",tb3.J301801 As tb3_J301801"
        SQLcmd += ",tb3.J301901 As tb3_J301901"
        SQLcmd += ",tb3.J301002 As tb3_J301002"
        SQLcmd += ",tb3.J301102 As tb3_J301102"
        SQLcmd += ",tb3.J301202 As tb3_J301202"
        SQLcmd += ",tb3.J301302 As tb3_J301302"
        SQLcmd += ",tb3.J301402 As tb3_J301402"
        SQLcmd += ",tb3.J301502 As tb3_J301502"
        SQLcmd += ",tb3.J301702 As tb3_J301702"
        SQLcmd += ",tb3.J301802 As tb3_J301802"
        SQLcmd += ",tb3.J301902 As tb3_J301902"
        SQLcmd += ",tb3.J301003 As tb3_J301003"
        SQLcmd += ",tb3.J301103 As tb3_J301103"
        SQLcmd += ",tb3.J301203 As tb3_J301203"
        SQLcmd += ",tb3.J301303 As tb3_J301303"
        SQLcmd += ",tb3.J301403 As tb3_J301403"
        SQLcmd += ",tb3.J301503 As tb3_J301503"
        SQLcmd += ",tb3.J301703 As tb3_J301703"
        SQLcmd += ",tb3.J301803 As tb3_J301803"
        SQLcmd += ",tb3.J301903 As tb3_J301903"
        SQLcmd += ",tb3.J301004 As tb3_J301004"
        SQLcmd += ",tb3.J301104 As tb3_J301104"
        SQLcmd += ",tb3.J301204 As tb3_J301204"
        SQLcmd += ",tb3.J301304 As tb3_J301304"
        SQLcmd += ",tb3.J301404 As tb3_J301404"
        SQLcmd += ",tb3.J301504 As tb3_J301504"
        SQLcmd += ",tb3.J301704 As tb3_J301704"
        SQLcmd += ",tb3.J301804 As tb3_J301804"
        SQLcmd += ",tb3.J301904 As tb3_J301904"
        SQLcmd += ",tb3.J301005 As tb3_J301005"
        SQLcmd += ",tb3.J301105 As tb3_J301105"
        SQLcmd += ",tb3.J301205 As tb3_J301205"
        SQLcmd += ",tb3.J301305 As tb3_J301305"
        SQLcmd += ",tb3.J301405 As tb3_J301405"
        SQLcmd += ",tb3.J301505 As tb3_J301505"
        SQLcmd += ",tb3.J301705 As tb3_J301705"
        SQLcmd += ",tb3.J301805 As tb3_J301805"
        SQLcmd += ",tb3.J301905 As tb3_J301905"
        SQLcmd += ",tb3.J301006 As tb3_J301006"
        SQLcmd += ",tb3.J301106 As tb3_J301106"
        SQLcmd += ",tb3.J301206 As tb3_J301206"
        SQLcmd += ",tb3.J301306 As tb3_J301306"
        SQLcmd += ",tb3.J301406 As tb3_J301406"
        SQLcmd += ",tb3.J301506 As tb3_J301506"
        SQLcmd += ",tb3.J301706 As tb3_J301706"
        SQLcmd += ",tb3.J301806 As tb3_J301806"
        SQLcmd += ",tb3.J301906 As tb3_J301906"
        SQLcmd += ",tb3.J301007 As tb3_J301007"
        SQLcmd += ",tb3.J301107 As tb3_J301107"
        SQLcmd += ",tb3.J301207 As tb3_J301207"
        SQLcmd += ",tb3.J301307 As tb3_J301307"
        SQLcmd += ",tb3.J301407 As tb3_J301407"
        SQLcmd += ",tb3.J301507 As tb3_J301507"
        SQLcmd += ",tb3.J301707 As tb3_J301707"
        SQLcmd += ",tb3.J301807 As tb3_J301807"
        SQLcmd += ",tb3.J301907 As tb3_J301907"
        SQLcmd += ",tb3.J301008 As tb3_J301008"
        SQLcmd += ",tb3.J301108 As tb3_J301108"
        SQLcmd += ",tb3.J301208 As tb3_J301208"
        SQLcmd += ",tb3.J301308 As tb3_J301308"
        SQLcmd += ",tb3.J301408 As tb3_J301408"
        SQLcmd += ",tb3.J301508 As tb3_J301508"
        SQLcmd += ",tb3.J301708 As tb3_J301708"
        SQLcmd += ",tb3.J301808 As tb3_J301808"
        SQLcmd += ",tb3.J301908 As tb3_J301908"
        SQLcmd += ",tb3.J301009 As tb3_J301009"
        SQLcmd += ",tb3.J301109 As tb3_J301109"
        SQLcmd += ",tb3.J301209 As tb3_J301209"
        SQLcmd += ",tb3.J301309 As tb3_J301309"
        SQLcmd += ",tb3.J301409 As tb3_J301409"
        SQLcmd += ",tb3.J301509 As tb3_J301509"
        SQLcmd += ",tb3.J301709 As tb3_J301709"
        SQLcmd += ",tb3.J301809 As tb3_J301809"
        ' Last table 3 column, which brings the select list to 264 columns: the 183 before it plus
        ' 81.
        SQLcmd += ",tb3.J301909 As tb3_J301909"
        ' Same nine-per-group shape as table 3, again without position 6.
        SQLcmd += ",tb4.J401001 As tb4_J401001"
        SQLcmd += ",tb4.J401101 As tb4_J401101"
        SQLcmd += ",tb4.J401201 As tb4_J401201"
        SQLcmd += ",tb4.J401301 As tb4_J401301"
        SQLcmd += ",tb4.J401401 As tb4_J401401"
        SQLcmd += ",tb4.J401501 As tb4_J401501"
        ' As in table 3, position 7 directly follows position 5 in every group of table 4, and the
        ' row builder reads these columns in that same order.
        SQLcmd += ",tb4.J401701 As tb4_J401701"
        SQLcmd += ",tb4.J401801 As tb4_J401801"
        SQLcmd += ",tb4.J401901 As tb4_J401901"
        SQLcmd += ",tb4.J401002 As tb4_J401002"
        SQLcmd += ",tb4.J401102 As tb4_J401102"
        SQLcmd += ",tb4.J401202 As tb4_J401202"
        SQLcmd += ",tb4.J401302 As tb4_J401302"
        SQLcmd += ",tb4.J401402 As tb4_J401402"
        SQLcmd += ",tb4.J401502 As tb4_J401502"
        SQLcmd += ",tb4.J401702 As tb4_J401702"
        SQLcmd += ",tb4.J401802 As tb4_J401802"
        SQLcmd += ",tb4.J401902 As tb4_J401902"
        SQLcmd += ",tb4.J401003 As tb4_J401003"
        SQLcmd += ",tb4.J401103 As tb4_J401103"
        SQLcmd += ",tb4.J401203 As tb4_J401203"
        SQLcmd += ",tb4.J401303 As tb4_J401303"
        SQLcmd += ",tb4.J401403 As tb4_J401403"
        SQLcmd += ",tb4.J401503 As tb4_J401503"
        SQLcmd += ",tb4.J401703 As tb4_J401703"
        SQLcmd += ",tb4.J401803 As tb4_J401803"
        SQLcmd += ",tb4.J401903 As tb4_J401903"
        SQLcmd += ",tb4.J401004 As tb4_J401004"
        SQLcmd += ",tb4.J401104 As tb4_J401104"
        SQLcmd += ",tb4.J401204 As tb4_J401204"
        SQLcmd += ",tb4.J401304 As tb4_J401304"
        SQLcmd += ",tb4.J401404 As tb4_J401404"
        SQLcmd += ",tb4.J401504 As tb4_J401504"
        SQLcmd += ",tb4.J401704 As tb4_J401704"
        SQLcmd += ",tb4.J401804 As tb4_J401804"
        SQLcmd += ",tb4.J401904 As tb4_J401904"
        SQLcmd += ",tb4.J401005 As tb4_J401005"
        SQLcmd += ",tb4.J401105 As tb4_J401105"
        SQLcmd += ",tb4.J401205 As tb4_J401205"
        SQLcmd += ",tb4.J401305 As tb4_J401305"
        SQLcmd += ",tb4.J401405 As tb4_J401405"
        SQLcmd += ",tb4.J401505 As tb4_J401505"
        SQLcmd += ",tb4.J401705 As tb4_J401705"
        SQLcmd += ",tb4.J401805 As tb4_J401805"
        SQLcmd += ",tb4.J401905 As tb4_J401905"
        SQLcmd += ",tb4.J401006 As tb4_J401006"
        SQLcmd += ",tb4.J401106 As tb4_J401106"
        SQLcmd += ",tb4.J401206 As tb4_J401206"
        SQLcmd += ",tb4.J401306 As tb4_J401306"
        SQLcmd += ",tb4.J401406 As tb4_J401406"
        SQLcmd += ",tb4.J401506 As tb4_J401506"
        SQLcmd += ",tb4.J401706 As tb4_J401706"
        SQLcmd += ",tb4.J401806 As tb4_J401806"
        SQLcmd += ",tb4.J401906 As tb4_J401906"
        SQLcmd += ",tb4.J401007 As tb4_J401007"
        SQLcmd += ",tb4.J401107 As tb4_J401107"
        SQLcmd += ",tb4.J401207 As tb4_J401207"
        SQLcmd += ",tb4.J401307 As tb4_J401307"
        SQLcmd += ",tb4.J401407 As tb4_J401407"
        SQLcmd += ",tb4.J401507 As tb4_J401507"
        SQLcmd += ",tb4.J401707 As tb4_J401707"
        SQLcmd += ",tb4.J401807 As tb4_J401807"
        SQLcmd += ",tb4.J401907 As tb4_J401907"
        SQLcmd += ",tb4.J401008 As tb4_J401008"
        SQLcmd += ",tb4.J401108 As tb4_J401108"
        SQLcmd += ",tb4.J401208 As tb4_J401208"
        SQLcmd += ",tb4.J401308 As tb4_J401308"
        SQLcmd += ",tb4.J401408 As tb4_J401408"
        SQLcmd += ",tb4.J401508 As tb4_J401508"
        SQLcmd += ",tb4.J401708 As tb4_J401708"
        SQLcmd += ",tb4.J401808 As tb4_J401808"
        SQLcmd += ",tb4.J401908 As tb4_J401908"
        SQLcmd += ",tb4.J401009 As tb4_J401009"
        SQLcmd += ",tb4.J401109 As tb4_J401109"
        SQLcmd += ",tb4.J401209 As tb4_J401209"
        SQLcmd += ",tb4.J401309 As tb4_J401309"
        SQLcmd += ",tb4.J401409 As tb4_J401409"
        SQLcmd += ",tb4.J401509 As tb4_J401509"
        SQLcmd += ",tb4.J401709 As tb4_J401709"
        SQLcmd += ",tb4.J401809 As tb4_J401809"
        ' Final select column, number 345 of the list. The FROM clause is appended next, and the
        ' leading space in that piece keeps it apart from this alias.
        SQLcmd += ",tb4.J401909 As tb4_J401909"
        ' Rows are matched on HCD, NENDO and TCD. An HCD missing from any of the four tables drops
        ' out of the export entirely.
        SQLcmd += " from JISYFINP1 As tb1 "
        ' Because these are inner joins, a key triple held by two rows in one table produces one
        ' output row for each combination. With two matching rows in tb2 and two in tb3, four
        ' lines with the same year and insurer number appear in the CSV.
        SQLcmd += " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        SQLcmd += " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' Each join compares with tb1 rather than with the previous table. Since all three
        ' conditions use equality, all four tables share one key triple in every output row.
        SQLcmd += " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Lines come out sorted by year, then by insurer number, both ascending. There is no WHERE
        ' clause, so every row the joins produce is written.
        SQLcmd += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' This False is never what the caller sees. Every failure leaves as an exception, and a
        ' normal finish overwrites it with True.
        JY07041F1CV = False
        ' Code page 932 is Shift-JIS, which the Japanese header texts and insurer names are
        ' written in.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before the Try with append set to False, so an existing file at
        ' pPATH is overwritten. If opening fails, that exception leaves without the method-name
        ' prefix. The Finally block below does not run in that case, so nothing is deleted or
        ' counted.
        Dim objCsvWriter As New System.IO.StreamWriter(pPATH, False, enc)
        ' True only while the writer is open. The Finally block checks it so the writer is closed
        ' exactly once, however the Try ends.
        WW_FILE = True
        ' The Try begins only after the writer exists, which is why the Finally block can call
        ' Close on it without first testing it for Nothing.
        Try
            '○ 出力編集
            '帳票標題　作成
            WW_LINEcsv = ""
            ' The header must list the same fields, in the same order, as the row builder below:
            ' 376 fields in all. These are the 3 key fields, then J0151, then 90 + 8 for table 1,
            ' 90 + 8 for table 2, 81 + 7 for table 3, and 81 + 7 for table 4. Every header field
            ' is quoted; data fields are quoted only where noted below.
            WW_LINEcsv += """年度"""
            ' Pairs with the second data field, the HCD value passed through Val and the 000
            ' format, which is written without quotes.
            WW_LINEcsv += ",""保険者番号"""
            ' Pairs with the third data field. Each row calls Refer twice with the same table,
            ' column and filter: once to test for an empty result and once to produce the quoted
            ' text. 保険者マスタ is therefore consulted two times for every line.
            WW_LINEcsv += ",""保険者名"""
            ' J0151 is looked up in JISY08F42 for each row; it is not a column of the four joined
            ' tables.
            WW_LINEcsv += ",""J0151"""
            ' J1010 to J1099 run without a gap: 90 headers that pair in order with the 90 tb1
            ' fields of the row builder. For example, J1010 receives tb1_J101001, the quoted text
            ' field, and J1017 receives tb1_J101701, the truncated decimal.
            WW_LINEcsv += ",""J1010"""
            WW_LINEcsv += ",""J1011"""
            WW_LINEcsv += ",""J1012"""
            WW_LINEcsv += ",""J1013"""
            WW_LINEcsv += ",""J1014"""
            WW_LINEcsv += ",""J1015"""
            WW_LINEcsv += ",""J1016"""
            WW_LINEcsv += ",""J1017"""
            WW_LINEcsv += ",""J1018"""
            WW_LINEcsv += ",""J1019"""
            WW_LINEcsv += ",""J1020"""
            WW_LINEcsv += ",""J1021"""
            WW_LINEcsv += ",""J1022"""
            WW_LINEcsv += ",""J1023"""
            WW_LINEcsv += ",""J1024"""
            WW_LINEcsv += ",""J1025"""
            WW_LINEcsv += ",""J1026"""
            WW_LINEcsv += ",""J1027"""
            WW_LINEcsv += ",""J1028"""
            WW_LINEcsv += ",""J1029"""
            WW_LINEcsv += ",""J1030"""
            WW_LINEcsv += ",""J1031"""
            WW_LINEcsv += ",""J1032"""
            WW_LINEcsv += ",""J1033"""
            WW_LINEcsv += ",""J1034"""
            WW_LINEcsv += ",""J1035"""
            WW_LINEcsv += ",""J1036"""
            WW_LINEcsv += ",""J1037"""
            WW_LINEcsv += ",""J1038"""
            WW_LINEcsv += ",""J1039"""
            WW_LINEcsv += ",""J1040"""
            WW_LINEcsv += ",""J1041"""
            WW_LINEcsv += ",""J1042"""
            WW_LINEcsv += ",""J1043"""
            WW_LINEcsv += ",""J1044"""
            WW_LINEcsv += ",""J1045"""
            WW_LINEcsv += ",""J1046"""
            WW_LINEcsv += ",""J1047"""
            WW_LINEcsv += ",""J1048"""
            WW_LINEcsv += ",""J1049"""
            WW_LINEcsv += ",""J1050"""
            WW_LINEcsv += ",""J1051"""
            WW_LINEcsv += ",""J1052"""
            WW_LINEcsv += ",""J1053"""
            WW_LINEcsv += ",""J1054"""
            WW_LINEcsv += ",""J1055"""
            WW_LINEcsv += ",""J1056"""
            WW_LINEcsv += ",""J1057"""
            WW_LINEcsv += ",""J1058"""
            WW_LINEcsv += ",""J1059"""
            WW_LINEcsv += ",""J1060"""
            WW_LINEcsv += ",""J1061"""
            WW_LINEcsv += ",""J1062"""
            WW_LINEcsv += ",""J1063"""
            WW_LINEcsv += ",""J1064"""
            WW_LINEcsv += ",""J1065"""
            WW_LINEcsv += ",""J1066"""
            WW_LINEcsv += ",""J1067"""
            WW_LINEcsv += ",""J1068"""
            WW_LINEcsv += ",""J1069"""
            WW_LINEcsv += ",""J1070"""
            WW_LINEcsv += ",""J1071"""
            WW_LINEcsv += ",""J1072"""
            WW_LINEcsv += ",""J1073"""
            WW_LINEcsv += ",""J1074"""
            WW_LINEcsv += ",""J1075"""
            WW_LINEcsv += ",""J1076"""
            WW_LINEcsv += ",""J1077"""
            WW_LINEcsv += ",""J1078"""
            WW_LINEcsv += ",""J1079"""
            WW_LINEcsv += ",""J1080"""
            WW_LINEcsv += ",""J1081"""
            WW_LINEcsv += ",""J1082"""
            WW_LINEcsv += ",""J1083"""
            WW_LINEcsv += ",""J1084"""
            WW_LINEcsv += ",""J1085"""
            WW_LINEcsv += ",""J1086"""
            WW_LINEcsv += ",""J1087"""
            WW_LINEcsv += ",""J1088"""
            WW_LINEcsv += ",""J1089"""
            WW_LINEcsv += ",""J1090"""
            WW_LINEcsv += ",""J1091"""
            WW_LINEcsv += ",""J1092"""
            WW_LINEcsv += ",""J1093"""
            WW_LINEcsv += ",""J1094"""
            WW_LINEcsv += ",""J1095"""
            WW_LINEcsv += ",""J1096"""
            WW_LINEcsv += ",""J1097"""
            WW_LINEcsv += ",""J1098"""
            ' J1099 closes the table 1 block. It pairs with tb1_J101909, the last field read from
            ' the reader before the J1501 lookups begin.
            WW_LINEcsv += ",""J1099"""
            ' J1501 to J1509 are JISY08F42 lookups. There is no J1507 field.
            WW_LINEcsv += ",""J1501"""
            WW_LINEcsv += ",""J1502"""
            WW_LINEcsv += ",""J1503"""
            WW_LINEcsv += ",""J1504"""
            WW_LINEcsv += ",""J1505"""
            WW_LINEcsv += ",""J1506"""
            ' After J1506 the list goes straight to J1508, and the row builder makes its Refer2
            ' calls in exactly this order. A field inserted here must be inserted there at the
            ' same place, or every later column shifts by one against its header.
            WW_LINEcsv += ",""J1508"""
            WW_LINEcsv += ",""J1509"""
            ' Table 2 headers again run from J2010 to J2099 without a gap, pairing with
            ' tb2_J201001 through tb2_J201909 in the row builder.
            WW_LINEcsv += ",""J2010"""
            WW_LINEcsv += ",""J2011"""
            WW_LINEcsv += ",""J2012"""
            WW_LINEcsv += ",""J2013"""
            WW_LINEcsv += ",""J2014"""
            WW_LINEcsv += ",""J2015"""
            WW_LINEcsv += ",""J2016"""
            WW_LINEcsv += ",""J2017"""
            WW_LINEcsv += ",""J2018"""
            WW_LINEcsv += ",""J2019"""
            WW_LINEcsv += ",""J2020"""
            WW_LINEcsv += ",""J2021"""
            WW_LINEcsv += ",""J2022"""
            WW_LINEcsv += ",""J2023"""
            WW_LINEcsv += ",""J2024"""
            WW_LINEcsv += ",""J2025"""
            WW_LINEcsv += ",""J2026"""
            WW_LINEcsv += ",""J2027"""
            WW_LINEcsv += ",""J2028"""
            WW_LINEcsv += ",""J2029"""
            WW_LINEcsv += ",""J2030"""
            WW_LINEcsv += ",""J2031"""
            WW_LINEcsv += ",""J2032"""
            WW_LINEcsv += ",""J2033"""
            WW_LINEcsv += ",""J2034"""
            WW_LINEcsv += ",""J2035"""
            WW_LINEcsv += ",""J2036"""
            WW_LINEcsv += ",""J2037"""
            WW_LINEcsv += ",""J2038"""
            WW_LINEcsv += ",""J2039"""
            WW_LINEcsv += ",""J2040"""
            WW_LINEcsv += ",""J2041"""
            WW_LINEcsv += ",""J2042"""
            WW_LINEcsv += ",""J2043"""
            WW_LINEcsv += ",""J2044"""
            WW_LINEcsv += ",""J2045"""
            WW_LINEcsv += ",""J2046"""
            WW_LINEcsv += ",""J2047"""
            WW_LINEcsv += ",""J2048"""
            WW_LINEcsv += ",""J2049"""
            WW_LINEcsv += ",""J2050"""
            WW_LINEcsv += ",""J2051"""
            WW_LINEcsv += ",""J2052"""
            WW_LINEcsv += ",""J2053"""
            WW_LINEcsv += ",""J2054"""
            WW_LINEcsv += ",""J2055"""
            WW_LINEcsv += ",""J2056"""
            WW_LINEcsv += ",""J2057"""
            WW_LINEcsv += ",""J2058"""
            WW_LINEcsv += ",""J2059"""
            WW_LINEcsv += ",""J2060"""
            WW_LINEcsv += ",""J2061"""
            WW_LINEcsv += ",""J2062"""
            WW_LINEcsv += ",""J2063"""
            WW_LINEcsv += ",""J2064"""
            WW_LINEcsv += ",""J2065"""
            WW_LINEcsv += ",""J2066"""
            WW_LINEcsv += ",""J2067"""
            WW_LINEcsv += ",""J2068"""
            WW_LINEcsv += ",""J2069"""
            WW_LINEcsv += ",""J2070"""
            WW_LINEcsv += ",""J2071"""
            WW_LINEcsv += ",""J2072"""
            WW_LINEcsv += ",""J2073"""
            WW_LINEcsv += ",""J2074"""
            WW_LINEcsv += ",""J2075"""
            WW_LINEcsv += ",""J2076"""
            WW_LINEcsv += ",""J2077"""
            WW_LINEcsv += ",""J2078"""
            WW_LINEcsv += ",""J2079"""
            WW_LINEcsv += ",""J2080"""
            WW_LINEcsv += ",""J2081"""
            WW_LINEcsv += ",""J2082"""
            WW_LINEcsv += ",""J2083"""
            WW_LINEcsv += ",""J2084"""
            WW_LINEcsv += ",""J2085"""
            WW_LINEcsv += ",""J2086"""
            WW_LINEcsv += ",""J2087"""
            WW_LINEcsv += ",""J2088"""
            WW_LINEcsv += ",""J2089"""
            WW_LINEcsv += ",""J2090"""
            WW_LINEcsv += ",""J2091"""
            WW_LINEcsv += ",""J2092"""
            WW_LINEcsv += ",""J2093"""
            WW_LINEcsv += ",""J2094"""
            WW_LINEcsv += ",""J2095"""
            WW_LINEcsv += ",""J2096"""
            WW_LINEcsv += ",""J2097"""
            WW_LINEcsv += ",""J2098"""
            ' J2099 pairs with tb2_J201909, the last reader field of table 2, and closes the
            ' 90-field block that began at J2010.
            WW_LINEcsv += ",""J2099"""
            ' Same lookup block for table 2. There is no J2507 field.
            WW_LINEcsv += ",""J2501"""
            WW_LINEcsv += ",""J2502"""
            WW_LINEcsv += ",""J2503"""
            WW_LINEcsv += ",""J2504"""
            WW_LINEcsv += ",""J2505"""
            WW_LINEcsv += ",""J2506"""
            WW_LINEcsv += ",""J2508"""
            WW_LINEcsv += ",""J2509"""
            ' J3016, J3026 and so on up to J3096 are absent, mirroring the table 3 select list.
            WW_LINEcsv += ",""J3010"""
            WW_LINEcsv += ",""J3011"""
            WW_LINEcsv += ",""J3012"""
            WW_LINEcsv += ",""J3013"""
            WW_LINEcsv += ",""J3014"""
            WW_LINEcsv += ",""J3015"""
            WW_LINEcsv += ",""J3017"""
            WW_LINEcsv += ",""J3018"""
            WW_LINEcsv += ",""J3019"""
            WW_LINEcsv += ",""J3020"""
            WW_LINEcsv += ",""J3021"""
            WW_LINEcsv += ",""J3022"""
            WW_LINEcsv += ",""J3023"""
            WW_LINEcsv += ",""J3024"""
            WW_LINEcsv += ",""J3025"""
            WW_LINEcsv += ",""J3027"""
            WW_LINEcsv += ",""J3028"""
            WW_LINEcsv += ",""J3029"""
            WW_LINEcsv += ",""J3030"""
            WW_LINEcsv += ",""J3031"""
            WW_LINEcsv += ",""J3032"""
            WW_LINEcsv += ",""J3033"""
            WW_LINEcsv += ",""J3034"""
            WW_LINEcsv += ",""J3035"""
            WW_LINEcsv += ",""J3037"""
            WW_LINEcsv += ",""J3038"""
            WW_LINEcsv += ",""J3039"""
            WW_LINEcsv += ",""J3040"""
            WW_LINEcsv += ",""J3041"""
            WW_LINEcsv += ",""J3042"""
            WW_LINEcsv += ",""J3043"""
            WW_LINEcsv += ",""J3044"""
            WW_LINEcsv += ",""J3045"""
            WW_LINEcsv += ",""J3047"""
            WW_LINEcsv += ",""J3048"""
            WW_LINEcsv += ",""J3049"""
            WW_LINEcsv += ",""J3050"""
            WW_LINEcsv += ",""J3051"""
            WW_LINEcsv += ",""J3052"""
            WW_LINEcsv += ",""J3053"""
            WW_LINEcsv += ",""J3054"""
            WW_LINEcsv += ",""J3055"""
            WW_LINEcsv += ",""J3057"""
            WW_LINEcsv += ",""J3058"""
            WW_LINEcsv += ",""J3059"""
            WW_LINEcsv += ",""J3060"""
            WW_LINEcsv += ",""J3061"""
            WW_LINEcsv += ",""J3062"""
            WW_LINEcsv += ",""J3063"""
            WW_LINEcsv += ",""J3064"""
            WW_LINEcsv += ",""J3065"""
            WW_LINEcsv += ",""J3067"""
            WW_LINEcsv += ",""J3068"""
            WW_LINEcsv += ",""J3069"""
            WW_LINEcsv += ",""J3070"""
            WW_LINEcsv += ",""J3071"""
            WW_LINEcsv += ",""J3072"""
            WW_LINEcsv += ",""J3073"""
            WW_LINEcsv += ",""J3074"""
            WW_LINEcsv += ",""J3075"""
            WW_LINEcsv += ",""J3077"""
            WW_LINEcsv += ",""J3078"""
            WW_LINEcsv += ",""J3079"""
            WW_LINEcsv += ",""J3080"""
            WW_LINEcsv += ",""J3081"""
            WW_LINEcsv += ",""J3082"""
            WW_LINEcsv += ",""J3083"""
            WW_LINEcsv += ",""J3084"""
            WW_LINEcsv += ",""J3085"""
            WW_LINEcsv += ",""J3087"""
            WW_LINEcsv += ",""J3088"""
            WW_LINEcsv += ",""J3089"""
            WW_LINEcsv += ",""J3090"""
            WW_LINEcsv += ",""J3091"""
            WW_LINEcsv += ",""J3092"""
            WW_LINEcsv += ",""J3093"""
            WW_LINEcsv += ",""J3094"""
            WW_LINEcsv += ",""J3095"""
            WW_LINEcsv += ",""J3097"""
            WW_LINEcsv += ",""J3098"""
            ' J3099 pairs with tb3_J301909. Table 3 supplies 81 headers from J3010 to J3099: nine
            ' groups of nine.
            WW_LINEcsv += ",""J3099"""
            ' J3506 and J3507 are both absent here, unlike the table 1 and table 2 blocks, which
            ' keep position 6.
            WW_LINEcsv += ",""J3501"""
            WW_LINEcsv += ",""J3502"""
            WW_LINEcsv += ",""J3503"""
            WW_LINEcsv += ",""J3504"""
            WW_LINEcsv += ",""J3505"""
            ' J3508 follows J3505 directly, so table 3 contributes seven lookup fields rather than
            ' the eight of tables 1 and 2.
            WW_LINEcsv += ",""J3508"""
            WW_LINEcsv += ",""J3509"""
            ' Table 4 headers skip position 6 in each group, like table 3.
            WW_LINEcsv += ",""J4010"""
            WW_LINEcsv += ",""J4011"""
            WW_LINEcsv += ",""J4012"""
            WW_LINEcsv += ",""J4013"""
            WW_LINEcsv += ",""J4014"""
            WW_LINEcsv += ",""J4015"""
            WW_LINEcsv += ",""J4017"""
            WW_LINEcsv += ",""J4018"""
            WW_LINEcsv += ",""J4019"""
            WW_LINEcsv += ",""J4020"""
            WW_LINEcsv += ",""J4021"""
            WW_LINEcsv += ",""J4022"""
            WW_LINEcsv += ",""J4023"""
            WW_LINEcsv += ",""J4024"""
            WW_LINEcsv += ",""J4025"""
            WW_LINEcsv += ",""J4027"""
            WW_LINEcsv += ",""J4028"""
            WW_LINEcsv += ",""J4029"""
            WW_LINEcsv += ",""J4030"""
            WW_LINEcsv += ",""J4031"""
            WW_LINEcsv += ",""J4032"""
            WW_LINEcsv += ",""J4033"""
            WW_LINEcsv += ",""J4034"""
            WW_LINEcsv += ",""J4035"""
            WW_LINEcsv += ",""J4037"""
            WW_LINEcsv += ",""J4038"""
            WW_LINEcsv += ",""J4039"""
            WW_LINEcsv += ",""J4040"""
            WW_LINEcsv += ",""J4041"""
            WW_LINEcsv += ",""J4042"""
            WW_LINEcsv += ",""J4043"""
            WW_LINEcsv += ",""J4044"""
            WW_LINEcsv += ",""J4045"""
            WW_LINEcsv += ",""J4047"""
            WW_LINEcsv += ",""J4048"""
            WW_LINEcsv += ",""J4049"""
            WW_LINEcsv += ",""J4050"""
            WW_LINEcsv += ",""J4051"""
            WW_LINEcsv += ",""J4052"""
            WW_LINEcsv += ",""J4053"""
            WW_LINEcsv += ",""J4054"""
            WW_LINEcsv += ",""J4055"""
            WW_LINEcsv += ",""J4057"""
            WW_LINEcsv += ",""J4058"""
            WW_LINEcsv += ",""J4059"""
            WW_LINEcsv += ",""J4060"""
            WW_LINEcsv += ",""J4061"""
            WW_LINEcsv += ",""J4062"""
            WW_LINEcsv += ",""J4063"""
            WW_LINEcsv += ",""J4064"""
            WW_LINEcsv += ",""J4065"""
            WW_LINEcsv += ",""J4067"""
            WW_LINEcsv += ",""J4068"""
            WW_LINEcsv += ",""J4069"""
            WW_LINEcsv += ",""J4070"""
            WW_LINEcsv += ",""J4071"""
            WW_LINEcsv += ",""J4072"""
            WW_LINEcsv += ",""J4073"""
            WW_LINEcsv += ",""J4074"""
            WW_LINEcsv += ",""J4075"""
            WW_LINEcsv += ",""J4077"""
            WW_LINEcsv += ",""J4078"""
            WW_LINEcsv += ",""J4079"""
            WW_LINEcsv += ",""J4080"""
            WW_LINEcsv += ",""J4081"""
            WW_LINEcsv += ",""J4082"""
            WW_LINEcsv += ",""J4083"""
            WW_LINEcsv += ",""J4084"""
            WW_LINEcsv += ",""J4085"""
            WW_LINEcsv += ",""J4087"""
            WW_LINEcsv += ",""J4088"""
            WW_LINEcsv += ",""J4089"""
            WW_LINEcsv += ",""J4090"""
            WW_LINEcsv += ",""J4091"""
            WW_LINEcsv += ",""J4092"""
            WW_LINEcsv += ",""J4093"""
            WW_LINEcsv += ",""J4094"""
            WW_LINEcsv += ",""J4095"""
            WW_LINEcsv += ",""J4097"""
            WW_LINEcsv += ",""J4098"""
            ' J4099 pairs with tb4_J401909, the last field of each line that is read from the
            ' reader rather than looked up.
            WW_LINEcsv += ",""J4099"""
            ' J4506 and J4507 are absent, matching the row builder.
            WW_LINEcsv += ",""J4501"""
            WW_LINEcsv += ",""J4502"""
            WW_LINEcsv += ",""J4503"""
            WW_LINEcsv += ",""J4504"""
            WW_LINEcsv += ",""J4505"""
            WW_LINEcsv += ",""J4508"""
            ' J4509 is the last header, field number 376 of the line; no comma follows it.
            WW_LINEcsv += ",""J4509"""
            ' The header is written before the query runs. An empty result therefore leaves a
            ' header-only file until the Finally block deletes it.
            objCsvWriter.WriteLine(WW_LINEcsv)

            ' If the query fails, the Catch wraps the error. Because no data row has been counted
            ' at that point, the header-only file is then deleted.
            myReader = DBJ.ExecuteSql2(SQLcmd, -1)
            ' When HasRows is False the count stays 0, yet the method still reaches its final
            ' True. The return value alone therefore does not tell an empty export from a full
            ' one; only the absent file or an unchanged JISCNT shows the difference.
            If myReader.HasRows Then
                ' Read runs before each line is built, and the loop ends when it returns False.
                ' HasRows only skips the loop when there are no rows; it does not change the
                ' output.
                Do Until myReader.Read = False
                    ' Reset for every row. The same variable held the header, so without this
                    ' reset the header text would be prefixed to the first data line.
                    WW_LINEcsv = ""
                    '　ヘッダー項目
                    WW_LINEcsv += """" & GetWareki2(myReader("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val takes the leading numeric part of HCD, and ToString("000") pads the
                    ' result to at least three digits. For example, "7" gives "007", "12A" gives
                    ' "012", and a non-numeric value gives "000". Longer numbers are not cut, so
                    ' 1234 stays "1234".
                    WW_LINEcsv += "," & Val(myReader("tb1_HCD")).ToString("000")
                    ' The insurer name is looked up in 保険者マスタ by TCD and HCD. A non-empty name is
                    ' quoted; an empty result leaves the field empty and unquoted. TCD and HCD are
                    ' spliced into the filter without quotes, whereas the JISY08F42 filters below
                    ' quote NENDO.
                    WW_LINEcsv += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")), """", """""") & """", "")
                    '　基金票関連項目
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(Refer2("JISY08F42", "J0151", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))) * 100000000) / 100000000).ToString("0.00000000")
                    ' Position 0 of each group is a text column. NULL and empty both become an
                    ' empty, unquoted field; anything else is wrapped in double quotes. The NULL
                    ' test has to run first, because comparing DBNull with "" throws.
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb1_J101001")) = True, "", If(myReader("tb1_J101001") <> "", """" & Replace(myReader("tb1_J101001"), """", """""") & """", ""))
                    ' Positions 1 to 6, 8 and 9 are appended unquoted, in the form the reader
                    ' returns them, with no formatting applied.
                    WW_LINEcsv += "," & myReader("tb1_J101101")
                    ' The & operator turns each reader value into text by Visual Basic's
                    ' conversion rules, which use the current culture for numbers. A decimal value
                    ' therefore prints with that culture's separator and without thousands
                    ' grouping.
                    WW_LINEcsv += "," & myReader("tb1_J101201")
                    WW_LINEcsv += "," & myReader("tb1_J101301")
                    WW_LINEcsv += "," & myReader("tb1_J101401")
                    WW_LINEcsv += "," & myReader("tb1_J101501")
                    ' tb1_J101601 is position 6, the last plain field before the truncated
                    ' decimal. In tables 3 and 4 the decimal follows position 5 instead.
                    WW_LINEcsv += "," & myReader("tb1_J101601")
                    ' Position 7 of each group is truncated toward zero to four decimals and
                    ' printed with exactly four. For example, 12.34567 gives "12.3456" and 3 gives
                    ' "3.0000". A NULL here cannot be converted for Decimal.Parse, so it throws
                    ' and stops the export.
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb1_J101701")) * 10000) / 10000).ToString("0.0000")
                    ' Positions 8 and 9 close group 1 and, like positions 1 to 6, are written as
                    ' read.
                    WW_LINEcsv += "," & myReader("tb1_J101801")
                    WW_LINEcsv += "," & myReader("tb1_J101901")
                    ' Group 2 starts here and repeats group 1's rules. In the text field, a double
                    ' quote inside the value is doubled before the value is wrapped, so ab"c
                    ' becomes "ab""c". A value made only of spaces is not equal to the empty
                    ' string, so it is written quoted.
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb1_J101002")) = True, "", If(myReader("tb1_J101002") <> "", """" & Replace(myReader("tb1_J101002"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb1_J101102")
                    WW_LINEcsv += "," & myReader("tb1_J101202")
                    WW_LINEcsv += "," & myReader("tb1_J101302")
                    WW_LINEcsv += "," & myReader("tb1_J101402")
                    WW_LINEcsv += "," & myReader("tb1_J101502")
                    WW_LINEcsv += "," & myReader("tb1_J101602")
                    ' Each truncated decimal uses the factor 10000 together with the pattern
                    ' 0.0000. Changing the number of decimals means changing both together; for
                    ' two places the factor becomes 100 and the pattern 0.00.
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb1_J101702")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb1_J101802")
                    WW_LINEcsv += "," & myReader("tb1_J101902")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb1_J101003")) = True, "", If(myReader("tb1_J101003") <> "", """" & Replace(myReader("tb1_J101003"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb1_J101103")
                    WW_LINEcsv += "," & myReader("tb1_J101203")
                    WW_LINEcsv += "," & myReader("tb1_J101303")
                    WW_LINEcsv += "," & myReader("tb1_J101403")
                    WW_LINEcsv += "," & myReader("tb1_J101503")
                    WW_LINEcsv += "," & myReader("tb1_J101603")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb1_J101703")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb1_J101803")
                    WW_LINEcsv += "," & myReader("tb1_J101903")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb1_J101004")) = True, "", If(myReader("tb1_J101004") <> "", """" & Replace(myReader("tb1_J101004"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb1_J101104")
                    WW_LINEcsv += "," & myReader("tb1_J101204")
                    WW_LINEcsv += "," & myReader("tb1_J101304")
                    WW_LINEcsv += "," & myReader("tb1_J101404")
                    WW_LINEcsv += "," & myReader("tb1_J101504")
                    WW_LINEcsv += "," & myReader("tb1_J101604")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb1_J101704")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb1_J101804")
                    WW_LINEcsv += "," & myReader("tb1_J101904")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb1_J101005")) = True, "", If(myReader("tb1_J101005") <> "", """" & Replace(myReader("tb1_J101005"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb1_J101105")
                    WW_LINEcsv += "," & myReader("tb1_J101205")
                    WW_LINEcsv += "," & myReader("tb1_J101305")
                    WW_LINEcsv += "," & myReader("tb1_J101405")
                    WW_LINEcsv += "," & myReader("tb1_J101505")
                    WW_LINEcsv += "," & myReader("tb1_J101605")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb1_J101705")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb1_J101805")
                    WW_LINEcsv += "," & myReader("tb1_J101905")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb1_J101006")) = True, "", If(myReader("tb1_J101006") <> "", """" & Replace(myReader("tb1_J101006"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb1_J101106")
                    WW_LINEcsv += "," & myReader("tb1_J101206")
                    WW_LINEcsv += "," & myReader("tb1_J101306")
                    WW_LINEcsv += "," & myReader("tb1_J101406")
                    WW_LINEcsv += "," & myReader("tb1_J101506")
                    WW_LINEcsv += "," & myReader("tb1_J101606")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb1_J101706")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb1_J101806")
                    WW_LINEcsv += "," & myReader("tb1_J101906")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb1_J101007")) = True, "", If(myReader("tb1_J101007") <> "", """" & Replace(myReader("tb1_J101007"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb1_J101107")
                    WW_LINEcsv += "," & myReader("tb1_J101207")
                    WW_LINEcsv += "," & myReader("tb1_J101307")
                    WW_LINEcsv += "," & myReader("tb1_J101407")
                    WW_LINEcsv += "," & myReader("tb1_J101507")
                    WW_LINEcsv += "," & myReader("tb1_J101607")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb1_J101707")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb1_J101807")
                    WW_LINEcsv += "," & myReader("tb1_J101907")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb1_J101008")) = True, "", If(myReader("tb1_J101008") <> "", """" & Replace(myReader("tb1_J101008"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb1_J101108")
                    WW_LINEcsv += "," & myReader("tb1_J101208")
                    WW_LINEcsv += "," & myReader("tb1_J101308")
                    WW_LINEcsv += "," & myReader("tb1_J101408")
                    WW_LINEcsv += "," & myReader("tb1_J101508")
                    WW_LINEcsv += "," & myReader("tb1_J101608")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb1_J101708")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb1_J101808")
                    WW_LINEcsv += "," & myReader("tb1_J101908")
                    ' Group 9 is the last group of table 1. After tb1_J101909 the line holds 94
                    ' fields: the 3 key fields, J0151 and 90 table values.
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb1_J101009")) = True, "", If(myReader("tb1_J101009") <> "", """" & Replace(myReader("tb1_J101009"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb1_J101109")
                    WW_LINEcsv += "," & myReader("tb1_J101209")
                    WW_LINEcsv += "," & myReader("tb1_J101309")
                    WW_LINEcsv += "," & myReader("tb1_J101409")
                    WW_LINEcsv += "," & myReader("tb1_J101509")
                    WW_LINEcsv += "," & myReader("tb1_J101609")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb1_J101709")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb1_J101809")
                    WW_LINEcsv += "," & myReader("tb1_J101909")
                    '差引過不足
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J1501", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J1502", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J1503", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J1504", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J1505", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J1506", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J1508", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    ' With J1509 the line holds 102 fields: the 94 so far plus the eight table 1
                    ' lookups.
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J1509", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    ' Table 2 follows table 1's pattern for each group: position 0 is quoted text,
                    ' position 7 is truncated to four decimals, and the rest are written as read.
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb2_J201001")) = True, "", If(myReader("tb2_J201001") <> "", """" & Replace(myReader("tb2_J201001"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb2_J201101")
                    WW_LINEcsv += "," & myReader("tb2_J201201")
                    WW_LINEcsv += "," & myReader("tb2_J201301")
                    WW_LINEcsv += "," & myReader("tb2_J201401")
                    WW_LINEcsv += "," & myReader("tb2_J201501")
                    WW_LINEcsv += "," & myReader("tb2_J201601")
                    ' Table 2 position 7 values go through the same Decimal.Parse, Fix and
                    ' four-decimal format as table 1, so a NULL or non-numeric value here stops
                    ' the export in the same way.
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb2_J201701")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb2_J201801")
                    WW_LINEcsv += "," & myReader("tb2_J201901")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb2_J201002")) = True, "", If(myReader("tb2_J201002") <> "", """" & Replace(myReader("tb2_J201002"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb2_J201102")
                    WW_LINEcsv += "," & myReader("tb2_J201202")
                    WW_LINEcsv += "," & myReader("tb2_J201302")
                    WW_LINEcsv += "," & myReader("tb2_J201402")
                    WW_LINEcsv += "," & myReader("tb2_J201502")
                    WW_LINEcsv += "," & myReader("tb2_J201602")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb2_J201702")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb2_J201802")
                    WW_LINEcsv += "," & myReader("tb2_J201902")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb2_J201003")) = True, "", If(myReader("tb2_J201003") <> "", """" & Replace(myReader("tb2_J201003"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb2_J201103")
                    WW_LINEcsv += "," & myReader("tb2_J201203")
                    WW_LINEcsv += "," & myReader("tb2_J201303")
                    WW_LINEcsv += "," & myReader("tb2_J201403")
                    WW_LINEcsv += "," & myReader("tb2_J201503")
                    WW_LINEcsv += "," & myReader("tb2_J201603")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb2_J201703")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb2_J201803")
                    WW_LINEcsv += "," & myReader("tb2_J201903")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb2_J201004")) = True, "", If(myReader("tb2_J201004") <> "", """" & Replace(myReader("tb2_J201004"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb2_J201104")
                    WW_LINEcsv += "," & myReader("tb2_J201204")
                    WW_LINEcsv += "," & myReader("tb2_J201304")
                    WW_LINEcsv += "," & myReader("tb2_J201404")
                    WW_LINEcsv += "," & myReader("tb2_J201504")
                    WW_LINEcsv += "," & myReader("tb2_J201604")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb2_J201704")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb2_J201804")
                    WW_LINEcsv += "," & myReader("tb2_J201904")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb2_J201005")) = True, "", If(myReader("tb2_J201005") <> "", """" & Replace(myReader("tb2_J201005"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb2_J201105")
                    WW_LINEcsv += "," & myReader("tb2_J201205")
                    WW_LINEcsv += "," & myReader("tb2_J201305")
                    WW_LINEcsv += "," & myReader("tb2_J201405")
                    WW_LINEcsv += "," & myReader("tb2_J201505")
                    WW_LINEcsv += "," & myReader("tb2_J201605")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb2_J201705")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb2_J201805")
                    WW_LINEcsv += "," & myReader("tb2_J201905")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb2_J201006")) = True, "", If(myReader("tb2_J201006") <> "", """" & Replace(myReader("tb2_J201006"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb2_J201106")
                    WW_LINEcsv += "," & myReader("tb2_J201206")
                    WW_LINEcsv += "," & myReader("tb2_J201306")
                    WW_LINEcsv += "," & myReader("tb2_J201406")
                    WW_LINEcsv += "," & myReader("tb2_J201506")
                    WW_LINEcsv += "," & myReader("tb2_J201606")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb2_J201706")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb2_J201806")
                    WW_LINEcsv += "," & myReader("tb2_J201906")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb2_J201007")) = True, "", If(myReader("tb2_J201007") <> "", """" & Replace(myReader("tb2_J201007"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb2_J201107")
                    WW_LINEcsv += "," & myReader("tb2_J201207")
                    WW_LINEcsv += "," & myReader("tb2_J201307")
                    WW_LINEcsv += "," & myReader("tb2_J201407")
                    WW_LINEcsv += "," & myReader("tb2_J201507")
                    WW_LINEcsv += "," & myReader("tb2_J201607")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb2_J201707")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb2_J201807")
                    WW_LINEcsv += "," & myReader("tb2_J201907")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb2_J201008")) = True, "", If(myReader("tb2_J201008") <> "", """" & Replace(myReader("tb2_J201008"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb2_J201108")
                    WW_LINEcsv += "," & myReader("tb2_J201208")
                    WW_LINEcsv += "," & myReader("tb2_J201308")
                    WW_LINEcsv += "," & myReader("tb2_J201408")
                    WW_LINEcsv += "," & myReader("tb2_J201508")
                    WW_LINEcsv += "," & myReader("tb2_J201608")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb2_J201708")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb2_J201808")
                    WW_LINEcsv += "," & myReader("tb2_J201908")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb2_J201009")) = True, "", If(myReader("tb2_J201009") <> "", """" & Replace(myReader("tb2_J201009"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb2_J201109")
                    WW_LINEcsv += "," & myReader("tb2_J201209")
                    WW_LINEcsv += "," & myReader("tb2_J201309")
                    WW_LINEcsv += "," & myReader("tb2_J201409")
                    WW_LINEcsv += "," & myReader("tb2_J201509")
                    WW_LINEcsv += "," & myReader("tb2_J201609")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb2_J201709")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb2_J201809")
                    ' After tb2_J201909 the line holds 192 fields: the 102 before it plus 90.
                    WW_LINEcsv += "," & myReader("tb2_J201909")
                    ' Same eight lookups as the table 1 block, with J2507 absent.
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J2501", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J2502", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J2503", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J2504", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J2505", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J2506", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J2508", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    ' With J2509 the line reaches 200 fields, ending the table 2 part.
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J2509", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    ' Table 3 groups have nine fields and no position 6. The truncated decimal is
                    ' still position 7, which makes it the seventh field written in each group.
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb3_J301001")) = True, "", If(myReader("tb3_J301001") <> "", """" & Replace(myReader("tb3_J301001"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb3_J301101")
                    WW_LINEcsv += "," & myReader("tb3_J301201")
                    WW_LINEcsv += "," & myReader("tb3_J301301")
                    WW_LINEcsv += "," & myReader("tb3_J301401")
                    WW_LINEcsv += "," & myReader("tb3_J301501")
                    ' Here the truncated decimal directly follows tb3_J301501, position 5, because
                    ' table 3 has no position 6. The field order in each group is therefore 0, 1,
                    ' 2, 3, 4, 5, 7, 8, 9.
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb3_J301701")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb3_J301801")
                    WW_LINEcsv += "," & myReader("tb3_J301901")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb3_J301002")) = True, "", If(myReader("tb3_J301002") <> "", """" & Replace(myReader("tb3_J301002"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb3_J301102")
                    WW_LINEcsv += "," & myReader("tb3_J301202")
                    WW_LINEcsv += "," & myReader("tb3_J301302")
                    WW_LINEcsv += "," & myReader("tb3_J301402")
                    WW_LINEcsv += "," & myReader("tb3_J301502")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb3_J301702")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb3_J301802")
                    WW_LINEcsv += "," & myReader("tb3_J301902")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb3_J301003")) = True, "", If(myReader("tb3_J301003") <> "", """" & Replace(myReader("tb3_J301003"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb3_J301103")
                    WW_LINEcsv += "," & myReader("tb3_J301203")
                    WW_LINEcsv += "," & myReader("tb3_J301303")
                    WW_LINEcsv += "," & myReader("tb3_J301403")
                    WW_LINEcsv += "," & myReader("tb3_J301503")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb3_J301703")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb3_J301803")
                    WW_LINEcsv += "," & myReader("tb3_J301903")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb3_J301004")) = True, "", If(myReader("tb3_J301004") <> "", """" & Replace(myReader("tb3_J301004"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb3_J301104")
                    WW_LINEcsv += "," & myReader("tb3_J301204")
                    WW_LINEcsv += "," & myReader("tb3_J301304")
                    WW_LINEcsv += "," & myReader("tb3_J301404")
                    WW_LINEcsv += "," & myReader("tb3_J301504")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb3_J301704")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb3_J301804")
                    WW_LINEcsv += "," & myReader("tb3_J301904")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb3_J301005")) = True, "", If(myReader("tb3_J301005") <> "", """" & Replace(myReader("tb3_J301005"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb3_J301105")
                    WW_LINEcsv += "," & myReader("tb3_J301205")
                    WW_LINEcsv += "," & myReader("tb3_J301305")
                    WW_LINEcsv += "," & myReader("tb3_J301405")
                    WW_LINEcsv += "," & myReader("tb3_J301505")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb3_J301705")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb3_J301805")
                    WW_LINEcsv += "," & myReader("tb3_J301905")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb3_J301006")) = True, "", If(myReader("tb3_J301006") <> "", """" & Replace(myReader("tb3_J301006"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb3_J301106")
                    WW_LINEcsv += "," & myReader("tb3_J301206")
                    WW_LINEcsv += "," & myReader("tb3_J301306")
                    WW_LINEcsv += "," & myReader("tb3_J301406")
                    WW_LINEcsv += "," & myReader("tb3_J301506")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb3_J301706")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb3_J301806")
                    WW_LINEcsv += "," & myReader("tb3_J301906")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb3_J301007")) = True, "", If(myReader("tb3_J301007") <> "", """" & Replace(myReader("tb3_J301007"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb3_J301107")
                    WW_LINEcsv += "," & myReader("tb3_J301207")
                    WW_LINEcsv += "," & myReader("tb3_J301307")
                    WW_LINEcsv += "," & myReader("tb3_J301407")
                    WW_LINEcsv += "," & myReader("tb3_J301507")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb3_J301707")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb3_J301807")
                    WW_LINEcsv += "," & myReader("tb3_J301907")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb3_J301008")) = True, "", If(myReader("tb3_J301008") <> "", """" & Replace(myReader("tb3_J301008"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb3_J301108")
                    WW_LINEcsv += "," & myReader("tb3_J301208")
                    WW_LINEcsv += "," & myReader("tb3_J301308")
                    WW_LINEcsv += "," & myReader("tb3_J301408")
                    WW_LINEcsv += "," & myReader("tb3_J301508")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb3_J301708")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb3_J301808")
                    WW_LINEcsv += "," & myReader("tb3_J301908")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb3_J301009")) = True, "", If(myReader("tb3_J301009") <> "", """" & Replace(myReader("tb3_J301009"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb3_J301109")
                    WW_LINEcsv += "," & myReader("tb3_J301209")
                    WW_LINEcsv += "," & myReader("tb3_J301309")
                    WW_LINEcsv += "," & myReader("tb3_J301409")
                    WW_LINEcsv += "," & myReader("tb3_J301509")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb3_J301709")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb3_J301809")
                    ' After tb3_J301909 the line holds 281 fields: the 200 before it plus 81.
                    WW_LINEcsv += "," & myReader("tb3_J301909")
                    '差引残高
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J3501", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J3502", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J3503", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J3504", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J3505", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J3508", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    ' With J3509 the line holds 288 fields, ending the table 3 part.
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J3509", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))

                    ' Table 4 has the same nine-field groups as table 3, with position 0 quoted
                    ' and position 7 truncated to four decimals.
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb4_J401001")) = True, "", If(myReader("tb4_J401001") <> "", """" & Replace(myReader("tb4_J401001"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb4_J401101")
                    WW_LINEcsv += "," & myReader("tb4_J401201")
                    WW_LINEcsv += "," & myReader("tb4_J401301")
                    WW_LINEcsv += "," & myReader("tb4_J401401")
                    WW_LINEcsv += "," & myReader("tb4_J401501")
                    ' Position 7 of table 4 follows position 5, as in table 3, and is truncated
                    ' and formatted in the same way.
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb4_J401701")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb4_J401801")
                    WW_LINEcsv += "," & myReader("tb4_J401901")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb4_J401002")) = True, "", If(myReader("tb4_J401002") <> "", """" & Replace(myReader("tb4_J401002"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb4_J401102")
                    WW_LINEcsv += "," & myReader("tb4_J401202")
                    WW_LINEcsv += "," & myReader("tb4_J401302")
                    WW_LINEcsv += "," & myReader("tb4_J401402")
                    WW_LINEcsv += "," & myReader("tb4_J401502")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb4_J401702")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb4_J401802")
                    WW_LINEcsv += "," & myReader("tb4_J401902")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb4_J401003")) = True, "", If(myReader("tb4_J401003") <> "", """" & Replace(myReader("tb4_J401003"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb4_J401103")
                    WW_LINEcsv += "," & myReader("tb4_J401203")
                    WW_LINEcsv += "," & myReader("tb4_J401303")
                    WW_LINEcsv += "," & myReader("tb4_J401403")
                    WW_LINEcsv += "," & myReader("tb4_J401503")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb4_J401703")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb4_J401803")
                    WW_LINEcsv += "," & myReader("tb4_J401903")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb4_J401004")) = True, "", If(myReader("tb4_J401004") <> "", """" & Replace(myReader("tb4_J401004"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb4_J401104")
                    WW_LINEcsv += "," & myReader("tb4_J401204")
                    WW_LINEcsv += "," & myReader("tb4_J401304")
                    WW_LINEcsv += "," & myReader("tb4_J401404")
                    WW_LINEcsv += "," & myReader("tb4_J401504")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb4_J401704")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb4_J401804")
                    WW_LINEcsv += "," & myReader("tb4_J401904")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb4_J401005")) = True, "", If(myReader("tb4_J401005") <> "", """" & Replace(myReader("tb4_J401005"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb4_J401105")
                    WW_LINEcsv += "," & myReader("tb4_J401205")
                    WW_LINEcsv += "," & myReader("tb4_J401305")
                    WW_LINEcsv += "," & myReader("tb4_J401405")
                    WW_LINEcsv += "," & myReader("tb4_J401505")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb4_J401705")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb4_J401805")
                    WW_LINEcsv += "," & myReader("tb4_J401905")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb4_J401006")) = True, "", If(myReader("tb4_J401006") <> "", """" & Replace(myReader("tb4_J401006"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb4_J401106")
                    WW_LINEcsv += "," & myReader("tb4_J401206")
                    WW_LINEcsv += "," & myReader("tb4_J401306")
                    WW_LINEcsv += "," & myReader("tb4_J401406")
                    WW_LINEcsv += "," & myReader("tb4_J401506")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb4_J401706")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb4_J401806")
                    WW_LINEcsv += "," & myReader("tb4_J401906")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb4_J401007")) = True, "", If(myReader("tb4_J401007") <> "", """" & Replace(myReader("tb4_J401007"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb4_J401107")
                    WW_LINEcsv += "," & myReader("tb4_J401207")
                    WW_LINEcsv += "," & myReader("tb4_J401307")
                    WW_LINEcsv += "," & myReader("tb4_J401407")
                    WW_LINEcsv += "," & myReader("tb4_J401507")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb4_J401707")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb4_J401807")
                    WW_LINEcsv += "," & myReader("tb4_J401907")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb4_J401008")) = True, "", If(myReader("tb4_J401008") <> "", """" & Replace(myReader("tb4_J401008"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb4_J401108")
                    WW_LINEcsv += "," & myReader("tb4_J401208")
                    WW_LINEcsv += "," & myReader("tb4_J401308")
                    WW_LINEcsv += "," & myReader("tb4_J401408")
                    WW_LINEcsv += "," & myReader("tb4_J401508")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb4_J401708")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb4_J401808")
                    WW_LINEcsv += "," & myReader("tb4_J401908")
                    WW_LINEcsv += "," & If(IsDBNull(myReader("tb4_J401009")) = True, "", If(myReader("tb4_J401009") <> "", """" & Replace(myReader("tb4_J401009"), """", """""") & """", ""))
                    WW_LINEcsv += "," & myReader("tb4_J401109")
                    WW_LINEcsv += "," & myReader("tb4_J401209")
                    WW_LINEcsv += "," & myReader("tb4_J401309")
                    WW_LINEcsv += "," & myReader("tb4_J401409")
                    WW_LINEcsv += "," & myReader("tb4_J401509")
                    WW_LINEcsv += "," & (Fix(Decimal.Parse(myReader("tb4_J401709")) * 10000) / 10000).ToString("0.0000")
                    WW_LINEcsv += "," & myReader("tb4_J401809")
                    ' After tb4_J401909 the line holds 369 fields: the 288 before it plus 81.
                    WW_LINEcsv += "," & myReader("tb4_J401909")
                    '算定状況
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J4501", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J4502", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J4503", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J4504", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J4505", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J4508", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))
                    ' J4509 is field 376, the final field of the line, so nothing is appended
                    ' after it.
                    WW_LINEcsv += "," & Refer2("JISY08F42", "J4509", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD"))

                    ' Only data lines pass through CNM_CUT; the header line was written as built.
                    objCsvWriter.WriteLine(CNM_CUT(WW_LINEcsv))
                    ' Incremented only after the line is written. A row that throws while it is
                    ' being built is therefore not counted.
                    WW_CS0007F02_CNT += 1

                Loop
            End If

            ' Closing here flushes the buffered lines. WW_FILE is cleared straight after, so the
            ' Finally block does not close the writer again.
            objCsvWriter.Close()
            ' If the Close above throws, this assignment is skipped and WW_FILE stays True, so the
            ' Finally block calls Close a second time.
            WW_FILE = False

        Catch ex As Exception
            ' Every failure inside the Try is wrapped with the method name, and the original is
            ' kept as InnerException. The Finally block still runs before the new exception
            ' leaves.
            Throw New Exception("JY07041F1CV " & ex.Message, ex)
        Finally
            ' On the failure path the writer is still open. Closing it here releases the file
            ' before the delete check below.
            If WW_FILE = True Then
                ' If this Close raises an exception, that exception replaces any exception already
                ' leaving the method. The delete, the JISCNT update and the reader disposal below
                ' are then skipped.
                objCsvWriter.Close()
            End If

            ' If no data rows were written, the header-only file is removed. This covers an empty
            ' result, a failed query, or a failure on the first row. If a later row fails, the
            ' partial file stays, and the rows already written are still added to JISCNT.
            If WW_CS0007F02_CNT = 0 And System.IO.File.Exists(pPATH) = True Then
                ' The file must be closed before this delete, and the two Close calls above ensure
                ' that on every path through the Try. Because And does not short-circuit,
                ' File.Exists is evaluated even when rows were written. When the count is 0 but no
                ' file exists, the Else branch runs and adds 0 to JISCNT.
                System.IO.File.Delete(pPATH)
            Else
                ' This is inside Finally, so it also runs while an exception is leaving the
                ' method.
                JISCNT = JISCNT + WW_CS0007F02_CNT
            End If

            ' The reader is still Nothing when ExecuteSql2 was never reached or threw before
            ' returning.
            If myReader Is Nothing = False Then
                ' The reader is released last, after the file has been closed and possibly
                ' deleted, whether the loop completed or stopped on an exception.
                myReader.Dispose()
            End If
        End Try

        ' Reached only when the Try finished without an exception.
        JY07041F1CV = True

    End Function

End Class
