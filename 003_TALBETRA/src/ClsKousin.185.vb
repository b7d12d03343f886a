' Reads the JISY08F41 rows for the year in gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, derives amounts
' for each row from its own columns and from rates looked up in 基礎率 and 附表事業名, and writes them
' back with one UPDATE per PKSEQ. The updates run while the reader is still open. The function
' returns True once every row is processed, and wraps any failure in a new exception.
Imports System.Data.Odbc

Partial Public Class ClsKousin

#Region "変数"
#End Region


    '****************************************************************************************
    ' 機能：J07041F更新1 
    '
    ' 返り：TRUE、FALSE 
    '
    ' 機能：砂利地域振興のデータを作る
    '****************************************************************************************
    Public Function J07041F更1(ByVal gikbn1 As Integer) As Boolean

        Dim dr1 As OdbcDataReader = Nothing

        J07041F更1 = False

        Dim Sql1 As String = "select "
        Sql1 &= " tb1.PKSEQ as tb1_PKSEQ"
        Sql1 &= ",tb1.NENDO as tb1_NENDO"
        Sql1 &= ",tb1.TUKI as tb1_TUKI"
        Sql1 &= ",tb1.TCD as tb1_TCD"
        Sql1 &= ",tb1.HCD as tb1_HCD"
        Sql1 &= ",tb1.DIV as tb1_DIV"
        Sql1 &= ",tb1.CHKKEY as tb1_CHKKEY"
        Sql1 &= ",tb1.J0001 as tb1_J0001"
        Sql1 &= ",tb1.J0002 as tb1_J0002"
        Sql1 &= ",tb1.J0003 as tb1_J0003"
        Sql1 &= ",tb1.J0004 as tb1_J0004"
        Sql1 &= ",tb1.J0010 as tb1_J0010"
        Sql1 &= ",tb1.J0011 as tb1_J0011"
        Sql1 &= ",tb1.J0012 as tb1_J0012"
        Sql1 &= ",tb1.J0013 as tb1_J0013"
        Sql1 &= ",tb1.J0014 as tb1_J0014"
        Sql1 &= ",tb1.J0015 as tb1_J0015"
        Sql1 &= ",tb1.J0016 as tb1_J0016"
        Sql1 &= ",tb1.J0017 as tb1_J0017"
        Sql1 &= ",tb1.J0018 as tb1_J0018"
        Sql1 &= ",tb1.J0019 as tb1_J0019"
        Sql1 &= " from JISY08F41 as tb1"
        Sql1 &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' When gikbn1 is 0, only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. When it is 1, every HCD
        ' whose 保険者マスタ row has SEL = 1 is selected. Any other value matches no rows.
        Sql1 &= "  and " & " (" & _
                "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and " & "  " & gikbn1.ToString & " = 0)" & _
                " or (" & _
                " (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and " & "  " & gikbn1.ToString & "= 1)" & _
                ")"
        ' The literal 001 is read as the number 1, so HCD is limited to 1 through 887.
        Sql1 &= "  and " & " tb1.HCD between 001 and 887 "

        Try
            dr1 = db.ExecuteSql2(Sql1)
            If dr1.HasRows Then

                '全件読込
                While dr1.Read()

                    Dim T161_nendo As Date = dr1.Item("tb1_NENDO")
                    Dim T161_hcd As Decimal = dr1.Item("tb1_HCD")
                    Dim T161_j0001 As String
                    ' A null J0001 becomes an empty string, which later clears J0002 through J0004
                    ' instead of splitting the code.
                    If IsDBNull(dr1.Item("tb1_J0001")) Then
                        T161_j0001 = ""
                    Else
                        T161_j0001 = dr1.Item("tb1_J0001")
                    End If
                    Dim T161_j0011 As Decimal = dr1.Item("tb1_J0011") '事業費
                    Dim T161_j0012 As Decimal = dr1.Item("tb1_J0012") '繰入
                    Dim T161_j0014 As Decimal = dr1.Item("tb1_J0014") '寄附
                    Dim T161_j0015 As Decimal = dr1.Item("tb1_J0015") '共済
                    Dim T161_j0016 As Decimal = dr1.Item("tb1_J0016") '補助

                    Dim D_基礎率 As Decimal
                    ' The HCD range picks 区分コード 09 or 13. The zero branch cannot be reached,
                    ' because the where clause already keeps HCD between 1 and 887.
                    If (T161_hcd >= 1) And (T161_hcd <= 299) Then       '1～299の場合
                        D_基礎率 = Refer2("基礎率", "率", "年度 = '" & T161_nendo & "' And 区分コード = 09", "")
                    ElseIf (T161_hcd >= 300) And (T161_hcd <= 887) Then '300～887の場合
                        D_基礎率 = Refer2("基礎率", "率", "年度 = '" & T161_nendo & "' And 区分コード = 13", "")
                    Else
                        D_基礎率 = 0
                    End If

                    Dim D_調整率 As Decimal
                    D_調整率 = Refer2("附表事業名", "調整率", "NENDO = '" & T161_nendo & "' And 区分 = 2 And CD = '" & SqlTextConv(T161_j0001) & "'", "")
                    Dim D_計算対象額 As Decimal
                    ' Example: J0011 = 1000, J0014 = 200 and 調整率 = 0.5 give 400. The 基本額 is then
                    ' 400 × 8 / 10 = 320. Formatting each value as a grouped integer and parsing
                    ' it back with CDec leaves a whole number.
                    D_計算対象額 = CDec(String.Format("{0:###,###,###,##0}", cm.Round((T161_j0011 - T161_j0014) * D_調整率, 0, 1)))
                    Dim D_基本額 As Decimal
                    D_基本額 = CDec(String.Format("{0:###,###,###,##0}", cm.Round((D_計算対象額 * 8 / 10), 0, 1)))
                    Dim D_補助額 As Decimal
                    D_補助額 = CDec(String.Format("{0:###,###,###,##0}", cm.Round((D_計算対象額 * D_基礎率), 0, 1)))
                    Dim D_共済額 As Decimal = D_基本額 + D_補助額
                    Dim D_市町国保支出金 As Decimal
                    ' With the numbers above and J0016 = 100, this is round(800 × 0.8) + 100 =
                    ' 740.
                    D_市町国保支出金 = CDec(String.Format("{0:###,###,###,##0}", cm.Round((T161_j0011 - T161_j0014) * 8 / 10, 0, 1) + T161_j0016))
                    Dim D_国負担率 As Decimal
                    ' This guard prevents a division by zero when J0011 equals J0014.
                    If (T161_j0011 - T161_j0014) = 0 Then
                        D_国負担率 = 0
                    Else
                        ' The rate is kept to 8 decimals. For example, 740 / 800 = 0.92500000.
                        D_国負担率 = CDec(String.Format("{0:###,###,###,##0.00000000}", cm.Round(D_市町国保支出金 / (T161_j0011 - T161_j0014), 8, 0)))
                    End If
                    Dim D_国負担額 As Decimal
                    ' Continuing the example, 0.925 × 400 = 370.
                    D_国負担額 = CDec(String.Format("{0:###,###,###,##0}", cm.Round(D_国負担率 * D_計算対象額, 0, 1)))
                    Dim D_道負担額 As Decimal
                    D_道負担額 = CDec(String.Format("{0:###,###,###,##0}", cm.Round((T161_j0012) * D_調整率, 0, 1)))

                    Dim D_S毎月統計可否 As Decimal
                    ' DIV 1–9 stores 共済額, and DIV 10–18 stores 国負担額. Any other DIV stores 道負担額.
                    D_S毎月統計可否 = If(dr1.Item("tb1_DIV") >= 1 And dr1.Item("tb1_DIV") <= 9, D_共済額, If(dr1.Item("tb1_DIV") >= 10 And dr1.Item("tb1_DIV") <= 18, D_国負担額, D_道負担額))

                    Sql1 = "UPDATE JISY08F41 SET "
                    Sql1 &= " J0001 =  " & "'" & SqlTextConv(T161_j0001) & "'"
                    If T161_j0001 = "" Then
                        Sql1 &= ",J0002 =  " & "''"
                        Sql1 &= ",J0003 =  " & "''"
                        Sql1 &= ",J0004 =  " & "''"
                    Else
                        ' A non-empty J0001 must have at least 6 characters. A shorter value makes
                        ' Substring throw, and the Catch block below rewraps that exception.
                        Sql1 &= ",J0002 =  " & "'" & SqlTextConv(T161_j0001.Substring(0, 2)) & "'"
                        Sql1 &= ",J0003 =  " & "'" & SqlTextConv(T161_j0001.Substring(2, 2)) & "'"
                        Sql1 &= ",J0004 =  " & "'" & SqlTextConv(T161_j0001.Substring(4, 2)) & "'"
                    End If
                    Sql1 &= ",J0010 =  " & "'" & SqlTextConv(Refer("附表事業名", "中名称", "NENDO = '" & T161_nendo & "' And 区分 = 2 And CD = '" & SqlTextConv(T161_j0001) & "'", "")) & "'"
                    ' J0013 is a plain difference of the raw columns and is not rounded.
                    Sql1 &= ",J0013 =  " & CDec(T161_j0011 - T161_j0012 - T161_j0014 - T161_j0015)
                    Sql1 &= ",J0017 =  " & D_調整率
                    Sql1 &= ",J0018 =  " & D_計算対象額
                    Sql1 &= ",J0019 =  " & D_S毎月統計可否
                    Sql1 &= " where PKSEQ = " & dr1.Item("tb1_PKSEQ") & ";"
                    ' Each row is updated by its PKSEQ while the reader stays open on the same
                    ' query.
                    db.ExecuteSql(Sql1)
                End While
            End If
            ' The result is also True when no rows match.
            J07041F更1 = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J07041F更1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the failure path.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try
        Exit Function

    End Function
End Class
