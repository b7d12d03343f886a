' Exports one CSV file that joins the tables JISYFINP1 to JISYFINP4 on HCD, NENDO and TCD, writing
' a header line and then one line per joined row. Each line mixes values read from the joined
' reader with values fetched per row through Refer and Refer2, so every exported row makes 31
' Refer2 calls and one or two Refer calls. Values are read from the reader by alias, so the SELECT
' order does not matter. The header list and the row builder, however, must stay in the same
' column order, because only position links a value to its heading. The file is written through a
' StreamWriter whose open state is kept in SW1. The Finally block closes that writer if needed,
' deletes a file that received no data rows, adds the row count to JISCNT and disposes the reader.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO

Partial Public Class FPDCLASSjcsv


    ''' <summary>
    ''' Writes the export to pPATH, replacing any existing file there. The function either returns
    ''' True or throws. An error while opening the file escapes unchanged. Any error after that is
    ''' rethrown with the method name prefixed, so a caller never gets a False return value.
    ''' </summary>
    Public Function JY08032F1CV(ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
    pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The SELECT is built by string concatenation. Each column gets an alias made of its table
        ' alias, an underscore and its name, and the row builder reads values only through these
        ' aliases, so renaming an alias here needs the same change in the matching myReader lookup
        ' below.
        Dim mySelectQuery As String = ""
        ' Holds one CSV line at a time: first the header, then each data row, rebuilt from empty
        ' at the top of every loop pass.
        Dim w_CSV As String = ""
        Dim preOrder10 As String = ""
        ' Counts data rows written. It decides whether the file is deleted in Finally and how much
        ' JISCNT grows, so it must only be increased after a row has actually been written.
        Dim i As Integer = 0
        Dim jj As Integer = 0
        Dim J151 As String = ""
        Dim readflg As Boolean = False
        ' Starts as Nothing so that the Finally block can tell whether the query ever ran before
        ' it disposes the reader.
        Dim myReader As OdbcDataReader = Nothing
        ' True only while the writer is open and has not yet been closed on the normal path.
        ' Finally uses it to close the writer exactly when an exception skipped that close.
        Dim SW1 As Boolean = False

        ' The only assignment of True is the last statement, which runs only when nothing threw.
        JY08032F1CV = False

        '-----------------------------
        'SQL文作成
        '-----------------------------
        'Select
        mySelectQuery = "SELECT "

        'result
        mySelectQuery += " tb1.TCD As tb1_TCD" '[TCD]
        ' The key columns NENDO, HCD and TCD come only from tb1. The join makes the other three
        ' tables agree on them, and every later lookup condition is built from these three tb1
        ' aliases.
        mySelectQuery += ",tb1.NENDO As tb1_NENDO" '[NENDO]
        mySelectQuery += ",tb1.HCD As tb1_HCD" '[HCD]
        ' The tb1 block has seven groups, suffixes 01 to 07, of ten columns each, 70 in all. In a
        ' name such as J101305 the third digit from the end is the item, 0 to 9, and the last two
        ' digits are the group, so J101305 is item 3 of group 5.
        mySelectQuery += ",tb1.J101001 As tb1_J101001" '[J101001]
        mySelectQuery += ",tb1.J101101 As tb1_J101101" '[J101101]
        mySelectQuery += ",tb1.J101201 As tb1_J101201" '[J101201]
        mySelectQuery += ",tb1.J101301 As tb1_J101301" '[J101301]
        mySelectQuery += ",tb1.J101401 As tb1_J101401" '[J101401]
        mySelectQuery += ",tb1.J101501 As tb1_J101501" '[J101501]
        mySelectQuery += ",tb1.J101601 As tb1_J101601" '[J101601]
        mySelectQuery += ",tb1.J101701 As tb1_J101701" '[J101701]
        mySelectQuery += ",tb1.J101801 As tb1_J101801" '[J101801]
        mySelectQuery += ",tb1.J101901 As tb1_J101901" '[J101901]
        ' Group 02 starts here. Its items 0 to 9 feed headings J1020 to J1029 and the ten fields
        ' the row builder appends after group 01.
        mySelectQuery += ",tb1.J101002 As tb1_J101002" '[J101002]
        mySelectQuery += ",tb1.J101102 As tb1_J101102" '[J101102]
        mySelectQuery += ",tb1.J101202 As tb1_J101202" '[J101202]
        mySelectQuery += ",tb1.J101302 As tb1_J101302" '[J101302]
        mySelectQuery += ",tb1.J101402 As tb1_J101402" '[J101402]
        mySelectQuery += ",tb1.J101502 As tb1_J101502" '[J101502]
        mySelectQuery += ",tb1.J101602 As tb1_J101602" '[J101602]
        mySelectQuery += ",tb1.J101702 As tb1_J101702" '[J101702]
        mySelectQuery += ",tb1.J101802 As tb1_J101802" '[J101802]
        mySelectQuery += ",tb1.J101902 As tb1_J101902" '[J101902]
        mySelectQuery += ",tb1.J101003 As tb1_J101003" '[J101003]
        mySelectQuery += ",tb1.J101103 As tb1_J101103" '[J101103]
        mySelectQuery += ",tb1.J101203 As tb1_J101203" '[J101203]
        mySelectQuery += ",tb1.J101303 As tb1_J101303" '[J101303]
        mySelectQuery += ",tb1.J101403 As tb1_J101403" '[J101403]
        mySelectQuery += ",tb1.J101503 As tb1_J101503" '[J101503]
        mySelectQuery += ",tb1.J101603 As tb1_J101603" '[J101603]
        mySelectQuery += ",tb1.J101703 As tb1_J101703" '[J101703]
        mySelectQuery += ",tb1.J101803 As tb1_J101803" '[J101803]
        mySelectQuery += ",tb1.J101903 As tb1_J101903" '[J101903]
        mySelectQuery += ",tb1.J101004 As tb1_J101004" '[J101004]
        mySelectQuery += ",tb1.J101104 As tb1_J101104" '[J101104]
        mySelectQuery += ",tb1.J101204 As tb1_J101204" '[J101204]
        mySelectQuery += ",tb1.J101304 As tb1_J101304" '[J101304]
        mySelectQuery += ",tb1.J101404 As tb1_J101404" '[J101404]
        mySelectQuery += ",tb1.J101504 As tb1_J101504" '[J101504]
        mySelectQuery += ",tb1.J101604 As tb1_J101604" '[J101604]
        mySelectQuery += ",tb1.J101704 As tb1_J101704" '[J101704]
        mySelectQuery += ",tb1.J101804 As tb1_J101804" '[J101804]
        mySelectQuery += ",tb1.J101904 As tb1_J101904" '[J101904]
        mySelectQuery += ",tb1.J101005 As tb1_J101005" '[J101005]
        mySelectQuery += ",tb1.J101105 As tb1_J101105" '[J101105]
        mySelectQuery += ",tb1.J101205 As tb1_J101205" '[J101205]
        mySelectQuery += ",tb1.J101305 As tb1_J101305" '[J101305]
        mySelectQuery += ",tb1.J101405 As tb1_J101405" '[J101405]
        mySelectQuery += ",tb1.J101505 As tb1_J101505" '[J101505]
        mySelectQuery += ",tb1.J101605 As tb1_J101605" '[J101605]
        mySelectQuery += ",tb1.J101705 As tb1_J101705" '[J101705]
        mySelectQuery += ",tb1.J101805 As tb1_J101805" '[J101805]
        mySelectQuery += ",tb1.J101905 As tb1_J101905" '[J101905]
        mySelectQuery += ",tb1.J101006 As tb1_J101006" '[J101006]
        mySelectQuery += ",tb1.J101106 As tb1_J101106" '[J101106]
        mySelectQuery += ",tb1.J101206 As tb1_J101206" '[J101206]
        mySelectQuery += ",tb1.J101306 As tb1_J101306" '[J101306]
        mySelectQuery += ",tb1.J101406 As tb1_J101406" '[J101406]
        mySelectQuery += ",tb1.J101506 As tb1_J101506" '[J101506]
        mySelectQuery += ",tb1.J101606 As tb1_J101606" '[J101606]
        mySelectQuery += ",tb1.J101706 As tb1_J101706" '[J101706]
        mySelectQuery += ",tb1.J101806 As tb1_J101806" '[J101806]
        mySelectQuery += ",tb1.J101906 As tb1_J101906" '[J101906]
        mySelectQuery += ",tb1.J101007 As tb1_J101007" '[J101007]
        mySelectQuery += ",tb1.J101107 As tb1_J101107" '[J101107]
        mySelectQuery += ",tb1.J101207 As tb1_J101207" '[J101207]
        mySelectQuery += ",tb1.J101307 As tb1_J101307" '[J101307]
        mySelectQuery += ",tb1.J101407 As tb1_J101407" '[J101407]
        mySelectQuery += ",tb1.J101507 As tb1_J101507" '[J101507]
        mySelectQuery += ",tb1.J101607 As tb1_J101607" '[J101607]
        mySelectQuery += ",tb1.J101707 As tb1_J101707" '[J101707]
        mySelectQuery += ",tb1.J101807 As tb1_J101807" '[J101807]
        mySelectQuery += ",tb1.J101907 As tb1_J101907" '[J101907]
        ' The tb2 block repeats the tb1 layout with prefix J201: seven groups of ten columns, 70
        ' in all, aliased with tb2_.
        mySelectQuery += ",tb2.J201001 As tb2_J201001" '[J201001]
        mySelectQuery += ",tb2.J201101 As tb2_J201101" '[J201101]
        mySelectQuery += ",tb2.J201201 As tb2_J201201" '[J201201]
        mySelectQuery += ",tb2.J201301 As tb2_J201301" '[J201301]
        mySelectQuery += ",tb2.J201401 As tb2_J201401" '[J201401]
        mySelectQuery += ",tb2.J201501 As tb2_J201501" '[J201501]
        mySelectQuery += ",tb2.J201601 As tb2_J201601" '[J201601]
        mySelectQuery += ",tb2.J201701 As tb2_J201701" '[J201701]
        mySelectQuery += ",tb2.J201801 As tb2_J201801" '[J201801]
        mySelectQuery += ",tb2.J201901 As tb2_J201901" '[J201901]
        mySelectQuery += ",tb2.J201002 As tb2_J201002" '[J201002]
        mySelectQuery += ",tb2.J201102 As tb2_J201102" '[J201102]
        mySelectQuery += ",tb2.J201202 As tb2_J201202" '[J201202]
        mySelectQuery += ",tb2.J201302 As tb2_J201302" '[J201302]
        mySelectQuery += ",tb2.J201402 As tb2_J201402" '[J201402]
        mySelectQuery += ",tb2.J201502 As tb2_J201502" '[J201502]
        mySelectQuery += ",tb2.J201602 As tb2_J201602" '[J201602]
        mySelectQuery += ",tb2.J201702 As tb2_J201702" '[J201702]
        mySelectQuery += ",tb2.J201802 As tb2_J201802" '[J201802]
        mySelectQuery += ",tb2.J201902 As tb2_J201902" '[J201902]
        mySelectQuery += ",tb2.J201003 As tb2_J201003" '[J201003]
        mySelectQuery += ",tb2.J201103 As tb2_J201103" '[J201103]
        mySelectQuery += ",tb2.J201203 As tb2_J201203" '[J201203]
        mySelectQuery += ",tb2.J201303 As tb2_J201303" '[J201303]
        mySelectQuery += ",tb2.J201403 As tb2_J201403" '[J201403]
        mySelectQuery += ",tb2.J201503 As tb2_J201503" '[J201503]
        mySelectQuery += ",tb2.J201603 As tb2_J201603" '[J201603]
        mySelectQuery += ",tb2.J201703 As tb2_J201703" '[J201703]
        mySelectQuery += ",tb2.J201803 As tb2_J201803" '[J201803]
        mySelectQuery += ",tb2.J201903 As tb2_J201903" '[J201903]
        mySelectQuery += ",tb2.J201004 As tb2_J201004" '[J201004]
        mySelectQuery += ",tb2.J201104 As tb2_J201104" '[J201104]
        mySelectQuery += ",tb2.J201204 As tb2_J201204" '[J201204]
        mySelectQuery += ",tb2.J201304 As tb2_J201304" '[J201304]
        mySelectQuery += ",tb2.J201404 As tb2_J201404" '[J201404]
        mySelectQuery += ",tb2.J201504 As tb2_J201504" '[J201504]
        mySelectQuery += ",tb2.J201604 As tb2_J201604" '[J201604]
        mySelectQuery += ",tb2.J201704 As tb2_J201704" '[J201704]
        mySelectQuery += ",tb2.J201804 As tb2_J201804" '[J201804]
        mySelectQuery += ",tb2.J201904 As tb2_J201904" '[J201904]
        mySelectQuery += ",tb2.J201005 As tb2_J201005" '[J201005]
        mySelectQuery += ",tb2.J201105 As tb2_J201105" '[J201105]
        mySelectQuery += ",tb2.J201205 As tb2_J201205" '[J201205]
        mySelectQuery += ",tb2.J201305 As tb2_J201305" '[J201305]
        mySelectQuery += ",tb2.J201405 As tb2_J201405" '[J201405]
        mySelectQuery += ",tb2.J201505 As tb2_J201505" '[J201505]
        mySelectQuery += ",tb2.J201605 As tb2_J201605" '[J201605]
        mySelectQuery += ",tb2.J201705 As tb2_J201705" '[J201705]
        mySelectQuery += ",tb2.J201805 As tb2_J201805" '[J201805]
        mySelectQuery += ",tb2.J201905 As tb2_J201905" '[J201905]
        mySelectQuery += ",tb2.J201006 As tb2_J201006" '[J201006]
        mySelectQuery += ",tb2.J201106 As tb2_J201106" '[J201106]
        mySelectQuery += ",tb2.J201206 As tb2_J201206" '[J201206]
        mySelectQuery += ",tb2.J201306 As tb2_J201306" '[J201306]
        mySelectQuery += ",tb2.J201406 As tb2_J201406" '[J201406]
        mySelectQuery += ",tb2.J201506 As tb2_J201506" '[J201506]
        mySelectQuery += ",tb2.J201606 As tb2_J201606" '[J201606]
        mySelectQuery += ",tb2.J201706 As tb2_J201706" '[J201706]
        mySelectQuery += ",tb2.J201806 As tb2_J201806" '[J201806]
        mySelectQuery += ",tb2.J201906 As tb2_J201906" '[J201906]
        mySelectQuery += ",tb2.J201007 As tb2_J201007" '[J201007]
        mySelectQuery += ",tb2.J201107 As tb2_J201107" '[J201107]
        mySelectQuery += ",tb2.J201207 As tb2_J201207" '[J201207]
        mySelectQuery += ",tb2.J201307 As tb2_J201307" '[J201307]
        mySelectQuery += ",tb2.J201407 As tb2_J201407" '[J201407]
        mySelectQuery += ",tb2.J201507 As tb2_J201507" '[J201507]
        mySelectQuery += ",tb2.J201607 As tb2_J201607" '[J201607]
        mySelectQuery += ",tb2.J201707 As tb2_J201707" '[J201707]
        mySelectQuery += ",tb2.J201807 As tb2_J201807" '[J201807]
        mySelectQuery += ",tb2.J201907 As tb2_J201907" '[J201907]
        ' The tb3 block has nine columns per group, because item 6 is not selected. Seven groups
        ' give 63 columns, and the header and row builder skip item 6 in the same way.
        mySelectQuery += ",tb3.J301001 As tb3_J301001" '[J301001]
        mySelectQuery += ",tb3.J301101 As tb3_J301101" '[J301101]
        mySelectQuery += ",tb3.J301201 As tb3_J301201" '[J301201]
        mySelectQuery += ",tb3.J301301 As tb3_J301301" '[J301301]
        mySelectQuery += ",tb3.J301401 As tb3_J301401" '[J301401]
        mySelectQuery += ",tb3.J301501 As tb3_J301501" '[J301501]
        ' Item 5 (J301501) is followed directly by item 7 here. An item-6 column would have to be
        ' added to the SELECT, the header and the row builder together to keep the CSV aligned.
        mySelectQuery += ",tb3.J301701 As tb3_J301701" '[J301701]
        mySelectQuery += ",tb3.J301801 As tb3_J301801" '[J301801]
        mySelectQuery += ",tb3.J301901 As tb3_J301901" '[J301901]
        mySelectQuery += ",tb3.J301002 As tb3_J301002" '[J301002]
        mySelectQuery += ",tb3.J301102 As tb3_J301102" '[J301102]
        mySelectQuery += ",tb3.J301202 As tb3_J301202" '[J301202]
        mySelectQuery += ",tb3.J301302 As tb3_J301302" '[J301302]
        mySelectQuery += ",tb3.J301402 As tb3_J301402" '[J301402]
        mySelectQuery += ",tb3.J301502 As tb3_J301502" '[J301502]
        mySelectQuery += ",tb3.J301702 As tb3_J301702" '[J301702]
        mySelectQuery += ",tb3.J301802 As tb3_J301802" '[J301802]
        mySelectQuery += ",tb3.J301902 As tb3_J301902" '[J301902]
        mySelectQuery += ",tb3.J301003 As tb3_J301003" '[J301003]
        mySelectQuery += ",tb3.J301103 As tb3_J301103" '[J301103]
        mySelectQuery += ",tb3.J301203 As tb3_J301203" '[J301203]
        mySelectQuery += ",tb3.J301303 As tb3_J301303" '[J301303]
        mySelectQuery += ",tb3.J301403 As tb3_J301403" '[J301403]
        mySelectQuery += ",tb3.J301503 As tb3_J301503" '[J301503]
        mySelectQuery += ",tb3.J301703 As tb3_J301703" '[J301703]
        mySelectQuery += ",tb3.J301803 As tb3_J301803" '[J301803]
        mySelectQuery += ",tb3.J301903 As tb3_J301903" '[J301903]
        mySelectQuery += ",tb3.J301004 As tb3_J301004" '[J301004]
        mySelectQuery += ",tb3.J301104 As tb3_J301104" '[J301104]
        mySelectQuery += ",tb3.J301204 As tb3_J301204" '[J301204]
        mySelectQuery += ",tb3.J301304 As tb3_J301304" '[J301304]
        mySelectQuery += ",tb3.J301404 As tb3_J301404" '[J301404]
        mySelectQuery += ",tb3.J301504 As tb3_J301504" '[J301504]
        mySelectQuery += ",tb3.J301704 As tb3_J301704" '[J301704]
        mySelectQuery += ",tb3.J301804 As tb3_J301804" '[J301804]
        mySelectQuery += ",tb3.J301904 As tb3_J301904" '[J301904]
        mySelectQuery += ",tb3.J301005 As tb3_J301005" '[J301005]
        mySelectQuery += ",tb3.J301105 As tb3_J301105" '[J301105]
        mySelectQuery += ",tb3.J301205 As tb3_J301205" '[J301205]
        mySelectQuery += ",tb3.J301305 As tb3_J301305" '[J301305]
        mySelectQuery += ",tb3.J301405 As tb3_J301405" '[J301405]
        mySelectQuery += ",tb3.J301505 As tb3_J301505" '[J301505]
        mySelectQuery += ",tb3.J301705 As tb3_J301705" '[J301705]
        mySelectQuery += ",tb3.J301805 As tb3_J301805" '[J301805]
        mySelectQuery += ",tb3.J301905 As tb3_J301905" '[J301905]
        mySelectQuery += ",tb3.J301006 As tb3_J301006" '[J301006]
        mySelectQuery += ",tb3.J301106 As tb3_J301106" '[J301106]
        mySelectQuery += ",tb3.J301206 As tb3_J301206" '[J301206]
        mySelectQuery += ",tb3.J301306 As tb3_J301306" '[J301306]
        mySelectQuery += ",tb3.J301406 As tb3_J301406" '[J301406]
        mySelectQuery += ",tb3.J301506 As tb3_J301506" '[J301506]
        mySelectQuery += ",tb3.J301706 As tb3_J301706" '[J301706]
        mySelectQuery += ",tb3.J301806 As tb3_J301806" '[J301806]
        mySelectQuery += ",tb3.J301906 As tb3_J301906" '[J301906]
        mySelectQuery += ",tb3.J301007 As tb3_J301007" '[J301007]
        mySelectQuery += ",tb3.J301107 As tb3_J301107" '[J301107]
        mySelectQuery += ",tb3.J301207 As tb3_J301207" '[J301207]
        mySelectQuery += ",tb3.J301307 As tb3_J301307" '[J301307]
        mySelectQuery += ",tb3.J301407 As tb3_J301407" '[J301407]
        mySelectQuery += ",tb3.J301507 As tb3_J301507" '[J301507]
        mySelectQuery += ",tb3.J301707 As tb3_J301707" '[J301707]
        mySelectQuery += ",tb3.J301807 As tb3_J301807" '[J301807]
        mySelectQuery += ",tb3.J301907 As tb3_J301907" '[J301907]
        ' The tb4 block matches tb3: prefix J401, item 6 absent, seven groups of nine, 63 columns
        ' aliased with tb4_.
        mySelectQuery += ",tb4.J401001 As tb4_J401001" '[J401001]
        mySelectQuery += ",tb4.J401101 As tb4_J401101" '[J401101]
        mySelectQuery += ",tb4.J401201 As tb4_J401201" '[J401201]
        mySelectQuery += ",tb4.J401301 As tb4_J401301" '[J401301]
        mySelectQuery += ",tb4.J401401 As tb4_J401401" '[J401401]
        mySelectQuery += ",tb4.J401501 As tb4_J401501" '[J401501]
        mySelectQuery += ",tb4.J401701 As tb4_J401701" '[J401701]
        mySelectQuery += ",tb4.J401801 As tb4_J401801" '[J401801]
        mySelectQuery += ",tb4.J401901 As tb4_J401901" '[J401901]
        mySelectQuery += ",tb4.J401002 As tb4_J401002" '[J401002]
        mySelectQuery += ",tb4.J401102 As tb4_J401102" '[J401102]
        mySelectQuery += ",tb4.J401202 As tb4_J401202" '[J401202]
        mySelectQuery += ",tb4.J401302 As tb4_J401302" '[J401302]
        mySelectQuery += ",tb4.J401402 As tb4_J401402" '[J401402]
        mySelectQuery += ",tb4.J401502 As tb4_J401502" '[J401502]
        mySelectQuery += ",tb4.J401702 As tb4_J401702" '[J401702]
        mySelectQuery += ",tb4.J401802 As tb4_J401802" '[J401802]
        mySelectQuery += ",tb4.J401902 As tb4_J401902" '[J401902]
        mySelectQuery += ",tb4.J401003 As tb4_J401003" '[J401003]
        mySelectQuery += ",tb4.J401103 As tb4_J401103" '[J401103]
        mySelectQuery += ",tb4.J401203 As tb4_J401203" '[J401203]
        mySelectQuery += ",tb4.J401303 As tb4_J401303" '[J401303]
        mySelectQuery += ",tb4.J401403 As tb4_J401403" '[J401403]
        mySelectQuery += ",tb4.J401503 As tb4_J401503" '[J401503]
        mySelectQuery += ",tb4.J401703 As tb4_J401703" '[J401703]
        mySelectQuery += ",tb4.J401803 As tb4_J401803" '[J401803]
        mySelectQuery += ",tb4.J401903 As tb4_J401903" '[J401903]
        mySelectQuery += ",tb4.J401004 As tb4_J401004" '[J401004]
        mySelectQuery += ",tb4.J401104 As tb4_J401104" '[J401104]
        mySelectQuery += ",tb4.J401204 As tb4_J401204" '[J401204]
        mySelectQuery += ",tb4.J401304 As tb4_J401304" '[J401304]
        mySelectQuery += ",tb4.J401404 As tb4_J401404" '[J401404]
        mySelectQuery += ",tb4.J401504 As tb4_J401504" '[J401504]
        mySelectQuery += ",tb4.J401704 As tb4_J401704" '[J401704]
        mySelectQuery += ",tb4.J401804 As tb4_J401804" '[J401804]
        mySelectQuery += ",tb4.J401904 As tb4_J401904" '[J401904]
        mySelectQuery += ",tb4.J401005 As tb4_J401005" '[J401005]
        mySelectQuery += ",tb4.J401105 As tb4_J401105" '[J401105]
        mySelectQuery += ",tb4.J401205 As tb4_J401205" '[J401205]
        mySelectQuery += ",tb4.J401305 As tb4_J401305" '[J401305]
        mySelectQuery += ",tb4.J401405 As tb4_J401405" '[J401405]
        mySelectQuery += ",tb4.J401505 As tb4_J401505" '[J401505]
        mySelectQuery += ",tb4.J401705 As tb4_J401705" '[J401705]
        mySelectQuery += ",tb4.J401805 As tb4_J401805" '[J401805]
        mySelectQuery += ",tb4.J401905 As tb4_J401905" '[J401905]
        mySelectQuery += ",tb4.J401006 As tb4_J401006" '[J401006]
        mySelectQuery += ",tb4.J401106 As tb4_J401106" '[J401106]
        mySelectQuery += ",tb4.J401206 As tb4_J401206" '[J401206]
        mySelectQuery += ",tb4.J401306 As tb4_J401306" '[J401306]
        mySelectQuery += ",tb4.J401406 As tb4_J401406" '[J401406]
        mySelectQuery += ",tb4.J401506 As tb4_J401506" '[J401506]
        mySelectQuery += ",tb4.J401706 As tb4_J401706" '[J401706]
        mySelectQuery += ",tb4.J401806 As tb4_J401806" '[J401806]
        mySelectQuery += ",tb4.J401906 As tb4_J401906" '[J401906]
        mySelectQuery += ",tb4.J401007 As tb4_J401007" '[J401007]
        mySelectQuery += ",tb4.J401107 As tb4_J401107" '[J401107]
        mySelectQuery += ",tb4.J401207 As tb4_J401207" '[J401207]
        mySelectQuery += ",tb4.J401307 As tb4_J401307" '[J401307]
        mySelectQuery += ",tb4.J401407 As tb4_J401407" '[J401407]
        mySelectQuery += ",tb4.J401507 As tb4_J401507" '[J401507]
        mySelectQuery += ",tb4.J401707 As tb4_J401707" '[J401707]
        mySelectQuery += ",tb4.J401807 As tb4_J401807" '[J401807]
        ' This is the last selected column, so no comma follows it. The FROM text appended next
        ' starts with a space, which keeps the alias and the keyword apart.
        mySelectQuery += ",tb4.J401907 As tb4_J401907" '[J401907]

        'From
        mySelectQuery += " from JISYFINP1 As tb1 "
        ' Rows are matched on HCD, NENDO and TCD.
        mySelectQuery += " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        ' Inner joins keep only keys found in all four tables, so a tb1 row with no tb2, tb3 or
        ' tb4 partner produces no CSV line. If a table held two rows for one key, the join would
        ' yield one line per combination.
        mySelectQuery += " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' The result is ordered by NENDO and then HCD. Rows that share both values but differ in
        ' TCD have no order fixed by the query.
        mySelectQuery += " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"

        'order
        mySelectQuery += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY08032F1CV = False

        ' Windows code page 932, the Japanese Shift JIS variant, is used for every line written,
        ' including the Japanese header labels.
        Dim enc As Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is truncated. The writer is created before
        ' the Try block, so if the path cannot be opened the exception escapes unwrapped, Finally
        ' does not run, no file is deleted and JISCNT is unchanged.
        Dim writer As New System.IO.StreamWriter(pPATH, False, enc)
        ' From here the method owns an open writer. The normal path clears the flag after its own
        ' Close, so the Finally block closes the writer only after an exception.
        SW1 = True

        ' Everything that can fail after the file is open runs inside this block: building and
        ' writing the header, running the query and writing the rows. Any such failure is wrapped
        ' by the Catch and then cleaned up by Finally.
        Try

            '*** Text Write
            w_CSV = ""
            ' The header is written before the query runs, so a query that returns no rows leaves
            ' a header-only file until Finally deletes it. Every heading is quoted. The three
            ' Japanese labels head the year, insurer number and insurer name fields.
            w_CSV += """年度"""
            w_CSV += ",""保険者番号"""
            w_CSV += ",""保険者名"""

            ' J0151 heads the single eight-decimal value from JISY08F212. The remaining 296
            ' headings follow in exactly the row builder's order, giving 300 headings in all, the
            ' same as the number of fields per data line.
            w_CSV += ",""J0151"""
            ' Heading J10gk carries column J101k0g: the third digit of the heading is the group
            ' and the fourth is the item. For example, J1057 is group 5, item 7, which is column
            ' J101705, one of the values cut to four decimals.
            w_CSV += ",""J1010"""
            w_CSV += ",""J1011"""
            w_CSV += ",""J1012"""
            w_CSV += ",""J1013"""
            w_CSV += ",""J1014"""
            w_CSV += ",""J1015"""
            w_CSV += ",""J1016"""
            w_CSV += ",""J1017"""
            w_CSV += ",""J1018"""
            w_CSV += ",""J1019"""
            ' J1020 to J1029 carry the group 02 columns J101002 to J101902, in item order.
            w_CSV += ",""J1020"""
            w_CSV += ",""J1021"""
            w_CSV += ",""J1022"""
            w_CSV += ",""J1023"""
            w_CSV += ",""J1024"""
            w_CSV += ",""J1025"""
            w_CSV += ",""J1026"""
            w_CSV += ",""J1027"""
            w_CSV += ",""J1028"""
            w_CSV += ",""J1029"""
            w_CSV += ",""J1030"""
            w_CSV += ",""J1031"""
            w_CSV += ",""J1032"""
            w_CSV += ",""J1033"""
            w_CSV += ",""J1034"""
            w_CSV += ",""J1035"""
            w_CSV += ",""J1036"""
            w_CSV += ",""J1037"""
            w_CSV += ",""J1038"""
            w_CSV += ",""J1039"""
            w_CSV += ",""J1040"""
            w_CSV += ",""J1041"""
            w_CSV += ",""J1042"""
            w_CSV += ",""J1043"""
            w_CSV += ",""J1044"""
            w_CSV += ",""J1045"""
            w_CSV += ",""J1046"""
            w_CSV += ",""J1047"""
            w_CSV += ",""J1048"""
            w_CSV += ",""J1049"""
            w_CSV += ",""J1050"""
            w_CSV += ",""J1051"""
            w_CSV += ",""J1052"""
            w_CSV += ",""J1053"""
            w_CSV += ",""J1054"""
            w_CSV += ",""J1055"""
            w_CSV += ",""J1056"""
            w_CSV += ",""J1057"""
            w_CSV += ",""J1058"""
            w_CSV += ",""J1059"""
            w_CSV += ",""J1060"""
            w_CSV += ",""J1061"""
            w_CSV += ",""J1062"""
            w_CSV += ",""J1063"""
            w_CSV += ",""J1064"""
            w_CSV += ",""J1065"""
            w_CSV += ",""J1066"""
            w_CSV += ",""J1067"""
            w_CSV += ",""J1068"""
            w_CSV += ",""J1069"""
            w_CSV += ",""J1070"""
            w_CSV += ",""J1071"""
            w_CSV += ",""J1072"""
            w_CSV += ",""J1073"""
            w_CSV += ",""J1074"""
            w_CSV += ",""J1075"""
            w_CSV += ",""J1076"""
            w_CSV += ",""J1077"""
            w_CSV += ",""J1078"""
            w_CSV += ",""J1079"""
            ' J1501 to J1509 head eight values looked up per row in JISY08F212. J1507 is absent,
            ' matching the eight Refer2 calls after the tb1 fields.
            w_CSV += ",""J1501"""
            w_CSV += ",""J1502"""
            w_CSV += ",""J1503"""
            w_CSV += ",""J1504"""
            w_CSV += ",""J1505"""
            w_CSV += ",""J1506"""
            w_CSV += ",""J1508"""
            w_CSV += ",""J1509"""
            ' J2010 to J2079 map to tb2 by the same rule: heading J20gk carries column J201k0g.
            w_CSV += ",""J2010"""
            w_CSV += ",""J2011"""
            w_CSV += ",""J2012"""
            w_CSV += ",""J2013"""
            w_CSV += ",""J2014"""
            w_CSV += ",""J2015"""
            w_CSV += ",""J2016"""
            w_CSV += ",""J2017"""
            w_CSV += ",""J2018"""
            w_CSV += ",""J2019"""
            w_CSV += ",""J2020"""
            w_CSV += ",""J2021"""
            w_CSV += ",""J2022"""
            w_CSV += ",""J2023"""
            w_CSV += ",""J2024"""
            w_CSV += ",""J2025"""
            w_CSV += ",""J2026"""
            w_CSV += ",""J2027"""
            w_CSV += ",""J2028"""
            w_CSV += ",""J2029"""
            w_CSV += ",""J2030"""
            w_CSV += ",""J2031"""
            w_CSV += ",""J2032"""
            w_CSV += ",""J2033"""
            w_CSV += ",""J2034"""
            w_CSV += ",""J2035"""
            w_CSV += ",""J2036"""
            w_CSV += ",""J2037"""
            w_CSV += ",""J2038"""
            w_CSV += ",""J2039"""
            w_CSV += ",""J2040"""
            w_CSV += ",""J2041"""
            w_CSV += ",""J2042"""
            w_CSV += ",""J2043"""
            w_CSV += ",""J2044"""
            w_CSV += ",""J2045"""
            w_CSV += ",""J2046"""
            w_CSV += ",""J2047"""
            w_CSV += ",""J2048"""
            w_CSV += ",""J2049"""
            w_CSV += ",""J2050"""
            w_CSV += ",""J2051"""
            w_CSV += ",""J2052"""
            w_CSV += ",""J2053"""
            w_CSV += ",""J2054"""
            w_CSV += ",""J2055"""
            w_CSV += ",""J2056"""
            w_CSV += ",""J2057"""
            w_CSV += ",""J2058"""
            w_CSV += ",""J2059"""
            w_CSV += ",""J2060"""
            w_CSV += ",""J2061"""
            w_CSV += ",""J2062"""
            w_CSV += ",""J2063"""
            w_CSV += ",""J2064"""
            w_CSV += ",""J2065"""
            w_CSV += ",""J2066"""
            w_CSV += ",""J2067"""
            w_CSV += ",""J2068"""
            w_CSV += ",""J2069"""
            w_CSV += ",""J2070"""
            w_CSV += ",""J2071"""
            w_CSV += ",""J2072"""
            w_CSV += ",""J2073"""
            w_CSV += ",""J2074"""
            w_CSV += ",""J2075"""
            w_CSV += ",""J2076"""
            w_CSV += ",""J2077"""
            w_CSV += ",""J2078"""
            w_CSV += ",""J2079"""
            ' These are the eight JISY08F212 values after the tb2 block. As in the first block,
            ' the 07 entry is missing.
            w_CSV += ",""J2501"""
            w_CSV += ",""J2502"""
            w_CSV += ",""J2503"""
            w_CSV += ",""J2504"""
            w_CSV += ",""J2505"""
            w_CSV += ",""J2506"""
            w_CSV += ",""J2508"""
            w_CSV += ",""J2509"""
            ' The tb3 headings skip every J30g6, for example J3016 and J3026, to match the missing
            ' item-6 columns. This leaves nine headings per group and 63 in all.
            w_CSV += ",""J3010"""
            w_CSV += ",""J3011"""
            w_CSV += ",""J3012"""
            w_CSV += ",""J3013"""
            w_CSV += ",""J3014"""
            w_CSV += ",""J3015"""
            ' J3016 would come here. The jump from J3015 to J3017 keeps the heading count equal to
            ' the nine fields per group written for tb3.
            w_CSV += ",""J3017"""
            w_CSV += ",""J3018"""
            w_CSV += ",""J3019"""
            w_CSV += ",""J3020"""
            w_CSV += ",""J3021"""
            w_CSV += ",""J3022"""
            w_CSV += ",""J3023"""
            w_CSV += ",""J3024"""
            w_CSV += ",""J3025"""
            w_CSV += ",""J3027"""
            w_CSV += ",""J3028"""
            w_CSV += ",""J3029"""
            w_CSV += ",""J3030"""
            w_CSV += ",""J3031"""
            w_CSV += ",""J3032"""
            w_CSV += ",""J3033"""
            w_CSV += ",""J3034"""
            w_CSV += ",""J3035"""
            w_CSV += ",""J3037"""
            w_CSV += ",""J3038"""
            w_CSV += ",""J3039"""
            w_CSV += ",""J3040"""
            w_CSV += ",""J3041"""
            w_CSV += ",""J3042"""
            w_CSV += ",""J3043"""
            w_CSV += ",""J3044"""
            w_CSV += ",""J3045"""
            w_CSV += ",""J3047"""
            w_CSV += ",""J3048"""
            w_CSV += ",""J3049"""
            w_CSV += ",""J3050"""
            w_CSV += ",""J3051"""
            w_CSV += ",""J3052"""
            w_CSV += ",""J3053"""
            w_CSV += ",""J3054"""
            w_CSV += ",""J3055"""
            w_CSV += ",""J3057"""
            w_CSV += ",""J3058"""
            w_CSV += ",""J3059"""
            w_CSV += ",""J3060"""
            w_CSV += ",""J3061"""
            w_CSV += ",""J3062"""
            w_CSV += ",""J3063"""
            w_CSV += ",""J3064"""
            w_CSV += ",""J3065"""
            w_CSV += ",""J3067"""
            w_CSV += ",""J3068"""
            w_CSV += ",""J3069"""
            w_CSV += ",""J3070"""
            w_CSV += ",""J3071"""
            w_CSV += ",""J3072"""
            w_CSV += ",""J3073"""
            w_CSV += ",""J3074"""
            w_CSV += ",""J3075"""
            w_CSV += ",""J3077"""
            w_CSV += ",""J3078"""
            w_CSV += ",""J3079"""
            ' Only seven headings follow the tb3 block, because both J3506 and J3507 are absent.
            ' The first two blocks omit only their 07 entry.
            w_CSV += ",""J3501"""
            w_CSV += ",""J3502"""
            w_CSV += ",""J3503"""
            w_CSV += ",""J3504"""
            w_CSV += ",""J3505"""
            w_CSV += ",""J3508"""
            w_CSV += ",""J3509"""
            ' The tb4 headings follow the tb3 pattern: J40gk carries J401k0g, and every item 6 is
            ' skipped, giving 63 headings.
            w_CSV += ",""J4010"""
            w_CSV += ",""J4011"""
            w_CSV += ",""J4012"""
            w_CSV += ",""J4013"""
            w_CSV += ",""J4014"""
            w_CSV += ",""J4015"""
            w_CSV += ",""J4017"""
            w_CSV += ",""J4018"""
            w_CSV += ",""J4019"""
            w_CSV += ",""J4020"""
            w_CSV += ",""J4021"""
            w_CSV += ",""J4022"""
            w_CSV += ",""J4023"""
            w_CSV += ",""J4024"""
            w_CSV += ",""J4025"""
            w_CSV += ",""J4027"""
            w_CSV += ",""J4028"""
            w_CSV += ",""J4029"""
            w_CSV += ",""J4030"""
            w_CSV += ",""J4031"""
            w_CSV += ",""J4032"""
            w_CSV += ",""J4033"""
            w_CSV += ",""J4034"""
            w_CSV += ",""J4035"""
            w_CSV += ",""J4037"""
            w_CSV += ",""J4038"""
            w_CSV += ",""J4039"""
            w_CSV += ",""J4040"""
            w_CSV += ",""J4041"""
            w_CSV += ",""J4042"""
            w_CSV += ",""J4043"""
            w_CSV += ",""J4044"""
            w_CSV += ",""J4045"""
            w_CSV += ",""J4047"""
            w_CSV += ",""J4048"""
            w_CSV += ",""J4049"""
            w_CSV += ",""J4050"""
            w_CSV += ",""J4051"""
            w_CSV += ",""J4052"""
            w_CSV += ",""J4053"""
            w_CSV += ",""J4054"""
            w_CSV += ",""J4055"""
            w_CSV += ",""J4057"""
            w_CSV += ",""J4058"""
            w_CSV += ",""J4059"""
            w_CSV += ",""J4060"""
            w_CSV += ",""J4061"""
            w_CSV += ",""J4062"""
            w_CSV += ",""J4063"""
            w_CSV += ",""J4064"""
            w_CSV += ",""J4065"""
            w_CSV += ",""J4067"""
            w_CSV += ",""J4068"""
            w_CSV += ",""J4069"""
            w_CSV += ",""J4070"""
            w_CSV += ",""J4071"""
            w_CSV += ",""J4072"""
            w_CSV += ",""J4073"""
            w_CSV += ",""J4074"""
            w_CSV += ",""J4075"""
            w_CSV += ",""J4077"""
            w_CSV += ",""J4078"""
            w_CSV += ",""J4079"""
            ' The last heading group also omits J4506 and J4507, ending the header at 300
            ' headings.
            w_CSV += ",""J4501"""
            w_CSV += ",""J4502"""
            w_CSV += ",""J4503"""
            w_CSV += ",""J4504"""
            w_CSV += ",""J4505"""
            w_CSV += ",""J4508"""
            w_CSV += ",""J4509"""

            ' The header line is written as built; unlike the data lines, it is not passed through
            ' CNM_CUT.
            writer.WriteLine(w_CSV)


            '-----------------------------
            'データの取得
            '-----------------------------
            myReader = DBJ.ExecuteSql2(mySelectQuery, -1)

            ' DBJ.ExecuteSql2 supplies the reader. When it has no rows the loop is skipped, i
            ' stays 0, and Finally removes the header-only file, so the caller sees True but no
            ' file exists.
            If myReader.HasRows = True Then

                '***データ取得ループ
                Do While myReader.Read

                    ' Each line starts with three fields. The first is the NENDO value passed to
                    ' GetWareki2 with the pattern ggJJ年度, wrapped in quotes. The second is HCD
                    ' passed through Val and formatted 000, so 7 becomes 007 and 1234 stays 1234.
                    ' The third is the HNM looked up by Refer, with embedded quotes doubled; it is
                    ' left empty when Refer returns an empty string. That lookup runs once, or
                    ' twice when the name is not empty.
                    w_CSV = ""

                    '年度
                    w_CSV += """" & GetWareki2(myReader("tb1_NENDO"), "ggJJ年度") & """"

                    '保険者番号
                    w_CSV += "," & Val(myReader("tb1_HCD")).ToString("000")

                    '保険者名
                    w_CSV += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")) <> "",
    """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")), """", """""") & """", "")
                    ' The lookup condition quotes NENDO but inserts TCD and HCD as they are. The
                    ' result goes through CStr and Decimal.Parse, is multiplied by 100000000, cut
                    ' toward zero by Fix, divided back and printed with eight decimals. For
                    ' example, 1.234567891 becomes 123456789.1, then 123456789, then 1.23456789,
                    ' and -0.123456789 gives -0.12345678, with no rounding. A value that cannot be
                    ' parsed throws and ends the export through the Catch.
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(Refer2("JISY08F212", "J0151", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))) * 100000000) / 100000000).ToString("0.00000000")
                    ' Item 0 of every group is treated as text. DBNull and an empty string both
                    ' give an empty, unquoted field. Any other value is wrapped in quotes with
                    ' embedded quotes doubled, so a"b is written as "a""b" and commas inside it
                    ' stay within one field.
                    w_CSV += "," & If(IsDBNull(myReader("tb1_J101001")), "", If(myReader("tb1_J101001") <> "", """" & Replace(myReader("tb1_J101001"), """", """""") & """", ""))
                    ' Items 1 to 6, 8 and 9 are appended as the reader returns them, unquoted and
                    ' unformatted, using the default conversion of each value to text.
                    w_CSV += "," & myReader("tb1_J101101")
                    w_CSV += "," & myReader("tb1_J101201")
                    w_CSV += "," & myReader("tb1_J101301")
                    w_CSV += "," & myReader("tb1_J101401")
                    w_CSV += "," & myReader("tb1_J101501")
                    w_CSV += "," & myReader("tb1_J101601")
                    ' Item 7 of every group is cut, not rounded, to four decimals. For example,
                    ' 12.34567 becomes 123456.7, then 123456, then 12.3456, and 5 becomes 5.0000.
                    ' Parsing and formatting both use the current culture's decimal separator. A
                    ' DBNull or non-numeric value makes CStr or Decimal.Parse throw, which stops
                    ' the whole export.
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb1_J101701"))) * 10000) / 10000).ToString("0.0000")
                    ' Items 8 and 9 close each tb1 group. After them the next group's text field
                    ' follows, giving ten fields per group and 70 for tb1.
                    w_CSV += "," & myReader("tb1_J101801")
                    w_CSV += "," & myReader("tb1_J101901")
                    ' Group 02 repeats the ten-field sequence: one text field, six raw fields, one
                    ' truncated field and two raw fields. This lines up with headings J1020 to
                    ' J1029.
                    w_CSV += "," & If(IsDBNull(myReader("tb1_J101002")), "", If(myReader("tb1_J101002") <> "", """" & Replace(myReader("tb1_J101002"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb1_J101102")
                    w_CSV += "," & myReader("tb1_J101202")
                    w_CSV += "," & myReader("tb1_J101302")
                    w_CSV += "," & myReader("tb1_J101402")
                    w_CSV += "," & myReader("tb1_J101502")
                    w_CSV += "," & myReader("tb1_J101602")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb1_J101702"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb1_J101802")
                    w_CSV += "," & myReader("tb1_J101902")
                    w_CSV += "," & If(IsDBNull(myReader("tb1_J101003")), "", If(myReader("tb1_J101003") <> "", """" & Replace(myReader("tb1_J101003"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb1_J101103")
                    w_CSV += "," & myReader("tb1_J101203")
                    w_CSV += "," & myReader("tb1_J101303")
                    w_CSV += "," & myReader("tb1_J101403")
                    w_CSV += "," & myReader("tb1_J101503")
                    w_CSV += "," & myReader("tb1_J101603")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb1_J101703"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb1_J101803")
                    w_CSV += "," & myReader("tb1_J101903")
                    w_CSV += "," & If(IsDBNull(myReader("tb1_J101004")), "", If(myReader("tb1_J101004") <> "", """" & Replace(myReader("tb1_J101004"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb1_J101104")
                    w_CSV += "," & myReader("tb1_J101204")
                    w_CSV += "," & myReader("tb1_J101304")
                    w_CSV += "," & myReader("tb1_J101404")
                    w_CSV += "," & myReader("tb1_J101504")
                    w_CSV += "," & myReader("tb1_J101604")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb1_J101704"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb1_J101804")
                    w_CSV += "," & myReader("tb1_J101904")
                    w_CSV += "," & If(IsDBNull(myReader("tb1_J101005")), "", If(myReader("tb1_J101005") <> "", """" & Replace(myReader("tb1_J101005"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb1_J101105")
                    w_CSV += "," & myReader("tb1_J101205")
                    w_CSV += "," & myReader("tb1_J101305")
                    w_CSV += "," & myReader("tb1_J101405")
                    w_CSV += "," & myReader("tb1_J101505")
                    w_CSV += "," & myReader("tb1_J101605")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb1_J101705"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb1_J101805")
                    w_CSV += "," & myReader("tb1_J101905")
                    w_CSV += "," & If(IsDBNull(myReader("tb1_J101006")), "", If(myReader("tb1_J101006") <> "", """" & Replace(myReader("tb1_J101006"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb1_J101106")
                    w_CSV += "," & myReader("tb1_J101206")
                    w_CSV += "," & myReader("tb1_J101306")
                    w_CSV += "," & myReader("tb1_J101406")
                    w_CSV += "," & myReader("tb1_J101506")
                    w_CSV += "," & myReader("tb1_J101606")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb1_J101706"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb1_J101806")
                    w_CSV += "," & myReader("tb1_J101906")
                    ' Group 07 is the last tb1 group. Its ten fields fill headings J1070 to J1079.
                    w_CSV += "," & If(IsDBNull(myReader("tb1_J101007")), "", If(myReader("tb1_J101007") <> "", """" & Replace(myReader("tb1_J101007"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb1_J101107")
                    w_CSV += "," & myReader("tb1_J101207")
                    w_CSV += "," & myReader("tb1_J101307")
                    w_CSV += "," & myReader("tb1_J101407")
                    w_CSV += "," & myReader("tb1_J101507")
                    w_CSV += "," & myReader("tb1_J101607")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb1_J101707"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb1_J101807")
                    w_CSV += "," & myReader("tb1_J101907")
                    ' After the 70 tb1 fields come eight JISY08F212 values. Each is fetched by its
                    ' own Refer2 call with the same NENDO, TCD and HCD condition as J0151, then
                    ' passed through CStr and written without quoting or number formatting.
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J1501", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J1502", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J1503", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J1504", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J1505", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J1506", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' J1507 is not fetched. The step from J1506 to J1508 mirrors the header, so
                    ' adding J1507 here would also need a heading.
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J1508", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J1509", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' The tb2 block uses the tb1 ten-field pattern, read through the tb2_ aliases,
                    ' and fills headings J2010 to J2079.
                    w_CSV += "," & If(IsDBNull(myReader("tb2_J201001")), "", If(myReader("tb2_J201001") <> "", """" & Replace(myReader("tb2_J201001"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb2_J201101")
                    w_CSV += "," & myReader("tb2_J201201")
                    w_CSV += "," & myReader("tb2_J201301")
                    w_CSV += "," & myReader("tb2_J201401")
                    w_CSV += "," & myReader("tb2_J201501")
                    w_CSV += "," & myReader("tb2_J201601")
                    ' Item 7 of each tb2 group gets the same four-decimal truncation as in tb1, so
                    ' 0.99999 is written as 0.9999.
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb2_J201701"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb2_J201801")
                    w_CSV += "," & myReader("tb2_J201901")
                    w_CSV += "," & If(IsDBNull(myReader("tb2_J201002")), "", If(myReader("tb2_J201002") <> "", """" & Replace(myReader("tb2_J201002"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb2_J201102")
                    w_CSV += "," & myReader("tb2_J201202")
                    w_CSV += "," & myReader("tb2_J201302")
                    w_CSV += "," & myReader("tb2_J201402")
                    w_CSV += "," & myReader("tb2_J201502")
                    w_CSV += "," & myReader("tb2_J201602")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb2_J201702"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb2_J201802")
                    w_CSV += "," & myReader("tb2_J201902")
                    w_CSV += "," & If(IsDBNull(myReader("tb2_J201003")), "", If(myReader("tb2_J201003") <> "", """" & Replace(myReader("tb2_J201003"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb2_J201103")
                    w_CSV += "," & myReader("tb2_J201203")
                    w_CSV += "," & myReader("tb2_J201303")
                    w_CSV += "," & myReader("tb2_J201403")
                    w_CSV += "," & myReader("tb2_J201503")
                    w_CSV += "," & myReader("tb2_J201603")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb2_J201703"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb2_J201803")
                    w_CSV += "," & myReader("tb2_J201903")
                    w_CSV += "," & If(IsDBNull(myReader("tb2_J201004")), "", If(myReader("tb2_J201004") <> "", """" & Replace(myReader("tb2_J201004"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb2_J201104")
                    w_CSV += "," & myReader("tb2_J201204")
                    w_CSV += "," & myReader("tb2_J201304")
                    w_CSV += "," & myReader("tb2_J201404")
                    w_CSV += "," & myReader("tb2_J201504")
                    w_CSV += "," & myReader("tb2_J201604")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb2_J201704"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb2_J201804")
                    w_CSV += "," & myReader("tb2_J201904")
                    w_CSV += "," & If(IsDBNull(myReader("tb2_J201005")), "", If(myReader("tb2_J201005") <> "", """" & Replace(myReader("tb2_J201005"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb2_J201105")
                    w_CSV += "," & myReader("tb2_J201205")
                    w_CSV += "," & myReader("tb2_J201305")
                    w_CSV += "," & myReader("tb2_J201405")
                    w_CSV += "," & myReader("tb2_J201505")
                    w_CSV += "," & myReader("tb2_J201605")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb2_J201705"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb2_J201805")
                    w_CSV += "," & myReader("tb2_J201905")
                    w_CSV += "," & If(IsDBNull(myReader("tb2_J201006")), "", If(myReader("tb2_J201006") <> "", """" & Replace(myReader("tb2_J201006"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb2_J201106")
                    w_CSV += "," & myReader("tb2_J201206")
                    w_CSV += "," & myReader("tb2_J201306")
                    w_CSV += "," & myReader("tb2_J201406")
                    w_CSV += "," & myReader("tb2_J201506")
                    w_CSV += "," & myReader("tb2_J201606")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb2_J201706"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb2_J201806")
                    w_CSV += "," & myReader("tb2_J201906")
                    w_CSV += "," & If(IsDBNull(myReader("tb2_J201007")), "", If(myReader("tb2_J201007") <> "", """" & Replace(myReader("tb2_J201007"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb2_J201107")
                    w_CSV += "," & myReader("tb2_J201207")
                    w_CSV += "," & myReader("tb2_J201307")
                    w_CSV += "," & myReader("tb2_J201407")
                    w_CSV += "," & myReader("tb2_J201507")
                    w_CSV += "," & myReader("tb2_J201607")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb2_J201707"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb2_J201807")
                    w_CSV += "," & myReader("tb2_J201907")
                    ' These lookups still build their key from the tb1 aliases. The join
                    ' conditions make them equal to the tb2 key, so the result is the same either
                    ' way.
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J2501", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J2502", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J2503", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J2504", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J2505", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J2506", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J2508", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J2509", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' tb3 groups have nine fields, because item 6 is not read. The truncated item
                    ' 7 therefore follows item 5 directly, matching the nine headings per group.
                    w_CSV += "," & If(IsDBNull(myReader("tb3_J301001")), "", If(myReader("tb3_J301001") <> "", """" & Replace(myReader("tb3_J301001"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb3_J301101")
                    w_CSV += "," & myReader("tb3_J301201")
                    w_CSV += "," & myReader("tb3_J301301")
                    w_CSV += "," & myReader("tb3_J301401")
                    w_CSV += "," & myReader("tb3_J301501")
                    ' This is the first truncated tb3 value. It sits in the sixth position of its
                    ' group rather than the eighth, because item 6 is missing.
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb3_J301701"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb3_J301801")
                    w_CSV += "," & myReader("tb3_J301901")
                    w_CSV += "," & If(IsDBNull(myReader("tb3_J301002")), "", If(myReader("tb3_J301002") <> "", """" & Replace(myReader("tb3_J301002"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb3_J301102")
                    w_CSV += "," & myReader("tb3_J301202")
                    w_CSV += "," & myReader("tb3_J301302")
                    w_CSV += "," & myReader("tb3_J301402")
                    w_CSV += "," & myReader("tb3_J301502")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb3_J301702"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb3_J301802")
                    w_CSV += "," & myReader("tb3_J301902")
                    w_CSV += "," & If(IsDBNull(myReader("tb3_J301003")), "", If(myReader("tb3_J301003") <> "", """" & Replace(myReader("tb3_J301003"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb3_J301103")
                    w_CSV += "," & myReader("tb3_J301203")
                    w_CSV += "," & myReader("tb3_J301303")
                    w_CSV += "," & myReader("tb3_J301403")
                    w_CSV += "," & myReader("tb3_J301503")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb3_J301703"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb3_J301803")
                    w_CSV += "," & myReader("tb3_J301903")
                    w_CSV += "," & If(IsDBNull(myReader("tb3_J301004")), "", If(myReader("tb3_J301004") <> "", """" & Replace(myReader("tb3_J301004"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb3_J301104")
                    w_CSV += "," & myReader("tb3_J301204")
                    w_CSV += "," & myReader("tb3_J301304")
                    w_CSV += "," & myReader("tb3_J301404")
                    w_CSV += "," & myReader("tb3_J301504")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb3_J301704"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb3_J301804")
                    w_CSV += "," & myReader("tb3_J301904")
                    w_CSV += "," & If(IsDBNull(myReader("tb3_J301005")), "", If(myReader("tb3_J301005") <> "", """" & Replace(myReader("tb3_J301005"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb3_J301105")
                    w_CSV += "," & myReader("tb3_J301205")
                    w_CSV += "," & myReader("tb3_J301305")
                    w_CSV += "," & myReader("tb3_J301405")
                    w_CSV += "," & myReader("tb3_J301505")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb3_J301705"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb3_J301805")
                    w_CSV += "," & myReader("tb3_J301905")
                    w_CSV += "," & If(IsDBNull(myReader("tb3_J301006")), "", If(myReader("tb3_J301006") <> "", """" & Replace(myReader("tb3_J301006"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb3_J301106")
                    w_CSV += "," & myReader("tb3_J301206")
                    w_CSV += "," & myReader("tb3_J301306")
                    w_CSV += "," & myReader("tb3_J301406")
                    w_CSV += "," & myReader("tb3_J301506")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb3_J301706"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb3_J301806")
                    w_CSV += "," & myReader("tb3_J301906")
                    ' Group 07 of tb3 completes 63 fields, for headings J3070 to J3079 without
                    ' J3076.
                    w_CSV += "," & If(IsDBNull(myReader("tb3_J301007")), "", If(myReader("tb3_J301007") <> "", """" & Replace(myReader("tb3_J301007"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb3_J301107")
                    w_CSV += "," & myReader("tb3_J301207")
                    w_CSV += "," & myReader("tb3_J301307")
                    w_CSV += "," & myReader("tb3_J301407")
                    w_CSV += "," & myReader("tb3_J301507")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb3_J301707"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb3_J301807")
                    w_CSV += "," & myReader("tb3_J301907")
                    ' Seven JISY08F212 values follow tb3. J3506 and J3507 are not requested,
                    ' matching the header.
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J3501", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J3502", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J3503", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J3504", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J3505", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J3508", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J3509", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' The tb4 block repeats the nine-field tb3 pattern through the tb4_ aliases
                    ' and fills headings J4010 to J4079 without J40g6.
                    w_CSV += "," & If(IsDBNull(myReader("tb4_J401001")), "", If(myReader("tb4_J401001") <> "", """" & Replace(myReader("tb4_J401001"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb4_J401101")
                    w_CSV += "," & myReader("tb4_J401201")
                    w_CSV += "," & myReader("tb4_J401301")
                    w_CSV += "," & myReader("tb4_J401401")
                    w_CSV += "," & myReader("tb4_J401501")
                    ' The truncated item 7 for tb4 follows item 5 directly, in the same way as in
                    ' tb3.
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb4_J401701"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb4_J401801")
                    w_CSV += "," & myReader("tb4_J401901")
                    w_CSV += "," & If(IsDBNull(myReader("tb4_J401002")), "", If(myReader("tb4_J401002") <> "", """" & Replace(myReader("tb4_J401002"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb4_J401102")
                    w_CSV += "," & myReader("tb4_J401202")
                    w_CSV += "," & myReader("tb4_J401302")
                    w_CSV += "," & myReader("tb4_J401402")
                    w_CSV += "," & myReader("tb4_J401502")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb4_J401702"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb4_J401802")
                    w_CSV += "," & myReader("tb4_J401902")
                    w_CSV += "," & If(IsDBNull(myReader("tb4_J401003")), "", If(myReader("tb4_J401003") <> "", """" & Replace(myReader("tb4_J401003"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb4_J401103")
                    w_CSV += "," & myReader("tb4_J401203")
                    w_CSV += "," & myReader("tb4_J401303")
                    w_CSV += "," & myReader("tb4_J401403")
                    w_CSV += "," & myReader("tb4_J401503")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb4_J401703"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb4_J401803")
                    w_CSV += "," & myReader("tb4_J401903")
                    w_CSV += "," & If(IsDBNull(myReader("tb4_J401004")), "", If(myReader("tb4_J401004") <> "", """" & Replace(myReader("tb4_J401004"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb4_J401104")
                    w_CSV += "," & myReader("tb4_J401204")
                    w_CSV += "," & myReader("tb4_J401304")
                    w_CSV += "," & myReader("tb4_J401404")
                    w_CSV += "," & myReader("tb4_J401504")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb4_J401704"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb4_J401804")
                    w_CSV += "," & myReader("tb4_J401904")
                    w_CSV += "," & If(IsDBNull(myReader("tb4_J401005")), "", If(myReader("tb4_J401005") <> "", """" & Replace(myReader("tb4_J401005"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb4_J401105")
                    w_CSV += "," & myReader("tb4_J401205")
                    w_CSV += "," & myReader("tb4_J401305")
                    w_CSV += "," & myReader("tb4_J401405")
                    w_CSV += "," & myReader("tb4_J401505")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb4_J401705"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb4_J401805")
                    w_CSV += "," & myReader("tb4_J401905")
                    w_CSV += "," & If(IsDBNull(myReader("tb4_J401006")), "", If(myReader("tb4_J401006") <> "", """" & Replace(myReader("tb4_J401006"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb4_J401106")
                    w_CSV += "," & myReader("tb4_J401206")
                    w_CSV += "," & myReader("tb4_J401306")
                    w_CSV += "," & myReader("tb4_J401406")
                    w_CSV += "," & myReader("tb4_J401506")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb4_J401706"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb4_J401806")
                    w_CSV += "," & myReader("tb4_J401906")
                    w_CSV += "," & If(IsDBNull(myReader("tb4_J401007")), "", If(myReader("tb4_J401007") <> "", """" & Replace(myReader("tb4_J401007"), """", """""") & """", ""))
                    w_CSV += "," & myReader("tb4_J401107")
                    w_CSV += "," & myReader("tb4_J401207")
                    w_CSV += "," & myReader("tb4_J401307")
                    w_CSV += "," & myReader("tb4_J401407")
                    w_CSV += "," & myReader("tb4_J401507")
                    w_CSV += "," & (Fix(Decimal.Parse(CStr(myReader("tb4_J401707"))) * 10000) / 10000).ToString("0.0000")
                    w_CSV += "," & myReader("tb4_J401807")
                    w_CSV += "," & myReader("tb4_J401907")
                    ' These are the final seven lookups, the same as the J35 set apart from the
                    ' table prefix, with J4506 and J4507 not requested.
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J4501", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J4502", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J4503", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J4504", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J4505", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J4508", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))
                    ' This is the 300th field of the line. No comma is appended after it, so the
                    ' line ends on the value.
                    w_CSV += "," & CStr(Refer2("JISY08F212", "J4509", "NENDO='" & myReader("tb1_NENDO") & "' AND " & "TCD" & "=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")))


                    ' Each finished data line is passed through CNM_CUT before it is written. The
                    ' header line above skips that step.
                    writer.WriteLine(CNM_CUT(w_CSV))

                    ' The count is raised only after WriteLine returns, so a row whose building or
                    ' writing throws is not counted.
                    i += 1 '処理件数カウント

                Loop
            End If

            ' Closing on the normal path flushes any buffered text to the file before Finally
            ' checks the row count.
            writer.Close()
            ' Clearing the flag stops Finally from closing the writer a second time.
            SW1 = False

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception so its details and stack trace stay available to the caller.
            Throw New Exception("JY08032F1CV " & ex.Message, ex)
        Finally
            ' SW1 is still True here only when an exception skipped the normal close. Closing here
            ' releases the file, so the deletion below can run.
            If SW1 = True Then
                writer.Close()
            End If


            ' The file is deleted only when no data rows were written, whether the query returned
            ' nothing or a failure came before the first row. A failure after some rows keeps the
            ' partly written file and still counts those rows before the wrapped exception leaves
            ' the method.
            If i = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT grows by this call's row count. For example, if it held 120 and this call
                ' wrote 35 rows, it becomes 155.
                JISCNT = JISCNT + i
            End If

            ' The reader is still Nothing when a failure happened before the query ran, for
            ' example while writing the header. This check skips Dispose in that case.
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If

        End Try

        ' Reached only when the Try block finished without an exception, after the cleanup in
        ' Finally has run.
        JY08032F1CV = True

    End Function


End Class
