' Exports national health insurance claim figures into a fixed-width Shift-JIS text file at gPATH,
' covering a range of years, one prefecture and optionally one insurer. DJOY07022 builds a SELECT
' over JISY0812A and runs it through dbj.ExecuteSql2. For each returned row it writes three
' CRLF-terminated records of 1024 characters, typed 01, 02 and 03, which share one header layout
' and carry the row's J columns as 13-character signed numbers. Per-row lookups through Refer and
' Refer2 supply the replacement insurer number, the type code and a rate from 基礎率. The shared
' counters OUTCNT and JISCNT track rows written, and the output file is deleted again when this
' call wrote no row.
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.StreamWriter
Imports System.Text
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30
    '国保請求
    Public Function DJOY07022(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' WW is declared outside the Try block so the Finally block can dispose it. It stays
        ' Nothing if the call to ExecuteSql2 fails before returning a reader.
        Dim WW As OdbcDataReader = Nothing
        Dim strsql As String = ""
        ' strdata collects the text of one row's three records. It is cleared at the start of each
        ' row and written once the third record is complete.
        Dim strdata As String = ""


        ' Each selected column gets a tb1_ prefixed alias, and the read loop fetches every value
        ' by that alias. Renaming or dropping a column here therefore requires the matching
        ' WW(...) lookup to change too. The groups J0011 to J0063, J0071 to J0123 and J0131 to
        ' J0193 feed records 01, 02 and 03 in that order.
        strsql = "select "
        strsql = strsql & " tb1.NENDO as tb1_NENDO"
        strsql = strsql & ",tb1.TCD as tb1_TCD"
        strsql = strsql & ",tb1.HCD as tb1_HCD"
        strsql = strsql & ",tb1.NENDO  as tb1_NENDO "
        strsql = strsql & ",tb1.J0011 as tb1_J0011"
        strsql = strsql & ",tb1.J0012 as tb1_J0012"
        strsql = strsql & ",tb1.J0013 as tb1_J0013"
        strsql = strsql & ",tb1.J0015 as tb1_J0015"
        strsql = strsql & ",tb1.J0016 as tb1_J0016"
        strsql = strsql & ",tb1.J0017 as tb1_J0017"
        strsql = strsql & ",tb1.J0018 as tb1_J0018"
        strsql = strsql & ",tb1.J0019 as tb1_J0019"
        strsql = strsql & ",tb1.J0021 as tb1_J0021"
        strsql = strsql & ",tb1.J0022 as tb1_J0022"
        strsql = strsql & ",tb1.J0023 as tb1_J0023"
        strsql = strsql & ",tb1.J0025 as tb1_J0025"
        strsql = strsql & ",tb1.J0026 as tb1_J0026"
        strsql = strsql & ",tb1.J0027 as tb1_J0027"
        strsql = strsql & ",tb1.J0028 as tb1_J0028"
        strsql = strsql & ",tb1.J0029 as tb1_J0029"
        strsql = strsql & ",tb1.J0031 as tb1_J0031"
        strsql = strsql & ",tb1.J0032 as tb1_J0032"
        strsql = strsql & ",tb1.J0033 as tb1_J0033"
        strsql = strsql & ",tb1.J0035 as tb1_J0035"
        strsql = strsql & ",tb1.J0036 as tb1_J0036"
        strsql = strsql & ",tb1.J0037 as tb1_J0037"
        strsql = strsql & ",tb1.J0038 as tb1_J0038"
        strsql = strsql & ",tb1.J0039 as tb1_J0039"
        strsql = strsql & ",tb1.J0041 as tb1_J0041"
        strsql = strsql & ",tb1.J0042 as tb1_J0042"
        strsql = strsql & ",tb1.J0043 as tb1_J0043"
        strsql = strsql & ",tb1.J0045 as tb1_J0045"
        strsql = strsql & ",tb1.J0046 as tb1_J0046"
        strsql = strsql & ",tb1.J0047 as tb1_J0047"
        strsql = strsql & ",tb1.J0048 as tb1_J0048"
        strsql = strsql & ",tb1.J0049 as tb1_J0049"
        strsql = strsql & ",tb1.J0051 as tb1_J0051"
        strsql = strsql & ",tb1.J0052 as tb1_J0052"
        strsql = strsql & ",tb1.J0053 as tb1_J0053"
        strsql = strsql & ",tb1.J0055 as tb1_J0055"
        strsql = strsql & ",tb1.J0056 as tb1_J0056"
        strsql = strsql & ",tb1.J0057 as tb1_J0057"
        strsql = strsql & ",tb1.J0058 as tb1_J0058"
        strsql = strsql & ",tb1.J0059 as tb1_J0059"
        strsql = strsql & ",tb1.J0061 as tb1_J0061"
        strsql = strsql & ",tb1.J0062 as tb1_J0062"
        strsql = strsql & ",tb1.J0063 as tb1_J0063"
        strsql = strsql & ",tb1.J0071 as tb1_J0071"
        strsql = strsql & ",tb1.J0072 as tb1_J0072"
        strsql = strsql & ",tb1.J0073 as tb1_J0073"
        strsql = strsql & ",tb1.J0075 as tb1_J0075"
        strsql = strsql & ",tb1.J0076 as tb1_J0076"
        strsql = strsql & ",tb1.J0078 as tb1_J0078"
        strsql = strsql & ",tb1.J0079 as tb1_J0079"
        strsql = strsql & ",tb1.J0081 as tb1_J0081"
        strsql = strsql & ",tb1.J0082 as tb1_J0082"
        strsql = strsql & ",tb1.J0083 as tb1_J0083"
        strsql = strsql & ",tb1.J0085 as tb1_J0085"
        strsql = strsql & ",tb1.J0086 as tb1_J0086"
        strsql = strsql & ",tb1.J0088 as tb1_J0088"
        strsql = strsql & ",tb1.J0089 as tb1_J0089"
        strsql = strsql & ",tb1.J0091 as tb1_J0091"
        strsql = strsql & ",tb1.J0092 as tb1_J0092"
        strsql = strsql & ",tb1.J0093 as tb1_J0093"
        strsql = strsql & ",tb1.J0095 as tb1_J0095"
        strsql = strsql & ",tb1.J0096 as tb1_J0096"
        strsql = strsql & ",tb1.J0098 as tb1_J0098"
        strsql = strsql & ",tb1.J0099 as tb1_J0099"
        strsql = strsql & ",tb1.J0101 as tb1_J0101"
        strsql = strsql & ",tb1.J0102 as tb1_J0102"
        strsql = strsql & ",tb1.J0103 as tb1_J0103"
        strsql = strsql & ",tb1.J0105 as tb1_J0105"
        strsql = strsql & ",tb1.J0106 as tb1_J0106"
        strsql = strsql & ",tb1.J0108 as tb1_J0108"
        strsql = strsql & ",tb1.J0109 as tb1_J0109"
        strsql = strsql & ",tb1.J0111 as tb1_J0111"
        strsql = strsql & ",tb1.J0112 as tb1_J0112"
        strsql = strsql & ",tb1.J0113 as tb1_J0113"
        strsql = strsql & ",tb1.J0115 as tb1_J0115"
        strsql = strsql & ",tb1.J0116 as tb1_J0116"
        strsql = strsql & ",tb1.J0118 as tb1_J0118"
        strsql = strsql & ",tb1.J0119 as tb1_J0119"
        strsql = strsql & ",tb1.J0121 as tb1_J0121"
        strsql = strsql & ",tb1.J0122 as tb1_J0122"
        strsql = strsql & ",tb1.J0123 as tb1_J0123"
        strsql = strsql & ",tb1.J0131 as tb1_J0131"
        strsql = strsql & ",tb1.J0132 as tb1_J0132"
        strsql = strsql & ",tb1.J0133 as tb1_J0133"
        strsql = strsql & ",tb1.J0135 as tb1_J0135"
        strsql = strsql & ",tb1.J0136 as tb1_J0136"
        strsql = strsql & ",tb1.J0137 as tb1_J0137"
        strsql = strsql & ",tb1.J0138 as tb1_J0138"
        strsql = strsql & ",tb1.J0139 as tb1_J0139"
        strsql = strsql & ",tb1.J0141 as tb1_J0141"
        strsql = strsql & ",tb1.J0142 as tb1_J0142"
        strsql = strsql & ",tb1.J0143 as tb1_J0143"
        strsql = strsql & ",tb1.J0145 as tb1_J0145"
        strsql = strsql & ",tb1.J0146 as tb1_J0146"
        strsql = strsql & ",tb1.J0147 as tb1_J0147"
        strsql = strsql & ",tb1.J0148 as tb1_J0148"
        strsql = strsql & ",tb1.J0149 as tb1_J0149"
        strsql = strsql & ",tb1.J0151 as tb1_J0151"
        strsql = strsql & ",tb1.J0152 as tb1_J0152"
        strsql = strsql & ",tb1.J0161 as tb1_J0161"
        strsql = strsql & ",tb1.J0162 as tb1_J0162"
        strsql = strsql & ",tb1.J0163 as tb1_J0163"
        strsql = strsql & ",tb1.J0165 as tb1_J0165"
        strsql = strsql & ",tb1.J0166 as tb1_J0166"
        strsql = strsql & ",tb1.J0167 as tb1_J0167"
        strsql = strsql & ",tb1.J0168 as tb1_J0168"
        strsql = strsql & ",tb1.J0169 as tb1_J0169"
        strsql = strsql & ",tb1.J0171 as tb1_J0171"
        strsql = strsql & ",tb1.J0172 as tb1_J0172"
        strsql = strsql & ",tb1.J0173 as tb1_J0173"
        strsql = strsql & ",tb1.J0175 as tb1_J0175"
        strsql = strsql & ",tb1.J0176 as tb1_J0176"
        strsql = strsql & ",tb1.J0177 as tb1_J0177"
        strsql = strsql & ",tb1.J0178 as tb1_J0178"
        strsql = strsql & ",tb1.J0179 as tb1_J0179"
        strsql = strsql & ",tb1.J0181 as tb1_J0181"
        strsql = strsql & ",tb1.J0182 as tb1_J0182"
        strsql = strsql & ",tb1.J0191 as tb1_J0191"
        strsql = strsql & ",tb1.J0192 as tb1_J0192"
        strsql = strsql & ",tb1.J0193 as tb1_J0193"
        ' Every output column comes from JISY0812A alone. The master tables appear only inside
        ' EXISTS and scalar subqueries in the WHERE clause, so they filter rows but cannot add or
        ' duplicate them.
        strsql = strsql & " from JISY0812A as tb1 "
        ' With an empty insurer number the query covers every insurer of the prefecture, and the
        ' Else branch adds an HCD equality. Both branches repeat the same remaining conditions, so
        ' any change to the filter has to be made in both strings.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are compared as quoted strings with embedded single quotes doubled.
            ' The prefecture number passes through Val, so a non-numeric or empty argument becomes
            ' 0 instead of breaking the SQL. A row survives only if its insurer exists in 保険者マスタ
            ' for the same prefecture and the 報告マスタ J_FPD for that pair equals 1. With no matching
            ' 報告マスタ row the subquery yields NULL, the comparison is not true, and the row is
            ' dropped. HCD values 901 to 914 are excluded outright.
            strsql = strsql & " where " &
                 " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                 "  and " &
                 "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and " &
                 "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
                 " tb1.HCD" &
                 " and TCD=tb1.TCD)" &
                 "  and " &
                 "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                 "  and " &
                 "  HCD=tb1.HCD)=1" &
                 " and " &
                 " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filter as the branch above, plus tb1.HCD equal to Val of the insurer argument.
            ' For example, an argument of "025" is written into the SQL as 25, and a non-numeric
            ' argument as 0.
            strsql = strsql & " where " &
                 " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                 "  and " &
                 "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                 "  and " &
                 "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and " &
                 "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
                 " tb1.HCD" &
                 " and TCD=tb1.TCD)" &
                 "  and " &
                 "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                 "  and " &
                 "  HCD=tb1.HCD)=1" &
                 " and " &
                 " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If
        ' Sorting by prefecture and then insurer fixes the order of the three-record groups in the
        ' output file.
        strsql = strsql & " ORDER BY TCD ASC , HCD ASC "

        ' The result stays False until the last statement. That statement is reached only when no
        ' exception escaped the Try block, because the Catch block always rethrows.
        DJOY07022 = False
        ' The writer is declared outside Try so the Finally block can release it before deciding
        ' whether to delete the file.
        Dim objStreamWriter As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift-JIS. Everything written below is digits, signs, spaces or
            ' CRLF, so each character takes one byte and a 1024-character record occupies 1024
            ' bytes plus the line break.
            Dim objEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932) '932	ANSI/OEM - 日本語 (シフト JIS)
            ' OUTCNT counts source rows written, not lines; each row adds three lines to the file.
            ' It is reset here so the Finally check reflects only this call.
            OUTCNT = 0
            ' Append is False, so an existing file at gPATH is overwritten. The file is created
            ' before the query runs, so even a run that finds no rows truncates the old file
            ' before the Finally block deletes it.
            objStreamWriter = New System.IO.StreamWriter(gPATH, False, objEncoding)

            ' The assembled SQL text goes to dbj.ExecuteSql2, and the returned reader is read
            ' forward exactly once by the loop below.
            WW = dbj.ExecuteSql2(strsql)

            ' With no rows the loop is skipped and the empty file is closed. The Finally block
            ' then removes it because OUTCNT is still 0.
            If WW.HasRows Then
                ' Each pass builds all three records for one row in strdata and writes them with a
                ' single Write call. A failure while formatting any field of a row therefore
                ' writes nothing of that row.
                While WW.Read
                    Dim ctmp0 As Date = WW("tb1_NENDO")
                    ' ctmp1 is the two-digit year of NENDO, parsed from its string form. It
                    ' becomes the first two header characters of records 02 and 03.
                    Dim ctmp1 As String = Date.Parse(CStr(WW("tb1_NENDO"))).ToString("yy")
                    ' Val followed by the "00" format pads the prefecture number to two digits: 1
                    ' becomes "01" and 13 stays "13".
                    Dim strHEADHIHNO As String = Val(WW("tb1_TCD")).ToString("00")  '都道府県番号
                    Dim strOLDHCD As String
                    ' The lookup filter concatenates the row's HCD and TCD without quotes, so both
                    ' are compared as numbers.
                    strOLDHCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & WW("tb1_HCD") & " and TCD=" & WW("tb1_TCD"))
                    If strOLDHCD = "0" Then strOLDHCD = ""
                    ' A nonzero OLDHCD replaces HCD in every record header. Both "0" and an empty
                    ' value mean the current HCD is used. The lookup filters on HCD and TCD. The
                    ' rate bands and the type code still use tb1_HCD.
                    Dim strHCD As String = If(strOLDHCD = "", WW("tb1_HCD"), strOLDHCD)
                    ' The header insurer field is always formatted to three digits. An HCD of 25
                    ' becomes "025", and an OLDHCD of 7 becomes "007" even when tb1_HCD is 125.
                    Dim strHEADHCD As String = Val(strHCD).ToString("000")
                    ' The processing date is today's date as yyMMdd. It is computed per row,
                    ' shared by all three records of that row, and is the only header part not
                    ' taken from the database.
                    Dim strHEADSHISETSU As String = Date.Today.ToString("yyMMdd")
                    ' The type code is Val of the DIV lookup formatted with "0". It occupies
                    ' exactly one character only while DIV is a single digit from 0 to 9. A wider
                    ' value would lengthen the header and shift every later field of the record.
                    Dim strHEADSHUBETSU As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & WW("tb1_HCD") & " and TCD=" & WW("tb1_TCD"))).ToString("0")


                    Dim decRATE1 As Decimal


                    ' tb1_HCD is compared as a number here. Values 1 to 299 select 区分コード 09, and
                    ' values 300 to 887 select 13, for the 基礎率 row of the row's year. Any other
                    ' HCD, such as 0 or 888, gets a rate of 0. The year is matched using the NENDO
                    ' value's string form in quotes.
                    If WW("tb1_HCD") >= 1 And WW("tb1_HCD") <= 299 Then
                        ' The rate is multiplied by 100000000 so eight decimal places become whole
                        ' digits. A rate of 0.12345678 becomes 12345678 and is written as
                        ' "0000012345678"; any digits past the eighth decimal are rounded away by
                        ' the field format.
                        decRATE1 = Refer2("基礎率", "率", "年度='" & WW("tb1_NENDO") & "'" & " AND " &
                                                                 "区分コード" & "=" & "09") * 100000000 + 0
                    ElseIf WW("tb1_HCD") >= 300 And WW("tb1_HCD") <= 887 Then
                        ' Example: an HCD of 500 falls in this band, so its rate field comes from
                        ' the 区分コード 13 row for that year, scaled the same way.
                        decRATE1 = Refer2("基礎率", "率", "年度='" & WW("tb1_NENDO") & "'" & " AND " &
                                                                 "区分コード" & "=" & "13") * 100000000 + 0
                    Else
                        ' Insurers outside both bands still get a rate field, written as a "0"
                        ' sign character followed by twelve zeros.
                        decRATE1 = 0

                    End If

                    ' The rate is turned into text here and parsed back by CDbl and Decimal.Parse
                    ' at the first data field. All three conversions use the current culture, so
                    ' the round trip keeps the value.
                    Dim strRCD5338 As String = CStr(decRATE1)

                    '１行目
                    strdata = ""
                    ' Record 1 builds its header from the row directly, except the date, which it
                    ' takes from strHEADSHISETSU, while records 2 and 3 use the variables above.
                    ' Any change to the header layout must be made in both places.
                    strdata = strdata & Date.Parse(CStr(WW("tb1_NENDO"))).ToString("yy")
                    strdata = strdata & Val(WW("tb1_TCD")).ToString("00")
                    ' Record 01 formats strHCD itself instead of reading strHEADHCD. Both apply
                    ' Val and the "000" format to the same string, so they give identical text.
                    strdata = strdata & Val(strHCD).ToString("000")
                    ' Table type 01, 02 or 03 tells the three records of a row apart. The header
                    ' is 16 characters: two-digit year, two-digit prefecture, three-digit insurer,
                    ' the two-character table type, the six-digit date and the one-digit type
                    ' code. The 84 spaces after it bring each record to 100 characters before the
                    ' data part.
                    strdata = strdata & "01"   '表区分
                    strdata = strdata & strHEADSHISETSU  '処理年月日
                    ' This repeats the lookup behind strHEADSHUBETSU with the same table, column
                    ' and filter. The record 01 type code therefore comes from the same query as
                    ' the one used in records 02 and 03.
                    strdata = strdata & Val(Refer2("保険者マスタ", "DIV", "HCD=" & WW("tb1_HCD") & " and TCD=" & WW("tb1_TCD"))).ToString("0") '種別コード
                    strdata = strdata & New String(" "c, 84) '予備
                    'データ部
                    strdata = strdata & If(CDbl(strRCD5338) >= 0, "0" & Math.Abs(Decimal.Parse(strRCD5338)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strRCD5338)).ToString("000000000000"))  '基礎率J5338
                    ' Each data field is 13 characters: "0" for a zero or positive value or "-"
                    ' for a negative one, then the absolute value padded to 12 digits with no
                    ' decimals. For example, 45 becomes "0000000000045" and -123 becomes
                    ' "-000000000123". A magnitude of 10^12 or more gives more than 12 digits and
                    ' lengthens the record, and any fractional part is rounded by the format.
                    strdata = strdata & If(WW("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0011"))).ToString("000000000000"))  '保給指J0011
                    strdata = strdata & If(WW("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0012"))).ToString("000000000000"))  '保請指J0012
                    strdata = strdata & If(WW("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0013"))).ToString("000000000000"))  '保多請指J0013
                    strdata = strdata & If(WW("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0015"))).ToString("000000000000"))  '入原指J0015
                    strdata = strdata & If(WW("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0016"))).ToString("000000000000"))  '入請指J0016
                    strdata = strdata & If(WW("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0017"))).ToString("000000000000"))  '入多請指J0017
                    strdata = strdata & If(WW("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0018"))).ToString("000000000000"))  '退原指J0018
                    strdata = strdata & If(WW("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0019"))).ToString("000000000000"))  '退請指J0019
                    strdata = strdata & If(WW("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0021"))).ToString("000000000000"))  '歯原指J0021
                    strdata = strdata & If(WW("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0022"))).ToString("000000000000"))  '歯請指J0022
                    strdata = strdata & If(WW("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0023"))).ToString("000000000000"))  '歯多請指J0023
                    strdata = strdata & If(WW("tb1_J0025") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0025"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0025"))).ToString("000000000000"))  '総額指J0025
                    strdata = strdata & If(WW("tb1_J0026") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0026"))).ToString("000000000000"))  '総請指J0026
                    strdata = strdata & If(WW("tb1_J0027") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0027"))).ToString("000000000000"))  '総多請指J0027
                    strdata = strdata & If(WW("tb1_J0028") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0028"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0028"))).ToString("000000000000"))  '後原指J0028
                    strdata = strdata & If(WW("tb1_J0029") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0029"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0029"))).ToString("000000000000"))  '後請指J0029
                    strdata = strdata & If(WW("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0031"))).ToString("000000000000"))  '療指J0031
                    strdata = strdata & If(WW("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0032"))).ToString("000000000000"))  '療請指J0032
                    strdata = strdata & If(WW("tb1_J0033") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0033"))).ToString("000000000000"))  '療割指J0033
                    strdata = strdata & If(WW("tb1_J0035") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0035"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0035"))).ToString("000000000000"))  '食指J0035
                    strdata = strdata & If(WW("tb1_J0036") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0036"))).ToString("000000000000"))  '食請指J0036
                    strdata = strdata & If(WW("tb1_J0037") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0037"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0037"))).ToString("000000000000"))  '居指J0037
                    strdata = strdata & If(WW("tb1_J0038") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0038"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0038"))).ToString("000000000000"))  '居請指J0038
                    strdata = strdata & If(WW("tb1_J0039") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0039"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0039"))).ToString("000000000000"))  '療訪指J0039
                    strdata = strdata & If(WW("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0041"))).ToString("000000000000"))  '療訪請指J0041
                    strdata = strdata & If(WW("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0042"))).ToString("000000000000"))  '訪総指J0042
                    strdata = strdata & If(WW("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0043"))).ToString("000000000000"))  '訪総請指J0043
                    strdata = strdata & If(WW("tb1_J0045") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0045"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0045"))).ToString("000000000000"))  '患輸指J0045
                    strdata = strdata & If(WW("tb1_J0046") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0046"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0046"))).ToString("000000000000"))  '輸医指J0046
                    strdata = strdata & If(WW("tb1_J0047") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0047"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0047"))).ToString("000000000000"))  '輸入指J0047
                    strdata = strdata & If(WW("tb1_J0048") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0048"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0048"))).ToString("000000000000"))  '輸請指J0048
                    strdata = strdata & If(WW("tb1_J0049") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0049"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0049"))).ToString("000000000000"))  '輸多請指J0049
                    strdata = strdata & If(WW("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0051"))).ToString("000000000000"))  '居療養指導指J0051
                    strdata = strdata & If(WW("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0052"))).ToString("000000000000"))  '居療養指導請指J0052
                    strdata = strdata & If(WW("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0053"))).ToString("000000000000"))  '命令指J0053
                    strdata = strdata & If(WW("tb1_J0055") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0055"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0055"))).ToString("000000000000"))  '命総指J0055
                    strdata = strdata & If(WW("tb1_J0056") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0056"))).ToString("000000000000"))  '命総請指J0056
                    strdata = strdata & If(WW("tb1_J0057") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0057"))).ToString("000000000000"))  '保険外併用指J0057
                    strdata = strdata & If(WW("tb1_J0058") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0058"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0058"))).ToString("000000000000"))  '保険外併用請指J0058
                    strdata = strdata & If(WW("tb1_J0059") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0059"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0059"))).ToString("000000000000"))  '照指J0059
                    strdata = strdata & If(WW("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0061"))).ToString("000000000000"))  '照総指J0061
                    strdata = strdata & If(WW("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0062"))).ToString("000000000000"))  '照総請指J0062
                    ' Record 01 carries 44 numeric fields, the rate plus 43 J columns, so its data
                    ' part is 44 × 13 = 572 characters.
                    strdata = strdata & If(WW("tb1_J0063") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0063"))).ToString("000000000000"))  '訪総再指J0063

                    ' These 352 spaces complete record 01 at 1024 characters: 100 for header and
                    ' filler, plus 572 for data, plus 352 here.
                    strdata = strdata & New String(" "c, 352) '予備
                    ' Each record ends with CRLF inside strdata, so the next record starts on its
                    ' own line when the buffer is written.
                    strdata = strdata & vbCrLf

                    '２行目
                    strdata = strdata & ctmp1
                    strdata = strdata & strHEADHIHNO
                    strdata = strdata & strHEADHCD
                    ' 02 marks the second record of the row. Its other header fields hold the same
                    ' values as record 01's.
                    strdata = strdata & "02"   '表区分
                    strdata = strdata & strHEADSHISETSU  '処理年月日
                    strdata = strdata & strHEADSHUBETSU '種別コード
                    strdata = strdata & New String(" "c, 84) '予備
                    'データ部
                    strdata = strdata & If(WW("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0071"))).ToString("000000000000"))  '精指J0071
                    strdata = strdata & If(WW("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0072"))).ToString("000000000000"))  '精請指J0072
                    strdata = strdata & If(WW("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0073"))).ToString("000000000000"))  '訪精指J0073
                    strdata = strdata & If(WW("tb1_J0075") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0075"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0075"))).ToString("000000000000"))  '訪精請指J0075
                    strdata = strdata & If(WW("tb1_J0076") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0076"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0076"))).ToString("000000000000"))  '訪総精指J0076
                    strdata = strdata & If(WW("tb1_J0078") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0078"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0078"))).ToString("000000000000"))  '訪総精請指J0078
                    strdata = strdata & If(WW("tb1_J0079") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0079"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0079"))).ToString("000000000000"))  '施処指J0079
                    strdata = strdata & If(WW("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0081"))).ToString("000000000000"))  '施処請指J0081
                    strdata = strdata & If(WW("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0082"))).ToString("000000000000"))  '施処退指J0082
                    strdata = strdata & If(WW("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0083"))).ToString("000000000000"))  '施処退請指J0083
                    strdata = strdata & If(WW("tb1_J0085") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0085"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0085"))).ToString("000000000000"))  '施処乳指J0085
                    strdata = strdata & If(WW("tb1_J0086") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0086"))).ToString("000000000000"))  '施処乳請指J0086
                    strdata = strdata & If(WW("tb1_J0088") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0088"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0088"))).ToString("000000000000"))  '施処退院指J0088
                    strdata = strdata & If(WW("tb1_J0089") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0089"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0089"))).ToString("000000000000"))  '施処外指J0089
                    strdata = strdata & If(WW("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0091"))).ToString("000000000000"))  '施訪指J0091
                    strdata = strdata & If(WW("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0092"))).ToString("000000000000"))  '施訪請指J0092
                    strdata = strdata & If(WW("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0093"))).ToString("000000000000"))  '施訪退院指J0093
                    strdata = strdata & If(WW("tb1_J0095") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0095"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0095"))).ToString("000000000000"))  '施訪訪指J0095
                    strdata = strdata & If(WW("tb1_J0096") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0096"))).ToString("000000000000"))  '施訪訪請指J0096
                    strdata = strdata & If(WW("tb1_J0098") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0098"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0098"))).ToString("000000000000"))  '湿指J0098
                    strdata = strdata & If(WW("tb1_J0099") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0099"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0099"))).ToString("000000000000"))  '湿請指J0099
                    strdata = strdata & If(WW("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0101"))).ToString("000000000000"))  '移送指J0101
                    strdata = strdata & If(WW("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0102"))).ToString("000000000000"))  '移送請指J0102
                    strdata = strdata & If(WW("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0103"))).ToString("000000000000"))  '補指J0103
                    strdata = strdata & If(WW("tb1_J0105") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0105"))).ToString("000000000000"))  '補請指J0105
                    strdata = strdata & If(WW("tb1_J0106") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0106"))).ToString("000000000000"))  '訓練指J0106
                    strdata = strdata & If(WW("tb1_J0108") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0108"))).ToString("000000000000"))  '訓練請指J0108
                    strdata = strdata & If(WW("tb1_J0109") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0109"))).ToString("000000000000"))  '訓練訪指J0109
                    strdata = strdata & If(WW("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0111"))).ToString("000000000000"))  '訓練訪請指J0111
                    strdata = strdata & If(WW("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0112"))).ToString("000000000000"))  '訪問診指J0112
                    strdata = strdata & If(WW("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0113"))).ToString("000000000000"))  '訪問診請指J0113
                    strdata = strdata & If(WW("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0115"))).ToString("000000000000"))  '訪看指J0115
                    strdata = strdata & If(WW("tb1_J0116") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0116"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0116"))).ToString("000000000000"))  '訪看請指J0116
                    strdata = strdata & If(WW("tb1_J0118") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0118"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0118"))).ToString("000000000000"))  '歯指J0118
                    strdata = strdata & If(WW("tb1_J0119") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0119"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0119"))).ToString("000000000000"))  '歯請指J0119
                    strdata = strdata & If(WW("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0121"))).ToString("000000000000"))  '健指J0121
                    strdata = strdata & If(WW("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0122"))).ToString("000000000000"))  '健請指J0122
                    strdata = strdata & If(WW("tb1_J0123") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0123"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0123"))).ToString("000000000000"))  '化処指J0123
                    ' 430 spaces complete record 02 at 1024 characters: 100 + 494 + 430.
                    strdata = strdata & New String(" "c, 430) '予備
                    strdata = strdata & vbCrLf

                    '３行目
                    strdata = strdata & ctmp1
                    strdata = strdata & strHEADHIHNO
                    strdata = strdata & strHEADHCD
                    ' 03 marks the last record of the row, after which strdata holds three full
                    ' lines.
                    strdata = strdata & "03"   '表区分
                    strdata = strdata & strHEADSHISETSU  '処理年月日
                    strdata = strdata & strHEADSHUBETSU '種別コード
                    strdata = strdata & New String(" "c, 84) '予備
                    'データ部
                    strdata = strdata & If(WW("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0131"))).ToString("000000000000"))  '化機指J0131
                    strdata = strdata & If(WW("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0132"))).ToString("000000000000"))  '化機請指J0132
                    strdata = strdata & If(WW("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0133"))).ToString("000000000000"))  '就生指J0133
                    strdata = strdata & If(WW("tb1_J0135") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0135"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0135"))).ToString("000000000000"))  '就生請指J0135
                    strdata = strdata & If(WW("tb1_J0136") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0136"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0136"))).ToString("000000000000"))  '保賃指J0136
                    strdata = strdata & If(WW("tb1_J0137") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0137"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0137"))).ToString("000000000000"))  '保賃請指J0137
                    strdata = strdata & If(WW("tb1_J0138") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0138"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0138"))).ToString("000000000000"))  '総滞指J0138
                    strdata = strdata & If(WW("tb1_J0139") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0139"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0139"))).ToString("000000000000"))  '総滞請指J0139
                    strdata = strdata & If(WW("tb1_J0141") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0141"))).ToString("000000000000"))  '休原指J0141
                    strdata = strdata & If(WW("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0142"))).ToString("000000000000"))  '休原指J0142
                    strdata = strdata & If(WW("tb1_J0143") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0143"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0143"))).ToString("000000000000"))  '休請指J0143
                    strdata = strdata & If(WW("tb1_J0145") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0145"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0145"))).ToString("000000000000"))  '支付指J0145
                    strdata = strdata & If(WW("tb1_J0146") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0146"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0146"))).ToString("000000000000"))  '支請指J0146
                    strdata = strdata & If(WW("tb1_J0147") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0147"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0147"))).ToString("000000000000"))  '支再指J0147
                    strdata = strdata & If(WW("tb1_J0148") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0148"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0148"))).ToString("000000000000"))  '支再請指J0148
                    strdata = strdata & If(WW("tb1_J0149") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0149"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0149"))).ToString("000000000000"))  '療養費等費用額指J0149
                    strdata = strdata & If(WW("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0151"))).ToString("000000000000"))  '療養費等費用額請指J0151
                    strdata = strdata & If(WW("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0152"))).ToString("000000000000"))  '療養費等現物床数再指J0152
                    strdata = strdata & If(WW("tb1_J0161") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0161"))).ToString("000000000000"))  '療養費等現物診指J0161
                    strdata = strdata & If(WW("tb1_J0162") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0162"))).ToString("000000000000"))  '療養費等現物診請指J0162
                    strdata = strdata & If(WW("tb1_J0163") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0163"))).ToString("000000000000"))  '療養費等移送費等指J0163
                    strdata = strdata & If(WW("tb1_J0165") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0165"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0165"))).ToString("000000000000"))  '居療養費等移送費等請指J0165
                    strdata = strdata & If(WW("tb1_J0166") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0166"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0166"))).ToString("000000000000"))  '移送全額費用額齢指J0166
                    strdata = strdata & If(WW("tb1_J0167") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0167"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0167"))).ToString("000000000000"))  '移送全額費用額齢請指J0167
                    strdata = strdata & If(WW("tb1_J0168") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0168"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0168"))).ToString("000000000000"))  '移送外費用額齢指J0168
                    strdata = strdata & If(WW("tb1_J0169") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0169"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0169"))).ToString("000000000000"))  '移送外費用額齢請指J0169
                    strdata = strdata & If(WW("tb1_J0171") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0171"))).ToString("000000000000"))  '移送院費用額齢指J0171
                    strdata = strdata & If(WW("tb1_J0172") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0172"))).ToString("000000000000"))  '移送院費用額齢請指J0172
                    strdata = strdata & If(WW("tb1_J0173") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0173"))).ToString("000000000000"))  '移送訪費用額齢指J0173
                    strdata = strdata & If(WW("tb1_J0175") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0175"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0175"))).ToString("000000000000"))  '移送一費用額齢請指J0175
                    strdata = strdata & If(WW("tb1_J0176") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0176"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0176"))).ToString("000000000000"))  '移送不費用額齢請指J0176
                    strdata = strdata & If(WW("tb1_J0177") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0177"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0177"))).ToString("000000000000"))  '移送訪問看護療養費費用額齢指J0177
                    strdata = strdata & If(WW("tb1_J0178") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0178"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0178"))).ToString("000000000000"))  '移送訪問看護療養費費用額齢指J0178
                    strdata = strdata & If(WW("tb1_J0179") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0179"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0179"))).ToString("000000000000"))  '移送訪問看護療養費費用額齢指J0179
                    strdata = strdata & If(WW("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0181"))).ToString("000000000000"))  '高重度指J0181
                    strdata = strdata & If(WW("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0182"))).ToString("000000000000"))  '高重度請指J0182
                    strdata = strdata & If(WW("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0191"))).ToString("000000000000"))  '療養費等指J0191
                    strdata = strdata & If(WW("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0192"))).ToString("000000000000"))  '療養費等請指J0192
                    ' J0193 is scaled by 100000000 like the rate in record 01, so a value of 0.5
                    ' is written as "0000050000000". The sign is chosen from the unscaled value,
                    ' which has the same sign as the scaled one.
                    strdata = strdata & If(WW("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(WW("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW("tb1_J0193") * 100000000)).ToString("000000000000"))  '特高率指J0193

                    ' 417 spaces complete record 03 at 1024 characters: 100 + 507 + 417.
                    strdata = strdata & New String(" "c, 417) '予備
                    strdata = strdata & vbCrLf

                    ' The three records of one row are handed to the writer together. The writer
                    ' buffers them, and they reach the disk when the buffer fills or on Close or
                    ' Dispose.
                    objStreamWriter.Write(strdata)
                    ' OUTCNT grows by one per row, not per line. The Finally block uses it to
                    ' decide between deleting the file and adding to JISCNT.
                    OUTCNT += 1
                End While
            End If
            ' Closing inside Try flushes the remaining buffered text on the normal path. On a
            ' failure path the Dispose call in Finally releases the file instead.
            objStreamWriter.Close()

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the message is prefixed
            ' with the method name so callers can see which export failed.
            Throw New System.Exception("DJOY07022 " & ex.Message, ex)
        Finally
            ' The writer is disposed before the existence check so the file handle is released.
            ' File.Delete cannot remove a file that this process still holds open for writing.
            If objStreamWriter IsNot Nothing Then objStreamWriter.Dispose()
            ' Finally runs on success and failure alike. A call that wrote no row removes the file
            ' at gPATH. A call that wrote at least one row keeps the file, even when an exception
            ' cut it short, and adds its row count to JISCNT.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                Call System.IO.File.Delete(gPATH)
            Else
                ' JISCNT is only increased here and never reset in this method, so it sums the
                ' rows of every call that wrote something.
                JISCNT += OUTCNT
            End If
            ' The reader is released last, after the file decision. It is still Nothing when
            ' ExecuteSql2 never returned.
            If WW IsNot Nothing Then WW.Dispose()

        End Try
        ' Reached only when nothing escaped the Try block, so a caller that receives a return
        ' value receives True.
        DJOY07022 = True
    End Function


End Class
