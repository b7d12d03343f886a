' Adds to the partial page class a routine that prints report form J070221F印 for one report
' category. It takes no parameters. Instead it reads the year, the month, the insurer number, the
' category code and the prefecture number from values already set on the class or its
' surroundings. It folds them into one SQL text as literals and fetches era labels for eleven
' years from cm.GetWareki. The finished text and the form name go to PrintExec. A True from
' PrintExec becomes the routine's result, and any exception it raises comes back wrapped with the
' category code. Nothing is kept between calls, so each call rebuilds the whole text from those
' values as they stand at that moment.
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds one SQL select for form J070221F印 and hands it to PrintExec, returning True only when
    ''' PrintExec reports True. Before the call, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gskbn1 and
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must already hold the values for this print. The result has one row per
    ''' insurer of the prefecture and year, ordered by hcd. JISYFINP2 to JISYFINP4 are inner joined
    ''' on NENDO, TCD and HCD, so an insurer missing from any of the four tables is left off the
    ''' form entirely. The master, prefecture, status and era tables are left joined, so a missing
    ''' row there only gives nulls. Each JISY08KF722 subquery is scalar: no matching row gives null,
    ''' and more than one row for the same year, prefecture, insurer and KBN makes the database
    ''' reject the whole query. The column aliases are the names the result set hands to PrintExec,
    ''' so renaming one changes what the form receives.
    ''' </summary>
    Public Function J070221F印_Print() As Boolean
        ' Set to False first so that every path other than a True from PrintExec reports failure.
        J070221F印_Print = False
        ' Holds the whole SQL text. It is built in a fixed order: select list, era labels, stuki,
        ' titles, from and joins, where, order by. Every select-list item has to be appended
        ' before the from clause. The Wareki columns are cm.GetWareki text with spaces removed,
        ' for gﾈﾝﾄﾞ and for each year from five before to five after it; Wareki3 is three years
        ' after gﾈﾝﾄﾞ and Wareki03 is three years before. hm1_hcd shows oldhcd when it is above
        ' zero and hcd otherwise, padded to three digits, so 7 prints as 007. The GENGO joins
        ' compare fixed-width yyyyMMdd text, which sorts in date order, and a date covered by two
        ' GENGO rows would repeat the insurer row. The group by on every selected column makes jm1
        ' one row per distinct status combination, so two different DIV J status rows for one
        ' insurer also repeat the insurer row. The NENDO filter writes gﾈﾝﾄﾞ in its default string
        ' form, not as yyyyMMdd.
        Dim 出力フォーマット As String

        出力フォーマット = ""
        出力フォーマット = "select "
        出力フォーマット = 出力フォーマット & " tb1.TCD as tb1_TCD"
        出力フォーマット = 出力フォーマット & ",tb1.HCD as tb1_HCD"
        出力フォーマット = 出力フォーマット & ",tb1.NENDO as tb1_NENDO"
        出力フォーマット = 出力フォーマット & ",tb1.J101101 as tb1_J101101"
        出力フォーマット = 出力フォーマット & ",tb1.J101102 as tb1_J101102"
        出力フォーマット = 出力フォーマット & ",tb1.J101103 as tb1_J101103"
        出力フォーマット = 出力フォーマット & ",tb1.J101104 as tb1_J101104"
        出力フォーマット = 出力フォーマット & ",tb1.J101105 as tb1_J101105"
        出力フォーマット = 出力フォーマット & ",tb1.J101106 as tb1_J101106"
        出力フォーマット = 出力フォーマット & ",tb1.J101107 as tb1_J101107"
        出力フォーマット = 出力フォーマット & ",tb1.J101108 as tb1_J101108"
        出力フォーマット = 出力フォーマット & ",tb1.J101109 as tb1_J101109"
        出力フォーマット = 出力フォーマット & ",tb1.J101201 as tb1_J101201"
        出力フォーマット = 出力フォーマット & ",tb1.J101202 as tb1_J101202"
        出力フォーマット = 出力フォーマット & ",tb1.J101203 as tb1_J101203"
        出力フォーマット = 出力フォーマット & ",tb1.J101204 as tb1_J101204"
        出力フォーマット = 出力フォーマット & ",tb1.J101205 as tb1_J101205"
        出力フォーマット = 出力フォーマット & ",tb1.J101206 as tb1_J101206"
        出力フォーマット = 出力フォーマット & ",tb1.J101207 as tb1_J101207"
        出力フォーマット = 出力フォーマット & ",tb1.J101208 as tb1_J101208"
        出力フォーマット = 出力フォーマット & ",tb1.J101209 as tb1_J101209"
        出力フォーマット = 出力フォーマット & ",tb1.J101301 as tb1_J101301"
        出力フォーマット = 出力フォーマット & ",tb1.J101302 as tb1_J101302"
        出力フォーマット = 出力フォーマット & ",tb1.J101303 as tb1_J101303"
        出力フォーマット = 出力フォーマット & ",tb1.J101304 as tb1_J101304"
        出力フォーマット = 出力フォーマット & ",tb1.J101305 as tb1_J101305"
        出力フォーマット = 出力フォーマット & ",tb1.J101306 as tb1_J101306"
        出力フォーマット = 出力フォーマット & ",tb1.J101307 as tb1_J101307"
        出力フォーマット = 出力フォーマット & ",tb1.J101308 as tb1_J101308"
        出力フォーマット = 出力フォーマット & ",tb1.J101309 as tb1_J101309"
        出力フォーマット = 出力フォーマット & ",tb1.J101401 as tb1_J101401"
        出力フォーマット = 出力フォーマット & ",tb1.J101402 as tb1_J101402"
        出力フォーマット = 出力フォーマット & ",tb1.J101403 as tb1_J101403"
        出力フォーマット = 出力フォーマット & ",tb1.J101404 as tb1_J101404"
        出力フォーマット = 出力フォーマット & ",tb1.J101405 as tb1_J101405"
        出力フォーマット = 出力フォーマット & ",tb1.J101406 as tb1_J101406"
        出力フォーマット = 出力フォーマット & ",tb1.J101407 as tb1_J101407"
        出力フォーマット = 出力フォーマット & ",tb1.J101408 as tb1_J101408"
        出力フォーマット = 出力フォーマット & ",tb1.J101409 as tb1_J101409"
        出力フォーマット = 出力フォーマット & ",tb1.J101501 as tb1_J101501"
        出力フォーマット = 出力フォーマット & ",tb1.J101502 as tb1_J101502"
        出力フォーマット = 出力フォーマット & ",tb1.J101503 as tb1_J101503"
        出力フォーマット = 出力フォーマット & ",tb1.J101504 as tb1_J101504"
        出力フォーマット = 出力フォーマット & ",tb1.J101505 as tb1_J101505"
        出力フォーマット = 出力フォーマット & ",tb1.J101506 as tb1_J101506"
        出力フォーマット = 出力フォーマット & ",tb1.J101507 as tb1_J101507"
        出力フォーマット = 出力フォーマット & ",tb1.J101508 as tb1_J101508"
        出力フォーマット = 出力フォーマット & ",tb1.J101509 as tb1_J101509"
        出力フォーマット = 出力フォーマット & ",tb1.J101601 as tb1_J101601"
        出力フォーマット = 出力フォーマット & ",tb1.J101602 as tb1_J101602"
        出力フォーマット = 出力フォーマット & ",tb1.J101603 as tb1_J101603"
        出力フォーマット = 出力フォーマット & ",tb1.J101604 as tb1_J101604"
        出力フォーマット = 出力フォーマット & ",tb1.J101605 as tb1_J101605"
        出力フォーマット = 出力フォーマット & ",tb1.J101606 as tb1_J101606"
        出力フォーマット = 出力フォーマット & ",tb1.J101607 as tb1_J101607"
        出力フォーマット = 出力フォーマット & ",tb1.J101608 as tb1_J101608"
        出力フォーマット = 出力フォーマット & ",tb1.J101609 as tb1_J101609"
        出力フォーマット = 出力フォーマット & ",tb1.J101701 as tb1_J101701"
        出力フォーマット = 出力フォーマット & ",tb1.J101702 as tb1_J101702"
        出力フォーマット = 出力フォーマット & ",tb1.J101703 as tb1_J101703"
        出力フォーマット = 出力フォーマット & ",tb1.J101704 as tb1_J101704"
        出力フォーマット = 出力フォーマット & ",tb1.J101705 as tb1_J101705"
        出力フォーマット = 出力フォーマット & ",tb1.J101706 as tb1_J101706"
        出力フォーマット = 出力フォーマット & ",tb1.J101707 as tb1_J101707"
        出力フォーマット = 出力フォーマット & ",tb1.J101708 as tb1_J101708"
        出力フォーマット = 出力フォーマット & ",tb1.J101709 as tb1_J101709"
        出力フォーマット = 出力フォーマット & ",tb1.J101801 as tb1_J101801"
        出力フォーマット = 出力フォーマット & ",tb1.J101802 as tb1_J101802"
        出力フォーマット = 出力フォーマット & ",tb1.J101803 as tb1_J101803"
        出力フォーマット = 出力フォーマット & ",tb1.J101804 as tb1_J101804"
        出力フォーマット = 出力フォーマット & ",tb1.J101805 as tb1_J101805"
        出力フォーマット = 出力フォーマット & ",tb1.J101806 as tb1_J101806"
        出力フォーマット = 出力フォーマット & ",tb1.J101807 as tb1_J101807"
        出力フォーマット = 出力フォーマット & ",tb1.J101808 as tb1_J101808"
        出力フォーマット = 出力フォーマット & ",tb1.J101809 as tb1_J101809"
        出力フォーマット = 出力フォーマット & ",tb1.J101001 as tb1_J101001"
        出力フォーマット = 出力フォーマット & ",tb1.J101002 as tb1_J101002"
        出力フォーマット = 出力フォーマット & ",tb1.J101003 as tb1_J101003"
        出力フォーマット = 出力フォーマット & ",tb1.J101004 as tb1_J101004"
        出力フォーマット = 出力フォーマット & ",tb1.J101005 as tb1_J101005"
        出力フォーマット = 出力フォーマット & ",tb1.J101006 as tb1_J101006"
        出力フォーマット = 出力フォーマット & ",tb1.J101007 as tb1_J101007"
        出力フォーマット = 出力フォーマット & ",tb1.J101008 as tb1_J101008"
        出力フォーマット = 出力フォーマット & ",tb1.J101009 as tb1_J101009"
        出力フォーマット = 出力フォーマット & ",tb1.J101901 as tb1_J101901"
        出力フォーマット = 出力フォーマット & ",tb1.J101902 as tb1_J101902"
        出力フォーマット = 出力フォーマット & ",tb1.J101903 as tb1_J101903"
        出力フォーマット = 出力フォーマット & ",tb1.J101904 as tb1_J101904"
        出力フォーマット = 出力フォーマット & ",tb1.J101905 as tb1_J101905"
        出力フォーマット = 出力フォーマット & ",tb1.J101906 as tb1_J101906"
        出力フォーマット = 出力フォーマット & ",tb1.J101907 as tb1_J101907"
        出力フォーマット = 出力フォーマット & ",tb1.J101908 as tb1_J101908"
        出力フォーマット = 出力フォーマット & ",tb1.J101909 as tb1_J101909"
        出力フォーマット = 出力フォーマット & ",tb2.J201101 as tb2_J201101"
        出力フォーマット = 出力フォーマット & ",tb2.J201102 as tb2_J201102"
        出力フォーマット = 出力フォーマット & ",tb2.J201103 as tb2_J201103"
        出力フォーマット = 出力フォーマット & ",tb2.J201104 as tb2_J201104"
        出力フォーマット = 出力フォーマット & ",tb2.J201105 as tb2_J201105"
        出力フォーマット = 出力フォーマット & ",tb2.J201106 as tb2_J201106"
        出力フォーマット = 出力フォーマット & ",tb2.J201107 as tb2_J201107"
        出力フォーマット = 出力フォーマット & ",tb2.J201108 as tb2_J201108"
        出力フォーマット = 出力フォーマット & ",tb2.J201109 as tb2_J201109"
        出力フォーマット = 出力フォーマット & ",tb2.J201201 as tb2_J201201"
        出力フォーマット = 出力フォーマット & ",tb2.J201202 as tb2_J201202"
        出力フォーマット = 出力フォーマット & ",tb2.J201203 as tb2_J201203"
        出力フォーマット = 出力フォーマット & ",tb2.J201204 as tb2_J201204"
        出力フォーマット = 出力フォーマット & ",tb2.J201205 as tb2_J201205"
        出力フォーマット = 出力フォーマット & ",tb2.J201206 as tb2_J201206"
        出力フォーマット = 出力フォーマット & ",tb2.J201207 as tb2_J201207"
        出力フォーマット = 出力フォーマット & ",tb2.J201208 as tb2_J201208"
        出力フォーマット = 出力フォーマット & ",tb2.J201209 as tb2_J201209"
        出力フォーマット = 出力フォーマット & ",tb2.J201301 as tb2_J201301"
        出力フォーマット = 出力フォーマット & ",tb2.J201302 as tb2_J201302"
        出力フォーマット = 出力フォーマット & ",tb2.J201303 as tb2_J201303"
        出力フォーマット = 出力フォーマット & ",tb2.J201304 as tb2_J201304"
        出力フォーマット = 出力フォーマット & ",tb2.J201305 as tb2_J201305"
        出力フォーマット = 出力フォーマット & ",tb2.J201306 as tb2_J201306"
        出力フォーマット = 出力フォーマット & ",tb2.J201307 as tb2_J201307"
        出力フォーマット = 出力フォーマット & ",tb2.J201308 as tb2_J201308"
        出力フォーマット = 出力フォーマット & ",tb2.J201309 as tb2_J201309"
        出力フォーマット = 出力フォーマット & ",tb2.J201401 as tb2_J201401"
        出力フォーマット = 出力フォーマット & ",tb2.J201402 as tb2_J201402"
        出力フォーマット = 出力フォーマット & ",tb2.J201403 as tb2_J201403"
        出力フォーマット = 出力フォーマット & ",tb2.J201404 as tb2_J201404"
        出力フォーマット = 出力フォーマット & ",tb2.J201405 as tb2_J201405"
        出力フォーマット = 出力フォーマット & ",tb2.J201406 as tb2_J201406"
        出力フォーマット = 出力フォーマット & ",tb2.J201407 as tb2_J201407"
        出力フォーマット = 出力フォーマット & ",tb2.J201408 as tb2_J201408"
        出力フォーマット = 出力フォーマット & ",tb2.J201409 as tb2_J201409"
        出力フォーマット = 出力フォーマット & ",tb2.J201501 as tb2_J201501"
        出力フォーマット = 出力フォーマット & ",tb2.J201502 as tb2_J201502"
        出力フォーマット = 出力フォーマット & ",tb2.J201503 as tb2_J201503"
        出力フォーマット = 出力フォーマット & ",tb2.J201504 as tb2_J201504"
        出力フォーマット = 出力フォーマット & ",tb2.J201505 as tb2_J201505"
        出力フォーマット = 出力フォーマット & ",tb2.J201506 as tb2_J201506"
        出力フォーマット = 出力フォーマット & ",tb2.J201507 as tb2_J201507"
        出力フォーマット = 出力フォーマット & ",tb2.J201508 as tb2_J201508"
        出力フォーマット = 出力フォーマット & ",tb2.J201509 as tb2_J201509"
        出力フォーマット = 出力フォーマット & ",tb2.J201601 as tb2_J201601"
        出力フォーマット = 出力フォーマット & ",tb2.J201602 as tb2_J201602"
        出力フォーマット = 出力フォーマット & ",tb2.J201603 as tb2_J201603"
        出力フォーマット = 出力フォーマット & ",tb2.J201604 as tb2_J201604"
        出力フォーマット = 出力フォーマット & ",tb2.J201605 as tb2_J201605"
        出力フォーマット = 出力フォーマット & ",tb2.J201606 as tb2_J201606"
        出力フォーマット = 出力フォーマット & ",tb2.J201607 as tb2_J201607"
        出力フォーマット = 出力フォーマット & ",tb2.J201608 as tb2_J201608"
        出力フォーマット = 出力フォーマット & ",tb2.J201609 as tb2_J201609"
        出力フォーマット = 出力フォーマット & ",tb2.J201701 as tb2_J201701"
        出力フォーマット = 出力フォーマット & ",tb2.J201702 as tb2_J201702"
        出力フォーマット = 出力フォーマット & ",tb2.J201703 as tb2_J201703"
        出力フォーマット = 出力フォーマット & ",tb2.J201704 as tb2_J201704"
        出力フォーマット = 出力フォーマット & ",tb2.J201705 as tb2_J201705"
        出力フォーマット = 出力フォーマット & ",tb2.J201706 as tb2_J201706"
        出力フォーマット = 出力フォーマット & ",tb2.J201707 as tb2_J201707"
        出力フォーマット = 出力フォーマット & ",tb2.J201708 as tb2_J201708"
        出力フォーマット = 出力フォーマット & ",tb2.J201709 as tb2_J201709"
        出力フォーマット = 出力フォーマット & ",tb2.J201801 as tb2_J201801"
        出力フォーマット = 出力フォーマット & ",tb2.J201802 as tb2_J201802"
        出力フォーマット = 出力フォーマット & ",tb2.J201803 as tb2_J201803"
        出力フォーマット = 出力フォーマット & ",tb2.J201804 as tb2_J201804"
        出力フォーマット = 出力フォーマット & ",tb2.J201805 as tb2_J201805"
        出力フォーマット = 出力フォーマット & ",tb2.J201806 as tb2_J201806"
        出力フォーマット = 出力フォーマット & ",tb2.J201807 as tb2_J201807"
        出力フォーマット = 出力フォーマット & ",tb2.J201808 as tb2_J201808"
        出力フォーマット = 出力フォーマット & ",tb2.J201809 as tb2_J201809"
        出力フォーマット = 出力フォーマット & ",tb2.J201001 as tb2_J201001"
        出力フォーマット = 出力フォーマット & ",tb2.J201002 as tb2_J201002"
        出力フォーマット = 出力フォーマット & ",tb2.J201003 as tb2_J201003"
        出力フォーマット = 出力フォーマット & ",tb2.J201004 as tb2_J201004"
        出力フォーマット = 出力フォーマット & ",tb2.J201005 as tb2_J201005"
        出力フォーマット = 出力フォーマット & ",tb2.J201006 as tb2_J201006"
        出力フォーマット = 出力フォーマット & ",tb2.J201007 as tb2_J201007"
        出力フォーマット = 出力フォーマット & ",tb2.J201008 as tb2_J201008"
        出力フォーマット = 出力フォーマット & ",tb2.J201009 as tb2_J201009"
        出力フォーマット = 出力フォーマット & ",tb2.J201901 as tb2_J201901"
        出力フォーマット = 出力フォーマット & ",tb2.J201902 as tb2_J201902"
        出力フォーマット = 出力フォーマット & ",tb2.J201903 as tb2_J201903"
        出力フォーマット = 出力フォーマット & ",tb2.J201904 as tb2_J201904"
        出力フォーマット = 出力フォーマット & ",tb2.J201905 as tb2_J201905"
        出力フォーマット = 出力フォーマット & ",tb2.J201906 as tb2_J201906"
        出力フォーマット = 出力フォーマット & ",tb2.J201907 as tb2_J201907"
        出力フォーマット = 出力フォーマット & ",tb2.J201908 as tb2_J201908"
        出力フォーマット = 出力フォーマット & ",tb2.J201909 as tb2_J201909"
        出力フォーマット = 出力フォーマット & ",tb3.J301101 as tb3_J301101"
        出力フォーマット = 出力フォーマット & ",tb3.J301102 as tb3_J301102"
        出力フォーマット = 出力フォーマット & ",tb3.J301103 as tb3_J301103"
        出力フォーマット = 出力フォーマット & ",tb3.J301104 as tb3_J301104"
        出力フォーマット = 出力フォーマット & ",tb3.J301105 as tb3_J301105"
        出力フォーマット = 出力フォーマット & ",tb3.J301106 as tb3_J301106"
        出力フォーマット = 出力フォーマット & ",tb3.J301107 as tb3_J301107"
        出力フォーマット = 出力フォーマット & ",tb3.J301108 as tb3_J301108"
        出力フォーマット = 出力フォーマット & ",tb3.J301109 as tb3_J301109"
        出力フォーマット = 出力フォーマット & ",tb3.J301201 as tb3_J301201"
        出力フォーマット = 出力フォーマット & ",tb3.J301202 as tb3_J301202"
        出力フォーマット = 出力フォーマット & ",tb3.J301203 as tb3_J301203"
        出力フォーマット = 出力フォーマット & ",tb3.J301204 as tb3_J301204"
        出力フォーマット = 出力フォーマット & ",tb3.J301205 as tb3_J301205"
        出力フォーマット = 出力フォーマット & ",tb3.J301206 as tb3_J301206"
        出力フォーマット = 出力フォーマット & ",tb3.J301207 as tb3_J301207"
        出力フォーマット = 出力フォーマット & ",tb3.J301208 as tb3_J301208"
        出力フォーマット = 出力フォーマット & ",tb3.J301209 as tb3_J301209"
        出力フォーマット = 出力フォーマット & ",tb3.J301301 as tb3_J301301"
        出力フォーマット = 出力フォーマット & ",tb3.J301302 as tb3_J301302"
        出力フォーマット = 出力フォーマット & ",tb3.J301303 as tb3_J301303"
        出力フォーマット = 出力フォーマット & ",tb3.J301304 as tb3_J301304"
        出力フォーマット = 出力フォーマット & ",tb3.J301305 as tb3_J301305"
        出力フォーマット = 出力フォーマット & ",tb3.J301306 as tb3_J301306"
        出力フォーマット = 出力フォーマット & ",tb3.J301307 as tb3_J301307"
        出力フォーマット = 出力フォーマット & ",tb3.J301308 as tb3_J301308"
        出力フォーマット = 出力フォーマット & ",tb3.J301309 as tb3_J301309"
        出力フォーマット = 出力フォーマット & ",tb3.J301401 as tb3_J301401"
        出力フォーマット = 出力フォーマット & ",tb3.J301402 as tb3_J301402"
        出力フォーマット = 出力フォーマット & ",tb3.J301403 as tb3_J301403"
        出力フォーマット = 出力フォーマット & ",tb3.J301404 as tb3_J301404"
        出力フォーマット = 出力フォーマット & ",tb3.J301405 as tb3_J301405"
        出力フォーマット = 出力フォーマット & ",tb3.J301406 as tb3_J301406"
        出力フォーマット = 出力フォーマット & ",tb3.J301407 as tb3_J301407"
        出力フォーマット = 出力フォーマット & ",tb3.J301408 as tb3_J301408"
        出力フォーマット = 出力フォーマット & ",tb3.J301409 as tb3_J301409"
        出力フォーマット = 出力フォーマット & ",tb3.J301501 as tb3_J301501"
        出力フォーマット = 出力フォーマット & ",tb3.J301502 as tb3_J301502"
        出力フォーマット = 出力フォーマット & ",tb3.J301503 as tb3_J301503"
        出力フォーマット = 出力フォーマット & ",tb3.J301504 as tb3_J301504"
        出力フォーマット = 出力フォーマット & ",tb3.J301505 as tb3_J301505"
        出力フォーマット = 出力フォーマット & ",tb3.J301506 as tb3_J301506"
        出力フォーマット = 出力フォーマット & ",tb3.J301507 as tb3_J301507"
        出力フォーマット = 出力フォーマット & ",tb3.J301508 as tb3_J301508"
        出力フォーマット = 出力フォーマット & ",tb3.J301509 as tb3_J301509"
        出力フォーマット = 出力フォーマット & ",tb3.J301701 as tb3_J301701"
        出力フォーマット = 出力フォーマット & ",tb3.J301702 as tb3_J301702"
        出力フォーマット = 出力フォーマット & ",tb3.J301703 as tb3_J301703"
        出力フォーマット = 出力フォーマット & ",tb3.J301704 as tb3_J301704"
        出力フォーマット = 出力フォーマット & ",tb3.J301705 as tb3_J301705"
        出力フォーマット = 出力フォーマット & ",tb3.J301706 as tb3_J301706"
        出力フォーマット = 出力フォーマット & ",tb3.J301707 as tb3_J301707"
        出力フォーマット = 出力フォーマット & ",tb3.J301708 as tb3_J301708"
        出力フォーマット = 出力フォーマット & ",tb3.J301709 as tb3_J301709"
        出力フォーマット = 出力フォーマット & ",tb3.J301801 as tb3_J301801"
        出力フォーマット = 出力フォーマット & ",tb3.J301802 as tb3_J301802"
        出力フォーマット = 出力フォーマット & ",tb3.J301803 as tb3_J301803"
        出力フォーマット = 出力フォーマット & ",tb3.J301804 as tb3_J301804"
        出力フォーマット = 出力フォーマット & ",tb3.J301805 as tb3_J301805"
        出力フォーマット = 出力フォーマット & ",tb3.J301806 as tb3_J301806"
        出力フォーマット = 出力フォーマット & ",tb3.J301807 as tb3_J301807"
        出力フォーマット = 出力フォーマット & ",tb3.J301808 as tb3_J301808"
        出力フォーマット = 出力フォーマット & ",tb3.J301809 as tb3_J301809"
        出力フォーマット = 出力フォーマット & ",tb3.J301001 as tb3_J301001"
        出力フォーマット = 出力フォーマット & ",tb3.J301002 as tb3_J301002"
        出力フォーマット = 出力フォーマット & ",tb3.J301003 as tb3_J301003"
        出力フォーマット = 出力フォーマット & ",tb3.J301004 as tb3_J301004"
        出力フォーマット = 出力フォーマット & ",tb3.J301005 as tb3_J301005"
        出力フォーマット = 出力フォーマット & ",tb3.J301006 as tb3_J301006"
        出力フォーマット = 出力フォーマット & ",tb3.J301007 as tb3_J301007"
        出力フォーマット = 出力フォーマット & ",tb3.J301008 as tb3_J301008"
        出力フォーマット = 出力フォーマット & ",tb3.J301009 as tb3_J301009"
        出力フォーマット = 出力フォーマット & ",tb3.J301901 as tb3_J301901"
        出力フォーマット = 出力フォーマット & ",tb3.J301902 as tb3_J301902"
        出力フォーマット = 出力フォーマット & ",tb3.J301903 as tb3_J301903"
        出力フォーマット = 出力フォーマット & ",tb3.J301904 as tb3_J301904"
        出力フォーマット = 出力フォーマット & ",tb3.J301905 as tb3_J301905"
        出力フォーマット = 出力フォーマット & ",tb3.J301906 as tb3_J301906"
        出力フォーマット = 出力フォーマット & ",tb3.J301907 as tb3_J301907"
        出力フォーマット = 出力フォーマット & ",tb3.J301908 as tb3_J301908"
        出力フォーマット = 出力フォーマット & ",tb3.J301909 as tb3_J301909"
        出力フォーマット = 出力フォーマット & ",tb4.J401101 as tb4_J401101"
        出力フォーマット = 出力フォーマット & ",tb4.J401102 as tb4_J401102"
        出力フォーマット = 出力フォーマット & ",tb4.J401103 as tb4_J401103"
        出力フォーマット = 出力フォーマット & ",tb4.J401104 as tb4_J401104"
        出力フォーマット = 出力フォーマット & ",tb4.J401105 as tb4_J401105"
        出力フォーマット = 出力フォーマット & ",tb4.J401106 as tb4_J401106"
        出力フォーマット = 出力フォーマット & ",tb4.J401107 as tb4_J401107"
        出力フォーマット = 出力フォーマット & ",tb4.J401108 as tb4_J401108"
        出力フォーマット = 出力フォーマット & ",tb4.J401109 as tb4_J401109"
        出力フォーマット = 出力フォーマット & ",tb4.J401201 as tb4_J401201"
        出力フォーマット = 出力フォーマット & ",tb4.J401202 as tb4_J401202"
        出力フォーマット = 出力フォーマット & ",tb4.J401203 as tb4_J401203"
        出力フォーマット = 出力フォーマット & ",tb4.J401204 as tb4_J401204"
        出力フォーマット = 出力フォーマット & ",tb4.J401205 as tb4_J401205"
        出力フォーマット = 出力フォーマット & ",tb4.J401206 as tb4_J401206"
        出力フォーマット = 出力フォーマット & ",tb4.J401207 as tb4_J401207"
        出力フォーマット = 出力フォーマット & ",tb4.J401208 as tb4_J401208"
        出力フォーマット = 出力フォーマット & ",tb4.J401209 as tb4_J401209"
        出力フォーマット = 出力フォーマット & ",tb4.J401301 as tb4_J401301"
        出力フォーマット = 出力フォーマット & ",tb4.J401302 as tb4_J401302"
        出力フォーマット = 出力フォーマット & ",tb4.J401303 as tb4_J401303"
        出力フォーマット = 出力フォーマット & ",tb4.J401304 as tb4_J401304"
        出力フォーマット = 出力フォーマット & ",tb4.J401305 as tb4_J401305"
        出力フォーマット = 出力フォーマット & ",tb4.J401306 as tb4_J401306"
        出力フォーマット = 出力フォーマット & ",tb4.J401307 as tb4_J401307"
        出力フォーマット = 出力フォーマット & ",tb4.J401308 as tb4_J401308"
        出力フォーマット = 出力フォーマット & ",tb4.J401309 as tb4_J401309"
        出力フォーマット = 出力フォーマット & ",tb4.J401401 as tb4_J401401"
        出力フォーマット = 出力フォーマット & ",tb4.J401402 as tb4_J401402"
        出力フォーマット = 出力フォーマット & ",tb4.J401403 as tb4_J401403"
        出力フォーマット = 出力フォーマット & ",tb4.J401404 as tb4_J401404"
        出力フォーマット = 出力フォーマット & ",tb4.J401405 as tb4_J401405"
        出力フォーマット = 出力フォーマット & ",tb4.J401406 as tb4_J401406"
        出力フォーマット = 出力フォーマット & ",tb4.J401407 as tb4_J401407"
        出力フォーマット = 出力フォーマット & ",tb4.J401408 as tb4_J401408"
        出力フォーマット = 出力フォーマット & ",tb4.J401409 as tb4_J401409"
        出力フォーマット = 出力フォーマット & ",tb4.J401501 as tb4_J401501"
        出力フォーマット = 出力フォーマット & ",tb4.J401502 as tb4_J401502"
        出力フォーマット = 出力フォーマット & ",tb4.J401503 as tb4_J401503"
        出力フォーマット = 出力フォーマット & ",tb4.J401504 as tb4_J401504"
        出力フォーマット = 出力フォーマット & ",tb4.J401505 as tb4_J401505"
        出力フォーマット = 出力フォーマット & ",tb4.J401506 as tb4_J401506"
        出力フォーマット = 出力フォーマット & ",tb4.J401507 as tb4_J401507"
        出力フォーマット = 出力フォーマット & ",tb4.J401508 as tb4_J401508"
        出力フォーマット = 出力フォーマット & ",tb4.J401509 as tb4_J401509"
        出力フォーマット = 出力フォーマット & ",tb4.J401701 as tb4_J401701"
        出力フォーマット = 出力フォーマット & ",tb4.J401702 as tb4_J401702"
        出力フォーマット = 出力フォーマット & ",tb4.J401703 as tb4_J401703"
        出力フォーマット = 出力フォーマット & ",tb4.J401704 as tb4_J401704"
        出力フォーマット = 出力フォーマット & ",tb4.J401705 as tb4_J401705"
        出力フォーマット = 出力フォーマット & ",tb4.J401706 as tb4_J401706"
        出力フォーマット = 出力フォーマット & ",tb4.J401707 as tb4_J401707"
        出力フォーマット = 出力フォーマット & ",tb4.J401708 as tb4_J401708"
        出力フォーマット = 出力フォーマット & ",tb4.J401709 as tb4_J401709"
        出力フォーマット = 出力フォーマット & ",tb4.J401801 as tb4_J401801"
        出力フォーマット = 出力フォーマット & ",tb4.J401802 as tb4_J401802"
        出力フォーマット = 出力フォーマット & ",tb4.J401803 as tb4_J401803"
        出力フォーマット = 出力フォーマット & ",tb4.J401804 as tb4_J401804"
        出力フォーマット = 出力フォーマット & ",tb4.J401805 as tb4_J401805"
        出力フォーマット = 出力フォーマット & ",tb4.J401806 as tb4_J401806"
        出力フォーマット = 出力フォーマット & ",tb4.J401807 as tb4_J401807"
        出力フォーマット = 出力フォーマット & ",tb4.J401808 as tb4_J401808"
        出力フォーマット = 出力フォーマット & ",tb4.J401809 as tb4_J401809"
        出力フォーマット = 出力フォーマット & ",tb4.J401001 as tb4_J401001"
        出力フォーマット = 出力フォーマット & ",tb4.J401002 as tb4_J401002"
        出力フォーマット = 出力フォーマット & ",tb4.J401003 as tb4_J401003"
        出力フォーマット = 出力フォーマット & ",tb4.J401004 as tb4_J401004"
        出力フォーマット = 出力フォーマット & ",tb4.J401005 as tb4_J401005"
        出力フォーマット = 出力フォーマット & ",tb4.J401006 as tb4_J401006"
        出力フォーマット = 出力フォーマット & ",tb4.J401007 as tb4_J401007"
        出力フォーマット = 出力フォーマット & ",tb4.J401008 as tb4_J401008"
        出力フォーマット = 出力フォーマット & ",tb4.J401009 as tb4_J401009"
        出力フォーマット = 出力フォーマット & ",tb4.J401901 as tb4_J401901"
        出力フォーマット = 出力フォーマット & ",tb4.J401902 as tb4_J401902"
        出力フォーマット = 出力フォーマット & ",tb4.J401903 as tb4_J401903"
        出力フォーマット = 出力フォーマット & ",tb4.J401904 as tb4_J401904"
        出力フォーマット = 出力フォーマット & ",tb4.J401905 as tb4_J401905"
        出力フォーマット = 出力フォーマット & ",tb4.J401906 as tb4_J401906"
        出力フォーマット = 出力フォーマット & ",tb4.J401907 as tb4_J401907"
        出力フォーマット = 出力フォーマット & ",tb4.J401908 as tb4_J401908"
        出力フォーマット = 出力フォーマット & ",tb4.J401909 as tb4_J401909"
        出力フォーマット = 出力フォーマット & ",(select HNM from 保険者マスタ where " & _
                     " TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD) as HNAME"
        出力フォーマット = 出力フォーマット & ",(select J1501 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J1501"
        出力フォーマット = 出力フォーマット & ",(select J1502 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J1502"
        出力フォーマット = 出力フォーマット & ",(select J1503 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J1503"
        出力フォーマット = 出力フォーマット & ",(select J1504 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J1504"
        出力フォーマット = 出力フォーマット & ",(select J1505 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J1505"
        出力フォーマット = 出力フォーマット & ",(select J1506 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J1506"
        出力フォーマット = 出力フォーマット & ",(select J1508 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J1508"
        出力フォーマット = 出力フォーマット & ",(select J1509 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J1509"
        出力フォーマット = 出力フォーマット & ",(select J3501 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J3501"
        出力フォーマット = 出力フォーマット & ",(select J3502 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J3502"
        出力フォーマット = 出力フォーマット & ",(select J3503 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J3503"
        出力フォーマット = 出力フォーマット & ",(select J3504 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J3504"
        出力フォーマット = 出力フォーマット & ",(select J3505 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J3505"
        出力フォーマット = 出力フォーマット & ",(select J3508 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J3508"
        出力フォーマット = 出力フォーマット & ",(select J3509 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J3509"
        出力フォーマット = 出力フォーマット & ",(select J0151 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J0151"
        出力フォーマット = 出力フォーマット & ",(select J2501 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J2501"
        出力フォーマット = 出力フォーマット & ",(select J2502 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J2502"
        出力フォーマット = 出力フォーマット & ",(select J2503 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J2503"
        出力フォーマット = 出力フォーマット & ",(select J2504 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J2504"
        出力フォーマット = 出力フォーマット & ",(select J2505 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J2505"
        出力フォーマット = 出力フォーマット & ",(select J2506 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J2506"
        出力フォーマット = 出力フォーマット & ",(select J2508 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J2508"
        出力フォーマット = 出力フォーマット & ",(select J2509 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J2509"
        出力フォーマット = 出力フォーマット & ",(select J4501 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J4501"
        出力フォーマット = 出力フォーマット & ",(select J4502 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J4502"
        出力フォーマット = 出力フォーマット & ",(select J4503 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J4503"
        出力フォーマット = 出力フォーマット & ",(select J4504 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J4504"
        出力フォーマット = 出力フォーマット & ",(select J4505 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J4505"
        出力フォーマット = 出力フォーマット & ",(select J4508 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J4508"
        出力フォーマット = 出力フォーマット & ",(select J4509 from JISY08KF722 where " & _
                     " NENDO=tb1.NENDO " & _
                     " and  TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD " & _
                     " and  KBN='" & gskbn1 & "') as J4509"
        出力フォーマット = 出力フォーマット & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        出力フォーマット = 出力フォーマット & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        出力フォーマット = 出力フォーマット & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        出力フォーマット = 出力フォーマット & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        出力フォーマット = 出力フォーマット & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        出力フォーマット = 出力フォーマット & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        出力フォーマット = 出力フォーマット & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        出力フォーマット = 出力フォーマット & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        出力フォーマット = 出力フォーマット & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        出力フォーマット = 出力フォーマット & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        出力フォーマット = 出力フォーマット & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        出力フォーマット = 出力フォーマット & ", hm1.TNM as hm1_TNM"
        出力フォーマット = 出力フォーマット & ", hm1.HNM as hm1_HNM"
        出力フォーマット = 出力フォーマット & ", tm1.TNM as tm1_TNM"
        出力フォーマット = 出力フォーマット & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        出力フォーマット = 出力フォーマット & ", jm1.印刷F as jm1_印刷F"
        出力フォーマット = 出力フォーマット & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        出力フォーマット = 出力フォーマット & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        出力フォーマット = 出力フォーマット & ", gm1.GENGO as gm1_GENGO"
        出力フォーマット = 出力フォーマット & ", gm1.SDATE as gm1_SDATE"
        出力フォーマット = 出力フォーマット & ", gm2.GENGO as gm2_GENGO"
        出力フォーマット = 出力フォーマット & ", gm2.SDATE as gm2_SDATE"
        出力フォーマット = 出力フォーマット & ", gm3.GENGO as gm3_GENGO"
        出力フォーマット = 出力フォーマット & ", gm3.SDATE as gm3_SDATE"
        ' Sets the start month used for the stuki column and the gm3 era lookup. Insurer numbers
        ' 0, 1 to 299 and 999 step back three months from gﾈﾝｹﾞﾂ, and every other number steps
        ' back two. For a gﾈﾝｹﾞﾂ in June, the first group gets March and the rest get April.
        ' DateAdd keeps the day of the month where it can and otherwise moves to the last day of
        ' the target month, so day 31 of May becomes the last day of February for the three-month
        ' group. IIf evaluates both DateAdd calls before choosing and returns Object, which is
        ' converted back to Date here. The stuki column writes this value as a quoted literal in
        ' the Date's default string form for the current culture, while the gm3 join formats the
        ' same value as yyyyMMdd.
        Dim m_stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        出力フォーマット = 出力フォーマット & ",'" & m_stuki & "' as stuki"
        ' gskbn1 chooses the title texts below. Through the KBN filter of every JISY08KF722
        ' subquery above, it also chooses which rows feed the J1501 to J4509 columns. Adding a
        ' category needs only a new Case here, because the subqueries already take gskbn1.
        Select Case gskbn1
            ' Each case adds exactly the two columns 様式名 and 対象年度. Every branch, Case Else
            ' included, must keep adding both, so the result shape stays the same whatever the
            ' category.
            Case "7221" '70歳以上人数及医療費状況(国保組合従来分(平成27年度以前分再掲))
                出力フォーマット = 出力フォーマット & ",'様式第７－２（その２－１）附表' as 様式名"
                出力フォーマット = 出力フォーマット & ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            ' Matching is on the exact text of gskbn1. The same text also becomes the KBN literal
            ' in every JISY08KF722 subquery, so choosing "7222" prints the figures stored under
            ' KBN 7222 beside the (その２－２) title. The title and the data therefore always come from
            ' the same category.
            Case "7222" '70歳以上人数及医療費状況(国保組合従来分(平成28年度分再掲))
                出力フォーマット = 出力フォーマット & ",'様式第７－２（その２－２）附表' as 様式名"
                出力フォーマット = 出力フォーマット & ",'（国保組合従来分（平成28年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            ' Each title is written into the SQL between single quotes. None of the current titles
            ' contains a single quote, so a new or changed title holding one would have to double
            ' it, or the SQL text would break. The full-width digits and brackets are part of the
            ' literal and reach the form exactly as written.
            Case "7223" '70歳以上人数及医療費状況(国保組合従来分(平成29年度分再掲))
                出力フォーマット = 出力フォーマット & ",'様式第７－２（その２－３）附表' as 様式名"
                出力フォーマット = 出力フォーマット & ",'（国保組合従来分（平成29年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            ' 対象年度 is fixed text for each case and does not follow gﾈﾝﾄﾞ, unlike the Wareki
            ' columns. Printing category 7224 for any year still shows the era year written here.
            ' Only the Wareki labels and the data rows change with the year chosen.
            Case "7224" '70歳以上人数及医療費状況(国保組合従来分(平成30年度分再掲))
                出力フォーマット = 出力フォーマット & ",'様式第７－２（その２－４）附表' as 様式名"
                出力フォーマット = 出力フォーマット & ",'（国保組合従来分（平成30年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            ' The number after その２－ is written out by hand in each case rather than worked out
            ' from the code. For 7221 to 7229 it matches the last digit, so 7225 gives その２－５. The
            ' 722A case gives １０, so a new case has to spell out its own title in the same way.
            Case "7225" '70歳以上人数及医療費状況(国保組合従来分(令和１年度分再掲))
                出力フォーマット = 出力フォーマット & ",'様式第７－２（その２－５）附表' as 様式名"
                出力フォーマット = 出力フォーマット & ",'（国保組合従来分（令和１年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            ' If PrintExec throws for this category, the rethrown message begins with
            ' "J070221F印(7226) " and is followed by the original message. The category code is
            ' therefore the only thing in the message that tells the categories apart, because the
            ' form name is the same for all of them.
            Case "7226" '70歳以上人数及医療費状況(国保組合従来分(令和２年度分再掲))
                出力フォーマット = 出力フォーマット & ",'様式第７－２（その２－６）附表' as 様式名"
                出力フォーマット = 出力フォーマット & ",'（国保組合従来分（令和２年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            ' Select Case runs only the first branch whose text matches. If a code is repeated in
            ' a later Case, that later branch is never reached, and its titles would silently lose
            ' to the earlier ones.
            Case "7227" '70歳以上人数及医療費状況(国保組合従来分(令和３年度分再掲))
                出力フォーマット = 出力フォーマット & ",'様式第７－２（その２－７）附表' as 様式名"
                出力フォーマット = 出力フォーマット & ",'（国保組合従来分（令和３年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            ' Whichever branch runs, 様式名 and 対象年度 are added after stuki and before the from
            ' clause. This makes them the last two columns of the select list. A column added
            ' after this Select Case must still come before the from clause is appended.
            Case "7228" '70歳以上人数及医療費状況(国保組合従来分(令和４年度分再掲))
                出力フォーマット = 出力フォーマット & ",'様式第７－２（その２－８）附表' as 様式名"
                出力フォーマット = 出力フォーマット & ",'（国保組合従来分（令和４年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            ' The comparison is on the whole string with no trimming. A gskbn1 of "7229 " with a
            ' trailing space matches no case and falls to Case Else. The subqueries then filter
            ' KBN on "7229 " as well. When gskbn1 is Nothing, the concatenations treat it as an
            ' empty string, so the filter becomes KBN=''.
            Case "7229" '70歳以上人数及医療費状況(国保組合従来分(令和５年度分再掲))
                出力フォーマット = 出力フォーマット & ",'様式第７－２（その２－９）附表' as 様式名"
                出力フォーマット = 出力フォーマット & ",'（国保組合従来分（令和５年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            ' The tenth category uses the code 722A, not a two-digit number, so the codes are
            ' matched as text and never parsed.
            Case "722A" '70歳以上人数及医療費状況(国保組合従来分(令和６年度分再掲))
                出力フォーマット = 出力フォーマット & ",'様式第７－２（その２－１０）附表' as 様式名"
                出力フォーマット = 出力フォーマット & ",'（国保組合従来分（令和６年度分再掲）/70歳以上一般の９割給付分）' as 対象年度"
            ' An unknown category still prints. Both titles are empty strings, and the JISY08KF722
            ' columns come back null unless rows exist under that KBN.
            Case Else
                出力フォーマット = 出力フォーマット & ",'' as 様式名"
                出力フォーマット = 出力フォーマット & ",'' as 対象年度"
        End Select

        出力フォーマット = 出力フォーマット & " from JISYFINP1 as tb1"
        出力フォーマット = 出力フォーマット & " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        出力フォーマット = 出力フォーマット & " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        出力フォーマット = 出力フォーマット & " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        出力フォーマット = 出力フォーマット & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        出力フォーマット = 出力フォーマット & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        出力フォーマット = 出力フォーマット & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        出力フォーマット = 出力フォーマット & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        出力フォーマット = 出力フォーマット & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        出力フォーマット = 出力フォーマット & " left join GENGO as gm3 on gm3.SDATE <= '" & m_stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & m_stuki.ToString("yyyyMMdd") & "'"
        出力フォーマット = 出力フォーマット & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                      " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        出力フォーマット = 出力フォーマット & " order by tb1.hcd"
        出力フォーマット = 出力フォーマット & ";"

        ' The form name "J070221F印" is passed to PrintExec here and is written again as literal
        ' text in the rethrown message below. A rename has to change both places, or errors will
        ' carry the old name. The SQL text is handed over in one piece and ends with a semicolon.
        Try
            ' A False from PrintExec leaves the result at False without raising an exception.
            If PrintExec("J070221F印", 出力フォーマット) = True Then
                ' Assigning to the function name sets the return value but does not leave the
                ' function. Leaving happens at the Exit Function that follows.
                J070221F印_Print = True
            End If

            ' Leaves with the result already set; nothing after the Try block runs.
            Exit Function
        Catch ex As Exception
            ' Only the PrintExec call is inside this Try. Errors while building the SQL text, such
            ' as DateAdd going past the Date range, propagate unwrapped. Failures from PrintExec
            ' are rethrown with the form name and report category in front of the message, and the
            ' original is kept as InnerException. An exception never turns into a False result
            ' here.
            Throw New Exception("J070221F印(" + gskbn1 + ") " + ex.Message, ex)
        End Try

    End Function


End Class
