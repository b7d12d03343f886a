' Converts rows of the work array JISYFDW2 that belong to form Y07036 into rows of table JISY0833,
' one output row for each qualifying record-01 row whose year falls in a given range. For each
' such row it takes values from the row itself and from the REC 02 and REC 03 rows that share its
' year, prefecture field and insurer code, fetched through ワーク参照1. It builds a key, tries an
' UPDATE on that key and falls back to an INSERT when ExecuteSql5 reports nothing updated.
' JISYFDW2 and dbj are not parameters, so JISYFDW2 has to be filled before the call. Errors come
' back as a wrapped exception rather than as a False result.
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 are inclusive bounds, compared as text with the year date built from each
    ''' row. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ supplies the prefecture part of the key and the TCD value that is
    ''' written, in place of field 1 of the row. The function returns False only when JISYFDW2 is
    ''' Nothing and True when the loop runs to its end; any other failure is raised as an exception.
    ''' </summary>
    Public Function DJIY07036(ByVal g開始年度 As String, ByVal g終了年度 As String,
                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result starts as False so that the early exit below reports False; only the last
        ' statement of the function sets it to True.
        DJIY07036 = False

        ' Parsing, lookups and database writes all run inside this one Try, so a failure on any
        ' row ends the whole run as a single wrapped exception. Rows already written on earlier
        ' iterations stay written, because this method opens no transaction of its own.
        Try

            ' With no array there is nothing to convert, and the caller sees False instead of an
            ' exception.
            If JISYFDW2 Is Nothing = True Then
                DJIY07036 = False
                Exit Function
            End If

            ' This holds one statement at a time and is rebuilt from scratch for every UPDATE and
            ' INSERT.
            Dim SQLtxt As String = ""

            ' The array is read column-wise: the first index is the field number and the second
            ' index is the row. GetLength(1) is therefore the row count, and field 0 holds the
            ' year.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' Rows must be packed from index 0. The first row whose year field is Nothing or
                ' empty ends the whole loop, so no row after that gap is processed, even one that
                ' holds data.
                If JISYFDW2(0, i) Is Nothing = True Then Exit For
                If JISYFDW2(0, i) = "" Then Exit For

                '合計
                Dim GK() As String = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i),
                                      JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i),
                                      JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i),
                                      JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i),
                                      JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i),
                                      JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i),
                                      JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i),
                                      JISYFDW2(36, i), JISYFDW2(37, i), JISYFDW2(38, i), JISYFDW2(39, i),
                                      JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i),
                                      JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i),
                                      JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i),
                                      JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i),
                                      JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i),
                                      JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i),
                                      JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i),
                                      JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i),
                                      JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i),
                                      JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i),
                                      JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i),
                                      JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}

                '-----------------------------------
                '年月 (西暦：yyyy/MM/dd)
                '-----------------------------------
                Dim wYYYYMM As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") &
                                        "0101"
                ' Field 0 is a year offset from 2000. For example, "19" gives Val 19 + 2000 =
                ' 2019, then "20190101", and the parse reads "2019/01/01". The Date is stored in a
                ' String, so its text follows the current culture's date format. That text is
                ' written to NENDO and compared with the range parameters.
                Dim wYYYYMM2 As String = Date.Parse(wYYYYMM.Substring(0, 4) & "/" &
                                                    wYYYYMM.Substring(4, 2) & "/" &
                                                    wYYYYMM.Substring(6, 2))

                '-----------------------------------
                'シートキー
                '-----------------------------------
                Dim w都道府県コード, w支所コード As String

                ' Only rows of form Y07036 with record type "01" start an output row. Rows of type
                ' 02 and 03 fail this test on their own turn of the loop and are read through
                ' ワーク参照1 instead. The range test compares two strings, so the bound parameters
                ' must use the same date text form as wYYYYMM2 for the order to hold; both ends
                ' are inclusive.
                If JISYFDW2(7, i) = "Y07036" And
                   JISYFDW2(3, i) = "01" And
                   wYYYYMM2 >= g開始年度 And
                   wYYYYMM2 <= g終了年度 Then
                    ' The prefecture comes from the parameter, not from the row, and the branch is
                    ' fixed at "00". Every qualifying row with the same year and insurer code
                    ' therefore gets the same key, and a later one overwrites an earlier one
                    ' through the UPDATE below.
                    w都道府県コード = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    w支所コード = "00"
                    ' Key layout is year, six zeros, the prefecture parameter, the insurer code
                    ' from field 2 as three digits, and a two-digit branch. For example, year
                    ' 2019, prefecture "13" and insurer "123" give "20190000001312300". The
                    ' prefecture part comes from the parameter, not from field 1 of the row.
                    Dim wsheetkey As String = Date.Parse(wYYYYMM2).ToString("yyyy") &
                                              "000000" &
                                              w都道府県コード &
                                              Val(JISYFDW2(2, i)).ToString("000") &
                                              Integer.Parse(w支所コード).ToString("00")
                    '------------------------------------------------------
                    '保険者　が　存在　するか？
                    '------------------------------------------------------
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then

                        '前期高齢者給付費明細書(様式第二号の六)
                        '特定診療費(様式第二号の七)
                        Dim w() As String
                        ' This fetches the DATA values of the REC 02 row with the same year, field
                        ' 1 and insurer code as the current row, passing i + 1, the index just
                        ' past the current row. Note that this filter uses field 1 of the row,
                        ' while the TCD written to the table comes from the parameter. The result
                        ' is indexed up to w(36) below, so an absent or shorter array raises an
                        ' exception that ends the method through the Catch.
                        w = ワーク参照1("JISYFDW2",
                                     "DATA[]",
                                     "様式=" & "Y07036" & " AND " &
                                     "REC=" & "02" & " AND " &
                                     "NENDO=" & JISYFDW2(0, i) & " AND " &
                                     "TCD=" & JISYFDW2(1, i) & " AND " &
                                     "HCD=" & JISYFDW2(2, i),
                                     i + 1)
                        Dim w2() As String
                        ' This is the same lookup for the REC 03 row. Its result is indexed up to
                        ' w2(38), the last value, which is scaled into J0193.
                        w2 = ワーク参照1("JISYFDW2",
                                     "DATA[]",
                                     "様式=" & "Y07036" & " AND " &
                                     "REC=" & "03" & " AND " &
                                     "NENDO=" & JISYFDW2(0, i) & " AND " &
                                     "TCD=" & JISYFDW2(1, i) & " AND " &
                                     "HCD=" & JISYFDW2(2, i),
                                     i + 1)

                        ' Integer.Parse drops leading zeros, so "01" becomes "1", and the value is
                        ' written unquoted as a number. A non-numeric prefecture parameter throws
                        ' here and aborts the run.
                        Dim wTCD As String = Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                        ' The key is turned into a quoted SQL string literal, with any embedded
                        ' single quote doubled. The same literal is used in the SET list, the
                        ' WHERE clause and the INSERT, so a later run finds and updates the same
                        ' row.
                        Dim wCHKKEY As String = "'" & wsheetkey.Replace("'", "''") & "'"

                        SQLtxt = ""
                        ' The UPDATE sets every data column, with exactly the values the INSERT
                        ' below would use. Running the conversion twice therefore leaves one row
                        ' per key holding the latest values.
                        SQLtxt += "UPDATE JISY0833"
                        SQLtxt += "   SET "
                        SQLtxt += "NENDO = '" & wYYYYMM2 & "'"
                        ' This form has no month, so TUKI is always cleared to null.
                        SQLtxt += ",TUKI = null"

                        ' TCD is the leading-zero-free form of the parameter, for example 1 rather
                        ' than "01".
                        SQLtxt += ",TCD = " & wTCD
                        ' Val followed by the "000" format gives text such as "007". Because it is
                        ' written without quotes, SQL reads it as the number 7. Val yields 0 for a
                        ' blank field 2, which gives "000".
                        SQLtxt += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' DIV is written as the unquoted literal 00, which SQL reads as the number
                        ' 0, matching the fixed branch "00" in the key.
                        SQLtxt += ",DIV = 00"
                        ' CHKKEY is rewritten with the same value it is matched on in the WHERE
                        ' clause, so the row keeps its key.
                        SQLtxt += ",CHKKEY = " & wCHKKEY


                        ' Only J0001 and J0193 are scaled: they are divided by 10^8, so
                        ' "250000000" is stored as 2.5. Val reads the leading number of the text
                        ' and gives 0 for empty or non-numeric fields, so blank amounts are stored
                        ' as 0 instead of failing.
                        SQLtxt += ",J0001 = " & Val(GK(0)) / (10 ^ 8)
                        ' GK(k) is field 8 + k of the current row, and columns are filled by
                        ' position. GK(1) goes to J0011 and so on up to GK(42), which goes to
                        ' J0062. The column names skip numbers such as J0014 and J0020, so the
                        ' index of a column cannot be worked out from its name.
                        SQLtxt += ",J0011 = " & Val(GK(1))
                        SQLtxt += ",J0012 = " & Val(GK(2))
                        SQLtxt += ",J0013 = " & Val(GK(3))
                        SQLtxt += ",J0015 = " & Val(GK(4))
                        SQLtxt += ",J0016 = " & Val(GK(5))
                        SQLtxt += ",J0017 = " & Val(GK(6))
                        SQLtxt += ",J0018 = " & Val(GK(7))
                        SQLtxt += ",J0019 = " & Val(GK(8))
                        SQLtxt += ",J0021 = " & Val(GK(9))
                        SQLtxt += ",J0022 = " & Val(GK(10))
                        SQLtxt += ",J0023 = " & Val(GK(11))
                        SQLtxt += ",J0025 = " & Val(GK(12))
                        SQLtxt += ",J0026 = " & Val(GK(13))
                        SQLtxt += ",J0027 = " & Val(GK(14))
                        SQLtxt += ",J0028 = " & Val(GK(15))
                        SQLtxt += ",J0029 = " & Val(GK(16))
                        SQLtxt += ",J0031 = " & Val(GK(17))
                        SQLtxt += ",J0032 = " & Val(GK(18))
                        SQLtxt += ",J0033 = " & Val(GK(19))
                        SQLtxt += ",J0035 = " & Val(GK(20))
                        SQLtxt += ",J0036 = " & Val(GK(21))
                        SQLtxt += ",J0037 = " & Val(GK(22))
                        SQLtxt += ",J0038 = " & Val(GK(23))
                        SQLtxt += ",J0039 = " & Val(GK(24))
                        SQLtxt += ",J0041 = " & Val(GK(25))
                        SQLtxt += ",J0042 = " & Val(GK(26))
                        SQLtxt += ",J0043 = " & Val(GK(27))
                        SQLtxt += ",J0045 = " & Val(GK(28))
                        SQLtxt += ",J0046 = " & Val(GK(29))
                        SQLtxt += ",J0047 = " & Val(GK(30))
                        SQLtxt += ",J0048 = " & Val(GK(31))
                        SQLtxt += ",J0049 = " & Val(GK(32))
                        SQLtxt += ",J0051 = " & Val(GK(33))
                        SQLtxt += ",J0052 = " & Val(GK(34))

                        ' This continues the positional run: GK(35) through GK(42) go to J0053
                        ' through J0062.
                        SQLtxt += ",J0053 = " & Val(GK(35))
                        SQLtxt += ",J0055 = " & Val(GK(36))
                        SQLtxt += ",J0056 = " & Val(GK(37))
                        SQLtxt += ",J0057 = " & Val(GK(38))
                        SQLtxt += ",J0058 = " & Val(GK(39))
                        SQLtxt += ",J0059 = " & Val(GK(40))
                        SQLtxt += ",J0061 = " & Val(GK(41))
                        SQLtxt += ",J0062 = " & Val(GK(42))
                        ' From here, w(0) through w(36), taken from the REC 02 row, fill J0071
                        ' through J0122 in order. The names skip J0074, J0077 and others, so the
                        ' mapping again follows position only.
                        SQLtxt += ",J0071 = " & Val(w(0))
                        SQLtxt += ",J0072 = " & Val(w(1))
                        SQLtxt += ",J0073 = " & Val(w(2))
                        SQLtxt += ",J0075 = " & Val(w(3))
                        SQLtxt += ",J0076 = " & Val(w(4))

                        SQLtxt += ",J0078 = " & Val(w(5))
                        SQLtxt += ",J0079 = " & Val(w(6))
                        SQLtxt += ",J0081 = " & Val(w(7))
                        SQLtxt += ",J0082 = " & Val(w(8))
                        SQLtxt += ",J0083 = " & Val(w(9))
                        SQLtxt += ",J0085 = " & Val(w(10))
                        SQLtxt += ",J0086 = " & Val(w(11))
                        SQLtxt += ",J0088 = " & Val(w(12))
                        SQLtxt += ",J0089 = " & Val(w(13))
                        SQLtxt += ",J0091 = " & Val(w(14))
                        SQLtxt += ",J0092 = " & Val(w(15))
                        SQLtxt += ",J0093 = " & Val(w(16))
                        SQLtxt += ",J0095 = " & Val(w(17))
                        SQLtxt += ",J0096 = " & Val(w(18))
                        SQLtxt += ",J0098 = " & Val(w(19))
                        SQLtxt += ",J0099 = " & Val(w(20))
                        SQLtxt += ",J0101 = " & Val(w(21))
                        SQLtxt += ",J0102 = " & Val(w(22))
                        SQLtxt += ",J0103 = " & Val(w(23))
                        SQLtxt += ",J0105 = " & Val(w(24))
                        SQLtxt += ",J0106 = " & Val(w(25))
                        SQLtxt += ",J0108 = " & Val(w(26))
                        SQLtxt += ",J0109 = " & Val(w(27))
                        SQLtxt += ",J0111 = " & Val(w(28))
                        SQLtxt += ",J0112 = " & Val(w(29))
                        SQLtxt += ",J0113 = " & Val(w(30))
                        SQLtxt += ",J0115 = " & Val(w(31))
                        SQLtxt += ",J0116 = " & Val(w(32))
                        SQLtxt += ",J0118 = " & Val(w(33))
                        SQLtxt += ",J0119 = " & Val(w(34))
                        SQLtxt += ",J0121 = " & Val(w(35))
                        SQLtxt += ",J0122 = " & Val(w(36))
                        ' From here, w2(0) through w2(38), taken from the REC 03 row, fill J0131
                        ' through J0193 in order, including the gaps from J0152 to J0161 and from
                        ' J0182 to J0191.
                        SQLtxt += ",J0131 = " & Val(w2(0))
                        SQLtxt += ",J0132 = " & Val(w2(1))
                        SQLtxt += ",J0133 = " & Val(w2(2))
                        SQLtxt += ",J0135 = " & Val(w2(3))
                        SQLtxt += ",J0136 = " & Val(w2(4))
                        SQLtxt += ",J0137 = " & Val(w2(5))
                        SQLtxt += ",J0138 = " & Val(w2(6))
                        SQLtxt += ",J0139 = " & Val(w2(7))
                        SQLtxt += ",J0141 = " & Val(w2(8))
                        SQLtxt += ",J0142 = " & Val(w2(9))
                        SQLtxt += ",J0143 = " & Val(w2(10))
                        SQLtxt += ",J0145 = " & Val(w2(11))
                        SQLtxt += ",J0146 = " & Val(w2(12))
                        SQLtxt += ",J0147 = " & Val(w2(13))
                        SQLtxt += ",J0148 = " & Val(w2(14))
                        SQLtxt += ",J0149 = " & Val(w2(15))
                        SQLtxt += ",J0151 = " & Val(w2(16))
                        SQLtxt += ",J0152 = " & Val(w2(17))
                        SQLtxt += ",J0161 = " & Val(w2(18))
                        SQLtxt += ",J0162 = " & Val(w2(19))
                        SQLtxt += ",J0163 = " & Val(w2(20))
                        SQLtxt += ",J0165 = " & Val(w2(21))
                        SQLtxt += ",J0166 = " & Val(w2(22))
                        SQLtxt += ",J0167 = " & Val(w2(23))
                        SQLtxt += ",J0168 = " & Val(w2(24))
                        SQLtxt += ",J0169 = " & Val(w2(25))
                        SQLtxt += ",J0171 = " & Val(w2(26))
                        SQLtxt += ",J0172 = " & Val(w2(27))
                        SQLtxt += ",J0173 = " & Val(w2(28))
                        SQLtxt += ",J0175 = " & Val(w2(29))
                        SQLtxt += ",J0176 = " & Val(w2(30))
                        SQLtxt += ",J0177 = " & Val(w2(31))
                        SQLtxt += ",J0178 = " & Val(w2(32))
                        SQLtxt += ",J0179 = " & Val(w2(33))
                        SQLtxt += ",J0181 = " & Val(w2(34))
                        SQLtxt += ",J0182 = " & Val(w2(35))
                        SQLtxt += ",J0191 = " & Val(w2(36))
                        SQLtxt += ",J0192 = " & Val(w2(37))
                        ' This is the second scaled column, with the same 10^8 division as J0001.
                        ' For example, a REC 03 value of "100000000" is stored as 1.
                        SQLtxt += ",J0193 = " & Val(w2(38)) / (10 ^ 8)

                        ' Every write, whether update or insert, leaves SEL at 0.
                        SQLtxt += ",SEL = 0"
                        ' Date.Today is turned into text implicitly, so the quoted literal follows
                        ' the current culture's date format, the same way NENDO does.
                        SQLtxt += ",CDATE = '" & Date.Today & "'"
                        SQLtxt += " WHERE "
                        ' The WHERE clause matches on CHKKEY alone, so every row carrying this key
                        ' receives the new values.
                        SQLtxt += "CHKKEY = " & wCHKKEY

                        ' When ExecuteSql5 returns zero or less for the UPDATE, the method treats
                        ' the key as absent and inserts a new row. Together the two statements
                        ' give an update-or-insert on CHKKEY, carried out as two separate
                        ' statements.
                        If dbj.ExecuteSql5(SQLtxt) <= 0 Then

                            ' The UPDATE text is discarded, and the INSERT is built fresh in the
                            ' same variable.
                            SQLtxt = ""
                            ' The column list here must match the value list that starts at the
                            ' Values clause, one entry for one entry. Adding or moving a column
                            ' means changing the UPDATE SET list, this list and the value list
                            ' together.
                            SQLtxt += "Insert Into JISY0833"
                            SQLtxt += "  ("
                            SQLtxt += "NENDO"
                            SQLtxt += ",TUKI"
                            SQLtxt += ",TCD"
                            SQLtxt += ",HCD"
                            SQLtxt += ",DIV"
                            SQLtxt += ",CHKKEY"

                            ' From here the data columns are listed in the same order as the SET
                            ' list above, beginning with the GK-fed run from J0001 to J0062.
                            SQLtxt += ",J0001"
                            SQLtxt += ",J0011"
                            SQLtxt += ",J0012"
                            SQLtxt += ",J0013"
                            SQLtxt += ",J0015"
                            SQLtxt += ",J0016"
                            SQLtxt += ",J0017"
                            SQLtxt += ",J0018"
                            SQLtxt += ",J0019"
                            SQLtxt += ",J0021"
                            SQLtxt += ",J0022"
                            SQLtxt += ",J0023"
                            SQLtxt += ",J0025"
                            SQLtxt += ",J0026"
                            SQLtxt += ",J0027"
                            SQLtxt += ",J0028"
                            SQLtxt += ",J0029"
                            SQLtxt += ",J0031"
                            SQLtxt += ",J0032"
                            SQLtxt += ",J0033"
                            SQLtxt += ",J0035"
                            SQLtxt += ",J0036"
                            SQLtxt += ",J0037"
                            SQLtxt += ",J0038"
                            SQLtxt += ",J0039"
                            SQLtxt += ",J0041"
                            SQLtxt += ",J0042"
                            SQLtxt += ",J0043"
                            SQLtxt += ",J0045"
                            SQLtxt += ",J0046"
                            SQLtxt += ",J0047"
                            SQLtxt += ",J0048"
                            SQLtxt += ",J0049"
                            SQLtxt += ",J0051"
                            SQLtxt += ",J0052"
                            SQLtxt += ",J0053"
                            SQLtxt += ",J0055"
                            SQLtxt += ",J0056"
                            SQLtxt += ",J0057"
                            SQLtxt += ",J0058"
                            SQLtxt += ",J0059"
                            SQLtxt += ",J0061"
                            SQLtxt += ",J0062"
                            ' This is the start of the columns fed from the REC 02 row, w(0)
                            ' through w(36).
                            SQLtxt += ",J0071"
                            SQLtxt += ",J0072"
                            SQLtxt += ",J0073"
                            SQLtxt += ",J0075"
                            SQLtxt += ",J0076"
                            SQLtxt += ",J0078"
                            SQLtxt += ",J0079"
                            SQLtxt += ",J0081"
                            SQLtxt += ",J0082"
                            SQLtxt += ",J0083"
                            SQLtxt += ",J0085"
                            SQLtxt += ",J0086"
                            SQLtxt += ",J0088"
                            SQLtxt += ",J0089"
                            SQLtxt += ",J0091"
                            SQLtxt += ",J0092"
                            SQLtxt += ",J0093"
                            SQLtxt += ",J0095"
                            SQLtxt += ",J0096"
                            SQLtxt += ",J0098"
                            SQLtxt += ",J0099"
                            SQLtxt += ",J0101"
                            SQLtxt += ",J0102"
                            SQLtxt += ",J0103"
                            SQLtxt += ",J0105"
                            SQLtxt += ",J0106"
                            SQLtxt += ",J0108"
                            SQLtxt += ",J0109"
                            SQLtxt += ",J0111"
                            SQLtxt += ",J0112"
                            SQLtxt += ",J0113"
                            SQLtxt += ",J0115"
                            SQLtxt += ",J0116"
                            SQLtxt += ",J0118"
                            SQLtxt += ",J0119"
                            SQLtxt += ",J0121"
                            SQLtxt += ",J0122"

                            ' This is the start of the columns fed from the REC 03 row, w2(0)
                            ' through w2(38).
                            SQLtxt += ",J0131"
                            SQLtxt += ",J0132"
                            SQLtxt += ",J0133"
                            SQLtxt += ",J0135"
                            SQLtxt += ",J0136"
                            SQLtxt += ",J0137"
                            SQLtxt += ",J0138"
                            SQLtxt += ",J0139"
                            SQLtxt += ",J0141"
                            SQLtxt += ",J0142"
                            SQLtxt += ",J0143"
                            SQLtxt += ",J0145"
                            SQLtxt += ",J0146"
                            SQLtxt += ",J0147"
                            SQLtxt += ",J0148"
                            SQLtxt += ",J0149"
                            SQLtxt += ",J0151"
                            SQLtxt += ",J0152"
                            SQLtxt += ",J0161"
                            SQLtxt += ",J0162"
                            SQLtxt += ",J0163"
                            SQLtxt += ",J0165"
                            SQLtxt += ",J0166"
                            SQLtxt += ",J0167"
                            SQLtxt += ",J0168"
                            SQLtxt += ",J0169"
                            SQLtxt += ",J0171"
                            SQLtxt += ",J0172"
                            SQLtxt += ",J0173"
                            SQLtxt += ",J0175"
                            SQLtxt += ",J0176"
                            SQLtxt += ",J0177"
                            SQLtxt += ",J0178"
                            SQLtxt += ",J0179"
                            SQLtxt += ",J0181"
                            SQLtxt += ",J0182"
                            SQLtxt += ",J0191"
                            SQLtxt += ",J0192"
                            SQLtxt += ",J0193"

                            ' SEL and CDATE come last, matching the final two entries of the value
                            ' list.
                            SQLtxt += ",SEL"
                            SQLtxt += ",CDATE"
                            SQLtxt += ") Values  ("
                            ' The values mirror the UPDATE SET list exactly. They start with the
                            ' culture-formatted year text for NENDO and null for TUKI.
                            SQLtxt += " '" & wYYYYMM2 & "'"
                            SQLtxt += ", null"

                            ' These are the same unquoted TCD, three-digit HCD, DIV 0 and quoted
                            ' key as in the UPDATE.
                            SQLtxt += "," & wTCD
                            SQLtxt += "," & Val(JISYFDW2(2, i)).ToString("000")
                            SQLtxt += "," & "00"
                            SQLtxt += "," & wCHKKEY

                            ' This is the first value fed from the row itself. GK(0) is again
                            ' divided by 10^8, so the inserted J0001 matches what an update would
                            ' store.
                            SQLtxt += "," & Val(GK(0)) / (10 ^ 8)
                            SQLtxt += "," & Val(GK(1))
                            SQLtxt += "," & Val(GK(2))
                            SQLtxt += "," & Val(GK(3))
                            SQLtxt += "," & Val(GK(4))
                            SQLtxt += "," & Val(GK(5))
                            SQLtxt += "," & Val(GK(6))
                            SQLtxt += "," & Val(GK(7))
                            SQLtxt += "," & Val(GK(8))
                            SQLtxt += "," & Val(GK(9))
                            SQLtxt += "," & Val(GK(10))
                            SQLtxt += "," & Val(GK(11))
                            SQLtxt += "," & Val(GK(12))
                            SQLtxt += "," & Val(GK(13))
                            SQLtxt += "," & Val(GK(14))
                            SQLtxt += "," & Val(GK(15))
                            SQLtxt += "," & Val(GK(16))
                            SQLtxt += "," & Val(GK(17))
                            SQLtxt += "," & Val(GK(18))
                            SQLtxt += "," & Val(GK(19))
                            SQLtxt += "," & Val(GK(20))
                            SQLtxt += "," & Val(GK(21))
                            SQLtxt += "," & Val(GK(22))
                            SQLtxt += "," & Val(GK(23))
                            SQLtxt += "," & Val(GK(24))
                            SQLtxt += "," & Val(GK(25))
                            SQLtxt += "," & Val(GK(26))
                            SQLtxt += "," & Val(GK(27))
                            SQLtxt += "," & Val(GK(28))
                            SQLtxt += "," & Val(GK(29))
                            SQLtxt += "," & Val(GK(30))
                            SQLtxt += "," & Val(GK(31))
                            SQLtxt += "," & Val(GK(32))
                            SQLtxt += "," & Val(GK(33))
                            SQLtxt += "," & Val(GK(34))

                            SQLtxt += "," & Val(GK(35))
                            SQLtxt += "," & Val(GK(36))
                            SQLtxt += "," & Val(GK(37))
                            SQLtxt += "," & Val(GK(38))
                            SQLtxt += "," & Val(GK(39))
                            SQLtxt += "," & Val(GK(40))
                            SQLtxt += "," & Val(GK(41))
                            SQLtxt += "," & Val(GK(42))
                            ' These are the REC 02 values, in the same order as columns J0071
                            ' through J0122.
                            SQLtxt += "," & Val(w(0))
                            SQLtxt += "," & Val(w(1))
                            SQLtxt += "," & Val(w(2))
                            SQLtxt += "," & Val(w(3))
                            SQLtxt += "," & Val(w(4))

                            SQLtxt += "," & Val(w(5))
                            SQLtxt += "," & Val(w(6))
                            SQLtxt += "," & Val(w(7))
                            SQLtxt += "," & Val(w(8))
                            SQLtxt += "," & Val(w(9))
                            SQLtxt += "," & Val(w(10))
                            SQLtxt += "," & Val(w(11))
                            SQLtxt += "," & Val(w(12))
                            SQLtxt += "," & Val(w(13))
                            SQLtxt += "," & Val(w(14))
                            SQLtxt += "," & Val(w(15))
                            SQLtxt += "," & Val(w(16))
                            SQLtxt += "," & Val(w(17))
                            SQLtxt += "," & Val(w(18))
                            SQLtxt += "," & Val(w(19))
                            SQLtxt += "," & Val(w(20))
                            SQLtxt += "," & Val(w(21))
                            SQLtxt += "," & Val(w(22))
                            SQLtxt += "," & Val(w(23))
                            SQLtxt += "," & Val(w(24))
                            SQLtxt += "," & Val(w(25))
                            SQLtxt += "," & Val(w(26))
                            SQLtxt += "," & Val(w(27))
                            SQLtxt += "," & Val(w(28))
                            SQLtxt += "," & Val(w(29))
                            SQLtxt += "," & Val(w(30))
                            SQLtxt += "," & Val(w(31))
                            SQLtxt += "," & Val(w(32))
                            SQLtxt += "," & Val(w(33))
                            SQLtxt += "," & Val(w(34))
                            SQLtxt += "," & Val(w(35))
                            SQLtxt += "," & Val(w(36))

                            ' These are the REC 03 values, in the same order as columns J0131
                            ' through J0193.
                            SQLtxt += "," & Val(w2(0))
                            SQLtxt += "," & Val(w2(1))
                            SQLtxt += "," & Val(w2(2))
                            SQLtxt += "," & Val(w2(3))
                            SQLtxt += "," & Val(w2(4))
                            SQLtxt += "," & Val(w2(5))
                            SQLtxt += "," & Val(w2(6))
                            SQLtxt += "," & Val(w2(7))
                            SQLtxt += "," & Val(w2(8))
                            SQLtxt += "," & Val(w2(9))
                            SQLtxt += "," & Val(w2(10))
                            SQLtxt += "," & Val(w2(11))
                            SQLtxt += "," & Val(w2(12))
                            SQLtxt += "," & Val(w2(13))
                            SQLtxt += "," & Val(w2(14))
                            SQLtxt += "," & Val(w2(15))
                            SQLtxt += "," & Val(w2(16))
                            SQLtxt += "," & Val(w2(17))
                            SQLtxt += "," & Val(w2(18))
                            SQLtxt += "," & Val(w2(19))
                            SQLtxt += "," & Val(w2(20))
                            SQLtxt += "," & Val(w2(21))
                            SQLtxt += "," & Val(w2(22))
                            SQLtxt += "," & Val(w2(23))
                            SQLtxt += "," & Val(w2(24))
                            SQLtxt += "," & Val(w2(25))
                            SQLtxt += "," & Val(w2(26))
                            SQLtxt += "," & Val(w2(27))
                            SQLtxt += "," & Val(w2(28))
                            SQLtxt += "," & Val(w2(29))
                            SQLtxt += "," & Val(w2(30))
                            SQLtxt += "," & Val(w2(31))
                            SQLtxt += "," & Val(w2(32))
                            SQLtxt += "," & Val(w2(33))
                            SQLtxt += "," & Val(w2(34))
                            SQLtxt += "," & Val(w2(35))
                            SQLtxt += "," & Val(w2(36))
                            SQLtxt += "," & Val(w2(37))
                            ' The last data value, J0193, is scaled by 10^8 exactly as in the
                            ' UPDATE.
                            SQLtxt += "," & Val(w2(38)) / (10 ^ 8)

                            ' SEL is inserted as 0, as the UPDATE sets it.
                            SQLtxt += "," & "0"
                            ' CDATE takes the same culture-formatted text of today's date as in
                            ' the UPDATE.
                            SQLtxt += ", '" & Date.Today & "'"

                            ' This closes the value list. It now holds as many entries as the
                            ' column list, which the database requires for the INSERT to be
                            ' accepted.
                            SQLtxt += ")"


                            Dim wRet As Integer = dbj.ExecuteSql5(SQLtxt)

                        End If
                    End If
                End If

            Next

        Catch ex As Exception
            ' The exception is rethrown with the method name prefixed to its message, and the
            ' original is kept as the inner exception. A bad row or a failed statement therefore
            ' never produces a False result; callers have to catch the exception.
            Throw New Exception("DJIY07036 " & ex.Message, ex)
        End Try

        ' True is reached whenever the loop ends without error, including when no row passed the
        ' form, record-type and year tests and nothing was written.
        DJIY07036 = True
    End Function

End Class
