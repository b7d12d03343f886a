' Reads yearly hospital usage rows for one prefecture (and optionally one insurer) from JISY07001
' and appends each row as a fixed-width text record to the shared two-dimensional array JISYFDW.
' The SELECT and WHERE text is built by string concatenation, run through dbj.ExecuteSql2, and
' read forward with an ODBC data reader. Each row increments the shared counter OUTCNT and grows
' the array's second dimension, so records add to whatever earlier calls already stored, and the
' caller must set OUTCNT and JISYFDW before the first call. Numbers become a sign character plus
' twelve zero-padded digits, and text fields are space-padded to a width of 10.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Math
Partial Public Class FPDCLASSjH30



    '-----------------------------------------------------   
    ' 機能  : 病院状況_受診延人数・利用率（年度ごと）の取得  
    Function DJOY06001Z2(g開始年度 As String,
                    g終了年度 As String,
                    gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                    gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened before
        ' disposing it.
        Dim ADPCON As Odbc.OdbcDataReader = Nothing   ' SQL用
        Dim KYOSTR As String          ' SQL文字列

        '取得文字列
        KYOSTR = ""

        'SELECT文
        KYOSTR = "Select "
        '①基本情報(13)
        KYOSTR = KYOSTR & " tb1.NENDO As tb1_NENDO" '年度
        ' Column suffixes 10 to 15 form six parallel groups, each with a name field and six
        ' numeric fields; the row loop maps suffix 10 to slots 47 and 77-82, suffix 11 to 48 and
        ' 83-88, and so on up to suffix 15 at 52 and 107-112.
        KYOSTR = KYOSTR & ", tb1.TCD As tb1_TCD" '都道府県番号
        KYOSTR = KYOSTR & ", tb1.HCD As tb1_HCD" '保険者番号
        KYOSTR = KYOSTR & ", tb1.J100110 As tb1_J100110" '病院所在地上１桁
        KYOSTR = KYOSTR & ", tb1.J104110 As tb1_J104110" '（年間実績）実人数＿基１
        KYOSTR = KYOSTR & ", tb1.J104210 As tb1_J104210" '（年間実績）実人数＿基２
        KYOSTR = KYOSTR & ", tb1.J104410 As tb1_J104410" '（年間実績）日数＿基
        KYOSTR = KYOSTR & ", tb1.J104510 As tb1_J104510" '（年間実績）実人数＿医１
        KYOSTR = KYOSTR & ", tb1.J104710 As tb1_J104710" '（年間実績）実人数＿医２
        KYOSTR = KYOSTR & ", tb1.J104810 As tb1_J104810" '（年間実績）日数＿医
        KYOSTR = KYOSTR & ", tb1.J100111 As tb1_J100111" '診療科目名称①
        KYOSTR = KYOSTR & ", tb1.J104111 As tb1_J104111" '（年間実績）実人数＿基１
        KYOSTR = KYOSTR & ", tb1.J104211 As tb1_J104211" '（年間実績）実人数＿基２
        KYOSTR = KYOSTR & ", tb1.J104411 As tb1_J104411" '（年間実績）日数＿基
        KYOSTR = KYOSTR & ", tb1.J104511 As tb1_J104511" '（年間実績）実人数＿医１
        KYOSTR = KYOSTR & ", tb1.J104711 As tb1_J104711" '（年間実績）実人数＿医２
        KYOSTR = KYOSTR & ", tb1.J104811 As tb1_J104811" '（年間実績）日数＿医
        KYOSTR = KYOSTR & ", tb1.J100112 As tb1_J100112" '診療科目名称②
        KYOSTR = KYOSTR & ", tb1.J104112 As tb1_J104112" '（年間実績）実人数＿基１
        KYOSTR = KYOSTR & ", tb1.J104212 As tb1_J104212" '（年間実績）実人数＿基２
        KYOSTR = KYOSTR & ", tb1.J104412 As tb1_J104412" '（年間実績）日数＿基
        KYOSTR = KYOSTR & ", tb1.J104512 As tb1_J104512" '（年間実績）実人数＿医１
        KYOSTR = KYOSTR & ", tb1.J104712 As tb1_J104712" '（年間実績）実人数＿医２
        KYOSTR = KYOSTR & ", tb1.J104812 As tb1_J104812" '（年間実績）日数＿医
        KYOSTR = KYOSTR & ", tb1.J100113 As tb1_J100113" '診療科目名称③
        KYOSTR = KYOSTR & ", tb1.J104113 As tb1_J104113" '（年間実績）実人数＿基１
        KYOSTR = KYOSTR & ", tb1.J104213 As tb1_J104213" '（年間実績）実人数＿基２
        KYOSTR = KYOSTR & ", tb1.J104413 As tb1_J104413" '（年間実績）日数＿基
        KYOSTR = KYOSTR & ", tb1.J104513 As tb1_J104513" '（年間実績）実人数＿医１
        KYOSTR = KYOSTR & ", tb1.J104713 As tb1_J104713" '（年間実績）実人数＿医２
        KYOSTR = KYOSTR & ", tb1.J104813 As tb1_J104813" '（年間実績）日数＿医
        KYOSTR = KYOSTR & ", tb1.J100114 As tb1_J100114" '診療科目名称④
        KYOSTR = KYOSTR & ", tb1.J104114 As tb1_J104114" '（年間実績）実人数＿基１
        KYOSTR = KYOSTR & ", tb1.J104214 As tb1_J104214" '（年間実績）実人数＿基２
        KYOSTR = KYOSTR & ", tb1.J104414 As tb1_J104414" '（年間実績）日数＿基
        KYOSTR = KYOSTR & ", tb1.J104514 As tb1_J104514" '（年間実績）実人数＿医１
        KYOSTR = KYOSTR & ", tb1.J104714 As tb1_J104714" '（年間実績）実人数＿医２
        KYOSTR = KYOSTR & ", tb1.J104814 As tb1_J104814" '（年間実績）日数＿医
        KYOSTR = KYOSTR & ", tb1.J100115 As tb1_J100115" '診療科目名称⑤
        KYOSTR = KYOSTR & ", tb1.J104115 As tb1_J104115" '（年間実績）実人数＿基１
        KYOSTR = KYOSTR & ", tb1.J104215 As tb1_J104215" '（年間実績）実人数＿基２
        KYOSTR = KYOSTR & ", tb1.J104415 As tb1_J104415" '（年間実績）日数＿基
        KYOSTR = KYOSTR & ", tb1.J104515 As tb1_J104515" '（年間実績）実人数＿医１
        KYOSTR = KYOSTR & ", tb1.J104715 As tb1_J104715" '（年間実績）実人数＿医２
        KYOSTR = KYOSTR & ", tb1.J104815 As tb1_J104815" '（年間実績）日数＿医
        ' These five bed-count and service-year columns fill slots 113 to 117 of each record.
        KYOSTR = KYOSTR & ", tb1.J1201 As tb1_J1201" '許可病床数－許可病床数（一般）
        KYOSTR = KYOSTR & ", tb1.J1202 As tb1_J1202" '許可病床数－許可病床数（療養）
        KYOSTR = KYOSTR & ", tb1.J1205 As tb1_J1205" '稼働病床数－稼働病床数（一般）
        KYOSTR = KYOSTR & ", tb1.J1207 As tb1_J1207" '管理者の医療施設等従事年数－歯科医師
        KYOSTR = KYOSTR & ", tb1.J1208 As tb1_J1208" '管理者の医療施設等従事年数－その他

        '①基本情報(13)
        KYOSTR = KYOSTR & " from JISY07001 As tb1 "

        '病棟別状況票テーブルより抽出
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' An empty insurer argument selects every insurer in the prefecture. The year bounds
            ' are quoted with embedded apostrophes doubled, while the prefecture number is
            ' inserted without quotes, so it must already be plain numeric text. Rows must also
            ' have an insurer-master entry for the same HCD/TCD pair and a report-master J_FPD of
            ' 1. A pair with no report-master row gives NULL, which fails the =1 test, so that
            ' pair is dropped. Codes 901 to 914 are excluded by string comparison, and only DIV 4
            ' rows are kept.
            KYOSTR = KYOSTR & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
             "  and  " & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
               " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ " & "WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
               " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                " and  " & " HCD=tb1.HCD)=1" & _
                   " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903'" & _
                  " and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" & _
                  " and tb1.HCD<>'907'" & _
                   " and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" & _
                   " and tb1.HCD<>'911'" & _
                   " and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & _
                      " and  " & " tb1.DIV=04"
        Else
            ' This is the same filter as the empty-insurer branch plus an exact HCD match. The
            ' insurer number is also inserted unquoted.
            KYOSTR = KYOSTR & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
              "  and  " & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
              "   and  " & " tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
              " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ " & "WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
              " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
               " and  " & " HCD=tb1.HCD)=1" & _
                  " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903'" & _
                 " and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" & _
                 " and tb1.HCD<>'907'" & _
                  " and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" & _
                  " and tb1.HCD<>'911'" & _
                  " and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & _
                      " and  " & " tb1.DIV=04 "
        End If

        ' The result is False until the loop finishes; True is assigned only after the Try block
        ' completes without an exception.
        DJOY06001Z2 = False

        Try

            ' ﾃﾞｰﾀ取得
            ADPCON = dbj.ExecuteSql2(KYOSTR)


            ' When there are no rows, nothing is appended and OUTCNT is unchanged, but the
            ' function still returns True.
            If ADPCON.HasRows = True Then
                Do Until ADPCON.Read = False



                    ' With Option Strict Off this converts the year column to DateTime at run time
                    ' and throws if the value cannot be converted.
                    Dim NENDO_from As DateTime = ADPCON("tb1_NENDO")


                    ' OUTCNT is shared class state and is not reset here, so the first record of
                    ' this call goes to column OUTCNT+1. For example, if OUTCNT was 3, this row
                    ' lands in column 4. If a later field conversion throws, the counter has
                    ' already advanced and the partly filled record stays in the array.
                    OUTCNT = OUTCNT + 1
                    ' With Preserve only the last dimension can change, so the first bound must
                    ' stay 200 (201 slots per record) across all calls. Slots this method never
                    ' assigns remain Nothing for the new record.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Keeps only the two-digit year of the parsed date; for example, a NENDO value
                    ' that parses to a date in 2019 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(ADPCON("tb1_NENDO")).ToString("yy") '年度
                    ' Val drops non-numeric text and the format zero-pads, so a TCD of 7 becomes
                    ' "07" and a value of 123 stays "123" without truncation.
                    JISYFDW(1, OUTCNT) = Val(ADPCON("tb1_TCD")).ToString("00") '都道府県番号
                    ' Pads the insurer code the same way; an HCD of 5 becomes "005".
                    JISYFDW(2, OUTCNT) = Val(ADPCON("tb1_HCD")).ToString("000") '保険者番号
                    JISYFDW(3, OUTCNT) = "02" '分類区分の設定
                    ' Stamped with the machine's current date at run time, so the same data
                    ' processed on different days gives different records.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '伝送日付
                    ' Refer2 is given table 保険者マスタ, column DIV and a condition built from the
                    ' row's own HCD and TCD. The result goes through Val and is formatted as a
                    ' single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & ADPCON("tb1_HCD") & " and TCD=" & ADPCON("tb1_TCD"))).ToString("0") '保険者区分
                    ' Fills slot 6 with a fixed block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84) 'スペース(84)

                    ' Pads with spaces by 10 minus LenB of the value; a value with LenB 6 gets 4
                    ' spaces. A value with LenB of 10 or more is passed through unchanged, not
                    ' shortened, so the field can be wider than 10.
                    JISYFDW(47, OUTCNT) = If(LenB(ADPCON("tb1_J100110")) < 10, (ADPCON("tb1_J100110") & New String(" ", 10 - LenB(ADPCON("tb1_J100110")))), (ADPCON("tb1_J100110"))) '病院所在地上1桁.必須入力。既定値(-:直接入力)
                    ' The sign slot is "0" for zero or positive values and "-" for negatives,
                    ' followed by the absolute value in twelve digits. For example, 120 gives
                    ' "0000000000120" and -35 gives "-000000000035". Decimal formatting rounds
                    ' away any fraction, and values over twelve digits widen the field instead of
                    ' being cut.
                    JISYFDW(77, OUTCNT) = If(ADPCON("tb1_J104110") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104110"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104110"))).ToString("000000000000")) '（年間実績）実人数＿基１.既定値（-:直接入力）
                    JISYFDW(78, OUTCNT) = If(ADPCON("tb1_J104210") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104210"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104210"))).ToString("000000000000")) '（年間実績）実人数＿基２.既定値（-:直接入力）
                    ' The day count is scaled by 100000 to keep five decimal places as an integer.
                    ' For example, 12.34567 becomes 1234567, giving "0000001234567". Digits beyond
                    ' the fifth decimal are rounded away. Because Abs is applied and the prefix is
                    ' always "0", a negative value produces the same text as its positive
                    ' counterpart.
                    JISYFDW(79, OUTCNT) = "0" & Abs(Decimal.Parse(ADPCON("tb1_J104410") * 100000)).ToString("000000000000").ToString '（年間実績）日数＿基.計算精度×既定値（-:直接入力）
                    JISYFDW(80, OUTCNT) = If(ADPCON("tb1_J104510") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104510"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104510"))).ToString("000000000000")) '（年間実績）実人数＿医１.既定値（-:直接入力）
                    JISYFDW(81, OUTCNT) = If(ADPCON("tb1_J104710") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104710"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104710"))).ToString("000000000000")) '（年間実績）実人数＿医２.既定値（-:直接入力）
                    JISYFDW(82, OUTCNT) = If(ADPCON("tb1_J104810") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104810"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104810"))).ToString("000000000000")) '（年間実績）日数＿医.既定値（-:直接入力）

                    ' Uses the same LenB-based padding to 10 as slot 47, here for the first named
                    ' department.
                    JISYFDW(48, OUTCNT) = If(LenB(ADPCON("tb1_J100111")) < 10, (ADPCON("tb1_J100111") & New String(" ", 10 - LenB(ADPCON("tb1_J100111")))), (ADPCON("tb1_J100111"))) '診療科目名称①.-（直接入力）
                    ' From here on, slots follow the group pattern: name slot 47+k, then six
                    ' numeric slots starting at 77+6k, with the day-count slot scaled by 100000.
                    JISYFDW(83, OUTCNT) = If(ADPCON("tb1_J104111") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104111"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104111"))).ToString("000000000000")) '（年間実績）実人数＿基１.-（直接入力）
                    JISYFDW(84, OUTCNT) = If(ADPCON("tb1_J104211") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104211"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104211"))).ToString("000000000000")) '（年間実績）実人数＿基２.-（直接入力）
                    ' The second group's day count uses the same ×100000 scaling and always-"0"
                    ' sign as slot 79.
                    JISYFDW(85, OUTCNT) = "0" & Abs(Decimal.Parse(ADPCON("tb1_J104411") * 100000)).ToString("000000000000").ToString '（年間実績）日数＿基.計算精度×-
                    JISYFDW(86, OUTCNT) = If(ADPCON("tb1_J104511") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104511"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104511"))).ToString("000000000000")) '（年間実績）実人数＿医１.-（直接入力）
                    JISYFDW(87, OUTCNT) = If(ADPCON("tb1_J104711") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104711"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104711"))).ToString("000000000000")) '（年間実績）実人数＿医２.-（直接入力）
                    JISYFDW(88, OUTCNT) = If(ADPCON("tb1_J104811") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104811"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104811"))).ToString("000000000000")) '（年間実績）日数＿医.-（直接入力）

                    JISYFDW(49, OUTCNT) = If(LenB(ADPCON("tb1_J100112")) < 10, (ADPCON("tb1_J100112") & New String(" ", 10 - LenB(ADPCON("tb1_J100112")))), (ADPCON("tb1_J100112"))) '診療科目名称②.-（直接入力）
                    JISYFDW(89, OUTCNT) = If(ADPCON("tb1_J104112") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104112"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104112"))).ToString("000000000000")) '（年間実績）実人数＿基１.-（直接入力）
                    JISYFDW(90, OUTCNT) = If(ADPCON("tb1_J104212") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104212"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104212"))).ToString("000000000000")) '（年間実績）実人数＿基２.-（直接入力）
                    ' Third-group day count, scaled and signed exactly like slot 79.
                    JISYFDW(91, OUTCNT) = "0" & Abs(Decimal.Parse(ADPCON("tb1_J104412") * 100000)).ToString("000000000000").ToString '（年間実績）日数＿基.計算精度×-
                    JISYFDW(92, OUTCNT) = If(ADPCON("tb1_J104512") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104512"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104512"))).ToString("000000000000")) '（年間実績）実人数＿医１.-（直接入力）
                    JISYFDW(93, OUTCNT) = If(ADPCON("tb1_J104712") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104712"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104712"))).ToString("000000000000")) '（年間実績）実人数＿医２.-（直接入力）
                    JISYFDW(94, OUTCNT) = If(ADPCON("tb1_J104812") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104812"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104812"))).ToString("000000000000")) '（年間実績）日数＿医.-（直接入力）

                    JISYFDW(50, OUTCNT) = If(LenB(ADPCON("tb1_J100113")) < 10, (ADPCON("tb1_J100113") & New String(" ", 10 - LenB(ADPCON("tb1_J100113")))), (ADPCON("tb1_J100113"))) '診療科目名称③.-（直接入力）
                    JISYFDW(95, OUTCNT) = If(ADPCON("tb1_J104113") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104113"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104113"))).ToString("000000000000")) '（年間実績）実人数＿基１.-（直接入力）
                    JISYFDW(96, OUTCNT) = If(ADPCON("tb1_J104213") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104213"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104213"))).ToString("000000000000")) '（年間実績）実人数＿基２.-（直接入力）
                    ' Fourth-group day count; a negative value is written without its sign, as in
                    ' the other scaled slots.
                    JISYFDW(97, OUTCNT) = "0" & Abs(Decimal.Parse(ADPCON("tb1_J104413") * 100000)).ToString("000000000000").ToString '（年間実績）日数＿基.計算精度×-
                    JISYFDW(98, OUTCNT) = If(ADPCON("tb1_J104513") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104513"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104513"))).ToString("000000000000")) '（年間実績）実人数＿医１.-（直接入力）
                    JISYFDW(99, OUTCNT) = If(ADPCON("tb1_J104713") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104713"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104713"))).ToString("000000000000")) '（年間実績）実人数＿医２.-（直接入力）
                    JISYFDW(100, OUTCNT) = If(ADPCON("tb1_J104813") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104813"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104813"))).ToString("000000000000")) '（年間実績）日数＿医.-（直接入力）

                    JISYFDW(51, OUTCNT) = If(LenB(ADPCON("tb1_J100114")) < 10, (ADPCON("tb1_J100114") & New String(" ", 10 - LenB(ADPCON("tb1_J100114")))), (ADPCON("tb1_J100114"))) '診療科目名称④.-（直接入力）
                    JISYFDW(101, OUTCNT) = If(ADPCON("tb1_J104114") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104114"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104114"))).ToString("000000000000")) '（年間実績）実人数＿基１.-（直接入力）
                    JISYFDW(102, OUTCNT) = If(ADPCON("tb1_J104214") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104214"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104214"))).ToString("000000000000")) '（年間実績）実人数＿基２.-（直接入力）
                    ' Fifth-group day count, scaled by 100000 to hold five fractional digits.
                    JISYFDW(103, OUTCNT) = "0" & Abs(Decimal.Parse(ADPCON("tb1_J104414") * 100000)).ToString("000000000000").ToString '（年間実績）日数＿基.計算精度×-
                    JISYFDW(104, OUTCNT) = If(ADPCON("tb1_J104514") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104514"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104514"))).ToString("000000000000")) '（年間実績）実人数＿医１.-（直接入力）
                    JISYFDW(105, OUTCNT) = If(ADPCON("tb1_J104714") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104714"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104714"))).ToString("000000000000")) '（年間実績）実人数＿医２.-（直接入力）
                    JISYFDW(106, OUTCNT) = If(ADPCON("tb1_J104814") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104814"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104814"))).ToString("000000000000")) '（年間実績）日数＿医.-（直接入力）

                    JISYFDW(52, OUTCNT) = If(LenB(ADPCON("tb1_J100115")) < 10, (ADPCON("tb1_J100115") & New String(" ", 10 - LenB(ADPCON("tb1_J100115")))), (ADPCON("tb1_J100115"))) '診療科目名称⑤.-（直接入力）
                    JISYFDW(107, OUTCNT) = If(ADPCON("tb1_J104115") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104115"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104115"))).ToString("000000000000")) '（年間実績）実人数＿基１.-（直接入力）
                    JISYFDW(108, OUTCNT) = If(ADPCON("tb1_J104215") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104215"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104215"))).ToString("000000000000")) '（年間実績）実人数＿基２.-（直接入力）
                    ' Sixth-group day count, the last scaled slot; slot 109 follows the same rule
                    ' as 79.
                    JISYFDW(109, OUTCNT) = "0" & Abs(Decimal.Parse(ADPCON("tb1_J104415") * 100000)).ToString("000000000000").ToString '（年間実績）日数＿基.計算精度×-
                    JISYFDW(110, OUTCNT) = If(ADPCON("tb1_J104515") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104515"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104515"))).ToString("000000000000")) '（年間実績）実人数＿医１.-（直接入力）
                    JISYFDW(111, OUTCNT) = If(ADPCON("tb1_J104715") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104715"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104715"))).ToString("000000000000")) '（年間実績）実人数＿医２.-（直接入力）
                    JISYFDW(112, OUTCNT) = If(ADPCON("tb1_J104815") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J104815"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J104815"))).ToString("000000000000")) '（年間実績）日数＿医.-（直接入力）

                    ' The bed counts and years use the plain signed twelve-digit form with no
                    ' scaling, so fractional values are rounded to whole numbers.
                    JISYFDW(113, OUTCNT) = If(ADPCON("tb1_J1201") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J1201"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J1201"))).ToString("000000000000")) '許可病床数－許可病床数（一般）.-（直接入力）計算精度÷-（直接入力）
                    JISYFDW(114, OUTCNT) = If(ADPCON("tb1_J1202") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J1202"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J1202"))).ToString("000000000000")) '許可病床数－許可病床数（療養）.-（直接入力）計算精度÷-（直接入力）
                    JISYFDW(115, OUTCNT) = If(ADPCON("tb1_J1205") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J1205"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J1205"))).ToString("000000000000")) '稼働病床数－稼働病床数（一般）.-（直接入力）計算精度÷-（直接入力）
                    JISYFDW(116, OUTCNT) = If(ADPCON("tb1_J1207") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J1207"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J1207"))).ToString("000000000000")) '管理者の医療施設等従事年数－歯科医師.-（直接入力）計算精度÷-（直接入力）
                    ' Slot 117 is the last one this method writes; slots 118 to 200 are left for
                    ' other code or stay Nothing.
                    JISYFDW(117, OUTCNT) = If(ADPCON("tb1_J1208") >= 0, "0" & Abs(Decimal.Parse(ADPCON("tb1_J1208"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ADPCON("tb1_J1208"))).ToString("000000000000")) '管理者の医療施設等従事年数－その他.-（直接入力）計算精度÷-（直接入力）

                Loop
            End If
        Catch ex As Exception
            ' Any failure, whether in the query, a field conversion or the Refer2 lookup, is
            ' rethrown with the method name prefixed and the original kept as the inner exception.
            ' The caller therefore sees an exception, not a False result.
            Throw New Exception("DJOY06001Z2 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is disposed even when a row
            ' conversion throws partway through the loop.
            If Not ADPCON Is Nothing Then
                ADPCON.Dispose()
                ADPCON = Nothing
            End If
        End Try


        ' Reached only when every row was converted without an exception; the records written are
        ' those appended to JISYFDW after the incoming OUTCNT.
        DJOY06001Z2 = True
    End Function

End Class
