' Copies selected entries of the work array JISYFDW2 into table JISY08F22E, one row per qualifying
' entry. DJIY07024F13 scans JISYFDW2 entry by entry and keeps those marked Y07024F with record
' type 01 whose year falls in the given range and whose HCD passes ワーク有 against 保険者マスタ. For each
' kept entry it fetches the matching 02, 04, 06 and 08 records through ワーク参照1. It then writes one
' row with an UPDATE keyed on CHKKEY, followed by an INSERT of the same values when the UPDATE
' returns zero or below. JISYFDW2 must be filled before the call, or the method returns False.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Public two-dimensional string table; this method refers to it only by the name "保険者マスタ"
    ''' passed to ワーク有 and never indexes it directly.
    ''' </summary>
    Public 保険者マスタ(,) As String

    ''' <summary>
    ''' Returns True once the scan ends normally, even when no entry qualified, and False only when
    ''' JISYFDW2 is Nothing. The date produced for each entry is compared with g開始年度 and g終了年度 as
    ''' text, so both bounds must use the same date format.
    ''' </summary>
    Public Function DJIY07024F13(
                        ByVal g開始年度 As String,
                        ByVal g終了年度 As String,
                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        DJIY07024F13 = False

#If DEBUG Then
#Else
        ' Only release builds catch failures here; DEBUG builds let an exception surface unwrapped
        ' from the point where it was raised.
        Try
#End If

            Dim sSQL As String
            Dim sYMD As String
            Dim sDATE As String
            Dim ssTCD As String
            Dim ssHCD As String
            Dim sCHKKEY As String
            Dim s02Array() As String
            Dim s04Array() As String
            Dim s06Array() As String
            Dim s08Array() As String

            If JISYFDW2 Is Nothing Then
                DJIY07024F13 = False
                Exit Function
            End If

            sSQL = ""

            ' Dimension 1 indexes entries and dimension 0 indexes fields: slot 0 is the year, 1 is
            ' TCD, 2 is HCD, 3 is the record type and 7 is the form name.
            For iCntA As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first entry with a blank or Nothing year ends the scan, so entries after
                ' such a gap are never read.
                If JISYFDW2(0, iCntA) Is Nothing _
                    OrElse JISYFDW2(0, iCntA) = "" Then
                    Exit For
                End If

                ' The year field is an offset from 2000, so "18" gives "20180101". Val returns 0
                ' for non-numeric text, which turns such a field into 2000.
                sYMD = (Val(JISYFDW2(0, iCntA)) + 2000).ToString("0000") & "0101"
                ' VB's Date-to-String conversion follows the current culture and omits a midnight
                ' time. This string is both the value tested against the range and the value
                ' stored in NENDO.
                sDATE = CType(DateTime.Parse(sYMD.Substring(0, 4) & "/" & sYMD.Substring(4, 2) & "/" & sYMD.Substring(6, 2)), String)

                ' Only type 01 records of form Y07024F start an output row; the type 02, 04, 06
                ' and 08 records with the same year, TCD and HCD are fetched below. The range test
                ' is a string comparison and includes both ends.
                If JISYFDW2(7, iCntA) = "Y07024F" And JISYFDW2(3, iCntA) = "01" _
                    And sDATE >= g開始年度 And sDATE <= g終了年度 Then

                    ' The stored TCD comes from the parameter, while the entry's own slot 1 is
                    ' used only in the lookup filters below.
                    ssTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ssHCD = "00"

                    ' For example, 2018, TCD "13" and HCD "123" give "20180000001312300". The
                    ' insurer code goes into the key as three digits, so "5" and "005" give the same
                    ' key.
                    sCHKKEY = (DateTime.Parse(sDATE).ToString("yyyy") & "000000" & ssTCD & Val(JISYFDW2(2, iCntA)).ToString("000") & Integer.Parse(ssHCD).ToString("00")).Replace("'", "''")

                    ' An entry whose HCD fails this ワーク有 check against 保険者マスタ with SEL=1 is
                    ' skipped and nothing is written for it.
                    If ワーク有(JISYFDW2(2, iCntA), "保険者マスタ", "HCD", "SEL=1") Then

                        ' Each lookup filters JISYFDW2 by record type, year, TCD and HCD, passing
                        ' iCntA + 1 as its last argument. Fixed indexes are read from the results:
                        ' 20 to 27 for 02 and 04, and 18 to 24 for 06 and 08. Each returned array
                        ' must therefore be long enough.
                        s02Array = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07024F AND REC=02 AND NENDO=" & JISYFDW2(0, iCntA) & " AND TCD=" & JISYFDW2(1, iCntA) & " AND HCD=" & JISYFDW2(2, iCntA), iCntA + 1)
                        s04Array = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07024F AND REC=04 AND NENDO=" & JISYFDW2(0, iCntA) & " AND TCD=" & JISYFDW2(1, iCntA) & " AND HCD=" & JISYFDW2(2, iCntA), iCntA + 1)
                        s06Array = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07024F AND REC=06 AND NENDO=" & JISYFDW2(0, iCntA) & " AND TCD=" & JISYFDW2(1, iCntA) & " AND HCD=" & JISYFDW2(2, iCntA), iCntA + 1)
                        s08Array = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07024F AND REC=08 AND NENDO=" & JISYFDW2(0, iCntA) & " AND TCD=" & JISYFDW2(1, iCntA) & " AND HCD=" & JISYFDW2(2, iCntA), iCntA + 1)

                        ' The UPDATE matches on CHKKEY alone and overwrites every listed column,
                        ' including NENDO, TCD, HCD and CDATE.
                        sSQL = ""
                        sSQL = sSQL & "UPDATE JISY08F22E"

                        sSQL = sSQL & "   SET "

                        sSQL = sSQL & "NENDO = '" & sDATE & "'"
                        sSQL = sSQL & ",TUKI = null"
                        sSQL = sSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is written unquoted, so a code "5" reaches the SQL as the numeric
                        ' literal 005.
                        sSQL = sSQL & ",HCD = " & Val(JISYFDW2(2, iCntA)).ToString("000")
                        sSQL = sSQL & ",DIV = 00"
                        sSQL = sSQL & ",CHKKEY = '" & sCHKKEY & "'"

                        ' Slot 78 is divided by 100000000, so "250000000" is stored as 2.5.
                        ' Concatenating the Double uses the current culture's number format.
                        sSQL = sSQL & ",J0151 = " & Val(JISYFDW2(78, iCntA)) / 100000000
                        sSQL = sSQL & ",J1501 = " & Val(s02Array(20))
                        sSQL = sSQL & ",J1502 = " & Val(s02Array(21))
                        sSQL = sSQL & ",J1503 = " & Val(s02Array(22))
                        sSQL = sSQL & ",J1504 = " & Val(s02Array(23))
                        sSQL = sSQL & ",J1505 = " & Val(s02Array(24))
                        sSQL = sSQL & ",J1506 = " & Val(s02Array(25))
                        sSQL = sSQL & ",J1508 = " & Val(s02Array(26))
                        sSQL = sSQL & ",J1509 = " & Val(s02Array(27))
                        sSQL = sSQL & ",J2501 = " & Val(s04Array(20))
                        sSQL = sSQL & ",J2502 = " & Val(s04Array(21))
                        sSQL = sSQL & ",J2503 = " & Val(s04Array(22))
                        sSQL = sSQL & ",J2504 = " & Val(s04Array(23))
                        sSQL = sSQL & ",J2505 = " & Val(s04Array(24))
                        sSQL = sSQL & ",J2506 = " & Val(s04Array(25))
                        sSQL = sSQL & ",J2508 = " & Val(s04Array(26))
                        sSQL = sSQL & ",J2509 = " & Val(s04Array(27))
                        ' The 06 and 08 records supply seven values each, because there is no
                        ' J3506 or J4506 column.
                        sSQL = sSQL & ",J3501 = " & Val(s06Array(18))
                        sSQL = sSQL & ",J3502 = " & Val(s06Array(19))
                        sSQL = sSQL & ",J3503 = " & Val(s06Array(20))
                        sSQL = sSQL & ",J3504 = " & Val(s06Array(21))
                        sSQL = sSQL & ",J3505 = " & Val(s06Array(22))
                        sSQL = sSQL & ",J3508 = " & Val(s06Array(23))
                        sSQL = sSQL & ",J3509 = " & Val(s06Array(24))
                        sSQL = sSQL & ",J4501 = " & Val(s08Array(18))
                        sSQL = sSQL & ",J4502 = " & Val(s08Array(19))
                        sSQL = sSQL & ",J4503 = " & Val(s08Array(20))
                        sSQL = sSQL & ",J4504 = " & Val(s08Array(21))
                        sSQL = sSQL & ",J4505 = " & Val(s08Array(22))
                        sSQL = sSQL & ",J4508 = " & Val(s08Array(23))
                        sSQL = sSQL & ",J4509 = " & Val(s08Array(24))

                        sSQL = sSQL & ",SEL = 0"
                        ' CDATE is today's date as a culture-formatted string, the same conversion
                        ' used for NENDO.
                        sSQL = sSQL & ",CDATE = '" & CType(DateTime.Today, String) & "'"

                        sSQL = sSQL & " WHERE "
                        sSQL = sSQL & "CHKKEY = '" & sCHKKEY & "'"

                        ' When ExecuteSql5 returns zero or below for the UPDATE, the same values
                        ' are inserted as a new row.
                        If dbj.ExecuteSql5(sSQL) <= 0 Then

                            sSQL = ""
                            ' The column list here and the Values list below must stay in the same
                            ' order. Each J column must pair with the array slot the UPDATE above
                            ' uses for it.
                            sSQL = sSQL & "Insert Into JISY08F22E"
                            sSQL = sSQL & "  ("
                            sSQL = sSQL & "NENDO"
                            sSQL = sSQL & ",TUKI"
                            sSQL = sSQL & ",TCD"
                            sSQL = sSQL & ",HCD"
                            sSQL = sSQL & ",DIV"
                            sSQL = sSQL & ",CHKKEY"
                            sSQL = sSQL & ",J0151"
                            sSQL = sSQL & ",J1501"
                            sSQL = sSQL & ",J1502"
                            sSQL = sSQL & ",J1503"
                            sSQL = sSQL & ",J1504"
                            sSQL = sSQL & ",J1505"
                            sSQL = sSQL & ",J1506"
                            sSQL = sSQL & ",J1508"
                            sSQL = sSQL & ",J1509"
                            sSQL = sSQL & ",J2501"
                            sSQL = sSQL & ",J2502"
                            sSQL = sSQL & ",J2503"
                            sSQL = sSQL & ",J2504"
                            sSQL = sSQL & ",J2505"
                            sSQL = sSQL & ",J2506"
                            sSQL = sSQL & ",J2508"
                            sSQL = sSQL & ",J2509"
                            sSQL = sSQL & ",J3501"
                            sSQL = sSQL & ",J3502"
                            sSQL = sSQL & ",J3503"
                            sSQL = sSQL & ",J3504"
                            sSQL = sSQL & ",J3505"
                            sSQL = sSQL & ",J3508"
                            sSQL = sSQL & ",J3509"
                            sSQL = sSQL & ",J4501"
                            sSQL = sSQL & ",J4502"
                            sSQL = sSQL & ",J4503"
                            sSQL = sSQL & ",J4504"
                            sSQL = sSQL & ",J4505"
                            sSQL = sSQL & ",J4508"
                            sSQL = sSQL & ",J4509"
                            sSQL = sSQL & ",SEL"
                            sSQL = sSQL & ",CDATE"
                            sSQL = sSQL & ") Values  ("
                            sSQL = sSQL & " '" & sDATE & "'"
                            sSQL = sSQL & ", null"
                            sSQL = sSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sSQL = sSQL & "," & Val(JISYFDW2(2, iCntA)).ToString("000")
                            sSQL = sSQL & "," & "00"
                            sSQL = sSQL & ",'" & sCHKKEY & "'"
                            sSQL = sSQL & "," & Val(JISYFDW2(78, iCntA)) / 100000000
                            sSQL = sSQL & "," & Val(s02Array(20))
                            sSQL = sSQL & "," & Val(s02Array(21))
                            sSQL = sSQL & "," & Val(s02Array(22))
                            sSQL = sSQL & "," & Val(s02Array(23))
                            sSQL = sSQL & "," & Val(s02Array(24))
                            sSQL = sSQL & "," & Val(s02Array(25))
                            sSQL = sSQL & "," & Val(s02Array(26))
                            sSQL = sSQL & "," & Val(s02Array(27))
                            sSQL = sSQL & "," & Val(s04Array(20))
                            sSQL = sSQL & "," & Val(s04Array(21))
                            sSQL = sSQL & "," & Val(s04Array(22))
                            sSQL = sSQL & "," & Val(s04Array(23))
                            sSQL = sSQL & "," & Val(s04Array(24))
                            sSQL = sSQL & "," & Val(s04Array(25))
                            sSQL = sSQL & "," & Val(s04Array(26))
                            sSQL = sSQL & "," & Val(s04Array(27))
                            sSQL = sSQL & "," & Val(s06Array(18))
                            sSQL = sSQL & "," & Val(s06Array(19))
                            sSQL = sSQL & "," & Val(s06Array(20))
                            sSQL = sSQL & "," & Val(s06Array(21))
                            sSQL = sSQL & "," & Val(s06Array(22))
                            sSQL = sSQL & "," & Val(s06Array(23))
                            sSQL = sSQL & "," & Val(s06Array(24))
                            sSQL = sSQL & "," & Val(s08Array(18))
                            sSQL = sSQL & "," & Val(s08Array(19))
                            sSQL = sSQL & "," & Val(s08Array(20))
                            sSQL = sSQL & "," & Val(s08Array(21))
                            sSQL = sSQL & "," & Val(s08Array(22))
                            sSQL = sSQL & "," & Val(s08Array(23))
                            sSQL = sSQL & "," & Val(s08Array(24))
                            sSQL = sSQL & "," & "0"
                            sSQL = sSQL & ", '" & CType(DateTime.Today, String) & "'"
                            sSQL = sSQL & ")"

                            ' The INSERT's return value is not checked, so the loop goes on to the
                            ' next entry whatever it reports.
                            dbj.ExecuteSql5(sSQL)
                        End If

                    End If

                End If

            Next

#If DEBUG Then
#Else
        Catch ex As Exception
            ' The method name is added to the front of the message, and the original exception is
            ' kept as InnerException.
            Throw New Exception("DJIY07024F13 " & ex.Message, ex)
        End Try
#End If

        ' Reached only when the loop finishes without an exception.
        DJIY07024F13 = True

    End Function

End Class
