' Rolls per-code figures up into summary rows. One query joins each summary row of JB04002 to the
' matching JB04001 rows for the current year, the TCD value and the given DIV, limited to HCD 1 to
' 887. For every joined row, the summary row is read again by PKSEQ. One side of each column
' triple is increased by the JB04001 value, and the third column of the triple is rewritten as the
' sum of the first two. An UPDATE then stores the row. The year and TCD come from gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and all database access goes through db, so these must be set before the call.
Imports System.Data.Odbc
Partial Public Class ClsSumm
    '集計処理3を呼ぶルーチン
    Public Function JB4集3(gDIV As Integer) As Boolean

        ' Both readers are declared before the Try so that Finally can dispose whichever of them
        ' was opened, even when the failure happens before the loop starts.
        Dim od1 As OdbcDataReader = Nothing
        Dim od2 As OdbcDataReader = Nothing

        ' Set to True only after the loop has finished; the Catch rethrows every error, so the
        ' method returns only after a complete run.
        Dim RR As Boolean = False
        'SQL文の作成
        Dim sql As String = ""
        '更新用SQL文
        Dim sqlUpd As String

        'SQL文の設定
        sql = "select "
        'テーブル1の項目
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        'テーブル2の項目
        sql += ",tb2.HCD as tb2_HCD"
        ' The JB0012 to JB0021 values are the amounts added into the summary row; each feeds the
        ' column group with the same stem, e.g. JB0012 feeds JB001201, JB001202 and JB001203.
        sql += ",tb2.JB0012 as tb2_JB0012" '学科Ａ
        sql += ",tb2.JB0013 as tb2_JB0013" '学科Ｂ
        sql += ",tb2.JB0014 as tb2_JB0014" '学科Ｃ
        sql += ",tb2.JB0015 as tb2_JB0015" '実技Ａ
        sql += ",tb2.JB0016 as tb2_JB0016" '実技Ｂ
        sql += ",tb2.JB0017 as tb2_JB0017" '実技Ｃ
        sql += ",tb2.JB0018 as tb2_JB0018" '合計Ａ
        sql += ",tb2.JB0019 as tb2_JB0019" '合計Ｂ
        sql += ",tb2.JB0020 as tb2_JB0020" '合計Ｃ
        sql += ",tb2.JB0021 as tb2_JB0021" '備考
        ' tb1 is the summary table that gets updated and tb2 the source of the amounts; only PKSEQ
        ' is taken from tb1, because the summary figures are fetched again for each row further
        ' down.
        sql += " from JB04002 as tb1"
        '２つのテーブルを紐付ける
        sql += " inner join JB04001 as tb2 on"
        ' One tb1 row can match several tb2 rows, one per HCD, so the same summary row can come
        ' back several times and is incremented once for each of them.
        sql += " tb1.NENDO =  tb2.NENDO and"
        sql += " tb1.TCD =  tb2.TCD and"
        sql += " tb1.DIV01 =  tb2.DIV"
        'データのある所を指定する
        sql += "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' " '年度
        ' The TCD value and gDIV are inserted unquoted, so both columns are compared as numbers.
        sql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " 'センター
        sql += " and  tb1.DIV01 =  " & gDIV.ToString 'DIV
        ' These three conditions repeat the ON clause of the join, so the result set is the same
        ' as without them.
        sql += " and  tb1.NENDO = tb2.NENDO " '年度(テーブルを紐づけるのに
        sql += " and  tb1.TCD = tb2.TCD "  'センター(テーブルを紐づけるのに
        sql += " and  tb1.DIV01 = tb2.DIV "  'DIV(テーブルを紐づけるのに
        ' The bounds are inclusive, so HCD 1 and 887 are read, while rows outside 1 to 887 never
        ' reach the loop and leave the summary untouched.
        sql += " and  tb2.HCD between 001 and 887"

        Try

            ' The rows of this reader are consumed one at a time, and a second query and an UPDATE
            ' are issued for each row while it is still open.
            od1 = db.ExecuteSql2(sql)

            ' With no matching rows the loop is skipped, JB04002 is not changed and the method
            ' still returns True.
            If od1.HasRows Then

                ' Read returns False after the last row, which ends the loop.
                Do Until od1.Read = False

                    'SQL文の設定
                    sql = "select "
                    '（集計データ）
                    sql += " tb1.件数01 as tb1_件数01" '件数Ａ
                    ' 件数01 and 件数02 count the joined rows in each HCD range, and 件数03 holds their
                    ' total.
                    sql += ",tb1.件数02 as tb1_件数02" '件数Ｂ
                    sql += ",tb1.件数03 as tb1_件数03" '件数Ｃ
                    ' Each group keeps the 志願 side in 01, the 取消 side in 02 and their total in 03;
                    ' the 03 column is always rewritten from the new 01 and 02 values rather than
                    ' incremented.
                    sql += ",tb1.JB001201 as tb1_JB001201" '学科Ａ志願
                    sql += ",tb1.JB001202 as tb1_JB001202" '学科Ａ取消
                    sql += ",tb1.JB001203 as tb1_JB001203" '学科Ａ
                    sql += ",tb1.JB001301 as tb1_JB001301" '学科Ｂ志願
                    sql += ",tb1.JB001302 as tb1_JB001302" '学科Ｂ取消
                    sql += ",tb1.JB001303 as tb1_JB001303" '学科Ｂ
                    sql += ",tb1.JB001401 as tb1_JB001401" '学科Ｃ志願
                    sql += ",tb1.JB001402 as tb1_JB001402" '学科Ｃ取消
                    sql += ",tb1.JB001403 as tb1_JB001403" '学科Ｃ
                    sql += ",tb1.JB001501 as tb1_JB001501" '実技Ａ志願
                    sql += ",tb1.JB001502 as tb1_JB001502" '実技Ａ取消
                    sql += ",tb1.JB001503 as tb1_JB001503" '実技Ａ
                    sql += ",tb1.JB001601 as tb1_JB001601" '実技Ｂ志願
                    sql += ",tb1.JB001602 as tb1_JB001602" '実技Ｂ取消
                    sql += ",tb1.JB001603 as tb1_JB001603" '実技Ｂ
                    sql += ",tb1.JB001701 as tb1_JB001701" '実技Ｃ志願
                    sql += ",tb1.JB001702 as tb1_JB001702" '実技Ｃ取消
                    sql += ",tb1.JB001703 as tb1_JB001703" '実技Ｃ
                    sql += ",tb1.JB001801 as tb1_JB001801" '合計Ａ志願
                    sql += ",tb1.JB001802 as tb1_JB001802" '合計Ａ取消
                    sql += ",tb1.JB001803 as tb1_JB001803" '合計Ａ
                    sql += ",tb1.JB001901 as tb1_JB001901" '合計Ｂ志願
                    sql += ",tb1.JB001902 as tb1_JB001902" '合計Ｂ取消
                    sql += ",tb1.JB001903 as tb1_JB001903" '合計Ｂ
                    sql += ",tb1.JB002001 as tb1_JB002001" '合計Ｃ志願
                    sql += ",tb1.JB002002 as tb1_JB002002" '合計Ｃ取消
                    sql += ",tb1.JB002003 as tb1_JB002003" '合計Ｃ
                    ' 備考 follows the same pattern, with its A, B and C values in 01, 02 and 03.
                    sql += ",tb1.JB002101 as tb1_JB002101" '備考Ａ
                    sql += ",tb1.JB002102 as tb1_JB002102" '備考Ｂ
                    sql += ",tb1.JB002103 as tb1_JB002103" '備考Ｃ
                    'テーブル名（集計）
                    sql += " from JB04002 as tb1"
                    'データのある所を指定する
                    sql += " where PKSEQ = " & od1("tb1_PKSEQ") & ";"

                    ' The summary row is queried afresh on each pass instead of being taken from
                    ' od1, so a pass that already updated the same PKSEQ is seen and the
                    ' increments accumulate instead of overwriting each other.
                    od2 = db.ExecuteSql2(sql)

                    ' PKSEQ came from a row that od1 has just read from JB04002, so this Read
                    ' lands on that same row before its columns are used.
                    od2.Read()

                    '計算後の値
                    Dim d件数01 As Decimal = IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_件数01") + 1), od2("tb1_件数01"))
                    ' HCD 1 to 299 adds one to 件数01 and HCD 300 to 887 adds one to 件数02, so for
                    ' whole-number codes exactly one of the two grows on each pass.
                    Dim d件数02 As Decimal = IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_件数02") + 1), od2("tb1_件数02"))
                    ' Example: HCD 150, JB0012 = 5, stored JB001201 = 10 and JB001202 = 3 give
                    ' 学科A志願 15 and 学科A取消 3, so JB001203 becomes 18. With HCD 450 instead, 志願 stays
                    ' 10, 取消 becomes 8 and JB001203 is again 18.
                    Dim d学科A志願 As Decimal = IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001201") + od1("tb2_JB0012")), od2("tb1_JB001201"))
                    ' IIf evaluates both the sum and the unchanged value on every call and returns
                    ' an Object, which is converted to Decimal on assignment.
                    Dim d学科A取消 As Decimal = IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001202") + od1("tb2_JB0012")), od2("tb1_JB001202"))
                    Dim d学科B志願 As Decimal = IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001301") + od1("tb2_JB0013")), od2("tb1_JB001301"))
                    Dim d学科B取消 As Decimal = IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001302") + od1("tb2_JB0013")), od2("tb1_JB001302"))
                    Dim d学科C志願 As Decimal = IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001401") + od1("tb2_JB0014")), od2("tb1_JB001401"))
                    Dim d学科C取消 As Decimal = IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001402") + od1("tb2_JB0014")), od2("tb1_JB001402"))
                    Dim d実技A志願 As Decimal = IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001501") + od1("tb2_JB0015")), od2("tb1_JB001501"))
                    Dim d実技A取消 As Decimal = IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001502") + od1("tb2_JB0015")), od2("tb1_JB001502"))
                    Dim d実技B志願 As Decimal = IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001601") + od1("tb2_JB0016")), od2("tb1_JB001601"))
                    Dim d実技B取消 As Decimal = IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001602") + od1("tb2_JB0016")), od2("tb1_JB001602"))
                    Dim d実技C志願 As Decimal = IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001701") + od1("tb2_JB0017")), od2("tb1_JB001701"))
                    Dim d実技C取消 As Decimal = IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001702") + od1("tb2_JB0017")), od2("tb1_JB001702"))
                    Dim d合計A志願 As Decimal = IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001801") + od1("tb2_JB0018")), od2("tb1_JB001801"))
                    Dim d合計A取消 As Decimal = IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001802") + od1("tb2_JB0018")), od2("tb1_JB001802"))
                    Dim d合計B志願 As Decimal = IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001901") + od1("tb2_JB0019")), od2("tb1_JB001901"))
                    Dim d合計B取消 As Decimal = IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001902") + od1("tb2_JB0019")), od2("tb1_JB001902"))
                    Dim d合計C志願 As Decimal = IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB002001") + od1("tb2_JB0020")), od2("tb1_JB002001"))
                    Dim d合計C取消 As Decimal = IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB002002") + od1("tb2_JB0020")), od2("tb1_JB002002"))
                    ' The 備考 pair uses the same split: A grows for HCD 1 to 299, B grows for 300
                    ' to 887, and JB002103 is written as their sum.
                    Dim d備考A As Decimal = IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB002101") + od1("tb2_JB0021")), od2("tb1_JB002101"))
                    Dim d備考B As Decimal = IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB002102") + od1("tb2_JB0021")), od2("tb1_JB002102"))

                    '更新（計算後）
                    'sqlの文初め
                    sqlUpd = "UPDATE JB04002 SET "

                    '件数Ａ
                    sqlUpd += " 件数01 = " _
                        & " " & IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_件数01") + 1), od2("tb1_件数01"))
                    '件数Ｂ
                    sqlUpd += ",件数02 = " _
                        & " " & IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_件数02") + 1), od2("tb1_件数02"))
                    '件数Ｃ
                    sqlUpd += ",件数03 = " _
                        & " " & (d件数01 + d件数02)

                    '学科

                    '学科Ａ志願
                    sqlUpd += ",JB001201 = " _
                        & " " & IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001201") + od1("tb2_JB0012")), od2("tb1_JB001201"))
                    '学科Ａ取消
                    sqlUpd += ",JB001202 = " _
                        & " " & IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001202") + od1("tb2_JB0012")), od2("tb1_JB001202"))
                    '学科Ａ
                    sqlUpd += ",JB001203 = " _
                        & " " & (d学科A志願 + d学科A取消)
                    '学科Ｂ志願
                    sqlUpd += ",JB001301 = " _
                        & " " & IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001301") + od1("tb2_JB0013")), od2("tb1_JB001301"))
                    '学科Ｂ取消
                    sqlUpd += ",JB001302 = " _
                        & " " & IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001302") + od1("tb2_JB0013")), od2("tb1_JB001302"))
                    '学科Ｂ
                    sqlUpd += ",JB001303 = " _
                        & " " & (d学科B志願 + d学科B取消)
                    '学科Ｃ志願
                    sqlUpd += ",JB001401 = " _
                        & " " & IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001401") + od1("tb2_JB0014")), od2("tb1_JB001401"))
                    '学科Ｃ取消
                    sqlUpd += ",JB001402 = " _
                        & " " & IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001402") + od1("tb2_JB0014")), od2("tb1_JB001402"))
                    '学科Ｃ
                    sqlUpd += ",JB001403 = " _
                        & " " & (d学科C志願 + d学科C取消)

                    '実技

                    '実技Ａ志願
                    sqlUpd += ",JB001501 = " _
                        & " " & IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001501") + od1("tb2_JB0015")), od2("tb1_JB001501"))
                    '実技Ａ取消
                    sqlUpd += ",JB001502 = " _
                        & " " & IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001502") + od1("tb2_JB0015")), od2("tb1_JB001502"))
                    '実技Ａ
                    sqlUpd += ",JB001503 = " _
                        & " " & (d実技A志願 + d実技A取消)
                    '実技Ｂ志願
                    sqlUpd += ",JB001601 = " _
                        & " " & IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001601") + od1("tb2_JB0016")), od2("tb1_JB001601"))
                    '実技Ｂ取消
                    sqlUpd += ",JB001602 = " _
                        & " " & IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001602") + od1("tb2_JB0016")), od2("tb1_JB001602"))
                    '実技Ｂ
                    sqlUpd += ",JB001603 = " _
                        & " " & (d実技B志願 + d実技B取消)
                    '実技Ｃ志願
                    sqlUpd += ",JB001701 = " _
                        & " " & IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001701") + od1("tb2_JB0017")), od2("tb1_JB001701"))
                    '実技Ｃ取消
                    sqlUpd += ",JB001702 = " _
                        & " " & IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001702") + od1("tb2_JB0017")), od2("tb1_JB001702"))
                    '実技Ｃ
                    sqlUpd += ",JB001703 = " _
                        & " " & (d実技C志願 + d実技C取消)

                    '合計

                    '合計Ａ志願
                    sqlUpd += ",JB001801 = " _
                        & " " & IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001801") + od1("tb2_JB0018")), od2("tb1_JB001801"))
                    '合計Ａ取消
                    sqlUpd += ",JB001802 = " _
                        & " " & IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001802") + od1("tb2_JB0018")), od2("tb1_JB001802"))
                    '合計Ａ
                    sqlUpd += ",JB001803 = " _
                        & " " & (d合計A志願 + d合計A取消)
                    '合計Ｂ志願
                    sqlUpd += ",JB001901 = " _
                        & " " & IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB001901") + od1("tb2_JB0019")), od2("tb1_JB001901"))
                    '合計Ｂ取消
                    sqlUpd += ",JB001902 = " _
                        & " " & IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB001902") + od1("tb2_JB0019")), od2("tb1_JB001902"))
                    '合計Ｂ
                    sqlUpd += ",JB001903 = " _
                        & " " & (d合計B志願 + d合計B取消)
                    '合計Ｃ志願
                    sqlUpd += ",JB002001 = " _
                        & " " & IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB002001") + od1("tb2_JB0020")), od2("tb1_JB002001"))
                    '合計Ｃ取消
                    sqlUpd += ",JB002002 = " _
                        & " " & IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB002002") + od1("tb2_JB0020")), od2("tb1_JB002002"))
                    '合計Ｃ
                    sqlUpd += ",JB002003 = " _
                        & " " & (d合計C志願 + d合計C取消)

                    '備考関連

                    '備考Ａ
                    sqlUpd += ",JB002101 = " _
                        & " " & IIf((od1("tb2_HCD") >= 1 And od1("tb2_HCD") <= 299), (od2("tb1_JB002101") + od1("tb2_JB0021")), od2("tb1_JB002101"))

                    '備考Ｂ
                    sqlUpd += ",JB002102 = " _
                        & " " & IIf((od1("tb2_HCD") >= 300 And od1("tb2_HCD") <= 887), (od2("tb1_JB002102") + od1("tb2_JB0021")), od2("tb1_JB002102"))

                    '備考Ｃ
                    sqlUpd += ",JB002103 = " _
                        & " " & (d備考A + d備考B)

                    '条件

                    sqlUpd += " where PKSEQ = " & od1("tb1_PKSEQ") & ";"

                    ' The UPDATE recomputes the 01 and 02 values with the same IIf expressions as
                    ' the Decimal variables, while the 03 columns, 件数03 included, take the
                    ' variables' sums. A change to a range or column must therefore be made in
                    ' both places to keep 03 equal to 01 plus 02. The WHERE clause limits the
                    ' update to the PKSEQ of the current row.
                    db.ExecuteSql(sqlUpd)
                    ' Disposing the per-row reader on each pass keeps readers from piling up
                    ' across iterations, before the next pass opens a new one.
                    od2.Dispose()

                Loop

            End If

            RR = True

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception, so the caller can tell which summary step failed.
            Throw New Exception("JB4集3 " & ex.Message, ex)
        Finally
            ' Both readers are released whether the loop finished or failed.
            If od1 IsNot Nothing Then od1.Dispose()
            If od2 IsNot Nothing Then od2.Dispose()
        End Try

        ' This line is reached only after the Try has completed, so the value returned is True.
        Return RR

    End Function

End Class
