' Builds the work tables behind the net-asset statements for the current year (gﾈﾝﾄﾞ) and
' prefecture code (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ), both shared globals that every query here filters on. Each
' method opens an ODBC reader over source rows and issues one SQL statement per row through db,
' building all SQL by string concatenation. One path adds detail amounts from JB08011 into running
' totals on JB08012. The other clears JB08021 and JB08022 and then refills them: JB08021 gets
' copies of flagged JISY01 rows, and JB08022 gets zeroed total rows. Each method returns True on
' success and rethrows any failure with its own name prefixed.
Imports System.Data.Odbc
Imports System.Math
Imports System.Web.UI.WebControls
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsSumm

#Region "純資産変動計算書"
    'JB81集3
    Public Function JB81集3() As Boolean

        ' dao0 walks the joined rows. dao02 re-reads one JB08012 row per pass so that each pass
        ' starts from the totals the previous pass wrote.
        Dim dao0 As OdbcDataReader = Nothing
        Dim dao02 As OdbcDataReader = Nothing
        Dim wSQL As String                      'SQL文
        ' The …03 variables hold the new totals that are written back. The W2 variables feed the
        ' second ratio column.
        Dim W1件数03 As Decimal
        Dim W1JB001103 As Decimal
        Dim W1JB001203 As Decimal
        Dim W1JB001303 As Decimal
        Dim W1JB001403 As Decimal
        Dim W1JB001503 As Decimal
        Dim W2JB001502 As Decimal
        Dim W1JB001603 As Decimal
        Dim W1JB001803 As Decimal
        Dim W1JB001903 As Decimal
        Dim W1JB002003 As Decimal
        Dim W2JB002002 As Decimal

        ' False is only the starting value. Failures surface as exceptions, so a caller sees
        ' either True or an exception.
        JB81集3 = False

        Try

            wSQL = "select "
            wSQL &= " tb1.PKSEQ as tb1_PKSEQ"
            wSQL &= ",tb2.JB0011 as tb2_JB0011"
            wSQL &= ",tb2.JB0012 as tb2_JB0012"
            wSQL &= ",tb2.JB0013 as tb2_JB0013"
            wSQL &= ",tb2.JB0014 as tb2_JB0014"
            wSQL &= ",tb2.JB0015 as tb2_JB0015"
            wSQL &= ",tb2.JB0016 as tb2_JB0016"
            wSQL &= ",tb2.JB0018 as tb2_JB0018"
            wSQL &= ",tb2.JB0019 as tb2_JB0019"
            wSQL &= ",tb2.JB0020 as tb2_JB0020"
            wSQL &= " from JB08012 as tb1"
            wSQL &= " inner join JB08011 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
            ' The join pairs each JB08012 row with every JB08011 row that has the same NENDO and
            ' TCD and an HCD from 300 to 887. A JB08012 row with three matching detail rows is
            ' therefore visited three times, and its totals grow on each visit.
            wSQL &= " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.NENDO = tb2.NENDO " & " and " & " tb1.TCD = tb2.TCD " & " and " & " tb2.HCD between 300 and 887"

            dao0 = db.ExecuteSql2(wSQL)
            If dao0.HasRows = True Then
                Do Until dao0.Read = False

                    wSQL = "select "
                    wSQL &= " tb1.NENDO as tb1_NENDO"
                    wSQL &= ",tb1.TCD as tb1_TCD"
                    wSQL &= ",tb1.件数01 as tb1_件数01"
                    wSQL &= ",tb1.件数02 as tb1_件数02"
                    wSQL &= ",tb1.件数03 as tb1_件数03"
                    wSQL &= ",tb1.JB001101 as tb1_JB001101"
                    wSQL &= ",tb1.JB001102 as tb1_JB001102"
                    wSQL &= ",tb1.JB001103 as tb1_JB001103"
                    wSQL &= ",tb1.JB001201 as tb1_JB001201"
                    wSQL &= ",tb1.JB001202 as tb1_JB001202"
                    wSQL &= ",tb1.JB001203 as tb1_JB001203"
                    wSQL &= ",tb1.JB001301 as tb1_JB001301"
                    wSQL &= ",tb1.JB001302 as tb1_JB001302"
                    wSQL &= ",tb1.JB001303 as tb1_JB001303"
                    wSQL &= ",tb1.JB001401 as tb1_JB001401"
                    wSQL &= ",tb1.JB001402 as tb1_JB001402"
                    wSQL &= ",tb1.JB001403 as tb1_JB001403"
                    wSQL &= ",tb1.JB001501 as tb1_JB001501"
                    wSQL &= ",tb1.JB001502 as tb1_JB001502"
                    wSQL &= ",tb1.JB001503 as tb1_JB001503"
                    wSQL &= ",tb1.JB001601 as tb1_JB001601"
                    wSQL &= ",tb1.JB001602 as tb1_JB001602"
                    wSQL &= ",tb1.JB001603 as tb1_JB001603"
                    wSQL &= ",tb1.JB001701 as tb1_JB001701"
                    wSQL &= ",tb1.JB001702 as tb1_JB001702"
                    wSQL &= ",tb1.JB001703 as tb1_JB001703"
                    wSQL &= ",tb1.JB001801 as tb1_JB001801"
                    wSQL &= ",tb1.JB001802 as tb1_JB001802"
                    wSQL &= ",tb1.JB001803 as tb1_JB001803"
                    wSQL &= ",tb1.JB001901 as tb1_JB001901"
                    wSQL &= ",tb1.JB001902 as tb1_JB001902"
                    wSQL &= ",tb1.JB001903 as tb1_JB001903"
                    wSQL &= ",tb1.JB002001 as tb1_JB002001"
                    wSQL &= ",tb1.JB002002 as tb1_JB002002"
                    wSQL &= ",tb1.JB002003 as tb1_JB002003"
                    wSQL &= " from JB08012 as tb1"
                    ' The query looks up the row by PKSEQ instead of using the tb1 values in dao0.
                    ' This picks up what the previous pass wrote: with 件数02 = 0 and two detail
                    ' rows, the first pass writes 1 and the second reads 1 and writes 2.
                    wSQL &= " where PKSEQ = " & dao0!tb1_PKSEQ & ";"

                    dao02 = db.ExecuteSql2(wSQL)
                    ' The row is expected to exist because its PKSEQ came from the same table in
                    ' the outer query.
                    dao02.Read()

                    '当期計----------------------------------------------------------------------
                    W1件数03 = 0
                    ' 件数 counts how many detail rows have been added into this row.
                    W1件数03 = dao02!tb1_件数02 + 1
                    '[出資]
                    '[出資金]
                    W1JB001103 = 0
                    ' Each amount follows the same rule: the stored …02 total plus the detail
                    ' row's matching JB00xx value. For example, 1000 stored plus 250 in the detail
                    ' row gives 1250.
                    W1JB001103 = dao02!tb1_JB001102 + dao0!tb2_JB0011
                    '[国庫]
                    '[賦課金・寄附金]
                    W1JB001203 = 0
                    W1JB001203 = dao02!tb1_JB001202 + dao0!tb2_JB0012
                    '[国県支出金]
                    W1JB001303 = 0
                    W1JB001303 = dao02!tb1_JB001302 + dao0!tb2_JB0013
                    '[数量助成加入者分担金]
                    W1JB001403 = 0
                    W1JB001403 = dao02!tb1_JB001402 + dao0!tb2_JB0014
                    '[その他]
                    '[交付金、寄附金、繰入金等]
                    W2JB001502 = dao02!tb1_JB001502 + dao0!tb2_JB0015
                    W1JB001503 = 0
                    W1JB001503 = dao02!tb1_JB001502 + dao0!tb2_JB0015
                    '[当期未処分剰余金又は未処理損失金]
                    W1JB001603 = 0
                    W1JB001603 = dao02!tb1_JB001602 + dao0!tb2_JB0016
                    '[合計]
                    W1JB001803 = 0
                    W1JB001803 = dao02!tb1_JB001802 + dao0!tb2_JB0018

                    '[出資額]
                    '[価格安定制度分]
                    W1JB001903 = 0
                    W1JB001903 = dao02!tb1_JB001902 + dao0!tb2_JB0019
                    '[その他]
                    '[価格安定制度分]
                    W2JB002002 = dao02!tb1_JB002002 + dao0!tb2_JB0020
                    W1JB002003 = 0
                    W1JB002003 = dao02!tb1_JB002002 + dao0!tb2_JB0020
                    '------------------------------------------------------------------

                    wSQL = "UPDATE JB08012 SET "
                    ' The …01 columns are reset to 0. The …02 and …03 columns both receive the new
                    ' cumulative total, so the next pass reads its starting value from …02.
                    wSQL &= " 件数01 =  " & 0       '不使用
                    wSQL &= ",件数02 =  " & dao02!tb1_件数02 + 1
                    wSQL &= ",件数03 =  " & W1件数03
                    wSQL &= ",JB001101 =  " & 0     '不使用
                    wSQL &= ",JB001102 =  " & dao02!tb1_JB001102 + dao0!tb2_JB0011
                    wSQL &= ",JB001103 =  " & W1JB001103
                    wSQL &= ",JB001201 =  " & 0     '不使用
                    wSQL &= ",JB001202 =  " & dao02!tb1_JB001202 + dao0!tb2_JB0012
                    wSQL &= ",JB001203 =  " & W1JB001203
                    wSQL &= ",JB001301 =  " & 0     '不使用
                    wSQL &= ",JB001302 =  " & dao02!tb1_JB001302 + dao0!tb2_JB0013
                    wSQL &= ",JB001303 =  " & W1JB001303
                    wSQL &= ",JB001401 =  " & 0     '不使用
                    wSQL &= ",JB001402 =  " & dao02!tb1_JB001402 + dao0!tb2_JB0014
                    wSQL &= ",JB001403 =  " & W1JB001403
                    wSQL &= ",JB001501 =  " & 0     '不使用
                    wSQL &= ",JB001502 =  " & dao02!tb1_JB001502 + dao0!tb2_JB0015
                    wSQL &= ",JB001503 =  " & W1JB001503
                    wSQL &= ",JB001601 =  " & 0     '不使用
                    wSQL &= ",JB001602 =  " & dao02!tb1_JB001602 + dao0!tb2_JB0016
                    wSQL &= ",JB001603 =  " & W1JB001603
                    wSQL &= ",JB001701 =  " & 0     '不使用
                    ' The result is a percentage of JB002003 over JB001503, with a zero divisor
                    ' giving 0. For example, 50 / 200 × 100 = 25, which cm.Round then receives
                    ' with arguments 2 and 0.
                    wSQL &= ",JB001702 =  " & If(W1JB001503 = 0, 0, cm.Round(W1JB002003 / W1JB001503 * 100, 2, 0))
                    ' The same ratio is taken from the W2 values. With the sums computed above, it
                    ' matches JB001702.
                    wSQL &= ",JB001703 =  " & If(W2JB001502 = 0, 0, cm.Round(W2JB002002 / W2JB001502 * 100, 2, 0))
                    wSQL &= ",JB001801 =  " & 0     '不使用
                    wSQL &= ",JB001802 =  " & dao02!tb1_JB001802 + dao0!tb2_JB0018
                    wSQL &= ",JB001803 =  " & W1JB001803
                    wSQL &= ",JB001901 =  " & 0     '不使用
                    wSQL &= ",JB001902 =  " & dao02!tb1_JB001902 + dao0!tb2_JB0019
                    wSQL &= ",JB001903 =  " & W1JB001903
                    wSQL &= ",JB002001 =  " & 0     '不使用
                    wSQL &= ",JB002002 =  " & dao02!tb1_JB002002 + dao0!tb2_JB0020
                    wSQL &= ",JB002003 =  " & W1JB002003
                    ' The write goes back to the same PKSEQ that was read, so the next pass over
                    ' this row sees the updated totals.
                    wSQL &= " where PKSEQ = " & dao0!tb1_PKSEQ & ";"

                    db.ExecuteSql(wSQL)

                    ' Each per-row reader is released before the next pass opens a new one.
                    dao02.Dispose()

                Loop
            End If


            JB81集3 = True
            Exit Function

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("JB81集3 " & ex.Message, ex)
        Finally
            ' Readers are released here too when an exception stops the loop part way.
            If dao02 IsNot Nothing Then dao02.Dispose()
            If dao0 IsNot Nothing Then dao0.Dispose()
        End Try

        Exit Function
    End Function

