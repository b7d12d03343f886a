' Builds a Shift-JIS CSV export by joining four section tables on HCD, NENDO and TCD, and adds
' values looked up for each row: the insurer name through Refer, and J0151 plus the J?5xx columns
' from JISY09F22 through Refer2. Control runs in a fixed order: assemble the SELECT text, open the
' writer on pPATH, write a 376-column header, run the query through DBJ.ExecuteSql2, then format
' each row as one line, pass it through CNM_CUT and write it. The Finally block closes the writer
' if it is still open, then either deletes the file or adds the line count to the shared JISCNT
' total, and disposes the reader. Option Strict Off is what lets the reader's Object values be
' compared with strings, concatenated, and passed to decimal.Parse without explicit casts.
Option Strict Off
Imports System.IO
Imports System.Data.Odbc
Imports System.Web
Imports System.Text

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes one CSV header line and then one data line per joined row to pPATH, in Shift-JIS.
    ''' When it returns, it always returns True; every failure reaches the caller as an exception
    ''' instead. When no data line is written, the file is deleted before returning.
    ''' </summary>
    Public Function JY08021F1CV(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim bRet As Boolean
        ' Starts as Nothing so that the Finally block can tell whether the query ever produced a
        ' reader that needs disposing.
        Dim DBCd As System.Data.Odbc.OdbcDataReader = Nothing
        ' Holds the complete SELECT statement, built by plain string concatenation with no
        ' parameters. It is passed to DBJ.ExecuteSql2 exactly once.
        Dim cSQL As String = ""
        ' Reused for two jobs: first the header line, then each data line in turn. Every loop pass
        ' clears it before building, so no text from the previous row carries over.
        Dim cDataLIne As String = ""

        ' True while objFs is open and not yet closed. The normal path closes the writer itself
        ' and clears this flag, so the Finally block closes it only after an exception.
        Dim FO As Boolean = False
        ' Counts data lines only, not the header. This count decides whether the file is kept and
        ' how much is added to JISCNT.
        Dim cCNT As Integer = 0
        ' Every column is aliased as table prefix plus underscore plus column name, for example
        ' tb1_J101001. The reader below looks fields up by these aliases, so renaming an alias
        ' means changing the matching DBCd lookup too.
        cSQL = "SELECT "
        ' The three key columns are read from tb1 only. The join conditions make tb2, tb3 and tb4
        ' carry the same key values, so selecting those would only duplicate them. tb1_TCD feeds
        ' both Refer conditions and every Refer2 condition.
        cSQL += " tb1.TCD As tb1_TCD"
        ' NENDO has three uses: it is the first sort key, it is passed to GetWareki2 for the first
        ' CSV column, and it is written inside single quotes in every JISY09F22 lookup condition.
        cSQL += ",tb1.NENDO As tb1_NENDO"
        ' HCD is written to the CSV padded through Val, but the lookup conditions use the raw
        ' reader value. For example, a stored 7 appears as 007 in the file while the conditions
        ' still read HCD=7.
        cSQL += ",tb1.HCD As tb1_HCD"
        ' Section columns are named section digit, then 01, then a field digit 0-9, then a group
        ' number 01-09. For example, J101302 is section 1, field 3, group 02. In the CSV header it
        ' appears as J1023: section, group digit, field digit.
        cSQL += ",tb1.J101001 As tb1_J101001"
        ' Field 1 of group 01. It is written raw, right after the quoted field 0, and appears in
        ' the header as J1011.
        cSQL += ",tb1.J101101 As tb1_J101101"
        cSQL += ",tb1.J101201 As tb1_J101201"
        cSQL += ",tb1.J101301 As tb1_J101301"
        cSQL += ",tb1.J101401 As tb1_J101401"
        cSQL += ",tb1.J101501 As tb1_J101501"
        cSQL += ",tb1.J101601 As tb1_J101601"
        ' Field 7 of group 01 is the one column per group that is parsed as Decimal. A NULL here
        ' cannot be converted for decimal.Parse and stops the whole export. In the raw fields, a
        ' NULL simply becomes an empty CSV field.
        cSQL += ",tb1.J101701 As tb1_J101701"
        cSQL += ",tb1.J101801 As tb1_J101801"
        cSQL += ",tb1.J101901 As tb1_J101901"
        ' Group 02 begins here. Every group lists fields 0 through 9 in the same order, and the
        ' header names and the data-line lookups for group 02 (J1020 to J1029) follow that order.
        cSQL += ",tb1.J101002 As tb1_J101002"
        cSQL += ",tb1.J101102 As tb1_J101102"
        cSQL += ",tb1.J101202 As tb1_J101202"
        cSQL += ",tb1.J101302 As tb1_J101302"
        cSQL += ",tb1.J101402 As tb1_J101402"
        cSQL += ",tb1.J101502 As tb1_J101502"
        cSQL += ",tb1.J101602 As tb1_J101602"
        cSQL += ",tb1.J101702 As tb1_J101702"
        cSQL += ",tb1.J101802 As tb1_J101802"
        cSQL += ",tb1.J101902 As tb1_J101902"
        ' Group 03 starts here and maps to header names J1030 through J1039.
        cSQL += ",tb1.J101003 As tb1_J101003"
        cSQL += ",tb1.J101103 As tb1_J101103"
        cSQL += ",tb1.J101203 As tb1_J101203"
        cSQL += ",tb1.J101303 As tb1_J101303"
        cSQL += ",tb1.J101403 As tb1_J101403"
        cSQL += ",tb1.J101503 As tb1_J101503"
        cSQL += ",tb1.J101603 As tb1_J101603"
        cSQL += ",tb1.J101703 As tb1_J101703"
        cSQL += ",tb1.J101803 As tb1_J101803"
        cSQL += ",tb1.J101903 As tb1_J101903"
        ' Group 04, mapping to header J1040 to J1049.
        cSQL += ",tb1.J101004 As tb1_J101004"
        cSQL += ",tb1.J101104 As tb1_J101104"
        cSQL += ",tb1.J101204 As tb1_J101204"
        cSQL += ",tb1.J101304 As tb1_J101304"
        cSQL += ",tb1.J101404 As tb1_J101404"
        cSQL += ",tb1.J101504 As tb1_J101504"
        cSQL += ",tb1.J101604 As tb1_J101604"
        cSQL += ",tb1.J101704 As tb1_J101704"
        cSQL += ",tb1.J101804 As tb1_J101804"
        cSQL += ",tb1.J101904 As tb1_J101904"
        cSQL += ",tb1.J101005 As tb1_J101005"
        cSQL += ",tb1.J101105 As tb1_J101105"
        cSQL += ",tb1.J101205 As tb1_J101205"
        cSQL += ",tb1.J101305 As tb1_J101305"
        cSQL += ",tb1.J101405 As tb1_J101405"
        cSQL += ",tb1.J101505 As tb1_J101505"
        cSQL += ",tb1.J101605 As tb1_J101605"
        cSQL += ",tb1.J101705 As tb1_J101705"
        cSQL += ",tb1.J101805 As tb1_J101805"
        cSQL += ",tb1.J101905 As tb1_J101905"
        ' Group 06 is a full ten-column group in section 1. Only sections 3 and 4 drop a field,
        ' and what they drop is field 6 in each group, not group 06.
        cSQL += ",tb1.J101006 As tb1_J101006"
        cSQL += ",tb1.J101106 As tb1_J101106"
        cSQL += ",tb1.J101206 As tb1_J101206"
        cSQL += ",tb1.J101306 As tb1_J101306"
        cSQL += ",tb1.J101406 As tb1_J101406"
        cSQL += ",tb1.J101506 As tb1_J101506"
        cSQL += ",tb1.J101606 As tb1_J101606"
        cSQL += ",tb1.J101706 As tb1_J101706"
        cSQL += ",tb1.J101806 As tb1_J101806"
        cSQL += ",tb1.J101906 As tb1_J101906"
        cSQL += ",tb1.J101007 As tb1_J101007"
        cSQL += ",tb1.J101107 As tb1_J101107"
        cSQL += ",tb1.J101207 As tb1_J101207"
        cSQL += ",tb1.J101307 As tb1_J101307"
        cSQL += ",tb1.J101407 As tb1_J101407"
        cSQL += ",tb1.J101507 As tb1_J101507"
        cSQL += ",tb1.J101607 As tb1_J101607"
        cSQL += ",tb1.J101707 As tb1_J101707"
        cSQL += ",tb1.J101807 As tb1_J101807"
        cSQL += ",tb1.J101907 As tb1_J101907"
        cSQL += ",tb1.J101008 As tb1_J101008"
        cSQL += ",tb1.J101108 As tb1_J101108"
        cSQL += ",tb1.J101208 As tb1_J101208"
        cSQL += ",tb1.J101308 As tb1_J101308"
        cSQL += ",tb1.J101408 As tb1_J101408"
        cSQL += ",tb1.J101508 As tb1_J101508"
        cSQL += ",tb1.J101608 As tb1_J101608"
        cSQL += ",tb1.J101708 As tb1_J101708"
        cSQL += ",tb1.J101808 As tb1_J101808"
        cSQL += ",tb1.J101908 As tb1_J101908"
        ' Group 09, the last group, maps to header names J1090 through J1099.
        cSQL += ",tb1.J101009 As tb1_J101009"
        cSQL += ",tb1.J101109 As tb1_J101109"
        cSQL += ",tb1.J101209 As tb1_J101209"
        cSQL += ",tb1.J101309 As tb1_J101309"
        cSQL += ",tb1.J101409 As tb1_J101409"
        cSQL += ",tb1.J101509 As tb1_J101509"
        cSQL += ",tb1.J101609 As tb1_J101609"
        cSQL += ",tb1.J101709 As tb1_J101709"
        cSQL += ",tb1.J101809 As tb1_J101809"
        ' This is the 90th and last section 1 column. It maps to header J1099, which sits directly
        ' before the J1501 lookup column.
        cSQL += ",tb1.J101909 As tb1_J101909"
        ' Section 2 repeats the section 1 layout exactly: 9 groups of 10 fields, 90 columns in
        ' all.
        cSQL += ",tb2.J201001 As tb2_J201001"
        ' Field 1 of section 2, group 01, written raw under header J2011.
        cSQL += ",tb2.J201101 As tb2_J201101"
        cSQL += ",tb2.J201201 As tb2_J201201"
        cSQL += ",tb2.J201301 As tb2_J201301"
        cSQL += ",tb2.J201401 As tb2_J201401"
        cSQL += ",tb2.J201501 As tb2_J201501"
        cSQL += ",tb2.J201601 As tb2_J201601"
        ' The section 2 field 7 column for group 01. Like its section 1 counterpart, it is
        ' truncated to four decimals in the data line, so it must hold a number parseable in every
        ' joined row.
        cSQL += ",tb2.J201701 As tb2_J201701"
        cSQL += ",tb2.J201801 As tb2_J201801"
        cSQL += ",tb2.J201901 As tb2_J201901"
        ' Section 2 group 02 begins here and feeds header J2020 to J2029.
        cSQL += ",tb2.J201002 As tb2_J201002"
        cSQL += ",tb2.J201102 As tb2_J201102"
        cSQL += ",tb2.J201202 As tb2_J201202"
        cSQL += ",tb2.J201302 As tb2_J201302"
        cSQL += ",tb2.J201402 As tb2_J201402"
        cSQL += ",tb2.J201502 As tb2_J201502"
        cSQL += ",tb2.J201602 As tb2_J201602"
        cSQL += ",tb2.J201702 As tb2_J201702"
        cSQL += ",tb2.J201802 As tb2_J201802"
        cSQL += ",tb2.J201902 As tb2_J201902"
        cSQL += ",tb2.J201003 As tb2_J201003"
        cSQL += ",tb2.J201103 As tb2_J201103"
        cSQL += ",tb2.J201203 As tb2_J201203"
        cSQL += ",tb2.J201303 As tb2_J201303"
        cSQL += ",tb2.J201403 As tb2_J201403"
        cSQL += ",tb2.J201503 As tb2_J201503"
        cSQL += ",tb2.J201603 As tb2_J201603"
        cSQL += ",tb2.J201703 As tb2_J201703"
        cSQL += ",tb2.J201803 As tb2_J201803"
        cSQL += ",tb2.J201903 As tb2_J201903"
        cSQL += ",tb2.J201004 As tb2_J201004"
        cSQL += ",tb2.J201104 As tb2_J201104"
        cSQL += ",tb2.J201204 As tb2_J201204"
        cSQL += ",tb2.J201304 As tb2_J201304"
        cSQL += ",tb2.J201404 As tb2_J201404"
        cSQL += ",tb2.J201504 As tb2_J201504"
        cSQL += ",tb2.J201604 As tb2_J201604"
        cSQL += ",tb2.J201704 As tb2_J201704"
        cSQL += ",tb2.J201804 As tb2_J201804"
        cSQL += ",tb2.J201904 As tb2_J201904"
        cSQL += ",tb2.J201005 As tb2_J201005"
        cSQL += ",tb2.J201105 As tb2_J201105"
        cSQL += ",tb2.J201205 As tb2_J201205"
        cSQL += ",tb2.J201305 As tb2_J201305"
        cSQL += ",tb2.J201405 As tb2_J201405"
        cSQL += ",tb2.J201505 As tb2_J201505"
        cSQL += ",tb2.J201605 As tb2_J201605"
        cSQL += ",tb2.J201705 As tb2_J201705"
        cSQL += ",tb2.J201805 As tb2_J201805"
        cSQL += ",tb2.J201905 As tb2_J201905"
        ' Section 2 group 06, header J2060 to J2069.
        cSQL += ",tb2.J201006 As tb2_J201006"
        cSQL += ",tb2.J201106 As tb2_J201106"
        cSQL += ",tb2.J201206 As tb2_J201206"
        cSQL += ",tb2.J201306 As tb2_J201306"
        cSQL += ",tb2.J201406 As tb2_J201406"
        cSQL += ",tb2.J201506 As tb2_J201506"
        cSQL += ",tb2.J201606 As tb2_J201606"
        cSQL += ",tb2.J201706 As tb2_J201706"
        cSQL += ",tb2.J201806 As tb2_J201806"
        cSQL += ",tb2.J201906 As tb2_J201906"
        cSQL += ",tb2.J201007 As tb2_J201007"
        cSQL += ",tb2.J201107 As tb2_J201107"
        cSQL += ",tb2.J201207 As tb2_J201207"
        cSQL += ",tb2.J201307 As tb2_J201307"
        cSQL += ",tb2.J201407 As tb2_J201407"
        cSQL += ",tb2.J201507 As tb2_J201507"
        cSQL += ",tb2.J201607 As tb2_J201607"
        cSQL += ",tb2.J201707 As tb2_J201707"
        cSQL += ",tb2.J201807 As tb2_J201807"
        cSQL += ",tb2.J201907 As tb2_J201907"
        cSQL += ",tb2.J201008 As tb2_J201008"
        cSQL += ",tb2.J201108 As tb2_J201108"
        cSQL += ",tb2.J201208 As tb2_J201208"
        cSQL += ",tb2.J201308 As tb2_J201308"
        cSQL += ",tb2.J201408 As tb2_J201408"
        cSQL += ",tb2.J201508 As tb2_J201508"
        cSQL += ",tb2.J201608 As tb2_J201608"
        cSQL += ",tb2.J201708 As tb2_J201708"
        cSQL += ",tb2.J201808 As tb2_J201808"
        cSQL += ",tb2.J201908 As tb2_J201908"
        ' Section 2 group 09, header J2090 to J2099.
        cSQL += ",tb2.J201009 As tb2_J201009"
        cSQL += ",tb2.J201109 As tb2_J201109"
        cSQL += ",tb2.J201209 As tb2_J201209"
        cSQL += ",tb2.J201309 As tb2_J201309"
        cSQL += ",tb2.J201409 As tb2_J201409"
        cSQL += ",tb2.J201509 As tb2_J201509"
        cSQL += ",tb2.J201609 As tb2_J201609"
        cSQL += ",tb2.J201709 As tb2_J201709"
        cSQL += ",tb2.J201809 As tb2_J201809"
        ' This is the last section 2 column. In the data line it is followed by eight JISY09F22
        ' lookups, J2501 to J2509 without J2507, before section 3 starts.
        cSQL += ",tb2.J201909 As tb2_J201909"
        ' Sections 3 and 4 have no field 6 in any group, so there are 9 groups of 9 fields, 81
        ' columns each. The header and the data lines also leave out field 6, and all three lists
        ' must stay in step.
        cSQL += ",tb3.J301001 As tb3_J301001"
        ' Field 1 of section 3 group 01, written raw under header J3011.
        cSQL += ",tb3.J301101 As tb3_J301101"
        cSQL += ",tb3.J301201 As tb3_J301201"
        cSQL += ",tb3.J301301 As tb3_J301301"
        cSQL += ",tb3.J301401 As tb3_J301401"
        cSQL += ",tb3.J301501 As tb3_J301501"
        ' Field 7 directly follows field 5 here. In the header, J3017 likewise follows J3015, and
        ' in the data line the truncated value comes right after field 5's raw value.
        cSQL += ",tb3.J301701 As tb3_J301701"
        cSQL += ",tb3.J301801 As tb3_J301801"
        cSQL += ",tb3.J301901 As tb3_J301901"
        ' Section 3 groups have nine columns, so group 02 starts nine entries after group 01. It
        ' feeds header J3020 to J3029 without J3026.
        cSQL += ",tb3.J301002 As tb3_J301002"
        cSQL += ",tb3.J301102 As tb3_J301102"
        cSQL += ",tb3.J301202 As tb3_J301202"
        cSQL += ",tb3.J301302 As tb3_J301302"
        cSQL += ",tb3.J301402 As tb3_J301402"
        cSQL += ",tb3.J301502 As tb3_J301502"
        cSQL += ",tb3.J301702 As tb3_J301702"
        cSQL += ",tb3.J301802 As tb3_J301802"
        cSQL += ",tb3.J301902 As tb3_J301902"
        cSQL += ",tb3.J301003 As tb3_J301003"
        cSQL += ",tb3.J301103 As tb3_J301103"
        cSQL += ",tb3.J301203 As tb3_J301203"
        cSQL += ",tb3.J301303 As tb3_J301303"
        cSQL += ",tb3.J301403 As tb3_J301403"
        cSQL += ",tb3.J301503 As tb3_J301503"
        cSQL += ",tb3.J301703 As tb3_J301703"
        cSQL += ",tb3.J301803 As tb3_J301803"
        cSQL += ",tb3.J301903 As tb3_J301903"
        cSQL += ",tb3.J301004 As tb3_J301004"
        cSQL += ",tb3.J301104 As tb3_J301104"
        cSQL += ",tb3.J301204 As tb3_J301204"
        cSQL += ",tb3.J301304 As tb3_J301304"
        cSQL += ",tb3.J301404 As tb3_J301404"
        cSQL += ",tb3.J301504 As tb3_J301504"
        cSQL += ",tb3.J301704 As tb3_J301704"
        cSQL += ",tb3.J301804 As tb3_J301804"
        cSQL += ",tb3.J301904 As tb3_J301904"
        cSQL += ",tb3.J301005 As tb3_J301005"
        cSQL += ",tb3.J301105 As tb3_J301105"
        cSQL += ",tb3.J301205 As tb3_J301205"
        cSQL += ",tb3.J301305 As tb3_J301305"
        cSQL += ",tb3.J301405 As tb3_J301405"
        cSQL += ",tb3.J301505 As tb3_J301505"
        cSQL += ",tb3.J301705 As tb3_J301705"
        cSQL += ",tb3.J301805 As tb3_J301805"
        cSQL += ",tb3.J301905 As tb3_J301905"
        ' Group 06 exists in section 3. J301006 is selected; only field-6 names such as J301606
        ' are absent.
        cSQL += ",tb3.J301006 As tb3_J301006"
        cSQL += ",tb3.J301106 As tb3_J301106"
        cSQL += ",tb3.J301206 As tb3_J301206"
        cSQL += ",tb3.J301306 As tb3_J301306"
        cSQL += ",tb3.J301406 As tb3_J301406"
        cSQL += ",tb3.J301506 As tb3_J301506"
        cSQL += ",tb3.J301706 As tb3_J301706"
        cSQL += ",tb3.J301806 As tb3_J301806"
        cSQL += ",tb3.J301906 As tb3_J301906"
        cSQL += ",tb3.J301007 As tb3_J301007"
        cSQL += ",tb3.J301107 As tb3_J301107"
        cSQL += ",tb3.J301207 As tb3_J301207"
        cSQL += ",tb3.J301307 As tb3_J301307"
        cSQL += ",tb3.J301407 As tb3_J301407"
        cSQL += ",tb3.J301507 As tb3_J301507"
        cSQL += ",tb3.J301707 As tb3_J301707"
        cSQL += ",tb3.J301807 As tb3_J301807"
        cSQL += ",tb3.J301907 As tb3_J301907"
        cSQL += ",tb3.J301008 As tb3_J301008"
        cSQL += ",tb3.J301108 As tb3_J301108"
        cSQL += ",tb3.J301208 As tb3_J301208"
        cSQL += ",tb3.J301308 As tb3_J301308"
        cSQL += ",tb3.J301408 As tb3_J301408"
        cSQL += ",tb3.J301508 As tb3_J301508"
        cSQL += ",tb3.J301708 As tb3_J301708"
        cSQL += ",tb3.J301808 As tb3_J301808"
        cSQL += ",tb3.J301908 As tb3_J301908"
        ' Section 3 group 09, header J3090 to J3099 without J3096.
        cSQL += ",tb3.J301009 As tb3_J301009"
        cSQL += ",tb3.J301109 As tb3_J301109"
        cSQL += ",tb3.J301209 As tb3_J301209"
        cSQL += ",tb3.J301309 As tb3_J301309"
        cSQL += ",tb3.J301409 As tb3_J301409"
        cSQL += ",tb3.J301509 As tb3_J301509"
        cSQL += ",tb3.J301709 As tb3_J301709"
        cSQL += ",tb3.J301809 As tb3_J301809"
        ' This is the 81st and last section 3 column. It is followed in the data line by the seven
        ' J35xx lookups.
        cSQL += ",tb3.J301909 As tb3_J301909"
        ' Same 81-column layout as section 3, with field 6 absent from every group.
        cSQL += ",tb4.J401001 As tb4_J401001"
        ' Field 1 of section 4 group 01, header J4011.
        cSQL += ",tb4.J401101 As tb4_J401101"
        cSQL += ",tb4.J401201 As tb4_J401201"
        cSQL += ",tb4.J401301 As tb4_J401301"
        cSQL += ",tb4.J401401 As tb4_J401401"
        cSQL += ",tb4.J401501 As tb4_J401501"
        ' Section 4 field 7 follows field 5 with no field 6 in between, exactly as in section 3.
        ' It is truncated to four decimals in the data line.
        cSQL += ",tb4.J401701 As tb4_J401701"
        cSQL += ",tb4.J401801 As tb4_J401801"
        cSQL += ",tb4.J401901 As tb4_J401901"
        cSQL += ",tb4.J401002 As tb4_J401002"
        cSQL += ",tb4.J401102 As tb4_J401102"
        cSQL += ",tb4.J401202 As tb4_J401202"
        cSQL += ",tb4.J401302 As tb4_J401302"
        cSQL += ",tb4.J401402 As tb4_J401402"
        cSQL += ",tb4.J401502 As tb4_J401502"
        cSQL += ",tb4.J401702 As tb4_J401702"
        cSQL += ",tb4.J401802 As tb4_J401802"
        cSQL += ",tb4.J401902 As tb4_J401902"
        cSQL += ",tb4.J401003 As tb4_J401003"
        cSQL += ",tb4.J401103 As tb4_J401103"
        cSQL += ",tb4.J401203 As tb4_J401203"
        cSQL += ",tb4.J401303 As tb4_J401303"
        cSQL += ",tb4.J401403 As tb4_J401403"
        cSQL += ",tb4.J401503 As tb4_J401503"
        cSQL += ",tb4.J401703 As tb4_J401703"
        cSQL += ",tb4.J401803 As tb4_J401803"
        cSQL += ",tb4.J401903 As tb4_J401903"
        cSQL += ",tb4.J401004 As tb4_J401004"
        cSQL += ",tb4.J401104 As tb4_J401104"
        cSQL += ",tb4.J401204 As tb4_J401204"
        cSQL += ",tb4.J401304 As tb4_J401304"
        cSQL += ",tb4.J401404 As tb4_J401404"
        cSQL += ",tb4.J401504 As tb4_J401504"
        cSQL += ",tb4.J401704 As tb4_J401704"
        cSQL += ",tb4.J401804 As tb4_J401804"
        cSQL += ",tb4.J401904 As tb4_J401904"
        cSQL += ",tb4.J401005 As tb4_J401005"
        cSQL += ",tb4.J401105 As tb4_J401105"
        cSQL += ",tb4.J401205 As tb4_J401205"
        cSQL += ",tb4.J401305 As tb4_J401305"
        cSQL += ",tb4.J401405 As tb4_J401405"
        cSQL += ",tb4.J401505 As tb4_J401505"
        cSQL += ",tb4.J401705 As tb4_J401705"
        cSQL += ",tb4.J401805 As tb4_J401805"
        cSQL += ",tb4.J401905 As tb4_J401905"
        ' Section 4 group 06 is present. As in section 3, only field 6 within each group is
        ' missing.
        cSQL += ",tb4.J401006 As tb4_J401006"
        cSQL += ",tb4.J401106 As tb4_J401106"
        cSQL += ",tb4.J401206 As tb4_J401206"
        cSQL += ",tb4.J401306 As tb4_J401306"
        cSQL += ",tb4.J401406 As tb4_J401406"
        cSQL += ",tb4.J401506 As tb4_J401506"
        cSQL += ",tb4.J401706 As tb4_J401706"
        cSQL += ",tb4.J401806 As tb4_J401806"
        cSQL += ",tb4.J401906 As tb4_J401906"
        cSQL += ",tb4.J401007 As tb4_J401007"
        cSQL += ",tb4.J401107 As tb4_J401107"
        cSQL += ",tb4.J401207 As tb4_J401207"
        cSQL += ",tb4.J401307 As tb4_J401307"
        cSQL += ",tb4.J401407 As tb4_J401407"
        cSQL += ",tb4.J401507 As tb4_J401507"
        cSQL += ",tb4.J401707 As tb4_J401707"
        cSQL += ",tb4.J401807 As tb4_J401807"
        cSQL += ",tb4.J401907 As tb4_J401907"
        cSQL += ",tb4.J401008 As tb4_J401008"
        cSQL += ",tb4.J401108 As tb4_J401108"
        cSQL += ",tb4.J401208 As tb4_J401208"
        cSQL += ",tb4.J401308 As tb4_J401308"
        cSQL += ",tb4.J401408 As tb4_J401408"
        cSQL += ",tb4.J401508 As tb4_J401508"
        cSQL += ",tb4.J401708 As tb4_J401708"
        cSQL += ",tb4.J401808 As tb4_J401808"
        cSQL += ",tb4.J401908 As tb4_J401908"
        cSQL += ",tb4.J401009 As tb4_J401009"
        cSQL += ",tb4.J401109 As tb4_J401109"
        cSQL += ",tb4.J401209 As tb4_J401209"
        cSQL += ",tb4.J401309 As tb4_J401309"
        cSQL += ",tb4.J401409 As tb4_J401409"
        cSQL += ",tb4.J401509 As tb4_J401509"
        cSQL += ",tb4.J401709 As tb4_J401709"
        cSQL += ",tb4.J401809 As tb4_J401809"
        ' This is the last selected column. Every column piece after the first begins with its own
        ' comma, so adding a column means one more line in the same form. The FROM text below
        ' starts with a space, which keeps it from running into this alias.
        cSQL += ",tb4.J401909 As tb4_J401909"
        ' There is no WHERE clause, so every year and insurer in the joined tables is exported.
        ' Because all joins are inner, an HCD that is missing from any one of the four tables
        ' produces no line at all.
        cSQL += " from JISYFINP1 As tb1 "
        ' Rows are matched on HCD, NENDO and TCD.
        cSQL += " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        ' tb3 is joined on all three keys, just like tb2. Dropping any one condition would pair
        ' one tb1 row with several tb3 rows and repeat the same insurer on several lines.
        cSQL += " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' tb4 completes the four-way inner join. A key triple must exist in all four tables to
        ' produce a line.
        cSQL += " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Lines come out by year first, then by insurer number, both ascending.
        cSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        bRet = False

        ' Code page 932 is Shift-JIS, the encoding of the whole file, including the Japanese
        ' header text and the insurer names.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)  'Shift JIS
        ' The second argument False overwrites any existing file at pPATH instead of appending.
        ' The writer is created before the Try, so if opening the file fails, the Finally block
        ' does not run and there is nothing to clean up.
        Dim objFs As New StreamWriter(pPATH, False, enc)
        ' Set right after the open, so that from here on the Finally block knows the writer still
        ' needs closing.
        FO = True

        ' The protected region covers the header write, the query, the row loop and the normal
        ' close. Any failure there is rewrapped by the Catch, and the file and reader are cleaned
        ' up by the Finally block.
        Try

            ' The variable already starts as an empty string. Clearing it again here makes the
            ' header build start from nothing, regardless of earlier assignments.
            cDataLIne = ""
            ' The header has 376 columns: 3 fixed ones, J0151, 98 for section 1, 98 for section 2,
            ' 88 for section 3 and 88 for section 4. Each data line must produce the same columns
            ' in the same order. Nothing checks this, so adding or removing a column means editing
            ' the SELECT list, this header and the data line together.
            cDataLIne &= """年度"""
            ' Each Japanese label is written as a VB string literal with doubled quotes, so the
            ' CSV gets the label surrounded by one pair of double quotes. The first three header
            ' fields are quoted text; the J-code names follow in the same quoted form.
            cDataLIne &= "," & """保険者番号"""
            ' The third fixed column, whose data comes from the 保険者マスタ lookup rather than from the
            ' join.
            cDataLIne &= "," & """保険者名"""

            ' J0151 is not taken from the joined tables. It is looked up per line in JISY09F22 and
            ' written with 8 decimal places.
            cDataLIne &= "," & """J0151"""
            ' Header names in the range J1010-J1099 map to section columns by swapping the two
            ' digits: J1019 holds tb1.J101901 and J1020 holds tb1.J101002.
            cDataLIne &= "," & """J1010"""
            ' Header J1011 pairs with tb1.J101101, field 1 of group 01: the third digit is the
            ' group and the fourth is the field.
            cDataLIne &= "," & """J1011"""
            cDataLIne &= "," & """J1012"""
            cDataLIne &= "," & """J1013"""
            cDataLIne &= "," & """J1014"""
            cDataLIne &= "," & """J1015"""
            cDataLIne &= "," & """J1016"""
            cDataLIne &= "," & """J1017"""
            ' J1017 is group 01 field 7, which is tb1.J101701. Its data value is the one written
            ' with exactly four decimal places.
            cDataLIne &= "," & """J1018"""
            cDataLIne &= "," & """J1019"""
            ' J1020 starts group 02. Its data is tb1.J101002, the quoted text field 0 of that
            ' group.
            cDataLIne &= "," & """J1020"""
            cDataLIne &= "," & """J1021"""
            cDataLIne &= "," & """J1022"""
            cDataLIne &= "," & """J1023"""
            cDataLIne &= "," & """J1024"""
            cDataLIne &= "," & """J1025"""
            cDataLIne &= "," & """J1026"""
            cDataLIne &= "," & """J1027"""
            cDataLIne &= "," & """J1028"""
            cDataLIne &= "," & """J1029"""
            ' J1030 starts group 03, tb1.J101003.
            cDataLIne &= "," & """J1030"""
            cDataLIne &= "," & """J1031"""
            cDataLIne &= "," & """J1032"""
            cDataLIne &= "," & """J1033"""
            cDataLIne &= "," & """J1034"""
            cDataLIne &= "," & """J1035"""
            cDataLIne &= "," & """J1036"""
            cDataLIne &= "," & """J1037"""
            cDataLIne &= "," & """J1038"""
            cDataLIne &= "," & """J1039"""
            ' J1040 starts group 04, tb1.J101004.
            cDataLIne &= "," & """J1040"""
            cDataLIne &= "," & """J1041"""
            cDataLIne &= "," & """J1042"""
            cDataLIne &= "," & """J1043"""
            cDataLIne &= "," & """J1044"""
            cDataLIne &= "," & """J1045"""
            cDataLIne &= "," & """J1046"""
            cDataLIne &= "," & """J1047"""
            cDataLIne &= "," & """J1048"""
            cDataLIne &= "," & """J1049"""
            cDataLIne &= "," & """J1050"""
            cDataLIne &= "," & """J1051"""
            cDataLIne &= "," & """J1052"""
            cDataLIne &= "," & """J1053"""
            cDataLIne &= "," & """J1054"""
            cDataLIne &= "," & """J1055"""
            cDataLIne &= "," & """J1056"""
            cDataLIne &= "," & """J1057"""
            cDataLIne &= "," & """J1058"""
            cDataLIne &= "," & """J1059"""
            ' J1060 starts group 06, tb1.J101006. In section 1 the field-6 header J1066 is still
            ' present a few lines below.
            cDataLIne &= "," & """J1060"""
            cDataLIne &= "," & """J1061"""
            cDataLIne &= "," & """J1062"""
            cDataLIne &= "," & """J1063"""
            cDataLIne &= "," & """J1064"""
            cDataLIne &= "," & """J1065"""
            cDataLIne &= "," & """J1066"""
            cDataLIne &= "," & """J1067"""
            cDataLIne &= "," & """J1068"""
            cDataLIne &= "," & """J1069"""
            cDataLIne &= "," & """J1070"""
            cDataLIne &= "," & """J1071"""
            cDataLIne &= "," & """J1072"""
            cDataLIne &= "," & """J1073"""
            cDataLIne &= "," & """J1074"""
            cDataLIne &= "," & """J1075"""
            cDataLIne &= "," & """J1076"""
            cDataLIne &= "," & """J1077"""
            cDataLIne &= "," & """J1078"""
            cDataLIne &= "," & """J1079"""
            cDataLIne &= "," & """J1080"""
            cDataLIne &= "," & """J1081"""
            cDataLIne &= "," & """J1082"""
            cDataLIne &= "," & """J1083"""
            cDataLIne &= "," & """J1084"""
            cDataLIne &= "," & """J1085"""
            cDataLIne &= "," & """J1086"""
            cDataLIne &= "," & """J1087"""
            cDataLIne &= "," & """J1088"""
            cDataLIne &= "," & """J1089"""
            ' J1090 starts group 09, tb1.J101009.
            cDataLIne &= "," & """J1090"""
            cDataLIne &= "," & """J1091"""
            cDataLIne &= "," & """J1092"""
            cDataLIne &= "," & """J1093"""
            cDataLIne &= "," & """J1094"""
            cDataLIne &= "," & """J1095"""
            cDataLIne &= "," & """J1096"""
            cDataLIne &= "," & """J1097"""
            cDataLIne &= "," & """J1098"""
            ' This is the last section 1 data header, 94 columns into the line: three fixed,
            ' J0151, then 90 section columns.
            cDataLIne &= "," & """J1099"""
            ' Eight J150x columns are written, with no J1507. They are filled from JISY09F22, not
            ' from tb1, and the same eight codes are looked up in the same order in the data line.
            cDataLIne &= "," & """J1501"""
            ' Each J15xx header pairs with a Refer2 lookup for the same column name in JISY09F22.
            ' These values are written unformatted.
            cDataLIne &= "," & """J1502"""
            cDataLIne &= "," & """J1503"""
            cDataLIne &= "," & """J1504"""
            cDataLIne &= "," & """J1505"""
            cDataLIne &= "," & """J1506"""
            ' J1508 follows J1506 directly, and the data line calls Refer2 for J1508 right after
            ' J1506 in the same way.
            cDataLIne &= "," & """J1508"""
            ' This is the last section 1 lookup column. Section 2 headers start next.
            cDataLIne &= "," & """J1509"""
            ' Section 2 header, the same 90 plus 8 layout as section 1.
            cDataLIne &= "," & """J2010"""
            ' J2011 pairs with tb2.J201101 by the same swapped-digit rule as section 1.
            cDataLIne &= "," & """J2011"""
            cDataLIne &= "," & """J2012"""
            cDataLIne &= "," & """J2013"""
            cDataLIne &= "," & """J2014"""
            cDataLIne &= "," & """J2015"""
            cDataLIne &= "," & """J2016"""
            cDataLIne &= "," & """J2017"""
            cDataLIne &= "," & """J2018"""
            cDataLIne &= "," & """J2019"""
            ' J2020 starts section 2 group 02, tb2.J201002.
            cDataLIne &= "," & """J2020"""
            cDataLIne &= "," & """J2021"""
            cDataLIne &= "," & """J2022"""
            cDataLIne &= "," & """J2023"""
            cDataLIne &= "," & """J2024"""
            cDataLIne &= "," & """J2025"""
            cDataLIne &= "," & """J2026"""
            cDataLIne &= "," & """J2027"""
            cDataLIne &= "," & """J2028"""
            cDataLIne &= "," & """J2029"""
            cDataLIne &= "," & """J2030"""
            cDataLIne &= "," & """J2031"""
            cDataLIne &= "," & """J2032"""
            cDataLIne &= "," & """J2033"""
            cDataLIne &= "," & """J2034"""
            cDataLIne &= "," & """J2035"""
            cDataLIne &= "," & """J2036"""
            cDataLIne &= "," & """J2037"""
            cDataLIne &= "," & """J2038"""
            cDataLIne &= "," & """J2039"""
            cDataLIne &= "," & """J2040"""
            cDataLIne &= "," & """J2041"""
            cDataLIne &= "," & """J2042"""
            cDataLIne &= "," & """J2043"""
            cDataLIne &= "," & """J2044"""
            cDataLIne &= "," & """J2045"""
            cDataLIne &= "," & """J2046"""
            cDataLIne &= "," & """J2047"""
            cDataLIne &= "," & """J2048"""
            cDataLIne &= "," & """J2049"""
            cDataLIne &= "," & """J2050"""
            cDataLIne &= "," & """J2051"""
            cDataLIne &= "," & """J2052"""
            cDataLIne &= "," & """J2053"""
            cDataLIne &= "," & """J2054"""
            cDataLIne &= "," & """J2055"""
            cDataLIne &= "," & """J2056"""
            cDataLIne &= "," & """J2057"""
            cDataLIne &= "," & """J2058"""
            cDataLIne &= "," & """J2059"""
            ' J2060 starts section 2 group 06, tb2.J201006.
            cDataLIne &= "," & """J2060"""
            cDataLIne &= "," & """J2061"""
            cDataLIne &= "," & """J2062"""
            cDataLIne &= "," & """J2063"""
            cDataLIne &= "," & """J2064"""
            cDataLIne &= "," & """J2065"""
            cDataLIne &= "," & """J2066"""
            cDataLIne &= "," & """J2067"""
            cDataLIne &= "," & """J2068"""
            cDataLIne &= "," & """J2069"""
            cDataLIne &= "," & """J2070"""
            cDataLIne &= "," & """J2071"""
            cDataLIne &= "," & """J2072"""
            cDataLIne &= "," & """J2073"""
            cDataLIne &= "," & """J2074"""
            cDataLIne &= "," & """J2075"""
            cDataLIne &= "," & """J2076"""
            cDataLIne &= "," & """J2077"""
            cDataLIne &= "," & """J2078"""
            cDataLIne &= "," & """J2079"""
            cDataLIne &= "," & """J2080"""
            cDataLIne &= "," & """J2081"""
            cDataLIne &= "," & """J2082"""
            cDataLIne &= "," & """J2083"""
            cDataLIne &= "," & """J2084"""
            cDataLIne &= "," & """J2085"""
            cDataLIne &= "," & """J2086"""
            cDataLIne &= "," & """J2087"""
            cDataLIne &= "," & """J2088"""
            cDataLIne &= "," & """J2089"""
            cDataLIne &= "," & """J2090"""
            cDataLIne &= "," & """J2091"""
            cDataLIne &= "," & """J2092"""
            cDataLIne &= "," & """J2093"""
            cDataLIne &= "," & """J2094"""
            cDataLIne &= "," & """J2095"""
            cDataLIne &= "," & """J2096"""
            cDataLIne &= "," & """J2097"""
            cDataLIne &= "," & """J2098"""
            ' This is the last section 2 data header. It pairs with tb2.J201909.
            cDataLIne &= "," & """J2099"""
            ' Section 2 lookup columns, again without a 7 in the last digit.
            cDataLIne &= "," & """J2501"""
            cDataLIne &= "," & """J2502"""
            cDataLIne &= "," & """J2503"""
            cDataLIne &= "," & """J2504"""
            cDataLIne &= "," & """J2505"""
            cDataLIne &= "," & """J2506"""
            ' J2508 follows J2506 here, in the same order as the Refer2 calls in the data line.
            cDataLIne &= "," & """J2508"""
            cDataLIne &= "," & """J2509"""
            ' From here the headers skip every name whose last digit is 6 (J3016, J3026, and so
            ' on), matching the missing field 6 in the query.
            cDataLIne &= "," & """J3010"""
            ' J3011 pairs with tb3.J301101. Within section 3, the fourth digit of the name is
            ' still the field number, so the gaps fall on names ending in 6.
            cDataLIne &= "," & """J3011"""
            cDataLIne &= "," & """J3012"""
            cDataLIne &= "," & """J3013"""
            cDataLIne &= "," & """J3014"""
            cDataLIne &= "," & """J3015"""
            ' J3017 follows J3015. Its data is tb3.J301701, the four-decimal truncated field.
            cDataLIne &= "," & """J3017"""
            cDataLIne &= "," & """J3018"""
            cDataLIne &= "," & """J3019"""
            ' J3020 starts section 3 group 02 after nine group 01 headers, and pairs with
            ' tb3.J301002.
            cDataLIne &= "," & """J3020"""
            cDataLIne &= "," & """J3021"""
            cDataLIne &= "," & """J3022"""
            cDataLIne &= "," & """J3023"""
            cDataLIne &= "," & """J3024"""
            cDataLIne &= "," & """J3025"""
            cDataLIne &= "," & """J3027"""
            cDataLIne &= "," & """J3028"""
            cDataLIne &= "," & """J3029"""
            cDataLIne &= "," & """J3030"""
            cDataLIne &= "," & """J3031"""
            cDataLIne &= "," & """J3032"""
            cDataLIne &= "," & """J3033"""
            cDataLIne &= "," & """J3034"""
            cDataLIne &= "," & """J3035"""
            cDataLIne &= "," & """J3037"""
            cDataLIne &= "," & """J3038"""
            cDataLIne &= "," & """J3039"""
            cDataLIne &= "," & """J3040"""
            cDataLIne &= "," & """J3041"""
            cDataLIne &= "," & """J3042"""
            cDataLIne &= "," & """J3043"""
            cDataLIne &= "," & """J3044"""
            cDataLIne &= "," & """J3045"""
            cDataLIne &= "," & """J3047"""
            cDataLIne &= "," & """J3048"""
            cDataLIne &= "," & """J3049"""
            cDataLIne &= "," & """J3050"""
            cDataLIne &= "," & """J3051"""
            cDataLIne &= "," & """J3052"""
            cDataLIne &= "," & """J3053"""
            cDataLIne &= "," & """J3054"""
            cDataLIne &= "," & """J3055"""
            cDataLIne &= "," & """J3057"""
            cDataLIne &= "," & """J3058"""
            cDataLIne &= "," & """J3059"""
            ' J3060 exists: group 06 is kept, and J3066 is the name that is skipped in this group.
            cDataLIne &= "," & """J3060"""
            cDataLIne &= "," & """J3061"""
            cDataLIne &= "," & """J3062"""
            cDataLIne &= "," & """J3063"""
            cDataLIne &= "," & """J3064"""
            cDataLIne &= "," & """J3065"""
            cDataLIne &= "," & """J3067"""
            cDataLIne &= "," & """J3068"""
            cDataLIne &= "," & """J3069"""
            cDataLIne &= "," & """J3070"""
            cDataLIne &= "," & """J3071"""
            cDataLIne &= "," & """J3072"""
            cDataLIne &= "," & """J3073"""
            cDataLIne &= "," & """J3074"""
            cDataLIne &= "," & """J3075"""
            cDataLIne &= "," & """J3077"""
            cDataLIne &= "," & """J3078"""
            cDataLIne &= "," & """J3079"""
            cDataLIne &= "," & """J3080"""
            cDataLIne &= "," & """J3081"""
            cDataLIne &= "," & """J3082"""
            cDataLIne &= "," & """J3083"""
            cDataLIne &= "," & """J3084"""
            cDataLIne &= "," & """J3085"""
            cDataLIne &= "," & """J3087"""
            cDataLIne &= "," & """J3088"""
            cDataLIne &= "," & """J3089"""
            cDataLIne &= "," & """J3090"""
            cDataLIne &= "," & """J3091"""
            cDataLIne &= "," & """J3092"""
            cDataLIne &= "," & """J3093"""
            cDataLIne &= "," & """J3094"""
            cDataLIne &= "," & """J3095"""
            cDataLIne &= "," & """J3097"""
            cDataLIne &= "," & """J3098"""
            ' This is the last section 3 data header, tb3.J301909.
            cDataLIne &= "," & """J3099"""
            ' Sections 3 and 4 have only seven lookup columns: there is neither J3506 nor J3507.
            cDataLIne &= "," & """J3501"""
            cDataLIne &= "," & """J3502"""
            cDataLIne &= "," & """J3503"""
            cDataLIne &= "," & """J3504"""
            cDataLIne &= "," & """J3505"""
            ' J3508 follows J3505, matching the order of the section 3 Refer2 calls.
            cDataLIne &= "," & """J3508"""
            cDataLIne &= "," & """J3509"""
            ' Section 4 header, the same 81 plus 7 layout as section 3.
            cDataLIne &= "," & """J4010"""
            ' J4011 pairs with tb4.J401101. Section 4 repeats the nine-per-group header layout of
            ' section 3.
            cDataLIne &= "," & """J4011"""
            cDataLIne &= "," & """J4012"""
            cDataLIne &= "," & """J4013"""
            cDataLIne &= "," & """J4014"""
            cDataLIne &= "," & """J4015"""
            ' J4017 follows J4015, with tb4.J401701 as its truncated data value.
            cDataLIne &= "," & """J4017"""
            cDataLIne &= "," & """J4018"""
            cDataLIne &= "," & """J4019"""
            cDataLIne &= "," & """J4020"""
            cDataLIne &= "," & """J4021"""
            cDataLIne &= "," & """J4022"""
            cDataLIne &= "," & """J4023"""
            cDataLIne &= "," & """J4024"""
            cDataLIne &= "," & """J4025"""
            cDataLIne &= "," & """J4027"""
            cDataLIne &= "," & """J4028"""
            cDataLIne &= "," & """J4029"""
            cDataLIne &= "," & """J4030"""
            cDataLIne &= "," & """J4031"""
            cDataLIne &= "," & """J4032"""
            cDataLIne &= "," & """J4033"""
            cDataLIne &= "," & """J4034"""
            cDataLIne &= "," & """J4035"""
            cDataLIne &= "," & """J4037"""
            cDataLIne &= "," & """J4038"""
            cDataLIne &= "," & """J4039"""
            cDataLIne &= "," & """J4040"""
            cDataLIne &= "," & """J4041"""
            cDataLIne &= "," & """J4042"""
            cDataLIne &= "," & """J4043"""
            cDataLIne &= "," & """J4044"""
            cDataLIne &= "," & """J4045"""
            cDataLIne &= "," & """J4047"""
            cDataLIne &= "," & """J4048"""
            cDataLIne &= "," & """J4049"""
            cDataLIne &= "," & """J4050"""
            cDataLIne &= "," & """J4051"""
            cDataLIne &= "," & """J4052"""
            cDataLIne &= "," & """J4053"""
            cDataLIne &= "," & """J4054"""
            cDataLIne &= "," & """J4055"""
            cDataLIne &= "," & """J4057"""
            cDataLIne &= "," & """J4058"""
            cDataLIne &= "," & """J4059"""
            cDataLIne &= "," & """J4060"""
            cDataLIne &= "," & """J4061"""
            cDataLIne &= "," & """J4062"""
            cDataLIne &= "," & """J4063"""
            cDataLIne &= "," & """J4064"""
            cDataLIne &= "," & """J4065"""
            cDataLIne &= "," & """J4067"""
            cDataLIne &= "," & """J4068"""
            cDataLIne &= "," & """J4069"""
            cDataLIne &= "," & """J4070"""
            cDataLIne &= "," & """J4071"""
            cDataLIne &= "," & """J4072"""
            cDataLIne &= "," & """J4073"""
            cDataLIne &= "," & """J4074"""
            cDataLIne &= "," & """J4075"""
            cDataLIne &= "," & """J4077"""
            cDataLIne &= "," & """J4078"""
            cDataLIne &= "," & """J4079"""
            cDataLIne &= "," & """J4080"""
            cDataLIne &= "," & """J4081"""
            cDataLIne &= "," & """J4082"""
            cDataLIne &= "," & """J4083"""
            cDataLIne &= "," & """J4084"""
            cDataLIne &= "," & """J4085"""
            cDataLIne &= "," & """J4087"""
            cDataLIne &= "," & """J4088"""
            cDataLIne &= "," & """J4089"""
            cDataLIne &= "," & """J4090"""
            cDataLIne &= "," & """J4091"""
            cDataLIne &= "," & """J4092"""
            cDataLIne &= "," & """J4093"""
            cDataLIne &= "," & """J4094"""
            cDataLIne &= "," & """J4095"""
            cDataLIne &= "," & """J4097"""
            cDataLIne &= "," & """J4098"""
            ' This is the last section 4 data header, tb4.J401909.
            cDataLIne &= "," & """J4099"""
            ' The section 4 lookup headers use the same seven codes as section 3, with the section
            ' digit changed to 4.
            cDataLIne &= "," & """J4501"""
            cDataLIne &= "," & """J4502"""
            cDataLIne &= "," & """J4503"""
            cDataLIne &= "," & """J4504"""
            cDataLIne &= "," & """J4505"""
            cDataLIne &= "," & """J4508"""
            ' This is header column 376 and the end of the header. No trailing comma is added,
            ' because WriteLine supplies the line break.
            cDataLIne &= "," & """J4509"""
            ' The header is written before the query runs. A query with no rows therefore still
            ' leaves a header-only file until the Finally block removes it.
            objFs.WriteLine(cDataLIne)
            ' The reader comes from DBJ, a member used here but held outside this method.
            ' Assigning it to DBCd at once lets the Finally block dispose it on every path.
            DBCd = DBJ.ExecuteSql2(cSQL, -1)
            ' With no rows the loop is skipped, cCNT stays 0, and the Finally block then deletes
            ' the header-only file.
            If DBCd.HasRows = True Then
                ' The first row is read here because the Do ... Loop While form tests only at the
                ' bottom. The HasRows check above ensures that this first row exists.
                DBCd.Read()

                ' Each pass formats the row the reader currently points at. The Loop While
                ' condition advances to the next row and ends the loop when Read returns False.
                Do

                    ' Reset per row, so each line starts from nothing.
                    cDataLIne = ""
                    ' The year is written in Japanese-era form through GetWareki2 and is always
                    ' quoted.
                    cDataLIne &= """" & GetWareki2(DBCd("tb1_NENDO"), "ggJJ年度") & """"

                    ' Val stops at the first character that is not numeric, and "000" pads to at
                    ' least three digits. For example, "7" becomes 007, "12a" becomes 012, and
                    ' "1234" stays 1234. The number is not quoted.
                    cDataLIne &= "," & Val(DBCd("tb1_HCD")).ToString("000")
                    ' The name is looked up with the same condition twice: once to test for blank
                    ' and once to write it. A blank result leaves an empty, unquoted field. A
                    ' non-blank result is wrapped in double quotes.
                    cDataLIne &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD")), """", """""") & """", "")

                    ' The value is truncated toward zero, not rounded, to 8 decimals. For example,
                    ' 0.123456789 times 10^8 gives 12345678.9, Fix gives 12345678, and dividing
                    ' back gives 0.12345678. Any lookup result that decimal.Parse cannot read
                    ' aborts the whole export. So does a value above about 7.9×10^20, because that
                    ' overflows Decimal when multiplied by 10^8.
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(Refer2("JISY09F22", "J0151", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))) * 100000000), 100000000)).ToString("0.00000000")
                    ' Field 0 of each group is text. The nested If tests for DBNull first, so the
                    ' string comparison only sees real values. Both null and empty give an empty
                    ' field without quotes, and anything else is written in double quotes.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb1_J101001")), "", If(DBCd("tb1_J101001") <> "", """" & Replace(DBCd("tb1_J101001"), """", """""") & """", ""))
                    ' Fields 1 to 6, 8 and 9 are appended as the reader returns them, with no
                    ' quoting and no number format.
                    cDataLIne &= "," & DBCd("tb1_J101101")
                    ' Raw fields are joined with the late-bound & operator, which turns a NULL
                    ' into an empty field. Other values appear in their default string form.
                    cDataLIne &= "," & DBCd("tb1_J101201")
                    cDataLIne &= "," & DBCd("tb1_J101301")
                    cDataLIne &= "," & DBCd("tb1_J101401")
                    cDataLIne &= "," & DBCd("tb1_J101501")
                    ' Field 6 is written raw in sections 1 and 2. Sections 3 and 4 have no field 6
                    ' at all.
                    cDataLIne &= "," & DBCd("tb1_J101601")
                    ' Field 7 is truncated toward zero to 4 decimals and always shows all four
                    ' places. For example, 1.23456 becomes 1.2345, -1.23456 becomes -1.2345, and 2
                    ' becomes 2.0000. decimal.Parse uses the current culture's number format. A
                    ' value it cannot read throws and stops the export.
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb1_J101701")) * 10000), 10000)).ToString("0.0000")
                    ' Field 8 comes after the truncated field 7, so each group's order is 0, 1 to
                    ' 6, 7, 8, 9.
                    cDataLIne &= "," & DBCd("tb1_J101801")
                    ' Field 9 ends group 01. The next line starts group 02 with its quoted text
                    ' field.
                    cDataLIne &= "," & DBCd("tb1_J101901")
                    ' Group 02 field 0 feeds header J1020. For example, a stored value He said
                    ' "hi" has each quote doubled by Replace and is then wrapped, giving "He said
                    ' ""hi""".
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb1_J101002")), "", If(DBCd("tb1_J101002") <> "", """" & Replace(DBCd("tb1_J101002"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb1_J101102")
                    cDataLIne &= "," & DBCd("tb1_J101202")
                    cDataLIne &= "," & DBCd("tb1_J101302")
                    cDataLIne &= "," & DBCd("tb1_J101402")
                    cDataLIne &= "," & DBCd("tb1_J101502")
                    cDataLIne &= "," & DBCd("tb1_J101602")
                    ' Group 02 field 7 feeds header J1027. It has the same truncation as group 01,
                    ' so 0.99999 becomes 0.9999.
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb1_J101702")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb1_J101802")
                    cDataLIne &= "," & DBCd("tb1_J101902")
                    ' Group 03 begins here, header J1030.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb1_J101003")), "", If(DBCd("tb1_J101003") <> "", """" & Replace(DBCd("tb1_J101003"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb1_J101103")
                    cDataLIne &= "," & DBCd("tb1_J101203")
                    cDataLIne &= "," & DBCd("tb1_J101303")
                    cDataLIne &= "," & DBCd("tb1_J101403")
                    cDataLIne &= "," & DBCd("tb1_J101503")
                    cDataLIne &= "," & DBCd("tb1_J101603")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb1_J101703")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb1_J101803")
                    cDataLIne &= "," & DBCd("tb1_J101903")
                    ' Group 04 begins, header J1040.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb1_J101004")), "", If(DBCd("tb1_J101004") <> "", """" & Replace(DBCd("tb1_J101004"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb1_J101104")
                    cDataLIne &= "," & DBCd("tb1_J101204")
                    cDataLIne &= "," & DBCd("tb1_J101304")
                    cDataLIne &= "," & DBCd("tb1_J101404")
                    cDataLIne &= "," & DBCd("tb1_J101504")
                    cDataLIne &= "," & DBCd("tb1_J101604")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb1_J101704")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb1_J101804")
                    cDataLIne &= "," & DBCd("tb1_J101904")
                    ' Group 05 begins, header J1050.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb1_J101005")), "", If(DBCd("tb1_J101005") <> "", """" & Replace(DBCd("tb1_J101005"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb1_J101105")
                    cDataLIne &= "," & DBCd("tb1_J101205")
                    cDataLIne &= "," & DBCd("tb1_J101305")
                    cDataLIne &= "," & DBCd("tb1_J101405")
                    cDataLIne &= "," & DBCd("tb1_J101505")
                    cDataLIne &= "," & DBCd("tb1_J101605")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb1_J101705")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb1_J101805")
                    cDataLIne &= "," & DBCd("tb1_J101905")
                    ' Group 06 begins, header J1060. In section 1 this group still includes field
                    ' 6, written raw a few lines below.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb1_J101006")), "", If(DBCd("tb1_J101006") <> "", """" & Replace(DBCd("tb1_J101006"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb1_J101106")
                    cDataLIne &= "," & DBCd("tb1_J101206")
                    cDataLIne &= "," & DBCd("tb1_J101306")
                    cDataLIne &= "," & DBCd("tb1_J101406")
                    cDataLIne &= "," & DBCd("tb1_J101506")
                    cDataLIne &= "," & DBCd("tb1_J101606")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb1_J101706")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb1_J101806")
                    cDataLIne &= "," & DBCd("tb1_J101906")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb1_J101007")), "", If(DBCd("tb1_J101007") <> "", """" & Replace(DBCd("tb1_J101007"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb1_J101107")
                    cDataLIne &= "," & DBCd("tb1_J101207")
                    cDataLIne &= "," & DBCd("tb1_J101307")
                    cDataLIne &= "," & DBCd("tb1_J101407")
                    cDataLIne &= "," & DBCd("tb1_J101507")
                    cDataLIne &= "," & DBCd("tb1_J101607")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb1_J101707")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb1_J101807")
                    cDataLIne &= "," & DBCd("tb1_J101907")
                    ' Group 08 begins, header J1080.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb1_J101008")), "", If(DBCd("tb1_J101008") <> "", """" & Replace(DBCd("tb1_J101008"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb1_J101108")
                    cDataLIne &= "," & DBCd("tb1_J101208")
                    cDataLIne &= "," & DBCd("tb1_J101308")
                    cDataLIne &= "," & DBCd("tb1_J101408")
                    cDataLIne &= "," & DBCd("tb1_J101508")
                    cDataLIne &= "," & DBCd("tb1_J101608")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb1_J101708")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb1_J101808")
                    cDataLIne &= "," & DBCd("tb1_J101908")
                    ' Group 09 begins, header J1090.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb1_J101009")), "", If(DBCd("tb1_J101009") <> "", """" & Replace(DBCd("tb1_J101009"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb1_J101109")
                    cDataLIne &= "," & DBCd("tb1_J101209")
                    cDataLIne &= "," & DBCd("tb1_J101309")
                    cDataLIne &= "," & DBCd("tb1_J101409")
                    cDataLIne &= "," & DBCd("tb1_J101509")
                    cDataLIne &= "," & DBCd("tb1_J101609")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb1_J101709")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb1_J101809")
                    ' This is the last tb1 section column of the line. It pairs with header J1099,
                    ' and the J15xx lookups follow.
                    cDataLIne &= "," & DBCd("tb1_J101909")
                    ' These lookups are keyed on tb1's year, TCD and HCD. The quotes around NENDO
                    ' and the bare TCD and HCD values must stay as they are to keep the same
                    ' condition text. The results are written raw and unquoted.
                    cDataLIne &= "," & Refer2("JISY09F22", "J1501", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    ' Each Refer2 call repeats the same condition text. For example, if the row's
                    ' values print as 2020, 5 and 12, the condition reads NENDO='2020' AND TCD=5
                    ' AND HCD=12. One data line makes 31 Refer2 calls in all: J0151 plus 8, 8, 7
                    ' and 7 section lookups.
                    cDataLIne &= "," & Refer2("JISY09F22", "J1502", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J1503", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J1504", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J1505", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    ' J1506 is the last lookup before the gap. The next call fetches J1508,
                    ' matching the header.
                    cDataLIne &= "," & Refer2("JISY09F22", "J1506", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J1508", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    ' J1509 closes section 1. The line now holds 102 columns, the same as the
                    ' header at this point.
                    cDataLIne &= "," & Refer2("JISY09F22", "J1509", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    ' Section 2 fields follow the same per-group pattern as section 1: quoted text
                    ' in field 0 and 4-decimal truncation in field 7.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb2_J201001")), "", If(DBCd("tb2_J201001") <> "", """" & Replace(DBCd("tb2_J201001"), """", """""") & """", ""))
                    ' Section 2 raw fields start here. Values are taken from tb2 aliases, while
                    ' the lookups after this section still use tb1 keys.
                    cDataLIne &= "," & DBCd("tb2_J201101")
                    cDataLIne &= "," & DBCd("tb2_J201201")
                    cDataLIne &= "," & DBCd("tb2_J201301")
                    cDataLIne &= "," & DBCd("tb2_J201401")
                    cDataLIne &= "," & DBCd("tb2_J201501")
                    cDataLIne &= "," & DBCd("tb2_J201601")
                    ' Section 2 group 01 field 7, header J2017. A NULL or unparseable value here
                    ' stops the export just as it does in section 1.
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb2_J201701")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb2_J201801")
                    cDataLIne &= "," & DBCd("tb2_J201901")
                    ' Section 2 group 02 begins, header J2020.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb2_J201002")), "", If(DBCd("tb2_J201002") <> "", """" & Replace(DBCd("tb2_J201002"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb2_J201102")
                    cDataLIne &= "," & DBCd("tb2_J201202")
                    cDataLIne &= "," & DBCd("tb2_J201302")
                    cDataLIne &= "," & DBCd("tb2_J201402")
                    cDataLIne &= "," & DBCd("tb2_J201502")
                    cDataLIne &= "," & DBCd("tb2_J201602")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb2_J201702")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb2_J201802")
                    cDataLIne &= "," & DBCd("tb2_J201902")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb2_J201003")), "", If(DBCd("tb2_J201003") <> "", """" & Replace(DBCd("tb2_J201003"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb2_J201103")
                    cDataLIne &= "," & DBCd("tb2_J201203")
                    cDataLIne &= "," & DBCd("tb2_J201303")
                    cDataLIne &= "," & DBCd("tb2_J201403")
                    cDataLIne &= "," & DBCd("tb2_J201503")
                    cDataLIne &= "," & DBCd("tb2_J201603")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb2_J201703")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb2_J201803")
                    cDataLIne &= "," & DBCd("tb2_J201903")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb2_J201004")), "", If(DBCd("tb2_J201004") <> "", """" & Replace(DBCd("tb2_J201004"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb2_J201104")
                    cDataLIne &= "," & DBCd("tb2_J201204")
                    cDataLIne &= "," & DBCd("tb2_J201304")
                    cDataLIne &= "," & DBCd("tb2_J201404")
                    cDataLIne &= "," & DBCd("tb2_J201504")
                    cDataLIne &= "," & DBCd("tb2_J201604")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb2_J201704")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb2_J201804")
                    cDataLIne &= "," & DBCd("tb2_J201904")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb2_J201005")), "", If(DBCd("tb2_J201005") <> "", """" & Replace(DBCd("tb2_J201005"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb2_J201105")
                    cDataLIne &= "," & DBCd("tb2_J201205")
                    cDataLIne &= "," & DBCd("tb2_J201305")
                    cDataLIne &= "," & DBCd("tb2_J201405")
                    cDataLIne &= "," & DBCd("tb2_J201505")
                    cDataLIne &= "," & DBCd("tb2_J201605")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb2_J201705")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb2_J201805")
                    cDataLIne &= "," & DBCd("tb2_J201905")
                    ' Section 2 group 06 begins, header J2060.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb2_J201006")), "", If(DBCd("tb2_J201006") <> "", """" & Replace(DBCd("tb2_J201006"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb2_J201106")
                    cDataLIne &= "," & DBCd("tb2_J201206")
                    cDataLIne &= "," & DBCd("tb2_J201306")
                    cDataLIne &= "," & DBCd("tb2_J201406")
                    cDataLIne &= "," & DBCd("tb2_J201506")
                    cDataLIne &= "," & DBCd("tb2_J201606")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb2_J201706")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb2_J201806")
                    cDataLIne &= "," & DBCd("tb2_J201906")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb2_J201007")), "", If(DBCd("tb2_J201007") <> "", """" & Replace(DBCd("tb2_J201007"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb2_J201107")
                    cDataLIne &= "," & DBCd("tb2_J201207")
                    cDataLIne &= "," & DBCd("tb2_J201307")
                    cDataLIne &= "," & DBCd("tb2_J201407")
                    cDataLIne &= "," & DBCd("tb2_J201507")
                    cDataLIne &= "," & DBCd("tb2_J201607")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb2_J201707")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb2_J201807")
                    cDataLIne &= "," & DBCd("tb2_J201907")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb2_J201008")), "", If(DBCd("tb2_J201008") <> "", """" & Replace(DBCd("tb2_J201008"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb2_J201108")
                    cDataLIne &= "," & DBCd("tb2_J201208")
                    cDataLIne &= "," & DBCd("tb2_J201308")
                    cDataLIne &= "," & DBCd("tb2_J201408")
                    cDataLIne &= "," & DBCd("tb2_J201508")
                    cDataLIne &= "," & DBCd("tb2_J201608")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb2_J201708")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb2_J201808")
                    cDataLIne &= "," & DBCd("tb2_J201908")
                    ' Section 2 group 09 begins, header J2090.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb2_J201009")), "", If(DBCd("tb2_J201009") <> "", """" & Replace(DBCd("tb2_J201009"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb2_J201109")
                    cDataLIne &= "," & DBCd("tb2_J201209")
                    cDataLIne &= "," & DBCd("tb2_J201309")
                    cDataLIne &= "," & DBCd("tb2_J201409")
                    cDataLIne &= "," & DBCd("tb2_J201509")
                    cDataLIne &= "," & DBCd("tb2_J201609")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb2_J201709")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb2_J201809")
                    ' This is the last tb2 column, header J2099.
                    cDataLIne &= "," & DBCd("tb2_J201909")
                    ' Section 2 lookups also use tb1's NENDO, TCD and HCD, not tb2's values.
                    cDataLIne &= "," & Refer2("JISY09F22", "J2501", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J2502", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J2503", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J2504", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J2505", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J2506", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    ' J2508 directly follows J2506, in step with the header.
                    cDataLIne &= "," & Refer2("JISY09F22", "J2508", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    ' After this lookup the line holds 200 columns: 102 up to the end of section
                    ' 1, plus 98 for section 2.
                    cDataLIne &= "," & Refer2("JISY09F22", "J2509", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    ' Sections 3 and 4 have no field 6, so field 7 follows field 5 directly in
                    ' each group.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb3_J301001")), "", If(DBCd("tb3_J301001") <> "", """" & Replace(DBCd("tb3_J301001"), """", """""") & """", ""))
                    ' Section 3 raw fields start, taken from the tb3 aliases.
                    cDataLIne &= "," & DBCd("tb3_J301101")
                    cDataLIne &= "," & DBCd("tb3_J301201")
                    cDataLIne &= "," & DBCd("tb3_J301301")
                    cDataLIne &= "," & DBCd("tb3_J301401")
                    cDataLIne &= "," & DBCd("tb3_J301501")
                    ' Section 3 group 01 field 7, header J3017. It is written right after field
                    ' 5's raw value.
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb3_J301701")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb3_J301801")
                    cDataLIne &= "," & DBCd("tb3_J301901")
                    ' Section 3 group 02 begins, header J3020.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb3_J301002")), "", If(DBCd("tb3_J301002") <> "", """" & Replace(DBCd("tb3_J301002"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb3_J301102")
                    cDataLIne &= "," & DBCd("tb3_J301202")
                    cDataLIne &= "," & DBCd("tb3_J301302")
                    cDataLIne &= "," & DBCd("tb3_J301402")
                    cDataLIne &= "," & DBCd("tb3_J301502")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb3_J301702")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb3_J301802")
                    cDataLIne &= "," & DBCd("tb3_J301902")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb3_J301003")), "", If(DBCd("tb3_J301003") <> "", """" & Replace(DBCd("tb3_J301003"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb3_J301103")
                    cDataLIne &= "," & DBCd("tb3_J301203")
                    cDataLIne &= "," & DBCd("tb3_J301303")
                    cDataLIne &= "," & DBCd("tb3_J301403")
                    cDataLIne &= "," & DBCd("tb3_J301503")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb3_J301703")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb3_J301803")
                    cDataLIne &= "," & DBCd("tb3_J301903")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb3_J301004")), "", If(DBCd("tb3_J301004") <> "", """" & Replace(DBCd("tb3_J301004"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb3_J301104")
                    cDataLIne &= "," & DBCd("tb3_J301204")
                    cDataLIne &= "," & DBCd("tb3_J301304")
                    cDataLIne &= "," & DBCd("tb3_J301404")
                    cDataLIne &= "," & DBCd("tb3_J301504")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb3_J301704")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb3_J301804")
                    cDataLIne &= "," & DBCd("tb3_J301904")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb3_J301005")), "", If(DBCd("tb3_J301005") <> "", """" & Replace(DBCd("tb3_J301005"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb3_J301105")
                    cDataLIne &= "," & DBCd("tb3_J301205")
                    cDataLIne &= "," & DBCd("tb3_J301305")
                    cDataLIne &= "," & DBCd("tb3_J301405")
                    cDataLIne &= "," & DBCd("tb3_J301505")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb3_J301705")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb3_J301805")
                    cDataLIne &= "," & DBCd("tb3_J301905")
                    ' Section 3 group 06 field 0 is still written and quoted. Only field 6 of each
                    ' group is absent.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb3_J301006")), "", If(DBCd("tb3_J301006") <> "", """" & Replace(DBCd("tb3_J301006"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb3_J301106")
                    cDataLIne &= "," & DBCd("tb3_J301206")
                    cDataLIne &= "," & DBCd("tb3_J301306")
                    cDataLIne &= "," & DBCd("tb3_J301406")
                    cDataLIne &= "," & DBCd("tb3_J301506")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb3_J301706")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb3_J301806")
                    cDataLIne &= "," & DBCd("tb3_J301906")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb3_J301007")), "", If(DBCd("tb3_J301007") <> "", """" & Replace(DBCd("tb3_J301007"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb3_J301107")
                    cDataLIne &= "," & DBCd("tb3_J301207")
                    cDataLIne &= "," & DBCd("tb3_J301307")
                    cDataLIne &= "," & DBCd("tb3_J301407")
                    cDataLIne &= "," & DBCd("tb3_J301507")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb3_J301707")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb3_J301807")
                    cDataLIne &= "," & DBCd("tb3_J301907")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb3_J301008")), "", If(DBCd("tb3_J301008") <> "", """" & Replace(DBCd("tb3_J301008"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb3_J301108")
                    cDataLIne &= "," & DBCd("tb3_J301208")
                    cDataLIne &= "," & DBCd("tb3_J301308")
                    cDataLIne &= "," & DBCd("tb3_J301408")
                    cDataLIne &= "," & DBCd("tb3_J301508")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb3_J301708")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb3_J301808")
                    cDataLIne &= "," & DBCd("tb3_J301908")
                    ' Section 3 group 09 begins, header J3090.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb3_J301009")), "", If(DBCd("tb3_J301009") <> "", """" & Replace(DBCd("tb3_J301009"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb3_J301109")
                    cDataLIne &= "," & DBCd("tb3_J301209")
                    cDataLIne &= "," & DBCd("tb3_J301309")
                    cDataLIne &= "," & DBCd("tb3_J301409")
                    cDataLIne &= "," & DBCd("tb3_J301509")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb3_J301709")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb3_J301809")
                    ' This is the last tb3 column, header J3099.
                    cDataLIne &= "," & DBCd("tb3_J301909")
                    ' Seven lookups, matching the seven section 3 lookup columns in the header.
                    cDataLIne &= "," & Refer2("JISY09F22", "J3501", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J3502", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J3503", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J3504", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J3505", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    ' J3508 follows J3505, with no J3506 and no J3507.
                    cDataLIne &= "," & Refer2("JISY09F22", "J3508", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    ' After this lookup the line holds 288 columns, 200 plus 81 plus 7.
                    cDataLIne &= "," & Refer2("JISY09F22", "J3509", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    ' Section 4 uses the same 9-field group pattern as section 3.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb4_J401001")), "", If(DBCd("tb4_J401001") <> "", """" & Replace(DBCd("tb4_J401001"), """", """""") & """", ""))
                    ' Section 4 raw fields start, taken from the tb4 aliases.
                    cDataLIne &= "," & DBCd("tb4_J401101")
                    cDataLIne &= "," & DBCd("tb4_J401201")
                    cDataLIne &= "," & DBCd("tb4_J401301")
                    cDataLIne &= "," & DBCd("tb4_J401401")
                    cDataLIne &= "," & DBCd("tb4_J401501")
                    ' Section 4 group 01 field 7, header J4017, truncated to four decimals like
                    ' every other field 7.
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb4_J401701")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb4_J401801")
                    cDataLIne &= "," & DBCd("tb4_J401901")
                    ' Section 4 group 02 begins, header J4020.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb4_J401002")), "", If(DBCd("tb4_J401002") <> "", """" & Replace(DBCd("tb4_J401002"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb4_J401102")
                    cDataLIne &= "," & DBCd("tb4_J401202")
                    cDataLIne &= "," & DBCd("tb4_J401302")
                    cDataLIne &= "," & DBCd("tb4_J401402")
                    cDataLIne &= "," & DBCd("tb4_J401502")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb4_J401702")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb4_J401802")
                    cDataLIne &= "," & DBCd("tb4_J401902")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb4_J401003")), "", If(DBCd("tb4_J401003") <> "", """" & Replace(DBCd("tb4_J401003"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb4_J401103")
                    cDataLIne &= "," & DBCd("tb4_J401203")
                    cDataLIne &= "," & DBCd("tb4_J401303")
                    cDataLIne &= "," & DBCd("tb4_J401403")
                    cDataLIne &= "," & DBCd("tb4_J401503")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb4_J401703")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb4_J401803")
                    cDataLIne &= "," & DBCd("tb4_J401903")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb4_J401004")), "", If(DBCd("tb4_J401004") <> "", """" & Replace(DBCd("tb4_J401004"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb4_J401104")
                    cDataLIne &= "," & DBCd("tb4_J401204")
                    cDataLIne &= "," & DBCd("tb4_J401304")
                    cDataLIne &= "," & DBCd("tb4_J401404")
                    cDataLIne &= "," & DBCd("tb4_J401504")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb4_J401704")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb4_J401804")
                    cDataLIne &= "," & DBCd("tb4_J401904")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb4_J401005")), "", If(DBCd("tb4_J401005") <> "", """" & Replace(DBCd("tb4_J401005"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb4_J401105")
                    cDataLIne &= "," & DBCd("tb4_J401205")
                    cDataLIne &= "," & DBCd("tb4_J401305")
                    cDataLIne &= "," & DBCd("tb4_J401405")
                    cDataLIne &= "," & DBCd("tb4_J401505")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb4_J401705")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb4_J401805")
                    cDataLIne &= "," & DBCd("tb4_J401905")
                    ' Section 4 group 06 begins, header J4060.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb4_J401006")), "", If(DBCd("tb4_J401006") <> "", """" & Replace(DBCd("tb4_J401006"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb4_J401106")
                    cDataLIne &= "," & DBCd("tb4_J401206")
                    cDataLIne &= "," & DBCd("tb4_J401306")
                    cDataLIne &= "," & DBCd("tb4_J401406")
                    cDataLIne &= "," & DBCd("tb4_J401506")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb4_J401706")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb4_J401806")
                    cDataLIne &= "," & DBCd("tb4_J401906")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb4_J401007")), "", If(DBCd("tb4_J401007") <> "", """" & Replace(DBCd("tb4_J401007"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb4_J401107")
                    cDataLIne &= "," & DBCd("tb4_J401207")
                    cDataLIne &= "," & DBCd("tb4_J401307")
                    cDataLIne &= "," & DBCd("tb4_J401407")
                    cDataLIne &= "," & DBCd("tb4_J401507")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb4_J401707")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb4_J401807")
                    cDataLIne &= "," & DBCd("tb4_J401907")
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb4_J401008")), "", If(DBCd("tb4_J401008") <> "", """" & Replace(DBCd("tb4_J401008"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb4_J401108")
                    cDataLIne &= "," & DBCd("tb4_J401208")
                    cDataLIne &= "," & DBCd("tb4_J401308")
                    cDataLIne &= "," & DBCd("tb4_J401408")
                    cDataLIne &= "," & DBCd("tb4_J401508")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb4_J401708")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb4_J401808")
                    cDataLIne &= "," & DBCd("tb4_J401908")
                    ' Section 4 group 09 begins, header J4090.
                    cDataLIne &= "," & If(IsDBNull(DBCd("tb4_J401009")), "", If(DBCd("tb4_J401009") <> "", """" & Replace(DBCd("tb4_J401009"), """", """""") & """", ""))
                    cDataLIne &= "," & DBCd("tb4_J401109")
                    cDataLIne &= "," & DBCd("tb4_J401209")
                    cDataLIne &= "," & DBCd("tb4_J401309")
                    cDataLIne &= "," & DBCd("tb4_J401409")
                    cDataLIne &= "," & DBCd("tb4_J401509")
                    cDataLIne &= "," & (decimal.Divide(Fix(decimal.Parse(DBCd("tb4_J401709")) * 10000), 10000)).ToString("0.0000")
                    cDataLIne &= "," & DBCd("tb4_J401809")
                    ' This is the last tb4 column, header J4099.
                    cDataLIne &= "," & DBCd("tb4_J401909")
                    ' The last seven columns. After these, the line should hold the same 376
                    ' columns as the header.
                    cDataLIne &= "," & Refer2("JISY09F22", "J4501", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J4502", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J4503", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J4504", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J4505", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    cDataLIne &= "," & Refer2("JISY09F22", "J4508", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    ' J4509 is column 376 and the last one in the line. Nothing is appended after
                    ' it, so the line ends without a trailing comma.
                    cDataLIne &= "," & Refer2("JISY09F22", "J4509", "NENDO='" & DBCd("tb1_NENDO") & "' AND " & "TCD" & "=" & DBCd("tb1_TCD") & " AND " & "HCD" & "=" & DBCd("tb1_HCD"))
                    ' Data lines pass through CNM_CUT before writing. The header line is written
                    ' without it.
                    objFs.WriteLine(CNM_CUT(cDataLIne))
                    ' Counted only after the line has been written. A failure while building a
                    ' line leaves that line out of the count.
                    cCNT += 1

                Loop While DBCd.Read

            End If

            ' This is the normal close. Clearing FO afterwards stops the Finally block from
            ' closing the writer a second time.
            objFs.Close()
            FO = False


        Catch ex As Exception
            ' Wraps the error with the method name as a message prefix and keeps the original as
            ' the inner exception. The Finally block below still runs before the new exception
            ' leaves.
            Throw New Exception("JY08021F1CV " & ex.Message, ex)
        Finally
            ' The writer must be closed before the delete below. File.Delete on a file still held
            ' open by the writer could fail.
            If FO = True Then
                ' Reached only when an exception left the writer open. Closing flushes the lines
                ' already written, so a partial file holds every complete line counted so far.
                objFs.Close()
            End If
            ' With zero data lines, the header-only file is removed. After an exception partway
            ' through, any lines already counted keep the partial file.
            If cCNT = 0 And IO.File.Exists(pPATH) = True Then
                ' cCNT = 0 covers both an empty result and a failure before the first data line
                ' was written. VB's And, unlike AndAlso, evaluates File.Exists even when cCNT is
                ' not zero.
                IO.File.Delete(pPATH)
            Else
                ' Adds to the running total in JISCNT, which is not reset here. After a mid-export
                ' exception, the lines written so far are still added.
                JISCNT = JISCNT + cCNT
            End If
            ' The reader is disposed on every path out, including after an exception. The check
            ' guards the case where the query itself threw before assigning DBCd.
            If Not (DBCd Is Nothing) Then
                ' The reader is released last, after the writer has been closed and the file has
                ' been either deleted or counted.
                DBCd.Dispose()
            End If
        End Try

        ' Reached only when no exception was thrown. A deleted empty file also returns True, so
        ' callers must check the file or JISCNT to know whether anything was exported.
        Return True
    End Function

End Class
