' Copies yearly figures from the two-dimensional work table JISYFDW2 into the database table
' JISY06, writing one row per insurer and year for one prefecture. Each record of form "Y05", type
' "01" whose year lies in the given range and whose insurer is in 保険者マスタ for that prefecture
' supplies 34 figures. ワーク参照1 supplies 42 more, read from the matching type "02" record. The row
' is written through dbj.ExecuteSql5 with an UPDATE keyed on CHKKEY, and an INSERT follows when no
' row matched. JISYFDW2 and dbj are shared class state that must be set up before the call. Option
' Strict Off lets the code rely on implicit conversions, so no casts appear around the array
' values.
Option Strict Off

Partial Public Class FPDCLASSjH30

    '　JISY06作成
    Public Function DJIY0500(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Returns False only when the work table is absent. Any other failure is rethrown from the
        ' Catch, so callers never get False for a database error. True is set only after the loop
        ' finishes.
        DJIY0500 = False
        ' The Try covers the whole loop, so an exception from any record, whether a date parse, a
        ' short MAXkey array or a database error, ends processing of all later records as well.
        Try

            ' With no work table there is nothing to process, so the method leaves without
            ' touching JISY06.
            If JISYFDW2 Is Nothing Then
                ' Jumping to PROC_EXIT skips the assignment of True after the Try, so the caller
                ' sees False and can tell that no work table was present from a run that simply
                ' matched nothing.
                DJIY0500 = False
                GoTo PROC_EXIT
            End If

            ' Every record reuses these variables and overwrites them before use. MAXkey is
            ' replaced by the lookup result for each record that passes the insurer check, so no
            ' values carry over from one insurer to the next.
            Dim sSQL As String = ""
            Dim i As Integer
            Dim wSEI As String
            Dim w処理日 As String
            Dim wTCD As String
            Dim wHCD As String
            Dim wCHKKEY As String
            Dim MAXkey() As String


            ' The table is indexed (field, record), so records run along the second dimension. The
            ' loop stops at the first record whose year field is blank, and records after that gap
            ' are never read.
            For i = 0 To JISYFDW2.GetLength(1) - 1
                ' A Nothing cell and an empty string both count as the end of the data. OrElse
                ' stops after the first test when the cell is Nothing.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                ' The year field is an offset from 2000, for example "18" gives "20180101". A
                ' non-numeric value goes through Val as 0 and becomes "20000101".
                wSEI = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The suffix is always "0101", so this line only rebuilds January 1 of the
                ' computed year as a date, and CStr turns it back into culture-dependent short
                ' date text. That text is compared and stored below. A year field of 8000 or more
                ' gives a five-digit year, so the substrings shift, Parse throws and the run ends
                ' through the Catch.
                w処理日 = CStr(DateTime.Parse(wSEI.Substring(0, 4) & "/" & wSEI.Substring(4, 2) & "/" & wSEI.Substring(6, 2)))

                ' Only form "Y05" records of type "01" start a row. The range test compares text,
                ' not dates, so g開始年度 and g終了年度 must use the same text format that CStr produces
                ' here. With a year-first format such as "2018/01/01", text order equals date
                ' order, and "2018/01/01" falls inside "2017/01/01" to "2019/12/31".
                If JISYFDW2(7, i) = "Y05" And JISYFDW2(3, i) = "01" _
                And w処理日 >= g開始年度 And w処理日 <= g終了年度 Then

                    ' The prefecture in the key comes from the parameter, not from field 1 of the
                    ' record. A record whose own prefecture differs is therefore still written
                    ' under the parameter's code.
                    wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The division part of the key is fixed. Integer.Parse("00").ToString("00")
                    ' always yields "00", so every key this method builds ends in "00" and matches
                    ' the DIV value written below.
                    wHCD = "00"
                    ' The key is year + "000000" + prefecture + insurer code + "00". For year 2018,
                    ' prefecture "13" and insurer "001" it is "20180000001300100". The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    wCHKKEY = DateTime.Parse(w処理日).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(wHCD).ToString("00")

                    ' Insurers not in the master for this prefecture with SEL=1 are skipped
                    ' silently, and no row is written for them.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then

                        ' The filter takes TCD from the record itself, not from the prefecture
                        ' parameter. The result must hold at least 42 entries, because indexes 0
                        ' to 41 are read below. A shorter array throws and ends the whole run.
                        MAXkey = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y05 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The statement text is cleared for each record, so the UPDATE for one
                        ' record never carries text left over from the previous record.
                        sSQL = ""
                        ' An update is tried first. If it matches no row, the same data is
                        ' inserted, so a rerun over the same years overwrites rather than
                        ' duplicates, as long as CHKKEY stays the same.
                        sSQL = sSQL & "UPDATE JISY06"
                        sSQL = sSQL & "   SET "
                        ' NENDO gets the full date text built above, not just the four-digit year,
                        ' so it holds January 1 of the year in the culture's short date form.
                        sSQL = sSQL & "NENDO = '" & w処理日 & "'"
                        ' This is a yearly row, so the month is always stored as null.
                        sSQL = sSQL & ",TUKI = null"
                        ' The prefecture code goes in without quotes, so the parameter must be
                        ' numeric text that the database accepts as a literal. Unlike the key, it
                        ' is not padded or reformatted here.
                        sSQL = sSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The insurer code is padded to three digits, in the same form as in
                        ' CHKKEY, so "5" is stored as 005.
                        sSQL = sSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' DIV is written as the bare literal 00, the same fixed value used for the
                        ' last two characters of CHKKEY.
                        sSQL = sSQL & ",DIV = 00"
                        ' The key is written back on update as well, so the row keeps exactly the
                        ' value it was matched on.
                        sSQL = sSQL & ",CHKKEY = '" & wCHKKEY & "'"
                        ' Val turns a blank or non-numeric figure into 0, and a leading number is
                        ' kept ("12abc" gives 12). Missing figures are therefore stored as 0, not
                        ' as null.
                        sSQL = sSQL & ",J0011 = " & CStr(Val(JISYFDW2(8, i)))
                        ' Fields 8 to 41 of the record feed these 34 columns in order, from J0011
                        ' at field 8 to J0106 at field 41. Inserting or removing a column here
                        ' shifts every later field by one, and the INSERT must be changed the same
                        ' way.
                        sSQL = sSQL & ",J0012 = " & CStr(Val(JISYFDW2(9, i)))
                        sSQL = sSQL & ",J0013 = " & CStr(Val(JISYFDW2(10, i)))
                        sSQL = sSQL & ",J0016 = " & CStr(Val(JISYFDW2(11, i)))
                        sSQL = sSQL & ",J0021 = " & CStr(Val(JISYFDW2(12, i)))
                        sSQL = sSQL & ",J0022 = " & CStr(Val(JISYFDW2(13, i)))
                        sSQL = sSQL & ",J0023 = " & CStr(Val(JISYFDW2(14, i)))
                        sSQL = sSQL & ",J0026 = " & CStr(Val(JISYFDW2(15, i)))
                        sSQL = sSQL & ",J0032 = " & CStr(Val(JISYFDW2(16, i)))
                        sSQL = sSQL & ",J0042 = " & CStr(Val(JISYFDW2(17, i)))
                        sSQL = sSQL & ",J0051 = " & CStr(Val(JISYFDW2(18, i)))
                        sSQL = sSQL & ",J0052 = " & CStr(Val(JISYFDW2(19, i)))
                        sSQL = sSQL & ",J0053 = " & CStr(Val(JISYFDW2(20, i)))
                        sSQL = sSQL & ",J0056 = " & CStr(Val(JISYFDW2(21, i)))
                        sSQL = sSQL & ",J0061 = " & CStr(Val(JISYFDW2(22, i)))
                        sSQL = sSQL & ",J0062 = " & CStr(Val(JISYFDW2(23, i)))
                        sSQL = sSQL & ",J0063 = " & CStr(Val(JISYFDW2(24, i)))
                        sSQL = sSQL & ",J0066 = " & CStr(Val(JISYFDW2(25, i)))
                        sSQL = sSQL & ",J0071 = " & CStr(Val(JISYFDW2(26, i)))
                        sSQL = sSQL & ",J0072 = " & CStr(Val(JISYFDW2(27, i)))
                        sSQL = sSQL & ",J0073 = " & CStr(Val(JISYFDW2(28, i)))
                        sSQL = sSQL & ",J0076 = " & CStr(Val(JISYFDW2(29, i)))
                        sSQL = sSQL & ",J0081 = " & CStr(Val(JISYFDW2(30, i)))
                        sSQL = sSQL & ",J0082 = " & CStr(Val(JISYFDW2(31, i)))
                        sSQL = sSQL & ",J0083 = " & CStr(Val(JISYFDW2(32, i)))
                        sSQL = sSQL & ",J0086 = " & CStr(Val(JISYFDW2(33, i)))
                        sSQL = sSQL & ",J0091 = " & CStr(Val(JISYFDW2(34, i)))
                        sSQL = sSQL & ",J0092 = " & CStr(Val(JISYFDW2(35, i)))
                        sSQL = sSQL & ",J0093 = " & CStr(Val(JISYFDW2(36, i)))
                        sSQL = sSQL & ",J0096 = " & CStr(Val(JISYFDW2(37, i)))
                        sSQL = sSQL & ",J0101 = " & CStr(Val(JISYFDW2(38, i)))
                        sSQL = sSQL & ",J0102 = " & CStr(Val(JISYFDW2(39, i)))
                        sSQL = sSQL & ",J0103 = " & CStr(Val(JISYFDW2(40, i)))
                        sSQL = sSQL & ",J0106 = " & CStr(Val(JISYFDW2(41, i)))
                        ' From J0111 onward the values come from the type "02" record, mapped in
                        ' order from MAXkey(0) to MAXkey(41).
                        sSQL = sSQL & ",J0111 = " & CStr(Val(MAXkey(0)))
                        ' Each of the 42 columns from J0111 to J0205 takes one MAXkey entry. An
                        ' entry that is Nothing or blank goes through Val as 0, like the record
                        ' fields.
                        sSQL = sSQL & ",J0112 = " & CStr(Val(MAXkey(1)))
                        sSQL = sSQL & ",J0113 = " & CStr(Val(MAXkey(2)))
                        sSQL = sSQL & ",J0114 = " & CStr(Val(MAXkey(3)))
                        sSQL = sSQL & ",J0115 = " & CStr(Val(MAXkey(4)))
                        sSQL = sSQL & ",J0121 = " & CStr(Val(MAXkey(5)))
                        sSQL = sSQL & ",J0122 = " & CStr(Val(MAXkey(6)))
                        sSQL = sSQL & ",J0123 = " & CStr(Val(MAXkey(7)))
                        sSQL = sSQL & ",J0124 = " & CStr(Val(MAXkey(8)))
                        sSQL = sSQL & ",J0125 = " & CStr(Val(MAXkey(9)))
                        sSQL = sSQL & ",J0132 = " & CStr(Val(MAXkey(10)))
                        sSQL = sSQL & ",J0142 = " & CStr(Val(MAXkey(11)))
                        sSQL = sSQL & ",J0151 = " & CStr(Val(MAXkey(12)))
                        sSQL = sSQL & ",J0152 = " & CStr(Val(MAXkey(13)))
                        sSQL = sSQL & ",J0153 = " & CStr(Val(MAXkey(14)))
                        sSQL = sSQL & ",J0154 = " & CStr(Val(MAXkey(15)))
                        sSQL = sSQL & ",J0155 = " & CStr(Val(MAXkey(16)))
                        sSQL = sSQL & ",J0161 = " & CStr(Val(MAXkey(17)))
                        sSQL = sSQL & ",J0162 = " & CStr(Val(MAXkey(18)))
                        sSQL = sSQL & ",J0163 = " & CStr(Val(MAXkey(19)))
                        sSQL = sSQL & ",J0164 = " & CStr(Val(MAXkey(20)))
                        sSQL = sSQL & ",J0165 = " & CStr(Val(MAXkey(21)))
                        sSQL = sSQL & ",J0171 = " & CStr(Val(MAXkey(22)))
                        sSQL = sSQL & ",J0172 = " & CStr(Val(MAXkey(23)))
                        sSQL = sSQL & ",J0173 = " & CStr(Val(MAXkey(24)))
                        sSQL = sSQL & ",J0174 = " & CStr(Val(MAXkey(25)))
                        sSQL = sSQL & ",J0175 = " & CStr(Val(MAXkey(26)))
                        sSQL = sSQL & ",J0181 = " & CStr(Val(MAXkey(27)))
                        sSQL = sSQL & ",J0182 = " & CStr(Val(MAXkey(28)))
                        sSQL = sSQL & ",J0183 = " & CStr(Val(MAXkey(29)))
                        sSQL = sSQL & ",J0184 = " & CStr(Val(MAXkey(30)))
                        sSQL = sSQL & ",J0185 = " & CStr(Val(MAXkey(31)))
                        sSQL = sSQL & ",J0191 = " & CStr(Val(MAXkey(32)))
                        sSQL = sSQL & ",J0192 = " & CStr(Val(MAXkey(33)))
                        sSQL = sSQL & ",J0193 = " & CStr(Val(MAXkey(34)))
                        sSQL = sSQL & ",J0194 = " & CStr(Val(MAXkey(35)))
                        sSQL = sSQL & ",J0195 = " & CStr(Val(MAXkey(36)))
                        sSQL = sSQL & ",J0201 = " & CStr(Val(MAXkey(37)))
                        sSQL = sSQL & ",J0202 = " & CStr(Val(MAXkey(38)))
                        sSQL = sSQL & ",J0203 = " & CStr(Val(MAXkey(39)))
                        sSQL = sSQL & ",J0204 = " & CStr(Val(MAXkey(40)))
                        sSQL = sSQL & ",J0205 = " & CStr(Val(MAXkey(41)))
                        ' SEL is reset to 0 on every write, whatever it held before.
                        sSQL = sSQL & ",SEL = 0"
                        ' CDATE is written as the culture-dependent text of today's date.
                        sSQL = sSQL & ",CDATE = '" & CStr(DateTime.Today) & "'"
                        ' Everything before WHERE is a single SET list. Any column added there
                        ' must also be added to the INSERT, or a new row and an updated row will
                        ' differ.
                        sSQL = sSQL & " WHERE "
                        ' Rows are matched on CHKKEY alone, so the key must identify exactly one
                        ' year, prefecture and insurer.
                        sSQL = sSQL & "CHKKEY = '" & wCHKKEY & "'"

                        ' The result is read as a count of affected rows. Zero falls through to
                        ' the insert.
                        If CInt(dbj.ExecuteSql5(sSQL)) > 0 Then

                        Else

                            ' The INSERT is built from scratch and repeats every value the UPDATE
                            ' wrote. A row created here therefore holds the same data a later
                            ' rerun would write through the UPDATE.
                            sSQL = ""
                            ' The column names must keep the same order as the value list that
                            ' follows. The database pairs columns and values only by position, so
                            ' a change to one list must be made in the other too.
                            sSQL = sSQL & "Insert Into JISY06"
                            sSQL = sSQL & "  ("
                            sSQL = sSQL & "NENDO"
                            sSQL = sSQL & ",TUKI"
                            sSQL = sSQL & ",TCD"
                            sSQL = sSQL & ",HCD"
                            sSQL = sSQL & ",DIV"
                            sSQL = sSQL & ",CHKKEY"
                            ' J0011 to J0106 take fields 8 to 41 of the record, and J0111 to J0205
                            ' take MAXkey(0) to MAXkey(41), just as in the UPDATE above.
                            sSQL = sSQL & ",J0011"
                            sSQL = sSQL & ",J0012"
                            sSQL = sSQL & ",J0013"
                            sSQL = sSQL & ",J0016"
                            sSQL = sSQL & ",J0021"
                            sSQL = sSQL & ",J0022"
                            sSQL = sSQL & ",J0023"
                            sSQL = sSQL & ",J0026"
                            sSQL = sSQL & ",J0032"
                            sSQL = sSQL & ",J0042"
                            sSQL = sSQL & ",J0051"
                            sSQL = sSQL & ",J0052"
                            sSQL = sSQL & ",J0053"
                            sSQL = sSQL & ",J0056"
                            sSQL = sSQL & ",J0061"
                            sSQL = sSQL & ",J0062"
                            sSQL = sSQL & ",J0063"
                            sSQL = sSQL & ",J0066"
                            sSQL = sSQL & ",J0071"
                            sSQL = sSQL & ",J0072"
                            sSQL = sSQL & ",J0073"
                            sSQL = sSQL & ",J0076"
                            sSQL = sSQL & ",J0081"
                            sSQL = sSQL & ",J0082"
                            sSQL = sSQL & ",J0083"
                            sSQL = sSQL & ",J0086"
                            sSQL = sSQL & ",J0091"
                            sSQL = sSQL & ",J0092"
                            sSQL = sSQL & ",J0093"
                            sSQL = sSQL & ",J0096"
                            sSQL = sSQL & ",J0101"
                            sSQL = sSQL & ",J0102"
                            sSQL = sSQL & ",J0103"
                            sSQL = sSQL & ",J0106"
                            sSQL = sSQL & ",J0111"
                            sSQL = sSQL & ",J0112"
                            sSQL = sSQL & ",J0113"
                            sSQL = sSQL & ",J0114"
                            sSQL = sSQL & ",J0115"
                            sSQL = sSQL & ",J0121"
                            sSQL = sSQL & ",J0122"
                            sSQL = sSQL & ",J0123"
                            sSQL = sSQL & ",J0124"
                            sSQL = sSQL & ",J0125"
                            sSQL = sSQL & ",J0132"
                            sSQL = sSQL & ",J0142"
                            sSQL = sSQL & ",J0151"
                            sSQL = sSQL & ",J0152"
                            sSQL = sSQL & ",J0153"
                            sSQL = sSQL & ",J0154"
                            sSQL = sSQL & ",J0155"
                            sSQL = sSQL & ",J0161"
                            sSQL = sSQL & ",J0162"
                            sSQL = sSQL & ",J0163"
                            sSQL = sSQL & ",J0164"
                            sSQL = sSQL & ",J0165"
                            sSQL = sSQL & ",J0171"
                            sSQL = sSQL & ",J0172"
                            sSQL = sSQL & ",J0173"
                            sSQL = sSQL & ",J0174"
                            sSQL = sSQL & ",J0175"
                            sSQL = sSQL & ",J0181"
                            sSQL = sSQL & ",J0182"
                            sSQL = sSQL & ",J0183"
                            sSQL = sSQL & ",J0184"
                            sSQL = sSQL & ",J0185"
                            sSQL = sSQL & ",J0191"
                            sSQL = sSQL & ",J0192"
                            sSQL = sSQL & ",J0193"
                            sSQL = sSQL & ",J0194"
                            sSQL = sSQL & ",J0195"
                            sSQL = sSQL & ",J0201"
                            sSQL = sSQL & ",J0202"
                            sSQL = sSQL & ",J0203"
                            sSQL = sSQL & ",J0204"
                            sSQL = sSQL & ",J0205"
                            ' SEL and CDATE come last in both lists. They pair with the literal 0
                            ' and today's date at the end of the values.
                            sSQL = sSQL & ",SEL"
                            sSQL = sSQL & ",CDATE"
                            ' The value list starts here and must supply exactly one value for
                            ' each of the 82 column names above, from NENDO through CDATE.
                            sSQL = sSQL & ") Values  ("
                            ' NENDO and CHKKEY are the only quoted text values besides CDATE. The
                            ' prefecture, insurer and all figures go in as bare numbers.
                            sSQL = sSQL & " '" & w処理日 & "'"
                            ' TUKI is stored as null, the same as in the UPDATE, which marks the
                            ' row as yearly.
                            sSQL = sSQL & ", null"
                            ' The prefecture value is inserted without padding, as in the UPDATE,
                            ' so it may not match the two-digit form used in CHKKEY if the
                            ' parameter has fewer digits.
                            sSQL = sSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sSQL = sSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            ' DIV gets the bare literal 00, matching the UPDATE and the fixed "00"
                            ' at the end of the key.
                            sSQL = sSQL & "," & "00"
                            ' CHKKEY is the key the next UPDATE will match on, so a rerun for the
                            ' same year, prefecture and insurer finds this row instead of
                            ' inserting a second one.
                            sSQL = sSQL & ",'" & wCHKKEY & "'"
                            ' These are the record fields 8 to 41, taken through Val in the same
                            ' order as the SET list, so they line up with J0011 to J0106 in the
                            ' column list.
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(8, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(9, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(10, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(11, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(12, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(13, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(14, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(15, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(16, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(17, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(18, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(19, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(20, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(21, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(22, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(23, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(24, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(25, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(26, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(27, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(28, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(29, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(30, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(31, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(32, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(33, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(34, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(35, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(36, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(37, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(38, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(39, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(40, i)))
                            sSQL = sSQL & "," & CStr(Val(JISYFDW2(41, i)))

                            ' These line up with J0111 to J0205 in the column list, in the same
                            ' order as in the UPDATE.
                            sSQL = sSQL & "," & CStr(Val(MAXkey(0)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(1)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(2)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(3)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(4)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(5)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(6)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(7)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(8)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(9)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(10)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(11)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(12)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(13)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(14)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(15)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(16)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(17)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(18)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(19)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(20)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(21)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(22)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(23)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(24)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(25)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(26)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(27)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(28)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(29)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(30)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(31)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(32)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(33)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(34)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(35)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(36)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(37)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(38)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(39)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(40)))
                            sSQL = sSQL & "," & CStr(Val(MAXkey(41)))
                            ' SEL starts at 0 on a new row, the same value the UPDATE writes.
                            sSQL = sSQL & "," & "0"
                            ' CDATE takes the same culture-dependent text of today's date as in
                            ' the UPDATE, so both paths store the date in one format.
                            sSQL = sSQL & ", '" & CStr(DateTime.Today) & "'"
                            ' The closing parenthesis ends the value list. The statement is
                            ' complete only after this line, just before it is executed.
                            sSQL = sSQL & ")"
                            ' A zero result from the insert is not reported, and processing
                            ' continues with the next record.
                            If CInt(dbj.ExecuteSql5(sSQL)) > 0 Then

                            Else

                            End If

                        End If

                    End If

                End If
            Next i


        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Rows already written for earlier records stay in the table.
            Throw New Exception("DJIY0500 " & ex.Message, ex)
        End Try

        ' This line is reached only after the loop ends without an exception. Records that were
        ' skipped, and writes that affected zero rows, still leave the result True.
        DJIY0500 = True
' Both the normal path and the early exit for a missing work table meet here. The early exit
' arrives with the result still False.
PROC_EXIT:
        ' The function result is returned as it stands: False from the early exit, or True after
        ' the loop. An exception never reaches this line, because the Catch rethrows it.
        Return DJIY0500

    End Function

End Class
