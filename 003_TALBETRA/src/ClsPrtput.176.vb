' Rebuilds two work tables, JISYFINP3 and JISYFINP4, so that each holds one starting row per
' insurer key picked from JISY08KF721 for the current year and prefecture. Both public functions
' follow the same path: empty the target table, run one filtered select through db.ExecuteSql2,
' then walk the reader and send one literal INSERT per row through db.ExecuteSql. They share the
' class's db object and read the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which must
' be set before either is called. Given the same arguments and an unchanged JISY08KF721, both
' select the same keys, so the two tables end up with matching NENDO, TCD and HCD sets. Neither
' function calls the other or reads the other's table, so they can run in either order. Each
' returns True when done and turns any failure into an exception tagged with its own name.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

#Region "Function J070211FS3 - （狭間）総括表（後期）出力テーブル作成"

    ''' <summary>
    ''' （狭間）総括表（後期）出力テーブル作成
    ''' </summary>
    Public Function J070211FS3(g選択 As Integer, g区分 As String) As Boolean

        ' Declared outside the Try so that the Finally block can reach it; it stays Nothing if the
        ' delete or the select throws before it is assigned, which the Finally check allows for.
        Dim db_reader As System.Data.Odbc.OdbcDataReader = Nothing
        ' sql holds the key select; the delete in sql1 is a separate statement that runs before
        ' it.
        Dim sql As String

        ' The result starts as False, but the only normal exit sets it to True first, and every
        ' failure is rethrown from the Catch, so a caller sees either True or an exception, never
        ' a returned False.
        J070211FS3 = False

        '受診歴テーブルから対象データ読込

        Dim sql1 As String = "delete from JISYFINP3;"

        ' Columns are aliased with a tb1_ prefix, and the insert loop reads them back by exactly
        ' these alias names, so renaming an alias here requires the same change in the loop.
        sql = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & " from JISY08KF721 as tb1"
        ' The year is placed inside single quotes and compared as text, whereas the prefecture and
        ' insurer numbers below are written bare and compared as numbers.
        sql = sql & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"
        sql = sql & " " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' g選択 is written into the SQL as a literal, so the OR resolves on the server: with g選択 = 0
        ' the text reads "0 = 0", keeping only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; with g選択 = 1 the
        ' second branch reads "1= 1", keeping each insurer of the prefecture whose 保険者マスタ row has
        ' SEL = 1. Any other value makes both branches false and selects nothing. The range 300 to
        ' 887 applies on top of either branch, so g選択 = 0 with insurer 250 returns no rows. A pair
        ' missing from 保険者マスタ gives a null subquery result and is dropped.
        sql = sql & "  and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & g選択.ToString & " = " & "0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = " & "1 " & " and " & "  " & g選択.ToString & "= 1)) " & " and " & " tb1.HCD between " & "300 and 887"
        ' Only source rows whose DIV is 1 are taken, on both branches of the condition above.
        sql = sql & " " & " and " & " tb1.DIV = " & "1"
        ' g区分 is matched against KBN as text; doubling each single quote keeps the value inside
        ' the literal, so A'B is sent as 'A''B' and compares equal to a stored A'B.
        sql = sql & " " & " and " & " tb1.KBN = " & "'" & Replace(g区分, "'", "''") & "'"

        ' Everything that touches the database sits inside this Try, so any failure from the
        ' delete through the last insert is reported with the function name prepended.
        Try

            ' The target table is emptied before the select, so each call replaces rather than
            ' adds to earlier results; nothing in this method puts the deleted rows back if a
            ' later step throws, so a failure can leave JISYFINP3 empty or only partly filled.
            db.ExecuteSql(sql1, -1)

            ' ExecuteSql2 returns a reader over the selected keys; it is read forward one row at a
            ' time, and each row is turned into an insert while the reader is still open.
            db_reader = db.ExecuteSql2(sql, -1)

            ' With no matching rows the loop is skipped, the table stays empty after the delete,
            ' and the function still returns True.
            If db_reader.HasRows Then

                ' One insert is issued per source row, so duplicate NENDO, TCD and HCD rows in the
                ' source give duplicate rows here unless the target table rejects them, in which
                ' case the insert throws and the Catch wraps it.
                Do While db_reader.Read

                    ' Declared inside the loop so that each row starts from an empty statement and
                    ' no text carries over from the previous row.
                    Dim sql_i As String

                    ' The column list names NENDO, TCD and HCD followed by nine blocks of fifteen
                    ' columns, J301001 to J301015, J301101 to J301115 and so on up to J301901 to
                    ' J301915, 135 data columns in all; the values list below must keep exactly
                    ' the same order and count, or the insert fails or puts values in the wrong
                    ' columns.
                    sql_i = "insert into JISYFINP3("
                    sql_i = sql_i & "  NENDO"
                    sql_i = sql_i & " ,TCD"
                    sql_i = sql_i & " ,HCD"
                    sql_i = sql_i & " ,J301001"
                    sql_i = sql_i & " ,J301002"
                    sql_i = sql_i & " ,J301003"
                    sql_i = sql_i & " ,J301004"
                    sql_i = sql_i & " ,J301005"
                    sql_i = sql_i & " ,J301006"
                    sql_i = sql_i & " ,J301007"
                    sql_i = sql_i & " ,J301008"
                    sql_i = sql_i & " ,J301009"
                    sql_i = sql_i & " ,J301010"
                    sql_i = sql_i & " ,J301011"
                    sql_i = sql_i & " ,J301012"
                    sql_i = sql_i & " ,J301013"
                    sql_i = sql_i & " ,J301014"
                    sql_i = sql_i & " ,J301015"
                    sql_i = sql_i & " ,J301101"
                    sql_i = sql_i & " ,J301102"
                    sql_i = sql_i & " ,J301103"
                    sql_i = sql_i & " ,J301104"
                    sql_i = sql_i & " ,J301105"
                    sql_i = sql_i & " ,J301106"
                    sql_i = sql_i & " ,J301107"
                    sql_i = sql_i & " ,J301108"
                    sql_i = sql_i & " ,J301109"
                    sql_i = sql_i & " ,J301110"
                    sql_i = sql_i & " ,J301111"
                    sql_i = sql_i & " ,J301112"
                    sql_i = sql_i & " ,J301113"
                    sql_i = sql_i & " ,J301114"
                    sql_i = sql_i & " ,J301115"
                    sql_i = sql_i & " ,J301201"
                    sql_i = sql_i & " ,J301202"
                    sql_i = sql_i & " ,J301203"
                    sql_i = sql_i & " ,J301204"
                    sql_i = sql_i & " ,J301205"
                    sql_i = sql_i & " ,J301206"
                    sql_i = sql_i & " ,J301207"
                    sql_i = sql_i & " ,J301208"
                    sql_i = sql_i & " ,J301209"
                    sql_i = sql_i & " ,J301210"
                    sql_i = sql_i & " ,J301211"
                    sql_i = sql_i & " ,J301212"
                    sql_i = sql_i & " ,J301213"
                    sql_i = sql_i & " ,J301214"
                    sql_i = sql_i & " ,J301215"
                    sql_i = sql_i & " ,J301301"
                    sql_i = sql_i & " ,J301302"
                    sql_i = sql_i & " ,J301303"
                    sql_i = sql_i & " ,J301304"
                    sql_i = sql_i & " ,J301305"
                    sql_i = sql_i & " ,J301306"
                    sql_i = sql_i & " ,J301307"
                    sql_i = sql_i & " ,J301308"
                    sql_i = sql_i & " ,J301309"
                    sql_i = sql_i & " ,J301310"
                    sql_i = sql_i & " ,J301311"
                    sql_i = sql_i & " ,J301312"
                    sql_i = sql_i & " ,J301313"
                    sql_i = sql_i & " ,J301314"
                    sql_i = sql_i & " ,J301315"
                    sql_i = sql_i & " ,J301401"
                    sql_i = sql_i & " ,J301402"
                    sql_i = sql_i & " ,J301403"
                    sql_i = sql_i & " ,J301404"
                    sql_i = sql_i & " ,J301405"
                    sql_i = sql_i & " ,J301406"
                    sql_i = sql_i & " ,J301407"
                    sql_i = sql_i & " ,J301408"
                    sql_i = sql_i & " ,J301409"
                    sql_i = sql_i & " ,J301410"
                    sql_i = sql_i & " ,J301411"
                    sql_i = sql_i & " ,J301412"
                    sql_i = sql_i & " ,J301413"
                    sql_i = sql_i & " ,J301414"
                    sql_i = sql_i & " ,J301415"
                    sql_i = sql_i & " ,J301501"
                    sql_i = sql_i & " ,J301502"
                    sql_i = sql_i & " ,J301503"
                    sql_i = sql_i & " ,J301504"
                    sql_i = sql_i & " ,J301505"
                    sql_i = sql_i & " ,J301506"
                    sql_i = sql_i & " ,J301507"
                    sql_i = sql_i & " ,J301508"
                    sql_i = sql_i & " ,J301509"
                    sql_i = sql_i & " ,J301510"
                    sql_i = sql_i & " ,J301511"
                    sql_i = sql_i & " ,J301512"
                    sql_i = sql_i & " ,J301513"
                    sql_i = sql_i & " ,J301514"
                    sql_i = sql_i & " ,J301515"
                    ' The numbering jumps from the J3015 block straight to J3017; adding a J3016
                    ' block would need fifteen matching values added at the same position in the
                    ' values list.
                    sql_i = sql_i & " ,J301701"
                    sql_i = sql_i & " ,J301702"
                    sql_i = sql_i & " ,J301703"
                    sql_i = sql_i & " ,J301704"
                    sql_i = sql_i & " ,J301705"
                    sql_i = sql_i & " ,J301706"
                    sql_i = sql_i & " ,J301707"
                    sql_i = sql_i & " ,J301708"
                    sql_i = sql_i & " ,J301709"
                    sql_i = sql_i & " ,J301710"
                    sql_i = sql_i & " ,J301711"
                    sql_i = sql_i & " ,J301712"
                    sql_i = sql_i & " ,J301713"
                    sql_i = sql_i & " ,J301714"
                    sql_i = sql_i & " ,J301715"
                    sql_i = sql_i & " ,J301801"
                    sql_i = sql_i & " ,J301802"
                    sql_i = sql_i & " ,J301803"
                    sql_i = sql_i & " ,J301804"
                    sql_i = sql_i & " ,J301805"
                    sql_i = sql_i & " ,J301806"
                    sql_i = sql_i & " ,J301807"
                    sql_i = sql_i & " ,J301808"
                    sql_i = sql_i & " ,J301809"
                    sql_i = sql_i & " ,J301810"
                    sql_i = sql_i & " ,J301811"
                    sql_i = sql_i & " ,J301812"
                    sql_i = sql_i & " ,J301813"
                    sql_i = sql_i & " ,J301814"
                    sql_i = sql_i & " ,J301815"
                    sql_i = sql_i & " ,J301901"
                    sql_i = sql_i & " ,J301902"
                    sql_i = sql_i & " ,J301903"
                    sql_i = sql_i & " ,J301904"
                    sql_i = sql_i & " ,J301905"
                    sql_i = sql_i & " ,J301906"
                    sql_i = sql_i & " ,J301907"
                    sql_i = sql_i & " ,J301908"
                    sql_i = sql_i & " ,J301909"
                    sql_i = sql_i & " ,J301910"
                    sql_i = sql_i & " ,J301911"
                    sql_i = sql_i & " ,J301912"
                    sql_i = sql_i & " ,J301913"
                    sql_i = sql_i & " ,J301914"
                    sql_i = sql_i & " ,J301915"
                    ' Closes the column list at 138 names: three keys plus 135 J3 columns.
                    sql_i = sql_i & ")"
                    sql_i = sql_i & " values("
                    ' The year is written back inside single quotes as text, the same form the
                    ' select used to match it.
                    sql_i = sql_i + (" " + "'" + db_reader("tb1_NENDO") + "'")
                    ' TCD and HCD are written bare through ToString, so they land as numeric
                    ' literals, matching the unquoted comparisons in the where clause.
                    sql_i = sql_i & "," & db_reader("tb1_TCD").ToString
                    sql_i = sql_i & "," & db_reader("tb1_HCD").ToString
                    ' The first block, J301001 to J301015, is set to null, fifteen values in all.
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    ' Every remaining column, J301101 through J301915, starts at 0, 120 values in
                    ' all; 3 keys plus 15 nulls plus 120 zeros gives the 138 values the column
                    ' list expects.
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & ");"

                    ' Each insert is sent as soon as it is built; nothing here removes rows
                    ' already inserted if a later insert fails.
                    db.ExecuteSql(sql_i, -1)

                Loop

            End If

            ' Reached only after the loop ends or is skipped, so True means the delete, the select
            ' and every insert went through without an exception.
            J070211FS3 = True

            ' Exit Function inside a Try still runs the Finally block, so the reader is disposed
            ' on this path too.
            Exit Function
        Catch ex As Exception
            ' The original exception is kept as the inner exception and its message is prefixed
            ' with the function name, so a caller can tell a failure here from one in J070211FS4.
            Throw New Exception("J070211FS3 " & ex.Message, ex)
        Finally
            ' Disposing here releases the reader on success and on failure alike; the Nothing
            ' check covers a failure in the delete or in ExecuteSql2, before db_reader is
            ' assigned.
            If db_reader IsNot Nothing Then db_reader.Dispose()
        End Try

    End Function

#End Region


#Region "Function J070211FS4 - （狭間）総括票（後期）集計結果ファイル作成"

    ''' <summary>
    ''' （狭間）総括票（後期）集計結果ファイル作成
    ''' </summary>
    Public Function J070211FS4(g選択 As Integer, g区分 As String) As Boolean

        ' Held outside the Try for the Finally block; it remains Nothing if the delete or the
        ' select throws first.
        Dim db_reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String

        ' As in J070211FS3, the normal exit sets True and failures are rethrown, so False is only
        ' the value while the body is still running.
        J070211FS4 = False

        '受診歴テーブルから対象データ読込
        Dim sql1 As String = "delete from JISYFINP4;"

        ' The select text matches J070211FS3 character for character, so with the same g選択, g区分
        ' and shared values both tables receive the same keys; a change to one filter has to be
        ' made in both functions to keep the tables aligned.
        sql = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & " from JISY08KF721 as tb1"
        ' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are read at call time, so whatever those shared
        ' values hold when J070211FS4 runs decides the year, the prefecture and the single
        ' insurer.
        sql = sql & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"
        sql = sql & " " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With g選択 = 1 the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plays no part: each insurer of the prefecture
        ' between 300 and 887 whose 保険者マスタ SEL is 1 comes through, for instance both 301 and 500
        ' if both are flagged, while one whose SEL is 2 or which has no master row is left out.
        ' With g選択 = 0 the second branch is false whatever the subquery returns, so SEL cannot
        ' change the result.
        sql = sql & "  and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & g選択.ToString & " = " & "0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = " & "1 " & " and " & "  " & g選択.ToString & "= 1)) " & " and " & " tb1.HCD between " & "300 and 887"
        sql = sql & " " & " and " & " tb1.DIV = " & "1"
        ' g区分 is the only argument embedded as text, and it gets the same quote doubling as in
        ' J070211FS3.
        sql = sql & " " & " and " & " tb1.KBN = " & "'" & Replace(g区分, "'", "''") & "'"

        Try

            ' Only JISYFINP4 is cleared; JISYFINP3 is untouched, so running this function alone
            ' leaves the other table as it was.
            db.ExecuteSql(sql1, -1)

            ' The reader is opened after the delete, so the only rows in JISYFINP4 afterwards are
            ' those written by the loop below.
            db_reader = db.ExecuteSql2(sql, -1)

            ' An empty result is not an error: the table is left empty and True is returned.
            If db_reader.HasRows Then

                ' Read advances one row and returns False after the last, which ends the loop.
                Do While db_reader.Read

                    Dim sql_i As String

                    ' The column layout mirrors JISYFINP3 with a J4 prefix: three keys, then
                    ' J401001 to J401015 through J401901 to J401915 in nine blocks of fifteen, 135
                    ' data columns in all.
                    sql_i = "insert into JISYFINP4("
                    sql_i = sql_i & "  NENDO"
                    sql_i = sql_i & " ,TCD"
                    sql_i = sql_i & " ,HCD"
                    sql_i = sql_i & " ,J401001"
                    sql_i = sql_i & " ,J401002"
                    sql_i = sql_i & " ,J401003"
                    sql_i = sql_i & " ,J401004"
                    sql_i = sql_i & " ,J401005"
                    sql_i = sql_i & " ,J401006"
                    sql_i = sql_i & " ,J401007"
                    sql_i = sql_i & " ,J401008"
                    sql_i = sql_i & " ,J401009"
                    sql_i = sql_i & " ,J401010"
                    sql_i = sql_i & " ,J401011"
                    sql_i = sql_i & " ,J401012"
                    sql_i = sql_i & " ,J401013"
                    sql_i = sql_i & " ,J401014"
                    sql_i = sql_i & " ,J401015"
                    sql_i = sql_i & " ,J401101"
                    sql_i = sql_i & " ,J401102"
                    sql_i = sql_i & " ,J401103"
                    sql_i = sql_i & " ,J401104"
                    sql_i = sql_i & " ,J401105"
                    sql_i = sql_i & " ,J401106"
                    sql_i = sql_i & " ,J401107"
                    sql_i = sql_i & " ,J401108"
                    sql_i = sql_i & " ,J401109"
                    sql_i = sql_i & " ,J401110"
                    sql_i = sql_i & " ,J401111"
                    sql_i = sql_i & " ,J401112"
                    sql_i = sql_i & " ,J401113"
                    sql_i = sql_i & " ,J401114"
                    sql_i = sql_i & " ,J401115"
                    sql_i = sql_i & " ,J401201"
                    sql_i = sql_i & " ,J401202"
                    sql_i = sql_i & " ,J401203"
                    sql_i = sql_i & " ,J401204"
                    sql_i = sql_i & " ,J401205"
                    sql_i = sql_i & " ,J401206"
                    sql_i = sql_i & " ,J401207"
                    sql_i = sql_i & " ,J401208"
                    sql_i = sql_i & " ,J401209"
                    sql_i = sql_i & " ,J401210"
                    sql_i = sql_i & " ,J401211"
                    sql_i = sql_i & " ,J401212"
                    sql_i = sql_i & " ,J401213"
                    sql_i = sql_i & " ,J401214"
                    sql_i = sql_i & " ,J401215"
                    sql_i = sql_i & " ,J401301"
                    sql_i = sql_i & " ,J401302"
                    sql_i = sql_i & " ,J401303"
                    sql_i = sql_i & " ,J401304"
                    sql_i = sql_i & " ,J401305"
                    sql_i = sql_i & " ,J401306"
                    sql_i = sql_i & " ,J401307"
                    sql_i = sql_i & " ,J401308"
                    sql_i = sql_i & " ,J401309"
                    sql_i = sql_i & " ,J401310"
                    sql_i = sql_i & " ,J401311"
                    sql_i = sql_i & " ,J401312"
                    sql_i = sql_i & " ,J401313"
                    sql_i = sql_i & " ,J401314"
                    sql_i = sql_i & " ,J401315"
                    sql_i = sql_i & " ,J401401"
                    sql_i = sql_i & " ,J401402"
                    sql_i = sql_i & " ,J401403"
                    sql_i = sql_i & " ,J401404"
                    sql_i = sql_i & " ,J401405"
                    sql_i = sql_i & " ,J401406"
                    sql_i = sql_i & " ,J401407"
                    sql_i = sql_i & " ,J401408"
                    sql_i = sql_i & " ,J401409"
                    sql_i = sql_i & " ,J401410"
                    sql_i = sql_i & " ,J401411"
                    sql_i = sql_i & " ,J401412"
                    sql_i = sql_i & " ,J401413"
                    sql_i = sql_i & " ,J401414"
                    sql_i = sql_i & " ,J401415"
                    sql_i = sql_i & " ,J401501"
                    sql_i = sql_i & " ,J401502"
                    sql_i = sql_i & " ,J401503"
                    sql_i = sql_i & " ,J401504"
                    sql_i = sql_i & " ,J401505"
                    sql_i = sql_i & " ,J401506"
                    sql_i = sql_i & " ,J401507"
                    sql_i = sql_i & " ,J401508"
                    sql_i = sql_i & " ,J401509"
                    sql_i = sql_i & " ,J401510"
                    sql_i = sql_i & " ,J401511"
                    sql_i = sql_i & " ,J401512"
                    sql_i = sql_i & " ,J401513"
                    sql_i = sql_i & " ,J401514"
                    sql_i = sql_i & " ,J401515"
                    ' As in the J3 layout, the J4015 block is followed directly by J4017, and the
                    ' values list has no gap for a sixteenth block either.
                    sql_i = sql_i & " ,J401701"
                    sql_i = sql_i & " ,J401702"
                    sql_i = sql_i & " ,J401703"
                    sql_i = sql_i & " ,J401704"
                    sql_i = sql_i & " ,J401705"
                    sql_i = sql_i & " ,J401706"
                    sql_i = sql_i & " ,J401707"
                    sql_i = sql_i & " ,J401708"
                    sql_i = sql_i & " ,J401709"
                    sql_i = sql_i & " ,J401710"
                    sql_i = sql_i & " ,J401711"
                    sql_i = sql_i & " ,J401712"
                    sql_i = sql_i & " ,J401713"
                    sql_i = sql_i & " ,J401714"
                    sql_i = sql_i & " ,J401715"
                    sql_i = sql_i & " ,J401801"
                    sql_i = sql_i & " ,J401802"
                    sql_i = sql_i & " ,J401803"
                    sql_i = sql_i & " ,J401804"
                    sql_i = sql_i & " ,J401805"
                    sql_i = sql_i & " ,J401806"
                    sql_i = sql_i & " ,J401807"
                    sql_i = sql_i & " ,J401808"
                    sql_i = sql_i & " ,J401809"
                    sql_i = sql_i & " ,J401810"
                    sql_i = sql_i & " ,J401811"
                    sql_i = sql_i & " ,J401812"
                    sql_i = sql_i & " ,J401813"
                    sql_i = sql_i & " ,J401814"
                    sql_i = sql_i & " ,J401815"
                    sql_i = sql_i & " ,J401901"
                    sql_i = sql_i & " ,J401902"
                    sql_i = sql_i & " ,J401903"
                    sql_i = sql_i & " ,J401904"
                    sql_i = sql_i & " ,J401905"
                    sql_i = sql_i & " ,J401906"
                    sql_i = sql_i & " ,J401907"
                    sql_i = sql_i & " ,J401908"
                    sql_i = sql_i & " ,J401909"
                    sql_i = sql_i & " ,J401910"
                    sql_i = sql_i & " ,J401911"
                    sql_i = sql_i & " ,J401912"
                    sql_i = sql_i & " ,J401913"
                    sql_i = sql_i & " ,J401914"
                    sql_i = sql_i & " ,J401915"
                    ' 138 names in all; this count has to stay equal to the number of values
                    ' appended below.
                    sql_i = sql_i & ")"
                    sql_i = sql_i & " values("
                    ' The three key values are copied from the current reader row, so each
                    ' inserted row carries the same year, prefecture and insurer numbers as the
                    ' source row it came from.
                    sql_i = sql_i + (" " + "'" + db_reader("tb1_NENDO") + "'")
                    sql_i = sql_i & "," & db_reader("tb1_TCD").ToString
                    sql_i = sql_i & "," & db_reader("tb1_HCD").ToString
                    ' Fifteen nulls for J401001 to J401015, in the same position as the nulls in
                    ' the J3 insert.
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    sql_i = sql_i & "," & "null"
                    ' 120 zeros follow for J401101 through J401915, giving 3 + 15 + 120 = 138
                    ' values.
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & "," & "0"
                    sql_i = sql_i & ");"

                    ' For n selected keys this function issues one delete, one select and n
                    ' inserts, each insert sent on its own.
                    db.ExecuteSql(sql_i, -1)

                Loop
            End If

            ' True here means JISYFINP4 was cleared and one insert succeeded for each selected
            ' source row.
            J070211FS4 = True

            ' Leaving through Exit Function inside the Try still passes through Finally before
            ' control returns to the caller.
            Exit Function
        Catch ex As Exception
            ' The wrapper message starts with J070211FS4 followed by the inner message, and the
            ' caught exception is passed along as the inner exception.
            Throw New Exception("J070211FS4 " & ex.Message, ex)
        Finally
            ' Both the Exit Function and the rethrow leave the method directly, so this is the one
            ' place the reader is released on either path.
            If db_reader IsNot Nothing Then db_reader.Dispose()
        End Try

    End Function

#End Region

End Class
