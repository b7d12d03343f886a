' Rebuilds two work tables, JISYFINP3 and JISYFINP4, from the JISY08KF711 records that match a
' year, a TCD, an insurer scope, DIV 1 and a KBN value. Both methods run in the same order. They
' delete everything in their target table, run one select, and then send one insert per selected
' record. Each insert carries the record's NENDO, TCD and HCD plus 135 statistic columns set to
' null or zero. The filter reads the arguments and the class members gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at each call, and every statement goes through the class member db. Each method
' writes only its own table, returns True when it finishes, and otherwise throws an exception
' prefixed with its own name, closing its reader either way.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Clears JISYFINP3, then adds one row for each JISY08KF711 record that matches year gﾈﾝﾄﾞ, TCD
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, DIV 1, KBN g区分 and the g選択 scope. Each row carries the record's NENDO, TCD
    ''' and HCD, with every statistic column set to its starting value.
    ''' </summary>
    Public Function J070111FS3(g選択 As Integer, g区分 As String) As Boolean

        ' Declared before the Try and set to Nothing so the Finally block can test it. When the
        ' delete throws, ExecuteSql2 never runs, RS stays Nothing and no Dispose is attempted.
        Dim RS As OdbcDataReader = Nothing
        ' Stays False until the delete, the select and every insert have run; the only other way
        ' out of the Try is the rethrow in Catch.
        Dim ok As Boolean = False
        ' The delete runs on every call before the select, whatever the select finds. A call with
        ' no match therefore leaves JISYFINP3 empty, and rows from an earlier call never survive a
        ' call that succeeds.
        Dim sql_del As String = "delete from JISYFINP3;"
        ' The select is built by plain string joining and sent as one statement to ExecuteSql2.
        ' Each added piece begins with a space, so keywords and values never run together.
        Dim sql As String

        'SELECT文
        sql = "select "
        ' The tb1_ aliases are the names the loop reads back with RS("tb1_NENDO"), RS("tb1_TCD")
        ' and RS("tb1_HCD"), so renaming an alias here needs the same rename in those reads.
        sql = sql & " tb1.NENDO as tb1_NENDO"
        ' Only these three key columns are selected. The statistic values of the insert are not
        ' taken from JISY08KF711; they are written as constants.
        sql = sql & ",tb1.TCD as tb1_TCD"
        ' With g選択 1, several HCD values can come back for one TCD, and each one becomes its own
        ' row in JISYFINP3.
        sql = sql & ",tb1.HCD as tb1_HCD"
        'FROM work
        sql = sql & " from JISY08KF711 as tb1"
        'WHERE tb1
        sql = sql + "  where tb1.NENDO = " + " '" & gﾈﾝﾄﾞ & "' "
        ' The number is written as a bare numeral, so TCD is compared as a number.
        sql = sql + " and " + " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' g選択 sets the scope. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With
        ' 1, every HCD of this TCD whose SEL in 保険者マスタ is 1 qualifies, and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
        ' ignored. Any other value makes both branches false, so the table is cleared and nothing
        ' is inserted. An insurer with no master row gets a null SEL and is left out. The subquery
        ' has to find at most one master row for each TCD and HCD.
        sql = sql + "  and " + " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & g選択.ToString() & " = 0) or ( (select SEL from 保険者マスタ where " + " TCD = tb1.TCD" + "  and " + " HCD = tb1.HCD)  = 1 " + " and " + "  " & g選択.ToString() & "= 1))"
        ' The range includes both ends, and it applies in both scopes. An insurer number outside
        ' 300 to 887 yields no row even when it is chosen directly through gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        sql = sql + "  and " + " tb1.HCD between 300 and 887 "
        ' Suppose g選択 is 0, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 301 and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is 13. The filter then reads
        ' tb1.TCD = 13 and ((tb1.HCD = 301 and 0 = 0) or (... and 0= 1)). The second branch is
        ' false, so only HCD 301 passes, and 301 also lies inside the 300 to 887 range. Every
        ' condition is joined by and, so a record must pass all of them.
        sql = sql + " and " + " tb1.DIV = 1 "
        ' A g区分 of Nothing is treated as an empty string. Single quotes are doubled so the value
        ' stays one SQL literal; for example O'K goes in as 'O''K'.
        sql = sql + " and " + " tb1.KBN = " + "'" + If(g区分, "").Replace("'", "''") & "'"

        'SQLコマンド取得()
        Try

            'テーブル削除の実行
            db.ExecuteSql(sql_del, -1)

            'SQL実行
            RS = db.ExecuteSql2(sql, -1)

            'レコードカウント取得
            If RS.HasRows = True Then
                ' Each matched record gets its own insert statement. For 3 matching insurers a
                ' call runs 1 delete, 1 select and 3 inserts.
                While RS.Read
                    ' Declared inside the loop, so each record's statement starts fresh at the
                    ' assignment below and no text from the previous record carries over.
                    Dim sql_ins As String

                    ' The columns are named, so the insert fills only these 138. Any other column
                    ' of JISYFINP3 takes whatever default the table gives it.
                    sql_ins = "insert into JISYFINP3("
                    ' NENDO is the only name without a leading comma. Every later piece starts
                    ' with " ,", which keeps the list comma separated when pieces are added or
                    ' removed.
                    sql_ins = sql_ins & "  NENDO"
                    sql_ins = sql_ins & " ,TCD"
                    sql_ins = sql_ins & " ,HCD"
                    ' J301001 is column 4 of the list, after the three keys, and pairs with the
                    ' first null in the value list.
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

                    ' J301101 is column 19 (3 keys + 15) and pairs with the first 0 of the values.
                    ' Within every group the last two digits run 01 to 15.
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

                    ' J3012xx fills columns 34 to 48.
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

                    ' J3013xx fills columns 49 to 63.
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

                    ' J3014xx fills columns 64 to 78.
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

                    ' J3015xx fills columns 79 to 93.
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

                    ' The group numbers go from 15 straight to 17. There is no J30116xx group in
                    ' this list and no slot for one in the values, so J301701 is column 94.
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

                    ' J3018xx fills columns 109 to 123.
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

                    ' The last group, J3019xx, fills columns 124 to 138, and J301915 pairs with
                    ' the final 0 of the values.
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

                    ' The list closes after 138 names. The values that follow must come to the
                    ' same count, or the database refuses the insert.
                    sql_ins = sql_ins & ")"
                    ' Values pair with the column list by position only. They run NENDO, TCD, HCD,
                    ' then 15 nulls for the J3010xx group, then 8 groups of 15 zeros for J3011xx
                    ' to J3015xx and J3017xx to J3019xx. That is 3 + 15 + 120 = 138 values for 138
                    ' columns. A column added or moved above needs its value at the same place
                    ' here.
                    sql_ins = sql_ins & " values("
                    ' NENDO is written back between quotes as it was read. TCD and HCD go in
                    ' without quotes, so they have to stay numeric.
                    sql_ins = sql_ins & " '" + RS("tb1_NENDO") + "'"
                    ' NENDO and TCD were both fixed by the where clause, so every row one call
                    ' inserts has the same NENDO and TCD and only HCD differs.
                    sql_ins = sql_ins & "," + RS("tb1_TCD").ToString
                    ' An HCD read here has passed the between filter, so it lies in 300 to 887
                    ' inclusive. With g選択 0 it also equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
                    sql_ins = sql_ins & "," + RS("tb1_HCD").ToString

                    ' Only the J3010xx group starts as null; every later group starts at 0.
                    sql_ins = sql_ins & ",null"
                    ' The fifteen nulls map one to one onto J301001 to J301015 in list order; this
                    ' second one lands in J301002.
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

                    ' This first 0 pairs with J301101, column 19. From here each block of fifteen
                    ' zeros fills one group, in the same order as the column list.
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

                    ' This block fills J3012xx.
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

                    ' This block fills J3013xx.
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

                    ' This block fills J3014xx.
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

                    ' This block fills J3015xx.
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

                    ' This block fills J3017xx, the sixth zero group, because group 16 is skipped
                    ' in both lists.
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

                    ' This block fills J3018xx.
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

                    ' The last block fills J3019xx, and its final 0 lands in column 138, J301915.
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

                    ' The statement ends here and is sent on its own with ExecuteSql. No
                    ' transaction is begun in this method, so the delete and each insert are
                    ' separate calls.
                    sql_ins = sql_ins & ");"

                    'テーブル更新の実行
                    db.ExecuteSql(sql_ins, -1)

                End While

            End If
            ' This is reached only after every insert has run. Any failure goes to Catch and is
            ' rethrown, so a normal return is always True.
            ok = True

            '終了処理
