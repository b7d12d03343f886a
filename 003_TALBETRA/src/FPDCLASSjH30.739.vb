' Builds one fixed-width export record for each JISY09F21B row with DIV 23 that falls in a year
' range and a prefecture, optionally narrowed to one insurer, and appends it to the shared
' two-dimensional array JISYFDW while advancing the shared counter OUTCNT. For each main row it
' also reads the matching DIV 24 row of the same table and the matching JISY09F22B row, keyed by
' year, TCD and HCD. It then writes codes, padded text and signed 13-character amounts into fixed
' slots of the new record. Readers are released in Finally, and any error is rethrown with the
' method name in front of its message.
Imports System.Data.Odbc


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Start and end years are compared inclusively against NENDO with BETWEEN. The prefecture and
    ''' insurer numbers go through Val, and an empty insurer number selects every insurer of the
    ''' prefecture. Records already in JISYFDW are kept, and new ones go after index OUTCNT.
    ''' </summary>
    Public Function DJOY08021FZ04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim cmd1 As OdbcDataReader = Nothing
        Dim cmd2 As OdbcDataReader = Nothing
        Dim WW_Sql As String = ""
        Dim WW_SQLstr As String = ""

        ' NENDO, TCD and HCD appear twice in this select list under the same aliases. The reads
        ' below use those alias names, not column positions.
        WW_Sql = "Select "

        WW_Sql += " tb1.NENDO As tb1_NENDO"
        WW_Sql += ", tb1.TCD As tb1_TCD"
        WW_Sql += ", tb1.HCD As tb1_HCD"
        WW_Sql += ", tb1.J0001 As tb1_J0001"
        WW_Sql += ", tb1.J0011 As tb1_J0011"
        WW_Sql += ", tb1.J0012 As tb1_J0012"
        WW_Sql += ", tb1.J0013 As tb1_J0013"
        WW_Sql += ", tb1.J0014 As tb1_J0014"
        WW_Sql += ", tb1.J0015 As tb1_J0015"
        WW_Sql += ", tb1.J0016 As tb1_J0016"
        WW_Sql += ", tb1.J0017 As tb1_J0017"
        WW_Sql += ", tb1.J0018 As tb1_J0018"
        WW_Sql += ", tb1.J0019 As tb1_J0019"
        WW_Sql += ", tb1.NENDO  As tb1_NENDO "
        WW_Sql += ", tb1.TCD  As tb1_TCD "
        WW_Sql += ", tb1.HCD  As tb1_HCD "
        WW_Sql += " from JISY09F21B As tb1 "
        ' Both branches keep rows with DIV 23 whose HCD/TCD pair exists in 保険者マスタ, whose 報告マスタ
        ' J_FPD is 1, and whose HCD is not one of '901' through '914'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Quotes in the year strings are doubled before being embedded. The prefecture goes in
            ' unquoted through Val, so "07" becomes 7, and an empty or non-numeric value becomes
            ' 0.
            WW_Sql += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "   and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" & "  and " & "  tb1.DIV=23" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD" & "   and " & "  HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Adds an exact HCD match; "012" is sent as 12.
            WW_Sql += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "   and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" & "   and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "   and " & "  tb1.DIV=23" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD" & "   and " & "  HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        DJOY08021FZ04 = False

        Try
            ' cmd1 stays open for the whole loop, and the two detail queries per row run while it
            ' is still being read.
            cmd1 = dbj.ExecuteSql2(WW_Sql)

            If cmd1.HasRows = True Then
                While cmd1.Read

                    Dim W年度 As Date
                    W年度 = cmd1("tb1_NENDO")

                    WW_SQLstr = ""
                    ' The ten columns selected here fill W221(0) through W221(9) in order, so
                    ' W221(7) holds J0017.
                    WW_SQLstr = WW_SQLstr & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    WW_SQLstr = WW_SQLstr & " FROM JISY09F21B As t1"
                    ' NENDO is matched as text in yyyy/MM/dd form; for example, 1 April 2020
                    ' becomes '2020/04/01'. TCD and HCD are taken from the current main row
                    ' without quotes.
                    WW_SQLstr = WW_SQLstr & " WHERE " & " t1.NENDO='" & W年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & cmd1("tb1_TCD") & " AND t1.HCD=" & cmd1("tb1_HCD")
                    ' The DIV filter evaluates to 24, so this selects the companion row of the DIV
                    ' 23 row being processed.
                    WW_SQLstr = WW_SQLstr & " AND t1.DIV=1+23"
                    ' Disposing the previous reader before reassigning keeps only one detail
                    ' reader open next to cmd1.
                    If cmd2 IsNot Nothing Then cmd2.Dispose()
                    cmd2 = dbj.ExecuteSql2(WW_SQLstr)

                    ' Bounds of 10 give 11 slots (0 to 10); only slots 0 to 9 are filled from the
                    ' query.
                    Dim W221(10) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        W221(k) = "0"
                    Next
                    ' Only the first matching row is read; any further matches are ignored.
                    If cmd2.HasRows = True Then
                        cmd2.Read()
                        If Not IsDBNull(cmd2("t1_J0001")) Then
                            W221(0) = cmd2("t1_J0001")
                        End If
                        If Not IsDBNull(cmd2("t1_J0011")) Then
                            W221(1) = cmd2("t1_J0011")
                        End If
                        If Not IsDBNull(cmd2("t1_J0012")) Then
                            W221(2) = cmd2("t1_J0012")
                        End If
                        If Not IsDBNull(cmd2("t1_J0013")) Then
                            W221(3) = cmd2("t1_J0013")
                        End If
                        If Not IsDBNull(cmd2("t1_J0014")) Then
                            W221(4) = cmd2("t1_J0014")
                        End If
                        If Not IsDBNull(cmd2("t1_J0015")) Then
                            W221(5) = cmd2("t1_J0015")
                        End If
                        If Not IsDBNull(cmd2("t1_J0016")) Then
                            W221(6) = cmd2("t1_J0016")
                        End If
                        If Not IsDBNull(cmd2("t1_J0017")) Then
                            W221(7) = cmd2("t1_J0017")
                        End If
                        If Not IsDBNull(cmd2("t1_J0018")) Then
                            W221(8) = cmd2("t1_J0018")
                        End If
                        If Not IsDBNull(cmd2("t1_J0019")) Then
                            W221(9) = cmd2("t1_J0019")
                        End If
                    End If


                    WW_SQLstr = ""
                    ' J2507 is not selected, so W222(6) holds J2508 and W222(7) holds J2509.
                    ' Unlike the query above, this one has no DIV filter.
                    WW_SQLstr = WW_SQLstr & "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    WW_SQLstr = WW_SQLstr & " FROM JISY09F22B As t1"
                    WW_SQLstr = WW_SQLstr & " WHERE " & " t1.NENDO='" & W年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & cmd1("tb1_TCD") & " AND t1.HCD=" & cmd1("tb1_HCD")
                    ' The reader for the DIV 24 query is released here before it is replaced.
                    If cmd2 IsNot Nothing Then cmd2.Dispose()
                    cmd2 = dbj.ExecuteSql2(WW_SQLstr)

                    ' Slots 0 to 7 are seeded with "0" before any column is read.
                    Dim W222(8) As String
                    For k As Integer = 0 To 7
                        W222(k) = "0"
                    Next
                    If cmd2.HasRows = True Then
                        cmd2.Read()
                        If Not IsDBNull(cmd2("t1_J2501")) Then
                            W222(0) = cmd2("t1_J2501")
                        End If
                        If Not IsDBNull(cmd2("t1_J2502")) Then
                            W222(1) = cmd2("t1_J2502")
                        End If
                        If Not IsDBNull(cmd2("t1_J2503")) Then
                            W222(2) = cmd2("t1_J2503")
                        End If
                        If Not IsDBNull(cmd2("t1_J2504")) Then
                            W222(3) = cmd2("t1_J2504")
                        End If
                        If Not IsDBNull(cmd2("t1_J2505")) Then
                            W222(4) = cmd2("t1_J2505")
                        End If
                        If Not IsDBNull(cmd2("t1_J2506")) Then
                            W222(5) = cmd2("t1_J2506")
                        End If
                        If Not IsDBNull(cmd2("t1_J2508")) Then
                            W222(6) = cmd2("t1_J2508")
                        End If
                        If Not IsDBNull(cmd2("t1_J2509")) Then
                            W222(7) = cmd2("t1_J2509")
                        End If
                    End If

                    Dim W221C1 As String = W221(0)
                    Dim W221C2 As String = W221(1)
                    Dim W221C3 As String = W221(2)
                    Dim W221C4 As String = W221(3)
                    Dim W221C5 As String = W221(4)
                    Dim W221C6 As String = W221(5)
                    Dim W221C7 As String = W221(6)
                    Dim W221C8 As String = W221(7)
                    Dim W221C9 As String = W221(8)
                    Dim W221C10 As String = W221(9)
                    Dim W222C1 As String = W222(0)
                    Dim W222C2 As String = W222(1)
                    Dim W222C3 As String = W222(2)
                    Dim W222C4 As String = W222(3)
                    Dim W222C5 As String = W222(4)
                    Dim W222C6 As String = W222(5)
                    Dim W222C7 As String = W222(6)
                    Dim W222C8 As String = W222(7)
                    '-------------------------------------------------------------
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, so every ReDim of JISYFDW
                    ' must keep 200 as its first bound. OUTCNT is incremented first, so each
                    ' record lands at the new last index.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO; for example, 2020/04/01 gives "20".
                    JISYFDW(0, OUTCNT) = Date.Parse(cmd1("tb1_NENDO")).ToString("yy")
                    ' Zero-padded codes: TCD 7 gives "07", and HCD 12 gives "012". Wider values
                    ' are not cut.
                    JISYFDW(1, OUTCNT) = Val(cmd1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(cmd1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "04"
                    ' The record date is the run date in yyMMdd form, not a stored value.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' 保険者マスタ, DIV and an HCD/TCD condition are passed to Refer2, and Val of the
                    ' result is formatted with "0". Non-numeric results give "0", and 12 stays
                    ' "12".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & cmd1("tb1_HCD") & " and TCD=" & cmd1("tb1_TCD"))).ToString("0")
                    ' Slots 7 to 46 and other unassigned slots are left untouched and stay Nothing
                    ' in a newly added record.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' The value is padded with spaces by 10 minus LenB of it. Values whose LenB is
                    ' 10 or more are kept whole, not truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(cmd1("tb1_J0001")) < 10, cmd1("tb1_J0001") & New String(" "c, 10 - LenB(cmd1("tb1_J0001"))), cmd1("tb1_J0001"))
                    ' Each amount becomes a sign character, "0" when zero or positive and "-" when
                    ' negative, followed by the absolute value in 12 digits. So -1234 gives
                    ' "-000000001234", and 56 gives "0000000000056". The format rounds fractions
                    ' to whole numbers, and more than 12 integer digits widens the field.
                    JISYFDW(77, OUTCNT) = If(cmd1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(cmd1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(cmd1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(cmd1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(cmd1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(cmd1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(cmd1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(cmd1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(cmd1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(cmd1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(cmd1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(cmd1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, which keeps five decimal places
                    ' as integer digits: 1.5 gives "0000000150000", and 0.12345 gives
                    ' "0000000012345".
                    JISYFDW(83, OUTCNT) = If(cmd1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(cmd1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(cmd1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(cmd1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(cmd1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(cmd1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd1("tb1_J0019"))).ToString("000000000000"))
                    ' A missing detail row or a NULL column leaves these amounts at "0", written
                    ' as zero.
                    JISYFDW(48, OUTCNT) = If(LenB(W221C1) < 10, W221C1 & New String(" "c, 10 - LenB(W221C1)), W221C1)
                    ' Slots 86 to 94 repeat the layout of slots 77 to 85 for the DIV 24 row, with
                    ' slot 48 matching slot 47. The string values are compared with 0 numerically.
                    JISYFDW(86, OUTCNT) = If(W221C2 >= 0, "0" & Math.Abs(Decimal.Parse(W221C2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W221C2)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(W221C3 >= 0, "0" & Math.Abs(Decimal.Parse(W221C3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W221C3)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(W221C4 >= 0, "0" & Math.Abs(Decimal.Parse(W221C4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W221C4)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(W221C5 >= 0, "0" & Math.Abs(Decimal.Parse(W221C5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W221C5)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(W221C6 >= 0, "0" & Math.Abs(Decimal.Parse(W221C6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W221C6)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(W221C7 >= 0, "0" & Math.Abs(Decimal.Parse(W221C7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W221C7)).ToString("000000000000"))
                    ' This is the DIV 24 counterpart of J0017 and uses the same 100000 scaling as
                    ' slot 83.
                    JISYFDW(92, OUTCNT) = If(W221C8 >= 0, "0" & Math.Abs(Decimal.Parse(W221C8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W221C8 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(W221C9 >= 0, "0" & Math.Abs(Decimal.Parse(W221C9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W221C9)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(W221C10 >= 0, "0" & Math.Abs(Decimal.Parse(W221C10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W221C10)).ToString("000000000000"))
                    ' Slots 95 to 102 hold the eight JISY09F22B amounts in select order, unscaled.
                    JISYFDW(95, OUTCNT) = If(W222C1 >= 0, "0" & Math.Abs(Decimal.Parse(W222C1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W222C1)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(W222C2 >= 0, "0" & Math.Abs(Decimal.Parse(W222C2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W222C2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(W222C3 >= 0, "0" & Math.Abs(Decimal.Parse(W222C3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W222C3)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(W222C4 >= 0, "0" & Math.Abs(Decimal.Parse(W222C4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W222C4)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(W222C5 >= 0, "0" & Math.Abs(Decimal.Parse(W222C5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W222C5)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(W222C6 >= 0, "0" & Math.Abs(Decimal.Parse(W222C6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W222C6)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(W222C7 >= 0, "0" & Math.Abs(Decimal.Parse(W222C7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W222C7)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(W222C8 >= 0, "0" & Math.Abs(Decimal.Parse(W222C8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W222C8)).ToString("000000000000"))
                End While
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name prefix
            ' shows which export step failed.
            Throw New Exception("DJOY08021FZ04 " & ex.Message, ex)

        Finally
            ' This runs on success and on error, releasing whichever reader is still held.
            If cmd2 IsNot Nothing Then cmd2.Dispose()
            If Not cmd1 Is Nothing Then
                cmd1.Dispose()
            End If
        End Try


        ' This is reached on every path that does not throw, including when no rows match. True
        ' therefore means no error, not that records were added; OUTCNT shows how many were
        ' appended.
        Return True
    End Function

End Class
