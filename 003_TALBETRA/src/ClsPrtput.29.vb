' Rebuilds two work tables, JISYFINP3 and JISYFINP4, so that each holds one blank row for every
' selected record of JISY08F221. Each function first empties its table. It then reads NENDO, TCD
' and HCD for the records matching the year, the TCD value and either a single HCD or every HCD
' flagged in 保険者マスタ. For each record it inserts one row whose J-columns are preset to null or
' zero. Both functions read the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ instead of
' taking them as parameters, so these must hold the wanted values before either call. The two
' functions do not depend on each other and differ only in target table and the J3/J4 column
' prefix; each returns True on success and otherwise throws.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Clears JISYFINP3 and refills it with one row per matching JISY08F221 record. g選択 picks the
    ''' filter: 0 keeps only the record whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every HCD whose
    ''' 保険者マスタ row has SEL = 1. Any other value, such as 2, turns the where clause into '2 = 0' and
    ''' '2= 1', so both branches are false. In that case the table is left empty and the function
    ''' still returns True.
    ''' </summary>
    Public Function J07021FS3(g選択 As Integer) As Boolean
        ' Declared before the Try so the Finally block can reach it. It stays Nothing if the
        ' delete throws before the select has run, which is why Finally tests it before disposing.
        Dim dr As OdbcDataReader = Nothing
        ' Starts as False, but every way out of the function either sets True first or throws from
        ' the Catch. Callers therefore get True or an exception, never a False return.
        J07021FS3 = False
        ' The delete has no where clause, so every row goes. After the function the table holds
        ' only this run's rows, and rows from an earlier year, TCD or HCD selection do not
        ' survive.
        Dim str_del As String = "delete from JISYFINP3;"
        ' Only the three key columns are read. The aliases tb1_NENDO, tb1_TCD and tb1_HCD are the
        ' names the insert loop looks up on the reader, so renaming one here needs the same change
        ' in the loop.
        Dim str_sel As String = "select "
        str_sel = str_sel + " tb1.NENDO as tb1_NENDO"
        str_sel = str_sel + ",tb1.TCD as tb1_TCD"
        str_sel = str_sel + ",tb1.HCD as tb1_HCD"
        ' The where clause holds a correlated subquery that looks up 保険者マスタ by the current
        ' record's own TCD and HCD. When no master row exists it yields null, the comparison with
        ' 1 is not true, and under g選択 = 1 that record is dropped.
        str_sel = str_sel + " from JISY08F221 as tb1"
        ' The filter is spliced in as text: NENDO is quoted as a string, while TCD, HCD and g選択
        ' are written bare. With g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5, the middle reads (tb1.HCD = 5 and 0
        ' = 0) or (... = 1 and 0= 1), so only HCD 5 passes. With g選択 = 1 the first branch becomes
        ' 1 = 0, so only records flagged SEL = 1 pass. Every record must also have HCD between 001
        ' and 887 and DIV = 1.
        str_sel = str_sel + "  where tb1.NENDO = " + " '" + gﾈﾝﾄﾞ + "'" +
            " " + " and " + " " + "tb1.TCD = " + " " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + " " +
            " and " + " (" + "(tb1.HCD = " + " " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + " " +
            " and " + "  " + g選択.ToString() + " = " + "0" + ")" +
            " or " +
            "( " +
              "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " +
              " = " + "1" + " " +
              " and " + "  " +
              g選択.ToString() + "= " + "1" + ")" +
            ")" +
            " " + " and " + " tb1.HCD between " + "001" + " and " + "887" +
            " " + " and " + " tb1.DIV = " + "1"


        ' Every database step, meaning the delete, the select and each insert, sits inside this
        ' Try. A failure at any of them is rewrapped by the Catch below.
        Try
            'データセット作成
            db.ExecuteSql(str_del, -1)

            ' The delete has already run when the select starts. If the select or a later insert
            ' fails, the table is left empty or only partly filled, and no step in this function
            ' brings the earlier rows back.
            dr = db.ExecuteSql2(str_sel, -1)

            ' When the select matches nothing the loop is skipped. The function then returns True
            ' with JISYFINP3 empty.
            If dr.HasRows Then
                ' Each row read produces exactly one insert, so JISYFINP3 ends with as many rows
                ' as the select returned.
                While dr.Read

                    ' The whole statement is rebuilt for every record. Only the three key values
                    ' differ between iterations; the column list and the preset values are the
                    ' same each time.
                    Dim str_ins As String = "insert into JISYFINP3("
                    ' The column list is the three keys plus 135 J-columns. Each J-column name is
                    ' J301, then a group digit (0 to 5 and 7 to 9, nine groups), then an item
                    ' number 01 to 15. That gives 9 × 15 = 135, so 138 names in all.
                    str_ins = str_ins & " " & " NENDO"
                    str_ins = str_ins & " ," & "TCD"
                    str_ins = str_ins & " ," & "HCD"
                    str_ins = str_ins & " ," & "J301001"
                    str_ins = str_ins & " ," & "J301002"
                    str_ins = str_ins & " ," & "J301003"
                    str_ins = str_ins & " ," & "J301004"
                    str_ins = str_ins & " ," & "J301005"
                    str_ins = str_ins & " ," & "J301006"
                    str_ins = str_ins & " ," & "J301007"
                    str_ins = str_ins & " ," & "J301008"
                    str_ins = str_ins & " ," & "J301009"
                    str_ins = str_ins & " ," & "J301010"
                    str_ins = str_ins & " ," & "J301011"
                    str_ins = str_ins & " ," & "J301012"
                    str_ins = str_ins & " ," & "J301013"
                    str_ins = str_ins & " ," & "J301014"
                    str_ins = str_ins & " ," & "J301015"
                    ' Group digit 1 starts here. This group and every later one receive 0 in the
                    ' values list, unlike group 0 above, which receives null.
                    str_ins = str_ins & " ," & "J301101"
                    str_ins = str_ins & " ," & "J301102"
                    str_ins = str_ins & " ," & "J301103"
                    str_ins = str_ins & " ," & "J301104"
                    str_ins = str_ins & " ," & "J301105"
                    str_ins = str_ins & " ," & "J301106"
                    str_ins = str_ins & " ," & "J301107"
                    str_ins = str_ins & " ," & "J301108"
                    str_ins = str_ins & " ," & "J301109"
                    str_ins = str_ins & " ," & "J301110"
                    str_ins = str_ins & " ," & "J301111"
                    str_ins = str_ins & " ," & "J301112"
                    str_ins = str_ins & " ," & "J301113"
                    str_ins = str_ins & " ," & "J301114"
                    str_ins = str_ins & " ," & "J301115"
                    str_ins = str_ins & " ," & "J301201"
                    str_ins = str_ins & " ," & "J301202"
                    str_ins = str_ins & " ," & "J301203"
                    str_ins = str_ins & " ," & "J301204"
                    str_ins = str_ins & " ," & "J301205"
                    str_ins = str_ins & " ," & "J301206"
                    str_ins = str_ins & " ," & "J301207"
                    str_ins = str_ins & " ," & "J301208"
                    str_ins = str_ins & " ," & "J301209"
                    str_ins = str_ins & " ," & "J301210"
                    str_ins = str_ins & " ," & "J301211"
                    str_ins = str_ins & " ," & "J301212"
                    str_ins = str_ins & " ," & "J301213"
                    str_ins = str_ins & " ," & "J301214"
                    str_ins = str_ins & " ," & "J301215"
                    str_ins = str_ins & " ," & "J301301"
                    str_ins = str_ins & " ," & "J301302"
                    str_ins = str_ins & " ," & "J301303"
                    str_ins = str_ins & " ," & "J301304"
                    str_ins = str_ins & " ," & "J301305"
                    str_ins = str_ins & " ," & "J301306"
                    str_ins = str_ins & " ," & "J301307"
                    str_ins = str_ins & " ," & "J301308"
                    str_ins = str_ins & " ," & "J301309"
                    str_ins = str_ins & " ," & "J301310"
                    str_ins = str_ins & " ," & "J301311"
                    str_ins = str_ins & " ," & "J301312"
                    str_ins = str_ins & " ," & "J301313"
                    str_ins = str_ins & " ," & "J301314"
                    str_ins = str_ins & " ," & "J301315"
                    str_ins = str_ins & " ," & "J301401"
                    str_ins = str_ins & " ," & "J301402"
                    str_ins = str_ins & " ," & "J301403"
                    str_ins = str_ins & " ," & "J301404"
                    str_ins = str_ins & " ," & "J301405"
                    str_ins = str_ins & " ," & "J301406"
                    str_ins = str_ins & " ," & "J301407"
                    str_ins = str_ins & " ," & "J301408"
                    str_ins = str_ins & " ," & "J301409"
                    str_ins = str_ins & " ," & "J301410"
                    str_ins = str_ins & " ," & "J301411"
                    str_ins = str_ins & " ," & "J301412"
                    str_ins = str_ins & " ," & "J301413"
                    str_ins = str_ins & " ," & "J301414"
                    str_ins = str_ins & " ," & "J301415"
                    str_ins = str_ins & " ," & "J301501"
                    str_ins = str_ins & " ," & "J301502"
                    str_ins = str_ins & " ," & "J301503"
                    str_ins = str_ins & " ," & "J301504"
                    str_ins = str_ins & " ," & "J301505"
                    str_ins = str_ins & " ," & "J301506"
                    str_ins = str_ins & " ," & "J301507"
                    str_ins = str_ins & " ," & "J301508"
                    str_ins = str_ins & " ," & "J301509"
                    str_ins = str_ins & " ," & "J301510"
                    str_ins = str_ins & " ," & "J301511"
                    str_ins = str_ins & " ," & "J301512"
                    str_ins = str_ins & " ," & "J301513"
                    str_ins = str_ins & " ," & "J301514"
                    str_ins = str_ins & " ," & "J301515"
                    ' The column list goes from group 5 straight to group 7. The value blocks
                    ' below follow the same order, so a column added anywhere here needs its value
                    ' at the matching position there.
                    str_ins = str_ins & " ," & "J301701"
                    str_ins = str_ins & " ," & "J301702"
                    str_ins = str_ins & " ," & "J301703"
                    str_ins = str_ins & " ," & "J301704"
                    str_ins = str_ins & " ," & "J301705"
                    str_ins = str_ins & " ," & "J301706"
                    str_ins = str_ins & " ," & "J301707"
                    str_ins = str_ins & " ," & "J301708"
                    str_ins = str_ins & " ," & "J301709"
                    str_ins = str_ins & " ," & "J301710"
                    str_ins = str_ins & " ," & "J301711"
                    str_ins = str_ins & " ," & "J301712"
                    str_ins = str_ins & " ," & "J301713"
                    str_ins = str_ins & " ," & "J301714"
                    str_ins = str_ins & " ," & "J301715"
                    str_ins = str_ins & " ," & "J301801"
                    str_ins = str_ins & " ," & "J301802"
                    str_ins = str_ins & " ," & "J301803"
                    str_ins = str_ins & " ," & "J301804"
                    str_ins = str_ins & " ," & "J301805"
                    str_ins = str_ins & " ," & "J301806"
                    str_ins = str_ins & " ," & "J301807"
                    str_ins = str_ins & " ," & "J301808"
                    str_ins = str_ins & " ," & "J301809"
                    str_ins = str_ins & " ," & "J301810"
                    str_ins = str_ins & " ," & "J301811"
                    str_ins = str_ins & " ," & "J301812"
                    str_ins = str_ins & " ," & "J301813"
                    str_ins = str_ins & " ," & "J301814"
                    str_ins = str_ins & " ," & "J301815"
                    str_ins = str_ins & " ," & "J301901"
                    str_ins = str_ins & " ," & "J301902"
                    str_ins = str_ins & " ," & "J301903"
                    str_ins = str_ins & " ," & "J301904"
                    str_ins = str_ins & " ," & "J301905"
                    str_ins = str_ins & " ," & "J301906"
                    str_ins = str_ins & " ," & "J301907"
                    str_ins = str_ins & " ," & "J301908"
                    str_ins = str_ins & " ," & "J301909"
                    str_ins = str_ins & " ," & "J301910"
                    str_ins = str_ins & " ," & "J301911"
                    str_ins = str_ins & " ," & "J301912"
                    str_ins = str_ins & " ," & "J301913"
                    str_ins = str_ins & " ," & "J301914"
                    str_ins = str_ins & " ," & "J301915"
                    ' Closes the column list. Its 138 names must line up one-to-one with the 138
                    ' values that follow, because the insert pairs columns and values by position
                    ' only.
                    str_ins = str_ins & ")"

                    ' Values come in the same order as the columns: the three keys, then 15 nulls
                    ' for group 0, then eight blocks of 15 zeros for groups 1 to 5 and 7 to 9 (3 +
                    ' 15 + 8 × 15 = 138).
                    str_ins = str_ins & " values("
                    ' NENDO is wrapped in single quotes as text, the same way the select compares
                    ' it. TCD and HCD below are written bare, as they are in the where clause.
                    str_ins = str_ins + (" '" + dr("tb1_NENDO") + "'")
                    ' ToString gives the text form of the reader's value so it can be appended to
                    ' the SQL. It goes in unquoted, matching the bare TCD comparison in the
                    ' select.
                    str_ins = str_ins & "," & dr("tb1_TCD").ToString()
                    str_ins = str_ins & "," & dr("tb1_HCD").ToString()
                    ' Items J301001 to J301015 are stored as null rather than 0, which keeps group
                    ' 0 distinguishable from the zeroed groups that follow.
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"

                    ' Group 1, J301101 to J301115, begins at 0.
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    ' Group 2, J301201 to J301215, also begins at 0.
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    ' Group 4, J301401 to J301415, zero-filled like the groups before it.
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    ' Group 7, J301701 to J301715. Like the column list, the values move from the
                    ' group 5 block straight to this one.
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    ' Group 9, J301901 to J301915, is the last block of zeros.
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    ' After this closing parenthesis the value count must still be 138. A miscount
                    ' makes the insert fail, and the Catch then reports it under the J07021FS3
                    ' name.
                    str_ins = str_ins & ");"

                    ' One insert call is made per record while the reader is still open on the
                    ' select. The target is JISYFINP3, not the table being read.
                    db.ExecuteSql(str_ins, -1)
                End While
            End If

            ' Reached only after every selected record has been inserted without an exception.
            J07021FS3 = True

            ' Exit Function leaves the Try with the result already set. The Finally block still
            ' runs on the way out and disposes the reader.
            Exit Function
        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message gets the function
            ' name in front. For example, a failed insert with message X surfaces as "J07021FS3
            ' X". Rows already deleted or inserted are not undone here.
            Throw New Exception("J07021FS3 " + ex.Message, ex)
        Finally
            ' Runs on success and failure alike. The reader is released even when an insert throws
            ' partway through the loop.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Follows the same procedure as J07021FS3, but fills JISYFINP4 and uses J4-prefixed columns.
    ''' The select text is identical, so with the same g選択 and shared values both tables receive
    ''' rows for exactly the same records.
    ''' </summary>
    Public Function J07021FS4(g選択 As Integer) As Boolean
        ' Kept outside the Try so that Finally can see it. It remains Nothing if the delete throws
        ' before the select runs.
        Dim dr As OdbcDataReader = Nothing
        ' Only ever seen by a caller as True, because every failure leaves through the rethrow in
        ' the Catch.
        J07021FS4 = False

        ' Empties JISYFINP4 completely. This does not touch JISYFINP3, so calling only one of the
        ' two functions leaves the other table as it was.
        Dim str_del As String = "delete from JISYFINP4;"
        Dim str_sel As String = "select "
        ' The tb1_ aliases defined here are the names the loop below reads from the reader.
        str_sel = str_sel + " tb1.NENDO as tb1_NENDO"
        str_sel = str_sel + ",tb1.TCD as tb1_TCD"
        str_sel = str_sel + ",tb1.HCD as tb1_HCD"
        str_sel = str_sel + " from JISY08F221 as tb1"
        ' Because the range test is joined to the rest with and, it applies in both modes. For
        ' example, with g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888, the first branch matches HCD 888, but the
        ' between 001 and 887 test rejects it and the table stays empty. DIV = 1 is required in
        ' the same way.
        str_sel = str_sel + "  where tb1.NENDO = " + " '" + gﾈﾝﾄﾞ + "'" +
            " " + " and " + " " + "tb1.TCD = " + " " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + " " +
            " and " + " (" + "(tb1.HCD = " + " " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + " " +
            " and " + "  " + g選択.ToString() + " = " + "0" + ")" +
            " or " +
            "( " +
              "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " +
              " = " + "1" + " " +
              " and " + "  " +
              g選択.ToString() + "= " + "1" + ")" +
            ")" +
            " " + " and " + " tb1.HCD between " + "001" + " and " + "887" +
            " " + " and " + " tb1.DIV = " + "1"


        ' As in J07021FS3, the delete, the select and every insert run under this one Try.
        Try
            'データセット作成
            db.ExecuteSql(str_del, -1)

            ' The reader supplies the keys for every insert below. It is disposed only in the
            ' Finally block.
            dr = db.ExecuteSql2(str_sel, -1)

            ' An empty result leaves JISYFINP4 empty, and this still counts as success.
            If dr.HasRows Then
                While dr.Read

                    ' Rebuilt for each record. The column list never changes; only the key values
                    ' vary.
                    Dim str_ins As String = "insert into JISYFINP4("
                    str_ins = str_ins & " " & " NENDO"
                    str_ins = str_ins & " ," & "TCD"
                    str_ins = str_ins & " ," & "HCD"
                    ' Names follow J401, a group digit and an item 01 to 15. Group 0 (J401001 to
                    ' J401015) comes first and is the only group later given null.
                    str_ins = str_ins & " ," & "J401001"
                    str_ins = str_ins & " ," & "J401002"
                    str_ins = str_ins & " ," & "J401003"
                    str_ins = str_ins & " ," & "J401004"
                    str_ins = str_ins & " ," & "J401005"
                    str_ins = str_ins & " ," & "J401006"
                    str_ins = str_ins & " ," & "J401007"
                    str_ins = str_ins & " ," & "J401008"
                    str_ins = str_ins & " ," & "J401009"
                    str_ins = str_ins & " ," & "J401010"
                    str_ins = str_ins & " ," & "J401011"
                    str_ins = str_ins & " ," & "J401012"
                    str_ins = str_ins & " ," & "J401013"
                    str_ins = str_ins & " ," & "J401014"
                    str_ins = str_ins & " ," & "J401015"
                    str_ins = str_ins & " ," & "J401101"
                    str_ins = str_ins & " ," & "J401102"
                    str_ins = str_ins & " ," & "J401103"
                    str_ins = str_ins & " ," & "J401104"
                    str_ins = str_ins & " ," & "J401105"
                    str_ins = str_ins & " ," & "J401106"
                    str_ins = str_ins & " ," & "J401107"
                    str_ins = str_ins & " ," & "J401108"
                    str_ins = str_ins & " ," & "J401109"
                    str_ins = str_ins & " ," & "J401110"
                    str_ins = str_ins & " ," & "J401111"
                    str_ins = str_ins & " ," & "J401112"
                    str_ins = str_ins & " ," & "J401113"
                    str_ins = str_ins & " ," & "J401114"
                    str_ins = str_ins & " ," & "J401115"
                    str_ins = str_ins & " ," & "J401201"
                    str_ins = str_ins & " ," & "J401202"
                    str_ins = str_ins & " ," & "J401203"
                    str_ins = str_ins & " ," & "J401204"
                    str_ins = str_ins & " ," & "J401205"
                    str_ins = str_ins & " ," & "J401206"
                    str_ins = str_ins & " ," & "J401207"
                    str_ins = str_ins & " ," & "J401208"
                    str_ins = str_ins & " ," & "J401209"
                    str_ins = str_ins & " ," & "J401210"
                    str_ins = str_ins & " ," & "J401211"
                    str_ins = str_ins & " ," & "J401212"
                    str_ins = str_ins & " ," & "J401213"
                    str_ins = str_ins & " ," & "J401214"
                    str_ins = str_ins & " ," & "J401215"
                    str_ins = str_ins & " ," & "J401301"
                    str_ins = str_ins & " ," & "J401302"
                    str_ins = str_ins & " ," & "J401303"
                    str_ins = str_ins & " ," & "J401304"
                    str_ins = str_ins & " ," & "J401305"
                    str_ins = str_ins & " ," & "J401306"
                    str_ins = str_ins & " ," & "J401307"
                    str_ins = str_ins & " ," & "J401308"
                    str_ins = str_ins & " ," & "J401309"
                    str_ins = str_ins & " ," & "J401310"
                    str_ins = str_ins & " ," & "J401311"
                    str_ins = str_ins & " ," & "J401312"
                    str_ins = str_ins & " ," & "J401313"
                    str_ins = str_ins & " ," & "J401314"
                    str_ins = str_ins & " ," & "J401315"
                    str_ins = str_ins & " ," & "J401401"
                    str_ins = str_ins & " ," & "J401402"
                    str_ins = str_ins & " ," & "J401403"
                    str_ins = str_ins & " ," & "J401404"
                    str_ins = str_ins & " ," & "J401405"
                    str_ins = str_ins & " ," & "J401406"
                    str_ins = str_ins & " ," & "J401407"
                    str_ins = str_ins & " ," & "J401408"
                    str_ins = str_ins & " ," & "J401409"
                    str_ins = str_ins & " ," & "J401410"
                    str_ins = str_ins & " ," & "J401411"
                    str_ins = str_ins & " ," & "J401412"
                    str_ins = str_ins & " ," & "J401413"
                    str_ins = str_ins & " ," & "J401414"
                    str_ins = str_ins & " ," & "J401415"
                    str_ins = str_ins & " ," & "J401501"
                    str_ins = str_ins & " ," & "J401502"
                    str_ins = str_ins & " ," & "J401503"
                    str_ins = str_ins & " ," & "J401504"
                    str_ins = str_ins & " ," & "J401505"
                    str_ins = str_ins & " ," & "J401506"
                    str_ins = str_ins & " ," & "J401507"
                    str_ins = str_ins & " ," & "J401508"
                    str_ins = str_ins & " ," & "J401509"
                    str_ins = str_ins & " ," & "J401510"
                    str_ins = str_ins & " ," & "J401511"
                    str_ins = str_ins & " ," & "J401512"
                    str_ins = str_ins & " ," & "J401513"
                    str_ins = str_ins & " ," & "J401514"
                    str_ins = str_ins & " ," & "J401515"
                    ' Group 7 directly follows group 5 here as well. The value blocks below keep
                    ' this same order.
                    str_ins = str_ins & " ," & "J401701"
                    str_ins = str_ins & " ," & "J401702"
                    str_ins = str_ins & " ," & "J401703"
                    str_ins = str_ins & " ," & "J401704"
                    str_ins = str_ins & " ," & "J401705"
                    str_ins = str_ins & " ," & "J401706"
                    str_ins = str_ins & " ," & "J401707"
                    str_ins = str_ins & " ," & "J401708"
                    str_ins = str_ins & " ," & "J401709"
                    str_ins = str_ins & " ," & "J401710"
                    str_ins = str_ins & " ," & "J401711"
                    str_ins = str_ins & " ," & "J401712"
                    str_ins = str_ins & " ," & "J401713"
                    str_ins = str_ins & " ," & "J401714"
                    str_ins = str_ins & " ," & "J401715"
                    str_ins = str_ins & " ," & "J401801"
                    str_ins = str_ins & " ," & "J401802"
                    str_ins = str_ins & " ," & "J401803"
                    str_ins = str_ins & " ," & "J401804"
                    str_ins = str_ins & " ," & "J401805"
                    str_ins = str_ins & " ," & "J401806"
                    str_ins = str_ins & " ," & "J401807"
                    str_ins = str_ins & " ," & "J401808"
                    str_ins = str_ins & " ," & "J401809"
                    str_ins = str_ins & " ," & "J401810"
                    str_ins = str_ins & " ," & "J401811"
                    str_ins = str_ins & " ," & "J401812"
                    str_ins = str_ins & " ," & "J401813"
                    str_ins = str_ins & " ," & "J401814"
                    str_ins = str_ins & " ," & "J401815"
                    str_ins = str_ins & " ," & "J401901"
                    str_ins = str_ins & " ," & "J401902"
                    str_ins = str_ins & " ," & "J401903"
                    str_ins = str_ins & " ," & "J401904"
                    str_ins = str_ins & " ," & "J401905"
                    str_ins = str_ins & " ," & "J401906"
                    str_ins = str_ins & " ," & "J401907"
                    str_ins = str_ins & " ," & "J401908"
                    str_ins = str_ins & " ," & "J401909"
                    str_ins = str_ins & " ," & "J401910"
                    str_ins = str_ins & " ," & "J401911"
                    str_ins = str_ins & " ," & "J401912"
                    str_ins = str_ins & " ," & "J401913"
                    str_ins = str_ins & " ," & "J401914"
                    str_ins = str_ins & " ," & "J401915"
                    ' The 138 column names close here. They are matched by position with the
                    ' values that follow.
                    str_ins = str_ins & ")"

                    ' The values are the three keys, then 15 nulls, then 120 zeros in eight groups
                    ' of 15, for 138 in total.
                    str_ins = str_ins & " values("
                    ' NENDO is quoted as text. TCD and HCD follow unquoted, as in the where
                    ' clause.
                    str_ins = str_ins + (" '" + dr("tb1_NENDO") + "'")
                    str_ins = str_ins & "," & dr("tb1_TCD").ToString()
                    str_ins = str_ins & "," & dr("tb1_HCD").ToString()
                    ' Nulls for J401001 to J401015.
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"
                    str_ins = str_ins & "," & "null"

                    ' The zeros start with group 1, J401101 to J401115.
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    ' The group 7 block, J401701 to J401715, comes right after the group 5 block.
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"

                    ' Group 9, J401901 to J401915, is the final block.
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    str_ins = str_ins & "," & "0"
                    ' Closes the values list. The total must stay at 138 entries to match the
                    ' columns.
                    str_ins = str_ins & ");"

                    ' One insert call per reader row, made while the reader stays open on the
                    ' select.
                    db.ExecuteSql(str_ins, -1)
                End While
            End If

            ' Set only after the loop has inserted every selected record.
            J07021FS4 = True

            ' Leaves through the Finally block, which disposes the reader.
            Exit Function
        Catch ex As Exception
            ' Failures surface with "J07021FS4 " in front of the original message, and the
            ' original exception becomes InnerException. Rows already deleted or inserted stay as
            ' they are.
            Throw New Exception("J07021FS4 " + ex.Message, ex)
        Finally
            ' Disposes the reader whether the function ends normally or by the rethrow.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

End Class
