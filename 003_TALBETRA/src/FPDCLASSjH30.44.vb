' Copies form Y06005 data from the class's JISYFDW2 grid into JISY07002A, writing each qualifying
' REC 03 row under its CHKKEY. The single function walks the grid and filters rows by form, REC,
' year range and a ワーク有 check against 保険者マスタ. It then pulls the matching REC 04 row through ワーク参照1
' and one value each from the REC 01 and REC 02 rows through ワーク参照2, while Refer turns each of the
' eighteen codes into a name from 附表事業名. The values go first into an UPDATE sent through
' dbj.ExecuteSql5, whose result decides whether an INSERT with the same values follows. JISYFDW2
' and dbj are class state that must be ready before the call.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Writes each selected REC 03 row of form Y06005 from JISYFDW2, together with its REC 04, 01
    ''' and 02 companions, into JISY07002A. It updates by CHKKEY and inserts when nothing matched.
    ''' It returns False only when JISYFDW2 is Nothing, and True otherwise, even if no row was
    ''' selected.
    ''' </summary>
    Function DJIY0600512(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The return variable starts as False so the early exit below hands back False. It becomes
        ' True only after End Try, and since the Catch always rethrows, that point is reached only
        ' when the loop finishes.
        DJIY0600512 = False
        ' The Nothing check and the whole loop run inside this Try. An index past the end of
        ' JISYFDW2 or the REC 04 array, a .Trim on a Nothing cell, a failed Date parse or a CInt
        ' that cannot convert the ExecuteSql5 result all land in the Catch. For example, column 0
        ' holding "8000" builds the nine-character text "100000101", whose month part is "00", so
        ' the Date parse throws.
        Try
            ' JISYFDW2 is neither a parameter nor a local, so the method works on whatever the
            ' class holds at call time and indexes it as a two-dimensional array.
            If JISYFDW2 Is Nothing Then
                ' Leaving here runs no SQL at all.
                Return DJIY0600512
            End If

            ' SQLSTR holds one statement at a time. It is cleared before each row's UPDATE and
            ' again before that row's INSERT.
            Dim SQLSTR As String = ""
            ' This doubles single quotes for quoted text values and turns Nothing into "". The
            ' prefecture argument, W年度 and the ワーク参照2 results are joined in without it.
            Dim SqlEsc As Func(Of String, String) = Function(v As String) If(v Is Nothing, "", v.Replace("'", "''"))

            ' JISYFDW2 is indexed (column, row). Dimension 1 counts rows, and columns up to 50 are
            ' read, so dimension 0 must hold at least 51 entries. The first row whose column 0 is
            ' Nothing or empty ends the loop, and rows after it are never looked at.
            For IntI As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' Exit For leaves only the loop, so the run still ends by returning True, and rows
                ' already written stay written.
                If JISYFDW2(0, IntI) Is Nothing = True Then
                    Exit For
                ElseIf JISYFDW2(0, IntI) = "" Then
                    ' A cell holding only spaces is not empty, so it does not stop the loop. Val
                    ' reads it as 0, which dates the row to 2000.
                    Exit For
                End If
                ' Column 0 is a year counted from 2000, e.g. "18" gives "20180101". Val gives 0
                ' for non-numeric text, so such a row is dated 2000.
                Dim w年度文字 As String = (Val(JISYFDW2(0, IntI)) + 2000).ToString("0000") & "0101" '20100101
                ' W年度 is declared String, so the parsed Date is turned back into text by VB.
                ' Because the time is midnight, only the date part is kept, in the current
                ' culture's short-date form. That same text goes to NENDO, to the range test below
                ' and to every Refer lookup, so all three depend on the culture the code runs
                ' under.
                Dim W年度 As String = System.DateTime.Parse(w年度文字.Substring(0, 4) & "/" & w年度文字.Substring(4, 2) & "/" & w年度文字.Substring(6, 2))
                ' Both sides are Strings, so this is a text comparison, not a date comparison.
                ' g開始年度 and g終了年度 must be in the same text form as W年度 for the range to pick the
                ' right years. Only form Y06005 rows with REC "03" lead to a write. The REC 04, 01
                ' and 02 rows are only read as companions of a REC 03 row.
                If JISYFDW2(7, IntI) = "Y06005" And JISYFDW2(3, IntI) = "03" And (W年度 >= g開始年度 And W年度 <= g終了年度) Then
                Else
                    ' Columns 7 and 3 are compared exactly, with no trimming, so "03 " or "3" is
                    ' skipped. VB's And evaluates all three parts, so the range test also runs for
                    ' rows of other forms.
                    Continue For
                End If

                ' The prefecture argument is used as given, with no padding, here and in TCD. "1"
                ' and "01" therefore build different keys: "2018000000" & "1" & "101" & "00" is
                ' one character shorter than the same key built with "01".
                Dim W都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                ' W同一識別番号 is fixed at "00". Integer.Parse(...).ToString("00") keeps it two digits
                ' wide at the end of CHKKEY.
                Dim W同一識別番号 As String = "00"
                ' CHKKEY is the only match key of the UPDATE. Example: year 2018, prefecture "13"
                ' and column 2 "101" give "2018" & "000000" & "13" & "101" & "00" =
                ' "20180000001310100". The insurer code goes into the key as three digits, so "5"
                ' and "005" give the same key.
                Dim W都道府県保険者番号 As String = System.DateTime.Parse(W年度).ToString("yyyy") & "000000" & W都道府県番号 & Val(JISYFDW2(2, IntI)).ToString("000") & Integer.Parse(W同一識別番号).ToString("00")

                ' Columns 10 to 42, in steps of four, hold the nine REC 03 codes. Each code is
                ' followed by three numeric columns: 11 to 13 for the first code, up to 43 to 45
                ' for the last. The code treats all nine groups alike.
                Dim W地域支援事業名 As String = JISYFDW2(10, IntI)
                ' Each of these code texts feeds the three two-character parts and, trimmed, the
                ' 附表事業名 lookup, once for the UPDATE and again for the INSERT.
                Dim W要支援者 As String = JISYFDW2(14, IntI)
                Dim W事業対象者 As String = JISYFDW2(18, IntI)
                Dim W一般高齢者 As String = JISYFDW2(22, IntI)
                ' The row is skipped unless ワーク有 returns True for column 2 against 保険者マスタ under
                ' the chosen prefecture with SEL=1. The row's own column 1 is never compared with
                ' the chosen prefecture, so this check is what ties the row to it. It runs before
                ' ワーク参照1, so skipped rows cost no companion lookup.
                If ワーク有(JISYFDW2(2, IntI), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
                Else
                    ' A row skipped here writes nothing, and a JISY07002A row that already carries
                    ' its CHKKEY is left as it was.
                    Continue For
                End If
                ' These five reads come after the ワーク有 check, while the three above come before
                ' it. Each only copies cell text, so moving them would not change any result.
                Dim W対象者推計数 As String = JISYFDW2(26, IntI)
                Dim W集計人数 As String = JISYFDW2(30, IntI)
                Dim W推計利用人数 As String = JISYFDW2(34, IntI)
                Dim W集計利用人数 As String = JISYFDW2(38, IntI)
                Dim W集計実人数 As String = JISYFDW2(42, IntI)
                ' This fetches the REC 04 companion for the same NENDO, the same TCD taken from
                ' column 1 of this row, and the same HCD. Elements up to 45 are read from the
                ' result, so it must hold at least 46 elements. A shorter array throws and ends
                ' the whole run through the Catch.
                Dim W地域支援事業名1() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06005 AND REC=04 AND NENDO=" & JISYFDW2(0, IntI) & " AND TCD=" & JISYFDW2(1, IntI) & " AND HCD=" & JISYFDW2(2, IntI), IntI + 1)
                ' These names repeat the REC 03 labels but sit one group later. W要支援者1 is element
                ' 2, the first REC 04 code, and W地域支援事業名2 is element 34, the ninth. Each code is
                ' followed by three numeric elements, so group k spans elements 2+4k to 5+4k.
                Dim W要支援者1 As String = W地域支援事業名1(2)
                Dim W事業対象者1 As String = W地域支援事業名1(6)
                Dim W一般高齢者1 As String = W地域支援事業名1(10)
                Dim W対象者推計数1 As String = W地域支援事業名1(14)
                Dim W集計人数1 As String = W地域支援事業名1(18)
                Dim W推計利用人数1 As String = W地域支援事業名1(22)
                Dim W集計利用人数1 As String = W地域支援事業名1(26)
                Dim W集計実人数1 As String = W地域支援事業名1(30)
                ' Elements 35 to 37 are this last code's numbers, so the nine REC 04 groups
                ' together occupy elements 2 to 37.
                Dim W地域支援事業名2 As String = W地域支援事業名1(34)

                ' Clearing here drops the previous row's INSERT text, which would otherwise be
                ' prefixed to this UPDATE.
                SQLSTR = ""
                ' Each assignment in this SET list is a separate append. The INSERT below repeats
                ' them in the same order, so both statements carry the same values for a given
                ' row.
                SQLSTR = SQLSTR & "UPDATE JISY07002A"
                SQLSTR = SQLSTR & "   SET "
                SQLSTR = SQLSTR & "NENDO = '" & W年度 & "'"
                ' TUKI is set to SQL null on every update, so any month already stored in a
                ' matched row is cleared.
                SQLSTR = SQLSTR & ",TUKI = null"
                ' TCD, HCD and DIV go in unquoted, so the prefecture argument must be a bare
                ' number. HCD is zero-padded, e.g. "7" gives 007. TCD comes from the argument, not
                ' from column 1 of the row.
                SQLSTR = SQLSTR & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                ' Val stops at the first character it cannot read, so "12A" gives 012 and "ABC"
                ' gives 000, while "-5" gives -005. CHKKEY uses the same Val(...).ToString("000")
                ' form, which keeps HCD and the key in step.
                SQLSTR = SQLSTR & ",HCD = " & Val(JISYFDW2(2, IntI)).ToString("000")
                ' DIV gets the literal 00 without quotes, the same digits that end CHKKEY.
                SQLSTR = SQLSTR & ",DIV = " & "00"
                ' The key is written into the row as well as used in the WHERE, so a matched row
                ' keeps the CHKKEY it was found by.
                SQLSTR = SQLSTR & ",CHKKEY = '" & SqlEsc(W都道府県保険者番号) & "'"
                ' Val returns a Double read from the leading number only. For example, "12.5"
                ' gives 12.5, and "1,234" gives 1 because the comma stops it. VB turns the Double
                ' into text using the current culture's decimal mark.
                SQLSTR = SQLSTR & ",J3021 = " & Val(JISYFDW2(8, IntI))
                SQLSTR = SQLSTR & ",J3031 = " & Val(JISYFDW2(9, IntI))
                ' For a Nothing cell, SqlEsc gives '' here, but the .Trim on the next line throws
                ' first for that same cell.
                SQLSTR = SQLSTR & ",J300101 = '" & SqlEsc(JISYFDW2(10, IntI)) & "'"
                ' A non-blank code is cut from its untrimmed text into three two-character parts,
                ' e.g. "010203" gives "01", "02", "03". A shorter non-blank code gives shorter or
                ' empty parts, and a Nothing cell
                ' throws on .Trim. An all-blank code gives three empty strings. The same pattern
                ' repeats for all eighteen code groups in both statements.
                SQLSTR = SQLSTR & ",J300201 = '" & SqlEsc(If(W地域支援事業名.Trim <> "", Mid(W地域支援事業名, 1, 2), "")) & "'"
                ' Example: "0102" gives "02" here and "" on the next line, because Mid returns an
                ' empty string when the start is past the end. " 0102", with a leading space,
                ' gives " 0", "10" and "2".
                SQLSTR = SQLSTR & ",J300301 = '" & SqlEsc(If(W地域支援事業名.Trim <> "", Mid(W地域支援事業名, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300401 = '" & SqlEsc(If(W地域支援事業名.Trim <> "", Mid(W地域支援事業名, 5, 2), "")) & "'"
                ' w年度文字 is always eight digits, so only the code decides this test. A blank code
                ' stores an empty name without calling Refer. The lookup uses the trimmed code,
                ' while the three parts above use the untrimmed one. NENDO in 附表事業名 must match
                ' W年度's text form for a name to be found.
                If w年度文字.Trim <> "" And W地域支援事業名.Trim <> "" Then
                    ' CD gets the code trimmed and quote-doubled, so " 01 " looks up CD='01'. 区分
                    ' is fixed at 2 for all eighteen lookups in each statement. Whatever Refer
                    ' returns is quote-doubled before it is stored.
                    SQLSTR = SQLSTR & ",J304001 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W地域支援事業名.Trim) & "'")) & "'"
                Else
                    ' A blank code stores an empty string, not null, in the name column.
                    SQLSTR = SQLSTR & ",J304001 = ''"
                End If
                ' Of the three numbers after each code, only the middle one (column 12 here) is
                ' divided by 100000. Columns 11 and 13 go in as read.
                SQLSTR = SQLSTR & ",J304101 = " & Val(JISYFDW2(11, IntI))
                ' The value is scaled down by 100000 before writing, e.g. "1234567" gives
                ' 12.34567. Val reads leading digits only and gives 0 for empty text. The Double
                ' is joined in as text, so 1 to 9 come out as 1E-05 to 9E-05 and reach the SQL as
                ' exponent literals.
                SQLSTR = SQLSTR & ",J304401 = " & Val(JISYFDW2(12, IntI)) / 100000
                ' Within each group the number columns are J3041, J3044 and J3045 followed by the
                ' two-digit group number, so group one fills J304101, J304401 and J304501.
                SQLSTR = SQLSTR & ",J304501 = " & Val(JISYFDW2(13, IntI))
                ' Group two starts here. Code column 14 feeds J300102 to J304002, and columns 15
                ' to 17 feed J304102, J304402 and J304502.
                SQLSTR = SQLSTR & ",J300102 = '" & SqlEsc(JISYFDW2(14, IntI)) & "'"
                SQLSTR = SQLSTR & ",J300202 = '" & SqlEsc(If(W要支援者.Trim <> "", Mid(W要支援者, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300302 = '" & SqlEsc(If(W要支援者.Trim <> "", Mid(W要支援者, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300402 = '" & SqlEsc(If(W要支援者.Trim <> "", Mid(W要支援者, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W要支援者.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J304002 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W要支援者.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J304002 = ''"
                End If
                SQLSTR = SQLSTR & ",J304102 = " & Val(JISYFDW2(15, IntI))
                ' Example: column 16 holding "250000" is written as 2.5, and an empty cell is
                ' written as 0.
                SQLSTR = SQLSTR & ",J304402 = " & Val(JISYFDW2(16, IntI)) / 100000
                SQLSTR = SQLSTR & ",J304502 = " & Val(JISYFDW2(17, IntI))
                ' Group k uses code column 4k+6 and number columns 4k+7 to 4k+9, with suffix 0k.
                ' For k=3 that is column 18 and columns 19 to 21, written to the J3xxx03 columns.
                SQLSTR = SQLSTR & ",J300103 = '" & SqlEsc(JISYFDW2(18, IntI)) & "'"
                SQLSTR = SQLSTR & ",J300203 = '" & SqlEsc(If(W事業対象者.Trim <> "", Mid(W事業対象者, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300303 = '" & SqlEsc(If(W事業対象者.Trim <> "", Mid(W事業対象者, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300403 = '" & SqlEsc(If(W事業対象者.Trim <> "", Mid(W事業対象者, 5, 2), "")) & "'"
                ' A code of spaces only counts as blank: its three parts and its name are all
                ' stored as '' and Refer is not called.
                If w年度文字.Trim <> "" And W事業対象者.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J304003 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W事業対象者.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J304003 = ''"
                End If
                SQLSTR = SQLSTR & ",J304103 = " & Val(JISYFDW2(19, IntI))
                SQLSTR = SQLSTR & ",J304403 = " & Val(JISYFDW2(20, IntI)) / 100000
                SQLSTR = SQLSTR & ",J304503 = " & Val(JISYFDW2(21, IntI))
                ' Group four follows the same rule: code column 22, numbers 23 to 25, suffix 04.
                SQLSTR = SQLSTR & ",J300104 = '" & SqlEsc(JISYFDW2(22, IntI)) & "'"
                SQLSTR = SQLSTR & ",J300204 = '" & SqlEsc(If(W一般高齢者.Trim <> "", Mid(W一般高齢者, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300304 = '" & SqlEsc(If(W一般高齢者.Trim <> "", Mid(W一般高齢者, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300404 = '" & SqlEsc(If(W一般高齢者.Trim <> "", Mid(W一般高齢者, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W一般高齢者.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J304004 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W一般高齢者.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J304004 = ''"
                End If
                SQLSTR = SQLSTR & ",J304104 = " & Val(JISYFDW2(23, IntI))
                SQLSTR = SQLSTR & ",J304404 = " & Val(JISYFDW2(24, IntI)) / 100000
                SQLSTR = SQLSTR & ",J304504 = " & Val(JISYFDW2(25, IntI))
                ' Group five: code column 26, numbers 27 to 29, suffix 05.
                SQLSTR = SQLSTR & ",J300105 = '" & SqlEsc(JISYFDW2(26, IntI)) & "'"
                SQLSTR = SQLSTR & ",J300205 = '" & SqlEsc(If(W対象者推計数.Trim <> "", Mid(W対象者推計数, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300305 = '" & SqlEsc(If(W対象者推計数.Trim <> "", Mid(W対象者推計数, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300405 = '" & SqlEsc(If(W対象者推計数.Trim <> "", Mid(W対象者推計数, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W対象者推計数.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J304005 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W対象者推計数.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J304005 = ''"
                End If
                SQLSTR = SQLSTR & ",J304105 = " & Val(JISYFDW2(27, IntI))
                ' Val honours an exponent in the cell before the division, so "1.5E3" is read as
                ' 1500 and written as 0.015.
                SQLSTR = SQLSTR & ",J304405 = " & Val(JISYFDW2(28, IntI)) / 100000
                SQLSTR = SQLSTR & ",J304505 = " & Val(JISYFDW2(29, IntI))
                ' Group six: code column 30, numbers 31 to 33, suffix 06.
                SQLSTR = SQLSTR & ",J300106 = '" & SqlEsc(JISYFDW2(30, IntI)) & "'"
                SQLSTR = SQLSTR & ",J300206 = '" & SqlEsc(If(W集計人数.Trim <> "", Mid(W集計人数, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300306 = '" & SqlEsc(If(W集計人数.Trim <> "", Mid(W集計人数, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300406 = '" & SqlEsc(If(W集計人数.Trim <> "", Mid(W集計人数, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W集計人数.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J304006 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W集計人数.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J304006 = ''"
                End If
                SQLSTR = SQLSTR & ",J304106 = " & Val(JISYFDW2(31, IntI))
                SQLSTR = SQLSTR & ",J304406 = " & Val(JISYFDW2(32, IntI)) / 100000
                SQLSTR = SQLSTR & ",J304506 = " & Val(JISYFDW2(33, IntI))
                ' Group seven: code column 34, numbers 35 to 37, suffix 07.
                SQLSTR = SQLSTR & ",J300107 = '" & SqlEsc(JISYFDW2(34, IntI)) & "'"
                SQLSTR = SQLSTR & ",J300207 = '" & SqlEsc(If(W推計利用人数.Trim <> "", Mid(W推計利用人数, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300307 = '" & SqlEsc(If(W推計利用人数.Trim <> "", Mid(W推計利用人数, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300407 = '" & SqlEsc(If(W推計利用人数.Trim <> "", Mid(W推計利用人数, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W推計利用人数.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J304007 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W推計利用人数.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J304007 = ''"
                End If
                SQLSTR = SQLSTR & ",J304107 = " & Val(JISYFDW2(35, IntI))
                SQLSTR = SQLSTR & ",J304407 = " & Val(JISYFDW2(36, IntI)) / 100000
                SQLSTR = SQLSTR & ",J304507 = " & Val(JISYFDW2(37, IntI))
                ' Group eight: code column 38, numbers 39 to 41, suffix 08.
                SQLSTR = SQLSTR & ",J300108 = '" & SqlEsc(JISYFDW2(38, IntI)) & "'"
                SQLSTR = SQLSTR & ",J300208 = '" & SqlEsc(If(W集計利用人数.Trim <> "", Mid(W集計利用人数, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300308 = '" & SqlEsc(If(W集計利用人数.Trim <> "", Mid(W集計利用人数, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300408 = '" & SqlEsc(If(W集計利用人数.Trim <> "", Mid(W集計利用人数, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W集計利用人数.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J304008 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W集計利用人数.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J304008 = ''"
                End If
                SQLSTR = SQLSTR & ",J304108 = " & Val(JISYFDW2(39, IntI))
                SQLSTR = SQLSTR & ",J304408 = " & Val(JISYFDW2(40, IntI)) / 100000
                SQLSTR = SQLSTR & ",J304508 = " & Val(JISYFDW2(41, IntI))
                ' Group nine is the last: code column 42, numbers 43 to 45. The grid columns read
                ' after it are 46 to 50.
                SQLSTR = SQLSTR & ",J300109 = '" & SqlEsc(JISYFDW2(42, IntI)) & "'"
                SQLSTR = SQLSTR & ",J300209 = '" & SqlEsc(If(W集計実人数.Trim <> "", Mid(W集計実人数, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300309 = '" & SqlEsc(If(W集計実人数.Trim <> "", Mid(W集計実人数, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J300409 = '" & SqlEsc(If(W集計実人数.Trim <> "", Mid(W集計実人数, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W集計実人数.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J304009 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W集計実人数.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J304009 = ''"
                End If
                SQLSTR = SQLSTR & ",J304109 = " & Val(JISYFDW2(43, IntI))
                ' The J3044 values are the only REC 03 numbers that get divided. Every other J3
                ' number, including J3201 to J3215, goes in unscaled.
                SQLSTR = SQLSTR & ",J304409 = " & Val(JISYFDW2(44, IntI)) / 100000
                SQLSTR = SQLSTR & ",J304509 = " & Val(JISYFDW2(45, IntI))
                ' Column 46 is skipped here and is written to J3191 further down. The INSERT
                ' follows the same order.
                SQLSTR = SQLSTR & ",J3201 = " & Val(JISYFDW2(47, IntI))
                SQLSTR = SQLSTR & ",J3205 = " & Val(JISYFDW2(48, IntI))
                SQLSTR = SQLSTR & ",J3211 = " & Val(JISYFDW2(49, IntI))
                SQLSTR = SQLSTR & ",J3215 = " & Val(JISYFDW2(50, IntI))
                ' The REC 04 block mirrors the REC 03 block above in the J4 columns. Elements 0
                ' and 1 come first, then nine groups of a code and three numbers starting at
                ' element 2.
                SQLSTR = SQLSTR & ",J4021 = " & Val(W地域支援事業名1(0))
                SQLSTR = SQLSTR & ",J4031 = " & Val(W地域支援事業名1(1))
                ' W要支援者1 holds this same element 2, so the stored code and its three parts below
                ' come from one value.
                SQLSTR = SQLSTR & ",J400101 = '" & SqlEsc(W地域支援事業名1(2)) & "'"
                SQLSTR = SQLSTR & ",J400201 = '" & SqlEsc(If(W要支援者1.Trim <> "", Mid(W要支援者1, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400301 = '" & SqlEsc(If(W要支援者1.Trim <> "", Mid(W要支援者1, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400401 = '" & SqlEsc(If(W要支援者1.Trim <> "", Mid(W要支援者1, 5, 2), "")) & "'"
                ' A blank REC 04 code stores '' in J404001 without calling Refer, just as in the
                ' REC 03 block.
                If w年度文字.Trim <> "" And W要支援者1.Trim <> "" Then
                    ' The REC 04 lookups use the same W年度 and 区分=2 as REC 03, so codes of both
                    ' RECs are named from the same 附表事業名 rows.
                    SQLSTR = SQLSTR & ",J404001 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W要支援者1.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J404001 = ''"
                End If
                SQLSTR = SQLSTR & ",J404101 = " & Val(W地域支援事業名1(3))
                ' Element 4 is scaled like column 12, so "50000" is written as 0.5.
                SQLSTR = SQLSTR & ",J404401 = " & Val(W地域支援事業名1(4)) / 100000
                ' Element 5 goes in unscaled, like column 13 for REC 03.
                SQLSTR = SQLSTR & ",J404501 = " & Val(W地域支援事業名1(5))
                SQLSTR = SQLSTR & ",J400102 = '" & SqlEsc(W地域支援事業名1(6)) & "'"
                SQLSTR = SQLSTR & ",J400202 = '" & SqlEsc(If(W事業対象者1.Trim <> "", Mid(W事業対象者1, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400302 = '" & SqlEsc(If(W事業対象者1.Trim <> "", Mid(W事業対象者1, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400402 = '" & SqlEsc(If(W事業対象者1.Trim <> "", Mid(W事業対象者1, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W事業対象者1.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J404002 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W事業対象者1.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J404002 = ''"
                End If
                SQLSTR = SQLSTR & ",J404102 = " & Val(W地域支援事業名1(7))
                SQLSTR = SQLSTR & ",J404402 = " & Val(W地域支援事業名1(8)) / 100000
                SQLSTR = SQLSTR & ",J404502 = " & Val(W地域支援事業名1(9))
                ' REC 04 group three has its code at element 10 and numbers at 11 to 13, which is
                ' column 18's group shifted down by eight.
                SQLSTR = SQLSTR & ",J400103 = '" & SqlEsc(W地域支援事業名1(10)) & "'"
                SQLSTR = SQLSTR & ",J400203 = '" & SqlEsc(If(W一般高齢者1.Trim <> "", Mid(W一般高齢者1, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400303 = '" & SqlEsc(If(W一般高齢者1.Trim <> "", Mid(W一般高齢者1, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400403 = '" & SqlEsc(If(W一般高齢者1.Trim <> "", Mid(W一般高齢者1, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W一般高齢者1.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J404003 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W一般高齢者1.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J404003 = ''"
                End If
                SQLSTR = SQLSTR & ",J404103 = " & Val(W地域支援事業名1(11))
                SQLSTR = SQLSTR & ",J404403 = " & Val(W地域支援事業名1(12)) / 100000
                SQLSTR = SQLSTR & ",J404503 = " & Val(W地域支援事業名1(13))
                ' REC 04 group four: code element 14, numbers 15 to 17, suffix 04.
                SQLSTR = SQLSTR & ",J400104 = '" & SqlEsc(W地域支援事業名1(14)) & "'"
                SQLSTR = SQLSTR & ",J400204 = '" & SqlEsc(If(W対象者推計数1.Trim <> "", Mid(W対象者推計数1, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400304 = '" & SqlEsc(If(W対象者推計数1.Trim <> "", Mid(W対象者推計数1, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400404 = '" & SqlEsc(If(W対象者推計数1.Trim <> "", Mid(W対象者推計数1, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W対象者推計数1.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J404004 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W対象者推計数1.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J404004 = ''"
                End If
                SQLSTR = SQLSTR & ",J404104 = " & Val(W地域支援事業名1(15))
                SQLSTR = SQLSTR & ",J404404 = " & Val(W地域支援事業名1(16)) / 100000
                SQLSTR = SQLSTR & ",J404504 = " & Val(W地域支援事業名1(17))
                ' REC 04 group five: code element 18, numbers 19 to 21, suffix 05.
                SQLSTR = SQLSTR & ",J400105 = '" & SqlEsc(W地域支援事業名1(18)) & "'"
                SQLSTR = SQLSTR & ",J400205 = '" & SqlEsc(If(W集計人数1.Trim <> "", Mid(W集計人数1, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400305 = '" & SqlEsc(If(W集計人数1.Trim <> "", Mid(W集計人数1, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400405 = '" & SqlEsc(If(W集計人数1.Trim <> "", Mid(W集計人数1, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W集計人数1.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J404005 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W集計人数1.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J404005 = ''"
                End If
                SQLSTR = SQLSTR & ",J404105 = " & Val(W地域支援事業名1(19))
                ' Example: element 20 holding "12345" is written as 0.12345.
                SQLSTR = SQLSTR & ",J404405 = " & Val(W地域支援事業名1(20)) / 100000
                SQLSTR = SQLSTR & ",J404505 = " & Val(W地域支援事業名1(21))
                ' REC 04 group six: code element 22, numbers 23 to 25, suffix 06.
                SQLSTR = SQLSTR & ",J400106 = '" & SqlEsc(W地域支援事業名1(22)) & "'"
                SQLSTR = SQLSTR & ",J400206 = '" & SqlEsc(If(W推計利用人数1.Trim <> "", Mid(W推計利用人数1, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400306 = '" & SqlEsc(If(W推計利用人数1.Trim <> "", Mid(W推計利用人数1, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400406 = '" & SqlEsc(If(W推計利用人数1.Trim <> "", Mid(W推計利用人数1, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W推計利用人数1.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J404006 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W推計利用人数1.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J404006 = ''"
                End If
                SQLSTR = SQLSTR & ",J404106 = " & Val(W地域支援事業名1(23))
                SQLSTR = SQLSTR & ",J404406 = " & Val(W地域支援事業名1(24)) / 100000
                SQLSTR = SQLSTR & ",J404506 = " & Val(W地域支援事業名1(25))
                ' REC 04 group seven: code element 26, numbers 27 to 29, suffix 07.
                SQLSTR = SQLSTR & ",J400107 = '" & SqlEsc(W地域支援事業名1(26)) & "'"
                SQLSTR = SQLSTR & ",J400207 = '" & SqlEsc(If(W集計利用人数1.Trim <> "", Mid(W集計利用人数1, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400307 = '" & SqlEsc(If(W集計利用人数1.Trim <> "", Mid(W集計利用人数1, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400407 = '" & SqlEsc(If(W集計利用人数1.Trim <> "", Mid(W集計利用人数1, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W集計利用人数1.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J404007 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W集計利用人数1.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J404007 = ''"
                End If
                SQLSTR = SQLSTR & ",J404107 = " & Val(W地域支援事業名1(27))
                SQLSTR = SQLSTR & ",J404407 = " & Val(W地域支援事業名1(28)) / 100000
                SQLSTR = SQLSTR & ",J404507 = " & Val(W地域支援事業名1(29))
                ' REC 04 group eight: code element 30, numbers 31 to 33, suffix 08.
                SQLSTR = SQLSTR & ",J400108 = '" & SqlEsc(W地域支援事業名1(30)) & "'"
                SQLSTR = SQLSTR & ",J400208 = '" & SqlEsc(If(W集計実人数1.Trim <> "", Mid(W集計実人数1, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400308 = '" & SqlEsc(If(W集計実人数1.Trim <> "", Mid(W集計実人数1, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400408 = '" & SqlEsc(If(W集計実人数1.Trim <> "", Mid(W集計実人数1, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W集計実人数1.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J404008 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W集計実人数1.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J404008 = ''"
                End If
                SQLSTR = SQLSTR & ",J404108 = " & Val(W地域支援事業名1(31))
                SQLSTR = SQLSTR & ",J404408 = " & Val(W地域支援事業名1(32)) / 100000
                SQLSTR = SQLSTR & ",J404508 = " & Val(W地域支援事業名1(33))
                ' The ninth REC 04 code is element 34. Its parts and name come from W地域支援事業名2,
                ' which holds the same element.
                SQLSTR = SQLSTR & ",J400109 = '" & SqlEsc(W地域支援事業名1(34)) & "'"
                SQLSTR = SQLSTR & ",J400209 = '" & SqlEsc(If(W地域支援事業名2.Trim <> "", Mid(W地域支援事業名2, 1, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400309 = '" & SqlEsc(If(W地域支援事業名2.Trim <> "", Mid(W地域支援事業名2, 3, 2), "")) & "'"
                SQLSTR = SQLSTR & ",J400409 = '" & SqlEsc(If(W地域支援事業名2.Trim <> "", Mid(W地域支援事業名2, 5, 2), "")) & "'"
                If w年度文字.Trim <> "" And W地域支援事業名2.Trim <> "" Then
                    SQLSTR = SQLSTR & ",J404009 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W地域支援事業名2.Trim) & "'")) & "'"
                Else
                    SQLSTR = SQLSTR & ",J404009 = ''"
                End If
                SQLSTR = SQLSTR & ",J404109 = " & Val(W地域支援事業名1(35))
                SQLSTR = SQLSTR & ",J404409 = " & Val(W地域支援事業名1(36)) / 100000
                SQLSTR = SQLSTR & ",J404509 = " & Val(W地域支援事業名1(37))
                ' J4201 to J4215 take elements 39 to 42. Element 38 goes to J4191 further down,
                ' and elements 43 to 45 go to the J5 columns. The INSERT keeps this same order.
                SQLSTR = SQLSTR & ",J4201 = " & Val(W地域支援事業名1(39))
                SQLSTR = SQLSTR & ",J4205 = " & Val(W地域支援事業名1(40))
                SQLSTR = SQLSTR & ",J4211 = " & Val(W地域支援事業名1(41))
                SQLSTR = SQLSTR & ",J4215 = " & Val(W地域支援事業名1(42))
                ' This takes DATA63 of the REC 01 row and DATA39 of the REC 02 row for the same
                ' year, prefecture and insurer. Val makes each a number, so a blank or missing cell
                ' gives 0.
                SQLSTR = SQLSTR & ",J1191 = " & Val(ワーク参照2("JISYFDW2", "DATA63", "様式=Y06005 AND REC=01 AND NENDO=" & JISYFDW2(0, IntI) & " AND TCD=" & JISYFDW2(1, IntI) & " AND HCD=" & JISYFDW2(2, IntI), 1))
                ' Like the REC 01 lookup above and the ワーク参照1 call, this filter joins the row's
                ' columns 0, 1 and 2 unquoted and as stored, for example NENDO=18. It does not use
                ' the W年度 text or the zero-padded HCD.
                SQLSTR = SQLSTR & ",J2191 = " & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06005 AND REC=02 AND NENDO=" & JISYFDW2(0, IntI) & " AND TCD=" & JISYFDW2(1, IntI) & " AND HCD=" & JISYFDW2(2, IntI), 1))
                ' Column 46 is written after the two companion values, so the seven single values
                ' J1191 to J5215 sit together at the end of both statements.
                SQLSTR = SQLSTR & ",J3191 = " & Val(JISYFDW2(46, IntI))
                ' Element 38 is the REC 04 counterpart of column 46 under the offset of eight.
                SQLSTR = SQLSTR & ",J4191 = " & Val(W地域支援事業名1(38))
                ' Elements 43 to 45 have no REC 03 counterpart and go only to the J5 columns.
                SQLSTR = SQLSTR & ",J5191 = " & Val(W地域支援事業名1(43))
                SQLSTR = SQLSTR & ",J5211 = " & Val(W地域支援事業名1(44))
                SQLSTR = SQLSTR & ",J5215 = " & Val(W地域支援事業名1(45))
                ' Every written row gets SEL 0 and today's date. DateTime.Today has a midnight
                ' time, so its text is the date alone in the current culture's form.
                SQLSTR = SQLSTR & ",SEL = 0"
                ' Today is read separately for each statement. A run that crosses midnight can
                ' therefore stamp different rows with different dates.
                SQLSTR = SQLSTR & ",CDATE = '" & System.DateTime.Today & "'"
                SQLSTR = SQLSTR & " WHERE "
                ' If several rows carry this key, the UPDATE rewrites all of them. Two selected
                ' grid rows that build the same key both write to one target row, and the later
                ' row's values are the ones kept.
                SQLSTR = SQLSTR & "CHKKEY = '" & SqlEsc(W都道府県保険者番号) & "'"
                ' A result of zero or less is taken to mean no row carries this CHKKEY, and the
                ' same values are then inserted. The UPDATE also rewrites NENDO, TCD, HCD and DIV,
                ' so a matched row takes every listed column from this import.
                If CInt(dbj.ExecuteSql5(SQLSTR)) <= 0 Then
                    ' Clearing here makes the INSERT text replace the UPDATE text instead of being
                    ' appended to it.
                    SQLSTR = ""
                    ' The column list and the value list are positional and follow the same order
                    ' as the SET list of the UPDATE. A column added or moved must be changed in
                    ' all three places, or values land in the wrong columns.
                    SQLSTR = SQLSTR & "Insert Into JISY07002A"
                    SQLSTR = SQLSTR & "  ("
                    SQLSTR = SQLSTR & "NENDO"
                    SQLSTR = SQLSTR & ",TUKI"
                    SQLSTR = SQLSTR & ",TCD"
                    SQLSTR = SQLSTR & ",HCD"
                    SQLSTR = SQLSTR & ",DIV"
                    SQLSTR = SQLSTR & ",CHKKEY"
                    SQLSTR = SQLSTR & ",J3021"
                    SQLSTR = SQLSTR & ",J3031"
                    ' Each REC 03 group lists eight columns in a fixed pattern: J3001, J3002,
                    ' J3003, J3004, J3040, J3041, J3044 and J3045, each followed by the two-digit
                    ' group number. Group one, for example, runs from J300101 to J304501.
                    SQLSTR = SQLSTR & ",J300101"
                    SQLSTR = SQLSTR & ",J300201"
                    SQLSTR = SQLSTR & ",J300301"
                    SQLSTR = SQLSTR & ",J300401"
                    SQLSTR = SQLSTR & ",J304001"
                    SQLSTR = SQLSTR & ",J304101"
                    SQLSTR = SQLSTR & ",J304401"
                    SQLSTR = SQLSTR & ",J304501"
                    SQLSTR = SQLSTR & ",J300102"
                    SQLSTR = SQLSTR & ",J300202"
                    SQLSTR = SQLSTR & ",J300302"
                    SQLSTR = SQLSTR & ",J300402"
                    SQLSTR = SQLSTR & ",J304002"
                    SQLSTR = SQLSTR & ",J304102"
                    SQLSTR = SQLSTR & ",J304402"
                    SQLSTR = SQLSTR & ",J304502"
                    SQLSTR = SQLSTR & ",J300103"
                    SQLSTR = SQLSTR & ",J300203"
                    SQLSTR = SQLSTR & ",J300303"
                    SQLSTR = SQLSTR & ",J300403"
                    SQLSTR = SQLSTR & ",J304003"
                    SQLSTR = SQLSTR & ",J304103"
                    SQLSTR = SQLSTR & ",J304403"
                    SQLSTR = SQLSTR & ",J304503"
                    SQLSTR = SQLSTR & ",J300104"
                    SQLSTR = SQLSTR & ",J300204"
                    SQLSTR = SQLSTR & ",J300304"
                    SQLSTR = SQLSTR & ",J300404"
                    SQLSTR = SQLSTR & ",J304004"
                    SQLSTR = SQLSTR & ",J304104"
                    SQLSTR = SQLSTR & ",J304404"
                    SQLSTR = SQLSTR & ",J304504"
                    SQLSTR = SQLSTR & ",J300105"
                    SQLSTR = SQLSTR & ",J300205"
                    SQLSTR = SQLSTR & ",J300305"
                    SQLSTR = SQLSTR & ",J300405"
                    SQLSTR = SQLSTR & ",J304005"
                    SQLSTR = SQLSTR & ",J304105"
                    SQLSTR = SQLSTR & ",J304405"
                    SQLSTR = SQLSTR & ",J304505"
                    SQLSTR = SQLSTR & ",J300106"
                    SQLSTR = SQLSTR & ",J300206"
                    SQLSTR = SQLSTR & ",J300306"
                    SQLSTR = SQLSTR & ",J300406"
                    SQLSTR = SQLSTR & ",J304006"
                    SQLSTR = SQLSTR & ",J304106"
                    SQLSTR = SQLSTR & ",J304406"
                    SQLSTR = SQLSTR & ",J304506"
                    SQLSTR = SQLSTR & ",J300107"
                    SQLSTR = SQLSTR & ",J300207"
                    SQLSTR = SQLSTR & ",J300307"
                    SQLSTR = SQLSTR & ",J300407"
                    SQLSTR = SQLSTR & ",J304007"
                    SQLSTR = SQLSTR & ",J304107"
                    SQLSTR = SQLSTR & ",J304407"
                    SQLSTR = SQLSTR & ",J304507"
                    SQLSTR = SQLSTR & ",J300108"
                    SQLSTR = SQLSTR & ",J300208"
                    SQLSTR = SQLSTR & ",J300308"
                    SQLSTR = SQLSTR & ",J300408"
                    SQLSTR = SQLSTR & ",J304008"
                    SQLSTR = SQLSTR & ",J304108"
                    SQLSTR = SQLSTR & ",J304408"
                    SQLSTR = SQLSTR & ",J304508"
                    SQLSTR = SQLSTR & ",J300109"
                    SQLSTR = SQLSTR & ",J300209"
                    SQLSTR = SQLSTR & ",J300309"
                    SQLSTR = SQLSTR & ",J300409"
                    SQLSTR = SQLSTR & ",J304009"
                    SQLSTR = SQLSTR & ",J304109"
                    SQLSTR = SQLSTR & ",J304409"
                    SQLSTR = SQLSTR & ",J304509"
                    ' J3201, J3205, J3211 and J3215 come right after the ninth REC 03 group,
                    ' matching columns 47 to 50 in the values list.
                    SQLSTR = SQLSTR & ",J3201"
                    SQLSTR = SQLSTR & ",J3205"
                    SQLSTR = SQLSTR & ",J3211"
                    SQLSTR = SQLSTR & ",J3215"
                    ' The REC 04 block repeats the REC 03 pattern with J4 in place of J3: J4021
                    ' and J4031, then nine groups of eight, then J4201 to J4215.
                    SQLSTR = SQLSTR & ",J4021"
                    SQLSTR = SQLSTR & ",J4031"
                    SQLSTR = SQLSTR & ",J400101"
                    SQLSTR = SQLSTR & ",J400201"
                    SQLSTR = SQLSTR & ",J400301"
                    SQLSTR = SQLSTR & ",J400401"
                    SQLSTR = SQLSTR & ",J404001"
                    SQLSTR = SQLSTR & ",J404101"
                    SQLSTR = SQLSTR & ",J404401"
                    SQLSTR = SQLSTR & ",J404501"
                    SQLSTR = SQLSTR & ",J400102"
                    SQLSTR = SQLSTR & ",J400202"
                    SQLSTR = SQLSTR & ",J400302"
                    SQLSTR = SQLSTR & ",J400402"
                    SQLSTR = SQLSTR & ",J404002"
                    SQLSTR = SQLSTR & ",J404102"
                    SQLSTR = SQLSTR & ",J404402"
                    SQLSTR = SQLSTR & ",J404502"
                    SQLSTR = SQLSTR & ",J400103"
                    SQLSTR = SQLSTR & ",J400203"
                    SQLSTR = SQLSTR & ",J400303"
                    SQLSTR = SQLSTR & ",J400403"
                    SQLSTR = SQLSTR & ",J404003"
                    SQLSTR = SQLSTR & ",J404103"
                    SQLSTR = SQLSTR & ",J404403"
                    SQLSTR = SQLSTR & ",J404503"
                    SQLSTR = SQLSTR & ",J400104"
                    SQLSTR = SQLSTR & ",J400204"
                    SQLSTR = SQLSTR & ",J400304"
                    SQLSTR = SQLSTR & ",J400404"
                    SQLSTR = SQLSTR & ",J404004"
                    SQLSTR = SQLSTR & ",J404104"
                    SQLSTR = SQLSTR & ",J404404"
                    SQLSTR = SQLSTR & ",J404504"
                    SQLSTR = SQLSTR & ",J400105"
                    SQLSTR = SQLSTR & ",J400205"
                    SQLSTR = SQLSTR & ",J400305"
                    SQLSTR = SQLSTR & ",J400405"
                    SQLSTR = SQLSTR & ",J404005"
                    SQLSTR = SQLSTR & ",J404105"
                    SQLSTR = SQLSTR & ",J404405"
                    SQLSTR = SQLSTR & ",J404505"
                    SQLSTR = SQLSTR & ",J400106"
                    SQLSTR = SQLSTR & ",J400206"
                    SQLSTR = SQLSTR & ",J400306"
                    SQLSTR = SQLSTR & ",J400406"
                    SQLSTR = SQLSTR & ",J404006"
                    SQLSTR = SQLSTR & ",J404106"
                    SQLSTR = SQLSTR & ",J404406"
                    SQLSTR = SQLSTR & ",J404506"
                    SQLSTR = SQLSTR & ",J400107"
                    SQLSTR = SQLSTR & ",J400207"
                    SQLSTR = SQLSTR & ",J400307"
                    SQLSTR = SQLSTR & ",J400407"
                    SQLSTR = SQLSTR & ",J404007"
                    SQLSTR = SQLSTR & ",J404107"
                    SQLSTR = SQLSTR & ",J404407"
                    SQLSTR = SQLSTR & ",J404507"
                    SQLSTR = SQLSTR & ",J400108"
                    SQLSTR = SQLSTR & ",J400208"
                    SQLSTR = SQLSTR & ",J400308"
                    SQLSTR = SQLSTR & ",J400408"
                    SQLSTR = SQLSTR & ",J404008"
                    SQLSTR = SQLSTR & ",J404108"
                    SQLSTR = SQLSTR & ",J404408"
                    SQLSTR = SQLSTR & ",J404508"
                    SQLSTR = SQLSTR & ",J400109"
                    SQLSTR = SQLSTR & ",J400209"
                    SQLSTR = SQLSTR & ",J400309"
                    SQLSTR = SQLSTR & ",J400409"
                    SQLSTR = SQLSTR & ",J404009"
                    SQLSTR = SQLSTR & ",J404109"
                    SQLSTR = SQLSTR & ",J404409"
                    SQLSTR = SQLSTR & ",J404509"
                    SQLSTR = SQLSTR & ",J4201"
                    SQLSTR = SQLSTR & ",J4205"
                    SQLSTR = SQLSTR & ",J4211"
                    SQLSTR = SQLSTR & ",J4215"
                    ' The seven single values close the data columns in the same order as the SET
                    ' list: J1191, J2191, J3191, J4191, J5191, J5211, J5215.
                    SQLSTR = SQLSTR & ",J1191"
                    SQLSTR = SQLSTR & ",J2191"
                    SQLSTR = SQLSTR & ",J3191"
                    SQLSTR = SQLSTR & ",J4191"
                    SQLSTR = SQLSTR & ",J5191"
                    SQLSTR = SQLSTR & ",J5211"
                    SQLSTR = SQLSTR & ",J5215"
                    ' SEL and CDATE are listed last, so the values list must end with 0 and
                    ' today's date.
                    SQLSTR = SQLSTR & ",SEL"
                    SQLSTR = SQLSTR & ",CDATE"
                    ' From here on, each appended value must line up with the column in the same
                    ' position above, and nothing in the code checks that the two counts agree.
                    SQLSTR = SQLSTR & ") Values "
                    SQLSTR = SQLSTR & " ("
                    ' This is the same W年度 text as NENDO in the UPDATE, quoted as is.
                    SQLSTR = SQLSTR & " " & "'" & W年度 & "'"
                    ' TUKI gets null here, just as the UPDATE sets it.
                    SQLSTR = SQLSTR & ", " & "null"
                    SQLSTR = SQLSTR & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(2, IntI)).ToString("000")
                    SQLSTR = SQLSTR & "," & "00"
                    ' The stored CHKKEY is the same text the UPDATE searched for, so a later run
                    ' over this row takes the UPDATE path.
                    SQLSTR = SQLSTR & ",'" & SqlEsc(W都道府県保険者番号) & "'"
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(8, IntI))
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(9, IntI))
                    ' Code values are appended with ", '" while the parts use ",'". The extra
                    ' space sits outside the quotes, so it never enters the stored text.
                    SQLSTR = SQLSTR & ", '" & SqlEsc(JISYFDW2(10, IntI)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W地域支援事業名.Trim <> "", Mid(W地域支援事業名, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W地域支援事業名.Trim <> "", Mid(W地域支援事業名, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W地域支援事業名.Trim <> "", Mid(W地域支援事業名, 5, 2), "")) & "'"
                    ' The INSERT calls Refer again for every non-blank code instead of reusing the
                    ' UPDATE's results, so a row that reaches this point runs up to eighteen more
                    ' name lookups.
                    If w年度文字.Trim <> "" And W地域支援事業名.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W地域支援事業名.Trim) & "'")) & "'"
                    Else
                        ' Each branch appends exactly one value, which keeps the value count
                        ' aligned with the column list whether the code is blank or not.
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(11, IntI))
                    ' Column 12 is scaled by 100000 here exactly as it is for J304401.
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(12, IntI)) / 100000
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(13, IntI))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(JISYFDW2(14, IntI)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W要支援者.Trim <> "", Mid(W要支援者, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W要支援者.Trim <> "", Mid(W要支援者, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W要支援者.Trim <> "", Mid(W要支援者, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W要支援者.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W要支援者.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(15, IntI))
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(16, IntI)) / 100000
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(17, IntI))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(JISYFDW2(18, IntI)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W事業対象者.Trim <> "", Mid(W事業対象者, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W事業対象者.Trim <> "", Mid(W事業対象者, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W事業対象者.Trim <> "", Mid(W事業対象者, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W事業対象者.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W事業対象者.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(19, IntI))
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(20, IntI)) / 100000
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(21, IntI))
                    ' Column 22 opens group four in the values list. Its eight values must follow
                    ' the eight J3xxx04 column names in the same order.
                    SQLSTR = SQLSTR & ", '" & SqlEsc(JISYFDW2(22, IntI)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W一般高齢者.Trim <> "", Mid(W一般高齢者, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W一般高齢者.Trim <> "", Mid(W一般高齢者, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W一般高齢者.Trim <> "", Mid(W一般高齢者, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W一般高齢者.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W一般高齢者.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(23, IntI))
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(24, IntI)) / 100000
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(25, IntI))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(JISYFDW2(26, IntI)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W対象者推計数.Trim <> "", Mid(W対象者推計数, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W対象者推計数.Trim <> "", Mid(W対象者推計数, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W対象者推計数.Trim <> "", Mid(W対象者推計数, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W対象者推計数.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W対象者推計数.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(27, IntI))
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(28, IntI)) / 100000
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(29, IntI))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(JISYFDW2(30, IntI)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計人数.Trim <> "", Mid(W集計人数, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計人数.Trim <> "", Mid(W集計人数, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計人数.Trim <> "", Mid(W集計人数, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W集計人数.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W集計人数.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(31, IntI))
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(32, IntI)) / 100000
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(33, IntI))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(JISYFDW2(34, IntI)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W推計利用人数.Trim <> "", Mid(W推計利用人数, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W推計利用人数.Trim <> "", Mid(W推計利用人数, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W推計利用人数.Trim <> "", Mid(W推計利用人数, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W推計利用人数.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W推計利用人数.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(35, IntI))
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(36, IntI)) / 100000
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(37, IntI))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(JISYFDW2(38, IntI)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計利用人数.Trim <> "", Mid(W集計利用人数, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計利用人数.Trim <> "", Mid(W集計利用人数, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計利用人数.Trim <> "", Mid(W集計利用人数, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W集計利用人数.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W集計利用人数.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(39, IntI))
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(40, IntI)) / 100000
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(41, IntI))
                    ' Column 42 is the last REC 03 code, and its numbers at 43 to 45 close the REC
                    ' 03 groups.
                    SQLSTR = SQLSTR & ", '" & SqlEsc(JISYFDW2(42, IntI)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計実人数.Trim <> "", Mid(W集計実人数, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計実人数.Trim <> "", Mid(W集計実人数, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計実人数.Trim <> "", Mid(W集計実人数, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W集計実人数.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W集計実人数.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(43, IntI))
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(44, IntI)) / 100000
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(45, IntI))
                    ' Columns 47 to 50 come straight after group nine's numbers, in the place
                    ' J3201 to J3215 hold in the column list. Column 46 comes later, with J3191.
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(47, IntI))
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(48, IntI))
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(49, IntI))
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(50, IntI))
                    ' Elements 0 and 1 of the REC 04 array open its block, as J4021 and J4031 do
                    ' in the column list.
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(0))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(1))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(W地域支援事業名1(2)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W要支援者1.Trim <> "", Mid(W要支援者1, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W要支援者1.Trim <> "", Mid(W要支援者1, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W要支援者1.Trim <> "", Mid(W要支援者1, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W要支援者1.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W要支援者1.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(3))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(4)) / 100000
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(5))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(W地域支援事業名1(6)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W事業対象者1.Trim <> "", Mid(W事業対象者1, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W事業対象者1.Trim <> "", Mid(W事業対象者1, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W事業対象者1.Trim <> "", Mid(W事業対象者1, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W事業対象者1.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W事業対象者1.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(7))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(8)) / 100000
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(9))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(W地域支援事業名1(10)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W一般高齢者1.Trim <> "", Mid(W一般高齢者1, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W一般高齢者1.Trim <> "", Mid(W一般高齢者1, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W一般高齢者1.Trim <> "", Mid(W一般高齢者1, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W一般高齢者1.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W一般高齢者1.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(11))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(12)) / 100000
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(13))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(W地域支援事業名1(14)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W対象者推計数1.Trim <> "", Mid(W対象者推計数1, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W対象者推計数1.Trim <> "", Mid(W対象者推計数1, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W対象者推計数1.Trim <> "", Mid(W対象者推計数1, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W対象者推計数1.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W対象者推計数1.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(15))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(16)) / 100000
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(17))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(W地域支援事業名1(18)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計人数1.Trim <> "", Mid(W集計人数1, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計人数1.Trim <> "", Mid(W集計人数1, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計人数1.Trim <> "", Mid(W集計人数1, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W集計人数1.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W集計人数1.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(19))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(20)) / 100000
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(21))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(W地域支援事業名1(22)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W推計利用人数1.Trim <> "", Mid(W推計利用人数1, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W推計利用人数1.Trim <> "", Mid(W推計利用人数1, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W推計利用人数1.Trim <> "", Mid(W推計利用人数1, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W推計利用人数1.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W推計利用人数1.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(23))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(24)) / 100000
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(25))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(W地域支援事業名1(26)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計利用人数1.Trim <> "", Mid(W集計利用人数1, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計利用人数1.Trim <> "", Mid(W集計利用人数1, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計利用人数1.Trim <> "", Mid(W集計利用人数1, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W集計利用人数1.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W集計利用人数1.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(27))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(28)) / 100000
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(29))
                    SQLSTR = SQLSTR & ", '" & SqlEsc(W地域支援事業名1(30)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計実人数1.Trim <> "", Mid(W集計実人数1, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計実人数1.Trim <> "", Mid(W集計実人数1, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W集計実人数1.Trim <> "", Mid(W集計実人数1, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W集計実人数1.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W集計実人数1.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(31))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(32)) / 100000
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(33))
                    ' Element 34 is stored whole here, while its parts and name come from
                    ' W地域支援事業名2, which holds the same element.
                    SQLSTR = SQLSTR & ", '" & SqlEsc(W地域支援事業名1(34)) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W地域支援事業名2.Trim <> "", Mid(W地域支援事業名2, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W地域支援事業名2.Trim <> "", Mid(W地域支援事業名2, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR & ",'" & SqlEsc(If(W地域支援事業名2.Trim <> "", Mid(W地域支援事業名2, 5, 2), "")) & "'"
                    If w年度文字.Trim <> "" And W地域支援事業名2.Trim <> "" Then
                        SQLSTR = SQLSTR & ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & SqlEsc(W地域支援事業名2.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR & ",''"
                    End If
                    ' Elements 35 to 37 close the ninth REC 04 group, and only element 36 among
                    ' them is divided.
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(35))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(36)) / 100000
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(37))
                    ' Elements 39 to 42 fill J4201 to J4215. Element 38 is held back for J4191,
                    ' after the REC 01, REC 02 and column 46 values.
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(39))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(40))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(41))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(42))
                    ' ワーク参照2 is called again with the same arguments as in the UPDATE, so each
                    ' inserted row runs both companion lookups twice.
                    SQLSTR = SQLSTR & "," & Val(ワーク参照2("JISYFDW2", "DATA63", "様式=Y06005 AND REC=01 AND NENDO=" & JISYFDW2(0, IntI) & " AND TCD=" & JISYFDW2(1, IntI) & " AND HCD=" & JISYFDW2(2, IntI), 1))
                    SQLSTR = SQLSTR & "," & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06005 AND REC=02 AND NENDO=" & JISYFDW2(0, IntI) & " AND TCD=" & JISYFDW2(1, IntI) & " AND HCD=" & JISYFDW2(2, IntI), 1))
                    SQLSTR = SQLSTR & "," & Val(JISYFDW2(46, IntI))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(38))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(43))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(44))
                    SQLSTR = SQLSTR & "," & Val(W地域支援事業名1(45))
                    ' SEL is inserted as 0, the same value the UPDATE writes.
                    SQLSTR = SQLSTR & "," & "0"
                    ' Today's date is read again here, in the same quoted, culture-formatted form
                    ' as in the UPDATE.
                    SQLSTR = SQLSTR & ", '" & System.DateTime.Today & "'"
                    ' This parenthesis closes the values list. The statement has no WHERE and adds
                    ' a single row when it runs.
                    SQLSTR = SQLSTR & ")"
                    ' The result of the insert is not acted on, so only an exception stops the
                    ' loop.
                    If CInt(dbj.ExecuteSql5(SQLSTR)) <= 0 Then
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any exception is rethrown with the method name in front, and the original exception
            ' is kept as InnerException. Nothing in this method undoes the rows written before the
            ' failure.
            Throw New Exception("DJIY0600512 " & ex.Message, ex)
        End Try
        ' This point is reached only when the loop ends without an exception, either by running
        ' out of rows or by Exit For at a blank column 0.
        DJIY0600512 = True
        ' A failed run never gets here, because the Catch raises instead of returning.
        Return DJIY0600512
    End Function
End Class
