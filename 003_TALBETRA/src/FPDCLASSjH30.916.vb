' Copies qualifying rows of the two-dimensional JISYFDW2 table into JISY12, treating each index of
' its second dimension as one row and each index of its first dimension as one field. Rows are
' accepted when column 7 is "Y112", column 3 is "01" and the derived year falls inside the given
' range. For each accepted row a check key is built from year, prefecture and insurer code, an
' UPDATE matched on that key is run, and an INSERT with the same values follows only when the
' update reports no affected rows. Reading stops at the first empty year cell, and any failure is
' rethrown with the method name prefixed.
Imports TALBETRA.MyClassModule
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing; otherwise it returns True after the loop, or it
    ''' throws, so callers cannot tell from the result alone whether any row was written.
    ''' </summary>
    Public Function DJIY1120(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        '=====================================================================================================================
        'JISY12へのデータセット
        'g開始年度   --> 開始年度(YYYYMMDD)
        'g終了年度   --> 終了年度(YYYYMMDD)
        'gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ　　　　　　　　　　　
        '	DJIY1120 = True
        'エラーの場合
        '	DJIY1120 = false
        '=====================================================================================================================
        DJIY1120 = False

        ' Every database or parsing failure in the loop is caught below and rethrown, which stops
        ' the remaining rows from being processed.
        Try

            ' Without this check, the GetLength call below would fail on a missing table.
            If JISYFDW2 Is Nothing = True Then
                DJIY1120 = False
                Exit Function
            End If

            Dim WW_Sql As String = ""
            Dim WW_CNT As Integer


            ' The second dimension is the row index; the first holds the fields, and the code
            ' reads indexes 0 to 39, so every row needs at least 40 slots.
            For WW_NUM As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' Rows are expected to be packed from index 0. The first Nothing or empty year
                ' cell ends the whole scan, even if later slots hold data.
                If JISYFDW2(0, WW_NUM) Is Nothing = True OrElse JISYFDW2(0, WW_NUM) = "" Then
                    Exit For
                End If
                Dim WW_NENDO As String
                ' Column 0 is read as a year offset from 2000. For example, "18" gives 2018 and
                ' "20180101", and a non-numeric cell gives Val 0 and "20000101".
                Dim WW_SRYM As String = (Val(JISYFDW2(0, WW_NUM)) + 2000).ToString("0000") & "0101"
                ' The parsed Date is assigned to a String, so WW_NENDO holds the date as text in
                ' the current culture's format, not the YYYYMMDD text built above.
                WW_NENDO = Date.Parse(WW_SRYM.Substring(0, 4) & "/" & WW_SRYM.Substring(4, 2) & "/" & WW_SRYM.Substring(6, 2))
                Dim t_Key As String
                Dim t_TCD As String
                Dim t_DIV As String
                ' Because plain And is used, every test is evaluated. The year tests compare two
                ' strings as text, so the range check depends on both sides sharing the same text
                ' layout.
                If JISYFDW2(7, WW_NUM) = "Y112" And JISYFDW2(3, WW_NUM) = "01" And WW_NENDO >= g開始年度 And WW_NENDO <= g終了年度 Then
                    t_TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' DIV is fixed at "01" here. It goes into the SQL as the bare literal 01, and
                    ' into the key re-parsed as two digits.
                    t_DIV = "01" '国保DIVは存在しない。
                    ' Key layout is year + "000000" + prefecture code as passed + insurer code
                    ' from column 2 as three digits + DIV. For example 2018, "13", "005" and 1
                    ' give "20180000001300501". The prefecture is the raw text, not the Val form
                    ' written to TCD, so "13" and "013" make different keys.
                    t_Key = Date.Parse(WW_NENDO).ToString("yyyy") + "000000" + t_TCD + Val(JISYFDW2(2, WW_NUM)).ToString("000") + Integer.Parse(t_DIV).ToString("00")

                    ' A row is written only when ワーク有 returns True for the insurer code in column
                    ' 2 against 保険者マスタ, limited to the prefecture's numeric value and SEL=1. Rows
                    ' that fail this test are skipped silently.
                    If ワーク有(JISYFDW2(2, WW_NUM), "保険者マスタ", "HCD", "TCD=" & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "  And  SEL=1") = True Then

                        ' The statement is assembled as literal SQL text. Numeric columns are
                        ' emitted unquoted, so each Val result must render as a plain number.
                        WW_Sql = ""
                        WW_Sql = WW_Sql & "UPDATE JISY12"
                        WW_Sql = WW_Sql & "   SET "
                        '************************************************
                        WW_Sql = WW_Sql & "NENDO = '" + WW_NENDO + "'"
                        WW_Sql = WW_Sql & ",TUKI = null"
                        ' TCD stores the numeric value of the prefecture code, so "013" is written
                        ' as 13, while the key keeps the raw text.
                        WW_Sql = WW_Sql & ",TCD = " + CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
                        ' HCD is padded to three digits but emitted unquoted, so "5" becomes 005
                        ' in the SQL text.
                        WW_Sql = WW_Sql & ",HCD = " + Val(JISYFDW2(2, WW_NUM)).ToString("000")
                        WW_Sql = WW_Sql & ",DIV = " + t_DIV
                        ' Single quotes in the key are doubled so the text stays a valid SQL
                        ' string literal; the WHERE clause below escapes it the same way so the
                        ' two match.
                        WW_Sql = WW_Sql & ",CHKKEY = '" + t_Key.Replace("'", "''") + "'"

                        ' Columns 8 through 39 map one to one, in this order, onto the J fields.
                        ' The INSERT below repeats the same mapping, so any change here must be
                        ' mirrored there. Blank or non-numeric cells become 0 through Val.
                        WW_Sql = WW_Sql & ",J0091 = " & CStr(Val(JISYFDW2(8, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0092 = " & CStr(Val(JISYFDW2(9, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0101 = " & CStr(Val(JISYFDW2(10, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0102 = " & CStr(Val(JISYFDW2(11, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0111 = " & CStr(Val(JISYFDW2(12, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0112 = " & CStr(Val(JISYFDW2(13, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0114 = " & CStr(Val(JISYFDW2(14, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0115 = " & CStr(Val(JISYFDW2(15, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0161 = " & CStr(Val(JISYFDW2(16, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0162 = " & CStr(Val(JISYFDW2(17, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0221 = " & CStr(Val(JISYFDW2(18, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0222 = " & CStr(Val(JISYFDW2(19, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0181 = " & CStr(Val(JISYFDW2(20, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0182 = " & CStr(Val(JISYFDW2(21, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0184 = " & CStr(Val(JISYFDW2(22, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0185 = " & CStr(Val(JISYFDW2(23, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0121 = " & CStr(Val(JISYFDW2(24, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0122 = " & CStr(Val(JISYFDW2(25, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0301 = " & CStr(Val(JISYFDW2(26, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0302 = " & CStr(Val(JISYFDW2(27, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0141 = " & CStr(Val(JISYFDW2(28, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0142 = " & CStr(Val(JISYFDW2(29, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0144 = " & CStr(Val(JISYFDW2(30, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0145 = " & CStr(Val(JISYFDW2(31, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0501 = " & CStr(Val(JISYFDW2(32, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0502 = " & CStr(Val(JISYFDW2(33, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0511 = " & CStr(Val(JISYFDW2(34, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0512 = " & CStr(Val(JISYFDW2(35, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0521 = " & CStr(Val(JISYFDW2(36, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0522 = " & CStr(Val(JISYFDW2(37, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0524 = " & CStr(Val(JISYFDW2(38, WW_NUM)))
                        WW_Sql = WW_Sql & ",J0525 = " & CStr(Val(JISYFDW2(39, WW_NUM)))

                        ' Each written row is marked SEL = 0, and CDATE receives today's date as
                        ' quoted text in the current culture's format.
                        WW_Sql = WW_Sql & ",SEL = 0"
                        WW_Sql = WW_Sql & ",CDATE = " & "'" & Date.Today & "'"

                        WW_Sql = WW_Sql & " WHERE "
                        WW_Sql = WW_Sql & "CHKKEY = '" + t_Key.Replace("'", "''") + "'"

                        '実行
                        If CInt(dbj.ExecuteSql5(WW_Sql)) <= 0 Then
                            ' Reached only when the UPDATE reports zero or fewer affected rows,
                            ' meaning no JISY12 row had this CHKKEY. The two statements together
                            ' act as an update-or-insert keyed on CHKKEY.
                            WW_Sql = ""
                            ' The column list and the value list must stay in the same order and
                            ' have the same count (40 entries each).
                            WW_Sql = WW_Sql & "Insert Into JISY12"
                            WW_Sql = WW_Sql & "  ("
                            '*******************************************************
                            WW_Sql = WW_Sql & "NENDO"
                            WW_Sql = WW_Sql & ",TUKI"
                            WW_Sql = WW_Sql & ",TCD"
                            WW_Sql = WW_Sql & ",HCD"
                            WW_Sql = WW_Sql & ",DIV"
                            WW_Sql = WW_Sql & ",CHKKEY"
                            WW_Sql = WW_Sql & ",J0091"
                            WW_Sql = WW_Sql & ",J0092"
                            WW_Sql = WW_Sql & ",J0101"
                            WW_Sql = WW_Sql & ",J0102"
                            WW_Sql = WW_Sql & ",J0111"
                            WW_Sql = WW_Sql & ",J0112"
                            WW_Sql = WW_Sql & ",J0114"
                            WW_Sql = WW_Sql & ",J0115"
                            WW_Sql = WW_Sql & ",J0161"
                            WW_Sql = WW_Sql & ",J0162"
                            WW_Sql = WW_Sql & ",J0221"
                            WW_Sql = WW_Sql & ",J0222"
                            WW_Sql = WW_Sql & ",J0181"
                            WW_Sql = WW_Sql & ",J0182"
                            WW_Sql = WW_Sql & ",J0184"
                            WW_Sql = WW_Sql & ",J0185"
                            WW_Sql = WW_Sql & ",J0121"
                            WW_Sql = WW_Sql & ",J0122"
                            WW_Sql = WW_Sql & ",J0301"
                            WW_Sql = WW_Sql & ",J0302"
                            WW_Sql = WW_Sql & ",J0141"
                            WW_Sql = WW_Sql & ",J0142"
                            WW_Sql = WW_Sql & ",J0144"
                            WW_Sql = WW_Sql & ",J0145"
                            WW_Sql = WW_Sql & ",J0501"
                            WW_Sql = WW_Sql & ",J0502"
                            WW_Sql = WW_Sql & ",J0511"
                            WW_Sql = WW_Sql & ",J0512"
                            WW_Sql = WW_Sql & ",J0521"
                            WW_Sql = WW_Sql & ",J0522"
                            WW_Sql = WW_Sql & ",J0524"
                            WW_Sql = WW_Sql & ",J0525"
                            WW_Sql = WW_Sql & ",SEL"
                            WW_Sql = WW_Sql & ",CDATE"
                            WW_Sql = WW_Sql & ") Values  ("
                            ' NENDO, TCD, HCD, DIV and CHKKEY are built exactly as in the UPDATE,
                            ' so a later run with the same key updates this row instead of
                            ' inserting a duplicate.
                            WW_Sql = WW_Sql & " '" + WW_NENDO + "'"
                            ' TUKI is always null, matching the UPDATE branch.
                            WW_Sql = WW_Sql & ", null"
                            WW_Sql = WW_Sql & "," & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
                            WW_Sql = WW_Sql & "," & Val(JISYFDW2(2, WW_NUM)).ToString("000")
                            WW_Sql = WW_Sql & "," & t_DIV
                            WW_Sql = WW_Sql & ",'" + t_Key.Replace("'", "''") + "'"
                            ' Same column 8 to 39 order as the UPDATE's J0091 through J0525
                            ' assignments.
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(8, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(9, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(10, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(11, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(12, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(13, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(14, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(15, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(16, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(17, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(18, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(19, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(20, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(21, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(22, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(23, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(24, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(25, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(26, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(27, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(28, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(29, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(30, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(31, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(32, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(33, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(34, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(35, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(36, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(37, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(38, WW_NUM)))
                            WW_Sql = WW_Sql & "," & CStr(Val(JISYFDW2(39, WW_NUM)))
                            ' SEL and CDATE match the values the UPDATE writes, so a new row and
                            ' an updated row end up in the same state.
                            WW_Sql = WW_Sql & "," & "0"
                            WW_Sql = WW_Sql & ", " & "'" & Date.Today & "'"
                            WW_Sql = WW_Sql & ")"
                            '実行
                            WW_CNT = CInt(dbj.ExecuteSql5(WW_Sql))
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is prefixed so the
            ' caller can see which routine failed.
            Throw New Exception("DJIY1120 " & ex.Message, ex)
        End Try

        ' Only reached when the loop finishes without an exception, whether or not any row met the
        ' filters.
        DJIY1120 = True

    End Function


End Class