Exit_Renamed:
            ' The Return is inside the Try, so the Finally closes the reader before True reaches
            ' the caller.
            Return ok

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception, so the caller can tell which table step failed.
            Throw New Exception("J070111FS3 " & ex.Message, ex)
        Finally
            ' This runs after the Return and after the rethrow alike, so the reader is released
            ' even when an insert fails partway through the loop.
            If RS IsNot Nothing Then RS.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same steps as J070111FS3, but for JISYFINP4 and the J4 columns. A change to one method's
    ''' filter or column list does not reach the other, so the two have to be edited together to
    ''' stay alike.
    ''' </summary>
    Public Function J070111FS4(g選択 As Integer, g区分 As String) As Boolean

        ' As in J070111FS3, this is declared outside the Try and starts as Nothing, so the Finally
        ' skips Dispose when the select never ran.
        Dim RS As OdbcDataReader = Nothing
        ' Set True only after the last insert; a failure leaves through the rethrow instead.
        Dim ok As Boolean = False
        ' As in J070111FS3, this delete runs on every call, so a call with no match leaves
        ' JISYFINP4 empty.
        Dim sql_del As String = "delete from JISYFINP4;"
        ' Built the same way as the select in J070111FS3 but kept as its own string. Both read the
        ' same source table with the same filters.
        Dim sql As String

        'SELECT文
        sql = "select "
        ' These aliases must match the names read back inside the loop below.
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        ' Both methods select the same records. If JISY08KF711 and 保険者マスタ do not change between
        ' two calls with the same arguments and member values, JISYFINP3 and JISYFINP4 receive the
        ' same NENDO, TCD and HCD keys.
        sql = sql & ",tb1.HCD as tb1_HCD"
        'FROM work
        sql = sql & " from JISY08KF711 as tb1"
        'WHERE tb1
        sql = sql + "  where tb1.NENDO = " + " '" & gﾈﾝﾄﾞ & "' "
        ' TCD is compared as a bare number here too, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ has to turn into digits
        ' through ToString.
        sql = sql + " and " + " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Same scope rule as J070111FS3: 0 for the single insurer, 1 for all insurers with SEL 1,
        ' and any other value matches nothing.
        sql = sql + "  and " + " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & g選択.ToString() & " = 0) or ( (select SEL from 保険者マスタ where " + " TCD = tb1.TCD" + "  and " + " HCD = tb1.HCD)  = 1 " + " and " + "  " & g選択.ToString() & "= 1))"
        ' The same inclusive range as in J070111FS3: HCD 300 and 887 pass, 299 and 888 do not.
        sql = sql + "  and " + " tb1.HCD between 300 and 887 "
        ' DIV is compared with the number 1, without quotes.
        sql = sql + " and " + " tb1.DIV = 1 "
        ' As in J070111FS3, g区分 of Nothing becomes an empty string and single quotes are doubled.
        sql = sql + " and " + " tb1.KBN = " + "'" + If(g区分, "").Replace("'", "''") & "'"

        'SQLコマンド取得()
        Try

            'テーブル削除の実行
            db.ExecuteSql(sql_del, -1)

            'SQL実行
            RS = db.ExecuteSql2(sql, -1)

            'レコードカウント取得
            If RS.HasRows = True Then
                ' One insert per record read. When the select finds nothing, the body never runs,
                ' the method still returns True and JISYFINP4 stays empty after the delete.
                While RS.Read
                    ' Declared inside the loop, so each record's statement starts fresh at the
                    ' assignment below.
                    Dim sql_ins As String

                    ' The layout matches the JISYFINP3 insert with J4 in place of J3: three keys,
                    ' then nine groups of 15 numbered 10 to 15 and 17 to 19.
                    sql_ins = "insert into JISYFINP4("
                    ' Only NENDO lacks the leading comma; every later piece starts with " ,".
                    sql_ins = sql_ins & "  NENDO"
                    sql_ins = sql_ins & " ,TCD"
                    sql_ins = sql_ins & " ,HCD"
                    ' J401001 is column 4 and pairs with the first null of the values.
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

                    ' J401101 is column 19 and pairs with the first 0 of the values.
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

                    ' As in the J3 list, group 16 is absent, so J401701 is column 94.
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

                    ' J4019xx fills columns 124 to 138, the end of the list.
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

                    ' 138 names in all, the same count as the JISYFINP3 list.
                    sql_ins = sql_ins & ")"
                    ' Values again pair by position: 3 keys, 15 nulls for J4010xx, then 120 zeros
                    ' for the eight later groups, 138 in all.
                    sql_ins = sql_ins & " values("
                    ' As in J070111FS3, NENDO goes back between quotes as it was read, while TCD
                    ' and HCD go in bare.
                    sql_ins = sql_ins & " '" + RS("tb1_NENDO") + "'"
                    ' NENDO and TCD were fixed by the where clause, so every row of one call
                    ' shares them and only HCD differs.
                    sql_ins = sql_ins & "," + RS("tb1_TCD").ToString
                    ' HCD lies in 300 to 887 inclusive because of the between filter.
                    sql_ins = sql_ins & "," + RS("tb1_HCD").ToString

                    ' Only the J4010xx group starts as null; every later group starts at 0.
                    sql_ins = sql_ins & ",null"
                    ' The fifteen nulls map one to one onto J401001 to J401015.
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

                    ' This first 0 pairs with J401101. From here each block of fifteen zeros fills
                    ' one group, in list order.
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

                    ' This block fills J4017xx, the sixth zero group, since group 16 is skipped in
                    ' both lists.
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

                    ' The last block fills J4019xx, and its final 0 lands in column 138, J401915.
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

                    ' The statement is sent alone with ExecuteSql. No transaction is begun here,
                    ' so each insert is its own call.
                    sql_ins = sql_ins & ");"

                    'テーブル更新の実行
                    db.ExecuteSql(sql_ins, -1)

                End While

            End If
            ' As in J070111FS3, failures are rethrown, so a normal return is always True.
            ok = True

            '終了処理
Exit_Renamed:
            ' Inside the Try as in J070111FS3, so the Finally closes the reader before True
            ' reaches the caller.
            Return ok

        Catch ex As Exception
            ' The prefix names J070111FS4, so a caller reading the message can tell which of the
            ' two methods failed. The inner exception keeps the original.
            Throw New Exception("J070111FS4 " & ex.Message, ex)
        Finally
            ' Runs on both the normal return and the rethrow, so the reader is closed even when an
            ' insert fails partway through the loop.
            If RS IsNot Nothing Then RS.Dispose()
        End Try
    End Function

End Class
