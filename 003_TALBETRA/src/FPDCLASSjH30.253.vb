' Reads the in-memory grid JISYFDW2, where each column is one source record and each row one
' field, and writes rows of table JISY09F41 for columns whose row 7 is "Y0804F", whose row 3 is
' "07" and whose year falls in the given range. A column can carry up to seven slots, DIV 28 to
' 34, of nine values each. The outer loop picks the slot and the inner loop walks the columns up
' to the first empty year, so each column is read once per slot. For each slot a CHKKEY is built
' from year, prefecture code, insurer code and slot, an UPDATE is tried on that key, and an INSERT
' follows when ExecuteSql5 reports no row changed. JISYFDW2 must be filled before the call; errors
' are rethrown with the method name prefixed.
Option Explicit On

Partial Public Class FPDCLASSjH30
    '**************************************************************************************
    ' 機能      : (附表34)事業別保健事業実施状況報告ファイル
    '
    ' 返り値    : True ： 取込み成功  
    '             False : 取込み失敗  
    '
    '**************************************************************************************
    Public Function DJIY0804F14(g開始年度 As String, g終了年度 As String, _
                           gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False on the early exit below and becomes True only after both loops
        ' finish without an exception.
        DJIY0804F14 = False
        Try
            ' Exiting here returns False without touching the table; later errors are thrown
            ' rather than returned as False.
            If JISYFDW2 Is Nothing Then Exit Function

            Dim sql As String = ""           'SQL分
            Dim fn As Integer
            Dim wrYear As String             '年度変数 西暦
            Dim wrNENDO As String            '年度キー
            Dim wrHokenjyaNo As String       '保険者番号１
            Dim wrDIV As String              'モード
            Dim wrKEY As String              'チェックキー
            Dim wrField_DIV As String        '項目 
            Dim kInputArr() As String        '項目 

            ' fn is the slot number written to DIV. Slot 28 reads kInputArr(0..8), 29 reads 9..17,
            ' and so on up to 34 reading 54..62, so the offset is (fn - 28) * 9.
            For fn = 28 To 34

                ' Dimension 1 indexes the source records and dimension 0 their fields, so
                ' JISYFDW2(r, j) is field r of record j.
                For j As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' Row 0 holds the year. The first column with no year ends the scan for this
                    ' slot, so columns after a gap are never read.
                    If JISYFDW2(0, j) Is Nothing OrElse JISYFDW2(0, j) = "" Then    '年度
                        Exit For
                    End If
                    ' The year is taken as an offset from 2000 and padded to a yyyyMMdd string for
                    ' 1 January: "18" gives 2018 and "20180101", and a non-numeric year gives Val
                    ' 0 and "20000101".
                    wrYear = (Val(JISYFDW2(0, j)) + 2000).ToString("0000") & "0101"
                    ' DateTime.Parse returns a Date that is turned into a String on assignment, so
                    ' wrNENDO holds the current culture's date text for 1 January of that year.
                    ' This same text is compared with the range, written to NENDO and used in the
                    ' Refer filter.
                    wrNENDO = DateTime.Parse(wrYear.Substring(0, 4) + "/" + wrYear.Substring(4, 2) + "/" + wrYear.Substring(6, 2))
                    ' The range check compares strings, not dates, so g開始年度 and g終了年度 must be in
                    ' the same text form as wrNENDO for the bounds to order correctly.
                    If JISYFDW2(7, j) = "Y0804F" And JISYFDW2(3, j) = "07" And
                                    wrNENDO >= g開始年度 And wrNENDO <= g終了年度 Then
                        '保険者特定（レコードキーの作成）
                        wrHokenjyaNo = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The Integer slot number is held as text. It is read back as a number by
                        ' the comparisons with 28 to 34 and by Integer.Parse in the key.
                        wrDIV = fn              'モード
                        ' For example, 2018, "13", "001" and slot 28 give "20180000001300128". The
                        ' UPDATE matches on this key alone, so any change to its layout adds new
                        ' records instead of updating the old ones. The insurer code goes into the
                        ' key as three digits, so "5" and "005" give the same key.
                        wrKEY = DateTime.Parse(wrNENDO).ToString("yyyy") & "000000" & wrHokenjyaNo & Val(JISYFDW2(2, j)).ToString("000") & Integer.Parse(wrDIV).ToString("00")

                        ' Nothing is written for the column when ワーク有 returns False for its
                        ' insurer code in row 2, checked against 保険者マスタ with SEL=1. kInputArr
                        ' below copies rows 8 to 87, so kInputArr(i) is row i + 8.
                        If ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "SEL=1") Then
                            '*********************************************************************** 
                            '   2.項目定義 
                            '*********************************************************************** 
                            kInputArr = New String() {JISYFDW2(8, j), JISYFDW2(9, j), JISYFDW2(10, j), JISYFDW2(11, j), JISYFDW2(12, j), JISYFDW2(13, j), JISYFDW2(14, j), JISYFDW2(15, j), JISYFDW2(16, j), JISYFDW2(17, j), _
                    JISYFDW2(18, j), JISYFDW2(19, j), JISYFDW2(20, j), JISYFDW2(21, j), JISYFDW2(22, j), JISYFDW2(23, j), JISYFDW2(24, j), JISYFDW2(25, j), JISYFDW2(26, j), JISYFDW2(27, j), _
                    JISYFDW2(28, j), JISYFDW2(29, j), JISYFDW2(30, j), JISYFDW2(31, j), JISYFDW2(32, j), JISYFDW2(33, j), JISYFDW2(34, j), JISYFDW2(35, j), JISYFDW2(36, j), JISYFDW2(37, j), _
                    JISYFDW2(38, j), JISYFDW2(39, j), JISYFDW2(40, j), JISYFDW2(41, j), JISYFDW2(42, j), JISYFDW2(43, j), JISYFDW2(44, j), JISYFDW2(45, j), JISYFDW2(46, j), JISYFDW2(47, j), _
                    JISYFDW2(48, j), JISYFDW2(49, j), JISYFDW2(50, j), JISYFDW2(51, j), JISYFDW2(52, j), JISYFDW2(53, j), JISYFDW2(54, j), JISYFDW2(55, j), JISYFDW2(56, j), JISYFDW2(57, j), _
                    JISYFDW2(58, j), JISYFDW2(59, j), JISYFDW2(60, j), JISYFDW2(61, j), JISYFDW2(62, j), JISYFDW2(63, j), JISYFDW2(64, j), JISYFDW2(65, j), JISYFDW2(66, j), JISYFDW2(67, j), _
                    JISYFDW2(68, j), JISYFDW2(69, j), JISYFDW2(70, j), JISYFDW2(71, j), JISYFDW2(72, j), JISYFDW2(73, j), JISYFDW2(74, j), JISYFDW2(75, j), JISYFDW2(76, j), JISYFDW2(77, j), _
                    JISYFDW2(78, j), JISYFDW2(79, j), JISYFDW2(80, j), JISYFDW2(81, j), JISYFDW2(82, j), JISYFDW2(83, j), JISYFDW2(84, j), JISYFDW2(85, j), JISYFDW2(86, j), JISYFDW2(87, j)}

                            ' wrField_DIV is the slot's first value, its code. For slot 30 it is
                            ' kInputArr(18), which is row 26. It feeds J0001 to J0004 and the
                            ' J0010 lookup.
                            wrField_DIV = If(wrDIV = 28, kInputArr(0), If(wrDIV = 29, kInputArr(9), If(wrDIV = 30, kInputArr(18), If(wrDIV = 31, kInputArr(27), If(wrDIV = 32, kInputArr(36), If(wrDIV = 33, kInputArr(45), If(wrDIV = 34, kInputArr(54), " ")))))))     '項目取得
                            ' The UPDATE and the INSERT below set the same columns to the same
                            ' values, so a change to one must be made to the other as well.
                            sql = ""
                            sql = sql & "UPDATE JISY09F41"
                            sql = sql & "   SET "
                            sql = sql & "NENDO = '" & wrNENDO & "'"
                            sql = sql & ",TUKI = null"
                            ' TCD and HCD are written unquoted after zero padding: prefecture "5"
                            ' gives 05 and insurer "7" gives 007.
                            sql = sql & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                            sql = sql & ",HCD = " & Val(JISYFDW2(2, j)).ToString("000")
                            sql = sql & ",DIV = " & wrDIV
                            sql = sql & ",CHKKEY = '" & wrKEY.Replace("'", "''") & "'"
                            ' J0001 is the trimmed slot code, with single quotes doubled so the
                            ' text stays inside its SQL literal.
                            sql = sql & ",J0001 = '" & (If(wrDIV = 28, kInputArr(0), If(wrDIV = 29, kInputArr(9), If(wrDIV = 30, kInputArr(18), If(wrDIV = 31, kInputArr(27), If(wrDIV = 32, kInputArr(36), If(wrDIV = 33, kInputArr(45), If(wrDIV = 34, kInputArr(54), " ")))))))).Trim.Replace("'", "''") & "'"
                            ' A non-blank code is split into three two-character parts. A shorter
                            ' code gives shorter or empty parts.
                            sql = sql & ",J0002 = '" & If(wrField_DIV.Trim <> "", Mid(wrField_DIV, 1, 2).Trim.Replace("'", "''"), "") & "'"
                            sql = sql & ",J0003 = '" & If(wrField_DIV.Trim <> "", Mid(wrField_DIV, 3, 2).Trim.Replace("'", "''"), "") & "'"
                            sql = sql & ",J0004 = '" & If(wrField_DIV.Trim <> "", Mid(wrField_DIV, 5, 2).Trim.Replace("'", "''"), "") & "'"
                            ' J0010 is the 中名称 that Refer finds in 附表事業名 for this year's text,
                            ' 区分=2 and the trimmed code. Appending "" turns a Nothing result into
                            ' an empty string, and a blank code gives an empty J0010 without a
                            ' lookup.
                            If wrYear.Trim <> "" And wrField_DIV.Trim <> "" Then
                                sql = sql & ",J0010 = '" & (Refer("附表事業名", "中名称", "NENDO='" & wrNENDO & "' AND 区分=2 AND CD='" & wrField_DIV.Trim.Replace("'", "''") & "'") & "").Replace("'", "''") & "'"
                            Else
                                sql = sql & ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take slot values 1 to 5 through Val. Blank or
                            ' non-numeric text becomes 0, and "12abc" becomes 12.
                            sql = sql & ",J0011 = " & If(wrDIV = 28, Val(kInputArr(1)), If(wrDIV = 29, Val(kInputArr(10)), If(wrDIV = 30, Val(kInputArr(19)), If(wrDIV = 31, Val(kInputArr(28)), If(wrDIV = 32, Val(kInputArr(37)), If(wrDIV = 33, Val(kInputArr(46)), If(wrDIV = 34, Val(kInputArr(55)), 0)))))))
                            sql = sql & ",J0012 = " & If(wrDIV = 28, Val(kInputArr(2)), If(wrDIV = 29, Val(kInputArr(11)), If(wrDIV = 30, Val(kInputArr(20)), If(wrDIV = 31, Val(kInputArr(29)), If(wrDIV = 32, Val(kInputArr(38)), If(wrDIV = 33, Val(kInputArr(47)), If(wrDIV = 34, Val(kInputArr(56)), 0)))))))
                            sql = sql & ",J0013 = " & If(wrDIV = 28, Val(kInputArr(3)), If(wrDIV = 29, Val(kInputArr(12)), If(wrDIV = 30, Val(kInputArr(21)), If(wrDIV = 31, Val(kInputArr(30)), If(wrDIV = 32, Val(kInputArr(39)), If(wrDIV = 33, Val(kInputArr(48)), If(wrDIV = 34, Val(kInputArr(57)), 0)))))))
                            sql = sql & ",J0014 = " & If(wrDIV = 28, Val(kInputArr(4)), If(wrDIV = 29, Val(kInputArr(13)), If(wrDIV = 30, Val(kInputArr(22)), If(wrDIV = 31, Val(kInputArr(31)), If(wrDIV = 32, Val(kInputArr(40)), If(wrDIV = 33, Val(kInputArr(49)), If(wrDIV = 34, Val(kInputArr(58)), 0)))))))
                            sql = sql & ",J0015 = " & If(wrDIV = 28, Val(kInputArr(5)), If(wrDIV = 29, Val(kInputArr(14)), If(wrDIV = 30, Val(kInputArr(23)), If(wrDIV = 31, Val(kInputArr(32)), If(wrDIV = 32, Val(kInputArr(41)), If(wrDIV = 33, Val(kInputArr(50)), If(wrDIV = 34, Val(kInputArr(59)), 0)))))))
                            ' J0016 is always 0. The slot's value 6 goes to J0017 instead.
                            sql = sql & ",J0016 = 0"
                            ' J0017 is slot value 6 divided by 100000, so "250000" gives 2.5. The
                            ' Double is turned into text by the string concatenation.
                            sql = sql & ",J0017 = " & If(wrDIV = 28, Val(kInputArr(6)) / 100000, If(wrDIV = 29, Val(kInputArr(15)) / 100000, If(wrDIV = 30, Val(kInputArr(24)) / 100000, If(wrDIV = 31, Val(kInputArr(33)) / 100000, If(wrDIV = 32, Val(kInputArr(42)) / 100000, If(wrDIV = 33, Val(kInputArr(51)) / 100000, If(wrDIV = 34, Val(kInputArr(60)) / 100000, 0)))))))
                            ' J0018 and J0019 take slot values 7 and 8, the last of the nine.
                            sql = sql & ",J0018 = " & If(wrDIV = 28, Val(kInputArr(7)), If(wrDIV = 29, Val(kInputArr(16)), If(wrDIV = 30, Val(kInputArr(25)), If(wrDIV = 31, Val(kInputArr(34)), If(wrDIV = 32, Val(kInputArr(43)), If(wrDIV = 33, Val(kInputArr(52)), If(wrDIV = 34, Val(kInputArr(61)), 0)))))))
                            sql = sql & ",J0019 = " & If(wrDIV = 28, Val(kInputArr(8)), If(wrDIV = 29, Val(kInputArr(17)), If(wrDIV = 30, Val(kInputArr(26)), If(wrDIV = 31, Val(kInputArr(35)), If(wrDIV = 32, Val(kInputArr(44)), If(wrDIV = 33, Val(kInputArr(53)), If(wrDIV = 34, Val(kInputArr(62)), 0)))))))
                            ' SEL is reset to 0 and CDATE set to today's date text on every write,
                            ' whether update or insert.
                            sql = sql & ",SEL = 0"
                            sql = sql & ",CDATE = '" & DateTime.Today & "'"
                            sql = sql & " WHERE "
                            ' CHKKEY is the only match condition, so one row per year, prefecture,
                            ' insurer and slot is kept current.
                            sql = sql & "CHKKEY = '" & wrKEY.Replace("'", "''") & "'"

                            ' A result of zero or less from ExecuteSql5 leads to an INSERT with
                            ' the same key. Because of this, a second run updates the rows the
                            ' first one inserted instead of adding more.
                            If dbj.ExecuteSql5(sql) <= 0 Then
                                sql = ""
                                sql = sql & "Insert Into JISY09F41"
                                sql = sql & "  ("
                                sql = sql & "NENDO"
                                sql = sql & ",TUKI"
                                sql = sql & ",TCD"
                                sql = sql & ",HCD"
                                sql = sql & ",DIV"
                                sql = sql & ",CHKKEY"
                                sql = sql & ",J0001"
                                sql = sql & ",J0002"
                                sql = sql & ",J0003"
                                sql = sql & ",J0004"
                                sql = sql & ",J0010"
                                sql = sql & ",J0011"
                                sql = sql & ",J0012"
                                sql = sql & ",J0013"
                                sql = sql & ",J0014"
                                sql = sql & ",J0015"
                                sql = sql & ",J0016"
                                sql = sql & ",J0017"
                                sql = sql & ",J0018"
                                sql = sql & ",J0019"
                                sql = sql & ",SEL"
                                sql = sql & ",CDATE"
                                sql = sql & ") Values  ("
                                ' Values follow the column list order above: NENDO, TUKI, TCD,
                                ' HCD, DIV, CHKKEY, J0001 to J0004, J0010 to J0019, SEL and CDATE.
                                sql = sql & " '" & wrNENDO & "'"
                                sql = sql & ", null"
                                sql = sql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                                sql = sql & "," & Val(JISYFDW2(2, j)).ToString("000")
                                sql = sql & "," & wrDIV
                                sql = sql & ",'" & wrKEY.Replace("'", "''") & "'"
                                sql = sql & ", '" & (If(wrDIV = 28, kInputArr(0), If(wrDIV = 29, kInputArr(9), If(wrDIV = 30, kInputArr(18), If(wrDIV = 31, kInputArr(27), If(wrDIV = 32, kInputArr(36), If(wrDIV = 33, kInputArr(45), If(wrDIV = 34, kInputArr(54), " ")))))))).Trim.Replace("'", "''") & "'"
                                sql = sql & ",'" & If(wrField_DIV.Trim <> "", Mid(wrField_DIV, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                sql = sql & ",'" & If(wrField_DIV.Trim <> "", Mid(wrField_DIV, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                sql = sql & ",'" & If(wrField_DIV.Trim <> "", Mid(wrField_DIV, 5, 2).Trim.Replace("'", "''"), "") & "'"
                                If wrYear.Trim <> "" And wrField_DIV.Trim <> "" Then
                                    sql = sql & ", '" & (Refer("附表事業名", "中名称", "NENDO='" & wrNENDO & "' AND 区分=2 AND CD='" & wrField_DIV.Trim.Replace("'", "''") & "'") & "").Replace("'", "''") & "'"
                                Else
                                    sql = sql & ",''"
                                End If
                                ' The slot offsets here match the UPDATE's J0011 to J0015, so both
                                ' paths store the same numbers for a given slot.
                                sql = sql & "," & If(wrDIV = 28, Val(kInputArr(1)), If(wrDIV = 29, Val(kInputArr(10)), If(wrDIV = 30, Val(kInputArr(19)), If(wrDIV = 31, Val(kInputArr(28)), If(wrDIV = 32, Val(kInputArr(37)), If(wrDIV = 33, Val(kInputArr(46)), If(wrDIV = 34, Val(kInputArr(55)), 0)))))))
                                sql = sql & "," & If(wrDIV = 28, Val(kInputArr(2)), If(wrDIV = 29, Val(kInputArr(11)), If(wrDIV = 30, Val(kInputArr(20)), If(wrDIV = 31, Val(kInputArr(29)), If(wrDIV = 32, Val(kInputArr(38)), If(wrDIV = 33, Val(kInputArr(47)), If(wrDIV = 34, Val(kInputArr(56)), 0)))))))
                                sql = sql & "," & If(wrDIV = 28, Val(kInputArr(3)), If(wrDIV = 29, Val(kInputArr(12)), If(wrDIV = 30, Val(kInputArr(21)), If(wrDIV = 31, Val(kInputArr(30)), If(wrDIV = 32, Val(kInputArr(39)), If(wrDIV = 33, Val(kInputArr(48)), If(wrDIV = 34, Val(kInputArr(57)), 0)))))))
                                sql = sql & "," & If(wrDIV = 28, Val(kInputArr(4)), If(wrDIV = 29, Val(kInputArr(13)), If(wrDIV = 30, Val(kInputArr(22)), If(wrDIV = 31, Val(kInputArr(31)), If(wrDIV = 32, Val(kInputArr(40)), If(wrDIV = 33, Val(kInputArr(49)), If(wrDIV = 34, Val(kInputArr(58)), 0)))))))
                                sql = sql & "," & If(wrDIV = 28, Val(kInputArr(5)), If(wrDIV = 29, Val(kInputArr(14)), If(wrDIV = 30, Val(kInputArr(23)), If(wrDIV = 31, Val(kInputArr(32)), If(wrDIV = 32, Val(kInputArr(41)), If(wrDIV = 33, Val(kInputArr(50)), If(wrDIV = 34, Val(kInputArr(59)), 0)))))))
                                sql = sql & "," & "0"
                                sql = sql & "," & If(wrDIV = 28, Val(kInputArr(6)) / 100000, If(wrDIV = 29, Val(kInputArr(15)) / 100000, If(wrDIV = 30, Val(kInputArr(24)) / 100000, If(wrDIV = 31, Val(kInputArr(33)) / 100000, If(wrDIV = 32, Val(kInputArr(42)) / 100000, If(wrDIV = 33, Val(kInputArr(51)) / 100000, If(wrDIV = 34, Val(kInputArr(60)) / 100000, 0)))))))
                                sql = sql & "," & If(wrDIV = 28, Val(kInputArr(7)), If(wrDIV = 29, Val(kInputArr(16)), If(wrDIV = 30, Val(kInputArr(25)), If(wrDIV = 31, Val(kInputArr(34)), If(wrDIV = 32, Val(kInputArr(43)), If(wrDIV = 33, Val(kInputArr(52)), If(wrDIV = 34, Val(kInputArr(61)), 0)))))))
                                sql = sql & "," & If(wrDIV = 28, Val(kInputArr(8)), If(wrDIV = 29, Val(kInputArr(17)), If(wrDIV = 30, Val(kInputArr(26)), If(wrDIV = 31, Val(kInputArr(35)), If(wrDIV = 32, Val(kInputArr(44)), If(wrDIV = 33, Val(kInputArr(53)), If(wrDIV = 34, Val(kInputArr(62)), 0)))))))
                                sql = sql & "," & "0"
                                sql = sql & ", '" & DateTime.Today & "'"
                                sql = sql & ")"
                                ' The insert's own result is not checked, and the loop moves on to
                                ' the next column either way.
                                dbj.ExecuteSql5(sql)
                            End If
                        End If
                    End If
                Next j

            Next fn
        Catch ex As Exception
            ' Any failure, including one from ExecuteSql5, Refer or ワーク有, is rethrown with the
            ' method name in front and the original as inner exception, so it never comes back as
            ' False.
            Throw New Exception("DJIY0804F14 " & ex.Message, ex)
        End Try

        ' This line is reached only after every slot and column has been processed.
        DJIY0804F14 = True
    End Function
End Class
