' Copies incentive-round breakdown data from the two-dimensional work array JISYFDW2 into table
' JISY09F21A, producing one row for each qualifying column and each heading division from 28 to
' 34. A column qualifies when its row 7 is "Y08022F", its row 3 is "07", its year falls between
' the given bounds, and the ワーク有 check on its insurer code returns True. Each output row is
' identified by a composite CHKKEY built from year, prefecture, insurer and division. The code
' first issues an UPDATE on that key and inserts only when the UPDATE reports no affected rows.
' JISYFDW2 must be filled before the call: the function returns False when it is Nothing, returns
' True once every column has been scanned, and rethrows any failure with its own name prefixed.
Option Explicit On
Imports System.Data.SqlClient
Imports TALBETRA.CmdCommon
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' 機能      :事業費内訳データ作成02022F
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns>
    ''' False=失敗
    ''' True=成功
    ''' </returns>
    Public Function DJIY08022F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SqlStr As String
        ' Holds 1 January of the column's year as the text form of a Date. That same text is
        ' compared with the year bounds, written to NENDO and used in the name lookup.
        Dim wNeng As String
        Dim wNeng2 As String
        ' Holds ct2 as text. It is compared with 28 to 34 later on to pick the nine-value block
        ' for the current division.
        Dim w対象年月 As String
        Dim wHCD As String
        Dim w事業 As String

        ' Composite key that identifies one output row. It is used both to match the UPDATE and as
        ' the inserted CHKKEY value.
        Dim wCHKKEY As String
        ' Receives rows 8 to 87 of the current column, 80 values in all. Only indexes 0 to 62 are
        ' read.
        Dim JISYFDWArray() As String
        Dim wRet As Integer

        ' Defaults to failure, so any exit before the end reports False.
        DJIY08022F14 = False

        Try

            ' With no work array there is nothing to copy, so the method returns False without
            ' touching the table.
            If JISYFDW2 Is Nothing Then
                DJIY08022F14 = False
                Exit Function
            End If

            '事業費内訳データ格納()
            'D:	N－6 回_ｻｰﾋﾞｽ促進事業
            'E:	N－7 回_重症化予防事業
            'F:	N－8 回_重層的支援整備事業
            'G:	N－9 回_保険者努力支援制度
            'H:	N－10 回_ｲﾝｾﾝﾃｨﾌﾞ分
            '有:Y08022F INSERT時=Y08022H　UPDATE時=Y08022J0003が"07"

            SqlStr = ""
            '他所回ｸﾞﾙｰﾌﾟ
            For ct2 As Integer = 28 To 34  '28:ｻｰﾋﾞｽ促進事業ｲﾝｾﾝﾃｨﾌﾞ回
                ' All columns are rescanned for every division, so one qualifying column can yield
                ' up to seven rows that differ only in DIV and in the last two CHKKEY digits.
                For ct As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column whose row 0 is missing or empty ends the scan for this
                    ' division. Columns after it are never read.
                    If JISYFDW2(0, ct) Is Nothing Then Exit For
                    If JISYFDW2(0, ct) = "" Then Exit For

                    ' Row 0 is a year offset from 2000. For example, "25" gives 2025 and then
                    ' "20250101". Text that Val cannot read gives 0, so the result is "20000101".
                    wNeng2 = (Val(JISYFDW2(0, ct)) + 2000).ToString("0000") & "0101"
                    ' The parsed Date is stored into a String, so wNeng holds the date's text in
                    ' the current culture's format rather than the eight digits.
                    wNeng = Date.Parse(wNeng2.Substring(0, 4) & "/" & wNeng2.Substring(4, 2) & "/" & wNeng2.Substring(6, 2))

                    ' All four tests must pass. The year test compares wNeng with g開始年度 and g終了年度
                    ' as text, so the bounds need the same format as wNeng.
                    If JISYFDW2(7, ct) = "Y08022F" And JISYFDW2(3, ct) = "07" _
                    And wNeng >= g開始年度 And wNeng <= g終了年度 Then
                        wHCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        w対象年月 = ct2   'カラム番号を"HCD"としてワークデータで保管する

                        ' Key layout is year, "000000", prefecture, three-digit insurer, two-digit
                        ' division. For example, 2025, prefecture "13", insurer "5" and division
                        ' 28 give "20250000001300528".
                        wCHKKEY = Date.Parse(wNeng).ToString("yyyy") & "000000" & wHCD & Val(JISYFDW2(2, ct)).ToString("000") & Integer.Parse(w対象年月).ToString("00")

                        ' Columns whose row 2 insurer code fails this check against 保険者マスタ with
                        ' SEL=1 are skipped, and nothing is written for them.
                        If ワーク有(JISYFDW2(2, ct), "保険者マスタ", "HCD", "SEL=1") Then
                            '配列格納
                            '28:ｻｰﾋﾞｽ促進事業ｲﾝｾﾝﾃｨﾌﾞ回()
                            'JISYFDWArray(0)  '事業               (1)
                            'JISYFDWArray(1)  '事業の予算額       (2)
                            'JISYFDWArray(2)  '地方財政措置の額等 (3)
                            'JISYFDWArray(3)  '内訳①             (4)
                            'JISYFDWArray(4)  '内訳①の予算額     (5)
                            'JISYFDWArray(5)  '内訳①の地方財源   (6)
                            'JISYFDWArray(6)  '内訳②             (7)
                            'JISYFDWArray(7)  '内訳②の予算額     (8)
                            'JISYFDWArray(8)  '内訳②の地方財源   (9)
                            '29:重症化予防事業ｲﾝｾﾝﾃｨﾌﾞ回()       (10)
                            '31:重層的支援整備事業ｲﾝｾﾝﾃｨﾌﾞ回()   (31)
                            '32:保険者努力支援制度ｲﾝｾﾝﾃｨﾌﾞ回()  (41)
                            '33:ﾛｰｶﾙｲﾝｾﾝﾃｨﾌﾞ分()               (51)
                            JISYFDWArray = {JISYFDW2(8, ct), JISYFDW2(9, ct), JISYFDW2(10, ct), JISYFDW2(11, ct), JISYFDW2(12, ct), JISYFDW2(13, ct), JISYFDW2(14, ct), JISYFDW2(15, ct), JISYFDW2(16, ct), JISYFDW2(17, ct),
                                            JISYFDW2(18, ct), JISYFDW2(19, ct), JISYFDW2(20, ct), JISYFDW2(21, ct), JISYFDW2(22, ct), JISYFDW2(23, ct), JISYFDW2(24, ct), JISYFDW2(25, ct), JISYFDW2(26, ct), JISYFDW2(27, ct),
                                            JISYFDW2(28, ct), JISYFDW2(29, ct), JISYFDW2(30, ct), JISYFDW2(31, ct), JISYFDW2(32, ct), JISYFDW2(33, ct), JISYFDW2(34, ct), JISYFDW2(35, ct), JISYFDW2(36, ct), JISYFDW2(37, ct),
                                            JISYFDW2(38, ct), JISYFDW2(39, ct), JISYFDW2(40, ct), JISYFDW2(41, ct), JISYFDW2(42, ct), JISYFDW2(43, ct), JISYFDW2(44, ct), JISYFDW2(45, ct), JISYFDW2(46, ct), JISYFDW2(47, ct),
                                            JISYFDW2(48, ct), JISYFDW2(49, ct), JISYFDW2(50, ct), JISYFDW2(51, ct), JISYFDW2(52, ct), JISYFDW2(53, ct), JISYFDW2(54, ct), JISYFDW2(55, ct), JISYFDW2(56, ct), JISYFDW2(57, ct),
                                            JISYFDW2(58, ct), JISYFDW2(59, ct), JISYFDW2(60, ct), JISYFDW2(61, ct), JISYFDW2(62, ct), JISYFDW2(63, ct), JISYFDW2(64, ct), JISYFDW2(65, ct), JISYFDW2(66, ct), JISYFDW2(67, ct),
                                            JISYFDW2(68, ct), JISYFDW2(69, ct), JISYFDW2(70, ct), JISYFDW2(71, ct), JISYFDW2(72, ct), JISYFDW2(73, ct), JISYFDW2(74, ct), JISYFDW2(75, ct), JISYFDW2(76, ct), JISYFDW2(77, ct),
                                            JISYFDW2(78, ct), JISYFDW2(79, ct), JISYFDW2(80, ct), JISYFDW2(81, ct), JISYFDW2(82, ct), JISYFDW2(83, ct), JISYFDW2(84, ct), JISYFDW2(85, ct), JISYFDW2(86, ct), JISYFDW2(87, ct)}

                            ' Each division owns a nine-value block starting at (ct2 − 28) × 9.
                            ' For example, ct2 31 gives index 27, which is row 35 of JISYFDW2. The
                            ' " " fallback is never reached because ct2 stays within 28 to 34.
                            w事業 = If(w対象年月 = 28, JISYFDWArray(0), If(w対象年月 = 29, JISYFDWArray(9), If(w対象年月 = 30, JISYFDWArray(18), If(w対象年月 = 31, JISYFDWArray(27), If(w対象年月 = 32, JISYFDWArray(36), If(w対象年月 = 33, JISYFDWArray(45), If(w対象年月 = 34, JISYFDWArray(54), " ")))))))

                            SqlStr = ""
                            ' The UPDATE runs first, so a row already written for this key is
                            ' overwritten instead of duplicated.
                            SqlStr += "UPDATE JISY09F21A"
                            SqlStr += "   SET "
                            SqlStr += "NENDO = '" & wNeng & "'"         'Insert無いためセット
                            SqlStr += ",TUKI = null"                    'Insert無いためセット
                            ' TCD and HCD are written without quotes. HCD is padded to three
                            ' digits, so "5" becomes 005.
                            SqlStr += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ         'Insert無いためセット
                            SqlStr += ",HCD = " & Val(JISYFDW2(2, ct)).ToString("000")     'Insert無いためセット
                            ' DIV stores the division number itself, which is also the last two
                            ' digits of CHKKEY.
                            SqlStr += ",DIV = " & ct2  '見出区分
                            SqlStr += ",CHKKEY = '" & QuoteSqlText4(wCHKKEY) & "'"
                            ' J0001 repeats the selection from above, which yields the trimmed
                            ' block code, the same value as w事業.Trim.
                            SqlStr += ",J0001 = '" & QuoteSqlText4(If(w対象年月 = 28, JISYFDWArray(0), If(w対象年月 = 29, JISYFDWArray(9), If(w対象年月 = 30, JISYFDWArray(18), If(w対象年月 = 31, JISYFDWArray(27), If(w対象年月 = 32, JISYFDWArray(36), If(w対象年月 = 33, JISYFDWArray(45), If(w対象年月 = 34, JISYFDWArray(54), " "))))))).Trim) & "'"
                            ' J0002 to J0004 split the code into two-character parts. For example,
                            ' "010203" gives "01", "02" and "03". A shorter code leaves the later
                            ' parts empty because Mid returns "" past the end of the text, and a
                            ' blank code leaves all three empty.
                            SqlStr += ",J0002 = '" & QuoteSqlText4(If(w事業.Trim <> "", Mid(w事業, 1, 2).Trim, "")) & "'"
                            SqlStr += ",J0003 = '" & QuoteSqlText4(If(w事業.Trim <> "", Mid(w事業, 3, 2).Trim, "")) & "'"
                            SqlStr += ",J0004 = '" & QuoteSqlText4(If(w事業.Trim <> "", Mid(w事業, 5, 2).Trim, "")) & "'"
                            'dbJICSの附表事業名マスタの名称をセット                     'add 2018/02/02
                            If wNeng2.Trim <> "" And w事業.Trim <> "" Then
                                ' wNeng2 always holds eight digits here, so this branch depends on
                                ' w事業 alone. The name is the 中名称 of 附表事業名 for the same NENDO text,
                                ' 区分=2 and the trimmed code.
                                SqlStr += ",J0010 = '" & QuoteSqlText4(Refer("附表事業名", "中名称", "NENDO='" & wNeng & "' AND 区分=2 AND CD='" & QuoteSqlText4(w事業.Trim) & "'")) & "'"
                            Else
                                SqlStr += ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take block offsets 1 to 5 through Val, so empty or
                            ' non-numeric text is written as 0.
                            SqlStr += ",J0011 = " & If(w対象年月 = 28, Val(JISYFDWArray(1)), If(w対象年月 = 29, Val(JISYFDWArray(10)), If(w対象年月 = 30, Val(JISYFDWArray(19)), If(w対象年月 = 31, Val(JISYFDWArray(28)), If(w対象年月 = 32, Val(JISYFDWArray(37)), If(w対象年月 = 33, Val(JISYFDWArray(46)), If(w対象年月 = 34, Val(JISYFDWArray(55)), 0.0)))))))
                            SqlStr += ",J0012 = " & If(w対象年月 = 28, Val(JISYFDWArray(2)), If(w対象年月 = 29, Val(JISYFDWArray(11)), If(w対象年月 = 30, Val(JISYFDWArray(20)), If(w対象年月 = 31, Val(JISYFDWArray(29)), If(w対象年月 = 32, Val(JISYFDWArray(38)), If(w対象年月 = 33, Val(JISYFDWArray(47)), If(w対象年月 = 34, Val(JISYFDWArray(56)), 0.0)))))))
                            SqlStr += ",J0013 = " & If(w対象年月 = 28, Val(JISYFDWArray(3)), If(w対象年月 = 29, Val(JISYFDWArray(12)), If(w対象年月 = 30, Val(JISYFDWArray(21)), If(w対象年月 = 31, Val(JISYFDWArray(30)), If(w対象年月 = 32, Val(JISYFDWArray(39)), If(w対象年月 = 33, Val(JISYFDWArray(48)), If(w対象年月 = 34, Val(JISYFDWArray(57)), 0.0)))))))
                            SqlStr += ",J0014 = " & If(w対象年月 = 28, Val(JISYFDWArray(4)), If(w対象年月 = 29, Val(JISYFDWArray(13)), If(w対象年月 = 30, Val(JISYFDWArray(22)), If(w対象年月 = 31, Val(JISYFDWArray(31)), If(w対象年月 = 32, Val(JISYFDWArray(40)), If(w対象年月 = 33, Val(JISYFDWArray(49)), If(w対象年月 = 34, Val(JISYFDWArray(58)), 0.0)))))))
                            SqlStr += ",J0015 = " & If(w対象年月 = 28, Val(JISYFDWArray(5)), If(w対象年月 = 29, Val(JISYFDWArray(14)), If(w対象年月 = 30, Val(JISYFDWArray(23)), If(w対象年月 = 31, Val(JISYFDWArray(32)), If(w対象年月 = 32, Val(JISYFDWArray(41)), If(w対象年月 = 33, Val(JISYFDWArray(50)), If(w対象年月 = 34, Val(JISYFDWArray(59)), 0.0)))))))
                            ' J0016 is always written as zero, whatever the array holds.
                            SqlStr += ",J0016 = 0"
                            ' Block offset 6 is divided by 100000 before it is stored. For
                            ' example, "250000" becomes 2.5.
                            SqlStr += ",J0017 = " & If(w対象年月 = 28, Val(JISYFDWArray(6)) / 100000, If(w対象年月 = 29, Val(JISYFDWArray(15)) / 100000, If(w対象年月 = 30, Val(JISYFDWArray(24)) / 100000, If(w対象年月 = 31, Val(JISYFDWArray(33)) / 100000, If(w対象年月 = 32, Val(JISYFDWArray(42)) / 100000, If(w対象年月 = 33, Val(JISYFDWArray(51)) / 100000, If(w対象年月 = 34, Val(JISYFDWArray(60)) / 100000, 0.0)))))))
                            ' J0018 and J0019 take block offsets 7 and 8, which are the last two
                            ' values of the nine-value block.
                            SqlStr += ",J0018 = " & If(w対象年月 = 28, Val(JISYFDWArray(7)), If(w対象年月 = 29, Val(JISYFDWArray(16)), If(w対象年月 = 30, Val(JISYFDWArray(25)), If(w対象年月 = 31, Val(JISYFDWArray(34)), If(w対象年月 = 32, Val(JISYFDWArray(43)), If(w対象年月 = 33, Val(JISYFDWArray(52)), If(w対象年月 = 34, Val(JISYFDWArray(61)), 0.0)))))))
                            SqlStr += ",J0019 = " & If(w対象年月 = 28, Val(JISYFDWArray(8)), If(w対象年月 = 29, Val(JISYFDWArray(17)), If(w対象年月 = 30, Val(JISYFDWArray(26)), If(w対象年月 = 31, Val(JISYFDWArray(35)), If(w対象年月 = 32, Val(JISYFDWArray(44)), If(w対象年月 = 33, Val(JISYFDWArray(53)), If(w対象年月 = 34, Val(JISYFDWArray(62)), 0.0)))))))
                            ' SEL is reset to 0 on both the update path and the insert path.
                            SqlStr += ",SEL = 0"
                            ' CDATE is refreshed with today's date text on every update, not only
                            ' when a row is first created.
                            SqlStr += ",CDATE = '" & Date.Today & "'"  'ブランクのままInsertが起動する不明の為セット 2018/02/02
                            SqlStr += " WHERE "
                            ' CHKKEY is the only match condition, and every other listed column is
                            ' overwritten.
                            SqlStr += "CHKKEY = '" & QuoteSqlText4(wCHKKEY) & "'"

                            ' Per the existing comment, a count of zero or less means no row was
                            ' updated for this key, so the row is inserted instead.
                            If CInt(dbj.ExecuteSql5(SqlStr)) <= 0 Then '更新なければ挿入とする
                                SqlStr = ""
                                ' The column list below and the value list that follows must stay
                                ' in the same order, since values are matched to columns by
                                ' position.
                                SqlStr += "Insert Into JISY09F21A"
                                SqlStr += "  ("
                                SqlStr += "NENDO"
                                SqlStr += ",TUKI"       'null
                                SqlStr += ",TCD"
                                SqlStr += ",HCD"
                                SqlStr += ",DIV"       '見出区分
                                SqlStr += ",CHKKEY"
                                SqlStr += ",J0001"
                                SqlStr += ",J0002"
                                SqlStr += ",J0003"
                                SqlStr += ",J0004"
                                SqlStr += ",J0010"
                                SqlStr += ",J0011"
                                SqlStr += ",J0012"
                                SqlStr += ",J0013"
                                SqlStr += ",J0014"
                                SqlStr += ",J0015"
                                SqlStr += ",J0016"
                                SqlStr += ",J0017"
                                SqlStr += ",J0018"
                                SqlStr += ",J0019"
                                SqlStr += ",SEL"
                                SqlStr += ",CDATE"
                                SqlStr += ") Values  ("
                                ' The values repeat the UPDATE's expressions one for one, so both
                                ' paths write identical rows. Any change to a value must be made
                                ' in both places.
                                SqlStr += " '" & wNeng & "'"
                                ' TUKI is inserted as null, matching the UPDATE path.
                                SqlStr += ", null"
                                SqlStr += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                                '都道府県番号
                                SqlStr += "," & Val(JISYFDW2(2, ct)).ToString("000")                '保険者
                                SqlStr += "," & ct2                                                  '見出区分
                                SqlStr += ",'" & QuoteSqlText4(wCHKKEY) & "'"
                                ' This is the same block-code selection as J0001 in the UPDATE.
                                SqlStr += ", '" & QuoteSqlText4(If(w対象年月 = 28, JISYFDWArray(0), If(w対象年月 = 29, JISYFDWArray(9), If(w対象年月 = 30, JISYFDWArray(18), If(w対象年月 = 31, JISYFDWArray(27), If(w対象年月 = 32, JISYFDWArray(36), If(w対象年月 = 33, JISYFDWArray(45), If(w対象年月 = 34, JISYFDWArray(54), " "))))))).Trim) & "'"
                                SqlStr += ",'" & QuoteSqlText4(If(w事業.Trim <> "", Mid(w事業, 1, 2).Trim, "")) & "'"  '事業1. 15-16
                                SqlStr += ",'" & QuoteSqlText4(If(w事業.Trim <> "", Mid(w事業, 3, 2).Trim, "")) & "'"  '事業2. 17-18
                                SqlStr += ",'" & QuoteSqlText4(If(w事業.Trim <> "", Mid(w事業, 5, 2).Trim, "")) & "'"  '事業3. 19-20
                                'dbJICSの附表事業名マスタの名称をセット                     'add 2018/02/02
                                If wNeng2.Trim <> "" And w事業.Trim <> "" Then
                                    ' This uses the same 附表事業名 lookup as the update path, so J0010
                                    ' matches whichever path runs.
                                    SqlStr += ", '" & QuoteSqlText4(Refer("附表事業名", "中名称", "NENDO='" & wNeng & "' AND 区分=2 AND CD='" & QuoteSqlText4(w事業.Trim) & "'")) & "'"
                                Else
                                    SqlStr += ",''"
                                End If
                                ' These are block offsets 1 to 5 again, filling J0011 to J0015
                                ' through Val.
                                SqlStr += "," & If(w対象年月 = 28, Val(JISYFDWArray(1)), If(w対象年月 = 29, Val(JISYFDWArray(10)), If(w対象年月 = 30, Val(JISYFDWArray(19)), If(w対象年月 = 31, Val(JISYFDWArray(28)), If(w対象年月 = 32, Val(JISYFDWArray(37)), If(w対象年月 = 33, Val(JISYFDWArray(46)), If(w対象年月 = 34, Val(JISYFDWArray(55)), 0.0)))))))
                                SqlStr += "," & If(w対象年月 = 28, Val(JISYFDWArray(2)), If(w対象年月 = 29, Val(JISYFDWArray(11)), If(w対象年月 = 30, Val(JISYFDWArray(20)), If(w対象年月 = 31, Val(JISYFDWArray(29)), If(w対象年月 = 32, Val(JISYFDWArray(38)), If(w対象年月 = 33, Val(JISYFDWArray(47)), If(w対象年月 = 34, Val(JISYFDWArray(56)), 0.0)))))))
                                SqlStr += "," & If(w対象年月 = 28, Val(JISYFDWArray(3)), If(w対象年月 = 29, Val(JISYFDWArray(12)), If(w対象年月 = 30, Val(JISYFDWArray(21)), If(w対象年月 = 31, Val(JISYFDWArray(30)), If(w対象年月 = 32, Val(JISYFDWArray(39)), If(w対象年月 = 33, Val(JISYFDWArray(48)), If(w対象年月 = 34, Val(JISYFDWArray(57)), 0.0)))))))
                                SqlStr += "," & If(w対象年月 = 28, Val(JISYFDWArray(4)), If(w対象年月 = 29, Val(JISYFDWArray(13)), If(w対象年月 = 30, Val(JISYFDWArray(22)), If(w対象年月 = 31, Val(JISYFDWArray(31)), If(w対象年月 = 32, Val(JISYFDWArray(40)), If(w対象年月 = 33, Val(JISYFDWArray(49)), If(w対象年月 = 34, Val(JISYFDWArray(58)), 0.0)))))))
                                SqlStr += "," & If(w対象年月 = 28, Val(JISYFDWArray(5)), If(w対象年月 = 29, Val(JISYFDWArray(14)), If(w対象年月 = 30, Val(JISYFDWArray(23)), If(w対象年月 = 31, Val(JISYFDWArray(32)), If(w対象年月 = 32, Val(JISYFDWArray(41)), If(w対象年月 = 33, Val(JISYFDWArray(50)), If(w対象年月 = 34, Val(JISYFDWArray(59)), 0.0)))))))
                                ' This zero fills J0016.
                                SqlStr += ",0"
                                ' This fills J0017 with the same division by 100000 as the update
                                ' path.
                                SqlStr += "," & If(w対象年月 = 28, Val(JISYFDWArray(6)) / 100000, If(w対象年月 = 29, Val(JISYFDWArray(15)) / 100000, If(w対象年月 = 30, Val(JISYFDWArray(24)) / 100000, If(w対象年月 = 31, Val(JISYFDWArray(33)) / 100000, If(w対象年月 = 32, Val(JISYFDWArray(42)) / 100000, If(w対象年月 = 33, Val(JISYFDWArray(51)) / 100000, If(w対象年月 = 34, Val(JISYFDWArray(60)) / 100000, 0.0)))))))
                                SqlStr += "," & If(w対象年月 = 28, Val(JISYFDWArray(7)), If(w対象年月 = 29, Val(JISYFDWArray(16)), If(w対象年月 = 30, Val(JISYFDWArray(25)), If(w対象年月 = 31, Val(JISYFDWArray(34)), If(w対象年月 = 32, Val(JISYFDWArray(43)), If(w対象年月 = 33, Val(JISYFDWArray(52)), If(w対象年月 = 34, Val(JISYFDWArray(61)), 0.0)))))))
                                SqlStr += "," & If(w対象年月 = 28, Val(JISYFDWArray(8)), If(w対象年月 = 29, Val(JISYFDWArray(17)), If(w対象年月 = 30, Val(JISYFDWArray(26)), If(w対象年月 = 31, Val(JISYFDWArray(35)), If(w対象年月 = 32, Val(JISYFDWArray(44)), If(w対象年月 = 33, Val(JISYFDWArray(53)), If(w対象年月 = 34, Val(JISYFDWArray(62)), 0.0)))))))
                                ' This zero fills SEL.
                                SqlStr += ",0"
                                SqlStr += ", '" & Date.Today & "'"
                                SqlStr += ")"
                                wRet = dbj.ExecuteSql5(SqlStr)

                            End If

                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJIY08022F14 " & ex.Message, ex)
        End Try

        ' This is reached only when both loops finish without an exception, so True is returned
        ' even when no column qualified and nothing was written.
        DJIY08022F14 = True

    End Function

End Class
