' Exports yearly amounts from JISY08K7 for one prefecture, and optionally one insurer, into a
' Shift_JIS text file of fixed-width lines. DJOY070111 builds the SQL filter from its arguments,
' reads the rows forward through the reader that dbj.ExecuteSql2 returns, and turns each row into
' four lines tagged 01 to 04 that carry the same key. Per-row lookups through Refer and Refer2
' supply the reported insurer number, the DIV digit and a scaled rate. Space padding brings each
' line to 1024 characters when the DIV value and each input flag take one character. The class
' counters carry the result out: OUTCNT is reset on every call, JISCNT adds up the rows across
' calls, and a call that writes no row deletes its file.
Imports System.IO

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Takes the year range as text compared against NENDO, the KBN code, the output path, the
    ''' prefecture number and an optional insurer number, where an empty string selects every
    ''' insurer of the prefecture. The prefecture and insurer numbers pass through Val, so only
    ''' their leading numeric part reaches the SQL. The years and KBN go in as quoted literals with
    ''' their apostrophes doubled. Returns True when the export finishes; any failure is rethrown
    ''' wrapped, so callers see an exception rather than False. The file at gPATH is overwritten,
    ''' and deleted again if no row is written.
    ''' </summary>
    Public Function DJOY070111(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '----------------------------------
        '概要：DJOY070ﾃｰﾌﾞﾙを抽出しテキストファイルとして出力する。（保険給付費実績）
        '引数：
        'は返値：
        '備考：
        '----------------------------------
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""    'SQL
        ' buf gathers all four lines of one table row and is cleared at the start of each row, so
        ' the row goes to the file with a single Write call.
        Dim buf As String = ""      '編集用

        '取得するレコードのSQL生成
        strSQL = "select "
        ' Each column gets a tb1_ alias, and the loop below reads values only by these alias
        ' names. Renaming a column or an alias here means changing the matching dr(...) lookups
        ' too.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.NENDO  as tb1_NENDO "
        ' J0011 to J0063 feed record 01 in the order the loop appends them. Their position in this
        ' select list does not matter, because the reader fetches them by name.
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0018 as tb1_J0018"
        strSQL += ",tb1.J0019 as tb1_J0019"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0024 as tb1_J0024"
        strSQL += ",tb1.J0025 as tb1_J0025"
        strSQL += ",tb1.J0026 as tb1_J0026"
        strSQL += ",tb1.J0027 as tb1_J0027"
        strSQL += ",tb1.J0028 as tb1_J0028"
        strSQL += ",tb1.J0029 as tb1_J0029"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0033 as tb1_J0033"
        strSQL += ",tb1.J0034 as tb1_J0034"
        strSQL += ",tb1.J0035 as tb1_J0035"
        strSQL += ",tb1.J0036 as tb1_J0036"
        strSQL += ",tb1.J0037 as tb1_J0037"
        strSQL += ",tb1.J0038 as tb1_J0038"
        strSQL += ",tb1.J0039 as tb1_J0039"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0043 as tb1_J0043"
        strSQL += ",tb1.J0044 as tb1_J0044"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += ",tb1.J0046 as tb1_J0046"
        strSQL += ",tb1.J0047 as tb1_J0047"
        strSQL += ",tb1.J0048 as tb1_J0048"
        strSQL += ",tb1.J0049 as tb1_J0049"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0053 as tb1_J0053"
        strSQL += ",tb1.J0054 as tb1_J0054"
        strSQL += ",tb1.J0055 as tb1_J0055"
        strSQL += ",tb1.J0056 as tb1_J0056"
        strSQL += ",tb1.J0057 as tb1_J0057"
        strSQL += ",tb1.J0058 as tb1_J0058"
        strSQL += ",tb1.J0059 as tb1_J0059"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0063 as tb1_J0063"
        ' J0071 to J0123, with gaps such as J0074 and J0077, are the 38 amounts of record 02.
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
        strSQL += ",tb1.J0123 as tb1_J0123"
        ' J0131 to J0193, again with gaps, are the 41 amounts of record 03. J0193 is the only
        ' column scaled by 100000000 before it is formatted.
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0133 as tb1_J0133"
        strSQL += ",tb1.J0134 as tb1_J0134"
        strSQL += ",tb1.J0135 as tb1_J0135"
        strSQL += ",tb1.J0136 as tb1_J0136"
        strSQL += ",tb1.J0137 as tb1_J0137"
        strSQL += ",tb1.J0138 as tb1_J0138"
        strSQL += ",tb1.J0139 as tb1_J0139"
        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0143 as tb1_J0143"
        strSQL += ",tb1.J0144 as tb1_J0144"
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
        '2022/02/09
        strSQL += ",tb1.入力フラグ01 AS tb1_入力フラグ01"
        ' 入力フラグ01 to 入力フラグ10 are copied without formatting into record 04, one after another.
        strSQL += ",tb1.入力フラグ02 AS tb1_入力フラグ02"
        strSQL += ",tb1.入力フラグ03 AS tb1_入力フラグ03"
        strSQL += ",tb1.入力フラグ04 AS tb1_入力フラグ04"
        strSQL += ",tb1.入力フラグ05 AS tb1_入力フラグ05"
        strSQL += ",tb1.入力フラグ06 AS tb1_入力フラグ06"
        strSQL += ",tb1.入力フラグ07 AS tb1_入力フラグ07"
        strSQL += ",tb1.入力フラグ08 AS tb1_入力フラグ08"
        strSQL += ",tb1.入力フラグ09 AS tb1_入力フラグ09"
        strSQL += ",tb1.入力フラグ10 AS tb1_入力フラグ10"

        strSQL += " from JISY08K7 as tb1 "
        ' With no insurer number every insurer of the prefecture is exported; otherwise the second
        ' branch adds an HCD match. Both branches keep the same other rules: NENDO between the two
        ' years, both ends included; the pair present in 保険者マスタ; a 報告マスタ row whose J_FPD equals 1,
        ' where a pair with no such row yields NULL and is dropped; HCD outside 901 to 914; and
        ' KBN equal to gKBN.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL += " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                        & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                        & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Val reads only the leading number of its argument. An insurer number such as "12abc"
            ' therefore filters on HCD=12, and a text with no leading digits filters on HCD=0. The
            ' prefecture number behaves the same way in both branches.
            strSQL += " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                        & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                        & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                        & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If
        ' Rows come out grouped by prefecture and then by insurer, in ascending order, which fixes
        ' the order of the four-line blocks in the file.
        strSQL += " ORDER BY TCD ASC , HCD ASC "

        ' Set before the Try. The Catch always rethrows, so the only value the function ever
        ' returns is the True set at the end.
        DJOY070111 = False

        ' Declared outside the Try so that the Finally block can dispose the writer even when
        ' opening the file or running the query fails.
        Dim sw As StreamWriter = Nothing
        Try
            'レコードセットの取得
            'データサイズが大きいため、ForwardOnlyモードをつかう
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is reset before anything can fail, because the Finally block uses it to
            ' decide whether to delete the file and how much to add to JISCNT.
            OUTCNT = 0
            ' The False argument truncates any existing file at gPATH instead of appending to it,
            ' so each call starts a fresh export.
            sw = New StreamWriter(gPATH, False, enc)

            ' The query text is sent as built. The reader is read forward once, row by row, and
            ' disposed in Finally.
            dr = dbj.ExecuteSql2(strSQL)

            ' With an empty result the loop never runs, OUTCNT stays 0, and the Finally block
            ' removes the empty file just created.
            If dr.HasRows = True Then

                ' Each pass builds the block of four lines for the current row. The key values are
                ' computed once at the top and reused by records 02 to 04.
                While (dr.Read() = True)

                    Dim strYY As String
                    Dim strTCD As String
                    Dim strOLDHCD As String
                    Dim strHCDWK As String
                    Dim strHCD As String
                    Dim strSakuseiDate As String
                    Dim strDiv As String
                    Dim str率XX As String

                    Dim dtNenndo As DateTime = dr("tb1_NENDO")

                    ' NENDO must parse as a date. The last two digits of its year become the first
                    ' key field.
                    strYY = Date.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' The prefecture number is padded to two digits, so 1 becomes "01" and 13
                    ' stays "13". The insurer number below is padded the same way to three digits.
                    strTCD = Val(dr("tb1_TCD")).ToString("00")
                    '### 2022/10/31 令和4年度対応 要配慮者対応 突合リスト作成 調整用 ------------------------------- START
                    strOLDHCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))

                    ' A returned "0" counts as no old number, the same as an empty result.
                    If strOLDHCD = "0" Then
                        strOLDHCD = ""
                    End If

                    ' When an old number exists, it replaces the current HCD in the output key
                    ' only; the Refer2 lookups below still use the current HCD. For example, HCD 5
                    ' with OLDHCD "12" writes "012", while OLDHCD "0" writes "005".
                    strHCDWK = If(strOLDHCD = "", dr("tb1_HCD"), strOLDHCD)
                    ' Val turns the chosen value into a number before it is padded to three
                    ' digits, so insurer numbers up to 999 keep the key at its width.
                    strHCD = Val(strHCDWK).ToString("000")
                    '### 2022/10/31 ------------------------------------------------------------------------------- END
                    strSakuseiDate = Date.Today.ToString("yyMMdd")
                    ' The DIV value from 保険者マスタ is written with the "0" format, which gives at
                    ' least one digit. A value of 10 or more adds characters and shifts every
                    ' field after it. The creation date just above is read from the clock once per
                    ' row in yyMMdd form, so a run that crosses midnight stamps later rows with
                    ' the next day.
                    strDiv = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")

                    ' Looks up 率 in 基礎率 for the row's NENDO with 区分コード 13 and multiplies it by
                    ' 100000000, so eight decimal places survive as a whole number. For example,
                    ' 0.0123 becomes 1230000 and is later written as "0000001230000". Adding 0
                    ' leaves the value unchanged.
                    str率XX = CStr((Refer2("基礎率", "率", "年度='" & dr("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13") * 100000000) + 0)

                    'bufの編集
                    buf = ""
                    ' Record 01 formats the key fields again rather than using strYY, strTCD,
                    ' strHCD and strDiv; only the date is strSakuseiDate. Any change to a key field must be made
                    ' here and in records 02 to 04 so that all four records of one row carry the
                    ' same key.
                    buf += Date.Parse(dr("tb1_NENDO")).ToString("yy")      'str識別情報
                    buf += Val(dr("tb1_TCD")).ToString("00")          'str都道府県番号
                    buf += Val(strHCDWK).ToString("000")      'str保険者番号
                    buf += "01"     'strHOU
                    buf += strSakuseiDate     'strSakuseiDate
                    buf += Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")                   'strDiv
                    ' The key fields so far take 2+2+3+2+6+1 = 16 characters. These 84 spaces
                    ' bring the header to 100 characters before the first amount, the same header
                    ' width that records 02 to 04 use.
                    buf += Space(84)

                    ' Each amount becomes a 13-character field: "0" for zero or positive values,
                    ' "-" for negative ones, then the absolute value padded to 12 digits. For
                    ' example, 56 gives "0000000000056" and -1234 gives "-000000001234". The
                    ' format pads but never cuts, so magnitudes above 999999999999 widen the
                    ' field. A fractional part is rounded away by the format.
                    buf += If(str率XX >= 0, "0" & Math.Abs(Decimal.Parse(str率XX)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(str率XX)).ToString("000000000000"))
                    ' J0011 to J0063 follow as 48 fields. Together with the rate field that makes
                    ' 49 fields of 13 characters, 637 in all.
                    buf += If(dr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0017"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0021"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0022"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0023"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0024") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0024"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0024"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0025") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0025"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0025"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0026") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0026"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0027") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0027"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0028") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0028"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0028"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0029") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0029"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0029"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0031"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0032"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0033") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0033"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0034") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0034"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0034"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0035") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0035"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0035"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0036") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0036"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0037") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0037"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0037"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0038") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0038"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0038"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0039") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0039"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0039"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0041"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0042"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0043"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0044") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0044"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0044"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0045") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0045"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0045"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0046") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0046"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0046"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0047") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0047"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0047"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0048") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0048"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0048"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0049") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0049"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0049"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0051"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0052"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0053"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0054") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0054"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0054"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0055") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0055"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0055"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0056") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0056"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0057") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0057"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0058") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0058"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0058"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0059") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0059"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0059"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0062"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0063") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0063"))).ToString("000000000000"))

                    ' 100 header characters + 637 + 287 spaces = 1024, the width that all four
                    ' record types are padded to.
                    buf += Space(287)
                    ' vbCrLf ends each record, so one table row yields four lines in the file.
                    buf += vbCrLf

                    ' Records 02 to 04 reuse the key values computed at the top of the loop, which
                    ' hold the same text as the fields formatted inline for record 01.
                    buf += strYY
                    buf += strTCD
                    buf += strHCD

                    ' The record number is what tells apart the four lines of a row, since they
                    ' otherwise carry the same key, date and DIV.
                    buf += "02"
                    buf += strSakuseiDate

                    buf += strDiv
                    buf += Space(84)

                    ' 38 amount fields of 13 characters, 494 in all, using the same
                    ' sign-plus-12-digit layout as record 01.
                    buf += If(dr("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0072"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0073"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0075") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0075"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0075"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0076") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0076"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0076"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0078") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0078"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0078"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0079") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0079"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0079"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0081"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0082"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0083"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0085") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0085"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0085"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0086") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0086"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0088") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0088"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0088"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0089") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0089"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0089"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0091"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0092"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0093"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0095") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0095"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0095"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0096") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0096"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0098") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0098"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0098"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0099") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0099"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0099"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0101"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0102"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0103"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0105") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0105"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0106") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0106"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0108") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0108"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0109") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0109"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0111"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0112"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0113"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0115"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0116") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0116"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0116"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0118") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0118"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0118"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0119") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0119"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0119"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0121"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0122"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0123") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0123"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0123"))).ToString("000000000000"))

                    ' 100 + 494 + 430 = 1024.
                    buf += Space(430)
                    buf += vbCrLf

                    buf += strYY
                    buf += strTCD
                    buf += strHCD

                    buf += "03"
                    buf += strSakuseiDate

                    buf += strDiv
                    buf += Space(84)

                    ' 41 amount fields of 13 characters, 533 in all.
                    buf += If(dr("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0131"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0132"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0133"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0134") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0134"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0134"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0135") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0135"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0135"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0136") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0136"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0136"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0137") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0137"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0137"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0138") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0138"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0138"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0139") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0139"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0139"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0141") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0141"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0142"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0143") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0143"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0143"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0144") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0144"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0144"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0145") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0145"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0145"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0146") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0146"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0146"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0147") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0147"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0147"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0148") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0148"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0148"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0149") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0149"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0149"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0151"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0152"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0161") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0161"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0162") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0162"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0163") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0163"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0165") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0165"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0165"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0166") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0166"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0166"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0167") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0167"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0167"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0168") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0168"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0168"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0169") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0169"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0169"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0171") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0171"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0172") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0172"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0173") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0173"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0175") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0175"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0175"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0176") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0176"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0176"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0177") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0177"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0177"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0178") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0178"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0178"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0179") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0179"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0179"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0181"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0182"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0191"))).ToString("000000000000"))
                    buf += If(dr("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0192"))).ToString("000000000000"))
                    ' J0193 is multiplied by 100000000 before formatting, the same scaling as the
                    ' rate in record 01. For example, 0.5 becomes 50000000 and is written as
                    ' "0000050000000". The sign test uses the unscaled value, which has the same
                    ' sign.
                    buf += If(dr("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0193") * 100000000)).ToString("000000000000"))

                    ' 100 + 533 + 391 = 1024.
                    buf += Space(391)
                    buf += vbCrLf


                    '4レコード目の書き込み

                    buf += strYY
                    ' Record 04 starts with the same 100-character header as the other three
                    ' records.
                    buf += strTCD
                    buf += strHCD

                    buf += "04"

                    buf += strSakuseiDate
                    buf += strDiv

                    buf += Space(84)

                    ' The ten flags are appended as they come from the database, with no padding
                    ' and no sign field. The record reaches 1024 characters only when each flag
                    ' adds exactly one character: 100 + 10 + 914.
                    buf &= dr("tb1_入力フラグ01")
                    buf &= dr("tb1_入力フラグ02")
                    buf &= dr("tb1_入力フラグ03")
                    buf &= dr("tb1_入力フラグ04")
                    buf &= dr("tb1_入力フラグ05")
                    buf &= dr("tb1_入力フラグ06")
                    buf &= dr("tb1_入力フラグ07")
                    buf &= dr("tb1_入力フラグ08")
                    buf &= dr("tb1_入力フラグ09")
                    buf &= dr("tb1_入力フラグ10")

                    buf += Space(914)
                    buf += vbCrLf

                    ' The whole four-line block is written at once, so a failure while a row is
                    ' being built leaves none of that row's lines in the file.
                    sw.Write(buf)

                    ' OUTCNT counts table rows, not lines; the file holds four lines for each
                    ' counted row.
                    OUTCNT += 1

                End While

            End If
            ' Close flushes the buffered text to gPATH on the success path. The Dispose in Finally
            ' covers the paths where an exception skips this line.
            sw.Close()

        Catch ex As Exception
            ' The method name is put in front of the message, and the original exception is kept
            ' as the inner exception, so callers can tell which export failed.
            Throw New Exception("DJOY070111 " & ex.Message, ex)
        Finally
            ' The writer is released before the check below, so the file is no longer held open
            ' when that check may delete it.
            If sw IsNot Nothing Then sw.Dispose()

            ' A call that wrote no row removes its output file, so no empty file is left behind.
            ' Otherwise the rows written are added to the running total.
            If OUTCNT = 0 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                ' JISCNT is never reset in this method, so it sums the rows of every call that
                ' wrote at least one.
                JISCNT += OUTCNT
            End If
            ' The reader is disposed last, on both the success path and the failure path.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' Reached only when no exception escaped the Try block.
        DJOY070111 = True
    End Function

End Class
