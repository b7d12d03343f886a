' Recalculates and writes back the derived columns of each JISY08F121 row selected for the current
' year, prefecture and insurer scope. J07011F更1 reads the rows through one reader and sends one
' UPDATE per row, keyed by PKSEQ, while that reader is still open. Rates come from the 基礎率 and
' 附表事業名 lookups. Rows whose 入力フラグ is non-zero keep their stored 調整後 and 事業費 values instead of the
' computed ones.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' J07011F更1
    ''' </summary>
    Public Function J07011F更1(gikbn1 As Integer) As Boolean
        Dim drJIS As OdbcDataReader = Nothing
        Dim sSql As String = Nothing

        ' Stays False until every row has been updated; any failure reaches the caller as an
        ' exception instead of a False result.
        J07011F更1 = False

        ' J07011F 国保の該当データを読込
        sSql = "select "
        sSql = sSql & " tb1.PKSEQ as tb1_PKSEQ"     'PKSEQ
        sSql = sSql & ",tb1.NENDO as tb1_NENDO"     '年度
        sSql = sSql & ",tb1.TUKI as tb1_TUKI"       '月次
        sSql = sSql & ",tb1.TCD as tb1_TCD"         '都道府県コード
        sSql = sSql & ",tb1.HCD as tb1_HCD"         '保険者番号
        sSql = sSql & ",tb1.DIV as tb1_DIV"         '区分
        sSql = sSql & ",tb1.CHKKEY as tb1_CHKKEY"   'チェックキー
        sSql = sSql & ",tb1.J0001 as tb1_J0001"     '事業コード
        sSql = sSql & ",tb1.J0002 as tb1_J0002"     '（算出）大
        sSql = sSql & ",tb1.J0003 as tb1_J0003"     '（算出）中
        sSql = sSql & ",tb1.J0004 as tb1_J0004"     '（算出）小
        sSql = sSql & ",tb1.J0010 as tb1_J0010"     '事業名称
        sSql = sSql & ",tb1.J0011 as tb1_J0011"     '総件数
        sSql = sSql & ",tb1.J0012 as tb1_J0012"     '突合削除数
        sSql = sSql & ",tb1.J0013 as tb1_J0013"     '事後削除数
        sSql = sSql & ",tb1.J0161 as tb1_J0161"     '査定減点数
        sSql = sSql & ",tb1.J0014 as tb1_J0014"     '１次決定数
        sSql = sSql & ",tb1.J0015 as tb1_J0015"     '２次決定数
        sSql = sSql & ",tb1.J0016 as tb1_J0016"     '３次以降決定数
        sSql = sSql & ",tb1.J0017 as tb1_J0017"     '調整率
        sSql = sSql & ",tb1.J0018 as tb1_J0018"     '調整後
        sSql = sSql & ",tb1.J0019 as tb1_J0019"     '事業費
        sSql = sSql & ",tb1.入力フラグ as tb1_入力フラグ"
        sSql = sSql & " from JISY08F121 as tb1"

        ' With gikbn1 = 0, only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is read. With gikbn1 = 1, every
        ' insurer whose 保険者マスタ SEL is 1 is read. Any other value matches no rows. HCD is also
        ' limited to 1–887.
        sSql = sSql & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' " _
            & " and  " & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and  " & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
            & "" & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  " _
            & "TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 887 "
        Try
            drJIS = db.ExecuteSql2(sSql)
            Dim s1 As String
            If drJIS.HasRows = True Then
                While drJIS.Read() = True
                    'キー項目
                    Dim w_NENDO As Date = drJIS.Item("tb1_NENDO")   'キー.保険者マスタ.年度 
                    Dim w_HCD As Decimal = drJIS.Item("tb1_HCD")    'キー.保険者マスタ.保険者コード
                    Dim w_J0001 As String                           '事業コード      
                    '------------------------------------------------------------------------------
                    '共通項目
                    If IsDBNull(drJIS.Item("tb1_J0001")) Then
                        ' A null 事業コード becomes "", which forces 入力フラグ to 0 and blanks J0002–J0004
                        ' in the update.
                        w_J0001 = ""
                    Else
                        w_J0001 = drJIS.Item("tb1_J0001")   '事業コード
                    End If

                    Dim w_入力フラグ As Decimal
                    If w_J0001 = "" Then
                        w_入力フラグ = 0

                    Else
                        w_入力フラグ = drJIS.Item("tb1_入力フラグ")    '入力フラグ
                    End If

                    ' These values are cast directly, so a null in any of these columns raises an
                    ' exception that the Catch block wraps.
                    Dim w_J0011 As Decimal = drJIS.Item("tb1_J0011")    '総件数
                    Dim w_J0012 As Decimal = drJIS.Item("tb1_J0012")    '突合削除数
                    Dim w_J0161 As Decimal = drJIS.Item("tb1_J0161")    '査定減点数
                    Dim w_J0014 As Decimal = drJIS.Item("tb1_J0014")    '１次決定数
                    Dim w_J0015 As Decimal = drJIS.Item("tb1_J0015")    '２次決定数
                    Dim w_J0016 As Decimal = drJIS.Item("tb1_J0016")    '３次以降決定数

                    '基礎率取得
                    Dim w_基礎率 As Decimal
                    ' HCD 1–299 takes the rate with 区分コード 09 and HCD 300–887 takes the one with
                    ' 区分コード 13. Any other HCD gets 0.
                    If w_HCD >= 1 And w_HCD <= 299 Then
                        w_基礎率 = Refer2("基礎率", "率",
                              "年度 = '" & CStr(w_NENDO) & "' And 区分コード = 09",
                               "")
                    ElseIf w_HCD >= 300 And w_HCD <= 887 Then
                        w_基礎率 = Refer2("基礎率", "率",
                               "年度 = '" & CStr(w_NENDO) & "' And 区分コード = 13",
                               "")
                    Else
                        w_基礎率 = 0
                    End If

                    '調整率取得
                    Dim w_調整率 As Decimal = Refer2("附表事業名", "調整率",
                           "NENDO = '" & CStr(w_NENDO) & "' And 区分 = 2 And CD = '" & Replace(w_J0001, "'", "''") & "'",
                           "")

                    '調整後
                    Dim w_調整後 As Decimal
                    If w_入力フラグ = 0 Then
                        ' Example: J0011 = 100, J0014 = 20 and 調整率 = 1.5 give 調整後 = 120.
                        w_調整後 = cm.Round((w_J0011 - w_J0014) * w_調整率, 0, 1)
                    Else
                        w_調整後 = drJIS.Item("tb1_J0018")
                    End If

                    'J07011F.1115 事業費上右 減額分  計算変更
                    Dim w_事業費上 As Decimal = cm.Round(w_調整後 * 7 / 10, 0, 1)

                    ' This local value is only used to build the computed 事業費. The J0017 column is
                    ' written with 調整率 instead.
                    Dim w_J0017 As Decimal = cm.Round(w_J0161 * w_調整率, 0, 1)
                    Dim w_J0019 As Decimal = cm.Round(w_調整後 * w_基礎率, 0, 1)

                    'J07011F.1130 事業費右
                    Dim w_事業費 As Decimal = cm.Round((w_J0011 - w_J0014) * 7 / 10, 0, 1) - w_J0161 + w_J0016
                    Dim w_助成率 As Decimal
                    ' Guards the division below. When J0011 equals J0014, the rate is 0 and so is
                    ' 助成.
                    If w_J0011 - w_J0014 = 0 Then
                        w_助成率 = 0
                    Else
                        ' Continuing the example: 50 / 80 = 0.625, kept to 8 places. With 調整後 120,
                        ' 助成 is then 75.
                        w_助成率 = cm.Round(w_事業費 / (w_J0011 - w_J0014), 8, 0)
                    End If
                    Dim w_助成 As Decimal = cm.Round(w_助成率 * w_調整後, 0, 1)
                    Dim w_J0018 As Decimal
                    If w_入力フラグ = 0 Then
                        ' Continuing the example with 基礎率 0.1: 84 − 15 + 12 = 81. Here 84 is 120 ×
                        ' 7/10, 15 is 10 × 1.5 and 12 is 120 × 0.1.
                        w_J0018 = (w_事業費上 - w_J0017) + w_J0019
                    Else
                        w_J0018 = drJIS.Item("tb1_J0019")
                    End If
                    Dim w_J0020 As Decimal
                    If w_入力フラグ = 0 Then
                        w_J0020 = w_助成
                    Else
                        w_J0020 = drJIS.Item("tb1_J0019")
                    End If

                    Dim w_J0021 As Decimal
                    If w_入力フラグ = 0 Then
                        w_J0021 = cm.Round(w_J0012 * w_調整率, 0, 1)
                    Else
                        w_J0021 = drJIS.Item("tb1_J0019")
                    End If

                    'J0019
                    w_J0018 = If(drJIS.Item("tb1_DIV") >= 1 And drJIS.Item("tb1_DIV") <= 15,
                                  w_J0018,
                                  If(drJIS.Item("tb1_DIV") >= 16 And drJIS.Item("tb1_DIV") <= 30,
                                      w_J0020,
                                      w_J0021))
                    s1 = "UPDATE JISY08F121 SET "
                    s1 = s1 & " J0001 =  '" & Replace(w_J0001, "'", "''") & "'"             '事業コード    
                    If w_J0001 = "" Then
                        s1 = s1 & ",J0002 =  ''"
                        s1 = s1 & ",J0003 =  ''"
                        s1 = s1 & ",J0004 =  ''"
                    Else
                        ' The 事業コード is split into three 2-character parts. A non-empty code
                        ' shorter than 6 characters makes Substring throw, which aborts the whole
                        ' run.
                        s1 = s1 & ",J0002 =  '" & Replace(w_J0001.Substring(0, 2), "'", "''") & "'"   '（算出）大
                        s1 = s1 & ",J0003 =  '" & Replace(w_J0001.Substring(2, 2), "'", "''") & "'"   '（算出）中
                        s1 = s1 & ",J0004 =  '" & Replace(w_J0001.Substring(4, 2), "'", "''") & "'"   '（算出）小
                    End If
                    ' The name is looked up with the same year, 区分 2 and code as 調整率, and its
                    ' quotes are doubled before it is embedded.
                    s1 = s1 & ",J0010 =  '" & Replace(Refer("附表事業名", "中名称",
                           "NENDO = '" & CStr(w_NENDO) & "' And 区分 = 2 And CD = '" & Replace(w_J0001, "'", "''") & "'",
                           ""), "'", "''") & "'"

                    '内容項目
                    s1 = s1 & ",J0013 =  " & CStr(w_J0011 - w_J0012 - w_J0014 - w_J0015)  '事後削除数

                    '計算項目
                    s1 = s1 & ",J0017 =  " & CStr(w_調整率)                                 '調整率
                    s1 = s1 & ",J0018 =  " & CStr(w_調整後)                                 '調整後
                    s1 = s1 & ",J0019 =  " & CStr(w_J0018)                                  '事業費
                    s1 = s1 & ",入力フラグ =  " & CStr(w_入力フラグ)
                    ' PKSEQ restricts each UPDATE to the row that was just read.
                    s1 += " where PKSEQ = " & drJIS.Item("tb1_PKSEQ") & ";"

                    ' Each row's update runs immediately, so rows updated before a failure stay
                    ' changed.
                    db.ExecuteSql(s1)
                End While
            End If

            J07011F更1 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J07011F更1 " & ex.Message, ex)
        Finally
            ' Disposal runs on success and on failure alike. drJIS is still Nothing if ExecuteSql2
            ' failed.
            If drJIS IsNot Nothing Then
                drJIS.Dispose()
            End If
        End Try
    End Function

End Class
