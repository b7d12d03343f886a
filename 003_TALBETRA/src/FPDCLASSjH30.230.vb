' Copies columns of the shared array JISYFDW2 into table JISY09F21A, one row for each kept column
' and each block number 10 through 16. An outer loop steps the block number, and an inner loop
' walks the array's columns. It keeps a column only when row 7 is "Y08022F", row 3 is "03" and the
' column's derived year start falls in the given range. For each kept column that ワーク有 accepts, it
' builds a key CHKKEY and picks a ten-value slice of the column by block. It then sends an UPDATE
' keyed on CHKKEY through dbj.ExecuteSql5, followed by an INSERT of the same values when nothing
' was updated. JISYFDW2 must be filled before the call; the function returns False when it is
' Nothing, returns True otherwise, and rethrows any exception with its own name.
Option Strict Off

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Daijob(13)Y08022F DJIY08022F12 附表事業別 SYSTEM付加特定検診保健指導　詳細
    ''' </summary>
    Public Function DJIY08022F12(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False unless the loops run to completion; an exception leaves through
        ' the Catch instead of returning.
        DJIY08022F12 = False
        Try
            ' Without the shared array there is nothing to copy, so the function reports False
            ' before touching the database.
            If JISYFDW2 Is Nothing Then
                DJIY08022F12 = False
                Exit Function
            End If

            ' One SQL buffer is reused: it is reset before each UPDATE and again before the
            ' fallback INSERT.
            Dim SqlM As String = ""


            ' Div is the block number, 10 through 16; it selects which ten-value slice of each
            ' column is written and becomes the last two digits of CHKKEY.
            Dim Div As Integer = 10

            ' Each of the seven passes walks all columns again, so each kept column is revisited
            ' once per block, and ワーク有 and Refer are called again on every pass.
            Do


                '   保険者番号 
                For cnt3 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column whose row 0 is Nothing or empty ends the scan for this
                    ' pass; later columns are not read even if filled.
                    If JISYFDW2(0, cnt3) Is Nothing OrElse JISYFDW2(0, cnt3) = "" Then Exit For
                    '集計単位
                    Dim g集計単位 As String = (Val(JISYFDW2(0, cnt3)) + 2000).ToString("0000") + "0101"
                    ' Row 0 is read as a year offset from 2000 and turned into January 1 of that
                    ' year, e.g. "23" gives 2023, "20230101", parsed as 2023/01/01; text Val
                    ' cannot read gives 0 and so 2000. The Date result is stored in a String under
                    ' Option Strict Off, so it holds the date in the current culture's text form.
                    Dim d集計単位 As String = Date.Parse(g集計単位.Substring(0, 4) + "/" + g集計単位.Substring(4, 2) + "/" + g集計単位.Substring(6, 2))
                    ' Both range checks compare strings, so g開始年度 and g終了年度 must be given in the
                    ' same text form that the stored date takes.
                    If JISYFDW2(7, cnt3) = "Y08022F" And JISYFDW2(3, cnt3) = "03" And d集計単位 >= g開始年度 And d集計単位 <= g終了年度 Then

                        Dim gトドウフケンバンゴウ As String
                        Dim gDIV As String
                        Dim gCHKKEY As String

                        gトドウフケンバンゴウ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' gDIV holds the block number as text; later tests such as gDIV = 10
                        ' convert it back to a number under Option Strict Off.
                        gDIV = Div

                        ' The key joins the four-digit year, six zeros, the prefecture text as
                        ' given, the row-2 code padded to three digits and the block padded to
                        ' two. Example: year 2023, prefecture "13", row 2 "5", block 10 give
                        ' "20230000001300510". Two columns with the same year and row-2 code share
                        ' a key, so in the same pass the later column's UPDATE overwrites the
                        ' earlier one's row.
                        gCHKKEY = Date.Parse(d集計単位).ToString("yyyy") + "000000" + gトドウフケンバンゴウ _
                                    + Val(JISYFDW2(2, cnt3)).ToString("000") + Integer.Parse(gDIV).ToString("00")

                        ' Nothing is written for a column unless ワーク有 returns True for its row-2
                        ' code with the arguments "保険者マスタ", "HCD" and "SEL=1".
                        If ワーク有(JISYFDW2(2, cnt3), "保険者マスタ", "HCD", "SEL=1") Then

                            ' Rows 8 to 87 are copied into a zero-based array, so slot k holds row
                            ' k+8; block d uses slots (d-10)*10 to (d-10)*10+9, e.g. block 12 uses
                            ' slots 20 to 29, which are rows 28 to 37.
                            Dim sJISYFDW2 As String() = {JISYFDW2(8, cnt3), JISYFDW2(9, cnt3), JISYFDW2(10, cnt3), JISYFDW2(11, cnt3),
                                                        JISYFDW2(12, cnt3), JISYFDW2(13, cnt3), JISYFDW2(14, cnt3), JISYFDW2(15, cnt3),
                                                        JISYFDW2(16, cnt3), JISYFDW2(17, cnt3), JISYFDW2(18, cnt3), JISYFDW2(19, cnt3),
                                                        JISYFDW2(20, cnt3), JISYFDW2(21, cnt3), JISYFDW2(22, cnt3), JISYFDW2(23, cnt3),
                                                        JISYFDW2(24, cnt3), JISYFDW2(25, cnt3), JISYFDW2(26, cnt3), JISYFDW2(27, cnt3),
                                                        JISYFDW2(28, cnt3), JISYFDW2(29, cnt3), JISYFDW2(30, cnt3), JISYFDW2(31, cnt3),
                                                        JISYFDW2(32, cnt3), JISYFDW2(33, cnt3), JISYFDW2(34, cnt3), JISYFDW2(35, cnt3),
                                                        JISYFDW2(36, cnt3), JISYFDW2(37, cnt3), JISYFDW2(38, cnt3), JISYFDW2(39, cnt3),
                                                        JISYFDW2(40, cnt3), JISYFDW2(41, cnt3), JISYFDW2(42, cnt3), JISYFDW2(43, cnt3),
                                                        JISYFDW2(44, cnt3), JISYFDW2(45, cnt3), JISYFDW2(46, cnt3), JISYFDW2(47, cnt3),
                                                        JISYFDW2(48, cnt3), JISYFDW2(49, cnt3), JISYFDW2(50, cnt3), JISYFDW2(51, cnt3),
                                                        JISYFDW2(52, cnt3), JISYFDW2(53, cnt3), JISYFDW2(54, cnt3), JISYFDW2(55, cnt3),
                                                        JISYFDW2(56, cnt3), JISYFDW2(57, cnt3), JISYFDW2(58, cnt3), JISYFDW2(59, cnt3),
                                                        JISYFDW2(60, cnt3), JISYFDW2(61, cnt3), JISYFDW2(62, cnt3), JISYFDW2(63, cnt3),
                                                        JISYFDW2(64, cnt3), JISYFDW2(65, cnt3), JISYFDW2(66, cnt3), JISYFDW2(67, cnt3),
                                                        JISYFDW2(68, cnt3), JISYFDW2(69, cnt3), JISYFDW2(70, cnt3), JISYFDW2(71, cnt3),
                                                        JISYFDW2(72, cnt3), JISYFDW2(73, cnt3), JISYFDW2(74, cnt3), JISYFDW2(75, cnt3),
                                                        JISYFDW2(76, cnt3), JISYFDW2(77, cnt3), JISYFDW2(78, cnt3), JISYFDW2(79, cnt3),
                                                        JISYFDW2(80, cnt3), JISYFDW2(81, cnt3), JISYFDW2(82, cnt3), JISYFDW2(83, cnt3),
                                                        JISYFDW2(84, cnt3), JISYFDW2(85, cnt3), JISYFDW2(86, cnt3), JISYFDW2(87, cnt3)}


                            ' CD is the first slot of the block; the " " fallback is not reached
                            ' because Div only runs 10 through 16.
                            Dim CD As String =
                                If(gDIV = 10, sJISYFDW2(0),
                                If(gDIV = 11, sJISYFDW2(10),
                                If(gDIV = 12, sJISYFDW2(20),
                                If(gDIV = 13, sJISYFDW2(30),
                                If(gDIV = 14, sJISYFDW2(40),
                                If(gDIV = 15, sJISYFDW2(50),
                                If(gDIV = 16, sJISYFDW2(60), " ")))))))

                            ' The UPDATE is tried first, so rerunning for the same range rewrites
                            ' the rows already keyed by CHKKEY instead of inserting them again.
                            SqlM = ""
                            SqlM = SqlM & "UPDATE JISY09F21A"
                            SqlM = SqlM & "   SET "
                            ' NENDO gets the culture-formatted date text in quotes, while TUKI is
                            ' set to null in both the UPDATE and the INSERT.
                            SqlM = SqlM & "NENDO = '" & d集計単位 & "'"
                            SqlM = SqlM & ",TUKI = null"
                            ' TCD takes the numeric value of the prefecture text, e.g. "01"
                            ' becomes 1, whereas CHKKEY keeps the text unchanged.
                            SqlM = SqlM & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is the row-2 code padded to three digits and written without
                            ' quotes, e.g. "5" becomes 005.
                            SqlM = SqlM & ",HCD = " & Val(JISYFDW2(2, cnt3)).ToString("000")
                            SqlM = SqlM & ",DIV = " & gDIV
                            ' CHKKEY and the code and name texts have single quotes doubled so
                            ' they stay inside their SQL literals.
                            SqlM = SqlM & ",CHKKEY = '" & gCHKKEY.Replace("'", "''") & "'"
                            ' J0001 repeats the same slot choice as CD, trimmed.
                            SqlM = SqlM & ",J0001 = '" &
                                If(gDIV = 10, sJISYFDW2(0),
                                If(gDIV = 11, sJISYFDW2(10),
                                If(gDIV = 12, sJISYFDW2(20),
                                If(gDIV = 13, sJISYFDW2(30),
                                If(gDIV = 14, sJISYFDW2(40),
                                If(gDIV = 15, sJISYFDW2(50),
                                If(gDIV = 16, sJISYFDW2(60), " "))))))).Trim.Replace("'", "''") & "'"

                            Dim w中項目CD As String = CD
                            ' J0002 to J0004 split the untrimmed code into three two-character
                            ' parts, each then trimmed, e.g. "010203" gives "01", "02" and "03"; a
                            ' blank code writes three empty strings. A non-blank code shorter than
                            ' six characters makes Substring throw, which reaches the Catch.
                            SqlM = SqlM & ",J0002 = '" & If(w中項目CD.Trim <> "", w中項目CD.Substring(0, 2).Trim.Replace("'", "''"), "") & "'"
                            SqlM = SqlM & ",J0003 = '" & If(w中項目CD.Trim <> "", w中項目CD.Substring(2, 2).Trim.Replace("'", "''"), "") & "'"
                            SqlM = SqlM & ",J0004 = '" & If(w中項目CD.Trim <> "", w中項目CD.Substring(4, 2).Trim.Replace("'", "''"), "") & "'"

                            ' g集計単位 is always eight characters here, so only a blank code leads to
                            ' the empty J0010.
                            If g集計単位.Trim <> "" And w中項目CD.Trim <> "" Then
                                ' J0010 is the 中名称 that Refer returns from 附表事業名 for this year,
                                ' 区分=2 and the trimmed code; prefixing String.Empty turns a
                                ' Nothing result into an empty string before quotes are doubled.
                                SqlM = SqlM & ",J0010 = '" & (String.Empty & Refer("附表事業名", "中名称", "NENDO='" & d集計単位 & "' AND 区分=2 AND CD='" & w中項目CD.Trim.Replace("'", "''") & "'")).Replace("'", "''") & "'"
                            Else
                                SqlM = SqlM & ",J0010 = ''"
                            End If

                            ' J0011 to J0016 take slots one to six of the block through Val, so
                            ' blank or non-numeric text writes 0; the numbers are written
                            ' unquoted.
                            SqlM = SqlM & ",J0011 = " & If(gDIV = 10, Val(sJISYFDW2(1)),
                                    If(gDIV = 11, Val(sJISYFDW2(11)),
                                    If(gDIV = 12, Val(sJISYFDW2(21)),
                                    If(gDIV = 13, Val(sJISYFDW2(31)),
                                    If(gDIV = 14, Val(sJISYFDW2(41)),
                                    If(gDIV = 15, Val(sJISYFDW2(51)),
                                    If(gDIV = 16, Val(sJISYFDW2(61)), 0)))))))
                            SqlM = SqlM & ",J0012 = " & If(gDIV = 10, Val(sJISYFDW2(2)),
                                    If(gDIV = 11, Val(sJISYFDW2(12)),
                                    If(gDIV = 12, Val(sJISYFDW2(22)),
                                    If(gDIV = 13, Val(sJISYFDW2(32)),
                                    If(gDIV = 14, Val(sJISYFDW2(42)),
                                    If(gDIV = 15, Val(sJISYFDW2(52)),
                                    If(gDIV = 16, Val(sJISYFDW2(62)), 0)))))))
                            SqlM = SqlM & ",J0013 = " & If(gDIV = 10, Val(sJISYFDW2(3)),
                                    If(gDIV = 11, Val(sJISYFDW2(13)),
                                    If(gDIV = 12, Val(sJISYFDW2(23)),
                                    If(gDIV = 13, Val(sJISYFDW2(33)),
                                    If(gDIV = 14, Val(sJISYFDW2(43)),
                                    If(gDIV = 15, Val(sJISYFDW2(53)),
                                    If(gDIV = 16, Val(sJISYFDW2(63)), 0)))))))
                            SqlM = SqlM & ",J0014 = " & If(gDIV = 10, Val(sJISYFDW2(4)),
                                    If(gDIV = 11, Val(sJISYFDW2(14)),
                                    If(gDIV = 12, Val(sJISYFDW2(24)),
                                    If(gDIV = 13, Val(sJISYFDW2(34)),
                                    If(gDIV = 14, Val(sJISYFDW2(44)),
                                    If(gDIV = 15, Val(sJISYFDW2(54)),
                                    If(gDIV = 16, Val(sJISYFDW2(64)), 0)))))))
                            SqlM = SqlM & ",J0015 = " & If(gDIV = 10, Val(sJISYFDW2(5)),
                                    If(gDIV = 11, Val(sJISYFDW2(15)),
                                    If(gDIV = 12, Val(sJISYFDW2(25)),
                                    If(gDIV = 13, Val(sJISYFDW2(35)),
                                    If(gDIV = 14, Val(sJISYFDW2(45)),
                                    If(gDIV = 15, Val(sJISYFDW2(55)),
                                    If(gDIV = 16, Val(sJISYFDW2(65)), 0)))))))
                            SqlM = SqlM & ",J0016 = " & If(gDIV = 10, Val(sJISYFDW2(6)),
                                    If(gDIV = 11, Val(sJISYFDW2(16)),
                                    If(gDIV = 12, Val(sJISYFDW2(26)),
                                    If(gDIV = 13, Val(sJISYFDW2(36)),
                                    If(gDIV = 14, Val(sJISYFDW2(46)),
                                    If(gDIV = 15, Val(sJISYFDW2(56)),
                                    If(gDIV = 16, Val(sJISYFDW2(66)), 0)))))))
                            ' J0017 is slot seven divided by 100000, e.g. "1234567" is written as
                            ' 12.34567.
                            SqlM = SqlM & ",J0017 = " & If(gDIV = 10, Val(sJISYFDW2(7)) / 100000,
                                    If(gDIV = 11, Val(sJISYFDW2(17)) / 100000,
                                    If(gDIV = 12, Val(sJISYFDW2(27)) / 100000,
                                    If(gDIV = 13, Val(sJISYFDW2(37)) / 100000,
                                    If(gDIV = 14, Val(sJISYFDW2(47)) / 100000,
                                    If(gDIV = 15, Val(sJISYFDW2(57)) / 100000,
                                    If(gDIV = 16, Val(sJISYFDW2(67)) / 100000, 0)))))))
                            ' J0018 and J0019 take slots eight and nine in the same way.
                            SqlM = SqlM & ",J0018 = " & If(gDIV = 10, Val(sJISYFDW2(8)),
                                    If(gDIV = 11, Val(sJISYFDW2(18)),
                                    If(gDIV = 12, Val(sJISYFDW2(28)),
                                    If(gDIV = 13, Val(sJISYFDW2(38)),
                                    If(gDIV = 14, Val(sJISYFDW2(48)),
                                    If(gDIV = 15, Val(sJISYFDW2(58)),
                                    If(gDIV = 16, Val(sJISYFDW2(68)), 0)))))))
                            SqlM = SqlM & ",J0019 = " & If(gDIV = 10, Val(sJISYFDW2(9)),
                                    If(gDIV = 11, Val(sJISYFDW2(19)),
                                    If(gDIV = 12, Val(sJISYFDW2(29)),
                                    If(gDIV = 13, Val(sJISYFDW2(39)),
                                    If(gDIV = 14, Val(sJISYFDW2(49)),
                                    If(gDIV = 15, Val(sJISYFDW2(59)),
                                    If(gDIV = 16, Val(sJISYFDW2(69)), 0)))))))
                            ' SEL is reset to 0 on each row updated.
                            SqlM = SqlM & ",SEL = 0"
                            ' CDATE is today's date as culture-formatted text, so it changes with
                            ' the day of the run.
                            SqlM = SqlM & ",CDATE = '" & Date.Today & "'"
                            SqlM = SqlM & " WHERE "
                            SqlM = SqlM & "CHKKEY = '" & gCHKKEY.Replace("'", "''") & "'"
                            ' A result of zero or less from ExecuteSql5 is taken to mean no row
                            ' matched CHKKEY, and only then is the INSERT built.
                            If dbj.ExecuteSql5(SqlM) <= 0 Then

                                ' The INSERT lists its columns in the same order as the UPDATE
                                ' assigns them and fills them from the same expressions, so a
                                ' change to one statement has to be mirrored in the other.
                                SqlM = ""
                                SqlM = SqlM & "Insert Into JISY09F21A"
                                SqlM = SqlM & "  ("
                                SqlM = SqlM & "NENDO"
                                SqlM = SqlM & ",TUKI"
                                SqlM = SqlM & ",TCD"
                                SqlM = SqlM & ",HCD"
                                SqlM = SqlM & ",DIV"
                                SqlM = SqlM & ",CHKKEY"
                                SqlM = SqlM & ",J0001"
                                SqlM = SqlM & ",J0002"
                                SqlM = SqlM & ",J0003"
                                SqlM = SqlM & ",J0004"
                                SqlM = SqlM & ",J0010"
                                SqlM = SqlM & ",J0011"
                                SqlM = SqlM & ",J0012"
                                SqlM = SqlM & ",J0013"
                                SqlM = SqlM & ",J0014"
                                SqlM = SqlM & ",J0015"
                                SqlM = SqlM & ",J0016"
                                SqlM = SqlM & ",J0017"
                                SqlM = SqlM & ",J0018"
                                SqlM = SqlM & ",J0019"
                                SqlM = SqlM & ",SEL"
                                SqlM = SqlM & ",CDATE"
                                SqlM = SqlM & ") Values  ("
                                ' NENDO and TUKI receive the same values as in the UPDATE: the
                                ' quoted date text and null.
                                SqlM = SqlM & " '" & d集計単位 & "'"
                                SqlM = SqlM & ", null"
                                ' TCD, HCD and DIV use the same unquoted numeric forms as in the
                                ' UPDATE.
                                SqlM = SqlM & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                SqlM = SqlM & "," & Val(JISYFDW2(2, cnt3)).ToString("000")
                                SqlM = SqlM & "," & gDIV
                                SqlM = SqlM & ",'" & gCHKKEY.Replace("'", "''") & "'"
                                ' J0001, the trimmed block code.
                                SqlM = SqlM & ", '" &
                                    If(gDIV = 10, sJISYFDW2(0),
                                    If(gDIV = 11, sJISYFDW2(10),
                                    If(gDIV = 12, sJISYFDW2(20),
                                    If(gDIV = 13, sJISYFDW2(30),
                                    If(gDIV = 14, sJISYFDW2(40),
                                    If(gDIV = 15, sJISYFDW2(50),
                                    If(gDIV = 16, sJISYFDW2(60), " "))))))).Trim.Replace("'", "''") & "'"

                                ' Taking the same CD keeps J0002 to J0004 and J0010 equal to what
                                ' the UPDATE would have written.
                                Dim w中項目CD2 As String = CD
                                SqlM = SqlM & ",'" & If(w中項目CD2.Trim <> "", w中項目CD2.Substring(0, 2).Trim.Replace("'", "''"), "") & "'"
                                SqlM = SqlM & ",'" & If(w中項目CD2.Trim <> "", w中項目CD2.Substring(2, 2).Trim.Replace("'", "''"), "") & "'"
                                SqlM = SqlM & ",'" & If(w中項目CD2.Trim <> "", w中項目CD2.Substring(4, 2).Trim.Replace("'", "''"), "") & "'"

                                If g集計単位.Trim <> "" And w中項目CD2.Trim <> "" Then
                                    ' As in the UPDATE, the code is trimmed before the name
                                    ' lookup here.
                                    SqlM = SqlM & ", '" & (String.Empty & Refer("附表事業名", "中名称", "NENDO='" & d集計単位 & "' AND 区分=2 AND CD='" & w中項目CD2.Trim.Replace("'", "''") & "'")).Replace("'", "''") & "'"
                                Else
                                    ' A blank code gives an empty J0010, as in the UPDATE.
                                    SqlM = SqlM & ",''"
                                End If

                                ' J0011 to J0019 come from slots one to nine of the block, in the
                                ' same order as the UPDATE.
                                SqlM = SqlM & "," & If(gDIV = 10, Val(sJISYFDW2(1)),
                                                    If(gDIV = 11, Val(sJISYFDW2(11)),
                                                    If(gDIV = 12, Val(sJISYFDW2(21)),
                                                    If(gDIV = 13, Val(sJISYFDW2(31)),
                                                    If(gDIV = 14, Val(sJISYFDW2(41)),
                                                    If(gDIV = 15, Val(sJISYFDW2(51)),
                                                    If(gDIV = 16, Val(sJISYFDW2(61)), 0)))))))
                                SqlM = SqlM & "," & If(gDIV = 10, Val(sJISYFDW2(2)),
                                                    If(gDIV = 11, Val(sJISYFDW2(12)),
                                                    If(gDIV = 12, Val(sJISYFDW2(22)),
                                                    If(gDIV = 13, Val(sJISYFDW2(32)),
                                                    If(gDIV = 14, Val(sJISYFDW2(42)),
                                                    If(gDIV = 15, Val(sJISYFDW2(52)),
                                                    If(gDIV = 16, Val(sJISYFDW2(62)), 0)))))))
                                SqlM = SqlM & "," & If(gDIV = 10, Val(sJISYFDW2(3)),
                                                    If(gDIV = 11, Val(sJISYFDW2(13)),
                                                    If(gDIV = 12, Val(sJISYFDW2(23)),
                                                    If(gDIV = 13, Val(sJISYFDW2(33)),
                                                    If(gDIV = 14, Val(sJISYFDW2(43)),
                                                    If(gDIV = 15, Val(sJISYFDW2(53)),
                                                    If(gDIV = 16, Val(sJISYFDW2(63)), 0)))))))
                                SqlM = SqlM & "," & If(gDIV = 10, Val(sJISYFDW2(4)),
                                                    If(gDIV = 11, Val(sJISYFDW2(14)),
                                                    If(gDIV = 12, Val(sJISYFDW2(24)),
                                                    If(gDIV = 13, Val(sJISYFDW2(34)),
                                                    If(gDIV = 14, Val(sJISYFDW2(44)),
                                                    If(gDIV = 15, Val(sJISYFDW2(54)),
                                                    If(gDIV = 16, Val(sJISYFDW2(64)), 0)))))))
                                SqlM = SqlM & "," & If(gDIV = 10, Val(sJISYFDW2(5)),
                                                    If(gDIV = 11, Val(sJISYFDW2(15)),
                                                    If(gDIV = 12, Val(sJISYFDW2(25)),
                                                    If(gDIV = 13, Val(sJISYFDW2(35)),
                                                    If(gDIV = 14, Val(sJISYFDW2(45)),
                                                    If(gDIV = 15, Val(sJISYFDW2(55)),
                                                    If(gDIV = 16, Val(sJISYFDW2(65)), 0)))))))
                                SqlM = SqlM & "," & If(gDIV = 10, Val(sJISYFDW2(6)),
                                                    If(gDIV = 11, Val(sJISYFDW2(16)),
                                                    If(gDIV = 12, Val(sJISYFDW2(26)),
                                                    If(gDIV = 13, Val(sJISYFDW2(36)),
                                                    If(gDIV = 14, Val(sJISYFDW2(46)),
                                                    If(gDIV = 15, Val(sJISYFDW2(56)),
                                                    If(gDIV = 16, Val(sJISYFDW2(66)), 0)))))))
                                ' Slot seven is divided by 100000 here too, so J0017 has the same
                                ' scale whether the row was updated or inserted.
                                SqlM = SqlM & "," & If(gDIV = 10, Val(sJISYFDW2(7)) / 100000,
                                                    If(gDIV = 11, Val(sJISYFDW2(17)) / 100000,
                                                    If(gDIV = 12, Val(sJISYFDW2(27)) / 100000,
                                                    If(gDIV = 13, Val(sJISYFDW2(37)) / 100000,
                                                    If(gDIV = 14, Val(sJISYFDW2(47)) / 100000,
                                                    If(gDIV = 15, Val(sJISYFDW2(57)) / 100000,
                                                    If(gDIV = 16, Val(sJISYFDW2(67)) / 100000, 0)))))))
                                SqlM = SqlM & "," & If(gDIV = 10, Val(sJISYFDW2(8)),
                                                    If(gDIV = 11, Val(sJISYFDW2(18)),
                                                    If(gDIV = 12, Val(sJISYFDW2(28)),
                                                    If(gDIV = 13, Val(sJISYFDW2(38)),
                                                    If(gDIV = 14, Val(sJISYFDW2(48)),
                                                    If(gDIV = 15, Val(sJISYFDW2(58)),
                                                    If(gDIV = 16, Val(sJISYFDW2(68)), 0)))))))
                                SqlM = SqlM & "," & If(gDIV = 10, Val(sJISYFDW2(9)),
                                                    If(gDIV = 11, Val(sJISYFDW2(19)),
                                                    If(gDIV = 12, Val(sJISYFDW2(29)),
                                                    If(gDIV = 13, Val(sJISYFDW2(39)),
                                                    If(gDIV = 14, Val(sJISYFDW2(49)),
                                                    If(gDIV = 15, Val(sJISYFDW2(59)),
                                                    If(gDIV = 16, Val(sJISYFDW2(69)), 0)))))))
                                ' SEL is 0 for inserted rows as well.
                                SqlM = SqlM & "," & "0"
                                SqlM = SqlM & ", '" & Date.Today & "'"
                                SqlM = SqlM & ")"

                                ' The INSERT's return value is not examined; the scan moves on to
                                ' the next column.
                                dbj.ExecuteSql5(SqlM)

                            End If

                        End If

                    End If

                Next

                ' After all columns are scanned the block number advances; the condition is tested
                ' at the end of each pass, so passes run for 10 through 16 and stop once Div
                ' reaches 17.
                Div = Div + 1

            Loop While Div <= 16

        Catch ex As Exception
            ' Any failure, such as a date that will not parse or a code too short to split, is
            ' rethrown with the function name prefixed to the message and the original exception
            ' kept as the inner exception.
            Throw New Exception("DJIY08022F12 " & ex.Message, ex)
        End Try
        ' True is returned even when no column qualified and nothing was written.
        DJIY08022F12 = True
    End Function


End Class
