' Rebuilds two work tables, JISYFINP1 and JISYFINP2, from keys in JISY09F21B. Each function
' empties its table, then selects the NENDO, TCD and HCD rows that match the shared gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values, and inserts one row per key with its other 165 columns
' set to null or zero. The g選択 argument switches between a single insurer (0) and every insurer
' flagged SEL = 1 in 保険者マスタ (1). All SQL goes through the shared db object: ExecuteSql runs the
' delete and each insert, and ExecuteSql2 supplies the reader over the selection. Both functions
' use the same selection text and differ only in target table and the J1/J2 column prefix, so a
' change to the filter or the column layout must be made in both.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    '-----------------------------------------------------------------------------------------------
    '内部関数
    '-----------------------------------------------------------------------------------------------
    '制度別振替スクリプト　PRG-ID:J08021FZS1
    Public Function J08021FZS1(g選択 As Integer) As Boolean
        ' The reader is declared outside the Try so the Finally block can dispose it; it is still
        ' Nothing if the delete or the select throws before ExecuteSql2 returns.
        Dim dr As OdbcDataReader = Nothing
        ' Stays False only on the path that ends in the rethrow below, so a caller sees either
        ' True or an exception, never a False return.
        Dim ret As Boolean = False
        Dim strDELSQL As String
        Dim strSQL As String

        ' The whole table is cleared, not just the rows for the current year or TCD, so rows from
        ' any earlier run are gone before the new keys are written; this happens even when the
        ' select finds nothing.
        strDELSQL = "delete from JISYFINP1;"

        ' Only the three key columns are read; the aliases tb1_NENDO, tb1_TCD and tb1_HCD are the
        ' names the insert loop looks up on the reader.
        strSQL = "select "
        '年度
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"

        ' JISY09F21B supplies only the keys; none of its other columns feed the new rows.
        strSQL &= " from JISY09F21B as tb1"

        ' NENDO is compared as a quoted string literal, while TCD and HCD below are compared as
        ' bare numbers built with ToString; the insert uses the same quoting so the written keys
        ' match the ones that were read.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' TCD is fixed to the single value in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and this applies to both branches of
        ' the insurer test that follows.
        strSQL &= " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The two parenthesised branches are switched by embedding g選択 as a literal: with g選択 = 0
        ' the text reads '0 = 0' and '0= 1', so only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' qualifies.
        strSQL &= " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL &= " " & " and " & "  " & g選択.ToString & " = 0" & ")"
        ' With g選択 = 1 the first branch becomes '1 = 0' and drops out, so every HCD whose 保険者マスタ
        ' row for the same TCD and HCD has SEL = 1 qualifies. A key with no master row gives a
        ' null from the subquery, which never equals 1, so that key is left out.
        strSQL &= " or " & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1"
        ' Any g選択 other than 0 or 1 makes both branches false, so nothing is selected and the
        ' function ends with an emptied table and a True result.
        strSQL &= " " & " and " & "  " & g選択.ToString & "= 1" & "))"
        ' The range is inclusive and is ANDed after the whole OR group, so it also limits the
        ' single-insurer case: with g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 250, nothing is selected even if
        ' that row exists.
        strSQL &= " " & " and  tb1.HCD between 300 and 887"
        ' Rows whose DIV is anything other than 1 are never copied into JISYFINP1.
        strSQL &= " " & " and  tb1.DIV = 1"

        Try
            ' The delete runs first and on its own, so a failure here stops the function before
            ' any select or insert is issued, and the wrapper exception below reports it.
            db.ExecuteSql(strDELSQL, -1)
            ' ExecuteSql2 is the call that returns an OdbcDataReader; the reader stays open while
            ' each insert is run through ExecuteSql on the same db object.
            dr = db.ExecuteSql2(strSQL, -1)
            ' An empty selection skips straight to the True result, and the table stays empty
            ' after the delete.
            If dr.HasRows Then
                ' One insert statement is built and executed for each key row read, with no
                ' batching, so n selected keys mean n separate insert calls.
                Do While dr.Read()
                    Dim strINSERTSQL As String
                    ' The column list is positional. Its 168 names (3 keys plus 11 groups of 15)
                    ' must keep the same order and count as the values list below, because each
                    ' value is matched to a column only by where it sits.
                    strINSERTSQL = "insert into JISYFINP1("
                    '年度
                    strINSERTSQL &= "  NENDO"
                    'TC付加符
                    strINSERTSQL &= " ,TCD"
                    '保険者
                    strINSERTSQL &= " ,HCD"

                    '当年度・該当年度（金額）
                    strINSERTSQL &= " ,J101001"
                    ' First group, positions 4 to 18 of the column list; each group is a
                    ' five-character stem followed by suffixes 01 to 15, here stem J1010.
                    strINSERTSQL &= " ,J101002"
                    strINSERTSQL &= " ,J101003"
                    strINSERTSQL &= " ,J101004"
                    strINSERTSQL &= " ,J101005"
                    strINSERTSQL &= " ,J101006"
                    strINSERTSQL &= " ,J101007"
                    strINSERTSQL &= " ,J101008"
                    strINSERTSQL &= " ,J101009"
                    strINSERTSQL &= " ,J101010"
                    strINSERTSQL &= " ,J101011"
                    strINSERTSQL &= " ,J101012"
                    strINSERTSQL &= " ,J101013"
                    strINSERTSQL &= " ,J101014"
                    strINSERTSQL &= " ,J101015"

                    '当年度・該当年度（人数）
                    strINSERTSQL &= " ,J101101"
                    ' Positions 19 to 33, stem J1011; this group pairs with the first block of
                    ' zeros in the values list.
                    strINSERTSQL &= " ,J101102"
                    strINSERTSQL &= " ,J101103"
                    strINSERTSQL &= " ,J101104"
                    strINSERTSQL &= " ,J101105"
                    strINSERTSQL &= " ,J101106"
                    strINSERTSQL &= " ,J101107"
                    strINSERTSQL &= " ,J101108"
                    strINSERTSQL &= " ,J101109"
                    strINSERTSQL &= " ,J101110"
                    strINSERTSQL &= " ,J101111"
                    strINSERTSQL &= " ,J101112"
                    strINSERTSQL &= " ,J101113"
                    strINSERTSQL &= " ,J101114"
                    strINSERTSQL &= " ,J101115"

                    '当年度・前期高齢（金額）
                    strINSERTSQL &= " ,J101201"
                    ' Positions 34 to 48, stem J1012.
                    strINSERTSQL &= " ,J101202"
                    strINSERTSQL &= " ,J101203"
                    strINSERTSQL &= " ,J101204"
                    strINSERTSQL &= " ,J101205"
                    strINSERTSQL &= " ,J101206"
                    strINSERTSQL &= " ,J101207"
                    strINSERTSQL &= " ,J101208"
                    strINSERTSQL &= " ,J101209"
                    strINSERTSQL &= " ,J101210"
                    strINSERTSQL &= " ,J101211"
                    strINSERTSQL &= " ,J101212"
                    strINSERTSQL &= " ,J101213"
                    strINSERTSQL &= " ,J101214"
                    strINSERTSQL &= " ,J101215"

                    '当年度・前期高齢（人数）
                    strINSERTSQL &= " ,J101301"
                    ' Positions 49 to 63, stem J1013.
                    strINSERTSQL &= " ,J101302"
                    strINSERTSQL &= " ,J101303"
                    strINSERTSQL &= " ,J101304"
                    strINSERTSQL &= " ,J101305"
                    strINSERTSQL &= " ,J101306"
                    strINSERTSQL &= " ,J101307"
                    strINSERTSQL &= " ,J101308"
                    strINSERTSQL &= " ,J101309"
                    strINSERTSQL &= " ,J101310"
                    strINSERTSQL &= " ,J101311"
                    strINSERTSQL &= " ,J101312"
                    strINSERTSQL &= " ,J101313"
                    strINSERTSQL &= " ,J101314"
                    strINSERTSQL &= " ,J101315"

                    '当年度・後期高齢（金額）
                    strINSERTSQL &= " ,J101401"
                    ' Positions 64 to 78, stem J1014.
                    strINSERTSQL &= " ,J101402"
                    strINSERTSQL &= " ,J101403"
                    strINSERTSQL &= " ,J101404"
                    strINSERTSQL &= " ,J101405"
                    strINSERTSQL &= " ,J101406"
                    strINSERTSQL &= " ,J101407"
                    strINSERTSQL &= " ,J101408"
                    strINSERTSQL &= " ,J101409"
                    strINSERTSQL &= " ,J101410"
                    strINSERTSQL &= " ,J101411"
                    strINSERTSQL &= " ,J101412"
                    strINSERTSQL &= " ,J101413"
                    strINSERTSQL &= " ,J101414"
                    strINSERTSQL &= " ,J101415"

                    '当年度・後期高齢（人数）
                    strINSERTSQL &= " ,J101501"
                    ' Positions 79 to 93, stem J1015.
                    strINSERTSQL &= " ,J101502"
                    strINSERTSQL &= " ,J101503"
                    strINSERTSQL &= " ,J101504"
                    strINSERTSQL &= " ,J101505"
                    strINSERTSQL &= " ,J101506"
                    strINSERTSQL &= " ,J101507"
                    strINSERTSQL &= " ,J101508"
                    strINSERTSQL &= " ,J101509"
                    strINSERTSQL &= " ,J101510"
                    strINSERTSQL &= " ,J101511"
                    strINSERTSQL &= " ,J101512"
                    strINSERTSQL &= " ,J101513"
                    strINSERTSQL &= " ,J101514"
                    strINSERTSQL &= " ,J101515"

                    '翌年度・該当年度（金額）
                    strINSERTSQL &= " ,J101601"
                    ' Positions 94 to 108, stem J1016; the stems run J1010 to J1019 for the first
                    ' ten groups.
                    strINSERTSQL &= " ,J101602"
                    strINSERTSQL &= " ,J101603"
                    strINSERTSQL &= " ,J101604"
                    strINSERTSQL &= " ,J101605"
                    strINSERTSQL &= " ,J101606"
                    strINSERTSQL &= " ,J101607"
                    strINSERTSQL &= " ,J101608"
                    strINSERTSQL &= " ,J101609"
                    strINSERTSQL &= " ,J101610"
                    strINSERTSQL &= " ,J101611"
                    strINSERTSQL &= " ,J101612"
                    strINSERTSQL &= " ,J101613"
                    strINSERTSQL &= " ,J101614"
                    strINSERTSQL &= " ,J101615"

                    '翌年度・該当年度（人数）
                    strINSERTSQL &= " ,J101701"
                    ' Positions 109 to 123, stem J1017.
                    strINSERTSQL &= " ,J101702"
                    strINSERTSQL &= " ,J101703"
                    strINSERTSQL &= " ,J101704"
                    strINSERTSQL &= " ,J101705"
                    strINSERTSQL &= " ,J101706"
                    strINSERTSQL &= " ,J101707"
                    strINSERTSQL &= " ,J101708"
                    strINSERTSQL &= " ,J101709"
                    strINSERTSQL &= " ,J101710"
                    strINSERTSQL &= " ,J101711"
                    strINSERTSQL &= " ,J101712"
                    strINSERTSQL &= " ,J101713"
                    strINSERTSQL &= " ,J101714"
                    strINSERTSQL &= " ,J101715"

                    '翌年度・前期高齢（金額）
                    strINSERTSQL &= " ,J101801"
                    ' Positions 124 to 138, stem J1018.
                    strINSERTSQL &= " ,J101802"
                    strINSERTSQL &= " ,J101803"
                    strINSERTSQL &= " ,J101804"
                    strINSERTSQL &= " ,J101805"
                    strINSERTSQL &= " ,J101806"
                    strINSERTSQL &= " ,J101807"
                    strINSERTSQL &= " ,J101808"
                    strINSERTSQL &= " ,J101809"
                    strINSERTSQL &= " ,J101810"
                    strINSERTSQL &= " ,J101811"
                    strINSERTSQL &= " ,J101812"
                    strINSERTSQL &= " ,J101813"
                    strINSERTSQL &= " ,J101814"
                    strINSERTSQL &= " ,J101815"

                    '翌年度・前期高齢（人数）
                    strINSERTSQL &= " ,J101901"
                    ' Positions 139 to 153, stem J1019, the last group of the J1010 to J1019 run.
                    strINSERTSQL &= " ,J101902"
                    strINSERTSQL &= " ,J101903"
                    strINSERTSQL &= " ,J101904"
                    strINSERTSQL &= " ,J101905"
                    strINSERTSQL &= " ,J101906"
                    strINSERTSQL &= " ,J101907"
                    strINSERTSQL &= " ,J101908"
                    strINSERTSQL &= " ,J101909"
                    strINSERTSQL &= " ,J101910"
                    strINSERTSQL &= " ,J101911"
                    strINSERTSQL &= " ,J101912"
                    strINSERTSQL &= " ,J101913"
                    strINSERTSQL &= " ,J101914"
                    strINSERTSQL &= " ,J101915"

                    '実頭中 金額
                    strINSERTSQL &= " ,J116101"
                    ' Positions 154 to 168, the final group. Its stem J1161 breaks the J1010 to
                    ' J1019 sequence, so any code that builds these names from the stem digits has
                    ' to handle this group separately.
                    strINSERTSQL &= " ,J116102"
                    strINSERTSQL &= " ,J116103"
                    strINSERTSQL &= " ,J116104"
                    strINSERTSQL &= " ,J116105"
                    strINSERTSQL &= " ,J116106"
                    strINSERTSQL &= " ,J116107"
                    strINSERTSQL &= " ,J116108"
                    strINSERTSQL &= " ,J116109"
                    strINSERTSQL &= " ,J116110"
                    strINSERTSQL &= " ,J116111"
                    strINSERTSQL &= " ,J116112"
                    strINSERTSQL &= " ,J116113"
                    strINSERTSQL &= " ,J116114"
                    strINSERTSQL &= " ,J116115"

                    ' Closes the 168-name list. A name added anywhere above needs a matching value
                    ' at the same position below: an unequal count makes the statement fail, and
                    ' an equal count in the wrong order shifts values into the wrong columns.
                    strINSERTSQL &= ")"

                    'データ
                    strINSERTSQL &= " values("
                    ' Option Strict Off is what allows the Object returned by dr(...) to be joined
                    ' with + here; the year is quoted again so it is written back as the same
                    ' string literal it was matched with in the select.
                    strINSERTSQL += " '" + dr("tb1_NENDO") + "'"
                    ' TCD and HCD are written unquoted as numeric literals, the same way the
                    ' select compared them.
                    strINSERTSQL &= "," & dr("tb1_TCD").ToString
                    ' Only the three selected key values are copied; every remaining column gets a
                    ' constant.
                    strINSERTSQL &= "," & dr("tb1_HCD").ToString
                    '当年度・該当年度（金額）
                    strINSERTSQL &= ",null"
                    ' Only the first group, positions 4 to 18, is written as null. Every later
                    ' group is set to 0, so code that reads JISYFINP1 sees null rather than zero
                    ' in these 15 columns until something fills them.
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"

                    '当年度・該当年度（人数）
                    strINSERTSQL &= ",0"
                    ' From here, ten blocks of 15 zeros fill positions 19 to 168, in the same
                    ' group order as the column list; this block covers 19 to 33.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '当年度・前期高齢（金額）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 34 to 48.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '当年度・前期高齢（人数）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 49 to 63.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '当年度・後期高齢（金額）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 64 to 78.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '当年度・後期高齢（人数）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 79 to 93.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '翌年度・該当年度（金額）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 94 to 108.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '翌年度・該当年度（人数）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 109 to 123.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '翌年度・前期高齢（金額）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 124 to 138.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '翌年度・前期高齢（人数）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 139 to 153.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '実頭中　金額
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 154 to 168, the J1161 group.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    ' The values add up to 3 keys, 15 nulls and 150 zeros, 168 in all, matching
                    ' the column list.
                    strINSERTSQL &= ");"

                    ' Each insert runs as soon as it is built. If one fails, the exception leaves
                    ' the loop, and this function issues nothing to remove the rows already
                    ' inserted.
                    db.ExecuteSql(strINSERTSQL, -1)

                Loop
            End If
            ' Reached only after every selected row has been inserted, and also when the selection
            ' was empty.
            ret = True

        Catch ex As Exception
            ' Any failure in the delete, the select or an insert is rewrapped with the program ID
            ' in front of the message, and the original is kept as InnerException, so the caller
            ' can tell which of the two functions failed.
            Throw New Exception("J08021FZS1 " & ex.Message, ex)
        Finally
            ' Disposes the reader on both the success path and the failure path; the Nothing check
            ' covers a failure before ExecuteSql2 returned.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' Always True at this point, because the only way ret stays False is through the rethrow
        ' above.
        Return ret
    End Function

    '制度別振替スクリプト　PRG-ID:J08021FZS2
    Public Function J08021FZS2(g選択 As Integer) As Boolean
        ' Same local layout as J08021FZS1; only the target table and the column prefix differ.
        Dim dr As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim strDELSQL As String
        Dim strSQL As String

        ' Clears JISYFINP2 in full and leaves JISYFINP1 untouched, so running one function never
        ' affects the other function's table.
        strDELSQL = "delete from JISYFINP2;"

        ' The selection text is identical to J08021FZS1's, so for the same globals and g選択 both
        ' tables receive the same set of keys.
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= " from JISY09F21B as tb1"
        ' NENDO is matched as a quoted string against gﾈﾝﾄﾞ, as in the first function.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL &= " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With g選択 = 0 this branch picks the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301
        ' the text becomes 'tb1.HCD = 301 and 0 = 0'.
        strSQL &= " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL &= " " & " and " & "  " & g選択.ToString & " = 0" & ")"
        ' With g選択 = 1 the 保険者マスタ flag is used instead; the two branches exclude each other
        ' because their literal tests '0 = 0' and '1 = 0' cannot both be true for one g選択.
        strSQL &= " or " & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1"
        strSQL &= " " & " and " & "  " & g選択.ToString & "= 1" & "))"
        ' Both bounds are included, so HCD 300 and 887 qualify and 299 and 888 do not, whichever
        ' branch matched.
        strSQL &= " " & " and  tb1.HCD between 300 and 887"
        ' The same DIV = 1 filter as the first function, so the two tables cannot differ in which
        ' keys they receive.
        strSQL &= " " & " and  tb1.DIV = 1"

        Try
            ' The delete comes before the select, so even an empty selection leaves JISYFINP2
            ' empty.
            db.ExecuteSql(strDELSQL, -1)
            dr = db.ExecuteSql2(strSQL, -1)
            If dr.HasRows Then
                ' One insert per key row, built and executed inside the loop.
                Do While dr.Read()
                    Dim strINSERTSQL As String
                    ' The same positional rule as the first function applies: 168 names, 3 keys
                    ' then 11 groups of 15, with J2 in place of J1 at the start of each name.
                    strINSERTSQL = "insert into JISYFINP2("
                    '年度
                    strINSERTSQL &= "  NENDO"
                    'TC付加符
                    strINSERTSQL &= " ,TCD"
                    '保険者
                    strINSERTSQL &= " ,HCD"

                    '当年度・該当年度（金額）
                    strINSERTSQL &= " ,J201001"
                    ' Positions 4 to 18, stem J2010; these are the columns that receive null.
                    strINSERTSQL &= " ,J201002"
                    strINSERTSQL &= " ,J201003"
                    strINSERTSQL &= " ,J201004"
                    strINSERTSQL &= " ,J201005"
                    strINSERTSQL &= " ,J201006"
                    strINSERTSQL &= " ,J201007"
                    strINSERTSQL &= " ,J201008"
                    strINSERTSQL &= " ,J201009"
                    strINSERTSQL &= " ,J201010"
                    strINSERTSQL &= " ,J201011"
                    strINSERTSQL &= " ,J201012"
                    strINSERTSQL &= " ,J201013"
                    strINSERTSQL &= " ,J201014"
                    strINSERTSQL &= " ,J201015"

                    '当年度・該当年度（人数）
                    strINSERTSQL &= " ,J201101"
                    ' Positions 19 to 33, stem J2011.
                    strINSERTSQL &= " ,J201102"
                    strINSERTSQL &= " ,J201103"
                    strINSERTSQL &= " ,J201104"
                    strINSERTSQL &= " ,J201105"
                    strINSERTSQL &= " ,J201106"
                    strINSERTSQL &= " ,J201107"
                    strINSERTSQL &= " ,J201108"
                    strINSERTSQL &= " ,J201109"
                    strINSERTSQL &= " ,J201110"
                    strINSERTSQL &= " ,J201111"
                    strINSERTSQL &= " ,J201112"
                    strINSERTSQL &= " ,J201113"
                    strINSERTSQL &= " ,J201114"
                    strINSERTSQL &= " ,J201115"

                    '当年度・前期高齢（金額）
                    strINSERTSQL &= " ,J201201"
                    ' Positions 34 to 48, stem J2012.
                    strINSERTSQL &= " ,J201202"
                    strINSERTSQL &= " ,J201203"
                    strINSERTSQL &= " ,J201204"
                    strINSERTSQL &= " ,J201205"
                    strINSERTSQL &= " ,J201206"
                    strINSERTSQL &= " ,J201207"
                    strINSERTSQL &= " ,J201208"
                    strINSERTSQL &= " ,J201209"
                    strINSERTSQL &= " ,J201210"
                    strINSERTSQL &= " ,J201211"
                    strINSERTSQL &= " ,J201212"
                    strINSERTSQL &= " ,J201213"
                    strINSERTSQL &= " ,J201214"
                    strINSERTSQL &= " ,J201215"

                    '当年度・前期高齢（人数）
                    strINSERTSQL &= " ,J201301"
                    ' Positions 49 to 63, stem J2013.
                    strINSERTSQL &= " ,J201302"
                    strINSERTSQL &= " ,J201303"
                    strINSERTSQL &= " ,J201304"
                    strINSERTSQL &= " ,J201305"
                    strINSERTSQL &= " ,J201306"
                    strINSERTSQL &= " ,J201307"
                    strINSERTSQL &= " ,J201308"
                    strINSERTSQL &= " ,J201309"
                    strINSERTSQL &= " ,J201310"
                    strINSERTSQL &= " ,J201311"
                    strINSERTSQL &= " ,J201312"
                    strINSERTSQL &= " ,J201313"
                    strINSERTSQL &= " ,J201314"
                    strINSERTSQL &= " ,J201315"

                    '当年度・後期高齢（金額）
                    strINSERTSQL &= " ,J201401"
                    ' Positions 64 to 78, stem J2014.
                    strINSERTSQL &= " ,J201402"
                    strINSERTSQL &= " ,J201403"
                    strINSERTSQL &= " ,J201404"
                    strINSERTSQL &= " ,J201405"
                    strINSERTSQL &= " ,J201406"
                    strINSERTSQL &= " ,J201407"
                    strINSERTSQL &= " ,J201408"
                    strINSERTSQL &= " ,J201409"
                    strINSERTSQL &= " ,J201410"
                    strINSERTSQL &= " ,J201411"
                    strINSERTSQL &= " ,J201412"
                    strINSERTSQL &= " ,J201413"
                    strINSERTSQL &= " ,J201414"
                    strINSERTSQL &= " ,J201415"

                    '当年度・後期高齢（人数）
                    strINSERTSQL &= " ,J201501"
                    ' Positions 79 to 93, stem J2015.
                    strINSERTSQL &= " ,J201502"
                    strINSERTSQL &= " ,J201503"
                    strINSERTSQL &= " ,J201504"
                    strINSERTSQL &= " ,J201505"
                    strINSERTSQL &= " ,J201506"
                    strINSERTSQL &= " ,J201507"
                    strINSERTSQL &= " ,J201508"
                    strINSERTSQL &= " ,J201509"
                    strINSERTSQL &= " ,J201510"
                    strINSERTSQL &= " ,J201511"
                    strINSERTSQL &= " ,J201512"
                    strINSERTSQL &= " ,J201513"
                    strINSERTSQL &= " ,J201514"
                    strINSERTSQL &= " ,J201515"

                    '翌年度・該当年度（金額）
                    strINSERTSQL &= " ,J201601"
                    ' Positions 94 to 108, stem J2016.
                    strINSERTSQL &= " ,J201602"
                    strINSERTSQL &= " ,J201603"
                    strINSERTSQL &= " ,J201604"
                    strINSERTSQL &= " ,J201605"
                    strINSERTSQL &= " ,J201606"
                    strINSERTSQL &= " ,J201607"
                    strINSERTSQL &= " ,J201608"
                    strINSERTSQL &= " ,J201609"
                    strINSERTSQL &= " ,J201610"
                    strINSERTSQL &= " ,J201611"
                    strINSERTSQL &= " ,J201612"
                    strINSERTSQL &= " ,J201613"
                    strINSERTSQL &= " ,J201614"
                    strINSERTSQL &= " ,J201615"

                    '翌年度・該当年度（人数）
                    strINSERTSQL &= " ,J201701"
                    ' Positions 109 to 123, stem J2017.
                    strINSERTSQL &= " ,J201702"
                    strINSERTSQL &= " ,J201703"
                    strINSERTSQL &= " ,J201704"
                    strINSERTSQL &= " ,J201705"
                    strINSERTSQL &= " ,J201706"
                    strINSERTSQL &= " ,J201707"
                    strINSERTSQL &= " ,J201708"
                    strINSERTSQL &= " ,J201709"
                    strINSERTSQL &= " ,J201710"
                    strINSERTSQL &= " ,J201711"
                    strINSERTSQL &= " ,J201712"
                    strINSERTSQL &= " ,J201713"
                    strINSERTSQL &= " ,J201714"
                    strINSERTSQL &= " ,J201715"

                    '翌年度・前期高齢（金額）
                    strINSERTSQL &= " ,J201801"
                    ' Positions 124 to 138, stem J2018.
                    strINSERTSQL &= " ,J201802"
                    strINSERTSQL &= " ,J201803"
                    strINSERTSQL &= " ,J201804"
                    strINSERTSQL &= " ,J201805"
                    strINSERTSQL &= " ,J201806"
                    strINSERTSQL &= " ,J201807"
                    strINSERTSQL &= " ,J201808"
                    strINSERTSQL &= " ,J201809"
                    strINSERTSQL &= " ,J201810"
                    strINSERTSQL &= " ,J201811"
                    strINSERTSQL &= " ,J201812"
                    strINSERTSQL &= " ,J201813"
                    strINSERTSQL &= " ,J201814"
                    strINSERTSQL &= " ,J201815"

                    '翌年度・前期高齢（人数）
                    strINSERTSQL &= " ,J201901"
                    ' Positions 139 to 153, stem J2019.
                    strINSERTSQL &= " ,J201902"
                    strINSERTSQL &= " ,J201903"
                    strINSERTSQL &= " ,J201904"
                    strINSERTSQL &= " ,J201905"
                    strINSERTSQL &= " ,J201906"
                    strINSERTSQL &= " ,J201907"
                    strINSERTSQL &= " ,J201908"
                    strINSERTSQL &= " ,J201909"
                    strINSERTSQL &= " ,J201910"
                    strINSERTSQL &= " ,J201911"
                    strINSERTSQL &= " ,J201912"
                    strINSERTSQL &= " ,J201913"
                    strINSERTSQL &= " ,J201914"
                    strINSERTSQL &= " ,J201915"

                    '実頭中　金額
                    strINSERTSQL &= " ,J216101"
                    ' Last group, positions 154 to 168; its stem is J2161 rather than continuing
                    ' the J2010 to J2019 run.
                    strINSERTSQL &= " ,J216102"
                    strINSERTSQL &= " ,J216103"
                    strINSERTSQL &= " ,J216104"
                    strINSERTSQL &= " ,J216105"
                    strINSERTSQL &= " ,J216106"
                    strINSERTSQL &= " ,J216107"
                    strINSERTSQL &= " ,J216108"
                    strINSERTSQL &= " ,J216109"
                    strINSERTSQL &= " ,J216110"
                    strINSERTSQL &= " ,J216111"
                    strINSERTSQL &= " ,J216112"
                    strINSERTSQL &= " ,J216113"
                    strINSERTSQL &= " ,J216114"
                    strINSERTSQL &= " ,J216115"
                    ' Closes the 168-name list; the values below must match it one for one, in
                    ' order.
                    strINSERTSQL &= ")"

                    'データ
                    strINSERTSQL &= " values("
                    ' Key values are copied from the reader exactly as in J08021FZS1: the year is
                    ' quoted and TCD and HCD are bare.
                    strINSERTSQL += " '" + dr("tb1_NENDO") + "'"
                    strINSERTSQL &= "," & dr("tb1_TCD").ToString
                    strINSERTSQL &= "," & dr("tb1_HCD").ToString

                    '当年度・該当年度（金額）
                    strINSERTSQL &= ",null"
                    ' Nulls again fill only positions 4 to 18, and all 150 later columns get 0.
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"
                    strINSERTSQL &= ",null"

                    '当年度・該当年度（人数）
                    strINSERTSQL &= ",0"
                    ' The zero blocks start here at positions 19 to 33.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '当年度・前期高齢（金額）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 34 to 48.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '当年度・前期高齢（人数）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 49 to 63.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '当年度・後期高齢（金額）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 64 to 78.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '当年度・後期高齢（人数）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 79 to 93.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"


                    '翌年度・該当年度（金額）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 94 to 108.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '翌年度・該当年度（人数）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 109 to 123.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '翌年度・前期高齢（金額）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 124 to 138.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"


                    '翌年度・前期高齢（人数）
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 139 to 153.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    '実頭中　金額
                    strINSERTSQL &= ",0"
                    ' Zeros for positions 154 to 168, the J2161 group.
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"
                    strINSERTSQL &= ",0"

                    ' 3 + 15 + 150 = 168 values, matching the column list.
                    strINSERTSQL &= ");"

                    ' Executed for each row with no batching; a failure here reaches the Catch
                    ' below with the rows already inserted still in place.
                    db.ExecuteSql(strINSERTSQL, -1)

                Loop
            End If
            ' Set only after the loop ends without an exception, including when the selection was
            ' empty.
            ret = True

        Catch ex As Exception
            ' Prefixes this function's program ID, so a caller that runs both functions can tell
            ' from the message which table's rebuild failed.
            Throw New Exception("J08021FZS2 " & ex.Message, ex)
        Finally
            ' The reader is released whether the loop finished or threw.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' True at this point, since any failure has already left the function through the rethrow.
        Return ret
    End Function

End Class
