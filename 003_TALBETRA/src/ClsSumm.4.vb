' Recomputes summary figures and clears yearly aggregates in the tables behind ClsSumm, with the
' year and prefecture code taken from the shared globals gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J0600B公集2 finds
' the total rows (HCD=999) of JISY07001C公. For each one it rereads the row by PKSEQ and writes
' five derived columns back through the shared db object. J07011公集0 deletes every JISY081公 row for
' the year. Both return True when they finish and rethrow any error with their own name prefixed,
' so a failure arrives as an exception rather than as False.
Partial Public Class ClsSumm

#Region "  ｶｲｺ安集2"
    Public Function J0600B公集2() As Boolean
        '============================================================================
        '   機能      :計行(HCD=999)の合計項目の更新処理
        '   返り値    :True-正常　False-異常
        '   備考      :介護2--auto_count_code:J0600B公集2{""}
        '============================================================================
        Dim dt As System.Data.Odbc.OdbcDataReader = Nothing
        ' Reused for each total row: opened per PKSEQ, disposed before that row's update, and
        ' disposed again in Finally if still set.
        Dim dt_PKSEQ As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL02 As String
        Dim strSQL03 As String
        ' n_値00 to n_値09 hold the ten source columns of the current row, in the order they are
        ' used by the UPDATE below.
        Dim n_値00 As Decimal
        Dim n_値01 As Decimal
        Dim n_値02 As Decimal
        Dim n_値03 As Decimal
        Dim n_値04 As Decimal
        Dim n_値05 As Decimal
        Dim n_値06 As Decimal
        Dim n_値07 As Decimal
        Dim n_値08 As Decimal
        Dim n_値09 As Decimal

        Dim s As Boolean = False

        '-- メイン処理 --

        strSQL02 = "select "
        strSQL02 = strSQL02 & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL02 = strSQL02 & " from JISY07001C公 as tb1"
        ' NENDO is compared as quoted text, while TCD and HCD are compared as bare numbers.
        strSQL02 = strSQL02 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and " & " tb1.HCD = 999 "


        Try
            dt = db.ExecuteSql2(strSQL02)
            If dt.HasRows Then
                ' The outer reader stays open while the per-row SELECT and UPDATE run on the same
                ' db object.
                Do While dt.Read


                    'PKSEQをキーにデータを読み込む
                    strSQL02 = "select "
                    strSQL02 = strSQL02 & " tb1.NENDO as tb1_NENDO"
                    strSQL02 = strSQL02 & ",tb1.TUKI as tb1_TUKI"
                    strSQL02 = strSQL02 & ",tb1.TCD as tb1_TCD"
                    strSQL02 = strSQL02 & ",tb1.HCD as tb1_HCD"
                    strSQL02 = strSQL02 & ",tb1.DIV as tb1_DIV"
                    strSQL02 = strSQL02 & ",tb1.CHKKEY as tb1_CHKKEY"
                    strSQL02 = strSQL02 & ",tb1.J5222 as tb1_J5222"
                    strSQL02 = strSQL02 & ",tb1.J5223 as tb1_J5223"
                    strSQL02 = strSQL02 & ",tb1.J5225 as tb1_J5225"
                    strSQL02 = strSQL02 & ",tb1.J5241 as tb1_J5241"
                    strSQL02 = strSQL02 & ",tb1.J5252 as tb1_J5252"
                    strSQL02 = strSQL02 & ",tb1.J5264 as tb1_J5264"
                    strSQL02 = strSQL02 & ",tb1.J5211 as tb1_J5211"
                    strSQL02 = strSQL02 & ",tb1.J5212 as tb1_J5212"
                    strSQL02 = strSQL02 & ",tb1.J5214 as tb1_J5214"
                    strSQL02 = strSQL02 & ",tb1.J5301 as tb1_J5301"
                    strSQL02 = strSQL02 & ",tb1.J5302 as tb1_J5302"
                    strSQL02 = strSQL02 & ",tb1.J5303 as tb1_J5303"
                    strSQL02 = strSQL02 & ",tb1.J5311 as tb1_J5311"
                    strSQL02 = strSQL02 & ",tb1.J5312 as tb1_J5312"
                    strSQL02 = strSQL02 & ",tb1.J5313 as tb1_J5313"
                    strSQL02 = strSQL02 & ",tb1.J5341 as tb1_J5341"
                    strSQL02 = strSQL02 & ",tb1.SEL as tb1_SEL"
                    strSQL02 = strSQL02 & ",tb1.CDATE as tb1_CDATE"
                    strSQL02 = strSQL02 & " from JISY07001C公 as tb1"
                    strSQL02 += " where PKSEQ = " & dt("tb1_PKSEQ") & ";"
                    Debug.Print(strSQL02)
                    dt_PKSEQ = db.ExecuteSql2(strSQL02)
                    ' Only the first row is read, since PKSEQ is expected to pick out a single
                    ' row.
                    dt_PKSEQ.Read()
                    ' Each reader value is converted to Decimal, so a NULL column raises an
                    ' exception that the Catch below wraps.
                    n_値00 = dt_PKSEQ("tb1_J5222") : n_値01 = dt_PKSEQ("tb1_J5223")
                    n_値02 = dt_PKSEQ("tb1_J5241") : n_値03 = dt_PKSEQ("tb1_J5252")
                    n_値04 = dt_PKSEQ("tb1_J5211") : n_値05 = dt_PKSEQ("tb1_J5212")
                    n_値06 = dt_PKSEQ("tb1_J5301") : n_値07 = dt_PKSEQ("tb1_J5302")
                    n_値08 = dt_PKSEQ("tb1_J5311") : n_値09 = dt_PKSEQ("tb1_J5312")
                    strSQL03 = "UPDATE JISY07001C公 SET "
                    ' J5225 is a difference and the other four targets are sums. For example,
                    ' J5222=120 and J5223=20 give J5225=100, and J5241=30 with J5252=12 give
                    ' J5264=42.
                    strSQL03 = strSQL03 & " J5225 =  " & n_値00 - n_値01
                    strSQL03 = strSQL03 & ",J5264 =  " & n_値02 + n_値03

                    strSQL03 = strSQL03 & ",J5214 =  " & n_値04 + n_値05

                    strSQL03 = strSQL03 & ",J5303 =  " & n_値06 + n_値07
                    strSQL03 = strSQL03 & ",J5313 =  " & n_値08 + n_値09
                    ' The update targets the same PKSEQ that the outer reader supplied, so only
                    ' the current total row changes.
                    strSQL03 += " where PKSEQ = " & dt("tb1_PKSEQ") & ";"
                    dt_PKSEQ.Dispose()
                    db.ExecuteSql(strSQL03)
                Loop
            End If
            ' Also reached when no total row matches, in which case nothing is updated and True is
            ' still returned.
            s = True
        Catch ex As Exception
            Throw New Exception("J0600B公集2 " & ex.Message, ex)
        Finally
            ' The outer and inner readers are released on both success and failure.
            If dt_PKSEQ IsNot Nothing Then dt_PKSEQ.Dispose()
            If dt IsNot Nothing Then dt.Dispose()
        End Try

        Return s

    End Function
#End Region

#Region "  ｶｲｺ安集0"
    ''' <summary>
    ''' Removes the aggregate rows of year gﾈﾝﾄﾞ from JISY081公.
    ''' </summary>
    Public Function J07011公集0() As Boolean
        '============================================================================
        '   機能      :指定年度の集計データの削除処理
        '   返り値    :True-正常　False-異常
        '   備考      :介護2--auto_count_code:J07011公集0{""}
        '============================================================================
        Dim strSQL02 As String
        Dim s As Boolean = False

        '-- メイン処理 --

        strSQL02 = "  Delete From JISY081公 as tb1 "
        ' Filters on year only, so rows for every TCD in that year are deleted.
        strSQL02 = strSQL02 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try
            db.ExecuteSql(strSQL02)
            s = True
        Catch ex As Exception
            ' The inner exception is kept, and the message is prefixed with the function name.
            Throw New Exception("J07011公集0 " & ex.Message, ex)
        End Try

        Return s

    End Function
#End Region

End Class
