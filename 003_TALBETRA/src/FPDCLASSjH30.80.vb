' Copies records from the two-dimensional work array JISYFDW2 into table JISY08K7, writing one
' table row per qualifying record. DJIY070111 walks the array's second dimension and keeps a
' record when its 様式 field matches, its field 3 is "01", its year falls in the given range and its
' field 2 passes the ワーク有 check against 保険者マスタ. For each kept record it gathers three more value
' sets with ワーク参照1 (REC 02, 03 and 04). It then runs an UPDATE keyed on KBN and CHKKEY, and runs
' an INSERT of the same values when the UPDATE reports no rows. JISYFDW2 and dbj must be ready
' before the call.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports TALBETRA.CmnMod
Imports TALBETRA.CmnCls
Imports System.Math
Imports System.Web

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once the loop has processed every record up to the first empty one, and returns
    ''' False only when JISYFDW2 is Nothing. g開始年度 and g終了年度 bound the year as text. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    ''' becomes TCD and part of the key. g様式 selects records and goes into the lookup filters. g区分
    ''' becomes KBN. A failure is rethrown, not turned into False.
    ''' </summary>
    Public Function DJIY070111(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean

        ' Default result; it becomes True only at the very end, so the early Exit Function below
        ' leaves it False.
        DJIY070111 = False

        ' Everything runs inside one Try, so an exception on any record stops the whole loop;
        ' records already written stay as they are.
        Try
            ' Without the work array there is nothing to read, so the function returns False
            ' before building any SQL or touching the database.
            If JISYFDW2 Is Nothing Then
                DJIY070111 = False
                Exit Function
            End If

            ' SQL is reused for the UPDATE and then the INSERT of each record, and is reset to
            ' empty before each statement is built.
            Dim SQL As String
            SQL = ""

            'データ取得処理
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' Records are read in index order and the first one whose field 0 is Nothing or
                ' empty ends the loop, so records placed after such a gap are never processed,
                ' even if they hold data.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                ' JISY collects fields 8 through 87 of record i, 80 values, so JISY(k) is field
                ' k+8; the statements below read JISY(0) to JISY(48) for J0001 to J0063.
                Dim JISY As String() = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}
                ' Field 0 is read as a year counted from 2000: Val("18") + 2000 = 2018, formatted
                ' "2018" and followed by "0101" to give "20180101". Non-numeric text makes Val
                ' return 0, which gives "20000101".
                Dim W_DATE As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The text is rebuilt as "2018/01/01" and parsed, but the result is stored in a
                ' String. NENDO therefore holds the date's text form under the current culture,
                ' not a Date. That text is what the range test compares and what the NENDO column
                ' receives.
                Dim NENDO As String = Date.Parse(W_DATE.Substring(0, 4) & "/" & W_DATE.Substring(4, 2) & "/" & W_DATE.Substring(6, 2))

                ' The range test compares strings, not dates, so g開始年度 and g終了年度 must be written
                ' in the same text form NENDO takes; both ends are inclusive. Field 7 must equal
                ' g様式 and field 3 must be "01". A record failing any test is skipped without
                ' notice.
                If JISYFDW2(7, i) = g様式 And JISYFDW2(3, i) = "01" And NENDO >= g開始年度 And NENDO <= g終了年度 Then

                    ' TCD is taken from the parameter, not from the record; the record's own field
                    ' 1 is used only inside the ワーク参照1 filters below.
                    Dim W_TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' DIV is fixed; in the key, Integer.Parse("00").ToString("00") turns it back
                    ' into "00", and the SQL writes the literal 00.
                    Dim W_DIV As String = "00"
                    ' W_KBN and g区分 hold the same value; the WHERE clause uses W_KBN, while the
                    ' SET and VALUES lists use g区分 directly.
                    Dim W_KBN As String = g区分

                    '年度+月）+TCD+HCD+DIV
                    Dim W_CHKKEY As String = Date.Parse(NENDO).ToString("yyyy") & "000000" & W_TCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(W_DIV).ToString("00")
                    ' The key above uses the year, then "000000", then the parameter TCD, column 2
                    ' as three digits and "00". For example, NENDO in 2018, TCD "13" and column 2
                    ' "005" give "20180000001300500", and "5" gives the same key.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then

                        ' This runs only when ワーク有 returns True for field 2 with 保険者マスタ, HCD and
                        ' SEL=1. Each lookup filters on g様式, a REC number and the raw text of
                        ' fields 0, 1 and 2 of this record, and passes i + 1 as its last argument.
                        ' JISY08K7 must hold at least 38 entries, because J0071 to J0123 read
                        ' indexes 0 to 37.
                        Dim JISY08K7 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' The REC=03 set; it must hold at least 41 entries, because J0131 to J0193
                        ' read indexes 0 to 40.
                        Dim JISY08K81 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' The REC=04 set; only JISY08K82(0) is used, and it must be at least 10
                        ' characters long, one per 入力フラグ column, or Substring throws and the catch
                        ' rethrows.
                        Dim JISY08K82 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        'ARR_INへのUPDATE
                        SQL = ""
                        ' The UPDATE comes first: any existing row whose KBN and CHKKEY match is
                        ' overwritten in every listed column. Rerunning for the same year, TCD and
                        ' HCD therefore replaces earlier values instead of adding a row.
                        SQL += "UPDATE JISY08K7"
                        SQL += "   SET "
                        ' NENDO is written quoted, as the culture-formatted date text built above.
                        SQL += "NENDO = '" & NENDO & "'"
                        SQL += ",TUKI = null"
                        ' TCD is written as a number: Val("13") gives 13 and Val("01") gives 1.
                        ' CHKKEY keeps the parameter text unchanged, so "01" yields TCD 1 but a
                        ' key containing "01".
                        SQL += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is zero-padded but unquoted, so field 2 "5" becomes the literal 005
                        ' in the SQL; text Val cannot read, such as "abc", gives 000.
                        SQL += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        SQL += ",DIV = 00"
                        ' Single quotes are doubled so the value stays inside its SQL string
                        ' literal; CHKKEY and both WHERE terms get the same treatment.
                        SQL += ",KBN = '" & Replace(g区分, "'", "''") & "'"
                        SQL += ",CHKKEY = '" & Replace(W_CHKKEY, "'", "''") & "'"
                        ' J0001 is divided by 10^8: a field 8 value of "250000000" is written as
                        ' 2.5. J0193 gets the same scaling. Every other value is written as Val
                        ' returns it, so blank or non-numeric text becomes 0.
                        SQL += ",J0001 = " & Val(JISY(0)) / 100000000
                        ' J0011 to J0063 take JISY(1) to JISY(48) in order; the column names skip
                        ' every number ending in 0, so index and name do not line up
                        ' arithmetically.
                        SQL += ",J0011 = " & Val(JISY(1))
                        SQL += ",J0012 = " & Val(JISY(2))
                        SQL += ",J0013 = " & Val(JISY(3))
                        SQL += ",J0014 = " & Val(JISY(4))
                        SQL += ",J0015 = " & Val(JISY(5))
                        SQL += ",J0016 = " & Val(JISY(6))
                        SQL += ",J0017 = " & Val(JISY(7))
                        SQL += ",J0018 = " & Val(JISY(8))
                        SQL += ",J0019 = " & Val(JISY(9))
                        SQL += ",J0021 = " & Val(JISY(10))
                        SQL += ",J0022 = " & Val(JISY(11))
                        SQL += ",J0023 = " & Val(JISY(12))
                        SQL += ",J0024 = " & Val(JISY(13))
                        SQL += ",J0025 = " & Val(JISY(14))
                        SQL += ",J0026 = " & Val(JISY(15))
                        SQL += ",J0027 = " & Val(JISY(16))
                        SQL += ",J0028 = " & Val(JISY(17))
                        SQL += ",J0029 = " & Val(JISY(18))
                        SQL += ",J0031 = " & Val(JISY(19))
                        SQL += ",J0032 = " & Val(JISY(20))
                        SQL += ",J0033 = " & Val(JISY(21))
                        SQL += ",J0034 = " & Val(JISY(22))
                        SQL += ",J0035 = " & Val(JISY(23))
                        SQL += ",J0036 = " & Val(JISY(24))
                        SQL += ",J0037 = " & Val(JISY(25))
                        SQL += ",J0038 = " & Val(JISY(26))
                        SQL += ",J0039 = " & Val(JISY(27))
                        SQL += ",J0041 = " & Val(JISY(28))
                        SQL += ",J0042 = " & Val(JISY(29))
                        SQL += ",J0043 = " & Val(JISY(30))
                        SQL += ",J0044 = " & Val(JISY(31))
                        SQL += ",J0045 = " & Val(JISY(32))
                        SQL += ",J0046 = " & Val(JISY(33))
                        SQL += ",J0047 = " & Val(JISY(34))
                        SQL += ",J0048 = " & Val(JISY(35))
                        SQL += ",J0049 = " & Val(JISY(36))
                        SQL += ",J0051 = " & Val(JISY(37))
                        SQL += ",J0052 = " & Val(JISY(38))
                        SQL += ",J0053 = " & Val(JISY(39))
                        SQL += ",J0054 = " & Val(JISY(40))
                        SQL += ",J0055 = " & Val(JISY(41))
                        SQL += ",J0056 = " & Val(JISY(42))
                        SQL += ",J0057 = " & Val(JISY(43))
                        SQL += ",J0058 = " & Val(JISY(44))
                        SQL += ",J0059 = " & Val(JISY(45))
                        SQL += ",J0061 = " & Val(JISY(46))
                        SQL += ",J0062 = " & Val(JISY(47))
                        SQL += ",J0063 = " & Val(JISY(48))
                        ' J0071 to J0123 take JISY08K7(0) to JISY08K7(37) in order. Within each
                        ' group of ten the names skip the endings 0, 4 and 7, for example J0073 is
                        ' followed by J0075.
                        SQL += ",J0071 = " & Val(JISY08K7(0))
                        SQL += ",J0072 = " & Val(JISY08K7(1))
                        SQL += ",J0073 = " & Val(JISY08K7(2))
                        SQL += ",J0075 = " & Val(JISY08K7(3))
                        SQL += ",J0076 = " & Val(JISY08K7(4))
                        SQL += ",J0078 = " & Val(JISY08K7(5))
                        SQL += ",J0079 = " & Val(JISY08K7(6))
                        SQL += ",J0081 = " & Val(JISY08K7(7))
                        SQL += ",J0082 = " & Val(JISY08K7(8))
                        SQL += ",J0083 = " & Val(JISY08K7(9))
                        SQL += ",J0085 = " & Val(JISY08K7(10))
                        SQL += ",J0086 = " & Val(JISY08K7(11))
                        SQL += ",J0088 = " & Val(JISY08K7(12))
                        SQL += ",J0089 = " & Val(JISY08K7(13))
                        SQL += ",J0091 = " & Val(JISY08K7(14))
                        SQL += ",J0092 = " & Val(JISY08K7(15))
                        SQL += ",J0093 = " & Val(JISY08K7(16))
                        SQL += ",J0095 = " & Val(JISY08K7(17))
                        SQL += ",J0096 = " & Val(JISY08K7(18))
                        SQL += ",J0098 = " & Val(JISY08K7(19))
                        SQL += ",J0099 = " & Val(JISY08K7(20))
                        SQL += ",J0101 = " & Val(JISY08K7(21))
                        SQL += ",J0102 = " & Val(JISY08K7(22))
                        SQL += ",J0103 = " & Val(JISY08K7(23))
                        SQL += ",J0105 = " & Val(JISY08K7(24))
                        SQL += ",J0106 = " & Val(JISY08K7(25))
                        SQL += ",J0108 = " & Val(JISY08K7(26))
                        SQL += ",J0109 = " & Val(JISY08K7(27))
                        SQL += ",J0111 = " & Val(JISY08K7(28))
                        SQL += ",J0112 = " & Val(JISY08K7(29))
                        SQL += ",J0113 = " & Val(JISY08K7(30))
                        SQL += ",J0115 = " & Val(JISY08K7(31))
                        SQL += ",J0116 = " & Val(JISY08K7(32))
                        SQL += ",J0118 = " & Val(JISY08K7(33))
                        SQL += ",J0119 = " & Val(JISY08K7(34))
                        SQL += ",J0121 = " & Val(JISY08K7(35))
                        SQL += ",J0122 = " & Val(JISY08K7(36))
                        SQL += ",J0123 = " & Val(JISY08K7(37))
                        ' J0131 to J0193 take JISY08K81(0) to JISY08K81(40) in order. The names
                        ' have uneven gaps (J0152 is followed by J0161 and J0182 by J0191), so
                        ' when editing, check the index-to-name pairing line by line.
                        SQL += ",J0131 = " & Val(JISY08K81(0))
                        SQL += ",J0132 = " & Val(JISY08K81(1))
                        SQL += ",J0133 = " & Val(JISY08K81(2))
                        SQL += ",J0134 = " & Val(JISY08K81(3))
                        SQL += ",J0135 = " & Val(JISY08K81(4))
                        SQL += ",J0136 = " & Val(JISY08K81(5))
                        SQL += ",J0137 = " & Val(JISY08K81(6))
                        SQL += ",J0138 = " & Val(JISY08K81(7))
                        SQL += ",J0139 = " & Val(JISY08K81(8))
                        SQL += ",J0141 = " & Val(JISY08K81(9))
                        SQL += ",J0142 = " & Val(JISY08K81(10))
                        SQL += ",J0143 = " & Val(JISY08K81(11))
                        SQL += ",J0144 = " & Val(JISY08K81(12))
                        SQL += ",J0145 = " & Val(JISY08K81(13))
                        SQL += ",J0146 = " & Val(JISY08K81(14))
                        SQL += ",J0147 = " & Val(JISY08K81(15))
                        SQL += ",J0148 = " & Val(JISY08K81(16))
                        SQL += ",J0149 = " & Val(JISY08K81(17))
                        SQL += ",J0151 = " & Val(JISY08K81(18))
                        SQL += ",J0152 = " & Val(JISY08K81(19))
                        SQL += ",J0161 = " & Val(JISY08K81(20))
                        SQL += ",J0162 = " & Val(JISY08K81(21))
                        SQL += ",J0163 = " & Val(JISY08K81(22))
                        SQL += ",J0165 = " & Val(JISY08K81(23))
                        SQL += ",J0166 = " & Val(JISY08K81(24))
                        SQL += ",J0167 = " & Val(JISY08K81(25))
                        SQL += ",J0168 = " & Val(JISY08K81(26))
                        SQL += ",J0169 = " & Val(JISY08K81(27))
                        SQL += ",J0171 = " & Val(JISY08K81(28))
                        SQL += ",J0172 = " & Val(JISY08K81(29))
                        SQL += ",J0173 = " & Val(JISY08K81(30))
                        SQL += ",J0175 = " & Val(JISY08K81(31))
                        SQL += ",J0176 = " & Val(JISY08K81(32))
                        SQL += ",J0177 = " & Val(JISY08K81(33))
                        SQL += ",J0178 = " & Val(JISY08K81(34))
                        SQL += ",J0179 = " & Val(JISY08K81(35))
                        SQL += ",J0181 = " & Val(JISY08K81(36))
                        SQL += ",J0182 = " & Val(JISY08K81(37))
                        SQL += ",J0191 = " & Val(JISY08K81(38))
                        SQL += ",J0192 = " & Val(JISY08K81(39))
                        ' Same 10^8 scaling as J0001: "150000000" is written as 1.5.
                        SQL += ",J0193 = " & Val(JISY08K81(40)) / 100000000
                        ' Each flag is one character of JISY08K82(0), placed in the SQL unquoted;
                        ' character k-1 feeds 入力フラグk. For example, "1010000000" sets flags 01 and
                        ' 03 to 1 and the other eight to 0.
                        SQL += ",入力フラグ01 = " & JISY08K82(0).Substring(0, 1)
                        SQL += ",入力フラグ02 = " & JISY08K82(0).Substring(1, 1)
                        SQL += ",入力フラグ03 = " & JISY08K82(0).Substring(2, 1)
                        SQL += ",入力フラグ04 = " & JISY08K82(0).Substring(3, 1)
                        SQL += ",入力フラグ05 = " & JISY08K82(0).Substring(4, 1)
                        SQL += ",入力フラグ06 = " & JISY08K82(0).Substring(5, 1)
                        SQL += ",入力フラグ07 = " & JISY08K82(0).Substring(6, 1)
                        SQL += ",入力フラグ08 = " & JISY08K82(0).Substring(7, 1)
                        SQL += ",入力フラグ09 = " & JISY08K82(0).Substring(8, 1)
                        SQL += ",入力フラグ10 = " & JISY08K82(0).Substring(9, 1)
                        ' SEL is set to 0 on every row this function writes, whether by UPDATE or
                        ' INSERT.
                        SQL += ",SEL = 0"
                        ' CDATE is today's date turned into text under the current culture and
                        ' quoted, so the database must accept that format.
                        SQL += ",CDATE = '" & Date.Today & "'"
                        ' Rows are matched on KBN and CHKKEY only. Year, TCD, HCD and DIV are
                        ' located through the key text, so two records that produce the same key
                        ' land on one row, and the later record's values win.
                        SQL += " WHERE "
                        SQL += "KBN = '" & Replace(W_KBN, "'", "''") & "'"
                        SQL += " AND CHKKEY = '" & Replace(W_CHKKEY, "'", "''") & "'"
                        '### 073 INS S ###############################################################################
                        If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                            'ARR_INへのINSERT
                            SQL = ""
                            ' Reached when the UPDATE's ExecuteSql5 result, converted with CInt,
                            ' is zero or less; the INSERT then writes the same values as a new
                            ' row.
                            SQL += "Insert Into JISY08K7"
                            ' The column list and the VALUES list are matched by position and must
                            ' carry the same columns, in the same order, as the UPDATE's SET list;
                            ' adding or removing a column means editing all three places.
                            SQL += "  ("
                            SQL += "NENDO"
                            SQL += ",TUKI"
                            SQL += ",TCD"
                            SQL += ",HCD"
                            SQL += ",DIV"
                            SQL += ",KBN"
                            SQL += ",CHKKEY"
                            SQL += ",J0001"
                            SQL += ",J0011"
                            SQL += ",J0012"
                            SQL += ",J0013"
                            SQL += ",J0014"
                            SQL += ",J0015"
                            SQL += ",J0016"
                            SQL += ",J0017"
                            SQL += ",J0018"
                            SQL += ",J0019"
                            SQL += ",J0021"
                            SQL += ",J0022"
                            SQL += ",J0023"
                            SQL += ",J0024"
                            SQL += ",J0025"
                            SQL += ",J0026"
                            SQL += ",J0027"
                            SQL += ",J0028"
                            SQL += ",J0029"
                            SQL += ",J0031"
                            SQL += ",J0032"
                            SQL += ",J0033"
                            SQL += ",J0034"
                            SQL += ",J0035"
                            SQL += ",J0036"
                            SQL += ",J0037"
                            SQL += ",J0038"
                            SQL += ",J0039"
                            SQL += ",J0041"
                            SQL += ",J0042"
                            SQL += ",J0043"
                            SQL += ",J0044"
                            SQL += ",J0045"
                            SQL += ",J0046"
                            SQL += ",J0047"
                            SQL += ",J0048"
                            SQL += ",J0049"
                            SQL += ",J0051"
                            SQL += ",J0052"
                            SQL += ",J0053"
                            SQL += ",J0054"
                            SQL += ",J0055"
                            SQL += ",J0056"
                            SQL += ",J0057"
                            SQL += ",J0058"
                            SQL += ",J0059"
                            SQL += ",J0061"
                            SQL += ",J0062"
                            SQL += ",J0063"
                            SQL += ",J0071"
                            SQL += ",J0072"
                            SQL += ",J0073"
                            SQL += ",J0075"
                            SQL += ",J0076"
                            SQL += ",J0078"
                            SQL += ",J0079"
                            SQL += ",J0081"
                            SQL += ",J0082"
                            SQL += ",J0083"
                            SQL += ",J0085"
                            SQL += ",J0086"
                            SQL += ",J0088"
                            SQL += ",J0089"
                            SQL += ",J0091"
                            SQL += ",J0092"
                            SQL += ",J0093"
                            SQL += ",J0095"
                            SQL += ",J0096"
                            SQL += ",J0098"
                            SQL += ",J0099"
                            SQL += ",J0101"
                            SQL += ",J0102"
                            SQL += ",J0103"
                            SQL += ",J0105"
                            SQL += ",J0106"
                            SQL += ",J0108"
                            SQL += ",J0109"
                            SQL += ",J0111"
                            SQL += ",J0112"
                            SQL += ",J0113"
                            SQL += ",J0115"
                            SQL += ",J0116"
                            SQL += ",J0118"
                            SQL += ",J0119"
                            SQL += ",J0121"
                            SQL += ",J0122"
                            SQL += ",J0123"
                            SQL += ",J0131"
                            SQL += ",J0132"
                            SQL += ",J0133"
                            SQL += ",J0134"
                            SQL += ",J0135"
                            SQL += ",J0136"
                            SQL += ",J0137"
                            SQL += ",J0138"
                            SQL += ",J0139"
                            SQL += ",J0141"
                            SQL += ",J0142"
                            SQL += ",J0143"
                            SQL += ",J0144"
                            SQL += ",J0145"
                            SQL += ",J0146"
                            SQL += ",J0147"
                            SQL += ",J0148"
                            SQL += ",J0149"
                            SQL += ",J0151"
                            SQL += ",J0152"
                            SQL += ",J0161"
                            SQL += ",J0162"
                            SQL += ",J0163"
                            SQL += ",J0165"
                            SQL += ",J0166"
                            SQL += ",J0167"
                            SQL += ",J0168"
                            SQL += ",J0169"
                            SQL += ",J0171"
                            SQL += ",J0172"
                            SQL += ",J0173"
                            SQL += ",J0175"
                            SQL += ",J0176"
                            SQL += ",J0177"
                            SQL += ",J0178"
                            SQL += ",J0179"
                            SQL += ",J0181"
                            SQL += ",J0182"
                            SQL += ",J0191"
                            SQL += ",J0192"
                            SQL += ",J0193"
                            SQL += ",入力フラグ01"
                            SQL += ",入力フラグ02"
                            SQL += ",入力フラグ03"
                            SQL += ",入力フラグ04"
                            SQL += ",入力フラグ05"
                            SQL += ",入力フラグ06"
                            SQL += ",入力フラグ07"
                            SQL += ",入力フラグ08"
                            SQL += ",入力フラグ09"
                            SQL += ",入力フラグ10"
                            SQL += ",SEL"
                            SQL += ",CDATE"
                            SQL += ") Values "
                            SQL += " ("
                            ' Values follow the column list position for position; the trailing
                            ' comments name the column each one fills.
                            SQL += "" & " '" & NENDO & "'"
                            SQL += "," & " null" '  TUKI    ,"
                            ' Same numeric TCD as the UPDATE: the parameter passed through Val,
                            ' not the record's field 1.
                            SQL += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)         '    TCD    ,"
                            SQL += "," & Val(JISYFDW2(2, i)).ToString("000")         '    HCD    ,"
                            SQL += "," & "00"         '    DIV    ,"
                            SQL += "," & " '" & Replace(g区分, "'", "''") & "'"         '    KBN    ,"
                            SQL += "," & "'" & Replace(W_CHKKEY, "'", "''") & "'"         '    CHKKEY    ,"
                            ' Same 10^8 scaling as in the UPDATE, so an inserted row and an
                            ' updated row hold identical values for the same input.
                            SQL += "," & Val(JISY(0)) / 100000000      'J0001
                            SQL += "," & Val(JISY(1))      'J0011
                            SQL += "," & Val(JISY(2))      'J0012
                            SQL += "," & Val(JISY(3))      'J0013
                            SQL += "," & Val(JISY(4))      'J0014
                            SQL += "," & Val(JISY(5))      'J0015
                            SQL += "," & Val(JISY(6))      'J0016
                            SQL += "," & Val(JISY(7))      'J0017
                            SQL += "," & Val(JISY(8))      'J0018
                            SQL += "," & Val(JISY(9))      'J0019
                            SQL += "," & Val(JISY(10))      'J0021
                            SQL += "," & Val(JISY(11))      'J0022
                            SQL += "," & Val(JISY(12))      'J0023
                            SQL += "," & Val(JISY(13))      'J0024
                            SQL += "," & Val(JISY(14))      'J0025
                            SQL += "," & Val(JISY(15))      'J0026
                            SQL += "," & Val(JISY(16))      'J0027
                            SQL += "," & Val(JISY(17))      'J0028
                            SQL += "," & Val(JISY(18))      'J0029
                            SQL += "," & Val(JISY(19))      'J0031
                            SQL += "," & Val(JISY(20))      'J0032
                            SQL += "," & Val(JISY(21))      'J0033
                            SQL += "," & Val(JISY(22))      'J0034
                            SQL += "," & Val(JISY(23))      'J0035
                            SQL += "," & Val(JISY(24))      'J0036
                            SQL += "," & Val(JISY(25))      'J0037
                            SQL += "," & Val(JISY(26))      'J0038
                            SQL += "," & Val(JISY(27))      'J0039
                            SQL += "," & Val(JISY(28))      'J0041
                            SQL += "," & Val(JISY(29))      'J0042
                            SQL += "," & Val(JISY(30))      'J0043
                            SQL += "," & Val(JISY(31))      'J0044
                            SQL += "," & Val(JISY(32))      'J0045
                            SQL += "," & Val(JISY(33))      'J0046
                            SQL += "," & Val(JISY(34))      'J0047
                            SQL += "," & Val(JISY(35))      'J0048
                            SQL += "," & Val(JISY(36))      'J0049
                            SQL += "," & Val(JISY(37))      'J0051
                            SQL += "," & Val(JISY(38))      'J0052
                            SQL += "," & Val(JISY(39))      'J0053
                            SQL += "," & Val(JISY(40))      'J0054
                            SQL += "," & Val(JISY(41))      'J0055
                            SQL += "," & Val(JISY(42))      'J0056
                            SQL += "," & Val(JISY(43))      'J0057
                            SQL += "," & Val(JISY(44))      'J0058
                            SQL += "," & Val(JISY(45))      'J0059
                            SQL += "," & Val(JISY(46))      'J0061
                            SQL += "," & Val(JISY(47))      'J0062
                            SQL += "," & Val(JISY(48))      'J0063
                            SQL += "," & Val(JISY08K7(0))      'J0071
                            SQL += "," & Val(JISY08K7(1))      'J0072
                            SQL += "," & Val(JISY08K7(2))      'J0073
                            SQL += "," & Val(JISY08K7(3))      'J0075
                            SQL += "," & Val(JISY08K7(4))      'J0076
                            SQL += "," & Val(JISY08K7(5))      'J0078
                            SQL += "," & Val(JISY08K7(6))      'J0079
                            SQL += "," & Val(JISY08K7(7))      'J0081
                            SQL += "," & Val(JISY08K7(8))      'J0082
                            SQL += "," & Val(JISY08K7(9))      'J0083
                            SQL += "," & Val(JISY08K7(10))      'J0085
                            SQL += "," & Val(JISY08K7(11))      'J0086
                            SQL += "," & Val(JISY08K7(12))      'J0088
                            SQL += "," & Val(JISY08K7(13))      'J0089
                            SQL += "," & Val(JISY08K7(14))      'J0091
                            SQL += "," & Val(JISY08K7(15))      'J0092
                            SQL += "," & Val(JISY08K7(16))      'J0093
                            SQL += "," & Val(JISY08K7(17))      'J0095
                            SQL += "," & Val(JISY08K7(18))      'J0096
                            SQL += "," & Val(JISY08K7(19))      'J0098
                            SQL += "," & Val(JISY08K7(20))      'J0099
                            SQL += "," & Val(JISY08K7(21))      'J0101
                            SQL += "," & Val(JISY08K7(22))      'J0102
                            SQL += "," & Val(JISY08K7(23))      'J0103
                            SQL += "," & Val(JISY08K7(24))      'J0105
                            SQL += "," & Val(JISY08K7(25))      'J0106
                            SQL += "," & Val(JISY08K7(26))      'J0108
                            SQL += "," & Val(JISY08K7(27))      'J0109
                            SQL += "," & Val(JISY08K7(28))      'J0111
                            SQL += "," & Val(JISY08K7(29))      'J0112
                            SQL += "," & Val(JISY08K7(30))      'J0113
                            SQL += "," & Val(JISY08K7(31))      'J0115
                            SQL += "," & Val(JISY08K7(32))      'J0116
                            SQL += "," & Val(JISY08K7(33))      'J0118
                            SQL += "," & Val(JISY08K7(34))      'J0119
                            SQL += "," & Val(JISY08K7(35))      'J0121
                            SQL += "," & Val(JISY08K7(36))      'J0122
                            SQL += "," & Val(JISY08K7(37))      'J0123
                            SQL += "," & Val(JISY08K81(0))      'J0131
                            SQL += "," & Val(JISY08K81(1))      'J0132
                            SQL += "," & Val(JISY08K81(2))      'J0133
                            SQL += "," & Val(JISY08K81(3))      'J0134
                            SQL += "," & Val(JISY08K81(4))      'J0135
                            SQL += "," & Val(JISY08K81(5))      'J0136
                            SQL += "," & Val(JISY08K81(6))      'J0137
                            SQL += "," & Val(JISY08K81(7))      'J0138
                            SQL += "," & Val(JISY08K81(8))      'J0139
                            SQL += "," & Val(JISY08K81(9))      'J0141
                            SQL += "," & Val(JISY08K81(10))      'J0142
                            SQL += "," & Val(JISY08K81(11))      'J0143
                            SQL += "," & Val(JISY08K81(12))      'J0144
                            SQL += "," & Val(JISY08K81(13))      'J0145
                            SQL += "," & Val(JISY08K81(14))      'J0146
                            SQL += "," & Val(JISY08K81(15))      'J0147
                            SQL += "," & Val(JISY08K81(16))      'J0148
                            SQL += "," & Val(JISY08K81(17))      'J0149
                            SQL += "," & Val(JISY08K81(18))      'J0151
                            SQL += "," & Val(JISY08K81(19))      'J0152
                            SQL += "," & Val(JISY08K81(20))      'J0161
                            SQL += "," & Val(JISY08K81(21))      'J0162
                            SQL += "," & Val(JISY08K81(22))      'J0163
                            SQL += "," & Val(JISY08K81(23))      'J0165
                            SQL += "," & Val(JISY08K81(24))      'J0166
                            SQL += "," & Val(JISY08K81(25))      'J0167
                            SQL += "," & Val(JISY08K81(26))      'J0168
                            SQL += "," & Val(JISY08K81(27))      'J0169
                            SQL += "," & Val(JISY08K81(28))      'J0171
                            SQL += "," & Val(JISY08K81(29))      'J0172
                            SQL += "," & Val(JISY08K81(30))      'J0173
                            SQL += "," & Val(JISY08K81(31))      'J0175
                            SQL += "," & Val(JISY08K81(32))      'J0176
                            SQL += "," & Val(JISY08K81(33))      'J0177
                            SQL += "," & Val(JISY08K81(34))      'J0178
                            SQL += "," & Val(JISY08K81(35))      'J0179
                            SQL += "," & Val(JISY08K81(36))      'J0181
                            SQL += "," & Val(JISY08K81(37))      'J0182
                            SQL += "," & Val(JISY08K81(38))      'J0191
                            SQL += "," & Val(JISY08K81(39))      'J0192
                            SQL += "," & Val(JISY08K81(40)) / 100000000       'J0193
                            ' The ten flag characters go in the same order as 入力フラグ01 to 入力フラグ10
                            ' in the column list, again unquoted.
                            SQL += "," & JISY08K82(0).Substring(0, 1)
                            SQL += "," & JISY08K82(0).Substring(1, 1)
                            SQL += "," & JISY08K82(0).Substring(2, 1)
                            SQL += "," & JISY08K82(0).Substring(3, 1)
                            SQL += "," & JISY08K82(0).Substring(4, 1)
                            SQL += "," & JISY08K82(0).Substring(5, 1)
                            SQL += "," & JISY08K82(0).Substring(6, 1)
                            SQL += "," & JISY08K82(0).Substring(7, 1)
                            SQL += "," & JISY08K82(0).Substring(8, 1)
                            SQL += "," & JISY08K82(0).Substring(9, 1)
                            ' SEL starts at 0, matching what the UPDATE writes.
                            SQL += "," & "0"
                            SQL += "," & " '" & Date.Today & "'"
                            SQL += ")"

                            ' The INSERT's return value is not examined; an exception raised here
                            ' goes to the catch below like any other.
                            dbj.ExecuteSql5(SQL)
                        End If
                        '### 073 INS E###############################################################################
                    End If
                End If
            Next

        Catch ex As Exception
            ' The exception is rethrown with the function name and g区分 in front of its message and
            ' the original kept as the inner exception, so the caller can tell which 区分 failed.
            ' The function never returns False for an error.
            Throw New Exception("DJIY070111(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' Reached only when the loop ends without an exception, including when no record matched
        ' or no record was written.
        DJIY070111 = True
    End Function

End Class
