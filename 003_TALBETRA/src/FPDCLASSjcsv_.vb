' Exports the rows of four joined tables to a CSV file at pPATH, written in code page 932, with
' one header row of fixed column codes and then one line per joined row. JY0801F1CV builds a
' single SELECT over JISYFINP1 to JISYFINP4 and writes the header before the query runs. It then
' appends 376 fields to each line: four key and lookup fields, then each table's J columns in
' turn, each table followed by a run of values that Refer2 fetches from JISY09F12 with the same
' NENDO, TCD and HCD key. The header names and the per-row fields are laid out separately but in
' the same order, so a change to one block must be mirrored in the other. If no data line is
' written, the file is deleted; otherwise the row count is added to JISCNT, which lives outside
' this method and so builds up across calls.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 後期高齢（支部下部・保険者給付費）
    ''' </summary>
    ''' <param name="pPATH">一時保存先</param>
    ''' <param name="pﾈﾝﾄﾞ">対象年度</param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <param name="pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">保険者番号</param>
    Public Function JY0801F1CV(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing and is assigned only when the query runs inside the Try. The Finally
        ' block can therefore test it before calling Dispose: if a failure happens before the
        ' query returns, there is no reader to dispose.
        Dim RS As OdbcDataReader = Nothing
        Dim mSQL As String = ""
        ' Holds the whole header first and then each data line in turn. It is cleared at the start
        ' of every row, so no text carries over from one line to the next.
        Dim mOUT As String = ""
        ' True while the writer is open and has not yet been closed by the normal path. The
        ' Finally block closes the writer only when this is still True, so an exception part way
        ' through releases the file, and a normal run does not close it a second time.
        Dim swMYFILE As Boolean = False
        ' Counts data lines, not the header, and only after each line has been written. A value of
        ' zero tells the Finally block to delete the file; any other value is added to JISCNT.
        Dim WW_CNT As Integer = 0

        '対象データ抽出
        mSQL = "SELECT "
        ' The three key columns come first. Every column is aliased with its table prefix (tb1_,
        ' tb2_ and so on) because the four tables share column names and the row loop reads each
        ' value by alias. Renaming a column here means changing the matching RS(...) lookup below
        ' as well.
        mSQL &= " tb1.TCD As tb1_TCD"
        mSQL &= ",tb1.NENDO As tb1_NENDO"
        mSQL &= ",tb1.HCD As tb1_HCD"
        ' The tb1 value columns are named J101, then a digit from 0 to 9, then a two-digit group
        ' from 01 to 09, which gives 90 columns. They are listed group by group. For example,
        ' J101702 is digit 7 of group 02 and becomes header J1027.
        mSQL &= ",tb1.J101001 As tb1_J101001"
        mSQL &= ",tb1.J101101 As tb1_J101101"
        mSQL &= ",tb1.J101201 As tb1_J101201"
        mSQL &= ",tb1.J101301 As tb1_J101301"
        mSQL &= ",tb1.J101401 As tb1_J101401"
        mSQL &= ",tb1.J101501 As tb1_J101501"
        mSQL &= ",tb1.J101601 As tb1_J101601"
        mSQL &= ",tb1.J101701 As tb1_J101701"
        mSQL &= ",tb1.J101801 As tb1_J101801"
        mSQL &= ",tb1.J101901 As tb1_J101901"
        ' Group 02 starts here. The row loop reads by alias, so the order of this list does not
        ' drive the output order, but it mirrors the order in which the fields are written.
        mSQL &= ",tb1.J101002 As tb1_J101002"
        mSQL &= ",tb1.J101102 As tb1_J101102"
        mSQL &= ",tb1.J101202 As tb1_J101202"
        mSQL &= ",tb1.J101302 As tb1_J101302"
        mSQL &= ",tb1.J101402 As tb1_J101402"
        mSQL &= ",tb1.J101502 As tb1_J101502"
        mSQL &= ",tb1.J101602 As tb1_J101602"
        mSQL &= ",tb1.J101702 As tb1_J101702"
        mSQL &= ",tb1.J101802 As tb1_J101802"
        mSQL &= ",tb1.J101902 As tb1_J101902"
        mSQL &= ",tb1.J101003 As tb1_J101003"
        mSQL &= ",tb1.J101103 As tb1_J101103"
        mSQL &= ",tb1.J101203 As tb1_J101203"
        mSQL &= ",tb1.J101303 As tb1_J101303"
        mSQL &= ",tb1.J101403 As tb1_J101403"
        mSQL &= ",tb1.J101503 As tb1_J101503"
        mSQL &= ",tb1.J101603 As tb1_J101603"
        mSQL &= ",tb1.J101703 As tb1_J101703"
        mSQL &= ",tb1.J101803 As tb1_J101803"
        mSQL &= ",tb1.J101903 As tb1_J101903"
        mSQL &= ",tb1.J101004 As tb1_J101004"
        mSQL &= ",tb1.J101104 As tb1_J101104"
        mSQL &= ",tb1.J101204 As tb1_J101204"
        mSQL &= ",tb1.J101304 As tb1_J101304"
        mSQL &= ",tb1.J101404 As tb1_J101404"
        mSQL &= ",tb1.J101504 As tb1_J101504"
        mSQL &= ",tb1.J101604 As tb1_J101604"
        mSQL &= ",tb1.J101704 As tb1_J101704"
        mSQL &= ",tb1.J101804 As tb1_J101804"
        mSQL &= ",tb1.J101904 As tb1_J101904"
        mSQL &= ",tb1.J101005 As tb1_J101005"
        mSQL &= ",tb1.J101105 As tb1_J101105"
        mSQL &= ",tb1.J101205 As tb1_J101205"
        mSQL &= ",tb1.J101305 As tb1_J101305"
        mSQL &= ",tb1.J101405 As tb1_J101405"
        mSQL &= ",tb1.J101505 As tb1_J101505"
        mSQL &= ",tb1.J101605 As tb1_J101605"
        mSQL &= ",tb1.J101705 As tb1_J101705"
        mSQL &= ",tb1.J101805 As tb1_J101805"
        mSQL &= ",tb1.J101905 As tb1_J101905"
        mSQL &= ",tb1.J101006 As tb1_J101006"
        mSQL &= ",tb1.J101106 As tb1_J101106"
        mSQL &= ",tb1.J101206 As tb1_J101206"
        mSQL &= ",tb1.J101306 As tb1_J101306"
        mSQL &= ",tb1.J101406 As tb1_J101406"
        mSQL &= ",tb1.J101506 As tb1_J101506"
        mSQL &= ",tb1.J101606 As tb1_J101606"
        mSQL &= ",tb1.J101706 As tb1_J101706"
        mSQL &= ",tb1.J101806 As tb1_J101806"
        mSQL &= ",tb1.J101906 As tb1_J101906"
        mSQL &= ",tb1.J101007 As tb1_J101007"
        mSQL &= ",tb1.J101107 As tb1_J101107"
        mSQL &= ",tb1.J101207 As tb1_J101207"
        mSQL &= ",tb1.J101307 As tb1_J101307"
        mSQL &= ",tb1.J101407 As tb1_J101407"
        mSQL &= ",tb1.J101507 As tb1_J101507"
        mSQL &= ",tb1.J101607 As tb1_J101607"
        mSQL &= ",tb1.J101707 As tb1_J101707"
        mSQL &= ",tb1.J101807 As tb1_J101807"
        mSQL &= ",tb1.J101907 As tb1_J101907"
        mSQL &= ",tb1.J101008 As tb1_J101008"
        mSQL &= ",tb1.J101108 As tb1_J101108"
        mSQL &= ",tb1.J101208 As tb1_J101208"
        mSQL &= ",tb1.J101308 As tb1_J101308"
        mSQL &= ",tb1.J101408 As tb1_J101408"
        mSQL &= ",tb1.J101508 As tb1_J101508"
        mSQL &= ",tb1.J101608 As tb1_J101608"
        mSQL &= ",tb1.J101708 As tb1_J101708"
        mSQL &= ",tb1.J101808 As tb1_J101808"
        mSQL &= ",tb1.J101908 As tb1_J101908"
        mSQL &= ",tb1.J101009 As tb1_J101009"
        mSQL &= ",tb1.J101109 As tb1_J101109"
        mSQL &= ",tb1.J101209 As tb1_J101209"
        mSQL &= ",tb1.J101309 As tb1_J101309"
        mSQL &= ",tb1.J101409 As tb1_J101409"
        mSQL &= ",tb1.J101509 As tb1_J101509"
        mSQL &= ",tb1.J101609 As tb1_J101609"
        mSQL &= ",tb1.J101709 As tb1_J101709"
        mSQL &= ",tb1.J101809 As tb1_J101809"
        mSQL &= ",tb1.J101909 As tb1_J101909"
        ' tb2 has the same 90-column layout as tb1, with J201 as the prefix. Its values are
        ' written after the eight tb1 lookup fields, starting at field 103 of each line.
        mSQL &= ",tb2.J201001 As tb2_J201001"
        mSQL &= ",tb2.J201101 As tb2_J201101"
        mSQL &= ",tb2.J201201 As tb2_J201201"
        mSQL &= ",tb2.J201301 As tb2_J201301"
        mSQL &= ",tb2.J201401 As tb2_J201401"
        mSQL &= ",tb2.J201501 As tb2_J201501"
        mSQL &= ",tb2.J201601 As tb2_J201601"
        mSQL &= ",tb2.J201701 As tb2_J201701"
        mSQL &= ",tb2.J201801 As tb2_J201801"
        mSQL &= ",tb2.J201901 As tb2_J201901"
        mSQL &= ",tb2.J201002 As tb2_J201002"
        mSQL &= ",tb2.J201102 As tb2_J201102"
        mSQL &= ",tb2.J201202 As tb2_J201202"
        mSQL &= ",tb2.J201302 As tb2_J201302"
        mSQL &= ",tb2.J201402 As tb2_J201402"
        mSQL &= ",tb2.J201502 As tb2_J201502"
        mSQL &= ",tb2.J201602 As tb2_J201602"
        mSQL &= ",tb2.J201702 As tb2_J201702"
        mSQL &= ",tb2.J201802 As tb2_J201802"
        mSQL &= ",tb2.J201902 As tb2_J201902"
        mSQL &= ",tb2.J201003 As tb2_J201003"
        mSQL &= ",tb2.J201103 As tb2_J201103"
        mSQL &= ",tb2.J201203 As tb2_J201203"
        mSQL &= ",tb2.J201303 As tb2_J201303"
        mSQL &= ",tb2.J201403 As tb2_J201403"
        mSQL &= ",tb2.J201503 As tb2_J201503"
        mSQL &= ",tb2.J201603 As tb2_J201603"
        mSQL &= ",tb2.J201703 As tb2_J201703"
        mSQL &= ",tb2.J201803 As tb2_J201803"
        mSQL &= ",tb2.J201903 As tb2_J201903"
        mSQL &= ",tb2.J201004 As tb2_J201004"
        mSQL &= ",tb2.J201104 As tb2_J201104"
        mSQL &= ",tb2.J201204 As tb2_J201204"
        mSQL &= ",tb2.J201304 As tb2_J201304"
        mSQL &= ",tb2.J201404 As tb2_J201404"
        mSQL &= ",tb2.J201504 As tb2_J201504"
        mSQL &= ",tb2.J201604 As tb2_J201604"
        mSQL &= ",tb2.J201704 As tb2_J201704"
        mSQL &= ",tb2.J201804 As tb2_J201804"
        mSQL &= ",tb2.J201904 As tb2_J201904"
        mSQL &= ",tb2.J201005 As tb2_J201005"
        mSQL &= ",tb2.J201105 As tb2_J201105"
        mSQL &= ",tb2.J201205 As tb2_J201205"
        mSQL &= ",tb2.J201305 As tb2_J201305"
        mSQL &= ",tb2.J201405 As tb2_J201405"
        mSQL &= ",tb2.J201505 As tb2_J201505"
        mSQL &= ",tb2.J201605 As tb2_J201605"
        mSQL &= ",tb2.J201705 As tb2_J201705"
        mSQL &= ",tb2.J201805 As tb2_J201805"
        mSQL &= ",tb2.J201905 As tb2_J201905"
        mSQL &= ",tb2.J201006 As tb2_J201006"
        mSQL &= ",tb2.J201106 As tb2_J201106"
        mSQL &= ",tb2.J201206 As tb2_J201206"
        mSQL &= ",tb2.J201306 As tb2_J201306"
        mSQL &= ",tb2.J201406 As tb2_J201406"
        mSQL &= ",tb2.J201506 As tb2_J201506"
        mSQL &= ",tb2.J201606 As tb2_J201606"
        mSQL &= ",tb2.J201706 As tb2_J201706"
        mSQL &= ",tb2.J201806 As tb2_J201806"
        mSQL &= ",tb2.J201906 As tb2_J201906"
        mSQL &= ",tb2.J201007 As tb2_J201007"
        mSQL &= ",tb2.J201107 As tb2_J201107"
        mSQL &= ",tb2.J201207 As tb2_J201207"
        mSQL &= ",tb2.J201307 As tb2_J201307"
        mSQL &= ",tb2.J201407 As tb2_J201407"
        mSQL &= ",tb2.J201507 As tb2_J201507"
        mSQL &= ",tb2.J201607 As tb2_J201607"
        mSQL &= ",tb2.J201707 As tb2_J201707"
        mSQL &= ",tb2.J201807 As tb2_J201807"
        mSQL &= ",tb2.J201907 As tb2_J201907"
        mSQL &= ",tb2.J201008 As tb2_J201008"
        mSQL &= ",tb2.J201108 As tb2_J201108"
        mSQL &= ",tb2.J201208 As tb2_J201208"
        mSQL &= ",tb2.J201308 As tb2_J201308"
        mSQL &= ",tb2.J201408 As tb2_J201408"
        mSQL &= ",tb2.J201508 As tb2_J201508"
        mSQL &= ",tb2.J201608 As tb2_J201608"
        mSQL &= ",tb2.J201708 As tb2_J201708"
        mSQL &= ",tb2.J201808 As tb2_J201808"
        mSQL &= ",tb2.J201908 As tb2_J201908"
        mSQL &= ",tb2.J201009 As tb2_J201009"
        mSQL &= ",tb2.J201109 As tb2_J201109"
        mSQL &= ",tb2.J201209 As tb2_J201209"
        mSQL &= ",tb2.J201309 As tb2_J201309"
        mSQL &= ",tb2.J201409 As tb2_J201409"
        mSQL &= ",tb2.J201509 As tb2_J201509"
        mSQL &= ",tb2.J201609 As tb2_J201609"
        mSQL &= ",tb2.J201709 As tb2_J201709"
        mSQL &= ",tb2.J201809 As tb2_J201809"
        mSQL &= ",tb2.J201909 As tb2_J201909"
        ' tb3 has only nine columns per group. There is no J3016xx column, so it contributes 81
        ' columns. The tb3 header names and the tb3 row fields skip the same digit, which keeps
        ' the counts aligned.
        mSQL &= ",tb3.J301001 As tb3_J301001"
        mSQL &= ",tb3.J301101 As tb3_J301101"
        mSQL &= ",tb3.J301201 As tb3_J301201"
        mSQL &= ",tb3.J301301 As tb3_J301301"
        mSQL &= ",tb3.J301401 As tb3_J301401"
        mSQL &= ",tb3.J301501 As tb3_J301501"
        ' Within each tb3 group, the digit 5 column is followed directly by the digit 7 column,
        ' because digit 6 is not selected.
        mSQL &= ",tb3.J301701 As tb3_J301701"
        mSQL &= ",tb3.J301801 As tb3_J301801"
        mSQL &= ",tb3.J301901 As tb3_J301901"
        mSQL &= ",tb3.J301002 As tb3_J301002"
        mSQL &= ",tb3.J301102 As tb3_J301102"
        mSQL &= ",tb3.J301202 As tb3_J301202"
        mSQL &= ",tb3.J301302 As tb3_J301302"
        mSQL &= ",tb3.J301402 As tb3_J301402"
        mSQL &= ",tb3.J301502 As tb3_J301502"
        mSQL &= ",tb3.J301702 As tb3_J301702"
        mSQL &= ",tb3.J301802 As tb3_J301802"
        mSQL &= ",tb3.J301902 As tb3_J301902"
        mSQL &= ",tb3.J301003 As tb3_J301003"
        mSQL &= ",tb3.J301103 As tb3_J301103"
        mSQL &= ",tb3.J301203 As tb3_J301203"
        mSQL &= ",tb3.J301303 As tb3_J301303"
        mSQL &= ",tb3.J301403 As tb3_J301403"
        mSQL &= ",tb3.J301503 As tb3_J301503"
        mSQL &= ",tb3.J301703 As tb3_J301703"
        mSQL &= ",tb3.J301803 As tb3_J301803"
        mSQL &= ",tb3.J301903 As tb3_J301903"
        mSQL &= ",tb3.J301004 As tb3_J301004"
        mSQL &= ",tb3.J301104 As tb3_J301104"
        mSQL &= ",tb3.J301204 As tb3_J301204"
        mSQL &= ",tb3.J301304 As tb3_J301304"
        mSQL &= ",tb3.J301404 As tb3_J301404"
        mSQL &= ",tb3.J301504 As tb3_J301504"
        mSQL &= ",tb3.J301704 As tb3_J301704"
        mSQL &= ",tb3.J301804 As tb3_J301804"
        mSQL &= ",tb3.J301904 As tb3_J301904"
        mSQL &= ",tb3.J301005 As tb3_J301005"
        mSQL &= ",tb3.J301105 As tb3_J301105"
        mSQL &= ",tb3.J301205 As tb3_J301205"
        mSQL &= ",tb3.J301305 As tb3_J301305"
        mSQL &= ",tb3.J301405 As tb3_J301405"
        mSQL &= ",tb3.J301505 As tb3_J301505"
        mSQL &= ",tb3.J301705 As tb3_J301705"
        mSQL &= ",tb3.J301805 As tb3_J301805"
        mSQL &= ",tb3.J301905 As tb3_J301905"
        mSQL &= ",tb3.J301006 As tb3_J301006"
        mSQL &= ",tb3.J301106 As tb3_J301106"
        mSQL &= ",tb3.J301206 As tb3_J301206"
        mSQL &= ",tb3.J301306 As tb3_J301306"
        mSQL &= ",tb3.J301406 As tb3_J301406"
        mSQL &= ",tb3.J301506 As tb3_J301506"
        mSQL &= ",tb3.J301706 As tb3_J301706"
        mSQL &= ",tb3.J301806 As tb3_J301806"
        mSQL &= ",tb3.J301906 As tb3_J301906"
        mSQL &= ",tb3.J301007 As tb3_J301007"
        mSQL &= ",tb3.J301107 As tb3_J301107"
        mSQL &= ",tb3.J301207 As tb3_J301207"
        mSQL &= ",tb3.J301307 As tb3_J301307"
        mSQL &= ",tb3.J301407 As tb3_J301407"
        mSQL &= ",tb3.J301507 As tb3_J301507"
        mSQL &= ",tb3.J301707 As tb3_J301707"
        mSQL &= ",tb3.J301807 As tb3_J301807"
        mSQL &= ",tb3.J301907 As tb3_J301907"
        mSQL &= ",tb3.J301008 As tb3_J301008"
        mSQL &= ",tb3.J301108 As tb3_J301108"
        mSQL &= ",tb3.J301208 As tb3_J301208"
        mSQL &= ",tb3.J301308 As tb3_J301308"
        mSQL &= ",tb3.J301408 As tb3_J301408"
        mSQL &= ",tb3.J301508 As tb3_J301508"
        mSQL &= ",tb3.J301708 As tb3_J301708"
        mSQL &= ",tb3.J301808 As tb3_J301808"
        mSQL &= ",tb3.J301908 As tb3_J301908"
        mSQL &= ",tb3.J301009 As tb3_J301009"
        mSQL &= ",tb3.J301109 As tb3_J301109"
        mSQL &= ",tb3.J301209 As tb3_J301209"
        mSQL &= ",tb3.J301309 As tb3_J301309"
        mSQL &= ",tb3.J301409 As tb3_J301409"
        mSQL &= ",tb3.J301509 As tb3_J301509"
        mSQL &= ",tb3.J301709 As tb3_J301709"
        mSQL &= ",tb3.J301809 As tb3_J301809"
        mSQL &= ",tb3.J301909 As tb3_J301909"
        ' tb4 follows the same nine-per-group layout as tb3, again without digit 6, giving 81
        ' columns that are written from field 289 of each line.
        mSQL &= ",tb4.J401001 As tb4_J401001"
        mSQL &= ",tb4.J401101 As tb4_J401101"
        mSQL &= ",tb4.J401201 As tb4_J401201"
        mSQL &= ",tb4.J401301 As tb4_J401301"
        mSQL &= ",tb4.J401401 As tb4_J401401"
        mSQL &= ",tb4.J401501 As tb4_J401501"
        mSQL &= ",tb4.J401701 As tb4_J401701"
        mSQL &= ",tb4.J401801 As tb4_J401801"
        mSQL &= ",tb4.J401901 As tb4_J401901"
        mSQL &= ",tb4.J401002 As tb4_J401002"
        mSQL &= ",tb4.J401102 As tb4_J401102"
        mSQL &= ",tb4.J401202 As tb4_J401202"
        mSQL &= ",tb4.J401302 As tb4_J401302"
        mSQL &= ",tb4.J401402 As tb4_J401402"
        mSQL &= ",tb4.J401502 As tb4_J401502"
        mSQL &= ",tb4.J401702 As tb4_J401702"
        mSQL &= ",tb4.J401802 As tb4_J401802"
        mSQL &= ",tb4.J401902 As tb4_J401902"
        mSQL &= ",tb4.J401003 As tb4_J401003"
        mSQL &= ",tb4.J401103 As tb4_J401103"
        mSQL &= ",tb4.J401203 As tb4_J401203"
        mSQL &= ",tb4.J401303 As tb4_J401303"
        mSQL &= ",tb4.J401403 As tb4_J401403"
        mSQL &= ",tb4.J401503 As tb4_J401503"
        mSQL &= ",tb4.J401703 As tb4_J401703"
        mSQL &= ",tb4.J401803 As tb4_J401803"
        mSQL &= ",tb4.J401903 As tb4_J401903"
        mSQL &= ",tb4.J401004 As tb4_J401004"
        mSQL &= ",tb4.J401104 As tb4_J401104"
        mSQL &= ",tb4.J401204 As tb4_J401204"
        mSQL &= ",tb4.J401304 As tb4_J401304"
        mSQL &= ",tb4.J401404 As tb4_J401404"
        mSQL &= ",tb4.J401504 As tb4_J401504"
        mSQL &= ",tb4.J401704 As tb4_J401704"
        mSQL &= ",tb4.J401804 As tb4_J401804"
        mSQL &= ",tb4.J401904 As tb4_J401904"
        mSQL &= ",tb4.J401005 As tb4_J401005"
        mSQL &= ",tb4.J401105 As tb4_J401105"
        mSQL &= ",tb4.J401205 As tb4_J401205"
        mSQL &= ",tb4.J401305 As tb4_J401305"
        mSQL &= ",tb4.J401405 As tb4_J401405"
        mSQL &= ",tb4.J401505 As tb4_J401505"
        mSQL &= ",tb4.J401705 As tb4_J401705"
        mSQL &= ",tb4.J401805 As tb4_J401805"
        mSQL &= ",tb4.J401905 As tb4_J401905"
        mSQL &= ",tb4.J401006 As tb4_J401006"
        mSQL &= ",tb4.J401106 As tb4_J401106"
        mSQL &= ",tb4.J401206 As tb4_J401206"
        mSQL &= ",tb4.J401306 As tb4_J401306"
        mSQL &= ",tb4.J401406 As tb4_J401406"
        mSQL &= ",tb4.J401506 As tb4_J401506"
        mSQL &= ",tb4.J401706 As tb4_J401706"
        mSQL &= ",tb4.J401806 As tb4_J401806"
        mSQL &= ",tb4.J401906 As tb4_J401906"
        mSQL &= ",tb4.J401007 As tb4_J401007"
        mSQL &= ",tb4.J401107 As tb4_J401107"
        mSQL &= ",tb4.J401207 As tb4_J401207"
        mSQL &= ",tb4.J401307 As tb4_J401307"
        mSQL &= ",tb4.J401407 As tb4_J401407"
        mSQL &= ",tb4.J401507 As tb4_J401507"
        mSQL &= ",tb4.J401707 As tb4_J401707"
        mSQL &= ",tb4.J401807 As tb4_J401807"
        mSQL &= ",tb4.J401907 As tb4_J401907"
        mSQL &= ",tb4.J401008 As tb4_J401008"
        mSQL &= ",tb4.J401108 As tb4_J401108"
        mSQL &= ",tb4.J401208 As tb4_J401208"
        mSQL &= ",tb4.J401308 As tb4_J401308"
        mSQL &= ",tb4.J401408 As tb4_J401408"
        mSQL &= ",tb4.J401508 As tb4_J401508"
        mSQL &= ",tb4.J401708 As tb4_J401708"
        mSQL &= ",tb4.J401808 As tb4_J401808"
        mSQL &= ",tb4.J401908 As tb4_J401908"
        mSQL &= ",tb4.J401009 As tb4_J401009"
        mSQL &= ",tb4.J401109 As tb4_J401109"
        mSQL &= ",tb4.J401209 As tb4_J401209"
        mSQL &= ",tb4.J401309 As tb4_J401309"
        mSQL &= ",tb4.J401409 As tb4_J401409"
        mSQL &= ",tb4.J401509 As tb4_J401509"
        mSQL &= ",tb4.J401709 As tb4_J401709"
        mSQL &= ",tb4.J401809 As tb4_J401809"
        mSQL &= ",tb4.J401909 As tb4_J401909"
        ' Rows are matched on HCD, NENDO and TCD. These are inner joins, so an HCD that has no row
        ' in any one of JISYFINP2, JISYFINP3 or JISYFINP4 gives no output line.
        mSQL &= " from JISYFINP1 As tb1 "
        ' The three join keys are the same NENDO, TCD and HCD values that every later Refer2 call
        ' builds its condition from, so all the lookups for a line describe the same key as the
        ' joined row.
        mSQL &= " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        mSQL &= " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        mSQL &= " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Rows are sorted by NENDO and then by HCD. TCD is not part of the sort, so rows that
        ' share NENDO and HCD come out in whatever order the database returns them. There is no
        ' WHERE clause, so every row produced by the joins is exported.
        mSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' This value is only a default. Every run that finishes normally reaches the True
        ' assignment at the end, and failures leave through the rethrown exception, so callers see
        ' either True or an exception.
        JY0801F1CV = False

        '要素名
        Dim USEE As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)
        ' Code page 932 is the Shift-JIS family of encodings, so every header and value is written
        ' in that byte form. Passing False for append means an existing file at pPATH is
        ' overwritten. The writer is created before the Try, so a path that cannot be opened
        ' throws without the wrapping message, and the Finally block with its delete and JISCNT
        ' update does not run.
        Dim myFILE As New StreamWriter(pPATH, False, USEE)
        ' This is set right after opening, so that any exception from here on leaves the writer to
        ' be closed by the Finally block.
        swMYFILE = True

        ' The Try covers writing the header, running the query and building every row. Any failure
        ' in these steps is wrapped with the method name and passed on to the caller.
        Try
            mOUT = ""
            ' Each header name is wrapped in double quotes; the four-character literal stands for
            ' one quote character. None of the names contains a quote, so none needs escaping.
            ' Only the first field is written without a leading comma.
            mOUT &= """" & "年度" & """"                        'A1
            mOUT &= "," & """" & "保険者番号" & """"            'A2
            mOUT &= "," & """" & "保険者名" & """"              'A3
            ' J0151 is the header for the fourth data field, which is the truncated eight-decimal
            ' value looked up from JISY09F12.
            mOUT &= "," & """" & "J0151" & """"                 'A4
            ' J1010 to J1099 are 90 names in the form J10, then the group, then the digit. Each
            ' one maps to tb1 column J101 with the same digit and a two-digit group; for example,
            ' J1010 is J101001 and J1023 is J101302. These names fill fields 5 to 94.
            mOUT &= "," & """" & "J1010" & """"
            mOUT &= "," & """" & "J1011" & """"
            mOUT &= "," & """" & "J1012" & """"
            mOUT &= "," & """" & "J1013" & """"
            mOUT &= "," & """" & "J1014" & """"
            mOUT &= "," & """" & "J1015" & """"
            mOUT &= "," & """" & "J1016" & """"
            mOUT &= "," & """" & "J1017" & """"
            mOUT &= "," & """" & "J1018" & """"
            mOUT &= "," & """" & "J1019" & """"
            ' J1020 starts group 02, which pairs with J101002 through J101902. Every group here
            ' has ten names, matching the ten tb1 fields per group in the row.
            mOUT &= "," & """" & "J1020" & """"
            mOUT &= "," & """" & "J1021" & """"
            mOUT &= "," & """" & "J1022" & """"
            mOUT &= "," & """" & "J1023" & """"
            mOUT &= "," & """" & "J1024" & """"
            mOUT &= "," & """" & "J1025" & """"
            mOUT &= "," & """" & "J1026" & """"
            mOUT &= "," & """" & "J1027" & """"
            mOUT &= "," & """" & "J1028" & """"
            mOUT &= "," & """" & "J1029" & """"
            mOUT &= "," & """" & "J1030" & """"
            mOUT &= "," & """" & "J1031" & """"
            mOUT &= "," & """" & "J1032" & """"
            mOUT &= "," & """" & "J1033" & """"
            mOUT &= "," & """" & "J1034" & """"
            mOUT &= "," & """" & "J1035" & """"
            mOUT &= "," & """" & "J1036" & """"
            mOUT &= "," & """" & "J1037" & """"
            mOUT &= "," & """" & "J1038" & """"
            mOUT &= "," & """" & "J1039" & """"
            mOUT &= "," & """" & "J1040" & """"
            mOUT &= "," & """" & "J1041" & """"
            mOUT &= "," & """" & "J1042" & """"
            mOUT &= "," & """" & "J1043" & """"
            mOUT &= "," & """" & "J1044" & """"
            mOUT &= "," & """" & "J1045" & """"
            mOUT &= "," & """" & "J1046" & """"
            mOUT &= "," & """" & "J1047" & """"
            mOUT &= "," & """" & "J1048" & """"
            mOUT &= "," & """" & "J1049" & """"
            mOUT &= "," & """" & "J1050" & """"
            mOUT &= "," & """" & "J1051" & """"
            mOUT &= "," & """" & "J1052" & """"
            mOUT &= "," & """" & "J1053" & """"
            mOUT &= "," & """" & "J1054" & """"
            mOUT &= "," & """" & "J1055" & """"
            mOUT &= "," & """" & "J1056" & """"
            mOUT &= "," & """" & "J1057" & """"
            mOUT &= "," & """" & "J1058" & """"
            mOUT &= "," & """" & "J1059" & """"
            mOUT &= "," & """" & "J1060" & """"
            mOUT &= "," & """" & "J1061" & """"
            mOUT &= "," & """" & "J1062" & """"
            mOUT &= "," & """" & "J1063" & """"
            mOUT &= "," & """" & "J1064" & """"
            mOUT &= "," & """" & "J1065" & """"
            mOUT &= "," & """" & "J1066" & """"
            mOUT &= "," & """" & "J1067" & """"
            mOUT &= "," & """" & "J1068" & """"
            mOUT &= "," & """" & "J1069" & """"
            mOUT &= "," & """" & "J1070" & """"
            mOUT &= "," & """" & "J1071" & """"
            mOUT &= "," & """" & "J1072" & """"
            mOUT &= "," & """" & "J1073" & """"
            mOUT &= "," & """" & "J1074" & """"
            mOUT &= "," & """" & "J1075" & """"
            mOUT &= "," & """" & "J1076" & """"
            mOUT &= "," & """" & "J1077" & """"
            mOUT &= "," & """" & "J1078" & """"
            mOUT &= "," & """" & "J1079" & """"
            mOUT &= "," & """" & "J1080" & """"
            mOUT &= "," & """" & "J1081" & """"
            mOUT &= "," & """" & "J1082" & """"
            mOUT &= "," & """" & "J1083" & """"
            mOUT &= "," & """" & "J1084" & """"
            mOUT &= "," & """" & "J1085" & """"
            mOUT &= "," & """" & "J1086" & """"
            mOUT &= "," & """" & "J1087" & """"
            mOUT &= "," & """" & "J1088" & """"
            mOUT &= "," & """" & "J1089" & """"
            mOUT &= "," & """" & "J1090" & """"
            mOUT &= "," & """" & "J1091" & """"
            mOUT &= "," & """" & "J1092" & """"
            mOUT &= "," & """" & "J1093" & """"
            mOUT &= "," & """" & "J1094" & """"
            mOUT &= "," & """" & "J1095" & """"
            mOUT &= "," & """" & "J1096" & """"
            mOUT &= "," & """" & "J1097" & """"
            mOUT &= "," & """" & "J1098" & """"
            mOUT &= "," & """" & "J1099" & """"
            ' These are eight names, J1501 to J1506 followed by J1508 and J1509, with no J1507.
            ' They head the eight Refer2 values written after the tb1 columns, at fields 95 to
            ' 102.
            mOUT &= "," & """" & "J1501" & """"
            mOUT &= "," & """" & "J1502" & """"
            mOUT &= "," & """" & "J1503" & """"
            mOUT &= "," & """" & "J1504" & """"
            mOUT &= "," & """" & "J1505" & """"
            mOUT &= "," & """" & "J1506" & """"
            mOUT &= "," & """" & "J1508" & """"
            mOUT &= "," & """" & "J1509" & """"

            ' J2010 to J2099 pair with the tb2 columns in the same way as the tb1 names; for
            ' example, J2045 is J201504. They fill fields 103 to 192.
            mOUT &= "," & """" & "J2010" & """"
            mOUT &= "," & """" & "J2011" & """"
            mOUT &= "," & """" & "J2012" & """"
            mOUT &= "," & """" & "J2013" & """"
            mOUT &= "," & """" & "J2014" & """"
            mOUT &= "," & """" & "J2015" & """"
            mOUT &= "," & """" & "J2016" & """"
            mOUT &= "," & """" & "J2017" & """"
            mOUT &= "," & """" & "J2018" & """"
            mOUT &= "," & """" & "J2019" & """"
            mOUT &= "," & """" & "J2020" & """"
            mOUT &= "," & """" & "J2021" & """"
            mOUT &= "," & """" & "J2022" & """"
            mOUT &= "," & """" & "J2023" & """"
            mOUT &= "," & """" & "J2024" & """"
            mOUT &= "," & """" & "J2025" & """"
            mOUT &= "," & """" & "J2026" & """"
            mOUT &= "," & """" & "J2027" & """"
            mOUT &= "," & """" & "J2028" & """"
            mOUT &= "," & """" & "J2029" & """"
            mOUT &= "," & """" & "J2030" & """"
            mOUT &= "," & """" & "J2031" & """"
            mOUT &= "," & """" & "J2032" & """"
            mOUT &= "," & """" & "J2033" & """"
            mOUT &= "," & """" & "J2034" & """"
            mOUT &= "," & """" & "J2035" & """"
            mOUT &= "," & """" & "J2036" & """"
            mOUT &= "," & """" & "J2037" & """"
            mOUT &= "," & """" & "J2038" & """"
            mOUT &= "," & """" & "J2039" & """"
            mOUT &= "," & """" & "J2040" & """"
            mOUT &= "," & """" & "J2041" & """"
            mOUT &= "," & """" & "J2042" & """"
            mOUT &= "," & """" & "J2043" & """"
            mOUT &= "," & """" & "J2044" & """"
            mOUT &= "," & """" & "J2045" & """"
            mOUT &= "," & """" & "J2046" & """"
            mOUT &= "," & """" & "J2047" & """"
            mOUT &= "," & """" & "J2048" & """"
            mOUT &= "," & """" & "J2049" & """"
            mOUT &= "," & """" & "J2050" & """"
            mOUT &= "," & """" & "J2051" & """"
            mOUT &= "," & """" & "J2052" & """"
            mOUT &= "," & """" & "J2053" & """"
            mOUT &= "," & """" & "J2054" & """"
            mOUT &= "," & """" & "J2055" & """"
            mOUT &= "," & """" & "J2056" & """"
            mOUT &= "," & """" & "J2057" & """"
            mOUT &= "," & """" & "J2058" & """"
            mOUT &= "," & """" & "J2059" & """"
            mOUT &= "," & """" & "J2060" & """"
            mOUT &= "," & """" & "J2061" & """"
            mOUT &= "," & """" & "J2062" & """"
            mOUT &= "," & """" & "J2063" & """"
            mOUT &= "," & """" & "J2064" & """"
            mOUT &= "," & """" & "J2065" & """"
            mOUT &= "," & """" & "J2066" & """"
            mOUT &= "," & """" & "J2067" & """"
            mOUT &= "," & """" & "J2068" & """"
            mOUT &= "," & """" & "J2069" & """"
            mOUT &= "," & """" & "J2070" & """"
            mOUT &= "," & """" & "J2071" & """"
            mOUT &= "," & """" & "J2072" & """"
            mOUT &= "," & """" & "J2073" & """"
            mOUT &= "," & """" & "J2074" & """"
            mOUT &= "," & """" & "J2075" & """"
            mOUT &= "," & """" & "J2076" & """"
            mOUT &= "," & """" & "J2077" & """"
            mOUT &= "," & """" & "J2078" & """"
            mOUT &= "," & """" & "J2079" & """"
            mOUT &= "," & """" & "J2080" & """"
            mOUT &= "," & """" & "J2081" & """"
            mOUT &= "," & """" & "J2082" & """"
            mOUT &= "," & """" & "J2083" & """"
            mOUT &= "," & """" & "J2084" & """"
            mOUT &= "," & """" & "J2085" & """"
            mOUT &= "," & """" & "J2086" & """"
            mOUT &= "," & """" & "J2087" & """"
            mOUT &= "," & """" & "J2088" & """"
            mOUT &= "," & """" & "J2089" & """"
            mOUT &= "," & """" & "J2090" & """"
            mOUT &= "," & """" & "J2091" & """"
            mOUT &= "," & """" & "J2092" & """"
            mOUT &= "," & """" & "J2093" & """"
            mOUT &= "," & """" & "J2094" & """"
            mOUT &= "," & """" & "J2095" & """"
            mOUT &= "," & """" & "J2096" & """"
            mOUT &= "," & """" & "J2097" & """"
            mOUT &= "," & """" & "J2098" & """"
            mOUT &= "," & """" & "J2099" & """"
            ' These are eight names for the tb2 lookups, again without J2507, filling fields 193
            ' to 200.
            mOUT &= "," & """" & "J2501" & """"
            mOUT &= "," & """" & "J2502" & """"
            mOUT &= "," & """" & "J2503" & """"
            mOUT &= "," & """" & "J2504" & """"
            mOUT &= "," & """" & "J2505" & """"
            mOUT &= "," & """" & "J2506" & """"
            mOUT &= "," & """" & "J2508" & """"
            mOUT &= "," & """" & "J2509" & """"

            ' The J30 names skip every name that ends in 6 (J3016, J3026 and so on), leaving 81
            ' names that match the 81 tb3 columns at fields 201 to 281.
            mOUT &= "," & """" & "J3010" & """"
            mOUT &= "," & """" & "J3011" & """"
            mOUT &= "," & """" & "J3012" & """"
            mOUT &= "," & """" & "J3013" & """"
            mOUT &= "," & """" & "J3014" & """"
            mOUT &= "," & """" & "J3015" & """"
            ' J3017 follows J3015 directly. This is where the missing digit 6 shows in the header.
            mOUT &= "," & """" & "J3017" & """"
            mOUT &= "," & """" & "J3018" & """"
            mOUT &= "," & """" & "J3019" & """"
            mOUT &= "," & """" & "J3020" & """"
            mOUT &= "," & """" & "J3021" & """"
            mOUT &= "," & """" & "J3022" & """"
            mOUT &= "," & """" & "J3023" & """"
            mOUT &= "," & """" & "J3024" & """"
            mOUT &= "," & """" & "J3025" & """"
            mOUT &= "," & """" & "J3027" & """"
            mOUT &= "," & """" & "J3028" & """"
            mOUT &= "," & """" & "J3029" & """"
            mOUT &= "," & """" & "J3030" & """"
            mOUT &= "," & """" & "J3031" & """"
            mOUT &= "," & """" & "J3032" & """"
            mOUT &= "," & """" & "J3033" & """"
            mOUT &= "," & """" & "J3034" & """"
            mOUT &= "," & """" & "J3035" & """"
            mOUT &= "," & """" & "J3037" & """"
            mOUT &= "," & """" & "J3038" & """"
            mOUT &= "," & """" & "J3039" & """"
            mOUT &= "," & """" & "J3040" & """"
            mOUT &= "," & """" & "J3041" & """"
            mOUT &= "," & """" & "J3042" & """"
            mOUT &= "," & """" & "J3043" & """"
            mOUT &= "," & """" & "J3044" & """"
            mOUT &= "," & """" & "J3045" & """"
            mOUT &= "," & """" & "J3047" & """"
            mOUT &= "," & """" & "J3048" & """"
            mOUT &= "," & """" & "J3049" & """"
            mOUT &= "," & """" & "J3050" & """"
            mOUT &= "," & """" & "J3051" & """"
            mOUT &= "," & """" & "J3052" & """"
            mOUT &= "," & """" & "J3053" & """"
            mOUT &= "," & """" & "J3054" & """"
            mOUT &= "," & """" & "J3055" & """"
            mOUT &= "," & """" & "J3057" & """"
            mOUT &= "," & """" & "J3058" & """"
            mOUT &= "," & """" & "J3059" & """"
            mOUT &= "," & """" & "J3060" & """"
            mOUT &= "," & """" & "J3061" & """"
            mOUT &= "," & """" & "J3062" & """"
            mOUT &= "," & """" & "J3063" & """"
            mOUT &= "," & """" & "J3064" & """"
            mOUT &= "," & """" & "J3065" & """"
            mOUT &= "," & """" & "J3067" & """"
            mOUT &= "," & """" & "J3068" & """"
            mOUT &= "," & """" & "J3069" & """"
            mOUT &= "," & """" & "J3070" & """"
            mOUT &= "," & """" & "J3071" & """"
            mOUT &= "," & """" & "J3072" & """"
            mOUT &= "," & """" & "J3073" & """"
            mOUT &= "," & """" & "J3074" & """"
            mOUT &= "," & """" & "J3075" & """"
            mOUT &= "," & """" & "J3077" & """"
            mOUT &= "," & """" & "J3078" & """"
            mOUT &= "," & """" & "J3079" & """"
            mOUT &= "," & """" & "J3080" & """"
            mOUT &= "," & """" & "J3081" & """"
            mOUT &= "," & """" & "J3082" & """"
            mOUT &= "," & """" & "J3083" & """"
            mOUT &= "," & """" & "J3084" & """"
            mOUT &= "," & """" & "J3085" & """"
            mOUT &= "," & """" & "J3087" & """"
            mOUT &= "," & """" & "J3088" & """"
            mOUT &= "," & """" & "J3089" & """"
            mOUT &= "," & """" & "J3090" & """"
            mOUT &= "," & """" & "J3091" & """"
            mOUT &= "," & """" & "J3092" & """"
            mOUT &= "," & """" & "J3093" & """"
            mOUT &= "," & """" & "J3094" & """"
            mOUT &= "," & """" & "J3095" & """"
            mOUT &= "," & """" & "J3097" & """"
            mOUT &= "," & """" & "J3098" & """"
            mOUT &= "," & """" & "J3099" & """"
            ' There are only seven tb3 lookup names: J3501 to J3505, then J3508 and J3509. J3506
            ' and J3507 are absent. They fill fields 282 to 288.
            mOUT &= "," & """" & "J3501" & """"
            mOUT &= "," & """" & "J3502" & """"
            mOUT &= "," & """" & "J3503" & """"
            mOUT &= "," & """" & "J3504" & """"
            mOUT &= "," & """" & "J3505" & """"
            ' J3508 follows J3505 directly, matching the order of the Refer2 calls for tb3.
            mOUT &= "," & """" & "J3508" & """"
            mOUT &= "," & """" & "J3509" & """"

            ' The J40 names use the same nine-per-group pattern as the J30 names and head the 81
            ' tb4 fields at positions 289 to 369.
            mOUT &= "," & """" & "J4010" & """"
            mOUT &= "," & """" & "J4011" & """"
            mOUT &= "," & """" & "J4012" & """"
            mOUT &= "," & """" & "J4013" & """"
            mOUT &= "," & """" & "J4014" & """"
            mOUT &= "," & """" & "J4015" & """"
            mOUT &= "," & """" & "J4017" & """"
            mOUT &= "," & """" & "J4018" & """"
            mOUT &= "," & """" & "J4019" & """"
            mOUT &= "," & """" & "J4020" & """"
            mOUT &= "," & """" & "J4021" & """"
            mOUT &= "," & """" & "J4022" & """"
            mOUT &= "," & """" & "J4023" & """"
            mOUT &= "," & """" & "J4024" & """"
            mOUT &= "," & """" & "J4025" & """"
            mOUT &= "," & """" & "J4027" & """"
            mOUT &= "," & """" & "J4028" & """"
            mOUT &= "," & """" & "J4029" & """"
            mOUT &= "," & """" & "J4030" & """"
            mOUT &= "," & """" & "J4031" & """"
            mOUT &= "," & """" & "J4032" & """"
            mOUT &= "," & """" & "J4033" & """"
            mOUT &= "," & """" & "J4034" & """"
            mOUT &= "," & """" & "J4035" & """"
            mOUT &= "," & """" & "J4037" & """"
            mOUT &= "," & """" & "J4038" & """"
            mOUT &= "," & """" & "J4039" & """"
            mOUT &= "," & """" & "J4040" & """"
            mOUT &= "," & """" & "J4041" & """"
            mOUT &= "," & """" & "J4042" & """"
            mOUT &= "," & """" & "J4043" & """"
            mOUT &= "," & """" & "J4044" & """"
            mOUT &= "," & """" & "J4045" & """"
            mOUT &= "," & """" & "J4047" & """"
            mOUT &= "," & """" & "J4048" & """"
            mOUT &= "," & """" & "J4049" & """"
            mOUT &= "," & """" & "J4050" & """"
            mOUT &= "," & """" & "J4051" & """"
            mOUT &= "," & """" & "J4052" & """"
            mOUT &= "," & """" & "J4053" & """"
            mOUT &= "," & """" & "J4054" & """"
            mOUT &= "," & """" & "J4055" & """"
            mOUT &= "," & """" & "J4057" & """"
            mOUT &= "," & """" & "J4058" & """"
            mOUT &= "," & """" & "J4059" & """"
            mOUT &= "," & """" & "J4060" & """"
            mOUT &= "," & """" & "J4061" & """"
            mOUT &= "," & """" & "J4062" & """"
            mOUT &= "," & """" & "J4063" & """"
            mOUT &= "," & """" & "J4064" & """"
            mOUT &= "," & """" & "J4065" & """"
            mOUT &= "," & """" & "J4067" & """"
            mOUT &= "," & """" & "J4068" & """"
            mOUT &= "," & """" & "J4069" & """"
            mOUT &= "," & """" & "J4070" & """"
            mOUT &= "," & """" & "J4071" & """"
            mOUT &= "," & """" & "J4072" & """"
            mOUT &= "," & """" & "J4073" & """"
            mOUT &= "," & """" & "J4074" & """"
            mOUT &= "," & """" & "J4075" & """"
            mOUT &= "," & """" & "J4077" & """"
            mOUT &= "," & """" & "J4078" & """"
            mOUT &= "," & """" & "J4079" & """"
            mOUT &= "," & """" & "J4080" & """"
            mOUT &= "," & """" & "J4081" & """"
            mOUT &= "," & """" & "J4082" & """"
            mOUT &= "," & """" & "J4083" & """"
            mOUT &= "," & """" & "J4084" & """"
            mOUT &= "," & """" & "J4085" & """"
            mOUT &= "," & """" & "J4087" & """"
            mOUT &= "," & """" & "J4088" & """"
            mOUT &= "," & """" & "J4089" & """"
            mOUT &= "," & """" & "J4090" & """"
            mOUT &= "," & """" & "J4091" & """"
            mOUT &= "," & """" & "J4092" & """"
            mOUT &= "," & """" & "J4093" & """"
            mOUT &= "," & """" & "J4094" & """"
            mOUT &= "," & """" & "J4095" & """"
            mOUT &= "," & """" & "J4097" & """"
            mOUT &= "," & """" & "J4098" & """"
            mOUT &= "," & """" & "J4099" & """"
            ' These seven tb4 lookup names end the header at field 376. The total is 4 + 98 + 98 +
            ' 88 + 88 = 376, and every data line below must produce the same count.
            mOUT &= "," & """" & "J4501" & """"
            mOUT &= "," & """" & "J4502" & """"
            mOUT &= "," & """" & "J4503" & """"
            mOUT &= "," & """" & "J4504" & """"
            mOUT &= "," & """" & "J4505" & """"
            mOUT &= "," & """" & "J4508" & """"
            mOUT &= "," & """" & "J4509" & """"

            ' The header is written before the query runs. If the query fails or returns nothing,
            ' the file holds only this line until the Finally block deletes it, because WW_CNT is
            ' still zero.
            myFILE.WriteLine(mOUT)

            '対象データ抽出
            RS = DBJ.ExecuteSql2(mSQL, -1)
            ' An empty result skips the loop entirely. WW_CNT then stays zero, and the file is
            ' removed in the Finally block.
            If RS.HasRows() Then
                ' Each Read moves to the next joined row in NENDO, HCD order. When the rows run
                ' out, the loop ends and control falls through to the normal close.
                While RS.Read

                    ' The line is rebuilt from an empty string, and the first field carries no
                    ' leading comma, just as in the header.
                    mOUT = ""
                    ' NENDO is passed through GetWareki2 with the pattern ggJJ年度, and the result
                    ' is always quoted. Its text is not escaped, so the result is written between
                    ' the quotes exactly as returned.
                    mOUT &= """" & GetWareki2(RS("tb1_NENDO"), "ggJJ年度") & """"                        'A1
                    ' Val reads the leading number of HCD, and the "000" format pads it to at
                    ' least three digits. For example, "7" becomes "007" and "1234" stays "1234".
                    ' A fractional value is rounded by the format, so 12.6 becomes "013", and text
                    ' with no leading number gives "000". This field is not quoted.
                    mOUT &= "," & Val(RS("tb1_HCD")).ToString("000")                                     'A2
                    ' The name is looked up with a condition of the form TCD=value AND HCD=value,
                    ' with both values inserted as they are. The same lookup is made twice: once
                    ' to test for an empty result and once to produce the text. When the name is
                    ' not empty, any quotes in it are doubled and the whole name is quoted, so A"B
                    ' is written as "A""B". An empty result gives an empty, unquoted field.
                    mOUT &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD")), """", """""") & """", "")          'A3
                    ' The looked-up text is parsed as Decimal and truncated, not rounded, to eight
                    ' places. For example, 0.123456789 times 10^8 is 12345678.9; Fix gives
                    ' 12345678, and dividing back gives 0.12345678. A value of 2 prints as
                    ' 2.00000000. Fix truncates toward zero, so negative values lose digits the
                    ' same way. Text that is not a number, an empty string included, makes
                    ' Decimal.Parse throw and aborts the whole export.
                    mOUT &= "," & (Fix(Decimal.Parse(Refer2("JISY09F12", "J0151", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))) * 100000000) / 100000000).ToString("0.00000000")     'A4
                    ' Digit 0 of each group is the only column that gets CSV quoting. A database
                    ' null and an empty string both produce an empty field; any other text has its
                    ' quotes doubled and is wrapped in quotes. The same pattern repeats for every
                    ' digit 0 column of all four tables.
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb1_J101001")), "", If(RS("tb1_J101001") <> "", """" & Replace(RS("tb1_J101001"), """", """""") & """", ""))     'S1
                    ' Digits 1 to 5, 6, 8 and 9 are written unquoted and unformatted. Their text
                    ' is whatever the reader's value becomes under VB string concatenation, so the
                    ' format of these fields follows the database column types.
                    mOUT = mOUT & "," & RS("tb1_J101101")     'S2
                    mOUT = mOUT & "," & RS("tb1_J101201")     'S3
                    mOUT = mOUT & "," & RS("tb1_J101301")     'S4
                    mOUT = mOUT & "," & RS("tb1_J101401")     'S5
                    mOUT = mOUT & "," & RS("tb1_J101501")     'S6
                    ' The digit 6 column has no letter tag in the trailing comments, but it is
                    ' still written and lines up with the J1016-style header names. It exists only
                    ' in tb1 and tb2.
                    mOUT = mOUT & "," & RS("tb1_J101601")
                    ' Digit 7 is parsed as Decimal and truncated to four places. For example,
                    ' 12.345678 times 10000 is 123456.78; Fix gives 123456, and the result prints
                    ' as 12.3456. A value of 3 prints as 3.0000, and -1.23456 becomes -1.2345. A
                    ' value that does not parse throws and ends the export.
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb1_J101701")) * 10000) / 10000).ToString("0.0000")     'S7
                    mOUT = mOUT & "," & RS("tb1_J101801")     'S8
                    ' The digit 9 column closes group 01, so every tb1 group contributes exactly
                    ' ten fields, matching the ten header names per group.
                    mOUT = mOUT & "," & RS("tb1_J101901")     'S9
                    ' Group 02 starts with its own quoted text column. This group supplies the
                    ' fields headed J1020 to J1029.
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb1_J101002")), "", If(RS("tb1_J101002") <> "", """" & Replace(RS("tb1_J101002"), """", """""") & """", ""))     'T1
                    mOUT = mOUT & "," & RS("tb1_J101102")     'T2
                    mOUT = mOUT & "," & RS("tb1_J101202")     'T3
                    mOUT = mOUT & "," & RS("tb1_J101302")     'T4
                    mOUT = mOUT & "," & RS("tb1_J101402")     'T5
                    mOUT = mOUT & "," & RS("tb1_J101502")     'T6
                    mOUT = mOUT & "," & RS("tb1_J101602")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb1_J101702")) * 10000) / 10000).ToString("0.0000")     'T7
                    mOUT = mOUT & "," & RS("tb1_J101802")     'T8
                    mOUT = mOUT & "," & RS("tb1_J101902")     'T9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb1_J101003")), "", If(RS("tb1_J101003") <> "", """" & Replace(RS("tb1_J101003"), """", """""") & """", ""))     'U1
                    mOUT = mOUT & "," & RS("tb1_J101103")     'U2
                    mOUT = mOUT & "," & RS("tb1_J101203")     'U3
                    mOUT = mOUT & "," & RS("tb1_J101303")     'U4
                    mOUT = mOUT & "," & RS("tb1_J101403")     'U5
                    mOUT = mOUT & "," & RS("tb1_J101503")     'U6
                    mOUT = mOUT & "," & RS("tb1_J101603")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb1_J101703")) * 10000) / 10000).ToString("0.0000")     'U7
                    mOUT = mOUT & "," & RS("tb1_J101803")     'U8
                    mOUT = mOUT & "," & RS("tb1_J101903")     'U9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb1_J101004")), "", If(RS("tb1_J101004") <> "", """" & Replace(RS("tb1_J101004"), """", """""") & """", ""))     'V1
                    mOUT = mOUT & "," & RS("tb1_J101104")     'V2
                    mOUT = mOUT & "," & RS("tb1_J101204")     'V3
                    mOUT = mOUT & "," & RS("tb1_J101304")     'V4
                    mOUT = mOUT & "," & RS("tb1_J101404")     'V5
                    mOUT = mOUT & "," & RS("tb1_J101504")     'V6
                    mOUT = mOUT & "," & RS("tb1_J101604")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb1_J101704")) * 10000) / 10000).ToString("0.0000")     'V7
                    mOUT = mOUT & "," & RS("tb1_J101804")     'V8
                    mOUT = mOUT & "," & RS("tb1_J101904")     'V9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb1_J101005")), "", If(RS("tb1_J101005") <> "", """" & Replace(RS("tb1_J101005"), """", """""") & """", ""))     'W1
                    mOUT = mOUT & "," & RS("tb1_J101105")     'W2
                    mOUT = mOUT & "," & RS("tb1_J101205")     'W3
                    mOUT = mOUT & "," & RS("tb1_J101305")     'W4
                    mOUT = mOUT & "," & RS("tb1_J101405")     'W5
                    mOUT = mOUT & "," & RS("tb1_J101505")     'W6
                    mOUT = mOUT & "," & RS("tb1_J101605")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb1_J101705")) * 10000) / 10000).ToString("0.0000")     'W7
                    mOUT = mOUT & "," & RS("tb1_J101805")     'W8
                    mOUT = mOUT & "," & RS("tb1_J101905")     'W9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb1_J101006")), "", If(RS("tb1_J101006") <> "", """" & Replace(RS("tb1_J101006"), """", """""") & """", ""))     'X1
                    mOUT = mOUT & "," & RS("tb1_J101106")     'X2
                    mOUT = mOUT & "," & RS("tb1_J101206")     'X3
                    mOUT = mOUT & "," & RS("tb1_J101306")     'X4
                    mOUT = mOUT & "," & RS("tb1_J101406")     'X5
                    mOUT = mOUT & "," & RS("tb1_J101506")     'X6
                    mOUT = mOUT & "," & RS("tb1_J101606")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb1_J101706")) * 10000) / 10000).ToString("0.0000")     'X7
                    mOUT = mOUT & "," & RS("tb1_J101806")     'X8
                    mOUT = mOUT & "," & RS("tb1_J101906")     'X9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb1_J101007")), "", If(RS("tb1_J101007") <> "", """" & Replace(RS("tb1_J101007"), """", """""") & """", ""))     'Y1
                    mOUT = mOUT & "," & RS("tb1_J101107")     'Y2
                    mOUT = mOUT & "," & RS("tb1_J101207")     'Y3
                    mOUT = mOUT & "," & RS("tb1_J101307")     'Y4
                    mOUT = mOUT & "," & RS("tb1_J101407")     'Y5
                    mOUT = mOUT & "," & RS("tb1_J101507")     'Y6
                    mOUT = mOUT & "," & RS("tb1_J101607")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb1_J101707")) * 10000) / 10000).ToString("0.0000")     'Y7
                    mOUT = mOUT & "," & RS("tb1_J101807")     'Y8
                    mOUT = mOUT & "," & RS("tb1_J101907")     'Y9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb1_J101008")), "", If(RS("tb1_J101008") <> "", """" & Replace(RS("tb1_J101008"), """", """""") & """", ""))     'Z1
                    mOUT = mOUT & "," & RS("tb1_J101108")     'Z2
                    mOUT = mOUT & "," & RS("tb1_J101208")     'Z3
                    mOUT = mOUT & "," & RS("tb1_J101308")     'Z4
                    mOUT = mOUT & "," & RS("tb1_J101408")     'Z5
                    mOUT = mOUT & "," & RS("tb1_J101508")     'Z6
                    mOUT = mOUT & "," & RS("tb1_J101608")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb1_J101708")) * 10000) / 10000).ToString("0.0000")     'Z7
                    mOUT = mOUT & "," & RS("tb1_J101808")     'Z8
                    mOUT = mOUT & "," & RS("tb1_J101908")     'Z9
                    ' Group 09 is the last tb1 group. After its digit 9 column, the line holds 94
                    ' fields: the four leading fields plus 90 from tb1.
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb1_J101009")), "", If(RS("tb1_J101009") <> "", """" & Replace(RS("tb1_J101009"), """", """""") & """", ""))     'AA1
                    mOUT = mOUT & "," & RS("tb1_J101109")     'AA2
                    mOUT = mOUT & "," & RS("tb1_J101209")     'AA3
                    mOUT = mOUT & "," & RS("tb1_J101309")     'AA4
                    mOUT = mOUT & "," & RS("tb1_J101409")     'AA5
                    mOUT = mOUT & "," & RS("tb1_J101509")     'AA6
                    mOUT = mOUT & "," & RS("tb1_J101609")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb1_J101709")) * 10000) / 10000).ToString("0.0000")     'AA7
                    mOUT = mOUT & "," & RS("tb1_J101809")     'AA8
                    mOUT = mOUT & "," & RS("tb1_J101909")     'AA9

                    ' Each of these eight values is a separate lookup against JISY09F12. The
                    ' condition puts NENDO in single quotes and inserts TCD and HCD unquoted, all
                    ' taken from the tb1 aliases. The results are written as returned, with no
                    ' quoting or numeric formatting. Together with the name and J0151 lookups,
                    ' each output line triggers 33 lookups beyond the main query.
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J1501", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AB
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J1502", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AC
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J1503", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AD
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J1504", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AE
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J1505", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AF
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J1506", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AG
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J1508", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AH
                    ' J1509 is the last tb1 lookup and fills field 102. The next field starts the
                    ' tb2 block.
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J1509", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AI


                    ' The tb2 block repeats the tb1 layout field for field, reading the tb2_
                    ' aliases. Because the inner joins matched all three keys, these values belong
                    ' to the same NENDO, TCD and HCD as the tb1 fields before them.
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb2_J201001")), "", If(RS("tb2_J201001") <> "", """" & Replace(RS("tb2_J201001"), """", """""") & """", ""))     'S1
                    mOUT = mOUT & "," & RS("tb2_J201101")     'S2
                    mOUT = mOUT & "," & RS("tb2_J201201")     'S3
                    mOUT = mOUT & "," & RS("tb2_J201301")     'S4
                    mOUT = mOUT & "," & RS("tb2_J201401")     'S5
                    mOUT = mOUT & "," & RS("tb2_J201501")     'S6
                    ' As in tb1, the digit 6 column of tb2 is written raw and fills the
                    ' J2016-style header slots.
                    mOUT = mOUT & "," & RS("tb2_J201601")
                    ' The tb2 digit 7 columns use the same four-place truncation, so a value such
                    ' as 0.99999 is written as 0.9999, not 1.0000.
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb2_J201701")) * 10000) / 10000).ToString("0.0000")     'S7
                    mOUT = mOUT & "," & RS("tb2_J201801")     'S8
                    mOUT = mOUT & "," & RS("tb2_J201901")     'S9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb2_J201002")), "", If(RS("tb2_J201002") <> "", """" & Replace(RS("tb2_J201002"), """", """""") & """", ""))     'T1
                    mOUT = mOUT & "," & RS("tb2_J201102")     'T2
                    mOUT = mOUT & "," & RS("tb2_J201202")     'T3
                    mOUT = mOUT & "," & RS("tb2_J201302")     'T4
                    mOUT = mOUT & "," & RS("tb2_J201402")     'T5
                    mOUT = mOUT & "," & RS("tb2_J201502")     'T6
                    mOUT = mOUT & "," & RS("tb2_J201602")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb2_J201702")) * 10000) / 10000).ToString("0.0000")     'T7
                    mOUT = mOUT & "," & RS("tb2_J201802")     'T8
                    mOUT = mOUT & "," & RS("tb2_J201902")     'T9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb2_J201003")), "", If(RS("tb2_J201003") <> "", """" & Replace(RS("tb2_J201003"), """", """""") & """", ""))     'U1
                    mOUT = mOUT & "," & RS("tb2_J201103")     'U2
                    mOUT = mOUT & "," & RS("tb2_J201203")     'U3
                    mOUT = mOUT & "," & RS("tb2_J201303")     'U4
                    mOUT = mOUT & "," & RS("tb2_J201403")     'U5
                    mOUT = mOUT & "," & RS("tb2_J201503")     'U6
                    mOUT = mOUT & "," & RS("tb2_J201603")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb2_J201703")) * 10000) / 10000).ToString("0.0000")     'U7
                    mOUT = mOUT & "," & RS("tb2_J201803")     'U8
                    mOUT = mOUT & "," & RS("tb2_J201903")     'U9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb2_J201004")), "", If(RS("tb2_J201004") <> "", """" & Replace(RS("tb2_J201004"), """", """""") & """", ""))     'V1
                    mOUT = mOUT & "," & RS("tb2_J201104")     'V2
                    mOUT = mOUT & "," & RS("tb2_J201204")     'V3
                    mOUT = mOUT & "," & RS("tb2_J201304")     'V4
                    mOUT = mOUT & "," & RS("tb2_J201404")     'V5
                    mOUT = mOUT & "," & RS("tb2_J201504")     'V6
                    mOUT = mOUT & "," & RS("tb2_J201604")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb2_J201704")) * 10000) / 10000).ToString("0.0000")     'V7
                    mOUT = mOUT & "," & RS("tb2_J201804")     'V8
                    mOUT = mOUT & "," & RS("tb2_J201904")     'V9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb2_J201005")), "", If(RS("tb2_J201005") <> "", """" & Replace(RS("tb2_J201005"), """", """""") & """", ""))     'W1
                    mOUT = mOUT & "," & RS("tb2_J201105")     'W2
                    mOUT = mOUT & "," & RS("tb2_J201205")     'W3
                    mOUT = mOUT & "," & RS("tb2_J201305")     'W4
                    mOUT = mOUT & "," & RS("tb2_J201405")     'W5
                    mOUT = mOUT & "," & RS("tb2_J201505")     'W6
                    mOUT = mOUT & "," & RS("tb2_J201605")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb2_J201705")) * 10000) / 10000).ToString("0.0000")     'W7
                    mOUT = mOUT & "," & RS("tb2_J201805")     'W8
                    mOUT = mOUT & "," & RS("tb2_J201905")     'W9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb2_J201006")), "", If(RS("tb2_J201006") <> "", """" & Replace(RS("tb2_J201006"), """", """""") & """", ""))     'X1
                    mOUT = mOUT & "," & RS("tb2_J201106")     'X2
                    mOUT = mOUT & "," & RS("tb2_J201206")     'X3
                    mOUT = mOUT & "," & RS("tb2_J201306")     'X4
                    mOUT = mOUT & "," & RS("tb2_J201406")     'X5
                    mOUT = mOUT & "," & RS("tb2_J201506")     'X6
                    mOUT = mOUT & "," & RS("tb2_J201606")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb2_J201706")) * 10000) / 10000).ToString("0.0000")     'X7
                    mOUT = mOUT & "," & RS("tb2_J201806")     'X8
                    mOUT = mOUT & "," & RS("tb2_J201906")     'X9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb2_J201007")), "", If(RS("tb2_J201007") <> "", """" & Replace(RS("tb2_J201007"), """", """""") & """", ""))     'Y1
                    mOUT = mOUT & "," & RS("tb2_J201107")     'Y2
                    mOUT = mOUT & "," & RS("tb2_J201207")     'Y3
                    mOUT = mOUT & "," & RS("tb2_J201307")     'Y4
                    mOUT = mOUT & "," & RS("tb2_J201407")     'Y5
                    mOUT = mOUT & "," & RS("tb2_J201507")     'Y6
                    mOUT = mOUT & "," & RS("tb2_J201607")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb2_J201707")) * 10000) / 10000).ToString("0.0000")     'Y7
                    mOUT = mOUT & "," & RS("tb2_J201807")     'Y8
                    mOUT = mOUT & "," & RS("tb2_J201907")     'Y9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb2_J201008")), "", If(RS("tb2_J201008") <> "", """" & Replace(RS("tb2_J201008"), """", """""") & """", ""))     'Z1
                    mOUT = mOUT & "," & RS("tb2_J201108")     'Z2
                    mOUT = mOUT & "," & RS("tb2_J201208")     'Z3
                    mOUT = mOUT & "," & RS("tb2_J201308")     'Z4
                    mOUT = mOUT & "," & RS("tb2_J201408")     'Z5
                    mOUT = mOUT & "," & RS("tb2_J201508")     'Z6
                    mOUT = mOUT & "," & RS("tb2_J201608")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb2_J201708")) * 10000) / 10000).ToString("0.0000")     'Z7
                    mOUT = mOUT & "," & RS("tb2_J201808")     'Z8
                    mOUT = mOUT & "," & RS("tb2_J201908")     'Z9
                    ' Group 09 of tb2 ends the 90 tb2 fields at position 192.
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb2_J201009")), "", If(RS("tb2_J201009") <> "", """" & Replace(RS("tb2_J201009"), """", """""") & """", ""))     'AA1
                    mOUT = mOUT & "," & RS("tb2_J201109")     'AA2
                    mOUT = mOUT & "," & RS("tb2_J201209")     'AA3
                    mOUT = mOUT & "," & RS("tb2_J201309")     'AA4
                    mOUT = mOUT & "," & RS("tb2_J201409")     'AA5
                    mOUT = mOUT & "," & RS("tb2_J201509")     'AA6
                    mOUT = mOUT & "," & RS("tb2_J201609")
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb2_J201709")) * 10000) / 10000).ToString("0.0000")     'AA7
                    mOUT = mOUT & "," & RS("tb2_J201809")     'AA8
                    mOUT = mOUT & "," & RS("tb2_J201909")     'AA9

                    ' These are the tb2 lookups, J2501 to J2509 without J2507. They still build
                    ' their condition from the tb1 aliases, which hold the same key values as tb2
                    ' through the join.
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J2501", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AB
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J2502", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AC
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J2503", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AD
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J2504", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AE
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J2505", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AF
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J2506", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AG
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J2508", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AH
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J2509", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AI


                    ' tb3 has no digit 6 column, so each of its groups writes nine fields. The
                    ' digit 7 value comes right after digit 5, giving 81 fields at positions 201
                    ' to 281.
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb3_J301001")), "", If(RS("tb3_J301001") <> "", """" & Replace(RS("tb3_J301001"), """", """""") & """", ""))     'S1
                    mOUT = mOUT & "," & RS("tb3_J301101")     'S2
                    mOUT = mOUT & "," & RS("tb3_J301201")     'S3
                    mOUT = mOUT & "," & RS("tb3_J301301")     'S4
                    mOUT = mOUT & "," & RS("tb3_J301401")     'S5
                    mOUT = mOUT & "," & RS("tb3_J301501")     'S6
                    ' Here the truncated digit 7 value is the seventh field of the group, not the
                    ' eighth, because digit 6 is absent.
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb3_J301701")) * 10000) / 10000).ToString("0.0000")     'S7
                    mOUT = mOUT & "," & RS("tb3_J301801")     'S8
                    mOUT = mOUT & "," & RS("tb3_J301901")     'S9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb3_J301002")), "", If(RS("tb3_J301002") <> "", """" & Replace(RS("tb3_J301002"), """", """""") & """", ""))     'T1
                    mOUT = mOUT & "," & RS("tb3_J301102")     'T2
                    mOUT = mOUT & "," & RS("tb3_J301202")     'T3
                    mOUT = mOUT & "," & RS("tb3_J301302")     'T4
                    mOUT = mOUT & "," & RS("tb3_J301402")     'T5
                    mOUT = mOUT & "," & RS("tb3_J301502")     'T6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb3_J301702")) * 10000) / 10000).ToString("0.0000")     'T7
                    mOUT = mOUT & "," & RS("tb3_J301802")     'T8
                    mOUT = mOUT & "," & RS("tb3_J301902")     'T9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb3_J301003")), "", If(RS("tb3_J301003") <> "", """" & Replace(RS("tb3_J301003"), """", """""") & """", ""))     'U1
                    mOUT = mOUT & "," & RS("tb3_J301103")     'U2
                    mOUT = mOUT & "," & RS("tb3_J301203")     'U3
                    mOUT = mOUT & "," & RS("tb3_J301303")     'U4
                    mOUT = mOUT & "," & RS("tb3_J301403")     'U5
                    mOUT = mOUT & "," & RS("tb3_J301503")     'U6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb3_J301703")) * 10000) / 10000).ToString("0.0000")     'U7
                    mOUT = mOUT & "," & RS("tb3_J301803")     'U8
                    mOUT = mOUT & "," & RS("tb3_J301903")     'U9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb3_J301004")), "", If(RS("tb3_J301004") <> "", """" & Replace(RS("tb3_J301004"), """", """""") & """", ""))     'V1
                    mOUT = mOUT & "," & RS("tb3_J301104")     'V2
                    mOUT = mOUT & "," & RS("tb3_J301204")     'V3
                    mOUT = mOUT & "," & RS("tb3_J301304")     'V4
                    mOUT = mOUT & "," & RS("tb3_J301404")     'V5
                    mOUT = mOUT & "," & RS("tb3_J301504")     'V6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb3_J301704")) * 10000) / 10000).ToString("0.0000")     'V7
                    mOUT = mOUT & "," & RS("tb3_J301804")     'V8
                    mOUT = mOUT & "," & RS("tb3_J301904")     'V9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb3_J301005")), "", If(RS("tb3_J301005") <> "", """" & Replace(RS("tb3_J301005"), """", """""") & """", ""))     'W1
                    mOUT = mOUT & "," & RS("tb3_J301105")     'W2
                    mOUT = mOUT & "," & RS("tb3_J301205")     'W3
                    mOUT = mOUT & "," & RS("tb3_J301305")     'W4
                    mOUT = mOUT & "," & RS("tb3_J301405")     'W5
                    mOUT = mOUT & "," & RS("tb3_J301505")     'W6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb3_J301705")) * 10000) / 10000).ToString("0.0000")     'W7
                    mOUT = mOUT & "," & RS("tb3_J301805")     'W8
                    mOUT = mOUT & "," & RS("tb3_J301905")     'W9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb3_J301006")), "", If(RS("tb3_J301006") <> "", """" & Replace(RS("tb3_J301006"), """", """""") & """", ""))     'X1
                    mOUT = mOUT & "," & RS("tb3_J301106")     'X2
                    mOUT = mOUT & "," & RS("tb3_J301206")     'X3
                    mOUT = mOUT & "," & RS("tb3_J301306")     'X4
                    mOUT = mOUT & "," & RS("tb3_J301406")     'X5
                    mOUT = mOUT & "," & RS("tb3_J301506")     'X6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb3_J301706")) * 10000) / 10000).ToString("0.0000")     'X7
                    mOUT = mOUT & "," & RS("tb3_J301806")     'X8
                    mOUT = mOUT & "," & RS("tb3_J301906")     'X9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb3_J301007")), "", If(RS("tb3_J301007") <> "", """" & Replace(RS("tb3_J301007"), """", """""") & """", ""))     'Y1
                    mOUT = mOUT & "," & RS("tb3_J301107")     'Y2
                    mOUT = mOUT & "," & RS("tb3_J301207")     'Y3
                    mOUT = mOUT & "," & RS("tb3_J301307")     'Y4
                    mOUT = mOUT & "," & RS("tb3_J301407")     'Y5
                    mOUT = mOUT & "," & RS("tb3_J301507")     'Y6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb3_J301707")) * 10000) / 10000).ToString("0.0000")     'Y7
                    mOUT = mOUT & "," & RS("tb3_J301807")     'Y8
                    mOUT = mOUT & "," & RS("tb3_J301907")     'Y9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb3_J301008")), "", If(RS("tb3_J301008") <> "", """" & Replace(RS("tb3_J301008"), """", """""") & """", ""))     'Z1
                    mOUT = mOUT & "," & RS("tb3_J301108")     'Z2
                    mOUT = mOUT & "," & RS("tb3_J301208")     'Z3
                    mOUT = mOUT & "," & RS("tb3_J301308")     'Z4
                    mOUT = mOUT & "," & RS("tb3_J301408")     'Z5
                    mOUT = mOUT & "," & RS("tb3_J301508")     'Z6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb3_J301708")) * 10000) / 10000).ToString("0.0000")     'Z7
                    mOUT = mOUT & "," & RS("tb3_J301808")     'Z8
                    mOUT = mOUT & "," & RS("tb3_J301908")     'Z9
                    ' Group 09 of tb3 closes the 81 tb3 fields. The lookups that follow begin at
                    ' field 282.
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb3_J301009")), "", If(RS("tb3_J301009") <> "", """" & Replace(RS("tb3_J301009"), """", """""") & """", ""))     'AA1
                    mOUT = mOUT & "," & RS("tb3_J301109")     'AA2
                    mOUT = mOUT & "," & RS("tb3_J301209")     'AA3
                    mOUT = mOUT & "," & RS("tb3_J301309")     'AA4
                    mOUT = mOUT & "," & RS("tb3_J301409")     'AA5
                    mOUT = mOUT & "," & RS("tb3_J301509")     'AA6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb3_J301709")) * 10000) / 10000).ToString("0.0000")     'AA7
                    mOUT = mOUT & "," & RS("tb3_J301809")     'AA8
                    mOUT = mOUT & "," & RS("tb3_J301909")     'AA9

                    ' There are seven lookups here, matching the seven J35 header names. J3506 is
                    ' not fetched, unlike in the tb1 and tb2 blocks.
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J3501", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AB
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J3502", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AC
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J3503", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AD
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J3504", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AE
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J3505", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AF
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J3508", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AG
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J3509", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AH


                    ' tb4 repeats the tb3 shape exactly: nine fields per group and no digit 6,
                    ' filling positions 289 to 369.
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb4_J401001")), "", If(RS("tb4_J401001") <> "", """" & Replace(RS("tb4_J401001"), """", """""") & """", ""))     'S1
                    mOUT = mOUT & "," & RS("tb4_J401101")     'S2
                    mOUT = mOUT & "," & RS("tb4_J401201")     'S3
                    mOUT = mOUT & "," & RS("tb4_J401301")     'S4
                    mOUT = mOUT & "," & RS("tb4_J401401")     'S5
                    mOUT = mOUT & "," & RS("tb4_J401501")     'S6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb4_J401701")) * 10000) / 10000).ToString("0.0000")     'S7
                    mOUT = mOUT & "," & RS("tb4_J401801")     'S8
                    mOUT = mOUT & "," & RS("tb4_J401901")     'S9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb4_J401002")), "", If(RS("tb4_J401002") <> "", """" & Replace(RS("tb4_J401002"), """", """""") & """", ""))     'T1
                    mOUT = mOUT & "," & RS("tb4_J401102")     'T2
                    mOUT = mOUT & "," & RS("tb4_J401202")     'T3
                    mOUT = mOUT & "," & RS("tb4_J401302")     'T4
                    mOUT = mOUT & "," & RS("tb4_J401402")     'T5
                    mOUT = mOUT & "," & RS("tb4_J401502")     'T6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb4_J401702")) * 10000) / 10000).ToString("0.0000")     'T7
                    mOUT = mOUT & "," & RS("tb4_J401802")     'T8
                    mOUT = mOUT & "," & RS("tb4_J401902")     'T9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb4_J401003")), "", If(RS("tb4_J401003") <> "", """" & Replace(RS("tb4_J401003"), """", """""") & """", ""))     'U1
                    mOUT = mOUT & "," & RS("tb4_J401103")     'U2
                    mOUT = mOUT & "," & RS("tb4_J401203")     'U3
                    mOUT = mOUT & "," & RS("tb4_J401303")     'U4
                    mOUT = mOUT & "," & RS("tb4_J401403")     'U5
                    mOUT = mOUT & "," & RS("tb4_J401503")     'U6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb4_J401703")) * 10000) / 10000).ToString("0.0000")     'U7
                    mOUT = mOUT & "," & RS("tb4_J401803")     'U8
                    mOUT = mOUT & "," & RS("tb4_J401903")     'U9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb4_J401004")), "", If(RS("tb4_J401004") <> "", """" & Replace(RS("tb4_J401004"), """", """""") & """", ""))     'V1
                    mOUT = mOUT & "," & RS("tb4_J401104")     'V2
                    mOUT = mOUT & "," & RS("tb4_J401204")     'V3
                    mOUT = mOUT & "," & RS("tb4_J401304")     'V4
                    mOUT = mOUT & "," & RS("tb4_J401404")     'V5
                    mOUT = mOUT & "," & RS("tb4_J401504")     'V6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb4_J401704")) * 10000) / 10000).ToString("0.0000")     'V7
                    mOUT = mOUT & "," & RS("tb4_J401804")     'V8
                    mOUT = mOUT & "," & RS("tb4_J401904")     'V9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb4_J401005")), "", If(RS("tb4_J401005") <> "", """" & Replace(RS("tb4_J401005"), """", """""") & """", ""))     'W1
                    mOUT = mOUT & "," & RS("tb4_J401105")     'W2
                    mOUT = mOUT & "," & RS("tb4_J401205")     'W3
                    mOUT = mOUT & "," & RS("tb4_J401305")     'W4
                    mOUT = mOUT & "," & RS("tb4_J401405")     'W5
                    mOUT = mOUT & "," & RS("tb4_J401505")     'W6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb4_J401705")) * 10000) / 10000).ToString("0.0000")     'W7
                    mOUT = mOUT & "," & RS("tb4_J401805")     'W8
                    mOUT = mOUT & "," & RS("tb4_J401905")     'W9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb4_J401006")), "", If(RS("tb4_J401006") <> "", """" & Replace(RS("tb4_J401006"), """", """""") & """", ""))     'X1
                    mOUT = mOUT & "," & RS("tb4_J401106")     'X2
                    mOUT = mOUT & "," & RS("tb4_J401206")     'X3
                    mOUT = mOUT & "," & RS("tb4_J401306")     'X4
                    mOUT = mOUT & "," & RS("tb4_J401406")     'X5
                    mOUT = mOUT & "," & RS("tb4_J401506")     'X6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb4_J401706")) * 10000) / 10000).ToString("0.0000")     'X7
                    mOUT = mOUT & "," & RS("tb4_J401806")     'X8
                    mOUT = mOUT & "," & RS("tb4_J401906")     'X9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb4_J401007")), "", If(RS("tb4_J401007") <> "", """" & Replace(RS("tb4_J401007"), """", """""") & """", ""))     'Y1
                    mOUT = mOUT & "," & RS("tb4_J401107")     'Y2
                    mOUT = mOUT & "," & RS("tb4_J401207")     'Y3
                    mOUT = mOUT & "," & RS("tb4_J401307")     'Y4
                    mOUT = mOUT & "," & RS("tb4_J401407")     'Y5
                    mOUT = mOUT & "," & RS("tb4_J401507")     'Y6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb4_J401707")) * 10000) / 10000).ToString("0.0000")     'Y7
                    mOUT = mOUT & "," & RS("tb4_J401807")     'Y8
                    mOUT = mOUT & "," & RS("tb4_J401907")     'Y9
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb4_J401008")), "", If(RS("tb4_J401008") <> "", """" & Replace(RS("tb4_J401008"), """", """""") & """", ""))     'Z1
                    mOUT = mOUT & "," & RS("tb4_J401108")     'Z2
                    mOUT = mOUT & "," & RS("tb4_J401208")     'Z3
                    mOUT = mOUT & "," & RS("tb4_J401308")     'Z4
                    mOUT = mOUT & "," & RS("tb4_J401408")     'Z5
                    mOUT = mOUT & "," & RS("tb4_J401508")     'Z6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb4_J401708")) * 10000) / 10000).ToString("0.0000")     'Z7
                    mOUT = mOUT & "," & RS("tb4_J401808")     'Z8
                    mOUT = mOUT & "," & RS("tb4_J401908")     'Z9
                    ' Group 09 of tb4 ends the table columns of the line. Only the seven tb4
                    ' lookups follow.
                    mOUT = mOUT & "," & If(IsDBNull(RS("tb4_J401009")), "", If(RS("tb4_J401009") <> "", """" & Replace(RS("tb4_J401009"), """", """""") & """", ""))     'AA1
                    mOUT = mOUT & "," & RS("tb4_J401109")     'AA2
                    mOUT = mOUT & "," & RS("tb4_J401209")     'AA3
                    mOUT = mOUT & "," & RS("tb4_J401309")     'AA4
                    mOUT = mOUT & "," & RS("tb4_J401409")     'AA5
                    mOUT = mOUT & "," & RS("tb4_J401509")     'AA6
                    mOUT = mOUT & "," & (Fix(Decimal.Parse(RS("tb4_J401709")) * 10000) / 10000).ToString("0.0000")     'AA7
                    mOUT = mOUT & "," & RS("tb4_J401809")     'AA8
                    mOUT = mOUT & "," & RS("tb4_J401909")     'AA9

                    ' The last seven lookups fill fields 370 to 376, which brings each data line
                    ' to the same 376 fields as the header.
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J4501", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AB
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J4502", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AC
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J4503", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AD
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J4504", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AE
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J4505", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AF
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J4508", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AG
                    ' J4509 is the final field. No trailing comma is added, so the line ends right
                    ' after this value.
                    mOUT = mOUT & "," & Refer2("JISY09F12", "J4509", "NENDO='" & RS("tb1_NENDO") & "' AND " & "TCD" & "=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD"))     'AH


                    ' The assembled line is passed through CNM_CUT before it is written. WriteLine
                    ' then adds the writer's newline, which by default is Environment.NewLine.
                    myFILE.WriteLine(CNM_CUT(mOUT))

                    ' The count rises only after the line has been written. If an exception occurs
                    ' part way through a row, that row is not counted, and the count covers only
                    ' complete lines.
                    WW_CNT = WW_CNT + 1
                End While
            End If

            ' On the normal path the writer is closed here, which flushes any buffered text to
            ' disk before the Finally block checks the count.
            myFILE.Close()
            ' Clearing the flag stops the Finally block from closing the writer a second time.
            swMYFILE = False

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name is put in
            ' front of its message. The Finally block still runs before the new exception reaches
            ' the caller.
            Throw New Exception("JY0801F1CV " & ex.Message, ex)
        Finally
            ' On an exception path the writer is still open. It must be closed before the delete
            ' below, because the delete acts on the file the writer is holding.
            If swMYFILE = True Then
                myFILE.Close()
            End If
            ' A zero count covers both an empty result and a failure before the first line was
            ' finished; in both cases the header-only file is removed. The And operator does not
            ' short-circuit, so File.Exists is called even when rows were written, which does not
            ' change the outcome.
            If WW_CNT = 0 And File.Exists(pPATH) Then
                ' Deleting the file means that a run with no data lines leaves no file at pPATH,
                ' even though the header had already been written and flushed.
                File.Delete(pPATH)
            Else
                ' JISCNT is not declared in this method and keeps a running total across calls.
                ' When an exception occurs after some lines were written, the partial file stays
                ' in place, its count is still added here, and the exception then propagates.
                JISCNT = JISCNT + WW_CNT
            End If
            ' The reader is disposed last, after the file has been handled. It is still Nothing
            ' when the failure came before the query returned.
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        ' This line is reached only when the Try finished without an exception. The function then
        ' returns True, whether or not any rows were exported.
        JY0801F1CV = True

    End Function

End Class
