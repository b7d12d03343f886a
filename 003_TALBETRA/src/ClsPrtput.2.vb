' Empties one work table and refills it with zero-initialised rows, one per NENDO/TCD/HCD key
' found in JISY08F121. J07011FS3 writes JISYFINP3 and J07011FS4 writes JISYFINP4. Apart from the
' table and the J3/J4 column prefix, the two methods run the same steps: delete everything, select
' the keys for the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then insert one row per key. Both read the
' shared globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the shared db object, so these must be
' set before either is called. The methods touch different target tables, so their call order does
' not matter.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Resets JISYFINP3 so that later steps can update rows that already exist. g選択 selects which
    ''' HCD values get rows: 0 means only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 means every HCD whose 保険者マスタ.SEL is 1.
    ''' Callers get True or an exception, never False.
    ''' </summary>
    Public Function J07011FS3(ByVal g選択 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened.
        Dim OdbcReader As OdbcDataReader = Nothing
        ' This default is replaced by True at the end of the Try. Every failure path leaves by
        ' throwing, so the False value is never what a caller receives.
        J07011FS3 = False

        ' Has no WHERE clause, so it removes rows for every year and every TCD, not just those
        ' about to be rebuilt.
        Dim WORD1 As String = "delete from JISYFINP3;"

        Dim WORD As String
        ' Only the three key columns are selected. Every other column of the new rows is filled
        ' with a constant below.
        WORD = "select "
        WORD = WORD & " tb1.NENDO as tb1_NENDO"
        WORD = WORD & ",tb1.TCD as tb1_TCD"
        WORD = WORD & ",tb1.HCD as tb1_HCD"

        WORD = WORD & " from JISY08F121 as tb1"
        ' NENDO is compared as a quoted text literal. TCD and HCD are compared unquoted, as
        ' numbers, so the globals are written straight into the SQL text.
        WORD = WORD & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        WORD = WORD & " and" & " " & " tb1.TCD" & " " & "=" & " " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        WORD = WORD & " and" & " "
        ' The outer parentheses keep the two OR alternatives together, so the TCD, HCD-range and
        ' DIV conditions apply to both of them.
        WORD = WORD & " ("
        WORD = WORD & "(tb1.HCD" & " " & "=" & " " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " "
        WORD = WORD & " and" & " "
        ' g選択 is written into the SQL as a literal, so this becomes a constant test that switches
        ' the branch on or off. With g選択 = 0 the text is "0 = 0", which is true, so only rows with
        ' HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass. With 1 the text is "1 = 0", so this branch is always false.
        ' With 2 neither branch is true, and no rows are returned.
        WORD = WORD & " " & " " & "" & g選択.ToString & " " & "=" & " " & 0
        WORD = WORD & ") or ( "
        ' Correlated scalar subquery that reads SEL from the 保険者マスタ row with the same TCD and HCD.
        ' If no such row exists, the subquery yields NULL, the comparison with 1 is not true, and
        ' that HCD is left out. It must match at most one row, or the database rejects the query.
        WORD = WORD & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " " & "and" & "  HCD = tb1.HCD) "
        WORD = WORD & " " & "=" & " " & 1
        WORD = WORD & "  " & "and" & " "
        ' Yields "1= 1" when g選択 is 1, so this branch is active only in that mode. The missing
        ' space before "=" is still valid SQL.
        WORD = WORD & "  " & "" & g選択.ToString & "" & "=" & " " & 1
        WORD = WORD & "))"
        WORD = WORD & "  " & "and" & " "

        '----20160727
        WORD = WORD & " " & "tb1.HCD" & " " & "between" & " " & "001" & " " & "and" & " " & "887"
        ' Also applies to both branches: only rows with DIV = 1 produce output rows.
        WORD = WORD & "  " & "and" & "  " & "tb1.DIV" & " " & "=" & " " & "1"

        Try
            ' The delete runs before the select. If the select or any insert fails afterwards, the
            ' table is left empty or only partly refilled.
            db.ExecuteSql(WORD1, -1)

            ' The reader stays open while the loop below issues one insert per row through the
            ' same db object.
            OdbcReader = db.ExecuteSql2(WORD, -1)

            ' When no key matches, nothing is inserted, the table stays empty, and the method
            ' still returns True.
            If OdbcReader.HasRows Then

                ' One INSERT is built and executed per source row, so the number of JISYFINP3 rows
                ' equals the number of keys the select returned.
                While OdbcReader.Read

                    ' The column list and the value list are built in the same order and matched
                    ' only by position. Adding, removing or reordering a column means making the
                    ' same change among the values below.
                    Dim WORD2 As String = "insert into JISYFINP3("


                    WORD2 = WORD2 & "  NENDO"
                    WORD2 = WORD2 & " ,TCD"
                    WORD2 = WORD2 & " ,HCD"

                    ' Columns come in blocks of fifteen, with suffixes 01 to 15 under block
                    ' numbers 10–15 and 17–19; there is no block 16. That gives 9 × 15 = 135 data
                    ' columns after the three keys.
                    WORD2 = WORD2 & " ,J301001"
                    WORD2 = WORD2 & " ,J301002"
                    WORD2 = WORD2 & " ,J301003"
                    WORD2 = WORD2 & " ,J301004"
                    WORD2 = WORD2 & " ,J301005"
                    WORD2 = WORD2 & " ,J301006"
                    WORD2 = WORD2 & " ,J301007"
                    WORD2 = WORD2 & " ,J301008"
                    WORD2 = WORD2 & " ,J301009"
                    WORD2 = WORD2 & " ,J301010"
                    WORD2 = WORD2 & " ,J301011"
                    WORD2 = WORD2 & " ,J301012"
                    WORD2 = WORD2 & " ,J301013"
                    WORD2 = WORD2 & " ,J301014"
                    WORD2 = WORD2 & " ,J301015"

                    WORD2 = WORD2 & " ,J301101"
                    WORD2 = WORD2 & " ,J301102"
                    WORD2 = WORD2 & " ,J301103"
                    WORD2 = WORD2 & " ,J301104"
                    WORD2 = WORD2 & " ,J301105"
                    WORD2 = WORD2 & " ,J301106"
                    WORD2 = WORD2 & " ,J301107"
                    WORD2 = WORD2 & " ,J301108"
                    WORD2 = WORD2 & " ,J301109"
                    WORD2 = WORD2 & " ,J301110"
                    WORD2 = WORD2 & " ,J301111"
                    WORD2 = WORD2 & " ,J301112"
                    WORD2 = WORD2 & " ,J301113"
                    WORD2 = WORD2 & " ,J301114"
                    WORD2 = WORD2 & " ,J301115"

                    WORD2 = WORD2 & " ,J301201"
                    WORD2 = WORD2 & " ,J301202"
                    WORD2 = WORD2 & " ,J301203"
                    WORD2 = WORD2 & " ,J301204"
                    WORD2 = WORD2 & " ,J301205"
                    WORD2 = WORD2 & " ,J301206"
                    WORD2 = WORD2 & " ,J301207"
                    WORD2 = WORD2 & " ,J301208"
                    WORD2 = WORD2 & " ,J301209"
                    WORD2 = WORD2 & " ,J301210"
                    WORD2 = WORD2 & " ,J301211"
                    WORD2 = WORD2 & " ,J301212"
                    WORD2 = WORD2 & " ,J301213"
                    WORD2 = WORD2 & " ,J301214"
                    WORD2 = WORD2 & " ,J301215"

                    WORD2 = WORD2 & " ,J301301"
                    WORD2 = WORD2 & " ,J301302"
                    WORD2 = WORD2 & " ,J301303"
                    WORD2 = WORD2 & " ,J301304"
                    WORD2 = WORD2 & " ,J301305"
                    WORD2 = WORD2 & " ,J301306"
                    WORD2 = WORD2 & " ,J301307"
                    WORD2 = WORD2 & " ,J301308"
                    WORD2 = WORD2 & " ,J301309"
                    WORD2 = WORD2 & " ,J301310"
                    WORD2 = WORD2 & " ,J301311"
                    WORD2 = WORD2 & " ,J301312"
                    WORD2 = WORD2 & " ,J301313"
                    WORD2 = WORD2 & " ,J301314"
                    WORD2 = WORD2 & " ,J301315"

                    WORD2 = WORD2 & " ,J301401"
                    WORD2 = WORD2 & " ,J301402"
                    WORD2 = WORD2 & " ,J301403"
                    WORD2 = WORD2 & " ,J301404"
                    WORD2 = WORD2 & " ,J301405"
                    WORD2 = WORD2 & " ,J301406"
                    WORD2 = WORD2 & " ,J301407"
                    WORD2 = WORD2 & " ,J301408"
                    WORD2 = WORD2 & " ,J301409"
                    WORD2 = WORD2 & " ,J301410"
                    WORD2 = WORD2 & " ,J301411"
                    WORD2 = WORD2 & " ,J301412"
                    WORD2 = WORD2 & " ,J301413"
                    WORD2 = WORD2 & " ,J301414"
                    WORD2 = WORD2 & " ,J301415"

                    WORD2 = WORD2 & " ,J301501"
                    WORD2 = WORD2 & " ,J301502"
                    WORD2 = WORD2 & " ,J301503"
                    WORD2 = WORD2 & " ,J301504"
                    WORD2 = WORD2 & " ,J301505"
                    WORD2 = WORD2 & " ,J301506"
                    WORD2 = WORD2 & " ,J301507"
                    WORD2 = WORD2 & " ,J301508"
                    WORD2 = WORD2 & " ,J301509"
                    WORD2 = WORD2 & " ,J301510"
                    WORD2 = WORD2 & " ,J301511"
                    WORD2 = WORD2 & " ,J301512"
                    WORD2 = WORD2 & " ,J301513"
                    WORD2 = WORD2 & " ,J301514"
                    WORD2 = WORD2 & " ,J301515"

                    '特定健診受診率
                    WORD2 = WORD2 & " ,J301701"
                    WORD2 = WORD2 & " ,J301702"
                    WORD2 = WORD2 & " ,J301703"
                    WORD2 = WORD2 & " ,J301704"
                    WORD2 = WORD2 & " ,J301705"
                    WORD2 = WORD2 & " ,J301706"
                    WORD2 = WORD2 & " ,J301707"
                    WORD2 = WORD2 & " ,J301708"
                    WORD2 = WORD2 & " ,J301709"
                    WORD2 = WORD2 & " ,J301710"
                    WORD2 = WORD2 & " ,J301711"
                    WORD2 = WORD2 & " ,J301712"
                    WORD2 = WORD2 & " ,J301713"
                    WORD2 = WORD2 & " ,J301714"
                    WORD2 = WORD2 & " ,J301715"

                    '特定保健指導実施率
                    WORD2 = WORD2 & " ,J301801"
                    WORD2 = WORD2 & " ,J301802"
                    WORD2 = WORD2 & " ,J301803"
                    WORD2 = WORD2 & " ,J301804"
                    WORD2 = WORD2 & " ,J301805"
                    WORD2 = WORD2 & " ,J301806"
                    WORD2 = WORD2 & " ,J301807"
                    WORD2 = WORD2 & " ,J301808"
                    WORD2 = WORD2 & " ,J301809"
                    WORD2 = WORD2 & " ,J301810"
                    WORD2 = WORD2 & " ,J301811"
                    WORD2 = WORD2 & " ,J301812"
                    WORD2 = WORD2 & " ,J301813"
                    WORD2 = WORD2 & " ,J301814"
                    WORD2 = WORD2 & " ,J301815"

                    '特定保健指導対象者の減少率
                    WORD2 = WORD2 & " ,J301901"
                    WORD2 = WORD2 & " ,J301902"
                    WORD2 = WORD2 & " ,J301903"
                    WORD2 = WORD2 & " ,J301904"
                    WORD2 = WORD2 & " ,J301905"
                    WORD2 = WORD2 & " ,J301906"
                    WORD2 = WORD2 & " ,J301907"
                    WORD2 = WORD2 & " ,J301908"
                    WORD2 = WORD2 & " ,J301909"
                    WORD2 = WORD2 & " ,J301910"
                    WORD2 = WORD2 & " ,J301911"
                    WORD2 = WORD2 & " ,J301912"
                    WORD2 = WORD2 & " ,J301913"
                    WORD2 = WORD2 & " ,J301914"
                    WORD2 = WORD2 & " ,J301915"

                    ' Closes the column list at 138 names: NENDO, TCD, HCD and the 135 data
                    ' columns.
                    WORD2 = WORD2 & ")"

                    WORD2 = WORD2 & " values("

                    ' NENDO is re-quoted here as it was in the WHERE clause. The + operator on the
                    ' reader value relies on Option Strict Off late binding to build the string.
                    WORD2 += " '" + OdbcReader("tb1_NENDO") + "'"
                    ' TCD and HCD are inserted unquoted, matching how they were compared in the
                    ' select.
                    WORD2 = WORD2 & "," & OdbcReader("tb1_TCD").ToString()
                    WORD2 = WORD2 & "," & OdbcReader("tb1_HCD").ToString()

                    ' The fifteen NULLs line up with the first block, J301001–J301015, which is
                    ' the only block left empty instead of zeroed.
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"

                    ' From here, eight blocks of fifteen ",0" values (120 in all) fill J301101
                    ' through J301915 in the same block order as the column list.
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    '特定健診受診率
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    '特定保健指導実施率
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    '特定保健指導対象者の減少率
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    ' At this point the statement holds 138 values, the same count as the column
                    ' list. A mismatch would make the database reject every insert.
                    WORD2 = WORD2 & ");"

                    ' Each insert is executed as soon as it is built. Rows inserted before a
                    ' failing one are not removed by this method.
                    db.ExecuteSql(WORD2, -1)

                End While
            End If

            ' Set only after the loop finishes without an exception.
            J07011FS3 = True
            ' Exit Function inside the Try still runs the Finally block, so the reader is disposed
            ' on success too.
            Exit Function
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so a caller can tell which of the two table builders failed.
            Throw New Exception("J07011FS3 " & ex.Message, ex)
        Finally
            ' Runs on every exit from the Try. It checks for Nothing because ExecuteSql2 may never
            ' have been reached if the delete threw.
            If OdbcReader IsNot Nothing Then OdbcReader.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Follows the same steps as J07011FS3, including the g選択 modes and the HCD and DIV filters,
    ''' but writes to JISYFINP4 and its J4-prefixed columns. The two methods read the same source
    ''' rows, so for one set of globals both tables get the same keys.
    ''' </summary>
    Public Function J07011FS4(ByVal g選択 As Integer) As Boolean
        Dim OdbcReader As OdbcDataReader = Nothing
        J07011FS4 = False

        ' Like the JISYFINP3 delete, this one has no filter and clears the whole table before
        ' refilling.
        Dim WORD1 As String = "delete from JISYFINP4;"

        Dim WORD As String
        WORD = "select "
        WORD = WORD & " tb1.NENDO as tb1_NENDO"
        WORD = WORD & ",tb1.TCD as tb1_TCD"
        WORD = WORD & ",tb1.HCD as tb1_HCD"

        WORD = WORD & " from JISY08F121 as tb1"
        ' NENDO is quoted and TCD is not, just as in the first method's select; both values come
        ' from the shared globals.
        WORD = WORD & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        WORD = WORD & " and" & " " & " tb1.TCD" & " " & "=" & " " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        WORD = WORD & " and" & " "
        WORD = WORD & " ("
        WORD = WORD & "(tb1.HCD" & " " & "=" & " " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " "
        WORD = WORD & " and" & " "
        ' A literal test ("0 = 0" or "1 = 0") that makes the gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ branch active only when
        ' g選択 is 0.
        WORD = WORD & " " & " " & "" & g選択.ToString & " " & "=" & " " & 0
        WORD = WORD & ") or ( "
        ' Looks up SEL in 保険者マスタ for the row's own TCD and HCD. A missing master row gives NULL,
        ' so that HCD is excluded when g選択 is 1.
        WORD = WORD & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " " & "and" & "  HCD = tb1.HCD) "
        WORD = WORD & " " & "=" & " " & 1
        WORD = WORD & "  " & "and" & " "
        ' Becomes "1= 1" only when g選択 is 1. Any value other than 0 or 1 leaves both branches
        ' false.
        WORD = WORD & "  " & "" & g選択.ToString & "" & "=" & " " & 1
        WORD = WORD & "))"
        WORD = WORD & "  " & "and" & " "

        '----20160727
        WORD = WORD & " " & "tb1.HCD" & " " & "between" & " " & "001" & " " & "and" & " " & "887"
        ' DIV = 1 is required in both modes.
        WORD = WORD & "  " & "and" & "  " & "tb1.DIV" & " " & "=" & " " & "1"

        Try
            ' Executed before the select. A later failure leaves JISYFINP4 empty or only partly
            ' filled.
            db.ExecuteSql(WORD1, -1)

            OdbcReader = db.ExecuteSql2(WORD, -1)

            ' An empty result leaves JISYFINP4 empty and still returns True.
            If OdbcReader.HasRows Then

                While OdbcReader.Read

                    ' Columns and values are matched by position only, so any change to one list
                    ' needs the same change to the other.
                    Dim WORD2 As String = "insert into JISYFINP4("

                    WORD2 = WORD2 & "  NENDO"
                    WORD2 = WORD2 & " ,TCD"
                    WORD2 = WORD2 & " ,HCD"

                    ' Nine blocks of fifteen J4 columns, numbered 10–15 and 17–19, with no block
                    ' 16. That is 135 data columns after the three keys.
                    WORD2 = WORD2 & " ,J401001"
                    WORD2 = WORD2 & " ,J401002"
                    WORD2 = WORD2 & " ,J401003"
                    WORD2 = WORD2 & " ,J401004"
                    WORD2 = WORD2 & " ,J401005"
                    WORD2 = WORD2 & " ,J401006"
                    WORD2 = WORD2 & " ,J401007"
                    WORD2 = WORD2 & " ,J401008"
                    WORD2 = WORD2 & " ,J401009"
                    WORD2 = WORD2 & " ,J401010"
                    WORD2 = WORD2 & " ,J401011"
                    WORD2 = WORD2 & " ,J401012"
                    WORD2 = WORD2 & " ,J401013"
                    WORD2 = WORD2 & " ,J401014"
                    WORD2 = WORD2 & " ,J401015"

                    WORD2 = WORD2 & " ,J401101"
                    WORD2 = WORD2 & " ,J401102"
                    WORD2 = WORD2 & " ,J401103"
                    WORD2 = WORD2 & " ,J401104"
                    WORD2 = WORD2 & " ,J401105"
                    WORD2 = WORD2 & " ,J401106"
                    WORD2 = WORD2 & " ,J401107"
                    WORD2 = WORD2 & " ,J401108"
                    WORD2 = WORD2 & " ,J401109"
                    WORD2 = WORD2 & " ,J401110"
                    WORD2 = WORD2 & " ,J401111"
                    WORD2 = WORD2 & " ,J401112"
                    WORD2 = WORD2 & " ,J401113"
                    WORD2 = WORD2 & " ,J401114"
                    WORD2 = WORD2 & " ,J401115"

                    WORD2 = WORD2 & " ,J401201"
                    WORD2 = WORD2 & " ,J401202"
                    WORD2 = WORD2 & " ,J401203"
                    WORD2 = WORD2 & " ,J401204"
                    WORD2 = WORD2 & " ,J401205"
                    WORD2 = WORD2 & " ,J401206"
                    WORD2 = WORD2 & " ,J401207"
                    WORD2 = WORD2 & " ,J401208"
                    WORD2 = WORD2 & " ,J401209"
                    WORD2 = WORD2 & " ,J401210"
                    WORD2 = WORD2 & " ,J401211"
                    WORD2 = WORD2 & " ,J401212"
                    WORD2 = WORD2 & " ,J401213"
                    WORD2 = WORD2 & " ,J401214"
                    WORD2 = WORD2 & " ,J401215"

                    WORD2 = WORD2 & " ,J401301"
                    WORD2 = WORD2 & " ,J401302"
                    WORD2 = WORD2 & " ,J401303"
                    WORD2 = WORD2 & " ,J401304"
                    WORD2 = WORD2 & " ,J401305"
                    WORD2 = WORD2 & " ,J401306"
                    WORD2 = WORD2 & " ,J401307"
                    WORD2 = WORD2 & " ,J401308"
                    WORD2 = WORD2 & " ,J401309"
                    WORD2 = WORD2 & " ,J401310"
                    WORD2 = WORD2 & " ,J401311"
                    WORD2 = WORD2 & " ,J401312"
                    WORD2 = WORD2 & " ,J401313"
                    WORD2 = WORD2 & " ,J401314"
                    WORD2 = WORD2 & " ,J401315"

                    WORD2 = WORD2 & " ,J401401"
                    WORD2 = WORD2 & " ,J401402"
                    WORD2 = WORD2 & " ,J401403"
                    WORD2 = WORD2 & " ,J401404"
                    WORD2 = WORD2 & " ,J401405"
                    WORD2 = WORD2 & " ,J401406"
                    WORD2 = WORD2 & " ,J401407"
                    WORD2 = WORD2 & " ,J401408"
                    WORD2 = WORD2 & " ,J401409"
                    WORD2 = WORD2 & " ,J401410"
                    WORD2 = WORD2 & " ,J401411"
                    WORD2 = WORD2 & " ,J401412"
                    WORD2 = WORD2 & " ,J401413"
                    WORD2 = WORD2 & " ,J401414"
                    WORD2 = WORD2 & " ,J401415"

                    WORD2 = WORD2 & " ,J401501"
                    WORD2 = WORD2 & " ,J401502"
                    WORD2 = WORD2 & " ,J401503"
                    WORD2 = WORD2 & " ,J401504"
                    WORD2 = WORD2 & " ,J401505"
                    WORD2 = WORD2 & " ,J401506"
                    WORD2 = WORD2 & " ,J401507"
                    WORD2 = WORD2 & " ,J401508"
                    WORD2 = WORD2 & " ,J401509"
                    WORD2 = WORD2 & " ,J401510"
                    WORD2 = WORD2 & " ,J401511"
                    WORD2 = WORD2 & " ,J401512"
                    WORD2 = WORD2 & " ,J401513"
                    WORD2 = WORD2 & " ,J401514"
                    WORD2 = WORD2 & " ,J401515"

                    '特定健診受診率
                    WORD2 = WORD2 & " ,J401701"
                    WORD2 = WORD2 & " ,J401702"
                    WORD2 = WORD2 & " ,J401703"
                    WORD2 = WORD2 & " ,J401704"
                    WORD2 = WORD2 & " ,J401705"
                    WORD2 = WORD2 & " ,J401706"
                    WORD2 = WORD2 & " ,J401707"
                    WORD2 = WORD2 & " ,J401708"
                    WORD2 = WORD2 & " ,J401709"
                    WORD2 = WORD2 & " ,J401710"
                    WORD2 = WORD2 & " ,J401711"
                    WORD2 = WORD2 & " ,J401712"
                    WORD2 = WORD2 & " ,J401713"
                    WORD2 = WORD2 & " ,J401714"
                    WORD2 = WORD2 & " ,J401715"

                    '特定保健指導実施率
                    WORD2 = WORD2 & " ,J401801"
                    WORD2 = WORD2 & " ,J401802"
                    WORD2 = WORD2 & " ,J401803"
                    WORD2 = WORD2 & " ,J401804"
                    WORD2 = WORD2 & " ,J401805"
                    WORD2 = WORD2 & " ,J401806"
                    WORD2 = WORD2 & " ,J401807"
                    WORD2 = WORD2 & " ,J401808"
                    WORD2 = WORD2 & " ,J401809"
                    WORD2 = WORD2 & " ,J401810"
                    WORD2 = WORD2 & " ,J401811"
                    WORD2 = WORD2 & " ,J401812"
                    WORD2 = WORD2 & " ,J401813"
                    WORD2 = WORD2 & " ,J401814"
                    WORD2 = WORD2 & " ,J401815"

                    '特定保健指導対象者の減少率
                    WORD2 = WORD2 & " ,J401901"
                    WORD2 = WORD2 & " ,J401902"
                    WORD2 = WORD2 & " ,J401903"
                    WORD2 = WORD2 & " ,J401904"
                    WORD2 = WORD2 & " ,J401905"
                    WORD2 = WORD2 & " ,J401906"
                    WORD2 = WORD2 & " ,J401907"
                    WORD2 = WORD2 & " ,J401908"
                    WORD2 = WORD2 & " ,J401909"
                    WORD2 = WORD2 & " ,J401910"
                    WORD2 = WORD2 & " ,J401911"
                    WORD2 = WORD2 & " ,J401912"
                    WORD2 = WORD2 & " ,J401913"
                    WORD2 = WORD2 & " ,J401914"
                    WORD2 = WORD2 & " ,J401915"

                    ' Closes the list at 138 column names.
                    WORD2 = WORD2 & ")"

                    WORD2 = WORD2 & " values("

                    ' The key values are copied from the current reader row: NENDO quoted, TCD and
                    ' HCD unquoted.
                    WORD2 += " '" + OdbcReader("tb1_NENDO") + "'"
                    WORD2 = WORD2 & "," & OdbcReader("tb1_TCD").ToString()
                    WORD2 = WORD2 & "," & OdbcReader("tb1_HCD").ToString()

                    ' The first block, J401001–J401015, is inserted as NULL; every later block is
                    ' zeroed.
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"
                    WORD2 = WORD2 & ",null"

                    ' Eight blocks of fifteen zeros (120 values) follow, covering J401101 through
                    ' J401915 in column order.
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    '特定健診受診率
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    '特定保健指導実施率
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    '特定保健指導対象者の減少率
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"
                    WORD2 = WORD2 & ",0"

                    ' Closes the value list at 138 values, which must equal the column count
                    ' above.
                    WORD2 = WORD2 & ");"

                    ' One statement per source row, executed immediately while the reader is still
                    ' open.
                    db.ExecuteSql(WORD2, -1)

                End While
            End If

            ' Reached only after every insert has succeeded.
            J07011FS4 = True
            Exit Function
        Catch ex As Exception
            ' Adds this method's name to the message and keeps the cause as InnerException.
            Throw New Exception("J07011FS4 " & ex.Message, ex)
        Finally
            ' Runs on both the success and the failure path. It skips disposal when the reader was
            ' never assigned.
            If OdbcReader IsNot Nothing Then OdbcReader.Dispose()
        End Try

    End Function

End Class
