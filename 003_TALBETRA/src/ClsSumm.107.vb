' Adds per-municipality figures into a prefecture's HCD 999 total row of JB06012 for the current
' year. One query pairs that total row with each JISY08A municipality (HCD 1 to 299) whose 報告マスタ
' J_ADD is 1. For each pair, the total row is re-read by PKSEQ and the municipality's amounts are
' added to either the public-side or the corporation-side columns. The derived total columns are
' then recomputed and the row is written back. Every pair carries the same PKSEQ, so the re-read
' on each pass is what lets the additions accumulate.
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsSumm

#Region "自治体別集計処理"
    ''' <summary>
    ''' Returns True once all pairs are applied; any error is rethrown with the function name, so
    ''' this never returns False.
    ''' </summary>
    Public Function JB62集45() As Boolean
        Dim sLin As String
        Dim Lin2 As String
        Dim dr3 As OdbcDataReader
        Dim dr2 As OdbcDataReader

        JB62集45 = False

        sLin = "select "
        sLin = sLin + " tb1.PKSEQ as tb1_PKSEQ"
        sLin = sLin + ",tb2.J0021 as tb2_J0021"
        sLin = sLin + ",tb2.J0148 as tb2_J0148"
        sLin = sLin + ",tb2.J0149 as tb2_J0149"
        sLin = sLin + ",tb2.J0147 as tb2_J0147"
        sLin = sLin + ",tb2.J0138 as tb2_J0138"
        sLin = sLin + ",tb2.J0178 as tb2_J0178"
        sLin = sLin + ",tb2.J0179 as tb2_J0179"
        sLin = sLin + ",tb2.J0177 as tb2_J0177"
        sLin = sLin + ",tb2.J0168 as tb2_J0168"
        sLin = sLin + " from JB06012 as tb1"
        sLin = sLin + " inner join JISY08A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        ' The year is spliced in quoted and the prefecture code bare. Restricting tb1 to HCD 999
        ' means every result row has the total row's PKSEQ, with one row per qualifying
        ' municipality.
        sLin = sLin + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 999 and  tb1.NENDO = tb2.NENDO " & " and  tb1.TCD = tb2.TCD " & " and  tb2.HCD between 001 and 299 " & " and " & "  (select J_ADD from 報告マスタ where " & " TCD = tb2.TCD " & " and  HCD = tb2.HCD) "
        ' Closes the scalar subquery comparison. A municipality without a 報告マスタ row gets NULL
        ' there and is excluded.
        sLin = sLin & " = 1"
        Try


            dr2 = db.ExecuteSql2(sLin)
            ' With no qualifying municipality nothing is updated and the result is still True.
            If dr2.hasrows = True Then
                Do While dr2.read
                    ''-----Update処理
                    Lin2 = "select "
                    Lin2 = Lin2 + " tb1.NENDO as tb1_NENDO"
                    Lin2 = Lin2 + ",tb1.TCD as tb1_TCD"
                    Lin2 = Lin2 + ",tb1.HCD as tb1_HCD"
                    Lin2 = Lin2 + ",tb1.DIV as tb1_DIV"
                    Lin2 = Lin2 + ",tb1.CHKKEY as tb1_CHKKEY"
                    Lin2 = Lin2 + ",tb1.JB0014 as tb1_JB0014"
                    Lin2 = Lin2 + ",tb1.JB0015 as tb1_JB0015"
                    Lin2 = Lin2 + ",tb1.JB0016 as tb1_JB0016"
                    Lin2 = Lin2 + ",tb1.JB0017 as tb1_JB0017"
                    Lin2 = Lin2 + ",tb1.JB0018 as tb1_JB0018"
                    Lin2 = Lin2 + ",tb1.JB0021 as tb1_JB0021"
                    Lin2 = Lin2 + ",tb1.JB0022 as tb1_JB0022"
                    Lin2 = Lin2 + ",tb1.JB0024 as tb1_JB0024"
                    Lin2 = Lin2 + ",tb1.JB0025 as tb1_JB0025"
                    Lin2 = Lin2 + ",tb1.JB0026 as tb1_JB0026"
                    Lin2 = Lin2 + ",tb1.JB0027 as tb1_JB0027"
                    Lin2 = Lin2 + ",tb1.JB0028 as tb1_JB0028"
                    Lin2 = Lin2 + ",tb1.JB0031 as tb1_JB0031"
                    Lin2 = Lin2 + ",tb1.JB0032 as tb1_JB0032"
                    Lin2 = Lin2 + ",tb1.JB0034 as tb1_JB0034"
                    Lin2 = Lin2 + ",tb1.JB0035 as tb1_JB0035"
                    Lin2 = Lin2 + ",tb1.JB0036 as tb1_JB0036"
                    Lin2 = Lin2 + ",tb1.JB0037 as tb1_JB0037"
                    Lin2 = Lin2 + ",tb1.JB0038 as tb1_JB0038"
                    Lin2 = Lin2 + ",tb1.JB0041 as tb1_JB0041"
                    Lin2 = Lin2 + ",tb1.JB0051 as tb1_JB0051"
                    Lin2 = Lin2 + ",tb1.JB0061 as tb1_JB0061"
                    Lin2 = Lin2 + ",tb1.JB0073 as tb1_JB0073"
                    Lin2 = Lin2 + ",tb1.JB0074 as tb1_JB0074"
                    Lin2 = Lin2 + ",tb1.JB0075 as tb1_JB0075"
                    Lin2 = Lin2 + ",tb1.JB0076 as tb1_JB0076"
                    Lin2 = Lin2 + ",tb1.JB0077 as tb1_JB0077"
                    Lin2 = Lin2 + ",tb1.JB0078 as tb1_JB0078"
                    Lin2 = Lin2 + ",tb1.JB0081 as tb1_JB0081"
                    Lin2 = Lin2 + ",tb1.JB0083 as tb1_JB0083"
                    Lin2 = Lin2 + ",tb1.JB0084 as tb1_JB0084"
                    Lin2 = Lin2 + ",tb1.JB0085 as tb1_JB0085"
                    Lin2 = Lin2 + ",tb1.JB0086 as tb1_JB0086"
                    Lin2 = Lin2 + ",tb1.JB0087 as tb1_JB0087"
                    Lin2 = Lin2 + ",tb1.JB0088 as tb1_JB0088"
                    Lin2 = Lin2 + ",tb1.JB0091 as tb1_JB0091"
                    Lin2 = Lin2 + ",tb1.JB0093 as tb1_JB0093"
                    Lin2 = Lin2 + ",tb1.JB0094 as tb1_JB0094"
                    Lin2 = Lin2 + ",tb1.JB0095 as tb1_JB0095"
                    Lin2 = Lin2 + ",tb1.JB0096 as tb1_JB0096"
                    Lin2 = Lin2 + ",tb1.JB0097 as tb1_JB0097"
                    Lin2 = Lin2 + ",tb1.JB0098 as tb1_JB0098"
                    Lin2 = Lin2 + " from JB06012 as tb1"
                    ' Re-read on every pass so the values include the previous pass's UPDATE.
                    Lin2 += " where PKSEQ = " & dr2.Item("tb1_PKSEQ") & ";"

                    dr3 = db.ExecuteSql2(Lin2)

                    dr3.Read()
                    Dim 補助公立分 As Decimal
                    Dim 保健公立分 As Decimal
                    Dim 作業公立分 As Decimal
                    Dim 維持公立分 As Decimal
                    Dim 地補公立分 As Decimal
                    Dim JB0021公立分 As Decimal

                    Dim 補助法人分 As Decimal
                    Dim 保健法人分 As Decimal
                    Dim 作業法人分 As Decimal
                    Dim 維持法人分 As Decimal
                    Dim 地補法人分 As Decimal

                    Dim 補助予防 As Decimal
                    Dim 保健予防 As Decimal
                    Dim 作業予防 As Decimal
                    Dim 維持予防 As Decimal
                    Dim 地補予防 As Decimal
                    Dim 再掲法人分予防予防 As Decimal

                    Dim 再掲公立分 As Decimal
                    Dim 再掲法人分 As Decimal
                    Dim 再掲予防 As Decimal

                    ' Only zero versus nonzero matters. Zero sends J0148/J0149/J0147 to
                    ' JB0014–JB0016 and J0178/J0179/J0177 to JB0073–JB0075. Nonzero sends the same
                    ' amounts to JB0024–JB0026 and JB0083–JB0085, and also adds J0138 to JB0022
                    ' and J0168 to JB0081.
                    Dim 公立分 As Decimal = dr2("tb2_J0021")
                    補助公立分 = Microsoft.VisualBasic.IIf(公立分 = 0, dr3("tb1_JB0014") + dr2("tb2_J0148"), dr3("tb1_JB0014"))
                    保健公立分 = Microsoft.VisualBasic.IIf(公立分 = 0, dr3("tb1_JB0015") + dr2("tb2_J0149"), dr3("tb1_JB0015"))
                    作業公立分 = Microsoft.VisualBasic.IIf(公立分 = 0, dr3("tb1_JB0016") + dr2("tb2_J0147"), dr3("tb1_JB0016"))
                    維持公立分 = 補助公立分
                    地補公立分 = 保健公立分
                    ' JB0021 is never changed; it is only copied into JB0031.
                    JB0021公立分 = dr3("tb1_JB0021")
                    再掲公立分 = Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0022") + dr2("tb2_J0138"), dr3("tb1_JB0022"))

                    補助法人分 = Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0024") + dr2("tb2_J0148"), dr3("tb1_JB0024"))
                    保健法人分 = Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0025") + dr2("tb2_J0149"), dr3("tb1_JB0025"))
                    作業法人分 = Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0026") + dr2("tb2_J0147"), dr3("tb1_JB0026"))
                    維持法人分 = 再掲公立分 + 補助法人分
                    地補法人分 = 保健法人分
                    再掲法人分 = 作業公立分
                    再掲予防 = 作業法人分

                    補助予防 = Microsoft.VisualBasic.IIf(公立分 = 0, dr3("tb1_JB0073") + dr2("tb2_J0178"), dr3("tb1_JB0073"))
                    保健予防 = Microsoft.VisualBasic.IIf(公立分 = 0, dr3("tb1_JB0074") + dr2("tb2_J0179"), dr3("tb1_JB0074"))
                    作業予防 = Microsoft.VisualBasic.IIf(公立分 = 0, dr3("tb1_JB0075") + dr2("tb2_J0177"), dr3("tb1_JB0075"))
                    維持予防 = 補助予防
                    地補予防 = 保健予防
                    再掲法人分予防予防 = 作業予防

                    Dim 再掲公立分予防 As Decimal
                    Dim 再掲予防予防 As Decimal

                    再掲公立分予防 = Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0081") + dr2("tb2_J0168"), dr3("tb1_JB0081"))

                    Dim 補助法人分予防 As Decimal
                    Dim 保健法人分予防 As Decimal
                    Dim 作業法人分予防 As Decimal
                    Dim 維持法人分予防 As Decimal
                    Dim 地補法人分予防 As Decimal

                    補助法人分予防 = Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0083") + dr2("tb2_J0178"), dr3("tb1_JB0083"))
                    保健法人分予防 = Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0084") + dr2("tb2_J0179"), dr3("tb1_JB0084"))
                    作業法人分予防 = Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0085") + dr2("tb2_J0177"), dr3("tb1_JB0085"))
                    維持法人分予防 = 再掲公立分予防 + 補助法人分予防
                    地補法人分予防 = 保健法人分予防
                    再掲予防予防 = 作業法人分予防

                    ' Base columns (JB0014–16, 22, 24–26, 73–75, 81, 83–85) grow by this
                    ' municipality's amounts. Every other column is overwritten with a total
                    ' recomputed from the new base values, so totals reflect the latest pass
                    ' rather than summing across passes.
                    sLin = "UPDATE JB06012 SET "
                    ' These IIf expressions repeat the variable calculations above; they must stay
                    ' identical, or the base columns and the totals built from the variables will
                    ' disagree.
                    sLin = sLin + " JB0014 =  " & Microsoft.VisualBasic.IIf(公立分 = 0, dr3("tb1_JB0014") + dr2("tb2_J0148"), dr3("tb1_JB0014"))
                    sLin = sLin & ",JB0015 =  " & Microsoft.VisualBasic.IIf(公立分 = 0, dr3("tb1_JB0015") + dr2("tb2_J0149"), dr3("tb1_JB0015"))
                    sLin = sLin & ",JB0016 =  " & Microsoft.VisualBasic.IIf(公立分 = 0, dr3("tb1_JB0016") + dr2("tb2_J0147"), dr3("tb1_JB0016"))
                    sLin = sLin & ",JB0017 =  " & 補助公立分
                    sLin = sLin & ",JB0018 =  " & 保健公立分
                    sLin = sLin & ",JB0022 =  " & Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0022") + dr2("tb2_J0138"), dr3("tb1_JB0022"))
                    sLin = sLin & ",JB0024 =  " & Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0024") + dr2("tb2_J0148"), dr3("tb1_JB0024"))
                    sLin = sLin & ",JB0025 =  " & Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0025") + dr2("tb2_J0149"), dr3("tb1_JB0025"))
                    sLin = sLin & ",JB0026 =  " & Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0026") + dr2("tb2_J0147"), dr3("tb1_JB0026"))
                    ' JB0027 is the new JB0022 plus the new JB0024; for example, 40 and 70 give
                    ' 110.
                    sLin = sLin & ",JB0027 =  " & 再掲公立分 + 補助法人分
                    sLin = sLin & ",JB0028 =  " & 保健法人分
                    sLin = sLin & ",JB0031 =  " & JB0021公立分
                    sLin = sLin & ",JB0032 =  " & 再掲公立分
                    ' Example: start with JB0014 100 and JB0024 50. A municipality with J0021 0
                    ' and J0148 30 gives JB0014 130, JB0017 130 and JB0034 180. A following one
                    ' with J0021 5 and J0148 20 raises JB0024 to 70 and JB0034 to 200.
                    sLin = sLin & ",JB0034 =  " & 補助公立分 + 補助法人分
                    sLin = sLin & ",JB0035 =  " & 保健公立分 + 保健法人分
                    sLin = sLin & ",JB0036 =  " & 作業公立分 + 作業法人分
                    ' 維持法人分 already holds JB0022 + JB0024, so JB0037 is JB0014 + JB0022 + JB0024.
                    sLin = sLin & ",JB0037 =  " & 維持公立分 + 維持法人分
                    sLin = sLin & ",JB0038 =  " & 地補公立分 + 地補法人分
                    sLin = sLin & ",JB0041 =  " & 作業公立分
                    sLin = sLin & ",JB0051 =  " & 作業法人分
                    ' 再掲法人分 and 再掲予防 equal 作業公立分 and 作業法人分, so JB0061 is JB0016 + JB0026, the same
                    ' as JB0036.
                    sLin = sLin & ",JB0061 =  " & 再掲法人分 + 再掲予防
                    ' The 予防 group mirrors the block above: JB0076–JB0078 copy the new
                    ' JB0073–JB0075, and JB0093–JB0095 add the two sides.
                    sLin = sLin & ",JB0073 =  " & Microsoft.VisualBasic.IIf(公立分 = 0, dr3("tb1_JB0073") + dr2("tb2_J0178"), dr3("tb1_JB0073"))
                    sLin = sLin & ",JB0074 =  " & Microsoft.VisualBasic.IIf(公立分 = 0, dr3("tb1_JB0074") + dr2("tb2_J0179"), dr3("tb1_JB0074"))
                    sLin = sLin & ",JB0075 =  " & Microsoft.VisualBasic.IIf(公立分 = 0, dr3("tb1_JB0075") + dr2("tb2_J0177"), dr3("tb1_JB0075"))
                    sLin = sLin & ",JB0076 =  " & 補助予防
                    sLin = sLin & ",JB0077 =  " & 保健予防
                    sLin = sLin & ",JB0078 =  " & 作業予防
                    sLin = sLin & ",JB0081 =  " & Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0081") + dr2("tb2_J0168"), dr3("tb1_JB0081"))
                    sLin = sLin & ",JB0083 =  " & Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0083") + dr2("tb2_J0178"), dr3("tb1_JB0083"))
                    sLin = sLin & ",JB0084 =  " & Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0084") + dr2("tb2_J0179"), dr3("tb1_JB0084"))
                    sLin = sLin & ",JB0085 =  " & Microsoft.VisualBasic.IIf(公立分 <> 0, dr3("tb1_JB0085") + dr2("tb2_J0177"), dr3("tb1_JB0085"))
                    sLin = sLin & ",JB0086 =  " & 再掲公立分予防 + 補助法人分予防
                    sLin = sLin & ",JB0087 =  " & 保健法人分予防
                    sLin = sLin & ",JB0088 =  " & 作業法人分予防
                    sLin = sLin & ",JB0091 =  " & 再掲公立分予防
                    sLin = sLin & ",JB0093 =  " & 補助予防 + 補助法人分予防
                    sLin = sLin & ",JB0094 =  " & 保健予防 + 保健法人分予防
                    ' JB0096 is JB0073 + JB0081 + JB0083.
                    sLin = sLin & ",JB0095 =  " & 作業予防 + 作業法人分予防
                    sLin = sLin & ",JB0096 =  " & 維持予防 + 維持法人分予防
                    sLin = sLin & ",JB0097 =  " & 地補予防 + 地補法人分予防
                    sLin = sLin & ",JB0098 =  " & 再掲法人分予防予防 + 再掲予防予防
                    ' Targets the row read into dr3, so the next pass sees these values.
                    sLin = sLin & " where PKSEQ = " & dr2("tb1_PKSEQ") & ";"

                    db.ExecuteSql(sLin)

                    dr3.Dispose()
                Loop

            End If
            JB62集45 = True
            Exit Function

        Catch Ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the function name.
            Throw New Exception("JB62集45" & " " & Ex.Message, Ex)
        Finally
            ' Runs on success and failure alike; dr3 here is the reader from the last pass.
            If dr3 IsNot Nothing Then dr3.Dispose()
            If dr2 IsNot Nothing Then dr2.Dispose()
        End Try
    End Function
#End Region

End Class
