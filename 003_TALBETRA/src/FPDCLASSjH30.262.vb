' Upserts yearly figures from the shared two-dimensional string array JISYFDW2 into the JISY21
' table for one prefecture. DJIY2100 treats the array's second dimension as records and stops at
' the first record whose first cell is empty. It keeps only records tagged Y21 whose year falls in
' the caller's range and whose insurer code passes the ワーク有 check. For each kept record it builds
' a key from year, prefecture and insurer and runs an UPDATE on that key. It runs an INSERT only
' when the UPDATE's result from dbj.ExecuteSql5 is zero or less. JISYFDW2 must be filled before
' the call.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing; otherwise it returns True after the loop or
    ''' throws a wrapped exception. The year bounds are compared as text against a date string built
    ''' for each record. To match as intended, they need the same format that converting a DateTime
    ''' to String gives under the current culture.
    ''' </summary>
    Public Function DJIY2100(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim sql As String
        Dim wPath年度 As String
        Dim w年度 As String
        Dim wTCD As String
        Dim wHCD As String
        Dim wKEY As String
        Dim wCNT As Integer

        DJIY2100 = False

        Try

            ' With no array there is nothing to process, so the method reports failure without
            ' sending any SQL.
            If JISYFDW2 Is Nothing Then
                DJIY2100 = False
                Exit Function
            End If

            sql = ""

            ' Dimension 1 indexes records and dimension 0 indexes fields, so JISYFDW2(f, px) is
            ' field f of record px. The loop ends at the first record whose field 0 is Nothing or
            ' empty, so records after such a gap are never read.
            For px = 0 To JISYFDW2.GetLength(1) - 1
                If JISYFDW2(0, px) Is Nothing Then
                    Exit For
                ElseIf JISYFDW2(0, px) = "" Then
                    Exit For
                End If

                ' Field 0 holds a two-digit year. For example, "24" gives Val 24, plus 2000 is
                ' 2024, which is formatted as "2024" and followed by "0101" to make "20240101". A
                ' non-numeric field gives Val 0 and so the year 2000.
                wPath年度 = (Val(JISYFDW2(0, px)) + 2000).ToString("0000") & "0101"
                ' The eight-character text is split into 2024/01/01 and parsed. Assigning the
                ' DateTime to the String w年度 converts it back using the current culture's date
                ' format, and that text is what NENDO stores and what the range test compares.
                w年度 = System.DateTime.Parse(wPath年度.Substring(0, 4) & "/" & wPath年度.Substring(4, 2) & "/" & wPath年度.Substring(6, 2))

                ' Only records whose field 7 is Y21 are written. The range test is a string
                ' comparison that includes both ends.
                If JISYFDW2(7, px) = "Y21" And w年度 >= g開始年度 And w年度 <= g終了年度 Then

                    ' The key takes the prefecture parameter as raw text, while the TCD column
                    ' below receives Val of it. So "13" and "013" store the same TCD but produce
                    ' different keys.
                    wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    wHCD = "00"
                    ' For year 2024, prefecture "13" and insurer "001" it is "20240000001300100".
                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    wKEY = System.DateTime.Parse(w年度).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, px)).ToString("000") & Integer.Parse(wHCD).ToString("00")

                    ' The insurer code in field 2 is checked through ワーク有 against 保険者マスタ, column
                    ' HCD, filtered to this prefecture and SEL=1. Records that fail the check are
                    ' skipped silently, with no error.
                    If ワーク有(JISYFDW2(2, px), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") = True Then

                        sql = ""
                        ' The UPDATE comes first and matches on CHKKEY alone. A re-run for the
                        ' same year, prefecture and insurer therefore overwrites the existing row
                        ' instead of adding a second one.
                        sql = sql & "UPDATE JISY21"

                        sql = sql & "   SET "
                        sql = sql & "NENDO = '" & w年度 & "'"
                        sql = sql & ",TUKI = null"
                        ' TCD and HCD are written as bare numeric literals, so HCD's three-digit
                        ' form such as 005 is still read as a number by SQL.
                        sql = sql & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        sql = sql & ",HCD = " & Val(JISYFDW2(2, px)).ToString("000")
                        sql = sql & ",DIV = 00"
                        sql = sql & ",CHKKEY = '" & wKEY.Replace("'", "''") & "'"
                        ' Fields 8 to 42 fill five groups of seven columns in order, for groups
                        ' ending in 1, 2, 3, 4 and 6. Within each group the seventh value, J008x,
                        ' is divided by 1000000000, so a field of 1500000000 is stored as 1.5. An
                        ' empty field gives Val 0.
                        sql = sql & ",J0011 = " & Val(JISYFDW2(8, px))
                        sql = sql & ",J0031 = " & Val(JISYFDW2(9, px))
                        sql = sql & ",J0041 = " & Val(JISYFDW2(10, px))
                        sql = sql & ",J0051 = " & Val(JISYFDW2(11, px))
                        sql = sql & ",J0061 = " & Val(JISYFDW2(12, px))
                        sql = sql & ",J0071 = " & Val(JISYFDW2(13, px))
                        sql = sql & ",J0081 = " & Val(JISYFDW2(14, px)) / 1000000000
                        sql = sql & ",J0012 = " & Val(JISYFDW2(15, px))
                        sql = sql & ",J0032 = " & Val(JISYFDW2(16, px))
                        sql = sql & ",J0042 = " & Val(JISYFDW2(17, px))
                        sql = sql & ",J0052 = " & Val(JISYFDW2(18, px))
                        sql = sql & ",J0062 = " & Val(JISYFDW2(19, px))
                        sql = sql & ",J0072 = " & Val(JISYFDW2(20, px))
                        sql = sql & ",J0082 = " & Val(JISYFDW2(21, px)) / 1000000000
                        sql = sql & ",J0013 = " & Val(JISYFDW2(22, px))
                        sql = sql & ",J0033 = " & Val(JISYFDW2(23, px))
                        sql = sql & ",J0043 = " & Val(JISYFDW2(24, px))
                        sql = sql & ",J0053 = " & Val(JISYFDW2(25, px))
                        sql = sql & ",J0063 = " & Val(JISYFDW2(26, px))
                        sql = sql & ",J0073 = " & Val(JISYFDW2(27, px))
                        sql = sql & ",J0083 = " & Val(JISYFDW2(28, px)) / 1000000000
                        sql = sql & ",J0014 = " & Val(JISYFDW2(29, px))
                        sql = sql & ",J0034 = " & Val(JISYFDW2(30, px))
                        sql = sql & ",J0044 = " & Val(JISYFDW2(31, px))
                        sql = sql & ",J0054 = " & Val(JISYFDW2(32, px))
                        sql = sql & ",J0064 = " & Val(JISYFDW2(33, px))
                        sql = sql & ",J0074 = " & Val(JISYFDW2(34, px))
                        sql = sql & ",J0084 = " & Val(JISYFDW2(35, px)) / 1000000000
                        sql = sql & ",J0016 = " & Val(JISYFDW2(36, px))
                        sql = sql & ",J0036 = " & Val(JISYFDW2(37, px))
                        sql = sql & ",J0046 = " & Val(JISYFDW2(38, px))
                        sql = sql & ",J0056 = " & Val(JISYFDW2(39, px))
                        sql = sql & ",J0066 = " & Val(JISYFDW2(40, px))
                        sql = sql & ",J0076 = " & Val(JISYFDW2(41, px))
                        sql = sql & ",J0086 = " & Val(JISYFDW2(42, px)) / 1000000000
                        ' Field 43 is read as five single characters, each stored as one digit in
                        ' J0901, J0902, J0903, J0904 and J0906. Substring throws if the text is
                        ' shorter than five characters, and that exception reaches the Catch
                        ' below. A non-digit character gives 0.
                        sql = sql & ",J0901 = " & Val(JISYFDW2(43, px).Substring(0, 1)).ToString("0")
                        sql = sql & ",J0902 = " & Val(JISYFDW2(43, px).Substring(1, 1)).ToString("0")
                        sql = sql & ",J0903 = " & Val(JISYFDW2(43, px).Substring(2, 1)).ToString("0")
                        sql = sql & ",J0904 = " & Val(JISYFDW2(43, px).Substring(3, 1)).ToString("0")
                        sql = sql & ",J0906 = " & Val(JISYFDW2(43, px).Substring(4, 1)).ToString("0")
                        ' Every write resets SEL to 0 and sets CDATE to today's date in the
                        ' current culture's string form.
                        sql = sql & ",SEL = 0"
                        sql = sql & ",CDATE = '" & System.DateTime.Today & "'"

                        sql = sql & " WHERE "
                        sql = sql & "CHKKEY = '" & wKEY.Replace("'", "''") & "'"

                        ' The result of ExecuteSql5 is converted to Integer, and zero or less is
                        ' taken to mean no row matched the key. Only then is the same record
                        ' inserted with identical values. The two statements must stay in step, so
                        ' a column added to one needs adding to the other.
                        If CInt(dbj.ExecuteSql5(sql)) <= 0 Then

                            sql = ""
                            sql = sql & "Insert Into JISY21"

                            sql = sql & "  ("
                            sql = sql & "NENDO"
                            sql = sql & ",TUKI"
                            sql = sql & ",TCD"
                            sql = sql & ",HCD"
                            sql = sql & ",DIV"
                            sql = sql & ",CHKKEY"
                            sql = sql & ",J0011"
                            sql = sql & ",J0031"
                            sql = sql & ",J0041"
                            sql = sql & ",J0051"
                            sql = sql & ",J0061"
                            sql = sql & ",J0071"
                            sql = sql & ",J0081"
                            sql = sql & ",J0012"
                            sql = sql & ",J0032"
                            sql = sql & ",J0042"
                            sql = sql & ",J0052"
                            sql = sql & ",J0062"
                            sql = sql & ",J0072"
                            sql = sql & ",J0082"
                            sql = sql & ",J0013"
                            sql = sql & ",J0033"
                            sql = sql & ",J0043"
                            sql = sql & ",J0053"
                            sql = sql & ",J0063"
                            sql = sql & ",J0073"
                            sql = sql & ",J0083"
                            sql = sql & ",J0014"
                            sql = sql & ",J0034"
                            sql = sql & ",J0044"
                            sql = sql & ",J0054"
                            sql = sql & ",J0064"
                            sql = sql & ",J0074"
                            sql = sql & ",J0084"
                            sql = sql & ",J0016"
                            sql = sql & ",J0036"
                            sql = sql & ",J0046"
                            sql = sql & ",J0056"
                            sql = sql & ",J0066"
                            sql = sql & ",J0076"
                            sql = sql & ",J0086"
                            sql = sql & ",J0901"
                            sql = sql & ",J0902"
                            sql = sql & ",J0903"
                            sql = sql & ",J0904"
                            sql = sql & ",J0906"
                            sql = sql & ",SEL"
                            sql = sql & ",CDATE"
                            sql = sql & ") Values  ("

                            ' Values follow the order of the column list above. TUKI is null and
                            ' DIV is 00, as in the UPDATE.
                            sql = sql & " '" & w年度 & "'"
                            sql = sql & ", null"
                            sql = sql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sql = sql & "," & Val(JISYFDW2(2, px)).ToString("000")
                            sql = sql & "," & "00"
                            sql = sql & ",'" & wKEY.Replace("'", "''") & "'"
                            sql = sql & "," & Val(JISYFDW2(8, px))
                            sql = sql & "," & Val(JISYFDW2(9, px))
                            sql = sql & "," & Val(JISYFDW2(10, px))
                            sql = sql & "," & Val(JISYFDW2(11, px))
                            sql = sql & "," & Val(JISYFDW2(12, px))
                            sql = sql & "," & Val(JISYFDW2(13, px))
                            sql = sql & "," & Val(JISYFDW2(14, px)) / 1000000000
                            sql = sql & "," & Val(JISYFDW2(15, px))
                            sql = sql & "," & Val(JISYFDW2(16, px))
                            sql = sql & "," & Val(JISYFDW2(17, px))
                            sql = sql & "," & Val(JISYFDW2(18, px))
                            sql = sql & "," & Val(JISYFDW2(19, px))
                            sql = sql & "," & Val(JISYFDW2(20, px))
                            sql = sql & "," & Val(JISYFDW2(21, px)) / 1000000000
                            sql = sql & "," & Val(JISYFDW2(22, px))
                            sql = sql & "," & Val(JISYFDW2(23, px))
                            sql = sql & "," & Val(JISYFDW2(24, px))
                            sql = sql & "," & Val(JISYFDW2(25, px))
                            sql = sql & "," & Val(JISYFDW2(26, px))
                            sql = sql & "," & Val(JISYFDW2(27, px))
                            sql = sql & "," & Val(JISYFDW2(28, px)) / 1000000000
                            sql = sql & "," & Val(JISYFDW2(29, px))
                            sql = sql & "," & Val(JISYFDW2(30, px))
                            sql = sql & "," & Val(JISYFDW2(31, px))
                            sql = sql & "," & Val(JISYFDW2(32, px))
                            sql = sql & "," & Val(JISYFDW2(33, px))
                            sql = sql & "," & Val(JISYFDW2(34, px))
                            sql = sql & "," & Val(JISYFDW2(35, px)) / 1000000000
                            sql = sql & "," & Val(JISYFDW2(36, px))
                            sql = sql & "," & Val(JISYFDW2(37, px))
                            sql = sql & "," & Val(JISYFDW2(38, px))
                            sql = sql & "," & Val(JISYFDW2(39, px))
                            sql = sql & "," & Val(JISYFDW2(40, px))
                            sql = sql & "," & Val(JISYFDW2(41, px))
                            sql = sql & "," & Val(JISYFDW2(42, px)) / 1000000000
                            ' Field 43 is split the same way here as in the UPDATE.
                            sql = sql & "," & Val(JISYFDW2(43, px).Substring(0, 1)).ToString("0")
                            sql = sql & "," & Val(JISYFDW2(43, px).Substring(1, 1)).ToString("0")
                            sql = sql & "," & Val(JISYFDW2(43, px).Substring(2, 1)).ToString("0")
                            sql = sql & "," & Val(JISYFDW2(43, px).Substring(3, 1)).ToString("0")
                            sql = sql & "," & Val(JISYFDW2(43, px).Substring(4, 1)).ToString("0")
                            sql = sql & "," & "0"
                            sql = sql & ", '" & System.DateTime.Today & "'"
                            sql = sql & ")"

                            wCNT = dbj.ExecuteSql5(sql)

                        End If
                    End If
                End If

            Next

        Catch ex As Exception
            ' Any failure, whether from date parsing, Substring or either SQL call, is rethrown
            ' with DJIY2100 prefixed to the message and the original exception kept as the inner
            ' exception. Statements already run for earlier records are not undone here.
            Throw New Exception("DJIY2100" & " " & ex.Message, ex)
        End Try

        ' This is reached only when the loop ends without an exception, even if no record
        ' qualified and nothing was written.
        DJIY2100 = True

    End Function

End Class
