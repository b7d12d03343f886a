' Exports yearly per-insurer figures for a range of years to a fixed-width text file. DJOY07033
' builds one SQL query over JISY0932, filtered by year range, prefecture and optionally one
' insurer, and runs it through dbj. Each returned row becomes three lines tagged 01, 02 and 03,
' which share a 16-character header made from the row's year, prefecture, insurer code, today's
' date and a DIV digit. Each line is padded to 1024 characters. Refer and Refer2 are called once
' per row for the replacement insurer code, the DIV digit and a scaled rate. The class-level
' counters OUTCNT and JISCNT carry the row count out: a run that wrote nothing deletes its file,
' and any other run adds its count to JISCNT.
Option Strict Off
Imports System.IO
Imports System.IO.File
Imports System.Text
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes the export for the years g開始年度 to g終了年度 inclusive, compared as strings in a BETWEEN,
    ''' for the prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and, when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is not empty, only that insurer.
    ''' The file goes to gPATH. Every failure is rethrown, so the method either returns True or
    ''' throws, and the False set at the start never reaches a caller.
    ''' </summary>
    Public Function DJOY07033(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        '健康増進受診者データ出力処理 共通部
        Dim SR As OdbcDataReader = Nothing
        ' The query is built by string concatenation, and each column gets a tb1_ alias. The
        ' reader lookups below use those aliases as keys, so renaming an alias here means changing
        ' every matching SR("...") key. Looking up a name that is not in the result makes
        ' OdbcDataReader throw.
        Dim SQL As String = ""
        ' Holds the three CrLf-terminated lines for the current source row. It is cleared at the
        ' start of each row and written in a single Write call, so a row's three lines reach the
        ' file together.
        Dim WW_DATA As String = ""

        'SQL文の編集
        SQL = "select "
        ' NENDO feeds both the two-digit year in the header and the year condition of the 基礎率 rate
        ' lookup.
        SQL += " tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.NENDO  as tb1_NENDO "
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
        ' The tb1 alias qualifies the main table's columns, so they can be told apart from the
        ' same-named TCD and HCD columns inside the correlated subqueries.
        SQL += " from JISY0932 as tb1 "

        ' An empty insurer number selects every insurer in the prefecture. Otherwise the Else
        ' branch adds an HCD equality. Both branches double single quotes in the year strings so
        ' they stay inside their literals. The prefecture passes through Val, so only a number is
        ' embedded: "13" becomes 13, and non-numeric text becomes 0, which matches no TCD unless
        ' one is 0.
        If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "") Then      '都道府県単位指定あり
            ' Each row must also pass three checks. The insurer must exist in 保険者マスタ under the
            ' same TCD. The J_FPD value in 報告マスタ must equal 1, and a missing 報告マスタ row gives NULL,
            ' which fails the comparison. HCD must not be one of the string codes 901 to 914.
            SQL = SQL & " where " & " tb1.NENDO between '" & Microsoft.VisualBasic.Strings.Replace(g開始年度, "'", "''") & "' and '" & Microsoft.VisualBasic.Strings.Replace(g終了年度, "'", "''") & "' " & _
                                  "  and " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                                  " and " & _
                                  "  EXISTS(SELECT HCD FROM" & " " & "保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                                  "  and " & " " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & " " & " and " & " " & " HCD=tb1.HCD)=1" & _
                                  " and " & " " & _
                                  "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same conditions as the prefecture-wide branch plus tb1.HCD equal to the numeric
            ' value of the insurer number. For example, "0012" passes through Val and is embedded
            ' as 12.
            SQL = SQL & " where " & " tb1.NENDO between '" & Microsoft.VisualBasic.Strings.Replace(g開始年度, "'", "''") & "' and '" & Microsoft.VisualBasic.Strings.Replace(g終了年度, "'", "''") & "' " & _
                                  "  and " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                                  "   and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                                  " and " & _
                                  "  EXISTS(SELECT HCD FROM" & " " & "保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                                  "  and " & " " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & " " & " and " & " " & " HCD=tb1.HCD)=1" & _
                                  " and " & " " & _
                                  "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Output lines are grouped by prefecture, then insurer. NENDO is not part of the sort, so
        ' this clause leaves the order of several years for one insurer open.
        SQL += " ORDER BY TCD ASC , HCD ASC "

        ' Stays False only if an exception escapes before the end. Because the Catch rethrows, a
        ' caller never receives this value.
        DJOY07033 = False
        ' Declared outside the Try so the Finally block can dispose it even when opening the file
        ' or a later step fails.
        Dim sw As System.IO.StreamWriter = Nothing
        Try

            ' Code page 932 encodes digits, minus signs and spaces as one byte each. Every line
            ' therefore takes 1024 bytes plus CrLf, as long as the fields keep their expected
            ' widths.
            Dim e As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is reset here and decides in Finally whether the file is deleted. It counts
            ' insurer-year rows, and each row produces three lines, so the file holds 3 × OUTCNT
            ' lines. The writer below overwrites any existing file at gPATH.
            OUTCNT = 0
            '出力用にファイルを開く
            sw = New System.IO.StreamWriter(gPATH, False, e)
            'SQL実行
            SR = dbj.ExecuteSql2(SQL)
            ' With no rows, the file has already been created empty. OUTCNT stays 0, so the
            ' Finally block deletes it.
            If SR.HasRows = True Then
                While SR.Read()
                    Dim wk As String: wk = ""
                    Dim seinen As String
                    Dim tcd As String
                    Dim hcdWk As String
                    Dim hcd As String
                    Dim nendo As String
                    Dim dat As String
                    Dim f予 As String

                    '作成した年
                    Dim nenGetu As Date = CDate(SR("tb1_NENDO"))
                    ' NENDO must parse as a date under the current culture, or the row throws and
                    ' the whole export aborts. Only the year is used: a value that parses to a
                    ' date in 2023 gives "23".
                    nenGetu = Date.Parse(SR("tb1_NENDO"))
                    wk = nenGetu.ToString("yy")
                    seinen = wk

                    ' Gives the prefecture a fixed two-character field, for example TCD 1 becomes
                    ' "01". A value above 99 would widen the header and shift every later column.
                    tcd = Val(SR("tb1_TCD")).ToString("00")

                    'CSVデータの県内一連番号の項は、保険者番号ではなく保険者統一コードを入力する
                    wk = Refer("保険者マスタ", "OLDHCD", "HCD=" & SR("tb1_HCD") & " and TCD=" & SR("tb1_TCD"))
                    '2020/09/30 保険者統一コード(119～)付与したデータは新統一番号をセット
                    If wk = "0" Then wk = ""
                    ' When 保険者マスタ holds an OLDHCD for this insurer, that code replaces HCD in the
                    ' output. A lookup result of "0" or empty keeps HCD. For example, OLDHCD "0"
                    ' with HCD 12 writes "012", and OLDHCD "119" writes "119".
                    hcdWk = If(wk = "", SR("tb1_HCD"), wk)
                    ' Three-digit insurer field. The database HCD is still used, through
                    ' SR("tb1_HCD"), for every lookup, so only the written code changes.
                    hcd = Val(hcdWk).ToString("000")

                    '作成日付
                    nenGetu = Date.Today
                    ' Despite its name, nendo holds the run date as yyMMdd, the same for all rows
                    ' of one run. For example, a run on 5 March 2024 writes "240305".
                    nendo = nenGetu.ToString("yyMMdd")

                    '様式１～
                    f予 = Val(Refer2("保険者マスタ", "DIV", "HCD=" & SR("tb1_HCD") & " and TCD=" & SR("tb1_TCD"))).ToString("0")

                    'データ区分
                    dat = Refer2("基礎率", "率", "年度='" & SR("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000

                    WW_DATA = ""
                    'データ共通部
                    nenGetu = Date.Parse(SR("tb1_NENDO"))
                    ' Record 1 builds its header inline, except the date, which is nendo. It must
                    ' come out identical to seinen, tcd, hcd and f予, which records 2 and 3 reuse,
                    ' or the three lines for one insurer will disagree.
                    WW_DATA += nenGetu.ToString("yy")
                    WW_DATA += Val(SR("tb1_TCD")).ToString("00")
                    WW_DATA += Val(hcdWk).ToString("000")
                    WW_DATA += "01"
                    nenGetu = Date.Today
                    ' Today's date, taken once per row into nendo, so all three lines of a row
                    ' carry the same date.
                    WW_DATA += nendo
                    ' Calls Refer2 a second time for the DIV value that f予 already holds.
                    ' Formatted with "0", it fills one character as long as DIV is a single digit,
                    ' which brings the header to 16 characters.
                    WW_DATA += Val(Refer2("保険者マスタ", "DIV", "HCD=" & SR("tb1_HCD") & " and TCD=" & SR("tb1_TCD"))).ToString("0")
                    ' Pads the 16-character header to 100 characters, where the numeric fields
                    ' begin in every line type.
                    WW_DATA += StrDup(84, " ")
                    ' Every numeric field is 13 characters: "0" or "-" followed by 12 digits of
                    ' the absolute value. With dat as a rate of 0.0123 times 100,000,000, it
                    ' becomes 1230000 and is written "0000001230000"; −5 would be "-000000000005".
                    WW_DATA &= If(CDbl(dat) >= 0, "0" & Math.Abs(Decimal.Parse(dat)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dat)).ToString("000000000000"))
                    ' Each value is converted to a string for Decimal.Parse, and the 12-digit
                    ' format rounds away any fraction: 12.6 becomes "0000000000013". A magnitude
                    ' of 10^12 or more produces extra digits and breaks the fixed width. A value
                    ' such as −0.4 fails the sign test and is written "-000000000000".
                    WW_DATA &= If(SR("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0011"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0012"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0013"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0015"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0016"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0017"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0018"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0019"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0021"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0022"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0023"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0025") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0025"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0025"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0026") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0026"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0027") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0027"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0028") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0028"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0028"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0029") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0029"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0029"))).ToString("000000000000"))
                    ' Every field follows the same sign-then-12-digits pattern, so a new column
                    ' can be added by copying a line and changing only the alias in both halves of
                    ' the If. The padding count must then shrink by 13.
                    WW_DATA &= If(SR("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0031"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0032"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0033") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0033"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0035") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0035"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0035"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0036") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0036"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0037") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0037"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0037"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0038") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0038"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0038"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0039") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0039"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0039"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0041"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0042"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0043"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0045") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0045"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0045"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0046") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0046"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0046"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0047") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0047"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0047"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0048") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0048"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0048"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0049") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0049"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0049"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0051"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0052"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0053"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0055") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0055"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0055"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0056") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0056"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0057") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0057"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0058") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0058"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0058"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0059") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0059"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0059"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0061"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0062"))).ToString("000000000000"))
                    ' 100 header and filler characters, plus 559 field characters, plus 365
                    ' spaces, give a line of exactly 1024 characters.
                    WW_DATA += StrDup(365, " ")
                    ' Lines are separated with CrLf rather than the writer's NewLine, so the
                    ' separator stays the same on any platform.
                    WW_DATA += ControlChars.CrLf
                    '様式2
                    WW_DATA += seinen     '作成した年
                    WW_DATA += tcd        '都道府県番号
                    WW_DATA += hcd        '保険者番号
                    WW_DATA += "02"       '様式
                    ' Holds the run date, not a fiscal year.
                    WW_DATA += nendo      '作成日付YYMMDD
                    ' Holds the DIV digit from 保険者マスタ.
                    WW_DATA += f予        '予備
                    WW_DATA += StrDup(84, " ")
                    WW_DATA &= If(SR("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0071"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0072"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0073"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0075") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0075"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0075"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0076") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0076"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0076"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0078") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0078"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0078"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0079") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0079"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0079"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0081"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0082"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0083"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0085") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0085"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0085"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0086") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0086"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0088") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0088"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0088"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0089") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0089"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0089"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0091"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0092"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0093"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0095") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0095"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0095"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0096") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0096"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0098") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0098"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0098"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0099") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0099"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0099"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0101"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0102"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0103"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0105") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0105"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0106") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0106"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0108") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0108"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0109") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0109"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0111"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0112"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0113"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0115"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0116") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0116"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0116"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0118") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0118"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0118"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0119") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0119"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0119"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0121"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0122"))).ToString("000000000000"))
                    WW_DATA += StrDup(443, " ")
                    WW_DATA += ControlChars.CrLf
                    '様式3
                    WW_DATA += seinen     '作成した年
                    WW_DATA += tcd        '都道府県番号
                    WW_DATA += hcd        '保険者番号
                    ' Line type 03 for the third line of this row.
                    WW_DATA += "03"       '様式
                    WW_DATA += nendo      '作成日付YYMMDD
                    WW_DATA += f予        '予備
                    WW_DATA += StrDup(84, " ")
                    WW_DATA &= If(SR("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0131"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0132"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0133"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0135") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0135"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0135"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0136") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0136"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0136"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0137") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0137"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0137"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0138") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0138"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0138"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0139") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0139"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0139"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0141") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0141"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0142"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0143") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0143"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0143"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0145") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0145"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0145"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0146") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0146"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0146"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0147") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0147"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0147"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0148") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0148"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0148"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0149") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0149"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0149"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0151"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0152"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0161") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0161"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0162") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0162"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0163") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0163"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0165") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0165"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0165"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0166") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0166"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0166"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0167") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0167"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0167"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0168") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0168"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0168"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0169") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0169"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0169"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0171") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0171"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0172") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0172"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0173") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0173"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0175") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0175"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0175"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0176") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0176"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0176"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0177") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0177"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0177"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0178") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0178"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0178"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0179") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0179"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0179"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0181"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0182"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0191"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0192"))).ToString("000000000000"))
                    WW_DATA &= If(SR("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0193") * 100000000)).ToString("000000000000"))
                    WW_DATA += StrDup(417, " ")
                    ' The row's three lines are now complete.
                    WW_DATA += ControlChars.CrLf

                    '書き込み
                    sw.Write(WW_DATA)

                    'データカウントアップ
                    OUTCNT += 1

                End While
            End If
            ' Close flushes the buffered lines before the Finally block checks OUTCNT and possibly
            ' deletes the file.
            sw.Close()
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException. The Finally block still runs before the new exception reaches the
            ' caller.
            Throw New Exception("DJOY07033 " + ex.Message, ex)
        Finally
            ' sw is Nothing when the writer could not be created. Otherwise Dispose releases the
            ' file handle, even when Close was never reached because of an exception.
            If sw IsNot Nothing Then sw.Dispose()
            ' Deletes the file only when no row was written in this run. Both tests are evaluated,
            ' since And does not short-circuit.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT accumulates across calls. If an exception occurs after some rows were
                ' written, the file is kept with those rows, and their count is still added here.
                JISCNT += OUTCNT
            End If
            ' Releases the reader and its result set whether or not the export finished.
            If SR IsNot Nothing Then SR.Dispose()
        End Try
        ' Reached only when no exception was thrown, after the file has been written or, when
        ' empty, deleted.
        DJOY07033 = True

    End Function


End Class
