' Copies Y07033F records that have REC "01" from the two-dimensional work array JISYFDW2 into
' table JISY08F32C, one row per matching record. For each record whose year falls in the requested
' range and whose insurer code passes a ワーク有 check, it pulls the REC 02, 04, 06 and 08 records
' that share its year, TCD and HCD. It then builds one SQL statement from their fields. It first
' tries an UPDATE keyed on CHKKEY and falls back to an INSERT with the same values when no row was
' changed, so a rerun overwrites rather than duplicates.
Option Strict Off
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing and True otherwise, including when no record
    ''' matches. Any failure is rethrown with the method name prepended. g開始年度 and g終了年度 are
    ''' compared as text against NENDO, so they must be in the same text form that a Date converted
    ''' to String gives in the current culture.
    ''' </summary>
    Public Function DJIY07033F13(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim J As Integer
        Dim wrk0 As String = ""
        Dim NENDO As String
        Dim TUKI As String
        Dim TCD As String
        Dim HCD As String
        Dim DIV As String
        Dim CHKKEY As String
        Dim CNT As Integer

        ' Field arrays of the REC 02, 04, 06 and 08 records that belong to the current REC 01
        ' record.
        Dim wJISYFDW210 As String()
        Dim wJISYFDW212 As String()
        Dim wJISYFDW214 As String()
        Dim wJISYFDW216 As String()
        Try
            If JISYFDW2 Is Nothing Then
                Return False
            End If
            ' The first index of JISYFDW2 is the field and the second is the record. The loop
            ' stops at the first record whose year field is empty or Nothing, so records after
            ' such a gap are never read.
            For J = 0 To JISYFDW2.GetLength(1) - 1
                If JISYFDW2(0, J) Is Nothing OrElse JISYFDW2(0, J) = "" Then
                    Exit For
                End If

                Dim WW As String
                ' The stored year has two digits, so "18" becomes 2018 and WW becomes "20180101".
                WW = (Val(JISYFDW2(0, J)) + 2000).ToString("0000") & "0101"
                ' The parsed Date is stored in a String through Option Strict Off, so NENDO holds
                ' the date text in the current culture's format, not a bare year.
                NENDO = Date.Parse(WW.Substring(0, 4) + "/" + WW.Substring(4, 2) + "/" + WW.Substring(6, 2))

                ' Only REC "01" records of form Y07033F start a row, and the other REC values are
                ' reached through the lookups below. Both range bounds are inclusive.
                If JISYFDW2(7, J) = "Y07033F" And JISYFDW2(3, J) = "01" And NENDO >= g開始年度 And NENDO <= g終了年度 Then
                    ''INSERTする

                    TUKI = Nothing
                    ' TCD comes from the caller's prefecture parameter, not from the record's own
                    ' field 1. Field 1 is used only to match the companion records.
                    TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    HCD = JISYFDW2(2, J)
                    DIV = "00"
                    ' With year 2018, TCD "13", HCD "001" and DIV "00", the key is "2018" & "000000"
                    ' & "13" & "001" & "00". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    CHKKEY = Date.Parse(NENDO).ToString("yyyy") & "000000" & TCD & Val(JISYFDW2(2, J)).ToString("000") & Integer.Parse(DIV).ToString("00")

                    ' A record whose insurer code fails this check is skipped without writing
                    ' anything.
                    If ワーク有(JISYFDW2(2, J), "保険者マスタ", "HCD", "SEL=1") Then

                        ' Each lookup filters on the same year, TCD and HCD as the current record
                        ' and passes J + 1 as an extra argument. The returned arrays are indexed
                        ' directly below, so each must hold at least 28 elements for REC 02 and 04
                        ' and 25 for REC 06 and 08.
                        wJISYFDW210 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07033F AND REC=02 AND NENDO=" & JISYFDW2(0, J) & " AND TCD=" & JISYFDW2(1, J) & " AND HCD=" & JISYFDW2(2, J), J + 1)
                        wJISYFDW212 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07033F AND REC=04 AND NENDO=" & JISYFDW2(0, J) & " AND TCD=" & JISYFDW2(1, J) & " AND HCD=" & JISYFDW2(2, J), J + 1)
                        wJISYFDW214 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07033F AND REC=06 AND NENDO=" & JISYFDW2(0, J) & " AND TCD=" & JISYFDW2(1, J) & " AND HCD=" & JISYFDW2(2, J), J + 1)
                        wJISYFDW216 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07033F AND REC=08 AND NENDO=" & JISYFDW2(0, J) & " AND TCD=" & JISYFDW2(1, J) & " AND HCD=" & JISYFDW2(2, J), J + 1)

                        ' The UPDATE rewrites every column, including the key parts, for the row
                        ' whose CHKKEY matches. The INSERT below must list the same columns in the
                        ' same order.
                        wrk0 = ""
                        wrk0 = wrk0 & "UPDATE JISY08F32C"
                        wrk0 = wrk0 & "   SET "

                        wrk0 = wrk0 & "NENDO = '" & NENDO & "'"
                        wrk0 = wrk0 & ",TUKI = " & "null"
                        ' Val drops leading zeros, so a parameter of "01" is written as 1 while
                        ' CHKKEY keeps "01".
                        wrk0 = wrk0 & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' The three-digit code is written unquoted, for example 005.
                        wrk0 = wrk0 & ",HCD = " & Val(JISYFDW2(2, J)).ToString("000")
                        wrk0 = wrk0 & ",DIV = " & "00"
                        wrk0 = wrk0 & ",CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"
                        ' Field 78 is scaled down by 100000000, so "250000000" is stored as 2.5.
                        wrk0 = wrk0 & ",J0151 = " & Val(JISYFDW2(78, J)) / 100000000

                        ' REC 02 and REC 04 supply fields 20 to 27 for eight columns each, and
                        ' there is no column ending in 07.
                        wrk0 = wrk0 & ",J1501 = " & Val(wJISYFDW210(20))
                        wrk0 = wrk0 & ",J1502 = " & Val(wJISYFDW210(21))
                        wrk0 = wrk0 & ",J1503 = " & Val(wJISYFDW210(22))
                        wrk0 = wrk0 & ",J1504 = " & Val(wJISYFDW210(23))
                        wrk0 = wrk0 & ",J1505 = " & Val(wJISYFDW210(24))
                        wrk0 = wrk0 & ",J1506 = " & Val(wJISYFDW210(25))
                        wrk0 = wrk0 & ",J1508 = " & Val(wJISYFDW210(26))
                        wrk0 = wrk0 & ",J1509 = " & Val(wJISYFDW210(27))
                        wrk0 = wrk0 & ",J2501 = " & Val(wJISYFDW212(20))
                        wrk0 = wrk0 & ",J2502 = " & Val(wJISYFDW212(21))
                        wrk0 = wrk0 & ",J2503 = " & Val(wJISYFDW212(22))
                        wrk0 = wrk0 & ",J2504 = " & Val(wJISYFDW212(23))
                        wrk0 = wrk0 & ",J2505 = " & Val(wJISYFDW212(24))
                        wrk0 = wrk0 & ",J2506 = " & Val(wJISYFDW212(25))
                        wrk0 = wrk0 & ",J2508 = " & Val(wJISYFDW212(26))
                        wrk0 = wrk0 & ",J2509 = " & Val(wJISYFDW212(27))
                        ' REC 06 and REC 08 supply fields 18 to 24 for seven columns each, and
                        ' there are no columns ending in 06 or 07.
                        wrk0 = wrk0 & ",J3501 = " & Val(wJISYFDW214(18))
                        wrk0 = wrk0 & ",J3502 = " & Val(wJISYFDW214(19))
                        wrk0 = wrk0 & ",J3503 = " & Val(wJISYFDW214(20))
                        wrk0 = wrk0 & ",J3504 = " & Val(wJISYFDW214(21))
                        wrk0 = wrk0 & ",J3505 = " & Val(wJISYFDW214(22))
                        wrk0 = wrk0 & ",J3508 = " & Val(wJISYFDW214(23))
                        wrk0 = wrk0 & ",J3509 = " & Val(wJISYFDW214(24))
                        wrk0 = wrk0 & ",J4501 = " & Val(wJISYFDW216(18))
                        wrk0 = wrk0 & ",J4502 = " & Val(wJISYFDW216(19))
                        wrk0 = wrk0 & ",J4503 = " & Val(wJISYFDW216(20))
                        wrk0 = wrk0 & ",J4504 = " & Val(wJISYFDW216(21))
                        wrk0 = wrk0 & ",J4505 = " & Val(wJISYFDW216(22))
                        wrk0 = wrk0 & ",J4508 = " & Val(wJISYFDW216(23))
                        wrk0 = wrk0 & ",J4509 = " & Val(wJISYFDW216(24))

                        ' SEL is reset to 0 on every write.
                        wrk0 = wrk0 & ",SEL = " & "0"
                        ' Today's date is written in its current-culture text form inside quotes.
                        wrk0 = wrk0 & ",CDATE = '" & Date.Today & "'"
                        wrk0 = wrk0 & " WHERE "
                        ' CHKKEY alone picks the row, so all records that give the same key write
                        ' to one row, and the last one processed wins.
                        wrk0 = wrk0 & "CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"

                        '●●●DBへの書き込み(UPDATE)
                        If CInt(dbj.ExecuteSql5(wrk0)) <= 0 Then

                            ' No row was changed by the UPDATE, so the same values are inserted as
                            ' a new row.
                            wrk0 = ""
                            wrk0 = wrk0 & "Insert Into JISY08F32C"
                            wrk0 = wrk0 & "  ("
                            wrk0 = wrk0 & "NENDO"
                            wrk0 = wrk0 & ",TUKI"
                            wrk0 = wrk0 & ",TCD"
                            wrk0 = wrk0 & ",HCD"
                            wrk0 = wrk0 & ",DIV"
                            wrk0 = wrk0 & ",CHKKEY"
                            wrk0 = wrk0 & ",J0151"
                            wrk0 = wrk0 & ",J1501"
                            wrk0 = wrk0 & ",J1502"
                            wrk0 = wrk0 & ",J1503"
                            wrk0 = wrk0 & ",J1504"
                            wrk0 = wrk0 & ",J1505"
                            wrk0 = wrk0 & ",J1506"
                            wrk0 = wrk0 & ",J1508"
                            wrk0 = wrk0 & ",J1509"
                            wrk0 = wrk0 & ",J2501"
                            wrk0 = wrk0 & ",J2502"
                            wrk0 = wrk0 & ",J2503"
                            wrk0 = wrk0 & ",J2504"
                            wrk0 = wrk0 & ",J2505"
                            wrk0 = wrk0 & ",J2506"
                            wrk0 = wrk0 & ",J2508"
                            wrk0 = wrk0 & ",J2509"
                            wrk0 = wrk0 & ",J3501"
                            wrk0 = wrk0 & ",J3502"
                            wrk0 = wrk0 & ",J3503"
                            wrk0 = wrk0 & ",J3504"
                            wrk0 = wrk0 & ",J3505"
                            wrk0 = wrk0 & ",J3508"
                            wrk0 = wrk0 & ",J3509"
                            wrk0 = wrk0 & ",J4501"
                            wrk0 = wrk0 & ",J4502"
                            wrk0 = wrk0 & ",J4503"
                            wrk0 = wrk0 & ",J4504"
                            wrk0 = wrk0 & ",J4505"
                            wrk0 = wrk0 & ",J4508"
                            wrk0 = wrk0 & ",J4509"
                            wrk0 = wrk0 & ",SEL"
                            wrk0 = wrk0 & ",CDATE"
                            wrk0 = wrk0 & ") Values  ("
                            wrk0 = wrk0 & " '" & NENDO & "'"
                            wrk0 = wrk0 & ", null"
                            wrk0 = wrk0 & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            wrk0 = wrk0 & "," & Val(JISYFDW2(2, J)).ToString("000")
                            wrk0 = wrk0 & "," & "00"
                            wrk0 = wrk0 & ",'" & CHKKEY.Replace("'", "''") & "'"
                            ' This uses the same scaling as J0151 in the UPDATE.
                            wrk0 = wrk0 & "," & Val(JISYFDW2(78, J)) / 100000000

                            wrk0 = wrk0 & "," & Val(wJISYFDW210(20))
                            wrk0 = wrk0 & "," & Val(wJISYFDW210(21))
                            wrk0 = wrk0 & "," & Val(wJISYFDW210(22))
                            wrk0 = wrk0 & "," & Val(wJISYFDW210(23))
                            wrk0 = wrk0 & "," & Val(wJISYFDW210(24))
                            wrk0 = wrk0 & "," & Val(wJISYFDW210(25))
                            wrk0 = wrk0 & "," & Val(wJISYFDW210(26))
                            wrk0 = wrk0 & "," & Val(wJISYFDW210(27))
                            wrk0 = wrk0 & "," & Val(wJISYFDW212(20))
                            wrk0 = wrk0 & "," & Val(wJISYFDW212(21))
                            wrk0 = wrk0 & "," & Val(wJISYFDW212(22))
                            wrk0 = wrk0 & "," & Val(wJISYFDW212(23))
                            wrk0 = wrk0 & "," & Val(wJISYFDW212(24))
                            wrk0 = wrk0 & "," & Val(wJISYFDW212(25))
                            wrk0 = wrk0 & "," & Val(wJISYFDW212(26))
                            wrk0 = wrk0 & "," & Val(wJISYFDW212(27))
                            wrk0 = wrk0 & "," & Val(wJISYFDW214(18))
                            wrk0 = wrk0 & "," & Val(wJISYFDW214(19))
                            wrk0 = wrk0 & "," & Val(wJISYFDW214(20))
                            wrk0 = wrk0 & "," & Val(wJISYFDW214(21))
                            wrk0 = wrk0 & "," & Val(wJISYFDW214(22))
                            wrk0 = wrk0 & "," & Val(wJISYFDW214(23))
                            wrk0 = wrk0 & "," & Val(wJISYFDW214(24))
                            wrk0 = wrk0 & "," & Val(wJISYFDW216(18))
                            wrk0 = wrk0 & "," & Val(wJISYFDW216(19))
                            wrk0 = wrk0 & "," & Val(wJISYFDW216(20))
                            wrk0 = wrk0 & "," & Val(wJISYFDW216(21))
                            wrk0 = wrk0 & "," & Val(wJISYFDW216(22))
                            wrk0 = wrk0 & "," & Val(wJISYFDW216(23))
                            wrk0 = wrk0 & "," & Val(wJISYFDW216(24))

                            ' SEL and CDATE are written in the same way as in the UPDATE.
                            wrk0 = wrk0 & "," & "0"
                            wrk0 = wrk0 & ", '" & Date.Today & "'"
                            wrk0 = wrk0 & ")"

                            '●●●DBへの書き込み(Insert)
                            CNT = dbj.ExecuteSql5(wrk0)

                        End If

                    End If

                End If
            Next
        Catch ex As Exception
            ' The original exception stays as the inner exception, and the method name is prefixed
            ' so the caller can tell where it failed.
            Throw New Exception("DJIY07033F13 " + ex.Message, ex)
        End Try

        ' Reached after the loop ends, whether or not any row was written.
        Return True

    End Function

End Class
