' Builds one SQL SELECT that gathers, for every insurer of one prefecture and year, the figures
' held in four parallel result tables, single figures from a further table, master names, a status
' row and three era rows, and hands that text with a fixed report name to PrintExec. The statement
' is assembled in one local string in a fixed order: the select list, a derived offset date, the
' joins, the filter and the sort, each piece appended after the last. Its inputs are four members
' that the partial class ClsPrintJ shares across its parts, which this code reads but does not
' change. Exceptions from PrintExec come back wrapped with the report name.
Imports System.Web
Imports System.Web.Optimization
Imports System.Math
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports Microsoft.Reporting.WebForms

Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Web.UI.Page
Imports System.Web.UI.WebControls
Imports System.Web.UI

Imports System.Drawing.Printing

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "レポート印刷"
    ''' <summary>
    ''' Builds the J07041F印 query for one prefecture and one year and passes it to PrintExec.
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ must be set before the call, because this
    ''' function reads them and sets none of them. It returns True only when PrintExec returns True.
    ''' </summary>
    Public Function J07041F印_Print() As Boolean

        ' ret is the only value returned. An exception from PrintExec is rethrown rather than
        ' turned into ret, so a False result means PrintExec returned normally with something
        ' other than True.
        Dim ret As Boolean = False
        ' strSQL holds the whole statement and grows only by appending. Every fragment after the
        ' first begins with a comma or a space, so adjacent fragments never run together.
        Dim strSQL As String = ""

        ' The keyword ends with a space, and the first column below has no leading comma while
        ' every later entry starts with one. A new first column must take that same form, or the
        ' list will begin with a stray comma.
        strSQL = "select "
        ' The key columns come from tb1 only; tb2 to tb4 are matched to it on these same keys and
        ' add data columns alone.
        strSQL = strSQL & " tb1.TCD as tb1_TCD"
        ' tb1_HCD is the stored insurer number used as the row key. The printed number, hm1_hcd
        ' below, can differ from it because it may come from oldhcd instead.
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        ' tb1_NENDO returns the year as stored in the row, which the WHERE clause has already
        ' matched against the text form of gﾈﾝﾄﾞ.
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        ' Data columns follow one pattern: J, the table number, 01, a group digit, then an item
        ' number 01 to 09, so tb1 carries ten groups of nine, or 90 columns. Each alias is the
        ' table alias, an underscore and the column name, and the result set names its columns by
        ' these aliases. Renaming an alias therefore renames the field that PrintExec receives.
        strSQL = strSQL & ",tb1.J101101 as tb1_J101101"
        strSQL = strSQL & ",tb1.J101102 as tb1_J101102"
        strSQL = strSQL & ",tb1.J101103 as tb1_J101103"
        strSQL = strSQL & ",tb1.J101104 as tb1_J101104"
        strSQL = strSQL & ",tb1.J101105 as tb1_J101105"
        strSQL = strSQL & ",tb1.J101106 as tb1_J101106"
        strSQL = strSQL & ",tb1.J101107 as tb1_J101107"
        strSQL = strSQL & ",tb1.J101108 as tb1_J101108"
        strSQL = strSQL & ",tb1.J101109 as tb1_J101109"
        strSQL = strSQL & ",tb1.J101201 as tb1_J101201"
        strSQL = strSQL & ",tb1.J101202 as tb1_J101202"
        strSQL = strSQL & ",tb1.J101203 as tb1_J101203"
        strSQL = strSQL & ",tb1.J101204 as tb1_J101204"
        strSQL = strSQL & ",tb1.J101205 as tb1_J101205"
        strSQL = strSQL & ",tb1.J101206 as tb1_J101206"
        strSQL = strSQL & ",tb1.J101207 as tb1_J101207"
        strSQL = strSQL & ",tb1.J101208 as tb1_J101208"
        strSQL = strSQL & ",tb1.J101209 as tb1_J101209"
        strSQL = strSQL & ",tb1.J101301 as tb1_J101301"
        strSQL = strSQL & ",tb1.J101302 as tb1_J101302"
        strSQL = strSQL & ",tb1.J101303 as tb1_J101303"
        strSQL = strSQL & ",tb1.J101304 as tb1_J101304"
        strSQL = strSQL & ",tb1.J101305 as tb1_J101305"
        strSQL = strSQL & ",tb1.J101306 as tb1_J101306"
        strSQL = strSQL & ",tb1.J101307 as tb1_J101307"
        strSQL = strSQL & ",tb1.J101308 as tb1_J101308"
        strSQL = strSQL & ",tb1.J101309 as tb1_J101309"
        strSQL = strSQL & ",tb1.J101401 as tb1_J101401"
        strSQL = strSQL & ",tb1.J101402 as tb1_J101402"
        strSQL = strSQL & ",tb1.J101403 as tb1_J101403"
        strSQL = strSQL & ",tb1.J101404 as tb1_J101404"
        strSQL = strSQL & ",tb1.J101405 as tb1_J101405"
        strSQL = strSQL & ",tb1.J101406 as tb1_J101406"
        strSQL = strSQL & ",tb1.J101407 as tb1_J101407"
        strSQL = strSQL & ",tb1.J101408 as tb1_J101408"
        strSQL = strSQL & ",tb1.J101409 as tb1_J101409"
        strSQL = strSQL & ",tb1.J101501 as tb1_J101501"
        strSQL = strSQL & ",tb1.J101502 as tb1_J101502"
        strSQL = strSQL & ",tb1.J101503 as tb1_J101503"
        strSQL = strSQL & ",tb1.J101504 as tb1_J101504"
        strSQL = strSQL & ",tb1.J101505 as tb1_J101505"
        strSQL = strSQL & ",tb1.J101506 as tb1_J101506"
        strSQL = strSQL & ",tb1.J101507 as tb1_J101507"
        strSQL = strSQL & ",tb1.J101508 as tb1_J101508"
        strSQL = strSQL & ",tb1.J101509 as tb1_J101509"
        strSQL = strSQL & ",tb1.J101601 as tb1_J101601"
        strSQL = strSQL & ",tb1.J101602 as tb1_J101602"
        strSQL = strSQL & ",tb1.J101603 as tb1_J101603"
        strSQL = strSQL & ",tb1.J101604 as tb1_J101604"
        strSQL = strSQL & ",tb1.J101605 as tb1_J101605"
        strSQL = strSQL & ",tb1.J101606 as tb1_J101606"
        strSQL = strSQL & ",tb1.J101607 as tb1_J101607"
        strSQL = strSQL & ",tb1.J101608 as tb1_J101608"
        strSQL = strSQL & ",tb1.J101609 as tb1_J101609"
        strSQL = strSQL & ",tb1.J101701 as tb1_J101701"
        strSQL = strSQL & ",tb1.J101702 as tb1_J101702"
        strSQL = strSQL & ",tb1.J101703 as tb1_J101703"
        strSQL = strSQL & ",tb1.J101704 as tb1_J101704"
        strSQL = strSQL & ",tb1.J101705 as tb1_J101705"
        strSQL = strSQL & ",tb1.J101706 as tb1_J101706"
        strSQL = strSQL & ",tb1.J101707 as tb1_J101707"
        strSQL = strSQL & ",tb1.J101708 as tb1_J101708"
        strSQL = strSQL & ",tb1.J101709 as tb1_J101709"
        strSQL = strSQL & ",tb1.J101801 as tb1_J101801"
        strSQL = strSQL & ",tb1.J101802 as tb1_J101802"
        strSQL = strSQL & ",tb1.J101803 as tb1_J101803"
        strSQL = strSQL & ",tb1.J101804 as tb1_J101804"
        strSQL = strSQL & ",tb1.J101805 as tb1_J101805"
        strSQL = strSQL & ",tb1.J101806 as tb1_J101806"
        strSQL = strSQL & ",tb1.J101807 as tb1_J101807"
        strSQL = strSQL & ",tb1.J101808 as tb1_J101808"
        strSQL = strSQL & ",tb1.J101809 as tb1_J101809"
        ' Group 0 comes after group 8 and before group 9, and tb2 to tb4 repeat that order. A
        ' column's place in this list changes only its position in the result set, not its alias.
        strSQL = strSQL & ",tb1.J101001 as tb1_J101001"
        strSQL = strSQL & ",tb1.J101002 as tb1_J101002"
        strSQL = strSQL & ",tb1.J101003 as tb1_J101003"
        strSQL = strSQL & ",tb1.J101004 as tb1_J101004"
        strSQL = strSQL & ",tb1.J101005 as tb1_J101005"
        strSQL = strSQL & ",tb1.J101006 as tb1_J101006"
        strSQL = strSQL & ",tb1.J101007 as tb1_J101007"
        strSQL = strSQL & ",tb1.J101008 as tb1_J101008"
        strSQL = strSQL & ",tb1.J101009 as tb1_J101009"
        strSQL = strSQL & ",tb1.J101901 as tb1_J101901"
        strSQL = strSQL & ",tb1.J101902 as tb1_J101902"
        strSQL = strSQL & ",tb1.J101903 as tb1_J101903"
        strSQL = strSQL & ",tb1.J101904 as tb1_J101904"
        strSQL = strSQL & ",tb1.J101905 as tb1_J101905"
        strSQL = strSQL & ",tb1.J101906 as tb1_J101906"
        strSQL = strSQL & ",tb1.J101907 as tb1_J101907"
        strSQL = strSQL & ",tb1.J101908 as tb1_J101908"
        strSQL = strSQL & ",tb1.J101909 as tb1_J101909"

        ' tb2 repeats the tb1 layout with the J2 prefix, 90 columns in ten groups. It adds no key
        ' columns, because the inner join already forces its keys to equal those of tb1.
        strSQL = strSQL & ",tb2.J201101 as tb2_J201101"
        strSQL = strSQL & ",tb2.J201102 as tb2_J201102"
        strSQL = strSQL & ",tb2.J201103 as tb2_J201103"
        strSQL = strSQL & ",tb2.J201104 as tb2_J201104"
        strSQL = strSQL & ",tb2.J201105 as tb2_J201105"
        strSQL = strSQL & ",tb2.J201106 as tb2_J201106"
        strSQL = strSQL & ",tb2.J201107 as tb2_J201107"
        strSQL = strSQL & ",tb2.J201108 as tb2_J201108"
        strSQL = strSQL & ",tb2.J201109 as tb2_J201109"
        strSQL = strSQL & ",tb2.J201201 as tb2_J201201"
        strSQL = strSQL & ",tb2.J201202 as tb2_J201202"
        strSQL = strSQL & ",tb2.J201203 as tb2_J201203"
        strSQL = strSQL & ",tb2.J201204 as tb2_J201204"
        strSQL = strSQL & ",tb2.J201205 as tb2_J201205"
        strSQL = strSQL & ",tb2.J201206 as tb2_J201206"
        strSQL = strSQL & ",tb2.J201207 as tb2_J201207"
        strSQL = strSQL & ",tb2.J201208 as tb2_J201208"
        strSQL = strSQL & ",tb2.J201209 as tb2_J201209"
        strSQL = strSQL & ",tb2.J201301 as tb2_J201301"
        strSQL = strSQL & ",tb2.J201302 as tb2_J201302"
        strSQL = strSQL & ",tb2.J201303 as tb2_J201303"
        strSQL = strSQL & ",tb2.J201304 as tb2_J201304"
        strSQL = strSQL & ",tb2.J201305 as tb2_J201305"
        strSQL = strSQL & ",tb2.J201306 as tb2_J201306"
        strSQL = strSQL & ",tb2.J201307 as tb2_J201307"
        strSQL = strSQL & ",tb2.J201308 as tb2_J201308"
        strSQL = strSQL & ",tb2.J201309 as tb2_J201309"
        strSQL = strSQL & ",tb2.J201401 as tb2_J201401"
        strSQL = strSQL & ",tb2.J201402 as tb2_J201402"
        strSQL = strSQL & ",tb2.J201403 as tb2_J201403"
        strSQL = strSQL & ",tb2.J201404 as tb2_J201404"
        strSQL = strSQL & ",tb2.J201405 as tb2_J201405"
        strSQL = strSQL & ",tb2.J201406 as tb2_J201406"
        strSQL = strSQL & ",tb2.J201407 as tb2_J201407"
        strSQL = strSQL & ",tb2.J201408 as tb2_J201408"
        strSQL = strSQL & ",tb2.J201409 as tb2_J201409"
        strSQL = strSQL & ",tb2.J201501 as tb2_J201501"
        strSQL = strSQL & ",tb2.J201502 as tb2_J201502"
        strSQL = strSQL & ",tb2.J201503 as tb2_J201503"
        strSQL = strSQL & ",tb2.J201504 as tb2_J201504"
        strSQL = strSQL & ",tb2.J201505 as tb2_J201505"
        strSQL = strSQL & ",tb2.J201506 as tb2_J201506"
        strSQL = strSQL & ",tb2.J201507 as tb2_J201507"
        strSQL = strSQL & ",tb2.J201508 as tb2_J201508"
        strSQL = strSQL & ",tb2.J201509 as tb2_J201509"
        strSQL = strSQL & ",tb2.J201601 as tb2_J201601"
        strSQL = strSQL & ",tb2.J201602 as tb2_J201602"
        strSQL = strSQL & ",tb2.J201603 as tb2_J201603"
        strSQL = strSQL & ",tb2.J201604 as tb2_J201604"
        strSQL = strSQL & ",tb2.J201605 as tb2_J201605"
        strSQL = strSQL & ",tb2.J201606 as tb2_J201606"
        strSQL = strSQL & ",tb2.J201607 as tb2_J201607"
        strSQL = strSQL & ",tb2.J201608 as tb2_J201608"
        strSQL = strSQL & ",tb2.J201609 as tb2_J201609"
        strSQL = strSQL & ",tb2.J201701 as tb2_J201701"
        strSQL = strSQL & ",tb2.J201702 as tb2_J201702"
        strSQL = strSQL & ",tb2.J201703 as tb2_J201703"
        strSQL = strSQL & ",tb2.J201704 as tb2_J201704"
        strSQL = strSQL & ",tb2.J201705 as tb2_J201705"
        strSQL = strSQL & ",tb2.J201706 as tb2_J201706"
        strSQL = strSQL & ",tb2.J201707 as tb2_J201707"
        strSQL = strSQL & ",tb2.J201708 as tb2_J201708"
        strSQL = strSQL & ",tb2.J201709 as tb2_J201709"
        strSQL = strSQL & ",tb2.J201801 as tb2_J201801"
        strSQL = strSQL & ",tb2.J201802 as tb2_J201802"
        strSQL = strSQL & ",tb2.J201803 as tb2_J201803"
        strSQL = strSQL & ",tb2.J201804 as tb2_J201804"
        strSQL = strSQL & ",tb2.J201805 as tb2_J201805"
        strSQL = strSQL & ",tb2.J201806 as tb2_J201806"
        strSQL = strSQL & ",tb2.J201807 as tb2_J201807"
        strSQL = strSQL & ",tb2.J201808 as tb2_J201808"
        strSQL = strSQL & ",tb2.J201809 as tb2_J201809"
        strSQL = strSQL & ",tb2.J201001 as tb2_J201001"
        strSQL = strSQL & ",tb2.J201002 as tb2_J201002"
        strSQL = strSQL & ",tb2.J201003 as tb2_J201003"
        strSQL = strSQL & ",tb2.J201004 as tb2_J201004"
        strSQL = strSQL & ",tb2.J201005 as tb2_J201005"
        strSQL = strSQL & ",tb2.J201006 as tb2_J201006"
        strSQL = strSQL & ",tb2.J201007 as tb2_J201007"
        strSQL = strSQL & ",tb2.J201008 as tb2_J201008"
        strSQL = strSQL & ",tb2.J201009 as tb2_J201009"
        strSQL = strSQL & ",tb2.J201901 as tb2_J201901"
        strSQL = strSQL & ",tb2.J201902 as tb2_J201902"
        strSQL = strSQL & ",tb2.J201903 as tb2_J201903"
        strSQL = strSQL & ",tb2.J201904 as tb2_J201904"
        strSQL = strSQL & ",tb2.J201905 as tb2_J201905"
        strSQL = strSQL & ",tb2.J201906 as tb2_J201906"
        strSQL = strSQL & ",tb2.J201907 as tb2_J201907"
        strSQL = strSQL & ",tb2.J201908 as tb2_J201908"
        strSQL = strSQL & ",tb2.J201909 as tb2_J201909"

        ' tb3 goes straight from group 5 to group 7, so it has nine groups of nine, or 81 columns.
        strSQL = strSQL & ",tb3.J301101 as tb3_J301101"
        strSQL = strSQL & ",tb3.J301102 as tb3_J301102"
        strSQL = strSQL & ",tb3.J301103 as tb3_J301103"
        strSQL = strSQL & ",tb3.J301104 as tb3_J301104"
        strSQL = strSQL & ",tb3.J301105 as tb3_J301105"
        strSQL = strSQL & ",tb3.J301106 as tb3_J301106"
        strSQL = strSQL & ",tb3.J301107 as tb3_J301107"
        strSQL = strSQL & ",tb3.J301108 as tb3_J301108"
        strSQL = strSQL & ",tb3.J301109 as tb3_J301109"
        strSQL = strSQL & ",tb3.J301201 as tb3_J301201"
        strSQL = strSQL & ",tb3.J301202 as tb3_J301202"
        strSQL = strSQL & ",tb3.J301203 as tb3_J301203"
        strSQL = strSQL & ",tb3.J301204 as tb3_J301204"
        strSQL = strSQL & ",tb3.J301205 as tb3_J301205"
        strSQL = strSQL & ",tb3.J301206 as tb3_J301206"
        strSQL = strSQL & ",tb3.J301207 as tb3_J301207"
        strSQL = strSQL & ",tb3.J301208 as tb3_J301208"
        strSQL = strSQL & ",tb3.J301209 as tb3_J301209"
        strSQL = strSQL & ",tb3.J301301 as tb3_J301301"
        strSQL = strSQL & ",tb3.J301302 as tb3_J301302"
        strSQL = strSQL & ",tb3.J301303 as tb3_J301303"
        strSQL = strSQL & ",tb3.J301304 as tb3_J301304"
        strSQL = strSQL & ",tb3.J301305 as tb3_J301305"
        strSQL = strSQL & ",tb3.J301306 as tb3_J301306"
        strSQL = strSQL & ",tb3.J301307 as tb3_J301307"
        strSQL = strSQL & ",tb3.J301308 as tb3_J301308"
        strSQL = strSQL & ",tb3.J301309 as tb3_J301309"
        strSQL = strSQL & ",tb3.J301401 as tb3_J301401"
        strSQL = strSQL & ",tb3.J301402 as tb3_J301402"
        strSQL = strSQL & ",tb3.J301403 as tb3_J301403"
        strSQL = strSQL & ",tb3.J301404 as tb3_J301404"
        strSQL = strSQL & ",tb3.J301405 as tb3_J301405"
        strSQL = strSQL & ",tb3.J301406 as tb3_J301406"
        strSQL = strSQL & ",tb3.J301407 as tb3_J301407"
        strSQL = strSQL & ",tb3.J301408 as tb3_J301408"
        strSQL = strSQL & ",tb3.J301409 as tb3_J301409"
        strSQL = strSQL & ",tb3.J301501 as tb3_J301501"
        strSQL = strSQL & ",tb3.J301502 as tb3_J301502"
        strSQL = strSQL & ",tb3.J301503 as tb3_J301503"
        strSQL = strSQL & ",tb3.J301504 as tb3_J301504"
        strSQL = strSQL & ",tb3.J301505 as tb3_J301505"
        strSQL = strSQL & ",tb3.J301506 as tb3_J301506"
        strSQL = strSQL & ",tb3.J301507 as tb3_J301507"
        strSQL = strSQL & ",tb3.J301508 as tb3_J301508"
        strSQL = strSQL & ",tb3.J301509 as tb3_J301509"
        strSQL = strSQL & ",tb3.J301701 as tb3_J301701"
        strSQL = strSQL & ",tb3.J301702 as tb3_J301702"
        strSQL = strSQL & ",tb3.J301703 as tb3_J301703"
        strSQL = strSQL & ",tb3.J301704 as tb3_J301704"
        strSQL = strSQL & ",tb3.J301705 as tb3_J301705"
        strSQL = strSQL & ",tb3.J301706 as tb3_J301706"
        strSQL = strSQL & ",tb3.J301707 as tb3_J301707"
        strSQL = strSQL & ",tb3.J301708 as tb3_J301708"
        strSQL = strSQL & ",tb3.J301709 as tb3_J301709"
        strSQL = strSQL & ",tb3.J301801 as tb3_J301801"
        strSQL = strSQL & ",tb3.J301802 as tb3_J301802"
        strSQL = strSQL & ",tb3.J301803 as tb3_J301803"
        strSQL = strSQL & ",tb3.J301804 as tb3_J301804"
        strSQL = strSQL & ",tb3.J301805 as tb3_J301805"
        strSQL = strSQL & ",tb3.J301806 as tb3_J301806"
        strSQL = strSQL & ",tb3.J301807 as tb3_J301807"
        strSQL = strSQL & ",tb3.J301808 as tb3_J301808"
        strSQL = strSQL & ",tb3.J301809 as tb3_J301809"
        strSQL = strSQL & ",tb3.J301001 as tb3_J301001"
        strSQL = strSQL & ",tb3.J301002 as tb3_J301002"
        strSQL = strSQL & ",tb3.J301003 as tb3_J301003"
        strSQL = strSQL & ",tb3.J301004 as tb3_J301004"
        strSQL = strSQL & ",tb3.J301005 as tb3_J301005"
        strSQL = strSQL & ",tb3.J301006 as tb3_J301006"
        strSQL = strSQL & ",tb3.J301007 as tb3_J301007"
        strSQL = strSQL & ",tb3.J301008 as tb3_J301008"
        strSQL = strSQL & ",tb3.J301009 as tb3_J301009"
        strSQL = strSQL & ",tb3.J301901 as tb3_J301901"
        strSQL = strSQL & ",tb3.J301902 as tb3_J301902"
        strSQL = strSQL & ",tb3.J301903 as tb3_J301903"
        strSQL = strSQL & ",tb3.J301904 as tb3_J301904"
        strSQL = strSQL & ",tb3.J301905 as tb3_J301905"
        strSQL = strSQL & ",tb3.J301906 as tb3_J301906"
        strSQL = strSQL & ",tb3.J301907 as tb3_J301907"
        strSQL = strSQL & ",tb3.J301908 as tb3_J301908"
        strSQL = strSQL & ",tb3.J301909 as tb3_J301909"

        ' tb4 has the same shape as tb3 with the J4 prefix and no group 6 columns. The columns
        ' read directly from the tables therefore come to 3 keys plus 90, 90, 81 and 81 data
        ' columns, 345 in all.
        strSQL = strSQL & ",tb4.J401101 as tb4_J401101"
        strSQL = strSQL & ",tb4.J401102 as tb4_J401102"
        strSQL = strSQL & ",tb4.J401103 as tb4_J401103"
        strSQL = strSQL & ",tb4.J401104 as tb4_J401104"
        strSQL = strSQL & ",tb4.J401105 as tb4_J401105"
        strSQL = strSQL & ",tb4.J401106 as tb4_J401106"
        strSQL = strSQL & ",tb4.J401107 as tb4_J401107"
        strSQL = strSQL & ",tb4.J401108 as tb4_J401108"
        strSQL = strSQL & ",tb4.J401109 as tb4_J401109"
        strSQL = strSQL & ",tb4.J401201 as tb4_J401201"
        strSQL = strSQL & ",tb4.J401202 as tb4_J401202"
        strSQL = strSQL & ",tb4.J401203 as tb4_J401203"
        strSQL = strSQL & ",tb4.J401204 as tb4_J401204"
        strSQL = strSQL & ",tb4.J401205 as tb4_J401205"
        strSQL = strSQL & ",tb4.J401206 as tb4_J401206"
        strSQL = strSQL & ",tb4.J401207 as tb4_J401207"
        strSQL = strSQL & ",tb4.J401208 as tb4_J401208"
        strSQL = strSQL & ",tb4.J401209 as tb4_J401209"
        strSQL = strSQL & ",tb4.J401301 as tb4_J401301"
        strSQL = strSQL & ",tb4.J401302 as tb4_J401302"
        strSQL = strSQL & ",tb4.J401303 as tb4_J401303"
        strSQL = strSQL & ",tb4.J401304 as tb4_J401304"
        strSQL = strSQL & ",tb4.J401305 as tb4_J401305"
        strSQL = strSQL & ",tb4.J401306 as tb4_J401306"
        strSQL = strSQL & ",tb4.J401307 as tb4_J401307"
        strSQL = strSQL & ",tb4.J401308 as tb4_J401308"
        strSQL = strSQL & ",tb4.J401309 as tb4_J401309"
        strSQL = strSQL & ",tb4.J401401 as tb4_J401401"
        strSQL = strSQL & ",tb4.J401402 as tb4_J401402"
        strSQL = strSQL & ",tb4.J401403 as tb4_J401403"
        strSQL = strSQL & ",tb4.J401404 as tb4_J401404"
        strSQL = strSQL & ",tb4.J401405 as tb4_J401405"
        strSQL = strSQL & ",tb4.J401406 as tb4_J401406"
        strSQL = strSQL & ",tb4.J401407 as tb4_J401407"
        strSQL = strSQL & ",tb4.J401408 as tb4_J401408"
        strSQL = strSQL & ",tb4.J401409 as tb4_J401409"
        strSQL = strSQL & ",tb4.J401501 as tb4_J401501"
        strSQL = strSQL & ",tb4.J401502 as tb4_J401502"
        strSQL = strSQL & ",tb4.J401503 as tb4_J401503"
        strSQL = strSQL & ",tb4.J401504 as tb4_J401504"
        strSQL = strSQL & ",tb4.J401505 as tb4_J401505"
        strSQL = strSQL & ",tb4.J401506 as tb4_J401506"
        strSQL = strSQL & ",tb4.J401507 as tb4_J401507"
        strSQL = strSQL & ",tb4.J401508 as tb4_J401508"
        strSQL = strSQL & ",tb4.J401509 as tb4_J401509"
        strSQL = strSQL & ",tb4.J401701 as tb4_J401701"
        strSQL = strSQL & ",tb4.J401702 as tb4_J401702"
        strSQL = strSQL & ",tb4.J401703 as tb4_J401703"
        strSQL = strSQL & ",tb4.J401704 as tb4_J401704"
        strSQL = strSQL & ",tb4.J401705 as tb4_J401705"
        strSQL = strSQL & ",tb4.J401706 as tb4_J401706"
        strSQL = strSQL & ",tb4.J401707 as tb4_J401707"
        strSQL = strSQL & ",tb4.J401708 as tb4_J401708"
        strSQL = strSQL & ",tb4.J401709 as tb4_J401709"
        strSQL = strSQL & ",tb4.J401801 as tb4_J401801"
        strSQL = strSQL & ",tb4.J401802 as tb4_J401802"
        strSQL = strSQL & ",tb4.J401803 as tb4_J401803"
        strSQL = strSQL & ",tb4.J401804 as tb4_J401804"
        strSQL = strSQL & ",tb4.J401805 as tb4_J401805"
        strSQL = strSQL & ",tb4.J401806 as tb4_J401806"
        strSQL = strSQL & ",tb4.J401807 as tb4_J401807"
        strSQL = strSQL & ",tb4.J401808 as tb4_J401808"
        strSQL = strSQL & ",tb4.J401809 as tb4_J401809"
        strSQL = strSQL & ",tb4.J401001 as tb4_J401001"
        strSQL = strSQL & ",tb4.J401002 as tb4_J401002"
        strSQL = strSQL & ",tb4.J401003 as tb4_J401003"
        strSQL = strSQL & ",tb4.J401004 as tb4_J401004"
        strSQL = strSQL & ",tb4.J401005 as tb4_J401005"
        strSQL = strSQL & ",tb4.J401006 as tb4_J401006"
        strSQL = strSQL & ",tb4.J401007 as tb4_J401007"
        strSQL = strSQL & ",tb4.J401008 as tb4_J401008"
        strSQL = strSQL & ",tb4.J401009 as tb4_J401009"
        strSQL = strSQL & ",tb4.J401901 as tb4_J401901"
        strSQL = strSQL & ",tb4.J401902 as tb4_J401902"
        strSQL = strSQL & ",tb4.J401903 as tb4_J401903"
        strSQL = strSQL & ",tb4.J401904 as tb4_J401904"
        strSQL = strSQL & ",tb4.J401905 as tb4_J401905"
        strSQL = strSQL & ",tb4.J401906 as tb4_J401906"
        strSQL = strSQL & ",tb4.J401907 as tb4_J401907"
        strSQL = strSQL & ",tb4.J401908 as tb4_J401908"
        strSQL = strSQL & ",tb4.J401909 as tb4_J401909"

        ' Each JISY08F42 figure is read through a scalar subquery on the same NENDO, TCD and HCD
        ' as tb1. A missing row yields null for that figure. More than one row for the key makes
        ' the whole query fail rather than repeat rows. These aliases have no table prefix, so the
        ' report sees plain names such as J1501.
        strSQL = strSQL & ",(select J1501 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J1501"
        strSQL = strSQL & ",(select J1502 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J1502"
        strSQL = strSQL & ",(select J1503 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J1503"
        strSQL = strSQL & ",(select J1504 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J1504"
        strSQL = strSQL & ",(select J1505 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J1505"
        strSQL = strSQL & ",(select J1506 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J1506"
        ' After J1506 the list goes on to J1508, so no J1507 figure is read. The J25 block below
        ' skips its 07 item in the same way.
        strSQL = strSQL & ",(select J1508 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J1508"
        strSQL = strSQL & ",(select J1509 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J1509"
        ' The J35 figures come from the same JISY08F42 key as the J15 ones. Each figure is written
        ' as its own subquery, 31 of them in this part of the list, so adding a figure means
        ' adding another block with the same three key conditions.
        strSQL = strSQL & ",(select J3501 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J3501"
        strSQL = strSQL & ",(select J3502 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J3502"
        strSQL = strSQL & ",(select J3503 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J3503"
        strSQL = strSQL & ",(select J3504 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J3504"
        strSQL = strSQL & ",(select J3505 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J3505"
        ' The J35 block jumps from J3505 to J3508 and reads seven figures where J15 reads eight.
        ' The J45 block below reads the same seven items.
        strSQL = strSQL & ",(select J3508 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J3508"
        strSQL = strSQL & ",(select J3509 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J3509"

        ' J0151 is the only figure read outside the J15, J25, J35 and J45 runs. Its alias is also
        ' the bare column name.
        strSQL = strSQL & ",(select J0151 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J0151"

        ' The J25 block comes after J0151 rather than next to J15, which affects only column
        ' position. Its conditions use the tb1 keys, and the inner joins make those equal to the
        ' tb2 keys.
        strSQL = strSQL & ",(select J2501 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J2501"
        strSQL = strSQL & ",(select J2502 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J2502"
        strSQL = strSQL & ",(select J2503 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J2503"
        strSQL = strSQL & ",(select J2504 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J2504"
        strSQL = strSQL & ",(select J2505 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J2505"
        strSQL = strSQL & ",(select J2506 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J2506"
        strSQL = strSQL & ",(select J2508 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J2508"
        strSQL = strSQL & ",(select J2509 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J2509"

        ' The J45 block is the last of the subquery figures. If JISY08F42 has no row for the key,
        ' all 31 figures are null together. A row that has some null columns gives nulls only for
        ' those figures.
        strSQL = strSQL & ",(select J4501 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J4501"
        strSQL = strSQL & ",(select J4502 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J4502"
        strSQL = strSQL & ",(select J4503 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J4503"
        strSQL = strSQL & ",(select J4504 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J4504"
        strSQL = strSQL & ",(select J4505 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J4505"
        strSQL = strSQL & ",(select J4508 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J4508"
        strSQL = strSQL & ",(select J4509 from JISY08F42 where " _
                        & " NENDO=tb1.NENDO " _
                        & " and " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD " _
                        & ") as J4509"

        ' hm1_TNM and hm1_HNM come from the insurer master matched on both TCD and HCD. With no
        ' match both are null, and with more than one match the insurer's report row is repeated.
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        ' tm1_TNM is the prefecture master's own TNM, kept apart from hm1_TNM by its alias. tm1 is
        ' joined on TCD alone, so each prefecture master row with that TCD adds another copy of
        ' every report row.
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' A positive oldhcd takes the place of hcd in the printed insurer number. A null oldhcd
        ' fails the test and falls back to hcd. FM000 pads to three digits without the leading
        ' sign space, so 5 becomes "005". Rows are still ordered by tb1.hcd, not by this printed
        ' value.
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The jm1 columns come from the grouped status subquery below. The check date, like the
        ' flag and the time, is null for an insurer that has no status row with DIV 'J'.
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is sent as HH24:MI:SS text, while the check date is sent unchanged.
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' Each era join returns only its GENGO and SDATE, and EDATE is used only in the join
        ' range. The gm1, gm2 and gm3 pairs give the era and its start date for the year, the
        ' month and the offset month.
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"

        ' The offset month depends only on the insurer number. Numbers 1 to 299, and also 0 and
        ' 999, go back three months from gﾈﾝｹﾞﾂ; every other number goes back two. And binds
        ' tighter than Or, so the range test is evaluated as one unit before the two single values
        ' are added. With gﾈﾝｹﾞﾂ in month 6, stuki falls in month 3 for the first group and in
        ' month 4 for the rest. DateAdd keeps the day of the month where it can and otherwise uses
        ' the last day, so a 31st moved back three months from May lands on the last day of
        ' February.
        Dim stuki = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' stuki is placed into the text through the default VB Date to String conversion. That
        ' gives the current culture's date form, not the yyyyMMdd form used in the GENGO joins
        ' below, so the report receives stuki in that culture-dependent text.
        strSQL = strSQL & ",'" & stuki & "' as stuki"

        ' The four result tables are inner joined on NENDO, TCD and HCD. An insurer missing from
        ' any one of them is left out of the report entirely.
        strSQL = strSQL & " from JISYFINP1 as tb1"
        ' Each inner join repeats all three keys. Matching on fewer keys would pair an insurer
        ' with rows for other years or other insurers and multiply the output.
        strSQL = strSQL & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL = strSQL & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSQL = strSQL & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        ' The master tables use left joins, so an insurer or prefecture with no master row still
        ' prints, with empty names.
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column works like DISTINCT, so identical 状況F rows count once.
        ' DIV='J' sits in the join condition rather than in WHERE, so insurers with no such status
        ' row are still printed, with null print flag and check time. If one key has several
        ' differing status rows, the insurer appears once per status row.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間)" _
                      & " as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The GENGO joins have no condition on tb1, so the era row found for a date is attached to
        ' every insurer row alike. Here gﾈﾝﾄﾞ is formatted explicitly as yyyyMMdd, which is not
        ' the text form used in the NENDO filter below.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' gm2 is matched with gﾈﾝｹﾞﾂ itself, before any offset, while gm3 uses stuki. The two can
        ' fall in different eras only when an era boundary lies between those dates.
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Each GENGO join picks the era whose SDATE to EDATE range holds the given date. gm1 uses
        ' the year, gm2 uses the month and gm3 uses the offset month. The dates are compared as
        ' fixed-width yyyyMMdd strings, so text order matches date order. If no era covers a date,
        ' that join's columns are null. If two eras overlap a date, every report row is repeated
        ' once for each match.
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ is inserted in its default VB string form, not as yyyyMMdd, so NENDO is matched
        ' against that text. The prefecture number goes in as a plain integer without quotes. Only
        ' the prefecture and year restrict the rows; gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ filters nothing and only steers
        ' the stuki offset.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The row order here sets the order in which insurers appear in the report.
        strSQL = strSQL & " order by tb1.hcd"
        ' The statement ends at this semicolon, so any further clause has to be appended before
        ' this line.
        strSQL = strSQL & ";"

        ' Only the PrintExec call is inside the Try. An exception raised while building the text
        ' above, for example in CDate or DateAdd for stuki, leaves the function without the
        ' report-name prefix.
        Try
            ' J07041F印 names the report that PrintExec prints from this result set.
            If PrintExec("J07041F印", strSQL) = True Then
                ret = True
            End If
        Catch ex As Exception
            ' The report name is joined straight onto the original message with no separator, and
            ' the original exception is kept as the inner exception. Callers therefore see every
            ' failure as an exception, never as a False return.
            Throw New Exception("J07041F印" & ex.Message, ex)
        End Try

        ' This line is reached only when PrintExec returned normally, and ret then records whether
        ' it returned True.
        Return ret

    End Function
#End Region

End Class
