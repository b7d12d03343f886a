' Copies records of form Y07023 from the class's two-dimensional work array JISYFDW2 into the
' database table JISY0922, one row per matching record. DJIY07023 walks the array's records in
' order and keeps those of form Y07023 with field 3 equal to "01" whose year lies between the two
' bounds. If the insurer passes the ワーク有 check, it fetches the REC=02 and REC=03 rows for the same
' year, TCD and HCD through ワーク参照1. It merges the three into one set of J-column values and writes
' them by CHKKEY, first with an UPDATE and then with an INSERT when no row changed. JISYFDW2 and
' dbj are class members that are not set here, so the array has to be filled and the connection
' ready before the call.
Imports TALBETRA.CmnMod


Imports System.IO.Compression
Imports TALBETRA.CmnMod.LogWriter

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' DJIY07023 Y07023_介護給付費単位数等サービス別集計表（様式第７号（表５））
    ''' </summary>
    ''' <returns>True:正常終了、False:異常終了</returns>
    Public Function DJIY07023(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Result flag. It only becomes True after the loop finishes, so False is returned only by
        ' the early exit for a missing array.
        Dim bln As Boolean = False

        ' Return value of the last ExecuteSql5 call. After the UPDATE it decides whether an INSERT
        ' is needed.
        Dim RecCnt As Integer = 0

        ' Reused for every statement. It is cleared before each UPDATE and before each INSERT, so
        ' no text from one record leaks into the next.
        Dim sql As String = ""

Try

        ' Without a work array there is nothing to copy. The method reports False here instead of
        ' throwing.
        If JISYFDW2 Is Nothing Then
            Return bln
        End If

        ' The second dimension indexes records and the first indexes fields. So [rem] selects a
        ' record and the constant first index selects a field within it.
        For [rem] As Integer = 0 To JISYFDW2.GetLength(1) - 1
            ' An empty field 0 ends the records. Any records stored after the first empty one are
            ' never visited, so the array has to be filled without gaps.
            If JISYFDW2(0, [rem]) Is Nothing OrElse JISYFDW2(0, [rem]) = "" Then
                Exit For
            End If

            ' Holds fields 8 to 87 of the current record, shifted down by 8, so ret(k) is field
            ' k+8. Only ret(0) to ret(42) are written to the table below.
            Dim ret(79) As String

            ret(0) = JISYFDW2(8, [rem])
            ret(1) = JISYFDW2(9, [rem])
            ret(2) = JISYFDW2(10, [rem])
            ret(3) = JISYFDW2(11, [rem])
            ret(4) = JISYFDW2(12, [rem])
            ret(5) = JISYFDW2(13, [rem])
            ret(6) = JISYFDW2(14, [rem])
            ret(7) = JISYFDW2(15, [rem])
            ret(8) = JISYFDW2(16, [rem])
            ret(9) = JISYFDW2(17, [rem])
            ret(10) = JISYFDW2(18, [rem])
            ret(11) = JISYFDW2(19, [rem])
            ret(12) = JISYFDW2(20, [rem])
            ret(13) = JISYFDW2(21, [rem])
            ret(14) = JISYFDW2(22, [rem])
            ret(15) = JISYFDW2(23, [rem])
            ret(16) = JISYFDW2(24, [rem])
            ret(17) = JISYFDW2(25, [rem])
            ret(18) = JISYFDW2(26, [rem])
            ret(19) = JISYFDW2(27, [rem])
            ret(20) = JISYFDW2(28, [rem])
            ret(21) = JISYFDW2(29, [rem])
            ret(22) = JISYFDW2(30, [rem])
            ret(23) = JISYFDW2(31, [rem])
            ret(24) = JISYFDW2(32, [rem])
            ret(25) = JISYFDW2(33, [rem])
            ret(26) = JISYFDW2(34, [rem])
            ret(27) = JISYFDW2(35, [rem])
            ret(28) = JISYFDW2(36, [rem])
            ret(29) = JISYFDW2(37, [rem])
            ret(30) = JISYFDW2(38, [rem])
            ret(31) = JISYFDW2(39, [rem])
            ret(32) = JISYFDW2(40, [rem])
            ret(33) = JISYFDW2(41, [rem])
            ret(34) = JISYFDW2(42, [rem])
            ret(35) = JISYFDW2(43, [rem])
            ret(36) = JISYFDW2(44, [rem])
            ret(37) = JISYFDW2(45, [rem])
            ret(38) = JISYFDW2(46, [rem])
            ret(39) = JISYFDW2(47, [rem])
            ret(40) = JISYFDW2(48, [rem])
            ret(41) = JISYFDW2(49, [rem])
            ret(42) = JISYFDW2(50, [rem])
            ret(43) = JISYFDW2(51, [rem])
            ret(44) = JISYFDW2(52, [rem])
            ret(45) = JISYFDW2(53, [rem])
            ret(46) = JISYFDW2(54, [rem])
            ret(47) = JISYFDW2(55, [rem])
            ret(48) = JISYFDW2(56, [rem])
            ret(49) = JISYFDW2(57, [rem])
            ret(50) = JISYFDW2(58, [rem])
            ret(51) = JISYFDW2(59, [rem])
            ret(52) = JISYFDW2(60, [rem])
            ret(53) = JISYFDW2(61, [rem])
            ret(54) = JISYFDW2(62, [rem])
            ret(55) = JISYFDW2(63, [rem])
            ret(56) = JISYFDW2(64, [rem])
            ret(57) = JISYFDW2(65, [rem])
            ret(58) = JISYFDW2(66, [rem])
            ret(59) = JISYFDW2(67, [rem])
            ret(60) = JISYFDW2(68, [rem])
            ret(61) = JISYFDW2(69, [rem])
            ret(62) = JISYFDW2(70, [rem])
            ret(63) = JISYFDW2(71, [rem])
            ret(64) = JISYFDW2(72, [rem])
            ret(65) = JISYFDW2(73, [rem])
            ret(66) = JISYFDW2(74, [rem])
            ret(67) = JISYFDW2(75, [rem])
            ret(68) = JISYFDW2(76, [rem])
            ret(69) = JISYFDW2(77, [rem])
            ret(70) = JISYFDW2(78, [rem])
            ret(71) = JISYFDW2(79, [rem])
            ret(72) = JISYFDW2(80, [rem])
            ret(73) = JISYFDW2(81, [rem])
            ret(74) = JISYFDW2(82, [rem])
            ret(75) = JISYFDW2(83, [rem])
            ret(76) = JISYFDW2(84, [rem])
            ret(77) = JISYFDW2(85, [rem])
            ret(78) = JISYFDW2(86, [rem])
            ret(79) = JISYFDW2(87, [rem])

            ' Field 0 holds a two-digit year offset from 2000, and the code turns it into the
            ' first day of that year. Example: "18" gives 18 + 2000 = 2018, formatted "2018" plus
            ' "0101" = "20180101". Val reads non-numeric text as 0, so such text yields year 2000.
            Dim W_NENDO As String = (Val(JISYFDW2(0, [rem])) + 2000).ToString("0000") & "0101"
            ' "20180101" is split into "2018/01/01" and parsed. Because W_NENDO is a String, the
            ' parsed date is stored back as text in the current culture's date format. The range
            ' test, the key and the NENDO column all use this text.
            W_NENDO = DateTime.Parse(W_NENDO.Substring(0, 4) & "/" & W_NENDO.Substring(4, 2) & "/" & W_NENDO.Substring(6, 2))

            ' Three filters apply: the record must belong to form Y07023, field 3 must be "01",
            ' and the year text must lie within the bounds. The bounds are compared as strings,
            ' not as dates, so they must be written in the same date text form that the conversion
            ' above produces.
            If JISYFDW2(7, [rem]) = "Y07023" And JISYFDW2(3, [rem]) = "01" And
                                W_NENDO >= g開始年度 And W_NENDO <= g終了年度 Then

                ' The prefecture number comes from the caller, not from the record. So every row
                ' written in one call carries the same prefecture in TCD and in CHKKEY.
                Dim w_todofukenbango As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                ' The last two key digits are always "00" here. Integer.Parse turns "00" into 0,
                ' and formatting with "00" gives back "00".
                Dim w_shichosonbango As String = "00"
                ' Example: year 2018, prefecture "13" and insurer "123" give "20180000001312300".
                ' The UPDATE only finds a row whose key was built from identical text. The insurer
                ' code goes into the key as three digits, so "5" and "005" give the same key.
                Dim W_CHKKEY As String = DateTime.Parse(W_NENDO).ToString("yyyy") & "000000" & w_todofukenbango & Val(JISYFDW2(2, [rem])).ToString("000") & Integer.Parse(w_shichosonbango).ToString("00")

                ' The row is written only when ワーク有 returns True for this record's insurer code,
                ' checked against 保険者マスタ on column HCD with condition SEL=1. Records that fail the
                ' check are skipped without any database call.
                If ワーク有(JISYFDW2(2, [rem]), "保険者マスタ", "HCD", "SEL=1") Then

                    Dim ret2 As String()
                    Dim ret3 As String()

                    ' Looks up the REC=02 companion data for the same year, TCD and HCD. The start
                    ' position passed is [rem]+1, the index just after the current record. ret2(0)
                    ' to ret2(36) are read below, so the lookup must return at least 37 items.
                    ret2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07023 AND REC=02" & " AND NENDO=" & JISYFDW2(0, [rem]) & " AND TCD=" & JISYFDW2(1, [rem]) & " AND HCD=" & JISYFDW2(2, [rem]), [rem] + 1)
                    ' Same lookup for REC=03. ret3(0) to ret3(38) are read below, so at least 39
                    ' items must come back.
                    ret3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07023 AND REC=03" & " AND NENDO=" & JISYFDW2(0, [rem]) & " AND TCD=" & JISYFDW2(1, [rem]) & " AND HCD=" & JISYFDW2(2, [rem]), [rem] + 1)

                    ' The UPDATE sets every column, including the key columns NENDO, TCD, HCD, DIV
                    ' and CHKKEY. An existing row found by CHKKEY is therefore fully overwritten
                    ' with this record's values.
                    sql = ""
                    sql &= "UPDATE JISY0922"
                    sql &= "   SET "
                    ' The year is written as the quoted date text built above, for example the
                    ' culture's text for 1 January 2018.
                    sql &= "NENDO = '" & W_NENDO & "'"
                    sql &= ",TUKI = " & "null"
                    ' Val turns the prefecture text into a number for TCD, so "13" is stored as
                    ' 13. CHKKEY keeps the text exactly as passed.
                    sql &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                    ' The insurer code is formatted to three digits but placed in the SQL without
                    ' quotes. "5" therefore reaches the statement as the literal 005.
                    sql &= ",HCD = " & Val(JISYFDW2(2, [rem])).ToString("000")
                    ' The literal 00 is unquoted and is read by SQL as the number 0.
                    sql &= ",DIV = " & "00"
                    ' Any single quote is doubled so the key stays inside its quoted literal. The
                    ' same escaped key is used in the WHERE clause, so the row written here is the
                    ' one found on a re-run.
                    sql &= ",CHKKEY = '" & W_CHKKEY.Replace("'", "''") & "'"
                    ' Only this value and J0193 are divided by 100000000. Example: ret(0) =
                    ' "250000000" gives 250000000 / 100000000 = 2.5. An empty field gives 0.
                    sql &= ",J0001 = " & Val(ret(0)) / 100000000
                    sql &= ",J0011 = " & Val(ret(1))
                    sql &= ",J0012 = " & Val(ret(2))
                    sql &= ",J0013 = " & Val(ret(3))
                    sql &= ",J0015 = " & Val(ret(4))
                    sql &= ",J0016 = " & Val(ret(5))
                    sql &= ",J0017 = " & Val(ret(6))
                    sql &= ",J0018 = " & Val(ret(7))
                    sql &= ",J0019 = " & Val(ret(8))
                    sql &= ",J0021 = " & Val(ret(9))
                    sql &= ",J0022 = " & Val(ret(10))
                    sql &= ",J0023 = " & Val(ret(11))
                    sql &= ",J0025 = " & Val(ret(12))
                    sql &= ",J0026 = " & Val(ret(13))
                    sql &= ",J0027 = " & Val(ret(14))
                    sql &= ",J0028 = " & Val(ret(15))
                    sql &= ",J0029 = " & Val(ret(16))
                    sql &= ",J0031 = " & Val(ret(17))
                    sql &= ",J0032 = " & Val(ret(18))
                    sql &= ",J0033 = " & Val(ret(19))
                    sql &= ",J0035 = " & Val(ret(20))
                    sql &= ",J0036 = " & Val(ret(21))
                    sql &= ",J0037 = " & Val(ret(22))
                    sql &= ",J0038 = " & Val(ret(23))
                    sql &= ",J0039 = " & Val(ret(24))
                    sql &= ",J0041 = " & Val(ret(25))
                    sql &= ",J0042 = " & Val(ret(26))
                    sql &= ",J0043 = " & Val(ret(27))
                    sql &= ",J0045 = " & Val(ret(28))
                    sql &= ",J0046 = " & Val(ret(29))
                    sql &= ",J0047 = " & Val(ret(30))
                    sql &= ",J0048 = " & Val(ret(31))
                    sql &= ",J0049 = " & Val(ret(32))
                    sql &= ",J0051 = " & Val(ret(33))
                    sql &= ",J0052 = " & Val(ret(34))
                    sql &= ",J0053 = " & Val(ret(35))
                    sql &= ",J0055 = " & Val(ret(36))
                    sql &= ",J0056 = " & Val(ret(37))
                    sql &= ",J0057 = " & Val(ret(38))
                    sql &= ",J0058 = " & Val(ret(39))
                    sql &= ",J0059 = " & Val(ret(40))
                    sql &= ",J0061 = " & Val(ret(41))
                    sql &= ",J0062 = " & Val(ret(42))
                    ' From here the values come from the REC=02 lookup: J0071 to J0122, 37 columns
                    ' taken in order from ret2(0) to ret2(36).
                    sql &= ",J0071 = " & Val(ret2(0))
                    sql &= ",J0072 = " & Val(ret2(1))
                    sql &= ",J0073 = " & Val(ret2(2))
                    sql &= ",J0075 = " & Val(ret2(3))
                    sql &= ",J0076 = " & Val(ret2(4))
                    sql &= ",J0078 = " & Val(ret2(5))
                    sql &= ",J0079 = " & Val(ret2(6))
                    sql &= ",J0081 = " & Val(ret2(7))
                    sql &= ",J0082 = " & Val(ret2(8))
                    sql &= ",J0083 = " & Val(ret2(9))
                    sql &= ",J0085 = " & Val(ret2(10))
                    sql &= ",J0086 = " & Val(ret2(11))
                    sql &= ",J0088 = " & Val(ret2(12))
                    sql &= ",J0089 = " & Val(ret2(13))
                    sql &= ",J0091 = " & Val(ret2(14))
                    sql &= ",J0092 = " & Val(ret2(15))
                    sql &= ",J0093 = " & Val(ret2(16))
                    sql &= ",J0095 = " & Val(ret2(17))
                    sql &= ",J0096 = " & Val(ret2(18))
                    sql &= ",J0098 = " & Val(ret2(19))
                    sql &= ",J0099 = " & Val(ret2(20))
                    sql &= ",J0101 = " & Val(ret2(21))
                    sql &= ",J0102 = " & Val(ret2(22))
                    sql &= ",J0103 = " & Val(ret2(23))
                    sql &= ",J0105 = " & Val(ret2(24))
                    sql &= ",J0106 = " & Val(ret2(25))
                    sql &= ",J0108 = " & Val(ret2(26))
                    sql &= ",J0109 = " & Val(ret2(27))
                    sql &= ",J0111 = " & Val(ret2(28))
                    sql &= ",J0112 = " & Val(ret2(29))
                    sql &= ",J0113 = " & Val(ret2(30))
                    sql &= ",J0115 = " & Val(ret2(31))
                    sql &= ",J0116 = " & Val(ret2(32))
                    sql &= ",J0118 = " & Val(ret2(33))
                    sql &= ",J0119 = " & Val(ret2(34))
                    sql &= ",J0121 = " & Val(ret2(35))
                    sql &= ",J0122 = " & Val(ret2(36))
                    ' From here the values come from the REC=03 lookup: J0131 to J0193, taken in
                    ' order from ret3(0) to ret3(38).
                    sql &= ",J0131 = " & Val(ret3(0))
                    sql &= ",J0132 = " & Val(ret3(1))
                    sql &= ",J0133 = " & Val(ret3(2))
                    sql &= ",J0135 = " & Val(ret3(3))
                    sql &= ",J0136 = " & Val(ret3(4))
                    sql &= ",J0137 = " & Val(ret3(5))
                    sql &= ",J0138 = " & Val(ret3(6))
                    sql &= ",J0139 = " & Val(ret3(7))
                    sql &= ",J0141 = " & Val(ret3(8))
                    sql &= ",J0142 = " & Val(ret3(9))
                    sql &= ",J0143 = " & Val(ret3(10))
                    sql &= ",J0145 = " & Val(ret3(11))
                    sql &= ",J0146 = " & Val(ret3(12))
                    sql &= ",J0147 = " & Val(ret3(13))
                    sql &= ",J0148 = " & Val(ret3(14))
                    sql &= ",J0149 = " & Val(ret3(15))
                    sql &= ",J0151 = " & Val(ret3(16))
                    sql &= ",J0152 = " & Val(ret3(17))
                    sql &= ",J0161 = " & Val(ret3(18))
                    sql &= ",J0162 = " & Val(ret3(19))
                    sql &= ",J0163 = " & Val(ret3(20))
                    sql &= ",J0165 = " & Val(ret3(21))
                    sql &= ",J0166 = " & Val(ret3(22))
                    sql &= ",J0167 = " & Val(ret3(23))
                    sql &= ",J0168 = " & Val(ret3(24))
                    sql &= ",J0169 = " & Val(ret3(25))
                    sql &= ",J0171 = " & Val(ret3(26))
                    sql &= ",J0172 = " & Val(ret3(27))
                    sql &= ",J0173 = " & Val(ret3(28))
                    sql &= ",J0175 = " & Val(ret3(29))
                    sql &= ",J0176 = " & Val(ret3(30))
                    sql &= ",J0177 = " & Val(ret3(31))
                    sql &= ",J0178 = " & Val(ret3(32))
                    sql &= ",J0179 = " & Val(ret3(33))
                    sql &= ",J0181 = " & Val(ret3(34))
                    sql &= ",J0182 = " & Val(ret3(35))
                    sql &= ",J0191 = " & Val(ret3(36))
                    sql &= ",J0192 = " & Val(ret3(37))
                    ' The second scaled value, handled like J0001: "100000000" becomes 1.
                    sql &= ",J0193 = " & Val(ret3(38)) / 100000000
                    ' SEL is reset to 0 on every row this method writes.
                    sql &= ",SEL = " & "0"
                    ' The current date, without time, is written as quoted text in the current
                    ' culture's date format.
                    sql &= ",CDATE = '" & DateTime.Today & "'"
                    sql &= " WHERE "
                    ' CHKKEY alone identifies the row to overwrite. It is made of year,
                    ' prefecture, three-digit insurer code and "00", so each year, prefecture and
                    ' insurer has one row.
                    sql &= "CHKKEY = '" & W_CHKKEY.Replace("'", "''") & "'"

                    ' ExecuteSql5's result is treated as the number of rows changed. Zero or less
                    ' means no row with this key exists yet.
                    RecCnt = dbj.ExecuteSql5(sql)

                    ' Update first, then insert, makes the method safe to run again for the same
                    ' years. A second run overwrites the rows it wrote before instead of adding
                    ' copies.
                    If RecCnt <= 0 Then
                        '追加
                        sql = ""
                        ' The column list must stay in the same order as the values list that
                        ' follows. Adding or moving a column means changing both, and the UPDATE
                        ' above as well.
                        sql &= "Insert Into JISY0922"
                        sql &= "  ("
                        sql &= "NENDO"
                        sql &= ",TUKI"
                        sql &= ",TCD"
                        sql &= ",HCD"
                        sql &= ",DIV"
                        sql &= ",CHKKEY"
                        sql &= ",J0001"
                        sql &= ",J0011"
                        sql &= ",J0012"
                        sql &= ",J0013"
                        sql &= ",J0015"
                        sql &= ",J0016"
                        sql &= ",J0017"
                        sql &= ",J0018"
                        sql &= ",J0019"
                        sql &= ",J0021"
                        sql &= ",J0022"
                        sql &= ",J0023"
                        sql &= ",J0025"
                        sql &= ",J0026"
                        sql &= ",J0027"
                        sql &= ",J0028"
                        sql &= ",J0029"
                        sql &= ",J0031"
                        sql &= ",J0032"
                        sql &= ",J0033"
                        sql &= ",J0035"
                        sql &= ",J0036"
                        sql &= ",J0037"
                        sql &= ",J0038"
                        sql &= ",J0039"
                        sql &= ",J0041"
                        sql &= ",J0042"
                        sql &= ",J0043"
                        sql &= ",J0045"
                        sql &= ",J0046"
                        sql &= ",J0047"
                        sql &= ",J0048"
                        sql &= ",J0049"
                        sql &= ",J0051"
                        sql &= ",J0052"
                        sql &= ",J0053"
                        sql &= ",J0055"
                        sql &= ",J0056"
                        sql &= ",J0057"
                        sql &= ",J0058"
                        sql &= ",J0059"
                        sql &= ",J0061"
                        sql &= ",J0062"
                        sql &= ",J0071"
                        sql &= ",J0072"
                        sql &= ",J0073"
                        sql &= ",J0075"
                        sql &= ",J0076"
                        sql &= ",J0078"
                        sql &= ",J0079"
                        sql &= ",J0081"
                        sql &= ",J0082"
                        sql &= ",J0083"
                        sql &= ",J0085"
                        sql &= ",J0086"
                        sql &= ",J0088"
                        sql &= ",J0089"
                        sql &= ",J0091"
                        sql &= ",J0092"
                        sql &= ",J0093"
                        sql &= ",J0095"
                        sql &= ",J0096"
                        sql &= ",J0098"
                        sql &= ",J0099"
                        sql &= ",J0101"
                        sql &= ",J0102"
                        sql &= ",J0103"
                        sql &= ",J0105"
                        sql &= ",J0106"
                        sql &= ",J0108"
                        sql &= ",J0109"
                        sql &= ",J0111"
                        sql &= ",J0112"
                        sql &= ",J0113"
                        sql &= ",J0115"
                        sql &= ",J0116"
                        sql &= ",J0118"
                        sql &= ",J0119"
                        sql &= ",J0121"
                        sql &= ",J0122"
                        sql &= ",J0131"
                        sql &= ",J0132"
                        sql &= ",J0133"
                        sql &= ",J0135"
                        sql &= ",J0136"
                        sql &= ",J0137"
                        sql &= ",J0138"
                        sql &= ",J0139"
                        sql &= ",J0141"
                        sql &= ",J0142"
                        sql &= ",J0143"
                        sql &= ",J0145"
                        sql &= ",J0146"
                        sql &= ",J0147"
                        sql &= ",J0148"
                        sql &= ",J0149"
                        sql &= ",J0151"
                        sql &= ",J0152"
                        sql &= ",J0161"
                        sql &= ",J0162"
                        sql &= ",J0163"
                        sql &= ",J0165"
                        sql &= ",J0166"
                        sql &= ",J0167"
                        sql &= ",J0168"
                        sql &= ",J0169"
                        sql &= ",J0171"
                        sql &= ",J0172"
                        sql &= ",J0173"
                        sql &= ",J0175"
                        sql &= ",J0176"
                        sql &= ",J0177"
                        sql &= ",J0178"
                        sql &= ",J0179"
                        sql &= ",J0181"
                        sql &= ",J0182"
                        sql &= ",J0191"
                        sql &= ",J0192"
                        sql &= ",J0193"
                        sql &= ",SEL"
                        sql &= ",CDATE"
                        ' The values mirror the UPDATE one for one: same conversions, same scaling
                        ' of J0001 and J0193, same escaped key. The row inserted here is the one a
                        ' later UPDATE with the same CHKKEY finds.
                        sql &= ") Values  ("
                        ' Year as the same date text used in the UPDATE and in the range test.
                        sql &= " '" & W_NENDO & "'"
                        sql &= ", " & "null"
                        ' TCD and HCD get the same numeric forms as in the UPDATE: a plain number
                        ' for the prefecture and a three-digit literal for the insurer.
                        sql &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        sql &= "," & Val(JISYFDW2(2, [rem])).ToString("000")
                        sql &= "," & "00"
                        sql &= ",'" & W_CHKKEY.Replace("'", "''") & "'"
                        ' J0001 scaled by 100000000, as in the UPDATE.
                        sql &= "," & Val(ret(0)) / 100000000
                        sql &= "," & Val(ret(1))
                        sql &= "," & Val(ret(2))
                        sql &= "," & Val(ret(3))
                        sql &= "," & Val(ret(4))
                        sql &= "," & Val(ret(5))
                        sql &= "," & Val(ret(6))
                        sql &= "," & Val(ret(7))
                        sql &= "," & Val(ret(8))
                        sql &= "," & Val(ret(9))
                        sql &= "," & Val(ret(10))
                        sql &= "," & Val(ret(11))
                        sql &= "," & Val(ret(12))
                        sql &= "," & Val(ret(13))
                        sql &= "," & Val(ret(14))
                        sql &= "," & Val(ret(15))
                        sql &= "," & Val(ret(16))
                        sql &= "," & Val(ret(17))
                        sql &= "," & Val(ret(18))
                        sql &= "," & Val(ret(19))
                        sql &= "," & Val(ret(20))
                        sql &= "," & Val(ret(21))
                        sql &= "," & Val(ret(22))
                        sql &= "," & Val(ret(23))
                        sql &= "," & Val(ret(24))
                        sql &= "," & Val(ret(25))
                        sql &= "," & Val(ret(26))
                        sql &= "," & Val(ret(27))
                        sql &= "," & Val(ret(28))
                        sql &= "," & Val(ret(29))
                        sql &= "," & Val(ret(30))
                        sql &= "," & Val(ret(31))
                        sql &= "," & Val(ret(32))
                        sql &= "," & Val(ret(33))
                        sql &= "," & Val(ret(34))
                        sql &= "," & Val(ret(35))
                        sql &= "," & Val(ret(36))
                        sql &= "," & Val(ret(37))
                        sql &= "," & Val(ret(38))
                        sql &= "," & Val(ret(39))
                        sql &= "," & Val(ret(40))
                        sql &= "," & Val(ret(41))
                        sql &= "," & Val(ret(42))
                        ' REC=02 values for J0071 onward, in the same order as in the UPDATE.
                        sql &= "," & Val(ret2(0))
                        sql &= "," & Val(ret2(1))
                        sql &= "," & Val(ret2(2))
                        sql &= "," & Val(ret2(3))
                        sql &= "," & Val(ret2(4))
                        sql &= "," & Val(ret2(5))
                        sql &= "," & Val(ret2(6))
                        sql &= "," & Val(ret2(7))
                        sql &= "," & Val(ret2(8))
                        sql &= "," & Val(ret2(9))
                        sql &= "," & Val(ret2(10))
                        sql &= "," & Val(ret2(11))
                        sql &= "," & Val(ret2(12))
                        sql &= "," & Val(ret2(13))
                        sql &= "," & Val(ret2(14))
                        sql &= "," & Val(ret2(15))
                        sql &= "," & Val(ret2(16))
                        sql &= "," & Val(ret2(17))
                        sql &= "," & Val(ret2(18))
                        sql &= "," & Val(ret2(19))
                        sql &= "," & Val(ret2(20))
                        sql &= "," & Val(ret2(21))
                        sql &= "," & Val(ret2(22))
                        sql &= "," & Val(ret2(23))
                        sql &= "," & Val(ret2(24))
                        sql &= "," & Val(ret2(25))
                        sql &= "," & Val(ret2(26))
                        sql &= "," & Val(ret2(27))
                        sql &= "," & Val(ret2(28))
                        sql &= "," & Val(ret2(29))
                        sql &= "," & Val(ret2(30))
                        sql &= "," & Val(ret2(31))
                        sql &= "," & Val(ret2(32))
                        sql &= "," & Val(ret2(33))
                        sql &= "," & Val(ret2(34))
                        sql &= "," & Val(ret2(35))
                        sql &= "," & Val(ret2(36))
                        ' REC=03 values for J0131 onward, in the same order as in the UPDATE.
                        sql &= "," & Val(ret3(0))
                        sql &= "," & Val(ret3(1))
                        sql &= "," & Val(ret3(2))
                        sql &= "," & Val(ret3(3))
                        sql &= "," & Val(ret3(4))
                        sql &= "," & Val(ret3(5))
                        sql &= "," & Val(ret3(6))
                        sql &= "," & Val(ret3(7))
                        sql &= "," & Val(ret3(8))
                        sql &= "," & Val(ret3(9))
                        sql &= "," & Val(ret3(10))
                        sql &= "," & Val(ret3(11))
                        sql &= "," & Val(ret3(12))
                        sql &= "," & Val(ret3(13))
                        sql &= "," & Val(ret3(14))
                        sql &= "," & Val(ret3(15))
                        sql &= "," & Val(ret3(16))
                        sql &= "," & Val(ret3(17))
                        sql &= "," & Val(ret3(18))
                        sql &= "," & Val(ret3(19))
                        sql &= "," & Val(ret3(20))
                        sql &= "," & Val(ret3(21))
                        sql &= "," & Val(ret3(22))
                        sql &= "," & Val(ret3(23))
                        sql &= "," & Val(ret3(24))
                        sql &= "," & Val(ret3(25))
                        sql &= "," & Val(ret3(26))
                        sql &= "," & Val(ret3(27))
                        sql &= "," & Val(ret3(28))
                        sql &= "," & Val(ret3(29))
                        sql &= "," & Val(ret3(30))
                        sql &= "," & Val(ret3(31))
                        sql &= "," & Val(ret3(32))
                        sql &= "," & Val(ret3(33))
                        sql &= "," & Val(ret3(34))
                        sql &= "," & Val(ret3(35))
                        sql &= "," & Val(ret3(36))
                        sql &= "," & Val(ret3(37))
                        ' J0193 scaled by 100000000, matching the UPDATE, followed by SEL = 0 and
                        ' today's date.
                        sql &= "," & Val(ret3(38)) / 100000000
                        sql &= "," & "0"
                        sql &= ", '" & DateTime.Today & "'"
                        sql &= ")"

                        ' The INSERT's result is kept in RecCnt but not checked. The loop moves on
                        ' to the next record either way.
                        RecCnt = dbj.ExecuteSql5(sql)
                    End If
                End If
            End If
        Next

Catch ex As Exception
    ' Any failure inside the loop, such as a date that will not parse or a lookup array that is
    ' too short, stops the whole run. It is rethrown with the method name in front and the
    ' original exception kept as the inner exception. The method therefore never reports such a
    ' failure by returning False.
    Throw New Exception("DJIY07023 " & ex.Message, ex)

End Try
        ' Reached only when the loop ends without an exception, whether or not any record matched
        ' or any row was written.
        bln = True
        Return bln
    End Function

End Class
