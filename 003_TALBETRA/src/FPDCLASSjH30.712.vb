' Builds fixed-width output rows by reading records from JISY08F41B and appending one formatted
' row per record to the class-level JISYFDW array. DJOY07046F06 selects DIV 26 rows for a NENDO
' range and one TCD, optionally narrowed to one HCD. It keeps only HCDs present in 保険者マスタ whose
' 報告マスタ J_FPD is 1, and it excludes 901 to 914. For each hit it reads the DIV 27 row of the same
' table and the JISY08F42B row with the same NENDO, TCD and HCD. It then writes header fields and
' signed twelve-digit amounts into fixed columns. OUTCNT counts rows across calls, so each call
' appends to the rows already built.
Partial Public Class FPDCLASSjH30

    '**　抽出条件
    Public Function DJOY07046F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim Dr, DrD As Odbc.OdbcDataReader
        Dim strSQL, strSQLD As String
        Const constNAME As String = "DJOY07046F06"
        Dim dtNENDO As Date

        '****　SELECT文
        Dr = Nothing
        DrD = Nothing
        strSQL = ""
        strSQLD = ""
        '１レコード目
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
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"
        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "
        strSQL += " from JISY08F41B As tb1 "
        ' Both branches build the same filter; only the Else branch adds an HCD match. Quotes in
        ' the NENDO bounds are doubled, while TCD and HCD go through ToNumericLiteral.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & ToNumericLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and  " & " tb1.DIV=26 and " &
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " &
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and  " & " HCD=tb1.HCD)=1" & " and " &
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" &
                " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908'" &
                " and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913'" &
                " and tb1.HCD<>'914')"
        Else
            strSQL = strSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & ToNumericLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & "  and  " & " tb1.HCD=" & ToNumericLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & "  and  " & " tb1.DIV=26 and " &
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " &
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and  " & " HCD=tb1.HCD)=1" & " and " &
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" &
                " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908'" &
                " and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913'" &
                " and tb1.HCD<>'914') "
        End If
        ' Any exception is rethrown in the Catch block, so a caller gets either True from the last
        ' line or an exception.
        DJOY07046F06 = False
        Try
            Dr = dbj.ExecuteSql2(strSQL)
            If Dr.HasRows = True Then
                While Dr.Read
                    Dim J(9) As String
                    ' Presets the listed slots to "0", so that a missing second record or a null
                    ' column is formatted as zero below instead of being parsed.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        J(k) = "0"
                    Next
                    Dim JD(7) As String
                    ' Every JD slot read below starts at "0", so a missing third record yields
                    ' zero amounts.
                    For k As Integer = 0 To 6
                        JD(k) = "0"
                    Next

                    ' The date is kept so both follow-up queries can match NENDO as a quoted
                    ' yyyy/MM/dd string.
                    dtNENDO = Dr("tb1_NENDO")

                    '２レコード名目を取得()
                    strSQLD = ""
                    strSQLD += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQLD += " FROM JISY08F41B As t1"
                    ' TCD and HCD come straight from the current reader row, so the follow-up rows
                    ' always belong to the same record.
                    strSQLD = strSQLD & " WHERE " & " t1.NENDO='" & dtNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & Dr("tb1_TCD") & " AND t1.HCD=" & Dr("tb1_HCD")
                    ' Picks the DIV 27 companion of the DIV 26 row selected by the outer query.
                    strSQLD += " AND t1.DIV=1+26"
                    ' The previous follow-up reader is disposed before its variable is reused. The
                    ' Finally block disposes only whichever reader is still held at the end.
                    If DrD IsNot Nothing Then DrD.Dispose()
                    DrD = dbj.ExecuteSql2(strSQLD)
                    ' Only the first matching row is read; with no row, the preset defaults stay.
                    If DrD.HasRows = True AndAlso DrD.Read Then
                        If Not IsDBNull(DrD("t1_J0001")) Then J(0) = DrD("t1_J0001")
                        If Not IsDBNull(DrD("t1_J0011")) Then J(1) = DrD("t1_J0011")
                        If Not IsDBNull(DrD("t1_J0012")) Then J(2) = DrD("t1_J0012")
                        If Not IsDBNull(DrD("t1_J0013")) Then J(3) = DrD("t1_J0013")
                        If Not IsDBNull(DrD("t1_J0014")) Then J(4) = DrD("t1_J0014")
                        If Not IsDBNull(DrD("t1_J0015")) Then J(5) = DrD("t1_J0015")
                        If Not IsDBNull(DrD("t1_J0017")) Then J(6) = DrD("t1_J0017")
                        If Not IsDBNull(DrD("t1_J0018")) Then J(7) = DrD("t1_J0018")
                        If Not IsDBNull(DrD("t1_J0019")) Then J(8) = DrD("t1_J0019")
                    End If

                    '３レコード名目を取得()
                    strSQLD = ""
                    strSQLD += "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    strSQLD += " FROM JISY08F42B As t1"
                    ' JISY08F42B is matched on NENDO, TCD and HCD alone, with no DIV filter, and
                    ' again only its first row is used.
                    strSQLD = strSQLD & " WHERE " & " t1.NENDO='" & dtNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & Dr("tb1_TCD") & " AND t1.HCD=" & Dr("tb1_HCD")
                    If DrD IsNot Nothing Then DrD.Dispose()
                    DrD = dbj.ExecuteSql2(strSQLD)
                    If DrD.HasRows = True AndAlso DrD.Read Then
                        If Not IsDBNull(DrD("t1_J3501")) Then JD(0) = DrD("t1_J3501")
                        If Not IsDBNull(DrD("t1_J3502")) Then JD(1) = DrD("t1_J3502")
                        If Not IsDBNull(DrD("t1_J3503")) Then JD(2) = DrD("t1_J3503")
                        If Not IsDBNull(DrD("t1_J3504")) Then JD(3) = DrD("t1_J3504")
                        If Not IsDBNull(DrD("t1_J3505")) Then JD(4) = DrD("t1_J3505")
                        If Not IsDBNull(DrD("t1_J3508")) Then JD(5) = DrD("t1_J3508")
                        If Not IsDBNull(DrD("t1_J3509")) Then JD(6) = DrD("t1_J3509")
                    End If

                    ' Named copies of the second record (J) and third record (JD) feed columns 48
                    ' and 85 to 99.
                    Dim vJ0001 = J(0)
                    Dim vJ0011 = J(1)
                    Dim vJ0012 = J(2)
                    Dim vJ0013 = J(3)
                    Dim vJ0014 = J(4)
                    Dim vJ0015 = J(5)
                    Dim vJ0017 = J(6)
                    Dim vJ0018 = J(7)
                    Dim vJ0019 = J(8)
                    Dim vJ3501 = JD(0)
                    Dim vJ3502 = JD(1)
                    Dim vJ3503 = JD(2)
                    Dim vJ3504 = JD(3)
                    Dim vJ3505 = JD(4)
                    Dim vJ3508 = JD(5)
                    Dim vJ3509 = JD(6)

                    ' OUTCNT is incremented before use, so the new row sits at the new count.
                    ' ReDim Preserve can only grow the last dimension, which is why rows are the
                    ' second index and the 201 columns the first.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Keeps the last two digits of the NENDO year.
                    JISYFDW(0, OUTCNT) = Date.Parse(Dr("tb1_NENDO")).ToString("yy")
                    ' Val then "00" zero-pads the TCD, so 7 becomes "07". HCD below uses "000", so
                    ' 12 becomes "012".
                    JISYFDW(1, OUTCNT) = Val(Dr("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(Dr("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "06"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The DIV of the matching 保険者マスタ row, as found by Refer2, is written as a
                    ' plain number with no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Dr("tb1_HCD") & " and TCD=" & Dr("tb1_TCD"))).ToString("0")
                    ' Column 6 is a fixed 84-space filler.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Pads J0001 with spaces until LenB reports 10. A value whose LenB is 6 gets 4
                    ' spaces. Longer values are passed through untruncated.
                    JISYFDW(47, OUTCNT) = If(LenB(Dr("tb1_J0001")) < 10, Dr("tb1_J0001") & New String(" "c, 10 - LenB(Dr("tb1_J0001"))), Dr("tb1_J0001"))
                    ' Each amount becomes a sign character plus 12 zero-padded digits of its
                    ' absolute value, with any fraction rounded off by the format. For example,
                    ' 1234 gives "0000000001234" and -5 gives "-000000000005".
                    JISYFDW(77, OUTCNT) = If(Dr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(Dr("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Dr("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(Dr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(Dr("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Dr("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(Dr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(Dr("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Dr("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(Dr("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(Dr("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Dr("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(Dr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(Dr("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Dr("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so 0.01234 becomes 1234 and is
                    ' written as "0000000001234".
                    JISYFDW(82, OUTCNT) = If(Dr("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(Dr("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Dr("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(Dr("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(Dr("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Dr("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(Dr("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(Dr("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Dr("tb1_J0019"))).ToString("000000000000"))

                    ' Columns 48 and 85 to 92 repeat the first record's layout, using the DIV 27
                    ' values.
                    JISYFDW(48, OUTCNT) = If(LenB(vJ0001) < 10, vJ0001 & New String(" "c, 10 - LenB(vJ0001)), vJ0001)
                    ' The comparison with 0 converts the string late-bound, so a "0" default takes
                    ' the non-negative branch and gives "0000000000000".
                    JISYFDW(85, OUTCNT) = If(vJ0011 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(vJ0012 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(vJ0013 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(vJ0014 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(vJ0015 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0015)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(vJ0017 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(vJ0018 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(vJ0019 >= 0, "0" & Math.Abs(Decimal.Parse(vJ0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ0019)).ToString("000000000000"))
                    ' Columns 93 to 99 carry the JISY08F42B values in the same signed twelve-digit
                    ' form.
                    JISYFDW(93, OUTCNT) = If(vJ3501 >= 0, "0" & Math.Abs(Decimal.Parse(vJ3501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ3501)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(vJ3502 >= 0, "0" & Math.Abs(Decimal.Parse(vJ3502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ3502)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(vJ3503 >= 0, "0" & Math.Abs(Decimal.Parse(vJ3503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ3503)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(vJ3504 >= 0, "0" & Math.Abs(Decimal.Parse(vJ3504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ3504)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(vJ3505 >= 0, "0" & Math.Abs(Decimal.Parse(vJ3505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ3505)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(vJ3508 >= 0, "0" & Math.Abs(Decimal.Parse(vJ3508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ3508)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(vJ3509 >= 0, "0" & Math.Abs(Decimal.Parse(vJ3509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vJ3509)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' Wraps any failure with the method name prefixed to its message and keeps the
            ' original as the inner exception.
            Throw New Exception(constNAME & " " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, releasing both readers.
            If DrD IsNot Nothing Then DrD.Dispose()
            If Not Dr Is Nothing Then
                Dr.Dispose()
            End If
        End Try

        ' Reached only when every row was written without an exception.
        DJOY07046F06 = True

    End Function

End Class
