' Copies rows of the shared two-dimensional array JISYFDW2 into table JISY07041 for one prefecture
' code and a range of years. The array is indexed column first and row second. Each row, up to the
' first blank column-0 cell, is checked for record type "Y64" and for a year inside the range. A
' matching row is written with an UPDATE keyed on a computed CHKKEY, and an INSERT follows when
' that update reports no row. Rows are written only when ワーク有 returns True for their insurer code,
' and JISYFDW2 must be filled before this runs.
Imports TALBETRA.CmnSpr
Imports TALBETRA.DbOpelation
Imports TALBETRA.FileOpe
Imports TALBETRA.UserAccesLog
Imports TALBETRA.frmPrint
Imports System.Web.UI

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' 事業状況報告　（平成２９年度事業年報、月次報告等）
    ''' 審査支払手数料等に関する報告
    ''' 　（H29_当初J52～J56_保険者分）
    ''' </summary>
    Public Function DJIY060401(ByVal g開始年度 As String,
                               ByVal g終了年度 As String,
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Stays False only on the early return below. Every other path either returns True or
        ' throws.
        Dim r As Boolean = False              ' 関数戻り値

        Try
            ' With no array loaded there is nothing to copy, so the caller gets False instead of
            ' an exception.
            If JISYFDW2 Is Nothing Then
                r = False
                Return r
            End If

            Dim wSQL As String = ""              'SQL文
            Dim wCNT As Integer

            Dim w年月日 As String
            Dim w提出年月 As String


            ' GetLength(1) is the row count, because the second index selects the row and the
            ' first selects the column.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The scan ends at the first row whose column 0 is Nothing or empty. Rows after
                ' such a gap are never read, even when they hold data.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                ' Column 0 holds a two-digit year offset from 2000. For example, "17" gives 2017
                ' and then "20170101". Val returns 0 for non-numeric text, so such a row becomes
                ' year 2000.
                w年月日 = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"


                ' The parsed DateTime is assigned to a String, so its text follows the current
                ' culture's default date format. The range check and the NENDO column both use
                ' this text, and it is parsed back into a date when the key is built.
                w提出年月 = DateTime.Parse(w年月日.Substring(0, 4) & "/" & w年月日.Substring(4, 2) & "/" & w年月日.Substring(6, 2))

                ' The bounds are inclusive and are compared as strings, not as dates. g開始年度 and
                ' g終了年度 must therefore use the same text format as w提出年月, or rows are wrongly kept
                ' or skipped. All three conditions are evaluated because And does not
                ' short-circuit.
                If JISYFDW2(7, i) = "Y64" And
                    w提出年月 >= g開始年度 And
                    w提出年月 <= g終了年度 Then

                    ' DIV is fixed at "00", and Integer.Parse(...).ToString("00") in the key keeps
                    ' it as "00".
                    Dim ｗTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim ｗDIV = "00"

                    ' For example, 2017, "13" and "123" give "20170000001312300". The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    Dim ｗCHKKEY1 = DateTime.Parse(w提出年月).ToString("yyyy") & "000000" & ｗTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(ｗDIV).ToString("00")
                    ' Single quotes are doubled so the key can sit inside a quoted SQL literal.
                    ' The same escaped text is used in SET, in WHERE and in the INSERT values.
                    Dim ｗCHKKEYLIT = ｗCHKKEY1.Replace("'", "''")
                    ' Integer.Parse drops leading zeros, so "01" becomes "1" for the TCD column
                    ' and the master filter, while CHKKEY keeps the parameter exactly as passed.
                    ' Text that is not an integer throws and ends the whole call.
                    Dim ｗTCDNUM = Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()



                    ' The prefecture number is placed straight into the condition text passed to
                    ' ワーク有. A row whose insurer code fails this check is skipped without any
                    ' error.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & ｗTCDNUM & "  And  SEL=1") Then
                        wSQL = ""
                        wSQL = wSQL & "UPDATE JISY07041"
                        wSQL = wSQL & "   SET "
                        wSQL = wSQL & "NENDO = '" & w提出年月 & "'"
                        ' TUKI is always written as NULL, so these rows carry a year but no month.
                        wSQL = wSQL & ",TUKI = " & "null"
                        wSQL = wSQL & ",TCD = " & ｗTCDNUM
                        ' HCD goes in as an unquoted three-digit literal such as 005, the same
                        ' padded form used inside CHKKEY.
                        wSQL = wSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        wSQL = wSQL & ",DIV = " & "00"
                        wSQL = wSQL & ",CHKKEY = '" & ｗCHKKEYLIT & "'"

                        ' Array columns 8 through 72 map in order onto the J columns. The INSERT
                        ' repeats this mapping, so any column added or moved here must be changed
                        ' at the same position in both statements. Val reads the leading number
                        ' and gives 0 for empty or non-numeric text; for example, "12abc" gives
                        ' 12.
                        wSQL = wSQL & ",J5222 = " & Val(JISYFDW2(8, i))
                        wSQL = wSQL & ",J5232 = " & Val(JISYFDW2(9, i))
                        wSQL = wSQL & ",J5242 = " & Val(JISYFDW2(10, i))
                        wSQL = wSQL & ",J5251 = " & Val(JISYFDW2(11, i))
                        wSQL = wSQL & ",J5252 = " & Val(JISYFDW2(12, i))
                        ' The sign is dropped and the value is rounded to a whole number padded to
                        ' 13 digits. That string is then converted back to a number and divided by
                        ' 1e12, so "1234567890123" is stored as 1.234567890123. Unlike Val,
                        ' Decimal.Parse throws on empty text, which aborts the remaining rows.
                        wSQL = wSQL & ",J5253 = " & Math.Abs(Decimal.Parse(JISYFDW2(13, i))).ToString("0000000000000") / 1000000000000.0
                        wSQL = wSQL & ",J5261 = " & Val(JISYFDW2(14, i))
                        wSQL = wSQL & ",J5262 = " & Val(JISYFDW2(15, i))
                        wSQL = wSQL & ",J5263 = " & Val(JISYFDW2(16, i))
                        wSQL = wSQL & ",J5471 = " & Val(JISYFDW2(17, i))
                        wSQL = wSQL & ",J5472 = " & Val(JISYFDW2(18, i))
                        wSQL = wSQL & ",J5473 = " & Val(JISYFDW2(19, i))
                        wSQL = wSQL & ",J5281 = " & Val(JISYFDW2(20, i))
                        wSQL = wSQL & ",J5282 = " & Val(JISYFDW2(21, i))
                        wSQL = wSQL & ",J5283 = " & Val(JISYFDW2(22, i))
                        wSQL = wSQL & ",J5291 = " & Val(JISYFDW2(23, i))
                        wSQL = wSQL & ",J5292 = " & Val(JISYFDW2(24, i))
                        ' Uses the same absolute-value and 1e12 scaling as J5253. J5333, J5433,
                        ' J5434, J5443 and J5534 follow the same pattern.
                        wSQL = wSQL & ",J5293 = " & Math.Abs(Decimal.Parse(JISYFDW2(25, i))).ToString("0000000000000") / 1000000000000.0
                        wSQL = wSQL & ",J5301 = " & Val(JISYFDW2(26, i))
                        wSQL = wSQL & ",J5302 = " & Val(JISYFDW2(27, i))
                        wSQL = wSQL & ",J5303 = " & Val(JISYFDW2(28, i))
                        wSQL = wSQL & ",J5451 = " & Val(JISYFDW2(29, i))
                        wSQL = wSQL & ",J5452 = " & Val(JISYFDW2(30, i))
                        wSQL = wSQL & ",J5453 = " & Val(JISYFDW2(31, i))
                        wSQL = wSQL & ",J5321 = " & Val(JISYFDW2(32, i))
                        wSQL = wSQL & ",J5322 = " & Val(JISYFDW2(33, i))
                        wSQL = wSQL & ",J5323 = " & Val(JISYFDW2(34, i))
                        wSQL = wSQL & ",J5331 = " & Val(JISYFDW2(35, i))
                        wSQL = wSQL & ",J5332 = " & Val(JISYFDW2(36, i))
                        wSQL = wSQL & ",J5333 = " & Math.Abs(Decimal.Parse(JISYFDW2(37, i))).ToString("0000000000000") / 1000000000000.0
                        wSQL = wSQL & ",J5371 = " & Val(JISYFDW2(38, i))
                        wSQL = wSQL & ",J5372 = " & Val(JISYFDW2(39, i))
                        wSQL = wSQL & ",J5373 = " & Val(JISYFDW2(40, i))
                        wSQL = wSQL & ",J5381 = " & Val(JISYFDW2(41, i))
                        wSQL = wSQL & ",J5382 = " & Val(JISYFDW2(42, i))
                        wSQL = wSQL & ",J5383 = " & Val(JISYFDW2(43, i))
                        wSQL = wSQL & ",J5391 = " & Val(JISYFDW2(44, i))
                        wSQL = wSQL & ",J5392 = " & Val(JISYFDW2(45, i))
                        wSQL = wSQL & ",J5393 = " & Val(JISYFDW2(46, i))
                        wSQL = wSQL & ",J5401 = " & Val(JISYFDW2(47, i))
                        wSQL = wSQL & ",J5402 = " & Val(JISYFDW2(48, i))
                        wSQL = wSQL & ",J5403 = " & Val(JISYFDW2(49, i))
                        wSQL = wSQL & ",J5411 = " & Val(JISYFDW2(50, i))
                        wSQL = wSQL & ",J5412 = " & Val(JISYFDW2(51, i))
                        wSQL = wSQL & ",J5413 = " & Val(JISYFDW2(52, i))
                        wSQL = wSQL & ",J5421 = " & Val(JISYFDW2(53, i))
                        wSQL = wSQL & ",J5422 = " & Val(JISYFDW2(54, i))
                        wSQL = wSQL & ",J5423 = " & Val(JISYFDW2(55, i))
                        wSQL = wSQL & ",J5431 = " & Val(JISYFDW2(56, i))
                        wSQL = wSQL & ",J5432 = " & Val(JISYFDW2(57, i))
                        wSQL = wSQL & ",J5433 = " & Math.Abs(Decimal.Parse(JISYFDW2(58, i))).ToString("0000000000000") / 1000000000000.0
                        wSQL = wSQL & ",J5434 = " & Math.Abs(Decimal.Parse(JISYFDW2(59, i))).ToString("0000000000000") / 1000000000000.0
                        wSQL = wSQL & ",J5441 = " & Val(JISYFDW2(60, i))
                        wSQL = wSQL & ",J5442 = " & Val(JISYFDW2(61, i))
                        wSQL = wSQL & ",J5443 = " & Math.Abs(Decimal.Parse(JISYFDW2(62, i))).ToString("0000000000000") / 1000000000000.0
                        wSQL = wSQL & ",J5501 = " & Val(JISYFDW2(63, i))
                        wSQL = wSQL & ",J5511 = " & Val(JISYFDW2(64, i))
                        wSQL = wSQL & ",J5521 = " & Val(JISYFDW2(65, i))
                        wSQL = wSQL & ",J5531 = " & Val(JISYFDW2(66, i))
                        wSQL = wSQL & ",J5532 = " & Val(JISYFDW2(67, i))
                        ' This column is divided by 100000 instead of 1e12. For example, "1234567"
                        ' is padded to "0000001234567" and stored as 12.34567.
                        wSQL = wSQL & ",J5533 = " & Math.Abs(Decimal.Parse(JISYFDW2(68, i))).ToString("0000000000000") / 100000.0
                        wSQL = wSQL & ",J5534 = " & Math.Abs(Decimal.Parse(JISYFDW2(69, i))).ToString("0000000000000") / 1000000000000.0
                        wSQL = wSQL & ",J5541 = " & Val(JISYFDW2(70, i))
                        wSQL = wSQL & ",J5551 = " & Val(JISYFDW2(71, i))
                        wSQL = wSQL & ",J5561 = " & Val(JISYFDW2(72, i))


                        ' Every written row gets SEL 0, and the INSERT sets the same value.
                        wSQL = wSQL & ",SEL = 0"
                        ' CDATE receives today's date, quoted and converted to text by the current
                        ' culture, with a midnight time part.
                        wSQL = wSQL & ",CDATE = '" & DateTime.Today & "'"


                        ' Only CHKKEY identifies the row to overwrite, so two array rows with the
                        ' same year, prefecture and insurer code leave only the later values.
                        wSQL = wSQL & " WHERE "
                        wSQL = wSQL & "CHKKEY = '" & ｗCHKKEYLIT & "'"

                        ' Updating first lets a rerun for the same year, prefecture and insurer
                        ' overwrite the row instead of adding a duplicate. A result of zero or
                        ' less from ExecuteSql5 is taken to mean no existing row.
                        If CInt(dbj.ExecuteSql5(wSQL)) <= 0 Then
                            wSQL = ""
                            ' The column order here must match the value order below one for one,
                            ' because values are matched by position only.
                            wSQL = wSQL & "Insert Into JISY07041"
                            wSQL = wSQL & "  ("
                            wSQL = wSQL & "NENDO"
                            wSQL = wSQL & ",TUKI"
                            wSQL = wSQL & ",TCD"
                            wSQL = wSQL & ",HCD"
                            wSQL = wSQL & ",DIV"
                            wSQL = wSQL & ",CHKKEY"
                            wSQL = wSQL & ",J5222"
                            wSQL = wSQL & ",J5232"
                            wSQL = wSQL & ",J5242"
                            wSQL = wSQL & ",J5251"
                            wSQL = wSQL & ",J5252"
                            wSQL = wSQL & ",J5253"
                            wSQL = wSQL & ",J5261"
                            wSQL = wSQL & ",J5262"
                            wSQL = wSQL & ",J5263"
                            wSQL = wSQL & ",J5471"
                            wSQL = wSQL & ",J5472"
                            wSQL = wSQL & ",J5473"
                            wSQL = wSQL & ",J5281"
                            wSQL = wSQL & ",J5282"
                            wSQL = wSQL & ",J5283"
                            wSQL = wSQL & ",J5291"
                            wSQL = wSQL & ",J5292"
                            wSQL = wSQL & ",J5293"
                            wSQL = wSQL & ",J5301"
                            wSQL = wSQL & ",J5302"
                            wSQL = wSQL & ",J5303"
                            wSQL = wSQL & ",J5451"
                            wSQL = wSQL & ",J5452"
                            wSQL = wSQL & ",J5453"
                            wSQL = wSQL & ",J5321"
                            wSQL = wSQL & ",J5322"
                            wSQL = wSQL & ",J5323"
                            wSQL = wSQL & ",J5331"
                            wSQL = wSQL & ",J5332"
                            wSQL = wSQL & ",J5333"
                            wSQL = wSQL & ",J5371"
                            wSQL = wSQL & ",J5372"
                            wSQL = wSQL & ",J5373"
                            wSQL = wSQL & ",J5381"
                            wSQL = wSQL & ",J5382"
                            wSQL = wSQL & ",J5383"
                            wSQL = wSQL & ",J5391"
                            wSQL = wSQL & ",J5392"
                            wSQL = wSQL & ",J5393"
                            wSQL = wSQL & ",J5401"
                            wSQL = wSQL & ",J5402"
                            wSQL = wSQL & ",J5403"
                            wSQL = wSQL & ",J5411"
                            wSQL = wSQL & ",J5412"
                            wSQL = wSQL & ",J5413"
                            wSQL = wSQL & ",J5421"
                            wSQL = wSQL & ",J5422"
                            wSQL = wSQL & ",J5423"
                            wSQL = wSQL & ",J5431"
                            wSQL = wSQL & ",J5432"
                            wSQL = wSQL & ",J5433"
                            wSQL = wSQL & ",J5434"
                            wSQL = wSQL & ",J5441"
                            wSQL = wSQL & ",J5442"
                            wSQL = wSQL & ",J5443"
                            wSQL = wSQL & ",J5501"
                            wSQL = wSQL & ",J5511"
                            wSQL = wSQL & ",J5521"
                            wSQL = wSQL & ",J5531"
                            wSQL = wSQL & ",J5532"
                            wSQL = wSQL & ",J5533"
                            wSQL = wSQL & ",J5534"
                            wSQL = wSQL & ",J5541"
                            wSQL = wSQL & ",J5551"
                            wSQL = wSQL & ",J5561"
                            wSQL = wSQL & ",SEL"
                            wSQL = wSQL & ",CDATE"
                            wSQL = wSQL & ") Values  ("
                            ' NENDO, TUKI, TCD, HCD, DIV and CHKKEY get the same values as the SET
                            ' clause of the UPDATE, so a row looks the same whichever statement
                            ' wrote it.
                            wSQL = wSQL & " '" & w提出年月 & "'"
                            wSQL = wSQL & ", " & "null"
                            wSQL = wSQL & "," & ｗTCDNUM
                            wSQL = wSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            wSQL = wSQL & "," & "00"
                            wSQL = wSQL & ",'" & ｗCHKKEYLIT & "'"
                            ' From here, array columns 8 to 72 follow the same order and
                            ' conversions as in the UPDATE.
                            wSQL = wSQL & "," & Val(JISYFDW2(8, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(9, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(10, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(11, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(12, i))
                            wSQL = wSQL & "," & Math.Abs(Decimal.Parse(JISYFDW2(13, i))).ToString("0000000000000") / 1000000000000.0
                            wSQL = wSQL & "," & Val(JISYFDW2(14, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(15, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(16, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(17, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(18, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(19, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(20, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(21, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(22, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(23, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(24, i))
                            wSQL = wSQL & "," & Math.Abs(Decimal.Parse(JISYFDW2(25, i))).ToString("0000000000000") / 1000000000000.0
                            wSQL = wSQL & "," & Val(JISYFDW2(26, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(27, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(28, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(29, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(30, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(31, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(32, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(33, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(34, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(35, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(36, i))
                            wSQL = wSQL & "," & Math.Abs(Decimal.Parse(JISYFDW2(37, i))).ToString("0000000000000") / 1000000000000.0
                            wSQL = wSQL & "," & Val(JISYFDW2(38, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(39, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(40, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(41, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(42, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(43, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(44, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(45, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(46, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(47, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(48, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(49, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(50, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(51, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(52, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(53, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(54, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(55, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(56, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(57, i))
                            wSQL = wSQL & "," & Math.Abs(Decimal.Parse(JISYFDW2(58, i))).ToString("0000000000000") / 1000000000000.0
                            wSQL = wSQL & "," & Math.Abs(Decimal.Parse(JISYFDW2(59, i))).ToString("0000000000000") / 1000000000000.0
                            wSQL = wSQL & "," & Val(JISYFDW2(60, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(61, i))
                            wSQL = wSQL & "," & Math.Abs(Decimal.Parse(JISYFDW2(62, i))).ToString("0000000000000") / 1000000000000.0
                            wSQL = wSQL & "," & Val(JISYFDW2(63, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(64, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(65, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(66, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(67, i))
                            ' Mirrors the J5533 conversion in the UPDATE, using the 100000
                            ' divisor.
                            wSQL = wSQL & "," & Math.Abs(Decimal.Parse(JISYFDW2(68, i))).ToString("0000000000000") / 100000.0
                            wSQL = wSQL & "," & Math.Abs(Decimal.Parse(JISYFDW2(69, i))).ToString("0000000000000") / 1000000000000.0
                            wSQL = wSQL & "," & Val(JISYFDW2(70, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(71, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(72, i))
                            ' Writes a literal 0 for SEL, matching the UPDATE.
                            wSQL = wSQL & "," & "" & "0" & ""
                            wSQL = wSQL & ",'" & DateTime.Today & "'"
                            wSQL = wSQL & ")"

                            ' The INSERT's result is kept in wCNT and the loop moves on to the
                            ' next row.
                            wCNT = dbj.ExecuteSql5(wSQL)
                        End If

                    End If
                End If
            Next

        Catch ex As Exception
            ' Any failure from a parse or from the database is rethrown with the method name
            ' prefixed and the original kept as the inner exception. Rows already written earlier
            ' in the loop are not undone by this method.
            Throw New Exception("DJIY060401 " + ex.Message, ex)
        End Try

        ' Reached whenever the array exists and nothing threw, including when no row matched the
        ' type, year or master check.
        r = True

        Return r

    End Function

End Class
