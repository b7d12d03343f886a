' Builds Y07031 summary rows in table JISY0813 from the shared two-dimensional work array
' JISYFDW2, doing one update-or-insert per qualifying row. DJIY07031 walks the array's rows until
' the first blank year cell. It keeps rows whose form cell is Y07031, whose record cell is 01 and
' whose derived start date lies in the caller's range, and it needs ワーク有 to return True before
' touching the database. For each kept row it fetches the REC=02 and REC=03 record sets with
' ワーク参照1 and builds an UPDATE keyed on a composed CHKKEY. When dbj.ExecuteSql5 returns zero or
' less for that UPDATE, it builds and runs an INSERT with the same values. JISYFDW2 and dbj must
' be ready before the call, and any failure reaches the caller as an exception whose message
' starts with DJIY07031.
Option Explicit On
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 are compared as text against the start date string built below. They must be
    ''' written in the same form the current culture gives a Date converted to String, or rows are
    ''' wrongly kept or dropped. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes unchanged and unquoted into both the key and
    ''' the TCD column. The result is False only when JISYFDW2 is Nothing and True once the loop
    ''' ends.
    ''' </summary>
    Public Function DJIY07031(ByVal g開始年度 As String,
                              ByVal g終了年度 As String,
                              ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                              ) As Boolean
        ' Set to True just before the return, once the loop has ended.
        Dim RTC As Boolean = False

        Try
            ' Holds the UPDATE and then the INSERT of each row, and is emptied before each
            ' statement is built.
            Dim sSql As String = ""

            ' With no work array there is nothing to read, so the method leaves before any
            ' database work.
            If JISYFDW2 Is Nothing Then
                RTC = False
                ' Exit Function hands back the function's own default value, which for a Boolean
                ' is False, so the caller sees False here.
                Exit Function
            End If

            '-----------------------------------------------
            '総括票作成(TABLE)
            '   CALL DJIY07031
            '-----------------------------------------------
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                '---< 対象ﾃﾞｰﾀ無し? >---
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    ' Rows are read in order along the second dimension, and the first row whose
                    ' year cell (index 0) is Nothing or empty ends the whole pass. Filled rows
                    ' after such a gap are never processed.
                    Exit For
                End If

                ' Takes the 80 cells of the current row that start at first-dimension index 8, so
                ' fDATA(0) is JISYFDW2(8, i) and fDATA(79) is JISYFDW2(87, i). Only fDATA(0) to
                ' fDATA(43) are written to the table below.
                Dim fDATA(79) As String
                For j As Integer = 0 To 80 - 1
                    ' Reads first-dimension indexes 8 to 87, so an array with fewer than 88
                    ' entries in that dimension throws here, and the Catch rewraps the error.
                    fDATA(j) = JISYFDW2(j + 8, i)
                Next

                '---< 刷新年月日 >---
                Dim s開始年月日 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The year cell is an offset from 2000: a cell of 2 gives 2002, the text 20020101
                ' and then the Date 1 January 2002. Assigning that Date to a String formats it by
                ' the current culture, and the range check, the NENDO column and the key year all
                ' use that text. A non-numeric cell gives Val 0 and the year 2000. A cell of 8000
                ' gives the five-digit 10000, the substrings read 1000/00/10, and Date.Parse
                ' throws.
                Dim s開始年月日String As String = Date.Parse(s開始年月日.Substring(0, 4) & "/" & s開始年月日.Substring(4, 2) & "/" & s開始年月日.Substring(6, 2))

                ' sTCD and sDIV get values only in the qualifying branch: sTCD always takes the
                ' prefecture parameter and sDIV the fixed 00.
                Dim sTCD As String
                Dim sDIV As String

                '---<対象が総括票か? >---
                If JISYFDW2(7, i) = "Y07031" And
                    JISYFDW2(3, i) = "01" And
                    s開始年月日String >= g開始年度 And
                    s開始年月日String <= g終了年度 Then

                    ' The key year comes from parsing the culture-formatted start date back into a
                    ' Date, so that text must parse again. The key is that year, six zeros, this
                    ' TCD as passed, the insurer cell padded to three digits and DIV as two
                    ' digits. With year 2002, TCD 13 and insurer cell 5 the key is 2002 + 000000 +
                    ' 13 + 005 + 00 = 20020000001300500. TCD is not padded, so a TCD of 1 and one
                    ' of 01 give different keys.
                    sTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Integer.Parse turns this value into the key's last two digits, so it must
                    ' stay a whole number or the parse throws.
                    sDIV = "00"

                    '----------------------------------------------
                    'チェックキー
                    '       第１～第４桁目
                    '           マニフェスト年度の西暦年
                    '           （令和２年度であれば２０２０年と表す）
                    '       第５～第６桁目
                    '           固定で００
                    '       第７～第８桁目
                    '           固定で００
                    '----------------------------------------------
                    Dim s刷新年度 As String = Date.Parse(s開始年月日String).ToString("yyyy")
                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    Dim sCHKKEY As String = s刷新年度 & "000000" & sTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(sDIV).ToString("00")

                    '----------------------------------------------
                    '保険者マスタがあれば作成する。
                    '----------------------------------------------
                    '---<保険者マスタがある?>---
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' Reached only when ワーク有 returns True for this row's insurer cell; any
                        ' other row is skipped with no SQL. sVar1 comes from the REC=02 records
                        ' and sVar2 from the REC=03 records that share this row's year, TCD and
                        ' HCD cells. The index of the row after the current one is passed as the
                        ' last argument.
                        Dim sVar1() As String
                        ' sVar1 is read at indexes 0 to 37 and sVar2 at 0 to 38 below, so they
                        ' need at least 38 and 39 entries. A shorter or Nothing result raises an
                        ' exception that ends the method through the Catch.
                        Dim sVar2() As String

                        '----------------------------------------------
                        'Y07031を取得する(金額)
                        '----------------------------------------------
                        sVar1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07031 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        '----------------------------------------------
                        'Y07031を取得する(数量)
                        '----------------------------------------------
                        sVar2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07031 AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The UPDATE runs first, and the INSERT runs only if it returns zero or
                        ' less. A rerun over the same data therefore overwrites the row with that
                        ' CHKKEY instead of adding another.
                        sSql = ""

                        sSql = sSql & "UPDATE JISY0813"
                        sSql = sSql & "   SET "

                        ' NENDO stores the whole culture-formatted start date text, quoted, not
                        ' just the year.
                        sSql = sSql & "NENDO = '" & s開始年月日String & "'"
                        ' TUKI is null for every row this method writes.
                        sSql = sSql & ",TUKI = null"
                        ' TCD is the parameter exactly as passed, without quotes, so it must
                        ' already be text the SQL accepts as a literal, such as a number.
                        sSql = sSql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The insurer cell is padded to three digits, so 5 becomes 005. It is
                        ' written without quotes, so the statement carries it as a numeric
                        ' literal.
                        sSql = sSql & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' Unquoted 00, the same fixed DIV that forms the key's last two digits.
                        sSql = sSql & ",DIV = 00"

                        ' Doubling single quotes is the standard SQL escape inside a quoted string
                        ' literal.
                        sSql = sSql & ",CHKKEY = '" & sCHKKEY.Replace("'", "''") & "'"

                        ' The first data cell is divided by 100000000 before storing, so 250000000
                        ' becomes 2.5. The Double result becomes text through default formatting,
                        ' and J0193 at the end of the list is scaled the same way.
                        sSql = sSql & ",J0001 = " & Val(fDATA(0)) / 100000000
                        ' fDATA(1) to fDATA(43) fill J0011 to J0063 in order without scaling. Val
                        ' yields 0 for an empty or non-numeric cell, so a missing amount is stored
                        ' as zero rather than null.
                        sSql = sSql & ",J0011 = " & Val(fDATA(1))
                        sSql = sSql & ",J0012 = " & Val(fDATA(2))
                        sSql = sSql & ",J0013 = " & Val(fDATA(3))
                        sSql = sSql & ",J0015 = " & Val(fDATA(4))
                        sSql = sSql & ",J0016 = " & Val(fDATA(5))
                        sSql = sSql & ",J0017 = " & Val(fDATA(6))
                        sSql = sSql & ",J0018 = " & Val(fDATA(7))
                        sSql = sSql & ",J0019 = " & Val(fDATA(8))
                        sSql = sSql & ",J0021 = " & Val(fDATA(9))
                        sSql = sSql & ",J0022 = " & Val(fDATA(10))
                        sSql = sSql & ",J0023 = " & Val(fDATA(11))
                        sSql = sSql & ",J0025 = " & Val(fDATA(12))
                        sSql = sSql & ",J0026 = " & Val(fDATA(13))
                        sSql = sSql & ",J0027 = " & Val(fDATA(14))
                        sSql = sSql & ",J0028 = " & Val(fDATA(15))
                        sSql = sSql & ",J0029 = " & Val(fDATA(16))
                        sSql = sSql & ",J0031 = " & Val(fDATA(17))
                        sSql = sSql & ",J0032 = " & Val(fDATA(18))
                        sSql = sSql & ",J0033 = " & Val(fDATA(19))
                        sSql = sSql & ",J0035 = " & Val(fDATA(20))
                        sSql = sSql & ",J0036 = " & Val(fDATA(21))
                        sSql = sSql & ",J0037 = " & Val(fDATA(22))
                        sSql = sSql & ",J0038 = " & Val(fDATA(23))
                        sSql = sSql & ",J0039 = " & Val(fDATA(24))
                        sSql = sSql & ",J0041 = " & Val(fDATA(25))
                        sSql = sSql & ",J0042 = " & Val(fDATA(26))
                        sSql = sSql & ",J0043 = " & Val(fDATA(27))
                        sSql = sSql & ",J0045 = " & Val(fDATA(28))
                        sSql = sSql & ",J0046 = " & Val(fDATA(29))
                        sSql = sSql & ",J0047 = " & Val(fDATA(30))
                        sSql = sSql & ",J0048 = " & Val(fDATA(31))
                        sSql = sSql & ",J0049 = " & Val(fDATA(32))
                        sSql = sSql & ",J0051 = " & Val(fDATA(33))
                        sSql = sSql & ",J0052 = " & Val(fDATA(34))
                        sSql = sSql & ",J0053 = " & Val(fDATA(35))
                        sSql = sSql & ",J0055 = " & Val(fDATA(36))
                        sSql = sSql & ",J0056 = " & Val(fDATA(37))
                        sSql = sSql & ",J0057 = " & Val(fDATA(38))
                        sSql = sSql & ",J0058 = " & Val(fDATA(39))
                        sSql = sSql & ",J0059 = " & Val(fDATA(40))
                        sSql = sSql & ",J0061 = " & Val(fDATA(41))
                        sSql = sSql & ",J0062 = " & Val(fDATA(42))
                        sSql = sSql & ",J0063 = " & Val(fDATA(43))
                        ' The 38 entries of sVar1 fill J0071 to J0123. The column numbers skip
                        ' values such as J0074, J0077 and J0080, so the array index and the column
                        ' suffix do not move in step.
                        sSql = sSql & ",J0071 = " & Val(sVar1(0))
                        sSql = sSql & ",J0072 = " & Val(sVar1(1))
                        sSql = sSql & ",J0073 = " & Val(sVar1(2))
                        sSql = sSql & ",J0075 = " & Val(sVar1(3))
                        sSql = sSql & ",J0076 = " & Val(sVar1(4))
                        sSql = sSql & ",J0078 = " & Val(sVar1(5))
                        sSql = sSql & ",J0079 = " & Val(sVar1(6))
                        sSql = sSql & ",J0081 = " & Val(sVar1(7))
                        sSql = sSql & ",J0082 = " & Val(sVar1(8))
                        sSql = sSql & ",J0083 = " & Val(sVar1(9))
                        sSql = sSql & ",J0085 = " & Val(sVar1(10))
                        sSql = sSql & ",J0086 = " & Val(sVar1(11))
                        sSql = sSql & ",J0088 = " & Val(sVar1(12))
                        sSql = sSql & ",J0089 = " & Val(sVar1(13))
                        sSql = sSql & ",J0091 = " & Val(sVar1(14))
                        sSql = sSql & ",J0092 = " & Val(sVar1(15))
                        sSql = sSql & ",J0093 = " & Val(sVar1(16))
                        sSql = sSql & ",J0095 = " & Val(sVar1(17))
                        sSql = sSql & ",J0096 = " & Val(sVar1(18))
                        sSql = sSql & ",J0098 = " & Val(sVar1(19))
                        sSql = sSql & ",J0099 = " & Val(sVar1(20))
                        sSql = sSql & ",J0101 = " & Val(sVar1(21))
                        sSql = sSql & ",J0102 = " & Val(sVar1(22))
                        sSql = sSql & ",J0103 = " & Val(sVar1(23))
                        sSql = sSql & ",J0105 = " & Val(sVar1(24))
                        sSql = sSql & ",J0106 = " & Val(sVar1(25))
                        sSql = sSql & ",J0108 = " & Val(sVar1(26))
                        sSql = sSql & ",J0109 = " & Val(sVar1(27))
                        sSql = sSql & ",J0111 = " & Val(sVar1(28))
                        sSql = sSql & ",J0112 = " & Val(sVar1(29))
                        sSql = sSql & ",J0113 = " & Val(sVar1(30))
                        sSql = sSql & ",J0115 = " & Val(sVar1(31))
                        sSql = sSql & ",J0116 = " & Val(sVar1(32))
                        sSql = sSql & ",J0118 = " & Val(sVar1(33))
                        sSql = sSql & ",J0119 = " & Val(sVar1(34))
                        sSql = sSql & ",J0121 = " & Val(sVar1(35))
                        sSql = sSql & ",J0122 = " & Val(sVar1(36))
                        sSql = sSql & ",J0123 = " & Val(sVar1(37))
                        ' sVar2(0) to sVar2(37) fill J0131 to J0192, and sVar2(38) goes to J0193.
                        sSql = sSql & ",J0131 = " & Val(sVar2(0))
                        sSql = sSql & ",J0132 = " & Val(sVar2(1))
                        sSql = sSql & ",J0133 = " & Val(sVar2(2))
                        sSql = sSql & ",J0135 = " & Val(sVar2(3))
                        sSql = sSql & ",J0136 = " & Val(sVar2(4))
                        sSql = sSql & ",J0137 = " & Val(sVar2(5))
                        sSql = sSql & ",J0138 = " & Val(sVar2(6))
                        sSql = sSql & ",J0139 = " & Val(sVar2(7))
                        sSql = sSql & ",J0141 = " & Val(sVar2(8))
                        sSql = sSql & ",J0142 = " & Val(sVar2(9))
                        sSql = sSql & ",J0143 = " & Val(sVar2(10))
                        sSql = sSql & ",J0145 = " & Val(sVar2(11))
                        sSql = sSql & ",J0146 = " & Val(sVar2(12))
                        sSql = sSql & ",J0147 = " & Val(sVar2(13))
                        sSql = sSql & ",J0148 = " & Val(sVar2(14))
                        sSql = sSql & ",J0149 = " & Val(sVar2(15))
                        sSql = sSql & ",J0151 = " & Val(sVar2(16))
                        sSql = sSql & ",J0152 = " & Val(sVar2(17))
                        sSql = sSql & ",J0161 = " & Val(sVar2(18))
                        sSql = sSql & ",J0162 = " & Val(sVar2(19))
                        sSql = sSql & ",J0163 = " & Val(sVar2(20))
                        sSql = sSql & ",J0165 = " & Val(sVar2(21))
                        sSql = sSql & ",J0166 = " & Val(sVar2(22))
                        sSql = sSql & ",J0167 = " & Val(sVar2(23))
                        sSql = sSql & ",J0168 = " & Val(sVar2(24))
                        sSql = sSql & ",J0169 = " & Val(sVar2(25))
                        sSql = sSql & ",J0171 = " & Val(sVar2(26))
                        sSql = sSql & ",J0172 = " & Val(sVar2(27))
                        sSql = sSql & ",J0173 = " & Val(sVar2(28))
                        sSql = sSql & ",J0175 = " & Val(sVar2(29))
                        sSql = sSql & ",J0176 = " & Val(sVar2(30))
                        sSql = sSql & ",J0177 = " & Val(sVar2(31))
                        sSql = sSql & ",J0178 = " & Val(sVar2(32))
                        sSql = sSql & ",J0179 = " & Val(sVar2(33))
                        sSql = sSql & ",J0181 = " & Val(sVar2(34))
                        sSql = sSql & ",J0182 = " & Val(sVar2(35))
                        sSql = sSql & ",J0191 = " & Val(sVar2(36))
                        sSql = sSql & ",J0192 = " & Val(sVar2(37))
                        ' Scaled like J0001, so an entry of 100000000 is stored as 1.
                        sSql = sSql & ",J0193 = " & Val(sVar2(38)) / 100000000

                        ' SEL is set to 0 on every write.
                        sSql = sSql & ",SEL = 0"
                        ' CDATE gets today's date with no time of day, converted to text by the
                        ' current culture and quoted.
                        sSql = sSql & ",CDATE = '" & Date.Today & "'"

                        sSql = sSql & " WHERE "
                        ' Matching on CHKKEY alone means every existing row with that key gets
                        ' these values.
                        sSql = sSql & "CHKKEY = '" & sCHKKEY.Replace("'", "''") & "'"

                        ' A result of zero or less from ExecuteSql5 leads to the INSERT; any
                        ' positive result skips it.
                        If dbj.ExecuteSql5(sSql) <= 0 Then
                            ' Starts the INSERT text afresh so nothing of the UPDATE remains in
                            ' it.
                            sSql = ""

                            ' The column list and the values list must keep the same order and
                            ' length. Adding a J column means adding it to the UPDATE, to this
                            ' list and to the values list at matching positions.
                            sSql = sSql & "Insert Into JISY0813"
                            sSql = sSql & "  ("
                            sSql = sSql & "NENDO"
                            sSql = sSql & ",TUKI"
                            sSql = sSql & ",TCD"
                            sSql = sSql & ",HCD"
                            sSql = sSql & ",DIV"
                            sSql = sSql & ",CHKKEY"

                            ' The same 121 J columns as the UPDATE, in the same order: 44 from
                            ' fDATA, 38 from sVar1 and 39 from sVar2.
                            sSql = sSql & ",J0001"
                            sSql = sSql & ",J0011"
                            sSql = sSql & ",J0012"
                            sSql = sSql & ",J0013"
                            sSql = sSql & ",J0015"
                            sSql = sSql & ",J0016"
                            sSql = sSql & ",J0017"
                            sSql = sSql & ",J0018"
                            sSql = sSql & ",J0019"
                            sSql = sSql & ",J0021"
                            sSql = sSql & ",J0022"
                            sSql = sSql & ",J0023"
                            sSql = sSql & ",J0025"
                            sSql = sSql & ",J0026"
                            sSql = sSql & ",J0027"
                            sSql = sSql & ",J0028"
                            sSql = sSql & ",J0029"
                            sSql = sSql & ",J0031"
                            sSql = sSql & ",J0032"
                            sSql = sSql & ",J0033"
                            sSql = sSql & ",J0035"
                            sSql = sSql & ",J0036"
                            sSql = sSql & ",J0037"
                            sSql = sSql & ",J0038"
                            sSql = sSql & ",J0039"
                            sSql = sSql & ",J0041"
                            sSql = sSql & ",J0042"
                            sSql = sSql & ",J0043"
                            sSql = sSql & ",J0045"
                            sSql = sSql & ",J0046"
                            sSql = sSql & ",J0047"
                            sSql = sSql & ",J0048"
                            sSql = sSql & ",J0049"
                            sSql = sSql & ",J0051"
                            sSql = sSql & ",J0052"
                            sSql = sSql & ",J0053"
                            sSql = sSql & ",J0055"
                            sSql = sSql & ",J0056"
                            sSql = sSql & ",J0057"
                            sSql = sSql & ",J0058"
                            sSql = sSql & ",J0059"
                            sSql = sSql & ",J0061"
                            sSql = sSql & ",J0062"
                            sSql = sSql & ",J0063"
                            sSql = sSql & ",J0071"
                            sSql = sSql & ",J0072"
                            sSql = sSql & ",J0073"
                            sSql = sSql & ",J0075"
                            sSql = sSql & ",J0076"
                            sSql = sSql & ",J0078"
                            sSql = sSql & ",J0079"
                            sSql = sSql & ",J0081"
                            sSql = sSql & ",J0082"
                            sSql = sSql & ",J0083"
                            sSql = sSql & ",J0085"
                            sSql = sSql & ",J0086"
                            sSql = sSql & ",J0088"
                            sSql = sSql & ",J0089"
                            sSql = sSql & ",J0091"
                            sSql = sSql & ",J0092"
                            sSql = sSql & ",J0093"
                            sSql = sSql & ",J0095"
                            sSql = sSql & ",J0096"
                            sSql = sSql & ",J0098"
                            sSql = sSql & ",J0099"
                            sSql = sSql & ",J0101"
                            sSql = sSql & ",J0102"
                            sSql = sSql & ",J0103"
                            sSql = sSql & ",J0105"
                            sSql = sSql & ",J0106"
                            sSql = sSql & ",J0108"
                            sSql = sSql & ",J0109"
                            sSql = sSql & ",J0111"
                            sSql = sSql & ",J0112"
                            sSql = sSql & ",J0113"
                            sSql = sSql & ",J0115"
                            sSql = sSql & ",J0116"
                            sSql = sSql & ",J0118"
                            sSql = sSql & ",J0119"
                            sSql = sSql & ",J0121"
                            sSql = sSql & ",J0122"
                            sSql = sSql & ",J0123"
                            sSql = sSql & ",J0131"
                            sSql = sSql & ",J0132"
                            sSql = sSql & ",J0133"
                            sSql = sSql & ",J0135"
                            sSql = sSql & ",J0136"
                            sSql = sSql & ",J0137"
                            sSql = sSql & ",J0138"
                            sSql = sSql & ",J0139"
                            sSql = sSql & ",J0141"
                            sSql = sSql & ",J0142"
                            sSql = sSql & ",J0143"
                            sSql = sSql & ",J0145"
                            sSql = sSql & ",J0146"
                            sSql = sSql & ",J0147"
                            sSql = sSql & ",J0148"
                            sSql = sSql & ",J0149"
                            sSql = sSql & ",J0151"
                            sSql = sSql & ",J0152"
                            sSql = sSql & ",J0161"
                            sSql = sSql & ",J0162"
                            sSql = sSql & ",J0163"
                            sSql = sSql & ",J0165"
                            sSql = sSql & ",J0166"
                            sSql = sSql & ",J0167"
                            sSql = sSql & ",J0168"
                            sSql = sSql & ",J0169"
                            sSql = sSql & ",J0171"
                            sSql = sSql & ",J0172"
                            sSql = sSql & ",J0173"
                            sSql = sSql & ",J0175"
                            sSql = sSql & ",J0176"
                            sSql = sSql & ",J0177"
                            sSql = sSql & ",J0178"
                            sSql = sSql & ",J0179"
                            sSql = sSql & ",J0181"
                            sSql = sSql & ",J0182"
                            sSql = sSql & ",J0191"
                            sSql = sSql & ",J0192"
                            sSql = sSql & ",J0193"

                            sSql = sSql & ",SEL"
                            sSql = sSql & ",CDATE"

                            sSql = sSql & ") Values  ("

                            ' These values mirror the UPDATE's SET clause one for one: start date
                            ' text, null month, TCD as passed, three-digit HCD, DIV 00 and the
                            ' escaped key.
                            sSql = sSql & " '" & s開始年月日String & "'"
                            sSql = sSql & ", " & "null"
                            sSql = sSql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sSql = sSql & "," & Val(JISYFDW2(2, i)).ToString("000")
                            sSql = sSql & "," & "00"
                            sSql = sSql & ",'" & sCHKKEY.Replace("'", "''") & "'"

                            ' Scaled as in the UPDATE: only the first and the last J values are
                            ' divided by 100000000.
                            sSql = sSql & "," & Val(fDATA(0)) / 100000000
                            sSql = sSql & "," & Val(fDATA(1))
                            sSql = sSql & "," & Val(fDATA(2))
                            sSql = sSql & "," & Val(fDATA(3))
                            sSql = sSql & "," & Val(fDATA(4))
                            sSql = sSql & "," & Val(fDATA(5))
                            sSql = sSql & "," & Val(fDATA(6))
                            sSql = sSql & "," & Val(fDATA(7))
                            sSql = sSql & "," & Val(fDATA(8))
                            sSql = sSql & "," & Val(fDATA(9))
                            sSql = sSql & "," & Val(fDATA(10))
                            sSql = sSql & "," & Val(fDATA(11))
                            sSql = sSql & "," & Val(fDATA(12))
                            sSql = sSql & "," & Val(fDATA(13))
                            sSql = sSql & "," & Val(fDATA(14))
                            sSql = sSql & "," & Val(fDATA(15))
                            sSql = sSql & "," & Val(fDATA(16))
                            sSql = sSql & "," & Val(fDATA(17))
                            sSql = sSql & "," & Val(fDATA(18))
                            sSql = sSql & "," & Val(fDATA(19))
                            sSql = sSql & "," & Val(fDATA(20))
                            sSql = sSql & "," & Val(fDATA(21))
                            sSql = sSql & "," & Val(fDATA(22))
                            sSql = sSql & "," & Val(fDATA(23))
                            sSql = sSql & "," & Val(fDATA(24))
                            sSql = sSql & "," & Val(fDATA(25))
                            sSql = sSql & "," & Val(fDATA(26))
                            sSql = sSql & "," & Val(fDATA(27))
                            sSql = sSql & "," & Val(fDATA(28))
                            sSql = sSql & "," & Val(fDATA(29))
                            sSql = sSql & "," & Val(fDATA(30))
                            sSql = sSql & "," & Val(fDATA(31))
                            sSql = sSql & "," & Val(fDATA(32))
                            sSql = sSql & "," & Val(fDATA(33))
                            sSql = sSql & "," & Val(fDATA(34))
                            sSql = sSql & "," & Val(fDATA(35))
                            sSql = sSql & "," & Val(fDATA(36))
                            sSql = sSql & "," & Val(fDATA(37))
                            sSql = sSql & "," & Val(fDATA(38))
                            sSql = sSql & "," & Val(fDATA(39))
                            sSql = sSql & "," & Val(fDATA(40))
                            sSql = sSql & "," & Val(fDATA(41))
                            sSql = sSql & "," & Val(fDATA(42))
                            sSql = sSql & "," & Val(fDATA(43))
                            ' sVar1 values start here, matching J0071 in the column list.
                            sSql = sSql & "," & Val(sVar1(0))
                            sSql = sSql & "," & Val(sVar1(1))
                            sSql = sSql & "," & Val(sVar1(2))
                            sSql = sSql & "," & Val(sVar1(3))
                            sSql = sSql & "," & Val(sVar1(4))
                            sSql = sSql & "," & Val(sVar1(5))
                            sSql = sSql & "," & Val(sVar1(6))
                            sSql = sSql & "," & Val(sVar1(7))
                            sSql = sSql & "," & Val(sVar1(8))
                            sSql = sSql & "," & Val(sVar1(9))
                            sSql = sSql & "," & Val(sVar1(10))
                            sSql = sSql & "," & Val(sVar1(11))
                            sSql = sSql & "," & Val(sVar1(12))
                            sSql = sSql & "," & Val(sVar1(13))
                            sSql = sSql & "," & Val(sVar1(14))
                            sSql = sSql & "," & Val(sVar1(15))
                            sSql = sSql & "," & Val(sVar1(16))
                            sSql = sSql & "," & Val(sVar1(17))
                            sSql = sSql & "," & Val(sVar1(18))
                            sSql = sSql & "," & Val(sVar1(19))
                            sSql = sSql & "," & Val(sVar1(20))
                            sSql = sSql & "," & Val(sVar1(21))
                            sSql = sSql & "," & Val(sVar1(22))
                            sSql = sSql & "," & Val(sVar1(23))
                            sSql = sSql & "," & Val(sVar1(24))
                            sSql = sSql & "," & Val(sVar1(25))
                            sSql = sSql & "," & Val(sVar1(26))
                            sSql = sSql & "," & Val(sVar1(27))
                            sSql = sSql & "," & Val(sVar1(28))
                            sSql = sSql & "," & Val(sVar1(29))
                            sSql = sSql & "," & Val(sVar1(30))
                            sSql = sSql & "," & Val(sVar1(31))
                            sSql = sSql & "," & Val(sVar1(32))
                            sSql = sSql & "," & Val(sVar1(33))
                            sSql = sSql & "," & Val(sVar1(34))
                            sSql = sSql & "," & Val(sVar1(35))
                            sSql = sSql & "," & Val(sVar1(36))
                            sSql = sSql & "," & Val(sVar1(37))
                            ' sVar2 values start here, matching J0131 in the column list.
                            sSql = sSql & "," & Val(sVar2(0))
                            sSql = sSql & "," & Val(sVar2(1))
                            sSql = sSql & "," & Val(sVar2(2))
                            sSql = sSql & "," & Val(sVar2(3))
                            sSql = sSql & "," & Val(sVar2(4))
                            sSql = sSql & "," & Val(sVar2(5))
                            sSql = sSql & "," & Val(sVar2(6))
                            sSql = sSql & "," & Val(sVar2(7))
                            sSql = sSql & "," & Val(sVar2(8))
                            sSql = sSql & "," & Val(sVar2(9))
                            sSql = sSql & "," & Val(sVar2(10))
                            sSql = sSql & "," & Val(sVar2(11))
                            sSql = sSql & "," & Val(sVar2(12))
                            sSql = sSql & "," & Val(sVar2(13))
                            sSql = sSql & "," & Val(sVar2(14))
                            sSql = sSql & "," & Val(sVar2(15))
                            sSql = sSql & "," & Val(sVar2(16))
                            sSql = sSql & "," & Val(sVar2(17))
                            sSql = sSql & "," & Val(sVar2(18))
                            sSql = sSql & "," & Val(sVar2(19))
                            sSql = sSql & "," & Val(sVar2(20))
                            sSql = sSql & "," & Val(sVar2(21))
                            sSql = sSql & "," & Val(sVar2(22))
                            sSql = sSql & "," & Val(sVar2(23))
                            sSql = sSql & "," & Val(sVar2(24))
                            sSql = sSql & "," & Val(sVar2(25))
                            sSql = sSql & "," & Val(sVar2(26))
                            sSql = sSql & "," & Val(sVar2(27))
                            sSql = sSql & "," & Val(sVar2(28))
                            sSql = sSql & "," & Val(sVar2(29))
                            sSql = sSql & "," & Val(sVar2(30))
                            sSql = sSql & "," & Val(sVar2(31))
                            sSql = sSql & "," & Val(sVar2(32))
                            sSql = sSql & "," & Val(sVar2(33))
                            sSql = sSql & "," & Val(sVar2(34))
                            sSql = sSql & "," & Val(sVar2(35))
                            sSql = sSql & "," & Val(sVar2(36))
                            sSql = sSql & "," & Val(sVar2(37))
                            sSql = sSql & "," & Val(sVar2(38)) / 100000000

                            ' SEL 0 and today's date, as in the UPDATE.
                            sSql = sSql & "," & "0"
                            sSql = sSql & ", '" & Date.Today & "'"
                            sSql = sSql & ")"

                            ' The INSERT's return value is not examined, and the loop goes on to
                            ' the next row unless this call throws.
                            dbj.ExecuteSql5(sSql)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any exception is thrown again with the method name before its message and the
            ' original kept as InnerException. This covers index, parse and database errors, so a
            ' failure never comes back as False.
            Throw New Exception("DJIY07031 " & ex.Message, ex)
        End Try

        ' Reached when the loop ends, either at the first blank year cell or after every column of
        ' the second dimension.
        RTC = True
EXT:
        ' The early exit for a Nothing array is the only path that returns False; reaching this
        ' line means True.
        Return RTC
    End Function

End Class
