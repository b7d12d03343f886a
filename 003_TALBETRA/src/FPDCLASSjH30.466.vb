' Builds a fixed-width text file in code page 932 (Shift-JIS) with four records for each selected
' row of JISY082. DJOY07015 builds one SELECT filtered by a year range, a prefecture code and an
' optional insurer code. It reads the rows through dbj.ExecuteSql2 and, for each row, joins a
' 100-character prefix to signed 13-character numeric fields. The insurer code, the DIV digit and
' a 基礎率 rate come from lookups through Refer and Refer2. The method shares OUTCNT and JISCNT with
' the rest of the class: OUTCNT counts this run's rows, JISCNT collects the counts across calls,
' and a run that writes no rows deletes its file.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 自立支援　日常生活　ファイル作成
    ''' </summary>
    Public Function DJOY07015(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String _
                               , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader
        ' before disposing it.
        Dim rs As Odbc.OdbcDataReader = Nothing
        ' The statement is built by appending fragments, and each fragment begins with its own
        ' space or comma, so new columns or conditions must keep that leading separator or the
        ' text runs together.
        Dim SQL As String = ""
        ' Holds one row's whole output, all four records and their line breaks, and is written
        ' with a single Write call once the row is complete.
        Dim wHD1 As String = ""
        ' Every column is renamed tb1_ plus its own name, and the reader is indexed by those
        ' aliases below, so a column read below but missing from this list makes the reader lookup
        ' fail at run time.
        SQL = "select "
        SQL += " tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        '年度
        SQL += ",tb1.NENDO  as tb1_NENDO "

        ' The J columns are grouped by the record they feed: J0011 to J0062 go to record 01, J0071
        ' to J0122 to record 02, and J0131 to J0193 to record 03. The write statements below use
        ' exactly this set in this order, so a column added here needs a matching write in the
        ' right record.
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

        ' The ten input flags feed record 04, which appends them as text with no numeric
        ' formatting or padding of their own.
        SQL += ",tb1.入力フラグ01 AS tb1_入力フラグ01"
        SQL += ",tb1.入力フラグ02 AS tb1_入力フラグ02"
        SQL += ",tb1.入力フラグ03 AS tb1_入力フラグ03"
        SQL += ",tb1.入力フラグ04 AS tb1_入力フラグ04"
        SQL += ",tb1.入力フラグ05 AS tb1_入力フラグ05"
        SQL += ",tb1.入力フラグ06 AS tb1_入力フラグ06"
        SQL += ",tb1.入力フラグ07 AS tb1_入力フラグ07"
        SQL += ",tb1.入力フラグ08 AS tb1_入力フラグ08"
        SQL += ",tb1.入力フラグ09 AS tb1_入力フラグ09"
        SQL += ",tb1.入力フラグ10 AS tb1_入力フラグ10"

        ' The two forms of the WHERE clause differ only in the insurer filter; the year,
        ' prefecture, master-existence, report-flag and 901–914 exclusion conditions are the same
        ' in both.
        SQL += " from JISY082 as tb1 "
        'WHERE条件
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer code, every insurer of the prefecture in the year range is selected.
            ' Single quotes in the year strings are doubled before they are placed inside quotes.
            ' The prefecture code goes through Val, so "13" becomes 13 and non-numeric text
            ' becomes 0. When 報告マスタ has no row for the pair, the report-flag subquery yields NULL,
            ' NULL=1 is not true, and that insurer is left out.
            SQL += " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and  " &
                    " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                    " and  " &
                    " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and  " &
                    " (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                    "  and  " &
                    " HCD=tb1.HCD)=1" &
                    " and " &
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' With an insurer code, HCD is compared with Val of it, so a code such as "027" is
            ' sent as 27. Codes 901 to 914 are still excluded, so passing one of them selects
            ' nothing and the file is deleted.
            SQL += " where " &
                   " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                   "  and  " &
                   " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                   "  and  " &
                   " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
                    " and  " &
                    " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and  " &
                    " (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                    "  and  " &
                    " HCD=tb1.HCD)=1" &
                    " and " &
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Rows come out grouped by prefecture and then by insurer, so all records of one insurer
        ' are adjacent; this query sets no order for the years within one insurer.
        SQL += " ORDER BY TCD ASC , HCD ASC "
        ' Any failure leaves through the rethrow in the Catch, so a caller sees either True or an
        ' exception, never this False.
        DJOY07015 = False
        ' Declared outside the Try so the Finally block can dispose it when opening or writing
        ' fails.
        Dim SW As System.IO.StreamWriter = Nothing
        ' One Try covers every step from opening the file to the last write, so the Finally
        ' cleanup runs after a failure at any of them.
        Try
            '2015/01/19 character set utf8→sjis
            Dim FN As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is a class-level counter. It is reset before the file is opened so that only
            ' this run's rows are added to JISCNT.
            OUTCNT = 0
            ' False for append means an existing file at gPATH is overwritten. The file exists
            ' from here on even if no row is written, which is why the Finally block checks OUTCNT
            ' before deleting it.
            SW = New System.IO.StreamWriter(gPATH, False, FN)

            'SQL実行
            rs = dbj.ExecuteSql2(SQL)
            ' When the query returns nothing, the loop is skipped, an empty file is closed, and
            ' the Finally block removes it.
            If rs.HasRows Then
                Dim wDate As Date
                ' Each row read produces one block of four records.
                While rs.Read


                    Dim work年度 As String
                    wDate = rs("tb1_NENDO")
                    ' The year part of every prefix comes from parsing NENDO as a date and keeping
                    ' two digits; a value that parses to 1 April 2019 gives "19". A NENDO that
                    ' Date.Parse cannot read throws and stops the whole file.
                    work年度 = Date.Parse(rs("tb1_NENDO")).ToString("yy")

                    Dim work都道府県 As Double = Val(rs("tb1_TCD"))
                    ' Two-digit prefecture: TCD 1 becomes "01". A value of 100 or more would print
                    ' three digits and shift every later column of the record.
                    Dim work都道府県2桁 As String = work都道府県.ToString("00")

                    Dim work保険者 As String
                    ' OLDHCD from 保険者マスタ for this row's HCD and TCD is preferred as the insurer
                    ' code written to the file. A result of "0" is treated like an empty one, and
                    ' both fall back to the row's own HCD.
                    work保険者 = Refer("保険者マスタ", "OLDHCD", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))
                    If work保険者 = "0" Then
                        work保険者 = ""
                    End If
                    If work保険者 = "" Then
                        work保険者 = rs("tb1_HCD")
                    End If

                    ' Three-digit insurer: OLDHCD "0" with HCD 27 gives "027".
                    Dim work保険者3桁 As String = Val(work保険者).ToString("000")
                    ' Today's date as yyMMdd, not the data year, read again for every row.
                    Dim work出力日 As String = CDate(Date.Today).ToString("yyMMdd")
                    ' DIV from 保険者マスタ becomes the one-character sequence field; a value of 10 or
                    ' more would print two digits and lengthen the prefix.
                    Dim work連番 As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")

                    ' The rate for the row's year under 区分コード 09 in 基礎率 is multiplied by
                    ' 100,000,000, so eight decimal places become integer digits; 0.0123 becomes
                    ' 1230000 and is later written as "0000001230000".
                    Dim work基礎率 As String = Refer2("基礎率", "率", "年度='" & rs("tb1_NENDO") & "'" _
                                                                    & " AND " & "区分コード" & "=" & "09") * 100000000 + 0

                    ' Cleared for each row so no text from the previous row is carried into this
                    ' one.
                    wHD1 = ""

                    wHD1 += Date.Parse(rs("tb1_NENDO")).ToString("yy")
                    wHD1 += Val(rs("tb1_TCD")).ToString("00")
                    wHD1 += Val(work保険者).ToString("000")
                    ' Record 01 builds its prefix inline, except the date (work出力日), from the same
                    ' expressions that produced work年度 through work連番. Both must change together, or record 01 will disagree
                    ' with records 02 to 04 of the same row.
                    wHD1 += "01"
                    ' Record type 01 follows the seven-character key of year, prefecture and
                    ' insurer, then comes the six-digit date and the DIV digit, which makes 16
                    ' characters before the padding.
                    wHD1 += work出力日
                    ' A second DIV lookup with the same condition as work連番, so record 01 gets the
                    ' same digit as the other records of the row.
                    wHD1 += Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    ' 84 spaces bring the prefix to 100 characters in every record type, so
                    ' numeric data starts at column 101 when DIV is one digit.
                    wHD1 += Space(84)


                    ' Each numeric field is 13 characters: a sign character, "0" for zero or
                    ' positive and "-" for negative, followed by the absolute value padded to 12
                    ' digits. So 56 becomes "0000000000056" and -1234 becomes "-000000001234". The
                    ' format has no decimal point, so a fraction is rounded to a whole number, and
                    ' a value with more than 12 integer digits prints longer and shifts the rest
                    ' of the record.
                    wHD1 += If(work基礎率 >= 0, "0" & Math.Abs(Decimal.Parse(work基礎率)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work基礎率)).ToString("000000000000"))
                    ' J0011 through J0062 follow in select-list order, 42 fields, which with the
                    ' rate makes 43 fields of 13 characters, 559 characters in all.
                    wHD1 += If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0021"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0022"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0023"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0025") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0025"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0025"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0026") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0026"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0027") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0027"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0028") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0028"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0028"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0029") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0029"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0029"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0031"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0032"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0033") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0033"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0035") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0035"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0035"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0036") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0036"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0037") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0037"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0037"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0038") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0038"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0038"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0039") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0039"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0039"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0041"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0042"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0043"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0045") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0045"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0045"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0046") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0046"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0046"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0047") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0047"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0047"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0048") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0048"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0048"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0049") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0049"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0049"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0051"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0052"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0053"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0055") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0055"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0055"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0056") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0056"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0057") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0057"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0058") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0058"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0058"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0059") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0059"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0059"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0061"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0062"))).ToString("000000000000"))
                    ' 365 spaces finish record 01: 100 + 559 + 365 = 1024 characters before the
                    ' line break.
                    wHD1 += Space(365)
                    ' A CRLF separates the records inside wHD1 and also ends the block, so each
                    ' row adds exactly four lines to the file.
                    wHD1 += vbCrLf
                    ' Records 02 to 04 reuse the prefix values computed at the top of the row
                    ' instead of rebuilding them.
                    wHD1 += work年度
                    wHD1 += work都道府県2桁
                    wHD1 += work保険者3桁
                    wHD1 += "02"
                    wHD1 += work出力日
                    wHD1 += work連番
                    wHD1 += Space(84)

                    ' Record 02 carries J0071 to J0122, 37 fields of 13 characters, 481 characters
                    ' in all.
                    wHD1 += If(rs("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0071"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0072"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0073"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0075") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0075"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0075"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0076") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0076"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0076"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0078") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0078"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0078"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0079") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0079"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0079"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0081"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0082"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0083"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0085") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0085"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0085"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0086") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0086"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0088") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0088"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0088"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0089") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0089"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0089"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0091"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0092"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0093"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0095") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0095"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0095"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0096") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0096"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0098") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0098"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0098"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0099") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0099"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0099"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0101"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0102"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0103"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0105") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0105"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0106") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0106"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0108") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0108"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0109") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0109"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0111"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0112"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0113"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0115"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0116") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0116"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0116"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0118") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0118"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0118"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0119") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0119"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0119"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0121"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0122"))).ToString("000000000000"))

                    ' 443 spaces: 100 + 481 + 443 = 1024, the same length as record 01.
                    wHD1 += Space(443)
                    wHD1 += vbCrLf
                    wHD1 += work年度
                    wHD1 += work都道府県2桁
                    wHD1 += work保険者3桁
                    wHD1 += "03"
                    wHD1 += work出力日
                    wHD1 += work連番
                    wHD1 += Space(84)


                    ' Record 03 carries J0131 to J0193, 39 fields, 507 characters.
                    wHD1 += If(rs("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0131"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0132"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0133"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0135") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0135"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0135"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0136") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0136"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0136"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0137") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0137"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0137"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0138") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0138"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0138"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0139") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0139"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0139"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0141") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0141"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0142"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0143") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0143"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0143"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0145") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0145"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0145"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0146") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0146"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0146"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0147") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0147"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0147"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0148") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0148"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0148"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0149") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0149"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0149"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0151"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0152"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0161") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0161"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0162") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0162"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0163") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0163"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0165") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0165"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0165"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0166") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0166"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0166"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0167") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0167"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0167"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0168") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0168"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0168"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0169") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0169"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0169"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0171") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0171"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0172") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0172"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0173") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0173"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0175") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0175"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0175"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0176") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0176"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0176"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0177") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0177"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0177"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0178") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0178"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0178"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0179") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0179"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0179"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0181"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0182"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0191"))).ToString("000000000000"))
                    wHD1 += If(rs("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0192"))).ToString("000000000000"))
                    ' Only J0193 is scaled by 100,000,000 before formatting, as the 基礎率 rate is,
                    ' so eight decimal places are kept as digits; 0.5 is written as
                    ' "0000050000000". The sign test still uses the unscaled value.
                    wHD1 += If(rs("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0193") * 100000000)).ToString("000000000000"))

                    ' 417 spaces: 100 + 507 + 417 = 1024.
                    wHD1 += Space(417)
                    wHD1 += vbCrLf
                    wHD1 += work年度
                    wHD1 += work都道府県2桁
                    wHD1 += work保険者3桁
                    ' Record 04 carries the ten input flags as raw text rather than as signed
                    ' numeric fields.
                    wHD1 += "04"
                    wHD1 += work出力日
                    wHD1 += work連番
                    wHD1 += Space(84)

                    '入力フラグ
                    wHD1 &= rs("tb1_入力フラグ01")
                    ' The flags are appended with no width control, so the record reaches 1024
                    ' characters only when each flag holds exactly one character.
                    wHD1 &= rs("tb1_入力フラグ02")
                    wHD1 &= rs("tb1_入力フラグ03")
                    wHD1 &= rs("tb1_入力フラグ04")
                    wHD1 &= rs("tb1_入力フラグ05")
                    wHD1 &= rs("tb1_入力フラグ06")
                    wHD1 &= rs("tb1_入力フラグ07")
                    wHD1 &= rs("tb1_入力フラグ08")
                    wHD1 &= rs("tb1_入力フラグ09")
                    wHD1 &= rs("tb1_入力フラグ10")

                    ' 914 spaces close record 04: with ten one-character flags, 100 + 10 + 914 =
                    ' 1024.
                    wHD1 += Space(914)
                    wHD1 += vbCrLf
                    ' All four records of one row are written together, so a failure while
                    ' building a row writes nothing for that row.
                    SW.Write(wHD1)
                    ' Counts rows, not lines; the file holds four lines for each counted row.
                    OUTCNT += 1
                End While


            End If
            ' Closing flushes the buffered text before the Finally block runs; the later Dispose
            ' on the closed writer has nothing left to do.
            SW.Close()

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception; the Finally block runs before the caller receives it.
            Throw New Exception("DJOY07015 " & ex.Message, ex)

        Finally
            ' Releases the file handle first, so the file is no longer held open when the next
            ' step may delete it.
            If SW IsNot Nothing Then SW.Dispose()
            ' A run that wrote no rows removes its file, so an empty output never stays on disk;
            ' otherwise this run's row count is added to the class total JISCNT. After a failure
            ' partway through, rows already written stay in the file and are still added to
            ' JISCNT.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then System.IO.File.Delete(gPATH) Else JISCNT += OUTCNT
            ' Disposed last, on success and on failure; it is still Nothing if the query itself
            ' threw.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        ' Reached only when no exception escaped, so True means the file was written, or removed
        ' when there were no rows.
        DJOY07015 = True
    End Function

End Class
