' Exports rows of the JISY08K7 table to a fixed-width Shift_JIS text file, filtered by a year
' range, a prefecture number, an optional insurer number and a KBN code. The single function first
' builds the SELECT text, then opens the output file, reads the rows through dbj.ExecuteSql2 and
' turns each row into three CRLF-terminated records with data type codes 01, 02 and 03. The three
' records share one header layout and differ only in which J columns they carry. Extra header
' values come from Refer and Refer2 lookups into 保険者マスタ and 基礎率 for each row. Rows written are
' counted in OUTCNT, which the Finally block uses to delete an empty output file or to add the
' count into JISCNT.
Imports System.IO
Imports System.Text
Imports System.Data.Odbc
Imports System.Globalization
Imports TALBETRA.CmnTblClass
Imports TALBETRA.ModJISWORKING
Imports TALBETRA.ModJISCOMMON

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True whenever it completes, whether or not any row matched, and rethrows every
    ''' failure inside the Try with the function name prefixed, so a caller never receives False.
    ''' The year bounds and gKBN go into the SQL as quoted text, while the prefecture and insurer
    ''' numbers go in as parsed numbers. gPATH names the file that is overwritten. As side effects,
    ''' OUTCNT is set to the number of source rows written and JISCNT grows by that count.
    ''' </summary>
    Public Function DJOY070321(ByVal g開始年度 As String,
                               ByVal g終了年度 As String,
                               ByVal gKBN As String,
                               ByVal gPATH As String,
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                               ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared before the Try and set to Nothing so the Finally block can tell whether the
        ' query ran, and disposes only a reader that exists.
        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Holds the three records built from one source row. It is cleared at the start of each
        ' row and handed to the writer in one call once record 03 is complete.
        Dim wkSTR As String = ""

        ' Every column gets a tb1_ alias, and the loop reads values only through those alias
        ' names. Renaming an alias here without changing the matching rs(...) lookup makes that
        ' lookup fail at run time. The order of fields in the output is set by the sequence of If
        ' blocks in the loop, not by the order of this list.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.NENDO  as tb1_NENDO "
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & ",tb1.J0018 as tb1_J0018"
        strSQL = strSQL & ",tb1.J0019 as tb1_J0019"
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL & ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL & ",tb1.J0025 as tb1_J0025"
        strSQL = strSQL & ",tb1.J0026 as tb1_J0026"
        strSQL = strSQL & ",tb1.J0027 as tb1_J0027"
        strSQL = strSQL & ",tb1.J0028 as tb1_J0028"
        strSQL = strSQL & ",tb1.J0029 as tb1_J0029"
        strSQL = strSQL & ",tb1.J0031 as tb1_J0031"
        strSQL = strSQL & ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL & ",tb1.J0033 as tb1_J0033"
        strSQL = strSQL & ",tb1.J0035 as tb1_J0035"
        strSQL = strSQL & ",tb1.J0036 as tb1_J0036"
        strSQL = strSQL & ",tb1.J0037 as tb1_J0037"
        strSQL = strSQL & ",tb1.J0038 as tb1_J0038"
        strSQL = strSQL & ",tb1.J0039 as tb1_J0039"
        strSQL = strSQL & ",tb1.J0041 as tb1_J0041"
        strSQL = strSQL & ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL & ",tb1.J0043 as tb1_J0043"
        strSQL = strSQL & ",tb1.J0045 as tb1_J0045"
        strSQL = strSQL & ",tb1.J0046 as tb1_J0046"
        strSQL = strSQL & ",tb1.J0047 as tb1_J0047"
        strSQL = strSQL & ",tb1.J0048 as tb1_J0048"
        strSQL = strSQL & ",tb1.J0049 as tb1_J0049"
        strSQL = strSQL & ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL & ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL & ",tb1.J0053 as tb1_J0053"
        strSQL = strSQL & ",tb1.J0055 as tb1_J0055"
        strSQL = strSQL & ",tb1.J0056 as tb1_J0056"
        strSQL = strSQL & ",tb1.J0057 as tb1_J0057"
        strSQL = strSQL & ",tb1.J0058 as tb1_J0058"
        strSQL = strSQL & ",tb1.J0059 as tb1_J0059"
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL & ",tb1.J0063 as tb1_J0063"
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL & ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL & ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL & ",tb1.J0075 as tb1_J0075"
        strSQL = strSQL & ",tb1.J0076 as tb1_J0076"
        strSQL = strSQL & ",tb1.J0078 as tb1_J0078"
        strSQL = strSQL & ",tb1.J0079 as tb1_J0079"
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL & ",tb1.J0083 as tb1_J0083"
        strSQL = strSQL & ",tb1.J0085 as tb1_J0085"
        strSQL = strSQL & ",tb1.J0086 as tb1_J0086"
        strSQL = strSQL & ",tb1.J0088 as tb1_J0088"
        strSQL = strSQL & ",tb1.J0089 as tb1_J0089"
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL & ",tb1.J0093 as tb1_J0093"
        strSQL = strSQL & ",tb1.J0095 as tb1_J0095"
        strSQL = strSQL & ",tb1.J0096 as tb1_J0096"
        strSQL = strSQL & ",tb1.J0098 as tb1_J0098"
        strSQL = strSQL & ",tb1.J0099 as tb1_J0099"
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL & ",tb1.J0103 as tb1_J0103"
        strSQL = strSQL & ",tb1.J0105 as tb1_J0105"
        strSQL = strSQL & ",tb1.J0106 as tb1_J0106"
        strSQL = strSQL & ",tb1.J0108 as tb1_J0108"
        strSQL = strSQL & ",tb1.J0109 as tb1_J0109"
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL & ",tb1.J0113 as tb1_J0113"
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115"
        strSQL = strSQL & ",tb1.J0116 as tb1_J0116"
        strSQL = strSQL & ",tb1.J0118 as tb1_J0118"
        strSQL = strSQL & ",tb1.J0119 as tb1_J0119"
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL & ",tb1.J0123 as tb1_J0123"
        strSQL = strSQL & ",tb1.J0131 as tb1_J0131"
        strSQL = strSQL & ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL & ",tb1.J0133 as tb1_J0133"
        strSQL = strSQL & ",tb1.J0135 as tb1_J0135"
        strSQL = strSQL & ",tb1.J0136 as tb1_J0136"
        strSQL = strSQL & ",tb1.J0137 as tb1_J0137"
        strSQL = strSQL & ",tb1.J0138 as tb1_J0138"
        strSQL = strSQL & ",tb1.J0139 as tb1_J0139"
        strSQL = strSQL & ",tb1.J0141 as tb1_J0141"
        strSQL = strSQL & ",tb1.J0142 as tb1_J0142"
        strSQL = strSQL & ",tb1.J0143 as tb1_J0143"
        strSQL = strSQL & ",tb1.J0145 as tb1_J0145"
        strSQL = strSQL & ",tb1.J0146 as tb1_J0146"
        strSQL = strSQL & ",tb1.J0147 as tb1_J0147"
        strSQL = strSQL & ",tb1.J0148 as tb1_J0148"
        strSQL = strSQL & ",tb1.J0149 as tb1_J0149"
        strSQL = strSQL & ",tb1.J0151 as tb1_J0151"
        strSQL = strSQL & ",tb1.J0152 as tb1_J0152"
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL & ",tb1.J0163 as tb1_J0163"
        strSQL = strSQL & ",tb1.J0165 as tb1_J0165"
        strSQL = strSQL & ",tb1.J0166 as tb1_J0166"
        strSQL = strSQL & ",tb1.J0167 as tb1_J0167"
        strSQL = strSQL & ",tb1.J0168 as tb1_J0168"
        strSQL = strSQL & ",tb1.J0169 as tb1_J0169"
        strSQL = strSQL & ",tb1.J0171 as tb1_J0171"
        strSQL = strSQL & ",tb1.J0172 as tb1_J0172"
        strSQL = strSQL & ",tb1.J0173 as tb1_J0173"
        strSQL = strSQL & ",tb1.J0175 as tb1_J0175"
        strSQL = strSQL & ",tb1.J0176 as tb1_J0176"
        strSQL = strSQL & ",tb1.J0177 as tb1_J0177"
        strSQL = strSQL & ",tb1.J0178 as tb1_J0178"
        strSQL = strSQL & ",tb1.J0179 as tb1_J0179"
        strSQL = strSQL & ",tb1.J0181 as tb1_J0181"
        strSQL = strSQL & ",tb1.J0182 as tb1_J0182"
        strSQL = strSQL & ",tb1.J0191 as tb1_J0191"
        strSQL = strSQL & ",tb1.J0192 as tb1_J0192"
        strSQL = strSQL & ",tb1.J0193 as tb1_J0193"
        ' Each selected J column is written by exactly one block below. Adding a field to the file
        ' means selecting it here, adding a block at the right place in the right record, and
        ' shrinking that record's trailing padding by 13 characters.
        strSQL = strSQL & " from JISY08K7 as tb1 "
        ' An empty insurer number selects every insurer of the prefecture; any other value limits
        ' the export to that one HCD. Apart from that, both branches apply the same filters, so a
        ' change to one filter has to be made in both branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are embedded as quoted text with single quotes doubled. The
            ' prefecture number is parsed as a decimal under invariant rules and written back
            ' unquoted, so an input of 07 becomes 7. Text that is not a number throws a
            ' FormatException here, before the Try: no file is opened, OUTCNT is untouched and the
            ' exception is not wrapped with the function name.
            strSQL = strSQL & " where " &
                     " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                     "  and " &
                     "  tb1.TCD=" & Decimal.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, NumberStyles.Number, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture) & " and " _
                   & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
                     " tb1.HCD and TCD=tb1.TCD) " _
                   & " " _
                   & "and " _
                   & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                   & "  and " _
                   & "  HCD=tb1.HCD)=1 and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903'" _
                   & " and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" _
                   & " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909'" _
                   & " and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" _
                   & " and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                   & "  and " _
                   & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filter as the branch above, plus an HCD equality whose value is parsed the same
            ' way, so 025 becomes 25. A row is kept only when all of these hold: an insurer master
            ' row with the same HCD and TCD exists; the 報告マスタ row for that pair has J_FPD equal to
            ' 1 (when no such row exists, the subquery yields NULL and the test fails); HCD is
            ' none of the text codes 901 to 914; and KBN equals gKBN.
            strSQL = strSQL & " where " &
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
            "  and " &
            "  tb1.TCD=" & Decimal.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, NumberStyles.Number, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture) & "  " &
            " and " &
            "  tb1.HCD=" & Decimal.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, NumberStyles.Number, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture) _
          & " and  " _
          & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
            " tb1.HCD and TCD=tb1.TCD) " _
          & " " _
          & "and " _
          & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
          & "  and " _
          & "  HCD=tb1.HCD)=1 and " _
          & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903'" _
          & " and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" _
          & " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909'" _
          & " and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" _
          & " and tb1.HCD<>'913' and tb1.HCD<>'914') " _
          & "  and " _
          & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        End If

        ' Output is grouped by prefecture and then ascending insurer. Rows that share TCD and HCD
        ' but differ in NENDO have no defined order among themselves.
        strSQL = strSQL & " ORDER BY TCD ASC , HCD ASC "

        ' Set to False first. The final assignment to True is reached only when the Try finishes
        ' normally, because the Catch always rethrows.
        DJOY070321 = False

        ' Declared outside the Try so the Finally block can dispose it, and disposal has to come
        ' before the file is tested and possibly deleted.
        Dim sw As StreamWriter = Nothing
        Try

            ' Code page 932 is the Windows Japanese Shift_JIS encoding. Every character the loop
            ' writes is an ASCII digit, minus sign, space, CR or LF, each one byte in this
            ' encoding, so a record's character count equals its byte count.
            Dim enc As Encoding = Encoding.GetEncoding(932)
            ' Reset before any writing, so the count tested in the Finally block covers only this
            ' call. OUTCNT is not local, and JISCNT adds it up across calls.
            OUTCNT = 0
            ' The False argument truncates any existing file at gPATH instead of appending, so
            ' each call starts from an empty file.
            sw = New StreamWriter(gPATH, False, enc)

            ' The query runs only after the file is open. If the query fails, the file exists but
            ' OUTCNT is still 0, so the Finally block deletes it again.
            rs = dbj.ExecuteSql2(strSQL)
            Dim strSEIKYU_DATE As Date

            ' When the query returns no rows, nothing is written and OUTCNT stays 0, which makes
            ' the Finally block remove the empty file.
            If rs.HasRows = True Then

                ' Loops as long as Read returns True, handling one source row per pass, in the
                ' order set by ORDER BY.
                Do Until rs.Read <> True

                    ' NENDO has to be convertible to a date. A value that is not stops the whole
                    ' export here with an exception, which the Catch wraps.
                    strSEIKYU_DATE = CDate(rs("tb1_NENDO"))

                    ' Header parts for records 02 and 03, computed once per row. With each part at
                    ' its nominal width they take 2 + 2 + 3 + 2 + 6 + 1 = 16 characters. The 84
                    ' spaces that follow bring the header to 100 characters, so the first numeric
                    ' field of every record starts at column 101.
                    Dim sw年度 As String
                    Dim sw都道府県番号 As String
                    Dim sw保険者番号 As String
                    Dim sw保険者番号3桁 As String
                    Dim swサービス年月 As String
                    Dim sw作成日 As String

                    ' Two-digit year taken from the NENDO date: a year ending in 23 gives 23.
                    ' Date.Parse follows the current culture, so the text form of NENDO has to be
                    ' one that culture accepts.
                    sw年度 = Date.Parse(rs("tb1_NENDO")).ToString("yy") '年度
                    ' Val reads the leading numeric part and the format pads it to two digits. A
                    ' TCD of 7 gives 07 and 13 stays 13; a value of 100 or more would give three
                    ' digits and push every later column one place to the right.
                    sw都道府県番号 = Val(rs("tb1_TCD")).ToString("00")
                    ' The insurer number written to the file prefers the OLDHCD value that Refer
                    ' finds in 保険者マスタ for this HCD and TCD. Both key values are placed unquoted
                    ' into the condition text.
                    sw保険者番号 = Refer("保険者マスタ", "OLDHCD", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))
                    ' An OLDHCD of 0 is treated the same as an empty one, so both fall back to the
                    ' row's own HCD in the next statement.
                    If sw保険者番号 = "0" Then
                        sw保険者番号 = ""
                    End If
                    ' Worked cases: OLDHCD 0 becomes empty, so HCD 25 is used; OLDHCD 118 is used
                    ' as it stands and HCD is ignored.
                    sw保険者番号 = If(sw保険者番号 = "", _
                                    rs("tb1_HCD"), sw保険者番号)
                    ' Val stops at the first character that cannot belong to a number, and the
                    ' format pads to three digits. So 25 gives 025, 12A gives 012, and 118 stays
                    ' 118. A number of 1000 or more widens the header by one character.
                    sw保険者番号3桁 = Val(sw保険者番号).ToString("000")
                    ' The run date as two-digit year, month and day. It is computed per row and
                    ' used by all three records of that row, so the three always carry the same
                    ' date.
                    sw作成日 = Date.Today.ToString("yyMMdd")
                    ' The DIV value from the same insurer master row, reduced by Val to a number
                    ' and formatted without padding. A value of 3 gives 3, but 12 gives 12 and
                    ' widens the header by one character, shifting every later field.
                    swサービス年月 = Val(Refer2("保険者マスタ", "DIV", _
                                    "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    Dim sw率 As String
                    ' The 率 value that Refer2 returns from 基礎率 for this row's year with 区分コード 13
                    ' is multiplied by 100000000 and kept as text, so eight decimal places become
                    ' part of the integer. For example, 0.0123 becomes 1230000 and is later
                    ' written as 0000001230000.
                    sw率 = Refer2("基礎率", "率", "年度='" & rs("tb1_NENDO") & "'" & " AND " _
                                    & "区分コード" & "=" & "13") * 100000000 + 0

                    '文字型に再セット
                    wkSTR = ""
                    ' Record 01 builds its header, except sw作成日, inline from the same sources as
                    ' the sw variables above. Any change to the header format must be made in both
                    ' places, or record 01 will no longer match records 02 and 03.
                    wkSTR = wkSTR & Date.Parse(rs("tb1_NENDO")).ToString("yy")   '年
                    wkSTR = wkSTR & Val(rs("tb1_TCD")).ToString("00")   '都道府県番号
                    wkSTR = wkSTR & Val(sw保険者番号).ToString("000")   '保険者番号
                    wkSTR = wkSTR & "01"   'データ種別コード
                    wkSTR = wkSTR & sw作成日   '作成日
                    wkSTR = wkSTR & Val(Refer2("保険者マスタ", "DIV", _
                                    "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")   '新保険者番号

                    ' Pads the record 01 header to 100 characters, the same as records 02 and 03,
                    ' so the numeric fields of all three record types start at column 101.
                    wkSTR = wkSTR & New String(" "c, 84)
                    ' Each numeric field is 13 characters: a sign character (0 for zero or
                    ' positive, - for negative) followed by the absolute value padded to 12
                    ' digits. sw率 is text here, so the comparison and Decimal.Parse turn it back
                    ' into a number. It occupies columns 101 to 113; -1230000 would be written as
                    ' -000001230000.
                    If (sw率 >= 0) Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(sw率)).ToString("000000000000")   '被保険者数（第 １ 号）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(sw率)).ToString("000000000000")   '被保険者数（第 １ 号）

                    End If
                    ' J0011 is the first database field of record 01 and fills columns 114 to 126.
                    ' The same sign-and-magnitude block repeats for every field below.
                    ' Decimal.Parse turns the column's text form back into a decimal, and the
                    ' 12-digit format rounds any fraction to a whole number. A magnitude of 10^12
                    ' or more prints more than 12 digits and shifts every later field to the
                    ' right.
                    If rs("tb1_J0011") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000")   '新規適用者数（第 １ 号）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000")   '新規適用者数（第 １ 号）
                    End If
                    ' Each field starts 13 columns after the previous one, so J0012 fills 127 to
                    ' 139 and J0013 fills 140 to 152. Moving, adding or removing a block changes
                    ' the position of every field after it in the same record.
                    If rs("tb1_J0012") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）
                    End If
                    ' The sign test and Decimal.Parse both read the column by name; they see the
                    ' same value because the reader stays on the current row until the next Read.
                    If rs("tb1_J0013") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）
                    End If
                    ' The column numbers skip values such as J0014 and J0020. The record holds
                    ' only the selected columns, one directly after another, with no space left
                    ' for skipped numbers.
                    If rs("tb1_J0015") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援１」
                    End If
                    If rs("tb1_J0016") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援１」
                    End If
                    If rs("tb1_J0017") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0017"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0017"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援２」
                    End If
                    If rs("tb1_J0018") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援２」
                    End If
                    If rs("tb1_J0019") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「si事業対象者」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「si事業対象者」
                    End If
                    If rs("tb1_J0021") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0021"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「si事業対象者」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0021"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「si事業対象者」
                    End If
                    If rs("tb1_J0022") >= 0 Then
                        ' J0022 is the 11th numeric field of record 01 and fills columns 231 to
                        ' 243; J0023 follows at 244 to 256.
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0022"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「経過的要介護」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0022"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「経過的要介護」
                    End If

                    If rs("tb1_J0023") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0023"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「経過的要介護」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0023"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「経過的要介護」
                    End If

                    If rs("tb1_J0025") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0025"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0025"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護１」

                    End If
                    If rs("tb1_J0026") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0026"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0026"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護１」
                    End If
                    If rs("tb1_J0027") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0027"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0027"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護２」
                    End If
                    If rs("tb1_J0028") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0028"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0028"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護２」
                    End If
                    If rs("tb1_J0029") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0029"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0029"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0031") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0031"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0031"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0032") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0032"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0032"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    End If
                    If rs("tb1_J0033") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0033"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0033"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    End If
                    If rs("tb1_J0035") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0035"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0035"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    End If


                    ' J0036 is the 22nd of record 01's 44 numeric fields and fills columns 374 to
                    ' 386. The remaining 22 fields, J0037 to J0063, fill the second half up to
                    ' column 672.
                    If rs("tb1_J0036") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0036"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護５」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0036"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護５」
                    End If
                    If rs("tb1_J0037") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0037"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援更新認定者」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0037"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援更新認定者」
                    End If
                    If rs("tb1_J0038") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0038"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援更新認定者」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0038"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援更新認定者」
                    End If
                    If rs("tb1_J0039") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0039"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0039"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護１」
                    End If
                    If rs("tb1_J0041") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0041"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0041"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護１」
                    End If
                    If rs("tb1_J0042") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0042"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0042"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護２」
                    End If
                    If rs("tb1_J0043") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0043"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0043"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護２」
                    End If
                    If rs("tb1_J0045") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0045"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0045"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0046") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0046"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0046"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0047") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0047"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0047"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    End If
                    If rs("tb1_J0048") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0048"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0048"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    End If
                    If rs("tb1_J0049") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0049"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0049"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    End If
                    If rs("tb1_J0051") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0051"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護５」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0051"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護５」
                    End If
                    If rs("tb1_J0052") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0052"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0052"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援２」
                    End If
                    If rs("tb1_J0053") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0053"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0053"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援２」
                    End If
                    ' J0055 is the 37th numeric field of record 01 and fills columns 569 to 581.
                    If rs("tb1_J0055") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0055"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0055"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護１」
                    End If
                    If rs("tb1_J0056") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0056"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0056"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護１」
                    End If
                    If rs("tb1_J0057") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0057"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0057"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護２」
                    End If
                    If rs("tb1_J0058") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0058"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0058"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護２」
                    End If
                    If rs("tb1_J0059") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0059"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0059"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0061") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0061"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0061"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0062") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0062"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0062"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    End If
                    ' J0063 is the last field of record 01 and ends at column 672, which is 100
                    ' header characters plus 44 fields of 13.
                    If rs("tb1_J0063") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0063"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0063"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    End If
                    ' Trailing spaces bring record 01 to 672 + 352 = 1024 characters. Adding or
                    ' removing a field in this record means changing this count by 13 per field to
                    ' keep that length.
                    wkSTR = wkSTR & New String(" "c, 352)
                    ' CRLF ends record 01. Records 02 and 03 for the same source row follow
                    ' straight after it in the same string.
                    wkSTR = wkSTR & vbCrLf

                    ' Record 02 uses the header values computed at the top of the row rather than
                    ' building them inline, so its year, prefecture and insurer number always
                    ' match record 03.
                    wkSTR = wkSTR & sw年度   '年度
                    wkSTR = wkSTR & sw都道府県番号   '都道府県番号
                    wkSTR = wkSTR & sw保険者番号3桁   '保険者番号
                    wkSTR = wkSTR & "02"   'データ種別コード
                    wkSTR = wkSTR & sw作成日   '作成日
                    ' One character for a DIV value from 0 to 9; that width is what makes the
                    ' header 16 characters before the 84 spaces.
                    wkSTR = wkSTR & swサービス年月   'サービス提供年月
                    wkSTR = wkSTR & New String(" "c, 84)
                    ' J0071 fills columns 101 to 113 of record 02. Record 02 has no rate field, so
                    ' it holds 38 numeric fields, J0071 to J0123.
                    If rs("tb1_J0071") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0071"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0071"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    End If
                    If rs("tb1_J0072") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0072"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0072"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    End If
                    If rs("tb1_J0073") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0073"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護５」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0073"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護５」
                    End If
                    If rs("tb1_J0075") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0075"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援更新認定者」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0075"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援更新認定者」
                    End If
                    If rs("tb1_J0076") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0076"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援更新認定者」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0076"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援更新認定者」
                    End If
                    If rs("tb1_J0078") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0078"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0078"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護１」
                    End If
                    If rs("tb1_J0079") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0079"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0079"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護１」
                    End If
                    If rs("tb1_J0081") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0081"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0081"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護２」
                    End If
                    If rs("tb1_J0082") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0082"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0082"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護２」
                    End If
                    If rs("tb1_J0083") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0083"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0083"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0085") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0085"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0085"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0086") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0086"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0086"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    End If
                    If rs("tb1_J0088") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0088"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0088"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    End If
                    If rs("tb1_J0089") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0089"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0089"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    End If


                    ' J0091 is the 15th numeric field of record 02 and fills columns 283 to 295.
                    If rs("tb1_J0091") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0091"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護５」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0091"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護５」
                    End If
                    If rs("tb1_J0092") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0092"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0092"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援２」
                    End If
                    If rs("tb1_J0093") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0093"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0093"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援２」
                    End If
                    If rs("tb1_J0095") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0095"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0095"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護１」
                    End If
                    If rs("tb1_J0096") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0096"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0096"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護１」
                    End If
                    If rs("tb1_J0098") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0098"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0098"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護２」
                    End If
                    If rs("tb1_J0099") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0099"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0099"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護２」
                    End If
                    If rs("tb1_J0101") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0101"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0101"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0102") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0102"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0102"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0103") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0103"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0103"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    End If
                    If rs("tb1_J0105") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0105"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0105"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    End If
                    ' J0106 is the 26th numeric field of record 02 and fills columns 426 to 438.
                    If rs("tb1_J0106") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0106"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0106"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    End If
                    If rs("tb1_J0108") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0108"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護５」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0108"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護５」
                    End If
                    If rs("tb1_J0109") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0109"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0109"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要支援２」
                    End If
                    If rs("tb1_J0111") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0111"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0111"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要支援２」
                    End If
                    If rs("tb1_J0112") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0112"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0112"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護１」
                    End If
                    If rs("tb1_J0113") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0113"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護１」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0113"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護１」
                    End If
                    If rs("tb1_J0115") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0115"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0115"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護２」
                    End If
                    If rs("tb1_J0116") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0116"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護２」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0116"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護２」
                    End If
                    If rs("tb1_J0118") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0118"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0118"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0119") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0119"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0119"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0121") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0121"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0121"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    End If
                    If rs("tb1_J0122") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0122"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0122"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    End If
                    ' J0123 is the 38th and last field of record 02 and ends at column 100 + 38 ×
                    ' 13 = 594.
                    If rs("tb1_J0123") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0123"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0123"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    End If

                    '省略
                    wkSTR = wkSTR & New String(" "c, 430)   '省略

                    ' The 430 spaces before this CRLF bring record 02 to 594 + 430 = 1024
                    ' characters, the same length as record 01.
                    wkSTR = wkSTR & vbCrLf

                    ' Record 03 header, the same as record 02's except for the data type code 03.
                    wkSTR = wkSTR & sw年度   '年度
                    wkSTR = wkSTR & sw都道府県番号   '都道府県番号
                    wkSTR = wkSTR & sw保険者番号3桁   '保険者番号
                    wkSTR = wkSTR & "03"   'データ種別コード
                    wkSTR = wkSTR & sw作成日   '作成日
                    wkSTR = wkSTR & swサービス年月   'サービス提供年月
                    wkSTR = wkSTR & New String(" "c, 84)
                    ' J0131 is the first field of record 03 and fills columns 101 to 113. Record
                    ' 03 carries 39 numeric fields, J0131 to J0193.
                    If rs("tb1_J0131") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0131"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0131"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0132") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0132"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0132"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護３」
                    End If
                    If rs("tb1_J0133") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0133"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0133"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護４」
                    End If
                    If rs("tb1_J0135") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0135"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0135"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護４」
                    End If
                    If rs("tb1_J0136") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0136"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0136"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「要介護５」
                    End If


                    If rs("tb1_J0137") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0137"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護５」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0137"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「要介護５」
                    End If
                    If rs("tb1_J0138") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0138"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「経過的要介護」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0138"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「経過的要介護」
                    End If
                    If rs("tb1_J0139") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0139"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「経過的要介護」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0139"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「経過的要介護」
                    End If
                    ' J0141 is the 9th numeric field of record 03 and fills columns 205 to 217.
                    If rs("tb1_J0141") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0141"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「new介護」（１－３）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0141"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「new介護」（１－３）
                    End If
                    If rs("tb1_J0142") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0142"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「new介護」（１－３）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0142"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「new介護」（１－３）
                    End If
                    If rs("tb1_J0143") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0143"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「new介護」（５－７）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0143"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「new介護」（５－７）
                    End If
                    If rs("tb1_J0145") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0145"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「new介護」（５－７）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0145"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「new介護」（５－７）
                    End If
                    If rs("tb1_J0146") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0146"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「req」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0146"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「req」
                    End If
                    If rs("tb1_J0147") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0147"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「req」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0147"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「req」
                    End If
                    If rs("tb1_J0148") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0148"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「req」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0148"))).ToString("000000000000")   '支給件数保険給付等分（第 １ 号）「req」
                    End If
                    If rs("tb1_J0149") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0149"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「req」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0149"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「req」
                    End If
                    If rs("tb1_J0151") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0151"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「req」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0151"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「req」
                    End If


                    If rs("tb1_J0152") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0152"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「req」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0152"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「req」
                    End If

                    ' J0161 follows J0152 directly and fills columns 335 to 347; the jump in
                    ' column numbers from J0152 to J0161 leaves no gap in the record.
                    If rs("tb1_J0161") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0161"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「req」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0161"))).ToString("000000000000")   '支給件数保険給付分（第 １ 号）「req」
                    End If
                    If rs("tb1_J0162") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0162"))).ToString("000000000000")   '件数（集計）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0162"))).ToString("000000000000")   '件数（集計）
                    End If
                    If rs("tb1_J0163") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0163"))).ToString("000000000000")   '件数（介護度変更なし）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0163"))).ToString("000000000000")   '件数（介護度変更なし）
                    End If
                    If rs("tb1_J0165") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0165"))).ToString("000000000000")   '件数（変更合計）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0165"))).ToString("000000000000")   '件数（変更合計）
                    End If
                    If rs("tb1_J0166") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0166"))).ToString("000000000000")   '件数（介護度改善）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0166"))).ToString("000000000000")   '件数（介護度改善）
                    End If
                    ' J0167 is the 24th numeric field of record 03 and fills columns 400 to 412.
                    If rs("tb1_J0167") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0167"))).ToString("000000000000")   '件数（介護度改善　要支援とじょうだ）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0167"))).ToString("000000000000")   '件数（介護度改善　要支援とじょうだ）
                    End If
                    If rs("tb1_J0168") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0168"))).ToString("000000000000")   '件数（要介護度改善）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0168"))).ToString("000000000000")   '件数（要介護度改善）
                    End If

                    If rs("tb1_J0169") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0169"))).ToString("000000000000")   '件数（要支援度悪化）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0169"))).ToString("000000000000")   '件数（要支援度悪化）
                    End If
                    If rs("tb1_J0171") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0171"))).ToString("000000000000")   '件数（要支援度悪化とじょうだ）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0171"))).ToString("000000000000")   '件数（要支援度悪化とじょうだ）
                    End If
                    If rs("tb1_J0172") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0172"))).ToString("000000000000")   '件数（要介護度悪化）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0172"))).ToString("000000000000")   '件数（要介護度悪化）
                    End If
                    If rs("tb1_J0173") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0173"))).ToString("000000000000")   '件数（合計　改善から悪化）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0173"))).ToString("000000000000")   '件数（合計　改善から悪化）
                    End If
                    If rs("tb1_J0175") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0175"))).ToString("000000000000")   '件数（要支援度改善）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0175"))).ToString("000000000000")   '件数（要支援度改善）
                    End If


                    ' J0176 is the 31st numeric field of record 03 and fills columns 491 to 503.
                    If rs("tb1_J0176") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0176"))).ToString("000000000000")   '件数（状態維持）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0176"))).ToString("000000000000")   '件数（状態維持）
                    End If
                    If rs("tb1_J0177") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0177"))).ToString("000000000000")   '件数（要介護度改善）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0177"))).ToString("000000000000")   '件数（要介護度改善）
                    End If
                    If rs("tb1_J0178") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0178"))).ToString("000000000000")   '件数（変更合計）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0178"))).ToString("000000000000")   '件数（変更合計）
                    End If
                    If rs("tb1_J0179") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0179"))).ToString("000000000000")   '件数（要支援度悪化とじょうだ）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0179"))).ToString("000000000000")   '件数（要支援度悪化とじょうだ）
                    End If
                    If rs("tb1_J0181") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0181"))).ToString("000000000000")   '件数（要介護度早晩不変化）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0181"))).ToString("000000000000")   '件数（要介護度早晩不変化）
                    End If
                    If rs("tb1_J0182") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0182"))).ToString("000000000000")   '件数（要介護度悪化）
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0182"))).ToString("000000000000")   '件数（要介護度悪化）
                    End If
                    ' J0191 is the 37th numeric field of record 03 and fills columns 569 to 581;
                    ' J0192 follows at 582 to 594.
                    If rs("tb1_J0191") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0191"))).ToString("000000000000")   '費用額（第 １ 号）「req」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0191"))).ToString("000000000000")   '費用額（第 １ 号）「req」
                    End If
                    If rs("tb1_J0192") >= 0 Then
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0192"))).ToString("000000000000")   '実施件数（第 １ 号）「req」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0192"))).ToString("000000000000")   '実施件数（第 １ 号）「req」
                    End If
                    If rs("tb1_J0193") >= 0 Then
                        ' J0193 is multiplied by 100000000 before formatting, like sw率 in record
                        ' 01, so eight decimal places survive as integer digits. For example, 1.5
                        ' becomes 150000000 and is written as 0000150000000. The stored value has
                        ' to stay below 10000 for the product to fit in 12 digits. The field fills
                        ' columns 595 to 607, the last in the record.
                        wkSTR = wkSTR & "0" & System.Math.Abs(Decimal.Parse(rs("tb1_J0193") * 100000000)).ToString("000000000000")   '再掲　早期集中支援増進員配置（第 １ 号）「req」
                    Else
                        wkSTR = wkSTR & "-" & System.Math.Abs(Decimal.Parse(rs("tb1_J0193") * 100000000)).ToString("000000000000")   '再掲　早期集中支援増進員配置（第 １ 号）「req」
                    End If

                    ' Trailing spaces bring record 03 to 607 + 417 = 1024 characters, so all three
                    ' record types have the same length.
                    wkSTR = wkSTR & New String(" "c, 417)
                    ' CRLF ends record 03, and with it the group of three records for this source
                    ' row.
                    wkSTR = wkSTR & vbCrLf

                    ' All three records of a row reach the file in a single Write. An exception
                    ' while building any of them means none of that row's records is written.
                    sw.Write(wkSTR)

                    ' OUTCNT counts source rows, not lines: five rows produce fifteen lines and
                    ' leave OUTCNT at 5.
                    OUTCNT = OUTCNT + 1

                Loop

            End If

            ' Close flushes the buffered text to disk on the normal path; the Dispose in the
            ' Finally block covers the paths where an exception skips this line.
            sw.Close()

        Catch ex As Exception
            ' Prefixes the message with the function name and keeps the original exception as the
            ' inner exception. The Finally block still runs before the exception leaves the
            ' function, and the final True is not reached.
            Throw New Exception("DJOY070321 " + ex.Message, ex)
        Finally
            ' The writer is released before the file test below, so the delete does not run
            ' against a file this writer still holds open.
            If sw IsNot Nothing Then sw.Dispose()

            ' A call that wrote no rows leaves no file behind, whether the query returned nothing
            ' or the call failed before the first row was written. Rows written before a later
            ' failure stay in the file and are still added to JISCNT.
            If OUTCNT = 0 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                ' JISCNT adds up OUTCNT over successive calls. When OUTCNT is 0 and no file
                ' exists, this branch adds nothing.
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed last, after the file handling. It is Nothing only when the
            ' failure happened before the query returned a reader.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try
        ' Reached only when the Try finished without an exception, including the zero-row case
        ' whose empty file was just deleted.
        DJOY070321 = True
    End Function


End Class
