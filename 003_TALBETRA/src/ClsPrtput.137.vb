' Copies per-DIV values from the JISY09F21B table into columns of the matching JISYFINP1 rows, for
' one NENDO and one TCD, through a single method of the partial class ClsPrtput. The method first
' runs one joined SELECT through the shared db object. It then walks the returned reader and, for
' each joined row, builds and runs one UPDATE whose target columns are chosen by that row's DIV
' value. The selection keys come from the shared values gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must hold
' the wanted year and code before the call. All SQL is built by string concatenation, so the
' quoting at each splice point decides whether the statements parse.
Imports System.Data.SqlClient

Imports Microsoft.Reporting.WebForms
Imports TALBETRA.ClsComFnc
Imports System.Data.Odbc

Partial Public Class ClsPrtput

#Region "エクセル 修正"

    ''' <summary>
    ''' Runs the joined SELECT, then issues one UPDATE per returned row, in ascending DIV order,
    ''' while the reader is still open. Each UPDATE writes the ten source values J0010 to J0019 of
    ''' that row into the ten JISYFINP1 columns that belong to its DIV. The result is True when
    ''' every row has been handled, including when no row matches at all; every failure ends in an
    ''' exception instead of a False result.
    ''' </summary>
    Public Function J08021FZS5() As Boolean

        ' Declared outside the Try so the Finally block can dispose it on every path. It is still
        ' Nothing if the SELECT itself throws, and the Finally then skips the dispose.
        Dim dr As OdbcDataReader = Nothing
        ' Preset to False, but the Catch always rethrows, so the only value a caller can actually
        ' receive is the True set after the loop.
        J08021FZS5 = False

        ' Every column is aliased with a tb1_ or tb2_ prefix so that columns of the same name in
        ' the two tables stay distinct in the reader. The loop below reads only tb1_NENDO,
        ' tb1_TCD, tb1_HCD, tb2_DIV and tb2_J0010 through tb2_J0019.
        Dim strSQL As String = "select "

        strSQL &= " tb1.NENDO as tb1_NENDO"        '年度
        strSQL &= ",tb1.TCD as tb1_TCD"            '団体コード
        strSQL &= ",tb1.HCD as tb1_HCD"            'シート色
        strSQL &= ",tb1.J101001 as tb1_J101001"            '総括本部長
        strSQL &= ",tb1.J101002 as tb1_J101002"            '総括本部長代理
        strSQL &= ",tb1.J101003 as tb1_J101003"            '予算担当部長
        strSQL &= ",tb1.J101004 as tb1_J101004"            '予算課長
        strSQL &= ",tb1.J101005 as tb1_J101005"            '予算係長
        strSQL &= ",tb1.J101006 as tb1_J101006"            '予算主任
        strSQL &= ",tb1.J101007 as tb1_J101007"            '総括本部長前回値
        strSQL &= ",tb1.J101008 as tb1_J101008"            '総括本部長代理前回値
        strSQL &= ",tb1.J101009 as tb1_J101009"            '予算担当部長前回値
        strSQL &= ",tb1.J101010 as tb1_J101010"            '予算課長前回値
        strSQL &= ",tb1.J101011 as tb1_J101011"            '予算係長前回値
        strSQL &= ",tb1.J101012 as tb1_J101012"            '予算主任前回値
        strSQL &= ",tb1.J101013 as tb1_J101013"            '総括本部長改定日
        strSQL &= ",tb1.J101014 as tb1_J101014"            '総括本部長代理改定日
        strSQL &= ",tb1.J101015 as tb1_J101015"            '予算担当部長改定日
        strSQL &= ",tb1.J101101 as tb1_J101101"            '予算課長改定日
        strSQL &= ",tb1.J101102 as tb1_J101102"            '予算係長改定日
        strSQL &= ",tb1.J101103 as tb1_J101103"            '予算主任改定日
        strSQL &= ",tb1.J101104 as tb1_J101104"            '総括本部長前回改定日
        strSQL &= ",tb1.J101105 as tb1_J101105"            '総括本部長代理前回改定日
        strSQL &= ",tb1.J101106 as tb1_J101106"            '予算担当部長前回改定日
        strSQL &= ",tb1.J101107 as tb1_J101107"            '予算課長前回改定日
        strSQL &= ",tb1.J101108 as tb1_J101108"            '予算係長前回改定日
        strSQL &= ",tb1.J101109 as tb1_J101109"            '予算主任前回改定日
        strSQL &= ",tb1.J101110 as tb1_J101110"            '総括本部長職務代行者
        strSQL &= ",tb1.J101111 as tb1_J101111"            '総括本部長代理職務代行者
        strSQL &= ",tb1.J101112 as tb1_J101112"            '予算担当部長職務代行者
        strSQL &= ",tb1.J101113 as tb1_J101113"            '予算課長職務代行者
        strSQL &= ",tb1.J101114 as tb1_J101114"            '予算係長職務代行者
        strSQL &= ",tb1.J101115 as tb1_J101115"            '予算主任職務代行者
        strSQL &= ",tb1.J101201 as tb1_J101201"            '総括本部長担当者氏名
        strSQL &= ",tb1.J101202 as tb1_J101202"            '総括本部長代理担当者氏名
        strSQL &= ",tb1.J101203 as tb1_J101203"            '予算担当部長担当者氏名
        strSQL &= ",tb1.J101204 as tb1_J101204"            '予算課長担当者氏名
        strSQL &= ",tb1.J101205 as tb1_J101205"            '予算係長担当者氏名
        strSQL &= ",tb1.J101206 as tb1_J101206"            '予算主任担当者氏名
        strSQL &= ",tb1.J101207 as tb1_J101207"            '総括本部長担当者内線番号
        strSQL &= ",tb1.J101208 as tb1_J101208"            '総括本部長代理担当者内線番号
        strSQL &= ",tb1.J101209 as tb1_J101209"            '予算担当部長担当者内線番号
        strSQL &= ",tb1.J101210 as tb1_J101210"            '予算課長担当者内線番号
        strSQL &= ",tb1.J101211 as tb1_J101211"            '予算係長担当者内線番号
        strSQL &= ",tb1.J101212 as tb1_J101212"            '予算主任担当者内線番号
        strSQL &= ",tb1.J101213 as tb1_J101213"            '総括本部長確認日
        strSQL &= ",tb1.J101214 as tb1_J101214"            '総括本部長代理確認日
        strSQL &= ",tb1.J101215 as tb1_J101215"            '予算担当部長確認日
        strSQL &= ",tb1.J101301 as tb1_J101301"            '予算課長確認日
        strSQL &= ",tb1.J101302 as tb1_J101302"            '予算係長確認日
        strSQL &= ",tb1.J101303 as tb1_J101303"            '予算主任確認日
        strSQL &= ",tb1.J101304 as tb1_J101304"            '総括本部長サイン
        strSQL &= ",tb1.J101305 as tb1_J101305"            '総括本部長代理サイン
        strSQL &= ",tb1.J101306 as tb1_J101306"            '予算担当部長サイン
        strSQL &= ",tb1.J101307 as tb1_J101307"            '予算課長サイン
        strSQL &= ",tb1.J101308 as tb1_J101308"            '予算係長サイン
        strSQL &= ",tb1.J101309 as tb1_J101309"            '予算主任サイン
        strSQL &= ",tb1.J101310 as tb1_J101310"            '総括本部長改定理由区分
        strSQL &= ",tb1.J101311 as tb1_J101311"            '総括本部長代理改定理由区分
        strSQL &= ",tb1.J101312 as tb1_J101312"            '予算担当部長改定理由区分
        strSQL &= ",tb1.J101313 as tb1_J101313"            '予算課長改定理由区分
        strSQL &= ",tb1.J101314 as tb1_J101314"            '予算係長改定理由区分
        strSQL &= ",tb1.J101315 as tb1_J101315"            '予算主任改定理由区分
        strSQL &= ",tb1.J101401 as tb1_J101401"            '総括本部長改定理由（文字）
        strSQL &= ",tb1.J101402 as tb1_J101402"            '総括本部長代理改定理由（文字）
        strSQL &= ",tb1.J101403 as tb1_J101403"            '予算担当部長改定理由（文字）
        strSQL &= ",tb1.J101404 as tb1_J101404"            '予算課長改定理由（文字）
        strSQL &= ",tb1.J101405 as tb1_J101405"            '予算係長改定理由（文字）
        strSQL &= ",tb1.J101406 as tb1_J101406"            '予算主任改定理由（文字）
        strSQL &= ",tb1.J101407 as tb1_J101407"            '総括本部長本部長前回区分
        strSQL &= ",tb1.J101408 as tb1_J101408"            '総括本部長代理前回区分
        strSQL &= ",tb1.J101409 as tb1_J101409"            '予算担当部長前回区分
        strSQL &= ",tb1.J101410 as tb1_J101410"            '予算課長前回区分
        strSQL &= ",tb1.J101411 as tb1_J101411"            '予算係長前回区分
        strSQL &= ",tb1.J101412 as tb1_J101412"            '予算主任前回区分
        strSQL &= ",tb1.J101413 as tb1_J101413"            '総括本部長前回日付
        strSQL &= ",tb1.J101414 as tb1_J101414"            '総括本部長代理前回日付
        strSQL &= ",tb1.J101415 as tb1_J101415"            '予算担当部長前回日付
        strSQL &= ",tb1.J101501 as tb1_J101501"            '予算課長前回日付
        strSQL &= ",tb1.J101502 as tb1_J101502"            '予算係長前回日付
        strSQL &= ",tb1.J101503 as tb1_J101503"            '予算主任前回日付
        strSQL &= ",tb1.J101504 as tb1_J101504"            '総括本部長サイン日付
        strSQL &= ",tb1.J101505 as tb1_J101505"            '総括本部長代理サイン日付
        strSQL &= ",tb1.J101506 as tb1_J101506"            '予算担当部長サイン日付
        strSQL &= ",tb1.J101507 as tb1_J101507"            '予算課長サイン日付
        strSQL &= ",tb1.J101508 as tb1_J101508"            '予算係長サイン日付
        strSQL &= ",tb1.J101509 as tb1_J101509"            '予算主任サイン日付
        strSQL &= ",tb1.J101510 as tb1_J101510"
        strSQL &= ",tb1.J101511 as tb1_J101511"
        strSQL &= ",tb1.J101512 as tb1_J101512"
        strSQL &= ",tb1.J101513 as tb1_J101513"
        strSQL &= ",tb1.J101514 as tb1_J101514"
        strSQL &= ",tb1.J101515 as tb1_J101515"
        strSQL &= ",tb1.J101601 as tb1_J101601"            '総括本部長提出日
        strSQL &= ",tb1.J101602 as tb1_J101602"            '総括本部長代理提出日
        strSQL &= ",tb1.J101603 as tb1_J101603"            '予算担当部長提出日
        strSQL &= ",tb1.J101604 as tb1_J101604"            '予算課長提出日
        strSQL &= ",tb1.J101605 as tb1_J101605"            '予算係長提出日
        strSQL &= ",tb1.J101606 as tb1_J101606"            '予算主任提出日
        strSQL &= ",tb1.J101607 as tb1_J101607"            '総括本部長受取日
        strSQL &= ",tb1.J101608 as tb1_J101608"            '総括本部長代理受取日
        strSQL &= ",tb1.J101609 as tb1_J101609"            '予算担当部長受取日
        strSQL &= ",tb1.J101610 as tb1_J101610"            '予算課長受取日
        strSQL &= ",tb1.J101611 as tb1_J101611"            '予算係長受取日
        strSQL &= ",tb1.J101612 as tb1_J101612"            '予算主任受取日
        strSQL &= ",tb1.J101613 as tb1_J101613"            '総括本部長提出IP
        strSQL &= ",tb1.J101614 as tb1_J101614"            '総括本部長代理提出IP
        strSQL &= ",tb1.J101615 as tb1_J101615"            '予算担当部長提出IP
        strSQL &= ",tb1.J101701 as tb1_J101701"            '予算課長提出IP
        strSQL &= ",tb1.J101702 as tb1_J101702"            '予算係長提出IP
        strSQL &= ",tb1.J101703 as tb1_J101703"            '予算主任提出IP
        strSQL &= ",tb1.J101704 as tb1_J101704"            '総括本部長受取IP
        strSQL &= ",tb1.J101705 as tb1_J101705"            '総括本部長代理受取IP
        strSQL &= ",tb1.J101706 as tb1_J101706"            '予算担当部長受取IP
        strSQL &= ",tb1.J101707 as tb1_J101707"            '予算課長受取IP
        strSQL &= ",tb1.J101708 as tb1_J101708"            '予算係長受取IP
        strSQL &= ",tb1.J101709 as tb1_J101709"            '予算主任受取IP
        strSQL &= ",tb1.J101710 as tb1_J101710"            '総括本部長送信日
        strSQL &= ",tb1.J101711 as tb1_J101711"            '総括本部長代理送信日
        strSQL &= ",tb1.J101712 as tb1_J101712"            '予算担当部長送信日
        strSQL &= ",tb1.J101713 as tb1_J101713"            '予算課長送信日
        strSQL &= ",tb1.J101714 as tb1_J101714"            '予算係長送信日
        strSQL &= ",tb1.J101715 as tb1_J101715"            '予算主任送信日
        strSQL &= ",tb1.J101801 as tb1_J101801"            '総括本部長返信日
        strSQL &= ",tb1.J101802 as tb1_J101802"            '総括本部長代理返信日
        strSQL &= ",tb1.J101803 as tb1_J101803"            '予算担当部長返信日
        strSQL &= ",tb1.J101804 as tb1_J101804"            '予算課長返信日
        strSQL &= ",tb1.J101805 as tb1_J101805"            '予算係長返信日
        strSQL &= ",tb1.J101806 as tb1_J101806"            '予算主任返信日
        strSQL &= ",tb1.J101807 as tb1_J101807"            '総括本部長返信IP
        strSQL &= ",tb1.J101808 as tb1_J101808"            '総括本部長代理返信IP
        strSQL &= ",tb1.J101809 as tb1_J101809"            '予算担当部長返信IP
        strSQL &= ",tb1.J101810 as tb1_J101810"            '予算課長返信IP
        strSQL &= ",tb1.J101811 as tb1_J101811"            '予算係長返信IP
        strSQL &= ",tb1.J101812 as tb1_J101812"            '予算主任返信IP
        strSQL &= ",tb1.J101813 as tb1_J101813"            '総括本部長確認日付
        strSQL &= ",tb1.J101814 as tb1_J101814"            '総括本部長代理確認日付
        strSQL &= ",tb1.J101815 as tb1_J101815"            '予算担当部長確認日付
        strSQL &= ",tb1.J101901 as tb1_J101901"            '予算課長確認日付
        strSQL &= ",tb1.J101902 as tb1_J101902"            '予算係長確認日付
        strSQL &= ",tb1.J101903 as tb1_J101903"            '予算主任確認日付
        strSQL &= ",tb1.J101904 as tb1_J101904"            '総括本部長確認IP
        strSQL &= ",tb1.J101905 as tb1_J101905"            '総括本部長代理確認IP
        strSQL &= ",tb1.J101906 as tb1_J101906"            '予算担当部長確認IP
        strSQL &= ",tb1.J101907 as tb1_J101907"            '予算課長確認IP
        strSQL &= ",tb1.J101908 as tb1_J101908"            '予算係長確認IP
        strSQL &= ",tb1.J101909 as tb1_J101909"            '予算主任確認IP
        strSQL &= ",tb1.J101910 as tb1_J101910"            '総括本部長提出時BACK
        strSQL &= ",tb1.J101911 as tb1_J101911"            '総括本部長代理提出時BACK
        strSQL &= ",tb1.J101912 as tb1_J101912"            '予算担当部長提出時BACK
        strSQL &= ",tb1.J101913 as tb1_J101913"            '予算課長提出時BACK
        strSQL &= ",tb1.J101914 as tb1_J101914"            '予算係長提出時BACK
        strSQL &= ",tb1.J101915 as tb1_J101915"            '予算主任提出時BACK

        ' DIV picks which of the nine target column sets a joined row writes to, and J0010 to
        ' J0019 are its ten source values, one for each target column group.
        strSQL &= ",tb2.DIV as tb2_DIV"
        strSQL &= ",tb2.J0010 as tb2_J0010"
        strSQL &= ",tb2.J0011 as tb2_J0011"
        strSQL &= ",tb2.J0012 as tb2_J0012"
        strSQL &= ",tb2.J0013 as tb2_J0013"
        strSQL &= ",tb2.J0014 as tb2_J0014"
        strSQL &= ",tb2.J0015 as tb2_J0015"
        strSQL &= ",tb2.J0016 as tb2_J0016"
        strSQL &= ",tb2.J0017 as tb2_J0017"
        strSQL &= ",tb2.J0018 as tb2_J0018"
        strSQL &= ",tb2.J0019 as tb2_J0019"

        ' The JISYFINP1 row supplies the keys for the UPDATE, and the JISY09F21B row supplies the
        ' values written.
        strSQL &= " from JISYFINP1 as tb1"
        ' The join matches on all three keys (NENDO, TCD and HCD). Each JISYFINP1 row is therefore
        ' paired with every JISY09F21B row that has the same keys, giving one result row per DIV
        ' entry.
        strSQL &= " inner join JISY09F21B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Only DIV 1 to 9 are read, which is exactly the range that each If chain below handles. A
        ' row with any other DIV would match no test, and its UPDATE would only set NENDO.
        strSQL &= " where tb2.DIV between 1 and 9"
        ' NENDO is compared as a quoted string with single quotes doubled, while TCD is spliced
        ' unquoted, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must render as a numeric literal. Ordering by DIV makes the
        ' updates run from DIV 1 upward. If two JISY09F21B rows share a DIV for the same keys, the
        ' later UPDATE overwrites the earlier one's values.
        strSQL &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try

            ' ExecuteSql2 returns an OdbcDataReader over the joined rows, and the loop reads it
            ' forward once, one row at a time.
            dr = db.ExecuteSql2(strSQL, -1)
            ' With no matching rows nothing is updated, and control still reaches the True result.
            If dr.HasRows Then
                ' Each pass works only on the current reader row. No state is carried from one row
                ' to the next except what earlier UPDATEs have already written to the table.
                While dr.Read
                    ' A fresh statement is built for each joined row. A key with several DIV rows
                    ' therefore receives several separate UPDATEs, each touching a different set
                    ' of columns.
                    Dim strSql2 As String = "UPDATE JISYFINP1 SET "
                    ' NENDO is assigned its own current value so that the SET list always begins
                    ' with an assignment. Every later assignment can then start with a comma,
                    ' whatever DIV is.
                    strSql2 += " NENDO =  " & "'" + Replace(CStr(dr("tb1_NENDO")), "'", "''") + "'"
                    ' Exactly one of these nine tests is true for a row with DIV 1 to 9. J0010 is
                    ' the only source value written as a quoted string with its quotes doubled,
                    ' into J101001 through J101009 according to DIV.
                    If dr("tb2_DIV") = 1 Then
                        strSql2 += ",J101001 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strSql2 += ",J101002 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strSql2 += ",J101003 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strSql2 += ",J101004 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strSql2 += ",J101005 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strSql2 += ",J101006 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strSql2 += ",J101007 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strSql2 += ",J101008 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strSql2 += ",J101009 =  " & "'" + Replace(dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' nullPos records where the unquoted assignments begin. The NULL substitution
                    ' after the last block rewrites only the text from this point on, so it never
                    ' scans the NENDO assignment or the quoted J0010 value, whose text could
                    ' contain the matched pattern by chance.
                    Dim nullPos As Integer = strSql2.Length
                    ' From here on, source J001k (k from 1 to 9) goes to the column "J101" & k &
                    ' "0" & DIV. For example, DIV 4 with J0013 writes J101304, and DIV 9 with
                    ' J0011 writes J101109. These values are spliced without quotes, so each must
                    ' already render as a valid SQL literal. A NULL source renders as an empty
                    ' string and is handled by the substitution after the last block.
                    If dr("tb2_DIV") = 1 Then
                        strSql2 += ",J101101 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strSql2 += ",J101102 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strSql2 += ",J101103 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strSql2 += ",J101104 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strSql2 += ",J101105 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strSql2 += ",J101106 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strSql2 += ",J101107 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strSql2 += ",J101108 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strSql2 += ",J101109 =  " & dr("tb2_J0011").ToString()
                    End If
                    ' Each block repeats the nine DIV tests for the next source column. Supporting
                    ' another DIV value means adding one test to every block and widening the DIV
                    ' range in the SELECT to match; otherwise the new rows would be filtered out
                    ' or would write nothing.
                    If dr("tb2_DIV") = 1 Then
                        strSql2 += ",J101201 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strSql2 += ",J101202 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strSql2 += ",J101203 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strSql2 += ",J101204 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strSql2 += ",J101205 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strSql2 += ",J101206 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strSql2 += ",J101207 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strSql2 += ",J101208 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strSql2 += ",J101209 =  " & dr("tb2_J0012").ToString()
                    End If
                    ' J0013 fills the J10130d column for the row's DIV, for example J101301 for
                    ' DIV 1.
                    If dr("tb2_DIV") = 1 Then
                        strSql2 += ",J101301 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strSql2 += ",J101302 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strSql2 += ",J101303 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strSql2 += ",J101304 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strSql2 += ",J101305 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strSql2 += ",J101306 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strSql2 += ",J101307 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strSql2 += ",J101308 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strSql2 += ",J101309 =  " & dr("tb2_J0013").ToString()
                    End If
                    ' J0014 fills the J10140d column for the row's DIV, for example J101409 for
                    ' DIV 9.
                    If dr("tb2_DIV") = 1 Then
                        strSql2 += ",J101401 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strSql2 += ",J101402 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strSql2 += ",J101403 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strSql2 += ",J101404 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strSql2 += ",J101405 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strSql2 += ",J101406 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strSql2 += ",J101407 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strSql2 += ",J101408 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strSql2 += ",J101409 =  " & dr("tb2_J0014").ToString()
                    End If
                    ' J0015 fills the J10150d column for the row's DIV, for example J101505 for
                    ' DIV 5.
                    If dr("tb2_DIV") = 1 Then
                        strSql2 += ",J101501 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strSql2 += ",J101502 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strSql2 += ",J101503 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strSql2 += ",J101504 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strSql2 += ",J101505 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strSql2 += ",J101506 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strSql2 += ",J101507 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strSql2 += ",J101508 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strSql2 += ",J101509 =  " & dr("tb2_J0015").ToString()
                    End If
                    ' J0016 fills the J10160d column for the row's DIV, for example J101602 for
                    ' DIV 2.
                    If dr("tb2_DIV") = 1 Then
                        strSql2 += ",J101601 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strSql2 += ",J101602 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strSql2 += ",J101603 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strSql2 += ",J101604 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strSql2 += ",J101605 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strSql2 += ",J101606 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strSql2 += ",J101607 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strSql2 += ",J101608 =  " & dr("tb2_J0016").ToString()
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strSql2 += ",J101609 =  " & dr("tb2_J0016").ToString()
                    End If
                    ' J0017 fills the J10170d column for the row's DIV, for example J101707 for
                    ' DIV 7.
                    If dr("tb2_DIV") = 1 Then
                        strSql2 += ",J101701 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strSql2 += ",J101702 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strSql2 += ",J101703 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strSql2 += ",J101704 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strSql2 += ",J101705 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strSql2 += ",J101706 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strSql2 += ",J101707 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strSql2 += ",J101708 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strSql2 += ",J101709 =  " & dr("tb2_J0017").ToString()
                    End If
                    ' J0018 fills the J10180d column for the row's DIV, for example J101803 for
                    ' DIV 3.
                    If dr("tb2_DIV") = 1 Then
                        strSql2 += ",J101801 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strSql2 += ",J101802 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strSql2 += ",J101803 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strSql2 += ",J101804 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strSql2 += ",J101805 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strSql2 += ",J101806 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strSql2 += ",J101807 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strSql2 += ",J101808 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strSql2 += ",J101809 =  " & dr("tb2_J0018").ToString()
                    End If
                    ' This last block's assignment ends the SET list, so the step after it first
                    ' appends a comma to the tail, letting this assignment match like the others.
                    ' It then turns every "=  ," into "=  NULL," and trims the trailing commas.
                    ' For example, with DIV 2, J0011 = 5 and J0012 NULL, the tail ",J101102 =
                    ' 5,J101202 =  ,..." becomes ",J101102 =  5,J101202 =  NULL,...". The match
                    ' depends on the exact two spaces after each equals sign, so changing that
                    ' spacing in any assignment silently stops NULL from being written.
                    If dr("tb2_DIV") = 1 Then
                        strSql2 += ",J101901 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 2 Then
                        strSql2 += ",J101902 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 3 Then
                        strSql2 += ",J101903 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 4 Then
                        strSql2 += ",J101904 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 5 Then
                        strSql2 += ",J101905 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 6 Then
                        strSql2 += ",J101906 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 7 Then
                        strSql2 += ",J101907 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 8 Then
                        strSql2 += ",J101908 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 9 Then
                        strSql2 += ",J101909 =  " & dr("tb2_J0019").ToString()
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSql2 = strSql2.Substring(0, nullPos) & (strSql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE keys come from the tb1 columns of the same reader row, so the
                    ' UPDATE targets the JISYFINP1 rows that produced this joined row. NENDO is
                    ' quoted here, and TCD and HCD are spliced as-is, so they must render as
                    ' numeric literals. The semicolon ends the statement text passed to
                    ' ExecuteSql.
                    strSql2 += " where NENDO = " & "'" & dr("tb1_NENDO") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"
                    ' Each UPDATE runs immediately, while the reader is still positioned on the
                    ' current row. This method opens no transaction of its own, so a failure
                    ' partway through leaves the rows already updated in their new state.
                    db.ExecuteSql(strSql2, -1)
                End While
            End If
            ' Reached only when the loop has finished without an exception, or when the SELECT
            ' returned no rows.
            J08021FZS5 = True

        Catch ex As Exception
            ' The method name is prefixed to the message so the failing step can be identified,
            ' and the original exception is kept as the InnerException. This covers failures both
            ' in the SELECT and in any single UPDATE.
            Throw New Exception("J08021FZS5 " & ex.Message, ex)
        Finally

            ' Runs on success and on failure alike, so the reader is released even when an UPDATE
            ' throws halfway through the loop.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

#End Region


End Class
