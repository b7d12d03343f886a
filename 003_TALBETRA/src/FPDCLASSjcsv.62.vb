' Exports one CSV built from the four joined tables JISYFINP1 to JISYFINP4. JY070221F1CV builds a
' single SELECT, writes a header line to pPATH in code page 932, then appends one line per joined
' row. Each line also takes values fetched from JISY08KF722 through Refer2 and a name from 保険者マスタ
' through Refer. Header and row must list their 376 cells in the same order, and the row builder
' reads the 345 selected columns by alias. The Finally block closes the writer, deletes a file
' that holds no data line or adds the line count to JISCNT, and disposes the reader; on failure
' the method throws a wrapped exception instead of returning False.
Imports System.Data.Odbc
Imports System.IO
Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 事業年報人数（精神科単科）csv
    ''' </summary>
    Public Function JY070221F1CV(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal g区分 As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever handed back a
        ' reader. If the query call throws before assigning it, the variable stays Nothing and the
        ' Dispose step at the end is skipped instead of failing on a null reference.
        Dim dbWK1 As OdbcDataReader = Nothing
        ' Holds the whole SELECT text, grown by concatenation. Each appended column carries an
        ' alias made of the table prefix, an underscore and the column name, and the row builder
        ' later reads the reader by exactly those alias strings. Renaming an alias here means
        ' changing the matching dbWK1 lookup as well, or the lookup fails at run time.
        Dim mySQLw As String = ""
        ' Row buffer, emptied at the top of each loop pass and then grown cell by cell. By the
        ' time it is written it must hold exactly as many comma-separated cells as the header
        ' line, so that each value lands under its own heading.
        Dim mySWK As String = ""
        ' Tracks whether the StreamWriter still needs closing. It becomes True right after the
        ' writer opens and goes back to False only after the normal-path Close has returned. The
        ' Finally block therefore closes the writer only when the body left early through an
        ' exception.
        Dim myFLG As Boolean = False
        ' Counts the data lines written. A value of zero at the end means the file holds only the
        ' header, and Finally deletes it. Any other value is added to JISCNT, even when an
        ' exception stopped the loop partway through.
        Dim mySU As Integer = 0
        ' Doubles every single quote in g区分 because the value is placed between single quotes in
        ' each Refer2 criteria string. For example, A'B becomes A''B, and the SQL literal 'A''B'
        ' reads back as A'B instead of ending the literal after A. The escaped value is built once
        ' and reused by all 31 Refer2 calls of every line.
        Dim myKBN As String = Replace(g区分, "'", "''")

        ' The column list comes in four runs, one per joined table. Its order here does not decide
        ' the CSV order: the row builder reads each value by alias name, not by position, so the
        ' written order is set only by the mySWK lines further down.
        mySQLw = "SELECT "
        ' TCD, NENDO and HCD are the only key columns selected, and all three are read from tb1.
        ' The row builder uses them for the year cell and the padded HCD cell, and as the criteria
        ' of every Refer and Refer2 lookup.
        mySQLw = mySQLw & " tb1.TCD As tb1_TCD"
        ' NENDO is never written raw to the CSV. It goes through GetWareki2 for the first cell,
        ' and it is placed between single quotes in every JISY08KF722 criteria string, whereas TCD
        ' and HCD are placed there unquoted.
        mySQLw = mySQLw & ",tb1.NENDO As tb1_NENDO"
        ' HCD serves two purposes: it becomes the zero-padded second cell, and it is placed
        ' unquoted into the criteria of both the name lookup and the JISY08KF722 lookups.
        mySQLw = mySQLw & ",tb1.HCD As tb1_HCD"
        ' tb1 columns are named J101, then a field digit from 0 to 9, then a two-digit group
        ' number from 01 to 09. This first run covers group 01. Nine runs of ten give 90 tb1
        ' columns, and the field digit x of group yy later fills the header J10, then the group
        ' digit, then x. For example, J101701 is written under J1017.
        mySQLw = mySQLw & ",tb1.J101001 As tb1_J101001"
        mySQLw = mySQLw & ",tb1.J101101 As tb1_J101101"
        mySQLw = mySQLw & ",tb1.J101201 As tb1_J101201"
        mySQLw = mySQLw & ",tb1.J101301 As tb1_J101301"
        mySQLw = mySQLw & ",tb1.J101401 As tb1_J101401"
        mySQLw = mySQLw & ",tb1.J101501 As tb1_J101501"
        mySQLw = mySQLw & ",tb1.J101601 As tb1_J101601"
        mySQLw = mySQLw & ",tb1.J101701 As tb1_J101701"
        mySQLw = mySQLw & ",tb1.J101801 As tb1_J101801"
        mySQLw = mySQLw & ",tb1.J101901 As tb1_J101901"
        ' Group 02 starts here with the same ten field digits. Every group repeats the same field
        ' layout, which is what lets the row builder give each field digit the same formatting in
        ' every group.
        mySQLw = mySQLw & ",tb1.J101002 As tb1_J101002"
        mySQLw = mySQLw & ",tb1.J101102 As tb1_J101102"
        mySQLw = mySQLw & ",tb1.J101202 As tb1_J101202"
        mySQLw = mySQLw & ",tb1.J101302 As tb1_J101302"
        mySQLw = mySQLw & ",tb1.J101402 As tb1_J101402"
        mySQLw = mySQLw & ",tb1.J101502 As tb1_J101502"
        mySQLw = mySQLw & ",tb1.J101602 As tb1_J101602"
        mySQLw = mySQLw & ",tb1.J101702 As tb1_J101702"
        mySQLw = mySQLw & ",tb1.J101802 As tb1_J101802"
        mySQLw = mySQLw & ",tb1.J101902 As tb1_J101902"
        mySQLw = mySQLw & ",tb1.J101003 As tb1_J101003"
        mySQLw = mySQLw & ",tb1.J101103 As tb1_J101103"
        mySQLw = mySQLw & ",tb1.J101203 As tb1_J101203"
        mySQLw = mySQLw & ",tb1.J101303 As tb1_J101303"
        mySQLw = mySQLw & ",tb1.J101403 As tb1_J101403"
        mySQLw = mySQLw & ",tb1.J101503 As tb1_J101503"
        mySQLw = mySQLw & ",tb1.J101603 As tb1_J101603"
        mySQLw = mySQLw & ",tb1.J101703 As tb1_J101703"
        mySQLw = mySQLw & ",tb1.J101803 As tb1_J101803"
        mySQLw = mySQLw & ",tb1.J101903 As tb1_J101903"
        ' Group 04 of tb1; its cells are written under headings J1040 to J1049, one per field
        ' digit in ascending order.
        mySQLw = mySQLw & ",tb1.J101004 As tb1_J101004"
        mySQLw = mySQLw & ",tb1.J101104 As tb1_J101104"
        mySQLw = mySQLw & ",tb1.J101204 As tb1_J101204"
        mySQLw = mySQLw & ",tb1.J101304 As tb1_J101304"
        mySQLw = mySQLw & ",tb1.J101404 As tb1_J101404"
        mySQLw = mySQLw & ",tb1.J101504 As tb1_J101504"
        mySQLw = mySQLw & ",tb1.J101604 As tb1_J101604"
        mySQLw = mySQLw & ",tb1.J101704 As tb1_J101704"
        mySQLw = mySQLw & ",tb1.J101804 As tb1_J101804"
        mySQLw = mySQLw & ",tb1.J101904 As tb1_J101904"
        mySQLw = mySQLw & ",tb1.J101005 As tb1_J101005"
        mySQLw = mySQLw & ",tb1.J101105 As tb1_J101105"
        mySQLw = mySQLw & ",tb1.J101205 As tb1_J101205"
        mySQLw = mySQLw & ",tb1.J101305 As tb1_J101305"
        mySQLw = mySQLw & ",tb1.J101405 As tb1_J101405"
        mySQLw = mySQLw & ",tb1.J101505 As tb1_J101505"
        mySQLw = mySQLw & ",tb1.J101605 As tb1_J101605"
        mySQLw = mySQLw & ",tb1.J101705 As tb1_J101705"
        mySQLw = mySQLw & ",tb1.J101805 As tb1_J101805"
        mySQLw = mySQLw & ",tb1.J101905 As tb1_J101905"
        mySQLw = mySQLw & ",tb1.J101006 As tb1_J101006"
        mySQLw = mySQLw & ",tb1.J101106 As tb1_J101106"
        mySQLw = mySQLw & ",tb1.J101206 As tb1_J101206"
        mySQLw = mySQLw & ",tb1.J101306 As tb1_J101306"
        mySQLw = mySQLw & ",tb1.J101406 As tb1_J101406"
        mySQLw = mySQLw & ",tb1.J101506 As tb1_J101506"
        mySQLw = mySQLw & ",tb1.J101606 As tb1_J101606"
        mySQLw = mySQLw & ",tb1.J101706 As tb1_J101706"
        mySQLw = mySQLw & ",tb1.J101806 As tb1_J101806"
        mySQLw = mySQLw & ",tb1.J101906 As tb1_J101906"
        mySQLw = mySQLw & ",tb1.J101007 As tb1_J101007"
        mySQLw = mySQLw & ",tb1.J101107 As tb1_J101107"
        mySQLw = mySQLw & ",tb1.J101207 As tb1_J101207"
        mySQLw = mySQLw & ",tb1.J101307 As tb1_J101307"
        mySQLw = mySQLw & ",tb1.J101407 As tb1_J101407"
        mySQLw = mySQLw & ",tb1.J101507 As tb1_J101507"
        mySQLw = mySQLw & ",tb1.J101607 As tb1_J101607"
        mySQLw = mySQLw & ",tb1.J101707 As tb1_J101707"
        mySQLw = mySQLw & ",tb1.J101807 As tb1_J101807"
        mySQLw = mySQLw & ",tb1.J101907 As tb1_J101907"
        mySQLw = mySQLw & ",tb1.J101008 As tb1_J101008"
        mySQLw = mySQLw & ",tb1.J101108 As tb1_J101108"
        mySQLw = mySQLw & ",tb1.J101208 As tb1_J101208"
        mySQLw = mySQLw & ",tb1.J101308 As tb1_J101308"
        mySQLw = mySQLw & ",tb1.J101408 As tb1_J101408"
        mySQLw = mySQLw & ",tb1.J101508 As tb1_J101508"
        mySQLw = mySQLw & ",tb1.J101608 As tb1_J101608"
        mySQLw = mySQLw & ",tb1.J101708 As tb1_J101708"
        mySQLw = mySQLw & ",tb1.J101808 As tb1_J101808"
        mySQLw = mySQLw & ",tb1.J101908 As tb1_J101908"
        ' Group 09 closes tb1, giving 90 tb1 columns. Its decimal field is J101709, which the row
        ' builder truncates like the decimal field of every other group.
        mySQLw = mySQLw & ",tb1.J101009 As tb1_J101009"
        mySQLw = mySQLw & ",tb1.J101109 As tb1_J101109"
        mySQLw = mySQLw & ",tb1.J101209 As tb1_J101209"
        mySQLw = mySQLw & ",tb1.J101309 As tb1_J101309"
        mySQLw = mySQLw & ",tb1.J101409 As tb1_J101409"
        mySQLw = mySQLw & ",tb1.J101509 As tb1_J101509"
        mySQLw = mySQLw & ",tb1.J101609 As tb1_J101609"
        mySQLw = mySQLw & ",tb1.J101709 As tb1_J101709"
        mySQLw = mySQLw & ",tb1.J101809 As tb1_J101809"
        mySQLw = mySQLw & ",tb1.J101909 As tb1_J101909"
        ' tb2 has the same shape as tb1 under the prefix J201: ten field digits across nine
        ' groups, 90 columns. In the CSV they come after the section 2-2 lookups, under headings
        ' J2010 to J2099.
        mySQLw = mySQLw & ",tb2.J201001 As tb2_J201001"
        mySQLw = mySQLw & ",tb2.J201101 As tb2_J201101"
        mySQLw = mySQLw & ",tb2.J201201 As tb2_J201201"
        mySQLw = mySQLw & ",tb2.J201301 As tb2_J201301"
        mySQLw = mySQLw & ",tb2.J201401 As tb2_J201401"
        mySQLw = mySQLw & ",tb2.J201501 As tb2_J201501"
        mySQLw = mySQLw & ",tb2.J201601 As tb2_J201601"
        mySQLw = mySQLw & ",tb2.J201701 As tb2_J201701"
        mySQLw = mySQLw & ",tb2.J201801 As tb2_J201801"
        mySQLw = mySQLw & ",tb2.J201901 As tb2_J201901"
        mySQLw = mySQLw & ",tb2.J201002 As tb2_J201002"
        mySQLw = mySQLw & ",tb2.J201102 As tb2_J201102"
        mySQLw = mySQLw & ",tb2.J201202 As tb2_J201202"
        mySQLw = mySQLw & ",tb2.J201302 As tb2_J201302"
        mySQLw = mySQLw & ",tb2.J201402 As tb2_J201402"
        mySQLw = mySQLw & ",tb2.J201502 As tb2_J201502"
        mySQLw = mySQLw & ",tb2.J201602 As tb2_J201602"
        mySQLw = mySQLw & ",tb2.J201702 As tb2_J201702"
        mySQLw = mySQLw & ",tb2.J201802 As tb2_J201802"
        mySQLw = mySQLw & ",tb2.J201902 As tb2_J201902"
        mySQLw = mySQLw & ",tb2.J201003 As tb2_J201003"
        mySQLw = mySQLw & ",tb2.J201103 As tb2_J201103"
        mySQLw = mySQLw & ",tb2.J201203 As tb2_J201203"
        mySQLw = mySQLw & ",tb2.J201303 As tb2_J201303"
        mySQLw = mySQLw & ",tb2.J201403 As tb2_J201403"
        mySQLw = mySQLw & ",tb2.J201503 As tb2_J201503"
        mySQLw = mySQLw & ",tb2.J201603 As tb2_J201603"
        mySQLw = mySQLw & ",tb2.J201703 As tb2_J201703"
        mySQLw = mySQLw & ",tb2.J201803 As tb2_J201803"
        mySQLw = mySQLw & ",tb2.J201903 As tb2_J201903"
        mySQLw = mySQLw & ",tb2.J201004 As tb2_J201004"
        mySQLw = mySQLw & ",tb2.J201104 As tb2_J201104"
        mySQLw = mySQLw & ",tb2.J201204 As tb2_J201204"
        mySQLw = mySQLw & ",tb2.J201304 As tb2_J201304"
        mySQLw = mySQLw & ",tb2.J201404 As tb2_J201404"
        mySQLw = mySQLw & ",tb2.J201504 As tb2_J201504"
        mySQLw = mySQLw & ",tb2.J201604 As tb2_J201604"
        mySQLw = mySQLw & ",tb2.J201704 As tb2_J201704"
        mySQLw = mySQLw & ",tb2.J201804 As tb2_J201804"
        mySQLw = mySQLw & ",tb2.J201904 As tb2_J201904"
        mySQLw = mySQLw & ",tb2.J201005 As tb2_J201005"
        mySQLw = mySQLw & ",tb2.J201105 As tb2_J201105"
        mySQLw = mySQLw & ",tb2.J201205 As tb2_J201205"
        mySQLw = mySQLw & ",tb2.J201305 As tb2_J201305"
        mySQLw = mySQLw & ",tb2.J201405 As tb2_J201405"
        mySQLw = mySQLw & ",tb2.J201505 As tb2_J201505"
        mySQLw = mySQLw & ",tb2.J201605 As tb2_J201605"
        mySQLw = mySQLw & ",tb2.J201705 As tb2_J201705"
        mySQLw = mySQLw & ",tb2.J201805 As tb2_J201805"
        mySQLw = mySQLw & ",tb2.J201905 As tb2_J201905"
        mySQLw = mySQLw & ",tb2.J201006 As tb2_J201006"
        mySQLw = mySQLw & ",tb2.J201106 As tb2_J201106"
        mySQLw = mySQLw & ",tb2.J201206 As tb2_J201206"
        mySQLw = mySQLw & ",tb2.J201306 As tb2_J201306"
        mySQLw = mySQLw & ",tb2.J201406 As tb2_J201406"
        mySQLw = mySQLw & ",tb2.J201506 As tb2_J201506"
        mySQLw = mySQLw & ",tb2.J201606 As tb2_J201606"
        mySQLw = mySQLw & ",tb2.J201706 As tb2_J201706"
        mySQLw = mySQLw & ",tb2.J201806 As tb2_J201806"
        mySQLw = mySQLw & ",tb2.J201906 As tb2_J201906"
        mySQLw = mySQLw & ",tb2.J201007 As tb2_J201007"
        mySQLw = mySQLw & ",tb2.J201107 As tb2_J201107"
        mySQLw = mySQLw & ",tb2.J201207 As tb2_J201207"
        mySQLw = mySQLw & ",tb2.J201307 As tb2_J201307"
        mySQLw = mySQLw & ",tb2.J201407 As tb2_J201407"
        mySQLw = mySQLw & ",tb2.J201507 As tb2_J201507"
        mySQLw = mySQLw & ",tb2.J201607 As tb2_J201607"
        mySQLw = mySQLw & ",tb2.J201707 As tb2_J201707"
        mySQLw = mySQLw & ",tb2.J201807 As tb2_J201807"
        mySQLw = mySQLw & ",tb2.J201907 As tb2_J201907"
        mySQLw = mySQLw & ",tb2.J201008 As tb2_J201008"
        mySQLw = mySQLw & ",tb2.J201108 As tb2_J201108"
        mySQLw = mySQLw & ",tb2.J201208 As tb2_J201208"
        mySQLw = mySQLw & ",tb2.J201308 As tb2_J201308"
        mySQLw = mySQLw & ",tb2.J201408 As tb2_J201408"
        mySQLw = mySQLw & ",tb2.J201508 As tb2_J201508"
        mySQLw = mySQLw & ",tb2.J201608 As tb2_J201608"
        mySQLw = mySQLw & ",tb2.J201708 As tb2_J201708"
        mySQLw = mySQLw & ",tb2.J201808 As tb2_J201808"
        mySQLw = mySQLw & ",tb2.J201908 As tb2_J201908"
        mySQLw = mySQLw & ",tb2.J201009 As tb2_J201009"
        mySQLw = mySQLw & ",tb2.J201109 As tb2_J201109"
        mySQLw = mySQLw & ",tb2.J201209 As tb2_J201209"
        mySQLw = mySQLw & ",tb2.J201309 As tb2_J201309"
        mySQLw = mySQLw & ",tb2.J201409 As tb2_J201409"
        mySQLw = mySQLw & ",tb2.J201509 As tb2_J201509"
        mySQLw = mySQLw & ",tb2.J201609 As tb2_J201609"
        mySQLw = mySQLw & ",tb2.J201709 As tb2_J201709"
        mySQLw = mySQLw & ",tb2.J201809 As tb2_J201809"
        mySQLw = mySQLw & ",tb2.J201909 As tb2_J201909"
        ' tb3 carries nine fields per group instead of ten. Field digit 6 is not selected, since
        ' the run jumps from J301501 to J301701, so the table gives 81 columns. The matching
        ' headings skip the same digit (no J3016 appears), which keeps header and row aligned.
        mySQLw = mySQLw & ",tb3.J301001 As tb3_J301001"
        mySQLw = mySQLw & ",tb3.J301101 As tb3_J301101"
        mySQLw = mySQLw & ",tb3.J301201 As tb3_J301201"
        mySQLw = mySQLw & ",tb3.J301301 As tb3_J301301"
        mySQLw = mySQLw & ",tb3.J301401 As tb3_J301401"
        mySQLw = mySQLw & ",tb3.J301501 As tb3_J301501"
        mySQLw = mySQLw & ",tb3.J301701 As tb3_J301701"
        mySQLw = mySQLw & ",tb3.J301801 As tb3_J301801"
        mySQLw = mySQLw & ",tb3.J301901 As tb3_J301901"
        mySQLw = mySQLw & ",tb3.J301002 As tb3_J301002"
        mySQLw = mySQLw & ",tb3.J301102 As tb3_J301102"
        mySQLw = mySQLw & ",tb3.J301202 As tb3_J301202"
        mySQLw = mySQLw & ",tb3.J301302 As tb3_J301302"
        mySQLw = mySQLw & ",tb3.J301402 As tb3_J301402"
        mySQLw = mySQLw & ",tb3.J301502 As tb3_J301502"
        mySQLw = mySQLw & ",tb3.J301702 As tb3_J301702"
        mySQLw = mySQLw & ",tb3.J301802 As tb3_J301802"
        mySQLw = mySQLw & ",tb3.J301902 As tb3_J301902"
        mySQLw = mySQLw & ",tb3.J301003 As tb3_J301003"
        mySQLw = mySQLw & ",tb3.J301103 As tb3_J301103"
        mySQLw = mySQLw & ",tb3.J301203 As tb3_J301203"
        mySQLw = mySQLw & ",tb3.J301303 As tb3_J301303"
        mySQLw = mySQLw & ",tb3.J301403 As tb3_J301403"
        mySQLw = mySQLw & ",tb3.J301503 As tb3_J301503"
        mySQLw = mySQLw & ",tb3.J301703 As tb3_J301703"
        mySQLw = mySQLw & ",tb3.J301803 As tb3_J301803"
        mySQLw = mySQLw & ",tb3.J301903 As tb3_J301903"
        mySQLw = mySQLw & ",tb3.J301004 As tb3_J301004"
        mySQLw = mySQLw & ",tb3.J301104 As tb3_J301104"
        mySQLw = mySQLw & ",tb3.J301204 As tb3_J301204"
        mySQLw = mySQLw & ",tb3.J301304 As tb3_J301304"
        mySQLw = mySQLw & ",tb3.J301404 As tb3_J301404"
        mySQLw = mySQLw & ",tb3.J301504 As tb3_J301504"
        mySQLw = mySQLw & ",tb3.J301704 As tb3_J301704"
        mySQLw = mySQLw & ",tb3.J301804 As tb3_J301804"
        mySQLw = mySQLw & ",tb3.J301904 As tb3_J301904"
        mySQLw = mySQLw & ",tb3.J301005 As tb3_J301005"
        mySQLw = mySQLw & ",tb3.J301105 As tb3_J301105"
        mySQLw = mySQLw & ",tb3.J301205 As tb3_J301205"
        mySQLw = mySQLw & ",tb3.J301305 As tb3_J301305"
        mySQLw = mySQLw & ",tb3.J301405 As tb3_J301405"
        mySQLw = mySQLw & ",tb3.J301505 As tb3_J301505"
        mySQLw = mySQLw & ",tb3.J301705 As tb3_J301705"
        mySQLw = mySQLw & ",tb3.J301805 As tb3_J301805"
        mySQLw = mySQLw & ",tb3.J301905 As tb3_J301905"
        mySQLw = mySQLw & ",tb3.J301006 As tb3_J301006"
        mySQLw = mySQLw & ",tb3.J301106 As tb3_J301106"
        mySQLw = mySQLw & ",tb3.J301206 As tb3_J301206"
        mySQLw = mySQLw & ",tb3.J301306 As tb3_J301306"
        mySQLw = mySQLw & ",tb3.J301406 As tb3_J301406"
        mySQLw = mySQLw & ",tb3.J301506 As tb3_J301506"
        mySQLw = mySQLw & ",tb3.J301706 As tb3_J301706"
        mySQLw = mySQLw & ",tb3.J301806 As tb3_J301806"
        mySQLw = mySQLw & ",tb3.J301906 As tb3_J301906"
        mySQLw = mySQLw & ",tb3.J301007 As tb3_J301007"
        mySQLw = mySQLw & ",tb3.J301107 As tb3_J301107"
        mySQLw = mySQLw & ",tb3.J301207 As tb3_J301207"
        mySQLw = mySQLw & ",tb3.J301307 As tb3_J301307"
        mySQLw = mySQLw & ",tb3.J301407 As tb3_J301407"
        mySQLw = mySQLw & ",tb3.J301507 As tb3_J301507"
        mySQLw = mySQLw & ",tb3.J301707 As tb3_J301707"
        mySQLw = mySQLw & ",tb3.J301807 As tb3_J301807"
        mySQLw = mySQLw & ",tb3.J301907 As tb3_J301907"
        mySQLw = mySQLw & ",tb3.J301008 As tb3_J301008"
        mySQLw = mySQLw & ",tb3.J301108 As tb3_J301108"
        mySQLw = mySQLw & ",tb3.J301208 As tb3_J301208"
        mySQLw = mySQLw & ",tb3.J301308 As tb3_J301308"
        mySQLw = mySQLw & ",tb3.J301408 As tb3_J301408"
        mySQLw = mySQLw & ",tb3.J301508 As tb3_J301508"
        mySQLw = mySQLw & ",tb3.J301708 As tb3_J301708"
        mySQLw = mySQLw & ",tb3.J301808 As tb3_J301808"
        mySQLw = mySQLw & ",tb3.J301908 As tb3_J301908"
        mySQLw = mySQLw & ",tb3.J301009 As tb3_J301009"
        mySQLw = mySQLw & ",tb3.J301109 As tb3_J301109"
        mySQLw = mySQLw & ",tb3.J301209 As tb3_J301209"
        mySQLw = mySQLw & ",tb3.J301309 As tb3_J301309"
        mySQLw = mySQLw & ",tb3.J301409 As tb3_J301409"
        mySQLw = mySQLw & ",tb3.J301509 As tb3_J301509"
        mySQLw = mySQLw & ",tb3.J301709 As tb3_J301709"
        mySQLw = mySQLw & ",tb3.J301809 As tb3_J301809"
        mySQLw = mySQLw & ",tb3.J301909 As tb3_J301909"
        ' tb4 uses the prefix J401 with the same nine-field layout as tb3. Its 81 columns close
        ' the select list, for 345 selected columns in all: three keys, then 90, 90, 81 and 81.
        mySQLw = mySQLw & ",tb4.J401001 As tb4_J401001"
        mySQLw = mySQLw & ",tb4.J401101 As tb4_J401101"
        mySQLw = mySQLw & ",tb4.J401201 As tb4_J401201"
        mySQLw = mySQLw & ",tb4.J401301 As tb4_J401301"
        mySQLw = mySQLw & ",tb4.J401401 As tb4_J401401"
        mySQLw = mySQLw & ",tb4.J401501 As tb4_J401501"
        mySQLw = mySQLw & ",tb4.J401701 As tb4_J401701"
        mySQLw = mySQLw & ",tb4.J401801 As tb4_J401801"
        mySQLw = mySQLw & ",tb4.J401901 As tb4_J401901"
        mySQLw = mySQLw & ",tb4.J401002 As tb4_J401002"
        mySQLw = mySQLw & ",tb4.J401102 As tb4_J401102"
        mySQLw = mySQLw & ",tb4.J401202 As tb4_J401202"
        mySQLw = mySQLw & ",tb4.J401302 As tb4_J401302"
        mySQLw = mySQLw & ",tb4.J401402 As tb4_J401402"
        mySQLw = mySQLw & ",tb4.J401502 As tb4_J401502"
        mySQLw = mySQLw & ",tb4.J401702 As tb4_J401702"
        mySQLw = mySQLw & ",tb4.J401802 As tb4_J401802"
        mySQLw = mySQLw & ",tb4.J401902 As tb4_J401902"
        mySQLw = mySQLw & ",tb4.J401003 As tb4_J401003"
        mySQLw = mySQLw & ",tb4.J401103 As tb4_J401103"
        mySQLw = mySQLw & ",tb4.J401203 As tb4_J401203"
        mySQLw = mySQLw & ",tb4.J401303 As tb4_J401303"
        mySQLw = mySQLw & ",tb4.J401403 As tb4_J401403"
        mySQLw = mySQLw & ",tb4.J401503 As tb4_J401503"
        mySQLw = mySQLw & ",tb4.J401703 As tb4_J401703"
        mySQLw = mySQLw & ",tb4.J401803 As tb4_J401803"
        mySQLw = mySQLw & ",tb4.J401903 As tb4_J401903"
        mySQLw = mySQLw & ",tb4.J401004 As tb4_J401004"
        mySQLw = mySQLw & ",tb4.J401104 As tb4_J401104"
        mySQLw = mySQLw & ",tb4.J401204 As tb4_J401204"
        mySQLw = mySQLw & ",tb4.J401304 As tb4_J401304"
        mySQLw = mySQLw & ",tb4.J401404 As tb4_J401404"
        mySQLw = mySQLw & ",tb4.J401504 As tb4_J401504"
        mySQLw = mySQLw & ",tb4.J401704 As tb4_J401704"
        mySQLw = mySQLw & ",tb4.J401804 As tb4_J401804"
        mySQLw = mySQLw & ",tb4.J401904 As tb4_J401904"
        mySQLw = mySQLw & ",tb4.J401005 As tb4_J401005"
        mySQLw = mySQLw & ",tb4.J401105 As tb4_J401105"
        mySQLw = mySQLw & ",tb4.J401205 As tb4_J401205"
        mySQLw = mySQLw & ",tb4.J401305 As tb4_J401305"
        mySQLw = mySQLw & ",tb4.J401405 As tb4_J401405"
        mySQLw = mySQLw & ",tb4.J401505 As tb4_J401505"
        mySQLw = mySQLw & ",tb4.J401705 As tb4_J401705"
        mySQLw = mySQLw & ",tb4.J401805 As tb4_J401805"
        mySQLw = mySQLw & ",tb4.J401905 As tb4_J401905"
        mySQLw = mySQLw & ",tb4.J401006 As tb4_J401006"
        mySQLw = mySQLw & ",tb4.J401106 As tb4_J401106"
        mySQLw = mySQLw & ",tb4.J401206 As tb4_J401206"
        mySQLw = mySQLw & ",tb4.J401306 As tb4_J401306"
        mySQLw = mySQLw & ",tb4.J401406 As tb4_J401406"
        mySQLw = mySQLw & ",tb4.J401506 As tb4_J401506"
        mySQLw = mySQLw & ",tb4.J401706 As tb4_J401706"
        mySQLw = mySQLw & ",tb4.J401806 As tb4_J401806"
        mySQLw = mySQLw & ",tb4.J401906 As tb4_J401906"
        mySQLw = mySQLw & ",tb4.J401007 As tb4_J401007"
        mySQLw = mySQLw & ",tb4.J401107 As tb4_J401107"
        mySQLw = mySQLw & ",tb4.J401207 As tb4_J401207"
        mySQLw = mySQLw & ",tb4.J401307 As tb4_J401307"
        mySQLw = mySQLw & ",tb4.J401407 As tb4_J401407"
        mySQLw = mySQLw & ",tb4.J401507 As tb4_J401507"
        mySQLw = mySQLw & ",tb4.J401707 As tb4_J401707"
        mySQLw = mySQLw & ",tb4.J401807 As tb4_J401807"
        mySQLw = mySQLw & ",tb4.J401907 As tb4_J401907"
        mySQLw = mySQLw & ",tb4.J401008 As tb4_J401008"
        mySQLw = mySQLw & ",tb4.J401108 As tb4_J401108"
        mySQLw = mySQLw & ",tb4.J401208 As tb4_J401208"
        mySQLw = mySQLw & ",tb4.J401308 As tb4_J401308"
        mySQLw = mySQLw & ",tb4.J401408 As tb4_J401408"
        mySQLw = mySQLw & ",tb4.J401508 As tb4_J401508"
        mySQLw = mySQLw & ",tb4.J401708 As tb4_J401708"
        mySQLw = mySQLw & ",tb4.J401808 As tb4_J401808"
        mySQLw = mySQLw & ",tb4.J401908 As tb4_J401908"
        mySQLw = mySQLw & ",tb4.J401009 As tb4_J401009"
        mySQLw = mySQLw & ",tb4.J401109 As tb4_J401109"
        mySQLw = mySQLw & ",tb4.J401209 As tb4_J401209"
        mySQLw = mySQLw & ",tb4.J401309 As tb4_J401309"
        mySQLw = mySQLw & ",tb4.J401409 As tb4_J401409"
        mySQLw = mySQLw & ",tb4.J401509 As tb4_J401509"
        mySQLw = mySQLw & ",tb4.J401709 As tb4_J401709"
        mySQLw = mySQLw & ",tb4.J401809 As tb4_J401809"
        ' Last selected column. Adding a cell to the CSV takes three matching edits: an aliased
        ' entry in this list, a header entry at the same position, and a row entry at the same
        ' position. Reading an alias that is not in the SELECT makes the reader's name lookup
        ' throw at run time.
        mySQLw = mySQLw & ",tb4.J401909 As tb4_J401909"

        ' Rows are matched on HCD, NENDO and TCD. An HCD absent from any of JISYFINP2, JISYFINP3 or
        ' JISYFINP4 produces no line at all.
        mySQLw = mySQLw & " from JISYFINP1 As tb1 "
        ' Each join repeats all three key equalities. A joined table that holds several rows with
        ' the same HCD and NENDO but different TCD values therefore matches only the row with the
        ' same TCD. Dropping one of the conditions would produce one output line for every extra
        ' match.
        mySQLw = mySQLw & " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        mySQLw = mySQLw & " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        mySQLw = mySQLw & " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Rows come back ordered by NENDO and then HCD, both ascending, so all HCD values of one
        ' year sit together in the CSV. TCD is not in the ORDER BY, so rows that share NENDO and
        ' HCD but differ in TCD come back in whatever order the database chooses.
        mySQLw = mySQLw & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "


        ' The return value starts as False, but no path returns it. The normal path reaches the
        ' final True assignment, and every failure inside the Try is rethrown. Callers therefore
        ' see either True, even for an export that produced no rows, or an exception.
        JY070221F1CV = False
        ' Code page 932 is the Windows Japanese Shift-JIS code page. Both the header text and
        ' every data line are encoded with it, so characters outside that code page cannot be kept
        ' as they are in the output.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opening with append set to False replaces any file already at pPATH. The writer is
        ' created before the Try, so a bad path or a locked file throws straight to the caller
        ' without reaching Finally. In that case no count is added to JISCNT and nothing is
        ' deleted.
        Dim sw As New StreamWriter(pPATH, False, enc)
        myFLG = True
        ' Everything from the header write to the explicit Close runs under this Try. A failure in
        ' any single cell, such as a number that cannot be parsed, therefore aborts the whole
        ' export rather than skipping one row.
        Try
            Dim myCsvH As String = ""
            ' The header is built and written once, before the query runs. Unlike each data line,
            ' it is not passed through CNM_CUT. Its first three cells are quoted Japanese labels;
            ' the rest are quoted field codes.
            myCsvH = myCsvH & ControlChars.Quote & "年度" & ControlChars.Quote '1の1
            myCsvH = myCsvH & "," & ControlChars.Quote & "保険者番号" & ControlChars.Quote '1の2
            myCsvH = myCsvH & "," & ControlChars.Quote & "保険者名" & ControlChars.Quote '1の3
            ' J0151 is the fourth heading. Its cell is filled for each row by a lookup in
            ' JISY08KF722, not from the joined tables.
            myCsvH = myCsvH & "," & ControlChars.Quote & "J0151" & ControlChars.Quote '2の1
            ' Section 2-1 headings run from J1010 to J1099 in nine blocks of ten, lettered a to j.
            ' In each code, the last digit is the field digit of the tb1 column written beneath
            ' it, and the digit before it is the group number.
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1010" & ControlChars.Quote '2-1①a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1011" & ControlChars.Quote '2-1①b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1012" & ControlChars.Quote '2-1①c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1013" & ControlChars.Quote '2-1①d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1014" & ControlChars.Quote '2-1①e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1015" & ControlChars.Quote '2-1①f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1016" & ControlChars.Quote '2-1①g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1017" & ControlChars.Quote '2-1①h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1018" & ControlChars.Quote '2-1①i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1019" & ControlChars.Quote '2-1①j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1020" & ControlChars.Quote '2-1②a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1021" & ControlChars.Quote '2-1②b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1022" & ControlChars.Quote '2-1②c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1023" & ControlChars.Quote '2-1②d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1024" & ControlChars.Quote '2-1②e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1025" & ControlChars.Quote '2-1②f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1026" & ControlChars.Quote '2-1②g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1027" & ControlChars.Quote '2-1②h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1028" & ControlChars.Quote '2-1②i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1029" & ControlChars.Quote '2-1②j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1030" & ControlChars.Quote '2-1③a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1031" & ControlChars.Quote '2-1③b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1032" & ControlChars.Quote '2-1③c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1033" & ControlChars.Quote '2-1③d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1034" & ControlChars.Quote '2-1③e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1035" & ControlChars.Quote '2-1③f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1036" & ControlChars.Quote '2-1③g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1037" & ControlChars.Quote '2-1③h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1038" & ControlChars.Quote '2-1③i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1039" & ControlChars.Quote '2-1③j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1040" & ControlChars.Quote '2-1④a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1041" & ControlChars.Quote '2-1④b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1042" & ControlChars.Quote '2-1④c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1043" & ControlChars.Quote '2-1④d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1044" & ControlChars.Quote '2-1④e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1045" & ControlChars.Quote '2-1④f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1046" & ControlChars.Quote '2-1④g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1047" & ControlChars.Quote '2-1④h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1048" & ControlChars.Quote '2-1④i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1049" & ControlChars.Quote '2-1④j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1050" & ControlChars.Quote '2-1⑤a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1051" & ControlChars.Quote '2-1⑤b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1052" & ControlChars.Quote '2-1⑤c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1053" & ControlChars.Quote '2-1⑤d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1054" & ControlChars.Quote '2-1⑤e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1055" & ControlChars.Quote '2-1⑤f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1056" & ControlChars.Quote '2-1⑤g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1057" & ControlChars.Quote '2-1⑤h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1058" & ControlChars.Quote '2-1⑤i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1059" & ControlChars.Quote '2-1⑤j
            ' Block ⑥ heads tb1 group 06. Its heading h, J1067, sits above the four-decimal field
            ' J101706, as h does in every section 2-1 and 3-1 block.
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1060" & ControlChars.Quote '2-1⑥a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1061" & ControlChars.Quote '2-1⑥b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1062" & ControlChars.Quote '2-1⑥c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1063" & ControlChars.Quote '2-1⑥d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1064" & ControlChars.Quote '2-1⑥e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1065" & ControlChars.Quote '2-1⑥f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1066" & ControlChars.Quote '2-1⑥g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1067" & ControlChars.Quote '2-1⑥h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1068" & ControlChars.Quote '2-1⑥i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1069" & ControlChars.Quote '2-1⑥j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1070" & ControlChars.Quote '2-1⑦a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1071" & ControlChars.Quote '2-1⑦b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1072" & ControlChars.Quote '2-1⑦c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1073" & ControlChars.Quote '2-1⑦d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1074" & ControlChars.Quote '2-1⑦e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1075" & ControlChars.Quote '2-1⑦f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1076" & ControlChars.Quote '2-1⑦g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1077" & ControlChars.Quote '2-1⑦h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1078" & ControlChars.Quote '2-1⑦i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1079" & ControlChars.Quote '2-1⑦j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1080" & ControlChars.Quote '2-1⑧a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1081" & ControlChars.Quote '2-1⑧b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1082" & ControlChars.Quote '2-1⑧c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1083" & ControlChars.Quote '2-1⑧d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1084" & ControlChars.Quote '2-1⑧e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1085" & ControlChars.Quote '2-1⑧f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1086" & ControlChars.Quote '2-1⑧g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1087" & ControlChars.Quote '2-1⑧h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1088" & ControlChars.Quote '2-1⑧i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1089" & ControlChars.Quote '2-1⑧j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1090" & ControlChars.Quote '2-1⑨a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1091" & ControlChars.Quote '2-1⑨b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1092" & ControlChars.Quote '2-1⑨c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1093" & ControlChars.Quote '2-1⑨d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1094" & ControlChars.Quote '2-1⑨e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1095" & ControlChars.Quote '2-1⑨f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1096" & ControlChars.Quote '2-1⑨g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1097" & ControlChars.Quote '2-1⑨h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1098" & ControlChars.Quote '2-1⑨i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1099" & ControlChars.Quote '2-1⑨j
            ' Section 2-2 lists eight codes: J1501 to J1506, then J1508 and J1509. No J1507
            ' heading exists, and the row builder fetches the same eight codes, in the same order,
            ' through Refer2.
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1501" & ControlChars.Quote '2-2a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1502" & ControlChars.Quote '2-2b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1503" & ControlChars.Quote '2-2c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1504" & ControlChars.Quote '2-2d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1505" & ControlChars.Quote '2-2e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1506" & ControlChars.Quote '2-2f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1508" & ControlChars.Quote '2-2g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J1509" & ControlChars.Quote '2-2h
            ' Section 3-1 repeats the 2-1 layout for tb2: 90 headings from J2010 to J2099, where
            ' the last digit again names the J201 field digit and the digit before it the group.
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2010" & ControlChars.Quote '3-1①a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2011" & ControlChars.Quote '3-1①b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2012" & ControlChars.Quote '3-1①c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2013" & ControlChars.Quote '3-1①d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2014" & ControlChars.Quote '3-1①e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2015" & ControlChars.Quote '3-1①f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2016" & ControlChars.Quote '3-1①g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2017" & ControlChars.Quote '3-1①h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2018" & ControlChars.Quote '3-1①i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2019" & ControlChars.Quote '3-1①j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2020" & ControlChars.Quote '3-1②a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2021" & ControlChars.Quote '3-1②b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2022" & ControlChars.Quote '3-1②c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2023" & ControlChars.Quote '3-1②d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2024" & ControlChars.Quote '3-1②e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2025" & ControlChars.Quote '3-1②f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2026" & ControlChars.Quote '3-1②g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2027" & ControlChars.Quote '3-1②h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2028" & ControlChars.Quote '3-1②i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2029" & ControlChars.Quote '3-1②j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2030" & ControlChars.Quote '3-1③a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2031" & ControlChars.Quote '3-1③b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2032" & ControlChars.Quote '3-1③c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2033" & ControlChars.Quote '3-1③d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2034" & ControlChars.Quote '3-1③e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2035" & ControlChars.Quote '3-1③f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2036" & ControlChars.Quote '3-1③g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2037" & ControlChars.Quote '3-1③h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2038" & ControlChars.Quote '3-1③i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2039" & ControlChars.Quote '3-1③j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2040" & ControlChars.Quote '3-1④a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2041" & ControlChars.Quote '3-1④b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2042" & ControlChars.Quote '3-1④c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2043" & ControlChars.Quote '3-1④d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2044" & ControlChars.Quote '3-1④e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2045" & ControlChars.Quote '3-1④f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2046" & ControlChars.Quote '3-1④g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2047" & ControlChars.Quote '3-1④h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2048" & ControlChars.Quote '3-1④i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2049" & ControlChars.Quote '3-1④j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2050" & ControlChars.Quote '3-1⑤a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2051" & ControlChars.Quote '3-1⑤b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2052" & ControlChars.Quote '3-1⑤c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2053" & ControlChars.Quote '3-1⑤d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2054" & ControlChars.Quote '3-1⑤e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2055" & ControlChars.Quote '3-1⑤f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2056" & ControlChars.Quote '3-1⑤g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2057" & ControlChars.Quote '3-1⑤h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2058" & ControlChars.Quote '3-1⑤i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2059" & ControlChars.Quote '3-1⑤j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2060" & ControlChars.Quote '3-1⑥a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2061" & ControlChars.Quote '3-1⑥b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2062" & ControlChars.Quote '3-1⑥c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2063" & ControlChars.Quote '3-1⑥d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2064" & ControlChars.Quote '3-1⑥e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2065" & ControlChars.Quote '3-1⑥f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2066" & ControlChars.Quote '3-1⑥g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2067" & ControlChars.Quote '3-1⑥h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2068" & ControlChars.Quote '3-1⑥i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2069" & ControlChars.Quote '3-1⑥j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2070" & ControlChars.Quote '3-1⑦a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2071" & ControlChars.Quote '3-1⑦b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2072" & ControlChars.Quote '3-1⑦c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2073" & ControlChars.Quote '3-1⑦d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2074" & ControlChars.Quote '3-1⑦e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2075" & ControlChars.Quote '3-1⑦f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2076" & ControlChars.Quote '3-1⑦g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2077" & ControlChars.Quote '3-1⑦h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2078" & ControlChars.Quote '3-1⑦i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2079" & ControlChars.Quote '3-1⑦j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2080" & ControlChars.Quote '3-1⑧a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2081" & ControlChars.Quote '3-1⑧b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2082" & ControlChars.Quote '3-1⑧c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2083" & ControlChars.Quote '3-1⑧d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2084" & ControlChars.Quote '3-1⑧e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2085" & ControlChars.Quote '3-1⑧f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2086" & ControlChars.Quote '3-1⑧g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2087" & ControlChars.Quote '3-1⑧h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2088" & ControlChars.Quote '3-1⑧i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2089" & ControlChars.Quote '3-1⑧j
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2090" & ControlChars.Quote '3-1⑨a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2091" & ControlChars.Quote '3-1⑨b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2092" & ControlChars.Quote '3-1⑨c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2093" & ControlChars.Quote '3-1⑨d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2094" & ControlChars.Quote '3-1⑨e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2095" & ControlChars.Quote '3-1⑨f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2096" & ControlChars.Quote '3-1⑨g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2097" & ControlChars.Quote '3-1⑨h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2098" & ControlChars.Quote '3-1⑨i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2099" & ControlChars.Quote '3-1⑨j
            ' Section 3-2 has the same eight-code shape as 2-2, with J2507 absent. The row builder
            ' requests exactly these eight codes in this order.
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2501" & ControlChars.Quote '3-2a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2502" & ControlChars.Quote '3-2b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2503" & ControlChars.Quote '3-2c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2504" & ControlChars.Quote '3-2d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2505" & ControlChars.Quote '3-2e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2506" & ControlChars.Quote '3-2f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2508" & ControlChars.Quote '3-2g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J2509" & ControlChars.Quote '3-2h
            ' Section 4-1 has nine headings per block, lettered a to i, because the tb3 data has
            ' no field digit 6; the codes jump from J3015 to J3017. The letters shift as a result:
            ' in these blocks g heads field 7, the truncated decimal field.
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3010" & ControlChars.Quote '4-1①a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3011" & ControlChars.Quote '4-1①b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3012" & ControlChars.Quote '4-1①c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3013" & ControlChars.Quote '4-1①d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3014" & ControlChars.Quote '4-1①e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3015" & ControlChars.Quote '4-1①f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3017" & ControlChars.Quote '4-1①g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3018" & ControlChars.Quote '4-1①h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3019" & ControlChars.Quote '4-1①i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3020" & ControlChars.Quote '4-1②a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3021" & ControlChars.Quote '4-1②b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3022" & ControlChars.Quote '4-1②c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3023" & ControlChars.Quote '4-1②d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3024" & ControlChars.Quote '4-1②e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3025" & ControlChars.Quote '4-1②f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3027" & ControlChars.Quote '4-1②g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3028" & ControlChars.Quote '4-1②h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3029" & ControlChars.Quote '4-1②i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3030" & ControlChars.Quote '4-1③a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3031" & ControlChars.Quote '4-1③b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3032" & ControlChars.Quote '4-1③c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3033" & ControlChars.Quote '4-1③d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3034" & ControlChars.Quote '4-1③e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3035" & ControlChars.Quote '4-1③f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3037" & ControlChars.Quote '4-1③g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3038" & ControlChars.Quote '4-1③h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3039" & ControlChars.Quote '4-1③i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3040" & ControlChars.Quote '4-1④a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3041" & ControlChars.Quote '4-1④b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3042" & ControlChars.Quote '4-1④c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3043" & ControlChars.Quote '4-1④d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3044" & ControlChars.Quote '4-1④e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3045" & ControlChars.Quote '4-1④f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3047" & ControlChars.Quote '4-1④g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3048" & ControlChars.Quote '4-1④h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3049" & ControlChars.Quote '4-1④i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3050" & ControlChars.Quote '4-1⑤a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3051" & ControlChars.Quote '4-1⑤b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3052" & ControlChars.Quote '4-1⑤c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3053" & ControlChars.Quote '4-1⑤d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3054" & ControlChars.Quote '4-1⑤e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3055" & ControlChars.Quote '4-1⑤f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3057" & ControlChars.Quote '4-1⑤g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3058" & ControlChars.Quote '4-1⑤h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3059" & ControlChars.Quote '4-1⑤i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3060" & ControlChars.Quote '4-1⑥a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3061" & ControlChars.Quote '4-1⑥b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3062" & ControlChars.Quote '4-1⑥c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3063" & ControlChars.Quote '4-1⑥d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3064" & ControlChars.Quote '4-1⑥e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3065" & ControlChars.Quote '4-1⑥f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3067" & ControlChars.Quote '4-1⑥g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3068" & ControlChars.Quote '4-1⑥h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3069" & ControlChars.Quote '4-1⑥i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3070" & ControlChars.Quote '4-1⑦a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3071" & ControlChars.Quote '4-1⑦b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3072" & ControlChars.Quote '4-1⑦c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3073" & ControlChars.Quote '4-1⑦d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3074" & ControlChars.Quote '4-1⑦e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3075" & ControlChars.Quote '4-1⑦f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3077" & ControlChars.Quote '4-1⑦g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3078" & ControlChars.Quote '4-1⑦h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3079" & ControlChars.Quote '4-1⑦i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3080" & ControlChars.Quote '4-1⑧a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3081" & ControlChars.Quote '4-1⑧b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3082" & ControlChars.Quote '4-1⑧c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3083" & ControlChars.Quote '4-1⑧d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3084" & ControlChars.Quote '4-1⑧e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3085" & ControlChars.Quote '4-1⑧f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3087" & ControlChars.Quote '4-1⑧g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3088" & ControlChars.Quote '4-1⑧h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3089" & ControlChars.Quote '4-1⑧i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3090" & ControlChars.Quote '4-1⑨a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3091" & ControlChars.Quote '4-1⑨b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3092" & ControlChars.Quote '4-1⑨c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3093" & ControlChars.Quote '4-1⑨d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3094" & ControlChars.Quote '4-1⑨e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3095" & ControlChars.Quote '4-1⑨f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3097" & ControlChars.Quote '4-1⑨g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3098" & ControlChars.Quote '4-1⑨h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3099" & ControlChars.Quote '4-1⑨i
            ' Section 4-2 has seven codes, one fewer than 2-2 and 3-2, because J3506 is missing as
            ' well as J3507. The row builder's section 4-2 lookups skip the same two codes.
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3501" & ControlChars.Quote '4-2a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3502" & ControlChars.Quote '4-2b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3503" & ControlChars.Quote '4-2c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3504" & ControlChars.Quote '4-2d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3505" & ControlChars.Quote '4-2e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3508" & ControlChars.Quote '4-2f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J3509" & ControlChars.Quote '4-2g
            ' Section 5-1 applies the 4-1 layout to tb4: 81 headings in nine blocks of nine, with
            ' the sixth field digit missing from each block.
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4010" & ControlChars.Quote '5-1①a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4011" & ControlChars.Quote '5-1①b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4012" & ControlChars.Quote '5-1①c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4013" & ControlChars.Quote '5-1①d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4014" & ControlChars.Quote '5-1①e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4015" & ControlChars.Quote '5-1①f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4017" & ControlChars.Quote '5-1①g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4018" & ControlChars.Quote '5-1①h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4019" & ControlChars.Quote '5-1①i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4020" & ControlChars.Quote '5-1②a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4021" & ControlChars.Quote '5-1②b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4022" & ControlChars.Quote '5-1②c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4023" & ControlChars.Quote '5-1②d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4024" & ControlChars.Quote '5-1②e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4025" & ControlChars.Quote '5-1②f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4027" & ControlChars.Quote '5-1②g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4028" & ControlChars.Quote '5-1②h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4029" & ControlChars.Quote '5-1②i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4030" & ControlChars.Quote '5-1③a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4031" & ControlChars.Quote '5-1③b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4032" & ControlChars.Quote '5-1③c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4033" & ControlChars.Quote '5-1③d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4034" & ControlChars.Quote '5-1③e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4035" & ControlChars.Quote '5-1③f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4037" & ControlChars.Quote '5-1③g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4038" & ControlChars.Quote '5-1③h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4039" & ControlChars.Quote '5-1③i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4040" & ControlChars.Quote '5-1④a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4041" & ControlChars.Quote '5-1④b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4042" & ControlChars.Quote '5-1④c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4043" & ControlChars.Quote '5-1④d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4044" & ControlChars.Quote '5-1④e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4045" & ControlChars.Quote '5-1④f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4047" & ControlChars.Quote '5-1④g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4048" & ControlChars.Quote '5-1④h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4049" & ControlChars.Quote '5-1④i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4050" & ControlChars.Quote '5-1⑤a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4051" & ControlChars.Quote '5-1⑤b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4052" & ControlChars.Quote '5-1⑤c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4053" & ControlChars.Quote '5-1⑤d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4054" & ControlChars.Quote '5-1⑤e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4055" & ControlChars.Quote '5-1⑤f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4057" & ControlChars.Quote '5-1⑤g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4058" & ControlChars.Quote '5-1⑤h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4059" & ControlChars.Quote '5-1⑤i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4060" & ControlChars.Quote '5-1⑥a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4061" & ControlChars.Quote '5-1⑥b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4062" & ControlChars.Quote '5-1⑥c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4063" & ControlChars.Quote '5-1⑥d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4064" & ControlChars.Quote '5-1⑥e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4065" & ControlChars.Quote '5-1⑥f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4067" & ControlChars.Quote '5-1⑥g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4068" & ControlChars.Quote '5-1⑥h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4069" & ControlChars.Quote '5-1⑥i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4070" & ControlChars.Quote '5-1⑦a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4071" & ControlChars.Quote '5-1⑦b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4072" & ControlChars.Quote '5-1⑦c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4073" & ControlChars.Quote '5-1⑦d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4074" & ControlChars.Quote '5-1⑦e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4075" & ControlChars.Quote '5-1⑦f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4077" & ControlChars.Quote '5-1⑦g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4078" & ControlChars.Quote '5-1⑦h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4079" & ControlChars.Quote '5-1⑦i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4080" & ControlChars.Quote '5-1⑧a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4081" & ControlChars.Quote '5-1⑧b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4082" & ControlChars.Quote '5-1⑧c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4083" & ControlChars.Quote '5-1⑧d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4084" & ControlChars.Quote '5-1⑧e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4085" & ControlChars.Quote '5-1⑧f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4087" & ControlChars.Quote '5-1⑧g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4088" & ControlChars.Quote '5-1⑧h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4089" & ControlChars.Quote '5-1⑧i
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4090" & ControlChars.Quote '5-1⑨a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4091" & ControlChars.Quote '5-1⑨b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4092" & ControlChars.Quote '5-1⑨c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4093" & ControlChars.Quote '5-1⑨d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4094" & ControlChars.Quote '5-1⑨e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4095" & ControlChars.Quote '5-1⑨f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4097" & ControlChars.Quote '5-1⑨g
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4098" & ControlChars.Quote '5-1⑨h
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4099" & ControlChars.Quote '5-1⑨i
            ' Section 5-2 has the same seven-code shape as 4-2: J4501 to J4505, then J4508 and
            ' J4509.
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4501" & ControlChars.Quote '5-2a
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4502" & ControlChars.Quote '5-2b
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4503" & ControlChars.Quote '5-2c
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4504" & ControlChars.Quote '5-2d
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4505" & ControlChars.Quote '5-2e
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4508" & ControlChars.Quote '5-2f
            myCsvH = myCsvH & "," & ControlChars.Quote & "J4509" & ControlChars.Quote '5-2g
            ' The header is 376 cells wide: four leading cells, 90 plus 8 for section 2, 90 plus 8
            ' for section 3, 81 plus 7 for section 4, and 81 plus 7 for section 5. Each data line
            ' has to produce the same count.
            sw.WriteLine(myCsvH)

            ' Runs the SELECT through DBJ.ExecuteSql2 and receives a forward-only reader. The
            ' header is already in the writer at this point. If the query fails, mySU is still
            ' zero, so Finally closes the file and deletes the header-only output.
            dbWK1 = DBJ.ExecuteSql2(mySQLw, -1)
            ' With no joined rows the loop is skipped and mySU stays at zero, so Finally removes
            ' the header-only file. An empty result therefore ends with True and no file at pPATH.
            If dbWK1.HasRows Then
                ' Each Read moves to the next joined row. One pass builds and writes exactly one
                ' CSV line, and all lookup criteria in that pass come from the current row's tb1
                ' key columns.
                Do While dbWK1.Read = True
                    ' Clearing the buffer here keeps the cells of the previous row out of the next
                    ' line.
                    mySWK = ""
                    ' First cell: NENDO passed through GetWareki2 with the pattern ggJJ年度 and
                    ' wrapped in double quotes. Because rows are sorted by NENDO, equal first
                    ' cells come out next to each other.
                    mySWK = mySWK & ControlChars.Quote & GetWareki2(dbWK1("tb1_NENDO"), "ggJJ年度") & ControlChars.Quote '1の1
                    ' Second cell, unquoted: Val reads the leading numeric part of HCD, and the
                    ' 000 format pads it to at least three digits. For example, 7 becomes 007; 12A
                    ' becomes 012 because Val stops at the first non-digit; 1234 stays 1234
                    ' because the format never cuts digits; text with no leading digits becomes
                    ' 000.
                    mySWK = mySWK & "," & Val(dbWK1("tb1_HCD")).ToString("000")  '1の2
                    ' Third cell: Refer looks up HNM in 保険者マスタ by TCD and HCD. A non-empty result
                    ' is quoted, and each inner double quote is doubled as CSV requires, so A"B is
                    ' written as "A""B". An empty result leaves the cell empty, without quotes.
                    ' Refer runs twice with the same criteria, once for the test and once for the
                    ' value.
                    mySWK = mySWK & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD")) <> "", ControlChars.Quote & Replace(Refer("保険者マスタ", "HNM", "TCD=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD")), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "") '1の3
                    ' Fourth cell: J0151 from JISY08KF722 for this row's NENDO, TCD and HCD plus
                    ' myKBN. It is truncated toward zero to eight decimals and always printed with
                    ' eight. For example, 0.123456789 times 100000000 is 12345678.9, truncation
                    ' gives 12345678, and dividing back gives 0.12345678; 2 prints as 2.00000000.
                    ' Decimal.Parse uses the current culture, and a result it cannot read raises
                    ' an exception that ends the export.
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(Refer2("JISY08KF722", "J0151", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'"))) * 100000000) / 100000000).ToString("0.00000000") '2の1
                    ' Group 01 of tb1 starts with field digit 0, the only text field in a group.
                    ' DBNull and an empty value both give an empty cell; any other value is
                    ' quoted, with inner double quotes doubled. The same test appears at the start
                    ' of every group in all four tables.
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb1_J101001")), "", If(dbWK1("tb1_J101001") <> "", ControlChars.Quote & Replace(dbWK1("tb1_J101001"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J101001
                    ' Field digits 1 to 6, 8 and 9 of each tb1 and tb2 group are appended with no
                    ' quoting and no formatting. The cell text is simply what the reader value
                    ' becomes when concatenated to the string.
                    mySWK = mySWK & "," & dbWK1("tb1_J101101") 'J101101
                    mySWK = mySWK & "," & dbWK1("tb1_J101201") 'J101201
                    mySWK = mySWK & "," & dbWK1("tb1_J101301") 'J101301
                    mySWK = mySWK & "," & dbWK1("tb1_J101401") 'J101401
                    mySWK = mySWK & "," & dbWK1("tb1_J101501") 'J101501
                    mySWK = mySWK & "," & dbWK1("tb1_J101601") 'J101601
                    ' Field 7 is the one decimal field in each group. It is truncated toward zero
                    ' to four places and always printed with four. For example, 12.345678 becomes
                    ' 123456.78, then 123456, then 12.3456; -1.23456 becomes -1.2345 because
                    ' truncation moves toward zero, not downward; 3 prints as 3.0000.
                    ' Decimal.Parse raises an exception on text that is not a number, which aborts
                    ' the export.
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb1_J101701"))) * 10000) / 10000).ToString("0.0000") 'J101701
                    mySWK = mySWK & "," & dbWK1("tb1_J101801") 'J101801
                    mySWK = mySWK & "," & dbWK1("tb1_J101901") 'J101901
                    ' Group 02 repeats the same ten-cell treatment. Every group of tb1 and tb2
                    ' follows this order: quoted text, six raw cells, the truncated decimal, then
                    ' two raw cells.
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb1_J101002")), "", If(dbWK1("tb1_J101002") <> "", ControlChars.Quote & Replace(dbWK1("tb1_J101002"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J101002
                    mySWK = mySWK & "," & dbWK1("tb1_J101102") 'J101102
                    mySWK = mySWK & "," & dbWK1("tb1_J101202") 'J101202
                    mySWK = mySWK & "," & dbWK1("tb1_J101302") 'J101302
                    mySWK = mySWK & "," & dbWK1("tb1_J101402") 'J101402
                    mySWK = mySWK & "," & dbWK1("tb1_J101502") 'J101502
                    mySWK = mySWK & "," & dbWK1("tb1_J101602") 'J101602
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb1_J101702"))) * 10000) / 10000).ToString("0.0000") 'J101702
                    mySWK = mySWK & "," & dbWK1("tb1_J101802") 'J101802
                    mySWK = mySWK & "," & dbWK1("tb1_J101902") 'J101902
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb1_J101003")), "", If(dbWK1("tb1_J101003") <> "", ControlChars.Quote & Replace(dbWK1("tb1_J101003"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J101003
                    mySWK = mySWK & "," & dbWK1("tb1_J101103") 'J101103
                    mySWK = mySWK & "," & dbWK1("tb1_J101203") 'J101203
                    mySWK = mySWK & "," & dbWK1("tb1_J101303") 'J101303
                    mySWK = mySWK & "," & dbWK1("tb1_J101403") 'J101403
                    mySWK = mySWK & "," & dbWK1("tb1_J101503") 'J101503
                    mySWK = mySWK & "," & dbWK1("tb1_J101603") 'J101603
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb1_J101703"))) * 10000) / 10000).ToString("0.0000") 'J101703
                    mySWK = mySWK & "," & dbWK1("tb1_J101803") 'J101803
                    mySWK = mySWK & "," & dbWK1("tb1_J101903") 'J101903
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb1_J101004")), "", If(dbWK1("tb1_J101004") <> "", ControlChars.Quote & Replace(dbWK1("tb1_J101004"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J101004
                    mySWK = mySWK & "," & dbWK1("tb1_J101104") 'J101104
                    mySWK = mySWK & "," & dbWK1("tb1_J101204") 'J101204
                    mySWK = mySWK & "," & dbWK1("tb1_J101304") 'J101304
                    mySWK = mySWK & "," & dbWK1("tb1_J101404") 'J101404
                    mySWK = mySWK & "," & dbWK1("tb1_J101504") 'J101504
                    mySWK = mySWK & "," & dbWK1("tb1_J101604") 'J101604
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb1_J101704"))) * 10000) / 10000).ToString("0.0000") 'J101704
                    mySWK = mySWK & "," & dbWK1("tb1_J101804") 'J101804
                    mySWK = mySWK & "," & dbWK1("tb1_J101904") 'J101904
                    ' Group 05 of tb1; these ten cells fall under headings J1050 to J1059 in
                    ' field-digit order.
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb1_J101005")), "", If(dbWK1("tb1_J101005") <> "", ControlChars.Quote & Replace(dbWK1("tb1_J101005"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J101005
                    mySWK = mySWK & "," & dbWK1("tb1_J101105") 'J101105
                    mySWK = mySWK & "," & dbWK1("tb1_J101205") 'J101205
                    mySWK = mySWK & "," & dbWK1("tb1_J101305") 'J101305
                    mySWK = mySWK & "," & dbWK1("tb1_J101405") 'J101405
                    mySWK = mySWK & "," & dbWK1("tb1_J101505") 'J101505
                    mySWK = mySWK & "," & dbWK1("tb1_J101605") 'J101605
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb1_J101705"))) * 10000) / 10000).ToString("0.0000") 'J101705
                    mySWK = mySWK & "," & dbWK1("tb1_J101805") 'J101805
                    mySWK = mySWK & "," & dbWK1("tb1_J101905") 'J101905
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb1_J101006")), "", If(dbWK1("tb1_J101006") <> "", ControlChars.Quote & Replace(dbWK1("tb1_J101006"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J101006
                    mySWK = mySWK & "," & dbWK1("tb1_J101106") 'J101106
                    mySWK = mySWK & "," & dbWK1("tb1_J101206") 'J101206
                    mySWK = mySWK & "," & dbWK1("tb1_J101306") 'J101306
                    mySWK = mySWK & "," & dbWK1("tb1_J101406") 'J101406
                    mySWK = mySWK & "," & dbWK1("tb1_J101506") 'J101506
                    mySWK = mySWK & "," & dbWK1("tb1_J101606") 'J101606
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb1_J101706"))) * 10000) / 10000).ToString("0.0000") 'J101706
                    mySWK = mySWK & "," & dbWK1("tb1_J101806") 'J101806
                    mySWK = mySWK & "," & dbWK1("tb1_J101906") 'J101906
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb1_J101007")), "", If(dbWK1("tb1_J101007") <> "", ControlChars.Quote & Replace(dbWK1("tb1_J101007"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J101007
                    mySWK = mySWK & "," & dbWK1("tb1_J101107") 'J101107
                    mySWK = mySWK & "," & dbWK1("tb1_J101207") 'J101207
                    mySWK = mySWK & "," & dbWK1("tb1_J101307") 'J101307
                    mySWK = mySWK & "," & dbWK1("tb1_J101407") 'J101407
                    mySWK = mySWK & "," & dbWK1("tb1_J101507") 'J101507
                    mySWK = mySWK & "," & dbWK1("tb1_J101607") 'J101607
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb1_J101707"))) * 10000) / 10000).ToString("0.0000") 'J101707
                    mySWK = mySWK & "," & dbWK1("tb1_J101807") 'J101807
                    mySWK = mySWK & "," & dbWK1("tb1_J101907") 'J101907
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb1_J101008")), "", If(dbWK1("tb1_J101008") <> "", ControlChars.Quote & Replace(dbWK1("tb1_J101008"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J101008
                    mySWK = mySWK & "," & dbWK1("tb1_J101108") 'J101108
                    mySWK = mySWK & "," & dbWK1("tb1_J101208") 'J101208
                    mySWK = mySWK & "," & dbWK1("tb1_J101308") 'J101308
                    mySWK = mySWK & "," & dbWK1("tb1_J101408") 'J101408
                    mySWK = mySWK & "," & dbWK1("tb1_J101508") 'J101508
                    mySWK = mySWK & "," & dbWK1("tb1_J101608") 'J101608
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb1_J101708"))) * 10000) / 10000).ToString("0.0000") 'J101708
                    mySWK = mySWK & "," & dbWK1("tb1_J101808") 'J101808
                    mySWK = mySWK & "," & dbWK1("tb1_J101908") 'J101908
                    ' Group 09, the last tb1 group, written under headings J1090 to J1099.
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb1_J101009")), "", If(dbWK1("tb1_J101009") <> "", ControlChars.Quote & Replace(dbWK1("tb1_J101009"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J101009
                    mySWK = mySWK & "," & dbWK1("tb1_J101109") 'J101109
                    mySWK = mySWK & "," & dbWK1("tb1_J101209") 'J101209
                    mySWK = mySWK & "," & dbWK1("tb1_J101309") 'J101309
                    mySWK = mySWK & "," & dbWK1("tb1_J101409") 'J101409
                    mySWK = mySWK & "," & dbWK1("tb1_J101509") 'J101509
                    mySWK = mySWK & "," & dbWK1("tb1_J101609") 'J101609
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb1_J101709"))) * 10000) / 10000).ToString("0.0000") 'J101709
                    mySWK = mySWK & "," & dbWK1("tb1_J101809") 'J101809
                    mySWK = mySWK & "," & dbWK1("tb1_J101909") 'J101909
                    ' Section 2-2 starts right after the last tb1 group. Each of these eight cells
                    ' runs its own Refer2 query against JISY08KF722 with the same criteria.
                    ' Together with J0151 and the other x-2 sections, that makes 31 Refer2 calls
                    ' per line, plus two Refer calls for the name. The values go through CStr
                    ' only, unquoted and unformatted, unlike J0151, which is parsed and truncated.
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J1501", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J1501
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J1502", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J1502
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J1503", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J1503
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J1504", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J1504
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J1505", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J1505
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J1506", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J1506
                    ' No J1507 is fetched, to match the header, so the J1508 lookup takes the
                    ' seventh section 2-2 position, under heading g.
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J1508", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J1508
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J1509", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J1509
                    ' tb2 begins here. Its 90 cells follow the tb1 group layout but read the tb2_
                    ' aliases, and they fill the section 3-1 headings J2010 to J2099.
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb2_J201001")), "", If(dbWK1("tb2_J201001") <> "", ControlChars.Quote & Replace(dbWK1("tb2_J201001"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J201001
                    mySWK = mySWK & "," & dbWK1("tb2_J201101") 'J201101
                    mySWK = mySWK & "," & dbWK1("tb2_J201201") 'J201201
                    mySWK = mySWK & "," & dbWK1("tb2_J201301") 'J201301
                    mySWK = mySWK & "," & dbWK1("tb2_J201401") 'J201401
                    mySWK = mySWK & "," & dbWK1("tb2_J201501") 'J201501
                    mySWK = mySWK & "," & dbWK1("tb2_J201601") 'J201601
                    ' As in tb1, field 7 of each tb2 group is truncated to four decimals. The
                    ' precision is written separately in each of the 18 such cells of tb1 and tb2
                    ' and the 18 of tb3 and tb4, so changing it means editing every one of them.
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb2_J201701"))) * 10000) / 10000).ToString("0.0000") 'J201701
                    mySWK = mySWK & "," & dbWK1("tb2_J201801") 'J201801
                    mySWK = mySWK & "," & dbWK1("tb2_J201901") 'J201901
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb2_J201002")), "", If(dbWK1("tb2_J201002") <> "", ControlChars.Quote & Replace(dbWK1("tb2_J201002"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J201002
                    mySWK = mySWK & "," & dbWK1("tb2_J201102") 'J201102
                    mySWK = mySWK & "," & dbWK1("tb2_J201202") 'J201202
                    mySWK = mySWK & "," & dbWK1("tb2_J201302") 'J201302
                    mySWK = mySWK & "," & dbWK1("tb2_J201402") 'J201402
                    mySWK = mySWK & "," & dbWK1("tb2_J201502") 'J201502
                    mySWK = mySWK & "," & dbWK1("tb2_J201602") 'J201602
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb2_J201702"))) * 10000) / 10000).ToString("0.0000") 'J201702
                    mySWK = mySWK & "," & dbWK1("tb2_J201802") 'J201802
                    mySWK = mySWK & "," & dbWK1("tb2_J201902") 'J201902
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb2_J201003")), "", If(dbWK1("tb2_J201003") <> "", ControlChars.Quote & Replace(dbWK1("tb2_J201003"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J201003
                    mySWK = mySWK & "," & dbWK1("tb2_J201103") 'J201103
                    mySWK = mySWK & "," & dbWK1("tb2_J201203") 'J201203
                    mySWK = mySWK & "," & dbWK1("tb2_J201303") 'J201303
                    mySWK = mySWK & "," & dbWK1("tb2_J201403") 'J201403
                    mySWK = mySWK & "," & dbWK1("tb2_J201503") 'J201503
                    mySWK = mySWK & "," & dbWK1("tb2_J201603") 'J201603
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb2_J201703"))) * 10000) / 10000).ToString("0.0000") 'J201703
                    mySWK = mySWK & "," & dbWK1("tb2_J201803") 'J201803
                    mySWK = mySWK & "," & dbWK1("tb2_J201903") 'J201903
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb2_J201004")), "", If(dbWK1("tb2_J201004") <> "", ControlChars.Quote & Replace(dbWK1("tb2_J201004"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J201004
                    mySWK = mySWK & "," & dbWK1("tb2_J201104") 'J201104
                    mySWK = mySWK & "," & dbWK1("tb2_J201204") 'J201204
                    mySWK = mySWK & "," & dbWK1("tb2_J201304") 'J201304
                    mySWK = mySWK & "," & dbWK1("tb2_J201404") 'J201404
                    mySWK = mySWK & "," & dbWK1("tb2_J201504") 'J201504
                    mySWK = mySWK & "," & dbWK1("tb2_J201604") 'J201604
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb2_J201704"))) * 10000) / 10000).ToString("0.0000") 'J201704
                    mySWK = mySWK & "," & dbWK1("tb2_J201804") 'J201804
                    mySWK = mySWK & "," & dbWK1("tb2_J201904") 'J201904
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb2_J201005")), "", If(dbWK1("tb2_J201005") <> "", ControlChars.Quote & Replace(dbWK1("tb2_J201005"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J201005
                    mySWK = mySWK & "," & dbWK1("tb2_J201105") 'J201105
                    mySWK = mySWK & "," & dbWK1("tb2_J201205") 'J201205
                    mySWK = mySWK & "," & dbWK1("tb2_J201305") 'J201305
                    mySWK = mySWK & "," & dbWK1("tb2_J201405") 'J201405
                    mySWK = mySWK & "," & dbWK1("tb2_J201505") 'J201505
                    mySWK = mySWK & "," & dbWK1("tb2_J201605") 'J201605
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb2_J201705"))) * 10000) / 10000).ToString("0.0000") 'J201705
                    mySWK = mySWK & "," & dbWK1("tb2_J201805") 'J201805
                    mySWK = mySWK & "," & dbWK1("tb2_J201905") 'J201905
                    ' Group 06 of tb2, written under headings J2060 to J2069.
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb2_J201006")), "", If(dbWK1("tb2_J201006") <> "", ControlChars.Quote & Replace(dbWK1("tb2_J201006"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J201006
                    mySWK = mySWK & "," & dbWK1("tb2_J201106") 'J201106
                    mySWK = mySWK & "," & dbWK1("tb2_J201206") 'J201206
                    mySWK = mySWK & "," & dbWK1("tb2_J201306") 'J201306
                    mySWK = mySWK & "," & dbWK1("tb2_J201406") 'J201406
                    mySWK = mySWK & "," & dbWK1("tb2_J201506") 'J201506
                    mySWK = mySWK & "," & dbWK1("tb2_J201606") 'J201606
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb2_J201706"))) * 10000) / 10000).ToString("0.0000") 'J201706
                    mySWK = mySWK & "," & dbWK1("tb2_J201806") 'J201806
                    mySWK = mySWK & "," & dbWK1("tb2_J201906") 'J201906
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb2_J201007")), "", If(dbWK1("tb2_J201007") <> "", ControlChars.Quote & Replace(dbWK1("tb2_J201007"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J201007
                    mySWK = mySWK & "," & dbWK1("tb2_J201107") 'J201107
                    mySWK = mySWK & "," & dbWK1("tb2_J201207") 'J201207
                    mySWK = mySWK & "," & dbWK1("tb2_J201307") 'J201307
                    mySWK = mySWK & "," & dbWK1("tb2_J201407") 'J201407
                    mySWK = mySWK & "," & dbWK1("tb2_J201507") 'J201507
                    mySWK = mySWK & "," & dbWK1("tb2_J201607") 'J201607
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb2_J201707"))) * 10000) / 10000).ToString("0.0000") 'J201707
                    mySWK = mySWK & "," & dbWK1("tb2_J201807") 'J201807
                    mySWK = mySWK & "," & dbWK1("tb2_J201907") 'J201907
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb2_J201008")), "", If(dbWK1("tb2_J201008") <> "", ControlChars.Quote & Replace(dbWK1("tb2_J201008"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J201008
                    mySWK = mySWK & "," & dbWK1("tb2_J201108") 'J201108
                    mySWK = mySWK & "," & dbWK1("tb2_J201208") 'J201208
                    mySWK = mySWK & "," & dbWK1("tb2_J201308") 'J201308
                    mySWK = mySWK & "," & dbWK1("tb2_J201408") 'J201408
                    mySWK = mySWK & "," & dbWK1("tb2_J201508") 'J201508
                    mySWK = mySWK & "," & dbWK1("tb2_J201608") 'J201608
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb2_J201708"))) * 10000) / 10000).ToString("0.0000") 'J201708
                    mySWK = mySWK & "," & dbWK1("tb2_J201808") 'J201808
                    mySWK = mySWK & "," & dbWK1("tb2_J201908") 'J201908
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb2_J201009")), "", If(dbWK1("tb2_J201009") <> "", ControlChars.Quote & Replace(dbWK1("tb2_J201009"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J201009
                    mySWK = mySWK & "," & dbWK1("tb2_J201109") 'J201109
                    mySWK = mySWK & "," & dbWK1("tb2_J201209") 'J201209
                    mySWK = mySWK & "," & dbWK1("tb2_J201309") 'J201309
                    mySWK = mySWK & "," & dbWK1("tb2_J201409") 'J201409
                    mySWK = mySWK & "," & dbWK1("tb2_J201509") 'J201509
                    mySWK = mySWK & "," & dbWK1("tb2_J201609") 'J201609
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb2_J201709"))) * 10000) / 10000).ToString("0.0000") 'J201709
                    mySWK = mySWK & "," & dbWK1("tb2_J201809") 'J201809
                    mySWK = mySWK & "," & dbWK1("tb2_J201909") 'J201909

                    ' The section 3-2 lookups use the tb1 keys, the same ones used for J0151 and
                    ' section 2-2. tb2 is joined on the same keys and adds no key of its own.
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J2501", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J2501
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J2502", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J2502
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J2503", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J2503
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J2504", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J2504
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J2505", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J2505
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J2506", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J2506
                    ' J2507 is not requested, so J2508 fills heading g of section 3-2, in the same
                    ' place J1508 holds in section 2-2.
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J2508", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J2508
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J2509", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J2509
                    ' tb3 starts with a quoted field 0 as in the earlier tables, but each group
                    ' has only nine cells. Field 6 is never read, so the decimal field 7 is the
                    ' seventh cell of the group rather than the eighth.
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb3_J301001")), "", If(dbWK1("tb3_J301001") <> "", ControlChars.Quote & Replace(dbWK1("tb3_J301001"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J301001
                    mySWK = mySWK & "," & dbWK1("tb3_J301101") 'J301101
                    mySWK = mySWK & "," & dbWK1("tb3_J301201") 'J301201
                    mySWK = mySWK & "," & dbWK1("tb3_J301301") 'J301301
                    mySWK = mySWK & "," & dbWK1("tb3_J301401") 'J301401
                    mySWK = mySWK & "," & dbWK1("tb3_J301501") 'J301501
                    ' The same four-decimal truncation as before. For example, 0.99999 times 10000
                    ' is 9999.9, which truncates to 9999 and prints as 0.9999, not 1.0000.
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb3_J301701"))) * 10000) / 10000).ToString("0.0000") 'J301701
                    mySWK = mySWK & "," & dbWK1("tb3_J301801") 'J301801
                    mySWK = mySWK & "," & dbWK1("tb3_J301901") 'J301901
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb3_J301002")), "", If(dbWK1("tb3_J301002") <> "", ControlChars.Quote & Replace(dbWK1("tb3_J301002"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J301002
                    mySWK = mySWK & "," & dbWK1("tb3_J301102") 'J301102
                    mySWK = mySWK & "," & dbWK1("tb3_J301202") 'J301202
                    mySWK = mySWK & "," & dbWK1("tb3_J301302") 'J301302
                    mySWK = mySWK & "," & dbWK1("tb3_J301402") 'J301402
                    mySWK = mySWK & "," & dbWK1("tb3_J301502") 'J301502
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb3_J301702"))) * 10000) / 10000).ToString("0.0000") 'J301702
                    mySWK = mySWK & "," & dbWK1("tb3_J301802") 'J301802
                    mySWK = mySWK & "," & dbWK1("tb3_J301902") 'J301902
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb3_J301003")), "", If(dbWK1("tb3_J301003") <> "", ControlChars.Quote & Replace(dbWK1("tb3_J301003"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J301003
                    mySWK = mySWK & "," & dbWK1("tb3_J301103") 'J301103
                    mySWK = mySWK & "," & dbWK1("tb3_J301203") 'J301203
                    mySWK = mySWK & "," & dbWK1("tb3_J301303") 'J301303
                    mySWK = mySWK & "," & dbWK1("tb3_J301403") 'J301403
                    mySWK = mySWK & "," & dbWK1("tb3_J301503") 'J301503
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb3_J301703"))) * 10000) / 10000).ToString("0.0000") 'J301703
                    mySWK = mySWK & "," & dbWK1("tb3_J301803") 'J301803
                    mySWK = mySWK & "," & dbWK1("tb3_J301903") 'J301903
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb3_J301004")), "", If(dbWK1("tb3_J301004") <> "", ControlChars.Quote & Replace(dbWK1("tb3_J301004"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J301004
                    mySWK = mySWK & "," & dbWK1("tb3_J301104") 'J301104
                    mySWK = mySWK & "," & dbWK1("tb3_J301204") 'J301204
                    mySWK = mySWK & "," & dbWK1("tb3_J301304") 'J301304
                    mySWK = mySWK & "," & dbWK1("tb3_J301404") 'J301404
                    mySWK = mySWK & "," & dbWK1("tb3_J301504") 'J301504
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb3_J301704"))) * 10000) / 10000).ToString("0.0000") 'J301704
                    mySWK = mySWK & "," & dbWK1("tb3_J301804") 'J301804
                    mySWK = mySWK & "," & dbWK1("tb3_J301904") 'J301904
                    ' Group 05 of tb3 fills headings J3050 to J3055, then J3057 to J3059; there is
                    ' no J3056 cell.
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb3_J301005")), "", If(dbWK1("tb3_J301005") <> "", ControlChars.Quote & Replace(dbWK1("tb3_J301005"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J301005
                    mySWK = mySWK & "," & dbWK1("tb3_J301105") 'J301105
                    mySWK = mySWK & "," & dbWK1("tb3_J301205") 'J301205
                    mySWK = mySWK & "," & dbWK1("tb3_J301305") 'J301305
                    mySWK = mySWK & "," & dbWK1("tb3_J301405") 'J301405
                    mySWK = mySWK & "," & dbWK1("tb3_J301505") 'J301505
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb3_J301705"))) * 10000) / 10000).ToString("0.0000") 'J301705
                    mySWK = mySWK & "," & dbWK1("tb3_J301805") 'J301805
                    mySWK = mySWK & "," & dbWK1("tb3_J301905") 'J301905
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb3_J301006")), "", If(dbWK1("tb3_J301006") <> "", ControlChars.Quote & Replace(dbWK1("tb3_J301006"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J301006
                    mySWK = mySWK & "," & dbWK1("tb3_J301106") 'J301106
                    mySWK = mySWK & "," & dbWK1("tb3_J301206") 'J301206
                    mySWK = mySWK & "," & dbWK1("tb3_J301306") 'J301306
                    mySWK = mySWK & "," & dbWK1("tb3_J301406") 'J301406
                    mySWK = mySWK & "," & dbWK1("tb3_J301506") 'J301506
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb3_J301706"))) * 10000) / 10000).ToString("0.0000") 'J301706
                    mySWK = mySWK & "," & dbWK1("tb3_J301806") 'J301806
                    mySWK = mySWK & "," & dbWK1("tb3_J301906") 'J301906
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb3_J301007")), "", If(dbWK1("tb3_J301007") <> "", ControlChars.Quote & Replace(dbWK1("tb3_J301007"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J301007
                    mySWK = mySWK & "," & dbWK1("tb3_J301107") 'J301107
                    mySWK = mySWK & "," & dbWK1("tb3_J301207") 'J301207
                    mySWK = mySWK & "," & dbWK1("tb3_J301307") 'J301307
                    mySWK = mySWK & "," & dbWK1("tb3_J301407") 'J301407
                    mySWK = mySWK & "," & dbWK1("tb3_J301507") 'J301507
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb3_J301707"))) * 10000) / 10000).ToString("0.0000") 'J301707
                    mySWK = mySWK & "," & dbWK1("tb3_J301807") 'J301807
                    mySWK = mySWK & "," & dbWK1("tb3_J301907") 'J301907
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb3_J301008")), "", If(dbWK1("tb3_J301008") <> "", ControlChars.Quote & Replace(dbWK1("tb3_J301008"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J301008
                    mySWK = mySWK & "," & dbWK1("tb3_J301108") 'J301108
                    mySWK = mySWK & "," & dbWK1("tb3_J301208") 'J301208
                    mySWK = mySWK & "," & dbWK1("tb3_J301308") 'J301308
                    mySWK = mySWK & "," & dbWK1("tb3_J301408") 'J301408
                    mySWK = mySWK & "," & dbWK1("tb3_J301508") 'J301508
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb3_J301708"))) * 10000) / 10000).ToString("0.0000") 'J301708
                    mySWK = mySWK & "," & dbWK1("tb3_J301808") 'J301808
                    mySWK = mySWK & "," & dbWK1("tb3_J301908") 'J301908
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb3_J301009")), "", If(dbWK1("tb3_J301009") <> "", ControlChars.Quote & Replace(dbWK1("tb3_J301009"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J301009
                    mySWK = mySWK & "," & dbWK1("tb3_J301109") 'J301109
                    mySWK = mySWK & "," & dbWK1("tb3_J301209") 'J301209
                    mySWK = mySWK & "," & dbWK1("tb3_J301309") 'J301309
                    mySWK = mySWK & "," & dbWK1("tb3_J301409") 'J301409
                    mySWK = mySWK & "," & dbWK1("tb3_J301509") 'J301509
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb3_J301709"))) * 10000) / 10000).ToString("0.0000") 'J301709
                    mySWK = mySWK & "," & dbWK1("tb3_J301809") 'J301809
                    ' Last tb3 cell, group 09 field 9, under heading J3099. Section 4-2 follows.
                    mySWK = mySWK & "," & dbWK1("tb3_J301909") 'J301909
                    ' Section 4-2 fetches seven codes, J3501 to J3505, J3508 and J3509, to match
                    ' the seven section 4-2 headings. J3506 and J3507 are not requested. The
                    ' criteria are the same tb1 keys and myKBN used for every other lookup on this
                    ' line.
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J3501", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J3501
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J3502", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J3502
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J3503", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J3503
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J3504", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J3504
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J3505", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J3505
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J3508", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J3508
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J3509", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J3509
                    ' tb4 follows the tb3 layout exactly: nine cells per group with field 6
                    ' absent, read through the tb4_ aliases, giving 81 cells under the section 5-1
                    ' headings.
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb4_J401001")), "", If(dbWK1("tb4_J401001") <> "", ControlChars.Quote & Replace(dbWK1("tb4_J401001"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J401001
                    mySWK = mySWK & "," & dbWK1("tb4_J401101") 'J401101
                    mySWK = mySWK & "," & dbWK1("tb4_J401201") 'J401201
                    mySWK = mySWK & "," & dbWK1("tb4_J401301") 'J401301
                    mySWK = mySWK & "," & dbWK1("tb4_J401401") 'J401401
                    mySWK = mySWK & "," & dbWK1("tb4_J401501") 'J401501
                    ' Truncated like field 7 in the other tables; for example, 100 prints as
                    ' 100.0000.
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb4_J401701"))) * 10000) / 10000).ToString("0.0000") 'J401701
                    mySWK = mySWK & "," & dbWK1("tb4_J401801") 'J401801
                    mySWK = mySWK & "," & dbWK1("tb4_J401901") 'J401901
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb4_J401002")), "", If(dbWK1("tb4_J401002") <> "", ControlChars.Quote & Replace(dbWK1("tb4_J401002"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J401002
                    mySWK = mySWK & "," & dbWK1("tb4_J401102") 'J401102
                    mySWK = mySWK & "," & dbWK1("tb4_J401202") 'J401202
                    mySWK = mySWK & "," & dbWK1("tb4_J401302") 'J401302
                    mySWK = mySWK & "," & dbWK1("tb4_J401402") 'J401402
                    mySWK = mySWK & "," & dbWK1("tb4_J401502") 'J401502
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb4_J401702"))) * 10000) / 10000).ToString("0.0000") 'J401702
                    mySWK = mySWK & "," & dbWK1("tb4_J401802") 'J401802
                    mySWK = mySWK & "," & dbWK1("tb4_J401902") 'J401902
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb4_J401003")), "", If(dbWK1("tb4_J401003") <> "", ControlChars.Quote & Replace(dbWK1("tb4_J401003"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J401003
                    mySWK = mySWK & "," & dbWK1("tb4_J401103") 'J401103
                    mySWK = mySWK & "," & dbWK1("tb4_J401203") 'J401203
                    mySWK = mySWK & "," & dbWK1("tb4_J401303") 'J401303
                    mySWK = mySWK & "," & dbWK1("tb4_J401403") 'J401403
                    mySWK = mySWK & "," & dbWK1("tb4_J401503") 'J401503
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb4_J401703"))) * 10000) / 10000).ToString("0.0000") 'J401703
                    mySWK = mySWK & "," & dbWK1("tb4_J401803") 'J401803
                    mySWK = mySWK & "," & dbWK1("tb4_J401903") 'J401903
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb4_J401004")), "", If(dbWK1("tb4_J401004") <> "", ControlChars.Quote & Replace(dbWK1("tb4_J401004"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J401004
                    mySWK = mySWK & "," & dbWK1("tb4_J401104") 'J401104
                    mySWK = mySWK & "," & dbWK1("tb4_J401204") 'J401204
                    mySWK = mySWK & "," & dbWK1("tb4_J401304") 'J401304
                    mySWK = mySWK & "," & dbWK1("tb4_J401404") 'J401404
                    mySWK = mySWK & "," & dbWK1("tb4_J401504") 'J401504
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb4_J401704"))) * 10000) / 10000).ToString("0.0000") 'J401704
                    mySWK = mySWK & "," & dbWK1("tb4_J401804") 'J401804
                    mySWK = mySWK & "," & dbWK1("tb4_J401904") 'J401904
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb4_J401005")), "", If(dbWK1("tb4_J401005") <> "", ControlChars.Quote & Replace(dbWK1("tb4_J401005"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J401005
                    mySWK = mySWK & "," & dbWK1("tb4_J401105") 'J401105
                    mySWK = mySWK & "," & dbWK1("tb4_J401205") 'J401205
                    mySWK = mySWK & "," & dbWK1("tb4_J401305") 'J401305
                    mySWK = mySWK & "," & dbWK1("tb4_J401405") 'J401405
                    mySWK = mySWK & "," & dbWK1("tb4_J401505") 'J401505
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb4_J401705"))) * 10000) / 10000).ToString("0.0000") 'J401705
                    mySWK = mySWK & "," & dbWK1("tb4_J401805") 'J401805
                    mySWK = mySWK & "," & dbWK1("tb4_J401905") 'J401905
                    ' Group 06 of tb4 fills headings J4060 to J4065, then J4067 to J4069.
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb4_J401006")), "", If(dbWK1("tb4_J401006") <> "", ControlChars.Quote & Replace(dbWK1("tb4_J401006"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J401006
                    mySWK = mySWK & "," & dbWK1("tb4_J401106") 'J401106
                    mySWK = mySWK & "," & dbWK1("tb4_J401206") 'J401206
                    mySWK = mySWK & "," & dbWK1("tb4_J401306") 'J401306
                    mySWK = mySWK & "," & dbWK1("tb4_J401406") 'J401406
                    mySWK = mySWK & "," & dbWK1("tb4_J401506") 'J401506
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb4_J401706"))) * 10000) / 10000).ToString("0.0000") 'J401706
                    mySWK = mySWK & "," & dbWK1("tb4_J401806") 'J401806
                    mySWK = mySWK & "," & dbWK1("tb4_J401906") 'J401906
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb4_J401007")), "", If(dbWK1("tb4_J401007") <> "", ControlChars.Quote & Replace(dbWK1("tb4_J401007"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J401007
                    mySWK = mySWK & "," & dbWK1("tb4_J401107") 'J401107
                    mySWK = mySWK & "," & dbWK1("tb4_J401207") 'J401207
                    mySWK = mySWK & "," & dbWK1("tb4_J401307") 'J401307
                    mySWK = mySWK & "," & dbWK1("tb4_J401407") 'J401407
                    mySWK = mySWK & "," & dbWK1("tb4_J401507") 'J401507
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb4_J401707"))) * 10000) / 10000).ToString("0.0000") 'J401707
                    mySWK = mySWK & "," & dbWK1("tb4_J401807") 'J401807
                    mySWK = mySWK & "," & dbWK1("tb4_J401907") 'J401907
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb4_J401008")), "", If(dbWK1("tb4_J401008") <> "", ControlChars.Quote & Replace(dbWK1("tb4_J401008"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J401008
                    mySWK = mySWK & "," & dbWK1("tb4_J401108") 'J401108
                    mySWK = mySWK & "," & dbWK1("tb4_J401208") 'J401208
                    mySWK = mySWK & "," & dbWK1("tb4_J401308") 'J401308
                    mySWK = mySWK & "," & dbWK1("tb4_J401408") 'J401408
                    mySWK = mySWK & "," & dbWK1("tb4_J401508") 'J401508
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb4_J401708"))) * 10000) / 10000).ToString("0.0000") 'J401708
                    mySWK = mySWK & "," & dbWK1("tb4_J401808") 'J401808
                    mySWK = mySWK & "," & dbWK1("tb4_J401908") 'J401908
                    mySWK = mySWK & "," & If(IsDBNull(dbWK1("tb4_J401009")), "", If(dbWK1("tb4_J401009") <> "", ControlChars.Quote & Replace(dbWK1("tb4_J401009"), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")) 'J401009
                    mySWK = mySWK & "," & dbWK1("tb4_J401109") 'J401109
                    mySWK = mySWK & "," & dbWK1("tb4_J401209") 'J401209
                    mySWK = mySWK & "," & dbWK1("tb4_J401309") 'J401309
                    mySWK = mySWK & "," & dbWK1("tb4_J401409") 'J401409
                    mySWK = mySWK & "," & dbWK1("tb4_J401509") 'J401509
                    ' Last truncated decimal cell of the line, field 7 of tb4 group 09, under
                    ' heading J4098.
                    mySWK = mySWK & "," & (Fix(Decimal.Parse(CStr(dbWK1("tb4_J401709"))) * 10000) / 10000).ToString("0.0000") 'J401709
                    mySWK = mySWK & "," & dbWK1("tb4_J401809") 'J401809
                    mySWK = mySWK & "," & dbWK1("tb4_J401909") 'J401909

                    ' Section 5-2 closes the line with seven lookups, again keyed on the tb1
                    ' values and myKBN. After J4509 the buffer holds 376 cells, matching the
                    ' header.
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J4501", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J4501
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J4502", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J4502
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J4503", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J4503
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J4504", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J4504
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J4505", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J4505
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J4508", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J4508
                    mySWK = mySWK & "," & CStr(Refer2("JISY08KF722", "J4509", "NENDO='" & dbWK1("tb1_NENDO") & "' AND " & "TCD" & "=" & dbWK1("tb1_TCD") & " AND " & "HCD" & "=" & dbWK1("tb1_HCD") & " AND " & "KBN" & "=" & "'" & myKBN & "'")) 'J4509

                    ' The data line passes through CNM_CUT before it is written, whereas the
                    ' header line was written as built. WriteLine adds the writer's line
                    ' terminator after each line.
                    sw.WriteLine(CNM_CUT(mySWK))

                    ' Counted only after a successful write, so a row that throws while it is
                    ' being built is not included. The count reaches JISCNT in Finally.
                    mySU += 1
                Loop
            End If

            ' Closing here flushes the buffered text to disk on the normal path. The flag is
            ' cleared only after Close returns, so if Close itself throws, Finally calls Close a
            ' second time.
            sw.Close()
            myFLG = False

        Catch ex As Exception

            ' Any failure in the header, the query or a row is rethrown with the function name in
            ' front of the message, and the original exception is kept as InnerException so the
            ' caller can still inspect the cause. Finally runs before the exception leaves the
            ' method.
            Throw New Exception("JY070221F1CV " & ex.Message, ex)
        Finally
            ' True here means the body left through an exception before the normal Close. Closing
            ' now flushes what was written and releases the file handle, which the delete check
            ' below needs in order to remove the file.
            If myFLG = True Then
                sw.Close()
            End If

            ' Runs on both paths, after the writer is closed. A file that holds only the header is
            ' deleted, whether the query returned nothing or failed before the first row. If some
            ' rows were written before an exception, the partial file stays and its count is still
            ' added. File.Exists covers a path that is already gone.
            If mySU = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT adds up data lines across calls and is not reset here, so a caller
                ' running several exports sees their total. This branch also runs, adding zero,
                ' when no rows were written and the file was already missing.
                JISCNT = JISCNT + mySU
            End If
            ' The reader is disposed last, after the file handling, and only when the query
            ' actually returned one.
            If dbWK1 IsNot Nothing Then dbWK1.Dispose()

        End Try

        ' Reached only when no exception escaped, including the zero-row case where the output was
        ' deleted, so True does not mean that a file exists at pPATH.
        JY070221F1CV = True
    End Function

End Class
