' Adds up amounts from JISY07002 for one year and one prefecture code and writes the totals into
' one row of JB05000. JB51集4 reads each matching row once and sorts its amounts into three groups
' of running totals: 国保 for DIV 00, 介護 for DIV 00, and 国保 for DIV 01. In each group, nine code
' columns (J3004nn or J4004nn) choose which total gets the amount in the matching column (J3041nn
' or J4041nn). After the loop it forms three grand totals and writes all values in one UPDATE. The
' row is found by the shared key gchkkey, which is built first from the same year and prefecture
' values that filter the SELECT.
Partial Public Class ClsSumm

    '金額表編集用　JB51集計4
    Public Function JB51集4() As Boolean

        'データリーダークラスの宣言
        Dim OdbcDr As System.Data.Odbc.OdbcDataReader = Nothing

        ' Only set to True after the read and the optional update finish. Any exception is
        ' rethrown from the Catch, so callers get True or an exception and never see False.
        Dim RtnFlag As Boolean = False

        ' SqlSt holds the SELECT that reads the source rows. SqlSt2 holds the UPDATE that writes
        ' the totals. Both are built by plain string concatenation.
        Dim SqlSt As String
        Dim SqlSt2 As String

        '国保（区分00）合計
        Dim W_zni As Decimal
        ' Grand total for 国保 DIV 00, filled only after the loop (see the sum further down). It
        ' includes W_F1, W_F2, W_C1 to W_C6 and S_zni, but not W_T1.
        W_zni = 0
        'J3021計（区分00）
        Dim W_F1 As Decimal
        ' Sum of column J3021 over DIV 00 rows only. It goes to JB0072 and is also part of W_zni.
        W_F1 = 0
        'J3031計（区分00）
        Dim W_F2 As Decimal
        W_F2 = 0
        'コード24計
        Dim W_C1 As Decimal
        ' W_C1 to W_C6 collect J3041nn amounts whose code in J3004nn is "24" to "29", in that
        ' order. For example, W_C4 gets code "27".
        W_C1 = 0
        'コード25計
        Dim W_C2 As Decimal
        W_C2 = 0
        'コード26計
        Dim W_C3 As Decimal
        W_C3 = 0
        'コード27計
        Dim W_C4 As Decimal
        W_C4 = 0
        'コード28計
        Dim W_C5 As Decimal
        W_C5 = 0
        'コード29計
        Dim W_C6 As Decimal
        W_C6 = 0
        'J3215計（区分00）
        Dim W_T1 As Decimal
        ' Sum of J3215 over DIV 00 rows. It is written on its own to JB0081 and is not added into
        ' W_zni.
        W_T1 = 0
        'コード23計（区分00）
        Dim S_zni As Decimal
        ' Bucket for code "23" on DIV 00 rows. Unlike W_T1, it is added into W_zni and is also
        ' written alone to JB0082.
        S_zni = 0

        '介護合計
        Dim W_tnk As Decimal
        ' Grand total for 介護, built after the loop from W_O1, W_P1 and W_J1 to W_J5. S_seiho is
        ' kept out of it.
        W_tnk = 0
        'J4021計
        Dim W_O1 As Decimal
        ' W_O1 and W_P1 sum J4021 and J4031 over DIV 00 rows. They go to JB0092 and JB0093.
        W_O1 = 0
        'J4031計
        Dim W_P1 As Decimal
        W_P1 = 0
        'コード11計
        Dim W_J1 As Decimal
        ' W_J1 to W_J5 collect J4041nn amounts whose code in J4004nn is "11" to "15", in that
        ' order.
        W_J1 = 0
        'コード12計
        Dim W_J2 As Decimal
        W_J2 = 0
        'コード13計
        Dim W_J3 As Decimal
        W_J3 = 0
        'コード14計
        Dim W_J4 As Decimal
        W_J4 = 0
        'コード15計
        Dim W_J5 As Decimal
        W_J5 = 0
        'J4215計
        Dim S_seiho As Decimal
        ' Sum of J4215 over DIV 00 rows. It is written to JB0101 and is not part of W_tnk.
        S_seiho = 0

        '国保（区分01）合計
        Dim W_lf1 As Decimal
        ' Grand total for 国保 DIV 01, built after the loop from W_rf1, W_rf2 and W_rc1 to W_rc5.
        ' S_lzni is not included.
        W_lf1 = 0
        'J3021計（区分01）
        Dim W_rf1 As Decimal
        ' W_rf1 and W_rf2 are the DIV 01 counterparts of W_F1 and W_F2. They sum J3021 and J3031
        ' over DIV 01 rows only.
        W_rf1 = 0
        'J3031計（区分01）
        Dim W_rf2 As Decimal
        W_rf2 = 0
        'コード19計
        Dim W_rc1 As Decimal
        ' W_rc1 to W_rc5 collect J3041nn amounts for codes "19" to "23" on DIV 01 rows. Code "23"
        ' therefore lands in W_rc5 here, while on DIV 00 rows it lands in S_zni.
        W_rc1 = 0
        'コード20計
        Dim W_rc2 As Decimal
        W_rc2 = 0
        'コード21計
        Dim W_rc3 As Decimal
        W_rc3 = 0
        'コード22計
        Dim W_rc4 As Decimal
        W_rc4 = 0
        'コード23計（区分01）
        Dim W_rc5 As Decimal
        W_rc5 = 0
        'J3215計（区分01）
        Dim S_lzni As Decimal
        ' Sum of J3215 over DIV 01 rows. It is written to JB0121 and kept out of W_lf1.
        S_lzni = 0

        ' Key of the JB05000 row that receives the totals. It is four year digits, six zeros, the
        ' prefecture number padded to two digits, then five zeros, which makes 17 characters. For
        ' prefecture 7, the middle part is "07". It is set before the query so the UPDATE at the
        ' end uses the same year and prefecture as the SELECT.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") _
                 & "000000" _
                 & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                 & "00000"

        ' Reads every column of each matching source row. The values are joined straight into the
        ' SQL text, so the year is quoted as text and the prefecture code is written bare as a
        ' number.
        SqlSt = "Select"
        SqlSt = SqlSt & " tb1.*"
        SqlSt = SqlSt & " From JISY07002 As tb1"
        SqlSt = SqlSt & " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        SqlSt = SqlSt & "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' Only HCD values from 1 to 299 inclusive are read. Rows outside that range add nothing to
        ' any total.
        SqlSt = SqlSt & "   And tb1.HCD Between 1 And 299"
        ' Rows with any other DIV value are never fetched. So each row read goes into exactly one
        ' of the two DIV branches of the loop.
        SqlSt = SqlSt & "   And (tb1.DIV = 00 Or tb1.DIV = 01)"
        ' Keeps a row only if the 報告マスタ entry with the same TCD and HCD has J_ADD equal to 1. If
        ' no such entry exists, the subquery yields no value and the row is left out.
        SqlSt = SqlSt & "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"
        ' The order by HCD does not change the sums, because every total is only added to. It
        ' fixes the order in which the rows are read.
        SqlSt = SqlSt & " Order By tb1.HCD"
        SqlSt = SqlSt & ";"


        Try

            ' Opens a data reader over the SELECT. The Finally block disposes it on every path,
            ' including when an exception occurs.
            OdbcDr = db.ExecuteSql2(SqlSt)

            ' With no matching rows, the whole block is skipped. No UPDATE runs, JB05000 keeps its
            ' old values, and the function still returns True.
            If OdbcDr.HasRows Then
                'レコードが取得できた場合

                Do While OdbcDr.Read

                    ' First branch for DIV 00 rows: the 国保 totals. Each of the nine Select Case
                    ' blocks below pairs code column J30040n with amount column J30410n for the
                    ' same n. Every slot of the row is checked, so one row can add to several
                    ' buckets, or to the same bucket twice.
                    If OdbcDr("DIV") = 0 Then
                        '国保・再掲
                        '項
                        W_F1 = W_F1 + OdbcDr("J3021")
                        W_F2 = W_F2 + OdbcDr("J3031")
                        '節
                        Select Case OdbcDr("J300401")
                            ' For example, if J300401 is "26" and J304101 is 1500, only W_C3 grows
                            ' by 1500. The other eight slots of the row are then checked on their
                            ' own.
                            Case "24"
                                W_C1 = W_C1 + OdbcDr("J304101")
                            Case "25"
                                W_C2 = W_C2 + OdbcDr("J304101")
                            Case "26"
                                W_C3 = W_C3 + OdbcDr("J304101")
                            Case "27"
                                W_C4 = W_C4 + OdbcDr("J304101")
                            Case "28"
                                W_C5 = W_C5 + OdbcDr("J304101")
                            Case "29"
                                W_C6 = W_C6 + OdbcDr("J304101")
                            Case "23"
                                S_zni = S_zni + OdbcDr("J304101")
                            ' A code outside "23" to "29" is ignored, and the amount in the same
                            ' slot is not added anywhere.
                            Case Else
                        End Select
                        ' Slot 2 repeats the same mapping, reading code J300402 and amount
                        ' J304102. Slots 3 to 9 follow the same pattern.
                        Select Case OdbcDr("J300402")
                            Case "24"
                                W_C1 = W_C1 + OdbcDr("J304102")
                            Case "25"
                                W_C2 = W_C2 + OdbcDr("J304102")
                            Case "26"
                                W_C3 = W_C3 + OdbcDr("J304102")
                            Case "27"
                                W_C4 = W_C4 + OdbcDr("J304102")
                            Case "28"
                                W_C5 = W_C5 + OdbcDr("J304102")
                            Case "29"
                                W_C6 = W_C6 + OdbcDr("J304102")
                            Case "23"
                                S_zni = S_zni + OdbcDr("J304102")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300403")
                            Case "24"
                                W_C1 = W_C1 + OdbcDr("J304103")
                            Case "25"
                                W_C2 = W_C2 + OdbcDr("J304103")
                            Case "26"
                                W_C3 = W_C3 + OdbcDr("J304103")
                            Case "27"
                                W_C4 = W_C4 + OdbcDr("J304103")
                            Case "28"
                                W_C5 = W_C5 + OdbcDr("J304103")
                            Case "29"
                                W_C6 = W_C6 + OdbcDr("J304103")
                            Case "23"
                                S_zni = S_zni + OdbcDr("J304103")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300404")
                            Case "24"
                                W_C1 = W_C1 + OdbcDr("J304104")
                            Case "25"
                                W_C2 = W_C2 + OdbcDr("J304104")
                            Case "26"
                                W_C3 = W_C3 + OdbcDr("J304104")
                            Case "27"
                                W_C4 = W_C4 + OdbcDr("J304104")
                            Case "28"
                                W_C5 = W_C5 + OdbcDr("J304104")
                            Case "29"
                                W_C6 = W_C6 + OdbcDr("J304104")
                            Case "23"
                                S_zni = S_zni + OdbcDr("J304104")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300405")
                            Case "24"
                                W_C1 = W_C1 + OdbcDr("J304105")
                            Case "25"
                                W_C2 = W_C2 + OdbcDr("J304105")
                            Case "26"
                                W_C3 = W_C3 + OdbcDr("J304105")
                            Case "27"
                                W_C4 = W_C4 + OdbcDr("J304105")
                            Case "28"
                                W_C5 = W_C5 + OdbcDr("J304105")
                            Case "29"
                                W_C6 = W_C6 + OdbcDr("J304105")
                            Case "23"
                                S_zni = S_zni + OdbcDr("J304105")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300406")
                            Case "24"
                                W_C1 = W_C1 + OdbcDr("J304106")
                            Case "25"
                                W_C2 = W_C2 + OdbcDr("J304106")
                            Case "26"
                                W_C3 = W_C3 + OdbcDr("J304106")
                            Case "27"
                                W_C4 = W_C4 + OdbcDr("J304106")
                            Case "28"
                                W_C5 = W_C5 + OdbcDr("J304106")
                            Case "29"
                                W_C6 = W_C6 + OdbcDr("J304106")
                            Case "23"
                                S_zni = S_zni + OdbcDr("J304106")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300407")
                            Case "24"
                                W_C1 = W_C1 + OdbcDr("J304107")
                            Case "25"
                                W_C2 = W_C2 + OdbcDr("J304107")
                            Case "26"
                                W_C3 = W_C3 + OdbcDr("J304107")
                            Case "27"
                                W_C4 = W_C4 + OdbcDr("J304107")
                            Case "28"
                                W_C5 = W_C5 + OdbcDr("J304107")
                            Case "29"
                                W_C6 = W_C6 + OdbcDr("J304107")
                            Case "23"
                                S_zni = S_zni + OdbcDr("J304107")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300408")
                            Case "24"
                                W_C1 = W_C1 + OdbcDr("J304108")
                            Case "25"
                                W_C2 = W_C2 + OdbcDr("J304108")
                            Case "26"
                                W_C3 = W_C3 + OdbcDr("J304108")
                            Case "27"
                                W_C4 = W_C4 + OdbcDr("J304108")
                            Case "28"
                                W_C5 = W_C5 + OdbcDr("J304108")
                            Case "29"
                                W_C6 = W_C6 + OdbcDr("J304108")
                            Case "23"
                                S_zni = S_zni + OdbcDr("J304108")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300409")
                            Case "24"
                                W_C1 = W_C1 + OdbcDr("J304109")
                            Case "25"
                                W_C2 = W_C2 + OdbcDr("J304109")
                            Case "26"
                                W_C3 = W_C3 + OdbcDr("J304109")
                            Case "27"
                                W_C4 = W_C4 + OdbcDr("J304109")
                            Case "28"
                                W_C5 = W_C5 + OdbcDr("J304109")
                            Case "29"
                                W_C6 = W_C6 + OdbcDr("J304109")
                            Case "23"
                                S_zni = S_zni + OdbcDr("J304109")
                            Case Else
                        End Select
                        ' Added once per DIV 00 row, outside the slot checks. So it does not
                        ' depend on any code value.
                        W_T1 = W_T1 + OdbcDr("J3215")

                    End If

                    ' Checks the same DIV 00 condition again. Each DIV 00 row therefore feeds both
                    ' the 国保 totals above and the 介護 totals here. DIV 01 rows never reach the 介護
                    ' totals.
                    If OdbcDr("DIV") = 0 Then
                        '介護・再掲
                        '項
                        W_O1 = W_O1 + OdbcDr("J4021")
                        ' The 介護 group uses the J4 columns: J4021 and J4031 for the items, then
                        ' nine code and amount pairs, from J400401 with J404101 up to J400409 with
                        ' J404109.
                        W_P1 = W_P1 + OdbcDr("J4031")
                        '節
                        Select Case OdbcDr("J400401")
                            ' Only codes "11" to "15" count here. For example, code "13" with
                            ' amount 200 adds 200 to W_J3.
                            Case "11"
                                W_J1 = W_J1 + OdbcDr("J404101")
                            Case "12"
                                W_J2 = W_J2 + OdbcDr("J404101")
                            Case "13"
                                W_J3 = W_J3 + OdbcDr("J404101")
                            Case "14"
                                W_J4 = W_J4 + OdbcDr("J404101")
                            Case "15"
                                W_J5 = W_J5 + OdbcDr("J404101")
                            ' Any other code, including a code that the 国保 branch would accept,
                            ' such as "24", is skipped for the 介護 totals.
                            Case Else
                        End Select
                        Select Case OdbcDr("J400402")
                            Case "11"
                                W_J1 = W_J1 + OdbcDr("J404102")
                            Case "12"
                                W_J2 = W_J2 + OdbcDr("J404102")
                            Case "13"
                                W_J3 = W_J3 + OdbcDr("J404102")
                            Case "14"
                                W_J4 = W_J4 + OdbcDr("J404102")
                            Case "15"
                                W_J5 = W_J5 + OdbcDr("J404102")
                            Case Else
                        End Select
                        Select Case OdbcDr("J400403")
                            Case "11"
                                W_J1 = W_J1 + OdbcDr("J404103")
                            Case "12"
                                W_J2 = W_J2 + OdbcDr("J404103")
                            Case "13"
                                W_J3 = W_J3 + OdbcDr("J404103")
                            Case "14"
                                W_J4 = W_J4 + OdbcDr("J404103")
                            Case "15"
                                W_J5 = W_J5 + OdbcDr("J404103")
                            Case Else
                        End Select
                        Select Case OdbcDr("J400404")
                            Case "11"
                                W_J1 = W_J1 + OdbcDr("J404104")
                            Case "12"
                                W_J2 = W_J2 + OdbcDr("J404104")
                            Case "13"
                                W_J3 = W_J3 + OdbcDr("J404104")
                            Case "14"
                                W_J4 = W_J4 + OdbcDr("J404104")
                            Case "15"
                                W_J5 = W_J5 + OdbcDr("J404104")
                            Case Else
                        End Select
                        Select Case OdbcDr("J400405")
                            Case "11"
                                W_J1 = W_J1 + OdbcDr("J404105")
                            Case "12"
                                W_J2 = W_J2 + OdbcDr("J404105")
                            Case "13"
                                W_J3 = W_J3 + OdbcDr("J404105")
                            Case "14"
                                W_J4 = W_J4 + OdbcDr("J404105")
                            Case "15"
                                W_J5 = W_J5 + OdbcDr("J404105")
                            Case Else
                        End Select
                        Select Case OdbcDr("J400406")
                            Case "11"
                                W_J1 = W_J1 + OdbcDr("J404106")
                            Case "12"
                                W_J2 = W_J2 + OdbcDr("J404106")
                            Case "13"
                                W_J3 = W_J3 + OdbcDr("J404106")
                            Case "14"
                                W_J4 = W_J4 + OdbcDr("J404106")
                            Case "15"
                                W_J5 = W_J5 + OdbcDr("J404106")
                            Case Else
                        End Select
                        Select Case OdbcDr("J400407")
                            Case "11"
                                W_J1 = W_J1 + OdbcDr("J404107")
                            Case "12"
                                W_J2 = W_J2 + OdbcDr("J404107")
                            Case "13"
                                W_J3 = W_J3 + OdbcDr("J404107")
                            Case "14"
                                W_J4 = W_J4 + OdbcDr("J404107")
                            Case "15"
                                W_J5 = W_J5 + OdbcDr("J404107")
                            Case Else
                        End Select
                        Select Case OdbcDr("J400408")
                            Case "11"
                                W_J1 = W_J1 + OdbcDr("J404108")
                            Case "12"
                                W_J2 = W_J2 + OdbcDr("J404108")
                            Case "13"
                                W_J3 = W_J3 + OdbcDr("J404108")
                            Case "14"
                                W_J4 = W_J4 + OdbcDr("J404108")
                            Case "15"
                                W_J5 = W_J5 + OdbcDr("J404108")
                            Case Else
                        End Select
                        Select Case OdbcDr("J400409")
                            Case "11"
                                W_J1 = W_J1 + OdbcDr("J404109")
                            Case "12"
                                W_J2 = W_J2 + OdbcDr("J404109")
                            Case "13"
                                W_J3 = W_J3 + OdbcDr("J404109")
                            Case "14"
                                W_J4 = W_J4 + OdbcDr("J404109")
                            Case "15"
                                W_J5 = W_J5 + OdbcDr("J404109")
                            Case Else
                        End Select
                        ' Added once per DIV 00 row, whatever the code columns hold.
                        S_seiho = S_seiho + OdbcDr("J4215")

                    End If

                    ' Branch for DIV 01 rows. It reads the same J3 columns as the first branch but
                    ' sends the amounts to separate W_r totals, so the DIV 00 and DIV 01 figures
                    ' never mix.
                    If OdbcDr("DIV") = 1 Then
                        '国保・再掲
                        '項
                        W_rf1 = W_rf1 + OdbcDr("J3021")
                        W_rf2 = W_rf2 + OdbcDr("J3031")
                        '節
                        Select Case OdbcDr("J300401")
                            ' Here the accepted codes are "19" to "23". A row whose slot code is
                            ' "24" adds nothing in this branch.
                            Case "19"
                                W_rc1 = W_rc1 + OdbcDr("J304101")
                            Case "20"
                                W_rc2 = W_rc2 + OdbcDr("J304101")
                            Case "21"
                                W_rc3 = W_rc3 + OdbcDr("J304101")
                            Case "22"
                                W_rc4 = W_rc4 + OdbcDr("J304101")
                            ' Code "23" is shared with the DIV 00 branch but goes to a different
                            ' total here (W_rc5 instead of S_zni). Which total it reaches depends
                            ' only on the row's DIV.
                            Case "23"
                                W_rc5 = W_rc5 + OdbcDr("J304101")
                            ' Unmatched codes are ignored, exactly as in the other branches.
                            Case Else
                        End Select
                        Select Case OdbcDr("J300402")
                            Case "19"
                                W_rc1 = W_rc1 + OdbcDr("J304102")
                            Case "20"
                                W_rc2 = W_rc2 + OdbcDr("J304102")
                            Case "21"
                                W_rc3 = W_rc3 + OdbcDr("J304102")
                            Case "22"
                                W_rc4 = W_rc4 + OdbcDr("J304102")
                            Case "23"
                                W_rc5 = W_rc5 + OdbcDr("J304102")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300403")
                            Case "19"
                                W_rc1 = W_rc1 + OdbcDr("J304103")
                            Case "20"
                                W_rc2 = W_rc2 + OdbcDr("J304103")
                            Case "21"
                                W_rc3 = W_rc3 + OdbcDr("J304103")
                            Case "22"
                                W_rc4 = W_rc4 + OdbcDr("J304103")
                            Case "23"
                                W_rc5 = W_rc5 + OdbcDr("J304103")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300404")
                            Case "19"
                                W_rc1 = W_rc1 + OdbcDr("J304104")
                            Case "20"
                                W_rc2 = W_rc2 + OdbcDr("J304104")
                            Case "21"
                                W_rc3 = W_rc3 + OdbcDr("J304104")
                            Case "22"
                                W_rc4 = W_rc4 + OdbcDr("J304104")
                            Case "23"
                                W_rc5 = W_rc5 + OdbcDr("J304104")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300405")
                            Case "19"
                                W_rc1 = W_rc1 + OdbcDr("J304105")
                            Case "20"
                                W_rc2 = W_rc2 + OdbcDr("J304105")
                            Case "21"
                                W_rc3 = W_rc3 + OdbcDr("J304105")
                            Case "22"
                                W_rc4 = W_rc4 + OdbcDr("J304105")
                            Case "23"
                                W_rc5 = W_rc5 + OdbcDr("J304105")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300406")
                            Case "19"
                                W_rc1 = W_rc1 + OdbcDr("J304106")
                            Case "20"
                                W_rc2 = W_rc2 + OdbcDr("J304106")
                            Case "21"
                                W_rc3 = W_rc3 + OdbcDr("J304106")
                            Case "22"
                                W_rc4 = W_rc4 + OdbcDr("J304106")
                            Case "23"
                                W_rc5 = W_rc5 + OdbcDr("J304106")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300407")
                            Case "19"
                                W_rc1 = W_rc1 + OdbcDr("J304107")
                            Case "20"
                                W_rc2 = W_rc2 + OdbcDr("J304107")
                            Case "21"
                                W_rc3 = W_rc3 + OdbcDr("J304107")
                            Case "22"
                                W_rc4 = W_rc4 + OdbcDr("J304107")
                            Case "23"
                                W_rc5 = W_rc5 + OdbcDr("J304107")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300408")
                            Case "19"
                                W_rc1 = W_rc1 + OdbcDr("J304108")
                            Case "20"
                                W_rc2 = W_rc2 + OdbcDr("J304108")
                            Case "21"
                                W_rc3 = W_rc3 + OdbcDr("J304108")
                            Case "22"
                                W_rc4 = W_rc4 + OdbcDr("J304108")
                            Case "23"
                                W_rc5 = W_rc5 + OdbcDr("J304108")
                            Case Else
                        End Select
                        Select Case OdbcDr("J300409")
                            Case "19"
                                W_rc1 = W_rc1 + OdbcDr("J304109")
                            Case "20"
                                W_rc2 = W_rc2 + OdbcDr("J304109")
                            Case "21"
                                W_rc3 = W_rc3 + OdbcDr("J304109")
                            Case "22"
                                W_rc4 = W_rc4 + OdbcDr("J304109")
                            Case "23"
                                W_rc5 = W_rc5 + OdbcDr("J304109")
                            Case Else
                        End Select
                        ' Added once per DIV 01 row, outside the slot checks.
                        S_lzni = S_lzni + OdbcDr("J3215")

                    End If

                Loop

                ' Sums are formed only after all rows are read. For example, W_F1=100, W_F2=50,
                ' W_C1=10 and S_zni=5, with all other parts 0, gives W_zni=165. W_T1 is left out
                ' of this sum.
                W_zni = W_F1 + W_F2 + W_C1 + W_C2 + W_C3 + W_C4 + W_C5 + W_C6 + S_zni
                ' For example, W_O1=300, W_P1=20 and W_J2=7 give W_tnk=327. S_seiho stays outside
                ' this figure.
                W_tnk = W_O1 + W_P1 + W_J1 + W_J2 + W_J3 + W_J4 + W_J5
                ' W_rc5 (code "23") is part of this sum, but S_lzni (J3215 for DIV 01) is not.
                W_lf1 = W_rf1 + W_rf2 + W_rc1 + W_rc2 + W_rc3 + W_rc4 + W_rc5

                ' One UPDATE writes all 29 values. Each Decimal is turned into text by string
                ' concatenation, in the same order as the variables above. The column numbers skip
                ' some values, for example JB0074, JB0083 to JB0090 and JB0094, and those columns
                ' are not touched.
                SqlSt2 = "Update JB05000 Set"
                SqlSt2 = SqlSt2 & " JB0071 =" & W_zni
                SqlSt2 = SqlSt2 & ",JB0072 =" & W_F1
                SqlSt2 = SqlSt2 & ",JB0073 =" & W_F2
                SqlSt2 = SqlSt2 & ",JB0075 =" & W_C1
                SqlSt2 = SqlSt2 & ",JB0076 =" & W_C2
                SqlSt2 = SqlSt2 & ",JB0077 =" & W_C3
                SqlSt2 = SqlSt2 & ",JB0078 =" & W_C4
                SqlSt2 = SqlSt2 & ",JB0079 =" & W_C5
                SqlSt2 = SqlSt2 & ",JB0080 =" & W_C6
                SqlSt2 = SqlSt2 & ",JB0081 =" & W_T1
                SqlSt2 = SqlSt2 & ",JB0082 =" & S_zni
                SqlSt2 = SqlSt2 & ",JB0091 =" & W_tnk
                SqlSt2 = SqlSt2 & ",JB0092 =" & W_O1
                SqlSt2 = SqlSt2 & ",JB0093 =" & W_P1
                SqlSt2 = SqlSt2 & ",JB0095 =" & W_J1
                SqlSt2 = SqlSt2 & ",JB0096 =" & W_J2
                SqlSt2 = SqlSt2 & ",JB0097 =" & W_J3
                SqlSt2 = SqlSt2 & ",JB0098 =" & W_J4
                SqlSt2 = SqlSt2 & ",JB0099 =" & W_J5
                SqlSt2 = SqlSt2 & ",JB0101 =" & S_seiho
                SqlSt2 = SqlSt2 & ",JB0111 =" & W_lf1
                SqlSt2 = SqlSt2 & ",JB0112 =" & W_rf1
                SqlSt2 = SqlSt2 & ",JB0113 =" & W_rf2
                SqlSt2 = SqlSt2 & ",JB0115 =" & W_rc1
                SqlSt2 = SqlSt2 & ",JB0116 =" & W_rc2
                SqlSt2 = SqlSt2 & ",JB0117 =" & W_rc3
                SqlSt2 = SqlSt2 & ",JB0118 =" & W_rc4
                SqlSt2 = SqlSt2 & ",JB0119 =" & W_rc5
                SqlSt2 = SqlSt2 & ",JB0121 =" & S_lzni
                ' Targets only the row whose CHKKEY equals gchkkey. If no such row exists, the
                ' UPDATE changes nothing and raises no error, so the totals are lost without
                ' notice.
                SqlSt2 = SqlSt2 & " Where CHKKEY ='" & gchkkey & "'"
                SqlSt2 = SqlSt2 & ";"

                ' Runs while the reader from the SELECT has not yet been disposed. The disposal
                ' only happens in the Finally block.
                db.ExecuteSql(SqlSt2)

            End If

            ' Reached both after the update and when no rows matched, so True does not show
            ' whether anything was written.
            RtnFlag = True

        Catch ex As Exception
            ' Rethrows any failure from the query, from reading a column, from adding the values
            ' or from the update. The method name is put before the message, and the original
            ' exception is kept as the inner exception.
            Throw New Exception("JB51集4 " & ex.Message, ex)

        Finally
            ' The reader is Nothing here only if ExecuteSql2 failed before returning one.
            ' Otherwise it is always disposed.
            If OdbcDr IsNot Nothing Then
                OdbcDr.Dispose()
            End If

        End Try

        ' The return value can only be True, because every failure path leaves the function by the
        ' Throw above.
        Return RtnFlag

    End Function

End Class
