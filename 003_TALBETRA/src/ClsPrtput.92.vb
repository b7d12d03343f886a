' Rebuilds two work tables, JISYFINP3 and JISYFINP4, from the rows of JISY08F31A that match gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and one of two key sets picked by the g選択 argument: either the single
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every 保険者 flagged with SEL = 1. J07035FS3 and J07035FS4 follow the same path.
' Each clears its target table, opens a reader on the filtered keys through the shared db object,
' then issues one INSERT per key row. That INSERT copies NENDO, TCD and HCD and seeds the J3 or J4
' data columns with fixed starting values. The two methods share only db and the g-prefixed
' selection values, so they can run in either order and each writes only its own table. Each
' either returns True after its last insert or throws an exception tagged with its method name.
' Because the table is emptied before the select runs, a failure partway through leaves it empty
' or partly filled.
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports tos = TALBETRA.CmnPrtOutput.ClsCommon

Partial Public Class ClsPrtput

#Region "------------------------------------JISY07035-------------------------------------------"

    ''' <summary>
    ''' Fills JISYFINP3 with one placeholder row per selected key. g選択 picks the key set: 0 keeps
    ''' only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every HCD whose 保険者マスタ row has SEL =
    ''' 1. Any other value matches no rows, so the table ends up empty and the method still returns
    ''' True.
    ''' </summary>
    Public Function J07035FS3(ByVal g選択 As Integer) As Boolean

        ' Declared outside the Try and set to Nothing so the Finally block can tell whether a
        ' reader was ever opened. If the delete or ExecuteSql2 throws, it stays Nothing and no
        ' Dispose is attempted.
        Dim SFSREADER As OdbcDataReader = Nothing
        ' Holds the statement that empties JISYFINP3 in full before it is refilled, so rows from
        ' an earlier run never survive into this one.
        Dim Delete文 As String
        ' Reused for two kinds of statement: first the SELECT that finds the key rows, later the
        ' INSERT text rebuilt on each pass of the read loop. The SELECT has already been sent to
        ' the database before the loop overwrites it, so the reuse does not affect the open
        ' reader.
        Dim Insert文 As String

        ' Starting result. Every failure path below rethrows, so the caller sees either True or an
        ' exception, never this False.
        J07035FS3 = False

        '全件削除
        Delete文 = "delete from JISYFINP3;"

        '一覧読込SQL
        Insert文 = "select "
        ' The tb1_ aliases are the names the read loop uses to pull values from the reader.
        ' Renaming one here needs the same change in the INSERT below, or the reader lookup fails
        ' at run time.
        Insert文 += " tb1.NENDO as tb1_NENDO"
        Insert文 += ",tb1.TCD as tb1_TCD"
        ' HCD is both the value matched against gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the key of the 保険者マスタ lookup in
        ' the filter below.
        Insert文 += ",tb1.HCD as tb1_HCD"

        ' JISY08F31A is the only source table. Just the three key columns are read; no other value
        ' from it reaches JISYFINP3.
        Insert文 += " from JISY08F31A as tb1"


        ' gﾈﾝﾄﾞ is wrapped in single quotes, so NENDO is compared as text. The value is
        ' concatenated exactly as it stands, with no trimming or padding.
        Insert文 += "  where tb1.NENDO = " + " '" + gﾈﾝﾄﾞ + "'"
        ' TCD is compared unquoted, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString must yield a plain number for the
        ' statement to parse; for example, a value of 13 gives "tb1.TCD =  13".
        Insert文 += " " + " and " + " tb1.TCD = " + " " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Opens the two-way choice. This first branch matches a single 保険者 by HCD and is only live
        ' when the g選択 test appended on the next line is true.
        Insert文 += " " + " and " & " ((" + "tb1.HCD = " + " " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' g選択 is written into the SQL as a literal, so the database evaluates "0 = 0" or "1 = 1"
        ' and one branch switches off. With g選択 = 0 the text reads "(tb1.HCD = n and 0 = 0) or
        ' ((select SEL ...) = 1 and 0= 1)", which leaves just the HCD match. With g選択 = 1 the
        ' first branch is false, and a row is kept only when the 保険者マスタ entry with the same TCD
        ' and HCD has SEL = 1.
        Insert文 += " " + " and  " + " " + g選択.ToString + " = 0) or ( (select SEL from 保険者マスタ where " + " TCD = tb1.TCD " + " and " + " HCD = tb1.HCD)" + "  = 1 " + " and  " + " " + g選択.ToString + "= 1))" + " "

        ' Applied on top of either branch: only DIV = 1 rows, and only HCD values from 1 through
        ' 299, since 001 is an unquoted numeric literal. For example, with g選択 = 0 and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 350 no row can match, and JISYFINP3 is left empty with a True result.
        Insert文 += " and" + " " + " tb1.HCD between 001 and 299 " + " " + "and" + " " + " tb1.DIV = 1"

        ' The delete sits inside the Try, so a failure there is also reported with the method-name
        ' prefix.
        Try
            'SQLの発行
            db.ExecuteSql(Delete文, -1)
            ' Runs after the delete, so the rows inserted below are the only content of JISYFINP3
            ' once the method returns. ExecuteSql2 is the call that hands back a reader; in this
            ' file ExecuteSql is used only for the DELETE and INSERT statements.
            SFSREADER = db.ExecuteSql2(Insert文, -1)

            ' When the select matches nothing, the loop is skipped and the method still reports
            ' success with an empty table.
            If SFSREADER.HasRows Then

                ' Each key row produces exactly one INSERT, so JISYFINP3 gets as many rows as the
                ' select returned. Repeated keys in the source would be inserted once per
                ' occurrence unless the target table rejects them.
                While SFSREADER.Read

                    '★JISYFINP3の書込み★
                    'Insert文項目
                    Insert文 = "insert into JISYFINP3("
                    ' The column order here must line up one-for-one with the values appended
                    ' after "values(". That is three key columns, then 135 J3 columns, for 138 in
                    ' total.
                    Insert文 += "  NENDO"
                    Insert文 += " ,TCD"
                    Insert文 += " ,HCD"
                    ' J301001 to J301015 form the first block of fifteen. These are the only data
                    ' columns that receive null rather than zero.
                    Insert文 += " ,J301001"
                    Insert文 += " ,J301002"
                    Insert文 += " ,J301003"
                    Insert文 += " ,J301004"
                    Insert文 += " ,J301005"
                    Insert文 += " ,J301006"
                    Insert文 += " ,J301007"
                    Insert文 += " ,J301008"
                    Insert文 += " ,J301009"
                    Insert文 += " ,J301010"
                    Insert文 += " ,J301011"
                    Insert文 += " ,J301012"
                    Insert文 += " ,J301013"
                    Insert文 += " ,J301014"
                    Insert文 += " ,J301015"
                    ' Every block from J30110x onward is seeded with 0. Counting by the digits
                    ' after J30, the blocks run 10 to 15 and then 17 to 19, fifteen columns each.
                    Insert文 += " ,J301101"
                    Insert文 += " ,J301102"
                    Insert文 += " ,J301103"
                    Insert文 += " ,J301104"
                    Insert文 += " ,J301105"
                    Insert文 += " ,J301106"
                    Insert文 += " ,J301107"
                    Insert文 += " ,J301108"
                    Insert文 += " ,J301109"
                    Insert文 += " ,J301110"
                    Insert文 += " ,J301111"
                    Insert文 += " ,J301112"
                    Insert文 += " ,J301113"
                    Insert文 += " ,J301114"
                    Insert文 += " ,J301115"
                    Insert文 += " ,J301201"
                    Insert文 += " ,J301202"
                    Insert文 += " ,J301203"
                    Insert文 += " ,J301204"
                    Insert文 += " ,J301205"
                    Insert文 += " ,J301206"
                    Insert文 += " ,J301207"
                    Insert文 += " ,J301208"
                    Insert文 += " ,J301209"
                    Insert文 += " ,J301210"
                    Insert文 += " ,J301211"
                    Insert文 += " ,J301212"
                    Insert文 += " ,J301213"
                    Insert文 += " ,J301214"
                    Insert文 += " ,J301215"
                    Insert文 += " ,J301301"
                    Insert文 += " ,J301302"
                    Insert文 += " ,J301303"
                    Insert文 += " ,J301304"
                    Insert文 += " ,J301305"
                    Insert文 += " ,J301306"
                    Insert文 += " ,J301307"
                    Insert文 += " ,J301308"
                    Insert文 += " ,J301309"
                    Insert文 += " ,J301310"
                    Insert文 += " ,J301311"
                    Insert文 += " ,J301312"
                    Insert文 += " ,J301313"
                    Insert文 += " ,J301314"
                    Insert文 += " ,J301315"
                    Insert文 += " ,J301401"
                    Insert文 += " ,J301402"
                    Insert文 += " ,J301403"
                    Insert文 += " ,J301404"
                    Insert文 += " ,J301405"
                    Insert文 += " ,J301406"
                    Insert文 += " ,J301407"
                    Insert文 += " ,J301408"
                    Insert文 += " ,J301409"
                    Insert文 += " ,J301410"
                    Insert文 += " ,J301411"
                    Insert文 += " ,J301412"
                    Insert文 += " ,J301413"
                    Insert文 += " ,J301414"
                    Insert文 += " ,J301415"
                    Insert文 += " ,J301501"
                    Insert文 += " ,J301502"
                    Insert文 += " ,J301503"
                    Insert文 += " ,J301504"
                    Insert文 += " ,J301505"
                    Insert文 += " ,J301506"
                    Insert文 += " ,J301507"
                    Insert文 += " ,J301508"
                    Insert文 += " ,J301509"
                    Insert文 += " ,J301510"
                    Insert文 += " ,J301511"
                    Insert文 += " ,J301512"
                    Insert文 += " ,J301513"
                    Insert文 += " ,J301514"
                    Insert文 += " ,J301515"
                    ' The numbering jumps from the J3015xx block straight to J3017xx. No J3016xx
                    ' column appears in this statement, and the values list follows the same
                    ' order.
                    Insert文 += " ,J301701"
                    Insert文 += " ,J301702"
                    Insert文 += " ,J301703"
                    Insert文 += " ,J301704"
                    Insert文 += " ,J301705"
                    Insert文 += " ,J301706"
                    Insert文 += " ,J301707"
                    Insert文 += " ,J301708"
                    Insert文 += " ,J301709"
                    Insert文 += " ,J301710"
                    Insert文 += " ,J301711"
                    Insert文 += " ,J301712"
                    Insert文 += " ,J301713"
                    Insert文 += " ,J301714"
                    Insert文 += " ,J301715"
                    Insert文 += " ,J301801"
                    Insert文 += " ,J301802"
                    Insert文 += " ,J301803"
                    Insert文 += " ,J301804"
                    Insert文 += " ,J301805"
                    Insert文 += " ,J301806"
                    Insert文 += " ,J301807"
                    Insert文 += " ,J301808"
                    Insert文 += " ,J301809"
                    Insert文 += " ,J301810"
                    Insert文 += " ,J301811"
                    Insert文 += " ,J301812"
                    Insert文 += " ,J301813"
                    Insert文 += " ,J301814"
                    Insert文 += " ,J301815"
                    Insert文 += " ,J301901"
                    Insert文 += " ,J301902"
                    Insert文 += " ,J301903"
                    Insert文 += " ,J301904"
                    Insert文 += " ,J301905"
                    Insert文 += " ,J301906"
                    Insert文 += " ,J301907"
                    Insert文 += " ,J301908"
                    Insert文 += " ,J301909"
                    Insert文 += " ,J301910"
                    Insert文 += " ,J301911"
                    Insert文 += " ,J301912"
                    Insert文 += " ,J301913"
                    Insert文 += " ,J301914"
                    Insert文 += " ,J301915"

                    ' Closes the column list. The value list that follows must hold the same
                    ' count, 138, or the database rejects the statement.
                    Insert文 += ")"


                    ' Values are built as literal text in the same order as the columns above.
                    ' NENDO goes in quoted; TCD and HCD go in through ToString without quotes.
                    Insert文 += " values("

                    'NENDO
                    Insert文 += " '" + SFSREADER("tb1_NENDO") + "'"

                    'TCD
                    Insert文 += "," + SFSREADER("tb1_TCD").ToString

                    'HCD
                    Insert文 += "," + SFSREADER("tb1_HCD").ToString

                    '    J301001
                    Insert文 += ",null"
                    '    J301002
                    Insert文 += ",null"
                    '    J301003
                    Insert文 += ",null"
                    '    J301004
                    Insert文 += ",null"
                    '    J301005
                    Insert文 += ",null"
                    '    J301006
                    Insert文 += ",null"
                    '    J301007
                    Insert文 += ",null"
                    '    J301008
                    Insert文 += ",null"
                    '    J301009
                    Insert文 += ",null"
                    '    J301010
                    Insert文 += ",null"
                    '    J301011
                    Insert文 += ",null"
                    '    J301012
                    Insert文 += ",null"
                    '    J301013
                    Insert文 += ",null"
                    '    J301014
                    Insert文 += ",null"
                    '    J301015
                    Insert文 += ",null"
                    '    J301101
                    Insert文 += ",0"
                    '    J301102
                    Insert文 += ",0"
                    '    J301103
                    Insert文 += ",0"
                    '    J301104
                    Insert文 += ",0"
                    '    J301105
                    Insert文 += ",0"
                    '    J301106
                    Insert文 += ",0"
                    '    J301107
                    Insert文 += ",0"
                    '    J301108
                    Insert文 += ",0"
                    '    J301109
                    Insert文 += ",0"
                    '    J301110
                    Insert文 += ",0"
                    '    J301111
                    Insert文 += ",0"
                    '    J301112
                    Insert文 += ",0"
                    '    J301113
                    Insert文 += ",0"
                    '    J301114
                    Insert文 += ",0"
                    '    J301115
                    Insert文 += ",0"
                    '    J301201
                    Insert文 += ",0"
                    '    J301202
                    Insert文 += ",0"
                    '    J301203
                    Insert文 += ",0"
                    '    J301204
                    Insert文 += ",0"
                    '    J301205
                    Insert文 += ",0"
                    '    J301206
                    Insert文 += ",0"
                    '    J301207
                    Insert文 += ",0"
                    '    J301208
                    Insert文 += ",0"
                    '    J301209
                    Insert文 += ",0"
                    '    J301210
                    Insert文 += ",0"
                    '    J301211
                    Insert文 += ",0"
                    '    J301212
                    Insert文 += ",0"
                    '    J301213
                    Insert文 += ",0"
                    '    J301214
                    Insert文 += ",0"
                    '    J301215
                    Insert文 += ",0"
                    '    J301301
                    Insert文 += ",0"
                    '    J301302
                    Insert文 += ",0"
                    '    J301303
                    Insert文 += ",0"
                    '    J301304
                    Insert文 += ",0"
                    '    J301305
                    Insert文 += ",0"
                    '    J301306
                    Insert文 += ",0"
                    '    J301307
                    Insert文 += ",0"
                    '    J301308
                    Insert文 += ",0"
                    '    J301309
                    Insert文 += ",0"
                    '    J301310
                    Insert文 += ",0"
                    '    J301311
                    Insert文 += ",0"
                    '    J301312
                    Insert文 += ",0"
                    '    J301313
                    Insert文 += ",0"
                    '    J301314
                    Insert文 += ",0"
                    '    J301315
                    Insert文 += ",0"
                    '    J301401
                    Insert文 += ",0"
                    '    J301402
                    Insert文 += ",0"
                    '    J301403
                    Insert文 += ",0"
                    '    J301404
                    Insert文 += ",0"
                    '    J301405
                    Insert文 += ",0"
                    '    J301406
                    Insert文 += ",0"
                    '    J301407
                    Insert文 += ",0"
                    '    J301408
                    Insert文 += ",0"
                    '    J301409
                    Insert文 += ",0"
                    '    J301410
                    Insert文 += ",0"
                    '    J301411
                    Insert文 += ",0"
                    '    J301412
                    Insert文 += ",0"
                    '    J301413
                    Insert文 += ",0"
                    '    J301414
                    Insert文 += ",0"
                    '    J301415
                    Insert文 += ",0"
                    '    J301501
                    Insert文 += ",0"
                    '    J301502
                    Insert文 += ",0"
                    '    J301503
                    Insert文 += ",0"
                    '    J301504
                    Insert文 += ",0"
                    '    J301505
                    Insert文 += ",0"
                    '    J301506
                    Insert文 += ",0"
                    '    J301507
                    Insert文 += ",0"
                    '    J301508
                    Insert文 += ",0"
                    '    J301509
                    Insert文 += ",0"
                    '    J301510
                    Insert文 += ",0"
                    '    J301511
                    Insert文 += ",0"
                    '    J301512
                    Insert文 += ",0"
                    '    J301513
                    Insert文 += ",0"
                    '    J301514
                    Insert文 += ",0"
                    '    J301515
                    Insert文 += ",0"
                    '    J301701
                    Insert文 += ",0"
                    '    J301702
                    Insert文 += ",0"
                    '    J301703
                    Insert文 += ",0"
                    '    J301704
                    Insert文 += ",0"
                    '    J301705
                    Insert文 += ",0"
                    '    J301706
                    Insert文 += ",0"
                    '    J301707
                    Insert文 += ",0"
                    '    J301708
                    Insert文 += ",0"
                    '    J301709
                    Insert文 += ",0"
                    '    J301710
                    Insert文 += ",0"
                    '    J301711
                    Insert文 += ",0"
                    '    J301712
                    Insert文 += ",0"
                    '    J301713
                    Insert文 += ",0"
                    '    J301714
                    Insert文 += ",0"
                    '    J301715
                    Insert文 += ",0"
                    '    J301801
                    Insert文 += ",0"
                    '    J301802
                    Insert文 += ",0"
                    '    J301803
                    Insert文 += ",0"
                    '    J301804
                    Insert文 += ",0"
                    '    J301805
                    Insert文 += ",0"
                    '    J301806
                    Insert文 += ",0"
                    '    J301807
                    Insert文 += ",0"
                    '    J301808
                    Insert文 += ",0"
                    '    J301809
                    Insert文 += ",0"
                    '    J301810
                    Insert文 += ",0"
                    '    J301811
                    Insert文 += ",0"
                    '    J301812
                    Insert文 += ",0"
                    '    J301813
                    Insert文 += ",0"
                    '    J301814
                    Insert文 += ",0"
                    '    J301815
                    Insert文 += ",0"
                    '    J301901
                    Insert文 += ",0"
                    '    J301902
                    Insert文 += ",0"
                    '    J301903
                    Insert文 += ",0"
                    '    J301904
                    Insert文 += ",0"
                    '    J301905
                    Insert文 += ",0"
                    '    J301906
                    Insert文 += ",0"
                    '    J301907
                    Insert文 += ",0"
                    '    J301908
                    Insert文 += ",0"
                    '    J301909
                    Insert文 += ",0"
                    '    J301910
                    Insert文 += ",0"
                    '    J301911
                    Insert文 += ",0"
                    '    J301912
                    Insert文 += ",0"
                    '    J301913
                    Insert文 += ",0"
                    '    J301914
                    Insert文 += ",0"
                    '    J301915
                    Insert文 += ",0"

                    ' At this point the values are the three keys, fifteen nulls and 120 zeros
                    ' (eight blocks of fifteen), 138 in total, matching the column list.
                    Insert文 += ");"

                    'SQLの発行
                    db.ExecuteSql(Insert文, -1)

                End While

            End If


            ' Reached only after the delete, the select and every insert have run without an
            ' exception.
            J07035FS3 = True

        Catch ex As Exception
            ' Wraps the error with the method name so callers can tell J07035FS3 failures from
            ' J07035FS4 ones, and keeps the original exception as InnerException. Because this
            ' rethrows, the False set at the top is never returned.
            Throw New Exception("J07035FS3 " & ex.Message, ex)
        Finally
            '後処理
            If SFSREADER IsNot Nothing Then
                ' Runs on both success and failure, closing the reader whether the loop finished
                ' or an insert threw partway through.
                SFSREADER.Dispose()
            End If

        End Try

    End Function

    '------------------

    Public Function J07035FS4(ByVal g選択 As Integer) As Boolean

        ' Same role as in J07035FS3: it stays Nothing until ExecuteSql2 succeeds, and that is what
        ' the Finally block checks.
        Dim SFSREADER As OdbcDataReader = Nothing
        ' Empties JISYFINP4 only. JISYFINP3 is not touched by this method, so the two tables can
        ' be rebuilt independently.
        Dim Delete文 As String
        ' Holds the SELECT first, then each row's INSERT into JISYFINP4, rebuilt from scratch on
        ' every pass of the loop.
        Dim Insert文 As String

        ' As in the JISYFINP3 routine, every error path rethrows, so in practice the caller gets
        ' True or an exception.
        J07035FS4 = False

        '全件削除
        Delete文 = "delete from JISYFINP4;"

        '一覧読込SQL
        Insert文 = "select "
        ' The key query is identical to the one in J07035FS3. For the same globals and g選択, both
        ' tables receive the same set of NENDO, TCD and HCD keys.
        Insert文 += " tb1.NENDO as tb1_NENDO"
        Insert文 += ",tb1.TCD as tb1_TCD"
        Insert文 += ",tb1.HCD as tb1_HCD"

        ' Same source table as the JISYFINP3 routine; only the three key columns are read.
        Insert文 += " from JISY08F31A as tb1"


        ' NENDO is compared as quoted text against gﾈﾝﾄﾞ.
        Insert文 += "  where tb1.NENDO = " + " '" + gﾈﾝﾄﾞ + "'"
        ' TCD is compared as an unquoted number, as in the JISYFINP3 query.
        Insert文 += " " + " and " + " tb1.TCD = " + " " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' First branch: a single HCD taken from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, enabled only when g選択 is 0.
        Insert文 += " " + " and " & " ((" + "tb1.HCD = " + " " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Second branch: enabled only when g選択 is 1, it keeps rows whose 保険者マスタ entry for the same
        ' TCD and HCD has SEL = 1. For example, g選択 = 2 makes both "2 = 0" and "2= 1" false, so no
        ' row matches and JISYFINP4 is left empty with a True result.
        Insert文 += " " + " and  " + " " + g選択.ToString + " = 0) or ( (select SEL from 保険者マスタ where " + " TCD = tb1.TCD " + " and " + " HCD = tb1.HCD)" + "  = 1 " + " and  " + " " + g選択.ToString + "= 1))" + " "

        ' The HCD range of 1 to 299 and the DIV = 1 test apply to both branches, whichever g選択
        ' selects.
        Insert文 += " and" + " " + " tb1.HCD between 001 and 299 " + " " + "and" + " " + " tb1.DIV = 1"

        ' Delete, select and inserts share one Try, so a failure in any of them ends the method
        ' with the wrapped exception.
        Try
            'SQLの発行
            db.ExecuteSql(Delete文, -1)
            ' The reader is opened only after the table has been emptied, so old JISYFINP4 rows
            ' are gone even if this select fails.
            SFSREADER = db.ExecuteSql2(Insert文, -1)

            ' No matching rows means no inserts; the result is an empty table and a True return.
            If SFSREADER.HasRows Then

                ' One INSERT per key row, issued while the reader is still open on the same db
                ' object.
                While SFSREADER.Read

                    '★JISYFINP4の書込み★
                    'Insert文項目
                    Insert文 = "insert into JISYFINP4("
                    ' This column list mirrors the JISYFINP3 one with a J4 prefix: NENDO, TCD and
                    ' HCD, then 135 data columns.
                    Insert文 += "  NENDO"
                    Insert文 += " ,TCD"
                    Insert文 += " ,HCD"
                    ' J401001 to J401015 are the block seeded with null; every later block is
                    ' seeded with 0.
                    Insert文 += " ,J401001"
                    Insert文 += " ,J401002"
                    Insert文 += " ,J401003"
                    Insert文 += " ,J401004"
                    Insert文 += " ,J401005"
                    Insert文 += " ,J401006"
                    Insert文 += " ,J401007"
                    Insert文 += " ,J401008"
                    Insert文 += " ,J401009"
                    Insert文 += " ,J401010"
                    Insert文 += " ,J401011"
                    Insert文 += " ,J401012"
                    Insert文 += " ,J401013"
                    Insert文 += " ,J401014"
                    Insert文 += " ,J401015"
                    ' From J401101 onward, each column receives 0 in the value list.
                    Insert文 += " ,J401101"
                    Insert文 += " ,J401102"
                    Insert文 += " ,J401103"
                    Insert文 += " ,J401104"
                    Insert文 += " ,J401105"
                    Insert文 += " ,J401106"
                    Insert文 += " ,J401107"
                    Insert文 += " ,J401108"
                    Insert文 += " ,J401109"
                    Insert文 += " ,J401110"
                    Insert文 += " ,J401111"
                    Insert文 += " ,J401112"
                    Insert文 += " ,J401113"
                    Insert文 += " ,J401114"
                    Insert文 += " ,J401115"
                    Insert文 += " ,J401201"
                    Insert文 += " ,J401202"
                    Insert文 += " ,J401203"
                    Insert文 += " ,J401204"
                    Insert文 += " ,J401205"
                    Insert文 += " ,J401206"
                    Insert文 += " ,J401207"
                    Insert文 += " ,J401208"
                    Insert文 += " ,J401209"
                    Insert文 += " ,J401210"
                    Insert文 += " ,J401211"
                    Insert文 += " ,J401212"
                    Insert文 += " ,J401213"
                    Insert文 += " ,J401214"
                    Insert文 += " ,J401215"
                    Insert文 += " ,J401301"
                    Insert文 += " ,J401302"
                    Insert文 += " ,J401303"
                    Insert文 += " ,J401304"
                    Insert文 += " ,J401305"
                    Insert文 += " ,J401306"
                    Insert文 += " ,J401307"
                    Insert文 += " ,J401308"
                    Insert文 += " ,J401309"
                    Insert文 += " ,J401310"
                    Insert文 += " ,J401311"
                    Insert文 += " ,J401312"
                    Insert文 += " ,J401313"
                    Insert文 += " ,J401314"
                    Insert文 += " ,J401315"
                    Insert文 += " ,J401401"
                    Insert文 += " ,J401402"
                    Insert文 += " ,J401403"
                    Insert文 += " ,J401404"
                    Insert文 += " ,J401405"
                    Insert文 += " ,J401406"
                    Insert文 += " ,J401407"
                    Insert文 += " ,J401408"
                    Insert文 += " ,J401409"
                    Insert文 += " ,J401410"
                    Insert文 += " ,J401411"
                    Insert文 += " ,J401412"
                    Insert文 += " ,J401413"
                    Insert文 += " ,J401414"
                    Insert文 += " ,J401415"
                    Insert文 += " ,J401501"
                    Insert文 += " ,J401502"
                    Insert文 += " ,J401503"
                    Insert文 += " ,J401504"
                    Insert文 += " ,J401505"
                    Insert文 += " ,J401506"
                    Insert文 += " ,J401507"
                    Insert文 += " ,J401508"
                    Insert文 += " ,J401509"
                    Insert文 += " ,J401510"
                    Insert文 += " ,J401511"
                    Insert文 += " ,J401512"
                    Insert文 += " ,J401513"
                    Insert文 += " ,J401514"
                    Insert文 += " ,J401515"
                    ' As in JISYFINP3, there is no J4016xx block; J4015xx is followed directly by
                    ' J4017xx.
                    Insert文 += " ,J401701"
                    Insert文 += " ,J401702"
                    Insert文 += " ,J401703"
                    Insert文 += " ,J401704"
                    Insert文 += " ,J401705"
                    Insert文 += " ,J401706"
                    Insert文 += " ,J401707"
                    Insert文 += " ,J401708"
                    Insert文 += " ,J401709"
                    Insert文 += " ,J401710"
                    Insert文 += " ,J401711"
                    Insert文 += " ,J401712"
                    Insert文 += " ,J401713"
                    Insert文 += " ,J401714"
                    Insert文 += " ,J401715"
                    Insert文 += " ,J401801"
                    Insert文 += " ,J401802"
                    Insert文 += " ,J401803"
                    Insert文 += " ,J401804"
                    Insert文 += " ,J401805"
                    Insert文 += " ,J401806"
                    Insert文 += " ,J401807"
                    Insert文 += " ,J401808"
                    Insert文 += " ,J401809"
                    Insert文 += " ,J401810"
                    Insert文 += " ,J401811"
                    Insert文 += " ,J401812"
                    Insert文 += " ,J401813"
                    Insert文 += " ,J401814"
                    Insert文 += " ,J401815"
                    Insert文 += " ,J401901"
                    Insert文 += " ,J401902"
                    Insert文 += " ,J401903"
                    Insert文 += " ,J401904"
                    Insert文 += " ,J401905"
                    Insert文 += " ,J401906"
                    Insert文 += " ,J401907"
                    Insert文 += " ,J401908"
                    Insert文 += " ,J401909"
                    Insert文 += " ,J401910"
                    Insert文 += " ,J401911"
                    Insert文 += " ,J401912"
                    Insert文 += " ,J401913"
                    Insert文 += " ,J401914"
                    Insert文 += " ,J401915"
                    ' 138 columns are listed here; the values below must match them in count and
                    ' order.
                    Insert文 += ")"

                    ' The value text starts here. NENDO is quoted, while TCD and HCD go in
                    ' unquoted through ToString.
                    Insert文 += " values("

                    'NENDO
                    Insert文 += " '" + SFSREADER("tb1_NENDO") + "'"

                    'TCD
                    Insert文 += "," + SFSREADER("tb1_TCD").ToString

                    'HCD
                    Insert文 += "," + SFSREADER("tb1_HCD").ToString

                    '    J401001
                    Insert文 += ",null"
                    '    J401002
                    Insert文 += ",null"
                    '    J401003
                    Insert文 += ",null"
                    '    J401004
                    Insert文 += ",null"
                    '    J401005
                    Insert文 += ",null"
                    '    J401006
                    Insert文 += ",null"
                    '    J401007
                    Insert文 += ",null"
                    '    J401008
                    Insert文 += ",null"
                    '    J401009
                    Insert文 += ",null"
                    '    J401010
                    Insert文 += ",null"
                    '    J401011
                    Insert文 += ",null"
                    '    J401012
                    Insert文 += ",null"
                    '    J401013
                    Insert文 += ",null"
                    '    J401014
                    Insert文 += ",null"
                    '    J401015
                    Insert文 += ",null"
                    '    J401101
                    Insert文 += ",0"
                    '    J401102
                    Insert文 += ",0"
                    '    J401103
                    Insert文 += ",0"
                    '    J401104
                    Insert文 += ",0"
                    '    J401105
                    Insert文 += ",0"
                    '    J401106
                    Insert文 += ",0"
                    '    J401107
                    Insert文 += ",0"
                    '    J401108
                    Insert文 += ",0"
                    '    J401109
                    Insert文 += ",0"
                    '    J401110
                    Insert文 += ",0"
                    '    J401111
                    Insert文 += ",0"
                    '    J401112
                    Insert文 += ",0"
                    '    J401113
                    Insert文 += ",0"
                    '    J401114
                    Insert文 += ",0"
                    '    J401115
                    Insert文 += ",0"
                    '    J401201
                    Insert文 += ",0"
                    '    J401202
                    Insert文 += ",0"
                    '    J401203
                    Insert文 += ",0"
                    '    J401204
                    Insert文 += ",0"
                    '    J401205
                    Insert文 += ",0"
                    '    J401206
                    Insert文 += ",0"
                    '    J401207
                    Insert文 += ",0"
                    '    J401208
                    Insert文 += ",0"
                    '    J401209
                    Insert文 += ",0"
                    '    J401210
                    Insert文 += ",0"
                    '    J401211
                    Insert文 += ",0"
                    '    J401212
                    Insert文 += ",0"
                    '    J401213
                    Insert文 += ",0"
                    '    J401214
                    Insert文 += ",0"
                    '    J401215
                    Insert文 += ",0"
                    '    J401301
                    Insert文 += ",0"
                    '    J401302
                    Insert文 += ",0"
                    '    J401303
                    Insert文 += ",0"
                    '    J401304
                    Insert文 += ",0"
                    '    J401305
                    Insert文 += ",0"
                    '    J401306
                    Insert文 += ",0"
                    '    J401307
                    Insert文 += ",0"
                    '    J401308
                    Insert文 += ",0"
                    '    J401309
                    Insert文 += ",0"
                    '    J401310
                    Insert文 += ",0"
                    '    J401311
                    Insert文 += ",0"
                    '    J401312
                    Insert文 += ",0"
                    '    J401313
                    Insert文 += ",0"
                    '    J401314
                    Insert文 += ",0"
                    '    J401315
                    Insert文 += ",0"
                    '    J401401
                    Insert文 += ",0"
                    '    J401402
                    Insert文 += ",0"
                    '    J401403
                    Insert文 += ",0"
                    '    J401404
                    Insert文 += ",0"
                    '    J401405
                    Insert文 += ",0"
                    '    J401406
                    Insert文 += ",0"
                    '    J401407
                    Insert文 += ",0"
                    '    J401408
                    Insert文 += ",0"
                    '    J401409
                    Insert文 += ",0"
                    '    J401410
                    Insert文 += ",0"
                    '    J401411
                    Insert文 += ",0"
                    '    J401412
                    Insert文 += ",0"
                    '    J401413
                    Insert文 += ",0"
                    '    J401414
                    Insert文 += ",0"
                    '    J401415
                    Insert文 += ",0"
                    '    J401501
                    Insert文 += ",0"
                    '    J401502
                    Insert文 += ",0"
                    '    J401503
                    Insert文 += ",0"
                    '    J401504
                    Insert文 += ",0"
                    '    J401505
                    Insert文 += ",0"
                    '    J401506
                    Insert文 += ",0"
                    '    J401507
                    Insert文 += ",0"
                    '    J401508
                    Insert文 += ",0"
                    '    J401509
                    Insert文 += ",0"
                    '    J401510
                    Insert文 += ",0"
                    '    J401511
                    Insert文 += ",0"
                    '    J401512
                    Insert文 += ",0"
                    '    J401513
                    Insert文 += ",0"
                    '    J401514
                    Insert文 += ",0"
                    '    J401515
                    Insert文 += ",0"
                    '    J401701
                    Insert文 += ",0"
                    '    J401702
                    Insert文 += ",0"
                    '    J401703
                    Insert文 += ",0"
                    '    J401704
                    Insert文 += ",0"
                    '    J401705
                    Insert文 += ",0"
                    '    J401706
                    Insert文 += ",0"
                    '    J401707
                    Insert文 += ",0"
                    '    J401708
                    Insert文 += ",0"
                    '    J401709
                    Insert文 += ",0"
                    '    J401710
                    Insert文 += ",0"
                    '    J401711
                    Insert文 += ",0"
                    '    J401712
                    Insert文 += ",0"
                    '    J401713
                    Insert文 += ",0"
                    '    J401714
                    Insert文 += ",0"
                    '    J401715
                    Insert文 += ",0"
                    '    J401801
                    Insert文 += ",0"
                    '    J401802
                    Insert文 += ",0"
                    '    J401803
                    Insert文 += ",0"
                    '    J401804
                    Insert文 += ",0"
                    '    J401805
                    Insert文 += ",0"
                    '    J401806
                    Insert文 += ",0"
                    '    J401807
                    Insert文 += ",0"
                    '    J401808
                    Insert文 += ",0"
                    '    J401809
                    Insert文 += ",0"
                    '    J401810
                    Insert文 += ",0"
                    '    J401811
                    Insert文 += ",0"
                    '    J401812
                    Insert文 += ",0"
                    '    J401813
                    Insert文 += ",0"
                    '    J401814
                    Insert文 += ",0"
                    '    J401815
                    Insert文 += ",0"
                    '    J401901
                    Insert文 += ",0"
                    '    J401902
                    Insert文 += ",0"
                    '    J401903
                    Insert文 += ",0"
                    '    J401904
                    Insert文 += ",0"
                    '    J401905
                    Insert文 += ",0"
                    '    J401906
                    Insert文 += ",0"
                    '    J401907
                    Insert文 += ",0"
                    '    J401908
                    Insert文 += ",0"
                    '    J401909
                    Insert文 += ",0"
                    '    J401910
                    Insert文 += ",0"
                    '    J401911
                    Insert文 += ",0"
                    '    J401912
                    Insert文 += ",0"
                    '    J401913
                    Insert文 += ",0"
                    '    J401914
                    Insert文 += ",0"
                    '    J401915
                    Insert文 += ",0"

                    ' Three keys, fifteen nulls and 120 zeros close the 138-value list.
                    Insert文 += ");"

                    'SQLの発行
                    db.ExecuteSql(Insert文, -1)

                End While

            End If


            ' Set only after every selected row has been inserted into JISYFINP4.
            J07035FS4 = True

        Catch ex As Exception
            ' The method-name prefix marks this as a JISYFINP4 failure, and the inner exception
            ' keeps the original cause.
            Throw New Exception("J07035FS4 " & ex.Message, ex)
        Finally
            '後処理
            If SFSREADER IsNot Nothing Then
                ' Closes the reader on both the success path and the exception path.
                SFSREADER.Dispose()
            End If

        End Try

    End Function

#End Region

End Class
