' Copies yearly Y07035F form data from the in-memory table JISYFDW2 into the database table
' JISY08F32A, one row per year, prefecture and insurer code. DJIY07035F13 walks the columns of
' JISYFDW2 and keeps each record-01 entry whose year falls between the two bounds. For each kept
' entry it fetches the matching record 02, 04, 06 and 08 entries through ワーク参照1. Their numeric
' fields are written with an UPDATE keyed by CHKKEY, followed by an INSERT of the same values when
' the UPDATE's result is zero or less. JISYFDW2 must be filled before the call.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Microsoft.AspNet.Identity
Partial Public Class FPDCLASSjH30

    '---------------------------------------------------------------------------------------------------
    Public Function DJIY07035F13(ByVal g開始年度 As String, ByVal g終了年度 As String _
                               , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' False is returned only when JISYFDW2 is Nothing; every other path either throws or
        ' reaches the True at the end.
        Dim xret As Boolean = False

        Try
            ' Without the table there is nothing to copy, so the caller gets False and no SQL is
            ' run.
            If JISYFDW2 Is Nothing Then
                xret = False
                Return xret
            End If

            ' 実行ＳＱＬ
            Dim sSql As String = ""
            ' Each entry is a column r1 of the two-dimensional JISYFDW2. Index 0 is used as NENDO,
            ' 1 as TCD and 2 as HCD in the lookups below. Index 3 must be "01", index 7 must be
            ' "Y07035F", and index 78 feeds J0151.
            For r1 As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first column whose year cell is Nothing or empty ends the scan, so columns
                ' after a gap are never read even if they hold data.
                If JISYFDW2(0, r1) Is Nothing Then
                    Exit For
                End If

                If JISYFDW2(0, r1) = "" Then
                    Exit For
                End If


                Dim s西暦 As String
                ' The year cell is an offset from 2000: "18" gives 2018 and s西暦 "20180101". Text
                ' that Val cannot read gives 0, which becomes "20000101".
                s西暦 = (Val(JISYFDW2(0, r1)) + 2000).ToString("0000") & "0101"
                ' ynendo holds the parsed date converted back to a String, so its text follows the
                ' current culture's date format. That same text is what the range test compares
                ' and what NENDO receives.
                Dim ynendo As String = Date.Parse(s西暦.Substring(0, 4) & "/" & s西暦.Substring(4, 2) & "/" & s西暦.Substring(6, 2))


                ' The range test compares ynendo with the two bounds as strings, not as dates, so
                ' the bounds must be written in the same date format as ynendo for the order to
                ' hold.
                If JISYFDW2(7, r1) = "Y07035F" And JISYFDW2(3, r1) = "01" And ynendo >= g開始年度 And ynendo <= g終了年度 Then

                    Dim ytcd As String
                    Dim yhcd As String
                    Dim ychkkey As String

                    ' The prefecture code comes from the argument, not from the row, so every row
                    ' written in one call carries the same TCD even if index 1 of the column
                    ' differs. Index 1 is still used to pick the 02 to 08 records.
                    ytcd = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' DIV is fixed at "00" here and again as the literal 00 in both statements, so
                    ' the key's last two digits always match the DIV column.
                    yhcd = "00"
                    ' Example: year 2018, prefecture "13" and HCD "123" give "20180000001312300".
                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    ychkkey = Date.Parse(ynendo).ToString("yyyy") & "000000" & ytcd & Val(JISYFDW2(2, r1)).ToString("000") & Integer.Parse(yhcd).ToString("00")

                    ' Only insurer codes for which ワーク有 returns True under the condition SEL=1 are
                    ' written; other record-01 columns are skipped without error.
                    If ワーク有(JISYFDW2(2, r1), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' The four lookups share one filter except for REC, so records 02, 04, 06
                        ' and 08 must carry the same NENDO, TCD and HCD text as the record-01
                        ' column; each passes r1 + 1 as its last argument. The arrays are indexed
                        ' directly below, so records 02 and 04 need at least 28 items and records
                        ' 06 and 08 need at least 25.
                        Dim dtJISYFDW__r0() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07035F AND REC=02 AND NENDO=" & JISYFDW2(0, r1) & " AND TCD=" & JISYFDW2(1, r1) & " AND HCD=" & JISYFDW2(2, r1), r1 + 1)
                        Dim dtJISYFDW__r4() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07035F AND REC=04 AND NENDO=" & JISYFDW2(0, r1) & " AND TCD=" & JISYFDW2(1, r1) & " AND HCD=" & JISYFDW2(2, r1), r1 + 1)
                        Dim dtJISYFDW__r6() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07035F AND REC=06 AND NENDO=" & JISYFDW2(0, r1) & " AND TCD=" & JISYFDW2(1, r1) & " AND HCD=" & JISYFDW2(2, r1), r1 + 1)
                        Dim dtJISYFDW__r8() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07035F AND REC=08 AND NENDO=" & JISYFDW2(0, r1) & " AND TCD=" & JISYFDW2(1, r1) & " AND HCD=" & JISYFDW2(2, r1), r1 + 1)

                        ' The UPDATE resets every column the INSERT sets, including NENDO and
                        ' CHKKEY, so an existing row ends up with the same content a fresh insert
                        ' would give.
                        sSql = ""
                        sSql = sSql & "UPDATE JISY08F32A"
                        sSql = sSql & "   SET "
                        sSql = sSql & "NENDO = '" & ynendo & "'"
                        sSql = sSql & ",TUKI = null"
                        ' Val drops leading zeros, so a prefecture code "01" is written as 1 while
                        ' the key keeps "01".
                        sSql = sSql & ",TCD = " & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
                        ' HCD goes in as an unquoted three-digit literal, so "5" becomes 005,
                        ' matching the three digits it takes in CHKKEY.
                        sSql = sSql & ",HCD = " & Val(JISYFDW2(2, r1)).ToString("000")
                        sSql = sSql & ",DIV = 00"
                        sSql = sSql & ",CHKKEY = '" & ychkkey.Replace("'", "''") & "'"
                        ' J0151 is the value at index 78 divided by 100,000,000; for example,
                        ' 250000000 becomes 2.5.
                        sSql = sSql & ",J0151 = " & CStr(Val(JISYFDW2(78, r1)) / 100000000)
                        ' Records 02 and 04 supply eight values from items 20 to 27, mapped to
                        ' J_501 to J_506, J_508 and J_509; J_507 is never set.
                        sSql = sSql & ",J1501 = " & CStr(Val(dtJISYFDW__r0(20)))          'J1501 保険者数
                        sSql = sSql & ",J1502 = " & CStr(Val(dtJISYFDW__r0(21)))          'J1502 1号被保険者
                        sSql = sSql & ",J1503 = " & CStr(Val(dtJISYFDW__r0(22)))          'J1503 2号被保険者
                        sSql = sSql & ",J1504 = " & CStr(Val(dtJISYFDW__r0(23)))          'J1504 日雇特例被保険者
                        sSql = sSql & ",J1505 = " & CStr(Val(dtJISYFDW__r0(24)))          'J1505 日雇特例被保険者
                        sSql = sSql & ",J1506 = " & CStr(Val(dtJISYFDW__r0(25)))          'J1506 受給権者
                        sSql = sSql & ",J1508 = " & CStr(Val(dtJISYFDW__r0(26)))          'J1508 年齢到達
                        sSql = sSql & ",J1509 = " & CStr(Val(dtJISYFDW__r0(27)))          'J1509 資格喪失
                        sSql = sSql & ",J2501 = " & CStr(Val(dtJISYFDW__r4(20)))          'J2501 保険者数
                        sSql = sSql & ",J2502 = " & CStr(Val(dtJISYFDW__r4(21)))          'J2502 1号被保険者
                        sSql = sSql & ",J2503 = " & CStr(Val(dtJISYFDW__r4(22)))          'J2503 2号被保険者
                        sSql = sSql & ",J2504 = " & CStr(Val(dtJISYFDW__r4(23)))          'J2504 日雇特例被保険者
                        sSql = sSql & ",J2505 = " & CStr(Val(dtJISYFDW__r4(24)))          'J2505 日雇特例被保険者
                        sSql = sSql & ",J2506 = " & CStr(Val(dtJISYFDW__r4(25)))          'J2506 受給権者
                        sSql = sSql & ",J2508 = " & CStr(Val(dtJISYFDW__r4(26)))          'J2508 年齢到達
                        sSql = sSql & ",J2509 = " & CStr(Val(dtJISYFDW__r4(27)))          'J2509 資格喪失
                        ' Records 06 and 08 supply seven values from items 18 to 24. They have no
                        ' J_506 field, so item 23 feeds J_508 and item 24 feeds J_509.
                        sSql = sSql & ",J3501 = " & CStr(Val(dtJISYFDW__r6(18)))          'J3501 保険者数
                        sSql = sSql & ",J3502 = " & CStr(Val(dtJISYFDW__r6(19)))          'J3502 1号被保険者
                        sSql = sSql & ",J3503 = " & CStr(Val(dtJISYFDW__r6(20)))          'J3503 2号被保険者
                        sSql = sSql & ",J3504 = " & CStr(Val(dtJISYFDW__r6(21)))          'J3504 日雇特例被保険者
                        sSql = sSql & ",J3505 = " & CStr(Val(dtJISYFDW__r6(22)))          'J3505 日雇特例被保険者
                        sSql = sSql & ",J3508 = " & CStr(Val(dtJISYFDW__r6(23)))          'J3508 年齢到達
                        sSql = sSql & ",J3509 = " & CStr(Val(dtJISYFDW__r6(24)))          'J3509 資格喪失
                        sSql = sSql & ",J4501 = " & CStr(Val(dtJISYFDW__r8(18)))          'J4501 保険者数
                        sSql = sSql & ",J4502 = " & CStr(Val(dtJISYFDW__r8(19)))          'J4502 1号被保険者
                        sSql = sSql & ",J4503 = " & CStr(Val(dtJISYFDW__r8(20)))          'J4503 2号被保険者
                        sSql = sSql & ",J4504 = " & CStr(Val(dtJISYFDW__r8(21)))          'J4504 日雇特例被保険者
                        sSql = sSql & ",J4505 = " & CStr(Val(dtJISYFDW__r8(22)))          'J4505 日雇特例被保険者
                        sSql = sSql & ",J4508 = " & CStr(Val(dtJISYFDW__r8(23)))          'J4508 年齢到達
                        sSql = sSql & ",J4509 = " & CStr(Val(dtJISYFDW__r8(24)))          'J4509 資格喪失
                        ' SEL is written as 0 on both update and insert, and CDATE gets today's
                        ' date as quoted text.
                        sSql = sSql & ",SEL = 0"
                        sSql = sSql & ",CDATE = '" & Date.Today & "'"
                        sSql = sSql & " WHERE "
                        ' Every row with this CHKKEY is overwritten; the key combines year,
                        ' prefecture, insurer and DIV, so the TCD and HCD columns are not part of
                        ' the match.
                        sSql = sSql & "CHKKEY = '" & ychkkey.Replace("'", "''") & "'"

                        ' The UPDATE's result is converted with CInt, and zero or less leads to
                        ' inserting the same values as a new row. CInt throws if the result is not
                        ' numeric, and the Catch below then reports it.
                        If CInt(dbj.ExecuteSql5(sSql)) <= 0 Then
                            ' データがなければ実行ＳＱＬの構築
                            sSql = ""
                            ' The column list and the value list below must stay in the same
                            ' order, and any field added to the UPDATE has to be added to both
                            ' here.
                            sSql = sSql & "Insert Into JISY08F32A"
                            sSql = sSql & "  ("
                            sSql = sSql & "NENDO"
                            sSql = sSql & ",TUKI"
                            sSql = sSql & ",TCD"
                            sSql = sSql & ",HCD"
                            sSql = sSql & ",DIV"
                            sSql = sSql & ",CHKKEY"
                            sSql = sSql & ",J0151"
                            sSql = sSql & ",J1501"
                            sSql = sSql & ",J1502"
                            sSql = sSql & ",J1503"
                            sSql = sSql & ",J1504"
                            sSql = sSql & ",J1505"
                            sSql = sSql & ",J1506"
                            sSql = sSql & ",J1508"
                            sSql = sSql & ",J1509"
                            sSql = sSql & ",J2501"
                            sSql = sSql & ",J2502"
                            sSql = sSql & ",J2503"
                            sSql = sSql & ",J2504"
                            sSql = sSql & ",J2505"
                            sSql = sSql & ",J2506"
                            sSql = sSql & ",J2508"
                            sSql = sSql & ",J2509"
                            sSql = sSql & ",J3501"
                            sSql = sSql & ",J3502"
                            sSql = sSql & ",J3503"
                            sSql = sSql & ",J3504"
                            sSql = sSql & ",J3505"
                            sSql = sSql & ",J3508"
                            sSql = sSql & ",J3509"
                            sSql = sSql & ",J4501"
                            sSql = sSql & ",J4502"
                            sSql = sSql & ",J4503"
                            sSql = sSql & ",J4504"
                            sSql = sSql & ",J4505"
                            sSql = sSql & ",J4508"
                            sSql = sSql & ",J4509"
                            sSql = sSql & ",SEL"
                            sSql = sSql & ",CDATE"
                            sSql = sSql & ") Values  ("
                            ' NENDO comes first, then TUKI as null. TCD, HCD and DIV follow in the
                            ' same forms as in the UPDATE.
                            sSql = sSql & " '" & ynendo & "'"
                            sSql = sSql & ", null"
                            sSql = sSql & "," & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
                            sSql = sSql & "," & Val(JISYFDW2(2, r1)).ToString("000")
                            sSql = sSql & "," & "00"
                            sSql = sSql & ",'" & ychkkey.Replace("'", "''") & "'"
                            sSql = sSql & "," & CStr(Val(JISYFDW2(78, r1)) / 100000000)   'J0151
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r0(20)))          'J1501 保険者数
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r0(21)))          'J1502 1号被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r0(22)))          'J1503 2号被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r0(23)))          'J1504 日雇特例被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r0(24)))          'J1505 日雇特例被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r0(25)))          'J1506 受給権者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r0(26)))          'J1508 年齢到達
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r0(27)))          'J1509 資格喪失
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r4(20)))          'J2501 保険者数
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r4(21)))          'J2502 1号被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r4(22)))          'J2503 2号被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r4(23)))          'J2504 日雇特例被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r4(24)))          'J2505 日雇特例被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r4(25)))          'J2506 受給権者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r4(26)))          'J2508 年齢到達
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r4(27)))          'J2509 資格喪失
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r6(18)))          'J3501 保険者数
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r6(19)))          'J3502 1号被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r6(20)))          'J3503 2号被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r6(21)))          'J3504 日雇特例被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r6(22)))          'J3505 日雇特例被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r6(23)))          'J3508 年齢到達
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r6(24)))          'J3509 資格喪失
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r8(18)))          'J4501 保険者数
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r8(19)))          'J4502 1号被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r8(20)))          'J4503 2号被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r8(21)))          'J4504 日雇特例被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r8(22)))          'J4505 日雇特例被保険者
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r8(23)))          'J4508 年齢到達
                            sSql = sSql & "," & CStr(Val(dtJISYFDW__r8(24)))          'J4509 資格喪失
                            sSql = sSql & "," & "0"
                            sSql = sSql & ", '" & Date.Today & "'"
                            sSql = sSql & ")"

                            ' The INSERT's result is not checked, so a failure shows only as an
                            ' exception.
                            dbj.ExecuteSql5(sSql)

                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any error, from parsing a date to a failed statement, is rethrown with the method
            ' name in front of the message and the original error as the inner exception.
            ' Statements already run for earlier columns are not undone here.
            Throw New Exception("DJIY07035F13 " & ex.Message, ex)
        End Try

        ' True is returned even when no column matched the form, record, year range or SEL check.
        xret = True
        Return xret

    End Function

End Class
