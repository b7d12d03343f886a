' Rebuilds two work tables, JISYFINP3 and JISYFINP4, as blank rows for the applicable-category
' list, one row per insurer. J070311FS3 and J070311FS4 follow the same steps. Each clears its
' target table, then selects key columns from JISY08KF731 filtered by the shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and by its arguments g選択 and g区分. It then inserts one row per
' key with fixed null and zero figures. Neither function reads the table the other writes, so they
' can run in either order, and each reports failure only by rethrowing with its own name prefixed.
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsPrtput

    'ｸﾗｽ変数


    '** 【Ⅳ】適用区分別一覧表 *************************************************************
    Public Function J070311FS3(g選択 As Integer, g区分 As String) As Boolean
        ' Rebuilds JISYFINP3 for the applicable-category list. It empties the table, then inserts
        ' one blank row per insurer that matches the year, prefecture, category g区分 and selection
        ' mode g選択.
        Dim dr As OdbcDataReader = Nothing
        ' False is only the starting value. Every path either reaches the True assignment or
        ' throws, so callers never see False.
        J070311FS3 = False

        '内部FROM句
        Dim strFROMw As String = "delete from JISYFINP3;"

        '取得項目
        Dim strSELw As String = "select "
        ' Only the key columns are read. Every figure in the inserted row is a fixed null or zero,
        ' never copied from JISY08KF731.
        strSELw &= " tb1.NENDO as tb1_NENDO"
        ' The aliases tb1_NENDO, tb1_TCD and tb1_HCD are the names the read loop uses with
        ' dr(...), so renaming an alias here means renaming it in the loop as well.
        strSELw &= ",tb1.TCD as tb1_TCD"
        ' All three keys come from the same JISY08KF731 row, so each inserted row carries exactly
        ' the keys that passed the where clause, such as a TCD equal to gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and an HCD
        ' between 300 and 887.
        strSELw &= ",tb1.HCD as tb1_HCD"

        ' g選択 = 0 picks only the row for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. g選択 = 1 picks every insurer whose 保険者マスタ
        ' SEL is 1. Any other value matches nothing. In every mode TCD must equal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
        ' HCD must lie in 300 to 887 inclusive, DIV must be 1 and KBN must equal g区分. Example:
        ' mode 1 with insurers 301 and 305 flagged SEL = 1 gives two rows.
        strSELw &= " from JISY08KF731 as tb1"

        'Where条件
        Dim strWHEREw As String

        '全体
        strWHEREw =
        " where tb1.NENDO = '" & gﾈﾝﾄﾞ & "'" &
        " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
        " and (" &
        "(tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or" & _
        "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and " & g選択.ToString & "= 1)" & _
        ")" & _
        " and tb1.HCD between 300 and 887" & _
        " and tb1.DIV = 1" & _
        " and tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' The SEL subquery is compared as a single value, so 保険者マスタ must hold at most one row per
        ' TCD and HCD. An insurer with no master row yields null there and is left out in mode 1.
        ' Quotes in g区分 are doubled, so A'B is sent as 'A''B'.
        Try
            ' The delete runs before the select, so the table ends up empty when nothing matches,
            ' including for an unknown mode.
            db.ExecuteSql(strFROMw, -1)
            ' g選択 is written into the SQL as a literal, so the database decides the mode. With g選択
            ' = 0 the first branch ends in "and 0 = 0" and the second in "and 0= 1", which makes
            ' the second branch false for every row. With g選択 = 1 the two outcomes swap. With g選択
            ' = 2 both are false.
            Dim strSQLw As String
            ' There is no ORDER BY, so rows are inserted in whatever order the database returns
            ' them.
            strSQLw = strSELw & strWHEREw
            ' strSELw already ends with the from clause and strWHEREw starts with " where", so
            ' plain concatenation yields valid text. dr is assigned only here, so if this select
            ' throws, dr is still Nothing and Finally skips Dispose.
            dr = db.ExecuteSql2(strSQLw, -1)
            ' With no matching rows nothing is inserted and the function still returns True.
            If dr.HasRows = True Then
                ' strINSERTw is rebuilt on every pass because the first assignment inside the loop
                ' uses = rather than +=. No text from the previous row carries over into the next
                ' statement.
                Dim strINSERTw As String
                ' One insert statement is built and executed per selected insurer. Ten matches
                ' mean ten round trips.
                While dr.Read

                    ' Values are matched to these columns by position. Adding, removing or
                    ' reordering a column needs the same change in the values list below.
                    strINSERTw = "insert into JISYFINP3("
                    ' The column list is identical for every row. Between iterations only the
                    ' three key values in the values list change.
                    strINSERTw += "  NENDO"
                    strINSERTw += " ,TCD"
                    strINSERTw += " ,HCD"
                    strINSERTw += " ,J301001"
                    strINSERTw += " ,J301002"
                    strINSERTw += " ,J301003"
                    strINSERTw += " ,J301004"
                    strINSERTw += " ,J301005"
                    strINSERTw += " ,J301006"
                    strINSERTw += " ,J301007"
                    strINSERTw += " ,J301008"
                    strINSERTw += " ,J301009"
                    strINSERTw += " ,J301010"
                    strINSERTw += " ,J301011"
                    strINSERTw += " ,J301012"
                    strINSERTw += " ,J301013"
                    strINSERTw += " ,J301014"
                    strINSERTw += " ,J301015"

                    ' Each figure column name is J301 followed by a block digit and a two-digit
                    ' position from 01 to 15. This is the block with digit 1, and each block is
                    ' fifteen consecutive names.
                    strINSERTw += " ,J301101"
                    strINSERTw += " ,J301102"
                    strINSERTw += " ,J301103"
                    strINSERTw += " ,J301104"
                    strINSERTw += " ,J301105"
                    strINSERTw += " ,J301106"
                    strINSERTw += " ,J301107"
                    strINSERTw += " ,J301108"
                    strINSERTw += " ,J301109"
                    strINSERTw += " ,J301110"
                    strINSERTw += " ,J301111"
                    strINSERTw += " ,J301112"
                    strINSERTw += " ,J301113"
                    strINSERTw += " ,J301114"
                    strINSERTw += " ,J301115"

                    ' The blank lines between blocks are layout only and add nothing to the SQL
                    ' text. Only the fifteen name lines of each block count toward the positional
                    ' match.
                    strINSERTw += " ,J301201"
                    strINSERTw += " ,J301202"
                    strINSERTw += " ,J301203"
                    strINSERTw += " ,J301204"
                    strINSERTw += " ,J301205"
                    strINSERTw += " ,J301206"
                    strINSERTw += " ,J301207"
                    strINSERTw += " ,J301208"
                    strINSERTw += " ,J301209"
                    strINSERTw += " ,J301210"
                    strINSERTw += " ,J301211"
                    strINSERTw += " ,J301212"
                    strINSERTw += " ,J301213"
                    strINSERTw += " ,J301214"
                    strINSERTw += " ,J301215"

                    strINSERTw += " ,J301301"
                    strINSERTw += " ,J301302"
                    strINSERTw += " ,J301303"
                    strINSERTw += " ,J301304"
                    strINSERTw += " ,J301305"
                    strINSERTw += " ,J301306"
                    strINSERTw += " ,J301307"
                    strINSERTw += " ,J301308"
                    strINSERTw += " ,J301309"
                    strINSERTw += " ,J301310"
                    strINSERTw += " ,J301311"
                    strINSERTw += " ,J301312"
                    strINSERTw += " ,J301313"
                    strINSERTw += " ,J301314"
                    strINSERTw += " ,J301315"

                    strINSERTw += " ,J301401"
                    strINSERTw += " ,J301402"
                    strINSERTw += " ,J301403"
                    strINSERTw += " ,J301404"
                    strINSERTw += " ,J301405"
                    strINSERTw += " ,J301406"
                    strINSERTw += " ,J301407"
                    strINSERTw += " ,J301408"
                    strINSERTw += " ,J301409"
                    strINSERTw += " ,J301410"
                    strINSERTw += " ,J301411"
                    strINSERTw += " ,J301412"
                    strINSERTw += " ,J301413"
                    strINSERTw += " ,J301414"
                    strINSERTw += " ,J301415"

                    strINSERTw += " ,J301501"
                    strINSERTw += " ,J301502"
                    strINSERTw += " ,J301503"
                    strINSERTw += " ,J301504"
                    strINSERTw += " ,J301505"
                    strINSERTw += " ,J301506"
                    strINSERTw += " ,J301507"
                    strINSERTw += " ,J301508"
                    strINSERTw += " ,J301509"
                    strINSERTw += " ,J301510"
                    strINSERTw += " ,J301511"
                    strINSERTw += " ,J301512"
                    strINSERTw += " ,J301513"
                    strINSERTw += " ,J301514"
                    strINSERTw += " ,J301515"

                    ' The block digit jumps from 5 to 7 here, so there are no J3016xx columns. The
                    ' list holds nine blocks, digits 0 to 5 and 7 to 9, for 135 figure columns.
                    strINSERTw += " ,J301701"
                    strINSERTw += " ,J301702"
                    strINSERTw += " ,J301703"
                    strINSERTw += " ,J301704"
                    strINSERTw += " ,J301705"
                    strINSERTw += " ,J301706"
                    strINSERTw += " ,J301707"
                    strINSERTw += " ,J301708"
                    strINSERTw += " ,J301709"
                    strINSERTw += " ,J301710"
                    strINSERTw += " ,J301711"
                    strINSERTw += " ,J301712"
                    strINSERTw += " ,J301713"
                    strINSERTw += " ,J301714"
                    strINSERTw += " ,J301715"

                    strINSERTw += " ,J301801"
                    strINSERTw += " ,J301802"
                    strINSERTw += " ,J301803"
                    strINSERTw += " ,J301804"
                    strINSERTw += " ,J301805"
                    strINSERTw += " ,J301806"
                    strINSERTw += " ,J301807"
                    strINSERTw += " ,J301808"
                    strINSERTw += " ,J301809"
                    strINSERTw += " ,J301810"
                    strINSERTw += " ,J301811"
                    strINSERTw += " ,J301812"
                    strINSERTw += " ,J301813"
                    strINSERTw += " ,J301814"
                    strINSERTw += " ,J301815"

                    strINSERTw += " ,J301901"
                    strINSERTw += " ,J301902"
                    strINSERTw += " ,J301903"
                    strINSERTw += " ,J301904"
                    strINSERTw += " ,J301905"
                    strINSERTw += " ,J301906"
                    strINSERTw += " ,J301907"
                    strINSERTw += " ,J301908"
                    strINSERTw += " ,J301909"
                    strINSERTw += " ,J301910"
                    strINSERTw += " ,J301911"
                    strINSERTw += " ,J301912"
                    strINSERTw += " ,J301913"
                    strINSERTw += " ,J301914"
                    strINSERTw += " ,J301915"
                    ' The closing parenthesis ends a list of 138 names, the three keys plus the
                    ' 135 figure columns. The values list built next must also come to 138 entries
                    ' in the same order.
                    strINSERTw += ")"

                    ' Values go into the statement as SQL literals in the same order as the names
                    ' above. The statement text is therefore complete before it is executed.
                    strINSERTw += " values("
                    ' NENDO is copied back as the text read from the matched row, not re-formatted
                    ' from gﾈﾝﾄﾞ.
                    strINSERTw += " '" + dr("tb1_NENDO") + "'"

                    ' TCD and HCD are written unquoted, as numeric literals taken from the same
                    ' row.
                    strINSERTw += "," & dr("tb1_TCD").ToString
                    ' For example, a row with TCD 13 and HCD 301 adds ,13,301 right after the
                    ' quoted NENDO. The key values are in place before any figure values are
                    ' appended.
                    strINSERTw += "," & dr("tb1_HCD").ToString

                    ' This null run fills the first block, J301001 to J301015, so those figures
                    ' start blank rather than zero.
                    strINSERTw += ",null"
                    ' The null run has fifteen entries in all, counting the one just above, one
                    ' per J3010xx column. If that block gains or loses a column, this run must
                    ' change by the same count.
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    ' From J301101 onward every figure starts at 0. Later arithmetic such as
                    ' column + n gives a number here, whereas in SQL the same expression on the
                    ' null block stays null.
                    strINSERTw += ",0"
                    ' The zero run starts with the entry just above and continues to the closing
                    ' parenthesis, 120 entries in all. That is eight blocks, J3011xx to J3019xx
                    ' without J3016xx, at fifteen each: 8 × 15 = 120. With the 15 nulls that gives
                    ' 135, which matches the figure columns named above.
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    ' This last zero lines up with J301915, the final name in the column list. The
                    ' statement is closed with ); on the next line and then executed.
                    strINSERTw += ",0"
                    strINSERTw += ");"

                    ' Each row is written as soon as it is read. The reader stays open while the
                    ' insert runs.
                    db.ExecuteSql(strINSERTw, -1)

                End While
            End If
            ' This assignment is reached only after every matched row has been inserted. If any
            ' insert throws, control goes straight to Catch and this line is skipped.
            J070311FS3 = True
            ' Exit Function still runs the Finally block, so the reader is disposed before True is
            ' returned.
            Exit Function

        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J070311FS3 " + ex.Message, ex)
        Finally
            ' The reader is released only here, after the loop has finished.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same steps and selection rules as J070311FS3, but the target is JISYFINP4 with the J4 column
    ''' set. Changes to the where clause or row layout usually belong in both functions.
    ''' </summary>
    Public Function J070311FS4(g選択 As Integer, g区分 As String) As Boolean
        ' Apart from the table name JISYFINP4 and the J401 column prefix, the statements built
        ' below match those in J070311FS3 character for character. Run with the same arguments on
        ' unchanged data, both functions produce rows with the same keys in their tables.
        Dim dr As OdbcDataReader = Nothing
        ' As in J070311FS3, every path either sets True or throws.
        J070311FS4 = False

        '内部FROM句
        Dim strFROMw As String = "delete from JISYFINP4;"

        '取得項目
        Dim strSELw As String = "select "
        ' These aliases are read back by name inside the loop, exactly as in J070311FS3.
        strSELw &= " tb1.NENDO as tb1_NENDO"
        strSELw &= ",tb1.TCD as tb1_TCD"
        strSELw &= ",tb1.HCD as tb1_HCD"

        ' Only JISY08KF731 is read here. JISYFINP3, filled by J070311FS3, plays no part in this
        ' function.
        strSELw &= " from JISY08KF731 as tb1"

        'Where条件
        Dim strWHEREw As String

        '全体
        strWHEREw =
        " where tb1.NENDO = '" & gﾈﾝﾄﾞ & "'" &
        " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
        " and (" &
        "(tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or" & _
        "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and " & g選択.ToString & "= 1)" & _
        ")" & _
        " and tb1.HCD between 300 and 887" & _
        " and tb1.DIV = 1" & _
        " and tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' The Try starts only after the SQL text is complete. The delete, the select, the reads
        ' and the inserts are covered by Catch and Finally, while the string building above is
        ' not.
        Try
            ' The clear comes before the select, so JISYFINP4 is empty whenever no insurer
            ' matches.
            db.ExecuteSql(strFROMw, -1)
            Dim strSQLw As String
            ' With g選択 = 1 and g区分 = A, the finished text ends in "and tb1.DIV = 1 and tb1.KBN =
            ' 'A'". Before that comes the condition that keeps only insurers whose SEL is 1.
            strSQLw = strSELw & strWHEREw
            ' The reader selects from JISY08KF731 while the loop inserts into JISYFINP4. Because
            ' the two tables differ, rows inserted during the loop can never show up in this
            ' reader's result.
            dr = db.ExecuteSql2(strSQLw, -1)
            ' HasRows is tested before the loop. With no match the While is skipped, and JISYFINP4
            ' stays empty after the delete.
            If dr.HasRows = True Then
                ' The variable is declared outside the loop but fully reassigned at the start of
                ' each pass, so each statement starts from scratch.
                Dim strINSERTw As String
                ' One insert per matched insurer, executed inside the read loop.
                While dr.Read

                    ' Values below line up with these columns by position.
                    strINSERTw = "insert into JISYFINP4("
                    ' The names NENDO, TCD and HCD come in the same order as the three key values
                    ' written after values(. Changing that order here needs the same change there.
                    strINSERTw += "  NENDO"
                    strINSERTw += " ,TCD"
                    strINSERTw += " ,HCD"
                    strINSERTw += " ,J401001"
                    strINSERTw += " ,J401002"
                    strINSERTw += " ,J401003"
                    strINSERTw += " ,J401004"
                    strINSERTw += " ,J401005"
                    strINSERTw += " ,J401006"
                    strINSERTw += " ,J401007"
                    strINSERTw += " ,J401008"
                    strINSERTw += " ,J401009"
                    strINSERTw += " ,J401010"
                    strINSERTw += " ,J401011"
                    strINSERTw += " ,J401012"
                    strINSERTw += " ,J401013"
                    strINSERTw += " ,J401014"
                    strINSERTw += " ,J401015"

                    strINSERTw += " ,J401101"
                    strINSERTw += " ,J401102"
                    strINSERTw += " ,J401103"
                    strINSERTw += " ,J401104"
                    strINSERTw += " ,J401105"
                    strINSERTw += " ,J401106"
                    strINSERTw += " ,J401107"
                    strINSERTw += " ,J401108"
                    strINSERTw += " ,J401109"
                    strINSERTw += " ,J401110"
                    strINSERTw += " ,J401111"
                    strINSERTw += " ,J401112"
                    strINSERTw += " ,J401113"
                    strINSERTw += " ,J401114"
                    strINSERTw += " ,J401115"

                    strINSERTw += " ,J401201"
                    strINSERTw += " ,J401202"
                    strINSERTw += " ,J401203"
                    strINSERTw += " ,J401204"
                    strINSERTw += " ,J401205"
                    strINSERTw += " ,J401206"
                    strINSERTw += " ,J401207"
                    strINSERTw += " ,J401208"
                    strINSERTw += " ,J401209"
                    strINSERTw += " ,J401210"
                    strINSERTw += " ,J401211"
                    strINSERTw += " ,J401212"
                    strINSERTw += " ,J401213"
                    strINSERTw += " ,J401214"
                    strINSERTw += " ,J401215"

                    strINSERTw += " ,J401301"
                    strINSERTw += " ,J401302"
                    strINSERTw += " ,J401303"
                    strINSERTw += " ,J401304"
                    strINSERTw += " ,J401305"
                    strINSERTw += " ,J401306"
                    strINSERTw += " ,J401307"
                    strINSERTw += " ,J401308"
                    strINSERTw += " ,J401309"
                    strINSERTw += " ,J401310"
                    strINSERTw += " ,J401311"
                    strINSERTw += " ,J401312"
                    strINSERTw += " ,J401313"
                    strINSERTw += " ,J401314"
                    strINSERTw += " ,J401315"
                    strINSERTw += " ,J401401"
                    strINSERTw += " ,J401402"
                    strINSERTw += " ,J401403"
                    strINSERTw += " ,J401404"
                    strINSERTw += " ,J401405"
                    strINSERTw += " ,J401406"
                    strINSERTw += " ,J401407"
                    strINSERTw += " ,J401408"
                    strINSERTw += " ,J401409"
                    strINSERTw += " ,J401410"
                    strINSERTw += " ,J401411"
                    strINSERTw += " ,J401412"
                    strINSERTw += " ,J401413"
                    strINSERTw += " ,J401414"
                    strINSERTw += " ,J401415"

                    strINSERTw += " ,J401501"
                    strINSERTw += " ,J401502"
                    strINSERTw += " ,J401503"
                    strINSERTw += " ,J401504"
                    strINSERTw += " ,J401505"
                    strINSERTw += " ,J401506"
                    strINSERTw += " ,J401507"
                    strINSERTw += " ,J401508"
                    strINSERTw += " ,J401509"
                    strINSERTw += " ,J401510"
                    strINSERTw += " ,J401511"
                    strINSERTw += " ,J401512"
                    strINSERTw += " ,J401513"
                    strINSERTw += " ,J401514"
                    strINSERTw += " ,J401515"

                    ' As in JISYFINP3, the block digit goes from 5 straight to 7, so there are no
                    ' J4016xx columns. J4014xx above is a full block of fifteen even though no
                    ' blank line separates it from J4013xx.
                    strINSERTw += " ,J401701"
                    strINSERTw += " ,J401702"
                    strINSERTw += " ,J401703"
                    strINSERTw += " ,J401704"
                    strINSERTw += " ,J401705"
                    strINSERTw += " ,J401706"
                    strINSERTw += " ,J401707"
                    strINSERTw += " ,J401708"
                    strINSERTw += " ,J401709"
                    strINSERTw += " ,J401710"
                    strINSERTw += " ,J401711"
                    strINSERTw += " ,J401712"
                    strINSERTw += " ,J401713"
                    strINSERTw += " ,J401714"
                    strINSERTw += " ,J401715"

                    strINSERTw += " ,J401801"
                    strINSERTw += " ,J401802"
                    strINSERTw += " ,J401803"
                    strINSERTw += " ,J401804"
                    strINSERTw += " ,J401805"
                    strINSERTw += " ,J401806"
                    strINSERTw += " ,J401807"
                    strINSERTw += " ,J401808"
                    strINSERTw += " ,J401809"
                    strINSERTw += " ,J401810"
                    strINSERTw += " ,J401811"
                    strINSERTw += " ,J401812"
                    strINSERTw += " ,J401813"
                    strINSERTw += " ,J401814"
                    strINSERTw += " ,J401815"

                    strINSERTw += " ,J401901"
                    strINSERTw += " ,J401902"
                    strINSERTw += " ,J401903"
                    strINSERTw += " ,J401904"
                    strINSERTw += " ,J401905"
                    strINSERTw += " ,J401906"
                    strINSERTw += " ,J401907"
                    strINSERTw += " ,J401908"
                    strINSERTw += " ,J401909"
                    strINSERTw += " ,J401910"
                    strINSERTw += " ,J401911"
                    strINSERTw += " ,J401912"
                    strINSERTw += " ,J401913"
                    strINSERTw += " ,J401914"
                    strINSERTw += " ,J401915"
                    ' The list closes with 138 names, three keys and 135 figure columns, the same
                    ' count as the JISYFINP3 statement. The values list must match it entry for
                    ' entry.
                    strINSERTw += ")"

                    strINSERTw += " values("
                    ' NENDO is taken from the matched row as stored text.
                    strINSERTw += " '" + dr("tb1_NENDO") + "'"

                    ' TCD and HCD are appended through ToString without quotes, so they must read
                    ' as numbers in SQL. For example, TCD 13 and HCD 305 add ,13,305 after the
                    ' quoted NENDO.
                    strINSERTw += "," & dr("tb1_TCD").ToString
                    strINSERTw += "," & dr("tb1_HCD").ToString

                    ' J401001 to J401015 start as null. Every column after them starts at 0.
                    strINSERTw += ",null"
                    ' Counting the entry just above, this run has fifteen nulls, one for each of
                    ' J401001 to J401015. If that block changes size, this run must change with
                    ' it.
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    strINSERTw += ",null"
                    ' Zero-filled columns from J401101 onward can be added to directly. The null
                    ' block above cannot.
                    strINSERTw += ",0"
                    ' Together with the entry above, 120 zeros follow, one for each column from
                    ' J401101 to J401915. With the fifteen nulls that gives 135 figure values,
                    ' matching the names.
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    strINSERTw += ",0"
                    ' This final zero lines up with J401915. The next line closes the statement
                    ' with ); before it is executed.
                    strINSERTw += ",0"
                    strINSERTw += ");"

                    ' Each insert runs before the next row is read. If the third insert fails, the
                    ' first two have already been executed and the remaining rows are never read
                    ' before Finally disposes the reader.
                    db.ExecuteSql(strINSERTw, -1)

                End While
            End If
            ' No count of inserted rows is returned. A caller that needs to know whether any
            ' insurer matched has to check JISYFINP4 itself.
            J070311FS4 = True
            ' Finally still runs after Exit Function, disposing the reader.
            Exit Function

        Catch ex As Exception
            ' The message is prefixed with the function name and the cause is kept as the inner
            ' exception.
            Throw New Exception("J070311FS4 " + ex.Message, ex)
        Finally
            ' Dispose runs on success and on failure alike. When the select was never reached, dr
            ' is still Nothing and the call is skipped.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function


End Class
