' Copies the rows of the class-level two-dimensional array JISYFDW2 whose column 7 is "Y07024" and
' whose column 3 is "01" into table JISY0923. Each matching row gets one record, keyed by a
' generated check key. The values come from three places: the row's own columns 8 onward, and the
' arrays ワーク参照1 returns for filters naming REC=02 and REC=03 with the same NENDO, TCD and HCD.
' JISYFDW2 must be filled before DJIY07024 is called, and every statement runs through the shared
' dbj object. Each record is written by an UPDATE on the key, followed by an INSERT when the
' UPDATE reports no rows.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic

Partial Public Class FPDCLASSjH30

    Function DJIY07024(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' False is the default result. Only an early exit leaves it in place, because every
        ' failure inside the Try is rethrown rather than returned.
        DJIY07024 = False

        Try
            ' With no array loaded there is nothing to copy, so the function reports False without
            ' touching the database.
            If JISYFDW2 Is Nothing Then
                DJIY07024 = False
                Exit Function
            End If

            ' The same string holds the UPDATE for a row and then, if needed, the INSERT that
            ' replaces it.
            Dim SQLSTR As String = ""

            ' The first index of JISYFDW2 is the column and the second is the row, so GetLength(1)
            ' is the row capacity. Rows are read in index order.
            For ff = 0 To JISYFDW2.GetLength(1) - 1

                'データ終了
                If JISYFDW2(0, ff) Is Nothing OrElse JISYFDW2(0, ff) = "" Then Exit For

                '要素1行編集
                Dim ss1 = {JISYFDW2(8, ff), JISYFDW2(9, ff), JISYFDW2(10, ff), JISYFDW2(11, ff), JISYFDW2(12, ff), JISYFDW2(13, ff), JISYFDW2(14, ff), JISYFDW2(15, ff),
                    JISYFDW2(16, ff), JISYFDW2(17, ff), JISYFDW2(18, ff), JISYFDW2(19, ff), JISYFDW2(20, ff), JISYFDW2(21, ff), JISYFDW2(22, ff), JISYFDW2(23, ff),
                    JISYFDW2(24, ff), JISYFDW2(25, ff), JISYFDW2(26, ff), JISYFDW2(27, ff), JISYFDW2(28, ff), JISYFDW2(29, ff), JISYFDW2(30, ff), JISYFDW2(31, ff),
                    JISYFDW2(32, ff), JISYFDW2(33, ff), JISYFDW2(34, ff), JISYFDW2(35, ff), JISYFDW2(36, ff), JISYFDW2(37, ff), JISYFDW2(38, ff), JISYFDW2(39, ff),
                    JISYFDW2(40, ff), JISYFDW2(41, ff), JISYFDW2(42, ff), JISYFDW2(43, ff), JISYFDW2(44, ff), JISYFDW2(45, ff), JISYFDW2(46, ff), JISYFDW2(47, ff),
                    JISYFDW2(48, ff), JISYFDW2(49, ff), JISYFDW2(50, ff), JISYFDW2(51, ff), JISYFDW2(52, ff), JISYFDW2(53, ff), JISYFDW2(54, ff), JISYFDW2(55, ff),
                    JISYFDW2(56, ff), JISYFDW2(57, ff), JISYFDW2(58, ff), JISYFDW2(59, ff), JISYFDW2(60, ff), JISYFDW2(61, ff), JISYFDW2(62, ff), JISYFDW2(63, ff),
                    JISYFDW2(64, ff), JISYFDW2(65, ff), JISYFDW2(66, ff), JISYFDW2(67, ff), JISYFDW2(68, ff), JISYFDW2(69, ff), JISYFDW2(70, ff), JISYFDW2(71, ff),
                    JISYFDW2(72, ff), JISYFDW2(73, ff), JISYFDW2(74, ff), JISYFDW2(75, ff), JISYFDW2(76, ff), JISYFDW2(77, ff), JISYFDW2(78, ff), JISYFDW2(79, ff),
                    JISYFDW2(80, ff), JISYFDW2(81, ff), JISYFDW2(82, ff), JISYFDW2(83, ff), JISYFDW2(84, ff), JISYFDW2(85, ff), JISYFDW2(86, ff), JISYFDW2(87, ff)}

                ' Column 0 holds a year offset from 2000, and Val turns blank or non-numeric text
                ' into 0. For example "19" gives 2019 and bYMD "20190101", and "" gives
                ' "20000101". Every record is dated January 1 of that year.
                Dim bYMD As String = (Val(JISYFDW2(0, ff)) + 2000).ToString("0000") & "0101"
                ' The yyyy/MM/dd text is parsed to a Date, and the Date is then stored in a
                ' String. bDATE therefore holds the date in the current culture's text form, and
                ' that text is what the range check and the NENDO column receive.
                Dim bDATE As String = Date.Parse((bYMD.Substring(0, 4) & "/" & bYMD.Substring(4, 2) & "/" & bYMD.Substring(6, 2)))

                ' The range check compares String to String, so it is a text comparison and not a
                ' date comparison. VB's And evaluates all four operands even when an earlier one
                ' is False.
                If JISYFDW2(7, ff) = "Y07024" And JISYFDW2(3, ff) = "01" And bDATE >= g開始年度 And bDATE <= g終了年度 Then
                    ' The prefecture comes from the caller for every row, not from the row itself.
                    Dim 都道府県 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim 保険者 As String = "00"
                    ' The key is the year, then "000000", then the prefecture text, then column 2
                    ' as three digits, then "00". For example, 2019, "13" and "123" give
                    ' "20190000001312300".
                    Dim 発生キー As String
                    発生キー = Date.Parse(bDATE).ToString("yyyy") & "000000" & 都道府県 & Val(JISYFDW2(2, ff)).ToString("000") & Integer.Parse(保険者).ToString("00")

                    ' A row is skipped, with nothing written, when ワーク有 returns False for column 2
                    ' with the arguments "保険者マスタ", "HCD" and "SEL=1".
                    If Not ワーク有(JISYFDW2(2, ff), "保険者マスタ", "HCD", "SEL=1") Then Continue For

                    ' The filter names the REC=02 record with this row's year, TCD and HCD. ff + 1
                    ' is the index of the row after the current one. Elements 0 to 36 of the
                    ' result fill J0071 through J0122.
                    Dim ss2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07024 AND REC=02 AND NENDO=" & JISYFDW2(0, ff) & " AND TCD=" & JISYFDW2(1, ff) & " AND HCD=" & JISYFDW2(2, ff), ff + 1)
                    ' The same filter with REC=03 gives ss3, and elements 0 to 38 fill J0131
                    ' through J0193. The INSERT below reads ss2 and ss3 in exactly the same order
                    ' as this UPDATE.
                    Dim ss3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07024 AND REC=03 AND NENDO=" & JISYFDW2(0, ff) & " AND TCD=" & JISYFDW2(1, ff) & " AND HCD=" & JISYFDW2(2, ff), ff + 1)

                    ' The UPDATE rewrites every column of the record that has this check key,
                    ' including the key itself, so running the function again on the same data
                    ' overwrites the record instead of adding a new one.
                    SQLSTR = ""
                    SQLSTR = SQLSTR & "UPDATE JISY0923"
                    SQLSTR = SQLSTR & "   SET "
                    ' NENDO receives the culture-formatted text of bDATE inside quotes. The
                    ' database parses it back into a date.
                    SQLSTR = SQLSTR & "NENDO = '" & bDATE & "'"
                    ' Month is always cleared, because these records are yearly.
                    SQLSTR = SQLSTR & ",TUKI = null"
                    ' TCD is numeric, so a leading zero is lost. For example "01" gives 1, while
                    ' the key keeps the text "01" as it is.
                    SQLSTR = SQLSTR & ",TCD = " & Val(都道府県)
                    ' The value is padded to three digits but written without quotes, so "7"
                    ' produces "HCD = 007", which SQL reads as the number 7.
                    SQLSTR = SQLSTR & ",HCD = " & Val(JISYFDW2(2, ff)).ToString("000")
                    ' DIV is always 00, which matches the "00" insurer part that ends the key.
                    SQLSTR = SQLSTR & ",DIV = " & "00"
                    ' Doubling single quotes keeps any quote in the prefecture text from ending
                    ' the SQL string literal early.
                    SQLSTR = SQLSTR & ",CHKKEY = '" & 発生キー.Replace("'", "''") & "'"

                    ' Only J0001 is scaled down by 10^8. For example a column 8 value of 250000000
                    ' is stored as 2.5, and the quotient's text form follows the current culture.
                    SQLSTR = SQLSTR & ",J0001 = " & (Val(ss1(0)) / 100000000)
                    ' ss1(1) through ss1(42) are written unscaled to J0011 through J0062, using
                    ' the same index order in the UPDATE and the INSERT. Any non-numeric text
                    ' becomes 0 through Val.
                    SQLSTR = SQLSTR & ",J0011 = " & (Val(ss1(1)))
                    SQLSTR = SQLSTR & ",J0012 = " & (Val(ss1(2)))
                    SQLSTR = SQLSTR & ",J0013 = " & (Val(ss1(3)))
                    SQLSTR = SQLSTR & ",J0015 = " & (Val(ss1(4)))
                    SQLSTR = SQLSTR & ",J0016 = " & (Val(ss1(5)))
                    SQLSTR = SQLSTR & ",J0017 = " & (Val(ss1(6)))
                    SQLSTR = SQLSTR & ",J0018 = " & (Val(ss1(7)))
                    SQLSTR = SQLSTR & ",J0019 = " & (Val(ss1(8)))

                    SQLSTR = SQLSTR & ",J0021 = " & (Val(ss1(9)))
                    SQLSTR = SQLSTR & ",J0022 = " & (Val(ss1(10)))
                    SQLSTR = SQLSTR & ",J0023 = " & (Val(ss1(11)))
                    SQLSTR = SQLSTR & ",J0025 = " & (Val(ss1(12)))
                    SQLSTR = SQLSTR & ",J0026 = " & (Val(ss1(13)))
                    SQLSTR = SQLSTR & ",J0027 = " & (Val(ss1(14)))
                    SQLSTR = SQLSTR & ",J0028 = " & (Val(ss1(15)))
                    SQLSTR = SQLSTR & ",J0029 = " & (Val(ss1(16)))

                    SQLSTR = SQLSTR & ",J0031 = " & (Val(ss1(17)))
                    SQLSTR = SQLSTR & ",J0032 = " & (Val(ss1(18)))
                    SQLSTR = SQLSTR & ",J0033 = " & (Val(ss1(19)))
                    SQLSTR = SQLSTR & ",J0035 = " & (Val(ss1(20)))
                    SQLSTR = SQLSTR & ",J0036 = " & (Val(ss1(21)))
                    SQLSTR = SQLSTR & ",J0037 = " & (Val(ss1(22)))
                    SQLSTR = SQLSTR & ",J0038 = " & (Val(ss1(23)))
                    SQLSTR = SQLSTR & ",J0039 = " & (Val(ss1(24)))

                    SQLSTR = SQLSTR & ",J0041 = " & (Val(ss1(25)))
                    SQLSTR = SQLSTR & ",J0042 = " & (Val(ss1(26)))
                    SQLSTR = SQLSTR & ",J0043 = " & (Val(ss1(27)))
                    SQLSTR = SQLSTR & ",J0045 = " & (Val(ss1(28)))
                    SQLSTR = SQLSTR & ",J0046 = " & (Val(ss1(29)))
                    SQLSTR = SQLSTR & ",J0047 = " & (Val(ss1(30)))
                    SQLSTR = SQLSTR & ",J0048 = " & (Val(ss1(31)))
                    SQLSTR = SQLSTR & ",J0049 = " & (Val(ss1(32)))

                    SQLSTR = SQLSTR & ",J0051 = " & (Val(ss1(33)))
                    SQLSTR = SQLSTR & ",J0052 = " & (Val(ss1(34)))
                    SQLSTR = SQLSTR & ",J0053 = " & (Val(ss1(35)))
                    SQLSTR = SQLSTR & ",J0055 = " & (Val(ss1(36)))
                    SQLSTR = SQLSTR & ",J0056 = " & (Val(ss1(37)))
                    SQLSTR = SQLSTR & ",J0057 = " & (Val(ss1(38)))
                    SQLSTR = SQLSTR & ",J0058 = " & (Val(ss1(39)))
                    SQLSTR = SQLSTR & ",J0059 = " & (Val(ss1(40)))

                    SQLSTR = SQLSTR & ",J0061 = " & (Val(ss1(41)))
                    ' ss1(42), taken from array column 50, is the last element of ss1 that either
                    ' statement writes.
                    SQLSTR = SQLSTR & ",J0062 = " & (Val(ss1(42)))

                    'ワーク1
                    SQLSTR = SQLSTR & ",J0071 = " & (Val(ss2(0)))
                    ' The J numbers in this block are not consecutive, so ss2 indexes do not
                    ' follow from the column names. For example ss2(5) goes to J0078, not J0077.
                    SQLSTR = SQLSTR & ",J0072 = " & (Val(ss2(1)))
                    SQLSTR = SQLSTR & ",J0073 = " & (Val(ss2(2)))
                    SQLSTR = SQLSTR & ",J0075 = " & (Val(ss2(3)))
                    SQLSTR = SQLSTR & ",J0076 = " & (Val(ss2(4)))

                    SQLSTR = SQLSTR & ",J0078 = " & (Val(ss2(5)))
                    SQLSTR = SQLSTR & ",J0079 = " & (Val(ss2(6)))

                    SQLSTR = SQLSTR & ",J0081 = " & (Val(ss2(7)))
                    SQLSTR = SQLSTR & ",J0082 = " & (Val(ss2(8)))
                    SQLSTR = SQLSTR & ",J0083 = " & (Val(ss2(9)))
                    SQLSTR = SQLSTR & ",J0085 = " & (Val(ss2(10)))
                    SQLSTR = SQLSTR & ",J0086 = " & (Val(ss2(11)))

                    SQLSTR = SQLSTR & ",J0088 = " & (Val(ss2(12)))
                    SQLSTR = SQLSTR & ",J0089 = " & (Val(ss2(13)))

                    SQLSTR = SQLSTR & ",J0091 = " & (Val(ss2(14)))
                    SQLSTR = SQLSTR & ",J0092 = " & (Val(ss2(15)))
                    SQLSTR = SQLSTR & ",J0093 = " & (Val(ss2(16)))

                    SQLSTR = SQLSTR & ",J0095 = " & (Val(ss2(17)))
                    SQLSTR = SQLSTR & ",J0096 = " & (Val(ss2(18)))

                    SQLSTR = SQLSTR & ",J0098 = " & (Val(ss2(19)))
                    SQLSTR = SQLSTR & ",J0099 = " & (Val(ss2(20)))

                    SQLSTR = SQLSTR & ",J0101 = " & (Val(ss2(21)))
                    SQLSTR = SQLSTR & ",J0102 = " & (Val(ss2(22)))
                    SQLSTR = SQLSTR & ",J0103 = " & (Val(ss2(23)))
                    SQLSTR = SQLSTR & ",J0105 = " & (Val(ss2(24)))
                    SQLSTR = SQLSTR & ",J0106 = " & (Val(ss2(25)))

                    SQLSTR = SQLSTR & ",J0108 = " & (Val(ss2(26)))
                    SQLSTR = SQLSTR & ",J0109 = " & (Val(ss2(27)))

                    SQLSTR = SQLSTR & ",J0111 = " & (Val(ss2(28)))
                    SQLSTR = SQLSTR & ",J0112 = " & (Val(ss2(29)))
                    SQLSTR = SQLSTR & ",J0113 = " & (Val(ss2(30)))
                    SQLSTR = SQLSTR & ",J0115 = " & (Val(ss2(31)))
                    SQLSTR = SQLSTR & ",J0116 = " & (Val(ss2(32)))

                    SQLSTR = SQLSTR & ",J0118 = " & (Val(ss2(33)))
                    SQLSTR = SQLSTR & ",J0119 = " & (Val(ss2(34)))

                    SQLSTR = SQLSTR & ",J0121 = " & (Val(ss2(35)))
                    SQLSTR = SQLSTR & ",J0122 = " & (Val(ss2(36)))

                    'ワーク2
                    SQLSTR = SQLSTR & ",J0131 = " & (Val(ss3(0)))
                    ' In this block, too, the ss3 index is the element's position in the list and
                    ' not a number derived from the column name. For example ss3(8) goes to J0141.
                    SQLSTR = SQLSTR & ",J0132 = " & (Val(ss3(1)))
                    SQLSTR = SQLSTR & ",J0133 = " & (Val(ss3(2)))
                    SQLSTR = SQLSTR & ",J0135 = " & (Val(ss3(3)))
                    SQLSTR = SQLSTR & ",J0136 = " & (Val(ss3(4)))

                    SQLSTR = SQLSTR & ",J0137 = " & (Val(ss3(5)))
                    SQLSTR = SQLSTR & ",J0138 = " & (Val(ss3(6)))
                    SQLSTR = SQLSTR & ",J0139 = " & (Val(ss3(7)))
                    SQLSTR = SQLSTR & ",J0141 = " & (Val(ss3(8)))
                    SQLSTR = SQLSTR & ",J0142 = " & (Val(ss3(9)))

                    SQLSTR = SQLSTR & ",J0143 = " & (Val(ss3(10)))
                    SQLSTR = SQLSTR & ",J0145 = " & (Val(ss3(11)))
                    SQLSTR = SQLSTR & ",J0146 = " & (Val(ss3(12)))
                    SQLSTR = SQLSTR & ",J0147 = " & (Val(ss3(13)))
                    SQLSTR = SQLSTR & ",J0148 = " & (Val(ss3(14)))

                    SQLSTR = SQLSTR & ",J0149 = " & (Val(ss3(15)))
                    SQLSTR = SQLSTR & ",J0151 = " & (Val(ss3(16)))
                    SQLSTR = SQLSTR & ",J0152 = " & (Val(ss3(17)))

                    SQLSTR = SQLSTR & ",J0161 = " & (Val(ss3(18)))
                    SQLSTR = SQLSTR & ",J0162 = " & (Val(ss3(19)))
                    SQLSTR = SQLSTR & ",J0163 = " & (Val(ss3(20)))
                    SQLSTR = SQLSTR & ",J0165 = " & (Val(ss3(21)))
                    SQLSTR = SQLSTR & ",J0166 = " & (Val(ss3(22)))

                    SQLSTR = SQLSTR & ",J0167 = " & (Val(ss3(23)))
                    SQLSTR = SQLSTR & ",J0168 = " & (Val(ss3(24)))
                    SQLSTR = SQLSTR & ",J0169 = " & (Val(ss3(25)))

                    SQLSTR = SQLSTR & ",J0171 = " & (Val(ss3(26)))
                    SQLSTR = SQLSTR & ",J0172 = " & (Val(ss3(27)))
                    SQLSTR = SQLSTR & ",J0173 = " & (Val(ss3(28)))
                    SQLSTR = SQLSTR & ",J0175 = " & (Val(ss3(29)))
                    SQLSTR = SQLSTR & ",J0176 = " & (Val(ss3(30)))

                    SQLSTR = SQLSTR & ",J0177 = " & (Val(ss3(31)))
                    SQLSTR = SQLSTR & ",J0178 = " & (Val(ss3(32)))
                    SQLSTR = SQLSTR & ",J0179 = " & (Val(ss3(33)))

                    SQLSTR = SQLSTR & ",J0181 = " & (Val(ss3(34)))
                    SQLSTR = SQLSTR & ",J0182 = " & (Val(ss3(35)))

                    SQLSTR = SQLSTR & ",J0191 = " & (Val(ss3(36)))
                    SQLSTR = SQLSTR & ",J0192 = " & (Val(ss3(37)))
                    ' The last ss3 value is scaled by 10^8 in the same way as J0001. For example
                    ' 100000000 becomes 1.
                    SQLSTR = SQLSTR & ",J0193 = " & (Val(ss3(38)) / 100000000)

                    ' SEL is reset to 0 each time a record is written.
                    SQLSTR = SQLSTR & ",SEL = 0"
                    ' CDATE receives today's date as culture-formatted text inside quotes, and the
                    ' INSERT sets the same value.
                    SQLSTR = SQLSTR & ",CDATE = '" & Date.Today & "'"
                    SQLSTR = SQLSTR & " WHERE "
                    ' The key is the only match condition, so at most the records that share this
                    ' exact text key are overwritten.
                    SQLSTR = SQLSTR & "CHKKEY = '" & 発生キー.Replace("'", "''") & "'"

                    ' A result of zero or less from ExecuteSql5 is taken to mean that no record
                    ' has this key yet, and only then is the INSERT built and run. CInt fails on a
                    ' result that cannot be converted, and the Catch then wraps that error.
                    If CInt(dbj.ExecuteSql5(SQLSTR)) <= 0 Then
                        ' The UPDATE text is discarded, and the INSERT is built from scratch into
                        ' the same variable.
                        SQLSTR = ""
                        ' The INSERT has three parts that must stay in step when a column is added
                        ' or removed: this column list, the matching values list, and the UPDATE
                        ' above. The values are positional, so a missing or extra entry shifts
                        ' every later value into the wrong column or changes the count.
                        SQLSTR = SQLSTR & "Insert Into JISY0923"
                        SQLSTR = SQLSTR & "  ("
                        SQLSTR = SQLSTR & "NENDO"
                        SQLSTR = SQLSTR & ",TUKI"
                        SQLSTR = SQLSTR & ",TCD"
                        SQLSTR = SQLSTR & ",HCD"
                        SQLSTR = SQLSTR & ",DIV"
                        SQLSTR = SQLSTR & ",CHKKEY"

                        ' The INSERT lists its columns in the same order as the UPDATE's SET list,
                        ' from J0001 through J0193 and then SEL and CDATE.
                        SQLSTR = SQLSTR & ",J0001"

                        SQLSTR = SQLSTR & ",J0011"
                        SQLSTR = SQLSTR & ",J0012"
                        SQLSTR = SQLSTR & ",J0013"
                        SQLSTR = SQLSTR & ",J0015"
                        SQLSTR = SQLSTR & ",J0016"
                        SQLSTR = SQLSTR & ",J0017"
                        SQLSTR = SQLSTR & ",J0018"
                        SQLSTR = SQLSTR & ",J0019"

                        SQLSTR = SQLSTR & ",J0021"
                        SQLSTR = SQLSTR & ",J0022"
                        SQLSTR = SQLSTR & ",J0023"
                        SQLSTR = SQLSTR & ",J0025"
                        SQLSTR = SQLSTR & ",J0026"
                        SQLSTR = SQLSTR & ",J0027"
                        SQLSTR = SQLSTR & ",J0028"
                        SQLSTR = SQLSTR & ",J0029"

                        SQLSTR = SQLSTR & ",J0031"
                        SQLSTR = SQLSTR & ",J0032"
                        SQLSTR = SQLSTR & ",J0033"
                        SQLSTR = SQLSTR & ",J0035"
                        SQLSTR = SQLSTR & ",J0036"
                        SQLSTR = SQLSTR & ",J0037"
                        SQLSTR = SQLSTR & ",J0038"
                        SQLSTR = SQLSTR & ",J0039"

                        SQLSTR = SQLSTR & ",J0041"
                        SQLSTR = SQLSTR & ",J0042"
                        SQLSTR = SQLSTR & ",J0043"
                        SQLSTR = SQLSTR & ",J0045"
                        SQLSTR = SQLSTR & ",J0046"
                        SQLSTR = SQLSTR & ",J0047"
                        SQLSTR = SQLSTR & ",J0048"
                        SQLSTR = SQLSTR & ",J0049"

                        SQLSTR = SQLSTR & ",J0051"
                        SQLSTR = SQLSTR & ",J0052"
                        SQLSTR = SQLSTR & ",J0053"
                        SQLSTR = SQLSTR & ",J0055"
                        SQLSTR = SQLSTR & ",J0056"
                        SQLSTR = SQLSTR & ",J0057"
                        SQLSTR = SQLSTR & ",J0058"
                        SQLSTR = SQLSTR & ",J0059"

                        SQLSTR = SQLSTR & ",J0061"
                        SQLSTR = SQLSTR & ",J0062"

                        'ワーク1
                        SQLSTR = SQLSTR & ",J0071"
                        SQLSTR = SQLSTR & ",J0072"
                        SQLSTR = SQLSTR & ",J0073"
                        SQLSTR = SQLSTR & ",J0075"
                        SQLSTR = SQLSTR & ",J0076"
                        SQLSTR = SQLSTR & ",J0078"
                        SQLSTR = SQLSTR & ",J0079"

                        SQLSTR = SQLSTR & ",J0081"
                        SQLSTR = SQLSTR & ",J0082"
                        SQLSTR = SQLSTR & ",J0083"
                        SQLSTR = SQLSTR & ",J0085"
                        SQLSTR = SQLSTR & ",J0086"

                        SQLSTR = SQLSTR & ",J0088"
                        SQLSTR = SQLSTR & ",J0089"
                        SQLSTR = SQLSTR & ",J0091"
                        SQLSTR = SQLSTR & ",J0092"
                        SQLSTR = SQLSTR & ",J0093"
                        SQLSTR = SQLSTR & ",J0095"
                        SQLSTR = SQLSTR & ",J0096"
                        SQLSTR = SQLSTR & ",J0098"
                        SQLSTR = SQLSTR & ",J0099"

                        SQLSTR = SQLSTR & ",J0101"
                        SQLSTR = SQLSTR & ",J0102"
                        SQLSTR = SQLSTR & ",J0103"
                        SQLSTR = SQLSTR & ",J0105"
                        SQLSTR = SQLSTR & ",J0106"

                        SQLSTR = SQLSTR & ",J0108"
                        SQLSTR = SQLSTR & ",J0109"

                        SQLSTR = SQLSTR & ",J0111"
                        SQLSTR = SQLSTR & ",J0112"
                        SQLSTR = SQLSTR & ",J0113"
                        SQLSTR = SQLSTR & ",J0115"
                        SQLSTR = SQLSTR & ",J0116"

                        SQLSTR = SQLSTR & ",J0118"
                        SQLSTR = SQLSTR & ",J0119"

                        SQLSTR = SQLSTR & ",J0121"
                        SQLSTR = SQLSTR & ",J0122"

                        'ワーク2
                        SQLSTR = SQLSTR & ",J0131"
                        SQLSTR = SQLSTR & ",J0132"
                        SQLSTR = SQLSTR & ",J0133"
                        SQLSTR = SQLSTR & ",J0135"
                        SQLSTR = SQLSTR & ",J0136"

                        SQLSTR = SQLSTR & ",J0137"
                        SQLSTR = SQLSTR & ",J0138"
                        SQLSTR = SQLSTR & ",J0139"

                        SQLSTR = SQLSTR & ",J0141"
                        SQLSTR = SQLSTR & ",J0142"

                        SQLSTR = SQLSTR & ",J0143"
                        SQLSTR = SQLSTR & ",J0145"
                        SQLSTR = SQLSTR & ",J0146"
                        SQLSTR = SQLSTR & ",J0147"
                        SQLSTR = SQLSTR & ",J0148"

                        SQLSTR = SQLSTR & ",J0149"
                        SQLSTR = SQLSTR & ",J0151"
                        SQLSTR = SQLSTR & ",J0152"

                        SQLSTR = SQLSTR & ",J0161"
                        SQLSTR = SQLSTR & ",J0162"
                        SQLSTR = SQLSTR & ",J0163"
                        SQLSTR = SQLSTR & ",J0165"
                        SQLSTR = SQLSTR & ",J0166"

                        SQLSTR = SQLSTR & ",J0167"
                        SQLSTR = SQLSTR & ",J0168"
                        SQLSTR = SQLSTR & ",J0169"

                        SQLSTR = SQLSTR & ",J0171"
                        SQLSTR = SQLSTR & ",J0172"
                        SQLSTR = SQLSTR & ",J0173"
                        SQLSTR = SQLSTR & ",J0175"
                        SQLSTR = SQLSTR & ",J0176"

                        SQLSTR = SQLSTR & ",J0177"
                        SQLSTR = SQLSTR & ",J0178"
                        SQLSTR = SQLSTR & ",J0179"

                        SQLSTR = SQLSTR & ",J0181"
                        SQLSTR = SQLSTR & ",J0182"

                        SQLSTR = SQLSTR & ",J0191"
                        SQLSTR = SQLSTR & ",J0192"
                        SQLSTR = SQLSTR & ",J0193"

                        ' SEL and CDATE come last in the column list, matching the "0" and the
                        ' today date at the end of the values list.
                        SQLSTR = SQLSTR & ",SEL"
                        SQLSTR = SQLSTR & ",CDATE"

                        ' The values from here on follow the column list one for one. For example
                        ' the sixth value, the key, lines up with CHKKEY.
                        SQLSTR = SQLSTR & ") Values  ("
                        ' NENDO gets the same quoted bDATE text that the UPDATE uses.
                        SQLSTR = SQLSTR & " '" & bDATE & "'"
                        ' TUKI is null here as well, matching the UPDATE.
                        SQLSTR = SQLSTR & ", " & "null"
                        ' The parameter is read again directly. It is the same value that was
                        ' copied into 都道府県, so TCD matches the UPDATE.
                        SQLSTR = SQLSTR & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' The padded text is written without quotes, so the number stored in HCD
                        ' is the same as in the UPDATE.
                        SQLSTR = SQLSTR & "," & Val(JISYFDW2(2, ff)).ToString("000")
                        SQLSTR = SQLSTR & "," & "00"
                        SQLSTR = SQLSTR & ",'" & 発生キー.Replace("'", "''") & "'"

                        ' The first value is again scaled by 10^8, as in the UPDATE, so an
                        ' inserted record and an updated record hold the same J0001 for the same
                        ' input.
                        SQLSTR = SQLSTR & "," & (Val(ss1(0)) / 100000000)

                        SQLSTR = SQLSTR & "," & (Val(ss1(1)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(2)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(3)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(4)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(5)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(6)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(7)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(8)))

                        SQLSTR = SQLSTR & "," & (Val(ss1(9)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(10)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(11)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(12)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(13)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(14)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(15)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(16)))

                        SQLSTR = SQLSTR & "," & (Val(ss1(17)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(18)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(19)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(20)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(21)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(22)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(23)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(24)))

                        SQLSTR = SQLSTR & "," & (Val(ss1(25)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(26)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(27)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(28)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(29)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(30)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(31)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(32)))

                        SQLSTR = SQLSTR & "," & (Val(ss1(33)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(34)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(35)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(36)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(37)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(38)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(39)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(40)))

                        SQLSTR = SQLSTR & "," & (Val(ss1(41)))
                        SQLSTR = SQLSTR & "," & (Val(ss1(42)))

                        'ワーク1
                        SQLSTR = SQLSTR & "," & (Val(ss2(0)))
                        ' The ss2 values follow in index order, 0 through 36, lining up with the
                        ' 37 ワーク1 columns listed above.
                        SQLSTR = SQLSTR & "," & (Val(ss2(1)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(2)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(3)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(4)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(5)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(6)))

                        SQLSTR = SQLSTR & "," & (Val(ss2(7)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(8)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(9)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(10)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(11)))

                        SQLSTR = SQLSTR & "," & (Val(ss2(12)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(13)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(14)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(15)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(16)))

                        SQLSTR = SQLSTR & "," & (Val(ss2(17)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(18)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(19)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(20)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(21)))

                        SQLSTR = SQLSTR & "," & (Val(ss2(22)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(23)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(24)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(25)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(26)))

                        SQLSTR = SQLSTR & "," & (Val(ss2(27)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(28)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(29)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(30)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(31)))

                        SQLSTR = SQLSTR & "," & (Val(ss2(32)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(33)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(34)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(35)))
                        SQLSTR = SQLSTR & "," & (Val(ss2(36)))

                        'ワーク2
                        SQLSTR = SQLSTR & "," & (Val(ss3(0)))
                        ' The ss3 values follow in index order, 0 through 38, lining up with the
                        ' 39 ワーク2 columns listed above.
                        SQLSTR = SQLSTR & "," & (Val(ss3(1)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(2)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(3)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(4)))

                        SQLSTR = SQLSTR & "," & (Val(ss3(5)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(6)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(7)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(8)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(9)))

                        SQLSTR = SQLSTR & "," & (Val(ss3(10)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(11)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(12)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(13)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(14)))

                        SQLSTR = SQLSTR & "," & (Val(ss3(15)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(16)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(17)))

                        SQLSTR = SQLSTR & "," & (Val(ss3(18)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(19)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(20)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(21)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(22)))

                        SQLSTR = SQLSTR & "," & (Val(ss3(23)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(24)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(25)))

                        SQLSTR = SQLSTR & "," & (Val(ss3(26)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(27)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(28)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(29)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(30)))

                        SQLSTR = SQLSTR & "," & (Val(ss3(31)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(32)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(33)))

                        SQLSTR = SQLSTR & "," & (Val(ss3(34)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(35)))

                        SQLSTR = SQLSTR & "," & (Val(ss3(36)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(37)))
                        SQLSTR = SQLSTR & "," & (Val(ss3(38)) / 100000000)

                        ' SEL starts at 0 for a new record, the same value the UPDATE writes.
                        SQLSTR = SQLSTR & "," & "0"
                        ' CDATE gets today's date in quotes, as in the UPDATE.
                        SQLSTR = SQLSTR & ", '" & Date.Today & "'"
                        ' The closing parenthesis ends the values list. The number of values must
                        ' equal the number of columns listed, or the database rejects the
                        ' statement.
                        SQLSTR = SQLSTR & ")"

                        ' The INSERT runs for this row, and the loop then continues with the next
                        ' row.
                        If CInt(dbj.ExecuteSql5(SQLSTR)) <= 0 Then
                        End If
                    End If

                End If

            Next ff

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception. The first failing row stops the loop, and this method does not
            ' undo the rows already written.
            Throw New Exception("DJIY07024 " & ex.Message, ex)
        End Try

        ' True is reached only when the loop ends, either at the first row with an empty column 0
        ' or at the end of the array, without an exception.
        DJIY07024 = True
    End Function

End Class
