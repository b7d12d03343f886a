' Builds summary rows in table JISY09F42 from the per-insurer work array JISYFDW2 for form Y0804F.
' Each usable column of the array is a record, read through fixed row indexes. When a type 01
' record falls inside the requested year range, the function collects the matching type 02, 04, 06
' and 08 records through ワーク参照1. It then writes one row keyed by CHKKEY: it runs an UPDATE first
' and falls back to an INSERT when no row was affected.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 個別→総括テーブル編集⑩-3
    ''' </summary>
    Public Function DJIY0804F15(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Only the early exit below leaves this False. A normal finish returns True, and any
        ' failure is rethrown rather than returned.
        DJIY0804F15 = False

        Try

            ' When the work array has not been filled, the function returns False without touching
            ' the database.
            If JISYFDW2 Is Nothing Then Return False

            Dim SQL As String = ""
            Dim i As Integer
            ' The second dimension holds the records. Row indexes 0, 1, 2, 3, 7 and 78 of each
            ' column are read as the year code, TCD, HCD, record type, form id and an amount.
            For i = 0 To JISYFDW2.GetLength(1) - 1 Step 1

                ' Records are packed from the start, so the first blank year code ends the scan
                ' and later columns are never examined.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                ' The year code is a two-digit offset from 2000. For example, "20" becomes 2020,
                ' formatted as "0000" and followed by "0101" to give "20200101".
                Dim s As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101"
                ' Parsing yields January 1 of that year. Assigning the DateTime to a String stores
                ' its culture-formatted text, so the range checks below compare strings, not
                ' dates.
                Dim nendo As String = DateTime.Parse(s.Substring(0, 4) + "/" + s.Substring(4, 2) + "/" + s.Substring(6, 2))

                ' Only type 01 records of form Y0804F start a summary row. The other record types
                ' are fetched from here by their record number.
                If JISYFDW2(7, i) = "Y0804F" And JISYFDW2(3, i) = "01" And nendo >= g開始年度 And nendo <= g終了年度 Then

                    Dim TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim DIV As String = "00"
                    ' DateTime.Parse(nendo) recovers the year, giving a key of year, six zeros,
                    ' TCD, a three-digit HCD and DIV. With year 2020, TCD "13" and HCD "5", the
                    ' key is "20200000001300500".
                    Dim CHKKEY As String = DateTime.Parse(nendo).ToString("yyyy") + "000000" + TCD + Val(JISYFDW2(2, i)).ToString("000") + (Int32.Parse(DIV).ToString("00"))

                    ' A record whose insurer code fails this ワーク有 check against 保険者マスタ with SEL=1
                    ' is skipped, and no row is written for it.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                        ' The four lookups use the raw year code, TCD and HCD from the 01 record,
                        ' not the converted nendo or the padded HCD. Each lookup passes i + 1 as
                        ' its last argument.
                        Dim CS() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0804F AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim LD1() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0804F AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim LD2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0804F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim LD3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0804F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        SQL = ""
                        SQL = SQL & "UPDATE JISY09F42"
                        SQL = SQL & "   SET "
                        SQL = SQL & "NENDO = '" & nendo & "'"                'NVARCHAR(4) NOT NULL,
                        SQL = SQL & ",TUKI = null"                '年月
                        SQL = SQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                            'COMMENT都道府県番号',` NVARCHAR(2) NOT NULL,
                        SQL = SQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")                            'COMMENT保険者番号',`
                        SQL = SQL & ",DIV = 00"
                        SQL = SQL & ",CHKKEY = '" & CHKKEY & "'"                'COMMENT年度_月_表番号_都道府県_保険者番号',`
                        ' Column 78 of the 01 record is divided by 100000000. For example,
                        ' 250000000 is stored as 2.5.
                        SQL = SQL & ",J0151 = " & Val(JISYFDW2(78, i)) / 100000000

                        ' CS supplies eight values, written to J1501 through J1506, then J1508 and
                        ' J1509. No J1507 column is set.
                        SQL = SQL & ",J1501 = " & Val(CS(0))
                        SQL = SQL & ",J1502 = " & Val(CS(1))
                        SQL = SQL & ",J1503 = " & Val(CS(2))
                        SQL = SQL & ",J1504 = " & Val(CS(3))
                        SQL = SQL & ",J1505 = " & Val(CS(4))
                        SQL = SQL & ",J1506 = " & Val(CS(5))
                        SQL = SQL & ",J1508 = " & Val(CS(6))
                        SQL = SQL & ",J1509 = " & Val(CS(7))

                        ' LD1 follows the same eight-value layout as CS and fills the J25xx
                        ' columns.
                        SQL = SQL & ",J2501 = " & Val(LD1(0))
                        SQL = SQL & ",J2502 = " & Val(LD1(1))
                        SQL = SQL & ",J2503 = " & Val(LD1(2))
                        SQL = SQL & ",J2504 = " & Val(LD1(3))
                        SQL = SQL & ",J2505 = " & Val(LD1(4))
                        SQL = SQL & ",J2506 = " & Val(LD1(5))
                        SQL = SQL & ",J2508 = " & Val(LD1(6))
                        SQL = SQL & ",J2509 = " & Val(LD1(7))

                        ' LD2 and LD3 supply only seven values each, so J3506 and J4506 are never
                        ' written. Indexes 5 and 6 land on the 08 and 09 columns.
                        SQL = SQL & ",J3501 = " & Val(LD2(0))
                        SQL = SQL & ",J3502 = " & Val(LD2(1))
                        SQL = SQL & ",J3503 = " & Val(LD2(2))
                        SQL = SQL & ",J3504 = " & Val(LD2(3))
                        SQL = SQL & ",J3505 = " & Val(LD2(4))
                        SQL = SQL & ",J3508 = " & Val(LD2(5))
                        SQL = SQL & ",J3509 = " & Val(LD2(6))

                        SQL = SQL & ",J4501 = " & Val(LD3(0))
                        SQL = SQL & ",J4502 = " & Val(LD3(1))
                        SQL = SQL & ",J4503 = " & Val(LD3(2))
                        SQL = SQL & ",J4504 = " & Val(LD3(3))
                        SQL = SQL & ",J4505 = " & Val(LD3(4))
                        SQL = SQL & ",J4508 = " & Val(LD3(5))
                        SQL = SQL & ",J4509 = " & Val(LD3(6))

                        SQL = SQL & ",SEL = 0"                'COMMENT集計処理選択 0:未処理 1:集計済み',`
                        ' CDATE receives today's date as culture-formatted text, so the stored
                        ' form depends on the machine's regional settings.
                        SQL = SQL & ",CDATE = '" & DateTime.Today & "'"
                        SQL = SQL & " WHERE "
                        ' CHKKEY alone identifies the row, so a rerun over the same year range
                        ' overwrites earlier values instead of adding rows.
                        SQL = SQL & "CHKKEY = '" & CHKKEY & "'"

                        ' A result of zero or less is taken to mean no row matched CHKKEY, and
                        ' only then is the row inserted.
                        If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                            SQL = ""
                            ' The column list must stay in step with the values list below. Adding
                            ' or moving a J column in one place without the other shifts every
                            ' later value into the wrong column.
                            SQL = SQL & "Insert Into JISY09F42"
                            SQL = SQL & "  ("
                            SQL = SQL & "NENDO"
                            SQL = SQL & ",TUKI"
                            SQL = SQL & ",TCD"
                            SQL = SQL & ",HCD"
                            SQL = SQL & ",DIV"
                            SQL = SQL & ",CHKKEY"
                            SQL = SQL & ",J0151"
                            SQL = SQL & ",J1501"
                            SQL = SQL & ",J1502"
                            SQL = SQL & ",J1503"
                            SQL = SQL & ",J1504"
                            SQL = SQL & ",J1505"
                            SQL = SQL & ",J1506"
                            SQL = SQL & ",J1508"
                            SQL = SQL & ",J1509"
                            SQL = SQL & ",J2501"
                            SQL = SQL & ",J2502"
                            SQL = SQL & ",J2503"
                            SQL = SQL & ",J2504"
                            SQL = SQL & ",J2505"
                            SQL = SQL & ",J2506"
                            SQL = SQL & ",J2508"
                            SQL = SQL & ",J2509"
                            SQL = SQL & ",J3501"
                            SQL = SQL & ",J3502"
                            SQL = SQL & ",J3503"
                            SQL = SQL & ",J3504"
                            SQL = SQL & ",J3505"
                            SQL = SQL & ",J3508"
                            SQL = SQL & ",J3509"
                            SQL = SQL & ",J4501"
                            SQL = SQL & ",J4502"
                            SQL = SQL & ",J4503"
                            SQL = SQL & ",J4504"
                            SQL = SQL & ",J4505"
                            SQL = SQL & ",J4508"
                            SQL = SQL & ",J4509"
                            SQL = SQL & ",SEL"
                            SQL = SQL & ",CDATE"
                            SQL = SQL & ") Values  ("
                            SQL = SQL & " '" & nendo & "'"                'NVARCHAR(4) NOT NULL,
                            SQL = SQL & ", null"                '年月
                            SQL = SQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                            'COMMENT都道府県番号',` NVARCHAR(2) NOT NULL,
                            SQL = SQL & "," & Val(JISYFDW2(2, i)).ToString("000")                            'COMMENT保険者番号',`
                            SQL = SQL & "," & "00"
                            SQL = SQL & ",'" & CHKKEY & "'"                'COMMENT年度_月_表番号_都道府県_保険者番号',`
                            ' The same scaling is used as in the UPDATE, so an inserted row and an
                            ' updated row hold identical J0151 values.
                            SQL = SQL & "," & Val(JISYFDW2(78, i)) / 100000000

                            SQL = SQL & "," & Val(CS(0))
                            SQL = SQL & "," & Val(CS(1))
                            SQL = SQL & "," & Val(CS(2))
                            SQL = SQL & "," & Val(CS(3))
                            SQL = SQL & "," & Val(CS(4))
                            SQL = SQL & "," & Val(CS(5))
                            SQL = SQL & "," & Val(CS(6))
                            SQL = SQL & "," & Val(CS(7))

                            SQL = SQL & "," & Val(LD1(0))
                            SQL = SQL & "," & Val(LD1(1))
                            SQL = SQL & "," & Val(LD1(2))
                            SQL = SQL & "," & Val(LD1(3))
                            SQL = SQL & "," & Val(LD1(4))
                            SQL = SQL & "," & Val(LD1(5))
                            SQL = SQL & "," & Val(LD1(6))
                            SQL = SQL & "," & Val(LD1(7))

                            SQL = SQL & "," & Val(LD2(0))
                            SQL = SQL & "," & Val(LD2(1))
                            SQL = SQL & "," & Val(LD2(2))
                            SQL = SQL & "," & Val(LD2(3))
                            SQL = SQL & "," & Val(LD2(4))
                            SQL = SQL & "," & Val(LD2(5))
                            SQL = SQL & "," & Val(LD2(6))

                            SQL = SQL & "," & Val(LD3(0))
                            SQL = SQL & "," & Val(LD3(1))
                            SQL = SQL & "," & Val(LD3(2))
                            SQL = SQL & "," & Val(LD3(3))
                            SQL = SQL & "," & Val(LD3(4))
                            SQL = SQL & "," & Val(LD3(5))
                            SQL = SQL & "," & Val(LD3(6))

                            ' New rows start with SEL 0, matching the value the UPDATE resets.
                            SQL = SQL & "," & 0
                            SQL = SQL & ", '" & DateTime.Today & "'"

                            SQL = SQL & ")"
                            ' The INSERT's result is not checked, so the loop continues to the
                            ' next record whatever it returns.
                            dbj.ExecuteSql5(SQL)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. No partial-success flag is returned.
            Throw New Exception("DJIY0804F15 " & ex.Message, ex)
        End Try

        ' Reached once the scan stops at a blank year code or the end of the array, even if no
        ' record qualified.
        Return True

    End Function

End Class
