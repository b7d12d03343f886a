Partial Public Class FPDCLASSjcsv

    Function JY060112ZCV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        'データ作成(JY060112ZCV)

        Dim dbRead As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wk As String = ""
        Dim flg As Boolean = False ' ﾌｧｲﾙﾌﾗｸﾞ
        Dim i_cnt As Integer = 0

        sql = "SELECT "
        sql += " tb1.TCD As tb1_TCD"
        sql += ",tb1.NENDO As tb1_NENDO"
        sql += ",tb1.HCD As tb1_HCD"
        sql += ",tb1.J204001 As tb1_J204001"
        sql += ",tb1.J204401 As tb1_J204401"
        sql += ",tb1.J204101 As tb1_J204101"
        sql += ",tb1.J204501 As tb1_J204501"
        sql += ",tb1.J234101 As tb1_J234101"
        sql += ",tb1.J234501 As tb1_J234501"
        sql += ",tb1.J264101 As tb1_J264101"
        sql += ",tb1.J264501 As tb1_J264501"
        sql += ",tb1.J204002 As tb1_J204002"
        sql += ",tb1.J204402 As tb1_J204402"
        sql += ",tb1.J204102 As tb1_J204102"
        sql += ",tb1.J204502 As tb1_J204502"
        sql += ",tb1.J234102 As tb1_J234102"
        sql += ",tb1.J234502 As tb1_J234502"
        sql += ",tb1.J264102 As tb1_J264102"
        sql += ",tb1.J264502 As tb1_J264502"
        sql += ",tb1.J204003 As tb1_J204003"
        sql += ",tb1.J204403 As tb1_J204403"
        sql += ",tb1.J204103 As tb1_J204103"
        sql += ",tb1.J204503 As tb1_J204503"
        sql += ",tb1.J234103 As tb1_J234103"
        sql += ",tb1.J234503 As tb1_J234503"
        sql += ",tb1.J264103 As tb1_J264103"
        sql += ",tb1.J264503 As tb1_J264503"
        sql += ",tb1.J204004 As tb1_J204004"
        sql += ",tb1.J204404 As tb1_J204404"
        sql += ",tb1.J204104 As tb1_J204104"
        sql += ",tb1.J204504 As tb1_J204504"
        sql += ",tb1.J234104 As tb1_J234104"
        sql += ",tb1.J234504 As tb1_J234504"
        sql += ",tb1.J264104 As tb1_J264104"
        sql += ",tb1.J264504 As tb1_J264504"
        sql += ",tb1.J204005 As tb1_J204005"
        sql += ",tb1.J204405 As tb1_J204405"
        sql += ",tb1.J204105 As tb1_J204105"
        sql += ",tb1.J204505 As tb1_J204505"
        sql += ",tb1.J234105 As tb1_J234105"
        sql += ",tb1.J234505 As tb1_J234505"
        sql += ",tb1.J264105 As tb1_J264105"
        sql += ",tb1.J264505 As tb1_J264505"
        sql += ",tb1.J204006 As tb1_J204006"
        sql += ",tb1.J204406 As tb1_J204406"
        sql += ",tb1.J204106 As tb1_J204106"
        sql += ",tb1.J204506 As tb1_J204506"
        sql += ",tb1.J234106 As tb1_J234106"
        sql += ",tb1.J234506 As tb1_J234506"
        sql += ",tb1.J264106 As tb1_J264106"
        sql += ",tb1.J264506 As tb1_J264506"
        sql += ",tb1.J204007 As tb1_J204007"
        sql += ",tb1.J204407 As tb1_J204407"
        sql += ",tb1.J204107 As tb1_J204107"
        sql += ",tb1.J204507 As tb1_J204507"
        sql += ",tb1.J234107 As tb1_J234107"
        sql += ",tb1.J234507 As tb1_J234507"
        sql += ",tb1.J264107 As tb1_J264107"
        sql += ",tb1.J264507 As tb1_J264507"
        sql += ",tb1.J204008 As tb1_J204008"
        sql += ",tb1.J204408 As tb1_J204408"
        sql += ",tb1.J204108 As tb1_J204108"
        sql += ",tb1.J204508 As tb1_J204508"
        sql += ",tb1.J234108 As tb1_J234108"
        sql += ",tb1.J234508 As tb1_J234508"
        sql += ",tb1.J264108 As tb1_J264108"
        sql += ",tb1.J264508 As tb1_J264508"
        sql += ",tb1.J204009 As tb1_J204009"
        sql += ",tb1.J204409 As tb1_J204409"
        sql += ",tb1.J204109 As tb1_J204109"
        sql += ",tb1.J204509 As tb1_J204509"
        sql += ",tb1.J234109 As tb1_J234109"
        sql += ",tb1.J234509 As tb1_J234509"
        sql += ",tb1.J264109 As tb1_J264109"
        sql += ",tb1.J264509 As tb1_J264509"
        sql += ",tb1.J2201 As tb1_J2201"
        sql += ",tb1.J2205 As tb1_J2205"
        sql += ",tb1.J2501 As tb1_J2501"
        sql += ",tb1.J2505 As tb1_J2505"
        sql += ",tb1.J2801 As tb1_J2801"
        sql += ",tb1.J2805 As tb1_J2805"
        sql += " from JISY07011 As tb1 "
        sql += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                " and " & _
                " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " & _
                " and " & _
                " (" & _
                "(tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " & _
                " and " & _
                " " & g選択 & "=0 or " & _
                " (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                " and " & _
                " HCD=tb1.HCD)=1 " & _
                " and " & _
                " " & g選択 & "=1)" & _
                ")" & _
                " and tb1.HCD between 300 and 887 " & _
                " and " & _
                " tb1.DIV=07 "
        sql += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        Dim bRtn As Boolean = False


        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932) '文字コード指定
        Dim sw As New System.IO.StreamWriter(pPATH, False, enc)
        flg = True  'ﾌｧｲﾙ書込中
        Try

            'ﾍｯﾀﾞ書込み
            Dim wHEAD As String = ""
            wHEAD += """年度"""
            wHEAD += ",""保険者番号"""
            wHEAD += ",""保険者名"""
            wHEAD += ",""J2040"""
            wHEAD += ",""J2044"""
            wHEAD += ",""J2041"""
            wHEAD += ",""J2045"""
            wHEAD += ",""J2341"""
            wHEAD += ",""J2345"""
            wHEAD += ",""J2641"""
            wHEAD += ",""J2645"""
            wHEAD += ",""J2050"""
            wHEAD += ",""J2054"""
            wHEAD += ",""J2051"""
            wHEAD += ",""J2055"""
            wHEAD += ",""J2351"""
            wHEAD += ",""J2355"""
            wHEAD += ",""J2651"""
            wHEAD += ",""J2655"""
            wHEAD += ",""J2060"""
            wHEAD += ",""J2064"""
            wHEAD += ",""J2061"""
            wHEAD += ",""J2065"""
            wHEAD += ",""J2361"""
            wHEAD += ",""J2365"""
            wHEAD += ",""J2661"""
            wHEAD += ",""J2665"""
            wHEAD += ",""J2070"""
            wHEAD += ",""J2074"""
            wHEAD += ",""J2071"""
            wHEAD += ",""J2075"""
            wHEAD += ",""J2371"""
            wHEAD += ",""J2375"""
            wHEAD += ",""J2671"""
            wHEAD += ",""J2675"""
            wHEAD += ",""J2080"""
            wHEAD += ",""J2084"""
            wHEAD += ",""J2081"""
            wHEAD += ",""J2085"""
            wHEAD += ",""J2381"""
            wHEAD += ",""J2385"""
            wHEAD += ",""J2681"""
            wHEAD += ",""J2685"""
            wHEAD += ",""J2090"""
            wHEAD += ",""J2094"""
            wHEAD += ",""J2091"""
            wHEAD += ",""J2095"""
            wHEAD += ",""J2391"""
            wHEAD += ",""J2395"""
            wHEAD += ",""J2691"""
            wHEAD += ",""J2695"""
            wHEAD += ",""J2100"""
            wHEAD += ",""J2104"""
            wHEAD += ",""J2101"""
            wHEAD += ",""J2105"""
            wHEAD += ",""J2401"""
            wHEAD += ",""J2405"""
            wHEAD += ",""J2701"""
            wHEAD += ",""J2705"""
            wHEAD += ",""J2110"""
            wHEAD += ",""J2114"""
            wHEAD += ",""J2111"""
            wHEAD += ",""J2115"""
            wHEAD += ",""J2411"""
            wHEAD += ",""J2415"""
            wHEAD += ",""J2711"""
            wHEAD += ",""J2715"""
            wHEAD += ",""J2120"""
            wHEAD += ",""J2124"""
            wHEAD += ",""J2121"""
            wHEAD += ",""J2125"""
            wHEAD += ",""J2421"""
            wHEAD += ",""J2425"""
            wHEAD += ",""J2721"""
            wHEAD += ",""J2725"""
            wHEAD += ",""J2201"""
            wHEAD += ",""J2205"""
            wHEAD += ",""J2501"""
            wHEAD += ",""J2505"""
            wHEAD += ",""J2801"""
            wHEAD += ",""J2805"""

            sw.WriteLine(wHEAD)


            dbRead = DBJ.ExecuteSql2(sql, -1)

            'ﾃﾞｰﾀ読込み
            If dbRead.HasRows() = True Then
                While dbRead.Read()

                    wk = ""
                    '**.年度
                    wk = wk & """" & GetWareki2(dbRead("tb1_NENDO"), "ggJJ年度") & """"
                    '**.保険者番号
                    wk = wk & "," & Val(dbRead("tb1_HCD")).ToString("000")
                    '**.保険者名
                    wk = wk & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & dbRead("tb1_TCD") & " AND " & "HCD" & "=" & dbRead("tb1_HCD")) <> "", """" & Refer("保険者マスタ", "HNM", "TCD=" & dbRead("tb1_TCD") & " AND " & "HCD" & "=" & dbRead("tb1_HCD")) & """", "")
                    '**.J2040
                    wk = wk & "," & If(dbRead("tb1_J204001") <> "", """" & dbRead("tb1_J204001") & """", "")
                    '**.J2044
                    wk = wk & "," & (Fix(Decimal.Parse(dbRead("tb1_J204401")) * 10000) / 10000).ToString("0.0000")
                    '**.J2041
                    wk = wk & "," & dbRead("tb1_J204101")
                    '**.J2045
                    wk = wk & "," & dbRead("tb1_J204501")
                    '**.J2341
                    wk = wk & "," & dbRead("tb1_J234101")
                    '**.J2345
                    wk = wk & "," & dbRead("tb1_J234501")
                    '**.J2641
                    wk = wk & "," & dbRead("tb1_J264101")
                    '**.J2645
                    wk = wk & "," & dbRead("tb1_J264501")
                    '**.J2050
                    wk = wk & "," & If(dbRead("tb1_J204002") <> "", """" & dbRead("tb1_J204002") & """", "")
                    '**.J2054
                    wk = wk & "," & (Fix(Decimal.Parse(dbRead("tb1_J204402")) * 10000) / 10000).ToString("0.0000")
                    '**.J2051
                    wk = wk & "," & dbRead("tb1_J204102")
                    '**.J2055
                    wk = wk & "," & dbRead("tb1_J204502")
                    '**.J2351
                    wk = wk & "," & dbRead("tb1_J234102")
                    '**.J2355
                    wk = wk & "," & dbRead("tb1_J234502")
                    '**.J2651
                    wk = wk & "," & dbRead("tb1_J264102")
                    '**.J2655
                    wk = wk & "," & dbRead("tb1_J264502")
                    '**.J2060
                    wk = wk & "," & If(dbRead("tb1_J204003") <> "", """" & dbRead("tb1_J204003") & """", "")
                    '**.J2064
                    wk = wk & "," & (Fix(Decimal.Parse(dbRead("tb1_J204403")) * 10000) / 10000).ToString("0.0000")
                    '**.J2061
                    wk = wk & "," & dbRead("tb1_J204103")
                    '**.J2065
                    wk = wk & "," & dbRead("tb1_J204503")
                    '**.J2361
                    wk = wk & "," & dbRead("tb1_J234103")
                    '**.J2365
                    wk = wk & "," & dbRead("tb1_J234503")
                    '**.J2661
                    wk = wk & "," & dbRead("tb1_J264103")
                    '**.J2665
                    wk = wk & "," & dbRead("tb1_J264503")
                    '**.J2070
                    wk = wk & "," & If(dbRead("tb1_J204004") <> "", """" & dbRead("tb1_J204004") & """", "")
                    '**.J2074
                    wk = wk & "," & (Fix(Decimal.Parse(dbRead("tb1_J204404")) * 10000) / 10000).ToString("0.0000")
                    '**.J2071
                    wk = wk & "," & dbRead("tb1_J204104")
                    '**.J2075
                    wk = wk & "," & dbRead("tb1_J204504")
                    '**.J2371
                    wk = wk & "," & dbRead("tb1_J234104")
                    '**.J2375
                    wk = wk & "," & dbRead("tb1_J234504")
                    '**.J2671
                    wk = wk & "," & dbRead("tb1_J264104")
                    '**.J2675
                    wk = wk & "," & dbRead("tb1_J264504")
                    '**.J2080
                    wk = wk & "," & If(dbRead("tb1_J204005") <> "", """" & dbRead("tb1_J204005") & """", "")
                    '**.J2084
                    wk = wk & "," & (Fix(Decimal.Parse(dbRead("tb1_J204405")) * 10000) / 10000).ToString("0.0000")
                    '**.J2081
                    wk = wk & "," & dbRead("tb1_J204105")
                    '**.J2085
                    wk = wk & "," & dbRead("tb1_J204505")
                    '**.J2381
                    wk = wk & "," & dbRead("tb1_J234105")
                    '**.J2385
                    wk = wk & "," & dbRead("tb1_J234505")
                    '**.J2681
                    wk = wk & "," & dbRead("tb1_J264105")
                    '**.J2685
                    wk = wk & "," & dbRead("tb1_J264505")
                    '**.J2090
                    wk = wk & "," & If(dbRead("tb1_J204006") <> "", """" & dbRead("tb1_J204006") & """", "")
                    '**.J2094
                    wk = wk & "," & (Fix(Decimal.Parse(dbRead("tb1_J204406")) * 10000) / 10000).ToString("0.0000")
                    '**.J2091
                    wk = wk & "," & dbRead("tb1_J204106")
                    '**.J2095
                    wk = wk & "," & dbRead("tb1_J204506")
                    '**.J2391
                    wk = wk & "," & dbRead("tb1_J234106")
                    '**.J2395
                    wk = wk & "," & dbRead("tb1_J234506")
                    '**.J2691
                    wk = wk & "," & dbRead("tb1_J264106")
                    '**.J2695
                    wk = wk & "," & dbRead("tb1_J264506")
                    '**.J2100
                    wk = wk & "," & If(dbRead("tb1_J204007") <> "", """" & dbRead("tb1_J204007") & """", "")
                    '**.J2104
                    wk = wk & "," & (Fix(Decimal.Parse(dbRead("tb1_J204407")) * 10000) / 10000).ToString("0.0000")
                    '**.J2101
                    wk = wk & "," & dbRead("tb1_J204107")
                    '**.J2105
                    wk = wk & "," & dbRead("tb1_J204507")
                    '**.J2401
                    wk = wk & "," & dbRead("tb1_J234107")
                    '**.J2405
                    wk = wk & "," & dbRead("tb1_J234507")
                    '**.J2701
                    wk = wk & "," & dbRead("tb1_J264107")
                    '**.J2705
                    wk = wk & "," & dbRead("tb1_J264507")
                    '**.J2110
                    wk = wk & "," & If(dbRead("tb1_J204008") <> "", """" & dbRead("tb1_J204008") & """", "")
                    '**.J2114
                    wk = wk & "," & (Fix(Decimal.Parse(dbRead("tb1_J204408")) * 10000) / 10000).ToString("0.0000")
                    '**.J2111
                    wk = wk & "," & dbRead("tb1_J204108")
                    '**.J2115
                    wk = wk & "," & dbRead("tb1_J204508")
                    '**.J2411
                    wk = wk & "," & dbRead("tb1_J234108")
                    '**.J2415
                    wk = wk & "," & dbRead("tb1_J234508")
                    '**.J2711
                    wk = wk & "," & dbRead("tb1_J264108")
                    '**.J2715
                    wk = wk & "," & dbRead("tb1_J264508")
                    '**.J2120
                    wk = wk & "," & If(dbRead("tb1_J204009") <> "", """" & dbRead("tb1_J204009") & """", "")
                    '**.J2124
                    wk = wk & "," & (Fix(Decimal.Parse(dbRead("tb1_J204409")) * 10000) / 10000).ToString("0.0000")
                    '**.J2121
                    wk = wk & "," & dbRead("tb1_J204109")
                    '**.J2125
                    wk = wk & "," & dbRead("tb1_J204509")
                    '**.J2421
                    wk = wk & "," & dbRead("tb1_J234109")
                    '**.J2425
                    wk = wk & "," & dbRead("tb1_J234509")
                    '**.J2721
                    wk = wk & "," & dbRead("tb1_J264109")
                    '**.J2725
                    wk = wk & "," & dbRead("tb1_J264509")
                    '**.J2201
                    wk = wk & "," & dbRead("tb1_J2201")
                    '**.J2205
                    wk = wk & "," & dbRead("tb1_J2205")
                    '**.J2501
                    wk = wk & "," & dbRead("tb1_J2501")
                    '**.J2505
                    wk = wk & "," & dbRead("tb1_J2505")
                    '**.J2801
                    wk = wk & "," & dbRead("tb1_J2801")
                    '**.J2805
                    wk = wk & "," & dbRead("tb1_J2805")

                    sw.WriteLine(CNM_CUT(wk))

                    i_cnt += 1
                End While
            End If

            sw.Close()
            flg = False  'ﾌｧｲﾙ書込終了
        Catch ex As Exception

            Throw New Exception("JY060112ZCV " & ex.Message, ex)

        Finally

            ''ﾌｧｲﾙが開かれている場合
            If flg = True Then
                sw.Close()
            End If
            '!!! 未実施のとき
            If i_cnt = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += i_cnt
            End If

            If dbRead IsNot Nothing Then
                dbRead.Dispose()
            End If
        End Try

        bRtn = True '処理が終了したこと

        Return bRtn

    End Function


End Class
