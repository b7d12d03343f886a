' Takes the rows held in the two-dimensional work array JISYFDW2, indexed as (field, row), and
' writes each qualifying record-type 01 row into table JISY07011 as one wide record. A row
' qualifies when its form field matches g様式, its year text falls between the two bounds, and ワーク有
' returns True for its HCD against 保険者マスタ with the caller's TCD. For each such row, ワーク参照1
' supplies the companion REC 02, 05, 06, 09 and 10 arrays, and Refer supplies a name for every
' non-blank code. The combined values go out first as an UPDATE keyed on CHKKEY, and an INSERT
' with the same columns and values follows when that UPDATE's return value is zero or less. The
' method returns False only when JISYFDW2 is Nothing. Any exception in the loop is rethrown with
' the method name in front, so otherwise the caller gets either True or an exception.
Partial Public Class FPDCLASSjH30

    '施設DB更新
    Public Function DJIY06011111(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, gDIV As Integer) As Boolean

        ' Prefix, trailing space included, that the Catch block puts in front of every rethrown
        ' message, so an error reads "DJIY06011111 " followed by the original text; if the method
        ' is renamed this constant does not follow it automatically.
        Const SUBNAME As String = "DJIY06011111 "


        ' A single buffer serves every statement in the method: it is emptied and rebuilt for each
        ' row's UPDATE and again for the fallback INSERT, so no part of one statement reaches the
        ' next as long as every build begins with the reset to "".
        Dim strSql As String

        ' Eight-character year-start text, four-digit year plus "0101", built from field 0 of the
        ' current row; declared outside the loop but reset at the start of each pass, and read
        ' again by every name-lookup guard further down.
        Dim nenka As String = ""
        ' Row index into the second dimension of JISYFDW2, running from 0 to the last row; the
        ' same index, plus one, is handed to ワーク参照1 for each companion-record fetch.
        Dim k As Integer

        ' Default result: it stays False unless the loop finishes without an exception, and the
        ' single early return below leaves it unchanged.
        DJIY06011111 = False

        ' Everything, each database call included, runs inside this Try; because the Catch
        ' rethrows, the first failure on any row ends the run, later rows are not processed, and
        ' this method issues no rollback for statements already executed.
        Try
            'ＣＳＶ取込にてエラーの場合は、処理を終了する
            If JISYFDW2 Is Nothing Then
                ' Without a work array there is nothing to write, so the method returns False
                ' before any statement is built; this is the only route by which the caller
                ' receives False.
                DJIY06011111 = False
                Exit Function
            End If
            ' Cleared before the loop so the first row starts from an empty statement; each row's
            ' UPDATE build clears it again before appending.
            strSql = ""


            'CSVﾌｧｲﾙから登録済み判定のためのデータを抽出し、施設テーブル登録処理を行う
            For k = 0 To JISYFDW2.GetLength(1) - 1
                ' Reset at the top of every pass so that each later read of nenka refers only to
                ' the row now being handled.
                nenka = ""
                ' The first row whose field 0 is Nothing or an empty string ends the whole loop,
                ' not just that row, so rows placed after a blank one are never looked at; the
                ' data rows are expected to run contiguously from index 0.
                If JISYFDW2(0, k) Is Nothing OrElse JISYFDW2(0, k) = "" Then Exit For
                ' Field 0 holds a year offset from 2000: Val turns it into a number, 2000 is
                ' added, the sum is padded to four digits and "0101" is appended. A field of "7"
                ' gives 2007 and then "20070101"; a field of "abc" reads as 0 under Val and gives
                ' "20000101".
                nenka = (Val(JISYFDW2(0, k)) + 2000).ToString("0000") & "0101"
                ' The eight characters are cut into yyyy/MM/dd, parsed as a Date and turned back
                ' into text with CStr, which uses the current culture's short date form and leaves
                ' out the midnight time. Under a Japanese culture "20070101" comes back as
                ' "2007/01/01". This text, not a Date value, is what gets compared with the
                ' bounds, written to NENDO and used in the name lookups.
                Dim NendoWork As String = CStr(Date.Parse(nenka.Substring(0, 4) & "/" & nenka.Substring(4, 2) & "/" & nenka.Substring(6, 2)))
                ' Three tests pick the rows to write: field 7 must equal g様式, field 3 must be the
                ' type "01", and NendoWork must lie between g開始年度 and g終了年度 inclusive. The range
                ' test compares strings, so the bounds must be given in the same text form CStr
                ' produced above; with fixed-width "2007/01/01" text, character order matches date
                ' order. Only type 01 rows lead to a write here; the REC 02, 05, 06, 09 and 10
                ' values enter the table through ワーク参照1 below.
                If JISYFDW2(7, k) = g様式 And JISYFDW2(3, k) = "01" And NendoWork >= g開始年度 And NendoWork <= g終了年度 Then
                    ' Copied straight from the gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ argument, so every key built during
                    ' one call carries the same code segment.
                    Dim 市町村コード As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' CHKKEY is both the match key of the UPDATE and a stored column: four-digit
                    ' year, six zeros, the caller's code, field 2 as a three-digit number, and
                    ' gDIV as two digits. For year 2007, code "13", a field 2 of "5" and gDIV 1 it
                    ' becomes "20070000001300501". Its length follows the length of the code
                    ' argument, and a field 2 that Val reads as 1000 or more yields four or more
                    ' digits in that segment.
                    Dim CHKKEY As String = Date.Parse(NendoWork).ToString("yyyy") & "000000" & 市町村コード & Val(JISYFDW2(2, k)).ToString("000") & gDIV.ToString("00")

                    ' The nine code fields sit every fourth column from 10 to 42, and each opens a
                    ' four-column block: the code, then three numbers at +1, +2 and +3, filling
                    ' the slot 01 to 09 columns. They are copied here because each code is read
                    ' several times below, for the split, the blank test and the lookup, on both
                    ' the UPDATE and the INSERT path.
                    Dim w_j1003_01 As String = JISYFDW2(10, k)
                    Dim w_j1003_02 As String = JISYFDW2(14, k)
                    Dim w_j1003_03 As String = JISYFDW2(18, k)
                    Dim w_j1003_04 As String = JISYFDW2(22, k)
                    Dim w_j1003_05 As String = JISYFDW2(26, k)
                    Dim w_j1003_06 As String = JISYFDW2(30, k)
                    Dim w_j1003_07 As String = JISYFDW2(34, k)
                    Dim w_j1003_08 As String = JISYFDW2(38, k)
                    ' Last code slot, at field 42; its block ends at field 45, field 46 is not
                    ' read anywhere, and fields 47 to 50 feed the J12 columns.
                    Dim w_j1003_09 As String = JISYFDW2(42, k)

                    '保険者マスタの有無
                    If ワーク有(JISYFDW2(2, k), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then

                        ' Fetches the REC 02 companion values for the same form, raw field 0, TCD
                        ' and HCD as the current row, passing k + 1 as the last argument. The
                        ' array uses the type 01 layout shifted by eight: t20(n) fills the J2
                        ' column that mirrors the J1 column fed by field n + 8, so t20(2) is the
                        ' first code and t20(39) to t20(42) go to J2201 to J2215. The NENDO filter
                        ' uses the raw offset text from field 0, not NendoWork.
                        Dim t20 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=" & "02" & " AND NENDO=" & JISYFDW2(0, k) & " AND TCD=" & JISYFDW2(1, k) & " AND HCD=" & JISYFDW2(2, k), k + 1)
                        ' REC 02 codes at every fourth index from 2 to 34, matching the type 01
                        ' code columns; .Trim() is called on each of them below, so every one must
                        ' be a string, not Nothing, or the row throws.
                        Dim w_j2003_01 As String = t20(2)
                        Dim w_j2003_02 As String = t20(6)
                        Dim w_j2003_03 As String = t20(10)
                        Dim w_j2003_04 As String = t20(14)
                        Dim w_j2003_05 As String = t20(18)
                        Dim w_j2003_06 As String = t20(22)
                        Dim w_j2003_07 As String = t20(26)
                        Dim w_j2003_08 As String = t20(30)
                        Dim w_j2003_09 As String = t20(34)

                        ' REC 05 values, all numeric: indexes 0 and 1, then the pairs from 2 to
                        ' 19, then 21 to 24 are read and index 20 is passed over, so the array
                        ' must hold at least 25 entries.
                        Dim t130 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=" & "05" & " AND NENDO=" & JISYFDW2(0, k) & " AND TCD=" & JISYFDW2(1, k) & " AND HCD=" & JISYFDW2(2, k), k + 1)
                        ' REC 06 values, read with the REC 05 index layout and written to the J23
                        ' and J25 columns.
                        Dim t160 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=" & "06" & " AND NENDO=" & JISYFDW2(0, k) & " AND TCD=" & JISYFDW2(1, k) & " AND HCD=" & JISYFDW2(2, k), k + 1)
                        ' REC 09 values, same layout as REC 05, written to the J16 and J18
                        ' columns.
                        Dim t210 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=" & "09" & " AND NENDO=" & JISYFDW2(0, k) & " AND TCD=" & JISYFDW2(1, k) & " AND HCD=" & JISYFDW2(2, k), k + 1)
                        ' REC 10 values, same layout, written to the J26 and J28 columns. All five
                        ' fetches and all the code copies happen before any statement is executed,
                        ' so a failure in one of them stops the row before the database is
                        ' touched.
                        Dim t260 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=" & "10" & " AND NENDO=" & JISYFDW2(0, k) & " AND TCD=" & JISYFDW2(1, k) & " AND HCD=" & JISYFDW2(2, k), k + 1)

                        ' Start of this row's UPDATE; its SET list names exactly the columns the
                        ' INSERT lists, in the same order and with the same values, so whichever
                        ' path runs, the row ends up with the same content.
                        strSql = ""

                        ' JISY07011 is the target of both statements; a new column has to be added
                        ' in three separately built places: the SET list here, the INSERT column
                        ' list and the VALUES list.
                        strSql = strSql & "UPDATE JISY07011"
                        strSql = strSql & "   SET "

                        ' NENDO receives the full date text of NendoWork, for example
                        ' "2007/01/01", while CHKKEY keeps only its four-digit year.
                        strSql = strSql & "NENDO = '" & NendoWork & "'"
                        ' TUKI is cleared to null on this path, and the INSERT also writes null.
                        strSql = strSql & ",TUKI = null"
                        ' TCD is appended unquoted as the caller's text exactly as passed, unlike
                        ' HCD on the next line, which is first normalized through Val.
                        strSql = strSql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' HCD is padded to three digits through Val, matching the HCD segment
                        ' inside CHKKEY; a field 2 of "5" is appended as the literal 005.
                        strSql = strSql & ",HCD = " & Val(JISYFDW2(2, k)).ToString("000")
                        ' DIV gets gDIV as plain digits, whereas CHKKEY carries the same value
                        ' padded to two.
                        strSql = strSql & ",DIV = " & gDIV
                        ' The key is stored in the row as well as used in the WHERE clause, so a
                        ' row created on the INSERT path is reached by the UPDATE of a later run
                        ' with the same key.
                        strSql = strSql & ",CHKKEY = '" & SqlLiteralText(CHKKEY) & "'"

                        ' Fields 8 and 9 become J1021 and J1031 through Val, which reads the
                        ' leading number and ignores what follows: "" and "abc" give 0, and
                        ' "1,234" gives 1 because Val stops at the comma.
                        strSql = strSql & ",J1021 = " & Val(JISYFDW2(8, k))
                        strSql = strSql & ",J1031 = " & Val(JISYFDW2(9, k))

                        ' Slot 01 block: the code in field 10 goes whole into J100101, and fields
                        ' 11 to 13 hold its three numbers; slots 02 to 09 below repeat this
                        ' pattern four fields further along each time.
                        strSql = strSql & ",J100101 = '" & SqlLiteralText(JISYFDW2(10, k)) & "'"
                        ' The code is cut into three two-character pieces with Mid, working on the
                        ' untrimmed value: "010203" gives "01", "02" and "03", while a
                        ' four-character "0102" gives "01", "02" and "" because Mid starting past
                        ' the end returns an empty string. A blank code gives three empty pieces
                        ' without calling Mid.
                        strSql = strSql & ",J100201 = '" & SqlLiteralText(If(w_j1003_01.Trim() <> "", Mid(w_j1003_01, 1, 2), "")) & "'"
                        strSql = strSql & ",J100301 = '" & SqlLiteralText(If(w_j1003_01.Trim() <> "", Mid(w_j1003_01, 3, 2), "")) & "'"
                        strSql = strSql & ",J100401 = '" & SqlLiteralText(If(w_j1003_01.Trim() <> "", Mid(w_j1003_01, 5, 2), "")) & "'"

                        ' The lookup runs only for a non-blank code; nenka already holds eight
                        ' characters for the current row at this point, so in practice the test
                        ' turns on the code alone.
                        If nenka.Trim() <> "" And w_j1003_01.Trim() <> "" Then
                            ' Refer is given 附表事業名, 中名称 and a filter on NENDO equal to the row's
                            ' NendoWork text, 区分 2 and the trimmed code; whatever it returns
                            ' passes through SqlLiteralText and is quoted into the name column.
                            ' The filter compares NENDO with the same culture-formatted text that
                            ' this row stores in its own NENDO.
                            strSql = strSql & ",J104001 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_01.Trim()) & "'")) & "'"
                        Else
                            ' A blank code gets the literal '' for its name instead of null, and
                            ' Refer is not called.
                            strSql = strSql & ",J104001 = ''"
                        End If
                        ' Slot 01's first number, field 11, as a plain Val number.
                        strSql = strSql & ",J104101 = " & Val(JISYFDW2(11, k))
                        ' Field 12 is scaled down by 100000 before it is stored: "250000" becomes
                        ' 2.5 and a blank field becomes 0. The quotient is a Double, so its text
                        ' here follows VB's conversion of a Double to a string under the current
                        ' culture.
                        strSql = strSql & ",J104401 = " & Val(JISYFDW2(12, k)) / 100000
                        ' Field 13 is stored unscaled; of the three numbers in each slot, only the
                        ' middle one is divided.
                        strSql = strSql & ",J104501 = " & Val(JISYFDW2(13, k))


                        ' Slot 02: code from field 14, numbers from fields 15, 16 and 17, with
                        ' field 16 divided by 100000.
                        strSql = strSql & ",J100102 = '" & SqlLiteralText(JISYFDW2(14, k)) & "'"
                        strSql = strSql & ",J100202 = '" & SqlLiteralText(If(w_j1003_02.Trim() <> "", Mid(w_j1003_02, 1, 2), "")) & "'"
                        strSql = strSql & ",J100302 = '" & SqlLiteralText(If(w_j1003_02.Trim() <> "", Mid(w_j1003_02, 3, 2), "")) & "'"
                        strSql = strSql & ",J100402 = '" & SqlLiteralText(If(w_j1003_02.Trim() <> "", Mid(w_j1003_02, 5, 2), "")) & "'"

                        ' Same guard as slot 01, applied to the slot 02 code; each slot's name
                        ' lookup depends only on its own code.
                        If nenka.Trim() <> "" And w_j1003_02.Trim() <> "" Then
                            strSql = strSql & ",J104002 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_02.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J104002 = ''"
                        End If
                        strSql = strSql & ",J104102 = " & Val(JISYFDW2(15, k))
                        strSql = strSql & ",J104402 = " & Val(JISYFDW2(16, k)) / 100000
                        strSql = strSql & ",J104502 = " & Val(JISYFDW2(17, k))

                        ' Slot 03: code from field 18, numbers from fields 19, 20 and 21, with
                        ' field 20 the one that is scaled.
                        strSql = strSql & ",J100103 = '" & SqlLiteralText(JISYFDW2(18, k)) & "'"
                        strSql = strSql & ",J100203 = '" & SqlLiteralText(If(w_j1003_03.Trim() <> "", Mid(w_j1003_03, 1, 2), "")) & "'"
                        strSql = strSql & ",J100303 = '" & SqlLiteralText(If(w_j1003_03.Trim() <> "", Mid(w_j1003_03, 3, 2), "")) & "'"
                        strSql = strSql & ",J100403 = '" & SqlLiteralText(If(w_j1003_03.Trim() <> "", Mid(w_j1003_03, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j1003_03.Trim() <> "" Then
                            strSql = strSql & ",J104003 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_03.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J104003 = ''"
                        End If
                        strSql = strSql & ",J104103 = " & Val(JISYFDW2(19, k))
                        strSql = strSql & ",J104403 = " & Val(JISYFDW2(20, k)) / 100000
                        strSql = strSql & ",J104503 = " & Val(JISYFDW2(21, k))

                        ' Slot 04: code from field 22, numbers from fields 23, 24 and 25, with
                        ' field 24 scaled.
                        strSql = strSql & ",J100104 = '" & SqlLiteralText(JISYFDW2(22, k)) & "'"
                        strSql = strSql & ",J100204 = '" & SqlLiteralText(If(w_j1003_04.Trim() <> "", Mid(w_j1003_04, 1, 2), "")) & "'"
                        strSql = strSql & ",J100304 = '" & SqlLiteralText(If(w_j1003_04.Trim() <> "", Mid(w_j1003_04, 3, 2), "")) & "'"
                        strSql = strSql & ",J100404 = '" & SqlLiteralText(If(w_j1003_04.Trim() <> "", Mid(w_j1003_04, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j1003_04.Trim() <> "" Then
                            strSql = strSql & ",J104004 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_04.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J104004 = ''"
                        End If
                        strSql = strSql & ",J104104 = " & Val(JISYFDW2(23, k))
                        strSql = strSql & ",J104404 = " & Val(JISYFDW2(24, k)) / 100000
                        strSql = strSql & ",J104504 = " & Val(JISYFDW2(25, k))

                        ' Slot 05: code from field 26, numbers from fields 27, 28 and 29, with
                        ' field 28 scaled.
                        strSql = strSql & ",J100105 = '" & SqlLiteralText(JISYFDW2(26, k)) & "'"
                        strSql = strSql & ",J100205 = '" & SqlLiteralText(If(w_j1003_05.Trim() <> "", Mid(w_j1003_05, 1, 2), "")) & "'"
                        strSql = strSql & ",J100305 = '" & SqlLiteralText(If(w_j1003_05.Trim() <> "", Mid(w_j1003_05, 3, 2), "")) & "'"
                        strSql = strSql & ",J100405 = '" & SqlLiteralText(If(w_j1003_05.Trim() <> "", Mid(w_j1003_05, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j1003_05.Trim() <> "" Then
                            strSql = strSql & ",J104005 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_05.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J104005 = ''"
                        End If
                        strSql = strSql & ",J104105 = " & Val(JISYFDW2(27, k))
                        strSql = strSql & ",J104405 = " & Val(JISYFDW2(28, k)) / 100000
                        strSql = strSql & ",J104505 = " & Val(JISYFDW2(29, k))

                        ' Slot 06: code from field 30, numbers from fields 31, 32 and 33, with
                        ' field 32 scaled.
                        strSql = strSql & ",J100106 = '" & SqlLiteralText(JISYFDW2(30, k)) & "'"
                        strSql = strSql & ",J100206 = '" & SqlLiteralText(If(w_j1003_06.Trim() <> "", Mid(w_j1003_06, 1, 2), "")) & "'"
                        strSql = strSql & ",J100306 = '" & SqlLiteralText(If(w_j1003_06.Trim() <> "", Mid(w_j1003_06, 3, 2), "")) & "'"
                        strSql = strSql & ",J100406 = '" & SqlLiteralText(If(w_j1003_06.Trim() <> "", Mid(w_j1003_06, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j1003_06.Trim() <> "" Then
                            strSql = strSql & ",J104006 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_06.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J104006 = ''"
                        End If
                        strSql = strSql & ",J104106 = " & Val(JISYFDW2(31, k))
                        strSql = strSql & ",J104406 = " & Val(JISYFDW2(32, k)) / 100000
                        strSql = strSql & ",J104506 = " & Val(JISYFDW2(33, k))

                        ' Slot 07: code from field 34, numbers from fields 35, 36 and 37, with
                        ' field 36 scaled.
                        strSql = strSql & ",J100107 = '" & SqlLiteralText(JISYFDW2(34, k)) & "'"
                        strSql = strSql & ",J100207 = '" & SqlLiteralText(If(w_j1003_07.Trim() <> "", Mid(w_j1003_07, 1, 2), "")) & "'"
                        strSql = strSql & ",J100307 = '" & SqlLiteralText(If(w_j1003_07.Trim() <> "", Mid(w_j1003_07, 3, 2), "")) & "'"
                        strSql = strSql & ",J100407 = '" & SqlLiteralText(If(w_j1003_07.Trim() <> "", Mid(w_j1003_07, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j1003_07.Trim() <> "" Then
                            strSql = strSql & ",J104007 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_07.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J104007 = ''"
                        End If
                        strSql = strSql & ",J104107 = " & Val(JISYFDW2(35, k))
                        strSql = strSql & ",J104407 = " & Val(JISYFDW2(36, k)) / 100000
                        strSql = strSql & ",J104507 = " & Val(JISYFDW2(37, k))

                        ' Slot 08: code from field 38, numbers from fields 39, 40 and 41, with
                        ' field 40 scaled.
                        strSql = strSql & ",J100108 = '" & SqlLiteralText(JISYFDW2(38, k)) & "'"
                        strSql = strSql & ",J100208 = '" & SqlLiteralText(If(w_j1003_08.Trim() <> "", Mid(w_j1003_08, 1, 2), "")) & "'"
                        strSql = strSql & ",J100308 = '" & SqlLiteralText(If(w_j1003_08.Trim() <> "", Mid(w_j1003_08, 3, 2), "")) & "'"
                        strSql = strSql & ",J100408 = '" & SqlLiteralText(If(w_j1003_08.Trim() <> "", Mid(w_j1003_08, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j1003_08.Trim() <> "" Then
                            strSql = strSql & ",J104008 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_08.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J104008 = ''"
                        End If
                        strSql = strSql & ",J104108 = " & Val(JISYFDW2(39, k))
                        strSql = strSql & ",J104408 = " & Val(JISYFDW2(40, k)) / 100000
                        strSql = strSql & ",J104508 = " & Val(JISYFDW2(41, k))

                        ' Slot 09, the last one: code from field 42, numbers from fields 43, 44
                        ' and 45, with field 44 scaled; field 46 comes next and is skipped.
                        strSql = strSql & ",J100109 = '" & SqlLiteralText(JISYFDW2(42, k)) & "'"
                        strSql = strSql & ",J100209 = '" & SqlLiteralText(If(w_j1003_09.Trim() <> "", Mid(w_j1003_09, 1, 2), "")) & "'"
                        strSql = strSql & ",J100309 = '" & SqlLiteralText(If(w_j1003_09.Trim() <> "", Mid(w_j1003_09, 3, 2), "")) & "'"
                        strSql = strSql & ",J100409 = '" & SqlLiteralText(If(w_j1003_09.Trim() <> "", Mid(w_j1003_09, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j1003_09.Trim() <> "" Then
                            strSql = strSql & ",J104009 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_09.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J104009 = ''"
                        End If
                        strSql = strSql & ",J104109 = " & Val(JISYFDW2(43, k))
                        strSql = strSql & ",J104409 = " & Val(JISYFDW2(44, k)) / 100000
                        strSql = strSql & ",J104509 = " & Val(JISYFDW2(45, k))

                        ' Fields 47 to 50 fill J1201, J1205, J1211 and J1215 as plain Val numbers,
                        ' with no scaling.
                        strSql = strSql & ",J1201 = " & Val(JISYFDW2(47, k))
                        strSql = strSql & ",J1205 = " & Val(JISYFDW2(48, k))
                        strSql = strSql & ",J1211 = " & Val(JISYFDW2(49, k))
                        strSql = strSql & ",J1215 = " & Val(JISYFDW2(50, k))


                        ' REC 02 part: t20(0) and t20(1) take the places that fields 8 and 9 take
                        ' for J1021 and J1031.
                        strSql = strSql & ",J2021 = " & Val(t20(0))
                        strSql = strSql & ",J2031 = " & Val(t20(1))
                        ' REC 02 code slots follow the four-entry pattern from index 2 onward,
                        ' with the same Mid split, the same name lookup and the same division of
                        ' each slot's middle number.
                        strSql = strSql & ",J200101 = '" & SqlLiteralText(t20(2)) & "'"
                        strSql = strSql & ",J200201 = '" & SqlLiteralText(If(w_j2003_01.Trim() <> "", Mid(w_j2003_01, 1, 2), "")) & "'"
                        strSql = strSql & ",J200301 = '" & SqlLiteralText(If(w_j2003_01.Trim() <> "", Mid(w_j2003_01, 3, 2), "")) & "'"
                        strSql = strSql & ",J200401 = '" & SqlLiteralText(If(w_j2003_01.Trim() <> "", Mid(w_j2003_01, 5, 2), "")) & "'"

                        ' The REC 02 lookups filter on the type 01 row's NendoWork, so names on
                        ' both halves of the record come from the same year's entries.
                        If nenka.Trim() <> "" And w_j2003_01.Trim() <> "" Then
                            strSql = strSql & ",J204001 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_01.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J204001 = ''"
                        End If
                        strSql = strSql & ",J204101 = " & Val(t20(3))
                        ' As with the type 01 slots, the second number of the block is divided: a
                        ' t20(4) of "100000" is stored as 1.
                        strSql = strSql & ",J204401 = " & Val(t20(4)) / 100000
                        strSql = strSql & ",J204501 = " & Val(t20(5))

                        ' Slot 02 of REC 02: code at t20(6), numbers at t20(7), t20(8) and t20(9),
                        ' with t20(8) scaled.
                        strSql = strSql & ",J200102 = '" & SqlLiteralText(t20(6)) & "'"
                        strSql = strSql & ",J200202 = '" & SqlLiteralText(If(w_j2003_02.Trim() <> "", Mid(w_j2003_02, 1, 2), "")) & "'"
                        strSql = strSql & ",J200302 = '" & SqlLiteralText(If(w_j2003_02.Trim() <> "", Mid(w_j2003_02, 3, 2), "")) & "'"
                        strSql = strSql & ",J200402 = '" & SqlLiteralText(If(w_j2003_02.Trim() <> "", Mid(w_j2003_02, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j2003_02.Trim() <> "" Then
                            strSql = strSql & ",J204002 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_02.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J204002 = ''"
                        End If
                        strSql = strSql & ",J204102 = " & Val(t20(7))
                        strSql = strSql & ",J204402 = " & Val(t20(8)) / 100000
                        strSql = strSql & ",J204502 = " & Val(t20(9))

                        ' Slot 03 of REC 02: code at t20(10), numbers at 11, 12 and 13, with index
                        ' 12 scaled.
                        strSql = strSql & ",J200103 = '" & SqlLiteralText(t20(10)) & "'"
                        strSql = strSql & ",J200203 = '" & SqlLiteralText(If(w_j2003_03.Trim() <> "", Mid(w_j2003_03, 1, 2), "")) & "'"
                        strSql = strSql & ",J200303 = '" & SqlLiteralText(If(w_j2003_03.Trim() <> "", Mid(w_j2003_03, 3, 2), "")) & "'"
                        strSql = strSql & ",J200403 = '" & SqlLiteralText(If(w_j2003_03.Trim() <> "", Mid(w_j2003_03, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j2003_03.Trim() <> "" Then
                            strSql = strSql & ",J204003 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_03.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J204003 = ''"
                        End If
                        strSql = strSql & ",J204103 = " & Val(t20(11))
                        strSql = strSql & ",J204403 = " & Val(t20(12)) / 100000
                        strSql = strSql & ",J204503 = " & Val(t20(13))

                        ' Slot 04 of REC 02: code at t20(14), numbers at 15, 16 and 17, with index
                        ' 16 scaled.
                        strSql = strSql & ",J200104 = '" & SqlLiteralText(t20(14)) & "'"
                        strSql = strSql & ",J200204 = '" & SqlLiteralText(If(w_j2003_04.Trim() <> "", Mid(w_j2003_04, 1, 2), "")) & "'"
                        strSql = strSql & ",J200304 = '" & SqlLiteralText(If(w_j2003_04.Trim() <> "", Mid(w_j2003_04, 3, 2), "")) & "'"
                        strSql = strSql & ",J200404 = '" & SqlLiteralText(If(w_j2003_04.Trim() <> "", Mid(w_j2003_04, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j2003_04.Trim() <> "" Then
                            strSql = strSql & ",J204004 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_04.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J204004 = ''"
                        End If
                        strSql = strSql & ",J204104 = " & Val(t20(15))
                        strSql = strSql & ",J204404 = " & Val(t20(16)) / 100000
                        strSql = strSql & ",J204504 = " & Val(t20(17))

                        ' Slot 05 of REC 02: code at t20(18), numbers at 19, 20 and 21, with index
                        ' 20 scaled.
                        strSql = strSql & ",J200105 = '" & SqlLiteralText(t20(18)) & "'"
                        strSql = strSql & ",J200205 = '" & SqlLiteralText(If(w_j2003_05.Trim() <> "", Mid(w_j2003_05, 1, 2), "")) & "'"
                        strSql = strSql & ",J200305 = '" & SqlLiteralText(If(w_j2003_05.Trim() <> "", Mid(w_j2003_05, 3, 2), "")) & "'"
                        strSql = strSql & ",J200405 = '" & SqlLiteralText(If(w_j2003_05.Trim() <> "", Mid(w_j2003_05, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j2003_05.Trim() <> "" Then
                            strSql = strSql & ",J204005 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_05.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J204005 = ''"
                        End If
                        strSql = strSql & ",J204105 = " & Val(t20(19))
                        strSql = strSql & ",J204405 = " & Val(t20(20)) / 100000
                        strSql = strSql & ",J204505 = " & Val(t20(21))

                        ' Slot 06 of REC 02: code at t20(22), numbers at 23, 24 and 25, with index
                        ' 24 scaled.
                        strSql = strSql & ",J200106 = '" & SqlLiteralText(t20(22)) & "'"
                        strSql = strSql & ",J200206 = '" & SqlLiteralText(If(w_j2003_06.Trim() <> "", Mid(w_j2003_06, 1, 2), "")) & "'"
                        strSql = strSql & ",J200306 = '" & SqlLiteralText(If(w_j2003_06.Trim() <> "", Mid(w_j2003_06, 3, 2), "")) & "'"
                        strSql = strSql & ",J200406 = '" & SqlLiteralText(If(w_j2003_06.Trim() <> "", Mid(w_j2003_06, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j2003_06.Trim() <> "" Then
                            strSql = strSql & ",J204006 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_06.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J204006 = ''"
                        End If
                        strSql = strSql & ",J204106 = " & Val(t20(23))
                        strSql = strSql & ",J204406 = " & Val(t20(24)) / 100000
                        strSql = strSql & ",J204506 = " & Val(t20(25))

                        ' Slot 07 of REC 02: code at t20(26), numbers at 27, 28 and 29, with index
                        ' 28 scaled.
                        strSql = strSql & ",J200107 = '" & SqlLiteralText(t20(26)) & "'"
                        strSql = strSql & ",J200207 = '" & SqlLiteralText(If(w_j2003_07.Trim() <> "", Mid(w_j2003_07, 1, 2), "")) & "'"
                        strSql = strSql & ",J200307 = '" & SqlLiteralText(If(w_j2003_07.Trim() <> "", Mid(w_j2003_07, 3, 2), "")) & "'"
                        strSql = strSql & ",J200407 = '" & SqlLiteralText(If(w_j2003_07.Trim() <> "", Mid(w_j2003_07, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j2003_07.Trim() <> "" Then
                            strSql = strSql & ",J204007 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_07.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J204007 = ''"
                        End If
                        strSql = strSql & ",J204107 = " & Val(t20(27))
                        strSql = strSql & ",J204407 = " & Val(t20(28)) / 100000
                        strSql = strSql & ",J204507 = " & Val(t20(29))

                        ' Slot 08 of REC 02: code at t20(30), numbers at 31, 32 and 33, with index
                        ' 32 scaled.
                        strSql = strSql & ",J200108 = '" & SqlLiteralText(t20(30)) & "'"
                        strSql = strSql & ",J200208 = '" & SqlLiteralText(If(w_j2003_08.Trim() <> "", Mid(w_j2003_08, 1, 2), "")) & "'"
                        strSql = strSql & ",J200308 = '" & SqlLiteralText(If(w_j2003_08.Trim() <> "", Mid(w_j2003_08, 3, 2), "")) & "'"
                        strSql = strSql & ",J200408 = '" & SqlLiteralText(If(w_j2003_08.Trim() <> "", Mid(w_j2003_08, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j2003_08.Trim() <> "" Then
                            strSql = strSql & ",J204008 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_08.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J204008 = ''"
                        End If
                        strSql = strSql & ",J204108 = " & Val(t20(31))
                        strSql = strSql & ",J204408 = " & Val(t20(32)) / 100000
                        strSql = strSql & ",J204508 = " & Val(t20(33))

                        ' Slot 09 of REC 02: code at t20(34), numbers at 35, 36 and 37, with index
                        ' 36 scaled.
                        strSql = strSql & ",J200109 = '" & SqlLiteralText(t20(34)) & "'"
                        strSql = strSql & ",J200209 = '" & SqlLiteralText(If(w_j2003_09.Trim() <> "", Mid(w_j2003_09, 1, 2), "")) & "'"
                        strSql = strSql & ",J200309 = '" & SqlLiteralText(If(w_j2003_09.Trim() <> "", Mid(w_j2003_09, 3, 2), "")) & "'"
                        strSql = strSql & ",J200409 = '" & SqlLiteralText(If(w_j2003_09.Trim() <> "", Mid(w_j2003_09, 5, 2), "")) & "'"

                        If nenka.Trim() <> "" And w_j2003_09.Trim() <> "" Then
                            strSql = strSql & ",J204009 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_09.Trim()) & "'")) & "'"
                        Else
                            strSql = strSql & ",J204009 = ''"
                        End If
                        strSql = strSql & ",J204109 = " & Val(t20(35))
                        strSql = strSql & ",J204409 = " & Val(t20(36)) / 100000
                        strSql = strSql & ",J204509 = " & Val(t20(37))


                        ' t20(38) is not read; indexes 39 to 42 fill J2201 to J2215, mirroring
                        ' fields 47 to 50 on the type 01 side.
                        strSql = strSql & ",J2201 = " & Val(t20(39))
                        strSql = strSql & ",J2205 = " & Val(t20(40))
                        strSql = strSql & ",J2211 = " & Val(t20(41))
                        strSql = strSql & ",J2215 = " & Val(t20(42))

                        ' REC 05 block: t130(0) and t130(1) go to J1321 and J1331, then each pair
                        ' fills one J1341xx and J1345xx slot, slot n taking indexes 2n and 2n + 1,
                        ' so slot 09 reads 18 and 19.
                        strSql = strSql & ",J1321 = " & Val(t130(0))
                        strSql = strSql & ",J1331 = " & Val(t130(1))
                        ' Slot 01 takes t130(2) and t130(3); these blocks have no code or name
                        ' columns, so every value is a Val number and none is scaled.
                        strSql = strSql & ",J134101 = " & Val(t130(2))
                        strSql = strSql & ",J134501 = " & Val(t130(3))
                        strSql = strSql & ",J134102 = " & Val(t130(4))
                        strSql = strSql & ",J134502 = " & Val(t130(5))
                        strSql = strSql & ",J134103 = " & Val(t130(6))
                        strSql = strSql & ",J134503 = " & Val(t130(7))
                        strSql = strSql & ",J134104 = " & Val(t130(8))
                        strSql = strSql & ",J134504 = " & Val(t130(9))
                        strSql = strSql & ",J134105 = " & Val(t130(10))
                        strSql = strSql & ",J134505 = " & Val(t130(11))
                        strSql = strSql & ",J134106 = " & Val(t130(12))
                        strSql = strSql & ",J134506 = " & Val(t130(13))
                        strSql = strSql & ",J134107 = " & Val(t130(14))
                        strSql = strSql & ",J134507 = " & Val(t130(15))
                        strSql = strSql & ",J134108 = " & Val(t130(16))
                        strSql = strSql & ",J134508 = " & Val(t130(17))
                        strSql = strSql & ",J134109 = " & Val(t130(18))
                        strSql = strSql & ",J134509 = " & Val(t130(19))

                        ' t130(20) is passed over; indexes 21 to 24 go to J1501, J1505, J1511 and
                        ' J1515.
                        strSql = strSql & ",J1501 = " & Val(t130(21))
                        strSql = strSql & ",J1505 = " & Val(t130(22))
                        strSql = strSql & ",J1511 = " & Val(t130(23))
                        strSql = strSql & ",J1515 = " & Val(t130(24))


                        ' REC 06 values, with the REC 05 index layout, written to the J23 and J25
                        ' columns.
                        strSql = strSql & ",J2321 = " & Val(t160(0))
                        strSql = strSql & ",J2331 = " & Val(t160(1))
                        strSql = strSql & ",J234101 = " & Val(t160(2))
                        strSql = strSql & ",J234501 = " & Val(t160(3))
                        strSql = strSql & ",J234102 = " & Val(t160(4))
                        strSql = strSql & ",J234502 = " & Val(t160(5))
                        strSql = strSql & ",J234103 = " & Val(t160(6))
                        strSql = strSql & ",J234503 = " & Val(t160(7))
                        strSql = strSql & ",J234104 = " & Val(t160(8))
                        strSql = strSql & ",J234504 = " & Val(t160(9))
                        strSql = strSql & ",J234105 = " & Val(t160(10))
                        strSql = strSql & ",J234505 = " & Val(t160(11))
                        strSql = strSql & ",J234106 = " & Val(t160(12))
                        strSql = strSql & ",J234506 = " & Val(t160(13))
                        strSql = strSql & ",J234107 = " & Val(t160(14))
                        strSql = strSql & ",J234507 = " & Val(t160(15))
                        strSql = strSql & ",J234108 = " & Val(t160(16))
                        strSql = strSql & ",J234508 = " & Val(t160(17))
                        strSql = strSql & ",J234109 = " & Val(t160(18))
                        strSql = strSql & ",J234509 = " & Val(t160(19))

                        strSql = strSql & ",J2501 = " & Val(t160(21))
                        strSql = strSql & ",J2505 = " & Val(t160(22))
                        strSql = strSql & ",J2511 = " & Val(t160(23))
                        strSql = strSql & ",J2515 = " & Val(t160(24))


                        ' REC 09 values, with the same layout, written to the J16 and J18 columns.
                        strSql = strSql & ",J1621 = " & Val(t210(0))
                        strSql = strSql & ",J1631 = " & Val(t210(1))
                        strSql = strSql & ",J164101 = " & Val(t210(2))
                        strSql = strSql & ",J164501 = " & Val(t210(3))
                        strSql = strSql & ",J164102 = " & Val(t210(4))
                        strSql = strSql & ",J164502 = " & Val(t210(5))
                        strSql = strSql & ",J164103 = " & Val(t210(6))
                        strSql = strSql & ",J164503 = " & Val(t210(7))
                        strSql = strSql & ",J164104 = " & Val(t210(8))
                        strSql = strSql & ",J164504 = " & Val(t210(9))
                        strSql = strSql & ",J164105 = " & Val(t210(10))
                        strSql = strSql & ",J164505 = " & Val(t210(11))
                        strSql = strSql & ",J164106 = " & Val(t210(12))
                        strSql = strSql & ",J164506 = " & Val(t210(13))
                        strSql = strSql & ",J164107 = " & Val(t210(14))
                        strSql = strSql & ",J164507 = " & Val(t210(15))
                        strSql = strSql & ",J164108 = " & Val(t210(16))
                        strSql = strSql & ",J164508 = " & Val(t210(17))
                        strSql = strSql & ",J164109 = " & Val(t210(18))
                        strSql = strSql & ",J164509 = " & Val(t210(19))

                        strSql = strSql & ",J1801 = " & Val(t210(21))
                        strSql = strSql & ",J1805 = " & Val(t210(22))
                        strSql = strSql & ",J1811 = " & Val(t210(23))
                        strSql = strSql & ",J1815 = " & Val(t210(24))


                        ' REC 10 values, with the same layout, written to the J26 and J28 columns.
                        strSql = strSql & ",J2621 = " & Val(t260(0))
                        strSql = strSql & ",J2631 = " & Val(t260(1))
                        strSql = strSql & ",J264101 = " & Val(t260(2))
                        strSql = strSql & ",J264501 = " & Val(t260(3))
                        strSql = strSql & ",J264102 = " & Val(t260(4))
                        strSql = strSql & ",J264502 = " & Val(t260(5))
                        strSql = strSql & ",J264103 = " & Val(t260(6))
                        strSql = strSql & ",J264503 = " & Val(t260(7))
                        strSql = strSql & ",J264104 = " & Val(t260(8))
                        strSql = strSql & ",J264504 = " & Val(t260(9))
                        strSql = strSql & ",J264105 = " & Val(t260(10))
                        strSql = strSql & ",J264505 = " & Val(t260(11))
                        strSql = strSql & ",J264106 = " & Val(t260(12))
                        strSql = strSql & ",J264506 = " & Val(t260(13))
                        strSql = strSql & ",J264107 = " & Val(t260(14))
                        strSql = strSql & ",J264507 = " & Val(t260(15))
                        strSql = strSql & ",J264108 = " & Val(t260(16))
                        strSql = strSql & ",J264508 = " & Val(t260(17))
                        strSql = strSql & ",J264109 = " & Val(t260(18))
                        strSql = strSql & ",J264509 = " & Val(t260(19))

                        strSql = strSql & ",J2801 = " & Val(t260(21))
                        strSql = strSql & ",J2805 = " & Val(t260(22))
                        strSql = strSql & ",J2811 = " & Val(t260(23))
                        strSql = strSql & ",J2815 = " & Val(t260(24))

                        ' SEL is set to 0 on every row this method writes, and the INSERT path
                        ' writes the same 0.
                        strSql = strSql & ",SEL = 0"

                        ' CDATE gets Date.Today turned into text; with its midnight time, VB's
                        ' conversion gives only the date in the current culture's short form,
                        ' which is then quoted as a string.
                        strSql = strSql & ",CDATE = '" & Date.Today & "'"
                        ' The match is on CHKKEY alone, so every existing row with this key is
                        ' overwritten, and columns such as NENDO, TCD or HCD play no part in
                        ' finding the row.
                        strSql = strSql & " WHERE "
                        strSql = strSql & "CHKKEY = '" & SqlLiteralText(CHKKEY) & "'"

                        'UPDATE失敗時 INSERT処理
                        If CInt(dbj.ExecuteSql5(strSql)) <= 0 Then

                            ' The INSERT is built only when the UPDATE's return value, converted
                            ' with CInt, is zero or less; the buffer is emptied first so no part
                            ' of the UPDATE text remains.
                            strSql = ""
                            ' Same target table as the UPDATE; the column list below must keep the
                            ' exact order of the VALUES list that follows it.
                            strSql = strSql & "Insert Into JISY07011"
                            strSql = strSql & "  ("
                            ' The first six columns, NENDO, TUKI, TCD, HCD, DIV and CHKKEY, come
                            ' in the same order as the first six SET items of the UPDATE.
                            strSql = strSql & "NENDO"
                            strSql = strSql & ",TUKI"
                            strSql = strSql & ",TCD"
                            strSql = strSql & ",HCD"
                            strSql = strSql & ",DIV"
                            strSql = strSql & ",CHKKEY"
                            ' J1 columns: J1021 and J1031, then for each slot 01 to 09 the code,
                            ' its three pieces, the name and the three numbers.
                            strSql = strSql & ",J1021"
                            strSql = strSql & ",J1031"
                            strSql = strSql & ",J100101"
                            strSql = strSql & ",J100201"
                            strSql = strSql & ",J100301"
                            strSql = strSql & ",J100401"
                            strSql = strSql & ",J104001"
                            strSql = strSql & ",J104101"
                            strSql = strSql & ",J104401"
                            strSql = strSql & ",J104501"
                            strSql = strSql & ",J100102"
                            strSql = strSql & ",J100202"
                            strSql = strSql & ",J100302"
                            strSql = strSql & ",J100402"
                            strSql = strSql & ",J104002"
                            strSql = strSql & ",J104102"
                            strSql = strSql & ",J104402"
                            strSql = strSql & ",J104502"
                            strSql = strSql & ",J100103"
                            strSql = strSql & ",J100203"
                            strSql = strSql & ",J100303"
                            strSql = strSql & ",J100403"
                            strSql = strSql & ",J104003"
                            strSql = strSql & ",J104103"
                            strSql = strSql & ",J104403"
                            strSql = strSql & ",J104503"
                            strSql = strSql & ",J100104"
                            strSql = strSql & ",J100204"
                            strSql = strSql & ",J100304"
                            strSql = strSql & ",J100404"
                            strSql = strSql & ",J104004"
                            strSql = strSql & ",J104104"
                            strSql = strSql & ",J104404"
                            strSql = strSql & ",J104504"
                            strSql = strSql & ",J100105"
                            strSql = strSql & ",J100205"
                            strSql = strSql & ",J100305"
                            strSql = strSql & ",J100405"
                            strSql = strSql & ",J104005"
                            strSql = strSql & ",J104105"
                            strSql = strSql & ",J104405"
                            strSql = strSql & ",J104505"
                            strSql = strSql & ",J100106"
                            strSql = strSql & ",J100206"
                            strSql = strSql & ",J100306"
                            strSql = strSql & ",J100406"
                            strSql = strSql & ",J104006"
                            strSql = strSql & ",J104106"
                            strSql = strSql & ",J104406"
                            strSql = strSql & ",J104506"
                            strSql = strSql & ",J100107"
                            strSql = strSql & ",J100207"
                            strSql = strSql & ",J100307"
                            strSql = strSql & ",J100407"
                            strSql = strSql & ",J104007"
                            strSql = strSql & ",J104107"
                            strSql = strSql & ",J104407"
                            strSql = strSql & ",J104507"
                            strSql = strSql & ",J100108"
                            strSql = strSql & ",J100208"
                            strSql = strSql & ",J100308"
                            strSql = strSql & ",J100408"
                            strSql = strSql & ",J104008"
                            strSql = strSql & ",J104108"
                            strSql = strSql & ",J104408"
                            strSql = strSql & ",J104508"
                            strSql = strSql & ",J100109"
                            strSql = strSql & ",J100209"
                            strSql = strSql & ",J100309"
                            strSql = strSql & ",J100409"
                            strSql = strSql & ",J104009"
                            strSql = strSql & ",J104109"
                            strSql = strSql & ",J104409"
                            strSql = strSql & ",J104509"
                            ' J12 columns, filled from fields 47 to 50.
                            strSql = strSql & ",J1201"
                            strSql = strSql & ",J1205"
                            strSql = strSql & ",J1211"
                            strSql = strSql & ",J1215"
                            ' J2 columns from the REC 02 array, in the same slot order as the J1
                            ' columns.
                            strSql = strSql & ",J2021"
                            strSql = strSql & ",J2031"
                            strSql = strSql & ",J200101"
                            strSql = strSql & ",J200201"
                            strSql = strSql & ",J200301"
                            strSql = strSql & ",J200401"
                            strSql = strSql & ",J204001"
                            strSql = strSql & ",J204101"
                            strSql = strSql & ",J204401"
                            strSql = strSql & ",J204501"
                            strSql = strSql & ",J200102"
                            strSql = strSql & ",J200202"
                            strSql = strSql & ",J200302"
                            strSql = strSql & ",J200402"
                            strSql = strSql & ",J204002"
                            strSql = strSql & ",J204102"
                            strSql = strSql & ",J204402"
                            strSql = strSql & ",J204502"
                            strSql = strSql & ",J200103"
                            strSql = strSql & ",J200203"
                            strSql = strSql & ",J200303"
                            strSql = strSql & ",J200403"
                            strSql = strSql & ",J204003"
                            strSql = strSql & ",J204103"
                            strSql = strSql & ",J204403"
                            strSql = strSql & ",J204503"
                            strSql = strSql & ",J200104"
                            strSql = strSql & ",J200204"
                            strSql = strSql & ",J200304"
                            strSql = strSql & ",J200404"
                            strSql = strSql & ",J204004"
                            strSql = strSql & ",J204104"
                            strSql = strSql & ",J204404"
                            strSql = strSql & ",J204504"
                            strSql = strSql & ",J200105"
                            strSql = strSql & ",J200205"
                            strSql = strSql & ",J200305"
                            strSql = strSql & ",J200405"
                            strSql = strSql & ",J204005"
                            strSql = strSql & ",J204105"
                            strSql = strSql & ",J204405"
                            strSql = strSql & ",J204505"
                            strSql = strSql & ",J200106"
                            strSql = strSql & ",J200206"
                            strSql = strSql & ",J200306"
                            strSql = strSql & ",J200406"
                            strSql = strSql & ",J204006"
                            strSql = strSql & ",J204106"
                            strSql = strSql & ",J204406"
                            strSql = strSql & ",J204506"
                            strSql = strSql & ",J200107"
                            strSql = strSql & ",J200207"
                            strSql = strSql & ",J200307"
                            strSql = strSql & ",J200407"
                            strSql = strSql & ",J204007"
                            strSql = strSql & ",J204107"
                            strSql = strSql & ",J204407"
                            strSql = strSql & ",J204507"
                            strSql = strSql & ",J200108"
                            strSql = strSql & ",J200208"
                            strSql = strSql & ",J200308"
                            strSql = strSql & ",J200408"
                            strSql = strSql & ",J204008"
                            strSql = strSql & ",J204108"
                            strSql = strSql & ",J204408"
                            strSql = strSql & ",J204508"
                            strSql = strSql & ",J200109"
                            strSql = strSql & ",J200209"
                            strSql = strSql & ",J200309"
                            strSql = strSql & ",J200409"
                            strSql = strSql & ",J204009"
                            strSql = strSql & ",J204109"
                            strSql = strSql & ",J204409"
                            strSql = strSql & ",J204509"
                            ' J22 columns, followed by the REC 05, 06, 09 and 10 blocks in that
                            ' order.
                            strSql = strSql & ",J2201"
                            strSql = strSql & ",J2205"
                            strSql = strSql & ",J2211"
                            strSql = strSql & ",J2215"
                            ' REC 05 columns; within each slot the J1341xx column comes before its
                            ' J1345xx column, matching the index pairs in VALUES.
                            strSql = strSql & ",J1321"
                            strSql = strSql & ",J1331"
                            strSql = strSql & ",J134101"
                            strSql = strSql & ",J134501"
                            strSql = strSql & ",J134102"
                            strSql = strSql & ",J134502"
                            strSql = strSql & ",J134103"
                            strSql = strSql & ",J134503"
                            strSql = strSql & ",J134104"
                            strSql = strSql & ",J134504"
                            strSql = strSql & ",J134105"
                            strSql = strSql & ",J134505"
                            strSql = strSql & ",J134106"
                            strSql = strSql & ",J134506"
                            strSql = strSql & ",J134107"
                            strSql = strSql & ",J134507"
                            strSql = strSql & ",J134108"
                            strSql = strSql & ",J134508"
                            strSql = strSql & ",J134109"
                            strSql = strSql & ",J134509"
                            strSql = strSql & ",J1501"
                            strSql = strSql & ",J1505"
                            strSql = strSql & ",J1511"
                            strSql = strSql & ",J1515"
                            strSql = strSql & ",J2321"
                            strSql = strSql & ",J2331"
                            strSql = strSql & ",J234101"
                            strSql = strSql & ",J234501"
                            strSql = strSql & ",J234102"
                            strSql = strSql & ",J234502"
                            strSql = strSql & ",J234103"
                            strSql = strSql & ",J234503"
                            strSql = strSql & ",J234104"
                            strSql = strSql & ",J234504"
                            strSql = strSql & ",J234105"
                            strSql = strSql & ",J234505"
                            strSql = strSql & ",J234106"
                            strSql = strSql & ",J234506"
                            strSql = strSql & ",J234107"
                            strSql = strSql & ",J234507"
                            strSql = strSql & ",J234108"
                            strSql = strSql & ",J234508"
                            strSql = strSql & ",J234109"
                            strSql = strSql & ",J234509"
                            strSql = strSql & ",J2501"
                            strSql = strSql & ",J2505"
                            strSql = strSql & ",J2511"
                            strSql = strSql & ",J2515"
                            strSql = strSql & ",J1621"
                            strSql = strSql & ",J1631"
                            strSql = strSql & ",J164101"
                            strSql = strSql & ",J164501"
                            strSql = strSql & ",J164102"
                            strSql = strSql & ",J164502"
                            strSql = strSql & ",J164103"
                            strSql = strSql & ",J164503"
                            strSql = strSql & ",J164104"
                            strSql = strSql & ",J164504"
                            strSql = strSql & ",J164105"
                            strSql = strSql & ",J164505"
                            strSql = strSql & ",J164106"
                            strSql = strSql & ",J164506"
                            strSql = strSql & ",J164107"
                            strSql = strSql & ",J164507"
                            strSql = strSql & ",J164108"
                            strSql = strSql & ",J164508"
                            strSql = strSql & ",J164109"
                            strSql = strSql & ",J164509"
                            strSql = strSql & ",J1801"
                            strSql = strSql & ",J1805"
                            strSql = strSql & ",J1811"
                            strSql = strSql & ",J1815"
                            strSql = strSql & ",J2621"
                            strSql = strSql & ",J2631"
                            strSql = strSql & ",J264101"
                            strSql = strSql & ",J264501"
                            strSql = strSql & ",J264102"
                            strSql = strSql & ",J264502"
                            strSql = strSql & ",J264103"
                            strSql = strSql & ",J264503"
                            strSql = strSql & ",J264104"
                            strSql = strSql & ",J264504"
                            strSql = strSql & ",J264105"
                            strSql = strSql & ",J264505"
                            strSql = strSql & ",J264106"
                            strSql = strSql & ",J264506"
                            strSql = strSql & ",J264107"
                            strSql = strSql & ",J264507"
                            strSql = strSql & ",J264108"
                            strSql = strSql & ",J264508"
                            strSql = strSql & ",J264109"
                            strSql = strSql & ",J264509"
                            strSql = strSql & ",J2801"
                            strSql = strSql & ",J2805"
                            strSql = strSql & ",J2811"
                            strSql = strSql & ",J2815"
                            ' SEL and CDATE close the list, answered by the literal 0 and today's
                            ' date at the end of VALUES.
                            strSql = strSql & ",SEL"
                            strSql = strSql & ",CDATE"

                            ' From here each value is appended in the order of the column names
                            ' above, and the number of values must equal the number of columns, or
                            ' the statement will not match its column list.
                            strSql = strSql & ") Values  ("
                            ' NENDO text, quoted, the same value the UPDATE would have set.
                            strSql = strSql & " '" & NendoWork & "'"
                            ' TUKI written as null, as on the UPDATE path.
                            strSql = strSql & ", null"
                            ' TCD unquoted, then HCD as three digits, gDIV and the quoted key, in
                            ' the UPDATE's order.
                            strSql = strSql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            strSql = strSql & "," & Val(JISYFDW2(2, k)).ToString("000")
                            strSql = strSql & "," & gDIV
                            strSql = strSql & ",'" & SqlLiteralText(CHKKEY) & "'"
                            strSql = strSql & "," & Val(JISYFDW2(8, k))
                            strSql = strSql & "," & Val(JISYFDW2(9, k))
                            ' Slot 01 values from field 10 onward, following the SET list of the
                            ' UPDATE item by item.
                            strSql = strSql & ", '" & SqlLiteralText(JISYFDW2(10, k)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_01.Trim() <> "", Mid(w_j1003_01, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_01.Trim() <> "", Mid(w_j1003_01, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_01.Trim() <> "", Mid(w_j1003_01, 5, 2), "")) & "'"

                            ' The name lookup is repeated here instead of being taken from the
                            ' UPDATE text, so on this path each non-blank code reaches Refer
                            ' twice.
                            If nenka.Trim() <> "" And w_j1003_01.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_01.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(JISYFDW2(11, k))
                            ' Same division by 100000 as in the UPDATE, so both paths store the
                            ' same scaled value.
                            strSql = strSql & "," & Val(JISYFDW2(12, k)) / 100000
                            strSql = strSql & "," & Val(JISYFDW2(13, k))
                            strSql = strSql & ", '" & SqlLiteralText(JISYFDW2(14, k)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_02.Trim() <> "", Mid(w_j1003_02, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_02.Trim() <> "", Mid(w_j1003_02, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_02.Trim() <> "", Mid(w_j1003_02, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j1003_02.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_02.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(JISYFDW2(15, k))
                            strSql = strSql & "," & Val(JISYFDW2(16, k)) / 100000
                            strSql = strSql & "," & Val(JISYFDW2(17, k))
                            strSql = strSql & ", '" & SqlLiteralText(JISYFDW2(18, k)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_03.Trim() <> "", Mid(w_j1003_03, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_03.Trim() <> "", Mid(w_j1003_03, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_03.Trim() <> "", Mid(w_j1003_03, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j1003_03.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_03.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(JISYFDW2(19, k))
                            strSql = strSql & "," & Val(JISYFDW2(20, k)) / 100000
                            strSql = strSql & "," & Val(JISYFDW2(21, k))
                            strSql = strSql & ", '" & SqlLiteralText(JISYFDW2(22, k)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_04.Trim() <> "", Mid(w_j1003_04, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_04.Trim() <> "", Mid(w_j1003_04, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_04.Trim() <> "", Mid(w_j1003_04, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j1003_04.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_04.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(JISYFDW2(23, k))
                            strSql = strSql & "," & Val(JISYFDW2(24, k)) / 100000
                            strSql = strSql & "," & Val(JISYFDW2(25, k))
                            strSql = strSql & ", '" & SqlLiteralText(JISYFDW2(26, k)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_05.Trim() <> "", Mid(w_j1003_05, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_05.Trim() <> "", Mid(w_j1003_05, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_05.Trim() <> "", Mid(w_j1003_05, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j1003_05.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_05.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(JISYFDW2(27, k))
                            strSql = strSql & "," & Val(JISYFDW2(28, k)) / 100000
                            strSql = strSql & "," & Val(JISYFDW2(29, k))
                            strSql = strSql & ", '" & SqlLiteralText(JISYFDW2(30, k)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_06.Trim() <> "", Mid(w_j1003_06, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_06.Trim() <> "", Mid(w_j1003_06, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_06.Trim() <> "", Mid(w_j1003_06, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j1003_06.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_06.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(JISYFDW2(31, k))
                            strSql = strSql & "," & Val(JISYFDW2(32, k)) / 100000
                            strSql = strSql & "," & Val(JISYFDW2(33, k))
                            strSql = strSql & ", '" & SqlLiteralText(JISYFDW2(34, k)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_07.Trim() <> "", Mid(w_j1003_07, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_07.Trim() <> "", Mid(w_j1003_07, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_07.Trim() <> "", Mid(w_j1003_07, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j1003_07.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_07.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(JISYFDW2(35, k))
                            strSql = strSql & "," & Val(JISYFDW2(36, k)) / 100000
                            strSql = strSql & "," & Val(JISYFDW2(37, k))
                            strSql = strSql & ", '" & SqlLiteralText(JISYFDW2(38, k)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_08.Trim() <> "", Mid(w_j1003_08, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_08.Trim() <> "", Mid(w_j1003_08, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_08.Trim() <> "", Mid(w_j1003_08, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j1003_08.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_08.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(JISYFDW2(39, k))
                            strSql = strSql & "," & Val(JISYFDW2(40, k)) / 100000
                            strSql = strSql & "," & Val(JISYFDW2(41, k))
                            strSql = strSql & ", '" & SqlLiteralText(JISYFDW2(42, k)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_09.Trim() <> "", Mid(w_j1003_09, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_09.Trim() <> "", Mid(w_j1003_09, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j1003_09.Trim() <> "", Mid(w_j1003_09, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j1003_09.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j1003_09.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(JISYFDW2(43, k))
                            strSql = strSql & "," & Val(JISYFDW2(44, k)) / 100000
                            strSql = strSql & "," & Val(JISYFDW2(45, k))

                            ' Fields 47 to 50, following slot 09's last field, 45.
                            strSql = strSql & "," & Val(JISYFDW2(47, k))
                            strSql = strSql & "," & Val(JISYFDW2(48, k))
                            strSql = strSql & "," & Val(JISYFDW2(49, k))
                            strSql = strSql & "," & Val(JISYFDW2(50, k))

                            ' REC 02 values begin, in t20 index order, matching the J2 column
                            ' list.
                            strSql = strSql & "," & Val(t20(0))
                            strSql = strSql & "," & Val(t20(1))
                            strSql = strSql & ", '" & SqlLiteralText(t20(2)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_01.Trim() <> "", Mid(w_j2003_01, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_01.Trim() <> "", Mid(w_j2003_01, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_01.Trim() <> "", Mid(w_j2003_01, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j2003_01.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_01.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(t20(3))
                            strSql = strSql & "," & Val(t20(4)) / 100000
                            strSql = strSql & "," & Val(t20(5))
                            strSql = strSql & ", '" & SqlLiteralText(t20(6)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_02.Trim() <> "", Mid(w_j2003_02, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_02.Trim() <> "", Mid(w_j2003_02, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_02.Trim() <> "", Mid(w_j2003_02, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j2003_02.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_02.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(t20(7))
                            strSql = strSql & "," & Val(t20(8)) / 100000
                            strSql = strSql & "," & Val(t20(9))
                            strSql = strSql & ", '" & SqlLiteralText(t20(10)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_03.Trim() <> "", Mid(w_j2003_03, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_03.Trim() <> "", Mid(w_j2003_03, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_03.Trim() <> "", Mid(w_j2003_03, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j2003_03.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_03.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(t20(11))
                            strSql = strSql & "," & Val(t20(12)) / 100000
                            strSql = strSql & "," & Val(t20(13))
                            strSql = strSql & ", '" & SqlLiteralText(t20(14)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_04.Trim() <> "", Mid(w_j2003_04, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_04.Trim() <> "", Mid(w_j2003_04, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_04.Trim() <> "", Mid(w_j2003_04, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j2003_04.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_04.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(t20(15))
                            strSql = strSql & "," & Val(t20(16)) / 100000
                            strSql = strSql & "," & Val(t20(17))
                            strSql = strSql & ", '" & SqlLiteralText(t20(18)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_05.Trim() <> "", Mid(w_j2003_05, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_05.Trim() <> "", Mid(w_j2003_05, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_05.Trim() <> "", Mid(w_j2003_05, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j2003_05.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_05.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(t20(19))
                            strSql = strSql & "," & Val(t20(20)) / 100000
                            strSql = strSql & "," & Val(t20(21))
                            strSql = strSql & ", '" & SqlLiteralText(t20(22)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_06.Trim() <> "", Mid(w_j2003_06, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_06.Trim() <> "", Mid(w_j2003_06, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_06.Trim() <> "", Mid(w_j2003_06, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j2003_06.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_06.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(t20(23))
                            strSql = strSql & "," & Val(t20(24)) / 100000
                            strSql = strSql & "," & Val(t20(25))
                            strSql = strSql & ", '" & SqlLiteralText(t20(26)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_07.Trim() <> "", Mid(w_j2003_07, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_07.Trim() <> "", Mid(w_j2003_07, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_07.Trim() <> "", Mid(w_j2003_07, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j2003_07.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_07.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(t20(27))
                            strSql = strSql & "," & Val(t20(28)) / 100000
                            strSql = strSql & "," & Val(t20(29))
                            strSql = strSql & ", '" & SqlLiteralText(t20(30)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_08.Trim() <> "", Mid(w_j2003_08, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_08.Trim() <> "", Mid(w_j2003_08, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_08.Trim() <> "", Mid(w_j2003_08, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j2003_08.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_08.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(t20(31))
                            strSql = strSql & "," & Val(t20(32)) / 100000
                            strSql = strSql & "," & Val(t20(33))
                            strSql = strSql & ", '" & SqlLiteralText(t20(34)) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_09.Trim() <> "", Mid(w_j2003_09, 1, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_09.Trim() <> "", Mid(w_j2003_09, 3, 2), "")) & "'"
                            strSql = strSql & ",'" & SqlLiteralText(If(w_j2003_09.Trim() <> "", Mid(w_j2003_09, 5, 2), "")) & "'"

                            If nenka.Trim() <> "" And w_j2003_09.Trim() <> "" Then
                                strSql = strSql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & NendoWork & "' AND 区分=2 AND CD='" & SqlLiteralText(w_j2003_09.Trim()) & "'")) & "'"
                            Else
                                strSql = strSql & ",''"
                            End If
                            strSql = strSql & "," & Val(t20(35))
                            strSql = strSql & "," & Val(t20(36)) / 100000
                            strSql = strSql & "," & Val(t20(37))

                            ' t20(39) to t20(42), with t20(38) left out as in the UPDATE.
                            strSql = strSql & "," & Val(t20(39))
                            strSql = strSql & "," & Val(t20(40))
                            strSql = strSql & "," & Val(t20(41))
                            strSql = strSql & "," & Val(t20(42))

                            ' REC 05 values in index order 0 to 19, which matches J1321, J1331 and
                            ' then the alternating J1341xx and J1345xx columns.
                            strSql = strSql & "," & Val(t130(0))
                            strSql = strSql & "," & Val(t130(1))
                            strSql = strSql & "," & Val(t130(2))
                            strSql = strSql & "," & Val(t130(3))
                            strSql = strSql & "," & Val(t130(4))
                            strSql = strSql & "," & Val(t130(5))
                            strSql = strSql & "," & Val(t130(6))
                            strSql = strSql & "," & Val(t130(7))
                            strSql = strSql & "," & Val(t130(8))
                            strSql = strSql & "," & Val(t130(9))
                            strSql = strSql & "," & Val(t130(10))
                            strSql = strSql & "," & Val(t130(11))
                            strSql = strSql & "," & Val(t130(12))
                            strSql = strSql & "," & Val(t130(13))
                            strSql = strSql & "," & Val(t130(14))
                            strSql = strSql & "," & Val(t130(15))
                            strSql = strSql & "," & Val(t130(16))
                            strSql = strSql & "," & Val(t130(17))
                            strSql = strSql & "," & Val(t130(18))
                            strSql = strSql & "," & Val(t130(19))

                            ' Index 20 is left out here too, so the last four values come from
                            ' indexes 21 to 24.
                            strSql = strSql & "," & Val(t130(21))
                            strSql = strSql & "," & Val(t130(22))
                            strSql = strSql & "," & Val(t130(23))
                            strSql = strSql & "," & Val(t130(24))


                            ' REC 06 values, in the same index order as REC 05.
                            strSql = strSql & "," & Val(t160(0))
                            strSql = strSql & "," & Val(t160(1))
                            strSql = strSql & "," & Val(t160(2))
                            strSql = strSql & "," & Val(t160(3))
                            strSql = strSql & "," & Val(t160(4))
                            strSql = strSql & "," & Val(t160(5))
                            strSql = strSql & "," & Val(t160(6))
                            strSql = strSql & "," & Val(t160(7))
                            strSql = strSql & "," & Val(t160(8))
                            strSql = strSql & "," & Val(t160(9))
                            strSql = strSql & "," & Val(t160(10))
                            strSql = strSql & "," & Val(t160(11))
                            strSql = strSql & "," & Val(t160(12))
                            strSql = strSql & "," & Val(t160(13))
                            strSql = strSql & "," & Val(t160(14))
                            strSql = strSql & "," & Val(t160(15))
                            strSql = strSql & "," & Val(t160(16))
                            strSql = strSql & "," & Val(t160(17))
                            strSql = strSql & "," & Val(t160(18))
                            strSql = strSql & "," & Val(t160(19))

                            strSql = strSql & "," & Val(t160(21))
                            strSql = strSql & "," & Val(t160(22))
                            strSql = strSql & "," & Val(t160(23))
                            strSql = strSql & "," & Val(t160(24))

                            ' REC 09 values, same order.
                            strSql = strSql & "," & Val(t210(0))
                            strSql = strSql & "," & Val(t210(1))
                            strSql = strSql & "," & Val(t210(2))
                            strSql = strSql & "," & Val(t210(3))
                            strSql = strSql & "," & Val(t210(4))
                            strSql = strSql & "," & Val(t210(5))
                            strSql = strSql & "," & Val(t210(6))
                            strSql = strSql & "," & Val(t210(7))
                            strSql = strSql & "," & Val(t210(8))
                            strSql = strSql & "," & Val(t210(9))
                            strSql = strSql & "," & Val(t210(10))
                            strSql = strSql & "," & Val(t210(11))
                            strSql = strSql & "," & Val(t210(12))
                            strSql = strSql & "," & Val(t210(13))
                            strSql = strSql & "," & Val(t210(14))
                            strSql = strSql & "," & Val(t210(15))
                            strSql = strSql & "," & Val(t210(16))
                            strSql = strSql & "," & Val(t210(17))
                            strSql = strSql & "," & Val(t210(18))
                            strSql = strSql & "," & Val(t210(19))

                            strSql = strSql & "," & Val(t210(21))
                            strSql = strSql & "," & Val(t210(22))
                            strSql = strSql & "," & Val(t210(23))
                            strSql = strSql & "," & Val(t210(24))

                            ' REC 10 values, same order, the last block before SEL and CDATE.
                            strSql = strSql & "," & Val(t260(0))
                            strSql = strSql & "," & Val(t260(1))
                            strSql = strSql & "," & Val(t260(2))
                            strSql = strSql & "," & Val(t260(3))
                            strSql = strSql & "," & Val(t260(4))
                            strSql = strSql & "," & Val(t260(5))
                            strSql = strSql & "," & Val(t260(6))
                            strSql = strSql & "," & Val(t260(7))
                            strSql = strSql & "," & Val(t260(8))
                            strSql = strSql & "," & Val(t260(9))
                            strSql = strSql & "," & Val(t260(10))
                            strSql = strSql & "," & Val(t260(11))
                            strSql = strSql & "," & Val(t260(12))
                            strSql = strSql & "," & Val(t260(13))
                            strSql = strSql & "," & Val(t260(14))
                            strSql = strSql & "," & Val(t260(15))
                            strSql = strSql & "," & Val(t260(16))
                            strSql = strSql & "," & Val(t260(17))
                            strSql = strSql & "," & Val(t260(18))
                            strSql = strSql & "," & Val(t260(19))

                            strSql = strSql & "," & Val(t260(21))
                            strSql = strSql & "," & Val(t260(22))
                            strSql = strSql & "," & Val(t260(23))
                            strSql = strSql & "," & Val(t260(24))

                            ' SEL as the literal 0, matching the UPDATE path.
                            strSql = strSql & "," & 0

                            ' CDATE as today's date text, produced the same way as on the UPDATE
                            ' path.
                            strSql = strSql & ", '" & Date.Today & "'"

                            ' Closes VALUES; executing this INSERT is the last step for the
                            ' current row, after which the loop continues with the next k.
                            strSql = strSql & ")"

                            If CInt(dbj.ExecuteSql5(strSql)) <= 0 Then
                            End If
                        End If
                    End If
                End If
            Next k

        Catch ex As Exception
            ' Wraps the failure with the SUBNAME prefix and keeps the original as InnerException,
            ' so the caller sees which routine failed and still has the original exception and its
            ' stack trace.
            Throw New Exception(SUBNAME & ex.Message, ex)
        End Try

        ' Reached only when the loop ends without an exception, either at the first blank field 0
        ' or after the last row; True is returned even when no row passed the filters.
        DJIY06011111 = True
        Exit Function
    End Function

End Class
