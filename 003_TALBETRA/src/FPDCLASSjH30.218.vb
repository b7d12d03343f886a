' Copies yearly per-insurer figures from the class-level two-dimensional string array JISYFDW2
' into table JISY0912, with at most one row per column of the array. Each column is checked for
' its form code, record kind and year range, and must pass a check through ワーク有. Matching columns
' get a key built from the year, the caller's TCD and the insurer code, plus two more value arrays
' fetched through ワーク参照1. The row is then written as an UPDATE matched on that key through
' dbj.ExecuteSql5, with an INSERT of the same values when the update result is zero or less.
' JISYFDW2 must be filled before the call, and the column loop ends at the first column whose row
' 0 is empty.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class FPDCLASSjH30
    '2025/06/13 Insert
    '
    ' 機能:JISYFDW2が存在して、条件を満たせばJISY0912を作成する
    '----------------------------------------------------------------------<処理 結果>
    '   戻り値          ;True=正常終了 , False=異常終了
    '----------------------------------------------------------------------------
    Public Function DJIY08021(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Result flag. It only becomes True after the whole loop has run without an exception.
        Dim bln As Boolean
        ' Reused SQL text buffer. It is rebuilt from empty for each UPDATE and each INSERT, so no
        ' text carries over between columns or statements.
        Dim sSQLCmd As String
        bln = False
        Try
            ' Without JISYFDW2 there is nothing to copy. This is the only path that returns False.
            ' Every other outcome is True or an exception.
            If JISYFDW2 Is Nothing Then
                ' Assigning to the function name sets the return value, so Exit Function returns
                ' False even though bln is never read on this path.
                DJIY08021 = False
                Exit Function
            End If

            sSQLCmd = ""

            ' Each column (second dimension) of JISYFDW2 is one record. The first dimension holds
            ' its fields: row 0 is the year, 1 TCD, 2 insurer code, 3 record kind, 7 form code,
            ' and 8 onward the values.
            For I As Integer = 0 To JISYFDW2.GetLength(1) - 1


                ' An empty or missing year in row 0 marks the end of the used columns. Columns
                ' after the first empty one are never examined, even if they hold data.
                If JISYFDW2(0, I) Is Nothing OrElse JISYFDW2(0, I) = "" Then
                    Exit For
                End If
                ' tmpData(k) holds JISYFDW2(k + 8, I), so index 0 is row 8 and index 42 is row 50.
                ' Only indexes 0 to 42 feed columns J0001 to J0062 below.
                Dim tmpData() As String = New String() {JISYFDW2(8, I), JISYFDW2(9, I), JISYFDW2(10, I), JISYFDW2(11, I), JISYFDW2(12, I), JISYFDW2(13, I), JISYFDW2(14, I), JISYFDW2(15, I), JISYFDW2(16, I), JISYFDW2(17, I), JISYFDW2(18, I), JISYFDW2(19, I), JISYFDW2(20, I), JISYFDW2(21, I), JISYFDW2(22, I), JISYFDW2(23, I), JISYFDW2(24, I), JISYFDW2(25, I), JISYFDW2(26, I), JISYFDW2(27, I), JISYFDW2(28, I), JISYFDW2(29, I), JISYFDW2(30, I), JISYFDW2(31, I), JISYFDW2(32, I), JISYFDW2(33, I), JISYFDW2(34, I), JISYFDW2(35, I), JISYFDW2(36, I), JISYFDW2(37, I), JISYFDW2(38, I), JISYFDW2(39, I), JISYFDW2(40, I), JISYFDW2(41, I), JISYFDW2(42, I), JISYFDW2(43, I), JISYFDW2(44, I), JISYFDW2(45, I), JISYFDW2(46, I), JISYFDW2(47, I), JISYFDW2(48, I), JISYFDW2(49, I), JISYFDW2(50, I), JISYFDW2(51, I), JISYFDW2(52, I), JISYFDW2(53, I), JISYFDW2(54, I), JISYFDW2(55, I), JISYFDW2(56, I), JISYFDW2(57, I), JISYFDW2(58, I), JISYFDW2(59, I), JISYFDW2(60, I), JISYFDW2(61, I), JISYFDW2(62, I), JISYFDW2(63, I), JISYFDW2(64, I), JISYFDW2(65, I), JISYFDW2(66, I), JISYFDW2(67, I), JISYFDW2(68, I), JISYFDW2(69, I), JISYFDW2(70, I), JISYFDW2(71, I), JISYFDW2(72, I), JISYFDW2(73, I), JISYFDW2(74, I), JISYFDW2(75, I), JISYFDW2(76, I), JISYFDW2(77, I), JISYFDW2(78, I), JISYFDW2(79, I), JISYFDW2(80, I), JISYFDW2(81, I), JISYFDW2(82, I), JISYFDW2(83, I), JISYFDW2(84, I), JISYFDW2(85, I), JISYFDW2(86, I), JISYFDW2(87, I)}

                ' Row 0 holds the year as an offset from 2000. For example "25" gives 25 + 2000 =
                ' 2025, then "20250101". Val turns empty or non-numeric text into 0, which would
                ' give year 2000.
                Dim NENDO As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                ' The parsed January 1 date is assigned back to a String, so NENDO holds that date
                ' as text in the current culture's format. This same text is compared with the
                ' year bounds and written into the SQL.
                NENDO = DateTime.Parse(NENDO.Substring(0, 4) & "/" & NENDO.Substring(4, 2) & "/" & NENDO.Substring(6, 2))

                ' The record must carry form code "Y08021" in row 7 and kind "01" in row 3. The
                ' year bounds are compared as text, so g開始年度 and g終了年度 must be in the same text
                ' form as NENDO for the range test to work.
                If JISYFDW2(7, I) = "Y08021" And JISYFDW2(3, I) = "01" And NENDO >= g開始年度 And NENDO <= g終了年度 Then
                    Dim TCD As String
                    Dim DIV As String
                    Dim CHKKEY As String
                    ' The prefecture code for the key and for the stored row comes from the
                    ' caller's argument, not from row 1 of the column. Row 1 is only used in the
                    ' ワーク参照1 filters below.
                    TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The division is fixed at "00". Int32.Parse turns it back into the two-digit
                    ' "00" inside the key.
                    DIV = "00"
                    ' For example, year 2025, TCD "13" and column 2 "123" give "2025000000" & "13" &
                    ' "123" & "00" = "20250000001312300". The insurer code goes into the key as
                    ' three digits, so "5" and "005" give the same key.
                    CHKKEY = DateTime.Parse(NENDO).ToString("yyyy") & "000000" & TCD & Val(JISYFDW2(2, I)).ToString("000") & Int32.Parse(DIV).ToString("00")

                    ' The write happens only when ワーク有 returns True for the column's insurer code
                    ' in row 2. Columns that fail it are skipped with no row written.
                    If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") Then


                        Dim aryData1() As String
                        ' The filter text selects the REC=02 entries for the same year, TCD and
                        ' insurer as this column, with I + 1 passed as the last argument. The
                        ' result supplies J0071 to J0122 through indexes 0 to 36, so it needs at
                        ' least 37 elements.
                        aryData1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08021 AND REC=02 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                        Dim aryData2() As String
                        ' Same lookup for REC=03. Its elements 0 to 38 feed J0131 to J0193, so at
                        ' least 39 elements are needed.
                        aryData2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08021 AND REC=03 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)


                        ' Start a fresh statement, so text from the previous column's INSERT is
                        ' not appended to.
                        sSQLCmd = ""
                        sSQLCmd = sSQLCmd & "UPDATE JISY0912"
                        sSQLCmd = sSQLCmd & "   SET "
                        ' NENDO is quoted as a date string in the culture format produced above.
                        sSQLCmd = sSQLCmd & "NENDO = '" & NENDO & "'"
                        sSQLCmd = sSQLCmd & ",TUKI = null"
                        ' TCD is written unquoted as a number. For example "13" becomes 13 and
                        ' "01" becomes 1.
                        sSQLCmd = sSQLCmd & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' The three-digit text goes in unquoted, so "005" reaches the database as
                        ' the numeric literal 005, which is 5. Only CHKKEY keeps the zero-padded
                        ' form.
                        sSQLCmd = sSQLCmd & ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                        sSQLCmd = sSQLCmd & ",DIV = 00"
                        ' Single quotes in the key are doubled so the literal stays closed. The
                        ' key is built only from digits, so this normally changes nothing.
                        sSQLCmd = sSQLCmd & ",CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"
                        ' Row 8 is divided by 100000000. For example "250000000" becomes 2.5, so
                        ' this column holds the value in units of one hundred million.
                        sSQLCmd = sSQLCmd & ",J0001 = " & Val(tmpData(0)) / 100000000
                        ' From here to J0062, each column takes tmpData(1) to tmpData(42), which
                        ' are rows 9 to 50 of JISYFDW2. Gaps in the column numbers, such as no
                        ' J0014, are simply skipped. Val reads only the leading number, so "12abc"
                        ' gives 12 and "" gives 0.
                        sSQLCmd = sSQLCmd & ",J0011 = " & Val(tmpData(1))
                        sSQLCmd = sSQLCmd & ",J0012 = " & Val(tmpData(2))
                        sSQLCmd = sSQLCmd & ",J0013 = " & Val(tmpData(3))
                        sSQLCmd = sSQLCmd & ",J0015 = " & Val(tmpData(4))
                        sSQLCmd = sSQLCmd & ",J0016 = " & Val(tmpData(5))
                        sSQLCmd = sSQLCmd & ",J0017 = " & Val(tmpData(6))
                        sSQLCmd = sSQLCmd & ",J0018 = " & Val(tmpData(7))
                        sSQLCmd = sSQLCmd & ",J0019 = " & Val(tmpData(8))
                        sSQLCmd = sSQLCmd & ",J0021 = " & Val(tmpData(9))
                        sSQLCmd = sSQLCmd & ",J0022 = " & Val(tmpData(10))
                        sSQLCmd = sSQLCmd & ",J0023 = " & Val(tmpData(11))
                        sSQLCmd = sSQLCmd & ",J0025 = " & Val(tmpData(12))
                        sSQLCmd = sSQLCmd & ",J0026 = " & Val(tmpData(13))
                        sSQLCmd = sSQLCmd & ",J0027 = " & Val(tmpData(14))
                        sSQLCmd = sSQLCmd & ",J0028 = " & Val(tmpData(15))
                        sSQLCmd = sSQLCmd & ",J0029 = " & Val(tmpData(16))
                        sSQLCmd = sSQLCmd & ",J0031 = " & Val(tmpData(17))
                        sSQLCmd = sSQLCmd & ",J0032 = " & Val(tmpData(18))
                        sSQLCmd = sSQLCmd & ",J0033 = " & Val(tmpData(19))
                        sSQLCmd = sSQLCmd & ",J0035 = " & Val(tmpData(20))
                        sSQLCmd = sSQLCmd & ",J0036 = " & Val(tmpData(21))
                        sSQLCmd = sSQLCmd & ",J0037 = " & Val(tmpData(22))
                        sSQLCmd = sSQLCmd & ",J0038 = " & Val(tmpData(23))
                        sSQLCmd = sSQLCmd & ",J0039 = " & Val(tmpData(24))
                        sSQLCmd = sSQLCmd & ",J0041 = " & Val(tmpData(25))
                        sSQLCmd = sSQLCmd & ",J0042 = " & Val(tmpData(26))
                        sSQLCmd = sSQLCmd & ",J0043 = " & Val(tmpData(27))
                        sSQLCmd = sSQLCmd & ",J0045 = " & Val(tmpData(28))
                        sSQLCmd = sSQLCmd & ",J0046 = " & Val(tmpData(29))
                        sSQLCmd = sSQLCmd & ",J0047 = " & Val(tmpData(30))
                        sSQLCmd = sSQLCmd & ",J0048 = " & Val(tmpData(31))
                        sSQLCmd = sSQLCmd & ",J0049 = " & Val(tmpData(32))
                        sSQLCmd = sSQLCmd & ",J0051 = " & Val(tmpData(33))
                        sSQLCmd = sSQLCmd & ",J0052 = " & Val(tmpData(34))
                        sSQLCmd = sSQLCmd & ",J0053 = " & Val(tmpData(35))
                        sSQLCmd = sSQLCmd & ",J0055 = " & Val(tmpData(36))
                        sSQLCmd = sSQLCmd & ",J0056 = " & Val(tmpData(37))
                        sSQLCmd = sSQLCmd & ",J0057 = " & Val(tmpData(38))
                        sSQLCmd = sSQLCmd & ",J0058 = " & Val(tmpData(39))
                        sSQLCmd = sSQLCmd & ",J0059 = " & Val(tmpData(40))
                        sSQLCmd = sSQLCmd & ",J0061 = " & Val(tmpData(41))
                        sSQLCmd = sSQLCmd & ",J0062 = " & Val(tmpData(42))
                        ' The REC=02 values map in order onto J0071 to J0122. There are 37
                        ' targets, so aryData1 needs indexes 0 to 36.
                        sSQLCmd = sSQLCmd & ",J0071 = " & Val(aryData1(0))
                        sSQLCmd = sSQLCmd & ",J0072 = " & Val(aryData1(1))
                        sSQLCmd = sSQLCmd & ",J0073 = " & Val(aryData1(2))
                        sSQLCmd = sSQLCmd & ",J0075 = " & Val(aryData1(3))
                        sSQLCmd = sSQLCmd & ",J0076 = " & Val(aryData1(4))
                        sSQLCmd = sSQLCmd & ",J0078 = " & Val(aryData1(5))
                        sSQLCmd = sSQLCmd & ",J0079 = " & Val(aryData1(6))
                        sSQLCmd = sSQLCmd & ",J0081 = " & Val(aryData1(7))
                        sSQLCmd = sSQLCmd & ",J0082 = " & Val(aryData1(8))
                        sSQLCmd = sSQLCmd & ",J0083 = " & Val(aryData1(9))
                        sSQLCmd = sSQLCmd & ",J0085 = " & Val(aryData1(10))
                        sSQLCmd = sSQLCmd & ",J0086 = " & Val(aryData1(11))
                        sSQLCmd = sSQLCmd & ",J0088 = " & Val(aryData1(12))
                        sSQLCmd = sSQLCmd & ",J0089 = " & Val(aryData1(13))
                        sSQLCmd = sSQLCmd & ",J0091 = " & Val(aryData1(14))
                        sSQLCmd = sSQLCmd & ",J0092 = " & Val(aryData1(15))
                        sSQLCmd = sSQLCmd & ",J0093 = " & Val(aryData1(16))
                        sSQLCmd = sSQLCmd & ",J0095 = " & Val(aryData1(17))
                        sSQLCmd = sSQLCmd & ",J0096 = " & Val(aryData1(18))
                        sSQLCmd = sSQLCmd & ",J0098 = " & Val(aryData1(19))
                        sSQLCmd = sSQLCmd & ",J0099 = " & Val(aryData1(20))
                        sSQLCmd = sSQLCmd & ",J0101 = " & Val(aryData1(21))
                        sSQLCmd = sSQLCmd & ",J0102 = " & Val(aryData1(22))
                        sSQLCmd = sSQLCmd & ",J0103 = " & Val(aryData1(23))
                        sSQLCmd = sSQLCmd & ",J0105 = " & Val(aryData1(24))
                        sSQLCmd = sSQLCmd & ",J0106 = " & Val(aryData1(25))
                        sSQLCmd = sSQLCmd & ",J0108 = " & Val(aryData1(26))
                        sSQLCmd = sSQLCmd & ",J0109 = " & Val(aryData1(27))
                        sSQLCmd = sSQLCmd & ",J0111 = " & Val(aryData1(28))
                        sSQLCmd = sSQLCmd & ",J0112 = " & Val(aryData1(29))
                        sSQLCmd = sSQLCmd & ",J0113 = " & Val(aryData1(30))
                        sSQLCmd = sSQLCmd & ",J0115 = " & Val(aryData1(31))
                        sSQLCmd = sSQLCmd & ",J0116 = " & Val(aryData1(32))
                        sSQLCmd = sSQLCmd & ",J0118 = " & Val(aryData1(33))
                        sSQLCmd = sSQLCmd & ",J0119 = " & Val(aryData1(34))
                        sSQLCmd = sSQLCmd & ",J0121 = " & Val(aryData1(35))
                        sSQLCmd = sSQLCmd & ",J0122 = " & Val(aryData1(36))
                        ' The REC=03 values map in order onto J0131 to J0193. There are 39
                        ' targets, so aryData2 needs indexes 0 to 38.
                        sSQLCmd = sSQLCmd & ",J0131 = " & Val(aryData2(0))
                        sSQLCmd = sSQLCmd & ",J0132 = " & Val(aryData2(1))
                        sSQLCmd = sSQLCmd & ",J0133 = " & Val(aryData2(2))
                        sSQLCmd = sSQLCmd & ",J0135 = " & Val(aryData2(3))
                        sSQLCmd = sSQLCmd & ",J0136 = " & Val(aryData2(4))
                        sSQLCmd = sSQLCmd & ",J0137 = " & Val(aryData2(5))
                        sSQLCmd = sSQLCmd & ",J0138 = " & Val(aryData2(6))
                        sSQLCmd = sSQLCmd & ",J0139 = " & Val(aryData2(7))
                        sSQLCmd = sSQLCmd & ",J0141 = " & Val(aryData2(8))
                        sSQLCmd = sSQLCmd & ",J0142 = " & Val(aryData2(9))
                        sSQLCmd = sSQLCmd & ",J0143 = " & Val(aryData2(10))
                        sSQLCmd = sSQLCmd & ",J0145 = " & Val(aryData2(11))
                        sSQLCmd = sSQLCmd & ",J0146 = " & Val(aryData2(12))
                        sSQLCmd = sSQLCmd & ",J0147 = " & Val(aryData2(13))
                        sSQLCmd = sSQLCmd & ",J0148 = " & Val(aryData2(14))
                        sSQLCmd = sSQLCmd & ",J0149 = " & Val(aryData2(15))
                        sSQLCmd = sSQLCmd & ",J0151 = " & Val(aryData2(16))
                        sSQLCmd = sSQLCmd & ",J0152 = " & Val(aryData2(17))
                        sSQLCmd = sSQLCmd & ",J0161 = " & Val(aryData2(18))
                        sSQLCmd = sSQLCmd & ",J0162 = " & Val(aryData2(19))
                        sSQLCmd = sSQLCmd & ",J0163 = " & Val(aryData2(20))
                        sSQLCmd = sSQLCmd & ",J0165 = " & Val(aryData2(21))
                        sSQLCmd = sSQLCmd & ",J0166 = " & Val(aryData2(22))
                        sSQLCmd = sSQLCmd & ",J0167 = " & Val(aryData2(23))
                        sSQLCmd = sSQLCmd & ",J0168 = " & Val(aryData2(24))
                        sSQLCmd = sSQLCmd & ",J0169 = " & Val(aryData2(25))
                        sSQLCmd = sSQLCmd & ",J0171 = " & Val(aryData2(26))
                        sSQLCmd = sSQLCmd & ",J0172 = " & Val(aryData2(27))
                        sSQLCmd = sSQLCmd & ",J0173 = " & Val(aryData2(28))
                        sSQLCmd = sSQLCmd & ",J0175 = " & Val(aryData2(29))
                        sSQLCmd = sSQLCmd & ",J0176 = " & Val(aryData2(30))
                        sSQLCmd = sSQLCmd & ",J0177 = " & Val(aryData2(31))
                        sSQLCmd = sSQLCmd & ",J0178 = " & Val(aryData2(32))
                        sSQLCmd = sSQLCmd & ",J0179 = " & Val(aryData2(33))
                        sSQLCmd = sSQLCmd & ",J0181 = " & Val(aryData2(34))
                        sSQLCmd = sSQLCmd & ",J0182 = " & Val(aryData2(35))
                        sSQLCmd = sSQLCmd & ",J0191 = " & Val(aryData2(36))
                        sSQLCmd = sSQLCmd & ",J0192 = " & Val(aryData2(37))
                        ' Like J0001, the last REC=03 value is divided by 100000000. For example
                        ' "300000000" gives 3.
                        sSQLCmd = sSQLCmd & ",J0193 = " & Val(aryData2(38)) / 100000000
                        ' Every written row is stored with SEL 0, whether it is updated or
                        ' inserted.
                        sSQLCmd = sSQLCmd & ",SEL = 0"
                        ' The creation date is today's date converted to text in the current
                        ' culture and quoted. The time part is midnight.
                        sSQLCmd = sSQLCmd & ",CDATE = '" & DateTime.Today & "'"
                        sSQLCmd = sSQLCmd & " WHERE "
                        ' CHKKEY is the only match condition. Any existing row with this key is
                        ' overwritten field by field, including NENDO, TCD and HCD.
                        sSQLCmd = sSQLCmd & "CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"
                        ' When the update result is zero or less, no matching row is taken to
                        ' exist and the same values are inserted. A second run over the same data
                        ' therefore updates instead of duplicating rows.
                        If dbj.ExecuteSql5(sSQLCmd) <= 0 Then
                            sSQLCmd = ""
                            ' The INSERT must keep its column list and its value list in exactly
                            ' the same order. Adding or moving a column means changing both lists,
                            ' plus the UPDATE above.
                            sSQLCmd = sSQLCmd & "Insert Into JISY0912"
                            sSQLCmd = sSQLCmd & "  ("
                            sSQLCmd = sSQLCmd & "NENDO"
                            sSQLCmd = sSQLCmd & ",TUKI"
                            sSQLCmd = sSQLCmd & ",TCD"
                            sSQLCmd = sSQLCmd & ",HCD"
                            sSQLCmd = sSQLCmd & ",DIV"
                            sSQLCmd = sSQLCmd & ",CHKKEY"
                            ' Columns J0001 to J0062 take tmpData in the same order as in the
                            ' UPDATE.
                            sSQLCmd = sSQLCmd & ",J0001"
                            sSQLCmd = sSQLCmd & ",J0011"
                            sSQLCmd = sSQLCmd & ",J0012"
                            sSQLCmd = sSQLCmd & ",J0013"
                            sSQLCmd = sSQLCmd & ",J0015"
                            sSQLCmd = sSQLCmd & ",J0016"
                            sSQLCmd = sSQLCmd & ",J0017"
                            sSQLCmd = sSQLCmd & ",J0018"
                            sSQLCmd = sSQLCmd & ",J0019"
                            sSQLCmd = sSQLCmd & ",J0021"
                            sSQLCmd = sSQLCmd & ",J0022"
                            sSQLCmd = sSQLCmd & ",J0023"
                            sSQLCmd = sSQLCmd & ",J0025"
                            sSQLCmd = sSQLCmd & ",J0026"
                            sSQLCmd = sSQLCmd & ",J0027"
                            sSQLCmd = sSQLCmd & ",J0028"
                            sSQLCmd = sSQLCmd & ",J0029"
                            sSQLCmd = sSQLCmd & ",J0031"
                            sSQLCmd = sSQLCmd & ",J0032"
                            sSQLCmd = sSQLCmd & ",J0033"
                            sSQLCmd = sSQLCmd & ",J0035"
                            sSQLCmd = sSQLCmd & ",J0036"
                            sSQLCmd = sSQLCmd & ",J0037"
                            sSQLCmd = sSQLCmd & ",J0038"
                            sSQLCmd = sSQLCmd & ",J0039"
                            sSQLCmd = sSQLCmd & ",J0041"
                            sSQLCmd = sSQLCmd & ",J0042"
                            sSQLCmd = sSQLCmd & ",J0043"
                            sSQLCmd = sSQLCmd & ",J0045"
                            sSQLCmd = sSQLCmd & ",J0046"
                            sSQLCmd = sSQLCmd & ",J0047"
                            sSQLCmd = sSQLCmd & ",J0048"
                            sSQLCmd = sSQLCmd & ",J0049"
                            sSQLCmd = sSQLCmd & ",J0051"
                            sSQLCmd = sSQLCmd & ",J0052"
                            sSQLCmd = sSQLCmd & ",J0053"
                            sSQLCmd = sSQLCmd & ",J0055"
                            sSQLCmd = sSQLCmd & ",J0056"
                            sSQLCmd = sSQLCmd & ",J0057"
                            sSQLCmd = sSQLCmd & ",J0058"
                            sSQLCmd = sSQLCmd & ",J0059"
                            sSQLCmd = sSQLCmd & ",J0061"
                            sSQLCmd = sSQLCmd & ",J0062"
                            ' Columns J0071 to J0122 take aryData1 in order.
                            sSQLCmd = sSQLCmd & ",J0071"
                            sSQLCmd = sSQLCmd & ",J0072"
                            sSQLCmd = sSQLCmd & ",J0073"
                            sSQLCmd = sSQLCmd & ",J0075"
                            sSQLCmd = sSQLCmd & ",J0076"
                            sSQLCmd = sSQLCmd & ",J0078"
                            sSQLCmd = sSQLCmd & ",J0079"
                            sSQLCmd = sSQLCmd & ",J0081"
                            sSQLCmd = sSQLCmd & ",J0082"
                            sSQLCmd = sSQLCmd & ",J0083"
                            sSQLCmd = sSQLCmd & ",J0085"
                            sSQLCmd = sSQLCmd & ",J0086"
                            sSQLCmd = sSQLCmd & ",J0088"
                            sSQLCmd = sSQLCmd & ",J0089"
                            sSQLCmd = sSQLCmd & ",J0091"
                            sSQLCmd = sSQLCmd & ",J0092"
                            sSQLCmd = sSQLCmd & ",J0093"
                            sSQLCmd = sSQLCmd & ",J0095"
                            sSQLCmd = sSQLCmd & ",J0096"
                            sSQLCmd = sSQLCmd & ",J0098"
                            sSQLCmd = sSQLCmd & ",J0099"
                            sSQLCmd = sSQLCmd & ",J0101"
                            sSQLCmd = sSQLCmd & ",J0102"
                            sSQLCmd = sSQLCmd & ",J0103"
                            sSQLCmd = sSQLCmd & ",J0105"
                            sSQLCmd = sSQLCmd & ",J0106"
                            sSQLCmd = sSQLCmd & ",J0108"
                            sSQLCmd = sSQLCmd & ",J0109"
                            sSQLCmd = sSQLCmd & ",J0111"
                            sSQLCmd = sSQLCmd & ",J0112"
                            sSQLCmd = sSQLCmd & ",J0113"
                            sSQLCmd = sSQLCmd & ",J0115"
                            sSQLCmd = sSQLCmd & ",J0116"
                            sSQLCmd = sSQLCmd & ",J0118"
                            sSQLCmd = sSQLCmd & ",J0119"
                            sSQLCmd = sSQLCmd & ",J0121"
                            sSQLCmd = sSQLCmd & ",J0122"
                            ' Columns J0131 to J0193 take aryData2 in order.
                            sSQLCmd = sSQLCmd & ",J0131"
                            sSQLCmd = sSQLCmd & ",J0132"
                            sSQLCmd = sSQLCmd & ",J0133"
                            sSQLCmd = sSQLCmd & ",J0135"
                            sSQLCmd = sSQLCmd & ",J0136"
                            sSQLCmd = sSQLCmd & ",J0137"
                            sSQLCmd = sSQLCmd & ",J0138"
                            sSQLCmd = sSQLCmd & ",J0139"
                            sSQLCmd = sSQLCmd & ",J0141"
                            sSQLCmd = sSQLCmd & ",J0142"
                            sSQLCmd = sSQLCmd & ",J0143"
                            sSQLCmd = sSQLCmd & ",J0145"
                            sSQLCmd = sSQLCmd & ",J0146"
                            sSQLCmd = sSQLCmd & ",J0147"
                            sSQLCmd = sSQLCmd & ",J0148"
                            sSQLCmd = sSQLCmd & ",J0149"
                            sSQLCmd = sSQLCmd & ",J0151"
                            sSQLCmd = sSQLCmd & ",J0152"
                            sSQLCmd = sSQLCmd & ",J0161"
                            sSQLCmd = sSQLCmd & ",J0162"
                            sSQLCmd = sSQLCmd & ",J0163"
                            sSQLCmd = sSQLCmd & ",J0165"
                            sSQLCmd = sSQLCmd & ",J0166"
                            sSQLCmd = sSQLCmd & ",J0167"
                            sSQLCmd = sSQLCmd & ",J0168"
                            sSQLCmd = sSQLCmd & ",J0169"
                            sSQLCmd = sSQLCmd & ",J0171"
                            sSQLCmd = sSQLCmd & ",J0172"
                            sSQLCmd = sSQLCmd & ",J0173"
                            sSQLCmd = sSQLCmd & ",J0175"
                            sSQLCmd = sSQLCmd & ",J0176"
                            sSQLCmd = sSQLCmd & ",J0177"
                            sSQLCmd = sSQLCmd & ",J0178"
                            sSQLCmd = sSQLCmd & ",J0179"
                            sSQLCmd = sSQLCmd & ",J0181"
                            sSQLCmd = sSQLCmd & ",J0182"
                            sSQLCmd = sSQLCmd & ",J0191"
                            sSQLCmd = sSQLCmd & ",J0192"
                            sSQLCmd = sSQLCmd & ",J0193"
                            sSQLCmd = sSQLCmd & ",SEL"
                            sSQLCmd = sSQLCmd & ",CDATE"
                            ' The values start here and follow the column list above one for one.
                            sSQLCmd = sSQLCmd & ") Values  ("
                            ' NENDO is quoted the same way as in the UPDATE.
                            sSQLCmd = sSQLCmd & " '" & NENDO & "'"
                            ' TUKI is always null for these rows, matching the UPDATE.
                            sSQLCmd = sSQLCmd & ", null"
                            ' TCD comes from the argument, as a number, not from the column's row
                            ' 1.
                            sSQLCmd = sSQLCmd & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is the unquoted three-digit text, the same literal used in the
                            ' UPDATE.
                            sSQLCmd = sSQLCmd & "," & Val(JISYFDW2(2, I)).ToString("000")
                            ' DIV is the literal 00, the same as the division used inside CHKKEY.
                            sSQLCmd = sSQLCmd & "," & "00"
                            ' The key is escaped the same way as in the UPDATE's WHERE clause, so
                            ' a later UPDATE finds this row.
                            sSQLCmd = sSQLCmd & ",'" & CHKKEY.Replace("'", "''") & "'"
                            ' The same hundred-million scaling as in the UPDATE's J0001.
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(0)) / 100000000
                            ' tmpData(1) to tmpData(42) follow for J0011 to J0062.
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(1))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(2))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(3))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(4))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(5))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(6))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(7))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(8))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(9))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(10))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(11))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(12))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(13))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(14))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(15))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(16))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(17))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(18))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(19))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(20))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(21))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(22))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(23))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(24))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(25))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(26))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(27))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(28))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(29))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(30))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(31))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(32))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(33))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(34))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(35))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(36))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(37))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(38))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(39))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(40))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(41))
                            sSQLCmd = sSQLCmd & "," & Val(tmpData(42))
                            ' aryData1(0) to aryData1(36) follow for J0071 to J0122.
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(0))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(1))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(2))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(3))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(4))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(5))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(6))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(7))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(8))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(9))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(10))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(11))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(12))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(13))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(14))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(15))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(16))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(17))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(18))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(19))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(20))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(21))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(22))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(23))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(24))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(25))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(26))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(27))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(28))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(29))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(30))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(31))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(32))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(33))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(34))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(35))
                            sSQLCmd = sSQLCmd & "," & Val(aryData1(36))
                            ' aryData2(0) to aryData2(38) follow for J0131 to J0193.
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(0))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(1))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(2))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(3))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(4))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(5))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(6))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(7))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(8))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(9))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(10))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(11))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(12))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(13))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(14))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(15))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(16))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(17))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(18))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(19))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(20))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(21))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(22))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(23))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(24))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(25))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(26))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(27))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(28))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(29))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(30))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(31))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(32))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(33))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(34))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(35))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(36))
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(37))
                            ' The same hundred-million scaling as the UPDATE's J0193, so both
                            ' paths store identical values.
                            sSQLCmd = sSQLCmd & "," & Val(aryData2(38)) / 100000000
                            ' SEL is 0, as in the UPDATE.
                            sSQLCmd = sSQLCmd & "," & "0"
                            ' CDATE is today's date as culture-formatted text, as in the UPDATE.
                            sSQLCmd = sSQLCmd & ", '" & DateTime.Today & "'"
                            sSQLCmd = sSQLCmd & ")"
                            ' The result of the INSERT is not checked. Only an exception from
                            ' ExecuteSql5 stops processing.
                            dbj.ExecuteSql5(sSQLCmd)
                        End If
                    End If
                End If

            Next
        Catch ex As Exception
            ' Any failure in any column aborts the whole loop. Columns already written stay
            ' written. The message is prefixed with the method name and the original exception is
            ' kept as the inner exception.
            Throw New Exception("DJIY08021 " & ex.Message, ex)
        End Try
        '
        bln = True
        ' True means every used column was handled without an exception. This includes the case
        ' where no column matched and nothing was written.
        Return bln

    End Function


End Class
