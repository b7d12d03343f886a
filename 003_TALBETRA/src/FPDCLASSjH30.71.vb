' Copies Y06031 records, held column by column in the shared two-dimensional array JISYFDW2, into
' the table JISY07032, writing one row for each record that passes the year, form and insurer
' checks. For each record it builds a match key from the year, the prefecture number given by the
' caller, the record's HCD and a fixed branch "00", then assembles an UPDATE that sets every
' mapped column and matches on that key. When the UPDATE's return value is zero or less, the same
' values are sent again as an INSERT, so the SET list, the INSERT column list and the VALUES list
' must stay in the same order. Values come from the record's own cells, from the REC=05 and REC=06
' arrays fetched through ワーク参照1, and from two single values fetched through ワーク参照2; account-name
' descriptions come from Refer.
Imports TALBETRA.Log
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing. Otherwise it returns True once the loop ends,
    ''' and any exception raised inside is rethrown rather than reported through the return value.
    ''' g開始年度 and g終了年度 are compared as text against a作成年月日. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is placed in the SQL
    ''' without quotes and is copied unpadded into the key, so its text must stand as a valid SQL
    ''' value on its own.
    ''' </summary>
    Public Function DJIY0603112(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts from False so that the early exit at the Nothing check leaves that result; True
        ' is set only after End Try.
        DJIY0603112 = False

        Try
            ' With no data array there is nothing to copy, so the function leaves with False and
            ' writes no SQL.
            If JISYFDW2 Is Nothing Then
                DJIY0603112 = False
                Exit Function
            End If

            ' aSQL is reset to empty before the UPDATE and again before the INSERT, so no
            ' statement text carries over between records or between the two statements.
            Dim aSQL As String = ""
            ' Eight-character yyyyMMdd text that always ends in 0101 as it is built in the loop.
            Dim a履行年月 As String
            ' Holds a Date that has been converted back to String, so its text form follows the
            ' current culture; the same text is written as NENDO, placed in the Refer filters and
            ' used in the range check.
            Dim a作成年月日 As String
            Dim a市町村コード As String
            Dim a枝番 As String
            ' Match key for the UPDATE's WHERE clause, and also the value stored in CHKKEY when a
            ' row is inserted.
            Dim aCHKKEY As String
            ' Prefecture-side account codes for slots 1 to 7, read from JISYFDW2 columns 20, 27,
            ' 34, 41, 48, 55 and 62. Each code is split into three two-character parts and looked
            ' up in 附表事業名. Each cell must hold a string, because calling Trim on Nothing throws
            ' and ends the run through the Catch.
            Dim a従前更新用会計名 As String
            Dim b従前更新用会計名 As String
            Dim c従前更新用会計名 As String
            Dim d従前更新用会計名 As String
            Dim e従前更新用会計名 As String
            Dim f従前更新用会計名 As String
            Dim g従前更新用会計名 As String
            ' String array for the REC=05 record that shares this record's NENDO, TCD and HCD. The
            ' code reads indexes 0 to 61, so a shorter array or Nothing raises an exception that
            ' the Catch rethrows.
            Dim aREC05データ() As String
            ' Municipal-side account codes for slots 1 to 7, taken from aREC05データ at indexes 12,
            ' 19, 26, 33, 40, 47 and 54, seven apart like the prefecture slots.
            Dim a市町村会計名 As String
            Dim b市町村会計名 As String
            Dim c市町村会計名 As String
            Dim d市町村会計名 As String
            Dim e市町村会計名 As String
            Dim f市町村会計名 As String
            Dim g市町村会計名 As String
            ' REC=06 array for the same three keys; indexes 0 to 18 are read.
            Dim aREC06データ() As String
            ' Holds the return value of dbj.ExecuteSql5. Only the UPDATE's value is tested, and
            ' that test decides whether the INSERT runs.
            Dim aRet As Integer

            'ＤＢ処理
            For ix = 0 To JISYFDW2.GetLength(1) - 1
                ' The loop stops at the first record whose year cell is Nothing or empty, so no
                ' record after such a gap is processed.
                If JISYFDW2(0, ix) Is Nothing OrElse JISYFDW2(0, ix) = "" Then
                    Exit For
                End If
                ' Treats the year cell as an offset from 2000 and fixes the date at January 1. A
                ' cell of "23" gives Val 23, then 2023, then "20230101". Val stops at the first
                ' non-numeric character, so "23a" gives the same result, and a cell such as "abc"
                ' gives "20000101".
                a履行年月 = (Val(JISYFDW2(0, ix)) + 2000).ToString("0000") & "0101"
                a作成年月日 = Date.Parse(a履行年月.Substring(0, 4) & "/" & a履行年月.Substring(4, 2) & "/" & a履行年月.Substring(6, 2))

                ' A record is copied only when column 7 is "Y06031", column 3 is "04" and its date
                ' text lies between the two bounds. The bound tests compare strings, not dates, so
                ' the caller's bounds must use the same text format as a作成年月日 for the test to
                ' follow date order.
                If (JISYFDW2(7, ix) = "Y06031" And JISYFDW2(3, ix) = "04" And a作成年月日 >= g開始年度 And a作成年月日 <= g終了年度) Then
                    ' The written TCD and the key use the caller's prefecture number. The record's
                    ' own column 1 is used only to find the related REC rows.
                    a市町村コード = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The branch is fixed at "00", which gives 00 in both the key and DIV.
                    a枝番 = "00"
                    ' Key layout is a four-digit year, six zeros, the prefecture number as given,
                    ' the HCD padded to three digits and the two-digit branch. Year 2023,
                    ' prefecture "13" and HCD cell "5" give "2023" & "000000" & "13" & "005" &
                    ' "00" = "20230000001300500". The prefecture number is not padded, so its
                    ' length changes the key length.
                    aCHKKEY = Date.Parse(a作成年月日).ToString("yyyy") & "000000" & a市町村コード & Val(JISYFDW2(2, ix)).ToString("000") & Integer.Parse(a枝番).ToString("00")

                    ' Slots 1 to 4 are read before the ワーク有 test. Each slot spans seven columns:
                    ' the account code first, then six numeric cells.
                    a従前更新用会計名 = JISYFDW2(20, ix)
                    b従前更新用会計名 = JISYFDW2(27, ix)
                    c従前更新用会計名 = JISYFDW2(34, ix)
                    d従前更新用会計名 = JISYFDW2(41, ix)

                    ' The remaining work, both REC fetches and the write, happens only when ワーク有
                    ' returns True. It is called for this record's HCD against 保険者マスタ, with a
                    ' filter on the caller's prefecture number and SEL=1. Otherwise the record is
                    ' skipped and nothing is written for it.
                    If ワーク有(JISYFDW2(2, ix), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
                        ' Slots 5 to 7 are read only inside this branch, which is the only place
                        ' they are used.
                        e従前更新用会計名 = JISYFDW2(48, ix)
                        f従前更新用会計名 = JISYFDW2(55, ix)
                        g従前更新用会計名 = JISYFDW2(62, ix)

                        ' Fetches the REC=05 companion of this record by matching NENDO, TCD and
                        ' HCD against the record's raw cells 0, 1 and 2. Those values go into the
                        ' filter text unquoted and untrimmed, exactly as stored.
                        aREC05データ = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06031 AND REC=05 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), ix + 1)
                        ' Municipal slot codes sit at index 12 and every seventh index after it.
                        ' Index 12 + 7k holds the code, and the next six indexes hold that slot's
                        ' numbers.
                        a市町村会計名 = aREC05データ(12)
                        b市町村会計名 = aREC05データ(19)
                        c市町村会計名 = aREC05データ(26)
                        d市町村会計名 = aREC05データ(33)
                        e市町村会計名 = aREC05データ(40)
                        f市町村会計名 = aREC05データ(47)
                        g市町村会計名 = aREC05データ(54)

                        ' REC=06 companion with the same three keys; it feeds J4201 to J5220. If
                        ' either fetch yields Nothing, indexing it throws and the Catch rethrows,
                        ' which ends the whole run.
                        aREC06データ = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06031 AND REC=06 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), ix + 1)

                        ' Each qualifying record builds its own UPDATE, starting from an empty
                        ' string.
                        aSQL = ""
                        aSQL = aSQL & "UPDATE " & "JISY07032"

                        aSQL = aSQL & "   SET "
                        ' NENDO receives the culture-formatted January 1 date text of the record's
                        ' year, in quotes.
                        aSQL = aSQL & "NENDO = '" & a作成年月日 & "'"                               '履行年月
                        ' TUKI is written as null on both the UPDATE and the INSERT path; only the
                        ' year-level date is kept.
                        aSQL = aSQL & ",TUKI = null"                                                '履行月
                        ' The caller's prefecture number goes into the statement unquoted.
                        aSQL = aSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                                   '都道府県コード
                        ' HCD is written as a three-digit numeric literal, so a cell of "5"
                        ' becomes 005.
                        aSQL = aSQL & ",HCD = " & Val(JISYFDW2(2, ix)).ToString("000")              '保険者コード
                        ' DIV is the literal 00 without quotes, the same branch value used in the
                        ' key.
                        aSQL = aSQL & ",DIV = " & "00"

                        ' CHKKEY is set to the same key that the WHERE clause matches, so the
                        ' matched row keeps its key.
                        aSQL = aSQL & ",CHKKEY = '" & SqlLiteralText(aCHKKEY) & "'"
                        ' J1191 comes from the DATA75 field of the REC=01 record with the same
                        ' NENDO, TCD and HCD. Val turns non-numeric text into 0, so the statement
                        ' always receives a number here.
                        aSQL = aSQL & ",J1191 = " & Val(ワーク参照2("JISYFDW2", "DATA75", "様式=Y06031 AND REC=01 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), 1))    ' JIS一般会計１１款３項１目２２　計
                        ' J2191 is read the same way, from DATA08 of the REC=03 record.
                        aSQL = aSQL & ",J2191 = " & Val(ワーク参照2("JISYFDW2", "DATA08", "様式=Y06031 AND REC=03 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), 1))    ' JIS公営企業会計５１款２項１目１９　計
                        ' Numeric cells pass through Val, which always returns a Double, so blank
                        ' or non-numeric cells are written as 0 and never as empty text.
                        aSQL = aSQL & ",J3021 = " & Val(JISYFDW2(18, ix))        ' 一時借入金の現在額その１総額
                        aSQL = aSQL & ",J3031 = " & Val(JISYFDW2(19, ix))        ' 一時借入金の現在額その１他会計借入

                        ' Prefecture slot 1: the stored code text from column 20 goes into J300101
                        ' unchanged.
                        aSQL = aSQL & ",J300101 = '" & SqlLiteralText(JISYFDW2(20, ix)) & "'"       '  会計名（都道府県１）
                        ' Splits the same code into two-character parts with 1-based Mid, so
                        ' "010203" gives "01", "02" and "03" for J300201, J300301 and J300401. A
                        ' blank code gives three empty strings, and a code shorter than six
                        ' characters gives short or empty parts. Mid works on the untrimmed value,
                        ' so a leading space shifts every part.
                        aSQL = aSQL & ",J300201 = '" & SqlLiteralText(If(a従前更新用会計名.Trim <> "", Mid(a従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県１）
                        aSQL = aSQL & ",J300301 = '" & SqlLiteralText(If(a従前更新用会計名.Trim <> "", Mid(a従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県１）
                        ' The third part, characters 5 and 6, is the last piece taken; any
                        ' characters after the sixth are not split out.
                        aSQL = aSQL & ",J300401 = '" & SqlLiteralText(If(a従前更新用会計名.Trim <> "", Mid(a従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県１）
                        ' a履行年月 always holds eight characters here, so whether the description is
                        ' looked up depends only on the slot code being non-blank.
                        If a履行年月.Trim <> "" And a従前更新用会計名.Trim <> "" Then
                            ' Looks up 中名称 in 附表事業名 for this date text and 区分=2, matching CD
                            ' against the trimmed code. The split above uses the untrimmed code.
                            aSQL = aSQL & ",J304001 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(a従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県１）
                        Else
                            ' A blank code stores an empty description and skips the Refer call.
                            aSQL = aSQL & ",J304001 = ''"
                        End If
                        ' The six numeric cells after the code, columns 21 to 26, fill J304101,
                        ' J304201, J304401, J304501, J304701 and J304801 in that order. No J3043
                        ' or J3046 column is written.
                        aSQL = aSQL & ",J304101 = " & Val(JISYFDW2(21, ix))       ' 償還回数（都道府県１）
                        aSQL = aSQL & ",J304201 = " & Val(JISYFDW2(22, ix))       ' 償還猶予回数（都道府県１）
                        ' This is the only scaled cell of the slot, so a cell of 250000 is written
                        ' as 2.5. The Double result becomes statement text through the current
                        ' culture's number format.
                        aSQL = aSQL & ",J304401 = " & Val(JISYFDW2(23, ix)) / 100000       ' 都道府県・市町村償還金（都道府県１）
                        aSQL = aSQL & ",J304501 = " & Val(JISYFDW2(24, ix))       ' 一時借入金利（都道府県１）
                        aSQL = aSQL & ",J304701 = " & Val(JISYFDW2(25, ix))       ' １３と１４の額の差引残額（都道府県１）
                        aSQL = aSQL & ",J304801 = " & Val(JISYFDW2(26, ix))       ' ２２の額に対する国庫補助額（都道府県１）

                        ' Slot 2 repeats slot 1 seven columns later: code in column 27, numbers in
                        ' columns 28 to 33.
                        aSQL = aSQL & ",J300102 = '" & SqlLiteralText(JISYFDW2(27, ix)) & "'"       '  会計名（都道府県２）
                        aSQL = aSQL & ",J300202 = '" & SqlLiteralText(If(b従前更新用会計名.Trim <> "", Mid(b従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県２）
                        aSQL = aSQL & ",J300302 = '" & SqlLiteralText(If(b従前更新用会計名.Trim <> "", Mid(b従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県２）
                        aSQL = aSQL & ",J300402 = '" & SqlLiteralText(If(b従前更新用会計名.Trim <> "", Mid(b従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県２）
                        ' Same non-blank rule for the slot 2 description, using the trimmed code.
                        If a履行年月.Trim <> "" And b従前更新用会計名.Trim <> "" Then
                            aSQL = aSQL & ",J304002 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(b従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県２）
                        Else
                            aSQL = aSQL & ",J304002 = ''"
                        End If
                        aSQL = aSQL & ",J304102 = " & Val(JISYFDW2(28, ix))       ' 償還回数（都道府県２）
                        aSQL = aSQL & ",J304202 = " & Val(JISYFDW2(29, ix))       ' 償還猶予回数（都道府県２）
                        ' Column 30 is slot 2's scaled cell, divided by 100000 like column 23.
                        aSQL = aSQL & ",J304402 = " & Val(JISYFDW2(30, ix)) / 100000       ' 都道府県・市町村償還金（都道府県２）
                        aSQL = aSQL & ",J304502 = " & Val(JISYFDW2(31, ix))       ' 一時借入金利（都道府県２）
                        aSQL = aSQL & ",J304702 = " & Val(JISYFDW2(32, ix))       ' １３と１４の額の差引残額（都道府県２）
                        aSQL = aSQL & ",J304802 = " & Val(JISYFDW2(33, ix))       ' ２２の額に対する国庫補助額（都道府県２）

                        ' Slot 3: code in column 34, numbers in columns 35 to 40.
                        aSQL = aSQL & ",J300103 = '" & SqlLiteralText(JISYFDW2(34, ix)) & "'"       '  会計名（都道府県３）
                        aSQL = aSQL & ",J300203 = '" & SqlLiteralText(If(c従前更新用会計名.Trim <> "", Mid(c従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県３）
                        aSQL = aSQL & ",J300303 = '" & SqlLiteralText(If(c従前更新用会計名.Trim <> "", Mid(c従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県３）
                        aSQL = aSQL & ",J300403 = '" & SqlLiteralText(If(c従前更新用会計名.Trim <> "", Mid(c従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県３）
                        If a履行年月.Trim <> "" And c従前更新用会計名.Trim <> "" Then
                            aSQL = aSQL & ",J304003 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(c従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県３）
                        Else
                            aSQL = aSQL & ",J304003 = ''"
                        End If
                        aSQL = aSQL & ",J304103 = " & Val(JISYFDW2(35, ix))       ' 償還回数（都道府県３）
                        aSQL = aSQL & ",J304203 = " & Val(JISYFDW2(36, ix))       ' 償還猶予回数（都道府県３）
                        ' Column 37 is slot 3's scaled cell.
                        aSQL = aSQL & ",J304403 = " & Val(JISYFDW2(37, ix)) / 100000       ' 都道府県・市町村償還金（都道府県３）
                        aSQL = aSQL & ",J304503 = " & Val(JISYFDW2(38, ix))       ' 一時借入金利（都道府県３）
                        aSQL = aSQL & ",J304703 = " & Val(JISYFDW2(39, ix))       ' １３と１４の額の差引残額（都道府県３）
                        aSQL = aSQL & ",J304803 = " & Val(JISYFDW2(40, ix))       ' ２２の額に対する国庫補助額（都道府県３）

                        ' Slot 4: code in column 41, numbers in columns 42 to 47.
                        aSQL = aSQL & ",J300104 = '" & SqlLiteralText(JISYFDW2(41, ix)) & "'"       '  会計名（都道府県４）
                        aSQL = aSQL & ",J300204 = '" & SqlLiteralText(If(d従前更新用会計名.Trim <> "", Mid(d従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県４）
                        aSQL = aSQL & ",J300304 = '" & SqlLiteralText(If(d従前更新用会計名.Trim <> "", Mid(d従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県４）
                        aSQL = aSQL & ",J300404 = '" & SqlLiteralText(If(d従前更新用会計名.Trim <> "", Mid(d従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県４）
                        If a履行年月.Trim <> "" And d従前更新用会計名.Trim <> "" Then
                            aSQL = aSQL & ",J304004 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(d従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県４）
                        Else
                            aSQL = aSQL & ",J304004 = ''"
                        End If
                        aSQL = aSQL & ",J304104 = " & Val(JISYFDW2(42, ix))       ' 償還回数（都道府県４）
                        aSQL = aSQL & ",J304204 = " & Val(JISYFDW2(43, ix))       ' 償還猶予回数（都道府県４）
                        ' Column 44 is slot 4's scaled cell.
                        aSQL = aSQL & ",J304404 = " & Val(JISYFDW2(44, ix)) / 100000       ' 都道府県・市町村償還金（都道府県４）
                        aSQL = aSQL & ",J304504 = " & Val(JISYFDW2(45, ix))       ' 一時借入金利（都道府県４）
                        aSQL = aSQL & ",J304704 = " & Val(JISYFDW2(46, ix))       ' １３と１４の額の差引残額（都道府県４）
                        aSQL = aSQL & ",J304804 = " & Val(JISYFDW2(47, ix))       ' ２２の額に対する国庫補助額（都道府県４）

                        ' Slot 5: code in column 48, numbers in columns 49 to 54. The code for
                        ' slot n sits at column 20 + 7 × (n − 1), so for n = 5 that is 20 + 28 =
                        ' 48.
                        aSQL = aSQL & ",J300105 = '" & SqlLiteralText(JISYFDW2(48, ix)) & "'"       '  会計名（都道府県５）
                        aSQL = aSQL & ",J300205 = '" & SqlLiteralText(If(e従前更新用会計名.Trim <> "", Mid(e従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県５）
                        aSQL = aSQL & ",J300305 = '" & SqlLiteralText(If(e従前更新用会計名.Trim <> "", Mid(e従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県５）
                        aSQL = aSQL & ",J300405 = '" & SqlLiteralText(If(e従前更新用会計名.Trim <> "", Mid(e従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県５）
                        If a履行年月.Trim <> "" And e従前更新用会計名.Trim <> "" Then
                            aSQL = aSQL & ",J304005 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(e従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県５）
                        Else
                            aSQL = aSQL & ",J304005 = ''"
                        End If
                        aSQL = aSQL & ",J304105 = " & Val(JISYFDW2(49, ix))       ' 償還回数（都道府県５）
                        aSQL = aSQL & ",J304205 = " & Val(JISYFDW2(50, ix))       ' 償還猶予回数（都道府県５）
                        ' Column 51 is slot 5's scaled cell.
                        aSQL = aSQL & ",J304405 = " & Val(JISYFDW2(51, ix)) / 100000       ' 都道府県・市町村償還金（都道府県５）
                        aSQL = aSQL & ",J304505 = " & Val(JISYFDW2(52, ix))       ' 一時借入金利（都道府県５）
                        aSQL = aSQL & ",J304705 = " & Val(JISYFDW2(53, ix))       ' １３と１４の額の差引残額（都道府県５）
                        aSQL = aSQL & ",J304805 = " & Val(JISYFDW2(54, ix))       ' ２２の額に対する国庫補助額（都道府県５）

                        ' Slot 6: code in column 55, numbers in columns 56 to 61.
                        aSQL = aSQL & ",J300106 = '" & SqlLiteralText(JISYFDW2(55, ix)) & "'"       '  会計名（都道府県６）
                        aSQL = aSQL & ",J300206 = '" & SqlLiteralText(If(f従前更新用会計名.Trim <> "", Mid(f従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県６）
                        aSQL = aSQL & ",J300306 = '" & SqlLiteralText(If(f従前更新用会計名.Trim <> "", Mid(f従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県６）
                        aSQL = aSQL & ",J300406 = '" & SqlLiteralText(If(f従前更新用会計名.Trim <> "", Mid(f従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県６）
                        If a履行年月.Trim <> "" And f従前更新用会計名.Trim <> "" Then
                            aSQL = aSQL & ",J304006 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(f従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県６）
                        Else
                            aSQL = aSQL & ",J304006 = ''"
                        End If
                        aSQL = aSQL & ",J304106 = " & Val(JISYFDW2(56, ix))       ' 償還回数（都道府県６）
                        aSQL = aSQL & ",J304206 = " & Val(JISYFDW2(57, ix))       ' 償還猶予回数（都道府県６）
                        ' Column 58 is slot 6's scaled cell.
                        aSQL = aSQL & ",J304406 = " & Val(JISYFDW2(58, ix)) / 100000       ' 都道府県・市町村償還金（都道府県６）
                        aSQL = aSQL & ",J304506 = " & Val(JISYFDW2(59, ix))       ' 一時借入金利（都道府県６）
                        aSQL = aSQL & ",J304706 = " & Val(JISYFDW2(60, ix))       ' １３と１４の額の差引残額（都道府県６）
                        aSQL = aSQL & ",J304806 = " & Val(JISYFDW2(61, ix))       ' ２２の額に対する国庫補助額（都道府県６）

                        ' Slot 7: code in column 62, numbers in columns 63 to 68; column 68 is the
                        ' last slot cell.
                        aSQL = aSQL & ",J300107 = '" & SqlLiteralText(JISYFDW2(62, ix)) & "'"       '  会計名（都道府県７）
                        aSQL = aSQL & ",J300207 = '" & SqlLiteralText(If(g従前更新用会計名.Trim <> "", Mid(g従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県７）
                        aSQL = aSQL & ",J300307 = '" & SqlLiteralText(If(g従前更新用会計名.Trim <> "", Mid(g従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県７）
                        aSQL = aSQL & ",J300407 = '" & SqlLiteralText(If(g従前更新用会計名.Trim <> "", Mid(g従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県７）
                        If a履行年月.Trim <> "" And g従前更新用会計名.Trim <> "" Then
                            aSQL = aSQL & ",J304007 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(g従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県７）
                        Else
                            aSQL = aSQL & ",J304007 = ''"
                        End If
                        aSQL = aSQL & ",J304107 = " & Val(JISYFDW2(63, ix))       ' 償還回数（都道府県７）
                        aSQL = aSQL & ",J304207 = " & Val(JISYFDW2(64, ix))       ' 償還猶予回数（都道府県７）
                        ' Column 65 is slot 7's scaled cell.
                        aSQL = aSQL & ",J304407 = " & Val(JISYFDW2(65, ix)) / 100000       ' 都道府県・市町村償還金（都道府県７）
                        aSQL = aSQL & ",J304507 = " & Val(JISYFDW2(66, ix))       ' 一時借入金利（都道府県７）
                        aSQL = aSQL & ",J304707 = " & Val(JISYFDW2(67, ix))       ' １３と１４の額の差引残額（都道府県７）
                        aSQL = aSQL & ",J304807 = " & Val(JISYFDW2(68, ix))       ' ２２の額に対する国庫補助額（都道府県７）

                        ' Column 69, just past the seventh slot, is the last record cell that is
                        ' written.
                        aSQL = aSQL & ",J3191 = " & Val(JISYFDW2(69, ix))

                        ' The prefecture totals come from REC=05 indexes 0 to 9, in the order
                        ' J3201, J3202, J3205, J3207, J3208, J3211, J3212, J3215, J3217 and J3218.
                        aSQL = aSQL & ",J3201 = " & Val(aREC05データ(0))
                        aSQL = aSQL & ",J3202 = " & Val(aREC05データ(1))
                        aSQL = aSQL & ",J3205 = " & Val(aREC05データ(2))
                        aSQL = aSQL & ",J3207 = " & Val(aREC05データ(3))
                        aSQL = aSQL & ",J3208 = " & Val(aREC05データ(4))
                        aSQL = aSQL & ",J3211 = " & Val(aREC05データ(5))
                        aSQL = aSQL & ",J3212 = " & Val(aREC05データ(6))
                        aSQL = aSQL & ",J3215 = " & Val(aREC05データ(7))
                        aSQL = aSQL & ",J3217 = " & Val(aREC05データ(8))
                        aSQL = aSQL & ",J3218 = " & Val(aREC05データ(9))

                        ' Indexes 10 and 11 fill J4021 and J4031, the municipal counterparts of
                        ' J3021 and J3031, which came from cells 18 and 19.
                        aSQL = aSQL & ",J4021 = " & Val(aREC05データ(10))
                        aSQL = aSQL & ",J4031 = " & Val(aREC05データ(11))

                        ' Municipal slot 1 mirrors the prefecture slots: code at index 12, then
                        ' the split parts and the description, then six numbers at indexes 13 to
                        ' 18.
                        aSQL = aSQL & ",J400101 = '" & SqlLiteralText(aREC05データ(12)) & "'"
                        ' Same split rule as on the prefecture side: characters 1–2, 3–4 and 5–6
                        ' of the untrimmed code, or empty strings when the code is blank.
                        aSQL = aSQL & ",J400201 = '" & SqlLiteralText(If(a市町村会計名.Trim <> "", Mid(a市町村会計名, 1, 2), "")) & "'"
                        aSQL = aSQL & ",J400301 = '" & SqlLiteralText(If(a市町村会計名.Trim <> "", Mid(a市町村会計名, 3, 2), "")) & "'"
                        aSQL = aSQL & ",J400401 = '" & SqlLiteralText(If(a市町村会計名.Trim <> "", Mid(a市町村会計名, 5, 2), "")) & "'"
                        ' The description lookup runs only for a non-blank municipal code, with
                        ' the trimmed code in the filter.
                        If a履行年月.Trim <> "" And a市町村会計名.Trim <> "" Then
                            aSQL = aSQL & ",J404001 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(a市町村会計名.Trim) & "'")) & "'"
                        Else
                            aSQL = aSQL & ",J404001 = ''"
                        End If
                        aSQL = aSQL & ",J404101 = " & Val(aREC05データ(13))
                        aSQL = aSQL & ",J404201 = " & Val(aREC05データ(14))
                        ' Index 15, the third number of the slot, is divided by 100000 like
                        ' prefecture cell 23.
                        aSQL = aSQL & ",J404401 = " & Val(aREC05データ(15)) / 100000
                        aSQL = aSQL & ",J404501 = " & Val(aREC05データ(16))
                        aSQL = aSQL & ",J404701 = " & Val(aREC05データ(17))
                        aSQL = aSQL & ",J404801 = " & Val(aREC05データ(18))

                        ' Municipal slot 2: code at index 19, numbers at 20 to 25.
                        aSQL = aSQL & ",J400102 = '" & SqlLiteralText(aREC05データ(19)) & "'"
                        aSQL = aSQL & ",J400202 = '" & SqlLiteralText(If(b市町村会計名.Trim <> "", Mid(b市町村会計名, 1, 2), "")) & "'"
                        aSQL = aSQL & ",J400302 = '" & SqlLiteralText(If(b市町村会計名.Trim <> "", Mid(b市町村会計名, 3, 2), "")) & "'"
                        aSQL = aSQL & ",J400402 = '" & SqlLiteralText(If(b市町村会計名.Trim <> "", Mid(b市町村会計名, 5, 2), "")) & "'"
                        If a履行年月.Trim <> "" And b市町村会計名.Trim <> "" Then
                            aSQL = aSQL & ",J404002 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(b市町村会計名.Trim) & "'")) & "'"
                        Else
                            aSQL = aSQL & ",J404002 = ''"
                        End If
                        aSQL = aSQL & ",J404102 = " & Val(aREC05データ(20))
                        aSQL = aSQL & ",J404202 = " & Val(aREC05データ(21))
                        ' Index 22 is slot 2's scaled value.
                        aSQL = aSQL & ",J404402 = " & Val(aREC05データ(22)) / 100000
                        aSQL = aSQL & ",J404502 = " & Val(aREC05データ(23))
                        aSQL = aSQL & ",J404702 = " & Val(aREC05データ(24))
                        aSQL = aSQL & ",J404802 = " & Val(aREC05データ(25))

                        ' Municipal slot 3: code at index 26, numbers at 27 to 32, scaled index
                        ' 29.
                        aSQL = aSQL & ",J400103 = '" & SqlLiteralText(aREC05データ(26)) & "'"
                        aSQL = aSQL & ",J400203 = '" & SqlLiteralText(If(c市町村会計名.Trim <> "", Mid(c市町村会計名, 1, 2), "")) & "'"
                        aSQL = aSQL & ",J400303 = '" & SqlLiteralText(If(c市町村会計名.Trim <> "", Mid(c市町村会計名, 3, 2), "")) & "'"
                        aSQL = aSQL & ",J400403 = '" & SqlLiteralText(If(c市町村会計名.Trim <> "", Mid(c市町村会計名, 5, 2), "")) & "'"
                        If a履行年月.Trim <> "" And c市町村会計名.Trim <> "" Then
                            aSQL = aSQL & ",J404003 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(c市町村会計名.Trim) & "'")) & "'"
                        Else
                            aSQL = aSQL & ",J404003 = ''"
                        End If
                        aSQL = aSQL & ",J404103 = " & Val(aREC05データ(27))
                        aSQL = aSQL & ",J404203 = " & Val(aREC05データ(28))
                        aSQL = aSQL & ",J404403 = " & Val(aREC05データ(29)) / 100000
                        aSQL = aSQL & ",J404503 = " & Val(aREC05データ(30))
                        aSQL = aSQL & ",J404703 = " & Val(aREC05データ(31))
                        aSQL = aSQL & ",J404803 = " & Val(aREC05データ(32))

                        ' Municipal slot 4: code at index 33, numbers at 34 to 39, scaled index
                        ' 36.
                        aSQL = aSQL & ",J400104 = '" & SqlLiteralText(aREC05データ(33)) & "'"
                        aSQL = aSQL & ",J400204 = '" & SqlLiteralText(If(d市町村会計名.Trim <> "", Mid(d市町村会計名, 1, 2), "")) & "'"
                        aSQL = aSQL & ",J400304 = '" & SqlLiteralText(If(d市町村会計名.Trim <> "", Mid(d市町村会計名, 3, 2), "")) & "'"
                        aSQL = aSQL & ",J400404 = '" & SqlLiteralText(If(d市町村会計名.Trim <> "", Mid(d市町村会計名, 5, 2), "")) & "'"
                        If a履行年月.Trim <> "" And d市町村会計名.Trim <> "" Then
                            aSQL = aSQL & ",J404004 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(d市町村会計名.Trim) & "'")) & "'"
                        Else
                            aSQL = aSQL & ",J404004 = ''"
                        End If
                        aSQL = aSQL & ",J404104 = " & Val(aREC05データ(34))
                        aSQL = aSQL & ",J404204 = " & Val(aREC05データ(35))
                        aSQL = aSQL & ",J404404 = " & Val(aREC05データ(36)) / 100000
                        aSQL = aSQL & ",J404504 = " & Val(aREC05データ(37))
                        aSQL = aSQL & ",J404704 = " & Val(aREC05データ(38))
                        aSQL = aSQL & ",J404804 = " & Val(aREC05データ(39))

                        ' Municipal slot 5: code at index 40, numbers at 41 to 46, scaled index
                        ' 43.
                        aSQL = aSQL & ",J400105 = '" & SqlLiteralText(aREC05データ(40)) & "'"
                        aSQL = aSQL & ",J400205 = '" & SqlLiteralText(If(e市町村会計名.Trim <> "", Mid(e市町村会計名, 1, 2), "")) & "'"
                        aSQL = aSQL & ",J400305 = '" & SqlLiteralText(If(e市町村会計名.Trim <> "", Mid(e市町村会計名, 3, 2), "")) & "'"
                        aSQL = aSQL & ",J400405 = '" & SqlLiteralText(If(e市町村会計名.Trim <> "", Mid(e市町村会計名, 5, 2), "")) & "'"
                        If a履行年月.Trim <> "" And e市町村会計名.Trim <> "" Then
                            aSQL = aSQL & ",J404005 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(e市町村会計名.Trim) & "'")) & "'"
                        Else
                            aSQL = aSQL & ",J404005 = ''"
                        End If
                        aSQL = aSQL & ",J404105 = " & Val(aREC05データ(41))
                        aSQL = aSQL & ",J404205 = " & Val(aREC05データ(42))
                        aSQL = aSQL & ",J404405 = " & Val(aREC05データ(43)) / 100000
                        aSQL = aSQL & ",J404505 = " & Val(aREC05データ(44))
                        aSQL = aSQL & ",J404705 = " & Val(aREC05データ(45))
                        aSQL = aSQL & ",J404805 = " & Val(aREC05データ(46))

                        ' Municipal slot 6: code at index 47, numbers at 48 to 53, scaled index
                        ' 50.
                        aSQL = aSQL & ",J400106 = '" & SqlLiteralText(aREC05データ(47)) & "'"
                        aSQL = aSQL & ",J400206 = '" & SqlLiteralText(If(f市町村会計名.Trim <> "", Mid(f市町村会計名, 1, 2), "")) & "'"
                        aSQL = aSQL & ",J400306 = '" & SqlLiteralText(If(f市町村会計名.Trim <> "", Mid(f市町村会計名, 3, 2), "")) & "'"
                        aSQL = aSQL & ",J400406 = '" & SqlLiteralText(If(f市町村会計名.Trim <> "", Mid(f市町村会計名, 5, 2), "")) & "'"
                        If a履行年月.Trim <> "" And f市町村会計名.Trim <> "" Then
                            aSQL = aSQL & ",J404006 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(f市町村会計名.Trim) & "'")) & "'"
                        Else
                            aSQL = aSQL & ",J404006 = ''"
                        End If
                        aSQL = aSQL & ",J404106 = " & Val(aREC05データ(48))
                        aSQL = aSQL & ",J404206 = " & Val(aREC05データ(49))
                        aSQL = aSQL & ",J404406 = " & Val(aREC05データ(50)) / 100000
                        aSQL = aSQL & ",J404506 = " & Val(aREC05データ(51))
                        aSQL = aSQL & ",J404706 = " & Val(aREC05データ(52))
                        aSQL = aSQL & ",J404806 = " & Val(aREC05データ(53))

                        ' Municipal slot 7: code at index 54, numbers at 55 to 60, scaled index
                        ' 57.
                        aSQL = aSQL & ",J400107 = '" & SqlLiteralText(aREC05データ(54)) & "'"
                        aSQL = aSQL & ",J400207 = '" & SqlLiteralText(If(g市町村会計名.Trim <> "", Mid(g市町村会計名, 1, 2), "")) & "'"
                        aSQL = aSQL & ",J400307 = '" & SqlLiteralText(If(g市町村会計名.Trim <> "", Mid(g市町村会計名, 3, 2), "")) & "'"
                        aSQL = aSQL & ",J400407 = '" & SqlLiteralText(If(g市町村会計名.Trim <> "", Mid(g市町村会計名, 5, 2), "")) & "'"
                        If a履行年月.Trim <> "" And g市町村会計名.Trim <> "" Then
                            aSQL = aSQL & ",J404007 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(g市町村会計名.Trim) & "'")) & "'"
                        Else
                            aSQL = aSQL & ",J404007 = ''"
                        End If
                        aSQL = aSQL & ",J404107 = " & Val(aREC05データ(55))
                        aSQL = aSQL & ",J404207 = " & Val(aREC05データ(56))
                        aSQL = aSQL & ",J404407 = " & Val(aREC05データ(57)) / 100000
                        aSQL = aSQL & ",J404507 = " & Val(aREC05データ(58))
                        aSQL = aSQL & ",J404707 = " & Val(aREC05データ(59))
                        aSQL = aSQL & ",J404807 = " & Val(aREC05データ(60))

                        ' Index 61 is the last REC=05 value read; it fills J4191, the municipal
                        ' counterpart of J3191.
                        aSQL = aSQL & ",J4191 = " & Val(aREC05データ(61))
                        ' The REC=06 values start here; indexes 0 to 9 fill J4201 to J4218 in the
                        ' same pattern as J3201 to J3218.
                        aSQL = aSQL & ",J4201 = " & Val(aREC06データ(0))
                        aSQL = aSQL & ",J4202 = " & Val(aREC06データ(1))
                        aSQL = aSQL & ",J4205 = " & Val(aREC06データ(2))
                        aSQL = aSQL & ",J4207 = " & Val(aREC06データ(3))
                        aSQL = aSQL & ",J4208 = " & Val(aREC06データ(4))
                        aSQL = aSQL & ",J4211 = " & Val(aREC06データ(5))
                        aSQL = aSQL & ",J4212 = " & Val(aREC06データ(6))
                        aSQL = aSQL & ",J4215 = " & Val(aREC06データ(7))
                        aSQL = aSQL & ",J4217 = " & Val(aREC06データ(8))
                        aSQL = aSQL & ",J4218 = " & Val(aREC06データ(9))
                        ' Indexes 10 to 18 fill the J5 columns.
                        aSQL = aSQL & ",J5191 = " & Val(aREC06データ(10))
                        aSQL = aSQL & ",J5211 = " & Val(aREC06データ(11))
                        aSQL = aSQL & ",J5212 = " & Val(aREC06データ(12))
                        ' Three REC=06 values, at indexes 13, 16 and 18, are divided by 1000
                        ' rather than 100000, so a value of 1500 is written as 1.5.
                        aSQL = aSQL & ",J5213 = " & Val(aREC06データ(13)) / 1000
                        aSQL = aSQL & ",J5215 = " & Val(aREC06データ(14))
                        aSQL = aSQL & ",J5217 = " & Val(aREC06データ(15))
                        aSQL = aSQL & ",J5218 = " & Val(aREC06データ(16)) / 1000
                        aSQL = aSQL & ",J5219 = " & Val(aREC06データ(17))
                        ' Index 18 is the last REC=06 value read.
                        aSQL = aSQL & ",J5220 = " & Val(aREC06データ(18)) / 1000

                        ' SEL is set to 0 on every row this method writes, on both the UPDATE and
                        ' the INSERT path.
                        aSQL = aSQL & ",SEL = " & "0"
                        ' CDATE receives today's date as text in quotes, formatted by the current
                        ' culture.
                        aSQL = aSQL & ",CDATE = '" & DateTime.Today & "'"

                        ' The WHERE clause matches on CHKKEY alone, so the key built above decides
                        ' which existing row is overwritten; every row that carries that key is
                        ' updated.
                        aSQL = aSQL & " WHERE "
                        aSQL = aSQL & "CHKKEY = '" & SqlLiteralText(aCHKKEY) & "'"

                        ' A result of zero or less is treated as "no matching row", and control
                        ' falls through to the INSERT.
                        aRet = dbj.ExecuteSql5(aSQL)
                        If aRet <= 0 Then
                            aSQL = ""
                            ' The INSERT column list follows the same order as the UPDATE's SET
                            ' list, and the VALUES below must match it one for one. Adding or
                            ' moving a column means changing all three places.
                            aSQL = aSQL & "Insert Into JISY07032"
                            aSQL = aSQL & "  ("
                            aSQL = aSQL & "NENDO"                                                       '履行年月
                            aSQL = aSQL & ",TUKI"                                                       '履行月
                            aSQL = aSQL & ",TCD"                                                        '都道府県コード
                            aSQL = aSQL & ",HCD"                                                        '保険者コード
                            aSQL = aSQL & ",DIV"
                            aSQL = aSQL & ",CHKKEY"                                                     ' CHKKEY
                            aSQL = aSQL & ",J1191"                                                      ' JIS一般会計１１款３項１目２２　計
                            aSQL = aSQL & ",J2191"                                                      ' JIS公営企業会計５１款２項１目１９　計
                            aSQL = aSQL & ",J3021"                                                      ' 一時借入金の現在額その１総額
                            aSQL = aSQL & ",J3031"                                                      ' 一時借入金の現在額その１他会計借入
                            aSQL = aSQL & ",J300101"                                                    '  会計名（都道府県１）
                            aSQL = aSQL & ",J300201"                                                    '  会計名通知識別（都道府県１）
                            aSQL = aSQL & ",J300301"                                                    '  会計名通知枝番（都道府県１）
                            aSQL = aSQL & ",J300401"                                                    '  会計名組織（都道府県１）
                            aSQL = aSQL & ",J304001"                                                    ' 会計名（取得時）（都道府県１）
                            aSQL = aSQL & ",J304101"                                                    ' 償還回数（都道府県１）
                            aSQL = aSQL & ",J304201"                                                    ' 償還猶予回数（都道府県１）
                            aSQL = aSQL & ",J304401"                                                    ' 都道府県・市町村償還金（都道府県１）
                            aSQL = aSQL & ",J304501"                                                    ' 一時借入金利（都道府県１）
                            aSQL = aSQL & ",J304701"                                                    ' １３と１４の額の差引残額（都道府県１）
                            aSQL = aSQL & ",J304801"                                                    ' ２２の額に対する国庫補助額（都道府県１）
                            aSQL = aSQL & ",J300102"                                                    '  会計名（都道府県２）
                            aSQL = aSQL & ",J300202"                                                    '  会計名通知識別（都道府県２）
                            aSQL = aSQL & ",J300302"                                                    '  会計名通知枝番（都道府県２）
                            aSQL = aSQL & ",J300402"                                                    '  会計名組織（都道府県２）
                            aSQL = aSQL & ",J304002"                                                    ' 会計名（取得時）（都道府県２）
                            aSQL = aSQL & ",J304102"                                                    ' 償還回数（都道府県２）
                            aSQL = aSQL & ",J304202"                                                    ' 償還猶予回数（都道府県２）
                            aSQL = aSQL & ",J304402"                                                    ' 都道府県・市町村償還金（都道府県２）
                            aSQL = aSQL & ",J304502"                                                    ' 一時借入金利（都道府県２）
                            aSQL = aSQL & ",J304702"                                                    ' １３と１４の額の差引残額（都道府県２）
                            aSQL = aSQL & ",J304802"                                                    ' ２２の額に対する国庫補助額（都道府県２）
                            aSQL = aSQL & ",J300103"                                                    '  会計名（都道府県３）
                            aSQL = aSQL & ",J300203"                                                    '  会計名通知識別（都道府県３）
                            aSQL = aSQL & ",J300303"                                                    '  会計名通知枝番（都道府県３）
                            aSQL = aSQL & ",J300403"                                                    '  会計名組織（都道府県３）
                            aSQL = aSQL & ",J304003"                                                    ' 会計名（取得時）（都道府県３）
                            aSQL = aSQL & ",J304103"                                                    ' 償還回数（都道府県３）
                            aSQL = aSQL & ",J304203"                                                    ' 償還猶予回数（都道府県３）
                            aSQL = aSQL & ",J304403"                                                    ' 都道府県・市町村償還金（都道府県３）
                            aSQL = aSQL & ",J304503"                                                    ' 一時借入金利（都道府県３）
                            aSQL = aSQL & ",J304703"                                                    ' １３と１４の額の差引残額（都道府県３）
                            aSQL = aSQL & ",J304803"                                                    ' ２２の額に対する国庫補助額（都道府県３）
                            aSQL = aSQL & ",J300104"                                                    '  会計名（都道府県４）
                            aSQL = aSQL & ",J300204"                                                    '  会計名通知識別（都道府県４）
                            aSQL = aSQL & ",J300304"                                                    '  会計名通知枝番（都道府県４）
                            aSQL = aSQL & ",J300404"                                                    '  会計名組織（都道府県４）
                            aSQL = aSQL & ",J304004"                                                    ' 会計名（取得時）（都道府県４）
                            aSQL = aSQL & ",J304104"                                                    ' 償還回数（都道府県４）
                            aSQL = aSQL & ",J304204"                                                    ' 償還猶予回数（都道府県４）
                            aSQL = aSQL & ",J304404"                                                    ' 都道府県・市町村償還金（都道府県４）
                            aSQL = aSQL & ",J304504"                                                    ' 一時借入金利（都道府県４）
                            aSQL = aSQL & ",J304704"                                                    ' １３と１４の額の差引残額（都道府県４）
                            aSQL = aSQL & ",J304804"                                                    ' ２２の額に対する国庫補助額（都道府県４）
                            aSQL = aSQL & ",J300105"                                                    '  会計名（都道府県５）
                            aSQL = aSQL & ",J300205"                                                    '  会計名通知識別（都道府県５）
                            aSQL = aSQL & ",J300305"                                                    '  会計名通知枝番（都道府県５）
                            aSQL = aSQL & ",J300405"                                                    '  会計名組織（都道府県５）
                            aSQL = aSQL & ",J304005"                                                    ' 会計名（取得時）（都道府県５）
                            aSQL = aSQL & ",J304105"                                                    ' 償還回数（都道府県５）
                            aSQL = aSQL & ",J304205"                                                    ' 償還猶予回数（都道府県５）
                            aSQL = aSQL & ",J304405"                                                    ' 都道府県・市町村償還金（都道府県５）
                            aSQL = aSQL & ",J304505"                                                    ' 一時借入金利（都道府県５）
                            aSQL = aSQL & ",J304705"                                                    ' １３と１４の額の差引残額（都道府県５）
                            aSQL = aSQL & ",J304805"                                                    ' ２２の額に対する国庫補助額（都道府県５）
                            aSQL = aSQL & ",J300106"                                                    '  会計名（都道府県６）
                            aSQL = aSQL & ",J300206"                                                    '  会計名通知識別（都道府県６）
                            aSQL = aSQL & ",J300306"                                                    '  会計名通知枝番（都道府県６）
                            aSQL = aSQL & ",J300406"                                                    '  会計名組織（都道府県６）
                            aSQL = aSQL & ",J304006"                                                    ' 会計名（取得時）（都道府県６）
                            aSQL = aSQL & ",J304106"                                                    ' 償還回数（都道府県６）
                            aSQL = aSQL & ",J304206"                                                    ' 償還猶予回数（都道府県６）
                            aSQL = aSQL & ",J304406"                                                    ' 都道府県・市町村償還金（都道府県６）
                            aSQL = aSQL & ",J304506"                                                    ' 一時借入金利（都道府県６）
                            aSQL = aSQL & ",J304706"                                                    ' １３と１４の額の差引残額（都道府県６）
                            aSQL = aSQL & ",J304806"                                                    ' ２２の額に対する国庫補助額（都道府県６）
                            aSQL = aSQL & ",J300107"                                                    '  会計名（都道府県７）
                            aSQL = aSQL & ",J300207"                                                    '  会計名通知識別（都道府県７）
                            aSQL = aSQL & ",J300307"                                                    '  会計名通知枝番（都道府県７）
                            aSQL = aSQL & ",J300407"                                                    '  会計名組織（都道府県７）
                            aSQL = aSQL & ",J304007"                                                    ' 会計名（取得時）（都道府県７）
                            aSQL = aSQL & ",J304107"                                                    ' 償還回数（都道府県７）
                            aSQL = aSQL & ",J304207"                                                    ' 償還猶予回数（都道府県７）
                            aSQL = aSQL & ",J304407"                                                    ' 都道府県・市町村償還金（都道府県７）
                            aSQL = aSQL & ",J304507"                                                    ' 一時借入金利（都道府県７）
                            aSQL = aSQL & ",J304707"                                                    ' １３と１４の額の差引残額（都道府県７）
                            aSQL = aSQL & ",J304807"                                                    ' ２２の額に対する国庫補助額（都道府県７）
                            ' From J3191 on, the list covers the prefecture total and then the
                            ' REC=05 fields.
                            aSQL = aSQL & ",J3191"
                            aSQL = aSQL & ",J3201"
                            aSQL = aSQL & ",J3202"
                            aSQL = aSQL & ",J3205"
                            aSQL = aSQL & ",J3207"
                            aSQL = aSQL & ",J3208"
                            aSQL = aSQL & ",J3211"
                            aSQL = aSQL & ",J3212"
                            aSQL = aSQL & ",J3215"
                            aSQL = aSQL & ",J3217"
                            aSQL = aSQL & ",J3218"
                            aSQL = aSQL & ",J4021"
                            aSQL = aSQL & ",J4031"
                            aSQL = aSQL & ",J400101"
                            aSQL = aSQL & ",J400201"
                            aSQL = aSQL & ",J400301"
                            aSQL = aSQL & ",J400401"
                            aSQL = aSQL & ",J404001"
                            aSQL = aSQL & ",J404101"
                            aSQL = aSQL & ",J404201"
                            aSQL = aSQL & ",J404401"
                            aSQL = aSQL & ",J404501"
                            aSQL = aSQL & ",J404701"
                            aSQL = aSQL & ",J404801"
                            aSQL = aSQL & ",J400102"
                            aSQL = aSQL & ",J400202"
                            aSQL = aSQL & ",J400302"
                            aSQL = aSQL & ",J400402"
                            aSQL = aSQL & ",J404002"
                            aSQL = aSQL & ",J404102"
                            aSQL = aSQL & ",J404202"
                            aSQL = aSQL & ",J404402"
                            aSQL = aSQL & ",J404502"
                            aSQL = aSQL & ",J404702"
                            aSQL = aSQL & ",J404802"
                            aSQL = aSQL & ",J400103"
                            aSQL = aSQL & ",J400203"
                            aSQL = aSQL & ",J400303"
                            aSQL = aSQL & ",J400403"
                            aSQL = aSQL & ",J404003"
                            aSQL = aSQL & ",J404103"
                            aSQL = aSQL & ",J404203"
                            aSQL = aSQL & ",J404403"
                            aSQL = aSQL & ",J404503"
                            aSQL = aSQL & ",J404703"
                            aSQL = aSQL & ",J404803"
                            aSQL = aSQL & ",J400104"
                            aSQL = aSQL & ",J400204"
                            aSQL = aSQL & ",J400304"
                            aSQL = aSQL & ",J400404"
                            aSQL = aSQL & ",J404004"
                            aSQL = aSQL & ",J404104"
                            aSQL = aSQL & ",J404204"
                            aSQL = aSQL & ",J404404"
                            aSQL = aSQL & ",J404504"
                            aSQL = aSQL & ",J404704"
                            aSQL = aSQL & ",J404804"
                            aSQL = aSQL & ",J400105"
                            aSQL = aSQL & ",J400205"
                            aSQL = aSQL & ",J400305"
                            aSQL = aSQL & ",J400405"
                            aSQL = aSQL & ",J404005"
                            aSQL = aSQL & ",J404105"
                            aSQL = aSQL & ",J404205"
                            aSQL = aSQL & ",J404405"
                            aSQL = aSQL & ",J404505"
                            aSQL = aSQL & ",J404705"
                            aSQL = aSQL & ",J404805"
                            aSQL = aSQL & ",J400106"
                            aSQL = aSQL & ",J400206"
                            aSQL = aSQL & ",J400306"
                            aSQL = aSQL & ",J400406"
                            aSQL = aSQL & ",J404006"
                            aSQL = aSQL & ",J404106"
                            aSQL = aSQL & ",J404206"
                            aSQL = aSQL & ",J404406"
                            aSQL = aSQL & ",J404506"
                            aSQL = aSQL & ",J404706"
                            aSQL = aSQL & ",J404806"
                            aSQL = aSQL & ",J400107"
                            aSQL = aSQL & ",J400207"
                            aSQL = aSQL & ",J400307"
                            aSQL = aSQL & ",J400407"
                            aSQL = aSQL & ",J404007"
                            aSQL = aSQL & ",J404107"
                            aSQL = aSQL & ",J404207"
                            aSQL = aSQL & ",J404407"
                            aSQL = aSQL & ",J404507"
                            aSQL = aSQL & ",J404707"
                            aSQL = aSQL & ",J404807"
                            ' From J4191 on, the values come from REC=05 index 61 and then from
                            ' the REC=06 array.
                            aSQL = aSQL & ",J4191"
                            aSQL = aSQL & ",J4201"
                            aSQL = aSQL & ",J4202"
                            aSQL = aSQL & ",J4205"
                            aSQL = aSQL & ",J4207"
                            aSQL = aSQL & ",J4208"
                            aSQL = aSQL & ",J4211"
                            aSQL = aSQL & ",J4212"
                            aSQL = aSQL & ",J4215"
                            aSQL = aSQL & ",J4217"
                            aSQL = aSQL & ",J4218"
                            aSQL = aSQL & ",J5191"
                            aSQL = aSQL & ",J5211"
                            aSQL = aSQL & ",J5212"
                            aSQL = aSQL & ",J5213"
                            aSQL = aSQL & ",J5215"
                            aSQL = aSQL & ",J5217"
                            aSQL = aSQL & ",J5218"
                            aSQL = aSQL & ",J5219"
                            aSQL = aSQL & ",J5220"
                            aSQL = aSQL & ",SEL"
                            aSQL = aSQL & ",CDATE"
                            ' The column list ends with SEL and CDATE, and the values list opens
                            ' here.
                            aSQL = aSQL & ") Values  ("


                            ' The values repeat the UPDATE's expressions in the same order,
                            ' starting with the date text for NENDO.
                            aSQL = aSQL & " '" & a作成年月日 & "'"                                      '履行年月
                            ' TUKI is inserted as null, as in the UPDATE.
                            aSQL = aSQL & ", null"                                                      '履行月
                            ' The prefecture number, the HCD and DIV are again unquoted, so "00"
                            ' is sent as the numeric literal 00.
                            aSQL = aSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                                          '都道府県コード
                            aSQL = aSQL & "," & Val(JISYFDW2(2, ix)).ToString("000")                    '保険者コード
                            aSQL = aSQL & "," & "00"                                                    '枝番

                            ' The new row stores the key that the next UPDATE over the same data
                            ' will match, so a second run updates this row instead of inserting
                            ' another.
                            aSQL = aSQL & ",'" & SqlLiteralText(aCHKKEY) & "'"

                            ' The two ワーク参照2 lookups are called again here rather than reused from
                            ' the UPDATE.
                            aSQL = aSQL & "," & Val(ワーク参照2("JISYFDW2", "DATA75", "様式=Y06031 AND REC=01 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), 1))     ' JIS一般会計１１款３項１目２２　計
                            aSQL = aSQL & "," & Val(ワーク参照2("JISYFDW2", "DATA08", "様式=Y06031 AND REC=03 AND NENDO=" & JISYFDW2(0, ix) & " AND TCD=" & JISYFDW2(1, ix) & " AND HCD=" & JISYFDW2(2, ix), 1))     ' JIS公営企業会計５１款２項１目１９　計
                            aSQL = aSQL & "," & Val(JISYFDW2(18, ix))        ' 一時借入金の現在額その１総額
                            aSQL = aSQL & "," & Val(JISYFDW2(19, ix))        ' 一時借入金の現在額その１他会計借入

                            ' Prefecture slot 1 values, in the same order as columns J300101 to
                            ' J304801.
                            aSQL = aSQL & ", '" & SqlLiteralText(JISYFDW2(20, ix)) & "'"       '  会計名（都道府県１）
                            ' The same untrimmed split into characters 1–2, 3–4 and 5–6 as in the
                            ' UPDATE.
                            aSQL = aSQL & ",'" & SqlLiteralText(If(a従前更新用会計名.Trim <> "", Mid(a従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県１）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(a従前更新用会計名.Trim <> "", Mid(a従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県１）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(a従前更新用会計名.Trim <> "", Mid(a従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県１）
                            ' Each slot's description is looked up again with Refer, under the
                            ' same non-blank rule as in the UPDATE.
                            If a履行年月.Trim <> "" And a従前更新用会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(a従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県１）
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(JISYFDW2(21, ix))       ' 償還回数（都道府県１）
                            aSQL = aSQL & "," & Val(JISYFDW2(22, ix))       ' 償還猶予回数（都道府県１）
                            ' Same 100000 scaling as in the UPDATE, so both paths store the same
                            ' number for the same cell.
                            aSQL = aSQL & "," & Val(JISYFDW2(23, ix)) / 100000       ' 都道府県・市町村償還金（都道府県１）
                            aSQL = aSQL & "," & Val(JISYFDW2(24, ix))       ' 一時借入金利（都道府県１）
                            aSQL = aSQL & "," & Val(JISYFDW2(25, ix))       ' １３と１４の額の差引残額（都道府県１）
                            aSQL = aSQL & "," & Val(JISYFDW2(26, ix))       ' ２２の額に対する国庫補助額（都道府県１）
                            ' Slots 2 to 7 follow, seven columns apart, as in the UPDATE.
                            aSQL = aSQL & ", '" & SqlLiteralText(JISYFDW2(27, ix)) & "'"       '  会計名（都道府県２）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(b従前更新用会計名.Trim <> "", Mid(b従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県２）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(b従前更新用会計名.Trim <> "", Mid(b従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県２）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(b従前更新用会計名.Trim <> "", Mid(b従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県２）
                            If a履行年月.Trim <> "" And b従前更新用会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(b従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県２）
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(JISYFDW2(28, ix))       ' 償還回数（都道府県２）
                            aSQL = aSQL & "," & Val(JISYFDW2(29, ix))       ' 償還猶予回数（都道府県２）
                            aSQL = aSQL & "," & Val(JISYFDW2(30, ix)) / 100000       ' 都道府県・市町村償還金（都道府県２）
                            aSQL = aSQL & "," & Val(JISYFDW2(31, ix))       ' 一時借入金利（都道府県２）
                            aSQL = aSQL & "," & Val(JISYFDW2(32, ix))       ' １３と１４の額の差引残額（都道府県２）
                            aSQL = aSQL & "," & Val(JISYFDW2(33, ix))       ' ２２の額に対する国庫補助額（都道府県２）
                            aSQL = aSQL & ", '" & SqlLiteralText(JISYFDW2(34, ix)) & "'"       '  会計名（都道府県３）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(c従前更新用会計名.Trim <> "", Mid(c従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県３）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(c従前更新用会計名.Trim <> "", Mid(c従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県３）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(c従前更新用会計名.Trim <> "", Mid(c従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県３）
                            If a履行年月.Trim <> "" And c従前更新用会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(c従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県３）
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(JISYFDW2(35, ix))       ' 償還回数（都道府県３）
                            aSQL = aSQL & "," & Val(JISYFDW2(36, ix))       ' 償還猶予回数（都道府県３）
                            aSQL = aSQL & "," & Val(JISYFDW2(37, ix)) / 100000       ' 都道府県・市町村償還金（都道府県３）
                            aSQL = aSQL & "," & Val(JISYFDW2(38, ix))       ' 一時借入金利（都道府県３）
                            aSQL = aSQL & "," & Val(JISYFDW2(39, ix))       ' １３と１４の額の差引残額（都道府県３）
                            aSQL = aSQL & "," & Val(JISYFDW2(40, ix))       ' ２２の額に対する国庫補助額（都道府県３）
                            aSQL = aSQL & ", '" & SqlLiteralText(JISYFDW2(41, ix)) & "'"       '  会計名（都道府県４）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(d従前更新用会計名.Trim <> "", Mid(d従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県４）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(d従前更新用会計名.Trim <> "", Mid(d従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県４）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(d従前更新用会計名.Trim <> "", Mid(d従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県４）
                            If a履行年月.Trim <> "" And d従前更新用会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(d従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県４）
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(JISYFDW2(42, ix))       ' 償還回数（都道府県４）
                            aSQL = aSQL & "," & Val(JISYFDW2(43, ix))       ' 償還猶予回数（都道府県４）
                            aSQL = aSQL & "," & Val(JISYFDW2(44, ix)) / 100000       ' 都道府県・市町村償還金（都道府県４）
                            aSQL = aSQL & "," & Val(JISYFDW2(45, ix))       ' 一時借入金利（都道府県４）
                            aSQL = aSQL & "," & Val(JISYFDW2(46, ix))       ' １３と１４の額の差引残額（都道府県４）
                            aSQL = aSQL & "," & Val(JISYFDW2(47, ix))       ' ２２の額に対する国庫補助額（都道府県４）
                            aSQL = aSQL & ", '" & SqlLiteralText(JISYFDW2(48, ix)) & "'"       '  会計名（都道府県５）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(e従前更新用会計名.Trim <> "", Mid(e従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県５）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(e従前更新用会計名.Trim <> "", Mid(e従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県５）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(e従前更新用会計名.Trim <> "", Mid(e従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県５）
                            If a履行年月.Trim <> "" And e従前更新用会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(e従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県５）
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(JISYFDW2(49, ix))       ' 償還回数（都道府県５）
                            aSQL = aSQL & "," & Val(JISYFDW2(50, ix))       ' 償還猶予回数（都道府県５）
                            aSQL = aSQL & "," & Val(JISYFDW2(51, ix)) / 100000       ' 都道府県・市町村償還金（都道府県５）
                            aSQL = aSQL & "," & Val(JISYFDW2(52, ix))       ' 一時借入金利（都道府県５）
                            aSQL = aSQL & "," & Val(JISYFDW2(53, ix))       ' １３と１４の額の差引残額（都道府県５）
                            aSQL = aSQL & "," & Val(JISYFDW2(54, ix))       ' ２２の額に対する国庫補助額（都道府県５）
                            aSQL = aSQL & ", '" & SqlLiteralText(JISYFDW2(55, ix)) & "'"       '  会計名（都道府県６）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(f従前更新用会計名.Trim <> "", Mid(f従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県６）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(f従前更新用会計名.Trim <> "", Mid(f従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県６）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(f従前更新用会計名.Trim <> "", Mid(f従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県６）
                            If a履行年月.Trim <> "" And f従前更新用会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(f従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県６）
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(JISYFDW2(56, ix))       ' 償還回数（都道府県６）
                            aSQL = aSQL & "," & Val(JISYFDW2(57, ix))       ' 償還猶予回数（都道府県６）
                            aSQL = aSQL & "," & Val(JISYFDW2(58, ix)) / 100000       ' 都道府県・市町村償還金（都道府県６）
                            aSQL = aSQL & "," & Val(JISYFDW2(59, ix))       ' 一時借入金利（都道府県６）
                            aSQL = aSQL & "," & Val(JISYFDW2(60, ix))       ' １３と１４の額の差引残額（都道府県６）
                            aSQL = aSQL & "," & Val(JISYFDW2(61, ix))       ' ２２の額に対する国庫補助額（都道府県６）
                            aSQL = aSQL & ", '" & SqlLiteralText(JISYFDW2(62, ix)) & "'"       '  会計名（都道府県７）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(g従前更新用会計名.Trim <> "", Mid(g従前更新用会計名, 1, 2), "")) & "'"       '  会計名通知識別（都道府県７）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(g従前更新用会計名.Trim <> "", Mid(g従前更新用会計名, 3, 2), "")) & "'"       '  会計名通知枝番（都道府県７）
                            aSQL = aSQL & ",'" & SqlLiteralText(If(g従前更新用会計名.Trim <> "", Mid(g従前更新用会計名, 5, 2), "")) & "'"       '  会計名組織（都道府県７）
                            If a履行年月.Trim <> "" And g従前更新用会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(g従前更新用会計名.Trim) & "'")) & "'"       ' 会計名（取得時）（都道府県７）
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(JISYFDW2(63, ix))       ' 償還回数（都道府県７）
                            aSQL = aSQL & "," & Val(JISYFDW2(64, ix))       ' 償還猶予回数（都道府県７）
                            aSQL = aSQL & "," & Val(JISYFDW2(65, ix)) / 100000       ' 都道府県・市町村償還金（都道府県７）
                            aSQL = aSQL & "," & Val(JISYFDW2(66, ix))       ' 一時借入金利（都道府県７）
                            aSQL = aSQL & "," & Val(JISYFDW2(67, ix))       ' １３と１４の額の差引残額（都道府県７）
                            aSQL = aSQL & "," & Val(JISYFDW2(68, ix))       ' ２２の額に対する国庫補助額（都道府県７）
                            ' Column 69 fills J3191.
                            aSQL = aSQL & "," & Val(JISYFDW2(69, ix))
                            ' REC=05 indexes 0 to 11 fill J3201 to J4031.
                            aSQL = aSQL & "," & Val(aREC05データ(0))
                            aSQL = aSQL & "," & Val(aREC05データ(1))
                            aSQL = aSQL & "," & Val(aREC05データ(2))
                            aSQL = aSQL & "," & Val(aREC05データ(3))
                            aSQL = aSQL & "," & Val(aREC05データ(4))
                            aSQL = aSQL & "," & Val(aREC05データ(5))
                            aSQL = aSQL & "," & Val(aREC05データ(6))
                            aSQL = aSQL & "," & Val(aREC05データ(7))
                            aSQL = aSQL & "," & Val(aREC05データ(8))
                            aSQL = aSQL & "," & Val(aREC05データ(9))
                            aSQL = aSQL & "," & Val(aREC05データ(10))
                            aSQL = aSQL & "," & Val(aREC05データ(11))
                            ' The municipal slots follow in order, each with its code, three split
                            ' parts, description and six numbers.
                            aSQL = aSQL & ", '" & SqlLiteralText(aREC05データ(12)) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(a市町村会計名.Trim <> "", Mid(a市町村会計名, 1, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(a市町村会計名.Trim <> "", Mid(a市町村会計名, 3, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(a市町村会計名.Trim <> "", Mid(a市町村会計名, 5, 2), "")) & "'"
                            ' A blank municipal code inserts an empty description and skips the
                            ' Refer call.
                            If a履行年月.Trim <> "" And a市町村会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(a市町村会計名.Trim) & "'")) & "'"
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(aREC05データ(13))
                            aSQL = aSQL & "," & Val(aREC05データ(14))
                            ' The third number of each municipal slot is scaled by 100000 here
                            ' too, at indexes 15, 22, 29, 36, 43, 50 and 57.
                            aSQL = aSQL & "," & Val(aREC05データ(15)) / 100000
                            aSQL = aSQL & "," & Val(aREC05データ(16))
                            aSQL = aSQL & "," & Val(aREC05データ(17))
                            aSQL = aSQL & "," & Val(aREC05データ(18))
                            aSQL = aSQL & ", '" & SqlLiteralText(aREC05データ(19)) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(b市町村会計名.Trim <> "", Mid(b市町村会計名, 1, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(b市町村会計名.Trim <> "", Mid(b市町村会計名, 3, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(b市町村会計名.Trim <> "", Mid(b市町村会計名, 5, 2), "")) & "'"
                            If a履行年月.Trim <> "" And b市町村会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(b市町村会計名.Trim) & "'")) & "'"
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(aREC05データ(20))
                            aSQL = aSQL & "," & Val(aREC05データ(21))
                            aSQL = aSQL & "," & Val(aREC05データ(22)) / 100000
                            aSQL = aSQL & "," & Val(aREC05データ(23))
                            aSQL = aSQL & "," & Val(aREC05データ(24))
                            aSQL = aSQL & "," & Val(aREC05データ(25))
                            aSQL = aSQL & ", '" & SqlLiteralText(aREC05データ(26)) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(c市町村会計名.Trim <> "", Mid(c市町村会計名, 1, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(c市町村会計名.Trim <> "", Mid(c市町村会計名, 3, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(c市町村会計名.Trim <> "", Mid(c市町村会計名, 5, 2), "")) & "'"
                            If a履行年月.Trim <> "" And c市町村会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(c市町村会計名.Trim) & "'")) & "'"
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(aREC05データ(27))
                            aSQL = aSQL & "," & Val(aREC05データ(28))
                            aSQL = aSQL & "," & Val(aREC05データ(29)) / 100000
                            aSQL = aSQL & "," & Val(aREC05データ(30))
                            aSQL = aSQL & "," & Val(aREC05データ(31))
                            aSQL = aSQL & "," & Val(aREC05データ(32))
                            aSQL = aSQL & ", '" & SqlLiteralText(aREC05データ(33)) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(d市町村会計名.Trim <> "", Mid(d市町村会計名, 1, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(d市町村会計名.Trim <> "", Mid(d市町村会計名, 3, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(d市町村会計名.Trim <> "", Mid(d市町村会計名, 5, 2), "")) & "'"
                            If a履行年月.Trim <> "" And d市町村会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(d市町村会計名.Trim) & "'")) & "'"
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(aREC05データ(34))
                            aSQL = aSQL & "," & Val(aREC05データ(35))
                            aSQL = aSQL & "," & Val(aREC05データ(36)) / 100000
                            aSQL = aSQL & "," & Val(aREC05データ(37))
                            aSQL = aSQL & "," & Val(aREC05データ(38))
                            aSQL = aSQL & "," & Val(aREC05データ(39))
                            aSQL = aSQL & ", '" & SqlLiteralText(aREC05データ(40)) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(e市町村会計名.Trim <> "", Mid(e市町村会計名, 1, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(e市町村会計名.Trim <> "", Mid(e市町村会計名, 3, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(e市町村会計名.Trim <> "", Mid(e市町村会計名, 5, 2), "")) & "'"
                            If a履行年月.Trim <> "" And e市町村会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(e市町村会計名.Trim) & "'")) & "'"
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(aREC05データ(41))
                            aSQL = aSQL & "," & Val(aREC05データ(42))
                            aSQL = aSQL & "," & Val(aREC05データ(43)) / 100000
                            aSQL = aSQL & "," & Val(aREC05データ(44))
                            aSQL = aSQL & "," & Val(aREC05データ(45))
                            aSQL = aSQL & "," & Val(aREC05データ(46))
                            aSQL = aSQL & ", '" & SqlLiteralText(aREC05データ(47)) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(f市町村会計名.Trim <> "", Mid(f市町村会計名, 1, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(f市町村会計名.Trim <> "", Mid(f市町村会計名, 3, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(f市町村会計名.Trim <> "", Mid(f市町村会計名, 5, 2), "")) & "'"
                            If a履行年月.Trim <> "" And f市町村会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(f市町村会計名.Trim) & "'")) & "'"
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(aREC05データ(48))
                            aSQL = aSQL & "," & Val(aREC05データ(49))
                            aSQL = aSQL & "," & Val(aREC05データ(50)) / 100000
                            aSQL = aSQL & "," & Val(aREC05データ(51))
                            aSQL = aSQL & "," & Val(aREC05データ(52))
                            aSQL = aSQL & "," & Val(aREC05データ(53))
                            aSQL = aSQL & ", '" & SqlLiteralText(aREC05データ(54)) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(g市町村会計名.Trim <> "", Mid(g市町村会計名, 1, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(g市町村会計名.Trim <> "", Mid(g市町村会計名, 3, 2), "")) & "'"
                            aSQL = aSQL & ",'" & SqlLiteralText(If(g市町村会計名.Trim <> "", Mid(g市町村会計名, 5, 2), "")) & "'"
                            If a履行年月.Trim <> "" And g市町村会計名.Trim <> "" Then
                                aSQL = aSQL & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & a作成年月日 & "' AND 区分=2 AND CD='" & SqlLiteralText(g市町村会計名.Trim) & "'")) & "'"
                            Else
                                aSQL = aSQL & ",''"
                            End If
                            aSQL = aSQL & "," & Val(aREC05データ(55))
                            aSQL = aSQL & "," & Val(aREC05データ(56))
                            aSQL = aSQL & "," & Val(aREC05データ(57)) / 100000
                            aSQL = aSQL & "," & Val(aREC05データ(58))
                            aSQL = aSQL & "," & Val(aREC05データ(59))
                            aSQL = aSQL & "," & Val(aREC05データ(60))
                            ' Index 61 fills J4191.
                            aSQL = aSQL & "," & Val(aREC05データ(61))
                            ' REC=06 indexes 0 to 18 fill J4201 to J5220.
                            aSQL = aSQL & "," & Val(aREC06データ(0))
                            aSQL = aSQL & "," & Val(aREC06データ(1))
                            aSQL = aSQL & "," & Val(aREC06データ(2))
                            aSQL = aSQL & "," & Val(aREC06データ(3))
                            aSQL = aSQL & "," & Val(aREC06データ(4))
                            aSQL = aSQL & "," & Val(aREC06データ(5))
                            aSQL = aSQL & "," & Val(aREC06データ(6))
                            aSQL = aSQL & "," & Val(aREC06データ(7))
                            aSQL = aSQL & "," & Val(aREC06データ(8))
                            aSQL = aSQL & "," & Val(aREC06データ(9))
                            aSQL = aSQL & "," & Val(aREC06データ(10))
                            aSQL = aSQL & "," & Val(aREC06データ(11))
                            aSQL = aSQL & "," & Val(aREC06データ(12))
                            ' Indexes 13, 16 and 18 are divided by 1000, matching J5213, J5218 and
                            ' J5220 in the UPDATE.
                            aSQL = aSQL & "," & Val(aREC06データ(13)) / 1000
                            aSQL = aSQL & "," & Val(aREC06データ(14))
                            aSQL = aSQL & "," & Val(aREC06データ(15))
                            aSQL = aSQL & "," & Val(aREC06データ(16)) / 1000
                            aSQL = aSQL & "," & Val(aREC06データ(17))
                            aSQL = aSQL & "," & Val(aREC06データ(18)) / 1000
                            ' SEL 0 and today's date, as in the UPDATE.
                            aSQL = aSQL & "," & "0"
                            aSQL = aSQL & ", '" & DateTime.Today & "'"
                            ' Closes the VALUES list; the number of values must equal the number
                            ' of listed columns, or the statement fails.
                            aSQL = aSQL & ")"

                            ' The INSERT's result is not tested, and the loop moves on to the next
                            ' record either way.
                            aRet = dbj.ExecuteSql5(aSQL)

                        End If

                    End If


                End If


            Next

        Catch ex As Exception
            ' Any failure ends the whole loop, including a short or missing REC array, a date that
            ' cannot be parsed, a Nothing slot code or a database error. The message gains the
            ' method name as a prefix, and the original exception is kept as InnerException.
            Throw New Exception("DJIY0603112 " + ex.Message, ex)

        End Try

        ' Reached only when the loop finishes without an exception, including the case where no
        ' record qualifies.
        DJIY0603112 = True

    End Function

End Class
