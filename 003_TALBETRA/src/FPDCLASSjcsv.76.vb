' Exports the joined records of four JISYFINP tables to one CSV file, one line per joined record,
' with extra values looked up for each record from 保険者マスタ and JISY08KF732. JY070321F1CV builds its
' SQL as one string, hands it to DBJ.ExecuteSql2, and walks the returned reader forward once. Each
' record becomes a line that passes through CNM_CUT before the StreamWriter gets it. Each value is
' formatted inline: GetWareki2 for the year, Val for the insurer number and Decimal truncation for
' chosen numeric columns. The only state the function leaves outside the file is the shared
' counter JISCNT, which grows by the data lines each call keeps, so repeated calls build a running
' total.
Partial Public Class FPDCLASSjcsv

    '地方法定費
    'インターフェイス仕様書（編集後） 県＜＝＞市町＜＝＞組合V1.09.xlsx
    Public Function JY070321F1CV(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal g区分 As String) As Boolean

        ' Writes one Shift-JIS CSV to pPATH: a header row, then one row per record of the
        ' four-table join, in NENDO then HCD order. Every row must hold exactly 376 fields, in
        ' this order: year, insurer number, insurer name, J0151, 90 tb1 fields, 8 J15xx lookups,
        ' 90 tb2 fields, 8 J25xx lookups, 81 tb3 fields, 7 J35xx lookups, 81 tb4 fields and 7
        ' J45xx lookups. The header holds the same 376 names in the same order, so a change to
        ' either side must be matched on the other. The function returns True when it finishes.
        ' Any exception is rethrown rather than turned into False, so callers never see False. If
        ' no data row is written, the file is deleted.
        Dim objOV As System.Data.Odbc.OdbcDataReader = Nothing

        ' Holds the whole SELECT statement as it is built. It is sent once to ExecuteSql2 and is
        ' not changed after the ORDER BY is appended, so any edit to the query has to come before
        ' that call.
        Dim SqlSTRv As String = ""
        ' Reused buffer for every output line: first the header, then each data record. It is
        ' emptied at the top of each loop pass so no text from the previous record carries over.
        Dim strOUT As String = ""
        ' This flag tracks whether the writer is still open, so the Finally does not close it
        ' twice.
        Dim csvWRITE As Boolean = False
        ' The data-row counter decides whether the file is kept and how much is added to JISCNT.
        Dim i As Integer = 0

        ' g区分 goes inside single-quoted KBN literals in every Refer2 condition below, so each
        ' single quote is doubled here first, e.g. A'B becomes A''B. This must run before the
        ' first Refer2 call. A value that already has its quotes doubled is doubled again.
        g区分 = Replace(g区分, "'", "''")

        '****この処理が比較的遅い（2016/11)


        SqlSTRv = "SELECT "

        ' TCD, NENDO and HCD come only from tb1. Every lookup condition below builds its keys from
        ' these three aliases.
        SqlSTRv = SqlSTRv & " tb1.TCD As tb1_TCD"
        ' tb1_NENDO is read in two ways per record. GetWareki2 formats it for the first CSV field,
        ' and it is pasted between single quotes as the NENDO value in every Refer2 condition.
        SqlSTRv = SqlSTRv & ",tb1.NENDO As tb1_NENDO"
        ' tb1_HCD feeds the padded insurer number and, unquoted, the HCD term of the Refer
        ' condition and of every Refer2 condition. tb1_TCD above is used only in those conditions.
        SqlSTRv = SqlSTRv & ",tb1.HCD As tb1_HCD"
        ' The SELECT returns 345 columns: 3 keys, then 90 from tb1, 90 from tb2, 81 from tb3 and
        ' 81 from tb4. Each is aliased tbN_name so that columns with the same name in different
        ' tables stay distinct in the reader.
        SqlSTRv = SqlSTRv & ",tb1.J101001 As tb1_J101001"
        ' The row code below reads the reader by alias name, not by position, so the SELECT order
        ' need not follow the CSV order. Each alias must match its objOV(...) spelling exactly,
        ' because a name the reader does not know raises an error on the first record and the
        ' Catch ends the export.
        SqlSTRv = SqlSTRv & ",tb1.J101101 As tb1_J101101"
        SqlSTRv = SqlSTRv & ",tb1.J101201 As tb1_J101201"
        SqlSTRv = SqlSTRv & ",tb1.J101301 As tb1_J101301"
        SqlSTRv = SqlSTRv & ",tb1.J101401 As tb1_J101401"
        SqlSTRv = SqlSTRv & ",tb1.J101501 As tb1_J101501"
        SqlSTRv = SqlSTRv & ",tb1.J101601 As tb1_J101601"
        ' J101701 is one of the 36 field-7 columns, nine per table, that the row code parses as
        ' Decimal. With J0151, each record needs 37 successful parses.
        SqlSTRv = SqlSTRv & ",tb1.J101701 As tb1_J101701"
        SqlSTRv = SqlSTRv & ",tb1.J101801 As tb1_J101801"
        SqlSTRv = SqlSTRv & ",tb1.J101901 As tb1_J101901"
        ' Group 02 of tb1 begins here. In the CSV its ten values fill fields 15 to 24, counting
        ' the year as field 1, under headers J1020 to J1029.
        SqlSTRv = SqlSTRv & ",tb1.J101002 As tb1_J101002"
        SqlSTRv = SqlSTRv & ",tb1.J101102 As tb1_J101102"
        SqlSTRv = SqlSTRv & ",tb1.J101202 As tb1_J101202"
        SqlSTRv = SqlSTRv & ",tb1.J101302 As tb1_J101302"
        SqlSTRv = SqlSTRv & ",tb1.J101402 As tb1_J101402"
        SqlSTRv = SqlSTRv & ",tb1.J101502 As tb1_J101502"
        SqlSTRv = SqlSTRv & ",tb1.J101602 As tb1_J101602"
        SqlSTRv = SqlSTRv & ",tb1.J101702 As tb1_J101702"
        SqlSTRv = SqlSTRv & ",tb1.J101802 As tb1_J101802"
        SqlSTRv = SqlSTRv & ",tb1.J101902 As tb1_J101902"
        SqlSTRv = SqlSTRv & ",tb1.J101003 As tb1_J101003"
        SqlSTRv = SqlSTRv & ",tb1.J101103 As tb1_J101103"
        SqlSTRv = SqlSTRv & ",tb1.J101203 As tb1_J101203"
        SqlSTRv = SqlSTRv & ",tb1.J101303 As tb1_J101303"
        SqlSTRv = SqlSTRv & ",tb1.J101403 As tb1_J101403"
        SqlSTRv = SqlSTRv & ",tb1.J101503 As tb1_J101503"
        SqlSTRv = SqlSTRv & ",tb1.J101603 As tb1_J101603"
        SqlSTRv = SqlSTRv & ",tb1.J101703 As tb1_J101703"
        SqlSTRv = SqlSTRv & ",tb1.J101803 As tb1_J101803"
        SqlSTRv = SqlSTRv & ",tb1.J101903 As tb1_J101903"
        SqlSTRv = SqlSTRv & ",tb1.J101004 As tb1_J101004"
        SqlSTRv = SqlSTRv & ",tb1.J101104 As tb1_J101104"
        SqlSTRv = SqlSTRv & ",tb1.J101204 As tb1_J101204"
        SqlSTRv = SqlSTRv & ",tb1.J101304 As tb1_J101304"
        SqlSTRv = SqlSTRv & ",tb1.J101404 As tb1_J101404"
        SqlSTRv = SqlSTRv & ",tb1.J101504 As tb1_J101504"
        SqlSTRv = SqlSTRv & ",tb1.J101604 As tb1_J101604"
        SqlSTRv = SqlSTRv & ",tb1.J101704 As tb1_J101704"
        SqlSTRv = SqlSTRv & ",tb1.J101804 As tb1_J101804"
        SqlSTRv = SqlSTRv & ",tb1.J101904 As tb1_J101904"
        ' Group 05 of tb1, written to CSV fields 45 to 54 under headers J1050 to J1059.
        SqlSTRv = SqlSTRv & ",tb1.J101005 As tb1_J101005"
        SqlSTRv = SqlSTRv & ",tb1.J101105 As tb1_J101105"
        SqlSTRv = SqlSTRv & ",tb1.J101205 As tb1_J101205"
        SqlSTRv = SqlSTRv & ",tb1.J101305 As tb1_J101305"
        SqlSTRv = SqlSTRv & ",tb1.J101405 As tb1_J101405"
        SqlSTRv = SqlSTRv & ",tb1.J101505 As tb1_J101505"
        SqlSTRv = SqlSTRv & ",tb1.J101605 As tb1_J101605"
        SqlSTRv = SqlSTRv & ",tb1.J101705 As tb1_J101705"
        SqlSTRv = SqlSTRv & ",tb1.J101805 As tb1_J101805"
        SqlSTRv = SqlSTRv & ",tb1.J101905 As tb1_J101905"
        SqlSTRv = SqlSTRv & ",tb1.J101006 As tb1_J101006"
        SqlSTRv = SqlSTRv & ",tb1.J101106 As tb1_J101106"
        SqlSTRv = SqlSTRv & ",tb1.J101206 As tb1_J101206"
        SqlSTRv = SqlSTRv & ",tb1.J101306 As tb1_J101306"
        SqlSTRv = SqlSTRv & ",tb1.J101406 As tb1_J101406"
        SqlSTRv = SqlSTRv & ",tb1.J101506 As tb1_J101506"
        SqlSTRv = SqlSTRv & ",tb1.J101606 As tb1_J101606"
        SqlSTRv = SqlSTRv & ",tb1.J101706 As tb1_J101706"
        SqlSTRv = SqlSTRv & ",tb1.J101806 As tb1_J101806"
        SqlSTRv = SqlSTRv & ",tb1.J101906 As tb1_J101906"
        SqlSTRv = SqlSTRv & ",tb1.J101007 As tb1_J101007"
        SqlSTRv = SqlSTRv & ",tb1.J101107 As tb1_J101107"
        SqlSTRv = SqlSTRv & ",tb1.J101207 As tb1_J101207"
        SqlSTRv = SqlSTRv & ",tb1.J101307 As tb1_J101307"
        SqlSTRv = SqlSTRv & ",tb1.J101407 As tb1_J101407"
        SqlSTRv = SqlSTRv & ",tb1.J101507 As tb1_J101507"
        SqlSTRv = SqlSTRv & ",tb1.J101607 As tb1_J101607"
        SqlSTRv = SqlSTRv & ",tb1.J101707 As tb1_J101707"
        SqlSTRv = SqlSTRv & ",tb1.J101807 As tb1_J101807"
        SqlSTRv = SqlSTRv & ",tb1.J101907 As tb1_J101907"
        SqlSTRv = SqlSTRv & ",tb1.J101008 As tb1_J101008"
        SqlSTRv = SqlSTRv & ",tb1.J101108 As tb1_J101108"
        SqlSTRv = SqlSTRv & ",tb1.J101208 As tb1_J101208"
        SqlSTRv = SqlSTRv & ",tb1.J101308 As tb1_J101308"
        SqlSTRv = SqlSTRv & ",tb1.J101408 As tb1_J101408"
        SqlSTRv = SqlSTRv & ",tb1.J101508 As tb1_J101508"
        SqlSTRv = SqlSTRv & ",tb1.J101608 As tb1_J101608"
        SqlSTRv = SqlSTRv & ",tb1.J101708 As tb1_J101708"
        SqlSTRv = SqlSTRv & ",tb1.J101808 As tb1_J101808"
        SqlSTRv = SqlSTRv & ",tb1.J101908 As tb1_J101908"
        SqlSTRv = SqlSTRv & ",tb1.J101009 As tb1_J101009"
        SqlSTRv = SqlSTRv & ",tb1.J101109 As tb1_J101109"
        SqlSTRv = SqlSTRv & ",tb1.J101209 As tb1_J101209"
        SqlSTRv = SqlSTRv & ",tb1.J101309 As tb1_J101309"
        SqlSTRv = SqlSTRv & ",tb1.J101409 As tb1_J101409"
        SqlSTRv = SqlSTRv & ",tb1.J101509 As tb1_J101509"
        SqlSTRv = SqlSTRv & ",tb1.J101609 As tb1_J101609"
        SqlSTRv = SqlSTRv & ",tb1.J101709 As tb1_J101709"
        SqlSTRv = SqlSTRv & ",tb1.J101809 As tb1_J101809"
        ' This is the last of the 90 tb1 columns, field 9 of group 09. With the three keys, 93 tb1
        ' aliases come before tb2 begins.
        SqlSTRv = SqlSTRv & ",tb1.J101909 As tb1_J101909"

        ' tb2 has the same layout as tb1: fields 0 to 9 for each of groups 01 to 09, 90 columns in
        ' all.
        SqlSTRv = SqlSTRv & ",tb2.J201001 As tb2_J201001"
        ' tb2 values are read from the same joined record, so each belongs to the tb2 row whose
        ' HCD, NENDO and TCD equal tb1's. The tb2 key columns themselves are not selected.
        SqlSTRv = SqlSTRv & ",tb2.J201101 As tb2_J201101"
        SqlSTRv = SqlSTRv & ",tb2.J201201 As tb2_J201201"
        SqlSTRv = SqlSTRv & ",tb2.J201301 As tb2_J201301"
        SqlSTRv = SqlSTRv & ",tb2.J201401 As tb2_J201401"
        SqlSTRv = SqlSTRv & ",tb2.J201501 As tb2_J201501"
        SqlSTRv = SqlSTRv & ",tb2.J201601 As tb2_J201601"
        SqlSTRv = SqlSTRv & ",tb2.J201701 As tb2_J201701"
        SqlSTRv = SqlSTRv & ",tb2.J201801 As tb2_J201801"
        SqlSTRv = SqlSTRv & ",tb2.J201901 As tb2_J201901"
        SqlSTRv = SqlSTRv & ",tb2.J201002 As tb2_J201002"
        SqlSTRv = SqlSTRv & ",tb2.J201102 As tb2_J201102"
        SqlSTRv = SqlSTRv & ",tb2.J201202 As tb2_J201202"
        SqlSTRv = SqlSTRv & ",tb2.J201302 As tb2_J201302"
        SqlSTRv = SqlSTRv & ",tb2.J201402 As tb2_J201402"
        SqlSTRv = SqlSTRv & ",tb2.J201502 As tb2_J201502"
        SqlSTRv = SqlSTRv & ",tb2.J201602 As tb2_J201602"
        SqlSTRv = SqlSTRv & ",tb2.J201702 As tb2_J201702"
        SqlSTRv = SqlSTRv & ",tb2.J201802 As tb2_J201802"
        SqlSTRv = SqlSTRv & ",tb2.J201902 As tb2_J201902"
        SqlSTRv = SqlSTRv & ",tb2.J201003 As tb2_J201003"
        SqlSTRv = SqlSTRv & ",tb2.J201103 As tb2_J201103"
        SqlSTRv = SqlSTRv & ",tb2.J201203 As tb2_J201203"
        SqlSTRv = SqlSTRv & ",tb2.J201303 As tb2_J201303"
        SqlSTRv = SqlSTRv & ",tb2.J201403 As tb2_J201403"
        SqlSTRv = SqlSTRv & ",tb2.J201503 As tb2_J201503"
        SqlSTRv = SqlSTRv & ",tb2.J201603 As tb2_J201603"
        SqlSTRv = SqlSTRv & ",tb2.J201703 As tb2_J201703"
        SqlSTRv = SqlSTRv & ",tb2.J201803 As tb2_J201803"
        SqlSTRv = SqlSTRv & ",tb2.J201903 As tb2_J201903"
        SqlSTRv = SqlSTRv & ",tb2.J201004 As tb2_J201004"
        SqlSTRv = SqlSTRv & ",tb2.J201104 As tb2_J201104"
        SqlSTRv = SqlSTRv & ",tb2.J201204 As tb2_J201204"
        SqlSTRv = SqlSTRv & ",tb2.J201304 As tb2_J201304"
        SqlSTRv = SqlSTRv & ",tb2.J201404 As tb2_J201404"
        SqlSTRv = SqlSTRv & ",tb2.J201504 As tb2_J201504"
        SqlSTRv = SqlSTRv & ",tb2.J201604 As tb2_J201604"
        SqlSTRv = SqlSTRv & ",tb2.J201704 As tb2_J201704"
        SqlSTRv = SqlSTRv & ",tb2.J201804 As tb2_J201804"
        SqlSTRv = SqlSTRv & ",tb2.J201904 As tb2_J201904"
        SqlSTRv = SqlSTRv & ",tb2.J201005 As tb2_J201005"
        SqlSTRv = SqlSTRv & ",tb2.J201105 As tb2_J201105"
        SqlSTRv = SqlSTRv & ",tb2.J201205 As tb2_J201205"
        SqlSTRv = SqlSTRv & ",tb2.J201305 As tb2_J201305"
        SqlSTRv = SqlSTRv & ",tb2.J201405 As tb2_J201405"
        SqlSTRv = SqlSTRv & ",tb2.J201505 As tb2_J201505"
        SqlSTRv = SqlSTRv & ",tb2.J201605 As tb2_J201605"
        SqlSTRv = SqlSTRv & ",tb2.J201705 As tb2_J201705"
        SqlSTRv = SqlSTRv & ",tb2.J201805 As tb2_J201805"
        SqlSTRv = SqlSTRv & ",tb2.J201905 As tb2_J201905"
        SqlSTRv = SqlSTRv & ",tb2.J201006 As tb2_J201006"
        SqlSTRv = SqlSTRv & ",tb2.J201106 As tb2_J201106"
        SqlSTRv = SqlSTRv & ",tb2.J201206 As tb2_J201206"
        SqlSTRv = SqlSTRv & ",tb2.J201306 As tb2_J201306"
        SqlSTRv = SqlSTRv & ",tb2.J201406 As tb2_J201406"
        SqlSTRv = SqlSTRv & ",tb2.J201506 As tb2_J201506"
        SqlSTRv = SqlSTRv & ",tb2.J201606 As tb2_J201606"
        SqlSTRv = SqlSTRv & ",tb2.J201706 As tb2_J201706"
        SqlSTRv = SqlSTRv & ",tb2.J201806 As tb2_J201806"
        SqlSTRv = SqlSTRv & ",tb2.J201906 As tb2_J201906"
        SqlSTRv = SqlSTRv & ",tb2.J201007 As tb2_J201007"
        SqlSTRv = SqlSTRv & ",tb2.J201107 As tb2_J201107"
        SqlSTRv = SqlSTRv & ",tb2.J201207 As tb2_J201207"
        SqlSTRv = SqlSTRv & ",tb2.J201307 As tb2_J201307"
        SqlSTRv = SqlSTRv & ",tb2.J201407 As tb2_J201407"
        SqlSTRv = SqlSTRv & ",tb2.J201507 As tb2_J201507"
        SqlSTRv = SqlSTRv & ",tb2.J201607 As tb2_J201607"
        SqlSTRv = SqlSTRv & ",tb2.J201707 As tb2_J201707"
        SqlSTRv = SqlSTRv & ",tb2.J201807 As tb2_J201807"
        SqlSTRv = SqlSTRv & ",tb2.J201907 As tb2_J201907"
        SqlSTRv = SqlSTRv & ",tb2.J201008 As tb2_J201008"
        SqlSTRv = SqlSTRv & ",tb2.J201108 As tb2_J201108"
        SqlSTRv = SqlSTRv & ",tb2.J201208 As tb2_J201208"
        SqlSTRv = SqlSTRv & ",tb2.J201308 As tb2_J201308"
        SqlSTRv = SqlSTRv & ",tb2.J201408 As tb2_J201408"
        SqlSTRv = SqlSTRv & ",tb2.J201508 As tb2_J201508"
        SqlSTRv = SqlSTRv & ",tb2.J201608 As tb2_J201608"
        SqlSTRv = SqlSTRv & ",tb2.J201708 As tb2_J201708"
        SqlSTRv = SqlSTRv & ",tb2.J201808 As tb2_J201808"
        SqlSTRv = SqlSTRv & ",tb2.J201908 As tb2_J201908"
        ' Group 09 of tb2, the last ten columns of the tb2 block, is written to CSV fields 183 to
        ' 192.
        SqlSTRv = SqlSTRv & ",tb2.J201009 As tb2_J201009"
        SqlSTRv = SqlSTRv & ",tb2.J201109 As tb2_J201109"
        SqlSTRv = SqlSTRv & ",tb2.J201209 As tb2_J201209"
        SqlSTRv = SqlSTRv & ",tb2.J201309 As tb2_J201309"
        SqlSTRv = SqlSTRv & ",tb2.J201409 As tb2_J201409"
        SqlSTRv = SqlSTRv & ",tb2.J201509 As tb2_J201509"
        SqlSTRv = SqlSTRv & ",tb2.J201609 As tb2_J201609"
        SqlSTRv = SqlSTRv & ",tb2.J201709 As tb2_J201709"
        SqlSTRv = SqlSTRv & ",tb2.J201809 As tb2_J201809"
        SqlSTRv = SqlSTRv & ",tb2.J201909 As tb2_J201909"

        ' tb3 and tb4 have no field-6 columns (J3016xx, J4016xx), so each group has 9 columns
        ' instead of 10. Header and data rows skip field 6 for these two tables in the same way.
        SqlSTRv = SqlSTRv & ",tb3.J301001 As tb3_J301001"
        ' tb3 columns start here. In the CSV the tb3 block follows the eight J25xx lookups and
        ' begins at field 201.
        SqlSTRv = SqlSTRv & ",tb3.J301101 As tb3_J301101"
        SqlSTRv = SqlSTRv & ",tb3.J301201 As tb3_J301201"
        SqlSTRv = SqlSTRv & ",tb3.J301301 As tb3_J301301"
        SqlSTRv = SqlSTRv & ",tb3.J301401 As tb3_J301401"
        SqlSTRv = SqlSTRv & ",tb3.J301501 As tb3_J301501"
        ' J301701 follows J301501. Selecting an extra column, such as a field 6, changes nothing
        ' in the CSV until the row code reads it and the header gains a name at the same position.
        SqlSTRv = SqlSTRv & ",tb3.J301701 As tb3_J301701"
        SqlSTRv = SqlSTRv & ",tb3.J301801 As tb3_J301801"
        SqlSTRv = SqlSTRv & ",tb3.J301901 As tb3_J301901"
        SqlSTRv = SqlSTRv & ",tb3.J301002 As tb3_J301002"
        SqlSTRv = SqlSTRv & ",tb3.J301102 As tb3_J301102"
        SqlSTRv = SqlSTRv & ",tb3.J301202 As tb3_J301202"
        SqlSTRv = SqlSTRv & ",tb3.J301302 As tb3_J301302"
        SqlSTRv = SqlSTRv & ",tb3.J301402 As tb3_J301402"
        SqlSTRv = SqlSTRv & ",tb3.J301502 As tb3_J301502"
        SqlSTRv = SqlSTRv & ",tb3.J301702 As tb3_J301702"
        SqlSTRv = SqlSTRv & ",tb3.J301802 As tb3_J301802"
        SqlSTRv = SqlSTRv & ",tb3.J301902 As tb3_J301902"
        SqlSTRv = SqlSTRv & ",tb3.J301003 As tb3_J301003"
        SqlSTRv = SqlSTRv & ",tb3.J301103 As tb3_J301103"
        SqlSTRv = SqlSTRv & ",tb3.J301203 As tb3_J301203"
        SqlSTRv = SqlSTRv & ",tb3.J301303 As tb3_J301303"
        SqlSTRv = SqlSTRv & ",tb3.J301403 As tb3_J301403"
        SqlSTRv = SqlSTRv & ",tb3.J301503 As tb3_J301503"
        SqlSTRv = SqlSTRv & ",tb3.J301703 As tb3_J301703"
        SqlSTRv = SqlSTRv & ",tb3.J301803 As tb3_J301803"
        SqlSTRv = SqlSTRv & ",tb3.J301903 As tb3_J301903"
        SqlSTRv = SqlSTRv & ",tb3.J301004 As tb3_J301004"
        SqlSTRv = SqlSTRv & ",tb3.J301104 As tb3_J301104"
        SqlSTRv = SqlSTRv & ",tb3.J301204 As tb3_J301204"
        SqlSTRv = SqlSTRv & ",tb3.J301304 As tb3_J301304"
        SqlSTRv = SqlSTRv & ",tb3.J301404 As tb3_J301404"
        SqlSTRv = SqlSTRv & ",tb3.J301504 As tb3_J301504"
        SqlSTRv = SqlSTRv & ",tb3.J301704 As tb3_J301704"
        SqlSTRv = SqlSTRv & ",tb3.J301804 As tb3_J301804"
        SqlSTRv = SqlSTRv & ",tb3.J301904 As tb3_J301904"
        SqlSTRv = SqlSTRv & ",tb3.J301005 As tb3_J301005"
        SqlSTRv = SqlSTRv & ",tb3.J301105 As tb3_J301105"
        SqlSTRv = SqlSTRv & ",tb3.J301205 As tb3_J301205"
        SqlSTRv = SqlSTRv & ",tb3.J301305 As tb3_J301305"
        SqlSTRv = SqlSTRv & ",tb3.J301405 As tb3_J301405"
        SqlSTRv = SqlSTRv & ",tb3.J301505 As tb3_J301505"
        SqlSTRv = SqlSTRv & ",tb3.J301705 As tb3_J301705"
        SqlSTRv = SqlSTRv & ",tb3.J301805 As tb3_J301805"
        SqlSTRv = SqlSTRv & ",tb3.J301905 As tb3_J301905"
        SqlSTRv = SqlSTRv & ",tb3.J301006 As tb3_J301006"
        SqlSTRv = SqlSTRv & ",tb3.J301106 As tb3_J301106"
        SqlSTRv = SqlSTRv & ",tb3.J301206 As tb3_J301206"
        SqlSTRv = SqlSTRv & ",tb3.J301306 As tb3_J301306"
        SqlSTRv = SqlSTRv & ",tb3.J301406 As tb3_J301406"
        SqlSTRv = SqlSTRv & ",tb3.J301506 As tb3_J301506"
        SqlSTRv = SqlSTRv & ",tb3.J301706 As tb3_J301706"
        SqlSTRv = SqlSTRv & ",tb3.J301806 As tb3_J301806"
        SqlSTRv = SqlSTRv & ",tb3.J301906 As tb3_J301906"
        SqlSTRv = SqlSTRv & ",tb3.J301007 As tb3_J301007"
        SqlSTRv = SqlSTRv & ",tb3.J301107 As tb3_J301107"
        SqlSTRv = SqlSTRv & ",tb3.J301207 As tb3_J301207"
        SqlSTRv = SqlSTRv & ",tb3.J301307 As tb3_J301307"
        SqlSTRv = SqlSTRv & ",tb3.J301407 As tb3_J301407"
        SqlSTRv = SqlSTRv & ",tb3.J301507 As tb3_J301507"
        SqlSTRv = SqlSTRv & ",tb3.J301707 As tb3_J301707"
        SqlSTRv = SqlSTRv & ",tb3.J301807 As tb3_J301807"
        SqlSTRv = SqlSTRv & ",tb3.J301907 As tb3_J301907"
        SqlSTRv = SqlSTRv & ",tb3.J301008 As tb3_J301008"
        SqlSTRv = SqlSTRv & ",tb3.J301108 As tb3_J301108"
        SqlSTRv = SqlSTRv & ",tb3.J301208 As tb3_J301208"
        SqlSTRv = SqlSTRv & ",tb3.J301308 As tb3_J301308"
        SqlSTRv = SqlSTRv & ",tb3.J301408 As tb3_J301408"
        SqlSTRv = SqlSTRv & ",tb3.J301508 As tb3_J301508"
        SqlSTRv = SqlSTRv & ",tb3.J301708 As tb3_J301708"
        SqlSTRv = SqlSTRv & ",tb3.J301808 As tb3_J301808"
        SqlSTRv = SqlSTRv & ",tb3.J301908 As tb3_J301908"
        SqlSTRv = SqlSTRv & ",tb3.J301009 As tb3_J301009"
        SqlSTRv = SqlSTRv & ",tb3.J301109 As tb3_J301109"
        SqlSTRv = SqlSTRv & ",tb3.J301209 As tb3_J301209"
        SqlSTRv = SqlSTRv & ",tb3.J301309 As tb3_J301309"
        SqlSTRv = SqlSTRv & ",tb3.J301409 As tb3_J301409"
        SqlSTRv = SqlSTRv & ",tb3.J301509 As tb3_J301509"
        SqlSTRv = SqlSTRv & ",tb3.J301709 As tb3_J301709"
        SqlSTRv = SqlSTRv & ",tb3.J301809 As tb3_J301809"
        ' Field 9 of group 09 is the last tb3 column. tb3 group 09 fills CSV fields 273 to 281.
        SqlSTRv = SqlSTRv & ",tb3.J301909 As tb3_J301909"

        ' tb4 has the same layout as tb3: 9 fields per group, field 6 absent, 81 columns.
        SqlSTRv = SqlSTRv & ",tb4.J401001 As tb4_J401001"
        ' tb4 is the fourth join. Its 81 values fill CSV fields 289 to 369, after the seven J35xx
        ' lookups.
        SqlSTRv = SqlSTRv & ",tb4.J401101 As tb4_J401101"
        SqlSTRv = SqlSTRv & ",tb4.J401201 As tb4_J401201"
        SqlSTRv = SqlSTRv & ",tb4.J401301 As tb4_J401301"
        SqlSTRv = SqlSTRv & ",tb4.J401401 As tb4_J401401"
        SqlSTRv = SqlSTRv & ",tb4.J401501 As tb4_J401501"
        SqlSTRv = SqlSTRv & ",tb4.J401701 As tb4_J401701"
        SqlSTRv = SqlSTRv & ",tb4.J401801 As tb4_J401801"
        SqlSTRv = SqlSTRv & ",tb4.J401901 As tb4_J401901"
        SqlSTRv = SqlSTRv & ",tb4.J401002 As tb4_J401002"
        SqlSTRv = SqlSTRv & ",tb4.J401102 As tb4_J401102"
        SqlSTRv = SqlSTRv & ",tb4.J401202 As tb4_J401202"
        SqlSTRv = SqlSTRv & ",tb4.J401302 As tb4_J401302"
        SqlSTRv = SqlSTRv & ",tb4.J401402 As tb4_J401402"
        SqlSTRv = SqlSTRv & ",tb4.J401502 As tb4_J401502"
        SqlSTRv = SqlSTRv & ",tb4.J401702 As tb4_J401702"
        SqlSTRv = SqlSTRv & ",tb4.J401802 As tb4_J401802"
        SqlSTRv = SqlSTRv & ",tb4.J401902 As tb4_J401902"
        SqlSTRv = SqlSTRv & ",tb4.J401003 As tb4_J401003"
        SqlSTRv = SqlSTRv & ",tb4.J401103 As tb4_J401103"
        SqlSTRv = SqlSTRv & ",tb4.J401203 As tb4_J401203"
        SqlSTRv = SqlSTRv & ",tb4.J401303 As tb4_J401303"
        SqlSTRv = SqlSTRv & ",tb4.J401403 As tb4_J401403"
        SqlSTRv = SqlSTRv & ",tb4.J401503 As tb4_J401503"
        SqlSTRv = SqlSTRv & ",tb4.J401703 As tb4_J401703"
        SqlSTRv = SqlSTRv & ",tb4.J401803 As tb4_J401803"
        SqlSTRv = SqlSTRv & ",tb4.J401903 As tb4_J401903"
        SqlSTRv = SqlSTRv & ",tb4.J401004 As tb4_J401004"
        SqlSTRv = SqlSTRv & ",tb4.J401104 As tb4_J401104"
        SqlSTRv = SqlSTRv & ",tb4.J401204 As tb4_J401204"
        SqlSTRv = SqlSTRv & ",tb4.J401304 As tb4_J401304"
        SqlSTRv = SqlSTRv & ",tb4.J401404 As tb4_J401404"
        SqlSTRv = SqlSTRv & ",tb4.J401504 As tb4_J401504"
        SqlSTRv = SqlSTRv & ",tb4.J401704 As tb4_J401704"
        SqlSTRv = SqlSTRv & ",tb4.J401804 As tb4_J401804"
        SqlSTRv = SqlSTRv & ",tb4.J401904 As tb4_J401904"
        SqlSTRv = SqlSTRv & ",tb4.J401005 As tb4_J401005"
        SqlSTRv = SqlSTRv & ",tb4.J401105 As tb4_J401105"
        SqlSTRv = SqlSTRv & ",tb4.J401205 As tb4_J401205"
        SqlSTRv = SqlSTRv & ",tb4.J401305 As tb4_J401305"
        SqlSTRv = SqlSTRv & ",tb4.J401405 As tb4_J401405"
        SqlSTRv = SqlSTRv & ",tb4.J401505 As tb4_J401505"
        SqlSTRv = SqlSTRv & ",tb4.J401705 As tb4_J401705"
        SqlSTRv = SqlSTRv & ",tb4.J401805 As tb4_J401805"
        SqlSTRv = SqlSTRv & ",tb4.J401905 As tb4_J401905"
        SqlSTRv = SqlSTRv & ",tb4.J401006 As tb4_J401006"
        SqlSTRv = SqlSTRv & ",tb4.J401106 As tb4_J401106"
        SqlSTRv = SqlSTRv & ",tb4.J401206 As tb4_J401206"
        SqlSTRv = SqlSTRv & ",tb4.J401306 As tb4_J401306"
        SqlSTRv = SqlSTRv & ",tb4.J401406 As tb4_J401406"
        SqlSTRv = SqlSTRv & ",tb4.J401506 As tb4_J401506"
        SqlSTRv = SqlSTRv & ",tb4.J401706 As tb4_J401706"
        SqlSTRv = SqlSTRv & ",tb4.J401806 As tb4_J401806"
        SqlSTRv = SqlSTRv & ",tb4.J401906 As tb4_J401906"
        SqlSTRv = SqlSTRv & ",tb4.J401007 As tb4_J401007"
        SqlSTRv = SqlSTRv & ",tb4.J401107 As tb4_J401107"
        SqlSTRv = SqlSTRv & ",tb4.J401207 As tb4_J401207"
        SqlSTRv = SqlSTRv & ",tb4.J401307 As tb4_J401307"
        SqlSTRv = SqlSTRv & ",tb4.J401407 As tb4_J401407"
        SqlSTRv = SqlSTRv & ",tb4.J401507 As tb4_J401507"
        SqlSTRv = SqlSTRv & ",tb4.J401707 As tb4_J401707"
        SqlSTRv = SqlSTRv & ",tb4.J401807 As tb4_J401807"
        SqlSTRv = SqlSTRv & ",tb4.J401907 As tb4_J401907"
        SqlSTRv = SqlSTRv & ",tb4.J401008 As tb4_J401008"
        SqlSTRv = SqlSTRv & ",tb4.J401108 As tb4_J401108"
        SqlSTRv = SqlSTRv & ",tb4.J401208 As tb4_J401208"
        SqlSTRv = SqlSTRv & ",tb4.J401308 As tb4_J401308"
        SqlSTRv = SqlSTRv & ",tb4.J401408 As tb4_J401408"
        SqlSTRv = SqlSTRv & ",tb4.J401508 As tb4_J401508"
        SqlSTRv = SqlSTRv & ",tb4.J401708 As tb4_J401708"
        SqlSTRv = SqlSTRv & ",tb4.J401808 As tb4_J401808"
        SqlSTRv = SqlSTRv & ",tb4.J401908 As tb4_J401908"
        SqlSTRv = SqlSTRv & ",tb4.J401009 As tb4_J401009"
        SqlSTRv = SqlSTRv & ",tb4.J401109 As tb4_J401109"
        SqlSTRv = SqlSTRv & ",tb4.J401209 As tb4_J401209"
        SqlSTRv = SqlSTRv & ",tb4.J401309 As tb4_J401309"
        SqlSTRv = SqlSTRv & ",tb4.J401409 As tb4_J401409"
        SqlSTRv = SqlSTRv & ",tb4.J401509 As tb4_J401509"
        SqlSTRv = SqlSTRv & ",tb4.J401709 As tb4_J401709"
        SqlSTRv = SqlSTRv & ",tb4.J401809 As tb4_J401809"
        ' This is the last selected column, bringing the total to 345. The FROM text that follows
        ' starts with a space, which keeps this alias and the from keyword apart.
        SqlSTRv = SqlSTRv & ",tb4.J401909 As tb4_J401909"


        ' Rows are matched on HCD, NENDO and TCD. An HCD missing from any one of the four tables
        ' drops out of the output.
        SqlSTRv = SqlSTRv & " from JISYFINP1 As tb1 "
        ' When one key set matches more than one tb2 row, the join yields one record per match.
        ' Each becomes its own CSV line with the same year, insurer and lookups.
        SqlSTRv = SqlSTRv & " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        ' Each join compares against tb1's keys rather than the previous table's. With inner joins
        ' and equality on all three keys, this gives the same records as chaining tb2 to tb3.
        SqlSTRv = SqlSTRv & " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' Duplicate matches multiply across the joins. With one tb2 match, two tb3 matches and two
        ' tb4 matches, one tb1 record produces four CSV lines.
        SqlSTRv = SqlSTRv & " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"

        ' With no filter, the file covers every NENDO and HCD in the join. This ORDER BY is the
        ' only thing that fixes the row order in the CSV.
        SqlSTRv = SqlSTRv & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        ' This starts as False but is changed to True only at GOKEI. Every failure leaves through
        ' the rethrow instead.
        JY070321F1CV = False
        ' Code page 932 is Shift-JIS. The header and data rows are encoded with it.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' False overwrites any existing file at pPATH. The writer is opened before the Try, so if
        ' the open fails, the exception leaves unwrapped and the Finally below does not run.
        Dim writer As New System.IO.StreamWriter(pPATH, False, enc)
        ' csvWRITE stays True while the writer is open. The Finally uses it to close the writer
        ' only when the normal path did not.
        csvWRITE = True
        ' The Catch turns every exception type raised from here on into a plain Exception. A
        ' caller therefore cannot catch an IOException or OdbcException by type and must look at
        ' InnerException instead.
        Try
            '見出し行を追加
            strOUT = ""
            ' The first header name sits over the GetWareki2 era year. All header names are
            ' quoted, but some data fields under them, such as the insurer number, are written
            ' without quotes.
            strOUT = strOUT & """" & "年度" & """"
            ' Sits over the Val-padded insurer number, for example 012 for an HCD of 12.
            strOUT = strOUT & "," & """" & "保険者番号" & """"
            ' Sits over the name from 保険者マスタ. That field is empty, with no quotes, when Refer
            ' returns an empty string.
            strOUT = strOUT & "," & """" & "保険者名" & """"
            ' Sits over the J0151 value, which is always printed with exactly eight decimals.
            strOUT = strOUT & "," & """" & "J0151" & """"

            ' Header names pack table, field and group as J + table + group digit + field digit.
            ' Data columns are named J + table + 01 + field digit + two-digit group. For example,
            ' J1037 is tb1 column J101703 (field 7 of group 03). J1010 through J1099 are the 90
            ' tb1 columns, 10 fields times 9 groups.
            strOUT = strOUT & "," & """" & "J1010" & """"
            ' J1010 is J101001, field 0 of tb1 group 01, at CSV field 5. It is one of the nine
            ' field-0 values per table that are quoted when not empty.
            strOUT = strOUT & "," & """" & "J1011" & """"
            strOUT = strOUT & "," & """" & "J1012" & """"
            strOUT = strOUT & "," & """" & "J1013" & """"
            strOUT = strOUT & "," & """" & "J1014" & """"
            strOUT = strOUT & "," & """" & "J1015" & """"
            strOUT = strOUT & "," & """" & "J1016" & """"
            strOUT = strOUT & "," & """" & "J1017" & """"
            strOUT = strOUT & "," & """" & "J1018" & """"
            strOUT = strOUT & "," & """" & "J1019" & """"
            ' J1020 starts group 02: J101002 at CSV field 15.
            strOUT = strOUT & "," & """" & "J1020" & """"
            strOUT = strOUT & "," & """" & "J1021" & """"
            strOUT = strOUT & "," & """" & "J1022" & """"
            strOUT = strOUT & "," & """" & "J1023" & """"
            strOUT = strOUT & "," & """" & "J1024" & """"
            strOUT = strOUT & "," & """" & "J1025" & """"
            strOUT = strOUT & "," & """" & "J1026" & """"
            strOUT = strOUT & "," & """" & "J1027" & """"
            strOUT = strOUT & "," & """" & "J1028" & """"
            strOUT = strOUT & "," & """" & "J1029" & """"
            strOUT = strOUT & "," & """" & "J1030" & """"
            strOUT = strOUT & "," & """" & "J1031" & """"
            strOUT = strOUT & "," & """" & "J1032" & """"
            strOUT = strOUT & "," & """" & "J1033" & """"
            strOUT = strOUT & "," & """" & "J1034" & """"
            strOUT = strOUT & "," & """" & "J1035" & """"
            strOUT = strOUT & "," & """" & "J1036" & """"
            strOUT = strOUT & "," & """" & "J1037" & """"
            strOUT = strOUT & "," & """" & "J1038" & """"
            strOUT = strOUT & "," & """" & "J1039" & """"
            strOUT = strOUT & "," & """" & "J1040" & """"
            strOUT = strOUT & "," & """" & "J1041" & """"
            strOUT = strOUT & "," & """" & "J1042" & """"
            strOUT = strOUT & "," & """" & "J1043" & """"
            strOUT = strOUT & "," & """" & "J1044" & """"
            strOUT = strOUT & "," & """" & "J1045" & """"
            strOUT = strOUT & "," & """" & "J1046" & """"
            strOUT = strOUT & "," & """" & "J1047" & """"
            strOUT = strOUT & "," & """" & "J1048" & """"
            strOUT = strOUT & "," & """" & "J1049" & """"
            ' J1050 starts group 05 at CSV field 45. J1057 in this group is J101705, one of the
            ' four-decimal values.
            strOUT = strOUT & "," & """" & "J1050" & """"
            strOUT = strOUT & "," & """" & "J1051" & """"
            strOUT = strOUT & "," & """" & "J1052" & """"
            strOUT = strOUT & "," & """" & "J1053" & """"
            strOUT = strOUT & "," & """" & "J1054" & """"
            strOUT = strOUT & "," & """" & "J1055" & """"
            strOUT = strOUT & "," & """" & "J1056" & """"
            strOUT = strOUT & "," & """" & "J1057" & """"
            strOUT = strOUT & "," & """" & "J1058" & """"
            strOUT = strOUT & "," & """" & "J1059" & """"
            strOUT = strOUT & "," & """" & "J1060" & """"
            strOUT = strOUT & "," & """" & "J1061" & """"
            strOUT = strOUT & "," & """" & "J1062" & """"
            strOUT = strOUT & "," & """" & "J1063" & """"
            strOUT = strOUT & "," & """" & "J1064" & """"
            strOUT = strOUT & "," & """" & "J1065" & """"
            strOUT = strOUT & "," & """" & "J1066" & """"
            strOUT = strOUT & "," & """" & "J1067" & """"
            strOUT = strOUT & "," & """" & "J1068" & """"
            strOUT = strOUT & "," & """" & "J1069" & """"
            strOUT = strOUT & "," & """" & "J1070" & """"
            strOUT = strOUT & "," & """" & "J1071" & """"
            strOUT = strOUT & "," & """" & "J1072" & """"
            strOUT = strOUT & "," & """" & "J1073" & """"
            strOUT = strOUT & "," & """" & "J1074" & """"
            strOUT = strOUT & "," & """" & "J1075" & """"
            strOUT = strOUT & "," & """" & "J1076" & """"
            strOUT = strOUT & "," & """" & "J1077" & """"
            strOUT = strOUT & "," & """" & "J1078" & """"
            strOUT = strOUT & "," & """" & "J1079" & """"
            strOUT = strOUT & "," & """" & "J1080" & """"
            strOUT = strOUT & "," & """" & "J1081" & """"
            strOUT = strOUT & "," & """" & "J1082" & """"
            strOUT = strOUT & "," & """" & "J1083" & """"
            strOUT = strOUT & "," & """" & "J1084" & """"
            strOUT = strOUT & "," & """" & "J1085" & """"
            strOUT = strOUT & "," & """" & "J1086" & """"
            strOUT = strOUT & "," & """" & "J1087" & """"
            strOUT = strOUT & "," & """" & "J1088" & """"
            strOUT = strOUT & "," & """" & "J1089" & """"
            ' J1090 is J101009, the field-0 value of group 09, at CSV field 85.
            strOUT = strOUT & "," & """" & "J1090" & """"
            strOUT = strOUT & "," & """" & "J1091" & """"
            strOUT = strOUT & "," & """" & "J1092" & """"
            strOUT = strOUT & "," & """" & "J1093" & """"
            strOUT = strOUT & "," & """" & "J1094" & """"
            strOUT = strOUT & "," & """" & "J1095" & """"
            strOUT = strOUT & "," & """" & "J1096" & """"
            strOUT = strOUT & "," & """" & "J1097" & """"
            strOUT = strOUT & "," & """" & "J1098" & """"
            ' J1099 is the last tb1 name, at CSV field 94.
            strOUT = strOUT & "," & """" & "J1099" & """"
            ' These 8 names belong to the Refer2 lookups written after the tb1 fields. J1507 is
            ' left out on both sides.
            strOUT = strOUT & "," & """" & "J1501" & """"
            ' J1501 is CSV field 95, just after the 90 tb1 values.
            strOUT = strOUT & "," & """" & "J1502" & """"
            strOUT = strOUT & "," & """" & "J1503" & """"
            strOUT = strOUT & "," & """" & "J1504" & """"
            strOUT = strOUT & "," & """" & "J1505" & """"
            strOUT = strOUT & "," & """" & "J1506" & """"
            ' J1508 follows J1506 directly. Putting J1507 back means adding a name here and a
            ' Refer2 call for J1507 at the same place in the row, or every later column shifts by
            ' one.
            strOUT = strOUT & "," & """" & "J1508" & """"
            ' J1509 is CSV field 102, the last field of the tb1 part.
            strOUT = strOUT & "," & """" & "J1509" & """"

            ' J2010 to J2099 follow the same packing as tb1. For example, J2037 matches tb2 column
            ' J201703.
            strOUT = strOUT & "," & """" & "J2010" & """"
            ' J2010 is J201001, field 0 of tb2 group 01, at CSV field 103.
            strOUT = strOUT & "," & """" & "J2011" & """"
            strOUT = strOUT & "," & """" & "J2012" & """"
            strOUT = strOUT & "," & """" & "J2013" & """"
            strOUT = strOUT & "," & """" & "J2014" & """"
            strOUT = strOUT & "," & """" & "J2015" & """"
            strOUT = strOUT & "," & """" & "J2016" & """"
            strOUT = strOUT & "," & """" & "J2017" & """"
            strOUT = strOUT & "," & """" & "J2018" & """"
            strOUT = strOUT & "," & """" & "J2019" & """"
            strOUT = strOUT & "," & """" & "J2020" & """"
            strOUT = strOUT & "," & """" & "J2021" & """"
            strOUT = strOUT & "," & """" & "J2022" & """"
            strOUT = strOUT & "," & """" & "J2023" & """"
            strOUT = strOUT & "," & """" & "J2024" & """"
            strOUT = strOUT & "," & """" & "J2025" & """"
            strOUT = strOUT & "," & """" & "J2026" & """"
            strOUT = strOUT & "," & """" & "J2027" & """"
            strOUT = strOUT & "," & """" & "J2028" & """"
            strOUT = strOUT & "," & """" & "J2029" & """"
            strOUT = strOUT & "," & """" & "J2030" & """"
            strOUT = strOUT & "," & """" & "J2031" & """"
            strOUT = strOUT & "," & """" & "J2032" & """"
            strOUT = strOUT & "," & """" & "J2033" & """"
            strOUT = strOUT & "," & """" & "J2034" & """"
            strOUT = strOUT & "," & """" & "J2035" & """"
            strOUT = strOUT & "," & """" & "J2036" & """"
            strOUT = strOUT & "," & """" & "J2037" & """"
            strOUT = strOUT & "," & """" & "J2038" & """"
            strOUT = strOUT & "," & """" & "J2039" & """"
            strOUT = strOUT & "," & """" & "J2040" & """"
            strOUT = strOUT & "," & """" & "J2041" & """"
            strOUT = strOUT & "," & """" & "J2042" & """"
            strOUT = strOUT & "," & """" & "J2043" & """"
            strOUT = strOUT & "," & """" & "J2044" & """"
            strOUT = strOUT & "," & """" & "J2045" & """"
            strOUT = strOUT & "," & """" & "J2046" & """"
            strOUT = strOUT & "," & """" & "J2047" & """"
            strOUT = strOUT & "," & """" & "J2048" & """"
            strOUT = strOUT & "," & """" & "J2049" & """"
            strOUT = strOUT & "," & """" & "J2050" & """"
            strOUT = strOUT & "," & """" & "J2051" & """"
            strOUT = strOUT & "," & """" & "J2052" & """"
            strOUT = strOUT & "," & """" & "J2053" & """"
            strOUT = strOUT & "," & """" & "J2054" & """"
            strOUT = strOUT & "," & """" & "J2055" & """"
            strOUT = strOUT & "," & """" & "J2056" & """"
            strOUT = strOUT & "," & """" & "J2057" & """"
            strOUT = strOUT & "," & """" & "J2058" & """"
            strOUT = strOUT & "," & """" & "J2059" & """"
            strOUT = strOUT & "," & """" & "J2060" & """"
            strOUT = strOUT & "," & """" & "J2061" & """"
            strOUT = strOUT & "," & """" & "J2062" & """"
            strOUT = strOUT & "," & """" & "J2063" & """"
            strOUT = strOUT & "," & """" & "J2064" & """"
            strOUT = strOUT & "," & """" & "J2065" & """"
            strOUT = strOUT & "," & """" & "J2066" & """"
            strOUT = strOUT & "," & """" & "J2067" & """"
            strOUT = strOUT & "," & """" & "J2068" & """"
            strOUT = strOUT & "," & """" & "J2069" & """"
            strOUT = strOUT & "," & """" & "J2070" & """"
            strOUT = strOUT & "," & """" & "J2071" & """"
            strOUT = strOUT & "," & """" & "J2072" & """"
            strOUT = strOUT & "," & """" & "J2073" & """"
            strOUT = strOUT & "," & """" & "J2074" & """"
            strOUT = strOUT & "," & """" & "J2075" & """"
            strOUT = strOUT & "," & """" & "J2076" & """"
            strOUT = strOUT & "," & """" & "J2077" & """"
            strOUT = strOUT & "," & """" & "J2078" & """"
            strOUT = strOUT & "," & """" & "J2079" & """"
            strOUT = strOUT & "," & """" & "J2080" & """"
            strOUT = strOUT & "," & """" & "J2081" & """"
            strOUT = strOUT & "," & """" & "J2082" & """"
            strOUT = strOUT & "," & """" & "J2083" & """"
            strOUT = strOUT & "," & """" & "J2084" & """"
            strOUT = strOUT & "," & """" & "J2085" & """"
            strOUT = strOUT & "," & """" & "J2086" & """"
            strOUT = strOUT & "," & """" & "J2087" & """"
            strOUT = strOUT & "," & """" & "J2088" & """"
            strOUT = strOUT & "," & """" & "J2089" & """"
            ' J2090 is J201009, at CSV field 183.
            strOUT = strOUT & "," & """" & "J2090" & """"
            strOUT = strOUT & "," & """" & "J2091" & """"
            strOUT = strOUT & "," & """" & "J2092" & """"
            strOUT = strOUT & "," & """" & "J2093" & """"
            strOUT = strOUT & "," & """" & "J2094" & """"
            strOUT = strOUT & "," & """" & "J2095" & """"
            strOUT = strOUT & "," & """" & "J2096" & """"
            strOUT = strOUT & "," & """" & "J2097" & """"
            strOUT = strOUT & "," & """" & "J2098" & """"
            ' J2099 closes the tb2 names at CSV field 192.
            strOUT = strOUT & "," & """" & "J2099" & """"
            ' These 8 lookup names match the J25xx Refer2 columns, with J2507 absent.
            strOUT = strOUT & "," & """" & "J2501" & """"
            ' J2501 is CSV field 193.
            strOUT = strOUT & "," & """" & "J2502" & """"
            strOUT = strOUT & "," & """" & "J2503" & """"
            strOUT = strOUT & "," & """" & "J2504" & """"
            strOUT = strOUT & "," & """" & "J2505" & """"
            strOUT = strOUT & "," & """" & "J2506" & """"
            ' J2508 is CSV field 199. J2509 below ends the tb2 part at field 200.
            strOUT = strOUT & "," & """" & "J2508" & """"
            strOUT = strOUT & "," & """" & "J2509" & """"

            ' tb3 has no field 6, so J30x6 names never appear. Each group has 9 names, 81 in all.
            ' For example, J3037 matches J301703 and J3045 matches J301504.
            strOUT = strOUT & "," & """" & "J3010" & """"
            ' J3010 is J301001, at CSV field 201.
            strOUT = strOUT & "," & """" & "J3011" & """"
            strOUT = strOUT & "," & """" & "J3012" & """"
            strOUT = strOUT & "," & """" & "J3013" & """"
            strOUT = strOUT & "," & """" & "J3014" & """"
            strOUT = strOUT & "," & """" & "J3015" & """"
            ' J3017 is the seventh name of group 01 and CSV field 207, because fields 0 to 5 take
            ' the first six places.
            strOUT = strOUT & "," & """" & "J3017" & """"
            strOUT = strOUT & "," & """" & "J3018" & """"
            strOUT = strOUT & "," & """" & "J3019" & """"
            ' J3020 starts group 02 at CSV field 210, nine places after 201.
            strOUT = strOUT & "," & """" & "J3020" & """"
            strOUT = strOUT & "," & """" & "J3021" & """"
            strOUT = strOUT & "," & """" & "J3022" & """"
            strOUT = strOUT & "," & """" & "J3023" & """"
            strOUT = strOUT & "," & """" & "J3024" & """"
            strOUT = strOUT & "," & """" & "J3025" & """"
            strOUT = strOUT & "," & """" & "J3027" & """"
            strOUT = strOUT & "," & """" & "J3028" & """"
            strOUT = strOUT & "," & """" & "J3029" & """"
            strOUT = strOUT & "," & """" & "J3030" & """"
            strOUT = strOUT & "," & """" & "J3031" & """"
            strOUT = strOUT & "," & """" & "J3032" & """"
            strOUT = strOUT & "," & """" & "J3033" & """"
            strOUT = strOUT & "," & """" & "J3034" & """"
            strOUT = strOUT & "," & """" & "J3035" & """"
            strOUT = strOUT & "," & """" & "J3037" & """"
            strOUT = strOUT & "," & """" & "J3038" & """"
            strOUT = strOUT & "," & """" & "J3039" & """"
            strOUT = strOUT & "," & """" & "J3040" & """"
            strOUT = strOUT & "," & """" & "J3041" & """"
            strOUT = strOUT & "," & """" & "J3042" & """"
            strOUT = strOUT & "," & """" & "J3043" & """"
            strOUT = strOUT & "," & """" & "J3044" & """"
            strOUT = strOUT & "," & """" & "J3045" & """"
            strOUT = strOUT & "," & """" & "J3047" & """"
            strOUT = strOUT & "," & """" & "J3048" & """"
            strOUT = strOUT & "," & """" & "J3049" & """"
            strOUT = strOUT & "," & """" & "J3050" & """"
            strOUT = strOUT & "," & """" & "J3051" & """"
            strOUT = strOUT & "," & """" & "J3052" & """"
            strOUT = strOUT & "," & """" & "J3053" & """"
            strOUT = strOUT & "," & """" & "J3054" & """"
            strOUT = strOUT & "," & """" & "J3055" & """"
            strOUT = strOUT & "," & """" & "J3057" & """"
            strOUT = strOUT & "," & """" & "J3058" & """"
            strOUT = strOUT & "," & """" & "J3059" & """"
            strOUT = strOUT & "," & """" & "J3060" & """"
            strOUT = strOUT & "," & """" & "J3061" & """"
            strOUT = strOUT & "," & """" & "J3062" & """"
            strOUT = strOUT & "," & """" & "J3063" & """"
            strOUT = strOUT & "," & """" & "J3064" & """"
            strOUT = strOUT & "," & """" & "J3065" & """"
            strOUT = strOUT & "," & """" & "J3067" & """"
            strOUT = strOUT & "," & """" & "J3068" & """"
            strOUT = strOUT & "," & """" & "J3069" & """"
            strOUT = strOUT & "," & """" & "J3070" & """"
            strOUT = strOUT & "," & """" & "J3071" & """"
            strOUT = strOUT & "," & """" & "J3072" & """"
            strOUT = strOUT & "," & """" & "J3073" & """"
            strOUT = strOUT & "," & """" & "J3074" & """"
            strOUT = strOUT & "," & """" & "J3075" & """"
            strOUT = strOUT & "," & """" & "J3077" & """"
            strOUT = strOUT & "," & """" & "J3078" & """"
            strOUT = strOUT & "," & """" & "J3079" & """"
            strOUT = strOUT & "," & """" & "J3080" & """"
            strOUT = strOUT & "," & """" & "J3081" & """"
            strOUT = strOUT & "," & """" & "J3082" & """"
            strOUT = strOUT & "," & """" & "J3083" & """"
            strOUT = strOUT & "," & """" & "J3084" & """"
            strOUT = strOUT & "," & """" & "J3085" & """"
            strOUT = strOUT & "," & """" & "J3087" & """"
            strOUT = strOUT & "," & """" & "J3088" & """"
            strOUT = strOUT & "," & """" & "J3089" & """"
            ' J3090 is J301009, field 0 of group 09, at CSV field 273.
            strOUT = strOUT & "," & """" & "J3090" & """"
            strOUT = strOUT & "," & """" & "J3091" & """"
            strOUT = strOUT & "," & """" & "J3092" & """"
            strOUT = strOUT & "," & """" & "J3093" & """"
            strOUT = strOUT & "," & """" & "J3094" & """"
            strOUT = strOUT & "," & """" & "J3095" & """"
            strOUT = strOUT & "," & """" & "J3097" & """"
            strOUT = strOUT & "," & """" & "J3098" & """"
            ' J3099 is the last tb3 name, at CSV field 281.
            strOUT = strOUT & "," & """" & "J3099" & """"
            ' Seven names: J3506 and J3507 are absent. They match the 7 J35xx lookups.
            strOUT = strOUT & "," & """" & "J3501" & """"
            ' J3501 is CSV field 282.
            strOUT = strOUT & "," & """" & "J3502" & """"
            strOUT = strOUT & "," & """" & "J3503" & """"
            strOUT = strOUT & "," & """" & "J3504" & """"
            strOUT = strOUT & "," & """" & "J3505" & """"
            ' J3508 follows J3505 directly. Restoring J3506 or J3507 needs a name here and a
            ' Refer2 call at the same position in the row.
            strOUT = strOUT & "," & """" & "J3508" & """"
            strOUT = strOUT & "," & """" & "J3509" & """"


            ' Same packing as tb3, field 6 absent. For example, J4037 matches J401703.
            strOUT = strOUT & "," & """" & "J4010" & """"
            ' J4010 is J401001, at CSV field 289.
            strOUT = strOUT & "," & """" & "J4011" & """"
            strOUT = strOUT & "," & """" & "J4012" & """"
            strOUT = strOUT & "," & """" & "J4013" & """"
            strOUT = strOUT & "," & """" & "J4014" & """"
            strOUT = strOUT & "," & """" & "J4015" & """"
            ' J4017 is CSV field 295, the field-7 value of tb4 group 01.
            strOUT = strOUT & "," & """" & "J4017" & """"
            strOUT = strOUT & "," & """" & "J4018" & """"
            strOUT = strOUT & "," & """" & "J4019" & """"
            strOUT = strOUT & "," & """" & "J4020" & """"
            strOUT = strOUT & "," & """" & "J4021" & """"
            strOUT = strOUT & "," & """" & "J4022" & """"
            strOUT = strOUT & "," & """" & "J4023" & """"
            strOUT = strOUT & "," & """" & "J4024" & """"
            strOUT = strOUT & "," & """" & "J4025" & """"
            strOUT = strOUT & "," & """" & "J4027" & """"
            strOUT = strOUT & "," & """" & "J4028" & """"
            strOUT = strOUT & "," & """" & "J4029" & """"
            strOUT = strOUT & "," & """" & "J4030" & """"
            strOUT = strOUT & "," & """" & "J4031" & """"
            strOUT = strOUT & "," & """" & "J4032" & """"
            strOUT = strOUT & "," & """" & "J4033" & """"
            strOUT = strOUT & "," & """" & "J4034" & """"
            strOUT = strOUT & "," & """" & "J4035" & """"
            strOUT = strOUT & "," & """" & "J4037" & """"
            strOUT = strOUT & "," & """" & "J4038" & """"
            strOUT = strOUT & "," & """" & "J4039" & """"
            strOUT = strOUT & "," & """" & "J4040" & """"
            strOUT = strOUT & "," & """" & "J4041" & """"
            strOUT = strOUT & "," & """" & "J4042" & """"
            strOUT = strOUT & "," & """" & "J4043" & """"
            strOUT = strOUT & "," & """" & "J4044" & """"
            strOUT = strOUT & "," & """" & "J4045" & """"
            strOUT = strOUT & "," & """" & "J4047" & """"
            strOUT = strOUT & "," & """" & "J4048" & """"
            strOUT = strOUT & "," & """" & "J4049" & """"
            strOUT = strOUT & "," & """" & "J4050" & """"
            strOUT = strOUT & "," & """" & "J4051" & """"
            strOUT = strOUT & "," & """" & "J4052" & """"
            strOUT = strOUT & "," & """" & "J4053" & """"
            strOUT = strOUT & "," & """" & "J4054" & """"
            strOUT = strOUT & "," & """" & "J4055" & """"
            strOUT = strOUT & "," & """" & "J4057" & """"
            strOUT = strOUT & "," & """" & "J4058" & """"
            strOUT = strOUT & "," & """" & "J4059" & """"
            strOUT = strOUT & "," & """" & "J4060" & """"
            strOUT = strOUT & "," & """" & "J4061" & """"
            strOUT = strOUT & "," & """" & "J4062" & """"
            strOUT = strOUT & "," & """" & "J4063" & """"
            strOUT = strOUT & "," & """" & "J4064" & """"
            strOUT = strOUT & "," & """" & "J4065" & """"
            strOUT = strOUT & "," & """" & "J4067" & """"
            strOUT = strOUT & "," & """" & "J4068" & """"
            strOUT = strOUT & "," & """" & "J4069" & """"
            strOUT = strOUT & "," & """" & "J4070" & """"
            strOUT = strOUT & "," & """" & "J4071" & """"
            strOUT = strOUT & "," & """" & "J4072" & """"
            strOUT = strOUT & "," & """" & "J4073" & """"
            strOUT = strOUT & "," & """" & "J4074" & """"
            strOUT = strOUT & "," & """" & "J4075" & """"
            strOUT = strOUT & "," & """" & "J4077" & """"
            strOUT = strOUT & "," & """" & "J4078" & """"
            strOUT = strOUT & "," & """" & "J4079" & """"
            strOUT = strOUT & "," & """" & "J4080" & """"
            strOUT = strOUT & "," & """" & "J4081" & """"
            strOUT = strOUT & "," & """" & "J4082" & """"
            strOUT = strOUT & "," & """" & "J4083" & """"
            strOUT = strOUT & "," & """" & "J4084" & """"
            strOUT = strOUT & "," & """" & "J4085" & """"
            strOUT = strOUT & "," & """" & "J4087" & """"
            strOUT = strOUT & "," & """" & "J4088" & """"
            strOUT = strOUT & "," & """" & "J4089" & """"
            ' J4090 is J401009, at CSV field 361.
            strOUT = strOUT & "," & """" & "J4090" & """"
            strOUT = strOUT & "," & """" & "J4091" & """"
            strOUT = strOUT & "," & """" & "J4092" & """"
            strOUT = strOUT & "," & """" & "J4093" & """"
            strOUT = strOUT & "," & """" & "J4094" & """"
            strOUT = strOUT & "," & """" & "J4095" & """"
            strOUT = strOUT & "," & """" & "J4097" & """"
            strOUT = strOUT & "," & """" & "J4098" & """"
            ' J4099 ends the tb4 names at CSV field 369.
            strOUT = strOUT & "," & """" & "J4099" & """"
            ' Seven names, J4506 and J4507 absent, matching the 7 J45xx lookups.
            strOUT = strOUT & "," & """" & "J4501" & """"
            ' J4501 is CSV field 370.
            strOUT = strOUT & "," & """" & "J4502" & """"
            strOUT = strOUT & "," & """" & "J4503" & """"
            strOUT = strOUT & "," & """" & "J4504" & """"
            strOUT = strOUT & "," & """" & "J4505" & """"
            ' J4508 is field 375. J4509 below is the 376th and last header name.
            strOUT = strOUT & "," & """" & "J4508" & """"
            strOUT = strOUT & "," & """" & "J4509" & """"


            ' The header is written before the query runs. An empty result therefore still
            ' produces a file, which the Finally then deletes.
            writer.WriteLine(strOUT)

            ' The reader stays open through the whole loop, and one forward pass writes all rows.
            ' It is disposed in the Finally.
            objOV = DBJ.ExecuteSql2(SqlSTRv, -1)

            ' The Do While test would also end at once on an empty result, so this check only
            ' skips entering the loop. In that case i stays 0.
            If objOV.HasRows = True Then
                ' Each Read moves to the next joined record in NENDO, HCD order. Every objOV(...)
                ' call in the body reads the current record, so the body must finish a whole line
                ' before the next Read.
                Do While objOV.Read = True

                    ' Starts a fresh line for the current record. The header text from before the
                    ' loop has already been written and is no longer needed.
                    strOUT = ""
                    ' NENDO is formatted by GetWareki2 with the pattern ggJJ年度 and always quoted.
                    strOUT = strOUT & """" & GetWareki2(objOV("tb1_NENDO"), "ggJJ年度") & """" '年度

                    ' Val then "000" pads the insurer number to at least three digits and leaves
                    ' it unquoted. For example, 7 becomes 007 and 1234 stays 1234. Val returns a
                    ' Double, so a fractional value is rounded by the format, e.g. 12.6 becomes
                    ' 013.
                    strOUT = strOUT & "," & Val(objOV("tb1_HCD")).ToString("000")

                    ' The name lookup runs twice, once to test and once to write. Only a non-empty
                    ' name is wrapped in quotes. TCD and HCD are joined into the condition without
                    ' quotes.
                    strOUT = strOUT & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD")), """", """""") & """", "")
                    ' J0151 is the only lookup that is parsed and reformatted. Fix(x * 100000000)
                    ' / 100000000 cuts the value to 8 decimals toward zero and does not round. For
                    ' example, 0.123456789 gives 12345678.9, which cuts to 12345678 and prints as
                    ' 0.12345678. A negative value -0.123456789 prints as -0.12345678, not
                    ' -0.12345679. A whole number 3 prints as 3.00000000. Decimal.Parse throws on
                    ' text that is not a number, and the Catch below then ends the whole export,
                    ' not only this row. Both the parse and ToString follow the current thread
                    ' culture.
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(Refer2("JISY08KF732", "J0151", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")) * 100000000) / 100000000).ToString("0.00000000")

                    ' Field 0 of each group is the only tb1 text field given quotes. NULL and
                    ' empty values become an empty field, and other values are written inside
                    ' double quotes.
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb1_J101001")), "", If(objOV("tb1_J101001") <> "", """" & Replace(objOV("tb1_J101001"), """", """""") & """", ""))
                    ' Fields 1 to 6, 8 and 9 are written as the reader's own text form, with no
                    ' quoting or formatting.
                    strOUT = strOUT & "," & objOV("tb1_J101101")
                    ' Raw fields go in as the reader gives them. The 376-field count holds only
                    ' while these values contain no comma, double quote or line break, since
                    ' nothing here quotes them.
                    strOUT = strOUT & "," & objOV("tb1_J101201")
                    strOUT = strOUT & "," & objOV("tb1_J101301")
                    strOUT = strOUT & "," & objOV("tb1_J101401")
                    strOUT = strOUT & "," & objOV("tb1_J101501")
                    ' J101601 is field 6, the field that tb3 and tb4 have no counterpart for. Here
                    ' it is CSV field 11.
                    strOUT = strOUT & "," & objOV("tb1_J101601")
                    ' Field 7 of each group is cut to 4 decimals toward zero, never rounded. For
                    ' example, 1.23456 becomes 12345.6, then 12345, and prints as 1.2345. A value
                    ' of 2 prints as 2.0000. The column value is converted to String before
                    ' Decimal.Parse, so a NULL or non-numeric value here throws and stops the
                    ' export through the Catch.
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb1_J101701")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb1_J101801")
                    ' Field 9 at CSV field 14 ends group 01. Group 02 starts at field 15 on the
                    ' next line.
                    strOUT = strOUT & "," & objOV("tb1_J101901")
                    ' A field-0 value ab"c is written as "ab""c", with the inner quote doubled. An
                    ' empty string and NULL both give an empty field, so the file cannot tell them
                    ' apart. The IsDBNull test comes first because comparing a DBNull with a
                    ' string raises an error in Visual Basic.
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb1_J101002")), "", If(objOV("tb1_J101002") <> "", """" & Replace(objOV("tb1_J101002"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb1_J101102")
                    strOUT = strOUT & "," & objOV("tb1_J101202")
                    strOUT = strOUT & "," & objOV("tb1_J101302")
                    strOUT = strOUT & "," & objOV("tb1_J101402")
                    strOUT = strOUT & "," & objOV("tb1_J101502")
                    strOUT = strOUT & "," & objOV("tb1_J101602")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb1_J101702")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb1_J101802")
                    strOUT = strOUT & "," & objOV("tb1_J101902")
                    ' Group 03 of tb1 begins at CSV field 25.
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb1_J101003")), "", If(objOV("tb1_J101003") <> "", """" & Replace(objOV("tb1_J101003"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb1_J101103")
                    strOUT = strOUT & "," & objOV("tb1_J101203")
                    strOUT = strOUT & "," & objOV("tb1_J101303")
                    strOUT = strOUT & "," & objOV("tb1_J101403")
                    strOUT = strOUT & "," & objOV("tb1_J101503")
                    strOUT = strOUT & "," & objOV("tb1_J101603")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb1_J101703")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb1_J101803")
                    strOUT = strOUT & "," & objOV("tb1_J101903")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb1_J101004")), "", If(objOV("tb1_J101004") <> "", """" & Replace(objOV("tb1_J101004"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb1_J101104")
                    strOUT = strOUT & "," & objOV("tb1_J101204")
                    strOUT = strOUT & "," & objOV("tb1_J101304")
                    strOUT = strOUT & "," & objOV("tb1_J101404")
                    strOUT = strOUT & "," & objOV("tb1_J101504")
                    strOUT = strOUT & "," & objOV("tb1_J101604")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb1_J101704")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb1_J101804")
                    strOUT = strOUT & "," & objOV("tb1_J101904")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb1_J101005")), "", If(objOV("tb1_J101005") <> "", """" & Replace(objOV("tb1_J101005"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb1_J101105")
                    strOUT = strOUT & "," & objOV("tb1_J101205")
                    strOUT = strOUT & "," & objOV("tb1_J101305")
                    strOUT = strOUT & "," & objOV("tb1_J101405")
                    strOUT = strOUT & "," & objOV("tb1_J101505")
                    strOUT = strOUT & "," & objOV("tb1_J101605")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb1_J101705")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb1_J101805")
                    strOUT = strOUT & "," & objOV("tb1_J101905")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb1_J101006")), "", If(objOV("tb1_J101006") <> "", """" & Replace(objOV("tb1_J101006"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb1_J101106")
                    strOUT = strOUT & "," & objOV("tb1_J101206")
                    strOUT = strOUT & "," & objOV("tb1_J101306")
                    strOUT = strOUT & "," & objOV("tb1_J101406")
                    strOUT = strOUT & "," & objOV("tb1_J101506")
                    strOUT = strOUT & "," & objOV("tb1_J101606")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb1_J101706")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb1_J101806")
                    strOUT = strOUT & "," & objOV("tb1_J101906")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb1_J101007")), "", If(objOV("tb1_J101007") <> "", """" & Replace(objOV("tb1_J101007"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb1_J101107")
                    strOUT = strOUT & "," & objOV("tb1_J101207")
                    strOUT = strOUT & "," & objOV("tb1_J101307")
                    strOUT = strOUT & "," & objOV("tb1_J101407")
                    strOUT = strOUT & "," & objOV("tb1_J101507")
                    strOUT = strOUT & "," & objOV("tb1_J101607")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb1_J101707")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb1_J101807")
                    strOUT = strOUT & "," & objOV("tb1_J101907")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb1_J101008")), "", If(objOV("tb1_J101008") <> "", """" & Replace(objOV("tb1_J101008"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb1_J101108")
                    strOUT = strOUT & "," & objOV("tb1_J101208")
                    strOUT = strOUT & "," & objOV("tb1_J101308")
                    strOUT = strOUT & "," & objOV("tb1_J101408")
                    strOUT = strOUT & "," & objOV("tb1_J101508")
                    strOUT = strOUT & "," & objOV("tb1_J101608")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb1_J101708")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb1_J101808")
                    strOUT = strOUT & "," & objOV("tb1_J101908")
                    ' Group 09 of tb1 begins at CSV field 85.
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb1_J101009")), "", If(objOV("tb1_J101009") <> "", """" & Replace(objOV("tb1_J101009"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb1_J101109")
                    strOUT = strOUT & "," & objOV("tb1_J101209")
                    strOUT = strOUT & "," & objOV("tb1_J101309")
                    strOUT = strOUT & "," & objOV("tb1_J101409")
                    strOUT = strOUT & "," & objOV("tb1_J101509")
                    strOUT = strOUT & "," & objOV("tb1_J101609")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb1_J101709")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb1_J101809")
                    ' J101909, at CSV field 94, is the last tb1 value. The J15xx lookups follow.
                    strOUT = strOUT & "," & objOV("tb1_J101909")

                    ' J1501 to J1509 skip J1507, giving 8 lookups that match header entries J1501
                    ' to J1509. Unlike J0151, these values are written exactly as Refer2 returns
                    ' them. Each one repeats the same NENDO, TCD, HCD and KBN condition, where
                    ' NENDO and KBN are quoted and TCD and HCD are not. Each row makes 31 Refer2
                    ' calls and 2 Refer calls.
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J1501", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    ' Each Refer2 call rebuilds the same condition from the current record. For
                    ' example, NENDO 5, TCD 12, HCD 3 and KBN A give NENDO='5' AND TCD=12 AND
                    ' HCD=3 AND KBN='A'. Only the second argument changes from call to call.
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J1502", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J1503", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J1504", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J1505", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J1506", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    ' J1508 is CSV field 101, written right after J1506 at field 100.
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J1508", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    ' The text Refer2 returns is added unquoted. An empty return leaves an empty
                    ' field but keeps its comma, so the column count does not change.
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J1509", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")

                    ' The tb2 block repeats the tb1 rules. Field 0 is quoted when non-empty, field
                    ' 7 is cut to 4 decimals, and the rest are written raw.
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb2_J201001")), "", If(objOV("tb2_J201001") <> "", """" & Replace(objOV("tb2_J201001"), """", """""") & """", ""))
                    ' tb2 group 01 starts one line up at CSV field 103. This is its field 1, at
                    ' 104.
                    strOUT = strOUT & "," & objOV("tb2_J201101")
                    strOUT = strOUT & "," & objOV("tb2_J201201")
                    strOUT = strOUT & "," & objOV("tb2_J201301")
                    strOUT = strOUT & "," & objOV("tb2_J201401")
                    strOUT = strOUT & "," & objOV("tb2_J201501")
                    ' J201601, field 6 of tb2 group 01, is CSV field 109.
                    strOUT = strOUT & "," & objOV("tb2_J201601")
                    ' Field 7 is cut to 4 decimals toward zero, as in tb1. A NULL or non-numeric
                    ' value throws.
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb2_J201701")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb2_J201801")
                    strOUT = strOUT & "," & objOV("tb2_J201901")
                    ' Group 02 of tb2 starts at CSV field 113, under header J2020.
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb2_J201002")), "", If(objOV("tb2_J201002") <> "", """" & Replace(objOV("tb2_J201002"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb2_J201102")
                    strOUT = strOUT & "," & objOV("tb2_J201202")
                    strOUT = strOUT & "," & objOV("tb2_J201302")
                    strOUT = strOUT & "," & objOV("tb2_J201402")
                    strOUT = strOUT & "," & objOV("tb2_J201502")
                    strOUT = strOUT & "," & objOV("tb2_J201602")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb2_J201702")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb2_J201802")
                    strOUT = strOUT & "," & objOV("tb2_J201902")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb2_J201003")), "", If(objOV("tb2_J201003") <> "", """" & Replace(objOV("tb2_J201003"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb2_J201103")
                    strOUT = strOUT & "," & objOV("tb2_J201203")
                    strOUT = strOUT & "," & objOV("tb2_J201303")
                    strOUT = strOUT & "," & objOV("tb2_J201403")
                    strOUT = strOUT & "," & objOV("tb2_J201503")
                    strOUT = strOUT & "," & objOV("tb2_J201603")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb2_J201703")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb2_J201803")
                    strOUT = strOUT & "," & objOV("tb2_J201903")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb2_J201004")), "", If(objOV("tb2_J201004") <> "", """" & Replace(objOV("tb2_J201004"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb2_J201104")
                    strOUT = strOUT & "," & objOV("tb2_J201204")
                    strOUT = strOUT & "," & objOV("tb2_J201304")
                    strOUT = strOUT & "," & objOV("tb2_J201404")
                    strOUT = strOUT & "," & objOV("tb2_J201504")
                    strOUT = strOUT & "," & objOV("tb2_J201604")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb2_J201704")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb2_J201804")
                    strOUT = strOUT & "," & objOV("tb2_J201904")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb2_J201005")), "", If(objOV("tb2_J201005") <> "", """" & Replace(objOV("tb2_J201005"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb2_J201105")
                    strOUT = strOUT & "," & objOV("tb2_J201205")
                    strOUT = strOUT & "," & objOV("tb2_J201305")
                    strOUT = strOUT & "," & objOV("tb2_J201405")
                    strOUT = strOUT & "," & objOV("tb2_J201505")
                    strOUT = strOUT & "," & objOV("tb2_J201605")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb2_J201705")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb2_J201805")
                    strOUT = strOUT & "," & objOV("tb2_J201905")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb2_J201006")), "", If(objOV("tb2_J201006") <> "", """" & Replace(objOV("tb2_J201006"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb2_J201106")
                    strOUT = strOUT & "," & objOV("tb2_J201206")
                    strOUT = strOUT & "," & objOV("tb2_J201306")
                    strOUT = strOUT & "," & objOV("tb2_J201406")
                    strOUT = strOUT & "," & objOV("tb2_J201506")
                    strOUT = strOUT & "," & objOV("tb2_J201606")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb2_J201706")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb2_J201806")
                    strOUT = strOUT & "," & objOV("tb2_J201906")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb2_J201007")), "", If(objOV("tb2_J201007") <> "", """" & Replace(objOV("tb2_J201007"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb2_J201107")
                    strOUT = strOUT & "," & objOV("tb2_J201207")
                    strOUT = strOUT & "," & objOV("tb2_J201307")
                    strOUT = strOUT & "," & objOV("tb2_J201407")
                    strOUT = strOUT & "," & objOV("tb2_J201507")
                    strOUT = strOUT & "," & objOV("tb2_J201607")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb2_J201707")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb2_J201807")
                    strOUT = strOUT & "," & objOV("tb2_J201907")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb2_J201008")), "", If(objOV("tb2_J201008") <> "", """" & Replace(objOV("tb2_J201008"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb2_J201108")
                    strOUT = strOUT & "," & objOV("tb2_J201208")
                    strOUT = strOUT & "," & objOV("tb2_J201308")
                    strOUT = strOUT & "," & objOV("tb2_J201408")
                    strOUT = strOUT & "," & objOV("tb2_J201508")
                    strOUT = strOUT & "," & objOV("tb2_J201608")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb2_J201708")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb2_J201808")
                    strOUT = strOUT & "," & objOV("tb2_J201908")
                    ' Group 09 of tb2 starts at CSV field 183.
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb2_J201009")), "", If(objOV("tb2_J201009") <> "", """" & Replace(objOV("tb2_J201009"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb2_J201109")
                    strOUT = strOUT & "," & objOV("tb2_J201209")
                    strOUT = strOUT & "," & objOV("tb2_J201309")
                    strOUT = strOUT & "," & objOV("tb2_J201409")
                    strOUT = strOUT & "," & objOV("tb2_J201509")
                    strOUT = strOUT & "," & objOV("tb2_J201609")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb2_J201709")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb2_J201809")
                    ' J201909, at CSV field 192, closes the tb2 block.
                    strOUT = strOUT & "," & objOV("tb2_J201909")

                    ' These are 8 Refer2 columns with the same key condition as the J15xx lookups.
                    ' Only the requested column name changes. The count and order must match
                    ' header entries J2501 to J2509.
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J2501", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    ' J2501 is CSV field 193. Like every lookup, the J25xx lookups use tb1's keys,
                    ' and nothing from tb2 enters the condition.
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J2502", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J2503", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J2504", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J2505", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J2506", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J2508", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    ' J2509 is CSV field 200.
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J2509", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")

                    ' In the tb3 block, each group writes fields 0 to 5, then 7 to 9. Field 7
                    ' comes sixth in the group because field 6 is absent.
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb3_J301001")), "", If(objOV("tb3_J301001") <> "", """" & Replace(objOV("tb3_J301001"), """", """""") & """", ""))
                    ' tb3 group 01 starts one line up at CSV field 201. This is its field 1, at
                    ' 202.
                    strOUT = strOUT & "," & objOV("tb3_J301101")
                    strOUT = strOUT & "," & objOV("tb3_J301201")
                    strOUT = strOUT & "," & objOV("tb3_J301301")
                    strOUT = strOUT & "," & objOV("tb3_J301401")
                    ' J301501 is CSV field 206. Field 7 comes right after at 207, with no field 6
                    ' between them.
                    strOUT = strOUT & "," & objOV("tb3_J301501")
                    ' Field 7 is cut to 4 decimals, here the sixth value in the group. A NULL or
                    ' non-numeric value throws.
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb3_J301701")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb3_J301801")
                    strOUT = strOUT & "," & objOV("tb3_J301901")
                    ' Group 02 of tb3 starts at CSV field 210, nine places after group 01.
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb3_J301002")), "", If(objOV("tb3_J301002") <> "", """" & Replace(objOV("tb3_J301002"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb3_J301102")
                    strOUT = strOUT & "," & objOV("tb3_J301202")
                    strOUT = strOUT & "," & objOV("tb3_J301302")
                    strOUT = strOUT & "," & objOV("tb3_J301402")
                    strOUT = strOUT & "," & objOV("tb3_J301502")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb3_J301702")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb3_J301802")
                    strOUT = strOUT & "," & objOV("tb3_J301902")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb3_J301003")), "", If(objOV("tb3_J301003") <> "", """" & Replace(objOV("tb3_J301003"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb3_J301103")
                    strOUT = strOUT & "," & objOV("tb3_J301203")
                    strOUT = strOUT & "," & objOV("tb3_J301303")
                    strOUT = strOUT & "," & objOV("tb3_J301403")
                    strOUT = strOUT & "," & objOV("tb3_J301503")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb3_J301703")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb3_J301803")
                    strOUT = strOUT & "," & objOV("tb3_J301903")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb3_J301004")), "", If(objOV("tb3_J301004") <> "", """" & Replace(objOV("tb3_J301004"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb3_J301104")
                    strOUT = strOUT & "," & objOV("tb3_J301204")
                    strOUT = strOUT & "," & objOV("tb3_J301304")
                    strOUT = strOUT & "," & objOV("tb3_J301404")
                    strOUT = strOUT & "," & objOV("tb3_J301504")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb3_J301704")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb3_J301804")
                    strOUT = strOUT & "," & objOV("tb3_J301904")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb3_J301005")), "", If(objOV("tb3_J301005") <> "", """" & Replace(objOV("tb3_J301005"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb3_J301105")
                    strOUT = strOUT & "," & objOV("tb3_J301205")
                    strOUT = strOUT & "," & objOV("tb3_J301305")
                    strOUT = strOUT & "," & objOV("tb3_J301405")
                    strOUT = strOUT & "," & objOV("tb3_J301505")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb3_J301705")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb3_J301805")
                    strOUT = strOUT & "," & objOV("tb3_J301905")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb3_J301006")), "", If(objOV("tb3_J301006") <> "", """" & Replace(objOV("tb3_J301006"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb3_J301106")
                    strOUT = strOUT & "," & objOV("tb3_J301206")
                    strOUT = strOUT & "," & objOV("tb3_J301306")
                    strOUT = strOUT & "," & objOV("tb3_J301406")
                    strOUT = strOUT & "," & objOV("tb3_J301506")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb3_J301706")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb3_J301806")
                    strOUT = strOUT & "," & objOV("tb3_J301906")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb3_J301007")), "", If(objOV("tb3_J301007") <> "", """" & Replace(objOV("tb3_J301007"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb3_J301107")
                    strOUT = strOUT & "," & objOV("tb3_J301207")
                    strOUT = strOUT & "," & objOV("tb3_J301307")
                    strOUT = strOUT & "," & objOV("tb3_J301407")
                    strOUT = strOUT & "," & objOV("tb3_J301507")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb3_J301707")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb3_J301807")
                    strOUT = strOUT & "," & objOV("tb3_J301907")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb3_J301008")), "", If(objOV("tb3_J301008") <> "", """" & Replace(objOV("tb3_J301008"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb3_J301108")
                    strOUT = strOUT & "," & objOV("tb3_J301208")
                    strOUT = strOUT & "," & objOV("tb3_J301308")
                    strOUT = strOUT & "," & objOV("tb3_J301408")
                    strOUT = strOUT & "," & objOV("tb3_J301508")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb3_J301708")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb3_J301808")
                    strOUT = strOUT & "," & objOV("tb3_J301908")
                    ' Group 09 of tb3 starts at CSV field 273.
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb3_J301009")), "", If(objOV("tb3_J301009") <> "", """" & Replace(objOV("tb3_J301009"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb3_J301109")
                    strOUT = strOUT & "," & objOV("tb3_J301209")
                    strOUT = strOUT & "," & objOV("tb3_J301309")
                    strOUT = strOUT & "," & objOV("tb3_J301409")
                    strOUT = strOUT & "," & objOV("tb3_J301509")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb3_J301709")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb3_J301809")
                    ' J301909 is CSV field 281, the last tb3 value.
                    strOUT = strOUT & "," & objOV("tb3_J301909")

                    ' Seven lookups, J3506 and J3507 skipped, in the same order as header entries
                    ' J3501 to J3509.
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J3501", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    ' J3501 is CSV field 282.
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J3502", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J3503", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J3504", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J3505", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J3508", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    ' J3509 is CSV field 288. J3508 above is 287.
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J3509", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")

                    ' The tb4 block follows the tb3 pattern: 9 fields per group with field 6
                    ' absent.
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb4_J401001")), "", If(objOV("tb4_J401001") <> "", """" & Replace(objOV("tb4_J401001"), """", """""") & """", ""))
                    ' tb4 group 01 starts one line up at CSV field 289. This is its field 1, at
                    ' 290.
                    strOUT = strOUT & "," & objOV("tb4_J401101")
                    strOUT = strOUT & "," & objOV("tb4_J401201")
                    strOUT = strOUT & "," & objOV("tb4_J401301")
                    strOUT = strOUT & "," & objOV("tb4_J401401")
                    ' J401501 is CSV field 294. Field 7 follows at 295.
                    strOUT = strOUT & "," & objOV("tb4_J401501")
                    ' Field 7 is cut to 4 decimals toward zero. A NULL or non-numeric value
                    ' throws.
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb4_J401701")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb4_J401801")
                    strOUT = strOUT & "," & objOV("tb4_J401901")
                    ' Group 02 of tb4 starts at CSV field 298.
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb4_J401002")), "", If(objOV("tb4_J401002") <> "", """" & Replace(objOV("tb4_J401002"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb4_J401102")
                    strOUT = strOUT & "," & objOV("tb4_J401202")
                    strOUT = strOUT & "," & objOV("tb4_J401302")
                    strOUT = strOUT & "," & objOV("tb4_J401402")
                    strOUT = strOUT & "," & objOV("tb4_J401502")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb4_J401702")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb4_J401802")
                    strOUT = strOUT & "," & objOV("tb4_J401902")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb4_J401003")), "", If(objOV("tb4_J401003") <> "", """" & Replace(objOV("tb4_J401003"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb4_J401103")
                    strOUT = strOUT & "," & objOV("tb4_J401203")
                    strOUT = strOUT & "," & objOV("tb4_J401303")
                    strOUT = strOUT & "," & objOV("tb4_J401403")
                    strOUT = strOUT & "," & objOV("tb4_J401503")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb4_J401703")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb4_J401803")
                    strOUT = strOUT & "," & objOV("tb4_J401903")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb4_J401004")), "", If(objOV("tb4_J401004") <> "", """" & Replace(objOV("tb4_J401004"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb4_J401104")
                    strOUT = strOUT & "," & objOV("tb4_J401204")
                    strOUT = strOUT & "," & objOV("tb4_J401304")
                    strOUT = strOUT & "," & objOV("tb4_J401404")
                    strOUT = strOUT & "," & objOV("tb4_J401504")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb4_J401704")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb4_J401804")
                    strOUT = strOUT & "," & objOV("tb4_J401904")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb4_J401005")), "", If(objOV("tb4_J401005") <> "", """" & Replace(objOV("tb4_J401005"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb4_J401105")
                    strOUT = strOUT & "," & objOV("tb4_J401205")
                    strOUT = strOUT & "," & objOV("tb4_J401305")
                    strOUT = strOUT & "," & objOV("tb4_J401405")
                    strOUT = strOUT & "," & objOV("tb4_J401505")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb4_J401705")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb4_J401805")
                    strOUT = strOUT & "," & objOV("tb4_J401905")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb4_J401006")), "", If(objOV("tb4_J401006") <> "", """" & Replace(objOV("tb4_J401006"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb4_J401106")
                    strOUT = strOUT & "," & objOV("tb4_J401206")
                    strOUT = strOUT & "," & objOV("tb4_J401306")
                    strOUT = strOUT & "," & objOV("tb4_J401406")
                    strOUT = strOUT & "," & objOV("tb4_J401506")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb4_J401706")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb4_J401806")
                    strOUT = strOUT & "," & objOV("tb4_J401906")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb4_J401007")), "", If(objOV("tb4_J401007") <> "", """" & Replace(objOV("tb4_J401007"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb4_J401107")
                    strOUT = strOUT & "," & objOV("tb4_J401207")
                    strOUT = strOUT & "," & objOV("tb4_J401307")
                    strOUT = strOUT & "," & objOV("tb4_J401407")
                    strOUT = strOUT & "," & objOV("tb4_J401507")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb4_J401707")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb4_J401807")
                    strOUT = strOUT & "," & objOV("tb4_J401907")
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb4_J401008")), "", If(objOV("tb4_J401008") <> "", """" & Replace(objOV("tb4_J401008"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb4_J401108")
                    strOUT = strOUT & "," & objOV("tb4_J401208")
                    strOUT = strOUT & "," & objOV("tb4_J401308")
                    strOUT = strOUT & "," & objOV("tb4_J401408")
                    strOUT = strOUT & "," & objOV("tb4_J401508")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb4_J401708")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb4_J401808")
                    strOUT = strOUT & "," & objOV("tb4_J401908")
                    ' Group 09 of tb4 starts at CSV field 361.
                    strOUT = strOUT & "," & If(IsDBNull(objOV("tb4_J401009")), "", If(objOV("tb4_J401009") <> "", """" & Replace(objOV("tb4_J401009"), """", """""") & """", ""))
                    strOUT = strOUT & "," & objOV("tb4_J401109")
                    strOUT = strOUT & "," & objOV("tb4_J401209")
                    strOUT = strOUT & "," & objOV("tb4_J401309")
                    strOUT = strOUT & "," & objOV("tb4_J401409")
                    strOUT = strOUT & "," & objOV("tb4_J401509")
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(objOV("tb4_J401709")) * 10000) / 10000).ToString("0.0000")
                    strOUT = strOUT & "," & objOV("tb4_J401809")
                    ' J401909, at CSV field 369, is the last table value of the row.
                    strOUT = strOUT & "," & objOV("tb4_J401909")
                    ' The last 7 lookups, J4506 and J4507 skipped. With these, the row reaches 376
                    ' fields, matching the header.
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J4501", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    ' J4501 is CSV field 370.
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J4502", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J4503", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J4504", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J4505", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J4508", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")
                    ' J4509 is CSV field 376 and ends the line. J4508 above is 375.
                    strOUT = strOUT & "," & Refer2("JISY08KF732", "J4509", "NENDO='" & objOV("tb1_NENDO") & "' AND " & "TCD" & "=" & objOV("tb1_TCD") & " AND " & "HCD" & "=" & objOV("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'")


                    '出力
                    writer.WriteLine(CNM_CUT(strOUT))

                    ' i counts only data rows that were written, never the header. The Finally
                    ' uses it to choose between deleting the file and adding to JISCNT. Each data
                    ' row passes through CNM_CUT before writing; the header does not.
                    i = i + 1

                Loop
            End If

            ' A normal close flushes the buffered Shift-JIS bytes. It must happen before the
            ' Finally checks i and may delete the file.
            writer.Close()
            ' Clearing the flag keeps the Finally from closing the writer a second time.
            csvWRITE = False

            ' Leaving the Try with GoTo still runs the Finally before control reaches GOKEI. The
            ' return value becomes True only on this path.
            GoTo GOKEI

        Catch ex As Exception
            ' The exception is wrapped with the function name in the message, and the original is
            ' kept as the inner exception so its stack trace survives.
            Throw New Exception("JY070321F1CV " & ex.Message, ex)
        Finally
            ' This is reached only when an exception hit between the open and the normal close.
            ' Closing here releases the file so the delete below can remove it.
            If csvWRITE = True Then
                ' This runs after the Catch has built the wrapped exception but before that
                ' exception leaves the function. The file is therefore closed by the time the
                ' caller sees the error.
                writer.Close()
            End If
            ' The header is always written, so a file with only a header (i = 0) is removed here.
            ' That also covers a failure before the first data row. The writer must already be
            ' closed, by the normal path or the lines above, or the delete would run against an
            ' open file. After a failure part way through, rows already written stay on disk and
            ' JISCNT still grows by i.
            If i = 0 And System.IO.File.Exists(pPATH) = True Then
                ' With i = 0 the file holds only the header line, so after this delete pPATH does
                ' not exist, even when the function later returns True. And evaluates both sides,
                ' so File.Exists runs even when i is above 0.
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT adds up the data-row counts across calls that kept their file, including
                ' a file left after a failure part way through.
                JISCNT = JISCNT + i
            End If

            ' The reader is disposed only if the query returned one. A failure before ExecuteSql2
            ' leaves objOV as Nothing.
            If objOV Is Nothing = False Then
                ' Disposing the reader ends the forward pass. It runs last in the Finally, after
                ' the file has been closed and possibly deleted.
                objOV.Dispose()
            End If
        End Try
' Visual Basic allows a GoTo out of a Try block but not into one, so the label sits after End Try.
GOKEI:


        ' This is reached only through the GoTo after a normal close and the Finally. It marks
        ' completion, not that any rows were written.
        JY070321F1CV = True

    End Function

End Class
