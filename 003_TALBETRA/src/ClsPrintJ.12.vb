' Builds one SQL SELECT for the print named J07015F印 and hands it to PrintExec, returning whether
' that call succeeded. The query joins JISYFINP1 to JISYFINP2, JISYFINP3 and JISYFINP4 on NENDO,
' TCD and HCD, so each result row carries all four tables' J columns for one HCD. Extra values
' come from JISY08F12A through correlated subqueries. Names, status fields and three GENGO rows
' are attached with left joins. The year, month and code filters come from gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are declared outside this method and must hold the wanted
' values before it runs.
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html


Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the whole statement as text first, then makes a single PrintExec call inside the Try.
    ''' The result is True only when PrintExec returns True and False when it returns False. Any
    ''' exception is rethrown with the print name prepended, so callers see either a Boolean or an
    ''' exception, never a partial result.
    ''' </summary>
    Public Function J07015F印_Print() As Boolean
        ' Starts False and is set True in one place only, after PrintExec succeeds. An exception
        ' skips the Return entirely, so False here means PrintExec ran and answered False.
        Dim rtnCode As Boolean = False  '戻り値
        ' The statement is grown by concatenation. Each fragment after "select " begins with a
        ' space or a comma, so the pieces join without gaps and no trailing comma is left before "
        ' from".
        Dim sql As String = ""          'SQL文
        '                                                                                  '****************'
        '         手付 レイアウト
        '                                                                                  '****************'
        sql = "select "
        ' The key columns come first. NENDO, TCD and HCD are also the keys that the three inner
        ' joins and every JISY08F12A subquery below match on.
        sql += " tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.NENDO as tb1_NENDO"
        ' The JISYFINP1 measure columns are listed in blocks of fifteen, suffixes 01 to 15. The
        ' blocks run 1 through 8, then 0, then 9, for 150 columns. Each column is aliased with a
        ' tb1_ prefix so that equal names from different tables stay distinct in the result.
        sql += ",tb1.J101101 as tb1_J101101"
        sql += ",tb1.J101102 as tb1_J101102"
        sql += ",tb1.J101103 as tb1_J101103"
        sql += ",tb1.J101104 as tb1_J101104"
        sql += ",tb1.J101105 as tb1_J101105"
        sql += ",tb1.J101106 as tb1_J101106"
        sql += ",tb1.J101107 as tb1_J101107"
        sql += ",tb1.J101108 as tb1_J101108"
        sql += ",tb1.J101109 as tb1_J101109"
        sql += ",tb1.J101110 as tb1_J101110"
        sql += ",tb1.J101111 as tb1_J101111"
        sql += ",tb1.J101112 as tb1_J101112"
        sql += ",tb1.J101113 as tb1_J101113"
        sql += ",tb1.J101114 as tb1_J101114"
        sql += ",tb1.J101115 as tb1_J101115"
        ' This is the second block of fifteen. The suffixes again run 01 to 15, and the alias
        ' keeps the tb1_ prefix and the column name unchanged.
        sql += ",tb1.J101201 as tb1_J101201"
        sql += ",tb1.J101202 as tb1_J101202"
        sql += ",tb1.J101203 as tb1_J101203"
        sql += ",tb1.J101204 as tb1_J101204"
        sql += ",tb1.J101205 as tb1_J101205"
        sql += ",tb1.J101206 as tb1_J101206"
        sql += ",tb1.J101207 as tb1_J101207"
        sql += ",tb1.J101208 as tb1_J101208"
        sql += ",tb1.J101209 as tb1_J101209"
        sql += ",tb1.J101210 as tb1_J101210"
        sql += ",tb1.J101211 as tb1_J101211"
        sql += ",tb1.J101212 as tb1_J101212"
        sql += ",tb1.J101213 as tb1_J101213"
        sql += ",tb1.J101214 as tb1_J101214"
        sql += ",tb1.J101215 as tb1_J101215"
        sql += ",tb1.J101301 as tb1_J101301"
        sql += ",tb1.J101302 as tb1_J101302"
        sql += ",tb1.J101303 as tb1_J101303"
        sql += ",tb1.J101304 as tb1_J101304"
        sql += ",tb1.J101305 as tb1_J101305"
        sql += ",tb1.J101306 as tb1_J101306"
        sql += ",tb1.J101307 as tb1_J101307"
        sql += ",tb1.J101308 as tb1_J101308"
        sql += ",tb1.J101309 as tb1_J101309"
        sql += ",tb1.J101310 as tb1_J101310"
        sql += ",tb1.J101311 as tb1_J101311"
        sql += ",tb1.J101312 as tb1_J101312"
        sql += ",tb1.J101313 as tb1_J101313"
        sql += ",tb1.J101314 as tb1_J101314"
        sql += ",tb1.J101315 as tb1_J101315"
        sql += ",tb1.J101401 as tb1_J101401"
        sql += ",tb1.J101402 as tb1_J101402"
        sql += ",tb1.J101403 as tb1_J101403"
        sql += ",tb1.J101404 as tb1_J101404"
        sql += ",tb1.J101405 as tb1_J101405"
        sql += ",tb1.J101406 as tb1_J101406"
        sql += ",tb1.J101407 as tb1_J101407"
        sql += ",tb1.J101408 as tb1_J101408"
        sql += ",tb1.J101409 as tb1_J101409"
        sql += ",tb1.J101410 as tb1_J101410"
        sql += ",tb1.J101411 as tb1_J101411"
        sql += ",tb1.J101412 as tb1_J101412"
        sql += ",tb1.J101413 as tb1_J101413"
        sql += ",tb1.J101414 as tb1_J101414"
        sql += ",tb1.J101415 as tb1_J101415"
        ' Blocks 5 through 8 follow the same fifteen-column pattern for tb1. Block 6 appears here
        ' for tb1 and tb2, but tb3 and tb4 leave it out.
        sql += ",tb1.J101501 as tb1_J101501"
        sql += ",tb1.J101502 as tb1_J101502"
        sql += ",tb1.J101503 as tb1_J101503"
        sql += ",tb1.J101504 as tb1_J101504"
        sql += ",tb1.J101505 as tb1_J101505"
        sql += ",tb1.J101506 as tb1_J101506"
        sql += ",tb1.J101507 as tb1_J101507"
        sql += ",tb1.J101508 as tb1_J101508"
        sql += ",tb1.J101509 as tb1_J101509"
        sql += ",tb1.J101510 as tb1_J101510"
        sql += ",tb1.J101511 as tb1_J101511"
        sql += ",tb1.J101512 as tb1_J101512"
        sql += ",tb1.J101513 as tb1_J101513"
        sql += ",tb1.J101514 as tb1_J101514"
        sql += ",tb1.J101515 as tb1_J101515"
        sql += ",tb1.J101601 as tb1_J101601"
        sql += ",tb1.J101602 as tb1_J101602"
        sql += ",tb1.J101603 as tb1_J101603"
        sql += ",tb1.J101604 as tb1_J101604"
        sql += ",tb1.J101605 as tb1_J101605"
        sql += ",tb1.J101606 as tb1_J101606"
        sql += ",tb1.J101607 as tb1_J101607"
        sql += ",tb1.J101608 as tb1_J101608"
        sql += ",tb1.J101609 as tb1_J101609"
        sql += ",tb1.J101610 as tb1_J101610"
        sql += ",tb1.J101611 as tb1_J101611"
        sql += ",tb1.J101612 as tb1_J101612"
        sql += ",tb1.J101613 as tb1_J101613"
        sql += ",tb1.J101614 as tb1_J101614"
        sql += ",tb1.J101615 as tb1_J101615"
        sql += ",tb1.J101701 as tb1_J101701"
        sql += ",tb1.J101702 as tb1_J101702"
        sql += ",tb1.J101703 as tb1_J101703"
        sql += ",tb1.J101704 as tb1_J101704"
        sql += ",tb1.J101705 as tb1_J101705"
        sql += ",tb1.J101706 as tb1_J101706"
        sql += ",tb1.J101707 as tb1_J101707"
        sql += ",tb1.J101708 as tb1_J101708"
        sql += ",tb1.J101709 as tb1_J101709"
        sql += ",tb1.J101710 as tb1_J101710"
        sql += ",tb1.J101711 as tb1_J101711"
        sql += ",tb1.J101712 as tb1_J101712"
        sql += ",tb1.J101713 as tb1_J101713"
        sql += ",tb1.J101714 as tb1_J101714"
        sql += ",tb1.J101715 as tb1_J101715"
        sql += ",tb1.J101801 as tb1_J101801"
        sql += ",tb1.J101802 as tb1_J101802"
        sql += ",tb1.J101803 as tb1_J101803"
        sql += ",tb1.J101804 as tb1_J101804"
        sql += ",tb1.J101805 as tb1_J101805"
        sql += ",tb1.J101806 as tb1_J101806"
        sql += ",tb1.J101807 as tb1_J101807"
        sql += ",tb1.J101808 as tb1_J101808"
        sql += ",tb1.J101809 as tb1_J101809"
        sql += ",tb1.J101810 as tb1_J101810"
        sql += ",tb1.J101811 as tb1_J101811"
        sql += ",tb1.J101812 as tb1_J101812"
        sql += ",tb1.J101813 as tb1_J101813"
        sql += ",tb1.J101814 as tb1_J101814"
        sql += ",tb1.J101815 as tb1_J101815"
        ' Block 0 is placed after block 8 rather than first. Anything that reads this result by
        ' column position sees that order, so moving these lines shifts every later column.
        sql += ",tb1.J101001 as tb1_J101001"
        sql += ",tb1.J101002 as tb1_J101002"
        sql += ",tb1.J101003 as tb1_J101003"
        sql += ",tb1.J101004 as tb1_J101004"
        sql += ",tb1.J101005 as tb1_J101005"
        sql += ",tb1.J101006 as tb1_J101006"
        sql += ",tb1.J101007 as tb1_J101007"
        sql += ",tb1.J101008 as tb1_J101008"
        sql += ",tb1.J101009 as tb1_J101009"
        sql += ",tb1.J101010 as tb1_J101010"
        sql += ",tb1.J101011 as tb1_J101011"
        sql += ",tb1.J101012 as tb1_J101012"
        sql += ",tb1.J101013 as tb1_J101013"
        sql += ",tb1.J101014 as tb1_J101014"
        sql += ",tb1.J101015 as tb1_J101015"
        ' Block 9 is the last for tb1. After it the list switches to tb2 columns with a tb2_ alias
        ' prefix.
        sql += ",tb1.J101901 as tb1_J101901"
        sql += ",tb1.J101902 as tb1_J101902"
        sql += ",tb1.J101903 as tb1_J101903"
        sql += ",tb1.J101904 as tb1_J101904"
        sql += ",tb1.J101905 as tb1_J101905"
        sql += ",tb1.J101906 as tb1_J101906"
        sql += ",tb1.J101907 as tb1_J101907"
        sql += ",tb1.J101908 as tb1_J101908"
        sql += ",tb1.J101909 as tb1_J101909"
        sql += ",tb1.J101910 as tb1_J101910"
        sql += ",tb1.J101911 as tb1_J101911"
        sql += ",tb1.J101912 as tb1_J101912"
        sql += ",tb1.J101913 as tb1_J101913"
        sql += ",tb1.J101914 as tb1_J101914"
        sql += ",tb1.J101915 as tb1_J101915"
        ' The JISYFINP2 columns follow the same shape as tb1: blocks 1 to 8, then 0, then 9,
        ' fifteen each, for 150 columns with the tb2_ prefix.
        sql += ",tb2.J201101 as tb2_J201101"
        sql += ",tb2.J201102 as tb2_J201102"
        sql += ",tb2.J201103 as tb2_J201103"
        sql += ",tb2.J201104 as tb2_J201104"
        sql += ",tb2.J201105 as tb2_J201105"
        sql += ",tb2.J201106 as tb2_J201106"
        sql += ",tb2.J201107 as tb2_J201107"
        sql += ",tb2.J201108 as tb2_J201108"
        sql += ",tb2.J201109 as tb2_J201109"
        sql += ",tb2.J201110 as tb2_J201110"
        sql += ",tb2.J201111 as tb2_J201111"
        sql += ",tb2.J201112 as tb2_J201112"
        sql += ",tb2.J201113 as tb2_J201113"
        sql += ",tb2.J201114 as tb2_J201114"
        sql += ",tb2.J201115 as tb2_J201115"
        sql += ",tb2.J201201 as tb2_J201201"
        sql += ",tb2.J201202 as tb2_J201202"
        sql += ",tb2.J201203 as tb2_J201203"
        sql += ",tb2.J201204 as tb2_J201204"
        sql += ",tb2.J201205 as tb2_J201205"
        sql += ",tb2.J201206 as tb2_J201206"
        sql += ",tb2.J201207 as tb2_J201207"
        sql += ",tb2.J201208 as tb2_J201208"
        sql += ",tb2.J201209 as tb2_J201209"
        sql += ",tb2.J201210 as tb2_J201210"
        sql += ",tb2.J201211 as tb2_J201211"
        sql += ",tb2.J201212 as tb2_J201212"
        sql += ",tb2.J201213 as tb2_J201213"
        sql += ",tb2.J201214 as tb2_J201214"
        sql += ",tb2.J201215 as tb2_J201215"
        sql += ",tb2.J201301 as tb2_J201301"
        sql += ",tb2.J201302 as tb2_J201302"
        sql += ",tb2.J201303 as tb2_J201303"
        sql += ",tb2.J201304 as tb2_J201304"
        sql += ",tb2.J201305 as tb2_J201305"
        sql += ",tb2.J201306 as tb2_J201306"
        sql += ",tb2.J201307 as tb2_J201307"
        sql += ",tb2.J201308 as tb2_J201308"
        sql += ",tb2.J201309 as tb2_J201309"
        sql += ",tb2.J201310 as tb2_J201310"
        sql += ",tb2.J201311 as tb2_J201311"
        sql += ",tb2.J201312 as tb2_J201312"
        sql += ",tb2.J201313 as tb2_J201313"
        sql += ",tb2.J201314 as tb2_J201314"
        sql += ",tb2.J201315 as tb2_J201315"
        sql += ",tb2.J201401 as tb2_J201401"
        sql += ",tb2.J201402 as tb2_J201402"
        sql += ",tb2.J201403 as tb2_J201403"
        sql += ",tb2.J201404 as tb2_J201404"
        sql += ",tb2.J201405 as tb2_J201405"
        sql += ",tb2.J201406 as tb2_J201406"
        sql += ",tb2.J201407 as tb2_J201407"
        sql += ",tb2.J201408 as tb2_J201408"
        sql += ",tb2.J201409 as tb2_J201409"
        sql += ",tb2.J201410 as tb2_J201410"
        sql += ",tb2.J201411 as tb2_J201411"
        sql += ",tb2.J201412 as tb2_J201412"
        sql += ",tb2.J201413 as tb2_J201413"
        sql += ",tb2.J201414 as tb2_J201414"
        sql += ",tb2.J201415 as tb2_J201415"
        sql += ",tb2.J201501 as tb2_J201501"
        sql += ",tb2.J201502 as tb2_J201502"
        sql += ",tb2.J201503 as tb2_J201503"
        sql += ",tb2.J201504 as tb2_J201504"
        sql += ",tb2.J201505 as tb2_J201505"
        sql += ",tb2.J201506 as tb2_J201506"
        sql += ",tb2.J201507 as tb2_J201507"
        sql += ",tb2.J201508 as tb2_J201508"
        sql += ",tb2.J201509 as tb2_J201509"
        sql += ",tb2.J201510 as tb2_J201510"
        sql += ",tb2.J201511 as tb2_J201511"
        sql += ",tb2.J201512 as tb2_J201512"
        sql += ",tb2.J201513 as tb2_J201513"
        sql += ",tb2.J201514 as tb2_J201514"
        sql += ",tb2.J201515 as tb2_J201515"
        ' Block 6 exists for tb2 just as for tb1. In the tb3 and tb4 lists below, the jump goes
        ' straight from block 5 to block 7.
        sql += ",tb2.J201601 as tb2_J201601"
        sql += ",tb2.J201602 as tb2_J201602"
        sql += ",tb2.J201603 as tb2_J201603"
        sql += ",tb2.J201604 as tb2_J201604"
        sql += ",tb2.J201605 as tb2_J201605"
        sql += ",tb2.J201606 as tb2_J201606"
        sql += ",tb2.J201607 as tb2_J201607"
        sql += ",tb2.J201608 as tb2_J201608"
        sql += ",tb2.J201609 as tb2_J201609"
        sql += ",tb2.J201610 as tb2_J201610"
        sql += ",tb2.J201611 as tb2_J201611"
        sql += ",tb2.J201612 as tb2_J201612"
        sql += ",tb2.J201613 as tb2_J201613"
        sql += ",tb2.J201614 as tb2_J201614"
        sql += ",tb2.J201615 as tb2_J201615"
        sql += ",tb2.J201701 as tb2_J201701"
        sql += ",tb2.J201702 as tb2_J201702"
        sql += ",tb2.J201703 as tb2_J201703"
        sql += ",tb2.J201704 as tb2_J201704"
        sql += ",tb2.J201705 as tb2_J201705"
        sql += ",tb2.J201706 as tb2_J201706"
        sql += ",tb2.J201707 as tb2_J201707"
        sql += ",tb2.J201708 as tb2_J201708"
        sql += ",tb2.J201709 as tb2_J201709"
        sql += ",tb2.J201710 as tb2_J201710"
        sql += ",tb2.J201711 as tb2_J201711"
        sql += ",tb2.J201712 as tb2_J201712"
        sql += ",tb2.J201713 as tb2_J201713"
        sql += ",tb2.J201714 as tb2_J201714"
        sql += ",tb2.J201715 as tb2_J201715"
        sql += ",tb2.J201801 as tb2_J201801"
        sql += ",tb2.J201802 as tb2_J201802"
        sql += ",tb2.J201803 as tb2_J201803"
        sql += ",tb2.J201804 as tb2_J201804"
        sql += ",tb2.J201805 as tb2_J201805"
        sql += ",tb2.J201806 as tb2_J201806"
        sql += ",tb2.J201807 as tb2_J201807"
        sql += ",tb2.J201808 as tb2_J201808"
        sql += ",tb2.J201809 as tb2_J201809"
        sql += ",tb2.J201810 as tb2_J201810"
        sql += ",tb2.J201811 as tb2_J201811"
        sql += ",tb2.J201812 as tb2_J201812"
        sql += ",tb2.J201813 as tb2_J201813"
        sql += ",tb2.J201814 as tb2_J201814"
        sql += ",tb2.J201815 as tb2_J201815"
        sql += ",tb2.J201001 as tb2_J201001"
        sql += ",tb2.J201002 as tb2_J201002"
        sql += ",tb2.J201003 as tb2_J201003"
        sql += ",tb2.J201004 as tb2_J201004"
        sql += ",tb2.J201005 as tb2_J201005"
        sql += ",tb2.J201006 as tb2_J201006"
        sql += ",tb2.J201007 as tb2_J201007"
        sql += ",tb2.J201008 as tb2_J201008"
        sql += ",tb2.J201009 as tb2_J201009"
        sql += ",tb2.J201010 as tb2_J201010"
        sql += ",tb2.J201011 as tb2_J201011"
        sql += ",tb2.J201012 as tb2_J201012"
        sql += ",tb2.J201013 as tb2_J201013"
        sql += ",tb2.J201014 as tb2_J201014"
        sql += ",tb2.J201015 as tb2_J201015"
        sql += ",tb2.J201901 as tb2_J201901"
        sql += ",tb2.J201902 as tb2_J201902"
        sql += ",tb2.J201903 as tb2_J201903"
        sql += ",tb2.J201904 as tb2_J201904"
        sql += ",tb2.J201905 as tb2_J201905"
        sql += ",tb2.J201906 as tb2_J201906"
        sql += ",tb2.J201907 as tb2_J201907"
        sql += ",tb2.J201908 as tb2_J201908"
        sql += ",tb2.J201909 as tb2_J201909"
        sql += ",tb2.J201910 as tb2_J201910"
        sql += ",tb2.J201911 as tb2_J201911"
        sql += ",tb2.J201912 as tb2_J201912"
        sql += ",tb2.J201913 as tb2_J201913"
        sql += ",tb2.J201914 as tb2_J201914"
        sql += ",tb2.J201915 as tb2_J201915"
        ' The JISYFINP3 list has nine blocks: 1 to 5, 7, 8, 0 and 9. That gives 135 columns with
        ' the tb3_ prefix, and there is no block 6.
        sql += ",tb3.J301101 as tb3_J301101"
        sql += ",tb3.J301102 as tb3_J301102"
        sql += ",tb3.J301103 as tb3_J301103"
        sql += ",tb3.J301104 as tb3_J301104"
        sql += ",tb3.J301105 as tb3_J301105"
        sql += ",tb3.J301106 as tb3_J301106"
        sql += ",tb3.J301107 as tb3_J301107"
        sql += ",tb3.J301108 as tb3_J301108"
        sql += ",tb3.J301109 as tb3_J301109"
        sql += ",tb3.J301110 as tb3_J301110"
        sql += ",tb3.J301111 as tb3_J301111"
        sql += ",tb3.J301112 as tb3_J301112"
        sql += ",tb3.J301113 as tb3_J301113"
        sql += ",tb3.J301114 as tb3_J301114"
        sql += ",tb3.J301115 as tb3_J301115"
        sql += ",tb3.J301201 as tb3_J301201"
        sql += ",tb3.J301202 as tb3_J301202"
        sql += ",tb3.J301203 as tb3_J301203"
        sql += ",tb3.J301204 as tb3_J301204"
        sql += ",tb3.J301205 as tb3_J301205"
        sql += ",tb3.J301206 as tb3_J301206"
        sql += ",tb3.J301207 as tb3_J301207"
        sql += ",tb3.J301208 as tb3_J301208"
        sql += ",tb3.J301209 as tb3_J301209"
        sql += ",tb3.J301210 as tb3_J301210"
        sql += ",tb3.J301211 as tb3_J301211"
        sql += ",tb3.J301212 as tb3_J301212"
        sql += ",tb3.J301213 as tb3_J301213"
        sql += ",tb3.J301214 as tb3_J301214"
        sql += ",tb3.J301215 as tb3_J301215"
        sql += ",tb3.J301301 as tb3_J301301"
        sql += ",tb3.J301302 as tb3_J301302"
        sql += ",tb3.J301303 as tb3_J301303"
        sql += ",tb3.J301304 as tb3_J301304"
        sql += ",tb3.J301305 as tb3_J301305"
        sql += ",tb3.J301306 as tb3_J301306"
        sql += ",tb3.J301307 as tb3_J301307"
        sql += ",tb3.J301308 as tb3_J301308"
        sql += ",tb3.J301309 as tb3_J301309"
        sql += ",tb3.J301310 as tb3_J301310"
        sql += ",tb3.J301311 as tb3_J301311"
        sql += ",tb3.J301312 as tb3_J301312"
        sql += ",tb3.J301313 as tb3_J301313"
        sql += ",tb3.J301314 as tb3_J301314"
        sql += ",tb3.J301315 as tb3_J301315"
        sql += ",tb3.J301401 as tb3_J301401"
        sql += ",tb3.J301402 as tb3_J301402"
        sql += ",tb3.J301403 as tb3_J301403"
        sql += ",tb3.J301404 as tb3_J301404"
        sql += ",tb3.J301405 as tb3_J301405"
        sql += ",tb3.J301406 as tb3_J301406"
        sql += ",tb3.J301407 as tb3_J301407"
        sql += ",tb3.J301408 as tb3_J301408"
        sql += ",tb3.J301409 as tb3_J301409"
        sql += ",tb3.J301410 as tb3_J301410"
        sql += ",tb3.J301411 as tb3_J301411"
        sql += ",tb3.J301412 as tb3_J301412"
        sql += ",tb3.J301413 as tb3_J301413"
        sql += ",tb3.J301414 as tb3_J301414"
        sql += ",tb3.J301415 as tb3_J301415"
        sql += ",tb3.J301501 as tb3_J301501"
        sql += ",tb3.J301502 as tb3_J301502"
        sql += ",tb3.J301503 as tb3_J301503"
        sql += ",tb3.J301504 as tb3_J301504"
        sql += ",tb3.J301505 as tb3_J301505"
        sql += ",tb3.J301506 as tb3_J301506"
        sql += ",tb3.J301507 as tb3_J301507"
        sql += ",tb3.J301508 as tb3_J301508"
        sql += ",tb3.J301509 as tb3_J301509"
        sql += ",tb3.J301510 as tb3_J301510"
        sql += ",tb3.J301511 as tb3_J301511"
        sql += ",tb3.J301512 as tb3_J301512"
        sql += ",tb3.J301513 as tb3_J301513"
        sql += ",tb3.J301514 as tb3_J301514"
        sql += ",tb3.J301515 as tb3_J301515"
        ' The list skips from block 5 to block 7 here. Adding a block 6 for tb3 would also move
        ' every later column by fifteen positions.
        sql += ",tb3.J301701 as tb3_J301701"
        sql += ",tb3.J301702 as tb3_J301702"
        sql += ",tb3.J301703 as tb3_J301703"
        sql += ",tb3.J301704 as tb3_J301704"
        sql += ",tb3.J301705 as tb3_J301705"
        sql += ",tb3.J301706 as tb3_J301706"
        sql += ",tb3.J301707 as tb3_J301707"
        sql += ",tb3.J301708 as tb3_J301708"
        sql += ",tb3.J301709 as tb3_J301709"
        sql += ",tb3.J301710 as tb3_J301710"
        sql += ",tb3.J301711 as tb3_J301711"
        sql += ",tb3.J301712 as tb3_J301712"
        sql += ",tb3.J301713 as tb3_J301713"
        sql += ",tb3.J301714 as tb3_J301714"
        sql += ",tb3.J301715 as tb3_J301715"
        sql += ",tb3.J301801 as tb3_J301801"
        sql += ",tb3.J301802 as tb3_J301802"
        sql += ",tb3.J301803 as tb3_J301803"
        sql += ",tb3.J301804 as tb3_J301804"
        sql += ",tb3.J301805 as tb3_J301805"
        sql += ",tb3.J301806 as tb3_J301806"
        sql += ",tb3.J301807 as tb3_J301807"
        sql += ",tb3.J301808 as tb3_J301808"
        sql += ",tb3.J301809 as tb3_J301809"
        sql += ",tb3.J301810 as tb3_J301810"
        sql += ",tb3.J301811 as tb3_J301811"
        sql += ",tb3.J301812 as tb3_J301812"
        sql += ",tb3.J301813 as tb3_J301813"
        sql += ",tb3.J301814 as tb3_J301814"
        sql += ",tb3.J301815 as tb3_J301815"
        ' Block 0 again comes after block 8, matching the order used for tb1 and tb2.
        sql += ",tb3.J301001 as tb3_J301001"
        sql += ",tb3.J301002 as tb3_J301002"
        sql += ",tb3.J301003 as tb3_J301003"
        sql += ",tb3.J301004 as tb3_J301004"
        sql += ",tb3.J301005 as tb3_J301005"
        sql += ",tb3.J301006 as tb3_J301006"
        sql += ",tb3.J301007 as tb3_J301007"
        sql += ",tb3.J301008 as tb3_J301008"
        sql += ",tb3.J301009 as tb3_J301009"
        sql += ",tb3.J301010 as tb3_J301010"
        sql += ",tb3.J301011 as tb3_J301011"
        sql += ",tb3.J301012 as tb3_J301012"
        sql += ",tb3.J301013 as tb3_J301013"
        sql += ",tb3.J301014 as tb3_J301014"
        sql += ",tb3.J301015 as tb3_J301015"
        sql += ",tb3.J301901 as tb3_J301901"
        sql += ",tb3.J301902 as tb3_J301902"
        sql += ",tb3.J301903 as tb3_J301903"
        sql += ",tb3.J301904 as tb3_J301904"
        sql += ",tb3.J301905 as tb3_J301905"
        sql += ",tb3.J301906 as tb3_J301906"
        sql += ",tb3.J301907 as tb3_J301907"
        sql += ",tb3.J301908 as tb3_J301908"
        sql += ",tb3.J301909 as tb3_J301909"
        sql += ",tb3.J301910 as tb3_J301910"
        sql += ",tb3.J301911 as tb3_J301911"
        sql += ",tb3.J301912 as tb3_J301912"
        sql += ",tb3.J301913 as tb3_J301913"
        sql += ",tb3.J301914 as tb3_J301914"
        sql += ",tb3.J301915 as tb3_J301915"
        ' The JISYFINP4 list has the same nine blocks as tb3 (1 to 5, 7, 8, 0, 9), giving 135
        ' columns with the tb4_ prefix.
        sql += ",tb4.J401101 as tb4_J401101"
        sql += ",tb4.J401102 as tb4_J401102"
        sql += ",tb4.J401103 as tb4_J401103"
        sql += ",tb4.J401104 as tb4_J401104"
        sql += ",tb4.J401105 as tb4_J401105"
        sql += ",tb4.J401106 as tb4_J401106"
        sql += ",tb4.J401107 as tb4_J401107"
        sql += ",tb4.J401108 as tb4_J401108"
        sql += ",tb4.J401109 as tb4_J401109"
        sql += ",tb4.J401110 as tb4_J401110"
        sql += ",tb4.J401111 as tb4_J401111"
        sql += ",tb4.J401112 as tb4_J401112"
        sql += ",tb4.J401113 as tb4_J401113"
        sql += ",tb4.J401114 as tb4_J401114"
        sql += ",tb4.J401115 as tb4_J401115"
        sql += ",tb4.J401201 as tb4_J401201"
        sql += ",tb4.J401202 as tb4_J401202"
        sql += ",tb4.J401203 as tb4_J401203"
        sql += ",tb4.J401204 as tb4_J401204"
        sql += ",tb4.J401205 as tb4_J401205"
        sql += ",tb4.J401206 as tb4_J401206"
        sql += ",tb4.J401207 as tb4_J401207"
        sql += ",tb4.J401208 as tb4_J401208"
        sql += ",tb4.J401209 as tb4_J401209"
        sql += ",tb4.J401210 as tb4_J401210"
        sql += ",tb4.J401211 as tb4_J401211"
        sql += ",tb4.J401212 as tb4_J401212"
        sql += ",tb4.J401213 as tb4_J401213"
        sql += ",tb4.J401214 as tb4_J401214"
        sql += ",tb4.J401215 as tb4_J401215"
        sql += ",tb4.J401301 as tb4_J401301"
        sql += ",tb4.J401302 as tb4_J401302"
        sql += ",tb4.J401303 as tb4_J401303"
        sql += ",tb4.J401304 as tb4_J401304"
        sql += ",tb4.J401305 as tb4_J401305"
        sql += ",tb4.J401306 as tb4_J401306"
        sql += ",tb4.J401307 as tb4_J401307"
        sql += ",tb4.J401308 as tb4_J401308"
        sql += ",tb4.J401309 as tb4_J401309"
        sql += ",tb4.J401310 as tb4_J401310"
        sql += ",tb4.J401311 as tb4_J401311"
        sql += ",tb4.J401312 as tb4_J401312"
        sql += ",tb4.J401313 as tb4_J401313"
        sql += ",tb4.J401314 as tb4_J401314"
        sql += ",tb4.J401315 as tb4_J401315"
        sql += ",tb4.J401401 as tb4_J401401"
        sql += ",tb4.J401402 as tb4_J401402"
        sql += ",tb4.J401403 as tb4_J401403"
        sql += ",tb4.J401404 as tb4_J401404"
        sql += ",tb4.J401405 as tb4_J401405"
        sql += ",tb4.J401406 as tb4_J401406"
        sql += ",tb4.J401407 as tb4_J401407"
        sql += ",tb4.J401408 as tb4_J401408"
        sql += ",tb4.J401409 as tb4_J401409"
        sql += ",tb4.J401410 as tb4_J401410"
        sql += ",tb4.J401411 as tb4_J401411"
        sql += ",tb4.J401412 as tb4_J401412"
        sql += ",tb4.J401413 as tb4_J401413"
        sql += ",tb4.J401414 as tb4_J401414"
        sql += ",tb4.J401415 as tb4_J401415"
        sql += ",tb4.J401501 as tb4_J401501"
        sql += ",tb4.J401502 as tb4_J401502"
        sql += ",tb4.J401503 as tb4_J401503"
        sql += ",tb4.J401504 as tb4_J401504"
        sql += ",tb4.J401505 as tb4_J401505"
        sql += ",tb4.J401506 as tb4_J401506"
        sql += ",tb4.J401507 as tb4_J401507"
        sql += ",tb4.J401508 as tb4_J401508"
        sql += ",tb4.J401509 as tb4_J401509"
        sql += ",tb4.J401510 as tb4_J401510"
        sql += ",tb4.J401511 as tb4_J401511"
        sql += ",tb4.J401512 as tb4_J401512"
        sql += ",tb4.J401513 as tb4_J401513"
        sql += ",tb4.J401514 as tb4_J401514"
        sql += ",tb4.J401515 as tb4_J401515"
        ' As with tb3, this jumps from block 5 to block 7, so tb4 has no block 6 columns.
        sql += ",tb4.J401701 as tb4_J401701"
        sql += ",tb4.J401702 as tb4_J401702"
        sql += ",tb4.J401703 as tb4_J401703"
        sql += ",tb4.J401704 as tb4_J401704"
        sql += ",tb4.J401705 as tb4_J401705"
        sql += ",tb4.J401706 as tb4_J401706"
        sql += ",tb4.J401707 as tb4_J401707"
        sql += ",tb4.J401708 as tb4_J401708"
        sql += ",tb4.J401709 as tb4_J401709"
        sql += ",tb4.J401710 as tb4_J401710"
        sql += ",tb4.J401711 as tb4_J401711"
        sql += ",tb4.J401712 as tb4_J401712"
        sql += ",tb4.J401713 as tb4_J401713"
        sql += ",tb4.J401714 as tb4_J401714"
        sql += ",tb4.J401715 as tb4_J401715"
        sql += ",tb4.J401801 as tb4_J401801"
        sql += ",tb4.J401802 as tb4_J401802"
        sql += ",tb4.J401803 as tb4_J401803"
        sql += ",tb4.J401804 as tb4_J401804"
        sql += ",tb4.J401805 as tb4_J401805"
        sql += ",tb4.J401806 as tb4_J401806"
        sql += ",tb4.J401807 as tb4_J401807"
        sql += ",tb4.J401808 as tb4_J401808"
        sql += ",tb4.J401809 as tb4_J401809"
        sql += ",tb4.J401810 as tb4_J401810"
        sql += ",tb4.J401811 as tb4_J401811"
        sql += ",tb4.J401812 as tb4_J401812"
        sql += ",tb4.J401813 as tb4_J401813"
        sql += ",tb4.J401814 as tb4_J401814"
        sql += ",tb4.J401815 as tb4_J401815"
        ' Block 0 for tb4 follows block 8, keeping the same block order as the other three tables.
        sql += ",tb4.J401001 as tb4_J401001"
        sql += ",tb4.J401002 as tb4_J401002"
        sql += ",tb4.J401003 as tb4_J401003"
        sql += ",tb4.J401004 as tb4_J401004"
        sql += ",tb4.J401005 as tb4_J401005"
        sql += ",tb4.J401006 as tb4_J401006"
        sql += ",tb4.J401007 as tb4_J401007"
        sql += ",tb4.J401008 as tb4_J401008"
        sql += ",tb4.J401009 as tb4_J401009"
        sql += ",tb4.J401010 as tb4_J401010"
        sql += ",tb4.J401011 as tb4_J401011"
        sql += ",tb4.J401012 as tb4_J401012"
        sql += ",tb4.J401013 as tb4_J401013"
        sql += ",tb4.J401014 as tb4_J401014"
        sql += ",tb4.J401015 as tb4_J401015"
        sql += ",tb4.J401901 as tb4_J401901"
        sql += ",tb4.J401902 as tb4_J401902"
        sql += ",tb4.J401903 as tb4_J401903"
        sql += ",tb4.J401904 as tb4_J401904"
        sql += ",tb4.J401905 as tb4_J401905"
        sql += ",tb4.J401906 as tb4_J401906"
        sql += ",tb4.J401907 as tb4_J401907"
        sql += ",tb4.J401908 as tb4_J401908"
        sql += ",tb4.J401909 as tb4_J401909"
        sql += ",tb4.J401910 as tb4_J401910"
        sql += ",tb4.J401911 as tb4_J401911"
        sql += ",tb4.J401912 as tb4_J401912"
        sql += ",tb4.J401913 as tb4_J401913"
        sql += ",tb4.J401914 as tb4_J401914"
        sql += ",tb4.J401915 as tb4_J401915"
        ' Each value from JISY08F12A is fetched by its own correlated scalar subquery keyed on the
        ' current tb1 row's NENDO, TCD and HCD. A key with no JISY08F12A row gives NULL. A key
        ' with more than one row makes the database reject the whole statement.
        sql += ",(select J1501 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J1501"
        sql += ",(select J1502 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J1502"
        sql += ",(select J1503 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J1503"
        sql += ",(select J1504 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J1504"
        sql += ",(select J1505 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J1505"
        sql += ",(select J1506 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J1506"
        ' The J15 group lists 01 to 06, then 08 and 09, for eight values; 07 is not requested. The
        ' J25 group below has the same eight suffixes.
        sql += ",(select J1508 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J1508"
        sql += ",(select J1509 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J1509"
        ' The J25 group repeats the J15 pattern: suffixes 01 to 06, 08 and 09, each as a separate
        ' subquery with the same three-key match.
        sql += ",(select J2501 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J2501"
        sql += ",(select J2502 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J2502"
        sql += ",(select J2503 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J2503"
        sql += ",(select J2504 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J2504"
        sql += ",(select J2505 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J2505"
        sql += ",(select J2506 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J2506"
        sql += ",(select J2508 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J2508"
        sql += ",(select J2509 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J2509"
        ' The J35 group has seven values: 01 to 05, 08 and 09. Unlike J15 and J25 it has no 06.
        sql += ",(select J3501 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J3501"
        sql += ",(select J3502 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J3502"
        sql += ",(select J3503 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J3503"
        sql += ",(select J3504 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J3504"
        sql += ",(select J3505 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J3505"
        ' This skips from J3505 to J3508, leaving out both 06 and 07 for this group.
        sql += ",(select J3508 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J3508"
        sql += ",(select J3509 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J3509"
        ' The J45 group matches J35: suffixes 01 to 05, 08 and 09, for seven values.
        sql += ",(select J4501 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J4501"
        sql += ",(select J4502 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J4502"
        sql += ",(select J4503 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J4503"
        sql += ",(select J4504 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J4504"
        sql += ",(select J4505 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J4505"
        sql += ",(select J4508 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J4508"
        sql += ",(select J4509 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J4509"
        ' J0151 is a single extra value outside the four groups, bringing the JISY08F12A
        ' subqueries to thirty-one in all.
        sql += ",(select J0151 from JISY08F12A where " &
                " NENDO=tb1.NENDO " &
                " and  TCD=tb1.TCD " &
                " and  HCD=tb1.HCD) as J0151"

        ' hm1 and tm1 come from left joins, so a key missing from either table leaves these names
        ' NULL without removing the row.
        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        ' tm1 is matched on TCD alone. Because the where clause fixes TCD, every row in the result
        ' carries the same tm1_TNM.
        sql += ", tm1.TNM as tm1_TNM"
        ' The code is shown as three zero-padded digits. oldhcd is used when it is greater than
        ' zero; otherwise hcd is used. For example, oldhcd 0 and hcd 7 give "007", while oldhcd 12
        ' gives "012". The FM modifier stops to_char from adding a leading space for the sign.
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The jm1 fields come from the status subquery below. They are NULL when no row with DIV
        ' 'J' exists for the key.
        sql += ", jm1.印刷F as jm1_印刷F"
        sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as 24-hour text, so 14:05:09 reads "14:05:09" rather than a
        ' time with an AM/PM marker.
        sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the GENGO rows covering gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and uke respectively. Each
        ' contributes its GENGO and SDATE columns.
        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"
        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"

        '20151102---
        Dim uke As Date

        ' uke is gﾈﾝｹﾞﾂ moved back three months when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or in 1 to 299, and
        ' two months back otherwise. In VB, And binds tighter than Or, so the range test is
        ' evaluated first. For a month-6 gﾈﾝｹﾞﾂ, code 150 gives month 3 and code 300 gives month
        ' 4. DateAdd clamps the day, so a 31st landing in a 30-day month becomes the 30th. IIf
        ' evaluates both DateAdd calls every time.
        uke = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                  DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' uke is embedded as a quoted literal using VB's default Date-to-String conversion. That
        ' conversion follows the current culture, unlike the fixed yyyyMMdd text used for the
        ' GENGO join below.
        sql += ",'" & uke & "' as stuki"


        ' tb1 drives the query. The where clause and the ordering both refer to its columns.
        sql += " from JISYFINP1 as tb1"
        ' These are inner joins on all three keys. A tb1 row with no matching row in any one of
        ' JISYFINP2, JISYFINP3 or JISYFINP4 is dropped from the print.
        sql += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sql += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sql += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        ' hm1 is matched on TCD and HCD but not NENDO, so its values are the same for every year.
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouping on every selected column removes exact duplicates from 状況F. DIV='J' is
        ' placed in the ON clause, so rows of other DIV values never remove tb1 rows. However, two
        ' different 'J' rows for one key would repeat that tb1 row.
        sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The GENGO lookup compares yyyyMMdd strings. For eight-digit strings, text order equals
        ' date order, so SDATE <= d <= EDATE selects the era containing d. The join does not
        ' reference tb1, so every row gets the same gm1 values. A date with no covering era gives
        ' NULLs, and two covering eras would double every row.
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' This is the same range match, keyed on gﾈﾝｹﾞﾂ instead of gﾈﾝﾄﾞ, and it is likewise
        ' identical for all rows.
        sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' This era lookup uses uke, so it reflects the same two- or three-month shift chosen
        ' above.
        sql += " left join GENGO as gm3 on gm3.SDATE <= '" & uke.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & uke.ToString("yyyyMMdd") & "'"

        ' NENDO is compared as a quoted string built from gﾈﾝﾄﾞ by default conversion, while TCD
        ' is compared unquoted as a number. Only one year and one TCD are printed.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" &
               "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        ' With NENDO and TCD fixed, sorting by hcd puts rows in HCD order, one row per HCD unless
        ' the left joins repeat it.
        sql += " order by tb1.hcd"
        ' The statement ends with a semicolon before being handed over as one string.
        sql += ";"

        ' Only the PrintExec call is guarded. Building the string above happens outside the Try,
        ' so an error there is not wrapped.
        Try
            ' The print name passed here is the same text that prefixes the wrapped error message
            ' below.
            If PrintExec("J07015F印", sql) Then
                rtnCode = True
            End If
        Catch ex As Exception
            ' The new exception's message is the print name joined directly to the original
            ' message with no separator, for example "J07015F印timeout". The original exception is
            ' kept as InnerException.
            Throw New Exception("J07015F印" & ex.Message, ex)
        End Try
        ' Reached only when no exception escaped. It returns True after a successful PrintExec and
        ' False otherwise.
        Return rtnCode
    End Function

End Class
