' Writes form Y0501H figures from the two-dimensional work array JISYFDW2 into table JISY061, one
' table row per qualifying array column. The method walks the columns in order until it meets an
' empty year cell. It keeps only columns with form code Y0501H, record type "01" and a year inside
' the caller's range, and then checks the insurer code with ワーク有. For each such column it fetches
' a matching type "02" record through ワーク参照1 and merges both records into one UPDATE keyed on a
' built check key, falling back to an INSERT. Option Strict Off is relied on, because Date values
' are assigned to String variables and the year range is tested by text comparison.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False without touching the table when JISYFDW2 is Nothing, and True once every
    ''' column has been processed. Any exception, including one from a failed date parse or a short
    ''' ary, is rethrown wrapped, so the caller sees either True or an exception. g開始年度 and g終了年度
    ''' are compared as text against the year built below, so they must be in the same short-date
    ''' text form for the range test to mean anything.
    ''' </summary>
    Function DJIY0501H(ByVal g開始年度 As String, _
                       ByVal g終了年度 As String, _
                       ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim rc As Boolean

        Try

            ' Exit Function returns the function's own implicit result, which is still its default
            ' False here; the assignment to rc does not change what is returned.
            If JISYFDW2 Is Nothing Then
                rc = False
                Exit Function
            End If

            Dim gSQL1 As String = ""

            ' Dimension 0 of JISYFDW2 holds the fields of one record and dimension 1 holds the
            ' records, so each i is one record. Within a record, field 0 is the year, 1 the
            ' prefecture, 2 the insurer, 3 the record type, 7 the form code, and 8 to 41 are
            ' figures.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first record with an empty or Nothing year ends the whole scan, so any
                ' records after a gap are never processed.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                '年度の"DATE型"
                Dim w年度D As String = String.Format("{0:0000}", Val(JISYFDW2(0, i)) + 2000) & "0101"
                ' Worked example: a year cell "18" gives Val 18, plus 2000 gives "2018", which
                ' becomes "20180101" and then "2018/01/01". Val reads only the leading number, so
                ' a non-numeric cell gives year 2000. The parsed Date is stored as text in the
                ' current culture's short date form, for example "2018/01/01" under a Japanese
                ' culture.
                Dim w年度 As String = Date.Parse(w年度D.Substring(0, 4) & "/" & w年度D.Substring(4, 2) & "/" & w年度D.Substring(6, 2))

                ' The comparison with the year bounds is a string comparison, not a date
                ' comparison. It only orders correctly while all three values share one
                ' fixed-width text format.
                If JISYFDW2(7, i) = "Y0501H" And JISYFDW2(3, i) = "01" And w年度 >= g開始年度 And w年度 <= g終了年度 Then

                    Dim w都道府県 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The division is always 1. It is held as text and re-parsed below, so the key
                    ' gets "01" and the SQL gets 1.
                    Dim w区分 As String = 1

                    ' Re-parses the culture-formatted year text to take just the four-digit year
                    ' for the key. The text must therefore be parseable under the same culture
                    ' that produced it.
                    Dim w作成年 As String = Date.Parse(w年度).ToString("yyyy")
                    ' The key is year, six zeros, prefecture text, insurer text and two-digit
                    ' division. For example, 2018, "13" and "005" give "20180000001300501". The
                    ' insurer code goes into the key as three digits, so "5" and "005" give the same
                    ' key.
                    Dim wCHKKEY As String = w作成年 & "000000" & w都道府県 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(w区分).ToString("00")

                    ' The insurer code of this record, the name 保険者マスタ, the column HCD and a
                    ' filter on the caller's prefecture with SEL=1 are passed to ワーク有. Records are
                    ' written only when it returns True; otherwise the record is skipped silently.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then

                        ' Fetches the type "02" record that shares this record's year, prefecture
                        ' and insurer, passing i + 1 as the last argument. The statements below
                        ' read ary(0) through ary(41), so a result with fewer than 42 elements
                        ' raises an index exception and aborts the whole run through the Catch.
                        Dim ary() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0501H AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        gSQL1 = ""

                        ' The UPDATE is tried first, and the INSERT below runs only if it reports
                        ' no affected rows, so a rerun over the same data refreshes existing rows
                        ' instead of duplicating them.
                        gSQL1 = gSQL1 & "UPDATE JISY061"
                        gSQL1 = gSQL1 & "   SET "

                        ' The year column receives the culture-formatted date text in quotes, for
                        ' example '2018/01/01', not the two-digit source value.
                        gSQL1 = gSQL1 & "NENDO = '" & w年度 & "'"

                        gSQL1 = gSQL1 & ",TUKI = null"

                        ' TCD is written as a number, while the check key keeps the prefecture
                        ' text unchanged. A prefecture "01" therefore gives TCD 1 but "01" inside
                        ' the key.
                        gSQL1 = gSQL1 & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

                        ' The insurer is formatted to three digits but written without quotes, so
                        ' "5" yields the literal 005. The database reads that as a numeric
                        ' literal, not as text.
                        gSQL1 = gSQL1 & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")

                        gSQL1 = gSQL1 & ",DIV = " & w区分

                        gSQL1 = gSQL1 & ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"

                        ' Record fields 8 to 41 fill the 34 columns J0011 to J0106 in this fixed
                        ' order. Val turns blank or non-numeric cells into 0, and it never emits
                        ' quotes, so these values cannot break the statement text.
                        gSQL1 = gSQL1 & ",J0011 = " & Val(JISYFDW2(8, i))
                        gSQL1 = gSQL1 & ",J0012 = " & Val(JISYFDW2(9, i))
                        gSQL1 = gSQL1 & ",J0013 = " & Val(JISYFDW2(10, i))
                        gSQL1 = gSQL1 & ",J0016 = " & Val(JISYFDW2(11, i))
                        gSQL1 = gSQL1 & ",J0021 = " & Val(JISYFDW2(12, i))
                        gSQL1 = gSQL1 & ",J0022 = " & Val(JISYFDW2(13, i))
                        gSQL1 = gSQL1 & ",J0023 = " & Val(JISYFDW2(14, i))
                        gSQL1 = gSQL1 & ",J0026 = " & Val(JISYFDW2(15, i))
                        gSQL1 = gSQL1 & ",J0032 = " & Val(JISYFDW2(16, i))
                        gSQL1 = gSQL1 & ",J0042 = " & Val(JISYFDW2(17, i))
                        gSQL1 = gSQL1 & ",J0051 = " & Val(JISYFDW2(18, i))
                        gSQL1 = gSQL1 & ",J0052 = " & Val(JISYFDW2(19, i))
                        gSQL1 = gSQL1 & ",J0053 = " & Val(JISYFDW2(20, i))
                        gSQL1 = gSQL1 & ",J0056 = " & Val(JISYFDW2(21, i))
                        gSQL1 = gSQL1 & ",J0061 = " & Val(JISYFDW2(22, i))
                        gSQL1 = gSQL1 & ",J0062 = " & Val(JISYFDW2(23, i))
                        gSQL1 = gSQL1 & ",J0063 = " & Val(JISYFDW2(24, i))
                        gSQL1 = gSQL1 & ",J0066 = " & Val(JISYFDW2(25, i))
                        gSQL1 = gSQL1 & ",J0071 = " & Val(JISYFDW2(26, i))
                        gSQL1 = gSQL1 & ",J0072 = " & Val(JISYFDW2(27, i))
                        gSQL1 = gSQL1 & ",J0073 = " & Val(JISYFDW2(28, i))
                        gSQL1 = gSQL1 & ",J0076 = " & Val(JISYFDW2(29, i))
                        gSQL1 = gSQL1 & ",J0081 = " & Val(JISYFDW2(30, i))
                        gSQL1 = gSQL1 & ",J0082 = " & Val(JISYFDW2(31, i))
                        gSQL1 = gSQL1 & ",J0083 = " & Val(JISYFDW2(32, i))
                        gSQL1 = gSQL1 & ",J0086 = " & Val(JISYFDW2(33, i))
                        gSQL1 = gSQL1 & ",J0091 = " & Val(JISYFDW2(34, i))
                        gSQL1 = gSQL1 & ",J0092 = " & Val(JISYFDW2(35, i))
                        gSQL1 = gSQL1 & ",J0093 = " & Val(JISYFDW2(36, i))
                        gSQL1 = gSQL1 & ",J0096 = " & Val(JISYFDW2(37, i))
                        gSQL1 = gSQL1 & ",J0101 = " & Val(JISYFDW2(38, i))
                        gSQL1 = gSQL1 & ",J0102 = " & Val(JISYFDW2(39, i))
                        gSQL1 = gSQL1 & ",J0103 = " & Val(JISYFDW2(40, i))
                        gSQL1 = gSQL1 & ",J0106 = " & Val(JISYFDW2(41, i))
                        ' The 42 values from the type "02" record fill J0111 to J0205 in order,
                        ' with ary(0) going to J0111 and ary(41) going to J0205.
                        gSQL1 = gSQL1 & ",J0111 = " & Val(ary(0))
                        gSQL1 = gSQL1 & ",J0112 = " & Val(ary(1))
                        gSQL1 = gSQL1 & ",J0113 = " & Val(ary(2))
                        gSQL1 = gSQL1 & ",J0114 = " & Val(ary(3))
                        gSQL1 = gSQL1 & ",J0115 = " & Val(ary(4))
                        gSQL1 = gSQL1 & ",J0121 = " & Val(ary(5))
                        gSQL1 = gSQL1 & ",J0122 = " & Val(ary(6))
                        gSQL1 = gSQL1 & ",J0123 = " & Val(ary(7))
                        gSQL1 = gSQL1 & ",J0124 = " & Val(ary(8))
                        gSQL1 = gSQL1 & ",J0125 = " & Val(ary(9))
                        gSQL1 = gSQL1 & ",J0132 = " & Val(ary(10))
                        gSQL1 = gSQL1 & ",J0142 = " & Val(ary(11))
                        gSQL1 = gSQL1 & ",J0151 = " & Val(ary(12))
                        gSQL1 = gSQL1 & ",J0152 = " & Val(ary(13))
                        gSQL1 = gSQL1 & ",J0153 = " & Val(ary(14))
                        gSQL1 = gSQL1 & ",J0154 = " & Val(ary(15))
                        gSQL1 = gSQL1 & ",J0155 = " & Val(ary(16))
                        gSQL1 = gSQL1 & ",J0161 = " & Val(ary(17))
                        gSQL1 = gSQL1 & ",J0162 = " & Val(ary(18))
                        gSQL1 = gSQL1 & ",J0163 = " & Val(ary(19))
                        gSQL1 = gSQL1 & ",J0164 = " & Val(ary(20))
                        gSQL1 = gSQL1 & ",J0165 = " & Val(ary(21))
                        gSQL1 = gSQL1 & ",J0171 = " & Val(ary(22))
                        gSQL1 = gSQL1 & ",J0172 = " & Val(ary(23))
                        gSQL1 = gSQL1 & ",J0173 = " & Val(ary(24))
                        gSQL1 = gSQL1 & ",J0174 = " & Val(ary(25))
                        gSQL1 = gSQL1 & ",J0175 = " & Val(ary(26))
                        gSQL1 = gSQL1 & ",J0181 = " & Val(ary(27))
                        gSQL1 = gSQL1 & ",J0182 = " & Val(ary(28))
                        gSQL1 = gSQL1 & ",J0183 = " & Val(ary(29))
                        gSQL1 = gSQL1 & ",J0184 = " & Val(ary(30))
                        gSQL1 = gSQL1 & ",J0185 = " & Val(ary(31))
                        gSQL1 = gSQL1 & ",J0191 = " & Val(ary(32))
                        gSQL1 = gSQL1 & ",J0192 = " & Val(ary(33))
                        gSQL1 = gSQL1 & ",J0193 = " & Val(ary(34))
                        gSQL1 = gSQL1 & ",J0194 = " & Val(ary(35))
                        gSQL1 = gSQL1 & ",J0195 = " & Val(ary(36))
                        gSQL1 = gSQL1 & ",J0201 = " & Val(ary(37))
                        gSQL1 = gSQL1 & ",J0202 = " & Val(ary(38))
                        gSQL1 = gSQL1 & ",J0203 = " & Val(ary(39))
                        gSQL1 = gSQL1 & ",J0204 = " & Val(ary(40))
                        gSQL1 = gSQL1 & ",J0205 = " & Val(ary(41))


                        ' Every written row is reset to SEL = 0, whatever value it held before.
                        gSQL1 = gSQL1 & ",SEL = 0"
                        ' Today's date is concatenated through its default string conversion, so
                        ' the stored text follows the server's current culture.
                        gSQL1 = gSQL1 & ",CDATE = '" & Date.Today & "'"

                        gSQL1 = gSQL1 & " WHERE "
                        ' The row is matched only by the check key, so every row carrying the same
                        ' key is overwritten by this record.
                        gSQL1 = gSQL1 & "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' A result of zero or less from ExecuteSql5 is taken to mean no row
                        ' matched the key, which triggers the INSERT.
                        If dbj.ExecuteSql5(gSQL1) <= 0 Then

                            gSQL1 = ""
                            gSQL1 = gSQL1 & "Insert Into JISY061"

                            ' The column list and the VALUES list below must stay in the same
                            ' order and the same count, 84 entries each. Adding or moving a J
                            ' column on only one side shifts every later value into the wrong
                            ' column.
                            gSQL1 = gSQL1 & "  ("
                            gSQL1 = gSQL1 & "NENDO"
                            gSQL1 = gSQL1 & ",TUKI"
                            gSQL1 = gSQL1 & ",TCD"
                            gSQL1 = gSQL1 & ",HCD"
                            gSQL1 = gSQL1 & ",DIV"
                            gSQL1 = gSQL1 & ",CHKKEY"
                            gSQL1 = gSQL1 & ",J0011"
                            gSQL1 = gSQL1 & ",J0012"
                            gSQL1 = gSQL1 & ",J0013"
                            gSQL1 = gSQL1 & ",J0016"
                            gSQL1 = gSQL1 & ",J0021"
                            gSQL1 = gSQL1 & ",J0022"
                            gSQL1 = gSQL1 & ",J0023"
                            gSQL1 = gSQL1 & ",J0026"
                            gSQL1 = gSQL1 & ",J0032"
                            gSQL1 = gSQL1 & ",J0042"
                            gSQL1 = gSQL1 & ",J0051"
                            gSQL1 = gSQL1 & ",J0052"
                            gSQL1 = gSQL1 & ",J0053"
                            gSQL1 = gSQL1 & ",J0056"
                            gSQL1 = gSQL1 & ",J0061"
                            gSQL1 = gSQL1 & ",J0062"
                            gSQL1 = gSQL1 & ",J0063"
                            gSQL1 = gSQL1 & ",J0066"
                            gSQL1 = gSQL1 & ",J0071"
                            gSQL1 = gSQL1 & ",J0072"
                            gSQL1 = gSQL1 & ",J0073"
                            gSQL1 = gSQL1 & ",J0076"
                            gSQL1 = gSQL1 & ",J0081"
                            gSQL1 = gSQL1 & ",J0082"
                            gSQL1 = gSQL1 & ",J0083"
                            gSQL1 = gSQL1 & ",J0086"
                            gSQL1 = gSQL1 & ",J0091"
                            gSQL1 = gSQL1 & ",J0092"
                            gSQL1 = gSQL1 & ",J0093"
                            gSQL1 = gSQL1 & ",J0096"
                            gSQL1 = gSQL1 & ",J0101"
                            gSQL1 = gSQL1 & ",J0102"
                            gSQL1 = gSQL1 & ",J0103"
                            gSQL1 = gSQL1 & ",J0106"
                            gSQL1 = gSQL1 & ",J0111"
                            gSQL1 = gSQL1 & ",J0112"
                            gSQL1 = gSQL1 & ",J0113"
                            gSQL1 = gSQL1 & ",J0114"
                            gSQL1 = gSQL1 & ",J0115"
                            gSQL1 = gSQL1 & ",J0121"
                            gSQL1 = gSQL1 & ",J0122"
                            gSQL1 = gSQL1 & ",J0123"
                            gSQL1 = gSQL1 & ",J0124"
                            gSQL1 = gSQL1 & ",J0125"
                            gSQL1 = gSQL1 & ",J0132"
                            gSQL1 = gSQL1 & ",J0142"
                            gSQL1 = gSQL1 & ",J0151"
                            gSQL1 = gSQL1 & ",J0152"
                            gSQL1 = gSQL1 & ",J0153"
                            gSQL1 = gSQL1 & ",J0154"
                            gSQL1 = gSQL1 & ",J0155"
                            gSQL1 = gSQL1 & ",J0161"
                            gSQL1 = gSQL1 & ",J0162"
                            gSQL1 = gSQL1 & ",J0163"
                            gSQL1 = gSQL1 & ",J0164"
                            gSQL1 = gSQL1 & ",J0165"
                            gSQL1 = gSQL1 & ",J0171"
                            gSQL1 = gSQL1 & ",J0172"
                            gSQL1 = gSQL1 & ",J0173"
                            gSQL1 = gSQL1 & ",J0174"
                            gSQL1 = gSQL1 & ",J0175"
                            gSQL1 = gSQL1 & ",J0181"
                            gSQL1 = gSQL1 & ",J0182"
                            gSQL1 = gSQL1 & ",J0183"
                            gSQL1 = gSQL1 & ",J0184"
                            gSQL1 = gSQL1 & ",J0185"
                            gSQL1 = gSQL1 & ",J0191"
                            gSQL1 = gSQL1 & ",J0192"
                            gSQL1 = gSQL1 & ",J0193"
                            gSQL1 = gSQL1 & ",J0194"
                            gSQL1 = gSQL1 & ",J0195"
                            gSQL1 = gSQL1 & ",J0201"
                            gSQL1 = gSQL1 & ",J0202"
                            gSQL1 = gSQL1 & ",J0203"
                            gSQL1 = gSQL1 & ",J0204"
                            gSQL1 = gSQL1 & ",J0205"
                            gSQL1 = gSQL1 & ",SEL"
                            gSQL1 = gSQL1 & ",CDATE"
                            gSQL1 = gSQL1 & ") Values " & " ("
                            ' These values repeat exactly the expressions used in the UPDATE, so
                            ' an inserted row and an updated row with the same key hold identical
                            ' data.
                            gSQL1 = gSQL1 & " '" & w年度 & "'"
                            gSQL1 = gSQL1 & ", null"
                            gSQL1 = gSQL1 & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(2, i)).ToString("000")
                            gSQL1 = gSQL1 & "," & w区分
                            gSQL1 = gSQL1 & ",'" & wCHKKEY.Replace("'", "''") & "'"

                            ' The same record fields 8 to 41 as in the UPDATE, in the same column
                            ' order.
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(8, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(9, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(10, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(11, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(12, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(13, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(14, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(15, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(16, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(17, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(18, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(19, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(20, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(21, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(22, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(23, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(24, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(25, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(26, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(27, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(28, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(29, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(30, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(31, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(32, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(33, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(34, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(35, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(36, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(37, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(38, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(39, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(40, i))
                            gSQL1 = gSQL1 & "," & Val(JISYFDW2(41, i))

                            ' The same ary(0) to ary(41) values as in the UPDATE, aligned with
                            ' J0111 to J0205 in the column list.
                            gSQL1 = gSQL1 & "," & Val(ary(0))
                            gSQL1 = gSQL1 & "," & Val(ary(1))
                            gSQL1 = gSQL1 & "," & Val(ary(2))
                            gSQL1 = gSQL1 & "," & Val(ary(3))
                            gSQL1 = gSQL1 & "," & Val(ary(4))
                            gSQL1 = gSQL1 & "," & Val(ary(5))
                            gSQL1 = gSQL1 & "," & Val(ary(6))
                            gSQL1 = gSQL1 & "," & Val(ary(7))
                            gSQL1 = gSQL1 & "," & Val(ary(8))
                            gSQL1 = gSQL1 & "," & Val(ary(9))
                            gSQL1 = gSQL1 & "," & Val(ary(10))
                            gSQL1 = gSQL1 & "," & Val(ary(11))
                            gSQL1 = gSQL1 & "," & Val(ary(12))
                            gSQL1 = gSQL1 & "," & Val(ary(13))
                            gSQL1 = gSQL1 & "," & Val(ary(14))
                            gSQL1 = gSQL1 & "," & Val(ary(15))
                            gSQL1 = gSQL1 & "," & Val(ary(16))
                            gSQL1 = gSQL1 & "," & Val(ary(17))
                            gSQL1 = gSQL1 & "," & Val(ary(18))
                            gSQL1 = gSQL1 & "," & Val(ary(19))
                            gSQL1 = gSQL1 & "," & Val(ary(20))
                            gSQL1 = gSQL1 & "," & Val(ary(21))
                            gSQL1 = gSQL1 & "," & Val(ary(22))
                            gSQL1 = gSQL1 & "," & Val(ary(23))
                            gSQL1 = gSQL1 & "," & Val(ary(24))
                            gSQL1 = gSQL1 & "," & Val(ary(25))
                            gSQL1 = gSQL1 & "," & Val(ary(26))
                            gSQL1 = gSQL1 & "," & Val(ary(27))
                            gSQL1 = gSQL1 & "," & Val(ary(28))
                            gSQL1 = gSQL1 & "," & Val(ary(29))
                            gSQL1 = gSQL1 & "," & Val(ary(30))

                            gSQL1 = gSQL1 & "," & Val(ary(31))
                            gSQL1 = gSQL1 & "," & Val(ary(32))
                            gSQL1 = gSQL1 & "," & Val(ary(33))
                            gSQL1 = gSQL1 & "," & Val(ary(34))
                            gSQL1 = gSQL1 & "," & Val(ary(35))
                            gSQL1 = gSQL1 & "," & Val(ary(36))
                            gSQL1 = gSQL1 & "," & Val(ary(37))
                            gSQL1 = gSQL1 & "," & Val(ary(38))
                            gSQL1 = gSQL1 & "," & Val(ary(39))
                            gSQL1 = gSQL1 & "," & Val(ary(40))
                            gSQL1 = gSQL1 & "," & Val(ary(41))

                            ' SEL starts at 0 for new rows, the same value the UPDATE sets.
                            gSQL1 = gSQL1 & "," & "0"
                            gSQL1 = gSQL1 & ", '" & Date.Today & "'"
                            gSQL1 = gSQL1 & ")"


                            If dbj.ExecuteSql5(gSQL1) <= 0 Then
                            End If

                        End If

                    End If

                End If
            Next

        Catch ex As Exception

            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception, so the caller can find the source of the failure. Rows already
            ' written for earlier records in this run are not undone.
            Throw New Exception("DJIY0501H " & ex.Message, ex)
        End Try

        ' Reached only after the loop ends without an exception, whether or not any record
        ' qualified or any SQL statement affected a row.
        rc = True
        Return rc

    End Function

End Class
