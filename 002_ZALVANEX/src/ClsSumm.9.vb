Imports System.Web
Imports System.Data.SqlClient
Imports System.Data.Odbc

Imports ZALVANEX.ClsSql

Partial Public Class ClsSumm

#Region "集計"
    ''' <summary>
    ''' Rolls up one month's GETUC03 figures for the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ into the row keyed
    ''' by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. It creates that row if missing, then overwrites its figure columns with the
    ''' sums of the qualifying units. It returns True on success; any failure is rethrown, so it
    ''' never returns False.
    ''' </summary>
    Public Function GC0集03() As Boolean
        Dim objdata As Odbc.OdbcDataReader = Nothing
        Dim result As Boolean = False
        Dim w As String
        Dim w2 As String
        Dim SQL As String

        '#######################################################
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
                  gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
                  gdiv.ToString("d2")
        '#####################################################

        w = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' w picks out the summary row itself by its exact hcd, not a range, and it has no div
        ' condition.
        w += " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        Try

            '############
            'レコード存在チェック
            '############
            SQL = "select tcd from GETUC03 as tb1"
            SQL += w
            '##########################################
            Dim strSQL As String = "insert into GETUC03 ("
            strSQL += " nendo"
            strSQL += ",tuki"
            strSQL += ",tcd"
            strSQL += ",hcd"
            strSQL += ",div"                                '0-点検 1-集計
            strSQL += ",chkkey"

            strSQL += ",g0c240" '(生乳生産者数) 経産牛頭数 20代以下　飼養戸数　20代以下
            strSQL += ",g0c241" '(生乳生産者数) 経産牛頭数 40代　飼養戸数　40代
            strSQL += ",g0c242" '(生乳生産者数) 経産牛頭数 60代　飼養戸数　60代
            strSQL += ",g0c243" '(生乳生産者数) 経産牛頭数 80代　飼養戸数　80代以上
            strSQL += ",g0c244" '(生乳生産者数) 経産牛頭数 乳検　飼養戸数　乳検

            strSQL += ",g0c245" '(生乳生産者数) 経産牛頭数 20代以下　経産牛頭数　20代以下
            strSQL += ",g0c246" '(生乳生産者数) 経産牛頭数 40代　経産牛頭数　40代
            strSQL += ",g0c247" '(生乳生産者数) 経産牛頭数 60代　経産牛頭数　60代
            strSQL += ",g0c248" '(生乳生産者数) 経産牛頭数 80代　経産牛頭数　80代以上
            strSQL += ",g0c249" '(生乳生産者数) 経産牛頭数 乳検　経産牛頭数　乳検
            strSQL += ",g0c250" '(生乳生産者数) 経産牛頭数 20代以下　男性　酪農部門　従事者　人数　男性
            strSQL += ",g0c251" '(生乳生産者数) 経産牛頭数 40代　男性　酪農部門　従事者　人数　男性
            strSQL += ",g0c252" '(生乳生産者数) 経産牛頭数 60代　男性　酪農部門　従事者　人数　男性
            strSQL += ",g0c253" '(生乳生産者数) 経産牛頭数 80代　男性　酪農部門　従事者　人数　男性
            strSQL += ",g0c254" '(生乳生産者数) 経産牛頭数 乳検　男性　酪農部門　従事者　人数　男性
            strSQL += ",g0c255" '(生乳生産者数) 経産牛頭数 20代以下　男性　酪農部門　従事者　年間従事日数　日数
            strSQL += ",g0c256" '(生乳生産者数) 経産牛頭数 40代　男性　酪農部門　従事者　年間従事日数　日数
            strSQL += ",g0c257" '(生乳生産者数) 経産牛頭数 60代　男性　酪農部門　従事者　年間従事日数　日数
            strSQL += ",g0c258" '(生乳生産者数) 経産牛頭数 80代　男性　酪農部門　従事者　年間従事日数　日数
            strSQL += ",g0c259" '(生乳生産者数) 経産牛頭数 乳検　男性　酪農部門　従事者　年間従事日数　日数

            strSQL += ",g0c260" '(生乳生産者数) 経産牛頭数 20代以下　女性　酪農部門　従事者　人数　女性
            strSQL += ",g0c261" '(生乳生産者数) 経産牛頭数 40代　女性　酪農部門　従事者　人数　女性
            strSQL += ",g0c262" '(生乳生産者数) 経産牛頭数 60代　女性　酪農部門　従事者　人数　女性
            strSQL += ",g0c263" '(生乳生産者数) 経産牛頭数 80代　女性　酪農部門　従事者　人数　女性
            strSQL += ",g0c264" '(生乳生産者数) 経産牛頭数 乳検　女性　酪農部門　従事者　人数　女性
            strSQL += ",g0c265" '(生乳生産者数) 経産牛頭数 20代以下　女性　酪農部門　従事者　年間従事日数　日数
            strSQL += ",g0c266" '(生乳生産者数) 経産牛頭数 40代　女性　酪農部門　従事者　年間従事日数　日数
            strSQL += ",g0c267" '(生乳生産者数) 経産牛頭数 60代　女性　酪農部門　従事者　年間従事日数　日数
            strSQL += ",g0c268" '(生乳生産者数) 経産牛頭数 80代　女性　酪農部門　従事者　年間従事日数　日数
            strSQL += ",g0c269" '(生乳生産者数) 経産牛頭数 乳検　女性　酪農部門　従事者　年間従事日数　日数

            strSQL += ",g0c270" '(生乳生産者数) 経産牛頭数 20代以下　飼養戸数　20代以下_畑
            strSQL += ",g0c271" '(生乳生産者数) 経産牛頭数 40代　飼養戸数　40代_畑
            strSQL += ",g0c272" '(生乳生産者数) 経産牛頭数 60代　飼養戸数　60代_畑
            strSQL += ",g0c273" '(生乳生産者数) 経産牛頭数 80代　飼養戸数　80代以上_畑
            strSQL += ",g0c274" '(生乳生産者数) 経産牛頭数 乳検　飼養戸数　乳検_畑

            strSQL += ",g0c275" '(生乳生産者数) 経産牛頭数 20代以下　経産牛頭数　20代以下_畑
            strSQL += ",g0c276" '(生乳生産者数) 経産牛頭数 40代　経産牛頭数　40代_畑
            strSQL += ",g0c277" '(生乳生産者数) 経産牛頭数 60代　経産牛頭数　60代_畑
            strSQL += ",g0c278" '(生乳生産者数) 経産牛頭数 80代　経産牛頭数　80代以上_畑
            strSQL += ",g0c279" '(生乳生産者数) 経産牛頭数 乳検　経産牛頭数　乳検_畑
            strSQL += ",g0c280" '(生乳生産者数) 経産牛頭数 20代以下　男性　酪農部門　従事者　人数　男性_畑
            strSQL += ",g0c281" '(生乳生産者数) 経産牛頭数 40代　男性　酪農部門　従事者　人数　男性_畑
            strSQL += ",g0c282" '(生乳生産者数) 経産牛頭数 60代　男性　酪農部門　従事者　人数　男性_畑
            strSQL += ",g0c283" '(生乳生産者数) 経産牛頭数 80代　男性　酪農部門　従事者　人数　男性_畑
            strSQL += ",g0c284" '(生乳生産者数) 経産牛頭数 乳検　男性　酪農部門　従事者　人数　男性_畑
            strSQL += ",g0c285" '(生乳生産者数) 経産牛頭数 20代以下　男性　酪農部門　従事者　年間従事日数　日数_畑
            strSQL += ",g0c286" '(生乳生産者数) 経産牛頭数 40代　男性　酪農部門　従事者　年間従事日数　日数_畑
            strSQL += ",g0c287" '(生乳生産者数) 経産牛頭数 60代　男性　酪農部門　従事者　年間従事日数　日数_畑
            strSQL += ",g0c288" '(生乳生産者数) 経産牛頭数 80代　男性　酪農部門　従事者　年間従事日数　日数_畑
            strSQL += ",g0c289" '(生乳生産者数) 経産牛頭数 乳検　男性　酪農部門　従事者　年間従事日数　日数_畑

            strSQL += ",g0c290" '(生乳生産者数) 経産牛頭数 20代以下　女性　酪農部門　従事者　人数　女性_畑
            strSQL += ",g0c291" '(生乳生産者数) 経産牛頭数 40代　女性　酪農部門　従事者　人数　女性_畑
            strSQL += ",g0c292" '(生乳生産者数) 経産牛頭数 60代　女性　酪農部門　従事者　人数　女性_畑
            strSQL += ",g0c293" '(生乳生産者数) 経産牛頭数 80代　女性　酪農部門　従事者　人数　女性_畑
            strSQL += ",g0c396" '(生乳生産者数) 経産牛頭数 乳検　女性　酪農部門　従事者　人数　女性_畑
            strSQL += ",g0c397" '(生乳生産者数) 経産牛頭数 20代以下　女性　酪農部門　従事者　年間従事日数　日数_畑
            strSQL += ",g0c398" '(生乳生産者数) 経産牛頭数 40代　女性　酪農部門　従事者　年間従事日数　日数_畑
            strSQL += ",g0c399" '(生乳生産者数) 経産牛頭数 60代　女性　酪農部門　従事者　年間従事日数　日数_畑
            strSQL += ",g0c400" '(生乳生産者数) 経産牛頭数 80代　女性　酪農部門　従事者　年間従事日数　日数_畑
            strSQL += ",g0c401" '(生乳生産者数) 経産牛頭数 乳検　女性　酪農部門　従事者　年間従事日数　日数_畑

            strSQL += ",g0c402" '(生乳生産者数) 経産牛頭数 20代以下　飼養戸数　20代以下_畑_牧
            strSQL += ",g0c403" '(生乳生産者数) 経産牛頭数 40代　飼養戸数　40代_畑_牧
            strSQL += ",g0c404" '(生乳生産者数) 経産牛頭数 60代　飼養戸数　60代_畑_牧
            strSQL += ",g0c405" '(生乳生産者数) 経産牛頭数 80代　飼養戸数　80代以上_畑_牧
            strSQL += ",g0c406" '(生乳生産者数) 経産牛頭数 乳検　飼養戸数　乳検_畑_牧
            strSQL += ",g0c407" '(生乳生産者数) 経産牛頭数 20代以下　経産牛頭数　20代以下_畑_牧
            strSQL += ",g0c408" '(生乳生産者数) 経産牛頭数 40代　経産牛頭数　40代_畑_牧
            strSQL += ",g0c409" '(生乳生産者数) 経産牛頭数 60代　経産牛頭数　60代_畑_牧
            strSQL += ",g0c410" '(生乳生産者数) 経産牛頭数 80代　経産牛頭数　80代以上_畑_牧
            strSQL += ",g0c411" '(生乳生産者数) 経産牛頭数 乳検　経産牛頭数　乳検_畑_牧
            strSQL += ",g0c412" '(生乳生産者数) 経産牛頭数 20代以下　男性　酪農部門　従事者　人数　男性_畑_牧
            strSQL += ",g0c413" '(生乳生産者数) 経産牛頭数 40代　男性　酪農部門　従事者　人数　男性_畑_牧
            strSQL += ",g0c414" '(生乳生産者数) 経産牛頭数 60代　男性　酪農部門　従事者　人数　男性_畑_牧
            strSQL += ",g0c415" '(生乳生産者数) 経産牛頭数 80代　男性　酪農部門　従事者　人数　男性_畑_牧
            strSQL += ",g0c416" '(生乳生産者数) 経産牛頭数 乳検　男性　酪農部門　従事者　人数　男性_畑_牧
            strSQL += ",g0c417" '(生乳生産者数) 経産牛頭数 20代以下　男性　酪農部門　従事者　年間従事日数　日数_畑_牧
            strSQL += ",g0c418" '(生乳生産者数) 経産牛頭数 40代　男性　酪農部門　従事者　年間従事日数　日数_畑_牧
            strSQL += ",g0c419" '(生乳生産者数) 経産牛頭数 60代　男性　酪農部門　従事者　年間従事日数　日数_畑_牧

            strSQL += ",g0c462" '(生乳生産者数) 経産牛頭数 80代　男性　酪農部門　従事者　年間従事日数　日数_畑_牧
            strSQL += ",g0c463" '(生乳生産者数) 経産牛頭数 乳検　男性　酪農部門　従事者　年間従事日数　日数_畑_牧
            strSQL += ",g0c464" '(生乳生産者数) 経産牛頭数 20代以下　女性　酪農部門　従事者　人数　女性_畑_牧
            strSQL += ",g0c465" '(生乳生産者数) 経産牛頭数 40代　女性　酪農部門　従事者　人数　女性_畑_牧
            strSQL += ",g0c466" '(生乳生産者数) 経産牛頭数 60代　女性　酪農部門　従事者　人数　女性_畑_牧
            strSQL += ",g0c467" '(生乳生産者数) 経産牛頭数 80代　女性　酪農部門　従事者　人数　女性_畑_牧
            strSQL += ",g0c468" '(生乳生産者数) 経産牛頭数 乳検　女性　酪農部門　従事者　人数　女性_畑_牧
            strSQL += ",g0c469" '(生乳生産者数) 経産牛頭数 20代以下　女性　酪農部門　従事者　年間従事日数　日数_畑_牧
            strSQL += ",g0c470" '(生乳生産者数) 経産牛頭数 40代　女性　酪農部門　従事者　年間従事日数　日数_畑_牧
            strSQL += ",g0c471" '(生乳生産者数) 経産牛頭数 60代　女性　酪農部門　従事者　年間従事日数　日数_畑_牧
            strSQL += ",g0c472" '(生乳生産者数) 経産牛頭数 80代　女性　酪農部門　従事者　年間従事日数　日数_畑_牧
            strSQL += ",g0c473" '(生乳生産者数) 経産牛頭数 乳検　女性　酪農部門　従事者　年間従事日数　日数_畑_牧

            strSQL += ",g0c474" '(生乳生産者数) 経産牛頭数 20代以下　乳搾り_員外　従事者　人数　男性_畑_牧
            strSQL += ",g0c475" '(生乳生産者数) 経産牛頭数 40代　乳搾り_員外　従事者　人数　男性_畑_牧
            strSQL += ",g0c476" '(生乳生産者数) 経産牛頭数 60代　乳搾り_員外　従事者　人数　男性_畑_牧
            strSQL += ",g0c477" '(生乳生産者数) 経産牛頭数 80代　乳搾り_員外　従事者　人数　男性_畑_牧
            strSQL += ",g0c478" '(生乳生産者数) 経産牛頭数 乳検　乳搾り_員外　従事者　人数　男性_畑_牧
            strSQL += ",g0c479" '(生乳生産者数) 経産牛頭数 20代以下　乳搾り_員外　従事者　年間従事日数　日数_畑_牧
            strSQL += ",g0c480" '(生乳生産者数) 経産牛頭数 40代　乳搾り_員外　従事者　年間従事日数　日数_畑_牧
            strSQL += ",g0c481" '(生乳生産者数) 経産牛頭数 60代　乳搾り_員外　従事者　年間従事日数　日数_畑_牧
            strSQL += ",g0c482" '(生乳生産者数) 経産牛頭数 80代　乳搾り_員外　従事者　年間従事日数　日数_畑_牧
            strSQL += ",g0c483" '(生乳生産者数) 経産牛頭数 乳検　乳搾り_員外　従事者　年間従事日数　日数_畑_牧
            strSQL += ",g0c484" '(生乳生産者数) 経産牛頭数 20代以下　パート　従事者　人数　パート_畑_牧
            strSQL += ",g0c485" '(生乳生産者数) 経産牛頭数 40代　パート　従事者　人数　パート_畑_牧
            strSQL += ",g0c587" '(生乳生産者数) 経産牛頭数 60代　パート　従事者　人数　パート_畑_牧
            strSQL += ",g0c588" '(生乳生産者数) 経産牛頭数 80代　パート　従事者　人数　パート_畑_牧
            strSQL += ",g0c589" '(生乳生産者数) 経産牛頭数 乳検　パート　従事者　人数　パート_畑_牧
            strSQL += ",g0c590" '(生乳生産者数) 経産牛頭数 20代以下　パート　従事者　雇用延べ人日数　人日_畑_牧
            strSQL += ",g0c591" '(生乳生産者数) 経産牛頭数 40代　パート　従事者　雇用延べ人日数　人日_畑_牧
            strSQL += ",g0c592" '(生乳生産者数) 経産牛頭数 60代　パート　従事者　雇用延べ人日数　人日_畑_牧

            ' sel takes the last of the zeros below. cdate and fdate take now() and are set only
            ' when the row is created; the update never changes them.
            strSQL += ",sel"
            strSQL += ",cdate"
            strSQL += ",fdate"
            strSQL += ")"
            strSQL += " VALUES("
            strSQL += " '" & gﾈﾝﾄﾞ & "'"
            strSQL += ",'" & gﾈﾝｹﾞﾂ & "'"
            strSQL += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            strSQL += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            strSQL += "," & gdiv.ToString
            ' gchkkey is built before Try from the globals: year (4) + year-month (6) + tcd as d2
            ' + hcd as d3 + div as d2, 17 characters in all. For example, tcd 1, hcd 888 and div 1
            ' end the key with 0188801. It is written only on insert; the update leaves it as it
            ' was.
            strSQL += ",'" & gchkkey & "'"

            ' One zero per figure column from g0c240 to g0c592 (108 columns), plus one more for
            ' sel, makes 109 in all. The count and order must match the column list above, or the
            ' insert fails or puts values into the wrong columns.
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ",0"
            strSQL += ", now()"
            strSQL += ", now()"
            strSQL += ");"
            '################################################################################
            Dim SQL2 As String
            ' w2 repeats the month and prefecture keys, but limits hcd to the member units instead
            ' of the summary code.
            w2 = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            ' The summary code decides which units feed the sums. Code 0 takes hcd 1 to 887, 888
            ' takes 300 to 887, and 999 takes 1 to 299, so 0 covers the other two ranges together.
            ' None of these ranges contains 0, 888 or 999, so no summary row is added into itself.
            ' Any other code adds no hcd limit, so every row of that prefecture and month is
            ' summed, summary rows included.
            Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                Case 0
                    w2 += " and tb1.hcd between 1   and 887 "
                Case 888
                    w2 += " and tb1.hcd between 300 and 887 "
                Case 999
                    w2 += " and tb1.hcd between 1   and 299 "
            End Select

            '比較一致は残す。
            w2 += " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"

            ' The condition above leaves out units whose 報告マスタ entry is missing or whose g_add is
            ' not 1, because a missing entry compares as null. Grouping on the three keys the
            ' filter already fixes gives at most one row, and none when no unit qualifies.
            w2 += " group by nendo, tuki, tcd;"

            SQL2 = "select "
            SQL2 += " sum(G0C240) as tb1_G0C240"
            SQL2 += ",sum(G0C241) as tb1_G0C241"
            SQL2 += ",sum(G0C242) as tb1_G0C242"
            SQL2 += ",sum(G0C243) as tb1_G0C243"
            SQL2 += ",sum(G0C244) as tb1_G0C244"
            SQL2 += ",sum(G0C245) as tb1_G0C245"
            SQL2 += ",sum(G0C246) as tb1_G0C246"
            SQL2 += ",sum(G0C247) as tb1_G0C247"
            SQL2 += ",sum(G0C248) as tb1_G0C248"
            SQL2 += ",sum(G0C249) as tb1_G0C249"
            SQL2 += ",sum(G0C250) as tb1_G0C250"
            SQL2 += ",sum(G0C251) as tb1_G0C251"
            SQL2 += ",sum(G0C252) as tb1_G0C252"
            SQL2 += ",sum(G0C253) as tb1_G0C253"
            SQL2 += ",sum(G0C254) as tb1_G0C254"
            SQL2 += ",sum(G0C255) as tb1_G0C255"
            SQL2 += ",sum(G0C256) as tb1_G0C256"
            SQL2 += ",sum(G0C257) as tb1_G0C257"
            SQL2 += ",sum(G0C258) as tb1_G0C258"
            SQL2 += ",sum(G0C259) as tb1_G0C259"
            SQL2 += ",sum(G0C260) as tb1_G0C260"
            SQL2 += ",sum(G0C261) as tb1_G0C261"
            SQL2 += ",sum(G0C262) as tb1_G0C262"
            SQL2 += ",sum(G0C263) as tb1_G0C263"
            SQL2 += ",sum(G0C264) as tb1_G0C264"
            SQL2 += ",sum(G0C265) as tb1_G0C265"
            SQL2 += ",sum(G0C266) as tb1_G0C266"
            SQL2 += ",sum(G0C267) as tb1_G0C267"
            SQL2 += ",sum(G0C268) as tb1_G0C268"
            SQL2 += ",sum(G0C269) as tb1_G0C269"
            SQL2 += ",sum(G0C270) as tb1_G0C270"
            SQL2 += ",sum(G0C271) as tb1_G0C271"
            SQL2 += ",sum(G0C272) as tb1_G0C272"
            SQL2 += ",sum(G0C273) as tb1_G0C273"
            SQL2 += ",sum(G0C274) as tb1_G0C274"
            SQL2 += ",sum(G0C275) as tb1_G0C275"
            SQL2 += ",sum(G0C276) as tb1_G0C276"
            SQL2 += ",sum(G0C277) as tb1_G0C277"
            SQL2 += ",sum(G0C278) as tb1_G0C278"
            SQL2 += ",sum(G0C279) as tb1_G0C279"
            SQL2 += ",sum(G0C280) as tb1_G0C280"
            SQL2 += ",sum(G0C281) as tb1_G0C281"
            SQL2 += ",sum(G0C282) as tb1_G0C282"
            SQL2 += ",sum(G0C283) as tb1_G0C283"
            SQL2 += ",sum(G0C284) as tb1_G0C284"
            SQL2 += ",sum(G0C285) as tb1_G0C285"
            SQL2 += ",sum(G0C286) as tb1_G0C286"
            SQL2 += ",sum(G0C287) as tb1_G0C287"
            SQL2 += ",sum(G0C288) as tb1_G0C288"
            SQL2 += ",sum(G0C289) as tb1_G0C289"
            SQL2 += ",sum(G0C290) as tb1_G0C290"
            SQL2 += ",sum(G0C291) as tb1_G0C291"
            SQL2 += ",sum(G0C292) as tb1_G0C292"
            SQL2 += ",sum(G0C293) as tb1_G0C293"
            SQL2 += ",sum(G0C396) as tb1_G0C396"
            SQL2 += ",sum(G0C397) as tb1_G0C397"
            SQL2 += ",sum(G0C398) as tb1_G0C398"
            SQL2 += ",sum(G0C399) as tb1_G0C399"
            SQL2 += ",sum(G0C400) as tb1_G0C400"
            SQL2 += ",sum(G0C401) as tb1_G0C401"
            SQL2 += ",sum(G0C402) as tb1_G0C402"
            SQL2 += ",sum(G0C403) as tb1_G0C403"
            SQL2 += ",sum(G0C404) as tb1_G0C404"
            SQL2 += ",sum(G0C405) as tb1_G0C405"
            SQL2 += ",sum(G0C406) as tb1_G0C406"
            SQL2 += ",sum(G0C407) as tb1_G0C407"
            SQL2 += ",sum(G0C408) as tb1_G0C408"
            SQL2 += ",sum(G0C409) as tb1_G0C409"
            SQL2 += ",sum(G0C410) as tb1_G0C410"
            SQL2 += ",sum(G0C411) as tb1_G0C411"
            SQL2 += ",sum(G0C412) as tb1_G0C412"
            SQL2 += ",sum(G0C413) as tb1_G0C413"
            SQL2 += ",sum(G0C414) as tb1_G0C414"
            SQL2 += ",sum(G0C415) as tb1_G0C415"
            SQL2 += ",sum(G0C416) as tb1_G0C416"
            SQL2 += ",sum(G0C417) as tb1_G0C417"
            SQL2 += ",sum(G0C418) as tb1_G0C418"
            SQL2 += ",sum(G0C419) as tb1_G0C419"
            SQL2 += ",sum(G0C462) as tb1_G0C462"
            SQL2 += ",sum(G0C463) as tb1_G0C463"
            SQL2 += ",sum(G0C464) as tb1_G0C464"
            SQL2 += ",sum(G0C465) as tb1_G0C465"
            SQL2 += ",sum(G0C466) as tb1_G0C466"
            SQL2 += ",sum(G0C467) as tb1_G0C467"
            SQL2 += ",sum(G0C468) as tb1_G0C468"
            SQL2 += ",sum(G0C469) as tb1_G0C469"
            SQL2 += ",sum(G0C470) as tb1_G0C470"
            SQL2 += ",sum(G0C471) as tb1_G0C471"
            SQL2 += ",sum(G0C472) as tb1_G0C472"
            SQL2 += ",sum(G0C473) as tb1_G0C473"
            SQL2 += ",sum(G0C474) as tb1_G0C474"
            SQL2 += ",sum(G0C475) as tb1_G0C475"
            SQL2 += ",sum(G0C476) as tb1_G0C476"
            SQL2 += ",sum(G0C477) as tb1_G0C477"
            SQL2 += ",sum(G0C478) as tb1_G0C478"
            SQL2 += ",sum(G0C479) as tb1_G0C479"
            SQL2 += ",sum(G0C480) as tb1_G0C480"
            SQL2 += ",sum(G0C481) as tb1_G0C481"
            SQL2 += ",sum(G0C482) as tb1_G0C482"
            SQL2 += ",sum(G0C483) as tb1_G0C483"
            SQL2 += ",sum(G0C484) as tb1_G0C484"
            SQL2 += ",sum(G0C485) as tb1_G0C485"
            SQL2 += ",sum(G0C587) as tb1_G0C587"
            SQL2 += ",sum(G0C588) as tb1_G0C588"
            SQL2 += ",sum(G0C589) as tb1_G0C589"
            SQL2 += ",sum(G0C590) as tb1_G0C590"
            SQL2 += ",sum(G0C591) as tb1_G0C591"
            SQL2 += ",sum(G0C592) as tb1_G0C592"

            SQL2 += " from GETUC03 as tb1"
            SQL2 += w2
            ' The existence check and insert run before the sums are read, so the row the update
            ' targets is present. A new row starts at zero in every figure column.
            objdata = db.ExecuteSql2(SQL, -1)
            If Not objdata.HasRows Then
                db.ExecuteSql(strSQL, -1)
            End If

            ' The check's reader is closed before objdata is reused for the sum query. Finally
            ' then disposes only the reader from the sum query.
            objdata.Dispose()
            objdata = db.ExecuteSql2(SQL2, -1)
            ' No row means no unit qualified. The update is then skipped, so the summary keeps its
            ' previous figures, or the zeros just inserted, and is not reset.
            If objdata.HasRows Then
                ' A single Read is enough, because the grouping returns at most one row.
                objdata.Read()
                Dim strSQL2 As String = "update GETUC03 set "
                ' Each alias tb1_X holds sum(X). The sum query, this update, the insert column
                ' list and the zero list must all name the same 108 columns, including the gaps in
                ' the numbering (294 to 395, 420 to 461, 486 to 586).
                strSQL2 += " G0C240 = " & objdata("tb1_G0C240")
                strSQL2 += ",G0C241 = " & objdata("tb1_G0C241")
                strSQL2 += ",G0C242 = " & objdata("tb1_G0C242")
                strSQL2 += ",G0C243 = " & objdata("tb1_G0C243")
                strSQL2 += ",G0C244 = " & objdata("tb1_G0C244")
                strSQL2 += ",G0C245 = " & objdata("tb1_G0C245")
                strSQL2 += ",G0C246 = " & objdata("tb1_G0C246")
                strSQL2 += ",G0C247 = " & objdata("tb1_G0C247")
                strSQL2 += ",G0C248 = " & objdata("tb1_G0C248")
                strSQL2 += ",G0C249 = " & objdata("tb1_G0C249")
                strSQL2 += ",G0C250 = " & objdata("tb1_G0C250")
                strSQL2 += ",G0C251 = " & objdata("tb1_G0C251")
                strSQL2 += ",G0C252 = " & objdata("tb1_G0C252")
                strSQL2 += ",G0C253 = " & objdata("tb1_G0C253")
                strSQL2 += ",G0C254 = " & objdata("tb1_G0C254")
                strSQL2 += ",G0C255 = " & objdata("tb1_G0C255")
                strSQL2 += ",G0C256 = " & objdata("tb1_G0C256")
                strSQL2 += ",G0C257 = " & objdata("tb1_G0C257")
                strSQL2 += ",G0C258 = " & objdata("tb1_G0C258")
                strSQL2 += ",G0C259 = " & objdata("tb1_G0C259")
                strSQL2 += ",G0C260 = " & objdata("tb1_G0C260")
                strSQL2 += ",G0C261 = " & objdata("tb1_G0C261")
                strSQL2 += ",G0C262 = " & objdata("tb1_G0C262")
                strSQL2 += ",G0C263 = " & objdata("tb1_G0C263")
                strSQL2 += ",G0C264 = " & objdata("tb1_G0C264")
                strSQL2 += ",G0C265 = " & objdata("tb1_G0C265")
                strSQL2 += ",G0C266 = " & objdata("tb1_G0C266")
                strSQL2 += ",G0C267 = " & objdata("tb1_G0C267")
                strSQL2 += ",G0C268 = " & objdata("tb1_G0C268")
                strSQL2 += ",G0C269 = " & objdata("tb1_G0C269")
                strSQL2 += ",G0C270 = " & objdata("tb1_G0C270")
                strSQL2 += ",G0C271 = " & objdata("tb1_G0C271")
                strSQL2 += ",G0C272 = " & objdata("tb1_G0C272")
                strSQL2 += ",G0C273 = " & objdata("tb1_G0C273")
                strSQL2 += ",G0C274 = " & objdata("tb1_G0C274")
                strSQL2 += ",G0C275 = " & objdata("tb1_G0C275")
                strSQL2 += ",G0C276 = " & objdata("tb1_G0C276")
                strSQL2 += ",G0C277 = " & objdata("tb1_G0C277")
                strSQL2 += ",G0C278 = " & objdata("tb1_G0C278")
                strSQL2 += ",G0C279 = " & objdata("tb1_G0C279")
                strSQL2 += ",G0C280 = " & objdata("tb1_G0C280")
                strSQL2 += ",G0C281 = " & objdata("tb1_G0C281")
                strSQL2 += ",G0C282 = " & objdata("tb1_G0C282")
                strSQL2 += ",G0C283 = " & objdata("tb1_G0C283")
                strSQL2 += ",G0C284 = " & objdata("tb1_G0C284")
                strSQL2 += ",G0C285 = " & objdata("tb1_G0C285")
                strSQL2 += ",G0C286 = " & objdata("tb1_G0C286")
                strSQL2 += ",G0C287 = " & objdata("tb1_G0C287")
                strSQL2 += ",G0C288 = " & objdata("tb1_G0C288")
                strSQL2 += ",G0C289 = " & objdata("tb1_G0C289")
                strSQL2 += ",G0C290 = " & objdata("tb1_G0C290")
                strSQL2 += ",G0C291 = " & objdata("tb1_G0C291")
                strSQL2 += ",G0C292 = " & objdata("tb1_G0C292")
                strSQL2 += ",G0C293 = " & objdata("tb1_G0C293")
                strSQL2 += ",G0C396 = " & objdata("tb1_G0C396")
                strSQL2 += ",G0C397 = " & objdata("tb1_G0C397")
                strSQL2 += ",G0C398 = " & objdata("tb1_G0C398")
                strSQL2 += ",G0C399 = " & objdata("tb1_G0C399")
                strSQL2 += ",G0C400 = " & objdata("tb1_G0C400")
                strSQL2 += ",G0C401 = " & objdata("tb1_G0C401")
                strSQL2 += ",G0C402 = " & objdata("tb1_G0C402")
                strSQL2 += ",G0C403 = " & objdata("tb1_G0C403")
                strSQL2 += ",G0C404 = " & objdata("tb1_G0C404")
                strSQL2 += ",G0C405 = " & objdata("tb1_G0C405")
                strSQL2 += ",G0C406 = " & objdata("tb1_G0C406")
                strSQL2 += ",G0C407 = " & objdata("tb1_G0C407")
                strSQL2 += ",G0C408 = " & objdata("tb1_G0C408")
                strSQL2 += ",G0C409 = " & objdata("tb1_G0C409")
                strSQL2 += ",G0C410 = " & objdata("tb1_G0C410")
                strSQL2 += ",G0C411 = " & objdata("tb1_G0C411")
                strSQL2 += ",G0C412 = " & objdata("tb1_G0C412")
                strSQL2 += ",G0C413 = " & objdata("tb1_G0C413")
                strSQL2 += ",G0C414 = " & objdata("tb1_G0C414")
                strSQL2 += ",G0C415 = " & objdata("tb1_G0C415")
                strSQL2 += ",G0C416 = " & objdata("tb1_G0C416")
                strSQL2 += ",G0C417 = " & objdata("tb1_G0C417")
                strSQL2 += ",G0C418 = " & objdata("tb1_G0C418")
                strSQL2 += ",G0C419 = " & objdata("tb1_G0C419")
                strSQL2 += ",G0C462 = " & objdata("tb1_G0C462")
                strSQL2 += ",G0C463 = " & objdata("tb1_G0C463")
                strSQL2 += ",G0C464 = " & objdata("tb1_G0C464")
                strSQL2 += ",G0C465 = " & objdata("tb1_G0C465")
                strSQL2 += ",G0C466 = " & objdata("tb1_G0C466")
                strSQL2 += ",G0C467 = " & objdata("tb1_G0C467")
                strSQL2 += ",G0C468 = " & objdata("tb1_G0C468")
                strSQL2 += ",G0C469 = " & objdata("tb1_G0C469")
                strSQL2 += ",G0C470 = " & objdata("tb1_G0C470")
                strSQL2 += ",G0C471 = " & objdata("tb1_G0C471")
                strSQL2 += ",G0C472 = " & objdata("tb1_G0C472")
                strSQL2 += ",G0C473 = " & objdata("tb1_G0C473")
                strSQL2 += ",G0C474 = " & objdata("tb1_G0C474")
                strSQL2 += ",G0C475 = " & objdata("tb1_G0C475")
                strSQL2 += ",G0C476 = " & objdata("tb1_G0C476")
                strSQL2 += ",G0C477 = " & objdata("tb1_G0C477")
                strSQL2 += ",G0C478 = " & objdata("tb1_G0C478")
                strSQL2 += ",G0C479 = " & objdata("tb1_G0C479")
                strSQL2 += ",G0C480 = " & objdata("tb1_G0C480")
                strSQL2 += ",G0C481 = " & objdata("tb1_G0C481")
                strSQL2 += ",G0C482 = " & objdata("tb1_G0C482")
                strSQL2 += ",G0C483 = " & objdata("tb1_G0C483")
                strSQL2 += ",G0C484 = " & objdata("tb1_G0C484")
                strSQL2 += ",G0C485 = " & objdata("tb1_G0C485")
                strSQL2 += ",G0C587 = " & objdata("tb1_G0C587")
                strSQL2 += ",G0C588 = " & objdata("tb1_G0C588")
                strSQL2 += ",G0C589 = " & objdata("tb1_G0C589")
                strSQL2 += ",G0C590 = " & objdata("tb1_G0C590")
                strSQL2 += ",G0C591 = " & objdata("tb1_G0C591")
                strSQL2 += ",G0C592 = " & objdata("tb1_G0C592")

                ' The update reuses w with the tb1. prefix removed, because the update statement
                ' has no alias. It matches on nendo, tuki, tcd and hcd only, so every row with
                ' those keys is overwritten whatever its div.
                strSQL2 += w.Replace("tb1.", "")
                db.ExecuteSql(strSQL2, -1)
            End If

            result = True
        Catch ex As Exception
            ' Wraps any failure with the method name, so the caller can tell which rollup failed.
            Throw New Exception("GC0集03", ex)
        Finally
            If objdata IsNot Nothing Then
                objdata.Dispose()
            End If
        End Try
        '#########################################################################
        Return result
    End Function

#End Region
End Class
