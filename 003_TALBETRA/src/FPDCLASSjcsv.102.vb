' Exports four joined per-year input tables to a Shift_JIS CSV file, writing one output line for
' each joined row. JY08022F1CV builds a four-way join query and writes a quoted header line. It
' then runs the query through DBJ.ExecuteSql2 and builds a 300-field line for each row from the
' joined columns, plus per-row lookups through Refer into 保険者マスタ and through Refer2 into
' JISY09F22A. The header and the per-row appends are two parallel lists kept by hand, so they must
' match field for field. After the writer closes, a file with no data line is deleted; otherwise
' the number of data lines is added to JISCNT.
Option Explicit On

Imports System.IO
Imports System.Data.Odbc
Imports TALBETRA.MCM

Partial Public Class FPDCLASSjcsv

    '''-------------------------------------------
    '''<summary>
    '''　保健事業（総括表）CSV出力（集計）
    '''</summary>
    '''<param name="pPATH">出力ファイルパス</param>
    '''<param name="pﾈﾝﾄﾞ">年度</param>
    '''<param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    '''<param name="pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ"></param>
    '''<returns></returns>
    '''<remarks></remarks>
    Public Function JY08022F1CV(pPATH As String, pﾈﾝﾄﾞ As String,
                         pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                         pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String
                 ) As Boolean

        ' Writes one CSV line per joined row, with 300 comma-separated fields, under a quoted
        ' header line. It returns True whenever it finishes, and failures surface only as
        ' exceptions. The rows selected are governed entirely by the query below.
        Dim cSQL As String = ""
        ' Starts as Nothing so the Finally can tell whether a reader was ever opened.
        Dim OcmdDr As OdbcDataReader = Nothing

        ' Sql holds the CSV header line, not a query. The SELECT text lives in cSQL, and the two
        ' strings are never combined.
        Dim Sql As String = ""
        ' wRec holds the line for the current row and is written only after all 300 fields are
        ' appended. An exception partway through a row therefore leaves that row out of the file
        ' entirely, instead of writing a truncated line.
        Dim wRec As String = ""

        ' The writer is the only handle on the output file. The Finally closes it before it checks
        ' for and deletes an empty file.
        Dim Fs As StreamWriter = Nothing
        Dim fst As Boolean = False
        ' cnt starts at 0, and the Finally relies on that to detect an export with no data lines.
        Dim cnt As Integer

        '----------------------------------------
        'SQL文の設定
        '----------------------------------------
        cSQL = "SELECT "
        ' Every column is aliased with its table prefix, and the reader fetches values by these
        ' aliases. Renaming an alias means changing the matching OcmdDr lookup. The order of the
        ' SELECT list does not affect the CSV order; only the wRec appends do.
        cSQL &= " tb1.TCD As tb1_TCD"
        ' TCD, NENDO and HCD are the join keys. Only tb1's copies are selected, and every later
        ' Refer and Refer2 condition is built from these three tb1 aliases.
        cSQL &= ",tb1.NENDO As tb1_NENDO"
        cSQL &= ",tb1.HCD As tb1_HCD"
        ' tb1 group 1. Its ten columns, J101001 through J101901, feed CSV fields 5 to 14 (counting
        ' from 1) under headers J1010 to J1019. The fifth character of each column name varies,
        ' and the trailing 01 names the group.
        cSQL &= ",tb1.J101001 As tb1_J101001"
        cSQL &= ",tb1.J101101 As tb1_J101101"
        cSQL &= ",tb1.J101201 As tb1_J101201"
        cSQL &= ",tb1.J101301 As tb1_J101301"
        cSQL &= ",tb1.J101401 As tb1_J101401"
        cSQL &= ",tb1.J101501 As tb1_J101501"
        cSQL &= ",tb1.J101601 As tb1_J101601"
        cSQL &= ",tb1.J101701 As tb1_J101701"
        cSQL &= ",tb1.J101801 As tb1_J101801"
        cSQL &= ",tb1.J101901 As tb1_J101901"
        ' tb1 group 2 (suffix 02) feeds fields 15 to 24 under headers J1020 to J1029. Each tb1
        ' group is ten columns wide, so group g starts at field 5 + 10 × (g − 1).
        cSQL &= ",tb1.J101002 As tb1_J101002"
        cSQL &= ",tb1.J101102 As tb1_J101102"
        cSQL &= ",tb1.J101202 As tb1_J101202"
        cSQL &= ",tb1.J101302 As tb1_J101302"
        cSQL &= ",tb1.J101402 As tb1_J101402"
        cSQL &= ",tb1.J101502 As tb1_J101502"
        cSQL &= ",tb1.J101602 As tb1_J101602"
        cSQL &= ",tb1.J101702 As tb1_J101702"
        cSQL &= ",tb1.J101802 As tb1_J101802"
        cSQL &= ",tb1.J101902 As tb1_J101902"
        ' tb1 group 3 feeds fields 25 to 34. Its digit-7 column, J101703, lands on field 32 and is
        ' the one value in the group truncated to four decimals.
        cSQL &= ",tb1.J101003 As tb1_J101003"
        cSQL &= ",tb1.J101103 As tb1_J101103"
        cSQL &= ",tb1.J101203 As tb1_J101203"
        cSQL &= ",tb1.J101303 As tb1_J101303"
        cSQL &= ",tb1.J101403 As tb1_J101403"
        cSQL &= ",tb1.J101503 As tb1_J101503"
        cSQL &= ",tb1.J101603 As tb1_J101603"
        cSQL &= ",tb1.J101703 As tb1_J101703"
        cSQL &= ",tb1.J101803 As tb1_J101803"
        cSQL &= ",tb1.J101903 As tb1_J101903"
        ' tb1 group 4 feeds fields 35 to 44 under headers J1040 to J1049.
        cSQL &= ",tb1.J101004 As tb1_J101004"
        cSQL &= ",tb1.J101104 As tb1_J101104"
        cSQL &= ",tb1.J101204 As tb1_J101204"
        cSQL &= ",tb1.J101304 As tb1_J101304"
        cSQL &= ",tb1.J101404 As tb1_J101404"
        cSQL &= ",tb1.J101504 As tb1_J101504"
        cSQL &= ",tb1.J101604 As tb1_J101604"
        cSQL &= ",tb1.J101704 As tb1_J101704"
        cSQL &= ",tb1.J101804 As tb1_J101804"
        cSQL &= ",tb1.J101904 As tb1_J101904"
        ' tb1 group 5 feeds fields 45 to 54 under headers J1050 to J1059.
        cSQL &= ",tb1.J101005 As tb1_J101005"
        cSQL &= ",tb1.J101105 As tb1_J101105"
        cSQL &= ",tb1.J101205 As tb1_J101205"
        cSQL &= ",tb1.J101305 As tb1_J101305"
        cSQL &= ",tb1.J101405 As tb1_J101405"
        cSQL &= ",tb1.J101505 As tb1_J101505"
        cSQL &= ",tb1.J101605 As tb1_J101605"
        cSQL &= ",tb1.J101705 As tb1_J101705"
        cSQL &= ",tb1.J101805 As tb1_J101805"
        cSQL &= ",tb1.J101905 As tb1_J101905"
        ' tb1 group 6 (suffix 06) feeds fields 55 to 64. The suffix names the group, and tb1 also
        ' has its digit-6 columns, such as J101606 at field 61.
        cSQL &= ",tb1.J101006 As tb1_J101006"
        cSQL &= ",tb1.J101106 As tb1_J101106"
        cSQL &= ",tb1.J101206 As tb1_J101206"
        cSQL &= ",tb1.J101306 As tb1_J101306"
        cSQL &= ",tb1.J101406 As tb1_J101406"
        cSQL &= ",tb1.J101506 As tb1_J101506"
        cSQL &= ",tb1.J101606 As tb1_J101606"
        cSQL &= ",tb1.J101706 As tb1_J101706"
        cSQL &= ",tb1.J101806 As tb1_J101806"
        cSQL &= ",tb1.J101906 As tb1_J101906"
        ' tb1 group 7 feeds fields 65 to 74. It is the last tb1 block, and the eight J15xx lookups
        ' fill fields 75 to 82 before tb2 begins.
        cSQL &= ",tb1.J101007 As tb1_J101007"
        cSQL &= ",tb1.J101107 As tb1_J101107"
        cSQL &= ",tb1.J101207 As tb1_J101207"
        cSQL &= ",tb1.J101307 As tb1_J101307"
        cSQL &= ",tb1.J101407 As tb1_J101407"
        cSQL &= ",tb1.J101507 As tb1_J101507"
        cSQL &= ",tb1.J101607 As tb1_J101607"
        cSQL &= ",tb1.J101707 As tb1_J101707"
        cSQL &= ",tb1.J101807 As tb1_J101807"
        cSQL &= ",tb1.J101907 As tb1_J101907"
        ' tb2 groups repeat tb1's ten-column shape with J20 in place of J10. Group 1 feeds fields
        ' 83 to 92, and group g starts at field 83 + 10 × (g − 1).
        cSQL &= ",tb2.J201001 As tb2_J201001"
        cSQL &= ",tb2.J201101 As tb2_J201101"
        cSQL &= ",tb2.J201201 As tb2_J201201"
        cSQL &= ",tb2.J201301 As tb2_J201301"
        cSQL &= ",tb2.J201401 As tb2_J201401"
        cSQL &= ",tb2.J201501 As tb2_J201501"
        cSQL &= ",tb2.J201601 As tb2_J201601"
        cSQL &= ",tb2.J201701 As tb2_J201701"
        cSQL &= ",tb2.J201801 As tb2_J201801"
        cSQL &= ",tb2.J201901 As tb2_J201901"
        ' tb2 group 2 feeds fields 93 to 102 under headers J2020 to J2029.
        cSQL &= ",tb2.J201002 As tb2_J201002"
        cSQL &= ",tb2.J201102 As tb2_J201102"
        cSQL &= ",tb2.J201202 As tb2_J201202"
        cSQL &= ",tb2.J201302 As tb2_J201302"
        cSQL &= ",tb2.J201402 As tb2_J201402"
        cSQL &= ",tb2.J201502 As tb2_J201502"
        cSQL &= ",tb2.J201602 As tb2_J201602"
        cSQL &= ",tb2.J201702 As tb2_J201702"
        cSQL &= ",tb2.J201802 As tb2_J201802"
        cSQL &= ",tb2.J201902 As tb2_J201902"
        ' tb2 group 3 feeds fields 103 to 112. Its digit-7 column, J201703, is field 110.
        cSQL &= ",tb2.J201003 As tb2_J201003"
        cSQL &= ",tb2.J201103 As tb2_J201103"
        cSQL &= ",tb2.J201203 As tb2_J201203"
        cSQL &= ",tb2.J201303 As tb2_J201303"
        cSQL &= ",tb2.J201403 As tb2_J201403"
        cSQL &= ",tb2.J201503 As tb2_J201503"
        cSQL &= ",tb2.J201603 As tb2_J201603"
        cSQL &= ",tb2.J201703 As tb2_J201703"
        cSQL &= ",tb2.J201803 As tb2_J201803"
        cSQL &= ",tb2.J201903 As tb2_J201903"
        ' tb2 group 4 feeds fields 113 to 122 under headers J2040 to J2049.
        cSQL &= ",tb2.J201004 As tb2_J201004"
        cSQL &= ",tb2.J201104 As tb2_J201104"
        cSQL &= ",tb2.J201204 As tb2_J201204"
        cSQL &= ",tb2.J201304 As tb2_J201304"
        cSQL &= ",tb2.J201404 As tb2_J201404"
        cSQL &= ",tb2.J201504 As tb2_J201504"
        cSQL &= ",tb2.J201604 As tb2_J201604"
        cSQL &= ",tb2.J201704 As tb2_J201704"
        cSQL &= ",tb2.J201804 As tb2_J201804"
        cSQL &= ",tb2.J201904 As tb2_J201904"
        ' tb2 group 5 feeds fields 123 to 132 under headers J2050 to J2059.
        cSQL &= ",tb2.J201005 As tb2_J201005"
        cSQL &= ",tb2.J201105 As tb2_J201105"
        cSQL &= ",tb2.J201205 As tb2_J201205"
        cSQL &= ",tb2.J201305 As tb2_J201305"
        cSQL &= ",tb2.J201405 As tb2_J201405"
        cSQL &= ",tb2.J201505 As tb2_J201505"
        cSQL &= ",tb2.J201605 As tb2_J201605"
        cSQL &= ",tb2.J201705 As tb2_J201705"
        cSQL &= ",tb2.J201805 As tb2_J201805"
        cSQL &= ",tb2.J201905 As tb2_J201905"
        ' tb2 group 6 feeds fields 133 to 142 under headers J2060 to J2069.
        cSQL &= ",tb2.J201006 As tb2_J201006"
        cSQL &= ",tb2.J201106 As tb2_J201106"
        cSQL &= ",tb2.J201206 As tb2_J201206"
        cSQL &= ",tb2.J201306 As tb2_J201306"
        cSQL &= ",tb2.J201406 As tb2_J201406"
        cSQL &= ",tb2.J201506 As tb2_J201506"
        cSQL &= ",tb2.J201606 As tb2_J201606"
        cSQL &= ",tb2.J201706 As tb2_J201706"
        cSQL &= ",tb2.J201806 As tb2_J201806"
        cSQL &= ",tb2.J201906 As tb2_J201906"
        ' tb2 group 7 feeds fields 143 to 152. The J25xx lookups fill fields 153 to 160 after it.
        cSQL &= ",tb2.J201007 As tb2_J201007"
        cSQL &= ",tb2.J201107 As tb2_J201107"
        cSQL &= ",tb2.J201207 As tb2_J201207"
        cSQL &= ",tb2.J201307 As tb2_J201307"
        cSQL &= ",tb2.J201407 As tb2_J201407"
        cSQL &= ",tb2.J201507 As tb2_J201507"
        cSQL &= ",tb2.J201607 As tb2_J201607"
        cSQL &= ",tb2.J201707 As tb2_J201707"
        cSQL &= ",tb2.J201807 As tb2_J201807"
        cSQL &= ",tb2.J201907 As tb2_J201907"
        ' tb3 and tb4 have no digit-6 column in any group, so each of their groups holds 9 fields
        ' instead of 10. The header skips J3016, J3026 and so on in the same way.
        cSQL &= ",tb3.J301001 As tb3_J301001"
        cSQL &= ",tb3.J301101 As tb3_J301101"
        cSQL &= ",tb3.J301201 As tb3_J301201"
        cSQL &= ",tb3.J301301 As tb3_J301301"
        cSQL &= ",tb3.J301401 As tb3_J301401"
        cSQL &= ",tb3.J301501 As tb3_J301501"
        ' J301701 follows J301501 directly, so the digit-7 column is the seventh field of a tb3
        ' group rather than the eighth. For group 1, which starts at field 161, that is field 167.
        cSQL &= ",tb3.J301701 As tb3_J301701"
        cSQL &= ",tb3.J301801 As tb3_J301801"
        cSQL &= ",tb3.J301901 As tb3_J301901"
        ' tb3 group 2 feeds fields 170 to 178. With nine fields per group, group g starts at 161 +
        ' 9 × (g − 1).
        cSQL &= ",tb3.J301002 As tb3_J301002"
        cSQL &= ",tb3.J301102 As tb3_J301102"
        cSQL &= ",tb3.J301202 As tb3_J301202"
        cSQL &= ",tb3.J301302 As tb3_J301302"
        cSQL &= ",tb3.J301402 As tb3_J301402"
        cSQL &= ",tb3.J301502 As tb3_J301502"
        cSQL &= ",tb3.J301702 As tb3_J301702"
        cSQL &= ",tb3.J301802 As tb3_J301802"
        cSQL &= ",tb3.J301902 As tb3_J301902"
        ' tb3 group 3 feeds fields 179 to 187 under headers J3030 to J3039, skipping J3036.
        cSQL &= ",tb3.J301003 As tb3_J301003"
        cSQL &= ",tb3.J301103 As tb3_J301103"
        cSQL &= ",tb3.J301203 As tb3_J301203"
        cSQL &= ",tb3.J301303 As tb3_J301303"
        cSQL &= ",tb3.J301403 As tb3_J301403"
        cSQL &= ",tb3.J301503 As tb3_J301503"
        cSQL &= ",tb3.J301703 As tb3_J301703"
        cSQL &= ",tb3.J301803 As tb3_J301803"
        cSQL &= ",tb3.J301903 As tb3_J301903"
        ' tb3 group 4 feeds fields 188 to 196.
        cSQL &= ",tb3.J301004 As tb3_J301004"
        cSQL &= ",tb3.J301104 As tb3_J301104"
        cSQL &= ",tb3.J301204 As tb3_J301204"
        cSQL &= ",tb3.J301304 As tb3_J301304"
        cSQL &= ",tb3.J301404 As tb3_J301404"
        cSQL &= ",tb3.J301504 As tb3_J301504"
        cSQL &= ",tb3.J301704 As tb3_J301704"
        cSQL &= ",tb3.J301804 As tb3_J301804"
        cSQL &= ",tb3.J301904 As tb3_J301904"
        ' tb3 group 5 feeds fields 197 to 205.
        cSQL &= ",tb3.J301005 As tb3_J301005"
        cSQL &= ",tb3.J301105 As tb3_J301105"
        cSQL &= ",tb3.J301205 As tb3_J301205"
        cSQL &= ",tb3.J301305 As tb3_J301305"
        cSQL &= ",tb3.J301405 As tb3_J301405"
        cSQL &= ",tb3.J301505 As tb3_J301505"
        cSQL &= ",tb3.J301705 As tb3_J301705"
        cSQL &= ",tb3.J301805 As tb3_J301805"
        cSQL &= ",tb3.J301905 As tb3_J301905"
        ' The suffix 06 here is the group number, not the missing digit. J301006 exists and
        ' becomes the text field at 206, while a column such as J301601 never appears.
        cSQL &= ",tb3.J301006 As tb3_J301006"
        cSQL &= ",tb3.J301106 As tb3_J301106"
        cSQL &= ",tb3.J301206 As tb3_J301206"
        cSQL &= ",tb3.J301306 As tb3_J301306"
        cSQL &= ",tb3.J301406 As tb3_J301406"
        cSQL &= ",tb3.J301506 As tb3_J301506"
        cSQL &= ",tb3.J301706 As tb3_J301706"
        cSQL &= ",tb3.J301806 As tb3_J301806"
        cSQL &= ",tb3.J301906 As tb3_J301906"
        ' tb3 group 7 feeds fields 215 to 223. The seven J35xx lookups take fields 224 to 230.
        cSQL &= ",tb3.J301007 As tb3_J301007"
        cSQL &= ",tb3.J301107 As tb3_J301107"
        cSQL &= ",tb3.J301207 As tb3_J301207"
        cSQL &= ",tb3.J301307 As tb3_J301307"
        cSQL &= ",tb3.J301407 As tb3_J301407"
        cSQL &= ",tb3.J301507 As tb3_J301507"
        cSQL &= ",tb3.J301707 As tb3_J301707"
        cSQL &= ",tb3.J301807 As tb3_J301807"
        cSQL &= ",tb3.J301907 As tb3_J301907"
        ' tb4 groups use the same nine-column shape as tb3. Group 1 feeds fields 231 to 239, and
        ' group g starts at 231 + 9 × (g − 1).
        cSQL &= ",tb4.J401001 As tb4_J401001"
        cSQL &= ",tb4.J401101 As tb4_J401101"
        cSQL &= ",tb4.J401201 As tb4_J401201"
        cSQL &= ",tb4.J401301 As tb4_J401301"
        cSQL &= ",tb4.J401401 As tb4_J401401"
        cSQL &= ",tb4.J401501 As tb4_J401501"
        cSQL &= ",tb4.J401701 As tb4_J401701"
        cSQL &= ",tb4.J401801 As tb4_J401801"
        cSQL &= ",tb4.J401901 As tb4_J401901"
        ' tb4 group 2 feeds fields 240 to 248.
        cSQL &= ",tb4.J401002 As tb4_J401002"
        cSQL &= ",tb4.J401102 As tb4_J401102"
        cSQL &= ",tb4.J401202 As tb4_J401202"
        cSQL &= ",tb4.J401302 As tb4_J401302"
        cSQL &= ",tb4.J401402 As tb4_J401402"
        cSQL &= ",tb4.J401502 As tb4_J401502"
        cSQL &= ",tb4.J401702 As tb4_J401702"
        cSQL &= ",tb4.J401802 As tb4_J401802"
        cSQL &= ",tb4.J401902 As tb4_J401902"
        ' tb4 group 3 feeds fields 249 to 257.
        cSQL &= ",tb4.J401003 As tb4_J401003"
        cSQL &= ",tb4.J401103 As tb4_J401103"
        cSQL &= ",tb4.J401203 As tb4_J401203"
        cSQL &= ",tb4.J401303 As tb4_J401303"
        cSQL &= ",tb4.J401403 As tb4_J401403"
        cSQL &= ",tb4.J401503 As tb4_J401503"
        cSQL &= ",tb4.J401703 As tb4_J401703"
        cSQL &= ",tb4.J401803 As tb4_J401803"
        cSQL &= ",tb4.J401903 As tb4_J401903"
        ' tb4 group 4 feeds fields 258 to 266.
        cSQL &= ",tb4.J401004 As tb4_J401004"
        cSQL &= ",tb4.J401104 As tb4_J401104"
        cSQL &= ",tb4.J401204 As tb4_J401204"
        cSQL &= ",tb4.J401304 As tb4_J401304"
        cSQL &= ",tb4.J401404 As tb4_J401404"
        cSQL &= ",tb4.J401504 As tb4_J401504"
        cSQL &= ",tb4.J401704 As tb4_J401704"
        cSQL &= ",tb4.J401804 As tb4_J401804"
        cSQL &= ",tb4.J401904 As tb4_J401904"
        ' tb4 group 5 feeds fields 267 to 275.
        cSQL &= ",tb4.J401005 As tb4_J401005"
        cSQL &= ",tb4.J401105 As tb4_J401105"
        cSQL &= ",tb4.J401205 As tb4_J401205"
        cSQL &= ",tb4.J401305 As tb4_J401305"
        cSQL &= ",tb4.J401405 As tb4_J401405"
        cSQL &= ",tb4.J401505 As tb4_J401505"
        cSQL &= ",tb4.J401705 As tb4_J401705"
        cSQL &= ",tb4.J401805 As tb4_J401805"
        cSQL &= ",tb4.J401905 As tb4_J401905"
        ' tb4 group 6 feeds fields 276 to 284.
        cSQL &= ",tb4.J401006 As tb4_J401006"
        cSQL &= ",tb4.J401106 As tb4_J401106"
        cSQL &= ",tb4.J401206 As tb4_J401206"
        cSQL &= ",tb4.J401306 As tb4_J401306"
        cSQL &= ",tb4.J401406 As tb4_J401406"
        cSQL &= ",tb4.J401506 As tb4_J401506"
        cSQL &= ",tb4.J401706 As tb4_J401706"
        cSQL &= ",tb4.J401806 As tb4_J401806"
        cSQL &= ",tb4.J401906 As tb4_J401906"
        ' tb4 group 7 feeds fields 285 to 293. Only the seven J45xx lookups, fields 294 to 300,
        ' come after it.
        cSQL &= ",tb4.J401007 As tb4_J401007"
        cSQL &= ",tb4.J401107 As tb4_J401107"
        cSQL &= ",tb4.J401207 As tb4_J401207"
        cSQL &= ",tb4.J401307 As tb4_J401307"
        cSQL &= ",tb4.J401407 As tb4_J401407"
        cSQL &= ",tb4.J401507 As tb4_J401507"
        cSQL &= ",tb4.J401707 As tb4_J401707"
        cSQL &= ",tb4.J401807 As tb4_J401807"
        cSQL &= ",tb4.J401907 As tb4_J401907"

        ' Rows are matched on HCD, NENDO and TCD. An HCD missing from any of the four tables
        ' produces no output line.
        cSQL &= " from JISYFINP1 As tb1 "
        ' Each join compares all three keys against tb1, so tb2, tb3 and tb4 all match the same
        ' tb1 row rather than each other. If a key combination occurs twice in one joined table,
        ' the join repeats the row: two matching tb2 rows for one tb1 row give two output lines
        ' with the same year and HCD.
        cSQL &= " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        cSQL &= " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        cSQL &= " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"

        ' Output lines come out sorted by year, then insurer code.
        cSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        '----------------------------------------
        'ファイルオープン
        '----------------------------------------
        JY08022F1CV = False

        ' Code page 932 is Shift_JIS, despite the variable name. Characters it cannot represent
        ' are written as "?" by the default replacement fallback. No byte-order mark is written,
        ' because this encoding has no preamble.
        Dim utf8WithoutBom As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before the Try, so a failure to open the file throws unwrapped, and
        ' neither the deletion nor the counting below runs. Passing False overwrites any existing
        ' file at pPATH.
        Fs = New StreamWriter(pPATH, False, utf8WithoutBom)

        ' fst is True only while the writer is open and not yet closed. The Finally uses it to
        ' close the file exactly once.
        fst = True

        ' Everything that writes to the open file runs inside this Try. An exception from the
        ' header write, the query, a lookup or a conversion therefore passes through the Catch and
        ' then the Finally.
        Try
            'ヘッダ出力

            Sql = ""
            ' Header fields must stay in exactly the order the wRec appends run below, 300 fields
            ' in all. The tb1 names follow J1 + group + digit. For example, J1034 sits over
            ' tb1_J101403 (digit 4, group 3), and J1020 sits over tb1_J101002. Adding, removing or
            ' reordering a column means changing both lists together.
            Sql &= """年度"""
            ' Header field 2 sits over the zero-padded HCD, field 3 over the quoted name from
            ' 保険者マスタ, and field 4 (J0151) over the Refer2 value truncated to eight decimals.
            Sql &= ",""保険者番号"""
            Sql &= ",""保険者名"""
            Sql &= ",""J0151"""
            ' J1010 is header field 5 and starts the tb1 block. The 70 names J1010 to J1079 run
            ' without gaps, one for each tb1 column, including the digit-6 names.
            Sql &= ",""J1010"""
            Sql &= ",""J1011"""
            Sql &= ",""J1012"""
            Sql &= ",""J1013"""
            Sql &= ",""J1014"""
            Sql &= ",""J1015"""
            Sql &= ",""J1016"""
            Sql &= ",""J1017"""
            Sql &= ",""J1018"""
            Sql &= ",""J1019"""
            ' Each name ending in 0, such as J1020 or J1030, starts a group and sits over a quoted
            ' text column. Each name ending in 7 sits over a value truncated to four decimals.
            Sql &= ",""J1020"""
            Sql &= ",""J1021"""
            Sql &= ",""J1022"""
            Sql &= ",""J1023"""
            Sql &= ",""J1024"""
            Sql &= ",""J1025"""
            Sql &= ",""J1026"""
            Sql &= ",""J1027"""
            Sql &= ",""J1028"""
            Sql &= ",""J1029"""
            Sql &= ",""J1030"""
            Sql &= ",""J1031"""
            Sql &= ",""J1032"""
            Sql &= ",""J1033"""
            Sql &= ",""J1034"""
            Sql &= ",""J1035"""
            Sql &= ",""J1036"""
            Sql &= ",""J1037"""
            Sql &= ",""J1038"""
            Sql &= ",""J1039"""
            Sql &= ",""J1040"""
            Sql &= ",""J1041"""
            Sql &= ",""J1042"""
            Sql &= ",""J1043"""
            Sql &= ",""J1044"""
            Sql &= ",""J1045"""
            Sql &= ",""J1046"""
            Sql &= ",""J1047"""
            Sql &= ",""J1048"""
            Sql &= ",""J1049"""
            Sql &= ",""J1050"""
            Sql &= ",""J1051"""
            Sql &= ",""J1052"""
            Sql &= ",""J1053"""
            Sql &= ",""J1054"""
            Sql &= ",""J1055"""
            Sql &= ",""J1056"""
            Sql &= ",""J1057"""
            Sql &= ",""J1058"""
            Sql &= ",""J1059"""
            Sql &= ",""J1060"""
            Sql &= ",""J1061"""
            Sql &= ",""J1062"""
            Sql &= ",""J1063"""
            Sql &= ",""J1064"""
            Sql &= ",""J1065"""
            Sql &= ",""J1066"""
            Sql &= ",""J1067"""
            Sql &= ",""J1068"""
            Sql &= ",""J1069"""
            Sql &= ",""J1070"""
            Sql &= ",""J1071"""
            Sql &= ",""J1072"""
            Sql &= ",""J1073"""
            Sql &= ",""J1074"""
            Sql &= ",""J1075"""
            Sql &= ",""J1076"""
            Sql &= ",""J1077"""
            Sql &= ",""J1078"""
            Sql &= ",""J1079"""
            ' These eight header names match the Refer2 lookups appended after the last tb1 group.
            ' J1507 is absent in both places.
            Sql &= ",""J1501"""
            Sql &= ",""J1502"""
            Sql &= ",""J1503"""
            Sql &= ",""J1504"""
            Sql &= ",""J1505"""
            Sql &= ",""J1506"""
            Sql &= ",""J1508"""
            Sql &= ",""J1509"""
            ' J2010 starts the tb2 block at field 83. The block mirrors the tb1 names one for one,
            ' with J2 in place of J1.
            Sql &= ",""J2010"""
            Sql &= ",""J2011"""
            Sql &= ",""J2012"""
            Sql &= ",""J2013"""
            Sql &= ",""J2014"""
            Sql &= ",""J2015"""
            Sql &= ",""J2016"""
            Sql &= ",""J2017"""
            Sql &= ",""J2018"""
            Sql &= ",""J2019"""
            Sql &= ",""J2020"""
            Sql &= ",""J2021"""
            Sql &= ",""J2022"""
            Sql &= ",""J2023"""
            Sql &= ",""J2024"""
            Sql &= ",""J2025"""
            Sql &= ",""J2026"""
            Sql &= ",""J2027"""
            Sql &= ",""J2028"""
            Sql &= ",""J2029"""
            Sql &= ",""J2030"""
            Sql &= ",""J2031"""
            Sql &= ",""J2032"""
            Sql &= ",""J2033"""
            Sql &= ",""J2034"""
            Sql &= ",""J2035"""
            Sql &= ",""J2036"""
            Sql &= ",""J2037"""
            Sql &= ",""J2038"""
            Sql &= ",""J2039"""
            Sql &= ",""J2040"""
            Sql &= ",""J2041"""
            Sql &= ",""J2042"""
            Sql &= ",""J2043"""
            Sql &= ",""J2044"""
            Sql &= ",""J2045"""
            Sql &= ",""J2046"""
            Sql &= ",""J2047"""
            Sql &= ",""J2048"""
            Sql &= ",""J2049"""
            Sql &= ",""J2050"""
            Sql &= ",""J2051"""
            Sql &= ",""J2052"""
            Sql &= ",""J2053"""
            Sql &= ",""J2054"""
            Sql &= ",""J2055"""
            Sql &= ",""J2056"""
            Sql &= ",""J2057"""
            Sql &= ",""J2058"""
            Sql &= ",""J2059"""
            Sql &= ",""J2060"""
            Sql &= ",""J2061"""
            Sql &= ",""J2062"""
            Sql &= ",""J2063"""
            Sql &= ",""J2064"""
            Sql &= ",""J2065"""
            Sql &= ",""J2066"""
            Sql &= ",""J2067"""
            Sql &= ",""J2068"""
            Sql &= ",""J2069"""
            Sql &= ",""J2070"""
            Sql &= ",""J2071"""
            Sql &= ",""J2072"""
            Sql &= ",""J2073"""
            Sql &= ",""J2074"""
            Sql &= ",""J2075"""
            Sql &= ",""J2076"""
            Sql &= ",""J2077"""
            Sql &= ",""J2078"""
            Sql &= ",""J2079"""
            ' The J25xx names, fields 153 to 160, sit over the lookups appended right after the
            ' last tb2 group. J2507 is absent here too.
            Sql &= ",""J2501"""
            Sql &= ",""J2502"""
            Sql &= ",""J2503"""
            Sql &= ",""J2504"""
            Sql &= ",""J2505"""
            Sql &= ",""J2506"""
            Sql &= ",""J2508"""
            Sql &= ",""J2509"""
            ' The header skips the digit-6 names here (J3015 is followed by J3017), keeping it
            ' aligned with the 9-field tb3 groups.
            Sql &= ",""J3010"""
            Sql &= ",""J3011"""
            Sql &= ",""J3012"""
            Sql &= ",""J3013"""
            Sql &= ",""J3014"""
            Sql &= ",""J3015"""
            ' J3017 is field 167, the seventh name in tb3 group 1, and sits over the truncated
            ' tb3_J301701 value.
            Sql &= ",""J3017"""
            Sql &= ",""J3018"""
            Sql &= ",""J3019"""
            Sql &= ",""J3020"""
            Sql &= ",""J3021"""
            Sql &= ",""J3022"""
            Sql &= ",""J3023"""
            Sql &= ",""J3024"""
            Sql &= ",""J3025"""
            Sql &= ",""J3027"""
            Sql &= ",""J3028"""
            Sql &= ",""J3029"""
            Sql &= ",""J3030"""
            Sql &= ",""J3031"""
            Sql &= ",""J3032"""
            Sql &= ",""J3033"""
            Sql &= ",""J3034"""
            Sql &= ",""J3035"""
            Sql &= ",""J3037"""
            Sql &= ",""J3038"""
            Sql &= ",""J3039"""
            Sql &= ",""J3040"""
            Sql &= ",""J3041"""
            Sql &= ",""J3042"""
            Sql &= ",""J3043"""
            Sql &= ",""J3044"""
            Sql &= ",""J3045"""
            Sql &= ",""J3047"""
            Sql &= ",""J3048"""
            Sql &= ",""J3049"""
            Sql &= ",""J3050"""
            Sql &= ",""J3051"""
            Sql &= ",""J3052"""
            Sql &= ",""J3053"""
            Sql &= ",""J3054"""
            Sql &= ",""J3055"""
            Sql &= ",""J3057"""
            Sql &= ",""J3058"""
            Sql &= ",""J3059"""
            Sql &= ",""J3060"""
            Sql &= ",""J3061"""
            Sql &= ",""J3062"""
            Sql &= ",""J3063"""
            Sql &= ",""J3064"""
            Sql &= ",""J3065"""
            Sql &= ",""J3067"""
            Sql &= ",""J3068"""
            Sql &= ",""J3069"""
            Sql &= ",""J3070"""
            Sql &= ",""J3071"""
            Sql &= ",""J3072"""
            Sql &= ",""J3073"""
            Sql &= ",""J3074"""
            Sql &= ",""J3075"""
            Sql &= ",""J3077"""
            Sql &= ",""J3078"""
            Sql &= ",""J3079"""
            ' There is no J3506 header, matching the seven J35xx lookups.
            Sql &= ",""J3501"""
            Sql &= ",""J3502"""
            Sql &= ",""J3503"""
            Sql &= ",""J3504"""
            Sql &= ",""J3505"""
            ' J3508 follows J3505 directly because neither J3506 nor J3507 is written. The J35xx
            ' lookups skip the same two names.
            Sql &= ",""J3508"""
            Sql &= ",""J3509"""
            ' J4010 starts the tb4 block at field 231. As with tb3, each tb4 group has nine names
            ' and leaves out the name ending in 6.
            Sql &= ",""J4010"""
            Sql &= ",""J4011"""
            Sql &= ",""J4012"""
            Sql &= ",""J4013"""
            Sql &= ",""J4014"""
            Sql &= ",""J4015"""
            Sql &= ",""J4017"""
            Sql &= ",""J4018"""
            Sql &= ",""J4019"""
            Sql &= ",""J4020"""
            Sql &= ",""J4021"""
            Sql &= ",""J4022"""
            Sql &= ",""J4023"""
            Sql &= ",""J4024"""
            Sql &= ",""J4025"""
            Sql &= ",""J4027"""
            Sql &= ",""J4028"""
            Sql &= ",""J4029"""
            Sql &= ",""J4030"""
            Sql &= ",""J4031"""
            Sql &= ",""J4032"""
            Sql &= ",""J4033"""
            Sql &= ",""J4034"""
            Sql &= ",""J4035"""
            Sql &= ",""J4037"""
            Sql &= ",""J4038"""
            Sql &= ",""J4039"""
            Sql &= ",""J4040"""
            Sql &= ",""J4041"""
            Sql &= ",""J4042"""
            Sql &= ",""J4043"""
            Sql &= ",""J4044"""
            Sql &= ",""J4045"""
            Sql &= ",""J4047"""
            Sql &= ",""J4048"""
            Sql &= ",""J4049"""
            Sql &= ",""J4050"""
            Sql &= ",""J4051"""
            Sql &= ",""J4052"""
            Sql &= ",""J4053"""
            Sql &= ",""J4054"""
            Sql &= ",""J4055"""
            Sql &= ",""J4057"""
            Sql &= ",""J4058"""
            Sql &= ",""J4059"""
            Sql &= ",""J4060"""
            Sql &= ",""J4061"""
            Sql &= ",""J4062"""
            Sql &= ",""J4063"""
            Sql &= ",""J4064"""
            Sql &= ",""J4065"""
            Sql &= ",""J4067"""
            Sql &= ",""J4068"""
            Sql &= ",""J4069"""
            Sql &= ",""J4070"""
            Sql &= ",""J4071"""
            Sql &= ",""J4072"""
            Sql &= ",""J4073"""
            Sql &= ",""J4074"""
            Sql &= ",""J4075"""
            Sql &= ",""J4077"""
            Sql &= ",""J4078"""
            Sql &= ",""J4079"""
            ' The last seven names, fields 294 to 300, end the header and match the closing J45xx
            ' lookups.
            Sql &= ",""J4501"""
            Sql &= ",""J4502"""
            Sql &= ",""J4503"""
            Sql &= ",""J4504"""
            Sql &= ",""J4505"""
            Sql &= ",""J4508"""
            Sql &= ",""J4509"""

            ' The header is written before the query runs. If the query fails or returns nothing,
            ' cnt stays 0 and the Finally deletes the file.
            Fs.WriteLine(Sql)

            '----------------------------------------
            'データ読込
            '----------------------------------------
            OcmdDr = DBJ.ExecuteSql2(cSQL, -1)

            ' With no rows, only the header has been written, and cnt stays 0.
            If OcmdDr.HasRows Then

                ' Each pass handles exactly one joined row and writes exactly one line. The number
                ' of data lines therefore equals the number of joined rows, unless an exception
                ' stops the loop early.
                While (OcmdDr.Read())
                    ' wRec is rebuilt from empty for each row, so nothing carries over between
                    ' lines.
                    wRec = ""

                    ' The fiscal year is converted with GetWareki2 using the format "ggJJ年度" and
                    ' is quoted.
                    wRec &= """" & GetWareki2(CStr(OcmdDr("tb1_NENDO")), "ggJJ年度") & """"
                    ' HCD is padded to at least three digits and left unquoted. For example, 7
                    ' becomes "007", and 1234 stays "1234". Val gives 0 for text that does not
                    ' start with a number, so such a value is written as "000".
                    wRec &= "," & Val(OcmdDr("tb1_HCD")).ToString("000")
                    ' The insurer name comes from 保険者マスタ by TCD and HCD, and is quoted only when
                    ' the lookup returns a non-empty string; otherwise the field is left empty.
                    ' The lookup runs twice with the same arguments, so both argument lists must
                    ' be kept identical.
                    wRec &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")), """", """""") & """", "")

                    ' Refer2 returns J0151 from JISY09F22A for this row's year, TCD and HCD. The
                    ' value is truncated, not rounded, to 8 decimals. For example, 0.123456789 ×
                    ' 100000000 = 12345678.9, Fix gives 12345678, and dividing back gives
                    ' "0.12345678". Fix cuts toward zero, so -0.123456789 gives -0.12345678. A
                    ' value Decimal.Parse cannot read throws and ends the export.
                    wRec &= "," & (Fix(Decimal.Parse(CStr(Refer2("JISY09F22A", "J0151", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))) * 100000000) / 100000000).ToString("0.00000000")

                    ' Text columns follow one rule: null becomes an empty field, an empty string
                    ' stays empty and unquoted, and anything else is wrapped in double quotes.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb1_J101001")), "", If(OcmdDr("tb1_J101001") <> "", """" & Replace(OcmdDr("tb1_J101001"), """", """""") & """", ""))
                    ' Plain columns are appended as the reader returns them, with no quoting or
                    ' formatting.
                    wRec &= "," & OcmdDr("tb1_J101101")
                    ' Plain values are written without quotes. The field positions hold only while
                    ' these values contain no comma or line break, since one comma inside a value
                    ' would shift every later field by one.
                    wRec &= "," & OcmdDr("tb1_J101201")
                    wRec &= "," & OcmdDr("tb1_J101301")
                    wRec &= "," & OcmdDr("tb1_J101401")
                    wRec &= "," & OcmdDr("tb1_J101501")
                    ' J101601 is a digit-6 column of the kind tb3 and tb4 lack. In tb1 and tb2 it
                    ' stays a plain field at offset 6 of its group.
                    wRec &= "," & OcmdDr("tb1_J101601")
                    ' Digit-7 columns in each group are the only table values truncated rather
                    ' than copied. For example, 12.34567 × 10000 = 123456.7, Fix gives 123456, and
                    ' the result is written as "12.3456"; 5 is written as "5.0000". Unlike the
                    ' plain columns, a null or non-numeric value here throws and ends the export.
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb1_J101701"))) * 10000) / 10000).ToString("0.0000")
                    ' Fields 13 and 14 close tb1 group 1. Group 2 starts on the next append with
                    ' its text column.
                    wRec &= "," & OcmdDr("tb1_J101801")
                    wRec &= "," & OcmdDr("tb1_J101901")
                    ' Group 2's text field, at field 15, follows the same null, empty and quote
                    ' rule. An embedded double quote is doubled, so the value a"b is written as
                    ' "a""b".
                    wRec &= "," & If(IsDBNull(OcmdDr("tb1_J101002")), "", If(OcmdDr("tb1_J101002") <> "", """" & Replace(OcmdDr("tb1_J101002"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb1_J101102")
                    wRec &= "," & OcmdDr("tb1_J101202")
                    wRec &= "," & OcmdDr("tb1_J101302")
                    wRec &= "," & OcmdDr("tb1_J101402")
                    wRec &= "," & OcmdDr("tb1_J101502")
                    wRec &= "," & OcmdDr("tb1_J101602")
                    ' Truncation also moves toward zero for negative values. For example, -3.99999
                    ' × 10000 = -39999.9, Fix gives -39999, and the field is written as -3.9999.
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb1_J101702"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb1_J101802")
                    wRec &= "," & OcmdDr("tb1_J101902")
                    ' tb1 group 3 starts here at field 25.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb1_J101003")), "", If(OcmdDr("tb1_J101003") <> "", """" & Replace(OcmdDr("tb1_J101003"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb1_J101103")
                    wRec &= "," & OcmdDr("tb1_J101203")
                    wRec &= "," & OcmdDr("tb1_J101303")
                    wRec &= "," & OcmdDr("tb1_J101403")
                    wRec &= "," & OcmdDr("tb1_J101503")
                    wRec &= "," & OcmdDr("tb1_J101603")
                    ' This is field 32. A magnitude below 0.0001 collapses to zero: 0.00009 ×
                    ' 10000 = 0.9, Fix gives 0, and the field is written as 0.0000.
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb1_J101703"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb1_J101803")
                    wRec &= "," & OcmdDr("tb1_J101903")
                    ' tb1 group 4 starts here at field 35.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb1_J101004")), "", If(OcmdDr("tb1_J101004") <> "", """" & Replace(OcmdDr("tb1_J101004"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb1_J101104")
                    wRec &= "," & OcmdDr("tb1_J101204")
                    wRec &= "," & OcmdDr("tb1_J101304")
                    wRec &= "," & OcmdDr("tb1_J101404")
                    wRec &= "," & OcmdDr("tb1_J101504")
                    wRec &= "," & OcmdDr("tb1_J101604")
                    ' Decimal tops out near 7.9 × 10^28, so multiplying by 10000 throws
                    ' OverflowException for magnitudes above about 7.9 × 10^24. Such a value ends
                    ' the export just as a parse failure does.
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb1_J101704"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb1_J101804")
                    wRec &= "," & OcmdDr("tb1_J101904")
                    ' tb1 group 5 starts here at field 45.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb1_J101005")), "", If(OcmdDr("tb1_J101005") <> "", """" & Replace(OcmdDr("tb1_J101005"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb1_J101105")
                    wRec &= "," & OcmdDr("tb1_J101205")
                    wRec &= "," & OcmdDr("tb1_J101305")
                    wRec &= "," & OcmdDr("tb1_J101405")
                    wRec &= "," & OcmdDr("tb1_J101505")
                    wRec &= "," & OcmdDr("tb1_J101605")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb1_J101705"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb1_J101805")
                    wRec &= "," & OcmdDr("tb1_J101905")
                    ' tb1 group 6 starts here at field 55.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb1_J101006")), "", If(OcmdDr("tb1_J101006") <> "", """" & Replace(OcmdDr("tb1_J101006"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb1_J101106")
                    wRec &= "," & OcmdDr("tb1_J101206")
                    wRec &= "," & OcmdDr("tb1_J101306")
                    wRec &= "," & OcmdDr("tb1_J101406")
                    wRec &= "," & OcmdDr("tb1_J101506")
                    wRec &= "," & OcmdDr("tb1_J101606")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb1_J101706"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb1_J101806")
                    wRec &= "," & OcmdDr("tb1_J101906")
                    ' tb1 group 7 starts here at field 65.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb1_J101007")), "", If(OcmdDr("tb1_J101007") <> "", """" & Replace(OcmdDr("tb1_J101007"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb1_J101107")
                    wRec &= "," & OcmdDr("tb1_J101207")
                    wRec &= "," & OcmdDr("tb1_J101307")
                    wRec &= "," & OcmdDr("tb1_J101407")
                    wRec &= "," & OcmdDr("tb1_J101507")
                    wRec &= "," & OcmdDr("tb1_J101607")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb1_J101707"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb1_J101807")
                    ' J101907 is field 74, the last tb1 value. The Refer2 results that follow fill
                    ' fields 75 to 82.
                    wRec &= "," & OcmdDr("tb1_J101907")
                    ' Each Refer2 call is a separate lookup keyed by this row's NENDO, TCD and
                    ' HCD. The NENDO value is quoted in the condition, while TCD and HCD are not.
                    ' Together with the name and J0151 lookups, every output line makes 33 lookup
                    ' calls. There is no J1507 here, matching the header.
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J1501", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    ' Each of these Refer2 results passes through CStr with no quoting and no
                    ' formatting. J0151 is different: it is parsed and truncated to eight
                    ' decimals.
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J1502", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J1503", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J1504", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J1505", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J1506", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J1508", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    ' J1509 is field 82. The tb2 block starts on the next append with its text
                    ' field at 83.
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J1509", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    ' tb2 values are read from the joined row, but every lookup still keys on the
                    ' tb1 year, TCD and HCD.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb2_J201001")), "", If(OcmdDr("tb2_J201001") <> "", """" & Replace(OcmdDr("tb2_J201001"), """", """""") & """", ""))
                    ' tb2 group 1 opened with its text field at 83, and this plain value is field
                    ' 84. tb2 keeps the same offsets as tb1: text at 0, truncated value at 7.
                    wRec &= "," & OcmdDr("tb2_J201101")
                    wRec &= "," & OcmdDr("tb2_J201201")
                    wRec &= "," & OcmdDr("tb2_J201301")
                    wRec &= "," & OcmdDr("tb2_J201401")
                    wRec &= "," & OcmdDr("tb2_J201501")
                    wRec &= "," & OcmdDr("tb2_J201601")
                    ' Field 90 uses the same truncation as tb1. For example, 7.12349 × 10000 =
                    ' 71234.9, Fix gives 71234, and the field is written as 7.1234.
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb2_J201701"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb2_J201801")
                    wRec &= "," & OcmdDr("tb2_J201901")
                    ' tb2 group 2 starts here at field 93.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb2_J201002")), "", If(OcmdDr("tb2_J201002") <> "", """" & Replace(OcmdDr("tb2_J201002"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb2_J201102")
                    wRec &= "," & OcmdDr("tb2_J201202")
                    wRec &= "," & OcmdDr("tb2_J201302")
                    wRec &= "," & OcmdDr("tb2_J201402")
                    wRec &= "," & OcmdDr("tb2_J201502")
                    wRec &= "," & OcmdDr("tb2_J201602")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb2_J201702"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb2_J201802")
                    wRec &= "," & OcmdDr("tb2_J201902")
                    ' tb2 group 3 starts here at field 103.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb2_J201003")), "", If(OcmdDr("tb2_J201003") <> "", """" & Replace(OcmdDr("tb2_J201003"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb2_J201103")
                    wRec &= "," & OcmdDr("tb2_J201203")
                    wRec &= "," & OcmdDr("tb2_J201303")
                    wRec &= "," & OcmdDr("tb2_J201403")
                    wRec &= "," & OcmdDr("tb2_J201503")
                    wRec &= "," & OcmdDr("tb2_J201603")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb2_J201703"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb2_J201803")
                    wRec &= "," & OcmdDr("tb2_J201903")
                    ' tb2 group 4 starts here at field 113.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb2_J201004")), "", If(OcmdDr("tb2_J201004") <> "", """" & Replace(OcmdDr("tb2_J201004"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb2_J201104")
                    wRec &= "," & OcmdDr("tb2_J201204")
                    wRec &= "," & OcmdDr("tb2_J201304")
                    wRec &= "," & OcmdDr("tb2_J201404")
                    wRec &= "," & OcmdDr("tb2_J201504")
                    wRec &= "," & OcmdDr("tb2_J201604")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb2_J201704"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb2_J201804")
                    wRec &= "," & OcmdDr("tb2_J201904")
                    ' tb2 group 5 starts here at field 123.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb2_J201005")), "", If(OcmdDr("tb2_J201005") <> "", """" & Replace(OcmdDr("tb2_J201005"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb2_J201105")
                    wRec &= "," & OcmdDr("tb2_J201205")
                    wRec &= "," & OcmdDr("tb2_J201305")
                    wRec &= "," & OcmdDr("tb2_J201405")
                    wRec &= "," & OcmdDr("tb2_J201505")
                    wRec &= "," & OcmdDr("tb2_J201605")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb2_J201705"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb2_J201805")
                    wRec &= "," & OcmdDr("tb2_J201905")
                    ' tb2 group 6 starts here at field 133.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb2_J201006")), "", If(OcmdDr("tb2_J201006") <> "", """" & Replace(OcmdDr("tb2_J201006"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb2_J201106")
                    wRec &= "," & OcmdDr("tb2_J201206")
                    wRec &= "," & OcmdDr("tb2_J201306")
                    wRec &= "," & OcmdDr("tb2_J201406")
                    wRec &= "," & OcmdDr("tb2_J201506")
                    wRec &= "," & OcmdDr("tb2_J201606")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb2_J201706"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb2_J201806")
                    wRec &= "," & OcmdDr("tb2_J201906")
                    ' tb2 group 7 starts here at field 143.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb2_J201007")), "", If(OcmdDr("tb2_J201007") <> "", """" & Replace(OcmdDr("tb2_J201007"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb2_J201107")
                    wRec &= "," & OcmdDr("tb2_J201207")
                    wRec &= "," & OcmdDr("tb2_J201307")
                    wRec &= "," & OcmdDr("tb2_J201407")
                    wRec &= "," & OcmdDr("tb2_J201507")
                    wRec &= "," & OcmdDr("tb2_J201607")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb2_J201707"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb2_J201807")
                    ' J201907 is field 152, the last tb2 value.
                    wRec &= "," & OcmdDr("tb2_J201907")
                    ' The J25xx lookups fill fields 153 to 160, using the same condition string as
                    ' the J15xx lookups.
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J2501", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J2502", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J2503", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J2504", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J2505", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J2506", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J2508", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J2509", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    ' tb3 group 1 opens at field 161 with the same text rule. The group holds only
                    ' nine fields, so offsets after 5 are one smaller than in tb1 and tb2.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb3_J301001")), "", If(OcmdDr("tb3_J301001") <> "", """" & Replace(OcmdDr("tb3_J301001"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb3_J301101")
                    wRec &= "," & OcmdDr("tb3_J301201")
                    wRec &= "," & OcmdDr("tb3_J301301")
                    wRec &= "," & OcmdDr("tb3_J301401")
                    wRec &= "," & OcmdDr("tb3_J301501")
                    ' Without a digit-6 column, the truncated digit-7 value follows digit 5
                    ' directly in tb3 groups.
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb3_J301701"))) * 10000) / 10000).ToString("0.0000")
                    ' J301801 is field 168, at offset 7. In a tb1 or tb2 group the digit-8 field
                    ' sits at offset 8, because those groups still have a digit-6 column.
                    wRec &= "," & OcmdDr("tb3_J301801")
                    wRec &= "," & OcmdDr("tb3_J301901")
                    ' tb3 group 2 starts here at field 170.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb3_J301002")), "", If(OcmdDr("tb3_J301002") <> "", """" & Replace(OcmdDr("tb3_J301002"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb3_J301102")
                    wRec &= "," & OcmdDr("tb3_J301202")
                    wRec &= "," & OcmdDr("tb3_J301302")
                    wRec &= "," & OcmdDr("tb3_J301402")
                    wRec &= "," & OcmdDr("tb3_J301502")
                    ' Field 176 holds the truncated digit-7 value, at offset 6 of this nine-field
                    ' group.
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb3_J301702"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb3_J301802")
                    wRec &= "," & OcmdDr("tb3_J301902")
                    ' tb3 group 3 starts here at field 179.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb3_J301003")), "", If(OcmdDr("tb3_J301003") <> "", """" & Replace(OcmdDr("tb3_J301003"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb3_J301103")
                    wRec &= "," & OcmdDr("tb3_J301203")
                    wRec &= "," & OcmdDr("tb3_J301303")
                    wRec &= "," & OcmdDr("tb3_J301403")
                    wRec &= "," & OcmdDr("tb3_J301503")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb3_J301703"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb3_J301803")
                    wRec &= "," & OcmdDr("tb3_J301903")
                    ' tb3 group 4 starts here at field 188.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb3_J301004")), "", If(OcmdDr("tb3_J301004") <> "", """" & Replace(OcmdDr("tb3_J301004"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb3_J301104")
                    wRec &= "," & OcmdDr("tb3_J301204")
                    wRec &= "," & OcmdDr("tb3_J301304")
                    wRec &= "," & OcmdDr("tb3_J301404")
                    wRec &= "," & OcmdDr("tb3_J301504")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb3_J301704"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb3_J301804")
                    wRec &= "," & OcmdDr("tb3_J301904")
                    ' tb3 group 5 starts here at field 197.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb3_J301005")), "", If(OcmdDr("tb3_J301005") <> "", """" & Replace(OcmdDr("tb3_J301005"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb3_J301105")
                    wRec &= "," & OcmdDr("tb3_J301205")
                    wRec &= "," & OcmdDr("tb3_J301305")
                    wRec &= "," & OcmdDr("tb3_J301405")
                    wRec &= "," & OcmdDr("tb3_J301505")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb3_J301705"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb3_J301805")
                    wRec &= "," & OcmdDr("tb3_J301905")
                    ' tb3 group 6 starts here at field 206.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb3_J301006")), "", If(OcmdDr("tb3_J301006") <> "", """" & Replace(OcmdDr("tb3_J301006"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb3_J301106")
                    wRec &= "," & OcmdDr("tb3_J301206")
                    wRec &= "," & OcmdDr("tb3_J301306")
                    wRec &= "," & OcmdDr("tb3_J301406")
                    wRec &= "," & OcmdDr("tb3_J301506")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb3_J301706"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb3_J301806")
                    wRec &= "," & OcmdDr("tb3_J301906")
                    ' tb3 group 7 starts here at field 215.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb3_J301007")), "", If(OcmdDr("tb3_J301007") <> "", """" & Replace(OcmdDr("tb3_J301007"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb3_J301107")
                    wRec &= "," & OcmdDr("tb3_J301207")
                    wRec &= "," & OcmdDr("tb3_J301307")
                    wRec &= "," & OcmdDr("tb3_J301407")
                    wRec &= "," & OcmdDr("tb3_J301507")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb3_J301707"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb3_J301807")
                    ' J301907 is field 223, the last tb3 value.
                    wRec &= "," & OcmdDr("tb3_J301907")
                    ' Seven lookups here, with no J3506, mirroring the J35xx header fields.
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J3501", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    ' J3502 is field 225. The seven J35xx lookups fill fields 224 to 230.
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J3502", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J3503", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J3504", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J3505", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J3508", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J3509", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    ' tb4 has the same 9-field group shape as tb3, and its digit-7 values are
                    ' truncated to 4 decimals in the same way.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb4_J401001")), "", If(OcmdDr("tb4_J401001") <> "", """" & Replace(OcmdDr("tb4_J401001"), """", """""") & """", ""))
                    ' tb4 group 1 opened with its text field at 231, and this plain value is field
                    ' 232. tb4 groups start at 231 + 9 × (g − 1).
                    wRec &= "," & OcmdDr("tb4_J401101")
                    wRec &= "," & OcmdDr("tb4_J401201")
                    wRec &= "," & OcmdDr("tb4_J401301")
                    wRec &= "," & OcmdDr("tb4_J401401")
                    wRec &= "," & OcmdDr("tb4_J401501")
                    ' This is field 237, offset 6 of tb4 group 1, the same offset the truncated
                    ' value has in tb3.
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb4_J401701"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb4_J401801")
                    wRec &= "," & OcmdDr("tb4_J401901")
                    ' tb4 group 2 starts here at field 240.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb4_J401002")), "", If(OcmdDr("tb4_J401002") <> "", """" & Replace(OcmdDr("tb4_J401002"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb4_J401102")
                    wRec &= "," & OcmdDr("tb4_J401202")
                    wRec &= "," & OcmdDr("tb4_J401302")
                    wRec &= "," & OcmdDr("tb4_J401402")
                    wRec &= "," & OcmdDr("tb4_J401502")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb4_J401702"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb4_J401802")
                    wRec &= "," & OcmdDr("tb4_J401902")
                    ' tb4 group 3 starts here at field 249.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb4_J401003")), "", If(OcmdDr("tb4_J401003") <> "", """" & Replace(OcmdDr("tb4_J401003"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb4_J401103")
                    wRec &= "," & OcmdDr("tb4_J401203")
                    wRec &= "," & OcmdDr("tb4_J401303")
                    wRec &= "," & OcmdDr("tb4_J401403")
                    wRec &= "," & OcmdDr("tb4_J401503")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb4_J401703"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb4_J401803")
                    wRec &= "," & OcmdDr("tb4_J401903")
                    ' tb4 group 4 starts here at field 258.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb4_J401004")), "", If(OcmdDr("tb4_J401004") <> "", """" & Replace(OcmdDr("tb4_J401004"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb4_J401104")
                    wRec &= "," & OcmdDr("tb4_J401204")
                    wRec &= "," & OcmdDr("tb4_J401304")
                    wRec &= "," & OcmdDr("tb4_J401404")
                    wRec &= "," & OcmdDr("tb4_J401504")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb4_J401704"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb4_J401804")
                    wRec &= "," & OcmdDr("tb4_J401904")
                    ' tb4 group 5 starts here at field 267.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb4_J401005")), "", If(OcmdDr("tb4_J401005") <> "", """" & Replace(OcmdDr("tb4_J401005"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb4_J401105")
                    wRec &= "," & OcmdDr("tb4_J401205")
                    wRec &= "," & OcmdDr("tb4_J401305")
                    wRec &= "," & OcmdDr("tb4_J401405")
                    wRec &= "," & OcmdDr("tb4_J401505")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb4_J401705"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb4_J401805")
                    wRec &= "," & OcmdDr("tb4_J401905")
                    ' tb4 group 6 starts here at field 276.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb4_J401006")), "", If(OcmdDr("tb4_J401006") <> "", """" & Replace(OcmdDr("tb4_J401006"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb4_J401106")
                    wRec &= "," & OcmdDr("tb4_J401206")
                    wRec &= "," & OcmdDr("tb4_J401306")
                    wRec &= "," & OcmdDr("tb4_J401406")
                    wRec &= "," & OcmdDr("tb4_J401506")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb4_J401706"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb4_J401806")
                    wRec &= "," & OcmdDr("tb4_J401906")
                    ' tb4 group 7 starts here at field 285.
                    wRec &= "," & If(IsDBNull(OcmdDr("tb4_J401007")), "", If(OcmdDr("tb4_J401007") <> "", """" & Replace(OcmdDr("tb4_J401007"), """", """""") & """", ""))
                    wRec &= "," & OcmdDr("tb4_J401107")
                    wRec &= "," & OcmdDr("tb4_J401207")
                    wRec &= "," & OcmdDr("tb4_J401307")
                    wRec &= "," & OcmdDr("tb4_J401407")
                    wRec &= "," & OcmdDr("tb4_J401507")
                    wRec &= "," & (Fix(Decimal.Parse(CStr(OcmdDr("tb4_J401707"))) * 10000) / 10000).ToString("0.0000")
                    wRec &= "," & OcmdDr("tb4_J401807")
                    ' J401907 is field 293, the last value read from the joined row. Only lookups
                    ' follow.
                    wRec &= "," & OcmdDr("tb4_J401907")
                    ' Seven lookups here, with no J4506, mirroring the J45xx header fields.
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J4501", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    ' J4502 is field 295. The line ends with J4509 at field 300, with no trailing
                    ' comma.
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J4502", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J4503", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J4504", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J4505", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J4508", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))
                    ' This is the last append. wRec now holds 300 fields separated by 299 commas
                    ' before it goes through CNM_CUT.
                    wRec &= "," & CStr(Refer2("JISY09F22A", "J4509", "NENDO='" & OcmdDr("tb1_NENDO") & "' AND " & "TCD" & "=" & OcmdDr("tb1_TCD") & " AND " & "HCD" & "=" & OcmdDr("tb1_HCD")))

                    '----------------------------------------
                    'データ出力
                    '----------------------------------------
                    Fs.WriteLine(CNM_CUT(wRec))    'データレイアウトの差異に関係なく出力
                    ' Counts data lines only; the header is not included.
                    cnt = cnt + 1

                End While

            End If

            ' Close flushes any lines still in the writer's buffer to the file. Until it runs,
            ' lines already passed to WriteLine may not be on disk yet.
            Fs.Close()
            ' This is cleared only after Close succeeds. If Close throws, the Finally tries to
            ' close the writer again.
            fst = False

        Catch ex As Exception
            ' The Finally still runs after this rethrow. Lines already written stay in the file,
            ' and their count is still added to JISCNT. The method name is prefixed to the
            ' message, and the original exception is kept as the inner exception.
            Throw New Exception("JY08022F1CV " & ex.Message, ex)
        Finally

            ' If this second Close throws, its exception replaces the one rethrown by the Catch.
            ' The rest of the Finally, meaning the delete, the JISCNT update and the reader
            ' disposal, then does not run.
            If fst Then
                ' Reached only when the normal close was skipped by an exception.
                Fs.Close()
            End If

            'データの無いファイルは削除
            If cnt = 0 And File.Exists(pPATH) = True Then
                ' A file that got no data line is deleted, so a header-only file is never left
                ' behind. This also runs when an exception struck before the first row was
                ' written, so that failure leaves no file at all.
                System.IO.File.Delete(pPATH)
            Else
                ' This is reached when at least one line was written, or when cnt is 0 but no file
                ' exists, in which case it adds 0.
                JISCNT += cnt
            End If

            ' An exception thrown earlier in this Finally, by the second Close or by File.Delete,
            ' would skip this disposal.
            If Not (OcmdDr Is Nothing) Then
                ' The reader is disposed on both the normal and the exception path. This happens
                ' after the output file has been closed or deleted.
                OcmdDr.Dispose()
            End If

        End Try

        '----------------------------------------
        '戻り値
        '----------------------------------------
        Return True

    End Function

End Class
