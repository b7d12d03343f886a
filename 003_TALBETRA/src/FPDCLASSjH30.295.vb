' Exports yearly rows of the JISNC12 table as fixed-width text records for one prefecture and,
' optionally, one insurer. DJON0C02 builds a SELECT over a range of years and runs it through
' dbj.ExecuteSql2. It then writes one line per row to the file at gPATH in code page 932. Each
' line joins header codes, two values looked up in 保険者マスタ through Refer and Refer2, and 42 signed
' 13-character numeric fields. The method relies on the class-level counters OUTCNT and JISCNT: it
' resets OUTCNT, counts each written row in it, and adds the total to JISCNT. When no row is
' written, it deletes the output file instead.
Imports System.Data.Odbc
Imports TALBETRA.[FUNCTION].FORMTEXT
Imports TALBETRA.[FUNCTION].FUNCTION2
Partial Public Class FPDCLASSjH30
    '
    '共通クラス
    '
    ' アクセス権限[DataBase]
    '抽出数
    ' 保険者マスタ
    ' 総件数
    '
    '縦覧(１０割除外_DJI,DJS,DJE,DJH)データ出力処理
    '
    Public Function DJON0C02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
                             ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                             ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside the Try so that Finally can dispose the reader even when the query or a
        ' row conversion throws.
        Dim PF縦D As OdbcDataReader = Nothing
        Dim sSQL As String
        Dim stw As String = ""
        ' Declared outside the Try so that Finally can close the writer. It stays Nothing if the
        ' file cannot be opened, and in that case Finally only adds zero to JISCNT and deletes
        ' nothing.
        Dim sw As System.IO.StreamWriter = Nothing
        '
        ' データの抽出
        '
        sSQL = "select "
        ' The loop reads each column by its tb1_* alias through the reader's default indexer
        ' (PF縦D!tb1_xxx), so a column renamed here must be renamed where it is read below.
        sSQL += " tb1.NENDO as tb1_NENDO"
        sSQL += ",tb1.TCD as tb1_TCD"
        sSQL += ",tb1.HCD as tb1_HCD"
        ' Forty-two value columns follow. Their order in the SELECT does not affect the output,
        ' because the record order comes from the sequence of formatting blocks in the loop.
        sSQL += ",tb1.J1014 as tb1_J1014"
        sSQL += ",tb1.J1015 as tb1_J1015"
        sSQL += ",tb1.J1016 as tb1_J1016"
        sSQL += ",tb1.J1017 as tb1_J1017"
        sSQL += ",tb1.J1018 as tb1_J1018"
        sSQL += ",tb1.J1019 as tb1_J1019"
        sSQL += ",tb1.J1040 as tb1_J1040"
        sSQL += ",tb1.J1041 as tb1_J1041"
        sSQL += ",tb1.J1042 as tb1_J1042"
        sSQL += ",tb1.J2014 as tb1_J2014"
        sSQL += ",tb1.J2015 as tb1_J2015"
        sSQL += ",tb1.J2016 as tb1_J2016"
        sSQL += ",tb1.J2017 as tb1_J2017"
        sSQL += ",tb1.J2018 as tb1_J2018"
        sSQL += ",tb1.J2019 as tb1_J2019"
        sSQL += ",tb1.J2040 as tb1_J2040"
        sSQL += ",tb1.J2041 as tb1_J2041"
        sSQL += ",tb1.J3014 as tb1_J3014"
        sSQL += ",tb1.J3015 as tb1_J3015"
        sSQL += ",tb1.J3016 as tb1_J3016"
        sSQL += ",tb1.J3017 as tb1_J3017"
        sSQL += ",tb1.J3018 as tb1_J3018"
        sSQL += ",tb1.J3019 as tb1_J3019"
        sSQL += ",tb1.J3040 as tb1_J3040"
        sSQL += ",tb1.J3041 as tb1_J3041"
        sSQL += ",tb1.J4014 as tb1_J4014"
        sSQL += ",tb1.J4015 as tb1_J4015"
        sSQL += ",tb1.J4016 as tb1_J4016"
        sSQL += ",tb1.J4017 as tb1_J4017"
        sSQL += ",tb1.J4018 as tb1_J4018"
        sSQL += ",tb1.J4019 as tb1_J4019"
        sSQL += ",tb1.J4040 as tb1_J4040"
        sSQL += ",tb1.J4041 as tb1_J4041"
        sSQL += ",tb1.J6014 as tb1_J6014"
        sSQL += ",tb1.J6015 as tb1_J6015"
        sSQL += ",tb1.J6016 as tb1_J6016"
        sSQL += ",tb1.J6017 as tb1_J6017"
        sSQL += ",tb1.J6018 as tb1_J6018"
        sSQL += ",tb1.J6019 as tb1_J6019"
        sSQL += ",tb1.J6040 as tb1_J6040"
        sSQL += ",tb1.J6041 as tb1_J6041"
        sSQL += ",tb1.J7014 as tb1_J7014"
        sSQL += " from JISNC12 as tb1 "
        ' An empty insurer number selects every insurer of the prefecture. The Else branch differs
        ' only by its extra HCD equality.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Years are compared as quoted strings with single quotes doubled, so the range is an
            ' inclusive text BETWEEN. The prefecture number goes through CLng, so a non-numeric
            ' value throws here, before the Try, without the method-name prefix. A row is kept
            ' only when its insurer exists in 保険者マスタ for the same prefecture and 報告マスタ has J_FPD =
            ' 1 for that pair; a pair with no 報告マスタ row yields NULL and is dropped. Insurer codes
            ' 0, 888 and 999 are always excluded.
            sSQL += " where  tb1.NENDO between '" + g開始年度.Replace("'", "''") + "' and '" + g終了年度.Replace("'", "''") + "' " +
                  "  and   tb1.TCD=" + CLng(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString + " " +
                  "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " +
                  " " +
                  "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" +
                  "" +
                  " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            ' Same filter as above plus the insurer. The insurer number also goes through CLng, so
            ' an input of "012" appears as 12 in the SQL.
            sSQL += " where  tb1.NENDO between '" + g開始年度.Replace("'", "''") + "' and '" + g終了年度.Replace("'", "''") + "' " +
                  "  and   tb1.TCD=" + CLng(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString + " " +
                  "  and   tb1.HCD=" + CLng(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString + " " +
                  "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " +
                  " " +
                  "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" +
                  "" +
                  " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "
        End If

        ' TCD is fixed by the filter, so the output is effectively grouped by HCD. NENDO is not
        ' part of the sort, so the years of one insurer arrive in whatever order the database
        ' returns them.
        sSQL += " ORDER BY TCD ASC , HCD ASC "
        '
        DJON0C02 = False
        ' OUTCNT is reset before the Try so that the zero test in Finally reflects only the rows
        ' of this call.
        OUTCNT = 0
        Try
            ' Code page 932 is the Japanese Shift_JIS encoding. Everything this method writes is
            ' digits, signs and spaces, which take one byte each, so the record lengths in
            ' characters equal their lengths in bytes.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' False overwrites any existing file at gPATH. The file is created before the query
            ' runs, so it exists even when no rows come back, which is why Finally deletes it in
            ' that case.
            sw = New System.IO.StreamWriter(gPATH, False, enc)

            PF縦D = dbj.ExecuteSql2(sSQL)
            ' With no rows the loop is skipped, OUTCNT stays 0, and Finally removes the empty
            ' file.
            If PF縦D.HasRows Then
                Do Until PF縦D.Read = False
                    Dim DATE1 As Date = CDate(PF縦D!tb1_NENDO)


                    Dim HCD As String
                    Dim hcd_STR As String

                    ' Unless this lookup gives "0" or an empty string, its OLDHCD result replaces
                    ' the row's HCD in the record. Otherwise the row's own HCD is used. The lookup
                    ' filters on HCD and TCD.
                    hcd_STR = Refer("保険者マスタ", "OLDHCD", "HCD=" & PF縦D!tb1_HCD & " and TCD=" & PF縦D!tb1_TCD)

                    If hcd_STR = "0" Then '0の時に空に
                        hcd_STR = ""
                    End If
                    If hcd_STR <> "" Then
                        HCD = hcd_STR
                    Else
                        HCD = PF縦D!tb1_HCD
                    End If


                    ' Each record is rebuilt from empty. When every code fits its width, the
                    ' header fields take 100 characters: 2 + 2 + 3 + 2 + 6 + 1 + 84.
                    stw = ""
                    ' NENDO must parse as a date, and only its two-digit year is kept; for
                    ' example, a NENDO of 2023-04-01 gives "23".
                    stw += Date.Parse(PF縦D!tb1_NENDO).ToString("yy")    'データ年
                    ' Val followed by "00" turns TCD 1 into "01". A three-digit value would widen
                    ' the field and shift every later field.
                    stw += Val(PF縦D!tb1_TCD).ToString("00")    '都道府県コード
                    ' HCD may be the OLDHCD replacement chosen above. A value of 12 becomes "012",
                    ' and a value above 999 widens the field.
                    stw += Val(HCD).ToString("000")    '保険者コード
                    ' The data kind is the constant "01" for every record this method writes.
                    stw += "01"        'データ区分
                    ' The processing date is the day of the run, not a database value, so the same
                    ' data exported on another day differs in these six characters.
                    stw += Date.Today.ToString("yyMMdd")                                   '処理年月日
                    ' Second lookup in 保険者マスタ with the same HCD/TCD filter, this time through
                    ' Refer2. Val turns an empty or non-numeric result into 0, so the field then
                    ' reads "0". It is one character wide for values 0 through 9.
                    stw += Val(Refer2("保険者マスタ", "DIV", "HCD=" & PF縦D!tb1_HCD & " and TCD=" & PF縦D!tb1_TCD)).ToString("0")    '進捗区分
                    ' 84 spaces fill the insurer-name area; no name is written into it.
                    stw += "".PadRight(84)   '保険者名称

                    'J1014   医科医療費
                    If PF縦D!tb1_J1014 >= 0 Then
                        ' Every value field is 13 characters: a sign character ("0" for zero or
                        ' positive) and then the absolute value padded to 12 digits. For example,
                        ' 1234 becomes "0000000001234". The format rounds away any fraction, and a
                        ' value longer than 12 digits makes the field wider.
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1014))).ToString("000000000000")
                    Else
                        ' A negative value takes "-" as its sign character, so -1234 becomes
                        ' "-000000001234".
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1014))).ToString("000000000000")
                    End If

                    'J1015   医科日数
                    If PF縦D!tb1_J1015 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1015))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1015))).ToString("000000000000")
                    End If

                    'J1016   医科延件数
                    If PF縦D!tb1_J1016 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1016))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1016))).ToString("000000000000")
                    End If

                    'J1017   医科全件数
                    If PF縦D!tb1_J1017 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1017))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1017))).ToString("000000000000")
                    End If


                    'J1018   後期医療費
                    If PF縦D!tb1_J1018 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1018))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1018))).ToString("000000000000")
                    End If

                    'J1019   後期日数
                    If PF縦D!tb1_J1019 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1019))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1019))).ToString("000000000000")
                    End If

                    'J1040   ７５＿医療費
                    If PF縦D!tb1_J1040 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1040))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1040))).ToString("000000000000")
                    End If

                    'J1041   ７５＿日数
                    If PF縦D!tb1_J1041 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1041))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1041))).ToString("000000000000")
                    End If

                    'J1042   ７５＿件数
                    If PF縦D!tb1_J1042 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1042))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J1042))).ToString("000000000000")
                    End If

                    'J2014   歯科医療費
                    If PF縦D!tb1_J2014 >= 0 Then
                        ' The dental group has eight fields (J2014–J2019, J2040, J2041), one fewer
                        ' than the medical group, which also has J1042. The pharmacy, inpatient
                        ' and visiting-nursing groups below follow the same eight-field pattern.
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2014))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2014))).ToString("000000000000")
                    End If

                    'J2015   歯科日数
                    If PF縦D!tb1_J2015 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2015))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2015))).ToString("000000000000")
                    End If

                    'J2016   歯科延件数
                    If PF縦D!tb1_J2016 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2016))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2016))).ToString("000000000000")
                    End If

                    'J2017   歯科全件数
                    If PF縦D!tb1_J2017 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2017))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2017))).ToString("000000000000")
                    End If

                    'J2018   後期医療費
                    If PF縦D!tb1_J2018 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2018))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2018))).ToString("000000000000")
                    End If

                    'J2019   後期日数
                    If PF縦D!tb1_J2019 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2019))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2019))).ToString("000000000000")
                    End If

                    'J2040   ７５＿医療費
                    If PF縦D!tb1_J2040 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2040))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2040))).ToString("000000000000")
                    End If

                    'J2041   ７５＿日数
                    If PF縦D!tb1_J2041 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2041))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J2041))).ToString("000000000000")
                    End If

                    'J3014   調剤医療費
                    If PF縦D!tb1_J3014 >= 0 Then
                        ' Pharmacy group: same encoding and the same eight-field layout as the
                        ' dental group.
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3014))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3014))).ToString("000000000000")
                    End If

                    'J3015   調剤日数
                    If PF縦D!tb1_J3015 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3015))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3015))).ToString("000000000000")
                    End If

                    'J3016   調剤延件数
                    If PF縦D!tb1_J3016 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3016))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3016))).ToString("000000000000")
                    End If

                    'J3017   調剤全件数
                    If PF縦D!tb1_J3017 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3017))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3017))).ToString("000000000000")
                    End If

                    'J3018   後期医療費
                    If PF縦D!tb1_J3018 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3018))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3018))).ToString("000000000000")
                    End If


                    'J3019   後期日数
                    If PF縦D!tb1_J3019 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3019))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3019))).ToString("000000000000")
                    End If
                    'J3040   ７５＿医療費
                    If PF縦D!tb1_J3040 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3040))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3040))).ToString("000000000000")
                    End If

                    'J3041   ７５＿日数
                    If PF縦D!tb1_J3041 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3041))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J3041))).ToString("000000000000")
                    End If

                    'J4014   入院医療費
                    If PF縦D!tb1_J4014 >= 0 Then
                        ' Inpatient group: same encoding and eight-field layout.
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4014))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4014))).ToString("000000000000")
                    End If

                    'J4015   入院日数
                    If PF縦D!tb1_J4015 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4015))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4015))).ToString("000000000000")
                    End If

                    'J4016   入院延件数
                    If PF縦D!tb1_J4016 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4016))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4016))).ToString("000000000000")
                    End If

                    'J4017   入院全件数
                    If PF縦D!tb1_J4017 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4017))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4017))).ToString("000000000000")
                    End If


                    'J4018   後期医療費
                    If PF縦D!tb1_J4018 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4018))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4018))).ToString("000000000000")
                    End If

                    'J4019   後期日数
                    If PF縦D!tb1_J4019 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4019))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4019))).ToString("000000000000")
                    End If

                    'J4040   ７５＿医療費
                    If PF縦D!tb1_J4040 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4040))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4040))).ToString("000000000000")
                    End If

                    'J4041   ７５＿日数
                    If PF縦D!tb1_J4041 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4041))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J4041))).ToString("000000000000")
                    End If


                    'J6014   訪問看護療養医療費
                    If PF縦D!tb1_J6014 >= 0 Then
                        ' Visiting-nursing group: same encoding and eight-field layout.
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6014))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6014))).ToString("000000000000")
                    End If


                    'J6015   訪問看護療養日数
                    If PF縦D!tb1_J6015 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6015))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6015))).ToString("000000000000")
                    End If

                    'J6016   訪問看護療養延件数
                    If PF縦D!tb1_J6016 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6016))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6016))).ToString("000000000000")
                    End If

                    'J6017   訪問看護療養全件数
                    If PF縦D!tb1_J6017 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6017))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6017))).ToString("000000000000")
                    End If


                    'J6018   訪問看護療養後期医療費
                    If PF縦D!tb1_J6018 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6018))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6018))).ToString("000000000000")
                    End If

                    'J6019   訪問看護療養後期日数
                    If PF縦D!tb1_J6019 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6019))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6019))).ToString("000000000000")
                    End If

                    'J6040 ７５才以上訪問看護療養医療費
                    If PF縦D!tb1_J6040 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6040))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6040))).ToString("000000000000")
                    End If

                    'J6041 ７５才以上訪問看護療養日数
                    If PF縦D!tb1_J6041 >= 0 Then
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6041))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J6041))).ToString("000000000000")
                    End If

                    'J7014   再掲（訪問看護）医療費
                    If PF縦D!tb1_J7014 >= 0 Then
                        ' J7014 is the only field from group 7 and the last numeric field. Across
                        ' the groups, 9 + 8 + 8 + 8 + 8 + 1 = 42 fields of 13 characters give 546
                        ' characters.
                        stw += "0" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J7014))).ToString("000000000000")
                    Else
                        stw += "-" + (Math.Abs(Decimal.Parse(PF縦D!tb1_J7014))).ToString("000000000000")
                    End If

                    ' 378 trailing spaces pad the record. With the 100-character header and the
                    ' 546 numeric characters, each record is 1024 characters before CRLF when no
                    ' field has widened.
                    stw += "".PadRight(378)


                    ' vbCrLf ends each record explicitly, and Write is used instead of WriteLine,
                    ' so the terminator does not depend on the writer's NewLine setting.
                    stw += vbCrLf

                    sw.Write(stw)
                    ' OUTCNT counts only records that were fully built and written. A row that
                    ' throws during conversion ends the loop before it is counted.
                    OUTCNT = OUTCNT + 1

                Loop


            End If

            ' Closing here flushes the written data before Finally runs. Finally closes the writer
            ' again, which a StreamWriter accepts without error.
            sw.Close()


        Catch ex As Exception
            ' The original exception is kept as InnerException and prefixed with the method name.
            ' Callers therefore see failures only as exceptions, never as a False result.
            Throw New Exception("DJON0C02 " & ex.Message, ex)

        Finally
            ' Runs on both success and failure, so the file handle is released before the
            ' existence check and the possible delete below.
            If sw IsNot Nothing Then
                sw.Close()
            End If

            ' And, rather than AndAlso, evaluates all three conditions. The file is deleted only
            ' when no record was written. After an exception in mid-run, the rows already written
            ' keep the file in place and are added to JISCNT.
            If OUTCNT = 0 And sw IsNot Nothing And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT accumulates across calls. This call adds its own rows, or zero when the
                ' writer was never opened.
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed last, after the file has been handled, and only if the query
            ' returned one.
            If PF縦D IsNot Nothing Then
                PF縦D.Dispose()
            End If

        End Try

        ' The function returns True on every path that does not throw; all failures leave through
        ' the exception raised in the Catch.
        Return True

    End Function
End Class
