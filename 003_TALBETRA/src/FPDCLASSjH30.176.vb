' Copies Y07032F form records held in the JISYFDW2 work array into table JISY08F112 as an
' update-or-insert, one row per matching insurer record. DJIY07032F13 scans the array's record
' columns and keeps REC 01 records whose year falls in the given range and whose HCD passes the
' ワーク有 check. For each one it fetches the REC 02, 04, 06 and 08 DATA[] arrays through ワーク参照1.
' Values from those four arrays and from the REC 01 record fill one row keyed by CHKKEY. That row
' is updated first and inserted only when the update touches nothing.
Partial Public Class FPDCLASSjH30

    Public Function DJIY07032F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RC As Boolean = False
        Dim sSQL As String = ""

        Try
            ' Without the work array there is nothing to write, so the method returns False. Once
            ' the loop runs it returns True, even if no record matched.
            If Me.JISYFDW2 Is Nothing Then
                'ワークが無い時の処理
                RC = False
                Return RC
            End If

            sSQL = ""

            ' The second dimension indexes records and the first indexes fields: row 0 is NENDO, 1
            ' TCD, 2 HCD, 3 REC, 7 the form code and 78 the source for J0151.
            For I = 0 To Me.JISYFDW2.GetLength(1) - 1
                ' Records are expected to be packed from index 0. The first Nothing or empty year
                ' ends the scan, so no filled column after a gap is ever read.
                If Me.JISYFDW2(0, I) Is Nothing OrElse Me.JISYFDW2(0, I) = "" Then Exit For

                '指定年度期間内の比較
                Dim sCHK_NENDO As String = (Val(Me.JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                ' The two-digit year becomes 1 January of that year: "19" gives "20190101", then
                ' the date 2019/01/01. Assigning that Date back to a String gives its text form,
                ' and the range test below compares that text with the passed bounds as strings.
                sCHK_NENDO = Date.Parse(sCHK_NENDO.Substring(0, 4) & "/" & sCHK_NENDO.Substring(4, 2) & "/" & sCHK_NENDO.Substring(6, 2))
                ' Only REC 01 records of form Y07032F start a row. REC 02, 04, 06 and 08 records
                ' with the same NENDO, TCD and HCD are pulled in below as detail.
                If Me.JISYFDW2(7, I) = "Y07032F" And Me.JISYFDW2(3, I) = "01" And
                       sCHK_NENDO >= g開始年度 And sCHK_NENDO <= g終了年度 Then

                    Dim sTCD_W As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim sHCD_W As String = "00"
                    ' The key is the year, "000000", the prefecture code as passed, the HCD as
                    ' three digits, then "00". For example 2019, "13" and "001" give
                    ' "20190000001300100". The UPDATE and the INSERT must use the same key.
                    Dim sCHKKEY As String = (Date.Parse(sCHK_NENDO).ToString("yyyy")) & "000000" & sTCD_W & Val(Me.JISYFDW2(2, I)).ToString("000") & Integer.Parse(sHCD_W).ToString("00")
                    Dim sCHKKEY_SQL As String = sCHKKEY.Replace("'", "''")
                    ' The TCD column gets the prefecture code as a number, so "01" is written as
                    ' 1, while CHKKEY keeps the text as passed. Both use the parameter, not the
                    ' record's own TCD in row 1, which is used only for the lookups.
                    Dim sTCD_SQL As String = Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()

                    ' Records whose HCD fails the ワーク有 check against 保険者マスタ with SEL=1 are skipped
                    ' and nothing is written for them.
                    If ワーク有((Me.JISYFDW2(2, I)),
                                "保険者マスタ", "HCD", "SEL=1") Then

                        '国ファイル（表の７）
                        Dim dc As String() = ワーク参照1("JISYFDW2",
                                                       "DATA[]",
                                                       "様式=" & "Y07032F" &
                                                       " AND REC=" & "02" &
                                                       " AND NENDO=" & Me.JISYFDW2(0, I) &
                                                       " AND TCD=" & Me.JISYFDW2(1, I) &
                                                       " AND HCD=" & Me.JISYFDW2(2, I), (I + 1))

                        ' Each lookup repeats the REC 01 record's NENDO, TCD and HCD with a
                        ' different REC and passes I + 1. The arrays are indexed directly below,
                        ' so dc and df need at least 28 entries and dt and r6 at least 25.
                        Dim df As String() = ワーク参照1("JISYFDW2",
                                                       "DATA[]",
                                                       "様式=" & "Y07032F" &
                                                       " AND REC=" & "04" &
                                                       " AND NENDO=" & Me.JISYFDW2(0, I) &
                                                       " AND TCD=" & Me.JISYFDW2(1, I) &
                                                       " AND HCD=" & Me.JISYFDW2(2, I), (I + 1))

                        Dim dt As String() = ワーク参照1("JISYFDW2",
                                                       "DATA[]",
                                                       "様式=" & "Y07032F" &
                                                       " AND REC=" & "06" &
                                                       " AND NENDO=" & Me.JISYFDW2(0, I) &
                                                       " AND TCD=" & Me.JISYFDW2(1, I) &
                                                       " AND HCD=" & Me.JISYFDW2(2, I), (I + 1))

                        Dim r6 As String() = ワーク参照1("JISYFDW2",
                                                       "DATA[]",
                                                       "様式=" & "Y07032F" &
                                                       " AND REC=" & "08" &
                                                       " AND NENDO=" & Me.JISYFDW2(0, I) &
                                                       " AND TCD=" & Me.JISYFDW2(1, I) &
                                                       " AND HCD=" & Me.JISYFDW2(2, I), (I + 1))


                        ' The UPDATE runs first, so a rerun for the same key overwrites the
                        ' existing row instead of adding another.
                        sSQL = ""
                        sSQL += "UPDATE JISY08F112"
                        sSQL += "   SET "
                        sSQL += "NENDO = " & "'" & sCHK_NENDO & "'"
                        sSQL += ",TUKI = " & "null"
                        sSQL += ",TCD = " & sTCD_SQL
                        sSQL += ",HCD = " & Val(Me.JISYFDW2(2, I)).ToString("000")
                        sSQL += ",DIV = " & "00"
                        sSQL += ",CHKKEY = " & "'" & sCHKKEY_SQL & "'"
                        ' J0151 is field 78 divided by 100000000, so 250000000 becomes 2.5. Val
                        ' turns text that does not start with a number into 0.
                        sSQL += ",J0151 = " & Val(Me.JISYFDW2(78, I)) / 100000000
                        ' Fields 20 to 27 of REC 02 and REC 04 map in order to columns 01 to 06,
                        ' 08 and 09 of the J1 and J2 groups. Neither group has a 07 column.
                        sSQL += ",J1501 = " & Val(dc(20))
                        sSQL += ",J1502 = " & Val(dc(21))
                        sSQL += ",J1503 = " & Val(dc(22))
                        sSQL += ",J1504 = " & Val(dc(23))
                        sSQL += ",J1505 = " & Val(dc(24))
                        sSQL += ",J1506 = " & Val(dc(25))
                        sSQL += ",J1508 = " & Val(dc(26))
                        sSQL += ",J1509 = " & Val(dc(27))
                        sSQL += ",J2501 = " & Val(df(20))
                        sSQL += ",J2502 = " & Val(df(21))
                        sSQL += ",J2503 = " & Val(df(22))
                        sSQL += ",J2504 = " & Val(df(23))
                        sSQL += ",J2505 = " & Val(df(24))
                        sSQL += ",J2506 = " & Val(df(25))
                        sSQL += ",J2508 = " & Val(df(26))
                        sSQL += ",J2509 = " & Val(df(27))
                        ' Fields 18 to 24 of REC 06 and REC 08 map to columns 01 to 05, 08 and 09,
                        ' with no 06 or 07 column in the J3 and J4 groups.
                        sSQL += ",J3501 = " & Val(dt(18))
                        sSQL += ",J3502 = " & Val(dt(19))
                        sSQL += ",J3503 = " & Val(dt(20))
                        sSQL += ",J3504 = " & Val(dt(21))
                        sSQL += ",J3505 = " & Val(dt(22))
                        sSQL += ",J3508 = " & Val(dt(23))
                        sSQL += ",J3509 = " & Val(dt(24))

                        sSQL += ",J4501 = " & Val(r6(18))
                        sSQL += ",J4502 = " & Val(r6(19))
                        sSQL += ",J4503 = " & Val(r6(20))
                        sSQL += ",J4504 = " & Val(r6(21))
                        sSQL += ",J4505 = " & Val(r6(22))
                        sSQL += ",J4508 = " & Val(r6(23))
                        sSQL += ",J4509 = " & Val(r6(24))

                        ' Every written row, updated or inserted, gets SEL 0 and today's date as
                        ' quoted text in CDATE.
                        sSQL += ",SEL = " & "0"
                        sSQL += ",CDATE = " & "'" & CDate(Date.Today) & "'"
                        sSQL += " WHERE "
                        sSQL += "CHKKEY = " & "'" & sCHKKEY_SQL & "'"
                        ' The result is read as the count of affected rows. Zero or less means no
                        ' row with this CHKKEY exists yet.
                        If CInt(dbj.ExecuteSql5(sSQL)) <= 0 Then
                            '行が無ければインサート
                            sSQL = ""
                            ' The INSERT lists the same columns in the same order as the UPDATE
                            ' sets them. A column added to one statement must be added to the
                            ' other, and to the Values list in the matching position.
                            sSQL += "Insert Into JISY08F112"
                            sSQL += "  ("
                            sSQL += "NENDO"
                            sSQL += ",TUKI"
                            sSQL += ",TCD"
                            sSQL += ",HCD"
                            sSQL += ",DIV"
                            sSQL += ",CHKKEY"
                            sSQL += ",J0151"
                            sSQL += ",J1501,J1502,J1503,J1504,J1505,J1506,J1508,J1509"
                            sSQL += ",J2501,J2502,J2503,J2504,J2505,J2506,J2508,J2509"
                            sSQL += ",J3501,J3502,J3503,J3504,J3505,J3508,J3509"
                            sSQL += ",J4501,J4502,J4503,J4504,J4505,J4508,J4509"
                            sSQL += ",SEL"
                            sSQL += ",CDATE"

                            sSQL += ") Values  ("
                            sSQL += " " & "'" & sCHK_NENDO & "'"
                            sSQL += ", " & "null"
                            sSQL += "," & sTCD_SQL
                            sSQL += "," & Val(Me.JISYFDW2(2, I)).ToString("000")
                            sSQL += "," & "00"
                            sSQL += "," & "'" & sCHKKEY_SQL & "'"
                            sSQL += "," & Val(Me.JISYFDW2(78, I)) / 100000000

                            sSQL += "," & Val(dc(20))
                            sSQL += "," & Val(dc(21))
                            sSQL += "," & Val(dc(22))
                            sSQL += "," & Val(dc(23))
                            sSQL += "," & Val(dc(24))
                            sSQL += "," & Val(dc(25))
                            sSQL += "," & Val(dc(26))
                            sSQL += "," & Val(dc(27))

                            sSQL += "," & Val(df(20))
                            sSQL += "," & Val(df(21))
                            sSQL += "," & Val(df(22))
                            sSQL += "," & Val(df(23))
                            sSQL += "," & Val(df(24))
                            sSQL += "," & Val(df(25))
                            sSQL += "," & Val(df(26))
                            sSQL += "," & Val(df(27))

                            sSQL += "," & Val(dt(18))
                            sSQL += "," & Val(dt(19))
                            sSQL += "," & Val(dt(20))
                            sSQL += "," & Val(dt(21))
                            sSQL += "," & Val(dt(22))
                            sSQL += "," & Val(dt(23))
                            sSQL += "," & Val(dt(24))

                            sSQL += "," & Val(r6(18))
                            sSQL += "," & Val(r6(19))
                            sSQL += "," & Val(r6(20))
                            sSQL += "," & Val(r6(21))
                            sSQL += "," & Val(r6(22))
                            sSQL += "," & Val(r6(23))
                            sSQL += "," & Val(r6(24))

                            sSQL += "," & "0"
                            sSQL += ", " & "'" & CDate(Date.Today) & "'"
                            sSQL += ")"
                            Dim iRet As Integer = CInt(dbj.ExecuteSql5(sSQL))
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any failure, such as a lookup array that is too short or a year that will not parse,
            ' surfaces here. The new exception's message starts with the method name, and it keeps
            ' the original as its inner exception.
            Throw New Exception("DJIY07032F13 " & ex.Message, ex)
        End Try

        RC = True
        Return RC

    End Function
End Class
