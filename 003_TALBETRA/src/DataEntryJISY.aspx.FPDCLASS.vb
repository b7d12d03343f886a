' Exports the joined JISYFINP1–JISYFINP4 tables to a Shift_JIS CSV file, writing one line per
' joined row under a fixed header of 376 quoted column names. A single query joins the four tables
' on year, insurer and prefecture code. Each row is then extended with an insurer name from 保険者マスタ
' and 31 values from JISY08KF732, filtered by the escaped g区分 value. Fields are formatted by
' position: item 0 of each group is quoted text, item 7 is truncated to four decimals, and the
' rest are written raw. When no data line is written the file is deleted; otherwise the line count
' is added to JISCNT.
Imports System.IO
Imports System.Text
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    '別表Ⅰ－２被保険者数等
#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返しません
    ''' <summary>
    ''' Reads pPATH as the output file and g区分 as the KBN filter of every per-row JISY08KF732
    ''' lookup. It composes the join query, writes the header, then streams the query result row by
    ''' row into the file. The method returns True whenever it finishes. Any failure inside the Try
    ''' comes back as an exception instead, after Finally has closed the file. Finally also either
    ''' deletes the file or adds the rows already written to JISCNT.
    ''' </summary>
    Public Function JY070311F1CV(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal g区分 As String) As Boolean
        ' Declared outside the Try and started as Nothing so that Finally can tell whether the
        ' query ever produced a reader. When ExecuteSql2 is never reached or fails, the Dispose
        ' call is skipped rather than used on a null reference.
        Dim odrJY07031 As OdbcDataReader = Nothing
        ' Holds the single SELECT for the export. It has no WHERE clause, so every key combination
        ' that survives the joins is exported. Nothing passed in by the caller is concatenated
        ' into it; g区分 only reaches the separate per-row lookups.
        Dim sqlSTRJY07031 As String = ""
        ' One buffer serves first for the header and then for every data line. It is cleared
        ' before each line is assembled, so a field from the previous row can never leak into the
        ' next.
        Dim sJY07031str As String = ""
        ' True exactly while the StreamWriter is open and has not yet been closed by the normal
        ' path. Finally closes the writer only while this is still True, which happens when an
        ' exception interrupts the Try. This way the file handle is released on failure as well as
        ' on success.
        Dim boolOpenJY07031 As Boolean = False
        ' Counts data lines written, not including the header. Finally uses it twice: zero means
        ' the file is deleted, and any other value is added to JISCNT.
        Dim cnt As Integer = 0

        ' Nothing becomes an empty string and each single quote is doubled, because the value is
        ' later placed inside KBN='...' in every JISY08KF732 filter. Example: A'1 becomes A''1, so
        ' the filter reads KBN='A''1' and still compares against the literal A'1. Reassigning the
        ' ByVal parameter changes only this method's copy.
        g区分 = If(g区分, "").Replace("'", "''")

        ' Every selected column is aliased with its table prefix (tbN_ plus the column name), and
        ' the loop reads fields only through those aliases. Renaming or removing a column here
        ' therefore requires the same change in the loop, or the reader lookup fails at run time.
        sqlSTRJY07031 = "SELECT "
        ' tb1_TCD is not written as a CSV field of its own. It only feeds the insurer-name and
        ' JISY08KF732 filters, where it is inserted without quotes, so its stored value must read
        ' as a plain literal in those conditions.
        sqlSTRJY07031 = sqlSTRJY07031 & " tb1.TCD As tb1_TCD"
        ' tb1_NENDO drives three things: the first CSV field through GetWareki2, the quoted
        ' NENDO='...' part of every JISY08KF732 filter, and the first ORDER BY key.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.NENDO As tb1_NENDO"
        ' tb1_HCD becomes the zero-padded second CSV field. It also appears unquoted in every
        ' lookup filter and is the second ORDER BY key.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.HCD As tb1_HCD"
        ' tb1 data columns follow the pattern J101 + item digit + 0 + group digit, while the
        ' matching header is J10 + group digit + item digit. Example: J101001 is item 0 of group 1
        ' and lands under header J1010; J101704 is item 7 of group 4 and lands under J1047.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101001 As tb1_J101001"
        ' Items 1 to 6, 8 and 9 of each group are appended to the line exactly as the reader
        ' returns them, with no quoting, parsing or rounding. Their stored text form is therefore
        ' what ends up in the file.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101101 As tb1_J101101"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101201 As tb1_J101201"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101301 As tb1_J101301"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101401 As tb1_J101401"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101501 As tb1_J101501"
        ' Item 6 exists for tb1 and tb2 only. The tb3 and tb4 column lists jump from item 5 to
        ' item 7, and their headers do the same.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101601 As tb1_J101601"
        ' Item 7 of every group is the one join field that the loop parses as Decimal and
        ' truncates toward zero at four decimals, then writes as 0.0000. Example: 12.34567 × 10000
        ' = 123456.7, Fix gives 123456, and dividing by 10000 gives 12.3456. A NULL or non-numeric
        ' stored value makes the parse throw, which ends the export through the Catch.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101701 As tb1_J101701"
        ' J101801 and J101901, items 8 and 9, close group 1 and are written raw under J1018 and
        ' J1019.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101801 As tb1_J101801"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101901 As tb1_J101901"
        ' Group 2 begins here. Item 0 of every group (here J101002, under header J1020) is written
        ' as quoted text. A database NULL and an empty string both produce an empty, unquoted
        ' field.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101002 As tb1_J101002"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101102 As tb1_J101102"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101202 As tb1_J101202"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101302 As tb1_J101302"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101402 As tb1_J101402"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101502 As tb1_J101502"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101602 As tb1_J101602"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101702 As tb1_J101702"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101802 As tb1_J101802"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101902 As tb1_J101902"
        ' Group 3: J101003 through J101903 map to headers J1030 through J1039, in the same item
        ' order 0 to 9 as every other tb1 group.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101003 As tb1_J101003"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101103 As tb1_J101103"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101203 As tb1_J101203"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101303 As tb1_J101303"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101403 As tb1_J101403"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101503 As tb1_J101503"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101603 As tb1_J101603"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101703 As tb1_J101703"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101803 As tb1_J101803"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101903 As tb1_J101903"
        ' Group 4, headers J1040 to J1049. Because fields are read by alias, the order of this
        ' SELECT list does not affect the output. Only the header order and the order of appends
        ' in the loop must agree with each other.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101004 As tb1_J101004"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101104 As tb1_J101104"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101204 As tb1_J101204"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101304 As tb1_J101304"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101404 As tb1_J101404"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101504 As tb1_J101504"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101604 As tb1_J101604"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101704 As tb1_J101704"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101804 As tb1_J101804"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101904 As tb1_J101904"
        ' Group 5, headers J1050 to J1059. Example of truncating a negative value on this group's
        ' item 7: a stored -1.23456 scales to -12345.6, and Fix moves toward zero to -12345. The
        ' field is therefore written as -1.2345, not -1.2346.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101005 As tb1_J101005"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101105 As tb1_J101105"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101205 As tb1_J101205"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101305 As tb1_J101305"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101405 As tb1_J101405"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101505 As tb1_J101505"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101605 As tb1_J101605"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101705 As tb1_J101705"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101805 As tb1_J101805"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101905 As tb1_J101905"
        ' Group 6, headers J1060 to J1069. J101606 is item 6, written raw, and has no counterpart
        ' in tb3 or tb4.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101006 As tb1_J101006"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101106 As tb1_J101106"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101206 As tb1_J101206"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101306 As tb1_J101306"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101406 As tb1_J101406"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101506 As tb1_J101506"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101606 As tb1_J101606"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101706 As tb1_J101706"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101806 As tb1_J101806"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101906 As tb1_J101906"
        ' Group 7, headers J1070 to J1079. In J101707 the first 7 is the item digit and the
        ' trailing 07 is the group, which gives header J1077.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101007 As tb1_J101007"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101107 As tb1_J101107"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101207 As tb1_J101207"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101307 As tb1_J101307"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101407 As tb1_J101407"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101507 As tb1_J101507"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101607 As tb1_J101607"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101707 As tb1_J101707"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101807 As tb1_J101807"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101907 As tb1_J101907"
        ' Group 8 maps to headers J1080 to J1089. Its item 0 column, J101008, is the quoted text
        ' field under J1080.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101008 As tb1_J101008"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101108 As tb1_J101108"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101208 As tb1_J101208"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101308 As tb1_J101308"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101408 As tb1_J101408"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101508 As tb1_J101508"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101608 As tb1_J101608"
        ' J101708 is item 7 of group 8, the truncated four-decimal field under J1087.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101708 As tb1_J101708"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101808 As tb1_J101808"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101908 As tb1_J101908"
        ' Group 9 is the last tb1 group, headers J1090 to J1099. After it the header inserts the
        ' eight J15xx values, which come from JISY08KF732 rather than from this query.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101009 As tb1_J101009"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101109 As tb1_J101109"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101209 As tb1_J101209"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101309 As tb1_J101309"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101409 As tb1_J101409"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101509 As tb1_J101509"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101609 As tb1_J101609"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101709 As tb1_J101709"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101809 As tb1_J101809"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb1.J101909 As tb1_J101909"
        ' tb2 repeats the tb1 layout with column prefix J201 and header prefix J20: 9 groups of
        ' items 0 to 9, 90 columns. Example: J201305 is item 3 of group 5 and goes under J2053.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201001 As tb2_J201001"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201101 As tb2_J201101"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201201 As tb2_J201201"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201301 As tb2_J201301"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201401 As tb2_J201401"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201501 As tb2_J201501"
        ' J201601, item 6 of group 1, is written raw under J2016.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201601 As tb2_J201601"
        ' J201701 is truncated to four decimals under J2017. A whole number such as 5 scales to
        ' 50000, is unchanged by Fix and is written as 5.0000, so integers gain four zero
        ' decimals.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201701 As tb2_J201701"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201801 As tb2_J201801"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201901 As tb2_J201901"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201002 As tb2_J201002"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201102 As tb2_J201102"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201202 As tb2_J201202"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201302 As tb2_J201302"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201402 As tb2_J201402"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201502 As tb2_J201502"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201602 As tb2_J201602"
        ' J201702 maps to J2027; tb2's item-7 columns are truncated exactly like tb1's.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201702 As tb2_J201702"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201802 As tb2_J201802"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201902 As tb2_J201902"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201003 As tb2_J201003"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201103 As tb2_J201103"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201203 As tb2_J201203"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201303 As tb2_J201303"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201403 As tb2_J201403"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201503 As tb2_J201503"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201603 As tb2_J201603"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201703 As tb2_J201703"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201803 As tb2_J201803"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201903 As tb2_J201903"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201004 As tb2_J201004"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201104 As tb2_J201104"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201204 As tb2_J201204"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201304 As tb2_J201304"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201404 As tb2_J201404"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201504 As tb2_J201504"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201604 As tb2_J201604"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201704 As tb2_J201704"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201804 As tb2_J201804"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201904 As tb2_J201904"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201005 As tb2_J201005"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201105 As tb2_J201105"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201205 As tb2_J201205"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201305 As tb2_J201305"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201405 As tb2_J201405"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201505 As tb2_J201505"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201605 As tb2_J201605"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201705 As tb2_J201705"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201805 As tb2_J201805"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201905 As tb2_J201905"
        ' J201006 is item 0 of group 6, the quoted text field under J2060.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201006 As tb2_J201006"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201106 As tb2_J201106"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201206 As tb2_J201206"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201306 As tb2_J201306"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201406 As tb2_J201406"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201506 As tb2_J201506"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201606 As tb2_J201606"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201706 As tb2_J201706"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201806 As tb2_J201806"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201906 As tb2_J201906"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201007 As tb2_J201007"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201107 As tb2_J201107"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201207 As tb2_J201207"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201307 As tb2_J201307"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201407 As tb2_J201407"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201507 As tb2_J201507"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201607 As tb2_J201607"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201707 As tb2_J201707"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201807 As tb2_J201807"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201907 As tb2_J201907"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201008 As tb2_J201008"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201108 As tb2_J201108"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201208 As tb2_J201208"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201308 As tb2_J201308"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201408 As tb2_J201408"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201508 As tb2_J201508"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201608 As tb2_J201608"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201708 As tb2_J201708"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201808 As tb2_J201808"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201908 As tb2_J201908"
        ' Group 9 of tb2 (J2090 to J2099) is followed in the header by J2501 to J2509, which are
        ' taken from JISY08KF732.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201009 As tb2_J201009"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201109 As tb2_J201109"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201209 As tb2_J201209"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201309 As tb2_J201309"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201409 As tb2_J201409"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201509 As tb2_J201509"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201609 As tb2_J201609"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201709 As tb2_J201709"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201809 As tb2_J201809"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb2.J201909 As tb2_J201909"
        ' tb3 uses column prefix J301 and header prefix J30 but has only items 0 to 5 and 7 to 9.
        ' That gives 9 groups of 9 columns, 81 in total instead of 90.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301001 As tb3_J301001"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301101 As tb3_J301101"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301201 As tb3_J301201"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301301 As tb3_J301301"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301401 As tb3_J301401"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301501 As tb3_J301501"
        ' Item 7 directly follows item 5 here, and header J3017 sits next to J3015. Adding an
        ' item-6 column would need a SELECT entry, a header entry and a loop field, all at
        ' matching positions.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301701 As tb3_J301701"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301801 As tb3_J301801"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301901 As tb3_J301901"
        ' Group 2 of tb3 starts with item 0, J301002, the quoted text field under J3020.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301002 As tb3_J301002"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301102 As tb3_J301102"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301202 As tb3_J301202"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301302 As tb3_J301302"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301402 As tb3_J301402"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301502 As tb3_J301502"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301702 As tb3_J301702"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301802 As tb3_J301802"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301902 As tb3_J301902"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301003 As tb3_J301003"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301103 As tb3_J301103"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301203 As tb3_J301203"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301303 As tb3_J301303"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301403 As tb3_J301403"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301503 As tb3_J301503"
        ' J301703 maps to J3037, the truncated four-decimal field of tb3 group 3.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301703 As tb3_J301703"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301803 As tb3_J301803"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301903 As tb3_J301903"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301004 As tb3_J301004"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301104 As tb3_J301104"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301204 As tb3_J301204"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301304 As tb3_J301304"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301404 As tb3_J301404"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301504 As tb3_J301504"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301704 As tb3_J301704"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301804 As tb3_J301804"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301904 As tb3_J301904"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301005 As tb3_J301005"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301105 As tb3_J301105"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301205 As tb3_J301205"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301305 As tb3_J301305"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301405 As tb3_J301405"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301505 As tb3_J301505"
        ' J301705 maps to J3057; group 5's item 7 follows J301505 with no item-6 column between
        ' them.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301705 As tb3_J301705"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301805 As tb3_J301805"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301905 As tb3_J301905"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301006 As tb3_J301006"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301106 As tb3_J301106"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301206 As tb3_J301206"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301306 As tb3_J301306"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301406 As tb3_J301406"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301506 As tb3_J301506"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301706 As tb3_J301706"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301806 As tb3_J301806"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301906 As tb3_J301906"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301007 As tb3_J301007"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301107 As tb3_J301107"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301207 As tb3_J301207"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301307 As tb3_J301307"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301407 As tb3_J301407"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301507 As tb3_J301507"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301707 As tb3_J301707"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301807 As tb3_J301807"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301907 As tb3_J301907"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301008 As tb3_J301008"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301108 As tb3_J301108"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301208 As tb3_J301208"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301308 As tb3_J301308"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301408 As tb3_J301408"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301508 As tb3_J301508"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301708 As tb3_J301708"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301808 As tb3_J301808"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301908 As tb3_J301908"
        ' Last tb3 group, headers J3090 to J3099 without J3096, followed in each row by the J3501
        ' to J3509 lookups.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301009 As tb3_J301009"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301109 As tb3_J301109"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301209 As tb3_J301209"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301309 As tb3_J301309"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301409 As tb3_J301409"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301509 As tb3_J301509"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301709 As tb3_J301709"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301809 As tb3_J301809"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb3.J301909 As tb3_J301909"
        ' tb4 mirrors tb3: column prefix J401, header prefix J40, items 0 to 5 and 7 to 9, 81
        ' columns. Example: J401809 is item 8 of group 9 and goes under header J4098.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401001 As tb4_J401001"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401101 As tb4_J401101"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401201 As tb4_J401201"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401301 As tb4_J401301"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401401 As tb4_J401401"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401501 As tb4_J401501"
        ' As in tb3, item 7 (J401701, header J4017) follows item 5 with no item 6.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401701 As tb4_J401701"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401801 As tb4_J401801"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401901 As tb4_J401901"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401002 As tb4_J401002"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401102 As tb4_J401102"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401202 As tb4_J401202"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401302 As tb4_J401302"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401402 As tb4_J401402"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401502 As tb4_J401502"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401702 As tb4_J401702"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401802 As tb4_J401802"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401902 As tb4_J401902"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401003 As tb4_J401003"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401103 As tb4_J401103"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401203 As tb4_J401203"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401303 As tb4_J401303"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401403 As tb4_J401403"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401503 As tb4_J401503"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401703 As tb4_J401703"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401803 As tb4_J401803"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401903 As tb4_J401903"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401004 As tb4_J401004"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401104 As tb4_J401104"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401204 As tb4_J401204"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401304 As tb4_J401304"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401404 As tb4_J401404"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401504 As tb4_J401504"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401704 As tb4_J401704"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401804 As tb4_J401804"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401904 As tb4_J401904"
        ' Group 5 of tb4 begins with J401005, the quoted text field under J4050.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401005 As tb4_J401005"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401105 As tb4_J401105"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401205 As tb4_J401205"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401305 As tb4_J401305"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401405 As tb4_J401405"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401505 As tb4_J401505"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401705 As tb4_J401705"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401805 As tb4_J401805"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401905 As tb4_J401905"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401006 As tb4_J401006"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401106 As tb4_J401106"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401206 As tb4_J401206"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401306 As tb4_J401306"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401406 As tb4_J401406"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401506 As tb4_J401506"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401706 As tb4_J401706"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401806 As tb4_J401806"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401906 As tb4_J401906"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401007 As tb4_J401007"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401107 As tb4_J401107"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401207 As tb4_J401207"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401307 As tb4_J401307"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401407 As tb4_J401407"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401507 As tb4_J401507"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401707 As tb4_J401707"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401807 As tb4_J401807"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401907 As tb4_J401907"
        ' Group 8 of tb4 covers headers J4080 to J4089, without J4086.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401008 As tb4_J401008"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401108 As tb4_J401108"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401208 As tb4_J401208"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401308 As tb4_J401308"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401408 As tb4_J401408"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401508 As tb4_J401508"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401708 As tb4_J401708"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401808 As tb4_J401808"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401908 As tb4_J401908"
        ' Last tb4 group (J4090 to J4099, without J4096). Each row then ends with the J4501 to
        ' J4509 lookups.
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401009 As tb4_J401009"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401109 As tb4_J401109"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401209 As tb4_J401209"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401309 As tb4_J401309"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401409 As tb4_J401409"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401509 As tb4_J401509"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401709 As tb4_J401709"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401809 As tb4_J401809"
        sqlSTRJY07031 = sqlSTRJY07031 & ",tb4.J401909 As tb4_J401909"
        ' JISYFINP1 drives the query. Only its NENDO, HCD and TCD are read back, and they are used
        ' for the first fields and for every lookup.
        sqlSTRJY07031 = sqlSTRJY07031 & " from JISYFINP1 As tb1 "
        ' Rows are matched on HCD, NENDO and TCD. Each tb1 row pairs only with the tb2, tb3 and
        ' tb4 rows of the same insurer, year and prefecture code.
        sqlSTRJY07031 = sqlSTRJY07031 & " inner join JISYFINP2 As tb2 On tb1.HCD =  tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TCD = tb2.TCD"
        ' Because these are inner joins, a tb1 row with no tb3 match on all three keys is dropped
        ' entirely and produces no CSV line. The same holds for tb2 and tb4.
        sqlSTRJY07031 = sqlSTRJY07031 & " inner join JISYFINP3 As tb3 On tb1.HCD =  tb3.HCD AND tb1.NENDO = tb3.NENDO AND tb1.TCD = tb3.TCD"
        ' Matches multiply. Suppose tb1 has one row for a key and tb2, tb3 and tb4 have 2, 1 and 3
        ' rows for it. The join then yields 2 × 1 × 3 = 6 CSV lines for that key, each repeating
        ' the same lookups.
        sqlSTRJY07031 = sqlSTRJY07031 & " inner join JISYFINP4 As tb4 On tb1.HCD =  tb4.HCD AND tb1.NENDO = tb4.NENDO AND tb1.TCD = tb4.TCD"
        ' Sorted by year, then insurer code only. Rows that share NENDO and HCD but differ in TCD
        ' come out in whatever order the database returns them.
        sqlSTRJY07031 = sqlSTRJY07031 & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Assigns the function's return variable, but the method leaves either through the Return
        ' True at its end or by throwing. Callers therefore see True on completion and an
        ' exception on failure.
        JY070311F1CV = False
        ' Code page 932 is Shift_JIS. It is used for the header text, the quoted year and the
        ' insurer names written below.
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Passing False for append creates the file or truncates an existing one. The writer is
        ' opened before the Try, so an unusable path raises the raw exception, without the
        ' method-name prefix and without the cleanup in Finally.
        Dim writer As New StreamWriter(pPATH, False, enc)
        ' Set right after a successful open. From here any failure goes through Finally, which
        ' closes the writer because this flag is still True.
        boolOpenJY07031 = True
        Try
            'タイトル
            sJY07031str = ""
            ' Header fields are wrapped in literal double quotes, since each doubled quote inside
            ' a VB string literal yields one quote character. The data fields use their own
            ' quoting rules, set field by field in the loop.
            sJY07031str = sJY07031str & """年度"""
            ' Second column: the insurer code, written in data rows as Val(HCD) padded to three
            ' digits.
            sJY07031str = sJY07031str & ",""保険者番号"""
            ' Third column: the insurer name from 保険者マスタ, quoted when found and left empty
            ' otherwise.
            sJY07031str = sJY07031str & ",""保険者名"""
            ' J0151 is read per row from JISY08KF732, not from the join, and truncated to eight
            ' decimals. Example: 0.123456789 scales to 12345678.9, Fix gives 12345678, and the
            ' field is written as 0.12345678. An empty lookup result cannot be parsed, so
            ' Decimal.Parse throws and the export stops.
            sJY07031str = sJY07031str & ",""J0151"""
            ' Start of the 90 tb1 headers, J1010 to J1099, listed group by group. Each is J10 +
            ' group + item, the reverse digit order of the column names.
            sJY07031str = sJY07031str & ",""J1010"""
            sJY07031str = sJY07031str & ",""J1011"""
            sJY07031str = sJY07031str & ",""J1012"""
            sJY07031str = sJY07031str & ",""J1013"""
            sJY07031str = sJY07031str & ",""J1014"""
            sJY07031str = sJY07031str & ",""J1015"""
            ' J1016 and the other item-6 headers exist only in the J1 and J2 blocks.
            sJY07031str = sJY07031str & ",""J1016"""
            ' J1017 is a truncated item-7 column, always written with exactly four decimals.
            sJY07031str = sJY07031str & ",""J1017"""
            sJY07031str = sJY07031str & ",""J1018"""
            sJY07031str = sJY07031str & ",""J1019"""
            ' J1020 opens group 2. Every J1 to J4 header whose last digit is 0 is a quoted text
            ' field in the data rows.
            sJY07031str = sJY07031str & ",""J1020"""
            sJY07031str = sJY07031str & ",""J1021"""
            sJY07031str = sJY07031str & ",""J1022"""
            sJY07031str = sJY07031str & ",""J1023"""
            sJY07031str = sJY07031str & ",""J1024"""
            sJY07031str = sJY07031str & ",""J1025"""
            sJY07031str = sJY07031str & ",""J1026"""
            sJY07031str = sJY07031str & ",""J1027"""
            sJY07031str = sJY07031str & ",""J1028"""
            sJY07031str = sJY07031str & ",""J1029"""
            ' J1030 starts group 3. Its position here must line up with the third item-0 field
            ' appended in the loop.
            sJY07031str = sJY07031str & ",""J1030"""
            sJY07031str = sJY07031str & ",""J1031"""
            sJY07031str = sJY07031str & ",""J1032"""
            sJY07031str = sJY07031str & ",""J1033"""
            sJY07031str = sJY07031str & ",""J1034"""
            sJY07031str = sJY07031str & ",""J1035"""
            sJY07031str = sJY07031str & ",""J1036"""
            sJY07031str = sJY07031str & ",""J1037"""
            sJY07031str = sJY07031str & ",""J1038"""
            sJY07031str = sJY07031str & ",""J1039"""
            sJY07031str = sJY07031str & ",""J1040"""
            sJY07031str = sJY07031str & ",""J1041"""
            sJY07031str = sJY07031str & ",""J1042"""
            sJY07031str = sJY07031str & ",""J1043"""
            sJY07031str = sJY07031str & ",""J1044"""
            sJY07031str = sJY07031str & ",""J1045"""
            sJY07031str = sJY07031str & ",""J1046"""
            sJY07031str = sJY07031str & ",""J1047"""
            sJY07031str = sJY07031str & ",""J1048"""
            sJY07031str = sJY07031str & ",""J1049"""
            sJY07031str = sJY07031str & ",""J1050"""
            sJY07031str = sJY07031str & ",""J1051"""
            sJY07031str = sJY07031str & ",""J1052"""
            sJY07031str = sJY07031str & ",""J1053"""
            sJY07031str = sJY07031str & ",""J1054"""
            sJY07031str = sJY07031str & ",""J1055"""
            sJY07031str = sJY07031str & ",""J1056"""
            sJY07031str = sJY07031str & ",""J1057"""
            sJY07031str = sJY07031str & ",""J1058"""
            sJY07031str = sJY07031str & ",""J1059"""
            sJY07031str = sJY07031str & ",""J1060"""
            sJY07031str = sJY07031str & ",""J1061"""
            sJY07031str = sJY07031str & ",""J1062"""
            sJY07031str = sJY07031str & ",""J1063"""
            sJY07031str = sJY07031str & ",""J1064"""
            sJY07031str = sJY07031str & ",""J1065"""
            sJY07031str = sJY07031str & ",""J1066"""
            sJY07031str = sJY07031str & ",""J1067"""
            sJY07031str = sJY07031str & ",""J1068"""
            sJY07031str = sJY07031str & ",""J1069"""
            sJY07031str = sJY07031str & ",""J1070"""
            sJY07031str = sJY07031str & ",""J1071"""
            sJY07031str = sJY07031str & ",""J1072"""
            sJY07031str = sJY07031str & ",""J1073"""
            sJY07031str = sJY07031str & ",""J1074"""
            sJY07031str = sJY07031str & ",""J1075"""
            sJY07031str = sJY07031str & ",""J1076"""
            sJY07031str = sJY07031str & ",""J1077"""
            sJY07031str = sJY07031str & ",""J1078"""
            sJY07031str = sJY07031str & ",""J1079"""
            sJY07031str = sJY07031str & ",""J1080"""
            sJY07031str = sJY07031str & ",""J1081"""
            sJY07031str = sJY07031str & ",""J1082"""
            sJY07031str = sJY07031str & ",""J1083"""
            sJY07031str = sJY07031str & ",""J1084"""
            sJY07031str = sJY07031str & ",""J1085"""
            sJY07031str = sJY07031str & ",""J1086"""
            sJY07031str = sJY07031str & ",""J1087"""
            sJY07031str = sJY07031str & ",""J1088"""
            sJY07031str = sJY07031str & ",""J1089"""
            sJY07031str = sJY07031str & ",""J1090"""
            sJY07031str = sJY07031str & ",""J1091"""
            sJY07031str = sJY07031str & ",""J1092"""
            sJY07031str = sJY07031str & ",""J1093"""
            sJY07031str = sJY07031str & ",""J1094"""
            sJY07031str = sJY07031str & ",""J1095"""
            sJY07031str = sJY07031str & ",""J1096"""
            sJY07031str = sJY07031str & ",""J1097"""
            sJY07031str = sJY07031str & ",""J1098"""
            sJY07031str = sJY07031str & ",""J1099"""
            ' J1501 to J1509, skipping J1507: eight values fetched from JISY08KF732 with the same
            ' NENDO, TCD, HCD and KBN filter as J0151. They are written unquoted through CStr.
            sJY07031str = sJY07031str & ",""J1501"""
            sJY07031str = sJY07031str & ",""J1502"""
            sJY07031str = sJY07031str & ",""J1503"""
            sJY07031str = sJY07031str & ",""J1504"""
            sJY07031str = sJY07031str & ",""J1505"""
            sJY07031str = sJY07031str & ",""J1506"""
            sJY07031str = sJY07031str & ",""J1508"""
            sJY07031str = sJY07031str & ",""J1509"""
            ' Start of the 90 tb2 headers, J2010 to J2099, with the same structure as the tb1
            ' block.
            sJY07031str = sJY07031str & ",""J2010"""
            sJY07031str = sJY07031str & ",""J2011"""
            sJY07031str = sJY07031str & ",""J2012"""
            sJY07031str = sJY07031str & ",""J2013"""
            sJY07031str = sJY07031str & ",""J2014"""
            sJY07031str = sJY07031str & ",""J2015"""
            sJY07031str = sJY07031str & ",""J2016"""
            sJY07031str = sJY07031str & ",""J2017"""
            sJY07031str = sJY07031str & ",""J2018"""
            sJY07031str = sJY07031str & ",""J2019"""
            sJY07031str = sJY07031str & ",""J2020"""
            sJY07031str = sJY07031str & ",""J2021"""
            sJY07031str = sJY07031str & ",""J2022"""
            sJY07031str = sJY07031str & ",""J2023"""
            sJY07031str = sJY07031str & ",""J2024"""
            sJY07031str = sJY07031str & ",""J2025"""
            sJY07031str = sJY07031str & ",""J2026"""
            sJY07031str = sJY07031str & ",""J2027"""
            sJY07031str = sJY07031str & ",""J2028"""
            sJY07031str = sJY07031str & ",""J2029"""
            sJY07031str = sJY07031str & ",""J2030"""
            sJY07031str = sJY07031str & ",""J2031"""
            sJY07031str = sJY07031str & ",""J2032"""
            sJY07031str = sJY07031str & ",""J2033"""
            sJY07031str = sJY07031str & ",""J2034"""
            sJY07031str = sJY07031str & ",""J2035"""
            sJY07031str = sJY07031str & ",""J2036"""
            sJY07031str = sJY07031str & ",""J2037"""
            sJY07031str = sJY07031str & ",""J2038"""
            sJY07031str = sJY07031str & ",""J2039"""
            sJY07031str = sJY07031str & ",""J2040"""
            sJY07031str = sJY07031str & ",""J2041"""
            sJY07031str = sJY07031str & ",""J2042"""
            sJY07031str = sJY07031str & ",""J2043"""
            sJY07031str = sJY07031str & ",""J2044"""
            sJY07031str = sJY07031str & ",""J2045"""
            sJY07031str = sJY07031str & ",""J2046"""
            sJY07031str = sJY07031str & ",""J2047"""
            sJY07031str = sJY07031str & ",""J2048"""
            sJY07031str = sJY07031str & ",""J2049"""
            sJY07031str = sJY07031str & ",""J2050"""
            sJY07031str = sJY07031str & ",""J2051"""
            sJY07031str = sJY07031str & ",""J2052"""
            sJY07031str = sJY07031str & ",""J2053"""
            sJY07031str = sJY07031str & ",""J2054"""
            sJY07031str = sJY07031str & ",""J2055"""
            sJY07031str = sJY07031str & ",""J2056"""
            sJY07031str = sJY07031str & ",""J2057"""
            sJY07031str = sJY07031str & ",""J2058"""
            sJY07031str = sJY07031str & ",""J2059"""
            sJY07031str = sJY07031str & ",""J2060"""
            sJY07031str = sJY07031str & ",""J2061"""
            sJY07031str = sJY07031str & ",""J2062"""
            sJY07031str = sJY07031str & ",""J2063"""
            sJY07031str = sJY07031str & ",""J2064"""
            sJY07031str = sJY07031str & ",""J2065"""
            sJY07031str = sJY07031str & ",""J2066"""
            sJY07031str = sJY07031str & ",""J2067"""
            sJY07031str = sJY07031str & ",""J2068"""
            sJY07031str = sJY07031str & ",""J2069"""
            sJY07031str = sJY07031str & ",""J2070"""
            sJY07031str = sJY07031str & ",""J2071"""
            sJY07031str = sJY07031str & ",""J2072"""
            sJY07031str = sJY07031str & ",""J2073"""
            sJY07031str = sJY07031str & ",""J2074"""
            sJY07031str = sJY07031str & ",""J2075"""
            sJY07031str = sJY07031str & ",""J2076"""
            sJY07031str = sJY07031str & ",""J2077"""
            sJY07031str = sJY07031str & ",""J2078"""
            sJY07031str = sJY07031str & ",""J2079"""
            sJY07031str = sJY07031str & ",""J2080"""
            sJY07031str = sJY07031str & ",""J2081"""
            sJY07031str = sJY07031str & ",""J2082"""
            sJY07031str = sJY07031str & ",""J2083"""
            sJY07031str = sJY07031str & ",""J2084"""
            sJY07031str = sJY07031str & ",""J2085"""
            sJY07031str = sJY07031str & ",""J2086"""
            sJY07031str = sJY07031str & ",""J2087"""
            sJY07031str = sJY07031str & ",""J2088"""
            sJY07031str = sJY07031str & ",""J2089"""
            sJY07031str = sJY07031str & ",""J2090"""
            sJY07031str = sJY07031str & ",""J2091"""
            sJY07031str = sJY07031str & ",""J2092"""
            sJY07031str = sJY07031str & ",""J2093"""
            sJY07031str = sJY07031str & ",""J2094"""
            sJY07031str = sJY07031str & ",""J2095"""
            sJY07031str = sJY07031str & ",""J2096"""
            sJY07031str = sJY07031str & ",""J2097"""
            sJY07031str = sJY07031str & ",""J2098"""
            sJY07031str = sJY07031str & ",""J2099"""
            ' J2501 to J2509, again without J2507: eight more JISY08KF732 values per row.
            sJY07031str = sJY07031str & ",""J2501"""
            sJY07031str = sJY07031str & ",""J2502"""
            sJY07031str = sJY07031str & ",""J2503"""
            sJY07031str = sJY07031str & ",""J2504"""
            sJY07031str = sJY07031str & ",""J2505"""
            sJY07031str = sJY07031str & ",""J2506"""
            sJY07031str = sJY07031str & ",""J2508"""
            sJY07031str = sJY07031str & ",""J2509"""
            ' Start of the 81 tb3 headers. No header with item digit 6 exists for any tb3 group.
            sJY07031str = sJY07031str & ",""J3010"""
            sJY07031str = sJY07031str & ",""J3011"""
            sJY07031str = sJY07031str & ",""J3012"""
            sJY07031str = sJY07031str & ",""J3013"""
            sJY07031str = sJY07031str & ",""J3014"""
            sJY07031str = sJY07031str & ",""J3015"""
            ' J3017 immediately follows J3015, matching the absent item-6 column.
            sJY07031str = sJY07031str & ",""J3017"""
            sJY07031str = sJY07031str & ",""J3018"""
            sJY07031str = sJY07031str & ",""J3019"""
            sJY07031str = sJY07031str & ",""J3020"""
            sJY07031str = sJY07031str & ",""J3021"""
            sJY07031str = sJY07031str & ",""J3022"""
            sJY07031str = sJY07031str & ",""J3023"""
            sJY07031str = sJY07031str & ",""J3024"""
            sJY07031str = sJY07031str & ",""J3025"""
            sJY07031str = sJY07031str & ",""J3027"""
            sJY07031str = sJY07031str & ",""J3028"""
            sJY07031str = sJY07031str & ",""J3029"""
            sJY07031str = sJY07031str & ",""J3030"""
            sJY07031str = sJY07031str & ",""J3031"""
            sJY07031str = sJY07031str & ",""J3032"""
            sJY07031str = sJY07031str & ",""J3033"""
            sJY07031str = sJY07031str & ",""J3034"""
            sJY07031str = sJY07031str & ",""J3035"""
            sJY07031str = sJY07031str & ",""J3037"""
            sJY07031str = sJY07031str & ",""J3038"""
            sJY07031str = sJY07031str & ",""J3039"""
            sJY07031str = sJY07031str & ",""J3040"""
            sJY07031str = sJY07031str & ",""J3041"""
            sJY07031str = sJY07031str & ",""J3042"""
            sJY07031str = sJY07031str & ",""J3043"""
            sJY07031str = sJY07031str & ",""J3044"""
            sJY07031str = sJY07031str & ",""J3045"""
            sJY07031str = sJY07031str & ",""J3047"""
            sJY07031str = sJY07031str & ",""J3048"""
            sJY07031str = sJY07031str & ",""J3049"""
            sJY07031str = sJY07031str & ",""J3050"""
            sJY07031str = sJY07031str & ",""J3051"""
            sJY07031str = sJY07031str & ",""J3052"""
            sJY07031str = sJY07031str & ",""J3053"""
            sJY07031str = sJY07031str & ",""J3054"""
            sJY07031str = sJY07031str & ",""J3055"""
            sJY07031str = sJY07031str & ",""J3057"""
            sJY07031str = sJY07031str & ",""J3058"""
            sJY07031str = sJY07031str & ",""J3059"""
            sJY07031str = sJY07031str & ",""J3060"""
            sJY07031str = sJY07031str & ",""J3061"""
            sJY07031str = sJY07031str & ",""J3062"""
            sJY07031str = sJY07031str & ",""J3063"""
            sJY07031str = sJY07031str & ",""J3064"""
            sJY07031str = sJY07031str & ",""J3065"""
            sJY07031str = sJY07031str & ",""J3067"""
            sJY07031str = sJY07031str & ",""J3068"""
            sJY07031str = sJY07031str & ",""J3069"""
            sJY07031str = sJY07031str & ",""J3070"""
            sJY07031str = sJY07031str & ",""J3071"""
            sJY07031str = sJY07031str & ",""J3072"""
            sJY07031str = sJY07031str & ",""J3073"""
            sJY07031str = sJY07031str & ",""J3074"""
            sJY07031str = sJY07031str & ",""J3075"""
            sJY07031str = sJY07031str & ",""J3077"""
            sJY07031str = sJY07031str & ",""J3078"""
            sJY07031str = sJY07031str & ",""J3079"""
            sJY07031str = sJY07031str & ",""J3080"""
            sJY07031str = sJY07031str & ",""J3081"""
            sJY07031str = sJY07031str & ",""J3082"""
            sJY07031str = sJY07031str & ",""J3083"""
            sJY07031str = sJY07031str & ",""J3084"""
            sJY07031str = sJY07031str & ",""J3085"""
            sJY07031str = sJY07031str & ",""J3087"""
            sJY07031str = sJY07031str & ",""J3088"""
            sJY07031str = sJY07031str & ",""J3089"""
            sJY07031str = sJY07031str & ",""J3090"""
            sJY07031str = sJY07031str & ",""J3091"""
            sJY07031str = sJY07031str & ",""J3092"""
            sJY07031str = sJY07031str & ",""J3093"""
            sJY07031str = sJY07031str & ",""J3094"""
            sJY07031str = sJY07031str & ",""J3095"""
            sJY07031str = sJY07031str & ",""J3097"""
            sJY07031str = sJY07031str & ",""J3098"""
            sJY07031str = sJY07031str & ",""J3099"""
            ' J3501 to J3509 lack both J3506 and J3507, so this block makes seven lookups per row.
            sJY07031str = sJY07031str & ",""J3501"""
            sJY07031str = sJY07031str & ",""J3502"""
            sJY07031str = sJY07031str & ",""J3503"""
            sJY07031str = sJY07031str & ",""J3504"""
            sJY07031str = sJY07031str & ",""J3505"""
            sJY07031str = sJY07031str & ",""J3508"""
            sJY07031str = sJY07031str & ",""J3509"""
            ' Start of the 81 tb4 headers, structured like the tb3 block.
            sJY07031str = sJY07031str & ",""J4010"""
            sJY07031str = sJY07031str & ",""J4011"""
            sJY07031str = sJY07031str & ",""J4012"""
            sJY07031str = sJY07031str & ",""J4013"""
            sJY07031str = sJY07031str & ",""J4014"""
            sJY07031str = sJY07031str & ",""J4015"""
            ' J4017 follows J4015, again without an item-6 header.
            sJY07031str = sJY07031str & ",""J4017"""
            sJY07031str = sJY07031str & ",""J4018"""
            sJY07031str = sJY07031str & ",""J4019"""
            sJY07031str = sJY07031str & ",""J4020"""
            sJY07031str = sJY07031str & ",""J4021"""
            sJY07031str = sJY07031str & ",""J4022"""
            sJY07031str = sJY07031str & ",""J4023"""
            sJY07031str = sJY07031str & ",""J4024"""
            sJY07031str = sJY07031str & ",""J4025"""
            sJY07031str = sJY07031str & ",""J4027"""
            sJY07031str = sJY07031str & ",""J4028"""
            sJY07031str = sJY07031str & ",""J4029"""
            sJY07031str = sJY07031str & ",""J4030"""
            sJY07031str = sJY07031str & ",""J4031"""
            sJY07031str = sJY07031str & ",""J4032"""
            sJY07031str = sJY07031str & ",""J4033"""
            sJY07031str = sJY07031str & ",""J4034"""
            sJY07031str = sJY07031str & ",""J4035"""
            sJY07031str = sJY07031str & ",""J4037"""
            sJY07031str = sJY07031str & ",""J4038"""
            sJY07031str = sJY07031str & ",""J4039"""
            sJY07031str = sJY07031str & ",""J4040"""
            sJY07031str = sJY07031str & ",""J4041"""
            sJY07031str = sJY07031str & ",""J4042"""
            sJY07031str = sJY07031str & ",""J4043"""
            sJY07031str = sJY07031str & ",""J4044"""
            sJY07031str = sJY07031str & ",""J4045"""
            sJY07031str = sJY07031str & ",""J4047"""
            sJY07031str = sJY07031str & ",""J4048"""
            sJY07031str = sJY07031str & ",""J4049"""
            sJY07031str = sJY07031str & ",""J4050"""
            sJY07031str = sJY07031str & ",""J4051"""
            sJY07031str = sJY07031str & ",""J4052"""
            sJY07031str = sJY07031str & ",""J4053"""
            sJY07031str = sJY07031str & ",""J4054"""
            sJY07031str = sJY07031str & ",""J4055"""
            sJY07031str = sJY07031str & ",""J4057"""
            sJY07031str = sJY07031str & ",""J4058"""
            sJY07031str = sJY07031str & ",""J4059"""
            sJY07031str = sJY07031str & ",""J4060"""
            sJY07031str = sJY07031str & ",""J4061"""
            sJY07031str = sJY07031str & ",""J4062"""
            sJY07031str = sJY07031str & ",""J4063"""
            sJY07031str = sJY07031str & ",""J4064"""
            sJY07031str = sJY07031str & ",""J4065"""
            sJY07031str = sJY07031str & ",""J4067"""
            sJY07031str = sJY07031str & ",""J4068"""
            sJY07031str = sJY07031str & ",""J4069"""
            sJY07031str = sJY07031str & ",""J4070"""
            sJY07031str = sJY07031str & ",""J4071"""
            sJY07031str = sJY07031str & ",""J4072"""
            sJY07031str = sJY07031str & ",""J4073"""
            sJY07031str = sJY07031str & ",""J4074"""
            sJY07031str = sJY07031str & ",""J4075"""
            sJY07031str = sJY07031str & ",""J4077"""
            sJY07031str = sJY07031str & ",""J4078"""
            sJY07031str = sJY07031str & ",""J4079"""
            sJY07031str = sJY07031str & ",""J4080"""
            sJY07031str = sJY07031str & ",""J4081"""
            sJY07031str = sJY07031str & ",""J4082"""
            sJY07031str = sJY07031str & ",""J4083"""
            sJY07031str = sJY07031str & ",""J4084"""
            sJY07031str = sJY07031str & ",""J4085"""
            sJY07031str = sJY07031str & ",""J4087"""
            sJY07031str = sJY07031str & ",""J4088"""
            sJY07031str = sJY07031str & ",""J4089"""
            sJY07031str = sJY07031str & ",""J4090"""
            sJY07031str = sJY07031str & ",""J4091"""
            sJY07031str = sJY07031str & ",""J4092"""
            sJY07031str = sJY07031str & ",""J4093"""
            sJY07031str = sJY07031str & ",""J4094"""
            sJY07031str = sJY07031str & ",""J4095"""
            sJY07031str = sJY07031str & ",""J4097"""
            sJY07031str = sJY07031str & ",""J4098"""
            sJY07031str = sJY07031str & ",""J4099"""
            ' J4501 to J4509, without J4506 and J4507: the final seven lookups of each row.
            sJY07031str = sJY07031str & ",""J4501"""
            sJY07031str = sJY07031str & ",""J4502"""
            sJY07031str = sJY07031str & ",""J4503"""
            sJY07031str = sJY07031str & ",""J4504"""
            sJY07031str = sJY07031str & ",""J4505"""
            sJY07031str = sJY07031str & ",""J4508"""
            ' Last header field. Counting the blocks gives 4 leading fields + 90 + 8 + 90 + 8 + 81
            ' + 7 + 81 + 7 = 376 fields. Each data line must produce the same count in the same
            ' order.
            sJY07031str = sJY07031str & ",""J4509"""
            ' The header is written before the query runs, so it is in the file even when no data
            ' follows. Finally removes such a header-only file because cnt stays 0.
            writer.WriteLine(sJY07031str)

            ' Runs the join through DBJ.ExecuteSql2 and keeps the reader open for the whole loop.
            ' All per-row lookups therefore happen while this reader is still open.
            odrJY07031 = DBJ.ExecuteSql2(sqlSTRJY07031, -1)
            ' An empty result skips the loop, leaving cnt at 0, so Finally deletes the file.
            If (odrJY07031.HasRows) Then
                ' Read advances one joined row per pass and returns False after the last one,
                ' which ends the loop.
                Do Until odrJY07031.Read = False
                    ' Cleared so the new line starts empty; the header text was assembled in the
                    ' same variable.
                    sJY07031str = ""
                    ' First field: the year converted by GetWareki2 with the pattern ggJJ年度 and
                    ' wrapped in quotes.
                    sJY07031str = sJY07031str & """" & GetWareki2(CStr(odrJY07031("tb1_NENDO")), "ggJJ年度") & """"
                    ' Val turns HCD into a number, and ToString("000") pads it to at least three
                    ' digits: 7 becomes 007, 123 stays 123, and 1234 stays 1234. Text that Val
                    ' cannot read as a number yields 0 and prints as 000. The field is not quoted.
                    sJY07031str = sJY07031str & "," & Val(odrJY07031("tb1_HCD")).ToString("000")
                    ' Looks up HNM in 保険者マスタ by TCD and HCD, then calls Refer a second time to
                    ' take the value once the first call shows it is not empty. The name is quoted
                    ' when found; otherwise the field is left empty. Each row then makes 31 Refer2
                    ' calls to JISY08KF732, all with the same NENDO, TCD, HCD and KBN filter.
                    sJY07031str = sJY07031str & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD")) <> "", """" & Refer("保険者マスタ", "HNM", "TCD=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD")) & """", "")
                    'J0151(Ａ)       数値          ××,×××,×××.×8桁以内JIS010 該当する場合、0.00000000と入力。
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(CStr(Refer2("JISY08KF732", "J0151", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))) * 100000000) / 100000000).ToString("0.00000000")
                    'J1010(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb1_J101001")), "", If(odrJY07031("tb1_J101001") <> "", """" & odrJY07031("tb1_J101001") & """", ""))
                    'J1011(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101101")
                    'J1012(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101201")
                    'J1013(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101301")
                    'J1014(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101401")
                    'J1015(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101501")
                    'J1016(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101601")
                    'J1017(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb1_J101701")) * 10000) / 10000).ToString("0.0000")
                    'J1018(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101801")
                    'J1019(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101901")
                    'J1020(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb1_J101002")), "", If(odrJY07031("tb1_J101002") <> "", """" & odrJY07031("tb1_J101002") & """", ""))
                    'J1021(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101102")
                    'J1022(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101202")
                    'J1023(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101302")
                    'J1024(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101402")
                    'J1025(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101502")
                    'J1026(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101602")
                    'J1027(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb1_J101702")) * 10000) / 10000).ToString("0.0000")
                    'J1028(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101802")
                    'J1029(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101902")
                    'J1030(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb1_J101003")), "", If(odrJY07031("tb1_J101003") <> "", """" & odrJY07031("tb1_J101003") & """", ""))
                    'J1031(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101103")
                    'J1032(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101203")
                    'J1033(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101303")
                    'J1034(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101403")
                    'J1035(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101503")
                    'J1036(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101603")
                    'J1037(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb1_J101703")) * 10000) / 10000).ToString("0.0000")
                    'J1038(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101803")
                    'J1039(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101903")
                    'J1040(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb1_J101004")), "", If(odrJY07031("tb1_J101004") <> "", """" & odrJY07031("tb1_J101004") & """", ""))
                    'J1041(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101104")
                    'J1042(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101204")
                    'J1043(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101304")
                    'J1044(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101404")
                    'J1045(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101504")
                    'J1046(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101604")
                    'J1047(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb1_J101704")) * 10000) / 10000).ToString("0.0000")
                    'J1048(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101804")
                    'J1049(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101904")
                    'J1050(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb1_J101005")), "", If(odrJY07031("tb1_J101005") <> "", """" & odrJY07031("tb1_J101005") & """", ""))
                    'J1051(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101105")
                    'J1052(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101205")
                    'J1053(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101305")
                    'J1054(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101405")
                    'J1055(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101505")
                    'J1056(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101605")
                    'J1057(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb1_J101705")) * 10000) / 10000).ToString("0.0000")
                    'J1058(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101805")
                    'J1059(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101905")
                    'J1060(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb1_J101006")), "", If(odrJY07031("tb1_J101006") <> "", """" & odrJY07031("tb1_J101006") & """", ""))
                    'J1061(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101106")
                    'J1062(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101206")
                    'J1063(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101306")
                    'J1064(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101406")
                    'J1065(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101506")
                    'J1066(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101606")
                    'J1067(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb1_J101706")) * 10000) / 10000).ToString("0.0000")
                    'J1068(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101806")
                    'J1069(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101906")
                    'J1070(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb1_J101007")), "", If(odrJY07031("tb1_J101007") <> "", """" & odrJY07031("tb1_J101007") & """", ""))
                    'J1071(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101107")
                    'J1072(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101207")
                    'J1073(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101307")
                    'J1074(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101407")
                    'J1075(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101507")
                    'J1076(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101607")
                    'J1077(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb1_J101707")) * 10000) / 10000).ToString("0.0000")
                    'J1078(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101807")
                    'J1079(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101907")
                    'J1080(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb1_J101008")), "", If(odrJY07031("tb1_J101008") <> "", """" & odrJY07031("tb1_J101008") & """", ""))
                    'J1081(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101108")
                    'J1082(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101208")
                    'J1083(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101308")
                    'J1084(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101408")
                    'J1085(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101508")
                    'J1086(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101608")
                    'J1087(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb1_J101708")) * 10000) / 10000).ToString("0.0000")
                    'J1088(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101808")
                    'J1089(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101908")
                    'J1090(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb1_J101009")), "", If(odrJY07031("tb1_J101009") <> "", """" & odrJY07031("tb1_J101009") & """", ""))
                    'J1091(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101109")
                    'J1092(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101209")
                    'J1093(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101309")
                    'J1094(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101409")
                    'J1095(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101509")
                    'J1096(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101609")
                    'J1097(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb1_J101709")) * 10000) / 10000).ToString("0.0000")
                    'J1098(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101809")
                    'J1099(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb1_J101909")
                    'J1501(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J1501", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J1502(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J1502", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J1503(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J1503", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J1504(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J1504", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J1505(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J1505", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J1506(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J1506", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J1508(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J1508", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J1509(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J1509", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J2010(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb2_J201001")), "", If(odrJY07031("tb2_J201001") <> "", """" & odrJY07031("tb2_J201001") & """", ""))
                    'J2011(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201101")
                    'J2012(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201201")
                    'J2013(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201301")
                    'J2014(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201401")
                    'J2015(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201501")
                    'J2016(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201601")
                    'J2017(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb2_J201701")) * 10000) / 10000).ToString("0.0000")
                    'J2018(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201801")
                    'J2019(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201901")
                    'J2020(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb2_J201002")), "", If(odrJY07031("tb2_J201002") <> "", """" & odrJY07031("tb2_J201002") & """", ""))
                    'J2021(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201102")
                    'J2022(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201202")
                    'J2023(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201302")
                    'J2024(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201402")
                    'J2025(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201502")
                    'J2026(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201602")
                    'J2027(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb2_J201702")) * 10000) / 10000).ToString("0.0000")
                    'J2028(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201802")
                    'J2029(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201902")
                    'J2030(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb2_J201003")), "", If(odrJY07031("tb2_J201003") <> "", """" & odrJY07031("tb2_J201003") & """", ""))
                    'J2031(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201103")
                    'J2032(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201203")
                    'J2033(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201303")
                    'J2034(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201403")
                    'J2035(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201503")
                    'J2036(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201603")
                    'J2037(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb2_J201703")) * 10000) / 10000).ToString("0.0000")
                    'J2038(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201803")
                    'J2039(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201903")
                    'J2040(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb2_J201004")), "", If(odrJY07031("tb2_J201004") <> "", """" & odrJY07031("tb2_J201004") & """", ""))
                    'J2041(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201104")
                    'J2042(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201204")
                    'J2043(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201304")
                    'J2044(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201404")
                    'J2045(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201504")
                    'J2046(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201604")
                    'J2047(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb2_J201704")) * 10000) / 10000).ToString("0.0000")
                    'J2048(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201804")
                    'J2049(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201904")
                    'J2050(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb2_J201005")), "", If(odrJY07031("tb2_J201005") <> "", """" & odrJY07031("tb2_J201005") & """", ""))
                    'J2051(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201105")
                    'J2052(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201205")
                    'J2053(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201305")
                    'J2054(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201405")
                    'J2055(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201505")
                    'J2056(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201605")
                    'J2057(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb2_J201705")) * 10000) / 10000).ToString("0.0000")
                    'J2058(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201805")
                    'J2059(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201905")
                    'J2060(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb2_J201006")), "", If(odrJY07031("tb2_J201006") <> "", """" & odrJY07031("tb2_J201006") & """", ""))
                    'J2061(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201106")
                    'J2062(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201206")
                    'J2063(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201306")
                    'J2064(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201406")
                    'J2065(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201506")
                    'J2066(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201606")
                    'J2067(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb2_J201706")) * 10000) / 10000).ToString("0.0000")
                    'J2068(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201806")
                    'J2069(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201906")
                    'J2070(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb2_J201007")), "", If(odrJY07031("tb2_J201007") <> "", """" & odrJY07031("tb2_J201007") & """", ""))
                    'J2071(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201107")
                    'J2072(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201207")
                    'J2073(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201307")
                    'J2074(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201407")
                    'J2075(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201507")
                    'J2076(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201607")
                    'J2077(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb2_J201707")) * 10000) / 10000).ToString("0.0000")
                    'J2078(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201807")
                    'J2079(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201907")
                    'J2080(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb2_J201008")), "", If(odrJY07031("tb2_J201008") <> "", """" & odrJY07031("tb2_J201008") & """", ""))
                    'J2081(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201108")
                    'J2082(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201208")
                    'J2083(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201308")
                    'J2084(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201408")
                    'J2085(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201508")
                    'J2086(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201608")
                    'J2087(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb2_J201708")) * 10000) / 10000).ToString("0.0000")
                    'J2088(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201808")
                    'J2089(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201908")
                    'J2090(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb2_J201009")), "", If(odrJY07031("tb2_J201009") <> "", """" & odrJY07031("tb2_J201009") & """", ""))
                    'J2091(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201109")
                    'J2092(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201209")
                    'J2093(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201309")
                    'J2094(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201409")
                    'J2095(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201509")
                    'J2096(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201609")
                    'J2097(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb2_J201709")) * 10000) / 10000).ToString("0.0000")
                    'J2098(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201809")
                    'J2099(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb2_J201909")
                    'J2501(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J2501", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J2502(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J2502", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J2503(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J2503", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J2504(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J2504", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J2505(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J2505", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J2506(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J2506", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J2508(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J2508", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J2509(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J2509", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J3010(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb3_J301001")), "", If(odrJY07031("tb3_J301001") <> "", """" & odrJY07031("tb3_J301001") & """", ""))
                    'J3011(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301101")
                    'J3012(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301201")
                    'J3013(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301301")
                    'J3014(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301401")
                    'J3015(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301501")
                    'J3017(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb3_J301701")) * 10000) / 10000).ToString("0.0000")
                    'J3018(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301801")
                    'J3019(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301901")
                    'J3020(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb3_J301002")), "", If(odrJY07031("tb3_J301002") <> "", """" & odrJY07031("tb3_J301002") & """", ""))
                    'J3021(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301102")
                    'J3022(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301202")
                    'J3023(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301302")
                    'J3024(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301402")
                    'J3025(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301502")
                    'J3027(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb3_J301702")) * 10000) / 10000).ToString("0.0000")
                    'J3028(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301802")
                    'J3029(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301902")
                    'J3030(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb3_J301003")), "", If(odrJY07031("tb3_J301003") <> "", """" & odrJY07031("tb3_J301003") & """", ""))
                    'J3031(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301103")
                    'J3032(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301203")
                    'J3033(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301303")
                    'J3034(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301403")
                    'J3035(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301503")
                    'J3037(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb3_J301703")) * 10000) / 10000).ToString("0.0000")
                    'J3038(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301803")
                    'J3039(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301903")
                    'J3040(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb3_J301004")), "", If(odrJY07031("tb3_J301004") <> "", """" & odrJY07031("tb3_J301004") & """", ""))
                    'J3041(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301104")
                    'J3042(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301204")
                    'J3043(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301304")
                    'J3044(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301404")
                    'J3045(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301504")
                    'J3047(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb3_J301704")) * 10000) / 10000).ToString("0.0000")
                    'J3048(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301804")
                    'J3049(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301904")
                    'J3050(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb3_J301005")), "", If(odrJY07031("tb3_J301005") <> "", """" & odrJY07031("tb3_J301005") & """", ""))
                    'J3051(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301105")
                    'J3052(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301205")
                    'J3053(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301305")
                    'J3054(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301405")
                    'J3055(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301505")
                    'J3057(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb3_J301705")) * 10000) / 10000).ToString("0.0000")
                    'J3058(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301805")
                    'J3059(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301905")
                    'J3060(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb3_J301006")), "", If(odrJY07031("tb3_J301006") <> "", """" & odrJY07031("tb3_J301006") & """", ""))
                    'J3061(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301106")
                    'J3062(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301206")
                    'J3063(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301306")
                    'J3064(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301406")
                    'J3065(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301506")
                    'J3067(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb3_J301706")) * 10000) / 10000).ToString("0.0000")
                    'J3068(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301806")
                    'J3069(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301906")
                    'J3070(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb3_J301007")), "", If(odrJY07031("tb3_J301007") <> "", """" & odrJY07031("tb3_J301007") & """", ""))
                    'J3071(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301107")
                    'J3072(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301207")
                    'J3073(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301307")
                    'J3074(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301407")
                    'J3075(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301507")
                    'J3077(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb3_J301707")) * 10000) / 10000).ToString("0.0000")
                    'J3078(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301807")
                    'J3079(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301907")
                    'J3080(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb3_J301008")), "", If(odrJY07031("tb3_J301008") <> "", """" & odrJY07031("tb3_J301008") & """", ""))
                    'J3081(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301108")
                    'J3082(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301208")
                    'J3083(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301308")
                    'J3084(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301408")
                    'J3085(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301508")
                    'J3087(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb3_J301708")) * 10000) / 10000).ToString("0.0000")
                    'J3088(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301808")
                    'J3089(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301908")
                    'J3090(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb3_J301009")), "", If(odrJY07031("tb3_J301009") <> "", """" & odrJY07031("tb3_J301009") & """", ""))
                    'J3091(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301109")
                    'J3092(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301209")
                    'J3093(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301309")
                    'J3094(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301409")
                    'J3095(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301509")
                    'J3097(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb3_J301709")) * 10000) / 10000).ToString("0.0000")
                    'J3098(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301809")
                    'J3099(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb3_J301909")
                    'J3501(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J3501", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J3502(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J3502", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J3503(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J3503", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J3504(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J3504", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J3505(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J3505", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J3508(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J3508", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J3509(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J3509", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J4010(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb4_J401001")), "", If(odrJY07031("tb4_J401001") <> "", """" & odrJY07031("tb4_J401001") & """", ""))
                    'J4011(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401101")
                    'J4012(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401201")
                    'J4013(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401301")
                    'J4014(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401401")
                    'J4015(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401501")
                    'J4017(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb4_J401701")) * 10000) / 10000).ToString("0.0000")
                    'J4018(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401801")
                    'J4019(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401901")
                    'J4020(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb4_J401002")), "", If(odrJY07031("tb4_J401002") <> "", """" & odrJY07031("tb4_J401002") & """", ""))
                    'J4021(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401102")
                    'J4022(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401202")
                    'J4023(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401302")
                    'J4024(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401402")
                    'J4025(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401502")
                    'J4027(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb4_J401702")) * 10000) / 10000).ToString("0.0000")
                    'J4028(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401802")
                    'J4029(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401902")
                    'J4030(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb4_J401003")), "", If(odrJY07031("tb4_J401003") <> "", """" & odrJY07031("tb4_J401003") & """", ""))
                    'J4031(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401103")
                    'J4032(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401203")
                    'J4033(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401303")
                    'J4034(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401403")
                    'J4035(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401503")
                    'J4037(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb4_J401703")) * 10000) / 10000).ToString("0.0000")
                    'J4038(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401803")
                    'J4039(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401903")
                    'J4040(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb4_J401004")), "", If(odrJY07031("tb4_J401004") <> "", """" & odrJY07031("tb4_J401004") & """", ""))
                    'J4041(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401104")
                    'J4042(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401204")
                    'J4043(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401304")
                    'J4044(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401404")
                    'J4045(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401504")
                    'J4047(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb4_J401704")) * 10000) / 10000).ToString("0.0000")
                    'J4048(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401804")
                    'J4049(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401904")
                    'J4050(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb4_J401005")), "", If(odrJY07031("tb4_J401005") <> "", """" & odrJY07031("tb4_J401005") & """", ""))
                    'J4051(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401105")
                    'J4052(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401205")
                    'J4053(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401305")
                    'J4054(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401405")
                    'J4055(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401505")
                    'J4057(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb4_J401705")) * 10000) / 10000).ToString("0.0000")
                    'J4058(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401805")
                    'J4059(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401905")
                    'J4060(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb4_J401006")), "", If(odrJY07031("tb4_J401006") <> "", """" & odrJY07031("tb4_J401006") & """", ""))
                    'J4061(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401106")
                    'J4062(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401206")
                    'J4063(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401306")
                    'J4064(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401406")
                    'J4065(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401506")
                    'J4067(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb4_J401706")) * 10000) / 10000).ToString("0.0000")
                    'J4068(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401806")
                    'J4069(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401906")
                    'J4070(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb4_J401007")), "", If(odrJY07031("tb4_J401007") <> "", """" & odrJY07031("tb4_J401007") & """", ""))
                    'J4071(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401107")
                    'J4072(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401207")
                    'J4073(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401307")
                    'J4074(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401407")
                    'J4075(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401507")
                    'J4077(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb4_J401707")) * 10000) / 10000).ToString("0.0000")
                    'J4078(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401807")
                    'J4079(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401907")
                    'J4080(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb4_J401008")), "", If(odrJY07031("tb4_J401008") <> "", """" & odrJY07031("tb4_J401008") & """", ""))
                    'J4081(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401108")
                    'J4082(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401208")
                    'J4083(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401308")
                    'J4084(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401408")
                    'J4085(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401508")
                    'J4087(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb4_J401708")) * 10000) / 10000).ToString("0.0000")
                    'J4088(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401808")
                    'J4089(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401908")
                    'J4090(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & If(IsDBNull(odrJY07031("tb4_J401009")), "", If(odrJY07031("tb4_J401009") <> "", """" & odrJY07031("tb4_J401009") & """", ""))
                    'J4091(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401109")
                    'J4092(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401209")
                    'J4093(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401309")
                    'J4094(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401409")
                    'J4095(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401509")
                    'J4097(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & (Fix(Decimal.Parse(odrJY07031("tb4_J401709")) * 10000) / 10000).ToString("0.0000")
                    'J4098(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401809")
                    'J4099(Ａ)       数値          ××.×0.0000～99.99994桁以内
                    sJY07031str = sJY07031str & "," & odrJY07031("tb4_J401909")
                    'J4501(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J4501", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J4502(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J4502", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J4503(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J4503", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J4504(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J4504", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J4505(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J4505", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J4508(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J4508", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))
                    'J4509(Ａ)      文字列         ××200
                    sJY07031str = sJY07031str & "," & CStr(Refer2("JISY08KF732", "J4509", "NENDO='" & odrJY07031("tb1_NENDO") & "' AND " & "TCD" & "=" & odrJY07031("tb1_TCD") & " AND " & "HCD" & "=" & odrJY07031("tb1_HCD") & " AND " & "KBN" & "=" & "'" & g区分 & "'"))

                    ' The assembled row passes through CNM_CUT, and its result is what gets
                    ' written. The header line was written without this step.
                    writer.WriteLine(CNM_CUT(sJY07031str))

                    ' Incremented only after the line has been written, so cnt equals the number
                    ' of data lines actually sent to the writer.
                    cnt += 1
                Loop

            End If

            ' The normal close flushes buffered text to disk; until this point output may still
            ' sit in the writer's buffer.
            writer.Close()
            ' Cleared so Finally does not close the writer a second time.
            boolOpenJY07031 = False
        Catch ex As Exception
            ' Wraps any failure by putting the method name in front of the original message and
            ' keeps the original as the inner exception. Finally still runs before the exception
            ' reaches the caller.
            Throw New System.Exception("JY070311F1CV " + ex.Message, ex)
        Finally
            ' Still True only when the Try stopped before the normal close, so this releases the
            ' file after a failure.
            If boolOpenJY07031 = True Then
                writer.Close()
            End If
            ' A run that wrote no data line deletes the file, removing the header-only output. And
            ' evaluates both operands here, which only adds a File.Exists check when cnt is
            ' nonzero.
            If cnt = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' Otherwise cnt is added to JISCNT, which is not a local variable and so totals
                ' rows across calls. After a mid-export failure, the rows already written stay in
                ' the file and are counted as well.
                JISCNT += cnt
            End If
            ' Disposes the reader whenever the query ran, whether the loop finished or an
            ' exception was thrown.
            If Not odrJY07031 Is Nothing Then
                odrJY07031.Dispose()
            End If
        End Try
        ' Reached only when nothing was thrown, and the value returned here is always True.
        Return True
#Enable Warning BC42105 ' 関数はすべてのコード パスで値を返しません
    End Function

End Class
