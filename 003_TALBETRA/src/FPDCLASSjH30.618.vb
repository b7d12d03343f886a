' Builds fixed-width output records for file number 08 and appends them to the shared JISYFDW
' array, counting them in OUTCNT. One main query picks DIV 35 rows of JISY08KF731 for a year
' range, a prefecture, a KBN and optionally one insurer, limited to insurers that exist in 保険者マスタ,
' have a 報告マスタ J_FPD of 1 and are not codes 901 to 914. For each of those rows, two detail queries
' fetch the DIV 36 row with the same key from JISY08KF731 and the matching row from JISY08KF732.
' Missing amounts from these queries default to "0". Each record gets header fields, space-padded
' codes and signed 13-character amounts in fixed slots of JISYFDW. ToNumericLiteral11 checks the
' numeric codes, which are pasted into the SQL without quotes.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds are compared as strings by an inclusive BETWEEN. The method needs dbj,
    ''' OUTCNT and JISYFDW to be ready before it is called. Because ReDim Preserve can change only
    ''' the last dimension, any earlier sizing of JISYFDW must also use a first bound of 200. When
    ''' the method finishes it returns True; any failure reaches the caller as an exception instead.
    ''' </summary>
    Public Function DJOY070321F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim jdr As OdbcDataReader = Nothing
        Dim tdr As OdbcDataReader = Nothing
        Dim SQLs As String = ""
        Dim SQLt As String = ""

        ' The prefecture code is always checked. An empty or non-digit value throws
        ' ArgumentException before any query runs.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = ToNumericLiteral11(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' An empty insurer code selects every qualifying insurer through the first branch below.
        ' Any other value is checked the same way as the prefecture code.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <> "" Then gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = ToNumericLiteral11(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)

        SQLs = "Select "
        SQLs &= " tb1.NENDO As tb1_NENDO"
        SQLs &= ", tb1.TCD As tb1_TCD"
        SQLs &= ", tb1.HCD As tb1_HCD"
        SQLs &= ", tb1.J0001 As tb1_J0001"
        SQLs &= ", tb1.J0011 As tb1_J0011"
        SQLs &= ", tb1.J0012 As tb1_J0012"
        SQLs &= ", tb1.J0013 As tb1_J0013"
        SQLs &= ", tb1.J0014 As tb1_J0014"
        SQLs &= ", tb1.J0015 As tb1_J0015"
        SQLs &= ", tb1.J0017 As tb1_J0017"
        SQLs &= ", tb1.J0018 As tb1_J0018"
        SQLs &= ", tb1.J0019 As tb1_J0019"
        SQLs &= ", tb1.NENDO  As tb1_NENDO "       '2017/3/16 タイPG 追加
        SQLs &= ", tb1.TCD  As tb1_TCD "       '2017/3/16 タイPG 追加
        SQLs &= ", tb1.HCD  As tb1_HCD "       '2017/3/16 タイPG 追加
        SQLs &= ", tb1.KBN  As tb1_KBN "       '2017/3/16 タイPG 追加
        SQLs &= ", tb1.KBN As tb1_KBN"
        SQLs &= " from JISY08KF731 As tb1 "
        ' The two branches build the same filter, except that the second one also restricts
        ' tb1.HCD to one insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLs += " where "
            ' Single quotes are doubled, so a year value cannot end the SQL string literal early.
            SQLs += " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SQLs += "  and  "
            ' The prefecture code goes in without quotes, which is why it must first pass the
            ' digit-only check in ToNumericLiteral11.
            SQLs += " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
            SQLs += "  and  "
            SQLs += " tb1.DIV=35"
            SQLs += " and  "
            SQLs += " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
                     " tb1.HCD and TCD=tb1.TCD) "
            SQLs += " and  "
            ' If 報告マスタ has no row for the TCD/HCD pair, the subquery yields NULL, the comparison
            ' with 1 is not true, and the row is dropped.
            SQLs += " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
            " and   HCD=tb1.HCD)=1 and " & _
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " & _
            "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and " & _
            "tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " & _
            "tb1.HCD<>'913' and tb1.HCD<>'914')  "
            SQLs += " and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            SQLs += " where "
            SQLs += " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SQLs += "  and  "
            SQLs += " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
            SQLs += "   and  "
            SQLs += " tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
            SQLs += "   and  "
            SQLs += " tb1.DIV=35"
            SQLs += " and  "
            SQLs += " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
                     " tb1.HCD and TCD=tb1.TCD) "
            SQLs += " and  "
            SQLs += " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
            " and   HCD=tb1.HCD)=1 and " & _
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " & _
            "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and " & _
            "tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " & _
            "tb1.HCD<>'913' and tb1.HCD<>'914')  "
            SQLs += " and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If
        ' The function result is set to False first and becomes True only after the Try block
        ' finishes without an exception.
        DJOY070321F08 = False
        Try

            jdr = dbj.ExecuteSql2(SQLs)

            ' If no row matches, nothing is appended, OUTCNT is left unchanged, and the function
            ' still returns True.
            If jdr.HasRows Then
                While jdr.Read
                    ' NENDO is converted to a date so it can be written back into the detail
                    ' queries in a single yyyy/MM/dd form.
                    Dim w_nendo = CDate(jdr("tb1_NENDO")) '年度
                    SQLt = ""
                    SQLt += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SQLt += " FROM JISY08KF731 As t1"
                    ' The detail row must match this DIV 35 row on NENDO, TCD, HCD and KBN. TCD
                    ' and HCD are copied from the reader without quotes.
                    SQLt += " WHERE " &
                        " t1.NENDO='" & w_nendo.ToString("yyyy/MM/dd") & "'" &
                        " AND t1.TCD=" & jdr("tb1_TCD") &
                        " AND t1.HCD=" & jdr("tb1_HCD") &
                        " AND t1.KBN   = '" & Replace(CStr(jdr("tb1_KBN")), "'", "''") & "'"

                    ' The SQL evaluates 1+35 to 36, so this selects the companion DIV 36 row for
                    ' the same key.
                    SQLt += " AND t1.DIV=1+35"
                    ' The previous detail reader is disposed before the variable is reused, so no
                    ' more than one detail reader is open at a time.
                    If tdr IsNot Nothing Then tdr.Dispose()
                    tdr = dbj.ExecuteSql2(SQLt)
                    ' Only slots 0 to 8 are used. An amount slot keeps "0" when there is no
                    ' matching row or the column is DBNull.
                    Dim KJY As String() = New String(9) {}
                    ' The loop starts at 1, so slot 0 (J0001) is left as Nothing rather than "0"
                    ' when there is no row or the column is DBNull.
                    For k As Integer = 1 To 8
                        KJY(k) = "0"
                    Next
                    ' Only the first matching row is read; any further rows are ignored.
                    If tdr.HasRows AndAlso tdr.Read() Then

                        If Not IsDBNull(tdr("t1_J0001")) Then KJY(0) = tdr("t1_J0001")
                        If Not IsDBNull(tdr("t1_J0011")) Then KJY(1) = tdr("t1_J0011")
                        If Not IsDBNull(tdr("t1_J0012")) Then KJY(2) = tdr("t1_J0012")
                        If Not IsDBNull(tdr("t1_J0013")) Then KJY(3) = tdr("t1_J0013")
                        If Not IsDBNull(tdr("t1_J0014")) Then KJY(4) = tdr("t1_J0014")
                        If Not IsDBNull(tdr("t1_J0015")) Then KJY(5) = tdr("t1_J0015")
                        If Not IsDBNull(tdr("t1_J0017")) Then KJY(6) = tdr("t1_J0017")
                        If Not IsDBNull(tdr("t1_J0018")) Then KJY(7) = tdr("t1_J0018")
                        If Not IsDBNull(tdr("t1_J0019")) Then KJY(8) = tdr("t1_J0019")

                    End If

                    SQLt = ""
                    SQLt += "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    ' Unlike the DIV 36 query above, this query on JISY08KF732 has no DIV
                    ' condition.
                    SQLt += " FROM JISY08KF732 As t1"
                    SQLt += " WHERE " &
                        " t1.NENDO='" & w_nendo.ToString("yyyy/MM/dd") & "'" &
                        " AND t1.TCD=" & jdr("tb1_TCD") &
                        " AND t1.HCD=" & jdr("tb1_HCD") &
                        " AND t1.KBN   = '" & Replace(CStr(jdr("tb1_KBN")), "'", "''") & "'"
                    ' The DIV 36 reader is disposed here before the variable holds the JISY08KF732
                    ' reader.
                    If tdr IsNot Nothing Then tdr.Dispose()
                    tdr = dbj.ExecuteSql2(SQLt)
                    Dim MKJY As String() = New String(7) {}
                    For k As Integer = 0 To 6
                        MKJY(k) = "0"
                    Next
                    If tdr.HasRows AndAlso tdr.Read() Then

                        If Not IsDBNull(tdr("t1_J4501")) Then MKJY(0) = tdr("t1_J4501")
                        If Not IsDBNull(tdr("t1_J4502")) Then MKJY(1) = tdr("t1_J4502")
                        If Not IsDBNull(tdr("t1_J4503")) Then MKJY(2) = tdr("t1_J4503")
                        If Not IsDBNull(tdr("t1_J4504")) Then MKJY(3) = tdr("t1_J4504")
                        If Not IsDBNull(tdr("t1_J4505")) Then MKJY(4) = tdr("t1_J4505")
                        If Not IsDBNull(tdr("t1_J4508")) Then MKJY(5) = tdr("t1_J4508")
                        If Not IsDBNull(tdr("t1_J4509")) Then MKJY(6) = tdr("t1_J4509")

                    End If

                    Dim J0001 As String = KJY(0)
                    Dim J0011 As String = KJY(1)
                    Dim J0012 As String = KJY(2)
                    Dim J0013 As String = KJY(3)
                    Dim J0014 As String = KJY(4)
                    Dim J0015 As String = KJY(5)
                    Dim J0017 As String = KJY(6)
                    Dim J0018 As String = KJY(7)
                    Dim J0019 As String = KJY(8)

                    Dim J4501 As String = MKJY(0)
                    Dim J4502 As String = MKJY(1)
                    Dim J4503 As String = MKJY(2)
                    Dim J4504 As String = MKJY(3)
                    Dim J4505 As String = MKJY(4)
                    Dim J4508 As String = MKJY(5)
                    Dim J4509 As String = MKJY(6)

                    '←−－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－ｭ
                    '｜                Ｆ０８：　次世代　　年度情報Ｆ             　　      ｜
                    '｜                          JISY08KF731                                ｜
                    '←－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－ｭ
                    '出力件数カウント＋１
                    OUTCNT += 1
                    ' Each record takes a new last index equal to the incremented OUTCNT. Preserve
                    ' keeps every record already written, including those from earlier calls.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' This takes the two-digit year of NENDO; for example, a NENDO of 2019/04/01
                    ' gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(CStr(jdr("tb1_NENDO"))).ToString("yy") '年度
                    ' Val turns the code into a number before padding, so "1" gives "01" and "13"
                    ' stays "13". The insurer code below is padded to three digits in the same
                    ' way, so "5" gives "005".
                    JISYFDW(1, OUTCNT) = Val(jdr("tb1_TCD")).ToString("00") '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(jdr("tb1_HCD")).ToString("000") '保険者番号
                    JISYFDW(3, OUTCNT) = "08" 'ファイル番号
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '情報作成日(西暦年の下２桁+月+日)
                    ' This looks up the insurer's DIV in 保険者マスタ. Val turns an empty or non-numeric
                    ' result into 0, so the field is then "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & jdr("tb1_HCD") & " and TCD=" & jdr("tb1_TCD"))).ToString("0") '↓の情報が１か２か３
                    ' Slot 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) '予備
                    ' J0001 from the DIV 35 row is right-padded with spaces to a width of 10, as
                    ' measured by LenB. Values that are already 10 or longer are kept as they are.
                    JISYFDW(47, OUTCNT) = If(LenB(jdr("tb1_J0001")) < 10, jdr("tb1_J0001") & New String(" "c, 10 - LenB(jdr("tb1_J0001"))), jdr("tb1_J0001")) '保険者番号
                    ' Each amount becomes a sign character followed by a 12-digit absolute value:
                    ' 1234 gives "0000000001234" and -1234 gives "-000000001234". Values with more
                    ' than 12 integer digits make a longer string, because the custom format pads
                    ' but never truncates.
                    JISYFDW(77, OUTCNT) = If(jdr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0011")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0011")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(jdr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0012")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0012")))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(jdr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0013")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0013")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(jdr("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0014")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0014")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(jdr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0015")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0015")))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 0.12345 becomes 12345
                    ' and is written as "0000000012345"; any remaining fraction is rounded away by
                    ' the integer format.
                    JISYFDW(82, OUTCNT) = If(jdr("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(jdr("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0018")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0018")))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(jdr("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0019")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(jdr("tb1_J0019")))).ToString("000000000000"))
                    ' Slot 48 repeats the padding of slot 47, but uses J0001 from the DIV 36 row.
                    ' Slots 85 to 92 are filled from the same DIV 36 values.
                    JISYFDW(48, OUTCNT) = If(LenB(J0001) < 10, J0001 & New String(" "c, 10 - LenB(J0001)), J0001) '保険者番号
                    ' When the DIV 36 or JISY08KF732 row is missing or a column is DBNull, the
                    ' value is "0" and is written as zero.
                    JISYFDW(85, OUTCNT) = If(CDbl(J0011) >= 0, "0" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(CDbl(J0012) >= 0, "0" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(J0013) >= 0, "0" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(J0014) >= 0, "0" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(J0015) >= 0, "0" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"))
                    ' The DIV 36 J0017 gets the same 100000 scaling as slot 82 and goes through
                    ' CDbl before being multiplied.
                    JISYFDW(90, OUTCNT) = If(CDbl(J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(J0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(J0017) * 100000))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(J0018) >= 0, "0" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(J0019) >= 0, "0" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"))
                    ' Slots 93 to 99 hold the JISY08KF732 amounts, in the same signed 13-character
                    ' form.
                    JISYFDW(93, OUTCNT) = If(CDbl(J4501) >= 0, "0" & Math.Abs(Decimal.Parse(J4501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4501)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(J4502) >= 0, "0" & Math.Abs(Decimal.Parse(J4502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4502)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(J4503) >= 0, "0" & Math.Abs(Decimal.Parse(J4503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4503)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(J4504) >= 0, "0" & Math.Abs(Decimal.Parse(J4504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4504)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(J4505) >= 0, "0" & Math.Abs(Decimal.Parse(J4505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4505)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(J4508) >= 0, "0" & Math.Abs(Decimal.Parse(J4508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4508)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(J4509) >= 0, "0" & Math.Abs(Decimal.Parse(J4509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4509)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' The method name is put in front of the message, and the original exception is kept
            ' as InnerException.
            Throw New Exception("DJOY070321F08 " & ex.Message, ex)
        Finally
            ' The Finally block runs on success and on failure, so both readers are closed even
            ' when an exception is rethrown.
            If tdr IsNot Nothing Then tdr.Dispose()
            ' The readers are disposed here.
            If Not jdr Is Nothing Then jdr.Dispose()
        End Try

        ' This line is reached only when the Try block did not throw.
        DJOY070321F08 = True

    End Function

    ''' <summary>
    ''' This accepts only ASCII digits after trimming, so "1a", full-width digits, signs and decimal
    ''' points all throw ArgumentException. The message contains the original untrimmed value.
    ''' </summary>
    Private Shared Function ToNumericLiteral11(ByVal value As String) As String
        ' Leading zeros are kept, so " 013 " is returned as "013", which the database then
        ' compares as the number 13.
        Dim s As String = value.Trim()
        If s.Length = 0 Then Throw New ArgumentException("数値ではありません: " & value)
        For Each c As Char In s
            ' Checking each character against the range '0' to '9' means digits from other scripts
            ' are rejected.
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("数値ではありません: " & value)
        Next
        Return s
    End Function

End Class
