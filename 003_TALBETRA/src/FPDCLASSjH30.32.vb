' Copies the Y06001Z records held in the grid JISYFDW2 into table JISY07001, writing one row for
' each matching record under a composed CHKKEY. DJIY06001Z11 walks the records, keeps the type-01
' ones inside a year range, and builds a key and two dates. It then gathers the record's type-02,
' 03 and 04 companions through ワーク参照1 and tries an UPDATE by CHKKEY, falling back to an INSERT of
' the same values. Code names come from Refer lookups, and quoted text passes through SqlEsc.
' Option Strict Off lets Dates and Integers be stored into Strings, which the year filter and date
' columns rely on.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls



Partial Public Class FPDCLASSjH30


#Region "特定防災センター関連"
    '************************************************************************************************
    '　関数名：DJIY06001Z11(g開始年度, g終了年度, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
    '　機能　：様式Y06001Zを基本テーブルに登録する
    '　戻り値：True/False
    '
    '　備考　：
    '************************************************************************************************
    Public Function DJIY06001Z11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False only on the early exit below. Any failure inside the Try is
        ' rethrown rather than returned, so a caller sees either True or an exception in every
        ' other case.
        DJIY06001Z11 = False

        ' Every exception raised in the loop reaches the Catch at the end and is rethrown with
        ' this method's name in front. That includes index errors from short fields or short
        ' lookup arrays, and parse errors from malformed dates.
        Try

            ' Without the grid there is nothing to read, so the method reports False instead of
            ' throwing; this is the only path that returns False.
            If JISYFDW2 Is Nothing Then
                DJIY06001Z11 = False
                Exit Function
            End If

            ' Reused for the UPDATE of each record and, when needed, the INSERT that follows; it
            ' is reset to empty before each statement is built.
            Dim sSQL As String = ""

            ' Two offset values are read once before the loop from the WORK変数 settings, and
            ' Convert.ToInt32 throws on text that is not an integer. xWrekiC is used for two-digit
            ' years of 20 or more, xWrekiS for smaller ones.
            Dim xWrekiC As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変換変数", ""))
            Dim xWrekiS As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変数年", ""))
            ' Holds the chosen offset as text and lives outside the loop. Each date sets it before
            ' use, because the six-character date string it depends on is never empty.
            Dim gengo As String = ""

            ' The grid is addressed as (field, record): the second dimension runs over records and
            ' the first over the fields of one record. So j picks a record and JISYFDW2(n, j)
            ' reads field n of it.
            For j = 0 To JISYFDW2.GetLength(1) - 1

                ' An empty or missing field 0 marks the end of the data. Records after the first
                ' blank one are never read, even if they hold values.
                If JISYFDW2(0, j) Is Nothing OrElse JISYFDW2(0, j) = "" Then Exit For

                ' Field 0 holds a two-digit year, which is offset by 2000, padded and given
                ' January 1: "19" becomes 2019 and hNENDOb "20190101". hNENDO parses that and
                ' stores the Date back into a String, so its text follows the current culture. The
                ' range test compares that text with g開始年度 and g終了年度 as strings, not as dates.
                Dim hNENDOb As String = (Val(JISYFDW2(0, j)) + 2000).ToString("0000") & "0101"
                '年度
                Dim hNENDO As String = Date.Parse(hNENDOb.Substring(0, 4) & "/" & hNENDOb.Substring(4, 2) & "/" & hNENDOb.Substring(6, 2))

                '「01」の年度かつ開始年度と終了年度の範囲内の値の時
                If JISYFDW2(7, j) = "Y06001Z" And _
                   JISYFDW2(3, j) = "01" And _
                   hNENDO >= g開始年度 And _
                   hNENDO <= g終了年度 Then

                    ' Reached only for a record whose field 7 is Y06001Z, whose field 3 is 01 and
                    ' whose year text lies between the two bounds inclusive. Type-02, 03 and 04
                    ' records never pass this test and are read below through ワーク参照1 instead.
                    Dim hCHKKEY As String
                    Dim div As String
                    ' Each date goes through three stages: the b variable holds six raw digits,
                    ' the plain one the eight-digit number, and the w one the parsed date text
                    ' written to the column.
                    Dim hJ0012 As String
                    Dim hJ0012b As String
                    Dim hJ0012w As String
                    ' The J0019 date uses the same three stages, built from fields 11 to 13
                    ' instead of 8 to 10.
                    Dim hJ0019 As String
                    Dim hJ0019b As String
                    Dim hJ0019w As String

                    '機関コード(企画調査費のみ)
                    Dim kCd As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

                    ' div is a String, so the Integer 4 becomes "4" here and Integer.Parse turns
                    ' it back into a number for the key.
                    div = 4

                    ' The key joins four year digits, six zeros, the prefecture code as passed,
                    ' field 2 padded to three digits and div padded to two. Year 2019, code "13"
                    ' and field 2 "5" give "20190000001300504". kCd is not padded, so its length
                    ' sets the key's length, and the UPDATE matches only this exact string.
                    hCHKKEY = Date.Parse(hNENDO).ToString("yyyy") & "000000" & kCd & Val(JISYFDW2(2, j)).ToString("000") & Integer.Parse(div).ToString("00")

                    ' Takes the first two characters of fields 8, 9 and 10 and joins them into six
                    ' digits: "01", "04" and "01" give "010401". Each field must hold at least two
                    ' characters, or Substring throws and the Catch rethrows.
                    hJ0012b = JISYFDW2(8, j).Substring(0, 2) + JISYFDW2(9, j).Substring(0, 2) + JISYFDW2(10, j).Substring(0, 2)
                    If hJ0012b <> "" Then
                        ' The first two digits pick the offset: 20 or more takes xWrekiC, and
                        ' anything smaller, including 00, takes xWrekiS.
                        If Val(hJ0012b.Substring(0, 2)) >= 20 Then
                            gengo = xWrekiC
                        Else
                            gengo = xWrekiS
                        End If
                    End If
                    ' Adds the offset times 10000 to the six digits and pads the sum to eight. If
                    ' the offset were 2018, then 20180000 + 10401 would give "20190401". Blank or
                    ' all-zero input gives an empty string instead, which the SQL below turns into
                    ' NULL.
                    hJ0012 = If(hJ0012b.Trim = "" Or hJ0012b.Trim = "000000", "", (Val(gengo) * 10000 + Val(hJ0012b)).ToString("00000000"))
                    ' Splits the eight digits into year, month and day, joins them with slashes
                    ' and parses the result. An impossible date such as month 13 throws
                    ' FormatException. The parsed Date is stored back as culture-formatted text
                    ' and quoted into the SQL unchanged.
                    hJ0012w = If(hJ0012b.Trim = "" Or hJ0012b.Trim = "000000", "", Date.Parse(hJ0012.Substring(0, 4) & "/" & hJ0012.Substring(4, 2) & "/" & hJ0012.Substring(6, 2)))

                    ' The same steps as the J0012 date, here from fields 11, 12 and 13. gengo is
                    ' chosen again, so the two dates may use different offsets.
                    hJ0019b = JISYFDW2(11, j).Substring(0, 2) + JISYFDW2(12, j).Substring(0, 2) + JISYFDW2(13, j).Substring(0, 2)
                    If hJ0019b <> "" Then
                        If Val(hJ0019b.Substring(0, 2)) >= 20 Then
                            gengo = xWrekiC
                        Else
                            gengo = xWrekiS
                        End If
                    End If
                    ' Follows the same offset arithmetic and the same rule that blank or 000000
                    ' gives an empty string.
                    hJ0019 = If(hJ0019b.Trim = "" Or hJ0019b.Trim = "000000", "", (Val(gengo) * 10000 + Val(hJ0019b)).ToString("00000000"))
                    hJ0019w = If(hJ0019b.Trim = "" Or hJ0019b.Trim = "000000", "", Date.Parse(hJ0019.Substring(0, 4) & "/" & hJ0019.Substring(4, 2) & "/" & hJ0019.Substring(6, 2)))

                    ' A row is written only when ワーク有 finds the record's field 2 in 保険者マスタ under
                    ' this prefecture code with SEL=1. Otherwise the record is skipped without
                    ' error, and the method still returns True.
                    If ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then

                        ' The nine 100-group entries held in the type-01 record sit seven fields
                        ' apart, starting at 14. Each entry is a code followed by six numbers, so
                        ' entry n's code is at 14 + 7*(n-1), ending at field 70 for entry 9.
                        Dim h1CD01 As String = JISYFDW2(14, j)
                        Dim h1CD02 As String = JISYFDW2(21, j)
                        Dim h1CD03 As String = JISYFDW2(28, j)
                        Dim h1CD04 As String = JISYFDW2(35, j)
                        Dim h1CD05 As String = JISYFDW2(42, j)
                        Dim h1CD06 As String = JISYFDW2(49, j)
                        Dim h1CD07 As String = JISYFDW2(56, j)
                        Dim h1CD08 As String = JISYFDW2(63, j)
                        Dim h1CD09 As String = JISYFDW2(70, j)

                        ' Entries 10 to 15 of the 100 group and its five totals come from the
                        ' type-02 record that ワーク参照1 finds by this record's year, prefecture and
                        ' HCD fields, with j + 1 also passed. The array must hold at least 47
                        ' items, indices 0 to 46. Codes sit at 0, 7, 14, 21, 28 and 35, each
                        ' followed by six numbers.
                        Dim dat() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06001Z AND REC=02 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)
                        Dim h1CD10 As String = dat(0)
                        Dim h1CD11 As String = dat(7)
                        Dim h1CD12 As String = dat(14)
                        Dim h1CD13 As String = dat(21)
                        Dim h1CD14 As String = dat(28)
                        Dim h1CD15 As String = dat(35)

                        ' The type-03 array carries entries 1 to 9 of the 200 group in the same
                        ' seven-item layout. It must hold at least 63 items, because dat3(62) is
                        ' read.
                        Dim dat3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06001Z AND REC=03 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)
                        Dim h2CD01 As String = dat3(0)
                        Dim h2CD02 As String = dat3(7)
                        Dim h2CD03 As String = dat3(14)
                        Dim h2CD04 As String = dat3(21)
                        Dim h2CD05 As String = dat3(28)
                        Dim h2CD06 As String = dat3(35)
                        Dim h2CD07 As String = dat3(42)
                        Dim h2CD08 As String = dat3(49)
                        Dim h2CD09 As String = dat3(56)

                        ' The type-04 array carries entries 10 to 15 of the 200 group plus the 200
                        ' totals, laid out like dat. It also needs at least 47 items.
                        Dim dat4() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06001Z AND REC=04 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)
                        Dim h2CD10 As String = dat4(0)
                        Dim h2CD11 As String = dat4(7)
                        Dim h2CD12 As String = dat4(14)
                        Dim h2CD13 As String = dat4(21)
                        Dim h2CD14 As String = dat4(28)
                        Dim h2CD15 As String = dat4(35)

                        '対象
                        sSQL = ""
                        ' The UPDATE is tried first and matches by CHKKEY alone. It sets every
                        ' column the INSERT fills, so running again with the same key overwrites
                        ' the row instead of adding a second one.
                        sSQL &= "UPDATE JISY07001"
                        sSQL &= "   SET "
                        ' NENDO receives the culture-formatted date text of the year, and TUKI is
                        ' always set to null by this method.
                        sSQL &= "NENDO = '" & hNENDO & "'"
                        sSQL &= ",TUKI = null"
                        ' TCD goes in unquoted as Val of the prefecture code, so "01" is written
                        ' as 1, while CHKKEY keeps the original text.
                        sSQL &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is written unquoted as three padded digits: field 2 "5" gives 005.
                        sSQL &= ",HCD = " & Val(JISYFDW2(2, j)).ToString("000")
                        ' DIV is fixed at 4, the same value that forms the last two digits of
                        ' CHKKEY.
                        sSQL &= ",DIV = " & 4
                        sSQL &= ",CHKKEY = '" & SqlEsc(hCHKKEY) & "'"
                        ' Blank or 000000 date digits give NULL; otherwise the parsed date text is
                        ' written inside quotes.
                        sSQL &= ",J0012 = " & If(hJ0012b.Trim = "" Or hJ0012b = "000000", "NULL", "'" & hJ0012w & "'")
                        sSQL &= ",J0019 = " & If(hJ0019b.Trim = "" Or hJ0019b = "000000", "NULL", "'" & hJ0019w & "'")

                        '100
                        sSQL &= ",J100101 = '" & SqlEsc(JISYFDW2(14, j)) & "'"
                        ' The code from field 14 is stored whole in J100101 and cut into three
                        ' two-character parts by Mid: "123456" gives "12", "34" and "56". Mid does
                        ' not throw on short text, so "123" gives "12", "3" and "". A blank code
                        ' gives three empty strings.
                        sSQL &= ",J100201 = '" & SqlEsc(If(h1CD01.Trim <> "", Mid(h1CD01, 1, 2), "")) & "'"
                        sSQL &= ",J100301 = '" & SqlEsc(If(h1CD01.Trim <> "", Mid(h1CD01, 3, 2), "")) & "'"
                        sSQL &= ",J100401 = '" & SqlEsc(If(h1CD01.Trim <> "", Mid(h1CD01, 5, 2), "")) & "'"
                        ' J104001 gets the 中名称 column of 附表事業名 for this year text, 区分=2 and the
                        ' trimmed code; a blank code writes '' without any lookup. hNENDOb is
                        ' built from a padded number plus "0101", so it is never blank and only
                        ' the code decides the branch.
                        If hNENDOb.Trim <> "" And h1CD01.Trim <> "" Then
                            sSQL &= ",J104001 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD01.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104001 = ''"
                        End If
                        ' The six numbers after the code go through Val, so empty or non-numeric
                        ' text becomes 0 and "12a" becomes 12. They are written unquoted.
                        sSQL &= ",J104101 = " & Val(JISYFDW2(15, j))
                        sSQL &= ",J104201 = " & Val(JISYFDW2(16, j))
                        ' Only the third number of each entry is scaled, divided by 100000:
                        ' "1234567" is written as 12.34567 and "50000" as 0.5.
                        sSQL &= ",J104401 = " & (Val(JISYFDW2(17, j)) / 100000)
                        sSQL &= ",J104501 = " & Val(JISYFDW2(18, j))
                        sSQL &= ",J104701 = " & Val(JISYFDW2(19, j))
                        sSQL &= ",J104801 = " & Val(JISYFDW2(20, j))

                        ' Entry 2 has its code at field 21 = 14 + 7 and its numbers at 22 to 27,
                        ' with field 24 divided by 100000.
                        sSQL &= ",J100102 = '" & SqlEsc(JISYFDW2(21, j)) & "'"
                        sSQL &= ",J100202 = '" & SqlEsc(If(h1CD02.Trim <> "", Mid(h1CD02, 1, 2), "")) & "'"
                        sSQL &= ",J100302 = '" & SqlEsc(If(h1CD02.Trim <> "", Mid(h1CD02, 3, 2), "")) & "'"
                        sSQL &= ",J100402 = '" & SqlEsc(If(h1CD02.Trim <> "", Mid(h1CD02, 5, 2), "")) & "'"
                        ' The name lookup for entry 2 runs only when that entry's own code is
                        ' non-blank; entries are checked independently of one another.
                        If hNENDOb.Trim <> "" And h1CD02.Trim <> "" Then
                            sSQL &= ",J104002 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD02.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104002 = ''"
                        End If
                        sSQL &= ",J104102 = " & Val(JISYFDW2(22, j))
                        sSQL &= ",J104202 = " & Val(JISYFDW2(23, j))
                        sSQL &= ",J104402 = " & (Val(JISYFDW2(24, j)) / 100000)
                        sSQL &= ",J104502 = " & Val(JISYFDW2(25, j))
                        sSQL &= ",J104702 = " & Val(JISYFDW2(26, j))
                        sSQL &= ",J104802 = " & Val(JISYFDW2(27, j))

                        ' Entry 3 has its code at field 28 and its numbers at 29 to 34, with field
                        ' 31 scaled.
                        sSQL &= ",J100103 = '" & SqlEsc(JISYFDW2(28, j)) & "'"
                        sSQL &= ",J100203 = '" & SqlEsc(If(h1CD03.Trim <> "", Mid(h1CD03, 1, 2), "")) & "'"
                        sSQL &= ",J100303 = '" & SqlEsc(If(h1CD03.Trim <> "", Mid(h1CD03, 3, 2), "")) & "'"
                        sSQL &= ",J100403 = '" & SqlEsc(If(h1CD03.Trim <> "", Mid(h1CD03, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h1CD03.Trim <> "" Then
                            sSQL &= ",J104003 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD03.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104003 = ''"
                        End If
                        sSQL &= ",J104103 = " & Val(JISYFDW2(29, j))
                        sSQL &= ",J104203 = " & Val(JISYFDW2(30, j))
                        sSQL &= ",J104403 = " & (Val(JISYFDW2(31, j)) / 100000)
                        sSQL &= ",J104503 = " & Val(JISYFDW2(32, j))
                        sSQL &= ",J104703 = " & Val(JISYFDW2(33, j))
                        sSQL &= ",J104803 = " & Val(JISYFDW2(34, j))

                        ' Entry 4 has its code at field 35 and its numbers at 36 to 41, with field
                        ' 38 scaled.
                        sSQL &= ",J100104 = '" & SqlEsc(JISYFDW2(35, j)) & "'"
                        sSQL &= ",J100204 = '" & SqlEsc(If(h1CD04.Trim <> "", Mid(h1CD04, 1, 2), "")) & "'"
                        sSQL &= ",J100304 = '" & SqlEsc(If(h1CD04.Trim <> "", Mid(h1CD04, 3, 2), "")) & "'"
                        sSQL &= ",J100404 = '" & SqlEsc(If(h1CD04.Trim <> "", Mid(h1CD04, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h1CD04.Trim <> "" Then
                            sSQL &= ",J104004 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD04.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104004 = ''"
                        End If
                        sSQL &= ",J104104 = " & Val(JISYFDW2(36, j))
                        sSQL &= ",J104204 = " & Val(JISYFDW2(37, j))
                        sSQL &= ",J104404 = " & (Val(JISYFDW2(38, j)) / 100000)
                        sSQL &= ",J104504 = " & Val(JISYFDW2(39, j))
                        sSQL &= ",J104704 = " & Val(JISYFDW2(40, j))
                        sSQL &= ",J104804 = " & Val(JISYFDW2(41, j))

                        ' Entry 5 has its code at field 42 and its numbers at 43 to 48, with field
                        ' 45 scaled.
                        sSQL &= ",J100105 = '" & SqlEsc(JISYFDW2(42, j)) & "'"
                        sSQL &= ",J100205 = '" & SqlEsc(If(h1CD05.Trim <> "", Mid(h1CD05, 1, 2), "")) & "'"
                        sSQL &= ",J100305 = '" & SqlEsc(If(h1CD05.Trim <> "", Mid(h1CD05, 3, 2), "")) & "'"
                        sSQL &= ",J100405 = '" & SqlEsc(If(h1CD05.Trim <> "", Mid(h1CD05, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h1CD05.Trim <> "" Then
                            sSQL &= ",J104005 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD05.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104005 = ''"
                        End If
                        sSQL &= ",J104105 = " & Val(JISYFDW2(43, j))
                        sSQL &= ",J104205 = " & Val(JISYFDW2(44, j))
                        sSQL &= ",J104405 = " & (Val(JISYFDW2(45, j)) / 100000)
                        sSQL &= ",J104505 = " & Val(JISYFDW2(46, j))
                        sSQL &= ",J104705 = " & Val(JISYFDW2(47, j))
                        sSQL &= ",J104805 = " & Val(JISYFDW2(48, j))

                        ' Entry 6 has its code at field 49 and its numbers at 50 to 55, with field
                        ' 52 scaled.
                        sSQL &= ",J100106 = '" & SqlEsc(JISYFDW2(49, j)) & "'"
                        sSQL &= ",J100206 = '" & SqlEsc(If(h1CD06.Trim <> "", Mid(h1CD06, 1, 2), "")) & "'"
                        sSQL &= ",J100306 = '" & SqlEsc(If(h1CD06.Trim <> "", Mid(h1CD06, 3, 2), "")) & "'"
                        sSQL &= ",J100406 = '" & SqlEsc(If(h1CD06.Trim <> "", Mid(h1CD06, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h1CD06.Trim <> "" Then
                            sSQL &= ",J104006 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD06.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104006 = ''"
                        End If
                        sSQL &= ",J104106 = " & Val(JISYFDW2(50, j))
                        sSQL &= ",J104206 = " & Val(JISYFDW2(51, j))
                        sSQL &= ",J104406 = " & (Val(JISYFDW2(52, j)) / 100000)
                        sSQL &= ",J104506 = " & Val(JISYFDW2(53, j))
                        sSQL &= ",J104706 = " & Val(JISYFDW2(54, j))
                        sSQL &= ",J104806 = " & Val(JISYFDW2(55, j))

                        ' Entry 7 has its code at field 56 and its numbers at 57 to 62, with field
                        ' 59 scaled.
                        sSQL &= ",J100107 = '" & SqlEsc(JISYFDW2(56, j)) & "'"
                        sSQL &= ",J100207 = '" & SqlEsc(If(h1CD07.Trim <> "", Mid(h1CD07, 1, 2), "")) & "'"
                        sSQL &= ",J100307 = '" & SqlEsc(If(h1CD07.Trim <> "", Mid(h1CD07, 3, 2), "")) & "'"
                        sSQL &= ",J100407 = '" & SqlEsc(If(h1CD07.Trim <> "", Mid(h1CD07, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h1CD07.Trim <> "" Then
                            sSQL &= ",J104007 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD07.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104007 = ''"
                        End If
                        sSQL &= ",J104107 = " & Val(JISYFDW2(57, j))
                        sSQL &= ",J104207 = " & Val(JISYFDW2(58, j))
                        sSQL &= ",J104407 = " & (Val(JISYFDW2(59, j)) / 100000)
                        sSQL &= ",J104507 = " & Val(JISYFDW2(60, j))
                        sSQL &= ",J104707 = " & Val(JISYFDW2(61, j))
                        sSQL &= ",J104807 = " & Val(JISYFDW2(62, j))

                        ' Entry 8 has its code at field 63 and its numbers at 64 to 69, with field
                        ' 66 scaled.
                        sSQL &= ",J100108 = '" & SqlEsc(JISYFDW2(63, j)) & "'"
                        sSQL &= ",J100208 = '" & SqlEsc(If(h1CD08.Trim <> "", Mid(h1CD08, 1, 2), "")) & "'"
                        sSQL &= ",J100308 = '" & SqlEsc(If(h1CD08.Trim <> "", Mid(h1CD08, 3, 2), "")) & "'"
                        sSQL &= ",J100408 = '" & SqlEsc(If(h1CD08.Trim <> "", Mid(h1CD08, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h1CD08.Trim <> "" Then
                            sSQL &= ",J104008 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD08.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104008 = ''"
                        End If
                        sSQL &= ",J104108 = " & Val(JISYFDW2(64, j))
                        sSQL &= ",J104208 = " & Val(JISYFDW2(65, j))
                        sSQL &= ",J104408 = " & (Val(JISYFDW2(66, j)) / 100000)
                        sSQL &= ",J104508 = " & Val(JISYFDW2(67, j))
                        sSQL &= ",J104708 = " & Val(JISYFDW2(68, j))
                        sSQL &= ",J104808 = " & Val(JISYFDW2(69, j))

                        ' Entry 9 has its code at field 70 and its numbers at 71 to 76, with field
                        ' 73 scaled. Field 76 is the last one read from the type-01 record, so
                        ' that record needs at least 77 fields.
                        sSQL &= ",J100109 = '" & SqlEsc(JISYFDW2(70, j)) & "'"
                        sSQL &= ",J100209 = '" & SqlEsc(If(h1CD09.Trim <> "", Mid(h1CD09, 1, 2), "")) & "'"
                        sSQL &= ",J100309 = '" & SqlEsc(If(h1CD09.Trim <> "", Mid(h1CD09, 3, 2), "")) & "'"
                        sSQL &= ",J100409 = '" & SqlEsc(If(h1CD09.Trim <> "", Mid(h1CD09, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h1CD09.Trim <> "" Then
                            sSQL &= ",J104009 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD09.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104009 = ''"
                        End If
                        sSQL &= ",J104109 = " & Val(JISYFDW2(71, j))
                        sSQL &= ",J104209 = " & Val(JISYFDW2(72, j))
                        sSQL &= ",J104409 = " & (Val(JISYFDW2(73, j)) / 100000)
                        sSQL &= ",J104509 = " & Val(JISYFDW2(74, j))
                        sSQL &= ",J104709 = " & Val(JISYFDW2(75, j))
                        sSQL &= ",J104809 = " & Val(JISYFDW2(76, j))

                        ' From entry 10 on, the values come from the type-02 array: the code is at
                        ' dat(0) and the numbers at dat(1) to dat(6), with dat(3) divided by
                        ' 100000.
                        sSQL &= ",J100110 = '" & SqlEsc(dat(0)) & "'"
                        sSQL &= ",J100210 = '" & SqlEsc(If(h1CD10.Trim <> "", Mid(h1CD10, 1, 2), "")) & "'"
                        sSQL &= ",J100310 = '" & SqlEsc(If(h1CD10.Trim <> "", Mid(h1CD10, 3, 2), "")) & "'"
                        sSQL &= ",J100410 = '" & SqlEsc(If(h1CD10.Trim <> "", Mid(h1CD10, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h1CD10.Trim <> "" Then
                            sSQL &= ",J104010 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD10.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104010 = ''"
                        End If
                        sSQL &= ",J104110 = " & Val(dat(1))
                        sSQL &= ",J104210 = " & Val(dat(2))
                        sSQL &= ",J104410 = " & (Val(dat(3)) / 100000)
                        sSQL &= ",J104510 = " & Val(dat(4))
                        sSQL &= ",J104710 = " & Val(dat(5))
                        sSQL &= ",J104810 = " & Val(dat(6))

                        ' Entry 11 uses dat(7) for its code and dat(8) to dat(13) for its numbers,
                        ' with dat(10) scaled.
                        sSQL &= ",J100111 = '" & SqlEsc(dat(7)) & "'"
                        sSQL &= ",J100211 = '" & SqlEsc(If(h1CD11.Trim <> "", Mid(h1CD11, 1, 2), "")) & "'"
                        sSQL &= ",J100311 = '" & SqlEsc(If(h1CD11.Trim <> "", Mid(h1CD11, 3, 2), "")) & "'"
                        sSQL &= ",J100411 = '" & SqlEsc(If(h1CD11.Trim <> "", Mid(h1CD11, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h1CD11.Trim <> "" Then
                            sSQL &= ",J104011 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD11.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104011 = ''"
                        End If
                        sSQL &= ",J104111 = " & Val(dat(8))
                        sSQL &= ",J104211 = " & Val(dat(9))
                        sSQL &= ",J104411 = " & (Val(dat(10)) / 100000)
                        sSQL &= ",J104511 = " & Val(dat(11))
                        sSQL &= ",J104711 = " & Val(dat(12))
                        sSQL &= ",J104811 = " & Val(dat(13))

                        ' Entry 12 uses dat(14) for its code and dat(15) to dat(20) for its
                        ' numbers, with dat(17) scaled.
                        sSQL &= ",J100112 = '" & SqlEsc(dat(14)) & "'"
                        sSQL &= ",J100212 = '" & SqlEsc(If(h1CD12.Trim <> "", Mid(h1CD12, 1, 2), "")) & "'"
                        sSQL &= ",J100312 = '" & SqlEsc(If(h1CD12.Trim <> "", Mid(h1CD12, 3, 2), "")) & "'"
                        sSQL &= ",J100412 = '" & SqlEsc(If(h1CD12.Trim <> "", Mid(h1CD12, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h1CD12.Trim <> "" Then
                            sSQL &= ",J104012 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD12.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104012 = ''"
                        End If
                        sSQL &= ",J104112 = " & Val(dat(15))
                        sSQL &= ",J104212 = " & Val(dat(16))
                        sSQL &= ",J104412 = " & (Val(dat(17)) / 100000)
                        sSQL &= ",J104512 = " & Val(dat(18))
                        sSQL &= ",J104712 = " & Val(dat(19))
                        sSQL &= ",J104812 = " & Val(dat(20))

                        ' Entry 13 uses dat(21) for its code and dat(22) to dat(27) for its
                        ' numbers, with dat(24) scaled.
                        sSQL &= ",J100113 = '" & SqlEsc(dat(21)) & "'"
                        sSQL &= ",J100213 = '" & SqlEsc(If(h1CD13.Trim <> "", Mid(h1CD13, 1, 2), "")) & "'"
                        sSQL &= ",J100313 = '" & SqlEsc(If(h1CD13.Trim <> "", Mid(h1CD13, 3, 2), "")) & "'"
                        sSQL &= ",J100413 = '" & SqlEsc(If(h1CD13.Trim <> "", Mid(h1CD13, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h1CD13.Trim <> "" Then
                            sSQL &= ",J104013 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD13.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104013 = ''"
                        End If
                        sSQL &= ",J104113 = " & Val(dat(22))
                        sSQL &= ",J104213 = " & Val(dat(23))
                        sSQL &= ",J104413 = " & (Val(dat(24)) / 100000)
                        sSQL &= ",J104513 = " & Val(dat(25))
                        sSQL &= ",J104713 = " & Val(dat(26))
                        sSQL &= ",J104813 = " & Val(dat(27))

                        ' Entry 14 uses dat(28) for its code and dat(29) to dat(34) for its
                        ' numbers, with dat(31) scaled.
                        sSQL &= ",J100114 = '" & SqlEsc(dat(28)) & "'"
                        sSQL &= ",J100214 = '" & SqlEsc(If(h1CD14.Trim <> "", Mid(h1CD14, 1, 2), "")) & "'"
                        sSQL &= ",J100314 = '" & SqlEsc(If(h1CD14.Trim <> "", Mid(h1CD14, 3, 2), "")) & "'"
                        sSQL &= ",J100414 = '" & SqlEsc(If(h1CD14.Trim <> "", Mid(h1CD14, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h1CD14.Trim <> "" Then
                            sSQL &= ",J104014 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD14.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104014 = ''"
                        End If
                        sSQL &= ",J104114 = " & Val(dat(29))
                        sSQL &= ",J104214 = " & Val(dat(30))
                        sSQL &= ",J104414 = " & (Val(dat(31)) / 100000)
                        sSQL &= ",J104514 = " & Val(dat(32))
                        sSQL &= ",J104714 = " & Val(dat(33))
                        sSQL &= ",J104814 = " & Val(dat(34))

                        ' Entry 15, the last 100-group entry, uses dat(35) for its code and
                        ' dat(36) to dat(41) for its numbers, with dat(38) scaled.
                        sSQL &= ",J100115 = '" & SqlEsc(dat(35)) & "'"
                        sSQL &= ",J100215 = '" & SqlEsc(If(h1CD15.Trim <> "", Mid(h1CD15, 1, 2), "")) & "'"
                        sSQL &= ",J100315 = '" & SqlEsc(If(h1CD15.Trim <> "", Mid(h1CD15, 3, 2), "")) & "'"
                        sSQL &= ",J100415 = '" & SqlEsc(If(h1CD15.Trim <> "", Mid(h1CD15, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h1CD15.Trim <> "" Then
                            sSQL &= ",J104015 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD15.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J104015 = ''"
                        End If
                        sSQL &= ",J104115 = " & Val(dat(36))
                        sSQL &= ",J104215 = " & Val(dat(37))
                        sSQL &= ",J104415 = " & (Val(dat(38)) / 100000)
                        sSQL &= ",J104515 = " & Val(dat(39))
                        sSQL &= ",J104715 = " & Val(dat(40))
                        sSQL &= ",J104815 = " & Val(dat(41))

                        ' The five totals of the 100 group follow the fifteenth entry at dat(42)
                        ' to dat(46). They go through Val without scaling, and the column names
                        ' skip 03, 04 and 06.
                        sSQL &= ",J1201 = " & Val(dat(42))
                        sSQL &= ",J1202 = " & Val(dat(43))
                        sSQL &= ",J1205 = " & Val(dat(44))
                        sSQL &= ",J1207 = " & Val(dat(45))
                        sSQL &= ",J1208 = " & Val(dat(46))

                        '200
                        sSQL &= ",J200101 = '" & SqlEsc(dat3(0)) & "'"
                        ' The 200 group repeats the 100 layout in J2 columns, starting with the
                        ' type-03 array. Entry 1 has its code at dat3(0) and its numbers at
                        ' dat3(1) to dat3(6), with dat3(3) scaled.
                        sSQL &= ",J200201 = '" & SqlEsc(If(h2CD01.Trim <> "", Mid(h2CD01, 1, 2), "")) & "'"
                        sSQL &= ",J200301 = '" & SqlEsc(If(h2CD01.Trim <> "", Mid(h2CD01, 3, 2), "")) & "'"
                        sSQL &= ",J200401 = '" & SqlEsc(If(h2CD01.Trim <> "", Mid(h2CD01, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD01.Trim <> "" Then
                            sSQL &= ",J204001 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD01.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204001 = ''"
                        End If
                        sSQL &= ",J204101 = " & Val(dat3(1))
                        sSQL &= ",J204201 = " & Val(dat3(2))
                        sSQL &= ",J204401 = " & (Val(dat3(3)) / 100000)
                        sSQL &= ",J204501 = " & Val(dat3(4))
                        sSQL &= ",J204701 = " & Val(dat3(5))
                        sSQL &= ",J204801 = " & Val(dat3(6))

                        ' 200 entry 2 uses dat3(7) for its code and dat3(8) to dat3(13) for its
                        ' numbers, with dat3(10) scaled.
                        sSQL &= ",J200102 = '" & SqlEsc(dat3(7)) & "'"
                        sSQL &= ",J200202 = '" & SqlEsc(If(h2CD02.Trim <> "", Mid(h2CD02, 1, 2), "")) & "'"
                        sSQL &= ",J200302 = '" & SqlEsc(If(h2CD02.Trim <> "", Mid(h2CD02, 3, 2), "")) & "'"
                        sSQL &= ",J200402 = '" & SqlEsc(If(h2CD02.Trim <> "", Mid(h2CD02, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD02.Trim <> "" Then
                            sSQL &= ",J204002 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD02.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204002 = ''"
                        End If
                        sSQL &= ",J204102 = " & Val(dat3(8))
                        sSQL &= ",J204202 = " & Val(dat3(9))
                        sSQL &= ",J204402 = " & (Val(dat3(10)) / 100000)
                        sSQL &= ",J204502 = " & Val(dat3(11))
                        sSQL &= ",J204702 = " & Val(dat3(12))
                        sSQL &= ",J204802 = " & Val(dat3(13))

                        ' 200 entry 3 uses dat3(14) for its code and dat3(15) to dat3(20) for its
                        ' numbers.
                        sSQL &= ",J200103 = '" & SqlEsc(dat3(14)) & "'"
                        sSQL &= ",J200203 = '" & SqlEsc(If(h2CD03.Trim <> "", Mid(h2CD03, 1, 2), "")) & "'"
                        sSQL &= ",J200303 = '" & SqlEsc(If(h2CD03.Trim <> "", Mid(h2CD03, 3, 2), "")) & "'"
                        sSQL &= ",J200403 = '" & SqlEsc(If(h2CD03.Trim <> "", Mid(h2CD03, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD03.Trim <> "" Then
                            sSQL &= ",J204003 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD03.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204003 = ''"
                        End If
                        sSQL &= ",J204103 = " & Val(dat3(15))
                        sSQL &= ",J204203 = " & Val(dat3(16))
                        sSQL &= ",J204403 = " & (Val(dat3(17)) / 100000)
                        sSQL &= ",J204503 = " & Val(dat3(18))
                        sSQL &= ",J204703 = " & Val(dat3(19))
                        sSQL &= ",J204803 = " & Val(dat3(20))

                        ' 200 entry 4 uses dat3(21) for its code and dat3(22) to dat3(27) for its
                        ' numbers.
                        sSQL &= ",J200104 = '" & SqlEsc(dat3(21)) & "'"
                        sSQL &= ",J200204 = '" & SqlEsc(If(h2CD04.Trim <> "", Mid(h2CD04, 1, 2), "")) & "'"
                        sSQL &= ",J200304 = '" & SqlEsc(If(h2CD04.Trim <> "", Mid(h2CD04, 3, 2), "")) & "'"
                        sSQL &= ",J200404 = '" & SqlEsc(If(h2CD04.Trim <> "", Mid(h2CD04, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD04.Trim <> "" Then
                            sSQL &= ",J204004 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD04.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204004 = ''"
                        End If
                        sSQL &= ",J204104 = " & Val(dat3(22))
                        sSQL &= ",J204204 = " & Val(dat3(23))
                        sSQL &= ",J204404 = " & (Val(dat3(24)) / 100000)
                        sSQL &= ",J204504 = " & Val(dat3(25))
                        sSQL &= ",J204704 = " & Val(dat3(26))
                        sSQL &= ",J204804 = " & Val(dat3(27))

                        ' 200 entry 5 uses dat3(28) for its code and dat3(29) to dat3(34) for its
                        ' numbers.
                        sSQL &= ",J200105 = '" & SqlEsc(dat3(28)) & "'"
                        sSQL &= ",J200205 = '" & SqlEsc(If(h2CD05.Trim <> "", Mid(h2CD05, 1, 2), "")) & "'"
                        sSQL &= ",J200305 = '" & SqlEsc(If(h2CD05.Trim <> "", Mid(h2CD05, 3, 2), "")) & "'"
                        sSQL &= ",J200405 = '" & SqlEsc(If(h2CD05.Trim <> "", Mid(h2CD05, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD05.Trim <> "" Then
                            sSQL &= ",J204005 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD05.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204005 = ''"
                        End If
                        sSQL &= ",J204105 = " & Val(dat3(29))
                        sSQL &= ",J204205 = " & Val(dat3(30))
                        sSQL &= ",J204405 = " & (Val(dat3(31)) / 100000)
                        sSQL &= ",J204505 = " & Val(dat3(32))
                        sSQL &= ",J204705 = " & Val(dat3(33))
                        sSQL &= ",J204805 = " & Val(dat3(34))

                        ' 200 entry 6 uses dat3(35) for its code and dat3(36) to dat3(41) for its
                        ' numbers.
                        sSQL &= ",J200106 = '" & SqlEsc(dat3(35)) & "'"
                        sSQL &= ",J200206 = '" & SqlEsc(If(h2CD06.Trim <> "", Mid(h2CD06, 1, 2), "")) & "'"
                        sSQL &= ",J200306 = '" & SqlEsc(If(h2CD06.Trim <> "", Mid(h2CD06, 3, 2), "")) & "'"
                        sSQL &= ",J200406 = '" & SqlEsc(If(h2CD06.Trim <> "", Mid(h2CD06, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD06.Trim <> "" Then
                            sSQL &= ",J204006 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD06.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204006 = ''"
                        End If
                        sSQL &= ",J204106 = " & Val(dat3(36))
                        sSQL &= ",J204206 = " & Val(dat3(37))
                        sSQL &= ",J204406 = " & (Val(dat3(38)) / 100000)
                        sSQL &= ",J204506 = " & Val(dat3(39))
                        sSQL &= ",J204706 = " & Val(dat3(40))
                        sSQL &= ",J204806 = " & Val(dat3(41))

                        ' 200 entry 7 uses dat3(42) for its code and dat3(43) to dat3(48) for its
                        ' numbers. In the type-03 array these indices hold entry data, unlike dat,
                        ' where 42 onward are totals.
                        sSQL &= ",J200107 = '" & SqlEsc(dat3(42)) & "'"
                        sSQL &= ",J200207 = '" & SqlEsc(If(h2CD07.Trim <> "", Mid(h2CD07, 1, 2), "")) & "'"
                        sSQL &= ",J200307 = '" & SqlEsc(If(h2CD07.Trim <> "", Mid(h2CD07, 3, 2), "")) & "'"
                        sSQL &= ",J200407 = '" & SqlEsc(If(h2CD07.Trim <> "", Mid(h2CD07, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD07.Trim <> "" Then
                            sSQL &= ",J204007 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD07.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204007 = ''"
                        End If
                        sSQL &= ",J204107 = " & Val(dat3(43))
                        sSQL &= ",J204207 = " & Val(dat3(44))
                        sSQL &= ",J204407 = " & (Val(dat3(45)) / 100000)
                        sSQL &= ",J204507 = " & Val(dat3(46))
                        sSQL &= ",J204707 = " & Val(dat3(47))
                        sSQL &= ",J204807 = " & Val(dat3(48))

                        ' 200 entry 8 uses dat3(49) for its code and dat3(50) to dat3(55) for its
                        ' numbers.
                        sSQL &= ",J200108 = '" & SqlEsc(dat3(49)) & "'"
                        sSQL &= ",J200208 = '" & SqlEsc(If(h2CD08.Trim <> "", Mid(h2CD08, 1, 2), "")) & "'"
                        sSQL &= ",J200308 = '" & SqlEsc(If(h2CD08.Trim <> "", Mid(h2CD08, 3, 2), "")) & "'"
                        sSQL &= ",J200408 = '" & SqlEsc(If(h2CD08.Trim <> "", Mid(h2CD08, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD08.Trim <> "" Then
                            sSQL &= ",J204008 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD08.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204008 = ''"
                        End If
                        sSQL &= ",J204108 = " & Val(dat3(50))
                        sSQL &= ",J204208 = " & Val(dat3(51))
                        sSQL &= ",J204408 = " & (Val(dat3(52)) / 100000)
                        sSQL &= ",J204508 = " & Val(dat3(53))
                        sSQL &= ",J204708 = " & Val(dat3(54))
                        sSQL &= ",J204808 = " & Val(dat3(55))

                        ' 200 entry 9 uses dat3(56) for its code and dat3(57) to dat3(62) for its
                        ' numbers; dat3(62) is the highest index read from the type-03 array.
                        sSQL &= ",J200109 = '" & SqlEsc(dat3(56)) & "'"
                        sSQL &= ",J200209 = '" & SqlEsc(If(h2CD09.Trim <> "", Mid(h2CD09, 1, 2), "")) & "'"
                        sSQL &= ",J200309 = '" & SqlEsc(If(h2CD09.Trim <> "", Mid(h2CD09, 3, 2), "")) & "'"
                        sSQL &= ",J200409 = '" & SqlEsc(If(h2CD09.Trim <> "", Mid(h2CD09, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD09.Trim <> "" Then
                            sSQL &= ",J204009 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD09.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204009 = ''"
                        End If
                        sSQL &= ",J204109 = " & Val(dat3(57))
                        sSQL &= ",J204209 = " & Val(dat3(58))
                        sSQL &= ",J204409 = " & (Val(dat3(59)) / 100000)
                        sSQL &= ",J204509 = " & Val(dat3(60))
                        sSQL &= ",J204709 = " & Val(dat3(61))
                        sSQL &= ",J204809 = " & Val(dat3(62))

                        ' 200 entries 10 to 15 switch to the type-04 array, indexed exactly as dat
                        ' was for the 100 group: code at dat4(0), numbers at dat4(1) to dat4(6).
                        sSQL &= ",J200110 = '" & SqlEsc(dat4(0)) & "'"
                        sSQL &= ",J200210 = '" & SqlEsc(If(h2CD10.Trim <> "", Mid(h2CD10, 1, 2), "")) & "'"
                        sSQL &= ",J200310 = '" & SqlEsc(If(h2CD10.Trim <> "", Mid(h2CD10, 3, 2), "")) & "'"
                        sSQL &= ",J200410 = '" & SqlEsc(If(h2CD10.Trim <> "", Mid(h2CD10, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD10.Trim <> "" Then
                            sSQL &= ",J204010 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD10.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204010 = ''"
                        End If
                        sSQL &= ",J204110 = " & Val(dat4(1))
                        sSQL &= ",J204210 = " & Val(dat4(2))
                        sSQL &= ",J204410 = " & (Val(dat4(3)) / 100000)
                        sSQL &= ",J204510 = " & Val(dat4(4))
                        sSQL &= ",J204710 = " & Val(dat4(5))
                        sSQL &= ",J204810 = " & Val(dat4(6))

                        ' 200 entry 11 uses dat4(7) for its code and dat4(8) to dat4(13) for its
                        ' numbers.
                        sSQL &= ",J200111 = '" & SqlEsc(dat4(7)) & "'"
                        sSQL &= ",J200211 = '" & SqlEsc(If(h2CD11.Trim <> "", Mid(h2CD11, 1, 2), "")) & "'"
                        sSQL &= ",J200311 = '" & SqlEsc(If(h2CD11.Trim <> "", Mid(h2CD11, 3, 2), "")) & "'"
                        sSQL &= ",J200411 = '" & SqlEsc(If(h2CD11.Trim <> "", Mid(h2CD11, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD11.Trim <> "" Then
                            sSQL &= ",J204011 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD11.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204011 = ''"
                        End If
                        sSQL &= ",J204111 = " & Val(dat4(8))
                        sSQL &= ",J204211 = " & Val(dat4(9))
                        sSQL &= ",J204411 = " & (Val(dat4(10)) / 100000)
                        sSQL &= ",J204511 = " & Val(dat4(11))
                        sSQL &= ",J204711 = " & Val(dat4(12))
                        sSQL &= ",J204811 = " & Val(dat4(13))

                        sSQL &= ",J200112 = '" & SqlEsc(dat4(14)) & "'"
                        sSQL &= ",J200212 = '" & SqlEsc(If(h2CD12.Trim <> "", Mid(h2CD12, 1, 2), "")) & "'"
                        sSQL &= ",J200312 = '" & SqlEsc(If(h2CD12.Trim <> "", Mid(h2CD12, 3, 2), "")) & "'"
                        sSQL &= ",J200412 = '" & SqlEsc(If(h2CD12.Trim <> "", Mid(h2CD12, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD12.Trim <> "" Then
                            sSQL &= ",J204012 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD12.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204012 = ''"
                        End If
                        sSQL &= ",J204112 = " & Val(dat4(15))
                        sSQL &= ",J204212 = " & Val(dat4(16))
                        sSQL &= ",J204412 = " & (Val(dat4(17)) / 100000)
                        sSQL &= ",J204512 = " & Val(dat4(18))
                        sSQL &= ",J204712 = " & Val(dat4(19))
                        sSQL &= ",J204812 = " & Val(dat4(20))

                        sSQL &= ",J200113 = '" & SqlEsc(dat4(21)) & "'"
                        sSQL &= ",J200213 = '" & SqlEsc(If(h2CD13.Trim <> "", Mid(h2CD13, 1, 2), "")) & "'"
                        sSQL &= ",J200313 = '" & SqlEsc(If(h2CD13.Trim <> "", Mid(h2CD13, 3, 2), "")) & "'"
                        sSQL &= ",J200413 = '" & SqlEsc(If(h2CD13.Trim <> "", Mid(h2CD13, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD13.Trim <> "" Then
                            sSQL &= ",J204013 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD13.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204013 = ''"
                        End If
                        sSQL &= ",J204113 = " & Val(dat4(22))
                        sSQL &= ",J204213 = " & Val(dat4(23))
                        sSQL &= ",J204413 = " & (Val(dat4(24)) / 100000)
                        sSQL &= ",J204513 = " & Val(dat4(25))
                        sSQL &= ",J204713 = " & Val(dat4(26))
                        sSQL &= ",J204813 = " & Val(dat4(27))

                        sSQL &= ",J200114 = '" & SqlEsc(dat4(28)) & "'"
                        sSQL &= ",J200214 = '" & SqlEsc(If(h2CD14.Trim <> "", Mid(h2CD14, 1, 2), "")) & "'"
                        sSQL &= ",J200314 = '" & SqlEsc(If(h2CD14.Trim <> "", Mid(h2CD14, 3, 2), "")) & "'"
                        sSQL &= ",J200414 = '" & SqlEsc(If(h2CD14.Trim <> "", Mid(h2CD14, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD14.Trim <> "" Then
                            sSQL &= ",J204014 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD14.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204014 = ''"
                        End If
                        sSQL &= ",J204114 = " & Val(dat4(29))
                        sSQL &= ",J204214 = " & Val(dat4(30))
                        sSQL &= ",J204414 = " & (Val(dat4(31)) / 100000)
                        sSQL &= ",J204514 = " & Val(dat4(32))
                        sSQL &= ",J204714 = " & Val(dat4(33))
                        sSQL &= ",J204814 = " & Val(dat4(34))

                        ' 200 entry 15 uses dat4(35) for its code and dat4(36) to dat4(41) for its
                        ' numbers.
                        sSQL &= ",J200115 = '" & SqlEsc(dat4(35)) & "'"
                        sSQL &= ",J200215 = '" & SqlEsc(If(h2CD15.Trim <> "", Mid(h2CD15, 1, 2), "")) & "'"
                        sSQL &= ",J200315 = '" & SqlEsc(If(h2CD15.Trim <> "", Mid(h2CD15, 3, 2), "")) & "'"
                        sSQL &= ",J200415 = '" & SqlEsc(If(h2CD15.Trim <> "", Mid(h2CD15, 5, 2), "")) & "'"
                        If hNENDOb.Trim <> "" And h2CD15.Trim <> "" Then
                            sSQL &= ",J204015 = '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD15.Trim) & "'")) & "'"
                        Else
                            sSQL &= ",J204015 = ''"
                        End If
                        sSQL &= ",J204115 = " & Val(dat4(36))
                        sSQL &= ",J204215 = " & Val(dat4(37))
                        sSQL &= ",J204415 = " & (Val(dat4(38)) / 100000)
                        sSQL &= ",J204515 = " & Val(dat4(39))
                        sSQL &= ",J204715 = " & Val(dat4(40))
                        sSQL &= ",J204815 = " & Val(dat4(41))

                        ' The 200 totals are read from dat4(42) to dat4(46) without scaling, using
                        ' the same column-number gaps as the 100 totals.
                        sSQL &= ",J2201 = " & Val(dat4(42))
                        sSQL &= ",J2202 = " & Val(dat4(43))
                        sSQL &= ",J2205 = " & Val(dat4(44))
                        sSQL &= ",J2207 = " & Val(dat4(45))
                        sSQL &= ",J2208 = " & Val(dat4(46))

                        ' Every write resets SEL to 0 and sets CDATE to today's date, converted to
                        ' text in the current culture.
                        sSQL &= ",SEL = 0"
                        sSQL &= ",CDATE = '" & Date.Today & "'"
                        sSQL &= " WHERE "
                        ' Only CHKKEY selects the row; NENDO, TCD, HCD and DIV in the SET list are
                        ' rewritten with the values the key was built from.
                        sSQL &= "CHKKEY = '" & SqlEsc(hCHKKEY) & "'"

                        ' The returned value is converted with CInt and read as the number of rows
                        ' changed. Zero or less means no row carried this CHKKEY, so the same
                        ' values are inserted; a row that was updated is not inserted again.
                        If CInt(dbj.ExecuteSql5(sSQL)) <= 0 Then
                            sSQL = ""
                            ' The column list here and the values list below are positional, so
                            ' each column must keep the same place in both. A new column needs
                            ' matching edits here, in the values and in the UPDATE's SET list.
                            sSQL &= "Insert Into JISY07001"
                            sSQL &= "  ("
                            sSQL &= "NENDO"
                            sSQL &= ",TUKI"
                            sSQL &= ",TCD"
                            sSQL &= ",HCD"
                            sSQL &= ",DIV"
                            sSQL &= ",CHKKEY"
                            sSQL &= ",J0012"
                            sSQL &= ",J0019"
                            sSQL &= ",J100101"
                            sSQL &= ",J100201"
                            sSQL &= ",J100301"
                            sSQL &= ",J100401"
                            sSQL &= ",J104001"
                            sSQL &= ",J104101"
                            sSQL &= ",J104201"
                            sSQL &= ",J104401"
                            sSQL &= ",J104501"
                            sSQL &= ",J104701"
                            sSQL &= ",J104801"
                            sSQL &= ",J100102"
                            sSQL &= ",J100202"
                            sSQL &= ",J100302"
                            sSQL &= ",J100402"
                            sSQL &= ",J104002"
                            sSQL &= ",J104102"
                            sSQL &= ",J104202"
                            sSQL &= ",J104402"
                            sSQL &= ",J104502"
                            sSQL &= ",J104702"
                            sSQL &= ",J104802"
                            sSQL &= ",J100103"
                            sSQL &= ",J100203"
                            sSQL &= ",J100303"
                            sSQL &= ",J100403"
                            sSQL &= ",J104003"
                            sSQL &= ",J104103"
                            sSQL &= ",J104203"
                            sSQL &= ",J104403"
                            sSQL &= ",J104503"
                            sSQL &= ",J104703"
                            sSQL &= ",J104803"
                            sSQL &= ",J100104"
                            sSQL &= ",J100204"
                            sSQL &= ",J100304"
                            sSQL &= ",J100404"
                            sSQL &= ",J104004"
                            sSQL &= ",J104104"
                            sSQL &= ",J104204"
                            sSQL &= ",J104404"
                            sSQL &= ",J104504"
                            sSQL &= ",J104704"
                            sSQL &= ",J104804"
                            sSQL &= ",J100105"
                            sSQL &= ",J100205"
                            sSQL &= ",J100305"
                            sSQL &= ",J100405"
                            sSQL &= ",J104005"
                            sSQL &= ",J104105"
                            sSQL &= ",J104205"
                            sSQL &= ",J104405"
                            sSQL &= ",J104505"
                            sSQL &= ",J104705"
                            sSQL &= ",J104805"
                            sSQL &= ",J100106"
                            sSQL &= ",J100206"
                            sSQL &= ",J100306"
                            sSQL &= ",J100406"
                            sSQL &= ",J104006"
                            sSQL &= ",J104106"
                            sSQL &= ",J104206"
                            sSQL &= ",J104406"
                            sSQL &= ",J104506"
                            sSQL &= ",J104706"
                            sSQL &= ",J104806"
                            sSQL &= ",J100107"
                            sSQL &= ",J100207"
                            sSQL &= ",J100307"
                            sSQL &= ",J100407"
                            sSQL &= ",J104007"
                            sSQL &= ",J104107"
                            sSQL &= ",J104207"
                            sSQL &= ",J104407"
                            sSQL &= ",J104507"
                            sSQL &= ",J104707"
                            sSQL &= ",J104807"
                            sSQL &= ",J100108"
                            sSQL &= ",J100208"
                            sSQL &= ",J100308"
                            sSQL &= ",J100408"
                            sSQL &= ",J104008"
                            sSQL &= ",J104108"
                            sSQL &= ",J104208"
                            sSQL &= ",J104408"
                            sSQL &= ",J104508"
                            sSQL &= ",J104708"
                            sSQL &= ",J104808"
                            sSQL &= ",J100109"
                            sSQL &= ",J100209"
                            sSQL &= ",J100309"
                            sSQL &= ",J100409"
                            sSQL &= ",J104009"
                            sSQL &= ",J104109"
                            sSQL &= ",J104209"
                            sSQL &= ",J104409"
                            sSQL &= ",J104509"
                            sSQL &= ",J104709"
                            sSQL &= ",J104809"
                            sSQL &= ",J100110"
                            sSQL &= ",J100210"
                            sSQL &= ",J100310"
                            sSQL &= ",J100410"
                            sSQL &= ",J104010"
                            sSQL &= ",J104110"
                            sSQL &= ",J104210"
                            sSQL &= ",J104410"
                            sSQL &= ",J104510"
                            sSQL &= ",J104710"
                            sSQL &= ",J104810"
                            sSQL &= ",J100111"
                            sSQL &= ",J100211"
                            sSQL &= ",J100311"
                            sSQL &= ",J100411"
                            sSQL &= ",J104011"
                            sSQL &= ",J104111"
                            sSQL &= ",J104211"
                            sSQL &= ",J104411"
                            sSQL &= ",J104511"
                            sSQL &= ",J104711"
                            sSQL &= ",J104811"
                            sSQL &= ",J100112"
                            sSQL &= ",J100212"
                            sSQL &= ",J100312"
                            sSQL &= ",J100412"
                            sSQL &= ",J104012"
                            sSQL &= ",J104112"
                            sSQL &= ",J104212"
                            sSQL &= ",J104412"
                            sSQL &= ",J104512"
                            sSQL &= ",J104712"
                            sSQL &= ",J104812"
                            sSQL &= ",J100113"
                            sSQL &= ",J100213"
                            sSQL &= ",J100313"
                            sSQL &= ",J100413"
                            sSQL &= ",J104013"
                            sSQL &= ",J104113"
                            sSQL &= ",J104213"
                            sSQL &= ",J104413"
                            sSQL &= ",J104513"
                            sSQL &= ",J104713"
                            sSQL &= ",J104813"
                            sSQL &= ",J100114"
                            sSQL &= ",J100214"
                            sSQL &= ",J100314"
                            sSQL &= ",J100414"
                            sSQL &= ",J104014"
                            sSQL &= ",J104114"
                            sSQL &= ",J104214"
                            sSQL &= ",J104414"
                            sSQL &= ",J104514"
                            sSQL &= ",J104714"
                            sSQL &= ",J104814"
                            sSQL &= ",J100115"
                            sSQL &= ",J100215"
                            sSQL &= ",J100315"
                            sSQL &= ",J100415"
                            sSQL &= ",J104015"
                            sSQL &= ",J104115"
                            sSQL &= ",J104215"
                            sSQL &= ",J104415"
                            sSQL &= ",J104515"
                            sSQL &= ",J104715"
                            sSQL &= ",J104815"
                            ' The 100 totals sit between the fifteenth 100 entry and the first 200
                            ' entry, in the same place as their values below.
                            sSQL &= ",J1201"
                            sSQL &= ",J1202"
                            sSQL &= ",J1205"
                            sSQL &= ",J1207"
                            sSQL &= ",J1208"
                            ' The 200 columns follow in the same per-entry order: the code, its
                            ' three parts, the name, then the six numbers.
                            sSQL &= ",J200101"
                            sSQL &= ",J200201"
                            sSQL &= ",J200301"
                            sSQL &= ",J200401"
                            sSQL &= ",J204001"
                            sSQL &= ",J204101"
                            sSQL &= ",J204201"
                            sSQL &= ",J204401"
                            sSQL &= ",J204501"
                            sSQL &= ",J204701"
                            sSQL &= ",J204801"
                            sSQL &= ",J200102"
                            sSQL &= ",J200202"
                            sSQL &= ",J200302"
                            sSQL &= ",J200402"
                            sSQL &= ",J204002"
                            sSQL &= ",J204102"
                            sSQL &= ",J204202"
                            sSQL &= ",J204402"
                            sSQL &= ",J204502"
                            sSQL &= ",J204702"
                            sSQL &= ",J204802"
                            sSQL &= ",J200103"
                            sSQL &= ",J200203"
                            sSQL &= ",J200303"
                            sSQL &= ",J200403"
                            sSQL &= ",J204003"
                            sSQL &= ",J204103"
                            sSQL &= ",J204203"
                            sSQL &= ",J204403"
                            sSQL &= ",J204503"
                            sSQL &= ",J204703"
                            sSQL &= ",J204803"
                            sSQL &= ",J200104"
                            sSQL &= ",J200204"
                            sSQL &= ",J200304"
                            sSQL &= ",J200404"
                            sSQL &= ",J204004"
                            sSQL &= ",J204104"
                            sSQL &= ",J204204"
                            sSQL &= ",J204404"
                            sSQL &= ",J204504"
                            sSQL &= ",J204704"
                            sSQL &= ",J204804"
                            sSQL &= ",J200105"
                            sSQL &= ",J200205"
                            sSQL &= ",J200305"
                            sSQL &= ",J200405"
                            sSQL &= ",J204005"
                            sSQL &= ",J204105"
                            sSQL &= ",J204205"
                            sSQL &= ",J204405"
                            sSQL &= ",J204505"
                            sSQL &= ",J204705"
                            sSQL &= ",J204805"
                            sSQL &= ",J200106"
                            sSQL &= ",J200206"
                            sSQL &= ",J200306"
                            sSQL &= ",J200406"
                            sSQL &= ",J204006"
                            sSQL &= ",J204106"
                            sSQL &= ",J204206"
                            sSQL &= ",J204406"
                            sSQL &= ",J204506"
                            sSQL &= ",J204706"
                            sSQL &= ",J204806"
                            sSQL &= ",J200107"
                            sSQL &= ",J200207"
                            sSQL &= ",J200307"
                            sSQL &= ",J200407"
                            sSQL &= ",J204007"
                            sSQL &= ",J204107"
                            sSQL &= ",J204207"
                            sSQL &= ",J204407"
                            sSQL &= ",J204507"
                            sSQL &= ",J204707"
                            sSQL &= ",J204807"
                            sSQL &= ",J200108"
                            sSQL &= ",J200208"
                            sSQL &= ",J200308"
                            sSQL &= ",J200408"
                            sSQL &= ",J204008"
                            sSQL &= ",J204108"
                            sSQL &= ",J204208"
                            sSQL &= ",J204408"
                            sSQL &= ",J204508"
                            sSQL &= ",J204708"
                            sSQL &= ",J204808"
                            sSQL &= ",J200109"
                            sSQL &= ",J200209"
                            sSQL &= ",J200309"
                            sSQL &= ",J200409"
                            sSQL &= ",J204009"
                            sSQL &= ",J204109"
                            sSQL &= ",J204209"
                            sSQL &= ",J204409"
                            sSQL &= ",J204509"
                            sSQL &= ",J204709"
                            sSQL &= ",J204809"
                            sSQL &= ",J200110"
                            sSQL &= ",J200210"
                            sSQL &= ",J200310"
                            sSQL &= ",J200410"
                            sSQL &= ",J204010"
                            sSQL &= ",J204110"
                            sSQL &= ",J204210"
                            sSQL &= ",J204410"
                            sSQL &= ",J204510"
                            sSQL &= ",J204710"
                            sSQL &= ",J204810"
                            sSQL &= ",J200111"
                            sSQL &= ",J200211"
                            sSQL &= ",J200311"
                            sSQL &= ",J200411"
                            sSQL &= ",J204011"
                            sSQL &= ",J204111"
                            sSQL &= ",J204211"
                            sSQL &= ",J204411"
                            sSQL &= ",J204511"
                            sSQL &= ",J204711"
                            sSQL &= ",J204811"
                            sSQL &= ",J200112"
                            sSQL &= ",J200212"
                            sSQL &= ",J200312"
                            sSQL &= ",J200412"
                            sSQL &= ",J204012"
                            sSQL &= ",J204112"
                            sSQL &= ",J204212"
                            sSQL &= ",J204412"
                            sSQL &= ",J204512"
                            sSQL &= ",J204712"
                            sSQL &= ",J204812"
                            sSQL &= ",J200113"
                            sSQL &= ",J200213"
                            sSQL &= ",J200313"
                            sSQL &= ",J200413"
                            sSQL &= ",J204013"
                            sSQL &= ",J204113"
                            sSQL &= ",J204213"
                            sSQL &= ",J204413"
                            sSQL &= ",J204513"
                            sSQL &= ",J204713"
                            sSQL &= ",J204813"
                            sSQL &= ",J200114"
                            sSQL &= ",J200214"
                            sSQL &= ",J200314"
                            sSQL &= ",J200414"
                            sSQL &= ",J204014"
                            sSQL &= ",J204114"
                            sSQL &= ",J204214"
                            sSQL &= ",J204414"
                            sSQL &= ",J204514"
                            sSQL &= ",J204714"
                            sSQL &= ",J204814"
                            sSQL &= ",J200115"
                            sSQL &= ",J200215"
                            sSQL &= ",J200315"
                            sSQL &= ",J200415"
                            sSQL &= ",J204015"
                            sSQL &= ",J204115"
                            sSQL &= ",J204215"
                            sSQL &= ",J204415"
                            sSQL &= ",J204515"
                            sSQL &= ",J204715"
                            sSQL &= ",J204815"
                            ' The 200 totals, then SEL and CDATE, close the column list.
                            sSQL &= ",J2201"
                            sSQL &= ",J2202"
                            sSQL &= ",J2205"
                            sSQL &= ",J2207"
                            sSQL &= ",J2208"
                            sSQL &= ",SEL"
                            sSQL &= ",CDATE"
                            ' The values start here and must line up one for one with the columns
                            ' above.
                            sSQL &= ") Values  ("
                            '対象
                            sSQL = sSQL & " '" & hNENDO & "'"
                            ' TUKI is inserted as null, TCD as Val of the prefecture code, HCD
                            ' padded to three digits and DIV as 4, followed by CHKKEY. This
                            ' matches the first six columns.
                            sSQL &= ", null"
                            sSQL &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sSQL &= "," & Val(JISYFDW2(2, j)).ToString("000")
                            sSQL &= "," & 4
                            sSQL &= ",'" & SqlEsc(hCHKKEY) & "'"
                            ' The two dates follow the same NULL rule as in the UPDATE.
                            sSQL &= "," & If(hJ0012b.Trim = "" Or hJ0012b = "000000", "NULL", "'" & hJ0012w & "'")
                            sSQL &= "," & If(hJ0019b.Trim = "" Or hJ0019b = "000000", "NULL", "'" & hJ0019w & "'")

                            '100
                            sSQL &= ", '" & SqlEsc(JISYFDW2(14, j)) & "'"
                            ' The 100 values are rebuilt exactly as in the UPDATE. On the insert
                            ' path, the 附表事業名 lookup therefore runs a second time for each
                            ' non-blank code.
                            sSQL &= ",'" & SqlEsc(If(h1CD01.Trim <> "", Mid(h1CD01, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD01.Trim <> "", Mid(h1CD01, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD01.Trim <> "", Mid(h1CD01, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD01.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD01.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            ' Entry 1's numbers come from fields 15 to 20, with field 17 divided
                            ' by 100000 to match J104401.
                            sSQL &= "," & Val(JISYFDW2(15, j))
                            sSQL &= "," & Val(JISYFDW2(16, j))
                            sSQL &= "," & (Val(JISYFDW2(17, j)) / 100000)
                            sSQL &= "," & Val(JISYFDW2(18, j))
                            sSQL &= "," & Val(JISYFDW2(19, j))
                            sSQL &= "," & Val(JISYFDW2(20, j))

                            ' Entry 2 again reads fields 21 to 27, in the order of columns J100102
                            ' to J104802.
                            sSQL &= ", '" & SqlEsc(JISYFDW2(21, j)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD02.Trim <> "", Mid(h1CD02, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD02.Trim <> "", Mid(h1CD02, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD02.Trim <> "", Mid(h1CD02, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD02.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD02.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(JISYFDW2(22, j))
                            sSQL &= "," & Val(JISYFDW2(23, j))
                            sSQL &= "," & (Val(JISYFDW2(24, j)) / 100000)
                            sSQL &= "," & Val(JISYFDW2(25, j))
                            sSQL &= "," & Val(JISYFDW2(26, j))
                            sSQL &= "," & Val(JISYFDW2(27, j))

                            sSQL &= ", '" & SqlEsc(JISYFDW2(28, j)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD03.Trim <> "", Mid(h1CD03, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD03.Trim <> "", Mid(h1CD03, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD03.Trim <> "", Mid(h1CD03, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD03.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD03.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(JISYFDW2(29, j))
                            sSQL &= "," & Val(JISYFDW2(30, j))
                            sSQL &= "," & (Val(JISYFDW2(31, j)) / 100000)
                            sSQL &= "," & Val(JISYFDW2(32, j))
                            sSQL &= "," & Val(JISYFDW2(33, j))
                            sSQL &= "," & Val(JISYFDW2(34, j))

                            sSQL &= ", '" & SqlEsc(JISYFDW2(35, j)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD04.Trim <> "", Mid(h1CD04, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD04.Trim <> "", Mid(h1CD04, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD04.Trim <> "", Mid(h1CD04, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD04.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD04.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(JISYFDW2(36, j))
                            sSQL &= "," & Val(JISYFDW2(37, j))
                            sSQL &= "," & (Val(JISYFDW2(38, j)) / 100000)
                            sSQL &= "," & Val(JISYFDW2(39, j))
                            sSQL &= "," & Val(JISYFDW2(40, j))
                            sSQL &= "," & Val(JISYFDW2(41, j))

                            sSQL &= ", '" & SqlEsc(JISYFDW2(42, j)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD05.Trim <> "", Mid(h1CD05, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD05.Trim <> "", Mid(h1CD05, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD05.Trim <> "", Mid(h1CD05, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD05.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD05.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(JISYFDW2(43, j))
                            sSQL &= "," & Val(JISYFDW2(44, j))
                            sSQL &= "," & (Val(JISYFDW2(45, j)) / 100000)
                            sSQL &= "," & Val(JISYFDW2(46, j))
                            sSQL &= "," & Val(JISYFDW2(47, j))
                            sSQL &= "," & Val(JISYFDW2(48, j))

                            sSQL &= ", '" & SqlEsc(JISYFDW2(49, j)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD06.Trim <> "", Mid(h1CD06, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD06.Trim <> "", Mid(h1CD06, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD06.Trim <> "", Mid(h1CD06, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD06.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD06.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(JISYFDW2(50, j))
                            sSQL &= "," & Val(JISYFDW2(51, j))
                            sSQL &= "," & (Val(JISYFDW2(52, j)) / 100000)
                            sSQL &= "," & Val(JISYFDW2(53, j))
                            sSQL &= "," & Val(JISYFDW2(54, j))
                            sSQL &= "," & Val(JISYFDW2(55, j))

                            ' Entry 7 reads fields 56 to 62, in the order of columns J100107 to
                            ' J104807.
                            sSQL &= ", '" & SqlEsc(JISYFDW2(56, j)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD07.Trim <> "", Mid(h1CD07, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD07.Trim <> "", Mid(h1CD07, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD07.Trim <> "", Mid(h1CD07, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD07.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD07.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(JISYFDW2(57, j))
                            sSQL &= "," & Val(JISYFDW2(58, j))
                            sSQL &= "," & (Val(JISYFDW2(59, j)) / 100000)
                            sSQL &= "," & Val(JISYFDW2(60, j))
                            sSQL &= "," & Val(JISYFDW2(61, j))
                            sSQL &= "," & Val(JISYFDW2(62, j))

                            sSQL &= ", '" & SqlEsc(JISYFDW2(63, j)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD08.Trim <> "", Mid(h1CD08, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD08.Trim <> "", Mid(h1CD08, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD08.Trim <> "", Mid(h1CD08, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD08.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD08.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(JISYFDW2(64, j))
                            sSQL &= "," & Val(JISYFDW2(65, j))
                            sSQL &= "," & (Val(JISYFDW2(66, j)) / 100000)
                            sSQL &= "," & Val(JISYFDW2(67, j))
                            sSQL &= "," & Val(JISYFDW2(68, j))
                            sSQL &= "," & Val(JISYFDW2(69, j))

                            sSQL &= ", '" & SqlEsc(JISYFDW2(70, j)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD09.Trim <> "", Mid(h1CD09, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD09.Trim <> "", Mid(h1CD09, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD09.Trim <> "", Mid(h1CD09, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD09.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD09.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(JISYFDW2(71, j))
                            sSQL &= "," & Val(JISYFDW2(72, j))
                            sSQL &= "," & (Val(JISYFDW2(73, j)) / 100000)
                            sSQL &= "," & Val(JISYFDW2(74, j))
                            sSQL &= "," & Val(JISYFDW2(75, j))
                            sSQL &= "," & Val(JISYFDW2(76, j))

                            ' Entries 10 to 15 switch to the type-02 array here, as in the UPDATE.
                            sSQL &= ", '" & SqlEsc(dat(0)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD10.Trim <> "", Mid(h1CD10, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD10.Trim <> "", Mid(h1CD10, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD10.Trim <> "", Mid(h1CD10, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD10.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD10.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat(1))
                            sSQL &= "," & Val(dat(2))
                            sSQL &= "," & (Val(dat(3)) / 100000)
                            sSQL &= "," & Val(dat(4))
                            sSQL &= "," & Val(dat(5))
                            sSQL &= "," & Val(dat(6))

                            sSQL &= ", '" & SqlEsc(dat(7)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD11.Trim <> "", Mid(h1CD11, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD11.Trim <> "", Mid(h1CD11, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD11.Trim <> "", Mid(h1CD11, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD11.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD11.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat(8))
                            sSQL &= "," & Val(dat(9))
                            sSQL &= "," & (Val(dat(10)) / 100000)
                            sSQL &= "," & Val(dat(11))
                            sSQL &= "," & Val(dat(12))
                            sSQL &= "," & Val(dat(13))

                            sSQL &= ", '" & SqlEsc(dat(14)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD12.Trim <> "", Mid(h1CD12, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD12.Trim <> "", Mid(h1CD12, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD12.Trim <> "", Mid(h1CD12, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD12.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD12.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat(15))
                            sSQL &= "," & Val(dat(16))
                            sSQL &= "," & (Val(dat(17)) / 100000)
                            sSQL &= "," & Val(dat(18))
                            sSQL &= "," & Val(dat(19))
                            sSQL &= "," & Val(dat(20))

                            sSQL &= ", '" & SqlEsc(dat(21)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD13.Trim <> "", Mid(h1CD13, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD13.Trim <> "", Mid(h1CD13, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD13.Trim <> "", Mid(h1CD13, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD13.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD13.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat(22))
                            sSQL &= "," & Val(dat(23))
                            sSQL &= "," & (Val(dat(24)) / 100000)
                            sSQL &= "," & Val(dat(25))
                            sSQL &= "," & Val(dat(26))
                            sSQL &= "," & Val(dat(27))

                            sSQL &= ", '" & SqlEsc(dat(28)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD14.Trim <> "", Mid(h1CD14, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD14.Trim <> "", Mid(h1CD14, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD14.Trim <> "", Mid(h1CD14, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD14.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD14.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat(29))
                            sSQL &= "," & Val(dat(30))
                            sSQL &= "," & (Val(dat(31)) / 100000)
                            sSQL &= "," & Val(dat(32))
                            sSQL &= "," & Val(dat(33))
                            sSQL &= "," & Val(dat(34))

                            sSQL &= ", '" & SqlEsc(dat(35)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD15.Trim <> "", Mid(h1CD15, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD15.Trim <> "", Mid(h1CD15, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h1CD15.Trim <> "", Mid(h1CD15, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h1CD15.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h1CD15.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat(36))
                            sSQL &= "," & Val(dat(37))
                            sSQL &= "," & (Val(dat(38)) / 100000)
                            sSQL &= "," & Val(dat(39))
                            sSQL &= "," & Val(dat(40))
                            sSQL &= "," & Val(dat(41))

                            ' The 100 totals from dat(42) to dat(46) go before the first 200
                            ' value, matching J1201 to J1208 in the column list.
                            sSQL &= "," & Val(dat(42))
                            sSQL &= "," & Val(dat(43))
                            sSQL &= "," & Val(dat(44))
                            sSQL &= "," & Val(dat(45))
                            sSQL &= "," & Val(dat(46))

                            '200
                            sSQL &= ", '" & SqlEsc(dat3(0)) & "'"
                            ' The 200 values for entries 1 to 9 come from the type-03 array, in
                            ' the same order as the UPDATE.
                            sSQL &= ",'" & SqlEsc(If(h2CD01.Trim <> "", Mid(h2CD01, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD01.Trim <> "", Mid(h2CD01, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD01.Trim <> "", Mid(h2CD01, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD01.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD01.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat3(1))
                            sSQL &= "," & Val(dat3(2))
                            sSQL &= "," & (Val(dat3(3)) / 100000)
                            sSQL &= "," & Val(dat3(4))
                            sSQL &= "," & Val(dat3(5))
                            sSQL &= "," & Val(dat3(6))

                            sSQL &= ", '" & SqlEsc(dat3(7)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD02.Trim <> "", Mid(h2CD02, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD02.Trim <> "", Mid(h2CD02, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD02.Trim <> "", Mid(h2CD02, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD02.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD02.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat3(8))
                            sSQL &= "," & Val(dat3(9))
                            sSQL &= "," & (Val(dat3(10)) / 100000)
                            sSQL &= "," & Val(dat3(11))
                            sSQL &= "," & Val(dat3(12))
                            sSQL &= "," & Val(dat3(13))

                            sSQL &= ", '" & SqlEsc(dat3(14)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD03.Trim <> "", Mid(h2CD03, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD03.Trim <> "", Mid(h2CD03, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD03.Trim <> "", Mid(h2CD03, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD03.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD03.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat3(15))
                            sSQL &= "," & Val(dat3(16))
                            sSQL &= "," & (Val(dat3(17)) / 100000)
                            sSQL &= "," & Val(dat3(18))
                            sSQL &= "," & Val(dat3(19))
                            sSQL &= "," & Val(dat3(20))

                            sSQL &= ", '" & SqlEsc(dat3(21)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD04.Trim <> "", Mid(h2CD04, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD04.Trim <> "", Mid(h2CD04, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD04.Trim <> "", Mid(h2CD04, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD04.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD04.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat3(22))
                            sSQL &= "," & Val(dat3(23))
                            sSQL &= "," & (Val(dat3(24)) / 100000)
                            sSQL &= "," & Val(dat3(25))
                            sSQL &= "," & Val(dat3(26))
                            sSQL &= "," & Val(dat3(27))

                            sSQL &= ", '" & SqlEsc(dat3(28)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD05.Trim <> "", Mid(h2CD05, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD05.Trim <> "", Mid(h2CD05, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD05.Trim <> "", Mid(h2CD05, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD05.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD05.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat3(29))
                            sSQL &= "," & Val(dat3(30))
                            sSQL &= "," & (Val(dat3(31)) / 100000)
                            sSQL &= "," & Val(dat3(32))
                            sSQL &= "," & Val(dat3(33))
                            sSQL &= "," & Val(dat3(34))

                            sSQL &= ", '" & SqlEsc(dat3(35)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD06.Trim <> "", Mid(h2CD06, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD06.Trim <> "", Mid(h2CD06, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD06.Trim <> "", Mid(h2CD06, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD06.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD06.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat3(36))
                            sSQL &= "," & Val(dat3(37))
                            sSQL &= "," & (Val(dat3(38)) / 100000)
                            sSQL &= "," & Val(dat3(39))
                            sSQL &= "," & Val(dat3(40))
                            sSQL &= "," & Val(dat3(41))

                            sSQL &= ", '" & SqlEsc(dat3(42)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD07.Trim <> "", Mid(h2CD07, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD07.Trim <> "", Mid(h2CD07, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD07.Trim <> "", Mid(h2CD07, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD07.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD07.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat3(43))
                            sSQL &= "," & Val(dat3(44))
                            sSQL &= "," & (Val(dat3(45)) / 100000)
                            sSQL &= "," & Val(dat3(46))
                            sSQL &= "," & Val(dat3(47))
                            sSQL &= "," & Val(dat3(48))

                            sSQL &= ", '" & SqlEsc(dat3(49)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD08.Trim <> "", Mid(h2CD08, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD08.Trim <> "", Mid(h2CD08, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD08.Trim <> "", Mid(h2CD08, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD08.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD08.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat3(50))
                            sSQL &= "," & Val(dat3(51))
                            sSQL &= "," & (Val(dat3(52)) / 100000)
                            sSQL &= "," & Val(dat3(53))
                            sSQL &= "," & Val(dat3(54))
                            sSQL &= "," & Val(dat3(55))

                            sSQL &= ", '" & SqlEsc(dat3(56)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD09.Trim <> "", Mid(h2CD09, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD09.Trim <> "", Mid(h2CD09, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD09.Trim <> "", Mid(h2CD09, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD09.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD09.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat3(57))
                            sSQL &= "," & Val(dat3(58))
                            sSQL &= "," & (Val(dat3(59)) / 100000)
                            sSQL &= "," & Val(dat3(60))
                            sSQL &= "," & Val(dat3(61))
                            sSQL &= "," & Val(dat3(62))

                            ' 200 entries 10 to 15 come from the type-04 array.
                            sSQL &= ", '" & SqlEsc(dat4(0)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD10.Trim <> "", Mid(h2CD10, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD10.Trim <> "", Mid(h2CD10, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD10.Trim <> "", Mid(h2CD10, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD10.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD10.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat4(1))
                            sSQL &= "," & Val(dat4(2))
                            sSQL &= "," & (Val(dat4(3)) / 100000)
                            sSQL &= "," & Val(dat4(4))
                            sSQL &= "," & Val(dat4(5))
                            sSQL &= "," & Val(dat4(6))

                            sSQL &= ", '" & SqlEsc(dat4(7)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD11.Trim <> "", Mid(h2CD11, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD11.Trim <> "", Mid(h2CD11, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD11.Trim <> "", Mid(h2CD11, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD11.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD11.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat4(8))
                            sSQL &= "," & Val(dat4(9))
                            sSQL &= "," & (Val(dat4(10)) / 100000)
                            sSQL &= "," & Val(dat4(11))
                            sSQL &= "," & Val(dat4(12))
                            sSQL &= "," & Val(dat4(13))

                            sSQL &= ", '" & SqlEsc(dat4(14)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD12.Trim <> "", Mid(h2CD12, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD12.Trim <> "", Mid(h2CD12, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD12.Trim <> "", Mid(h2CD12, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD12.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD12.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat4(15))
                            sSQL &= "," & Val(dat4(16))
                            sSQL &= "," & (Val(dat4(17)) / 100000)
                            sSQL &= "," & Val(dat4(18))
                            sSQL &= "," & Val(dat4(19))
                            sSQL &= "," & Val(dat4(20))

                            sSQL &= ", '" & SqlEsc(dat4(21)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD13.Trim <> "", Mid(h2CD13, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD13.Trim <> "", Mid(h2CD13, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD13.Trim <> "", Mid(h2CD13, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD13.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD13.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat4(22))
                            sSQL &= "," & Val(dat4(23))
                            sSQL &= "," & (Val(dat4(24)) / 100000)
                            sSQL &= "," & Val(dat4(25))
                            sSQL &= "," & Val(dat4(26))
                            sSQL &= "," & Val(dat4(27))

                            sSQL &= ", '" & SqlEsc(dat4(28)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD14.Trim <> "", Mid(h2CD14, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD14.Trim <> "", Mid(h2CD14, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD14.Trim <> "", Mid(h2CD14, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD14.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD14.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat4(29))
                            sSQL &= "," & Val(dat4(30))
                            sSQL &= "," & (Val(dat4(31)) / 100000)
                            sSQL &= "," & Val(dat4(32))
                            sSQL &= "," & Val(dat4(33))
                            sSQL &= "," & Val(dat4(34))

                            sSQL &= ", '" & SqlEsc(dat4(35)) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD15.Trim <> "", Mid(h2CD15, 1, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD15.Trim <> "", Mid(h2CD15, 3, 2), "")) & "'"
                            sSQL &= ",'" & SqlEsc(If(h2CD15.Trim <> "", Mid(h2CD15, 5, 2), "")) & "'"
                            If hNENDOb.Trim <> "" And h2CD15.Trim <> "" Then
                                sSQL &= ", '" & SqlEsc(Refer("附表事業名", "中名称", "NENDO='" & hNENDO & "' AND 区分=2 AND CD='" & SqlEsc(h2CD15.Trim) & "'")) & "'"
                            Else
                                sSQL &= ",''"
                            End If
                            sSQL &= "," & Val(dat4(36))
                            sSQL &= "," & Val(dat4(37))
                            sSQL &= "," & (Val(dat4(38)) / 100000)
                            sSQL &= "," & Val(dat4(39))
                            sSQL &= "," & Val(dat4(40))
                            sSQL &= "," & Val(dat4(41))
                            ' dat4(42) to dat4(46) are the 200 totals for J2201 to J2208, and here
                            ' they follow the fifteenth entry's numbers directly.
                            sSQL &= "," & Val(dat4(42))
                            sSQL &= "," & Val(dat4(43))
                            sSQL &= "," & Val(dat4(44))
                            sSQL &= "," & Val(dat4(45))
                            sSQL &= "," & Val(dat4(46))

                            ' SEL starts at 0 and CDATE is today's date, the same values the
                            ' UPDATE writes.
                            sSQL &= "," & 0
                            sSQL &= ", '" & Date.Today & "'"
                            sSQL &= ")"
                            ' The insert's result is not read; only an exception thrown by the
                            ' call stops the loop, through the Catch.
                            dbj.ExecuteSql5(sSQL)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Wraps the error with the method name and keeps the original as InnerException.
            ' Statements already run for earlier records are not undone by this method.
            Throw New Exception("DJIY06001Z11 " & ex.Message, ex)
        End Try

        ' Reached once the loop ends, whether or not any record matched, so True does not by
        ' itself mean that a row was written.
        DJIY06001Z11 = True
    End Function

    ''' <summary>
    ''' Doubles each single quote so that text can sit inside a quoted SQL literal: a'b becomes
    ''' a''b. Nothing becomes an empty string, so a lookup that returns Nothing is written as ''.
    ''' </summary>
    Private Shared Function SqlEsc(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function
#End Region


End Class
