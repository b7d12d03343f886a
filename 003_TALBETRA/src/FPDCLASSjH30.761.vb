' Exports rows of JISY08B for a range of years and one prefecture, optionally one insurer, to a
' Shift_JIS fixed-width text file, writing three records of type 01, 02 and 03 for each source
' row. DJOY08032 builds the SQL, reads the rows through dbj.ExecuteSql2, and for each row resolves
' an insurer code, a DIV value and a yearly rate through Refer and Refer2 before concatenating the
' records. It relies on two class fields: OUTCNT, which is reset at the start and counts rows
' written, and JISCNT, to which the Finally block adds that count. A file that receives no rows is
' deleted at the end. Option Strict Off lets the Object values from the reader be compared with
' numbers and passed to Decimal.Parse and Date.Parse without explicit conversions.
Option Strict Off
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' J支払高額レセプト②
    ''' </summary>
    Public Function DJOY08032(g開始年度 As String, g終了年度 As String, gPATH As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader and writer start as Nothing so the Finally block can tell which of them was
        ' created before a failure and dispose only those.
        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Holds the three lines of the current source row; it is cleared at the top of each loop
        ' pass and written out in a single call.
        Dim strWORK As String = ""
        Dim objWriter As System.IO.StreamWriter = Nothing

        ' Every column gets a tb1_ alias, and the loop reads values only through these aliases. A
        ' column added to a record therefore has to be added both here and at its place in the
        ' record, and the record lengths below depend on exactly these column counts.
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.NENDO  as tb1_NENDO "
        ' J0011 to J0062 fill record 01 in this order, after the rate field.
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
        ' J0071 to J0122 fill record 02 in this order.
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

        ' J0131 to J0193 fill record 03 in this order; only J0193 is scaled before output.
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
        strSQL += " from JISY08B as tb1 "

        ' An empty insurer number selects every insurer of the prefecture, and otherwise an extra
        ' HCD condition limits the query to one. Both branches repeat the remaining conditions
        ' word for word, so a change to the filter has to be made in both strings.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Each year value is placed in quotes with any single quote doubled. The prefecture
            ' number passes through Val, so it is embedded as a bare number: "13" becomes TCD=13
            ' and a non-numeric input becomes TCD=0. A row is kept only when its HCD and TCD pair
            ' exists in 保険者マスタ, when the J_FPD of that pair in 報告マスタ equals 1 (no matching row
            ' gives NULL, which fails the test), and when HCD is none of the codes 901 to 914.
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same conditions as the empty-insurer branch, plus HCD compared with Val of the
            ' insurer number, so "27" gives HCD=27.
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Rows come back sorted by TCD and then HCD, and the file keeps that order because each
        ' row is written as soon as it is read.
        strSQL = strSQL & " ORDER BY TCD ASC , HCD ASC "

        ' The Catch rethrows every failure inside Try, so the function ends either by returning
        ' True or by throwing, and a caller never sees this default.
        DJOY08032 = False

        Try

            ' Code page 932 is Shift_JIS. Every character written is an ASCII digit, minus sign or
            ' space, and each of these takes one byte in that encoding, so the character widths
            ' counted below are also byte widths in the file.
            Dim enc As Encoding = Encoding.GetEncoding(932)
            ' OUTCNT is a class field rather than a local. It has to be reset here because the
            ' Finally block reads it to decide whether to delete the file and how much to add to
            ' JISCNT.
            OUTCNT = 0
            ' The argument False overwrites any existing file. The file is created before the
            ' query runs, so it exists even when no row comes back, and the Finally block removes
            ' it in that case.
            objWriter = New System.IO.StreamWriter(gPATH, False, enc)


            ' If ExecuteSql2 throws, dbReader stays Nothing, and the Finally block disposes only
            ' the writer.
            dbReader = dbj.ExecuteSql2(strSQL)
            ' With no rows the loop is skipped, OUTCNT stays 0 and the empty file is deleted
            ' afterward.
            If dbReader.HasRows Then
                ' Each row produces exactly three lines, record types 01, 02 and 03, in that
                ' order.
                Do Until dbReader.Read = False

                    Dim nendoCheck As Date = CDate(dbReader("tb1_NENDO"))
                    ' NENDO has to be parseable as a date. Format "yy" keeps only the last two
                    ' digits of its year for the record key.
                    Dim mmyWRK As Date = Date.Parse(dbReader("tb1_NENDO"))
                    Dim nendo As String = mmyWRK.ToString("yy")
                    ' Val followed by "00" pads the prefecture number to two digits, so 5 becomes
                    ' "05". A value of 100 or more would make the key one character longer.
                    Dim todouhuken_bangou As String = Val(dbReader("tb1_TCD")).ToString("00")
                    ' The OLDHCD stored for the same insurer and prefecture in 保険者マスタ takes
                    ' priority over HCD in the output key.
                    Dim hokenjya_bangou As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))
                    ' A lookup result of "0" counts as no OLDHCD, the same as an empty one.
                    If hokenjya_bangou = "0" Then hokenjya_bangou = ""
                    ' Falls back to the row's own HCD when no OLDHCD is set. OLDHCD "0" with HCD
                    ' 27 gives "27", and OLDHCD 301 gives "301" whatever the HCD is.
                    Dim hokenjya_bangou2 As String = If(hokenjya_bangou = "", dbReader("tb1_HCD"), hokenjya_bangou)
                    ' Val drops anything non-numeric, and "000" pads to three digits, so "27"
                    ' becomes "027".
                    Dim hokenjya_bangou3 As String = Val(hokenjya_bangou2).ToString("000")
                    ' mmyWRK no longer holds NENDO after this. Date.Today is read again for each
                    ' row, so a run that passes midnight stamps the later rows with the next day.
                    mmyWRK = Date.Today
                    ' Today's date as yyMMdd, six characters, shared by records 01, 02 and 03.
                    Dim sakuseibi As String = mmyWRK.ToString("yyMMdd")
                    ' DIV of the insurer in 保険者マスタ, formatted as a whole number without padding: 3
                    ' gives "3", and a non-numeric result gives Val 0 and so "0". The record key
                    ' keeps its width only while this is a single digit.
                    Dim siharaibi As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")

                    ' The rate for the row's NENDO under 区分コード 13 in 基礎率 is multiplied by
                    ' 100000000, which moves eight decimal places into the integer part, so 0.0325
                    ' becomes 3250000. The product is stored as a String and turned back into a
                    ' number by the comparison and by Decimal.Parse in record 01. It is looked up
                    ' again for every source row, even when many rows share a year.
                    Dim 対象率 As String = Refer2("基礎率", "率", "年度='" & dbReader("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13") * 100000000 + 0

                    ' Cleared so that each Write carries only the current row's three lines.
                    strWORK = ""


                    ' Record 01 builds the same key, except sakuseibi, inline instead of using the
                    ' variables above, so a change to the key layout has to be made here and in
                    ' records 02 and 03.
                    strWORK &= CType(Date.Parse(dbReader("tb1_NENDO")), Date).ToString("yy")
                    strWORK &= Val(dbReader("tb1_TCD")).ToString("00")
                    strWORK &= Val(hokenjya_bangou2).ToString("000")
                    strWORK &= "01"
                    strWORK &= sakuseibi
                    strWORK &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")
                    ' The key is 2+2+3+2+6+1 = 16 characters (year, TCD, insurer code, record
                    ' type, today's date and DIV). The 84 spaces bring the fixed part of every
                    ' record to 100 characters before the first amount.
                    strWORK &= Space(84)
                    ' Each amount is 13 characters: a sign character, "0" for zero or positive and
                    ' "-" for negative, followed by the absolute value zero-padded to 12 digits. A
                    ' rate product of 3250000 gives "0000003250000", and -1234 gives
                    ' "-000000001234". The format has no decimal point, so any remaining fraction
                    ' is rounded away, and a value with 13 or more digits makes the field wider.
                    strWORK &= If(対象率 >= 0, "0" & Math.Abs(Decimal.Parse(対象率)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(対象率)).ToString("000000000000"))
                    ' Record 01 carries the rate and then the 42 amounts J0011 through J0062,
                    ' which makes 43 fields of 13 characters, 559 in all. Each value is compared
                    ' with 0 and parsed by late binding, so the column has to hold something
                    ' numeric.
                    strWORK &= If(dbReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0021"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0022"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0023"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0025") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0025"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0025"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0026") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0026"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0027") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0027"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0028") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0028"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0028"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0029") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0029"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0029"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0031"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0032"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0033") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0033"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0035") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0035"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0035"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0036") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0036"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0037") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0037"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0037"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0038") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0038"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0038"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0039") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0039"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0039"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0041"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0042"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0043"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0045") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0045"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0045"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0046") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0046"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0046"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0047") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0047"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0047"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0048") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0048"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0048"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0049") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0049"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0049"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0051"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0052"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0053"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0055") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0055"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0055"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0056") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0056"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0057") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0057"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0058") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0058"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0058"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0059") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0059"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0059"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0061"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0062"))).ToString("000000000000"))
                    ' 100 + 559 + 365 = 1024, so record 01 is 1024 characters long as long as
                    ' every field keeps its width.
                    strWORK &= Space(365)
                    ' vbNewLine is CR LF, so each record takes 1026 bytes in the file including
                    ' the line break.
                    strWORK &= vbNewLine
                    ' Record 02 uses the key variables computed at the top of the loop, which hold
                    ' the same values that record 01 built inline.
                    strWORK &= nendo
                    strWORK &= todouhuken_bangou
                    strWORK &= hokenjya_bangou3
                    strWORK &= "02"
                    strWORK &= sakuseibi
                    ' The same DIV value as in record 01, with the same single-digit width rule.
                    strWORK &= siharaibi
                    strWORK &= Space(84)

                    ' Record 02 holds the 37 amounts J0071 through J0122, which is 481 characters,
                    ' with the same sign and padding rule as record 01.
                    strWORK &= If(dbReader("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0071"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0072"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0073"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0075") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0075"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0075"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0076") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0076"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0076"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0078") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0078"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0078"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0079") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0079"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0079"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0081"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0082"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0083"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0085") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0085"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0085"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0086") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0086"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0088") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0088"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0088"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0089") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0089"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0089"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0091"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0092"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0093"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0095") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0095"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0095"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0096") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0096"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0098") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0098"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0098"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0099") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0099"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0099"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0101"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0102"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0103"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0105") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0105"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0106") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0106"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0108") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0108"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0109") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0109"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0111"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0112"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0113"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0115"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0116") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0116"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0116"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0118") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0118"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0118"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0119") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0119"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0119"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0121"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0122"))).ToString("000000000000"))
                    ' 100 + 481 + 443 = 1024, the same length as record 01.
                    strWORK &= Space(443)
                    strWORK &= vbNewLine

                    ' Record 03 repeats the same key with record type 03.
                    strWORK &= nendo
                    strWORK &= todouhuken_bangou
                    strWORK &= hokenjya_bangou3
                    strWORK &= "03"
                    strWORK &= sakuseibi
                    strWORK &= siharaibi
                    strWORK &= Space(84)

                    ' Record 03 holds 39 amounts, J0131 through J0193, which is 507 characters.
                    strWORK &= If(dbReader("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0131"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0132"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0133"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0135") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0135"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0135"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0136") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0136"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0136"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0137") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0137"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0137"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0138") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0138"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0138"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0139") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0139"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0139"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0141") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0141"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0142"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0143") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0143"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0143"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0145") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0145"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0145"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0146") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0146"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0146"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0147") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0147"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0147"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0148") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0148"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0148"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0149") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0149"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0149"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0151"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0152"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0161") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0161"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0162") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0162"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0163") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0163"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0165") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0165"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0165"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0166") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0166"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0166"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0167") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0167"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0167"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0168") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0168"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0168"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0169") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0169"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0169"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0171") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0171"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0172") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0172"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0173") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0173"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0175") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0175"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0175"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0176") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0176"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0176"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0177") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0177"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0177"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0178") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0178"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0178"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0179") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0179"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0179"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0181"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0182"))).ToString("000000000000"))

                    ' J0191 and J0192 are formatted like every other amount; J0193 is handled
                    ' differently in the next step.
                    strWORK &= If(dbReader("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0191"))).ToString("000000000000"))
                    strWORK &= If(dbReader("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0192"))).ToString("000000000000"))
                    ' J0193 is multiplied by 100000000 before parsing, the same scaling as the
                    ' rate in record 01, so 0.5 becomes "0000050000000". The sign test uses the
                    ' unscaled value, which has the same sign.
                    strWORK &= If(dbReader("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0193") * 100000000)).ToString("000000000000"))

                    ' 100 + 507 + 417 = 1024, the same length as the other two records.
                    strWORK &= Space(417)
                    strWORK &= vbNewLine

                    ' All three lines of a row go out in one Write, so an exception while building
                    ' a row writes none of that row's lines.
                    objWriter.Write(strWORK)

                    ' OUTCNT counts source rows, not lines, so 10 rows write 30 lines and leave
                    ' OUTCNT at 10.
                    OUTCNT += 1

                Loop

            End If

            ' Closing here flushes the buffered text before success is reported. The Dispose in
            ' Finally covers the paths that do not reach this step.
            objWriter.Close()

            '完了 
            DJOY08032 = True

        Catch ex As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as InnerException. The Finally block still runs before the new exception leaves the
            ' function.
            Throw New Exception("DJOY08032 " & ex.Message, ex)
        Finally

            ' The writer is disposed before the deletion check because the file cannot be deleted
            ' while this writer still holds it open.
            If Not (objWriter Is Nothing) Then
                objWriter.Dispose()
            End If

            ' A run that wrote no rows leaves no file behind, whether no row matched or an
            ' exception struck before the first row. VB's And evaluates both sides, so File.Exists
            ' runs even when OUTCNT is not 0.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                ' Otherwise the row count joins the running total in JISCNT, which is never reset
                ' in this function. An exception after some rows keeps the partial file and still
                ' adds those rows.
                JISCNT += OUTCNT
            End If

            ' The reader is released last, after the decision about the file.
            If Not (dbReader Is Nothing) Then
                dbReader.Dispose()
            End If
        End Try

    End Function


End Class
