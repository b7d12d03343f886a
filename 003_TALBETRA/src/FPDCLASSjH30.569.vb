' Writes a fixed-width text file in code page 932 (Shift_JIS) from the yearly aggregate rows of
' JISY0822, covering either a whole prefecture or one insurer within it. The function first builds
' a SELECT whose filter depends on whether an insurer number was given, then reads the rows
' through an ODBC reader ordered by TCD and HCD. For each row it looks up an old insurer number, a
' DIV code and a base rate, and writes three 1024-character lines (records 01, 02 and 03). Each
' line is a 100-character header, then signed 13-character amount fields, then space padding. The
' counters OUTCNT and JISCNT are held outside the function and decide whether the file is deleted
' and what total the caller sees.
Option Explicit On

Imports System.IO.StreamWriter
Imports System.Text
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' 【DJOY07O】単県集計データ（新様式対応）作成
    ''' </summary>
    Public Function DJOY07025(g開始年度 As String, g終了年度 As String,
                              gPATH As String,
                              gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '   引数   g開始年度 : 画面にて指定された開始年度
        '          g終了年度 : 画面にて指定された終了年度
        '          gPATH     : 出力先＋新様式ファイル名
        '          gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : 画面にて指定された都道府県番号
        '          gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ     : 画面にて指定された保険者番号
        ' 　返り値 True: 正常終了, False:異常終了

        Dim SelKIHON As OdbcDataReader = Nothing
        ' The whole query is assembled as one string and run later through the ODBC reader. Each
        ' selected column gets a tb1_ alias, and every read in the loop looks a column up by that
        ' alias. A column added here therefore changes nothing until the loop reads it by the same
        ' name, and a renamed alias fails only at run time, when the reader lookup throws and the
        ' run ends in the Catch block.
        Dim strSQL As String = ""
        Dim OutData As String = ""

        '○初期処理
        ' SQL文の編集

        strSQL = "select "
        ' NENDO is used three ways in the loop: as the two-digit year at the start of every
        ' header, as the key of the 基礎率 rate lookup, and through Date.Parse as a date. Its text
        ' must therefore be parseable as a date in the current culture.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.NENDO  as tb1_NENDO "
        ' Columns J0011 to J0062 feed record 01, J0071 to J0122 feed record 02, and J0131 to J0193
        ' feed record 03. The column numbers skip values, and the reader can only supply the
        ' columns listed here, so a field added to a record must be added to this list as well.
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
        ' The record 02 columns start here. The loop writes them in the order it reads them, which
        ' is the order of this list.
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
        ' The record 03 columns start here. J0193 is the only one of them that is multiplied by
        ' 100000000 before it is written, which is the same factor applied to the base rate in
        ' record 01.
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
        ' The two filter branches below produce the same conditions, except that the insurer
        ' branch also fixes HCD. A change to one branch normally has to be repeated in the other,
        ' or the prefecture output and the single-insurer output will select rows differently.
        strSQL += " from JISY0822 as tb1 "

        ' An empty insurer number selects every qualifying insurer of the prefecture. Any other
        ' string, even one made only of spaces, takes the single-insurer branch, where Val turns a
        ' blank into 0 and the query then asks for HCD=0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' 厚生局集計の場合
            strSQL += " where "
            ' BETWEEN includes both ends, so equal start and end years select one year, and a
            ' start later than the end selects no rows. Doubling each single quote keeps the typed
            ' year inside its SQL string literal.
            strSQL += " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strSQL += "  and  "
            ' Val reads the leading number of the prefecture text and ToString prints only that
            ' number. "13" becomes 13, "07" becomes 7, and text with no leading digits becomes 0,
            ' which then matches only TCD=0.
            strSQL += " tb1.TCD=" + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString + " "

            strSQL += "and  "
            ' Rows whose HCD and TCD pair is absent from 保険者マスタ are dropped. The OLDHCD and DIV
            ' lookups in the loop use exactly that pair as their key.
            strSQL += " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "          ' 002 ADD

            strSQL += " and  "
            ' The scalar subquery must return at most one 報告マスタ row per TCD and HCD; otherwise the
            ' database raises an error and the run ends in the Catch block. When there is no row
            ' it yields NULL, the comparison with 1 is not true, and the insurer is left out. The
            ' fourteen codes 901 to 914 are excluded as quoted strings.
            strSQL += " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                   & " and   HCD=tb1.HCD)=1" _
                   & " and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' 県の場合
            strSQL += " where "
            strSQL += " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strSQL += "  and  "
            strSQL += " tb1.TCD=" + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString + " "
            strSQL += "  and  "
            ' HCD is compared with a bare number built the same way as TCD, so leading zeros in
            ' the typed insurer number do not matter: "012" and "12" both give HCD=12.
            strSQL += " tb1.HCD=" + Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString + " "

            strSQL += "and  "
            strSQL += " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "          ' 002 ADD

            strSQL += " and  "
            ' This branch repeats the J_FPD condition and the exclusion list of the prefecture
            ' branch. A directly requested insurer numbered 901 to 914 still yields no rows, so no
            ' file is kept.
            strSQL += " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                   & " and   HCD=tb1.HCD)=1" _
                   & " and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' ソート 
        strSQL += " ORDER BY TCD ASC , HCD ASC "

        ' 戻り値 
        DJOY07025 = False
        ' The writer is declared before Try so that the Finally block can dispose it, even when
        ' opening the file or reading rows throws.
        Dim writer As System.IO.StreamWriter = Nothing
        ' Any exception inside is rethrown as a new exception whose message starts with the
        ' function name and whose inner exception is the original. The Finally block still runs
        ' first, so cleanup and counting happen on both paths.
        Try
            ' JIS-SJIS変換テーブル
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is held outside this function and is reset before the file opens. The Finally
            ' block reads it to decide whether the file is deleted and how much to add to JISCNT.
            ' Without the reset, a count left from an earlier call could keep an empty file and
            ' add to JISCNT a second time.
            OUTCNT = 0
            ' ファイルオープン (BOMなし)
            writer = New System.IO.StreamWriter(gPATH, False, enc)
            '統計表データ事業所テーブル
            SelKIHON = dbj.ExecuteSql2(strSQL)
            ' 実行
            If SelKIHON.HasRows = True Then
                Dim dttmp As Date
                ' These header parts are computed once per row and reused by the headers of
                ' records 02 and 03. Record 01 builds its header inline from the same sources.
                Dim nenddo As String '年度(西暦末尾２桁)
                Dim tdfken As String '都道府県コード
                Dim hkno As String 'ＯＬＤ保険者番号
                ' hkno_3 is the three-digit insurer part of the record 02 and 03 headers. It comes
                ' from OLDHCD when one is present and from HCD otherwise.
                Dim hkno_3 As String '保険者番号
                ' shym holds six characters in yyMMdd form. The header is therefore 2 + 2 + 3 + 2
                ' + 6 + 1 = 16 characters before its padding.
                Dim shym As String '処理年月
                Dim div As String '区分
                ' GoukeiK is a String that receives a numeric product by implicit conversion. It
                ' is later compared with 0 and read back with Decimal.Parse, so its text must be
                ' in a form Decimal.Parse accepts in the current culture.
                Dim GoukeiK As String '合計点数基
                Dim intmp As String '一時格納

                ' Each pass handles one source row and appends exactly three lines: records 01, 02
                ' and 03, in that order. The ORDER BY on TCD and HCD fixes the order of these
                ' groups in the file. With no rows the loop is skipped, OUTCNT stays 0, and the
                ' Finally block deletes the file.
                Do Until SelKIHON.Read() = False

                    dttmp = CDate(SelKIHON("tb1_NENDO"))
                    ' Date.Parse turns NENDO into a date, and the yy format keeps the last two
                    ' digits of its year. A NENDO value that is not a date in the current culture
                    ' raises a FormatException, which ends the run through the Catch block.
                    nenddo = Date.Parse(SelKIHON("tb1_NENDO")).ToString("yy")
                    ' Val reads TCD as a number and the 00 format pads it to two digits, so 1
                    ' gives "01" and 13 gives "13". A code of 100 or more would print three digits
                    ' and widen every header of the row.
                    tdfken = Val(SelKIHON("tb1_TCD")).ToString("00")
                    ' This key filters 保険者マスタ on HCD and TCD. The same key
                    ' serves the OLDHCD and DIV lookups.
                    Dim strKey As String = "HCD=" & SelKIHON("tb1_HCD") & " and TCD=" & SelKIHON("tb1_TCD")
                    ' 旧保険者番号を得る
                    hkno = Refer("保険者マスタ", "OLDHCD", strKey)
                    ' An OLDHCD of "0" is treated the same as no old number, so the code falls
                    ' through to the current HCD below.
                    If hkno = "0" Then hkno = ""    ' 2023/11/17　追加

                    If hkno = "" Then
                        ' When there is no usable old number, the HCD of the row is used instead,
                        ' so every header still carries an insurer number.
                        hkno = SelKIHON("tb1_HCD")
                    End If

                    ' Val drops leading zeros and spaces, and the 000 format pads back to three
                    ' digits. "7" becomes "007" and "012" stays "012". A value of 1000 or more
                    ' would print four digits and push the rest of the header one place right.
                    hkno_3 = Val(hkno).ToString("000")

                    ' 処理年月日 yyMMdd
                    dttmp = CDate(Date.Today)
                    ' Today's date is read again for every row, so a run that passes midnight
                    ' stamps later rows with the next day's value. The six characters fill the
                    ' processing-date slot of all three headers of the row.
                    shym = dttmp.ToString("yyMMdd")

                    ' div区分取得
                    div = Val(Refer2("保険者マスタ", "DIV", strKey)).ToString("0")

                    ' 合計点数基
                    GoukeiK = Refer2("基礎率", "率", "年度='" & SelKIHON("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000 + 0

                    ' TmpDt collects all three lines of this row, each ending in CRLF, and is
                    ' passed to the writer in one call at the end of the pass. A row that fails
                    ' partway therefore adds none of its lines to the file.
                    Dim TmpDt As String = ""
                    '＜共通部＞
                    '年度（西暦末尾２桁）   N(2)   
                    '都道府県コード   N(2)   
                    '都道府県内市町村番号   N(3)   
                    '集計対象年度   N(2) 01：前期 02：中期 03：後期    
                    '処理年月   N(2)   年(西暦末尾２桁)月   
                    '連合会コード   N(1)
                    TmpDt = TmpDt & Date.Parse(SelKIHON("tb1_NENDO")).ToString("yy")
                    ' Record 01 builds its header inline, except the date, which is shym. The
                    ' values equal tdfken, hkno_3 and div used by records 02 and 03, so the two
                    ' forms must be kept in step.
                    TmpDt = TmpDt & Val(SelKIHON("tb1_TCD")).ToString("00")
                    ' This is the same value as hkno_3: Val of the resolved insurer number, padded
                    ' to three digits.
                    TmpDt = TmpDt & Val(hkno).ToString("000")
                    ' This is the record number of the first line. The second and third headers
                    ' carry 02 and 03 in the same two-character slot.
                    TmpDt = TmpDt & "01"
                    ' The same shym as records 02 and 03.
                    TmpDt = TmpDt & shym
                    ' DIV is fetched again with the same key instead of reusing div. Both values
                    ' pass through Val and the 0 format, so they print the same digit.
                    TmpDt = TmpDt & Val(Refer2("保険者マスタ", "DIV", strKey)).ToString("0")
                    ' The 84 spaces bring the header to 100 characters (16 + 84). The first amount
                    ' field of every record therefore begins at offset 100.
                    TmpDt = TmpDt & Space(84)

                    'ⅰ） 個人にチェックのある場合（レコード番号：01）    

                    Dim mDT As Decimal
                    ' mDT and mdts are reused by every amount field of the three records. mDT
                    ' holds the absolute value and mdts holds its twelve-digit text. Each field
                    ' written is one sign character followed by those twelve digits, 13 characters
                    ' in all.
                    Dim mdts As String

                    '基礎　保険者福祉電算連合会に委託している場合(-の場合は数字の頭に-を付与する）
                    If GoukeiK >= 0 Then
                        ' GoukeiK is text, so this comparison converts it to a number first. Zero
                        ' counts as non-negative and gets "0" as its sign character.
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    ' GoukeiK is the 基礎率 rate for this NENDO and category 09, multiplied by
                    ' 100000000. A rate of 0.0125 becomes 1250000 and is written as "0" followed
                    ' by "000001250000". A negative rate would write "-" followed by the same
                    ' digits.
                    mDT = Math.Abs(Decimal.Parse(GoukeiK))              '単位変換(絶対値)
                    ' The custom format pads with leading zeros to twelve digits and rounds any
                    ' fractional part to a whole number. It never truncates, so a magnitude of
                    ' 10^12 or more prints thirteen or more digits and shifts every later field of
                    ' the line.
                    mdts = mDT.ToString("000000000000")
                    ' The sign and digits are appended together. The field is "0" plus twelve
                    ' digits for zero or positive values and "-" plus twelve digits for negative
                    ' ones.
                    TmpDt = TmpDt & intmp & mdts

                    '２）総件数   F（12）
                    If SelKIHON("tb1_J0011") >= 0 Then
                        ' The same four steps repeat for every column: take the sign from the raw
                        ' value, take the absolute value, format twelve digits, and append.
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    ' Decimal.Parse receives the column value converted to text. A NULL column
                    ' cannot be converted to text, and the exception ends the run through the
                    ' Catch block.
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0011")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    ' A value of -345 is written as "-000000000345" and a value of 0 as
                    ' "0000000000000". Every field that follows uses exactly this shape.
                    TmpDt = TmpDt & intmp & mdts

                    '３）総点数   F（12）
                    If SelKIHON("tb1_J0012") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0012")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    ' Fields 2 to 9 (J0011 to J0019) are written one after another with no gaps.
                    ' The missing column numbers in the select list leave no empty space in the
                    ' line.
                    TmpDt = TmpDt & intmp & mdts

                    '４）総決定点数   F（12）
                    If SelKIHON("tb1_J0013") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0013")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '５）総決定額   F（12）
                    If SelKIHON("tb1_J0015") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0015")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '６）療養費総件数   F（12）
                    If SelKIHON("tb1_J0016") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0016")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '７）療養費総点数   F（12）
                    If SelKIHON("tb1_J0017") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0017")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '８）療養費総決定点数   F（12）
                    If SelKIHON("tb1_J0018") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0018")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '９）療養費総決定額   F（12）
                    If SelKIHON("tb1_J0019") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0019")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '10）歯科健診総件数   F（12）
                    If SelKIHON("tb1_J0021") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0021")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '11）その他総件数   F（12）
                    If SelKIHON("tb1_J0022") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0022")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '12）その他総点数   F（12）
                    If SelKIHON("tb1_J0023") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0023")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    ' After J0023 the header is followed by twelve fields, 12 × 13 = 156
                    ' characters, so the next field, J0025, begins at offset 256.
                    TmpDt = TmpDt & intmp & mdts

                    '１所得区分ア（所得率区分７０～１１０率適用）
                    '13）被保険者数   F（12）
                    If SelKIHON("tb1_J0025") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    ' From J0025 to J0061, record 01 holds six groups of five fields. Each group
                    ' has the insured count first and then four amounts. Adding a column to one
                    ' group shifts every later group and the total.
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0025")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '14）療養の給付の件数   F（12）
                    If SelKIHON("tb1_J0026") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0026")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '15）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0027") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0027")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '16）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0028") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0028")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '17）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0029") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0029")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '１所得区分イ
                    '18）被保険者数   F（12）
                    If SelKIHON("tb1_J0031") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    ' The second group repeats the five-field layout of the first, using J0031 to
                    ' J0036 in column order.
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0031")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '19）療養の給付の件数   F（12）
                    If SelKIHON("tb1_J0032") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0032")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '20）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0033") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0033")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '21）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0035") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0035")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '22）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0036") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0036")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '２所得区分ア（所得率区分９０～７４、７７～７９率適用）
                    '23）被保険者数   F（12）
                    If SelKIHON("tb1_J0037") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0037")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '24）療養の給付の件数   F（12）
                    If SelKIHON("tb1_J0038") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0038")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '25）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0039") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0039")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '26）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0041") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0041")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '27）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0042") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0042")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '２所得区分イ
                    '28）被保険者数   F（12）
                    If SelKIHON("tb1_J0043") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0043")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '29）療養の給付の件数   F（12）
                    If SelKIHON("tb1_J0045") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0045")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '30）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0046") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0046")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '31）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0047") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0047")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '32）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0048") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0048")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '３所得区分ア
                    '33）被保険者数   F（12）
                    If SelKIHON("tb1_J0049") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0049")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '34）療養の給付の件数   F（12）
                    If SelKIHON("tb1_J0051") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0051")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '35）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0052") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0052")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '36）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0053") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0053")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '37）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0055") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0055")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '３所得区分イ
                    '38）被保険者数   F（12）
                    If SelKIHON("tb1_J0056") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0056")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '39）療養の給付の件数   F（12）
                    If SelKIHON("tb1_J0057") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0057")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '40）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0058") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0058")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '41）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0059") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0059")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '42）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0061") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0061")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '所得区分合計
                    '43）被保険者数計   F（12）
                    If SelKIHON("tb1_J0062") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0062")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    ' J0062 closes record 01 as its 43rd field: one base-rate field, eight totals,
                    ' three other counts, thirty fields in six groups of five, and this total.
                    ' That gives 43 × 13 = 559 characters.
                    TmpDt = TmpDt & intmp & mdts

                    Dim spc As String
                    ' The 365 spaces complete the line to 1024 characters: the 100-character
                    ' header plus 559 field characters plus 365 makes 1024.
                    spc = New String(" ", 365)              ' 実行
                    TmpDt = TmpDt & spc
                    ' CRLF ends record 01, and the header of record 02 follows directly in the
                    ' same buffer.
                    TmpDt = TmpDt & vbCrLf


                    '＜共通部＞
                    '年度（西暦末尾２桁）   N(2)   
                    '都道府県コード   N(2)   
                    '都道府県内市町村番号   N(3)   
                    '集計対象年度   N(2) 01：前期 02：中期 03：後期    
                    '処理年月   N(2)   年(西暦末尾２桁)月   
                    '連合会コード   N(1)
                    TmpDt = TmpDt & nenddo                      '年度(西暦末尾２桁)
                    ' The header of record 02 uses the values computed once for the row. These
                    ' equal what record 01 computed inline, so all three lines of a row share
                    ' year, prefecture, insurer, date and DIV.
                    TmpDt = TmpDt & tdfken                   '都道府県コード
                    TmpDt = TmpDt & hkno_3                      '市町村コード
                    ' This is the record number 02. In the three headers of a row, only this
                    ' two-character slot differs.
                    TmpDt = TmpDt & "02"                        '対象年度
                    TmpDt = TmpDt & shym                          '処理年月
                    TmpDt = TmpDt & div                          '入力形式
                    ' This is the same 84-space padding as in record 01, so the fields of record
                    ' 02 also start at offset 100.
                    TmpDt = TmpDt & Space(84)


                    'ⅱ）世帯にチェックのある場合（レコード番号：02）     

                    '49）療養の給付の点数   F（12）
                    '１所得区分ア（所得率区分７０～済）
                    '44）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0071") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    ' Record 02 is read in threes (points, decided points, decided amount) for
                    ' eight groups from J0071 to J0103. It then reads three groups of four from
                    ' J0105 to J0121 and ends with J0122.
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0071")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '45）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0072") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0072")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '46）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0073") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0073")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    '２所得区分イ
                    '47）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0075") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0075")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '48）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0076") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0076")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '49）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0078") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0078")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    '２所得区分ア

                    '50）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0079") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0079")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '51）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0081") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0081")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '52）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0082") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0082")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    '２所得区分イ

                    '53）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0083") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0083")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '54）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0085") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0085")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '55）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0086") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0086")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '３所得区分ア

                    '56）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0088") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0088")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '57）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0089") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0089")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '58）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0091") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0091")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    '３所得区分イ

                    '59）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0092") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0092")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '60）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0093") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0093")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '61）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0095") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0095")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    '３所得区分ア

                    '62）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0096") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0096")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '63）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0098") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0098")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '64）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0099") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0099")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    '３所得区分イ

                    '65）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0101") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0101")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '66）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0102") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0102")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '67）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0103") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0103")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    '所得区分合計

                    '68）療養の給付の件数   F（12）
                    If SelKIHON("tb1_J0105") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    ' From here on each group carries four fields, a count before the three
                    ' amounts, so the group width grows from 39 to 52 characters.
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0105")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '69）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0106") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0106")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '70）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0108") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0108")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '71）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0109") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0109")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts


                    '１
                    '72）療養の給付の件数   F（12）
                    If SelKIHON("tb1_J0111") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    ' J0111 is field 29 of record 02, after twenty-four fields in threes and the
                    ' first group of four. It begins at offset 100 + 28 × 13 = 464.
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0111")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '73）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0112") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0112")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '74）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0113") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0113")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '75）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0115") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0115")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    '２

                    '76）療養の給付の件数   F（12）
                    If SelKIHON("tb1_J0116") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0116")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '77）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0118") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0118")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '78）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0119") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0119")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '79）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0121") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0121")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    '所得区分合計

                    '80）所得基準額   F（12）
                    If SelKIHON("tb1_J0122") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0122")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    ' J0122 is the 37th and last field of record 02: twenty-four fields in threes,
                    ' twelve in fours, and this one. That gives 37 × 13 = 481 characters.
                    TmpDt = TmpDt & intmp & mdts

                    ' The 443 spaces pad record 02 to 1024 characters: 100 + 481 + 443.
                    spc = New String(" ", 443)              ' 実行
                    TmpDt = TmpDt & spc
                    ' CRLF ends record 02, and the header of record 03 follows in the same buffer.
                    TmpDt = TmpDt & vbCrLf


                    '＜共通部＞
                    '年度（西暦末尾２桁）   N(2)   
                    '都道府県コード   N(2)   
                    '都道府県内市町村番号   N(3)   
                    '集計対象年度   N(2) 01：前期 02：中期 03：後期    
                    '処理年月   N(2)   年(西暦末尾２桁)月   
                    '連合会コード   N(1)
                    TmpDt = TmpDt & nenddo
                    TmpDt = TmpDt & tdfken
                    TmpDt = TmpDt & hkno_3
                    ' This is the record number 03 in the third header of the row.
                    TmpDt = TmpDt & "03"
                    TmpDt = TmpDt & shym
                    TmpDt = TmpDt & div
                    ' This completes the same 100-character header as the other two lines, so the
                    ' fields of record 03 also start at offset 100.
                    TmpDt = TmpDt & Space(84)



                    'ⅲ）高額介護合算療養費支給額明細（レコード番号：03）    

                    '81）療養の給付の点数   F（12）
                    '１）所得区分が現役１で支給が必要な場合の支給額    

                    '１①７０歳から７４歳の者で一般の世帯
                    '81）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0131") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    ' Record 03 is written in threes throughout: thirteen groups from J0131 to
                    ' J0193, each group being points, decided points and decided amount in column
                    ' order.
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0131")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '82）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0132") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0132")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '83）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0133") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0133")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '１②７５歳からの者
                    '84）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0135") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0135")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '85）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0136") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0136")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '86）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0137") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0137")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '１③（※）療養の給付の点数   F（12） 
                    If SelKIHON("tb1_J0138") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0138")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    ' J0138 has no numbered heading above it, but it still takes a full
                    ' 13-character field. Without it the group J0138, J0139, J0141 would be two
                    ' fields wide and every later field would move.
                    TmpDt = TmpDt & intmp & mdts

                    '87）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0139") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0139")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '88）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0141") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0141")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '１④（※）療養の給付の点数   F（12） 
                    If SelKIHON("tb1_J0142") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0142")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '89）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0143") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0143")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '90）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0145") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0145")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '２）所得区分が一般で支給が必要な場合の支給額    

                    '２①
                    '91）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0146") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0146")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '92）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0147") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0147")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '93）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0148") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0148")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '２②（※）
                    '94）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0149") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0149")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '95）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0151") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0151")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '96）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0152") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0152")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '３）所得区分が低所得・一定以上所得者で支給が必要な場合の支給額    

                    '３①
                    '97）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0161") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0161")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '98）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0162") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0162")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '99）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0163") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0163")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '３②
                    '100）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0165") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0165")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '101）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0166") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0166")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '102）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0167") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0167")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '４）所得区分が低所得・一定以上所得を除く「再掲」による額    

                    '４①
                    '103）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0168") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0168")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '104）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0169") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0169")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '105）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0171") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0171")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '４②（※）
                    '106）療養の給付の点数   F（12）
                    If SelKIHON("tb1_J0172") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0172")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '107）療養の給付の決定点数   F（12）
                    If SelKIHON("tb1_J0173") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0173")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '108）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0175") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0175")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '５）鍼灸・柔整の支給額    
                    '109）療養の給付の点数   F（12）
                    '110）療養の給付の決定点数   F（12）
                    '111）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0176") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    ' J0176, J0177 and J0178 are written back to back as one group of three
                    ' fields.
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0176")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    If SelKIHON("tb1_J0177") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0177")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    If SelKIHON("tb1_J0178") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0178")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '６）節約一部負担に関する対象者数    
                    '112）療養の給付の点数   F（12）
                    '113）療養の給付の決定点数   F（12）
                    '114）療養の給付の決定額   F（12）
                    '７－①介護あり     
                    '115）療養の給付の点数   F（12）
                    '116）療養の給付の決定点数   F（12）
                    '117）療養の給付の決定額   F（12）
                    '７－②介護なし     
                    '118）療養の給付の点数   F（12）
                    '119）療養の給付の決定点数   F（12）
                    '120）療養の給付の決定額   F（12）
                    '７－③特別療養費あり     
                    '121）療養の給付の点数   F（12）
                    '122）療養の給付の決定点数   F（12）
                    '123）療養の給付の決定額   F（12）

                    If SelKIHON("tb1_J0179") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    ' This block writes three fields, J0179, J0181 and J0182, in that order.
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0179")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    If SelKIHON("tb1_J0181") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0181")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    If SelKIHON("tb1_J0182") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0182")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    '７－④高額介護あり
                    '124）療養の給付の点数   F（12）
                    '125）療養の給付の決定点数   F（12）
                    '126）療養の給付の決定額   F（12）
                    If SelKIHON("tb1_J0191") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    ' The last group, J0191 to J0193, completes the thirteen groups of three in
                    ' record 03.
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0191")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    If SelKIHON("tb1_J0192") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0192")))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts
                    ' The sign test uses the unscaled J0193. Multiplying by the positive 100000000
                    ' below cannot change the sign, so the sign character still matches the
                    ' written digits.
                    If SelKIHON("tb1_J0193") >= 0 Then
                        intmp = "0"
                    Else
                        intmp = "-"
                    End If
                    ' J0193 is scaled by 100000000 before formatting, the same factor used for
                    ' GoukeiK. A stored 0.5 is written as "0" followed by "000050000000", and the
                    ' digit limit of 10^12 now applies to the scaled value.
                    mDT = Math.Abs(Decimal.Parse(SelKIHON("tb1_J0193") * 100000000))              '単位変換(絶対値)
                    mdts = mDT.ToString("000000000000")
                    TmpDt = TmpDt & intmp & mdts

                    ' The 417 spaces pad record 03 to 1024 characters: the 100-character header
                    ' plus 39 × 13 = 507 field characters plus 417.
                    spc = New String(" ", 417)              ' 実行
                    TmpDt = TmpDt & spc
                    TmpDt = TmpDt & vbCrLf

                    ' The three lines of the row reach the writer in one call. Every character
                    ' written is a digit, sign or space, so in code page 932 each line is 1024
                    ' bytes plus CRLF.
                    writer.Write(TmpDt)
                    ' OUTCNT counts source rows, not lines, so a file of N rows holds 3 × N lines.
                    ' The same count is added to JISCNT in the Finally block.
                    OUTCNT = OUTCNT + 1

                Loop
            End If

            ' クローズ
            writer.Close()

        Catch ex As System.Exception
            ' エラー
            Throw New System.Exception("DJOY07025 " + ex.Message, ex)

        Finally
            ' Dispose runs on success and on failure. After a successful Close it has nothing more
            ' to do. After an exception it flushes and releases the file handle, so the file can
            ' be deleted below.
            If writer IsNot Nothing Then writer.Dispose()
            ' An empty result removes the output file, so no empty file remains; And evaluates
            ' both tests. If an exception happens after some rows were written, OUTCNT is above 0,
            ' the partly written file is kept, and its rows are still added to JISCNT before the
            ' exception reaches the caller.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT is a running total held outside this function. It grows only when at
                ' least one row was written, and it is never reset here.
                JISCNT = JISCNT + OUTCNT
            End If


            '統計表データ事業所テーブル
            If SelKIHON IsNot Nothing Then
                ' The reader is disposed after the file has been handled. It is still Nothing when
                ' the file could not be opened or the query failed, and the check skips it in that
                ' case.
                SelKIHON.Dispose()
            End If
        End Try


        ' 戻り
        DJOY07025 = True
        ' This line is reached only when the Try block ends without an exception. Failure always
        ' reaches the caller as an exception, so True is the only value the function returns.
        Exit Function

    End Function


End Class
