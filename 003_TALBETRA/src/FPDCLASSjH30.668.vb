' Builds a fixed-width, Shift_JIS text file from table JISY08K7 for a range of years, one
' prefecture (TCD), an optional insurer (HCD) and a KBN value. The single method assembles a
' SELECT of the tb1_ amount columns and filters it against 保険者マスタ and 報告マスタ. It runs the query
' through dbj.ExecuteSql2 and walks the reader in TCD/HCD order. For each row it writes three
' lines, numbered 01, 02 and 03, that share one 16-character header and carry signed, zero-padded
' 13-character amounts; some header values are fetched per row through Refer and Refer2.
' Class-level counters tie calls together: OUTCNT is reset and counted per call, the file is
' deleted when it stays zero, and otherwise OUTCNT is added to JISCNT.
Imports System.Data.Odbc
Imports System.IO
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when it finishes. Any failure inside the Try is rethrown wrapped in a new
    ''' exception, so callers see errors as exceptions rather than as False. g開始年度 and g終了年度 bound
    ''' NENDO inclusively and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ selects one TCD. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ keeps every
    ''' qualifying HCD of that TCD. gKBN must equal tb1.KBN exactly. gPATH is overwritten, or
    ''' deleted when no row is written.
    ''' </summary>
    Public Function DJOY070411(ByVal g開始年度 As String,
                                  ByVal g終了年度 As String,
                                  ByVal gKBN As String,
                                  ByVal gPATH As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                  ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '**********************************************************************************
        '　処理概要：　基金率　 データレイアウトCSV ファイル作成
        '           　
        '　引数　　：　(INP)
        '           　(OUT)なし
        '           　(IN/OUT)なし
        '　戻り値　：　True-正常終了、False-エラー終了
        '　備考　　：　
        '**********************************************************************************
        Dim tmpSQL As String
        ' Declared outside the Try so that Finally can dispose the reader even when the query or a
        ' row conversion throws.
        Dim dr As OdbcDataReader = Nothing
        ' Kept outside the Try for the same reason: Finally must release the file handle before it
        ' can delete an output file that received no rows.
        Dim OutBF As System.IO.StreamWriter = Nothing
        ' Holds the three CrLf-terminated lines built for one source row; it is cleared at the
        ' start of each row and written with a single call.
        Dim x As String = ""
        ' Two-digit year of the current row, reused as the first header field of the 02 and 03
        ' lines.
        Dim W年 As String

        tmpSQL = ""

        ' The row loop reads columns by their tb1_ aliases, so the order of this column list does
        ' not affect the file; field order is fixed only by the concatenation in the loop.
        ' Renaming an alias here without changing the matching dr(...) lookup makes that lookup
        ' throw at run time.
        tmpSQL = "select "
        ' NENDO, TCD and HCD feed the header of every line and the conditions passed to Refer and
        ' Refer2 for each row.
        tmpSQL += " tb1.NENDO as tb1_NENDO"
        tmpSQL += ",tb1.TCD as tb1_TCD"
        tmpSQL += ",tb1.HCD as tb1_HCD"
        ' NENDO is selected a second time under the same alias; both copies come from the same
        ' column, so whichever one the reader resolves by name gives the same value.
        tmpSQL += ",tb1.NENDO  as tb1_NENDO "

        ' Columns J0011 through J0063 fill the amount area of the 01 line, after the base-rate
        ' field computed from 基礎率.
        tmpSQL += ",tb1.J0011 as tb1_J0011"
        tmpSQL += ",tb1.J0012 as tb1_J0012"
        tmpSQL += ",tb1.J0013 as tb1_J0013"
        tmpSQL += ",tb1.J0015 as tb1_J0015"
        tmpSQL += ",tb1.J0016 as tb1_J0016"
        tmpSQL += ",tb1.J0017 as tb1_J0017"
        tmpSQL += ",tb1.J0018 as tb1_J0018"
        tmpSQL += ",tb1.J0019 as tb1_J0019"
        tmpSQL += ",tb1.J0021 as tb1_J0021"
        tmpSQL += ",tb1.J0022 as tb1_J0022"
        tmpSQL += ",tb1.J0023 as tb1_J0023"
        tmpSQL += ",tb1.J0025 as tb1_J0025"
        tmpSQL += ",tb1.J0026 as tb1_J0026"
        tmpSQL += ",tb1.J0027 as tb1_J0027"
        tmpSQL += ",tb1.J0028 as tb1_J0028"
        tmpSQL += ",tb1.J0029 as tb1_J0029"
        tmpSQL += ",tb1.J0031 as tb1_J0031"
        tmpSQL += ",tb1.J0032 as tb1_J0032"
        tmpSQL += ",tb1.J0033 as tb1_J0033"
        tmpSQL += ",tb1.J0035 as tb1_J0035"
        tmpSQL += ",tb1.J0036 as tb1_J0036"
        tmpSQL += ",tb1.J0037 as tb1_J0037"
        tmpSQL += ",tb1.J0038 as tb1_J0038"
        tmpSQL += ",tb1.J0039 as tb1_J0039"
        tmpSQL += ",tb1.J0041 as tb1_J0041"
        tmpSQL += ",tb1.J0042 as tb1_J0042"
        tmpSQL += ",tb1.J0043 as tb1_J0043"
        tmpSQL += ",tb1.J0045 as tb1_J0045"
        tmpSQL += ",tb1.J0046 as tb1_J0046"
        tmpSQL += ",tb1.J0047 as tb1_J0047"
        tmpSQL += ",tb1.J0048 as tb1_J0048"
        tmpSQL += ",tb1.J0049 as tb1_J0049"
        tmpSQL += ",tb1.J0051 as tb1_J0051"
        tmpSQL += ",tb1.J0052 as tb1_J0052"
        tmpSQL += ",tb1.J0053 as tb1_J0053"
        tmpSQL += ",tb1.J0055 as tb1_J0055"
        tmpSQL += ",tb1.J0056 as tb1_J0056"
        tmpSQL += ",tb1.J0057 as tb1_J0057"
        tmpSQL += ",tb1.J0058 as tb1_J0058"
        tmpSQL += ",tb1.J0059 as tb1_J0059"
        tmpSQL += ",tb1.J0061 as tb1_J0061"
        tmpSQL += ",tb1.J0062 as tb1_J0062"
        tmpSQL += ",tb1.J0063 as tb1_J0063"

        ' Columns J0071 through J0123 fill the amount area of the 02 line.
        tmpSQL += ",tb1.J0071 as tb1_J0071"
        tmpSQL += ",tb1.J0072 as tb1_J0072"
        tmpSQL += ",tb1.J0073 as tb1_J0073"
        tmpSQL += ",tb1.J0075 as tb1_J0075"
        tmpSQL += ",tb1.J0076 as tb1_J0076"
        tmpSQL += ",tb1.J0078 as tb1_J0078"
        tmpSQL += ",tb1.J0079 as tb1_J0079"
        tmpSQL += ",tb1.J0081 as tb1_J0081"
        tmpSQL += ",tb1.J0082 as tb1_J0082"
        tmpSQL += ",tb1.J0083 as tb1_J0083"
        tmpSQL += ",tb1.J0085 as tb1_J0085"
        tmpSQL += ",tb1.J0086 as tb1_J0086"
        tmpSQL += ",tb1.J0088 as tb1_J0088"
        tmpSQL += ",tb1.J0089 as tb1_J0089"
        tmpSQL += ",tb1.J0091 as tb1_J0091"
        tmpSQL += ",tb1.J0092 as tb1_J0092"
        tmpSQL += ",tb1.J0093 as tb1_J0093"
        tmpSQL += ",tb1.J0095 as tb1_J0095"
        tmpSQL += ",tb1.J0096 as tb1_J0096"
        tmpSQL += ",tb1.J0098 as tb1_J0098"
        tmpSQL += ",tb1.J0099 as tb1_J0099"
        tmpSQL += ",tb1.J0101 as tb1_J0101"
        tmpSQL += ",tb1.J0102 as tb1_J0102"
        tmpSQL += ",tb1.J0103 as tb1_J0103"
        tmpSQL += ",tb1.J0105 as tb1_J0105"
        tmpSQL += ",tb1.J0106 as tb1_J0106"
        tmpSQL += ",tb1.J0108 as tb1_J0108"
        tmpSQL += ",tb1.J0109 as tb1_J0109"
        tmpSQL += ",tb1.J0111 as tb1_J0111"
        tmpSQL += ",tb1.J0112 as tb1_J0112"
        tmpSQL += ",tb1.J0113 as tb1_J0113"
        tmpSQL += ",tb1.J0115 as tb1_J0115"
        tmpSQL += ",tb1.J0116 as tb1_J0116"
        tmpSQL += ",tb1.J0118 as tb1_J0118"
        tmpSQL += ",tb1.J0119 as tb1_J0119"
        tmpSQL += ",tb1.J0121 as tb1_J0121"
        tmpSQL += ",tb1.J0122 as tb1_J0122"
        tmpSQL += ",tb1.J0123 as tb1_J0123"

        ' Columns J0131 through J0152 open the amount area of the 03 line.
        tmpSQL += ",tb1.J0131 as tb1_J0131"
        tmpSQL += ",tb1.J0132 as tb1_J0132"
        tmpSQL += ",tb1.J0133 as tb1_J0133"
        tmpSQL += ",tb1.J0135 as tb1_J0135"
        tmpSQL += ",tb1.J0136 as tb1_J0136"
        tmpSQL += ",tb1.J0137 as tb1_J0137"
        tmpSQL += ",tb1.J0138 as tb1_J0138"
        tmpSQL += ",tb1.J0139 as tb1_J0139"
        tmpSQL += ",tb1.J0141 as tb1_J0141"
        tmpSQL += ",tb1.J0142 as tb1_J0142"
        tmpSQL += ",tb1.J0143 as tb1_J0143"
        tmpSQL += ",tb1.J0145 as tb1_J0145"
        tmpSQL += ",tb1.J0146 as tb1_J0146"
        tmpSQL += ",tb1.J0147 as tb1_J0147"
        tmpSQL += ",tb1.J0148 as tb1_J0148"
        tmpSQL += ",tb1.J0149 as tb1_J0149"
        tmpSQL += ",tb1.J0151 as tb1_J0151"
        tmpSQL += ",tb1.J0152 as tb1_J0152"

        ' J0161 through J0182 continue the 03 line directly after J0152.
        tmpSQL += ",tb1.J0161 as tb1_J0161"
        tmpSQL += ",tb1.J0162 as tb1_J0162"
        tmpSQL += ",tb1.J0163 as tb1_J0163"
        tmpSQL += ",tb1.J0165 as tb1_J0165"
        tmpSQL += ",tb1.J0166 as tb1_J0166"
        tmpSQL += ",tb1.J0167 as tb1_J0167"
        tmpSQL += ",tb1.J0168 as tb1_J0168"
        tmpSQL += ",tb1.J0169 as tb1_J0169"
        tmpSQL += ",tb1.J0171 as tb1_J0171"
        tmpSQL += ",tb1.J0172 as tb1_J0172"
        tmpSQL += ",tb1.J0173 as tb1_J0173"
        tmpSQL += ",tb1.J0175 as tb1_J0175"
        tmpSQL += ",tb1.J0176 as tb1_J0176"
        tmpSQL += ",tb1.J0177 as tb1_J0177"
        tmpSQL += ",tb1.J0178 as tb1_J0178"
        tmpSQL += ",tb1.J0179 as tb1_J0179"
        tmpSQL += ",tb1.J0181 as tb1_J0181"
        tmpSQL += ",tb1.J0182 as tb1_J0182"

        ' J0191 to J0193 close the 03 line; J0193 is the only column scaled by 100000000 before
        ' formatting.
        tmpSQL += ",tb1.J0191 as tb1_J0191"
        tmpSQL += ",tb1.J0192 as tb1_J0192"
        tmpSQL += ",tb1.J0193 as tb1_J0193"


        ' Every output row comes from JISY08K7 alone. The master tables are consulted only in the
        ' WHERE clause and, per row, through Refer and Refer2.
        tmpSQL += " from JISY08K7 as tb1 "


        ' An empty insurer number keeps all insurers of the prefecture, and a non-empty one adds
        ' an exact HCD match. Otherwise both branches carry the same conditions, so a change to
        ' any shared filter has to be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds and KBN are embedded as quoted literals with each single quote
            ' doubled. The prefecture goes through Val, so only a number reaches the SQL:
            ' Val("13") gives 13 and Val("") gives 0. A row is kept only if its TCD/HCD pair
            ' exists in 保険者マスタ, its 報告マスタ entry has J_FPD equal to 1, its HCD is none of the
            ' string codes 901 to 914, and its KBN equals gKBN. BETWEEN makes both year bounds
            ' inclusive.
            tmpSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                   & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                   & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                   & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                   & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                   & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same conditions as the other branch plus tb1.HCD equal to the numeric value of
            ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so an input of "012" is compared as 12.
            tmpSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                   & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                   & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                   & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                   & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                   & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                   & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If
        ' Output rows follow TCD, then HCD, ascending. Rows for several years of the same pair are
        ' not ordered among themselves by this clause.
        tmpSQL += " ORDER BY TCD ASC , HCD ASC "

        ' Set before the Try, but this value never reaches a caller: a normal exit assigns True at
        ' the end, and the Catch always rethrows.
        DJOY070411 = False

        ' Everything touching the file or the database runs inside this block, so Finally can
        ' release both and decide whether the file stays.
        Try
            Dim SJIS As System.Text.Encoding
            ' Code page 932 is Shift_JIS. Every character written is an ASCII digit, sign, space
            ' or CrLf, so each character takes one byte in the file.
            SJIS = System.Text.Encoding.GetEncoding(932)
            '1 create row data

            OUTCNT = 0
            ' OUTCNT is reset just before this, so the zero check in Finally reflects only this
            ' call. False overwrites any existing file at gPATH instead of appending. The file is
            ' created before the query runs, so it exists even when the query returns nothing,
            ' until Finally removes it.
            OutBF = New System.IO.StreamWriter(gPATH, False, SJIS)

            ' dbj.ExecuteSql2 receives the finished SQL text, and its result is used as an
            ' OdbcDataReader. The reader stays open while every row is formatted and is disposed
            ' in Finally.
            dr = dbj.ExecuteSql2(tmpSQL)

            ' With no matching rows nothing is written, OUTCNT stays 0, and Finally deletes the
            ' file.
            If dr.HasRows Then
                ' All three lines of a row are built before the next Read advances the reader.
                While dr.Read()
                    Dim W年度 As Date = CDate(dr("tb1_NENDO"))

                    '○レコード識別：　
                    W年 = DateTime.Parse(dr("tb1_NENDO")).ToString("yy") '下2ケタ

                    '○都道府県番号：　  
                    Dim W都道府県番号 As String
                    ' Val drops any non-numeric tail and the two-digit format pads: TCD 1 becomes
                    ' "01" and 13 stays "13". A value of 100 or more would print three digits and
                    ' widen the header.
                    W都道府県番号 = Val(dr("tb1_TCD")).ToString("00")
                    '○保険者：　　　    
                    Dim W保険者番号 As String

                    ' Refer is asked for OLDHCD of this row's insurer in 保険者マスタ. HCD and TCD are
                    ' concatenated unquoted into the condition, so they are compared as numbers
                    ' there.
                    W保険者番号 = Refer("保険者マスタ", "OLDHCD", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD")) '
                    ' A result of "0" is treated like an empty result, so both fall back to the
                    ' row's own HCD below.
                    If W保険者番号 = "0" Then
                        W保険者番号 = ""
                    End If
                    ' When no OLDHCD value is available, the row's HCD is used. Otherwise the
                    ' OLDHCD value is what the insurer field of all three lines shows.
                    If W保険者番号 = "" Then
                        ' The HCD taken from the reader only becomes a fixed three-digit field
                        ' through Val and the "000" format below.
                        W保険者番号 = dr("tb1_HCD")
                    Else
                        W保険者番号 = W保険者番号
                    End If
                    '④：事業所番号：
                    Dim W事業所番号 As String
                    ' Three-digit insurer field: 12 gives "012", and a non-numeric value gives
                    ' "000" because Val returns 0. A value of 1000 or more would print four
                    ' digits.
                    W事業所番号 = Val(W保険者番号).ToString("000")

                    '○作成年月日：　
                    Dim W作成年月日 As String
                    ' Today's date as two-digit year, month and day, six characters. It is taken
                    ' once per row, so the three lines of a row always carry the same date.
                    W作成年月日 = DateTime.Today.ToString("yyMMdd") '

                    Dim W証券種類 As String
                    ' DIV from 保険者マスタ via Refer2, printed with the one-digit format "0". Val turns
                    ' an empty or non-numeric result into 0, and a value of 10 or more would print
                    ' two digits.
                    W証券種類 = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")

                    Dim W基金割 As String
                    ' Refer2 fetches 率 from 基礎率 for the row's NENDO with 区分コード 13. Multiplying by
                    ' 100000000 turns a rate with eight decimal places into a whole number:
                    ' 0.01234567 becomes 1234567, later written as 0000001234567.
                    W基金割 = Refer2("基礎率", "率", "年度='" & dr("tb1_NENDO") & "'" _
                                                  & " AND " _
                                                  & "区分コード" _
                                                  & "=" _
                                                  & "13") * 100000000 + 0 '
                    ' Each line starts with a 16-character header, followed by 84 spaces up to
                    ' column 100. The header is the two-digit year, two-digit TCD, three-digit
                    ' insurer, two-digit line number, six-digit creation date and one-digit DIV.
                    ' Every amount then takes 13 characters: "0" for zero or positive values, "-"
                    ' for negative ones, then the absolute value in 12 digits with any fraction
                    ' rounded off by the format. For example 1234 becomes 0000000001234 and -1234
                    ' becomes -000000001234. The 01 line writes the base rate first, then J0011 to
                    ' J0063 in the order below.
                    x = ""
                    '①：レコード識別 
                    x = x & DateTime.Parse(dr("tb1_NENDO")).ToString("yy") '下2ケタ
                    '②：都道府県番号
                    x = x & Val(dr("tb1_TCD")).ToString("00")
                    '③：保険者番号
                    x = x & Val(W保険者番号).ToString("000")
                    '④：レコード番号
                    x = x & "01"
                    '⑤：作成年月日
                    x = x & W作成年月日 '
                    '⑥：証券種類
                    x = x & Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")
                    '⓻：空白
                    x = x & New String(" ", 84)
                    '収入・支出をDecimal型に変換してゼロパディング
                    '101：繰越金
                    x = x & If(W基金割 >= 0, "0" & Math.Abs(Decimal.Parse(W基金割)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W基金割)).ToString("000000000000"))
                    '支出金
                    '102：保険給付費
                    x = x & If(dr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"))
                    '103：退職者給付費
                    x = x & If(dr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"))
                    '104：老人保健法による拠出金  出産育児一時金に変更　2017/03/15  ※帳票とKJ042のみ
                    x = x & If(dr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"))
                    '105：前期高齢者納付金等
                    x = x & If(dr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"))
                    '106：後期高齢者支援金
                    x = x & If(dr("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000"))
                    '107：老人保健拠出金
                    x = x & If(dr("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0017"))).ToString("000000000000"))
                    '108：介護給付費納付金
                    x = x & If(dr("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"))
                    '109：病床転換支援金
                    x = x & If(dr("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"))
                    '110：出産育児一時金
                    x = x & If(dr("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0021"))).ToString("000000000000"))
                    '111：移送費              
                    x = x & If(dr("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0022"))).ToString("000000000000"))
                    '112：葬祭費
                    x = x & If(dr("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0023"))).ToString("000000000000"))
                    '113：高額療養費（高額療養費＋その他医療給付費）
                    x = x & If(dr("tb1_J0025") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0025"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0025"))).ToString("000000000000"))
                    '114：療養費等給付費     
                    x = x & If(dr("tb1_J0026") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0026"))).ToString("000000000000"))
                    '115：移送費一般
                    x = x & If(dr("tb1_J0027") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0027"))).ToString("000000000000"))
                    '116：葬祭費有上限
                    x = x & If(dr("tb1_J0028") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0028"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0028"))).ToString("000000000000"))
                    '117：出産手当金
                    x = x & If(dr("tb1_J0029") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0029"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0029"))).ToString("000000000000"))
                    '118：前期高齢者納付基金拠出金     
                    x = x & If(dr("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0031"))).ToString("000000000000"))
                    '119：老人保健事業費拠出金
                    x = x & If(dr("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0032"))).ToString("000000000000"))
                    '120：出産育児諸費
                    x = x & If(dr("tb1_J0033") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0033"))).ToString("000000000000"))
                    '121：保健事業費             
                    x = x & If(dr("tb1_J0035") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0035"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0035"))).ToString("000000000000"))
                    '122：事務費                 
                    x = x & If(dr("tb1_J0036") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0036"))).ToString("000000000000"))
                    '123：職員給与費
                    x = x & If(dr("tb1_J0037") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0037"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0037"))).ToString("000000000000"))
                    '124：審査支払手数料
                    x = x & If(dr("tb1_J0038") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0038"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0038"))).ToString("000000000000"))
                    '125：施設費
                    x = x & If(dr("tb1_J0039") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0039"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0039"))).ToString("000000000000"))
                    '126：財政安定化基金拠出金
                    x = x & If(dr("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0041"))).ToString("000000000000"))
                    '127：特定健康診査等事業費（前期分）（旧退職者医療給付費）
                    x = x & If(dr("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0042"))).ToString("000000000000"))
                    '128：国民健康保険団体連合会負担金 
                    x = x & If(dr("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0043"))).ToString("000000000000"))
                    '129：保険財政共同安定化事業
                    x = x & If(dr("tb1_J0045") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0045"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0045"))).ToString("000000000000"))
                    '130：高額医療費共同事業事業負担金
                    x = x & If(dr("tb1_J0046") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0046"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0046"))).ToString("000000000000"))
                    '131：特定健康診査等事業費（後期分）
                    x = x & If(dr("tb1_J0047") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0047"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0047"))).ToString("000000000000"))
                    '132：特別高額医療費共同事業拠出金
                    x = x & If(dr("tb1_J0048") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0048"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0048"))).ToString("000000000000"))
                    '133：特定健康診査等事業（後期分）
                    x = x & If(dr("tb1_J0049") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0049"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0049"))).ToString("000000000000"))
                    '134：保険料収納不足
                    x = x & If(dr("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0051"))).ToString("000000000000"))
                    '135：特定健康診査等基本健診・詳細健診・人間ドック
                    x = x & If(dr("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0052"))).ToString("000000000000"))
                    '136：特定健康診査等保健指導
                    x = x & If(dr("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0053"))).ToString("000000000000"))
                    '137：共通経費
                    x = x & If(dr("tb1_J0055") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0055"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0055"))).ToString("000000000000"))
                    '138：人間ドック検診委託料
                    x = x & If(dr("tb1_J0056") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0056"))).ToString("000000000000"))
                    '139：その他
                    x = x & If(dr("tb1_J0057") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0057"))).ToString("000000000000"))
                    '140：結核・感染症拠出金
                    x = x & If(dr("tb1_J0058") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0058"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0058"))).ToString("000000000000"))
                    '141：厚生労働省所管公益法人拠出金
                    x = x & If(dr("tb1_J0059") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0059"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0059"))).ToString("000000000000"))
                    '142：保険財政共同安定化本事業等拠出金(一般)
                    x = x & If(dr("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000"))
                    '143：保険財政共同安定化本事業等拠出金（後期分）
                    x = x & If(dr("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0062"))).ToString("000000000000"))
                    '144：保険料等還付金
                    x = x & If(dr("tb1_J0063") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0063"))).ToString("000000000000"))

                    ' The 01 line holds 44 amount fields, the base rate plus 43 columns, taking
                    ' 572 characters. So 100 + 572 + 352 spaces = 1024 characters before CrLf, as
                    ' long as every field keeps its nominal width. Adding or removing an amount
                    ' means shrinking or growing this padding by 13 to keep that length.
                    x = x & New String(" ", 352)
                    ' CrLf ends the 01 line; the 02 line is appended to the same string rather
                    ' than written separately.
                    x = x & ControlChars.CrLf

                    ' The 02 header reuses the per-row values computed above, which give the same
                    ' text the 01 line built inline from the same row.
                    x = x & W年
                    x = x & W都道府県番号
                    x = x & W事業所番号
                    ' Second line number; the three lines of one row differ in their header only
                    ' at this field.
                    x = x & "02"
                    x = x & W作成年月日
                    x = x & W証券種類
                    ' Same 84-space filler as the 01 line, so amounts begin at column 101 on every
                    ' line.
                    x = x & New String(" ", 84)

                    '保留金
                    '146：退職者給付拠出金
                    x = x & If(dr("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000"))
                    '147：老人保健拠出金（産科準拠分）
                    x = x & If(dr("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0072"))).ToString("000000000000"))
                    '148：前期高齢者納付金等（産科準拠分）
                    x = x & If(dr("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0073"))).ToString("000000000000"))
                    '149：後期高齢者支援金等（産科準拠分）
                    x = x & If(dr("tb1_J0075") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0075"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0075"))).ToString("000000000000"))
                    '150：老人保健事業費拠出金（産科準拠分）
                    x = x & If(dr("tb1_J0076") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0076"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0076"))).ToString("000000000000"))
                    '151：収納不足（別掲分）
                    x = x & If(dr("tb1_J0078") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0078"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0078"))).ToString("000000000000"))
                    '152：特定健診・保健指導事業費拠出金（母体組合分）
                    x = x & If(dr("tb1_J0079") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0079"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0079"))).ToString("000000000000"))
                    '153：特定健康診査等費用拠出金（母体組合分）
                    x = x & If(dr("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0081"))).ToString("000000000000"))
                    '154：一般保健事業費拠出金（母子衛生分）
                    x = x & If(dr("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0082"))).ToString("000000000000"))
                    '155：収納不足（別掲分）
                    x = x & If(dr("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0083"))).ToString("000000000000"))
                    '156：退職被保険者第三者納付金徴収支出（療養給付費等負担金）
                    x = x & If(dr("tb1_J0085") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0085"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0085"))).ToString("000000000000"))
                    '157：退職被保険者第三者納付金徴収支出（特定健康診査等負担金）
                    x = x & If(dr("tb1_J0086") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0086"))).ToString("000000000000"))
                    '158：家庭訪問
                    x = x & If(dr("tb1_J0088") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0088"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0088"))).ToString("000000000000"))
                    '159：国民健康保険団体連合会電算処理費負担金
                    x = x & If(dr("tb1_J0089") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0089"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0089"))).ToString("000000000000"))
                    '160：保険財政共同安定化事業拠出金（前期）
                    x = x & If(dr("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0091"))).ToString("000000000000"))
                    '161：保険財政共同安定化事業拠出金（後期）
                    x = x & If(dr("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0092"))).ToString("000000000000"))
                    '162：保険財政共同安定化事業交付金
                    x = x & If(dr("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0093"))).ToString("000000000000"))
                    '163：高額医療費共同事業事業負担金（産科準拠給付費分）
                    x = x & If(dr("tb1_J0095") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0095"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0095"))).ToString("000000000000"))
                    '164：特別高額医療費共同事業拠出金（産科準拠分）
                    x = x & If(dr("tb1_J0096") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0096"))).ToString("000000000000"))
                    '165：高額医療費共同事業医療費拠出金（産科準拠分）
                    x = x & If(dr("tb1_J0098") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0098"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0098"))).ToString("000000000000"))
                    '166：特別高額医療費共同事業医療費拠出金（産科準拠分）
                    x = x & If(dr("tb1_J0099") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0099"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0099"))).ToString("000000000000"))
                    '167：特定健診・保健指導事業費拠出金（産科準拠分）
                    x = x & If(dr("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0101"))).ToString("000000000000"))
                    '168：特定健康診査等費用拠出金（産科準拠分）
                    x = x & If(dr("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0102"))).ToString("000000000000"))
                    '169：一般保健事業費拠出金（母子衛生分）（産科準拠分）
                    x = x & If(dr("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0103"))).ToString("000000000000"))
                    '170：退職被保険者第三者収納不足戻し入れ
                    x = x & If(dr("tb1_J0105") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0105"))).ToString("000000000000"))
                    '171：退職被保険者等第三者納付金徴収支出（特定健康診査等負担金）
                    x = x & If(dr("tb1_J0106") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0106"))).ToString("000000000000"))
                    '172：外来分（70歳以上）
                    x = x & If(dr("tb1_J0108") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0108"))).ToString("000000000000"))
                    '173：入院分（70歳以上）
                    x = x & If(dr("tb1_J0109") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0109"))).ToString("000000000000"))
                    '174：外来分（70～74）
                    x = x & If(dr("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0111"))).ToString("000000000000"))
                    '175：入院分（70～74）
                    x = x & If(dr("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0112"))).ToString("000000000000"))
                    '176：外来分（69歳以下）
                    x = x & If(dr("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0113"))).ToString("000000000000"))
                    '177：入院分（69歳以下）
                    x = x & If(dr("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0115"))).ToString("000000000000"))
                    '178：食事（一般）
                    x = x & If(dr("tb1_J0116") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0116"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0116"))).ToString("000000000000"))
                    '179：食事（低所得II）
                    x = x & If(dr("tb1_J0118") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0118"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0118"))).ToString("000000000000"))
                    '180：食事（低所得I）
                    x = x & If(dr("tb1_J0119") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0119"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0119"))).ToString("000000000000"))
                    '181：生活療養（一般）
                    x = x & If(dr("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0121"))).ToString("000000000000"))
                    '182：生活療養（低所得者）
                    x = x & If(dr("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0122"))).ToString("000000000000"))
                    ' J0123 is the last of 38 amount fields on the 02 line, in the same
                    ' sign-plus-12-digit format.
                    x = x & If(dr("tb1_J0123") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0123"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0123"))).ToString("000000000000"))

                    ' 38 fields take 494 characters, and 100 + 494 + 430 = 1024, giving the 02
                    ' line the same length as the 01 line.
                    x = x & New String(" ", 430)
                    ' Ends the 02 line.
                    x = x & ControlChars.CrLf

                    ' The 03 header uses the same stored year, prefecture and insurer values as
                    ' the 02 line.
                    x = x & W年
                    x = x & W都道府県番号
                    x = x & W事業所番号
                    ' Third and last line number written for each row.
                    x = x & "03"
                    x = x & W作成年月日
                    x = x & W証券種類
                    ' Filler up to column 100 before the 03 amounts start.
                    x = x & New String(" ", 84)
                    '184：介護給付費納付金（産科準拠分）
                    x = x & If(dr("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0131"))).ToString("000000000000"))
                    '185：病床転換支援金（産科準拠分）
                    x = x & If(dr("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0132"))).ToString("000000000000"))
                    '186：出産育児一時金（産科準拠分）
                    x = x & If(dr("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0133"))).ToString("000000000000"))
                    '187：移送費（産科準拠分）
                    x = x & If(dr("tb1_J0135") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0135"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0135"))).ToString("000000000000"))
                    '188：葬祭費（産科準拠分）
                    x = x & If(dr("tb1_J0136") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0136"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0136"))).ToString("000000000000"))
                    '189：高額療養費（産科準拠分）
                    x = x & If(dr("tb1_J0137") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0137"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0137"))).ToString("000000000000"))
                    '190：療養費等給付費（産科準拠分）
                    x = x & If(dr("tb1_J0138") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0138"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0138"))).ToString("000000000000"))
                    '191：葬祭費（産科準拠分）上限あり
                    x = x & If(dr("tb1_J0139") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0139"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0139"))).ToString("000000000000"))

                    '********特別給付金
                    '203：被用者保険等保険者拠出金（204を除く）
                    x = x & If(dr("tb1_J0141") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0141"))).ToString("000000000000"))
                    '204：被用者保険等保険者拠出金（高齢者医療制度円滑な加入の促進）
                    x = x & If(dr("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0142"))).ToString("000000000000"))
                    '205：高額医療・高額介護合算療養費
                    x = x & If(dr("tb1_J0143") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0143"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0143"))).ToString("000000000000"))
                    '206：母子家庭等医療費補助金等返納金
                    x = x & If(dr("tb1_J0145") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0145"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0145"))).ToString("000000000000"))
                    '207：特別給付金返還金
                    x = x & If(dr("tb1_J0146") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0146"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0146"))).ToString("000000000000"))
                    '208：子ども手当拠出金
                    x = x & If(dr("tb1_J0147") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0147"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0147"))).ToString("000000000000"))
                    '自治体国民健康保険運営費等補助金等
                    '209：被用者保険等保険者拠出金（支援分)
                    x = x & If(dr("tb1_J0148") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0148"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0148"))).ToString("000000000000"))
                    '210：基盤安定繰入金（保険者努力支援制度）
                    x = x & If(dr("tb1_J0149") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0149"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0149"))).ToString("000000000000"))
                    '修正後期 20200121
                    '211：後期高齢者等納付金 
                    x = x & If(dr("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0151"))).ToString("000000000000"))
                    '212：後期高齢者図書年金納付金
                    x = x & If(dr("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0152"))).ToString("000000000000"))

                    '次協
                    '218：その他（一般）
                    x = x & If(dr("tb1_J0161") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0161"))).ToString("000000000000"))
                    '219：その他（産科）
                    x = x & If(dr("tb1_J0162") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0162"))).ToString("000000000000"))

                    '224：被用者保険等保険者拠出金(支援分)（一般）
                    x = x & If(dr("tb1_J0163") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0163"))).ToString("000000000000"))
                    '229：基盤安定繰入金（子ども・子育て支援金）
                    x = x & If(dr("tb1_J0165") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0165"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0165"))).ToString("000000000000"))
                    '230：基盤安定繰入金（保険者努力支援制度）（一般）
                    x = x & If(dr("tb1_J0166") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0166"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0166"))).ToString("000000000000"))
                    '231：－あまり－(70歳以上）
                    x = x & If(dr("tb1_J0167") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0167"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0167"))).ToString("000000000000"))
                    '232：－あまり－(70～74）
                    x = x & If(dr("tb1_J0168") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0168"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0168"))).ToString("000000000000"))
                    '233：－あまり－(69歳以下）
                    x = x & If(dr("tb1_J0169") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0169"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0169"))).ToString("000000000000"))
                    '235：子ども・子育て支援金
                    x = x & If(dr("tb1_J0171") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0171"))).ToString("000000000000"))
                    '236：介護給付費納付金
                    x = x & If(dr("tb1_J0172") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0172"))).ToString("000000000000"))
                    '237：葬祭費
                    x = x & If(dr("tb1_J0173") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0173"))).ToString("000000000000"))
                    '238：特定健康診査等事業費（仮称）
                    x = x & If(dr("tb1_J0175") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0175"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0175"))).ToString("000000000000"))
                    '239：事務費
                    x = x & If(dr("tb1_J0176") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0176"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0176"))).ToString("000000000000"))
                    '240：職員給与費
                    x = x & If(dr("tb1_J0177") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0177"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0177"))).ToString("000000000000"))
                    '241：保険財政共同安定化事業交付金（産科準拠）
                    x = x & If(dr("tb1_J0178") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0178"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0178"))).ToString("000000000000"))
                    '242：保険財政共同安定化事業交付金（一般）
                    x = x & If(dr("tb1_J0179") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0179"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0179"))).ToString("000000000000"))
                    '243：ー あまりー(70歳以上)（一般）
                    x = x & If(dr("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0181"))).ToString("000000000000"))
                    '244保険財政共同安定化事業交付金（修正後・後期高齢者）
                    x = x & If(dr("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0182"))).ToString("000000000000"))
                    '次協2019年度中
                    '007：被保険者数　0中分
                    x = x & If(dr("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0191"))).ToString("000000000000"))
                    ' J0192 is written as a plain 13-character amount. The J0193 value that
                    ' follows is first multiplied by 100000000, so 0.12345678 becomes
                    ' 0000012345678, matching the eight decimal places in its label.
                    x = x & If(dr("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0192"))).ToString("000000000000"))
                    '269：28．基金率：　(0.00000000)
                    x = x & If(dr("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0193") * 100000000)).ToString("000000000000"))

                    ' The 03 line holds 39 amount fields, taking 507 characters, and 100 + 507 +
                    ' 417 = 1024, so all three lines share one width.
                    x = x & New String(" ", 417)
                    ' The 03 line of each row also ends in CrLf, so the file ends with a line
                    ' break after its last line.
                    x = x & ControlChars.CrLf

                    ' One Write per source row puts its three lines into the file together. A
                    ' conversion error on any field throws before this call, so none of that row's
                    ' lines reach the file.
                    OutBF.Write(x)
                    ' OUTCNT counts source rows, not lines; each increment stands for three lines,
                    ' so 5 rows give 15 lines.
                    OUTCNT = OUTCNT + 1
                End While
            End If

            ' Close flushes the buffered text to disk; the later Dispose in Finally has no further
            ' effect once the writer is closed.
            OutBF.Close()

        Catch ex As Exception
            ' The original exception becomes the InnerException and its message gets the method
            ' name in front. After this only the Finally block runs.
            Throw New Exception("DJOY070411 " & ex.Message, ex)

        Finally
            ' On the failure path Close was skipped, so the writer must be released here before
            ' the delete below can remove the file.
            If OutBF IsNot Nothing Then OutBF.Dispose()

            ' Runs on success and failure alike: when no row was written, the file created above
            ' is removed. OUTCNT is not reset on exit, so it keeps this call's row count after the
            ' method returns.
            If OUTCNT = 0 And (IO.File.Exists(gPATH)) Then
                File.Delete(gPATH)
            Else
                ' This method adds to JISCNT but never resets it, so it sums written rows over
                ' successive calls.
                JISCNT = JISCNT + OUTCNT
            End If

            If dr IsNot Nothing Then
                ' The reader is disposed last, after the file decision, whether or not any row was
                ' read.
                dr.Dispose()
            End If

        End Try

        ' Reached only when the Try completed, because the Catch always rethrows.
        DJOY070411 = True
    End Function
End Class
