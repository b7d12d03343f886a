' Copies values from JISY08F21B rows into slot columns of the matching JISYFINP1 rows, for the
' year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07026FS5 first reads the inner join of the two
' tables on NENDO, TCD and HCD through db.ExecuteSql2, keeping only DIV 1 to 9 and sorting by DIV.
' For each joined row it builds one UPDATE with db.ExecuteSql. The UPDATE writes ten columns named
' J101g0d, where g is the group digit 0 to 9 and d is the row's DIV, from the ten source columns
' J001g. Both globals are read when the query text is built, so they must hold the wanted year and
' TCD before the call.
Imports System.Data.Odbc
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Web.HttpContext
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports Microsoft.VisualBasic.CompilerServices

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True when every joined row has been turned into an UPDATE and run, including the
    ''' case where the join returns no rows. It never returns False: any failure is rethrown with
    ''' the method name in front. The work runs in two phases. First, one SELECT through
    ''' db.ExecuteSql2 yields an OdbcDataReader. Then, for each row the reader yields, one UPDATE
    ''' string is built and passed to db.ExecuteSql. The UPDATE runs before the next row is read.
    ''' </summary>
    Public Function J07026FS5() As Boolean
        ' Declared outside the Try and set to Nothing, so that the Finally block can test it and
        ' dispose it even when the query itself throws.
        Dim MyOdbcDR As OdbcDataReader = Nothing

        ' Set to True only after the loop has finished. An exception skips that assignment and is
        ' rethrown, so a False value is never actually returned.
        Dim RtnFlg As Boolean = False
        ' The SELECT text is assembled piece by piece and run only once it is complete.
        Dim strSQL As String

        '-- Sqlｺﾏﾝﾄﾞ文作成
        strSQL = "select "
        ' Every column gets an alias with a tb1_ or tb2_ prefix because both tables have NENDO,
        ' TCD and HCD. The reader lookups in the loop find the columns by these aliases, so the
        ' two sides must be renamed together.
        strSQL &= " tb1.NENDO as tb1_NENDO"                             '-- tb1.年度
        ' TCD is filtered below without quotes, and the UPDATE's where clause also writes it
        ' unquoted, so the code treats it as a numeric column.
        strSQL &= ",tb1.TCD as tb1_TCD"

        ' HCD is the third key part. Together with NENDO and TCD it is used for the join and for
        ' locating the row that each UPDATE changes.
        strSQL &= ",tb1.HCD as tb1_HCD"

        ' In the tb1 columns, the digit after J101 is the group and the last two digits are the
        ' slot. Each group runs from 01 to 15, but the loop writes only slots 01 to 09, because
        ' the where clause limits DIV to 1 through 9.
        strSQL &= ",tb1.J101001 as tb1_J101001"                       '-- tb1.自己水源有水量
        strSQL &= ",tb1.J101002 as tb1_J101002"                       '-- tb1.受水量(人口以上
        strSQL &= ",tb1.J101003 as tb1_J101003"                       '-- tb1.受水量(簡易水道
        strSQL &= ",tb1.J101004 as tb1_J101004"                       '-- tb1.受水量(専水道受
        strSQL &= ",tb1.J101005 as tb1_J101005"                       '-- tb1.１日最大給水量
        strSQL &= ",tb1.J101006 as tb1_J101006"                       '-- tb1.１日平均給水量
        strSQL &= ",tb1.J101007 as tb1_J101007"                       '-- tb1.人口
        strSQL &= ",tb1.J101008 as tb1_J101008"                       '-- tb1.一般家庭用
        strSQL &= ",tb1.J101009 as tb1_J101009"                       '-- tb1.有収水量率
        strSQL &= ",tb1.J101010 as tb1_J101010"                       '-- tb1.自動検針員数
        strSQL &= ",tb1.J101011 as tb1_J101011"                       '-- tb1.施設数
        strSQL &= ",tb1.J101012 as tb1_J101012"                       '-- tb1.一般家庭用に
        strSQL &= ",tb1.J101013 as tb1_J101013"                       '-- tb1.一般家庭用に
        strSQL &= ",tb1.J101014 as tb1_J101014"                       '-- tb1.公共用(有効水量
        strSQL &= ",tb1.J101015 as tb1_J101015"                       '-- tb1.公共用(無効水量
        ' Group 1 (J10110x) receives tb2.J0011 in the update loop. For example, a row with DIV 4
        ' writes J101104.
        strSQL &= ",tb1.J101101 as tb1_J101101"                       '-- tb1.専用水道総数
        strSQL &= ",tb1.J101102 as tb1_J101102"                       '-- tb1.１日最大給水量
        strSQL &= ",tb1.J101103 as tb1_J101103"                       '-- tb1.１日平均給水量
        strSQL &= ",tb1.J101104 as tb1_J101104"                       '-- tb1.年間給水量
        strSQL &= ",tb1.J101105 as tb1_J101105"                       '-- tb1.契約水量
        strSQL &= ",tb1.J101106 as tb1_J101106"                       '-- tb1.使用水量
        strSQL &= ",tb1.J101107 as tb1_J101107"                       '-- tb1.有収水量率
        strSQL &= ",tb1.J101108 as tb1_J101108"                       '-- tb1.自己水源有水量
        strSQL &= ",tb1.J101109 as tb1_J101109"                       '-- tb1.用人のための深
        strSQL &= ",tb1.J101110 as tb1_J101110"                       '-- tb1.施設使用水量
        strSQL &= ",tb1.J101111 as tb1_J101111"                       '-- tb1.自動検針員数
        strSQL &= ",tb1.J101112 as tb1_J101112"                       '-- tb1.有効水量
        strSQL &= ",tb1.J101113 as tb1_J101113"                       '-- tb1.無効水量
        strSQL &= ",tb1.J101114 as tb1_J101114"                       '-- tb1.一般家庭用(有効
        strSQL &= ",tb1.J101115 as tb1_J101115"                       '-- tb1.一般家庭用(無効
        ' Groups 2 to 9 follow the same pattern: group g receives tb2.J001g at slot DIV.
        strSQL &= ",tb1.J101201 as tb1_J101201"
        strSQL &= ",tb1.J101202 as tb1_J101202"
        strSQL &= ",tb1.J101203 as tb1_J101203"
        strSQL &= ",tb1.J101204 as tb1_J101204"
        strSQL &= ",tb1.J101205 as tb1_J101205"
        strSQL &= ",tb1.J101206 as tb1_J101206"
        strSQL &= ",tb1.J101207 as tb1_J101207"
        strSQL &= ",tb1.J101208 as tb1_J101208"
        strSQL &= ",tb1.J101209 as tb1_J101209"
        strSQL &= ",tb1.J101210 as tb1_J101210"
        strSQL &= ",tb1.J101211 as tb1_J101211"
        strSQL &= ",tb1.J101212 as tb1_J101212"
        strSQL &= ",tb1.J101213 as tb1_J101213"
        strSQL &= ",tb1.J101214 as tb1_J101214"
        strSQL &= ",tb1.J101215 as tb1_J101215"
        strSQL &= ",tb1.J101301 as tb1_J101301"
        strSQL &= ",tb1.J101302 as tb1_J101302"
        strSQL &= ",tb1.J101303 as tb1_J101303"
        strSQL &= ",tb1.J101304 as tb1_J101304"
        strSQL &= ",tb1.J101305 as tb1_J101305"
        strSQL &= ",tb1.J101306 as tb1_J101306"
        strSQL &= ",tb1.J101307 as tb1_J101307"
        strSQL &= ",tb1.J101308 as tb1_J101308"
        strSQL &= ",tb1.J101309 as tb1_J101309"
        strSQL &= ",tb1.J101310 as tb1_J101310"
        strSQL &= ",tb1.J101311 as tb1_J101311"
        strSQL &= ",tb1.J101312 as tb1_J101312"
        strSQL &= ",tb1.J101313 as tb1_J101313"
        strSQL &= ",tb1.J101314 as tb1_J101314"
        strSQL &= ",tb1.J101315 as tb1_J101315"
        strSQL &= ",tb1.J101401 as tb1_J101401"
        strSQL &= ",tb1.J101402 as tb1_J101402"
        strSQL &= ",tb1.J101403 as tb1_J101403"
        strSQL &= ",tb1.J101404 as tb1_J101404"
        strSQL &= ",tb1.J101405 as tb1_J101405"
        strSQL &= ",tb1.J101406 as tb1_J101406"
        strSQL &= ",tb1.J101407 as tb1_J101407"
        strSQL &= ",tb1.J101408 as tb1_J101408"
        strSQL &= ",tb1.J101409 as tb1_J101409"
        strSQL &= ",tb1.J101410 as tb1_J101410"
        strSQL &= ",tb1.J101411 as tb1_J101411"
        strSQL &= ",tb1.J101412 as tb1_J101412"
        strSQL &= ",tb1.J101413 as tb1_J101413"
        strSQL &= ",tb1.J101414 as tb1_J101414"
        strSQL &= ",tb1.J101415 as tb1_J101415"
        strSQL &= ",tb1.J101501 as tb1_J101501"
        strSQL &= ",tb1.J101502 as tb1_J101502"
        strSQL &= ",tb1.J101503 as tb1_J101503"
        strSQL &= ",tb1.J101504 as tb1_J101504"
        strSQL &= ",tb1.J101505 as tb1_J101505"
        strSQL &= ",tb1.J101506 as tb1_J101506"
        strSQL &= ",tb1.J101507 as tb1_J101507"
        strSQL &= ",tb1.J101508 as tb1_J101508"
        strSQL &= ",tb1.J101509 as tb1_J101509"
        strSQL &= ",tb1.J101510 as tb1_J101510"
        strSQL &= ",tb1.J101511 as tb1_J101511"
        strSQL &= ",tb1.J101512 as tb1_J101512"
        strSQL &= ",tb1.J101513 as tb1_J101513"
        strSQL &= ",tb1.J101514 as tb1_J101514"
        strSQL &= ",tb1.J101515 as tb1_J101515"
        strSQL &= ",tb1.J101601 as tb1_J101601"
        strSQL &= ",tb1.J101602 as tb1_J101602"
        strSQL &= ",tb1.J101603 as tb1_J101603"
        strSQL &= ",tb1.J101604 as tb1_J101604"
        strSQL &= ",tb1.J101605 as tb1_J101605"
        strSQL &= ",tb1.J101606 as tb1_J101606"
        strSQL &= ",tb1.J101607 as tb1_J101607"
        strSQL &= ",tb1.J101608 as tb1_J101608"
        strSQL &= ",tb1.J101609 as tb1_J101609"
        strSQL &= ",tb1.J101610 as tb1_J101610"
        strSQL &= ",tb1.J101611 as tb1_J101611"
        strSQL &= ",tb1.J101612 as tb1_J101612"
        strSQL &= ",tb1.J101613 as tb1_J101613"
        strSQL &= ",tb1.J101614 as tb1_J101614"
        strSQL &= ",tb1.J101615 as tb1_J101615"
        strSQL &= ",tb1.J101701 as tb1_J101701"
        strSQL &= ",tb1.J101702 as tb1_J101702"
        strSQL &= ",tb1.J101703 as tb1_J101703"
        strSQL &= ",tb1.J101704 as tb1_J101704"
        strSQL &= ",tb1.J101705 as tb1_J101705"
        strSQL &= ",tb1.J101706 as tb1_J101706"
        strSQL &= ",tb1.J101707 as tb1_J101707"
        strSQL &= ",tb1.J101708 as tb1_J101708"
        strSQL &= ",tb1.J101709 as tb1_J101709"
        strSQL &= ",tb1.J101710 as tb1_J101710"
        strSQL &= ",tb1.J101711 as tb1_J101711"
        strSQL &= ",tb1.J101712 as tb1_J101712"
        strSQL &= ",tb1.J101713 as tb1_J101713"
        strSQL &= ",tb1.J101714 as tb1_J101714"
        strSQL &= ",tb1.J101715 as tb1_J101715"
        strSQL &= ",tb1.J101801 as tb1_J101801"
        strSQL &= ",tb1.J101802 as tb1_J101802"
        strSQL &= ",tb1.J101803 as tb1_J101803"
        strSQL &= ",tb1.J101804 as tb1_J101804"
        strSQL &= ",tb1.J101805 as tb1_J101805"
        strSQL &= ",tb1.J101806 as tb1_J101806"
        strSQL &= ",tb1.J101807 as tb1_J101807"
        strSQL &= ",tb1.J101808 as tb1_J101808"
        strSQL &= ",tb1.J101809 as tb1_J101809"
        strSQL &= ",tb1.J101810 as tb1_J101810"
        strSQL &= ",tb1.J101811 as tb1_J101811"
        strSQL &= ",tb1.J101812 as tb1_J101812"
        strSQL &= ",tb1.J101813 as tb1_J101813"
        strSQL &= ",tb1.J101814 as tb1_J101814"
        strSQL &= ",tb1.J101815 as tb1_J101815"
        strSQL &= ",tb1.J101901 as tb1_J101901"
        strSQL &= ",tb1.J101902 as tb1_J101902"
        strSQL &= ",tb1.J101903 as tb1_J101903"
        strSQL &= ",tb1.J101904 as tb1_J101904"
        strSQL &= ",tb1.J101905 as tb1_J101905"
        strSQL &= ",tb1.J101906 as tb1_J101906"
        strSQL &= ",tb1.J101907 as tb1_J101907"
        strSQL &= ",tb1.J101908 as tb1_J101908"
        strSQL &= ",tb1.J101909 as tb1_J101909"
        strSQL &= ",tb1.J101910 as tb1_J101910"
        strSQL &= ",tb1.J101911 as tb1_J101911"
        strSQL &= ",tb1.J101912 as tb1_J101912"
        strSQL &= ",tb1.J101913 as tb1_J101913"
        strSQL &= ",tb1.J101914 as tb1_J101914"
        strSQL &= ",tb1.J101915 as tb1_J101915"
        ' DIV picks which slot in every group the row's ten values go to. It drives all of the If
        ' tests in the loop.
        strSQL &= ",tb2.DIV as tb2_DIV"
        ' J0010 to J0019 are the only tb2 values copied. J0010 goes to group 0 and J0019 goes to
        ' group 9.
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
        ' JISYFINP1 is both the source of the key values and the table that is updated below.
        strSQL &= " from JISYFINP1 as tb1"                              '-- 自主財政収入
        ' Because this is an inner join, a JISYFINP1 row with no JISY08F21B counterpart is never
        ' returned and never updated. A JISY08F21B row with no JISYFINP1 row is ignored as well.
        strSQL &= " inner join JISY08F21B as tb2" &
                  " on tb1.NENDO =  tb2.NENDO" &
                  " and tb1.TCD =  tb2.TCD" &
                  " and tb1.HCD =  tb2.HCD"                             '-- 月次テーブル
        ' Keeps DIV inside the nine slots that the loop handles. A row with any other DIV would
        ' produce an UPDATE that sets only NENDO.
        strSQL &= " where tb2.DIV between 1 and 9"
        ' The year is quote-escaped by doubling single quotes and compared as text. The TCD value
        ' is added unquoted through ToString. Sorting by DIV makes the updates for one key run in
        ' slot order 1 to 9. If two tb2 rows share a key and a DIV, the later UPDATE overwrites
        ' the earlier one.
        strSQL &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                  " order by tb2.DIV;"


        ' The SELECT and every UPDATE run inside this Try, so a failure at any point ends the loop
        ' and passes through the Catch.
        Try
            '-- ﾃﾞｰﾀ検索
            MyOdbcDR = db.ExecuteSql2(strSQL, -1)

            ' With no joined rows, nothing is updated and the method still reaches RtnFlg = True.
            If MyOdbcDR.HasRows Then
                '-- 該当ﾃﾞｰﾀあり
                Do Until MyOdbcDR.Read = False
                    ' A fresh UPDATE is built for each joined row. Each one changes a single
                    ' JISYFINP1 row, found by the where clause added after the ten assignments.
                    Dim sql As String = "UPDATE JISYFINP1 SET "       '-- 自主財政収入

                    ' NENDO is assigned its own value so that the SET list always starts with one
                    ' assignment. This lets every slot assignment below begin with a comma,
                    ' whatever the DIV.
                    sql += " NENDO =  " & "'" + MyOdbcDR("tb1_NENDO") + "'"

                    '------------------------------------------------------------------------------------------------------
                    If MyOdbcDR("tb2_DIV") = 1 Then
                        '-- 自己水源有水量
                        sql += ",J101001 =  " & "'" + MyOdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"

                    End If
                    ' Because DIV holds a single value, exactly one test in each block of nine
                    ' succeeds, adding exactly one assignment per group. The reader returns
                    ' Object, so each test is a late-bound equality check done by the VB runtime.
                    ' Group 0 is the only group quoted, with embedded quotes doubled. A NULL J0010
                    ' therefore becomes the empty literal '' rather than NULL.
                    If MyOdbcDR("tb2_DIV") = 2 Then
                        '-- 自己水源有水量
                        sql += ",J101002 =  " & "'" + MyOdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"

                    End If
                    If MyOdbcDR("tb2_DIV") = 3 Then
                        '-- 自己水源有水量
                        sql += ",J101003 =  " & "'" + MyOdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"

                    End If
                    If MyOdbcDR("tb2_DIV") = 4 Then
                        '-- 自己水源有水量
                        sql += ",J101004 =  " & "'" + MyOdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"

                    End If
                    If MyOdbcDR("tb2_DIV") = 5 Then
                        '-- 自己水源有水量
                        sql += ",J101005 =  " & "'" + MyOdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"

                    End If
                    If MyOdbcDR("tb2_DIV") = 6 Then
                        '-- 自己水源有水量
                        sql += ",J101006 =  " & "'" + MyOdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"

                    End If
                    If MyOdbcDR("tb2_DIV") = 7 Then
                        '-- 自己水源有水量
                        sql += ",J101007 =  " & "'" + MyOdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"

                    End If
                    If MyOdbcDR("tb2_DIV") = 8 Then
                        '-- 自己水源有水量
                        sql += ",J101008 =  " & "'" + MyOdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"

                    End If
                    If MyOdbcDR("tb2_DIV") = 9 Then
                        '-- 自己水源有水量
                        sql += ",J101009 =  " & "'" + MyOdbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"

                    End If
                    ' Records where the unquoted group 1 to 9 assignments begin. The NULL
                    ' substitution after the last block works only on text after this position, so
                    ' the quoted group 0 assignment and the NENDO assignment are never changed by
                    ' it.
                    Dim nullPos As Integer = sql.Length
                    '------------------------------------------------------------------------------------------------------
                    If MyOdbcDR("tb2_DIV") = 1 Then
                        '-- 受水量(人口以上
                        sql += ",J101101 =  " & MyOdbcDR("tb2_J0011").ToString

                    End If
                    ' Groups 1 to 9 append the raw ToString of the value with no quotes.
                    ' DBNull.ToString gives an empty string, so a NULL source value leaves "=  "
                    ' with nothing after it until the substitution below fills it in.
                    If MyOdbcDR("tb2_DIV") = 2 Then
                        '-- 受水量(人口以上
                        sql += ",J101102 =  " & MyOdbcDR("tb2_J0011").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 3 Then
                        '-- 受水量(人口以上
                        sql += ",J101103 =  " & MyOdbcDR("tb2_J0011").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 4 Then
                        '-- 受水量(人口以上
                        sql += ",J101104 =  " & MyOdbcDR("tb2_J0011").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 5 Then
                        '-- 受水量(人口以上
                        sql += ",J101105 =  " & MyOdbcDR("tb2_J0011").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 6 Then
                        '-- 受水量(人口以上
                        sql += ",J101106 =  " & MyOdbcDR("tb2_J0011").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 7 Then
                        '-- 受水量(人口以上
                        sql += ",J101107 =  " & MyOdbcDR("tb2_J0011").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 8 Then
                        '-- 受水量(人口以上
                        sql += ",J101108 =  " & MyOdbcDR("tb2_J0011").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 9 Then
                        '-- 受水量(人口以上
                        sql += ",J101109 =  " & MyOdbcDR("tb2_J0011").ToString

                    End If
                    '------------------------------------------------------------------------------------------------------
                    If MyOdbcDR("tb2_DIV") = 1 Then
                        '-- 受水量(人口以上
                        sql += ",J101201 =  " & MyOdbcDR("tb2_J0012").ToString

                    End If
                    ' Group 2 maps J0012 to J1012 followed by the DIV slot. For example, DIV 2
                    ' writes J101202.
                    If MyOdbcDR("tb2_DIV") = 2 Then
                        '-- 受水量(人口以上
                        sql += ",J101202 =  " & MyOdbcDR("tb2_J0012").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 3 Then
                        '-- 受水量(人口以上
                        sql += ",J101203 =  " & MyOdbcDR("tb2_J0012").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 4 Then
                        '-- 受水量(人口以上
                        sql += ",J101204 =  " & MyOdbcDR("tb2_J0012").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 5 Then
                        '-- 受水量(人口以上
                        sql += ",J101205 =  " & MyOdbcDR("tb2_J0012").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 6 Then
                        '-- 受水量(人口以上
                        sql += ",J101206 =  " & MyOdbcDR("tb2_J0012").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 7 Then
                        '-- 受水量(人口以上
                        sql += ",J101207 =  " & MyOdbcDR("tb2_J0012").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 8 Then
                        '-- 受水量(人口以上
                        sql += ",J101208 =  " & MyOdbcDR("tb2_J0012").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 9 Then
                        '-- 受水量(人口以上
                        sql += ",J101209 =  " & MyOdbcDR("tb2_J0012").ToString

                    End If
                    '------------------------------------------------------------------------------------------------------
                    If MyOdbcDR("tb2_DIV") = 1 Then
                        '-- 受水量(簡易水道
                        sql += ",J101301 =  " & MyOdbcDR("tb2_J0013").ToString

                    End If
                    ' Group 3 maps J0013 to J1013 followed by the slot. For example, DIV 5 writes
                    ' J101305.
                    If MyOdbcDR("tb2_DIV") = 2 Then
                        '-- 受水量(簡易水道
                        sql += ",J101302 =  " & MyOdbcDR("tb2_J0013").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 3 Then
                        '-- 受水量(簡易水道
                        sql += ",J101303 =  " & MyOdbcDR("tb2_J0013").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 4 Then
                        '-- 受水量(簡易水道
                        sql += ",J101304 =  " & MyOdbcDR("tb2_J0013").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 5 Then
                        '-- 受水量(簡易水道
                        sql += ",J101305 =  " & MyOdbcDR("tb2_J0013").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 6 Then
                        '-- 受水量(簡易水道
                        sql += ",J101306 =  " & MyOdbcDR("tb2_J0013").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 7 Then
                        '-- 受水量(簡易水道
                        sql += ",J101307 =  " & MyOdbcDR("tb2_J0013").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 8 Then
                        '-- 受水量(簡易水道
                        sql += ",J101308 =  " & MyOdbcDR("tb2_J0013").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 9 Then
                        '-- 受水量(簡易水道
                        sql += ",J101309 =  " & MyOdbcDR("tb2_J0013").ToString

                    End If
                    '------------------------------------------------------------------------------------------------------
                    If MyOdbcDR("tb2_DIV") = 1 Then
                        '-- 受水量(専水道受
                        sql += ",J101401 =  " & MyOdbcDR("tb2_J0014").ToString

                    End If
                    ' Group 4 maps J0014 to J1014 followed by the slot, using the same
                    ' single-match rule as the earlier groups.
                    If MyOdbcDR("tb2_DIV") = 2 Then
                        '-- 受水量(専水道受
                        sql += ",J101402 =  " & MyOdbcDR("tb2_J0014").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 3 Then
                        '-- 受水量(専水道受
                        sql += ",J101403 =  " & MyOdbcDR("tb2_J0014").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 4 Then
                        '-- 受水量(専水道受
                        sql += ",J101404 =  " & MyOdbcDR("tb2_J0014").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 5 Then
                        '-- 受水量(専水道受
                        sql += ",J101405 =  " & MyOdbcDR("tb2_J0014").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 6 Then
                        '-- 受水量(専水道受
                        sql += ",J101406 =  " & MyOdbcDR("tb2_J0014").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 7 Then
                        '-- 受水量(専水道受
                        sql += ",J101407 =  " & MyOdbcDR("tb2_J0014").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 8 Then
                        '-- 受水量(専水道受
                        sql += ",J101408 =  " & MyOdbcDR("tb2_J0014").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 9 Then
                        '-- 受水量(専水道受
                        sql += ",J101409 =  " & MyOdbcDR("tb2_J0014").ToString

                    End If
                    '------------------------------------------------------------------------------------------------------
                    If MyOdbcDR("tb2_DIV") = 1 Then
                        '-- １日最大給水量
                        sql += ",J101501 =  " & MyOdbcDR("tb2_J0015").ToString

                    End If
                    ' Group 5 maps J0015 to J1015 followed by the slot. A NULL J0015 is handled by
                    ' the same empty-value substitution.
                    If MyOdbcDR("tb2_DIV") = 2 Then
                        '-- １日最大給水量
                        sql += ",J101502 =  " & MyOdbcDR("tb2_J0015").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 3 Then
                        '-- １日最大給水量
                        sql += ",J101503 =  " & MyOdbcDR("tb2_J0015").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 4 Then
                        '-- １日最大給水量
                        sql += ",J101504 =  " & MyOdbcDR("tb2_J0015").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 5 Then
                        '-- １日最大給水量
                        sql += ",J101505 =  " & MyOdbcDR("tb2_J0015").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 6 Then
                        '-- １日最大給水量
                        sql += ",J101506 =  " & MyOdbcDR("tb2_J0015").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 7 Then
                        '-- １日最大給水量
                        sql += ",J101507 =  " & MyOdbcDR("tb2_J0015").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 8 Then
                        '-- １日最大給水量
                        sql += ",J101508 =  " & MyOdbcDR("tb2_J0015").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 9 Then
                        '-- １日最大給水量
                        sql += ",J101509 =  " & MyOdbcDR("tb2_J0015").ToString

                    End If
                    '------------------------------------------------------------------------------------------------------
                    If MyOdbcDR("tb2_DIV") = 1 Then
                        '-- １日平均給水量
                        sql += ",J101601 =  " & MyOdbcDR("tb2_J0016").ToString

                    End If
                    ' Group 6 maps J0016 to J1016 followed by the slot.
                    If MyOdbcDR("tb2_DIV") = 2 Then
                        '-- １日平均給水量
                        sql += ",J101602 =  " & MyOdbcDR("tb2_J0016").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 3 Then
                        '-- １日平均給水量
                        sql += ",J101603 =  " & MyOdbcDR("tb2_J0016").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 4 Then
                        '-- １日平均給水量
                        sql += ",J101604 =  " & MyOdbcDR("tb2_J0016").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 5 Then
                        '-- １日平均給水量
                        sql += ",J101605 =  " & MyOdbcDR("tb2_J0016").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 6 Then
                        '-- １日平均給水量
                        sql += ",J101606 =  " & MyOdbcDR("tb2_J0016").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 7 Then
                        '-- １日平均給水量
                        sql += ",J101607 =  " & MyOdbcDR("tb2_J0016").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 8 Then
                        '-- １日平均給水量
                        sql += ",J101608 =  " & MyOdbcDR("tb2_J0016").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 9 Then
                        '-- １日平均給水量
                        sql += ",J101609 =  " & MyOdbcDR("tb2_J0016").ToString

                    End If
                    '------------------------------------------------------------------------------------------------------
                    If MyOdbcDR("tb2_DIV") = 1 Then
                        '-- 人口
                        sql += ",J101701 =  " & MyOdbcDR("tb2_J0017").ToString

                    End If
                    ' Group 7 maps J0017 to J1017 followed by the slot.
                    If MyOdbcDR("tb2_DIV") = 2 Then
                        '-- 人口
                        sql += ",J101702 =  " & MyOdbcDR("tb2_J0017").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 3 Then
                        '-- 人口
                        sql += ",J101703 =  " & MyOdbcDR("tb2_J0017").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 4 Then
                        '-- 人口
                        sql += ",J101704 =  " & MyOdbcDR("tb2_J0017").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 5 Then
                        '-- 人口
                        sql += ",J101705 =  " & MyOdbcDR("tb2_J0017").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 6 Then
                        '-- 人口
                        sql += ",J101706 =  " & MyOdbcDR("tb2_J0017").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 7 Then
                        '-- 人口
                        sql += ",J101707 =  " & MyOdbcDR("tb2_J0017").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 8 Then
                        '-- 人口
                        sql += ",J101708 =  " & MyOdbcDR("tb2_J0017").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 9 Then
                        '-- 人口
                        sql += ",J101709 =  " & MyOdbcDR("tb2_J0017").ToString

                    End If
                    '------------------------------------------------------------------------------------------------------
                    If MyOdbcDR("tb2_DIV") = 1 Then
                        '-- 一般家庭用
                        sql += ",J101801 =  " & MyOdbcDR("tb2_J0018").ToString

                    End If
                    ' Group 8 maps J0018 to J1018 followed by the slot.
                    If MyOdbcDR("tb2_DIV") = 2 Then
                        '-- 一般家庭用
                        sql += ",J101802 =  " & MyOdbcDR("tb2_J0018").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 3 Then
                        '-- 一般家庭用
                        sql += ",J101803 =  " & MyOdbcDR("tb2_J0018").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 4 Then
                        '-- 一般家庭用
                        sql += ",J101804 =  " & MyOdbcDR("tb2_J0018").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 5 Then
                        '-- 一般家庭用
                        sql += ",J101805 =  " & MyOdbcDR("tb2_J0018").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 6 Then
                        '-- 一般家庭用
                        sql += ",J101806 =  " & MyOdbcDR("tb2_J0018").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 7 Then
                        '-- 一般家庭用
                        sql += ",J101807 =  " & MyOdbcDR("tb2_J0018").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 8 Then
                        '-- 一般家庭用
                        sql += ",J101808 =  " & MyOdbcDR("tb2_J0018").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 9 Then
                        '-- 一般家庭用
                        sql += ",J101809 =  " & MyOdbcDR("tb2_J0018").ToString

                    End If
                    '------------------------------------------------------------------------------------------------------
                    If MyOdbcDR("tb2_DIV") = 1 Then
                        '-- 有収水量率
                        sql += ",J101901 =  " & MyOdbcDR("tb2_J0019").ToString

                    End If
                    ' Group 9 maps J0019 to J1019 followed by the slot. It is the last assignment,
                    ' so its value ends the string before the substitution.
                    If MyOdbcDR("tb2_DIV") = 2 Then
                        '-- 有収水量率
                        sql += ",J101902 =  " & MyOdbcDR("tb2_J0019").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 3 Then
                        '-- 有収水量率
                        sql += ",J101903 =  " & MyOdbcDR("tb2_J0019").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 4 Then
                        '-- 有収水量率
                        sql += ",J101904 =  " & MyOdbcDR("tb2_J0019").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 5 Then
                        '-- 有収水量率
                        sql += ",J101905 =  " & MyOdbcDR("tb2_J0019").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 6 Then
                        '-- 有収水量率
                        sql += ",J101906 =  " & MyOdbcDR("tb2_J0019").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 7 Then
                        '-- 有収水量率
                        sql += ",J101907 =  " & MyOdbcDR("tb2_J0019").ToString

                    End If
                    If MyOdbcDR("tb2_DIV") = 8 Then
                        '-- 有収水量率
                        sql += ",J101908 =  " & MyOdbcDR("tb2_J0019").ToString

                    End If
                    ' The substitution after this block searches for "=  ," with exactly two
                    ' spaces, matching how every assignment is written. A comma is appended first
                    ' so that an empty last value also matches, and TrimEnd then removes the extra
                    ' comma. Example with DIV 3: the tail ",J101103 =  5,J101203 =  ,…,J101903 =
                    ' " becomes ",J101103 =  5,J101203 =  NULL,…,J101903 =  NULL". Changing the
                    ' spacing in any assignment would stop its NULL from being filled in.
                    If MyOdbcDR("tb2_DIV") = 9 Then
                        '-- 有収水量率
                        sql += ",J101909 =  " & MyOdbcDR("tb2_J0019").ToString

                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sql = sql.Substring(0, nullPos) & (sql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    '------------------------------------------------------------------------------------------------------
                    sql += " where NENDO = '" & MyOdbcDR("tb1_NENDO") & "'" &
                           " and TCD = " & MyOdbcDR("tb1_TCD") &
                           " and HCD = " & MyOdbcDR("tb1_HCD") & ";"
                    ' The where clause matches the same three key values that joined the row.
                    ' NENDO is quoted, and TCD and HCD are unquoted. The UPDATE runs as soon as it
                    ' is built. An exception here ends the loop, skips the remaining rows and
                    ' leaves through the Catch.
                    db.ExecuteSql(sql, -1)

                Loop
            End If
            ' This is reached only after the loop has finished, including when the reader had no
            ' rows.
            RtnFlg = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers see a failure as an exception, never as a False result.
            Throw New Exception("J07026FS5 " & ex.Message, ex)
        Finally
            '-- ﾃﾞｰﾀﾘｰﾀﾞの解放
            If MyOdbcDR IsNot Nothing Then
                ' Runs on both the success path and the failure path. It closes the reader that
                ' the SELECT opened, which stays open throughout the update loop.
                MyOdbcDR.Dispose()
            End If
        End Try

        ' Only True can reach this Return, because every failure path throws before it.
        Return RtnFlg

    End Function

End Class
