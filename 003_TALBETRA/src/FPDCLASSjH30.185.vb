' Copies the Y07035 records held in the string grid JISYFDW2 into the table JISY0823, writing one
' table row for each qualifying REC 01 grid row in a year range. DJIY07035 scans the grid until
' the first row with no year. It filters rows on form, record type and year text, then checks the
' HCD against 保険者マスタ through ワーク有. For a row that passes, it pulls the matching REC 02 and REC 03
' values through ワーク参照1. Values from the three records are merged into one statement keyed by
' CHKKEY, sent first as an UPDATE and then as an INSERT when the UPDATE reports no rows. JISYFDW2
' and dbj are not parameters, so the grid must be loaded and the database object usable before the
' call.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports CLASSLIB.CLASSDB
Imports CLASSLIB.CLASSCALC
Imports CLASSLIB.CLASSSUB
Imports System.Data.OleDb
Imports CLASSLIB.CLASSIMPMETER
Imports CLASSLIB.CLASSIMPWATER

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' g開始年度 and g終了年度 are inclusive text limits on the year. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ supplies the
    ''' prefecture for the TCD column and for the key of the rows written in this call. The grid's
    ''' own column 1 is used only inside the REC 02 and REC 03 filters, so a grid row's TCD cell
    ''' never reaches the table directly.
    ''' </summary>
    Public Function DJIY07035(
                                ByVal g開始年度 As String,
                                ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                              ) As Boolean
        ' msg holds the text of one SQL statement at a time. The same variable carries the UPDATE
        ' and then, when needed, the INSERT, so it is emptied before each is built.
        Dim msg As String

        ' kensu receives the number returned by dbj.ExecuteSql5. Only the value from the UPDATE
        ' decides whether an INSERT follows.
        Dim kensu As Integer
        Const cJISS04009 = "上水道事業(法非適含む)"

        ' The result starts as False, and only a run that finishes the loop without an exception
        ' changes it to True.
        DJIY07035 = False
        ' The Try spans the whole scan. One bad row, such as a year text that DateTime.Parse
        ' rejects or a lookup that comes back too short, stops every row after it as well.
        Try
            ' Only a Nothing array returns False, and it does so before any database work. An
            ' array with no rows or a blank first row still returns True.
            If JISYFDW2 Is Nothing Then
                DJIY07035 = False
                Exit Function
            End If

            ' msg starts empty and is filled only for rows that pass all the filters below.
            msg = ""



            ' JISYFDW2 is indexed (column, row), so dimension 1 counts rows. The scan stops at the
            ' first row whose column 0 is empty or Nothing. Rows after that gap are never read,
            ' even if they hold data.
            For r As Integer = 0 To JISYFDW2.GetLength(1) - 1
                If JISYFDW2(0, r) Is Nothing OrElse JISYFDW2(0, r) = "" Then
                    ' Exit For leaves only the loop, so a gap row still leads to the True result
                    ' after it.
                    Exit For
                End If
                '営業費用
                Dim JISY07041DATA() As String =
                        {JISYFDW2(8, r), JISYFDW2(9, r), JISYFDW2(10, r), JISYFDW2(11, r), JISYFDW2(12, r),
                         JISYFDW2(13, r), JISYFDW2(14, r), JISYFDW2(15, r), JISYFDW2(16, r), JISYFDW2(17, r),
                         JISYFDW2(18, r), JISYFDW2(19, r), JISYFDW2(20, r), JISYFDW2(21, r), JISYFDW2(22, r),
                         JISYFDW2(23, r), JISYFDW2(24, r), JISYFDW2(25, r), JISYFDW2(26, r), JISYFDW2(27, r),
                         JISYFDW2(28, r), JISYFDW2(29, r), JISYFDW2(30, r), JISYFDW2(31, r), JISYFDW2(32, r),
                         JISYFDW2(33, r), JISYFDW2(34, r), JISYFDW2(35, r), JISYFDW2(36, r), JISYFDW2(37, r),
                         JISYFDW2(38, r), JISYFDW2(39, r), JISYFDW2(40, r), JISYFDW2(41, r), JISYFDW2(42, r),
                         JISYFDW2(43, r), JISYFDW2(44, r), JISYFDW2(45, r), JISYFDW2(46, r), JISYFDW2(47, r),
                         JISYFDW2(48, r), JISYFDW2(49, r), JISYFDW2(50, r), JISYFDW2(51, r), JISYFDW2(52, r),
                         JISYFDW2(53, r), JISYFDW2(54, r), JISYFDW2(55, r), JISYFDW2(56, r), JISYFDW2(57, r),
                         JISYFDW2(58, r), JISYFDW2(59, r), JISYFDW2(60, r), JISYFDW2(61, r), JISYFDW2(62, r),
                         JISYFDW2(63, r), JISYFDW2(64, r), JISYFDW2(65, r), JISYFDW2(66, r), JISYFDW2(67, r),
                         JISYFDW2(68, r), JISYFDW2(69, r), JISYFDW2(70, r), JISYFDW2(71, r), JISYFDW2(72, r),
                         JISYFDW2(73, r), JISYFDW2(74, r), JISYFDW2(75, r), JISYFDW2(76, r), JISYFDW2(77, r),
                         JISYFDW2(78, r), JISYFDW2(79, r), JISYFDW2(80, r), JISYFDW2(81, r), JISYFDW2(82, r),
                         JISYFDW2(83, r), JISYFDW2(84, r), JISYFDW2(85, r), JISYFDW2(86, r), JISYFDW2(87, r)}


                ' Column 0 holds the year counted from 2000, so "18" becomes 2018 and then
                ' "20180101". Val reads only a leading number, so a non-numeric year cell becomes
                ' 0 and maps to 2000 instead of failing.
                Dim wgengou01 As String = (Val(JISYFDW2(0, r)) + 2000).ToString("0000") & "0101"
                ' wNENDO is a String, so the parsed Date is turned back into text in the current
                ' culture's date format. That text is what the range test, the key year and the
                ' NENDO column all use.
                Dim wNENDO As String = DateTime.Parse(wgengou01.Substring(0, 4) & "/" & wgengou01.Substring(4, 2) & "/" & wgengou01.Substring(6, 2))

                ' Only REC 01 rows of form Y07035 start a write; the REC 02 and 03 rows are read
                ' only through the lookups below. The year test compares text, not dates, so g開始年度
                ' and g終了年度 must be in the same text form as wNENDO for the range to pick the
                ' intended years.
                If JISYFDW2(7, r) = "Y07035" And JISYFDW2(3, r) = "01" And wNENDO >= g開始年度 And wNENDO <= g終了年度 Then

                    ' wTCD is the prefecture parameter, not the grid's column 1, so every key
                    ' built in one call carries the same prefecture text.
                    Dim wTCD As String
                    Dim wHCD As String
                    Dim wDIV As String
                    ' DateTime.Parse(wNENDO) reads back the date text made above to recover the
                    ' four-digit year. wTCD goes into the key without padding. For example, a
                    ' parameter of "1" with HCD "5" in 2018 gives the 16-character key
                    ' "2018000000100500", while the TCD column still receives 01.
                    Dim wCHKKEY As String
                    ' JISY07042DATA and JISY07043DATA are declared inside the loop body. They are
                    ' read only after being assigned for the current row inside the member check.
                    Dim JISY07042DATA() As String
                    Dim JISY07043DATA() As String


                    wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' wDIV is fixed at "00", so Integer.Parse gives 0 and ToString("00") puts "00"
                    ' at the end of the key. The DIV column is written as the same 00 in both
                    ' statements.
                    wDIV = "00"
                    ' For example, year 2018, prefecture "13" and HCD "001" give
                    ' "20180000001300100". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    wCHKKEY = DateTime.Parse(wNENDO).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, r)).ToString("000") & Integer.Parse(wDIV).ToString("00")
                    ' Rows whose HCD fails this master check on SEL=1 are skipped with no write
                    ' and no error, so they never reach JISY0823.
                    If ワーク有(JISYFDW2(2, r), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' Both lookups are matched on the year, TCD and HCD of this REC 01 row.
                        ' Their results are indexed directly below, so JISY07042DATA must hold at
                        ' least 37 values and JISY07043DATA at least 39. A shorter result throws
                        ' and ends the whole run.
                        JISY07042DATA = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07035 AND REC=02 AND NENDO=" & JISYFDW2(0, r) & " AND TCD=" & JISYFDW2(1, r) & " AND HCD=" & JISYFDW2(2, r), r + 1)
                        ' Both filters embed the cells of columns 0, 1 and 2 as they stand, not
                        ' the padded forms used for the key and the written TCD and HCD. The REC
                        ' 02 and REC 03 rows are found only if their cells hold the same text as
                        ' this REC 01 row.
                        JISY07043DATA = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07035 AND REC=03 AND NENDO=" & JISYFDW2(0, r) & " AND TCD=" & JISYFDW2(1, r) & " AND HCD=" & JISYFDW2(2, r), r + 1)
                        ' Emptying msg here means the UPDATE for this row carries nothing over
                        ' from an earlier row's INSERT.
                        msg = ""
                        ' The update runs first and the insert only if no row has this CHKKEY, so
                        ' rerunning the same years overwrites rows instead of duplicating them.
                        ' Every value set here must also appear at the same position in the INSERT
                        ' column and value lists below.
                        msg = msg & "UPDATE JISY0823"
                        msg = msg & "   SET "
                        ' NENDO receives the same date text that passed the range test, quoted as
                        ' a string literal. The stored year therefore has the text form used in
                        ' the comparison.
                        msg = msg & "NENDO = '" & wNENDO & "'"
                        ' TUKI is written as null here and in the INSERT, so this function never
                        ' fills a month.
                        msg = msg & ",TUKI = null"
                        ' Val drops text and padding, so "1" becomes "01" and "13" stays "13". In
                        ' the same way HCD "7" becomes "007". A non-numeric code becomes "00" or
                        ' "000".
                        msg = msg & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                        ' HCD is stored with the same Val(...).ToString("000") expression used in
                        ' the key. The stored HCD and the key's HCD digits therefore agree; "7"
                        ' gives 007 in both.
                        msg = msg & ",HCD = " & Val(JISYFDW2(2, r)).ToString("000")
                        msg = msg & ",DIV = 00"
                        msg = msg & ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' JISY07041DATA holds columns 8 to 87, but only its first 43 entries
                        ' (columns 8 to 50) are written, in order, to J0001 through J0062. J0001
                        ' is stored divided by 100,000,000, so 250000000 becomes 2.5. Val turns
                        ' empty or non-numeric cells into 0 and reads "12abc" as 12.
                        msg = msg & ",J0001 = " & Val(JISY07041DATA(0)) / 100000000
                        ' The column names skip numbers, for example J0014 and J0020, so the array
                        ' index does not follow the name. Index i holds grid column i + 8. Index
                        ' 9, for instance, is grid column 17 and goes to J0021.
                        msg = msg & ",J0011 = " & Val(JISY07041DATA(1))
                        msg = msg & ",J0012 = " & Val(JISY07041DATA(2))
                        msg = msg & ",J0013 = " & Val(JISY07041DATA(3))
                        msg = msg & ",J0015 = " & Val(JISY07041DATA(4))
                        msg = msg & ",J0016 = " & Val(JISY07041DATA(5))
                        msg = msg & ",J0017 = " & Val(JISY07041DATA(6))
                        msg = msg & ",J0018 = " & Val(JISY07041DATA(7))
                        msg = msg & ",J0019 = " & Val(JISY07041DATA(8))
                        msg = msg & ",J0021 = " & Val(JISY07041DATA(9))
                        msg = msg & ",J0022 = " & Val(JISY07041DATA(10))
                        msg = msg & ",J0023 = " & Val(JISY07041DATA(11))
                        msg = msg & ",J0025 = " & Val(JISY07041DATA(12))
                        msg = msg & ",J0026 = " & Val(JISY07041DATA(13))
                        msg = msg & ",J0027 = " & Val(JISY07041DATA(14))
                        msg = msg & ",J0028 = " & Val(JISY07041DATA(15))
                        msg = msg & ",J0029 = " & Val(JISY07041DATA(16))
                        msg = msg & ",J0031 = " & Val(JISY07041DATA(17))
                        msg = msg & ",J0032 = " & Val(JISY07041DATA(18))
                        msg = msg & ",J0033 = " & Val(JISY07041DATA(19))
                        msg = msg & ",J0035 = " & Val(JISY07041DATA(20))
                        ' In this block only J0001 is scaled. From J0011 through J0062 the Val
                        ' result is written as read, so a cell of "1500" stores 1500 and an empty
                        ' cell stores 0.
                        msg = msg & ",J0036 = " & Val(JISY07041DATA(21))
                        msg = msg & ",J0037 = " & Val(JISY07041DATA(22))
                        msg = msg & ",J0038 = " & Val(JISY07041DATA(23))
                        msg = msg & ",J0039 = " & Val(JISY07041DATA(24))
                        msg = msg & ",J0041 = " & Val(JISY07041DATA(25))
                        msg = msg & ",J0042 = " & Val(JISY07041DATA(26))
                        msg = msg & ",J0043 = " & Val(JISY07041DATA(27))
                        msg = msg & ",J0045 = " & Val(JISY07041DATA(28))
                        msg = msg & ",J0046 = " & Val(JISY07041DATA(29))
                        msg = msg & ",J0047 = " & Val(JISY07041DATA(30))
                        msg = msg & ",J0048 = " & Val(JISY07041DATA(31))
                        msg = msg & ",J0049 = " & Val(JISY07041DATA(32))
                        msg = msg & ",J0051 = " & Val(JISY07041DATA(33))
                        msg = msg & ",J0052 = " & Val(JISY07041DATA(34))
                        msg = msg & ",J0053 = " & Val(JISY07041DATA(35))
                        msg = msg & ",J0055 = " & Val(JISY07041DATA(36))
                        msg = msg & ",J0056 = " & Val(JISY07041DATA(37))
                        msg = msg & ",J0057 = " & Val(JISY07041DATA(38))
                        msg = msg & ",J0058 = " & Val(JISY07041DATA(39))
                        msg = msg & ",J0059 = " & Val(JISY07041DATA(40))
                        msg = msg & ",J0061 = " & Val(JISY07041DATA(41))
                        ' Index 42, grid column 50, is the last REC 01 value. The REC 02 block
                        ' follows.
                        msg = msg & ",J0062 = " & Val(JISY07041DATA(42))
                        ' JISY07042DATA entries 0 to 36 map in order to J0071 through J0122.
                        msg = msg & ",J0071 = " & Val(JISY07042DATA(0))
                        ' Names in this block also skip numbers, such as J0074, J0077 and J0080.
                        ' Index 1 still goes to J0072 and index 3 to J0075, so positions must be
                        ' counted, not read from the names.
                        msg = msg & ",J0072 = " & Val(JISY07042DATA(1))
                        msg = msg & ",J0073 = " & Val(JISY07042DATA(2))
                        msg = msg & ",J0075 = " & Val(JISY07042DATA(3))
                        msg = msg & ",J0076 = " & Val(JISY07042DATA(4))
                        msg = msg & ",J0078 = " & Val(JISY07042DATA(5))
                        msg = msg & ",J0079 = " & Val(JISY07042DATA(6))
                        msg = msg & ",J0081 = " & Val(JISY07042DATA(7))
                        msg = msg & ",J0082 = " & Val(JISY07042DATA(8))
                        msg = msg & ",J0083 = " & Val(JISY07042DATA(9))
                        msg = msg & ",J0085 = " & Val(JISY07042DATA(10))
                        msg = msg & ",J0086 = " & Val(JISY07042DATA(11))
                        msg = msg & ",J0088 = " & Val(JISY07042DATA(12))
                        msg = msg & ",J0089 = " & Val(JISY07042DATA(13))
                        msg = msg & ",J0091 = " & Val(JISY07042DATA(14))
                        msg = msg & ",J0092 = " & Val(JISY07042DATA(15))
                        msg = msg & ",J0093 = " & Val(JISY07042DATA(16))
                        msg = msg & ",J0095 = " & Val(JISY07042DATA(17))
                        msg = msg & ",J0096 = " & Val(JISY07042DATA(18))
                        msg = msg & ",J0098 = " & Val(JISY07042DATA(19))
                        msg = msg & ",J0099 = " & Val(JISY07042DATA(20))
                        msg = msg & ",J0101 = " & Val(JISY07042DATA(21))
                        msg = msg & ",J0102 = " & Val(JISY07042DATA(22))
                        msg = msg & ",J0103 = " & Val(JISY07042DATA(23))
                        msg = msg & ",J0105 = " & Val(JISY07042DATA(24))
                        msg = msg & ",J0106 = " & Val(JISY07042DATA(25))
                        msg = msg & ",J0108 = " & Val(JISY07042DATA(26))
                        msg = msg & ",J0109 = " & Val(JISY07042DATA(27))
                        msg = msg & ",J0111 = " & Val(JISY07042DATA(28))
                        msg = msg & ",J0112 = " & Val(JISY07042DATA(29))
                        msg = msg & ",J0113 = " & Val(JISY07042DATA(30))
                        msg = msg & ",J0115 = " & Val(JISY07042DATA(31))
                        msg = msg & ",J0116 = " & Val(JISY07042DATA(32))
                        msg = msg & ",J0118 = " & Val(JISY07042DATA(33))
                        msg = msg & ",J0119 = " & Val(JISY07042DATA(34))
                        msg = msg & ",J0121 = " & Val(JISY07042DATA(35))
                        ' J0122 ends the REC 02 block. The INSERT places the same 37 values in the
                        ' same order.
                        msg = msg & ",J0122 = " & Val(JISY07042DATA(36))
                        ' JISY07043DATA entries 0 to 38 map in order to J0131 through J0193.
                        msg = msg & ",J0131 = " & Val(JISY07043DATA(0))
                        ' Unlike the REC 01 block, these values come from the lookup result, so
                        ' their positions depend on the order in which ワーク参照1 returns the DATA[]
                        ' cells.
                        msg = msg & ",J0132 = " & Val(JISY07043DATA(1))
                        msg = msg & ",J0133 = " & Val(JISY07043DATA(2))
                        msg = msg & ",J0135 = " & Val(JISY07043DATA(3))
                        msg = msg & ",J0136 = " & Val(JISY07043DATA(4))
                        msg = msg & ",J0137 = " & Val(JISY07043DATA(5))
                        msg = msg & ",J0138 = " & Val(JISY07043DATA(6))
                        msg = msg & ",J0139 = " & Val(JISY07043DATA(7))
                        msg = msg & ",J0141 = " & Val(JISY07043DATA(8))
                        msg = msg & ",J0142 = " & Val(JISY07043DATA(9))
                        msg = msg & ",J0143 = " & Val(JISY07043DATA(10))
                        msg = msg & ",J0145 = " & Val(JISY07043DATA(11))
                        msg = msg & ",J0146 = " & Val(JISY07043DATA(12))
                        msg = msg & ",J0147 = " & Val(JISY07043DATA(13))
                        msg = msg & ",J0148 = " & Val(JISY07043DATA(14))
                        msg = msg & ",J0149 = " & Val(JISY07043DATA(15))
                        msg = msg & ",J0151 = " & Val(JISY07043DATA(16))
                        msg = msg & ",J0152 = " & Val(JISY07043DATA(17))
                        ' After J0152 the names jump to J0161, and after J0182 they jump to J0191,
                        ' while the index goes up by one. Index 18 goes to J0161 and index 36 to
                        ' J0191.
                        msg = msg & ",J0161 = " & Val(JISY07043DATA(18))
                        msg = msg & ",J0162 = " & Val(JISY07043DATA(19))
                        msg = msg & ",J0163 = " & Val(JISY07043DATA(20))
                        msg = msg & ",J0165 = " & Val(JISY07043DATA(21))
                        msg = msg & ",J0166 = " & Val(JISY07043DATA(22))
                        msg = msg & ",J0167 = " & Val(JISY07043DATA(23))
                        msg = msg & ",J0168 = " & Val(JISY07043DATA(24))
                        msg = msg & ",J0169 = " & Val(JISY07043DATA(25))
                        msg = msg & ",J0171 = " & Val(JISY07043DATA(26))
                        msg = msg & ",J0172 = " & Val(JISY07043DATA(27))
                        msg = msg & ",J0173 = " & Val(JISY07043DATA(28))
                        msg = msg & ",J0175 = " & Val(JISY07043DATA(29))
                        msg = msg & ",J0176 = " & Val(JISY07043DATA(30))
                        msg = msg & ",J0177 = " & Val(JISY07043DATA(31))
                        msg = msg & ",J0178 = " & Val(JISY07043DATA(32))
                        msg = msg & ",J0179 = " & Val(JISY07043DATA(33))
                        msg = msg & ",J0181 = " & Val(JISY07043DATA(34))
                        msg = msg & ",J0182 = " & Val(JISY07043DATA(35))
                        msg = msg & ",J0191 = " & Val(JISY07043DATA(36))
                        msg = msg & ",J0192 = " & Val(JISY07043DATA(37))
                        ' J0193 uses the same 100,000,000 scale as J0001. The INSERT applies it at
                        ' the matching value position as well.
                        msg = msg & ",J0193 = " & Val(JISY07043DATA(38)) / 100000000
                        ' Every overwrite resets SEL to 0 and sets CDATE to today's date text, the
                        ' same values a new row gets.
                        msg = msg & ",SEL = 0"
                        ' DateTime.Today has no time part, and VB's conversion of a Date to text
                        ' then shows only the date. CDATE gets that date text as a quoted literal.
                        msg = msg & ",CDATE = '" & DateTime.Today & "'"
                        ' The WHERE clause matches on CHKKEY alone. NENDO, TCD and HCD are set,
                        ' not tested, so the key text by itself decides which row is overwritten.
                        ' If several rows hold the key, all of them are rewritten and kensu counts
                        ' each one.
                        msg = msg & " WHERE "
                        msg = msg & "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' kensu is treated as the count of rows changed. A zero or negative result
                        ' falls through to the insert.
                        kensu = dbj.ExecuteSql5(msg)
                        ' The insert builds the row from the same values, scaling and key as the
                        ' update above, so a later run finds it by CHKKEY.
                        If 0 >= kensu Then
                            ' The INSERT text replaces the UPDATE text in msg rather than adding
                            ' to it.
                            msg = ""
                            ' The column list names 127 columns: six header and key columns, then
                            ' 43 from REC 01, 37 from REC 02 and 39 from REC 03, and finally SEL
                            ' and CDATE.
                            msg = msg & "Insert Into JISY0823"
                            msg = msg & "  ("
                            msg = msg & "NENDO"
                            msg = msg & ",TUKI"
                            msg = msg & ",TCD"
                            msg = msg & ",HCD"
                            msg = msg & ",DIV"
                            msg = msg & ",CHKKEY"
                            ' J0001 opens the REC 01 block, in the same order as the UPDATE's SET
                            ' list.
                            msg = msg & ",J0001"
                            msg = msg & ",J0011"
                            msg = msg & ",J0012"
                            msg = msg & ",J0013"
                            msg = msg & ",J0015"
                            msg = msg & ",J0016"
                            msg = msg & ",J0017"
                            msg = msg & ",J0018"
                            msg = msg & ",J0019"
                            msg = msg & ",J0021"
                            msg = msg & ",J0022"
                            msg = msg & ",J0023"
                            msg = msg & ",J0025"
                            msg = msg & ",J0026"
                            msg = msg & ",J0027"
                            msg = msg & ",J0028"
                            msg = msg & ",J0029"
                            msg = msg & ",J0031"
                            msg = msg & ",J0032"
                            msg = msg & ",J0033"
                            msg = msg & ",J0035"
                            msg = msg & ",J0036"
                            msg = msg & ",J0037"
                            msg = msg & ",J0038"
                            msg = msg & ",J0039"
                            msg = msg & ",J0041"
                            msg = msg & ",J0042"
                            msg = msg & ",J0043"
                            msg = msg & ",J0045"
                            msg = msg & ",J0046"
                            msg = msg & ",J0047"
                            msg = msg & ",J0048"
                            msg = msg & ",J0049"
                            msg = msg & ",J0051"
                            msg = msg & ",J0052"
                            msg = msg & ",J0053"
                            msg = msg & ",J0055"
                            msg = msg & ",J0056"
                            msg = msg & ",J0057"
                            msg = msg & ",J0058"
                            msg = msg & ",J0059"
                            msg = msg & ",J0061"
                            msg = msg & ",J0062"
                            ' J0071 opens the REC 02 block, with the same gaps in numbering as the
                            ' UPDATE.
                            msg = msg & ",J0071"
                            msg = msg & ",J0072"
                            msg = msg & ",J0073"
                            msg = msg & ",J0075"
                            msg = msg & ",J0076"
                            msg = msg & ",J0078"
                            msg = msg & ",J0079"
                            msg = msg & ",J0081"
                            msg = msg & ",J0082"
                            msg = msg & ",J0083"
                            msg = msg & ",J0085"
                            msg = msg & ",J0086"
                            msg = msg & ",J0088"
                            msg = msg & ",J0089"
                            msg = msg & ",J0091"
                            msg = msg & ",J0092"
                            msg = msg & ",J0093"
                            msg = msg & ",J0095"
                            msg = msg & ",J0096"
                            msg = msg & ",J0098"
                            msg = msg & ",J0099"
                            msg = msg & ",J0101"
                            msg = msg & ",J0102"
                            msg = msg & ",J0103"
                            msg = msg & ",J0105"
                            msg = msg & ",J0106"
                            msg = msg & ",J0108"
                            msg = msg & ",J0109"
                            msg = msg & ",J0111"
                            msg = msg & ",J0112"
                            msg = msg & ",J0113"
                            msg = msg & ",J0115"
                            msg = msg & ",J0116"
                            msg = msg & ",J0118"
                            msg = msg & ",J0119"
                            msg = msg & ",J0121"
                            msg = msg & ",J0122"
                            ' J0131 opens the REC 03 block, with the same jumps from J0152 to
                            ' J0161 and from J0182 to J0191 as in the UPDATE.
                            msg = msg & ",J0131"
                            msg = msg & ",J0132"
                            msg = msg & ",J0133"
                            msg = msg & ",J0135"
                            msg = msg & ",J0136"
                            msg = msg & ",J0137"
                            msg = msg & ",J0138"
                            msg = msg & ",J0139"
                            msg = msg & ",J0141"
                            msg = msg & ",J0142"
                            msg = msg & ",J0143"
                            msg = msg & ",J0145"
                            msg = msg & ",J0146"
                            msg = msg & ",J0147"
                            msg = msg & ",J0148"
                            msg = msg & ",J0149"
                            msg = msg & ",J0151"
                            msg = msg & ",J0152"
                            msg = msg & ",J0161"
                            msg = msg & ",J0162"
                            msg = msg & ",J0163"
                            msg = msg & ",J0165"
                            msg = msg & ",J0166"
                            msg = msg & ",J0167"
                            msg = msg & ",J0168"
                            msg = msg & ",J0169"
                            msg = msg & ",J0171"
                            msg = msg & ",J0172"
                            msg = msg & ",J0173"
                            msg = msg & ",J0175"
                            msg = msg & ",J0176"
                            msg = msg & ",J0177"
                            msg = msg & ",J0178"
                            msg = msg & ",J0179"
                            msg = msg & ",J0181"
                            msg = msg & ",J0182"
                            msg = msg & ",J0191"
                            msg = msg & ",J0192"
                            msg = msg & ",J0193"
                            ' SEL and CDATE close the list and take the last two values.
                            msg = msg & ",SEL"
                            msg = msg & ",CDATE"
                            ' The values follow the column list one for one. Adding or moving a
                            ' column means changing this list, the column list above and the
                            ' UPDATE together.
                            msg = msg & ") Values  ("
                            ' The value list must also hold 127 entries. NENDO again uses the
                            ' quoted wNENDO text, with the same form the range test used.
                            msg = msg & " '" & wNENDO & "'"   'year
                            ' null for TUKI, as in the UPDATE.
                            msg = msg & ", null"   '月
                            ' TCD is the two-digit form of the prefecture parameter, the same
                            ' expression the UPDATE uses.
                            msg = msg & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                            ' This three-digit HCD is the same text the UPDATE writes and the key
                            ' contains.
                            msg = msg & "," & Val(JISYFDW2(2, r)).ToString("000")  '一部事務組合が３桁の場合該当なし
                            ' DIV is inserted as the literal 00.
                            msg = msg & "," & "00"
                            msg = msg & ",'" & wCHKKEY.Replace("'", "''") & "'"
                            ' This value is scaled like J0001 in the UPDATE, and both places must
                            ' keep the same divisor.
                            msg = msg & "," & Val(JISY07041DATA(0)) / 100000000
                            ' From here the values follow the column list, REC 01 first. Index 1
                            ' pairs with J0011, and index 9 pairs with J0021.
                            msg = msg & "," & Val(JISY07041DATA(1))
                            msg = msg & "," & Val(JISY07041DATA(2))
                            msg = msg & "," & Val(JISY07041DATA(3))
                            msg = msg & "," & Val(JISY07041DATA(4))
                            msg = msg & "," & Val(JISY07041DATA(5))
                            msg = msg & "," & Val(JISY07041DATA(6))
                            msg = msg & "," & Val(JISY07041DATA(7))
                            msg = msg & "," & Val(JISY07041DATA(8))
                            msg = msg & "," & Val(JISY07041DATA(9))
                            msg = msg & "," & Val(JISY07041DATA(10))
                            msg = msg & "," & Val(JISY07041DATA(11))
                            msg = msg & "," & Val(JISY07041DATA(12))
                            msg = msg & "," & Val(JISY07041DATA(13))
                            msg = msg & "," & Val(JISY07041DATA(14))
                            msg = msg & "," & Val(JISY07041DATA(15))
                            msg = msg & "," & Val(JISY07041DATA(16))
                            msg = msg & "," & Val(JISY07041DATA(17))
                            msg = msg & "," & Val(JISY07041DATA(18))
                            msg = msg & "," & Val(JISY07041DATA(19))
                            msg = msg & "," & Val(JISY07041DATA(20))
                            msg = msg & "," & Val(JISY07041DATA(21))
                            msg = msg & "," & Val(JISY07041DATA(22))
                            msg = msg & "," & Val(JISY07041DATA(23))
                            msg = msg & "," & Val(JISY07041DATA(24))
                            msg = msg & "," & Val(JISY07041DATA(25))
                            msg = msg & "," & Val(JISY07041DATA(26))
                            msg = msg & "," & Val(JISY07041DATA(27))
                            msg = msg & "," & Val(JISY07041DATA(28))
                            msg = msg & "," & Val(JISY07041DATA(29))
                            msg = msg & "," & Val(JISY07041DATA(30))
                            msg = msg & "," & Val(JISY07041DATA(31))
                            msg = msg & "," & Val(JISY07041DATA(32))
                            msg = msg & "," & Val(JISY07041DATA(33))
                            msg = msg & "," & Val(JISY07041DATA(34))
                            msg = msg & "," & Val(JISY07041DATA(35))
                            msg = msg & "," & Val(JISY07041DATA(36))
                            msg = msg & "," & Val(JISY07041DATA(37))
                            msg = msg & "," & Val(JISY07041DATA(38))
                            msg = msg & "," & Val(JISY07041DATA(39))
                            msg = msg & "," & Val(JISY07041DATA(40))
                            msg = msg & "," & Val(JISY07041DATA(41))
                            ' Index 42 pairs with J0062, the last REC 01 column.
                            msg = msg & "," & Val(JISY07041DATA(42))

                            ' REC 02 values start here and pair with J0071 onward.
                            msg = msg & "," & Val(JISY07042DATA(0))
                            msg = msg & "," & Val(JISY07042DATA(1))
                            msg = msg & "," & Val(JISY07042DATA(2))
                            msg = msg & "," & Val(JISY07042DATA(3))
                            msg = msg & "," & Val(JISY07042DATA(4))
                            msg = msg & "," & Val(JISY07042DATA(5))
                            msg = msg & "," & Val(JISY07042DATA(6))
                            msg = msg & "," & Val(JISY07042DATA(7))
                            msg = msg & "," & Val(JISY07042DATA(8))
                            msg = msg & "," & Val(JISY07042DATA(9))
                            msg = msg & "," & Val(JISY07042DATA(10))
                            msg = msg & "," & Val(JISY07042DATA(11))
                            msg = msg & "," & Val(JISY07042DATA(12))
                            msg = msg & "," & Val(JISY07042DATA(13))
                            msg = msg & "," & Val(JISY07042DATA(14))
                            msg = msg & "," & Val(JISY07042DATA(15))
                            msg = msg & "," & Val(JISY07042DATA(16))
                            msg = msg & "," & Val(JISY07042DATA(17))
                            msg = msg & "," & Val(JISY07042DATA(18))
                            msg = msg & "," & Val(JISY07042DATA(19))
                            msg = msg & "," & Val(JISY07042DATA(20))
                            msg = msg & "," & Val(JISY07042DATA(21))
                            msg = msg & "," & Val(JISY07042DATA(22))
                            msg = msg & "," & Val(JISY07042DATA(23))
                            msg = msg & "," & Val(JISY07042DATA(24))
                            msg = msg & "," & Val(JISY07042DATA(25))
                            msg = msg & "," & Val(JISY07042DATA(26))
                            msg = msg & "," & Val(JISY07042DATA(27))
                            msg = msg & "," & Val(JISY07042DATA(28))
                            msg = msg & "," & Val(JISY07042DATA(29))
                            msg = msg & "," & Val(JISY07042DATA(30))
                            msg = msg & "," & Val(JISY07042DATA(31))
                            msg = msg & "," & Val(JISY07042DATA(32))
                            msg = msg & "," & Val(JISY07042DATA(33))
                            msg = msg & "," & Val(JISY07042DATA(34))
                            msg = msg & "," & Val(JISY07042DATA(35))
                            ' Index 36 pairs with J0122, the last REC 02 column.
                            msg = msg & "," & Val(JISY07042DATA(36))

                            ' REC 03 values start here and pair with J0131 onward.
                            msg = msg & "," & Val(JISY07043DATA(0))
                            msg = msg & "," & Val(JISY07043DATA(1))
                            msg = msg & "," & Val(JISY07043DATA(2))
                            msg = msg & "," & Val(JISY07043DATA(3))
                            msg = msg & "," & Val(JISY07043DATA(4))
                            msg = msg & "," & Val(JISY07043DATA(5))
                            msg = msg & "," & Val(JISY07043DATA(6))
                            msg = msg & "," & Val(JISY07043DATA(7))
                            msg = msg & "," & Val(JISY07043DATA(8))
                            msg = msg & "," & Val(JISY07043DATA(9))
                            msg = msg & "," & Val(JISY07043DATA(10))
                            msg = msg & "," & Val(JISY07043DATA(11))
                            msg = msg & "," & Val(JISY07043DATA(12))
                            msg = msg & "," & Val(JISY07043DATA(13))
                            msg = msg & "," & Val(JISY07043DATA(14))
                            msg = msg & "," & Val(JISY07043DATA(15))
                            msg = msg & "," & Val(JISY07043DATA(16))
                            msg = msg & "," & Val(JISY07043DATA(17))
                            msg = msg & "," & Val(JISY07043DATA(18))
                            msg = msg & "," & Val(JISY07043DATA(19))
                            msg = msg & "," & Val(JISY07043DATA(20))
                            msg = msg & "," & Val(JISY07043DATA(21))
                            msg = msg & "," & Val(JISY07043DATA(22))
                            msg = msg & "," & Val(JISY07043DATA(23))
                            msg = msg & "," & Val(JISY07043DATA(24))
                            msg = msg & "," & Val(JISY07043DATA(25))
                            msg = msg & "," & Val(JISY07043DATA(26))
                            msg = msg & "," & Val(JISY07043DATA(27))
                            msg = msg & "," & Val(JISY07043DATA(28))
                            msg = msg & "," & Val(JISY07043DATA(29))
                            msg = msg & "," & Val(JISY07043DATA(30))
                            msg = msg & "," & Val(JISY07043DATA(31))
                            msg = msg & "," & Val(JISY07043DATA(32))
                            msg = msg & "," & Val(JISY07043DATA(33))
                            msg = msg & "," & Val(JISY07043DATA(34))
                            msg = msg & "," & Val(JISY07043DATA(35))
                            msg = msg & "," & Val(JISY07043DATA(36))
                            ' Index 37 pairs with J0192. The scaled J0193 value follows, so
                            ' 150000000 is stored as 1.5.
                            msg = msg & "," & Val(JISY07043DATA(37))
                            ' This value uses the J0193 scale from the UPDATE, and both places
                            ' must keep the same divisor.
                            msg = msg & "," & Val(JISY07043DATA(38)) / 100000000

                            ' New rows start with SEL 0, matching what the UPDATE writes.
                            msg = msg & "," & "0"
                            ' CDATE uses the same DateTime.Today text as the UPDATE.
                            msg = msg & ", '" & DateTime.Today & "'"
                            ' The closing bracket ends the value list after its 127th entry.
                            msg = msg & ")"
                            ' After the INSERT the loop moves on to the next grid row, where msg
                            ' is emptied again before that row's UPDATE.
                            kensu = dbj.ExecuteSql5(msg)
                        End If
                    End If

                End If
            Next
        Catch ex As Exception
            ' Any failure is wrapped with the function name, including a short lookup array or an
            ' unparseable date, and the original is kept as InnerException. Rows written before
            ' the failure are not undone here, and this path never returns False.
            Throw New Exception("DJIY07035 " & ex.Message, ex)
        End Try
        ' True is also returned when no row passed the form, record, year and member checks and
        ' nothing was written.
        DJIY07035 = True
    End Function

End Class
