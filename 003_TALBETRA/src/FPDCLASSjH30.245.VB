Option Explicit On

Partial Public Class FPDCLASSjH30

    Public Function DJIY08032F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        DJIY08032F12 = False
        Try
            If JISYFDW2 Is Nothing Then : DJIY08032F12 = False : Exit Function : End If

            Dim SQLstr As String = ""
            Dim wk_ROOP As Integer
            '事業所分
            For wk_ROOP = 10 To 16
                For I As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    If JISYFDW2(0, I) Is Nothing OrElse JISYFDW2(0, I) = "" Then Exit For

                    Dim wkYYYMM As String
                    wkYYYMM = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"

                    Dim wk_NENDO As String
                    wk_NENDO = Date.Parse(wkYYYMM.Substring(0, 4) & "/" & wkYYYMM.Substring(4, 2) & "/" & wkYYYMM.Substring(6, 2))
                    If JISYFDW2(7, I) = "Y08032F" And JISYFDW2(3, I) = "03" And (wk_NENDO >= g開始年度 And wk_NENDO <= g終了年度) Then

                        Dim wk_TCD As String
                        Dim wk_No As String
                        Dim wk_CHKKEY As String
                        wk_TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        wk_No = wk_ROOP
                        wk_CHKKEY = Date.Parse(wk_NENDO).ToString("yyyy") & "000000" & wk_TCD & JISYFDW2(2, I) & Integer.Parse(wk_No).ToString("00")
                        If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") Then
                            Dim wkJIGYOUMEI11() As String
                            wkJIGYOUMEI11 = {JISYFDW2(8, I), JISYFDW2(9, I), JISYFDW2(10, I), JISYFDW2(11, I), JISYFDW2(12, I), JISYFDW2(13, I), JISYFDW2(14, I), JISYFDW2(15, I), JISYFDW2(16, I), JISYFDW2(17, I),
                                             JISYFDW2(18, I), JISYFDW2(19, I), JISYFDW2(20, I), JISYFDW2(21, I), JISYFDW2(22, I), JISYFDW2(23, I), JISYFDW2(24, I), JISYFDW2(25, I), JISYFDW2(26, I), JISYFDW2(27, I),
                                             JISYFDW2(28, I), JISYFDW2(29, I), JISYFDW2(30, I), JISYFDW2(31, I), JISYFDW2(32, I), JISYFDW2(33, I), JISYFDW2(34, I), JISYFDW2(35, I), JISYFDW2(36, I), JISYFDW2(37, I),
                                             JISYFDW2(38, I), JISYFDW2(39, I), JISYFDW2(40, I), JISYFDW2(41, I), JISYFDW2(42, I), JISYFDW2(43, I), JISYFDW2(44, I), JISYFDW2(45, I), JISYFDW2(46, I), JISYFDW2(47, I),
                                             JISYFDW2(48, I), JISYFDW2(49, I), JISYFDW2(50, I), JISYFDW2(51, I), JISYFDW2(52, I), JISYFDW2(53, I), JISYFDW2(54, I), JISYFDW2(55, I), JISYFDW2(56, I), JISYFDW2(57, I),
                                             JISYFDW2(58, I), JISYFDW2(59, I), JISYFDW2(60, I), JISYFDW2(61, I), JISYFDW2(62, I), JISYFDW2(63, I), JISYFDW2(64, I), JISYFDW2(65, I), JISYFDW2(66, I), JISYFDW2(67, I),
                                             JISYFDW2(68, I), JISYFDW2(69, I), JISYFDW2(70, I), JISYFDW2(71, I), JISYFDW2(72, I), JISYFDW2(73, I), JISYFDW2(74, I), JISYFDW2(75, I), JISYFDW2(76, I), JISYFDW2(77, I),
                                             JISYFDW2(78, I), JISYFDW2(79, I), JISYFDW2(80, I), JISYFDW2(81, I), JISYFDW2(82, I), JISYFDW2(83, I), JISYFDW2(84, I), JISYFDW2(85, I), JISYFDW2(86, I), JISYFDW2(87, I)}

                            Dim wkJIGYOUMEI1 As String
                            wkJIGYOUMEI1 = If(wk_No = 10, wkJIGYOUMEI11(0), If(wk_No = 11, wkJIGYOUMEI11(10), If(wk_No = 12, wkJIGYOUMEI11(20), If(wk_No = 13, wkJIGYOUMEI11(30), If(wk_No = 14, wkJIGYOUMEI11(40), If(wk_No = 15, wkJIGYOUMEI11(50), If(wk_No = 16, wkJIGYOUMEI11(60), " ")))))))

                            SQLstr = ""
                            SQLstr &= "UPDATE JISY08F211"
                            SQLstr &= "   SET "
                            SQLstr &= "NENDO = '" & wk_NENDO & "'"
                            SQLstr &= ",TUKI = null"    '固定項目　集計月
                            SQLstr &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            SQLstr &= ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                            SQLstr &= ",DIV = " & wk_ROOP
                            SQLstr &= ",CHKKEY = '" & wk_CHKKEY.Replace("'", "''") & "'"
                            SQLstr &= ",J0001 = '" & If(wk_No = 10, wkJIGYOUMEI11(0), If(wk_No = 11, wkJIGYOUMEI11(10), If(wk_No = 12, wkJIGYOUMEI11(20), If(wk_No = 13, wkJIGYOUMEI11(30), If(wk_No = 14, wkJIGYOUMEI11(40), If(wk_No = 15, wkJIGYOUMEI11(50), If(wk_No = 16, wkJIGYOUMEI11(60), " "))))))).Trim.Replace("'", "''") & "'"

                            SQLstr &= ",J0002 = '" & If(wkJIGYOUMEI1.Trim = "", "", wkJIGYOUMEI1.Substring(0, 2).Trim).Replace("'", "''") & "'"

                            SQLstr &= ",J0003 = '" & If(wkJIGYOUMEI1.Trim = "", "", wkJIGYOUMEI1.Substring(2, 2).Trim).Replace("'", "''") & "'"

                            SQLstr &= ",J0004 = '" & If(wkJIGYOUMEI1.Trim = "", "", wkJIGYOUMEI1.Substring(4, 2).Trim).Replace("'", "''") & "'"

                            If wkYYYMM.Trim <> "" And wkJIGYOUMEI1.Trim <> "" Then        '2019/03/15
                                SQLstr &= ",J0010 = '" & (Refer("附表事業名", "中名称", "NENDO='" &
                                                wk_NENDO & "' AND 区分=2 AND CD='" &
                                                wkJIGYOUMEI1.Replace("'", "''") & "'") & "").Replace("'", "''") & "'"
                            Else
                                SQLstr &= ",J0010 = ''"
                            End If
                            SQLstr &= ",J0011 = " & If(wk_No = 10, Val(wkJIGYOUMEI11(1)), If(wk_No = 11, Val(wkJIGYOUMEI11(11)), If(wk_No = 12, Val(wkJIGYOUMEI11(21)), If(wk_No = 13, Val(wkJIGYOUMEI11(31)), If(wk_No = 14, Val(wkJIGYOUMEI11(41)), If(wk_No = 15, Val(wkJIGYOUMEI11(51)), If(wk_No = 16, Val(wkJIGYOUMEI11(61)), 0)))))))
                            SQLstr &= ",J0012 = " & If(wk_No = 10, Val(wkJIGYOUMEI11(2)), If(wk_No = 11, Val(wkJIGYOUMEI11(12)), If(wk_No = 12, Val(wkJIGYOUMEI11(22)), If(wk_No = 13, Val(wkJIGYOUMEI11(32)), If(wk_No = 14, Val(wkJIGYOUMEI11(42)), If(wk_No = 15, Val(wkJIGYOUMEI11(52)), If(wk_No = 16, Val(wkJIGYOUMEI11(62)), 0)))))))
                            SQLstr &= ",J0013 = " & If(wk_No = 10, Val(wkJIGYOUMEI11(3)), If(wk_No = 11, Val(wkJIGYOUMEI11(13)), If(wk_No = 12, Val(wkJIGYOUMEI11(23)), If(wk_No = 13, Val(wkJIGYOUMEI11(33)), If(wk_No = 14, Val(wkJIGYOUMEI11(43)), If(wk_No = 15, Val(wkJIGYOUMEI11(53)), If(wk_No = 16, Val(wkJIGYOUMEI11(63)), 0)))))))
                            SQLstr &= ",J0014 = " & If(wk_No = 10, Val(wkJIGYOUMEI11(4)), If(wk_No = 11, Val(wkJIGYOUMEI11(14)), If(wk_No = 12, Val(wkJIGYOUMEI11(24)), If(wk_No = 13, Val(wkJIGYOUMEI11(34)), If(wk_No = 14, Val(wkJIGYOUMEI11(44)), If(wk_No = 15, Val(wkJIGYOUMEI11(54)), If(wk_No = 16, Val(wkJIGYOUMEI11(64)), 0)))))))
                            SQLstr &= ",J0015 = " & If(wk_No = 10, Val(wkJIGYOUMEI11(5)), If(wk_No = 11, Val(wkJIGYOUMEI11(15)), If(wk_No = 12, Val(wkJIGYOUMEI11(25)), If(wk_No = 13, Val(wkJIGYOUMEI11(35)), If(wk_No = 14, Val(wkJIGYOUMEI11(45)), If(wk_No = 15, Val(wkJIGYOUMEI11(55)), If(wk_No = 16, Val(wkJIGYOUMEI11(65)), 0)))))))
                            SQLstr &= ",J0016 = " & If(wk_No = 10, Val(wkJIGYOUMEI11(6)), If(wk_No = 11, Val(wkJIGYOUMEI11(16)), If(wk_No = 12, Val(wkJIGYOUMEI11(26)), If(wk_No = 13, Val(wkJIGYOUMEI11(36)), If(wk_No = 14, Val(wkJIGYOUMEI11(46)), If(wk_No = 15, Val(wkJIGYOUMEI11(56)), If(wk_No = 16, Val(wkJIGYOUMEI11(66)), 0)))))))
                            SQLstr &= ",J0017 = " & If(wk_No = 10, Val(wkJIGYOUMEI11(7)) / 100000, If(wk_No = 11, Val(wkJIGYOUMEI11(17)) / 100000, If(wk_No = 12, Val(wkJIGYOUMEI11(27)) / 100000, If(wk_No = 13, Val(wkJIGYOUMEI11(37)) / 100000, If(wk_No = 14, Val(wkJIGYOUMEI11(47)) / 100000, If(wk_No = 15, Val(wkJIGYOUMEI11(57)) / 100000, If(wk_No = 16, Val(wkJIGYOUMEI11(67)) / 100000, 0)))))))
                            SQLstr &= ",J0018 = " & If(wk_No = 10, Val(wkJIGYOUMEI11(8)), If(wk_No = 11, Val(wkJIGYOUMEI11(18)), If(wk_No = 12, Val(wkJIGYOUMEI11(28)), If(wk_No = 13, Val(wkJIGYOUMEI11(38)), If(wk_No = 14, Val(wkJIGYOUMEI11(48)), If(wk_No = 15, Val(wkJIGYOUMEI11(58)), If(wk_No = 16, Val(wkJIGYOUMEI11(68)), 0)))))))
                            SQLstr &= ",J0019 = " & If(wk_No = 10, Val(wkJIGYOUMEI11(9)), If(wk_No = 11, Val(wkJIGYOUMEI11(19)), If(wk_No = 12, Val(wkJIGYOUMEI11(29)), If(wk_No = 13, Val(wkJIGYOUMEI11(39)), If(wk_No = 14, Val(wkJIGYOUMEI11(49)), If(wk_No = 15, Val(wkJIGYOUMEI11(59)), If(wk_No = 16, Val(wkJIGYOUMEI11(69)), 0)))))))
                            SQLstr &= ",SEL = 0"
                            SQLstr &= ",CDATE = '" & Date.Today & "'"
                            SQLstr &= " WHERE "
                            SQLstr &= "CHKKEY = '" & wk_CHKKEY.Replace("'", "''") & "'"
                            If CInt(dbj.ExecuteSql5(SQLstr)) <= 0 Then
                                SQLstr = ""
                                SQLstr &= "Insert Into JISY08F211"
                                SQLstr &= "  ("
                                SQLstr &= "NENDO"
                                SQLstr &= ",TUKI"       '固定項目　集計月
                                SQLstr &= ",TCD"
                                SQLstr &= ",HCD"
                                SQLstr &= ",DIV"
                                SQLstr &= ",CHKKEY"
                                SQLstr &= ",J0001"
                                SQLstr &= ",J0002"
                                SQLstr &= ",J0003"
                                SQLstr &= ",J0004"
                                SQLstr &= ",J0010"
                                SQLstr &= ",J0011"
                                SQLstr &= ",J0012"
                                SQLstr &= ",J0013"
                                SQLstr &= ",J0014"
                                SQLstr &= ",J0015"
                                SQLstr &= ",J0016"
                                SQLstr &= ",J0017"
                                SQLstr &= ",J0018"
                                SQLstr &= ",J0019"
                                SQLstr &= ",SEL"
                                SQLstr &= ",CDATE"
                                SQLstr &= ") Values  ("
                                SQLstr &= " '" & wk_NENDO & "'"
                                SQLstr &= ", null"
                                SQLstr &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                SQLstr &= "," & Val(JISYFDW2(2, I)).ToString("000")
                                SQLstr &= "," & wk_ROOP
                                SQLstr &= ",'" & wk_CHKKEY.Replace("'", "''") & "'"
                                SQLstr &= ", '" & If(wk_No = 10, wkJIGYOUMEI11(0), If(wk_No = 11, wkJIGYOUMEI11(10), If(wk_No = 12, wkJIGYOUMEI11(20), If(wk_No = 13, wkJIGYOUMEI11(30), If(wk_No = 14, wkJIGYOUMEI11(40), If(wk_No = 15, wkJIGYOUMEI11(50), If(wk_No = 16, wkJIGYOUMEI11(60), " "))))))).Trim.Replace("'", "''") & "'"
                                SQLstr &= ",'" & If(wkJIGYOUMEI1.Trim = "", "", wkJIGYOUMEI1.Substring(0, 2).Trim).Replace("'", "''") & "'"
                                SQLstr &= ",'" & If(wkJIGYOUMEI1.Trim = "", "", wkJIGYOUMEI1.Substring(2, 2).Trim).Replace("'", "''") & "'"
                                SQLstr &= ",'" & If(wkJIGYOUMEI1.Trim = "", "", wkJIGYOUMEI1.Substring(4, 2).Trim).Replace("'", "''") & "'"
                                If wkYYYMM.Trim <> "" And wkJIGYOUMEI1.Trim <> "" Then      '2019/03/15
                                    SQLstr &= ", '" & (Refer("附表事業名", "中名称", "NENDO='" & wk_NENDO &
                                                "' AND 区分=2 AND CD='" & wkJIGYOUMEI1.Trim.Replace("'", "''") & "'") & "").Replace("'", "''") & "'"
                                Else
                                    SQLstr &= ",''"
                                End If
                                SQLstr &= "," & If(wk_No = 10, Val(wkJIGYOUMEI11(1)), If(wk_No = 11, Val(wkJIGYOUMEI11(11)), If(wk_No = 12, Val(wkJIGYOUMEI11(21)), If(wk_No = 13, Val(wkJIGYOUMEI11(31)), If(wk_No = 14, Val(wkJIGYOUMEI11(41)), If(wk_No = 15, Val(wkJIGYOUMEI11(51)), If(wk_No = 16, Val(wkJIGYOUMEI11(61)), 0)))))))
                                SQLstr &= "," & If(wk_No = 10, Val(wkJIGYOUMEI11(2)), If(wk_No = 11, Val(wkJIGYOUMEI11(12)), If(wk_No = 12, Val(wkJIGYOUMEI11(22)), If(wk_No = 13, Val(wkJIGYOUMEI11(32)), If(wk_No = 14, Val(wkJIGYOUMEI11(42)), If(wk_No = 15, Val(wkJIGYOUMEI11(52)), If(wk_No = 16, Val(wkJIGYOUMEI11(62)), 0)))))))
                                SQLstr &= "," & If(wk_No = 10, Val(wkJIGYOUMEI11(3)), If(wk_No = 11, Val(wkJIGYOUMEI11(13)), If(wk_No = 12, Val(wkJIGYOUMEI11(23)), If(wk_No = 13, Val(wkJIGYOUMEI11(33)), If(wk_No = 14, Val(wkJIGYOUMEI11(43)), If(wk_No = 15, Val(wkJIGYOUMEI11(53)), If(wk_No = 16, Val(wkJIGYOUMEI11(63)), 0)))))))
                                SQLstr &= "," & If(wk_No = 10, Val(wkJIGYOUMEI11(4)), If(wk_No = 11, Val(wkJIGYOUMEI11(14)), If(wk_No = 12, Val(wkJIGYOUMEI11(24)), If(wk_No = 13, Val(wkJIGYOUMEI11(34)), If(wk_No = 14, Val(wkJIGYOUMEI11(44)), If(wk_No = 15, Val(wkJIGYOUMEI11(54)), If(wk_No = 16, Val(wkJIGYOUMEI11(64)), 0)))))))
                                SQLstr &= "," & If(wk_No = 10, Val(wkJIGYOUMEI11(5)), If(wk_No = 11, Val(wkJIGYOUMEI11(15)), If(wk_No = 12, Val(wkJIGYOUMEI11(25)), If(wk_No = 13, Val(wkJIGYOUMEI11(35)), If(wk_No = 14, Val(wkJIGYOUMEI11(45)), If(wk_No = 15, Val(wkJIGYOUMEI11(55)), If(wk_No = 16, Val(wkJIGYOUMEI11(65)), 0)))))))
                                SQLstr &= "," & If(wk_No = 10, Val(wkJIGYOUMEI11(6)), If(wk_No = 11, Val(wkJIGYOUMEI11(16)), If(wk_No = 12, Val(wkJIGYOUMEI11(26)), If(wk_No = 13, Val(wkJIGYOUMEI11(36)), If(wk_No = 14, Val(wkJIGYOUMEI11(46)), If(wk_No = 15, Val(wkJIGYOUMEI11(56)), If(wk_No = 16, Val(wkJIGYOUMEI11(66)), 0)))))))
                                SQLstr &= "," & If(wk_No = 10, Val(wkJIGYOUMEI11(7)) / 100000, If(wk_No = 11, Val(wkJIGYOUMEI11(17)) / 100000, If(wk_No = 12, Val(wkJIGYOUMEI11(27)) / 100000, If(wk_No = 13, Val(wkJIGYOUMEI11(37)) / 100000, If(wk_No = 14, Val(wkJIGYOUMEI11(47)) / 100000, If(wk_No = 15, Val(wkJIGYOUMEI11(57)) / 100000, If(wk_No = 16, Val(wkJIGYOUMEI11(67)) / 100000, 0)))))))
                                SQLstr &= "," & If(wk_No = 10, Val(wkJIGYOUMEI11(8)), If(wk_No = 11, Val(wkJIGYOUMEI11(18)), If(wk_No = 12, Val(wkJIGYOUMEI11(28)), If(wk_No = 13, Val(wkJIGYOUMEI11(38)), If(wk_No = 14, Val(wkJIGYOUMEI11(48)), If(wk_No = 15, Val(wkJIGYOUMEI11(58)), If(wk_No = 16, Val(wkJIGYOUMEI11(68)), 0)))))))
                                SQLstr &= "," & If(wk_No = 10, Val(wkJIGYOUMEI11(9)), If(wk_No = 11, Val(wkJIGYOUMEI11(19)), If(wk_No = 12, Val(wkJIGYOUMEI11(29)), If(wk_No = 13, Val(wkJIGYOUMEI11(39)), If(wk_No = 14, Val(wkJIGYOUMEI11(49)), If(wk_No = 15, Val(wkJIGYOUMEI11(59)), If(wk_No = 16, Val(wkJIGYOUMEI11(69)), 0)))))))
                                SQLstr &= "," & "0"
                                SQLstr &= ", '" & Date.Today & "'"
                                SQLstr &= ")"

                                dbj.ExecuteSql5(SQLstr)
                            End If
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            Throw New Exception("DJIY08032F12 " & ex.Message, ex)
        End Try
        DJIY08032F12 = True
    End Function

End Class
