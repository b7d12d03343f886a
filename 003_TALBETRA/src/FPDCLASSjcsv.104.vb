' Exports one CSV report: a single SQL statement joins four detail tables on HCD, NENDO and TCD,
' and each joined row becomes one line that mixes reader values with per-row lookups through
' Refer, Refer2 and GetWareki2. The StreamWriter is opened first and a header line is written. The
' data lines follow, and the Finally then uses the data-line count to decide whether to delete the
' file or add the count to JISCNT. The SELECT list, the header and the row builder have to stay in
' step column by column, because nothing in the code checks that they line up. Option Strict Off
' is what lets the Object values from the reader go straight into Decimal.Parse, Replace and the
' <> comparisons without explicit conversions.
Option Strict Off

Imports System.Text
Imports System.IO


Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes a header line, then one CSV line per joined row of JISYFINP1 to JISYFINP4, to pPATH
    ''' in code page 932. Each line adds the insurer name from 保険者マスタ and summary columns from
    ''' JISY09F32. The function returns True on success and throws on failure. A run that writes no
    ''' data rows leaves no file; otherwise its row count is added to JISCNT.
    ''' </summary>
    Public Function JY08031F1CV(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' RS01 starts as Nothing so the Finally can tell whether DBJ.ExecuteSql2 ever returned a
        ' reader. If the header write or the query fails first, the variable is still Nothing and
        ' the Dispose call is skipped.
        Dim RS01 As System.Data.Odbc.OdbcDataReader = Nothing
        ' The whole statement is assembled in strSQL before any database call. A mistake in the
        ' column text therefore shows up only when ExecuteSql2 runs, and by then the header line
        ' has already been written to pPATH.
        Dim strSQL As String = ""
        ' strDAT is reused. It first holds the header, then it is cleared and rebuilt for every
        ' reader row, and each complete line is written with a single WriteLine call.
        Dim strDAT As String = ""
        ' In the Finally, a True value can only mean that the Try was left before its normal
        ' Close, which is to say by an exception.
        Dim OpenFlg As Boolean = False
        ' This count decides in the Finally whether the file is deleted or its rows are added to
        ' JISCNT.
        Dim WriteRecCount As Integer = 0

        ' Only the first column is appended without a leading comma, and every later piece starts
        ' with ",". A column inserted anywhere else must keep that leading comma. A column
        ' inserted first must drop it, and the old first column then needs one.
        strSQL = "SELECT "

        ' TCD, NENDO and HCD are selected for the first columns and for the lookup conditions. TCD
        ' never appears in the output itself; it is used only to key the lookups.
        strSQL &= " tb1.TCD As tb1_TCD"
        ' tb1_NENDO is used in two ways for each row. GetWareki2 turns it into the 年度 field, and
        ' it is concatenated in single quotes into every Refer2 condition. Only tb1's key columns
        ' are selected.
        strSQL &= ",tb1.NENDO As tb1_NENDO"
        ' tb1_HCD goes raw into every lookup condition but is padded through Val and "000" for the
        ' 保険者番号 field. The printed code and the code in the conditions can therefore differ in
        ' form: a raw 7 prints as 007, while the conditions still read HCD=7.
        strSQL &= ",tb1.HCD As tb1_HCD"
        ' Each alias is the column name with the table alias and an underscore in front. The row
        ' builder finds values only by these alias strings, so renaming an alias without changing
        ' the matching RS01.Item call makes that call fail at run time.
        strSQL &= ",tb1.J101001 As tb1_J101001"
        strSQL &= ",tb1.J101101 As tb1_J101101"
        strSQL &= ",tb1.J101201 As tb1_J101201"
        strSQL &= ",tb1.J101301 As tb1_J101301"
        strSQL &= ",tb1.J101401 As tb1_J101401"
        strSQL &= ",tb1.J101501 As tb1_J101501"
        ' J101601 is field 6 of group 1. Tables 1 and 2 carry field 6 in every group, which makes
        ' their groups ten columns wide.
        strSQL &= ",tb1.J101601 As tb1_J101601"
        ' J101701 is field 7, the column the row builder passes through Decimal.Parse and
        ' truncates. Every joined row must therefore hold a parseable value here, or the export
        ' stops at that row.
        strSQL &= ",tb1.J101701 As tb1_J101701"
        strSQL &= ",tb1.J101801 As tb1_J101801"
        strSQL &= ",tb1.J101901 As tb1_J101901"
        ' Group 2 starts again at field 0. The SELECT lists fields 0 to 9 of one group before
        ' moving to the next, which is the order the header and the row builder also follow.
        strSQL &= ",tb1.J101002 As tb1_J101002"
        strSQL &= ",tb1.J101102 As tb1_J101102"
        strSQL &= ",tb1.J101202 As tb1_J101202"
        strSQL &= ",tb1.J101302 As tb1_J101302"
        strSQL &= ",tb1.J101402 As tb1_J101402"
        strSQL &= ",tb1.J101502 As tb1_J101502"
        strSQL &= ",tb1.J101602 As tb1_J101602"
        strSQL &= ",tb1.J101702 As tb1_J101702"
        strSQL &= ",tb1.J101802 As tb1_J101802"
        strSQL &= ",tb1.J101902 As tb1_J101902"
        strSQL &= ",tb1.J101003 As tb1_J101003"
        strSQL &= ",tb1.J101103 As tb1_J101103"
        strSQL &= ",tb1.J101203 As tb1_J101203"
        strSQL &= ",tb1.J101303 As tb1_J101303"
        strSQL &= ",tb1.J101403 As tb1_J101403"
        strSQL &= ",tb1.J101503 As tb1_J101503"
        strSQL &= ",tb1.J101603 As tb1_J101603"
        strSQL &= ",tb1.J101703 As tb1_J101703"
        strSQL &= ",tb1.J101803 As tb1_J101803"
        strSQL &= ",tb1.J101903 As tb1_J101903"
        strSQL &= ",tb1.J101004 As tb1_J101004"
        strSQL &= ",tb1.J101104 As tb1_J101104"
        strSQL &= ",tb1.J101204 As tb1_J101204"
        strSQL &= ",tb1.J101304 As tb1_J101304"
        strSQL &= ",tb1.J101404 As tb1_J101404"
        strSQL &= ",tb1.J101504 As tb1_J101504"
        strSQL &= ",tb1.J101604 As tb1_J101604"
        strSQL &= ",tb1.J101704 As tb1_J101704"
        strSQL &= ",tb1.J101804 As tb1_J101804"
        strSQL &= ",tb1.J101904 As tb1_J101904"
        strSQL &= ",tb1.J101005 As tb1_J101005"
        strSQL &= ",tb1.J101105 As tb1_J101105"
        strSQL &= ",tb1.J101205 As tb1_J101205"
        strSQL &= ",tb1.J101305 As tb1_J101305"
        strSQL &= ",tb1.J101405 As tb1_J101405"
        strSQL &= ",tb1.J101505 As tb1_J101505"
        strSQL &= ",tb1.J101605 As tb1_J101605"
        strSQL &= ",tb1.J101705 As tb1_J101705"
        strSQL &= ",tb1.J101805 As tb1_J101805"
        strSQL &= ",tb1.J101905 As tb1_J101905"
        strSQL &= ",tb1.J101006 As tb1_J101006"
        strSQL &= ",tb1.J101106 As tb1_J101106"
        strSQL &= ",tb1.J101206 As tb1_J101206"
        strSQL &= ",tb1.J101306 As tb1_J101306"
        strSQL &= ",tb1.J101406 As tb1_J101406"
        strSQL &= ",tb1.J101506 As tb1_J101506"
        strSQL &= ",tb1.J101606 As tb1_J101606"
        strSQL &= ",tb1.J101706 As tb1_J101706"
        strSQL &= ",tb1.J101806 As tb1_J101806"
        strSQL &= ",tb1.J101906 As tb1_J101906"
        strSQL &= ",tb1.J101007 As tb1_J101007"
        strSQL &= ",tb1.J101107 As tb1_J101107"
        strSQL &= ",tb1.J101207 As tb1_J101207"
        strSQL &= ",tb1.J101307 As tb1_J101307"
        strSQL &= ",tb1.J101407 As tb1_J101407"
        strSQL &= ",tb1.J101507 As tb1_J101507"
        strSQL &= ",tb1.J101607 As tb1_J101607"
        strSQL &= ",tb1.J101707 As tb1_J101707"
        strSQL &= ",tb1.J101807 As tb1_J101807"
        ' J101907 closes table 1. Its seven groups of ten give the 70 tb1 detail columns, which
        ' the row builder follows with eight summary values looked up one by one in JISY09F32.
        strSQL &= ",tb1.J101907 As tb1_J101907"
        ' Table 2 has exactly the same shape as table 1, with J2 in place of J1 in both the column
        ' names and the aliases. The row builder emits its eight J25xx summaries only after all 70
        ' of these columns.
        strSQL &= ",tb2.J201001 As tb2_J201001"
        strSQL &= ",tb2.J201101 As tb2_J201101"
        strSQL &= ",tb2.J201201 As tb2_J201201"
        strSQL &= ",tb2.J201301 As tb2_J201301"
        strSQL &= ",tb2.J201401 As tb2_J201401"
        strSQL &= ",tb2.J201501 As tb2_J201501"
        strSQL &= ",tb2.J201601 As tb2_J201601"
        strSQL &= ",tb2.J201701 As tb2_J201701"
        strSQL &= ",tb2.J201801 As tb2_J201801"
        strSQL &= ",tb2.J201901 As tb2_J201901"
        strSQL &= ",tb2.J201002 As tb2_J201002"
        strSQL &= ",tb2.J201102 As tb2_J201102"
        strSQL &= ",tb2.J201202 As tb2_J201202"
        strSQL &= ",tb2.J201302 As tb2_J201302"
        strSQL &= ",tb2.J201402 As tb2_J201402"
        strSQL &= ",tb2.J201502 As tb2_J201502"
        strSQL &= ",tb2.J201602 As tb2_J201602"
        strSQL &= ",tb2.J201702 As tb2_J201702"
        strSQL &= ",tb2.J201802 As tb2_J201802"
        strSQL &= ",tb2.J201902 As tb2_J201902"
        strSQL &= ",tb2.J201003 As tb2_J201003"
        strSQL &= ",tb2.J201103 As tb2_J201103"
        strSQL &= ",tb2.J201203 As tb2_J201203"
        strSQL &= ",tb2.J201303 As tb2_J201303"
        strSQL &= ",tb2.J201403 As tb2_J201403"
        strSQL &= ",tb2.J201503 As tb2_J201503"
        strSQL &= ",tb2.J201603 As tb2_J201603"
        strSQL &= ",tb2.J201703 As tb2_J201703"
        strSQL &= ",tb2.J201803 As tb2_J201803"
        strSQL &= ",tb2.J201903 As tb2_J201903"
        strSQL &= ",tb2.J201004 As tb2_J201004"
        strSQL &= ",tb2.J201104 As tb2_J201104"
        strSQL &= ",tb2.J201204 As tb2_J201204"
        strSQL &= ",tb2.J201304 As tb2_J201304"
        strSQL &= ",tb2.J201404 As tb2_J201404"
        strSQL &= ",tb2.J201504 As tb2_J201504"
        strSQL &= ",tb2.J201604 As tb2_J201604"
        strSQL &= ",tb2.J201704 As tb2_J201704"
        strSQL &= ",tb2.J201804 As tb2_J201804"
        strSQL &= ",tb2.J201904 As tb2_J201904"
        strSQL &= ",tb2.J201005 As tb2_J201005"
        strSQL &= ",tb2.J201105 As tb2_J201105"
        strSQL &= ",tb2.J201205 As tb2_J201205"
        strSQL &= ",tb2.J201305 As tb2_J201305"
        strSQL &= ",tb2.J201405 As tb2_J201405"
        strSQL &= ",tb2.J201505 As tb2_J201505"
        strSQL &= ",tb2.J201605 As tb2_J201605"
        strSQL &= ",tb2.J201705 As tb2_J201705"
        strSQL &= ",tb2.J201805 As tb2_J201805"
        strSQL &= ",tb2.J201905 As tb2_J201905"
        strSQL &= ",tb2.J201006 As tb2_J201006"
        strSQL &= ",tb2.J201106 As tb2_J201106"
        strSQL &= ",tb2.J201206 As tb2_J201206"
        strSQL &= ",tb2.J201306 As tb2_J201306"
        strSQL &= ",tb2.J201406 As tb2_J201406"
        strSQL &= ",tb2.J201506 As tb2_J201506"
        strSQL &= ",tb2.J201606 As tb2_J201606"
        strSQL &= ",tb2.J201706 As tb2_J201706"
        strSQL &= ",tb2.J201806 As tb2_J201806"
        strSQL &= ",tb2.J201906 As tb2_J201906"
        strSQL &= ",tb2.J201007 As tb2_J201007"
        strSQL &= ",tb2.J201107 As tb2_J201107"
        strSQL &= ",tb2.J201207 As tb2_J201207"
        strSQL &= ",tb2.J201307 As tb2_J201307"
        strSQL &= ",tb2.J201407 As tb2_J201407"
        strSQL &= ",tb2.J201507 As tb2_J201507"
        strSQL &= ",tb2.J201607 As tb2_J201607"
        strSQL &= ",tb2.J201707 As tb2_J201707"
        strSQL &= ",tb2.J201807 As tb2_J201807"
        strSQL &= ",tb2.J201907 As tb2_J201907"
        ' JISYFINP3 and JISYFINP4 have no field 6 in any group, so each of their groups yields
        ' nine columns instead of ten, 63 per table. The header leaves out J3016, J3026 and so on
        ' to match.
        strSQL &= ",tb3.J301001 As tb3_J301001"
        strSQL &= ",tb3.J301101 As tb3_J301101"
        strSQL &= ",tb3.J301201 As tb3_J301201"
        strSQL &= ",tb3.J301301 As tb3_J301301"
        strSQL &= ",tb3.J301401 As tb3_J301401"
        strSQL &= ",tb3.J301501 As tb3_J301501"
        strSQL &= ",tb3.J301701 As tb3_J301701"
        strSQL &= ",tb3.J301801 As tb3_J301801"
        strSQL &= ",tb3.J301901 As tb3_J301901"
        strSQL &= ",tb3.J301002 As tb3_J301002"
        strSQL &= ",tb3.J301102 As tb3_J301102"
        strSQL &= ",tb3.J301202 As tb3_J301202"
        strSQL &= ",tb3.J301302 As tb3_J301302"
        strSQL &= ",tb3.J301402 As tb3_J301402"
        strSQL &= ",tb3.J301502 As tb3_J301502"
        strSQL &= ",tb3.J301702 As tb3_J301702"
        strSQL &= ",tb3.J301802 As tb3_J301802"
        strSQL &= ",tb3.J301902 As tb3_J301902"
        strSQL &= ",tb3.J301003 As tb3_J301003"
        strSQL &= ",tb3.J301103 As tb3_J301103"
        strSQL &= ",tb3.J301203 As tb3_J301203"
        strSQL &= ",tb3.J301303 As tb3_J301303"
        strSQL &= ",tb3.J301403 As tb3_J301403"
        strSQL &= ",tb3.J301503 As tb3_J301503"
        strSQL &= ",tb3.J301703 As tb3_J301703"
        strSQL &= ",tb3.J301803 As tb3_J301803"
        strSQL &= ",tb3.J301903 As tb3_J301903"
        strSQL &= ",tb3.J301004 As tb3_J301004"
        strSQL &= ",tb3.J301104 As tb3_J301104"
        strSQL &= ",tb3.J301204 As tb3_J301204"
        strSQL &= ",tb3.J301304 As tb3_J301304"
        strSQL &= ",tb3.J301404 As tb3_J301404"
        strSQL &= ",tb3.J301504 As tb3_J301504"
        strSQL &= ",tb3.J301704 As tb3_J301704"
        strSQL &= ",tb3.J301804 As tb3_J301804"
        strSQL &= ",tb3.J301904 As tb3_J301904"
        strSQL &= ",tb3.J301005 As tb3_J301005"
        strSQL &= ",tb3.J301105 As tb3_J301105"
        strSQL &= ",tb3.J301205 As tb3_J301205"
        strSQL &= ",tb3.J301305 As tb3_J301305"
        strSQL &= ",tb3.J301405 As tb3_J301405"
        strSQL &= ",tb3.J301505 As tb3_J301505"
        strSQL &= ",tb3.J301705 As tb3_J301705"
        strSQL &= ",tb3.J301805 As tb3_J301805"
        strSQL &= ",tb3.J301905 As tb3_J301905"
        strSQL &= ",tb3.J301006 As tb3_J301006"
        strSQL &= ",tb3.J301106 As tb3_J301106"
        strSQL &= ",tb3.J301206 As tb3_J301206"
        strSQL &= ",tb3.J301306 As tb3_J301306"
        strSQL &= ",tb3.J301406 As tb3_J301406"
        strSQL &= ",tb3.J301506 As tb3_J301506"
        strSQL &= ",tb3.J301706 As tb3_J301706"
        strSQL &= ",tb3.J301806 As tb3_J301806"
        strSQL &= ",tb3.J301906 As tb3_J301906"
        strSQL &= ",tb3.J301007 As tb3_J301007"
        strSQL &= ",tb3.J301107 As tb3_J301107"
        strSQL &= ",tb3.J301207 As tb3_J301207"
        strSQL &= ",tb3.J301307 As tb3_J301307"
        strSQL &= ",tb3.J301407 As tb3_J301407"
        strSQL &= ",tb3.J301507 As tb3_J301507"
        strSQL &= ",tb3.J301707 As tb3_J301707"
        strSQL &= ",tb3.J301807 As tb3_J301807"
        strSQL &= ",tb3.J301907 As tb3_J301907"
        ' Table 4 copies table 3's shape, with field 6 missing in every group, under the J4 prefix
        ' and tb4_ aliases.
        strSQL &= ",tb4.J401001 As tb4_J401001"
        strSQL &= ",tb4.J401101 As tb4_J401101"
        strSQL &= ",tb4.J401201 As tb4_J401201"
        strSQL &= ",tb4.J401301 As tb4_J401301"
        strSQL &= ",tb4.J401401 As tb4_J401401"
        strSQL &= ",tb4.J401501 As tb4_J401501"
        strSQL &= ",tb4.J401701 As tb4_J401701"
        strSQL &= ",tb4.J401801 As tb4_J401801"
        strSQL &= ",tb4.J401901 As tb4_J401901"
        strSQL &= ",tb4.J401002 As tb4_J401002"
        strSQL &= ",tb4.J401102 As tb4_J401102"
        strSQL &= ",tb4.J401202 As tb4_J401202"
        strSQL &= ",tb4.J401302 As tb4_J401302"
        strSQL &= ",tb4.J401402 As tb4_J401402"
        strSQL &= ",tb4.J401502 As tb4_J401502"
        strSQL &= ",tb4.J401702 As tb4_J401702"
        strSQL &= ",tb4.J401802 As tb4_J401802"
        strSQL &= ",tb4.J401902 As tb4_J401902"
        strSQL &= ",tb4.J401003 As tb4_J401003"
        strSQL &= ",tb4.J401103 As tb4_J401103"
        strSQL &= ",tb4.J401203 As tb4_J401203"
        strSQL &= ",tb4.J401303 As tb4_J401303"
        strSQL &= ",tb4.J401403 As tb4_J401403"
        strSQL &= ",tb4.J401503 As tb4_J401503"
        strSQL &= ",tb4.J401703 As tb4_J401703"
        strSQL &= ",tb4.J401803 As tb4_J401803"
        strSQL &= ",tb4.J401903 As tb4_J401903"
        strSQL &= ",tb4.J401004 As tb4_J401004"
        strSQL &= ",tb4.J401104 As tb4_J401104"
        strSQL &= ",tb4.J401204 As tb4_J401204"
        strSQL &= ",tb4.J401304 As tb4_J401304"
        strSQL &= ",tb4.J401404 As tb4_J401404"
        strSQL &= ",tb4.J401504 As tb4_J401504"
        strSQL &= ",tb4.J401704 As tb4_J401704"
        strSQL &= ",tb4.J401804 As tb4_J401804"
        strSQL &= ",tb4.J401904 As tb4_J401904"
        strSQL &= ",tb4.J401005 As tb4_J401005"
        strSQL &= ",tb4.J401105 As tb4_J401105"
        strSQL &= ",tb4.J401205 As tb4_J401205"
        strSQL &= ",tb4.J401305 As tb4_J401305"
        strSQL &= ",tb4.J401405 As tb4_J401405"
        strSQL &= ",tb4.J401505 As tb4_J401505"
        strSQL &= ",tb4.J401705 As tb4_J401705"
        strSQL &= ",tb4.J401805 As tb4_J401805"
        strSQL &= ",tb4.J401905 As tb4_J401905"
        strSQL &= ",tb4.J401006 As tb4_J401006"
        strSQL &= ",tb4.J401106 As tb4_J401106"
        strSQL &= ",tb4.J401206 As tb4_J401206"
        strSQL &= ",tb4.J401306 As tb4_J401306"
        strSQL &= ",tb4.J401406 As tb4_J401406"
        strSQL &= ",tb4.J401506 As tb4_J401506"
        strSQL &= ",tb4.J401706 As tb4_J401706"
        strSQL &= ",tb4.J401806 As tb4_J401806"
        strSQL &= ",tb4.J401906 As tb4_J401906"
        strSQL &= ",tb4.J401007 As tb4_J401007"
        strSQL &= ",tb4.J401107 As tb4_J401107"
        strSQL &= ",tb4.J401207 As tb4_J401207"
        strSQL &= ",tb4.J401307 As tb4_J401307"
        strSQL &= ",tb4.J401407 As tb4_J401407"
        strSQL &= ",tb4.J401507 As tb4_J401507"
        strSQL &= ",tb4.J401707 As tb4_J401707"
        strSQL &= ",tb4.J401807 As tb4_J401807"
        ' This last column has no trailing comma. The FROM text appended next opens with a space,
        ' so the column list and the keyword do not run together.
        strSQL &= ",tb4.J401907 As tb4_J401907"


        ' JISYFINP1 drives the row set. Its NENDO, TCD and HCD feed every lookup in the row
        ' builder.
        strSQL &= " from JISYFINP1 As tb1 "

        ' Rows are matched on HCD, NENDO and TCD. Because these are inner joins, an HCD missing from
        ' any of JISYFINP2 to JISYFINP4 produces no output row.
        strSQL &= " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        ' JISYFINP3 is matched against tb1's keys rather than tb2's. Because all three columns
        ' must be equal, every row that survives the joins carries one key shared by all four
        ' tables.
        strSQL &= " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' No WHERE clause follows the joins, so the statement covers every year and every insurer
        ' code that is present in all four tables. The output grows with the whole tables rather
        ' than with any single year.
        strSQL &= " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"

        ' Rows come out grouped by year, then by insurer code within each year.
        strSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The function either returns True or throws. False is set first, but no path returns it.
        JY08031F1CV = False
        ' Code page 932 is the Windows form of Shift-JIS. Characters it cannot represent are
        ' replaced rather than raising an error.
        Dim sjis_enc As Encoding = Encoding.GetEncoding(932)
        ' Passing False overwrites any existing file at pPATH. The writer is created before the
        ' Try, so a bad path or a locked file throws here unwrapped. In that case the Finally
        ' below does not run.
        Dim sw As StreamWriter = New StreamWriter(pPATH, False, sjis_enc)

        ' OpenFlg tells the Finally whether the writer still needs closing. It is true from here
        ' until the normal Close at the end of the Try.
        OpenFlg = True
        ' Everything from here on runs under this Try, the header write included. Any failure
        ' after the file was created therefore passes through the Catch wrapper and through the
        ' Finally's close, delete and count logic.
        Try
            '       ###　ヘッダ出力　###
            strDAT = ""
            ' The header and the data rows must list the same columns in the same order. That
            ' order is 年度, 保険者番号, 保険者名 and J0151, then for each table its detail columns followed
            ' by its JISY09F32 summary columns, 300 fields in all. Header J10gf holds field f of
            ' group g, which the SELECT reads as J101f0g; for example, J1017 is J101701 and J1023
            ' is J101302. Adding or dropping a column needs matching edits in the SELECT list,
            ' this header and the row builder.
            strDAT &= ControlChars.Quote & "年度" & ControlChars.Quote
            ' 保険者番号 heads the padded HCD value. The header quotes every name, but the data lines
            ' quote only the year, a non-empty insurer name and non-empty field-0 values.
            strDAT &= "," & ControlChars.Quote & "保険者番号" & ControlChars.Quote
            ' 保険者名 is filled from 保険者マスタ with a key of TCD and HCD alone, so a given pair gets the
            ' same name in the row of every year it appears in.
            strDAT &= "," & ControlChars.Quote & "保険者名" & ControlChars.Quote
            ' J0151 is output column 4. It is the first JISY09F32 value and the only summary that
            ' is formatted, to eight decimals. It stands before the tb1 detail columns, apart from
            ' the other summaries, which come after each table.
            strDAT &= "," & ControlChars.Quote & "J0151" & ControlChars.Quote
            ' J1010 is output column 5 and is filled from tb1_J101001, field 0 of group 1. Table
            ' 1's groups take columns 5 to 74, ten per group.
            strDAT &= "," & ControlChars.Quote & "J1010" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1011" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1012" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1013" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1014" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1015" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1016" & ControlChars.Quote
            ' J1017 is output column 12 and lines up with the truncated tb1_J101701. This column
            ' therefore always has exactly four decimals; for example, 2.5 prints as 2.5000.
            strDAT &= "," & ControlChars.Quote & "J1017" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1018" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1019" & ControlChars.Quote
            ' J1020 starts group 2. From here each block of ten names, J10g0 to J10g9, matches one
            ' group of the SELECT list, and group 7 ends at J1079.
            strDAT &= "," & ControlChars.Quote & "J1020" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1021" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1022" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1023" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1024" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1025" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1026" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1027" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1028" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1029" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1030" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1031" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1032" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1033" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1034" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1035" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1036" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1037" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1038" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1039" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1040" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1041" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1042" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1043" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1044" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1045" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1046" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1047" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1048" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1049" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1050" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1051" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1052" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1053" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1054" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1055" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1056" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1057" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1058" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1059" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1060" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1061" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1062" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1063" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1064" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1065" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1066" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1067" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1068" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1069" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1070" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1071" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1072" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1073" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1074" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1075" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1076" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1077" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1078" & ControlChars.Quote
            ' J1079 is output column 74, the last tb1 detail column, filled from tb1_J101907.
            strDAT &= "," & ControlChars.Quote & "J1079" & ControlChars.Quote
            ' J1507 is absent here and in the row builder. The summaries of tables 3 and 4 also
            ' skip 6, so they run 01 to 05, then 08 and 09.
            strDAT &= "," & ControlChars.Quote & "J1501" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1502" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1503" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1504" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1505" & ControlChars.Quote
            ' J1506 is followed directly by J1508. These eight J15xx names are output columns 75
            ' to 82, and they match, in the same order, the eight Refer2 calls that come after
            ' tb1's last group in the row builder.
            strDAT &= "," & ControlChars.Quote & "J1506" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1508" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J1509" & ControlChars.Quote
            ' J2010 is output column 83 and starts table 2's seventy names, built exactly like
            ' J1010 to J1079.
            strDAT &= "," & ControlChars.Quote & "J2010" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2011" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2012" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2013" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2014" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2015" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2016" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2017" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2018" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2019" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2020" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2021" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2022" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2023" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2024" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2025" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2026" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2027" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2028" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2029" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2030" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2031" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2032" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2033" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2034" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2035" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2036" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2037" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2038" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2039" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2040" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2041" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2042" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2043" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2044" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2045" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2046" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2047" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2048" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2049" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2050" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2051" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2052" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2053" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2054" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2055" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2056" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2057" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2058" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2059" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2060" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2061" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2062" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2063" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2064" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2065" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2066" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2067" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2068" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2069" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2070" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2071" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2072" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2073" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2074" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2075" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2076" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2077" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2078" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2079" & ControlChars.Quote
            ' J2501 to J2509 are table 2's summary names, output columns 153 to 160, with 07 left
            ' out as for table 1.
            strDAT &= "," & ControlChars.Quote & "J2501" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2502" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2503" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2504" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2505" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2506" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2508" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J2509" & ControlChars.Quote
            ' J3010 is output column 161 and starts table 3's 63 names. Group g runs from J30g0 to
            ' J30g9 with J30g6 left out, so the group-2 block begins at J3020 right after J3019.
            strDAT &= "," & ControlChars.Quote & "J3010" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3011" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3012" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3013" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3014" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3015" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3017" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3018" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3019" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3020" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3021" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3022" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3023" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3024" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3025" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3027" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3028" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3029" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3030" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3031" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3032" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3033" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3034" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3035" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3037" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3038" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3039" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3040" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3041" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3042" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3043" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3044" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3045" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3047" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3048" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3049" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3050" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3051" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3052" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3053" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3054" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3055" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3057" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3058" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3059" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3060" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3061" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3062" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3063" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3064" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3065" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3067" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3068" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3069" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3070" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3071" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3072" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3073" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3074" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3075" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3077" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3078" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3079" & ControlChars.Quote
            ' J3501 to J3509 are seven names, output columns 224 to 230, with both 06 and 07
            ' absent. They match the seven J35xx Refer2 calls.
            strDAT &= "," & ControlChars.Quote & "J3501" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3502" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3503" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3504" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3505" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3508" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J3509" & ControlChars.Quote
            ' J4010 is output column 231 and begins table 4, laid out like table 3.
            strDAT &= "," & ControlChars.Quote & "J4010" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4011" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4012" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4013" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4014" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4015" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4017" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4018" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4019" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4020" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4021" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4022" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4023" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4024" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4025" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4027" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4028" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4029" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4030" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4031" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4032" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4033" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4034" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4035" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4037" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4038" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4039" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4040" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4041" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4042" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4043" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4044" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4045" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4047" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4048" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4049" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4050" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4051" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4052" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4053" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4054" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4055" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4057" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4058" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4059" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4060" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4061" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4062" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4063" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4064" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4065" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4067" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4068" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4069" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4070" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4071" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4072" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4073" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4074" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4075" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4077" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4078" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4079" & ControlChars.Quote
            ' J4501 onward are the last seven names, output columns 294 to 300. They match the
            ' J45xx lookups that close each data line.
            strDAT &= "," & ControlChars.Quote & "J4501" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4502" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4503" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4504" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4505" & ControlChars.Quote
            strDAT &= "," & ControlChars.Quote & "J4508" & ControlChars.Quote
            ' J4509 is the 300th name. Each data line also ends with the J4509 lookup, so the
            ' header and the data lines finish on the same column.
            strDAT &= "," & ControlChars.Quote & "J4509" & ControlChars.Quote
            ' The header goes out through the same writer and encoding as the data and ends with
            ' the writer's default line terminator. It is written before the query runs, so an
            ' empty or failed query still leaves a file on disk for the Finally to remove.
            sw.WriteLine(strDAT)

            ' If the query returns no rows, only the header has been written, and the Finally
            ' deletes the file.
            RS01 = DBJ.ExecuteSql2(strSQL, -1)
            ' With no rows, the loop is skipped, and the file holds only the header until the
            ' Finally removes it.
            If RS01.HasRows = True Then

                ' Each Read moves to the next joined row in NENDO, then HCD, order. Refer, Refer2
                ' and GetWareki2 all run while this reader is still open and positioned on that
                ' row.
                While RS01.Read = True

                    ' Clearing the buffer here keeps the previous row's fields out of the new
                    ' line. Each line is assembled in full before it is written.
                    strDAT = ""
                    ' The year is passed through GetWareki2 with the pattern shown, and the result
                    ' is written quoted as text.
                    strDAT &= ControlChars.Quote & GetWareki2(RS01.Item("tb1_NENDO"), "ggJJ年度") & ControlChars.Quote

                    ' Val takes the leading number of HCD, and ToString pads it to at least three
                    ' digits. For example, 7 gives 007, 1234 stays 1234, 12.6 rounds to 013, and
                    ' text with no leading digits gives 000. This field is not quoted.
                    strDAT &= "," & Val(RS01.Item("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same condition, once to test for a name and
                    ' once to write it. An empty result leaves the name field blank and unquoted;
                    ' otherwise the name is wrapped in quotes. The condition uses TCD and HCD
                    ' only, not the year.
                    strDAT &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD")) <> "", ControlChars.Quote & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD")), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")
                    ' J0151 uses the same truncation, but at eight decimals. For example,
                    ' 0.123456789 × 100000000 = 12345678.9, Fix keeps 12345678, and the field
                    ' prints as 0.12345678. Decimal.Parse needs Refer2 to return numeric text;
                    ' anything else throws and ends the export.
                    strDAT &= "," & (Fix(Decimal.Parse(Refer2("JISY09F32", "J0151", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))) * 100000000) / 100000000).ToString("0.00000000")
                    ' Field 0 of each group is written as quoted text. The DBNull test comes
                    ' first, so the inner comparison only ever sees a real value. NULL and empty
                    ' text both give an empty, unquoted field.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb1_J101001")), "", If(RS01.Item("tb1_J101001") <> "", ControlChars.Quote & Replace(RS01.Item("tb1_J101001"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    ' The remaining fields of a group are appended as the reader returns them,
                    ' with no quoting or formatting. Their text therefore depends on the column
                    ' type and the current culture.
                    strDAT = strDAT & "," & RS01.Item("tb1_J101101")
                    ' Fields 2 to 6 of a group are appended exactly like field 1. Within a group
                    ' only field 0, which is quoted, and field 7, which is truncated, are treated
                    ' differently.
                    strDAT = strDAT & "," & RS01.Item("tb1_J101201")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101301")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101401")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101501")
                    ' J101601 is the last raw field before the truncated one. In tb3 and tb4,
                    ' where field 6 does not exist, field 5 takes this place.
                    strDAT = strDAT & "," & RS01.Item("tb1_J101601")
                    ' This truncates toward zero at four decimals instead of rounding, then pads
                    ' to exactly four places. For example, 3.14159 becomes 31415.9, Fix keeps
                    ' 31415, and the field prints as 3.1415. Likewise 0.99999 prints as 0.9999,
                    ' not 1.0000, and -1.23456 prints as -1.2345. Decimal.Parse reads the value as
                    ' text in the current culture, so a NULL or non-numeric value throws and
                    ' aborts the whole export. The same pattern repeats for field 7 of every group
                    ' in all four tables.
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb1_J101701")) * 10000) / 10000).ToString("0.0000")
                    ' Fields 8 and 9 follow the truncated value without formatting and close the
                    ' group at ten columns, output columns 13 and 14 for group 1.
                    strDAT = strDAT & "," & RS01.Item("tb1_J101801")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101901")
                    ' Group 2 starts here and fills output columns 15 to 24. Quotes inside a
                    ' field-0 value are doubled, so the text ab"c is built as "ab""c" before
                    ' CNM_CUT sees the line.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb1_J101002")), "", If(RS01.Item("tb1_J101002") <> "", ControlChars.Quote & Replace(RS01.Item("tb1_J101002"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb1_J101102")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101202")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101302")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101402")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101502")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101602")
                    ' Values with four or fewer decimals pass through unchanged apart from
                    ' padding. For example, 2.5 becomes 25000, Fix keeps 25000, and the field
                    ' prints as 2.5000 in output column 22.
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb1_J101702")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101802")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101902")
                    ' Group 3 fills output columns 25 to 34 under headers J1030 to J1039, and its
                    ' truncated tb1_J101703 lands in column 32.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb1_J101003")), "", If(RS01.Item("tb1_J101003") <> "", ControlChars.Quote & Replace(RS01.Item("tb1_J101003"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb1_J101103")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101203")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101303")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101403")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101503")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101603")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb1_J101703")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101803")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101903")
                    ' Group 4 fills output columns 35 to 44 under J1040 to J1049, with the
                    ' truncated value in column 42.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb1_J101004")), "", If(RS01.Item("tb1_J101004") <> "", ControlChars.Quote & Replace(RS01.Item("tb1_J101004"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb1_J101104")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101204")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101304")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101404")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101504")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101604")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb1_J101704")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101804")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101904")
                    ' Group 5 fills output columns 45 to 54 under J1050 to J1059, with the
                    ' truncated value in column 52.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb1_J101005")), "", If(RS01.Item("tb1_J101005") <> "", ControlChars.Quote & Replace(RS01.Item("tb1_J101005"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb1_J101105")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101205")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101305")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101405")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101505")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101605")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb1_J101705")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101805")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101905")
                    ' Group 6 fills output columns 55 to 64 under J1060 to J1069. Field 0 is read
                    ' from tb1_J101006, field 0 of group 6, not from a field-6 column.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb1_J101006")), "", If(RS01.Item("tb1_J101006") <> "", ControlChars.Quote & Replace(RS01.Item("tb1_J101006"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb1_J101106")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101206")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101306")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101406")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101506")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101606")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb1_J101706")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101806")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101906")
                    ' Group 7 fills output columns 65 to 74 under J1070 to J1079, with the
                    ' truncated tb1_J101707 in column 72.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb1_J101007")), "", If(RS01.Item("tb1_J101007") <> "", ControlChars.Quote & Replace(RS01.Item("tb1_J101007"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb1_J101107")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101207")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101307")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101407")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101507")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101607")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb1_J101707")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb1_J101807")
                    ' tb1_J101907 is the 70th tb1 detail value, so the line now holds 74 fields:
                    ' the four leading ones plus table 1's seven groups.
                    strDAT = strDAT & "," & RS01.Item("tb1_J101907")
                    ' Each summary column is a separate Refer2 query keyed on NENDO, TCD and HCD.
                    ' Counting J0151, every output row issues 31 lookups against JISY09F32 and two
                    ' against 保険者マスタ. NENDO goes in single quotes while TCD and HCD are written
                    ' bare. A change to the key has to be repeated in every one of these calls.
                    ' These summary values are appended as returned, without truncation.
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J1501", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    ' Every lookup rebuilds the same condition text from the current row. For
                    ' NENDO 2020, TCD 1 and HCD 7, it reads NENDO='2020' AND TCD=1 AND HCD=7, and
                    ' only the column name changes from call to call.
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J1502", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J1503", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J1504", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J1505", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J1506", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J1508", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    ' J1509 is the 82nd field (4 + 70 + 8), and tb2's first value follows
                    ' immediately.
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J1509", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    ' tb2 is laid out like tb1: seven groups of ten fields, field 0 quoted, field
                    ' 7 truncated to four decimals. Its eight summary columns follow the groups.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb2_J201001")), "", If(RS01.Item("tb2_J201001") <> "", ControlChars.Quote & Replace(RS01.Item("tb2_J201001"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb2_J201101")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201201")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201301")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201401")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201501")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201601")
                    ' Field 7 of tb2 gets the same four-decimal truncation as tb1. A NULL or
                    ' non-numeric value here aborts the export.
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb2_J201701")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201801")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201901")
                    ' tb2 group 2 fills output columns 93 to 102 under J2020 to J2029, and its
                    ' truncated tb2_J201702 is column 100.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb2_J201002")), "", If(RS01.Item("tb2_J201002") <> "", ControlChars.Quote & Replace(RS01.Item("tb2_J201002"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb2_J201102")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201202")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201302")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201402")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201502")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201602")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb2_J201702")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201802")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201902")
                    ' tb2 group 3 fills output columns 103 to 112, with the truncated value in
                    ' column 110.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb2_J201003")), "", If(RS01.Item("tb2_J201003") <> "", ControlChars.Quote & Replace(RS01.Item("tb2_J201003"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb2_J201103")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201203")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201303")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201403")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201503")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201603")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb2_J201703")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201803")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201903")
                    ' tb2 group 4 fills output columns 113 to 122, with the truncated value in
                    ' column 120.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb2_J201004")), "", If(RS01.Item("tb2_J201004") <> "", ControlChars.Quote & Replace(RS01.Item("tb2_J201004"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb2_J201104")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201204")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201304")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201404")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201504")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201604")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb2_J201704")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201804")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201904")
                    ' tb2 group 5 fills output columns 123 to 132, with the truncated value in
                    ' column 130.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb2_J201005")), "", If(RS01.Item("tb2_J201005") <> "", ControlChars.Quote & Replace(RS01.Item("tb2_J201005"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb2_J201105")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201205")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201305")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201405")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201505")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201605")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb2_J201705")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201805")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201905")
                    ' tb2 group 6 fills output columns 133 to 142, with the truncated value in
                    ' column 140.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb2_J201006")), "", If(RS01.Item("tb2_J201006") <> "", ControlChars.Quote & Replace(RS01.Item("tb2_J201006"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb2_J201106")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201206")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201306")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201406")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201506")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201606")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb2_J201706")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201806")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201906")
                    ' tb2 group 7 fills output columns 143 to 152 under J2070 to J2079, with the
                    ' truncated value in column 150.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb2_J201007")), "", If(RS01.Item("tb2_J201007") <> "", ControlChars.Quote & Replace(RS01.Item("tb2_J201007"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb2_J201107")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201207")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201307")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201407")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201507")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201607")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb2_J201707")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb2_J201807")
                    ' tb2_J201907 ends table 2's detail values at field 152 of the line.
                    strDAT = strDAT & "," & RS01.Item("tb2_J201907")
                    ' Table 2's summaries are keyed on the tb1 columns just as table 1's are. The
                    ' join conditions make those equal to tb2's own keys, which is why no tb2 key
                    ' column is selected.
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J2501", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J2502", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J2503", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J2504", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J2505", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J2506", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J2508", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    ' After J2509 the line holds 160 fields.
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J2509", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    ' tb3 groups have no field 6, so the truncated field 7 follows field 5
                    ' directly. Each group is nine columns, and its seven summary columns follow
                    ' the groups.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb3_J301001")), "", If(RS01.Item("tb3_J301001") <> "", ControlChars.Quote & Replace(RS01.Item("tb3_J301001"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb3_J301101")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301201")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301301")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301401")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301501")
                    ' In tb3 the truncated field 7 is the seventh value of its group, right after
                    ' field 5, whereas in tb1 it is the eighth. For group 1 that puts it in output
                    ' column 167.
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb3_J301701")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301801")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301901")
                    ' tb3 group 2 fills output columns 170 to 178 under J3020 to J3029 without
                    ' J3026, and its truncated tb3_J301702 is column 176.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb3_J301002")), "", If(RS01.Item("tb3_J301002") <> "", ControlChars.Quote & Replace(RS01.Item("tb3_J301002"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb3_J301102")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301202")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301302")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301402")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301502")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb3_J301702")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301802")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301902")
                    ' tb3 group 3 fills output columns 179 to 187, with the truncated value in
                    ' column 185.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb3_J301003")), "", If(RS01.Item("tb3_J301003") <> "", ControlChars.Quote & Replace(RS01.Item("tb3_J301003"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb3_J301103")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301203")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301303")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301403")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301503")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb3_J301703")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301803")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301903")
                    ' tb3 group 4 fills output columns 188 to 196, with the truncated value in
                    ' column 194.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb3_J301004")), "", If(RS01.Item("tb3_J301004") <> "", ControlChars.Quote & Replace(RS01.Item("tb3_J301004"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb3_J301104")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301204")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301304")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301404")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301504")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb3_J301704")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301804")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301904")
                    ' tb3 group 5 fills output columns 197 to 205, with the truncated value in
                    ' column 203.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb3_J301005")), "", If(RS01.Item("tb3_J301005") <> "", ControlChars.Quote & Replace(RS01.Item("tb3_J301005"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb3_J301105")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301205")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301305")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301405")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301505")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb3_J301705")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301805")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301905")
                    ' tb3 group 6 fills output columns 206 to 214. Its field 0, tb3_J301006, is
                    ' selected and written even though field 6 is missing from every tb3 group.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb3_J301006")), "", If(RS01.Item("tb3_J301006") <> "", ControlChars.Quote & Replace(RS01.Item("tb3_J301006"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb3_J301106")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301206")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301306")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301406")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301506")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb3_J301706")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301806")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301906")
                    ' tb3 group 7 fills output columns 215 to 223 under J3070 to J3079 without
                    ' J3076, with the truncated value in column 221.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb3_J301007")), "", If(RS01.Item("tb3_J301007") <> "", ControlChars.Quote & Replace(RS01.Item("tb3_J301007"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb3_J301107")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301207")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301307")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301407")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301507")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb3_J301707")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb3_J301807")
                    ' tb3_J301907 brings the line to 223 fields, 160 plus 63.
                    strDAT = strDAT & "," & RS01.Item("tb3_J301907")
                    ' These seven calls bring the line to 230 fields, matching J3501 to J3509 in
                    ' the header.
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J3501", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J3502", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J3503", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J3504", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J3505", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J3508", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J3509", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    ' tb4 follows the tb3 layout: nine columns per group with field 7 truncated,
                    ' then seven summary columns.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb4_J401001")), "", If(RS01.Item("tb4_J401001") <> "", ControlChars.Quote & Replace(RS01.Item("tb4_J401001"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb4_J401101")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401201")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401301")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401401")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401501")
                    ' The tb4 group 1 truncated value lands in output column 237. Like every
                    ' field-7 value, it must parse as a Decimal or the whole export stops.
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb4_J401701")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401801")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401901")
                    ' tb4 group 2 fills output columns 240 to 248 under J4020 to J4029 without
                    ' J4026, with the truncated value in column 246.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb4_J401002")), "", If(RS01.Item("tb4_J401002") <> "", ControlChars.Quote & Replace(RS01.Item("tb4_J401002"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb4_J401102")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401202")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401302")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401402")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401502")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb4_J401702")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401802")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401902")
                    ' tb4 group 3 fills output columns 249 to 257, with the truncated value in
                    ' column 255.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb4_J401003")), "", If(RS01.Item("tb4_J401003") <> "", ControlChars.Quote & Replace(RS01.Item("tb4_J401003"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb4_J401103")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401203")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401303")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401403")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401503")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb4_J401703")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401803")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401903")
                    ' tb4 group 4 fills output columns 258 to 266, with the truncated value in
                    ' column 264.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb4_J401004")), "", If(RS01.Item("tb4_J401004") <> "", ControlChars.Quote & Replace(RS01.Item("tb4_J401004"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb4_J401104")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401204")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401304")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401404")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401504")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb4_J401704")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401804")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401904")
                    ' tb4 group 5 fills output columns 267 to 275, with the truncated value in
                    ' column 273.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb4_J401005")), "", If(RS01.Item("tb4_J401005") <> "", ControlChars.Quote & Replace(RS01.Item("tb4_J401005"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb4_J401105")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401205")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401305")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401405")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401505")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb4_J401705")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401805")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401905")
                    ' tb4 group 6 fills output columns 276 to 284, with the truncated value in
                    ' column 282.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb4_J401006")), "", If(RS01.Item("tb4_J401006") <> "", ControlChars.Quote & Replace(RS01.Item("tb4_J401006"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb4_J401106")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401206")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401306")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401406")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401506")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb4_J401706")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401806")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401906")
                    ' tb4 group 7 fills output columns 285 to 293 under J4070 to J4079 without
                    ' J4076, with the truncated value in column 291.
                    strDAT = strDAT & "," & If(IsDBNull(RS01.Item("tb4_J401007")), "", If(RS01.Item("tb4_J401007") <> "", ControlChars.Quote & Replace(RS01.Item("tb4_J401007"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, ""))
                    strDAT = strDAT & "," & RS01.Item("tb4_J401107")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401207")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401307")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401407")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401507")
                    strDAT = strDAT & "," & (Fix(Decimal.Parse(RS01.Item("tb4_J401707")) * 10000) / 10000).ToString("0.0000")
                    strDAT = strDAT & "," & RS01.Item("tb4_J401807")
                    ' tb4_J401907 puts the line at 293 fields.
                    strDAT = strDAT & "," & RS01.Item("tb4_J401907")
                    ' The last seven lookups raise the count to 300, the same number as the
                    ' header's names.
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J4501", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J4502", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J4503", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J4504", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J4505", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J4508", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))
                    ' The line is handed to CNM_CUT and written only after this final lookup
                    ' returns. A lookup or parse that throws anywhere above therefore leaves no
                    ' partial line behind, and WriteRecCount counts only complete lines.
                    strDAT = strDAT & "," & Refer2("JISY09F32", "J4509", "NENDO='" & RS01.Item("tb1_NENDO") & "' AND " & "TCD" & "=" & RS01.Item("tb1_TCD") & " AND " & "HCD" & "=" & RS01.Item("tb1_HCD"))

                    ' The whole data line goes through CNM_CUT before it is written; the header
                    ' line does not.
                    sw.WriteLine(CNM_CUT(strDAT))

                    ' Only data rows are counted, never the header. This is what lets an empty
                    ' result be detected in the Finally.
                    WriteRecCount += 1

                End While

            End If
            ' Closing inside the Try flushes buffered output while no error is pending. Clearing
            ' OpenFlg next keeps the Finally from closing the writer a second time.
            sw.Close()
            ' If Close throws, this assignment is skipped, so OpenFlg stays True and the Finally
            ' tries to close the writer again.
            OpenFlg = False

        Catch ex As Exception
            ' This prefixes the message with the function name and keeps the original as
            ' InnerException. The Finally below still runs before the new exception propagates.
            Throw New Exception("JY08031F1CV " & ex.Message, ex)
        Finally
            ' The writer must be closed before the delete below. On the error path the file is
            ' still open here, and it cannot be removed while the writer holds it.
            If OpenFlg = True Then
                ' Close flushes anything still buffered before it releases the file. On the error
                ' path this means the complete lines written so far reach disk, and the count
                ' check that follows decides whether they stay.
                sw.Close()
            End If
            ' This runs on the error path as well. Only data rows are counted, so a file holding
            ' just the header is deleted. If an exception occurs after at least one row was
            ' written, the partial file stays on disk and its rows are still added to JISCNT
            ' before the wrapped exception leaves the function.
            If WriteRecCount = 0 And File.Exists(pPATH) = True Then
                ' File.Exists guards the Delete in case the file is already gone. With a count of
                ' zero and no file, the Else branch runs instead and adds zero, which leaves
                ' JISCNT unchanged.
                File.Delete(pPATH)
            Else
                ' JISCNT is only added to here and never reset, so over several calls it grows by
                ' the sum of their data rows. For example, calls that write 120 and 45 rows raise
                ' it by 165.
                JISCNT += WriteRecCount
            End If

            ' RS01 stays Nothing if the query itself failed, so it is disposed only when a reader
            ' was obtained.
            If RS01 IsNot Nothing Then
                ' Disposal comes last in the Finally, after the file has been closed and possibly
                ' deleted. The reader stays open through the whole write loop and is released on
                ' both the normal path and the error path.
                RS01.Dispose()
            End If
        End Try

        ' This is reached only when no exception escaped the Try.
        JY08031F1CV = True

    End Function

End Class
