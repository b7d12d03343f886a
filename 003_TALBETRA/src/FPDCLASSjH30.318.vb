' Builds a table of fixed-width text fields from annual business-report rows in JISY07001 for a
' range of years, one prefecture and, optionally, one insurer. An outer ODBC query chooses the
' rows. For each row, a second query reads J2191 from JISY07002 using the same year, prefecture
' and insurer keys. Every field is then formatted and stored in JISYFDW at a freshly incremented
' OUTCNT index. OUTCNT and JISYFDW are class-level and only grow here, so consecutive calls append
' to whatever earlier calls left. Errors are rethrown with the method name in front, and both
' readers are disposed on every path.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '''=========================================================================
    '''<summary>事業年報データ(事業年報情報)から事業年報DBデータを出力する関数        </summary>
    '''<param name="g開始年度">      (INP)開始年度                                    </param>
    '''<param name="g終了年度">      (INP)終了年度                                    </param>
    '''<param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"> (INP)都道府県ヘッダの自動採番を行う場合Null空白    </param>
    ''''<param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">   (INP)保険者ヘッダの自動採番を行う場合Null空白      </param>
    ''''<returns>TRUE=正常終了 , FALSE=異常終了</returns>
    '''=========================================================================
    Public Function DJOY060014(ByVal g開始年度 As String,
                               ByVal g終了年度 As String,
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                               ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' Stays False until the last line; every failure inside the Try is rethrown, so a caller
        ' normally gets True or an exception.
        DJOY060014 = False


        ' The outer reader stays open for the whole loop, so the per-row lookup needs the separate
        ' reader RS2jh.
        Dim RS1jh As OdbcDataReader = Nothing '事業年報DBワーク
        ' Reused for every outer row and disposed before each new query, so at most one secondary
        ' reader is open at a time.
        Dim RS2jh As OdbcDataReader = Nothing '事業年報DBデータ
        Dim rsSQL As String = ""
        Dim rsSQL2 As String = ""

        '----- 項目名クエリー（都道府県）-----
        '事業年報DBデータより

        rsSQL = "Select "
        rsSQL = rsSQL & " tb1.NENDO As tb1_NENDO" '年度
        rsSQL = rsSQL & ", tb1.TCD As tb1_TCD" '都道府県
        rsSQL = rsSQL & ", tb1.HCD As tb1_HCD" '保険者

        ' Six repeating groups follow, with suffixes 10 to 15. Each group is one 年月 column plus
        ' six amount columns, and the loop writes them in the same group order.
        rsSQL = rsSQL & ", tb1.J200110 As tb1_J200110" '年月
        rsSQL = rsSQL & ", tb1.J204110 As tb1_J204110" '一般・退職被保険者の保険料調定額
        rsSQL = rsSQL & ", tb1.J204210 As tb1_J204210" '内退職被保険者分
        rsSQL = rsSQL & ", tb1.J204410 As tb1_J204410" '一般・退職被保険者の保険料収入済額
        rsSQL = rsSQL & ", tb1.J204510 As tb1_J204510" '内普通徴収分
        rsSQL = rsSQL & ", tb1.J204710 As tb1_J204710" '一般・退職被保険者の保険料収入未済額
        rsSQL = rsSQL & ", tb1.J204810 As tb1_J204810" '内普通徴収分
        rsSQL = rsSQL & ", tb1.J200111 As tb1_J200111" '年月
        rsSQL = rsSQL & ", tb1.J204111 As tb1_J204111" '一般・退職被保険者の保険料調定額
        rsSQL = rsSQL & ", tb1.J204211 As tb1_J204211" '内退職被保険者分
        rsSQL = rsSQL & ", tb1.J204411 As tb1_J204411" '一般・退職被保険者の保険料収入済額
        rsSQL = rsSQL & ", tb1.J204511 As tb1_J204511" '内普通徴収分
        rsSQL = rsSQL & ", tb1.J204711 As tb1_J204711" '一般・退職被保険者の保険料収入未済額
        rsSQL = rsSQL & ", tb1.J204811 As tb1_J204811" '内普通徴収分
        rsSQL = rsSQL & ", tb1.J200112 As tb1_J200112" '年月
        rsSQL = rsSQL & ", tb1.J204112 As tb1_J204112" '一般・退職被保険者の保険料調定額
        rsSQL = rsSQL & ", tb1.J204212 As tb1_J204212" '内退職被保険者分
        rsSQL = rsSQL & ", tb1.J204412 As tb1_J204412" '一般・退職被保険者の保険料収入済額
        rsSQL = rsSQL & ", tb1.J204512 As tb1_J204512" '内普通徴収分
        rsSQL = rsSQL & ", tb1.J204712 As tb1_J204712" '一般・退職被保険者の保険料収入未済額
        rsSQL = rsSQL & ", tb1.J204812 As tb1_J204812" '内普通徴収分
        rsSQL = rsSQL & ", tb1.J200113 As tb1_J200113" '年月
        rsSQL = rsSQL & ", tb1.J204113 As tb1_J204113" '一般・退職被保険者の保険料調定額
        rsSQL = rsSQL & ", tb1.J204213 As tb1_J204213" '内退職被保険者分
        rsSQL = rsSQL & ", tb1.J204413 As tb1_J204413" '一般・退職被保険者の保険料収入済額
        rsSQL = rsSQL & ", tb1.J204513 As tb1_J204513" '内普通徴収分
        rsSQL = rsSQL & ", tb1.J204713 As tb1_J204713" '一般・退職被保険者の保険料収入未済額
        rsSQL = rsSQL & ", tb1.J204813 As tb1_J204813" '内普通徴収分
        rsSQL = rsSQL & ", tb1.J200114 As tb1_J200114" '年月
        rsSQL = rsSQL & ", tb1.J204114 As tb1_J204114" '一般・退職被保険者の保険料調定額
        rsSQL = rsSQL & ", tb1.J204214 As tb1_J204214" '内退職被保険者分
        rsSQL = rsSQL & ", tb1.J204414 As tb1_J204414" '一般・退職被保険者の保険料収入済額
        rsSQL = rsSQL & ", tb1.J204514 As tb1_J204514" '内普通徴収分
        rsSQL = rsSQL & ", tb1.J204714 As tb1_J204714" '一般・退職被保険者の保険料収入未済額
        rsSQL = rsSQL & ", tb1.J204814 As tb1_J204814" '内普通徴収分
        rsSQL = rsSQL & ", tb1.J200115 As tb1_J200115" '年月
        rsSQL = rsSQL & ", tb1.J204115 As tb1_J204115" '一般・退職被保険者の保険料調定額
        rsSQL = rsSQL & ", tb1.J204215 As tb1_J204215" '内退職被保険者分
        rsSQL = rsSQL & ", tb1.J204415 As tb1_J204415" '一般・退職被保険者の保険料収入済額
        rsSQL = rsSQL & ", tb1.J204515 As tb1_J204515" '内普通徴収分
        rsSQL = rsSQL & ", tb1.J204715 As tb1_J204715" '一般・退職被保険者の保険料収入未済額
        rsSQL = rsSQL & ", tb1.J204815 As tb1_J204815" '内普通徴収分

        rsSQL = rsSQL & ", tb1.NENDO  As tb1_NENDO " '事業年報情報（都道府県）年度
        rsSQL = rsSQL & ", tb1.TCD  As tb1_TCD " '事業年報情報（都道府県）都道府県コード
        rsSQL = rsSQL & ", tb1.HCD  As tb1_HCD " '事業年報情報（都道府県）保険者コード
        rsSQL = rsSQL & " from JISY07001 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; any other value narrows
        ' the rows to one HCD. Both branches keep only rows whose insurer exists in 保険者マスタ, whose
        ' 報告マスタ J_FPD is 1, whose HCD is not 901 to 914 and whose DIV is 00.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years are quoted, with any single quote doubled, while TCD passes through Val.
            ' An empty or non-numeric prefecture string therefore becomes 0, and "13" becomes 13.
            rsSQL = rsSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                   "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                   " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                   " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                   " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                   "  and   tb1.DIV=00"
        Else
            ' HCD also passes through Val, so an insurer string of "012" is written into the
            ' condition as 12.
            rsSQL = rsSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                   "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                   "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                   " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                   " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                   " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                   "  and   tb1.DIV=00 "

        End If

        Try

            ' ExecuteSql2 returns the open reader that drives the loop below.
            RS1jh = dbj.ExecuteSql2(rsSQL)

            If RS1jh.HasRows = True Then
                ' Each outer row produces exactly one output row, in the order the database
                ' returns them, because the query has no ORDER BY.
                Do Until RS1jh.Read = False

                    ' The year value must convert to Date. It is reformatted as yyyy/MM/dd to key
                    ' the JISY07002 lookup, so both tables have to agree on that date.
                    Dim d As Date = RS1jh("tb1_NENDO")

                    '算定項目取得
                    Dim 算定項目(1) As String

                    ' The query is rebuilt from scratch for each row because the keys change with
                    ' every outer row.
                    rsSQL2 = ""
                    rsSQL2 = rsSQL2 & "SELECT t1.J2191 As t1_J2191"
                    rsSQL2 = rsSQL2 & " FROM JISY07002 As t1"

                    ' TCD and HCD are copied unquoted from the outer reader, matching how the
                    ' outer query compared them.
                    rsSQL2 = rsSQL2 & " WHERE  t1.NENDO='" & d.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & RS1jh("tb1_TCD") & " AND t1.HCD=" & RS1jh("tb1_HCD") '事業年報情報（主）
                    rsSQL2 = rsSQL2 & " AND t1.DIV=00"

                    ' Disposing the previous row's reader here releases it before a new one is
                    ' opened; the reader from the final row is disposed in Finally.
                    If RS2jh IsNot Nothing Then
                        RS2jh.Dispose()
                    End If
                    RS2jh = dbj.ExecuteSql2(rsSQL2)

                    ' When no row matches or J2191 is null, 算定項目(0) stays Nothing. Element 1 of
                    ' the array is not read anywhere in this method.
                    If RS2jh.HasRows = True AndAlso RS2jh.Read() Then
                        If Not IsDBNull(RS2jh("t1_J2191")) Then : 算定項目(0) = RS2jh("t1_J2191") : End If '滞納者情報（主）
                    Else
                        '帳表フォーマットの「算定項目 ﾃﾞｰﾀ」は必ず出力
                    End If

                    ' If() replaces Nothing with "0", so a missing J2191 still produces field 113
                    ' as "0000000000000".
                    Dim msg As String = If(算定項目(0), "0")

                    ' OUTCNT is incremented before any field is written, so the new row lives at
                    ' index OUTCNT. ReDim Preserve can only grow the last dimension, which is why
                    ' rows run along the second index and fields 0 to 200 along the first.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the two-digit year is kept: a year whose four-digit form ends in 21
                    ' yields "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(RS1jh("tb1_NENDO")).ToString("yy")               '1 調査年度
                    ' Codes are converted with Val and zero-padded, so TCD 1 becomes "01" and HCD
                    ' 12 becomes "012".
                    JISYFDW(1, OUTCNT) = Val(RS1jh("tb1_TCD")).ToString("00")               '2 都道府県コード
                    JISYFDW(2, OUTCNT) = Val(RS1jh("tb1_HCD")).ToString("000")              '3 保険者コード
                    JISYFDW(3, OUTCNT) = "04"                                               '4 保険者区分
                    ' This is the date of the run itself, not the report year, so rerunning on
                    ' another day changes this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                      '5 集計年月日
                    ' Refer2 receives the table 保険者マスタ, the column DIV and a condition built from
                    ' this row's HCD and TCD. Its result goes through Val and format "0", so
                    ' non-numeric text becomes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS1jh("tb1_HCD") & " and TCD=" & RS1jh("tb1_TCD"))).ToString("0") '7 保険者区分
                    ' Field 6 holds 84 spaces. Indexes 7 to 46, 53 to 76 and 114 to 200 are not
                    ' assigned in this method.
                    JISYFDW(6, OUTCNT) = Space(84)                                          '8 空白
                    ' Each 年月 value is padded on the right until LenB reports 10, and a value at
                    ' or above 10 is left unchanged. For example, if LenB gives 7, three spaces
                    ' are appended. Slots 10 to 15 land in indexes 47 to 52.
                    JISYFDW(47, OUTCNT) = If(LenB(RS1jh("tb1_J200110")) < 10, RS1jh("tb1_J200110") & Space(10 - LenB(RS1jh("tb1_J200110"))), RS1jh("tb1_J200110"))                '48 年月
                    ' Signed amounts become 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value in 12 digits. So 5678 gives
                    ' "0000000005678" and -1234 gives "-000000001234", and the integer format
                    ' rounds away any fraction. Slot 10 fills indexes 77 to 82, and each later
                    ' slot shifts by six.
                    JISYFDW(77, OUTCNT) = If(RS1jh("tb1_J204110") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204110"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204110"))).ToString("000000000000"))                '78     一般・退職被保険者の保険料調定額
                    JISYFDW(78, OUTCNT) = If(RS1jh("tb1_J204210") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204210"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204210"))).ToString("000000000000"))                '79         内退職被保険者分
                    ' The collected amount has no sign branch. It is multiplied by 100000, made
                    ' absolute and prefixed with "0", so 12 gives "0000001200000" and -3 gives
                    ' "0000000300000". A raw value of 10000000 or more yields 13 or more digits,
                    ' which makes the field longer than 13 characters.
                    JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204410") * 100000)).ToString("000000000000").ToString                                         '80     一般・退職被保険者の保険料収入済額
                    JISYFDW(80, OUTCNT) = If(RS1jh("tb1_J204510") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204510"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204510"))).ToString("000000000000"))                '81         内普通徴収分
                    JISYFDW(81, OUTCNT) = If(RS1jh("tb1_J204710") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204710"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204710"))).ToString("000000000000"))                '82     一般・退職被保険者の保険料収入未済額
                    JISYFDW(82, OUTCNT) = If(RS1jh("tb1_J204810") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204810"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204810"))).ToString("000000000000"))                '83         内普通徴収分
                    ' Slot 11 uses the same rules: 年月 goes to index 48 and the six amounts go to
                    ' 83 to 88.
                    JISYFDW(48, OUTCNT) = If(LenB(RS1jh("tb1_J200111")) < 10, RS1jh("tb1_J200111") & Space(10 - LenB(RS1jh("tb1_J200111"))), RS1jh("tb1_J200111"))                '84 年月
                    JISYFDW(83, OUTCNT) = If(RS1jh("tb1_J204111") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204111"))).ToString("000000000000"))                '85     一般・退職被保険者の保険料調定額
                    JISYFDW(84, OUTCNT) = If(RS1jh("tb1_J204211") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204211"))).ToString("000000000000"))                '86         内退職被保険者分
                    JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204411") * 100000)).ToString("000000000000").ToString                                         '87     一般・退職被保険者の保険料収入済額
                    JISYFDW(86, OUTCNT) = If(RS1jh("tb1_J204511") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204511"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204511"))).ToString("000000000000"))                '88         内普通徴収分
                    JISYFDW(87, OUTCNT) = If(RS1jh("tb1_J204711") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204711"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204711"))).ToString("000000000000"))                '89     一般・退職被保険者の保険料収入未済額
                    JISYFDW(88, OUTCNT) = If(RS1jh("tb1_J204811") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204811"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204811"))).ToString("000000000000"))                '90         内普通徴収分
                    ' Slot 12: 年月 at index 49, amounts at 89 to 94.
                    JISYFDW(49, OUTCNT) = If(LenB(RS1jh("tb1_J200112")) < 10, RS1jh("tb1_J200112") & Space(10 - LenB(RS1jh("tb1_J200112"))), RS1jh("tb1_J200112"))                '91 年月
                    JISYFDW(89, OUTCNT) = If(RS1jh("tb1_J204112") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204112"))).ToString("000000000000"))                '92     一般・退職被保険者の保険料調定額
                    JISYFDW(90, OUTCNT) = If(RS1jh("tb1_J204212") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204212"))).ToString("000000000000"))                '93         内退職被保険者分
                    JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204412") * 100000)).ToString("000000000000").ToString                                         '94     一般・退職被保険者の保険料収入済額
                    JISYFDW(92, OUTCNT) = If(RS1jh("tb1_J204512") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204512"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204512"))).ToString("000000000000"))                '95         内普通徴収分
                    JISYFDW(93, OUTCNT) = If(RS1jh("tb1_J204712") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204712"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204712"))).ToString("000000000000"))                '96     一般・退職被保険者の保険料収入未済額
                    JISYFDW(94, OUTCNT) = If(RS1jh("tb1_J204812") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204812"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204812"))).ToString("000000000000"))                '97         内普通徴収分
                    ' Slot 13: 年月 at index 50, amounts at 95 to 100.
                    JISYFDW(50, OUTCNT) = If(LenB(RS1jh("tb1_J200113")) < 10, RS1jh("tb1_J200113") & Space(10 - LenB(RS1jh("tb1_J200113"))), RS1jh("tb1_J200113"))                '98 年月
                    JISYFDW(95, OUTCNT) = If(RS1jh("tb1_J204113") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204113"))).ToString("000000000000"))                '99     一般・退職被保険者の保険料調定額
                    JISYFDW(96, OUTCNT) = If(RS1jh("tb1_J204213") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204213"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204213"))).ToString("000000000000"))               '100         内退職被保険者分
                    JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204413") * 100000)).ToString("000000000000").ToString                                         '101     一般・退職被保険者の保険料収入済額
                    JISYFDW(98, OUTCNT) = If(RS1jh("tb1_J204513") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204513"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204513"))).ToString("000000000000"))               '102         内普通徴収分
                    JISYFDW(99, OUTCNT) = If(RS1jh("tb1_J204713") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204713"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204713"))).ToString("000000000000"))               '103     一般・退職被保険者の保険料収入未済額
                    JISYFDW(100, OUTCNT) = If(RS1jh("tb1_J204813") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204813"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204813"))).ToString("000000000000"))               '104         内普通徴収分
                    ' Slot 14: 年月 at index 51, amounts at 101 to 106.
                    JISYFDW(51, OUTCNT) = If(LenB(RS1jh("tb1_J200114")) < 10, RS1jh("tb1_J200114") & Space(10 - LenB(RS1jh("tb1_J200114"))), RS1jh("tb1_J200114"))                '105 年月
                    JISYFDW(101, OUTCNT) = If(RS1jh("tb1_J204114") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204114"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204114"))).ToString("000000000000"))               '106     一般・退職被保険者の保険料調定額
                    JISYFDW(102, OUTCNT) = If(RS1jh("tb1_J204214") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204214"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204214"))).ToString("000000000000"))              '107         内退職被保険者分
                    JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204414") * 100000)).ToString("000000000000").ToString                                         '108     一般・退職被保険者の保険料収入済額
                    JISYFDW(104, OUTCNT) = If(RS1jh("tb1_J204514") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204514"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204514"))).ToString("000000000000"))              '109         内普通徴収分
                    JISYFDW(105, OUTCNT) = If(RS1jh("tb1_J204714") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204714"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204714"))).ToString("000000000000"))             '110     一般・退職被保険者の保険料収入未済額
                    JISYFDW(106, OUTCNT) = If(RS1jh("tb1_J204814") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204814"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204814"))).ToString("000000000000"))             '111         内普通徴収分
                    ' Slot 15: 年月 at index 52, amounts at 107 to 112, which is the last slot from
                    ' the outer query.
                    JISYFDW(52, OUTCNT) = If(LenB(RS1jh("tb1_J200115")) < 10, RS1jh("tb1_J200115") & Space(10 - LenB(RS1jh("tb1_J200115"))), RS1jh("tb1_J200115"))                '112 年月
                    JISYFDW(107, OUTCNT) = If(RS1jh("tb1_J204115") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204115"))).ToString("000000000000"))             '113     一般・退職被保険者の保険料調定額
                    JISYFDW(108, OUTCNT) = If(RS1jh("tb1_J204215") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204215"))).ToString("000000000000"))            '114         内退職被保険者分
                    JISYFDW(109, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204415") * 100000)).ToString("000000000000").ToString                                         '115     一般・退職被保険者の保険料収入済額
                    JISYFDW(110, OUTCNT) = If(RS1jh("tb1_J204515") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204515"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204515"))).ToString("000000000000"))            '116         内普通徴収分
                    JISYFDW(111, OUTCNT) = If(RS1jh("tb1_J204715") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204715"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204715"))).ToString("000000000000"))           '117     一般・退職被保険者の保険料収入未済額
                    JISYFDW(112, OUTCNT) = If(RS1jh("tb1_J204815") >= 0, "0" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204815"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1jh("tb1_J204815"))).ToString("000000000000"))           '118         内普通徴収分
                    ' Field 113 holds J2191 from the secondary query in the same
                    ' sign-plus-12-digit layout. A J2191 of -50 gives "-000000000050", and a
                    ' missing one gives all zeros.
                    JISYFDW(113, OUTCNT) = If(msg >= 0, "0" & Math.Abs(Decimal.Parse(msg)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(msg)).ToString("000000000000")) '119 一般被保険者・退職被保険者等分計


                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException. Rows appended before the failure
            ' remain in JISYFDW, OUTCNT keeps its increased value, and a row that failed midway
            ' stays partly filled.
            Throw New Exception("DJOY060014 " & ex.Message, ex)
        Finally

            ' Finally runs on success and on failure, so the outer reader is always released, even
            ' when the query returned no rows.
            If RS1jh IsNot Nothing Then
                RS1jh.Dispose()
            End If

            ' This releases the reader from the last processed row; it stays Nothing if the loop
            ' never ran.
            If RS2jh IsNot Nothing Then
                RS2jh.Dispose()
            End If

        End Try

        ' Reached only when the loop finishes. That includes the case of no matching rows, where
        ' JISYFDW and OUTCNT are left untouched.
        DJOY060014 = True

    End Function

End Class
