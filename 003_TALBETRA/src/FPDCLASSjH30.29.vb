' Copies form Y06001 data from the shared two-dimensional work array JISYFDW2 into table
' JISY07002, one row per insurer and year. The method walks the array's entries in order. It keeps
' those of form Y06001 with column 3 equal to "05" whose converted year falls in the caller's
' range, and checks each insurer against 保険者マスタ through ワーク有. For each kept entry it pulls the
' matching REC=02, REC=04, REC=06 and REC=07 records from the same array through ワーク参照1 and
' ワーク参照2, and looks up business names through Refer. It then runs an UPDATE keyed on CHKKEY
' through dbj.ExecuteSql5, and an INSERT with the same values when that call reports no rows.
' JISYFDW2 must be filled before the call, and the method itself never assigns to it.
Imports TALBETRA.CmnModule
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    '---------------------------------------------------------------------
    '　機能：様式Y06001のデータをJISY07002に更新・登録
    '　引数：g開始年度　-  開始年度
    '　　　　g終了年度　-  終了年度
    '　　　　gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ　-  都道府県番号
    '---------------------------------------------------------------------
    Public Function DJIY0600112(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False only when the work array is Nothing. Every failure inside the
        ' loop is rethrown rather than returned as False.
        DJIY0600112 = False

        ' All work runs inside one Try, so an exception on any entry abandons every entry after
        ' it. That includes exceptions from a lookup helper, from DateTime.Parse, from Refer or
        ' from ExecuteSql5. There is no per-entry recovery or skipping once an exception is
        ' raised.
        Try
            ' With no work array loaded, the method leaves at once and the database is not
            ' touched.
            If JISYFDW2 Is Nothing Then
                ' Exit Function leaves from inside the Try without reaching the Catch or the
                ' closing assignment of True.
                Exit Function
            End If

            ' One buffer is reused for every statement. It is cleared before the UPDATE and again
            ' before the INSERT, so no text carries over between entries or statements.
            Dim SQLSTR As String = ""

            '自治体別共通情報
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' Entries are read from index 0 of the second dimension. The first one with a
                ' blank year cell ends the loop, so any entries after it are never processed.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    ' Exit For jumps past the remaining entries straight to the assignment of
                    ' True. A blank year cell in the middle of the array therefore ends the run
                    ' early, yet the caller still receives True.
                    Exit For
                End If
                ' Column 0 holds a year offset from 2000; "18" gives 2018 and so "20180101". The
                ' sum must be a four-digit year. A negative or five-digit result breaks the fixed
                ' Substring positions on the next line, DateTime.Parse then throws, and the whole
                ' call fails through the Catch.
                Dim nendo01 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101"
                ' nendo is a String, so the parsed date is turned back into text by the VB
                ' conversion. That conversion uses the current culture's short date format and
                ' leaves out the time because it is midnight. The range check, the NENDO column,
                ' every name lookup and the key year all rely on this same text.
                Dim nendo As String = DateTime.Parse(nendo01.Substring(0, 4) + "/" + nendo01.Substring(4, 2) + "/" + nendo01.Substring(6, 2))

                ' Both bounds are compared with nendo as strings, not as dates. The caller must
                ' pass them in the same culture date format as nendo, or the order no longer
                ' follows the calendar. Both ends are inclusive, and entries outside the range or
                ' not from form Y06001 with column 3 equal to "05" are skipped.
                If (JISYFDW2(7, i) = "Y06001") And (JISYFDW2(3, i) = "05") And (nendo >= g開始年度) And (nendo <= g終了年度) Then

                Else
                    ' The filter is written as an empty Then with Continue For in the Else branch.
                    ' And does not short-circuit, so all four tests run for each entry even when
                    ' the first one already fails. A Nothing cell in column 7 or 3 compares as an
                    ' empty string under VB string equality, so it fails the test rather than
                    ' throwing.
                    Continue For
                End If

                ' TCD always comes from the parameter and DIV is fixed at "00", so every row this
                ' method writes has DIV 00.
                Dim TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                ' DIV feeds only the key. Integer.Parse("00").ToString("00") turns it back into
                ' "00", so the key always ends in those two characters. A non-numeric DIV would
                ' make Integer.Parse throw, and the Catch would rewrap the error.
                Dim DIV As String = "00"

                ' CHKKEY is recomputed for each entry and used both in the SET list and as the
                ' only WHERE condition. It therefore decides whether a second run over the same
                ' data updates the earlier row or adds another one. Its year part comes from
                ' parsing nendo a second time, so the culture text in nendo must read back through
                ' DateTime.Parse to the same date.
                Dim CHKKEY As String
                ' The key is four-digit year + "000000" + TCD + insurer code + "00". For example,
                ' year 2018, TCD "13" and insurer "005" give "20180000001300500". The insurer code
                ' from column 2 is zero-padded to three digits, as in the HCD column.
                CHKKEY = DateTime.Parse(nendo).ToString("yyyy") + "000000" + TCD + Val(JISYFDW2(2, i)).ToString("000") + Integer.Parse(DIV).ToString("00")

                ' The code cells must not be Nothing, because .Trim is called on them unguarded
                ' and a Nothing value throws NullReferenceException. An empty string is accepted
                ' and yields empty parts and an empty name.
                Dim J300101 As String = (JISYFDW2(21, i))
                ' These assignments never throw, even when the cell is Nothing. The first .Trim on
                ' them runs only inside the master check below, so a Nothing code in an entry
                ' rejected by that check causes no error.
                Dim J300102 As String = (JISYFDW2(28, i))
                ' Column 35 is the code of slot 3, and its six numbers follow in columns 36 to 41.
                Dim J300103 As String = (JISYFDW2(35, i))
                ' Column 42 is the code of slot 4, followed by its numbers in columns 43 to 48.
                Dim J300104 As String = (JISYFDW2(42, i))

                ' Only insurers listed in 保険者マスタ under this prefecture with SEL=1 are written.
                ' Every other entry that passed the form and year checks is left out, with no
                ' UPDATE and no INSERT.
                If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ + " And SEL=1") = True Then
                    ' Slots 5 to 8 of the J300 group come from columns 49, 56, 63 and 70 of the
                    ' current entry.
                    Dim J300105 As String = (JISYFDW2(49, i))
                    ' Slot 6 has its code at column 56 and its numbers at columns 57 to 62.
                    Dim J300106 As String = (JISYFDW2(56, i))
                    ' Slot 7 has its code at column 63 and its numbers at columns 64 to 69.
                    Dim J300107 As String = (JISYFDW2(63, i))
                    ' Slot 8 has its code at column 70 and its numbers at columns 71 to 76. The
                    ' first dimension of JISYFDW2 must reach index 76, which is read further down,
                    ' or an IndexOutOfRangeException ends the run through the Catch.
                    Dim J300108 As String = (JISYFDW2(70, i))

                    ' The REC=06 record for the same year, TCD and insurer supplies the ninth slot
                    ' of the J300 group, fourteen single fields and the first seven slots of the
                    ' J400 group. It must have at least 70 entries (index 69 is read). A shorter
                    ' array throws IndexOutOfRange, and the call fails with the method name
                    ' prefixed.
                    Dim DATA() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06001 AND REC=06" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                    ' The ninth J300 slot comes from the REC=06 record: its code is at index 0 and
                    ' its six numbers at indexes 1 to 6.
                    Dim J300109 As String = (DATA(0))
                    ' J400 slots 1 to 7 follow the same seven-cell pattern inside the REC=06
                    ' record, with codes at 21, 28, 35, 42, 49, 56 and 63.
                    Dim J400101 As String = (DATA(21))
                    ' DATA(28) is the code of J400 slot 2, and its numbers are DATA(29) to
                    ' DATA(34).
                    Dim J400102 As String = (DATA(28))
                    ' J400 slot 3 has its code at DATA(35) and its numbers at DATA(36) to
                    ' DATA(41).
                    Dim J400103 As String = (DATA(35))
                    ' J400 slot 4 has its code at DATA(42) and its numbers at DATA(43) to
                    ' DATA(48).
                    Dim J400104 As String = (DATA(42))
                    ' J400 slot 5 has its code at DATA(49) and its numbers at DATA(50) to
                    ' DATA(55).
                    Dim J400105 As String = (DATA(49))
                    ' J400 slot 6 has its code at DATA(56) and its numbers at DATA(57) to
                    ' DATA(62).
                    Dim J400106 As String = (DATA(56))
                    ' J400 slot 7 has its code at DATA(63) and its numbers at DATA(64) to
                    ' DATA(69). DATA(69) is the highest index read from the REC=06 record.
                    Dim J400107 As String = (DATA(63))

                    ' The REC=07 record supplies the last two J400 slots and the remaining J4 and
                    ' J5 fields. It needs at least 35 entries, since index 34 is read.
                    Dim DATA1() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06001 AND REC=07" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                    ' J400 slots 8 and 9 have their codes at indexes 0 and 7 of the REC=07 record.
                    ' Their numbers are at 1 to 6 and 8 to 13.
                    Dim J400108 As String = (DATA1(0))
                    ' The REC=07 record carries two full slots in indexes 0 to 13 before its
                    ' single fields begin at index 14. J400 slot 9 therefore starts at index 7,
                    ' seven cells after slot 8.
                    Dim J400109 As String = (DATA1(7))

                    ' The same buffer held the previous entry's INSERT text, so it is cleared here
                    ' before the UPDATE is built.
                    SQLSTR = ""
                    ' The UPDATE sets every one of the 245 columns that the INSERT lists, in the
                    ' same order. That includes NENDO, TCD and HCD, which the WHERE clause does
                    ' not test.
                    SQLSTR = SQLSTR + "UPDATE JISY07002"
                    ' Only the first assignment after SET lacks a leading comma, and every later
                    ' clause starts with one. NENDO must therefore stay first, or the comma
                    ' pattern breaks and the statement no longer parses.
                    SQLSTR = SQLSTR + "   SET "
                    ' NENDO receives the culture-formatted date text, quoted. Any change in that
                    ' format changes what is stored and what later runs compare against.
                    SQLSTR = SQLSTR + "NENDO = '" & nendo & "'"
                    ' TUKI is always written as SQL null by this method.
                    SQLSTR = SQLSTR + ",TUKI = " & "null"
                    ' The prefecture number is written unquoted, exactly as passed in.
                    SQLSTR = SQLSTR + ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The insurer code is padded to three digits, so "5" becomes "005". It is
                    ' unquoted, so the column type decides how it is read.
                    SQLSTR = SQLSTR + ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                    ' Neither this line nor the matching entry in the Values list reads the DIV
                    ' variable. A different value placed in DIV would change CHKKEY but not the
                    ' stored DIV column.
                    SQLSTR = SQLSTR + ",DIV = " & "00"
                    ' The key is written both as a value and as the WHERE filter, so an updated
                    ' row keeps the key it was found by.
                    SQLSTR = SQLSTR + ",CHKKEY = '" & SqlLiteral(CHKKEY) & "'"
                    ' J1191 and J2191 come from field DATA43 of the REC=02 and REC=04 records of
                    ' the same year, TCD and insurer. Val turns a result with no leading number
                    ' into 0, so an empty lookup is stored as 0.
                    SQLSTR = SQLSTR + ",J1191 = " & Val(ワーク参照2("JISYFDW2", "DATA43", "様式=Y06001 AND REC=02" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                    ' The filter text embeds JISYFDW2(0, i), (1, i) and (2, i) without quotes or
                    ' conversion. These lookups therefore match on the raw year offset, such as
                    ' "18", and on the raw insurer cell, not on nendo or the padded HCD. TCD in
                    ' the filter comes from column 1, not from the prefecture parameter. The same
                    ' holds for the ワーク参照1 calls above.
                    SQLSTR = SQLSTR + ",J2191 = " & Val(ワーク参照2("JISYFDW2", "DATA43", "様式=Y06001 AND REC=04" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                    ' Unquoted numeric values are Doubles from Val written straight into the SQL
                    ' text. Text with no leading number becomes 0. Magnitudes of 1E15 or more are
                    ' written in exponent form.
                    SQLSTR = SQLSTR + ",J3021 = " & Val(JISYFDW2(19, i))
                    ' Columns 19 and 20 are the only values of the main entry that lie outside the
                    ' seven-cell slots. Apart from them, the method reads columns 0 to 3, column 7
                    ' and columns 21 to 76.
                    SQLSTR = SQLSTR + ",J3031 = " & Val(JISYFDW2(20, i))

                    ' Each slot takes seven consecutive cells: a code, then six numbers. The code
                    ' is stored as is and also split into three two-character parts. Its trimmed
                    ' form is used to look up a name, and the third number is scaled down by
                    ' 100000. Slots 1 to 8 start at columns 21, 28, 35, 42, 49, 56, 63 and 70.
                    SQLSTR = SQLSTR + ",J300101 = '" & SqlLiteral(JISYFDW2(21, i)) & "'"
                    ' The parts of a non-blank code are cut from the
                    ' untrimmed value at positions 0, 2 and 4, so "123456" gives "12", "34" and
                    ' "56". A shorter code gives shorter or empty parts. A
                    ' leading space shifts every part by one.
                    SQLSTR = SQLSTR + ",J300201 = '" & SqlLiteral(If(J300101.Trim <> "", Mid(J300101, 1, 2), "")) & "'"
                    ' Mid is 1-based, so a start of 3 with length 2 takes the third and fourth
                    ' characters. For "1234" this part is "34", and for "123" it is only "3".
                    SQLSTR = SQLSTR + ",J300301 = '" & SqlLiteral(If(J300101.Trim <> "", Mid(J300101, 3, 2), "")) & "'"
                    ' Mid with a start past the end of the string returns an empty string instead
                    ' of throwing, so a four-character code such as "1234" leaves this third part
                    ' empty.
                    SQLSTR = SQLSTR + ",J300401 = '" & SqlLiteral(If(J300101.Trim <> "", Mid(J300101, 5, 2), "")) & "'"
                    ' nendo01 always holds at least four digits plus "0101", so this test turns on
                    ' the code alone. A blank code stores an empty name without calling Refer.
                    If nendo01.Trim <> "" And J300101.Trim <> "" Then
                        ' The business name is looked up in 附表事業名 by the year text in nendo, 区分=2
                        ' and the trimmed code. The name therefore follows the code table of the
                        ' entry's own year, and a change to nendo's format changes what this
                        ' lookup matches.
                        SQLSTR = SQLSTR + ",J304001 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300101.Trim) & "'")) & "'"
                    Else
                        ' The Else text carries its own leading comma and column name, so the SET
                        ' list stays well formed whichever branch runs.
                        SQLSTR = SQLSTR + ",J304001 = ''"
                    End If
                    ' Val ignores embedded spaces and stops at the first character it cannot read.
                    ' "1 000" gives 1000, and "12abc" gives 12.
                    SQLSTR = SQLSTR + ",J304101 = " & Val(JISYFDW2(22, i))
                    ' Val accepts only a period as the decimal point and stops at a comma. "1,234"
                    ' is read as 1, so these cells must hold numbers without group separators to
                    ' be stored in full.
                    SQLSTR = SQLSTR + ",J304201 = " & Val(JISYFDW2(23, i))
                    ' Scaled by 1/100000 before storing; 1234567 is written as 12.34567. The same
                    ' factor applies to the third number of every slot in both groups.
                    SQLSTR = SQLSTR + ",J304401 = " & Val(JISYFDW2(24, i)) / 100000
                    ' The fourth, fifth and sixth numbers of every slot are stored unscaled, like
                    ' the first two. Only the third number of a slot is divided.
                    SQLSTR = SQLSTR + ",J304501 = " & Val(JISYFDW2(25, i))
                    SQLSTR = SQLSTR + ",J304701 = " & Val(JISYFDW2(26, i))
                    SQLSTR = SQLSTR + ",J304801 = " & Val(JISYFDW2(27, i))

                    ' Slot 2 runs from column 28 for its code to column 34 for its last number.
                    ' Each later slot starts seven columns further on.
                    SQLSTR = SQLSTR + ",J300102 = '" & SqlLiteral(JISYFDW2(28, i)) & "'"
                    SQLSTR = SQLSTR + ",J300202 = '" & SqlLiteral(If(J300102.Trim <> "", Mid(J300102, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300302 = '" & SqlLiteral(If(J300102.Trim <> "", Mid(J300102, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300402 = '" & SqlLiteral(If(J300102.Trim <> "", Mid(J300102, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J300102.Trim <> "" Then
                        ' Each non-blank code triggers its own Refer query. With all eighteen
                        ' codes filled, building the UPDATE makes eighteen lookups, and a
                        ' following INSERT makes eighteen more.
                        SQLSTR = SQLSTR + ",J304002 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300102.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J304002 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J304102 = " & Val(JISYFDW2(29, i))
                    SQLSTR = SQLSTR + ",J304202 = " & Val(JISYFDW2(30, i))
                    ' The quotient is a Double, and VB string conversion turns it into text using
                    ' the current culture's number format. The decimal separator in the SQL text
                    ' therefore depends on that culture. Where the separator is a period, 250000
                    ' in column 31 appears as 2.5.
                    SQLSTR = SQLSTR + ",J304402 = " & Val(JISYFDW2(31, i)) / 100000
                    SQLSTR = SQLSTR + ",J304502 = " & Val(JISYFDW2(32, i))
                    SQLSTR = SQLSTR + ",J304702 = " & Val(JISYFDW2(33, i))
                    SQLSTR = SQLSTR + ",J304802 = " & Val(JISYFDW2(34, i))

                    ' J300103 was read from this same cell 35, so the stored code and its three
                    ' parts always come from the same value.
                    SQLSTR = SQLSTR + ",J300103 = '" & SqlLiteral(JISYFDW2(35, i)) & "'"
                    SQLSTR = SQLSTR + ",J300203 = '" & SqlLiteral(If(J300103.Trim <> "", Mid(J300103, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300303 = '" & SqlLiteral(If(J300103.Trim <> "", Mid(J300103, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300403 = '" & SqlLiteral(If(J300103.Trim <> "", Mid(J300103, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J300103.Trim <> "" Then
                        ' The result of Refer passes through SqlLiteral before it is placed
                        ' between quotes, the same treatment the codes and the key receive.
                        SQLSTR = SQLSTR + ",J304003 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300103.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J304003 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J304103 = " & Val(JISYFDW2(36, i))
                    SQLSTR = SQLSTR + ",J304203 = " & Val(JISYFDW2(37, i))
                    ' Column 38 is the third number of slot 3 and is scaled. 100000 becomes 1, and
                    ' 50 becomes 0.0005.
                    SQLSTR = SQLSTR + ",J304403 = " & Val(JISYFDW2(38, i)) / 100000
                    SQLSTR = SQLSTR + ",J304503 = " & Val(JISYFDW2(39, i))
                    SQLSTR = SQLSTR + ",J304703 = " & Val(JISYFDW2(40, i))
                    SQLSTR = SQLSTR + ",J304803 = " & Val(JISYFDW2(41, i))

                    ' Slot 4 of the J300 group starts at column 42.
                    SQLSTR = SQLSTR + ",J300104 = '" & SqlLiteral(JISYFDW2(42, i)) & "'"
                    SQLSTR = SQLSTR + ",J300204 = '" & SqlLiteral(If(J300104.Trim <> "", Mid(J300104, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300304 = '" & SqlLiteral(If(J300104.Trim <> "", Mid(J300104, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300404 = '" & SqlLiteral(If(J300104.Trim <> "", Mid(J300104, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J300104.Trim <> "" Then
                        ' The lookup uses the trimmed code, while J300104 above stores the cell
                        ' with its spaces. A code of " 12345" is stored with the leading space but
                        ' looked up as "12345".
                        SQLSTR = SQLSTR + ",J304004 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300104.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J304004 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J304104 = " & Val(JISYFDW2(43, i))
                    SQLSTR = SQLSTR + ",J304204 = " & Val(JISYFDW2(44, i))
                    ' Column 45 is scaled as well. Val keeps a leading minus sign, so -50000 is
                    ' stored as -0.5.
                    SQLSTR = SQLSTR + ",J304404 = " & Val(JISYFDW2(45, i)) / 100000
                    SQLSTR = SQLSTR + ",J304504 = " & Val(JISYFDW2(46, i))
                    SQLSTR = SQLSTR + ",J304704 = " & Val(JISYFDW2(47, i))
                    SQLSTR = SQLSTR + ",J304804 = " & Val(JISYFDW2(48, i))

                    ' Slot 5 starts at column 49. J300105 to J300108 were read only after the
                    ' master check, unlike the first four codes.
                    SQLSTR = SQLSTR + ",J300105 = '" & SqlLiteral(JISYFDW2(49, i)) & "'"
                    SQLSTR = SQLSTR + ",J300205 = '" & SqlLiteral(If(J300105.Trim <> "", Mid(J300105, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300305 = '" & SqlLiteral(If(J300105.Trim <> "", Mid(J300105, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300405 = '" & SqlLiteral(If(J300105.Trim <> "", Mid(J300105, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J300105.Trim <> "" Then
                        SQLSTR = SQLSTR + ",J304005 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300105.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J304005 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J304105 = " & Val(JISYFDW2(50, i))
                    SQLSTR = SQLSTR + ",J304205 = " & Val(JISYFDW2(51, i))
                    ' Column 52 is scaled. An empty cell gives Val 0, which remains 0 after the
                    ' division.
                    SQLSTR = SQLSTR + ",J304405 = " & Val(JISYFDW2(52, i)) / 100000
                    SQLSTR = SQLSTR + ",J304505 = " & Val(JISYFDW2(53, i))
                    SQLSTR = SQLSTR + ",J304705 = " & Val(JISYFDW2(54, i))
                    SQLSTR = SQLSTR + ",J304805 = " & Val(JISYFDW2(55, i))

                    ' Slot 6 of the J300 group starts at column 56.
                    SQLSTR = SQLSTR + ",J300106 = '" & SqlLiteral(JISYFDW2(56, i)) & "'"
                    SQLSTR = SQLSTR + ",J300206 = '" & SqlLiteral(If(J300106.Trim <> "", Mid(J300106, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300306 = '" & SqlLiteral(If(J300106.Trim <> "", Mid(J300106, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300406 = '" & SqlLiteral(If(J300106.Trim <> "", Mid(J300106, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J300106.Trim <> "" Then
                        SQLSTR = SQLSTR + ",J304006 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300106.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J304006 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J304106 = " & Val(JISYFDW2(57, i))
                    SQLSTR = SQLSTR + ",J304206 = " & Val(JISYFDW2(58, i))
                    ' Column 59 is scaled. Very small results are converted in exponent form, so a
                    ' cell holding 1 appears in the SQL text as 1E-05.
                    SQLSTR = SQLSTR + ",J304406 = " & Val(JISYFDW2(59, i)) / 100000
                    SQLSTR = SQLSTR + ",J304506 = " & Val(JISYFDW2(60, i))
                    SQLSTR = SQLSTR + ",J304706 = " & Val(JISYFDW2(61, i))
                    SQLSTR = SQLSTR + ",J304806 = " & Val(JISYFDW2(62, i))

                    ' Slot 7 of the J300 group starts at column 63.
                    SQLSTR = SQLSTR + ",J300107 = '" & SqlLiteral(JISYFDW2(63, i)) & "'"
                    SQLSTR = SQLSTR + ",J300207 = '" & SqlLiteral(If(J300107.Trim <> "", Mid(J300107, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300307 = '" & SqlLiteral(If(J300107.Trim <> "", Mid(J300107, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300407 = '" & SqlLiteral(If(J300107.Trim <> "", Mid(J300107, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J300107.Trim <> "" Then
                        SQLSTR = SQLSTR + ",J304007 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300107.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J304007 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J304107 = " & Val(JISYFDW2(64, i))
                    SQLSTR = SQLSTR + ",J304207 = " & Val(JISYFDW2(65, i))
                    SQLSTR = SQLSTR + ",J304407 = " & Val(JISYFDW2(66, i)) / 100000
                    SQLSTR = SQLSTR + ",J304507 = " & Val(JISYFDW2(67, i))
                    SQLSTR = SQLSTR + ",J304707 = " & Val(JISYFDW2(68, i))
                    SQLSTR = SQLSTR + ",J304807 = " & Val(JISYFDW2(69, i))

                    ' Slot 8 starts at column 70. It is the last slot taken from the main entry,
                    ' and slot 9 switches to the REC=06 record.
                    SQLSTR = SQLSTR + ",J300108 = '" & SqlLiteral(JISYFDW2(70, i)) & "'"
                    SQLSTR = SQLSTR + ",J300208 = '" & SqlLiteral(If(J300108.Trim <> "", Mid(J300108, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300308 = '" & SqlLiteral(If(J300108.Trim <> "", Mid(J300108, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300408 = '" & SqlLiteral(If(J300108.Trim <> "", Mid(J300108, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J300108.Trim <> "" Then
                        SQLSTR = SQLSTR + ",J304008 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300108.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J304008 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J304108 = " & Val(JISYFDW2(71, i))
                    SQLSTR = SQLSTR + ",J304208 = " & Val(JISYFDW2(72, i))
                    SQLSTR = SQLSTR + ",J304408 = " & Val(JISYFDW2(73, i)) / 100000
                    SQLSTR = SQLSTR + ",J304508 = " & Val(JISYFDW2(74, i))
                    SQLSTR = SQLSTR + ",J304708 = " & Val(JISYFDW2(75, i))
                    ' Column 76 is the highest index this method reads from the main entry.
                    SQLSTR = SQLSTR + ",J304808 = " & Val(JISYFDW2(76, i))

                    ' The ninth slot's code is taken directly from DATA(0), which is the same
                    ' value as J300109.
                    SQLSTR = SQLSTR + ",J300109 = '" & SqlLiteral(DATA(0)) & "'"
                    ' Slot 9's parts are cut from J300109, which holds DATA(0). They therefore
                    ' follow the REC=06 record rather than the main entry.
                    SQLSTR = SQLSTR + ",J300209 = '" & SqlLiteral(If(J300109.Trim <> "", Mid(J300109, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300309 = '" & SqlLiteral(If(J300109.Trim <> "", Mid(J300109, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J300409 = '" & SqlLiteral(If(J300109.Trim <> "", Mid(J300109, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J300109.Trim <> "" Then
                        ' The ninth slot's name uses the same nendo text as the main-entry slots,
                        ' so codes from the REC=06 record are resolved against the same year's
                        ' rows of 附表事業名.
                        SQLSTR = SQLSTR + ",J304009 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300109.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J304009 = ''"
                    End If
                    ' DATA(1) to DATA(6) are the six numbers of J300 slot 9, with DATA(3) scaled
                    ' two lines below.
                    SQLSTR = SQLSTR + ",J304109 = " & Val(DATA(1))
                    SQLSTR = SQLSTR + ",J304209 = " & Val(DATA(2))
                    ' DATA(3) gets the same 1/100000 scaling as the third number of every other
                    ' slot, so 300000 becomes 3.
                    SQLSTR = SQLSTR + ",J304409 = " & Val(DATA(3)) / 100000
                    SQLSTR = SQLSTR + ",J304509 = " & Val(DATA(4))
                    SQLSTR = SQLSTR + ",J304709 = " & Val(DATA(5))
                    SQLSTR = SQLSTR + ",J304809 = " & Val(DATA(6))

                    ' Indexes 7 to 20 of the REC=06 record fill J3191 to J4031 one to one, in the
                    ' order listed.
                    SQLSTR = SQLSTR + ",J3191 = " & Val(DATA(7))
                    ' J3201 to J3221 skip numbers in their names, but the DATA indexes feeding
                    ' them run without gaps from 8 to 18.
                    SQLSTR = SQLSTR + ",J3201 = " & Val(DATA(8))
                    SQLSTR = SQLSTR + ",J3202 = " & Val(DATA(9))
                    SQLSTR = SQLSTR + ",J3205 = " & Val(DATA(10))
                    SQLSTR = SQLSTR + ",J3207 = " & Val(DATA(11))
                    SQLSTR = SQLSTR + ",J3208 = " & Val(DATA(12))
                    SQLSTR = SQLSTR + ",J3211 = " & Val(DATA(13))
                    SQLSTR = SQLSTR + ",J3212 = " & Val(DATA(14))
                    SQLSTR = SQLSTR + ",J3215 = " & Val(DATA(15))
                    SQLSTR = SQLSTR + ",J3217 = " & Val(DATA(16))
                    SQLSTR = SQLSTR + ",J3218 = " & Val(DATA(17))
                    SQLSTR = SQLSTR + ",J3221 = " & Val(DATA(18))
                    ' J4021 and J4031 come from the REC=06 record at DATA(19) and DATA(20), not
                    ' from REC=07, even though their names sit in the J4 range.
                    SQLSTR = SQLSTR + ",J4021 = " & Val(DATA(19))
                    SQLSTR = SQLSTR + ",J4031 = " & Val(DATA(20))

                    ' The J400 group repeats the J300 slot layout, using the REC=06 record from
                    ' index 21 onward.
                    SQLSTR = SQLSTR + ",J400101 = '" & SqlLiteral(DATA(21)) & "'"
                    SQLSTR = SQLSTR + ",J400201 = '" & SqlLiteral(If(J400101.Trim <> "", Mid(J400101, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400301 = '" & SqlLiteral(If(J400101.Trim <> "", Mid(J400101, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400401 = '" & SqlLiteral(If(J400101.Trim <> "", Mid(J400101, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J400101.Trim <> "" Then
                        ' As with the J300 codes, a blank DATA(21) skips the Refer call and stores
                        ' an empty name.
                        SQLSTR = SQLSTR + ",J404001 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400101.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J404001 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J404101 = " & Val(DATA(22))
                    SQLSTR = SQLSTR + ",J404201 = " & Val(DATA(23))
                    ' DATA(24) is the third number of J400 slot 1 and is scaled by 1/100000.
                    SQLSTR = SQLSTR + ",J404401 = " & Val(DATA(24)) / 100000
                    SQLSTR = SQLSTR + ",J404501 = " & Val(DATA(25))
                    SQLSTR = SQLSTR + ",J404701 = " & Val(DATA(26))
                    SQLSTR = SQLSTR + ",J404801 = " & Val(DATA(27))

                    ' J400 slot 2 starts at DATA(28).
                    SQLSTR = SQLSTR + ",J400102 = '" & SqlLiteral(DATA(28)) & "'"
                    SQLSTR = SQLSTR + ",J400202 = '" & SqlLiteral(If(J400102.Trim <> "", Mid(J400102, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400302 = '" & SqlLiteral(If(J400102.Trim <> "", Mid(J400102, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400402 = '" & SqlLiteral(If(J400102.Trim <> "", Mid(J400102, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J400102.Trim <> "" Then
                        SQLSTR = SQLSTR + ",J404002 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400102.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J404002 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J404102 = " & Val(DATA(29))
                    SQLSTR = SQLSTR + ",J404202 = " & Val(DATA(30))
                    SQLSTR = SQLSTR + ",J404402 = " & Val(DATA(31)) / 100000
                    SQLSTR = SQLSTR + ",J404502 = " & Val(DATA(32))
                    SQLSTR = SQLSTR + ",J404702 = " & Val(DATA(33))
                    SQLSTR = SQLSTR + ",J404802 = " & Val(DATA(34))

                    ' J400 slot 3 starts at DATA(35).
                    SQLSTR = SQLSTR + ",J400103 = '" & SqlLiteral(DATA(35)) & "'"
                    SQLSTR = SQLSTR + ",J400203 = '" & SqlLiteral(If(J400103.Trim <> "", Mid(J400103, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400303 = '" & SqlLiteral(If(J400103.Trim <> "", Mid(J400103, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400403 = '" & SqlLiteral(If(J400103.Trim <> "", Mid(J400103, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J400103.Trim <> "" Then
                        SQLSTR = SQLSTR + ",J404003 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400103.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J404003 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J404103 = " & Val(DATA(36))
                    SQLSTR = SQLSTR + ",J404203 = " & Val(DATA(37))
                    SQLSTR = SQLSTR + ",J404403 = " & Val(DATA(38)) / 100000
                    SQLSTR = SQLSTR + ",J404503 = " & Val(DATA(39))
                    SQLSTR = SQLSTR + ",J404703 = " & Val(DATA(40))
                    SQLSTR = SQLSTR + ",J404803 = " & Val(DATA(41))

                    ' J400 slot 4 starts at DATA(42).
                    SQLSTR = SQLSTR + ",J400104 = '" & SqlLiteral(DATA(42)) & "'"
                    SQLSTR = SQLSTR + ",J400204 = '" & SqlLiteral(If(J400104.Trim <> "", Mid(J400104, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400304 = '" & SqlLiteral(If(J400104.Trim <> "", Mid(J400104, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400404 = '" & SqlLiteral(If(J400104.Trim <> "", Mid(J400104, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J400104.Trim <> "" Then
                        SQLSTR = SQLSTR + ",J404004 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400104.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J404004 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J404104 = " & Val(DATA(43))
                    SQLSTR = SQLSTR + ",J404204 = " & Val(DATA(44))
                    ' DATA(45) is scaled. 123456 becomes 1.23456.
                    SQLSTR = SQLSTR + ",J404404 = " & Val(DATA(45)) / 100000
                    SQLSTR = SQLSTR + ",J404504 = " & Val(DATA(46))
                    SQLSTR = SQLSTR + ",J404704 = " & Val(DATA(47))
                    SQLSTR = SQLSTR + ",J404804 = " & Val(DATA(48))

                    ' J400 slot 5 starts at DATA(49).
                    SQLSTR = SQLSTR + ",J400105 = '" & SqlLiteral(DATA(49)) & "'"
                    SQLSTR = SQLSTR + ",J400205 = '" & SqlLiteral(If(J400105.Trim <> "", Mid(J400105, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400305 = '" & SqlLiteral(If(J400105.Trim <> "", Mid(J400105, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400405 = '" & SqlLiteral(If(J400105.Trim <> "", Mid(J400105, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J400105.Trim <> "" Then
                        SQLSTR = SQLSTR + ",J404005 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400105.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J404005 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J404105 = " & Val(DATA(50))
                    SQLSTR = SQLSTR + ",J404205 = " & Val(DATA(51))
                    SQLSTR = SQLSTR + ",J404405 = " & Val(DATA(52)) / 100000
                    SQLSTR = SQLSTR + ",J404505 = " & Val(DATA(53))
                    SQLSTR = SQLSTR + ",J404705 = " & Val(DATA(54))
                    SQLSTR = SQLSTR + ",J404805 = " & Val(DATA(55))

                    ' J400 slot 6 starts at DATA(56).
                    SQLSTR = SQLSTR + ",J400106 = '" & SqlLiteral(DATA(56)) & "'"
                    SQLSTR = SQLSTR + ",J400206 = '" & SqlLiteral(If(J400106.Trim <> "", Mid(J400106, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400306 = '" & SqlLiteral(If(J400106.Trim <> "", Mid(J400106, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400406 = '" & SqlLiteral(If(J400106.Trim <> "", Mid(J400106, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J400106.Trim <> "" Then
                        SQLSTR = SQLSTR + ",J404006 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400106.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J404006 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J404106 = " & Val(DATA(57))
                    SQLSTR = SQLSTR + ",J404206 = " & Val(DATA(58))
                    SQLSTR = SQLSTR + ",J404406 = " & Val(DATA(59)) / 100000
                    SQLSTR = SQLSTR + ",J404506 = " & Val(DATA(60))
                    SQLSTR = SQLSTR + ",J404706 = " & Val(DATA(61))
                    SQLSTR = SQLSTR + ",J404806 = " & Val(DATA(62))

                    ' J400 slot 7 starts at DATA(63), and DATA(64) to DATA(69) fill its numbers,
                    ' ending what is read from REC=06.
                    SQLSTR = SQLSTR + ",J400107 = '" & SqlLiteral(DATA(63)) & "'"
                    SQLSTR = SQLSTR + ",J400207 = '" & SqlLiteral(If(J400107.Trim <> "", Mid(J400107, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400307 = '" & SqlLiteral(If(J400107.Trim <> "", Mid(J400107, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400407 = '" & SqlLiteral(If(J400107.Trim <> "", Mid(J400107, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J400107.Trim <> "" Then
                        SQLSTR = SQLSTR + ",J404007 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400107.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J404007 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J404107 = " & Val(DATA(64))
                    SQLSTR = SQLSTR + ",J404207 = " & Val(DATA(65))
                    SQLSTR = SQLSTR + ",J404407 = " & Val(DATA(66)) / 100000
                    SQLSTR = SQLSTR + ",J404507 = " & Val(DATA(67))
                    SQLSTR = SQLSTR + ",J404707 = " & Val(DATA(68))
                    SQLSTR = SQLSTR + ",J404807 = " & Val(DATA(69))

                    ' J400 slot 8 switches to the REC=07 record, taking its code from DATA1(0),
                    ' which J400108 also holds.
                    SQLSTR = SQLSTR + ",J400108 = '" & SqlLiteral(DATA1(0)) & "'"
                    SQLSTR = SQLSTR + ",J400208 = '" & SqlLiteral(If(J400108.Trim <> "", Mid(J400108, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400308 = '" & SqlLiteral(If(J400108.Trim <> "", Mid(J400108, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400408 = '" & SqlLiteral(If(J400108.Trim <> "", Mid(J400108, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J400108.Trim <> "" Then
                        SQLSTR = SQLSTR + ",J404008 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400108.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J404008 = ''"
                    End If
                    ' DATA1(1) and DATA1(2) are the first two numbers of J400 slot 8 and are
                    ' stored unscaled.
                    SQLSTR = SQLSTR + ",J404108 = " & Val(DATA1(1))
                    SQLSTR = SQLSTR + ",J404208 = " & Val(DATA1(2))
                    ' DATA1(3) is scaled by 1/100000, like the third number of every slot.
                    SQLSTR = SQLSTR + ",J404408 = " & Val(DATA1(3)) / 100000
                    SQLSTR = SQLSTR + ",J404508 = " & Val(DATA1(4))
                    SQLSTR = SQLSTR + ",J404708 = " & Val(DATA1(5))
                    SQLSTR = SQLSTR + ",J404808 = " & Val(DATA1(6))

                    ' J400 slot 9 takes its code from DATA1(7).
                    SQLSTR = SQLSTR + ",J400109 = '" & SqlLiteral(DATA1(7)) & "'"
                    SQLSTR = SQLSTR + ",J400209 = '" & SqlLiteral(If(J400109.Trim <> "", Mid(J400109, 1, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400309 = '" & SqlLiteral(If(J400109.Trim <> "", Mid(J400109, 3, 2), "")) & "'"
                    SQLSTR = SQLSTR + ",J400409 = '" & SqlLiteral(If(J400109.Trim <> "", Mid(J400109, 5, 2), "")) & "'"
                    If nendo01.Trim <> "" And J400109.Trim <> "" Then
                        SQLSTR = SQLSTR + ",J404009 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400109.Trim) & "'")) & "'"
                    Else
                        SQLSTR = SQLSTR + ",J404009 = ''"
                    End If
                    SQLSTR = SQLSTR + ",J404109 = " & Val(DATA1(8))
                    SQLSTR = SQLSTR + ",J404209 = " & Val(DATA1(9))
                    ' DATA1(10) is the third number of J400 slot 9 and is scaled.
                    SQLSTR = SQLSTR + ",J404409 = " & Val(DATA1(10)) / 100000
                    SQLSTR = SQLSTR + ",J404509 = " & Val(DATA1(11))
                    SQLSTR = SQLSTR + ",J404709 = " & Val(DATA1(12))
                    SQLSTR = SQLSTR + ",J404809 = " & Val(DATA1(13))

                    ' Indexes 14 to 34 of the REC=07 record fill J4191 to J5220 in the order
                    ' listed, with scaling on indexes 29, 32 and 34 only.
                    SQLSTR = SQLSTR + ",J4191 = " & Val(DATA1(14))
                    ' J4201 onward follow DATA1(15) to DATA1(25) one to one, mirroring the J3
                    ' fields filled from REC=06.
                    SQLSTR = SQLSTR + ",J4201 = " & Val(DATA1(15))
                    SQLSTR = SQLSTR + ",J4202 = " & Val(DATA1(16))
                    SQLSTR = SQLSTR + ",J4205 = " & Val(DATA1(17))
                    SQLSTR = SQLSTR + ",J4207 = " & Val(DATA1(18))
                    SQLSTR = SQLSTR + ",J4208 = " & Val(DATA1(19))
                    SQLSTR = SQLSTR + ",J4211 = " & Val(DATA1(20))
                    SQLSTR = SQLSTR + ",J4212 = " & Val(DATA1(21))
                    SQLSTR = SQLSTR + ",J4215 = " & Val(DATA1(22))
                    SQLSTR = SQLSTR + ",J4217 = " & Val(DATA1(23))
                    SQLSTR = SQLSTR + ",J4218 = " & Val(DATA1(24))
                    SQLSTR = SQLSTR + ",J4221 = " & Val(DATA1(25))
                    ' J5191 begins the J5 fields at DATA1(26).
                    SQLSTR = SQLSTR + ",J5191 = " & Val(DATA1(26))
                    SQLSTR = SQLSTR + ",J5211 = " & Val(DATA1(27))
                    SQLSTR = SQLSTR + ",J5212 = " & Val(DATA1(28))
                    ' J5213, J5218 and J5220 are scaled by 1/1000 rather than 1/100000; 1500 is
                    ' written as 1.5.
                    SQLSTR = SQLSTR + ",J5213 = " & Val(DATA1(29)) / 1000
                    SQLSTR = SQLSTR + ",J5215 = " & Val(DATA1(30))
                    SQLSTR = SQLSTR + ",J5217 = " & Val(DATA1(31))
                    ' DATA1(32) is scaled by 1/1000, so 2500 becomes 2.5.
                    SQLSTR = SQLSTR + ",J5218 = " & Val(DATA1(32)) / 1000
                    SQLSTR = SQLSTR + ",J5219 = " & Val(DATA1(33))
                    ' DATA1(34) is the last REC=07 value in the SET list. 750 becomes 0.75.
                    SQLSTR = SQLSTR + ",J5220 = " & Val(DATA1(34)) / 1000

                    ' SEL is written as 0 on both update and insert, whatever value the row held
                    ' before.
                    SQLSTR = SQLSTR + ",SEL = " & "0"
                    ' Date.Today is converted with the same culture short date format as nendo.
                    ' The time is always midnight, so only the date appears.
                    SQLSTR = SQLSTR + ",CDATE = '" & Date.Today & "'"
                    ' The space before WHERE separates it from the closing quote of CDATE.
                    SQLSTR = SQLSTR + " WHERE "
                    ' Rows are matched by CHKKEY alone. Every row carrying this key is overwritten
                    ' with the same values.
                    SQLSTR = SQLSTR + "CHKKEY = '" & SqlLiteral(CHKKEY) & "'"
                    ' A count of zero or less is taken to mean no row has this key yet, and only
                    ' then is the INSERT built. The UPDATE and INSERT must always write the same
                    ' values, so any change to one expression has to be repeated in both.
                    If dbj.ExecuteSql5(SQLSTR) <= 0 Then

                        ' The UPDATE has already run by this point, so the buffer is reused for
                        ' the INSERT.
                        SQLSTR = ""
                        ' The column list below and the Values list after it are matched by
                        ' position only. Adding, removing or moving a field means editing the SET
                        ' list, this column list and the Values list in step. A single misaligned
                        ' entry shifts every later value into the wrong column.
                        SQLSTR = SQLSTR + "Insert Into JISY07002"
                        ' The column list follows the SET order exactly, so each column here can
                        ' be checked against the matching SET line.
                        SQLSTR = SQLSTR + "  ("
                        ' NENDO is position 1 of 245 columns, and the Values list must also hold
                        ' 245 entries.
                        SQLSTR = SQLSTR + "NENDO"
                        SQLSTR = SQLSTR + ",TUKI"
                        SQLSTR = SQLSTR + ",TCD"
                        SQLSTR = SQLSTR + ",HCD"
                        SQLSTR = SQLSTR + ",DIV"
                        SQLSTR = SQLSTR + ",CHKKEY"
                        ' J1191 is position 7 and pairs with the REC=02 lookup in the values.
                        SQLSTR = SQLSTR + ",J1191"
                        SQLSTR = SQLSTR + ",J2191"
                        SQLSTR = SQLSTR + ",J3021"
                        SQLSTR = SQLSTR + ",J3031"
                        ' J300101 is position 11. The nine J300 slots of eleven columns each fill
                        ' positions 11 to 109.
                        SQLSTR = SQLSTR + ",J300101"
                        SQLSTR = SQLSTR + ",J300201"
                        SQLSTR = SQLSTR + ",J300301"
                        SQLSTR = SQLSTR + ",J300401"
                        SQLSTR = SQLSTR + ",J304001"
                        SQLSTR = SQLSTR + ",J304101"
                        SQLSTR = SQLSTR + ",J304201"
                        SQLSTR = SQLSTR + ",J304401"
                        SQLSTR = SQLSTR + ",J304501"
                        SQLSTR = SQLSTR + ",J304701"
                        SQLSTR = SQLSTR + ",J304801"
                        SQLSTR = SQLSTR + ",J300102"
                        SQLSTR = SQLSTR + ",J300202"
                        SQLSTR = SQLSTR + ",J300302"
                        SQLSTR = SQLSTR + ",J300402"
                        SQLSTR = SQLSTR + ",J304002"
                        SQLSTR = SQLSTR + ",J304102"
                        SQLSTR = SQLSTR + ",J304202"
                        SQLSTR = SQLSTR + ",J304402"
                        SQLSTR = SQLSTR + ",J304502"
                        SQLSTR = SQLSTR + ",J304702"
                        SQLSTR = SQLSTR + ",J304802"
                        SQLSTR = SQLSTR + ",J300103"
                        SQLSTR = SQLSTR + ",J300203"
                        SQLSTR = SQLSTR + ",J300303"
                        SQLSTR = SQLSTR + ",J300403"
                        SQLSTR = SQLSTR + ",J304003"
                        SQLSTR = SQLSTR + ",J304103"
                        SQLSTR = SQLSTR + ",J304203"
                        SQLSTR = SQLSTR + ",J304403"
                        SQLSTR = SQLSTR + ",J304503"
                        SQLSTR = SQLSTR + ",J304703"
                        SQLSTR = SQLSTR + ",J304803"
                        SQLSTR = SQLSTR + ",J300104"
                        SQLSTR = SQLSTR + ",J300204"
                        SQLSTR = SQLSTR + ",J300304"
                        SQLSTR = SQLSTR + ",J300404"
                        SQLSTR = SQLSTR + ",J304004"
                        SQLSTR = SQLSTR + ",J304104"
                        SQLSTR = SQLSTR + ",J304204"
                        SQLSTR = SQLSTR + ",J304404"
                        SQLSTR = SQLSTR + ",J304504"
                        SQLSTR = SQLSTR + ",J304704"
                        SQLSTR = SQLSTR + ",J304804"
                        SQLSTR = SQLSTR + ",J300105"
                        SQLSTR = SQLSTR + ",J300205"
                        SQLSTR = SQLSTR + ",J300305"
                        SQLSTR = SQLSTR + ",J300405"
                        SQLSTR = SQLSTR + ",J304005"
                        SQLSTR = SQLSTR + ",J304105"
                        SQLSTR = SQLSTR + ",J304205"
                        SQLSTR = SQLSTR + ",J304405"
                        SQLSTR = SQLSTR + ",J304505"
                        SQLSTR = SQLSTR + ",J304705"
                        SQLSTR = SQLSTR + ",J304805"
                        SQLSTR = SQLSTR + ",J300106"
                        SQLSTR = SQLSTR + ",J300206"
                        SQLSTR = SQLSTR + ",J300306"
                        SQLSTR = SQLSTR + ",J300406"
                        SQLSTR = SQLSTR + ",J304006"
                        SQLSTR = SQLSTR + ",J304106"
                        SQLSTR = SQLSTR + ",J304206"
                        SQLSTR = SQLSTR + ",J304406"
                        SQLSTR = SQLSTR + ",J304506"
                        SQLSTR = SQLSTR + ",J304706"
                        SQLSTR = SQLSTR + ",J304806"
                        SQLSTR = SQLSTR + ",J300107"
                        SQLSTR = SQLSTR + ",J300207"
                        SQLSTR = SQLSTR + ",J300307"
                        SQLSTR = SQLSTR + ",J300407"
                        SQLSTR = SQLSTR + ",J304007"
                        SQLSTR = SQLSTR + ",J304107"
                        SQLSTR = SQLSTR + ",J304207"
                        SQLSTR = SQLSTR + ",J304407"
                        SQLSTR = SQLSTR + ",J304507"
                        SQLSTR = SQLSTR + ",J304707"
                        SQLSTR = SQLSTR + ",J304807"
                        SQLSTR = SQLSTR + ",J300108"
                        SQLSTR = SQLSTR + ",J300208"
                        SQLSTR = SQLSTR + ",J300308"
                        SQLSTR = SQLSTR + ",J300408"
                        SQLSTR = SQLSTR + ",J304008"
                        SQLSTR = SQLSTR + ",J304108"
                        SQLSTR = SQLSTR + ",J304208"
                        SQLSTR = SQLSTR + ",J304408"
                        SQLSTR = SQLSTR + ",J304508"
                        SQLSTR = SQLSTR + ",J304708"
                        SQLSTR = SQLSTR + ",J304808"
                        SQLSTR = SQLSTR + ",J300109"
                        SQLSTR = SQLSTR + ",J300209"
                        SQLSTR = SQLSTR + ",J300309"
                        SQLSTR = SQLSTR + ",J300409"
                        SQLSTR = SQLSTR + ",J304009"
                        SQLSTR = SQLSTR + ",J304109"
                        SQLSTR = SQLSTR + ",J304209"
                        SQLSTR = SQLSTR + ",J304409"
                        SQLSTR = SQLSTR + ",J304509"
                        SQLSTR = SQLSTR + ",J304709"
                        SQLSTR = SQLSTR + ",J304809"
                        ' J3191 is position 110. The fourteen REC=06 single fields take positions
                        ' 110 to 123.
                        SQLSTR = SQLSTR + ",J3191"
                        SQLSTR = SQLSTR + ",J3201"
                        SQLSTR = SQLSTR + ",J3202"
                        SQLSTR = SQLSTR + ",J3205"
                        SQLSTR = SQLSTR + ",J3207"
                        SQLSTR = SQLSTR + ",J3208"
                        SQLSTR = SQLSTR + ",J3211"
                        SQLSTR = SQLSTR + ",J3212"
                        SQLSTR = SQLSTR + ",J3215"
                        SQLSTR = SQLSTR + ",J3217"
                        SQLSTR = SQLSTR + ",J3218"
                        SQLSTR = SQLSTR + ",J3221"
                        SQLSTR = SQLSTR + ",J4021"
                        SQLSTR = SQLSTR + ",J4031"
                        ' J400101 is position 124. The J400 group fills positions 124 to 222.
                        SQLSTR = SQLSTR + ",J400101"
                        SQLSTR = SQLSTR + ",J400201"
                        SQLSTR = SQLSTR + ",J400301"
                        SQLSTR = SQLSTR + ",J400401"
                        SQLSTR = SQLSTR + ",J404001"
                        SQLSTR = SQLSTR + ",J404101"
                        SQLSTR = SQLSTR + ",J404201"
                        SQLSTR = SQLSTR + ",J404401"
                        SQLSTR = SQLSTR + ",J404501"
                        SQLSTR = SQLSTR + ",J404701"
                        SQLSTR = SQLSTR + ",J404801"
                        SQLSTR = SQLSTR + ",J400102"
                        SQLSTR = SQLSTR + ",J400202"
                        SQLSTR = SQLSTR + ",J400302"
                        SQLSTR = SQLSTR + ",J400402"
                        SQLSTR = SQLSTR + ",J404002"
                        SQLSTR = SQLSTR + ",J404102"
                        SQLSTR = SQLSTR + ",J404202"
                        SQLSTR = SQLSTR + ",J404402"
                        SQLSTR = SQLSTR + ",J404502"
                        SQLSTR = SQLSTR + ",J404702"
                        SQLSTR = SQLSTR + ",J404802"
                        SQLSTR = SQLSTR + ",J400103"
                        SQLSTR = SQLSTR + ",J400203"
                        SQLSTR = SQLSTR + ",J400303"
                        SQLSTR = SQLSTR + ",J400403"
                        SQLSTR = SQLSTR + ",J404003"
                        SQLSTR = SQLSTR + ",J404103"
                        SQLSTR = SQLSTR + ",J404203"
                        SQLSTR = SQLSTR + ",J404403"
                        SQLSTR = SQLSTR + ",J404503"
                        SQLSTR = SQLSTR + ",J404703"
                        SQLSTR = SQLSTR + ",J404803"
                        SQLSTR = SQLSTR + ",J400104"
                        SQLSTR = SQLSTR + ",J400204"
                        SQLSTR = SQLSTR + ",J400304"
                        SQLSTR = SQLSTR + ",J400404"
                        SQLSTR = SQLSTR + ",J404004"
                        SQLSTR = SQLSTR + ",J404104"
                        SQLSTR = SQLSTR + ",J404204"
                        SQLSTR = SQLSTR + ",J404404"
                        SQLSTR = SQLSTR + ",J404504"
                        SQLSTR = SQLSTR + ",J404704"
                        SQLSTR = SQLSTR + ",J404804"
                        SQLSTR = SQLSTR + ",J400105"
                        SQLSTR = SQLSTR + ",J400205"
                        SQLSTR = SQLSTR + ",J400305"
                        SQLSTR = SQLSTR + ",J400405"
                        SQLSTR = SQLSTR + ",J404005"
                        SQLSTR = SQLSTR + ",J404105"
                        SQLSTR = SQLSTR + ",J404205"
                        SQLSTR = SQLSTR + ",J404405"
                        SQLSTR = SQLSTR + ",J404505"
                        SQLSTR = SQLSTR + ",J404705"
                        SQLSTR = SQLSTR + ",J404805"
                        SQLSTR = SQLSTR + ",J400106"
                        SQLSTR = SQLSTR + ",J400206"
                        SQLSTR = SQLSTR + ",J400306"
                        SQLSTR = SQLSTR + ",J400406"
                        SQLSTR = SQLSTR + ",J404006"
                        SQLSTR = SQLSTR + ",J404106"
                        SQLSTR = SQLSTR + ",J404206"
                        SQLSTR = SQLSTR + ",J404406"
                        SQLSTR = SQLSTR + ",J404506"
                        SQLSTR = SQLSTR + ",J404706"
                        SQLSTR = SQLSTR + ",J404806"
                        SQLSTR = SQLSTR + ",J400107"
                        SQLSTR = SQLSTR + ",J400207"
                        SQLSTR = SQLSTR + ",J400307"
                        SQLSTR = SQLSTR + ",J400407"
                        SQLSTR = SQLSTR + ",J404007"
                        SQLSTR = SQLSTR + ",J404107"
                        SQLSTR = SQLSTR + ",J404207"
                        SQLSTR = SQLSTR + ",J404407"
                        SQLSTR = SQLSTR + ",J404507"
                        SQLSTR = SQLSTR + ",J404707"
                        SQLSTR = SQLSTR + ",J404807"
                        SQLSTR = SQLSTR + ",J400108"
                        SQLSTR = SQLSTR + ",J400208"
                        SQLSTR = SQLSTR + ",J400308"
                        SQLSTR = SQLSTR + ",J400408"
                        SQLSTR = SQLSTR + ",J404008"
                        SQLSTR = SQLSTR + ",J404108"
                        SQLSTR = SQLSTR + ",J404208"
                        SQLSTR = SQLSTR + ",J404408"
                        SQLSTR = SQLSTR + ",J404508"
                        SQLSTR = SQLSTR + ",J404708"
                        SQLSTR = SQLSTR + ",J404808"
                        SQLSTR = SQLSTR + ",J400109"
                        SQLSTR = SQLSTR + ",J400209"
                        SQLSTR = SQLSTR + ",J400309"
                        SQLSTR = SQLSTR + ",J400409"
                        SQLSTR = SQLSTR + ",J404009"
                        SQLSTR = SQLSTR + ",J404109"
                        SQLSTR = SQLSTR + ",J404209"
                        SQLSTR = SQLSTR + ",J404409"
                        SQLSTR = SQLSTR + ",J404509"
                        SQLSTR = SQLSTR + ",J404709"
                        SQLSTR = SQLSTR + ",J404809"
                        ' J4191 is position 223, and the REC=07 single fields run to J5220 at
                        ' position 243.
                        SQLSTR = SQLSTR + ",J4191"
                        SQLSTR = SQLSTR + ",J4201"
                        SQLSTR = SQLSTR + ",J4202"
                        SQLSTR = SQLSTR + ",J4205"
                        SQLSTR = SQLSTR + ",J4207"
                        SQLSTR = SQLSTR + ",J4208"
                        SQLSTR = SQLSTR + ",J4211"
                        SQLSTR = SQLSTR + ",J4212"
                        SQLSTR = SQLSTR + ",J4215"
                        SQLSTR = SQLSTR + ",J4217"
                        SQLSTR = SQLSTR + ",J4218"
                        SQLSTR = SQLSTR + ",J4221"
                        SQLSTR = SQLSTR + ",J5191"
                        SQLSTR = SQLSTR + ",J5211"
                        SQLSTR = SQLSTR + ",J5212"
                        SQLSTR = SQLSTR + ",J5213"
                        SQLSTR = SQLSTR + ",J5215"
                        SQLSTR = SQLSTR + ",J5217"
                        SQLSTR = SQLSTR + ",J5218"
                        SQLSTR = SQLSTR + ",J5219"
                        SQLSTR = SQLSTR + ",J5220"
                        ' SEL is position 244.
                        SQLSTR = SQLSTR + ",SEL"
                        ' CDATE is position 245, the last column.
                        SQLSTR = SQLSTR + ",CDATE"
                        ' The value list starts here, and its first entry must be NENDO's.
                        SQLSTR = SQLSTR + ") Values  ("
                        ' From here the values must match the column list above one for one. They
                        ' repeat the UPDATE's expressions, including a second round of name
                        ' lookups.
                        SQLSTR = SQLSTR + " '" & nendo & "'"
                        ' Position 2 is TUKI, written as SQL null.
                        SQLSTR = SQLSTR + ", " & "null"
                        ' The prefecture parameter goes into the text without SqlLiteral or
                        ' quotes, so it must be a plain numeric string for the statement to parse.
                        SQLSTR = SQLSTR + "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Val followed by ToString("000") pads the insurer code. "7" gives "007",
                        ' and "12A" gives "012".
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(2, i)).ToString("000")
                        SQLSTR = SQLSTR + "," & "00"
                        ' Position 6 holds the same SqlLiteral form of the key as the UPDATE's
                        ' WHERE clause, so a later run finds this row by it.
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(CHKKEY) & "'"
                        ' These two lookups are run again for the insert with the same filters as
                        ' in the UPDATE, so both paths store the same J1191 and J2191.
                        SQLSTR = SQLSTR + "," & Val(ワーク参照2("JISYFDW2", "DATA43", "様式=Y06001 AND REC=02" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                        SQLSTR = SQLSTR + "," & Val(ワーク参照2("JISYFDW2", "DATA43", "様式=Y06001 AND REC=04" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                        ' Positions 9 and 10 are J3021 and J3031, taken from columns 19 and 20.
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(19, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(20, i))
                        ' Position 11. The space before the quote lies outside the literal, so it
                        ' does not become part of the stored code.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(JISYFDW2(21, i)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300101.Trim <> "", Mid(J300101, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300101.Trim <> "", Mid(J300101, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300101.Trim <> "", Mid(J300101, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J300101.Trim <> "" Then
                            ' The name lookup repeats the one in the UPDATE. A row that is
                            ' inserted gets the name from this second call.
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300101.Trim) & "'")) & "'"
                        Else
                            ' This empty name keeps the value count at 245 when the lookup is
                            ' skipped.
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(22, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(23, i))
                        ' Position 18 holds the scaled third number of slot 1, from column 24.
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(24, i)) / 100000
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(25, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(26, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(27, i))
                        ' J300 slot 2 starts at position 22.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(JISYFDW2(28, i)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300102.Trim <> "", Mid(J300102, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300102.Trim <> "", Mid(J300102, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300102.Trim <> "", Mid(J300102, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J300102.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300102.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(29, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(30, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(31, i)) / 100000
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(32, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(33, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(34, i))
                        ' J300 slot 3 starts at position 33.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(JISYFDW2(35, i)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300103.Trim <> "", Mid(J300103, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300103.Trim <> "", Mid(J300103, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300103.Trim <> "", Mid(J300103, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J300103.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300103.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(36, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(37, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(38, i)) / 100000
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(39, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(40, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(41, i))
                        ' J300 slot 4 starts at position 44.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(JISYFDW2(42, i)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300104.Trim <> "", Mid(J300104, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300104.Trim <> "", Mid(J300104, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300104.Trim <> "", Mid(J300104, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J300104.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300104.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(43, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(44, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(45, i)) / 100000
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(46, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(47, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(48, i))
                        ' J300 slot 5 starts at position 55.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(JISYFDW2(49, i)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300105.Trim <> "", Mid(J300105, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300105.Trim <> "", Mid(J300105, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300105.Trim <> "", Mid(J300105, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J300105.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300105.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(50, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(51, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(52, i)) / 100000
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(53, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(54, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(55, i))
                        ' J300 slot 6 starts at position 66.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(JISYFDW2(56, i)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300106.Trim <> "", Mid(J300106, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300106.Trim <> "", Mid(J300106, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300106.Trim <> "", Mid(J300106, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J300106.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300106.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(57, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(58, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(59, i)) / 100000
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(60, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(61, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(62, i))
                        ' J300 slot 7 starts at position 77.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(JISYFDW2(63, i)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300107.Trim <> "", Mid(J300107, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300107.Trim <> "", Mid(J300107, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300107.Trim <> "", Mid(J300107, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J300107.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300107.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(64, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(65, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(66, i)) / 100000
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(67, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(68, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(69, i))
                        ' J300 slot 8 starts at position 88.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(JISYFDW2(70, i)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300108.Trim <> "", Mid(J300108, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300108.Trim <> "", Mid(J300108, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300108.Trim <> "", Mid(J300108, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J300108.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300108.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(71, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(72, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(73, i)) / 100000
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(74, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(75, i))
                        SQLSTR = SQLSTR + "," & Val(JISYFDW2(76, i))
                        ' J300 slot 9 starts at position 99 with DATA(0) and ends at position 109.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(DATA(0)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300109.Trim <> "", Mid(J300109, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300109.Trim <> "", Mid(J300109, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J300109.Trim <> "", Mid(J300109, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J300109.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J300109.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(DATA(1))
                        SQLSTR = SQLSTR + "," & Val(DATA(2))
                        SQLSTR = SQLSTR + "," & Val(DATA(3)) / 100000
                        SQLSTR = SQLSTR + "," & Val(DATA(4))
                        SQLSTR = SQLSTR + "," & Val(DATA(5))
                        SQLSTR = SQLSTR + "," & Val(DATA(6))
                        ' DATA(7) to DATA(20) line up with J3191 to J4031 in the column list.
                        SQLSTR = SQLSTR + "," & Val(DATA(7))
                        SQLSTR = SQLSTR + "," & Val(DATA(8))
                        SQLSTR = SQLSTR + "," & Val(DATA(9))
                        SQLSTR = SQLSTR + "," & Val(DATA(10))
                        SQLSTR = SQLSTR + "," & Val(DATA(11))
                        SQLSTR = SQLSTR + "," & Val(DATA(12))
                        SQLSTR = SQLSTR + "," & Val(DATA(13))
                        SQLSTR = SQLSTR + "," & Val(DATA(14))
                        SQLSTR = SQLSTR + "," & Val(DATA(15))
                        SQLSTR = SQLSTR + "," & Val(DATA(16))
                        SQLSTR = SQLSTR + "," & Val(DATA(17))
                        SQLSTR = SQLSTR + "," & Val(DATA(18))
                        SQLSTR = SQLSTR + "," & Val(DATA(19))
                        SQLSTR = SQLSTR + "," & Val(DATA(20))
                        ' Position 124 holds J400 slot 1's code, from DATA(21).
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(DATA(21)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400101.Trim <> "", Mid(J400101, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400101.Trim <> "", Mid(J400101, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400101.Trim <> "", Mid(J400101, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J400101.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400101.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(DATA(22))
                        SQLSTR = SQLSTR + "," & Val(DATA(23))
                        SQLSTR = SQLSTR + "," & Val(DATA(24)) / 100000
                        SQLSTR = SQLSTR + "," & Val(DATA(25))
                        SQLSTR = SQLSTR + "," & Val(DATA(26))
                        SQLSTR = SQLSTR + "," & Val(DATA(27))
                        ' J400 slot 2 starts at position 135.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(DATA(28)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400102.Trim <> "", Mid(J400102, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400102.Trim <> "", Mid(J400102, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400102.Trim <> "", Mid(J400102, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J400102.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400102.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(DATA(29))
                        SQLSTR = SQLSTR + "," & Val(DATA(30))
                        SQLSTR = SQLSTR + "," & Val(DATA(31)) / 100000
                        SQLSTR = SQLSTR + "," & Val(DATA(32))
                        SQLSTR = SQLSTR + "," & Val(DATA(33))
                        SQLSTR = SQLSTR + "," & Val(DATA(34))
                        ' J400 slot 3 starts at position 146.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(DATA(35)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400103.Trim <> "", Mid(J400103, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400103.Trim <> "", Mid(J400103, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400103.Trim <> "", Mid(J400103, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J400103.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400103.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(DATA(36))
                        SQLSTR = SQLSTR + "," & Val(DATA(37))
                        SQLSTR = SQLSTR + "," & Val(DATA(38)) / 100000
                        SQLSTR = SQLSTR + "," & Val(DATA(39))
                        SQLSTR = SQLSTR + "," & Val(DATA(40))
                        SQLSTR = SQLSTR + "," & Val(DATA(41))
                        ' J400 slot 4 starts at position 157.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(DATA(42)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400104.Trim <> "", Mid(J400104, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400104.Trim <> "", Mid(J400104, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400104.Trim <> "", Mid(J400104, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J400104.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400104.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(DATA(43))
                        SQLSTR = SQLSTR + "," & Val(DATA(44))
                        SQLSTR = SQLSTR + "," & Val(DATA(45)) / 100000
                        SQLSTR = SQLSTR + "," & Val(DATA(46))
                        SQLSTR = SQLSTR + "," & Val(DATA(47))
                        SQLSTR = SQLSTR + "," & Val(DATA(48))
                        ' J400 slot 5 starts at position 168.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(DATA(49)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400105.Trim <> "", Mid(J400105, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400105.Trim <> "", Mid(J400105, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400105.Trim <> "", Mid(J400105, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J400105.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400105.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(DATA(50))
                        SQLSTR = SQLSTR + "," & Val(DATA(51))
                        SQLSTR = SQLSTR + "," & Val(DATA(52)) / 100000
                        SQLSTR = SQLSTR + "," & Val(DATA(53))
                        SQLSTR = SQLSTR + "," & Val(DATA(54))
                        SQLSTR = SQLSTR + "," & Val(DATA(55))
                        ' J400 slot 6 starts at position 179.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(DATA(56)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400106.Trim <> "", Mid(J400106, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400106.Trim <> "", Mid(J400106, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400106.Trim <> "", Mid(J400106, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J400106.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400106.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(DATA(57))
                        SQLSTR = SQLSTR + "," & Val(DATA(58))
                        SQLSTR = SQLSTR + "," & Val(DATA(59)) / 100000
                        SQLSTR = SQLSTR + "," & Val(DATA(60))
                        SQLSTR = SQLSTR + "," & Val(DATA(61))
                        SQLSTR = SQLSTR + "," & Val(DATA(62))
                        ' J400 slot 7 starts at position 190.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(DATA(63)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400107.Trim <> "", Mid(J400107, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400107.Trim <> "", Mid(J400107, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400107.Trim <> "", Mid(J400107, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J400107.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400107.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(DATA(64))
                        SQLSTR = SQLSTR + "," & Val(DATA(65))
                        SQLSTR = SQLSTR + "," & Val(DATA(66)) / 100000
                        SQLSTR = SQLSTR + "," & Val(DATA(67))
                        SQLSTR = SQLSTR + "," & Val(DATA(68))
                        SQLSTR = SQLSTR + "," & Val(DATA(69))

                        ' J400 slot 8 starts at position 201, and its values switch to the REC=07
                        ' record.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(DATA1(0)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400108.Trim <> "", Mid(J400108, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400108.Trim <> "", Mid(J400108, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400108.Trim <> "", Mid(J400108, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J400108.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400108.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(DATA1(1))
                        SQLSTR = SQLSTR + "," & Val(DATA1(2))
                        SQLSTR = SQLSTR + "," & Val(DATA1(3)) / 100000
                        SQLSTR = SQLSTR + "," & Val(DATA1(4))
                        SQLSTR = SQLSTR + "," & Val(DATA1(5))
                        SQLSTR = SQLSTR + "," & Val(DATA1(6))
                        ' J400 slot 9 starts at position 212 and ends at position 222.
                        SQLSTR = SQLSTR + ", '" & SqlLiteral(DATA1(7)) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400109.Trim <> "", Mid(J400109, 1, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400109.Trim <> "", Mid(J400109, 3, 2), "")) & "'"
                        SQLSTR = SQLSTR + ",'" & SqlLiteral(If(J400109.Trim <> "", Mid(J400109, 5, 2), "")) & "'"
                        If nendo01.Trim <> "" And J400109.Trim <> "" Then
                            SQLSTR = SQLSTR + ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & SqlLiteral(J400109.Trim) & "'")) & "'"
                        Else
                            SQLSTR = SQLSTR + ",''"
                        End If
                        SQLSTR = SQLSTR + "," & Val(DATA1(8))
                        SQLSTR = SQLSTR + "," & Val(DATA1(9))
                        SQLSTR = SQLSTR + "," & Val(DATA1(10)) / 100000
                        SQLSTR = SQLSTR + "," & Val(DATA1(11))
                        SQLSTR = SQLSTR + "," & Val(DATA1(12))
                        SQLSTR = SQLSTR + "," & Val(DATA1(13))
                        ' DATA1(14) to DATA1(34) line up with J4191 to J5220 in the column list.
                        ' Indexes 29, 32 and 34 are scaled by 1/1000 here as in the UPDATE.
                        SQLSTR = SQLSTR + "," & Val(DATA1(14))
                        SQLSTR = SQLSTR + "," & Val(DATA1(15))
                        SQLSTR = SQLSTR + "," & Val(DATA1(16))
                        SQLSTR = SQLSTR + "," & Val(DATA1(17))
                        SQLSTR = SQLSTR + "," & Val(DATA1(18))
                        SQLSTR = SQLSTR + "," & Val(DATA1(19))
                        SQLSTR = SQLSTR + "," & Val(DATA1(20))
                        SQLSTR = SQLSTR + "," & Val(DATA1(21))
                        SQLSTR = SQLSTR + "," & Val(DATA1(22))
                        SQLSTR = SQLSTR + "," & Val(DATA1(23))
                        SQLSTR = SQLSTR + "," & Val(DATA1(24))
                        SQLSTR = SQLSTR + "," & Val(DATA1(25))
                        SQLSTR = SQLSTR + "," & Val(DATA1(26))
                        SQLSTR = SQLSTR + "," & Val(DATA1(27))
                        SQLSTR = SQLSTR + "," & Val(DATA1(28))
                        ' DATA1(29) lands at position 238, matching J5213 in the column list.
                        SQLSTR = SQLSTR + "," & Val(DATA1(29)) / 1000
                        SQLSTR = SQLSTR + "," & Val(DATA1(30))
                        SQLSTR = SQLSTR + "," & Val(DATA1(31))
                        ' DATA1(32) is position 241, matching J5218.
                        SQLSTR = SQLSTR + "," & Val(DATA1(32)) / 1000
                        SQLSTR = SQLSTR + "," & Val(DATA1(33))
                        ' DATA1(34) is position 243, matching J5220.
                        SQLSTR = SQLSTR + "," & Val(DATA1(34)) / 1000
                        ' SEL 0 and today's date close the list, matching the last two column
                        ' names.
                        SQLSTR = SQLSTR + "," & "0"
                        ' Date.Today is read again here, separately for each entry. Entries
                        ' processed either side of midnight therefore receive different CDATE
                        ' values.
                        SQLSTR = SQLSTR + ", '" & Date.Today & "'"
                        ' This closes the value list. The INSERT runs only when the UPDATE
                        ' reported no rows.
                        SQLSTR = SQLSTR + ")"

                        ' The row count from the insert is not checked. Only an exception from the
                        ' call ends the run.
                        dbj.ExecuteSql5(SQLSTR)
                    End If
                End If
            Next
        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' InnerException. Writes already run for earlier entries stay in place.
            Throw New Exception("DJIY0600112 " + ex.Message, ex)
        End Try

        ' True is returned once the loop completes, even when no entry matched and nothing was
        ' written.
        DJIY0600112 = True
    End Function

End Class
