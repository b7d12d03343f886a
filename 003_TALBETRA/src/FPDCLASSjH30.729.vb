' Builds fixed-width output records for a range of years from JISY09F21 and JISY09F22, one record
' per qualifying insurer row. An outer query selects DIV 8 rows of JISY09F21 for the given
' prefecture code, and also for the given insurer code when one is supplied. Each selected insurer
' must exist in 保険者マスタ and be flagged J_FPD=1 in 報告マスタ. For each such row, two further queries
' fetch the DIV 9 row of JISY09F21 and the JISY09F22 row with the same NENDO, TCD and HCD. Each
' combined row is appended as a new column of the shared JISYFDW array, and OUTCNT counts the
' columns.
Option Explicit On
Option Strict Off
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every selected row has been appended, including when none match. A failure
    ''' surfaces as an exception, not as False. An empty insurer code selects every insurer of the
    ''' prefecture; a non-empty one narrows the query to that insurer.
    ''' </summary>
    Public Function DJOY08021F02(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' SqlStr holds the outer query; SqlStr2 is rebuilt for each of the two follow-up queries
        ' on every pass of the loop.
        Dim SqlStr As String = "", SqlStr2 As String = ""
        ' RS stays open for the whole loop, while RS2 is reused for both follow-up queries, so
        ' only one follow-up reader is open at a time.
        Dim RS As OdbcDataReader = Nothing
        Dim RS2 As OdbcDataReader = Nothing

        SqlStr = "Select "
        SqlStr += " tb1.NENDO As tb1_NENDO"
        SqlStr += ", tb1.TCD As tb1_TCD"
        SqlStr += ", tb1.HCD As tb1_HCD"
        SqlStr += ", tb1.J0001 As tb1_J0001"
        SqlStr += ", tb1.J0011 As tb1_J0011"
        SqlStr += ", tb1.J0012 As tb1_J0012"
        SqlStr += ", tb1.J0013 As tb1_J0013"
        SqlStr += ", tb1.J0014 As tb1_J0014"
        SqlStr += ", tb1.J0015 As tb1_J0015"
        SqlStr += ", tb1.J0016 As tb1_J0016"
        SqlStr += ", tb1.J0017 As tb1_J0017"
        SqlStr += ", tb1.J0018 As tb1_J0018"
        SqlStr += ", tb1.J0019 As tb1_J0019"
        SqlStr += ", tb1.NENDO  As tb1_NENDO "
        SqlStr += ", tb1.TCD  As tb1_TCD "
        SqlStr += ", tb1.HCD  As tb1_HCD "
        SqlStr += " from JISY09F21 As tb1 "
        ' Both branches apply the same filters; the second only adds HCD equal to the numeric
        ' value of the insurer code. Val turns the codes into numbers, so "013" becomes 13 and a
        ' non-numeric code becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds go in as quoted literals with any single quote doubled, and the
            ' prefecture code goes in unquoted after Val. Rows must be DIV 8, have a 保険者マスタ entry
            ' with the same HCD and TCD, have J_FPD equal to 1 in 報告マスタ, and have an HCD outside
            ' the fourteen codes '901' to '914'.
            SqlStr += " where" & _
                    " " & _
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                    "  and" & _
                    "   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                    " and " & _
                    "  tb1.DIV=8" & _
                    " and " & _
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                    " and " & _
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                    " and   HCD=tb1.HCD)=1" & _
                    " and" & _
                    "  (tb1.HCD<>'901' and tb1.HCD<>'902' and " & _
                    "tb1.HCD<>'903' and tb1.HCD<>'904' and " & _
                    "tb1.HCD<>'905' and tb1.HCD<>'906' and " & _
                    "tb1.HCD<>'907' and tb1.HCD<>'908' and " & _
                    "tb1.HCD<>'909' and tb1.HCD<>'910' and " & _
                    "tb1.HCD<>'911' and tb1.HCD<>'912' and " & _
                    "tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else

            SqlStr += " where" & _
                   " " & _
                   " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                   "  and" & _
                   "   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                    "  and" & _
                    "   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  " & _
                    " and " & _
                    "  tb1.DIV=8" & _
                    " and " & _
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                    " and " & _
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                    " and   HCD=tb1.HCD)=1" & _
                    " and" & _
                    "  (tb1.HCD<>'901' and tb1.HCD<>'902' and " & _
                    "tb1.HCD<>'903' and tb1.HCD<>'904' and " & _
                    "tb1.HCD<>'905' and tb1.HCD<>'906' and " & _
                    "tb1.HCD<>'907' and tb1.HCD<>'908' and " & _
                    "tb1.HCD<>'909' and tb1.HCD<>'910' and " & _
                    "tb1.HCD<>'911' and tb1.HCD<>'912' and " & _
                    "tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If
        ' Set before Try; because the Catch rethrows, a caller only ever receives a value from the
        ' normal return at the end.
        DJOY08021F02 = False
        Try

            RS = dbj.ExecuteSql2(SqlStr)

            If RS.HasRows = True Then
                ' Read is called at the top of each pass, so the loop ends as soon as it returns
                ' False; the HasRows test skips the loop entirely for an empty result.
                Do Until RS.Read <> True

                    ' NENDO is read as a Date and formatted as yyyy/MM/dd so the follow-up queries
                    ' match the same row; for example, 2018-04-01 becomes the literal
                    ' '2018/04/01'.
                    Dim t1_NENDO As Date = RS("tb1_NENDO")
                    SqlStr2 = ""
                    SqlStr2 += "SELECT " &
                        "t1.J0001 As t1_J0001," &
                        "t1.J0011 As t1_J0011," &
                        "t1.J0012 As t1_J0012," &
                        "t1.J0013 As t1_J0013," &
                        "t1.J0014 As t1_J0014," &
                        "t1.J0015 As t1_J0015," &
                        "t1.J0016 As t1_J0016," &
                        "t1.J0017 As t1_J0017," &
                        "t1.J0018 As t1_J0018," &
                        "t1.J0019 As t1_J0019"
                    SqlStr2 += " FROM JISY09F21 As t1"

                    SqlStr2 += " WHERE " &
                        " t1.NENDO='" & t1_NENDO.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & RS("tb1_TCD") & " AND t1.HCD=" & RS("tb1_HCD")
                    ' DIV is written as 1+8, so this query reads the DIV 9 companion of the DIV 8
                    ' row chosen by the outer query.
                    SqlStr2 += " AND t1.DIV=1+8"
                    ' The previous reader is disposed before RS2 is reassigned. On the first pass
                    ' RS2 is still Nothing, and the reader left after the loop is disposed in
                    ' Finally.
                    If RS2 IsNot Nothing Then RS2.Dispose()
                    RS2 = dbj.ExecuteSql2(SqlStr2)
                    ' Declared inside the loop, and index 10 is never filled. An amount entry
                    ' keeps "0" when its row is missing or its column is NULL, and is written as
                    ' zero.
                    Dim J09F21_J0001(10) As String
                    ' k runs from 0 to 9, and k Mod 10 is zero only for k = 0. Slots 1 to 9 are
                    ' therefore preset to "0", while slot 0 (the J0001 text) gets no preset and is
                    ' set only from a non-NULL column.
                    For k As Integer = 0 To 9
                        If k Mod 10 <> 0 Then J09F21_J0001(k) = "0"
                    Next
                    ' Only the first row of the follow-up result is read; further rows with the
                    ' same keys are ignored. Each non-NULL column overwrites its slot in the order
                    ' J0001, then J0011 to J0019.
                    If RS2.HasRows = True AndAlso RS2.Read() Then
                        If IsDBNull(RS2("t1_J0001")) <> True Then J09F21_J0001(0) = RS2("t1_J0001")
                        If IsDBNull(RS2("t1_J0011")) <> True Then J09F21_J0001(1) = RS2("t1_J0011")
                        If IsDBNull(RS2("t1_J0012")) <> True Then J09F21_J0001(2) = RS2("t1_J0012")
                        If IsDBNull(RS2("t1_J0013")) <> True Then J09F21_J0001(3) = RS2("t1_J0013")
                        If IsDBNull(RS2("t1_J0014")) <> True Then J09F21_J0001(4) = RS2("t1_J0014")
                        If IsDBNull(RS2("t1_J0015")) <> True Then J09F21_J0001(5) = RS2("t1_J0015")
                        If IsDBNull(RS2("t1_J0016")) <> True Then J09F21_J0001(6) = RS2("t1_J0016")
                        If IsDBNull(RS2("t1_J0017")) <> True Then J09F21_J0001(7) = RS2("t1_J0017")
                        If IsDBNull(RS2("t1_J0018")) <> True Then J09F21_J0001(8) = RS2("t1_J0018")
                        If IsDBNull(RS2("t1_J0019")) <> True Then J09F21_J0001(9) = RS2("t1_J0019")
                    End If

                    SqlStr2 = ""
                    SqlStr2 += "SELECT " &
                        "t1.J1501 As t1_J1501," &
                        "t1.J1502 As t1_J1502," &
                        "t1.J1503 As t1_J1503," &
                        "t1.J1504 As t1_J1504," &
                        "t1.J1505 As t1_J1505," &
                        "t1.J1506 As t1_J1506," &
                        "t1.J1508 As t1_J1508," &
                        "t1.J1509 As t1_J1509"
                    ' JISY09F22 is filtered on NENDO, TCD and HCD only, with no DIV condition. Its
                    ' eight columns skip J1507, so slot 6 holds J1508 and slot 7 holds J1509.
                    SqlStr2 += " FROM JISY09F22 As t1"

                    SqlStr2 += " WHERE " &
                        " t1.NENDO='" & t1_NENDO.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & RS("tb1_TCD") & " AND t1.HCD=" & RS("tb1_HCD")
                    If RS2 IsNot Nothing Then RS2.Dispose()
                    RS2 = dbj.ExecuteSql2(SqlStr2)
                    ' Slots 0 to 7 all start as "0", including the first, so a missing JISY09F22
                    ' row yields eight zero amounts; slot 8 is never filled.
                    Dim J09F22_J1501(8) As String
                    For k As Integer = 0 To 7
                        J09F22_J1501(k) = "0"
                    Next
                    If RS2.HasRows = True AndAlso RS2.Read() Then
                        If IsDBNull(RS2("t1_J1501")) <> True Then J09F22_J1501(0) = RS2("t1_J1501")
                        If IsDBNull(RS2("t1_J1502")) <> True Then J09F22_J1501(1) = RS2("t1_J1502")
                        If IsDBNull(RS2("t1_J1503")) <> True Then J09F22_J1501(2) = RS2("t1_J1503")
                        If IsDBNull(RS2("t1_J1504")) <> True Then J09F22_J1501(3) = RS2("t1_J1504")
                        If IsDBNull(RS2("t1_J1505")) <> True Then J09F22_J1501(4) = RS2("t1_J1505")
                        If IsDBNull(RS2("t1_J1506")) <> True Then J09F22_J1501(5) = RS2("t1_J1506")
                        If IsDBNull(RS2("t1_J1508")) <> True Then J09F22_J1501(6) = RS2("t1_J1508")
                        If IsDBNull(RS2("t1_J1509")) <> True Then J09F22_J1501(7) = RS2("t1_J1509")
                    End If


                    ' Copies the slots into named locals for the formatting below; their order
                    ' must match the SELECT lists above.
                    Dim J0001 As String = J09F21_J0001(0)
                    Dim J0011 As String = J09F21_J0001(1)
                    Dim J0012 As String = J09F21_J0001(2)
                    Dim J0013 As String = J09F21_J0001(3)
                    Dim J0014 As String = J09F21_J0001(4)
                    Dim J0015 As String = J09F21_J0001(5)
                    Dim J0016 As String = J09F21_J0001(6)
                    Dim J0017 As String = J09F21_J0001(7)
                    Dim J0018 As String = J09F21_J0001(8)
                    Dim J0019 As String = J09F21_J0001(9)

                    Dim J1501 As String = J09F22_J1501(0)
                    Dim J1502 As String = J09F22_J1501(1)
                    Dim J1503 As String = J09F22_J1501(2)
                    Dim J1504 As String = J09F22_J1501(3)
                    Dim J1505 As String = J09F22_J1501(4)
                    Dim J1506 As String = J09F22_J1501(5)
                    Dim J1508 As String = J09F22_J1501(6)
                    Dim J1509 As String = J09F22_J1501(7)

                    ' OUTCNT is raised before the resize, so this record lands one column past the
                    ' previous count and OUTCNT ends as the index of the last record written.
                    OUTCNT = OUTCNT + 1
                    ' Preserve can only grow the last dimension, so every record has the same 201
                    ' slots (0 to 200) and earlier records keep their values. Slots this method
                    ' never assigns, such as 7 to 46, are left as the resize creates them.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Only the two-digit year is kept, so a NENDO of 2018-04-01 yields "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(RS("tb1_NENDO")).ToString("yy")                             ' 0 年度
                    ' The codes are zero-padded after Val: TCD 1 becomes "01", and HCD 7 in the
                    ' next slot becomes "007".
                    JISYFDW(1, OUTCNT) = Val(RS("tb1_TCD")).ToString("00")                                      ' 1 都道府県コード
                    JISYFDW(2, OUTCNT) = Val(RS("tb1_HCD")).ToString("000")                                     ' 2 保険者コード
                    ' Slot 3 is the fixed value "02", and slot 4 is the run date rather than a
                    ' database value, so the same data produces different output on different
                    ' days.
                    JISYFDW(3, OUTCNT) = "02"                                                                   ' 3 データ種別
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                          ' 4 処理年月日
                    ' Refer2 looks up DIV in 保険者マスタ for this HCD and TCD. The result is written as
                    ' a single unpadded digit, and Val turns a non-numeric result into "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))).ToString("0") ' 5 市町村国保区分
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                                                    ' N84 ' 6 ブランク

                    ' Pads the outer row's J0001 with spaces until LenB reaches 10; a value whose
                    ' LenB is 6 gets 4 spaces. Values already at 10 or more pass through unchanged
                    ' and are not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(RS("tb1_J0001")) < 10, RS("tb1_J0001") & New String(" ", 10 - LenB(RS("tb1_J0001"))), RS("tb1_J0001")) ' 47 科目名
                    ' Each amount becomes 13 characters: "0" for zero or positive, or "-" for
                    ' negative, followed by the absolute value in 12 digits. For example, 1234
                    ' gives "0000000001234" and -1234 gives "-000000001234". The 12-digit format
                    ' has no decimal places, so any fraction is rounded off.
                    JISYFDW(77, OUTCNT) = If(RS("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"))              ' 76 0.件数_A
                    JISYFDW(78, OUTCNT) = If(RS("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"))                               ' 77 1.費用額
                    JISYFDW(79, OUTCNT) = If(RS("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(RS("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(RS("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0016"))).ToString("000000000000"))
                    ' Only J0017 is scaled by 100000 before formatting, turning a fractional value
                    ' into a whole number: 0.12345 becomes 12345 and is written as
                    ' "0000000012345".
                    JISYFDW(83, OUTCNT) = If(RS("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(RS("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(RS("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"))
                    ' Slot 48 holds J0001 from the DIV 9 row, padded like slot 47. Slots 86 to 94
                    ' below hold that row's amounts in the same order as slots 77 to 85.
                    JISYFDW(48, OUTCNT) = If(LenB(J0001) < 10, J0001 & New String(" ", 10 - LenB(J0001)), J0001) ' 48 科目名

                    ' These locals are strings, so under Option Strict Off the >= 0 test converts
                    ' the text to a number. A missing DIV 9 row leaves "0", which prints as
                    ' "0000000000000".
                    JISYFDW(86, OUTCNT) = If(J0011 >= 0, "0" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"))     ' 3-1.件数_A
                    JISYFDW(87, OUTCNT) = If(J0012 >= 0, "0" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"))     ' 3-2.費用額
                    JISYFDW(88, OUTCNT) = If(J0013 >= 0, "0" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J0014 >= 0, "0" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J0015 >= 0, "0" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J0016 >= 0, "0" & Math.Abs(Decimal.Parse(J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016)).ToString("000000000000"))
                    ' Applies the same 10^5 scaling as slot 83 to the DIV 9 row's J0017; the
                    ' string times the Double gives a Double, whose text Decimal.Parse reads back.
                    JISYFDW(92, OUTCNT) = If(J0017 >= 0, "0" & Math.Abs(Decimal.Parse(J0017 * 10 ^ 5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017 * 10 ^ 5)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(J0018 >= 0, "0" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J0019 >= 0, "0" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"))

                    ' Slots 95 to 102 take the eight JISY09F22 amounts in SELECT order, so slot
                    ' 101 is J1508 and slot 102 is J1509.
                    JISYFDW(95, OUTCNT) = If(J1501 >= 0, "0" & Math.Abs(Decimal.Parse(J1501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1501)).ToString("000000000000"))     ' 1-1.件数_A
                    JISYFDW(96, OUTCNT) = If(J1502 >= 0, "0" & Math.Abs(Decimal.Parse(J1502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1502)).ToString("000000000000"))     ' 1-2.費用額
                    JISYFDW(97, OUTCNT) = If(J1503 >= 0, "0" & Math.Abs(Decimal.Parse(J1503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1503)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J1504 >= 0, "0" & Math.Abs(Decimal.Parse(J1504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1504)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J1505 >= 0, "0" & Math.Abs(Decimal.Parse(J1505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1505)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J1506 >= 0, "0" & Math.Abs(Decimal.Parse(J1506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1506)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(J1508 >= 0, "0" & Math.Abs(Decimal.Parse(J1508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1508)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J1509 >= 0, "0" & Math.Abs(Decimal.Parse(J1509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1509)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' Any failure, including a parse error on a single row, stops the whole run and is
            ' rethrown with the method name prefixed, keeping the original as the inner exception.
            ' Records already appended to JISYFDW, and the raised OUTCNT, stay in place.
            Throw New Exception("DJOY08021F02 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed before the outer one, and the Nothing checks cover a
            ' failure that happens before either reader was opened.
            If RS2 IsNot Nothing Then RS2.Dispose()
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        ' Reached only when the loop finishes without an exception.
        DJOY08021F02 = True

    End Function

End Class
