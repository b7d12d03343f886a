' Copies rows of the shared two-dimensional work table JISYFDW2 into table JISY09F11 by building
' SQL text and running it through dbj.ExecuteSql5. Each qualifying source row gives one target row
' per slot 1 to 9. Slots 1 to 7 read ten-field blocks from the row's own data columns. Slots 8 and
' 9 read from the companion REC 02 record, and the entry flag for slots 7 to 9 comes from the REC
' 09 record; both records are fetched with ワーク参照1. Each target row is first updated by its CHKKEY
' and inserted when the update returns zero or less. The work table must be filled before the
' call.
Option Strict Off
Option Explicit On

Imports System.Web.HttpContext
Imports System.Web
Imports System.Web.UI


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every row and slot has been processed, and False only when JISYFDW2 is
    ''' Nothing. Any exception is rethrown with the method name in front. The start and end years
    ''' are compared as text with tou年月, so the caller must pass them in the same text form that a
    ''' DateTime converts to here.
    ''' </summary>
    Public Function DJIY0801F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim sw As Boolean = False

        Try

            ' Exit Function returns the function's own default value, False, not sw; both are
            ' False at this point, so the caller gets False.
            If JISYFDW2 Is Nothing Then
                sw = False
                Exit Function
            End If

            Dim sSQLD As String = ""

            Dim Y As Integer

            ' Y is the slot number 1 to 9 and becomes DIV and the last two digits of CHKKEY. The
            ' whole table is rescanned once per slot, so each qualifying row leads to nine
            ' separate upserts.
            For Y = 1 To 9
                For N As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first row whose year column is Nothing or blank ends the scan for this
                    ' slot, so rows after such a gap are never read.
                    If JISYFDW2(0, N) Is Nothing Then Exit For
                    If JISYFDW2(0, N) = "" Then Exit For

                    Dim jtok() As String
                    ' jtok holds data columns 8 to 87 of the row shifted down by eight, so jtok(i)
                    ' is JISYFDW2(i + 8, N). Ten-field blocks starting at jtok(0), jtok(10), and
                    ' so on up to jtok(60) feed slots 1 to 7.
                    ReDim jtok(80 - 1)


                    jtok(0) = JISYFDW2(8, N)
                    jtok(1) = JISYFDW2(9, N)
                    jtok(2) = JISYFDW2(10, N)
                    jtok(3) = JISYFDW2(11, N)
                    jtok(4) = JISYFDW2(12, N)
                    jtok(5) = JISYFDW2(13, N)
                    jtok(6) = JISYFDW2(14, N)
                    jtok(7) = JISYFDW2(15, N)
                    jtok(8) = JISYFDW2(16, N)
                    jtok(9) = JISYFDW2(17, N)
                    jtok(10) = JISYFDW2(18, N)
                    jtok(11) = JISYFDW2(19, N)
                    jtok(12) = JISYFDW2(20, N)
                    jtok(13) = JISYFDW2(21, N)
                    jtok(14) = JISYFDW2(22, N)
                    jtok(15) = JISYFDW2(23, N)
                    jtok(16) = JISYFDW2(24, N)
                    jtok(17) = JISYFDW2(25, N)
                    jtok(18) = JISYFDW2(26, N)
                    jtok(19) = JISYFDW2(27, N)
                    jtok(20) = JISYFDW2(28, N)
                    jtok(21) = JISYFDW2(29, N)
                    jtok(22) = JISYFDW2(30, N)
                    jtok(23) = JISYFDW2(31, N)
                    jtok(24) = JISYFDW2(32, N)
                    jtok(25) = JISYFDW2(33, N)
                    jtok(26) = JISYFDW2(34, N)
                    jtok(27) = JISYFDW2(35, N)
                    jtok(28) = JISYFDW2(36, N)
                    jtok(29) = JISYFDW2(37, N)
                    jtok(30) = JISYFDW2(38, N)
                    jtok(31) = JISYFDW2(39, N)
                    jtok(32) = JISYFDW2(40, N)
                    jtok(33) = JISYFDW2(41, N)
                    jtok(34) = JISYFDW2(42, N)
                    jtok(35) = JISYFDW2(43, N)
                    jtok(36) = JISYFDW2(44, N)
                    jtok(37) = JISYFDW2(45, N)
                    jtok(38) = JISYFDW2(46, N)
                    jtok(39) = JISYFDW2(47, N)
                    jtok(40) = JISYFDW2(48, N)
                    jtok(41) = JISYFDW2(49, N)
                    jtok(42) = JISYFDW2(50, N)
                    jtok(43) = JISYFDW2(51, N)
                    jtok(44) = JISYFDW2(52, N)
                    jtok(45) = JISYFDW2(53, N)
                    jtok(46) = JISYFDW2(54, N)
                    jtok(47) = JISYFDW2(55, N)
                    jtok(48) = JISYFDW2(56, N)
                    jtok(49) = JISYFDW2(57, N)
                    jtok(50) = JISYFDW2(58, N)
                    jtok(51) = JISYFDW2(59, N)
                    jtok(52) = JISYFDW2(60, N)
                    jtok(53) = JISYFDW2(61, N)
                    jtok(54) = JISYFDW2(62, N)
                    jtok(55) = JISYFDW2(63, N)
                    jtok(56) = JISYFDW2(64, N)
                    jtok(57) = JISYFDW2(65, N)
                    jtok(58) = JISYFDW2(66, N)
                    jtok(59) = JISYFDW2(67, N)
                    jtok(60) = JISYFDW2(68, N)
                    jtok(61) = JISYFDW2(69, N)
                    jtok(62) = JISYFDW2(70, N)
                    jtok(63) = JISYFDW2(71, N)
                    jtok(64) = JISYFDW2(72, N)
                    jtok(65) = JISYFDW2(73, N)
                    jtok(66) = JISYFDW2(74, N)
                    jtok(67) = JISYFDW2(75, N)
                    jtok(68) = JISYFDW2(76, N)
                    jtok(69) = JISYFDW2(77, N)
                    jtok(70) = JISYFDW2(78, N)
                    jtok(71) = JISYFDW2(79, N)
                    jtok(72) = JISYFDW2(80, N)
                    jtok(73) = JISYFDW2(81, N)
                    jtok(74) = JISYFDW2(82, N)
                    jtok(75) = JISYFDW2(83, N)
                    jtok(76) = JISYFDW2(84, N)
                    jtok(77) = JISYFDW2(85, N)
                    jtok(78) = JISYFDW2(86, N)
                    jtok(79) = JISYFDW2(87, N)

                    ' Column 0 is read as an offset from 2000, so "18" gives "20180101". A
                    ' non-numeric value becomes 0 through Val and gives "20000101".
                    Dim tou元年月 As String = (Val(JISYFDW2(0, N)) + 2000).ToString("0000") & "0101"
                    ' The parsed DateTime is stored in a String through the implicit conversion
                    ' that Option Strict Off allows. tou年月 therefore holds the date as text in the
                    ' current culture's format, and that same text is compared with the year
                    ' bounds and written to NENDO.
                    Dim tou年月 As String = DateTime.Parse(tou元年月.Substring(0, 4) & "/" & tou元年月.Substring(4, 2) & "/" & tou元年月.Substring(6, 2))

                    ' Only REC 01 rows of form Y0801F inside the range go on. The range test
                    ' compares strings, not dates.
                    If JISYFDW2(7, N) = "Y0801F" And JISYFDW2(3, N) = "01" _
                                    And tou年月 >= g開始年度 And tou年月 <= g終了年度 Then

                        Dim CDBK11 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' CDBK13 is Y as a string. With Option Strict Off, the Select Case and the
                        ' If tests below convert it and compare it numerically with 1 to 9.
                        Dim CDBK13 As String = Y
                        ' This is the row key for the update-then-insert below, so there is one row
                        ' per year, prefecture, insurer and slot. For example, 2018 with prefecture
                        ' "13", insurer "101" and slot 3 gives "20180000001310103". The insurer code
                        ' goes into the key as three digits, so "5" and "005" give the same key.
                        Dim chkkey As String = DateTime.Parse(tou年月).ToString("yyyy") & "000000" & CDBK11 & Val(JISYFDW2(2, N)).ToString("000") & Integer.Parse(CDBK13).ToString("00")

                        ' The row goes on only when ワーク有 returns True for its insurer code in
                        ' column 2, checked against 保険者マスタ with SEL=1. Otherwise nothing is
                        ' written for this row and slot.
                        If ワーク有(JISYFDW2(2, N), "保険者マスタ", "HCD", "SEL=1") Then

                            ' Both lookups find the companion record with the same year, the same
                            ' prefecture column 1 and the same insurer. They run for every slot,
                            ' although tok2 is read only by slots 8 and 9 and tok9 only by slots 7
                            ' to 9.
                            Dim tok2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, N) & " AND TCD=" & JISYFDW2(1, N) & " AND HCD=" & JISYFDW2(2, N), N + 1)
                            Dim tok9() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0801F AND REC=09 AND NENDO=" & JISYFDW2(0, N) & " AND TCD=" & JISYFDW2(1, N) & " AND HCD=" & JISYFDW2(2, N), N + 1)

                            Dim 事業所番号ワーク As String
                            ' Slots 1 to 7 take the office number from the first field of their
                            ' block, at jtok((slot - 1) * 10), so slot 4 reads jtok(30). Slots 8
                            ' and 9 read tok2(0) and tok2(10). Any other value gets a single
                            ' space, which trims to blank and leaves J0001 to J0004 and J0010
                            ' empty.
                            Select Case CDBK13
                                Case 1
                                    事業所番号ワーク = jtok(0)
                                Case 2
                                    事業所番号ワーク = jtok(10)
                                Case 3
                                    事業所番号ワーク = jtok(20)
                                Case 4
                                    事業所番号ワーク = jtok(30)
                                Case 5
                                    事業所番号ワーク = jtok(40)
                                Case 6
                                    事業所番号ワーク = jtok(50)
                                Case 7
                                    事業所番号ワーク = jtok(60)
                                Case 8
                                    事業所番号ワーク = tok2(0)
                                Case 9
                                    事業所番号ワーク = tok2(10)
                                Case Else
                                    事業所番号ワーク = " "
                            End Select


                            ' The UPDATE rewrites every column, the key fields included, for the
                            ' row with this CHKKEY. A later source row with the same year, insurer
                            ' and slot therefore overwrites an earlier one instead of adding a
                            ' row.
                            sSQLD = ""
                            sSQLD = sSQLD & "UPDATE JISY09F11"
                            sSQLD = sSQLD & "   SET "
                            sSQLD = sSQLD & "NENDO = '" & tou年月 & "'"
                            sSQLD = sSQLD & ",TUKI = null"
                            ' TCD comes from the parameter, not from column 1 of the row, and is
                            ' written as an unpadded number. HCD is Val of column 2 written as a
                            ' three-digit numeric literal.
                            sSQLD = sSQLD & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                            sSQLD = sSQLD & ",HCD = " & Val(JISYFDW2(2, N)).ToString("000")
                            sSQLD = sSQLD & ",DIV = " & Y
                            sSQLD = sSQLD & ",CHKKEY = '" & SqlTextLiteral(chkkey) & "'"


                            ' J0001 is the trimmed office number. J0002 to J0004 cut the untrimmed
                            ' value into two-character pieces at positions 0, 2 and 4, so
                            ' "1371234567" gives "13", "71" and "23". A nonblank value shorter
                            ' than six characters makes Substring throw, which ends the whole run
                            ' through the Catch.
                            sSQLD = sSQLD & ",J0001 = '" & SqlTextLiteral(CType(事業所番号ワーク, String).Trim) & "'"                       'JIGYOSYO
                            sSQLD = sSQLD & ",J0002 = '" & SqlTextLiteral(If(事業所番号ワーク.Trim <> "", 事業所番号ワーク.Substring(0, 2).Trim, "")) & "'" '@ｻｰﾋﾞｽ種類ｺｰﾄﾞ1
                            sSQLD = sSQLD & ",J0003 = '" & SqlTextLiteral(If(事業所番号ワーク.Trim <> "", 事業所番号ワーク.Substring(2, 2).Trim, "")) & "'" '@ｻｰﾋﾞｽ種類ｺｰﾄﾞ2
                            sSQLD = sSQLD & ",J0004 = '" & SqlTextLiteral(If(事業所番号ワーク.Trim <> "", 事業所番号ワーク.Substring(4, 2).Trim, "")) & "'" '@ｻｰﾋﾞｽ種類ｺｰﾄﾞ3

                            ' tou元年月 is always at least eight characters here, so only a blank
                            ' office number skips the name lookup. The lookup reads 中名称 from 附表事業名
                            ' by year, 区分 2 and the trimmed code.
                            If tou元年月.Trim <> "" And 事業所番号ワーク.Trim <> "" Then
                                sSQLD = sSQLD & ",J0010 = '" & SqlTextLiteral(Refer("附表事業名" _
                                                                , "中名称" _
                                                                , "NENDO='" & tou年月 & "'" _
                                                                & " AND 区分=2" _
                                                                & " AND CD='" & SqlTextLiteral(事業所番号ワーク.Trim) & "'")) & "'"
                            Else
                                sSQLD = sSQLD & ",J0010 = ''"
                            End If

                            ' J0011 to J0019 take the fields at offsets 1 to 9 of the same block
                            ' that supplied the office number; slot 3, for example, reads jtok(21)
                            ' to jtok(29). Val turns a blank or non-numeric field into 0 and reads
                            ' only a leading number, so "12ab" becomes 12.
                            sSQLD = sSQLD & ",J0011 = " & If(CDBK13 = 1, Val(jtok(1)), If(CDBK13 = 2, Val(jtok(11)), If(CDBK13 = 3, Val(jtok(21)), If(CDBK13 = 4, Val(jtok(31)), If(CDBK13 = 5, Val(jtok(41)), If(CDBK13 = 6, Val(jtok(51)), If(CDBK13 = 7, Val(jtok(61)), If(CDBK13 = 8, Val(tok2(1)), If(CDBK13 = 9, Val(tok2(11)), 0)))))))))     'SISETU(1,1)
                            sSQLD = sSQLD & ",J0012 = " & If(CDBK13 = 1, Val(jtok(2)), If(CDBK13 = 2, Val(jtok(12)), If(CDBK13 = 3, Val(jtok(22)), If(CDBK13 = 4, Val(jtok(32)), If(CDBK13 = 5, Val(jtok(42)), If(CDBK13 = 6, Val(jtok(52)), If(CDBK13 = 7, Val(jtok(62)), If(CDBK13 = 8, Val(tok2(2)), If(CDBK13 = 9, Val(tok2(12)), 0)))))))))     'SISETU(1,2)
                            sSQLD = sSQLD & ",J0013 = " & If(CDBK13 = 1, Val(jtok(3)), If(CDBK13 = 2, Val(jtok(13)), If(CDBK13 = 3, Val(jtok(23)), If(CDBK13 = 4, Val(jtok(33)), If(CDBK13 = 5, Val(jtok(43)), If(CDBK13 = 6, Val(jtok(53)), If(CDBK13 = 7, Val(jtok(63)), If(CDBK13 = 8, Val(tok2(3)), If(CDBK13 = 9, Val(tok2(13)), 0)))))))))     'SISETU(1,3)
                            sSQLD = sSQLD & ",J0014 = " & If(CDBK13 = 1, Val(jtok(4)), If(CDBK13 = 2, Val(jtok(14)), If(CDBK13 = 3, Val(jtok(24)), If(CDBK13 = 4, Val(jtok(34)), If(CDBK13 = 5, Val(jtok(44)), If(CDBK13 = 6, Val(jtok(54)), If(CDBK13 = 7, Val(jtok(64)), If(CDBK13 = 8, Val(tok2(4)), If(CDBK13 = 9, Val(tok2(14)), 0)))))))))     'KAISETU
                            sSQLD = sSQLD & ",J0015 = " & If(CDBK13 = 1, Val(jtok(5)), If(CDBK13 = 2, Val(jtok(15)), If(CDBK13 = 3, Val(jtok(25)), If(CDBK13 = 4, Val(jtok(35)), If(CDBK13 = 5, Val(jtok(45)), If(CDBK13 = 6, Val(jtok(55)), If(CDBK13 = 7, Val(jtok(65)), If(CDBK13 = 8, Val(tok2(5)), If(CDBK13 = 9, Val(tok2(15)), 0)))))))))     'SIKAKU
                            sSQLD = sSQLD & ",J0016 = " & If(CDBK13 = 1, Val(jtok(6)), If(CDBK13 = 2, Val(jtok(16)), If(CDBK13 = 3, Val(jtok(26)), If(CDBK13 = 4, Val(jtok(36)), If(CDBK13 = 5, Val(jtok(46)), If(CDBK13 = 6, Val(jtok(56)), If(CDBK13 = 7, Val(jtok(66)), If(CDBK13 = 8, Val(tok2(6)), If(CDBK13 = 9, Val(tok2(16)), 0)))))))))     'HUHENNO
                            ' J0017 is scaled down by 100000, so a stored "12345678" is written as
                            ' 123.45678.
                            sSQLD = sSQLD & ",J0017 = " & If(CDBK13 = 1, Val(jtok(7)) / 100000, If(CDBK13 = 2, Val(jtok(17)) / 100000, If(CDBK13 = 3, Val(jtok(27)) / 100000, If(CDBK13 = 4, Val(jtok(37)) / 100000, If(CDBK13 = 5, Val(jtok(47)) / 100000, If(CDBK13 = 6, Val(jtok(57)) / 100000, If(CDBK13 = 7, Val(jtok(67)) / 100000, If(CDBK13 = 8, Val(tok2(7)) / 100000, If(CDBK13 = 9, Val(tok2(17)) / 100000, 0)))))))))     'HUKANRI
                            sSQLD = sSQLD & ",J0018 = " & If(CDBK13 = 1, Val(jtok(8)), If(CDBK13 = 2, Val(jtok(18)), If(CDBK13 = 3, Val(jtok(28)), If(CDBK13 = 4, Val(jtok(38)), If(CDBK13 = 5, Val(jtok(48)), If(CDBK13 = 6, Val(jtok(58)), If(CDBK13 = 7, Val(jtok(68)), If(CDBK13 = 8, Val(tok2(8)), If(CDBK13 = 9, Val(tok2(18)), 0)))))))))     'SHISHINCD
                            sSQLD = sSQLD & ",J0019 = " & If(CDBK13 = 1, Val(jtok(9)), If(CDBK13 = 2, Val(jtok(19)), If(CDBK13 = 3, Val(jtok(29)), If(CDBK13 = 4, Val(jtok(39)), If(CDBK13 = 5, Val(jtok(49)), If(CDBK13 = 6, Val(jtok(59)), If(CDBK13 = 7, Val(jtok(69)), If(CDBK13 = 8, Val(tok2(9)), If(CDBK13 = 9, Val(tok2(19)), 0)))))))))     'CHIKUCHO
                            ' The entry flag comes only from the first three fields of the REC 09
                            ' record, for slots 7, 8 and 9 in that order. Every other slot writes
                            ' 0.
                            sSQLD = sSQLD & ",入力フラグ = " & If(CDBK13 = 7, Val(tok9(0)), If(CDBK13 = 8, Val(tok9(1)), If(CDBK13 = 9, Val(tok9(2)), 0)))
                            sSQLD = sSQLD & ",SEL = 0"
                            ' Date.Today is joined in as text, so CDATE gets the date in the
                            ' current culture's format. SEL is reset to 0 on every write.
                            sSQLD = sSQLD & ",CDATE = '" & Date.Today & "'"

                            sSQLD = sSQLD & " WHERE "
                            sSQLD = sSQLD & "CHKKEY = '" & SqlTextLiteral(chkkey) & "'"

                            ' When the update returns zero or less, the same values are inserted;
                            ' otherwise the insert is skipped. Statements that have already run
                            ' are not undone here when a later one fails.
                            If CInt(dbj.ExecuteSql5(sSQLD)) <= 0 Then

                                sSQLD = ""
                                ' The column list and the value list below are parallel, 23
                                ' entries each, and must stay in the same order. A column added to
                                ' one list without the other shifts every value after it into the
                                ' wrong column.
                                sSQLD = sSQLD & "Insert Into JISY09F11"
                                sSQLD = sSQLD & "  ("
                                sSQLD = sSQLD & "NENDO"                         '   年度
                                sSQLD = sSQLD & ",TUKI"                         '   月
                                sSQLD = sSQLD & ",TCD"                          '   都道府県番号
                                sSQLD = sSQLD & ",HCD"                          '   保険者番号
                                sSQLD = sSQLD & ",DIV"                          '   区分
                                sSQLD = sSQLD & ",CHKKEY"                       '   検索キー

                                sSQLD = sSQLD & ",J0001"                          'JIGYOSYO
                                sSQLD = sSQLD & ",J0002"                          '@ｻｰﾋﾞｽ種類ｺｰﾄﾞ1
                                sSQLD = sSQLD & ",J0003"                          '@ｻｰﾋﾞｽ種類ｺｰﾄﾞ2
                                sSQLD = sSQLD & ",J0004"                          '@ｻｰﾋﾞｽ種類ｺｰﾄﾞ3
                                sSQLD = sSQLD & ",J0010"
                                sSQLD = sSQLD & ",J0011"                          'SISETU(1,1)
                                sSQLD = sSQLD & ",J0012"                          'SISETU(1,2)
                                sSQLD = sSQLD & ",J0013"                          'SISETU(1,3)
                                sSQLD = sSQLD & ",J0014"                          'KAISETU
                                sSQLD = sSQLD & ",J0015"                          'SIKAKU
                                sSQLD = sSQLD & ",J0016"                          'HUHENNO
                                sSQLD = sSQLD & ",J0017"                          'HUKANRI
                                sSQLD = sSQLD & ",J0018"                          'SHISHINCD
                                sSQLD = sSQLD & ",J0019"                          'CHIKUCHO
                                sSQLD = sSQLD & ",入力フラグ"                           '   区分
                                sSQLD = sSQLD & ",SEL"                         '     抽出
                                sSQLD = sSQLD & ",CDATE"                        '   処理日付
                                sSQLD = sSQLD & ") Values  ("

                                sSQLD = sSQLD & " '" & tou年月 & "'"            'NENDO
                                sSQLD = sSQLD & ", null"                        'TUKI
                                sSQLD = sSQLD & ","
                                sSQLD = sSQLD & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                                sSQLD = sSQLD & ","
                                sSQLD = sSQLD & Val(JISYFDW2(2, N)).ToString("000")
                                sSQLD = sSQLD & ","
                                sSQLD = sSQLD & Y
                                sSQLD = sSQLD & ",'" & SqlTextLiteral(chkkey) & "'"
                                ' This nested If picks the same field as 事業所番号ワーク, so J0001 gets
                                ' the same trimmed office number the UPDATE writes.
                                sSQLD = sSQLD & ", '" & SqlTextLiteral(If(CDBK13 = 1, jtok(0), If(CDBK13 = 2, jtok(10), If(CDBK13 = 3, jtok(20), If(CDBK13 = 4, jtok(30), If(CDBK13 = 5, jtok(40), If(CDBK13 = 6, jtok(50), If(CDBK13 = 7, jtok(60), If(CDBK13 = 8, tok2(0), If(CDBK13 = 9, tok2(10), " "))))))))).Trim) & "'"    'JIGYOSYO
                                sSQLD = sSQLD & ",'" & SqlTextLiteral(If(事業所番号ワーク.Trim <> "", 事業所番号ワーク.Substring(0, 2).Trim, "")) & "'"
                                sSQLD = sSQLD & ",'" & SqlTextLiteral(If(事業所番号ワーク.Trim <> "", 事業所番号ワーク.Substring(2, 2).Trim, "")) & "'"
                                sSQLD = sSQLD & ",'" & SqlTextLiteral(If(事業所番号ワーク.Trim <> "", 事業所番号ワーク.Substring(4, 2).Trim, "")) & "'"


                                If tou元年月.Trim <> "" And 事業所番号ワーク.Trim <> "" Then
                                    sSQLD = sSQLD & ", '" & SqlTextLiteral(Refer("附表事業名" _
                                                                    , "中名称" _
                                                                    , "NENDO='" & tou年月 & "'" _
                                                                    & " AND 区分=2" _
                                                                    & " AND CD='" & SqlTextLiteral(事業所番号ワーク.Trim) & "'")) & "'"
                                Else
                                    sSQLD = sSQLD & ",''"
                                End If

                                ' These nine values repeat the slot-to-field mapping of the
                                ' UPDATE's J0011 to J0019 in the same order, J0017 scaling
                                ' included. Any change to one mapping has to be made in both
                                ' places.
                                sSQLD = sSQLD & "," & If(CDBK13 = 1, Val(jtok(1)), If(CDBK13 = 2, Val(jtok(11)), If(CDBK13 = 3, Val(jtok(21)), If(CDBK13 = 4, Val(jtok(31)), If(CDBK13 = 5, Val(jtok(41)), If(CDBK13 = 6, Val(jtok(51)), If(CDBK13 = 7, Val(jtok(61)), If(CDBK13 = 8, Val(tok2(1)), If(CDBK13 = 9, Val(tok2(11)), 0)))))))))
                                sSQLD = sSQLD & "," & If(CDBK13 = 1, Val(jtok(2)), If(CDBK13 = 2, Val(jtok(12)), If(CDBK13 = 3, Val(jtok(22)), If(CDBK13 = 4, Val(jtok(32)), If(CDBK13 = 5, Val(jtok(42)), If(CDBK13 = 6, Val(jtok(52)), If(CDBK13 = 7, Val(jtok(62)), If(CDBK13 = 8, Val(tok2(2)), If(CDBK13 = 9, Val(tok2(12)), 0)))))))))
                                sSQLD = sSQLD & "," & If(CDBK13 = 1, Val(jtok(3)), If(CDBK13 = 2, Val(jtok(13)), If(CDBK13 = 3, Val(jtok(23)), If(CDBK13 = 4, Val(jtok(33)), If(CDBK13 = 5, Val(jtok(43)), If(CDBK13 = 6, Val(jtok(53)), If(CDBK13 = 7, Val(jtok(63)), If(CDBK13 = 8, Val(tok2(3)), If(CDBK13 = 9, Val(tok2(13)), 0)))))))))
                                sSQLD = sSQLD & "," & If(CDBK13 = 1, Val(jtok(4)), If(CDBK13 = 2, Val(jtok(14)), If(CDBK13 = 3, Val(jtok(24)), If(CDBK13 = 4, Val(jtok(34)), If(CDBK13 = 5, Val(jtok(44)), If(CDBK13 = 6, Val(jtok(54)), If(CDBK13 = 7, Val(jtok(64)), If(CDBK13 = 8, Val(tok2(4)), If(CDBK13 = 9, Val(tok2(14)), 0)))))))))
                                sSQLD = sSQLD & "," & If(CDBK13 = 1, Val(jtok(5)), If(CDBK13 = 2, Val(jtok(15)), If(CDBK13 = 3, Val(jtok(25)), If(CDBK13 = 4, Val(jtok(35)), If(CDBK13 = 5, Val(jtok(45)), If(CDBK13 = 6, Val(jtok(55)), If(CDBK13 = 7, Val(jtok(65)), If(CDBK13 = 8, Val(tok2(5)), If(CDBK13 = 9, Val(tok2(15)), 0)))))))))
                                sSQLD = sSQLD & "," & If(CDBK13 = 1, Val(jtok(6)), If(CDBK13 = 2, Val(jtok(16)), If(CDBK13 = 3, Val(jtok(26)), If(CDBK13 = 4, Val(jtok(36)), If(CDBK13 = 5, Val(jtok(46)), If(CDBK13 = 6, Val(jtok(56)), If(CDBK13 = 7, Val(jtok(66)), If(CDBK13 = 8, Val(tok2(6)), If(CDBK13 = 9, Val(tok2(16)), 0)))))))))
                                sSQLD = sSQLD & "," & If(CDBK13 = 1, Val(jtok(7)) / 100000, If(CDBK13 = 2, Val(jtok(17)) / 100000, If(CDBK13 = 3, Val(jtok(27)) / 100000, If(CDBK13 = 4, Val(jtok(37)) / 100000, If(CDBK13 = 5, Val(jtok(47)) / 100000, If(CDBK13 = 6, Val(jtok(57)) / 100000, If(CDBK13 = 7, Val(jtok(67)) / 100000, If(CDBK13 = 8, Val(tok2(7)) / 100000, If(CDBK13 = 9, Val(tok2(17)) / 100000, 0)))))))))
                                sSQLD = sSQLD & "," & If(CDBK13 = 1, Val(jtok(8)), If(CDBK13 = 2, Val(jtok(18)), If(CDBK13 = 3, Val(jtok(28)), If(CDBK13 = 4, Val(jtok(38)), If(CDBK13 = 5, Val(jtok(48)), If(CDBK13 = 6, Val(jtok(58)), If(CDBK13 = 7, Val(jtok(68)), If(CDBK13 = 8, Val(tok2(8)), If(CDBK13 = 9, Val(tok2(18)), 0)))))))))
                                sSQLD = sSQLD & "," & If(CDBK13 = 1, Val(jtok(9)), If(CDBK13 = 2, Val(jtok(19)), If(CDBK13 = 3, Val(jtok(29)), If(CDBK13 = 4, Val(jtok(39)), If(CDBK13 = 5, Val(jtok(49)), If(CDBK13 = 6, Val(jtok(59)), If(CDBK13 = 7, Val(jtok(69)), If(CDBK13 = 8, Val(tok2(9)), If(CDBK13 = 9, Val(tok2(19)), 0)))))))))

                                ' The entry flag uses the same slot 7 to 9 mapping to tok9 as the
                                ' UPDATE.
                                sSQLD = sSQLD & "," & If(CDBK13 = 7, Val(tok9(0)), If(CDBK13 = 8, Val(tok9(1)), If(CDBK13 = 9, Val(tok9(2)), 0)))

                                sSQLD = sSQLD & "," & "0"
                                sSQLD = sSQLD & ", '" & Date.Today & "'"
                                sSQLD = sSQLD & ")"

                                ' The insert's result is not checked; only an exception stops the
                                ' run.
                                dbj.ExecuteSql5(sSQLD)

                            End If

                        End If


                    End If

                Next
            Next

        Catch ex As Exception

            ' The caught exception is kept as InnerException, and its message gets the method name
            ' in front. Rows already written stay in place.
            Throw New Exception("DJIY0801F11 " + ex.Message, ex)

        End Try

        ' This is reached only when no exception was thrown, so True means every row and slot was
        ' processed.
        sw = True

Ret:

        Return sw

    End Function


End Class
