' Copies the Y07046F records held in the JISYFDW2 work array into table JISY08F42B, for years
' inside a given range and under one prefecture number. It walks the array one column (record) at
' a time and keeps REC 01 columns whose year falls in range and whose insurer code ワーク有 accepts.
' For each such column it collects the REC 02, 04, 06 and 08 data through ワーク参照1. It then sends an
' UPDATE keyed on CHKKEY, and an INSERT when the UPDATE reports no rows. JISYFDW2 must be filled
' before the call; the database access object dbj is shared class state.
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web

Partial Public Class FPDCLASSjH30


    Public Function DJIY07046F13(ByVal g開始年度 As String,
                         ByVal g終了年度 As String,
                         ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The method returns False only when JISYFDW2 is Nothing. Every caught failure is
        ' rethrown, so a completed run returns True.
        DJIY07046F13 = False
        Try
            If JISYFDW2 Is Nothing Then Return False

            Dim S As String = ""
            Dim TmpB As String
            Dim TmpSENNENDO As String
            Dim TmpC As String
            Dim TmpCHKKEY As String
            Dim TmpDIV As String
            Dim TmpD As String() : Dim TmpE As String()
            Dim TmpF As String() : Dim TmpG As String()

            ' The second dimension indexes records and the first indexes fields. The loop stops at
            ' the first column whose year field is Nothing or empty, so no later columns are read.
            For i = 0 To JISYFDW2.GetLength(1) - 1
                If JISYFDW2(0, i) Is Nothing _
                OrElse JISYFDW2(0, i) = "" Then Exit For
                ' Row 0 holds a two-digit year offset. For example, "18" gives 18 + 2000 = 2018,
                ' then "20180101", which is parsed as 2018/01/01. TmpSENNENDO holds that date's
                ' string form.
                TmpB = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                TmpSENNENDO = Date.Parse(TmpB.Substring(0, 4) & "/" & TmpB.Substring(4, 2) & "/" & TmpB.Substring(6, 2))
                ' The year bounds are compared as strings against the date text. They must use the
                ' same date format, or the range test will not order correctly.
                If JISYFDW2(7, i) = "Y07046F" _
                    And JISYFDW2(3, i) = "01" _
                    And TmpSENNENDO >= g開始年度 _
                    And TmpSENNENDO <= g終了年度 Then
                    ' The prefecture number is used unpadded in the key, so "9" and "09" give
                    ' different CHKKEY values. In the TCD column it is written through Val, where
                    ' both give 9.
                    TmpC = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    TmpDIV = "00"
                    ' For example, 2018, "13" and "001" give "20180000001300100". The UPDATE match
                    ' and the INSERT both use it, so its format must not change. The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    TmpCHKKEY = Date.Parse(TmpSENNENDO).ToString("yyyy") & "000000" &
                                TmpC & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(TmpDIV).ToString("00")

                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                        ' The four lookups use the same year, prefecture code and insurer code as
                        ' the current column and differ only in REC (02, 04, 06, 08). Each passes
                        ' i + 1, the index of the next column.
                        TmpD = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07046F AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        TmpE = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07046F AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        TmpF = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07046F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        TmpG = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07046F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        S = ""
                        S &= "UPDATE JISY08F42B"
                        S &= "   SET "
                        S &= "NENDO = '" & TmpSENNENDO & "'"
                        S &= ",TUKI = null"
                        S &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        S &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        S &= ",DIV = 00"
                        S &= ",CHKKEY = '" & TmpCHKKEY.Replace("'", "''") & "'"

                        ' The raw value is scaled down by 10^8. For example, 123456789 is stored
                        ' as 1.23456789.
                        S &= ",J0151 = " & Val(JISYFDW2(78, i)) / 10 ^ 8

                        ' REC 02 fields 20 to 27 map to J1501 to J1506 and then J1508 and J1509,
                        ' so no J1507 is written. REC 04 fields 20 to 27 map the same way onto
                        ' J25xx.
                        S &= ",J1501 = " & Val(TmpD(20))
                        S &= ",J1502 = " & Val(TmpD(21))
                        S &= ",J1503 = " & Val(TmpD(22))
                        S &= ",J1504 = " & Val(TmpD(23))
                        S &= ",J1505 = " & Val(TmpD(24))
                        S &= ",J1506 = " & Val(TmpD(25))

                        S &= ",J1508 = " & Val(TmpD(26))
                        S &= ",J1509 = " & Val(TmpD(27))

                        S &= ",J2501 = " & Val(TmpE(20))
                        S &= ",J2502 = " & Val(TmpE(21))
                        S &= ",J2503 = " & Val(TmpE(22))
                        S &= ",J2504 = " & Val(TmpE(23))
                        S &= ",J2505 = " & Val(TmpE(24))
                        S &= ",J2506 = " & Val(TmpE(25))
                        S &= ",J2508 = " & Val(TmpE(26))
                        S &= ",J2509 = " & Val(TmpE(27))

                        ' REC 06 and REC 08 rows are read from field 18, not 20, and only seven
                        ' fields are taken: 18 to 22 go to xx501 to xx505, and 23 and 24 go to
                        ' xx508 and xx509.
                        S &= ",J3501 = " & Val(TmpF(18))
                        S &= ",J3502 = " & Val(TmpF(19))
                        S &= ",J3503 = " & Val(TmpF(20))
                        S &= ",J3504 = " & Val(TmpF(21))
                        S &= ",J3505 = " & Val(TmpF(22))
                        S &= ",J3508 = " & Val(TmpF(23))
                        S &= ",J3509 = " & Val(TmpF(24))

                        S &= ",J4501 = " & Val(TmpG(18))
                        S &= ",J4502 = " & Val(TmpG(19))
                        S &= ",J4503 = " & Val(TmpG(20))
                        S &= ",J4504 = " & Val(TmpG(21))
                        S &= ",J4505 = " & Val(TmpG(22))
                        S &= ",J4508 = " & Val(TmpG(23))
                        S &= ",J4509 = " & Val(TmpG(24))

                        ' Each written row gets SEL 0 and today's date in CDATE, whether it is
                        ' updated or inserted.
                        S &= ",SEL = 0"
                        S &= ",CDATE = '" & Date.Today & "'"
                        S &= " WHERE "
                        S &= "CHKKEY = '" & TmpCHKKEY.Replace("'", "''") & "'"

                        ' When the UPDATE's result converts to zero or less, the same values are
                        ' inserted instead. UPDATE followed by INSERT acts as an upsert on CHKKEY,
                        ' so running again over the same years overwrites rows rather than
                        ' duplicating them.
                        If CInt(dbj.ExecuteSql5(S)) <= 0 Then
                            S = ""

                            ' This column list and the value list that follows must stay in the
                            ' same order and have the same count. Each value lines up by position
                            ' with the SET clause of the UPDATE above.
                            S &= "Insert Into JISY08F42B"
                            S &= "  ("
                            S &= "NENDO"
                            S &= ",TUKI"
                            S &= ",TCD"
                            S &= ",HCD"
                            S &= ",DIV"
                            S &= ",CHKKEY"

                            S &= ",J0151"

                            S &= ",J1501"
                            S &= ",J1502"
                            S &= ",J1503"
                            S &= ",J1504"
                            S &= ",J1505"
                            S &= ",J1506"

                            S &= ",J1508"
                            S &= ",J1509"

                            S &= ",J2501"
                            S &= ",J2502"
                            S &= ",J2503"
                            S &= ",J2504"
                            S &= ",J2505"
                            S &= ",J2506"
                            S &= ",J2508"
                            S &= ",J2509"

                            S &= ",J3501"
                            S &= ",J3502"
                            S &= ",J3503"
                            S &= ",J3504"
                            S &= ",J3505"
                            S &= ",J3508"
                            S &= ",J3509"

                            S &= ",J4501"
                            S &= ",J4502"
                            S &= ",J4503"
                            S &= ",J4504"
                            S &= ",J4505"
                            S &= ",J4508"
                            S &= ",J4509"

                            S &= ",SEL"
                            S &= ",CDATE"

                            S &= ") Values  ("
                            ' The values repeat the UPDATE's: the date text as NENDO, a null TUKI,
                            ' the numeric prefecture number, the three-digit insurer code and the
                            ' quoted CHKKEY.
                            S &= " '" & TmpSENNENDO & "'"
                            S &= ", null"
                            S &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            S &= "," & Val(JISYFDW2(2, i)).ToString("000")
                            S &= "," & "00"
                            S &= ",'" & TmpCHKKEY.Replace("'", "''") & "'"

                            S &= "," & Val(JISYFDW2(78, i)) / 10 ^ 8

                            S &= "," & Val(TmpD(20))
                            S &= "," & Val(TmpD(21))
                            S &= "," & Val(TmpD(22))
                            S &= "," & Val(TmpD(23))
                            S &= "," & Val(TmpD(24))
                            S &= "," & Val(TmpD(25))

                            S &= "," & Val(TmpD(26))
                            S &= "," & Val(TmpD(27))

                            S &= "," & Val(TmpE(20))
                            S &= "," & Val(TmpE(21))
                            S &= "," & Val(TmpE(22))
                            S &= "," & Val(TmpE(23))
                            S &= "," & Val(TmpE(24))
                            S &= "," & Val(TmpE(25))
                            S &= "," & Val(TmpE(26))
                            S &= "," & Val(TmpE(27))

                            S &= "," & Val(TmpF(18))
                            S &= "," & Val(TmpF(19))
                            S &= "," & Val(TmpF(20))
                            S &= "," & Val(TmpF(21))
                            S &= "," & Val(TmpF(22))
                            S &= "," & Val(TmpF(23))
                            S &= "," & Val(TmpF(24))

                            S &= "," & Val(TmpG(18))
                            S &= "," & Val(TmpG(19))
                            S &= "," & Val(TmpG(20))
                            S &= "," & Val(TmpG(21))
                            S &= "," & Val(TmpG(22))
                            S &= "," & Val(TmpG(23))
                            S &= "," & Val(TmpG(24))

                            S &= "," & "0"
                            S &= ", '" & Date.Today & "'"
                            S &= ")"

                            If CInt(dbj.ExecuteSql5(S)) <= 0 Then
                            End If
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Every exception is wrapped with the method name in front of its message, and the
            ' original is kept as the inner exception. Callers see a failure as an exception, not
            ' as a False result.
            Throw New Exception("DJIY07046F13 " & ex.Message, ex)
        End Try

        ' True is returned even when no column matched the filters and nothing was written.
        Return True

    End Function

End Class
