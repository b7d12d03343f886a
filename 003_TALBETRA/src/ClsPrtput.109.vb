' Two functions rebuild the work tables JISYFINP3 and JISYFINP4, writing one placeholder row for
' each matching key row in JISY08F41C. Each function first deletes every row of its table. It then
' selects NENDO, TCD and HCD using the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and
' for each row read it inserts the three keys followed by 15 nulls and 120 zeros. The two
' functions differ only in the table they write and in the J3/J4 prefix of its columns, so a
' change to the filter or to the column list belongs in both. Both run all their SQL through the
' shared db object, and neither relies on the other having run.
Option Explicit On

Imports System.Web.UI.WebControls

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Builds JISYFINP3 from scratch. g選択 picks the filter: 0 keeps only the HCD equal to
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every HCD flagged SEL = 1 in 保険者マスタ, and any other value matches
    ''' nothing, which leaves the table empty. The result is True once the delete, the select and
    ''' every insert have finished. Any failure is rethrown, so False never reaches a caller.
    ''' </summary>
    Public Function J07043FS3(ByVal g選択 As Integer) As Boolean

        ' Declared outside the Try so that the Finally block can dispose it. It stays Nothing if
        ' an exception comes before the select assigns it.
        Dim DR As Odbc.OdbcDataReader = Nothing

        ' Preset to False and changed to True only at the very end of the Try block, after the
        ' last insert.
        J07043FS3 = False

        'メイン　SQL文用意
        Dim sqlSTR As String = "delete from JISYFINP3;"

        ' The key query reads from JISY08F41C. The aliases tb1_NENDO, tb1_TCD and tb1_HCD are the
        ' names the loop below uses to pull values from the reader.
        Dim selSTR As String
        selSTR = "select "

        selSTR += " tb1.NENDO as tb1_NENDO"
        selSTR += ",tb1.TCD as tb1_TCD"
        selSTR += ",tb1.HCD as tb1_HCD"
        selSTR += " from JISY08F41C as tb1"

        ' NENDO is matched as a quoted text literal. The values are pasted straight into the SQL
        ' text, so they must hold plain year and code values for the statement to parse.
        selSTR += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is converted with ToString and left unquoted, so TCD is compared with a
        ' number literal.
        selSTR += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        selSTR += "  and  "
        selSTR += "("
        ' g選択 is written into the SQL as a literal, so each branch contains a constant test such
        ' as 0 = 0 or 1 = 0. With g選択 = 0 the first branch reduces to tb1.HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
        ' the second is switched off. For example, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 12 keeps only rows whose HCD is
        ' 12.
        selSTR += "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0) or "
        ' With g選択 = 1 the first branch is switched off, and a row is kept when the 保険者マスタ entry
        ' with the same TCD and HCD has SEL = 1. If no master entry exists, the subquery yields
        ' null, the comparison is not true, and the row is dropped.
        selSTR += "( (select SEL from 保険者マスタ where  TCD = tb1.TCD" & "  and  HCD = tb1.HCD" & ")  = 1" & "  and   " & g選択.ToString & "= 1)"
        selSTR += ")"
        ' The bounds are numeric literals, so 001 is just 1 and the range is 1 to 299 inclusive.
        ' For example, HCD 300 is excluded even when it passes the branch above. Only rows that
        ' also have DIV = 1 follow.
        selSTR += "  and  tb1.HCD between 001 and 299"
        selSTR += "  and  tb1.DIV = 1"

        ' The delete, the select and the inserts all sit in one Try, so any database error among
        ' them is wrapped with this function's name by the Catch below.
        Try

            '削除
            db.ExecuteSql(sqlSTR, -1)

            ' The reader stays open across the whole loop while each insert runs through the same
            ' db object. It is closed only in Finally.
            DR = db.ExecuteSql2(selSTR, -1)


            ' When the select finds nothing, the loop is skipped and JISYFINP3 stays empty after
            ' the delete above, yet the function still returns True.
            If DR.HasRows Then

                '取得レコード分繰り返し
                Do Until Not DR.Read

                    ' A fresh statement is built for every key row. The column list is identical
                    ' each time; only the first three values change.
                    Dim InsSQL As String
                    InsSQL = "insert into JISYFINP3("
                    InsSQL += "  NENDO"
                    InsSQL += " ,TCD"
                    InsSQL += " ,HCD"
                    ' The data columns come in blocks of 15, starting with J301001 to J301015. The
                    ' values section below must list exactly one value per column in this same
                    ' order: 3 keys plus 135 data columns.
                    InsSQL += " ,J301001"
                    InsSQL += " ,J301002"
                    InsSQL += " ,J301003"
                    InsSQL += " ,J301004"
                    InsSQL += " ,J301005"
                    InsSQL += " ,J301006"
                    InsSQL += " ,J301007"
                    InsSQL += " ,J301008"
                    InsSQL += " ,J301009"
                    InsSQL += " ,J301010"
                    InsSQL += " ,J301011"
                    InsSQL += " ,J301012"
                    InsSQL += " ,J301013"
                    InsSQL += " ,J301014"
                    InsSQL += " ,J301015"
                    InsSQL += " ,J301101"
                    InsSQL += " ,J301102"
                    InsSQL += " ,J301103"
                    InsSQL += " ,J301104"
                    InsSQL += " ,J301105"
                    InsSQL += " ,J301106"
                    InsSQL += " ,J301107"
                    InsSQL += " ,J301108"
                    InsSQL += " ,J301109"
                    InsSQL += " ,J301110"
                    InsSQL += " ,J301111"
                    InsSQL += " ,J301112"
                    InsSQL += " ,J301113"
                    InsSQL += " ,J301114"
                    InsSQL += " ,J301115"
                    InsSQL += " ,J301201"
                    InsSQL += " ,J301202"
                    InsSQL += " ,J301203"
                    InsSQL += " ,J301204"
                    InsSQL += " ,J301205"
                    InsSQL += " ,J301206"
                    InsSQL += " ,J301207"
                    InsSQL += " ,J301208"
                    InsSQL += " ,J301209"
                    InsSQL += " ,J301210"
                    InsSQL += " ,J301211"
                    InsSQL += " ,J301212"
                    InsSQL += " ,J301213"
                    InsSQL += " ,J301214"
                    InsSQL += " ,J301215"
                    InsSQL += " ,J301301"
                    InsSQL += " ,J301302"
                    InsSQL += " ,J301303"
                    InsSQL += " ,J301304"
                    InsSQL += " ,J301305"
                    InsSQL += " ,J301306"
                    InsSQL += " ,J301307"
                    InsSQL += " ,J301308"
                    InsSQL += " ,J301309"
                    InsSQL += " ,J301310"
                    InsSQL += " ,J301311"
                    InsSQL += " ,J301312"
                    InsSQL += " ,J301313"
                    InsSQL += " ,J301314"
                    InsSQL += " ,J301315"
                    InsSQL += " ,J301401"
                    InsSQL += " ,J301402"
                    InsSQL += " ,J301403"
                    InsSQL += " ,J301404"
                    InsSQL += " ,J301405"
                    InsSQL += " ,J301406"
                    InsSQL += " ,J301407"
                    InsSQL += " ,J301408"
                    InsSQL += " ,J301409"
                    InsSQL += " ,J301410"
                    InsSQL += " ,J301411"
                    InsSQL += " ,J301412"
                    InsSQL += " ,J301413"
                    InsSQL += " ,J301414"
                    InsSQL += " ,J301415"
                    InsSQL += " ,J301501"
                    InsSQL += " ,J301502"
                    InsSQL += " ,J301503"
                    InsSQL += " ,J301504"
                    InsSQL += " ,J301505"
                    InsSQL += " ,J301506"
                    InsSQL += " ,J301507"
                    InsSQL += " ,J301508"
                    InsSQL += " ,J301509"
                    InsSQL += " ,J301510"
                    InsSQL += " ,J301511"
                    InsSQL += " ,J301512"
                    InsSQL += " ,J301513"
                    InsSQL += " ,J301514"
                    InsSQL += " ,J301515"
                    ' The block numbering jumps from 15xx to 17xx with no 16xx block, so the nine
                    ' blocks give 9 × 15 = 135 data columns.
                    InsSQL += " ,J301701"
                    InsSQL += " ,J301702"
                    InsSQL += " ,J301703"
                    InsSQL += " ,J301704"
                    InsSQL += " ,J301705"
                    InsSQL += " ,J301706"
                    InsSQL += " ,J301707"
                    InsSQL += " ,J301708"
                    InsSQL += " ,J301709"
                    InsSQL += " ,J301710"
                    InsSQL += " ,J301711"
                    InsSQL += " ,J301712"
                    InsSQL += " ,J301713"
                    InsSQL += " ,J301714"
                    InsSQL += " ,J301715"
                    InsSQL += " ,J301801"
                    InsSQL += " ,J301802"
                    InsSQL += " ,J301803"
                    InsSQL += " ,J301804"
                    InsSQL += " ,J301805"
                    InsSQL += " ,J301806"
                    InsSQL += " ,J301807"
                    InsSQL += " ,J301808"
                    InsSQL += " ,J301809"
                    InsSQL += " ,J301810"
                    InsSQL += " ,J301811"
                    InsSQL += " ,J301812"
                    InsSQL += " ,J301813"
                    InsSQL += " ,J301814"
                    InsSQL += " ,J301815"
                    InsSQL += " ,J301901"
                    InsSQL += " ,J301902"
                    InsSQL += " ,J301903"
                    InsSQL += " ,J301904"
                    InsSQL += " ,J301905"
                    InsSQL += " ,J301906"
                    InsSQL += " ,J301907"
                    InsSQL += " ,J301908"
                    InsSQL += " ,J301909"
                    InsSQL += " ,J301910"
                    InsSQL += " ,J301911"
                    InsSQL += " ,J301912"
                    InsSQL += " ,J301913"
                    InsSQL += " ,J301914"
                    InsSQL += " ,J301915"
                    ' Closes the column list, so 138 values must follow.
                    InsSQL += ")"
                    InsSQL += " values("
                    ' NENDO is written back as a quoted text value. TCD and HCD are converted with
                    ' ToString and written unquoted, matching how they were compared in the
                    ' select.
                    InsSQL += " '" + DR("tb1_NENDO") + "'"
                    InsSQL += "," & DR("tb1_TCD").ToString
                    InsSQL += "," & DR("tb1_HCD").ToString

                    ' These 15 nulls fill the first block, J301001 to J301015, which is left
                    ' without a value.
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"


                    ' From here on, eight blocks of 15 zeros fill J301101 through J301915, 120
                    ' values in all. Together with the 15 nulls, that gives the 135 values the
                    ' column list needs. Adding or removing a column means changing both lists at
                    ' the same position.
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    ' Closes the values list. The statement is executed once per key row, so N
                    ' matching rows mean N separate inserts.
                    InsSQL += ");"

                    'DB更新
                    db.ExecuteSql(InsSQL, -1)

                Loop

            End If

            ' Reached only when the delete, the select and every insert ran without throwing.
            J07043FS3 = True

        Catch ex As Exception
            ' Prefixing the method name tells the caller which rebuild failed. The original
            ' exception is kept as InnerException.
            Throw New Exception("J07043FS3 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike. The Nothing check covers an exception raised
            ' before the select assigned the reader.
            If DR IsNot Nothing Then DR.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds JISYFINP4 with the same JISY08F41C filter and the same g選択 rule as J07043FS3. A
    ''' value of 0 selects the single HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 selects every HCD with SEL =
    ''' 1 in 保険者マスタ. Only the target table and the J4 column prefix differ, so both copies of the
    ''' query must be kept in step.
    ''' </summary>
    Public Function J07043FS4(ByVal g選択 As Integer) As Boolean

        Dim DR As Odbc.OdbcDataReader = Nothing

        ' As in the J3 rebuild, False is never returned: the function ends with True or with an
        ' exception.
        J07043FS4 = False

        'メイン　SQL文用意
        Dim sqlSTR As String = "delete from JISYFINP4;"

        Dim selSTR As String
        selSTR = "select "

        selSTR += " tb1.NENDO as tb1_NENDO"
        selSTR += ",tb1.TCD as tb1_TCD"
        selSTR += ",tb1.HCD as tb1_HCD"
        selSTR += " from JISY08F41C as tb1"

        ' Same key filter as the J3 rebuild. Each matching JISY08F41C row produces one insert, so
        ' two JISY08F41C rows with the same NENDO, TCD and HCD would give two identical rows in
        ' JISYFINP4.
        selSTR += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        selSTR += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        selSTR += "  and  "
        selSTR += "("
        ' Any g選択 other than 0 or 1 makes both branches false, so no rows come back.
        selSTR += "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0) or "
        selSTR += "( (select SEL from 保険者マスタ where  TCD = tb1.TCD" & "  and  HCD = tb1.HCD" & ")  = 1" & "  and   " & g選択.ToString & "= 1)"
        selSTR += ")"
        selSTR += "  and  tb1.HCD between 001 and 299"
        selSTR += "  and  tb1.DIV = 1"

        Try

            '削除
            db.ExecuteSql(sqlSTR, -1)

            ' Only the three aliased columns are read from this reader; they supply the key values
            ' for each insert.
            DR = db.ExecuteSql2(selSTR, -1)


            ' An empty result leaves JISYFINP4 empty but still counts as success.
            If DR.HasRows Then

                '取得レコード分繰り返し
                Do Until Not DR.Read

                    Dim InsSQL As String
                    ' The column order here must match the values order further down: NENDO, TCD,
                    ' HCD, then the nine J4 blocks of 15.
                    InsSQL = "insert into JISYFINP4("
                    InsSQL += "  NENDO"
                    InsSQL += " ,TCD"
                    InsSQL += " ,HCD"
                    InsSQL += " ,J401001"
                    InsSQL += " ,J401002"
                    InsSQL += " ,J401003"
                    InsSQL += " ,J401004"
                    InsSQL += " ,J401005"
                    InsSQL += " ,J401006"
                    InsSQL += " ,J401007"
                    InsSQL += " ,J401008"
                    InsSQL += " ,J401009"
                    InsSQL += " ,J401010"
                    InsSQL += " ,J401011"
                    InsSQL += " ,J401012"
                    InsSQL += " ,J401013"
                    InsSQL += " ,J401014"
                    InsSQL += " ,J401015"
                    InsSQL += " ,J401101"
                    InsSQL += " ,J401102"
                    InsSQL += " ,J401103"
                    InsSQL += " ,J401104"
                    InsSQL += " ,J401105"
                    InsSQL += " ,J401106"
                    InsSQL += " ,J401107"
                    InsSQL += " ,J401108"
                    InsSQL += " ,J401109"
                    InsSQL += " ,J401110"
                    InsSQL += " ,J401111"
                    InsSQL += " ,J401112"
                    InsSQL += " ,J401113"
                    InsSQL += " ,J401114"
                    InsSQL += " ,J401115"
                    InsSQL += " ,J401201"
                    InsSQL += " ,J401202"
                    InsSQL += " ,J401203"
                    InsSQL += " ,J401204"
                    InsSQL += " ,J401205"
                    InsSQL += " ,J401206"
                    InsSQL += " ,J401207"
                    InsSQL += " ,J401208"
                    InsSQL += " ,J401209"
                    InsSQL += " ,J401210"
                    InsSQL += " ,J401211"
                    InsSQL += " ,J401212"
                    InsSQL += " ,J401213"
                    InsSQL += " ,J401214"
                    InsSQL += " ,J401215"
                    InsSQL += " ,J401301"
                    InsSQL += " ,J401302"
                    InsSQL += " ,J401303"
                    InsSQL += " ,J401304"
                    InsSQL += " ,J401305"
                    InsSQL += " ,J401306"
                    InsSQL += " ,J401307"
                    InsSQL += " ,J401308"
                    InsSQL += " ,J401309"
                    InsSQL += " ,J401310"
                    InsSQL += " ,J401311"
                    InsSQL += " ,J401312"
                    InsSQL += " ,J401313"
                    InsSQL += " ,J401314"
                    InsSQL += " ,J401315"
                    InsSQL += " ,J401401"
                    InsSQL += " ,J401402"
                    InsSQL += " ,J401403"
                    InsSQL += " ,J401404"
                    InsSQL += " ,J401405"
                    InsSQL += " ,J401406"
                    InsSQL += " ,J401407"
                    InsSQL += " ,J401408"
                    InsSQL += " ,J401409"
                    InsSQL += " ,J401410"
                    InsSQL += " ,J401411"
                    InsSQL += " ,J401412"
                    InsSQL += " ,J401413"
                    InsSQL += " ,J401414"
                    InsSQL += " ,J401415"
                    InsSQL += " ,J401501"
                    InsSQL += " ,J401502"
                    InsSQL += " ,J401503"
                    InsSQL += " ,J401504"
                    InsSQL += " ,J401505"
                    InsSQL += " ,J401506"
                    InsSQL += " ,J401507"
                    InsSQL += " ,J401508"
                    InsSQL += " ,J401509"
                    InsSQL += " ,J401510"
                    InsSQL += " ,J401511"
                    InsSQL += " ,J401512"
                    InsSQL += " ,J401513"
                    InsSQL += " ,J401514"
                    InsSQL += " ,J401515"
                    ' As in the J3 list, no 16xx block sits between 15xx and 17xx.
                    InsSQL += " ,J401701"
                    InsSQL += " ,J401702"
                    InsSQL += " ,J401703"
                    InsSQL += " ,J401704"
                    InsSQL += " ,J401705"
                    InsSQL += " ,J401706"
                    InsSQL += " ,J401707"
                    InsSQL += " ,J401708"
                    InsSQL += " ,J401709"
                    InsSQL += " ,J401710"
                    InsSQL += " ,J401711"
                    InsSQL += " ,J401712"
                    InsSQL += " ,J401713"
                    InsSQL += " ,J401714"
                    InsSQL += " ,J401715"
                    InsSQL += " ,J401801"
                    InsSQL += " ,J401802"
                    InsSQL += " ,J401803"
                    InsSQL += " ,J401804"
                    InsSQL += " ,J401805"
                    InsSQL += " ,J401806"
                    InsSQL += " ,J401807"
                    InsSQL += " ,J401808"
                    InsSQL += " ,J401809"
                    InsSQL += " ,J401810"
                    InsSQL += " ,J401811"
                    InsSQL += " ,J401812"
                    InsSQL += " ,J401813"
                    InsSQL += " ,J401814"
                    InsSQL += " ,J401815"
                    InsSQL += " ,J401901"
                    InsSQL += " ,J401902"
                    InsSQL += " ,J401903"
                    InsSQL += " ,J401904"
                    InsSQL += " ,J401905"
                    InsSQL += " ,J401906"
                    InsSQL += " ,J401907"
                    InsSQL += " ,J401908"
                    InsSQL += " ,J401909"
                    InsSQL += " ,J401910"
                    InsSQL += " ,J401911"
                    InsSQL += " ,J401912"
                    InsSQL += " ,J401913"
                    InsSQL += " ,J401914"
                    InsSQL += " ,J401915"
                    InsSQL += ")"
                    InsSQL += " values("
                    ' Quoting mirrors the select: NENDO is quoted, while TCD and HCD are bare
                    ' numbers.
                    InsSQL += " '" + DR("tb1_NENDO") + "'"
                    InsSQL += "," & DR("tb1_TCD").ToString
                    InsSQL += "," & DR("tb1_HCD").ToString

                    ' J401001 to J401015 receive null.
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"
                    InsSQL += ",null"


                    ' J401101 through J401915 receive 0, eight blocks of 15 values, for 135 data
                    ' values in total with the nulls above.
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"
                    InsSQL += ",0"

                    ' Closes the values list of 138 entries; one insert is issued per key row.
                    InsSQL += ");"

                    'DB更新
                    db.ExecuteSql(InsSQL, -1)

                Loop

            End If

            ' Set only after every insert for every key row has run.
            J07043FS4 = True

        Catch ex As Exception
            ' The J07043FS4 prefix separates failures here from those of the J3 rebuild.
            Throw New Exception("J07043FS4 " & ex.Message, ex)
        Finally
            ' Releases the reader on every path, including when the select itself failed and DR is
            ' still Nothing.
            If DR IsNot Nothing Then DR.Dispose()
        End Try

    End Function

End Class
