' Builds fixed-width output records for one prefecture code, and optionally one insurer code, over
' a range of years. It reads the DIV 8 rows of JISY08KF731, and for each one fetches the matching
' DIV 9 row of the same table and the matching row of JISY08KF732. Each outer row becomes one new
' record column of the two-dimensional JISYFDW array. That array and its counter OUTCNT are
' declared outside this method, so records from earlier calls are kept and new ones are appended
' after them. The outer reader stays open while each follow-up query runs, and the follow-up
' reader is disposed before it is reused.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Selects the driving rows, then fills slots 0 to 6, 47, 48 and 77 to 102 of one new JISYFDW
    ''' record per row. Returns True when it finishes, even if no rows matched. Any failure during
    ''' the queries or formatting reaches the caller as an exception, not as a False result.
    ''' </summary>
    Public Function DJOY070311F02(g開始年度 As String, g終了年度 As String, gKBN As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim reader As OdbcDataReader = Nothing
        Dim reader2 As OdbcDataReader = Nothing
        Dim Sql As String = ""
        Dim SSQL As String = ""

        Sql = "Select "
        Sql &= " tb1.NENDO As tb1_NENDO"
        Sql &= ", tb1.TCD As tb1_TCD"
        Sql &= ", tb1.HCD As tb1_HCD"
        Sql &= ", tb1.J0001 As tb1_J0001"
        Sql &= ", tb1.J0011 As tb1_J0011"
        Sql &= ", tb1.J0012 As tb1_J0012"
        Sql &= ", tb1.J0013 As tb1_J0013"
        Sql &= ", tb1.J0014 As tb1_J0014"
        Sql &= ", tb1.J0015 As tb1_J0015"
        Sql &= ", tb1.J0016 As tb1_J0016"
        Sql &= ", tb1.J0017 As tb1_J0017"
        Sql &= ", tb1.J0018 As tb1_J0018"
        Sql &= ", tb1.J0019 As tb1_J0019"
        Sql &= ", tb1.NENDO  As tb1_NENDO "
        Sql &= ", tb1.TCD  As tb1_TCD "
        Sql &= ", tb1.HCD  As tb1_HCD "
        Sql &= ", tb1.KBN  As tb1_KBN "
        Sql &= ", tb1.KBN As tb1_KBN"
        Sql &= " from JISY08KF731 As tb1 "
        ' A blank insurer number selects every insurer in the prefecture, and any other value adds
        ' an HCD filter. In both branches Long.Parse turns the numbers into digits-only text and
        ' drops leading zeros, so "013" becomes 13. A non-numeric value throws here, before the
        ' Try block, so that exception is not wrapped with the method name.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row also needs a matching 保険者マスタ entry and a 報告マスタ row for the same TCD/HCD whose
            ' J_FPD is 1. If that row is missing, the subquery is NULL and the comparison with 1
            ' drops the row. The text HCD codes '901' to '914' are excluded, and the year and KBN
            ' text have their quotes doubled so they stay inside the literals.
            Sql &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & "  and   tb1.DIV=8" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                & "   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            Sql &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & "   and   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                & "   and   tb1.DIV=8" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                & "   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' This False is overwritten by the last line on every normal return, because errors inside
        ' Try are rethrown.
        DJOY070311F02 = False
        Try
            reader = dbj.ExecuteSql2(Sql)
            If reader.HasRows = True Then

                Do While reader.Read
                    ' The row's NENDO must convert to a Date. It is the key for both follow-up
                    ' queries, formatted as yyyy/MM/dd so it matches the outer row's date exactly.
                    Dim w委託者日付 As Date = reader("tb1_NENDO")

                    SSQL = ""
                    SSQL &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SSQL &= " FROM JISY08KF731 As t1"
                    SSQL &= " WHERE " _
                        & " t1.NENDO='" & w委託者日付.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & reader("tb1_TCD") _
                        & " AND t1.HCD=" & reader("tb1_HCD") _
                        & " AND t1.KBN   = '" & Replace(reader("tb1_KBN"), "'", "''") & "'"
                    ' 1+8 is evaluated by the database as 9, so this reads the DIV 9 companion of
                    ' the DIV 8 outer row with the same NENDO, TCD, HCD and KBN.
                    SSQL &= " AND t1.DIV=1+8"

                    ' Disposing the previous follow-up reader before each new query means only one
                    ' follow-up reader is open at a time alongside the outer reader.
                    If reader2 IsNot Nothing Then reader2.Dispose()
                    reader2 = dbj.ExecuteSql2(SSQL)
                    ' A missing row or a null column leaves an amount entry at "0", and the
                    ' amount lines below write zero.
                    Dim SY01(10) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        SY01(k) = "0"
                    Next
                    ' Only the first returned row is read, and any further matches are ignored.
                    If reader2.HasRows = True AndAlso reader2.Read() Then
                        If Not IsDBNull(reader2("t1_J0001")) Then SY01(0) = reader2("t1_J0001")
                        If Not IsDBNull(reader2("t1_J0011")) Then SY01(1) = reader2("t1_J0011")
                        If Not IsDBNull(reader2("t1_J0012")) Then SY01(2) = reader2("t1_J0012")
                        If Not IsDBNull(reader2("t1_J0013")) Then SY01(3) = reader2("t1_J0013")
                        If Not IsDBNull(reader2("t1_J0014")) Then SY01(4) = reader2("t1_J0014")
                        If Not IsDBNull(reader2("t1_J0015")) Then SY01(5) = reader2("t1_J0015")
                        If Not IsDBNull(reader2("t1_J0016")) Then SY01(6) = reader2("t1_J0016")
                        If Not IsDBNull(reader2("t1_J0017")) Then SY01(7) = reader2("t1_J0017")
                        If Not IsDBNull(reader2("t1_J0018")) Then SY01(8) = reader2("t1_J0018")
                        If Not IsDBNull(reader2("t1_J0019")) Then SY01(9) = reader2("t1_J0019")
                    End If

                    SSQL = ""
                    ' J1507 is not selected, so SY02 slots 0 to 5 hold J1501 to J1506, slot 6
                    ' holds J1508 and slot 7 holds J1509.
                    SSQL &= "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    SSQL &= " FROM JISY08KF732 As t1"
                    SSQL &= " WHERE " _
                        & " t1.NENDO='" & w委託者日付.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & reader("tb1_TCD") _
                        & " AND t1.HCD=" & reader("tb1_HCD") _
                        & " AND t1.KBN   = '" & Replace(reader("tb1_KBN"), "'", "''") & "'"

                    If reader2 IsNot Nothing Then reader2.Dispose()
                    reader2 = dbj.ExecuteSql2(SSQL)
                    ' All eight slots start at "0", so a missing JISY08KF732 row or a NULL column
                    ' writes zero amounts into fields 95 to 102.
                    Dim SY02(8) As String
                    For k As Integer = 0 To 7
                        SY02(k) = "0"
                    Next
                    If reader2.HasRows = True AndAlso reader2.Read() Then
                        If Not IsDBNull(reader2("t1_J1501")) Then SY02(0) = reader2("t1_J1501")
                        If Not IsDBNull(reader2("t1_J1502")) Then SY02(1) = reader2("t1_J1502")
                        If Not IsDBNull(reader2("t1_J1503")) Then SY02(2) = reader2("t1_J1503")
                        If Not IsDBNull(reader2("t1_J1504")) Then SY02(3) = reader2("t1_J1504")
                        If Not IsDBNull(reader2("t1_J1505")) Then SY02(4) = reader2("t1_J1505")
                        If Not IsDBNull(reader2("t1_J1506")) Then SY02(5) = reader2("t1_J1506")
                        If Not IsDBNull(reader2("t1_J1508")) Then SY02(6) = reader2("t1_J1508")
                        If Not IsDBNull(reader2("t1_J1509")) Then SY02(7) = reader2("t1_J1509")
                    End If

                    ' The locals map SY01(0) to J0001 and SY01(1) to SY01(9) to J0011 to J0019.
                    ' The SY02 locals map the slots in the same order.
                    Dim SY01_1 As String = SY01(0)
                    Dim SY01_11 As String = SY01(1)
                    Dim SY01_12 As String = SY01(2)
                    Dim SY01_13 As String = SY01(3)
                    Dim SY01_14 As String = SY01(4)
                    Dim SY01_15 As String = SY01(5)
                    Dim SY01_16 As String = SY01(6)
                    Dim SY01_17 As String = SY01(7)
                    Dim SY01_18 As String = SY01(8)
                    Dim SY01_19 As String = SY01(9)

                    Dim SY02_1 As String = SY02(0)
                    Dim SY02_21 As String = SY02(1)
                    Dim SY02_22 As String = SY02(2)
                    Dim SY02_23 As String = SY02(3)
                    Dim SY02_24 As String = SY02(4)
                    Dim SY02_25 As String = SY02(5)
                    Dim SY02_26 As String = SY02(6)
                    Dim SY02_27 As String = SY02(7)

                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so the record number is the
                    ' second subscript and the 201 field slots (0 to 200) stay fixed. Each matched
                    ' row adds exactly one record.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the two-digit year of NENDO is kept.
                    JISYFDW(0, OUTCNT) = Date.Parse(reader("tb1_NENDO")).ToString("yy")
                    ' Numeric codes are zero-padded, so TCD 7 gives "07" and HCD 12 gives "012".
                    JISYFDW(1, OUTCNT) = Val(reader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(reader("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Looks up the insurer's DIV in 保険者マスタ through Refer2. Val turns the result
                    ' into a number, so an empty or non-numeric result is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & reader("tb1_HCD") & " and TCD=" & reader("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = StrDup(84, " ")
                    ' Pads J0001 on the right with spaces until LenB reports 10. If LenB gives 6,
                    ' four spaces are added, and a value already at 10 or more is kept whole, not
                    ' cut.
                    JISYFDW(47, OUTCNT) = If(LenB(reader("tb1_J0001")) < 10, reader("tb1_J0001") & StrDup((10 - LenB(reader("tb1_J0001"))), " "), reader("tb1_J0001"))
                    ' Each amount becomes 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by 12 zero-padded digits of the
                    ' absolute value. For example, 250 gives "0000000000250" and -250 gives
                    ' "-000000000250". The format has no decimal places, so any fraction is
                    ' rounded away.
                    JISYFDW(77, OUTCNT) = If(reader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(reader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(reader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(reader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(reader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(reader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so its fractional digits
                    ' survive as whole digits. For example, 1.5 becomes 150000 and is written as
                    ' "0000000150000".
                    JISYFDW(83, OUTCNT) = If(reader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(reader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(reader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J0019"))).ToString("000000000000"))

                    JISYFDW(48, OUTCNT) = If(LenB(SY01_1) < 10, SY01_1 & StrDup((10 - LenB(SY01_1)), " "), SY01_1)
                    ' The SY01 values are strings, and the comparison with 0 converts them to
                    ' numbers. The "0" default therefore formats as "0000000000000".
                    JISYFDW(86, OUTCNT) = If(SY01_11 >= 0, "0" & Math.Abs(Decimal.Parse(SY01_11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY01_11)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(SY01_12 >= 0, "0" & Math.Abs(Decimal.Parse(SY01_12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY01_12)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(SY01_13 >= 0, "0" & Math.Abs(Decimal.Parse(SY01_13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY01_13)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(SY01_14 >= 0, "0" & Math.Abs(Decimal.Parse(SY01_14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY01_14)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(SY01_15 >= 0, "0" & Math.Abs(Decimal.Parse(SY01_15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY01_15)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(SY01_16 >= 0, "0" & Math.Abs(Decimal.Parse(SY01_16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY01_16)).ToString("000000000000"))
                    ' Uses the same 100000 scaling as field 83, applied here to the DIV 9 row's
                    ' J0017.
                    JISYFDW(92, OUTCNT) = If(SY01_17 >= 0, "0" & Math.Abs(Decimal.Parse(SY01_17 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY01_17 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(SY01_18 >= 0, "0" & Math.Abs(Decimal.Parse(SY01_18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY01_18)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(SY01_19 >= 0, "0" & Math.Abs(Decimal.Parse(SY01_19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY01_19)).ToString("000000000000"))

                    ' Fields 95 to 102 come from JISY08KF732 in the slot order of SY02, using the
                    ' same 13-character signed layout.
                    JISYFDW(95, OUTCNT) = If(SY02_1 >= 0, "0" & Math.Abs(Decimal.Parse(SY02_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY02_1)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(SY02_21 >= 0, "0" & Math.Abs(Decimal.Parse(SY02_21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY02_21)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(SY02_22 >= 0, "0" & Math.Abs(Decimal.Parse(SY02_22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY02_22)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(SY02_23 >= 0, "0" & Math.Abs(Decimal.Parse(SY02_23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY02_23)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(SY02_24 >= 0, "0" & Math.Abs(Decimal.Parse(SY02_24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY02_24)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(SY02_25 >= 0, "0" & Math.Abs(Decimal.Parse(SY02_25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY02_25)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(SY02_26 >= 0, "0" & Math.Abs(Decimal.Parse(SY02_26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY02_26)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(SY02_27 >= 0, "0" & Math.Abs(Decimal.Parse(SY02_27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SY02_27)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY070311F02 " & ex.Message, ex)

        Finally
            ' Runs on both success and failure. reader2 may still hold the last row's JISY08KF732
            ' result, and the outer reader is closed last.
            If reader2 IsNot Nothing Then reader2.Dispose()
            If reader IsNot Nothing Then reader.Dispose()

        End Try
        ' Reached only when the Try block completes without an exception.
        DJOY070311F02 = True
    End Function

End Class
