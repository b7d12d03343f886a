' Copies yearly figures from the JISYFDW2 work array into table JISY09F21B, producing one row per
' qualifying record for each division number from 46 to 54. Each record must be of form Y08021FZ
' with type "07" and a year inside the caller's range, and its insurer code must pass the ワーク有
' check against 保険者マスタ. Divisions 46 to 52 read their nine fields from the record's own columns 8
' onward, and divisions 53 and 54 read them from a companion REC=08 record fetched through ワーク参照1.
' Each row is written by an UPDATE keyed on CHKKEY, followed by an INSERT of the same values when
' no row was changed. SqlQuoteFZ14 doubles quotes in every text value placed inside a quoted SQL
' literal.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class FPDCLASSjH30

    '事業対象者数等
    Public Function DJIY08021FZ14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Only the early exit leaves this False; any later failure is rethrown instead of being
        ' returned as False.
        Dim rtn As Boolean = False

        Try
            ' JISYFDW2 must already hold the loaded work records; with nothing loaded there is
            ' nothing to write, and the call reports False.
            If JISYFDW2 Is Nothing Then
                rtn = False
                GoTo TheEnd
            End If
            Dim sql As String = ""
            ' Division number for the current pass; the Do loop below advances it from 46 through
            ' 54, giving nine passes over the same records.
            Dim Divno As Integer = 46


            ' The division loop is outside the record loop, so each record is visited nine times
            ' and can produce up to nine rows, one per division, each with its own CHKKEY.
            Do
                ' JISYFDW2 is indexed (field, record): the first index picks a column and the
                ' second picks a record, so this walks records in order.
                For ix As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    '// END判定
                    If JISYFDW2(0, ix) Is Nothing OrElse JISYFDW2(0, ix) = "" Then
                        Exit For
                    End If

                    ' The two-digit year in field 0 becomes a January 1st date string, for example
                    ' "18" gives 2018 and "20180101".
                    Dim w年度 As String = (Val(JISYFDW2(0, ix)) + 2000).ToString("0000") + "0101"
                    ' w日付 is the date as text in the current culture's short format. The range
                    ' test below compares it as a string, so g開始年度 and g終了年度 must be in that same
                    ' text form for the ordering to hold.
                    Dim w日付 As String = CStr(Date.Parse(w年度.Substring(0, 4) + "/" + w年度.Substring(4, 2) + "/" + w年度.Substring(6, 2)))

                    '様式(ファイル種別)=acc, 定型="07"(国民健康保険組合) 
                    If JISYFDW2(7, ix) = "Y08021FZ" And JISYFDW2(3, ix) = "07" And
                        w日付 >= g開始年度 And w日付 <= g終了年度 Then

                        Dim heTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Dim heDiv = CStr(Divno)
                        ' CHKKEY is the four-digit year, six zeros, the prefecture code, the
                        ' insurer code as three digits and the division as two digits. For
                        ' example, year 2018, prefecture "13", insurer "001" and division 46 give
                        ' "20180000001300146". The UPDATE finds the row by this key alone, so any
                        ' change here orphans existing rows.
                        Dim heChkey = Date.Parse(w日付).ToString("yyyy") + "000000" + heTCD + Val(JISYFDW2(2, ix)).ToString("000") + Integer.Parse(heDiv).ToString("00")

                        ' Rows are written only for insurers for which ワーク有 returns True when
                        ' given the table 保険者マスタ, the HCD column and the condition SEL=1; other
                        ' records are skipped for every division.
                        If ワーク有(JISYFDW2(2, ix), "保険者マスタ", "HCD", "SEL=1") = True Then

                            ' dsB holds fields 8 to 87 of the record. Divisions 46 to 52 each own
                            ' a block of nine consecutive entries starting at (Divno − 46) × 9, so
                            ' 46 uses 0–8, 47 uses 9–17 and 52 uses 54–62.
                            Dim dsB As String() = New String() {
                                                JISYFDW2(8, ix), JISYFDW2(9, ix), JISYFDW2(10, ix), JISYFDW2(11, ix),
                                                JISYFDW2(12, ix), JISYFDW2(13, ix), JISYFDW2(14, ix), JISYFDW2(15, ix),
                                                JISYFDW2(16, ix), JISYFDW2(17, ix), JISYFDW2(18, ix), JISYFDW2(19, ix),
                                                JISYFDW2(20, ix), JISYFDW2(21, ix), JISYFDW2(22, ix), JISYFDW2(23, ix),
                                                JISYFDW2(24, ix), JISYFDW2(25, ix), JISYFDW2(26, ix), JISYFDW2(27, ix),
                                                JISYFDW2(28, ix), JISYFDW2(29, ix), JISYFDW2(30, ix), JISYFDW2(31, ix),
                                                JISYFDW2(32, ix), JISYFDW2(33, ix), JISYFDW2(34, ix), JISYFDW2(35, ix),
                                                JISYFDW2(36, ix), JISYFDW2(37, ix), JISYFDW2(38, ix), JISYFDW2(39, ix),
                                                JISYFDW2(40, ix), JISYFDW2(41, ix), JISYFDW2(42, ix), JISYFDW2(43, ix),
                                                JISYFDW2(44, ix), JISYFDW2(45, ix), JISYFDW2(46, ix), JISYFDW2(47, ix),
                                                JISYFDW2(48, ix), JISYFDW2(49, ix), JISYFDW2(50, ix), JISYFDW2(51, ix),
                                                JISYFDW2(52, ix), JISYFDW2(53, ix), JISYFDW2(54, ix), JISYFDW2(55, ix),
                                                JISYFDW2(56, ix), JISYFDW2(57, ix), JISYFDW2(58, ix), JISYFDW2(59, ix),
                                                JISYFDW2(60, ix), JISYFDW2(61, ix), JISYFDW2(62, ix), JISYFDW2(63, ix),
                                                JISYFDW2(64, ix), JISYFDW2(65, ix), JISYFDW2(66, ix), JISYFDW2(67, ix),
                                                JISYFDW2(68, ix), JISYFDW2(69, ix), JISYFDW2(70, ix), JISYFDW2(71, ix),
                                                JISYFDW2(72, ix), JISYFDW2(73, ix), JISYFDW2(74, ix), JISYFDW2(75, ix),
                                                JISYFDW2(76, ix), JISYFDW2(77, ix), JISYFDW2(78, ix), JISYFDW2(79, ix),
                                                JISYFDW2(80, ix), JISYFDW2(81, ix), JISYFDW2(82, ix), JISYFDW2(83, ix),
                                                JISYFDW2(84, ix), JISYFDW2(85, ix), JISYFDW2(86, ix), JISYFDW2(87, ix)
                                                }

                            ' Divisions 53 and 54 continue in a second record of the same year,
                            ' prefecture and insurer with REC=08. It is searched from the record
                            ' after the current one, and its DATA fields use the same nine-field
                            ' blocks starting at 0 and 9. It is fetched on every division pass,
                            ' although only 53 and 54 read it.
                            Dim bt As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08021FZ AND REC=08 AND NENDO=" & JISYFDW2(0, ix) &
                                                                                        " AND TCD=" & JISYFDW2(1, ix) &
                                                                                        " AND HCD=" & JISYFDW2(2, ix), ix + 1)
                            ' mj is the division's item code, taken from the first entry of its
                            ' nine-field block; a division outside 46 to 54 would get a single
                            ' blank.
                            Dim mj As String =
                            If(CDbl(heDiv) = 46, dsB(0),
                            If(CDbl(heDiv) = 47, dsB(9),
                            If(CDbl(heDiv) = 48, dsB(18),
                            If(CDbl(heDiv) = 49, dsB(27),
                            If(CDbl(heDiv) = 50, dsB(36),
                            If(CDbl(heDiv) = 51, dsB(45),
                            If(CDbl(heDiv) = 52, dsB(54),
                            If(CDbl(heDiv) = 53, bt(0),
                            If(CDbl(heDiv) = 54, bt(9), " ")))))))))

                            ' The UPDATE is tried first so that a rerun over the same year
                            ' refreshes existing rows instead of adding duplicates; the INSERT
                            ' further down runs only when it changes nothing.
                            sql = ""
                            sql += "UPDATE JISY09F21B"

                            sql += "   SET "

                            sql += "NENDO = '" & w日付 & "'"
                            sql += ",TUKI = null"
                            ' TCD comes from the caller's prefecture code, not from the record's
                            ' field 1, matching the prefecture part of CHKKEY.
                            sql += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sql += ",HCD = " & Val(JISYFDW2(2, ix)).ToString("000")
                            sql += ",DIV = " & Divno
                            ' DIVY7 maps the division: values in 1–6, 16–21, 31–36 or 46–51 add 9,
                            ' and any other value subtracts 6. Here 46 gives 55, 51 gives 60, and
                            ' 52, 53 and 54 give 46, 47 and 48.
                            sql += ",DIVY7 = " & If((Divno >= 1 And Divno <= 6) Or (Divno >= 16 And Divno <= 21) Or (Divno >= 31 And Divno <= 36) Or (Divno >= 46 And Divno <= 51), Divno + 9, Divno - 6)
                            sql += ",CHKKEY = '" & SqlQuoteFZ14(heChkey) & "'"

                            ' J0001 stores the same code as mj, trimmed.
                            sql += ",J0001 = '" & SqlQuoteFZ14((If(CDbl(heDiv) = 46, dsB(0),
                            If(CDbl(heDiv) = 47, dsB(9),
                            If(CDbl(heDiv) = 48, dsB(18),
                            If(CDbl(heDiv) = 49, dsB(27),
                            If(CDbl(heDiv) = 50, dsB(36),
                            If(CDbl(heDiv) = 51, dsB(45),
                            If(CDbl(heDiv) = 52, dsB(54),
                            If(CDbl(heDiv) = 53, bt(0),
                            If(CDbl(heDiv) = 54, bt(9), " ")))))))))).Trim()) & "'"

                            ' J0002 to J0004 split mj into three two-character parts, for example
                            ' "010203" gives "01", "02" and "03". A non-blank mj must therefore be
                            ' at least six characters long, or Substring throws and the whole call
                            ' fails through the Catch.
                            sql += ",J0002 = '" & SqlQuoteFZ14(If(mj.Trim() <> "", mj.Substring(0, 2).Trim(), "")) & "'"
                            sql += ",J0003 = '" & SqlQuoteFZ14(If(mj.Trim() <> "", mj.Substring(2, 2).Trim(), "")) & "'"
                            sql += ",J0004 = '" & SqlQuoteFZ14(If(mj.Trim() <> "", mj.Substring(4, 2).Trim(), "")) & "'"
                            ' J0010 holds the 中名称 that Refer finds in 附表事業名 for this year, 区分=2
                            ' and the trimmed code; a blank code stores an empty string and makes
                            ' no lookup.
                            If w年度.Trim() <> "" And mj.Trim() <> "" Then
                                sql += ",J0010 = '" & SqlQuoteFZ14(Refer("附表事業名", "中名称", "NENDO='" & w日付 & "' AND 区分=2" & " AND CD='" & SqlQuoteFZ14(mj.Trim()) & "'")) & "'"
                            Else
                                sql += ",J0010 = ''"
                            End If

                            ' J0011 to J0015 are the block's entries 1 to 5 turned into numbers
                            ' with Val, so a blank or non-numeric field becomes 0.
                            sql += ",J0011 = " & If(CDbl(heDiv) = 46, Val(dsB(1)),
                            If(CDbl(heDiv) = 47, Val(dsB(10)),
                            If(CDbl(heDiv) = 48, Val(dsB(19)),
                            If(CDbl(heDiv) = 49, Val(dsB(28)),
                            If(CDbl(heDiv) = 50, Val(dsB(37)),
                            If(CDbl(heDiv) = 51, Val(dsB(46)),
                            If(CDbl(heDiv) = 52, Val(dsB(55)),
                            If(CDbl(heDiv) = 53, Val(bt(1)),
                            If(CDbl(heDiv) = 54, Val(bt(10)), 0)))))))))

                            sql += ",J0012 = " & If(CDbl(heDiv) = 46, Val(dsB(2)),
                            If(CDbl(heDiv) = 47, Val(dsB(11)),
                            If(CDbl(heDiv) = 48, Val(dsB(20)),
                            If(CDbl(heDiv) = 49, Val(dsB(29)),
                            If(CDbl(heDiv) = 50, Val(dsB(38)),
                            If(CDbl(heDiv) = 51, Val(dsB(47)),
                            If(CDbl(heDiv) = 52, Val(dsB(56)),
                            If(CDbl(heDiv) = 53, Val(bt(2)),
                            If(CDbl(heDiv) = 54, Val(bt(11)), 0)))))))))

                            sql += ",J0013 = " & If(CDbl(heDiv) = 46, Val(dsB(3)),
                            If(CDbl(heDiv) = 47, Val(dsB(12)),
                            If(CDbl(heDiv) = 48, Val(dsB(21)),
                            If(CDbl(heDiv) = 49, Val(dsB(30)),
                            If(CDbl(heDiv) = 50, Val(dsB(39)),
                            If(CDbl(heDiv) = 51, Val(dsB(48)),
                            If(CDbl(heDiv) = 52, Val(dsB(57)),
                            If(CDbl(heDiv) = 53, Val(bt(3)),
                            If(CDbl(heDiv) = 54, Val(bt(12)), 0)))))))))

                            sql += ",J0014 = " & If(CDbl(heDiv) = 46, Val(dsB(4)),
                            If(CDbl(heDiv) = 47, Val(dsB(13)),
                            If(CDbl(heDiv) = 48, Val(dsB(22)),
                            If(CDbl(heDiv) = 49, Val(dsB(31)),
                            If(CDbl(heDiv) = 50, Val(dsB(40)),
                            If(CDbl(heDiv) = 51, Val(dsB(49)),
                            If(CDbl(heDiv) = 52, Val(dsB(58)),
                            If(CDbl(heDiv) = 53, Val(bt(4)),
                            If(CDbl(heDiv) = 54, Val(bt(13)), 0)))))))))

                            sql += ",J0015 = " & If(CDbl(heDiv) = 46, Val(dsB(5)),
                            If(CDbl(heDiv) = 47, Val(dsB(14)),
                            If(CDbl(heDiv) = 48, Val(dsB(23)),
                            If(CDbl(heDiv) = 49, Val(dsB(32)),
                            If(CDbl(heDiv) = 50, Val(dsB(41)),
                            If(CDbl(heDiv) = 51, Val(dsB(50)),
                            If(CDbl(heDiv) = 52, Val(dsB(59)),
                            If(CDbl(heDiv) = 53, Val(bt(5)),
                            If(CDbl(heDiv) = 54, Val(bt(14)), 0)))))))))

                            ' J0016 is not taken from the source data; it is always written as 0.
                            sql += ",J0016 = 0"

                            ' J0017 is block entry 6 divided by 100000, for example "1234567" is
                            ' written as 12.34567.
                            sql += ",J0017 = " & If(CDbl(heDiv) = 46, Val(dsB(6)) / 100000,
                            If(CDbl(heDiv) = 47, Val(dsB(15)) / 100000,
                            If(CDbl(heDiv) = 48, Val(dsB(24)) / 100000,
                            If(CDbl(heDiv) = 49, Val(dsB(33)) / 100000,
                            If(CDbl(heDiv) = 50, Val(dsB(42)) / 100000,
                            If(CDbl(heDiv) = 51, Val(dsB(51)) / 100000,
                            If(CDbl(heDiv) = 52, Val(dsB(60)) / 100000,
                            If(CDbl(heDiv) = 53, Val(bt(6)) / 100000,
                            If(CDbl(heDiv) = 54, Val(bt(15)) / 100000, 0)))))))))

                            ' J0018 and J0019 are block entries 7 and 8, turned into numbers in
                            ' the same way.
                            sql += ",J0018 = " & If(CDbl(heDiv) = 46, Val(dsB(7)),
                            If(CDbl(heDiv) = 47, Val(dsB(16)),
                            If(CDbl(heDiv) = 48, Val(dsB(25)),
                            If(CDbl(heDiv) = 49, Val(dsB(34)),
                            If(CDbl(heDiv) = 50, Val(dsB(43)),
                            If(CDbl(heDiv) = 51, Val(dsB(52)),
                            If(CDbl(heDiv) = 52, Val(dsB(61)),
                            If(CDbl(heDiv) = 53, Val(bt(7)),
                            If(CDbl(heDiv) = 54, Val(bt(16)), 0)))))))))

                            sql += ",J0019 = " & If(CDbl(heDiv) = 46, Val(dsB(8)),
                            If(CDbl(heDiv) = 47, Val(dsB(17)),
                            If(CDbl(heDiv) = 48, Val(dsB(26)),
                            If(CDbl(heDiv) = 49, Val(dsB(35)),
                            If(CDbl(heDiv) = 50, Val(dsB(44)),
                            If(CDbl(heDiv) = 51, Val(dsB(53)),
                            If(CDbl(heDiv) = 52, Val(dsB(62)),
                            If(CDbl(heDiv) = 53, Val(bt(8)),
                            If(CDbl(heDiv) = 54, Val(bt(17)), 0)))))))))

                            ' SEL is reset to 0 on every written row, and CDATE records the day of
                            ' the run as text.
                            sql += ",SEL = 0"
                            sql += ",CDATE = '" & CStr(Date.Today) & "'"

                            sql += " WHERE "
                            ' CHKKEY alone selects the row, so NENDO, TCD, HCD and DIV are
                            ' overwritten with values that give the same key.
                            sql += "CHKKEY = '" & SqlQuoteFZ14(heChkey) & "'"

                            ' The returned count is taken as the number of rows the UPDATE
                            ' changed.
                            Dim cnt As Integer = dbj.ExecuteSql5(sql)

                            ' Zero or a negative count means no row had this CHKKEY, so the same
                            ' values are inserted as a new row.
                            If cnt <= 0 Then
                                sql = ""
                                ' The column list and the Values list below must stay in the same
                                ' order: NENDO through CHKKEY, J0001 to J0004, J0010 to J0019,
                                ' then SEL and CDATE.
                                sql += "Insert Into JISY09F21B"
                                sql += "  ("
                                sql += "NENDO"
                                sql += ",TUKI"
                                sql += ",TCD"
                                sql += ",HCD"

                                sql += ",DIV"
                                sql += ",DIVY7"
                                sql += ",CHKKEY"

                                sql += ",J0001"
                                sql += ",J0002"
                                sql += ",J0003"
                                sql += ",J0004"
                                sql += ",J0010"
                                sql += ",J0011"
                                sql += ",J0012"
                                sql += ",J0013"
                                sql += ",J0014"
                                sql += ",J0015"
                                sql += ",J0016"
                                sql += ",J0017"
                                sql += ",J0018"
                                sql += ",J0019"

                                sql += ",SEL"
                                sql += ",CDATE"
                                sql += ") Values  ("

                                ' The values repeat the UPDATE's expressions one for one; a change
                                ' to a column's source or scaling has to be made in both
                                ' statements, or updated and inserted rows will differ.
                                sql += " '" & w日付 & "'"
                                sql += ", null"
                                sql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                sql += "," & (Val(JISYFDW2(2, ix))).ToString("000")


                                sql += "," & Divno
                                ' Same DIVY7 mapping as in the UPDATE; 46 inserts 55 and 52
                                ' inserts 46.
                                sql += "," & (If((Divno >= 1 And Divno <= 6) Or (Divno >= 16 And Divno <= 21) Or
                                            (Divno >= 31 And Divno <= 36) Or (Divno >= 46 And Divno <= 51), Divno + 9, Divno - 6))
                                sql += ",'" & SqlQuoteFZ14(heChkey) & "'"

                                sql += ", '" & SqlQuoteFZ14((If(CDbl(heDiv) = 46, dsB(0),
                            If(CDbl(heDiv) = 47, dsB(9),
                            If(CDbl(heDiv) = 48, dsB(18),
                            If(CDbl(heDiv) = 49, dsB(27),
                            If(CDbl(heDiv) = 50, dsB(36),
                            If(CDbl(heDiv) = 51, dsB(45),
                            If(CDbl(heDiv) = 52, dsB(54),
                            If(CDbl(heDiv) = 53, bt(0),
                            If(CDbl(heDiv) = 54, bt(9), " ")))))))))).Trim()) & "'"

                                ' Same two-character split of mj as in the UPDATE, with the same
                                ' six-character requirement.
                                sql += ",'" & SqlQuoteFZ14(If(mj.Trim() <> "", mj.Substring(0, 2).Trim(), "")) & "'"
                                sql += ",'" & SqlQuoteFZ14(If(mj.Trim() <> "", mj.Substring(2, 2).Trim(), "")) & "'"
                                sql += ",'" & SqlQuoteFZ14(If(mj.Trim() <> "", mj.Substring(4, 2).Trim(), "")) & "'"
                                ' Same name lookup as in the UPDATE, so an inserted row carries
                                ' the same J0010 text as an updated one.
                                If w年度.Trim() <> "" And mj.Trim() <> "" Then
                                    sql += ", '" & SqlQuoteFZ14(Refer("附表事業名", "中名称", "NENDO='" & w日付 & "' AND 区分=2" & " AND CD='" & SqlQuoteFZ14(mj.Trim()) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If

                                sql += "," & If(CDbl(heDiv) = 46, Val(dsB(1)),
                            If(CDbl(heDiv) = 47, Val(dsB(10)),
                            If(CDbl(heDiv) = 48, Val(dsB(19)),
                            If(CDbl(heDiv) = 49, Val(dsB(28)),
                            If(CDbl(heDiv) = 50, Val(dsB(37)),
                            If(CDbl(heDiv) = 51, Val(dsB(46)),
                            If(CDbl(heDiv) = 52, Val(dsB(55)),
                            If(CDbl(heDiv) = 53, Val(bt(1)),
                            If(CDbl(heDiv) = 54, Val(bt(10)), 0)))))))))

                                sql += "," & If(CDbl(heDiv) = 46, Val(dsB(2)),
                            If(CDbl(heDiv) = 47, Val(dsB(11)),
                            If(CDbl(heDiv) = 48, Val(dsB(20)),
                            If(CDbl(heDiv) = 49, Val(dsB(29)),
                            If(CDbl(heDiv) = 50, Val(dsB(38)),
                            If(CDbl(heDiv) = 51, Val(dsB(47)),
                            If(CDbl(heDiv) = 52, Val(dsB(56)),
                            If(CDbl(heDiv) = 53, Val(bt(2)),
                            If(CDbl(heDiv) = 54, Val(bt(11)), 0)))))))))

                                sql += "," & If(CDbl(heDiv) = 46, Val(dsB(3)),
                            If(CDbl(heDiv) = 47, Val(dsB(12)),
                            If(CDbl(heDiv) = 48, Val(dsB(21)),
                            If(CDbl(heDiv) = 49, Val(dsB(30)),
                            If(CDbl(heDiv) = 50, Val(dsB(39)),
                            If(CDbl(heDiv) = 51, Val(dsB(48)),
                            If(CDbl(heDiv) = 52, Val(dsB(57)),
                            If(CDbl(heDiv) = 53, Val(bt(3)),
                            If(CDbl(heDiv) = 54, Val(bt(12)), 0)))))))))

                                sql += "," & If(CDbl(heDiv) = 46, Val(dsB(4)),
                            If(CDbl(heDiv) = 47, Val(dsB(13)),
                            If(CDbl(heDiv) = 48, Val(dsB(22)),
                            If(CDbl(heDiv) = 49, Val(dsB(31)),
                            If(CDbl(heDiv) = 50, Val(dsB(40)),
                            If(CDbl(heDiv) = 51, Val(dsB(49)),
                            If(CDbl(heDiv) = 52, Val(dsB(58)),
                            If(CDbl(heDiv) = 53, Val(bt(4)),
                            If(CDbl(heDiv) = 54, Val(bt(13)), 0)))))))))

                                sql += "," & If(CDbl(heDiv) = 46, Val(dsB(5)),
                            If(CDbl(heDiv) = 47, Val(dsB(14)),
                            If(CDbl(heDiv) = 48, Val(dsB(23)),
                            If(CDbl(heDiv) = 49, Val(dsB(32)),
                            If(CDbl(heDiv) = 50, Val(dsB(41)),
                            If(CDbl(heDiv) = 51, Val(dsB(50)),
                            If(CDbl(heDiv) = 52, Val(dsB(59)),
                            If(CDbl(heDiv) = 53, Val(bt(5)),
                            If(CDbl(heDiv) = 54, Val(bt(14)), 0)))))))))

                                ' Constant 0 in the J0016 position, matching the UPDATE.
                                sql += "," & ("0")

                                ' J0017, scaled down by 100000 as in the UPDATE.
                                sql += "," & If(CDbl(heDiv) = 46, Val(dsB(6)) / 100000,
                            If(CDbl(heDiv) = 47, Val(dsB(15)) / 100000,
                            If(CDbl(heDiv) = 48, Val(dsB(24)) / 100000,
                            If(CDbl(heDiv) = 49, Val(dsB(33)) / 100000,
                            If(CDbl(heDiv) = 50, Val(dsB(42)) / 100000,
                            If(CDbl(heDiv) = 51, Val(dsB(51)) / 100000,
                            If(CDbl(heDiv) = 52, Val(dsB(60)) / 100000,
                            If(CDbl(heDiv) = 53, Val(bt(6)) / 100000,
                            If(CDbl(heDiv) = 54, Val(bt(15)) / 100000, 0)))))))))

                                sql += "," & If(CDbl(heDiv) = 46, Val(dsB(7)),
                            If(CDbl(heDiv) = 47, Val(dsB(16)),
                            If(CDbl(heDiv) = 48, Val(dsB(25)),
                            If(CDbl(heDiv) = 49, Val(dsB(34)),
                            If(CDbl(heDiv) = 50, Val(dsB(43)),
                            If(CDbl(heDiv) = 51, Val(dsB(52)),
                            If(CDbl(heDiv) = 52, Val(dsB(61)),
                            If(CDbl(heDiv) = 53, Val(bt(7)),
                            If(CDbl(heDiv) = 54, Val(bt(16)), 0)))))))))

                                sql += "," & If(CDbl(heDiv) = 46, Val(dsB(8)),
                            If(CDbl(heDiv) = 47, Val(dsB(17)),
                            If(CDbl(heDiv) = 48, Val(dsB(26)),
                            If(CDbl(heDiv) = 49, Val(dsB(35)),
                            If(CDbl(heDiv) = 50, Val(dsB(44)),
                            If(CDbl(heDiv) = 51, Val(dsB(53)),
                            If(CDbl(heDiv) = 52, Val(dsB(62)),
                            If(CDbl(heDiv) = 53, Val(bt(8)),
                            If(CDbl(heDiv) = 54, Val(bt(17)), 0)))))))))

                                ' Constant 0 for SEL, followed by today's date for CDATE.
                                sql += "," & ("0")
                                sql += ", '" & CStr(Date.Today) & "'"

                                sql += ")"

                                ' The insert count is not checked; the loop goes on with the next
                                ' record either way.
                                Dim cnt2 As Integer = dbj.ExecuteSql5(sql)

                            End If
                        End If
                    End If
                Next

                '// 継続して実行
                Divno += 1
            Loop Until Divno > 54
        Catch ex As Exception
            ' Any failure inside the loop, including a failed date parse, a Substring out of range
            ' or a database error, is rethrown with this method's name prefixed to the message and
            ' the original exception kept as the inner one. Rows written before the failure
            ' remain.
            Throw New Exception("DJIY08021FZ14 " + ex.Message, ex)
        End Try
        ' Reached only after all nine division passes have finished without an exception.
        rtn = True
TheEnd:
        Return rtn

    End Function

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal by doubling each single quote, for example a'b
    ''' becomes a''b; Nothing becomes an empty string, so an empty literal is written.
    ''' </summary>
    Private Shared Function SqlQuoteFZ14(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

End Class
