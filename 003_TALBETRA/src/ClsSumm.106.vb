' Applies one year's per-item figures to each prefecture-level summary row of JB06012 and
' recomputes that row's derived totals. The outer query pairs each summary row (HCD 999) with
' every qualifying item row (HCD 1–299) of JISY0813 for the year gﾈﾝﾄﾞ and prefecture
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. For each pair, the summary row is read again by PKSEQ, and the pair's values are
' added to one of two column groups. The group is chosen by whether J0021 is zero. An UPDATE then
' writes the sums and the totals built from them.
Imports System.Data.OleDb
Imports System.Data.Odbc
Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True once every pair has been processed, including when there are none. Any failure
    ''' is rethrown with the function name in front, so the initial False is never what a caller
    ''' receives.
    ''' </summary>
    Function JB62集4() As Boolean
        Dim dblist_tb1 As OdbcDataReader = Nothing
        Dim dblist_upd As OdbcDataReader = Nothing
        JB62集4 = False
        ' Each result row carries the summary row's key plus the JISY0813 values that will be
        ' added to it. A summary row therefore appears once for every item row that qualifies.
        Dim strSQL As String = "select "
        '----------
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        '----------
        strSQL = strSQL & ",tb2.J0021 as tb2_J0021"
        strSQL = strSQL & ",tb2.J0148 as tb2_J0148"
        strSQL = strSQL & ",tb2.J0149 as tb2_J0149"
        strSQL = strSQL & ",tb2.J0147 as tb2_J0147"
        strSQL = strSQL & ",tb2.J0138 as tb2_J0138"
        strSQL = strSQL & ",tb2.J0178 as tb2_J0178"
        strSQL = strSQL & ",tb2.J0179 as tb2_J0179"
        strSQL = strSQL & ",tb2.J0177 as tb2_J0177"
        strSQL = strSQL & ",tb2.J0168 as tb2_J0168"
        '----------
        strSQL = strSQL & " from JB06012 as tb1"
        strSQL = strSQL & " inner join JISY0813 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        ' An item row counts only if its 報告マスタ entry for the same TCD and HCD has J_ADD = 1. The
        ' year is quoted as text, while the prefecture code is inserted as a bare number.
        strSQL = strSQL & " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 999 and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb2.HCD between 001 and 299  and   (select J_ADD from 報告マスタ where  TCD = tb2.TCD  and  HCD = tb2.HCD)  = 1"
        '----------
        Try
            ' Only the PKSEQ of each pair is used to reach JB06012 again; the numeric values read
            ' here are the amounts to add.
            dblist_tb1 = db.ExecuteSql2(strSQL)
            If dblist_tb1.HasRows Then
                Do While dblist_tb1.Read
                    ' The summary row is read again inside the loop rather than taken from the
                    ' outer query, because earlier pairs for the same PKSEQ have already updated
                    ' it. That makes the additions accumulate: with J0021 = 0, a starting JB0014
                    ' of 10 and two item rows with J0148 of 4 and 6, JB0014 becomes 14 and then
                    ' 20.
                    strSQL = "select "
                    '----------
                    strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
                    strSQL = strSQL & ",tb1.TCD as tb1_TCD"
                    strSQL = strSQL & ",tb1.HCD as tb1_HCD"
                    strSQL = strSQL & ",tb1.DIV as tb1_DIV"
                    strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
                    strSQL = strSQL & ",tb1.JB0014 as tb1_JB0014"
                    strSQL = strSQL & ",tb1.JB0015 as tb1_JB0015"
                    strSQL = strSQL & ",tb1.JB0016 as tb1_JB0016"
                    strSQL = strSQL & ",tb1.JB0017 as tb1_JB0017"
                    strSQL = strSQL & ",tb1.JB0018 as tb1_JB0018"
                    strSQL = strSQL & ",tb1.JB0021 as tb1_JB0021"
                    strSQL = strSQL & ",tb1.JB0022 as tb1_JB0022"
                    strSQL = strSQL & ",tb1.JB0024 as tb1_JB0024"
                    strSQL = strSQL & ",tb1.JB0025 as tb1_JB0025"
                    strSQL = strSQL & ",tb1.JB0026 as tb1_JB0026"
                    strSQL = strSQL & ",tb1.JB0027 as tb1_JB0027"
                    strSQL = strSQL & ",tb1.JB0028 as tb1_JB0028"
                    strSQL = strSQL & ",tb1.JB0031 as tb1_JB0031"
                    strSQL = strSQL & ",tb1.JB0032 as tb1_JB0032"
                    strSQL = strSQL & ",tb1.JB0034 as tb1_JB0034"
                    strSQL = strSQL & ",tb1.JB0035 as tb1_JB0035"
                    strSQL = strSQL & ",tb1.JB0036 as tb1_JB0036"
                    strSQL = strSQL & ",tb1.JB0037 as tb1_JB0037"
                    strSQL = strSQL & ",tb1.JB0038 as tb1_JB0038"
                    strSQL = strSQL & ",tb1.JB0041 as tb1_JB0041"
                    strSQL = strSQL & ",tb1.JB0051 as tb1_JB0051"
                    strSQL = strSQL & ",tb1.JB0061 as tb1_JB0061"
                    strSQL = strSQL & ",tb1.JB0073 as tb1_JB0073"
                    strSQL = strSQL & ",tb1.JB0074 as tb1_JB0074"
                    strSQL = strSQL & ",tb1.JB0075 as tb1_JB0075"
                    strSQL = strSQL & ",tb1.JB0076 as tb1_JB0076"
                    strSQL = strSQL & ",tb1.JB0077 as tb1_JB0077"
                    strSQL = strSQL & ",tb1.JB0078 as tb1_JB0078"
                    strSQL = strSQL & ",tb1.JB0081 as tb1_JB0081"
                    strSQL = strSQL & ",tb1.JB0083 as tb1_JB0083"
                    strSQL = strSQL & ",tb1.JB0084 as tb1_JB0084"
                    strSQL = strSQL & ",tb1.JB0085 as tb1_JB0085"
                    strSQL = strSQL & ",tb1.JB0086 as tb1_JB0086"
                    strSQL = strSQL & ",tb1.JB0087 as tb1_JB0087"
                    strSQL = strSQL & ",tb1.JB0088 as tb1_JB0088"
                    strSQL = strSQL & ",tb1.JB0091 as tb1_JB0091"
                    strSQL = strSQL & ",tb1.JB0093 as tb1_JB0093"
                    strSQL = strSQL & ",tb1.JB0094 as tb1_JB0094"
                    strSQL = strSQL & ",tb1.JB0095 as tb1_JB0095"
                    strSQL = strSQL & ",tb1.JB0096 as tb1_JB0096"
                    strSQL = strSQL & ",tb1.JB0097 as tb1_JB0097"
                    strSQL = strSQL & ",tb1.JB0098 as tb1_JB0098"
                    '----------
                    strSQL = strSQL & " from JB06012 as tb1"
                    strSQL += " where PKSEQ = " & dblist_tb1("tb1_PKSEQ") & ";"
                    dblist_upd = db.ExecuteSql2(strSQL)
                    ' PKSEQ identifies a single row, so one Read positions the reader on the
                    ' values the UPDATE starts from.
                    dblist_upd.Read()

                    '----------
                    Dim WW事前 As Decimal
                    ' The row's J0021 picks the column group. When it is zero, the amounts go to
                    ' JB0014–16 and JB0073–75; otherwise they go to JB0022, JB0024–26, JB0081 and
                    ' JB0083–85. The other group keeps its stored values.
                    WW事前 = dblist_tb1("tb2_J0021")

                    Dim WW_JB0017 As Decimal
                    ' WW_JB0017, WW_JB0018 and WW_JB0028 hold the new JB0014, JB0015 and JB0016.
                    ' IIf evaluates both branches, and its Object result is converted to Decimal
                    ' on assignment.
                    WW_JB0017 = IIf(WW事前 = 0, dblist_upd("tb1_JB0014") + dblist_tb1("tb2_J0148"), dblist_upd("tb1_JB0014"))
                    Dim WW_JB0018 As Decimal
                    WW_JB0018 = IIf(WW事前 = 0, dblist_upd("tb1_JB0015") + dblist_tb1("tb2_J0149"), dblist_upd("tb1_JB0015"))
                    Dim WW_JB0028 As Decimal
                    WW_JB0028 = IIf(WW事前 = 0, dblist_upd("tb1_JB0016") + dblist_tb1("tb2_J0147"), dblist_upd("tb1_JB0016"))

                    ' WW_JB0027 and WW_JB0037 are copies of the new JB0014 and JB0015, used later
                    ' in the JB0037 and JB0038 totals.
                    Dim WW_JB0027 As Decimal = WW_JB0017
                    Dim WW_JB0037 As Decimal = WW_JB0018
                    ' JB0021 receives no addition, so JB0031 is rewritten with the stored JB0021
                    ' value.
                    Dim WW_JB0031 As Decimal = dblist_upd("tb1_JB0021")

                    Dim WW_JB0024 As Decimal
                    ' The local names do not match the columns they hold. WW_JB0024, WW_JB0025,
                    ' WW_JB0026 and WW_JB0023 are the new JB0022, JB0024, JB0025 and JB0026
                    ' respectively, and J0148/J0149/J0147 feed the last three.
                    WW_JB0024 = IIf(WW事前 <> 0, dblist_upd("tb1_JB0022") + dblist_tb1("tb2_J0138"), dblist_upd("tb1_JB0022"))
                    Dim WW_JB0025 As Decimal
                    WW_JB0025 = IIf(WW事前 <> 0, dblist_upd("tb1_JB0024") + dblist_tb1("tb2_J0148"), dblist_upd("tb1_JB0024"))
                    Dim WW_JB0026 As Decimal
                    WW_JB0026 = IIf(WW事前 <> 0, dblist_upd("tb1_JB0025") + dblist_tb1("tb2_J0149"), dblist_upd("tb1_JB0025"))
                    Dim WW_JB0023 As Decimal
                    WW_JB0023 = IIf(WW事前 <> 0, dblist_upd("tb1_JB0026") + dblist_tb1("tb2_J0147"), dblist_upd("tb1_JB0026"))

                    ' WW_JB0029 is new JB0022 plus new JB0024. WW_JB0030, WW_JB0004 and WW_JB0032
                    ' are plain copies of the new JB0025, JB0016 and JB0026.
                    Dim WW_JB0029 As Decimal = WW_JB0024 + WW_JB0025
                    Dim WW_JB0030 As Decimal = WW_JB0026
                    Dim WW_JB0004 As Decimal = WW_JB0028
                    Dim WW_JB0032 As Decimal = WW_JB0023

                    Dim WW_JB0028C As Decimal
                    ' The C-suffixed variables repeat the same pattern for the second block of
                    ' columns. WW_JB0028C, WW_JB0029C and WW_JB0030C are the new JB0073, JB0074
                    ' and JB0075, fed by J0178, J0179 and J0177.
                    WW_JB0028C = IIf(WW事前 = 0, dblist_upd("tb1_JB0073") + dblist_tb1("tb2_J0178"), dblist_upd("tb1_JB0073"))
                    Dim WW_JB0029C As Decimal
                    WW_JB0029C = IIf(WW事前 = 0, dblist_upd("tb1_JB0074") + dblist_tb1("tb2_J0179"), dblist_upd("tb1_JB0074"))
                    Dim WW_JB0030C As Decimal
                    WW_JB0030C = IIf(WW事前 = 0, dblist_upd("tb1_JB0075") + dblist_tb1("tb2_J0177"), dblist_upd("tb1_JB0075"))

                    Dim WW_JB0079C As Decimal = WW_JB0028C
                    Dim WW_JB0080C As Decimal = WW_JB0029C
                    Dim WW_JB0081C As Decimal = WW_JB0030C

                    Dim WW_JB0035C As Decimal
                    ' WW_JB0035C through WW_JB0039C are the new JB0081, JB0083, JB0084 and JB0085.
                    ' J0168 feeds JB0081, and J0178/J0179/J0177 feed the other three.
                    WW_JB0035C = IIf(WW事前 <> 0, dblist_upd("tb1_JB0081") + dblist_tb1("tb2_J0168"), dblist_upd("tb1_JB0081"))
                    Dim WW_JB0037C As Decimal
                    WW_JB0037C = IIf(WW事前 <> 0, dblist_upd("tb1_JB0083") + dblist_tb1("tb2_J0178"), dblist_upd("tb1_JB0083"))
                    Dim WW_JB0038C As Decimal
                    WW_JB0038C = IIf(WW事前 <> 0, dblist_upd("tb1_JB0084") + dblist_tb1("tb2_J0179"), dblist_upd("tb1_JB0084"))
                    Dim WW_JB0039C As Decimal
                    WW_JB0039C = IIf(WW事前 <> 0, dblist_upd("tb1_JB0085") + dblist_tb1("tb2_J0177"), dblist_upd("tb1_JB0085"))

                    ' WW_JB0089C is new JB0081 plus new JB0083; the next two are copies of the new
                    ' JB0084 and JB0085.
                    Dim WW_JB0089C As Decimal = WW_JB0035C + WW_JB0037C
                    Dim WW_JB0090C As Decimal = WW_JB0038C
                    Dim WW_JB0091C As Decimal = WW_JB0039C

                    '================================ SQL(Update) ================================
                    Dim strSQL_upd_JB06012 As String
                    'SQL文をセット(ヘッダー)
                    strSQL_upd_JB06012 = "UPDATE JB06012 SET "
                    'SQL文をセット(項目編集)
                    '-----------------------------------------------------------------
                    strSQL_upd_JB06012 += " JB0014 =  " & IIf(WW事前 = 0, dblist_upd("tb1_JB0014") + dblist_tb1("tb2_J0148"),
                                                                  dblist_upd("tb1_JB0014"))
                    ' Together with JB0014 above, these write the same values already held in
                    ' WW_JB0017, WW_JB0018 and WW_JB0028. The IIf expressions are simply evaluated
                    ' again.
                    strSQL_upd_JB06012 += ",JB0015 =  " & IIf(WW事前 = 0, dblist_upd("tb1_JB0015") + dblist_tb1("tb2_J0149"),
                                                                  dblist_upd("tb1_JB0015"))
                    strSQL_upd_JB06012 += ",JB0016 =  " & IIf(WW事前 = 0, dblist_upd("tb1_JB0016") + dblist_tb1("tb2_J0147"),
                                                                  dblist_upd("tb1_JB0016"))
                    ' JB0017 and JB0018 always equal the new JB0014 and JB0015.
                    strSQL_upd_JB06012 += ",JB0017 =  " & WW_JB0017
                    strSQL_upd_JB06012 += ",JB0018 =  " & WW_JB0018
                    ' JB0022 and JB0024–26 are written with the values already held in WW_JB0024,
                    ' WW_JB0025, WW_JB0026 and WW_JB0023.
                    strSQL_upd_JB06012 += ",JB0022 =  " & IIf(WW事前 <> 0, dblist_upd("tb1_JB0022") + dblist_tb1("tb2_J0138"),
                                                                  dblist_upd("tb1_JB0022"))
                    strSQL_upd_JB06012 += ",JB0024 =  " & IIf(WW事前 <> 0, dblist_upd("tb1_JB0024") + dblist_tb1("tb2_J0148"),
                                                                  dblist_upd("tb1_JB0024"))
                    strSQL_upd_JB06012 += ",JB0025 =  " & IIf(WW事前 <> 0, dblist_upd("tb1_JB0025") + dblist_tb1("tb2_J0149"),
                                                                  dblist_upd("tb1_JB0025"))
                    strSQL_upd_JB06012 += ",JB0026 =  " & IIf(WW事前 <> 0, dblist_upd("tb1_JB0026") + dblist_tb1("tb2_J0147"),
                                                                  dblist_upd("tb1_JB0026"))
                    ' JB0027 is new JB0022 plus new JB0024, JB0028 takes new JB0025 and JB0032
                    ' takes new JB0022.
                    strSQL_upd_JB06012 += ",JB0027 =  " & WW_JB0024 + WW_JB0025
                    strSQL_upd_JB06012 += ",JB0028 =  " & WW_JB0026
                    strSQL_upd_JB06012 += ",JB0031 =  " & WW_JB0031
                    strSQL_upd_JB06012 += ",JB0032 =  " & WW_JB0024
                    ' These add the two groups column by column. For example, with J0021 = 0,
                    ' JB0014 = 10, J0148 = 5 and a stored JB0024 of 3, JB0014 becomes 15 and
                    ' JB0034 becomes 15 + 3 = 18.
                    strSQL_upd_JB06012 += ",JB0034 =  " & WW_JB0017 + WW_JB0025
                    strSQL_upd_JB06012 += ",JB0035 =  " & WW_JB0018 + WW_JB0026
                    strSQL_upd_JB06012 += ",JB0036 =  " & WW_JB0028 + WW_JB0023
                    ' JB0037 is new JB0014 plus new JB0022 plus new JB0024. JB0038 is new JB0015
                    ' plus new JB0025, the same sum as JB0035.
                    strSQL_upd_JB06012 += ",JB0037 =  " & WW_JB0027 + WW_JB0029
                    strSQL_upd_JB06012 += ",JB0038 =  " & WW_JB0037 + WW_JB0030
                    strSQL_upd_JB06012 += ",JB0041 =  " & WW_JB0028
                    strSQL_upd_JB06012 += ",JB0051 =  " & WW_JB0023
                    ' JB0041 and JB0051 take new JB0016 and new JB0026, and JB0061 is their sum,
                    ' the same value as JB0036.
                    strSQL_upd_JB06012 += ",JB0061 =  " & WW_JB0004 + WW_JB0032
                    ' Second block: JB0073–75 get the J0021 = 0 additions, and JB0076–78 mirror
                    ' the new values.
                    strSQL_upd_JB06012 += ",JB0073 =  " & IIf(WW事前 = 0, dblist_upd("tb1_JB0073") + dblist_tb1("tb2_J0178"),
                                                                  dblist_upd("tb1_JB0073"))
                    strSQL_upd_JB06012 += ",JB0074 =  " & IIf(WW事前 = 0, dblist_upd("tb1_JB0074") + dblist_tb1("tb2_J0179"),
                                                                  dblist_upd("tb1_JB0074"))
                    strSQL_upd_JB06012 += ",JB0075 =  " & IIf(WW事前 = 0, dblist_upd("tb1_JB0075") + dblist_tb1("tb2_J0177"),
                                                                  dblist_upd("tb1_JB0075"))
                    strSQL_upd_JB06012 += ",JB0076 =  " & WW_JB0028C
                    strSQL_upd_JB06012 += ",JB0077 =  " & WW_JB0029C
                    strSQL_upd_JB06012 += ",JB0078 =  " & WW_JB0030C
                    strSQL_upd_JB06012 += ",JB0081 =  " & IIf(WW事前 <> 0, dblist_upd("tb1_JB0081") + dblist_tb1("tb2_J0168"),
                                                                  dblist_upd("tb1_JB0081"))
                    strSQL_upd_JB06012 += ",JB0083 =  " & IIf(WW事前 <> 0, dblist_upd("tb1_JB0083") + dblist_tb1("tb2_J0178"),
                                                                  dblist_upd("tb1_JB0083"))
                    strSQL_upd_JB06012 += ",JB0084 =  " & IIf(WW事前 <> 0, dblist_upd("tb1_JB0084") + dblist_tb1("tb2_J0179"),
                                                                  dblist_upd("tb1_JB0084"))
                    strSQL_upd_JB06012 += ",JB0085 =  " & IIf(WW事前 <> 0, dblist_upd("tb1_JB0085") + dblist_tb1("tb2_J0177"),
                                                                  dblist_upd("tb1_JB0085"))
                    ' JB0086 is new JB0081 plus new JB0083, while JB0087, JB0088 and JB0091 take
                    ' new JB0084, JB0085 and JB0081.
                    strSQL_upd_JB06012 += ",JB0086 =  " & WW_JB0035C + WW_JB0037C
                    strSQL_upd_JB06012 += ",JB0087 =  " & WW_JB0038C
                    strSQL_upd_JB06012 += ",JB0088 =  " & WW_JB0039C
                    strSQL_upd_JB06012 += ",JB0091 =  " & WW_JB0035C
                    ' JB0093–95 add the new JB0073–75 to the new JB0083–85 pairwise.
                    strSQL_upd_JB06012 += ",JB0093 =  " & WW_JB0028C + WW_JB0037C
                    strSQL_upd_JB06012 += ",JB0094 =  " & WW_JB0029C + WW_JB0038C
                    strSQL_upd_JB06012 += ",JB0095 =  " & WW_JB0030C + WW_JB0039C
                    ' JB0096 sums three columns: new JB0073 + new JB0081 + new JB0083. For
                    ' example, 2 + 1 + 4 = 7. JB0097 and JB0098 match JB0094 and JB0095.
                    strSQL_upd_JB06012 += ",JB0096 =  " & WW_JB0079C + WW_JB0089C
                    strSQL_upd_JB06012 += ",JB0097 =  " & WW_JB0080C + WW_JB0090C
                    strSQL_upd_JB06012 += ",JB0098 =  " & WW_JB0081C + WW_JB0091C
                    '-----------------------------------------------------------------
                    'SQL文をセット(キー部)
                    strSQL_upd_JB06012 += " where PKSEQ = " & dblist_tb1("tb1_PKSEQ") & ";"
                    'SQL文を実行
                    db.ExecuteSql(strSQL_upd_JB06012)

                    ' The per-row reader is closed before the next pair opens a new one on the
                    ' updated row.
                    dblist_upd.Dispose()  '(SQLクローズ)
                Loop
            End If
            ' Reached only after the loop ends without an exception.
            JB62集4 = True
        Catch ex As Exception
            ' The original exception is kept as the inner exception, so its stack and type remain
            ' available to callers.
            Throw New Exception("JB62集4 " & ex.Message, ex)
        Finally
            ' Whichever readers are still open when the loop ends or an exception interrupts it
            ' are closed here.
            If dblist_upd IsNot Nothing Then
                dblist_upd.Dispose()  '(SQLクローズ)
            End If
            If dblist_tb1 IsNot Nothing Then
                dblist_tb1.Dispose()  '(SQLクローズ)
            End If
        End Try
    End Function

End Class
