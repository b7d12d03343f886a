' Exports every key (HCD, NENDO, TCD) found in all four tables JISYFINP1 to JISYFINP4 to a CSV
' file at pPATH. The file uses code page 932 and has one header line plus one line per joined row.
' A single large SELECT aliases every column by table. The function writes a fixed header, then
' walks the reader and builds each line field by field. For each row it also calls Refer2 on
' JISY08F22D and Refer on 保険者マスタ. On exit it deletes a file that received no data lines, or adds
' the number of lines written to JISCNT.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    '''国 影響額（その1）CSV
    ''' </summary>
    Function JY07023F1CV(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The forward-only reader over the joined result. It starts as Nothing so the Finally
        ' block can tell whether ExecuteSql2 returned a reader before disposing it; if the header
        ' write fails first, it stays Nothing.
        Dim p_res As OdbcDataReader = Nothing
        ' Holds the SELECT text. It is built once by the appends below, completed by the ORDER BY
        ' clause, and passed unchanged to ExecuteSql2.
        Dim strSql As String = ""
        ' Despite its name, this holds one CSV output line, not SQL. It is reset to empty at the
        ' top of each loop pass so the previous row's fields cannot carry into the next line.
        Dim strsql1 As String = ""
        ' Tracks whether sw still needs closing. It becomes True right after the writer is created
        ' and returns to False only after the normal Close at the end of the Try. The Finally
        ' block therefore closes the file once on either the success or the failure path.
        Dim bolFileOpen As Boolean = False
        ' Counts data lines written, not the header. The Finally block uses it twice: a zero count
        ' with an existing file triggers deletion, and otherwise it is added to JISCNT. It is
        ' incremented only after a line is written, so it matches the data lines on disk.
        Dim intSuu As Integer = 0

        ' Every selected column is aliased as table alias, underscore, column name; for example
        ' tb1.J101701 becomes tb1_J101701. This lets the reader address columns from four tables
        ' without name clashes, and every p_res lookup below depends on these exact alias strings.
        ' Renaming an alias here without changing the row code makes that lookup fail at run time.
        strSql = "SELECT "

        ' The key columns are read from tb1 only. The join conditions make the other tables' keys
        ' equal to these. TCD is never written to the CSV itself; it appears only inside the Refer
        ' and Refer2 condition strings.
        strSql += " tb1.TCD As tb1_TCD"
        ' NENDO is used twice per row: GetWareki2 formats it for the first CSV field, and it is
        ' quoted as a string literal in every JISY08F22D condition.
        strSql += ",tb1.NENDO As tb1_NENDO"
        ' HCD feeds the zero-padded second CSV field and appears unquoted in the 保険者マスタ and
        ' JISY08F22D conditions.
        strSql += ",tb1.HCD As tb1_HCD"

        ' tb1 columns follow the pattern J10, position digit, 0, group number: 9 groups (01 to 09)
        ' of 10 positions (0 to 9), 90 columns. The header relabels each as J1, group digit,
        ' position digit. So J101701 becomes J1017, J101704 becomes J1047 and J101909 becomes
        ' J1099. The select list, header and row code list groups in the same order. A column
        ' added or removed must change in all three places or the CSV fields shift against their
        ' labels.
        strSql += ",tb1.J101001 As tb1_J101001"
        strSql += ",tb1.J101101 As tb1_J101101"
        strSql += ",tb1.J101201 As tb1_J101201"
        strSql += ",tb1.J101301 As tb1_J101301"
        strSql += ",tb1.J101401 As tb1_J101401"
        strSql += ",tb1.J101501 As tb1_J101501"
        strSql += ",tb1.J101601 As tb1_J101601"
        strSql += ",tb1.J101701 As tb1_J101701"
        strSql += ",tb1.J101801 As tb1_J101801"
        strSql += ",tb1.J101901 As tb1_J101901"
        ' Group 02 starts here. Its columns end in 02 and become header labels J1020 to J1029;
        ' within each group, positions run 0 to 9.
        strSql += ",tb1.J101002 As tb1_J101002"
        strSql += ",tb1.J101102 As tb1_J101102"
        strSql += ",tb1.J101202 As tb1_J101202"
        strSql += ",tb1.J101302 As tb1_J101302"
        strSql += ",tb1.J101402 As tb1_J101402"
        strSql += ",tb1.J101502 As tb1_J101502"
        strSql += ",tb1.J101602 As tb1_J101602"
        strSql += ",tb1.J101702 As tb1_J101702"
        strSql += ",tb1.J101802 As tb1_J101802"
        strSql += ",tb1.J101902 As tb1_J101902"
        strSql += ",tb1.J101003 As tb1_J101003"
        strSql += ",tb1.J101103 As tb1_J101103"
        strSql += ",tb1.J101203 As tb1_J101203"
        strSql += ",tb1.J101303 As tb1_J101303"
        strSql += ",tb1.J101403 As tb1_J101403"
        strSql += ",tb1.J101503 As tb1_J101503"
        strSql += ",tb1.J101603 As tb1_J101603"
        strSql += ",tb1.J101703 As tb1_J101703"
        strSql += ",tb1.J101803 As tb1_J101803"
        strSql += ",tb1.J101903 As tb1_J101903"
        strSql += ",tb1.J101004 As tb1_J101004"
        strSql += ",tb1.J101104 As tb1_J101104"
        strSql += ",tb1.J101204 As tb1_J101204"
        strSql += ",tb1.J101304 As tb1_J101304"
        strSql += ",tb1.J101404 As tb1_J101404"
        strSql += ",tb1.J101504 As tb1_J101504"
        strSql += ",tb1.J101604 As tb1_J101604"
        strSql += ",tb1.J101704 As tb1_J101704"
        strSql += ",tb1.J101804 As tb1_J101804"
        strSql += ",tb1.J101904 As tb1_J101904"
        strSql += ",tb1.J101005 As tb1_J101005"
        strSql += ",tb1.J101105 As tb1_J101105"
        strSql += ",tb1.J101205 As tb1_J101205"
        strSql += ",tb1.J101305 As tb1_J101305"
        strSql += ",tb1.J101405 As tb1_J101405"
        strSql += ",tb1.J101505 As tb1_J101505"
        strSql += ",tb1.J101605 As tb1_J101605"
        strSql += ",tb1.J101705 As tb1_J101705"
        strSql += ",tb1.J101805 As tb1_J101805"
        strSql += ",tb1.J101905 As tb1_J101905"
        strSql += ",tb1.J101006 As tb1_J101006"
        strSql += ",tb1.J101106 As tb1_J101106"
        strSql += ",tb1.J101206 As tb1_J101206"
        strSql += ",tb1.J101306 As tb1_J101306"
        strSql += ",tb1.J101406 As tb1_J101406"
        strSql += ",tb1.J101506 As tb1_J101506"
        strSql += ",tb1.J101606 As tb1_J101606"
        strSql += ",tb1.J101706 As tb1_J101706"
        strSql += ",tb1.J101806 As tb1_J101806"
        strSql += ",tb1.J101906 As tb1_J101906"
        strSql += ",tb1.J101007 As tb1_J101007"
        strSql += ",tb1.J101107 As tb1_J101107"
        strSql += ",tb1.J101207 As tb1_J101207"
        strSql += ",tb1.J101307 As tb1_J101307"
        strSql += ",tb1.J101407 As tb1_J101407"
        strSql += ",tb1.J101507 As tb1_J101507"
        strSql += ",tb1.J101607 As tb1_J101607"
        strSql += ",tb1.J101707 As tb1_J101707"
        strSql += ",tb1.J101807 As tb1_J101807"
        strSql += ",tb1.J101907 As tb1_J101907"
        strSql += ",tb1.J101008 As tb1_J101008"
        strSql += ",tb1.J101108 As tb1_J101108"
        strSql += ",tb1.J101208 As tb1_J101208"
        strSql += ",tb1.J101308 As tb1_J101308"
        strSql += ",tb1.J101408 As tb1_J101408"
        strSql += ",tb1.J101508 As tb1_J101508"
        strSql += ",tb1.J101608 As tb1_J101608"
        strSql += ",tb1.J101708 As tb1_J101708"
        strSql += ",tb1.J101808 As tb1_J101808"
        strSql += ",tb1.J101908 As tb1_J101908"
        ' Group 09 closes the tb1 part of the select; J101909 is the last tb1 column and maps to
        ' header J1099.
        strSql += ",tb1.J101009 As tb1_J101009"
        strSql += ",tb1.J101109 As tb1_J101109"
        strSql += ",tb1.J101209 As tb1_J101209"
        strSql += ",tb1.J101309 As tb1_J101309"
        strSql += ",tb1.J101409 As tb1_J101409"
        strSql += ",tb1.J101509 As tb1_J101509"
        strSql += ",tb1.J101609 As tb1_J101609"
        strSql += ",tb1.J101709 As tb1_J101709"
        strSql += ",tb1.J101809 As tb1_J101809"
        strSql += ",tb1.J101909 As tb1_J101909"

        ' tb2 uses the same layout as tb1 under the J20 prefix: 9 groups of 10 positions, 90
        ' columns. For example, J201305 maps to header J2053 and J201709 to J2097.
        strSql += ",tb2.J201001 As tb2_J201001"
        strSql += ",tb2.J201101 As tb2_J201101"
        strSql += ",tb2.J201201 As tb2_J201201"
        strSql += ",tb2.J201301 As tb2_J201301"
        strSql += ",tb2.J201401 As tb2_J201401"
        strSql += ",tb2.J201501 As tb2_J201501"
        strSql += ",tb2.J201601 As tb2_J201601"
        strSql += ",tb2.J201701 As tb2_J201701"
        strSql += ",tb2.J201801 As tb2_J201801"
        strSql += ",tb2.J201901 As tb2_J201901"
        strSql += ",tb2.J201002 As tb2_J201002"
        strSql += ",tb2.J201102 As tb2_J201102"
        strSql += ",tb2.J201202 As tb2_J201202"
        strSql += ",tb2.J201302 As tb2_J201302"
        strSql += ",tb2.J201402 As tb2_J201402"
        strSql += ",tb2.J201502 As tb2_J201502"
        strSql += ",tb2.J201602 As tb2_J201602"
        strSql += ",tb2.J201702 As tb2_J201702"
        strSql += ",tb2.J201802 As tb2_J201802"
        strSql += ",tb2.J201902 As tb2_J201902"
        strSql += ",tb2.J201003 As tb2_J201003"
        strSql += ",tb2.J201103 As tb2_J201103"
        strSql += ",tb2.J201203 As tb2_J201203"
        strSql += ",tb2.J201303 As tb2_J201303"
        strSql += ",tb2.J201403 As tb2_J201403"
        strSql += ",tb2.J201503 As tb2_J201503"
        strSql += ",tb2.J201603 As tb2_J201603"
        strSql += ",tb2.J201703 As tb2_J201703"
        strSql += ",tb2.J201803 As tb2_J201803"
        strSql += ",tb2.J201903 As tb2_J201903"
        strSql += ",tb2.J201004 As tb2_J201004"
        strSql += ",tb2.J201104 As tb2_J201104"
        strSql += ",tb2.J201204 As tb2_J201204"
        strSql += ",tb2.J201304 As tb2_J201304"
        strSql += ",tb2.J201404 As tb2_J201404"
        strSql += ",tb2.J201504 As tb2_J201504"
        strSql += ",tb2.J201604 As tb2_J201604"
        strSql += ",tb2.J201704 As tb2_J201704"
        strSql += ",tb2.J201804 As tb2_J201804"
        strSql += ",tb2.J201904 As tb2_J201904"
        strSql += ",tb2.J201005 As tb2_J201005"
        strSql += ",tb2.J201105 As tb2_J201105"
        strSql += ",tb2.J201205 As tb2_J201205"
        strSql += ",tb2.J201305 As tb2_J201305"
        strSql += ",tb2.J201405 As tb2_J201405"
        strSql += ",tb2.J201505 As tb2_J201505"
        strSql += ",tb2.J201605 As tb2_J201605"
        strSql += ",tb2.J201705 As tb2_J201705"
        strSql += ",tb2.J201805 As tb2_J201805"
        strSql += ",tb2.J201905 As tb2_J201905"
        ' tb2 group 06 maps to header J2060 to J2069. As in every tb2 group, position 0 is text
        ' and position 7 is truncated to four decimals in the row code.
        strSql += ",tb2.J201006 As tb2_J201006"
        strSql += ",tb2.J201106 As tb2_J201106"
        strSql += ",tb2.J201206 As tb2_J201206"
        strSql += ",tb2.J201306 As tb2_J201306"
        strSql += ",tb2.J201406 As tb2_J201406"
        strSql += ",tb2.J201506 As tb2_J201506"
        strSql += ",tb2.J201606 As tb2_J201606"
        strSql += ",tb2.J201706 As tb2_J201706"
        strSql += ",tb2.J201806 As tb2_J201806"
        strSql += ",tb2.J201906 As tb2_J201906"
        strSql += ",tb2.J201007 As tb2_J201007"
        strSql += ",tb2.J201107 As tb2_J201107"
        strSql += ",tb2.J201207 As tb2_J201207"
        strSql += ",tb2.J201307 As tb2_J201307"
        strSql += ",tb2.J201407 As tb2_J201407"
        strSql += ",tb2.J201507 As tb2_J201507"
        strSql += ",tb2.J201607 As tb2_J201607"
        strSql += ",tb2.J201707 As tb2_J201707"
        strSql += ",tb2.J201807 As tb2_J201807"
        strSql += ",tb2.J201907 As tb2_J201907"
        strSql += ",tb2.J201008 As tb2_J201008"
        strSql += ",tb2.J201108 As tb2_J201108"
        strSql += ",tb2.J201208 As tb2_J201208"
        strSql += ",tb2.J201308 As tb2_J201308"
        strSql += ",tb2.J201408 As tb2_J201408"
        strSql += ",tb2.J201508 As tb2_J201508"
        strSql += ",tb2.J201608 As tb2_J201608"
        strSql += ",tb2.J201708 As tb2_J201708"
        strSql += ",tb2.J201808 As tb2_J201808"
        strSql += ",tb2.J201908 As tb2_J201908"
        strSql += ",tb2.J201009 As tb2_J201009"
        strSql += ",tb2.J201109 As tb2_J201109"
        strSql += ",tb2.J201209 As tb2_J201209"
        strSql += ",tb2.J201309 As tb2_J201309"
        strSql += ",tb2.J201409 As tb2_J201409"
        strSql += ",tb2.J201509 As tb2_J201509"
        strSql += ",tb2.J201609 As tb2_J201609"
        strSql += ",tb2.J201709 As tb2_J201709"
        strSql += ",tb2.J201809 As tb2_J201809"
        strSql += ",tb2.J201909 As tb2_J201909"

        ' tb3 has no position 6: no J3016xx column is selected, and the header likewise lacks
        ' J3016, J3026 up to J3096. Each tb3 group therefore contributes 9 fields instead of 10,
        ' 81 columns in all. Position 7 comes straight after position 5 in both the select list
        ' and the row code.
        strSql += ",tb3.J301001 As tb3_J301001"
        strSql += ",tb3.J301101 As tb3_J301101"
        strSql += ",tb3.J301201 As tb3_J301201"
        strSql += ",tb3.J301301 As tb3_J301301"
        strSql += ",tb3.J301401 As tb3_J301401"
        strSql += ",tb3.J301501 As tb3_J301501"
        strSql += ",tb3.J301701 As tb3_J301701"
        strSql += ",tb3.J301801 As tb3_J301801"
        strSql += ",tb3.J301901 As tb3_J301901"
        strSql += ",tb3.J301002 As tb3_J301002"
        strSql += ",tb3.J301102 As tb3_J301102"
        strSql += ",tb3.J301202 As tb3_J301202"
        strSql += ",tb3.J301302 As tb3_J301302"
        strSql += ",tb3.J301402 As tb3_J301402"
        strSql += ",tb3.J301502 As tb3_J301502"
        strSql += ",tb3.J301702 As tb3_J301702"
        strSql += ",tb3.J301802 As tb3_J301802"
        strSql += ",tb3.J301902 As tb3_J301902"
        strSql += ",tb3.J301003 As tb3_J301003"
        strSql += ",tb3.J301103 As tb3_J301103"
        strSql += ",tb3.J301203 As tb3_J301203"
        strSql += ",tb3.J301303 As tb3_J301303"
        strSql += ",tb3.J301403 As tb3_J301403"
        strSql += ",tb3.J301503 As tb3_J301503"
        strSql += ",tb3.J301703 As tb3_J301703"
        strSql += ",tb3.J301803 As tb3_J301803"
        strSql += ",tb3.J301903 As tb3_J301903"
        strSql += ",tb3.J301004 As tb3_J301004"
        strSql += ",tb3.J301104 As tb3_J301104"
        strSql += ",tb3.J301204 As tb3_J301204"
        strSql += ",tb3.J301304 As tb3_J301304"
        strSql += ",tb3.J301404 As tb3_J301404"
        strSql += ",tb3.J301504 As tb3_J301504"
        strSql += ",tb3.J301704 As tb3_J301704"
        strSql += ",tb3.J301804 As tb3_J301804"
        strSql += ",tb3.J301904 As tb3_J301904"
        strSql += ",tb3.J301005 As tb3_J301005"
        strSql += ",tb3.J301105 As tb3_J301105"
        strSql += ",tb3.J301205 As tb3_J301205"
        strSql += ",tb3.J301305 As tb3_J301305"
        strSql += ",tb3.J301405 As tb3_J301405"
        strSql += ",tb3.J301505 As tb3_J301505"
        strSql += ",tb3.J301705 As tb3_J301705"
        strSql += ",tb3.J301805 As tb3_J301805"
        strSql += ",tb3.J301905 As tb3_J301905"
        ' tb3 group 06 maps to header J3060 to J3069, still without J3066.
        strSql += ",tb3.J301006 As tb3_J301006"
        strSql += ",tb3.J301106 As tb3_J301106"
        strSql += ",tb3.J301206 As tb3_J301206"
        strSql += ",tb3.J301306 As tb3_J301306"
        strSql += ",tb3.J301406 As tb3_J301406"
        strSql += ",tb3.J301506 As tb3_J301506"
        strSql += ",tb3.J301706 As tb3_J301706"
        strSql += ",tb3.J301806 As tb3_J301806"
        strSql += ",tb3.J301906 As tb3_J301906"
        strSql += ",tb3.J301007 As tb3_J301007"
        strSql += ",tb3.J301107 As tb3_J301107"
        strSql += ",tb3.J301207 As tb3_J301207"
        strSql += ",tb3.J301307 As tb3_J301307"
        strSql += ",tb3.J301407 As tb3_J301407"
        strSql += ",tb3.J301507 As tb3_J301507"
        strSql += ",tb3.J301707 As tb3_J301707"
        strSql += ",tb3.J301807 As tb3_J301807"
        strSql += ",tb3.J301907 As tb3_J301907"
        strSql += ",tb3.J301008 As tb3_J301008"
        strSql += ",tb3.J301108 As tb3_J301108"
        strSql += ",tb3.J301208 As tb3_J301208"
        strSql += ",tb3.J301308 As tb3_J301308"
        strSql += ",tb3.J301408 As tb3_J301408"
        strSql += ",tb3.J301508 As tb3_J301508"
        strSql += ",tb3.J301708 As tb3_J301708"
        strSql += ",tb3.J301808 As tb3_J301808"
        strSql += ",tb3.J301908 As tb3_J301908"
        strSql += ",tb3.J301009 As tb3_J301009"
        strSql += ",tb3.J301109 As tb3_J301109"
        strSql += ",tb3.J301209 As tb3_J301209"
        strSql += ",tb3.J301309 As tb3_J301309"
        strSql += ",tb3.J301409 As tb3_J301409"
        strSql += ",tb3.J301509 As tb3_J301509"
        strSql += ",tb3.J301709 As tb3_J301709"
        strSql += ",tb3.J301809 As tb3_J301809"
        strSql += ",tb3.J301909 As tb3_J301909"

        ' tb4 mirrors tb3: positions 0 to 5 and 7 to 9 in each of its 9 groups, 81 columns in all.
        ' The header block J4010 to J4099 has the same gaps at every label ending in 6.
        strSql += ",tb4.J401001 As tb4_J401001"
        strSql += ",tb4.J401101 As tb4_J401101"
        strSql += ",tb4.J401201 As tb4_J401201"
        strSql += ",tb4.J401301 As tb4_J401301"
        strSql += ",tb4.J401401 As tb4_J401401"
        strSql += ",tb4.J401501 As tb4_J401501"
        strSql += ",tb4.J401701 As tb4_J401701"
        strSql += ",tb4.J401801 As tb4_J401801"
        strSql += ",tb4.J401901 As tb4_J401901"
        strSql += ",tb4.J401002 As tb4_J401002"
        strSql += ",tb4.J401102 As tb4_J401102"
        strSql += ",tb4.J401202 As tb4_J401202"
        strSql += ",tb4.J401302 As tb4_J401302"
        strSql += ",tb4.J401402 As tb4_J401402"
        strSql += ",tb4.J401502 As tb4_J401502"
        strSql += ",tb4.J401702 As tb4_J401702"
        strSql += ",tb4.J401802 As tb4_J401802"
        strSql += ",tb4.J401902 As tb4_J401902"
        strSql += ",tb4.J401003 As tb4_J401003"
        strSql += ",tb4.J401103 As tb4_J401103"
        strSql += ",tb4.J401203 As tb4_J401203"
        strSql += ",tb4.J401303 As tb4_J401303"
        strSql += ",tb4.J401403 As tb4_J401403"
        strSql += ",tb4.J401503 As tb4_J401503"
        strSql += ",tb4.J401703 As tb4_J401703"
        strSql += ",tb4.J401803 As tb4_J401803"
        strSql += ",tb4.J401903 As tb4_J401903"
        strSql += ",tb4.J401004 As tb4_J401004"
        strSql += ",tb4.J401104 As tb4_J401104"
        strSql += ",tb4.J401204 As tb4_J401204"
        strSql += ",tb4.J401304 As tb4_J401304"
        strSql += ",tb4.J401404 As tb4_J401404"
        strSql += ",tb4.J401504 As tb4_J401504"
        strSql += ",tb4.J401704 As tb4_J401704"
        strSql += ",tb4.J401804 As tb4_J401804"
        strSql += ",tb4.J401904 As tb4_J401904"
        strSql += ",tb4.J401005 As tb4_J401005"
        strSql += ",tb4.J401105 As tb4_J401105"
        strSql += ",tb4.J401205 As tb4_J401205"
        strSql += ",tb4.J401305 As tb4_J401305"
        strSql += ",tb4.J401405 As tb4_J401405"
        strSql += ",tb4.J401505 As tb4_J401505"
        strSql += ",tb4.J401705 As tb4_J401705"
        strSql += ",tb4.J401805 As tb4_J401805"
        strSql += ",tb4.J401905 As tb4_J401905"
        strSql += ",tb4.J401006 As tb4_J401006"
        strSql += ",tb4.J401106 As tb4_J401106"
        strSql += ",tb4.J401206 As tb4_J401206"
        strSql += ",tb4.J401306 As tb4_J401306"
        strSql += ",tb4.J401406 As tb4_J401406"
        strSql += ",tb4.J401506 As tb4_J401506"
        strSql += ",tb4.J401706 As tb4_J401706"
        strSql += ",tb4.J401806 As tb4_J401806"
        strSql += ",tb4.J401906 As tb4_J401906"
        strSql += ",tb4.J401007 As tb4_J401007"
        strSql += ",tb4.J401107 As tb4_J401107"
        strSql += ",tb4.J401207 As tb4_J401207"
        strSql += ",tb4.J401307 As tb4_J401307"
        strSql += ",tb4.J401407 As tb4_J401407"
        strSql += ",tb4.J401507 As tb4_J401507"
        strSql += ",tb4.J401707 As tb4_J401707"
        strSql += ",tb4.J401807 As tb4_J401807"
        strSql += ",tb4.J401907 As tb4_J401907"
        strSql += ",tb4.J401008 As tb4_J401008"
        strSql += ",tb4.J401108 As tb4_J401108"
        strSql += ",tb4.J401208 As tb4_J401208"
        strSql += ",tb4.J401308 As tb4_J401308"
        strSql += ",tb4.J401408 As tb4_J401408"
        strSql += ",tb4.J401508 As tb4_J401508"
        strSql += ",tb4.J401708 As tb4_J401708"
        strSql += ",tb4.J401808 As tb4_J401808"
        strSql += ",tb4.J401908 As tb4_J401908"
        strSql += ",tb4.J401009 As tb4_J401009"
        strSql += ",tb4.J401109 As tb4_J401109"
        strSql += ",tb4.J401209 As tb4_J401209"
        strSql += ",tb4.J401309 As tb4_J401309"
        strSql += ",tb4.J401409 As tb4_J401409"
        strSql += ",tb4.J401509 As tb4_J401509"
        strSql += ",tb4.J401709 As tb4_J401709"
        strSql += ",tb4.J401809 As tb4_J401809"
        strSql += ",tb4.J401909 As tb4_J401909"

        ' Rows are matched on HCD, NENDO and TCD.
        strSql += " from JISYFINP1 As tb1 "
        ' These are inner joins, so a key present in JISYFINP1 but missing from any of JISYFINP2
        ' to JISYFINP4 produces no result row. Such a key does not appear in the CSV at all. A
        ' duplicate key in any joined table multiplies the output lines for that key.
        strSql += " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        strSql += " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        strSql += " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"

        ' Sorting uses NENDO then HCD only, so rows sharing both but differing in TCD come back in
        ' whatever order the database returns. The output lines follow this order directly, one
        ' line per row.
        strSql += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "


        ' The result is set False before any file work and becomes True only at the last
        ' statement, after the Try block finishes. Every failure surfaces as an exception rather
        ' than a False return, so a caller that gets a return value has a completed export.
        JY07023F1CV = False

        Dim wrEncoding As System.Text.Encoding
        ' Code page 932 is the Windows Japanese (Shift_JIS) code page. The Japanese header labels,
        ' GetWareki2 output and insurer names are encoded with it, so anything reading the file
        ' must decode it with the same code page.
        wrEncoding = System.Text.Encoding.GetEncoding(932)

        ' Append is False, so an existing file at pPATH is truncated and rewritten from the start.
        ' The writer is created before the Try. If the path is invalid or locked, that exception
        ' reaches the caller without the JY07023F1CV prefix, and the Finally cleanup does not run.
        Dim sw As New System.IO.StreamWriter(pPATH, False, wrEncoding)
        bolFileOpen = True
        Try

            'ファイル作成(Insert）
            Dim wkcsv As String = ""

            ' The header line names each CSV field in output order: three key fields, J0151, then
            ' one block per table, each followed by its JISY08F22D block. Each label is quoted by
            ' doubling the quote characters inside the VB literal. For example, the literal
            ' """年度""" writes "年度" including the quotes.
            wkcsv = ""
            wkcsv += """年度"""                 '1:TCD 年度
            wkcsv += ",""保険者番号"""          '2:TCD 保険者番号
            wkcsv += ",""保険者名"""            '3:TCD 保険者名
            ' J0151 is one value per row, fetched from JISY08F22D rather than from the joined
            ' tables; it is the only field truncated to eight decimals.
            wkcsv += ",""J0151"""               '4:
            ' J1010 to J1099 label the 90 tb1 columns. The tens digit is the group (the column's
            ' last two digits) and the units digit is the position, so J1047 comes from
            ' tb1_J101704.
            wkcsv += ",""J1010"""
            wkcsv += ",""J1011"""
            wkcsv += ",""J1012"""
            wkcsv += ",""J1013"""
            wkcsv += ",""J1014"""
            wkcsv += ",""J1015"""
            wkcsv += ",""J1016"""
            wkcsv += ",""J1017"""
            wkcsv += ",""J1018"""
            wkcsv += ",""J1019"""
            wkcsv += ",""J1020"""
            wkcsv += ",""J1021"""
            wkcsv += ",""J1022"""
            wkcsv += ",""J1023"""
            wkcsv += ",""J1024"""
            wkcsv += ",""J1025"""
            wkcsv += ",""J1026"""
            wkcsv += ",""J1027"""
            wkcsv += ",""J1028"""
            wkcsv += ",""J1029"""
            wkcsv += ",""J1030"""
            wkcsv += ",""J1031"""
            wkcsv += ",""J1032"""
            wkcsv += ",""J1033"""
            wkcsv += ",""J1034"""
            wkcsv += ",""J1035"""
            wkcsv += ",""J1036"""
            wkcsv += ",""J1037"""
            wkcsv += ",""J1038"""
            wkcsv += ",""J1039"""
            wkcsv += ",""J1040"""
            wkcsv += ",""J1041"""
            wkcsv += ",""J1042"""
            wkcsv += ",""J1043"""
            wkcsv += ",""J1044"""
            wkcsv += ",""J1045"""
            wkcsv += ",""J1046"""
            wkcsv += ",""J1047"""
            wkcsv += ",""J1048"""
            wkcsv += ",""J1049"""
            wkcsv += ",""J1050"""
            wkcsv += ",""J1051"""
            wkcsv += ",""J1052"""
            wkcsv += ",""J1053"""
            wkcsv += ",""J1054"""
            wkcsv += ",""J1055"""
            wkcsv += ",""J1056"""
            wkcsv += ",""J1057"""
            wkcsv += ",""J1058"""
            wkcsv += ",""J1059"""
            ' J1060 to J1069 correspond to tb1 group 06. Unlike in tb3 and tb4, position 6 exists
            ' here, so J1066 is present.
            wkcsv += ",""J1060"""
            wkcsv += ",""J1061"""
            wkcsv += ",""J1062"""
            wkcsv += ",""J1063"""
            wkcsv += ",""J1064"""
            wkcsv += ",""J1065"""
            wkcsv += ",""J1066"""
            wkcsv += ",""J1067"""
            wkcsv += ",""J1068"""
            wkcsv += ",""J1069"""
            wkcsv += ",""J1070"""
            wkcsv += ",""J1071"""
            wkcsv += ",""J1072"""
            wkcsv += ",""J1073"""
            wkcsv += ",""J1074"""
            wkcsv += ",""J1075"""
            wkcsv += ",""J1076"""
            wkcsv += ",""J1077"""
            wkcsv += ",""J1078"""
            wkcsv += ",""J1079"""
            wkcsv += ",""J1080"""
            wkcsv += ",""J1081"""
            wkcsv += ",""J1082"""
            wkcsv += ",""J1083"""
            wkcsv += ",""J1084"""
            wkcsv += ",""J1085"""
            wkcsv += ",""J1086"""
            wkcsv += ",""J1087"""
            wkcsv += ",""J1088"""
            wkcsv += ",""J1089"""
            wkcsv += ",""J1090"""
            wkcsv += ",""J1091"""
            wkcsv += ",""J1092"""
            wkcsv += ",""J1093"""
            wkcsv += ",""J1094"""
            wkcsv += ",""J1095"""
            wkcsv += ",""J1096"""
            wkcsv += ",""J1097"""
            wkcsv += ",""J1098"""
            wkcsv += ",""J1099"""
            ' J1501 to J1509 skip J1507. These eight labels match, in order, the eight Refer2
            ' lookups appended after the tb1 block in each data line.
            wkcsv += ",""J1501"""
            wkcsv += ",""J1502"""
            wkcsv += ",""J1503"""
            wkcsv += ",""J1504"""
            wkcsv += ",""J1505"""
            wkcsv += ",""J1506"""
            wkcsv += ",""J1508"""
            wkcsv += ",""J1509"""
            ' J2010 to J2099 form the tb2 block, laid out exactly like the tb1 block with all ten
            ' positions per group.
            wkcsv += ",""J2010"""
            wkcsv += ",""J2011"""
            wkcsv += ",""J2012"""
            wkcsv += ",""J2013"""
            wkcsv += ",""J2014"""
            wkcsv += ",""J2015"""
            wkcsv += ",""J2016"""
            wkcsv += ",""J2017"""
            wkcsv += ",""J2018"""
            wkcsv += ",""J2019"""
            wkcsv += ",""J2020"""
            wkcsv += ",""J2021"""
            wkcsv += ",""J2022"""
            wkcsv += ",""J2023"""
            wkcsv += ",""J2024"""
            wkcsv += ",""J2025"""
            wkcsv += ",""J2026"""
            wkcsv += ",""J2027"""
            wkcsv += ",""J2028"""
            wkcsv += ",""J2029"""
            wkcsv += ",""J2030"""
            wkcsv += ",""J2031"""
            wkcsv += ",""J2032"""
            wkcsv += ",""J2033"""
            wkcsv += ",""J2034"""
            wkcsv += ",""J2035"""
            wkcsv += ",""J2036"""
            wkcsv += ",""J2037"""
            wkcsv += ",""J2038"""
            wkcsv += ",""J2039"""
            wkcsv += ",""J2040"""
            wkcsv += ",""J2041"""
            wkcsv += ",""J2042"""
            wkcsv += ",""J2043"""
            wkcsv += ",""J2044"""
            wkcsv += ",""J2045"""
            wkcsv += ",""J2046"""
            wkcsv += ",""J2047"""
            wkcsv += ",""J2048"""
            wkcsv += ",""J2049"""
            wkcsv += ",""J2050"""
            wkcsv += ",""J2051"""
            wkcsv += ",""J2052"""
            wkcsv += ",""J2053"""
            wkcsv += ",""J2054"""
            wkcsv += ",""J2055"""
            wkcsv += ",""J2056"""
            wkcsv += ",""J2057"""
            wkcsv += ",""J2058"""
            wkcsv += ",""J2059"""
            wkcsv += ",""J2060"""
            wkcsv += ",""J2061"""
            wkcsv += ",""J2062"""
            wkcsv += ",""J2063"""
            wkcsv += ",""J2064"""
            wkcsv += ",""J2065"""
            wkcsv += ",""J2066"""
            wkcsv += ",""J2067"""
            wkcsv += ",""J2068"""
            wkcsv += ",""J2069"""
            wkcsv += ",""J2070"""
            wkcsv += ",""J2071"""
            wkcsv += ",""J2072"""
            wkcsv += ",""J2073"""
            wkcsv += ",""J2074"""
            wkcsv += ",""J2075"""
            wkcsv += ",""J2076"""
            wkcsv += ",""J2077"""
            wkcsv += ",""J2078"""
            wkcsv += ",""J2079"""
            wkcsv += ",""J2080"""
            wkcsv += ",""J2081"""
            wkcsv += ",""J2082"""
            wkcsv += ",""J2083"""
            wkcsv += ",""J2084"""
            wkcsv += ",""J2085"""
            wkcsv += ",""J2086"""
            wkcsv += ",""J2087"""
            wkcsv += ",""J2088"""
            wkcsv += ",""J2089"""
            wkcsv += ",""J2090"""
            wkcsv += ",""J2091"""
            wkcsv += ",""J2092"""
            wkcsv += ",""J2093"""
            wkcsv += ",""J2094"""
            wkcsv += ",""J2095"""
            wkcsv += ",""J2096"""
            wkcsv += ",""J2097"""
            wkcsv += ",""J2098"""
            wkcsv += ",""J2099"""
            ' An eight-field JISY08F22D block like J15xx, here for J25xx, again without J2507.
            wkcsv += ",""J2501"""
            wkcsv += ",""J2502"""
            wkcsv += ",""J2503"""
            wkcsv += ",""J2504"""
            wkcsv += ",""J2505"""
            wkcsv += ",""J2506"""
            wkcsv += ",""J2508"""
            wkcsv += ",""J2509"""
            ' In the tb3 block, every label ending in 6 is absent (no J3016, J3026 up to J3096).
            ' This matches the unselected position-6 columns and keeps header and data aligned.
            wkcsv += ",""J3010"""
            wkcsv += ",""J3011"""
            wkcsv += ",""J3012"""
            wkcsv += ",""J3013"""
            wkcsv += ",""J3014"""
            wkcsv += ",""J3015"""
            wkcsv += ",""J3017"""
            wkcsv += ",""J3018"""
            wkcsv += ",""J3019"""
            wkcsv += ",""J3020"""
            wkcsv += ",""J3021"""
            wkcsv += ",""J3022"""
            wkcsv += ",""J3023"""
            wkcsv += ",""J3024"""
            wkcsv += ",""J3025"""
            wkcsv += ",""J3027"""
            wkcsv += ",""J3028"""
            wkcsv += ",""J3029"""
            wkcsv += ",""J3030"""
            wkcsv += ",""J3031"""
            wkcsv += ",""J3032"""
            wkcsv += ",""J3033"""
            wkcsv += ",""J3034"""
            wkcsv += ",""J3035"""
            wkcsv += ",""J3037"""
            wkcsv += ",""J3038"""
            wkcsv += ",""J3039"""
            wkcsv += ",""J3040"""
            wkcsv += ",""J3041"""
            wkcsv += ",""J3042"""
            wkcsv += ",""J3043"""
            wkcsv += ",""J3044"""
            wkcsv += ",""J3045"""
            wkcsv += ",""J3047"""
            wkcsv += ",""J3048"""
            wkcsv += ",""J3049"""
            wkcsv += ",""J3050"""
            wkcsv += ",""J3051"""
            wkcsv += ",""J3052"""
            wkcsv += ",""J3053"""
            wkcsv += ",""J3054"""
            wkcsv += ",""J3055"""
            wkcsv += ",""J3057"""
            wkcsv += ",""J3058"""
            wkcsv += ",""J3059"""
            wkcsv += ",""J3060"""
            wkcsv += ",""J3061"""
            wkcsv += ",""J3062"""
            wkcsv += ",""J3063"""
            wkcsv += ",""J3064"""
            wkcsv += ",""J3065"""
            wkcsv += ",""J3067"""
            wkcsv += ",""J3068"""
            wkcsv += ",""J3069"""
            wkcsv += ",""J3070"""
            wkcsv += ",""J3071"""
            wkcsv += ",""J3072"""
            wkcsv += ",""J3073"""
            wkcsv += ",""J3074"""
            wkcsv += ",""J3075"""
            wkcsv += ",""J3077"""
            wkcsv += ",""J3078"""
            wkcsv += ",""J3079"""
            wkcsv += ",""J3080"""
            wkcsv += ",""J3081"""
            wkcsv += ",""J3082"""
            wkcsv += ",""J3083"""
            wkcsv += ",""J3084"""
            wkcsv += ",""J3085"""
            wkcsv += ",""J3087"""
            wkcsv += ",""J3088"""
            wkcsv += ",""J3089"""
            wkcsv += ",""J3090"""
            wkcsv += ",""J3091"""
            wkcsv += ",""J3092"""
            wkcsv += ",""J3093"""
            wkcsv += ",""J3094"""
            wkcsv += ",""J3095"""
            wkcsv += ",""J3097"""
            wkcsv += ",""J3098"""
            wkcsv += ",""J3099"""
            ' The J35xx block has seven labels: J3506 and J3507 are both absent, and the row code
            ' makes exactly seven Refer2 calls for it.
            wkcsv += ",""J3501"""
            wkcsv += ",""J3502"""
            wkcsv += ",""J3503"""
            wkcsv += ",""J3504"""
            wkcsv += ",""J3505"""
            wkcsv += ",""J3508"""
            wkcsv += ",""J3509"""
            ' The tb4 block, with the same missing position-6 labels as tb3.
            wkcsv += ",""J4010"""
            wkcsv += ",""J4011"""
            wkcsv += ",""J4012"""
            wkcsv += ",""J4013"""
            wkcsv += ",""J4014"""
            wkcsv += ",""J4015"""
            wkcsv += ",""J4017"""
            wkcsv += ",""J4018"""
            wkcsv += ",""J4019"""
            wkcsv += ",""J4020"""
            wkcsv += ",""J4021"""
            wkcsv += ",""J4022"""
            wkcsv += ",""J4023"""
            wkcsv += ",""J4024"""
            wkcsv += ",""J4025"""
            wkcsv += ",""J4027"""
            wkcsv += ",""J4028"""
            wkcsv += ",""J4029"""
            wkcsv += ",""J4030"""
            wkcsv += ",""J4031"""
            wkcsv += ",""J4032"""
            wkcsv += ",""J4033"""
            wkcsv += ",""J4034"""
            wkcsv += ",""J4035"""
            wkcsv += ",""J4037"""
            wkcsv += ",""J4038"""
            wkcsv += ",""J4039"""
            wkcsv += ",""J4040"""
            wkcsv += ",""J4041"""
            wkcsv += ",""J4042"""
            wkcsv += ",""J4043"""
            wkcsv += ",""J4044"""
            wkcsv += ",""J4045"""
            wkcsv += ",""J4047"""
            wkcsv += ",""J4048"""
            wkcsv += ",""J4049"""
            wkcsv += ",""J4050"""
            wkcsv += ",""J4051"""
            wkcsv += ",""J4052"""
            wkcsv += ",""J4053"""
            wkcsv += ",""J4054"""
            wkcsv += ",""J4055"""
            wkcsv += ",""J4057"""
            wkcsv += ",""J4058"""
            wkcsv += ",""J4059"""
            wkcsv += ",""J4060"""
            wkcsv += ",""J4061"""
            wkcsv += ",""J4062"""
            wkcsv += ",""J4063"""
            wkcsv += ",""J4064"""
            wkcsv += ",""J4065"""
            wkcsv += ",""J4067"""
            wkcsv += ",""J4068"""
            wkcsv += ",""J4069"""
            wkcsv += ",""J4070"""
            wkcsv += ",""J4071"""
            wkcsv += ",""J4072"""
            wkcsv += ",""J4073"""
            wkcsv += ",""J4074"""
            wkcsv += ",""J4075"""
            wkcsv += ",""J4077"""
            wkcsv += ",""J4078"""
            wkcsv += ",""J4079"""
            wkcsv += ",""J4080"""
            wkcsv += ",""J4081"""
            wkcsv += ",""J4082"""
            wkcsv += ",""J4083"""
            wkcsv += ",""J4084"""
            wkcsv += ",""J4085"""
            wkcsv += ",""J4087"""
            wkcsv += ",""J4088"""
            wkcsv += ",""J4089"""
            wkcsv += ",""J4090"""
            wkcsv += ",""J4091"""
            wkcsv += ",""J4092"""
            wkcsv += ",""J4093"""
            wkcsv += ",""J4094"""
            wkcsv += ",""J4095"""
            wkcsv += ",""J4097"""
            wkcsv += ",""J4098"""
            wkcsv += ",""J4099"""
            ' Seven J45xx labels, without J4506 and J4507. The header totals 376 fields: 4
            ' leading, 98 for tb1 (90 + 8), 98 for tb2, 88 for tb3 (81 + 7) and 88 for tb4.
            wkcsv += ",""J4501"""
            wkcsv += ",""J4502"""
            wkcsv += ",""J4503"""
            wkcsv += ",""J4504"""
            wkcsv += ",""J4505"""
            wkcsv += ",""J4508"""
            wkcsv += ",""J4509"""

            ' The header is written before the query runs, so the file exists with this line even
            ' if no row comes back. The Finally block removes such a header-only file because
            ' intSuu is still 0.
            sw.WriteLine(wkcsv)

            ' The query runs only after the header is on disk. The reader is then consumed
            ' forward-only, one joined row per loop pass. It is disposed in the Finally block,
            ' whether or not the loop completes.
            p_res = DBJ.ExecuteSql2(strSql, -1)
            ' With no rows the loop is skipped and intSuu stays 0. The file is then deleted in the
            ' Finally block, yet the function still returns True.
            If p_res.HasRows = True Then

                ' Read advances to the next row and returns False after the last one. The loop
                ' therefore handles every returned row once, in ORDER BY order, and stops as soon
                ' as one iteration throws.
                Do Until p_res.Read = False

                    strsql1 = ""
                    ' The first field is tb1's NENDO passed to GetWareki2 with the format string
                    ' ggJJ年度. The returned text is wrapped in double quotes so it stays a single
                    ' CSV field.
                    strsql1 += """" & GetWareki2(p_res("tb1_NENDO"), "ggJJ年度") & """"                                                            'J0150 年度
                    ' Val turns HCD into a number, and ToString with 000 pads it to at least three
                    ' digits. So HCD 7 becomes 007, 45 becomes 045 and 1234 stays 1234. Val reads
                    ' only leading numeric characters: 12A gives 012, and text with no leading
                    ' digits gives 000.
                    strsql1 += "," & Val(p_res("tb1_HCD")).ToString("000")                                                                              '保険者番号

                    ' Refer receives the table name 保険者マスタ, the column HNM and a condition on this
                    ' row's TCD and HCD, both placed unquoted in the condition text. A non-empty
                    ' result is written in double quotes; an empty result leaves the field blank.
                    ' The same call runs twice, once for the test and once for the value.
                    strsql1 += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")) <> "", """" & Refer("保険者マスタ", "HNM", "TCD=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")) & """", "")  '保険者名

                    ' J0151 comes from Refer2 on JISY08F22D, with the row's NENDO quoted and TCD
                    ' and HCD unquoted in the condition. The result is parsed as Decimal and
                    ' truncated toward zero to eight decimals, always shown with eight. For
                    ' example, 0.123456789 becomes Fix(12345678.9) / 100000000 = 0.12345678, and
                    ' 1.5 becomes 1.50000000. A result Decimal.Parse cannot read throws and ends
                    ' the export.
                    strsql1 += "," & (Fix(Decimal.Parse(Refer2("JISY08F22D", "J0151", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD"))) * 100000000) / 100000000).ToString("0.00000000")                                                                              'J0151 

                    ' Position 0 of every group is handled as text. DBNull or an empty value
                    ' produces an empty field; any other value is written between double quotes.
                    ' The nested If evaluates the inner comparison only when the value is not
                    ' DBNull.
                    strsql1 += "," & If(IsDBNull(p_res("tb1_J101001")), "", If(p_res("tb1_J101001") <> "", """" & p_res("tb1_J101001") & """", ""))      'J1010
                    ' Positions 1 to 6, 8 and 9 are appended unquoted, in the string form the &
                    ' operator produces from the reader value, with no rounding or padding.
                    strsql1 += "," & p_res("tb1_J101101")       'J1011
                    strsql1 += "," & p_res("tb1_J101201")       'J1012
                    strsql1 += "," & p_res("tb1_J101301")       'J1013
                    strsql1 += "," & p_res("tb1_J101401")       'J1014
                    strsql1 += "," & p_res("tb1_J101501")       'J1015
                    strsql1 += "," & p_res("tb1_J101601")       'J1016
                    ' Position 7 is parsed as Decimal, truncated toward zero to four decimals, and
                    ' padded to four. For example, 12.345678 becomes Fix(123456.78) / 10000 =
                    ' 12.3456. A negative -1.23456 becomes -1.2345, because Fix drops the fraction
                    ' toward zero rather than flooring. A value Decimal.Parse cannot read throws
                    ' and ends the export.
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb1_J101701")) * 10000) / 10000).ToString("0.0000")                                                   'J1017
                    strsql1 += "," & p_res("tb1_J101801")       'J1018
                    strsql1 += "," & p_res("tb1_J101901")       'J1019

                    ' Group 02 fills header J1020 to J1029 with the same three rules as group 01:
                    ' quote position 0, copy positions 1 to 6, 8 and 9, and truncate position 7.
                    strsql1 += "," & If(IsDBNull(p_res("tb1_J101002")), "", If(p_res("tb1_J101002") <> "", """" & p_res("tb1_J101002") & """", ""))      'J1020
                    strsql1 += "," & p_res("tb1_J101102")       'J1021
                    strsql1 += "," & p_res("tb1_J101202")       'J1022
                    strsql1 += "," & p_res("tb1_J101302")       'J1023
                    strsql1 += "," & p_res("tb1_J101402")       'J1024
                    strsql1 += "," & p_res("tb1_J101502")       'J1025
                    strsql1 += "," & p_res("tb1_J101602")       'J1026
                    ' tb1_J101702 maps to header J1027. The truncation is identical to J1017, so
                    ' changing the precision means editing this expression in every group of all
                    ' four tables.
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb1_J101702")) * 10000) / 10000).ToString("0.0000")                                                   'J1027
                    strsql1 += "," & p_res("tb1_J101802")       'J1028
                    strsql1 += "," & p_res("tb1_J101902")       'J1029

                    ' Group 03 writes J1030 to J1039, from tb1_J101003 through tb1_J101903 in
                    ' position order.
                    strsql1 += "," & If(IsDBNull(p_res("tb1_J101003")), "", If(p_res("tb1_J101003") <> "", """" & p_res("tb1_J101003") & """", ""))      'J1030
                    strsql1 += "," & p_res("tb1_J101103")       'J1031
                    strsql1 += "," & p_res("tb1_J101203")       'J1032
                    strsql1 += "," & p_res("tb1_J101303")       'J1033
                    strsql1 += "," & p_res("tb1_J101403")       'J1034
                    strsql1 += "," & p_res("tb1_J101503")       'J1035
                    strsql1 += "," & p_res("tb1_J101603")       'J1036
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb1_J101703")) * 10000) / 10000).ToString("0.0000")                                                   'J1037
                    strsql1 += "," & p_res("tb1_J101803")       'J1038
                    strsql1 += "," & p_res("tb1_J101903")       'J1039

                    ' Group 04 writes J1040 to J1049. For example, tb1_J101704 lands at J1047, the
                    ' eighth field of the group.
                    strsql1 += "," & If(IsDBNull(p_res("tb1_J101004")), "", If(p_res("tb1_J101004") <> "", """" & p_res("tb1_J101004") & """", ""))      'J1040
                    strsql1 += "," & p_res("tb1_J101104")       'J1041
                    strsql1 += "," & p_res("tb1_J101204")       'J1042
                    strsql1 += "," & p_res("tb1_J101304")       'J1043
                    strsql1 += "," & p_res("tb1_J101404")       'J1044
                    strsql1 += "," & p_res("tb1_J101504")       'J1045
                    strsql1 += "," & p_res("tb1_J101604")       'J1046
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb1_J101704")) * 10000) / 10000).ToString("0.0000")                                                   'J1047
                    strsql1 += "," & p_res("tb1_J101804")       'J1048
                    strsql1 += "," & p_res("tb1_J101904")       'J1049

                    ' Group 05 writes J1050 to J1059, with the same text, copy and truncation
                    ' rules.
                    strsql1 += "," & If(IsDBNull(p_res("tb1_J101005")), "", If(p_res("tb1_J101005") <> "", """" & p_res("tb1_J101005") & """", ""))      'J1050
                    strsql1 += "," & p_res("tb1_J101105")       'J1051
                    strsql1 += "," & p_res("tb1_J101205")       'J1052
                    strsql1 += "," & p_res("tb1_J101305")       'J1053
                    strsql1 += "," & p_res("tb1_J101405")       'J1054
                    strsql1 += "," & p_res("tb1_J101505")       'J1055
                    strsql1 += "," & p_res("tb1_J101605")       'J1056
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb1_J101705")) * 10000) / 10000).ToString("0.0000")                                                   'J1057
                    strsql1 += "," & p_res("tb1_J101805")       'J1058
                    strsql1 += "," & p_res("tb1_J101905")       'J1059

                    ' Group 06 writes J1060 to J1069. tb1 and tb2 include position 6 (here
                    ' tb1_J101606 as J1066), which tb3 and tb4 lack.
                    strsql1 += "," & If(IsDBNull(p_res("tb1_J101006")), "", If(p_res("tb1_J101006") <> "", """" & p_res("tb1_J101006") & """", ""))      'J1060
                    strsql1 += "," & p_res("tb1_J101106")       'J1061
                    strsql1 += "," & p_res("tb1_J101206")       'J1062
                    strsql1 += "," & p_res("tb1_J101306")       'J1063
                    strsql1 += "," & p_res("tb1_J101406")       'J1064
                    strsql1 += "," & p_res("tb1_J101506")       'J1065
                    strsql1 += "," & p_res("tb1_J101606")       'J1066
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb1_J101706")) * 10000) / 10000).ToString("0.0000")                                                   'J1067
                    strsql1 += "," & p_res("tb1_J101806")       'J1068
                    strsql1 += "," & p_res("tb1_J101906")       'J1069

                    ' Group 07 writes J1070 to J1079.
                    strsql1 += "," & If(IsDBNull(p_res("tb1_J101007")), "", If(p_res("tb1_J101007") <> "", """" & p_res("tb1_J101007") & """", ""))      'J1070
                    strsql1 += "," & p_res("tb1_J101107")       'J1071
                    strsql1 += "," & p_res("tb1_J101207")       'J1072
                    strsql1 += "," & p_res("tb1_J101307")       'J1073
                    strsql1 += "," & p_res("tb1_J101407")       'J1074
                    strsql1 += "," & p_res("tb1_J101507")       'J1075
                    strsql1 += "," & p_res("tb1_J101607")       'J1076
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb1_J101707")) * 10000) / 10000).ToString("0.0000")                                                   'J1077
                    strsql1 += "," & p_res("tb1_J101807")       'J1078
                    strsql1 += "," & p_res("tb1_J101907")       'J1079

                    ' Group 08 writes J1080 to J1089.
                    strsql1 += "," & If(IsDBNull(p_res("tb1_J101008")), "", If(p_res("tb1_J101008") <> "", """" & p_res("tb1_J101008") & """", ""))      'J1080
                    strsql1 += "," & p_res("tb1_J101108")       'J1081
                    strsql1 += "," & p_res("tb1_J101208")       'J1082
                    strsql1 += "," & p_res("tb1_J101308")       'J1083
                    strsql1 += "," & p_res("tb1_J101408")       'J1084
                    strsql1 += "," & p_res("tb1_J101508")       'J1085
                    strsql1 += "," & p_res("tb1_J101608")       'J1086
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb1_J101708")) * 10000) / 10000).ToString("0.0000")                                                   'J1087
                    strsql1 += "," & p_res("tb1_J101808")       'J1088
                    strsql1 += "," & p_res("tb1_J101908")       'J1089

                    ' Group 09 writes J1090 to J1099 and completes the 90 tb1 fields that precede
                    ' the J15xx lookups.
                    strsql1 += "," & If(IsDBNull(p_res("tb1_J101009")), "", If(p_res("tb1_J101009") <> "", """" & p_res("tb1_J101009") & """", ""))      'J1090
                    strsql1 += "," & p_res("tb1_J101109")       'J1091
                    strsql1 += "," & p_res("tb1_J101209")       'J1092
                    strsql1 += "," & p_res("tb1_J101309")       'J1093
                    strsql1 += "," & p_res("tb1_J101409")       'J1094
                    strsql1 += "," & p_res("tb1_J101509")       'J1095
                    strsql1 += "," & p_res("tb1_J101609")       'J1096
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb1_J101709")) * 10000) / 10000).ToString("0.0000")                                                   'J1097
                    strsql1 += "," & p_res("tb1_J101809")       'J1098
                    strsql1 += "," & p_res("tb1_J101909")       'J1099

                    ' Eight JISY08F22D values close the tb1 part of the line, each fetched by its
                    ' own Refer2 call with the same NENDO, TCD and HCD condition. Each data line
                    ' therefore makes 31 Refer2 calls and two Refer calls in total. CStr keeps
                    ' each result as text, unquoted and unrounded.
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J1501", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J1501
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J1502", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J1502
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J1503", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J1503
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J1504", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J1504
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J1505", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J1505
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J1506", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J1506
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J1508", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J1508
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J1509", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J1509


                    ' The tb2 block starts here. Every lookup condition still uses tb1's key
                    ' values, which the join makes equal to tb2's.
                    strsql1 += "," & If(IsDBNull(p_res("tb2_J201001")), "", If(p_res("tb2_J201001") <> "", """" & p_res("tb2_J201001") & """", ""))      'J2010
                    strsql1 += "," & p_res("tb2_J201101")       'J2011
                    strsql1 += "," & p_res("tb2_J201201")       'J2012
                    strsql1 += "," & p_res("tb2_J201301")       'J2013
                    strsql1 += "," & p_res("tb2_J201401")       'J2014
                    strsql1 += "," & p_res("tb2_J201501")       'J2015
                    strsql1 += "," & p_res("tb2_J201601")       'J2016
                    ' tb2_J201701 maps to header J2017, with the same four-decimal truncation
                    ' toward zero as the tb1 position-7 fields.
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb2_J201701")) * 10000) / 10000).ToString("0.0000")                                                   'J2017
                    strsql1 += "," & p_res("tb2_J201801")       'J2018
                    strsql1 += "," & p_res("tb2_J201901")       'J2019

                    ' Group 02 of tb2 writes J2020 to J2029.
                    strsql1 += "," & If(IsDBNull(p_res("tb2_J201002")), "", If(p_res("tb2_J201002") <> "", """" & p_res("tb2_J201002") & """", ""))      'J2020
                    strsql1 += "," & p_res("tb2_J201102")       'J2021
                    strsql1 += "," & p_res("tb2_J201202")       'J2022
                    strsql1 += "," & p_res("tb2_J201302")       'J2023
                    strsql1 += "," & p_res("tb2_J201402")       'J2024
                    strsql1 += "," & p_res("tb2_J201502")       'J2025
                    strsql1 += "," & p_res("tb2_J201602")       'J2026
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb2_J201702")) * 10000) / 10000).ToString("0.0000")                                                   'J2027
                    strsql1 += "," & p_res("tb2_J201802")       'J2028
                    strsql1 += "," & p_res("tb2_J201902")       'J2029

                    strsql1 += "," & If(IsDBNull(p_res("tb2_J201003")), "", If(p_res("tb2_J201003") <> "", """" & p_res("tb2_J201003") & """", ""))      'J2030
                    strsql1 += "," & p_res("tb2_J201103")       'J2031
                    strsql1 += "," & p_res("tb2_J201203")       'J2032
                    strsql1 += "," & p_res("tb2_J201303")       'J2033
                    strsql1 += "," & p_res("tb2_J201403")       'J2034
                    strsql1 += "," & p_res("tb2_J201503")       'J2035
                    strsql1 += "," & p_res("tb2_J201603")       'J2036
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb2_J201703")) * 10000) / 10000).ToString("0.0000")                                                   'J2037
                    strsql1 += "," & p_res("tb2_J201803")       'J2038
                    strsql1 += "," & p_res("tb2_J201903")       'J2039

                    strsql1 += "," & If(IsDBNull(p_res("tb2_J201004")), "", If(p_res("tb2_J201004") <> "", """" & p_res("tb2_J201004") & """", ""))      'J2040
                    strsql1 += "," & p_res("tb2_J201104")       'J2041
                    strsql1 += "," & p_res("tb2_J201204")       'J2042
                    strsql1 += "," & p_res("tb2_J201304")       'J2043
                    strsql1 += "," & p_res("tb2_J201404")       'J2044
                    strsql1 += "," & p_res("tb2_J201504")       'J2045
                    strsql1 += "," & p_res("tb2_J201604")       'J2046
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb2_J201704")) * 10000) / 10000).ToString("0.0000")                                                   'J2047
                    strsql1 += "," & p_res("tb2_J201804")       'J2048
                    strsql1 += "," & p_res("tb2_J201904")       'J2049

                    strsql1 += "," & If(IsDBNull(p_res("tb2_J201005")), "", If(p_res("tb2_J201005") <> "", """" & p_res("tb2_J201005") & """", ""))      'J2050
                    strsql1 += "," & p_res("tb2_J201105")       'J2051
                    strsql1 += "," & p_res("tb2_J201205")       'J2052
                    strsql1 += "," & p_res("tb2_J201305")       'J2053
                    strsql1 += "," & p_res("tb2_J201405")       'J2054
                    strsql1 += "," & p_res("tb2_J201505")       'J2055
                    strsql1 += "," & p_res("tb2_J201605")       'J2056
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb2_J201705")) * 10000) / 10000).ToString("0.0000")                                                   'J2057
                    strsql1 += "," & p_res("tb2_J201805")       'J2058
                    strsql1 += "," & p_res("tb2_J201905")       'J2059

                    ' Group 06 of tb2 writes J2060 to J2069, including position 6 (J2066).
                    strsql1 += "," & If(IsDBNull(p_res("tb2_J201006")), "", If(p_res("tb2_J201006") <> "", """" & p_res("tb2_J201006") & """", ""))      'J2060
                    strsql1 += "," & p_res("tb2_J201106")       'J2061
                    strsql1 += "," & p_res("tb2_J201206")       'J2062
                    strsql1 += "," & p_res("tb2_J201306")       'J2063
                    strsql1 += "," & p_res("tb2_J201406")       'J2064
                    strsql1 += "," & p_res("tb2_J201506")       'J2065
                    strsql1 += "," & p_res("tb2_J201606")       'J2066
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb2_J201706")) * 10000) / 10000).ToString("0.0000")                                                   'J2067
                    strsql1 += "," & p_res("tb2_J201806")       'J2068
                    strsql1 += "," & p_res("tb2_J201906")       'J2069

                    strsql1 += "," & If(IsDBNull(p_res("tb2_J201007")), "", If(p_res("tb2_J201007") <> "", """" & p_res("tb2_J201007") & """", ""))      'J2070
                    strsql1 += "," & p_res("tb2_J201107")       'J2071
                    strsql1 += "," & p_res("tb2_J201207")       'J2072
                    strsql1 += "," & p_res("tb2_J201307")       'J2073
                    strsql1 += "," & p_res("tb2_J201407")       'J2074
                    strsql1 += "," & p_res("tb2_J201507")       'J2075
                    strsql1 += "," & p_res("tb2_J201607")       'J2076
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb2_J201707")) * 10000) / 10000).ToString("0.0000")                                                   'J2077
                    strsql1 += "," & p_res("tb2_J201807")       'J2078
                    strsql1 += "," & p_res("tb2_J201907")       'J2079

                    strsql1 += "," & If(IsDBNull(p_res("tb2_J201008")), "", If(p_res("tb2_J201008") <> "", """" & p_res("tb2_J201008") & """", ""))      'J2080
                    strsql1 += "," & p_res("tb2_J201108")       'J2081
                    strsql1 += "," & p_res("tb2_J201208")       'J2082
                    strsql1 += "," & p_res("tb2_J201308")       'J2083
                    strsql1 += "," & p_res("tb2_J201408")       'J2084
                    strsql1 += "," & p_res("tb2_J201508")       'J2085
                    strsql1 += "," & p_res("tb2_J201608")       'J2086
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb2_J201708")) * 10000) / 10000).ToString("0.0000")                                                   'J2087
                    strsql1 += "," & p_res("tb2_J201808")       'J2088
                    strsql1 += "," & p_res("tb2_J201908")       'J2089

                    ' Group 09 of tb2 writes J2090 to J2099 and ends the 90 tb2 fields.
                    strsql1 += "," & If(IsDBNull(p_res("tb2_J201009")), "", If(p_res("tb2_J201009") <> "", """" & p_res("tb2_J201009") & """", ""))      'J2090
                    strsql1 += "," & p_res("tb2_J201109")       'J2091
                    strsql1 += "," & p_res("tb2_J201209")       'J2092
                    strsql1 += "," & p_res("tb2_J201309")       'J2093
                    strsql1 += "," & p_res("tb2_J201409")       'J2094
                    strsql1 += "," & p_res("tb2_J201509")       'J2095
                    strsql1 += "," & p_res("tb2_J201609")       'J2096
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb2_J201709")) * 10000) / 10000).ToString("0.0000")                                                   'J2097
                    strsql1 += "," & p_res("tb2_J201809")       'J2098
                    strsql1 += "," & p_res("tb2_J201909")       'J2099

                    ' The J25xx values, also fetched with tb1's NENDO, TCD and HCD. Their order
                    ' must match the header labels J2501 to J2509 without J2507.
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J2501", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J2501
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J2502", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J2502
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J2503", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J2503
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J2504", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J2504
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J2505", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J2505
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J2506", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J2506
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J2508", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J2508
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J2509", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J2509

                    ' tb3 groups have no position 6. Each writes 9 fields, and the truncated
                    ' position-7 field follows position 5 directly.
                    strsql1 += "," & If(IsDBNull(p_res("tb3_J301001")), "", If(p_res("tb3_J301001") <> "", """" & p_res("tb3_J301001") & """", ""))      'J3010
                    strsql1 += "," & p_res("tb3_J301101")       'J3011
                    strsql1 += "," & p_res("tb3_J301201")       'J3012
                    strsql1 += "," & p_res("tb3_J301301")       'J3013
                    strsql1 += "," & p_res("tb3_J301401")       'J3014
                    strsql1 += "," & p_res("tb3_J301501")       'J3015
                    ' tb3_J301701 maps to header J3017 and is written right after J3015, in step
                    ' with a header that has no J3016.
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb3_J301701")) * 10000) / 10000).ToString("0.0000")                                                   'J3017
                    strsql1 += "," & p_res("tb3_J301801")       'J3018
                    strsql1 += "," & p_res("tb3_J301901")       'J3019

                    strsql1 += "," & If(IsDBNull(p_res("tb3_J301002")), "", If(p_res("tb3_J301002") <> "", """" & p_res("tb3_J301002") & """", ""))      'J3020
                    strsql1 += "," & p_res("tb3_J301102")       'J3021
                    strsql1 += "," & p_res("tb3_J301202")       'J3022
                    strsql1 += "," & p_res("tb3_J301302")       'J3023
                    strsql1 += "," & p_res("tb3_J301402")       'J3024
                    strsql1 += "," & p_res("tb3_J301502")       'J3025
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb3_J301702")) * 10000) / 10000).ToString("0.0000")                                                   'J3027
                    strsql1 += "," & p_res("tb3_J301802")       'J3028
                    strsql1 += "," & p_res("tb3_J301902")       'J3029

                    strsql1 += "," & If(IsDBNull(p_res("tb3_J301003")), "", If(p_res("tb3_J301003") <> "", """" & p_res("tb3_J301003") & """", ""))      'J3030
                    strsql1 += "," & p_res("tb3_J301103")       'J3031
                    strsql1 += "," & p_res("tb3_J301203")       'J3032
                    strsql1 += "," & p_res("tb3_J301303")       'J3033
                    strsql1 += "," & p_res("tb3_J301403")       'J3034
                    strsql1 += "," & p_res("tb3_J301503")       'J3035
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb3_J301703")) * 10000) / 10000).ToString("0.0000")                                                   'J3037
                    strsql1 += "," & p_res("tb3_J301803")       'J3038
                    strsql1 += "," & p_res("tb3_J301903")       'J3039

                    strsql1 += "," & If(IsDBNull(p_res("tb3_J301004")), "", If(p_res("tb3_J301004") <> "", """" & p_res("tb3_J301004") & """", ""))      'J3040
                    strsql1 += "," & p_res("tb3_J301104")       'J3041
                    strsql1 += "," & p_res("tb3_J301204")       'J3042
                    strsql1 += "," & p_res("tb3_J301304")       'J3043
                    strsql1 += "," & p_res("tb3_J301404")       'J3044
                    strsql1 += "," & p_res("tb3_J301504")       'J3045
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb3_J301704")) * 10000) / 10000).ToString("0.0000")                                                   'J3047
                    strsql1 += "," & p_res("tb3_J301804")       'J3048
                    strsql1 += "," & p_res("tb3_J301904")       'J3049

                    strsql1 += "," & If(IsDBNull(p_res("tb3_J301005")), "", If(p_res("tb3_J301005") <> "", """" & p_res("tb3_J301005") & """", ""))      'J3050
                    strsql1 += "," & p_res("tb3_J301105")       'J3051
                    strsql1 += "," & p_res("tb3_J301205")       'J3052
                    strsql1 += "," & p_res("tb3_J301305")       'J3053
                    strsql1 += "," & p_res("tb3_J301405")       'J3054
                    strsql1 += "," & p_res("tb3_J301505")       'J3055
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb3_J301705")) * 10000) / 10000).ToString("0.0000")                                                   'J3057
                    strsql1 += "," & p_res("tb3_J301805")       'J3058
                    strsql1 += "," & p_res("tb3_J301905")       'J3059

                    ' Group 06 of tb3 writes J3060 to J3069 without J3066, nine fields like every
                    ' tb3 group.
                    strsql1 += "," & If(IsDBNull(p_res("tb3_J301006")), "", If(p_res("tb3_J301006") <> "", """" & p_res("tb3_J301006") & """", ""))      'J3060
                    strsql1 += "," & p_res("tb3_J301106")       'J3061
                    strsql1 += "," & p_res("tb3_J301206")       'J3062
                    strsql1 += "," & p_res("tb3_J301306")       'J3063
                    strsql1 += "," & p_res("tb3_J301406")       'J3064
                    strsql1 += "," & p_res("tb3_J301506")       'J3065
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb3_J301706")) * 10000) / 10000).ToString("0.0000")                                                   'J3067
                    strsql1 += "," & p_res("tb3_J301806")       'J3068
                    strsql1 += "," & p_res("tb3_J301906")       'J3069

                    strsql1 += "," & If(IsDBNull(p_res("tb3_J301007")), "", If(p_res("tb3_J301007") <> "", """" & p_res("tb3_J301007") & """", ""))      'J3070
                    strsql1 += "," & p_res("tb3_J301107")       'J3071
                    strsql1 += "," & p_res("tb3_J301207")       'J3072
                    strsql1 += "," & p_res("tb3_J301307")       'J3073
                    strsql1 += "," & p_res("tb3_J301407")       'J3074
                    strsql1 += "," & p_res("tb3_J301507")       'J3075
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb3_J301707")) * 10000) / 10000).ToString("0.0000")                                                   'J3077
                    strsql1 += "," & p_res("tb3_J301807")       'J3078
                    strsql1 += "," & p_res("tb3_J301907")       'J3079

                    strsql1 += "," & If(IsDBNull(p_res("tb3_J301008")), "", If(p_res("tb3_J301008") <> "", """" & p_res("tb3_J301008") & """", ""))      'J3080
                    strsql1 += "," & p_res("tb3_J301108")       'J3081
                    strsql1 += "," & p_res("tb3_J301208")       'J3082
                    strsql1 += "," & p_res("tb3_J301308")       'J3083
                    strsql1 += "," & p_res("tb3_J301408")       'J3084
                    strsql1 += "," & p_res("tb3_J301508")       'J3085
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb3_J301708")) * 10000) / 10000).ToString("0.0000")                                                   'J3087
                    strsql1 += "," & p_res("tb3_J301808")       'J3088
                    strsql1 += "," & p_res("tb3_J301908")       'J3089

                    ' Group 09 of tb3 ends the 81 tb3 fields with J3090 to J3099.
                    strsql1 += "," & If(IsDBNull(p_res("tb3_J301009")), "", If(p_res("tb3_J301009") <> "", """" & p_res("tb3_J301009") & """", ""))      'J3090
                    strsql1 += "," & p_res("tb3_J301109")       'J3091
                    strsql1 += "," & p_res("tb3_J301209")       'J3092
                    strsql1 += "," & p_res("tb3_J301309")       'J3093
                    strsql1 += "," & p_res("tb3_J301409")       'J3094
                    strsql1 += "," & p_res("tb3_J301509")       'J3095
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb3_J301709")) * 10000) / 10000).ToString("0.0000")                                                   'J3097
                    strsql1 += "," & p_res("tb3_J301809")       'J3098
                    strsql1 += "," & p_res("tb3_J301909")       'J3099

                    ' Only seven lookups: J3506 and J3507 are not read, matching the seven J35xx
                    ' header labels.
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J3501", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J3501
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J3502", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J3502
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J3503", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J3503
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J3504", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J3504
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J3505", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J3505
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J3508", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J3508
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J3509", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J3509

                    ' tb4 follows tb3's nine-field group layout: quoted position 0, copied
                    ' positions 1 to 5, 8 and 9, and truncated position 7.
                    strsql1 += "," & If(IsDBNull(p_res("tb4_J401001")), "", If(p_res("tb4_J401001") <> "", """" & p_res("tb4_J401001") & """", ""))      'J4010
                    strsql1 += "," & p_res("tb4_J401101")       'J4011
                    strsql1 += "," & p_res("tb4_J401201")       'J4012
                    strsql1 += "," & p_res("tb4_J401301")       'J4013
                    strsql1 += "," & p_res("tb4_J401401")       'J4014
                    strsql1 += "," & p_res("tb4_J401501")       'J4015
                    ' tb4_J401701 becomes J4017. For example, 0.00009 truncates to 0.0000, since
                    ' Fix(0.9) is 0.
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb4_J401701")) * 10000) / 10000).ToString("0.0000")                                                   'J4017
                    strsql1 += "," & p_res("tb4_J401801")       'J4018
                    strsql1 += "," & p_res("tb4_J401901")       'J4019

                    strsql1 += "," & If(IsDBNull(p_res("tb4_J401002")), "", If(p_res("tb4_J401002") <> "", """" & p_res("tb4_J401002") & """", ""))      'J4020
                    strsql1 += "," & p_res("tb4_J401102")       'J4021
                    strsql1 += "," & p_res("tb4_J401202")       'J4022
                    strsql1 += "," & p_res("tb4_J401302")       'J4023
                    strsql1 += "," & p_res("tb4_J401402")       'J4024
                    strsql1 += "," & p_res("tb4_J401502")       'J4025
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb4_J401702")) * 10000) / 10000).ToString("0.0000")                                                   'J4027
                    strsql1 += "," & p_res("tb4_J401802")       'J4028
                    strsql1 += "," & p_res("tb4_J401902")       'J4029

                    strsql1 += "," & If(IsDBNull(p_res("tb4_J401003")), "", If(p_res("tb4_J401003") <> "", """" & p_res("tb4_J401003") & """", ""))      'J4030
                    strsql1 += "," & p_res("tb4_J401103")       'J4031
                    strsql1 += "," & p_res("tb4_J401203")       'J4032
                    strsql1 += "," & p_res("tb4_J401303")       'J4033
                    strsql1 += "," & p_res("tb4_J401403")       'J4034
                    strsql1 += "," & p_res("tb4_J401503")       'J4035
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb4_J401703")) * 10000) / 10000).ToString("0.0000")                                                   'J4037
                    strsql1 += "," & p_res("tb4_J401803")       'J4038
                    strsql1 += "," & p_res("tb4_J401903")       'J4039

                    strsql1 += "," & If(IsDBNull(p_res("tb4_J401004")), "", If(p_res("tb4_J401004") <> "", """" & p_res("tb4_J401004") & """", ""))      'J4040
                    strsql1 += "," & p_res("tb4_J401104")       'J4041
                    strsql1 += "," & p_res("tb4_J401204")       'J4042
                    strsql1 += "," & p_res("tb4_J401304")       'J4043
                    strsql1 += "," & p_res("tb4_J401404")       'J4044
                    strsql1 += "," & p_res("tb4_J401504")       'J4045
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb4_J401704")) * 10000) / 10000).ToString("0.0000")                                                   'J4047
                    strsql1 += "," & p_res("tb4_J401804")       'J4048
                    strsql1 += "," & p_res("tb4_J401904")       'J4049

                    strsql1 += "," & If(IsDBNull(p_res("tb4_J401005")), "", If(p_res("tb4_J401005") <> "", """" & p_res("tb4_J401005") & """", ""))      'J4050
                    strsql1 += "," & p_res("tb4_J401105")       'J4051
                    strsql1 += "," & p_res("tb4_J401205")       'J4052
                    strsql1 += "," & p_res("tb4_J401305")       'J4053
                    strsql1 += "," & p_res("tb4_J401405")       'J4054
                    strsql1 += "," & p_res("tb4_J401505")       'J4055
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb4_J401705")) * 10000) / 10000).ToString("0.0000")                                                   'J4057
                    strsql1 += "," & p_res("tb4_J401805")       'J4058
                    strsql1 += "," & p_res("tb4_J401905")       'J4059

                    ' Group 06 of tb4 writes J4060 to J4069 without J4066.
                    strsql1 += "," & If(IsDBNull(p_res("tb4_J401006")), "", If(p_res("tb4_J401006") <> "", """" & p_res("tb4_J401006") & """", ""))      'J4060
                    strsql1 += "," & p_res("tb4_J401106")       'J4061
                    strsql1 += "," & p_res("tb4_J401206")       'J4062
                    strsql1 += "," & p_res("tb4_J401306")       'J4063
                    strsql1 += "," & p_res("tb4_J401406")       'J4064
                    strsql1 += "," & p_res("tb4_J401506")       'J4065
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb4_J401706")) * 10000) / 10000).ToString("0.0000")                                                   'J4067
                    strsql1 += "," & p_res("tb4_J401806")       'J4068
                    strsql1 += "," & p_res("tb4_J401906")       'J4069

                    strsql1 += "," & If(IsDBNull(p_res("tb4_J401007")), "", If(p_res("tb4_J401007") <> "", """" & p_res("tb4_J401007") & """", ""))      'J4070
                    strsql1 += "," & p_res("tb4_J401107")       'J4071
                    strsql1 += "," & p_res("tb4_J401207")       'J4072
                    strsql1 += "," & p_res("tb4_J401307")       'J4073
                    strsql1 += "," & p_res("tb4_J401407")       'J4074
                    strsql1 += "," & p_res("tb4_J401507")       'J4075
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb4_J401707")) * 10000) / 10000).ToString("0.0000")                                                   'J4077
                    strsql1 += "," & p_res("tb4_J401807")       'J4078
                    strsql1 += "," & p_res("tb4_J401907")       'J4079

                    strsql1 += "," & If(IsDBNull(p_res("tb4_J401008")), "", If(p_res("tb4_J401008") <> "", """" & p_res("tb4_J401008") & """", ""))      'J4080
                    strsql1 += "," & p_res("tb4_J401108")       'J4081
                    strsql1 += "," & p_res("tb4_J401208")       'J4082
                    strsql1 += "," & p_res("tb4_J401308")       'J4083
                    strsql1 += "," & p_res("tb4_J401408")       'J4084
                    strsql1 += "," & p_res("tb4_J401508")       'J4085
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb4_J401708")) * 10000) / 10000).ToString("0.0000")                                                   'J4087
                    strsql1 += "," & p_res("tb4_J401808")       'J4088
                    strsql1 += "," & p_res("tb4_J401908")       'J4089

                    ' Group 09 of tb4 writes J4090 to J4099, the last table columns of the line.
                    strsql1 += "," & If(IsDBNull(p_res("tb4_J401009")), "", If(p_res("tb4_J401009") <> "", """" & p_res("tb4_J401009") & """", ""))      'J4090
                    strsql1 += "," & p_res("tb4_J401109")       'J4091
                    strsql1 += "," & p_res("tb4_J401209")       'J4092
                    strsql1 += "," & p_res("tb4_J401309")       'J4093
                    strsql1 += "," & p_res("tb4_J401409")       'J4094
                    strsql1 += "," & p_res("tb4_J401509")       'J4095
                    strsql1 += "," & (Fix(Decimal.Parse(p_res("tb4_J401709")) * 10000) / 10000).ToString("0.0000")                                                   'J4097
                    strsql1 += "," & p_res("tb4_J401809")       'J4098
                    strsql1 += "," & p_res("tb4_J401909")       'J4099

                    ' The last seven fields, J4501 to J4509 without J4506 and J4507, bring the
                    ' line to 376 fields, matching the header count and order.
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J4501", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J4501
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J4502", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J4502
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J4503", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J4503
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J4504", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J4504
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J4505", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J4505
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J4508", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J4508
                    strsql1 += "," & CStr(Refer2("JISY08F22D", "J4509", "NENDO='" & p_res("tb1_NENDO") & "' AND " & "TCD" & "=" & p_res("tb1_TCD") & " AND " & "HCD" & "=" & p_res("tb1_HCD")))                                     'J4509


                    ' The finished line is passed through CNM_CUT, and its return value is what
                    ' gets written. Each line is written as soon as it is built, so earlier lines
                    ' are already in the file if a later row throws.
                    sw.WriteLine(CNM_CUT(strsql1))

                    ' Incremented only after WriteLine returns, so a row that throws while being
                    ' built or written is not counted.
                    intSuu = intSuu + 1

                Loop
            End If

            ' Normal completion closes the writer, flushing buffered lines to disk. Clearing
            ' bolFileOpen stops the Finally block from closing it again.
            sw.Close()
            bolFileOpen = False
        Catch ex As Exception
            ' Any failure inside the Try (a parse error, a reader error, a Refer or Refer2
            ' exception, or a write error) is rethrown with the function name prefixed to the
            ' message. The original exception is kept as InnerException, so the caller can tell
            ' which export failed and why.
            Throw New Exception("JY07023F1CV " & ex.Message, ex)
        Finally

            ' On the failure path the writer is still open here. Closing it flushes the lines
            ' already written and releases the file before the delete check below.
            If bolFileOpen = True Then
                sw.Close()
            End If

            'JISCNT
            If intSuu = 0 And System.IO.File.Exists(pPATH) = True Then
                ' A file that received no data lines is removed, whether the query returned
                ' nothing or the first row threw. And evaluates both operands, so File.Exists is
                ' checked even when intSuu is nonzero.
                System.IO.File.Delete(pPATH)
            Else
                ' Otherwise the count is added to JISCNT, which is not local to this function, so
                ' its value outlives the call. After an exception this adds the partial count of
                ' lines already written, and the partial file remains. If intSuu is 0 but the file
                ' is gone, this branch adds 0.
                JISCNT = JISCNT + intSuu
            End If

            If p_res IsNot Nothing Then
                ' The reader is disposed last, after the file handling, on both the success and
                ' failure paths. It stays Nothing when the header write threw before ExecuteSql2
                ' ran.
                p_res.Dispose()
            End If
        End Try
        ' Reached only when the Try finishes without throwing; this is the only place the result
        ' becomes True.
        JY07023F1CV = True
    End Function

End Class
