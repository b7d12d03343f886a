' Builds the blank finance-report tables JISYFINP1 and JISYFINP2 from the insurer keys held in
' JISY08F111. Each of the two functions empties its own table and selects NENDO, TCD and HCD. The
' filter is built from the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plus the g選択
' argument, and an OdbcDataReader from the imported System.Data.Odbc namespace carries the keys
' into an insert loop. For every key row the loop writes one row of 168 columns: the three keys,
' fifteen nulls and one hundred fifty zeros. The shared values are read only while the select text
' is built, so they must already hold the wanted year, prefecture and insurer when either function
' is called. The functions do not call each other, so a caller that wants both tables filled has
' to call both with the same g選択.
Imports System.Data.Odbc
Imports System.Web.HttpContext
Imports TALBETRA.ClsCom

Partial Public Class ClsPrtput

#Region "データセット　失ったとき用　財政"
    ''' <summary>
    ''' 財政データセット
    ''' </summary>
    Public Function J07032FS1(g選択 As Integer) As Boolean

        ' Rebuilds JISYFINP1 as blank placeholder rows, one per insurer that the filter below
        ' picks from JISY08F111. First-section fields are null and the amounts that follow are
        ' zero, so the finance report still has a row to print for each insurer. g選択 = 0 means the
        ' single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; g選択 = 1 means every insurer flagged SEL = 1 in 保険者マスタ.
        Dim objRead As OdbcDataReader = Nothing
        ' The function either returns True or throws. The Catch below rethrows, so this False is
        ' never handed back to a caller.
        J07032FS1 = False

        ' Holds the delete statement for JISYFINP1. It is built once per call and executed once
        ' per call, whatever value g選択 has, so even a call that selects nothing still clears the
        ' table.
        Dim strSQL_I As String
        ' Holds the key select. The shared year, prefecture and insurer values and g選択 are
        ' concatenated into it as literal text, so their values at the moment this method runs
        ' decide which rows come back. The year goes in between single quotes, while the
        ' prefecture and insurer numbers and g選択 go in unquoted through ToString.
        Dim strSQL As String

        ' No WHERE clause. Every row in JISYFINP1 is removed, for all years, prefectures and
        ' insurers, not just the ones being rebuilt.
        strSQL_I = "delete from JISYFINP1;"

        ' The aliases tb1_NENDO, tb1_TCD and tb1_HCD are the names the insert loop reads by.
        ' Renaming an alias here means changing the objRead(...) lookups as well.
        strSQL = "select "
        ' Only the three key columns are selected. No amount or other column of JISY08F111 reaches
        ' the inserted rows, which is why every value after the keys in the insert is a constant
        ' null or zero.
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        ' In every returned row TCD equals gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, because the filter fixes it, so all
        ' rows inserted by one call share a single prefecture value.
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        ' With g選択 = 1, HCD is the only key that can differ between returned rows. With g選択 = 0
        ' the filter fixes HCD to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as well, so every row inserted in that case carries
        ' the same three keys.
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        ' The alias tb1 is used again in the select list and inside the correlated subquery on
        ' 保険者マスタ, as tb1.TCD and tb1.HCD. Renaming it here means renaming every tb1 reference in
        ' the statement, or the statement no longer runs.
        strSQL = strSQL & " from JISY08F111 as tb1"
        ' Both OR branches test g選択 inside the SQL, so exactly one branch can match. With g選択 = 0,
        ' only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualify. With g選択 = 1, rows qualify when the
        ' 保険者マスタ row with the same TCD and HCD has SEL = 1. If that master row is missing, the
        ' subquery yields NULL, NULL = 1 is not true, and the insurer is left out. Any other g選択
        ' value matches nothing: the table is still emptied, nothing is inserted, and the method
        ' returns True. The literals 001 and 887 are numeric, so the range is HCD 1 to 887
        ' inclusive, and a row with HCD 888 or above is never picked even when selected. Only DIV
        ' = 1 rows count. Example: g選択 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 12 picks the DIV = 1 rows for HCD
        ' 12 in that year and prefecture. g選択 = 1 picks every HCD from 1 to 887 whose master SEL
        ' is 1.
        strSQL = strSQL & "  where " &
                        "tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " &
                        " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " &
                        " ((" &
                       "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and " &
                       "  " & g選択.ToString & " = 0) or ( " &
                       "(select SEL from 保険者マスタ where " &
                       " TCD = tb1.TCD " & " and " &
                       " HCD = tb1.HCD) " & " = 1 " & " and " &
                       "  " & g選択.ToString & "= 1)) " & " and  " &
                       "tb1.HCD between 001 and 887  and  " &
                       "tb1.DIV = 1"

        ' The delete is inside the Try, so a failure there is wrapped and rethrown the same way as
        ' a failure in the select or an insert.
        Try

            ' The delete runs before the select. An empty result therefore leaves JISYFINP1 empty
            ' rather than holding rows from an earlier run.
            db.ExecuteSql(strSQL_I, -1)
            ' If this call throws, objRead stays Nothing, and the Finally block relies on that to
            ' skip Dispose.
            objRead = db.ExecuteSql2(strSQL, -1)

            ' With no rows the loop is skipped. The cleared table stays empty and the method still
            ' reaches the True assignment.
            If objRead.HasRows = True Then


                ' Each selected row becomes one insert, with no check for duplicates. Two DIV = 1
                ' source rows with the same NENDO, TCD and HCD give two inserts into JISYFINP1.
                While objRead.Read()

                    ' Declared inside the loop, and its first use assigns it with = rather than
                    ' appending. Each row's statement therefore starts from the insert keyword,
                    ' with no text left over from the previous row.
                    Dim strSQL_INSERT As String
                    ' Column layout: the keys NENDO, TCD and HCD come first. Then come the J101
                    ' fields in groups of fifteen: J101001 to J101015, then J101101 to J101115 and
                    ' so on through J101901 to J101915, and finally J116101 to J116115. Values are
                    ' matched to columns purely by position in the values list below.
                    strSQL_INSERT = "insert into JISYFINP1("
                    ' Position 1 of 168. The list holds 3 keys and 165 value columns (15 + 9 × 15
                    ' + 15 = 165), and the values list must supply exactly 168 entries in the same
                    ' order.
                    strSQL_INSERT = strSQL_INSERT & "  NENDO"
                    strSQL_INSERT = strSQL_INSERT & " ,TCD"
                    strSQL_INSERT = strSQL_INSERT & " ,HCD"
                    ' Position 4, the first column that receives null. Positions 4 to 18 form the
                    ' block J101001 to J101015.
                    strSQL_INSERT = strSQL_INSERT & " ,J101001"
                    strSQL_INSERT = strSQL_INSERT & " ,J101002"
                    strSQL_INSERT = strSQL_INSERT & " ,J101003"
                    strSQL_INSERT = strSQL_INSERT & " ,J101004"
                    strSQL_INSERT = strSQL_INSERT & " ,J101005"
                    strSQL_INSERT = strSQL_INSERT & " ,J101006"
                    strSQL_INSERT = strSQL_INSERT & " ,J101007"
                    strSQL_INSERT = strSQL_INSERT & " ,J101008"
                    strSQL_INSERT = strSQL_INSERT & " ,J101009"
                    strSQL_INSERT = strSQL_INSERT & " ,J101010"
                    strSQL_INSERT = strSQL_INSERT & " ,J101011"
                    strSQL_INSERT = strSQL_INSERT & " ,J101012"
                    strSQL_INSERT = strSQL_INSERT & " ,J101013"
                    strSQL_INSERT = strSQL_INSERT & " ,J101014"
                    strSQL_INSERT = strSQL_INSERT & " ,J101015"
                    ' Position 19, the first column that receives a zero. From here to the end of
                    ' the list every column gets 0, which makes 168 − 18 = 150 zero columns.
                    strSQL_INSERT = strSQL_INSERT & " ,J101101"
                    strSQL_INSERT = strSQL_INSERT & " ,J101102"
                    strSQL_INSERT = strSQL_INSERT & " ,J101103"
                    strSQL_INSERT = strSQL_INSERT & " ,J101104"
                    strSQL_INSERT = strSQL_INSERT & " ,J101105"
                    strSQL_INSERT = strSQL_INSERT & " ,J101106"
                    strSQL_INSERT = strSQL_INSERT & " ,J101107"
                    strSQL_INSERT = strSQL_INSERT & " ,J101108"
                    strSQL_INSERT = strSQL_INSERT & " ,J101109"
                    strSQL_INSERT = strSQL_INSERT & " ,J101110"
                    strSQL_INSERT = strSQL_INSERT & " ,J101111"
                    strSQL_INSERT = strSQL_INSERT & " ,J101112"
                    strSQL_INSERT = strSQL_INSERT & " ,J101113"
                    strSQL_INSERT = strSQL_INSERT & " ,J101114"
                    strSQL_INSERT = strSQL_INSERT & " ,J101115"
                    ' Position 34. Each group of fifteen starts 15 positions after the previous
                    ' one, so group n, J101n01 to J101n15, sits at positions 4 + 15n to 18 + 15n.
                    ' For n = 2 that is 34 to 48.
                    strSQL_INSERT = strSQL_INSERT & " ,J101201"
                    strSQL_INSERT = strSQL_INSERT & " ,J101202"
                    strSQL_INSERT = strSQL_INSERT & " ,J101203"
                    strSQL_INSERT = strSQL_INSERT & " ,J101204"
                    strSQL_INSERT = strSQL_INSERT & " ,J101205"
                    strSQL_INSERT = strSQL_INSERT & " ,J101206"
                    strSQL_INSERT = strSQL_INSERT & " ,J101207"
                    strSQL_INSERT = strSQL_INSERT & " ,J101208"
                    strSQL_INSERT = strSQL_INSERT & " ,J101209"
                    strSQL_INSERT = strSQL_INSERT & " ,J101210"
                    strSQL_INSERT = strSQL_INSERT & " ,J101211"
                    strSQL_INSERT = strSQL_INSERT & " ,J101212"
                    strSQL_INSERT = strSQL_INSERT & " ,J101213"
                    strSQL_INSERT = strSQL_INSERT & " ,J101214"
                    strSQL_INSERT = strSQL_INSERT & " ,J101215"
                    strSQL_INSERT = strSQL_INSERT & " ,J101301"
                    strSQL_INSERT = strSQL_INSERT & " ,J101302"
                    strSQL_INSERT = strSQL_INSERT & " ,J101303"
                    strSQL_INSERT = strSQL_INSERT & " ,J101304"
                    strSQL_INSERT = strSQL_INSERT & " ,J101305"
                    strSQL_INSERT = strSQL_INSERT & " ,J101306"
                    strSQL_INSERT = strSQL_INSERT & " ,J101307"
                    strSQL_INSERT = strSQL_INSERT & " ,J101308"
                    strSQL_INSERT = strSQL_INSERT & " ,J101309"
                    strSQL_INSERT = strSQL_INSERT & " ,J101310"
                    strSQL_INSERT = strSQL_INSERT & " ,J101311"
                    strSQL_INSERT = strSQL_INSERT & " ,J101312"
                    strSQL_INSERT = strSQL_INSERT & " ,J101313"
                    strSQL_INSERT = strSQL_INSERT & " ,J101314"
                    strSQL_INSERT = strSQL_INSERT & " ,J101315"
                    strSQL_INSERT = strSQL_INSERT & " ,J101401"
                    strSQL_INSERT = strSQL_INSERT & " ,J101402"
                    strSQL_INSERT = strSQL_INSERT & " ,J101403"
                    strSQL_INSERT = strSQL_INSERT & " ,J101404"
                    strSQL_INSERT = strSQL_INSERT & " ,J101405"
                    strSQL_INSERT = strSQL_INSERT & " ,J101406"
                    strSQL_INSERT = strSQL_INSERT & " ,J101407"
                    strSQL_INSERT = strSQL_INSERT & " ,J101408"
                    strSQL_INSERT = strSQL_INSERT & " ,J101409"
                    strSQL_INSERT = strSQL_INSERT & " ,J101410"
                    strSQL_INSERT = strSQL_INSERT & " ,J101411"
                    strSQL_INSERT = strSQL_INSERT & " ,J101412"
                    strSQL_INSERT = strSQL_INSERT & " ,J101413"
                    strSQL_INSERT = strSQL_INSERT & " ,J101414"
                    strSQL_INSERT = strSQL_INSERT & " ,J101415"
                    strSQL_INSERT = strSQL_INSERT & " ,J101501"
                    strSQL_INSERT = strSQL_INSERT & " ,J101502"
                    strSQL_INSERT = strSQL_INSERT & " ,J101503"
                    strSQL_INSERT = strSQL_INSERT & " ,J101504"
                    strSQL_INSERT = strSQL_INSERT & " ,J101505"
                    strSQL_INSERT = strSQL_INSERT & " ,J101506"
                    strSQL_INSERT = strSQL_INSERT & " ,J101507"
                    strSQL_INSERT = strSQL_INSERT & " ,J101508"
                    strSQL_INSERT = strSQL_INSERT & " ,J101509"
                    strSQL_INSERT = strSQL_INSERT & " ,J101510"
                    strSQL_INSERT = strSQL_INSERT & " ,J101511"
                    strSQL_INSERT = strSQL_INSERT & " ,J101512"
                    strSQL_INSERT = strSQL_INSERT & " ,J101513"
                    strSQL_INSERT = strSQL_INSERT & " ,J101514"
                    strSQL_INSERT = strSQL_INSERT & " ,J101515"
                    strSQL_INSERT = strSQL_INSERT & " ,J101601"
                    strSQL_INSERT = strSQL_INSERT & " ,J101602"
                    strSQL_INSERT = strSQL_INSERT & " ,J101603"
                    strSQL_INSERT = strSQL_INSERT & " ,J101604"
                    strSQL_INSERT = strSQL_INSERT & " ,J101605"
                    strSQL_INSERT = strSQL_INSERT & " ,J101606"
                    strSQL_INSERT = strSQL_INSERT & " ,J101607"
                    strSQL_INSERT = strSQL_INSERT & " ,J101608"
                    strSQL_INSERT = strSQL_INSERT & " ,J101609"
                    strSQL_INSERT = strSQL_INSERT & " ,J101610"
                    strSQL_INSERT = strSQL_INSERT & " ,J101611"
                    strSQL_INSERT = strSQL_INSERT & " ,J101612"
                    strSQL_INSERT = strSQL_INSERT & " ,J101613"
                    strSQL_INSERT = strSQL_INSERT & " ,J101614"
                    strSQL_INSERT = strSQL_INSERT & " ,J101615"
                    strSQL_INSERT = strSQL_INSERT & " ,J101701"
                    strSQL_INSERT = strSQL_INSERT & " ,J101702"
                    strSQL_INSERT = strSQL_INSERT & " ,J101703"
                    strSQL_INSERT = strSQL_INSERT & " ,J101704"
                    strSQL_INSERT = strSQL_INSERT & " ,J101705"
                    strSQL_INSERT = strSQL_INSERT & " ,J101706"
                    strSQL_INSERT = strSQL_INSERT & " ,J101707"
                    strSQL_INSERT = strSQL_INSERT & " ,J101708"
                    strSQL_INSERT = strSQL_INSERT & " ,J101709"
                    strSQL_INSERT = strSQL_INSERT & " ,J101710"
                    strSQL_INSERT = strSQL_INSERT & " ,J101711"
                    strSQL_INSERT = strSQL_INSERT & " ,J101712"
                    strSQL_INSERT = strSQL_INSERT & " ,J101713"
                    strSQL_INSERT = strSQL_INSERT & " ,J101714"
                    strSQL_INSERT = strSQL_INSERT & " ,J101715"
                    strSQL_INSERT = strSQL_INSERT & " ,J101801"
                    strSQL_INSERT = strSQL_INSERT & " ,J101802"
                    strSQL_INSERT = strSQL_INSERT & " ,J101803"
                    strSQL_INSERT = strSQL_INSERT & " ,J101804"
                    strSQL_INSERT = strSQL_INSERT & " ,J101805"
                    strSQL_INSERT = strSQL_INSERT & " ,J101806"
                    strSQL_INSERT = strSQL_INSERT & " ,J101807"
                    strSQL_INSERT = strSQL_INSERT & " ,J101808"
                    strSQL_INSERT = strSQL_INSERT & " ,J101809"
                    strSQL_INSERT = strSQL_INSERT & " ,J101810"
                    strSQL_INSERT = strSQL_INSERT & " ,J101811"
                    strSQL_INSERT = strSQL_INSERT & " ,J101812"
                    strSQL_INSERT = strSQL_INSERT & " ,J101813"
                    strSQL_INSERT = strSQL_INSERT & " ,J101814"
                    strSQL_INSERT = strSQL_INSERT & " ,J101815"
                    ' Position 139, which is 4 + 15 × 9 for the last J101 group. That group ends
                    ' with J101915 at position 153.
                    strSQL_INSERT = strSQL_INSERT & " ,J101901"
                    strSQL_INSERT = strSQL_INSERT & " ,J101902"
                    strSQL_INSERT = strSQL_INSERT & " ,J101903"
                    strSQL_INSERT = strSQL_INSERT & " ,J101904"
                    strSQL_INSERT = strSQL_INSERT & " ,J101905"
                    strSQL_INSERT = strSQL_INSERT & " ,J101906"
                    strSQL_INSERT = strSQL_INSERT & " ,J101907"
                    strSQL_INSERT = strSQL_INSERT & " ,J101908"
                    strSQL_INSERT = strSQL_INSERT & " ,J101909"
                    strSQL_INSERT = strSQL_INSERT & " ,J101910"
                    strSQL_INSERT = strSQL_INSERT & " ,J101911"
                    strSQL_INSERT = strSQL_INSERT & " ,J101912"
                    strSQL_INSERT = strSQL_INSERT & " ,J101913"
                    strSQL_INSERT = strSQL_INSERT & " ,J101914"
                    strSQL_INSERT = strSQL_INSERT & " ,J101915"
                    ' Position 154. J116101 to J116115 occupy positions 154 to 168, the final
                    ' block, and they receive the last fifteen zeros of the values list.
                    strSQL_INSERT = strSQL_INSERT & " ,J116101"
                    strSQL_INSERT = strSQL_INSERT & " ,J116102"
                    strSQL_INSERT = strSQL_INSERT & " ,J116103"
                    strSQL_INSERT = strSQL_INSERT & " ,J116104"
                    strSQL_INSERT = strSQL_INSERT & " ,J116105"
                    strSQL_INSERT = strSQL_INSERT & " ,J116106"
                    strSQL_INSERT = strSQL_INSERT & " ,J116107"
                    strSQL_INSERT = strSQL_INSERT & " ,J116108"
                    strSQL_INSERT = strSQL_INSERT & " ,J116109"
                    strSQL_INSERT = strSQL_INSERT & " ,J116110"
                    strSQL_INSERT = strSQL_INSERT & " ,J116111"
                    strSQL_INSERT = strSQL_INSERT & " ,J116112"
                    strSQL_INSERT = strSQL_INSERT & " ,J116113"
                    strSQL_INSERT = strSQL_INSERT & " ,J116114"
                    ' Position 168, the last column of the list, matched by the last zero in the
                    ' values list.
                    strSQL_INSERT = strSQL_INSERT & " ,J116115"
                    strSQL_INSERT = strSQL_INSERT & ")"
                    ' Opens the values list. Its entries are appended as 3 keys, then 15 nulls,
                    ' then 150 zeros, which gives 168 entries to match the 168 columns.
                    strSQL_INSERT = strSQL_INSERT & " values("
                    ' NENDO is copied from the source row rather than from gﾈﾝﾄﾞ. The placeholder
                    ' row therefore carries exactly the key value that matched, and it goes in
                    ' quoted as text.
                    strSQL_INSERT += " '" + objRead("tb1_NENDO") + "'"
                    ' TCD and HCD go in unquoted, as the numbers the source row holds.
                    strSQL_INSERT = strSQL_INSERT & "," & objRead("tb1_TCD").ToString
                    ' None of the three keys read here can be null. The filter compares NENDO and
                    ' TCD with set values and requires HCD to lie between 1 and 887, and a null
                    ' passes none of those tests. For example, TCD 13 and HCD 12 append ,13,12 to
                    ' the statement.
                    strSQL_INSERT = strSQL_INSERT & "," & objRead("tb1_HCD").ToString
                    ' These fifteen nulls are the first fifteen values after the keys, so by
                    ' position they land in J101001 to J101015 and leave the first-section fields
                    ' blank.
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    ' Position 5 of the values, the second null, filling J101002. The nulls run on
                    ' through position 18.
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    ' Position 18, the fifteenth and last null, filling J101015, the end of the
                    ' first block.
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    ' From here on the values are zero amounts. Because placement is positional,
                    ' adding, removing or reordering a column in the list above needs a matching
                    ' change at the same position here.
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    ' Position 20, filling J101102. The zero just before it sits at position 19
                    ' and fills J101101.
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    ' Position 34, filling J101201, the first column of the third group of
                    ' fifteen.
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    ' Position 79, which is 4 + 15 × 5, filling J101501, the first column of that
                    ' group.
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    ' Position 139, filling J101901, the first column of the last J101 group.
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    ' Position 154, filling J116101. The fifteen zeros from here on fill J116101
                    ' to J116115.
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    ' Position 168, the 150th and last zero, filling J116115. The value count
                    ' equals the column count only while this run of zeros stays at 150 entries.
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    ' Closes the values list. For every row the statement is identical except for
                    ' the three key values.
                    strSQL_INSERT = strSQL_INSERT & ");"
                    ' Runs once per source row. Rows inserted before a failing insert are not
                    ' removed by this method.
                    db.ExecuteSql(strSQL_INSERT, -1)

                End While
            End If
            ' Reached only after the delete, the select and every insert have run without
            ' throwing.
            J07032FS1 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the caller can tell which of the two tables failed.
            Throw New Exception("J07032FS1 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure alike. The null check covers the case where the
            ' select never returned a reader.
            If objRead IsNot Nothing Then
                ' This is reached only after the loop has finished or an exception has left it, so
                ' the reader stays open while every insert runs.
                objRead.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' 財政データセット
    ''' </summary>
    Public Function J07032FS2(g選択 As Integer) As Boolean

        ' Same procedure as J07032FS1, but it targets JISYFINP2 and the J2 columns. The report
        ' reads both tables, so the filters in the two methods must stay identical. Changing one
        ' filter without the other leaves the two tables holding different sets of insurers.
        Dim objRead As OdbcDataReader = Nothing
        ' The function either returns True or throws, exactly as in J07032FS1.
        J07032FS2 = False

        ' Holds the delete for JISYFINP2. Emptying this table does not touch JISYFINP1, so running
        ' only one of the two methods leaves the other table as the last run of that method left
        ' it.
        Dim strSQL_I As String
        ' Holds the key select. It reads the same shared values as in J07032FS1, so the two
        ' methods see the same year, prefecture and insurer only if those values do not change
        ' between the two calls.
        Dim strSQL As String

        ' As in J07032FS1, the whole of JISYFINP2 is emptied regardless of year, prefecture or
        ' insurer.
        strSQL_I = "delete from JISYFINP2;"

        ' The keys come from JISY08F111 here too. When the filter and the shared values match,
        ' JISYFINP2 is keyed by exactly the insurers that JISYFINP1 holds.
        strSQL = "select "
        ' The aliases tb1_NENDO, tb1_TCD and tb1_HCD are the names the insert loop below reads by,
        ' so renaming one means changing the matching objRead lookup.
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        ' The alias tb1 is referenced in the select list and in the correlated subquery of the
        ' filter, so any rename has to reach all of those references.
        strSQL = strSQL & " from JISY08F111 as tb1"
        ' This is a copy of the J07032FS1 filter. g選択 = 0 picks the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
        ' g選択 = 1 picks insurers with SEL = 1 in 保険者マスタ, and any other value picks nothing. HCD
        ' must be from 1 to 887 and DIV must be 1.
        strSQL = strSQL & "  where " &
                        "tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " &
                        " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " &
                        " ((" &
                       "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and " &
                       "  " & g選択.ToString & " = 0) or ( " &
                       "(select SEL from 保険者マスタ where " &
                       " TCD = tb1.TCD " & " and " &
                       " HCD = tb1.HCD) " & " = 1 " & " and " &
                       "  " & g選択.ToString & "= 1)) " & " and  " &
                       "tb1.HCD between 001 and 887  and  " &
                       "tb1.DIV = 1"

        ' The delete, the select and every insert run inside this Try, so a failure in any of them
        ' reaches the same Catch.
        Try

            ' The delete runs first, so JISYFINP2 ends up empty when the select finds no rows.
            db.ExecuteSql(strSQL_I, -1)
            ' The select runs only after the delete has finished. If the select throws, objRead is
            ' still Nothing and JISYFINP2 is already empty.
            objRead = db.ExecuteSql2(strSQL, -1)

            ' When HasRows is false, the loop is skipped and the function still returns True with
            ' JISYFINP2 empty. This is also the outcome for any g選択 other than 0 or 1.
            If objRead.HasRows = True Then


                ' Read moves to the next key row and returns False after the last one. Each pass
                ' issues exactly one insert, so the number of rows in JISYFINP2 equals the number
                ' of rows selected.
                While objRead.Read()

                    ' Declared inside the loop and first assigned with =, so each row's statement
                    ' is built from scratch.
                    Dim strSQL_INSERT As String
                    ' Column layout mirrors JISYFINP1 with J2 names: the three keys, then J201001
                    ' to J201015, then the groups J201101 through J201915, then J216101 to
                    ' J216115. Values are matched by position.
                    strSQL_INSERT = "insert into JISYFINP2("
                    ' Position 1 of 168. The layout has the same 3 keys and 165 value columns as
                    ' JISYFINP1, with J2 names in place of J1.
                    strSQL_INSERT = strSQL_INSERT & "  NENDO"
                    strSQL_INSERT = strSQL_INSERT & " ,TCD"
                    strSQL_INSERT = strSQL_INSERT & " ,HCD"
                    ' Position 4, the first of the fifteen null columns J201001 to J201015.
                    strSQL_INSERT = strSQL_INSERT & " ,J201001"
                    strSQL_INSERT = strSQL_INSERT & " ,J201002"
                    strSQL_INSERT = strSQL_INSERT & " ,J201003"
                    strSQL_INSERT = strSQL_INSERT & " ,J201004"
                    strSQL_INSERT = strSQL_INSERT & " ,J201005"
                    strSQL_INSERT = strSQL_INSERT & " ,J201006"
                    strSQL_INSERT = strSQL_INSERT & " ,J201007"
                    strSQL_INSERT = strSQL_INSERT & " ,J201008"
                    strSQL_INSERT = strSQL_INSERT & " ,J201009"
                    strSQL_INSERT = strSQL_INSERT & " ,J201010"
                    strSQL_INSERT = strSQL_INSERT & " ,J201011"
                    strSQL_INSERT = strSQL_INSERT & " ,J201012"
                    strSQL_INSERT = strSQL_INSERT & " ,J201013"
                    strSQL_INSERT = strSQL_INSERT & " ,J201014"
                    strSQL_INSERT = strSQL_INSERT & " ,J201015"
                    ' Position 19, the first zero column. Group n, J201n01 to J201n15, again sits
                    ' at positions 4 + 15n to 18 + 15n.
                    strSQL_INSERT = strSQL_INSERT & " ,J201101"
                    strSQL_INSERT = strSQL_INSERT & " ,J201102"
                    strSQL_INSERT = strSQL_INSERT & " ,J201103"
                    strSQL_INSERT = strSQL_INSERT & " ,J201104"
                    strSQL_INSERT = strSQL_INSERT & " ,J201105"
                    strSQL_INSERT = strSQL_INSERT & " ,J201106"
                    strSQL_INSERT = strSQL_INSERT & " ,J201107"
                    strSQL_INSERT = strSQL_INSERT & " ,J201108"
                    strSQL_INSERT = strSQL_INSERT & " ,J201109"
                    strSQL_INSERT = strSQL_INSERT & " ,J201110"
                    strSQL_INSERT = strSQL_INSERT & " ,J201111"
                    strSQL_INSERT = strSQL_INSERT & " ,J201112"
                    strSQL_INSERT = strSQL_INSERT & " ,J201113"
                    strSQL_INSERT = strSQL_INSERT & " ,J201114"
                    strSQL_INSERT = strSQL_INSERT & " ,J201115"
                    strSQL_INSERT = strSQL_INSERT & " ,J201201"
                    strSQL_INSERT = strSQL_INSERT & " ,J201202"
                    strSQL_INSERT = strSQL_INSERT & " ,J201203"
                    strSQL_INSERT = strSQL_INSERT & " ,J201204"
                    strSQL_INSERT = strSQL_INSERT & " ,J201205"
                    strSQL_INSERT = strSQL_INSERT & " ,J201206"
                    strSQL_INSERT = strSQL_INSERT & " ,J201207"
                    strSQL_INSERT = strSQL_INSERT & " ,J201208"
                    strSQL_INSERT = strSQL_INSERT & " ,J201209"
                    strSQL_INSERT = strSQL_INSERT & " ,J201210"
                    strSQL_INSERT = strSQL_INSERT & " ,J201211"
                    strSQL_INSERT = strSQL_INSERT & " ,J201212"
                    strSQL_INSERT = strSQL_INSERT & " ,J201213"
                    strSQL_INSERT = strSQL_INSERT & " ,J201214"
                    strSQL_INSERT = strSQL_INSERT & " ,J201215"
                    strSQL_INSERT = strSQL_INSERT & " ,J201301"
                    strSQL_INSERT = strSQL_INSERT & " ,J201302"
                    strSQL_INSERT = strSQL_INSERT & " ,J201303"
                    strSQL_INSERT = strSQL_INSERT & " ,J201304"
                    strSQL_INSERT = strSQL_INSERT & " ,J201305"
                    strSQL_INSERT = strSQL_INSERT & " ,J201306"
                    strSQL_INSERT = strSQL_INSERT & " ,J201307"
                    strSQL_INSERT = strSQL_INSERT & " ,J201308"
                    strSQL_INSERT = strSQL_INSERT & " ,J201309"
                    strSQL_INSERT = strSQL_INSERT & " ,J201310"
                    strSQL_INSERT = strSQL_INSERT & " ,J201311"
                    strSQL_INSERT = strSQL_INSERT & " ,J201312"
                    strSQL_INSERT = strSQL_INSERT & " ,J201313"
                    strSQL_INSERT = strSQL_INSERT & " ,J201314"
                    strSQL_INSERT = strSQL_INSERT & " ,J201315"
                    strSQL_INSERT = strSQL_INSERT & " ,J201401"
                    strSQL_INSERT = strSQL_INSERT & " ,J201402"
                    strSQL_INSERT = strSQL_INSERT & " ,J201403"
                    strSQL_INSERT = strSQL_INSERT & " ,J201404"
                    strSQL_INSERT = strSQL_INSERT & " ,J201405"
                    strSQL_INSERT = strSQL_INSERT & " ,J201406"
                    strSQL_INSERT = strSQL_INSERT & " ,J201407"
                    strSQL_INSERT = strSQL_INSERT & " ,J201408"
                    strSQL_INSERT = strSQL_INSERT & " ,J201409"
                    strSQL_INSERT = strSQL_INSERT & " ,J201410"
                    strSQL_INSERT = strSQL_INSERT & " ,J201411"
                    strSQL_INSERT = strSQL_INSERT & " ,J201412"
                    strSQL_INSERT = strSQL_INSERT & " ,J201413"
                    strSQL_INSERT = strSQL_INSERT & " ,J201414"
                    strSQL_INSERT = strSQL_INSERT & " ,J201415"
                    strSQL_INSERT = strSQL_INSERT & " ,J201501"
                    strSQL_INSERT = strSQL_INSERT & " ,J201502"
                    strSQL_INSERT = strSQL_INSERT & " ,J201503"
                    strSQL_INSERT = strSQL_INSERT & " ,J201504"
                    strSQL_INSERT = strSQL_INSERT & " ,J201505"
                    strSQL_INSERT = strSQL_INSERT & " ,J201506"
                    strSQL_INSERT = strSQL_INSERT & " ,J201507"
                    strSQL_INSERT = strSQL_INSERT & " ,J201508"
                    strSQL_INSERT = strSQL_INSERT & " ,J201509"
                    strSQL_INSERT = strSQL_INSERT & " ,J201510"
                    strSQL_INSERT = strSQL_INSERT & " ,J201511"
                    strSQL_INSERT = strSQL_INSERT & " ,J201512"
                    strSQL_INSERT = strSQL_INSERT & " ,J201513"
                    strSQL_INSERT = strSQL_INSERT & " ,J201514"
                    strSQL_INSERT = strSQL_INSERT & " ,J201515"
                    strSQL_INSERT = strSQL_INSERT & " ,J201601"
                    strSQL_INSERT = strSQL_INSERT & " ,J201602"
                    strSQL_INSERT = strSQL_INSERT & " ,J201603"
                    strSQL_INSERT = strSQL_INSERT & " ,J201604"
                    strSQL_INSERT = strSQL_INSERT & " ,J201605"
                    strSQL_INSERT = strSQL_INSERT & " ,J201606"
                    strSQL_INSERT = strSQL_INSERT & " ,J201607"
                    strSQL_INSERT = strSQL_INSERT & " ,J201608"
                    strSQL_INSERT = strSQL_INSERT & " ,J201609"
                    strSQL_INSERT = strSQL_INSERT & " ,J201610"
                    strSQL_INSERT = strSQL_INSERT & " ,J201611"
                    strSQL_INSERT = strSQL_INSERT & " ,J201612"
                    strSQL_INSERT = strSQL_INSERT & " ,J201613"
                    strSQL_INSERT = strSQL_INSERT & " ,J201614"
                    strSQL_INSERT = strSQL_INSERT & " ,J201615"
                    strSQL_INSERT = strSQL_INSERT & " ,J201701"
                    strSQL_INSERT = strSQL_INSERT & " ,J201702"
                    strSQL_INSERT = strSQL_INSERT & " ,J201703"
                    strSQL_INSERT = strSQL_INSERT & " ,J201704"
                    strSQL_INSERT = strSQL_INSERT & " ,J201705"
                    strSQL_INSERT = strSQL_INSERT & " ,J201706"
                    strSQL_INSERT = strSQL_INSERT & " ,J201707"
                    strSQL_INSERT = strSQL_INSERT & " ,J201708"
                    strSQL_INSERT = strSQL_INSERT & " ,J201709"
                    strSQL_INSERT = strSQL_INSERT & " ,J201710"
                    strSQL_INSERT = strSQL_INSERT & " ,J201711"
                    strSQL_INSERT = strSQL_INSERT & " ,J201712"
                    strSQL_INSERT = strSQL_INSERT & " ,J201713"
                    strSQL_INSERT = strSQL_INSERT & " ,J201714"
                    strSQL_INSERT = strSQL_INSERT & " ,J201715"
                    strSQL_INSERT = strSQL_INSERT & " ,J201801"
                    strSQL_INSERT = strSQL_INSERT & " ,J201802"
                    strSQL_INSERT = strSQL_INSERT & " ,J201803"
                    strSQL_INSERT = strSQL_INSERT & " ,J201804"
                    strSQL_INSERT = strSQL_INSERT & " ,J201805"
                    strSQL_INSERT = strSQL_INSERT & " ,J201806"
                    strSQL_INSERT = strSQL_INSERT & " ,J201807"
                    strSQL_INSERT = strSQL_INSERT & " ,J201808"
                    strSQL_INSERT = strSQL_INSERT & " ,J201809"
                    strSQL_INSERT = strSQL_INSERT & " ,J201810"
                    strSQL_INSERT = strSQL_INSERT & " ,J201811"
                    strSQL_INSERT = strSQL_INSERT & " ,J201812"
                    strSQL_INSERT = strSQL_INSERT & " ,J201813"
                    strSQL_INSERT = strSQL_INSERT & " ,J201814"
                    strSQL_INSERT = strSQL_INSERT & " ,J201815"
                    ' Position 139, the start of the last J201 group, which ends with J201915 at
                    ' position 153.
                    strSQL_INSERT = strSQL_INSERT & " ,J201901"
                    strSQL_INSERT = strSQL_INSERT & " ,J201902"
                    strSQL_INSERT = strSQL_INSERT & " ,J201903"
                    strSQL_INSERT = strSQL_INSERT & " ,J201904"
                    strSQL_INSERT = strSQL_INSERT & " ,J201905"
                    strSQL_INSERT = strSQL_INSERT & " ,J201906"
                    strSQL_INSERT = strSQL_INSERT & " ,J201907"
                    strSQL_INSERT = strSQL_INSERT & " ,J201908"
                    strSQL_INSERT = strSQL_INSERT & " ,J201909"
                    strSQL_INSERT = strSQL_INSERT & " ,J201910"
                    strSQL_INSERT = strSQL_INSERT & " ,J201911"
                    strSQL_INSERT = strSQL_INSERT & " ,J201912"
                    strSQL_INSERT = strSQL_INSERT & " ,J201913"
                    strSQL_INSERT = strSQL_INSERT & " ,J201914"
                    strSQL_INSERT = strSQL_INSERT & " ,J201915"
                    ' Position 154. J216101 to J216115 fill positions 154 to 168 and receive the
                    ' last fifteen zeros.
                    strSQL_INSERT = strSQL_INSERT & " ,J216101"
                    strSQL_INSERT = strSQL_INSERT & " ,J216102"
                    strSQL_INSERT = strSQL_INSERT & " ,J216103"
                    strSQL_INSERT = strSQL_INSERT & " ,J216104"
                    strSQL_INSERT = strSQL_INSERT & " ,J216105"
                    strSQL_INSERT = strSQL_INSERT & " ,J216106"
                    strSQL_INSERT = strSQL_INSERT & " ,J216107"
                    strSQL_INSERT = strSQL_INSERT & " ,J216108"
                    strSQL_INSERT = strSQL_INSERT & " ,J216109"
                    strSQL_INSERT = strSQL_INSERT & " ,J216110"
                    strSQL_INSERT = strSQL_INSERT & " ,J216111"
                    strSQL_INSERT = strSQL_INSERT & " ,J216112"
                    strSQL_INSERT = strSQL_INSERT & " ,J216113"
                    strSQL_INSERT = strSQL_INSERT & " ,J216114"
                    ' Position 168, the last column, matched by the final zero in the values list.
                    strSQL_INSERT = strSQL_INSERT & " ,J216115"
                    strSQL_INSERT = strSQL_INSERT & ")"
                    ' Opens the values list: 3 keys, 15 nulls and 150 zeros, 168 entries in all.
                    strSQL_INSERT = strSQL_INSERT & " values("
                    ' NENDO comes from the source row as quoted text, and TCD and HCD go in as
                    ' unquoted numbers, the same as in J07032FS1.
                    strSQL_INSERT += " '" + objRead("tb1_NENDO") + "'"
                    ' TCD is copied from the source row. By the filter it always equals
                    ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so it is never null.
                    strSQL_INSERT = strSQL_INSERT & "," & objRead("tb1_TCD").ToString
                    ' By the filter, HCD is a non-null value from 1 to 887, so ToString always
                    ' yields a number here.
                    strSQL_INSERT = strSQL_INSERT & "," & objRead("tb1_HCD").ToString
                    ' These first fifteen values are null, so by position they blank J201001 to
                    ' J201015.
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    ' Position 18, the fifteenth null, filling J201015.
                    strSQL_INSERT = strSQL_INSERT & ",null"
                    ' The remaining values are zero amounts, placed by position. A column change
                    ' above needs a value change at the same position here.
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    ' Position 20, filling J201102. The zero just before it fills J201101 at
                    ' position 19.
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    ' Position 34, filling J201201, the first column of the third group.
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    ' Position 154, filling J216101. The zeros from here to the end fill J216101
                    ' to J216115.
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    ' Position 168, the 150th and last zero, filling J216115.
                    strSQL_INSERT = strSQL_INSERT & ",0"
                    strSQL_INSERT = strSQL_INSERT & ");"
                    ' One call per key row. An exception here ends the loop and goes to the Catch,
                    ' and any rows already written stay in JISYFINP2.
                    db.ExecuteSql(strSQL_INSERT, -1)

                End While
            End If
            ' Reached only after the delete, the select and every insert have succeeded.
            J07032FS2 = True

        Catch ex As Exception
            ' Wraps the error with this method's name and keeps the original exception as the
            ' inner exception.
            Throw New Exception("J07032FS2 " & ex.Message, ex)

        Finally
            ' Disposes the reader on every path. objRead is Nothing when the select itself threw.
            If objRead IsNot Nothing Then
                ' Reached only after the loop has ended or an exception has left it, so the reader
                ' remains open while every insert runs.
                objRead.Dispose()
            End If
        End Try

    End Function
#End Region
End Class
