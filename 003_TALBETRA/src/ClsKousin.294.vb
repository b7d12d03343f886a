' Builds a work table and clears remark columns for one year (gﾈﾝﾄﾞ) and one prefecture. It works
' either for the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or, when gikbn1 is 1, for insurers whose 保険者マスタ
' row has SEL = 1. J06022更31 empties JISY07WK, reads qualifying JISY08F211 rows and inserts one
' work row per row read; each work row carries a difference combined with the row's paired DIV+18
' row. J06022更32 reads the DIV 01 rows of JISY07022 under the same filter and blanks or zeroes
' their J300/J304 columns by primary key. Both methods build SQL by concatenation through db,
' quote text with SqlTextDbNull, and either return True or rethrow with the method name prefixed.
Partial Public Class ClsKousin

    ''' <summary>
    ''' Turns a reader value into text for a quoted SQL literal. DBNull becomes an empty string and
    ''' each single quote is doubled, so a'b becomes a''b and stays inside the quotes. Callers add
    ''' the enclosing quotes themselves.
    ''' </summary>
    Private Shared Function SqlTextDbNull(value As Object) As String
        Dim text As String = If(IsDBNull(value), "", CStr(value))
        Return text.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns True once the loop over the selected rows finishes; any failure is rethrown rather
    ''' than returning False. Rows inserted before a failure are not removed by this method.
    ''' </summary>
    Public Function J06022更31(gikbn1 As Integer) As Boolean
        Dim DR As Odbc.OdbcDataReader = Nothing
        Dim Result_J06022更31 As Boolean = False
        Dim sql As String

        'ワークファイル削除
        db.ExecuteSql("Delete From JISY07WK")

        ' The work table was emptied just above, outside the Try, so each call rebuilds JISY07WK
        ' from nothing. A failure in that delete surfaces without the method-name prefix.
        sql = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J0001 as tb1_J0001"
        sql = sql & ",tb1.J0002 as tb1_J0002"
        sql = sql & ",tb1.J0003 as tb1_J0003"
        sql = sql & ",tb1.J0004 as tb1_J0004"
        sql = sql & ",tb1.J0010 as tb1_J0010" '摘要名称
        sql = sql & ",tb1.J0011 as tb1_J0011" '変更後摘要金額
        sql = sql & ",tb1.J0014 as tb1_J0014" '変更済摘要金額
        sql = sql & ",tb1.J0017 as tb1_J0017" 'グループ番号
        sql = sql & " from JISY08F211 as tb1"
        sql = sql & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" '年度(履歴レコードの最大の処理年月)
        sql = sql & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString '都道府県
        ' gikbn1 is written into the SQL as a literal, so the text becomes 0 = 0 or 1 = 1 and
        ' selects one branch. With 0, only the global insurer number is kept; with 1, insurers
        ' flagged SEL = 1 are kept. Any other value matches neither branch, so nothing is
        ' selected.
        sql = sql & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" '広域かつ連合選択無
        sql = sql & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" '連合かつ連合選択有
        sql = sql & "  and  tb1.J0010<>''" '摘要名称
        ' Only base rows with DIV 1 to 18 are read; each is paired with the row at DIV+18 (DIV 5
        ' pairs with 23), whose amounts are folded in below.
        sql = sql & "  and  tb1.HCD between 300 and 887"
        sql = sql & "  and  tb1.DIV between 01 and 18"
        ' A base row qualifies when its own J0011 is nonzero or its paired DIV+18 row's J0011 is
        ' nonzero, so a zero base amount still qualifies when only the paired amount changed. When
        ' no paired row exists, the second test is not true.
        sql = sql & "  and  (tb1.J0011<>0 " &
                    " or  ( (select J0011 from JISY08F211 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) "

        Try
            DR = db.ExecuteSql2(sql)

            ' One insert is issued per row read, while the reader is still open.
            If DR.HasRows Then
                While DR.Read = True
                    sql = "insert into JISY07WK("
                    sql = sql & "  NENDO"
                    sql = sql & " ,TUKI"
                    sql = sql & " ,TCD"
                    sql = sql & " ,HCD"
                    sql = sql & " ,DIV"
                    sql = sql & " ,CHKKEY"
                    sql = sql & " ,J0001"
                    sql = sql & " ,J0002"
                    sql = sql & " ,J0003"
                    sql = sql & " ,J0004"
                    sql = sql & " ,J0040"
                    sql = sql & " ,J0041"
                    sql = sql & " ,J0042"
                    sql = sql & " ,J0044"
                    sql = sql & " ,J0045"
                    sql = sql & ")"
                    sql = sql & " values("
                    sql = sql & " '" & SqlTextDbNull(DR("tb1_NENDO")) & "'"    '処理年月
                    ' A missing TUKI is stored as SQL null rather than as an empty string.
                    sql = sql & "," & IIf(IsDBNull(DR("tb1_TUKI")), "null", "'" & SqlTextDbNull(DR("tb1_TUKI")) & "'") '履歴年月
                    ' TCD and HCD go in unquoted, as numbers.
                    sql = sql & "," & DR("tb1_TCD").ToString '都道府県
                    sql = sql & "," & DR("tb1_HCD").ToString '保険者
                    sql = sql & "," & "'" & SqlTextDbNull(DR("tb1_DIV")) & "'"     '事業No.
                    sql = sql & "," & "'" & SqlTextDbNull(DR("tb1_CHKKEY")) & "'"  'チェック項目データキー
                    sql = sql & "," & "'" & SqlTextDbNull(DR("tb1_J0001")) & "'"   '１号　老齢相当
                    sql = sql & "," & "'" & SqlTextDbNull(DR("tb1_J0002")) & "'"     '２初期・未全連合分
                    sql = sql & "," & "'" & SqlTextDbNull(DR("tb1_J0003")) & "'"   '２経過措置
                    sql = sql & "," & "'" & SqlTextDbNull(DR("tb1_J0004")) & "'"   '３その他
                    ' J0010 lands in J0040. The next value lands in J0041: this row's J0011 minus
                    ' J0014, plus whatever Refer2 yields for J0011-J0014 on the matching DIV+18
                    ' row. Arithmetic binds tighter than &, so the sum is computed before
                    ' concatenation. Example: J0011 500, J0014 200 and a Refer2 result of 50 give
                    ' 350.
                    sql = sql & "," & "'" & SqlTextDbNull(DR("tb1_J0010")) & "'"   '摘要名称
                    '差額+履歴レコードの差額
                    sql = sql & "," & DR("tb1_J0011") - DR("tb1_J0014") + Refer2("JISY08F211", "J0011-J0014", "NENDO = '" & SqlTextDbNull(DR("tb1_NENDO")) & "' And TCD = " & DR("tb1_TCD") & " And HCD = " & DR("tb1_HCD") & " And DIV = " & (DR("tb1_DIV") + 18), "") + 0
                    ' J0042 starts at 0.
                    sql = sql & ",0"
                    ' J0017 fills J0044; adding 0 makes it a numeric sum before it is wrapped in
                    ' quotes.
                    sql = sql & "," & "'" & DR("tb1_J0017") + 0 & "'"
                    ' J0045 starts at 0.
                    sql = sql & ",0"
                    sql = sql & ");"

                    db.ExecuteSql(sql)
                End While
            End If

            ' Reached only after the loop completes. An empty selection also returns True and
            ' leaves JISY07WK empty.
            Result_J06022更31 = True

        Catch ex As Exception
            ' The method name in the message tells callers which step failed; the original
            ' exception is kept as InnerException.
            Throw New Exception("J06022更31 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure.
            If DR IsNot Nothing Then DR.Dispose()
        End Try
        Return Result_J06022更31
    End Function


    ''' <summary>
    ''' Resets the remark and amount columns of JISY07022 rows chosen by the same year, prefecture
    ''' and insurer filter as J06022更31. Returns True when finished, or rethrows with the method
    ''' name prefixed.
    ''' </summary>
    Public Function J06022更32(gikbn1 As Integer) As Boolean
        Dim DR As Odbc.OdbcDataReader = Nothing
        Dim Result_J06022更32 As Boolean = False
        Dim sql As String

        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J300101 as tb1_J300101"
        sql = sql & ",tb1.J300102 as tb1_J300102"
        sql = sql & ",tb1.J300103 as tb1_J300103"
        sql = sql & ",tb1.J300104 as tb1_J300104"
        sql = sql & ",tb1.J300105 as tb1_J300105"
        sql = sql & ",tb1.J300106 as tb1_J300106"
        sql = sql & ",tb1.J300107 as tb1_J300107"
        sql = sql & ",tb1.J300201 as tb1_J300201"
        sql = sql & ",tb1.J300202 as tb1_J300202"
        sql = sql & ",tb1.J300203 as tb1_J300203"
        sql = sql & ",tb1.J300204 as tb1_J300204"
        sql = sql & ",tb1.J300205 as tb1_J300205"
        sql = sql & ",tb1.J300206 as tb1_J300206"
        sql = sql & ",tb1.J300207 as tb1_J300207"
        sql = sql & ",tb1.J300301 as tb1_J300301"
        sql = sql & ",tb1.J300302 as tb1_J300302"
        sql = sql & ",tb1.J300303 as tb1_J300303"
        sql = sql & ",tb1.J300304 as tb1_J300304"
        sql = sql & ",tb1.J300305 as tb1_J300305"
        sql = sql & ",tb1.J300306 as tb1_J300306"
        sql = sql & ",tb1.J300307 as tb1_J300307"
        sql = sql & ",tb1.J300401 as tb1_J300401"
        sql = sql & ",tb1.J300402 as tb1_J300402"
        sql = sql & ",tb1.J300403 as tb1_J300403"
        sql = sql & ",tb1.J300404 as tb1_J300404"
        sql = sql & ",tb1.J300405 as tb1_J300405"
        sql = sql & ",tb1.J300406 as tb1_J300406"
        sql = sql & ",tb1.J300407 as tb1_J300407"
        sql = sql & ",tb1.J304001 as tb1_J304001"
        sql = sql & ",tb1.J304002 as tb1_J304002"
        sql = sql & ",tb1.J304003 as tb1_J304003"
        sql = sql & ",tb1.J304004 as tb1_J304004"
        sql = sql & ",tb1.J304005 as tb1_J304005"
        sql = sql & ",tb1.J304006 as tb1_J304006"
        sql = sql & ",tb1.J304007 as tb1_J304007"
        sql = sql & ",tb1.J304101 as tb1_J304101"
        sql = sql & ",tb1.J304102 as tb1_J304102"
        sql = sql & ",tb1.J304103 as tb1_J304103"
        sql = sql & ",tb1.J304104 as tb1_J304104"
        sql = sql & ",tb1.J304105 as tb1_J304105"
        sql = sql & ",tb1.J304106 as tb1_J304106"
        sql = sql & ",tb1.J304107 as tb1_J304107"
        sql = sql & ",tb1.J304401 as tb1_J304401"
        sql = sql & ",tb1.J304402 as tb1_J304402"
        sql = sql & ",tb1.J304403 as tb1_J304403"
        sql = sql & ",tb1.J304404 as tb1_J304404"
        sql = sql & ",tb1.J304405 as tb1_J304405"
        sql = sql & ",tb1.J304406 as tb1_J304406"
        sql = sql & ",tb1.J304407 as tb1_J304407"
        sql = sql & ",tb1.J304501 as tb1_J304501"
        sql = sql & ",tb1.J304502 as tb1_J304502"
        sql = sql & ",tb1.J304503 as tb1_J304503"
        sql = sql & ",tb1.J304504 as tb1_J304504"
        sql = sql & ",tb1.J304505 as tb1_J304505"
        sql = sql & ",tb1.J304506 as tb1_J304506"
        sql = sql & ",tb1.J304507 as tb1_J304507"
        sql = sql & " from JISY07022 as tb1"
        ' The year, prefecture and gikbn1 branch filter matches J06022更31 exactly, including the 0
        ' = 0 or 1 = 1 literal that picks the insurer branch.
        sql = sql & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" '年度(履歴レコードの最大の処理年月)
        sql = sql & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString '都道府県
        sql = sql & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" '広域かつ連合選択無
        sql = sql & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" '連合かつ連合選択有
        ' Only DIV 01 rows are read and updated; rows under the same keys with other DIV values
        ' keep their columns.
        sql = sql & "  and  tb1.DIV = 01 " '年月のデータ取得のため事業№は任意の値

        Try
            ' Each update runs while this reader is still open.
            DR = db.ExecuteSql2(sql)

            If DR.HasRows Then
                While DR.Read = True
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so the keys stay unchanged; the real change is in the columns that follow.
                    sql = "UPDATE JISY07022 SET "
                    sql = sql & " NENDO =  " & "'" & SqlTextDbNull(DR("tb1_NENDO")) & "'"  '処理年月(履歴)
                    sql = sql & ",TCD =  " & DR("tb1_TCD") '都道府県
                    sql = sql & ",HCD =  " & DR("tb1_HCD") '保険者
                    sql = sql & ",DIV =  " & DR("tb1_DIV") '事業No.
                    sql = sql & ",CHKKEY =  " & "'" & SqlTextDbNull(DR("tb1_CHKKEY")) & "'"  'チェック項目データキー
                    ' The J3001, J3002, J3003, J3004 and J3040 groups, seven columns each, become
                    ' empty strings.
                    sql = sql & ",J300101 =  " & "''"  'ここから備考列項目ク
                    sql = sql & ",J300102 =  " & "''"
                    sql = sql & ",J300103 =  " & "''"
                    sql = sql & ",J300104 =  " & "''"
                    sql = sql & ",J300105 =  " & "''"
                    sql = sql & ",J300106 =  " & "''"
                    sql = sql & ",J300107 =  " & "''"
                    sql = sql & ",J300201 =  " & "''"
                    sql = sql & ",J300202 =  " & "''"
                    sql = sql & ",J300203 =  " & "''"
                    sql = sql & ",J300204 =  " & "''"
                    sql = sql & ",J300205 =  " & "''"
                    sql = sql & ",J300206 =  " & "''"
                    sql = sql & ",J300207 =  " & "''"
                    sql = sql & ",J300301 =  " & "''"
                    sql = sql & ",J300302 =  " & "''"
                    sql = sql & ",J300303 =  " & "''"
                    sql = sql & ",J300304 =  " & "''"
                    sql = sql & ",J300305 =  " & "''"
                    sql = sql & ",J300306 =  " & "''"
                    sql = sql & ",J300307 =  " & "''"
                    sql = sql & ",J300401 =  " & "''"
                    sql = sql & ",J300402 =  " & "''"
                    sql = sql & ",J300403 =  " & "''"
                    sql = sql & ",J300404 =  " & "''"
                    sql = sql & ",J300405 =  " & "''"
                    sql = sql & ",J300406 =  " & "''"
                    sql = sql & ",J300407 =  " & "''"
                    sql = sql & ",J304001 =  " & "''"
                    sql = sql & ",J304002 =  " & "''"
                    sql = sql & ",J304003 =  " & "''"
                    sql = sql & ",J304004 =  " & "''"
                    sql = sql & ",J304005 =  " & "''"
                    sql = sql & ",J304006 =  " & "''"
                    sql = sql & ",J304007 =  " & "''"
                    ' The J3041, J3044 and J3045 groups, seven columns each, are set to 0.
                    sql = sql & ",J304101 =  " & 0
                    sql = sql & ",J304102 =  " & 0
                    sql = sql & ",J304103 =  " & 0
                    sql = sql & ",J304104 =  " & 0
                    sql = sql & ",J304105 =  " & 0
                    sql = sql & ",J304106 =  " & 0
                    sql = sql & ",J304107 =  " & 0
                    sql = sql & ",J304401 =  " & 0
                    sql = sql & ",J304402 =  " & 0
                    sql = sql & ",J304403 =  " & 0
                    sql = sql & ",J304404 =  " & 0
                    sql = sql & ",J304405 =  " & 0
                    sql = sql & ",J304406 =  " & 0
                    sql = sql & ",J304407 =  " & 0
                    sql = sql & ",J304501 =  " & 0
                    sql = sql & ",J304502 =  " & 0
                    sql = sql & ",J304503 =  " & 0
                    sql = sql & ",J304504 =  " & 0
                    sql = sql & ",J304505 =  " & 0
                    sql = sql & ",J304506 =  " & 0
                    sql = sql & ",J304507 =  " & 0
                    ' The update targets the row by the PKSEQ just read.
                    sql = sql & " where PKSEQ = " & DR("tb1_PKSEQ") & ";"

                    db.ExecuteSql(sql)
                End While
            End If

            ' An empty selection also counts as success.
            Result_J06022更32 = True

        Catch ex As Exception
            Throw New Exception("J06022更32 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the updates succeeded or failed.
            If DR IsNot Nothing Then DR.Dispose()
        End Try
        Return Result_J06022更32
    End Function

End Class
