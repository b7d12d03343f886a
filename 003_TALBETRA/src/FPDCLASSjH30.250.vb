' Copies form Y0804F rows from the in-memory array JISYFDW2 into table JISY09F41 as one record per
' year, prefecture code, HCD and DIV. DJIY0804F11 loops DIV from 1 to 7. For each DIV it walks the
' rows of JISYFDW2 up to the first blank one, keeps rows that pass the form, column-3 and year
' filters, and takes that DIV's ten-value block from the row. It writes the block by trying an
' UPDATE keyed on CHKKEY and running an INSERT only when the UPDATE reports no rows, so a rerun
' over the same inputs rewrites the same records. Text taken from the rows, or looked up through
' Refer, is passed through EscSqlStr0804 before it is put into the SQL.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 帳票データ(Y0804F)の一時保存(JISY09F41)
    ''' </summary>
    ''' <histroy>
    ''' 2018.11.15 CDATEを追加
    ''' </histroy>
    Public Function DJIY0804F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Const MTD_NAME As String = "DJIY0804F11"

        ' The result stays False if the method leaves early because JISYFDW2 is Nothing. It
        ' becomes True only when both loops finish without an exception.
        DJIY0804F11 = False
        Try
            If JISYFDW2 Is Nothing Then Exit Function

            Dim sql_str As String = ""
            Dim jidv As Integer '要介護度
            ' DIV is the outer loop, so the whole row array is scanned seven times, and every
            ' record for DIV 1 is written before any record for DIV 2.
            For jidv = 1 To 7

                Dim ii As Integer '一時作成テーブルの登録行(ｿｰﾄ済み)
                ' Rows are indexed by the second dimension of JISYFDW2, and columns by the first.
                For ii = 0 To JISYFDW2.GetLength(1) - 1

                    ' The first row whose column 0 is Nothing or empty ends the scan for this DIV,
                    ' so no row after it is processed.
                    If JISYFDW2(0, ii) Is Nothing Then Exit For
                    If JISYFDW2(0, ii) = "" Then Exit For

                    ' Holds columns 8 to 87 of the row, 80 values in all. DIV n reads the ten
                    ' entries from index (n-1)*10 to (n-1)*10+9, so DIV 1 reads 0-9 and DIV 7
                    ' reads 60-69.
                    Dim keties() As String = {JISYFDW2(8, ii), JISYFDW2(9, ii), JISYFDW2(10, ii), _
                                              JISYFDW2(11, ii), JISYFDW2(12, ii), JISYFDW2(13, ii), _
                                              JISYFDW2(14, ii), JISYFDW2(15, ii), JISYFDW2(16, ii), _
                                              JISYFDW2(17, ii), JISYFDW2(18, ii), JISYFDW2(19, ii), _
                                              JISYFDW2(20, ii), JISYFDW2(21, ii), JISYFDW2(22, ii), _
                                              JISYFDW2(23, ii), JISYFDW2(24, ii), JISYFDW2(25, ii), _
                                              JISYFDW2(26, ii), JISYFDW2(27, ii), JISYFDW2(28, ii), _
                                              JISYFDW2(29, ii), JISYFDW2(30, ii), JISYFDW2(31, ii), _
                                              JISYFDW2(32, ii), JISYFDW2(33, ii), JISYFDW2(34, ii), _
                                              JISYFDW2(35, ii), JISYFDW2(36, ii), JISYFDW2(37, ii), _
                                              JISYFDW2(38, ii), JISYFDW2(39, ii), JISYFDW2(40, ii), _
                                              JISYFDW2(41, ii), JISYFDW2(42, ii), JISYFDW2(43, ii), _
                                              JISYFDW2(44, ii), JISYFDW2(45, ii), JISYFDW2(46, ii), _
                                              JISYFDW2(47, ii), JISYFDW2(48, ii), JISYFDW2(49, ii), _
                                              JISYFDW2(50, ii), JISYFDW2(51, ii), JISYFDW2(52, ii), _
                                              JISYFDW2(53, ii), JISYFDW2(54, ii), JISYFDW2(55, ii), _
                                              JISYFDW2(56, ii), JISYFDW2(57, ii), JISYFDW2(58, ii), _
                                              JISYFDW2(59, ii), JISYFDW2(60, ii), JISYFDW2(61, ii), _
                                              JISYFDW2(62, ii), JISYFDW2(63, ii), JISYFDW2(64, ii), _
                                              JISYFDW2(65, ii), JISYFDW2(66, ii), JISYFDW2(67, ii), _
                                              JISYFDW2(68, ii), JISYFDW2(69, ii), JISYFDW2(70, ii), _
                                              JISYFDW2(71, ii), JISYFDW2(72, ii), JISYFDW2(73, ii), _
                                              JISYFDW2(74, ii), JISYFDW2(75, ii), JISYFDW2(76, ii), _
                                              JISYFDW2(77, ii), JISYFDW2(78, ii), JISYFDW2(79, ii), _
                                              JISYFDW2(80, ii), JISYFDW2(81, ii), JISYFDW2(82, ii), _
                                              JISYFDW2(83, ii), JISYFDW2(84, ii), JISYFDW2(85, ii), _
                                              JISYFDW2(86, ii), JISYFDW2(87, ii) _
                                      }

                    ' Column 0 is read as a two-digit year offset from 2000. For example, "18"
                    ' becomes "20180101".
                    Dim nendo As String = (Val(JISYFDW2(0, ii)) + 2000).ToString("0000") + "0101"
                    ' Date.Parse yields a Date, but storing it in a String converts it back to the
                    ' current culture's date text. The year-range comparison on the next lines is
                    ' therefore a string comparison against g開始年度 and g終了年度.
                    Dim dNendo As String = Date.Parse(nendo.Substring(0, 4) + "/" + nendo.Substring(4, 2) + "/" + nendo.Substring(6, 2))

                    ' A row is written only for form code "Y0804F" with column 3 equal to "01" and
                    ' a year inside the given range. All four tests are always evaluated, because
                    ' And does not short-circuit.
                    If JISYFDW2(7, ii) = "Y0804F" And _
                        JISYFDW2(3, ii) = "01" And _
                        dNendo >= g開始年度 And _
                        dNendo <= g終了年度 Then

                        Dim dTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' dDIV holds jidv as text. The later tests such as dDIV = 1 convert it
                        ' back to a number for the comparison.
                        Dim dDIV As String = jidv
                        ' Builds the match key from year, six zeros, prefecture code, three-digit
                        ' HCD and two-digit DIV. For example, year 2018, code "13", column 2 "5"
                        ' and DIV 3 give "2018" + "000000" + "13" + "005" + "03" =
                        ' "20180000001300503".
                        Dim cCHKKEY As String = Date.Parse(dNendo).ToString("yyyy") + "000000" + dTCD + Val(JISYFDW2(2, ii)).ToString("000") + Integer.Parse(dDIV).ToString("00")
                        Dim dATAI As String

                        ' The write happens only when ワーク有 returns True for this row's column-2
                        ' value under the given table, column and SEL=1 filter.
                        If ワーク有(JISYFDW2(2, ii), "保険者マスタ", "HCD", "SEL=1") Then

                            ' dATAI is the first value of this DIV's block. J0001 stores it
                            ' trimmed, and J0002 to J0004 and J0010 are derived from it.
                            dATAI = If(dDIV = 1, keties(0), If(dDIV = 2, keties(10), If(dDIV = 3, keties(20), If(dDIV = 4, keties(30), If(dDIV = 5, keties(40), If(dDIV = 6, keties(50), If(dDIV = 7, keties(60), " ")))))))
                            sql_str = ""
                            sql_str &= "UPDATE JISY09F41"
                            sql_str &= "   SET "
                            sql_str &= "NENDO = '" & dNendo & "'"
                            sql_str &= ",TUKI = null"
                            sql_str &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sql_str &= ",HCD = " & Val(JISYFDW2(2, ii)).ToString("000")
                            sql_str &= ",DIV = " & jidv
                            sql_str &= ",CHKKEY = '" & EscSqlStr0804(cCHKKEY) & "'"

                            sql_str &= ",J0001 = '" & EscSqlStr0804(If(dDIV = 1, keties(0), If(dDIV = 2, keties(10), If(dDIV = 3, keties(20), If(dDIV = 4, keties(30), If(dDIV = 5, keties(40), If(dDIV = 6, keties(50), If(dDIV = 7, keties(60), " "))))))).Trim) & "'"
                            ' J0002 to J0004 are the trimmed two-character slices at positions 1,
                            ' 3 and 5. For example, "010203" gives "01", "02" and "03". A shorter
                            ' value leaves the later slices short or empty, and a blank value
                            ' makes all three empty.
                            sql_str &= ",J0002 = '" & EscSqlStr0804(If(dATAI.Trim <> "", Mid(dATAI, 1, 2).Trim, "")) & "'"
                            sql_str &= ",J0003 = '" & EscSqlStr0804(If(dATAI.Trim <> "", Mid(dATAI, 3, 2).Trim, "")) & "'"
                            sql_str &= ",J0004 = '" & EscSqlStr0804(If(dATAI.Trim <> "", Mid(dATAI, 5, 2).Trim, "")) & "'"
                            ' nendo is always an eight-digit string here, so in practice this
                            ' tests only whether dATAI is blank. A non-blank value looks up 中名称 in
                            ' 附表事業名 for this year with 区分=2.
                            If nendo.Trim <> "" And dATAI.Trim <> "" Then
                                sql_str &= ",J0010 = '" & EscSqlStr0804(Refer("附表事業名", "中名称", "NENDO='" & dNendo & "' AND 区分=2 AND CD='" & EscSqlStr0804(dATAI.Trim) & "'")) & "'"
                            Else
                                sql_str &= ",J0010 = ''"
                            End If
                            ' J0011 to J0016 take block offsets 1 to 6 through Val, so non-numeric
                            ' text is written as 0. The numbers are inserted into the SQL without
                            ' quotes.
                            sql_str &= ",J0011 = " & If(dDIV = 1, Val(keties(1)), If(dDIV = 2, Val(keties(11)), If(dDIV = 3, Val(keties(21)), If(dDIV = 4, Val(keties(31)), If(dDIV = 5, Val(keties(41)), If(dDIV = 6, Val(keties(51)), If(dDIV = 7, Val(keties(61)), 0)))))))
                            sql_str &= ",J0012 = " & If(dDIV = 1, Val(keties(2)), If(dDIV = 2, Val(keties(12)), If(dDIV = 3, Val(keties(22)), If(dDIV = 4, Val(keties(32)), If(dDIV = 5, Val(keties(42)), If(dDIV = 6, Val(keties(52)), If(dDIV = 7, Val(keties(62)), 0)))))))
                            sql_str &= ",J0013 = " & If(dDIV = 1, Val(keties(3)), If(dDIV = 2, Val(keties(13)), If(dDIV = 3, Val(keties(23)), If(dDIV = 4, Val(keties(33)), If(dDIV = 5, Val(keties(43)), If(dDIV = 6, Val(keties(53)), If(dDIV = 7, Val(keties(63)), 0)))))))
                            sql_str &= ",J0014 = " & If(dDIV = 1, Val(keties(4)), If(dDIV = 2, Val(keties(14)), If(dDIV = 3, Val(keties(24)), If(dDIV = 4, Val(keties(34)), If(dDIV = 5, Val(keties(44)), If(dDIV = 6, Val(keties(54)), If(dDIV = 7, Val(keties(64)), 0)))))))
                            sql_str &= ",J0015 = " & If(dDIV = 1, Val(keties(5)), If(dDIV = 2, Val(keties(15)), If(dDIV = 3, Val(keties(25)), If(dDIV = 4, Val(keties(35)), If(dDIV = 5, Val(keties(45)), If(dDIV = 6, Val(keties(55)), If(dDIV = 7, Val(keties(65)), 0)))))))
                            sql_str &= ",J0016 = " & If(dDIV = 1, Val(keties(6)), If(dDIV = 2, Val(keties(16)), If(dDIV = 3, Val(keties(26)), If(dDIV = 4, Val(keties(36)), If(dDIV = 5, Val(keties(46)), If(dDIV = 6, Val(keties(56)), If(dDIV = 7, Val(keties(66)), 0)))))))
                            ' Offset 7 is scaled down by 100000. For example, "1234567" is written
                            ' as 12.34567.
                            sql_str &= ",J0017 = " & If(dDIV = 1, Val(keties(7)) / 100000, If(dDIV = 2, Val(keties(17)) / 100000, If(dDIV = 3, Val(keties(27)) / 100000, If(dDIV = 4, Val(keties(37)) / 100000, If(dDIV = 5, Val(keties(47)) / 100000, If(dDIV = 6, Val(keties(57)) / 100000, If(dDIV = 7, Val(keties(67)) / 100000, 0)))))))
                            ' J0018 and J0019 take block offsets 8 and 9. Offset 7 is used only by
                            ' J0017.
                            sql_str &= ",J0018 = " & If(dDIV = 1, Val(keties(8)), If(dDIV = 2, Val(keties(18)), If(dDIV = 3, Val(keties(28)), If(dDIV = 4, Val(keties(38)), If(dDIV = 5, Val(keties(48)), If(dDIV = 6, Val(keties(58)), If(dDIV = 7, Val(keties(68)), 0)))))))
                            sql_str &= ",J0019 = " & If(dDIV = 1, Val(keties(9)), If(dDIV = 2, Val(keties(19)), If(dDIV = 3, Val(keties(29)), If(dDIV = 4, Val(keties(39)), If(dDIV = 5, Val(keties(49)), If(dDIV = 6, Val(keties(59)), If(dDIV = 7, Val(keties(69)), 0)))))))
                            ' Each write resets SEL to 0 and stamps CDATE with today's date, on
                            ' both the update and the insert path.
                            sql_str &= ",SEL = 0"
                            sql_str &= ",CDATE = '" & Date.Today & "'"

                            sql_str &= " WHERE "
                            ' Only CHKKEY selects the row to update, so the year, prefecture code,
                            ' HCD and DIV inside the key decide which record is overwritten.
                            sql_str &= "CHKKEY = '" & EscSqlStr0804(cCHKKEY) & "'"

                            ' A result of zero or less from ExecuteSql5 is taken to mean that no
                            ' record with this CHKKEY exists, and the same values are then
                            ' inserted as a new row.
                            If CInt(dbj.ExecuteSql5(sql_str)) <= 0 Then
                                sql_str = ""
                                ' The column list and the values below must stay in the same
                                ' order, and they must match the SET list of the UPDATE above.
                                sql_str &= "Insert Into JISY09F41"
                                sql_str &= "  ("
                                sql_str &= "NENDO"
                                sql_str &= ",TUKI"
                                sql_str &= ",TCD"
                                sql_str &= ",HCD"
                                sql_str &= ",DIV"
                                sql_str &= ",CHKKEY"

                                sql_str &= ",J0001"
                                sql_str &= ",J0002"
                                sql_str &= ",J0003"
                                sql_str &= ",J0004"
                                sql_str &= ",J0010"
                                sql_str &= ",J0011"
                                sql_str &= ",J0012"
                                sql_str &= ",J0013"
                                sql_str &= ",J0014"
                                sql_str &= ",J0015"
                                sql_str &= ",J0016"
                                sql_str &= ",J0017"
                                sql_str &= ",J0018"
                                sql_str &= ",J0019"
                                sql_str &= ",SEL"
                                sql_str &= ",CDATE"
                                sql_str &= ") Values  ("
                                sql_str &= " '" & dNendo & "'"
                                sql_str &= ", null"

                                ' TCD, HCD and DIV are inserted without quotes, as they are in the
                                ' UPDATE. HCD keeps its three-digit zero padding in the SQL text.
                                sql_str &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                sql_str &= "," & Val(JISYFDW2(2, ii)).ToString("000")    'HCD
                                sql_str &= "," & jidv
                                sql_str &= ",'" & EscSqlStr0804(cCHKKEY) & "'"

                                sql_str &= ", '" & EscSqlStr0804(If(dDIV = 1, keties(0), If(dDIV = 2, keties(10), If(dDIV = 3, keties(20), If(dDIV = 4, keties(30), If(dDIV = 5, keties(40), If(dDIV = 6, keties(50), If(dDIV = 7, keties(60), " "))))))).Trim) & "'"
                                sql_str &= ",'" & EscSqlStr0804(If(dATAI.Trim <> "", Mid(dATAI, 1, 2).Trim, "")) & "'"
                                sql_str &= ",'" & EscSqlStr0804(If(dATAI.Trim <> "", Mid(dATAI, 3, 2).Trim, "")) & "'"
                                sql_str &= ",'" & EscSqlStr0804(If(dATAI.Trim <> "", Mid(dATAI, 5, 2).Trim, "")) & "'"
                                If nendo.Trim <> "" And dATAI.Trim <> "" Then
                                    sql_str &= ", '" & EscSqlStr0804(Refer("附表事業名", "中名称", "NENDO='" & dNendo & "' AND 区分=2 AND CD='" & EscSqlStr0804(dATAI.Trim) & "'")) & "'"
                                Else
                                    sql_str &= ",''"
                                End If
                                sql_str &= "," & If(dDIV = 1, Val(keties(1)), If(dDIV = 2, Val(keties(11)), If(dDIV = 3, Val(keties(21)), If(dDIV = 4, Val(keties(31)), If(dDIV = 5, Val(keties(41)), If(dDIV = 6, Val(keties(51)), If(dDIV = 7, Val(keties(61)), 0)))))))
                                sql_str &= "," & If(dDIV = 1, Val(keties(2)), If(dDIV = 2, Val(keties(12)), If(dDIV = 3, Val(keties(22)), If(dDIV = 4, Val(keties(32)), If(dDIV = 5, Val(keties(42)), If(dDIV = 6, Val(keties(52)), If(dDIV = 7, Val(keties(62)), 0)))))))
                                sql_str &= "," & If(dDIV = 1, Val(keties(3)), If(dDIV = 2, Val(keties(13)), If(dDIV = 3, Val(keties(23)), If(dDIV = 4, Val(keties(33)), If(dDIV = 5, Val(keties(43)), If(dDIV = 6, Val(keties(53)), If(dDIV = 7, Val(keties(63)), 0)))))))
                                sql_str &= "," & If(dDIV = 1, Val(keties(4)), If(dDIV = 2, Val(keties(14)), If(dDIV = 3, Val(keties(24)), If(dDIV = 4, Val(keties(34)), If(dDIV = 5, Val(keties(44)), If(dDIV = 6, Val(keties(54)), If(dDIV = 7, Val(keties(64)), 0)))))))
                                sql_str &= "," & If(dDIV = 1, Val(keties(5)), If(dDIV = 2, Val(keties(15)), If(dDIV = 3, Val(keties(25)), If(dDIV = 4, Val(keties(35)), If(dDIV = 5, Val(keties(45)), If(dDIV = 6, Val(keties(55)), If(dDIV = 7, Val(keties(65)), 0)))))))
                                sql_str &= "," & If(dDIV = 1, Val(keties(6)), If(dDIV = 2, Val(keties(16)), If(dDIV = 3, Val(keties(26)), If(dDIV = 4, Val(keties(36)), If(dDIV = 5, Val(keties(46)), If(dDIV = 6, Val(keties(56)), If(dDIV = 7, Val(keties(66)), 0)))))))
                                sql_str &= "," & If(dDIV = 1, Val(keties(7)) / 100000, If(dDIV = 2, Val(keties(17)) / 100000, If(dDIV = 3, Val(keties(27)) / 100000, If(dDIV = 4, Val(keties(37)) / 100000, If(dDIV = 5, Val(keties(47)) / 100000, If(dDIV = 6, Val(keties(57)) / 100000, If(dDIV = 7, Val(keties(67)) / 100000, 0)))))))
                                sql_str &= "," & If(dDIV = 1, Val(keties(8)), If(dDIV = 2, Val(keties(18)), If(dDIV = 3, Val(keties(28)), If(dDIV = 4, Val(keties(38)), If(dDIV = 5, Val(keties(48)), If(dDIV = 6, Val(keties(58)), If(dDIV = 7, Val(keties(68)), 0)))))))
                                sql_str &= "," & If(dDIV = 1, Val(keties(9)), If(dDIV = 2, Val(keties(19)), If(dDIV = 3, Val(keties(29)), If(dDIV = 4, Val(keties(39)), If(dDIV = 5, Val(keties(49)), If(dDIV = 6, Val(keties(59)), If(dDIV = 7, Val(keties(69)), 0)))))))
                                sql_str &= "," & "0"
                                sql_str &= ", '" & Date.Today & "'"
                                sql_str &= ")"

                                If CInt(dbj.ExecuteSql5(sql_str)) <= 0 Then
                                End If
                            End If
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            ' Any failure stops the rest of the loops, and rows already written stay written. The
            ' new message begins with the method name, and the original exception is kept as the
            ' inner exception.
            Throw New Exception(MTD_NAME + " " + ex.Message, ex)
        End Try

        DJIY0804F11 = True
    End Function

    ''' <summary>
    ''' Prepares text for use inside a single-quoted SQL literal by doubling each single quote, so
    ''' "a'b" becomes "a''b". Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function EscSqlStr0804(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace("'", "''")
    End Function

End Class
