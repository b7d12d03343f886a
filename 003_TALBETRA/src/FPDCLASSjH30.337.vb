' Reads yearly records for one prefecture, and optionally one insurer, from JISY07001 and lays
' each record out as one column of fixed-width text fields in the shared JISYFDW array, with
' OUTCNT holding the index of the last filled column. For every row that passes the filter,
' DJOY060041 runs a second query on JISY07002 to pick up one more amount, and calls Refer2 for a
' DIV value. Signed amounts become a sign character followed by twelve digits, and text items are
' space-padded to ten. JISYFDW and OUTCNT are reset at the start of every call, so callers must
' read them before calling again.
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row is laid out. Any failure is rethrown wrapped, so a
    ''' caller never receives False. On success, columns 0 through OUTCNT of JISYFDW hold one record
    ''' each, and OUTCNT = -1 means nothing matched.
    ''' </summary>
    Public Function DJOY060041(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Both readers are declared outside the Try so that the Finally block can dispose them
        ' whatever happens inside.
        Dim ds As OdbcDataReader = Nothing
        Dim ds1 As OdbcDataReader = Nothing
        Dim CMDSTR As String = ""
        Dim CMDSTR1 As String = ""
        ' OUTCNTを－１とする
        OUTCNT = -1
        ' Column 0 exists even when no rows match. The first index runs 0 to 200, and this method
        ' fills only slots 0 to 6, 47 to 55 and 77 to 110 of each column, so the other slots stay
        ' Nothing.
        ReDim JISYFDW(200, 0)

        CMDSTR = "Select "
        CMDSTR += " tb1.NENDO As tb1_NENDO"
        CMDSTR += ", tb1.TCD As tb1_TCD"
        CMDSTR += ", tb1.HCD As tb1_HCD"
        CMDSTR += ", tb1.J2021 As tb1_J2021"
        CMDSTR += ", tb1.J2031 As tb1_J2031"
        CMDSTR += ", tb1.J200101 As tb1_J200101"
        CMDSTR += ", tb1.J204101 As tb1_J204101"
        CMDSTR += ", tb1.J204401 As tb1_J204401"
        CMDSTR += ", tb1.J204501 As tb1_J204501"
        CMDSTR += ", tb1.J200102 As tb1_J200102"
        CMDSTR += ", tb1.J204102 As tb1_J204102"
        CMDSTR += ", tb1.J204402 As tb1_J204402"
        CMDSTR += ", tb1.J204502 As tb1_J204502"
        CMDSTR += ", tb1.J200103 As tb1_J200103"
        CMDSTR += ", tb1.J204103 As tb1_J204103"
        CMDSTR += ", tb1.J204403 As tb1_J204403"
        CMDSTR += ", tb1.J204503 As tb1_J204503"
        CMDSTR += ", tb1.J200104 As tb1_J200104"
        CMDSTR += ", tb1.J204104 As tb1_J204104"
        CMDSTR += ", tb1.J204404 As tb1_J204404"
        CMDSTR += ", tb1.J204504 As tb1_J204504"
        CMDSTR += ", tb1.J200105 As tb1_J200105"
        CMDSTR += ", tb1.J204105 As tb1_J204105"
        CMDSTR += ", tb1.J204405 As tb1_J204405"
        CMDSTR += ", tb1.J204505 As tb1_J204505"
        CMDSTR += ", tb1.J200106 As tb1_J200106"
        CMDSTR += ", tb1.J204106 As tb1_J204106"
        CMDSTR += ", tb1.J204406 As tb1_J204406"
        CMDSTR += ", tb1.J204506 As tb1_J204506"
        CMDSTR += ", tb1.J200107 As tb1_J200107"
        CMDSTR += ", tb1.J204107 As tb1_J204107"
        CMDSTR += ", tb1.J204407 As tb1_J204407"
        CMDSTR += ", tb1.J204507 As tb1_J204507"
        CMDSTR += ", tb1.J200108 As tb1_J200108"
        CMDSTR += ", tb1.J204108 As tb1_J204108"
        CMDSTR += ", tb1.J204408 As tb1_J204408"
        CMDSTR += ", tb1.J204508 As tb1_J204508"
        CMDSTR += ", tb1.J200109 As tb1_J200109"
        CMDSTR += ", tb1.J204109 As tb1_J204109"
        CMDSTR += ", tb1.J204409 As tb1_J204409"
        CMDSTR += ", tb1.J204509 As tb1_J204509"
        CMDSTR += ", tb1.NENDO  As tb1_NENDO "
        CMDSTR += ", tb1.TCD  As tb1_TCD "
        CMDSTR += ", tb1.HCD  As tb1_HCD "
        CMDSTR += ", tb1.J2201 As tb1_J2201"
        CMDSTR += ", tb1.J2205 As tb1_J2205"
        CMDSTR += ", tb1.J2211 As tb1_J2211"
        CMDSTR += ", tb1.J2215 As tb1_J2215"
        CMDSTR += " from JISY07001 As tb1 "
        '保険者
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer number, every insurer of the prefecture qualifies. The year bounds
            ' are compared inclusively with their quotes doubled. The prefecture passes through
            ' Val, so only its leading number reaches the SQL ("13" gives 13, "abc" gives 0). A
            ' row must also exist in 保険者マスタ for the same TCD and HCD, have J_FPD = 1 in 報告マスタ,
            ' have an HCD outside '901' to '914', and have DIV 03.
            CMDSTR += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & " " & " and " & " " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & "and " & " " & " EXISTS" & "(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and " & " " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD" & " " & " and " & " " & " HCD=tb1.HCD)=1 and" & " " & " (" & "tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and" & " " & "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and" & " " & "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and" & " tb1.HCD<>'914')" & "   and   " & "tb1.DIV=03"
        Else
            ' Same filter as the branch above, plus HCD equal to Val of the insurer number, so
            ' "012" is compared as 12.
            CMDSTR += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & " " & " and " & " " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " & " and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & "and " & " " & " EXISTS" & "(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and " & " " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD" & " " & " and " & " " & " HCD=tb1.HCD)=1 and" & " " & " (" & "tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and" & " " & "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and" & " " & "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and" & " tb1.HCD<>'914')" & "   and   " & "tb1.DIV=03 "

        End If

        DJOY060041 = False

        Try
            ' If HasRows is False, the loop is skipped, OUTCNT stays -1 and JISYFDW keeps its
            ' single empty column.
            ds = dbj.ExecuteSql2(CMDSTR)
            If ds.HasRows = True Then
                While ds.Read()
                    ' NENDO is held as a DateTime so it can be written as yyyy/MM/dd in the
                    ' follow-up query. That query matches JISY07002 on the same year, prefecture
                    ' and insurer under DIV 03.
                    Dim INYEAR As DateTime = ds("tb1_NENDO")
                    CMDSTR1 = ""
                    CMDSTR1 += "SELECT t1.J2191 As t1_J2191"
                    CMDSTR1 += " FROM JISY07002 As t1"
                    ' TCD and HCD are inserted unquoted, exactly as the main reader returns them.
                    CMDSTR1 += " WHERE " & " t1.NENDO='" & INYEAR.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & ds("tb1_TCD") & " AND t1.HCD=" & ds("tb1_HCD")
                    CMDSTR1 += " AND t1.DIV=03"
                    ds1 = dbj.ExecuteSql2(CMDSTR1)
                    ' TOKKI_01(0) stays Nothing when JISY07002 has no matching row or when J2191
                    ' is null.
                    Dim TOKKI_01(1) As String : Dim TOKKI_K_01 As String
                    '特記事項１
                    If ds1.HasRows = True Then
                        ' Only the first matching row of JISY07002 is read, and any further rows
                        ' are ignored.
                        ds1.Read()
                        If IsDBNull(ds1("t1_J2191")) = False Then
                            TOKKI_01(0) = ds1("t1_J2191")
                        End If
                    End If
                    ' The two-argument If yields "0" when TOKKI_01(0) is Nothing, so the CDbl and
                    ' Decimal.Parse calls for slot 106 always get a string.
                    TOKKI_K_01 = If(TOKKI_01(0), "0")
                    ' The per-row reader is disposed and cleared on each pass, so at most one is
                    ' open at a time and Finally sees it as Nothing after a clean loop.
                    ds1.Dispose()
                    ds1 = Nothing
                    OUTCNT = OUTCNT + 1
                    ' Preserve can only enlarge the last dimension, which is why records run along
                    ' the second index. Earlier columns keep their values as each new one is
                    ' added.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' For example, NENDO 2021/04/01 gives "21", TCD 5 gives "05" and HCD 12 gives
                    ' "012".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(ds("tb1_NENDO")).ToString("yy")  '処理年度
                    JISYFDW(1, OUTCNT) = Val(ds("tb1_TCD")).ToString("00") '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(ds("tb1_HCD")).ToString("000") '保険者番号
                    JISYFDW(3, OUTCNT) = "01"
                    ' Slot 4 is today's date, so the same data run on different days differs in
                    ' this field.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' Refer2 receives the table name, the column and a condition built from this
                    ' row's HCD and TCD. Its result goes through Val, so non-numeric text becomes
                    ' "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & ds("tb1_HCD") & " and TCD=" & ds("tb1_TCD"))).ToString("0")

                    ' Slot 6 is a filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = "".PadRight(84)

                    ' Signed-amount pattern: "0" for zero or positive values and "-" for negative
                    ' ones, followed by the absolute value in at least twelve digits, with any
                    ' fraction rounded by the format. For example, 1234 gives "0000000001234" and
                    ' -1234 gives "-000000001234".
                    JISYFDW(77, OUTCNT) = If(ds("tb1_J2021") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J2021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J2021"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(ds("tb1_J2031") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J2031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J2031"))).ToString("000000000000"))
                    ' Text pattern: when LenB reports less than 10, spaces are appended up to 10.
                    ' Values at 10 or more are kept whole, not cut. Slots 47 to 55 take the nine
                    ' J2001 items in order.
                    JISYFDW(47, OUTCNT) = If(LenB(ds("tb1_J200101")) < 10, ds("tb1_J200101") & "".PadRight(10 - LenB(ds("tb1_J200101"))), ds("tb1_J200101"))
                    ' Group n (01 to 09) fills three consecutive slots starting at 79+3(n-1):
                    ' J2041, then J2044, then J2045. For example, group 04 lands in 88, 89 and 90.
                    JISYFDW(79, OUTCNT) = If(ds("tb1_J204101") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204101"))).ToString("000000000000"))
                    ' J2044 values are multiplied by 100000 before formatting, and only the
                    ' absolute value is written after a fixed "0". For example, 0.12345 gives
                    ' "0000000012345", and -0.12345 gives the same text.
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ds("tb1_J204401") * 100000)).ToString("000000000000").ToString '保険者負担額（給付費等に係るもの）
                    JISYFDW(81, OUTCNT) = If(ds("tb1_J204501") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204501"))).ToString("000000000000"))
                    JISYFDW(48, OUTCNT) = If(LenB(ds("tb1_J200102")) < 10, ds("tb1_J200102") & "".PadRight(10 - LenB(ds("tb1_J200102"))), ds("tb1_J200102"))
                    JISYFDW(82, OUTCNT) = If(ds("tb1_J204102") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204102"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ds("tb1_J204402") * 100000)).ToString("000000000000").ToString '保険者負担額（給付費等に係るもの）
                    JISYFDW(84, OUTCNT) = If(ds("tb1_J204502") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204502"))).ToString("000000000000"))
                    JISYFDW(49, OUTCNT) = If(LenB(ds("tb1_J200103")) < 10, ds("tb1_J200103") & "".PadRight(10 - LenB(ds("tb1_J200103"))), ds("tb1_J200103"))
                    JISYFDW(85, OUTCNT) = If(ds("tb1_J204103") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204103"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ds("tb1_J204403") * 100000)).ToString("000000000000").ToString '保険者負担額（給付費等に係るもの）
                    JISYFDW(87, OUTCNT) = If(ds("tb1_J204503") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204503"))).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If(LenB(ds("tb1_J200104")) < 10, ds("tb1_J200104") & "".PadRight(10 - LenB(ds("tb1_J200104"))), ds("tb1_J200104"))
                    JISYFDW(88, OUTCNT) = If(ds("tb1_J204104") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204104"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ds("tb1_J204404") * 100000)).ToString("000000000000").ToString '保険者負担額（給付費等に係るもの）
                    JISYFDW(90, OUTCNT) = If(ds("tb1_J204504") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204504"))).ToString("000000000000"))
                    JISYFDW(51, OUTCNT) = If(LenB(ds("tb1_J200105")) < 10, ds("tb1_J200105") & "".PadRight(10 - LenB(ds("tb1_J200105"))), ds("tb1_J200105"))
                    JISYFDW(91, OUTCNT) = If(ds("tb1_J204105") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204105"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ds("tb1_J204405") * 100000)).ToString("000000000000").ToString '保険者負担額（給付費等に係るもの）
                    JISYFDW(93, OUTCNT) = If(ds("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204505"))).ToString("000000000000"))
                    JISYFDW(52, OUTCNT) = If(LenB(ds("tb1_J200106")) < 10, ds("tb1_J200106") & "".PadRight(10 - LenB(ds("tb1_J200106"))), ds("tb1_J200106"))
                    JISYFDW(94, OUTCNT) = If(ds("tb1_J204106") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204106"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ds("tb1_J204406") * 100000)).ToString("000000000000").ToString '保険者負担額（給付費等に係るもの）
                    JISYFDW(96, OUTCNT) = If(ds("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204506"))).ToString("000000000000"))
                    JISYFDW(53, OUTCNT) = If(LenB(ds("tb1_J200107")) < 10, ds("tb1_J200107") & "".PadRight(10 - LenB(ds("tb1_J200107"))), ds("tb1_J200107"))
                    JISYFDW(97, OUTCNT) = If(ds("tb1_J204107") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204107"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ds("tb1_J204407") * 100000)).ToString("000000000000").ToString '保険者負担額（給付費等に係るもの）
                    JISYFDW(99, OUTCNT) = If(ds("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204507"))).ToString("000000000000"))
                    JISYFDW(54, OUTCNT) = If(LenB(ds("tb1_J200108")) < 10, ds("tb1_J200108") & "".PadRight(10 - LenB(ds("tb1_J200108"))), ds("tb1_J200108"))
                    JISYFDW(100, OUTCNT) = If(ds("tb1_J204108") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204108"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ds("tb1_J204408") * 100000)).ToString("000000000000").ToString '保険者負担額（給付費等に係るもの）
                    JISYFDW(102, OUTCNT) = If(ds("tb1_J204508") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204508"))).ToString("000000000000"))
                    JISYFDW(55, OUTCNT) = If(LenB(ds("tb1_J200109")) < 10, ds("tb1_J200109") & "".PadRight(10 - LenB(ds("tb1_J200109"))), ds("tb1_J200109"))
                    JISYFDW(103, OUTCNT) = If(ds("tb1_J204109") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204109"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ds("tb1_J204409") * 100000)).ToString("000000000000").ToString '保険者負担額（給付費等に係るもの）
                    JISYFDW(105, OUTCNT) = If(ds("tb1_J204509") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J204509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J204509"))).ToString("000000000000"))

                    ' The JISY07002 amount uses the signed pattern, with CDbl deciding the sign.
                    ' For example, "-50" gives "-000000000050", and a missing value gives
                    ' "0000000000000".
                    JISYFDW(106, OUTCNT) = If(CDbl(TOKKI_K_01) >= 0, "0" & Math.Abs(Decimal.Parse(TOKKI_K_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TOKKI_K_01)).ToString("000000000000"))
                    ' Slots 107 to 110 take J2201, J2205, J2211 and J2215 in that order.
                    JISYFDW(107, OUTCNT) = If(ds("tb1_J2201") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J2201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J2201"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(ds("tb1_J2205") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J2205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J2205"))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(ds("tb1_J2211") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J2211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J2211"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(ds("tb1_J2215") >= 0, "0" & Math.Abs(Decimal.Parse(ds("tb1_J2215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ds("tb1_J2215"))).ToString("000000000000"))

                End While
            End If
        Catch Exp As Exception
            ' Any failure in the queries, lookups or conversions is rethrown with the method name
            ' prefixed and the original kept as the inner exception. OUTCNT and JISYFDW then hold
            ' only the columns finished before the failure.
            Throw New Exception("DJOY060041 " & Exp.Message.ToString, Exp)
        Finally
            ' Both readers are disposed here.
            If Not ds Is Nothing Then
                ' Finally runs on success and on failure alike, so neither reader is left open.
                ' ds1 is normally already Nothing here unless an exception hit mid-row.
                ds.Dispose()
            End If
            If Not ds1 Is Nothing Then
                ds1.Dispose()
            End If
        End Try
        ' This line is reached only when the loop finished without an exception.
        DJOY060041 = True
    End Function

End Class
