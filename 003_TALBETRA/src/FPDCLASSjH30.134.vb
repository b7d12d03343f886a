' Writes per-insurer estimate rows into JISY08F22F from form Y07021FZ records held in the shared
' work array JISYFDW2, for one prefecture and a range of years. DJIY07021FZ15 walks the array's
' columns as records and picks each record 01 whose year falls in the range. For each one it pulls
' the matching records 03, 06, 09 and 12 through ワーク参照1 to fill the J columns. Rows are keyed by
' CHKKEY: an UPDATE is tried first, and an INSERT follows only when it touches no row, so
' rerunning the same years overwrites rows rather than adding new ones. JISYFDW2 must be loaded
' before the call, and insurers not found in 保険者マスタ with SEL=1 are skipped.
Partial Public Class FPDCLASSjH30


    '-------------------------------------------------------------------------------
    '　総合検診支援推計値を作成する（使用テーブル：JISY08F21F  →  JISY08F22F）
    '-------------------------------------------------------------------------------
    '　変数  g開始年度      ：西暦表記
    '　変数  g終了年度      ：西暦表記
    '　変数  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ ：都道府県番号
    '-------------------------------------------------------------------------------
    '　戻り値  True   ：総合検診支援推計値を作成した
    '　　　　　False  ：上記以外
    '-------------------------------------------------------------------------------
    Public Function DJIY07021FZ15(ByVal g開始年度 As String, _
                                  ByVal g終了年度 As String, _
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim w_sql As String = ""

        ' False is returned only when JISYFDW2 is Nothing; any other failure leaves through the
        ' rethrow in the Catch, so callers must handle exceptions as well as the result.
        DJIY07021FZ15 = False

        Try
            If JISYFDW2 Is Nothing Then
                DJIY07021FZ15 = False
                Exit Function
            End If

            w_sql = ""
            ' Dimension 1 indexes records and dimension 0 indexes fields, so each p is one record;
            ' field 0 holds the year, 1 the TCD used for lookups, 2 the insurer code, 3 the record
            ' number and 7 the form name.
            For p = 0 To JISYFDW2.GetLength(1) - 1

                ' The first record with a missing or empty year ends the scan, and records after
                ' it are never read even if they are filled.
                If JISYFDW2(0, p) Is Nothing Then
                    Exit For
                ElseIf JISYFDW2(0, p) = "" Then
                    Exit For
                End If

                ' The year field is an offset from 2000: "30" gives "20300101", which is parsed as
                ' 2030/01/01. Val of a non-numeric field gives 0, which means the year 2000.
                Dim ss As String = (Val(JISYFDW2(0, p)) + 2000).ToString("0000") & "0101"
                ' Assigning the DateTime to a String gives its default text for the current
                ' culture. NENDO stores that text, and the range test compares it as a string, so
                ' it relies on g開始年度 and g終了年度 sorting the same way as this text.
                Dim w年度 As String = DateTime.Parse(ss.Substring(0, 4) & "/" & ss.Substring(4, 2) & "/" & ss.Substring(6, 2))

                If JISYFDW2(7, p) = "Y07021FZ" And JISYFDW2(3, p) = "01" And _
                   w年度 >= g開始年度 And w年度 <= g終了年度 Then

                    ' The output prefecture comes from the parameter, not from the record's field
                    ' 1. It enters CHKKEY as given, so only a two-digit value keeps the key at
                    ' seventeen characters.
                    Dim w変換後都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim w変換後支部番号 As String = "00"
                    ' For example, 2030, "13" and "001" give "20300000001300100". The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    Dim wCHKKEY As String = DateTime.Parse(w年度).ToString("yyyy") & "000000" & w変換後都道府県番号 & Val(JISYFDW2(2, p)).ToString("000") & Integer.Parse(w変換後支部番号).ToString("00")

                    ' A record whose insurer is not found in 保険者マスタ with SEL=1 produces no row and
                    ' raises no error.
                    If ワーク有(JISYFDW2(2, p), "保険者マスタ", "HCD", "SEL=1") Then

                        Dim dt1 As String()
                        Dim dt2 As String()
                        Dim dt3 As String()
                        Dim dt4 As String()
                        ' The four detail records are matched on this record's year, field 1 and
                        ' insurer, with p + 1 passed as the position just after it. Each result is
                        ' indexed directly, so a missing or short detail record raises an
                        ' exception that stops the whole run.
                        dt1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021FZ AND REC=03 AND NENDO=" & JISYFDW2(0, p) & " AND TCD=" & JISYFDW2(1, p) & " AND HCD=" & JISYFDW2(2, p), p + 1)
                        dt2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021FZ AND REC=06 AND NENDO=" & JISYFDW2(0, p) & " AND TCD=" & JISYFDW2(1, p) & " AND HCD=" & JISYFDW2(2, p), p + 1)
                        dt3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021FZ AND REC=09 AND NENDO=" & JISYFDW2(0, p) & " AND TCD=" & JISYFDW2(1, p) & " AND HCD=" & JISYFDW2(2, p), p + 1)
                        dt4 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021FZ AND REC=12 AND NENDO=" & JISYFDW2(0, p) & " AND TCD=" & JISYFDW2(1, p) & " AND HCD=" & JISYFDW2(2, p), p + 1)

                        ' The UPDATE rewrites every column, key columns included, and resets SEL
                        ' to 0 and CDATE to today on each rerun.
                        w_sql = ""
                        w_sql = w_sql & "UPDATE JISY08F22F"
                        w_sql = w_sql & "   SET "

                        w_sql = w_sql & "NENDO = '" & w年度 & "'"
                        w_sql = w_sql & ",TUKI = null"
                        ' TCD is written as a number, so "07" is stored as 7, while CHKKEY keeps
                        ' the text as given.
                        w_sql = w_sql & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        w_sql = w_sql & ",HCD = " & Val(JISYFDW2(2, p)).ToString("000")
                        w_sql = w_sql & ",DIV = 00"
                        w_sql = w_sql & ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' Field 78 is scaled down by 10^8, so 250000000 becomes 2.5.
                        w_sql = w_sql & ",J0151 = " & Val(JISYFDW2(78, p)) / 100000000
                        ' Records 03 and 06 supply their fields 10 to 17, in order, to columns
                        ' 01–06, 08 and 09; these groups have no 07 column.
                        w_sql = w_sql & ",J1501 = " & Val(dt1(10))
                        w_sql = w_sql & ",J1502 = " & Val(dt1(11))
                        w_sql = w_sql & ",J1503 = " & Val(dt1(12))
                        w_sql = w_sql & ",J1504 = " & Val(dt1(13))
                        w_sql = w_sql & ",J1505 = " & Val(dt1(14))
                        w_sql = w_sql & ",J1506 = " & Val(dt1(15))
                        w_sql = w_sql & ",J1508 = " & Val(dt1(16))
                        w_sql = w_sql & ",J1509 = " & Val(dt1(17))
                        w_sql = w_sql & ",J2501 = " & Val(dt2(10))
                        w_sql = w_sql & ",J2502 = " & Val(dt2(11))
                        w_sql = w_sql & ",J2503 = " & Val(dt2(12))
                        w_sql = w_sql & ",J2504 = " & Val(dt2(13))
                        w_sql = w_sql & ",J2505 = " & Val(dt2(14))
                        w_sql = w_sql & ",J2506 = " & Val(dt2(15))
                        w_sql = w_sql & ",J2508 = " & Val(dt2(16))
                        w_sql = w_sql & ",J2509 = " & Val(dt2(17))
                        ' Records 09 and 12 supply only fields 9 to 15, seven values, to columns
                        ' 01–05, 08 and 09; these groups have no 06 or 07 column.
                        w_sql = w_sql & ",J3501 = " & Val(dt3(9))
                        w_sql = w_sql & ",J3502 = " & Val(dt3(10))
                        w_sql = w_sql & ",J3503 = " & Val(dt3(11))
                        w_sql = w_sql & ",J3504 = " & Val(dt3(12))
                        w_sql = w_sql & ",J3505 = " & Val(dt3(13))
                        w_sql = w_sql & ",J3508 = " & Val(dt3(14))
                        w_sql = w_sql & ",J3509 = " & Val(dt3(15))
                        w_sql = w_sql & ",J4501 = " & Val(dt4(9))
                        w_sql = w_sql & ",J4502 = " & Val(dt4(10))
                        w_sql = w_sql & ",J4503 = " & Val(dt4(11))
                        w_sql = w_sql & ",J4504 = " & Val(dt4(12))
                        w_sql = w_sql & ",J4505 = " & Val(dt4(13))
                        w_sql = w_sql & ",J4508 = " & Val(dt4(14))
                        w_sql = w_sql & ",J4509 = " & Val(dt4(15))
                        w_sql = w_sql & ",SEL = 0"
                        w_sql = w_sql & ",CDATE = '" & Date.Today & "'"
                        w_sql = w_sql & " WHERE "
                        ' Matching on CHKKEY alone means that two records giving the same year,
                        ' prefecture and three-digit insurer code write to one row, and the later
                        ' record in the array wins.
                        w_sql = w_sql & "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"

                        If dbj.ExecuteSql5(w_sql) <= 0 Then

                            'CHKKEY のレコードが存在しなかった（更新件数0）場合はinsert文を実行する。
                            w_sql = ""
                            ' The column list and the values list are paired by position. Adding
                            ' or removing a J column means editing the UPDATE, this list and the
                            ' values together, keeping the same order.
                            w_sql = w_sql & "Insert Into JISY08F22F"
                            w_sql = w_sql & "  ("
                            w_sql = w_sql & "NENDO"
                            w_sql = w_sql & ",TUKI"
                            w_sql = w_sql & ",TCD"
                            w_sql = w_sql & ",HCD"
                            w_sql = w_sql & ",DIV"
                            w_sql = w_sql & ",CHKKEY"
                            w_sql = w_sql & ",J0151"
                            w_sql = w_sql & ",J1501"
                            w_sql = w_sql & ",J1502"
                            w_sql = w_sql & ",J1503"
                            w_sql = w_sql & ",J1504"
                            w_sql = w_sql & ",J1505"
                            w_sql = w_sql & ",J1506"
                            w_sql = w_sql & ",J1508"
                            w_sql = w_sql & ",J1509"
                            w_sql = w_sql & ",J2501"
                            w_sql = w_sql & ",J2502"
                            w_sql = w_sql & ",J2503"
                            w_sql = w_sql & ",J2504"
                            w_sql = w_sql & ",J2505"
                            w_sql = w_sql & ",J2506"
                            w_sql = w_sql & ",J2508"
                            w_sql = w_sql & ",J2509"
                            w_sql = w_sql & ",J3501"
                            w_sql = w_sql & ",J3502"
                            w_sql = w_sql & ",J3503"
                            w_sql = w_sql & ",J3504"
                            w_sql = w_sql & ",J3505"
                            w_sql = w_sql & ",J3508"
                            w_sql = w_sql & ",J3509"
                            w_sql = w_sql & ",J4501"
                            w_sql = w_sql & ",J4502"
                            w_sql = w_sql & ",J4503"
                            w_sql = w_sql & ",J4504"
                            w_sql = w_sql & ",J4505"
                            w_sql = w_sql & ",J4508"
                            w_sql = w_sql & ",J4509"
                            w_sql = w_sql & ",SEL"
                            w_sql = w_sql & ",CDATE"
                            w_sql = w_sql & ") Values  ("
                            w_sql = w_sql & " '" & w年度 & "'"
                            w_sql = w_sql & ", null"
                            w_sql = w_sql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' As in the UPDATE, the insurer code is padded to three digits but
                            ' written unquoted.
                            w_sql = w_sql & "," & Val(JISYFDW2(2, p)).ToString("000")
                            w_sql = w_sql & "," & "00"
                            w_sql = w_sql & ",'" & wCHKKEY.Replace("'", "''") & "'"
                            w_sql = w_sql & "," & Val(JISYFDW2(78, p)) / 100000000
                            w_sql = w_sql & "," & Val(dt1(10))
                            w_sql = w_sql & "," & Val(dt1(11))
                            w_sql = w_sql & "," & Val(dt1(12))
                            w_sql = w_sql & "," & Val(dt1(13))
                            w_sql = w_sql & "," & Val(dt1(14))
                            w_sql = w_sql & "," & Val(dt1(15))
                            w_sql = w_sql & "," & Val(dt1(16))
                            w_sql = w_sql & "," & Val(dt1(17))
                            w_sql = w_sql & "," & Val(dt2(10))
                            w_sql = w_sql & "," & Val(dt2(11))
                            w_sql = w_sql & "," & Val(dt2(12))
                            w_sql = w_sql & "," & Val(dt2(13))
                            w_sql = w_sql & "," & Val(dt2(14))
                            w_sql = w_sql & "," & Val(dt2(15))
                            w_sql = w_sql & "," & Val(dt2(16))
                            w_sql = w_sql & "," & Val(dt2(17))
                            w_sql = w_sql & "," & Val(dt3(9))
                            w_sql = w_sql & "," & Val(dt3(10))
                            w_sql = w_sql & "," & Val(dt3(11))
                            w_sql = w_sql & "," & Val(dt3(12))
                            w_sql = w_sql & "," & Val(dt3(13))
                            w_sql = w_sql & "," & Val(dt3(14))
                            w_sql = w_sql & "," & Val(dt3(15))
                            w_sql = w_sql & "," & Val(dt4(9))
                            w_sql = w_sql & "," & Val(dt4(10))
                            w_sql = w_sql & "," & Val(dt4(11))
                            w_sql = w_sql & "," & Val(dt4(12))
                            w_sql = w_sql & "," & Val(dt4(13))
                            w_sql = w_sql & "," & Val(dt4(14))
                            w_sql = w_sql & "," & Val(dt4(15))
                            w_sql = w_sql & "," & "0"
                            ' CDATE takes today's date in the current culture's default text, the
                            ' same as in the UPDATE.
                            w_sql = w_sql & ", '" & Date.Today & "'"
                            w_sql = w_sql & ")"

                            dbj.ExecuteSql5(w_sql)

                        End If

                    End If

                End If
            Next

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the method name.
            Throw New Exception("DJIY07021FZ15 " & ex.Message, ex)
        End Try

        ' True only means the scan finished; it is also returned when no record matched and
        ' nothing was written.
        DJIY07021FZ15 = True

    End Function


End Class
