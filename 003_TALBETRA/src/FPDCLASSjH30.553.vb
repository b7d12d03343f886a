' Builds fixed-width output records, one for each row of JISY08F21D with DIV 17 that passes the
' year, prefecture and insurer filters. Each record is appended to the shared JISYFDW table, and
' the shared OUTCNT counter advances with it. For every outer row, two detail queries run with the
' same NENDO, TCD and HCD: one fetches the DIV 18 row of the same table and the other fetches the
' JISY08F22D row, and a missing row or null column leaves the preset "0". Values from all three
' sources go into fixed field slots, either as space-padded text or as a sign character followed
' by a twelve-digit zero-padded number. Nothing here resets OUTCNT or JISYFDW, so records from
' earlier calls are kept.
Imports TALBETRA.CommonConst
Imports TALBETRA.Functions
Imports TALBETRA.FunctionsCLAIM
Imports TALBETRA.FunctionsFP
Imports TALBETRA.FPDCLASSjH1
Imports TALBETRA.FPDCLASS_PUBLIC
Imports System.Data.Odbc
Imports TALBETRA.CSVOUT

Partial Public Class FPDCLASSjH30

    ' ''' <summary>
    ' '''  [予算書データの取得]
    ' ''' </summary>
    ' ''' <param name="g開始年度"></param>
    ' ''' <param name="g終了年度"></param>
    ' ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ' ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ"></param>
    ' ''' <returns></returns>
    ' ''' <remarks></remarks>
    Public Function DJOY07023F04(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The readers are declared outside the Try so that the Finally block can close them. A
        ' failure is rethrown wrapped, so the False set below never reaches a caller: the method
        ' either returns True or throws.
        Dim dbReader01 As OdbcDataReader = Nothing
        Dim dbReader02 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQLb As String = ""

        strSQL = "Select "

        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0001 As tb1_J0001"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0014 As tb1_J0014"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0016 As tb1_J0016"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"
        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "
        strSQL += " from JISY08F21D As tb1 "

        ' The outer filter keeps rows whose NENDO lies in the inclusive range (quotes doubled),
        ' whose TCD equals the prefecture number and whose DIV is 17. The insurer must also exist
        ' in 保険者マスタ under the same TCD, its 報告マスタ J_FPD must equal 1, and HCD must lie outside 901
        ' to 914. An empty insurer number selects every insurer of the prefecture; otherwise the
        ' other branch adds HCD equal to it. TCD and HCD are inserted unquoted, exactly as passed.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            strSQL += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "  and  " & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " tb1.DIV=17" _
                        & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                                        & " tb1.HCD and TCD=tb1.TCD) " _
                        & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                             & " and  " & " HCD=tb1.HCD)=1" & " and " _
                        & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else

            strSQL += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "  and  " & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " & " and  " & " tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  " & " and  " & " tb1.DIV=17" _
                        & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                                        & " tb1.HCD and TCD=tb1.TCD) " _
                        & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                             & " and  " & " HCD=tb1.HCD)=1" & " and " _
                        & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07023F04 = False

        Try

            dbReader01 = dbj.ExecuteSql2(strSQL)

            ' An empty result skips the loop, and the method still returns True without appending
            ' any record.
            If dbReader01.HasRows = True Then

                Do Until dbReader01.Read = False

                    ' NENDO is read as a Date and formatted yyyy/MM/dd, so both detail queries are
                    ' keyed on the same year value as the outer row.
                    Dim wNENDO As Date = dbReader01.Item("tb1_NENDO")

                    strSQLb = ""

                    strSQLb += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQLb += " FROM JISY08F21D As t1"

                    strSQLb += " WHERE " & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "'" & " AND " & "t1.TCD=" & dbReader01.Item("tb1_TCD") _
                             & " AND " & "t1.HCD=" & dbReader01.Item("tb1_HCD")
                    ' This detail query fetches the DIV 18 (1+17) row of the same table for the
                    ' same year, prefecture and insurer.
                    strSQLb += " AND " & "t1.DIV=1+17"

                    ' The previous detail reader is disposed before the variable is reused, so at
                    ' most one detail reader is open beside the outer reader.
                    If dbReader02 IsNot Nothing Then dbReader02.Dispose()
                    dbReader02 = dbj.ExecuteSql2(strSQLb)

                    ' Slots 1 to 6, 8 and 9 are preset to "0" so that a missing DIV 18 row or a
                    ' null column still formats as zero below. Slots 0 and 7 get no preset and
                    ' stay Nothing in that case, and slot 10 is never used.
                    Dim wOUTDS26(10) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        wOUTDS26(k) = "0"
                    Next

                    If dbReader02.HasRows = True Then

                        ' Only the first matching row is read. Columns fill slots in select order:
                        ' J0001 goes into slot 0, and J0011 to J0019 go into slots 1 to 9.
                        dbReader02.Read()

                        If IsDBNull(dbReader02.Item("t1_J0001")) = False Then
                            wOUTDS26(0) = dbReader02.Item("t1_J0001")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J0011")) = False Then
                            wOUTDS26(1) = dbReader02.Item("t1_J0011")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J0012")) = False Then
                            wOUTDS26(2) = dbReader02.Item("t1_J0012")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J0013")) = False Then
                            wOUTDS26(3) = dbReader02.Item("t1_J0013")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J0014")) = False Then
                            wOUTDS26(4) = dbReader02.Item("t1_J0014")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J0015")) = False Then
                            wOUTDS26(5) = dbReader02.Item("t1_J0015")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J0016")) = False Then
                            wOUTDS26(6) = dbReader02.Item("t1_J0016")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J0017")) = False Then
                            wOUTDS26(7) = dbReader02.Item("t1_J0017")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J0018")) = False Then
                            wOUTDS26(8) = dbReader02.Item("t1_J0018")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J0019")) = False Then
                            wOUTDS26(9) = dbReader02.Item("t1_J0019")
                        End If

                    End If

                    strSQLb = ""

                    strSQLb += "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    ' JISY08F22D is filtered only by year, prefecture and insurer, with no DIV
                    ' condition, and again only its first row is read.
                    strSQLb += " FROM JISY08F22D As t1"

                    strSQLb += " WHERE " & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "'" & " AND " & "t1.TCD=" & dbReader01.Item("tb1_TCD") _
                             & " AND " & "t1.HCD=" & dbReader01.Item("tb1_HCD")

                    If dbReader02 IsNot Nothing Then dbReader02.Dispose()
                    dbReader02 = dbj.ExecuteSql2(strSQLb)

                    ' All eight used slots are preset to "0"; slot 8 is never filled. J2507 is not
                    ' selected, so J2508 and J2509 land in slots 6 and 7.
                    Dim wOUTDS27(8) As String
                    For k As Integer = 0 To 7
                        wOUTDS27(k) = "0"
                    Next

                    If dbReader02.HasRows = True Then

                        dbReader02.Read()

                        If IsDBNull(dbReader02.Item("t1_J2501")) = False Then
                            wOUTDS27(0) = dbReader02.Item("t1_J2501")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J2502")) = False Then
                            wOUTDS27(1) = dbReader02.Item("t1_J2502")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J2503")) = False Then
                            wOUTDS27(2) = dbReader02.Item("t1_J2503")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J2504")) = False Then
                            wOUTDS27(3) = dbReader02.Item("t1_J2504")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J2505")) = False Then
                            wOUTDS27(4) = dbReader02.Item("t1_J2505")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J2506")) = False Then
                            wOUTDS27(5) = dbReader02.Item("t1_J2506")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J2508")) = False Then
                            wOUTDS27(6) = dbReader02.Item("t1_J2508")
                        End If

                        If IsDBNull(dbReader02.Item("t1_J2509")) = False Then
                            wOUTDS27(7) = dbReader02.Item("t1_J2509")
                        End If

                    End If

                    ' These local names are offset from the columns they hold: wJ0002 holds J0001,
                    ' wJ0012 holds J0011, and so on up to wJ0020, which holds J0019. The wJ25xx
                    ' names do match their JISY08F22D columns.
                    Dim wJ0002 As String = wOUTDS26(0)
                    Dim wJ0012 As String = wOUTDS26(1)
                    Dim wJ0013 As String = wOUTDS26(2)
                    Dim wJ0014 As String = wOUTDS26(3)
                    Dim wJ0015 As String = wOUTDS26(4)
                    Dim wJ0016 As String = wOUTDS26(5)
                    Dim wJ0017 As String = wOUTDS26(6)

                    Dim wJ0018 As String = wOUTDS26(7)

                    Dim wJ0019 As String = wOUTDS26(8)
                    Dim wJ0020 As String = wOUTDS26(9)

                    Dim wJ2501 As String = wOUTDS27(0)
                    Dim wJ2502 As String = wOUTDS27(1)
                    Dim wJ2503 As String = wOUTDS27(2)
                    Dim wJ2504 As String = wOUTDS27(3)
                    Dim wJ2505 As String = wOUTDS27(4)
                    Dim wJ2506 As String = wOUTDS27(5)
                    Dim wJ2508 As String = wOUTDS27(6)
                    Dim wJ2509 As String = wOUTDS27(7)

                    ' OUTCNT is incremented before use, so the first record of a call lands at the
                    ' entry value plus one. ReDim Preserve can grow only the last dimension, which
                    ' is why the record index comes second and the 201 field slots (0 to 200) come
                    ' first. This method writes only the slots assigned below.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year field is the two-digit year of NENDO.
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader01.Item("tb1_NENDO")).ToString("yy") 'Val([1]データ区分　年度(西暦２桁)    
                    ' Val turns the code into a number, and the format pads it with zeros: a TCD
                    ' of "7" becomes "07", and an HCD of "12" becomes "012".
                    JISYFDW(1, OUTCNT) = Val(dbReader01.Item("tb1_TCD")).ToString("00") 'Val([2]データ区分　都道府県番号 
                    JISYFDW(2, OUTCNT) = Val(dbReader01.Item("tb1_HCD")).ToString("000") 'Val([3]データ区分　保険者コード 
                    JISYFDW(3, OUTCNT) = "04" 'Val([4]データ区分　 データの種類
                    ' The creation date comes from today's clock, so rerunning on another day
                    ' changes slot 4.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") 'Val([5]データ区分　作成日付　西暦下２桁年月日数字６桁で作成月日を表記
                    ' The value Refer2 returns for the DIV column of 保険者マスタ, for this HCD and TCD,
                    ' passes through Val and is written without padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader01.Item("tb1_HCD") & " and TCD=" & dbReader01.Item("tb1_TCD"))).ToString("0") 'Val([6]データ区分　請求区分
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) 'Space([7]
                    ' J0001 is padded on the right with spaces until LenB reports 10. Text already
                    ' at 10 or longer is kept unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader01.Item("tb1_J0001")) < 10,
                                          dbReader01.Item("tb1_J0001") & New String(" "c, 10 - LenB(dbReader01.Item("tb1_J0001"))),
                                          dbReader01.Item("tb1_J0001")) '前年度繰越額
                    ' Each numeric slot is a sign character, "0" for zero or more and "-" for
                    ' negative, followed by the absolute value padded to twelve digits. For
                    ' example, -1234 gives "-000000001234" and 56 gives "0000000000056". Larger
                    ' magnitudes print all their digits rather than being cut.
                    JISYFDW(77, OUTCNT) = If(dbReader01.Item("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dbReader01.Item("tb1_J0011"))).ToString("000000000000")
                    JISYFDW(78, OUTCNT) = If(dbReader01.Item("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dbReader01.Item("tb1_J0012"))).ToString("000000000000")
                    JISYFDW(79, OUTCNT) = If(dbReader01.Item("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dbReader01.Item("tb1_J0013"))).ToString("000000000000")
                    JISYFDW(80, OUTCNT) = If(dbReader01.Item("tb1_J0014") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dbReader01.Item("tb1_J0014"))).ToString("000000000000")
                    JISYFDW(81, OUTCNT) = If(dbReader01.Item("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dbReader01.Item("tb1_J0015"))).ToString("000000000000")
                    JISYFDW(82, OUTCNT) = If(dbReader01.Item("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dbReader01.Item("tb1_J0016"))).ToString("000000000000")
                    ' J0017 is scaled by 100000 before formatting, so 0.12345 becomes 12345,
                    ' written as "0000000012345".
                    JISYFDW(83, OUTCNT) = If(dbReader01.Item("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dbReader01.Item("tb1_J0017") * 100000)).ToString("000000000000")
                    JISYFDW(84, OUTCNT) = If(dbReader01.Item("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dbReader01.Item("tb1_J0018"))).ToString("000000000000")
                    JISYFDW(85, OUTCNT) = If(dbReader01.Item("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dbReader01.Item("tb1_J0019"))).ToString("000000000000") '基金納付金相当額
                    ' Slots 48 and 86 to 94 carry the DIV 18 values in the same layouts as slots
                    ' 47 and 77 to 85. This includes the 100000 scaling at slot 92, which holds
                    ' that row's J0017.
                    JISYFDW(48, OUTCNT) = If(LenB(wJ0002) < 10, wJ0002 & New String(" "c, 10 - LenB(wJ0002)), wJ0002) 'Val(前年度繰越額(予算))
                    JISYFDW(86, OUTCNT) = If(wJ0012 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ0012)).ToString("000000000000")
                    JISYFDW(87, OUTCNT) = If(wJ0013 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ0013)).ToString("000000000000")
                    JISYFDW(88, OUTCNT) = If(wJ0014 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ0014)).ToString("000000000000")
                    JISYFDW(89, OUTCNT) = If(wJ0015 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ0015)).ToString("000000000000")
                    JISYFDW(90, OUTCNT) = If(wJ0016 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ0016)).ToString("000000000000")
                    JISYFDW(91, OUTCNT) = If(wJ0017 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ0017)).ToString("000000000000")
                    JISYFDW(92, OUTCNT) = If(wJ0018 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ0018 * 100000)).ToString("000000000000")
                    JISYFDW(93, OUTCNT) = If(wJ0019 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ0019)).ToString("000000000000")
                    JISYFDW(94, OUTCNT) = If(wJ0020 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ0020)).ToString("000000000000")
                    ' Slots 95 to 102 carry the JISY08F22D values in the same signed twelve-digit
                    ' format.
                    JISYFDW(95, OUTCNT) = If(wJ2501 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ2501)).ToString("000000000000")
                    JISYFDW(96, OUTCNT) = If(wJ2502 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ2502)).ToString("000000000000")
                    JISYFDW(97, OUTCNT) = If(wJ2503 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ2503)).ToString("000000000000")
                    JISYFDW(98, OUTCNT) = If(wJ2504 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ2504)).ToString("000000000000")
                    JISYFDW(99, OUTCNT) = If(wJ2505 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ2505)).ToString("000000000000")
                    JISYFDW(100, OUTCNT) = If(wJ2506 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ2506)).ToString("000000000000")
                    JISYFDW(101, OUTCNT) = If(wJ2508 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ2508)).ToString("000000000000") 'Val(８計（参考）)
                    JISYFDW(102, OUTCNT) = If(wJ2509 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wJ2509)).ToString("000000000000") 'Val(国の補助金等(参考)調整率分を除く)

                Loop

            End If

        Catch ex As Exception
            ' The wrapper prefixes the method name to the message and keeps the original exception
            ' as InnerException.
            Throw New Exception("DJOY07023F04 " + ex.Message, ex)

        Finally
            ' Finally closes the detail reader, then the outer reader, on both success and
            ' failure.
            If dbReader02 IsNot Nothing Then dbReader02.Dispose()
            If dbReader01 IsNot Nothing Then
                dbReader01.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped the Try block.
        DJOY07023F04 = True

    End Function

End Class
