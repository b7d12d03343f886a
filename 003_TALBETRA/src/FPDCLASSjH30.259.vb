' Loads the records held in the two-dimensional string array JISYFDW2 into table JISY101, with one
' method per record type: DJIY09011 takes records tagged Y09011 and DJIY09012 takes those tagged
' Y09012. Each method treats the array's second dimension as the list of records and keeps those
' whose year falls inside the caller's range and whose HCD passes the ワーク有 check. It writes each
' kept record by first running an UPDATE keyed on CHKKEY and then running an INSERT only when the
' UPDATE reports no rows. JISYFDW2 must be filled before either method is called, and both methods
' only read it and send SQL through dbj. For the same year, prefecture number and HCD, the two
' methods build keys that differ only in their last two digits ("00" and "01"), so their rows are
' stored separately.
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Upserts every Y09011 record whose year string lies between g開始年度 and g終了年度 (both inclusive),
    ''' stamping each row with gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as TCD; returns True after the loop finishes and False
    ''' only when JISYFDW2 is Nothing.
    ''' </summary>
    Public Function DJIY09011(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The method stays False only on the early exit below; every other path either reaches the
        ' True at the end or throws.
        DJIY09011 = False

        Try
            If JISYFDW2 Is Nothing Then
                DJIY09011 = False
                Exit Function
            End If

            Dim SQLSTR As String = ""
            ' The first index selects a field and the second selects a record: field 0 holds the
            ' year as an offset from 2000, field 2 the HCD, field 7 the record type, and fields 8
            ' to 35 the values written to the J columns.
            For i1 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' A blank or missing year ends the scan, so records after the first empty column
                ' are never read even if they hold data.
                If JISYFDW2(0, i1) Is Nothing OrElse JISYFDW2(0, i1) = "" Then
                    Exit For
                End If

                ' Builds a yyyyMMdd string for 1 January of the year: for example "24" gives 2024
                ' and then "20240101"; a non-numeric field gives Val 0 and therefore "20000101".
                Dim wk1 As String = (Val(JISYFDW2(0, i1)) + 2000).ToString("0000") & "0101"
                ' The parsed Date is stored in a String, so 年度 holds that date's text in the
                ' current culture, and every later use of 年度 works on that text.
                Dim 年度 As String = Date.Parse(wk1.Substring(0, 4) + "/" + wk1.Substring(4, 2) + "/" + wk1.Substring(6, 2))

                ' These are string comparisons, so g開始年度 and g終了年度 must use the same date text
                ' format as 年度 for the range to work; And evaluates all three tests.
                If JISYFDW2(7, i1) = "Y09011" And 年度 >= g開始年度 And 年度 <= g終了年度 Then
                    Dim COUNT1 As Integer
                    Dim T1 As String
                    Dim B1 As String
                    Dim H1 As String
                    Dim H2 As String
                    Dim chkKEY As String
                    T1 = 年度

                    ' B1 is used twice: as text inside the key and through Val as the numeric TCD.
                    B1 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    H1 = "00"
                    ' The key is the year, six zeros, the prefecture number, the HCD padded to
                    ' three digits and H1 as two digits; for 2024, prefecture "13" and HCD "5" it
                    ' is "20240000001300500". Quotes are doubled because the key is embedded in
                    ' SQL literals.
                    H2 = (Date.Parse(年度).ToString("yyyy") & "000000" & B1 & Val(JISYFDW2(2, i1)).ToString("000") & Integer.Parse(H1).ToString("00")).Replace("'", "''")
                    chkKEY = H2

                    ' A record is written only when ワーク有 returns True for its HCD, called with the
                    ' 保険者マスタ table, the HCD column and a filter on this prefecture with SEL=1;
                    ' otherwise it is skipped silently.
                    If ワーク有(JISYFDW2(2, i1), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") Then

                        ' The UPDATE runs first so that re-importing the same year, prefecture and
                        ' HCD replaces the existing row instead of adding a second one.
                        SQLSTR = ""
                        SQLSTR = SQLSTR & "UPDATE JISY101"
                        SQLSTR = SQLSTR & "   SET "
                        SQLSTR = SQLSTR + "NENDO = '" & T1 & "'"
                        SQLSTR = SQLSTR + ",TUKI = null"
                        SQLSTR = SQLSTR + ",TCD = " & Val(B1)
                        SQLSTR = SQLSTR + ",HCD = " & Val(JISYFDW2(2, i1)).ToString("000")
                        SQLSTR = SQLSTR + ",DIV = " & "00"
                        SQLSTR = SQLSTR + ",CHKKEY = '" & H2 & "'"
                        SQLSTR = SQLSTR + ",J0051 = " & Val(JISYFDW2(8, i1))
                        SQLSTR = SQLSTR + ",J0061 = " & Val(JISYFDW2(9, i1))
                        SQLSTR = SQLSTR + ",J0071 = " & Val(JISYFDW2(10, i1))

                        SQLSTR = SQLSTR + ",J0111 = " & Val(JISYFDW2(11, i1))
                        SQLSTR = SQLSTR + ",J0121 = " & Val(JISYFDW2(12, i1))
                        SQLSTR = SQLSTR + ",J0131 = " & Val(JISYFDW2(13, i1))
                        ' Fields 14, 19, 24, 29 and 34 are scaled down by 100,000,000 before
                        ' storing; for example "250000000" is stored as 2.5. The other fields are
                        ' stored as Val returns them.
                        SQLSTR = SQLSTR + ",J0132 = " & Val(JISYFDW2(14, i1)) / 100000000
                        SQLSTR = SQLSTR + ",J0133 = " & Val(JISYFDW2(15, i1))

                        SQLSTR = SQLSTR + ",J0211 = " & Val(JISYFDW2(16, i1))
                        SQLSTR = SQLSTR + ",J0221 = " & Val(JISYFDW2(17, i1))
                        SQLSTR = SQLSTR + ",J0231 = " & Val(JISYFDW2(18, i1))
                        SQLSTR = SQLSTR + ",J0232 = " & Val(JISYFDW2(19, i1)) / 100000000
                        SQLSTR = SQLSTR + ",J0233 = " & Val(JISYFDW2(20, i1))

                        SQLSTR = SQLSTR + ",J0311 = " & Val(JISYFDW2(21, i1))
                        SQLSTR = SQLSTR + ",J0321 = " & Val(JISYFDW2(22, i1))
                        SQLSTR = SQLSTR + ",J0331 = " & Val(JISYFDW2(23, i1))
                        SQLSTR = SQLSTR + ",J0332 = " & Val(JISYFDW2(24, i1)) / 100000000
                        SQLSTR = SQLSTR + ",J0333 = " & Val(JISYFDW2(25, i1))

                        SQLSTR = SQLSTR + ",J0411 = " & Val(JISYFDW2(26, i1))
                        SQLSTR = SQLSTR + ",J0421 = " & Val(JISYFDW2(27, i1))
                        SQLSTR = SQLSTR + ",J0431 = " & Val(JISYFDW2(28, i1))
                        SQLSTR = SQLSTR + ",J0432 = " & Val(JISYFDW2(29, i1)) / 100000000
                        SQLSTR = SQLSTR + ",J0433 = " & Val(JISYFDW2(30, i1))

                        SQLSTR = SQLSTR + ",J0511 = " & Val(JISYFDW2(31, i1))
                        SQLSTR = SQLSTR + ",J0521 = " & Val(JISYFDW2(32, i1))
                        SQLSTR = SQLSTR + ",J0531 = " & Val(JISYFDW2(33, i1))
                        SQLSTR = SQLSTR + ",J0532 = " & Val(JISYFDW2(34, i1)) / 100000000
                        SQLSTR = SQLSTR + ",J0533 = " & Val(JISYFDW2(35, i1))

                        SQLSTR = SQLSTR + ",SEL = " & "0"
                        ' CDATE receives today's date as a quoted string in the current culture's
                        ' format.
                        SQLSTR = SQLSTR + ",CDATE = '" & Date.Today & "'"

                        SQLSTR = SQLSTR & " WHERE "
                        ' Only CHKKEY selects the row, so NENDO, TCD, HCD, DIV and all the J
                        ' columns of a matching row are overwritten.
                        SQLSTR = SQLSTR & "CHKKEY = '" & chkKEY & "'"

                        ' The result of ExecuteSql5 is used as the affected-row count that decides
                        ' whether an insert is needed.
                        COUNT1 = dbj.ExecuteSql5(SQLSTR)

                        ' No row matched the key, so the same values are inserted as a new row.
                        If COUNT1 <= 0 Then
                            SQLSTR = ""

                            ' The column list and the VALUES list below are built in the same
                            ' order, so adding or removing a column requires the same change in
                            ' both.
                            SQLSTR = SQLSTR & "Insert Into JISY101"
                            SQLSTR = SQLSTR & "  ("
                            SQLSTR = SQLSTR & "NENDO"
                            SQLSTR = SQLSTR & ",TUKI"
                            SQLSTR = SQLSTR & ",TCD"
                            SQLSTR = SQLSTR & ",HCD"
                            SQLSTR = SQLSTR & ",DIV"
                            SQLSTR = SQLSTR & ",CHKKEY"
                            SQLSTR = SQLSTR & ",J0051"
                            SQLSTR = SQLSTR & ",J0061"
                            SQLSTR = SQLSTR & ",J0071"
                            SQLSTR = SQLSTR & ",J0111"
                            SQLSTR = SQLSTR & ",J0121"
                            SQLSTR = SQLSTR & ",J0131"
                            SQLSTR = SQLSTR & ",J0132"
                            SQLSTR = SQLSTR & ",J0133"
                            SQLSTR = SQLSTR & ",J0211"
                            SQLSTR = SQLSTR & ",J0221"
                            SQLSTR = SQLSTR & ",J0231"
                            SQLSTR = SQLSTR & ",J0232"
                            SQLSTR = SQLSTR & ",J0233"
                            SQLSTR = SQLSTR & ",J0311"
                            SQLSTR = SQLSTR & ",J0321"
                            SQLSTR = SQLSTR & ",J0331"
                            SQLSTR = SQLSTR & ",J0332"
                            SQLSTR = SQLSTR & ",J0333"
                            SQLSTR = SQLSTR & ",J0411"
                            SQLSTR = SQLSTR & ",J0421"
                            SQLSTR = SQLSTR & ",J0431"
                            SQLSTR = SQLSTR & ",J0432"
                            SQLSTR = SQLSTR & ",J0433"
                            SQLSTR = SQLSTR & ",J0511"
                            SQLSTR = SQLSTR & ",J0521"
                            SQLSTR = SQLSTR & ",J0531"
                            SQLSTR = SQLSTR & ",J0532"
                            SQLSTR = SQLSTR & ",J0533"
                            SQLSTR = SQLSTR & ",SEL"
                            SQLSTR = SQLSTR & ",CDATE"
                            SQLSTR = SQLSTR & ") Values  ("
                            SQLSTR = SQLSTR & " '" & T1 & "'"
                            SQLSTR = SQLSTR + ", null"
                            SQLSTR = SQLSTR + "," & Val(B1)
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(2, i1)).ToString("000")
                            SQLSTR = SQLSTR + "," & "00"
                            SQLSTR = SQLSTR + ",'" & H2 & "'"
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(8, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(9, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(10, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(11, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(12, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(13, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(14, i1)) / 100000000
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(15, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(16, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(17, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(18, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(19, i1)) / 100000000
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(20, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(21, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(22, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(23, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(24, i1)) / 100000000
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(25, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(26, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(27, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(28, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(29, i1)) / 100000000
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(30, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(31, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(32, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(33, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(34, i1)) / 100000000
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(35, i1))
                            SQLSTR = SQLSTR + "," & "0"
                            SQLSTR = SQLSTR + ", '" & Date.Today & "'"
                            SQLSTR = SQLSTR + ")"

                            ' The insert result is assigned but never checked; a failure inside
                            ' ExecuteSql5 surfaces only if it throws.
                            COUNT1 = dbj.ExecuteSql5(SQLSTR)

                        End If
                    End If
                End If

            Next

        Catch ex As Exception
            ' Any failure, including a date parse or SQL error, is rethrown with the method name
            ' prefixed and the original kept as InnerException, so callers never receive False for
            ' such failures.
            Throw New Exception("DJIY09011 " + ex.Message, ex)
        End Try

        ' Reached only when the loop ends normally, even if no record matched the type, year range
        ' or HCD check.
        DJIY09011 = True

    End Function

    ''' <summary>
    ''' Same scan, filters and update-then-insert flow as DJIY09011, but it selects records tagged
    ''' Y09012, writes DIV 1, and fills only the J005x to J007x, J02xx, J03xx and J05xx columns.
    ''' </summary>
    Public Function DJIY09012(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        DJIY09012 = False

        Try

            If JISYFDW2 Is Nothing Then
                DJIY09012 = False
                Exit Function
            End If

            Dim SQLSTR As String = ""
            For i1 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                If JISYFDW2(0, i1) Is Nothing OrElse JISYFDW2(0, i1) = "" Then
                    Exit For
                End If

                Dim wk1 As String = (Val(JISYFDW2(0, i1)) + 2000).ToString("0000") & "0101"
                Dim 年度 As String = Date.Parse(wk1.Substring(0, 4) + "/" + wk1.Substring(4, 2) + "/" + wk1.Substring(6, 2))

                If JISYFDW2(7, i1) = "Y09012" And 年度 >= g開始年度 And 年度 <= g終了年度 Then
                    Dim COUNT1 As Integer
                    Dim T1 As String
                    Dim B1 As String
                    Dim H1 As String
                    Dim H2 As String
                    Dim chkKEY As String
                    T1 = 年度

                    B1 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The integer 1 becomes the string "1" here, and the key below pads it to
                    ' "01", which keeps these rows apart from the "00" rows written by DJIY09011.
                    H1 = 1
                    ' For 2024, prefecture "13" and HCD "5" the key is "20240000001300501".
                    H2 = (Date.Parse(年度).ToString("yyyy") & "000000" & B1 & Val(JISYFDW2(2, i1)).ToString("000") & Integer.Parse(H1).ToString("00")).Replace("'", "''")
                    chkKEY = H2

                    If ワーク有(JISYFDW2(2, i1), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") Then

                        SQLSTR = ""
                        SQLSTR = SQLSTR & "UPDATE JISY101"
                        SQLSTR = SQLSTR & "   SET "
                        SQLSTR = SQLSTR + "NENDO = '" & T1 & "'"
                        SQLSTR = SQLSTR + ",TUKI = null"
                        SQLSTR = SQLSTR + ",TCD = " & Val(B1)
                        SQLSTR = SQLSTR + ",HCD = " & Val(JISYFDW2(2, i1)).ToString("000")
                        SQLSTR = SQLSTR + ",DIV = " & 1
                        SQLSTR = SQLSTR + ",CHKKEY = '" & H2 & "'"
                        SQLSTR = SQLSTR + ",J0051 = " & Val(JISYFDW2(8, i1))
                        SQLSTR = SQLSTR + ",J0061 = " & Val(JISYFDW2(9, i1))
                        SQLSTR = SQLSTR + ",J0071 = " & Val(JISYFDW2(10, i1))


                        ' These records have fewer fields than Y09011 records: fields 11 to 15 go
                        ' to J02xx, fields 16 to 20 to J03xx and fields 21 to 25 to J05xx. The
                        ' J01xx and J04xx columns are not set by this UPDATE and are left out of
                        ' the INSERT.
                        SQLSTR = SQLSTR + ",J0211 = " & Val(JISYFDW2(11, i1))
                        SQLSTR = SQLSTR + ",J0221 = " & Val(JISYFDW2(12, i1))
                        SQLSTR = SQLSTR + ",J0231 = " & Val(JISYFDW2(13, i1))
                        SQLSTR = SQLSTR + ",J0232 = " & Val(JISYFDW2(14, i1)) / 100000000
                        SQLSTR = SQLSTR + ",J0233 = " & Val(JISYFDW2(15, i1))

                        SQLSTR = SQLSTR + ",J0311 = " & Val(JISYFDW2(16, i1))
                        SQLSTR = SQLSTR + ",J0321 = " & Val(JISYFDW2(17, i1))
                        SQLSTR = SQLSTR + ",J0331 = " & Val(JISYFDW2(18, i1))
                        ' As in DJIY09011, the fourth value of each group (fields 14, 19 and 24)
                        ' is divided by 100,000,000.
                        SQLSTR = SQLSTR + ",J0332 = " & Val(JISYFDW2(19, i1)) / 100000000
                        SQLSTR = SQLSTR + ",J0333 = " & Val(JISYFDW2(20, i1))


                        SQLSTR = SQLSTR + ",J0511 = " & Val(JISYFDW2(21, i1))
                        SQLSTR = SQLSTR + ",J0521 = " & Val(JISYFDW2(22, i1))
                        SQLSTR = SQLSTR + ",J0531 = " & Val(JISYFDW2(23, i1))
                        SQLSTR = SQLSTR + ",J0532 = " & Val(JISYFDW2(24, i1)) / 100000000
                        SQLSTR = SQLSTR + ",J0533 = " & Val(JISYFDW2(25, i1))

                        SQLSTR = SQLSTR + ",SEL = " & "0"
                        SQLSTR = SQLSTR + ",CDATE = '" & Date.Today & "'"

                        SQLSTR = SQLSTR & " WHERE "
                        SQLSTR = SQLSTR & "CHKKEY = '" & chkKEY & "'"

                        ' A positive count means an existing row with this key was overwritten, so
                        ' no insert follows.
                        COUNT1 = dbj.ExecuteSql5(SQLSTR)

                        If COUNT1 <= 0 Then
                            SQLSTR = ""

                            ' This INSERT lists only the columns this record type fills, in the
                            ' same order as the VALUES list below; columns it omits take whatever
                            ' the table supplies for them.
                            SQLSTR = SQLSTR & "Insert Into JISY101"
                            SQLSTR = SQLSTR & "  ("
                            SQLSTR = SQLSTR & "NENDO"
                            SQLSTR = SQLSTR & ",TUKI"
                            SQLSTR = SQLSTR & ",TCD"
                            SQLSTR = SQLSTR & ",HCD"
                            SQLSTR = SQLSTR & ",DIV"
                            SQLSTR = SQLSTR & ",CHKKEY"
                            SQLSTR = SQLSTR & ",J0051"
                            SQLSTR = SQLSTR & ",J0061"
                            SQLSTR = SQLSTR & ",J0071"
                            SQLSTR = SQLSTR & ",J0211"
                            SQLSTR = SQLSTR & ",J0221"
                            SQLSTR = SQLSTR & ",J0231"
                            SQLSTR = SQLSTR & ",J0232"
                            SQLSTR = SQLSTR & ",J0233"
                            SQLSTR = SQLSTR & ",J0311"
                            SQLSTR = SQLSTR & ",J0321"
                            SQLSTR = SQLSTR & ",J0331"
                            SQLSTR = SQLSTR & ",J0332"
                            SQLSTR = SQLSTR & ",J0333"
                            SQLSTR = SQLSTR & ",J0511"
                            SQLSTR = SQLSTR & ",J0521"
                            SQLSTR = SQLSTR & ",J0531"
                            SQLSTR = SQLSTR & ",J0532"
                            SQLSTR = SQLSTR & ",J0533"
                            SQLSTR = SQLSTR & ",SEL"
                            SQLSTR = SQLSTR & ",CDATE"
                            SQLSTR = SQLSTR & ") Values  ("
                            SQLSTR = SQLSTR & " '" & T1 & "'"
                            SQLSTR = SQLSTR + ", null"
                            SQLSTR = SQLSTR + "," & Val(B1)
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(2, i1)).ToString("000")
                            ' DIV is written as 1 here, matching the "01" suffix of the key.
                            SQLSTR = SQLSTR + "," & 1
                            SQLSTR = SQLSTR + ",'" & H2 & "'"
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(8, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(9, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(10, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(11, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(12, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(13, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(14, i1)) / 100000000
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(15, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(16, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(17, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(18, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(19, i1)) / 100000000
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(20, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(21, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(22, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(23, i1))
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(24, i1)) / 100000000
                            SQLSTR = SQLSTR + "," & Val(JISYFDW2(25, i1))
                            SQLSTR = SQLSTR + "," & "0"
                            SQLSTR = SQLSTR + ", '" & Date.Today & "'"
                            SQLSTR = SQLSTR + ")"

                            COUNT1 = dbj.ExecuteSql5(SQLSTR)

                        End If
                    End If
                End If

            Next

        Catch ex As Exception
            ' Failures are wrapped with this method's name, so callers can tell which record
            ' type's import failed.
            Throw New Exception("DJIY09012 " + ex.Message, ex)
        End Try

        ' True means the scan finished, not that any row was written.
        DJIY09012 = True

    End Function

End Class
