' Rebuilds two work tables, JISYFINP1 and JISYFINP2, with one row per key read from JISY08F21C.
' Both functions follow the same order. First they empty their own table. Next they select NENDO,
' TCD and HCD for the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, where g選択 narrows the rows
' either to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or to every HCD flagged SEL = 1 in 保険者マスタ. Then they
' insert each key with 165 value columns: the first 15 null and the other 150 set to 0. The two
' select statements are identical, so the same globals and g選択 produce the same key set in both
' tables, each with its own column prefix.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class ClsPrtput

    ''' <summary>
    ''' Empties JISYFINP1 and refills it from the filtered keys. g選択 picks the filter: 0 keeps only
    ''' the HCD held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps each HCD whose 保険者マスタ row has SEL = 1, and any other
    ''' value matches no row, so the table is left empty. The method returns True once the delete,
    ''' the select and every insert have run. Any failure is rethrown rather than turned into a
    ''' False result.
    ''' </summary>
    Public Function J07022FS1(g選択 As Integer) As Boolean
        ' Declared outside the Try so that the Finally block can reach it. It stays Nothing if the
        ' delete or the select throws before it is assigned.
        Dim rs As OdbcDataReader = Nothing
        ' Set to True only after the loop finishes. Because the Catch rethrows, callers get True
        ' or an exception and never a False return.
        Dim blnRtn As Boolean = False '返り値
        ' This delete has no WHERE clause, so it drops every row in JISYFINP1, including rows for
        ' other years, TCD or HCD values, not just the keys about to be rebuilt.
        Dim Sql_Del = "delete from JISYFINP1;" '抽出前の過去データ削除
        ' Built once per call. Only the insert text changes for each row.
        Dim Sql_Select As String '抽出データを取得

        ' Each selected column gets a tb1_ alias, and the loop reads values back by those alias
        ' names, so a rename on one side needs the same rename on the other.
        Sql_Select = "select "
        Sql_Select &= " tb1.NENDO as tb1_NENDO"
        Sql_Select &= ",tb1.TCD as tb1_TCD"
        Sql_Select &= ",tb1.HCD as tb1_HCD"
        Sql_Select &= " from JISY08F21C as tb1"
        ' NENDO is compared against a single-quoted literal made from gﾈﾝﾄﾞ, while TCD and HCD are
        ' compared as bare numbers from ToString.
        Sql_Select &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"
        ' Only one TCD is taken per call. Keys under other TCD values never reach the work table.
        Sql_Select &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' g選択 is pasted in as a literal, so at most one branch can hold. With g選択 = 0 and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 12, the text reads (tb1.HCD = 12 and 0 = 0) or (... = 1 and 0= 1), so
        ' only HCD 12 passes. With g選択 = 1, the first branch reads 1 = 0 and fails, and a row
        ' passes only if the correlated 保険者マスタ lookup for its own TCD and HCD returns SEL = 1. A
        ' key with no 保険者マスタ row makes the subquery null, which never equals 1.
        Sql_Select &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and   " & g選択.ToString & " = 0)" _
            & " or ( " _
            & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " _
            & " = 1  and   " & g選択.ToString & "= 1))"
        ' Caps HCD at 1 through 887, since 001 is read as the number 1. With g選択 = 0 and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888, the select therefore returns nothing even when that key exists.
        Sql_Select &= "  and  tb1.HCD between 001 and 887"
        ' Only rows with DIV = 1 are taken. Rows of JISY08F21C with any other DIV value are
        ' ignored whatever their HCD.
        Sql_Select &= "  and  tb1.DIV = 1"

        Try
            ' The delete runs before the select, so JISYFINP1 is emptied even when the select
            ' later finds no rows or fails. Rows inserted before a failure are not removed by this
            ' method.
            db.ExecuteSql(Sql_Del, -1) '過去データの削除
            ' The reader stays open across the whole loop while each row's insert is issued inside
            ' it.
            rs = db.ExecuteSql2(Sql_Select, -1) 'データの抽出開始
            ' This check only skips the loop. With no rows, the method still reaches blnRtn = True
            ' and returns True over an empty table.
            If rs.HasRows = True Then
                ' Each row read produces exactly one insert, so the table ends with as many rows
                ' as the select returned.
                Do While rs.Read
                    ' Rebuilt from scratch for every row. The column list is the same each time,
                    ' and only the three key values differ.
                    Dim Sql_Insert As String '抽出したデータを作業ファイルに追加

                    ' The column list is the three key columns followed by 165 value columns in
                    ' eleven groups of 15. Ten groups run from J1010 to J1019, each with suffixes
                    ' 01 to 15, and the last group is J1161. The values list below must match this
                    ' count and order exactly, or the insert fails or writes values into the wrong
                    ' columns.
                    Sql_Insert = "insert into JISYFINP1("
                    Sql_Insert &= "  NENDO"
                    Sql_Insert &= " ,TCD"
                    Sql_Insert &= " ,HCD"
                    ' The J1010 group, J101001 to J101015, pairs with the 15 null values that come
                    ' right after the key values.
                    Sql_Insert &= " ,J101001"          '---------------------------------------------------
                    Sql_Insert &= " ,J101002"
                    Sql_Insert &= " ,J101003"
                    Sql_Insert &= " ,J101004"
                    Sql_Insert &= " ,J101005"
                    Sql_Insert &= " ,J101006"
                    Sql_Insert &= " ,J101007"
                    Sql_Insert &= " ,J101008"
                    Sql_Insert &= " ,J101009"
                    Sql_Insert &= " ,J101010"
                    Sql_Insert &= " ,J101011"
                    Sql_Insert &= " ,J101012"
                    Sql_Insert &= " ,J101013"
                    Sql_Insert &= " ,J101014"
                    Sql_Insert &= " ,J101015"          '---------------------------------------------------
                    ' From the J1011 group onward, every column up to J116115 pairs with a 0 in
                    ' the values list, 150 columns in all.
                    Sql_Insert &= " ,J101101"
                    Sql_Insert &= " ,J101102"
                    Sql_Insert &= " ,J101103"
                    Sql_Insert &= " ,J101104"
                    Sql_Insert &= " ,J101105"
                    Sql_Insert &= " ,J101106"
                    Sql_Insert &= " ,J101107"
                    Sql_Insert &= " ,J101108"
                    Sql_Insert &= " ,J101109"
                    Sql_Insert &= " ,J101110"
                    Sql_Insert &= " ,J101111"
                    Sql_Insert &= " ,J101112"
                    Sql_Insert &= " ,J101113"
                    Sql_Insert &= " ,J101114"
                    Sql_Insert &= " ,J101115"          '---------------------------------------------------
                    Sql_Insert &= " ,J101201"
                    Sql_Insert &= " ,J101202"
                    Sql_Insert &= " ,J101203"
                    Sql_Insert &= " ,J101204"
                    Sql_Insert &= " ,J101205"
                    Sql_Insert &= " ,J101206"
                    Sql_Insert &= " ,J101207"
                    Sql_Insert &= " ,J101208"
                    Sql_Insert &= " ,J101209"
                    Sql_Insert &= " ,J101210"
                    Sql_Insert &= " ,J101211"
                    Sql_Insert &= " ,J101212"
                    Sql_Insert &= " ,J101213"
                    Sql_Insert &= " ,J101214"
                    Sql_Insert &= " ,J101215"          '---------------------------------------------------
                    Sql_Insert &= " ,J101301"
                    Sql_Insert &= " ,J101302"
                    Sql_Insert &= " ,J101303"
                    Sql_Insert &= " ,J101304"
                    Sql_Insert &= " ,J101305"
                    Sql_Insert &= " ,J101306"
                    Sql_Insert &= " ,J101307"
                    Sql_Insert &= " ,J101308"
                    Sql_Insert &= " ,J101309"
                    Sql_Insert &= " ,J101310"
                    Sql_Insert &= " ,J101311"
                    Sql_Insert &= " ,J101312"
                    Sql_Insert &= " ,J101313"
                    Sql_Insert &= " ,J101314"
                    Sql_Insert &= " ,J101315"          '---------------------------------------------------
                    Sql_Insert &= " ,J101401"
                    Sql_Insert &= " ,J101402"
                    Sql_Insert &= " ,J101403"
                    Sql_Insert &= " ,J101404"
                    Sql_Insert &= " ,J101405"
                    Sql_Insert &= " ,J101406"
                    Sql_Insert &= " ,J101407"
                    Sql_Insert &= " ,J101408"
                    Sql_Insert &= " ,J101409"
                    Sql_Insert &= " ,J101410"
                    Sql_Insert &= " ,J101411"
                    Sql_Insert &= " ,J101412"
                    Sql_Insert &= " ,J101413"
                    Sql_Insert &= " ,J101414"
                    Sql_Insert &= " ,J101415"          '---------------------------------------------------
                    Sql_Insert &= " ,J101501"
                    Sql_Insert &= " ,J101502"
                    Sql_Insert &= " ,J101503"
                    Sql_Insert &= " ,J101504"
                    Sql_Insert &= " ,J101505"
                    Sql_Insert &= " ,J101506"
                    Sql_Insert &= " ,J101507"
                    Sql_Insert &= " ,J101508"
                    Sql_Insert &= " ,J101509"
                    Sql_Insert &= " ,J101510"
                    Sql_Insert &= " ,J101511"
                    Sql_Insert &= " ,J101512"
                    Sql_Insert &= " ,J101513"
                    Sql_Insert &= " ,J101514"
                    Sql_Insert &= " ,J101515"          '---------------------------------------------------
                    Sql_Insert &= " ,J101601"
                    Sql_Insert &= " ,J101602"
                    Sql_Insert &= " ,J101603"
                    Sql_Insert &= " ,J101604"
                    Sql_Insert &= " ,J101605"
                    Sql_Insert &= " ,J101606"
                    Sql_Insert &= " ,J101607"
                    Sql_Insert &= " ,J101608"
                    Sql_Insert &= " ,J101609"
                    Sql_Insert &= " ,J101610"
                    Sql_Insert &= " ,J101611"
                    Sql_Insert &= " ,J101612"
                    Sql_Insert &= " ,J101613"
                    Sql_Insert &= " ,J101614"
                    Sql_Insert &= " ,J101615"          '---------------------------------------------------
                    Sql_Insert &= " ,J101701"
                    Sql_Insert &= " ,J101702"
                    Sql_Insert &= " ,J101703"
                    Sql_Insert &= " ,J101704"
                    Sql_Insert &= " ,J101705"
                    Sql_Insert &= " ,J101706"
                    Sql_Insert &= " ,J101707"
                    Sql_Insert &= " ,J101708"
                    Sql_Insert &= " ,J101709"
                    Sql_Insert &= " ,J101710"
                    Sql_Insert &= " ,J101711"
                    Sql_Insert &= " ,J101712"
                    Sql_Insert &= " ,J101713"
                    Sql_Insert &= " ,J101714"
                    Sql_Insert &= " ,J101715"          '---------------------------------------------------
                    Sql_Insert &= " ,J101801"
                    Sql_Insert &= " ,J101802"
                    Sql_Insert &= " ,J101803"
                    Sql_Insert &= " ,J101804"
                    Sql_Insert &= " ,J101805"
                    Sql_Insert &= " ,J101806"
                    Sql_Insert &= " ,J101807"
                    Sql_Insert &= " ,J101808"
                    Sql_Insert &= " ,J101809"
                    Sql_Insert &= " ,J101810"
                    Sql_Insert &= " ,J101811"
                    Sql_Insert &= " ,J101812"
                    Sql_Insert &= " ,J101813"
                    Sql_Insert &= " ,J101814"
                    Sql_Insert &= " ,J101815"          '---------------------------------------------------
                    Sql_Insert &= " ,J101901"
                    Sql_Insert &= " ,J101902"
                    Sql_Insert &= " ,J101903"
                    Sql_Insert &= " ,J101904"
                    Sql_Insert &= " ,J101905"
                    Sql_Insert &= " ,J101906"
                    Sql_Insert &= " ,J101907"
                    Sql_Insert &= " ,J101908"
                    Sql_Insert &= " ,J101909"
                    Sql_Insert &= " ,J101910"
                    Sql_Insert &= " ,J101911"
                    Sql_Insert &= " ,J101912"
                    Sql_Insert &= " ,J101913"
                    Sql_Insert &= " ,J101914"
                    Sql_Insert &= " ,J101915"          '---------------------------------------------------
                    ' The J1161 group is the last one. Its 15 columns pair with the final 15 of
                    ' the 30 zeros appended at the end of the values list.
                    Sql_Insert &= " ,J116101"
                    Sql_Insert &= " ,J116102"
                    Sql_Insert &= " ,J116103"
                    Sql_Insert &= " ,J116104"
                    Sql_Insert &= " ,J116105"
                    Sql_Insert &= " ,J116106"
                    Sql_Insert &= " ,J116107"
                    Sql_Insert &= " ,J116108"
                    Sql_Insert &= " ,J116109"
                    Sql_Insert &= " ,J116110"
                    Sql_Insert &= " ,J116111"
                    Sql_Insert &= " ,J116112"
                    Sql_Insert &= " ,J116113"
                    Sql_Insert &= " ,J116114"
                    Sql_Insert &= " ,J116115"
                    ' Closes the column list at 168 names: three keys plus 165 value columns.
                    Sql_Insert &= ")"
                    Sql_Insert &= " values("
                    ' Uses + with the Object returned by the reader, which compiles only because
                    ' Option Strict is Off and is resolved at run time. NENDO is written as a
                    ' quoted literal, the same form the select used to compare it.
                    Sql_Insert += " '" + rs("tb1_NENDO") + "'"
                    ' TCD and HCD are appended unquoted via ToString, so they are written as
                    ' numbers. For example, an HCD read as 12 adds ,12 here.
                    Sql_Insert &= "," & rs("tb1_TCD").ToString
                    Sql_Insert &= "," & rs("tb1_HCD").ToString

                    '---------------------------------------------------------
                    Sql_Insert &= ",null"
                    ' These 15 nulls fill J101001 through J101015, the only value columns that the
                    ' new row leaves null.
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J101101 to J101115. Every value column after the null group starts
                    ' at 0 in the new row.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J101201 to J101215.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J101301 to J101315.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J101401 to J101415.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J101501 to J101515.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J101601 to J101615.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J101701 to J101715.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J101801 to J101815.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' This block of 30 zeros covers two groups with no separator between them. The
                    ' first 15 go to J101901 to J101915.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    ' The remaining 15 zeros go to J116101 to J116115. This brings the values to 3
                    ' keys, 15 nulls and 150 zeros, which matches the 168 columns named above.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"

                    ' Closes the values list. The trailing semicolon is part of the statement
                    ' text, as in the delete.
                    Sql_Insert &= ");"

                    ' One insert per reader row. If it throws, the loop stops, rows already
                    ' inserted stay in JISYFINP1, and control moves to the Catch.
                    db.ExecuteSql(Sql_Insert, -1)  'データの抽出

                Loop
            End If

            ' Reached only after the delete, the select and every insert have completed.
            blnRtn = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException. This lets the caller tell this method's failure apart from
            ' J07022FS2.
            Throw New Exception("J07022FS1 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure. The IsNot Nothing test covers a throw in the delete
            ' or the select, when rs was never assigned.
            If rs IsNot Nothing Then rs.Dispose()

        End Try
        ' Only reachable when no exception escaped, so the value here is True.
        Return blnRtn
    End Function

    ''' <summary>
    ''' Follows the same steps as J07022FS1 but rebuilds JISYFINP2 with J2-prefixed columns. The
    ''' select text is identical, so with the same globals and g選択 this table gets the same keys as
    ''' JISYFINP1, assuming the source data has not changed between the calls.
    ''' </summary>
    Public Function J07022FS2(g選択 As Integer) As Boolean
        ' Same role as in J07022FS1: it is disposed in Finally and stays Nothing if the delete or
        ' the select throws.
        Dim rs As OdbcDataReader = Nothing
        ' Set to True only after the loop ends. The Catch rethrows instead of leaving this False.
        Dim blnRtn As Boolean = False '返り値
        ' Empties all of JISYFINP2 regardless of year, TCD or HCD. JISYFINP1 is untouched by this
        ' method.
        Dim Sql_Del = "delete from JISYFINP2;" '抽出前の過去データ削除
        Dim Sql_Select As String '抽出データを取得

        ' The tb1_ aliases are what the loop reads by name. Keep them in step with the rs(...)
        ' calls below.
        Sql_Select = "select "
        Sql_Select &= " tb1.NENDO as tb1_NENDO"
        Sql_Select &= ",tb1.TCD as tb1_TCD"
        Sql_Select &= ",tb1.HCD as tb1_HCD"
        Sql_Select &= " from JISY08F21C as tb1"
        ' NENDO is matched as a quoted string built from gﾈﾝﾄﾞ. TCD is matched as a number from
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
        Sql_Select &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"
        Sql_Select &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With g選択 = 2, the text reads (... and 2 = 0) or (... and 2= 1), so both branches are
        ' false. No row is selected, JISYFINP2 stays empty after the delete, and the method still
        ' returns True. Only 0 and 1 produce rows.
        Sql_Select &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and   " & g選択.ToString & " = 0)" _
            & " or ( " _
            & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " _
            & " = 1  and   " & g選択.ToString & "= 1))"
        ' HCD outside 1 to 887 is excluded even when g選択 = 0 points at it directly.
        Sql_Select &= "  and  tb1.HCD between 001 and 887"
        ' Rows whose DIV is not 1 are skipped here too, keeping the key set equal to the one
        ' J07022FS1 sees.
        Sql_Select &= "  and  tb1.DIV = 1"

        Try
            ' The delete comes first, so a later failure in the select leaves JISYFINP2 empty
            ' rather than holding older rows.
            db.ExecuteSql(Sql_Del, -1) '過去データの削除
            ' The reader remains open while the inserts inside the loop are issued.
            rs = db.ExecuteSql2(Sql_Select, -1) 'データの抽出開始
            ' No rows means the loop is skipped and the method still returns True.
            If rs.HasRows = True Then
                Do While rs.Read
                    ' A new statement is built for each row read. Only NENDO, TCD and HCD vary
                    ' from row to row.
                    Dim Sql_Insert As String '抽出したデータを作業ファイルに追加

                    ' Ten groups from J2010 to J2019 with suffixes 01 to 15, then the J2161 group:
                    ' 165 value columns after the three keys. The values list must match this
                    ' count and order.
                    Sql_Insert = "insert into JISYFINP2("
                    Sql_Insert &= "  NENDO"
                    Sql_Insert &= " ,TCD"
                    Sql_Insert &= " ,HCD"
                    ' The J2010 group pairs with the 15 nulls that follow the key values.
                    Sql_Insert &= " ,J201001"          '---------------------------------------------------
                    Sql_Insert &= " ,J201002"
                    Sql_Insert &= " ,J201003"
                    Sql_Insert &= " ,J201004"
                    Sql_Insert &= " ,J201005"
                    Sql_Insert &= " ,J201006"
                    Sql_Insert &= " ,J201007"
                    Sql_Insert &= " ,J201008"
                    Sql_Insert &= " ,J201009"
                    Sql_Insert &= " ,J201010"
                    Sql_Insert &= " ,J201011"
                    Sql_Insert &= " ,J201012"
                    Sql_Insert &= " ,J201013"
                    Sql_Insert &= " ,J201014"
                    Sql_Insert &= " ,J201015"          '---------------------------------------------------
                    ' Every column from the J2011 group through J216115 receives a 0 in the values
                    ' list.
                    Sql_Insert &= " ,J201101"
                    Sql_Insert &= " ,J201102"
                    Sql_Insert &= " ,J201103"
                    Sql_Insert &= " ,J201104"
                    Sql_Insert &= " ,J201105"
                    Sql_Insert &= " ,J201106"
                    Sql_Insert &= " ,J201107"
                    Sql_Insert &= " ,J201108"
                    Sql_Insert &= " ,J201109"
                    Sql_Insert &= " ,J201110"
                    Sql_Insert &= " ,J201111"
                    Sql_Insert &= " ,J201112"
                    Sql_Insert &= " ,J201113"
                    Sql_Insert &= " ,J201114"
                    Sql_Insert &= " ,J201115"          '---------------------------------------------------
                    Sql_Insert &= " ,J201201"
                    Sql_Insert &= " ,J201202"
                    Sql_Insert &= " ,J201203"
                    Sql_Insert &= " ,J201204"
                    Sql_Insert &= " ,J201205"
                    Sql_Insert &= " ,J201206"
                    Sql_Insert &= " ,J201207"
                    Sql_Insert &= " ,J201208"
                    Sql_Insert &= " ,J201209"
                    Sql_Insert &= " ,J201210"
                    Sql_Insert &= " ,J201211"
                    Sql_Insert &= " ,J201212"
                    Sql_Insert &= " ,J201213"
                    Sql_Insert &= " ,J201214"
                    Sql_Insert &= " ,J201215"          '---------------------------------------------------
                    Sql_Insert &= " ,J201301"
                    Sql_Insert &= " ,J201302"
                    Sql_Insert &= " ,J201303"
                    Sql_Insert &= " ,J201304"
                    Sql_Insert &= " ,J201305"
                    Sql_Insert &= " ,J201306"
                    Sql_Insert &= " ,J201307"
                    Sql_Insert &= " ,J201308"
                    Sql_Insert &= " ,J201309"
                    Sql_Insert &= " ,J201310"
                    Sql_Insert &= " ,J201311"
                    Sql_Insert &= " ,J201312"
                    Sql_Insert &= " ,J201313"
                    Sql_Insert &= " ,J201314"
                    Sql_Insert &= " ,J201315"          '---------------------------------------------------
                    Sql_Insert &= " ,J201401"
                    Sql_Insert &= " ,J201402"
                    Sql_Insert &= " ,J201403"
                    Sql_Insert &= " ,J201404"
                    Sql_Insert &= " ,J201405"
                    Sql_Insert &= " ,J201406"
                    Sql_Insert &= " ,J201407"
                    Sql_Insert &= " ,J201408"
                    Sql_Insert &= " ,J201409"
                    Sql_Insert &= " ,J201410"
                    Sql_Insert &= " ,J201411"
                    Sql_Insert &= " ,J201412"
                    Sql_Insert &= " ,J201413"
                    Sql_Insert &= " ,J201414"
                    Sql_Insert &= " ,J201415"          '---------------------------------------------------
                    Sql_Insert &= " ,J201501"
                    Sql_Insert &= " ,J201502"
                    Sql_Insert &= " ,J201503"
                    Sql_Insert &= " ,J201504"
                    Sql_Insert &= " ,J201505"
                    Sql_Insert &= " ,J201506"
                    Sql_Insert &= " ,J201507"
                    Sql_Insert &= " ,J201508"
                    Sql_Insert &= " ,J201509"
                    Sql_Insert &= " ,J201510"
                    Sql_Insert &= " ,J201511"
                    Sql_Insert &= " ,J201512"
                    Sql_Insert &= " ,J201513"
                    Sql_Insert &= " ,J201514"
                    Sql_Insert &= " ,J201515"          '---------------------------------------------------
                    Sql_Insert &= " ,J201601"
                    Sql_Insert &= " ,J201602"
                    Sql_Insert &= " ,J201603"
                    Sql_Insert &= " ,J201604"
                    Sql_Insert &= " ,J201605"
                    Sql_Insert &= " ,J201606"
                    Sql_Insert &= " ,J201607"
                    Sql_Insert &= " ,J201608"
                    Sql_Insert &= " ,J201609"
                    Sql_Insert &= " ,J201610"
                    Sql_Insert &= " ,J201611"
                    Sql_Insert &= " ,J201612"
                    Sql_Insert &= " ,J201613"
                    Sql_Insert &= " ,J201614"
                    Sql_Insert &= " ,J201615"          '---------------------------------------------------
                    Sql_Insert &= " ,J201701"
                    Sql_Insert &= " ,J201702"
                    Sql_Insert &= " ,J201703"
                    Sql_Insert &= " ,J201704"
                    Sql_Insert &= " ,J201705"
                    Sql_Insert &= " ,J201706"
                    Sql_Insert &= " ,J201707"
                    Sql_Insert &= " ,J201708"
                    Sql_Insert &= " ,J201709"
                    Sql_Insert &= " ,J201710"
                    Sql_Insert &= " ,J201711"
                    Sql_Insert &= " ,J201712"
                    Sql_Insert &= " ,J201713"
                    Sql_Insert &= " ,J201714"
                    Sql_Insert &= " ,J201715"          '---------------------------------------------------
                    Sql_Insert &= " ,J201801"
                    Sql_Insert &= " ,J201802"
                    Sql_Insert &= " ,J201803"
                    Sql_Insert &= " ,J201804"
                    Sql_Insert &= " ,J201805"
                    Sql_Insert &= " ,J201806"
                    Sql_Insert &= " ,J201807"
                    Sql_Insert &= " ,J201808"
                    Sql_Insert &= " ,J201809"
                    Sql_Insert &= " ,J201810"
                    Sql_Insert &= " ,J201811"
                    Sql_Insert &= " ,J201812"
                    Sql_Insert &= " ,J201813"
                    Sql_Insert &= " ,J201814"
                    Sql_Insert &= " ,J201815"          '---------------------------------------------------
                    Sql_Insert &= " ,J201901"
                    Sql_Insert &= " ,J201902"
                    Sql_Insert &= " ,J201903"
                    Sql_Insert &= " ,J201904"
                    Sql_Insert &= " ,J201905"
                    Sql_Insert &= " ,J201906"
                    Sql_Insert &= " ,J201907"
                    Sql_Insert &= " ,J201908"
                    Sql_Insert &= " ,J201909"
                    Sql_Insert &= " ,J201910"
                    Sql_Insert &= " ,J201911"
                    Sql_Insert &= " ,J201912"
                    Sql_Insert &= " ,J201913"
                    Sql_Insert &= " ,J201914"
                    Sql_Insert &= " ,J201915"          '---------------------------------------------------
                    ' The J2161 group comes last and pairs with the final block of 15 zeros.
                    Sql_Insert &= " ,J216101"
                    Sql_Insert &= " ,J216102"
                    Sql_Insert &= " ,J216103"
                    Sql_Insert &= " ,J216104"
                    Sql_Insert &= " ,J216105"
                    Sql_Insert &= " ,J216106"
                    Sql_Insert &= " ,J216107"
                    Sql_Insert &= " ,J216108"
                    Sql_Insert &= " ,J216109"
                    Sql_Insert &= " ,J216110"
                    Sql_Insert &= " ,J216111"
                    Sql_Insert &= " ,J216112"
                    Sql_Insert &= " ,J216113"
                    Sql_Insert &= " ,J216114"
                    Sql_Insert &= " ,J216115"
                    ' Ends the column list. Its 168 names must equal the number of values appended
                    ' below.
                    Sql_Insert &= ")"
                    Sql_Insert &= " values("
                    ' Late-bound + on the reader's Object value, allowed by Option Strict Off.
                    ' NENDO is single-quoted as in the select.
                    Sql_Insert += " '" + rs("tb1_NENDO") + "'"
                    ' TCD and HCD are written unquoted, as the numeric text of the values read.
                    Sql_Insert &= "," & rs("tb1_TCD").ToString
                    Sql_Insert &= "," & rs("tb1_HCD").ToString

                    '---------------------------------------------------------
                    Sql_Insert &= ",null"
                    ' Nulls for J201001 to J201015. No other value column in the row is null.
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    Sql_Insert &= ",null"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J201101 to J201115.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J201201 to J201215.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J201301 to J201315.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J201401 to J201415.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J201501 to J201515.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J201601 to J201615.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J201701 to J201715.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J201801 to J201815.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J201901 to J201915.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    '---------------------------------------------------------
                    Sql_Insert &= ",0"
                    ' Zeros for J216101 to J216115. With this group the values total 3 keys, 15
                    ' nulls and 150 zeros, matching the column list.
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"
                    Sql_Insert &= ",0"

                    ' Closes the values list and ends the statement with a semicolon.
                    Sql_Insert &= ");"

                    ' One insert per row. A throw here leaves earlier rows in JISYFINP2 and moves
                    ' to the Catch.
                    db.ExecuteSql(Sql_Insert, -1)  'データの抽出

                Loop
            End If

            ' Set only once the delete, the select and all inserts have finished without an
            ' exception.
            blnRtn = True

        Catch ex As Exception
            ' The J07022FS2 prefix on the message separates this method's failures from those of
            ' J07022FS1, and the original exception is kept as InnerException.
            Throw New Exception("J07022FS2 " + ex.Message, ex)
        Finally
            ' Disposes the reader on every exit path. It is skipped when the failure came before
            ' rs was assigned.
            If rs IsNot Nothing Then rs.Dispose()

        End Try
        ' Returns True. Failures leave through the rethrow in the Catch instead.
        Return blnRtn
    End Function

End Class
