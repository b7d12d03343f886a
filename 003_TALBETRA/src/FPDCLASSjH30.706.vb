' Writes a fixed-width Shift_JIS text file from table JISY0834. DJOY07046 selects the rows for a
' year range and a prefecture, optionally narrowed to one insurer. Each row becomes three
' 1024-character records numbered 01, 02 and 03. Every record starts with a 16-character key
' (year, prefecture, insurer, record number, today's date, burden class), then 84 blanks, then
' 13-character signed amounts, then blank padding. The method works with members of the partial
' class that are not declared here: the connection dbj, the lookups Refer and Refer2, the counter
' OUTCNT, which it resets, and JISCNT, which it only adds to.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once the file is written; any failure is rethrown as a new Exception, so the
    ''' method never returns False. g開始年度 and g終了年度 bound NENDO inclusively and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ picks
    ''' the prefecture. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ takes every reportable insurer in that prefecture. The
    ''' file at gPATH is overwritten, and it is deleted again when no row is written.
    ''' </summary>
    Public Function DJOY07046(ByVal g開始年度 As String， ByVal g終了年度 As String， ByVal gPATH As String，
                            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String， ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside Try so that Finally can dispose it; it stays Nothing if the query
        ' itself throws.
        Dim tdbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim OUTSTR As String = ""

        ' The loop reads columns by these tb1_ aliases. The J columns fall into three ranges, one
        ' per output record: J0011–J0062, J0071–J0122 and J0131–J0193. A column added here needs a
        ' field in the matching record and a 13-character cut in that record's closing padding.
        SQL = "select "
        SQL += " tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.NENDO  as tb1_NENDO "                                '1.年度'
        SQL += ",tb1.J0011 as tb1_J0011"
        SQL += ",tb1.J0012 as tb1_J0012"
        SQL += ",tb1.J0013 as tb1_J0013"
        SQL += ",tb1.J0015 as tb1_J0015"
        SQL += ",tb1.J0016 as tb1_J0016"
        SQL += ",tb1.J0017 as tb1_J0017"
        SQL += ",tb1.J0018 as tb1_J0018"
        SQL += ",tb1.J0019 as tb1_J0019"
        SQL += ",tb1.J0021 as tb1_J0021"
        SQL += ",tb1.J0022 as tb1_J0022"
        SQL += ",tb1.J0023 as tb1_J0023"
        SQL += ",tb1.J0025 as tb1_J0025"
        SQL += ",tb1.J0026 as tb1_J0026"
        SQL += ",tb1.J0027 as tb1_J0027"
        SQL += ",tb1.J0028 as tb1_J0028"
        SQL += ",tb1.J0029 as tb1_J0029"
        SQL += ",tb1.J0031 as tb1_J0031"
        SQL += ",tb1.J0032 as tb1_J0032"
        SQL += ",tb1.J0033 as tb1_J0033"
        SQL += ",tb1.J0035 as tb1_J0035"
        SQL += ",tb1.J0036 as tb1_J0036"
        SQL += ",tb1.J0037 as tb1_J0037"
        SQL += ",tb1.J0038 as tb1_J0038"
        SQL += ",tb1.J0039 as tb1_J0039"
        SQL += ",tb1.J0041 as tb1_J0041"
        SQL += ",tb1.J0042 as tb1_J0042"
        SQL += ",tb1.J0043 as tb1_J0043"
        SQL += ",tb1.J0045 as tb1_J0045"
        SQL += ",tb1.J0046 as tb1_J0046"
        SQL += ",tb1.J0047 as tb1_J0047"
        SQL += ",tb1.J0048 as tb1_J0048"
        SQL += ",tb1.J0049 as tb1_J0049"
        SQL += ",tb1.J0051 as tb1_J0051"
        SQL += ",tb1.J0052 as tb1_J0052"
        SQL += ",tb1.J0053 as tb1_J0053"
        SQL += ",tb1.J0055 as tb1_J0055"
        SQL += ",tb1.J0056 as tb1_J0056"
        SQL += ",tb1.J0057 as tb1_J0057"
        SQL += ",tb1.J0058 as tb1_J0058"
        SQL += ",tb1.J0059 as tb1_J0059"
        SQL += ",tb1.J0061 as tb1_J0061"
        SQL += ",tb1.J0062 as tb1_J0062"
        SQL += ",tb1.J0071 as tb1_J0071"
        SQL += ",tb1.J0072 as tb1_J0072"
        SQL += ",tb1.J0073 as tb1_J0073"
        SQL += ",tb1.J0075 as tb1_J0075"
        SQL += ",tb1.J0076 as tb1_J0076"
        SQL += ",tb1.J0078 as tb1_J0078"
        SQL += ",tb1.J0079 as tb1_J0079"
        SQL += ",tb1.J0081 as tb1_J0081"
        SQL += ",tb1.J0082 as tb1_J0082"
        SQL += ",tb1.J0083 as tb1_J0083"
        SQL += ",tb1.J0085 as tb1_J0085"
        SQL += ",tb1.J0086 as tb1_J0086"
        SQL += ",tb1.J0088 as tb1_J0088"
        SQL += ",tb1.J0089 as tb1_J0089"
        SQL += ",tb1.J0091 as tb1_J0091"
        SQL += ",tb1.J0092 as tb1_J0092"
        SQL += ",tb1.J0093 as tb1_J0093"
        SQL += ",tb1.J0095 as tb1_J0095"
        SQL += ",tb1.J0096 as tb1_J0096"
        SQL += ",tb1.J0098 as tb1_J0098"
        SQL += ",tb1.J0099 as tb1_J0099"
        SQL += ",tb1.J0101 as tb1_J0101"
        SQL += ",tb1.J0102 as tb1_J0102"
        SQL += ",tb1.J0103 as tb1_J0103"
        SQL += ",tb1.J0105 as tb1_J0105"
        SQL += ",tb1.J0106 as tb1_J0106"
        SQL += ",tb1.J0108 as tb1_J0108"
        SQL += ",tb1.J0109 as tb1_J0109"
        SQL += ",tb1.J0111 as tb1_J0111"
        SQL += ",tb1.J0112 as tb1_J0112"
        SQL += ",tb1.J0113 as tb1_J0113"
        SQL += ",tb1.J0115 as tb1_J0115"
        SQL += ",tb1.J0116 as tb1_J0116"
        SQL += ",tb1.J0118 as tb1_J0118"
        SQL += ",tb1.J0119 as tb1_J0119"
        SQL += ",tb1.J0121 as tb1_J0121"
        SQL += ",tb1.J0122 as tb1_J0122"
        SQL += ",tb1.J0131 as tb1_J0131"
        SQL += ",tb1.J0132 as tb1_J0132"
        SQL += ",tb1.J0133 as tb1_J0133"
        SQL += ",tb1.J0135 as tb1_J0135"
        SQL += ",tb1.J0136 as tb1_J0136"
        SQL += ",tb1.J0137 as tb1_J0137"
        SQL += ",tb1.J0138 as tb1_J0138"
        SQL += ",tb1.J0139 as tb1_J0139"
        SQL += ",tb1.J0141 as tb1_J0141"
        SQL += ",tb1.J0142 as tb1_J0142"
        SQL += ",tb1.J0143 as tb1_J0143"
        SQL += ",tb1.J0145 as tb1_J0145"
        SQL += ",tb1.J0146 as tb1_J0146"
        SQL += ",tb1.J0147 as tb1_J0147"
        SQL += ",tb1.J0148 as tb1_J0148"
        SQL += ",tb1.J0149 as tb1_J0149"
        SQL += ",tb1.J0151 as tb1_J0151"
        SQL += ",tb1.J0152 as tb1_J0152"
        SQL += ",tb1.J0161 as tb1_J0161"
        SQL += ",tb1.J0162 as tb1_J0162"
        SQL += ",tb1.J0163 as tb1_J0163"
        SQL += ",tb1.J0165 as tb1_J0165"
        SQL += ",tb1.J0166 as tb1_J0166"
        SQL += ",tb1.J0167 as tb1_J0167"
        SQL += ",tb1.J0168 as tb1_J0168"
        SQL += ",tb1.J0169 as tb1_J0169"
        SQL += ",tb1.J0171 as tb1_J0171"
        SQL += ",tb1.J0172 as tb1_J0172"
        SQL += ",tb1.J0173 as tb1_J0173"
        SQL += ",tb1.J0175 as tb1_J0175"
        SQL += ",tb1.J0176 as tb1_J0176"
        SQL += ",tb1.J0177 as tb1_J0177"
        SQL += ",tb1.J0178 as tb1_J0178"
        SQL += ",tb1.J0179 as tb1_J0179"
        SQL += ",tb1.J0181 as tb1_J0181"
        SQL += ",tb1.J0182 as tb1_J0182"
        SQL += ",tb1.J0191 as tb1_J0191"
        SQL += ",tb1.J0192 as tb1_J0192"
        SQL += ",tb1.J0193 as tb1_J0193"
        SQL += " from JISY0834 as tb1 "

        ' Both branches keep the same rules: NENDO inside the inclusive range, the insurer present
        ' in 保険者マスタ for that prefecture, its J_FPD in 報告マスタ equal to 1, and insurer codes 901
        ' through 914 excluded. Only the else branch also pins HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds go in as quoted strings with single quotes doubled, so a quote in the
            ' input cannot end the literal.
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  "
            ' The prefecture passes through Val and is written as a bare number, e.g. "01" becomes
            ' 1, and a non-numeric value becomes 0.
            SQL = SQL & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                " and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907'" &
                " and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  "
            ' Adds HCD equal to Val of the insurer number, so "012" is written into the SQL as 12.
            SQL = SQL & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                " and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907'" &
                " and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' Rows come out by prefecture, then by the table's own insurer code. The code printed in
        ' the file can be OLDHCD instead, so the file need not be in order of the printed insurer
        ' code.
        SQL &= " ORDER BY TCD ASC , HCD ASC "

        DJOY07046 = False

        ' Declared before Try so that Finally can dispose it; it stays Nothing if the file could
        ' not be opened.
        Dim pStreamWriter As System.IO.StreamWriter = Nothing
        Try

            ' Code page 932 is Shift_JIS. Every character written is an ASCII digit, a minus sign
            ' or a blank, so each 1024-character record is also 1024 bytes plus CRLF.
            Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            ' OUTCNT must be zeroed before writing because Finally uses it to choose between
            ' deleting the file and adding to JISCNT. Passing False for append truncates any
            ' existing file at gPATH.
            OUTCNT = 0 : pStreamWriter = New System.IO.StreamWriter(gPATH, False, sjisEnc)

            ' The reader returned here is disposed in Finally, whether or not the loop completes.
            tdbReader = dbj.ExecuteSql2(SQL)

            ' With no rows nothing is written and OUTCNT stays 0, so Finally deletes the empty
            ' file just created.
            If tdbReader.HasRows Then

                Do While tdbReader.Read()

                    Dim w_NENDO As Date = tdbReader("tb1_NENDO")

                    ' Key parts reused by records 02 and 03, computed once per row from the
                    ' current reader position.
                    Dim w_SHRYM As String
                    Dim w_TCD As String
                    Dim w_HCD As String
                    Dim w_SKBCSV1 As String
                    Dim w_SKBCSV2 As String
                    Dim w_FKYDIV As String


                    ''ﾌｧｲﾙ用項目設定

                    '''年度
                    w_SHRYM = DateTime.Parse(tdbReader("tb1_NENDO")).ToString("yy")

                    '''登録都道府県コード
                    w_TCD = Val(tdbReader("tb1_TCD")).ToString("00")

                    '''保険者番号
                    w_SKBCSV1 = Refer("保険者マスタ", "OLDHCD", "HCD=" & tdbReader("tb1_HCD") & " and TCD=" & tdbReader("tb1_TCD"))
                    ' "0" is handled like an absent old number, so both cases fall back to HCD.
                    If w_SKBCSV1 = "0" Then
                        w_SKBCSV1 = ""
                    End If
                    w_HCD = IIf(w_SKBCSV1 = "", tdbReader("tb1_HCD"), w_SKBCSV1)
                    ' Example: OLDHCD "0" with HCD 5 gives "005", and OLDHCD 123 gives "123". A
                    ' code above 999 would print more than three digits and shift every later
                    ' column of all three records.
                    w_HCD = Val(w_HCD).ToString("000")

                    '''作成年月日
                    w_SKBCSV2 = DateTime.Today.ToString("yyMMdd")

                    '''負担区分
                    w_FKYDIV = Val(Refer2("保険者マスタ", "DIV", "HCD=" & tdbReader("tb1_HCD") & " and TCD=" & tdbReader("tb1_TCD"))).ToString("0")

                    ' Held as a string; the product stored here is turned back into a number by
                    ' Decimal.Parse when the field is formatted.
                    Dim JsRate As String

                    ''基礎率を取得
                    JsRate = Refer2("基礎率", "率", "年度='" & tdbReader("tb1_NENDO") & "' AND " & "区分コード" & "=" & "09") * 100000000 + 0
                    ' Record 01 builds its key, except the date (w_SKBCSV2), inline instead of
                    ' taking it from the w_ variables used by records 02 and 03. Both paths must
                    ' produce the same year, prefecture, insurer and burden class, so that the
                    ' three records of one row share one key.
                    OUTSTR = "" : OUTSTR += DateTime.Parse(tdbReader("tb1_NENDO")).ToString("yy") : OUTSTR += Val(tdbReader("tb1_TCD")).ToString("00") : OUTSTR += Val(w_HCD).ToString("000") : OUTSTR += "01" : OUTSTR += w_SKBCSV2 : OUTSTR += Val(Refer2("保険者マスタ", "DIV", "HCD=" & tdbReader("tb1_HCD") & " and TCD=" & tdbReader("tb1_TCD"))).ToString("0")

                    ' The 16-character key (2+2+3+2+6+1) plus these 84 blanks puts the first
                    ' amount at column 101.
                    OUTSTR &= Space(84)

                    ' Each amount takes 13 characters: "0" for zero or more, "-" for less, then
                    ' the absolute value in 12 digits with no decimal part. For example, -1234
                    ' becomes "-000000001234" and 1234 becomes "0000000001234". A value wider than
                    ' 12 digits widens its field and shifts the rest of the record.
                    OUTSTR &= IIf(JsRate >= 0， "0"， "-") & Math.Abs(Decimal.Parse(JsRate)).ToString("000000000000")

                    ''## 第四要介護保険市町村各別データ明細      
                    OUTSTR &= IIf(tdbReader("tb1_J0011") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0011"))).ToString("000000000000")

                    ' Each field reads the column twice, once for the sign test and once for the
                    ' digits. Both steps rely on late-bound conversion of the reader's Object
                    ' value.
                    OUTSTR &= IIf(tdbReader("tb1_J0012") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0012"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0013") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0013"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0015") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0015"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0016") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0016"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0017") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0017"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0018") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0018"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0019") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0019"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0021") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0021"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0022") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0022"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0023") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0023"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0025") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0025"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0026") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0026"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0027") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0027"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0028") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0028"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0029") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0029"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0031") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0031"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0032") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0032"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0033") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0033"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0035") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0035"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0036") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0036"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0037") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0037"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0038") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0038"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0039") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0039"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0041") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0041"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0042") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0042"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0043") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0043"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0045") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0045"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0046") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0046"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0047") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0047"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0048") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0048"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0049") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0049"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0051") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0051"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0052") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0052"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0053") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0053"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0055") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0055"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0056") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0056"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0057") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0057"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0058") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0058"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0059") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0059"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0061") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0061"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0062") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0062"))).ToString("000000000000")

                    ' 100 characters of key and blanks plus 43 fields of 13 (the rate and 42
                    ' columns) make 659, and these 365 blanks bring record 01 to 1024.
                    OUTSTR &= Space(365)
                    ' CRLF ends each record. All three records of a row are built in one string
                    ' and written with a single Write.
                    OUTSTR &= vbCrLf


                    ' Records 02 and 03 reuse the key parts computed above and differ from each
                    ' other only in the record number.
                    OUTSTR &= w_SHRYM
                    OUTSTR &= w_TCD
                    OUTSTR &= w_HCD
                    OUTSTR &= "02"
                    OUTSTR &= w_SKBCSV2
                    OUTSTR &= w_FKYDIV

                    ' Same 84-blank gap as record 01, so amounts again start at column 101.
                    OUTSTR &= Space(84)

                    ''## 第四要介護保険市町村各別データ明細      

                    OUTSTR &= IIf(tdbReader("tb1_J0071") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0071"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0072") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0072"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0073") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0073"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0075") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0075"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0076") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0076"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0078") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0078"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0079") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0079"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0081") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0081"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0082") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0082"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0083") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0083"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0085") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0085"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0086") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0086"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0088") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0088"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0089") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0089"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0091") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0091"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0092") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0092"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0093") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0093"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0095") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0095"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0096") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0096"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0098") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0098"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0099") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0099"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0101") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0101"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0102") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0102"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0103") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0103"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0105") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0105"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0106") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0106"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0108") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0108"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0109") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0109"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0111") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0111"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0112") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0112"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0113") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0113"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0115") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0115"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0116") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0116"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0118") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0118"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0119") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0119"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0121") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0121"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0122") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0122"))).ToString("000000000000")

                    ' 37 fields of 13 after the 100-character head make 581, and 443 blanks bring
                    ' record 02 to 1024.
                    OUTSTR &= Space(443)
                    OUTSTR &= vbCrLf


                    OUTSTR &= w_SHRYM
                    OUTSTR &= w_TCD
                    OUTSTR &= w_HCD
                    OUTSTR &= "03"
                    OUTSTR &= w_SKBCSV2
                    OUTSTR &= w_FKYDIV

                    ' The J0131–J0193 range follows from column 101, in the same 13-character
                    ' layout as the other records.
                    OUTSTR &= Space(84)

                    ''## 第四要介護保険市町村各別データ明細      

                    OUTSTR &= IIf(tdbReader("tb1_J0131") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0131"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0132") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0132"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0133") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0133"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0135") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0135"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0136") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0136"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0137") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0137"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0138") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0138"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0139") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0139"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0141") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0141"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0142") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0142"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0143") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0143"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0145") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0145"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0146") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0146"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0147") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0147"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0148") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0148"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0149") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0149"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0151") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0151"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0152") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0152"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0161") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0161"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0162") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0162"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0163") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0163"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0165") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0165"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0166") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0166"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0167") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0167"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0168") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0168"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0169") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0169"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0171") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0171"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0172") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0172"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0173") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0173"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0175") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0175"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0176") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0176"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0177") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0177"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0178") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0178"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0179") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0179"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0181") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0181"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0182") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0182"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0191") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0191"))).ToString("000000000000")

                    OUTSTR &= IIf(tdbReader("tb1_J0192") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0192"))).ToString("000000000000")

                    ' Only J0193 is scaled by 100000000 before formatting, like the rate, so 0.05
                    ' prints as "0000005000000". The sign test uses the unscaled value, which has
                    ' the same sign.
                    OUTSTR &= IIf(tdbReader("tb1_J0193") >= 0， "0"， "-") & Math.Abs(Decimal.Parse(tdbReader("tb1_J0193") * 100000000)).ToString("000000000000")

                    ' 39 fields of 13 after the 100-character head make 607, and 417 blanks bring
                    ' record 03 to 1024.
                    OUTSTR &= Space(417)
                    OUTSTR &= vbCrLf

                    ' OUTCNT counts database rows, not lines; each increment stands for three
                    ' records in the file.
                    pStreamWriter.Write(OUTSTR) : OUTCNT += 1

                Loop

            End If

            ' On success, closing here flushes the file. On failure this line is skipped and
            ' Dispose in Finally releases the file instead.
            pStreamWriter.Close()

        Catch ex As Exception

            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name so the caller can tell which export failed.
            Throw New Exception("DJOY07046 " & ex.Message, ex)

        Finally
            ' Runs on both paths; after a successful Close this second release has no further
            ' effect.
            If pStreamWriter IsNot Nothing Then pStreamWriter.Dispose()

            ' Runs on success and on failure. If no row was written, the file is removed.
            ' Otherwise this call's row count is added to JISCNT, which this method never resets.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then : System.IO.File.Delete(gPATH) : Else : JISCNT += OUTCNT
            End If

            ' The reader is released last, after the file has been kept or deleted, whether or not
            ' reading ended normally.
            If tdbReader IsNot Nothing Then : tdbReader.Dispose()
            End If

        End Try

        ' Reached only when nothing threw, so callers detect failure by catching the exception
        ' rather than by a False result.
        DJOY07046 = True

    End Function

End Class
