' Builds fixed-width report records from two tables and appends them to the class array JISYFDW.
' DJOY070112F03 selects JISY08KF711 rows by year range, prefecture, optional insurer and KBN. For
' each row it looks up eight amounts in JISY08KF712 by the same year, TCD, HCD and KBN. It writes
' one padded or signed text field per array slot. OUTCNT and JISYFDW live on the class, so each
' call adds its records after those already there.
Imports System
Imports System.Data.Odbc
Imports Microsoft.VisualBasic

Partial Public Class FPDCLASSjH30
#Region "FPD"
    ''' <summary>
    ''' Builds one fixed-width record per matching JISY08KF711 row and appends it to JISYFDW. It
    ''' returns True when done. Any failure is rethrown with the function name prefixed, so False
    ''' never reaches a caller.
    ''' </summary>
    Function DJOY070112F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Both readers are declared before the Try so that the Finally block can dispose whichever
        ' of them was opened, even when a query fails partway.
        Dim dc1 As OdbcDataReader = Nothing
        Dim dc2 As OdbcDataReader = Nothing
        ' SQLW holds the outer query, built once. SQL1 is rebuilt for every outer row.
        Dim SQLW As String = ""
        Dim SQL1 As String = ""

        SQLW = ""
        ' The aliases chosen here (tb1_NENDO, tb1_J0011 and so on) are the names the loop reads
        ' from dc1, so renaming one means changing its reader lookups too.
        SQLW = "Select "
        '④JISYFWS
        SQLW = SQLW & " tb1.NENDO As tb1_NENDO"
        SQLW = SQLW & ", tb1.TCD As tb1_TCD"
        SQLW = SQLW & ", tb1.HCD As tb1_HCD"
        SQLW = SQLW & ", tb1.J0001 As tb1_J0001"
        SQLW = SQLW & ", tb1.J0011 As tb1_J0011"
        SQLW = SQLW & ", tb1.J0012 As tb1_J0012"
        SQLW = SQLW & ", tb1.J0013 As tb1_J0013"
        SQLW = SQLW & ", tb1.J0014 As tb1_J0014"
        SQLW = SQLW & ", tb1.J0015 As tb1_J0015"
        SQLW = SQLW & ", tb1.J0016 As tb1_J0016"
        SQLW = SQLW & ", tb1.J0017 As tb1_J0017"
        SQLW = SQLW & ", tb1.J0018 As tb1_J0018"
        SQLW = SQLW & ", tb1.J0019 As tb1_J0019"
        SQLW = SQLW & ", tb1.NENDO  As tb1_NENDO "
        SQLW = SQLW & ", tb1.TCD  As tb1_TCD "
        SQLW = SQLW & ", tb1.HCD  As tb1_HCD "
        SQLW = SQLW & ", tb1.KBN  As tb1_KBN "
        SQLW = SQLW & ", tb1.KBN As tb1_KBN"
        SQLW = SQLW & " from JISY08KF711 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture. Otherwise only that
        ' insurer is selected. Insurer numbers 901 to 914 are excluded either way.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Val turns the prefecture number into a plain number before it is placed in the text.
            ' For example, "07" becomes 7, and text that is not numeric becomes 0, which then
            ' matches only TCD 0.
            SQLW = SQLW &
                   " where " &
                   " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                   "  " & " and " & " " &
                   " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                   " and " & " " &
                   " tb1.DIV=15" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=" & "tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                   "and  " & "" & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" &
                   "  " & " and " & " " &
                   " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' This branch adds an exact HCD match after Val, so an insurer given as "012" is
            ' compared as 12.
            SQLW = SQLW &
                   " where " &
                   " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                   "  " & " and " & " " &
                   " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                   "  " & " and " & " " &
                   " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
                   "  " & " and " & " " &
                   " tb1.DIV=15" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=" & "tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                   "and  " & "" & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" &
                   "  " & " and " & " " &
                   " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' Stays False only while the code runs. Reaching the end sets True.
        DJOY070112F03 = False

        'レコード(データ処理)レイアウト
        Try
            ' With no rows, the loop is skipped, no record is added, OUTCNT is unchanged and the
            ' function still returns True.
            dc1 = dbj.ExecuteSql2(SQLW)
            If dc1.HasRows Then
                ' Each outer row yields exactly one record, whether or not its JISY08KF712 lookup
                ' finds a row.
                While dc1.Read
                    ' NENDO is typed as Date so that it can be formatted as yyyy/MM/dd in the
                    ' inner query's key.
                    Dim NENDO As Date = dc1("tb1_NENDO")
                    Dim TCD As Object = dc1("tb1_TCD")
                    Dim HCD As Object = dc1("tb1_HCD")
                    Dim i1KBN As Object = dc1("tb1_KBN")

                    '要介護度別被保険者数データ（中）上３ケタ 上７ケタ
                    SQL1 = ""
                    ' The eight columns fill a0j(1) to a0j(8) in this order. a0j(0) and a0j(9)
                    ' stay unused.
                    SQL1 = SQL1 & "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    SQL1 = SQL1 & " FROM JISY08KF712 As t1"
                    ' The key values come from the current outer row, so the inner query matches
                    ' the same year, prefecture, insurer and KBN as the record being built.
                    SQL1 = SQL1 & " WHERE " _
                             & " t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "'" _
                             & " AND t1.TCD=" & TCD _
                             & " AND t1.HCD=" & HCD _
                             & " AND t1.KBN   = '" & i1KBN & "'"

                    ' The reader from the previous outer row is disposed before a new one replaces
                    ' it. Without this, one reader per row would stay open until the Finally
                    ' block.
                    If dc2 IsNot Nothing Then dc2.Dispose()
                    dc2 = dbj.ExecuteSql2(SQL1)
                    '高額介護サービス費(高額医療合算介護サービス費を除く)支給額等  上１ケタ 上７ケタ
                    Dim a0j(9) As String
                    ' Slots 1 to 8 start as "0", so a missing amount still formats as a valid zero
                    ' field.
                    For k As Integer = 1 To 8
                        a0j(k) = "0"
                    Next
                    ' Only the first matching row is read. With no row or a null column, the slot
                    ' keeps its start value "0", and the amount is written as zero.
                    If dc2.HasRows Then
                        dc2.Read()
                        If IsDBNull(dc2("t1_J1501")) = False Then
                            a0j(1) = dc2("t1_J1501")
                        End If
                        If IsDBNull(dc2("t1_J1502")) = False Then
                            a0j(2) = dc2("t1_J1502")
                        End If
                        If IsDBNull(dc2("t1_J1503")) = False Then
                            a0j(3) = dc2("t1_J1503")
                        End If
                        If IsDBNull(dc2("t1_J1504")) = False Then
                            a0j(4) = dc2("t1_J1504")
                        End If
                        If IsDBNull(dc2("t1_J1505")) = False Then
                            a0j(5) = dc2("t1_J1505")
                        End If
                        If IsDBNull(dc2("t1_J1506")) = False Then
                            a0j(6) = dc2("t1_J1506")
                        End If
                        If IsDBNull(dc2("t1_J1508")) = False Then
                            a0j(7) = dc2("t1_J1508")
                        End If
                        If IsDBNull(dc2("t1_J1509")) = False Then
                            a0j(8) = dc2("t1_J1509")
                        End If

                    End If
                    ' These named copies are what fields 86 to 93 read below, in the same order as
                    ' the inner SELECT list.
                    Dim JISY3A_01 As String = a0j(1)
                    Dim JISY3A_02 As String = a0j(2)
                    Dim JISY3A_03 As String = a0j(3)
                    Dim JISY3A_04 As String = a0j(4)
                    Dim JISY3A_05 As String = a0j(5)
                    Dim JISY3A_06 As String = a0j(6)
                    Dim JISY3A_07 As String = a0j(7)
                    Dim JISY3A_08 As String = a0j(8)

                    ' OUTCNT is advanced before use and is not reset here, so repeated calls
                    ' append after earlier records.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only grow the last dimension, so the field index is fixed
                    ' at 0 to 200 and records grow along the second index.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The year is cut to its last two digits. For example, a NENDO in 2023 gives
                    ' "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(dc1("tb1_NENDO")).ToString("yy") '①年度 
                    ' Val drops any leading zeros before the fixed-width format. TCD 1 becomes
                    ' "01", and HCD 7 becomes "007" on the next line.
                    JISYFDW(1, OUTCNT) = Val(dc1("tb1_TCD")).ToString("00") '②都道府県番号
                    JISYFDW(2, OUTCNT) = Val(dc1("tb1_HCD")).ToString("000") '③保険者番号
                    ' Every record this method writes carries the same data type code, "03".
                    JISYFDW(3, OUTCNT) = "03" '④データ種別コード
                    ' This is the run date, not the data year.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '⑤作成年月日
                    ' The lookup is keyed by HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dc1("tb1_HCD") & " and TCD=" & dc1("tb1_TCD"))).ToString("0") '⑥保険者区分
                    ' Fields this method does not set stay Nothing.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) '⑦予備（右詰め）

                    ' Values under 10 as measured by LenB are right-padded with spaces to 10.
                    ' Longer values are kept unchanged, not truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(dc1("tb1_J0001")) < 10, dc1("tb1_J0001") & New String(" "c, 10 - LenB(dc1("tb1_J0001"))), dc1("tb1_J0001")) '(48)要介護度２区分認定者数（総数）

                    '(78)要介護度別要介護２区分認定者数
                    JISYFDW(77, OUTCNT) = If(dc1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dc1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dc1("tb1_J0011"))).ToString("000000000000"))
                    '(79)要介護度２(Ⅰ)
                    JISYFDW(78, OUTCNT) = If(dc1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dc1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dc1("tb1_J0012"))).ToString("000000000000"))
                    '(80)要介護度２(Ⅱ)
                    JISYFDW(79, OUTCNT) = If(dc1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dc1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dc1("tb1_J0013"))).ToString("000000000000"))
                    '(81)要介護度２(Ⅲ)
                    JISYFDW(80, OUTCNT) = If(dc1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dc1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dc1("tb1_J0014"))).ToString("000000000000"))
                    '(82)要介護度２(Ⅳ)
                    JISYFDW(81, OUTCNT) = If(dc1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dc1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dc1("tb1_J0015"))).ToString("000000000000"))
                    '(83)要介護度２(Ⅴ)
                    JISYFDW(82, OUTCNT) = If(dc1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dc1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dc1("tb1_J0016"))).ToString("000000000000"))
                    '(84)要介護度２(Ⅵ)
                    JISYFDW(83, OUTCNT) = If(dc1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dc1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dc1("tb1_J0017") * 100000)).ToString("000000000000"))
                    '(85)要介護度２？
                    JISYFDW(84, OUTCNT) = If(dc1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dc1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dc1("tb1_J0018"))).ToString("000000000000"))
                    '(86)要介護度２？
                    JISYFDW(85, OUTCNT) = If(dc1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dc1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dc1("tb1_J0019"))).ToString("000000000000"))
                    ''　費用額
                    '(87)-(94)介護予防サービス費
                    JISYFDW(86, OUTCNT) = If(JISY3A_01 >= 0, "0" & Math.Abs(Decimal.Parse(JISY3A_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISY3A_01)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(JISY3A_02 >= 0, "0" & Math.Abs(Decimal.Parse(JISY3A_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISY3A_02)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(JISY3A_03 >= 0, "0" & Math.Abs(Decimal.Parse(JISY3A_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISY3A_03)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(JISY3A_04 >= 0, "0" & Math.Abs(Decimal.Parse(JISY3A_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISY3A_04)).ToString("000000000000"))
                    ' The >= 0 test compares the string slot with a number, so VB converts the
                    ' text first. The default "0" therefore takes the positive branch and yields
                    ' "0000000000000".
                    JISYFDW(90, OUTCNT) = If(JISY3A_05 >= 0, "0" & Math.Abs(Decimal.Parse(JISY3A_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISY3A_05)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(JISY3A_06 >= 0, "0" & Math.Abs(Decimal.Parse(JISY3A_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISY3A_06)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(JISY3A_07 >= 0, "0" & Math.Abs(Decimal.Parse(JISY3A_07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISY3A_07)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(JISY3A_08 >= 0, "0" & Math.Abs(Decimal.Parse(JISY3A_08)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISY3A_08)).ToString("000000000000"))

                End While

            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception.
            Throw New Exception("DJOY070112F03 " & ex.Message, ex)
        Finally
            ' dc2 is disposed before dc1. Either may be Nothing if the failure happened before it
            ' was opened.
            If dc2 IsNot Nothing Then dc2.Dispose()
            ' The readers are disposed here.
            If dc1 IsNot Nothing Then
                dc1.Dispose()
            End If
        End Try

        ' This line runs only when no exception escaped, because the Catch always rethrows. True
        ' is therefore the only value a caller receives.
        DJOY070112F03 = True
    End Function
#End Region
End Class
