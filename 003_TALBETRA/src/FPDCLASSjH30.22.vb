' Converts a year range of insurer records, held column by column in the shared two-dimensional
' string array JISYFDW2, into rows of table JISY062. DJIY0502 walks the columns in order and keeps
' those of type Y0502 whose year falls inside the given range. For each of these it builds a check
' key from the year, the prefecture number and the insurer code, then writes 34 numeric values
' with an UPDATE on that key, falling back to an INSERT when the update is treated as matching
' nothing. JISYFDW2 must be filled before the call. Database work goes through dbj.ExecuteSql5,
' and the per-record filter goes through ワーク有.
Partial Public Class FPDCLASSjH30
#Region "保険者マスタ変換（保険者用 JISY062）"
    Public Function DJIY0502(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False only on the early exit for a missing array; otherwise the method
        ' returns True or throws.
        DJIY0502 = False
        Try
            If JISYFDW2 Is Nothing Then Exit Function
            Dim wS As String = ""
            ' Dimension 1 runs over records; row 0 holds a two-digit year offset, and the first
            ' blank year ends the scan, so any later columns are ignored.
            For i = 0 To JISYFDW2.GetLength(1) - 1
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                ' Example: "23" gives 23 + 2000 = 2023, so nen is "20230101", which the next line
                ' turns into "2023/01/01".
                Dim nen As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"

                Dim wNEN As String = nen.Substring(0, 4) & "/" & nen.Substring(4, 2) & "/" & nen.Substring(6, 2)
                ' Assigning the parsed date back to a String turns it into date text in the
                ' current culture's format; that text is what goes into NENDO and what is compared
                ' with the range bounds.
                wNEN = DateTime.Parse(wNEN)
                ' Row 7 picks the record type. The range checks compare strings, so g開始年度 and
                ' g終了年度 must be in the same text form as wNEN for the range to select the intended
                ' years.
                If JISYFDW2(7, i) = "Y0502" And wNEN >= g開始年度 And wNEN <= g終了年度 Then
                    Dim s都道府県 As String
                    Dim s保険番号 As String
                    Dim sCLKEY As String

                    s都道府県 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The key is the four-digit year, six zeros, the prefecture number, the
                    ' three-digit insurer code and "00"; for example, year 2023, prefecture "13"
                    ' and insurer "5" give "20230000001300500".
                    s保険番号 = "00"
                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    sCLKEY = DateTime.Parse(wNEN).ToString("yyyy") & "000000" & s都道府県 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(s保険番号).ToString("00")

                    ' Only records for which ワーク有 returns True are written. It receives the raw
                    ' row-2 insurer code and a condition limited to this prefecture and SEL=1;
                    ' other records are skipped without notice.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
                        wS = ""
                        wS += "UPDATE JISY062"
                        wS += "   SET "
                        wS += "NENDO = '" & wNEN & "'"
                        wS += ",TUKI = null"
                        ' The prefecture number is spliced in unquoted here, as it is in the key,
                        ' so it must be numeric text.
                        wS += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        wS += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        wS += ",DIV = 00"
                        ' Quotes are doubled so the key stays one SQL literal; the WHERE clause
                        ' matches on the same escaped key, which makes CHKKEY the identity of a
                        ' row.
                        wS += ",CHKKEY = '" & sCLKEY.Replace("'", "''") & "'"
                        ' Rows 8 through 41 map in order onto the 34 J columns; Val turns blank or
                        ' non-numeric text into 0. The INSERT values further down must keep this
                        ' same order.
                        wS += ",J0011 = " & Val(JISYFDW2(8, i))
                        wS += ",J0012 = " & Val(JISYFDW2(9, i))
                        wS += ",J0013 = " & Val(JISYFDW2(10, i))
                        wS += ",J0016 = " & Val(JISYFDW2(11, i))
                        wS += ",J0021 = " & Val(JISYFDW2(12, i))
                        wS += ",J0022 = " & Val(JISYFDW2(13, i))
                        wS += ",J0023 = " & Val(JISYFDW2(14, i))
                        wS += ",J0026 = " & Val(JISYFDW2(15, i))
                        wS += ",J0032 = " & Val(JISYFDW2(16, i))
                        wS += ",J0042 = " & Val(JISYFDW2(17, i))
                        wS += ",J0051 = " & Val(JISYFDW2(18, i))
                        wS += ",J0052 = " & Val(JISYFDW2(19, i))
                        wS += ",J0053 = " & Val(JISYFDW2(20, i))
                        wS += ",J0056 = " & Val(JISYFDW2(21, i))
                        wS += ",J0061 = " & Val(JISYFDW2(22, i))
                        wS += ",J0062 = " & Val(JISYFDW2(23, i))
                        wS += ",J0063 = " & Val(JISYFDW2(24, i))
                        wS += ",J0066 = " & Val(JISYFDW2(25, i))
                        wS += ",J0071 = " & Val(JISYFDW2(26, i))
                        wS += ",J0072 = " & Val(JISYFDW2(27, i))
                        wS += ",J0073 = " & Val(JISYFDW2(28, i))
                        wS += ",J0076 = " & Val(JISYFDW2(29, i))
                        wS += ",J0081 = " & Val(JISYFDW2(30, i))
                        wS += ",J0082 = " & Val(JISYFDW2(31, i))
                        wS += ",J0083 = " & Val(JISYFDW2(32, i))
                        wS += ",J0086 = " & Val(JISYFDW2(33, i))
                        wS += ",J0091 = " & Val(JISYFDW2(34, i))
                        wS += ",J0092 = " & Val(JISYFDW2(35, i))
                        wS += ",J0093 = " & Val(JISYFDW2(36, i))
                        wS += ",J0096 = " & Val(JISYFDW2(37, i))
                        wS += ",J0101 = " & Val(JISYFDW2(38, i))
                        wS += ",J0102 = " & Val(JISYFDW2(39, i))
                        wS += ",J0103 = " & Val(JISYFDW2(40, i))
                        wS += ",J0106 = " & Val(JISYFDW2(41, i))
                        ' Both statements set SEL to 0 and stamp CDATE with today's date as text.
                        wS += ",SEL = 0"
                        wS += ",CDATE = '" & DateTime.Today & "'"
                        wS += " WHERE "
                        wS += "CHKKEY = '" & sCLKEY.Replace("'", "''") & "'"

                        ' If the UPDATE result, converted to an Integer, is 0 or less, no row is
                        ' taken to have matched the key, and the same values are inserted instead.
                        If CInt(dbj.ExecuteSql5(wS)) <= 0 Then
                            wS = ""
                            wS += "Insert Into JISY062"
                            wS += "  ("
                            wS += "NENDO"
                            wS += ",TUKI"
                            wS += ",TCD"
                            wS += ",HCD"
                            wS += ",DIV"
                            wS += ",CHKKEY"
                            wS += ",J0011"
                            wS += ",J0012"
                            wS += ",J0013"
                            wS += ",J0016"
                            wS += ",J0021"
                            wS += ",J0022"
                            wS += ",J0023"
                            wS += ",J0026"
                            wS += ",J0032"
                            wS += ",J0042"
                            wS += ",J0051"
                            wS += ",J0052"
                            wS += ",J0053"
                            wS += ",J0056"
                            wS += ",J0061"
                            wS += ",J0062"
                            wS += ",J0063"
                            wS += ",J0066"
                            wS += ",J0071"
                            wS += ",J0072"
                            wS += ",J0073"
                            wS += ",J0076"
                            wS += ",J0081"
                            wS += ",J0082"
                            wS += ",J0083"
                            wS += ",J0086"
                            wS += ",J0091"
                            wS += ",J0092"
                            wS += ",J0093"
                            wS += ",J0096"
                            wS += ",J0101"
                            wS += ",J0102"
                            wS += ",J0103"
                            wS += ",J0106"
                            wS += ",SEL"
                            wS += ",CDATE"
                            wS += ") Values  ("
                            ' The VALUES list must line up one-to-one with the column list above:
                            ' NENDO as quoted text, TUKI null, TCD, the padded HCD and DIV 00.
                            wS += " '" & wNEN & "'"
                            wS += ", " & "null"
                            wS += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            wS += "," & Val(JISYFDW2(2, i)).ToString("000")
                            wS += "," & "00"
                            wS += ",'" & sCLKEY.Replace("'", "''") & "'"
                            ' These are the same rows 8 through 41, in the same order as in the
                            ' UPDATE, so a column added to one statement must be added to the
                            ' other.
                            wS += "," & Val(JISYFDW2(8, i))
                            wS += "," & Val(JISYFDW2(9, i))
                            wS += "," & Val(JISYFDW2(10, i))
                            wS += "," & Val(JISYFDW2(11, i))
                            wS += "," & Val(JISYFDW2(12, i))
                            wS += "," & Val(JISYFDW2(13, i))
                            wS += "," & Val(JISYFDW2(14, i))
                            wS += "," & Val(JISYFDW2(15, i))
                            wS += "," & Val(JISYFDW2(16, i))
                            wS += "," & Val(JISYFDW2(17, i))
                            wS += "," & Val(JISYFDW2(18, i))
                            wS += "," & Val(JISYFDW2(19, i))
                            wS += "," & Val(JISYFDW2(20, i))
                            wS += "," & Val(JISYFDW2(21, i))
                            wS += "," & Val(JISYFDW2(22, i))
                            wS += "," & Val(JISYFDW2(23, i))
                            wS += "," & Val(JISYFDW2(24, i))
                            wS += "," & Val(JISYFDW2(25, i))
                            wS += "," & Val(JISYFDW2(26, i))
                            wS += "," & Val(JISYFDW2(27, i))
                            wS += "," & Val(JISYFDW2(28, i))
                            wS += "," & Val(JISYFDW2(29, i))
                            wS += "," & Val(JISYFDW2(30, i))
                            wS += "," & Val(JISYFDW2(31, i))
                            wS += "," & Val(JISYFDW2(32, i))
                            wS += "," & Val(JISYFDW2(33, i))
                            wS += "," & Val(JISYFDW2(34, i))
                            wS += "," & Val(JISYFDW2(35, i))
                            wS += "," & Val(JISYFDW2(36, i))
                            wS += "," & Val(JISYFDW2(37, i))
                            wS += "," & Val(JISYFDW2(38, i))
                            wS += "," & Val(JISYFDW2(39, i))
                            wS += "," & Val(JISYFDW2(40, i))
                            wS += "," & Val(JISYFDW2(41, i))
                            wS += "," & "0"
                            wS += ", '" & DateTime.Today & "'"
                            wS += ")"
                            ' The result of the INSERT is not checked.
                            dbj.ExecuteSql5(wS)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure, including a date that will not parse, stops the loop with earlier
            ' records already written. It is rethrown with the method name prefixed and the
            ' original exception kept as the inner exception.
            Throw New Exception("DJIY0502 " & ex.Message, ex)
        End Try

        ' Reached only when the loop finishes without an exception, even if no record matched.
        DJIY0502 = True
    End Function

#End Region


End Class
