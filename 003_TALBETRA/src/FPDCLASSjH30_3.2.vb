' Exports rows of JISY07031 to a fixed-width text file, one line per row that passes the
' prefecture, year-range, optional insurer and report-flag filters. DJOY06031Z builds the SQL
' text, runs it through dbj.ExecuteSql2 and walks the reader. For each row it joins a 16-character
' header, 84 spaces, two era-formatted dates, nine repeated blocks and five totals, then pads with
' spaces so the record fills positions 1 to 1024 before its CRLF. Per-row lookups through Refer
' and Refer2 on the insurer master supply the old insurer code and the DIV digit. The counters
' OUTCNT and JISCNT are declared outside this function: OUTCNT is reset here and counts written
' lines, and JISCNT accumulates them whenever the file is kept.
Imports System.IO
Imports System.Text
Imports System.Text.Encoding
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Either returns True or throws; the False set below is never seen by a caller. g開始年度 and
    ''' g終了年度 are placed into the SQL as quoted text. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must parse as a Long. An empty
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every insurer of the prefecture, and a non-empty one selects a single
    ''' insurer. gPATH is overwritten, or deleted when nothing is written.
    ''' </summary>
    Public Function DJOY06031Z(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                        ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside the Try so the Finally block can dispose the reader on both the success
        ' and the failure path.
        Dim RS1 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim OutS As String = ""
        ' Every column gets a tb1_ alias, and RS1 is indexed by those alias names below, so
        ' renaming or adding a column means changing both the select list and the matching
        ' RS1(...) lookup.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        ' The columns come in nine groups with suffixes 01 to 09, and each group is one text
        ' column J2001xx plus six numeric columns. They are written in that same group order, each
        ' group filling 88 characters of the record.
        strSQL = strSQL & ",tb1.J200101 as tb1_J200101"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204201 as tb1_J204201"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204701 as tb1_J204701"
        strSQL = strSQL & ",tb1.J204801 as tb1_J204801"
        strSQL = strSQL & ",tb1.J200102 as tb1_J200102"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204202 as tb1_J204202"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204702 as tb1_J204702"
        strSQL = strSQL & ",tb1.J204802 as tb1_J204802"
        strSQL = strSQL & ",tb1.J200103 as tb1_J200103"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204203 as tb1_J204203"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204703 as tb1_J204703"
        strSQL = strSQL & ",tb1.J204803 as tb1_J204803"
        strSQL = strSQL & ",tb1.J200104 as tb1_J200104"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204204 as tb1_J204204"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204704 as tb1_J204704"
        strSQL = strSQL & ",tb1.J204804 as tb1_J204804"
        strSQL = strSQL & ",tb1.J200105 as tb1_J200105"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204205 as tb1_J204205"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204705 as tb1_J204705"
        strSQL = strSQL & ",tb1.J204805 as tb1_J204805"
        strSQL = strSQL & ",tb1.J200106 as tb1_J200106"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204206 as tb1_J204206"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204706 as tb1_J204706"
        strSQL = strSQL & ",tb1.J204806 as tb1_J204806"
        strSQL = strSQL & ",tb1.J200107 as tb1_J200107"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204207 as tb1_J204207"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J204707 as tb1_J204707"
        strSQL = strSQL & ",tb1.J204807 as tb1_J204807"
        strSQL = strSQL & ",tb1.J200108 as tb1_J200108"
        strSQL = strSQL & ",tb1.J204108 as tb1_J204108"
        strSQL = strSQL & ",tb1.J204208 as tb1_J204208"
        strSQL = strSQL & ",tb1.J204408 as tb1_J204408"
        strSQL = strSQL & ",tb1.J204508 as tb1_J204508"
        strSQL = strSQL & ",tb1.J204708 as tb1_J204708"
        strSQL = strSQL & ",tb1.J204808 as tb1_J204808"
        strSQL = strSQL & ",tb1.J200109 as tb1_J200109"
        strSQL = strSQL & ",tb1.J204109 as tb1_J204109"
        strSQL = strSQL & ",tb1.J204209 as tb1_J204209"
        strSQL = strSQL & ",tb1.J204409 as tb1_J204409"
        strSQL = strSQL & ",tb1.J204509 as tb1_J204509"
        strSQL = strSQL & ",tb1.J204709 as tb1_J204709"
        strSQL = strSQL & ",tb1.J204809 as tb1_J204809"
        ' Only J2201, J2202, J2205, J2207 and J2208 are selected as totals, and they are written
        ' in that order at positions 905 to 969.
        strSQL = strSQL & ",tb1.J2201 as tb1_J2201"
        strSQL = strSQL & ",tb1.J2202 as tb1_J2202"
        strSQL = strSQL & ",tb1.J2205 as tb1_J2205"
        strSQL = strSQL & ",tb1.J2207 as tb1_J2207"
        strSQL = strSQL & ",tb1.J2208 as tb1_J2208"

        strSQL = strSQL & " from JISY07031 as tb1 "
        ' Apart from the extra tb1.HCD condition, both branches build identical filters, so any
        ' change to the year, master, report-flag, insurer-exclusion or DIV conditions must be
        ' made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where"
            ' Single quotes in the year strings are doubled so they stay inside the SQL literals.
            ' BETWEEN includes both end values.
            strSQL = strSQL & " " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' Parsing to Long and printing it back turns input such as "013" into 13 and makes
            ' non-numeric input throw FormatException here. That happens before the Try, so the
            ' message gets no DJOY06031Z prefix and no file is created.
            strSQL = strSQL & "  and " & "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
            ' Rows with no insurer master entry for the same HCD and TCD are dropped. The Refer
            ' and Refer2 calls in the loop look up exactly that pair.
            strSQL = strSQL & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' A missing report master row gives NULL, which never equals 1, so rows without a
            ' report master row are excluded just like rows whose J_FPD is not 1.
            strSQL = strSQL & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1" '20161102
            ' The fourteen codes are compared as quoted strings against HCD, unlike the numeric
            ' HCD comparison used when a single insurer is requested.
            strSQL = strSQL & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " '経理組合除外
            ' 02 is written as a numeric literal, so the comparison is against the value 2.
            strSQL = strSQL & "  and " & "  tb1.DIV=02"
        Else
            strSQL = strSQL & " where"
            strSQL = strSQL & " " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strSQL = strSQL & "  and " & "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
            ' The same Long round trip as for the prefecture applies: "013" becomes 13, and
            ' non-numeric text throws before the Try.
            strSQL = strSQL & "   and " & "  tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
            strSQL = strSQL & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strSQL = strSQL & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1" '20161102
            strSQL = strSQL & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " '経理組合除外
            strSQL = strSQL & "  and " & "  tb1.DIV=02 "

        End If
        ' Lines are written in the reader's order, so the file is grouped by prefecture and then
        ' by insurer. The unqualified names refer to tb1, the only table in the outer FROM.
        strSQL = strSQL & " ORDER BY TCD ASC , HCD ASC "
        ' This False is overwritten by True at the end. Any exception leaves the function through
        ' the Throw in the Catch block instead.
        DJOY06031Z = False
        Dim sw As StreamWriter = Nothing
        Try

            ' Code page 932 (Shift_JIS) replaces StreamWriter's default UTF-8. The writer opened
            ' next uses append = False, so an existing file at gPATH is replaced rather than
            ' extended.
            Dim enc As Encoding = GetEncoding(932)
            ' The counter is reset before the file is opened, so the zero check in Finally
            ' reflects only this call, even when the writer or the query fails.
            OUTCNT = 0
            '★ファイルの書込み
            sw = New StreamWriter(gPATH, False, enc)

            ' When the reader has no rows the loop is skipped. The file is then left empty, and
            ' the Finally block deletes it.
            RS1 = dbj.ExecuteSql2(strSQL)
            If RS1.HasRows = True Then
                Do Until RS1.Read() = False
                    '出力データの編集
                    Dim wDATE As Date = CDate(RS1("tb1_NENDO"))
                    ' The old insurer code is looked up for the same HCD and TCD pair. A returned
                    ' "0" counts as no old code. Any other non-empty value replaces HCD in
                    ' positions 5 to 7: with HCD 12, an OLDHCD of "0" writes "012", while an
                    ' OLDHCD of "34" writes "034".
                    Dim wOLDHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & RS1("tb1_HCD") & " and TCD=" & RS1("tb1_TCD"))
                    If wOLDHCD = "0" Then wOLDHCD = ""
                    Dim wHCD As String = If(wOLDHCD <> "", wOLDHCD, RS1("tb1_HCD"))

                    OutS = ""
                    ' The header is 2+2+3+2+6+1 = 16 characters: the two-digit year of NENDO, then
                    ' TCD, the insurer code, the constant "01", today's date and DIV.
                    OutS = OutS & Date.Parse(RS1("tb1_NENDO")).ToString("yy")        '1-2
                    ' Val followed by the "00" format pads small codes, for example TCD 7 becomes
                    ' "07".
                    OutS = OutS & Val(RS1("tb1_TCD")).ToString("00")        '3-4
                    OutS = OutS & Val(wHCD).ToString("000")        '5-7
                    OutS = OutS & "01"        '8-9
                    ' The run date is part of each record, so exporting the same data on different
                    ' days changes positions 10 to 15.
                    OutS = OutS & Date.Today.ToString("yyMMdd")       '10-15
                    ' DIV is written with format "0". A one-digit value keeps the header at 16
                    ' characters, while a value of 10 or more would shift every later position by
                    ' one.
                    OutS = OutS & Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS1("tb1_HCD") & " and TCD=" & RS1("tb1_TCD"))).ToString("0")        '16
                    ' The 84 spaces bring the header block to exactly 100 characters, so the dates
                    ' start at position 101.
                    OutS = OutS & New String(" ", 84)        '17-100
                    ' A NULL date writes the placeholder "000000". Any other value is passed to
                    ' GetWareki2 with pattern "JJMMdd" to fill the same six positions.
                    OutS = OutS & (If(IsDBNull(RS1("tb1_J0012")), "000000", GetWareki2(RS1("tb1_J0012"), "JJMMdd")))        '101-106出力情報作成日
                    OutS = OutS & (If(IsDBNull(RS1("tb1_J0021")), "000000", GetWareki2(RS1("tb1_J0021"), "JJMMdd")))        '107-112作成対象診療年月開始
                    ' Text fields are padded with spaces until modString.LenB reports 10. A value
                    ' whose LenB is 10 or more is appended unchanged and is not truncated, so a
                    ' longer value pushes every later field to the right. For example, a LenB of 6
                    ' adds 4 spaces.
                    OutS = OutS & If(modString.LenB(RS1("tb1_J200101")) < 10, _
                                       RS1("tb1_J200101") & New String(" ", 10 - modString.LenB(RS1("tb1_J200101"))), _
                                       RS1("tb1_J200101"))        '113-122医療機関名

                    ' Signed fields are one sign character plus twelve digits of the absolute
                    ' value: 42 becomes "0000000000042" and -42 becomes "-000000000042". Each
                    ' field is 13 characters, which matches the ranges in the trailing comments.
                    OutS = OutS & If(RS1("tb1_J204101") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204101"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204101"))).ToString("000000000000"))        '123-135 入院外延件数
                    OutS = OutS & If(RS1("tb1_J204201") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204201"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204201"))).ToString("000000000000"))        '136-148 入院外日数の増減1
                    ' The per-day cost is multiplied by 100000 before formatting, so 1.23456
                    ' becomes 123456 and is written "0000000123456". Because Math.Abs is applied
                    ' and the prefix is the constant "0", this field never carries "-". Digits
                    ' beyond the fifth decimal place are rounded away by the integer format.
                    OutS = OutS & "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204401") * 100000)).ToString("000000000000") _
                                      .ToString()        ''149-161入院外の１日当たり費用額
                    OutS = OutS & If(RS1("tb1_J204501") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204501"))).ToString("000000000000"))        ' 162-174 入院外11点以上請求者数
                    OutS = OutS & If(RS1("tb1_J204701") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204701"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204701"))).ToString("000000000000"))        ' 175-187 入院外11点以上実日数
                    OutS = OutS & If(RS1("tb1_J204801") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204801"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204801"))).ToString("000000000000"))        ' 188-200 入院外再診回数

                    ' The second group starts at 201 because each group is 10 + 6×13 = 88
                    ' characters: 113 + 88 = 201.
                    OutS = OutS & If(modString.LenB(RS1("tb1_J200102")) < 10, _
                                  RS1("tb1_J200102") & New String(" ", 10 - modString.LenB(RS1("tb1_J200102"))), _
                                  RS1("tb1_J200102"))        '201-210 科名外4


                    OutS = OutS & If(RS1("tb1_J204102") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204102"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204102"))).ToString("000000000000"))        '211-223 入院外延べ件数
                    OutS = OutS & If(RS1("tb1_J204202") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204202"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204202"))).ToString("000000000000"))        ' 224-236 入院外延べ実日数の増減
                    ' The same ×100000 scaling and constant "0" prefix apply in every group's
                    ' J2044xx field.
                    OutS = OutS & "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204402") * 100000)).ToString("000000000000") _
                                      .ToString()        '237-249入院外延べ請求者数の１日当たり費用額
                    OutS = OutS & If(RS1("tb1_J204502") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204502"))).ToString("000000000000"))        ' 250-262 入院外延べ請求者数
                    OutS = OutS & If(RS1("tb1_J204702") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204702"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204702"))).ToString("000000000000"))        ' 263-275 入院外延べ請求者数１１点以上
                    OutS = OutS & If(RS1("tb1_J204802") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204802"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204802"))).ToString("000000000000"))        ' 276-288 入院外延べ請求者数1１点以上実日数

                    ' The group pattern repeats, and group n starts at 113 + (n−1)×88, which gives
                    ' 289 for the third group.
                    OutS = OutS & If(modString.LenB(RS1("tb1_J200103")) < 10, _
                                      RS1("tb1_J200103") & New String(" ", 10 - modString.LenB(RS1("tb1_J200103"))), _
                                      RS1("tb1_J200103"))        '289-298 科名指定1

                    OutS = OutS & If(RS1("tb1_J204103") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204103"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204103"))).ToString("000000000000"))        '299-311 入院外件数
                    OutS = OutS & If(RS1("tb1_J204203") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204203"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204203"))).ToString("000000000000"))        ' 312-324 入院外日数の増減1
                    OutS = OutS & "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204403") * 100000)).ToString("000000000000") _
                                      .ToString()        ''325-337入院外の１日当たり費用額
                    OutS = OutS & If(RS1("tb1_J204503") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204503"))).ToString("000000000000"))        ' 338-350 入院外請求者数同
                    OutS = OutS & If(RS1("tb1_J204703") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204703"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204703"))).ToString("000000000000"))        ' 351-363 入院外11点以上発実日数脱値ニ
                    OutS = OutS & If(RS1("tb1_J204803") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204803"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204803"))).ToString("000000000000"))        ' 364-376 入院外再診回数

                    OutS = OutS & If(modString.LenB(RS1("tb1_J200104")) < 10, _
                                      RS1("tb1_J200104") & New String(" ", 10 - modString.LenB(RS1("tb1_J200104"))), _
                                      RS1("tb1_J200104"))        '377-386 科名指定2
                    OutS = OutS & If(RS1("tb1_J204104") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204104"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204104"))).ToString("000000000000"))        '387-399 入院外延べ件数
                    OutS = OutS & If(RS1("tb1_J204204") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204204"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204204"))).ToString("000000000000"))        ' 400-412 入院外延べ実日数の増減
                    OutS = OutS & "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204404") * 100000)).ToString("000000000000") _
                                      .ToString()        '413-425入院外延べ請求者数の１日当たり費用額
                    OutS = OutS & If(RS1("tb1_J204504") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204504"))).ToString("000000000000"))        ' 426-438 入院外請求者数
                    OutS = OutS & If(RS1("tb1_J204704") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204704"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204704"))).ToString("000000000000"))        ' 439-451 入院外1１点以上請求者数
                    OutS = OutS & If(RS1("tb1_J204804") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204804"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204804"))).ToString("000000000000"))        ' 452-464 入院外1１点以上実日数

                    OutS = OutS & If(modString.LenB(RS1("tb1_J200105")) < 10, _
                                      RS1("tb1_J200105") & New String(" ", 10 - modString.LenB(RS1("tb1_J200105"))), _
                                      RS1("tb1_J200105"))        '465-474 科名指定3
                    OutS = OutS & If(RS1("tb1_J204105") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204105"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204105"))).ToString("000000000000"))        '475-487 入院外件数
                    OutS = OutS & If(RS1("tb1_J204205") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204205"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204205"))).ToString("000000000000"))        ' 488-500 入院外日数の増減1
                    OutS = OutS & "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204405") * 100000)).ToString("000000000000") _
                                      .ToString()        ''501-513入院外の１日当たり費用額
                    OutS = OutS & If(RS1("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204505"))).ToString("000000000000"))        ' 514-526 入院外請求者数同
                    OutS = OutS & If(RS1("tb1_J204705") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204705"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204705"))).ToString("000000000000"))        ' 527-539 入院外11点以上請求者数
                    OutS = OutS & If(RS1("tb1_J204805") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204805"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204805"))).ToString("000000000000"))        ' 540-552 入院外11点以上実日数

                    OutS = OutS & If(modString.LenB(RS1("tb1_J200106")) < 10, _
                                      RS1("tb1_J200106") & New String(" ", 10 - modString.LenB(RS1("tb1_J200106"))), _
                                      RS1("tb1_J200106"))        '553-562 科名指定4
                    OutS = OutS & If(RS1("tb1_J204106") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204106"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204106"))).ToString("000000000000"))        '563-575 入院外件数
                    OutS = OutS & If(RS1("tb1_J204206") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204206"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204206"))).ToString("000000000000"))        ' 576-588 入院外日数の増減1
                    OutS = OutS & "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204406") * 100000)).ToString("000000000000") _
                                      .ToString()        ''589-601入院外の１日当たり費用額
                    OutS = OutS & If(RS1("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204506"))).ToString("000000000000"))        ' 602-614 入院外請求者数同
                    OutS = OutS & If(RS1("tb1_J204706") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204706"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204706"))).ToString("000000000000"))        ' 615-627 入院外11点以上発実日数脱値ニ
                    OutS = OutS & If(RS1("tb1_J204806") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204806"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204806"))).ToString("000000000000"))        ' 628-640 入院外再診回数

                    OutS = OutS & If(modString.LenB(RS1("tb1_J200107")) < 10, _
                                      RS1("tb1_J200107") & New String(" ", 10 - modString.LenB(RS1("tb1_J200107"))), _
                                      RS1("tb1_J200107"))        '641-650 科名指定5
                    OutS = OutS & If(RS1("tb1_J204107") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204107"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204107"))).ToString("000000000000"))        '651-663 入院外延べ件数
                    OutS = OutS & If(RS1("tb1_J204207") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204207"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204207"))).ToString("000000000000"))        '664-676 入院外延べ実日数の増減
                    OutS = OutS & "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204407") * 100000)).ToString("000000000000") _
                                      .ToString()        '677-689入院外延べ請求者数の１日当たり費用額
                    OutS = OutS & If(RS1("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204507"))).ToString("000000000000"))        ' 690-702 入院外請求者数
                    OutS = OutS & If(RS1("tb1_J204707") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204707"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204707"))).ToString("000000000000"))        ' 703-715 入院外1１点以上請求者数
                    OutS = OutS & If(RS1("tb1_J204807") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204807"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204807"))).ToString("000000000000"))        ' 716-728 入院外1１点以上実日数

                    ' This is the eighth group, at 113 + 7×88 = 729, whatever its trailing comment
                    ' says.
                    OutS = OutS & If(modString.LenB(RS1("tb1_J200108")) < 10, _
                                      RS1("tb1_J200108") & New String(" ", 10 - modString.LenB(RS1("tb1_J200108"))), _
                                      RS1("tb1_J200108"))        '729-738 科名指定3
                    OutS = OutS & If(RS1("tb1_J204108") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204108"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204108"))).ToString("000000000000"))        '739-751 入院外件数
                    OutS = OutS & If(RS1("tb1_J204208") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204208"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204208"))).ToString("000000000000"))        '752-764 入院外日数の増減1
                    OutS = OutS & "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204408") * 100000)).ToString("000000000000") _
                                      .ToString()        ''765-777入院外の１日当たり費用額
                    OutS = OutS & If(RS1("tb1_J204508") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204508"))).ToString("000000000000"))        ' 778-790 入院外請求者数同
                    OutS = OutS & If(RS1("tb1_J204708") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204708"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204708"))).ToString("000000000000"))        ' 791-803 入院外11点以上発実日数脱値ニ
                    OutS = OutS & If(RS1("tb1_J204808") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204808"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204808"))).ToString("000000000000"))        ' 804-816 入院外再診回数

                    ' The ninth and last group starts at 113 + 8×88 = 817 and ends at 904, so the
                    ' totals that follow begin at 905.
                    OutS = OutS & If(modString.LenB(RS1("tb1_J200109")) < 10, _
                                      RS1("tb1_J200109") & New String(" ", 10 - modString.LenB(RS1("tb1_J200109"))), _
                                      RS1("tb1_J200109"))        '817-826 科名指定6
                    OutS = OutS & If(RS1("tb1_J204109") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204109"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204109"))).ToString("000000000000"))        '827-839 入院外延べ件数
                    OutS = OutS & If(RS1("tb1_J204209") >= 0, _
                                      "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204209"))).ToString("000000000000"), _
                                      "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204209"))).ToString("000000000000"))        '840-852 入院外延べ実日数の増減
                    OutS = OutS & "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204409") * 100000)).ToString("000000000000") _
                                      .ToString()        '853-865入院外延べ請求者数の１日当たり費用額
                    OutS = OutS & If(RS1("tb1_J204509") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204509"))).ToString("000000000000"))        '866-878 入院外請求者数
                    OutS = OutS & If(RS1("tb1_J204709") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204709"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204709"))).ToString("000000000000"))        '879-891 入院外1１点以上請求者数
                    OutS = OutS & If(RS1("tb1_J204809") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J204809"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J204809"))).ToString("000000000000"))        '892-904 入院外1１点以上実日数

                    ' The five totals use the same sign-plus-twelve-digit layout: 5 × 13 = 65
                    ' characters, covering positions 905 to 969.
                    OutS = OutS & If(RS1("tb1_J2201") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J2201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J2201"))).ToString("000000000000"))        '905-917 合計行:入院外件数
                    OutS = OutS & If(RS1("tb1_J2202") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J2202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J2202"))).ToString("000000000000"))        '918-930 合計行:入院外日数
                    OutS = OutS & If(RS1("tb1_J2205") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J2205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J2205"))).ToString("000000000000"))        '931-943 合計行:入院外延べ件数
                    OutS = OutS & If(RS1("tb1_J2207") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J2207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J2207"))).ToString("000000000000"))        '944-956 合計行:入院外延べ実日数の増減
                    OutS = OutS & If(RS1("tb1_J2208") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J2208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J2208"))).ToString("000000000000"))        '957-969 合計行:入院外延べ請求者数

                    ' The 55 spaces fill 970 to 1024: 100 + 12 + 9×88 + 65 + 55 = 1024 characters
                    ' before the line break.
                    OutS = OutS & New String(" ", 55)        ' 970-1024

                    ' CRLF is appended explicitly and the line is sent with Write, so the line
                    ' ending stays CRLF whatever the writer's NewLine setting is.
                    OutS = OutS & vbCrLf

                    ' Each record is written as soon as it is built, so a failure on a later row
                    ' leaves the earlier lines in the file.
                    sw.Write(OutS)
                    ' OUTCNT counts only lines actually written. The Finally block uses it to
                    ' choose between deleting the file and adding to JISCNT.
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            ' Closing here flushes the buffered text to disk on the normal path, before the
            ' Finally block checks and possibly deletes the file.
            sw.Close()

        Catch ex As Exception
            ' The function name is added to the message and the original exception is kept as
            ' InnerException. Finally still runs after this Throw.
            Throw New Exception("DJOY06031Z " & ex.Message, ex)
        Finally
            ' sw is Nothing when the StreamWriter constructor failed. Disposing it before
            ' File.Delete releases the file handle, so the delete is not blocked by this writer.
            If sw IsNot Nothing Then sw.Dispose()
            ' This also runs after an exception. With zero lines the file is removed, so callers
            ' see no file for an empty result. If any line was written, even before a failure, the
            ' file is kept and its count is added to JISCNT.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, and only if ExecuteSql2 returned one before any
            ' failure.
            If Not RS1 Is Nothing Then
                RS1.Dispose()
            End If
        End Try

        ' Reached only when no exception occurred, including the case where the query returned no
        ' rows and the file was deleted.
        DJOY06031Z = True
    End Function

End Class
