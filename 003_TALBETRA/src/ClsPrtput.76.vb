Option Strict Off
Imports System.Data.SqlTypes
Imports System.Data.Odbc
Imports System.Math


Partial Public Class ClsPrtput

    'JISYFINP3	事業所別様式１－１介護体制	様式番号:0173 
    Function J07032FS3(ByVal g選択 As Integer) As Boolean

        '戻り値（False:エラー終了　Ture:正常終了)
        J07032FS3 = False

        'SQL文の作成（テーブルの集計）
        Dim objRs As OdbcDataReader = Nothing

        'データの全削除
        Dim strDelJISYF3 As String = "delete from JISYFINP3;"

        ' Returns True only after JISYFINP3 has been cleared and refilled. Any failure is
        ' rethrown, so a failing run never returns False. g選択 must be 0 or 1; any other value
        ' matches no row, which leaves JISYFINP3 empty and still returns True.
        Dim strsqlJISY08F111 As String

        'JISY08F111の抽出
        strsqlJISY08F111 = "select "
        ' The aliases tb1_NENDO, tb1_TCD and tb1_HCD are the names the insert loop reads back.
        ' Renaming one here means changing the reader lookups as well.
        strsqlJISY08F111 = strsqlJISY08F111 + " tb1.NENDO as tb1_NENDO"
        ' The loop fetches each field by its alias through the reader's indexer, so the order of
        ' these select columns does not matter to it. A column can move without touching the loop.
        ' If the loop asks for an alias the select no longer provides, the indexer throws, and the
        ' Catch rethrows that error with the function name in front.
        strsqlJISY08F111 = strsqlJISY08F111 + ",tb1.TCD as tb1_TCD"
        ' The literals 001 and 887 in the filter are written unquoted. For a numeric HCD the
        ' accepted range is therefore 1 to 887 inclusive. An HCD of 0 or of 888 and above never
        ' reaches the insert, whichever g選択 branch is taken.
        strsqlJISY08F111 = strsqlJISY08F111 + ",tb1.HCD as tb1_HCD"

        ' The where clause that follows joins NENDO, TCD, the bracketed pair of g選択 branches, the
        ' HCD range and DIV = 1 with top-level ANDs. The range and DIV tests therefore bind both
        ' branches. In the g選択 = 1 branch the scalar subquery looks up SEL in 保険者マスタ by the row's
        ' own TCD and HCD. An insurer with no master row yields null, null = 1 is not true, and
        ' the row is left out. Two master rows for one pair make the subquery return more than one
        ' value, which the database rejects, and the Catch rethrows that error.
        strsqlJISY08F111 = strsqlJISY08F111 + " from JISY08F111 as tb1"
        ' g選択 is written into the SQL as a literal, so each branch becomes a constant test such as
        ' "0 = 0" or "1 = 0", and only one branch can be true per run. With 0, only the row whose
        ' HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With 1, every insurer whose master row has SEL = 1 is
        ' taken, whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds.
        strsqlJISY08F111 = strsqlJISY08F111 + "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " + _
                " and " + _
                " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " + _
                " and " + _
                " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " + _
                " and " + _
                "  " + g選択.ToString + " = 0)" + _
                " or " + _
                "( (select SEL from 保険者マスタ where " + _
                " TCD = tb1.TCD " + _
                " and " + _
                " HCD = tb1.HCD" + _
                ")" + _
                "  = 1 " + _
                " and " + _
                "  " + g選択.ToString + "= 1" + _
                ")) " + _
                " and " + _
                " tb1.HCD between 001 and 887 " + _
                " and " + _
                " tb1.DIV = 1"


        ' The delete runs before the select and covers the whole table, not just the chosen NENDO
        ' and TCD. After each call the table holds only the rows of that run, and rows from an
        ' earlier call for another TCD or NENDO are gone.
        Try

            '全削除実行
            db.ExecuteSql(strDelJISYF3, -1)

            ' If the select returns no rows, the table stays empty after the delete and the
            ' function still returns True.
            objRs = db.ExecuteSql2(strsqlJISY08F111, -1)
            ' For example, g選択 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 900 asks for HCD 900, which the range test
            ' rejects, so HasRows is False here and no insert runs.
            If objRs.HasRows Then
                'データ有の場合

                Do Until objRs.Read = False
                    'INSERT文の項目を取得し作成する。
                    '１データ目は日付、２データ目から具体的データ
                    Dim strInsJISYFINP3 As String


                    'INSERT文の項目を取得し作成する。
                    '１データ目は日付、２データ目から具体的データ
                    strInsJISYFINP3 = "insert into JISYFINP3("

                    ' The column list and the values list are matched by position only. There are
                    ' 3 key columns plus nine blocks of 15 J columns, so 3 + 9 × 15 = 138 columns
                    ' in all. Any column added or removed here needs the same change in the values
                    ' below. Otherwise the insert fails on a count mismatch, or every later value
                    ' shifts into the wrong column.
                    strInsJISYFINP3 = strInsJISYFINP3 + "  NENDO"
                    ' TCD and HCD hold the second and third places in this list, so they take the
                    ' second and third values, both written from the reader. Swapping these two
                    ' lines without swapping the two value lines would put each number in the
                    ' other's column.
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,TCD"
                    ' HCD closes the key part. The J columns start straight after it, so the first
                    ' value past the three keys, a null, goes to J301001 at position 4.
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,HCD"

                    ' The blocks run J3010xx to J3015xx and then J3017xx to J3019xx. There is no
                    ' J3016xx block, so the numbering is not a plain sequence, and each block must
                    ' be kept as listed.
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301001"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301002"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301003"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301004"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301005"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301006"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301007"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301008"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301009"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301010"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301011"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301012"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301013"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301014"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301015"

                    ' J3011xx is the first block to receive zeros, while the block above receives
                    ' nulls. On a freshly inserted row, an expression such as J301001 + J301101
                    ' therefore yields null rather than 0, and SUM over J301001 alone is null when
                    ' every row holds null there.
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301101"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301102"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301103"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301104"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301105"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301106"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301107"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301108"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301109"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301110"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301111"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301112"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301113"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301114"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301115"

                    ' Columns 34 to 48 of the list: 3 keys, 15 J3010xx columns and 15 J3011xx
                    ' columns come before this block.
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301201"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301202"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301203"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301204"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301205"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301206"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301207"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301208"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301209"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301210"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301211"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301212"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301213"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301214"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301215"

                    ' Columns 49 to 63, matched with the third group of zeros in the values list.
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301301"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301302"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301303"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301304"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301305"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301306"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301307"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301308"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301309"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301310"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301311"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301312"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301313"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301314"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301315"

                    ' Columns 64 to 78, matched with the fourth group of zeros.
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301401"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301402"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301403"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301404"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301405"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301406"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301407"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301408"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301409"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301410"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301411"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301412"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301413"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301414"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301415"

                    ' Columns 79 to 93, matched with the fifth group of zeros. The block after
                    ' this one is J3017xx, so position 94 goes to J301701.
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301501"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301502"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301503"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301504"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301505"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301506"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301507"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301508"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301509"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301510"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301511"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301512"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301513"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301514"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301515"

                    ' Columns 94 to 108, matched with the sixth group of zeros. The values list
                    ' has no gap for the missing J3016xx because positions count only the columns
                    ' actually listed.
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301701"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301702"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301703"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301704"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301705"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301706"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301707"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301708"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301709"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301710"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301711"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301712"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301713"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301714"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301715"

                    ' Columns 109 to 123, matched with the seventh group of zeros.
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301801"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301802"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301803"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301804"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301805"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301806"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301807"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301808"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301809"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301810"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301811"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301812"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301813"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301814"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301815"

                    ' Columns 124 to 138, the last block, so J301915 takes value 138, the final
                    ' zero in the values list.
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301901"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301902"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301903"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301904"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301905"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301906"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301907"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301908"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301909"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301910"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301911"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301912"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301913"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301914"
                    strInsJISYFINP3 = strInsJISYFINP3 + " ,J301915"

                    ' This parenthesis ends the column list. The text built so far is identical on
                    ' every pass through the loop. Only the three key values appended below differ
                    ' from row to row.
                    strInsJISYFINP3 = strInsJISYFINP3 + ")"

                    ' The values part is built from the current reader row only. strInsJISYFINP3
                    ' is reassigned from scratch at the top of each pass, so no text from the
                    ' previous row is carried over.
                    strInsJISYFINP3 = strInsJISYFINP3 + " values("
                    ' NENDO goes back as a quoted literal built from the value just read, so it
                    ' takes the same text form the select returned. TCD and HCD go in unquoted, as
                    ' the numbers read.
                    strInsJISYFINP3 = strInsJISYFINP3 + (" '" + objRs("tb1_NENDO") + "'")
                    ' If TCD comes back as a database null, ToString on DBNull gives an empty
                    ' string. The list then holds two commas in a row, the database rejects the
                    ' statement, and the Catch rethrows the error with the prefix.
                    strInsJISYFINP3 = strInsJISYFINP3 + "," + objRs("tb1_TCD").ToString
                    ' For a numeric HCD, ToString writes the number without leading zeros, so a
                    ' stored 1 is written as 1 even though the filter spells the bound as 001.
                    ' With g選択 = 0 this value equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ numerically, since that is the
                    ' only HCD the filter accepts.
                    strInsJISYFINP3 = strInsJISYFINP3 + "," + objRs("tb1_HCD").ToString

                    ' These 15 nulls fill the first block, J301001 to J301015, and leave those
                    ' fields empty.
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",null"

                    ' Every value from here on is 0. Eight blocks of 15 give 120 zeros, which fill
                    ' J301101 through J301915 in list order. The count check is 3 keys + 15 nulls
                    ' + 120 zeros = 138, equal to the column count.
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"

                    ' Second group of zeros: values 34 to 48, which land in J301201 to J301215.
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"

                    ' Third group of zeros: values 49 to 63, into J301301 to J301315.
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"

                    ' Fourth group of zeros: values 64 to 78, into J301401 to J301415.
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"

                    ' Fifth group of zeros: values 79 to 93, into J301501 to J301515.
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"

                    ' Sixth group of zeros: values 94 to 108, into J301701 to J301715, because the
                    ' column list goes straight from J3015xx to J3017xx.
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"

                    ' Seventh group of zeros: values 109 to 123, into J301801 to J301815.
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"

                    ' Eighth and last group of zeros: values 124 to 138, into J301901 to J301915.
                    ' A zero added or dropped in any earlier group shows up here as a count
                    ' mismatch.
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"
                    strInsJISYFINP3 = strInsJISYFINP3 + ",0"

                    ' With all 138 values appended, the statement for this row is complete. It
                    ' carries the row's keys as literal text with no parameters, and ExecuteSql
                    ' receives it as one string.
                    strInsJISYFINP3 = strInsJISYFINP3 + ");"

                    ' One insert runs per row read. A TCD and HCD pair that the select returns
                    ' more than once is therefore inserted more than once. If JISYFINP3 has a key
                    ' on these columns, the second insert throws and ends the run.
                    db.ExecuteSql(strInsJISYFINP3, -1)
                Loop
            End If


            ' Set only after every insert has run. An exception at any step skips it.
            J07032FS3 = True

        Catch ex As Exception
            ' The function name goes in front of the message, so a failure in this table can be
            ' told apart from one in JISYFINP4. The original exception is kept as InnerException.
            Throw New Exception("J07032FS3 " + ex.Message, ex)

        Finally
            ' This runs both after a normal finish and after the rethrow in Catch. objRs is still
            ' Nothing when the delete or the select call throws before the assignment, which is
            ' why it is checked first. Disposing the reader closes it, so it does not stay open
            ' past this call.
            If objRs IsNot Nothing Then objRs.Dispose()
        End Try


    End Function

    'JISYFINP4	事業所別様式１－２生活支援	様式番号:0173 
    Function J07032FS4(ByVal g選択 As Integer) As Boolean

        '戻り値（False:エラー終了　Ture:正常終了)
        J07032FS4 = False

        'SQL文の作成（テーブルの集計）
        Dim objRs As OdbcDataReader = Nothing

        'データの全削除
        Dim strDelJISYF4 As String = "delete from JISYFINP4;"

        ' Same contract as J07032FS3, applied to JISYFINP4 and its J4 columns. It returns True
        ' only after the table has been cleared and refilled, and it rethrows on failure. A g選択
        ' other than 0 or 1 leaves the table empty and still returns True.
        Dim strsqlJISY08F111 As String

        'JISY08F111の抽出
        strsqlJISY08F111 = "select "
        ' These aliases are the names read back in the insert loop, so they must stay in step with
        ' the reader lookups.
        strsqlJISY08F111 = strsqlJISY08F111 + " tb1.NENDO as tb1_NENDO"
        ' TCD is filtered to the single value in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so every row read back, and every
        ' row inserted into JISYFINP4, carries that TCD.
        strsqlJISY08F111 = strsqlJISY08F111 + ",tb1.TCD as tb1_TCD"
        ' With g選択 = 1 the rows differ by HCD, one for each selected insurer found in JISY08F111.
        ' With g選択 = 0 only the requested HCD can appear, though it may appear more than once if
        ' JISY08F111 holds several matching rows.
        strsqlJISY08F111 = strsqlJISY08F111 + ",tb1.HCD as tb1_HCD"

        ' gﾈﾝﾄﾞ is wrapped in quotes and compared with NENDO as text, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ go in bare through ToString. All three are read once, when this string is
        ' built, before the delete runs, so the query uses the values they held at that moment.
        strsqlJISY08F111 = strsqlJISY08F111 + " from JISY08F111 as tb1"
        ' This select has the same text as the one in J07032FS3. For the same fields and g選択, both
        ' tables therefore get the same set of insurer rows. A change to the filter in one
        ' function must also be made in the other to keep the two tables aligned. The notes on the
        ' SEL subquery, the HCD range, DIV and the date text apply here unchanged.
        strsqlJISY08F111 = strsqlJISY08F111 + "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " + _
                " and " + _
                " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " + _
                " and " + _
                " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " + _
                " and " + _
                "  " + g選択.ToString + " = 0)" + _
                " or " + _
                "( (select SEL from 保険者マスタ where " + _
                " TCD = tb1.TCD " + _
                " and " + _
                " HCD = tb1.HCD" + _
                ")" + _
                "  = 1 " + _
                " and " + _
                "  " + g選択.ToString + "= 1" + _
                ")) " + _
                " and " + _
                " tb1.HCD between 001 and 887 " + _
                " and " + _
                " tb1.DIV = 1"


        ' Clears all of JISYFINP4, whatever NENDO or TCD its rows hold, before any row is read. If
        ' the select then finds nothing, the table stays empty.
        Try

            '全削除実行
            db.ExecuteSql(strDelJISYF4, -1)

            ' The delete has already emptied JISYFINP4 by the time this select runs. If the select
            ' throws, the table is left empty and the error carries the J07032FS4 prefix.
            ' Likewise, rows inserted before a failing insert remain, because nothing in this
            ' function removes them.
            objRs = db.ExecuteSql2(strsqlJISY08F111, -1)
            ' HasRows lets the loop be skipped outright. Read would also return False at once on
            ' an empty result, so both paths end with no inserts and a True result.
            If objRs.HasRows Then
                'データ有の場合

                Do Until objRs.Read = False
                    'INSERT文の項目を取得し作成する。
                    '１データ目は日付、２データ目から具体的データ
                    Dim strInsJISYFINP4 As String


                    'INSERT文の項目を取得し作成する。
                    '１データ目は日付、２データ目から具体的データ
                    strInsJISYFINP4 = "insert into JISYFINP4("

                    ' The same positional rule applies. There are 3 key columns plus nine blocks
                    ' of 15, 138 columns in all, matched to the values list by order alone.
                    strInsJISYFINP4 = strInsJISYFINP4 + "  NENDO"
                    ' TCD and HCD are columns 2 and 3 of JISYFINP4's list and take the second and
                    ' third values, both written from the reader.
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,TCD"
                    ' HCD is column 3, so J401001 is column 4 and takes the first null.
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,HCD"

                    ' As in JISYFINP3, there is no J4016xx block. The blocks run J4010xx to
                    ' J4015xx and then J4017xx to J4019xx.
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401001"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401002"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401003"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401004"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401005"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401006"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401007"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401008"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401009"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401010"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401011"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401012"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401013"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401014"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401015"

                    ' J4011xx is columns 19 to 33 and is the first block to receive zeros, while
                    ' J4010xx above receives nulls. On a new row, J401001 + J401101 therefore
                    ' yields null, not 0.
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401101"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401102"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401103"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401104"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401105"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401106"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401107"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401108"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401109"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401110"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401111"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401112"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401113"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401114"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401115"

                    ' Columns 34 to 48, matched with the second group of zeros.
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401201"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401202"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401203"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401204"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401205"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401206"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401207"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401208"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401209"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401210"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401211"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401212"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401213"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401214"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401215"

                    ' Columns 49 to 63, matched with the third group of zeros.
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401301"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401302"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401303"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401304"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401305"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401306"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401307"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401308"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401309"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401310"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401311"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401312"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401313"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401314"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401315"

                    ' Columns 64 to 78, matched with the fourth group of zeros.
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401401"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401402"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401403"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401404"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401405"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401406"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401407"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401408"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401409"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401410"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401411"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401412"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401413"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401414"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401415"

                    ' Columns 79 to 93, matched with the fifth group of zeros. The next block
                    ' listed is J4017xx.
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401501"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401502"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401503"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401504"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401505"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401506"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401507"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401508"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401509"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401510"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401511"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401512"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401513"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401514"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401515"

                    ' Columns 94 to 108, the sixth group of zeros, placed directly after J4015xx
                    ' with no gap in the values list.
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401701"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401702"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401703"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401704"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401705"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401706"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401707"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401708"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401709"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401710"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401711"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401712"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401713"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401714"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401715"

                    ' Columns 109 to 123, matched with the seventh group of zeros.
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401801"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401802"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401803"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401804"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401805"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401806"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401807"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401808"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401809"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401810"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401811"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401812"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401813"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401814"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401815"

                    ' Columns 124 to 138, the last block, so J401915 takes the final value 138.
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401901"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401902"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401903"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401904"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401905"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401906"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401907"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401908"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401909"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401910"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401911"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401912"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401913"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401914"
                    strInsJISYFINP4 = strInsJISYFINP4 + " ,J401915"

                    ' The column list ends here. Everything built so far is the same for every
                    ' row, and only the key values appended below change.
                    strInsJISYFINP4 = strInsJISYFINP4 + ")"

                    ' strInsJISYFINP4 was reassigned at the start of this pass, so the values part
                    ' holds nothing from the previous row.
                    strInsJISYFINP4 = strInsJISYFINP4 + " values("
                    ' NENDO goes back quoted, built from the value read. TCD and HCD go in
                    ' unquoted, as the numbers read.
                    strInsJISYFINP4 = strInsJISYFINP4 + (" '" + objRs("tb1_NENDO") + "'")
                    ' A TCD that reads as a database null turns into an empty string through
                    ' ToString. That leaves two adjacent commas, which the database rejects, and
                    ' the Catch rethrows the error.
                    strInsJISYFINP4 = strInsJISYFINP4 + "," + objRs("tb1_TCD").ToString
                    ' For a numeric HCD the number is written without leading zeros. With g選択 = 0
                    ' it equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ numerically, since the filter allows only that HCD.
                    strInsJISYFINP4 = strInsJISYFINP4 + "," + objRs("tb1_HCD").ToString

                    ' These 15 nulls fill J401001 to J401015 and leave the first block empty.
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",null"

                    ' 120 zeros follow, filling J401101 through J401915 in list order. 3 keys + 15
                    ' nulls + 120 zeros = 138, equal to the column count.
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"

                    ' Second group of zeros: values 34 to 48, into J401201 to J401215.
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"

                    ' Third group of zeros: values 49 to 63, into J401301 to J401315.
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"

                    ' Fourth group of zeros: values 64 to 78, into J401401 to J401415.
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"

                    ' Fifth group of zeros: values 79 to 93, into J401501 to J401515.
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"

                    ' Sixth group of zeros: values 94 to 108, into J401701 to J401715.
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"

                    ' Seventh group of zeros: values 109 to 123, into J401801 to J401815.
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"

                    ' Eighth and last group of zeros: values 124 to 138, into J401901 to J401915.
                    ' Any zero added or dropped earlier shows up here as a count mismatch.
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"
                    strInsJISYFINP4 = strInsJISYFINP4 + ",0"

                    ' The statement for this row is complete, with the keys embedded as literal
                    ' text, and it is passed whole to ExecuteSql.
                    strInsJISYFINP4 = strInsJISYFINP4 + ");"

                    ' One insert per row read, so a pair returned twice by the select is inserted
                    ' twice. A key on JISYFINP4 would make the second insert throw and end the
                    ' run.
                    db.ExecuteSql(strInsJISYFINP4, -1)
                Loop
            End If

            ' Set only after every insert has run. Any exception skips it.
            J07032FS4 = True

        Catch ex As Exception
            ' The function name is put in front of the message so a failure here can be told apart
            ' from J07032FS3. The original exception is kept as InnerException.
            Throw New Exception("J07032FS4 " + ex.Message, ex)

        Finally
            ' This runs after a normal finish and after the rethrow alike. objRs stays Nothing if
            ' the delete or the select call threw first, so it is checked before Dispose closes
            ' the reader.
            If objRs IsNot Nothing Then objRs.Dispose()
        End Try

    End Function

End Class