#End Region

#Region "純資産異動計算書"

    '純資産異動計算書
    Public Function JB82集0() As Boolean

        ' JB82集0 removes this year's and this prefecture's rows from JB08021 and JB08022. JB82集1
        ' and JB82集2 only insert, so they start from an empty set once this has run.
        Dim wSQL As String
        JB82集0 = False

        '計算データの削除
        wSQL = "  Delete From JB08021 as tb1 "
        ' The two DELETE statements are joined into one batch, each ended by a semicolon.
        wSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ";"

        '計算データの削除
        wSQL &= "  Delete From JB08022 as tb1 "
        wSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ";"

        Try
            ' Both deletes go to the database in a single call. If the call fails, the exception
            ' is rethrown with the method name.
            db.ExecuteSql(wSQL)

            JB82集0 = True

        Catch ex As Exception
            Throw New Exception("JB82集0 " & ex.Message, ex)
        End Try


    End Function
    ''' <summary>
    ''' JB82集1 copies qualifying JISY01 rows into JB08021, one INSERT per source row.
    ''' </summary>
    Public Function JB82集1() As Boolean

        Dim dao0 As OdbcDataReader = Nothing

        JB82集1 = False

        Try

            Dim wSQL As String
            wSQL = "select *"

            wSQL &= " from JISY01 as tb1"
            ' A row qualifies when its HCD is from 300 to 887 and 報告マスタ has J_ADD = 1 for the same
            ' TCD and HCD. If that subquery finds no row, it yields NULL and the row is left out.
            wSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.HCD between 300 and 887 " & " and " & "  (select J_ADD from 報告マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 "

            dao0 = db.ExecuteSql2(wSQL)
            If dao0.HasRows = True Then
                Do Until dao0.Read = False

                    wSQL = "insert into JB08021("
                    wSQL &= "  NENDO"
                    wSQL &= " ,TCD"
                    wSQL &= " ,HCD"
                    wSQL &= " ,DIV"
                    wSQL &= " ,CHKKEY"
                    wSQL &= " ,JB0011"
                    wSQL &= " ,JB0012"
                    wSQL &= " ,JB0013"
                    wSQL &= " ,JB0014"
                    wSQL &= ")"

                    wSQL &= " values("
                    ' NENDO is quoted as text, while TCD, HCD and DIV are written as bare numbers.
                    wSQL &= " " & "'" + dao0!NENDO + "'"
                    wSQL &= "," & dao0!TCD
                    wSQL &= "," & dao0!HCD
                    wSQL &= "," & dao0!DIV

                    ' CHKKEY is made of the first four characters of gﾈﾝﾄﾞ, "000000", the
                    ' two-digit TCD, the three-digit HCD and the two-digit gdiv. For example, TCD
                    ' 5, HCD 301 and gdiv 1 give "…000000" + "05" + "301" + "01", which is 17
                    ' characters. The key takes gdiv, not the row's DIV.
                    wSQL &= ",'" & gﾈﾝﾄﾞ.ToString.Substring(0, 4) & "000000" & String.Format("{0:00}", dao0!TCD) & String.Format("{0:000}", dao0!HCD) & gdiv.ToString("00") & "'"

                    ' Because + binds tighter than &, the addition is evaluated before
                    ' concatenation. The J0051–J0054 amounts map to JB0011–JB0014.
                    wSQL &= "," & dao0!J0051 + 0
                    wSQL &= "," & dao0!J0052 + 0
                    wSQL &= "," & dao0!J0053 + 0
                    wSQL &= "," & dao0!J0054 + 0

                    wSQL &= ");"

                    ' Each insert runs as soon as it is built, while the reader stays open.
                    db.ExecuteSql(wSQL)

                Loop
            End If

            JB82集1 = True
            Exit Function

        Catch ex As Exception
            Throw New Exception("JB82集1 " & ex.Message, ex)
        Finally
            If dao0 IsNot Nothing Then dao0.Dispose()
        End Try

        Exit Function

    End Function
    ''' <summary>
    ''' JB82集2 writes one JB08022 row for each 都道府県ﾏｽﾀ row with the current prefecture code. Each
    ''' row has fixed keys and zero amounts.
    ''' </summary>
    Public Function JB82集2() As Boolean

        Dim dao0 As OdbcDataReader = Nothing

        JB82集2 = False

        Try

            Dim wSQL As String
            wSQL = "select *"

            wSQL &= " from 都道府県ﾏｽﾀ as tb1"
            ' Only TCD filters this query, so NENDO in the inserted row comes from gﾈﾝﾄﾞ and not
            ' from the master row.
            wSQL &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

            dao0 = db.ExecuteSql2(wSQL)
            If dao0.HasRows = True Then
                Do Until dao0.Read = False

                    wSQL = "insert into JB08022("
                    wSQL &= "  NENDO"
                    wSQL &= " ,TCD"
                    wSQL &= " ,HCD01"
                    wSQL &= " ,HCD02"
                    wSQL &= " ,HCD03"
                    wSQL &= " ,DIV01"
                    wSQL &= " ,DIV02"
                    wSQL &= " ,DIV03"
                    wSQL &= " ,CHKKEY01"
                    wSQL &= " ,CHKKEY02"
                    wSQL &= " ,CHKKEY03"
                    wSQL &= " ,件数01"
                    wSQL &= " ,件数02"
                    wSQL &= " ,件数03"
                    wSQL &= " ,JB001101"
                    wSQL &= " ,JB001102"
                    wSQL &= " ,JB001103"
                    wSQL &= " ,JB001201"
                    wSQL &= " ,JB001202"
                    wSQL &= " ,JB001203"
                    wSQL &= " ,JB001301"
                    wSQL &= " ,JB001302"
                    wSQL &= " ,JB001303"
                    wSQL &= " ,JB001401"
                    wSQL &= " ,JB001402"
                    wSQL &= " ,JB001403"
                    wSQL &= ")"

                    wSQL &= " values("
                    wSQL &= " " & "'" & gﾈﾝﾄﾞ & "'"
                    wSQL &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The three HCD slots are set to 999, 888 and 0, and the three DIV slots that
                    ' follow are all 0.
                    wSQL &= "," & 999
                    wSQL &= "," & 888
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    ' The three CHKKEYs follow the 17-character layout of JB82集1, with a fixed
                    ' five-character tail in place of HCD and DIV: "88800", "99900" and "00000".
                    wSQL &= ",'" & gﾈﾝﾄﾞ.ToString.Substring(0, 4) & "000000" & String.Format("{0:00}", dao0!TCD) & "88800'"
                    wSQL &= ",'" & gﾈﾝﾄﾞ.ToString.Substring(0, 4) & "000000" & String.Format("{0:00}", dao0!TCD) & "99900'"
                    wSQL &= ",'" & gﾈﾝﾄﾞ.ToString.Substring(0, 4) & "000000" & String.Format("{0:00}", dao0!TCD) & "00000'"
                    ' Fifteen zeros fill 件数01–03 and the twelve JB0011–JB0014 amount columns,
                    ' matching the column list above one for one.
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= "," & 0
                    wSQL &= ");"

                    ' The statement runs once per master row, so two master rows with this TCD
                    ' would produce two JB08022 rows.
                    db.ExecuteSql(wSQL)

                Loop
            End If

            JB82集2 = True
            Exit Function

        Catch ex As Exception
            Throw New Exception("JB82集2 " & ex.Message, ex)
        Finally
            If dao0 IsNot Nothing Then dao0.Dispose()
        End Try

        Exit Function

    End Function

#End Region

End Class
