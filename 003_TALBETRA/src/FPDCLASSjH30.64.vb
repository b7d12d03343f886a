' Copies budget rows of form Y06021 from the two-dimensional work array JISYFDW2 into table
' JISY07021, one target row for each qualifying source row. A source row qualifies when it is a
' record-01 row whose year lies between the two bounds and whose insurer code passes the ワーク有
' check against 保険者マスタ. For each such row, ワーク参照1 fetches the matching record-02 data, and the two
' halves are written side by side as the J1… and J2… columns. The target row is found by a
' composite CHKKEY. An UPDATE is tried first, and an INSERT carrying the same values follows
' whenever the update reports no row. JISYFDW2 must be filled before this method is called.
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

    '事業年報予算 
    Public Function DJIY0602111(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SQL As String
        ' Starts as False so the early exit below can return it unchanged. It only becomes True
        ' after the whole loop finishes without an exception.
        Dim rtn As Boolean = False
        Try
            ' With no work array there is nothing to copy. The method jumps straight to the
            ' return, skipping the loop and the final True assignment.
            If JISYFDW2 Is Nothing Then
                rtn = False
                GoTo Exit_Function
            End If

            ' SQL is rebuilt from scratch for each UPDATE and INSERT further down, so this initial
            ' value is not carried into any statement.
            SQL = ""
            ' JISYFDW2 is indexed as (column, row), so GetLength(1) is the row count. An array
            ' with zero rows skips the loop and the method still returns True.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first row whose year column is Nothing or empty ends processing. Rows after
                ' it are never read, even if they hold data, so the array must be packed from row
                ' 0 with no gaps. VB string equality treats Nothing as empty, which is why both
                ' checks give the same outcome.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                ' Column 0 holds a year as an offset from 2000. For example, "21" gives Val 21,
                ' plus 2000 is 2021, formatted "0000" as "2021", with "0101" appended to give
                ' "20210101". A non-numeric value makes Val return 0, which yields "20000101".
                Dim 年月日 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The text is turned into a date, January 1 of that year, and then stored into a
                ' String by implicit conversion. Its text form follows the current culture's date
                ' pattern, and the same text is written to NENDO and used in every lookup below.
                Dim 年度 As String = Date.Parse(年月日.Substring(0, 4) & "/" & 年月日.Substring(4, 2) & "/" & 年月日.Substring(6, 2))


                ' All four tests are string comparisons. Column 7 must be the form code Y06021 and
                ' column 3 the record type "01", and the year text must fall between the two
                ' bounds as text, so "2021/01/01" lies within "2020/01/01" to "2022/01/01". Rows
                ' that fail any test are skipped without a write.
                If JISYFDW2(7, i) = "Y06021" And JISYFDW2(3, i) = "01" And 年度 >= g開始年度 And 年度 <= g終了年度 Then
                    ' The target's TCD comes from the parameter, not from the row's own column 1.
                    ' Every row written in this call therefore shares one TCD.
                    Dim TTT_TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The division is fixed at "00" for every row. Integer.Parse on it below
                    ' yields 0, and formatting that with "00" brings back "00".
                    Dim TTT_DIV As String = "00"
                    ' Key = four-digit year + "000000" + TCD as passed + HCD padded to three
                    ' digits + "00". For example, year 2021, TCD "13" and column 2 "7" give "2021"
                    ' + "000000" + "13" + "007" + "00" = "20210000001300700". TCD is not padded,
                    ' so "3" and "03" produce different keys.
                    Dim TTT_CHKKEY As String = Date.Parse(年度).ToString("yyyy") & "000000" & TTT_TCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(TTT_DIV).ToString("00")
                    ' Columns 10, 14, 18 … 42 are the nine code columns of the first half. Each is
                    ' followed by three numeric columns, so the groups step by four. These copies
                    ' are used to split the code and to look up its name.
                    Dim NNN_J100101 As String = JISYFDW2(10, i)
                    Dim NNN_J100102 As String = JISYFDW2(14, i)
                    Dim NNN_J100103 As String = JISYFDW2(18, i)
                    Dim NNN_J100104 As String = JISYFDW2(22, i)
                    Dim NNN_J100105 As String = JISYFDW2(26, i)
                    Dim NNN_J100106 As String = JISYFDW2(30, i)
                    Dim NNN_J100107 As String = JISYFDW2(34, i)
                    Dim NNN_J100108 As String = JISYFDW2(38, i)
                    Dim NNN_J100109 As String = JISYFDW2(42, i)
                    ' The row is written only when ワーク有 returns True. It is called with the raw
                    ' column 2 value, table 保険者マスタ, column HCD, and a condition restricted to the
                    ' passed TCD with SEL=1. The raw value is used here, while the key and the HCD
                    ' field use the zero-padded form.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
                        ' ワーク参照1 is asked for the record-02 row of the same form, year and
                        ' insurer. It receives the current row index plus one as its last
                        ' argument. TCD here is the row's own column 1, not the parameter. The
                        ' code reads arW up to index 42, so the returned array must have at least
                        ' 43 entries.
                        Dim arW As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06021 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' arW follows the layout of the record-01 row from column 8 onward,
                        ' shifted down by eight. arW(2) mirrors column 10, arW(6) mirrors column
                        ' 14, and so on through arW(34), which mirrors column 42.
                        Dim NNN_J200101 As String = arW(2)
                        Dim NNN_J200102 As String = arW(6)
                        Dim NNN_J200103 As String = arW(10)
                        Dim NNN_J200104 As String = arW(14)
                        Dim NNN_J200105 As String = arW(18)
                        Dim NNN_J200106 As String = arW(22)
                        Dim NNN_J200107 As String = arW(26)
                        Dim NNN_J200108 As String = arW(30)
                        Dim NNN_J200109 As String = arW(34)


                        ' The UPDATE is built first. The column values in this statement and in
                        ' the INSERT below are produced by the same expressions, so the two must
                        ' be changed together.
                        SQL = ""
                        ' Every column is overwritten, including the key fields, so a matching row
                        ' ends up identical to what the INSERT would have created.
                        SQL &= "UPDATE JISY07021"
                        SQL &= "   SET "
                        ' NENDO receives the string form of the January 1 date, quoted, exactly as
                        ' compared in the filter above.
                        SQL &= "NENDO = '" & 年度 & "'"
                        ' The month is always cleared, since these rows are yearly figures.
                        SQL &= ",TUKI = null"
                        ' TCD is placed unquoted, so the parameter must be text the SQL server
                        ' accepts as a literal for that column.
                        SQL &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The Double from Val is formatted "000", so 7 becomes "007". A value of
                        ' 1000 or more keeps all its digits.
                        SQL &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' DIV is written as the bare literal 00, the same division used in the
                        ' key.
                        SQL &= ",DIV = 00"
                        ' CHKKEY is set to the value the WHERE clause matches on, so it stays
                        ' unchanged on an update and is set correctly on an insert.
                        SQL &= ",CHKKEY = '" & TTT_CHKKEY & "'"
                        ' Val reads the leading numeric part and ignores the rest, so "12a" gives
                        ' 12 and text with no digits gives 0. A non-numeric field is therefore
                        ' stored as zero instead of raising an error.
                        SQL &= ",J1021 = " & Val(JISYFDW2(8, i))
                        SQL &= ",J1031 = " & Val(JISYFDW2(9, i))
                        ' Single quotes are doubled so that a quote inside the code cannot end the
                        ' SQL string literal early.
                        SQL &= ",J100101 = '" & Replace(JISYFDW2(10, i), "'", "''") & "'"
                        ' When the code is not blank, it is split into three two-character pieces
                        ' taken from the untrimmed text. For example, "010203" gives "01", "02"
                        ' and "03", while "0102" gives "01", "02" and "". A blank code stores
                        ' empty strings in all three fields.
                        SQL &= ",J100201 = '" & If(NNN_J100101.Trim <> "", Mid(NNN_J100101, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100301 = '" & If(NNN_J100101.Trim <> "", Mid(NNN_J100101, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100401 = '" & If(NNN_J100101.Trim <> "", Mid(NNN_J100101, 5, 2).Replace("'", "''"), "") & "'"
                        ' The name is looked up through Refer in 附表事業名, column 中名称, for the same
                        ' year text, 区分=2 and the trimmed code. The result has its quotes doubled
                        ' before it is embedded. A blank code stores an empty name and skips the
                        ' lookup.
                        If 年月日.Trim <> "" And NNN_J100101.Trim <> "" Then
                            SQL &= ",J104001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J104001 = ''"
                        End If
                        ' The three numbers after each code are stored as they are, except the
                        ' middle one, which is divided by 100000.
                        SQL &= ",J104101 = " & Val(JISYFDW2(11, i))
                        ' VB "/" always gives a Double. For example, "250000" becomes 2.5 and
                        ' "1234567" becomes 12.34567. Its text form is what enters the SQL.
                        SQL &= ",J104401 = " & Val(JISYFDW2(12, i)) / 100000
                        SQL &= ",J104501 = " & Val(JISYFDW2(13, i))
                        ' The second group repeats the first at columns 14 to 17, with suffix 02
                        ' on every field name. Each later group moves four columns further.
                        SQL &= ",J100102 = '" & Replace(JISYFDW2(14, i), "'", "''") & "'"
                        SQL &= ",J100202 = '" & If(NNN_J100102.Trim <> "", Mid(NNN_J100102, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100302 = '" & If(NNN_J100102.Trim <> "", Mid(NNN_J100102, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100402 = '" & If(NNN_J100102.Trim <> "", Mid(NNN_J100102, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J100102.Trim <> "" Then
                            SQL &= ",J104002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J104002 = ''"
                        End If
                        SQL &= ",J104102 = " & Val(JISYFDW2(15, i))
                        SQL &= ",J104402 = " & Val(JISYFDW2(16, i)) / 100000
                        SQL &= ",J104502 = " & Val(JISYFDW2(17, i))
                        ' The third group uses columns 18 to 21, with suffix 03, and follows the
                        ' same split, lookup and scaling rules as above.
                        SQL &= ",J100103 = '" & Replace(JISYFDW2(18, i), "'", "''") & "'"
                        SQL &= ",J100203 = '" & If(NNN_J100103.Trim <> "", Mid(NNN_J100103, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100303 = '" & If(NNN_J100103.Trim <> "", Mid(NNN_J100103, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100403 = '" & If(NNN_J100103.Trim <> "", Mid(NNN_J100103, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J100103.Trim <> "" Then
                            SQL &= ",J104003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100103.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J104003 = ''"
                        End If
                        SQL &= ",J104103 = " & Val(JISYFDW2(19, i))
                        SQL &= ",J104403 = " & Val(JISYFDW2(20, i)) / 100000
                        SQL &= ",J104503 = " & Val(JISYFDW2(21, i))
                        SQL &= ",J100104 = '" & Replace(JISYFDW2(22, i), "'", "''") & "'"
                        SQL &= ",J100204 = '" & If(NNN_J100104.Trim <> "", Mid(NNN_J100104, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100304 = '" & If(NNN_J100104.Trim <> "", Mid(NNN_J100104, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100404 = '" & If(NNN_J100104.Trim <> "", Mid(NNN_J100104, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J100104.Trim <> "" Then
                            SQL &= ",J104004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100104.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J104004 = ''"
                        End If
                        SQL &= ",J104104 = " & Val(JISYFDW2(23, i))
                        SQL &= ",J104404 = " & Val(JISYFDW2(24, i)) / 100000
                        SQL &= ",J104504 = " & Val(JISYFDW2(25, i))
                        ' The fifth group uses columns 26 to 29, with suffix 05.
                        SQL &= ",J100105 = '" & Replace(JISYFDW2(26, i), "'", "''") & "'"
                        SQL &= ",J100205 = '" & If(NNN_J100105.Trim <> "", Mid(NNN_J100105, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100305 = '" & If(NNN_J100105.Trim <> "", Mid(NNN_J100105, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100405 = '" & If(NNN_J100105.Trim <> "", Mid(NNN_J100105, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J100105.Trim <> "" Then
                            SQL &= ",J104005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J104005 = ''"
                        End If
                        SQL &= ",J104105 = " & Val(JISYFDW2(27, i))
                        SQL &= ",J104405 = " & Val(JISYFDW2(28, i)) / 100000
                        SQL &= ",J104505 = " & Val(JISYFDW2(29, i))
                        SQL &= ",J100106 = '" & Replace(JISYFDW2(30, i), "'", "''") & "'"
                        SQL &= ",J100206 = '" & If(NNN_J100106.Trim <> "", Mid(NNN_J100106, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100306 = '" & If(NNN_J100106.Trim <> "", Mid(NNN_J100106, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100406 = '" & If(NNN_J100106.Trim <> "", Mid(NNN_J100106, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J100106.Trim <> "" Then
                            SQL &= ",J104006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J104006 = ''"
                        End If
                        SQL &= ",J104106 = " & Val(JISYFDW2(31, i))
                        SQL &= ",J104406 = " & Val(JISYFDW2(32, i)) / 100000
                        SQL &= ",J104506 = " & Val(JISYFDW2(33, i))
                        ' The seventh group uses columns 34 to 37, with suffix 07.
                        SQL &= ",J100107 = '" & Replace(JISYFDW2(34, i), "'", "''") & "'"
                        SQL &= ",J100207 = '" & If(NNN_J100107.Trim <> "", Mid(NNN_J100107, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100307 = '" & If(NNN_J100107.Trim <> "", Mid(NNN_J100107, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100407 = '" & If(NNN_J100107.Trim <> "", Mid(NNN_J100107, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J100107.Trim <> "" Then
                            SQL &= ",J104007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J104007 = ''"
                        End If
                        SQL &= ",J104107 = " & Val(JISYFDW2(35, i))
                        SQL &= ",J104407 = " & Val(JISYFDW2(36, i)) / 100000
                        SQL &= ",J104507 = " & Val(JISYFDW2(37, i))
                        SQL &= ",J100108 = '" & Replace(JISYFDW2(38, i), "'", "''") & "'"
                        SQL &= ",J100208 = '" & If(NNN_J100108.Trim <> "", Mid(NNN_J100108, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100308 = '" & If(NNN_J100108.Trim <> "", Mid(NNN_J100108, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100408 = '" & If(NNN_J100108.Trim <> "", Mid(NNN_J100108, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J100108.Trim <> "" Then
                            SQL &= ",J104008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100108.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J104008 = ''"
                        End If
                        SQL &= ",J104108 = " & Val(JISYFDW2(39, i))
                        SQL &= ",J104408 = " & Val(JISYFDW2(40, i)) / 100000
                        SQL &= ",J104508 = " & Val(JISYFDW2(41, i))
                        ' The ninth and last group uses columns 42 to 45, with suffix 09.
                        SQL &= ",J100109 = '" & Replace(JISYFDW2(42, i), "'", "''") & "'"
                        SQL &= ",J100209 = '" & If(NNN_J100109.Trim <> "", Mid(NNN_J100109, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100309 = '" & If(NNN_J100109.Trim <> "", Mid(NNN_J100109, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J100409 = '" & If(NNN_J100109.Trim <> "", Mid(NNN_J100109, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J100109.Trim <> "" Then
                            SQL &= ",J104009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100109.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J104009 = ''"
                        End If
                        SQL &= ",J104109 = " & Val(JISYFDW2(43, i))
                        SQL &= ",J104409 = " & Val(JISYFDW2(44, i)) / 100000
                        SQL &= ",J104509 = " & Val(JISYFDW2(45, i))
                        ' The four J12xx values come from columns 47 to 50, converted with Val
                        ' like the other numbers.
                        SQL &= ",J1201 = " & Val(JISYFDW2(47, i))
                        SQL &= ",J1205 = " & Val(JISYFDW2(48, i))
                        SQL &= ",J1211 = " & Val(JISYFDW2(49, i))
                        SQL &= ",J1215 = " & Val(JISYFDW2(50, i))
                        ' The J2… half is filled from arW with the same layout. arW(0) and arW(1)
                        ' correspond to J1021 and J1031, which came from columns 8 and 9.
                        SQL &= ",J2021 = " & Val(arW(0))
                        SQL &= ",J2031 = " & Val(arW(1))
                        ' The record-02 code groups start at arW(2) and step by four, with the
                        ' same quoting, splitting, name lookup and scaling as the first half.
                        SQL &= ",J200101 = '" & Replace(arW(2), "'", "''") & "'"
                        SQL &= ",J200201 = '" & If(NNN_J200101.Trim <> "", Mid(NNN_J200101, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200301 = '" & If(NNN_J200101.Trim <> "", Mid(NNN_J200101, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200401 = '" & If(NNN_J200101.Trim <> "", Mid(NNN_J200101, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J200101.Trim <> "" Then
                            SQL &= ",J204001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J204001 = ''"
                        End If
                        SQL &= ",J204101 = " & Val(arW(3))
                        ' As in the first half, the middle number of each group is scaled down by
                        ' 100000, so "500000" becomes 5.
                        SQL &= ",J204401 = " & Val(arW(4)) / 100000
                        SQL &= ",J204501 = " & Val(arW(5))
                        SQL &= ",J200102 = '" & Replace(arW(6), "'", "''") & "'"
                        SQL &= ",J200202 = '" & If(NNN_J200102.Trim <> "", Mid(NNN_J200102, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200302 = '" & If(NNN_J200102.Trim <> "", Mid(NNN_J200102, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200402 = '" & If(NNN_J200102.Trim <> "", Mid(NNN_J200102, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J200102.Trim <> "" Then
                            SQL &= ",J204002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J204002 = ''"
                        End If
                        SQL &= ",J204102 = " & Val(arW(7))
                        SQL &= ",J204402 = " & Val(arW(8)) / 100000
                        SQL &= ",J204502 = " & Val(arW(9))
                        SQL &= ",J200103 = '" & Replace(arW(10), "'", "''") & "'"
                        SQL &= ",J200203 = '" & If(NNN_J200103.Trim <> "", Mid(NNN_J200103, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200303 = '" & If(NNN_J200103.Trim <> "", Mid(NNN_J200103, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200403 = '" & If(NNN_J200103.Trim <> "", Mid(NNN_J200103, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J200103.Trim <> "" Then
                            SQL &= ",J204003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200103.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J204003 = ''"
                        End If
                        SQL &= ",J204103 = " & Val(arW(11))
                        SQL &= ",J204403 = " & Val(arW(12)) / 100000
                        SQL &= ",J204503 = " & Val(arW(13))
                        ' The fourth group of the second half reads arW(14) to arW(17).
                        SQL &= ",J200104 = '" & Replace(arW(14), "'", "''") & "'"
                        SQL &= ",J200204 = '" & If(NNN_J200104.Trim <> "", Mid(NNN_J200104, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200304 = '" & If(NNN_J200104.Trim <> "", Mid(NNN_J200104, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200404 = '" & If(NNN_J200104.Trim <> "", Mid(NNN_J200104, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J200104.Trim <> "" Then
                            SQL &= ",J204004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200104.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J204004 = ''"
                        End If
                        SQL &= ",J204104 = " & Val(arW(15))
                        SQL &= ",J204404 = " & Val(arW(16)) / 100000
                        SQL &= ",J204504 = " & Val(arW(17))
                        SQL &= ",J200105 = '" & Replace(arW(18), "'", "''") & "'"
                        SQL &= ",J200205 = '" & If(NNN_J200105.Trim <> "", Mid(NNN_J200105, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200305 = '" & If(NNN_J200105.Trim <> "", Mid(NNN_J200105, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200405 = '" & If(NNN_J200105.Trim <> "", Mid(NNN_J200105, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J200105.Trim <> "" Then
                            SQL &= ",J204005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J204005 = ''"
                        End If
                        SQL &= ",J204105 = " & Val(arW(19))
                        SQL &= ",J204405 = " & Val(arW(20)) / 100000
                        SQL &= ",J204505 = " & Val(arW(21))
                        SQL &= ",J200106 = '" & Replace(arW(22), "'", "''") & "'"
                        SQL &= ",J200206 = '" & If(NNN_J200106.Trim <> "", Mid(NNN_J200106, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200306 = '" & If(NNN_J200106.Trim <> "", Mid(NNN_J200106, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200406 = '" & If(NNN_J200106.Trim <> "", Mid(NNN_J200106, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J200106.Trim <> "" Then
                            SQL &= ",J204006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J204006 = ''"
                        End If
                        SQL &= ",J204106 = " & Val(arW(23))
                        SQL &= ",J204406 = " & Val(arW(24)) / 100000
                        SQL &= ",J204506 = " & Val(arW(25))
                        ' The seventh group of the second half reads arW(26) to arW(29).
                        SQL &= ",J200107 = '" & Replace(arW(26), "'", "''") & "'"
                        SQL &= ",J200207 = '" & If(NNN_J200107.Trim <> "", Mid(NNN_J200107, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200307 = '" & If(NNN_J200107.Trim <> "", Mid(NNN_J200107, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200407 = '" & If(NNN_J200107.Trim <> "", Mid(NNN_J200107, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J200107.Trim <> "" Then
                            SQL &= ",J204007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J204007 = ''"
                        End If
                        SQL &= ",J204107 = " & Val(arW(27))
                        SQL &= ",J204407 = " & Val(arW(28)) / 100000
                        SQL &= ",J204507 = " & Val(arW(29))
                        SQL &= ",J200108 = '" & Replace(arW(30), "'", "''") & "'"
                        SQL &= ",J200208 = '" & If(NNN_J200108.Trim <> "", Mid(NNN_J200108, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200308 = '" & If(NNN_J200108.Trim <> "", Mid(NNN_J200108, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200408 = '" & If(NNN_J200108.Trim <> "", Mid(NNN_J200108, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J200108.Trim <> "" Then
                            SQL &= ",J204008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200108.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J204008 = ''"
                        End If
                        SQL &= ",J204108 = " & Val(arW(31))
                        SQL &= ",J204408 = " & Val(arW(32)) / 100000
                        SQL &= ",J204508 = " & Val(arW(33))
                        ' The ninth group of the second half reads arW(34) to arW(37).
                        SQL &= ",J200109 = '" & Replace(arW(34), "'", "''") & "'"
                        SQL &= ",J200209 = '" & If(NNN_J200109.Trim <> "", Mid(NNN_J200109, 1, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200309 = '" & If(NNN_J200109.Trim <> "", Mid(NNN_J200109, 3, 2).Replace("'", "''"), "") & "'"
                        SQL &= ",J200409 = '" & If(NNN_J200109.Trim <> "", Mid(NNN_J200109, 5, 2).Replace("'", "''"), "") & "'"
                        If 年月日.Trim <> "" And NNN_J200109.Trim <> "" Then
                            SQL &= ",J204009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200109.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            SQL &= ",J204009 = ''"
                        End If
                        SQL &= ",J204109 = " & Val(arW(35))
                        SQL &= ",J204409 = " & Val(arW(36)) / 100000
                        SQL &= ",J204509 = " & Val(arW(37))
                        ' The four J22xx values come from arW(39) to arW(42), mirroring columns 47
                        ' to 50 of the first half.
                        SQL &= ",J2201 = " & Val(arW(39))
                        SQL &= ",J2205 = " & Val(arW(40))
                        SQL &= ",J2211 = " & Val(arW(41))
                        SQL &= ",J2215 = " & Val(arW(42))
                        ' SEL is reset to 0 on every write, whether the row is updated or
                        ' inserted.
                        SQL &= ",SEL = 0"
                        ' Today's date is embedded as text through implicit conversion, so its
                        ' form follows the current culture.
                        SQL &= ",CDATE = '" & Date.Today & "'"
                        ' Rows are matched only by CHKKEY. Any row with that key is overwritten,
                        ' and two source rows that produce the same key end with the later row's
                        ' values.
                        SQL &= " WHERE "
                        SQL &= "CHKKEY = '" & TTT_CHKKEY & "'"
                        ' The result of ExecuteSql5 goes through CInt. Zero or less is taken to
                        ' mean no row matched the key, and only then is the INSERT built and run.
                        If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                            SQL = ""
                            ' The INSERT writes the same columns the UPDATE set. This lets a year,
                            ' TCD and insurer combination missing from JISY07021 be created on the
                            ' first run and refreshed on later runs.
                            SQL &= "Insert Into JISY07021"
                            ' The column list below and the values list after "Values" are matched
                            ' by position only. Adding, removing or reordering a column in one
                            ' list without the other shifts every later value into the wrong
                            ' column.
                            SQL &= "  ("
                            SQL &= "NENDO"
                            SQL &= ",TUKI"
                            SQL &= ",TCD"
                            SQL &= ",HCD"
                            SQL &= ",DIV"
                            SQL &= ",CHKKEY"
                            SQL &= ",J1021"
                            SQL &= ",J1031"
                            ' The column names follow the same sequence as the UPDATE above: key
                            ' fields, then nine first-half groups of eight fields each, four
                            ' totals, and then the second half in the same shape.
                            SQL &= ",J100101"
                            SQL &= ",J100201"
                            SQL &= ",J100301"
                            SQL &= ",J100401"
                            SQL &= ",J104001"
                            SQL &= ",J104101"
                            SQL &= ",J104401"
                            SQL &= ",J104501"
                            SQL &= ",J100102"
                            SQL &= ",J100202"
                            SQL &= ",J100302"
                            SQL &= ",J100402"
                            SQL &= ",J104002"
                            SQL &= ",J104102"
                            SQL &= ",J104402"
                            SQL &= ",J104502"
                            SQL &= ",J100103"
                            SQL &= ",J100203"
                            SQL &= ",J100303"
                            SQL &= ",J100403"
                            SQL &= ",J104003"
                            SQL &= ",J104103"
                            SQL &= ",J104403"
                            SQL &= ",J104503"
                            SQL &= ",J100104"
                            SQL &= ",J100204"
                            SQL &= ",J100304"
                            SQL &= ",J100404"
                            SQL &= ",J104004"
                            SQL &= ",J104104"
                            SQL &= ",J104404"
                            SQL &= ",J104504"
                            SQL &= ",J100105"
                            SQL &= ",J100205"
                            SQL &= ",J100305"
                            SQL &= ",J100405"
                            SQL &= ",J104005"
                            SQL &= ",J104105"
                            SQL &= ",J104405"
                            SQL &= ",J104505"
                            SQL &= ",J100106"
                            SQL &= ",J100206"
                            SQL &= ",J100306"
                            SQL &= ",J100406"
                            SQL &= ",J104006"
                            SQL &= ",J104106"
                            SQL &= ",J104406"
                            SQL &= ",J104506"
                            SQL &= ",J100107"
                            SQL &= ",J100207"
                            SQL &= ",J100307"
                            SQL &= ",J100407"
                            SQL &= ",J104007"
                            SQL &= ",J104107"
                            SQL &= ",J104407"
                            SQL &= ",J104507"
                            SQL &= ",J100108"
                            SQL &= ",J100208"
                            SQL &= ",J100308"
                            SQL &= ",J100408"
                            SQL &= ",J104008"
                            SQL &= ",J104108"
                            SQL &= ",J104408"
                            SQL &= ",J104508"
                            SQL &= ",J100109"
                            SQL &= ",J100209"
                            SQL &= ",J100309"
                            SQL &= ",J100409"
                            SQL &= ",J104009"
                            SQL &= ",J104109"
                            SQL &= ",J104409"
                            SQL &= ",J104509"
                            ' These four total columns are followed by the second half's J2…
                            ' columns, in the same order the values are appended below.
                            SQL &= ",J1201"
                            SQL &= ",J1205"
                            SQL &= ",J1211"
                            SQL &= ",J1215"
                            SQL &= ",J2021"
                            SQL &= ",J2031"
                            SQL &= ",J200101"
                            SQL &= ",J200201"
                            SQL &= ",J200301"
                            SQL &= ",J200401"
                            SQL &= ",J204001"
                            SQL &= ",J204101"
                            SQL &= ",J204401"
                            SQL &= ",J204501"
                            SQL &= ",J200102"
                            SQL &= ",J200202"
                            SQL &= ",J200302"
                            SQL &= ",J200402"
                            SQL &= ",J204002"
                            SQL &= ",J204102"
                            SQL &= ",J204402"
                            SQL &= ",J204502"
                            SQL &= ",J200103"
                            SQL &= ",J200203"
                            SQL &= ",J200303"
                            SQL &= ",J200403"
                            SQL &= ",J204003"
                            SQL &= ",J204103"
                            SQL &= ",J204403"
                            SQL &= ",J204503"
                            SQL &= ",J200104"
                            SQL &= ",J200204"
                            SQL &= ",J200304"
                            SQL &= ",J200404"
                            SQL &= ",J204004"
                            SQL &= ",J204104"
                            SQL &= ",J204404"
                            SQL &= ",J204504"
                            SQL &= ",J200105"
                            SQL &= ",J200205"
                            SQL &= ",J200305"
                            SQL &= ",J200405"
                            SQL &= ",J204005"
                            SQL &= ",J204105"
                            SQL &= ",J204405"
                            SQL &= ",J204505"
                            SQL &= ",J200106"
                            SQL &= ",J200206"
                            SQL &= ",J200306"
                            SQL &= ",J200406"
                            SQL &= ",J204006"
                            SQL &= ",J204106"
                            SQL &= ",J204406"
                            SQL &= ",J204506"
                            SQL &= ",J200107"
                            SQL &= ",J200207"
                            SQL &= ",J200307"
                            SQL &= ",J200407"
                            SQL &= ",J204007"
                            SQL &= ",J204107"
                            SQL &= ",J204407"
                            SQL &= ",J204507"
                            SQL &= ",J200108"
                            SQL &= ",J200208"
                            SQL &= ",J200308"
                            SQL &= ",J200408"
                            SQL &= ",J204008"
                            SQL &= ",J204108"
                            SQL &= ",J204408"
                            SQL &= ",J204508"
                            SQL &= ",J200109"
                            SQL &= ",J200209"
                            SQL &= ",J200309"
                            SQL &= ",J200409"
                            SQL &= ",J204009"
                            SQL &= ",J204109"
                            SQL &= ",J204409"
                            SQL &= ",J204509"
                            SQL &= ",J2201"
                            SQL &= ",J2205"
                            SQL &= ",J2211"
                            SQL &= ",J2215"
                            ' SEL and CDATE are the last two columns, and they pair with the
                            ' literal 0 and today's date at the end of the values list.
                            SQL &= ",SEL"
                            SQL &= ",CDATE"
                            ' The values are appended in exactly the order of the column list
                            ' above, so this block must stay aligned with it line for line.
                            SQL &= ") Values  ("
                            ' The year text and TUKI null come first, matching NENDO and TUKI at
                            ' the head of the column list.
                            SQL &= " '" & 年度 & "'"
                            SQL &= ", null"
                            ' TCD is unquoted and HCD is zero-padded, exactly as in the UPDATE, so
                            ' the inserted row matches the key it was built from.
                            SQL &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            SQL &= "," & Val(JISYFDW2(2, i)).ToString("000")
                            ' DIV is written as the bare literal 00, the same as in the UPDATE.
                            SQL &= "," & "00"
                            SQL &= ",'" & TTT_CHKKEY & "'"
                            SQL &= "," & Val(JISYFDW2(8, i))
                            SQL &= "," & Val(JISYFDW2(9, i))
                            ' The first-half code, its three pieces and its looked-up name follow,
                            ' built by the same expressions as in the UPDATE.
                            SQL &= ", '" & Replace(JISYFDW2(10, i), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J100101.Trim <> "", Mid(NNN_J100101, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100101.Trim <> "", Mid(NNN_J100101, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100101.Trim <> "", Mid(NNN_J100101, 5, 2).Replace("'", "''"), "") & "'"
                            ' When the INSERT is reached, each name lookup runs a second time for
                            ' the same code, so Refer is called twice per non-blank code on that
                            ' path.
                            If 年月日.Trim <> "" And NNN_J100101.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(JISYFDW2(11, i))
                            ' The same scaling by 100000 as in the UPDATE is applied, so both
                            ' paths store 2.5 for an input of "250000".
                            SQL &= "," & Val(JISYFDW2(12, i)) / 100000
                            SQL &= "," & Val(JISYFDW2(13, i))
                            SQL &= ", '" & Replace(JISYFDW2(14, i), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J100102.Trim <> "", Mid(NNN_J100102, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100102.Trim <> "", Mid(NNN_J100102, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100102.Trim <> "", Mid(NNN_J100102, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J100102.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(JISYFDW2(15, i))
                            SQL &= "," & Val(JISYFDW2(16, i)) / 100000
                            SQL &= "," & Val(JISYFDW2(17, i))
                            SQL &= ", '" & Replace(JISYFDW2(18, i), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J100103.Trim <> "", Mid(NNN_J100103, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100103.Trim <> "", Mid(NNN_J100103, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100103.Trim <> "", Mid(NNN_J100103, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J100103.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100103.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(JISYFDW2(19, i))
                            SQL &= "," & Val(JISYFDW2(20, i)) / 100000
                            SQL &= "," & Val(JISYFDW2(21, i))
                            SQL &= ", '" & Replace(JISYFDW2(22, i), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J100104.Trim <> "", Mid(NNN_J100104, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100104.Trim <> "", Mid(NNN_J100104, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100104.Trim <> "", Mid(NNN_J100104, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J100104.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100104.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(JISYFDW2(23, i))
                            SQL &= "," & Val(JISYFDW2(24, i)) / 100000
                            SQL &= "," & Val(JISYFDW2(25, i))
                            SQL &= ", '" & Replace(JISYFDW2(26, i), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J100105.Trim <> "", Mid(NNN_J100105, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100105.Trim <> "", Mid(NNN_J100105, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100105.Trim <> "", Mid(NNN_J100105, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J100105.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(JISYFDW2(27, i))
                            SQL &= "," & Val(JISYFDW2(28, i)) / 100000
                            SQL &= "," & Val(JISYFDW2(29, i))
                            ' The sixth group uses columns 30 to 33, in the same pattern as the
                            ' others.
                            SQL &= ", '" & Replace(JISYFDW2(30, i), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J100106.Trim <> "", Mid(NNN_J100106, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100106.Trim <> "", Mid(NNN_J100106, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100106.Trim <> "", Mid(NNN_J100106, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J100106.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(JISYFDW2(31, i))
                            SQL &= "," & Val(JISYFDW2(32, i)) / 100000
                            SQL &= "," & Val(JISYFDW2(33, i))
                            SQL &= ", '" & Replace(JISYFDW2(34, i), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J100107.Trim <> "", Mid(NNN_J100107, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100107.Trim <> "", Mid(NNN_J100107, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100107.Trim <> "", Mid(NNN_J100107, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J100107.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(JISYFDW2(35, i))
                            SQL &= "," & Val(JISYFDW2(36, i)) / 100000
                            SQL &= "," & Val(JISYFDW2(37, i))
                            SQL &= ", '" & Replace(JISYFDW2(38, i), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J100108.Trim <> "", Mid(NNN_J100108, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100108.Trim <> "", Mid(NNN_J100108, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100108.Trim <> "", Mid(NNN_J100108, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J100108.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100108.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(JISYFDW2(39, i))
                            SQL &= "," & Val(JISYFDW2(40, i)) / 100000
                            SQL &= "," & Val(JISYFDW2(41, i))
                            SQL &= ", '" & Replace(JISYFDW2(42, i), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J100109.Trim <> "", Mid(NNN_J100109, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100109.Trim <> "", Mid(NNN_J100109, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J100109.Trim <> "", Mid(NNN_J100109, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J100109.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J100109.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(JISYFDW2(43, i))
                            SQL &= "," & Val(JISYFDW2(44, i)) / 100000
                            SQL &= "," & Val(JISYFDW2(45, i))
                            ' The four first-half totals from columns 47 to 50 fill J1201 to
                            ' J1215, in column-list order.
                            SQL &= "," & Val(JISYFDW2(47, i))
                            SQL &= "," & Val(JISYFDW2(48, i))
                            SQL &= "," & Val(JISYFDW2(49, i))
                            SQL &= "," & Val(JISYFDW2(50, i))
                            ' The second-half values from arW start here, in the same order as the
                            ' J2… columns in the list.
                            SQL &= "," & Val(arW(0))
                            SQL &= "," & Val(arW(1))
                            SQL &= ", '" & Replace(arW(2), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J200101.Trim <> "", Mid(NNN_J200101, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200101.Trim <> "", Mid(NNN_J200101, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200101.Trim <> "", Mid(NNN_J200101, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J200101.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200101.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(arW(3))
                            SQL &= "," & Val(arW(4)) / 100000
                            SQL &= "," & Val(arW(5))
                            SQL &= ", '" & Replace(arW(6), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J200102.Trim <> "", Mid(NNN_J200102, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200102.Trim <> "", Mid(NNN_J200102, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200102.Trim <> "", Mid(NNN_J200102, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J200102.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200102.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(arW(7))
                            SQL &= "," & Val(arW(8)) / 100000
                            SQL &= "," & Val(arW(9))
                            SQL &= ", '" & Replace(arW(10), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J200103.Trim <> "", Mid(NNN_J200103, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200103.Trim <> "", Mid(NNN_J200103, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200103.Trim <> "", Mid(NNN_J200103, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J200103.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200103.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(arW(11))
                            SQL &= "," & Val(arW(12)) / 100000
                            SQL &= "," & Val(arW(13))
                            SQL &= ", '" & Replace(arW(14), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J200104.Trim <> "", Mid(NNN_J200104, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200104.Trim <> "", Mid(NNN_J200104, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200104.Trim <> "", Mid(NNN_J200104, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J200104.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200104.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(arW(15))
                            SQL &= "," & Val(arW(16)) / 100000
                            SQL &= "," & Val(arW(17))
                            ' The fifth group of the second half reads arW(18) to arW(21).
                            SQL &= ", '" & Replace(arW(18), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J200105.Trim <> "", Mid(NNN_J200105, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200105.Trim <> "", Mid(NNN_J200105, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200105.Trim <> "", Mid(NNN_J200105, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J200105.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(arW(19))
                            SQL &= "," & Val(arW(20)) / 100000
                            SQL &= "," & Val(arW(21))
                            SQL &= ", '" & Replace(arW(22), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J200106.Trim <> "", Mid(NNN_J200106, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200106.Trim <> "", Mid(NNN_J200106, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200106.Trim <> "", Mid(NNN_J200106, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J200106.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(arW(23))
                            SQL &= "," & Val(arW(24)) / 100000
                            SQL &= "," & Val(arW(25))
                            SQL &= ", '" & Replace(arW(26), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J200107.Trim <> "", Mid(NNN_J200107, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200107.Trim <> "", Mid(NNN_J200107, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200107.Trim <> "", Mid(NNN_J200107, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J200107.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(arW(27))
                            SQL &= "," & Val(arW(28)) / 100000
                            SQL &= "," & Val(arW(29))
                            SQL &= ", '" & Replace(arW(30), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J200108.Trim <> "", Mid(NNN_J200108, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200108.Trim <> "", Mid(NNN_J200108, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200108.Trim <> "", Mid(NNN_J200108, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J200108.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200108.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(arW(31))
                            SQL &= "," & Val(arW(32)) / 100000
                            SQL &= "," & Val(arW(33))
                            SQL &= ", '" & Replace(arW(34), "'", "''") & "'"
                            SQL &= ",'" & If(NNN_J200109.Trim <> "", Mid(NNN_J200109, 1, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200109.Trim <> "", Mid(NNN_J200109, 3, 2).Replace("'", "''"), "") & "'"
                            SQL &= ",'" & If(NNN_J200109.Trim <> "", Mid(NNN_J200109, 5, 2).Replace("'", "''"), "") & "'"
                            If 年月日.Trim <> "" And NNN_J200109.Trim <> "" Then
                                SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度 & "' AND 区分=2 AND CD='" & NNN_J200109.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",''"
                            End If
                            SQL &= "," & Val(arW(35))
                            SQL &= "," & Val(arW(36)) / 100000
                            SQL &= "," & Val(arW(37))
                            ' The four second-half totals from arW(39) to arW(42) fill J2201 to
                            ' J2215.
                            SQL &= "," & Val(arW(39))
                            SQL &= "," & Val(arW(40))
                            SQL &= "," & Val(arW(41))
                            SQL &= "," & Val(arW(42))
                            ' These values fill SEL and CDATE, matching the last two names in the
                            ' column list.
                            SQL &= "," & 0
                            SQL &= ", '" & Date.Today & "'"
                            SQL &= ")"
                            ' If the INSERT throws, the Catch below wraps the exception, and the
                            ' remaining rows of JISYFDW2 are not processed.
                            Dim ret As Integer = dbj.ExecuteSql5(SQL)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception. Callers therefore never receive False for a database or lookup
            ' failure; they receive this exception.
            Throw New Exception("DJIY0602111 " & ex.Message, ex)
        End Try

        ' This is reached only when the loop ends without an exception, whether or not any row
        ' qualified for a write.
        rtn = True
' Target of the early exit taken when JISYFDW2 is Nothing, where rtn is still False.
Exit_Function:
        ' True after a completed pass, and False only on the Nothing path above.
        Return rtn
    End Function

End Class
