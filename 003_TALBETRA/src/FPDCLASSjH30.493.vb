' Exports yearly rows from JISY08K7 for one prefecture, and optionally one insurer, into a
' Shift_JIS fixed-width text file, with three records per row. Each record is 1024 characters when
' every value fits its field. DJOY070211 builds a filtered SELECT and runs it through
' dbj.ExecuteSql2. For each row it takes header values from 保険者マスタ and a 基礎率 value through Refer
' and Refer2, then builds records 01, 02 and 03 from a 100-character header and a run of
' 13-character signed numeric fields, and writes all three in one call. It resets and counts the
' class-level OUTCNT per row, adds that count to JISCNT when rows were written, and deletes the
' output file when none were.
Partial Public Class FPDCLASSjH30

    '要介護認定状況（事業検索）
    Public Function DJOY070211(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String _
                            , ByVal gPATH As String _
                            , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether dbj.ExecuteSql2 ever returned a
        ' reader; if the query call throws, the reader stays unset and no Dispose is attempted on
        ' it.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' The query text is assembled piece by piece in this string; only the WHERE clause differs
        ' between the all-insurer and single-insurer cases, while the SELECT list and the ORDER BY
        ' are shared.
        Dim SQL As String = ""
        ' Holds the text of all three records for the current row; it is reset to empty at the top
        ' of each row and handed to the writer in a single Write call once the third record is
        ' complete.
        Dim WW As String = ""

        ' The result starts as False, but every failure inside the Try is rethrown, so a caller
        ' sees either an exception or True; True is also returned when no rows match and the
        ' output file has been deleted.
        DJOY070211 = False

        ' Each column is aliased with a tb1_ prefix, and the row loop reads values only through
        ' these alias names, so renaming or dropping a column here means changing every
        ' dr("tb1_...") lookup that uses it, or the reader will fail on the missing name.
        SQL = "select "
        ' NENDO supplies the two-digit year at the start of every record header and the year
        ' condition of the 基礎率 lookup.
        SQL = SQL & " tb1.NENDO as tb1_NENDO"
        ' TCD and HCD together identify the insurer for the per-row lookups against 保険者マスタ, and
        ' they are also the sort keys of the output.
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.NENDO  as tb1_NENDO "
        ' J0011 through J0063 supply the fields of record type 01, written after the leading 基礎率
        ' field; because values are read by alias, the order of this list does not affect the file
        ' layout, only the order of the formatting blocks below does.
        SQL = SQL & ",tb1.J0011 as tb1_J0011"
        SQL = SQL & ",tb1.J0012 as tb1_J0012"
        SQL = SQL & ",tb1.J0013 as tb1_J0013"
        SQL = SQL & ",tb1.J0015 as tb1_J0015"
        SQL = SQL & ",tb1.J0016 as tb1_J0016"
        SQL = SQL & ",tb1.J0017 as tb1_J0017"
        SQL = SQL & ",tb1.J0018 as tb1_J0018"
        SQL = SQL & ",tb1.J0019 as tb1_J0019"
        SQL = SQL & ",tb1.J0021 as tb1_J0021"
        SQL = SQL & ",tb1.J0022 as tb1_J0022"
        SQL = SQL & ",tb1.J0023 as tb1_J0023"
        SQL = SQL & ",tb1.J0025 as tb1_J0025"
        SQL = SQL & ",tb1.J0026 as tb1_J0026"
        SQL = SQL & ",tb1.J0027 as tb1_J0027"
        SQL = SQL & ",tb1.J0028 as tb1_J0028"
        SQL = SQL & ",tb1.J0029 as tb1_J0029"
        SQL = SQL & ",tb1.J0031 as tb1_J0031"
        SQL = SQL & ",tb1.J0032 as tb1_J0032"
        SQL = SQL & ",tb1.J0033 as tb1_J0033"
        SQL = SQL & ",tb1.J0035 as tb1_J0035"
        SQL = SQL & ",tb1.J0036 as tb1_J0036"
        SQL = SQL & ",tb1.J0037 as tb1_J0037"
        SQL = SQL & ",tb1.J0038 as tb1_J0038"
        SQL = SQL & ",tb1.J0039 as tb1_J0039"
        SQL = SQL & ",tb1.J0041 as tb1_J0041"
        SQL = SQL & ",tb1.J0042 as tb1_J0042"
        SQL = SQL & ",tb1.J0043 as tb1_J0043"
        SQL = SQL & ",tb1.J0045 as tb1_J0045"
        SQL = SQL & ",tb1.J0046 as tb1_J0046"
        SQL = SQL & ",tb1.J0047 as tb1_J0047"
        SQL = SQL & ",tb1.J0048 as tb1_J0048"
        SQL = SQL & ",tb1.J0049 as tb1_J0049"
        SQL = SQL & ",tb1.J0051 as tb1_J0051"
        SQL = SQL & ",tb1.J0052 as tb1_J0052"
        SQL = SQL & ",tb1.J0053 as tb1_J0053"
        SQL = SQL & ",tb1.J0055 as tb1_J0055"
        SQL = SQL & ",tb1.J0056 as tb1_J0056"
        SQL = SQL & ",tb1.J0057 as tb1_J0057"
        SQL = SQL & ",tb1.J0058 as tb1_J0058"
        SQL = SQL & ",tb1.J0059 as tb1_J0059"
        SQL = SQL & ",tb1.J0061 as tb1_J0061"
        SQL = SQL & ",tb1.J0062 as tb1_J0062"
        SQL = SQL & ",tb1.J0063 as tb1_J0063"
        ' J0071 through J0123 supply the 38 fields of record type 02.
        SQL = SQL & ",tb1.J0071 as tb1_J0071"
        SQL = SQL & ",tb1.J0072 as tb1_J0072"
        SQL = SQL & ",tb1.J0073 as tb1_J0073"
        SQL = SQL & ",tb1.J0075 as tb1_J0075"
        SQL = SQL & ",tb1.J0076 as tb1_J0076"
        SQL = SQL & ",tb1.J0078 as tb1_J0078"
        SQL = SQL & ",tb1.J0079 as tb1_J0079"
        SQL = SQL & ",tb1.J0081 as tb1_J0081"
        SQL = SQL & ",tb1.J0082 as tb1_J0082"
        SQL = SQL & ",tb1.J0083 as tb1_J0083"
        SQL = SQL & ",tb1.J0085 as tb1_J0085"
        SQL = SQL & ",tb1.J0086 as tb1_J0086"
        SQL = SQL & ",tb1.J0088 as tb1_J0088"
        SQL = SQL & ",tb1.J0089 as tb1_J0089"
        SQL = SQL & ",tb1.J0091 as tb1_J0091"
        SQL = SQL & ",tb1.J0092 as tb1_J0092"
        SQL = SQL & ",tb1.J0093 as tb1_J0093"
        SQL = SQL & ",tb1.J0095 as tb1_J0095"
        SQL = SQL & ",tb1.J0096 as tb1_J0096"
        SQL = SQL & ",tb1.J0098 as tb1_J0098"
        SQL = SQL & ",tb1.J0099 as tb1_J0099"
        SQL = SQL & ",tb1.J0101 as tb1_J0101"
        SQL = SQL & ",tb1.J0102 as tb1_J0102"
        SQL = SQL & ",tb1.J0103 as tb1_J0103"
        SQL = SQL & ",tb1.J0105 as tb1_J0105"
        SQL = SQL & ",tb1.J0106 as tb1_J0106"
        SQL = SQL & ",tb1.J0108 as tb1_J0108"
        SQL = SQL & ",tb1.J0109 as tb1_J0109"
        SQL = SQL & ",tb1.J0111 as tb1_J0111"
        SQL = SQL & ",tb1.J0112 as tb1_J0112"
        SQL = SQL & ",tb1.J0113 as tb1_J0113"
        SQL = SQL & ",tb1.J0115 as tb1_J0115"
        SQL = SQL & ",tb1.J0116 as tb1_J0116"
        SQL = SQL & ",tb1.J0118 as tb1_J0118"
        SQL = SQL & ",tb1.J0119 as tb1_J0119"
        SQL = SQL & ",tb1.J0121 as tb1_J0121"
        SQL = SQL & ",tb1.J0122 as tb1_J0122"
        SQL = SQL & ",tb1.J0123 as tb1_J0123"
        ' J0131 through J0193 supply the 39 fields of record type 03; J0193 is the only selected
        ' column that is scaled before formatting.
        SQL = SQL & ",tb1.J0131 as tb1_J0131"
        SQL = SQL & ",tb1.J0132 as tb1_J0132"
        SQL = SQL & ",tb1.J0133 as tb1_J0133"
        SQL = SQL & ",tb1.J0135 as tb1_J0135"
        SQL = SQL & ",tb1.J0136 as tb1_J0136"
        SQL = SQL & ",tb1.J0137 as tb1_J0137"
        SQL = SQL & ",tb1.J0138 as tb1_J0138"
        SQL = SQL & ",tb1.J0139 as tb1_J0139"
        SQL = SQL & ",tb1.J0141 as tb1_J0141"
        SQL = SQL & ",tb1.J0142 as tb1_J0142"
        SQL = SQL & ",tb1.J0143 as tb1_J0143"
        SQL = SQL & ",tb1.J0145 as tb1_J0145"
        SQL = SQL & ",tb1.J0146 as tb1_J0146"
        SQL = SQL & ",tb1.J0147 as tb1_J0147"
        SQL = SQL & ",tb1.J0148 as tb1_J0148"
        SQL = SQL & ",tb1.J0149 as tb1_J0149"
        SQL = SQL & ",tb1.J0151 as tb1_J0151"
        SQL = SQL & ",tb1.J0152 as tb1_J0152"
        SQL = SQL & ",tb1.J0161 as tb1_J0161"
        SQL = SQL & ",tb1.J0162 as tb1_J0162"
        SQL = SQL & ",tb1.J0163 as tb1_J0163"
        SQL = SQL & ",tb1.J0165 as tb1_J0165"
        SQL = SQL & ",tb1.J0166 as tb1_J0166"
        SQL = SQL & ",tb1.J0167 as tb1_J0167"
        SQL = SQL & ",tb1.J0168 as tb1_J0168"
        SQL = SQL & ",tb1.J0169 as tb1_J0169"
        SQL = SQL & ",tb1.J0171 as tb1_J0171"
        SQL = SQL & ",tb1.J0172 as tb1_J0172"
        SQL = SQL & ",tb1.J0173 as tb1_J0173"
        SQL = SQL & ",tb1.J0175 as tb1_J0175"
        SQL = SQL & ",tb1.J0176 as tb1_J0176"
        SQL = SQL & ",tb1.J0177 as tb1_J0177"
        SQL = SQL & ",tb1.J0178 as tb1_J0178"
        SQL = SQL & ",tb1.J0179 as tb1_J0179"
        SQL = SQL & ",tb1.J0181 as tb1_J0181"
        SQL = SQL & ",tb1.J0182 as tb1_J0182"
        SQL = SQL & ",tb1.J0191 as tb1_J0191"
        SQL = SQL & ",tb1.J0192 as tb1_J0192"
        SQL = SQL & ",tb1.J0193 as tb1_J0193"

        ' tb1 is the correlation name that the EXISTS and 報告マスタ subqueries in the WHERE clause use
        ' to match each row's TCD and HCD.
        SQL = SQL & " from JISY08K7 as tb1 "
        ' Only an empty insurer number selects every qualifying insurer in the prefecture; a
        ' Nothing argument compares equal to "" under Visual Basic string comparison and does the
        ' same. Any other value takes the single-insurer branch, even one that is only spaces: " "
        ' reaches Val there, which gives 0, so the query asks for HCD=0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Keeps rows whose NENDO lies in the inclusive year range, whose TCD equals the
            ' prefecture number, whose insurer exists in 保険者マスタ with 報告マスタ J_FPD equal to 1, whose
            ' HCD is outside 901 to 914, and whose KBN matches. Apostrophes in the year and KBN
            ' strings are doubled so they stay inside the quoted literals. The prefecture number
            ' passes through Val, so only its leading numeric part reaches the SQL: "13" and "013"
            ' both give 13, "12x" gives 12 and an empty string gives 0.
            SQL = SQL & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and  " _
                    & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                    & " and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                    & "  and " _
                    & "  HCD=tb1.HCD)=1" _
                    & " and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                    & "  and  " _
                    & " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same conditions as the branch above, plus HCD equal to Val of the insurer number, so
            ' "0012" becomes HCD=12. In both branches, when the 報告マスタ subquery finds no row it
            ' yields NULL, NULL=1 is not true, and that insurer's rows are left out. The list of
            ' excluded HCD values appears in both branches, so any change to it has to be made
            ' twice.
            SQL = SQL & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and  " _
                    & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                    & "   and  " _
                    & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                    & " and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                    & "  and " _
                    & "  HCD=tb1.HCD)=1" _
                    & " and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                    & "  and  " _
                    & " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' Rows come out sorted by prefecture, then insurer, so each insurer's record triples sit
        ' next to each other in the file; rows of one insurer for different years have no defined
        ' order among themselves because NENDO is not a sort key.
        SQL = SQL & " ORDER BY TCD ASC , HCD ASC "

        '保険者ループ
        Dim JWR As System.IO.StreamWriter = Nothing
        ' Everything from opening the file to closing it is inside the Try, so the Finally block
        ' can always dispose the writer and reader and decide whether the file is kept, however
        ' the body ends.
        Try

            ' Code page 932 is the Japanese Shift_JIS code page. Every character this method
            ' writes is an ASCII digit, minus sign, space, CR or LF, each one byte in that
            ' encoding, so record widths counted in characters are also their widths in bytes.
            Dim JWT As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is a class-level counter. Resetting it here makes it count only this call's
            ' rows, which the Finally block uses both to decide whether to delete the file and to
            ' add to JISCNT.
            OUTCNT = 0
            ' The False argument overwrites any existing file at gPATH instead of appending to it.
            ' The file is created before the query runs, so if the query fails or returns nothing,
            ' an empty file exists until the Finally block deletes it.
            JWR = New System.IO.StreamWriter(gPATH, False, JWT)

            '第一入力情報取得
            dr = dbj.ExecuteSql2(SQL)

            ' With no rows the loop is skipped, OUTCNT stays 0, and the file just created is
            ' deleted in Finally.
            If dr.HasRows Then
                ' Each database row becomes three records, types 01, 02 and 03, always built
                ' together and in that order.
                While dr.Read

                    ' The implicit conversion requires NENDO to be convertible to Date; a row
                    ' where it is not raises an exception that ends the export, keeping only the
                    ' rows already written.
                    Dim f年度 As Date = dr("tb1_NENDO")

                    ' Two-digit year of NENDO, used in the headers of records 02 and 03; a NENDO
                    ' that parses as 2019-04-01 gives "19".
                    Dim フ年度 As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' TCD as a zero-padded two-digit string: 5 gives "05" and 13 gives "13". The
                    ' format sets only a minimum width, so a value of 100 or more would print
                    ' three digits and move every later column right by one.
                    Dim ト月 As String = Val(dr("tb1_TCD")).ToString("00")
                    ' The insurer number printed in the headers is the OLDHCD that 保険者マスタ holds
                    ' for this HCD and TCD, when one is set.
                    Dim フ保険者番号 As String
                    フ保険者番号 = Refer("保険者マスタ", "OLDHCD", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))
                    ' A lookup result of "0" is treated the same as an empty one, and the next
                    ' line then falls back to this row's own HCD, so an OLDHCD of 0 never reaches
                    ' the file. Example: OLDHCD "0" with HCD 23 prints "023", while OLDHCD "117"
                    ' prints "117".
                    If フ保険者番号 = "0" Then フ保険者番号 = ""
                    フ保険者番号 = If(フ保険者番号 = "", dr("tb1_HCD"), フ保険者番号)
                    ' Val and a three-digit format pad the number, so "5" becomes "005". The
                    ' format sets only a minimum width: a number of 1000 or more prints four
                    ' digits, widens the header and shifts every numeric field of all three
                    ' records.
                    Dim フ保険者限定 As String = Val(フ保険者番号).ToString("000")
                    ' Six digits, two each for year, month and day of the run. It is computed
                    ' again for every row, so a run that passes midnight stamps later rows with
                    ' the next day's date.
                    Dim ツ作成日 As String = DateTime.Today.ToString("yyMMdd")
                    ' The DIV value from 保険者マスタ, formatted as at least one digit: 2 gives "2". A
                    ' value of 10 or more would print two digits and widen the header of records
                    ' 02 and 03.
                    Dim フ識別符号 As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")    '中間・見込

                    ' Takes the 基礎率 rate for this row's year and 区分コード 13 and multiplies it by
                    ' 100000000, turning eight decimal places into whole units before formatting.
                    ' Example: a rate of 0.5 becomes 50000000 and is written "0000050000000". The
                    ' product is stored in a String, and the sign test and Decimal.Parse below
                    ' convert it back to a number.
                    Dim i1 As String = Refer2("基礎率", "率", "年度='" & dr("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13") * 100000000 + 0 '⑥事業所数

                    '共通(1/2)項目
                    WW = ""
                    ' Record 01 builds its header, except the date, inline from the same sources
                    ' as the variables above, while records 02 and 03 use the variables. A change
                    ' to the header layout has to be made in both forms.
                    WW = WW & DateTime.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' The header is 16 characters before its padding: year (2), TCD (2), insurer
                    ' number (3), record type (2), creation date (6) and DIV (1), in columns 1 to
                    ' 16.
                    WW = WW & Val(dr("tb1_TCD")).ToString("00")
                    ' Computed the same way as フ保険者限定, through Val and the three-digit format, so
                    ' all three records agree on columns 5 to 7.
                    WW = WW & Val(フ保険者番号).ToString("000")
                    ' Record type code in columns 8 and 9; records 02 and 03 put "02" and "03" in
                    ' the same place.
                    WW = WW & "01"
                    ' Creation date in columns 10 to 15.
                    WW = WW & ツ作成日
                    ' Column 16. It comes from 保険者マスタ under the same condition as フ識別符号, through a
                    ' second lookup for this row.
                    WW = WW & Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")    '中間・見込()
                    ' 84 spaces bring the header to 100 characters, so the first numeric field
                    ' starts at column 101 whenever the header values fit their widths.
                    WW = WW & Space(84)

                    '被保険者数（認定あり)
                    If i1 >= 0 Then
                        ' Every numeric field is 13 characters: a sign character, "0" for zero or
                        ' positive and "-" for negative, then the absolute value padded to 12
                        ' digits. The comparison with 0 relies on Visual Basic converting the
                        ' string i1 to a number. This field takes columns 101 to 113 of record 01.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(i1)).ToString("000000000000")
                    Else
                        ' Negative example: an i1 of "-42" gives "-" followed by "000000000042",
                        ' that is "-000000000042".
                        WW = WW & "-" & Math.Abs(Decimal.Parse(i1)).ToString("000000000000")
                    End If


                    '第１号被保険者数（認定あり)
                    If dr("tb1_J0011") >= 0 Then
                        ' Row values use the same 13-character encoding: 1234 is written
                        ' "0000000001234". The 12-digit format rounds away any fraction, so 12.7
                        ' is written "0000000000013". A magnitude above 999999999999 prints more
                        ' than 12 digits and makes the record longer than 1024 characters. J0011
                        ' takes columns 114 to 126.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000")
                    Else
                        ' The sign comes from the raw value and the digits from its absolute
                        ' value, so -5 is written "-000000000005" with a single minus sign.
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000")
                    End If

                    '第２号被保険者数（認定あり)
                    If dr("tb1_J0012") >= 0 Then
                        ' J0012 is field 3 of record 01, columns 127 to 139. Each field starts 13
                        ' columns after the one before it, so field n of any record begins at
                        ' column 101 + 13 × (n − 1).
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000")
                    End If

                    '保険料段階第１段階被保険者数（旧第2段階）（認定あり)
                    If dr("tb1_J0013") >= 0 Then
                        ' J0013 is field 4 of record 01, columns 140 to 152.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000")
                    End If

                    '要支援者の数（介護予防サービスを利用する方）（認定あり)
                    If dr("tb1_J0015") >= 0 Then
                        ' J0015 follows J0013 directly, as field 5 at columns 153 to 165. No field
                        ' is written for numbers skipped in the column names, so positions follow
                        ' the order of these blocks, not the J numbers.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000")
                    End If

                    '要支援者の数（要介護１から５の率が２０％以上となる介護予防サービスを利用しない方）（認定あり)
                    If dr("tb1_J0016") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000")
                    End If

                    '要支援者の数（要介護１から５の率が２０％以上となる介護予防サービスを利用しない方を除く認定のみの方）（認定あり)
                    If dr("tb1_J0017") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0017"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0017"))).ToString("000000000000")
                    End If

                    '要介護２から５の者の数（介護療養型医療施設等サービスを利用する方）（認定あり)
                    If dr("tb1_J0018") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000")
                    End If

                    '要介護２から５の者の数（認定のみの方）（認定あり)
                    If dr("tb1_J0019") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000")
                    End If

                    '居宅サービス利用者数 1.訪問介護（認定あり)
                    If dr("tb1_J0021") >= 0 Then
                        ' J0021 is field 10 of record 01, columns 218 to 230.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0021"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0021"))).ToString("000000000000")
                    End If

                    '居宅サービス利用者数 2.訪問入浴介護（認定あり)
                    If dr("tb1_J0022") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0022"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0022"))).ToString("000000000000")
                    End If

                    '居宅サービス利用者数 3.訪問看護（認定あり)
                    If dr("tb1_J0023") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0023"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0023"))).ToString("000000000000")
                    End If

                    '居宅サービス利用者数 5.訪問リハビリテーション（認定あり)
                    If dr("tb1_J0025") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0025"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0025"))).ToString("000000000000")
                    End If

                    '居宅サービス利用者数 6.居宅療養管理指導（認定あり)
                    If dr("tb1_J0026") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0026"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0026"))).ToString("000000000000")
                    End If

                    '居宅サービス利用者数 7.通所介護（認定あり)
                    If dr("tb1_J0027") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0027"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0027"))).ToString("000000000000")
                    End If

                    '居宅サービス受給者数 8.通所リハビリテーション（認定あり)
                    If dr("tb1_J0028") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0028"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0028"))).ToString("000000000000")
                    End If

                    '居宅サービス受給者数 9.短期入所生活介護（認定あり)
                    If dr("tb1_J0029") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0029"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0029"))).ToString("000000000000")
                    End If

                    '居宅サービス受給者数 11.特定施設入居者生活介護（区分支給限度基準額の額を利用する方）（認定あり)
                    If dr("tb1_J0031") >= 0 Then
                        ' J0031 is field 18 of record 01, columns 322 to 334.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0031"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0031"))).ToString("000000000000")
                    End If

                    '居宅サービス受給者数 11.特定施設入居者生活介護（区分支給限度基準額の額を超えて利用する方）（認定あり)
                    If dr("tb1_J0032") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0032"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0032"))).ToString("000000000000")
                    End If

                    '居宅サービス受給者数 12.福祉用具貸与（認定あり)
                    If dr("tb1_J0033") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0033"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0033"))).ToString("000000000000")
                    End If

                    '居宅サービス受給者数 13.定期巡回・随時対応型訪問介護看護（認定あり)
                    If dr("tb1_J0035") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0035"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0035"))).ToString("000000000000")
                    End If

                    '居宅サービス受給者数 14.夜間対応型訪問介護（認定あり)
                    If dr("tb1_J0036") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0036"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0036"))).ToString("000000000000")
                    End If

                    '居宅サービス受給者数 99.支給対象外（認定あり)
                    If dr("tb1_J0037") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0037"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0037"))).ToString("000000000000")
                    End If

                    '地域密着型サービス利用者数 1.定期巡回・随時対応型訪問介護看護利用者数（認定あり)
                    If dr("tb1_J0038") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0038"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0038"))).ToString("000000000000")
                    End If

                    '地域密着型サービス利用者数 2.夜間対応型訪問介護（認定あり)
                    If dr("tb1_J0039") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0039"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0039"))).ToString("000000000000")
                    End If

                    '地域密着型サービス利用者数 3.認知症対応型通所（認定あり)
                    If dr("tb1_J0041") >= 0 Then
                        ' J0041 is field 26 of record 01, columns 426 to 438.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0041"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0041"))).ToString("000000000000")
                    End If

                    '地域密着型サービス利用者数 4．小規模多機能（認定あり)
                    If dr("tb1_J0042") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0042"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0042"))).ToString("000000000000")
                    End If

                    '地域密着型サービス利用者数 5.認知症対応型共同生活介護（認定あり)
                    If dr("tb1_J0043") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0043"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0043"))).ToString("000000000000")
                    End If

                    '地域密着型サービス利用者数 6.地域密着型特定施設入居者生活介護（認定あり)
                    If dr("tb1_J0045") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0045"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0045"))).ToString("000000000000")
                    End If

                    '地域密着型サービス利用者数 7．地域密着型介護老人福祉施設入所者生活介護（認定あり)
                    If dr("tb1_J0046") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0046"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0046"))).ToString("000000000000")
                    End If

                    '地域密着型サービス利用者数 99.支給対象外（認定あり)
                    If dr("tb1_J0047") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0047"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0047"))).ToString("000000000000")
                    End If

                    '給付費分 施設サービス利用者数 1.介護老人福祉施設（認定あり)
                    If dr("tb1_J0048") >= 0 Then
                        ' J0048 is field 32 of record 01, columns 504 to 516.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0048"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0048"))).ToString("000000000000")
                    End If

                    '給付費分 施設サービス利用者数 2.介護老人保健施設（認定あり)
                    If dr("tb1_J0049") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0049"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0049"))).ToString("000000000000")
                    End If

                    '給付費分 施設サービス利用者数 3.介護療養型医療施設（認定あり)
                    If dr("tb1_J0051") >= 0 Then
                        ' J0051 is field 34 of record 01, columns 530 to 542.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0051"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0051"))).ToString("000000000000")
                    End If

                    '給付費分 施設サービス利用者数 4.介護医療院（認定あり)
                    If dr("tb1_J0052") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0052"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0052"))).ToString("000000000000")
                    End If

                    '給付費分 施設サービス利用者数 4.公費対象外（認定あり)
                    If dr("tb1_J0053") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0053"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0053"))).ToString("000000000000")
                    End If


                    '予防給付分 介護予防サービス利用者数 1.介護予防訪問入浴介護（認定あり)
                    If dr("tb1_J0055") >= 0 Then
                        ' J0055 is field 37 of record 01, columns 569 to 581.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0055"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0055"))).ToString("000000000000")
                    End If

                    '予防給付分 介護予防サービス利用者数 2.介護予防訪問看護（認定あり)
                    If dr("tb1_J0056") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0056"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0056"))).ToString("000000000000")
                    End If

                    '予防給付分 介護予防サービス利用者数 4.介護予防訪問リハビリテーション（認定あり)
                    If dr("tb1_J0057") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0057"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0057"))).ToString("000000000000")
                    End If

                    '予防給付分 介護予防サービス利用者数 5.介護予防居宅療養管理指導（認定あり)
                    If dr("tb1_J0058") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0058"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0058"))).ToString("000000000000")
                    End If

                    '予防給付分 介護予防サービス利用者数 6.介護予防通所リハビリテーション（認定あり)
                    If dr("tb1_J0059") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0059"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0059"))).ToString("000000000000")
                    End If

                    '予防給付分 介護予防サービス利用者数 9.介護予防特定施設入居者生活介護（区分支給限度基準額の額を利用する方）（認定あり)
                    If dr("tb1_J0061") >= 0 Then
                        ' J0061 is field 42 of record 01, columns 634 to 646.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000")
                    End If

                    '予防給付分 介護予防サービス利用者数 9.介護予防特定施設入居者生活介護（区分支給限度基準額の額を超えて利用する方）（認定あり)
                    If dr("tb1_J0062") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0062"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0062"))).ToString("000000000000")
                    End If

                    '予防給付分 介護予防サービス利用者数 10.介護予防福祉用具貸与（認定あり)
                    If dr("tb1_J0063") >= 0 Then
                        ' J0063 is the 44th and last field of record 01, columns 660 to 672.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0063"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0063"))).ToString("000000000000")
                    End If

                    ' Record 01 has 44 numeric fields, 44 × 13 = 572 characters, so 100 + 572 +
                    ' 352 = 1024. Adding or removing a field here means changing this padding by
                    ' 13 to keep the record at 1024 characters.
                    WW = WW & Space(352)
                    ' CRLF ends record 01; record 02 is appended to the same buffer.
                    WW = WW & vbCrLf

                    ' The record 02 header uses the per-row variables, with the same 16-character
                    ' layout as record 01.
                    WW = WW & フ年度
                    WW = WW & ト月
                    WW = WW & フ保険者限定
                    ' Record type 02 in columns 8 and 9.
                    WW = WW & "02"
                    WW = WW & ツ作成日
                    WW = WW & フ識別符号
                    ' The same 84-space pad puts the first field of record 02 at column 101.
                    WW = WW & Space(84)

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 1.訪問型サービス（①訪問型サービス）（認定あり)
                    If dr("tb1_J0071") >= 0 Then
                        ' J0071 is field 1 of record 02, columns 101 to 113.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 1.訪問型サービス（③短期集中予防サービス）（認定あり)
                    If dr("tb1_J0072") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0072"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0072"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 3.通所型サービス（①通所型サービス）（限度額対象認定者）（認定あり)
                    If dr("tb1_J0073") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0073"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0073"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 3.通所型サービス（③短期集中予防型サービス）（限度額対象認定者）（認定あり)
                    If dr("tb1_J0075") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0075"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0075"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 3.通所型サービス（①通所型サービス）（対象外の事業対象者）（認定あり)
                    If dr("tb1_J0076") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0076"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0076"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 3.通所型サービス（③短期集中予防型サービス）（対象外の事業対象者）（認定あり)
                    If dr("tb1_J0078") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0078"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0078"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 4.生活支援サービス（③訪問型サービスD）（認定あり)
                    If dr("tb1_J0079") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0079"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0079"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 5.介護予防ケアマネジメント（①介護予防支援）（認定あり)
                    If dr("tb1_J0081") >= 0 Then
                        ' J0081 is field 8 of record 02, columns 192 to 204.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0081"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0081"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 5.介護予防ケアマネジメント（②総合支援事業）（認定あり)
                    If dr("tb1_J0082") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0082"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0082"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 6.介護予防支援（認定あり)
                    If dr("tb1_J0083") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0083"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0083"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 7.第一号訪問事業（②定率自己負担（11%））（認定あり)
                    If dr("tb1_J0085") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0085"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0085"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 7.第一号訪問事業（②自己負担一部免除対象者（8%））（認定あり)
                    If dr("tb1_J0086") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0086"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0086"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 7.第一号訪問事業（②定率自己負担（9%））（認定あり)
                    If dr("tb1_J0088") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0088"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0088"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 7.第一号訪問事業（②自己負担一部免除対象者（6%））（認定あり)
                    If dr("tb1_J0089") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0089"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0089"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 7.第一号訪問事業（②定率自己負担（10%））（認定あり)
                    If dr("tb1_J0091") >= 0 Then
                        ' J0091 is field 15 of record 02, columns 283 to 295.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0091"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0091"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 7.第一号訪問事業（②自己負担一部免除対象者（7%））（認定あり)
                    If dr("tb1_J0092") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0092"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0092"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 7.第一号訪問事業（②定率自己負担（10%））（認定あり)
                    If dr("tb1_J0093") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0093"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0093"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 7.第一号訪問事業（②自己負担一部免除対象者（7%））（認定あり)
                    If dr("tb1_J0095") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0095"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0095"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②自己負担一部免除対象者（限度額（通所型事業に係る支援・サービス）１）（認定あり)
                    If dr("tb1_J0096") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0096"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0096"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②自己負担一部免除対象者（限度額（通所型事業に係る支援・サービス）２）（認定あり)
                    If dr("tb1_J0098") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0098"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0098"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②自己負担一部免除対象者（限度額（通所型事業に係る支援・サービス）３）（認定あり)
                    If dr("tb1_J0099") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0099"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0099"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②自己負担一部免除対象者（限度額（短期集中きめ細かなサービスＣ）１）（認定あり)
                    If dr("tb1_J0101") >= 0 Then
                        ' J0101 is field 22 of record 02, columns 374 to 386.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0101"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0101"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②自己負担一部免除対象者（限度額（短期集中きめ細かなサービスＣ）２）（認定あり)
                    If dr("tb1_J0102") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0102"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0102"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②自己負担一部免除対象者（限度額（短期集中きめ細かなサービスＣ）３）（認定あり)
                    If dr("tb1_J0103") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0103"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0103"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②定率自己負担（11%）（限度額（通所型事業に係る支援・サービス）１）（認定あり)
                    If dr("tb1_J0105") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0105"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0105"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②定率自己負担（11%）（限度額（通所型事業に係る支援・サービス）２）（認定あり)
                    If dr("tb1_J0106") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0106"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0106"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②定率自己負担（11%）（限度額（通所型事業に係る支援・サービス）３）（認定あり)
                    If dr("tb1_J0108") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0108"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0108"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②定率自己負担（11%）（限度額（短期集中きめ細かなサービスＣ）１）（認定あり)
                    If dr("tb1_J0109") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0109"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0109"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②定率自己負担（11%）（限度額（短期集中きめ細かなサービスＣ）２）（認定あり)
                    If dr("tb1_J0111") >= 0 Then
                        ' J0111 is field 29 of record 02, columns 465 to 477.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0111"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0111"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②定率自己負担（11%）（限度額（短期集中きめ細かなサービスＣ）３）（認定あり)
                    If dr("tb1_J0112") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0112"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0112"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②自己負担一部免除対象者（対象外の事業対象者）（認定あり)
                    If dr("tb1_J0113") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0113"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0113"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②定率自己負担（11%）（対象外の事業対象者）（認定あり)
                    If dr("tb1_J0115") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0115"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0115"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②自己負担一部免除対象者（対象外の事業対象者）（認定あり)
                    If dr("tb1_J0116") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0116"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0116"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②定率自己負担（11%）（対象外の事業対象者）（認定あり)
                    If dr("tb1_J0118") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0118"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0118"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②自己負担一部免除対象者（対象外の事業対象者）（認定あり)
                    If dr("tb1_J0119") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0119"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0119"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②定率自己負担（11%）（対象外の事業対象者）（認定あり)
                    If dr("tb1_J0121") >= 0 Then
                        ' J0121 is field 36 of record 02, columns 556 to 568.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0121"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0121"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②自己負担一部免除対象者（対象外の事業対象者）（認定あり)
                    If dr("tb1_J0122") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0122"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0122"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 8.第一号通所事業（②定率自己負担（11%）（対象外の事業対象者）（認定あり)
                    If dr("tb1_J0123") >= 0 Then
                        ' J0123 is the 38th and last field of record 02, columns 582 to 594.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0123"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0123"))).ToString("000000000000")
                    End If

                    ' Record 02 has 38 fields, 494 characters, so 100 + 494 + 430 = 1024. Its
                    ' padding differs from record 01's because the field count differs, and it has
                    ' to change by 13 for each field added or removed.
                    WW = WW & Space(430)
                    ' CRLF ends record 02.
                    WW = WW & vbCrLf

                    ' The record 03 header repeats the same 16-character layout, with type "03".
                    WW = WW & フ年度
                    WW = WW & ト月
                    WW = WW & フ保険者限定
                    WW = WW & "03"
                    WW = WW & ツ作成日
                    WW = WW & フ識別符号
                    ' 84 spaces again put the first field of record 03 at column 101.
                    WW = WW & Space(84)

                    '事業所数 1.訪問介護（認定あり)
                    If dr("tb1_J0131") >= 0 Then
                        ' J0131 is field 1 of record 03, columns 101 to 113.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0131"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0131"))).ToString("000000000000")
                    End If

                    '事業所数 1.訪問介護（認定あり)
                    If dr("tb1_J0132") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0132"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0132"))).ToString("000000000000")
                    End If

                    '事業所数 2.訪問入浴介護（認定あり)
                    If dr("tb1_J0133") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0133"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0133"))).ToString("000000000000")
                    End If

                    '事業所数 3.訪問看護（認定あり)
                    If dr("tb1_J0135") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0135"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0135"))).ToString("000000000000")
                    End If

                    '事業所数 4.訪問リハビリテーション（認定あり)
                    If dr("tb1_J0136") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0136"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0136"))).ToString("000000000000")
                    End If

                    '事業所数 5.居宅療養管理指導（認定あり)
                    If dr("tb1_J0137") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0137"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0137"))).ToString("000000000000")
                    End If

                    '事業所数 6.通所介護（認定あり)
                    If dr("tb1_J0138") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0138"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0138"))).ToString("000000000000")
                    End If

                    '事業所数 7.通所リハビリテーション（認定あり)
                    If dr("tb1_J0139") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0139"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0139"))).ToString("000000000000")
                    End If

                    '事業所数 8.短期入所生活介護（認定あり)
                    If dr("tb1_J0141") >= 0 Then
                        ' J0141 is field 9 of record 03, columns 205 to 217.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0141"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0141"))).ToString("000000000000")
                    End If

                    '事業所数 8.短期入所療養介護（認定あり)
                    If dr("tb1_J0142") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0142"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0142"))).ToString("000000000000")
                    End If

                    '事業所数 10.特定施設入居者生活介護（認定あり)
                    If dr("tb1_J0143") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0143"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0143"))).ToString("000000000000")
                    End If

                    '事業所数 11.福祉用具貸与（認定あり)
                    If dr("tb1_J0145") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0145"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0145"))).ToString("000000000000")
                    End If

                    '事業所数 12.定期巡回・随時対応型訪問介護看護（認定あり)
                    If dr("tb1_J0146") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0146"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0146"))).ToString("000000000000")
                    End If

                    '事業所数 13.夜間対応型訪問介護（認定あり)
                    If dr("tb1_J0147") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0147"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0147"))).ToString("000000000000")
                    End If

                    '事業所数 14.認知症対応型通所介護（認定あり)
                    If dr("tb1_J0148") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0148"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0148"))).ToString("000000000000")
                    End If

                    '事業所数 15.小規模多機能（認定あり)
                    If dr("tb1_J0149") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0149"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0149"))).ToString("000000000000")
                    End If

                    '事業所数 16.認知症対応型共同生活介護（認定あり)
                    If dr("tb1_J0151") >= 0 Then
                        ' J0151 is field 17 of record 03, columns 309 to 321.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0151"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0151"))).ToString("000000000000")
                    End If

                    '事業所数 17.地域密着型特定施設入居者生活介護（認定あり)
                    If dr("tb1_J0152") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0152"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0152"))).ToString("000000000000")
                    End If

                    '事業所数 1.介護老人福祉施設（認定あり)
                    If dr("tb1_J0161") >= 0 Then
                        ' J0161 is field 19 of record 03, columns 335 to 347.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0161"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0161"))).ToString("000000000000")
                    End If

                    '事業所数 2.介護老人保健施設（認定あり)
                    If dr("tb1_J0162") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0162"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0162"))).ToString("000000000000")
                    End If

                    '事業所数 3.介護療養型医療施設（認定あり)
                    If dr("tb1_J0163") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0163"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0163"))).ToString("000000000000")
                    End If

                    '事業所数 4.介護療養型医療院（認定あり)
                    If dr("tb1_J0165") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0165"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0165"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 1．訪問型サービス（①）（認定あり)
                    If dr("tb1_J0166") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0166"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0166"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 1．訪問型サービス（③）（認定あり)
                    If dr("tb1_J0167") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0167"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0167"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 3．通所型サービス（①）（認定あり)
                    If dr("tb1_J0168") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0168"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0168"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 3．通所型サービス（③）（認定あり)
                    If dr("tb1_J0169") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0169"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0169"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 第一号事業 1．訪問型サービス（認定あり)
                    If dr("tb1_J0171") >= 0 Then
                        ' J0171 is field 27 of record 03, columns 439 to 451.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0171"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0171"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 第一号事業 1．訪問型サービス（認定あり)
                    If dr("tb1_J0172") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0172"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0172"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 3．通所型サービス（認定あり)
                    If dr("tb1_J0173") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0173"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0173"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 3．通所型サービス（認定あり)
                    If dr("tb1_J0175") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0175"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0175"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 5．介護予防ケアマネジメント（認定あり)
                    If dr("tb1_J0176") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0176"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0176"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 5．介護予防ケアマネジメント（認定あり)
                    If dr("tb1_J0177") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0177"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0177"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 6．介護予防支援（認定あり)
                    If dr("tb1_J0178") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0178"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0178"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 7．団体数（二次予防事業対象者把握事業）第一号事業 介護予防把握事業）（認定あり)
                    If dr("tb1_J0179") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0179"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0179"))).ToString("000000000000")
                    End If

                    '総合事業分 介護予防・生活支援サービス事業 第一号事業 7．団体数（二次予防事業対象者把握事業）第一号事業 介護予防把握事業）（認定あり)
                    If dr("tb1_J0181") >= 0 Then
                        ' J0181 is field 35 of record 03, columns 543 to 555.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0181"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0181"))).ToString("000000000000")
                    End If

                    '総合事業分 任意事業 1.介護予防把握事業）（認定あり)
                    If dr("tb1_J0182") >= 0 Then
                        ' J0182 is field 36 of record 03, columns 556 to 568; J0191 follows
                        ' directly in the next field.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0182"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0182"))).ToString("000000000000")
                    End If

                    '総合事業分 任意事業 1.介護予防把握事業）（認定あり)
                    If dr("tb1_J0191") >= 0 Then
                        ' J0191 is field 37 of record 03, columns 569 to 581.
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0191"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0191"))).ToString("000000000000")
                    End If

                    '総合事業分 任意事業 1.介護予防把握事業）（認定あり)
                    If dr("tb1_J0192") >= 0 Then
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0192"))).ToString("000000000000")
                    Else
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0192"))).ToString("000000000000")
                    End If

                    '総合事業分 任意事業 1.介護予防把握事業）（認定あり)
                    If dr("tb1_J0193") >= 0 Then
                        ' J0193 is field 39, columns 595 to 607. It is the only row value
                        ' multiplied by 100000000 before formatting, the same scaling applied to
                        ' i1. The sign test reads the unscaled value, which has the same sign as
                        ' the product. Example: 0.25 becomes 25000000 and is written
                        ' "0000025000000".
                        WW = WW & "0" & Math.Abs(Decimal.Parse(dr("tb1_J0193") * 100000000)).ToString("000000000000")
                    Else
                        ' Negative example: -0.25 becomes -25000000 and is written
                        ' "-000025000000".
                        WW = WW & "-" & Math.Abs(Decimal.Parse(dr("tb1_J0193") * 100000000)).ToString("000000000000")
                    End If

                    ' Record 03 has 39 fields, 507 characters, so 100 + 507 + 417 = 1024.
                    WW = WW & Space(417)
                    ' CRLF ends record 03, so each row adds exactly three lines to the file.
                    WW = WW & vbCrLf

                    ' The three records are written only after all of them are built. An exception
                    ' while formatting a row therefore leaves none of that row's records in the
                    ' file, while rows written earlier remain.
                    JWR.Write(WW)

                    ' OUTCNT counts rows, not lines: an OUTCNT of 5 means 15 records in the file.
                    OUTCNT += 1
                End While
            End If

            ' Closing here flushes the buffered text to gPATH on the normal path. The Dispose in
            ' Finally covers the exception path, and calling it after Close has no further effect.
            JWR.Close()

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message gets the
            ' function name as a prefix. The Finally block runs before the new exception leaves
            ' this method.
            Throw New Exception("DJOY070211 " & ex.Message, ex)
        Finally
            ' Disposing the writer before the checks below releases the file handle, so the delete
            ' on the next line can remove the file.
            If JWR IsNot Nothing Then JWR.Dispose()
            ' When no rows were written, the file is deleted, whether the run ended normally or by
            ' an exception. Otherwise the row count is added to the class-level JISCNT. If an
            ' exception comes after some rows were written, the partly written file is kept and
            ' those rows are still added to JISCNT.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then System.IO.File.Delete(gPATH) Else JISCNT += OUTCNT
            ' The reader is disposed last. It is Nothing only when the query call never returned,
            ' for example because it threw.
            If Not dr Is Nothing Then dr.Dispose()
        End Try
        ' Reached only when no exception escaped the Try, which includes the case where no rows
        ' matched.
        DJOY070211 = True
    End Function

End Class
