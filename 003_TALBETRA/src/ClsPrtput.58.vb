' Rebuilds two work tables, JISYFINP3 and JISYFINP4, from key rows read out of JISY08F21A. Each
' function first empties its own table and then selects NENDO, TCD and HCD from JISY08F21A,
' filtered by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and either gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or the SEL flag in 保険者マスタ, with the
' choice made by g選択. For each selected key it inserts one row in which the first fifteen data
' columns are null and every later data column is zero. The g-prefixed values are not declared in
' these functions, so they must be set before either function is called. All SQL text is handed to
' db, and the two functions write to separate tables, so neither depends on the other having run.
Imports System.Data.Odbc
Partial Public Class ClsPrtput

#Region "J07025FS3（JISYFINP3）"
    ''' <summary>
    ''' 【照会】県のみ選択の場合、県のみを登録
    ''' </summary>
    Public Function J07025FS3(ByVal g選択 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader
        ' before a failure; if the delete or the select throws first, there is nothing to dispose.
        Dim myReader1 As OdbcDataReader = Nothing
        ' Becomes True only after every insert has been sent; because the Catch block rethrows, a
        ' caller sees True or an exception, and this function never returns False.
        Dim rtn As Boolean = False
        Dim sql_del As String = Nothing
        Dim sql_sel As String = Nothing
        Dim sql_ins As String = Nothing

        ' There is no WHERE clause, so all rows of JISYFINP3 are removed, including rows for other
        ' gﾈﾝﾄﾞ or gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ values, not only the rows this run will put back.
        sql_del = "delete from JISYFINP3;"

        sql_sel = "select "

        ' The aliases tb1_NENDO, tb1_TCD and tb1_HCD are the names the insert loop reads from
        ' myReader1, so renaming an alias here means changing the matching reader lookup as well.
        sql_sel = sql_sel & " tb1.NENDO as tb1_NENDO"
        sql_sel = sql_sel & ",tb1.TCD as tb1_TCD"
        sql_sel = sql_sel & ",tb1.HCD as tb1_HCD"

        ' Only JISY08F21A supplies rows; 保険者マスタ is used only inside the WHERE clause as a filter
        ' and adds no columns to the result.
        sql_sel = sql_sel & " from JISY08F21A as tb1"
        ' g選択 is placed into the SQL as a literal, so exactly one branch can hold for a row. With
        ' g選択 = 0 the text reads "0 = 0" in the first branch and "0= 1" in the second, so only
        ' rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass. With g選択 = 1 the first branch is false and a
        ' row passes only when 保険者マスタ has SEL = 1 for the same TCD and HCD. Any other value, for
        ' example 2, makes both branches false: no rows are selected, the table stays empty after
        ' the delete, and the function still returns True.
        sql_sel = sql_sel & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" _
                          & " " & " and " _
                          & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                          & " " & " and " _
                          & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                          & " " & " and " _
                          & "  " & g選択.ToString & " = 0" _
                          & ")" _
                          & " or " _
                          & "( " _
                          & "(select SEL from 保険者マスタ where " _
                          & " TCD = tb1.TCD " & " and " _
                          & " HCD = tb1.HCD" & ") " _
                          & " = 1 " & " and " _
                          & "  " & g選択.ToString & "= 1" _
                          & "))" _
                          & " " & " and " _
                          & " tb1.HCD between 001 and 299" _
                          & " " & " and " _
                          & " tb1.DIV = 1"

        ' The delete runs before the select and inserts so that the table holds only rows from
        ' this run. Nothing in this method restores deleted rows: if the select or an insert fails
        ' partway, the table is left empty or partly filled.
        Try
            'JISYFINP削除
            Call db.ExecuteSql(sql_del, -1)

            ' The reader stays open for the whole loop, and each insert is sent to db while it is
            ' still being read; all rows come from this one select.
            myReader1 = db.ExecuteSql2(sql_sel, -1)
            ' With no matching rows the loop is skipped, JISYFINP3 stays empty after the delete,
            ' and the function still reports success.
            If myReader1.HasRows Then
                Do While myReader1.Read

                    ' The statement is rebuilt from scratch on every row; only the three key
                    ' values change between iterations, while the column list and the null and
                    ' zero values stay the same.
                    sql_ins = "insert into JISYFINP3("
                    sql_ins = sql_ins & "  NENDO"
                    sql_ins = sql_ins & " ,TCD"
                    sql_ins = sql_ins & " ,HCD"
                    ' J301001 to J301015 are the fifteen columns that receive null in the values
                    ' list below.
                    sql_ins = sql_ins & " ,J301001"
                    sql_ins = sql_ins & " ,J301002"
                    sql_ins = sql_ins & " ,J301003"
                    sql_ins = sql_ins & " ,J301004"
                    sql_ins = sql_ins & " ,J301005"
                    sql_ins = sql_ins & " ,J301006"
                    sql_ins = sql_ins & " ,J301007"
                    sql_ins = sql_ins & " ,J301008"
                    sql_ins = sql_ins & " ,J301009"
                    sql_ins = sql_ins & " ,J301010"
                    sql_ins = sql_ins & " ,J301011"
                    sql_ins = sql_ins & " ,J301012"
                    sql_ins = sql_ins & " ,J301013"
                    sql_ins = sql_ins & " ,J301014"
                    sql_ins = sql_ins & " ,J301015"
                    ' From J301101 onward the columns run in series 11, 12, 13, 14, 15, 17, 18 and
                    ' 19 with fifteen columns each, and series 16 is not listed. That gives 8 × 15
                    ' = 120 columns, all of which receive 0.
                    sql_ins = sql_ins & " ,J301101"
                    sql_ins = sql_ins & " ,J301102"
                    sql_ins = sql_ins & " ,J301103"
                    sql_ins = sql_ins & " ,J301104"
                    sql_ins = sql_ins & " ,J301105"
                    sql_ins = sql_ins & " ,J301106"
                    sql_ins = sql_ins & " ,J301107"
                    sql_ins = sql_ins & " ,J301108"
                    sql_ins = sql_ins & " ,J301109"
                    sql_ins = sql_ins & " ,J301110"
                    sql_ins = sql_ins & " ,J301111"
                    sql_ins = sql_ins & " ,J301112"
                    sql_ins = sql_ins & " ,J301113"
                    sql_ins = sql_ins & " ,J301114"
                    sql_ins = sql_ins & " ,J301115"
                    sql_ins = sql_ins & " ,J301201"
                    sql_ins = sql_ins & " ,J301202"
                    sql_ins = sql_ins & " ,J301203"
                    sql_ins = sql_ins & " ,J301204"
                    sql_ins = sql_ins & " ,J301205"
                    sql_ins = sql_ins & " ,J301206"
                    sql_ins = sql_ins & " ,J301207"
                    sql_ins = sql_ins & " ,J301208"
                    sql_ins = sql_ins & " ,J301209"
                    sql_ins = sql_ins & " ,J301210"
                    sql_ins = sql_ins & " ,J301211"
                    sql_ins = sql_ins & " ,J301212"
                    sql_ins = sql_ins & " ,J301213"
                    sql_ins = sql_ins & " ,J301214"
                    sql_ins = sql_ins & " ,J301215"
                    sql_ins = sql_ins & " ,J301301"
                    sql_ins = sql_ins & " ,J301302"
                    sql_ins = sql_ins & " ,J301303"
                    sql_ins = sql_ins & " ,J301304"
                    sql_ins = sql_ins & " ,J301305"
                    sql_ins = sql_ins & " ,J301306"
                    sql_ins = sql_ins & " ,J301307"
                    sql_ins = sql_ins & " ,J301308"
                    sql_ins = sql_ins & " ,J301309"
                    sql_ins = sql_ins & " ,J301310"
                    sql_ins = sql_ins & " ,J301311"
                    sql_ins = sql_ins & " ,J301312"
                    sql_ins = sql_ins & " ,J301313"
                    sql_ins = sql_ins & " ,J301314"
                    sql_ins = sql_ins & " ,J301315"
                    sql_ins = sql_ins & " ,J301401"
                    sql_ins = sql_ins & " ,J301402"
                    sql_ins = sql_ins & " ,J301403"
                    sql_ins = sql_ins & " ,J301404"
                    sql_ins = sql_ins & " ,J301405"
                    sql_ins = sql_ins & " ,J301406"
                    sql_ins = sql_ins & " ,J301407"
                    sql_ins = sql_ins & " ,J301408"
                    sql_ins = sql_ins & " ,J301409"
                    sql_ins = sql_ins & " ,J301410"
                    sql_ins = sql_ins & " ,J301411"
                    sql_ins = sql_ins & " ,J301412"
                    sql_ins = sql_ins & " ,J301413"
                    sql_ins = sql_ins & " ,J301414"
                    sql_ins = sql_ins & " ,J301415"
                    sql_ins = sql_ins & " ,J301501"
                    sql_ins = sql_ins & " ,J301502"
                    sql_ins = sql_ins & " ,J301503"
                    sql_ins = sql_ins & " ,J301504"
                    sql_ins = sql_ins & " ,J301505"
                    sql_ins = sql_ins & " ,J301506"
                    sql_ins = sql_ins & " ,J301507"
                    sql_ins = sql_ins & " ,J301508"
                    sql_ins = sql_ins & " ,J301509"
                    sql_ins = sql_ins & " ,J301510"
                    sql_ins = sql_ins & " ,J301511"
                    sql_ins = sql_ins & " ,J301512"
                    sql_ins = sql_ins & " ,J301513"
                    sql_ins = sql_ins & " ,J301514"
                    sql_ins = sql_ins & " ,J301515"
                    sql_ins = sql_ins & " ,J301701"
                    sql_ins = sql_ins & " ,J301702"
                    sql_ins = sql_ins & " ,J301703"
                    sql_ins = sql_ins & " ,J301704"
                    sql_ins = sql_ins & " ,J301705"
                    sql_ins = sql_ins & " ,J301706"
                    sql_ins = sql_ins & " ,J301707"
                    sql_ins = sql_ins & " ,J301708"
                    sql_ins = sql_ins & " ,J301709"
                    sql_ins = sql_ins & " ,J301710"
                    sql_ins = sql_ins & " ,J301711"
                    sql_ins = sql_ins & " ,J301712"
                    sql_ins = sql_ins & " ,J301713"
                    sql_ins = sql_ins & " ,J301714"
                    sql_ins = sql_ins & " ,J301715"
                    sql_ins = sql_ins & " ,J301801"
                    sql_ins = sql_ins & " ,J301802"
                    sql_ins = sql_ins & " ,J301803"
                    sql_ins = sql_ins & " ,J301804"
                    sql_ins = sql_ins & " ,J301805"
                    sql_ins = sql_ins & " ,J301806"
                    sql_ins = sql_ins & " ,J301807"
                    sql_ins = sql_ins & " ,J301808"
                    sql_ins = sql_ins & " ,J301809"
                    sql_ins = sql_ins & " ,J301810"
                    sql_ins = sql_ins & " ,J301811"
                    sql_ins = sql_ins & " ,J301812"
                    sql_ins = sql_ins & " ,J301813"
                    sql_ins = sql_ins & " ,J301814"
                    sql_ins = sql_ins & " ,J301815"
                    sql_ins = sql_ins & " ,J301901"
                    sql_ins = sql_ins & " ,J301902"
                    sql_ins = sql_ins & " ,J301903"
                    sql_ins = sql_ins & " ,J301904"
                    sql_ins = sql_ins & " ,J301905"
                    sql_ins = sql_ins & " ,J301906"
                    sql_ins = sql_ins & " ,J301907"
                    sql_ins = sql_ins & " ,J301908"
                    sql_ins = sql_ins & " ,J301909"
                    sql_ins = sql_ins & " ,J301910"
                    sql_ins = sql_ins & " ,J301911"
                    sql_ins = sql_ins & " ,J301912"
                    sql_ins = sql_ins & " ,J301913"
                    sql_ins = sql_ins & " ,J301914"
                    sql_ins = sql_ins & " ,J301915"
                    ' The list names 3 key columns plus 135 data columns (15 null, then 120 zero).
                    ' The values list must keep the same count and order, because values are
                    ' matched to columns by position only.
                    sql_ins = sql_ins & ")"

                    sql_ins = sql_ins & " values("
                    ' NENDO is wrapped in single quotes and goes into the statement as a text
                    ' literal, matching the way the WHERE clause compares tb1.NENDO with gﾈﾝﾄﾞ.
                    sql_ins += " '" + myReader1("tb1_NENDO") + "'"
                    ' TCD and HCD are inserted without quotes through ToString, so they go in as
                    ' numeric literals, in the same form the WHERE clause used for the
                    ' comparisons.
                    sql_ins = sql_ins & "," & myReader1("tb1_TCD").ToString
                    sql_ins = sql_ins & "," & myReader1("tb1_HCD").ToString
                    ' Fifteen nulls follow, one for each of J301001 to J301015; adding or removing
                    ' a column in that first series requires the same change here.
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    ' From here there are 120 zeros, one for each column from J301101 through
                    ' J301915. A column added to the list must have a value added at the same
                    ' position, or the insert fails on a count mismatch or puts values into the
                    ' wrong columns.
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    ' The statement ends with a semicolon, and one insert is sent for each reader
                    ' row, so N selected keys produce N separate statements.
                    sql_ins = sql_ins & ");"

                    'JISYFINP挿入
                    Call db.ExecuteSql(sql_ins, -1)

                Loop
            End If

            ' This line is reached only after the delete, the select and every insert have
            ' returned without an exception.
            rtn = True
        Catch ex As Exception
            ' Any failure is rethrown with "J07025FS3 " placed before the message and the original
            ' exception kept as InnerException, so callers can tell which of the two table
            ' builders failed.
            Throw New Exception("J07025FS3 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success and the failure path. The Nothing check
            ' covers the case where the delete or ExecuteSql2 threw before a reader was assigned.
            If myReader1 IsNot Nothing Then
                myReader1.Dispose()
            End If
        End Try

        ' Because the Catch block always rethrows, the only value that can reach this Return is
        ' True.
        Return rtn
    End Function
#End Region

#Region "J07025FS4（JISYFINP4）"
    ''' <summary>
    ''' 【照会】県のみ選択の場合、県のみを登録
    ''' </summary>
    Public Function J07025FS4(ByVal g選択 As Integer) As Boolean
        ' Same role as in J07025FS3: Nothing until ExecuteSql2 returns, so the Finally block can
        ' skip disposal if the failure came first.
        Dim myReader1 As OdbcDataReader = Nothing
        ' As in J07025FS3, this becomes True only when every step completes, and callers see
        ' either True or an exception.
        Dim rtn As Boolean = False
        Dim sql_del As String = Nothing
        Dim sql_sel As String = Nothing
        Dim sql_ins As String = Nothing

        ' All rows of JISYFINP4 are removed, whatever their NENDO or TCD; only the JISYFINP4 table
        ' is touched, so JISYFINP3 keeps its rows.
        sql_del = "delete from JISYFINP4;"

        sql_sel = "select "

        ' These aliases are read back by name in the insert loop below and must match those
        ' lookups.
        sql_sel = sql_sel & " tb1.NENDO as tb1_NENDO"
        sql_sel = sql_sel & ",tb1.TCD as tb1_TCD"
        sql_sel = sql_sel & ",tb1.HCD as tb1_HCD"

        sql_sel = sql_sel & " from JISY08F21A as tb1"
        ' The filter matches J07025FS3 character for character, so for the same g values both
        ' tables receive the same set of NENDO/TCD/HCD keys. g選択 = 0 selects by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, g選択
        ' = 1 selects by SEL = 1 in 保険者マスタ, and any other value selects nothing. A key with no
        ' 保険者マスタ row compares NULL with 1, which is not true, so that key is left out when g選択 =
        ' 1.
        sql_sel = sql_sel & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" _
                          & " " & " and " _
                          & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                          & " " & " and " _
                          & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                          & " " & " and " _
                          & "  " & g選択.ToString & " = 0" _
                          & ")" _
                          & " or " _
                          & "( " _
                          & "(select SEL from 保険者マスタ where " _
                          & " TCD = tb1.TCD " & " and " _
                          & " HCD = tb1.HCD" & ") " _
                          & " = 1 " & " and " _
                          & "  " & g選択.ToString & "= 1" _
                          & "))" _
                          & " " & " and " _
                          & " tb1.HCD between 001 and 299" _
                          & " " & " and " _
                          & " tb1.DIV = 1"

        ' The order is delete, then select, then insert per row; a failure after the delete leaves
        ' JISYFINP4 empty or partly filled, because nothing here puts the old rows back.
        Try
            'JISYFINP削除
            Call db.ExecuteSql(sql_del, -1)

            ' The insert statements are sent while this reader is still open, so the reads and
            ' writes are interleaved for the whole loop.
            myReader1 = db.ExecuteSql2(sql_sel, -1)
            ' An empty result skips the loop, leaving JISYFINP4 empty and still returning True.
            If myReader1.HasRows Then
                Do While myReader1.Read

                    ' Only the table name and the J4 column prefix differ from J07025FS3; the
                    ' column count, the column order and the values are the same.
                    sql_ins = "insert into JISYFINP4("
                    sql_ins = sql_ins & "  NENDO"
                    sql_ins = sql_ins & " ,TCD"
                    sql_ins = sql_ins & " ,HCD"
                    ' J401001 to J401015 receive null, and the 120 columns from J401101 through
                    ' J401915 receive 0, with series 16 absent as in JISYFINP3.
                    sql_ins = sql_ins & " ,J401001"
                    sql_ins = sql_ins & " ,J401002"
                    sql_ins = sql_ins & " ,J401003"
                    sql_ins = sql_ins & " ,J401004"
                    sql_ins = sql_ins & " ,J401005"
                    sql_ins = sql_ins & " ,J401006"
                    sql_ins = sql_ins & " ,J401007"
                    sql_ins = sql_ins & " ,J401008"
                    sql_ins = sql_ins & " ,J401009"
                    sql_ins = sql_ins & " ,J401010"
                    sql_ins = sql_ins & " ,J401011"
                    sql_ins = sql_ins & " ,J401012"
                    sql_ins = sql_ins & " ,J401013"
                    sql_ins = sql_ins & " ,J401014"
                    sql_ins = sql_ins & " ,J401015"
                    sql_ins = sql_ins & " ,J401101"
                    sql_ins = sql_ins & " ,J401102"
                    sql_ins = sql_ins & " ,J401103"
                    sql_ins = sql_ins & " ,J401104"
                    sql_ins = sql_ins & " ,J401105"
                    sql_ins = sql_ins & " ,J401106"
                    sql_ins = sql_ins & " ,J401107"
                    sql_ins = sql_ins & " ,J401108"
                    sql_ins = sql_ins & " ,J401109"
                    sql_ins = sql_ins & " ,J401110"
                    sql_ins = sql_ins & " ,J401111"
                    sql_ins = sql_ins & " ,J401112"
                    sql_ins = sql_ins & " ,J401113"
                    sql_ins = sql_ins & " ,J401114"
                    sql_ins = sql_ins & " ,J401115"
                    sql_ins = sql_ins & " ,J401201"
                    sql_ins = sql_ins & " ,J401202"
                    sql_ins = sql_ins & " ,J401203"
                    sql_ins = sql_ins & " ,J401204"
                    sql_ins = sql_ins & " ,J401205"
                    sql_ins = sql_ins & " ,J401206"
                    sql_ins = sql_ins & " ,J401207"
                    sql_ins = sql_ins & " ,J401208"
                    sql_ins = sql_ins & " ,J401209"
                    sql_ins = sql_ins & " ,J401210"
                    sql_ins = sql_ins & " ,J401211"
                    sql_ins = sql_ins & " ,J401212"
                    sql_ins = sql_ins & " ,J401213"
                    sql_ins = sql_ins & " ,J401214"
                    sql_ins = sql_ins & " ,J401215"
                    sql_ins = sql_ins & " ,J401301"
                    sql_ins = sql_ins & " ,J401302"
                    sql_ins = sql_ins & " ,J401303"
                    sql_ins = sql_ins & " ,J401304"
                    sql_ins = sql_ins & " ,J401305"
                    sql_ins = sql_ins & " ,J401306"
                    sql_ins = sql_ins & " ,J401307"
                    sql_ins = sql_ins & " ,J401308"
                    sql_ins = sql_ins & " ,J401309"
                    sql_ins = sql_ins & " ,J401310"
                    sql_ins = sql_ins & " ,J401311"
                    sql_ins = sql_ins & " ,J401312"
                    sql_ins = sql_ins & " ,J401313"
                    sql_ins = sql_ins & " ,J401314"
                    sql_ins = sql_ins & " ,J401315"
                    sql_ins = sql_ins & " ,J401401"
                    sql_ins = sql_ins & " ,J401402"
                    sql_ins = sql_ins & " ,J401403"
                    sql_ins = sql_ins & " ,J401404"
                    sql_ins = sql_ins & " ,J401405"
                    sql_ins = sql_ins & " ,J401406"
                    sql_ins = sql_ins & " ,J401407"
                    sql_ins = sql_ins & " ,J401408"
                    sql_ins = sql_ins & " ,J401409"
                    sql_ins = sql_ins & " ,J401410"
                    sql_ins = sql_ins & " ,J401411"
                    sql_ins = sql_ins & " ,J401412"
                    sql_ins = sql_ins & " ,J401413"
                    sql_ins = sql_ins & " ,J401414"
                    sql_ins = sql_ins & " ,J401415"
                    sql_ins = sql_ins & " ,J401501"
                    sql_ins = sql_ins & " ,J401502"
                    sql_ins = sql_ins & " ,J401503"
                    sql_ins = sql_ins & " ,J401504"
                    sql_ins = sql_ins & " ,J401505"
                    sql_ins = sql_ins & " ,J401506"
                    sql_ins = sql_ins & " ,J401507"
                    sql_ins = sql_ins & " ,J401508"
                    sql_ins = sql_ins & " ,J401509"
                    sql_ins = sql_ins & " ,J401510"
                    sql_ins = sql_ins & " ,J401511"
                    sql_ins = sql_ins & " ,J401512"
                    sql_ins = sql_ins & " ,J401513"
                    sql_ins = sql_ins & " ,J401514"
                    sql_ins = sql_ins & " ,J401515"
                    sql_ins = sql_ins & " ,J401701"
                    sql_ins = sql_ins & " ,J401702"
                    sql_ins = sql_ins & " ,J401703"
                    sql_ins = sql_ins & " ,J401704"
                    sql_ins = sql_ins & " ,J401705"
                    sql_ins = sql_ins & " ,J401706"
                    sql_ins = sql_ins & " ,J401707"
                    sql_ins = sql_ins & " ,J401708"
                    sql_ins = sql_ins & " ,J401709"
                    sql_ins = sql_ins & " ,J401710"
                    sql_ins = sql_ins & " ,J401711"
                    sql_ins = sql_ins & " ,J401712"
                    sql_ins = sql_ins & " ,J401713"
                    sql_ins = sql_ins & " ,J401714"
                    sql_ins = sql_ins & " ,J401715"
                    sql_ins = sql_ins & " ,J401801"
                    sql_ins = sql_ins & " ,J401802"
                    sql_ins = sql_ins & " ,J401803"
                    sql_ins = sql_ins & " ,J401804"
                    sql_ins = sql_ins & " ,J401805"
                    sql_ins = sql_ins & " ,J401806"
                    sql_ins = sql_ins & " ,J401807"
                    sql_ins = sql_ins & " ,J401808"
                    sql_ins = sql_ins & " ,J401809"
                    sql_ins = sql_ins & " ,J401810"
                    sql_ins = sql_ins & " ,J401811"
                    sql_ins = sql_ins & " ,J401812"
                    sql_ins = sql_ins & " ,J401813"
                    sql_ins = sql_ins & " ,J401814"
                    sql_ins = sql_ins & " ,J401815"
                    sql_ins = sql_ins & " ,J401901"
                    sql_ins = sql_ins & " ,J401902"
                    sql_ins = sql_ins & " ,J401903"
                    sql_ins = sql_ins & " ,J401904"
                    sql_ins = sql_ins & " ,J401905"
                    sql_ins = sql_ins & " ,J401906"
                    sql_ins = sql_ins & " ,J401907"
                    sql_ins = sql_ins & " ,J401908"
                    sql_ins = sql_ins & " ,J401909"
                    sql_ins = sql_ins & " ,J401910"
                    sql_ins = sql_ins & " ,J401911"
                    sql_ins = sql_ins & " ,J401912"
                    sql_ins = sql_ins & " ,J401913"
                    sql_ins = sql_ins & " ,J401914"
                    sql_ins = sql_ins & " ,J401915"
                    sql_ins = sql_ins & ")"

                    sql_ins = sql_ins & " values("
                    ' NENDO is quoted as text, while TCD and HCD on the next lines go in unquoted
                    ' through ToString, the same forms used in the WHERE clause.
                    sql_ins += " '" + myReader1("tb1_NENDO") + "'"
                    sql_ins = sql_ins & "," & myReader1("tb1_TCD").ToString
                    sql_ins = sql_ins & "," & myReader1("tb1_HCD").ToString
                    ' Fifteen nulls follow, matching the J4010xx columns by position.
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    sql_ins = sql_ins & ",null"
                    ' There are 120 zeros here, one per column from J401101 to J401915; this list
                    ' and the column list must be kept the same length and order.
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    sql_ins = sql_ins & ",0"
                    ' One statement is sent for each reader row, so the number of JISYFINP4 rows
                    ' equals the number of rows the select returned.
                    sql_ins = sql_ins & ");"

                    'JISYFINP挿入
                    Call db.ExecuteSql(sql_ins, -1)

                Loop
            End If

            ' This line is reached only after every insert has returned without an exception.
            rtn = True
        Catch ex As Exception
            ' The prefix "J07025FS4 " identifies this builder in the rethrown message, and the
            ' original exception is kept as InnerException.
            Throw New Exception("J07025FS4 " & ex.Message, ex)
        Finally
            ' The reader is disposed on every exit path; it stays Nothing when the delete or the
            ' select failed before a reader was assigned.
            If myReader1 IsNot Nothing Then
                myReader1.Dispose()
            End If
        End Try

        ' Because failures rethrow instead of falling through, the value returned here is always
        ' True.
        Return rtn
    End Function
#End Region

End Class
