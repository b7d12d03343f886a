' Exports rows of JISY083 into a fixed-width Shift_JIS text file at gPATH, writing four
' CRLF-terminated records for each selected row. DJOY07016 first builds one SQL string that
' filters by a year range, a prefecture code and, optionally, one insurer code. It then opens the
' output file, reads the rows in TCD and HCD order and assembles each four-record block in W1DATA.
' Header fields come from the row and from lookups through Refer and Refer2 in 保険者マスタ and 基礎率. The
' class-level counters OUTCNT and JISCNT decide, after the writer is released, whether the file is
' deleted or its row count is added to a running total.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    '基礎年金拠出金FD作成

    Public Function DJOY07016(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside the Try so that the Finally block can dispose it. It stays Nothing if
        ' anything fails before ExecuteSql2 returns a reader.
        Dim myreader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        ' Holds the whole four-record block for one source row. It is reset to "" at the start of
        ' each row and handed to the writer in one Write call.
        Dim W1DATA As String = ""

        ' Every column is given a tb1_ alias, and the loop reads the values back only by those
        ' aliases. Renaming an alias here means renaming it in the loop as well.
        SQLSTR = "select "

        SQLSTR = SQLSTR & " tb1.NENDO as tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD as tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.HCD as tb1_HCD"

        SQLSTR = SQLSTR & ",tb1.NENDO  as tb1_NENDO "
        ' The J columns fall into three runs. J0011–J0062 feed record 01, J0071–J0122 feed record
        ' 02, and J0131–J0193 feed record 03. The gaps in the numbering (for example no J0074 or
        ' J0077) are repeated exactly in the loop. Adding or removing a column changes the record
        ' width, so the trailing padding must change with it.
        SQLSTR = SQLSTR & ",tb1.J0011 as tb1_J0011"
        SQLSTR = SQLSTR & ",tb1.J0012 as tb1_J0012"
        SQLSTR = SQLSTR & ",tb1.J0013 as tb1_J0013"
        SQLSTR = SQLSTR & ",tb1.J0014 as tb1_J0014"
        SQLSTR = SQLSTR & ",tb1.J0015 as tb1_J0015"
        SQLSTR = SQLSTR & ",tb1.J0016 as tb1_J0016"
        SQLSTR = SQLSTR & ",tb1.J0017 as tb1_J0017"
        SQLSTR = SQLSTR & ",tb1.J0018 as tb1_J0018"
        SQLSTR = SQLSTR & ",tb1.J0019 as tb1_J0019"
        SQLSTR = SQLSTR & ",tb1.J0021 as tb1_J0021"
        SQLSTR = SQLSTR & ",tb1.J0022 as tb1_J0022"
        SQLSTR = SQLSTR & ",tb1.J0023 as tb1_J0023"
        SQLSTR = SQLSTR & ",tb1.J0024 as tb1_J0024"
        SQLSTR = SQLSTR & ",tb1.J0025 as tb1_J0025"
        SQLSTR = SQLSTR & ",tb1.J0026 as tb1_J0026"
        SQLSTR = SQLSTR & ",tb1.J0027 as tb1_J0027"
        SQLSTR = SQLSTR & ",tb1.J0028 as tb1_J0028"
        SQLSTR = SQLSTR & ",tb1.J0029 as tb1_J0029"
        SQLSTR = SQLSTR & ",tb1.J0031 as tb1_J0031"
        SQLSTR = SQLSTR & ",tb1.J0032 as tb1_J0032"
        SQLSTR = SQLSTR & ",tb1.J0033 as tb1_J0033"
        SQLSTR = SQLSTR & ",tb1.J0034 as tb1_J0034"
        SQLSTR = SQLSTR & ",tb1.J0035 as tb1_J0035"
        SQLSTR = SQLSTR & ",tb1.J0036 as tb1_J0036"
        SQLSTR = SQLSTR & ",tb1.J0037 as tb1_J0037"
        SQLSTR = SQLSTR & ",tb1.J0038 as tb1_J0038"
        SQLSTR = SQLSTR & ",tb1.J0039 as tb1_J0039"
        SQLSTR = SQLSTR & ",tb1.J0041 as tb1_J0041"
        SQLSTR = SQLSTR & ",tb1.J0042 as tb1_J0042"
        SQLSTR = SQLSTR & ",tb1.J0043 as tb1_J0043"
        SQLSTR = SQLSTR & ",tb1.J0044 as tb1_J0044"
        SQLSTR = SQLSTR & ",tb1.J0045 as tb1_J0045"
        SQLSTR = SQLSTR & ",tb1.J0046 as tb1_J0046"
        SQLSTR = SQLSTR & ",tb1.J0047 as tb1_J0047"
        SQLSTR = SQLSTR & ",tb1.J0048 as tb1_J0048"
        SQLSTR = SQLSTR & ",tb1.J0049 as tb1_J0049"
        SQLSTR = SQLSTR & ",tb1.J0051 as tb1_J0051"
        SQLSTR = SQLSTR & ",tb1.J0052 as tb1_J0052"
        SQLSTR = SQLSTR & ",tb1.J0053 as tb1_J0053"
        SQLSTR = SQLSTR & ",tb1.J0054 as tb1_J0054"
        SQLSTR = SQLSTR & ",tb1.J0055 as tb1_J0055"
        SQLSTR = SQLSTR & ",tb1.J0056 as tb1_J0056"
        SQLSTR = SQLSTR & ",tb1.J0057 as tb1_J0057"
        SQLSTR = SQLSTR & ",tb1.J0058 as tb1_J0058"
        SQLSTR = SQLSTR & ",tb1.J0059 as tb1_J0059"
        SQLSTR = SQLSTR & ",tb1.J0061 as tb1_J0061"
        SQLSTR = SQLSTR & ",tb1.J0062 as tb1_J0062"
        SQLSTR = SQLSTR & ",tb1.J0071 as tb1_J0071"
        SQLSTR = SQLSTR & ",tb1.J0072 as tb1_J0072"
        SQLSTR = SQLSTR & ",tb1.J0073 as tb1_J0073"
        SQLSTR = SQLSTR & ",tb1.J0075 as tb1_J0075"
        SQLSTR = SQLSTR & ",tb1.J0076 as tb1_J0076"
        SQLSTR = SQLSTR & ",tb1.J0078 as tb1_J0078"
        SQLSTR = SQLSTR & ",tb1.J0079 as tb1_J0079"
        SQLSTR = SQLSTR & ",tb1.J0081 as tb1_J0081"
        SQLSTR = SQLSTR & ",tb1.J0082 as tb1_J0082"
        SQLSTR = SQLSTR & ",tb1.J0083 as tb1_J0083"
        SQLSTR = SQLSTR & ",tb1.J0085 as tb1_J0085"
        SQLSTR = SQLSTR & ",tb1.J0086 as tb1_J0086"
        SQLSTR = SQLSTR & ",tb1.J0088 as tb1_J0088"
        SQLSTR = SQLSTR & ",tb1.J0089 as tb1_J0089"
        SQLSTR = SQLSTR & ",tb1.J0091 as tb1_J0091"
        SQLSTR = SQLSTR & ",tb1.J0092 as tb1_J0092"
        SQLSTR = SQLSTR & ",tb1.J0093 as tb1_J0093"
        SQLSTR = SQLSTR & ",tb1.J0095 as tb1_J0095"
        SQLSTR = SQLSTR & ",tb1.J0096 as tb1_J0096"
        SQLSTR = SQLSTR & ",tb1.J0098 as tb1_J0098"
        SQLSTR = SQLSTR & ",tb1.J0099 as tb1_J0099"
        SQLSTR = SQLSTR & ",tb1.J0101 as tb1_J0101"
        SQLSTR = SQLSTR & ",tb1.J0102 as tb1_J0102"
        SQLSTR = SQLSTR & ",tb1.J0103 as tb1_J0103"
        SQLSTR = SQLSTR & ",tb1.J0105 as tb1_J0105"
        SQLSTR = SQLSTR & ",tb1.J0106 as tb1_J0106"
        SQLSTR = SQLSTR & ",tb1.J0108 as tb1_J0108"
        SQLSTR = SQLSTR & ",tb1.J0109 as tb1_J0109"
        SQLSTR = SQLSTR & ",tb1.J0111 as tb1_J0111"
        SQLSTR = SQLSTR & ",tb1.J0112 as tb1_J0112"
        SQLSTR = SQLSTR & ",tb1.J0113 as tb1_J0113"
        SQLSTR = SQLSTR & ",tb1.J0115 as tb1_J0115"
        SQLSTR = SQLSTR & ",tb1.J0116 as tb1_J0116"
        SQLSTR = SQLSTR & ",tb1.J0118 as tb1_J0118"
        SQLSTR = SQLSTR & ",tb1.J0119 as tb1_J0119"
        SQLSTR = SQLSTR & ",tb1.J0121 as tb1_J0121"
        SQLSTR = SQLSTR & ",tb1.J0122 as tb1_J0122"
        SQLSTR = SQLSTR & ",tb1.J0131 as tb1_J0131"
        SQLSTR = SQLSTR & ",tb1.J0132 as tb1_J0132"
        SQLSTR = SQLSTR & ",tb1.J0133 as tb1_J0133"
        SQLSTR = SQLSTR & ",tb1.J0134 as tb1_J0134"
        SQLSTR = SQLSTR & ",tb1.J0135 as tb1_J0135"
        SQLSTR = SQLSTR & ",tb1.J0136 as tb1_J0136"
        SQLSTR = SQLSTR & ",tb1.J0137 as tb1_J0137"
        SQLSTR = SQLSTR & ",tb1.J0138 as tb1_J0138"
        SQLSTR = SQLSTR & ",tb1.J0139 as tb1_J0139"
        SQLSTR = SQLSTR & ",tb1.J0141 as tb1_J0141"
        SQLSTR = SQLSTR & ",tb1.J0142 as tb1_J0142"
        SQLSTR = SQLSTR & ",tb1.J0143 as tb1_J0143"
        SQLSTR = SQLSTR & ",tb1.J0144 as tb1_J0144"
        SQLSTR = SQLSTR & ",tb1.J0145 as tb1_J0145"
        SQLSTR = SQLSTR & ",tb1.J0146 as tb1_J0146"
        SQLSTR = SQLSTR & ",tb1.J0147 as tb1_J0147"
        SQLSTR = SQLSTR & ",tb1.J0148 as tb1_J0148"
        SQLSTR = SQLSTR & ",tb1.J0149 as tb1_J0149"
        SQLSTR = SQLSTR & ",tb1.J0151 as tb1_J0151"
        SQLSTR = SQLSTR & ",tb1.J0152 as tb1_J0152"
        SQLSTR = SQLSTR & ",tb1.J0161 as tb1_J0161"
        SQLSTR = SQLSTR & ",tb1.J0162 as tb1_J0162"
        SQLSTR = SQLSTR & ",tb1.J0163 as tb1_J0163"
        SQLSTR = SQLSTR & ",tb1.J0165 as tb1_J0165"
        SQLSTR = SQLSTR & ",tb1.J0166 as tb1_J0166"
        SQLSTR = SQLSTR & ",tb1.J0167 as tb1_J0167"
        SQLSTR = SQLSTR & ",tb1.J0168 as tb1_J0168"
        SQLSTR = SQLSTR & ",tb1.J0169 as tb1_J0169"
        SQLSTR = SQLSTR & ",tb1.J0171 as tb1_J0171"
        SQLSTR = SQLSTR & ",tb1.J0172 as tb1_J0172"
        SQLSTR = SQLSTR & ",tb1.J0173 as tb1_J0173"
        SQLSTR = SQLSTR & ",tb1.J0175 as tb1_J0175"
        SQLSTR = SQLSTR & ",tb1.J0176 as tb1_J0176"
        SQLSTR = SQLSTR & ",tb1.J0177 as tb1_J0177"
        SQLSTR = SQLSTR & ",tb1.J0178 as tb1_J0178"
        SQLSTR = SQLSTR & ",tb1.J0179 as tb1_J0179"
        SQLSTR = SQLSTR & ",tb1.J0181 as tb1_J0181"
        SQLSTR = SQLSTR & ",tb1.J0182 as tb1_J0182"
        SQLSTR = SQLSTR & ",tb1.J0191 as tb1_J0191"
        SQLSTR = SQLSTR & ",tb1.J0192 as tb1_J0192"
        SQLSTR = SQLSTR & ",tb1.J0193 as tb1_J0193"

        ' The ten input-flag columns are used only in record 04, where they are written as they
        ' stand.
        SQLSTR = SQLSTR & ",tb1.入力フラグ01 AS tb1_入力フラグ01"
        SQLSTR = SQLSTR & ",tb1.入力フラグ02 AS tb1_入力フラグ02"
        SQLSTR = SQLSTR & ",tb1.入力フラグ03 AS tb1_入力フラグ03"
        SQLSTR = SQLSTR & ",tb1.入力フラグ04 AS tb1_入力フラグ04"
        SQLSTR = SQLSTR & ",tb1.入力フラグ05 AS tb1_入力フラグ05"
        SQLSTR = SQLSTR & ",tb1.入力フラグ06 AS tb1_入力フラグ06"
        SQLSTR = SQLSTR & ",tb1.入力フラグ07 AS tb1_入力フラグ07"
        SQLSTR = SQLSTR & ",tb1.入力フラグ08 AS tb1_入力フラグ08"
        SQLSTR = SQLSTR & ",tb1.入力フラグ09 AS tb1_入力フラグ09"
        SQLSTR = SQLSTR & ",tb1.入力フラグ10 AS tb1_入力フラグ10"

        ' The same base filter is built in both branches below. The only difference is the extra
        ' HCD condition when a single insurer is requested.
        SQLSTR = SQLSTR & " from JISY083 as tb1 "
        ' An empty insurer number selects every insurer of the prefecture that passes the other
        ' conditions. Any other value restricts the export to that one HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds go in as quoted literals with each single quote doubled. BETWEEN
            ' includes both bounds, so equal start and end years select a single year.
            SQLSTR = SQLSTR & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' The prefecture number is passed through Val, so only its leading numeric part is
            ' used. For example, "13" becomes 13, and a non-numeric value becomes 0.
            SQLSTR = SQLSTR & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' Keeps only rows whose HCD and TCD pair exists in 保険者マスタ. The loop later looks up
            ' OLDHCD and DIV by that same pair.
            SQLSTR = SQLSTR & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' The scalar subquery must return 1. A row with no matching 報告マスタ entry yields NULL,
            ' the comparison is not true, and the row is dropped.
            SQLSTR = SQLSTR & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            ' Excludes the fourteen insurer codes 901 to 914, compared as string literals against
            ' tb1.HCD.
            SQLSTR = SQLSTR & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQLSTR = SQLSTR & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SQLSTR = SQLSTR & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' Val turns the insurer number into a plain integer before it is embedded. For
            ' example, "025" becomes 25, so leading zeros in the input do not matter.
            SQLSTR = SQLSTR & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            SQLSTR = SQLSTR & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            SQLSTR = SQLSTR & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            SQLSTR = SQLSTR & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Output order follows TCD and then HCD. NENDO is not part of the sort, so when one
        ' insurer has several years in the range, their relative order is left to the database.
        SQLSTR = SQLSTR & " ORDER BY TCD ASC , HCD ASC "

        ' The result is set to True only at the very end. Every failure inside the Try is
        ' rethrown, so a caller gets either True or an exception.
        DJOY07016 = False

        ' Declared outside the Try so that the Finally block can release the file handle on both
        ' the success path and the error path.
        Dim sw As IO.StreamWriter = Nothing

        Try
            ' Code page 932 is Shift_JIS. All widths in the records are counted in characters, and
            ' a double-byte character would make a record longer in bytes than in characters.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            ' OUTCNT is reset before the file is opened and before the query. A failure in opening
            ' the file, in ExecuteSql2 or in building the first row then leaves it at 0, so the
            ' Finally block adds nothing to JISCNT and deletes the file at gPATH.
            OUTCNT = 0

            ' Passing False overwrites any existing file. The file is created before the query
            ' runs, so it exists even when no rows come back.
            sw = New IO.StreamWriter(gPATH, False, enc)

            ' The query runs only after the writer is open. A query failure therefore leaves an
            ' empty file, which the Finally block removes because OUTCNT is still 0.
            myreader = dbj.ExecuteSql2(SQLSTR)

            ' With no rows the loop is skipped and the empty file is closed. The Finally block
            ' then deletes it.
            If myreader.HasRows Then
                ' Repeats while Read returns True, so each selected row produces exactly one
                ' four-record block.
                Do Until myreader.Read <> True
                    Dim TEMPNENDO As Date
                    Dim W1NENDO As String
                    Dim W1TCD As String
                    Dim W1HCD As String
                    Dim W1JUNNO As String
                    Dim W1KUMICODE As String
                    Dim W1DATE As String
                    Dim W1SAIDATE As Date

                    TEMPNENDO = myreader("tb1_NENDO")

                    ' NENDO is read as text and parsed as a date. Only the two-digit year is kept,
                    ' so the value must be parseable as a date or the whole export fails.
                    W1NENDO = Date.Parse(CStr(myreader("tb1_NENDO"))).ToString("yy")

                    ' The prefecture code is zero-padded to two digits, for example 7 becomes
                    ' "07". A value of 100 or more would print three digits and widen every
                    ' header.
                    W1TCD = Val(myreader("tb1_TCD")).ToString("00")

                    ' Looks up the OLDHCD of the current HCD and TCD pair. When it is set, it
                    ' replaces HCD in the header of records 02 to 04 and in record 01.
                    W1HCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & myreader("tb1_HCD") & " and TCD=" & myreader("tb1_TCD"))
                    ' A lookup result of "0" is treated the same as an empty one, so the current
                    ' HCD is used instead.
                    If W1HCD = "0" Then W1HCD = ""
                    ' Falls back to the row's own HCD when no usable OLDHCD was found.
                    W1HCD = If(W1HCD = "", myreader("tb1_HCD"), W1HCD)
                    ' Normalised to three digits. For example, 25 becomes "025", and an OLDHCD of
                    ' "7" becomes "007".
                    W1HCD = Val(W1HCD).ToString("000")

                    ' Taken from Date.Today for each row. A run that crosses midnight can
                    ' therefore stamp different dates on different blocks.
                    W1SAIDATE = Date.Today
                    W1DATE = W1SAIDATE.ToString("yyMMdd")

                    ' DIV is printed with format "0", which normally gives one character. A value
                    ' of 10 or more would widen the header by one character for every record of
                    ' that row.
                    W1KUMICODE = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myreader("tb1_HCD") & " and TCD=" & myreader("tb1_TCD"))).ToString("0")

                    Dim KIESITU As String

                    ' The 率 value for the row's year and 区分コード 09 is multiplied by 100,000,000,
                    ' which shifts eight decimal places into the integer part. For example, 0.125
                    ' becomes 12500000, and any further fractional digits are rounded off when
                    ' formatted.
                    KIESITU = CStr(Refer2("基礎率", "率", "年度='" & myreader("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000)

                    ' Record sequence number. It is reassigned to "02", "03" and "04" before each
                    ' later record's header.
                    W1JUNNO = "01"

                    W1DATA = ""

                    ' Record 01 computes its header fields, except the date, again from the reader
                    ' instead of using the W1 variables that records 02 to 04 use. Changing the
                    ' header layout means changing both places.
                    W1DATA = W1DATA & Date.Parse(CStr(myreader("tb1_NENDO"))).ToString("yy")
                    W1DATA = W1DATA & Val(myreader("tb1_TCD")).ToString("00")
                    W1DATA = W1DATA & Val(W1HCD).ToString("000")
                    W1DATA = W1DATA & W1JUNNO
                    W1DATA = W1DATA & W1DATE

                    W1DATA = W1DATA & Val(Refer2("保険者マスタ", "DIV", "HCD=" & myreader("tb1_HCD") & " and TCD=" & myreader("tb1_TCD"))).ToString("0")

                    W1DATA = W1DATA & Space(84)
                    ' Each amount field is 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value in 12 zero-padded digits. For example,
                    ' -1234 becomes "-000000001234" and 5678 becomes "0000000005678". A magnitude
                    ' of 10^12 or more prints extra digits and lengthens the record.
                    W1DATA = W1DATA & If(KIESITU >= 0, "0", "-") & Math.Abs(Decimal.Parse(KIESITU)).ToString("000000000000")
                    ' Record 01 carries the scaled 率 followed by 47 J fields in column-number
                    ' order. The order here is the file layout, not the order in the SELECT.
                    W1DATA = W1DATA & If(myreader("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0011")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0012")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0013")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0014") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0014")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0015")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0016")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0017")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0018")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0019")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0021")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0022") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0022")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0023") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0023")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0024") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0024")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0025") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0025")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0026") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0026")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0027") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0027")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0028") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0028")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0029") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0029")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0031")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0032") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0032")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0033") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0033")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0034") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0034")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0035") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0035")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0036") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0036")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0037") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0037")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0038") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0038")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0039") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0039")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0041") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0041")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0042") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0042")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0043") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0043")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0044") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0044")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0045") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0045")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0046") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0046")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0047") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0047")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0048") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0048")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0049") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0049")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0051") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0051")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0052") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0052")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0053") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0053")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0054") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0054")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0055") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0055")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0056") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0056")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0057") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0057")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0058") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0058")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0059") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0059")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0061") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0061")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0062") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0062")))).ToString("000000000000")
                    ' Pads record 01 to 1024 characters. The count is 16 header characters plus 84
                    ' spaces, giving 100, then 48 fields of 13 giving 724, then 300 spaces.
                    W1DATA = W1DATA & Space(300)
                    ' Each record ends with CRLF, so one source row always produces four lines in
                    ' the file.
                    W1DATA = W1DATA & vbCrLf    'CRLF
                    ' Records 02 to 04 reuse the header values computed once per row, so they
                    ' share year, prefecture, insurer, date and DIV with record 01.
                    W1DATA = W1DATA & W1NENDO
                    W1DATA = W1DATA & W1TCD
                    W1DATA = W1DATA & W1HCD
                    W1JUNNO = "02"
                    W1DATA = W1DATA & W1JUNNO
                    W1DATA = W1DATA & W1DATE
                    W1DATA = W1DATA & W1KUMICODE

                    ' Record 02 starts with the same 100-character prefix layout as record 01. It
                    ' has no 率 field, so its first amount is J0071.
                    W1DATA = W1DATA & Space(84)
                    W1DATA = W1DATA & If(myreader("tb1_J0071") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0071")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0072") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0072")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0073") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0073")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0075") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0075")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0076") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0076")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0078") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0078")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0079") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0079")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0081") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0081")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0082") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0082")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0083") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0083")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0085") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0085")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0086") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0086")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0088") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0088")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0089") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0089")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0091") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0091")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0092") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0092")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0093") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0093")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0095") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0095")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0096") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0096")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0098") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0098")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0099") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0099")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0101")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0102")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0103")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0105")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0106")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0108") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0108")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0109") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0109")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0111") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0111")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0112") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0112")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0113") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0113")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0115") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0115")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0116") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0116")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0118") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0118")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0119") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0119")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0121") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0121")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0122") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0122")))).ToString("000000000000")
                    ' Pads record 02 to 1024 characters: 100 plus 37 fields of 13 gives 581, plus
                    ' 443 spaces.
                    W1DATA = W1DATA & Space(443)
                    W1DATA = W1DATA & vbCrLf    'CRLF

                    W1DATA = W1DATA & W1NENDO
                    W1DATA = W1DATA & W1TCD
                    W1DATA = W1DATA & W1HCD
                    W1JUNNO = "03"
                    W1DATA = W1DATA & W1JUNNO
                    W1DATA = W1DATA & W1DATE
                    W1DATA = W1DATA & W1KUMICODE

                    ' Record 03 has the same 100-character prefix and then the 41 fields from
                    ' J0131 to J0193.
                    W1DATA = W1DATA & Space(84)
                    W1DATA = W1DATA & If(myreader("tb1_J0131") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0131")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0132") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0132")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0133") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0133")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0134") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0134")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0135") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0135")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0136") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0136")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0137") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0137")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0138") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0138")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0139") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0139")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0141") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0141")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0142") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0142")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0143") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0143")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0144") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0144")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0145") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0145")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0146") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0146")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0147") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0147")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0148") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0148")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0149") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0149")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0151") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0151")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0152") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0152")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0161") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0161")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0162") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0162")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0163") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0163")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0165") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0165")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0166") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0166")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0167") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0167")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0168") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0168")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0169") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0169")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0171") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0171")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0172") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0172")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0173") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0173")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0175") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0175")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0176") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0176")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0177") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0177")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0178") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0178")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0179") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0179")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0181") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0181")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0182") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0182")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0191")))).ToString("000000000000")
                    W1DATA = W1DATA & If(myreader("tb1_J0192") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0192")))).ToString("000000000000")
                    ' J0193 is scaled by 100,000,000 before formatting, the same as the 率 field in
                    ' record 01. The sign test uses the unscaled value, which has the same sign.
                    W1DATA = W1DATA & If(myreader("tb1_J0193") >= 0, "0", "-") & Math.Abs(Decimal.Parse(CStr(myreader("tb1_J0193") * 100000000))).ToString("000000000000")
                    ' Pads record 03 to 1024 characters: 100 plus 41 fields of 13 gives 633, plus
                    ' 391 spaces.
                    W1DATA = W1DATA & Space(391)        'END
                    W1DATA = W1DATA & vbCrLf    'CRLF

                    W1DATA = W1DATA & W1NENDO
                    W1DATA = W1DATA & W1TCD
                    W1DATA = W1DATA & W1HCD
                    W1JUNNO = "04"
                    W1DATA = W1DATA & W1JUNNO
                    W1DATA = W1DATA & W1DATE
                    W1DATA = W1DATA & W1KUMICODE

                    ' Record 04 has the same prefix, followed by the ten flags instead of amounts.
                    W1DATA = W1DATA & Space(84)
                    ' Flags are appended with no padding or formatting, so their combined length
                    ' directly sets the width of record 04.
                    W1DATA = W1DATA & myreader("tb1_入力フラグ01")
                    W1DATA = W1DATA & myreader("tb1_入力フラグ02")
                    W1DATA = W1DATA & myreader("tb1_入力フラグ03")
                    W1DATA = W1DATA & myreader("tb1_入力フラグ04")
                    W1DATA = W1DATA & myreader("tb1_入力フラグ05")
                    W1DATA = W1DATA & myreader("tb1_入力フラグ06")
                    W1DATA = W1DATA & myreader("tb1_入力フラグ07")
                    W1DATA = W1DATA & myreader("tb1_入力フラグ08")
                    W1DATA = W1DATA & myreader("tb1_入力フラグ09")
                    W1DATA = W1DATA & myreader("tb1_入力フラグ10")
                    ' With one character per flag, the record is 100 plus 10 plus 914, which is
                    ' 1024 characters, matching the other three records.
                    W1DATA = W1DATA & Space(914)        'END
                    W1DATA = W1DATA & vbCrLf    'CRLF

                    ' The whole block is written at once. A failure while building a row therefore
                    ' writes nothing for that row, although earlier rows are already in the file.
                    sw.Write(W1DATA)
                    ' Counts source rows, not lines. The file holds four times this many lines.
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            ' Closing here flushes the buffered data on the success path. If an exception skips
            ' this line, the Dispose call in Finally releases the handle instead.
            sw.Close()
        Catch oExcept As Exception
            ' Rethrows with the method name prefixed to the message and the original exception
            ' kept as the inner exception, so callers can tell which export failed.
            Throw New Exception("DJOY07016 " & oExcept.Message, oExcept)
        Finally
            ' The writer must be released before the delete below, because the file cannot be
            ' deleted while this handle still holds it open.
            If sw IsNot Nothing Then
                sw.Dispose()
            End If
            ' The file is removed only when no row was written. If a failure happens after some
            ' rows were written, OUTCNT is above zero, the partial file stays and those rows are
            ' counted. Because the operator is And, both sides are always evaluated.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT is not reset here, so it accumulates the row counts of every call that
                ' wrote rows, including calls from other exports that add to it.
                JISCNT = JISCNT + OUTCNT
            End If
            '終了処理
            If myreader IsNot Nothing Then
                'データリーダー(閉じる)
                myreader.Dispose()
            End If
        End Try
        ' Reached only when the Try finished without an exception, after the Finally block has
        ' already closed the file and the reader.
        DJOY07016 = True
        Exit Function


    End Function

End Class
