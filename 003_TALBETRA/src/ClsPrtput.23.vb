' Rebuilds two summary tables, JISYFINP3 and JISYFINP4, as one placeholder row per selected
' insurer. J07016FS3 and J07016FS4 run the same steps against different tables. Each empties its
' target table, then reads the key columns (NENDO, TCD, HCD) from JISY08F11B for the year and
' prefecture held in the shared fields. It then inserts one row per key, with the first fifteen
' data columns set to null and the remaining 120 set to zero. The argument g選択 switches between
' one insurer (0, matched on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) and every insurer flagged SEL = 1 in 保険者マスタ (1), and
' both methods send all SQL through the shared db object.
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports Microsoft.VisualBasic

Partial Public Class ClsPrtput


    ''' <summary>
    ''' 第三号特定診療費総括表(1)
    ''' </summary>
    ''' <param name="g選択">0:拡張、1:集約</param>
    Public Function J07016FS3(g選択 As Integer) As Boolean
        ' Reader over the selected insurer keys. It is declared outside Try so the Finally block
        ' can dispose it even when the select or an insert throws.
        Dim dr As OdbcDataReader = Nothing
        ' Result flag. It becomes True only after every insert has run, and because the Catch
        ' block rethrows, the function either returns True or raises an exception, never returns
        ' False.
        Dim fl As Boolean = False
        '削除
        Dim sql_Del As String = "delete from JISYFINP3;"

        ' Only the three key columns are read, because every other value written later is a
        ' constant. The aliases tb1_NENDO, tb1_TCD and tb1_HCD are the names the loop reads back
        ' with dr(...), so renaming one here means renaming it there too.
        Dim strSQL As String = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += " from JISY08F11B as tb1"
        '市町村の管轄の保検者を抽出
        strSQL += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & g選択.ToString() & " = 0) or" _
                & " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " _
                & " = 1  and   " & g選択.ToString() & "= 1))" _
                & "  and  tb1.HCD between 001 and 299" _
                & "  and  tb1.DIV = 1"

        ' Any failure from the delete, the select or an insert lands in the Catch below, which
        ' prefixes the method name to the message.
        Try
            ' The delete has no where clause, so every row in JISYFINP3 is removed, including rows
            ' for other years or prefectures; after the call the table holds only the rows built
            ' below. This method opens no transaction of its own, so if a later insert fails, the
            ' delete and the earlier inserts are not undone here.
            db.ExecuteSql(sql_Del, -1)

            ' NENDO is compared as quoted text and TCD and HCD as bare numbers. With g選択 = 0 only
            ' HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ passes; with g選択 = 1 the first branch is false (1 = 0) and
            ' each insurer whose master row has SEL = 1 passes. Any other value makes both
            ' branches false, so nothing is selected. An insurer with no master row gives a NULL
            ' comparison and is dropped in mode 1. HCD 300 or above, or DIV other than 1, is
            ' always excluded.
            dr = db.ExecuteSql2(strSQL, -1)
            ' With no matching keys the loop is skipped, the table stays empty after the delete,
            ' and the method still returns True.
            If dr.HasRows Then
                ' Each key row produces exactly one insert, so the number of rows in JISYFINP3
                ' equals the number of keys selected. The reader stays open while the inserts run
                ' through the same db object.
                Do While dr.Read()

                    ' Columns and values are matched by position only, so adding, removing or
                    ' reordering a column here needs the same change in the values list below.
                    ' Otherwise the insert fails or numbers land in the wrong columns. After the
                    ' keys come 135 data columns in nine groups of fifteen: J3010xx, J3011xx,
                    ' J3012xx, J3013xx, J3014xx, J3015xx, J3017xx, J3018xx and J3019xx. There is
                    ' no J3016xx group.
                    Dim sqli3 = "insert into JISYFINP3("
                    sqli3 += "  NENDO"                '0       '年度
                    sqli3 += " ,TCD"                '1       '都道府県番号
                    sqli3 += " ,HCD"                '2       '保険者番号
                    ' J301001 to J301015 are the only columns that receive null rather than zero.
                    sqli3 += " ,J301001" '3　       'イ  短期入所生活介護
                    sqli3 += " ,J301002" '  　      'ロ  通所リハビリテーション
                    sqli3 += " ,J301003" '  　      'ハ  訪問リハビリテーション
                    sqli3 += " ,J301004" '  　      'ニ  通所介護
                    sqli3 += " ,J301005" '  　      'ホ  訪問通所
                    sqli3 += " ,J301006" '  　      'ヘ  短期入所療養介護（介護予防及び介護療養型医療施設を除く）
                    sqli3 += " ,J301007" '  　      'ヘ  短期入所療養介護（介護療養型医療施設）
                    sqli3 += " ,J301008"
                    sqli3 += " ,J301009"
                    sqli3 += " ,J301010"
                    sqli3 += " ,J301011"
                    sqli3 += " ,J301012"
                    sqli3 += " ,J301013"
                    sqli3 += " ,J301014"
                    sqli3 += " ,J301015"
                    ' From J301101 to the end of the list, every column receives zero.
                    sqli3 += " ,J301101" '4         '10 訪問リハビリテーション
                    sqli3 += " ,J301102" '5         '11 通所リハビリテーション
                    sqli3 += " ,J301103" '6         '12 短期入所療養介護
                    sqli3 += " ,J301104"
                    sqli3 += " ,J301105"
                    sqli3 += " ,J301106"
                    sqli3 += " ,J301107"
                    sqli3 += " ,J301108"
                    sqli3 += " ,J301109"
                    sqli3 += " ,J301110"
                    sqli3 += " ,J301111"
                    sqli3 += " ,J301112"
                    sqli3 += " ,J301113"
                    sqli3 += " ,J301114"
                    sqli3 += " ,J301115"
                    sqli3 += " ,J301201" '13        '診療費
                    sqli3 += " ,J301202" '14        '１日当たり単位数
                    sqli3 += " ,J301203" '15        '単位数
                    sqli3 += " ,J301204" '16        '総費用額 診療費のみ
                    sqli3 += " ,J301205" '17　---　 '国保連合会訪問リハビリテーション・・・◇11～
                    sqli3 += " ,J301206" '18        '国保連合会通所リハビリテーション
                    sqli3 += " ,J301207" '19        '国保連合会短期入所療養介護
                    sqli3 += " ,J301208" '20        '国保連合会１日当たり単位数
                    sqli3 += " ,J301209" '21        '国保連合会単位数
                    sqli3 += " ,J301210" '22        '国保連合会診療費のみの総費用額
                    sqli3 += " ,J301211" '23　---　 '月遅れ請求訪問リハビリテーション・・・■７～
                    sqli3 += " ,J301212" '24        '月遅れ請求通所リハビリテーション
                    sqli3 += " ,J301213" '25        '月遅れ請求短期入所療養介護
                    sqli3 += " ,J301214" '26        '月遅れ請求１日当たり単位数
                    sqli3 += " ,J301215" '27        '月遅れ請求単位数
                    sqli3 += " ,J301301" '28　---　 '介護予防訪問リハビリテーション
                    sqli3 += " ,J301302" '29        '介護予防通所リハビリテーション
                    sqli3 += " ,J301303" '30        '介護予防短期入所療養介護
                    sqli3 += " ,J301304" '31        '1月当たり介護報酬
                    sqli3 += " ,J301305" '32        '1月当たり単位数
                    sqli3 += " ,J301306" '33　---　 '事業所数
                    sqli3 += " ,J301307" '34        '訪問リハ３とりまとめ事業所数
                    sqli3 += " ,J301308" '35        '通所リハ３とりまとめ事業所数
                    sqli3 += " ,J301309" '36        '短期入所とりまとめ事業所数
                    sqli3 += " ,J301310" '37        '保険者市町村独自サービス
                    sqli3 += " ,J301311" '38        '介護報酬のみの総費用額
                    sqli3 += " ,J301312" '24        '介護報酬のみの自己負担額
                    sqli3 += " ,J301313" '39        '　①　１月当たり回数
                    sqli3 += " ,J301314" '40        '訪問リハビリテーション②　単位数
                    sqli3 += " ,J301315" '41        '　③　介護報酬のみの総費用額
                    sqli3 += " ,J301401" '42        '　①　１月当たり回数
                    sqli3 += " ,J301402" '43        '通所リハビリテーション②　単位数
                    sqli3 += " ,J301403" '44        '　③　介護報酬のみの総費用額
                    sqli3 += " ,J301404" '45        '　①　１月当たり回数
                    sqli3 += " ,J301405" '46        '短期入所療養介護②　単位数
                    sqli3 += " ,J301406" '47        '　③　介護報酬のみの総費用額
                    sqli3 += " ,J301407" '48        '　①　１月当たり回数
                    sqli3 += " ,J301408" '49        '①－２　介護予防認知症対応型通所介護②単位数
                    sqli3 += " ,J301409" '50        '　③　介護報酬のみの総費用額
                    sqli3 += " ,J301410" '51        '　①　１月当たり回数
                    sqli3 += " ,J301411" '52        '②－２　小規模多機能型居宅介護　単位数
                    sqli3 += " ,J301412" '53        '　③　介護報酬のみの総費用額
                    sqli3 += " ,J301413" '54        '　①　１月当たり回数
                    sqli3 += " ,J301414" '55        '②－３　認知症対応型共同生活介護(Ⅱ)　単位数
                    sqli3 += " ,J301415" '56        '　③　介護報酬のみの総費用額
                    sqli3 += " ,J301501" '57        '○１月当たり利用者数(早重度)
                    sqli3 += " ,J301502" '58        '  (早中度)
                    sqli3 += " ,J301503" '59        '  (准重度)
                    sqli3 += " ,J301504" '60        '  (准中度)
                    sqli3 += " ,J301505" '61        'イ  介護予防訪問看護
                    sqli3 += " ,J301506" '62        'ロ  介護予防訪問リハビリテーション
                    sqli3 += " ,J301507" '63        'ハ  介護予防通所リハビリテーション
                    sqli3 += " ,J301508" '64        'ニ  介護予防短期入所療養介護（医療機関）
                    sqli3 += " ,J301509" '65        'ホ  介護予防短期入所療養介護（老健）
                    sqli3 += " ,J301510" '66        'ヘ  介護予防短期入所療養介護（療養病床を有する病院・診療所）
                    sqli3 += " ,J301511" '67        'ト  介護予防短期入所療養介護（介護療養型医療施設）
                    sqli3 += " ,J301512" '68        'チ  介護予防特定施設（特定承認）
                    sqli3 += " ,J301513" '69        'リ  介護予防福祉用具貨与
                    sqli3 += " ,J301514" '70        '総論ヌ　ル　介護予防認知症対応型通所介護
                    sqli3 += " ,J301515" '71        'ヲ  介護予防小規模多機能型居宅介護
                    sqli3 += " ,J301701" '76　---   '介護保険事務処理システム変更交付金【1】1.~25.⑵
                    sqli3 += " ,J301702" '77        '　　　　  〃　　　　　　　  【2】26.⑵
                    sqli3 += " ,J301703" '78        '認知症対応型共同生活介護（Ⅰ）事業所数
                    sqli3 += " ,J301704" '79        '　　　　     　　　　　（外部特定施設入居者生活介護）
                    sqli3 += " ,J301705" '80        '　　　　　　　　　　（短期利用）
                    sqli3 += " ,J301706" '81        '　　　　　　　　　　（介護予防）
                    sqli3 += " ,J301707" '82        '　　　　　　　　　　（総費用額 短期利用）
                    sqli3 += " ,J301708" '83        '　　　　　（総費用額　外部特定施設入居者生活介護）
                    sqli3 += " ,J301709"
                    sqli3 += " ,J301710"
                    sqli3 += " ,J301711"
                    sqli3 += " ,J301712"
                    sqli3 += " ,J301713"
                    sqli3 += " ,J301714"
                    sqli3 += " ,J301715"
                    sqli3 += " ,J301801" '84　---   '介護保険事務処理システム変更交付金
                    sqli3 += " ,J301802" '85        '地域密着型介護老人福祉施設入所者生活介護（総給付費認定分）
                    sqli3 += " ,J301803" '86        '　　　　(　　　　　　　　総費用額）
                    sqli3 += " ,J301804" '87        '地域密着型特定施設入居者生活介護（総給付費認定分）
                    sqli3 += " ,J301805" '88        '　　　　　　　　　　（総費用額）
                    sqli3 += " ,J301806" '89        '認知症対応型共同生活介護（Ⅰ）(総給付費認定分）
                    sqli3 += " ,J301807" '90        '　　　　　　　　　　　　　（総費用額）
                    sqli3 += " ,J301808" '91        '　　　　　　　　　　（総給付費認定分）　　New
                    sqli3 += " ,J301809" '92        '　　　　　　　　　　　（総費用額）
                    sqli3 += " ,J301810"
                    sqli3 += " ,J301811"
                    sqli3 += " ,J301812"
                    sqli3 += " ,J301813"
                    sqli3 += " ,J301814"
                    sqli3 += " ,J301815"
                    sqli3 += " ,J301901"
                    sqli3 += " ,J301902"
                    sqli3 += " ,J301903"
                    sqli3 += " ,J301904"
                    sqli3 += " ,J301905"
                    sqli3 += " ,J301906"
                    sqli3 += " ,J301907"
                    sqli3 += " ,J301908"
                    sqli3 += " ,J301909"
                    sqli3 += " ,J301910"
                    sqli3 += " ,J301911"
                    sqli3 += " ,J301912"
                    sqli3 += " ,J301913"
                    sqli3 += " ,J301914"
                    sqli3 += " ,J301915"

                    ' The column list ends with J301915, the 135th data column; the values list
                    ' must end at the same count.
                    sqli3 += ")"
                    ' Values follow the column order: the three keys, fifteen nulls, then 120
                    ' zeros, 138 values in all.
                    sqli3 += " values("
                    ' NENDO is wrapped in single quotes as text, the same way the select compared
                    ' it. TCD and HCD below are written unquoted, using the text ToString gives
                    ' for the values read.
                    sqli3 += " " + "'" + dr("tb1_NENDO") + "'"           'NENDO
                    sqli3 += "," & dr("tb1_TCD").ToString()                             'TCD
                    sqli3 += "," & dr("tb1_HCD").ToString()                             'HCD
                    ' Fifteen nulls, one for each column J301001 to J301015.
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    sqli3 += "," & "null"
                    ' Zeros start here and run through J301915, covering 120 columns. For example,
                    ' the sixteenth value after the keys lands in J301101, the first column of the
                    ' second group.
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    sqli3 += "," & "0"
                    ' The closing parenthesis ends the values list; the trailing semicolon is part
                    ' of the statement text sent to the database.
                    sqli3 += ");"
                    ' Each insert is sent as a separate statement while the reader is still on the
                    ' current key, so rows appear in the order the select returns them.
                    db.ExecuteSql(sqli3, -1)

                Loop
            End If
            ' Reached only when the delete, the select and every insert have succeeded.
            fl = True

        Catch ex As Exception
            ' The caught exception is kept as InnerException. Its message is prefixed with the
            ' method name, so the error shows which of the two table builders failed.
            Throw New Exception("J07016FS3 " + ex.Message, ex)
        Finally
            ' The reader is released on both success and failure. On the normal path the loop has
            ' already read it to the end.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Because the Catch block rethrows, execution reaches this line only with fl set to True.
        Return fl
    End Function


    ''' <summary>
    ''' 第四号特定診療費総括表(1)
    ''' </summary>
    ''' <param name="g選択">0:拡張、1:集約</param>
    Public Function J07016FS4(g選択 As Integer) As Boolean
        ' Reader for the selected keys, declared outside Try so the Finally block below can
        ' dispose it on every path.
        Dim dr As OdbcDataReader = Nothing
        ' Stays False until the loop finishes; since the Catch rethrows, a False value is never
        ' actually returned.
        Dim fl As Boolean = False
        '削除
        Dim sql_Del As String = "delete from JISYFINP4;"

        ' Reads the same three keys with the same aliases as J07016FS3. The loop reads them back
        ' by those alias names.
        Dim strSQL As String = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += " from JISY08F11B as tb1"
        '市町村の管轄の保検者を抽出
        strSQL += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & g選択.ToString() & " = 0) or" _
                & " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " _
                & " = 1  and   " & g選択.ToString() & "= 1))" _
                & "  and  tb1.HCD between 001 and 299" _
                & "  and  tb1.DIV = 1"

        ' Errors from the delete, the select or any insert are caught below and rethrown with this
        ' method's name prefixed.
        Try
            ' Every row of JISYFINP4 is removed regardless of year or prefecture, so the table
            ' holds only this run's rows afterwards. Nothing here rolls back that delete if a
            ' later insert fails.
            db.ExecuteSql(sql_Del, -1)

            ' The select runs after the delete, so the rows read back are not affected by the
            ' earlier contents of JISYFINP4.
            dr = db.ExecuteSql2(strSQL, -1)
            ' When no keys match, the loop is skipped and the emptied table is left as it is, with
            ' True returned.
            If dr.HasRows Then
                ' One insert per key row; the row count in JISYFINP4 equals the number of keys the
                ' select returned.
                Do While dr.Read()

                    ' Columns and values pair up by position only, so any change to this list
                    ' needs the matching change in the values list. The layout mirrors JISYFINP3
                    ' with the J4 prefix: 135 data columns in nine groups of fifteen (J4010xx to
                    ' J4015xx, then J4017xx to J4019xx), with no J4016xx group.
                    Dim sqli4 = "insert into JISYFINP4("
                    sqli4 += "  NENDO"                '0       '年度
                    sqli4 += " ,TCD"                '1       '都道府県番号
                    sqli4 += " ,HCD"                '2       '保険者番号
                    ' J401001 to J401015 are the only columns that receive null instead of zero.
                    sqli4 += " ,J401001" '3　       'イ  短期入所生活介護
                    sqli4 += " ,J401002" '  　      'ロ  通所リハビリテーション
                    sqli4 += " ,J401003" '  　      'ハ  訪問リハビリテーション
                    sqli4 += " ,J401004" '  　      'ニ  通所介護
                    sqli4 += " ,J401005" '  　      'ホ  訪問通所
                    sqli4 += " ,J401006" '  　      'ヘ  短期入所療養介護（介護予防及び介護療養型医療施設を除く）
                    sqli4 += " ,J401007" '  　      'ヘ  短期入所療養介護（介護療養型医療施設）
                    sqli4 += " ,J401008"
                    sqli4 += " ,J401009"
                    sqli4 += " ,J401010"
                    sqli4 += " ,J401011"
                    sqli4 += " ,J401012"
                    sqli4 += " ,J401013"
                    sqli4 += " ,J401014"
                    sqli4 += " ,J401015"
                    ' Every column from J401101 onward receives zero.
                    sqli4 += " ,J401101" '4         '10 訪問リハビリテーション
                    sqli4 += " ,J401102" '5         '11 通所リハビリテーション
                    sqli4 += " ,J401103" '6         '12 短期入所療養介護
                    sqli4 += " ,J401104"
                    sqli4 += " ,J401105"
                    sqli4 += " ,J401106"
                    sqli4 += " ,J401107"
                    sqli4 += " ,J401108"
                    sqli4 += " ,J401109"
                    sqli4 += " ,J401110"
                    sqli4 += " ,J401111"
                    sqli4 += " ,J401112"
                    sqli4 += " ,J401113"
                    sqli4 += " ,J401114"
                    sqli4 += " ,J401115"
                    sqli4 += " ,J401201" '13        '診療費
                    sqli4 += " ,J401202" '14        '１日当たり単位数
                    sqli4 += " ,J401203" '15        '単位数
                    sqli4 += " ,J401204" '16        '総費用額 診療費のみ
                    sqli4 += " ,J401205" '17　---　 '国保連合会訪問リハビリテーション・・・◇11～
                    sqli4 += " ,J401206" '18        '国保連合会通所リハビリテーション
                    sqli4 += " ,J401207" '19        '国保連合会短期入所療養介護
                    sqli4 += " ,J401208" '20        '国保連合会１日当たり単位数
                    sqli4 += " ,J401209" '21        '国保連合会単位数
                    sqli4 += " ,J401210" '22        '国保連合会診療費のみの総費用額
                    sqli4 += " ,J401211" '23　---　 '月遅れ請求訪問リハビリテーション・・・■７～
                    sqli4 += " ,J401212" '24        '月遅れ請求通所リハビリテーション
                    sqli4 += " ,J401213" '25        '月遅れ請求短期入所療養介護
                    sqli4 += " ,J401214" '26        '月遅れ請求１日当たり単位数
                    sqli4 += " ,J401215" '27        '月遅れ請求単位数
                    sqli4 += " ,J401301" '28　---　 '介護予防訪問リハビリテーション
                    sqli4 += " ,J401302" '29        '介護予防通所リハビリテーション
                    sqli4 += " ,J401303" '30        '介護予防短期入所療養介護
                    sqli4 += " ,J401304" '31        '1月当たり介護報酬
                    sqli4 += " ,J401305" '32        '1月当たり単位数
                    sqli4 += " ,J401306" '33　---　 '事業所数
                    sqli4 += " ,J401307" '34        '訪問リハ３とりまとめ事業所数
                    sqli4 += " ,J401308" '35        '通所リハ３とりまとめ事業所数
                    sqli4 += " ,J401309" '36        '短期入所とりまとめ事業所数
                    sqli4 += " ,J401310" '37        '保険者市町村独自サービス
                    sqli4 += " ,J401311" '38        '介護報酬のみの総費用額
                    sqli4 += " ,J401312" '24        '介護報酬のみの自己負担額
                    sqli4 += " ,J401313" '39        '　①　１月当たり回数
                    sqli4 += " ,J401314" '40        '訪問リハビリテーション②　単位数
                    sqli4 += " ,J401315" '41        '　③　介護報酬のみの総費用額
                    sqli4 += " ,J401401" '42        '　①　１月当たり回数
                    sqli4 += " ,J401402" '43        '通所リハビリテーション②　単位数
                    sqli4 += " ,J401403" '44        '　③　介護報酬のみの総費用額
                    sqli4 += " ,J401404" '45        '　①　１月当たり回数
                    sqli4 += " ,J401405" '46        '短期入所療養介護②　単位数
                    sqli4 += " ,J401406" '47        '　③　介護報酬のみの総費用額
                    sqli4 += " ,J401407" '48        '　①　１月当たり回数
                    sqli4 += " ,J401408" '49        '①－２　介護予防認知症対応型通所介護②単位数
                    sqli4 += " ,J401409" '50        '　③　介護報酬のみの総費用額
                    sqli4 += " ,J401410" '51        '　①　１月当たり回数
                    sqli4 += " ,J401411" '52        '②－２　小規模多機能型居宅介護　単位数
                    sqli4 += " ,J401412" '53        '　③　介護報酬のみの総費用額
                    sqli4 += " ,J401413" '54        '　①　１月当たり回数
                    sqli4 += " ,J401414" '55        '②－３　認知症対応型共同生活介護(Ⅱ)　単位数
                    sqli4 += " ,J401415" '56        '　③　介護報酬のみの総費用額
                    sqli4 += " ,J401501" '57        '○１月当たり利用者数(早重度)
                    sqli4 += " ,J401502" '58        '  (早中度)
                    sqli4 += " ,J401503" '59        '  (准重度)
                    sqli4 += " ,J401504" '60        '  (准中度)
                    sqli4 += " ,J401505" '61        'イ  介護予防訪問看護
                    sqli4 += " ,J401506" '62        'ロ  介護予防訪問リハビリテーション
                    sqli4 += " ,J401507" '63        'ハ  介護予防通所リハビリテーション
                    sqli4 += " ,J401508" '64        'ニ  介護予防短期入所療養介護（医療機関）
                    sqli4 += " ,J401509" '65        'ホ  介護予防短期入所療養介護（老健）
                    sqli4 += " ,J401510" '66        'ヘ  介護予防短期入所療養介護（療養病床を有する病院・診療所）
                    sqli4 += " ,J401511" '67        'ト  介護予防短期入所療養介護（介護療養型医療施設）
                    sqli4 += " ,J401512" '68        'チ  介護予防特定施設（特定承認）
                    sqli4 += " ,J401513" '69        'リ  介護予防福祉用具貨与
                    sqli4 += " ,J401514" '70        '総論ヌ　ル　介護予防認知症対応型通所介護
                    sqli4 += " ,J401515" '71        'ヲ  介護予防小規模多機能型居宅介護
                    sqli4 += " ,J401701" '76　---   '介護保険事務処理システム変更交付金【1】1.~25.⑵
                    sqli4 += " ,J401702" '77        '　　　　  〃　　　　　　　  【2】26.⑵
                    sqli4 += " ,J401703" '78        '認知症対応型共同生活介護（Ⅰ）事業所数
                    sqli4 += " ,J401704" '79        '　　　　     　　　　　（外部特定施設入居者生活介護）
                    sqli4 += " ,J401705" '80        '　　　　　　　　　　（短期利用）
                    sqli4 += " ,J401706" '81        '　　　　　　　　　　（介護予防）
                    sqli4 += " ,J401707" '82        '　　　　　　　　　　（総費用額 短期利用）
                    sqli4 += " ,J401708" '83        '　　　　　（総費用額　外部特定施設入居者生活介護）
                    sqli4 += " ,J401709"
                    sqli4 += " ,J401710"
                    sqli4 += " ,J401711"
                    sqli4 += " ,J401712"
                    sqli4 += " ,J401713"
                    sqli4 += " ,J401714"
                    sqli4 += " ,J401715"
                    sqli4 += " ,J401801" '84　---   '介護保険事務処理システム運営費補助金
                    sqli4 += " ,J401802" '85        '地域密着型介護老人福祉施設入所者生活介護
                    sqli4 += " ,J401803" '86        '　　　　(　　　　　　　　総費用額）
                    sqli4 += " ,J401804" '87        '地域密着型特定施設入居者生活介護（総給付費認定分）
                    sqli4 += " ,J401805" '88        '　　　　　　　　　　（総費用額）
                    sqli4 += " ,J401806" '89        '認知症対応型共同生活介護（Ⅰ）(総給付費認定分）
                    sqli4 += " ,J401807" '90        '　　　　　　　　　　　　　（総費用額）
                    sqli4 += " ,J401808" '91        '　　　　　　　　　　（総給付費認定分）　　New
                    sqli4 += " ,J401809" '92        '　　　　　　　　　　　（総費用額）
                    sqli4 += " ,J401810"
                    sqli4 += " ,J401811"
                    sqli4 += " ,J401812"
                    sqli4 += " ,J401813"
                    sqli4 += " ,J401814"
                    sqli4 += " ,J401815"
                    sqli4 += " ,J401901"
                    sqli4 += " ,J401902"
                    sqli4 += " ,J401903"
                    sqli4 += " ,J401904"
                    sqli4 += " ,J401905"
                    sqli4 += " ,J401906"
                    sqli4 += " ,J401907"
                    sqli4 += " ,J401908"
                    sqli4 += " ,J401909"
                    sqli4 += " ,J401910"
                    sqli4 += " ,J401911"
                    sqli4 += " ,J401912"
                    sqli4 += " ,J401913"
                    sqli4 += " ,J401914"
                    sqli4 += " ,J401915"

                    ' The column list ends here with J401915, the 135th data column; the values
                    ' list must end at the same count.
                    sqli4 += ")"
                    ' Values follow in column order: three keys, fifteen nulls, then 120 zeros,
                    ' 138 values in total.
                    sqli4 += " values("
                    ' NENDO is quoted as text, while TCD and HCD are written as bare numbers from
                    ' their ToString text, matching how the select compared them.
                    sqli4 += " " + "'" + dr("tb1_NENDO") + "'"           'NENDO
                    sqli4 += "," & dr("tb1_TCD").ToString()                             'TCD
                    sqli4 += "," & dr("tb1_HCD").ToString()                             'HCD
                    ' Fifteen nulls, one for each column J401001 to J401015.
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    sqli4 += "," & "null"
                    ' Zeros start here and fill J401101 through J401915, 120 columns. For example,
                    ' the sixteenth value after the keys goes into J401101.
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    sqli4 += "," & "0"
                    ' The closing parenthesis ends the values list, whose length must equal the
                    ' column count.
                    sqli4 += ");"
                    ' Sent as a separate statement per key while the reader is still open on the
                    ' current row.
                    db.ExecuteSql(sqli4, -1)

                Loop
            End If
            ' Set only after the delete, the select and all inserts have completed without an
            ' exception.
            fl = True

        Catch ex As Exception
            ' The caught exception is wrapped as InnerException, with the method name added to the
            ' message to tell this builder apart from J07016FS3.
            Throw New Exception("J07016FS4 " + ex.Message, ex)
        Finally
            ' The reader is disposed whether the method succeeds or throws.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Because the Catch block rethrows, this line is reached only with fl equal to True.
        Return fl
    End Function

End Class
