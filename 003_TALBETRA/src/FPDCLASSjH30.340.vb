' Turns rows of JISY07001A into fixed-width text fields for the 1022 FPD record, one record per
' row, stored in the class fields JISYFDW and OUTCNT. DJOY060051 builds one SELECT over a year
' range and a prefecture, and optionally a single insurer. It keeps only insurers that appear in
' 保険者マスタ, have J_FPD equal to 1 in 報告マスタ, and are not one of the text codes 901 to 914. For each
' row it runs a second query on JISY07002A for J1191 and a Refer2 lookup for DIV, then writes the
' record into a new column of JISYFDW. Both fields are reset at the start of every call, so the
' caller reads them only after the call returns True.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '****************************************************************
    ' 機能      : 1022 (老人保健)受診者一般用(国公連分)　FPDデータ作成情報の設定処理
    '
    ' 返り値    : True  = 正常終了
    '             False = エラー終了
    '
    ' 引数      : g開始年度    ：対象年度
    '             g終了年度    ：対象年度
    '             gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ：健診データの作成を行う導入団体コード
    '             gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ  ：FPD発行保険者番号
    '****************************************************************
    Public Function DJOY060051(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim mfcJOY07001A As String ' SQL文
        ' Reader over the outer query. It stays open for the whole loop, while a second query runs
        ' for each of its rows.
        Dim mftJOY07001A As OdbcDataReader '取得データのレコードセット
        ' Reader for the J1191 lookup. A new one is opened for each outer row and closed before
        ' the next, and the Finally block disposes it again.
        Dim mftJOY07002A As OdbcDataReader '取得データのレコードセット

        ' Holds the text of the JISY07002A query and is reset to empty before each outer row
        ' builds it again.
        Dim buf As String = ""

        ' OUTCNT is the index of the last filled record. Starting at -1 puts the first row at
        ' index 0, and OUTCNT stays -1 when no row matches.
        OUTCNT = -1

        ' Drops the records of any earlier call. Records run along the second index because ReDim
        ' Preserve can only grow the last dimension; the first index holds field slots 0 to 200.
        ReDim JISYFDW(200, 0)

        '２ SQL文の編集
        mfcJOY07001A = "Select "

        'T21データ
        mfcJOY07001A = mfcJOY07001A & " tb1.NENDO As tb1_NENDO"     '年度
        mfcJOY07001A = mfcJOY07001A & ", tb1.TCD As tb1_TCD"        '都道府県
        mfcJOY07001A = mfcJOY07001A & ", tb1.HCD As tb1_HCD"        '保険者番号
        ' J1021 and J1031 end up in slots 77 and 78.
        mfcJOY07001A = mfcJOY07001A & ", tb1.J1021 As tb1_J1021"    '年度当初実施市町（特別区）数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J1031 As tb1_J1031"
        ' From here, fifteen groups of four columns with suffixes 01 to 15 follow: a municipal
        ' code, a count, a ratio and a J1045xx value. Each group maps onto its own JISYFDW slots
        ' below.
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100101 As tb1_J100101"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104101 As tb1_J104101"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104401 As tb1_J104401"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104501 As tb1_J104501"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100102 As tb1_J100102"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104102 As tb1_J104102"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104402 As tb1_J104402"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104502 As tb1_J104502"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100103 As tb1_J100103"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104103 As tb1_J104103"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104403 As tb1_J104403"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104503 As tb1_J104503"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100104 As tb1_J100104"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104104 As tb1_J104104"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104404 As tb1_J104404"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104504 As tb1_J104504"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100105 As tb1_J100105"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104105 As tb1_J104105"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104405 As tb1_J104405"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104505 As tb1_J104505"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100106 As tb1_J100106"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104106 As tb1_J104106"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104406 As tb1_J104406"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104506 As tb1_J104506"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100107 As tb1_J100107"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104107 As tb1_J104107"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104407 As tb1_J104407"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104507 As tb1_J104507"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100108 As tb1_J100108"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104108 As tb1_J104108"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104408 As tb1_J104408"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104508 As tb1_J104508"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100109 As tb1_J100109"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104109 As tb1_J104109"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104409 As tb1_J104409"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104509 As tb1_J104509"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100110 As tb1_J100110"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104110 As tb1_J104110"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104410 As tb1_J104410"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104510 As tb1_J104510"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100111 As tb1_J100111"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104111 As tb1_J104111"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104411 As tb1_J104411"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104511 As tb1_J104511"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100112 As tb1_J100112"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104112 As tb1_J104112"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104412 As tb1_J104412"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104512 As tb1_J104512"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100113 As tb1_J100113"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104113 As tb1_J104113"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104413 As tb1_J104413"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104513 As tb1_J104513"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100114 As tb1_J100114"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104114 As tb1_J104114"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104414 As tb1_J104414"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104514 As tb1_J104514"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J100115 As tb1_J100115"    '市町村コード
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104115 As tb1_J104115"    '被保険者数
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104415 As tb1_J104415"    '被保険者に対する割合
        mfcJOY07001A = mfcJOY07001A & ", tb1.J104515 As tb1_J104515"    'A税度課税対象所得１３０万円未満の被保険者数に対する割合

        mfcJOY07001A = mfcJOY07001A & ", tb1.NENDO  As tb1_NENDO "  '年度
        mfcJOY07001A = mfcJOY07001A & ", tb1.TCD  As tb1_TCD "  '都道府県
        ' The four totals J1201, J1205, J1211 and J1215 are read into slots 125 to 128.
        mfcJOY07001A = mfcJOY07001A & ", tb1.J1201 As tb1_J1201"
        mfcJOY07001A = mfcJOY07001A & ", tb1.J1205 As tb1_J1205"
        mfcJOY07001A = mfcJOY07001A & ", tb1.J1211 As tb1_J1211"
        mfcJOY07001A = mfcJOY07001A & ", tb1.J1215 As tb1_J1215"

        ' Both branches below apply the same filter. The second one also pins HCD to a single
        ' insurer. The HCD exclusions compare against quoted text, so the codes 901 to 914 are
        ' matched as strings.
        mfcJOY07001A = mfcJOY07001A & " from JISY07001A As tb1 "
        ' An empty insurer number selects every insurer in the prefecture; any other value limits
        ' the query to that one insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are quoted text with single quotes doubled, so they stay inside the
            ' literal, and BETWEEN includes both ends. The prefecture passes through Val, so it is
            ' written as a bare number and a non-numeric code becomes 0.
            mfcJOY07001A = mfcJOY07001A & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                " and   HCD=tb1.HCD)=1" & _
                " and" & _
                "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filter plus tb1.HCD equal to Val of the insurer number, written unquoted; for
            ' example "012" becomes 12.
            mfcJOY07001A = mfcJOY07001A & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and" & _
                "   (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and " & _
                "  HCD=tb1.HCD)=1" & _
                " and" & _
                "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY060051 = False

        ' A failure anywhere inside, even in one field conversion, abandons the whole run. By then
        ' OUTCNT already counts the record being built, because it is advanced before that
        ' record's fields are filled.
        Try
            '３ SQLの実行
            mftJOY07001A = dbj.ExecuteSql2(mfcJOY07001A)

            '４ データの取得
            If mftJOY07001A.HasRows = True Then
                Do While mftJOY07001A.Read
                    ' NENDO must convert to Date here. It is then written as yyyy/MM/dd text to
                    ' select the same year in JISY07002A.
                    Dim sb_date As Date = mftJOY07001A("tb1_NENDO")
                    buf = ""
                    ' Fetches J1191 for the same year, prefecture and insurer. TCD and HCD are
                    ' concatenated unquoted, exactly as read from the outer row.
                    buf = buf & "SELECT t1.J1191 As t1_J1191"   '総数（都道府県集計）－総数・被保険者
                    buf = buf & " FROM JISY07002A As t1"

                    ' The year is compared as a text literal, so the match depends on how the
                    ' database compares that text with JISY07002A.NENDO.
                    buf = buf & " WHERE " _
                    & " t1.NENDO='" & sb_date.ToString("yyyy/MM/dd") _
                    & "' AND t1.TCD=" & mftJOY07001A("tb1_TCD") _
                    & " AND t1.HCD=" & mftJOY07001A("tb1_HCD")

                    mftJOY07002A = dbj.ExecuteSql2(buf)

                    ' Only T_D(0) is used. It stays Nothing unless the lookup found a row whose
                    ' J1191 is not null.
                    Dim T_D(1) As String

                    ' Only the first matching row is read; any further rows for the same key are
                    ' ignored.
                    If mftJOY07002A.HasRows = True Then
                        mftJOY07002A.Read()
                        If Not IsDBNull(mftJOY07002A("t1_J1191")) Then
                            T_D(0) = mftJOY07002A("t1_J1191")
                        End If
                    End If

                    ' Closing here releases the inner reader before the next outer row opens a new
                    ' one.
                    mftJOY07002A.Close()

                    ' If returns T_D(0) when it was set and the text "0" otherwise, so a missing
                    ' or null J1191 is treated as zero.
                    Dim B_J1191 As String = If(T_D(0), "0")


                    ' The counter is advanced before the array grows, so every slot below is
                    ' written into the newly added last column.
                    OUTCNT += 1


                    ' Preserve keeps the records already built. New slots start as Nothing, and
                    ' the slots this method never assigns (7 to 46, 62 to 76 and 129 to 200) stay
                    ' Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ' The two-digit year comes from Date.Parse of NENDO's text form; "yy" keeps
                    ' only the last two digits of the year.
                    JISYFDW(0, OUTCNT) = Date.Parse(mftJOY07001A("tb1_NENDO")).ToString("yy")

                    '都道府県
                    JISYFDW(1, OUTCNT) = Val(mftJOY07001A("tb1_TCD")).ToString("00")

                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(mftJOY07001A("tb1_HCD")).ToString("000")
                    ' Slots 1 and 2 above zero-pad TCD and HCD to 2 and 3 digits through Val, so
                    ' HCD 7 becomes "007". Slot 3 is the fixed text "01" for every record.
                    JISYFDW(3, OUTCNT) = "01"
                    ' The creation date is the day of the run as yyMMdd, so the same data gives
                    ' different output on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV for the insurer comes from 保険者マスタ, keyed by the row's HCD and TCD. Val
                    ' turns an empty or non-numeric result into 0, and format "0" writes a single
                    ' digit for values 0 to 9.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & mftJOY07001A("tb1_HCD") & " and TCD=" & mftJOY07001A("tb1_TCD"))).ToString("0")

                    ' Slot 6 holds 84 blanks.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' This is the signed layout used for every count below. The first character is
                    ' "0" for zero or positive and "-" for negative, followed by the absolute
                    ' value in 12 digits, 13 characters in all. For example, 1234 becomes
                    ' "0000000001234" and -56 becomes "-000000000056". The format has no decimal
                    ' places, so any fraction is rounded away, and a value longer than 12 digits
                    ' makes the field longer.
                    JISYFDW(77, OUTCNT) = If(mftJOY07001A("tb1_J1021") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J1021")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J1021")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(mftJOY07001A("tb1_J1031") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J1031")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J1031")))).ToString("000000000000"))


                    ' Group 01 fills four slots: the code goes to 47, the count to 79, the ratio
                    ' to 80 and J104501 to 81. The code is padded on the right with spaces until
                    ' its LenB reaches 10, so a LenB of 6 gets 4 spaces. A value whose LenB is 10
                    ' or more is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100101")) < 10, mftJOY07001A("tb1_J100101") & Space(10 - LenB(mftJOY07001A("tb1_J100101"))), mftJOY07001A("tb1_J100101"))
                    JISYFDW(79, OUTCNT) = If(mftJOY07001A("tb1_J104101") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104101")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104101")))).ToString("000000000000"))
                    ' The ratio is multiplied by 100000 before formatting, so 0.12345 becomes
                    ' "0000000012345". Math.Abs drops any sign, so this field always starts with
                    ' "0", unlike the signed counts beside it.
                    JISYFDW(80, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104401") * 100000))).ToString("000000000000").ToString
                    JISYFDW(81, OUTCNT) = If(mftJOY07001A("tb1_J104501") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104501")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104501")))).ToString("000000000000"))

                    ' Group 02 follows the layout of group 01. Its code goes to slot 48 and the
                    ' other three to 82, 83 and 84; each later group moves the code slot up by one
                    ' and the others up by three.
                    JISYFDW(48, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100102")) < 10, mftJOY07001A("tb1_J100102") & Space(10 - LenB(mftJOY07001A("tb1_J100102"))), mftJOY07001A("tb1_J100102"))
                    JISYFDW(82, OUTCNT) = If(mftJOY07001A("tb1_J104102") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104102")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104102")))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104402") * 100000))).ToString("000000000000").ToString
                    JISYFDW(84, OUTCNT) = If(mftJOY07001A("tb1_J104502") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104502")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104502")))).ToString("000000000000"))

                    ' Group 03 uses code slot 49 and slots 85 to 87.
                    JISYFDW(49, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100103")) < 10, mftJOY07001A("tb1_J100103") & Space(10 - LenB(mftJOY07001A("tb1_J100103"))), mftJOY07001A("tb1_J100103"))
                    JISYFDW(85, OUTCNT) = If(mftJOY07001A("tb1_J104103") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104103")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104103")))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104403") * 100000))).ToString("000000000000").ToString
                    JISYFDW(87, OUTCNT) = If(mftJOY07001A("tb1_J104503") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104503")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104503")))).ToString("000000000000"))

                    JISYFDW(50, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100104")) < 10, mftJOY07001A("tb1_J100104") & Space(10 - LenB(mftJOY07001A("tb1_J100104"))), mftJOY07001A("tb1_J100104"))
                    JISYFDW(88, OUTCNT) = If(mftJOY07001A("tb1_J104104") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104104")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104104")))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104404") * 100000))).ToString("000000000000").ToString
                    JISYFDW(90, OUTCNT) = If(mftJOY07001A("tb1_J104504") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104504")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104504")))).ToString("000000000000"))

                    JISYFDW(51, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100105")) < 10, mftJOY07001A("tb1_J100105") & Space(10 - LenB(mftJOY07001A("tb1_J100105"))), mftJOY07001A("tb1_J100105"))
                    JISYFDW(91, OUTCNT) = If(mftJOY07001A("tb1_J104105") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104105")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104105")))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104405") * 100000))).ToString("000000000000").ToString
                    JISYFDW(93, OUTCNT) = If(mftJOY07001A("tb1_J104505") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104505")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104505")))).ToString("000000000000"))

                    JISYFDW(52, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100106")) < 10, mftJOY07001A("tb1_J100106") & Space(10 - LenB(mftJOY07001A("tb1_J100106"))), mftJOY07001A("tb1_J100106"))
                    JISYFDW(94, OUTCNT) = If(mftJOY07001A("tb1_J104106") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104106")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104106")))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104406") * 100000))).ToString("000000000000").ToString
                    JISYFDW(96, OUTCNT) = If(mftJOY07001A("tb1_J104506") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104506")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104506")))).ToString("000000000000"))

                    JISYFDW(53, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100107")) < 10, mftJOY07001A("tb1_J100107") & Space(10 - LenB(mftJOY07001A("tb1_J100107"))), mftJOY07001A("tb1_J100107"))
                    JISYFDW(97, OUTCNT) = If(mftJOY07001A("tb1_J104107") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104107")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104107")))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104407") * 100000))).ToString("000000000000").ToString
                    JISYFDW(99, OUTCNT) = If(mftJOY07001A("tb1_J104507") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104507")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104507")))).ToString("000000000000"))

                    JISYFDW(54, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100108")) < 10, mftJOY07001A("tb1_J100108") & Space(10 - LenB(mftJOY07001A("tb1_J100108"))), mftJOY07001A("tb1_J100108"))
                    JISYFDW(100, OUTCNT) = If(mftJOY07001A("tb1_J104108") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104108")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104108")))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104408") * 100000))).ToString("000000000000").ToString
                    JISYFDW(102, OUTCNT) = If(mftJOY07001A("tb1_J104508") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104508")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104508")))).ToString("000000000000"))

                    ' Group 09 uses code slot 55 and slots 103 to 105.
                    JISYFDW(55, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100109")) < 10, mftJOY07001A("tb1_J100109") & Space(10 - LenB(mftJOY07001A("tb1_J100109"))), mftJOY07001A("tb1_J100109"))
                    JISYFDW(103, OUTCNT) = If(mftJOY07001A("tb1_J104109") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104109")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104109")))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104409") * 100000))).ToString("000000000000").ToString
                    JISYFDW(105, OUTCNT) = If(mftJOY07001A("tb1_J104509") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104509")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104509")))).ToString("000000000000"))

                    JISYFDW(56, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100110")) < 10, mftJOY07001A("tb1_J100110") & Space(10 - LenB(mftJOY07001A("tb1_J100110"))), mftJOY07001A("tb1_J100110"))
                    JISYFDW(106, OUTCNT) = If(mftJOY07001A("tb1_J104110") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104110")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104110")))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104410") * 100000))).ToString("000000000000").ToString
                    JISYFDW(108, OUTCNT) = If(mftJOY07001A("tb1_J104510") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104510")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104510")))).ToString("000000000000"))

                    JISYFDW(57, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100111")) < 10, mftJOY07001A("tb1_J100111") & Space(10 - LenB(mftJOY07001A("tb1_J100111"))), mftJOY07001A("tb1_J100111"))
                    JISYFDW(109, OUTCNT) = If(mftJOY07001A("tb1_J104111") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104111")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104111")))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104411") * 100000))).ToString("000000000000").ToString
                    JISYFDW(111, OUTCNT) = If(mftJOY07001A("tb1_J104511") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104511")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104511")))).ToString("000000000000"))

                    JISYFDW(58, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100112")) < 10, mftJOY07001A("tb1_J100112") & Space(10 - LenB(mftJOY07001A("tb1_J100112"))), mftJOY07001A("tb1_J100112"))
                    JISYFDW(112, OUTCNT) = If(mftJOY07001A("tb1_J104112") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104112")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104112")))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104412") * 100000))).ToString("000000000000").ToString
                    JISYFDW(114, OUTCNT) = If(mftJOY07001A("tb1_J104512") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104512")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104512")))).ToString("000000000000"))

                    JISYFDW(59, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100113")) < 10, mftJOY07001A("tb1_J100113") & Space(10 - LenB(mftJOY07001A("tb1_J100113"))), mftJOY07001A("tb1_J100113"))
                    JISYFDW(115, OUTCNT) = If(mftJOY07001A("tb1_J104113") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104113")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104113")))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104413") * 100000))).ToString("000000000000").ToString
                    JISYFDW(117, OUTCNT) = If(mftJOY07001A("tb1_J104513") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104513")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104513")))).ToString("000000000000"))

                    JISYFDW(60, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100114")) < 10, mftJOY07001A("tb1_J100114") & Space(10 - LenB(mftJOY07001A("tb1_J100114"))), mftJOY07001A("tb1_J100114"))
                    JISYFDW(118, OUTCNT) = If(mftJOY07001A("tb1_J104114") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104114")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104114")))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104414") * 100000))).ToString("000000000000").ToString
                    JISYFDW(120, OUTCNT) = If(mftJOY07001A("tb1_J104514") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104514")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104514")))).ToString("000000000000"))

                    ' Group 15 is the last, with code slot 61 and slots 121 to 123. It runs just
                    ' before the J1191 total in slot 124.
                    JISYFDW(61, OUTCNT) = If(LenB(mftJOY07001A("tb1_J100115")) < 10, mftJOY07001A("tb1_J100115") & Space(10 - LenB(mftJOY07001A("tb1_J100115"))), mftJOY07001A("tb1_J100115"))
                    JISYFDW(121, OUTCNT) = If(mftJOY07001A("tb1_J104115") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104115")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104115")))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104415") * 100000))).ToString("000000000000").ToString
                    JISYFDW(123, OUTCNT) = If(mftJOY07001A("tb1_J104515") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104515")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J104515")))).ToString("000000000000"))

                    ' B_J1191 is "0" when JISY07002A has no row for this year, prefecture
                    ' and insurer, or when its J1191 is null, so the field is written as zero.
                    JISYFDW(124, OUTCNT) = If(B_J1191 >= 0, "0" & (Math.Abs(Decimal.Parse(B_J1191))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(B_J1191))).ToString("000000000000"))

                    ' Slots 125 to 128 take the four totals selected at the end of the query, in
                    ' the signed 13-character layout.
                    JISYFDW(125, OUTCNT) = If(mftJOY07001A("tb1_J1201") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J1201")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J1201")))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(mftJOY07001A("tb1_J1205") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J1205")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J1205")))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(mftJOY07001A("tb1_J1211") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J1211")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J1211")))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(mftJOY07001A("tb1_J1215") >= 0, "0" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J1215")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(mftJOY07001A("tb1_J1215")))).ToString("000000000000"))


                Loop
            End If

        Catch er As Exception
            ' The exception is rethrown with the method name in front of its message and the
            ' original kept as the inner exception; the Finally block still runs.
            Throw New Exception("DJOY060051 " & er.Message, er)
        Finally
            ' Both readers are disposed whether the loop finished or failed. The inner one is
            ' still Nothing if no outer row was ever read.
            If mftJOY07001A IsNot Nothing Then
                ' コマンドオブジェクトを閉じる
                mftJOY07001A.Dispose()
            End If
            If mftJOY07002A IsNot Nothing Then
                mftJOY07002A.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped. Because the Catch always rethrows,
        ' callers never receive the False set before the Try.
        DJOY060051 = True

    End Function

End Class
