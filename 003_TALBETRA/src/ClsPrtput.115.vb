' Rebuilds two report work tables, JISYFINP3 and JISYFINP4, with one starting row per insurer
' picked from JISY08F41A. Each function first empties its own table. It then selects NENDO, TCD
' and HCD from JISY08F41A using the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, plus its
' g選択 argument, and inserts one row per result whose first 15 J columns are null and whose other
' 120 are zero. Both go through the shared db object: ExecuteSql for statements, ExecuteSql2 for
' the reader. The two functions share no state with each other and may be called in either order.
Imports System.Data.Odbc

Partial Public Class ClsPrtput
    '*********************************
    '*　　　　　　　宣言　　　　　　　*
    '*********************************


    '特定検診・特定保健指導委託費集計表（様式3-1ア、様式3-3） 委託料区分3
    Public Function J07045FS3(ByVal g選択 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader. If the delete or the select throws first, there is nothing to dispose.
        Dim dr As OdbcDataReader = Nothing

        ' Holds only the delete statement, which is sent once, before the select.
        Dim strSQL As String
        ' Reused twice over: first it holds the select text, then each loop pass overwrites it
        ' with a fresh insert. The select has already been sent by then, so overwriting it does
        ' not disturb the open reader.
        Dim value As String

        ' Only the success path after the loop sets the result to True. Every exception is
        ' rethrown in the Catch, so a caller sees either True or an exception, never a normal
        ' return of False.
        J07045FS3 = False

        '---------------------------------------------------
        '帳票出力用テーブル削除
        strSQL = "delete from JISYFINP3;"
        '---------------------------------------------------


        'ＳＱＬ文の編集
        '対象となる保険者分繰り返す

        value = "select "
        'テーブル1
        value = value & " tb1.NENDO as tb1_NENDO"
        ' The insert below reads these columns back through the aliases tb1_TCD and tb1_HCD. If an
        ' alias changes, the matching dr.Item name must change too.
        value = value & ",tb1.TCD as tb1_TCD"
        ' HCD is filtered to 1 through 299 below; the leading zeros in "001" are just part of a
        ' numeric literal.
        value = value & ",tb1.HCD as tb1_HCD"

        ' The where clause keeps rows for year gﾈﾝﾄﾞ (compared as quoted text) and prefecture
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with DIV = 1 and HCD from 1 to 299. Then g選択 picks the insurers. With 0,
        ' only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept; for example, 5 keeps only HCD 5. With 1,
        ' every insurer whose 保険者マスタ row for the same TCD and HCD has SEL = 1 is kept. Any other
        ' g選択 value matches neither branch, so no rows come back. An insurer with no master row
        ' gives a null comparison and is left out.
        value = value & " from JISY08F41A as tb1"
        '条件
        value = value & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                        " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                        " and " & _
                                    " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                                    " and   " & g選択.ToString & " = 0) " & _
                                    "or " & _
                                    "( " & _
                                    "(select SEL from 保険者マスタ where " & _
                                        " TCD = tb1.TCD " & _
                                        " and  HCD = tb1.HCD) " & _
                                    " = 1 " & _
                                    " and   " & g選択.ToString & "= 1)" & _
                                    ") " & _
                        " and  tb1.HCD between 001 and 299" & _
                        "  and  tb1.DIV = 1"

        ' The delete sits inside the Try, so a failing delete is also wrapped and rethrown with
        ' this function's name. The delete runs whether or not the select finds rows, so when
        ' nothing matches, JISYFINP3 is left empty and the function still returns True.
        Try

            '帳票出力用テーブル削除のＳＱＬ文発行
            db.ExecuteSql(strSQL, -1)

            'ＳＱＬ文実行
            dr = db.ExecuteSql2(value, -1)

            'レコードが有る場合
            If dr.HasRows = True Then
                'レコード巡回
                Do While dr.Read

                    '------------------------------------------------------------------------------------
                    '<-- 2016.03.15 帳票出力用テーブル（JISYFINP3）へデータの出力処理（仮）
                    '------------------------------------------------------------------------------------
                    value = "insert into JISYFINP3("
                    ' The insert names its columns explicitly. Each value appended after "values("
                    ' is matched to them purely by position, so any column added or removed here
                    ' needs the same change in the values list.
                    value = value & "  NENDO"
                    value = value & " ,TCD"
                    value = value & " ,HCD"
                    ' This J3010xx group of fifteen columns receives the fifteen null literals
                    ' that follow the three key values.
                    value = value & " ,J301001"
                    value = value & " ,J301002"
                    value = value & " ,J301003"
                    value = value & " ,J301004"
                    value = value & " ,J301005"
                    value = value & " ,J301006"
                    value = value & " ,J301007"
                    value = value & " ,J301008"
                    value = value & " ,J301009"
                    value = value & " ,J301010"
                    value = value & " ,J301011"
                    value = value & " ,J301012"
                    value = value & " ,J301013"
                    value = value & " ,J301014"
                    value = value & " ,J301015"
                    ' From this J3011xx group onward, every column receives a literal 0.
                    value = value & " ,J301101"
                    value = value & " ,J301102"
                    value = value & " ,J301103"
                    value = value & " ,J301104"
                    value = value & " ,J301105"
                    value = value & " ,J301106"
                    value = value & " ,J301107"
                    value = value & " ,J301108"
                    value = value & " ,J301109"
                    value = value & " ,J301110"
                    value = value & " ,J301111"
                    value = value & " ,J301112"
                    value = value & " ,J301113"
                    value = value & " ,J301114"
                    value = value & " ,J301115"
                    value = value & " ,J301201"
                    value = value & " ,J301202"
                    value = value & " ,J301203"
                    value = value & " ,J301204"
                    value = value & " ,J301205"
                    value = value & " ,J301206"
                    value = value & " ,J301207"
                    value = value & " ,J301208"
                    value = value & " ,J301209"
                    value = value & " ,J301210"
                    value = value & " ,J301211"
                    value = value & " ,J301212"
                    value = value & " ,J301213"
                    value = value & " ,J301214"
                    value = value & " ,J301215"
                    value = value & " ,J301301"
                    value = value & " ,J301302"
                    value = value & " ,J301303"
                    value = value & " ,J301304"
                    value = value & " ,J301305"
                    value = value & " ,J301306"
                    value = value & " ,J301307"
                    value = value & " ,J301308"
                    value = value & " ,J301309"
                    value = value & " ,J301310"
                    value = value & " ,J301311"
                    value = value & " ,J301312"
                    value = value & " ,J301313"
                    value = value & " ,J301314"
                    value = value & " ,J301315"
                    value = value & " ,J301401"
                    value = value & " ,J301402"
                    value = value & " ,J301403"
                    value = value & " ,J301404"
                    value = value & " ,J301405"
                    value = value & " ,J301406"
                    value = value & " ,J301407"
                    value = value & " ,J301408"
                    value = value & " ,J301409"
                    value = value & " ,J301410"
                    value = value & " ,J301411"
                    value = value & " ,J301412"
                    value = value & " ,J301413"
                    value = value & " ,J301414"
                    value = value & " ,J301415"
                    value = value & " ,J301501"
                    value = value & " ,J301502"
                    value = value & " ,J301503"
                    value = value & " ,J301504"
                    value = value & " ,J301505"
                    value = value & " ,J301506"
                    value = value & " ,J301507"
                    value = value & " ,J301508"
                    value = value & " ,J301509"
                    value = value & " ,J301510"
                    value = value & " ,J301511"
                    value = value & " ,J301512"
                    value = value & " ,J301513"
                    value = value & " ,J301514"
                    value = value & " ,J301515"
                    ' The column list jumps from the J3015xx group to the J3017xx group. That
                    ' leaves eight zero-filled groups of fifteen, which is why the values list
                    ' carries 120 zeros.
                    value = value & " ,J301701"
                    value = value & " ,J301702"
                    value = value & " ,J301703"
                    value = value & " ,J301704"
                    value = value & " ,J301705"
                    value = value & " ,J301706"
                    value = value & " ,J301707"
                    value = value & " ,J301708"
                    value = value & " ,J301709"
                    value = value & " ,J301710"
                    value = value & " ,J301711"
                    value = value & " ,J301712"
                    value = value & " ,J301713"
                    value = value & " ,J301714"
                    value = value & " ,J301715"
                    value = value & " ,J301801"
                    value = value & " ,J301802"
                    value = value & " ,J301803"
                    value = value & " ,J301804"
                    value = value & " ,J301805"
                    value = value & " ,J301806"
                    value = value & " ,J301807"
                    value = value & " ,J301808"
                    value = value & " ,J301809"
                    value = value & " ,J301810"
                    value = value & " ,J301811"
                    value = value & " ,J301812"
                    value = value & " ,J301813"
                    value = value & " ,J301814"
                    value = value & " ,J301815"
                    value = value & " ,J301901"
                    value = value & " ,J301902"
                    value = value & " ,J301903"
                    value = value & " ,J301904"
                    value = value & " ,J301905"
                    value = value & " ,J301906"
                    value = value & " ,J301907"
                    value = value & " ,J301908"
                    value = value & " ,J301909"
                    value = value & " ,J301910"
                    value = value & " ,J301911"
                    value = value & " ,J301912"
                    value = value & " ,J301913"
                    value = value & " ,J301914"
                    value = value & " ,J301915"
                    ' This closes the column list at 3 key columns plus 9 groups of 15, 138
                    ' columns in all.
                    value = value & ")"
                    value = value & " values("
                    ' NENDO is written as a quoted text literal, matching the quoted comparison in
                    ' the select. TCD and HCD follow unquoted as numbers. For TCD 13 and HCD 5,
                    ' the text reads " values( '<year>',13,5,null,...".
                    value += " '" + dr.Item("tb1_NENDO") + "'"
                    value = value & "," & dr.Item("tb1_TCD").ToString
                    value = value & "," & dr.Item("tb1_HCD").ToString
                    ' This is the first of fifteen nulls, one for each column from J301001 to
                    ' J301015.
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    ' This is the first of 120 zeros, covering the J3011xx through J3019xx
                    ' columns. 15 nulls plus 120 zeros gives 135 values, matching the 135 J
                    ' columns named above.
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    ' Closing the statement with a semicolon matches the form of the delete
                    ' statement sent through the same ExecuteSql method.
                    value = value & ");"

                    'INSERT文実行
                    db.ExecuteSql(value, -1)

                    '------------------------------------------------------------------------------------
                    '<-- 2016.03.15 帳票出力用テーブル（JISYFINP3）へデータの出力処理　ここまで
                    '------------------------------------------------------------------------------------

                Loop
            End If

            ' Reached only after every selected row has been inserted, or straight away when the
            ' reader has no rows.
            J07045FS3 = True

            ' Leaves the function with True. The Finally block still runs first and disposes the
            ' reader.
            Exit Function

            '例外発生時
        Catch oExcept As Exception
            'エラーのスロー
            Throw New Exception("J07045FS3 " + oExcept.Message, oExcept)

        Finally
            '終了処理

            'データリーダーが有効の場合
            If dr Is Nothing = False Then
                'クローズ
                dr.Dispose()
            End If

        End Try

    End Function
    '特定検診・特定保健指導委託費集計表（様式3-1イ、様式3-4） 委託料区分4
    Public Function J07045FS4(ByVal g選択 As Integer) As Boolean
        ' Same role as in J07045FS3: stays Nothing unless ExecuteSql2 returns, so Finally disposes
        ' only a reader that actually exists.
        Dim dr As OdbcDataReader = Nothing

        ' Holds only the statement that clears JISYFINP4 before any rows are read.
        Dim strSQL As String
        ' Holds the select first, then one insert per row. Reassigning it after the select has
        ' been issued leaves the open reader unaffected.
        Dim value As String

        ' As in J07045FS3, the catch always rethrows. Callers get True on success or an exception,
        ' never a plain False.
        J07045FS4 = False

        '---------------------------------------------------
        '帳票出力用テーブル削除
        strSQL = "delete from JISYFINP4;"
        '---------------------------------------------------


        'ＳＱＬ文の編集
        '対象となる保険者分繰り返す

        value = "select "
        'テーブル1
        value = value & " tb1.NENDO as tb1_NENDO"
        ' The insert reads these back through the aliases tb1_TCD and tb1_HCD, so the alias names
        ' and the dr.Item keys must stay in step.
        value = value & ",tb1.TCD as tb1_TCD"
        ' The same insurer filter as J07045FS3 applies, so both work tables receive the same set
        ' of NENDO, TCD and HCD keys for a given g選択.
        value = value & ",tb1.HCD as tb1_HCD"

        ' The where clause matches J07045FS3 word for word. Year, prefecture, DIV = 1 and HCD
        ' 1–299 always apply. g選択 0 keeps only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, g選択 1 keeps insurers whose
        ' 保険者マスタ SEL is 1, and any other value returns no rows.
        value = value & " from JISY08F41A as tb1"
        '条件
        value = value & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                        " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                        " and " & _
                                    " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                                    " and   " & g選択.ToString & " = 0) " & _
                                    "or " & _
                                    "( " & _
                                    "(select SEL from 保険者マスタ where " & _
                                        " TCD = tb1.TCD " & _
                                        " and  HCD = tb1.HCD) " & _
                                    " = 1 " & _
                                    " and   " & g選択.ToString & "= 1)" & _
                                    ") " & _
                        " and  tb1.HCD between 001 and 299" & _
                        "  and  tb1.DIV = 1"

        ' Clearing JISYFINP4 happens before the select, even when the select then returns nothing.
        ' A run that matches no insurers therefore leaves the table empty and returns True.
        Try

            '帳票出力用テーブル削除のＳＱＬ文発行
            db.ExecuteSql(strSQL, -1)

            'ＳＱＬ文実行
            dr = db.ExecuteSql2(value, -1)

            'レコードが有る場合
            If dr.HasRows = True Then
                'レコード巡回
                Do While dr.Read

                    '------------------------------------------------------------------------------------
                    '<-- 2016.03.15 帳票出力用テーブル（JISYFINP4）へデータの出力処理（仮）
                    '------------------------------------------------------------------------------------
                    value = "insert into JISYFINP4("
                    ' Column names and the values below are paired only by position. Keep the two
                    ' lists the same length and in the same order.
                    value = value & "  NENDO"
                    value = value & " ,TCD"
                    value = value & " ,HCD"
                    ' This first J4010xx group of fifteen columns takes the fifteen null literals
                    ' that follow the key values.
                    value = value & " ,J401001"
                    value = value & " ,J401002"
                    value = value & " ,J401003"
                    value = value & " ,J401004"
                    value = value & " ,J401005"
                    value = value & " ,J401006"
                    value = value & " ,J401007"
                    value = value & " ,J401008"
                    value = value & " ,J401009"
                    value = value & " ,J401010"
                    value = value & " ,J401011"
                    value = value & " ,J401012"
                    value = value & " ,J401013"
                    value = value & " ,J401014"
                    value = value & " ,J401015"
                    ' Every column from this J4011xx group onward takes a literal 0.
                    value = value & " ,J401101"
                    value = value & " ,J401102"
                    value = value & " ,J401103"
                    value = value & " ,J401104"
                    value = value & " ,J401105"
                    value = value & " ,J401106"
                    value = value & " ,J401107"
                    value = value & " ,J401108"
                    value = value & " ,J401109"
                    value = value & " ,J401110"
                    value = value & " ,J401111"
                    value = value & " ,J401112"
                    value = value & " ,J401113"
                    value = value & " ,J401114"
                    value = value & " ,J401115"
                    value = value & " ,J401201"
                    value = value & " ,J401202"
                    value = value & " ,J401203"
                    value = value & " ,J401204"
                    value = value & " ,J401205"
                    value = value & " ,J401206"
                    value = value & " ,J401207"
                    value = value & " ,J401208"
                    value = value & " ,J401209"
                    value = value & " ,J401210"
                    value = value & " ,J401211"
                    value = value & " ,J401212"
                    value = value & " ,J401213"
                    value = value & " ,J401214"
                    value = value & " ,J401215"
                    value = value & " ,J401301"
                    value = value & " ,J401302"
                    value = value & " ,J401303"
                    value = value & " ,J401304"
                    value = value & " ,J401305"
                    value = value & " ,J401306"
                    value = value & " ,J401307"
                    value = value & " ,J401308"
                    value = value & " ,J401309"
                    value = value & " ,J401310"
                    value = value & " ,J401311"
                    value = value & " ,J401312"
                    value = value & " ,J401313"
                    value = value & " ,J401314"
                    value = value & " ,J401315"
                    value = value & " ,J401401"
                    value = value & " ,J401402"
                    value = value & " ,J401403"
                    value = value & " ,J401404"
                    value = value & " ,J401405"
                    value = value & " ,J401406"
                    value = value & " ,J401407"
                    value = value & " ,J401408"
                    value = value & " ,J401409"
                    value = value & " ,J401410"
                    value = value & " ,J401411"
                    value = value & " ,J401412"
                    value = value & " ,J401413"
                    value = value & " ,J401414"
                    value = value & " ,J401415"
                    value = value & " ,J401501"
                    value = value & " ,J401502"
                    value = value & " ,J401503"
                    value = value & " ,J401504"
                    value = value & " ,J401505"
                    value = value & " ,J401506"
                    value = value & " ,J401507"
                    value = value & " ,J401508"
                    value = value & " ,J401509"
                    value = value & " ,J401510"
                    value = value & " ,J401511"
                    value = value & " ,J401512"
                    value = value & " ,J401513"
                    value = value & " ,J401514"
                    value = value & " ,J401515"
                    ' Like the J301 table, the list moves from the J4015xx group straight to
                    ' J4017xx. The zero-filled part is therefore eight groups of fifteen, 120
                    ' columns.
                    value = value & " ,J401701"
                    value = value & " ,J401702"
                    value = value & " ,J401703"
                    value = value & " ,J401704"
                    value = value & " ,J401705"
                    value = value & " ,J401706"
                    value = value & " ,J401707"
                    value = value & " ,J401708"
                    value = value & " ,J401709"
                    value = value & " ,J401710"
                    value = value & " ,J401711"
                    value = value & " ,J401712"
                    value = value & " ,J401713"
                    value = value & " ,J401714"
                    value = value & " ,J401715"
                    value = value & " ,J401801"
                    value = value & " ,J401802"
                    value = value & " ,J401803"
                    value = value & " ,J401804"
                    value = value & " ,J401805"
                    value = value & " ,J401806"
                    value = value & " ,J401807"
                    value = value & " ,J401808"
                    value = value & " ,J401809"
                    value = value & " ,J401810"
                    value = value & " ,J401811"
                    value = value & " ,J401812"
                    value = value & " ,J401813"
                    value = value & " ,J401814"
                    value = value & " ,J401815"
                    value = value & " ,J401901"
                    value = value & " ,J401902"
                    value = value & " ,J401903"
                    value = value & " ,J401904"
                    value = value & " ,J401905"
                    value = value & " ,J401906"
                    value = value & " ,J401907"
                    value = value & " ,J401908"
                    value = value & " ,J401909"
                    value = value & " ,J401910"
                    value = value & " ,J401911"
                    value = value & " ,J401912"
                    value = value & " ,J401913"
                    value = value & " ,J401914"
                    value = value & " ,J401915"
                    ' This closes the list at 138 columns: NENDO, TCD, HCD and 135 J401 columns.
                    value = value & ")"
                    value = value & " values("
                    ' NENDO goes in quoted as text; TCD and HCD go in as bare numbers taken from
                    ' the reader's ToString. A row with TCD 13 and HCD 5 yields " values(
                    ' '<year>',13,5,null,...".
                    value += " '" + dr.Item("tb1_NENDO") + "'"
                    value = value & "," & dr.Item("tb1_TCD").ToString
                    value = value & "," & dr.Item("tb1_HCD").ToString
                    ' This is the first of fifteen nulls for J401001 through J401015.
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    value = value & ",null"
                    ' This is the first of 120 zeros; with the 15 nulls that makes 135 values, one
                    ' for each J401 column.
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    value = value & ",0"
                    ' This closes the values list and ends the statement with a semicolon, the
                    ' same form as the delete.
                    value = value & ");"

                    'INSERT文実行
                    db.ExecuteSql(value, -1)

                    '------------------------------------------------------------------------------------
                    '<-- 2016.03.15 帳票出力用テーブル（JISYFINP4）へデータの出力処理　ここまで
                    '------------------------------------------------------------------------------------

                Loop
            End If

            ' Set only after the loop ends without error. An empty result set reaches this line
            ' straight away.
            J07045FS4 = True

            ' Returns True. The Finally block still disposes the reader before control leaves.
            Exit Function

            '例外発生時
        Catch oExcept As Exception
            'エラーのスロー
            Throw New Exception("J07045FS4 " + oExcept.Message, oExcept)

        Finally
            '終了処理

            'データリーダーが有効の場合
            If dr Is Nothing = False Then
                'クローズ
                dr.Dispose()
            End If

        End Try

    End Function

End Class
