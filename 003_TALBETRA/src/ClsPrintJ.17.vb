' Builds one SQL SELECT statement as text for the J0702 1F print, then hands it with the report
' name to PrintExec, whose answer decides the result. The statement joins four JISYFINP tables on
' NENDO, TCD and HCD. It adds values looked up one at a time from JISY08F222, names from two
' master tables, a status row from 状況F and three era rows from GENGO. gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are only read here, so they must hold their values before the
' call. The select list has 618 columns, and the text must be appended in the order shown because
' SQL needs select, from, joins, where and order by in that sequence.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    'J Print**************************************************************************************************************************************
    'J　0702　印
    '　1F印
    Public Function J07021F印_Print() As Boolean
        ' The query returns one row per insurer. It keeps rows whose JISYFINP1.NENDO equals gﾈﾝﾄﾞ
        ' and whose TCD equals gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and it sorts them by tb1.hcd, not by the printed
        ' hm1_hcd. In that filter gﾈﾝﾄﾞ goes in through the default string conversion, not
        ' yyyyMMdd. The result stays False unless PrintExec returns True. An exception from
        ' PrintExec is rethrown rather than turned into False.
        J07021F印_Print = False
        ' sqlstr collects the whole statement. Its empty start value is replaced by "select "
        ' before anything else is appended, so every later line only adds to the end and the order
        ' of the appends is the order of the SQL text.
        Dim sqlstr As String = ""

        'select
        sqlstr = "select "
        ' Each alias adds the table alias as a prefix, and the prefixed alias is the name the
        ' result column carries. Every column after this one starts with a comma, so this first
        ' column must stay comma-free and stay first. Within each table the blocks run 11 to 18,
        ' then 10, then 19, with fifteen columns in each block. tb3 and tb4 have no 16 block.
        sqlstr += " tb1.TCD as tb1_TCD"
        ' TCD, HCD and NENDO form the key that every join and every JISY08F222 subquery matches
        ' on. They occupy result columns 1 to 3 when the row is read by position.
        sqlstr += ",tb1.HCD as tb1_HCD"
        sqlstr += ",tb1.NENDO as tb1_NENDO"
        ' Column names follow J, the table digit, 0, the block and the item: J101103 is table 1,
        ' block 11, item 03. The block 11 columns of tb1 are result columns 4 to 18.
        sqlstr += ",tb1.J101101 as tb1_J101101"
        sqlstr += ",tb1.J101102 as tb1_J101102"
        sqlstr += ",tb1.J101103 as tb1_J101103"
        sqlstr += ",tb1.J101104 as tb1_J101104"
        sqlstr += ",tb1.J101105 as tb1_J101105"
        sqlstr += ",tb1.J101106 as tb1_J101106"
        sqlstr += ",tb1.J101107 as tb1_J101107"
        sqlstr += ",tb1.J101108 as tb1_J101108"
        sqlstr += ",tb1.J101109 as tb1_J101109"
        sqlstr += ",tb1.J101110 as tb1_J101110"
        sqlstr += ",tb1.J101111 as tb1_J101111"
        sqlstr += ",tb1.J101112 as tb1_J101112"
        sqlstr += ",tb1.J101113 as tb1_J101113"
        sqlstr += ",tb1.J101114 as tb1_J101114"
        sqlstr += ",tb1.J101115 as tb1_J101115"
        ' The tb1 block 12 columns are result columns 19 to 33.
        sqlstr += ",tb1.J101201 as tb1_J101201"
        sqlstr += ",tb1.J101202 as tb1_J101202"
        sqlstr += ",tb1.J101203 as tb1_J101203"
        sqlstr += ",tb1.J101204 as tb1_J101204"
        sqlstr += ",tb1.J101205 as tb1_J101205"
        sqlstr += ",tb1.J101206 as tb1_J101206"
        sqlstr += ",tb1.J101207 as tb1_J101207"
        sqlstr += ",tb1.J101208 as tb1_J101208"
        sqlstr += ",tb1.J101209 as tb1_J101209"
        sqlstr += ",tb1.J101210 as tb1_J101210"
        sqlstr += ",tb1.J101211 as tb1_J101211"
        sqlstr += ",tb1.J101212 as tb1_J101212"
        sqlstr += ",tb1.J101213 as tb1_J101213"
        sqlstr += ",tb1.J101214 as tb1_J101214"
        sqlstr += ",tb1.J101215 as tb1_J101215"
        ' The tb1 block 13 columns are result columns 34 to 48.
        sqlstr += ",tb1.J101301 as tb1_J101301"
        sqlstr += ",tb1.J101302 as tb1_J101302"
        sqlstr += ",tb1.J101303 as tb1_J101303"
        sqlstr += ",tb1.J101304 as tb1_J101304"
        sqlstr += ",tb1.J101305 as tb1_J101305"
        sqlstr += ",tb1.J101306 as tb1_J101306"
        sqlstr += ",tb1.J101307 as tb1_J101307"
        sqlstr += ",tb1.J101308 as tb1_J101308"
        sqlstr += ",tb1.J101309 as tb1_J101309"
        sqlstr += ",tb1.J101310 as tb1_J101310"
        sqlstr += ",tb1.J101311 as tb1_J101311"
        sqlstr += ",tb1.J101312 as tb1_J101312"
        sqlstr += ",tb1.J101313 as tb1_J101313"
        sqlstr += ",tb1.J101314 as tb1_J101314"
        sqlstr += ",tb1.J101315 as tb1_J101315"
        ' The tb1 block 14 columns are result columns 49 to 63.
        sqlstr += ",tb1.J101401 as tb1_J101401"
        sqlstr += ",tb1.J101402 as tb1_J101402"
        sqlstr += ",tb1.J101403 as tb1_J101403"
        sqlstr += ",tb1.J101404 as tb1_J101404"
        sqlstr += ",tb1.J101405 as tb1_J101405"
        sqlstr += ",tb1.J101406 as tb1_J101406"
        sqlstr += ",tb1.J101407 as tb1_J101407"
        sqlstr += ",tb1.J101408 as tb1_J101408"
        sqlstr += ",tb1.J101409 as tb1_J101409"
        sqlstr += ",tb1.J101410 as tb1_J101410"
        sqlstr += ",tb1.J101411 as tb1_J101411"
        sqlstr += ",tb1.J101412 as tb1_J101412"
        sqlstr += ",tb1.J101413 as tb1_J101413"
        sqlstr += ",tb1.J101414 as tb1_J101414"
        sqlstr += ",tb1.J101415 as tb1_J101415"
        ' The tb1 block 15 columns are result columns 64 to 78.
        sqlstr += ",tb1.J101501 as tb1_J101501"
        sqlstr += ",tb1.J101502 as tb1_J101502"
        sqlstr += ",tb1.J101503 as tb1_J101503"
        sqlstr += ",tb1.J101504 as tb1_J101504"
        sqlstr += ",tb1.J101505 as tb1_J101505"
        sqlstr += ",tb1.J101506 as tb1_J101506"
        sqlstr += ",tb1.J101507 as tb1_J101507"
        sqlstr += ",tb1.J101508 as tb1_J101508"
        sqlstr += ",tb1.J101509 as tb1_J101509"
        sqlstr += ",tb1.J101510 as tb1_J101510"
        sqlstr += ",tb1.J101511 as tb1_J101511"
        sqlstr += ",tb1.J101512 as tb1_J101512"
        sqlstr += ",tb1.J101513 as tb1_J101513"
        sqlstr += ",tb1.J101514 as tb1_J101514"
        sqlstr += ",tb1.J101515 as tb1_J101515"
        ' The tb1 block 16 columns are result columns 79 to 93. tb1 and tb2 have a block 16, but
        ' tb3 and tb4 do not.
        sqlstr += ",tb1.J101601 as tb1_J101601"
        sqlstr += ",tb1.J101602 as tb1_J101602"
        sqlstr += ",tb1.J101603 as tb1_J101603"
        sqlstr += ",tb1.J101604 as tb1_J101604"
        sqlstr += ",tb1.J101605 as tb1_J101605"
        sqlstr += ",tb1.J101606 as tb1_J101606"
        sqlstr += ",tb1.J101607 as tb1_J101607"
        sqlstr += ",tb1.J101608 as tb1_J101608"
        sqlstr += ",tb1.J101609 as tb1_J101609"
        sqlstr += ",tb1.J101610 as tb1_J101610"
        sqlstr += ",tb1.J101611 as tb1_J101611"
        sqlstr += ",tb1.J101612 as tb1_J101612"
        sqlstr += ",tb1.J101613 as tb1_J101613"
        sqlstr += ",tb1.J101614 as tb1_J101614"
        sqlstr += ",tb1.J101615 as tb1_J101615"
        ' The tb1 block 17 columns are result columns 94 to 108.
        sqlstr += ",tb1.J101701 as tb1_J101701"
        sqlstr += ",tb1.J101702 as tb1_J101702"
        sqlstr += ",tb1.J101703 as tb1_J101703"
        sqlstr += ",tb1.J101704 as tb1_J101704"
        sqlstr += ",tb1.J101705 as tb1_J101705"
        sqlstr += ",tb1.J101706 as tb1_J101706"
        sqlstr += ",tb1.J101707 as tb1_J101707"
        sqlstr += ",tb1.J101708 as tb1_J101708"
        sqlstr += ",tb1.J101709 as tb1_J101709"
        sqlstr += ",tb1.J101710 as tb1_J101710"
        sqlstr += ",tb1.J101711 as tb1_J101711"
        sqlstr += ",tb1.J101712 as tb1_J101712"
        sqlstr += ",tb1.J101713 as tb1_J101713"
        sqlstr += ",tb1.J101714 as tb1_J101714"
        sqlstr += ",tb1.J101715 as tb1_J101715"
        ' The tb1 block 18 columns are result columns 109 to 123.
        sqlstr += ",tb1.J101801 as tb1_J101801"
        sqlstr += ",tb1.J101802 as tb1_J101802"
        sqlstr += ",tb1.J101803 as tb1_J101803"
        sqlstr += ",tb1.J101804 as tb1_J101804"
        sqlstr += ",tb1.J101805 as tb1_J101805"
        sqlstr += ",tb1.J101806 as tb1_J101806"
        sqlstr += ",tb1.J101807 as tb1_J101807"
        sqlstr += ",tb1.J101808 as tb1_J101808"
        sqlstr += ",tb1.J101809 as tb1_J101809"
        sqlstr += ",tb1.J101810 as tb1_J101810"
        sqlstr += ",tb1.J101811 as tb1_J101811"
        sqlstr += ",tb1.J101812 as tb1_J101812"
        sqlstr += ",tb1.J101813 as tb1_J101813"
        sqlstr += ",tb1.J101814 as tb1_J101814"
        sqlstr += ",tb1.J101815 as tb1_J101815"
        ' Block 10 comes after block 18 rather than before block 11, so a reader that goes by
        ' position finds it at result columns 124 to 138. Moving it would shift every column after
        ' it.
        sqlstr += ",tb1.J101001 as tb1_J101001"
        sqlstr += ",tb1.J101002 as tb1_J101002"
        sqlstr += ",tb1.J101003 as tb1_J101003"
        sqlstr += ",tb1.J101004 as tb1_J101004"
        sqlstr += ",tb1.J101005 as tb1_J101005"
        sqlstr += ",tb1.J101006 as tb1_J101006"
        sqlstr += ",tb1.J101007 as tb1_J101007"
        sqlstr += ",tb1.J101008 as tb1_J101008"
        sqlstr += ",tb1.J101009 as tb1_J101009"
        sqlstr += ",tb1.J101010 as tb1_J101010"
        sqlstr += ",tb1.J101011 as tb1_J101011"
        sqlstr += ",tb1.J101012 as tb1_J101012"
        sqlstr += ",tb1.J101013 as tb1_J101013"
        sqlstr += ",tb1.J101014 as tb1_J101014"
        sqlstr += ",tb1.J101015 as tb1_J101015"
        ' Block 19 closes tb1 at result columns 139 to 153. That gives 153 columns from tb1: 3 key
        ' columns plus 10 blocks of 15.
        sqlstr += ",tb1.J101901 as tb1_J101901"
        sqlstr += ",tb1.J101902 as tb1_J101902"
        sqlstr += ",tb1.J101903 as tb1_J101903"
        sqlstr += ",tb1.J101904 as tb1_J101904"
        sqlstr += ",tb1.J101905 as tb1_J101905"
        sqlstr += ",tb1.J101906 as tb1_J101906"
        sqlstr += ",tb1.J101907 as tb1_J101907"
        sqlstr += ",tb1.J101908 as tb1_J101908"
        sqlstr += ",tb1.J101909 as tb1_J101909"
        sqlstr += ",tb1.J101910 as tb1_J101910"
        sqlstr += ",tb1.J101911 as tb1_J101911"
        sqlstr += ",tb1.J101912 as tb1_J101912"
        sqlstr += ",tb1.J101913 as tb1_J101913"
        sqlstr += ",tb1.J101914 as tb1_J101914"
        sqlstr += ",tb1.J101915 as tb1_J101915"
        ' tb2 adds no key columns. The inner join makes its NENDO, TCD and HCD equal to tb1's, and
        ' selecting them again would only repeat values. Its block 11 is result columns 154 to
        ' 168.
        sqlstr += ",tb2.J201101 as tb2_J201101"
        sqlstr += ",tb2.J201102 as tb2_J201102"
        sqlstr += ",tb2.J201103 as tb2_J201103"
        sqlstr += ",tb2.J201104 as tb2_J201104"
        sqlstr += ",tb2.J201105 as tb2_J201105"
        sqlstr += ",tb2.J201106 as tb2_J201106"
        sqlstr += ",tb2.J201107 as tb2_J201107"
        sqlstr += ",tb2.J201108 as tb2_J201108"
        sqlstr += ",tb2.J201109 as tb2_J201109"
        sqlstr += ",tb2.J201110 as tb2_J201110"
        sqlstr += ",tb2.J201111 as tb2_J201111"
        sqlstr += ",tb2.J201112 as tb2_J201112"
        sqlstr += ",tb2.J201113 as tb2_J201113"
        sqlstr += ",tb2.J201114 as tb2_J201114"
        sqlstr += ",tb2.J201115 as tb2_J201115"
        ' The tb2 block 12 columns are result columns 169 to 183.
        sqlstr += ",tb2.J201201 as tb2_J201201"
        sqlstr += ",tb2.J201202 as tb2_J201202"
        sqlstr += ",tb2.J201203 as tb2_J201203"
        sqlstr += ",tb2.J201204 as tb2_J201204"
        sqlstr += ",tb2.J201205 as tb2_J201205"
        sqlstr += ",tb2.J201206 as tb2_J201206"
        sqlstr += ",tb2.J201207 as tb2_J201207"
        sqlstr += ",tb2.J201208 as tb2_J201208"
        sqlstr += ",tb2.J201209 as tb2_J201209"
        sqlstr += ",tb2.J201210 as tb2_J201210"
        sqlstr += ",tb2.J201211 as tb2_J201211"
        sqlstr += ",tb2.J201212 as tb2_J201212"
        sqlstr += ",tb2.J201213 as tb2_J201213"
        sqlstr += ",tb2.J201214 as tb2_J201214"
        sqlstr += ",tb2.J201215 as tb2_J201215"
        ' The tb2 block 13 columns are result columns 184 to 198.
        sqlstr += ",tb2.J201301 as tb2_J201301"
        sqlstr += ",tb2.J201302 as tb2_J201302"
        sqlstr += ",tb2.J201303 as tb2_J201303"
        sqlstr += ",tb2.J201304 as tb2_J201304"
        sqlstr += ",tb2.J201305 as tb2_J201305"
        sqlstr += ",tb2.J201306 as tb2_J201306"
        sqlstr += ",tb2.J201307 as tb2_J201307"
        sqlstr += ",tb2.J201308 as tb2_J201308"
        sqlstr += ",tb2.J201309 as tb2_J201309"
        sqlstr += ",tb2.J201310 as tb2_J201310"
        sqlstr += ",tb2.J201311 as tb2_J201311"
        sqlstr += ",tb2.J201312 as tb2_J201312"
        sqlstr += ",tb2.J201313 as tb2_J201313"
        sqlstr += ",tb2.J201314 as tb2_J201314"
        sqlstr += ",tb2.J201315 as tb2_J201315"
        ' The tb2 block 14 columns are result columns 199 to 213.
        sqlstr += ",tb2.J201401 as tb2_J201401"
        sqlstr += ",tb2.J201402 as tb2_J201402"
        sqlstr += ",tb2.J201403 as tb2_J201403"
        sqlstr += ",tb2.J201404 as tb2_J201404"
        sqlstr += ",tb2.J201405 as tb2_J201405"
        sqlstr += ",tb2.J201406 as tb2_J201406"
        sqlstr += ",tb2.J201407 as tb2_J201407"
        sqlstr += ",tb2.J201408 as tb2_J201408"
        sqlstr += ",tb2.J201409 as tb2_J201409"
        sqlstr += ",tb2.J201410 as tb2_J201410"
        sqlstr += ",tb2.J201411 as tb2_J201411"
        sqlstr += ",tb2.J201412 as tb2_J201412"
        sqlstr += ",tb2.J201413 as tb2_J201413"
        sqlstr += ",tb2.J201414 as tb2_J201414"
        sqlstr += ",tb2.J201415 as tb2_J201415"
        ' The tb2 block 15 columns are result columns 214 to 228.
        sqlstr += ",tb2.J201501 as tb2_J201501"
        sqlstr += ",tb2.J201502 as tb2_J201502"
        sqlstr += ",tb2.J201503 as tb2_J201503"
        sqlstr += ",tb2.J201504 as tb2_J201504"
        sqlstr += ",tb2.J201505 as tb2_J201505"
        sqlstr += ",tb2.J201506 as tb2_J201506"
        sqlstr += ",tb2.J201507 as tb2_J201507"
        sqlstr += ",tb2.J201508 as tb2_J201508"
        sqlstr += ",tb2.J201509 as tb2_J201509"
        sqlstr += ",tb2.J201510 as tb2_J201510"
        sqlstr += ",tb2.J201511 as tb2_J201511"
        sqlstr += ",tb2.J201512 as tb2_J201512"
        sqlstr += ",tb2.J201513 as tb2_J201513"
        sqlstr += ",tb2.J201514 as tb2_J201514"
        sqlstr += ",tb2.J201515 as tb2_J201515"
        ' The tb2 block 16 columns are result columns 229 to 243.
        sqlstr += ",tb2.J201601 as tb2_J201601"
        sqlstr += ",tb2.J201602 as tb2_J201602"
        sqlstr += ",tb2.J201603 as tb2_J201603"
        sqlstr += ",tb2.J201604 as tb2_J201604"
        sqlstr += ",tb2.J201605 as tb2_J201605"
        sqlstr += ",tb2.J201606 as tb2_J201606"
        sqlstr += ",tb2.J201607 as tb2_J201607"
        sqlstr += ",tb2.J201608 as tb2_J201608"
        sqlstr += ",tb2.J201609 as tb2_J201609"
        sqlstr += ",tb2.J201610 as tb2_J201610"
        sqlstr += ",tb2.J201611 as tb2_J201611"
        sqlstr += ",tb2.J201612 as tb2_J201612"
        sqlstr += ",tb2.J201613 as tb2_J201613"
        sqlstr += ",tb2.J201614 as tb2_J201614"
        sqlstr += ",tb2.J201615 as tb2_J201615"
        ' The tb2 block 17 columns are result columns 244 to 258.
        sqlstr += ",tb2.J201701 as tb2_J201701"
        sqlstr += ",tb2.J201702 as tb2_J201702"
        sqlstr += ",tb2.J201703 as tb2_J201703"
        sqlstr += ",tb2.J201704 as tb2_J201704"
        sqlstr += ",tb2.J201705 as tb2_J201705"
        sqlstr += ",tb2.J201706 as tb2_J201706"
        sqlstr += ",tb2.J201707 as tb2_J201707"
        sqlstr += ",tb2.J201708 as tb2_J201708"
        sqlstr += ",tb2.J201709 as tb2_J201709"
        sqlstr += ",tb2.J201710 as tb2_J201710"
        sqlstr += ",tb2.J201711 as tb2_J201711"
        sqlstr += ",tb2.J201712 as tb2_J201712"
        sqlstr += ",tb2.J201713 as tb2_J201713"
        sqlstr += ",tb2.J201714 as tb2_J201714"
        sqlstr += ",tb2.J201715 as tb2_J201715"
        ' The tb2 block 18 columns are result columns 259 to 273.
        sqlstr += ",tb2.J201801 as tb2_J201801"
        sqlstr += ",tb2.J201802 as tb2_J201802"
        sqlstr += ",tb2.J201803 as tb2_J201803"
        sqlstr += ",tb2.J201804 as tb2_J201804"
        sqlstr += ",tb2.J201805 as tb2_J201805"
        sqlstr += ",tb2.J201806 as tb2_J201806"
        sqlstr += ",tb2.J201807 as tb2_J201807"
        sqlstr += ",tb2.J201808 as tb2_J201808"
        sqlstr += ",tb2.J201809 as tb2_J201809"
        sqlstr += ",tb2.J201810 as tb2_J201810"
        sqlstr += ",tb2.J201811 as tb2_J201811"
        sqlstr += ",tb2.J201812 as tb2_J201812"
        sqlstr += ",tb2.J201813 as tb2_J201813"
        sqlstr += ",tb2.J201814 as tb2_J201814"
        sqlstr += ",tb2.J201815 as tb2_J201815"
        ' As in tb1, block 10 follows block 18. For tb2 it is result columns 274 to 288.
        sqlstr += ",tb2.J201001 as tb2_J201001"
        sqlstr += ",tb2.J201002 as tb2_J201002"
        sqlstr += ",tb2.J201003 as tb2_J201003"
        sqlstr += ",tb2.J201004 as tb2_J201004"
        sqlstr += ",tb2.J201005 as tb2_J201005"
        sqlstr += ",tb2.J201006 as tb2_J201006"
        sqlstr += ",tb2.J201007 as tb2_J201007"
        sqlstr += ",tb2.J201008 as tb2_J201008"
        sqlstr += ",tb2.J201009 as tb2_J201009"
        sqlstr += ",tb2.J201010 as tb2_J201010"
        sqlstr += ",tb2.J201011 as tb2_J201011"
        sqlstr += ",tb2.J201012 as tb2_J201012"
        sqlstr += ",tb2.J201013 as tb2_J201013"
        sqlstr += ",tb2.J201014 as tb2_J201014"
        sqlstr += ",tb2.J201015 as tb2_J201015"
        ' The tb2 block 19 columns are result columns 289 to 303. That closes 150 columns from
        ' tb2.
        sqlstr += ",tb2.J201901 as tb2_J201901"
        sqlstr += ",tb2.J201902 as tb2_J201902"
        sqlstr += ",tb2.J201903 as tb2_J201903"
        sqlstr += ",tb2.J201904 as tb2_J201904"
        sqlstr += ",tb2.J201905 as tb2_J201905"
        sqlstr += ",tb2.J201906 as tb2_J201906"
        sqlstr += ",tb2.J201907 as tb2_J201907"
        sqlstr += ",tb2.J201908 as tb2_J201908"
        sqlstr += ",tb2.J201909 as tb2_J201909"
        sqlstr += ",tb2.J201910 as tb2_J201910"
        sqlstr += ",tb2.J201911 as tb2_J201911"
        sqlstr += ",tb2.J201912 as tb2_J201912"
        sqlstr += ",tb2.J201913 as tb2_J201913"
        sqlstr += ",tb2.J201914 as tb2_J201914"
        sqlstr += ",tb2.J201915 as tb2_J201915"
        ' tb3 starts at result column 304 with block 11. With nine blocks of 15 it supplies 135
        ' columns, against 150 for tb2.
        sqlstr += ",tb3.J301101 as tb3_J301101"
        sqlstr += ",tb3.J301102 as tb3_J301102"
        sqlstr += ",tb3.J301103 as tb3_J301103"
        sqlstr += ",tb3.J301104 as tb3_J301104"
        sqlstr += ",tb3.J301105 as tb3_J301105"
        sqlstr += ",tb3.J301106 as tb3_J301106"
        sqlstr += ",tb3.J301107 as tb3_J301107"
        sqlstr += ",tb3.J301108 as tb3_J301108"
        sqlstr += ",tb3.J301109 as tb3_J301109"
        sqlstr += ",tb3.J301110 as tb3_J301110"
        sqlstr += ",tb3.J301111 as tb3_J301111"
        sqlstr += ",tb3.J301112 as tb3_J301112"
        sqlstr += ",tb3.J301113 as tb3_J301113"
        sqlstr += ",tb3.J301114 as tb3_J301114"
        sqlstr += ",tb3.J301115 as tb3_J301115"
        ' The tb3 block 12 columns are result columns 319 to 333.
        sqlstr += ",tb3.J301201 as tb3_J301201"
        sqlstr += ",tb3.J301202 as tb3_J301202"
        sqlstr += ",tb3.J301203 as tb3_J301203"
        sqlstr += ",tb3.J301204 as tb3_J301204"
        sqlstr += ",tb3.J301205 as tb3_J301205"
        sqlstr += ",tb3.J301206 as tb3_J301206"
        sqlstr += ",tb3.J301207 as tb3_J301207"
        sqlstr += ",tb3.J301208 as tb3_J301208"
        sqlstr += ",tb3.J301209 as tb3_J301209"
        sqlstr += ",tb3.J301210 as tb3_J301210"
        sqlstr += ",tb3.J301211 as tb3_J301211"
        sqlstr += ",tb3.J301212 as tb3_J301212"
        sqlstr += ",tb3.J301213 as tb3_J301213"
        sqlstr += ",tb3.J301214 as tb3_J301214"
        sqlstr += ",tb3.J301215 as tb3_J301215"
        ' The tb3 block 13 columns are result columns 334 to 348.
        sqlstr += ",tb3.J301301 as tb3_J301301"
        sqlstr += ",tb3.J301302 as tb3_J301302"
        sqlstr += ",tb3.J301303 as tb3_J301303"
        sqlstr += ",tb3.J301304 as tb3_J301304"
        sqlstr += ",tb3.J301305 as tb3_J301305"
        sqlstr += ",tb3.J301306 as tb3_J301306"
        sqlstr += ",tb3.J301307 as tb3_J301307"
        sqlstr += ",tb3.J301308 as tb3_J301308"
        sqlstr += ",tb3.J301309 as tb3_J301309"
        sqlstr += ",tb3.J301310 as tb3_J301310"
        sqlstr += ",tb3.J301311 as tb3_J301311"
        sqlstr += ",tb3.J301312 as tb3_J301312"
        sqlstr += ",tb3.J301313 as tb3_J301313"
        sqlstr += ",tb3.J301314 as tb3_J301314"
        sqlstr += ",tb3.J301315 as tb3_J301315"
        ' The tb3 block 14 columns are result columns 349 to 363.
        sqlstr += ",tb3.J301401 as tb3_J301401"
        sqlstr += ",tb3.J301402 as tb3_J301402"
        sqlstr += ",tb3.J301403 as tb3_J301403"
        sqlstr += ",tb3.J301404 as tb3_J301404"
        sqlstr += ",tb3.J301405 as tb3_J301405"
        sqlstr += ",tb3.J301406 as tb3_J301406"
        sqlstr += ",tb3.J301407 as tb3_J301407"
        sqlstr += ",tb3.J301408 as tb3_J301408"
        sqlstr += ",tb3.J301409 as tb3_J301409"
        sqlstr += ",tb3.J301410 as tb3_J301410"
        sqlstr += ",tb3.J301411 as tb3_J301411"
        sqlstr += ",tb3.J301412 as tb3_J301412"
        sqlstr += ",tb3.J301413 as tb3_J301413"
        sqlstr += ",tb3.J301414 as tb3_J301414"
        sqlstr += ",tb3.J301415 as tb3_J301415"
        ' The tb3 block 15 columns are result columns 364 to 378.
        sqlstr += ",tb3.J301501 as tb3_J301501"
        sqlstr += ",tb3.J301502 as tb3_J301502"
        sqlstr += ",tb3.J301503 as tb3_J301503"
        sqlstr += ",tb3.J301504 as tb3_J301504"
        sqlstr += ",tb3.J301505 as tb3_J301505"
        sqlstr += ",tb3.J301506 as tb3_J301506"
        sqlstr += ",tb3.J301507 as tb3_J301507"
        sqlstr += ",tb3.J301508 as tb3_J301508"
        sqlstr += ",tb3.J301509 as tb3_J301509"
        sqlstr += ",tb3.J301510 as tb3_J301510"
        sqlstr += ",tb3.J301511 as tb3_J301511"
        sqlstr += ",tb3.J301512 as tb3_J301512"
        sqlstr += ",tb3.J301513 as tb3_J301513"
        sqlstr += ",tb3.J301514 as tb3_J301514"
        sqlstr += ",tb3.J301515 as tb3_J301515"
        ' J301515 is followed directly by J301701, so block 17 starts at result column 379. A
        ' block 16 for tb3 would have to go just before this line to keep the block order of tb1.
        sqlstr += ",tb3.J301701 as tb3_J301701"
        sqlstr += ",tb3.J301702 as tb3_J301702"
        sqlstr += ",tb3.J301703 as tb3_J301703"
        sqlstr += ",tb3.J301704 as tb3_J301704"
        sqlstr += ",tb3.J301705 as tb3_J301705"
        sqlstr += ",tb3.J301706 as tb3_J301706"
        sqlstr += ",tb3.J301707 as tb3_J301707"
        sqlstr += ",tb3.J301708 as tb3_J301708"
        sqlstr += ",tb3.J301709 as tb3_J301709"
        sqlstr += ",tb3.J301710 as tb3_J301710"
        sqlstr += ",tb3.J301711 as tb3_J301711"
        sqlstr += ",tb3.J301712 as tb3_J301712"
        sqlstr += ",tb3.J301713 as tb3_J301713"
        sqlstr += ",tb3.J301714 as tb3_J301714"
        sqlstr += ",tb3.J301715 as tb3_J301715"
        ' The tb3 block 18 columns are result columns 394 to 408.
        sqlstr += ",tb3.J301801 as tb3_J301801"
        sqlstr += ",tb3.J301802 as tb3_J301802"
        sqlstr += ",tb3.J301803 as tb3_J301803"
        sqlstr += ",tb3.J301804 as tb3_J301804"
        sqlstr += ",tb3.J301805 as tb3_J301805"
        sqlstr += ",tb3.J301806 as tb3_J301806"
        sqlstr += ",tb3.J301807 as tb3_J301807"
        sqlstr += ",tb3.J301808 as tb3_J301808"
        sqlstr += ",tb3.J301809 as tb3_J301809"
        sqlstr += ",tb3.J301810 as tb3_J301810"
        sqlstr += ",tb3.J301811 as tb3_J301811"
        sqlstr += ",tb3.J301812 as tb3_J301812"
        sqlstr += ",tb3.J301813 as tb3_J301813"
        sqlstr += ",tb3.J301814 as tb3_J301814"
        sqlstr += ",tb3.J301815 as tb3_J301815"
        ' The tb3 block 10 columns are result columns 409 to 423.
        sqlstr += ",tb3.J301001 as tb3_J301001"
        sqlstr += ",tb3.J301002 as tb3_J301002"
        sqlstr += ",tb3.J301003 as tb3_J301003"
        sqlstr += ",tb3.J301004 as tb3_J301004"
        sqlstr += ",tb3.J301005 as tb3_J301005"
        sqlstr += ",tb3.J301006 as tb3_J301006"
        sqlstr += ",tb3.J301007 as tb3_J301007"
        sqlstr += ",tb3.J301008 as tb3_J301008"
        sqlstr += ",tb3.J301009 as tb3_J301009"
        sqlstr += ",tb3.J301010 as tb3_J301010"
        sqlstr += ",tb3.J301011 as tb3_J301011"
        sqlstr += ",tb3.J301012 as tb3_J301012"
        sqlstr += ",tb3.J301013 as tb3_J301013"
        sqlstr += ",tb3.J301014 as tb3_J301014"
        sqlstr += ",tb3.J301015 as tb3_J301015"
        ' The tb3 block 19 columns are result columns 424 to 438.
        sqlstr += ",tb3.J301901 as tb3_J301901"
        sqlstr += ",tb3.J301902 as tb3_J301902"
        sqlstr += ",tb3.J301903 as tb3_J301903"
        sqlstr += ",tb3.J301904 as tb3_J301904"
        sqlstr += ",tb3.J301905 as tb3_J301905"
        sqlstr += ",tb3.J301906 as tb3_J301906"
        sqlstr += ",tb3.J301907 as tb3_J301907"
        sqlstr += ",tb3.J301908 as tb3_J301908"
        sqlstr += ",tb3.J301909 as tb3_J301909"
        sqlstr += ",tb3.J301910 as tb3_J301910"
        sqlstr += ",tb3.J301911 as tb3_J301911"
        sqlstr += ",tb3.J301912 as tb3_J301912"
        sqlstr += ",tb3.J301913 as tb3_J301913"
        sqlstr += ",tb3.J301914 as tb3_J301914"
        sqlstr += ",tb3.J301915 as tb3_J301915"
        ' tb4 repeats tb3's layout of nine blocks, starting with block 11 at result column 439.
        sqlstr += ",tb4.J401101 as tb4_J401101"
        sqlstr += ",tb4.J401102 as tb4_J401102"
        sqlstr += ",tb4.J401103 as tb4_J401103"
        sqlstr += ",tb4.J401104 as tb4_J401104"
        sqlstr += ",tb4.J401105 as tb4_J401105"
        sqlstr += ",tb4.J401106 as tb4_J401106"
        sqlstr += ",tb4.J401107 as tb4_J401107"
        sqlstr += ",tb4.J401108 as tb4_J401108"
        sqlstr += ",tb4.J401109 as tb4_J401109"
        sqlstr += ",tb4.J401110 as tb4_J401110"
        sqlstr += ",tb4.J401111 as tb4_J401111"
        sqlstr += ",tb4.J401112 as tb4_J401112"
        sqlstr += ",tb4.J401113 as tb4_J401113"
        sqlstr += ",tb4.J401114 as tb4_J401114"
        sqlstr += ",tb4.J401115 as tb4_J401115"
        ' The tb4 block 12 columns are result columns 454 to 468.
        sqlstr += ",tb4.J401201 as tb4_J401201"
        sqlstr += ",tb4.J401202 as tb4_J401202"
        sqlstr += ",tb4.J401203 as tb4_J401203"
        sqlstr += ",tb4.J401204 as tb4_J401204"
        sqlstr += ",tb4.J401205 as tb4_J401205"
        sqlstr += ",tb4.J401206 as tb4_J401206"
        sqlstr += ",tb4.J401207 as tb4_J401207"
        sqlstr += ",tb4.J401208 as tb4_J401208"
        sqlstr += ",tb4.J401209 as tb4_J401209"
        sqlstr += ",tb4.J401210 as tb4_J401210"
        sqlstr += ",tb4.J401211 as tb4_J401211"
        sqlstr += ",tb4.J401212 as tb4_J401212"
        sqlstr += ",tb4.J401213 as tb4_J401213"
        sqlstr += ",tb4.J401214 as tb4_J401214"
        sqlstr += ",tb4.J401215 as tb4_J401215"
        ' The tb4 block 13 columns are result columns 469 to 483.
        sqlstr += ",tb4.J401301 as tb4_J401301"
        sqlstr += ",tb4.J401302 as tb4_J401302"
        sqlstr += ",tb4.J401303 as tb4_J401303"
        sqlstr += ",tb4.J401304 as tb4_J401304"
        sqlstr += ",tb4.J401305 as tb4_J401305"
        sqlstr += ",tb4.J401306 as tb4_J401306"
        sqlstr += ",tb4.J401307 as tb4_J401307"
        sqlstr += ",tb4.J401308 as tb4_J401308"
        sqlstr += ",tb4.J401309 as tb4_J401309"
        sqlstr += ",tb4.J401310 as tb4_J401310"
        sqlstr += ",tb4.J401311 as tb4_J401311"
        sqlstr += ",tb4.J401312 as tb4_J401312"
        sqlstr += ",tb4.J401313 as tb4_J401313"
        sqlstr += ",tb4.J401314 as tb4_J401314"
        sqlstr += ",tb4.J401315 as tb4_J401315"
        ' The tb4 block 14 columns are result columns 484 to 498.
        sqlstr += ",tb4.J401401 as tb4_J401401"
        sqlstr += ",tb4.J401402 as tb4_J401402"
        sqlstr += ",tb4.J401403 as tb4_J401403"
        sqlstr += ",tb4.J401404 as tb4_J401404"
        sqlstr += ",tb4.J401405 as tb4_J401405"
        sqlstr += ",tb4.J401406 as tb4_J401406"
        sqlstr += ",tb4.J401407 as tb4_J401407"
        sqlstr += ",tb4.J401408 as tb4_J401408"
        sqlstr += ",tb4.J401409 as tb4_J401409"
        sqlstr += ",tb4.J401410 as tb4_J401410"
        sqlstr += ",tb4.J401411 as tb4_J401411"
        sqlstr += ",tb4.J401412 as tb4_J401412"
        sqlstr += ",tb4.J401413 as tb4_J401413"
        sqlstr += ",tb4.J401414 as tb4_J401414"
        sqlstr += ",tb4.J401415 as tb4_J401415"
        ' The tb4 block 15 columns are result columns 499 to 513.
        sqlstr += ",tb4.J401501 as tb4_J401501"
        sqlstr += ",tb4.J401502 as tb4_J401502"
        sqlstr += ",tb4.J401503 as tb4_J401503"
        sqlstr += ",tb4.J401504 as tb4_J401504"
        sqlstr += ",tb4.J401505 as tb4_J401505"
        sqlstr += ",tb4.J401506 as tb4_J401506"
        sqlstr += ",tb4.J401507 as tb4_J401507"
        sqlstr += ",tb4.J401508 as tb4_J401508"
        sqlstr += ",tb4.J401509 as tb4_J401509"
        sqlstr += ",tb4.J401510 as tb4_J401510"
        sqlstr += ",tb4.J401511 as tb4_J401511"
        sqlstr += ",tb4.J401512 as tb4_J401512"
        sqlstr += ",tb4.J401513 as tb4_J401513"
        sqlstr += ",tb4.J401514 as tb4_J401514"
        sqlstr += ",tb4.J401515 as tb4_J401515"
        ' As in tb3, block 17 follows block 15 directly. For tb4 it is result columns 514 to 528.
        sqlstr += ",tb4.J401701 as tb4_J401701"
        sqlstr += ",tb4.J401702 as tb4_J401702"
        sqlstr += ",tb4.J401703 as tb4_J401703"
        sqlstr += ",tb4.J401704 as tb4_J401704"
        sqlstr += ",tb4.J401705 as tb4_J401705"
        sqlstr += ",tb4.J401706 as tb4_J401706"
        sqlstr += ",tb4.J401707 as tb4_J401707"
        sqlstr += ",tb4.J401708 as tb4_J401708"
        sqlstr += ",tb4.J401709 as tb4_J401709"
        sqlstr += ",tb4.J401710 as tb4_J401710"
        sqlstr += ",tb4.J401711 as tb4_J401711"
        sqlstr += ",tb4.J401712 as tb4_J401712"
        sqlstr += ",tb4.J401713 as tb4_J401713"
        sqlstr += ",tb4.J401714 as tb4_J401714"
        sqlstr += ",tb4.J401715 as tb4_J401715"
        ' The tb4 block 18 columns are result columns 529 to 543.
        sqlstr += ",tb4.J401801 as tb4_J401801"
        sqlstr += ",tb4.J401802 as tb4_J401802"
        sqlstr += ",tb4.J401803 as tb4_J401803"
        sqlstr += ",tb4.J401804 as tb4_J401804"
        sqlstr += ",tb4.J401805 as tb4_J401805"
        sqlstr += ",tb4.J401806 as tb4_J401806"
        sqlstr += ",tb4.J401807 as tb4_J401807"
        sqlstr += ",tb4.J401808 as tb4_J401808"
        sqlstr += ",tb4.J401809 as tb4_J401809"
        sqlstr += ",tb4.J401810 as tb4_J401810"
        sqlstr += ",tb4.J401811 as tb4_J401811"
        sqlstr += ",tb4.J401812 as tb4_J401812"
        sqlstr += ",tb4.J401813 as tb4_J401813"
        sqlstr += ",tb4.J401814 as tb4_J401814"
        sqlstr += ",tb4.J401815 as tb4_J401815"
        ' The tb4 block 10 columns are result columns 544 to 558.
        sqlstr += ",tb4.J401001 as tb4_J401001"
        sqlstr += ",tb4.J401002 as tb4_J401002"
        sqlstr += ",tb4.J401003 as tb4_J401003"
        sqlstr += ",tb4.J401004 as tb4_J401004"
        sqlstr += ",tb4.J401005 as tb4_J401005"
        sqlstr += ",tb4.J401006 as tb4_J401006"
        sqlstr += ",tb4.J401007 as tb4_J401007"
        sqlstr += ",tb4.J401008 as tb4_J401008"
        sqlstr += ",tb4.J401009 as tb4_J401009"
        sqlstr += ",tb4.J401010 as tb4_J401010"
        sqlstr += ",tb4.J401011 as tb4_J401011"
        sqlstr += ",tb4.J401012 as tb4_J401012"
        sqlstr += ",tb4.J401013 as tb4_J401013"
        sqlstr += ",tb4.J401014 as tb4_J401014"
        sqlstr += ",tb4.J401015 as tb4_J401015"
        ' The tb4 block 19 columns are result columns 559 to 573. That brings the table columns to
        ' 573 in all.
        sqlstr += ",tb4.J401901 as tb4_J401901"
        sqlstr += ",tb4.J401902 as tb4_J401902"
        sqlstr += ",tb4.J401903 as tb4_J401903"
        sqlstr += ",tb4.J401904 as tb4_J401904"
        sqlstr += ",tb4.J401905 as tb4_J401905"
        sqlstr += ",tb4.J401906 as tb4_J401906"
        sqlstr += ",tb4.J401907 as tb4_J401907"
        sqlstr += ",tb4.J401908 as tb4_J401908"
        sqlstr += ",tb4.J401909 as tb4_J401909"
        sqlstr += ",tb4.J401910 as tb4_J401910"
        sqlstr += ",tb4.J401911 as tb4_J401911"
        sqlstr += ",tb4.J401912 as tb4_J401912"
        sqlstr += ",tb4.J401913 as tb4_J401913"
        sqlstr += ",tb4.J401914 as tb4_J401914"
        ' This is the last column taken straight from a JISYFINP table. Every piece appended after
        ' it still starts with a comma, so the select list stays valid.
        sqlstr += ",tb4.J401915 as tb4_J401915"
        ' Each of these scalar subqueries reads one column of JISY08F222 for the current row's
        ' NENDO, TCD and HCD. No matching row gives null for that column. More than one matching
        ' row makes the whole query fail, because a subquery used as a value may return at most
        ' one row. Each alias equals the column name, and that alias is the name the result column
        ' carries.
        sqlstr += ",(select J1501 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J1501"
        ' The J15 group reads items 01 to 06, then 08 and 09, with no J1507. Its eight values are
        ' result columns 574 to 581. These aliases carry no table prefix, so they cannot clash
        ' with the tb-prefixed names.
        sqlstr += ",(select J1502 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J1502"
        sqlstr += ",(select J1503 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J1503"
        sqlstr += ",(select J1504 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J1504"
        sqlstr += ",(select J1505 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J1505"
        sqlstr += ",(select J1506 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J1506"
        ' Here the J15 group skips from 06 to 08, and the same gap appears in the J25 group
        ' further down.
        sqlstr += ",(select J1508 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J1508"
        sqlstr += ",(select J1509 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J1509"
        ' The J35 group reads items 01 to 05, then 08 and 09. That is seven values, result columns
        ' 582 to 588, with no 06 or 07.
        sqlstr += ",(select J3501 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J3501"
        sqlstr += ",(select J3502 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J3502"
        sqlstr += ",(select J3503 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J3503"
        sqlstr += ",(select J3504 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J3504"
        sqlstr += ",(select J3505 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J3505"
        ' After J3505 the J35 group jumps to 08, so this group is one column shorter than the J15
        ' group.
        sqlstr += ",(select J3508 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J3508"
        sqlstr += ",(select J3509 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J3509"
        ' J0151 stands alone between the J35 and J25 groups, at result column 589.
        sqlstr += ",(select J0151 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J0151"
        ' The J25 group has the same items as J15: 01 to 06, then 08 and 09. It fills result
        ' columns 590 to 597.
        sqlstr += ",(select J2501 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J2501"
        sqlstr += ",(select J2502 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J2502"
        sqlstr += ",(select J2503 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J2503"
        sqlstr += ",(select J2504 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J2504"
        sqlstr += ",(select J2505 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J2505"
        sqlstr += ",(select J2506 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J2506"
        sqlstr += ",(select J2508 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J2508"
        sqlstr += ",(select J2509 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J2509"
        ' The J45 group has the same items as J35: 01 to 05, then 08 and 09. It fills result
        ' columns 598 to 604.
        sqlstr += ",(select J4501 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J4501"
        sqlstr += ",(select J4502 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J4502"
        sqlstr += ",(select J4503 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J4503"
        sqlstr += ",(select J4504 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J4504"
        sqlstr += ",(select J4505 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J4505"
        sqlstr += ",(select J4508 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J4508"
        ' This is the last of 31 subqueries. Each one matches on tb1's key columns, so each result
        ' row gets its own lookup, and a key with no JISY08F222 row leaves all 31 values null.
        sqlstr += ",(select J4509 from JISY08F222 where " & _
              " NENDO=tb1.NENDO " & _
              " and  TCD=tb1.TCD " & _
              " and  HCD=tb1.HCD) as J4509"
        ' hm1_TNM and tm1_TNM both come from a column named TNM, one in 保険者マスタ and one in 都道府県ﾏｽﾀ.
        ' Their aliases are what keep the two apart in the result.
        sqlstr += ", hm1.TNM as hm1_TNM"
        ' hm1_TNM and hm1_HNM are result columns 605 and 606. Both are null when 保険者マスタ has no row
        ' for the insurer's TCD and HCD.
        sqlstr += ", hm1.HNM as hm1_HNM"
        ' tm1_TNM is result column 607. It is null when 都道府県ﾏｽﾀ has no row for the TCD.
        sqlstr += ", tm1.TNM as tm1_TNM"
        ' This column prints oldhcd when it is above zero and hcd otherwise, as three digits: 7
        ' becomes "007" and 45 becomes "045". When 保険者マスタ has no matching row, both values are
        ' null, the comparison is not true, and the result is null.
        sqlstr += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' 印刷F and ﾁｪｯｸ日付 are result columns 609 and 610, and ﾁｪｯｸ時間 is 611. All three are null for
        ' an insurer with no status row in 状況F of DIV J.
        sqlstr += ", jm1.印刷F as jm1_印刷F"
        ' ﾁｪｯｸ日付 keeps whatever type 状況F stores. Unlike ﾁｪｯｸ時間, it is not turned into text here.
        sqlstr += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' ﾁｪｯｸ時間 is formatted as 24-hour text such as 14:05:09. ﾁｪｯｸ日付 above is passed through
        ' unformatted.
        sqlstr += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 give the era and its start date that hold gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and cym
        ' respectively, through the GENGO joins below.
        sqlstr += ", gm1.GENGO as gm1_GENGO"
        ' gm1 follows the date gﾈﾝﾄﾞ. GENGO and SDATE are returned raw, in result columns 612 and
        ' 613, and both are null if no era range holds that date.
        sqlstr += ", gm1.SDATE as gm1_SDATE"
        ' gm2 follows gﾈﾝｹﾞﾂ and fills result columns 614 and 615.
        sqlstr += ", gm2.GENGO as gm2_GENGO"
        sqlstr += ", gm2.SDATE as gm2_SDATE"
        ' gm3 follows cym, the shifted month computed below, and fills result columns 616 and 617.
        ' stuki then becomes column 618.
        sqlstr += ", gm3.GENGO as gm3_GENGO"
        sqlstr += ", gm3.SDATE as gm3_SDATE"
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values 1 to 299, 0 and 999 set cym three months before gﾈﾝｹﾞﾂ, and every
        ' other value sets it two months before. In VB And binds tighter than Or, so the test
        ' reads (1 to 299) Or 0 Or 999. For example, with gﾈﾝｹﾞﾂ in month 6, a value of 150 gives
        ' month 3 and a value of 300 gives month 4. IIf evaluates both DateAdd calls before it
        ' chooses, and it returns Object, which is converted back to Date here.
        Dim cym As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' cym is written into the SQL through the default Date-to-String conversion, which follows
        ' the current culture. The GENGO joins below use the yyyyMMdd form instead. So the stuki
        ' column arrives as text in whatever date layout that culture uses.
        sqlstr += ",'" & cym & "' as stuki"
        'from
        sqlstr += " from JISYFINP1 as tb1"
        ' These three inner joins keep an insurer only when JISYFINP1 to JISYFINP4 all hold a row
        ' with the same NENDO, TCD and HCD. A row missing from any one table drops the insurer
        ' from the report. More than one row per key in any table repeats the insurer's line.
        sqlstr += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' JISYFINP3 is matched on the same three key columns as JISYFINP2.
        sqlstr += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        ' JISYFINP4 is the last inner join. With it, the key must exist in all four tables for the
        ' insurer to appear.
        sqlstr += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' These left joins keep the insurer's row when a master row is missing, and hm1_TNM,
        ' hm1_HNM or tm1_TNM are then null. hm1 matches on both TCD and HCD, while tm1 matches on
        ' TCD only. Because the filter fixes TCD, every row gets the same tm1_TNM.
        sqlstr += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' Because this join matches on TCD only, more than one 都道府県ﾏｽﾀ row for that TCD would
        ' repeat every insurer's line, once per row.
        sqlstr += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' 状況F is reduced by a GROUP BY over every column it supplies. That removes only rows
        ' identical in all seven columns. Two status rows for the same NENDO, TCD and HCD with a
        ' different check date or time both survive and print that insurer's line twice. The
        ' DIV='J' test sits in the join condition, not in the WHERE clause, so an insurer with no
        ' J status row still prints, with null 印刷F, ﾁｪｯｸ日付 and ﾁｪｯｸ時間.
        sqlstr += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join picks the row whose SDATE to EDATE range holds the date, and both ends
        ' count. The date goes in as yyyyMMdd text, so the comparison is on text. That text order
        ' matches date order only while SDATE and EDATE hold the same eight-digit form. No
        ' matching row leaves GENGO and SDATE null. Overlapping ranges would match several rows
        ' and repeat every insurer's line.
        sqlstr += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' gm2 receives gﾈﾝｹﾞﾂ as eight digits, year first, the same way gm1 receives gﾈﾝﾄﾞ. If
        ' gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ fall in different era ranges, gm1 and gm2 return different rows.
        sqlstr += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' cym is shifted back two or three months from gﾈﾝｹﾞﾂ. When that shift crosses an era
        ' start date, gm3 returns the earlier era while gm2 returns the later one.
        sqlstr += " left join GENGO as gm3 on gm3.SDATE <= '" & cym.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & cym.ToString("yyyyMMdd") & "'"
        'where
        sqlstr += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        'order by
        sqlstr += " order by tb1.hcd"
        ' The semicolon ends the single statement after ORDER BY. Any clause appended later would
        ' have to go before this line.
        sqlstr += ";"

        ' Only the PrintExec call is inside the Try. A failure while the SQL text is built, such
        ' as the Date conversion of the IIf result, leaves the function without the report name
        ' added to the message.
        Try

            ' PrintExec receives the report name J07021F印 and the finished SQL text. Only a True
            ' return from PrintExec marks the print as done.
            If PrintExec("J07021F印", sqlstr) = True Then
                ' The result is set by assigning to the function name. Every other path keeps the
                ' False set at the start.
                J07021F印_Print = True
            End If
        Catch ex As Exception
            ' The report name is put in front of the message with no separator, so the text reads
            ' J07021F印 directly followed by the original message. The original exception is kept
            ' as InnerException.
            Throw New Exception("J07021F印" & ex.Message, ex)
        End Try

    End Function

End Class
