' Copies values from the two-dimensional work array JISYFDW2 into table JISY0824, one table row
' for each array column that passes the filters. DJIY07045 walks the columns in order and builds a
' year date from row 0. It keeps columns whose row 7 is "Y07045" and row 3 is "01" and whose year
' falls within the caller's bounds. For each kept column it takes values from rows 8 onward, plus
' two arrays that ワーク参照1 returns for records 02 and 03 of the same year, TCD and HCD. Each kept
' column is written by an UPDATE matched on CHKKEY, then by an INSERT of the same values when the
' UPDATE call returns zero or less, and any exception is rethrown with the method name in front.
Option Explicit On

Imports System.Data.OleDb
Imports TALBETRA.CmnCmd
Imports TALBETRA.CmnInfoClass
Imports TALBETRA.CmnDsp
Imports TALBETRA.CmnFnc
Imports TALBETRA.CmnSec



Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing. It returns True once every column up to the
    ''' first blank one has been handled, whether or not any row was written. The two year bounds
    ''' are compared as text against each column's year date, so they must use the same text form a
    ''' Date takes when turned into a String here. The prefecture code goes unquoted into TCD and
    ''' unchanged into CHKKEY.
    ''' </summary>
    Function DJIY07045(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        '   （保険者用1個連データ）
        DJIY07045 = False
        ' Every exception inside lands in the Catch below, so the caller sees an exception rather
        ' than False. This includes an index past the end of JISYFDW2 or of the arrays from
        ' ワーク参照1, a date that fails to parse, and a failing SQL call.
        Try

            ' With no work array there is nothing to copy; this is the only path that returns
            ' False.
            If JISYFDW2 Is Nothing Then
                DJIY07045 = False
                Exit Function
            End If

            ' Reused for both statements of each column; it is reset before each UPDATE and each
            ' INSERT, so no text carries over from the previous column.
            Dim strSQL As String = ""
            Dim I As Integer
            ' Columns of JISYFDW2 (second dimension) are the records and rows (first dimension)
            ' are the fields. Each column that is read needs rows 0 to 87, so the first dimension
            ' must have at least 88 entries.
            For I = 0 To JISYFDW2.GetLength(1) - 1
                ' The first column whose row 0 is Nothing or empty ends the loop, so filled
                ' columns after a blank one are never processed. For example, with columns 0 and 1
                ' filled, column 2 blank and column 3 filled, only columns 0 and 1 are looked at.
                If JISYFDW2(0, I) Is Nothing OrElse JISYFDW2(0, I) = "" Then
                    Exit For
                End If

                'デ－タ編集
                Dim wcymd As String() = New String() {JISYFDW2(8, I), JISYFDW2(9, I), JISYFDW2(10, I), JISYFDW2(11, I), JISYFDW2(12, I), JISYFDW2(13, I), JISYFDW2(14, I), JISYFDW2(15, I), JISYFDW2(16, I), JISYFDW2(17, I), _
                                                      JISYFDW2(18, I), JISYFDW2(19, I), JISYFDW2(20, I), JISYFDW2(21, I), JISYFDW2(22, I), JISYFDW2(23, I), JISYFDW2(24, I), JISYFDW2(25, I), JISYFDW2(26, I), JISYFDW2(27, I), _
                                                      JISYFDW2(28, I), JISYFDW2(29, I), JISYFDW2(30, I), JISYFDW2(31, I), JISYFDW2(32, I), JISYFDW2(33, I), JISYFDW2(34, I), JISYFDW2(35, I), JISYFDW2(36, I), JISYFDW2(37, I), _
                                                      JISYFDW2(38, I), JISYFDW2(39, I), JISYFDW2(40, I), JISYFDW2(41, I), JISYFDW2(42, I), JISYFDW2(43, I), JISYFDW2(44, I), JISYFDW2(45, I), JISYFDW2(46, I), JISYFDW2(47, I), _
                                                      JISYFDW2(48, I), JISYFDW2(49, I), JISYFDW2(50, I), JISYFDW2(51, I), JISYFDW2(52, I), JISYFDW2(53, I), JISYFDW2(54, I), JISYFDW2(55, I), JISYFDW2(56, I), JISYFDW2(57, I), _
                                                      JISYFDW2(58, I), JISYFDW2(59, I), JISYFDW2(60, I), JISYFDW2(61, I), JISYFDW2(62, I), JISYFDW2(63, I), JISYFDW2(64, I), JISYFDW2(65, I), JISYFDW2(66, I), JISYFDW2(67, I), _
                                                      JISYFDW2(68, I), JISYFDW2(69, I), JISYFDW2(70, I), JISYFDW2(71, I), JISYFDW2(72, I), JISYFDW2(73, I), JISYFDW2(74, I), JISYFDW2(75, I), JISYFDW2(76, I), JISYFDW2(77, I), _
                                                      JISYFDW2(78, I), JISYFDW2(79, I), JISYFDW2(80, I), JISYFDW2(81, I), JISYFDW2(82, I), JISYFDW2(83, I), JISYFDW2(84, I), JISYFDW2(85, I), JISYFDW2(86, I), JISYFDW2(87, I)}

                ' Row 0 is read as a number, added to 2000, padded to four digits and given
                ' January 1. So "18" gives "20180101", while non-numeric text gives 0 and so
                ' "20000101".
                Dim shrdate As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                ' The string is split back into yyyy/MM/dd and parsed, and the Date is then stored
                ' in a String. So sdate holds the Date in the current culture's text form, and
                ' that same text is written to NENDO and compared with the year bounds.
                Dim sdate As String = DateTime.Parse(shrdate.Substring(0, 4) & "/" & shrdate.Substring(4, 2) & "/" & shrdate.Substring(6, 2))
                ' tcd and div feed only CHKKEY; the SQL statements write the prefecture code and
                ' 00 directly.
                Dim tcd As String, div As String
                ' Indexes 0 to 36 of im振 and 0 to 38 of 張 are read below, so these arrays need at
                ' least 37 and 39 entries. A shorter array raises an index error that ends the
                ' whole run through the Catch.
                Dim im振 As String(), 張() As String
                ' A column is written only when row 7 is "Y07045", row 3 is "01" and its year date
                ' lies within the bounds, both ends included. Because the comparison is on text,
                ' it follows date order only when the bounds have the same format and length as
                ' sdate.
                If JISYFDW2(7, I) = "Y07045" And JISYFDW2(3, I) = "01" And _
                    sdate >= g開始年度 And sdate <= g終了年度 Then
                    ' The caller's prefecture code is used as given, not padded, so "13" and "013"
                    ' give different keys and would not match each other's rows.
                    tcd = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Integer.Parse("00") is 0, formatted back to "00", so the last two characters
                    ' of CHKKEY are "00" for every row written here.
                    div = "00"
                    ' CHKKEY is the only match key for the UPDATE below, so changing how it is built
                    ' stops existing rows from matching and inserts duplicates instead. For example,
                    ' year 2018, prefecture "13" and insurer "005" give "20180000001300500". The
                    ' insurer code goes into the key as three digits, so "5" and "005" give the same
                    ' key.
                    Dim chkk As String = DateTime.Parse(sdate).ToString("yyyy") & "000000" & tcd & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(div).ToString("00")
                    '画面に実行区分を使用していないが、キー情報として[00]で初期化
                    If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") Then
                        ' Before this line, ワーク有 is called with the insurer code from row 2, and
                        ' only when it returns True are the two arrays fetched and the row
                        ' written. Both ワーク参照1 calls build their filter from the raw text of rows
                        ' 0, 1 and 2 of this column, unpadded and unquoted, and differ only in REC
                        ' 02 versus 03. So an insurer "5" is looked up here as 5 while CHKKEY
                        ' carries "005".
                        im振 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07045 AND REC=02 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                        張 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07045 AND REC=03 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                        ' The SET list here and the INSERT column list further down name the same
                        ' columns in the same order and take the same values. A column added to
                        ' one statement must be added to the other.
                        strSQL = ""
                        strSQL = strSQL + "UPDATE JISY0824"
                        strSQL = strSQL + "   SET "
                        ' NENDO takes the quoted text of sdate, i.e. January 1 of the column's own
                        ' year, not either of the caller's bounds.
                        strSQL = strSQL + "NENDO = '" & sdate & "'"
                        ' TUKI is null for every row written here, in both the UPDATE and the
                        ' INSERT.
                        strSQL = strSQL + ",TUKI = null"
                        ' The prefecture code is pasted into the SQL without quotes, as it arrived
                        ' from the caller.
                        strSQL = strSQL + ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' HCD is stored zero-padded to three digits, for example "5" becomes
                        ' "005", as inside CHKKEY.
                        strSQL = strSQL + ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                        ' DIV is written as the literal 00, matching the "00" at the end of
                        ' CHKKEY.
                        strSQL = strSQL + ",DIV = 00"
                        ' CHKKEY is set to the same value the WHERE clause matches on, so an
                        ' updated row keeps its key.
                        strSQL = strSQL + ",CHKKEY = '" & chkk & "'"
                        ' wcymd(k) is row 8 + k of the column, so J0001 comes from row 8, J0011
                        ' from row 9, and so on up to J0062 from row 50. J0001 is divided by
                        ' 100000000, so Val("1234567890") gives 12.3456789, and that Double is
                        ' turned into text with the current culture's number format.
                        strSQL = strSQL + ",J0001 = " & Val(wcymd(0)) / 100000000 'REC2
                        ' Val reads the leading number of the text and gives 0 for empty or
                        ' non-numeric text, so a blank field is written as 0, not as null; "12abc"
                        ' would give 12.
                        strSQL = strSQL + ",J0011 = " & Val(wcymd(1)) 'K0146-2
                        strSQL = strSQL + ",J0012 = " & Val(wcymd(2)) 'K0309-2()
                        strSQL = strSQL + ",J0013 = " & Val(wcymd(3)) 'K0310-2()
                        strSQL = strSQL + ",J0015 = " & Val(wcymd(4)) 'K0315-2()
                        strSQL = strSQL + ",J0016 = " & Val(wcymd(5)) 'K0316-2()
                        strSQL = strSQL + ",J0017 = " & Val(wcymd(6)) 'K0379-2()
                        strSQL = strSQL + ",J0018 = " & Val(wcymd(7)) 'K0482-2()
                        strSQL = strSQL + ",J0019 = " & Val(wcymd(8)) 'K0483-2()
                        strSQL = strSQL + ",J0021 = " & Val(wcymd(9)) 'K0488-2()
                        strSQL = strSQL + ",J0022 = " & Val(wcymd(10)) 'K0489-2()
                        strSQL = strSQL + ",J0023 = " & Val(wcymd(11)) 'K0454-2()
                        strSQL = strSQL + ",J0025 = " & Val(wcymd(12)) 'K0459-2()
                        strSQL = strSQL + ",J0026 = " & Val(wcymd(13)) 'K0460-2()
                        strSQL = strSQL + ",J0027 = " & Val(wcymd(14)) 'K0461-2()
                        strSQL = strSQL + ",J0028 = " & Val(wcymd(15)) 'K0462-2()
                        strSQL = strSQL + ",J0029 = " & Val(wcymd(16)) 'K0463-2()
                        strSQL = strSQL + ",J0031 = " & Val(wcymd(17)) 'K0464-2()
                        strSQL = strSQL + ",J0032 = " & Val(wcymd(18)) 'K0465-2()
                        strSQL = strSQL + ",J0033 = " & Val(wcymd(19)) 'K0466-2()
                        strSQL = strSQL + ",J0035 = " & Val(wcymd(20)) 'K0467-2()
                        strSQL = strSQL + ",J0036 = " & Val(wcymd(21)) 'K0468-2()
                        strSQL = strSQL + ",J0037 = " & Val(wcymd(22)) 'K0469-2()
                        strSQL = strSQL + ",J0038 = " & Val(wcymd(23)) 'K0470-2()
                        strSQL = strSQL + ",J0039 = " & Val(wcymd(24)) 'K0471-2()
                        strSQL = strSQL + ",J0041 = " & Val(wcymd(25)) 'K0472-2()
                        strSQL = strSQL + ",J0042 = " & Val(wcymd(26)) 'K0473-2()
                        strSQL = strSQL + ",J0043 = " & Val(wcymd(27)) 'K0474-2()
                        strSQL = strSQL + ",J0045 = " & Val(wcymd(28)) 'K0475-2()
                        strSQL = strSQL + ",J0046 = " & Val(wcymd(29)) 'K0476-2()
                        strSQL = strSQL + ",J0047 = " & Val(wcymd(30)) 'K0477-2()
                        strSQL = strSQL + ",J0048 = " & Val(wcymd(31)) 'K0478-2()
                        strSQL = strSQL + ",J0049 = " & Val(wcymd(32)) 'K0479-2()
                        strSQL = strSQL + ",J0051 = " & Val(wcymd(33)) 'K0484-2()
                        strSQL = strSQL + ",J0052 = " & Val(wcymd(34)) 'K0485-2()
                        strSQL = strSQL + ",J0053 = " & Val(wcymd(35)) 'K0490-2()
                        strSQL = strSQL + ",J0055 = " & Val(wcymd(36)) 'K0493-2()
                        strSQL = strSQL + ",J0056 = " & Val(wcymd(37)) 'K0494-2()
                        strSQL = strSQL + ",J0057 = " & Val(wcymd(38)) 'K0495-2()
                        strSQL = strSQL + ",J0058 = " & Val(wcymd(39)) 'K0459-2()
                        strSQL = strSQL + ",J0059 = " & Val(wcymd(40)) 'K0460-2()
                        strSQL = strSQL + ",J0061 = " & Val(wcymd(41)) 'K0461-2()
                        strSQL = strSQL + ",J0062 = " & Val(wcymd(42)) 'K0462-2()
                        ' im振 holds the REC 02 values from ワーク参照1; its entries 0 to 36 fill J0071
                        ' to J0122 in order, skipping the column numbers not listed.
                        strSQL = strSQL + ",J0071 = " & Val(im振(0)) 'I0001-2
                        strSQL = strSQL + ",J0072 = " & Val(im振(1)) 'I0002-2()
                        strSQL = strSQL + ",J0073 = " & Val(im振(2)) 'I0003-2()
                        strSQL = strSQL + ",J0075 = " & Val(im振(3)) 'I0004-2()
                        strSQL = strSQL + ",J0076 = " & Val(im振(4)) 'I0005-2()
                        strSQL = strSQL + ",J0078 = " & Val(im振(5)) 'I0006-2()
                        strSQL = strSQL + ",J0079 = " & Val(im振(6)) 'I0007-2()
                        strSQL = strSQL + ",J0081 = " & Val(im振(7)) 'I0008-2()
                        strSQL = strSQL + ",J0082 = " & Val(im振(8)) 'I0011-2()
                        strSQL = strSQL + ",J0083 = " & Val(im振(9)) 'I0012-2()
                        strSQL = strSQL + ",J0085 = " & Val(im振(10)) 'I0013-2()
                        strSQL = strSQL + ",J0086 = " & Val(im振(11)) 'I0014-2()
                        strSQL = strSQL + ",J0088 = " & Val(im振(12)) 'I0015-2()
                        strSQL = strSQL + ",J0089 = " & Val(im振(13)) 'I0016-2()
                        strSQL = strSQL + ",J0091 = " & Val(im振(14)) 'I0017-2()
                        strSQL = strSQL + ",J0092 = " & Val(im振(15)) 'I0018-2()
                        strSQL = strSQL + ",J0093 = " & Val(im振(16)) 'I0019-2()
                        strSQL = strSQL + ",J0095 = " & Val(im振(17)) 'I0021-2()
                        strSQL = strSQL + ",J0096 = " & Val(im振(18)) 'I0022-2()
                        strSQL = strSQL + ",J0098 = " & Val(im振(19)) 'I0023-2()
                        strSQL = strSQL + ",J0099 = " & Val(im振(20)) 'I0024-2()
                        strSQL = strSQL + ",J0101 = " & Val(im振(21)) 'I0027-2()
                        strSQL = strSQL + ",J0102 = " & Val(im振(22)) 'I0028-2()
                        strSQL = strSQL + ",J0103 = " & Val(im振(23)) 'I0031-2()
                        strSQL = strSQL + ",J0105 = " & Val(im振(24)) 'I0033-2()
                        strSQL = strSQL + ",J0106 = " & Val(im振(25)) 'I0034-2()
                        strSQL = strSQL + ",J0108 = " & Val(im振(26)) 'I0038-2()
                        strSQL = strSQL + ",J0109 = " & Val(im振(27)) 'I0039-2()
                        strSQL = strSQL + ",J0111 = " & Val(im振(28)) 'I0044-2()
                        strSQL = strSQL + ",J0112 = " & Val(im振(29)) 'I0045-2()
                        strSQL = strSQL + ",J0113 = " & Val(im振(30)) 'I0041-2()
                        strSQL = strSQL + ",J0115 = " & Val(im振(31)) 'I0043-2()
                        strSQL = strSQL + ",J0116 = " & Val(im振(32)) 'I0051-2()
                        strSQL = strSQL + ",J0118 = " & Val(im振(33)) 'I0052-2()
                        strSQL = strSQL + ",J0119 = " & Val(im振(34)) 'I0063-2()
                        strSQL = strSQL + ",J0121 = " & Val(im振(35)) 'I0053-2()
                        strSQL = strSQL + ",J0122 = " & Val(im振(36)) 'I0054-2()
                        ' 張 holds the REC 03 values; its entries 0 to 38 fill J0131 to J0193 in
                        ' order.
                        strSQL = strSQL + ",J0131 = " & Val(張(0)) 'I0201-2
                        strSQL = strSQL + ",J0132 = " & Val(張(1)) 'I0202-2()
                        strSQL = strSQL + ",J0133 = " & Val(張(2)) 'I0203-2()
                        strSQL = strSQL + ",J0135 = " & Val(張(3)) 'I0204-2()
                        strSQL = strSQL + ",J0136 = " & Val(張(4)) 'I0205-2()
                        strSQL = strSQL + ",J0137 = " & Val(張(5)) 'I0206-2()
                        strSQL = strSQL + ",J0138 = " & Val(張(6)) 'I0207-2()
                        strSQL = strSQL + ",J0139 = " & Val(張(7)) 'I0208-2()
                        strSQL = strSQL + ",J0141 = " & Val(張(8)) 'I0209-2()
                        strSQL = strSQL + ",J0142 = " & Val(張(9)) 'I0213-2()
                        strSQL = strSQL + ",J0143 = " & Val(張(10)) 'I0214-2()
                        strSQL = strSQL + ",J0145 = " & Val(張(11)) 'I0215-2()
                        strSQL = strSQL + ",J0146 = " & Val(張(12)) 'I0216-2()
                        strSQL = strSQL + ",J0147 = " & Val(張(13)) 'I0217-2()
                        strSQL = strSQL + ",J0148 = " & Val(張(14)) 'I0218-2()
                        strSQL = strSQL + ",J0149 = " & Val(張(15)) 'I0219-2()
                        strSQL = strSQL + ",J0151 = " & Val(張(16)) 'I0221-2()
                        strSQL = strSQL + ",J0152 = " & Val(張(17)) 'I0222-2()
                        strSQL = strSQL + ",J0161 = " & Val(張(18)) 'I0223-2()
                        strSQL = strSQL + ",J0162 = " & Val(張(19)) 'I0224-2()
                        strSQL = strSQL + ",J0163 = " & Val(張(20)) 'I0227-2()
                        strSQL = strSQL + ",J0165 = " & Val(張(21)) 'I0228-2()
                        strSQL = strSQL + ",J0166 = " & Val(張(22)) 'I0231-2()
                        strSQL = strSQL + ",J0167 = " & Val(張(23)) 'I0232-2()
                        strSQL = strSQL + ",J0168 = " & Val(張(24)) 'I0233-2()
                        strSQL = strSQL + ",J0169 = " & Val(張(25)) 'I0234-2()
                        strSQL = strSQL + ",J0171 = " & Val(張(26)) 'I0238-2()
                        strSQL = strSQL + ",J0172 = " & Val(張(27)) 'I0239-2()
                        strSQL = strSQL + ",J0173 = " & Val(張(28)) 'I0244-2()
                        strSQL = strSQL + ",J0175 = " & Val(張(29)) 'I0245-2()
                        strSQL = strSQL + ",J0176 = " & Val(張(30)) 'I0241-2()
                        strSQL = strSQL + ",J0177 = " & Val(張(31)) 'I0242-2()
                        strSQL = strSQL + ",J0178 = " & Val(張(32)) 'I0243-2()
                        strSQL = strSQL + ",J0179 = " & Val(張(33)) 'I0201-2()
                        strSQL = strSQL + ",J0181 = " & Val(張(34)) 'I0202-2()
                        strSQL = strSQL + ",J0182 = " & Val(張(35)) 'I0203-2()
                        strSQL = strSQL + ",J0191 = " & Val(張(36)) 'I0502-2()
                        strSQL = strSQL + ",J0192 = " & Val(張(37)) 'I0503-2()
                        ' As with J0001, this last REC 03 value is divided by 100000000 before it
                        ' is written, so 250000000 becomes 2.5.
                        strSQL = strSQL + ",J0193 = " & Val(張(38)) / 100000000 'REC3
                        ' SEL is set to 0 on every row written by this method, in both statements.
                        strSQL = strSQL + ",SEL = 0"
                        ' CDATE gets today's date as quoted text in the current culture's format,
                        ' so it records the run date rather than a date from the data.
                        strSQL = strSQL + ",CDATE = '" & Date.Today & "'"
                        strSQL = strSQL + " WHERE "
                        ' CHKKEY is the only condition, so every row carrying this key receives
                        ' the same values.
                        strSQL = strSQL + "CHKKEY = '" & chkk & "'"
                        ' The INSERT runs only when ExecuteSql5 returns zero or less for the
                        ' UPDATE; a positive return skips it and the loop moves on.
                        If dbj.ExecuteSql5(strSQL) <= 0 Then
                            strSQL = ""
                            ' The INSERT repeats the UPDATE's values in the same order. Its column
                            ' list and value list must stay the same length and aligned, since one
                            ' shift puts every later value into the wrong column.
                            strSQL = strSQL + "Insert Into JISY0824"
                            strSQL = strSQL + "  ("
                            strSQL = strSQL + "NENDO"
                            strSQL = strSQL + ",TUKI"
                            strSQL = strSQL + ",TCD"
                            strSQL = strSQL + ",HCD"
                            strSQL = strSQL + ",DIV"
                            strSQL = strSQL + ",CHKKEY"
                            strSQL = strSQL + ",J0001"
                            strSQL = strSQL + ",J0011"
                            strSQL = strSQL + ",J0012"
                            strSQL = strSQL + ",J0013"
                            strSQL = strSQL + ",J0015"
                            strSQL = strSQL + ",J0016"
                            strSQL = strSQL + ",J0017"
                            strSQL = strSQL + ",J0018"
                            strSQL = strSQL + ",J0019"
                            strSQL = strSQL + ",J0021"
                            strSQL = strSQL + ",J0022"
                            strSQL = strSQL + ",J0023"
                            strSQL = strSQL + ",J0025"
                            strSQL = strSQL + ",J0026"
                            strSQL = strSQL + ",J0027"
                            strSQL = strSQL + ",J0028"
                            strSQL = strSQL + ",J0029"
                            strSQL = strSQL + ",J0031"
                            strSQL = strSQL + ",J0032"
                            strSQL = strSQL + ",J0033"
                            strSQL = strSQL + ",J0035"
                            strSQL = strSQL + ",J0036"
                            strSQL = strSQL + ",J0037"
                            strSQL = strSQL + ",J0038"
                            strSQL = strSQL + ",J0039"
                            strSQL = strSQL + ",J0041"
                            strSQL = strSQL + ",J0042"
                            strSQL = strSQL + ",J0043"
                            strSQL = strSQL + ",J0045"
                            strSQL = strSQL + ",J0046"
                            strSQL = strSQL + ",J0047"
                            strSQL = strSQL + ",J0048"
                            strSQL = strSQL + ",J0049"
                            strSQL = strSQL + ",J0051"
                            strSQL = strSQL + ",J0052"
                            strSQL = strSQL + ",J0053"
                            strSQL = strSQL + ",J0055"
                            strSQL = strSQL + ",J0056"
                            strSQL = strSQL + ",J0057"
                            strSQL = strSQL + ",J0058"
                            strSQL = strSQL + ",J0059"
                            strSQL = strSQL + ",J0061"
                            strSQL = strSQL + ",J0062"
                            strSQL = strSQL + ",J0071"
                            strSQL = strSQL + ",J0072"
                            strSQL = strSQL + ",J0073"
                            strSQL = strSQL + ",J0075"
                            strSQL = strSQL + ",J0076"
                            strSQL = strSQL + ",J0078"
                            strSQL = strSQL + ",J0079"
                            strSQL = strSQL + ",J0081"
                            strSQL = strSQL + ",J0082"
                            strSQL = strSQL + ",J0083"
                            strSQL = strSQL + ",J0085"
                            strSQL = strSQL + ",J0086"
                            strSQL = strSQL + ",J0088"
                            strSQL = strSQL + ",J0089"
                            strSQL = strSQL + ",J0091"
                            strSQL = strSQL + ",J0092"
                            strSQL = strSQL + ",J0093"
                            strSQL = strSQL + ",J0095"
                            strSQL = strSQL + ",J0096"
                            strSQL = strSQL + ",J0098"
                            strSQL = strSQL + ",J0099"
                            strSQL = strSQL + ",J0101"
                            strSQL = strSQL + ",J0102"
                            strSQL = strSQL + ",J0103"
                            strSQL = strSQL + ",J0105"
                            strSQL = strSQL + ",J0106"
                            strSQL = strSQL + ",J0108"
                            strSQL = strSQL + ",J0109"
                            strSQL = strSQL + ",J0111"
                            strSQL = strSQL + ",J0112"
                            strSQL = strSQL + ",J0113"
                            strSQL = strSQL + ",J0115"
                            strSQL = strSQL + ",J0116"
                            strSQL = strSQL + ",J0118"
                            strSQL = strSQL + ",J0119"
                            strSQL = strSQL + ",J0121"
                            strSQL = strSQL + ",J0122"
                            strSQL = strSQL + ",J0131"
                            strSQL = strSQL + ",J0132"
                            strSQL = strSQL + ",J0133"
                            strSQL = strSQL + ",J0135"
                            strSQL = strSQL + ",J0136"
                            strSQL = strSQL + ",J0137"
                            strSQL = strSQL + ",J0138"
                            strSQL = strSQL + ",J0139"
                            strSQL = strSQL + ",J0141"
                            strSQL = strSQL + ",J0142"
                            strSQL = strSQL + ",J0143"
                            strSQL = strSQL + ",J0145"
                            strSQL = strSQL + ",J0146"
                            strSQL = strSQL + ",J0147"
                            strSQL = strSQL + ",J0148"
                            strSQL = strSQL + ",J0149"
                            strSQL = strSQL + ",J0151"
                            strSQL = strSQL + ",J0152"
                            strSQL = strSQL + ",J0161"
                            strSQL = strSQL + ",J0162"
                            strSQL = strSQL + ",J0163"
                            strSQL = strSQL + ",J0165"
                            strSQL = strSQL + ",J0166"
                            strSQL = strSQL + ",J0167"
                            strSQL = strSQL + ",J0168"
                            strSQL = strSQL + ",J0169"
                            strSQL = strSQL + ",J0171"
                            strSQL = strSQL + ",J0172"
                            strSQL = strSQL + ",J0173"
                            strSQL = strSQL + ",J0175"
                            strSQL = strSQL + ",J0176"
                            strSQL = strSQL + ",J0177"
                            strSQL = strSQL + ",J0178"
                            strSQL = strSQL + ",J0179"
                            strSQL = strSQL + ",J0181"
                            strSQL = strSQL + ",J0182"
                            strSQL = strSQL + ",J0191"
                            strSQL = strSQL + ",J0192"
                            strSQL = strSQL + ",J0193"
                            strSQL = strSQL + ",SEL"
                            strSQL = strSQL + ",CDATE"
                            ' From here the values follow the column list above, one for one.
                            strSQL = strSQL + ") Values  ("
                            ' NENDO, the same quoted sdate text as in the UPDATE.
                            strSQL = strSQL + " '" & sdate & "'"
                            ' TUKI is inserted as null.
                            strSQL = strSQL + ", null"
                            ' TCD, the caller's prefecture code, unquoted.
                            strSQL = strSQL + "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD, row 2 padded to three digits as in CHKKEY, so "7" gives "007".
                            strSQL = strSQL + "," & Val(JISYFDW2(2, I)).ToString("000")
                            ' DIV as 00, matching the end of CHKKEY.
                            strSQL = strSQL + "," & "00"
                            ' CHKKEY, the key that the UPDATE did not report as matched.
                            strSQL = strSQL + ",'" & chkk & "'"
                            ' J0001 from row 8, divided by 100000000 as in the UPDATE.
                            strSQL = strSQL + "," & Val(wcymd(0)) / 100000000 'REC2
                            strSQL = strSQL + "," & Val(wcymd(1)) 'K0146-2
                            strSQL = strSQL + "," & Val(wcymd(2)) 'K0309-2()
                            strSQL = strSQL + "," & Val(wcymd(3)) 'K0310-2()
                            strSQL = strSQL + "," & Val(wcymd(4)) 'K0315-2()
                            strSQL = strSQL + "," & Val(wcymd(5)) 'K0316-2()
                            strSQL = strSQL + "," & Val(wcymd(6)) 'K0379-2()
                            strSQL = strSQL + "," & Val(wcymd(7)) 'K0482-2()
                            strSQL = strSQL + "," & Val(wcymd(8)) 'K0483-2()
                            strSQL = strSQL + "," & Val(wcymd(9)) 'K0488-2()
                            strSQL = strSQL + "," & Val(wcymd(10)) 'K0489-2()
                            strSQL = strSQL + "," & Val(wcymd(11)) 'K0454-2()
                            strSQL = strSQL + "," & Val(wcymd(12)) 'K0459-2()
                            strSQL = strSQL + "," & Val(wcymd(13)) 'K0460-2()
                            strSQL = strSQL + "," & Val(wcymd(14)) 'K0461-2()
                            strSQL = strSQL + "," & Val(wcymd(15)) 'K0462-2()
                            strSQL = strSQL + "," & Val(wcymd(16)) 'K0463-2()
                            strSQL = strSQL + "," & Val(wcymd(17)) 'K0464-2()
                            strSQL = strSQL + "," & Val(wcymd(18)) 'K0465-2()
                            strSQL = strSQL + "," & Val(wcymd(19)) 'K0466-2()
                            strSQL = strSQL + "," & Val(wcymd(20)) 'K0467-2()
                            strSQL = strSQL + "," & Val(wcymd(21)) 'K0468-2()
                            strSQL = strSQL + "," & Val(wcymd(22)) 'K0469-2()
                            strSQL = strSQL + "," & Val(wcymd(23)) 'K0470-2()
                            strSQL = strSQL + "," & Val(wcymd(24)) 'K0471-2()
                            strSQL = strSQL + "," & Val(wcymd(25)) 'K0472-2()
                            strSQL = strSQL + "," & Val(wcymd(26)) 'K0473-2()
                            strSQL = strSQL + "," & Val(wcymd(27)) 'K0474-2()
                            strSQL = strSQL + "," & Val(wcymd(28)) 'K0475-2()
                            strSQL = strSQL + "," & Val(wcymd(29)) 'K0476-2()
                            strSQL = strSQL + "," & Val(wcymd(30)) 'K0477-2()
                            strSQL = strSQL + "," & Val(wcymd(31)) 'K0478-2()
                            strSQL = strSQL + "," & Val(wcymd(32)) 'K0479-2()
                            strSQL = strSQL + "," & Val(wcymd(33)) 'K0484-2()
                            strSQL = strSQL + "," & Val(wcymd(34)) 'K0485-2()
                            strSQL = strSQL + "," & Val(wcymd(35)) 'K0490-2()
                            strSQL = strSQL + "," & Val(wcymd(36)) 'K0493-2()
                            strSQL = strSQL + "," & Val(wcymd(37)) 'K0494-2()
                            strSQL = strSQL + "," & Val(wcymd(38)) 'K0495-2()
                            strSQL = strSQL + "," & Val(wcymd(39)) 'K0459-2()
                            strSQL = strSQL + "," & Val(wcymd(40)) 'K0460-2()
                            strSQL = strSQL + "," & Val(wcymd(41)) 'K0461-2()
                            strSQL = strSQL + "," & Val(wcymd(42)) 'K0462-2()
                            ' J0071 onward take im振 entries 0 to 36, in the same order as the
                            ' UPDATE.
                            strSQL = strSQL + "," & Val(im振(0)) 'I0001-2
                            strSQL = strSQL + "," & Val(im振(1)) 'I0002-2()
                            strSQL = strSQL + "," & Val(im振(2)) 'I0003-2()
                            strSQL = strSQL + "," & Val(im振(3)) 'I0004-2()
                            strSQL = strSQL + "," & Val(im振(4)) 'I0005-2()
                            strSQL = strSQL + "," & Val(im振(5)) 'I0006-2()
                            strSQL = strSQL + "," & Val(im振(6)) 'I0007-2()
                            strSQL = strSQL + "," & Val(im振(7)) 'I0008-2()
                            strSQL = strSQL + "," & Val(im振(8)) 'I0011-2()
                            strSQL = strSQL + "," & Val(im振(9)) 'I0012-2()
                            strSQL = strSQL + "," & Val(im振(10)) 'I0013-2()
                            strSQL = strSQL + "," & Val(im振(11)) 'I0014-2()
                            strSQL = strSQL + "," & Val(im振(12)) 'I0015-2()
                            strSQL = strSQL + "," & Val(im振(13)) 'I0016-2()
                            strSQL = strSQL + "," & Val(im振(14)) 'I0017-2()
                            strSQL = strSQL + "," & Val(im振(15)) 'I0018-2()
                            strSQL = strSQL + "," & Val(im振(16)) 'I0019-2()
                            strSQL = strSQL + "," & Val(im振(17)) 'I0021-2()
                            strSQL = strSQL + "," & Val(im振(18)) 'I0022-2()
                            strSQL = strSQL + "," & Val(im振(19)) 'I0023-2()
                            strSQL = strSQL + "," & Val(im振(20)) 'I0024-2()
                            strSQL = strSQL + "," & Val(im振(21)) 'I0027-2()
                            strSQL = strSQL + "," & Val(im振(22)) 'I0028-2()
                            strSQL = strSQL + "," & Val(im振(23)) 'I0031-2()
                            strSQL = strSQL + "," & Val(im振(24)) 'I0033-2()
                            strSQL = strSQL + "," & Val(im振(25)) 'I0034-2()
                            strSQL = strSQL + "," & Val(im振(26)) 'I0038-2()
                            strSQL = strSQL + "," & Val(im振(27)) 'I0039-2()
                            strSQL = strSQL + "," & Val(im振(28)) 'I0044-2()
                            strSQL = strSQL + "," & Val(im振(29)) 'I0045-2()
                            strSQL = strSQL + "," & Val(im振(30)) 'I0041-2()
                            strSQL = strSQL + "," & Val(im振(31)) 'I0043-2()
                            strSQL = strSQL + "," & Val(im振(32)) 'I0051-2()
                            strSQL = strSQL + "," & Val(im振(33)) 'I0052-2()
                            strSQL = strSQL + "," & Val(im振(34)) 'I0063-2()
                            strSQL = strSQL + "," & Val(im振(35)) 'I0053-2()
                            strSQL = strSQL + "," & Val(im振(36)) 'I0054-2()
                            ' J0131 onward take 張 entries 0 to 38, in the same order as the
                            ' UPDATE.
                            strSQL = strSQL + "," & Val(張(0)) 'I0201-2
                            strSQL = strSQL + "," & Val(張(1)) 'I0202-2()
                            strSQL = strSQL + "," & Val(張(2)) 'I0203-2()
                            strSQL = strSQL + "," & Val(張(3)) 'I0204-2()
                            strSQL = strSQL + "," & Val(張(4)) 'I0205-2()
                            strSQL = strSQL + "," & Val(張(5)) 'I0206-2()
                            strSQL = strSQL + "," & Val(張(6)) 'I0207-2()
                            strSQL = strSQL + "," & Val(張(7)) 'I0208-2()
                            strSQL = strSQL + "," & Val(張(8)) 'I0209-2()
                            strSQL = strSQL + "," & Val(張(9)) 'I0213-2()
                            strSQL = strSQL + "," & Val(張(10)) 'I0214-2()
                            strSQL = strSQL + "," & Val(張(11)) 'I0215-2()
                            strSQL = strSQL + "," & Val(張(12)) 'I0216-2()
                            strSQL = strSQL + "," & Val(張(13)) 'I0217-2()
                            strSQL = strSQL + "," & Val(張(14)) 'I0218-2()
                            strSQL = strSQL + "," & Val(張(15)) 'I0219-2()
                            strSQL = strSQL + "," & Val(張(16)) 'I0221-2()
                            strSQL = strSQL + "," & Val(張(17)) 'I0222-2()
                            strSQL = strSQL + "," & Val(張(18)) 'I0223-2()
                            strSQL = strSQL + "," & Val(張(19)) 'I0224-2()
                            strSQL = strSQL + "," & Val(張(20)) 'I0227-2()
                            strSQL = strSQL + "," & Val(張(21)) 'I0228-2()
                            strSQL = strSQL + "," & Val(張(22)) 'I0231-2()
                            strSQL = strSQL + "," & Val(張(23)) 'I0232-2()
                            strSQL = strSQL + "," & Val(張(24)) 'I0233-2()
                            strSQL = strSQL + "," & Val(張(25)) 'I0234-2()
                            strSQL = strSQL + "," & Val(張(26)) 'I0238-2()
                            strSQL = strSQL + "," & Val(張(27)) 'I0239-2()
                            strSQL = strSQL + "," & Val(張(28)) 'I0244-2()
                            strSQL = strSQL + "," & Val(張(29)) 'I0245-2()
                            strSQL = strSQL + "," & Val(張(30)) 'I0241-2()
                            strSQL = strSQL + "," & Val(張(31)) 'I0242-2()
                            strSQL = strSQL + "," & Val(張(32)) 'I0243-2()
                            strSQL = strSQL + "," & Val(張(33)) 'I0201-2()
                            strSQL = strSQL + "," & Val(張(34)) 'I0202-2()
                            strSQL = strSQL + "," & Val(張(35)) 'I0203-2()
                            strSQL = strSQL + "," & Val(張(36)) 'I0502-2()
                            strSQL = strSQL + "," & Val(張(37)) 'I0503-2()
                            ' J0193, the last REC 03 entry, divided by 100000000 as in the UPDATE.
                            strSQL = strSQL + "," & Val(張(38)) / 100000000 'REC3
                            ' SEL inserted as 0.
                            strSQL = strSQL + "," & "0"
                            ' CDATE inserted as today's date in the current culture's text form.
                            strSQL = strSQL + ", '" & Date.Today & "'"
                            strSQL = strSQL + ")"
                            ' After the INSERT the loop goes on to the next column; only an
                            ' exception thrown by ExecuteSql5 stops the run.
                            dbj.ExecuteSql5(strSQL)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' A failure with message "X" becomes "DJIY07045 X", and the original exception is kept
            ' as InnerException. Columns after the failing one are not processed, and rows written
            ' for earlier columns are not undone here.
            Throw New System.Exception("DJIY07045 " & ex.Message, ex)
        End Try

        ' Reached only when the loop ends without an exception, including when no column passed
        ' the filters and nothing was written.
        DJIY07045 = True
        Exit Function

    End Function

End Class
