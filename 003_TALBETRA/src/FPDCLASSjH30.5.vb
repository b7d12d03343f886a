' Copies records from the two-dimensional string table JISYFDW2, which must be filled before the
' call, into the JISNB table as an upsert. DJIN0B00 walks the table's columns, one record per
' column, and stops at the first blank year. It keeps records whose field 7 is "NB" and whose year
' falls within the given range, and which pass the ワーク有 check against 保険者マスタ. For each such record
' it builds a composite key and runs an UPDATE on that key. It inserts a new row only when the
' update reports no affected rows.
Imports System.Web

Partial Public Class FPDCLASSjH30

    Public Function DJIN0B00(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim NENDO As String
        Dim TCD As String
        Dim DIV As String
        Dim CHKKEY As String
        Dim WW As String
        Dim RC As Integer
        Try
            ' The result stays False only when the early exit below is taken; any later failure
            ' leaves through the Catch instead of returning.
            DJIN0B00 = False
            ' Without a table there is nothing to copy, so the method returns False rather than
            ' True.
            If JISYFDW2 Is Nothing = True Then Exit Function
            WW = ""

            ' The first index selects a field and the second a record, so the loop runs over
            ' GetLength(1), the number of records.
            For II As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' Processing ends at the first record whose field 0 is Nothing or empty, so any
                ' records stored after a gap are never reached.
                If JISYFDW2(0, II) Is Nothing = True OrElse JISYFDW2(0, II) = "" Then Exit For
                ' Field 0 holds a two-digit year that is offset into the 2000s. For "25" this
                ' gives 25 + 2000 = 2025, formatted as "2025" and followed by "0101" to make
                ' "20250101". A non-numeric value makes Val return 0, which gives "20000101".
                NENDO = (Val(JISYFDW2(0, II)) + 2000).ToString("0000") & "0101"
                ' The text is parsed as a date and then assigned back to a String, so NENDO ends
                ' up in the date's current-culture text form. Both the range test and the SQL
                ' literal below use that form.
                NENDO = DateTime.Parse(NENDO.Substring(0, 4) & "/" & NENDO.Substring(4, 2) & "/" & NENDO.Substring(6, 2))
                ' NENDO and the bounds are all Strings, so the range test compares text, not
                ' dates. The caller must pass bounds in the same text format as the converted
                ' NENDO. Because And does not short-circuit, all three conditions are evaluated
                ' even when field 7 is not "NB".
                If JISYFDW2(7, II) = "NB" And NENDO >= g開始年度 And NENDO <= g終了年度 Then

                    ' The prefecture code comes from the caller and is the same for every record
                    ' in this run. DIV is always "00".
                    TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    DIV = "00"
                    ' The key is the four-digit year, "000000", the prefecture code, field 2
                    ' as three digits, and DIV as two digits. For year 2025, prefecture "13" and
                    ' field 2 "5" it is "20250000001300500", the same as for "005" (HCD 005).
                    CHKKEY = Date.Parse(NENDO).ToString("yyyy") _
                                           & "000000" _
                                           & TCD _
                                           & Val(JISYFDW2(2, II)).ToString("000") _
                                           & Integer.Parse(DIV).ToString("00")
                    ' Writing happens only when ワーク有 returns True for field 2 under this
                    ' prefecture and SEL=1 condition. When it returns False, the record is skipped
                    ' without any message.
                    If ワーク有(JISYFDW2(2, II), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then
                        WW = ""
                        WW = WW & "UPDATE JISNB"
                        WW = WW & "   SET "
                        WW = WW & "NENDO = '" & NENDO & "'"
                        WW = WW & ",TUKI = null"
                        ' TCD goes into the SQL unquoted, so the caller's string must already be a
                        ' valid literal for that column.
                        WW = WW & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' HCD is padded to three digits. For example, field 2 "5" becomes "005",
                        ' matching the HCD part of CHKKEY.
                        WW = WW & ",HCD = " & Val(JISYFDW2(2, II)).ToString("000")
                        WW = WW & ",DIV = 00"
                        ' Single quotes are doubled so the key cannot end the SQL string literal
                        ' early.
                        WW = WW & ",CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"
                        ' The fifty J columns come from fields 8 through 57 in order. Column J00rc
                        ' takes field 8 + (r-1)*5 + (c-1). For example, J0023 takes field 8 + 5 +
                        ' 2 = 15, and J0105 takes field 8 + 45 + 4 = 57. Val turns non-numeric
                        ' text into 0, so bad input is stored as zero rather than raising an
                        ' error.
                        WW = WW & ",J0011 = " & Val(JISYFDW2(8, II))
                        WW = WW & ",J0012 = " & Val(JISYFDW2(9, II))
                        WW = WW & ",J0013 = " & Val(JISYFDW2(10, II))
                        WW = WW & ",J0014 = " & Val(JISYFDW2(11, II))
                        WW = WW & ",J0015 = " & Val(JISYFDW2(12, II))
                        WW = WW & ",J0021 = " & Val(JISYFDW2(13, II))
                        WW = WW & ",J0022 = " & Val(JISYFDW2(14, II))
                        WW = WW & ",J0023 = " & Val(JISYFDW2(15, II))
                        WW = WW & ",J0024 = " & Val(JISYFDW2(16, II))
                        WW = WW & ",J0025 = " & Val(JISYFDW2(17, II))
                        WW = WW & ",J0031 = " & Val(JISYFDW2(18, II))
                        WW = WW & ",J0032 = " & Val(JISYFDW2(19, II))
                        WW = WW & ",J0033 = " & Val(JISYFDW2(20, II))
                        WW = WW & ",J0034 = " & Val(JISYFDW2(21, II))
                        WW = WW & ",J0035 = " & Val(JISYFDW2(22, II))
                        WW = WW & ",J0041 = " & Val(JISYFDW2(23, II))
                        WW = WW & ",J0042 = " & Val(JISYFDW2(24, II))
                        WW = WW & ",J0043 = " & Val(JISYFDW2(25, II))
                        WW = WW & ",J0044 = " & Val(JISYFDW2(26, II))
                        WW = WW & ",J0045 = " & Val(JISYFDW2(27, II))
                        WW = WW & ",J0051 = " & Val(JISYFDW2(28, II))
                        WW = WW & ",J0052 = " & Val(JISYFDW2(29, II))
                        WW = WW & ",J0053 = " & Val(JISYFDW2(30, II))
                        WW = WW & ",J0054 = " & Val(JISYFDW2(31, II))
                        WW = WW & ",J0055 = " & Val(JISYFDW2(32, II))
                        WW = WW & ",J0061 = " & Val(JISYFDW2(33, II))
                        WW = WW & ",J0062 = " & Val(JISYFDW2(34, II))
                        WW = WW & ",J0063 = " & Val(JISYFDW2(35, II))
                        WW = WW & ",J0064 = " & Val(JISYFDW2(36, II))
                        WW = WW & ",J0065 = " & Val(JISYFDW2(37, II))
                        WW = WW & ",J0071 = " & Val(JISYFDW2(38, II))
                        WW = WW & ",J0072 = " & Val(JISYFDW2(39, II))
                        WW = WW & ",J0073 = " & Val(JISYFDW2(40, II))
                        WW = WW & ",J0074 = " & Val(JISYFDW2(41, II))
                        WW = WW & ",J0075 = " & Val(JISYFDW2(42, II))
                        WW = WW & ",J0081 = " & Val(JISYFDW2(43, II))
                        WW = WW & ",J0082 = " & Val(JISYFDW2(44, II))
                        WW = WW & ",J0083 = " & Val(JISYFDW2(45, II))
                        WW = WW & ",J0084 = " & Val(JISYFDW2(46, II))
                        WW = WW & ",J0085 = " & Val(JISYFDW2(47, II))
                        WW = WW & ",J0091 = " & Val(JISYFDW2(48, II))
                        WW = WW & ",J0092 = " & Val(JISYFDW2(49, II))
                        WW = WW & ",J0093 = " & Val(JISYFDW2(50, II))
                        WW = WW & ",J0094 = " & Val(JISYFDW2(51, II))
                        WW = WW & ",J0095 = " & Val(JISYFDW2(52, II))
                        WW = WW & ",J0101 = " & Val(JISYFDW2(53, II))
                        WW = WW & ",J0102 = " & Val(JISYFDW2(54, II))
                        WW = WW & ",J0103 = " & Val(JISYFDW2(55, II))
                        WW = WW & ",J0104 = " & Val(JISYFDW2(56, II))
                        WW = WW & ",J0105 = " & Val(JISYFDW2(57, II))
                        ' Every row written by this method is marked SEL = 0, both here and in the
                        ' insert below.
                        WW = WW & ",SEL = 0"
                        ' Today's date goes into the SQL as quoted text in its current-culture
                        ' string form.
                        WW = WW & ",CDATE = '" & Date.Today & "'"
                        WW = WW & " WHERE "
                        ' The update matches only on CHKKEY. Because the key combines year,
                        ' prefecture, HCD and DIV, repeated runs overwrite the same row instead of
                        ' adding duplicates.
                        WW = WW & "CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"

                        ' ExecuteSql5's return value is used as the count of affected rows. A
                        ' result of zero or less is what triggers the insert.
                        RC = dbj.ExecuteSql5(WW)
                        ' This branch runs when no existing row matched the key, which makes the
                        ' update-then-insert pair an upsert.
                        If RC <= 0 Then
                            WW = ""
                            ' The column list and the Values list are matched by position. Adding,
                            ' removing or reordering a column in one list requires the same change
                            ' at the same place in the other.
                            WW = WW & "Insert Into JISNB"
                            WW = WW & "  ("
                            WW = WW & "NENDO"
                            WW = WW & ",TUKI"
                            WW = WW & ",TCD"
                            WW = WW & ",HCD"
                            WW = WW & ",DIV"
                            WW = WW & ",CHKKEY"
                            WW = WW & ",J0011"
                            WW = WW & ",J0012"
                            WW = WW & ",J0013"
                            WW = WW & ",J0014"
                            WW = WW & ",J0015"
                            WW = WW & ",J0021"
                            WW = WW & ",J0022"
                            WW = WW & ",J0023"
                            WW = WW & ",J0024"
                            WW = WW & ",J0025"
                            WW = WW & ",J0031"
                            WW = WW & ",J0032"
                            WW = WW & ",J0033"
                            WW = WW & ",J0034"
                            WW = WW & ",J0035"
                            WW = WW & ",J0041"
                            WW = WW & ",J0042"
                            WW = WW & ",J0043"
                            WW = WW & ",J0044"
                            WW = WW & ",J0045"
                            WW = WW & ",J0051"
                            WW = WW & ",J0052"
                            WW = WW & ",J0053"
                            WW = WW & ",J0054"
                            WW = WW & ",J0055"
                            WW = WW & ",J0061"
                            WW = WW & ",J0062"
                            WW = WW & ",J0063"
                            WW = WW & ",J0064"
                            WW = WW & ",J0065"
                            WW = WW & ",J0071"
                            WW = WW & ",J0072"
                            WW = WW & ",J0073"
                            WW = WW & ",J0074"
                            WW = WW & ",J0075"
                            WW = WW & ",J0081"
                            WW = WW & ",J0082"
                            WW = WW & ",J0083"
                            WW = WW & ",J0084"
                            WW = WW & ",J0085"
                            WW = WW & ",J0091"
                            WW = WW & ",J0092"
                            WW = WW & ",J0093"
                            WW = WW & ",J0094"
                            WW = WW & ",J0095"
                            WW = WW & ",J0101"
                            WW = WW & ",J0102"
                            WW = WW & ",J0103"
                            WW = WW & ",J0104"
                            WW = WW & ",J0105"
                            WW = WW & ",SEL"
                            WW = WW & ",CDATE"
                            WW = WW & ") Values  ("
                            ' NENDO is quoted here, and TUKI on the next line is stored as null,
                            ' the same as in the update.
                            WW = WW & " '" & NENDO & "'"
                            WW = WW & ", null"
                            WW = WW & "," & TCD
                            ' The HCD, DIV and CHKKEY values here are built the same way as in the
                            ' update, so a later run finds this row by its key.
                            WW = WW & "," & Val(JISYFDW2(2, II)).ToString("000")
                            WW = WW & "," & DIV
                            WW = WW & ",'" & CHKKEY.Replace("'", "''") & "'"
                            ' Fields 8 through 57 follow in the same order as columns J0011
                            ' through J0105 above.
                            WW = WW & "," & Val(JISYFDW2(8, II))
                            WW = WW & "," & Val(JISYFDW2(9, II))
                            WW = WW & "," & Val(JISYFDW2(10, II))
                            WW = WW & "," & Val(JISYFDW2(11, II))
                            WW = WW & "," & Val(JISYFDW2(12, II))
                            WW = WW & "," & Val(JISYFDW2(13, II))
                            WW = WW & "," & Val(JISYFDW2(14, II))
                            WW = WW & "," & Val(JISYFDW2(15, II))
                            WW = WW & "," & Val(JISYFDW2(16, II))
                            WW = WW & "," & Val(JISYFDW2(17, II))
                            WW = WW & "," & Val(JISYFDW2(18, II))
                            WW = WW & "," & Val(JISYFDW2(19, II))
                            WW = WW & "," & Val(JISYFDW2(20, II))
                            WW = WW & "," & Val(JISYFDW2(21, II))
                            WW = WW & "," & Val(JISYFDW2(22, II))
                            WW = WW & "," & Val(JISYFDW2(23, II))
                            WW = WW & "," & Val(JISYFDW2(24, II))
                            WW = WW & "," & Val(JISYFDW2(25, II))
                            WW = WW & "," & Val(JISYFDW2(26, II))
                            WW = WW & "," & Val(JISYFDW2(27, II))
                            WW = WW & "," & Val(JISYFDW2(28, II))
                            WW = WW & "," & Val(JISYFDW2(29, II))
                            WW = WW & "," & Val(JISYFDW2(30, II))
                            WW = WW & "," & Val(JISYFDW2(31, II))
                            WW = WW & "," & Val(JISYFDW2(32, II))
                            WW = WW & "," & Val(JISYFDW2(33, II))
                            WW = WW & "," & Val(JISYFDW2(34, II))
                            WW = WW & "," & Val(JISYFDW2(35, II))
                            WW = WW & "," & Val(JISYFDW2(36, II))
                            WW = WW & "," & Val(JISYFDW2(37, II))
                            WW = WW & "," & Val(JISYFDW2(38, II))
                            WW = WW & "," & Val(JISYFDW2(39, II))
                            WW = WW & "," & Val(JISYFDW2(40, II))
                            WW = WW & "," & Val(JISYFDW2(41, II))
                            WW = WW & "," & Val(JISYFDW2(42, II))
                            WW = WW & "," & Val(JISYFDW2(43, II))
                            WW = WW & "," & Val(JISYFDW2(44, II))
                            WW = WW & "," & Val(JISYFDW2(45, II))
                            WW = WW & "," & Val(JISYFDW2(46, II))
                            WW = WW & "," & Val(JISYFDW2(47, II))
                            WW = WW & "," & Val(JISYFDW2(48, II))
                            WW = WW & "," & Val(JISYFDW2(49, II))
                            WW = WW & "," & Val(JISYFDW2(50, II))
                            WW = WW & "," & Val(JISYFDW2(51, II))
                            WW = WW & "," & Val(JISYFDW2(52, II))
                            WW = WW & "," & Val(JISYFDW2(53, II))
                            WW = WW & "," & Val(JISYFDW2(54, II))
                            WW = WW & "," & Val(JISYFDW2(55, II))
                            WW = WW & "," & Val(JISYFDW2(56, II))
                            WW = WW & "," & Val(JISYFDW2(57, II))
                            ' SEL is written as 0 and CDATE as today's date, the same as in the
                            ' update.
                            WW = WW & "," & "0"
                            WW = WW & ", '" & Date.Today & "'"
                            WW = WW & ")"
                            ' The result of the insert is not checked, so an insert that writes
                            ' nothing still lets the loop continue.
                            RC = dbj.ExecuteSql5(WW)
                        End If
                    End If
                End If
            Next II
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Statements already executed for earlier records are not undone
            ' here.
            Throw New Exception("DJIN0B00 " & ex.Message, ex)
        End Try
        ' True is returned only after the loop finishes without an exception, even if no record
        ' qualified for writing.
        DJIN0B00 = True
    End Function

End Class
