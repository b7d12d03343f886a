' Turns JISY081 rows into a fixed-width Shift-JIS export file. DJOY07011 assembles one SQL text
' from the year range, prefecture and optional insurer, runs it through dbj, and walks the reader
' once in TCD and HCD order. For each row it makes lookups through Refer and Refer2 against 保険者マスタ
' and 基礎率. It then builds four 1024-character records, types 01 to 04, that share a key of year,
' prefecture, insurer, type, run date and DIV. Records 01 to 03 hold signed 13-character amounts
' taken from the selected columns in select order, with record 01 led by a scaled rate, and record
' 04 holds the input flags. The class-level counters OUTCNT and JISCNT carry the result out of the
' call: OUTCNT counts this call's rows, is added to JISCNT in the Finally block, and decides
' whether the output file is deleted.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Writes one fixed-width Shift-JIS block for each JISY081 row whose NENDO lies between g開始年度
    ''' and g終了年度, both included. Rows are limited to prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and, when
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is not empty, to that one insurer. gPATH is overwritten, and it is deleted
    ''' again if no row is written. OUTCNT ends as the number of rows written and is added to
    ''' JISCNT. The function returns True whenever it returns at all, because every failure leaves
    ''' as an exception, so callers have to catch rather than test for False.
    ''' </summary>
    Public Function DJOY07011(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The reader starts as Nothing so the Finally block can tell whether the query ever
        ' produced one. If anything before or inside ExecuteSql2 throws, no Dispose is attempted
        ' on it.
        Dim dr_cmp As System.Data.Odbc.OdbcDataReader = Nothing
        ' The SQL text is built piece by piece and is complete only after the ORDER BY is
        ' appended. It is run once, as a single string with no parameters.
        Dim SQLtxt As String = ""
        ' OUTtxt holds one row's four records at a time and is emptied at the start of each row.
        Dim OUTtxt As String = ""
        ' Every column is aliased with the tb1_ prefix and read back below by that alias. A column
        ' added here can be read only under its alias.
        SQLtxt = "select "
        ' tb1_NENDO is used three ways per row: in the Date conversion, as the two-digit year in
        ' every key, and in the 年度 condition of the 基礎率 lookup.
        SQLtxt = SQLtxt & " tb1.NENDO as tb1_NENDO"
        ' tb1_TCD supplies the prefecture part of the key and the TCD condition of both 保険者マスタ
        ' lookups.
        SQLtxt = SQLtxt & ",tb1.TCD as tb1_TCD"
        ' tb1_HCD is the current insurer number. It picks the rate range and keys the OLDHCD and
        ' DIV lookups, even when an old number replaces it in the output.
        SQLtxt = SQLtxt & ",tb1.HCD as tb1_HCD"
        SQLtxt = SQLtxt & ",tb1.NENDO  as tb1_NENDO "
        ' The columns from J0011 through J0063 become amounts 2 to 49 of record 01, written in
        ' this select order right after the scaled rate.
        SQLtxt = SQLtxt & ",tb1.J0011 as tb1_J0011"
        SQLtxt = SQLtxt & ",tb1.J0012 as tb1_J0012"
        SQLtxt = SQLtxt & ",tb1.J0013 as tb1_J0013"
        SQLtxt = SQLtxt & ",tb1.J0014 as tb1_J0014"
        SQLtxt = SQLtxt & ",tb1.J0015 as tb1_J0015"
        SQLtxt = SQLtxt & ",tb1.J0016 as tb1_J0016"
        SQLtxt = SQLtxt & ",tb1.J0017 as tb1_J0017"
        SQLtxt = SQLtxt & ",tb1.J0018 as tb1_J0018"
        SQLtxt = SQLtxt & ",tb1.J0019 as tb1_J0019"
        ' Column numbers ending in 0 are not selected in this run, so J0019 is followed directly
        ' by J0021, here and in record 01.
        SQLtxt = SQLtxt & ",tb1.J0021 as tb1_J0021"
        SQLtxt = SQLtxt & ",tb1.J0022 as tb1_J0022"
        SQLtxt = SQLtxt & ",tb1.J0023 as tb1_J0023"
        SQLtxt = SQLtxt & ",tb1.J0024 as tb1_J0024"
        SQLtxt = SQLtxt & ",tb1.J0025 as tb1_J0025"
        SQLtxt = SQLtxt & ",tb1.J0026 as tb1_J0026"
        SQLtxt = SQLtxt & ",tb1.J0027 as tb1_J0027"
        SQLtxt = SQLtxt & ",tb1.J0028 as tb1_J0028"
        SQLtxt = SQLtxt & ",tb1.J0029 as tb1_J0029"
        SQLtxt = SQLtxt & ",tb1.J0031 as tb1_J0031"
        SQLtxt = SQLtxt & ",tb1.J0032 as tb1_J0032"
        SQLtxt = SQLtxt & ",tb1.J0033 as tb1_J0033"
        SQLtxt = SQLtxt & ",tb1.J0034 as tb1_J0034"
        SQLtxt = SQLtxt & ",tb1.J0035 as tb1_J0035"
        SQLtxt = SQLtxt & ",tb1.J0036 as tb1_J0036"
        SQLtxt = SQLtxt & ",tb1.J0037 as tb1_J0037"
        SQLtxt = SQLtxt & ",tb1.J0038 as tb1_J0038"
        SQLtxt = SQLtxt & ",tb1.J0039 as tb1_J0039"
        SQLtxt = SQLtxt & ",tb1.J0041 as tb1_J0041"
        SQLtxt = SQLtxt & ",tb1.J0042 as tb1_J0042"
        SQLtxt = SQLtxt & ",tb1.J0043 as tb1_J0043"
        SQLtxt = SQLtxt & ",tb1.J0044 as tb1_J0044"
        SQLtxt = SQLtxt & ",tb1.J0045 as tb1_J0045"
        SQLtxt = SQLtxt & ",tb1.J0046 as tb1_J0046"
        SQLtxt = SQLtxt & ",tb1.J0047 as tb1_J0047"
        SQLtxt = SQLtxt & ",tb1.J0048 as tb1_J0048"
        SQLtxt = SQLtxt & ",tb1.J0049 as tb1_J0049"
        SQLtxt = SQLtxt & ",tb1.J0051 as tb1_J0051"
        SQLtxt = SQLtxt & ",tb1.J0052 as tb1_J0052"
        SQLtxt = SQLtxt & ",tb1.J0053 as tb1_J0053"
        SQLtxt = SQLtxt & ",tb1.J0054 as tb1_J0054"
        SQLtxt = SQLtxt & ",tb1.J0055 as tb1_J0055"
        SQLtxt = SQLtxt & ",tb1.J0056 as tb1_J0056"
        SQLtxt = SQLtxt & ",tb1.J0057 as tb1_J0057"
        SQLtxt = SQLtxt & ",tb1.J0058 as tb1_J0058"
        SQLtxt = SQLtxt & ",tb1.J0059 as tb1_J0059"
        ' After J0059 only J0061 to J0063 remain for record 01. They are its last three amounts.
        SQLtxt = SQLtxt & ",tb1.J0061 as tb1_J0061"
        SQLtxt = SQLtxt & ",tb1.J0062 as tb1_J0062"
        SQLtxt = SQLtxt & ",tb1.J0063 as tb1_J0063"
        ' From J0071 through J0123 the selected columns become the 38 amounts of record 02.
        SQLtxt = SQLtxt & ",tb1.J0071 as tb1_J0071"
        SQLtxt = SQLtxt & ",tb1.J0072 as tb1_J0072"
        SQLtxt = SQLtxt & ",tb1.J0073 as tb1_J0073"
        SQLtxt = SQLtxt & ",tb1.J0075 as tb1_J0075"
        SQLtxt = SQLtxt & ",tb1.J0076 as tb1_J0076"
        SQLtxt = SQLtxt & ",tb1.J0078 as tb1_J0078"
        SQLtxt = SQLtxt & ",tb1.J0079 as tb1_J0079"
        SQLtxt = SQLtxt & ",tb1.J0081 as tb1_J0081"
        SQLtxt = SQLtxt & ",tb1.J0082 as tb1_J0082"
        SQLtxt = SQLtxt & ",tb1.J0083 as tb1_J0083"
        SQLtxt = SQLtxt & ",tb1.J0085 as tb1_J0085"
        SQLtxt = SQLtxt & ",tb1.J0086 as tb1_J0086"
        SQLtxt = SQLtxt & ",tb1.J0088 as tb1_J0088"
        SQLtxt = SQLtxt & ",tb1.J0089 as tb1_J0089"
        SQLtxt = SQLtxt & ",tb1.J0091 as tb1_J0091"
        SQLtxt = SQLtxt & ",tb1.J0092 as tb1_J0092"
        SQLtxt = SQLtxt & ",tb1.J0093 as tb1_J0093"
        SQLtxt = SQLtxt & ",tb1.J0095 as tb1_J0095"
        SQLtxt = SQLtxt & ",tb1.J0096 as tb1_J0096"
        SQLtxt = SQLtxt & ",tb1.J0098 as tb1_J0098"
        SQLtxt = SQLtxt & ",tb1.J0099 as tb1_J0099"
        SQLtxt = SQLtxt & ",tb1.J0101 as tb1_J0101"
        SQLtxt = SQLtxt & ",tb1.J0102 as tb1_J0102"
        SQLtxt = SQLtxt & ",tb1.J0103 as tb1_J0103"
        SQLtxt = SQLtxt & ",tb1.J0105 as tb1_J0105"
        SQLtxt = SQLtxt & ",tb1.J0106 as tb1_J0106"
        SQLtxt = SQLtxt & ",tb1.J0108 as tb1_J0108"
        SQLtxt = SQLtxt & ",tb1.J0109 as tb1_J0109"
        SQLtxt = SQLtxt & ",tb1.J0111 as tb1_J0111"
        SQLtxt = SQLtxt & ",tb1.J0112 as tb1_J0112"
        SQLtxt = SQLtxt & ",tb1.J0113 as tb1_J0113"
        SQLtxt = SQLtxt & ",tb1.J0115 as tb1_J0115"
        SQLtxt = SQLtxt & ",tb1.J0116 as tb1_J0116"
        SQLtxt = SQLtxt & ",tb1.J0118 as tb1_J0118"
        SQLtxt = SQLtxt & ",tb1.J0119 as tb1_J0119"
        SQLtxt = SQLtxt & ",tb1.J0121 as tb1_J0121"
        SQLtxt = SQLtxt & ",tb1.J0122 as tb1_J0122"
        SQLtxt = SQLtxt & ",tb1.J0123 as tb1_J0123"
        ' J0131 through J0193 become the 41 amounts of record 03. Of these, only the last, J0193,
        ' is scaled before it is written.
        SQLtxt = SQLtxt & ",tb1.J0131 as tb1_J0131"
        SQLtxt = SQLtxt & ",tb1.J0132 as tb1_J0132"
        SQLtxt = SQLtxt & ",tb1.J0133 as tb1_J0133"
        SQLtxt = SQLtxt & ",tb1.J0134 as tb1_J0134"
        SQLtxt = SQLtxt & ",tb1.J0135 as tb1_J0135"
        SQLtxt = SQLtxt & ",tb1.J0136 as tb1_J0136"
        SQLtxt = SQLtxt & ",tb1.J0137 as tb1_J0137"
        SQLtxt = SQLtxt & ",tb1.J0138 as tb1_J0138"
        SQLtxt = SQLtxt & ",tb1.J0139 as tb1_J0139"
        SQLtxt = SQLtxt & ",tb1.J0141 as tb1_J0141"
        SQLtxt = SQLtxt & ",tb1.J0142 as tb1_J0142"
        SQLtxt = SQLtxt & ",tb1.J0143 as tb1_J0143"
        SQLtxt = SQLtxt & ",tb1.J0144 as tb1_J0144"
        SQLtxt = SQLtxt & ",tb1.J0145 as tb1_J0145"
        SQLtxt = SQLtxt & ",tb1.J0146 as tb1_J0146"
        SQLtxt = SQLtxt & ",tb1.J0147 as tb1_J0147"
        SQLtxt = SQLtxt & ",tb1.J0148 as tb1_J0148"
        SQLtxt = SQLtxt & ",tb1.J0149 as tb1_J0149"
        ' Between J0149 and J0161 only J0151 and J0152 are selected, and record 03 shows the same
        ' gap.
        SQLtxt = SQLtxt & ",tb1.J0151 as tb1_J0151"
        SQLtxt = SQLtxt & ",tb1.J0152 as tb1_J0152"
        SQLtxt = SQLtxt & ",tb1.J0161 as tb1_J0161"
        SQLtxt = SQLtxt & ",tb1.J0162 as tb1_J0162"
        SQLtxt = SQLtxt & ",tb1.J0163 as tb1_J0163"
        SQLtxt = SQLtxt & ",tb1.J0165 as tb1_J0165"
        SQLtxt = SQLtxt & ",tb1.J0166 as tb1_J0166"
        SQLtxt = SQLtxt & ",tb1.J0167 as tb1_J0167"
        SQLtxt = SQLtxt & ",tb1.J0168 as tb1_J0168"
        SQLtxt = SQLtxt & ",tb1.J0169 as tb1_J0169"
        SQLtxt = SQLtxt & ",tb1.J0171 as tb1_J0171"
        SQLtxt = SQLtxt & ",tb1.J0172 as tb1_J0172"
        SQLtxt = SQLtxt & ",tb1.J0173 as tb1_J0173"
        SQLtxt = SQLtxt & ",tb1.J0175 as tb1_J0175"
        SQLtxt = SQLtxt & ",tb1.J0176 as tb1_J0176"
        SQLtxt = SQLtxt & ",tb1.J0177 as tb1_J0177"
        SQLtxt = SQLtxt & ",tb1.J0178 as tb1_J0178"
        SQLtxt = SQLtxt & ",tb1.J0179 as tb1_J0179"
        SQLtxt = SQLtxt & ",tb1.J0181 as tb1_J0181"
        SQLtxt = SQLtxt & ",tb1.J0182 as tb1_J0182"
        ' The numbering jumps from J0182 to J0191 here, and record 03 follows the same jump.
        SQLtxt = SQLtxt & ",tb1.J0191 as tb1_J0191"
        SQLtxt = SQLtxt & ",tb1.J0192 as tb1_J0192"
        SQLtxt = SQLtxt & ",tb1.J0193 as tb1_J0193"
        ' The input flags come last in the select list and are used only in record 04.
        SQLtxt = SQLtxt & ",tb1.入力フラグ01 AS tb1_入力フラグ01"
        SQLtxt = SQLtxt & ",tb1.入力フラグ02 AS tb1_入力フラグ02"
        SQLtxt = SQLtxt & ",tb1.入力フラグ03 AS tb1_入力フラグ03"
        SQLtxt = SQLtxt & ",tb1.入力フラグ04 AS tb1_入力フラグ04"
        SQLtxt = SQLtxt & ",tb1.入力フラグ05 AS tb1_入力フラグ05"
        SQLtxt = SQLtxt & ",tb1.入力フラグ06 AS tb1_入力フラグ06"
        SQLtxt = SQLtxt & ",tb1.入力フラグ07 AS tb1_入力フラグ07"
        SQLtxt = SQLtxt & ",tb1.入力フラグ08 AS tb1_入力フラグ08"
        SQLtxt = SQLtxt & ",tb1.入力フラグ09 AS tb1_入力フラグ09"
        SQLtxt = SQLtxt & ",tb1.入力フラグ10 AS tb1_入力フラグ10"
        ' The tb1 alias is what the correlated subqueries in the WHERE clause use to reach the
        ' current JISY081 row's TCD and HCD.
        SQLtxt = SQLtxt & " from JISY081 as tb1 "
        ' An empty insurer number selects every insurer of the prefecture. So does Nothing, which
        ' VB compares equal to "".
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years go in as quoted text with single quotes doubled, so a quote in the input
            ' stays inside the literal. BETWEEN includes both ends.
            SQLtxt = SQLtxt & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            ' Val keeps only the leading numeric part of the input and yields 0 for text that has
            ' none. The invariant culture stops a decimal point being written as a comma. The
            ' prefecture therefore reaches the query as a bare number.
            SQLtxt = SQLtxt & " " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture)
            ' An insurer also needs a 保険者マスタ row under the same TCD and HCD. JISY081 rows without
            ' one are skipped.
            SQLtxt = SQLtxt & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' Only insurers whose 報告マスタ row has J_FPD = 1 are exported. With no such row, the
            ' subquery yields NULL and the insurer drops out. The subquery must return at most one
            ' row per TCD and HCD.
            SQLtxt = SQLtxt & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            ' Insurer numbers 901 to 914 are always left out, even when one of them is requested
            ' by number in the other branch.
            SQLtxt = SQLtxt & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This branch has the same year, prefecture, master and exclusion conditions as the
            ' one above, plus the insurer condition. A change to one branch belongs in both.
            SQLtxt = SQLtxt & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            ' Val also skips embedded blanks and stops at the first other non-numeric character.
            ' So " 1 3" gives 13, and "13a" also gives 13.
            SQLtxt = SQLtxt & " " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture)
            ' The insurer number is reduced the same way, so "012" and "12" select the same HCD.
            SQLtxt = SQLtxt & " " & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture)
            ' EXISTS tests only whether a matching 保険者マスタ row is there, so the column named in its
            ' select list has no effect on the result.
            SQLtxt = SQLtxt & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' A 報告マスタ row whose J_FPD is NULL also fails this comparison, so that insurer is left
            ' out the same way as one with no row.
            SQLtxt = SQLtxt & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            SQLtxt = SQLtxt & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Rows are sorted by prefecture and current insurer number only. With a range of several
        ' years, an insurer has one row per NENDO, and the query does not fix the order of those
        ' rows among themselves.
        SQLtxt = SQLtxt & " ORDER BY TCD ASC , HCD ASC "
        ' This False never reaches the caller. Failures are rethrown from the Catch, and a normal
        ' end sets True.
        DJOY07011 = False
        ' The writer is declared outside the Try so the Finally block can dispose it. It stays
        ' Nothing when opening gPATH throws.
        Dim outf As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift-JIS. All widths here are counted in characters, and they
            ' equal byte widths only while everything written is single-byte. That holds for the
            ' digits, signs and blanks, but for the input flags it depends on the data.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is reset on every call, before the file is opened and before the query. The
            ' Finally block therefore judges only this export when it decides whether to delete
            ' the file and how much to add to JISCNT.
            OUTCNT = 0
            ' False means an existing file at gPATH is replaced, not appended to. From here on the
            ' file exists, even if no row follows.
            outf = New System.IO.StreamWriter(gPATH, False, enc)
            ' The query runs only after the file has been created. If the query throws, gPATH is
            ' left created and empty, OUTCNT is still 0, and the Finally block deletes it.
            dr_cmp = dbj.ExecuteSql2(SQLtxt)
            ' With no rows the loop is skipped, OUTCNT stays 0, and the Finally block deletes the
            ' file.
            If dr_cmp.HasRows Then
                ' Each Read moves to the next row in TCD and HCD order. All column access in the
                ' loop reads the current row by its alias.
                While dr_cmp.Read
                    ' This conversion to Date throws when NENDO cannot be converted. That ends the
                    ' export through the Catch before any text for this row is built.
                    Dim datatmp As Date = dr_cmp("tb1_NENDO")
                    '年度
                    Dim DataNENDO As String = DateTime.Parse(dr_cmp("tb1_NENDO")).ToString("yy")
                    '都道府県番号
                    Dim DataTCD As String = Val(dr_cmp("tb1_TCD")).ToString("00")
                    ' The old insurer number is looked up by HCD and TCD, and the HCD
                    ' value is put into the condition unquoted.
                    Dim DataHCDOLD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & dr_cmp("tb1_HCD") & " and TCD=" & dr_cmp("tb1_TCD"))
                    ' A value of "0" counts as no old number, the same as an empty result.
                    If DataHCDOLD = "0" Then
                        ' Only the exact text "0" is cleared here. A value such as "00" is kept as
                        ' an old number, and Val later formats it as "000" in the key.
                        DataHCDOLD = ""
                    End If
                    '保険者番号
                    Dim DataHCD As String
                    ' When an old number exists, it replaces HCD in the key of all four records.
                    ' The query, its ordering, and the DIV and rate lookups still use the current
                    ' HCD.
                    If DataHCDOLD = "" Then
                        ' The column value becomes text on assignment. Val reduces it again when
                        ' the key is formatted, so a stored 5 and a stored "5" both give "005".
                        DataHCD = dr_cmp("tb1_HCD")
                    Else
                        ' For example, a current HCD of 105 whose master row holds OLDHCD 12 is
                        ' written as insurer "012" in all four keys. Its DIV and rate still come
                        ' from HCD 105.
                        DataHCD = DataHCDOLD
                    End If
                    '保険者番号
                    Dim DataHCDZERO As String = Val(DataHCD).ToString("000")
                    ' This is the date of the run, as six digits in yyMMdd form. It is read once
                    ' per row, so rows written on either side of midnight carry different dates.
                    Dim DataDate As String = Date.Today.ToString("yyMMdd")
                    ' DIV is also looked up by HCD and TCD. Val with format "0" gives one digit, so
                    ' a DIV of 10 or more widens the key by a character.
                    Dim DataDIV As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr_cmp("tb1_HCD") & " and TCD=" & dr_cmp("tb1_TCD"))).ToString("0")
                    ' Every branch of the range test below assigns DataKIRI, so its starting value
                    ' is never the one written.
                    Dim DataKIRI As Decimal
                    ' These ranges test the current HCD, not the old number written to the file.
                    If dr_cmp("tb1_HCD") >= 1 And dr_cmp("tb1_HCD") <= 299 Then
                        ' The rate for the row's NENDO is scaled by 100000000, which keeps eight
                        ' decimal places as an integer. For example, a rate of 0.012345678 becomes
                        ' 1234567.8, and the 12-digit format below rounds that to 1234568. 区分コード
                        ' 09 applies to insurer numbers 1 to 299 and 区分コード 13 to 300 to 887; any
                        ' other number gets 0. The NENDO value goes into the condition in quotes
                        ' in its default text form, so that form has to match 基礎率.年度.
                        DataKIRI = Refer2("基礎率", "率", "年度='" & dr_cmp("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000
                    ElseIf dr_cmp("tb1_HCD") >= 300 And dr_cmp("tb1_HCD") <= 887 Then
                        ' For example, HCD 300 and HCD 887 both take the 区分コード 13 rate, while HCD
                        ' 299 takes the 09 rate above. The 13 goes into the condition unquoted.
                        DataKIRI = Refer2("基礎率", "率", "年度='" & dr_cmp("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13") * 100000000
                    Else
                        ' The query already removes 901 to 914, so this branch serves HCD values
                        ' from 888 to 900, 915 and above, and below 1. Their first amount in
                        ' record 01 is written as "0000000000000".
                        DataKIRI = 0
                    End If
                    ' The scaled rate passes through a string. The sign test below converts it
                    ' back to a number and Decimal.Parse reads it again, both under the current
                    ' culture, so the value round-trips only while the culture stays the same for
                    ' the whole call.
                    Dim DataROUNINZU As String = DataKIRI

                    ' OUTtxt is reset per row, so each Write carries exactly this row's four
                    ' records. Every record starts with the same 16-character key: year 2,
                    ' prefecture 2, insurer 3, record type 2, date 6, DIV 1. 84 blanks follow, so
                    ' data always starts at character 101. Record 01 builds its key from fresh
                    ' expressions, except the date, while records 02 to 04 reuse DataNENDO,
                    ' DataTCD, DataHCDZERO and DataDIV; all four take DataDate. A format change
                    ' therefore has to be made in both places.
                    OUTtxt = ""
                    'レコードＩＤ(半角数字(２桁))
                    OUTtxt = OUTtxt & DateTime.Parse(dr_cmp("tb1_NENDO")).ToString("yy")
                    '都道府県番号(半角数字(２桁))
                    OUTtxt = OUTtxt & Val(dr_cmp("tb1_TCD")).ToString("00")
                    '保険者番号(半角数字(３桁))
                    OUTtxt = OUTtxt & Val(DataHCD).ToString("000")
                    'データ内容(半角数字(２桁))
                    OUTtxt = OUTtxt & "01"
                    '処理年月日(半角数字(６桁))
                    OUTtxt = OUTtxt & DataDate
                    '入力区分(半角数字(１桁))
                    OUTtxt = OUTtxt & Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr_cmp("tb1_HCD") & " and TCD=" & dr_cmp("tb1_TCD"))).ToString("0")
                    '空白(半角空白(８４桁))
                    OUTtxt = OUTtxt & Space(84)
                    '労災
                    Dim DataJ0011 As String
                    ' The first amount of record 01 is the scaled rate, not a JISY081 column.
                    ' Every amount field is 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value in 12 digits. For example, 1234 gives
                    ' "0000000001234" and -1234 gives "-000000001234". The format rounds any
                    ' fraction to a whole number. A value of 10^12 or more prints extra digits and
                    ' shifts every following field.
                    If DataROUNINZU >= 0 Then
                        ' With DataKIRI at 0, as in the last branch of the range test, this writes
                        ' "0000000000000". The rate's field is always the first amount of record
                        ' 01.
                        DataJ0011 = "0" & Math.Abs(Decimal.Parse(DataROUNINZU)).ToString("000000000000")
                    Else
                        ' The sign is chosen before rounding, in this block and in every amount
                        ' block below. A small negative value such as -0.4 takes this branch and
                        ' is written "-000000000000".
                        DataJ0011 = "-" & Math.Abs(Decimal.Parse(DataROUNINZU)).ToString("000000000000")
                    End If
                    ' Counting from the first character of a record whose key is exactly 16
                    ' characters, this first amount fills characters 101 to 113 of record 01.
                    OUTtxt = OUTtxt & DataJ0011
                    Dim DataJ0012 As String
                    ' The DataJxxxx names do not follow the column they read: DataJ0012 takes
                    ' J0011, and DataJ0031 takes J0029. A field's position in the record is
                    ' decided only by the order of the appends, not by the variable name.
                    If dr_cmp("tb1_J0011") >= 0 Then
                        ' J0011 is the second amount of record 01, at characters 114 to 126.
                        DataJ0012 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0011"))).ToString("000000000000")
                    Else
                        DataJ0012 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0011"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0012
                    Dim DataJ0013 As String
                    ' The test is late bound: a column returned as text is converted to a number
                    ' before it is compared with 0, and a value that cannot be converted throws.
                    ' J0012 is the third amount of record 01, at characters 127 to 139.
                    If dr_cmp("tb1_J0012") >= 0 Then
                        DataJ0013 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0012"))).ToString("000000000000")
                    Else
                        DataJ0013 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0012"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0013

                    Dim DataJ0014 As String
                    ' J0013 is the fourth amount, at characters 140 to 152. A value of 1234.6
                    ' would be written "0000000001235", because the 12-digit format rounds it.
                    If dr_cmp("tb1_J0013") >= 0 Then
                        DataJ0014 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0013"))).ToString("000000000000")
                    Else
                        DataJ0014 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0013"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0014

                    Dim DataJ0015 As String
                    ' J0014 is the fifth amount of record 01, at characters 153 to 165.
                    If dr_cmp("tb1_J0014") >= 0 Then
                        DataJ0015 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0014"))).ToString("000000000000")
                    Else
                        DataJ0015 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0014"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0015
                    Dim DataJ0016 As String
                    ' J0015 is the sixth amount of record 01, at characters 166 to 178.
                    If dr_cmp("tb1_J0015") >= 0 Then
                        DataJ0016 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0015"))).ToString("000000000000")
                    Else
                        DataJ0016 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0015"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0016
                    Dim DataJ0017 As String
                    ' J0016 is the seventh amount of record 01, at characters 179 to 191.
                    If dr_cmp("tb1_J0016") >= 0 Then
                        DataJ0017 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0016"))).ToString("000000000000")
                    Else
                        DataJ0017 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0016"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0017
                    Dim DataJ0018 As String
                    ' J0017 is the eighth amount of record 01, at characters 192 to 204.
                    If dr_cmp("tb1_J0017") >= 0 Then
                        DataJ0018 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0017"))).ToString("000000000000")
                    Else
                        DataJ0018 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0017"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0018
                    Dim DataJ0019 As String
                    ' J0018 is the ninth amount of record 01, at characters 205 to 217.
                    If dr_cmp("tb1_J0018") >= 0 Then
                        DataJ0019 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0018"))).ToString("000000000000")
                    Else
                        DataJ0019 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0018"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0019
                    Dim DataJ0021 As String
                    ' J0019 is the tenth amount of record 01, at characters 218 to 230.
                    If dr_cmp("tb1_J0019") >= 0 Then
                        DataJ0021 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0019"))).ToString("000000000000")
                    Else
                        DataJ0021 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0019"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0021
                    Dim DataJ0022 As String
                    ' J0021 is the 11th amount of record 01, at characters 231 to 243.
                    If dr_cmp("tb1_J0021") >= 0 Then
                        DataJ0022 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0021"))).ToString("000000000000")
                    Else
                        DataJ0022 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0021"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0022
                    Dim DataJ0023 As String
                    ' J0022 is the 12th amount of record 01, at characters 244 to 256.
                    If dr_cmp("tb1_J0022") >= 0 Then
                        DataJ0023 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0022"))).ToString("000000000000")
                    Else
                        DataJ0023 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0022"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0023
                    Dim DataJ0024 As String
                    ' J0023 is the 13th amount of record 01, at characters 257 to 269.
                    If dr_cmp("tb1_J0023") >= 0 Then
                        DataJ0024 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0023"))).ToString("000000000000")
                    Else
                        DataJ0024 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0023"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0024
                    Dim DataJ0025 As String
                    ' J0024 is the 14th amount of record 01, at characters 270 to 282.
                    If dr_cmp("tb1_J0024") >= 0 Then
                        DataJ0025 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0024"))).ToString("000000000000")
                    Else
                        DataJ0025 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0024"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0025
                    Dim DataJ0026 As String
                    ' J0025 is the 15th amount of record 01, at characters 283 to 295.
                    If dr_cmp("tb1_J0025") >= 0 Then
                        DataJ0026 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0025"))).ToString("000000000000")
                    Else
                        DataJ0026 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0025"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0026
                    Dim DataJ0027 As String
                    ' J0026 is the 16th amount of record 01, at characters 296 to 308.
                    If dr_cmp("tb1_J0026") >= 0 Then
                        DataJ0027 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0026"))).ToString("000000000000")
                    Else
                        DataJ0027 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0026"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0027
                    Dim DataJ0028 As String
                    ' J0027 is the 17th amount of record 01, at characters 309 to 321.
                    If dr_cmp("tb1_J0027") >= 0 Then
                        DataJ0028 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0027"))).ToString("000000000000")
                    Else
                        DataJ0028 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0027"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0028
                    Dim DataJ0029 As String
                    ' J0028 is the 18th amount of record 01, at characters 322 to 334.
                    If dr_cmp("tb1_J0028") >= 0 Then
                        DataJ0029 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0028"))).ToString("000000000000")
                    Else
                        DataJ0029 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0028"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0029
                    '所定給付金
                    Dim DataJ0031 As String
                    ' J0029 is the 19th amount of record 01, at characters 335 to 347.
                    If dr_cmp("tb1_J0029") >= 0 Then
                        DataJ0031 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0029"))).ToString("000000000000")
                    Else
                        DataJ0031 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0029"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0031
                    Dim DataJ0032 As String
                    ' J0031 is the 20th amount of record 01, at characters 348 to 360.
                    If dr_cmp("tb1_J0031") >= 0 Then
                        DataJ0032 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0031"))).ToString("000000000000")
                    Else
                        DataJ0032 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0031"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0032
                    Dim DataJ0033 As String
                    ' J0032 is the 21st amount of record 01, at characters 361 to 373.
                    If dr_cmp("tb1_J0032") >= 0 Then
                        DataJ0033 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0032"))).ToString("000000000000")
                    Else
                        DataJ0033 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0032"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0033
                    Dim DataJ0034 As String
                    ' J0033 is the 22nd amount of record 01, at characters 374 to 386.
                    If dr_cmp("tb1_J0033") >= 0 Then
                        DataJ0034 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0033"))).ToString("000000000000")
                    Else
                        DataJ0034 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0033"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0034
                    Dim DataJ0035 As String
                    ' J0034 is the 23rd amount of record 01, at characters 387 to 399.
                    If dr_cmp("tb1_J0034") >= 0 Then
                        DataJ0035 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0034"))).ToString("000000000000")
                    Else
                        DataJ0035 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0034"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0035
                    Dim DataJ0036 As String
                    ' J0035 is the 24th amount of record 01, at characters 400 to 412.
                    If dr_cmp("tb1_J0035") >= 0 Then
                        DataJ0036 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0035"))).ToString("000000000000")
                    Else
                        DataJ0036 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0035"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0036
                    Dim DataJ0037 As String
                    ' J0036 is the 25th amount of record 01, at characters 413 to 425.
                    If dr_cmp("tb1_J0036") >= 0 Then
                        DataJ0037 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0036"))).ToString("000000000000")
                    Else
                        DataJ0037 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0036"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0037
                    Dim DataJ0038 As String
                    ' J0037 is the 26th amount of record 01, at characters 426 to 438.
                    If dr_cmp("tb1_J0037") >= 0 Then
                        DataJ0038 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0037"))).ToString("000000000000")
                    Else
                        DataJ0038 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0037"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0038
                    Dim DataJ0039 As String
                    ' J0038 is the 27th amount of record 01, at characters 439 to 451.
                    If dr_cmp("tb1_J0038") >= 0 Then
                        DataJ0039 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0038"))).ToString("000000000000")
                    Else
                        DataJ0039 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0038"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0039
                    Dim DataJ0041 As String
                    ' J0039 is the 28th amount of record 01, at characters 452 to 464.
                    If dr_cmp("tb1_J0039") >= 0 Then
                        DataJ0041 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0039"))).ToString("000000000000")
                    Else
                        DataJ0041 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0039"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0041
                    Dim DataJ0042 As String
                    ' J0041 is the 29th amount of record 01, at characters 465 to 477.
                    If dr_cmp("tb1_J0041") >= 0 Then
                        DataJ0042 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0041"))).ToString("000000000000")
                    Else
                        DataJ0042 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0041"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0042
                    Dim DataJ0043 As String
                    ' J0042 is the 30th amount of record 01, at characters 478 to 490.
                    If dr_cmp("tb1_J0042") >= 0 Then
                        DataJ0043 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0042"))).ToString("000000000000")
                    Else
                        DataJ0043 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0042"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0043
                    Dim DataJ0044 As String
                    ' J0043 is the 31st amount of record 01, at characters 491 to 503.
                    If dr_cmp("tb1_J0043") >= 0 Then
                        DataJ0044 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0043"))).ToString("000000000000")
                    Else
                        DataJ0044 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0043"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0044
                    Dim DataJ0045 As String
                    ' J0044 is the 32nd amount of record 01, at characters 504 to 516.
                    If dr_cmp("tb1_J0044") >= 0 Then
                        DataJ0045 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0044"))).ToString("000000000000")
                    Else
                        DataJ0045 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0044"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0045
                    Dim DataJ0046 As String
                    ' J0045 is the 33rd amount of record 01, at characters 517 to 529.
                    If dr_cmp("tb1_J0045") >= 0 Then
                        DataJ0046 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0045"))).ToString("000000000000")
                    Else
                        DataJ0046 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0045"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0046
                    Dim DataJ0047 As String
                    ' J0046 is the 34th amount of record 01, at characters 530 to 542.
                    If dr_cmp("tb1_J0046") >= 0 Then
                        DataJ0047 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0046"))).ToString("000000000000")
                    Else
                        DataJ0047 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0046"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0047
                    Dim DataJ0048 As String
                    ' J0047 is the 35th amount of record 01, at characters 543 to 555.
                    If dr_cmp("tb1_J0047") >= 0 Then
                        DataJ0048 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0047"))).ToString("000000000000")
                    Else
                        DataJ0048 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0047"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0048
                    Dim DataJ0049 As String
                    ' J0048 is the 36th amount of record 01, at characters 556 to 568.
                    If dr_cmp("tb1_J0048") >= 0 Then
                        DataJ0049 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0048"))).ToString("000000000000")
                    Else
                        DataJ0049 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0048"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0049
                    Dim DataJ0051 As String
                    ' J0049 is the 37th amount of record 01, at characters 569 to 581.
                    If dr_cmp("tb1_J0049") >= 0 Then
                        DataJ0051 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0049"))).ToString("000000000000")
                    Else
                        DataJ0051 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0049"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0051
                    Dim DataJ0052 As String
                    ' J0051 is the 38th amount of record 01, at characters 582 to 594.
                    If dr_cmp("tb1_J0051") >= 0 Then
                        DataJ0052 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0051"))).ToString("000000000000")
                    Else
                        DataJ0052 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0051"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0052
                    Dim DataJ0053 As String
                    ' J0052 is the 39th amount of record 01, at characters 595 to 607.
                    If dr_cmp("tb1_J0052") >= 0 Then
                        DataJ0053 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0052"))).ToString("000000000000")
                    Else
                        DataJ0053 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0052"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0053
                    Dim DataJ0054 As String
                    ' J0053 is the 40th amount of record 01, at characters 608 to 620.
                    If dr_cmp("tb1_J0053") >= 0 Then
                        DataJ0054 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0053"))).ToString("000000000000")
                    Else
                        DataJ0054 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0053"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0054
                    Dim DataJ0055 As String
                    ' J0054 is the 41st amount of record 01, at characters 621 to 633.
                    If dr_cmp("tb1_J0054") >= 0 Then
                        DataJ0055 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0054"))).ToString("000000000000")
                    Else
                        DataJ0055 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0054"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0055
                    Dim DataJ0056 As String
                    ' J0055 is the 42nd amount of record 01, at characters 634 to 646.
                    If dr_cmp("tb1_J0055") >= 0 Then
                        DataJ0056 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0055"))).ToString("000000000000")
                    Else
                        DataJ0056 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0055"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0056
                    Dim DataJ0057 As String
                    ' J0056 is the 43rd amount of record 01, at characters 647 to 659.
                    If dr_cmp("tb1_J0056") >= 0 Then
                        DataJ0057 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0056"))).ToString("000000000000")
                    Else
                        DataJ0057 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0056"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0057
                    Dim DataJ0058 As String
                    ' J0057 is the 44th amount of record 01, at characters 660 to 672.
                    If dr_cmp("tb1_J0057") >= 0 Then
                        DataJ0058 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0057"))).ToString("000000000000")
                    Else
                        DataJ0058 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0057"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0058
                    Dim DataJ0059 As String
                    ' J0058 is the 45th amount of record 01, at characters 673 to 685.
                    If dr_cmp("tb1_J0058") >= 0 Then
                        DataJ0059 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0058"))).ToString("000000000000")
                    Else
                        DataJ0059 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0058"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0059
                    Dim DataJ0061 As String
                    ' J0059 is the 46th amount of record 01, at characters 686 to 698.
                    If dr_cmp("tb1_J0059") >= 0 Then
                        DataJ0061 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0059"))).ToString("000000000000")
                    Else
                        DataJ0061 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0059"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0061
                    Dim DataJ0062 As String
                    ' J0061 is the 47th amount of record 01, at characters 699 to 711.
                    If dr_cmp("tb1_J0061") >= 0 Then
                        DataJ0062 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0061"))).ToString("000000000000")
                    Else
                        DataJ0062 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0061"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0062
                    Dim DataJ0063 As String
                    ' J0062 is the 48th amount of record 01, at characters 712 to 724.
                    If dr_cmp("tb1_J0062") >= 0 Then
                        DataJ0063 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0062"))).ToString("000000000000")
                    Else
                        DataJ0063 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0062"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0063
                    Dim DataJ0071 As String
                    ' J0063 is the 49th and last amount of record 01, at characters 725 to 737.
                    If dr_cmp("tb1_J0063") >= 0 Then
                        DataJ0071 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0063"))).ToString("000000000000")
                    Else
                        DataJ0071 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0063"))).ToString("000000000000")
                    End If
                    ' Once J0063 is appended the record stands at 737 characters, and the 287
                    ' blanks that follow fill 738 to 1024.
                    OUTtxt = OUTtxt & DataJ0071
                    '予備
                    OUTtxt = OUTtxt & Space(287)
                    ' Record 01 ends here: 16-character key + 84 blanks + 49 amounts × 13 (637) +
                    ' 287 blanks = 1024 characters, then CRLF. The 287 is what brings the total to
                    ' 1024, the same length as the other three records.
                    OUTtxt = OUTtxt & vbCrLf
                    ' This is the two-digit year of the NENDO value parsed as a date under the
                    ' current culture. A year ending in 07 gives "07".
                    OUTtxt = OUTtxt & DataNENDO
                    ' The prefecture becomes two digits: 1 gives "01". A value over 99 gives three
                    ' digits and shifts the key.
                    OUTtxt = OUTtxt & DataTCD
                    ' In each key the year takes characters 1 and 2, the prefecture 3 and 4, and
                    ' the insurer 5 to 7.
                    OUTtxt = OUTtxt & DataHCDZERO
                    ' This is the record type. Types 01 to 04 are written in this fixed order for
                    ' every row.
                    OUTtxt = OUTtxt & "02"
                    ' The record type takes characters 8 and 9, and the run date 10 to 15.
                    OUTtxt = OUTtxt & DataDate
                    ' DIV is the key's last character, number 16, while it stays one digit.
                    OUTtxt = OUTtxt & DataDIV
                    ' These blanks cover characters 17 to 100 when the key is exactly 16
                    ' characters.
                    OUTtxt = OUTtxt & Space(84)
                    ' Record 02 takes the selected columns J0071 to J0123 in select order. Numbers
                    ' ending in 4, 7 and 0 are not selected. The variable names run on
                    ' consecutively, so they do not track the column read.
                    Dim DataJ0072 As String
                    ' J0071 is the first amount of record 02, at characters 101 to 113.
                    If dr_cmp("tb1_J0071") >= 0 Then
                        DataJ0072 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0071"))).ToString("000000000000")
                    Else
                        DataJ0072 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0071"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0072
                    Dim DataJ0073 As String
                    ' J0072 is the second amount of record 02, at characters 114 to 126.
                    If dr_cmp("tb1_J0072") >= 0 Then
                        DataJ0073 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0072"))).ToString("000000000000")
                    Else
                        DataJ0073 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0072"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0073
                    Dim DataJ0074 As String
                    ' J0073 is the third amount of record 02, at characters 127 to 139.
                    If dr_cmp("tb1_J0073") >= 0 Then
                        DataJ0074 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0073"))).ToString("000000000000")
                    Else
                        DataJ0074 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0073"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0074
                    Dim DataJ0075 As String
                    ' J0075 is the fourth amount of record 02, at characters 140 to 152. J0074 is
                    ' not selected, so nothing stands between J0073 and J0075.
                    If dr_cmp("tb1_J0075") >= 0 Then
                        DataJ0075 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0075"))).ToString("000000000000")
                    Else
                        DataJ0075 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0075"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0075
                    Dim DataJ0076 As String
                    ' J0076 is the fifth amount of record 02, at characters 153 to 165.
                    If dr_cmp("tb1_J0076") >= 0 Then
                        DataJ0076 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0076"))).ToString("000000000000")
                    Else
                        DataJ0076 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0076"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0076
                    Dim DataJ0077 As String
                    ' J0078 is the sixth amount of record 02, at characters 166 to 178.
                    If dr_cmp("tb1_J0078") >= 0 Then
                        DataJ0077 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0078"))).ToString("000000000000")
                    Else
                        DataJ0077 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0078"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0077
                    Dim DataJ0078 As String
                    ' J0079 is the seventh amount of record 02, at characters 179 to 191.
                    If dr_cmp("tb1_J0079") >= 0 Then
                        DataJ0078 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0079"))).ToString("000000000000")
                    Else
                        DataJ0078 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0079"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0078
                    Dim DataJ0079 As String
                    ' J0081 is the eighth amount of record 02, at characters 192 to 204.
                    If dr_cmp("tb1_J0081") >= 0 Then
                        DataJ0079 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0081"))).ToString("000000000000")
                    Else
                        DataJ0079 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0081"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0079
                    Dim DataJ0080 As String
                    ' J0082 is the ninth amount of record 02, at characters 205 to 217.
                    If dr_cmp("tb1_J0082") >= 0 Then
                        DataJ0080 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0082"))).ToString("000000000000")
                    Else
                        DataJ0080 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0082"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0080
                    Dim DataJ0081 As String
                    ' J0083 is the tenth amount of record 02, at characters 218 to 230.
                    If dr_cmp("tb1_J0083") >= 0 Then
                        DataJ0081 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0083"))).ToString("000000000000")
                    Else
                        DataJ0081 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0083"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0081
                    Dim DataJ0082 As String
                    ' J0085 is the 11th amount of record 02, at characters 231 to 243.
                    If dr_cmp("tb1_J0085") >= 0 Then
                        DataJ0082 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0085"))).ToString("000000000000")
                    Else
                        DataJ0082 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0085"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0082
                    Dim DataJ0083 As String
                    ' J0086 is the 12th amount of record 02, at characters 244 to 256.
                    If dr_cmp("tb1_J0086") >= 0 Then
                        DataJ0083 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0086"))).ToString("000000000000")
                    Else
                        DataJ0083 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0086"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0083
                    Dim DataJ0084 As String
                    ' J0088 is the 13th amount of record 02, at characters 257 to 269.
                    If dr_cmp("tb1_J0088") >= 0 Then
                        DataJ0084 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0088"))).ToString("000000000000")
                    Else
                        DataJ0084 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0088"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0084
                    Dim DataJ0085 As String
                    ' J0089 is the 14th amount of record 02, at characters 270 to 282.
                    If dr_cmp("tb1_J0089") >= 0 Then
                        DataJ0085 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0089"))).ToString("000000000000")
                    Else
                        DataJ0085 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0089"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0085
                    Dim DataJ0086 As String
                    ' J0091 is the 15th amount of record 02, at characters 283 to 295.
                    If dr_cmp("tb1_J0091") >= 0 Then
                        DataJ0086 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0091"))).ToString("000000000000")
                    Else
                        DataJ0086 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0091"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0086
                    Dim DataJ0087 As String
                    ' J0092 is the 16th amount of record 02, at characters 296 to 308.
                    If dr_cmp("tb1_J0092") >= 0 Then
                        DataJ0087 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0092"))).ToString("000000000000")
                    Else
                        DataJ0087 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0092"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0087
                    Dim DataJ0088 As String
                    ' J0093 is the 17th amount of record 02, at characters 309 to 321.
                    If dr_cmp("tb1_J0093") >= 0 Then
                        DataJ0088 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0093"))).ToString("000000000000")
                    Else
                        DataJ0088 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0093"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0088
                    Dim DataJ0089 As String
                    ' J0095 is the 18th amount of record 02, at characters 322 to 334.
                    If dr_cmp("tb1_J0095") >= 0 Then
                        DataJ0089 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0095"))).ToString("000000000000")
                    Else
                        DataJ0089 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0095"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0089
                    Dim DataJ0090 As String
                    ' J0096 is the 19th amount of record 02, at characters 335 to 347.
                    If dr_cmp("tb1_J0096") >= 0 Then
                        DataJ0090 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0096"))).ToString("000000000000")
                    Else
                        DataJ0090 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0096"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0090
                    Dim DataJ0091 As String
                    ' J0098 is the 20th amount of record 02, at characters 348 to 360.
                    If dr_cmp("tb1_J0098") >= 0 Then
                        DataJ0091 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0098"))).ToString("000000000000")
                    Else
                        DataJ0091 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0098"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0091
                    Dim DataJ0092 As String
                    ' J0099 is the 21st amount of record 02, at characters 361 to 373.
                    If dr_cmp("tb1_J0099") >= 0 Then
                        DataJ0092 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0099"))).ToString("000000000000")
                    Else
                        DataJ0092 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0099"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0092
                    Dim DataJ0093 As String
                    ' J0101 is the 22nd amount of record 02, at characters 374 to 386.
                    If dr_cmp("tb1_J0101") >= 0 Then
                        DataJ0093 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0101"))).ToString("000000000000")
                    Else
                        DataJ0093 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0101"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0093
                    Dim DataJ0094 As String
                    ' J0102 is the 23rd amount of record 02, at characters 387 to 399.
                    If dr_cmp("tb1_J0102") >= 0 Then
                        DataJ0094 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0102"))).ToString("000000000000")
                    Else
                        DataJ0094 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0102"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0094
                    Dim DataJ0095 As String
                    ' J0103 is the 24th amount of record 02, at characters 400 to 412.
                    If dr_cmp("tb1_J0103") >= 0 Then
                        DataJ0095 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0103"))).ToString("000000000000")
                    Else
                        DataJ0095 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0103"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0095
                    Dim DataJ0096 As String
                    ' J0105 is the 25th amount of record 02, at characters 413 to 425.
                    If dr_cmp("tb1_J0105") >= 0 Then
                        DataJ0096 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0105"))).ToString("000000000000")
                    Else
                        DataJ0096 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0105"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0096
                    Dim DataJ0097 As String
                    ' J0106 is the 26th amount of record 02, at characters 426 to 438.
                    If dr_cmp("tb1_J0106") >= 0 Then
                        DataJ0097 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0106"))).ToString("000000000000")
                    Else
                        DataJ0097 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0106"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0097
                    Dim DataJ0098 As String
                    ' J0108 is the 27th amount of record 02, at characters 439 to 451.
                    If dr_cmp("tb1_J0108") >= 0 Then
                        DataJ0098 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0108"))).ToString("000000000000")
                    Else
                        DataJ0098 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0108"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0098
                    Dim DataJ0099 As String
                    ' J0109 is the 28th amount of record 02, at characters 452 to 464.
                    If dr_cmp("tb1_J0109") >= 0 Then
                        DataJ0099 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0109"))).ToString("000000000000")
                    Else
                        DataJ0099 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0109"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0099
                    Dim DataJ0100 As String
                    ' J0111 is the 29th amount of record 02, at characters 465 to 477.
                    If dr_cmp("tb1_J0111") >= 0 Then
                        DataJ0100 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0111"))).ToString("000000000000")
                    Else
                        DataJ0100 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0111"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0100
                    Dim DataJ0101 As String
                    ' J0112 is the 30th amount of record 02, at characters 478 to 490.
                    If dr_cmp("tb1_J0112") >= 0 Then
                        DataJ0101 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0112"))).ToString("000000000000")
                    Else
                        DataJ0101 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0112"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0101
                    Dim DataJ0102 As String
                    ' J0113 is the 31st amount of record 02, at characters 491 to 503.
                    If dr_cmp("tb1_J0113") >= 0 Then
                        DataJ0102 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0113"))).ToString("000000000000")
                    Else
                        DataJ0102 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0113"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0102
                    Dim DataJ0103 As String
                    ' J0115 is the 32nd amount of record 02, at characters 504 to 516.
                    If dr_cmp("tb1_J0115") >= 0 Then
                        DataJ0103 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0115"))).ToString("000000000000")
                    Else
                        DataJ0103 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0115"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0103
                    Dim DataJ0104 As String
                    ' J0116 is the 33rd amount of record 02, at characters 517 to 529.
                    If dr_cmp("tb1_J0116") >= 0 Then
                        DataJ0104 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0116"))).ToString("000000000000")
                    Else
                        DataJ0104 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0116"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0104
                    Dim DataJ0105 As String
                    ' J0118 is the 34th amount of record 02, at characters 530 to 542.
                    If dr_cmp("tb1_J0118") >= 0 Then
                        DataJ0105 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0118"))).ToString("000000000000")
                    Else
                        DataJ0105 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0118"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0105
                    Dim DataJ0106 As String
                    ' J0119 is the 35th amount of record 02, at characters 543 to 555.
                    If dr_cmp("tb1_J0119") >= 0 Then
                        DataJ0106 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0119"))).ToString("000000000000")
                    Else
                        DataJ0106 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0119"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0106
                    Dim DataJ0107 As String
                    ' J0121 is the 36th amount of record 02, at characters 556 to 568.
                    If dr_cmp("tb1_J0121") >= 0 Then
                        DataJ0107 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0121"))).ToString("000000000000")
                    Else
                        DataJ0107 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0121"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0107
                    Dim DataJ0108 As String
                    ' J0122 is the 37th amount of record 02, at characters 569 to 581.
                    If dr_cmp("tb1_J0122") >= 0 Then
                        DataJ0108 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0122"))).ToString("000000000000")
                    Else
                        DataJ0108 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0122"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0108
                    Dim DataJ0109 As String
                    ' J0123 is the 38th and last amount of record 02, at characters 582 to 594.
                    If dr_cmp("tb1_J0123") >= 0 Then
                        DataJ0109 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0123"))).ToString("000000000000")
                    Else
                        DataJ0109 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0123"))).ToString("000000000000")
                    End If
                    ' Once J0123 is appended the record stands at 594 characters, so the 430
                    ' blanks fill 595 to 1024.
                    OUTtxt = OUTtxt & DataJ0109

                    '予備
                    OUTtxt = OUTtxt & Space(430)

                    ' Record 02 ends here: 100 + 38 amounts × 13 (494) + 430 blanks = 1024
                    ' characters, then CRLF.
                    OUTtxt = OUTtxt & vbCrLf
                    ' Each earlier record is 1024 characters plus a two-character CRLF. Record 03
                    ' therefore starts 2052 characters into the row's text, and record 02 started
                    ' at 1026.
                    OUTtxt = OUTtxt & DataNENDO
                    OUTtxt = OUTtxt & DataTCD
                    OUTtxt = OUTtxt & DataHCDZERO
                    OUTtxt = OUTtxt & "03"
                    OUTtxt = OUTtxt & DataDate
                    OUTtxt = OUTtxt & DataDIV
                    OUTtxt = OUTtxt & Space(84)
                    ' Record 03 takes J0131 to J0193 in select order. Only the last of these,
                    ' J0193, is scaled.
                    Dim DataJ0120 As String
                    ' J0131 is the first amount of record 03, at characters 101 to 113.
                    If dr_cmp("tb1_J0131") >= 0 Then
                        DataJ0120 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0131"))).ToString("000000000000")
                    Else
                        DataJ0120 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0131"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0120
                    Dim DataJ0121 As String
                    ' J0132 is the second amount of record 03, at characters 114 to 126.
                    If dr_cmp("tb1_J0132") >= 0 Then
                        DataJ0121 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0132"))).ToString("000000000000")
                    Else
                        DataJ0121 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0132"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0121
                    Dim DataJ0122 As String
                    ' J0133 is the third amount of record 03, at characters 127 to 139.
                    If dr_cmp("tb1_J0133") >= 0 Then
                        DataJ0122 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0133"))).ToString("000000000000")
                    Else
                        DataJ0122 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0133"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0122
                    Dim DataJ0123 As String
                    ' J0134 is the fourth amount of record 03, at characters 140 to 152.
                    If dr_cmp("tb1_J0134") >= 0 Then
                        DataJ0123 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0134"))).ToString("000000000000")
                    Else
                        DataJ0123 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0134"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0123
                    Dim DataJ0124 As String
                    ' J0135 is the fifth amount of record 03, at characters 153 to 165.
                    If dr_cmp("tb1_J0135") >= 0 Then
                        DataJ0124 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0135"))).ToString("000000000000")
                    Else
                        DataJ0124 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0135"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0124
                    Dim DataJ0125 As String
                    ' J0136 is the sixth amount of record 03, at characters 166 to 178.
                    If dr_cmp("tb1_J0136") >= 0 Then
                        DataJ0125 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0136"))).ToString("000000000000")
                    Else
                        DataJ0125 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0136"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0125
                    Dim DataJ0126 As String
                    ' J0137 is the seventh amount of record 03, at characters 179 to 191.
                    If dr_cmp("tb1_J0137") >= 0 Then
                        DataJ0126 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0137"))).ToString("000000000000")
                    Else
                        DataJ0126 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0137"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0126
                    Dim DataJ0127 As String
                    ' J0138 is the eighth amount of record 03, at characters 192 to 204.
                    If dr_cmp("tb1_J0138") >= 0 Then
                        DataJ0127 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0138"))).ToString("000000000000")
                    Else
                        DataJ0127 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0138"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0127
                    Dim DataJ0128 As String
                    ' J0139 is the ninth amount of record 03, at characters 205 to 217.
                    If dr_cmp("tb1_J0139") >= 0 Then
                        DataJ0128 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0139"))).ToString("000000000000")
                    Else
                        DataJ0128 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0139"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0128
                    Dim DataJ0131 As String
                    ' J0141 is the tenth amount of record 03, at characters 218 to 230.
                    If dr_cmp("tb1_J0141") >= 0 Then
                        DataJ0131 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0141"))).ToString("000000000000")
                    Else
                        DataJ0131 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0141"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0131
                    Dim DataJ0132 As String
                    ' J0142 is the 11th amount of record 03, at characters 231 to 243.
                    If dr_cmp("tb1_J0142") >= 0 Then
                        DataJ0132 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0142"))).ToString("000000000000")
                    Else
                        DataJ0132 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0142"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0132
                    Dim DataJ0133 As String
                    ' J0143 is the 12th amount of record 03, at characters 244 to 256.
                    If dr_cmp("tb1_J0143") >= 0 Then
                        DataJ0133 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0143"))).ToString("000000000000")
                    Else
                        DataJ0133 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0143"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0133
                    Dim DataJ0134 As String
                    ' J0144 is the 13th amount of record 03, at characters 257 to 269.
                    If dr_cmp("tb1_J0144") >= 0 Then
                        DataJ0134 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0144"))).ToString("000000000000")
                    Else
                        DataJ0134 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0144"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0134
                    Dim DataJ0135 As String
                    ' J0145 is the 14th amount of record 03, at characters 270 to 282.
                    If dr_cmp("tb1_J0145") >= 0 Then
                        DataJ0135 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0145"))).ToString("000000000000")
                    Else
                        DataJ0135 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0145"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0135
                    Dim DataJ0136 As String
                    ' J0146 is the 15th amount of record 03, at characters 283 to 295.
                    If dr_cmp("tb1_J0146") >= 0 Then
                        DataJ0136 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0146"))).ToString("000000000000")
                    Else
                        DataJ0136 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0146"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0136
                    Dim DataJ0137 As String
                    ' J0147 is the 16th amount of record 03, at characters 296 to 308.
                    If dr_cmp("tb1_J0147") >= 0 Then
                        DataJ0137 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0147"))).ToString("000000000000")
                    Else
                        DataJ0137 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0147"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0137
                    Dim DataJ0138 As String
                    ' J0148 is the 17th amount of record 03, at characters 309 to 321.
                    If dr_cmp("tb1_J0148") >= 0 Then
                        DataJ0138 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0148"))).ToString("000000000000")
                    Else
                        DataJ0138 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0148"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0138
                    Dim DataJ0139 As String
                    ' J0149 is the 18th amount of record 03, at characters 322 to 334.
                    If dr_cmp("tb1_J0149") >= 0 Then
                        DataJ0139 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0149"))).ToString("000000000000")
                    Else
                        DataJ0139 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0149"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0139
                    Dim DataJ0151 As String
                    ' J0151 is the 19th amount of record 03, at characters 335 to 347.
                    If dr_cmp("tb1_J0151") >= 0 Then
                        DataJ0151 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0151"))).ToString("000000000000")
                    Else
                        DataJ0151 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0151"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0151
                    Dim DataJ0152 As String
                    ' J0152 is the 20th amount of record 03, at characters 348 to 360.
                    If dr_cmp("tb1_J0152") >= 0 Then
                        DataJ0152 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0152"))).ToString("000000000000")
                    Else
                        DataJ0152 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0152"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0152
                    Dim DataJ0161 As String
                    ' J0161 is the 21st amount of record 03, at characters 361 to 373.
                    If dr_cmp("tb1_J0161") >= 0 Then
                        DataJ0161 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0161"))).ToString("000000000000")
                    Else
                        DataJ0161 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0161"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0161
                    Dim DataJ0162 As String
                    ' J0162 is the 22nd amount of record 03, at characters 374 to 386.
                    If dr_cmp("tb1_J0162") >= 0 Then
                        DataJ0162 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0162"))).ToString("000000000000")
                    Else
                        DataJ0162 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0162"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0162
                    Dim DataJ0163 As String
                    ' J0163 is the 23rd amount of record 03, at characters 387 to 399.
                    If dr_cmp("tb1_J0163") >= 0 Then
                        DataJ0163 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0163"))).ToString("000000000000")
                    Else
                        DataJ0163 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0163"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0163
                    Dim DataJ0164 As String
                    ' J0165 is the 24th amount of record 03, at characters 400 to 412. J0164 is
                    ' not selected, so J0163 and J0165 sit side by side.
                    If dr_cmp("tb1_J0165") >= 0 Then
                        DataJ0164 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0165"))).ToString("000000000000")
                    Else
                        DataJ0164 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0165"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0164
                    Dim DataJ0165 As String
                    ' J0166 is the 25th amount of record 03, at characters 413 to 425.
                    If dr_cmp("tb1_J0166") >= 0 Then
                        DataJ0165 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0166"))).ToString("000000000000")
                    Else
                        DataJ0165 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0166"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0165
                    Dim DataJ0166 As String
                    ' J0167 is the 26th amount of record 03, at characters 426 to 438.
                    If dr_cmp("tb1_J0167") >= 0 Then
                        DataJ0166 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0167"))).ToString("000000000000")
                    Else
                        DataJ0166 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0167"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0166
                    Dim DataJ0167 As String
                    ' J0168 is the 27th amount of record 03, at characters 439 to 451.
                    If dr_cmp("tb1_J0168") >= 0 Then
                        DataJ0167 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0168"))).ToString("000000000000")
                    Else
                        DataJ0167 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0168"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0167
                    Dim DataJ0168 As String
                    ' J0169 is the 28th amount of record 03, at characters 452 to 464.
                    If dr_cmp("tb1_J0169") >= 0 Then
                        DataJ0168 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0169"))).ToString("000000000000")
                    Else
                        DataJ0168 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0169"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0168
                    Dim DataJ0171 As String
                    ' J0171 is the 29th amount of record 03, at characters 465 to 477.
                    If dr_cmp("tb1_J0171") >= 0 Then
                        DataJ0171 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0171"))).ToString("000000000000")
                    Else
                        DataJ0171 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0171"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0171
                    Dim DataJ0172 As String
                    ' J0172 is the 30th amount of record 03, at characters 478 to 490.
                    If dr_cmp("tb1_J0172") >= 0 Then
                        DataJ0172 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0172"))).ToString("000000000000")
                    Else
                        DataJ0172 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0172"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0172
                    Dim DataJ0173 As String
                    ' J0173 is the 31st amount of record 03, at characters 491 to 503.
                    If dr_cmp("tb1_J0173") >= 0 Then
                        DataJ0173 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0173"))).ToString("000000000000")
                    Else
                        DataJ0173 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0173"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0173
                    Dim DataJ0174 As String
                    ' J0175 is the 32nd amount of record 03, at characters 504 to 516. J0174 is
                    ' skipped as J0164 was.
                    If dr_cmp("tb1_J0175") >= 0 Then
                        DataJ0174 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0175"))).ToString("000000000000")
                    Else
                        DataJ0174 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0175"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0174
                    Dim DataJ0175 As String
                    ' J0176 is the 33rd amount of record 03, at characters 517 to 529.
                    If dr_cmp("tb1_J0176") >= 0 Then
                        DataJ0175 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0176"))).ToString("000000000000")
                    Else
                        DataJ0175 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0176"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0175
                    Dim DataJ0176 As String
                    ' J0177 is the 34th amount of record 03, at characters 530 to 542.
                    If dr_cmp("tb1_J0177") >= 0 Then
                        DataJ0176 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0177"))).ToString("000000000000")
                    Else
                        DataJ0176 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0177"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0176
                    Dim DataJ0177 As String
                    ' J0178 is the 35th amount of record 03, at characters 543 to 555.
                    If dr_cmp("tb1_J0178") >= 0 Then
                        DataJ0177 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0178"))).ToString("000000000000")
                    Else
                        DataJ0177 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0178"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0177
                    Dim DataJ0178 As String
                    ' J0179 is the 36th amount of record 03, at characters 556 to 568.
                    If dr_cmp("tb1_J0179") >= 0 Then
                        DataJ0178 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0179"))).ToString("000000000000")
                    Else
                        DataJ0178 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0179"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0178
                    Dim DataJ0179 As String
                    ' J0181 is the 37th amount of record 03, at characters 569 to 581.
                    If dr_cmp("tb1_J0181") >= 0 Then
                        DataJ0179 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0181"))).ToString("000000000000")
                    Else
                        DataJ0179 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0181"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0179
                    Dim DataJ0180 As String
                    ' J0182 is the 38th amount of record 03, at characters 582 to 594.
                    If dr_cmp("tb1_J0182") >= 0 Then
                        DataJ0180 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0182"))).ToString("000000000000")
                    Else
                        DataJ0180 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0182"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0180
                    Dim DataJ0181 As String
                    ' J0191 is the 39th amount of record 03, at characters 595 to 607.
                    If dr_cmp("tb1_J0191") >= 0 Then
                        DataJ0181 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0191"))).ToString("000000000000")
                    Else
                        DataJ0181 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0191"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0181

                    Dim DataJ0182 As String
                    ' J0192 is the 40th amount of record 03, at characters 608 to 620.
                    If dr_cmp("tb1_J0192") >= 0 Then
                        DataJ0182 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0192"))).ToString("000000000000")
                    Else
                        DataJ0182 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0192"))).ToString("000000000000")
                    End If
                    OUTtxt = OUTtxt & DataJ0182


                    Dim DataJ0183 As String
                    ' J0193 is tested before scaling. Multiplying by a positive factor keeps the
                    ' sign, so the branch chosen is the same as for the scaled value.
                    If dr_cmp("tb1_J0193") >= 0 Then
                        ' J0193 is multiplied by 100000000 like the rate in record 01, so it is
                        ' written with eight implied decimals. For example, 0.5 becomes 50000000,
                        ' written as "0000050000000".
                        DataJ0183 = "0" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0193") * 100000000)).ToString("000000000000")
                    Else
                        ' A negative J0193 is scaled the same way: -0.25 becomes 25000000 after
                        ' the absolute value and is written "-000025000000".
                        DataJ0183 = "-" & Math.Abs(Decimal.Parse(dr_cmp("tb1_J0193") * 100000000)).ToString("000000000000")
                    End If
                    ' J0193 is the 41st and last amount of record 03, at characters 621 to 633.
                    ' The 391 blanks that follow fill 634 to 1024.
                    OUTtxt = OUTtxt & DataJ0183

                    '予備
                    OUTtxt = OUTtxt & Space(391)
                    ' Record 03 ends here: 100 + 41 amounts × 13 (533) + 391 blanks = 1024
                    ' characters, then CRLF.
                    OUTtxt = OUTtxt & vbCrLf
                    ' Record 04 starts 3078 characters into the row's text. The whole row comes to
                    ' 4104 characters when each flag is one character.
                    OUTtxt = OUTtxt & DataNENDO
                    OUTtxt = OUTtxt & DataTCD
                    OUTtxt = OUTtxt & DataHCDZERO
                    OUTtxt = OUTtxt & "04"
                    OUTtxt = OUTtxt & DataDate
                    OUTtxt = OUTtxt & DataDIV
                    OUTtxt = OUTtxt & Space(84)
                    ' The ten input flags are written as stored, with no padding or formatting, in
                    ' column order 01 to 10.
                    OUTtxt = OUTtxt & dr_cmp("tb1_入力フラグ01")
                    ' Flag 02 follows flag 01 with no separator. With one-character flags, flag 01
                    ' is character 101 and flag 02 is character 102.
                    OUTtxt = OUTtxt & dr_cmp("tb1_入力フラグ02")
                    ' With one-character flags, flag 03 is character 103.
                    OUTtxt = OUTtxt & dr_cmp("tb1_入力フラグ03")
                    ' With one-character flags, flag 04 is character 104.
                    OUTtxt = OUTtxt & dr_cmp("tb1_入力フラグ04")
                    ' With one-character flags, flag 05 is character 105.
                    OUTtxt = OUTtxt & dr_cmp("tb1_入力フラグ05")
                    ' With one-character flags, flag 06 is character 106.
                    OUTtxt = OUTtxt & dr_cmp("tb1_入力フラグ06")
                    ' With one-character flags, flag 07 is character 107.
                    OUTtxt = OUTtxt & dr_cmp("tb1_入力フラグ07")
                    ' With one-character flags, flag 08 is character 108.
                    OUTtxt = OUTtxt & dr_cmp("tb1_入力フラグ08")
                    ' With one-character flags, flag 09 is character 109.
                    OUTtxt = OUTtxt & dr_cmp("tb1_入力フラグ09")
                    ' With one-character flags, flag 10 is character 110, the last data character
                    ' of record 04.
                    OUTtxt = OUTtxt & dr_cmp("tb1_入力フラグ10")
                    ' With one-character flags these blanks run from character 111 to 1024.
                    OUTtxt = OUTtxt & Space(914)
                    ' Record 04 comes to 100 + 10 flags + 914 blanks = 1024 characters only when
                    ' each flag is exactly one character. A flag of any other length changes the
                    ' record length.
                    OUTtxt = OUTtxt & vbCrLf
                    ' There is one write per row, carrying all four CRLF-terminated records.
                    outf.Write(OUTtxt)
                    ' OUTCNT counts JISY081 rows, not records, so each count stands for four lines
                    ' in the file and in JISCNT.
                    OUTCNT = OUTCNT + 1
                End While
            End If
            ' Close flushes the buffered text and releases the file. It has to come before the
            ' Finally block, because an open writer would keep the file in use when the empty-file
            ' delete there runs.
            outf.Close()


        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' InnerException. The Finally block below still runs before the caller sees this
            ' exception.
            Throw New Exception("DJOY07011 " & ex.Message, ex)
        Finally
            ' After the Close in the Try this Dispose has no further effect. When an exception
            ' skipped that Close, this is what closes the file before the delete test below.
            If outf IsNot Nothing Then outf.Dispose()
            ' This runs on success and on failure alike. With zero rows written, the file the
            ' StreamWriter created is removed, so an empty selection leaves no file behind.
            ' Otherwise OUTCNT is added to JISCNT. That also happens when an exception stops the
            ' loop part way: the rows counted so far are added and the file is not deleted.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                ' An exception thrown here would replace the one the Catch is already passing up.
                System.IO.File.Delete(gPATH)
            Else
                ' For example, a JISCNT of 10 and a call that writes 3 rows leave JISCNT at 13,
                ' which stands for 12 record lines of output.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is released on every path, including when the query or a conversion
            ' fails.
            If Not dr_cmp Is Nothing Then
                ' The reader is released only here, so it stays open through the whole loop while
                ' the Refer and Refer2 lookups for each row run.
                dr_cmp.Dispose()
            End If

        End Try

        ' This line is reached only when no exception was thrown, including when no row matched.
        DJOY07011 = True
    End Function

End Class
