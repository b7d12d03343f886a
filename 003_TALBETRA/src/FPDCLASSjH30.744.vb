' Writes rows of JISY0912A to a fixed-width Shift_JIS text file at gPATH, three CRLF-terminated
' 1024-character records per row. The rows are filtered by a NENDO range, one TCD and, optionally,
' one HCD. DJOY08022 assembles the SQL text and runs it through dbj.ExecuteSql2. For each row it
' fetches extra header values with Refer and Refer2 from 保険者マスタ and 基礎率, then writes the row's
' three records in one call. The class-level counter OUTCNT is reset at the start and counts rows
' written; the Finally block adds it to JISCNT, or deletes the file when it is zero.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 滋賀県　基礎率データ
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <param name="gPath"></param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    ''' <remarks>レイアウト:「20060210-2007sc.doc」</remarks>
    Function DJOY08022(g開始年度 As String, g終了年度 As String, _
                       ByVal gPATH As String, _
                       ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                       ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
                       ) As Boolean

        ' Declared as Nothing outside the Try so the Finally block can test and dispose the
        ' reader, including the case where ExecuteSql2 threw and no reader was ever assigned.
        Dim rsQuery As Odbc.OdbcDataReader = Nothing

        ' Accumulates the whole statement in three stages: the select list, then one of the two
        ' WHERE clauses, then the ORDER BY. The tb1_ aliases built here are the names the row loop
        ' reads with Item, so the two must stay in step.
        Dim strSQL As String = ""
        ' Holds the text of one source row: all three records with their CRLFs. It is written with
        ' a single Write call, so either all three lines of a row reach the file or, if formatting
        ' fails partway, none of them do.
        Dim strOUT As String = ""

        ' Each column is aliased as tb1_ plus its own name, and the loop below reads values only
        ' by those aliases. A field added to a record therefore needs its column here as well as a
        ' strOUT line below. A column read in the loop but absent here makes the reader's Item
        ' lookup throw for that name.
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.NENDO  as tb1_NENDO "
        ' The J columns from J0011 through J0062 feed record 01. Their position in the output is
        ' set by the order of the strOUT lines in the loop, not by the order of this select list.
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0018 as tb1_J0018"
        strSQL += ",tb1.J0019 as tb1_J0019"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0025 as tb1_J0025"
        strSQL += ",tb1.J0026 as tb1_J0026"
        strSQL += ",tb1.J0027 as tb1_J0027"
        strSQL += ",tb1.J0028 as tb1_J0028"
        strSQL += ",tb1.J0029 as tb1_J0029"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0033 as tb1_J0033"
        strSQL += ",tb1.J0035 as tb1_J0035"
        strSQL += ",tb1.J0036 as tb1_J0036"
        strSQL += ",tb1.J0037 as tb1_J0037"
        strSQL += ",tb1.J0038 as tb1_J0038"
        strSQL += ",tb1.J0039 as tb1_J0039"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0043 as tb1_J0043"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += ",tb1.J0046 as tb1_J0046"
        strSQL += ",tb1.J0047 as tb1_J0047"
        strSQL += ",tb1.J0048 as tb1_J0048"
        strSQL += ",tb1.J0049 as tb1_J0049"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0053 as tb1_J0053"
        strSQL += ",tb1.J0055 as tb1_J0055"
        strSQL += ",tb1.J0056 as tb1_J0056"
        strSQL += ",tb1.J0057 as tb1_J0057"
        strSQL += ",tb1.J0058 as tb1_J0058"
        strSQL += ",tb1.J0059 as tb1_J0059"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        ' J0071 through J0122 feed record 02.
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0073 as tb1_J0073"
        strSQL += ",tb1.J0075 as tb1_J0075"
        strSQL += ",tb1.J0076 as tb1_J0076"
        strSQL += ",tb1.J0078 as tb1_J0078"
        strSQL += ",tb1.J0079 as tb1_J0079"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0083 as tb1_J0083"
        strSQL += ",tb1.J0085 as tb1_J0085"
        strSQL += ",tb1.J0086 as tb1_J0086"
        strSQL += ",tb1.J0088 as tb1_J0088"
        strSQL += ",tb1.J0089 as tb1_J0089"
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0095 as tb1_J0095"
        strSQL += ",tb1.J0096 as tb1_J0096"
        strSQL += ",tb1.J0098 as tb1_J0098"
        strSQL += ",tb1.J0099 as tb1_J0099"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0103 as tb1_J0103"
        strSQL += ",tb1.J0105 as tb1_J0105"
        strSQL += ",tb1.J0106 as tb1_J0106"
        strSQL += ",tb1.J0108 as tb1_J0108"
        strSQL += ",tb1.J0109 as tb1_J0109"
        strSQL += ",tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0113 as tb1_J0113"
        strSQL += ",tb1.J0115 as tb1_J0115"
        strSQL += ",tb1.J0116 as tb1_J0116"
        strSQL += ",tb1.J0118 as tb1_J0118"
        strSQL += ",tb1.J0119 as tb1_J0119"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        ' J0131 through J0193 feed record 03. J0193 is the one J column that is scaled by
        ' 100000000 before it is formatted.
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0133 as tb1_J0133"
        strSQL += ",tb1.J0135 as tb1_J0135"
        strSQL += ",tb1.J0136 as tb1_J0136"
        strSQL += ",tb1.J0137 as tb1_J0137"
        strSQL += ",tb1.J0138 as tb1_J0138"
        strSQL += ",tb1.J0139 as tb1_J0139"
        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0143 as tb1_J0143"
        strSQL += ",tb1.J0145 as tb1_J0145"
        strSQL += ",tb1.J0146 as tb1_J0146"
        strSQL += ",tb1.J0147 as tb1_J0147"
        strSQL += ",tb1.J0148 as tb1_J0148"
        strSQL += ",tb1.J0149 as tb1_J0149"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += ",tb1.J0161 as tb1_J0161"
        strSQL += ",tb1.J0162 as tb1_J0162"
        strSQL += ",tb1.J0163 as tb1_J0163"
        strSQL += ",tb1.J0165 as tb1_J0165"
        strSQL += ",tb1.J0166 as tb1_J0166"
        strSQL += ",tb1.J0167 as tb1_J0167"
        strSQL += ",tb1.J0168 as tb1_J0168"
        strSQL += ",tb1.J0169 as tb1_J0169"
        strSQL += ",tb1.J0171 as tb1_J0171"
        strSQL += ",tb1.J0172 as tb1_J0172"
        strSQL += ",tb1.J0173 as tb1_J0173"
        strSQL += ",tb1.J0175 as tb1_J0175"
        strSQL += ",tb1.J0176 as tb1_J0176"
        strSQL += ",tb1.J0177 as tb1_J0177"
        strSQL += ",tb1.J0178 as tb1_J0178"
        strSQL += ",tb1.J0179 as tb1_J0179"
        strSQL += ",tb1.J0181 as tb1_J0181"
        strSQL += ",tb1.J0182 as tb1_J0182"
        strSQL += ",tb1.J0191 as tb1_J0191"
        strSQL += ",tb1.J0192 as tb1_J0192"
        strSQL += ",tb1.J0193 as tb1_J0193"
        ' JISY0912A is the only table in the FROM clause. 保険者マスタ and 報告マスタ take part only through
        ' the correlated conditions in the WHERE clause, so they filter rows but add no columns.
        strSQL += " from JISY0912A as tb1 "

        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ exports every qualifying HCD under the TCD; in VB a Nothing string
        ' also compares equal to "" and takes this branch. The two WHERE clauses differ only in
        ' the extra HCD condition, so any other change to the filter must be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The NENDO bounds go in as quoted literals with each single quote doubled, so an
            ' apostrophe cannot end the literal; BETWEEN includes both bounds. TCD passes through
            ' Val, so only its leading numeric part reaches SQL: "25" becomes 25 and "" becomes 0.
            ' A row also needs a matching 保険者マスタ row and J_FPD = 1 in 報告マスタ for the same TCD and
            ' HCD, and its HCD must not be 901 through 914.
            strSQL = strSQL & " where " _
               & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
               & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
               & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " _
               & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
               & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ also goes through Val, so "025" is sent as 25 and the comparison is
            ' numeric. The 901–914 exclusion still applies in this branch, so asking for one of
            ' those HCD values returns no rows and produces no file.
            strSQL = strSQL & " where " _
               & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
               & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
               & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
               & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " _
               & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
               & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' Output is grouped by TCD and then HCD. NENDO is not part of the ordering, so when the
        ' range covers several NENDO values, the relative order of rows with the same TCD and HCD
        ' is whatever the database returns.
        strSQL += " ORDER BY TCD ASC , HCD ASC "

        ' Starts False and becomes True only after the Try block completes. Because the Catch
        ' rethrows, a caller sees either True or an exception, never a False return.
        DJOY08022 = False

        ' Declared outside the Try so the Finally block can dispose it. Disposing it there before
        ' the File.Delete check releases the open handle, which would otherwise keep the file from
        ' being deleted.
        Dim bf As System.IO.StreamWriter = Nothing
        Try

            ' Code page 932 is Shift_JIS. Only ASCII digits, minus signs, spaces and CRLF are ever
            ' written, so each character is one byte and the 1024-character record widths are also
            ' byte widths.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            ' Reset before anything can fail, so the Finally test for an empty export reflects
            ' this call only and not a count left over from an earlier call.
            OUTCNT = 0

            ' With append set to False, an existing file at gPATH is truncated and overwritten
            ' rather than extended.
            bf = New System.IO.StreamWriter(gPATH, False, enc)

            ' The query runs only after the file is open. If it fails, OUTCNT is still 0, so the
            ' Finally block removes the file that was just created, and the Catch reports the
            ' error under this method's name.
            rsQuery = dbj.ExecuteSql2(strSQL)

            ' With no rows, nothing is written and OUTCNT stays 0, so the Finally block deletes
            ' the file. An export that matches nothing therefore leaves no file at gPATH, not even
            ' a truncated earlier one.
            If rsQuery.HasRows = True Then

                ' Each row read yields three records: 01, 02 and 03. All three share the same
                ' 16-character header apart from the record type.
                While rsQuery.Read()

                    Dim w_Nendo As Date

                    w_Nendo = rsQuery.Item("tb1_NENDO")

                    ' The bw_ strings are the header parts reused by records 02 and 03. bw_Rate is
                    ' different: it holds the scaled value that becomes the first numeric field of
                    ' record 01.
                    Dim bw_Nendo1, bw_TCD, bw_OLDHCD, bw_HCDSrc, bw_HCD, bw_Today, bw_Div, bw_Rate As String

                    ' The value is parsed as a date and "yy" keeps the last two digits of its
                    ' year. DateTime.Parse follows the current culture when it interprets text.
                    bw_Nendo1 = DateTime.Parse(rsQuery.Item("tb1_NENDO")).ToString("yy")
                    ' Zero-padded to two digits, so TCD 5 becomes "05". A TCD of 100 or more would
                    ' produce three characters and push every later header position one place
                    ' right.
                    bw_TCD = Val(rsQuery.Item("tb1_TCD")).ToString("00")
                    ' Fetches OLDHCD from the 保険者マスタ row with the current HCD and TCD. A result of
                    ' "0" is treated the same as an empty result, meaning no old number.
                    bw_OLDHCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & rsQuery.Item("tb1_HCD") & " and TCD=" & rsQuery.Item("tb1_TCD"))
                    If bw_OLDHCD = "0" Then
                        bw_OLDHCD = ""
                    End If
                    ' The header carries OLDHCD when one exists, and the current HCD otherwise.
                    ' For example, HCD 25 with OLDHCD "0" gives "025", while OLDHCD "301" gives
                    ' "301". The Refer and Refer2 lookups themselves still use the current HCD.
                    bw_HCDSrc = If(bw_OLDHCD = "", rsQuery.Item("tb1_HCD"), bw_OLDHCD)
                    bw_HCD = Val(bw_HCDSrc).ToString("000")
                    ' Taken once per row and used in all three records, so a row's records always
                    ' carry the same value. Rows written on either side of midnight can differ
                    ' from each other.
                    bw_Today = Date.Today.ToString("yyMMdd")
                    ' Val turns the DIV text into a number, which is then formatted with "0":
                    ' values 0 to 9 give one character, and non-numeric text gives "0". A value of
                    ' 10 or more would give two characters and shift the rest of the record.
                    bw_Div = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsQuery.Item("tb1_HCD") & " and TCD=" & rsQuery.Item("tb1_TCD"))).ToString("0")
                    ' Takes 率 from 基礎率 for this row's NENDO where 区分コード is 13 and multiplies it by
                    ' 100000000, so eight decimal places become whole digits. For example, 0.0123
                    ' becomes 1230000. The product is stored as text in bw_Rate and parsed back
                    ' when record 01 is formatted.
                    bw_Rate = Refer2("基礎率", "率", "年度='" & rsQuery.Item("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13") * 100000000 + 0

                    ' Cleared per row so the previous row's three records are not written again.
                    strOUT = ""
                    ' Record 1 builds its header inline, except bw_Today, while records 2 and 3
                    ' reuse the bw_ values taken from the same sources. The three headers must stay
                    ' identical, so a change here also belongs in the bw_ assignments above.
                    strOUT += DateTime.Parse(rsQuery.Item("tb1_NENDO")).ToString("yy")
                    ' Same value as bw_TCD, so records 01, 02 and 03 agree on this position.
                    strOUT += Val(rsQuery.Item("tb1_TCD")).ToString("00")
                    ' Uses the same OLDHCD-or-HCD source as bw_HCD.
                    strOUT += Val(bw_HCDSrc).ToString("000")
                    ' The record type occupies characters 8–9 of the header: year 1–2, TCD 3–4,
                    ' HCD 5–7, type 8–9, the yyMMdd date 10–15, DIV 16.
                    strOUT += "01"
                    strOUT += bw_Today
                    ' A second Refer2 call with the same arguments as bw_Div, so both give the
                    ' same text unless 保険者マスタ changes between the two calls.
                    strOUT += Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsQuery.Item("tb1_HCD") & " and TCD=" & rsQuery.Item("tb1_TCD"))).ToString("0")
                    ' The 84 spaces bring the header to exactly 100 characters: 2 + 2 + 3 + 2 + 6
                    ' + 1 = 16, plus 84.
                    strOUT += New String(" "c, 84)

                    ' Every numeric field is 13 characters: "0" for zero or positive and "-" for
                    ' negative, then the absolute value zero-padded to 12 digits. For example,
                    ' 4567 gives "0000000004567" and -4567 gives "-000000004567". The format
                    ' rounds off any fraction, and values of 10^12 or more would widen the field.
                    strOUT += If(bw_Rate >= 0, "0" & Math.Abs(Decimal.Parse(bw_Rate)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bw_Rate)).ToString("000000000000"))
                    ' Each column is read twice, once for the sign test and once for formatting,
                    ' both through late binding. Record 01 holds 43 fields: bw_Rate plus the 42
                    ' columns from J0011 to J0062.
                    strOUT += If(rsQuery.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0011"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0012"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0013"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0015"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0016"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0017"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0018"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0019"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0021"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0022"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0023"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0025") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0025"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0025"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0026") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0026"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0027") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0027"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0028") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0028"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0028"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0029") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0029"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0029"))).ToString("000000000000"))
                    ' The order of these lines is the field order in the file. Moving a line moves
                    ' that value to another position in the record, while reordering the select
                    ' list has no effect.
                    strOUT += If(rsQuery.Item("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0031"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0032"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0033") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0033"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0035") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0035"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0035"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0036") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0036"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0037") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0037"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0037"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0038") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0038"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0038"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0039") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0039"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0039"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0041"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0042"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0043"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0045") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0045"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0045"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0046") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0046"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0046"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0047") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0047"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0047"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0048") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0048"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0048"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0049") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0049"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0049"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0051"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0052"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0053"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0055") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0055"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0055"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0056") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0056"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0057") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0057"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0058") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0058"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0058"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0059") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0059"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0059"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0061"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0062"))).ToString("000000000000"))

                    ' Pads record 01 to 1024 characters: the 100-character header plus 43 × 13 =
                    ' 559 gives 659, and 365 spaces bring it to 1024.
                    strOUT += New String(" "c, 365)
                    ' Each record ends with CRLF, so every record takes 1026 bytes on disk and
                    ' each exported row adds three lines.
                    strOUT += vbCrLf

                    '*********
                    strOUT += bw_Nendo1
                    ' Record 02 uses the same header as record 01, built from the bw_ values
                    ' instead of inline lookups.
                    strOUT += bw_TCD
                    strOUT += bw_HCD
                    ' Record type 02, in characters 8–9.
                    strOUT += "02"
                    strOUT += bw_Today
                    strOUT += bw_Div
                    ' The same 84-character pad keeps the header at 100 characters, so the numeric
                    ' fields start at character 101 in all three records.
                    strOUT += New String(" "c, 84)

                    ' Record 02 holds 37 fields, J0071 through J0122, in the same 13-character
                    ' signed format as record 01.
                    strOUT += If(rsQuery.Item("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0071"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0072"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0073"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0075") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0075"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0075"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0076") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0076"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0076"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0078") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0078"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0078"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0079") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0079"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0079"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0081"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0082"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0083"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0085") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0085"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0085"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0086") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0086"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0088") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0088"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0088"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0089") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0089"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0089"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0091"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0092"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0093"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0095") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0095"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0095"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0096") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0096"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0098") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0098"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0098"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0099") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0099"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0099"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0101"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0102"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0103"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0105") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0105"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0106") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0106"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0108") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0108"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0109") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0109"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0111"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0112"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0113"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0115"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0116") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0116"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0116"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0118") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0118"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0118"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0119") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0119"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0119"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0121"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0122"))).ToString("000000000000"))

                    ' Pads record 02 to 1024 characters: 100 + 37 × 13 = 581, plus 443 spaces.
                    strOUT += New String(" "c, 443)
                    ' Ends record 02.
                    strOUT += vbCrLf
                    '**************
                    strOUT += bw_Nendo1
                    ' Record 03 header, identical to those of records 01 and 02 except for the
                    ' type code.
                    strOUT += bw_TCD
                    strOUT += bw_HCD
                    ' Record type 03, in characters 8–9.
                    strOUT += "03"
                    strOUT += bw_Today
                    strOUT += bw_Div
                    strOUT += New String(" "c, 84)

                    ' Record 03 holds 39 fields, J0131 through J0193.
                    strOUT += If(rsQuery.Item("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0131"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0132"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0133"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0135") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0135"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0135"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0136") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0136"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0136"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0137") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0137"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0137"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0138") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0138"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0138"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0139") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0139"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0139"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0141") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0141"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0142"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0143") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0143"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0143"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0145") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0145"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0145"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0146") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0146"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0146"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0147") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0147"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0147"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0148") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0148"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0148"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0149") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0149"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0149"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0151"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0152"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0161") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0161"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0162") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0162"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0163") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0163"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0165") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0165"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0165"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0166") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0166"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0166"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0167") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0167"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0167"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0168") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0168"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0168"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0169") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0169"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0169"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0171") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0171"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0172") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0172"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0173") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0173"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0175") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0175"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0175"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0176") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0176"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0176"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0177") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0177"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0177"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0178") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0178"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0178"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0179") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0179"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0179"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0181"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0182"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0191"))).ToString("000000000000"))
                    strOUT += If(rsQuery.Item("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0192"))).ToString("000000000000"))
                    ' J0193 is multiplied by 100000000 before formatting, the same eight-place
                    ' scaling as bw_Rate. For example, 0.5 becomes 50000000 and is written as
                    ' "0000050000000". The sign test uses the unscaled value, which has the same
                    ' sign.
                    strOUT += If(rsQuery.Item("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsQuery.Item("tb1_J0193") * 100000000)).ToString("000000000000"))

                    ' Pads record 03 to 1024 characters: 100 + 39 × 13 = 607, plus 417 spaces.
                    strOUT += New String(" "c, 417)
                    ' Ends record 03 and with it the text for this row.
                    strOUT += vbCrLf
                    '******************
                    bf.Write(strOUT)

                    ' Counts source rows, not lines, so an OUTCNT of 5 means 15 lines in the file.
                    ' It is incremented only after the Write, so a row whose formatting threw is
                    ' not counted.
                    OUTCNT += 1
                End While

            End If

            ' Close flushes the buffered text inside the Try, so a failure to write the last
            ' buffer is wrapped by the Catch like any other error.
            bf.Close()

        Catch ex As Exception

            ' Prefixes the message with the method name and keeps the original as InnerException.
            ' The Finally block still runs before the new exception leaves the method.
            Throw New Exception("DJOY08022 " + ex.Message, ex)

        Finally
            ' Releasing the writer first lets File.Delete below remove the file without the handle
            ' still being open.
            If bf IsNot Nothing Then bf.Dispose()

            ' The Finally block runs on success and on failure alike. A call that wrote no rows
            ' removes its file either way. If some rows were written before a failure, the file
            ' keeps them and JISCNT is still increased by that count.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then

                System.IO.File.Delete(gPATH)
            Else

                ' JISCNT keeps a running total of rows exported across calls; this method adds to
                ' it but never resets it.
                JISCNT += OUTCNT

            End If

            ' The reader is disposed last. It is Nothing if ExecuteSql2 threw or was never
            ' reached, and in that case the dispose is skipped.
            If rsQuery IsNot Nothing Then
                rsQuery.Dispose()
            End If

        End Try

        ' Reached only when the Try block finished without an exception.
        DJOY08022 = True

    End Function
End Class
