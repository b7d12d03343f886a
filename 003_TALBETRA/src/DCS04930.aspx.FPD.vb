' Builds rows for an office data file with form code "08", one row per office record of division
' 53 within a year range and a prefecture. Each selected record gets two follow-up reads for the
' same year, prefecture and insurer: the division 54 record of the same table, and one record of
' JISY09F22B. The results go into the shared array JISYFDW as fixed-width text cells in row
' OUTCNT. OUTCNT must be incremented before JISYFDW is resized, and both then filled, so rows stay
' in order across calls. Option Strict Off is needed because reader values and strings are
' compared with numbers late-bound throughout.
Option Strict Off

Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Transactions
Imports TALBETRA.DBCLASS
Imports TALBETRA.PUBFM
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI
Partial Public Class FPDCLASSjH30
#Region "事業所ファイル作成"


    ''' <summary>
    ''' The start and end years are compared as quoted strings in a BETWEEN. The prefecture and
    ''' insurer numbers go through Val, so "13" becomes 13 and a non-numeric value becomes 0. An
    ''' empty insurer number selects every insurer that passes the other filters. The function
    ''' appends one JISYFDW row per selected record and returns True when it finishes without an
    ''' exception.
    ''' </summary>
    Public Function DJOY08021FZ08(ByVal g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim READDR As Odbc.OdbcDataReader = Nothing
        Dim READDR1 As Odbc.OdbcDataReader = Nothing
        Dim SQL1 As String = ""
        Dim SQL2 As String = ""

        SQL1 = "Select "
        SQL1 += " tb1.NENDO As tb1_NENDO"
        SQL1 += ", tb1.TCD As tb1_TCD"
        SQL1 += ", tb1.HCD As tb1_HCD"
        SQL1 += ", tb1.J0001 As tb1_J0001"
        SQL1 += ", tb1.J0011 As tb1_J0011"
        SQL1 += ", tb1.J0012 As tb1_J0012"
        SQL1 += ", tb1.J0013 As tb1_J0013"
        SQL1 += ", tb1.J0014 As tb1_J0014"
        SQL1 += ", tb1.J0015 As tb1_J0015"
        SQL1 += ", tb1.J0017 As tb1_J0017"
        SQL1 += ", tb1.J0018 As tb1_J0018"
        SQL1 += ", tb1.J0019 As tb1_J0019"
        SQL1 += ", tb1.NENDO  As tb1_NENDO "
        SQL1 += ", tb1.TCD  As tb1_TCD "
        SQL1 += ", tb1.HCD  As tb1_HCD "
        SQL1 += " from JISY09F21B As tb1 "
        ' With no insurer given, only the year range, prefecture and filters limit the rows. The
        ' filters are division 53, an insurer present in 保険者マスタ, J_FPD = 1 in 報告マスタ, and none of
        ' the insurer codes 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL1 &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") &
                "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                "  and   tb1.DIV=53 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  " & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" ''▽2020/01/20
        Else
            ' Same filters as the branch above plus a numeric HCD match, so an insurer number of
            ' "7" becomes HCD=7.
            SQL1 &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") &
                "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
                "   and   tb1.DIV=53 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  " & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " ''▽2020/01/20
        End If

        ' Any failure is rethrown from the Catch, so a caller never actually receives this False;
        ' errors arrive as exceptions.
        DJOY08021FZ08 = False

        Try

            ' dbj.ExecuteSql2 returns an open reader; it stays open for the whole loop while
            ' READDR1 runs the per-row queries.
            READDR = dbj.ExecuteSql2(SQL1)
            If READDR.HasRows = True Then
                While READDR.Read

                    Dim wNendo As Date

                    ' The year value is parsed to a Date so the follow-up queries can quote it in
                    ' the fixed form yyyy/MM/dd.
                    wNendo = CDate(READDR.Item("tb1_NENDO"))
                    SQL2 = ""
                    SQL2 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SQL2 &= " FROM JISY09F21B As t1"
                    SQL2 &= " WHERE  t1.NENDO='" & wNendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & READDR.Item("tb1_TCD") & " AND t1.HCD=" & READDR.Item("tb1_HCD")
                    ' 1+53 evaluates to division 54: the comparison record that shares this row's
                    ' year, prefecture and insurer.
                    SQL2 &= " AND t1.DIV=1+53"
                    ' Only one follow-up reader is kept open at a time; the previous one is
                    ' disposed before the variable is reused, and the last one is disposed in
                    ' Finally.
                    If Not READDR1 Is Nothing Then READDR1.Dispose()
                    READDR1 = dbj.ExecuteSql2(SQL2)
                    ' Slots 1 to 8 hold amounts defaulting to "0"; slot 0 holds the office number
                    ' and is not defaulted.
                    Dim LWT1(9) As String
                    For k As Integer = 1 To 8
                        LWT1(k) = "0"
                    Next
                    ' A NULL amount, or no comparison row at all, leaves its slot at "0", written as
                    ' zero. A NULL office number leaves slot 0 as Nothing.
                    If READDR1.HasRows = True AndAlso READDR1.Read() Then
                        If IsDBNull(READDR1.Item("t1_J0001")) = False Then LWT1(0) = READDR1.Item("t1_J0001")
                        If IsDBNull(READDR1.Item("t1_J0011")) = False Then LWT1(1) = READDR1.Item("t1_J0011")
                        If IsDBNull(READDR1.Item("t1_J0012")) = False Then LWT1(2) = READDR1.Item("t1_J0012")
                        If IsDBNull(READDR1.Item("t1_J0013")) = False Then LWT1(3) = READDR1.Item("t1_J0013")
                        If IsDBNull(READDR1.Item("t1_J0014")) = False Then LWT1(4) = READDR1.Item("t1_J0014")
                        If IsDBNull(READDR1.Item("t1_J0015")) = False Then LWT1(5) = READDR1.Item("t1_J0015")
                        If IsDBNull(READDR1.Item("t1_J0017")) = False Then LWT1(6) = READDR1.Item("t1_J0017")
                        If IsDBNull(READDR1.Item("t1_J0018")) = False Then LWT1(7) = READDR1.Item("t1_J0018")
                        If IsDBNull(READDR1.Item("t1_J0019")) = False Then LWT1(8) = READDR1.Item("t1_J0019")
                    End If

                    SQL2 = ""
                    SQL2 &= "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    ' Seven further amounts for the same year, prefecture and insurer come from
                    ' the second table, read only from the first matching row.
                    SQL2 &= " FROM JISY09F22B As t1"
                    SQL2 &= " WHERE  t1.NENDO='" & wNendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & READDR.Item("tb1_TCD") & " AND t1.HCD=" & READDR.Item("tb1_HCD")
                    If Not READDR1 Is Nothing Then READDR1.Dispose()
                    READDR1 = dbj.ExecuteSql2(SQL2)
                    Dim LWT2(7) As String
                    ' All seven slots start at "0", so a missing row or NULL column is written as
                    ' zero.
                    For k As Integer = 0 To 6
                        LWT2(k) = "0"
                    Next
                    If READDR1.HasRows = True AndAlso READDR1.Read() Then
                        If IsDBNull(READDR1.Item("t1_J4501")) = False Then LWT2(0) = READDR1.Item("t1_J4501")
                        If IsDBNull(READDR1.Item("t1_J4502")) = False Then LWT2(1) = READDR1.Item("t1_J4502")
                        If IsDBNull(READDR1.Item("t1_J4503")) = False Then LWT2(2) = READDR1.Item("t1_J4503")
                        If IsDBNull(READDR1.Item("t1_J4504")) = False Then LWT2(3) = READDR1.Item("t1_J4504")
                        If IsDBNull(READDR1.Item("t1_J4505")) = False Then LWT2(4) = READDR1.Item("t1_J4505")
                        If IsDBNull(READDR1.Item("t1_J4508")) = False Then LWT2(5) = READDR1.Item("t1_J4508")
                        If IsDBNull(READDR1.Item("t1_J4509")) = False Then LWT2(6) = READDR1.Item("t1_J4509")
                    End If

                    ' These copies only give the slots readable names; the formatting below reads
                    ' them instead of the arrays.
                    Dim LWT10F21J0001 As String = LWT1(0)
                    Dim LWT10F21J0011 As String = LWT1(1)
                    Dim LWT10F21J0012 As String = LWT1(2)
                    Dim LWT10F21J0013 As String = LWT1(3)
                    Dim LWT10F21J0014 As String = LWT1(4)
                    Dim LWT10F21J0015 As String = LWT1(5)
                    Dim LWT10F21J0017 As String = LWT1(6)
                    Dim LWT10F21J0018 As String = LWT1(7)
                    Dim LWT10F21J0019 As String = LWT1(8)
                    Dim LWT10F22J4501 As String = LWT2(0)
                    Dim LWT10F22J4502 As String = LWT2(1)
                    Dim LWT10F22J4503 As String = LWT2(2)
                    Dim LWT10F22J4504 As String = LWT2(3)
                    Dim LWT10F22J4505 As String = LWT2(4)
                    Dim LWT10F22J4508 As String = LWT2(5)
                    Dim LWT10F22J4509 As String = LWT2(6)

                    ''事業所データファイル 
                    OUTCNT += 1
                    ' Only the last dimension can grow under Preserve, so the first dimension must
                    ' stay 200 (cells 0 to 200) on every call. Cells this method does not set stay
                    ' empty.
                    ReDim Preserve JISYFDW(200, OUTCNT)               ' 
                    ' Two-digit year: a year value of 2023-04-01 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(READDR.Item("tb1_NENDO")).ToString("yy")          ' 1.年度
                    ' Zero-padded codes: prefecture 7 gives "07" and insurer 12 gives "012".
                    JISYFDW(1, OUTCNT) = Val(READDR.Item("tb1_TCD")).ToString("00")                  ' 2.都道府県番号
                    JISYFDW(2, OUTCNT) = Val(READDR.Item("tb1_HCD")).ToString("000")                 ' 3.保険者番号
                    JISYFDW(3, OUTCNT) = "08"                                   ' 4.様式コード
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")          ' 5.作成年月日
                    ' Refer2 receives the table 保険者マスタ, column DIV and a condition on this row's
                    ' HCD and TCD. Its result goes through Val, so an empty result is written as
                    ' "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & READDR.Item("tb1_HCD") & " and TCD=" & READDR.Item("tb1_TCD"))).ToString("0")   ' 6.集約区分
                    ' Fixed reserve field of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                        ' 7.予備欄
                    ' When LenB of the office number is under 10, spaces make up the difference: a
                    ' LenB of 7 gets 3 spaces. Longer values are kept as they are.
                    JISYFDW(47, OUTCNT) = If(LenB(READDR.Item("tb1_J0001")) < 10, READDR.Item("tb1_J0001") & New String(" ", 10 - LenB(READDR.Item("tb1_J0001"))), READDR.Item("tb1_J0001"))      '07　事業所番号
                    ' Each amount becomes a 13-character field: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by 12 zero-padded digits of the
                    ' absolute value. For example, 1500 gives "0000000001500" and -5 gives
                    ' "-000000000005".
                    JISYFDW(77, OUTCNT) = If(READDR.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0011"))).ToString("000000000000"))           '08　被保険者数
                    JISYFDW(78, OUTCNT) = If(READDR.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0012"))).ToString("000000000000"))           '09　健康管理料
                    JISYFDW(79, OUTCNT) = If(READDR.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0013"))).ToString("000000000000"))           '10　特定健康診査料
                    JISYFDW(80, OUTCNT) = If(READDR.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0014"))).ToString("000000000000"))           '11　予防接種等　料（生物…
                    JISYFDW(81, OUTCNT) = If(READDR.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0015"))).ToString("000000000000"))           '12　予防接種等　料（それ…
                    ' The unit price is scaled by 100000 before formatting, so five decimal places
                    ' become whole digits: 1.23456 becomes 123456 and is written "0000000123456".
                    JISYFDW(82, OUTCNT) = If(READDR.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0017") * 100000)).ToString("000000000000"))           '13　事務経費拠出金　単価
                    JISYFDW(83, OUTCNT) = If(READDR.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0018"))).ToString("000000000000"))           '14　事務経費拠出金　件数
                    JISYFDW(84, OUTCNT) = If(READDR.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(READDR.Item("tb1_J0019"))).ToString("000000000000"))           '15　事務経費拠出金　金額

                    ' Cells 48 and 85 to 92 repeat the layout of cells 47 and 77 to 84, but with
                    ' the division 54 values. The string slots are converted to numbers for the
                    ' sign test.
                    JISYFDW(48, OUTCNT) = If(LenB(LWT10F21J0001) < 10, LWT10F21J0001 & New String(" ", 10 - LenB(LWT10F21J0001)), LWT10F21J0001)      '07　事業所番号
                    ' A slot left at its default "0" is written as "0000000000000".
                    JISYFDW(85, OUTCNT) = If(LWT10F21J0011 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F21J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F21J0011)).ToString("000000000000"))           '08　被保険者数
                    JISYFDW(86, OUTCNT) = If(LWT10F21J0012 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F21J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F21J0012)).ToString("000000000000"))           '09　健康管理料
                    JISYFDW(87, OUTCNT) = If(LWT10F21J0013 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F21J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F21J0013)).ToString("000000000000"))           '10　特定健康診査料
                    JISYFDW(88, OUTCNT) = If(LWT10F21J0014 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F21J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F21J0014)).ToString("000000000000"))           '11　予防接種等　料（生物…
                    JISYFDW(89, OUTCNT) = If(LWT10F21J0015 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F21J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F21J0015)).ToString("000000000000"))           '12　予防接種等　料（それ…
                    ' Same 100000 scaling as the current-year unit price, applied to the
                    ' comparison value.
                    JISYFDW(90, OUTCNT) = If(LWT10F21J0017 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F21J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F21J0017 * 100000)).ToString("000000000000"))           '13　事務経費拠出金　単価
                    JISYFDW(91, OUTCNT) = If(LWT10F21J0018 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F21J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F21J0018)).ToString("000000000000"))           '14　事務経費拠出金　件数
                    JISYFDW(92, OUTCNT) = If(LWT10F21J0019 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F21J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F21J0019)).ToString("000000000000"))           '15　事務経費拠出金　金額

                    ' Cells 93 to 99 hold the seven second-table amounts in the same signed
                    ' 13-character form.
                    JISYFDW(93, OUTCNT) = If(LWT10F22J4501 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F22J4501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F22J4501)).ToString("000000000000"))               ' 1.
                    JISYFDW(94, OUTCNT) = If(LWT10F22J4502 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F22J4502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F22J4502)).ToString("000000000000"))                     ' 2.
                    JISYFDW(95, OUTCNT) = If(LWT10F22J4503 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F22J4503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F22J4503)).ToString("000000000000"))                     ' 3.
                    JISYFDW(96, OUTCNT) = If(LWT10F22J4504 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F22J4504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F22J4504)).ToString("000000000000"))                     ' 4.
                    JISYFDW(97, OUTCNT) = If(LWT10F22J4505 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F22J4505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F22J4505)).ToString("000000000000"))                     ' 5.
                    JISYFDW(98, OUTCNT) = If(LWT10F22J4508 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F22J4508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F22J4508)).ToString("000000000000"))                     ' 8.
                    JISYFDW(99, OUTCNT) = If(LWT10F22J4509 >= 0, "0" & Math.Abs(Decimal.Parse(LWT10F22J4509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LWT10F22J4509)).ToString("000000000000"))                     ' 9.


                End While
            End If

        Catch ex As System.Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner exception.
            Throw New System.Exception("DJOY08021FZ08 " & ex.Message, ex)
        Finally
            ''クローズ
            If Not READDR Is Nothing Then
                ' Disposal runs on success and on failure alike, closing the outer reader.
                READDR.Dispose()
            End If
            ' This closes whichever follow-up reader was opened last.
            If Not READDR1 Is Nothing Then
                READDR1.Dispose()
            End If
        End Try
        ' Reached only when no exception was raised, including when the first query returns no
        ' rows and nothing is appended.
        DJOY08021FZ08 = True
        Exit Function
    End Function
#End Region

End Class
