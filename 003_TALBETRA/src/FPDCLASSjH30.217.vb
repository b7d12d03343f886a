' Copies Y0801F records from the shared two-dimensional work array JISYFDW2 into table JISY09F12,
' one row for each record whose field 3 is "01" and whose year falls in the given range. A
' record's year comes from field 0 plus 2000 and its HCD from field 2, and these with the
' prefecture argument make up the CHKKEY that identifies the row. J0151 comes from field 78 of the
' record itself, and the other J columns come from ワーク参照2 lookups of same-year, same-TCD, same-HCD
' records with REC 02, 04, 06 and 08. Each row is first updated by CHKKEY and inserted only when
' the update reports no row, so a rerun overwrites instead of adding. JISYFDW2 must be filled
' before the call.
Option Explicit On


Imports TALBETRA.CmDb

Partial Public Class FPDCLASSjH30

#Region "補助簿"

    ''' <summary>支出負担行為実績内訳書へデータを書き込む
    ''' 修正年月：2017.04.06(木)
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns>True=正常終了</returns>
    ''' </summary>
    Function DJIY0801F15(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reused for each SQL text: first the UPDATE, then, when that reports no row, the INSERT
        ' built from the same values.
        Dim str As String

        Dim ss As String

        Dim DIV As String
        Dim WK日付 As String
        Dim WK_C1 As String
        ' sect holds the CHKKEY text; it is the only condition in the UPDATE's WHERE and also goes
        ' into the INSERT.
        Dim sect As String


        ' The function returns False only through the Nothing check below; a failure inside the
        ' loop throws instead.
        DJIY0801F15 = False

        Try

            ' With no work array there is nothing to copy, so the caller gets False and no SQL
            ' runs.
            If JISYFDW2 Is Nothing Then
                DJIY0801F15 = False
                Exit Function
            End If

            str = ""
            ' The first index of JISYFDW2 selects a field and the second selects a record, so this
            ' walks the records; an array with no records skips the loop and still returns True.
            For LLL As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' Processing stops at the first record whose field 0 is empty, so records after
                ' such a gap are never read.
                If JISYFDW2(0, LLL) Is Nothing OrElse JISYFDW2(0, LLL) = "" Then Exit For

                ' Field 0 holds a two-digit year offset: "17" gives 2017 and ss = "20170101". Text
                ' with no leading number gives Val 0, that is "20000101".
                ss = (Val(JISYFDW2(0, LLL)) + 2000).ToString("0000") + "0101"
                ' Assigning the parsed Date to a String uses the current culture's short date
                ' form, e.g. "2017/01/01" under a Japanese culture. NENDO, the range test and the
                ' CHKKEY all rely on this text.
                WK日付 = Date.Parse(ss.Substring(0, 4) + "/" + ss.Substring(4, 2) + "/" + ss.Substring(6, 2))


                ' WK日付 and the range arguments are all Strings, so this is a text comparison. The
                ' arguments need the same form as WK日付: with g終了年度 = "2017", "2017/01/01" sorts
                ' after it and the record is skipped.
                If JISYFDW2(7, LLL) = "Y0801F" And JISYFDW2(3, LLL) = "01" And WK日付 >= g開始年度 And WK日付 <= g終了年度 Then


                    ' The prefecture argument goes into CHKKEY exactly as passed, while the TCD
                    ' column gets its Val. So "13" and "013" write the same TCD but different
                    ' keys.
                    WK_C1 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    DIV = "00"
                    ' CHKKEY is the 4-digit year, then "000000", then the prefecture argument
                    ' and the HCD as three digits, then "00". For example, 2017 with "13"
                    ' and "005" gives "20170000001300500". "5" and "005" produce the same key.
                    sect = (Date.Parse(WK日付).ToString("yyyy") + "000000" + WK_C1 + Val(JISYFDW2(2, LLL)).ToString("000") + Integer.Parse(DIV).ToString("00")).Replace("'", "''")
                    ' A record is written only when ワーク有 returns True for its raw field 2 with
                    ' 保険者マスタ, HCD and SEL=1; otherwise it is skipped silently.
                    If ワーク有(JISYFDW2(2, LLL), "保険者マスタ", "HCD", "SEL=1") = True Then
                        str = ""
                        ' The UPDATE sets every column, including the key parts NENDO, TCD, HCD
                        ' and DIV, to this record's values. The INSERT below must list the same
                        ' columns.
                        str = str & "UPDATE JISY09F12"
                        str = str & "   SET "
                        str = str & "NENDO = " & "'" & WK日付 & "'"
                        str = str & ",TUKI = null"
                        ' Val drops leading zeros, so "013" is written as 13; the value is not
                        ' quoted.
                        str = str & ",TCD = " & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
                        ' HCD is written unquoted as three digits, e.g. field 2 = "5" gives 005.
                        str = str & ",HCD = " & Val(JISYFDW2(2, LLL)).ToString("000")
                        str = str & ",DIV = " & "00"
                        str = str & ",CHKKEY = " & "'" & sect & "'"
                        ' Field 78 is scaled down by 100000000: "250000000" gives 2.5. CStr
                        ' formats the quotient with the current culture's decimal separator.
                        str = str & ",J0151 = " & CStr(Val(JISYFDW2(78, LLL)) / 100000000.0#)
                        ' Each J value is a separate ワーク参照2 lookup in JISYFDW2. The filter pairs a
                        ' fixed REC with this record's raw fields 0, 1 and 2, which go into the
                        ' filter text unquoted. Val turns a result with no leading number into 0.
                        str = str & ",J1501 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA21", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J1502 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA22", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J1503 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA23", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J1504 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA24", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J1505 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA25", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J1506 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA26", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        ' J1507 is never set; DATA27 and DATA28 go to J1508 and J1509. The REC=04
                        ' block below follows the same pattern for J25xx.
                        str = str & ",J1508 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA27", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J1509 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA28", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        ' REC=04 reads the same DATA21–DATA28 columns as REC=02, only into the
                        ' J25xx columns.
                        str = str & ",J2501 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA21", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J2502 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA22", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J2503 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA23", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J2504 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA24", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J2505 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA25", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J2506 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA26", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J2508 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA27", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J2509 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA28", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        ' REC=06 and REC=08 read DATA19–DATA25. Their seven values fill 01–05, 08
                        ' and 09, so neither 06 nor 07 exists in the J35xx or J45xx groups.
                        str = str & ",J3501 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA19", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J3502 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA20", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J3503 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA21", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J3504 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA22", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J3505 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA23", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J3508 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA24", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J3509 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA25", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J4501 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA19", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J4502 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA20", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J4503 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA21", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J4504 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA22", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J4505 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA23", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J4508 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA24", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        str = str & ",J4509 = " & CStr(Val(ワーク参照2("JISYFDW2", "DATA25", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                        ' SEL is reset to 0 on every write, whether by UPDATE or INSERT.
                        str = str & ",SEL = " & "0"
                        ' Today's date goes in as quoted text in the current culture's short date
                        ' form, like NENDO.
                        str = str & ",CDATE = " & "'" & Date.Today & "'"
                        str = str & " WHERE "
                        ' Only CHKKEY chooses the row. A stored row whose NENDO, TCD or HCD differ
                        ' but whose key matches is overwritten with this record's values.
                        str = str & "CHKKEY = " & "'" & sect & "'"

                        ' The code treats a result of zero or less from ExecuteSql5 as "no row
                        ' updated" and inserts instead. The result must be convertible by CInt, or
                        ' the Catch below wraps the error.
                        If CInt(dbj.ExecuteSql5(str)) <= 0 Then
                            str = ""
                            ' The INSERT lists 39 columns; the Values list below must stay in
                            ' exactly this order and count.
                            str = str & "Insert Into JISY09F12"
                            str = str & "  ("
                            str = str & "NENDO"
                            str = str & ",TUKI"
                            str = str & ",TCD"
                            str = str & ",HCD"
                            str = str & ",DIV"
                            str = str & ",CHKKEY"
                            str = str & ",J0151"
                            str = str & ",J1501"
                            str = str & ",J1502"
                            str = str & ",J1503"
                            str = str & ",J1504"
                            str = str & ",J1505"
                            str = str & ",J1506"
                            str = str & ",J1508"
                            str = str & ",J1509"
                            str = str & ",J2501"
                            str = str & ",J2502"
                            str = str & ",J2503"
                            str = str & ",J2504"
                            str = str & ",J2505"
                            str = str & ",J2506"
                            str = str & ",J2508"
                            str = str & ",J2509"
                            str = str & ",J3501"
                            str = str & ",J3502"
                            str = str & ",J3503"
                            str = str & ",J3504"
                            str = str & ",J3505"
                            str = str & ",J3508"
                            str = str & ",J3509"
                            str = str & ",J4501"
                            str = str & ",J4502"
                            str = str & ",J4503"
                            str = str & ",J4504"
                            str = str & ",J4505"
                            str = str & ",J4508"
                            str = str & ",J4509"
                            str = str & ",SEL"
                            str = str & ",CDATE"
                            str = str & ") Values  ("
                            ' The values repeat the UPDATE's expressions one for one, so the
                            ' INSERT path runs all 30 ワーク参照2 lookups a second time.
                            str = str & " " & "'" & WK日付 & "'"
                            str = str & ", " & "null"
                            ' As in the UPDATE, TCD takes the Val of the prefecture argument, and
                            ' HCD is written as unquoted three-digit text.
                            str = str & "," & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
                            str = str & "," & Val(JISYFDW2(2, LLL)).ToString("000")
                            str = str & "," & "00"
                            str = str & "," & "'" & sect & "'"
                            ' J0151 uses the same scaling by 100000000 as the UPDATE.
                            str = str & "," & CStr(Val(JISYFDW2(78, LLL)) / 100000000.0#)
                            ' These eight REC=02 lookups feed J1501–J1506, J1508 and J1509 in the
                            ' column order above.
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA21", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA22", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA23", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA24", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA25", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA26", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA27", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA28", "様式=Y0801F AND REC=02 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA21", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA22", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA23", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA24", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA25", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA26", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA27", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA28", "様式=Y0801F AND REC=04 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            ' REC=06 and REC=08 again use DATA19–DATA25, matching the seven-column
                            ' groups J35xx and J45xx.
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA19", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA20", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA21", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA22", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA23", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA24", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA25", "様式=Y0801F AND REC=06 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA19", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA20", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA21", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA22", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA23", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA24", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            str = str & "," & CStr(Val(ワーク参照2("JISYFDW2", "DATA25", "様式=Y0801F AND REC=08 AND NENDO=" & JISYFDW2(0, LLL) & " AND TCD=" & JISYFDW2(1, LLL) & " AND HCD=" & JISYFDW2(2, LLL), 1)))
                            ' SEL 0 and today's date, as in the UPDATE.
                            str = str & "," & "0"
                            str = str & ", " & "'" & Date.Today & "'"
                            str = str & ")"

                            ' The INSERT's result is not checked; only an exception from
                            ' ExecuteSql5 would surface here.
                            dbj.ExecuteSql5(str)
                        End If
                    End If

                End If

            Next

        Catch ex As Exception
            ' Any error is rethrown with the function name in front of the message and the
            ' original as the inner exception. Nothing here undoes rows already written for
            ' earlier records.
            Throw New Exception("DJIY0801F15 " & ex.Message, ex)
        End Try

        ' True is returned even when no record passed the filters or the array held no records.
        DJIY0801F15 = True

    End Function

#End Region
End Class
