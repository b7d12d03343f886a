Imports TALBETRA.Log
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports System.Web.UI.WebControls
Imports TALBETRA.Comm.Const.FORM_ID
Imports System.Data.SqlClient

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds one SQL statement for the J07021FZ印 print and passes it to PrintExec. The statement
    ''' returns one row per insurer of prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and year gﾈﾝﾄﾞ that has rows in all
    ''' four JISYFINP tables. Each row holds the answers, the master names, the print status and
    ''' three era lookups. Returns True only when PrintExec returns True.
    ''' </summary>
    Public Function J07021FZ印_Print() As Boolean
        ' Stays False unless PrintExec succeeds, which covers the path where it returns False.
        Dim fn_J07021FZ印_Print As Boolean = False
        Dim sSQL As String = ""

        '**********************************************************
        '作成:2017.03.13
        '
        '**********************************************************

        '**************************************************************************************
        '各入力項目に対してテーブル・カラムを設定する
        '項目指定は各関数で行う
        '　必要に応じてロジックを追加してください
        '**************************************************************************************
        sSQL = "select "
        '基本データ
        sSQL += " tb1.TCD as tb1_TCD"                         '都道府県ｺｰﾄﾞ
        ' NENDO, TCD and HCD form the key that every join and subquery below matches on.
        sSQL += ",tb1.HCD as tb1_HCD"                         '保険者ｺｰﾄﾞ
        sSQL += ",tb1.NENDO as tb1_NENDO"                         '年度
        '問診データ
        sSQL += ",tb1.J101101 as tb1_J101101"                         '問診　1回目_問1-1
        ' Column names follow J, table digit, 01, period digit, two-digit item: J101101 is table
        ' 1, period 1 (1回目), item 01. Items 01 to 04 are 問1, 05 to 07 問3, 08 to 11 問5 and 12 to 15
        ' 問7, fifteen per period, so J301408 is table 3, 5年前, 問5-1. The alias is the column name
        ' the result set carries to PrintExec, so renaming one changes the field name the print
        ' receives.
        sSQL += ",tb1.J101102 as tb1_J101102"                         '問診　1回目_問1-2
        sSQL += ",tb1.J101103 as tb1_J101103"                         '問診　1回目_問1-3
        sSQL += ",tb1.J101104 as tb1_J101104"                         '問診　1回目_問1-4
        sSQL += ",tb1.J101105 as tb1_J101105"                         '問診　1回目_問3-1
        sSQL += ",tb1.J101106 as tb1_J101106"                         '問診　1回目_問3-2
        sSQL += ",tb1.J101107 as tb1_J101107"                         '問診　1回目_問3-3
        sSQL += ",tb1.J101108 as tb1_J101108"                         '問診　1回目_問5-1
        sSQL += ",tb1.J101109 as tb1_J101109"                         '問診　1回目_問5-2
        sSQL += ",tb1.J101110 as tb1_J101110"                         '問診　1回目_問5-3
        sSQL += ",tb1.J101111 as tb1_J101111"                         '問診　1回目_問5-4
        sSQL += ",tb1.J101112 as tb1_J101112"                         '問診　1回目_問7-1
        sSQL += ",tb1.J101113 as tb1_J101113"                         '問診　1回目_問7-2
        sSQL += ",tb1.J101114 as tb1_J101114"                         '問診　1回目_問7-3
        sSQL += ",tb1.J101115 as tb1_J101115"                         '問診　1回目_問7-4
        sSQL += ",tb1.J101201 as tb1_J101201"                         '問診　3年前_問1-1
        sSQL += ",tb1.J101202 as tb1_J101202"                         '問診　3年前_問1-2
        sSQL += ",tb1.J101203 as tb1_J101203"                         '問診　3年前_問1-3
        sSQL += ",tb1.J101204 as tb1_J101204"                         '問診　3年前_問1-4
        sSQL += ",tb1.J101205 as tb1_J101205"                         '問診　3年前_問3-1
        sSQL += ",tb1.J101206 as tb1_J101206"                         '問診　3年前_問3-2
        sSQL += ",tb1.J101207 as tb1_J101207"                         '問診　3年前_問3-3
        sSQL += ",tb1.J101208 as tb1_J101208"                         '問診　3年前_問5-1
        sSQL += ",tb1.J101209 as tb1_J101209"                         '問診　3年前_問5-2
        sSQL += ",tb1.J101210 as tb1_J101210"                         '問診　3年前_問5-3
        sSQL += ",tb1.J101211 as tb1_J101211"                         '問診　3年前_問5-4
        sSQL += ",tb1.J101212 as tb1_J101212"                         '問診　3年前_問7-1
        sSQL += ",tb1.J101213 as tb1_J101213"                         '問診　3年前_問7-2
        sSQL += ",tb1.J101214 as tb1_J101214"                         '問診　3年前_問7-3
        sSQL += ",tb1.J101215 as tb1_J101215"                         '問診　3年前_問7-4
        sSQL += ",tb1.J101301 as tb1_J101301"                         '問診　4年前_問1-1
        sSQL += ",tb1.J101302 as tb1_J101302"                         '問診　4年前_問1-2
        sSQL += ",tb1.J101303 as tb1_J101303"                         '問診　4年前_問1-3
        sSQL += ",tb1.J101304 as tb1_J101304"                         '問診　4年前_問1-4
        sSQL += ",tb1.J101305 as tb1_J101305"                         '問診　4年前_問3-1
        sSQL += ",tb1.J101306 as tb1_J101306"                         '問診　4年前_問3-2
        sSQL += ",tb1.J101307 as tb1_J101307"                         '問診　4年前_問3-3
        sSQL += ",tb1.J101308 as tb1_J101308"                         '問診　4年前_問5-1
        sSQL += ",tb1.J101309 as tb1_J101309"                         '問診　4年前_問5-2
        sSQL += ",tb1.J101310 as tb1_J101310"                         '問診　4年前_問5-3
        sSQL += ",tb1.J101311 as tb1_J101311"                         '問診　4年前_問5-4
        sSQL += ",tb1.J101312 as tb1_J101312"                         '問診　4年前_問7-1
        sSQL += ",tb1.J101313 as tb1_J101313"                         '問診　4年前_問7-2
        sSQL += ",tb1.J101314 as tb1_J101314"                         '問診　4年前_問7-3
        sSQL += ",tb1.J101315 as tb1_J101315"                         '問診　4年前_問7-4
        sSQL += ",tb1.J101401 as tb1_J101401"                         '問診　5年前_問1-1
        sSQL += ",tb1.J101402 as tb1_J101402"                         '問診　5年前_問1-2
        sSQL += ",tb1.J101403 as tb1_J101403"                         '問診　5年前_問1-3
        sSQL += ",tb1.J101404 as tb1_J101404"                         '問診　5年前_問1-4
        sSQL += ",tb1.J101405 as tb1_J101405"                         '問診　5年前_問3-1
        sSQL += ",tb1.J101406 as tb1_J101406"                         '問診　5年前_問3-2
        sSQL += ",tb1.J101407 as tb1_J101407"                         '問診　5年前_問3-3
        sSQL += ",tb1.J101408 as tb1_J101408"                         '問診　5年前_問5-1
        sSQL += ",tb1.J101409 as tb1_J101409"                         '問診　5年前_問5-2
        sSQL += ",tb1.J101410 as tb1_J101410"                         '問診　5年前_問5-3
        sSQL += ",tb1.J101411 as tb1_J101411"                         '問診　5年前_問5-4
        sSQL += ",tb1.J101412 as tb1_J101412"                         '問診　5年前_問7-1
        sSQL += ",tb1.J101413 as tb1_J101413"                         '問診　5年前_問7-2
        sSQL += ",tb1.J101414 as tb1_J101414"                         '問診　5年前_問7-3
        sSQL += ",tb1.J101415 as tb1_J101415"                         '問診　5年前_問7-4
        sSQL += ",tb1.J101501 as tb1_J101501"                         '問診　6年前_問1-1
        sSQL += ",tb1.J101502 as tb1_J101502"                         '問診　6年前_問1-2
        sSQL += ",tb1.J101503 as tb1_J101503"                         '問診　6年前_問1-3
        sSQL += ",tb1.J101504 as tb1_J101504"                         '問診　6年前_問1-4
        sSQL += ",tb1.J101505 as tb1_J101505"                         '問診　6年前_問3-1
        sSQL += ",tb1.J101506 as tb1_J101506"                         '問診　6年前_問3-2
        sSQL += ",tb1.J101507 as tb1_J101507"                         '問診　6年前_問3-3
        sSQL += ",tb1.J101508 as tb1_J101508"                         '問診　6年前_問5-1
        sSQL += ",tb1.J101509 as tb1_J101509"                         '問診　6年前_問5-2
        sSQL += ",tb1.J101510 as tb1_J101510"                         '問診　6年前_問5-3
        sSQL += ",tb1.J101511 as tb1_J101511"                         '問診　6年前_問5-4
        sSQL += ",tb1.J101512 as tb1_J101512"                         '問診　6年前_問7-1
        sSQL += ",tb1.J101513 as tb1_J101513"                         '問診　6年前_問7-2
        sSQL += ",tb1.J101514 as tb1_J101514"                         '問診　6年前_問7-3
        sSQL += ",tb1.J101515 as tb1_J101515"                         '問診　6年前_問7-4
        sSQL += ",tb1.J101601 as tb1_J101601"                         '問診　7年前_問1-1
        sSQL += ",tb1.J101602 as tb1_J101602"                         '問診　7年前_問1-2
        sSQL += ",tb1.J101603 as tb1_J101603"                         '問診　7年前_問1-3
        sSQL += ",tb1.J101604 as tb1_J101604"                         '問診　7年前_問1-4
        sSQL += ",tb1.J101605 as tb1_J101605"                         '問診　7年前_問3-1
        sSQL += ",tb1.J101606 as tb1_J101606"                         '問診　7年前_問3-2
        sSQL += ",tb1.J101607 as tb1_J101607"                         '問診　7年前_問3-3
        sSQL += ",tb1.J101608 as tb1_J101608"                         '問診　7年前_問5-1
        sSQL += ",tb1.J101609 as tb1_J101609"                         '問診　7年前_問5-2
        sSQL += ",tb1.J101610 as tb1_J101610"                         '問診　7年前_問5-3
        sSQL += ",tb1.J101611 as tb1_J101611"                         '問診　7年前_問5-4
        sSQL += ",tb1.J101612 as tb1_J101612"                         '問診　7年前_問7-1
        sSQL += ",tb1.J101613 as tb1_J101613"                         '問診　7年前_問7-2
        sSQL += ",tb1.J101614 as tb1_J101614"                         '問診　7年前_問7-3
        sSQL += ",tb1.J101615 as tb1_J101615"                         '問診　7年前_問7-4
        sSQL += ",tb1.J101701 as tb1_J101701"                         '問診　8年前_問1-1
        sSQL += ",tb1.J101702 as tb1_J101702"                         '問診　8年前_問1-2
        sSQL += ",tb1.J101703 as tb1_J101703"                         '問診　8年前_問1-3
        sSQL += ",tb1.J101704 as tb1_J101704"                         '問診　8年前_問1-4
        sSQL += ",tb1.J101705 as tb1_J101705"                         '問診　8年前_問3-1
        sSQL += ",tb1.J101706 as tb1_J101706"                         '問診　8年前_問3-2
        sSQL += ",tb1.J101707 as tb1_J101707"                         '問診　8年前_問3-3
        sSQL += ",tb1.J101708 as tb1_J101708"                         '問診　8年前_問5-1
        sSQL += ",tb1.J101709 as tb1_J101709"                         '問診　8年前_問5-2
        sSQL += ",tb1.J101710 as tb1_J101710"                         '問診　8年前_問5-3
        sSQL += ",tb1.J101711 as tb1_J101711"                         '問診　8年前_問5-4
        sSQL += ",tb1.J101712 as tb1_J101712"                         '問診　8年前_問7-1
        sSQL += ",tb1.J101713 as tb1_J101713"                         '問診　8年前_問7-2
        sSQL += ",tb1.J101714 as tb1_J101714"                         '問診　8年前_問7-3
        sSQL += ",tb1.J101715 as tb1_J101715"                         '問診　8年前_問7-4
        sSQL += ",tb1.J101801 as tb1_J101801"                         '問診　9年前_問1-1
        sSQL += ",tb1.J101802 as tb1_J101802"                         '問診　9年前_問1-2
        sSQL += ",tb1.J101803 as tb1_J101803"                         '問診　9年前_問1-3
        sSQL += ",tb1.J101804 as tb1_J101804"                         '問診　9年前_問1-4
        sSQL += ",tb1.J101805 as tb1_J101805"                         '問診　9年前_問3-1
        sSQL += ",tb1.J101806 as tb1_J101806"                         '問診　9年前_問3-2
        sSQL += ",tb1.J101807 as tb1_J101807"                         '問診　9年前_問3-3
        sSQL += ",tb1.J101808 as tb1_J101808"                         '問診　9年前_問5-1
        sSQL += ",tb1.J101809 as tb1_J101809"                         '問診　9年前_問5-2
        sSQL += ",tb1.J101810 as tb1_J101810"                         '問診　9年前_問5-3
        sSQL += ",tb1.J101811 as tb1_J101811"                         '問診　9年前_問5-4
        sSQL += ",tb1.J101812 as tb1_J101812"                         '問診　9年前_問7-1
        sSQL += ",tb1.J101813 as tb1_J101813"                         '問診　9年前_問7-2
        sSQL += ",tb1.J101814 as tb1_J101814"                         '問診　9年前_問7-3
        sSQL += ",tb1.J101815 as tb1_J101815"                         '問診　9年前_問7-4
        ' The period digit 0 means 10年前. It is listed after 8 (9年前) and before 9 (1年なん回目), so the
        ' list order is not the digit order.
        sSQL += ",tb1.J101001 as tb1_J101001"                         '問診　10年前_問1-1
        sSQL += ",tb1.J101002 as tb1_J101002"                         '問診　10年前_問1-2
        sSQL += ",tb1.J101003 as tb1_J101003"                         '問診　10年前_問1-3
        sSQL += ",tb1.J101004 as tb1_J101004"                         '問診　10年前_問1-4
        sSQL += ",tb1.J101005 as tb1_J101005"                         '問診　10年前_問3-1
        sSQL += ",tb1.J101006 as tb1_J101006"                         '問診　10年前_問3-2
        sSQL += ",tb1.J101007 as tb1_J101007"                         '問診　10年前_問3-3
        sSQL += ",tb1.J101008 as tb1_J101008"                         '問診　10年前_問5-1
        sSQL += ",tb1.J101009 as tb1_J101009"                         '問診　10年前_問5-2
        sSQL += ",tb1.J101010 as tb1_J101010"                         '問診　10年前_問5-3
        sSQL += ",tb1.J101011 as tb1_J101011"                         '問診　10年前_問5-4
        sSQL += ",tb1.J101012 as tb1_J101012"                         '問診　10年前_問7-1
        sSQL += ",tb1.J101013 as tb1_J101013"                         '問診　10年前_問7-2
        sSQL += ",tb1.J101014 as tb1_J101014"                         '問診　10年前_問7-3
        sSQL += ",tb1.J101015 as tb1_J101015"                         '問診　10年前_問7-4
        ' The period digit 9 is 1年なん回目, the last block of each table.
        sSQL += ",tb1.J101901 as tb1_J101901"                         '問診　1年なん回目_問1-1
        sSQL += ",tb1.J101902 as tb1_J101902"                         '問診　1年なん回目_問1-2
        sSQL += ",tb1.J101903 as tb1_J101903"                         '問診　1年なん回目_問1-3
        sSQL += ",tb1.J101904 as tb1_J101904"                         '問診　1年なん回目_問1-4
        sSQL += ",tb1.J101905 as tb1_J101905"                         '問診　1年なん回目_問3-1
        sSQL += ",tb1.J101906 as tb1_J101906"                         '問診　1年なん回目_問3-2
        sSQL += ",tb1.J101907 as tb1_J101907"                         '問診　1年なん回目_問3-3
        sSQL += ",tb1.J101908 as tb1_J101908"                         '問診　1年なん回目_問5-1
        sSQL += ",tb1.J101909 as tb1_J101909"                         '問診　1年なん回目_問5-2
        sSQL += ",tb1.J101910 as tb1_J101910"                         '問診　1年なん回目_問5-3
        sSQL += ",tb1.J101911 as tb1_J101911"                         '問診　1年なん回目_問5-4
        sSQL += ",tb1.J101912 as tb1_J101912"                         '問診　1年なん回目_問7-1
        sSQL += ",tb1.J101913 as tb1_J101913"                         '問診　1年なん回目_問7-2
        sSQL += ",tb1.J101914 as tb1_J101914"                         '問診　1年なん回目_問7-3
        sSQL += ",tb1.J101915 as tb1_J101915"                         '問診　1年なん回目_問7-4

        ' Same layout as tb1, read from JISYFINP2 with the J2 column prefix and the tb2_ alias
        ' prefix.
        sSQL += ",tb2.J201101 as tb2_J201101"                         '問診　1回目_問1-1
        sSQL += ",tb2.J201102 as tb2_J201102"                         '問診　1回目_問1-2
        sSQL += ",tb2.J201103 as tb2_J201103"                         '問診　1回目_問1-3
        sSQL += ",tb2.J201104 as tb2_J201104"                         '問診　1回目_問1-4
        sSQL += ",tb2.J201105 as tb2_J201105"                         '問診　1回目_問3-1
        sSQL += ",tb2.J201106 as tb2_J201106"                         '問診　1回目_問3-2
        sSQL += ",tb2.J201107 as tb2_J201107"                         '問診　1回目_問3-3
        sSQL += ",tb2.J201108 as tb2_J201108"                         '問診　1回目_問5-1
        sSQL += ",tb2.J201109 as tb2_J201109"                         '問診　1回目_問5-2
        sSQL += ",tb2.J201110 as tb2_J201110"                         '問診　1回目_問5-3
        sSQL += ",tb2.J201111 as tb2_J201111"                         '問診　1回目_問5-4
        sSQL += ",tb2.J201112 as tb2_J201112"                         '問診　1回目_問7-1
        sSQL += ",tb2.J201113 as tb2_J201113"                         '問診　1回目_問7-2
        sSQL += ",tb2.J201114 as tb2_J201114"                         '問診　1回目_問7-3
        sSQL += ",tb2.J201115 as tb2_J201115"                         '問診　1回目_問7-4
        sSQL += ",tb2.J201201 as tb2_J201201"                         '問診　3年前_問1-1
        sSQL += ",tb2.J201202 as tb2_J201202"                         '問診　3年前_問1-2
        sSQL += ",tb2.J201203 as tb2_J201203"                         '問診　3年前_問1-3
        sSQL += ",tb2.J201204 as tb2_J201204"                         '問診　3年前_問1-4
        sSQL += ",tb2.J201205 as tb2_J201205"                         '問診　3年前_問3-1
        sSQL += ",tb2.J201206 as tb2_J201206"                         '問診　3年前_問3-2
        sSQL += ",tb2.J201207 as tb2_J201207"                         '問診　3年前_問3-3
        sSQL += ",tb2.J201208 as tb2_J201208"                         '問診　3年前_問5-1
        sSQL += ",tb2.J201209 as tb2_J201209"                         '問診　3年前_問5-2
        sSQL += ",tb2.J201210 as tb2_J201210"                         '問診　3年前_問5-3
        sSQL += ",tb2.J201211 as tb2_J201211"                         '問診　3年前_問5-4
        sSQL += ",tb2.J201212 as tb2_J201212"                         '問診　3年前_問7-1
        sSQL += ",tb2.J201213 as tb2_J201213"                         '問診　3年前_問7-2
        sSQL += ",tb2.J201214 as tb2_J201214"                         '問診　3年前_問7-3
        sSQL += ",tb2.J201215 as tb2_J201215"                         '問診　3年前_問7-4
        sSQL += ",tb2.J201301 as tb2_J201301"                         '問診　4年前_問1-1
        sSQL += ",tb2.J201302 as tb2_J201302"                         '問診　4年前_問1-2
        sSQL += ",tb2.J201303 as tb2_J201303"                         '問診　4年前_問1-3
        sSQL += ",tb2.J201304 as tb2_J201304"                         '問診　4年前_問1-4
        sSQL += ",tb2.J201305 as tb2_J201305"                         '問診　4年前_問3-1
        sSQL += ",tb2.J201306 as tb2_J201306"                         '問診　4年前_問3-2
        sSQL += ",tb2.J201307 as tb2_J201307"                         '問診　4年前_問3-3
        sSQL += ",tb2.J201308 as tb2_J201308"                         '問診　4年前_問5-1
        sSQL += ",tb2.J201309 as tb2_J201309"                         '問診　4年前_問5-2
        sSQL += ",tb2.J201310 as tb2_J201310"                         '問診　4年前_問5-3
        sSQL += ",tb2.J201311 as tb2_J201311"                         '問診　4年前_問5-4
        sSQL += ",tb2.J201312 as tb2_J201312"                         '問診　4年前_問7-1
        sSQL += ",tb2.J201313 as tb2_J201313"                         '問診　4年前_問7-2
        sSQL += ",tb2.J201314 as tb2_J201314"                         '問診　4年前_問7-3
        sSQL += ",tb2.J201315 as tb2_J201315"                         '問診　4年前_問7-4
        sSQL += ",tb2.J201401 as tb2_J201401"                         '問診　5年前_問1-1
        sSQL += ",tb2.J201402 as tb2_J201402"                         '問診　5年前_問1-2
        sSQL += ",tb2.J201403 as tb2_J201403"                         '問診　5年前_問1-3
        sSQL += ",tb2.J201404 as tb2_J201404"                         '問診　5年前_問1-4
        sSQL += ",tb2.J201405 as tb2_J201405"                         '問診　5年前_問3-1
        sSQL += ",tb2.J201406 as tb2_J201406"                         '問診　5年前_問3-2
        sSQL += ",tb2.J201407 as tb2_J201407"                         '問診　5年前_問3-3
        sSQL += ",tb2.J201408 as tb2_J201408"                         '問診　5年前_問5-1
        sSQL += ",tb2.J201409 as tb2_J201409"                         '問診　5年前_問5-2
        sSQL += ",tb2.J201410 as tb2_J201410"                         '問診　5年前_問5-3
        sSQL += ",tb2.J201411 as tb2_J201411"                         '問診　5年前_問5-4
        sSQL += ",tb2.J201412 as tb2_J201412"                         '問診　5年前_問7-1
        sSQL += ",tb2.J201413 as tb2_J201413"                         '問診　5年前_問7-2
        sSQL += ",tb2.J201414 as tb2_J201414"                         '問診　5年前_問7-3
        sSQL += ",tb2.J201415 as tb2_J201415"                         '問診　5年前_問7-4
        sSQL += ",tb2.J201501 as tb2_J201501"                         '問診　6年前_問1-1
        sSQL += ",tb2.J201502 as tb2_J201502"                         '問診　6年前_問1-2
        sSQL += ",tb2.J201503 as tb2_J201503"                         '問診　6年前_問1-3
        sSQL += ",tb2.J201504 as tb2_J201504"                         '問診　6年前_問1-4
        sSQL += ",tb2.J201505 as tb2_J201505"                         '問診　6年前_問3-1
        sSQL += ",tb2.J201506 as tb2_J201506"                         '問診　6年前_問3-2
        sSQL += ",tb2.J201507 as tb2_J201507"                         '問診　6年前_問3-3
        sSQL += ",tb2.J201508 as tb2_J201508"                         '問診　6年前_問5-1
        sSQL += ",tb2.J201509 as tb2_J201509"                         '問診　6年前_問5-2
        sSQL += ",tb2.J201510 as tb2_J201510"                         '問診　6年前_問5-3
        sSQL += ",tb2.J201511 as tb2_J201511"                         '問診　6年前_問5-4
        sSQL += ",tb2.J201512 as tb2_J201512"                         '問診　6年前_問7-1
        sSQL += ",tb2.J201513 as tb2_J201513"                         '問診　6年前_問7-2
        sSQL += ",tb2.J201514 as tb2_J201514"                         '問診　6年前_問7-3
        sSQL += ",tb2.J201515 as tb2_J201515"                         '問診　6年前_問7-4
        sSQL += ",tb2.J201601 as tb2_J201601"                         '問診　7年前_問1-1
        sSQL += ",tb2.J201602 as tb2_J201602"                         '問診　7年前_問1-2
        sSQL += ",tb2.J201603 as tb2_J201603"                         '問診　7年前_問1-3
        sSQL += ",tb2.J201604 as tb2_J201604"                         '問診　7年前_問1-4
        sSQL += ",tb2.J201605 as tb2_J201605"                         '問診　7年前_問3-1
        sSQL += ",tb2.J201606 as tb2_J201606"                         '問診　7年前_問3-2
        sSQL += ",tb2.J201607 as tb2_J201607"                         '問診　7年前_問3-3
        sSQL += ",tb2.J201608 as tb2_J201608"                         '問診　7年前_問5-1
        sSQL += ",tb2.J201609 as tb2_J201609"                         '問診　7年前_問5-2
        sSQL += ",tb2.J201610 as tb2_J201610"                         '問診　7年前_問5-3
        sSQL += ",tb2.J201611 as tb2_J201611"                         '問診　7年前_問5-4
        sSQL += ",tb2.J201612 as tb2_J201612"                         '問診　7年前_問7-1
        sSQL += ",tb2.J201613 as tb2_J201613"                         '問診　7年前_問7-2
        sSQL += ",tb2.J201614 as tb2_J201614"                         '問診　7年前_問7-3
        sSQL += ",tb2.J201615 as tb2_J201615"                         '問診　7年前_問7-4
        sSQL += ",tb2.J201701 as tb2_J201701"                         '問診　8年前_問1-1
        sSQL += ",tb2.J201702 as tb2_J201702"                         '問診　8年前_問1-2
        sSQL += ",tb2.J201703 as tb2_J201703"                         '問診　8年前_問1-3
        sSQL += ",tb2.J201704 as tb2_J201704"                         '問診　8年前_問1-4
        sSQL += ",tb2.J201705 as tb2_J201705"                         '問診　8年前_問3-1
        sSQL += ",tb2.J201706 as tb2_J201706"                         '問診　8年前_問3-2
        sSQL += ",tb2.J201707 as tb2_J201707"                         '問診　8年前_問3-3
        sSQL += ",tb2.J201708 as tb2_J201708"                         '問診　8年前_問5-1
        sSQL += ",tb2.J201709 as tb2_J201709"                         '問診　8年前_問5-2
        sSQL += ",tb2.J201710 as tb2_J201710"                         '問診　8年前_問5-3
        sSQL += ",tb2.J201711 as tb2_J201711"                         '問診　8年前_問5-4
        sSQL += ",tb2.J201712 as tb2_J201712"                         '問診　8年前_問7-1
        sSQL += ",tb2.J201713 as tb2_J201713"                         '問診　8年前_問7-2
        sSQL += ",tb2.J201714 as tb2_J201714"                         '問診　8年前_問7-3
        sSQL += ",tb2.J201715 as tb2_J201715"                         '問診　8年前_問7-4
        sSQL += ",tb2.J201801 as tb2_J201801"                         '問診　9年前_問1-1
        sSQL += ",tb2.J201802 as tb2_J201802"                         '問診　9年前_問1-2
        sSQL += ",tb2.J201803 as tb2_J201803"                         '問診　9年前_問1-3
        sSQL += ",tb2.J201804 as tb2_J201804"                         '問診　9年前_問1-4
        sSQL += ",tb2.J201805 as tb2_J201805"                         '問診　9年前_問3-1
        sSQL += ",tb2.J201806 as tb2_J201806"                         '問診　9年前_問3-2
        sSQL += ",tb2.J201807 as tb2_J201807"                         '問診　9年前_問3-3
        sSQL += ",tb2.J201808 as tb2_J201808"                         '問診　9年前_問5-1
        sSQL += ",tb2.J201809 as tb2_J201809"                         '問診　9年前_問5-2
        sSQL += ",tb2.J201810 as tb2_J201810"                         '問診　9年前_問5-3
        sSQL += ",tb2.J201811 as tb2_J201811"                         '問診　9年前_問5-4
        sSQL += ",tb2.J201812 as tb2_J201812"                         '問診　9年前_問7-1
        sSQL += ",tb2.J201813 as tb2_J201813"                         '問診　9年前_問7-2
        sSQL += ",tb2.J201814 as tb2_J201814"                         '問診　9年前_問7-3
        sSQL += ",tb2.J201815 as tb2_J201815"                         '問診　9年前_問7-4
        sSQL += ",tb2.J201001 as tb2_J201001"                         '問診　10年前_問1-1
        sSQL += ",tb2.J201002 as tb2_J201002"                         '問診　10年前_問1-2
        sSQL += ",tb2.J201003 as tb2_J201003"                         '問診　10年前_問1-3
        sSQL += ",tb2.J201004 as tb2_J201004"                         '問診　10年前_問1-4
        sSQL += ",tb2.J201005 as tb2_J201005"                         '問診　10年前_問3-1
        sSQL += ",tb2.J201006 as tb2_J201006"                         '問診　10年前_問3-2
        sSQL += ",tb2.J201007 as tb2_J201007"                         '問診　10年前_問3-3
        sSQL += ",tb2.J201008 as tb2_J201008"                         '問診　10年前_問5-1
        sSQL += ",tb2.J201009 as tb2_J201009"                         '問診　10年前_問5-2
        sSQL += ",tb2.J201010 as tb2_J201010"                         '問診　10年前_問5-3
        sSQL += ",tb2.J201011 as tb2_J201011"                         '問診　10年前_問5-4
        sSQL += ",tb2.J201012 as tb2_J201012"                         '問診　10年前_問7-1
        sSQL += ",tb2.J201013 as tb2_J201013"                         '問診　10年前_問7-2
        sSQL += ",tb2.J201014 as tb2_J201014"                         '問診　10年前_問7-3
        sSQL += ",tb2.J201015 as tb2_J201015"                         '問診　10年前_問7-4
        sSQL += ",tb2.J201901 as tb2_J201901"                         '問診　1年なん回目_問1-1
        sSQL += ",tb2.J201902 as tb2_J201902"                         '問診　1年なん回目_問1-2
        sSQL += ",tb2.J201903 as tb2_J201903"                         '問診　1年なん回目_問1-3
        sSQL += ",tb2.J201904 as tb2_J201904"                         '問診　1年なん回目_問1-4
        sSQL += ",tb2.J201905 as tb2_J201905"                         '問診　1年なん回目_問3-1
        sSQL += ",tb2.J201906 as tb2_J201906"                         '問診　1年なん回目_問3-2
        sSQL += ",tb2.J201907 as tb2_J201907"                         '問診　1年なん回目_問3-3
        sSQL += ",tb2.J201908 as tb2_J201908"                         '問診　1年なん回目_問5-1
        sSQL += ",tb2.J201909 as tb2_J201909"                         '問診　1年なん回目_問5-2
        sSQL += ",tb2.J201910 as tb2_J201910"                         '問診　1年なん回目_問5-3
        sSQL += ",tb2.J201911 as tb2_J201911"                         '問診　1年なん回目_問5-4
        sSQL += ",tb2.J201912 as tb2_J201912"                         '問診　1年なん回目_問7-1
        sSQL += ",tb2.J201913 as tb2_J201913"                         '問診　1年なん回目_問7-2
        sSQL += ",tb2.J201914 as tb2_J201914"                         '問診　1年なん回目_問7-3
        sSQL += ",tb2.J201915 as tb2_J201915"                         '問診　1年なん回目_問7-4

        ' Same layout, read from JISYFINP3 with the J3 prefix and the tb3_ alias.
        sSQL += ",tb3.J301101 as tb3_J301101"                         '問診　1回目_問1-1
        sSQL += ",tb3.J301102 as tb3_J301102"                         '問診　1回目_問1-2
        sSQL += ",tb3.J301103 as tb3_J301103"                         '問診　1回目_問1-3
        sSQL += ",tb3.J301104 as tb3_J301104"                         '問診　1回目_問1-4
        sSQL += ",tb3.J301105 as tb3_J301105"                         '問診　1回目_問3-1
        sSQL += ",tb3.J301106 as tb3_J301106"                         '問診　1回目_問3-2
        sSQL += ",tb3.J301107 as tb3_J301107"                         '問診　1回目_問3-3
        sSQL += ",tb3.J301108 as tb3_J301108"                         '問診　1回目_問5-1
        sSQL += ",tb3.J301109 as tb3_J301109"                         '問診　1回目_問5-2
        sSQL += ",tb3.J301110 as tb3_J301110"                         '問診　1回目_問5-3
        sSQL += ",tb3.J301111 as tb3_J301111"                         '問診　1回目_問5-4
        sSQL += ",tb3.J301112 as tb3_J301112"                         '問診　1回目_問7-1
        sSQL += ",tb3.J301113 as tb3_J301113"                         '問診　1回目_問7-2
        sSQL += ",tb3.J301114 as tb3_J301114"                         '問診　1回目_問7-3
        sSQL += ",tb3.J301115 as tb3_J301115"                         '問診　1回目_問7-4
        sSQL += ",tb3.J301201 as tb3_J301201"                         '問診　3年前_問1-1
        sSQL += ",tb3.J301202 as tb3_J301202"                         '問診　3年前_問1-2
        sSQL += ",tb3.J301203 as tb3_J301203"                         '問診　3年前_問1-3
        sSQL += ",tb3.J301204 as tb3_J301204"                         '問診　3年前_問1-4
        sSQL += ",tb3.J301205 as tb3_J301205"                         '問診　3年前_問3-1
        sSQL += ",tb3.J301206 as tb3_J301206"                         '問診　3年前_問3-2
        sSQL += ",tb3.J301207 as tb3_J301207"                         '問診　3年前_問3-3
        sSQL += ",tb3.J301208 as tb3_J301208"                         '問診　3年前_問5-1
        sSQL += ",tb3.J301209 as tb3_J301209"                         '問診　3年前_問5-2
        sSQL += ",tb3.J301210 as tb3_J301210"                         '問診　3年前_問5-3
        sSQL += ",tb3.J301211 as tb3_J301211"                         '問診　3年前_問5-4
        sSQL += ",tb3.J301212 as tb3_J301212"                         '問診　3年前_問7-1
        sSQL += ",tb3.J301213 as tb3_J301213"                         '問診　3年前_問7-2
        sSQL += ",tb3.J301214 as tb3_J301214"                         '問診　3年前_問7-3
        sSQL += ",tb3.J301215 as tb3_J301215"                         '問診　3年前_問7-4
        sSQL += ",tb3.J301301 as tb3_J301301"                         '問診　4年前_問1-1
        sSQL += ",tb3.J301302 as tb3_J301302"                         '問診　4年前_問1-2
        sSQL += ",tb3.J301303 as tb3_J301303"                         '問診　4年前_問1-3
        sSQL += ",tb3.J301304 as tb3_J301304"                         '問診　4年前_問1-4
        sSQL += ",tb3.J301305 as tb3_J301305"                         '問診　4年前_問3-1
        sSQL += ",tb3.J301306 as tb3_J301306"                         '問診　4年前_問3-2
        sSQL += ",tb3.J301307 as tb3_J301307"                         '問診　4年前_問3-3
        sSQL += ",tb3.J301308 as tb3_J301308"                         '問診　4年前_問5-1
        sSQL += ",tb3.J301309 as tb3_J301309"                         '問診　4年前_問5-2
        sSQL += ",tb3.J301310 as tb3_J301310"                         '問診　4年前_問5-3
        sSQL += ",tb3.J301311 as tb3_J301311"                         '問診　4年前_問5-4
        sSQL += ",tb3.J301312 as tb3_J301312"                         '問診　4年前_問7-1
        sSQL += ",tb3.J301313 as tb3_J301313"                         '問診　4年前_問7-2
        sSQL += ",tb3.J301314 as tb3_J301314"                         '問診　4年前_問7-3
        sSQL += ",tb3.J301315 as tb3_J301315"                         '問診　4年前_問7-4
        sSQL += ",tb3.J301401 as tb3_J301401"                         '問診　5年前_問1-1
        sSQL += ",tb3.J301402 as tb3_J301402"                         '問診　5年前_問1-2
        sSQL += ",tb3.J301403 as tb3_J301403"                         '問診　5年前_問1-3
        sSQL += ",tb3.J301404 as tb3_J301404"                         '問診　5年前_問1-4
        sSQL += ",tb3.J301405 as tb3_J301405"                         '問診　5年前_問3-1
        sSQL += ",tb3.J301406 as tb3_J301406"                         '問診　5年前_問3-2
        sSQL += ",tb3.J301407 as tb3_J301407"                         '問診　5年前_問3-3
        sSQL += ",tb3.J301408 as tb3_J301408"                         '問診　5年前_問5-1
        sSQL += ",tb3.J301409 as tb3_J301409"                         '問診　5年前_問5-2
        sSQL += ",tb3.J301410 as tb3_J301410"                         '問診　5年前_問5-3
        sSQL += ",tb3.J301411 as tb3_J301411"                         '問診　5年前_問5-4
        sSQL += ",tb3.J301412 as tb3_J301412"                         '問診　5年前_問7-1
        sSQL += ",tb3.J301413 as tb3_J301413"                         '問診　5年前_問7-2
        sSQL += ",tb3.J301414 as tb3_J301414"                         '問診　5年前_問7-3
        sSQL += ",tb3.J301415 as tb3_J301415"                         '問診　5年前_問7-4
        sSQL += ",tb3.J301501 as tb3_J301501"                         '問診　6年前_問1-1
        sSQL += ",tb3.J301502 as tb3_J301502"                         '問診　6年前_問1-2
        sSQL += ",tb3.J301503 as tb3_J301503"                         '問診　6年前_問1-3
        sSQL += ",tb3.J301504 as tb3_J301504"                         '問診　6年前_問1-4
        sSQL += ",tb3.J301505 as tb3_J301505"                         '問診　6年前_問3-1
        sSQL += ",tb3.J301506 as tb3_J301506"                         '問診　6年前_問3-2
        sSQL += ",tb3.J301507 as tb3_J301507"                         '問診　6年前_問3-3
        sSQL += ",tb3.J301508 as tb3_J301508"                         '問診　6年前_問5-1
        sSQL += ",tb3.J301509 as tb3_J301509"                         '問診　6年前_問5-2
        sSQL += ",tb3.J301510 as tb3_J301510"                         '問診　6年前_問5-3
        sSQL += ",tb3.J301511 as tb3_J301511"                         '問診　6年前_問5-4
        sSQL += ",tb3.J301512 as tb3_J301512"                         '問診　6年前_問7-1
        sSQL += ",tb3.J301513 as tb3_J301513"                         '問診　6年前_問7-2
        sSQL += ",tb3.J301514 as tb3_J301514"                         '問診　6年前_問7-3
        sSQL += ",tb3.J301515 as tb3_J301515"                         '問診　6年前_問7-4
        ' The tb3 list runs from the 6年前 block straight to 8年前. No J3016xx columns are selected,
        ' so the result holds no 7年前 fields for tb3.
        sSQL += ",tb3.J301701 as tb3_J301701"                         '問診　8年前_問1-1
        sSQL += ",tb3.J301702 as tb3_J301702"                         '問診　8年前_問1-2
        sSQL += ",tb3.J301703 as tb3_J301703"                         '問診　8年前_問1-3
        sSQL += ",tb3.J301704 as tb3_J301704"                         '問診　8年前_問1-4
        sSQL += ",tb3.J301705 as tb3_J301705"                         '問診　8年前_問3-1
        sSQL += ",tb3.J301706 as tb3_J301706"                         '問診　8年前_問3-2
        sSQL += ",tb3.J301707 as tb3_J301707"                         '問診　8年前_問3-3
        sSQL += ",tb3.J301708 as tb3_J301708"                         '問診　8年前_問5-1
        sSQL += ",tb3.J301709 as tb3_J301709"                         '問診　8年前_問5-2
        sSQL += ",tb3.J301710 as tb3_J301710"                         '問診　8年前_問5-3
        sSQL += ",tb3.J301711 as tb3_J301711"                         '問診　8年前_問5-4
        sSQL += ",tb3.J301712 as tb3_J301712"                         '問診　8年前_問7-1
        sSQL += ",tb3.J301713 as tb3_J301713"                         '問診　8年前_問7-2
        sSQL += ",tb3.J301714 as tb3_J301714"                         '問診　8年前_問7-3
        sSQL += ",tb3.J301715 as tb3_J301715"                         '問診　8年前_問7-4
        sSQL += ",tb3.J301801 as tb3_J301801"                         '問診　9年前_問1-1
        sSQL += ",tb3.J301802 as tb3_J301802"                         '問診　9年前_問1-2
        sSQL += ",tb3.J301803 as tb3_J301803"                         '問診　9年前_問1-3
        sSQL += ",tb3.J301804 as tb3_J301804"                         '問診　9年前_問1-4
        sSQL += ",tb3.J301805 as tb3_J301805"                         '問診　9年前_問3-1
        sSQL += ",tb3.J301806 as tb3_J301806"                         '問診　9年前_問3-2
        sSQL += ",tb3.J301807 as tb3_J301807"                         '問診　9年前_問3-3
        sSQL += ",tb3.J301808 as tb3_J301808"                         '問診　9年前_問5-1
        sSQL += ",tb3.J301809 as tb3_J301809"                         '問診　9年前_問5-2
        sSQL += ",tb3.J301810 as tb3_J301810"                         '問診　9年前_問5-3
        sSQL += ",tb3.J301811 as tb3_J301811"                         '問診　9年前_問5-4
        sSQL += ",tb3.J301812 as tb3_J301812"                         '問診　9年前_問7-1
        sSQL += ",tb3.J301813 as tb3_J301813"                         '問診　9年前_問7-2
        sSQL += ",tb3.J301814 as tb3_J301814"                         '問診　9年前_問7-3
        sSQL += ",tb3.J301815 as tb3_J301815"                         '問診　9年前_問7-4
        sSQL += ",tb3.J301001 as tb3_J301001"                         '問診　10年前_問1-1
        sSQL += ",tb3.J301002 as tb3_J301002"                         '問診　10年前_問1-2
        sSQL += ",tb3.J301003 as tb3_J301003"                         '問診　10年前_問1-3
        sSQL += ",tb3.J301004 as tb3_J301004"                         '問診　10年前_問1-4
        sSQL += ",tb3.J301005 as tb3_J301005"                         '問診　10年前_問3-1
        sSQL += ",tb3.J301006 as tb3_J301006"                         '問診　10年前_問3-2
        sSQL += ",tb3.J301007 as tb3_J301007"                         '問診　10年前_問3-3
        sSQL += ",tb3.J301008 as tb3_J301008"                         '問診　10年前_問5-1
        sSQL += ",tb3.J301009 as tb3_J301009"                         '問診　10年前_問5-2
        sSQL += ",tb3.J301010 as tb3_J301010"                         '問診　10年前_問5-3
        sSQL += ",tb3.J301011 as tb3_J301011"                         '問診　10年前_問5-4
        sSQL += ",tb3.J301012 as tb3_J301012"                         '問診　10年前_問7-1
        sSQL += ",tb3.J301013 as tb3_J301013"                         '問診　10年前_問7-2
        sSQL += ",tb3.J301014 as tb3_J301014"                         '問診　10年前_問7-3
        sSQL += ",tb3.J301015 as tb3_J301015"                         '問診　10年前_問7-4
        sSQL += ",tb3.J301901 as tb3_J301901"                         '問診　1年なん回目_問1-1
        sSQL += ",tb3.J301902 as tb3_J301902"                         '問診　1年なん回目_問1-2
        sSQL += ",tb3.J301903 as tb3_J301903"                         '問診　1年なん回目_問1-3
        sSQL += ",tb3.J301904 as tb3_J301904"                         '問診　1年なん回目_問1-4
        sSQL += ",tb3.J301905 as tb3_J301905"                         '問診　1年なん回目_問3-1
        sSQL += ",tb3.J301906 as tb3_J301906"                         '問診　1年なん回目_問3-2
        sSQL += ",tb3.J301907 as tb3_J301907"                         '問診　1年なん回目_問3-3
        sSQL += ",tb3.J301908 as tb3_J301908"                         '問診　1年なん回目_問5-1
        sSQL += ",tb3.J301909 as tb3_J301909"                         '問診　1年なん回目_問5-2
        sSQL += ",tb3.J301910 as tb3_J301910"                         '問診　1年なん回目_問5-3
        sSQL += ",tb3.J301911 as tb3_J301911"                         '問診　1年なん回目_問5-4
        sSQL += ",tb3.J301912 as tb3_J301912"                         '問診　1年なん回目_問7-1
        sSQL += ",tb3.J301913 as tb3_J301913"                         '問診　1年なん回目_問7-2
        sSQL += ",tb3.J301914 as tb3_J301914"                         '問診　1年なん回目_問7-3
        sSQL += ",tb3.J301915 as tb3_J301915"                         '問診　1年なん回目_問7-4

        ' Same layout, read from JISYFINP4 with the J4 prefix and the tb4_ alias.
        sSQL += ",tb4.J401101 as tb4_J401101"                         '問診　1回目_問1-1
        sSQL += ",tb4.J401102 as tb4_J401102"                         '問診　1回目_問1-2
        sSQL += ",tb4.J401103 as tb4_J401103"                         '問診　1回目_問1-3
        sSQL += ",tb4.J401104 as tb4_J401104"                         '問診　1回目_問1-4
        sSQL += ",tb4.J401105 as tb4_J401105"                         '問診　1回目_問3-1
        sSQL += ",tb4.J401106 as tb4_J401106"                         '問診　1回目_問3-2
        sSQL += ",tb4.J401107 as tb4_J401107"                         '問診　1回目_問3-3
        sSQL += ",tb4.J401108 as tb4_J401108"                         '問診　1回目_問5-1
        sSQL += ",tb4.J401109 as tb4_J401109"                         '問診　1回目_問5-2
        sSQL += ",tb4.J401110 as tb4_J401110"                         '問診　1回目_問5-3
        sSQL += ",tb4.J401111 as tb4_J401111"                         '問診　1回目_問5-4
        sSQL += ",tb4.J401112 as tb4_J401112"                         '問診　1回目_問7-1
        sSQL += ",tb4.J401113 as tb4_J401113"                         '問診　1回目_問7-2
        sSQL += ",tb4.J401114 as tb4_J401114"                         '問診　1回目_問7-3
        sSQL += ",tb4.J401115 as tb4_J401115"                         '問診　1回目_問7-4
        sSQL += ",tb4.J401201 as tb4_J401201"                         '問診　3年前_問1-1
        sSQL += ",tb4.J401202 as tb4_J401202"                         '問診　3年前_問1-2
        sSQL += ",tb4.J401203 as tb4_J401203"                         '問診　3年前_問1-3
        sSQL += ",tb4.J401204 as tb4_J401204"                         '問診　3年前_問1-4
        sSQL += ",tb4.J401205 as tb4_J401205"                         '問診　3年前_問3-1
        sSQL += ",tb4.J401206 as tb4_J401206"                         '問診　3年前_問3-2
        sSQL += ",tb4.J401207 as tb4_J401207"                         '問診　3年前_問3-3
        sSQL += ",tb4.J401208 as tb4_J401208"                         '問診　3年前_問5-1
        sSQL += ",tb4.J401209 as tb4_J401209"                         '問診　3年前_問5-2
        sSQL += ",tb4.J401210 as tb4_J401210"                         '問診　3年前_問5-3
        sSQL += ",tb4.J401211 as tb4_J401211"                         '問診　3年前_問5-4
        sSQL += ",tb4.J401212 as tb4_J401212"                         '問診　3年前_問7-1
        sSQL += ",tb4.J401213 as tb4_J401213"                         '問診　3年前_問7-2
        sSQL += ",tb4.J401214 as tb4_J401214"                         '問診　3年前_問7-3
        sSQL += ",tb4.J401215 as tb4_J401215"                         '問診　3年前_問7-4
        sSQL += ",tb4.J401301 as tb4_J401301"                         '問診　4年前_問1-1
        sSQL += ",tb4.J401302 as tb4_J401302"                         '問診　4年前_問1-2
        sSQL += ",tb4.J401303 as tb4_J401303"                         '問診　4年前_問1-3
        sSQL += ",tb4.J401304 as tb4_J401304"                         '問診　4年前_問1-4
        sSQL += ",tb4.J401305 as tb4_J401305"                         '問診　4年前_問3-1
        sSQL += ",tb4.J401306 as tb4_J401306"                         '問診　4年前_問3-2
        sSQL += ",tb4.J401307 as tb4_J401307"                         '問診　4年前_問3-3
        sSQL += ",tb4.J401308 as tb4_J401308"                         '問診　4年前_問5-1
        sSQL += ",tb4.J401309 as tb4_J401309"                         '問診　4年前_問5-2
        sSQL += ",tb4.J401310 as tb4_J401310"                         '問診　4年前_問5-3
        sSQL += ",tb4.J401311 as tb4_J401311"                         '問診　4年前_問5-4
        sSQL += ",tb4.J401312 as tb4_J401312"                         '問診　4年前_問7-1
        sSQL += ",tb4.J401313 as tb4_J401313"                         '問診　4年前_問7-2
        sSQL += ",tb4.J401314 as tb4_J401314"                         '問診　4年前_問7-3
        sSQL += ",tb4.J401315 as tb4_J401315"                         '問診　4年前_問7-4
        sSQL += ",tb4.J401401 as tb4_J401401"                         '問診　5年前_問1-1
        sSQL += ",tb4.J401402 as tb4_J401402"                         '問診　5年前_問1-2
        sSQL += ",tb4.J401403 as tb4_J401403"                         '問診　5年前_問1-3
        sSQL += ",tb4.J401404 as tb4_J401404"                         '問診　5年前_問1-4
        sSQL += ",tb4.J401405 as tb4_J401405"                         '問診　5年前_問3-1
        sSQL += ",tb4.J401406 as tb4_J401406"                         '問診　5年前_問3-2
        sSQL += ",tb4.J401407 as tb4_J401407"                         '問診　5年前_問3-3
        sSQL += ",tb4.J401408 as tb4_J401408"                         '問診　5年前_問5-1
        sSQL += ",tb4.J401409 as tb4_J401409"                         '問診　5年前_問5-2
        sSQL += ",tb4.J401410 as tb4_J401410"                         '問診　5年前_問5-3
        sSQL += ",tb4.J401411 as tb4_J401411"                         '問診　5年前_問5-4
        sSQL += ",tb4.J401412 as tb4_J401412"                         '問診　5年前_問7-1
        sSQL += ",tb4.J401413 as tb4_J401413"                         '問診　5年前_問7-2
        sSQL += ",tb4.J401414 as tb4_J401414"                         '問診　5年前_問7-3
        sSQL += ",tb4.J401415 as tb4_J401415"                         '問診　5年前_問7-4
        sSQL += ",tb4.J401501 as tb4_J401501"                         '問診　6年前_問1-1
        sSQL += ",tb4.J401502 as tb4_J401502"                         '問診　6年前_問1-2
        sSQL += ",tb4.J401503 as tb4_J401503"                         '問診　6年前_問1-3
        sSQL += ",tb4.J401504 as tb4_J401504"                         '問診　6年前_問1-4
        sSQL += ",tb4.J401505 as tb4_J401505"                         '問診　6年前_問3-1
        sSQL += ",tb4.J401506 as tb4_J401506"                         '問診　6年前_問3-2
        sSQL += ",tb4.J401507 as tb4_J401507"                         '問診　6年前_問3-3
        sSQL += ",tb4.J401508 as tb4_J401508"                         '問診　6年前_問5-1
        sSQL += ",tb4.J401509 as tb4_J401509"                         '問診　6年前_問5-2
        sSQL += ",tb4.J401510 as tb4_J401510"                         '問診　6年前_問5-3
        sSQL += ",tb4.J401511 as tb4_J401511"                         '問診　6年前_問5-4
        sSQL += ",tb4.J401512 as tb4_J401512"                         '問診　6年前_問7-1
        sSQL += ",tb4.J401513 as tb4_J401513"                         '問診　6年前_問7-2
        sSQL += ",tb4.J401514 as tb4_J401514"                         '問診　6年前_問7-3
        sSQL += ",tb4.J401515 as tb4_J401515"                         '問診　6年前_問7-4
        ' As with tb3, the list runs from 6年前 to 8年前, and no J4016xx columns are selected.
        sSQL += ",tb4.J401701 as tb4_J401701"                         '問診　8年前_問1-1
        sSQL += ",tb4.J401702 as tb4_J401702"                         '問診　8年前_問1-2
        sSQL += ",tb4.J401703 as tb4_J401703"                         '問診　8年前_問1-3
        sSQL += ",tb4.J401704 as tb4_J401704"                         '問診　8年前_問1-4
        sSQL += ",tb4.J401705 as tb4_J401705"                         '問診　8年前_問3-1
        sSQL += ",tb4.J401706 as tb4_J401706"                         '問診　8年前_問3-2
        sSQL += ",tb4.J401707 as tb4_J401707"                         '問診　8年前_問3-3
        sSQL += ",tb4.J401708 as tb4_J401708"                         '問診　8年前_問5-1
        sSQL += ",tb4.J401709 as tb4_J401709"                         '問診　8年前_問5-2
        sSQL += ",tb4.J401710 as tb4_J401710"                         '問診　8年前_問5-3
        sSQL += ",tb4.J401711 as tb4_J401711"                         '問診　8年前_問5-4
        sSQL += ",tb4.J401712 as tb4_J401712"                         '問診　8年前_問7-1
        sSQL += ",tb4.J401713 as tb4_J401713"                         '問診　8年前_問7-2
        sSQL += ",tb4.J401714 as tb4_J401714"                         '問診　8年前_問7-3
        sSQL += ",tb4.J401715 as tb4_J401715"                         '問診　8年前_問7-4
        sSQL += ",tb4.J401801 as tb4_J401801"                         '問診　9年前_問1-1
        sSQL += ",tb4.J401802 as tb4_J401802"                         '問診　9年前_問1-2
        sSQL += ",tb4.J401803 as tb4_J401803"                         '問診　9年前_問1-3
        sSQL += ",tb4.J401804 as tb4_J401804"                         '問診　9年前_問1-4
        sSQL += ",tb4.J401805 as tb4_J401805"                         '問診　9年前_問3-1
        sSQL += ",tb4.J401806 as tb4_J401806"                         '問診　9年前_問3-2
        sSQL += ",tb4.J401807 as tb4_J401807"                         '問診　9年前_問3-3
        sSQL += ",tb4.J401808 as tb4_J401808"                         '問診　9年前_問5-1
        sSQL += ",tb4.J401809 as tb4_J401809"                         '問診　9年前_問5-2
        sSQL += ",tb4.J401810 as tb4_J401810"                         '問診　9年前_問5-3
        sSQL += ",tb4.J401811 as tb4_J401811"                         '問診　9年前_問5-4
        sSQL += ",tb4.J401812 as tb4_J401812"                         '問診　9年前_問7-1
        sSQL += ",tb4.J401813 as tb4_J401813"                         '問診　9年前_問7-2
        sSQL += ",tb4.J401814 as tb4_J401814"                         '問診　9年前_問7-3
        sSQL += ",tb4.J401815 as tb4_J401815"                         '問診　9年前_問7-4
        sSQL += ",tb4.J401001 as tb4_J401001"                         '問診　10年前_問1-1
        sSQL += ",tb4.J401002 as tb4_J401002"                         '問診　10年前_問1-2
        sSQL += ",tb4.J401003 as tb4_J401003"                         '問診　10年前_問1-3
        sSQL += ",tb4.J401004 as tb4_J401004"                         '問診　10年前_問1-4
        sSQL += ",tb4.J401005 as tb4_J401005"                         '問診　10年前_問3-1
        sSQL += ",tb4.J401006 as tb4_J401006"                         '問診　10年前_問3-2
        sSQL += ",tb4.J401007 as tb4_J401007"                         '問診　10年前_問3-3
        sSQL += ",tb4.J401008 as tb4_J401008"                         '問診　10年前_問5-1
        sSQL += ",tb4.J401009 as tb4_J401009"                         '問診　10年前_問5-2
        sSQL += ",tb4.J401010 as tb4_J401010"                         '問診　10年前_問5-3
        sSQL += ",tb4.J401011 as tb4_J401011"                         '問診　10年前_問5-4
        sSQL += ",tb4.J401012 as tb4_J401012"                         '問診　10年前_問7-1
        sSQL += ",tb4.J401013 as tb4_J401013"                         '問診　10年前_問7-2
        sSQL += ",tb4.J401014 as tb4_J401014"                         '問診　10年前_問7-3
        sSQL += ",tb4.J401015 as tb4_J401015"                         '問診　10年前_問7-4
        sSQL += ",tb4.J401901 as tb4_J401901"                         '問診　1年なん回目_問1-1
        sSQL += ",tb4.J401902 as tb4_J401902"                         '問診　1年なん回目_問1-2
        sSQL += ",tb4.J401903 as tb4_J401903"                         '問診　1年なん回目_問1-3
        sSQL += ",tb4.J401904 as tb4_J401904"                         '問診　1年なん回目_問1-4
        sSQL += ",tb4.J401905 as tb4_J401905"                         '問診　1年なん回目_問3-1
        sSQL += ",tb4.J401906 as tb4_J401906"                         '問診　1年なん回目_問3-2
        sSQL += ",tb4.J401907 as tb4_J401907"                         '問診　1年なん回目_問3-3
        sSQL += ",tb4.J401908 as tb4_J401908"                         '問診　1年なん回目_問5-1
        sSQL += ",tb4.J401909 as tb4_J401909"                         '問診　1年なん回目_問5-2
        sSQL += ",tb4.J401910 as tb4_J401910"                         '問診　1年なん回目_問5-3
        sSQL += ",tb4.J401911 as tb4_J401911"                         '問診　1年なん回目_問5-4
        sSQL += ",tb4.J401912 as tb4_J401912"                         '問診　1年なん回目_問7-1
        sSQL += ",tb4.J401913 as tb4_J401913"                         '問診　1年なん回目_問7-2
        sSQL += ",tb4.J401914 as tb4_J401914"                         '問診　1年なん回目_問7-3
        sSQL += ",tb4.J401915 as tb4_J401915"                         '問診　1年なん回目_問7-4
        ' Each of these columns is its own correlated scalar subquery on JISY08F22F, keyed on
        ' tb1's year, prefecture and insurer. When no row matches, the value is null and the
        ' insurer is kept, as with a left join. More than one matching row makes the whole
        ' statement fail, so the NENDO, TCD, HCD key must be unique in JISY08F22F. These results
        ' carry no table prefix, so their names must not clash with any other alias in the select
        ' list.
        sSQL += ",(select J1501 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1501"
        sSQL += ",(select J1502 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1502"
        sSQL += ",(select J1503 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1503"
        sSQL += ",(select J1504 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1504"
        sSQL += ",(select J1505 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1505"
        sSQL += ",(select J1506 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1506"
        sSQL += ",(select J1508 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1508"
        sSQL += ",(select J1509 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J1509"
        sSQL += ",(select J3501 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3501"
        sSQL += ",(select J3502 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3502"
        sSQL += ",(select J3503 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3503"
        sSQL += ",(select J3504 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3504"
        sSQL += ",(select J3505 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3505"
        sSQL += ",(select J3508 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3508"
        sSQL += ",(select J3509 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J3509"
        sSQL += ",(select J0151 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J0151"
        sSQL += ",(select J2501 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2501"
        sSQL += ",(select J2502 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2502"
        sSQL += ",(select J2503 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2503"
        sSQL += ",(select J2504 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2504"
        sSQL += ",(select J2505 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2505"
        sSQL += ",(select J2506 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2506"
        sSQL += ",(select J2508 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2508"
        sSQL += ",(select J2509 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J2509"
        sSQL += ",(select J4501 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4501"
        sSQL += ",(select J4502 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4502"
        sSQL += ",(select J4503 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4503"
        sSQL += ",(select J4504 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4504"
        sSQL += ",(select J4505 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4505"
        sSQL += ",(select J4508 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4508"
        sSQL += ",(select J4509 from JISY08F22F where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD) as J4509"


        ' hm1 is a left join, so an insurer missing from 保険者マスタ is still printed with null names.
        ' hm1_hcd is then null as well, since both branches of its case read hm1. More than one
        ' master row for the same TCD and HCD repeats that insurer's row. hm1.TNM and tm1.TNM
        ' share a column name, and only their aliases keep them apart.
        sSQL += ", hm1.TNM as hm1_TNM"                                      '保険者マスタ
        sSQL += ", hm1.HNM as hm1_HNM"                                      '保険者マスタ
        ' tm1 is joined on TCD alone. More than one 都道府県ﾏｽﾀ row for the prefecture repeats every
        ' insurer row.
        sSQL += ", tm1.TNM as tm1_TNM"                                      '都道府県マスタ
        ' A positive oldhcd wins over hcd. A zero, negative or null oldhcd falls back to hcd,
        ' because a null fails the > 0 test. 'FM000' pads to three digits without the leading sign
        ' blank, so 7 prints as 007 and 42 as 042; a four-digit code overflows the three-digit
        ' mask.
        sSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"      '保険者マスタ
        ' jm1 is grouped by every column it returns, which only folds exact duplicate rows. If 状況F
        ' holds two rows for the same NENDO, TCD, HCD and DIV 'J' that differ in 印刷F, ﾁｪｯｸ日付 or
        ' ﾁｪｯｸ時間, the insurer appears once per distinct combination. DIV='J' sits in the join
        ' condition, not in the where clause, so an insurer with no status row is still printed
        ' with these three columns null.
        sSQL += ", jm1.印刷F as jm1_印刷F"                      '状況F
        sSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"                      '状況F
        ' The time is sent as 24-hour text, for example 14:05:09. The check date is passed through
        ' as stored.
        sSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"                      '状況F

        ' Three separate joins to GENGO give three era name and start date pairs. The gm1_, gm2_
        ' and gm3_ prefixes keep the repeated column names apart.
        sSQL += ", gm1.GENGO as gm1_GENGO"              '元号マスタ
        sSQL += ", gm1.SDATE as gm1_SDATE"              '元号マスタ

        sSQL += ", gm2.GENGO as gm2_GENGO"              '元号マスタ
        sSQL += ", gm2.SDATE as gm2_SDATE"              '元号マスタ

        sSQL += ", gm3.GENGO as gm3_GENGO"              '元号マスタ
        sSQL += ", gm3.SDATE as gm3_SDATE"              '元号マスタ

        ' ssdate and gstuki end up holding the same value.
        Dim gstuki As Date
        Dim ssdate As Date
        ' And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. Those insurer
        ' numbers step back three months from gﾈﾝｹﾞﾂ, and every other value (300 to 998,
        ' negatives, above 999) steps back two. Example: gﾈﾝｹﾞﾂ 2017-03-15 gives 2016-12-15 for
        ' number 150 and 2017-01-15 for number 300. DateAdd keeps the day but clamps it to the
        ' month's last day, so 2017-05-31 minus three months is 2017-02-28. IIf evaluates both
        ' DateAdd calls before choosing and returns Object, which is converted back to Date on
        ' assignment.
        ssdate = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or _
                     gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        gstuki = ssdate

        ' The date is pasted in as text through the default Date to String conversion, so its form
        ' follows the current culture, and the time part is left out only when it is midnight.
        ' Unlike the GENGO joins below, it is not forced to yyyyMMdd. The result carries it as the
        ' string column stuki.
        sSQL += ",'" & gstuki & "' as stuki"

        ' tb1 drives the query. The three inner joins below keep an insurer only when JISYFINP2,
        ' JISYFINP3 and JISYFINP4 each hold a row with the same NENDO, TCD and HCD. A gap in any
        ' one of them drops that insurer from the print with no message, and more than one
        ' matching row in any of them multiplies that insurer's rows.
        sSQL += " from JISYFINP1 as tb1"
        sSQL += " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sSQL += " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sSQL += " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"

        sSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        '印刷済みフラグ条件
        sSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' gm1 resolves the era of gﾈﾝﾄﾞ, gm2 that of gﾈﾝｹﾞﾂ, and gm3 that of the shifted month
        ' gstuki. The same gstuki value feeds both the gm3 join and the stuki column, so stuki and
        ' gm3 always describe the same date.
        sSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Each GENGO join has no link to tb1, so it multiplies every insurer row by the number of
        ' eras whose SDATE to EDATE range covers the date. Era ranges must not overlap on a shared
        ' day, or every insurer prints two or more times. A date outside every range leaves the gm
        ' columns null but does not drop rows. The yyyyMMdd text compares in date order only
        ' because it is fixed width, so SDATE and EDATE must hold the same eight-digit form.
        sSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & gstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & gstuki.ToString("yyyyMMdd") & "'"

        ' Only tb1 is filtered; the inner joins carry the same year and prefecture through to tb2
        ' to tb4. gﾈﾝﾄﾞ is quoted, so NENDO is compared as text. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes in unquoted
        ' and is compared as a number.
        sSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows sort by the current hcd, not by the printed hm1_hcd. Where oldhcd replaces the
        ' code, the printed codes need not run in ascending order.
        sSQL += " order by tb1.hcd"
        ' The statement is sent as a single string with a trailing semicolon.
        sSQL += ";"

        ' Only the print call sits inside the Try. An error while building the statement, such as
        ' the Date conversion above, is thrown as it is, without the report ID.
        Try
            'SQL実行
            If PrintExec("J07021FZ印", sSQL) Then
                ' True only when PrintExec reports success. A False return from it makes this
                ' function return False without raising an exception.
                fn_J07021FZ印_Print = True
            End If
        Catch ex As Exception
            ' The report ID is joined straight onto the original message with no separator, so a
            ' message "timeout" becomes "J07021FZ印timeout". The original exception is kept as
            ' InnerException.
            Throw New Exception("J07021FZ印" & ex.Message, ex)
        End Try

        Return fn_J07021FZ印_Print
    End Function

End Class
