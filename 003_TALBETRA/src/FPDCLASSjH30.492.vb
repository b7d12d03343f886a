' Exports the checkup item totals of table JISY0812 for a range of years and one prefecture as a
' Shift-JIS text file of fixed 1024-character records, either for all of the prefecture's insurers
' or for a single one. The function builds one SQL text and runs it through dbj.ExecuteSql2. For
' each returned row it calls Refer and Refer2 to fetch the old insurer number and DIV from the
' insurer master and a base rate from the base-rate table. It then formats three records and
' writes them in one call. OUTCNT and JISCNT are class-level fields: OUTCNT is reset first and
' counts rows, and the Finally block either deletes an output with no rows or adds OUTCNT to
' JISCNT. Option Strict Off lets reader values be compared with numbers, joined into SQL text and
' assigned to typed variables without explicit conversion.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    '特定健診等検査項目データ(年度,都道府県,保険者単位）
    Public Function DJOY07021(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '   *** 引数 ***
        ' g開始年度      : 2012                                      ,X(4)    , IN
        ' g終了年度      : 2013                                      ,X(4)    , IN
        Dim tb1 As OdbcDataReader = Nothing

        ' Writes one fixed-width Shift-JIS file with three 1024-character records for each
        ' matching row of JISY0812. It returns True or throws.
        Dim SQLtxt As String = ""
        ' OUTtxt collects the three records of the current row and is cleared at the start of
        ' record 1, so text from an earlier row is never written again.
        Dim OUTtxt As String = ""

        ' Columns are read back by their tb1_ aliases, so their order here does not matter.
        ' The output order is fixed only by the record-building code below.
        SQLtxt = "select "
        ' This alias supplies the year for the record headers and also the year text quoted into
        ' the base-rate lookup, so both use the same value from the row.
        SQLtxt += " tb1.NENDO as tb1_NENDO"
        ' TCD is used three ways: it is padded into the header, pasted unquoted into the
        ' insurer-master conditions, and sorted on in ORDER BY.
        SQLtxt += ",tb1.TCD as tb1_TCD"
        ' HCD is pasted unquoted into the master lookups and compared numerically when the
        ' base-rate category is chosen, so its stored value has to read as a number.
        SQLtxt += ",tb1.HCD as tb1_HCD"
        SQLtxt += ",tb1.NENDO  as tb1_NENDO "
        ' J0011 through J0063 are the 43 amounts of record 1, which follow the base rate in the
        ' sequence appended further down.
        SQLtxt += ",tb1.J0011 as tb1_J0011"
        SQLtxt += ",tb1.J0012 as tb1_J0012"
        SQLtxt += ",tb1.J0013 as tb1_J0013"
        SQLtxt += ",tb1.J0015 as tb1_J0015"
        SQLtxt += ",tb1.J0016 as tb1_J0016"
        SQLtxt += ",tb1.J0017 as tb1_J0017"
        SQLtxt += ",tb1.J0018 as tb1_J0018"
        SQLtxt += ",tb1.J0019 as tb1_J0019"
        SQLtxt += ",tb1.J0021 as tb1_J0021"
        SQLtxt += ",tb1.J0022 as tb1_J0022"
        SQLtxt += ",tb1.J0023 as tb1_J0023"
        SQLtxt += ",tb1.J0025 as tb1_J0025"
        SQLtxt += ",tb1.J0026 as tb1_J0026"
        SQLtxt += ",tb1.J0027 as tb1_J0027"
        SQLtxt += ",tb1.J0028 as tb1_J0028"
        SQLtxt += ",tb1.J0029 as tb1_J0029"
        SQLtxt += ",tb1.J0031 as tb1_J0031"
        SQLtxt += ",tb1.J0032 as tb1_J0032"
        SQLtxt += ",tb1.J0033 as tb1_J0033"
        SQLtxt += ",tb1.J0035 as tb1_J0035"
        SQLtxt += ",tb1.J0036 as tb1_J0036"
        SQLtxt += ",tb1.J0037 as tb1_J0037"
        SQLtxt += ",tb1.J0038 as tb1_J0038"
        SQLtxt += ",tb1.J0039 as tb1_J0039"
        SQLtxt += ",tb1.J0041 as tb1_J0041"
        SQLtxt += ",tb1.J0042 as tb1_J0042"
        SQLtxt += ",tb1.J0043 as tb1_J0043"
        SQLtxt += ",tb1.J0045 as tb1_J0045"
        SQLtxt += ",tb1.J0046 as tb1_J0046"
        SQLtxt += ",tb1.J0047 as tb1_J0047"
        SQLtxt += ",tb1.J0048 as tb1_J0048"
        SQLtxt += ",tb1.J0049 as tb1_J0049"
        SQLtxt += ",tb1.J0051 as tb1_J0051"
        SQLtxt += ",tb1.J0052 as tb1_J0052"
        SQLtxt += ",tb1.J0053 as tb1_J0053"
        SQLtxt += ",tb1.J0055 as tb1_J0055"
        SQLtxt += ",tb1.J0056 as tb1_J0056"
        SQLtxt += ",tb1.J0057 as tb1_J0057"
        SQLtxt += ",tb1.J0058 as tb1_J0058"
        SQLtxt += ",tb1.J0059 as tb1_J0059"
        SQLtxt += ",tb1.J0061 as tb1_J0061"
        SQLtxt += ",tb1.J0062 as tb1_J0062"
        SQLtxt += ",tb1.J0063 as tb1_J0063"
        ' J0071 through J0123 are the 38 amounts of record 2.
        SQLtxt += ",tb1.J0071 as tb1_J0071"
        SQLtxt += ",tb1.J0072 as tb1_J0072"
        SQLtxt += ",tb1.J0073 as tb1_J0073"
        SQLtxt += ",tb1.J0075 as tb1_J0075"
        SQLtxt += ",tb1.J0076 as tb1_J0076"
        SQLtxt += ",tb1.J0078 as tb1_J0078"
        SQLtxt += ",tb1.J0079 as tb1_J0079"
        SQLtxt += ",tb1.J0081 as tb1_J0081"
        SQLtxt += ",tb1.J0082 as tb1_J0082"
        SQLtxt += ",tb1.J0083 as tb1_J0083"
        SQLtxt += ",tb1.J0085 as tb1_J0085"
        SQLtxt += ",tb1.J0086 as tb1_J0086"
        SQLtxt += ",tb1.J0088 as tb1_J0088"
        SQLtxt += ",tb1.J0089 as tb1_J0089"
        SQLtxt += ",tb1.J0091 as tb1_J0091"
        SQLtxt += ",tb1.J0092 as tb1_J0092"
        SQLtxt += ",tb1.J0093 as tb1_J0093"
        SQLtxt += ",tb1.J0095 as tb1_J0095"
        SQLtxt += ",tb1.J0096 as tb1_J0096"
        SQLtxt += ",tb1.J0098 as tb1_J0098"
        SQLtxt += ",tb1.J0099 as tb1_J0099"
        SQLtxt += ",tb1.J0101 as tb1_J0101"
        SQLtxt += ",tb1.J0102 as tb1_J0102"
        SQLtxt += ",tb1.J0103 as tb1_J0103"
        SQLtxt += ",tb1.J0105 as tb1_J0105"
        SQLtxt += ",tb1.J0106 as tb1_J0106"
        SQLtxt += ",tb1.J0108 as tb1_J0108"
        SQLtxt += ",tb1.J0109 as tb1_J0109"
        SQLtxt += ",tb1.J0111 as tb1_J0111"
        SQLtxt += ",tb1.J0112 as tb1_J0112"
        SQLtxt += ",tb1.J0113 as tb1_J0113"
        SQLtxt += ",tb1.J0115 as tb1_J0115"
        SQLtxt += ",tb1.J0116 as tb1_J0116"
        SQLtxt += ",tb1.J0118 as tb1_J0118"
        SQLtxt += ",tb1.J0119 as tb1_J0119"
        SQLtxt += ",tb1.J0121 as tb1_J0121"
        SQLtxt += ",tb1.J0122 as tb1_J0122"
        SQLtxt += ",tb1.J0123 as tb1_J0123"
        ' J0131 through J0193 are the 39 fields of record 3, and J0193 is the only one of them
        ' that gets scaled before it is written.
        SQLtxt += ",tb1.J0131 as tb1_J0131"
        SQLtxt += ",tb1.J0132 as tb1_J0132"
        SQLtxt += ",tb1.J0133 as tb1_J0133"
        SQLtxt += ",tb1.J0135 as tb1_J0135"
        SQLtxt += ",tb1.J0136 as tb1_J0136"
        SQLtxt += ",tb1.J0137 as tb1_J0137"
        SQLtxt += ",tb1.J0138 as tb1_J0138"
        SQLtxt += ",tb1.J0139 as tb1_J0139"
        SQLtxt += ",tb1.J0141 as tb1_J0141"
        SQLtxt += ",tb1.J0142 as tb1_J0142"
        SQLtxt += ",tb1.J0143 as tb1_J0143"
        SQLtxt += ",tb1.J0145 as tb1_J0145"
        SQLtxt += ",tb1.J0146 as tb1_J0146"
        SQLtxt += ",tb1.J0147 as tb1_J0147"
        SQLtxt += ",tb1.J0148 as tb1_J0148"
        SQLtxt += ",tb1.J0149 as tb1_J0149"
        SQLtxt += ",tb1.J0151 as tb1_J0151"
        SQLtxt += ",tb1.J0152 as tb1_J0152"
        SQLtxt += ",tb1.J0161 as tb1_J0161"
        SQLtxt += ",tb1.J0162 as tb1_J0162"
        SQLtxt += ",tb1.J0163 as tb1_J0163"
        SQLtxt += ",tb1.J0165 as tb1_J0165"
        SQLtxt += ",tb1.J0166 as tb1_J0166"
        SQLtxt += ",tb1.J0167 as tb1_J0167"
        SQLtxt += ",tb1.J0168 as tb1_J0168"
        SQLtxt += ",tb1.J0169 as tb1_J0169"
        SQLtxt += ",tb1.J0171 as tb1_J0171"
        SQLtxt += ",tb1.J0172 as tb1_J0172"
        SQLtxt += ",tb1.J0173 as tb1_J0173"
        SQLtxt += ",tb1.J0175 as tb1_J0175"
        SQLtxt += ",tb1.J0176 as tb1_J0176"
        SQLtxt += ",tb1.J0177 as tb1_J0177"
        SQLtxt += ",tb1.J0178 as tb1_J0178"
        SQLtxt += ",tb1.J0179 as tb1_J0179"
        SQLtxt += ",tb1.J0181 as tb1_J0181"
        SQLtxt += ",tb1.J0182 as tb1_J0182"
        SQLtxt += ",tb1.J0191 as tb1_J0191"
        SQLtxt += ",tb1.J0192 as tb1_J0192"
        SQLtxt += ",tb1.J0193 as tb1_J0193"
        ' The correlated subqueries in the WHERE clause refer to tb1.TCD and tb1.HCD, so the table
        ' has to keep this alias.
        SQLtxt += " from JISY0812 as tb1 "
        ' An empty insurer number exports every insurer of the prefecture; otherwise only that
        ' one insurer is exported. Both branches must keep the same remaining conditions.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Only the digits of the prefecture number reach the SQL, so "13a" is matched as
            ' 13, and the years are quoted with their single quotes doubled. A row is kept
            ' only when the insurer exists in the insurer master for the same prefecture and
            ' its report master J_FPD equals 1. A missing report row yields NULL, which drops
            ' the row. Insurer numbers 901–914 are excluded.
            SQLtxt += " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and " _
                    & "'" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and " _
                    & "  tb1.TCD=" & New String(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString().Where(AddressOf Char.IsDigit).ToArray()) & " " _
                    & "and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and " _
                    & "  HCD=tb1.HCD)=1 and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same conditions as above, plus the insurer number reduced to its digits.
            SQLtxt += " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and " _
                   & "'" & Replace(g終了年度, "'", "''") & "' " _
                   & "  and " _
                   & "  tb1.TCD=" & New String(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString().Where(AddressOf Char.IsDigit).ToArray()) & " " _
                   & "  and " _
                   & "  tb1.HCD=" & New String(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString().Where(AddressOf Char.IsDigit).ToArray()) & " " _
                   & "and " _
                   & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                   & " and " _
                   & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and " _
                   & "  HCD=tb1.HCD)=1 and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Rows come out by prefecture and then insurer, so the three records of each row stay
        ' together. When the range spans several years, the years of one insurer follow no set
        ' order.
        SQLtxt += " ORDER BY " _
               & "TCD ASC , HCD ASC "

        ' A caller never receives False, because every failure is rethrown from the Catch. The
        ' function either returns True or throws.
        DJOY07021 = False
        ' FP starts as Nothing so that the Finally block can tell whether the writer was ever
        ' created, for instance when opening gPATH fails.
        Dim FP As System.IO.StreamWriter = Nothing
        ' Opening, querying, formatting and writing all sit inside one Try, so a failure at any of
        ' these steps reaches the same Catch and the same cleanup in Finally.
        Try
            '①ファイルOpen　ファイルOpen
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is reset here because the Finally block bases both the deletion and the
            ' JISCNT total on it.
            OUTCNT = 0
            ' The file is created or truncated before the query runs, so an existing file at
            ' gPATH is overwritten even when nothing matches. The Finally block then deletes
            ' it.
            FP = New System.IO.StreamWriter(gPATH, False, enc)
            ' The query runs only after the output file is open. The cast requires ExecuteSql2 to
            ' return an OdbcDataReader, and otherwise it throws InvalidCastException into the
            ' Catch. The reader is forward-only, so each row's columns are read before the next
            ' Read.
            tb1 = CType(dbj.ExecuteSql2(SQLtxt), OdbcDataReader)
            ' With no rows nothing is written and OUTCNT stays 0, so the Finally block deletes
            ' the empty file.
            If tb1.HasRows = True Then
                ' The loop reads until Read returns False.
                Do Until tb1.Read <> True
                    ' The initializer already converts the column value to DateTime implicitly. A
                    ' value that cannot become a date therefore fails here, before the Date.Parse
                    ' below reassigns the variable.
                    Dim wNENDO As DateTime = tb1("tb1_NENDO")
                    ' wNENDO2 keeps the two-digit year that starts records 2 and 3.
                    Dim wNENDO2 As String
                    ' The year column must parse as a date. Only the last two digits of its
                    ' year are written, e.g. 2012 gives "12".
                    wNENDO = Date.Parse(tb1("tb1_NENDO"))
                    ' The "yy" format pads with a zero, so a year of 2005 gives "05".
                    wNENDO2 = wNENDO.ToString("yy")
                    ' wTCD keeps the two-character prefecture code for records 2 and 3.
                    Dim wTCD As String
                    ' Val turns the prefecture code into a number and "00" pads it: 1 becomes
                    ' "01", and a non-numeric value becomes "00".
                    wTCD = Val(tb1("tb1_TCD")).ToString("00")
                    ' Refer's result is handled as text: it is compared with "0" and with ""
                    ' below.
                    Dim wOLDHCD As String
                    ' The condition joins HCD and TCD as unquoted values. It finds the same master
                    ' entry whose presence the EXISTS condition of the query already required.
                    wOLDHCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & tb1("tb1_HCD") & " and TCD=" & tb1("tb1_TCD"))
                    ' Only the exact text "0" is cleared. Any other stored text, such as "00",
                    ' stays as the old number and is padded to "000" further down.
                    If wOLDHCD = "0" Then '旧保険者番号が0の場合、新保険者番号に置換 
                        wOLDHCD = ""
                    End If
                    ' The output carries the old insurer number when one is recorded. The
                    ' master lookups and the base-rate range below still use the row's current
                    ' HCD.
                    Dim wHCD As String
                    ' An empty result, whether from the lookup or from the clearing just above,
                    ' means the row's own HCD goes into the output.
                    If wOLDHCD = "" Then
                        ' The column value is converted to String implicitly. The padding below
                        ' accepts it because Val reads the leading digits.
                        wHCD = tb1("tb1_HCD")
                    Else
                        ' When an old number exists it replaces the current one only in the
                        ' written header.
                        wHCD = wOLDHCD
                    End If
                    ' The number is padded to three digits, so 5 becomes "005". A number above
                    ' 999 widens the field.
                    wHCD = Val(wHCD).ToString("000")
                    ' The date comes from the local clock. A run that crosses midnight can stamp
                    ' rows with two different dates.
                    Dim wSAKUSEIDATE As String
                    ' The creation date is taken in yyMMdd form, afresh for each row.
                    wSAKUSEIDATE = Date.Today.ToString("yyMMdd")
                    ' wDIV serves records 2 and 3. Record 1 repeats the same lookup, so each row
                    ' queries DIV twice.
                    Dim wDIV As String
                    ' DIV is written as one digit, and a value of 10 or more widens the
                    ' header.
                    wDIV = Val(Refer2("保険者マスタ", "DIV", "HCD=" & tb1("tb1_HCD") & " and TCD=" & tb1("tb1_TCD"))).ToString("0")


                    ' wKIHON is Decimal, so the scaled rate keeps its digits until it is
                    ' formatted. The integer format then drops any digits beyond the eighth
                    ' decimal place.
                    Dim wKIHON As Decimal
                    ' The base-rate category follows the current HCD: 1–299 uses category 09,
                    ' 300–887 uses category 13, and any other number writes a rate of zero.
                    ' Under Option Strict Off the column value is compared as a number.
                    If tb1("tb1_HCD") >= 1 And tb1("tb1_HCD") <= 299 Then
                        ' The base rate keeps eight decimal places by being scaled by
                        ' 100,000,000 before it is written as an integer field. Example: a
                        ' rate of 0.12345678 becomes 12345678 and is written as
                        ' "0000012345678".
                        wKIHON = Refer2("基礎率", "率", "年度='" & tb1("tb1_NENDO") & "' AND " _
                                & "区分コード" & "=" & "09") * 100000000
                    Else
                        ' This branch is reached when HCD is below 1 or above 299. Example: HCD
                        ' 350 fails the first test because 350 > 299, then passes here with 300 ≤
                        ' 350 ≤ 887.
                        If tb1("tb1_HCD") >= 300 And tb1("tb1_HCD") <= 887 Then
                            ' This is the same lookup as for category 09, on the same year text
                            ' taken from the row. Only the category code differs.
                            wKIHON = Refer2("基礎率", "率", "年度='" & tb1("tb1_NENDO") & "' AND " _
                                   & "区分コード" & "=" & "13") * 100000000
                        Else
                            ' No base-rate row is read for these insurers. Record 1 then starts
                            ' its data area with "0000000000000".
                            wKIHON = 0
                        End If
                    End If

                    ' The rate travels as text. When record 1 is built it is turned back into
                    ' numbers by CDbl for the sign test and by Decimal.Parse for the digits.
                    Dim wKOUIKIHON As String
                    ' The Decimal is converted to its string form implicitly, in the current
                    ' culture, and Decimal.Parse reads it back the same way.
                    wKOUIKIHON = wKIHON


                    'レコード１： 
                    OUTtxt = ""
                    ' Record 1 rebuilds its header from the row by the same rules as wNENDO2,
                    ' wTCD, wHCD and wDIV, and takes wSAKUSEIDATE. Records 2 and 3 reuse those
                    ' variables.
                    OUTtxt += Date.Parse(tb1("tb1_NENDO")).ToString("yy")
                    ' This produces the same two characters as wTCD, e.g. a stored 7 gives "07".
                    OUTtxt += Val(tb1("tb1_TCD")).ToString("00")
                    ' wHCD is already padded, so this step returns the same text, e.g. "005" is
                    ' read by Val as 5 and written again as "005".
                    OUTtxt += Val(wHCD).ToString("000")
                    ' The record number comes next. Records 01, 02 and 03 of one row are
                    ' always written in this order.
                    OUTtxt += "01"
                    ' The six-character date fills header positions 10 to 15 in every record.
                    OUTtxt += wSAKUSEIDATE
                    ' This is a fresh Refer2 call on the current HCD and TCD, with the same
                    ' one-digit format used for wDIV.
                    OUTtxt += Val(Refer2("保険者マスタ", "DIV", "HCD=" & tb1("tb1_HCD") & " and TCD=" & tb1("tb1_TCD"))).ToString("0")

                    ' The header takes 16 characters: year 2, prefecture 2, insurer 3, record
                    ' number 2, date 6 and DIV 1. These 84 blanks make the data area start at
                    ' column 101 in all three records.
                    OUTtxt += Space(84)
                    ' Every amount field is 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value padded to 12
                    ' digits. Example: 1234 gives "0000000001234" and -56 gives
                    ' "-000000000056". No decimal places are written, and a magnitude of 10^12
                    ' or more widens the field and shifts every later field.
                    OUTtxt += If(CDbl(wKOUIKIHON) >= 0, "0" & System.Math.Abs(Decimal.Parse(wKOUIKIHON)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(wKOUIKIHON)).ToString("000000000000"))
                    ' Abs is applied after parsing, so the minus sign written by the false branch
                    ' is never doubled by the value's own sign. J0011 occupies columns 114 to 126
                    ' of record 1.
                    OUTtxt += If(tb1("tb1_J0011") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0011"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0011"))).ToString("000000000000"))
                    ' Decimal.Parse receives the column value converted implicitly to text, so the
                    ' stored value must read as a number in the current culture. A fractional
                    ' amount is written without its fraction.
                    OUTtxt += If(tb1("tb1_J0012") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0012"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0012"))).ToString("000000000000"))
                    ' Each field adds exactly 13 characters as long as its magnitude stays below
                    ' 10^12, which keeps every later field at a fixed offset.
                    OUTtxt += If(tb1("tb1_J0013") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0013"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0013"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0015") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0015"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0015"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0016") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0016"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0016"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0017") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0017"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0017"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0018") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0018"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0018"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0019") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0019"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0019"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0021") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0021"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0021"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0022") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0022"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0022"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0023") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0023"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0023"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0025") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0025"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0025"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0026") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0026"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0026"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0027") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0027"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0027"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0028") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0028"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0028"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0029") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0029"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0029"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0031") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0031"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0031"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0032") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0032"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0032"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0033") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0033"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0033"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0035") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0035"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0035"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0036") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0036"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0036"))).ToString("000000000000"))
                    ' As a check on the offsets, this is field 23 of record 1 (counting the base
                    ' rate as field 1) and occupies columns 387 to 399.
                    OUTtxt += If(tb1("tb1_J0037") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0037"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0037"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0038") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0038"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0038"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0039") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0039"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0039"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0041") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0041"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0041"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0042") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0042"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0042"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0043") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0043"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0043"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0045") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0045"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0045"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0046") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0046"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0046"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0047") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0047"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0047"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0048") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0048"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0048"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0049") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0049"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0049"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0051") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0051"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0051"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0052") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0052"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0052"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0053") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0053"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0053"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0055") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0055"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0055"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0056") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0056"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0056"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0057") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0057"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0057"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0058") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0058"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0058"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0059") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0059"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0059"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0061") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0061"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0061"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0062") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0062"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0062"))).ToString("000000000000"))
                    ' J0063 is the last field of record 1 and occupies columns 660 to 672. The
                    ' blanks that follow fill columns 673 to 1024.
                    OUTtxt += If(tb1("tb1_J0063") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0063"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0063"))).ToString("000000000000"))

                    ' Record 1 holds the base rate plus 43 amounts, which is 44 fields of 13
                    ' characters. That gives 100 + 572 + 352 blanks = 1024 characters before
                    ' the line break.
                    OUTtxt += Space(352)
                    ' vbNewLine is CR LF, so each record takes 1026 bytes in the file.
                    OUTtxt += vbNewLine

                    'レコード２： 
                    OUTtxt += wNENDO2
                    ' Record 2's header must carry the same year, prefecture, insurer, date and
                    ' DIV as record 1, so that the three lines of one row can be matched.
                    OUTtxt += wTCD
                    ' This is the padded value, old insurer number included, which is the same
                    ' text record 1 wrote.
                    OUTtxt += wHCD
                    ' The record number goes in header positions 8 and 9, between the insurer and
                    ' the date.
                    OUTtxt += "02"
                    OUTtxt += wSAKUSEIDATE
                    ' One digit is written here, as long as DIV stays below 10.
                    OUTtxt += wDIV
                    ' With the 16-character header, these blanks end the header area at column
                    ' 100.
                    OUTtxt += Space(84)
                    ' J0071 is the first amount of record 2 and occupies columns 101 to 113.
                    ' Record 2 has no base-rate field.
                    OUTtxt += If(tb1("tb1_J0071") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0071"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0071"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0072") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0072"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0072"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0073") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0073"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0073"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0075") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0075"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0075"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0076") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0076"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0076"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0078") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0078"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0078"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0079") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0079"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0079"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0081") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0081"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0081"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0082") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0082"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0082"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0083") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0083"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0083"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0085") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0085"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0085"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0086") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0086"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0086"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0088") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0088"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0088"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0089") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0089"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0089"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0091") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0091"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0091"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0092") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0092"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0092"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0093") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0093"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0093"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0095") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0095"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0095"))).ToString("000000000000"))
                    ' This is field 19 of record 2, occupying columns 335 to 347.
                    OUTtxt += If(tb1("tb1_J0096") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0096"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0096"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0098") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0098"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0098"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0099") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0099"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0099"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0101") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0101"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0101"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0102") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0102"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0102"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0103") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0103"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0103"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0105") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0105"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0105"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0106") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0106"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0106"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0108") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0108"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0108"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0109") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0109"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0109"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0111") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0111"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0111"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0112") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0112"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0112"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0113") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0113"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0113"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0115") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0115"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0115"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0116") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0116"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0116"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0118") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0118"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0118"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0119") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0119"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0119"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0121") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0121"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0121"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0122") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0122"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0122"))).ToString("000000000000"))
                    ' J0123 closes record 2 at columns 582 to 594. The padding that follows fills
                    ' 595 to 1024.
                    OUTtxt += If(tb1("tb1_J0123") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0123"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0123"))).ToString("000000000000"))
                    ' Record 2 holds 38 amounts: 100 + 494 + 430 blanks = 1024 characters.
                    OUTtxt += Space(430)
                    ' The CR LF ends record 2, so record 3 starts on its own line.
                    OUTtxt += vbNewLine

                    'レコード３： 
                    OUTtxt += wNENDO2
                    ' Record 3 repeats the header values of record 2, apart from its record
                    ' number.
                    OUTtxt += wTCD
                    OUTtxt += wHCD
                    ' "03" marks the third line of the row.
                    OUTtxt += "03"
                    OUTtxt += wSAKUSEIDATE
                    OUTtxt += wDIV
                    ' The same 84 blanks place record 3's data at column 101.
                    OUTtxt += Space(84)
                    ' J0131 occupies columns 101 to 113 of record 3.
                    OUTtxt += If(tb1("tb1_J0131") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0131"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0131"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0132") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0132"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0132"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0133") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0133"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0133"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0135") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0135"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0135"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0136") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0136"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0136"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0137") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0137"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0137"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0138") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0138"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0138"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0139") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0139"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0139"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0141") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0141"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0141"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0142") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0142"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0142"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0143") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0143"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0143"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0145") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0145"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0145"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0146") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0146"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0146"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0147") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0147"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0147"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0148") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0148"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0148"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0149") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0149"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0149"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0151") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0151"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0151"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0152") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0152"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0152"))).ToString("000000000000"))
                    ' This is field 19 of record 3, occupying columns 335 to 347.
                    OUTtxt += If(tb1("tb1_J0161") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0161"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0161"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0162") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0162"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0162"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0163") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0163"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0163"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0165") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0165"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0165"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0166") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0166"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0166"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0167") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0167"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0167"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0168") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0168"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0168"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0169") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0169"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0169"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0171") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0171"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0171"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0172") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0172"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0172"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0173") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0173"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0173"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0175") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0175"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0175"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0176") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0176"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0176"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0177") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0177"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0177"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0178") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0178"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0178"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0179") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0179"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0179"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0181") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0181"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0181"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0182") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0182"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0182"))).ToString("000000000000"))
                    OUTtxt += If(tb1("tb1_J0191") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0191"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0191"))).ToString("000000000000"))
                    ' J0192 occupies columns 582 to 594. The scaled J0193 follows at 595 to 607.
                    OUTtxt += If(tb1("tb1_J0192") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0192"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0192"))).ToString("000000000000"))
                    ' J0193 is scaled by 100,000,000 like the base rate, so eight decimal
                    ' places survive the integer format. Scaling by a positive factor leaves
                    ' the sign test unchanged. Example: 0.5 is written as "0000050000000".
                    OUTtxt += If(tb1("tb1_J0193") >= 0, "0" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(tb1("tb1_J0193") * 100000000)).ToString("000000000000"))
                    ' Record 3 holds 39 amounts: 100 + 507 + 417 blanks = 1024 characters.
                    ' Adding or removing a field in any record means changing its padding to
                    ' keep this length.
                    OUTtxt += Space(417)
                    ' Record 3 also ends with CR LF, so the file ends with a line break after its
                    ' last row.
                    OUTtxt += vbNewLine

                    ' All three lines of one row go out in a single Write, and OUTCNT counts
                    ' rows, not lines.
                    FP.Write(OUTtxt)
                    ' The count goes up only after Write has returned. A row whose formatting or
                    ' Write throws is not counted, though rows counted earlier may still be
                    ' buffered rather than on disk.
                    OUTCNT += 1
                Loop

            End If
            ' Closing flushes the buffered text to disk. This point is reached only when no
            ' exception occurred.
            FP.Close()
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept
            ' as the inner exception.
            Throw New Exception("DJOY07021 " & ex.Message, ex)
        Finally
            ' After the Close on the normal path, this Dispose has no further effect. On the
            ' failure path it is the only release, and it flushes whatever text the writer still
            ' buffers.
            If FP IsNot Nothing Then FP.Dispose()
            ' This runs on success and on failure. When no row was written the file is
            ' removed. Otherwise the number of rows written (not lines) is added to JISCNT,
            ' including rows written before an error.
            If OUTCNT = 0 And File.Exists(gPATH) Then
                ' The writer is released on the line above first, so the file is no longer held
                ' open when it is deleted. Deletion happens whether the run ended normally or with
                ' an exception.
                File.Delete(gPATH)
            Else
                ' This branch also runs when OUTCNT is 0 and no file exists, for example when
                ' opening gPATH failed. Adding 0 then leaves JISCNT unchanged.
                JISCNT += OUTCNT
            End If
            'Close
            If tb1 Is Nothing Then
            Else
                ' The reader is released on every path whenever the query returned one.
                tb1.Dispose()
            End If
        End Try
        ' This line is reached only when the Try completed, because the Catch always throws.
        ' Assigning to the function name sets the result that End Function returns.
        DJOY07021 = True
    End Function
End Class
