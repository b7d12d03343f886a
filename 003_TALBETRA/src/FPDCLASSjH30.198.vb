' Copies Y07041F rows from the two-dimensional work array JISYFDW2 into the summary table
' JISY08F42, with one row per year, prefecture and HCD, found by a composite CHKKEY. DJIY07041F13
' walks the array's columns and keeps record-01 rows whose derived year is in the given range and
' whose HCD passes ワーク有 against 保険者マスタ. For each kept row it fetches the matching 02, 04, 06 and
' 08 records through ワーク参照1. It writes their values with an UPDATE by CHKKEY and falls back to an
' INSERT of the same values when ExecuteSql5 returns zero or less, so running it again overwrites
' the row rather than adding another. IsDigitsOnly checks the prefecture number, which goes
' unquoted into both statements; JISYFDW2 must be filled before the call.
Option Strict Off

Imports System.Data.SqlClient

Imports System.Security.Cryptography


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' ***********************************************************************************
    ''' <para>戻り値    : True=正常,False=異常</para>
    ''' ***********************************************************************************
    ''' </summary>
    ''' 
    Public Function DJIY07041F13(ByVal g開始年度 As String,
                                ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Stays False only when JISYFDW2 is Nothing; every other path either reaches the True
        ' assignment after the loop or throws.
        Dim blnResult As Boolean = False

        ' Any failure inside, including the prefecture check and an array index past the end of a
        ' fetched record, is rethrown by the Catch below with the method name prefixed.
        Try

            ' The jump skips the True assignment, so a missing work array is the one case that
            ' returns False instead of throwing.
            If (JISYFDW2 Is Nothing) Then
                blnResult = False
                GoTo [Continue]

            End If

            Dim InsSql As String = ""

            ' Rows are the second dimension: index 0 of the first dimension holds the year, 1 TCD,
            ' 2 HCD, 3 the record number, 7 the form name and 78 the value stored in J0151.
            For I As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first column with an empty year ends the scan, so any filled columns after a
                ' gap are never read.
                If (JISYFDW2(0, I) Is Nothing) OrElse (JISYFDW2(0, I) = "") Then Exit For

                ' The stored year is an offset from 2000; for example "18" gives 18 + 2000 = 2018,
                ' formatted as "2018" and then "20180101".
                Dim wStr As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                ' Option Strict Off lets the parsed DateTime be stored as culture-formatted text.
                ' The range test in the If below therefore compares strings, so g開始年度 and g終了年度
                ' must use the same text layout as this value.
                Dim ﾈﾝﾄﾞ As String = DateTime.Parse(wStr.Substring(0, 4) & "/" & wStr.Substring(4, 2) & "/" & wStr.Substring(6, 2))


                Dim ﾄﾄﾞｳﾌｹﾝ As String
                Dim ｼｸﾁｮｳｿﾝ As String
                Dim key As String

                ' These four arrays are filled only for rows that pass the form, record and year
                ' filter and the HCD lookup.
                Dim Y07041F_02() As String
                Dim Y07041F_04() As String
                Dim Y07041F_06() As String
                Dim Y07041F_08() As String

                '***********************************
                ' Y07041F 検証番号3／不備・指摘事項チェック項目一覧 
                ' ---> 重複チェックはない
                '
                '/**********************************/
                If ((JISYFDW2(7, I) = "Y07041F") And
                    (JISYFDW2(3, I) = "01") And
                    (ﾈﾝﾄﾞ >= g開始年度) And (ﾈﾝﾄﾞ <= g終了年度)) Then

                    ' The check runs only when a row matches, so a bad prefecture number with no
                    ' matching rows goes unnoticed. Only ASCII digits are accepted because the
                    ' value is concatenated into the SQL without quotes.
                    If Not IsDigitsOnly(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) Then
                        Throw New ArgumentException("gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ")
                    End If

                    ﾄﾄﾞｳﾌｹﾝ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ｼｸﾁｮｳｿﾝ = "00"
                    ' Key layout is year + "000000" + prefecture + three-digit HCD + "00". For
                    ' example, 2018, prefecture "13" and HCD "5" give "20180000001300500". The HCD
                    ' is padded here, so "5" and "005" produce the same key, matching the stored
                    ' HCD 005.
                    key = DateTime.Parse(ﾈﾝﾄﾞ).ToString("yyyy") + "000000" + ﾄﾄﾞｳﾌｹﾝ + Val(JISYFDW2(2, I)).ToString("000") + Integer.Parse(ｼｸﾁｮｳｿﾝ).ToString("00")

                    ' Rows whose HCD fails this lookup in 保険者マスタ with SEL=1 are skipped without
                    ' any write.
                    If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") = True Then

                        ' Each lookup uses the same NENDO, TCD and HCD as the record-01 row and
                        ' differs only in REC, so the four arrays hold the companion records of
                        ' one year, prefecture and insurer.
                        Y07041F_02 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07041F AND REC=02 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I),
                                    I + 1)
                        Y07041F_04 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07041F AND REC=04 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I),
                                    I + 1)
                        Y07041F_06 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07041F AND REC=06 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I),
                                    I + 1)
                        Y07041F_08 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07041F AND REC=08 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I),
                                    I + 1)

                        ' The UPDATE runs first and is matched only on CHKKEY, so one key always
                        ' maps to one target row whatever the other columns hold.
                        InsSql = ""
                        InsSql = InsSql & "UPDATE JISY08F42"
                        InsSql = InsSql & "   SET "
                        InsSql = InsSql & "NENDO = '" & ﾈﾝﾄﾞ & "'"
                        InsSql = InsSql & ",TUKI = null"
                        InsSql = InsSql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        InsSql = InsSql & ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                        InsSql = InsSql & ",DIV = 00"
                        InsSql = InsSql & ",CHKKEY = '" & key.Replace("'", "''") & "'"

                        ' Scales the raw value down by 10^8; for example 250000000 becomes 2.5.
                        InsSql = InsSql & ",J0151 = " & Val(JISYFDW2(78, I)) / 100000000

                        ' Records 02 and 04 take positions 20 to 27 into eight columns, 01 to 06
                        ' then 08 and 09, skipping 07.
                        InsSql = InsSql & ",J1501 = " & Val(Y07041F_02(20))
                        InsSql = InsSql & ",J1502 = " & Val(Y07041F_02(21))
                        InsSql = InsSql & ",J1503 = " & Val(Y07041F_02(22))
                        InsSql = InsSql & ",J1504 = " & Val(Y07041F_02(23))
                        InsSql = InsSql & ",J1505 = " & Val(Y07041F_02(24))
                        InsSql = InsSql & ",J1506 = " & Val(Y07041F_02(25))
                        InsSql = InsSql & ",J1508 = " & Val(Y07041F_02(26))
                        InsSql = InsSql & ",J1509 = " & Val(Y07041F_02(27))

                        InsSql = InsSql & ",J2501 = " & Val(Y07041F_04(20))
                        InsSql = InsSql & ",J2502 = " & Val(Y07041F_04(21))
                        InsSql = InsSql & ",J2503 = " & Val(Y07041F_04(22))
                        InsSql = InsSql & ",J2504 = " & Val(Y07041F_04(23))
                        InsSql = InsSql & ",J2505 = " & Val(Y07041F_04(24))
                        InsSql = InsSql & ",J2506 = " & Val(Y07041F_04(25))
                        InsSql = InsSql & ",J2508 = " & Val(Y07041F_04(26))
                        InsSql = InsSql & ",J2509 = " & Val(Y07041F_04(27))

                        ' Records 06 and 08 use a lower range, positions 18 to 24, filling seven
                        ' columns that skip both 06 and 07.
                        InsSql = InsSql & ",J3501 = " & Val(Y07041F_06(18))
                        InsSql = InsSql & ",J3502 = " & Val(Y07041F_06(19))
                        InsSql = InsSql & ",J3503 = " & Val(Y07041F_06(20))
                        InsSql = InsSql & ",J3504 = " & Val(Y07041F_06(21))
                        InsSql = InsSql & ",J3505 = " & Val(Y07041F_06(22))
                        InsSql = InsSql & ",J3508 = " & Val(Y07041F_06(23))
                        InsSql = InsSql & ",J3509 = " & Val(Y07041F_06(24))

                        InsSql = InsSql & ",J4501 = " & Val(Y07041F_08(18))
                        InsSql = InsSql & ",J4502 = " & Val(Y07041F_08(19))
                        InsSql = InsSql & ",J4503 = " & Val(Y07041F_08(20))
                        InsSql = InsSql & ",J4504 = " & Val(Y07041F_08(21))
                        InsSql = InsSql & ",J4505 = " & Val(Y07041F_08(22))
                        InsSql = InsSql & ",J4508 = " & Val(Y07041F_08(23))
                        InsSql = InsSql & ",J4509 = " & Val(Y07041F_08(24))

                        ' SEL is always reset to 0 on write.
                        InsSql = InsSql & ",SEL = 0"
                        ' CDATE is today's date as culture-formatted text in quotes, so its format
                        ' follows the machine's locale.
                        InsSql = InsSql & ",CDATE = '" & DateTime.Today & "'"

                        InsSql = InsSql & " WHERE "
                        InsSql = InsSql & "CHKKEY = '" & key.Replace("'", "''") & "'"

                        ' A result of zero or less means no row had this CHKKEY, and only then is
                        ' the same data inserted.
                        If dbj.ExecuteSql5(InsSql) <= 0 Then
                            '******************************************
                            '検診結果集計ファイル　不備・指摘事項人数(J2)
                            InsSql = ""
                            ' The column list must stay in the same order as the VALUES list built
                            ' below; adding a column means editing the UPDATE, this list and the
                            ' values together.
                            InsSql = InsSql & "Insert Into JISY08F42"
                            InsSql = InsSql & "  ("
                            InsSql = InsSql & "NENDO"
                            InsSql = InsSql & ",TUKI"
                            InsSql = InsSql & ",TCD"
                            InsSql = InsSql & ",HCD"
                            InsSql = InsSql & ",DIV"
                            InsSql = InsSql & ",CHKKEY"


                            InsSql = InsSql & ",J0151"


                            InsSql = InsSql & ",J1501"
                            InsSql = InsSql & ",J1502"
                            InsSql = InsSql & ",J1503"
                            InsSql = InsSql & ",J1504"
                            InsSql = InsSql & ",J1505"
                            InsSql = InsSql & ",J1506"
                            InsSql = InsSql & ",J1508"
                            InsSql = InsSql & ",J1509"


                            InsSql = InsSql & ",J2501"
                            InsSql = InsSql & ",J2502"
                            InsSql = InsSql & ",J2503"
                            InsSql = InsSql & ",J2504"
                            InsSql = InsSql & ",J2505"
                            InsSql = InsSql & ",J2506"
                            InsSql = InsSql & ",J2508"
                            InsSql = InsSql & ",J2509"


                            InsSql = InsSql & ",J3501"
                            InsSql = InsSql & ",J3502"
                            InsSql = InsSql & ",J3503"
                            InsSql = InsSql & ",J3504"
                            InsSql = InsSql & ",J3505"
                            InsSql = InsSql & ",J3508"
                            InsSql = InsSql & ",J3509"


                            InsSql = InsSql & ",J4501"
                            InsSql = InsSql & ",J4502"
                            InsSql = InsSql & ",J4503"
                            InsSql = InsSql & ",J4504"
                            InsSql = InsSql & ",J4505"
                            InsSql = InsSql & ",J4508"
                            InsSql = InsSql & ",J4509"


                            InsSql = InsSql & ",SEL"
                            InsSql = InsSql & ",CDATE"
                            ' The values repeat the UPDATE's expressions one for one, so the
                            ' inserted row matches what an update would have written.
                            InsSql = InsSql & ") Values " & " ("
                            ' Both here and in the UPDATE, NENDO is the full culture-formatted
                            ' date text, not just the four-digit year.
                            InsSql = InsSql & " '" & ﾈﾝﾄﾞ & "'"
                            InsSql = InsSql & ", " & "null"
                            InsSql = InsSql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            InsSql = InsSql & "," & Val(JISYFDW2(2, I)).ToString("000")
                            InsSql = InsSql & "," & "00"
                            InsSql = InsSql & ",'" & key.Replace("'", "''") & "'"

                            ' The same 10^8 scaling as in the UPDATE.
                            InsSql = InsSql & "," & Val(JISYFDW2(78, I)) / 100000000

                            InsSql = InsSql & "," & Val(Y07041F_02(20))
                            InsSql = InsSql & "," & Val(Y07041F_02(21))
                            InsSql = InsSql & "," & Val(Y07041F_02(22))
                            InsSql = InsSql & "," & Val(Y07041F_02(23))
                            InsSql = InsSql & "," & Val(Y07041F_02(24))
                            InsSql = InsSql & "," & Val(Y07041F_02(25))
                            InsSql = InsSql & "," & Val(Y07041F_02(26))
                            InsSql = InsSql & "," & Val(Y07041F_02(27))

                            InsSql = InsSql & "," & Val(Y07041F_04(20))
                            InsSql = InsSql & "," & Val(Y07041F_04(21))
                            InsSql = InsSql & "," & Val(Y07041F_04(22))
                            InsSql = InsSql & "," & Val(Y07041F_04(23))
                            InsSql = InsSql & "," & Val(Y07041F_04(24))
                            InsSql = InsSql & "," & Val(Y07041F_04(25))
                            InsSql = InsSql & "," & Val(Y07041F_04(26))
                            InsSql = InsSql & "," & Val(Y07041F_04(27))

                            InsSql = InsSql & "," & Val(Y07041F_06(18))
                            InsSql = InsSql & "," & Val(Y07041F_06(19))
                            InsSql = InsSql & "," & Val(Y07041F_06(20))
                            InsSql = InsSql & "," & Val(Y07041F_06(21))
                            InsSql = InsSql & "," & Val(Y07041F_06(22))
                            InsSql = InsSql & "," & Val(Y07041F_06(23))
                            InsSql = InsSql & "," & Val(Y07041F_06(24))

                            InsSql = InsSql & "," & Val(Y07041F_08(18))
                            InsSql = InsSql & "," & Val(Y07041F_08(19))
                            InsSql = InsSql & "," & Val(Y07041F_08(20))
                            InsSql = InsSql & "," & Val(Y07041F_08(21))
                            InsSql = InsSql & "," & Val(Y07041F_08(22))
                            InsSql = InsSql & "," & Val(Y07041F_08(23))
                            InsSql = InsSql & "," & Val(Y07041F_08(24))

                            ' SEL 0 and today's date, matching what the UPDATE sets.
                            InsSql = InsSql & "," & "0"
                            InsSql = InsSql & ", '" & DateTime.Today & "'"
                            InsSql = InsSql & ")"

                            ' The insert's return value is stored but not checked.
                            Dim intCnt As Integer = dbj.ExecuteSql5(InsSql)
                        End If
                    End If

                End If

            Next

        Catch ex As Exception
            ' Wraps every exception, keeping the original as the inner exception, so callers see
            ' the method name at the start of the message.
            Throw New Exception("DJIY07041F13 " & ex.Message, ex)
        End Try

        ' Reached only after the loop ends normally or exits at an empty column.
        blnResult = True
' Jump target for the Nothing-array case, which returns without setting True.
[Continue]:

        Return blnResult

    End Function

    ''' <summary>
    ''' Accepts only ASCII digits: "13" passes, while "1a", full-width digits, Nothing and "" all
    ''' fail.
    ''' </summary>
    Private Shared Function IsDigitsOnly(ByVal value As String) As Boolean
        ' Empty and Nothing are rejected first, so an empty prefecture cannot pass just because
        ' there are no characters to check.
        If String.IsNullOrEmpty(value) Then Return False
        For Each c As Char In value
            ' Compares each character against the '0' to '9' range, so signs, spaces and decimal
            ' points also cause a False result.
            If c < "0"c OrElse c > "9"c Then Return False
        Next
        Return True
    End Function

End Class
