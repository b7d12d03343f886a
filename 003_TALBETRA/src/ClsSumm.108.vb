' Adds figures from JISY0814 rows into the HCD 999 row of JB06012 for the year in gﾈﾝﾄﾞ and the
' code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then recomputes the columns derived from them. An outer reader returns
' one joined row for each JISY0814 row with HCD 1 to 299 whose 報告マスタ J_ADD is 1, and each joined
' row carries the PKSEQ of that HCD 999 row. For each joined row the target row is read again,
' J0021 picks which group of columns receives the additions, and an UPDATE writes back both the
' sums and the derived totals. Because the target row is read again after every update, each pass
' builds on the last, so the final values are the starting values plus the total over all matched
' rows.
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsSumm


    ''' <summary>
    ''' Returns True once every matched row has been applied, including when nothing matches. Any
    ''' failure is rethrown rather than returned as False.
    ''' </summary>
    Public Function JB62集5() As Boolean
        Dim dr1 As OdbcDataReader = Nothing
        Dim dr2 As OdbcDataReader = Nothing
        Dim Ret As Boolean = False
        Dim strSQL As String
        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb2.J0021 as tb2_J0021"
        strSQL += ",tb2.J0148 as tb2_J0148"
        strSQL += ",tb2.J0149 as tb2_J0149"
        strSQL += ",tb2.J0147 as tb2_J0147"
        strSQL += ",tb2.J0138 as tb2_J0138"
        strSQL += ",tb2.J0178 as tb2_J0178"
        strSQL += ",tb2.J0179 as tb2_J0179"
        strSQL += ",tb2.J0177 as tb2_J0177"
        strSQL += ",tb2.J0168 as tb2_J0168"
        strSQL += " from JB06012 as tb1"
        strSQL += " inner join JISY0814 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        ' The year is compared as a quoted string and the code as a bare number. The 報告マスタ
        ' subquery keeps only rows flagged J_ADD = 1 for that TCD and HCD.
        strSQL += " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 999 and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb2.HCD between 001 and 299  and   (select J_ADD from 報告マスタ where  TCD = tb2.TCD  and  HCD = tb2.HCD)  = 1"

        Try
            dr1 = db.ExecuteSql2(strSQL)

            ' No rows means no update, and the method still reports success.
            If dr1.HasRows = True Then
                Do Until dr1.Read() = False

                    ' The target row is read again on every pass, not once before the loop, so
                    ' that sums written by the previous UPDATE are the base for this one.
                    strSQL = "select "
                    strSQL += " tb1.NENDO as tb1_NENDO"
                    strSQL += ",tb1.TCD as tb1_TCD"
                    strSQL += ",tb1.HCD as tb1_HCD"
                    strSQL += ",tb1.DIV as tb1_DIV"
                    strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
                    strSQL += ",tb1.JB0014 as tb1_JB0014"
                    strSQL += ",tb1.JB0015 as tb1_JB0015"
                    strSQL += ",tb1.JB0016 as tb1_JB0016"
                    strSQL += ",tb1.JB0017 as tb1_JB0017"
                    strSQL += ",tb1.JB0018 as tb1_JB0018"
                    strSQL += ",tb1.JB0021 as tb1_JB0021"
                    strSQL += ",tb1.JB0022 as tb1_JB0022"
                    strSQL += ",tb1.JB0024 as tb1_JB0024"
                    strSQL += ",tb1.JB0025 as tb1_JB0025"
                    strSQL += ",tb1.JB0026 as tb1_JB0026"
                    strSQL += ",tb1.JB0027 as tb1_JB0027"
                    strSQL += ",tb1.JB0028 as tb1_JB0028"
                    strSQL += ",tb1.JB0031 as tb1_JB0031"
                    strSQL += ",tb1.JB0032 as tb1_JB0032"
                    strSQL += ",tb1.JB0034 as tb1_JB0034"
                    strSQL += ",tb1.JB0035 as tb1_JB0035"
                    strSQL += ",tb1.JB0036 as tb1_JB0036"
                    strSQL += ",tb1.JB0037 as tb1_JB0037"
                    strSQL += ",tb1.JB0038 as tb1_JB0038"
                    strSQL += ",tb1.JB0041 as tb1_JB0041"
                    strSQL += ",tb1.JB0051 as tb1_JB0051"
                    strSQL += ",tb1.JB0061 as tb1_JB0061"
                    strSQL += ",tb1.JB0073 as tb1_JB0073"
                    strSQL += ",tb1.JB0074 as tb1_JB0074"
                    strSQL += ",tb1.JB0075 as tb1_JB0075"
                    strSQL += ",tb1.JB0076 as tb1_JB0076"
                    strSQL += ",tb1.JB0077 as tb1_JB0077"
                    strSQL += ",tb1.JB0078 as tb1_JB0078"
                    strSQL += ",tb1.JB0081 as tb1_JB0081"
                    strSQL += ",tb1.JB0083 as tb1_JB0083"
                    strSQL += ",tb1.JB0084 as tb1_JB0084"
                    strSQL += ",tb1.JB0085 as tb1_JB0085"
                    strSQL += ",tb1.JB0086 as tb1_JB0086"
                    strSQL += ",tb1.JB0087 as tb1_JB0087"
                    strSQL += ",tb1.JB0088 as tb1_JB0088"
                    strSQL += ",tb1.JB0091 as tb1_JB0091"
                    strSQL += ",tb1.JB0093 as tb1_JB0093"
                    strSQL += ",tb1.JB0094 as tb1_JB0094"
                    strSQL += ",tb1.JB0095 as tb1_JB0095"
                    strSQL += ",tb1.JB0096 as tb1_JB0096"
                    strSQL += ",tb1.JB0097 as tb1_JB0097"
                    strSQL += ",tb1.JB0098 as tb1_JB0098"
                    strSQL += " from JB06012 as tb1"
                    strSQL += " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"

                    dr2 = db.ExecuteSql2(strSQL)
                    ' The result of Read is ignored. The PKSEQ came from JB06012 in the outer
                    ' query, so the row is expected to exist.
                    dr2.Read()
                    ' J0021 acts only as a switch. Zero sends the additions to JB0014-16 and
                    ' JB0073-75, and any other value sends them to JB0022, JB0024-26, JB0081 and
                    ' JB0083-85. For example, J0021 = 0, JB0014 = 100 and J0148 = 20 give JB0014 =
                    ' 120, while JB0024 keeps its value.
                    Dim sum43 As Decimal = dr1("tb2_J0021")
                    Dim 国公立A金額 As Decimal = IIf(sum43 = 0, dr2("tb1_JB0014") + dr1("tb2_J0148"), dr2("tb1_JB0014"))
                    Dim 国公立A人員 As Decimal = IIf(sum43 = 0, dr2("tb1_JB0015") + dr1("tb2_J0149"), dr2("tb1_JB0015"))
                    Dim 国公立Aその他の人員 As Decimal = IIf(sum43 = 0, dr2("tb1_JB0016") + dr1("tb2_J0147"), dr2("tb1_JB0016"))
                    Dim 国公立C小計Ａ金額 As Decimal = 国公立A金額
                    Dim 国公立C小計Ａ人員 As Decimal = 国公立A人員
                    ' JB0021 is never added to. It is only copied into JB0031.
                    Dim 私立A金額 As Decimal = dr2("tb1_JB0021")
                    Dim 私立A人員 As Decimal = IIf(sum43 <> 0, dr2("tb1_JB0022") + dr1("tb2_J0138"), dr2("tb1_JB0022"))
                    Dim 私立Aその他の人員 As Decimal = IIf(sum43 <> 0, dr2("tb1_JB0024") + dr1("tb2_J0148"), dr2("tb1_JB0024"))
                    Dim 私立C小計Ａ金額 As Decimal = IIf(sum43 <> 0, dr2("tb1_JB0025") + dr1("tb2_J0149"), dr2("tb1_JB0025"))
                    Dim C小計Ａ人員 As Decimal = IIf(sum43 <> 0, dr2("tb1_JB0026") + dr1("tb2_J0147"), dr2("tb1_JB0026"))
                    ' The variable names here do not match the columns they hold. This one is new
                    ' JB0022 plus new JB0024, and the next is new JB0025. Trace the columns, not
                    ' the names, when changing the totals below.
                    Dim C私立小計合計金額 As Decimal = 私立A人員 + 私立Aその他の人員
                    Dim 私立小計合計人員 As Decimal = 私立C小計Ａ金額
                    Dim 国公立C小計その他の人員 As Decimal = 国公立Aその他の人員
                    Dim C小計合計その他の人員 As Decimal = C小計Ａ人員
                    Dim 公立A金額 As Decimal = IIf(sum43 = 0, dr2("tb1_JB0073") + dr1("tb2_J0178"), dr2("tb1_JB0073"))
                    Dim 公立A人員 As Decimal = IIf(sum43 = 0, dr2("tb1_JB0074") + dr1("tb2_J0179"), dr2("tb1_JB0074"))
                    Dim 公立Aその他の人員 As Decimal = IIf(sum43 = 0, dr2("tb1_JB0075") + dr1("tb2_J0177"), dr2("tb1_JB0075"))
                    Dim 公立小計Ａ金額 As Decimal = 公立A金額
                    Dim 公立小計Ａ人員 As Decimal = 公立A人員
                    Dim 公立小計Ａその他の人員 As Decimal = 公立Aその他の人員
                    ' J0168 feeds only JB0081, and J0178, J0179 and J0177 feed JB0083-85 on the
                    ' nonzero branch. The same three feed JB0073-75 on the zero branch.
                    Dim 合計B12の2金額 As Decimal = IIf(sum43 <> 0, dr2("tb1_JB0081") + dr1("tb2_J0168"), dr2("tb1_JB0081"))
                    Dim 私立合計Ａ金額 As Decimal = IIf(sum43 <> 0, dr2("tb1_JB0083") + dr1("tb2_J0178"), dr2("tb1_JB0083"))
                    Dim 私立合計Ａ人員 As Decimal = IIf(sum43 <> 0, dr2("tb1_JB0084") + dr1("tb2_J0179"), dr2("tb1_JB0084"))
                    Dim 私立合計Aその他の人員 As Decimal = IIf(sum43 <> 0, dr2("tb1_JB0085") + dr1("tb2_J0177"), dr2("tb1_JB0085"))
                    ' Holds new JB0081 plus new JB0083, which is reused for JB0086 and inside
                    ' JB0096.
                    Dim 合計金額 As Decimal = 合計B12の2金額 + 私立合計Ａ金額
                    Dim 合計Ａ人員 As Decimal = 私立合計Ａ人員
                    Dim 合計Aその他の人員 As Decimal = 私立合計Aその他の人員
                    strSQL = "UPDATE JB06012 SET "

                    ' These IIf expressions repeat the ones assigned to the variables above. An
                    ' edit to one must be mirrored in the other, or the stored sums and the
                    ' derived totals will disagree.
                    strSQL += " JB0014 =  " & IIf(sum43 = 0, dr2("tb1_JB0014") + dr1("tb2_J0148"), dr2("tb1_JB0014"))
                    strSQL += ",JB0015 =  " & IIf(sum43 = 0, dr2("tb1_JB0015") + dr1("tb2_J0149"), dr2("tb1_JB0015"))
                    strSQL += ",JB0016 =  " & IIf(sum43 = 0, dr2("tb1_JB0016") + dr1("tb2_J0147"), dr2("tb1_JB0016"))
                    ' JB0017 and JB0018 are copies of the new JB0014 and JB0015.
                    strSQL &= ",JB0017 =  " & 国公立A金額
                    strSQL &= ",JB0018 =  " & 国公立A人員
                    strSQL += ",JB0022 =  " & IIf(sum43 <> 0, dr2("tb1_JB0022") + dr1("tb2_J0138"), dr2("tb1_JB0022"))
                    strSQL += ",JB0024 =  " & IIf(sum43 <> 0, dr2("tb1_JB0024") + dr1("tb2_J0148"), dr2("tb1_JB0024"))
                    strSQL += ",JB0025 =  " & IIf(sum43 <> 0, dr2("tb1_JB0025") + dr1("tb2_J0149"), dr2("tb1_JB0025"))
                    strSQL += ",JB0026 =  " & IIf(sum43 <> 0, dr2("tb1_JB0026") + dr1("tb2_J0147"), dr2("tb1_JB0026"))
                    ' JB0027 is new JB0022 plus new JB0024.
                    strSQL &= ",JB0027 =  " & (私立A人員 + 私立Aその他の人員)
                    strSQL &= ",JB0028 =  " & 私立C小計Ａ金額
                    strSQL &= ",JB0031 =  " & 私立A金額
                    strSQL &= ",JB0032 =  " & 私立A人員
                    ' Continuing the example (JB0014 120, JB0024 30), JB0034 becomes 150. JB0035
                    ' is new JB0015 plus new JB0025, and JB0036 is new JB0016 plus new JB0026.
                    strSQL &= ",JB0034 =  " & (国公立A金額 + 私立Aその他の人員)
                    strSQL &= ",JB0035 =  " & (国公立A人員 + 私立C小計Ａ金額)
                    strSQL &= ",JB0036 =  " & (国公立Aその他の人員 + C小計Ａ人員)
                    ' JB0037 is new JB0014 plus JB0022 plus JB0024, so it equals JB0017 plus
                    ' JB0027. JB0038 is new JB0015 plus new JB0025.
                    strSQL &= ",JB0037 =  " & (国公立C小計Ａ金額 + C私立小計合計金額)
                    strSQL &= ",JB0038 =  " & (国公立C小計Ａ人員 + 私立小計合計人員)
                    strSQL &= ",JB0041 =  " & 国公立Aその他の人員
                    strSQL &= ",JB0051 =  " & C小計Ａ人員
                    ' JB0061 is new JB0016 plus new JB0026, the same sum written to JB0036.
                    strSQL &= ",JB0061 =  " & (国公立C小計その他の人員 + C小計合計その他の人員)
                    strSQL += ",JB0073 =  " & IIf(sum43 = 0, dr2("tb1_JB0073") + dr1("tb2_J0178"), dr2("tb1_JB0073"))
                    strSQL += ",JB0074 =  " & IIf(sum43 = 0, dr2("tb1_JB0074") + dr1("tb2_J0179"), dr2("tb1_JB0074"))
                    strSQL += ",JB0075 =  " & IIf(sum43 = 0, dr2("tb1_JB0075") + dr1("tb2_J0177"), dr2("tb1_JB0075"))
                    ' JB0076-78 mirror the new JB0073-75.
                    strSQL &= ",JB0076 =  " & 公立A金額
                    strSQL &= ",JB0077 =  " & 公立A人員
                    strSQL &= ",JB0078 =  " & 公立Aその他の人員
                    strSQL += ",JB0081 =  " & IIf(sum43 <> 0, dr2("tb1_JB0081") + dr1("tb2_J0168"), dr2("tb1_JB0081"))
                    strSQL += ",JB0083 =  " & IIf(sum43 <> 0, dr2("tb1_JB0083") + dr1("tb2_J0178"), dr2("tb1_JB0083"))
                    strSQL += ",JB0084 =  " & IIf(sum43 <> 0, dr2("tb1_JB0084") + dr1("tb2_J0179"), dr2("tb1_JB0084"))
                    strSQL += ",JB0085 =  " & IIf(sum43 <> 0, dr2("tb1_JB0085") + dr1("tb2_J0177"), dr2("tb1_JB0085"))
                    ' JB0086 is new JB0081 plus new JB0083. JB0087 and JB0088 copy the new JB0084
                    ' and JB0085.
                    strSQL &= ",JB0086 =  " & (合計B12の2金額 + 私立合計Ａ金額)
                    strSQL &= ",JB0087 =  " & 私立合計Ａ人員
                    strSQL &= ",JB0088 =  " & 私立合計Aその他の人員
                    strSQL &= ",JB0091 =  " & 合計B12の2金額
                    ' JB0093-95 pair JB0073-75 with JB0083-85 column by column.
                    strSQL &= ",JB0093 =  " & (公立A金額 + 私立合計Ａ金額)
                    strSQL &= ",JB0094 =  " & (公立A人員 + 私立合計Ａ人員)
                    strSQL &= ",JB0095 =  " & (公立Aその他の人員 + 私立合計Aその他の人員)
                    ' JB0096 is new JB0073 plus JB0081 plus JB0083. JB0097 and JB0098 hold the
                    ' same sums as JB0094 and JB0095.
                    strSQL &= ",JB0096 =  " & (公立小計Ａ金額 + 合計金額)
                    strSQL &= ",JB0097 =  " & (公立小計Ａ人員 + 合計Ａ人員)
                    strSQL &= ",JB0098 =  " & (公立小計Ａその他の人員 + 合計Aその他の人員)
                    ' Only the single row with this PKSEQ changes, the same row that was read into
                    ' dr2.
                    strSQL += " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"

                    ' This update must finish before the next pass reads the row again, or that
                    ' pass would add onto stale values.
                    db.ExecuteSql(strSQL)
                    ' The inner reader is closed on each pass before the next one is opened. The
                    ' Finally block covers the reader left open if a pass throws.
                    dr2.Dispose()


                Loop
            End If

            ' Set only after the loop completes, so a partial run never reports True.
            Ret = True

        Catch ex As Exception
            ' The method name is put before the message and the original exception is kept as the
            ' inner one. Updates already executed before the failure are not undone here.
            Throw New Exception("JB62集5 " & ex.Message, ex)

        Finally
            ' Both readers are released whether the loop ends normally or by an exception.
            If dr2 IsNot Nothing Then dr2.Dispose()
            If dr1 IsNot Nothing Then dr1.Dispose()

        End Try

        ' In practice this is always True, since every failure leaves through the Throw above.
        Return Ret
    End Function

End Class
