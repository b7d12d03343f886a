' Exports rows of JISY06 to a fixed-width Shift-JIS text file at gPATH, for a range of NENDO
' values and one TCD, optionally narrowed to one HCD. DJOY0500H builds the filtered query, using
' DigitsOnlyCode to check the codes that are placed in it unquoted. It then reads the rows through
' dbj.ExecuteSql2 and turns each row into two 1024-character records, using lookups in 保険者マスタ
' through Refer and Refer2. Counts leave the method through the class fields OUTCNT and JISCNT:
' OUTCNT is reset and counts this call's rows, and JISCNT adds them up across calls. A call that
' writes no rows leaves no file at gPATH.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' On normal completion the function returns True, so failures reach the caller only as
    ''' exceptions. The prefecture code must be digits. An empty insurer code selects every
    ''' qualifying insurer of that prefecture; any other insurer code must also be digits.
    ''' </summary>
    Public Function DJOY0500H(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sw As IO.StreamWriter = Nothing
        Dim strSQL As String = ""
        Dim strLine As String = ""

        '-----------------------------------------------------------------------------
        '　抽出条件に基づき、パラメータクエリ作成
        '-----------------------------------------------------------------------------
        strSQL = ""
        strSQL = strSQL & "select "

        ' Every column gets a tb1_ alias, and the loop below reads columns only by these alias
        ' names, so a column added or renamed here must also be changed in its formatting line.
        ' The J columns up to J0106 feed record 01, and J0111 onward feed record 02.
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL & ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL & ",tb1.J0026 as tb1_J0026"
        strSQL = strSQL & ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL & ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL & ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL & ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL & ",tb1.J0053 as tb1_J0053"
        strSQL = strSQL & ",tb1.J0056 as tb1_J0056"
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL & ",tb1.J0063 as tb1_J0063"
        strSQL = strSQL & ",tb1.J0066 as tb1_J0066"
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL & ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL & ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL & ",tb1.J0076 as tb1_J0076"
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL & ",tb1.J0083 as tb1_J0083"
        strSQL = strSQL & ",tb1.J0086 as tb1_J0086"
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL & ",tb1.J0093 as tb1_J0093"
        strSQL = strSQL & ",tb1.J0096 as tb1_J0096"
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL & ",tb1.J0103 as tb1_J0103"
        strSQL = strSQL & ",tb1.J0106 as tb1_J0106"
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL & ",tb1.J0113 as tb1_J0113"
        strSQL = strSQL & ",tb1.J0114 as tb1_J0114"
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115"
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL & ",tb1.J0123 as tb1_J0123"
        strSQL = strSQL & ",tb1.J0124 as tb1_J0124"
        strSQL = strSQL & ",tb1.J0125 as tb1_J0125"
        strSQL = strSQL & ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL & ",tb1.J0142 as tb1_J0142"
        strSQL = strSQL & ",tb1.J0151 as tb1_J0151"
        strSQL = strSQL & ",tb1.J0152 as tb1_J0152"
        strSQL = strSQL & ",tb1.J0153 as tb1_J0153"
        strSQL = strSQL & ",tb1.J0154 as tb1_J0154"
        strSQL = strSQL & ",tb1.J0155 as tb1_J0155"
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL & ",tb1.J0163 as tb1_J0163"
        strSQL = strSQL & ",tb1.J0164 as tb1_J0164"
        strSQL = strSQL & ",tb1.J0165 as tb1_J0165"
        strSQL = strSQL & ",tb1.J0171 as tb1_J0171"
        strSQL = strSQL & ",tb1.J0172 as tb1_J0172"
        strSQL = strSQL & ",tb1.J0173 as tb1_J0173"
        strSQL = strSQL & ",tb1.J0174 as tb1_J0174"
        strSQL = strSQL & ",tb1.J0175 as tb1_J0175"
        strSQL = strSQL & ",tb1.J0181 as tb1_J0181"
        strSQL = strSQL & ",tb1.J0182 as tb1_J0182"
        strSQL = strSQL & ",tb1.J0183 as tb1_J0183"
        strSQL = strSQL & ",tb1.J0184 as tb1_J0184"
        strSQL = strSQL & ",tb1.J0185 as tb1_J0185"
        strSQL = strSQL & ",tb1.J0191 as tb1_J0191"
        strSQL = strSQL & ",tb1.J0192 as tb1_J0192"
        strSQL = strSQL & ",tb1.J0193 as tb1_J0193"
        strSQL = strSQL & ",tb1.J0194 as tb1_J0194"
        strSQL = strSQL & ",tb1.J0195 as tb1_J0195"
        strSQL = strSQL & ",tb1.J0201 as tb1_J0201"
        strSQL = strSQL & ",tb1.J0202 as tb1_J0202"
        strSQL = strSQL & ",tb1.J0203 as tb1_J0203"
        strSQL = strSQL & ",tb1.J0204 as tb1_J0204"
        strSQL = strSQL & ",tb1.J0205 as tb1_J0205"
        ' JISY06 is the only table the loop reads amounts from. 保険者マスタ and 報告マスタ appear only as
        ' filters here and as lookups per row.
        strSQL = strSQL & " from JISY06 as tb1 "
        ' Only an exactly empty string drops the HCD filter. A code made only of spaces takes the
        ' Else branch, where DigitsOnlyCode trims it to nothing and throws. That check runs before
        ' the Try block, so its ArgumentException reaches the caller unwrapped, OUTCNT keeps its
        ' old value and gPATH is not opened.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with any single quote doubled, while TCD must pass
            ' DigitsOnlyCode because it is compared unquoted. EXISTS keeps only rows that have a
            ' 保険者マスタ entry for the same HCD and TCD, which is the row that Refer and Refer2 read
            ' later. A missing 報告マスタ row makes the subquery NULL, which fails the =1 test and
            ' drops the row. HCDs 901 through 914 are excluded as string values.
            strSQL = strSQL _
                & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & DigitsOnlyCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and   tb1.DIV=01"
        Else
            ' This branch uses the same filters plus an exact HCD match, so at most one insurer's
            ' rows are exported for the year range.
            strSQL = strSQL _
                & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & DigitsOnlyCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) _
                & "   and   tb1.HCD=" & DigitsOnlyCode(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and   tb1.DIV=01 "
        End If
        ' Lines come out grouped by TCD and then by the HCD stored in JISY06. The HCD printed in
        ' the record may be the OLDHCD substitute, so the printed codes need not appear in sorted
        ' order.
        strSQL = strSQL & " ORDER BY TCD ASC , HCD ASC "
        DJOY0500H = False

        '-----------------------------------------------------------------------------
        '　対象データ件数
        '-----------------------------------------------------------------------------
        Try

            ' The reset makes the Finally block judge deletion and the JISCNT increase only by the
            ' rows of this call.
            OUTCNT = 0

            ' The writer is opened before the query runs. Because append is False, any existing
            ' file at gPATH is emptied even if the query then fails.
            ' Code page 932 is Shift-JIS. Every character written here is ASCII, so each record is
            ' 1024 bytes plus CRLF.
            sw = New System.IO.StreamWriter(gPATH, False, System.Text.Encoding.GetEncoding(932))

            ' If the query fails, OUTCNT is still 0, so Finally deletes the file that opening the
            ' writer has just emptied.
            dr = dbj.ExecuteSql2(strSQL)

            ' With no rows the loop is skipped, OUTCNT stays 0 and Finally removes the empty file.
            If dr.HasRows Then
                While dr.Read

                    Dim 年度 As Date = dr("tb1_NENDO")
                    ' The lookup condition is built from the reader's HCD and TCD values, which
                    ' are spliced in unquoted.
                    Dim 保険者番号 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))
                    ' A stored OLDHCD of "0" is treated the same as having none.
                    If 保険者番号 = "0" Then
                        保険者番号 = ""
                    End If
                    ' If OLDHCD is "" or "0", the record keeps tb1_HCD. If OLDHCD is "12", that
                    ' value replaces tb1_HCD and later prints as "012".
                    Dim HCD As String = If(保険者番号 <> "", 保険者番号, dr("tb1_HCD"))

                    ' Both records share a 100-character prefix: 2 for the year, 2 for TCD, 3 for
                    ' HCD, 2 for the record type, 6 for the run date, 1 for DIV and 84 spaces.
                    ' That is 2+2+3+2+6+1+84 = 100.
                    strLine = ""
                    ' NENDO is parsed from its string form, and "yy" keeps only the last two
                    ' digits of the year.
                    strLine = strLine & System.DateTime.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' Val and the "00" format pad TCD to two digits, and "000" pads HCD to three,
                    ' so 7 becomes "07" and "007". The fixed widths hold only while TCD stays
                    ' below 100 and HCD below 1000. A larger value prints more digits and shifts
                    ' every later field.
                    strLine = strLine & Val(dr("tb1_TCD")).ToString("00")
                    strLine = strLine & Val(HCD).ToString("000")
                    ' Record type "01" carries the first block of amounts. The second line uses
                    ' "02".
                    strLine = strLine & "01"
                    ' This is the date of the export run, not a value from the row.
                    strLine = strLine & System.DateTime.Today.ToString("yyMMdd")
                    ' Val turns a non-numeric DIV into 0. The "0" format gives exactly one
                    ' character only for values 0 through 9.
                    strLine = strLine & Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")
                    ' The 84 spaces pad the prefix out to its fixed 100 characters.
                    strLine = strLine & Space(84)
                    ' Each amount takes 13 characters. The first is "0" for zero or positive and
                    ' "-" for negative, followed by the absolute value padded to 12 digits. For
                    ' example, 56 becomes "0000000000056" and -1234 becomes "-000000001234". The
                    ' format has no decimal point, so any fraction is rounded off, and a value
                    ' with more than 12 integer digits widens the field. The sign test is a
                    ' late-bound comparison on the reader value, while the digits come from
                    ' Decimal.Parse of its string form.
                    strLine = strLine & If(dr("tb1_J0011") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0011").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0011").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0012") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0012").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0012").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0013") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0013").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0013").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0016") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0016").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0016").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0021") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0021").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0021").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0022") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0022").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0022").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0023") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0023").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0023").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0026") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0026").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0026").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0032") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0032").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0032").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0042") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0042").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0042").ToString))).ToString("000000000000"))
                    ' The same 13-character encoding repeats for every J column in the order
                    ' selected. Inserting or removing a line moves every later field in the
                    ' record.
                    strLine = strLine & If(dr("tb1_J0051") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0051").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0051").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0052") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0052").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0052").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0053") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0053").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0053").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0056") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0056").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0056").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0061") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0061").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0061").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0062") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0062").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0062").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0063") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0063").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0063").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0066") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0066").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0066").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0071") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0071").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0071").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0072") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0072").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0072").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0073") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0073").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0073").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0076") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0076").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0076").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0081") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0081").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0081").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0082") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0082").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0082").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0083") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0083").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0083").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0086") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0086").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0086").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0091") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0091").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0091").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0092") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0092").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0092").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0093") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0093").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0093").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0096") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0096").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0096").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0101") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0101").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0101").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0102") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0102").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0102").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0103") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0103").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0103").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0106") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0106").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0106").ToString))).ToString("000000000000"))
                    ' Record 01 holds 34 amounts, so 100 + 34 × 13 = 542 characters, and 482
                    ' spaces bring it to 1024.
                    strLine = strLine & Space(482)
                    ' vbNewLine is CRLF. Both records are built into the same string before
                    ' anything is written.
                    strLine = strLine & vbNewLine

                    ' Record 02 repeats the same prefix, so a reader can match the pair by year,
                    ' TCD and HCD.
                    strLine = strLine & System.DateTime.Parse(dr("tb1_NENDO")).ToString("yy")
                    strLine = strLine & Val(dr("tb1_TCD")).ToString("00")
                    strLine = strLine & Val(HCD).ToString("000")
                    strLine = strLine & "02"
                    strLine = strLine & System.DateTime.Today.ToString("yyMMdd")
                    ' DIV is looked up a second time with the same key for this record.
                    strLine = strLine & Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")
                    strLine = strLine & Space(84)
                    ' Record 02 holds the 42 amounts from J0111 through J0205, in the same
                    ' 13-character encoding.
                    strLine = strLine & If(dr("tb1_J0111") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0111").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0111").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0112") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0112").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0112").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0113") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0113").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0113").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0114") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0114").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0114").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0115") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0115").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0115").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0121") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0121").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0121").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0122") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0122").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0122").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0123") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0123").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0123").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0124") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0124").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0124").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0125") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0125").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0125").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0132") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0132").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0132").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0142") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0142").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0142").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0151") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0151").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0151").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0152") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0152").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0152").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0153") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0153").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0153").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0154") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0154").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0154").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0155") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0155").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0155").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0161") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0161").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0161").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0162") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0162").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0162").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0163") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0163").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0163").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0164") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0164").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0164").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0165") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0165").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0165").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0171") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0171").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0171").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0172") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0172").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0172").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0173") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0173").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0173").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0174") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0174").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0174").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0175") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0175").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0175").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0181") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0181").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0181").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0182") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0182").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0182").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0183") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0183").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0183").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0184") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0184").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0184").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0185") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0185").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0185").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0191") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0191").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0191").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0192") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0192").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0192").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0193") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0193").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0193").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0194") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0194").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0194").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0195") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0195").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0195").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0201") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0201").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0201").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0202") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0202").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0202").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0203") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0203").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0203").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0204") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0204").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0204").ToString))).ToString("000000000000"))
                    strLine = strLine & If(dr("tb1_J0205") >= 0, "0" & (Math.Abs(Decimal.Parse(dr("tb1_J0205").ToString))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr("tb1_J0205").ToString))).ToString("000000000000"))
                    ' 100 + 42 × 13 = 646 characters, and 378 spaces bring record 02 to 1024.
                    strLine = strLine & Space(378)
                    strLine = strLine & vbNewLine

                    ' One Write per row means an exception while formatting a row leaves none of
                    ' that row's text in the file.
                    sw.Write(strLine)
                    ' OUTCNT counts database rows, not lines, so 5 rows give 10 lines and OUTCNT =
                    ' 5.
                    OUTCNT = OUTCNT + 1
                End While
            End If
            ' Closing flushes the buffered text to disk. After an exception the Finally block
            ' disposes the writer instead.
            sw.Close()

        Catch ex As System.Exception
            ' The wrapper adds the method name to the message and keeps the original exception as
            ' InnerException.
            Throw New Exception("DJOY0500H " & ex.Message, ex)
        Finally

            ' The writer is released before File.Delete below, because an open handle on gPATH
            ' would stop the delete.
            If sw IsNot Nothing Then sw.Dispose()
            ' With zero rows written the file is removed. This covers an empty result and a
            ' failure in the query or on the first row. VB's And evaluates both sides here, which
            ' is harmless because both are plain checks.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT is never reset in this method, so it keeps adding up across calls until
                ' its owner clears it.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, after the file decision, whether or not an exception
            ' occurred.
            If dr Is Nothing = False Then dr.Dispose()

        End Try

        ' Reached only when no exception escaped the Try block.
        Return True
    End Function

    ''' <summary>
    ''' Trims the value, treating Nothing as "", and returns the trimmed text unchanged. For
    ''' example, " 13 " returns "13" and "013" keeps its leading zero. An empty result, or any
    ''' character outside ASCII 0 to 9, throws an ArgumentException whose message includes the
    ''' trimmed value.
    ''' </summary>
    Private Shared Function DigitsOnlyCode(ByVal value As String) As String
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then
            Throw New ArgumentException("DJOY0500H invalid code: " & s)
        End If
        For Each c As Char In s
            ' The comparison is on character codes, so inner spaces, signs, decimal points and
            ' full-width digits all fail. For example, "1 3" and "１３" both throw.
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("DJOY0500H invalid code: " & s)
            End If
        Next
        ' Only the characters 0 to 9 reach the unquoted TCD and HCD comparisons in the query.
        Return s
    End Function

End Class
