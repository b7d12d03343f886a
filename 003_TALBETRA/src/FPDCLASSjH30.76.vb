' Copies Y06032 records from the shared two-dimensional string array JISYFDW2 into table
' JISY07032, one row per qualifying record. DJIY0603212 walks the array record by record and keeps
' those whose form, type and fiscal-year date fall in the caller's range. For each kept record it
' builds a check key from year, prefecture number and insurer code. It merges the record with a
' related REC=04 record read through ワーク参照1 and one REC=02 value read through ワーク参照2, and turns
' business codes into names through Refer. Each row is written by an UPDATE on the check key, with
' an INSERT of the same values when the update reports no rows, so JISYFDW2 must be filled before
' this is called.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False without touching the database only when JISYFDW2 is Nothing. Once the loop
    ''' starts it either returns True, even if no record matched, or throws. g開始年度 and g終了年度 are
    ''' compared as strings with the date text built below, so they must use the same date format
    ''' that the Date-to-String conversion produces. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes into the SQL unquoted and
    ''' is also part of the check key.
    ''' </summary>
    Public Function DJIY0603212(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim Sql As String
        ' Holds the year as yyyyMMdd text. It always ends in 0101, so the NENDO.Trim tests further
        ' down are never empty and never decide anything.
        Dim NENDO As String
        Dim r As Integer

        ' Starts as False so that the early exit below reports failure; it is set to True only at
        ' the end of the function.
        DJIY0603212 = False
        Try

            ' Nothing means no work data has been loaded. This is the only path that returns False
            ' instead of throwing.
            If JISYFDW2 Is Nothing Then
                DJIY0603212 = False
                Exit Function
            End If

            Sql = ""
            ' The second dimension indexes records and the first indexes fields, so r moves record
            ' by record. Field 0 is the year, 1 the TCD, 2 the HCD, 3 and 7 are the type and form
            ' checks, and fields 8 to 37 are the values written below.
            For r = 0 To JISYFDW2.GetLength(1) - 1

                ' A Nothing or empty year ends the scan. Any records stored after the first blank
                ' column are never read.
                If JISYFDW2(0, r) Is Nothing Then Exit For
                If JISYFDW2(0, r) = "" Then Exit For
                ' Field 0 is taken as a year offset from 2000. For example, 25 gives 25 + 2000 =
                ' 2025, formatted as 2025 and followed by 0101, giving 20250101.
                NENDO = (Val(JISYFDW2(0, r)) + 2000).ToString("0000") & "0101"
                ' Parses 2025/01/01 and assigns the Date to a String, which converts it with the
                ' current culture's date format. That text is what is range-checked, stored in
                ' NENDO and passed to every Refer lookup.
                Dim sNENDO As String = DateTime.Parse(NENDO.Substring(0, 4) & "/" & NENDO.Substring(4, 2) & "/" & NENDO.Substring(6, 2))
                ' The range test compares text, not dates, and includes both ends. A record must
                ' also carry form Y06032 and the value 03 in field 3.
                If JISYFDW2(7, r) = "Y06032" And JISYFDW2(3, r) = "03" And
                    sNENDO >= g開始年度 And sNENDO <= g終了年度 Then

                    Dim tTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Set from the integer 1 as the string 1, then read back through Integer.Parse
                    ' for the key. It matches the DIV = 1 written literally in both statements.
                    Dim tDIV As String = 1
                    ' For year 2025, prefecture 13 and HCD 5, the key is 2025 + 000000 + 13 + 005
                    ' + 01 = 20250001300501 padded as 20250000001300501. The HCD is zero-padded to
                    ' three digits and DIV to two.
                    Dim tCHKKEY As String = DateTime.Parse(sNENDO).ToString("yyyy") & "000000" & tTCD & Val(JISYFDW2(2, r)).ToString("000") & Integer.Parse(tDIV).ToString("00")
                    ' The four codes from fields 10, 17, 24 and 31 each open a block of seven
                    ' fields: a code, then six numeric values.
                    Dim t附表事業名_J300401 As String = JISYFDW2(10, r)
                    Dim t附表事業名_J300402 As String = JISYFDW2(17, r)
                    Dim t附表事業名_J300403 As String = JISYFDW2(24, r)
                    Dim t附表事業名_J300404 As String = JISYFDW2(31, r)

                    ' Only records whose insurer code passes this lookup in 保険者マスタ are written.
                    ' The lookup is limited to the given prefecture and SEL=1, and records that
                    ' fail are skipped without any message.
                    If ワーク有(JISYFDW2(2, r), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then

                        ' Reads the REC=04 record with the same year, TCD and HCD, starting the
                        ' search at column r + 1. Indices 0 to 43 are read below: three more
                        ' seven-field blocks with codes at 0, 7 and 14, then 23 single totals.
                        Dim tハイブリッド() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06032 AND REC=04 AND NENDO=" & JISYFDW2(0, r) & " AND TCD=" & JISYFDW2(1, r) &
                                                                 " AND HCD=" & JISYFDW2(2, r), r + 1)

                        ' Codes of the three extra blocks, held in named locals so their split and
                        ' name lookup follow the same pattern as the first four blocks.
                        Dim t総計ハイブリッド_J300105 As String = tハイブリッド(0)
                        Dim t総計ハイブリッド_J300106 As String = tハイブリッド(7)
                        Dim t総計ハイブリッド_J300107 As String = tハイブリッド(14)


                        ' Cleared for every record so that no text from the previous record's
                        ' statement is carried into this one.
                        Sql = ""
                        Sql = Sql & "UPDATE JISY07032"
                        Sql = Sql & "   SET "
                        ' NENDO is written as the quoted date text and TUKI as SQL null.
                        Sql = Sql & "NENDO = '" & sNENDO & "'"
                        Sql = Sql & ",TUKI = null"
                        ' The prefecture number and DIV are written unquoted, so they must be
                        ' numeric text. The HCD is zero-padded, for example 005, but is also
                        ' unquoted, so the database receives it as a numeric literal.
                        Sql = Sql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Sql = Sql & ",HCD = " & Val(JISYFDW2(2, r)).ToString("000")
                        Sql = Sql & ",DIV = " & 1
                        ' The same key appears in the WHERE clause, so rewriting it here leaves
                        ' the key unchanged.
                        Sql = Sql & ",CHKKEY = '" & tCHKKEY & "'"
                        ' Val turns empty or non-numeric text into 0 and reads only a leading
                        ' number, so 12abc gives 12. Because of this, a bad numeric field never
                        ' raises an error here.
                        Sql = Sql & ",J3021 = " & Val(JISYFDW2(8, r))
                        Sql = Sql & ",J3031 = " & Val(JISYFDW2(9, r))
                        ' Free text is quoted with its single quotes doubled, so O'X becomes
                        ' 'O''X'.
                        Sql = Sql & ",J300101 = '" & Replace(JISYFDW2(10, r), "'", "''") & "'"
                        ' Each code is cut into three two-character parts, so 010203 gives 01, 02
                        ' and 03. Mid returns shorter or empty parts for codes under six
                        ' characters, and a blank code gives three empty strings.
                        Sql = Sql & ",J300201 = '" & If(t附表事業名_J300401.Trim <> "", Mid(t附表事業名_J300401, 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300301 = '" & If(t附表事業名_J300401.Trim <> "", Mid(t附表事業名_J300401, 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300401 = '" & If(t附表事業名_J300401.Trim <> "", Mid(t附表事業名_J300401, 5, 2).Replace("'", "''"), "") & "'"
                        ' Looks up the name in 附表事業名 by year, 区分=2 and the trimmed code, and
                        ' doubles any quotes in the result. Because NENDO is never blank, only a
                        ' blank code leads to the empty name.
                        If NENDO.Trim <> "" And t附表事業名_J300401.Trim <> "" Then
                            Sql = Sql & ",J304001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t附表事業名_J300401.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J304001 = ''"
                        End If
                        Sql = Sql & ",J304101 = " & Val(JISYFDW2(11, r)) '件数
                        Sql = Sql & ",J304201 = " & Val(JISYFDW2(12, r)) '費用額
                        ' The field holds the percentage scaled by 100000, so 12345 becomes
                        ' 0.12345. Every J3044xx column uses this same divisor.
                        Sql = Sql & ",J304401 = " & Val(JISYFDW2(13, r)) / 100000 '件数（百分率）
                        Sql = Sql & ",J304501 = " & Val(JISYFDW2(14, r)) '給付費
                        Sql = Sql & ",J304701 = " & Val(JISYFDW2(15, r)) '保険者負担額
                        Sql = Sql & ",J304801 = " & Val(JISYFDW2(16, r)) '一部負担金
                        ' The second block reads fields 17 to 23 in the same order as the first:
                        ' code, then count, cost, scaled percentage, benefit, insurer share and
                        ' copayment.
                        Sql = Sql & ",J300102 = '" & Replace(JISYFDW2(17, r), "'", "''") & "'"
                        Sql = Sql & ",J300202 = '" & If(t附表事業名_J300402.Trim <> "", Mid(t附表事業名_J300402, 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300302 = '" & If(t附表事業名_J300402.Trim <> "", Mid(t附表事業名_J300402, 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300402 = '" & If(t附表事業名_J300402.Trim <> "", Mid(t附表事業名_J300402, 5, 2).Replace("'", "''"), "") & "'"
                        If NENDO.Trim <> "" And t附表事業名_J300402.Trim <> "" Then
                            Sql = Sql & ",J304002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t附表事業名_J300402.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J304002 = ''"
                        End If
                        Sql = Sql & ",J304102 = " & Val(JISYFDW2(18, r)) '件数
                        Sql = Sql & ",J304202 = " & Val(JISYFDW2(19, r)) '費用額
                        Sql = Sql & ",J304402 = " & Val(JISYFDW2(20, r)) / 100000 '件数（百分率）
                        Sql = Sql & ",J304502 = " & Val(JISYFDW2(21, r)) '給付費
                        Sql = Sql & ",J304702 = " & Val(JISYFDW2(22, r)) '保険者負担額
                        Sql = Sql & ",J304802 = " & Val(JISYFDW2(23, r)) '一部負担金
                        ' The third block reads fields 24 to 30 with the same layout.
                        Sql = Sql & ",J300103 = '" & Replace(JISYFDW2(24, r), "'", "''") & "'"
                        Sql = Sql & ",J300203 = '" & If(t附表事業名_J300403.Trim <> "", Mid(t附表事業名_J300403, 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300303 = '" & If(t附表事業名_J300403.Trim <> "", Mid(t附表事業名_J300403, 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300403 = '" & If(t附表事業名_J300403.Trim <> "", Mid(t附表事業名_J300403, 5, 2).Replace("'", "''"), "") & "'"
                        If NENDO.Trim <> "" And t附表事業名_J300403.Trim <> "" Then
                            Sql = Sql & ",J304003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t附表事業名_J300403.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J304003 = ''"
                        End If
                        Sql = Sql & ",J304103 = " & Val(JISYFDW2(25, r)) '件数
                        Sql = Sql & ",J304203 = " & Val(JISYFDW2(26, r)) '費用額
                        Sql = Sql & ",J304403 = " & Val(JISYFDW2(27, r)) / 100000 '件数（百分率）
                        Sql = Sql & ",J304503 = " & Val(JISYFDW2(28, r)) '給付費
                        Sql = Sql & ",J304703 = " & Val(JISYFDW2(29, r)) '保険者負担額
                        Sql = Sql & ",J304803 = " & Val(JISYFDW2(30, r)) '一部負担金
                        ' The fourth block reads fields 31 to 37, the last fields read from this
                        ' record.
                        Sql = Sql & ",J300104 = '" & Replace(JISYFDW2(31, r), "'", "''") & "'"
                        Sql = Sql & ",J300204 = '" & If(t附表事業名_J300404.Trim <> "", Mid(t附表事業名_J300404, 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300304 = '" & If(t附表事業名_J300404.Trim <> "", Mid(t附表事業名_J300404, 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300404 = '" & If(t附表事業名_J300404.Trim <> "", Mid(t附表事業名_J300404, 5, 2).Replace("'", "''"), "") & "'"
                        If NENDO.Trim <> "" And t附表事業名_J300404.Trim <> "" Then
                            Sql = Sql & ",J304004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t附表事業名_J300404.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J304004 = ''"
                        End If
                        Sql = Sql & ",J304104 = " & Val(JISYFDW2(32, r)) '件数
                        Sql = Sql & ",J304204 = " & Val(JISYFDW2(33, r)) '費用額
                        Sql = Sql & ",J304404 = " & Val(JISYFDW2(34, r)) / 100000 '件数（百分率）
                        Sql = Sql & ",J304504 = " & Val(JISYFDW2(35, r)) '給付費
                        Sql = Sql & ",J304704 = " & Val(JISYFDW2(36, r)) '保険者負担額
                        Sql = Sql & ",J304804 = " & Val(JISYFDW2(37, r)) '一部負担金

                        ' The fifth block comes from the REC=04 array, indices 0 to 6. Its code is
                        ' split and looked up exactly like the codes from the main record.
                        Sql = Sql & ",J300105 = '" & Replace(tハイブリッド(0), "'", "''") & "'"
                        Sql = Sql & ",J300205 = '" & If(t総計ハイブリッド_J300105.Trim <> "", Mid(t総計ハイブリッド_J300105, 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300305 = '" & If(t総計ハイブリッド_J300105.Trim <> "", Mid(t総計ハイブリッド_J300105, 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300405 = '" & If(t総計ハイブリッド_J300105.Trim <> "", Mid(t総計ハイブリッド_J300105, 5, 2).Replace("'", "''"), "") & "'"
                        If NENDO.Trim <> "" And t総計ハイブリッド_J300105.Trim <> "" Then
                            Sql = Sql & ",J304005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t総計ハイブリッド_J300105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J304005 = ''"
                        End If
                        Sql = Sql & ",J304105 = " & Val(tハイブリッド(1)) '件数
                        Sql = Sql & ",J304205 = " & Val(tハイブリッド(2)) '費用額
                        ' Uses the same 100000 scaling as the main record's percentage fields.
                        Sql = Sql & ",J304405 = " & Val(tハイブリッド(3)) / 100000 '件数（百分率）
                        Sql = Sql & ",J304505 = " & Val(tハイブリッド(4)) '給付費
                        Sql = Sql & ",J304705 = " & Val(tハイブリッド(5)) '保険者負担額
                        Sql = Sql & ",J304805 = " & Val(tハイブリッド(6)) '一部負担金

                        ' The sixth block reads REC=04 indices 7 to 13.
                        Sql = Sql & ",J300106 = '" & Replace(tハイブリッド(7), "'", "''") & "'"
                        Sql = Sql & ",J300206 = '" & If(t総計ハイブリッド_J300106.Trim <> "", Mid(t総計ハイブリッド_J300106, 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300306 = '" & If(t総計ハイブリッド_J300106.Trim <> "", Mid(t総計ハイブリッド_J300106, 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300406 = '" & If(t総計ハイブリッド_J300106.Trim <> "", Mid(t総計ハイブリッド_J300106, 5, 2).Replace("'", "''"), "") & "'"
                        If NENDO.Trim <> "" And t総計ハイブリッド_J300106.Trim <> "" Then
                            Sql = Sql & ",J304006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t総計ハイブリッド_J300106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J304006 = ''"
                        End If
                        Sql = Sql & ",J304106 = " & Val(tハイブリッド(8)) '件数
                        Sql = Sql & ",J304206 = " & Val(tハイブリッド(9)) '費用額
                        Sql = Sql & ",J304406 = " & Val(tハイブリッド(10)) / 100000 '件数（百分率）
                        Sql = Sql & ",J304506 = " & Val(tハイブリッド(11)) '給付費
                        Sql = Sql & ",J304706 = " & Val(tハイブリッド(12)) '保険者負担額
                        Sql = Sql & ",J304806 = " & Val(tハイブリッド(13)) '一部負担金

                        ' The seventh block reads REC=04 indices 14 to 20.
                        Sql = Sql & ",J300107 = '" & Replace(tハイブリッド(14), "'", "''") & "'"
                        Sql = Sql & ",J300207 = '" & If(t総計ハイブリッド_J300107.Trim <> "", Mid(t総計ハイブリッド_J300107, 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300307 = '" & If(t総計ハイブリッド_J300107.Trim <> "", Mid(t総計ハイブリッド_J300107, 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J300407 = '" & If(t総計ハイブリッド_J300107.Trim <> "", Mid(t総計ハイブリッド_J300107, 5, 2).Replace("'", "''"), "") & "'"
                        If NENDO.Trim <> "" And t総計ハイブリッド_J300107.Trim <> "" Then
                            Sql = Sql & ",J304007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t総計ハイブリッド_J300107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J304007 = ''"
                        End If
                        Sql = Sql & ",J304107 = " & Val(tハイブリッド(15)) '件数
                        Sql = Sql & ",J304207 = " & Val(tハイブリッド(16)) '費用額
                        Sql = Sql & ",J304407 = " & Val(tハイブリッド(17)) / 100000 '件数（百分率）
                        Sql = Sql & ",J304507 = " & Val(tハイブリッド(18)) '給付費
                        Sql = Sql & ",J304707 = " & Val(tハイブリッド(19)) '保険者負担額
                        Sql = Sql & ",J304807 = " & Val(tハイブリッド(20)) '一部負担金

                        ' J2191 is the only value taken from a REC=02 record, field DATA22, with
                        ' the same year, TCD and HCD filter. The same lookup is made again for the
                        ' insert below.
                        Sql = Sql & ",J2191 = " & Val(ワーク参照2("JISYFDW2", "DATA22", "様式=Y06032 AND REC=02 AND NENDO=" & JISYFDW2(0, r) & " AND TCD=" & JISYFDW2(1, r) &
                                                                  " AND HCD=" & JISYFDW2(2, r), 1)) '被保険者数（中面２)
                        ' Indices 21 to 43 map one-to-one, in order, onto the columns J3191
                        ' through J5220.
                        Sql = Sql & ",J3191 = " & Val(tハイブリッド(21)) '結果算出のための被保険者数
                        Sql = Sql & ",J3201 = " & Val(tハイブリッド(22)) '結果算出のための対象者数
                        Sql = Sql & ",J3202 = " & Val(tハイブリッド(23)) '結果算出のための受診者数
                        Sql = Sql & ",J3205 = " & Val(tハイブリッド(24))
                        Sql = Sql & ",J3207 = " & Val(tハイブリッド(25)) '要・予・受-口座数
                        Sql = Sql & ",J3208 = " & Val(tハイブリッド(26)) '健・受-口座数
                        Sql = Sql & ",J3211 = " & Val(tハイブリッド(27))
                        Sql = Sql & ",J3212 = " & Val(tハイブリッド(28))
                        Sql = Sql & ",J3215 = " & Val(tハイブリッド(29))
                        Sql = Sql & ",J3217 = " & Val(tハイブリッド(30)) '要・予・受-額
                        Sql = Sql & ",J3218 = " & Val(tハイブリッド(31)) '健・受-額
                        Sql = Sql & ",J4212 = " & Val(tハイブリッド(32))
                        Sql = Sql & ",J4217 = " & Val(tハイブリッド(33)) '要・受-額
                        Sql = Sql & ",J4218 = " & Val(tハイブリッド(34))
                        Sql = Sql & ",J5191 = " & Val(tハイブリッド(35))
                        Sql = Sql & ",J5211 = " & Val(tハイブリッド(36))
                        Sql = Sql & ",J5212 = " & Val(tハイブリッド(37))
                        ' Scaled by 1000, so 2500 becomes 2.5. J5218 and J5220 use the same
                        ' divisor, and the other totals are written unscaled.
                        Sql = Sql & ",J5213 = " & Val(tハイブリッド(38)) / 1000
                        Sql = Sql & ",J5215 = " & Val(tハイブリッド(39))
                        Sql = Sql & ",J5217 = " & Val(tハイブリッド(40))
                        Sql = Sql & ",J5218 = " & Val(tハイブリッド(41)) / 1000
                        Sql = Sql & ",J5219 = " & Val(tハイブリッド(42))
                        Sql = Sql & ",J5220 = " & Val(tハイブリッド(43)) / 1000

                        ' SEL is reset to 0 and CDATE is set to today's date as culture-formatted
                        ' text on every write.
                        Sql = Sql & ",SEL = 0"
                        Sql = Sql & ",CDATE = '" & Date.Today & "'"
                        Sql = Sql & " WHERE "
                        ' There is one row per check key, meaning one per year, prefecture,
                        ' insurer and DIV, so running again for the same range overwrites rather
                        ' than duplicates.
                        Sql = Sql & "CHKKEY = '" & tCHKKEY & "'"
                        ' A result of zero or less is taken to mean no row has this key, so the
                        ' same values are inserted instead. The result of the insert itself is not
                        ' checked.
                        If dbj.ExecuteSql5(Sql) <= 0 Then
                            Sql = ""
                            ' Columns and values are paired only by position. The column list must
                            ' keep the same count and order as the value list that starts after
                            ' Values.
                            Sql = Sql & "Insert Into JISY07032"
                            Sql = Sql & "  ("
                            Sql = Sql & "NENDO"
                            Sql = Sql & ",TUKI"
                            Sql = Sql & ",TCD"
                            Sql = Sql & ",HCD"
                            Sql = Sql & ",DIV"
                            Sql = Sql & ",CHKKEY"
                            Sql = Sql & ",J3021"
                            Sql = Sql & ",J3031"
                            Sql = Sql & ",J300101"
                            Sql = Sql & ",J300201"
                            Sql = Sql & ",J300301"
                            Sql = Sql & ",J300401"
                            Sql = Sql & ",J304001"
                            Sql = Sql & ",J304101"
                            Sql = Sql & ",J304201"
                            Sql = Sql & ",J304401"
                            Sql = Sql & ",J304501"
                            Sql = Sql & ",J304701"
                            Sql = Sql & ",J304801"
                            Sql = Sql & ",J300102"
                            Sql = Sql & ",J300202"
                            Sql = Sql & ",J300302"
                            Sql = Sql & ",J300402"
                            Sql = Sql & ",J304002"
                            Sql = Sql & ",J304102"
                            Sql = Sql & ",J304202"
                            Sql = Sql & ",J304402"
                            Sql = Sql & ",J304502"
                            Sql = Sql & ",J304702"
                            Sql = Sql & ",J304802"
                            Sql = Sql & ",J300103"
                            Sql = Sql & ",J300203"
                            Sql = Sql & ",J300303"
                            Sql = Sql & ",J300403"
                            Sql = Sql & ",J304003"
                            Sql = Sql & ",J304103"
                            Sql = Sql & ",J304203"
                            Sql = Sql & ",J304403"
                            Sql = Sql & ",J304503"
                            Sql = Sql & ",J304703"
                            Sql = Sql & ",J304803"
                            Sql = Sql & ",J300104"
                            Sql = Sql & ",J300204"
                            Sql = Sql & ",J300304"
                            Sql = Sql & ",J300404"
                            Sql = Sql & ",J304004"
                            Sql = Sql & ",J304104"
                            Sql = Sql & ",J304204"
                            Sql = Sql & ",J304404"
                            Sql = Sql & ",J304504"
                            Sql = Sql & ",J304704"
                            Sql = Sql & ",J304804"
                            Sql = Sql & ",J300105"
                            Sql = Sql & ",J300205"
                            Sql = Sql & ",J300305"
                            Sql = Sql & ",J300405"
                            Sql = Sql & ",J304005"
                            Sql = Sql & ",J304105"
                            Sql = Sql & ",J304205"
                            Sql = Sql & ",J304405"
                            Sql = Sql & ",J304505"
                            Sql = Sql & ",J304705"
                            Sql = Sql & ",J304805"
                            Sql = Sql & ",J300106"
                            Sql = Sql & ",J300206"
                            Sql = Sql & ",J300306"
                            Sql = Sql & ",J300406"
                            Sql = Sql & ",J304006"
                            Sql = Sql & ",J304106"
                            Sql = Sql & ",J304206"
                            Sql = Sql & ",J304406"
                            Sql = Sql & ",J304506"
                            Sql = Sql & ",J304706"
                            Sql = Sql & ",J304806"
                            Sql = Sql & ",J300107"
                            Sql = Sql & ",J300207"
                            Sql = Sql & ",J300307"
                            Sql = Sql & ",J300407"
                            Sql = Sql & ",J304007"
                            Sql = Sql & ",J304107"
                            Sql = Sql & ",J304207"
                            Sql = Sql & ",J304407"
                            Sql = Sql & ",J304507"
                            Sql = Sql & ",J304707"
                            Sql = Sql & ",J304807"
                            Sql = Sql & ",J2191"
                            Sql = Sql & ",J3191"
                            Sql = Sql & ",J3201"
                            Sql = Sql & ",J3202"
                            Sql = Sql & ",J3205"
                            Sql = Sql & ",J3207"
                            Sql = Sql & ",J3208"
                            Sql = Sql & ",J3211"
                            Sql = Sql & ",J3212"
                            Sql = Sql & ",J3215"
                            Sql = Sql & ",J3217"
                            Sql = Sql & ",J3218"
                            Sql = Sql & ",J4212"
                            Sql = Sql & ",J4217"
                            Sql = Sql & ",J4218"
                            Sql = Sql & ",J5191"
                            Sql = Sql & ",J5211"
                            Sql = Sql & ",J5212"
                            Sql = Sql & ",J5213"
                            Sql = Sql & ",J5215"
                            Sql = Sql & ",J5217"
                            Sql = Sql & ",J5218"
                            Sql = Sql & ",J5219"
                            Sql = Sql & ",J5220"
                            Sql = Sql & ",SEL"
                            Sql = Sql & ",CDATE"
                            ' Each value from here on mirrors the UPDATE above item for item, so a
                            ' change to one statement must be made in the other as well.
                            Sql = Sql & ") Values  ("
                            ' The leading space before the opening quote is harmless; the date
                            ' text is quoted the same way as in the update.
                            Sql = Sql & " '" & sNENDO & "'"
                            Sql = Sql & ", null"
                            ' Unquoted prefecture number, then the padded HCD and the literal DIV
                            ' 1, in the same form as the update.
                            Sql = Sql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            Sql = Sql & "," & Val(JISYFDW2(2, r)).ToString("000")
                            Sql = Sql & "," & 1
                            Sql = Sql & ",'" & tCHKKEY & "'"
                            Sql = Sql & "," & Val(JISYFDW2(8, r))
                            Sql = Sql & "," & Val(JISYFDW2(9, r))
                            ' The first block repeats the update's split, lookup and scaling for
                            ' fields 10 to 16.
                            Sql = Sql & ", '" & Replace(JISYFDW2(10, r), "'", "''") & "'"
                            Sql = Sql & ",'" & If(t附表事業名_J300401.Trim <> "", Mid(t附表事業名_J300401, 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t附表事業名_J300401.Trim <> "", Mid(t附表事業名_J300401, 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t附表事業名_J300401.Trim <> "", Mid(t附表事業名_J300401, 5, 2).Replace("'", "''"), "") & "'"
                            If NENDO.Trim <> "" And t附表事業名_J300401.Trim <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t附表事業名_J300401.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & ",''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(11, r)) '件数
                            Sql = Sql & "," & Val(JISYFDW2(12, r)) '費用額
                            ' Uses the same 100000 scaling as J304401 in the update.
                            Sql = Sql & "," & Val(JISYFDW2(13, r)) / 100000 '件数（百分率）
                            Sql = Sql & "," & Val(JISYFDW2(14, r)) '給付費
                            Sql = Sql & "," & Val(JISYFDW2(15, r)) '保険者負担額
                            Sql = Sql & "," & Val(JISYFDW2(16, r)) '一部負担金
                            ' The second block covers fields 17 to 23.
                            Sql = Sql & ", '" & Replace(JISYFDW2(17, r), "'", "''") & "'"
                            Sql = Sql & ",'" & If(t附表事業名_J300402.Trim <> "", Mid(t附表事業名_J300402, 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t附表事業名_J300402.Trim <> "", Mid(t附表事業名_J300402, 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t附表事業名_J300402.Trim <> "", Mid(t附表事業名_J300402, 5, 2).Replace("'", "''"), "") & "'"
                            If NENDO.Trim <> "" And t附表事業名_J300402.Trim <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t附表事業名_J300402.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & ",''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(18, r)) '件数
                            Sql = Sql & "," & Val(JISYFDW2(19, r)) '費用額
                            Sql = Sql & "," & Val(JISYFDW2(20, r)) / 100000 '件数（百分率）
                            Sql = Sql & "," & Val(JISYFDW2(21, r)) '給付費
                            Sql = Sql & "," & Val(JISYFDW2(22, r)) '保険者負担額
                            Sql = Sql & "," & Val(JISYFDW2(23, r)) '一部負担金
                            ' The third block covers fields 24 to 30.
                            Sql = Sql & ", '" & Replace(JISYFDW2(24, r), "'", "''") & "'"
                            Sql = Sql & ",'" & If(t附表事業名_J300403.Trim <> "", Mid(t附表事業名_J300403, 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t附表事業名_J300403.Trim <> "", Mid(t附表事業名_J300403, 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t附表事業名_J300403.Trim <> "", Mid(t附表事業名_J300403, 5, 2).Replace("'", "''"), "") & "'"
                            If NENDO.Trim <> "" And t附表事業名_J300403.Trim <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t附表事業名_J300403.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & ",''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(25, r)) '件数
                            Sql = Sql & "," & Val(JISYFDW2(26, r)) '費用額
                            Sql = Sql & "," & Val(JISYFDW2(27, r)) / 100000 '件数（百分率）
                            Sql = Sql & "," & Val(JISYFDW2(28, r)) '給付費
                            Sql = Sql & "," & Val(JISYFDW2(29, r)) '保険者負担額
                            Sql = Sql & "," & Val(JISYFDW2(30, r)) '一部負担金
                            ' The fourth block covers fields 31 to 37.
                            Sql = Sql & ", '" & Replace(JISYFDW2(31, r), "'", "''") & "'"
                            Sql = Sql & ",'" & If(t附表事業名_J300404.Trim <> "", Mid(t附表事業名_J300404, 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t附表事業名_J300404.Trim <> "", Mid(t附表事業名_J300404, 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t附表事業名_J300404.Trim <> "", Mid(t附表事業名_J300404, 5, 2).Replace("'", "''"), "") & "'"
                            If NENDO.Trim <> "" And t附表事業名_J300404.Trim <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t附表事業名_J300404.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & ",''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(32, r)) '件数
                            Sql = Sql & "," & Val(JISYFDW2(33, r)) '費用額
                            Sql = Sql & "," & Val(JISYFDW2(34, r)) / 100000 '件数（百分率）
                            Sql = Sql & "," & Val(JISYFDW2(35, r)) '給付費
                            Sql = Sql & "," & Val(JISYFDW2(36, r)) '保険者負担額
                            Sql = Sql & "," & Val(JISYFDW2(37, r)) '一部負担金

                            ' The fifth block comes from REC=04 indices 0 to 6, matching J300105
                            ' onward in the update.
                            Sql = Sql & ", '" & Replace(tハイブリッド(0), "'", "''") & "'"
                            Sql = Sql & ",'" & If(t総計ハイブリッド_J300105.Trim <> "", Mid(t総計ハイブリッド_J300105, 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t総計ハイブリッド_J300105.Trim <> "", Mid(t総計ハイブリッド_J300105, 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t総計ハイブリッド_J300105.Trim <> "", Mid(t総計ハイブリッド_J300105, 5, 2).Replace("'", "''"), "") & "'"
                            If NENDO.Trim <> "" And t総計ハイブリッド_J300105.Trim <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t総計ハイブリッド_J300105.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & ",''"
                            End If
                            Sql = Sql & "," & Val(tハイブリッド(1)) '件数
                            Sql = Sql & "," & Val(tハイブリッド(2)) '費用額
                            Sql = Sql & "," & Val(tハイブリッド(3)) / 100000 '件数（百分率）
                            Sql = Sql & "," & Val(tハイブリッド(4)) '給付費
                            Sql = Sql & "," & Val(tハイブリッド(5)) '保険者負担額
                            Sql = Sql & "," & Val(tハイブリッド(6)) '一部負担金

                            ' The sixth block covers REC=04 indices 7 to 13.
                            Sql = Sql & ", '" & Replace(tハイブリッド(7), "'", "''") & "'"
                            Sql = Sql & ",'" & If(t総計ハイブリッド_J300106.Trim <> "", Mid(t総計ハイブリッド_J300106, 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t総計ハイブリッド_J300106.Trim <> "", Mid(t総計ハイブリッド_J300106, 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t総計ハイブリッド_J300106.Trim <> "", Mid(t総計ハイブリッド_J300106, 5, 2).Replace("'", "''"), "") & "'"
                            If NENDO.Trim <> "" And t総計ハイブリッド_J300106.Trim <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t総計ハイブリッド_J300106.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & ",''"
                            End If
                            Sql = Sql & "," & Val(tハイブリッド(8)) '件数
                            Sql = Sql & "," & Val(tハイブリッド(9)) '費用額
                            Sql = Sql & "," & Val(tハイブリッド(10)) / 100000 '件数（百分率）
                            Sql = Sql & "," & Val(tハイブリッド(11)) '給付費
                            Sql = Sql & "," & Val(tハイブリッド(12)) '保険者負担額
                            Sql = Sql & "," & Val(tハイブリッド(13)) '一部負担金

                            ' The seventh block covers REC=04 indices 14 to 20.
                            Sql = Sql & ", '" & Replace(tハイブリッド(14), "'", "''") & "'"
                            Sql = Sql & ",'" & If(t総計ハイブリッド_J300107.Trim <> "", Mid(t総計ハイブリッド_J300107, 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t総計ハイブリッド_J300107.Trim <> "", Mid(t総計ハイブリッド_J300107, 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(t総計ハイブリッド_J300107.Trim <> "", Mid(t総計ハイブリッド_J300107, 5, 2).Replace("'", "''"), "") & "'"
                            If NENDO.Trim <> "" And t総計ハイブリッド_J300107.Trim <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sNENDO & "' AND 区分=2 AND CD='" & t総計ハイブリッド_J300107.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & ",''"
                            End If
                            Sql = Sql & "," & Val(tハイブリッド(15)) '件数
                            Sql = Sql & "," & Val(tハイブリッド(16)) '費用額
                            Sql = Sql & "," & Val(tハイブリッド(17)) / 100000 '件数（百分率）
                            Sql = Sql & "," & Val(tハイブリッド(18)) '給付費
                            Sql = Sql & "," & Val(tハイブリッド(19)) '保険者負担額
                            Sql = Sql & "," & Val(tハイブリッド(20)) '一部負担金

                            ' Repeats the REC=02 lookup used for J2191 in the update, with an
                            ' identical filter.
                            Sql = Sql & "," & Val(ワーク参照2("JISYFDW2", "DATA22", "様式=Y06032 AND REC=02 AND NENDO=" & JISYFDW2(0, r) & " AND TCD=" & JISYFDW2(1, r) &
                                                                       " AND HCD=" & JISYFDW2(2, r), 1)) '被保険者数（中面２)

                            Sql = Sql & "," & Val(tハイブリッド(21)) '結果算出のための被保険者数
                            Sql = Sql & "," & Val(tハイブリッド(22)) '結果算出のための対象者数
                            Sql = Sql & "," & Val(tハイブリッド(23)) '結果算出のための受診者数
                            Sql = Sql & "," & Val(tハイブリッド(24))
                            Sql = Sql & "," & Val(tハイブリッド(25)) '要・予・受-口座数
                            Sql = Sql & "," & Val(tハイブリッド(26)) '健・受-口座数
                            Sql = Sql & "," & Val(tハイブリッド(27))
                            Sql = Sql & "," & Val(tハイブリッド(28))
                            Sql = Sql & "," & Val(tハイブリッド(29))
                            Sql = Sql & "," & Val(tハイブリッド(30)) '要・予・受-額
                            Sql = Sql & "," & Val(tハイブリッド(31)) '健・受-額
                            Sql = Sql & "," & Val(tハイブリッド(32))
                            Sql = Sql & "," & Val(tハイブリッド(33)) '要・受-額
                            Sql = Sql & "," & Val(tハイブリッド(34))
                            Sql = Sql & "," & Val(tハイブリッド(35))
                            Sql = Sql & "," & Val(tハイブリッド(36))
                            Sql = Sql & "," & Val(tハイブリッド(37))
                            ' Uses the 1000 scaling, as J5213 does in the update; the values at
                            ' 455 and 457 use it too.
                            Sql = Sql & "," & Val(tハイブリッド(38)) / 1000
                            Sql = Sql & "," & Val(tハイブリッド(39))
                            Sql = Sql & "," & Val(tハイブリッド(40))
                            Sql = Sql & "," & Val(tハイブリッド(41)) / 1000
                            Sql = Sql & "," & Val(tハイブリッド(42))
                            Sql = Sql & "," & Val(tハイブリッド(43)) / 1000

                            ' SEL is inserted as 0 and CDATE as today's date text, the same as in
                            ' the update.
                            Sql = Sql & "," & "0"
                            Sql = Sql & ", '" & Date.Today & "'"
                            Sql = Sql & ")"
                            ' The insert completes the write for this record before the loop moves
                            ' on to the next column.
                            dbj.ExecuteSql5(Sql)
                        End If

                    End If

                End If
            Next

        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed and the original exception
            ' kept as InnerException. This includes a date parse error, an index past the end of
            ' the REC=04 array, or a database error. Nothing here undoes rows already written for
            ' earlier records.
            Throw New Exception("DJIY0603212 " + ex.Message, ex)
        End Try

        ' Reached only when the loop ends without an exception, whether or not any record was
        ' written.
        DJIY0603212 = True

    End Function

End Class
