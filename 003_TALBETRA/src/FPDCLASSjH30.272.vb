' Writes the FPD output file for a range of years (NENDO) and one prefecture code, optionally
' narrowed to one insurer code. It builds a query over JISK042, reads the matching rows through
' dbj, and for each row writes two fixed-width Shift_JIS lines: a numeric record typed "01" and a
' text record typed "02". Before that, each row's insurer code is replaced by an old code from
' 保険者マスタ when one exists. The partial-class fields OUTCNT and JISCNT carry the record count:
' OUTCNT is reset on each call and then added to JISCNT, and a file that received no records is
' deleted.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjH30

    ' FPD出力　221007FRG-J014 総報酬対応
    Public Function DJOK0405(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' This is set to True only at the very end, and every failure leaves through the rethrow
        ' in Catch, so a call that returns always returns True.
        Dim fn_return As Boolean

        ' Reader over the query result; it is disposed in Finally whether or not the loop
        ' finished.
        Dim JISDR As OdbcDataReader = Nothing
        ' SQL text built by concatenation below; the year bounds are quoted with single quotes
        ' doubled, while the prefecture and insurer codes go in as numbers through Val.
        Dim WW_TXT As String = ""

        ' Holds both output lines for the current row, CRLFs included, so that one Write call
        ' emits the whole row.
        Dim WW_KDD As String = ""

        ' Old insurer code looked up for each row; it ends up empty when 保険者マスタ returns "0".
        Dim WW_HCD As String

        'REM 介護レコードの作成

        WW_TXT = ""
        ' Columns are read later by their tb1_ aliases, so their order in this list does not
        ' affect the file; the order of the writes below sets the layout.
        WW_TXT = "select "
        WW_TXT = WW_TXT & " tb1.NENDO as tb1_NENDO" ' 年度
        WW_TXT = WW_TXT & ",tb1.TCD as tb1_TCD" ' 都道府県
        WW_TXT = WW_TXT & ",tb1.HCD as tb1_HCD" ' 保険者
        ' J0011 to J0204 (52 columns) become the signed numeric fields of the "01" line.
        WW_TXT = WW_TXT & ",tb1.J0011 as tb1_J0011" '  0009
        WW_TXT = WW_TXT & ",tb1.J0012 as tb1_J0012" '  0010
        WW_TXT = WW_TXT & ",tb1.J0013 as tb1_J0013" '  0020
        WW_TXT = WW_TXT & ",tb1.J0014 as tb1_J0014" '  0030
        WW_TXT = WW_TXT & ",tb1.J0021 as tb1_J0021" '  0040
        WW_TXT = WW_TXT & ",tb1.J0022 as tb1_J0022" '  0050
        WW_TXT = WW_TXT & ",tb1.J0023 as tb1_J0023" '  0060
        WW_TXT = WW_TXT & ",tb1.J0024 as tb1_J0024" '  0070
        WW_TXT = WW_TXT & ",tb1.J0031 as tb1_J0031" '  0080
        WW_TXT = WW_TXT & ",tb1.J0032 as tb1_J0032" '  0090
        WW_TXT = WW_TXT & ",tb1.J0033 as tb1_J0033" '  0100
        WW_TXT = WW_TXT & ",tb1.J0034 as tb1_J0034" '  0110
        WW_TXT = WW_TXT & ",tb1.J0041 as tb1_J0041" '  0120
        WW_TXT = WW_TXT & ",tb1.J0042 as tb1_J0042" '  0130
        WW_TXT = WW_TXT & ",tb1.J0043 as tb1_J0043" '  0140
        WW_TXT = WW_TXT & ",tb1.J0044 as tb1_J0044" '  0150
        WW_TXT = WW_TXT & ",tb1.J0081 as tb1_J0081" '  0270
        WW_TXT = WW_TXT & ",tb1.J0082 as tb1_J0082" '  0280
        WW_TXT = WW_TXT & ",tb1.J0083 as tb1_J0083" '  0290
        WW_TXT = WW_TXT & ",tb1.J0084 as tb1_J0084" '  0300
        WW_TXT = WW_TXT & ",tb1.J0091 as tb1_J0091" '  0310
        WW_TXT = WW_TXT & ",tb1.J0092 as tb1_J0092" '  0320
        WW_TXT = WW_TXT & ",tb1.J0093 as tb1_J0093" '  0330
        WW_TXT = WW_TXT & ",tb1.J0094 as tb1_J0094" '  0340
        WW_TXT = WW_TXT & ",tb1.J0101 as tb1_J0101" '  0350
        WW_TXT = WW_TXT & ",tb1.J0102 as tb1_J0102" '  0360
        WW_TXT = WW_TXT & ",tb1.J0103 as tb1_J0103" '  0370
        WW_TXT = WW_TXT & ",tb1.J0104 as tb1_J0104" '  0380
        WW_TXT = WW_TXT & ",tb1.J0111 as tb1_J0111" '  0390
        WW_TXT = WW_TXT & ",tb1.J0112 as tb1_J0112" '  0400
        WW_TXT = WW_TXT & ",tb1.J0113 as tb1_J0113" '  0410
        WW_TXT = WW_TXT & ",tb1.J0114 as tb1_J0114" '  0420
        WW_TXT = WW_TXT & ",tb1.J0121 as tb1_J0121" '  0430
        WW_TXT = WW_TXT & ",tb1.J0122 as tb1_J0122" '  0440
        WW_TXT = WW_TXT & ",tb1.J0123 as tb1_J0123" '  0450
        WW_TXT = WW_TXT & ",tb1.J0124 as tb1_J0124" '  0460
        WW_TXT = WW_TXT & ",tb1.J0131 as tb1_J0131" '  0470
        WW_TXT = WW_TXT & ",tb1.J0132 as tb1_J0132" '  0480
        WW_TXT = WW_TXT & ",tb1.J0133 as tb1_J0133" '  0490
        WW_TXT = WW_TXT & ",tb1.J0134 as tb1_J0134" '  0500
        WW_TXT = WW_TXT & ",tb1.J0181 as tb1_J0181" '  0580
        WW_TXT = WW_TXT & ",tb1.J0182 as tb1_J0182" '  0590
        WW_TXT = WW_TXT & ",tb1.J0183 as tb1_J0183" '  0600
        WW_TXT = WW_TXT & ",tb1.J0184 as tb1_J0184" '  0610
        WW_TXT = WW_TXT & ",tb1.J0191 as tb1_J0191" '  0620
        WW_TXT = WW_TXT & ",tb1.J0192 as tb1_J0192" '  0630
        WW_TXT = WW_TXT & ",tb1.J0193 as tb1_J0193" '  0640
        WW_TXT = WW_TXT & ",tb1.J0194 as tb1_J0194" '  0650
        WW_TXT = WW_TXT & ",tb1.J0201 as tb1_J0201" '  0660
        WW_TXT = WW_TXT & ",tb1.J0202 as tb1_J0202" '  0670
        WW_TXT = WW_TXT & ",tb1.J0203 as tb1_J0203" '  0680
        WW_TXT = WW_TXT & ",tb1.J0204 as tb1_J0204" '  0690
        ' J0002, J0003, J0004 and J0151 to J0154 feed the text fields of the "02" line.
        WW_TXT = WW_TXT & ",tb1.J0002 as tb1_J0002" '  0001
        WW_TXT = WW_TXT & ",tb1.J0003 as tb1_J0003" '  0006
        WW_TXT = WW_TXT & ",tb1.J0004 as tb1_J0004" '  0008
        WW_TXT = WW_TXT & ",tb1.J0151 as tb1_J0151" '  0840
        WW_TXT = WW_TXT & ",tb1.J0152 as tb1_J0152" '  0870
        WW_TXT = WW_TXT & ",tb1.J0153 as tb1_J0153" '  0900
        WW_TXT = WW_TXT & ",tb1.J0154 as tb1_J0154" '  0930
        WW_TXT = WW_TXT & " from JISK042 as tb1 "
        ' An empty insurer code selects every insurer of the prefecture; otherwise only that one
        ' is selected. Both branches apply the same filters: a 保険者マスタ entry must exist for the
        ' same TCD and HCD, the 報告マスタ J_FPD value must be 1, and HCD must not be any of '901' to
        ' '914'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            WW_TXT = WW_TXT & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " " _
                & "and " _
                & "  EXISTS" _
                & "(" _
                & "SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                & " tb1.HCD and TCD=tb1.TCD)" _
                & "  and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and " _
                & "tb1.HCD<>'903' and" _
                & " tb1.HCD<>'904' and" _
                & " tb1.HCD<>'905' and" _
                & " tb1.HCD<>'906' and" _
                & " tb1.HCD<>'907' and" _
                & " tb1.HCD<>'908' and" _
                & " tb1.HCD<>'909' and" _
                & " tb1.HCD<>'910' and" _
                & " tb1.HCD<>'911' and" _
                & " tb1.HCD<>'912' and" _
                & " tb1.HCD<>'913' and" _
                & " tb1.HCD<>'914')"
        Else
            ' Val turns the insurer code into a number, so "045" becomes 45 and a non-numeric code
            ' becomes 0.
            WW_TXT = WW_TXT & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " " _
                & "  and " _
                & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) & " " _
                & "and " _
                & "  EXISTS" _
                & "(" _
                & "SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                & " tb1.HCD and TCD=tb1.TCD)" _
                & "  and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and " _
                & "tb1.HCD<>'903' and" _
                & " tb1.HCD<>'904' and" _
                & " tb1.HCD<>'905' and" _
                & " tb1.HCD<>'906' and" _
                & " tb1.HCD<>'907' and" _
                & " tb1.HCD<>'908' and" _
                & " tb1.HCD<>'909' and" _
                & " tb1.HCD<>'910' and" _
                & " tb1.HCD<>'911' and" _
                & " tb1.HCD<>'912' and" _
                & " tb1.HCD<>'913' and" _
                & " tb1.HCD<>'914')" _
                & " "
        End If
        ' Output is grouped by prefecture, then by insurer; rows of the same pair for different
        ' years have no order set by the query.
        WW_TXT = WW_TXT & " ORDER BY TCD ASC , HCD ASC "

        fn_return = False
        Dim objFS As System.IO.StreamWriter = Nothing

        Try

            ' OUTCNT counts rows written in this call (two lines per row) and is reset before the
            ' file is opened, so the test in Finally sees only this call's output.
            OUTCNT = 0

            ' Code page 932 is Shift_JIS, the encoding used for every line of the file.
            Dim WW_ENCODE As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' False means any existing file at gPATH is overwritten rather than appended to.
            objFS = New System.IO.StreamWriter(gPATH, False, WW_ENCODE)

            JISDR = dbj.ExecuteSql2(WW_TXT)

            ' With no rows, nothing is written and OUTCNT stays 0, so Finally deletes the empty
            ' file.
            If JISDR.HasRows Then
                While JISDR.Read
                    Dim WW_NENDO_W As Date = JISDR("tb1_NENDO")

                    ' Refer is given a table, a column and a condition built from this row's HCD
                    ' and TCD as unquoted numbers.
                    WW_HCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISDR("tb1_HCD") & " and TCD=" & JISDR("tb1_TCD")) ' 新保険コードを変換
                    ' A returned "0" is treated the same as having no old code.
                    If WW_HCD = "0" Then
                        WW_HCD = ""
                    End If
                    ' Code used in both headers: the old code when present, otherwise the row's
                    ' own HCD.
                    Dim WW_HCD02 As String = If(WW_HCD <> "", WW_HCD, JISDR("tb1_HCD"))

                    ' Both lines begin with the same 100-character header: 2-digit year, 2-digit
                    ' TCD, 3-digit insurer code, 2-digit record type, today's yyMMdd, one DIV
                    ' digit, then 84 spaces. Example: year 2022, TCD 1, code 45, DIV 2 gives "22"
                    ' "01" "045" "01", six date digits, "2".
                    WW_KDD = ""
                    ' NENDO is parsed as a date and only its two-digit year is kept.
                    WW_KDD &= Date.Parse(CStr(JISDR("tb1_NENDO"))).ToString("yy")
                    ' Val followed by the "00" format pads the value, so TCD 1 gives "01"; a value
                    ' over 99 would give more digits.
                    WW_KDD &= Val(JISDR("tb1_TCD")).ToString("00")
                    WW_KDD &= Val(WW_HCD02).ToString("000")
                    WW_KDD &= "01"
                    ' This is the run date, not a date from the data, so rerunning on another day
                    ' changes the header.
                    WW_KDD &= Date.Today.ToString("yyMMdd")
                    ' The DIV lookup is written as one digit; Val of an empty or non-numeric
                    ' result gives 0, written as "0".
                    WW_KDD &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & JISDR("tb1_HCD") & " and TCD=" & JISDR("tb1_TCD"))).ToString("0")
                    WW_KDD &= Space(84)

                    ' Each amount becomes 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value padded to 12 digits. Example: 5678 gives
                    ' "0000000005678" and -1234 gives "-000000001234". An absolute value of 10^12
                    ' or more produces more than 12 digits.
                    WW_KDD &= If(JISDR("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0011"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0012"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0013"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0014"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0021"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0022"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0023"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0024") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0024"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0024"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0031"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0032"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0033") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0033"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0034") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0034"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0034"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0041"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0042"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0043"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0044") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0044"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0044"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0081"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0082"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0083"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0084") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0084"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0084"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0091"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0092"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0093"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0094") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0094"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0094"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0101"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0102"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0103"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0104") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0104"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0111"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0112"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0113"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0114") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0114"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0114"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0121"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0122"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0123") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0123"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0123"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0124") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0124"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0124"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0131"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0132"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0133"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0134") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0134"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0134"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0181"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0182"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0183") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0183"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0183"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0184") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0184"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0184"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0191"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0192"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0193"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0193"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0194") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0194"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0194"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0201") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0201"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0202") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0202"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0203") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0203"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0203"))).ToString("000000000000"))
                    WW_KDD &= If(JISDR("tb1_J0204") >= 0, "0" & Math.Abs(Decimal.Parse(JISDR("tb1_J0204"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JISDR("tb1_J0204"))).ToString("000000000000"))

                    ' The 100-character header plus 52 fields of 13 characters makes 776; these
                    ' 248 spaces bring the line to 1024 characters before the CRLF.
                    WW_KDD &= Space(248)
                    WW_KDD &= vbCrLf

                    'REM データレコードの作成
                    WW_KDD &= Date.Parse(CStr(JISDR("tb1_NENDO"))).ToString("yy")
                    WW_KDD &= Val(JISDR("tb1_TCD")).ToString("00")
                    WW_KDD &= Val(WW_HCD02).ToString("000")
                    ' "02" marks the text line; the rest of its header matches the "01" line.
                    WW_KDD &= "02"
                    WW_KDD &= Date.Today.ToString("yyMMdd")
                    WW_KDD &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & JISDR("tb1_HCD") & " and TCD=" & JISDR("tb1_TCD"))).ToString("0")
                    WW_KDD &= Space(84)

                    ' Text fields are padded with spaces up to a width measured by LenB: 16 and 16
                    ' here, then 30, 30, 30 and 40 below. A value whose LenB already reaches the
                    ' width is appended unchanged.
                    WW_KDD &= If(LenB(JISDR("tb1_J0002")) < 16, JISDR("tb1_J0002") & Space(16 - LenB(JISDR("tb1_J0002"))), JISDR("tb1_J0002"))
                    WW_KDD &= If(LenB(JISDR("tb1_J0003")) < 16, JISDR("tb1_J0003") & Space(16 - LenB(JISDR("tb1_J0003"))), JISDR("tb1_J0003"))
                    ' A null J0004 is written as six zeros; otherwise GetWareki2 formats it with
                    ' the pattern "JJMMdd".
                    WW_KDD &= If(Not IsDBNull(JISDR("tb1_J0004")), GetWareki2(CStr(JISDR("tb1_J0004")), "JJMMdd"), "000000")
                    WW_KDD &= If(LenB(JISDR("tb1_J0151")) < 30, JISDR("tb1_J0151") & Space(30 - LenB(JISDR("tb1_J0151"))), JISDR("tb1_J0151"))
                    WW_KDD &= If(LenB(JISDR("tb1_J0152")) < 30, JISDR("tb1_J0152") & Space(30 - LenB(JISDR("tb1_J0152"))), JISDR("tb1_J0152"))
                    WW_KDD &= If(LenB(JISDR("tb1_J0153")) < 30, JISDR("tb1_J0153") & Space(30 - LenB(JISDR("tb1_J0153"))), JISDR("tb1_J0153"))
                    WW_KDD &= If(LenB(JISDR("tb1_J0154")) < 40, JISDR("tb1_J0154") & Space(40 - LenB(JISDR("tb1_J0154"))), JISDR("tb1_J0154"))
                    WW_KDD &= Space(756)
                    WW_KDD &= vbCrLf

                    ' Both lines for the row are written together, so OUTCNT counts rows, not
                    ' lines.
                    objFS.Write(WW_KDD)
                    OUTCNT += 1
                End While
            End If
            ' Closed here on success; Finally closes it again, which is harmless for a
            ' StreamWriter and covers the path where an exception skips this line.
            objFS.Close()

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so callers receive an exception rather than a False result.
            Throw New Exception("DJOK0405 " & ex.Message, ex)
        Finally
            ' The writer must be closed before the delete below, since an open writer still holds
            ' the file.
            If objFS IsNot Nothing Then objFS.Close()
            ' This runs on both success and failure: a file with no rows is removed, otherwise
            ' this call's count is added to JISCNT. After a failure midway, OUTCNT is above 0, so
            ' the partly written file stays and its count is still added before the exception
            ' leaves.
            If OUTCNT = 0 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If
            ' The reader is disposed last; it is Nothing only when the query call did not
            ' complete.
            If JISDR IsNot Nothing Then JISDR.Dispose()
        End Try

        fn_return = True
        Return fn_return

    End Function

End Class
