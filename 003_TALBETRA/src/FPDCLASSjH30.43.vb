' Copies Y06005 records from the shared two-dimensional array JISYFDW2 into table JISY07001A, one
' table row per qualifying record. DJIY0600511 walks the records in the array and keeps those
' whose kind is 01 and whose year lies in the given range. It checks the insurer through ワーク有
' against 保険者マスタ, and it fetches the matching REC=02 record through ワーク参照1 to fill the J2 columns.
' Each non-blank code also gets a name looked up through Refer. Each row is written with an UPDATE
' keyed on CHKKEY, followed by an INSERT when the update reports no rows. Every statement runs
' through dbj.ExecuteSql5.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Takes the start and end of the year range as text, to be compared with each record's year
    ''' text. The prefecture number becomes TCD and part of CHKKEY. Returns False only when JISYFDW2
    ''' is Nothing. Otherwise it returns True once the loop ends, even when no record matched. Any
    ''' exception leaves through the Catch instead of returning a value.
    ''' </summary>
    Public Function DJIY0600511(ByVal g開始年度 As String, _
                                 ByVal g終了年度 As String, _
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) _
                                 As Boolean
        '========================================================================================
        'NPT.DJIY0600511：【Y06005】受診者数・特定健診及び特定保健指導の実施に関する達成状況
        '========================================================================================
        DJIY0600511 = False

        Try
            '保険者数
            If JISYFDW2 Is Nothing Then Exit Function

            ' S is reused for every SQL statement. It is cleared before each UPDATE and again
            ' before the fallback INSERT, so text from one record never carries into the next
            ' statement.
            Dim S As String = ""

            '対象年度レコードの取りこみ
            For i1 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                '年度勘定済
                If JISYFDW2(0, i1) Is Nothing OrElse _
                    JISYFDW2(0, i1) = "" Then Exit For

                ' Field 0 holds the year as a count of years after 2000. Val of "7" gives 7, plus
                ' 2000 is 2007, and "0000" formats it to four digits. "0101" is then appended to
                ' give eight characters in yyyyMMdd order for the first day of that year.
                ' Non-numeric text gives Val 0 and so the year 2000.
                Dim wNENDO As String = (Val(JISYFDW2(0, i1)) + 2000).ToString("0000") & "0101"
                ' The eight characters are cut into year, month and day, joined with slashes and
                ' parsed. The resulting Date is stored in a String variable, so sNENDO holds the
                ' date as text in the current culture's format. That text is used for NENDO, for
                ' every Refer condition and for the range test below.
                Dim sNENDO As String = DateTime.Parse(wNENDO.Substring(0, 4) & "/" & wNENDO.Substring(4, 2) & "/" & wNENDO.Substring(6, 2))
                ' Only records whose field 7 is "Y06005" and whose field 3 is "01" are copied; the
                ' REC=02 partner record is fetched separately below. The range test compares
                ' sNENDO with the two parameters as strings, not as dates. The parameters
                ' therefore need the same textual form as sNENDO for the bounds to act as a date
                ' range.
                If JISYFDW2(7, i1) = "Y06005" And _
                    JISYFDW2(3, i1) = "01" And _
                    sNENDO >= g開始年度 And _
                    sNENDO <= g終了年度 Then

                    ' The prefecture number comes from the parameter, not from field 1 of the
                    ' record. Field 1 is used only in the condition for the REC=02 lookup.
                    Dim L項目1 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '保険者都道府県
                    Dim L項目2 As String = "00" 'DIV
                    ' CHKKEY is built from five parts: the four-digit year, six zeros, the
                    ' prefecture number as passed, HCD padded to three digits, and DIV as two
                    ' digits. For year 2007, prefecture "13" and field 2 "5", the result is "2007"
                    ' & "000000" & "13" & "005" & "00", which is "20070000001300500". The length
                    ' is not fixed, because a four-digit HCD or a prefecture number of another
                    ' length changes it.
                    Dim L項目3 As String = DateTime.Parse(sNENDO).ToString("yyyy") & "000000" & L項目1 & Val(JISYFDW2(2, i1)).ToString("000") & Integer.Parse(L項目2).ToString("00")
                    ' L項目4 to L項目18 take the code of each of the fifteen detail rows. Row n's
                    ' block starts at field 10 + 4 × (n − 1). It holds the code, then 申込者, 対象者数
                    ' and 対象率 in the next three fields. Row 1 uses fields 10 to 13 and row 15 uses
                    ' fields 66 to 69.
                    Dim L項目4 As String = JISYFDW2(10, i1)  'J100101
                    Dim L項目5 As String = JISYFDW2(14, i1)  'J100102
                    Dim L項目6 As String = JISYFDW2(18, i1)  'J100103
                    Dim L項目7 As String = JISYFDW2(22, i1)  'J100104
                    Dim L項目8 As String = JISYFDW2(26, i1)  'J100105
                    Dim L項目9 As String = JISYFDW2(30, i1)  'J100106
                    Dim L項目10 As String = JISYFDW2(34, i1) 'J100107
                    Dim L項目11 As String = JISYFDW2(38, i1) 'J100108
                    Dim L項目12 As String = JISYFDW2(42, i1) 'J100109

                    ' The record is written only when ワーク有 accepts its HCD (field 2). The call
                    ' passes 保険者マスタ, HCD and the condition of TCD equal to the prefecture
                    ' parameter with SEL=1. Otherwise the record is skipped and no statement runs
                    ' for it.
                    If ワーク有(JISYFDW2(2, i1), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then
                        ' Rows 10 to 15 are read only after the 保険者マスタ check passes. Rows 1 to 9
                        ' were read above, and all fifteen feed both statements.
                        Dim L項目13 As String = JISYFDW2(46, i1) 'J100110
                        Dim L項目14 As String = JISYFDW2(50, i1) 'J100111
                        Dim L項目15 As String = JISYFDW2(54, i1) 'J100112
                        Dim L項目16 As String = JISYFDW2(58, i1) 'J100113
                        Dim L項目17 As String = JISYFDW2(62, i1) 'J100114
                        Dim L項目18 As String = JISYFDW2(66, i1) 'J100115

                        ' ワーク参照1 is given the array name, "DATA[]", i1 + 1 and a condition. The
                        ' condition selects the REC=02 Y06005 record with this record's raw year,
                        ' TCD (field 1) and HCD (field 2). The result must have at least 43
                        ' elements, because indexes up to 42 are read below. A shorter or Nothing
                        ' result raises an exception, which the Catch rewraps.
                        Dim L別項目 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06005 AND REC=02 AND NENDO=" & JISYFDW2(0, i1) & " AND TCD=" & JISYFDW2(1, i1) & " AND HCD=" & JISYFDW2(2, i1), i1 + 1)

                        ' J項目2 to J項目34 are the codes of the nine rows in the REC=02 record, with
                        ' a stride of 4 starting at element 2. Row n starts at element 2 + 4 × (n
                        ' − 1), so row 9 uses elements 34 to 37.
                        Dim J項目2 As String = L別項目(2)
                        Dim J項目6 As String = L別項目(6)
                        Dim J項目10 As String = L別項目(10)
                        Dim J項目14 As String = L別項目(14)
                        Dim J項目18 As String = L別項目(18)
                        Dim J項目22 As String = L別項目(22)
                        Dim J項目26 As String = L別項目(26)
                        Dim J項目30 As String = L別項目(30)
                        Dim J項目34 As String = L別項目(34)

                        ' The UPDATE sets every column, including the key parts. A re-run for the
                        ' same CHKKEY therefore replaces the whole stored row with the array's
                        ' current values.
                        S = ""
                        S = S & "UPDATE JISY07001A"
                        S = S & "   SET "
                        ' NENDO is written as the quoted date text from sNENDO, the same form used
                        ' in the range test and the Refer conditions.
                        S = S & "NENDO = '" & sNENDO & "'" 'Y
                        S = S & ",TUKI = null"
                        ' TCD, HCD and DIV are written without quotes. The prefecture parameter
                        ' goes into the SQL exactly as passed, so it must be a bare number for the
                        ' statement to parse.
                        S = S & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 'Y
                        ' Val turns field 2 into a number and "000" pads it. "5" becomes "005" and
                        ' "12" becomes "012", while "1234" stays "1234". The same text is part of
                        ' CHKKEY, so the column and the key agree.
                        S = S & ",HCD = " & Val(JISYFDW2(2, i1)).ToString("000") 'Y
                        S = S & ",DIV = 00" 'Y
                        S = S & ",CHKKEY = '" & L項目3 & "'" 'Y
                        ' Val reads the leading number of the text and gives 0 for empty or
                        ' non-numeric text, so the numeric columns never receive an empty value.
                        ' Fields 8 and 9 go to J1021 and J1031.
                        S = S & ",J1021 = " & Val(JISYFDW2(8, i1)) '受診者数（基本的な情報）
                        S = S & ",J1031 = " & Val(JISYFDW2(9, i1)) '受診率）
                        '行1・特定健診の実施に関する達成状況
                        S = S & ",J100101 = '" & Replace(JISYFDW2(10, i1), "'", "''") & "'" 'Y
                        ' J100201, J100301 and J100401 take the code in two-character slices made
                        ' with Mid, so "010203" gives "01", "02" and "03". Mid returns an empty
                        ' string when the start lies past the end, so a four-character code leaves
                        ' J100401 empty. A blank or whitespace code skips the slicing and stores
                        ' three empty strings.
                        S = S & ",J100201 = '" & If(L項目4.Trim <> "", Mid(L項目4, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100301 = '" & If(L項目4.Trim <> "", Mid(L項目4, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100401 = '" & If(L項目4.Trim <> "", Mid(L項目4, 5, 2).Replace("'", "''"), "") & "'"
                        ' wNENDO is never blank here, so whether a name is looked up depends on
                        ' the code alone. Refer is asked for 中名称 from 附表事業名, with the year text,
                        ' 区分=2 and the trimmed code as the condition. Quotes in the returned name
                        ' are doubled before it is embedded.
                        If wNENDO.Trim <> "" And L項目4.Trim <> "" Then
                            S = S & ",J104001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目4.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            ' With a blank code the name column is set to an empty string, not
                            ' left holding its earlier value.
                            S = S & ",J104001 = ''"
                        End If
                        ' J104101 gets the 申込者 count from field 11 as a plain number.
                        S = S & ",J104101 = " & Val(JISYFDW2(11, i1)) ' 申込者(数)
                        ' The 対象者数 field is divided by 100000 before it is stored, which gives a
                        ' Double. "1234567" becomes 12.34567 and "50000" becomes 0.5. The Double
                        ' is turned into SQL text by concatenation, so its form follows the
                        ' current culture's number format. The same division is applied to all 24
                        ' 対象者数 columns in each statement.
                        S = S & ",J104401 = " & Val(JISYFDW2(12, i1)) / 100000 ' 対象者数
                        S = S & ",J104501 = " & Val(JISYFDW2(13, i1)) ' 対象率
                        '行2・
                        S = S & ",J100102 = '" & Replace(JISYFDW2(14, i1), "'", "''") & "'" 'Y
                        S = S & ",J100202 = '" & If(L項目5.Trim <> "", Mid(L項目5, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100302 = '" & If(L項目5.Trim <> "", Mid(L項目5, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100402 = '" & If(L項目5.Trim <> "", Mid(L項目5, 5, 2).Replace("'", "''"), "") & "'"
                        ' Each row tests its own code for blankness, so one blank row does not
                        ' stop the lookups of the others.
                        If wNENDO.Trim <> "" And L項目5.Trim <> "" Then
                            S = S & ",J104002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目5.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104002 = ''"
                        End If
                        S = S & ",J104102 = " & Val(JISYFDW2(15, i1)) ' 申込者(数)
                        S = S & ",J104402 = " & Val(JISYFDW2(16, i1)) / 100000 ' 対象者数
                        S = S & ",J104502 = " & Val(JISYFDW2(17, i1)) ' 対象率
                        '行3・
                        S = S & ",J100103 = '" & Replace(JISYFDW2(18, i1), "'", "''") & "'" 'Y
                        S = S & ",J100203 = '" & If(L項目6.Trim <> "", Mid(L項目6, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100303 = '" & If(L項目6.Trim <> "", Mid(L項目6, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100403 = '" & If(L項目6.Trim <> "", Mid(L項目6, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And L項目6.Trim <> "" Then
                            S = S & ",J104003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目6.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104003 = ''"
                        End If
                        S = S & ",J104103 = " & Val(JISYFDW2(19, i1)) ' 申込者(数)
                        S = S & ",J104403 = " & Val(JISYFDW2(20, i1)) / 100000 ' 対象者数
                        S = S & ",J104503 = " & Val(JISYFDW2(21, i1)) ' 対象率
                        '行4・
                        S = S & ",J100104 = '" & Replace(JISYFDW2(22, i1), "'", "''") & "'" 'Y
                        S = S & ",J100204 = '" & If(L項目7.Trim <> "", Mid(L項目7, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100304 = '" & If(L項目7.Trim <> "", Mid(L項目7, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100404 = '" & If(L項目7.Trim <> "", Mid(L項目7, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And L項目7.Trim <> "" Then
                            S = S & ",J104004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目7.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104004 = ''"
                        End If
                        S = S & ",J104104 = " & Val(JISYFDW2(23, i1)) ' 申込者(数)
                        S = S & ",J104404 = " & Val(JISYFDW2(24, i1)) / 100000 ' 対象者数
                        S = S & ",J104504 = " & Val(JISYFDW2(25, i1)) ' 対象率
                        '行5・
                        S = S & ",J100105 = '" & Replace(JISYFDW2(26, i1), "'", "''") & "'" 'Y
                        S = S & ",J100205 = '" & If(L項目8.Trim <> "", Mid(L項目8, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100305 = '" & If(L項目8.Trim <> "", Mid(L項目8, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100405 = '" & If(L項目8.Trim <> "", Mid(L項目8, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And L項目8.Trim <> "" Then
                            S = S & ",J104005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目8.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104005 = ''"
                        End If
                        S = S & ",J104105 = " & Val(JISYFDW2(27, i1)) ' 申込者(数)
                        S = S & ",J104405 = " & Val(JISYFDW2(28, i1)) / 100000 ' 対象者数
                        S = S & ",J104505 = " & Val(JISYFDW2(29, i1)) ' 対象率
                        '行6・
                        S = S & ",J100106 = '" & Replace(JISYFDW2(30, i1), "'", "''") & "'" 'Y
                        S = S & ",J100206 = '" & If(L項目9.Trim <> "", Mid(L項目9, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100306 = '" & If(L項目9.Trim <> "", Mid(L項目9, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100406 = '" & If(L項目9.Trim <> "", Mid(L項目9, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And L項目9.Trim <> "" Then
                            S = S & ",J104006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目9.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104006 = ''"
                        End If
                        S = S & ",J104106 = " & Val(JISYFDW2(31, i1)) ' 申込者(数)
                        S = S & ",J104406 = " & Val(JISYFDW2(32, i1)) / 100000 ' 対象者数
                        S = S & ",J104506 = " & Val(JISYFDW2(33, i1)) ' 対象率
                        '行7・
                        S = S & ",J100107 = '" & Replace(JISYFDW2(34, i1), "'", "''") & "'" 'Y
                        S = S & ",J100207 = '" & If(L項目10.Trim <> "", Mid(L項目10, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100307 = '" & If(L項目10.Trim <> "", Mid(L項目10, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100407 = '" & If(L項目10.Trim <> "", Mid(L項目10, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And L項目10.Trim <> "" Then
                            S = S & ",J104007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目10.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104007 = ''"
                        End If
                        S = S & ",J104107 = " & Val(JISYFDW2(35, i1)) ' 申込者(数)
                        S = S & ",J104407 = " & Val(JISYFDW2(36, i1)) / 100000 ' 対象者数
                        S = S & ",J104507 = " & Val(JISYFDW2(37, i1)) ' 対象率
                        '行8 ･
                        S = S & ",J100108 = '" & Replace(JISYFDW2(38, i1), "'", "''") & "'" 'Y
                        S = S & ",J100208 = '" & If(L項目11.Trim <> "", Mid(L項目11, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100308 = '" & If(L項目11.Trim <> "", Mid(L項目11, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100408 = '" & If(L項目11.Trim <> "", Mid(L項目11, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And L項目11.Trim <> "" Then
                            S = S & ",J104008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目11.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104008 = ''"
                        End If
                        S = S & ",J104108 = " & Val(JISYFDW2(39, i1)) ' 申込者(数)
                        S = S & ",J104408 = " & Val(JISYFDW2(40, i1)) / 100000 ' 対象者数
                        S = S & ",J104508 = " & Val(JISYFDW2(41, i1)) ' 対象率
                        '行9 その他 記入項目
                        S = S & ",J100109 = '" & Replace(JISYFDW2(42, i1), "'", "''") & "'" 'Y
                        S = S & ",J100209 = '" & If(L項目12.Trim <> "", Mid(L項目12, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100309 = '" & If(L項目12.Trim <> "", Mid(L項目12, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100409 = '" & If(L項目12.Trim <> "", Mid(L項目12, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And L項目12.Trim <> "" Then
                            S = S & ",J104009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目12.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104009 = ''"
                        End If
                        S = S & ",J104109 = " & Val(JISYFDW2(43, i1)) ' 申込者(数)
                        S = S & ",J104409 = " & Val(JISYFDW2(44, i1)) / 100000 ' 対象者数
                        S = S & ",J104509 = " & Val(JISYFDW2(45, i1)) ' 対象率
                        '行10 その他 記入項目
                        S = S & ",J100110 = '" & Replace(JISYFDW2(46, i1), "'", "''") & "'" 'Y
                        S = S & ",J100210 = '" & If(L項目13.Trim <> "", Mid(L項目13, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100310 = '" & If(L項目13.Trim <> "", Mid(L項目13, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100410 = '" & If(L項目13.Trim <> "", Mid(L項目13, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And L項目13.Trim <> "" Then
                            S = S & ",J104010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目13.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104010 = ''"
                        End If
                        S = S & ",J104110 = " & Val(JISYFDW2(47, i1)) ' 申込者(数)
                        S = S & ",J104410 = " & Val(JISYFDW2(48, i1)) / 100000 ' 対象者数
                        S = S & ",J104510 = " & Val(JISYFDW2(49, i1)) ' 対象率
                        '行11 その他 記入項目
                        S = S & ",J100111 = '" & Replace(JISYFDW2(50, i1), "'", "''") & "'" 'Y
                        S = S & ",J100211 = '" & If(L項目14.Trim <> "", Mid(L項目14, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100311 = '" & If(L項目14.Trim <> "", Mid(L項目14, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100411 = '" & If(L項目14.Trim <> "", Mid(L項目14, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And L項目14.Trim <> "" Then
                            S = S & ",J104011 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目14.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104011 = ''"
                        End If
                        S = S & ",J104111 = " & Val(JISYFDW2(51, i1)) ' 申込者(数)
                        S = S & ",J104411 = " & Val(JISYFDW2(52, i1)) / 100000 ' 対象者数
                        S = S & ",J104511 = " & Val(JISYFDW2(53, i1)) ' 対象率
                        '行12 その他 記入項目
                        S = S & ",J100112 = '" & Replace(JISYFDW2(54, i1), "'", "''") & "'" 'Y
                        S = S & ",J100212 = '" & If(L項目15.Trim <> "", Mid(L項目15, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100312 = '" & If(L項目15.Trim <> "", Mid(L項目15, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100412 = '" & If(L項目15.Trim <> "", Mid(L項目15, 5, 2).Replace("'", "''"), "") & "'"
                        ' Row 12 uses fields 54 to 57 and the code L項目15.
                        If wNENDO.Trim <> "" And L項目15.Trim <> "" Then
                            S = S & ",J104012 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目15.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104012 = ''"
                        End If
                        S = S & ",J104112 = " & Val(JISYFDW2(55, i1)) ' 申込者(数)
                        S = S & ",J104412 = " & Val(JISYFDW2(56, i1)) / 100000 ' 対象者数
                        S = S & ",J104512 = " & Val(JISYFDW2(57, i1)) ' 対象率
                        '行13 その他 記入項目
                        S = S & ",J100113 = '" & Replace(JISYFDW2(58, i1), "'", "''") & "'" 'Y
                        S = S & ",J100213 = '" & If(L項目16.Trim <> "", Mid(L項目16, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100313 = '" & If(L項目16.Trim <> "", Mid(L項目16, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100413 = '" & If(L項目16.Trim <> "", Mid(L項目16, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And L項目16.Trim <> "" Then
                            S = S & ",J104013 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目16.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104013 = ''"
                        End If
                        S = S & ",J104113 = " & Val(JISYFDW2(59, i1)) ' 申込者(数)
                        S = S & ",J104413 = " & Val(JISYFDW2(60, i1)) / 100000 ' 対象者数
                        S = S & ",J104513 = " & Val(JISYFDW2(61, i1)) ' 対象率
                        '行14 その他 記入項目
                        S = S & ",J100114 = '" & Replace(JISYFDW2(62, i1), "'", "''") & "'" 'Y
                        S = S & ",J100214 = '" & If(L項目17.Trim <> "", Mid(L項目17, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100314 = '" & If(L項目17.Trim <> "", Mid(L項目17, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100414 = '" & If(L項目17.Trim <> "", Mid(L項目17, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And L項目17.Trim <> "" Then
                            S = S & ",J104014 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目17.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104014 = ''"
                        End If
                        S = S & ",J104114 = " & Val(JISYFDW2(63, i1)) ' 申込者(数)
                        S = S & ",J104414 = " & Val(JISYFDW2(64, i1)) / 100000 ' 対象者数
                        S = S & ",J104514 = " & Val(JISYFDW2(65, i1)) ' 対象率
                        '行15 その他 記入項目
                        S = S & ",J100115 = '" & Replace(JISYFDW2(66, i1), "'", "''") & "'" 'Y
                        S = S & ",J100215 = '" & If(L項目18.Trim <> "", Mid(L項目18, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100315 = '" & If(L項目18.Trim <> "", Mid(L項目18, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J100415 = '" & If(L項目18.Trim <> "", Mid(L項目18, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And L項目18.Trim <> "" Then
                            S = S & ",J104015 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目18.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J104015 = ''"
                        End If
                        S = S & ",J104115 = " & Val(JISYFDW2(67, i1)) ' 申込者(数)
                        S = S & ",J104415 = " & Val(JISYFDW2(68, i1)) / 100000 ' 対象者数
                        S = S & ",J104515 = " & Val(JISYFDW2(69, i1)) ' 対象率
                        '備考
                        S = S & ",J1201 = " & Val(JISYFDW2(71, i1))
                        S = S & ",J1205 = " & Val(JISYFDW2(72, i1))
                        S = S & ",J1211 = " & Val(JISYFDW2(73, i1))
                        S = S & ",J1215 = " & Val(JISYFDW2(74, i1))
                        '支援上の参考となる情報項目
                        S = S & ",J2021 = " & Val(L別項目(0))
                        S = S & ",J2031 = " & Val(L別項目(1))
                        ' Element 2 is the code of the first J2 row. J項目2 holds the same value and
                        ' drives the slicing and the name lookup.
                        S = S & ",J200101 = '" & Replace(L別項目(2), "'", "''") & "'"
                        S = S & ",J200201 = '" & If(J項目2.Trim <> "", Mid(J項目2, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200301 = '" & If(J項目2.Trim <> "", Mid(J項目2, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200401 = '" & If(J項目2.Trim <> "", Mid(J項目2, 5, 2).Replace("'", "''"), "") & "'"
                        ' J2 rows use the same 附表事業名 condition as the J1 rows, so a code that
                        ' appears in both sections gets the same name.
                        If wNENDO.Trim <> "" And J項目2.Trim <> "" Then
                            S = S & ",J204001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目2.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J204001 = ''"
                        End If
                        S = S & ",J204101 = " & Val(L別項目(3)) ' 申込者(数)
                        ' As in the J1 rows, the 対象者数 element is divided by 100000, so "200000" is
                        ' stored as 2.
                        S = S & ",J204401 = " & Val(L別項目(4)) / 100000 ' 対象者数
                        S = S & ",J204501 = " & Val(L別項目(5)) ' 対象率
                        S = S & ",J200102 = '" & Replace(L別項目(6), "'", "''") & "'"
                        S = S & ",J200202 = '" & If(J項目6.Trim <> "", Mid(J項目6, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200302 = '" & If(J項目6.Trim <> "", Mid(J項目6, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200402 = '" & If(J項目6.Trim <> "", Mid(J項目6, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And J項目6.Trim <> "" Then
                            S = S & ",J204002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目6.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J204002 = ''"
                        End If
                        S = S & ",J204102 = " & Val(L別項目(7)) ' 申込者(数)
                        S = S & ",J204402 = " & Val(L別項目(8)) / 100000 ' 対象者数
                        S = S & ",J204502 = " & Val(L別項目(9)) ' 対象率
                        S = S & ",J200103 = '" & Replace(L別項目(10), "'", "''") & "'"
                        S = S & ",J200203 = '" & If(J項目10.Trim <> "", Mid(J項目10, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200303 = '" & If(J項目10.Trim <> "", Mid(J項目10, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200403 = '" & If(J項目10.Trim <> "", Mid(J項目10, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And J項目10.Trim <> "" Then
                            S = S & ",J204003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目10.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J204003 = ''"
                        End If
                        S = S & ",J204103 = " & Val(L別項目(11)) ' 申込者(数)
                        S = S & ",J204403 = " & Val(L別項目(12)) / 100000 ' 対象者数
                        S = S & ",J204503 = " & Val(L別項目(13)) ' 対象率
                        S = S & ",J200104 = '" & Replace(L別項目(14), "'", "''") & "'"
                        S = S & ",J200204 = '" & If(J項目14.Trim <> "", Mid(J項目14, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200304 = '" & If(J項目14.Trim <> "", Mid(J項目14, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200404 = '" & If(J項目14.Trim <> "", Mid(J項目14, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And J項目14.Trim <> "" Then
                            S = S & ",J204004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目14.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J204004 = ''"
                        End If
                        S = S & ",J204104 = " & Val(L別項目(15)) ' 申込者(数)
                        S = S & ",J204404 = " & Val(L別項目(16)) / 100000 ' 対象者数
                        S = S & ",J204504 = " & Val(L別項目(17)) ' 対象率
                        S = S & ",J200105 = '" & Replace(L別項目(18), "'", "''") & "'"
                        S = S & ",J200205 = '" & If(J項目18.Trim <> "", Mid(J項目18, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200305 = '" & If(J項目18.Trim <> "", Mid(J項目18, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200405 = '" & If(J項目18.Trim <> "", Mid(J項目18, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And J項目18.Trim <> "" Then
                            S = S & ",J204005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目18.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J204005 = ''"
                        End If
                        S = S & ",J204105 = " & Val(L別項目(19)) ' 申込者(数)
                        S = S & ",J204405 = " & Val(L別項目(20)) / 100000 ' 対象者数
                        S = S & ",J204505 = " & Val(L別項目(21)) ' 対象率
                        ' Row 6 of the J2 section reads elements 22 to 25.
                        S = S & ",J200106 = '" & Replace(L別項目(22), "'", "''") & "'"
                        S = S & ",J200206 = '" & If(J項目22.Trim <> "", Mid(J項目22, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200306 = '" & If(J項目22.Trim <> "", Mid(J項目22, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200406 = '" & If(J項目22.Trim <> "", Mid(J項目22, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And J項目22.Trim <> "" Then
                            S = S & ",J204006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目22.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J204006 = ''"
                        End If
                        S = S & ",J204106 = " & Val(L別項目(23)) ' 申込者(数)
                        S = S & ",J204406 = " & Val(L別項目(24)) / 100000 ' 対象者数
                        S = S & ",J204506 = " & Val(L別項目(25)) ' 対象率
                        S = S & ",J200107 = '" & Replace(L別項目(26), "'", "''") & "'"
                        S = S & ",J200207 = '" & If(J項目26.Trim <> "", Mid(J項目26, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200307 = '" & If(J項目26.Trim <> "", Mid(J項目26, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200407 = '" & If(J項目26.Trim <> "", Mid(J項目26, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And J項目26.Trim <> "" Then
                            S = S & ",J204007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目26.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J204007 = ''"
                        End If
                        S = S & ",J204107 = " & Val(L別項目(27)) ' 申込者(数)
                        S = S & ",J204407 = " & Val(L別項目(28)) / 100000 ' 対象者数
                        S = S & ",J204507 = " & Val(L別項目(29)) ' 対象率
                        S = S & ",J200108 = '" & Replace(L別項目(30), "'", "''") & "'"
                        S = S & ",J200208 = '" & If(J項目30.Trim <> "", Mid(J項目30, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200308 = '" & If(J項目30.Trim <> "", Mid(J項目30, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200408 = '" & If(J項目30.Trim <> "", Mid(J項目30, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And J項目30.Trim <> "" Then
                            S = S & ",J204008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目30.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J204008 = ''"
                        End If
                        S = S & ",J204108 = " & Val(L別項目(31)) ' 申込者(数)
                        S = S & ",J204408 = " & Val(L別項目(32)) / 100000 ' 対象者数
                        S = S & ",J204508 = " & Val(L別項目(33)) ' 対象率
                        ' Row 9, the last J2 row, reads elements 34 to 37. The J2 備考 values are
                        ' read from element 39.
                        S = S & ",J200109 = '" & Replace(L別項目(34), "'", "''") & "'"
                        S = S & ",J200209 = '" & If(J項目34.Trim <> "", Mid(J項目34, 1, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200309 = '" & If(J項目34.Trim <> "", Mid(J項目34, 3, 2).Replace("'", "''"), "") & "'"
                        S = S & ",J200409 = '" & If(J項目34.Trim <> "", Mid(J項目34, 5, 2).Replace("'", "''"), "") & "'"
                        If wNENDO.Trim <> "" And J項目34.Trim <> "" Then
                            S = S & ",J204009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目34.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            S = S & ",J204009 = ''"
                        End If
                        S = S & ",J204109 = " & Val(L別項目(35)) ' 申込者(数)
                        S = S & ",J204409 = " & Val(L別項目(36)) / 100000 ' 対象者数
                        S = S & ",J204509 = " & Val(L別項目(37)) ' 対象率
                        ' Elements 39 to 42 go to J2201, J2205, J2211 and J2215, which mirror the
                        ' J1 備考 columns.
                        S = S & ",J2201 = " & Val(L別項目(39))
                        S = S & ",J2205 = " & Val(L別項目(40))
                        S = S & ",J2211 = " & Val(L別項目(41))
                        S = S & ",J2215 = " & Val(L別項目(42))
                        ' SEL is set to 0 on every row this method writes.
                        S = S & ",SEL = 0"
                        ' CDATE receives today's date as text. Date.Today is converted by
                        ' concatenation, so the literal follows the current culture's date format,
                        ' as NENDO does.
                        S = S & ",CDATE = '" & Date.Today & "'"
                        ' The row is matched by CHKKEY alone. Two records that produce the same
                        ' key write to the same row, and the record that comes later in the array
                        ' sets the final values.
                        S = S & " WHERE "
                        S = S & "CHKKEY = '" & L項目3 & "'"

                        ' The value returned by dbj.ExecuteSql5 goes through CInt and is treated
                        ' as the number of rows updated. Zero or less means no row with this
                        ' CHKKEY was changed, so the same values are written with an INSERT
                        ' instead. A positive result ends the work for this record.
                        If CInt(dbj.ExecuteSql5(S)) <= 0 Then
                            S = ""
                            ' The INSERT repeats every value of the UPDATE, split into a column
                            ' list and a matching value list.
                            S = S & "Insert Into JISY07001A"
                            S = S & "  ("
                            ' The column list and the value list must have the same length and the
                            ' same order. A column added to the UPDATE needs a matching entry at
                            ' the same position in both lists here.
                            S = S & "NENDO"
                            S = S & ",TUKI"
                            S = S & ",TCD"
                            S = S & ",HCD"
                            S = S & ",DIV"
                            S = S & ",CHKKEY"
                            S = S & ",J1021"
                            S = S & ",J1031"
                            S = S & ",J100101"
                            S = S & ",J100201"
                            S = S & ",J100301"
                            S = S & ",J100401"
                            S = S & ",J104001"
                            S = S & ",J104101"
                            S = S & ",J104401"
                            S = S & ",J104501"
                            S = S & ",J100102"
                            S = S & ",J100202"
                            S = S & ",J100302"
                            S = S & ",J100402"
                            S = S & ",J104002"
                            S = S & ",J104102"
                            S = S & ",J104402"
                            S = S & ",J104502"
                            S = S & ",J100103"
                            S = S & ",J100203"
                            S = S & ",J100303"
                            S = S & ",J100403"
                            S = S & ",J104003"
                            S = S & ",J104103"
                            S = S & ",J104403"
                            S = S & ",J104503"
                            S = S & ",J100104"
                            S = S & ",J100204"
                            S = S & ",J100304"
                            S = S & ",J100404"
                            S = S & ",J104004"
                            S = S & ",J104104"
                            S = S & ",J104404"
                            S = S & ",J104504"
                            S = S & ",J100105"
                            S = S & ",J100205"
                            S = S & ",J100305"
                            S = S & ",J100405"
                            S = S & ",J104005"
                            S = S & ",J104105"
                            S = S & ",J104405"
                            S = S & ",J104505"
                            S = S & ",J100106"
                            S = S & ",J100206"
                            S = S & ",J100306"
                            S = S & ",J100406"
                            S = S & ",J104006"
                            S = S & ",J104106"
                            S = S & ",J104406"
                            S = S & ",J104506"
                            S = S & ",J100107"
                            S = S & ",J100207"
                            S = S & ",J100307"
                            S = S & ",J100407"
                            S = S & ",J104007"
                            S = S & ",J104107"
                            S = S & ",J104407"
                            S = S & ",J104507"
                            S = S & ",J100108"
                            S = S & ",J100208"
                            S = S & ",J100308"
                            S = S & ",J100408"
                            S = S & ",J104008"
                            S = S & ",J104108"
                            S = S & ",J104408"
                            S = S & ",J104508"
                            S = S & ",J100109"
                            S = S & ",J100209"
                            S = S & ",J100309"
                            S = S & ",J100409"
                            S = S & ",J104009"
                            S = S & ",J104109"
                            S = S & ",J104409"
                            S = S & ",J104509"
                            S = S & ",J100110"
                            S = S & ",J100210"
                            S = S & ",J100310"
                            S = S & ",J100410"
                            S = S & ",J104010"
                            S = S & ",J104110"
                            S = S & ",J104410"
                            S = S & ",J104510"
                            S = S & ",J100111"
                            S = S & ",J100211"
                            S = S & ",J100311"
                            S = S & ",J100411"
                            S = S & ",J104011"
                            S = S & ",J104111"
                            S = S & ",J104411"
                            S = S & ",J104511"
                            S = S & ",J100112"
                            S = S & ",J100212"
                            S = S & ",J100312"
                            S = S & ",J100412"
                            S = S & ",J104012"
                            S = S & ",J104112"
                            S = S & ",J104412"
                            S = S & ",J104512"
                            S = S & ",J100113"
                            S = S & ",J100213"
                            S = S & ",J100313"
                            S = S & ",J100413"
                            S = S & ",J104013"
                            S = S & ",J104113"
                            S = S & ",J104413"
                            S = S & ",J104513"
                            S = S & ",J100114"
                            S = S & ",J100214"
                            S = S & ",J100314"
                            S = S & ",J100414"
                            S = S & ",J104014"
                            S = S & ",J104114"
                            S = S & ",J104414"
                            S = S & ",J104514"
                            S = S & ",J100115"
                            S = S & ",J100215"
                            S = S & ",J100315"
                            S = S & ",J100415"
                            S = S & ",J104015"
                            S = S & ",J104115"
                            S = S & ",J104415"
                            S = S & ",J104515"
                            ' J1201 to J1215 receive the four 備考 values taken from fields 71 to
                            ' 74.
                            S = S & ",J1201"
                            S = S & ",J1205"
                            S = S & ",J1211"
                            S = S & ",J1215"
                            ' The J2 columns start here, in the same order as the J2 SET clauses
                            ' of the UPDATE.
                            S = S & ",J2021"
                            S = S & ",J2031"
                            S = S & ",J200101"
                            S = S & ",J200201"
                            S = S & ",J200301"
                            S = S & ",J200401"
                            S = S & ",J204001"
                            S = S & ",J204101"
                            S = S & ",J204401"
                            S = S & ",J204501"
                            S = S & ",J200102"
                            S = S & ",J200202"
                            S = S & ",J200302"
                            S = S & ",J200402"
                            S = S & ",J204002"
                            S = S & ",J204102"
                            S = S & ",J204402"
                            S = S & ",J204502"
                            S = S & ",J200103"
                            S = S & ",J200203"
                            S = S & ",J200303"
                            S = S & ",J200403"
                            S = S & ",J204003"
                            S = S & ",J204103"
                            S = S & ",J204403"
                            S = S & ",J204503"
                            S = S & ",J200104"
                            S = S & ",J200204"
                            S = S & ",J200304"
                            S = S & ",J200404"
                            S = S & ",J204004"
                            S = S & ",J204104"
                            S = S & ",J204404"
                            S = S & ",J204504"
                            S = S & ",J200105"
                            S = S & ",J200205"
                            S = S & ",J200305"
                            S = S & ",J200405"
                            S = S & ",J204005"
                            S = S & ",J204105"
                            S = S & ",J204405"
                            S = S & ",J204505"
                            S = S & ",J200106"
                            S = S & ",J200206"
                            S = S & ",J200306"
                            S = S & ",J200406"
                            S = S & ",J204006"
                            S = S & ",J204106"
                            S = S & ",J204406"
                            S = S & ",J204506"
                            S = S & ",J200107"
                            S = S & ",J200207"
                            S = S & ",J200307"
                            S = S & ",J200407"
                            S = S & ",J204007"
                            S = S & ",J204107"
                            S = S & ",J204407"
                            S = S & ",J204507"
                            S = S & ",J200108"
                            S = S & ",J200208"
                            S = S & ",J200308"
                            S = S & ",J200408"
                            S = S & ",J204008"
                            S = S & ",J204108"
                            S = S & ",J204408"
                            S = S & ",J204508"
                            S = S & ",J200109"
                            S = S & ",J200209"
                            S = S & ",J200309"
                            S = S & ",J200409"
                            S = S & ",J204009"
                            S = S & ",J204109"
                            S = S & ",J204409"
                            S = S & ",J204509"
                            S = S & ",J2201"
                            S = S & ",J2205"
                            S = S & ",J2211"
                            S = S & ",J2215"
                            ' SEL and CDATE close the column list. Their values are the last two
                            ' entries of the value list.
                            S = S & ",SEL"
                            S = S & ",CDATE"
                            ' The values follow in the same order as the column list above.
                            S = S & ") Values  ("
                            S = S & " '" & sNENDO & "'" 'Y
                            ' TUKI is inserted as null, as in the UPDATE.
                            S = S & ", null" 'Y
                            ' The prefecture number and the padded HCD are written without quotes,
                            ' as in the UPDATE, so the key parts agree whichever statement stored
                            ' the row.
                            S = S & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 'Y
                            S = S & "," & Val(JISYFDW2(2, i1)).ToString("000") 'Y
                            S = S & "," & "00" 'Y
                            ' CHKKEY gets the same L項目3 text as the UPDATE's WHERE, so a later run
                            ' updates this row instead of inserting another.
                            S = S & ",'" & L項目3 & "'" 'Y
                            S = S & "," & Val(JISYFDW2(8, i1)) '受診者数（基本的な情報）
                            S = S & "," & Val(JISYFDW2(9, i1)) '受診率）
                            '行1・特定健診の実施に関する達成状況
                            S = S & ", '" & Replace(JISYFDW2(10, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目4.Trim <> "", Mid(L項目4, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目4.Trim <> "", Mid(L項目4, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目4.Trim <> "", Mid(L項目4, 5, 2).Replace("'", "''"), "") & "'"
                            ' As in the UPDATE, a blank code skips the Refer call and stores an
                            ' empty name.
                            If wNENDO.Trim <> "" And L項目4.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目4.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(11, i1)) ' 申込者(数)
                            ' The 対象者数 value is divided by 100000 as in the UPDATE, so both paths
                            ' store the same number.
                            S = S & "," & Val(JISYFDW2(12, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(13, i1)) ' 対象率
                            '行2・
                            S = S & ", '" & Replace(JISYFDW2(14, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目5.Trim <> "", Mid(L項目5, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目5.Trim <> "", Mid(L項目5, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目5.Trim <> "", Mid(L項目5, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目5.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目5.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(15, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(16, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(17, i1)) ' 対象率
                            '行3・
                            S = S & ", '" & Replace(JISYFDW2(18, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目6.Trim <> "", Mid(L項目6, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目6.Trim <> "", Mid(L項目6, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目6.Trim <> "", Mid(L項目6, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目6.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目6.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(19, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(20, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(21, i1)) ' 対象率
                            '行4・
                            S = S & ", '" & Replace(JISYFDW2(22, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目7.Trim <> "", Mid(L項目7, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目7.Trim <> "", Mid(L項目7, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目7.Trim <> "", Mid(L項目7, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目7.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目7.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(23, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(24, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(25, i1)) ' 対象率
                            '行5・
                            S = S & ", '" & Replace(JISYFDW2(26, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目8.Trim <> "", Mid(L項目8, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目8.Trim <> "", Mid(L項目8, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目8.Trim <> "", Mid(L項目8, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目8.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目8.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(27, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(28, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(29, i1)) ' 対象率
                            '行6・
                            S = S & ", '" & Replace(JISYFDW2(30, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目9.Trim <> "", Mid(L項目9, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目9.Trim <> "", Mid(L項目9, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目9.Trim <> "", Mid(L項目9, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目9.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目9.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(31, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(32, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(33, i1)) ' 対象率
                            '行7・
                            S = S & ", '" & Replace(JISYFDW2(34, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目10.Trim <> "", Mid(L項目10, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目10.Trim <> "", Mid(L項目10, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目10.Trim <> "", Mid(L項目10, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目10.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目10.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(35, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(36, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(37, i1)) ' 対象率
                            '行8 ･
                            S = S & ", '" & Replace(JISYFDW2(38, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目11.Trim <> "", Mid(L項目11, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目11.Trim <> "", Mid(L項目11, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目11.Trim <> "", Mid(L項目11, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目11.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目11.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(39, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(40, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(41, i1)) ' 対象率
                            '行9 その他 記入項目
                            S = S & ", '" & Replace(JISYFDW2(42, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目12.Trim <> "", Mid(L項目12, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目12.Trim <> "", Mid(L項目12, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目12.Trim <> "", Mid(L項目12, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目12.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目12.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(43, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(44, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(45, i1)) ' 対象率
                            '行10 その他 記入項目
                            S = S & ", '" & Replace(JISYFDW2(46, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目13.Trim <> "", Mid(L項目13, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目13.Trim <> "", Mid(L項目13, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目13.Trim <> "", Mid(L項目13, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目13.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目13.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(47, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(48, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(49, i1)) ' 対象率
                            '行11 その他 記入項目
                            S = S & ", '" & Replace(JISYFDW2(50, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目14.Trim <> "", Mid(L項目14, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目14.Trim <> "", Mid(L項目14, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目14.Trim <> "", Mid(L項目14, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目14.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目14.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(51, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(52, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(53, i1)) ' 対象率
                            '行12 その他 記入項目
                            S = S & ", '" & Replace(JISYFDW2(54, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目15.Trim <> "", Mid(L項目15, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目15.Trim <> "", Mid(L項目15, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目15.Trim <> "", Mid(L項目15, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目15.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目15.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(55, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(56, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(57, i1)) ' 対象率
                            '行13 その他 記入項目
                            S = S & ", '" & Replace(JISYFDW2(58, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目16.Trim <> "", Mid(L項目16, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目16.Trim <> "", Mid(L項目16, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目16.Trim <> "", Mid(L項目16, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目16.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目16.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(59, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(60, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(61, i1)) ' 対象率
                            '行14 その他 記入項目
                            S = S & ", '" & Replace(JISYFDW2(62, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目17.Trim <> "", Mid(L項目17, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目17.Trim <> "", Mid(L項目17, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目17.Trim <> "", Mid(L項目17, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目17.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目17.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(63, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(64, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(65, i1)) ' 対象率
                            '行15 その他 記入項目
                            S = S & ", '" & Replace(JISYFDW2(66, i1), "'", "''") & "'" 'Y
                            S = S & ",'" & If(L項目18.Trim <> "", Mid(L項目18, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目18.Trim <> "", Mid(L項目18, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(L項目18.Trim <> "", Mid(L項目18, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And L項目18.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & L項目18.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(JISYFDW2(67, i1)) ' 申込者(数)
                            S = S & "," & Val(JISYFDW2(68, i1)) / 100000 ' 対象者数
                            S = S & "," & Val(JISYFDW2(69, i1)) ' 対象率
                            '備考
                            S = S & "," & Val(JISYFDW2(71, i1))
                            S = S & "," & Val(JISYFDW2(72, i1))
                            S = S & "," & Val(JISYFDW2(73, i1))
                            S = S & "," & Val(JISYFDW2(74, i1))
                            '支援上の参考となる情報項目
                            S = S & "," & Val(L別項目(0))
                            S = S & "," & Val(L別項目(1))
                            ' First J2 row: element 2 as text, the slices of J項目2, the name, then
                            ' elements 3 to 5.
                            S = S & ", '" & Replace(L別項目(2), "'", "''") & "'"
                            S = S & ",'" & If(J項目2.Trim <> "", Mid(J項目2, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目2.Trim <> "", Mid(J項目2, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目2.Trim <> "", Mid(J項目2, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And J項目2.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目2.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(L別項目(3)) ' 申込者(数)
                            S = S & "," & Val(L別項目(4)) / 100000 ' 対象者数
                            S = S & "," & Val(L別項目(5)) ' 対象率
                            S = S & ", '" & Replace(L別項目(6), "'", "''") & "'"
                            S = S & ",'" & If(J項目6.Trim <> "", Mid(J項目6, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目6.Trim <> "", Mid(J項目6, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目6.Trim <> "", Mid(J項目6, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And J項目6.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目6.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(L別項目(7)) ' 申込者(数)
                            S = S & "," & Val(L別項目(8)) / 100000 ' 対象者数
                            S = S & "," & Val(L別項目(9)) ' 対象率
                            S = S & ", '" & Replace(L別項目(10), "'", "''") & "'"
                            S = S & ",'" & If(J項目10.Trim <> "", Mid(J項目10, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目10.Trim <> "", Mid(J項目10, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目10.Trim <> "", Mid(J項目10, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And J項目10.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目10.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(L別項目(11)) ' 申込者(数)
                            S = S & "," & Val(L別項目(12)) / 100000 ' 対象者数
                            S = S & "," & Val(L別項目(13)) ' 対象率
                            S = S & ", '" & Replace(L別項目(14), "'", "''") & "'"
                            S = S & ",'" & If(J項目14.Trim <> "", Mid(J項目14, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目14.Trim <> "", Mid(J項目14, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目14.Trim <> "", Mid(J項目14, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And J項目14.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目14.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(L別項目(15)) ' 申込者(数)
                            S = S & "," & Val(L別項目(16)) / 100000 ' 対象者数
                            S = S & "," & Val(L別項目(17)) ' 対象率
                            S = S & ", '" & Replace(L別項目(18), "'", "''") & "'"
                            S = S & ",'" & If(J項目18.Trim <> "", Mid(J項目18, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目18.Trim <> "", Mid(J項目18, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目18.Trim <> "", Mid(J項目18, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And J項目18.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目18.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(L別項目(19)) ' 申込者(数)
                            S = S & "," & Val(L別項目(20)) / 100000 ' 対象者数
                            S = S & "," & Val(L別項目(21)) ' 対象率
                            S = S & ", '" & Replace(L別項目(22), "'", "''") & "'"
                            S = S & ",'" & If(J項目22.Trim <> "", Mid(J項目22, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目22.Trim <> "", Mid(J項目22, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目22.Trim <> "", Mid(J項目22, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And J項目22.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目22.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(L別項目(23)) ' 申込者(数)
                            S = S & "," & Val(L別項目(24)) / 100000 ' 対象者数
                            S = S & "," & Val(L別項目(25)) ' 対象率
                            S = S & ", '" & Replace(L別項目(26), "'", "''") & "'"
                            S = S & ",'" & If(J項目26.Trim <> "", Mid(J項目26, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目26.Trim <> "", Mid(J項目26, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目26.Trim <> "", Mid(J項目26, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And J項目26.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目26.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(L別項目(27)) ' 申込者(数)
                            S = S & "," & Val(L別項目(28)) / 100000 ' 対象者数
                            S = S & "," & Val(L別項目(29)) ' 対象率
                            S = S & ", '" & Replace(L別項目(30), "'", "''") & "'"
                            S = S & ",'" & If(J項目30.Trim <> "", Mid(J項目30, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目30.Trim <> "", Mid(J項目30, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目30.Trim <> "", Mid(J項目30, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And J項目30.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目30.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(L別項目(31)) ' 申込者(数)
                            S = S & "," & Val(L別項目(32)) / 100000 ' 対象者数
                            S = S & "," & Val(L別項目(33)) ' 対象率
                            ' Ninth J2 row, from elements 34 to 37.
                            S = S & ", '" & Replace(L別項目(34), "'", "''") & "'"
                            S = S & ",'" & If(J項目34.Trim <> "", Mid(J項目34, 1, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目34.Trim <> "", Mid(J項目34, 3, 2).Replace("'", "''"), "") & "'"
                            S = S & ",'" & If(J項目34.Trim <> "", Mid(J項目34, 5, 2).Replace("'", "''"), "") & "'"
                            If wNENDO.Trim <> "" And J項目34.Trim <> "" Then
                                S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & J項目34.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                S = S & ",''"
                            End If
                            S = S & "," & Val(L別項目(35)) ' 申込者(数)
                            S = S & "," & Val(L別項目(36)) / 100000 ' 対象者数
                            S = S & "," & Val(L別項目(37)) ' 対象率
                            ' Elements 39 to 42, for J2201 to J2215.
                            S = S & "," & Val(L別項目(39))
                            S = S & "," & Val(L別項目(40))
                            S = S & "," & Val(L別項目(41))
                            S = S & "," & Val(L別項目(42))
                            ' SEL is inserted as 0, as in the UPDATE.
                            S = S & ",0"
                            ' CDATE gets today's date as text in the current culture's format.
                            S = S & ", '" & Date.Today & "'"
                            S = S & ")"

                            ' The INSERT's result also goes through CInt, so a result CInt cannot
                            ' convert raises an exception, which the Catch below handles.
                            Dim wCnt As Integer = CInt(dbj.ExecuteSql5(S))
                        End If
                    End If
                End If
            Next i1

        Catch ex As Exception
            ' Any exception is rethrown with "DJIY0600511 " prefixed to its message and the
            ' original as InnerException. This covers the SQL calls, the date parsing and any
            ' index outside the arrays. Statements for records handled earlier in the loop have
            ' already been run.
            Throw New Exception("DJIY0600511 " & ex.Message, ex)
        End Try

        ' Reached only when the loop finishes without an exception, whether or not any record was
        ' written.
        DJIY0600511 = True

    End Function

End Class
