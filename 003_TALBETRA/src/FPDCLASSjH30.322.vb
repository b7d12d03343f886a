' Builds fixed-width text fields for one report record per matching row of JISY07001, and stores
' them in the shared two-dimensional array JISYFDW with OUTCNT as the last filled row index.
' DJOY06001Z1 first builds one SQL string from the year range, prefecture number and optional
' insurer number. It then reads each row through dbj.ExecuteSql2 and formats each field into a
' numbered slot of the row. Refer2 and GetWareki2 fill a few slots with looked-up or converted
' values. Callers must read JISYFDW only after this call and only up to column OUTCNT, because the
' call resets both before it fills them.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Both year bounds go into the SQL as quoted text, so BETWEEN compares them as strings, not as
    ''' numbers. The prefecture and insurer numbers go in as numbers through Val, which reads only
    ''' the leading digits: Val("13") and Val("013") both give 13, and Val("x") gives 0. An empty
    ''' insurer number drops the HCD filter, so every insurer in the prefecture is included.
    ''' </summary>
    Public Function DJOY06001Z1(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim objCon As Odbc.OdbcDataReader = Nothing
        Dim strQuery As String = ""
        ' -1 means no row yet. The first Read raises it to 0, so after the loop OUTCNT + 1 is the
        ' number of rows written. With no matching rows it stays -1.
        OUTCNT = -1
        ' Discards whatever a previous call left and allocates slots 0–200 for one column. Rows
        ' are the second dimension because ReDim Preserve can only resize the last dimension of an
        ' array. This method leaves slots 7–26, 29–46, 56–76 and 131–200 unassigned, so those
        ' slots hold Nothing in every row.
        ReDim JISYFDW(200, 0)

        strQuery = "Select "
        ' Every selected column gets a tb1_ alias, and the reader below looks values up by that
        ' alias. Renaming a column therefore means changing both the select list and the matching
        ' objCon("...") lookup.
        strQuery = strQuery + " tb1.NENDO As tb1_NENDO"
        strQuery = strQuery + ", tb1.TCD As tb1_TCD"
        strQuery = strQuery + ", tb1.HCD As tb1_HCD"
        strQuery = strQuery + ", tb1.J0012 As tb1_J0012"
        strQuery = strQuery + ", tb1.J0019 As tb1_J0019"
        ' The select list repeats one pattern for nine items, with suffixes 01 to 09 standing for
        ' (a) to (i). Each item has seven columns: J1001nn, J1041nn, J1042nn, J1044nn, J1045nn,
        ' J1047nn and J1048nn. An added item needs all seven columns here and seven matching
        ' assignments in the loop.
        strQuery = strQuery + ", tb1.J100101 As tb1_J100101"
        strQuery = strQuery + ", tb1.J104101 As tb1_J104101"
        strQuery = strQuery + ", tb1.J104201 As tb1_J104201"
        strQuery = strQuery + ", tb1.J104401 As tb1_J104401"
        strQuery = strQuery + ", tb1.J104501 As tb1_J104501"
        strQuery = strQuery + ", tb1.J104701 As tb1_J104701"
        strQuery = strQuery + ", tb1.J104801 As tb1_J104801"
        strQuery = strQuery + ", tb1.J100102 As tb1_J100102"
        strQuery = strQuery + ", tb1.J104102 As tb1_J104102"
        strQuery = strQuery + ", tb1.J104202 As tb1_J104202"
        strQuery = strQuery + ", tb1.J104402 As tb1_J104402"
        strQuery = strQuery + ", tb1.J104502 As tb1_J104502"
        strQuery = strQuery + ", tb1.J104702 As tb1_J104702"
        strQuery = strQuery + ", tb1.J104802 As tb1_J104802"
        strQuery = strQuery + ", tb1.J100103 As tb1_J100103"
        strQuery = strQuery + ", tb1.J104103 As tb1_J104103"
        strQuery = strQuery + ", tb1.J104203 As tb1_J104203"
        strQuery = strQuery + ", tb1.J104403 As tb1_J104403"
        strQuery = strQuery + ", tb1.J104503 As tb1_J104503"
        strQuery = strQuery + ", tb1.J104703 As tb1_J104703"
        strQuery = strQuery + ", tb1.J104803 As tb1_J104803"
        strQuery = strQuery + ", tb1.J100104 As tb1_J100104"
        strQuery = strQuery + ", tb1.J104104 As tb1_J104104"
        strQuery = strQuery + ", tb1.J104204 As tb1_J104204"
        strQuery = strQuery + ", tb1.J104404 As tb1_J104404"
        strQuery = strQuery + ", tb1.J104504 As tb1_J104504"
        strQuery = strQuery + ", tb1.J104704 As tb1_J104704"
        strQuery = strQuery + ", tb1.J104804 As tb1_J104804"
        strQuery = strQuery + ", tb1.J100105 As tb1_J100105"
        strQuery = strQuery + ", tb1.J104105 As tb1_J104105"
        strQuery = strQuery + ", tb1.J104205 As tb1_J104205"
        strQuery = strQuery + ", tb1.J104405 As tb1_J104405"
        strQuery = strQuery + ", tb1.J104505 As tb1_J104505"
        strQuery = strQuery + ", tb1.J104705 As tb1_J104705"
        strQuery = strQuery + ", tb1.J104805 As tb1_J104805"
        strQuery = strQuery + ", tb1.J100106 As tb1_J100106"
        strQuery = strQuery + ", tb1.J104106 As tb1_J104106"
        strQuery = strQuery + ", tb1.J104206 As tb1_J104206"
        strQuery = strQuery + ", tb1.J104406 As tb1_J104406"
        strQuery = strQuery + ", tb1.J104506 As tb1_J104506"
        strQuery = strQuery + ", tb1.J104706 As tb1_J104706"
        strQuery = strQuery + ", tb1.J104806 As tb1_J104806"
        strQuery = strQuery + ", tb1.J100107 As tb1_J100107"
        strQuery = strQuery + ", tb1.J104107 As tb1_J104107"
        strQuery = strQuery + ", tb1.J104207 As tb1_J104207"
        strQuery = strQuery + ", tb1.J104407 As tb1_J104407"
        strQuery = strQuery + ", tb1.J104507 As tb1_J104507"
        strQuery = strQuery + ", tb1.J104707 As tb1_J104707"
        strQuery = strQuery + ", tb1.J104807 As tb1_J104807"
        strQuery = strQuery + ", tb1.J100108 As tb1_J100108"
        strQuery = strQuery + ", tb1.J104108 As tb1_J104108"
        strQuery = strQuery + ", tb1.J104208 As tb1_J104208"
        strQuery = strQuery + ", tb1.J104408 As tb1_J104408"
        strQuery = strQuery + ", tb1.J104508 As tb1_J104508"
        strQuery = strQuery + ", tb1.J104708 As tb1_J104708"
        strQuery = strQuery + ", tb1.J104808 As tb1_J104808"
        strQuery = strQuery + ", tb1.J100109 As tb1_J100109"
        strQuery = strQuery + ", tb1.J104109 As tb1_J104109"
        strQuery = strQuery + ", tb1.J104209 As tb1_J104209"
        strQuery = strQuery + ", tb1.J104409 As tb1_J104409"
        strQuery = strQuery + ", tb1.J104509 As tb1_J104509"
        strQuery = strQuery + ", tb1.J104709 As tb1_J104709"
        strQuery = strQuery + ", tb1.J104809 As tb1_J104809"
        ' Both WHERE branches below are the same except for the single tb1.HCD equality. A change
        ' to one filter condition has to be repeated in the other branch.
        strQuery = strQuery + " from JISY07001 As tb1 "
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row passes only if its insurer exists in 保険者マスタ under the same TCD, and if 報告マスタ
            ' has J_FPD = 1 for that TCD/HCD. It must also have an HCD outside '901'–'914' and DIV
            ' = 4, since the literal 04 is numeric. If 報告マスタ has no row for the pair, the scalar
            ' subquery yields NULL and the row is excluded. If it has more than one row, the
            ' database rejects the subquery and the error surfaces through the Catch below. Single
            ' quotes in the year values are doubled so the value stays inside its quoted literal.
            strQuery = strQuery + " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and   tb1.DIV=04"
        Else
            ' Same conditions as the branch above, with tb1.HCD also fixed to the numeric value of
            ' the insurer argument.
            strQuery = strQuery + " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and   tb1.DIV=04 "

        End If

        ' The result is set to False before the Try, but any exception is rethrown from the Catch.
        ' A normal run reaches the True assignment at the end, so a caller sees either True or an
        ' exception.
        DJOY06001Z1 = False
        Try
            objCon = dbj.ExecuteSql2(strQuery)
            ' With no rows the loop is skipped, OUTCNT stays -1, and JISYFDW keeps its single
            ' empty column 0.
            If (objCon.HasRows) Then
                While objCon.Read
                    ' CDate throws if tb1_NENDO cannot be read as a date, which ends the loop
                    ' through the Catch before the row is counted.
                    Dim TMPHIHODATE As Date = CDate(objCon("tb1_NENDO"))

                    OUTCNT = OUTCNT + 1
                    ' Grows the array by one column per row while keeping earlier rows. Ten rows
                    ' therefore mean ten resizes, with OUTCNT ending at 9.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Only the two-digit year of NENDO is kept. A NENDO that parses to year 2019
                    ' gives "19".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(CStr(objCon("tb1_NENDO"))).ToString("yy") '年度
                    ' Pads the number to at least two digits, so a TCD of 7 becomes "07". A value
                    ' of 100 or more keeps all its digits and makes the field longer.
                    JISYFDW(1, OUTCNT) = Val(objCon("tb1_TCD")).ToString("00") '都道府県番号
                    ' Pads the number to at least three digits, so an HCD of 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(objCon("tb1_HCD")).ToString("000") '実施主体名(保険者番号)
                    JISYFDW(3, OUTCNT) = "01" ' 資料種類コード
                    ' Uses the machine's current date at the time of the run, as two-digit year,
                    ' month and day. All rows of one call share this value unless the run crosses
                    ' midnight.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '作成年月日
                    ' Refer2 is called once per row with a filter built from that row's HCD and
                    ' TCD. Its result goes through Val and the "0" format, which removes leading
                    ' zeros and any fraction but never truncates digits: 3 gives "3" and 12 gives
                    ' "12".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objCon("tb1_HCD") & " and TCD=" & objCon("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a blank block of exactly 84 spaces in every row.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    'nullの場合に0で埋める
                    JISYFDW(27, OUTCNT) = If(Not IsDBNull(objCon("tb1_J0012")), GetWareki2(objCon("tb1_J0012"), "JJMMdd"), "000000")
                    ' As with slot 27, a NULL date becomes "000000" and any other value goes
                    ' through GetWareki2 with the "JJMMdd" format. Only these two columns are
                    ' checked for DBNull before formatting.
                    JISYFDW(28, OUTCNT) = If(Not IsDBNull(objCon("tb1_J0019")), GetWareki2(objCon("tb1_J0019"), "JJMMdd"), "000000")
                    ' Code fields are padded on the right to the length 10 as measured by LenB. A
                    ' code LenB reports as 6 gets 4 spaces appended. One of 10 or more is left as
                    ' it is and is not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(objCon("tb1_J100101")) < 10, objCon("tb1_J100101") & New String(" ", 10 - LenB(objCon("tb1_J100101"))), objCon("tb1_J100101")) '利用頻度1(a)薬の種類コード
                    ' Signed count fields are a sign character followed by at least 12 digits of
                    ' the absolute value. 42 gives "0000000000042" and -42 gives "-000000000042".
                    ' The custom zero format rounds away any fraction, so 3.6 gives
                    ' "0000000000004". A magnitude above twelve digits prints all its digits,
                    ' which makes the field longer than 13 characters.
                    JISYFDW(77, OUTCNT) = If(objCon("tb1_J104101") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104101"))).ToString("000000000000")) '利用頻度1(a)被保険者(イ)当月分延受診件数
                    JISYFDW(78, OUTCNT) = If(objCon("tb1_J104201") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104201"))).ToString("000000000000")) '利用頻度1(a)被保険者(イ)当月分重複処方件数
                    ' This field is scaled by 100000 before formatting, so 0.12345 gives
                    ' "0000000012345" and 1.5 gives "0000000150000". Math.Abs is applied and the
                    ' prefix is always "0", so the value's sign does not appear in the field.
                    JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104401" & "") * 100000)).ToString("000000000000").ToString '利用頻度1(a)同一薬剤(イ)当月分
                    JISYFDW(80, OUTCNT) = If(objCon("tb1_J104501") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104501"))).ToString("000000000000")) '利用頻度1(a)被保険者合計(ロ)当月分延受診回数
                    JISYFDW(81, OUTCNT) = If(objCon("tb1_J104701") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104701"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104701"))).ToString("000000000000")) '利用頻度1(a)被保険者合計(ロ)当月分重複処方件数
                    JISYFDW(82, OUTCNT) = If(objCon("tb1_J104801") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104801"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104801"))).ToString("000000000000")) '利用頻度1(a)被保険者合計(ロ)当月分重複処方件数
                    ' Item k (1 for a to 9 for i) writes its code to slot 46 + k and its six
                    ' numbers to slots 77 + 6(k-1) through 82 + 6(k-1). For item (b), k = 2, so
                    ' the code goes to 48 and the numbers to 83–88. For item (c), the code goes to
                    ' 49 and the numbers to 89–94.
                    JISYFDW(48, OUTCNT) = If(LenB(objCon("tb1_J100102")) < 10, objCon("tb1_J100102") & New String(" ", 10 - LenB(objCon("tb1_J100102"))), objCon("tb1_J100102")) '利用頻度1(b)薬の種類コード
                    JISYFDW(83, OUTCNT) = If(objCon("tb1_J104102") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104102"))).ToString("000000000000")) '利用頻度1(b)被保険者(イ)当月分延受診件数
                    JISYFDW(84, OUTCNT) = If(objCon("tb1_J104202") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104202"))).ToString("000000000000")) '利用頻度1(b)被保険者(イ)当月分重複処方件数
                    ' Scaled the same way as slot 79. The (a)–(i) scaled fields sit at slots 79,
                    ' 85, 91 and so on, each being the third number of its six-slot group.
                    JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104402" & "") * 100000)).ToString("000000000000").ToString '利用頻度1(b)同一薬剤(イ)当月分
                    JISYFDW(86, OUTCNT) = If(objCon("tb1_J104502") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104502"))).ToString("000000000000")) '利用頻度1(b)被保険者合計(ロ)当月分延受診回数
                    JISYFDW(87, OUTCNT) = If(objCon("tb1_J104702") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104702"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104702"))).ToString("000000000000")) '利用頻度1(b)被保険者合計(ロ)当月分重複処方件数
                    JISYFDW(88, OUTCNT) = If(objCon("tb1_J104802") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104802"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104802"))).ToString("000000000000")) '利用頻度1(b)被保険者合計(ロ)当月分重複処方件数
                    ' From here each item repeats the exact layout of items (a) and (b). Only the
                    ' column suffix and the slot numbers change, following the offsets given for
                    ' item (b).
                    JISYFDW(49, OUTCNT) = If(LenB(objCon("tb1_J100103")) < 10, objCon("tb1_J100103") & New String(" ", 10 - LenB(objCon("tb1_J100103"))), objCon("tb1_J100103")) '利用頻度1(c)薬の種類コード
                    JISYFDW(89, OUTCNT) = If(objCon("tb1_J104103") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104103"))).ToString("000000000000")) '利用頻度1(c)被保険者(イ)当月分延受診件数
                    JISYFDW(90, OUTCNT) = If(objCon("tb1_J104203") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104203"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104203"))).ToString("000000000000")) '利用頻度1(c)被保険者(イ)当月分重複処方件数
                    JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104403" & "") * 100000)).ToString("000000000000").ToString '利用頻度1(c)同一薬剤(イ)当月分
                    JISYFDW(92, OUTCNT) = If(objCon("tb1_J104503") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104503"))).ToString("000000000000")) '利用頻度1(c)被保険者合計(ロ)当月分延受診回数
                    JISYFDW(93, OUTCNT) = If(objCon("tb1_J104703") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104703"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104703"))).ToString("000000000000")) '利用頻度1(c)被保険者合計(ロ)当月分重複処方件数
                    JISYFDW(94, OUTCNT) = If(objCon("tb1_J104803") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104803"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104803"))).ToString("000000000000")) '利用頻度1(c)被保険者合計(ロ)当月分重複処方件数
                    JISYFDW(50, OUTCNT) = If(LenB(objCon("tb1_J100104")) < 10, objCon("tb1_J100104") & New String(" ", 10 - LenB(objCon("tb1_J100104"))), objCon("tb1_J100104")) '利用頻度1(d)薬の種類コード
                    JISYFDW(95, OUTCNT) = If(objCon("tb1_J104104") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104104"))).ToString("000000000000")) '利用頻度1(d)被保険者(イ)当月分延受診件数
                    JISYFDW(96, OUTCNT) = If(objCon("tb1_J104204") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104204"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104204"))).ToString("000000000000")) '利用頻度1(d)被保険者(イ)当月分重複処方件数
                    JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104404" & "") * 100000)).ToString("000000000000").ToString '利用頻度1(d)同一薬剤(イ)当月分
                    JISYFDW(98, OUTCNT) = If(objCon("tb1_J104504") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104504"))).ToString("000000000000")) '利用頻度1(d)被保険者合計(ロ)当月分延受診回数
                    JISYFDW(99, OUTCNT) = If(objCon("tb1_J104704") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104704"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104704"))).ToString("000000000000")) '利用頻度1(d)被保険者合計(ロ)当月分重複処方件数
                    JISYFDW(100, OUTCNT) = If(objCon("tb1_J104804") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104804"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104804"))).ToString("000000000000")) '利用頻度1(d)被保険者合計(ロ)当月分重複処方件数
                    JISYFDW(51, OUTCNT) = If(LenB(objCon("tb1_J100105")) < 10, objCon("tb1_J100105") & New String(" ", 10 - LenB(objCon("tb1_J100105"))), objCon("tb1_J100105")) '利用頻度1(e)薬の種類コード
                    JISYFDW(101, OUTCNT) = If(objCon("tb1_J104105") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104105"))).ToString("000000000000")) '利用頻度1(e)被保険者(イ)当月分延受診件数
                    JISYFDW(102, OUTCNT) = If(objCon("tb1_J104205") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104205"))).ToString("000000000000")) '利用頻度1(e)被保険者(イ)当月分重複処方件数
                    JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104405" & "") * 100000)).ToString("000000000000").ToString '利用頻度1(e)同一薬剤(イ)当月分
                    JISYFDW(104, OUTCNT) = If(objCon("tb1_J104505") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104505"))).ToString("000000000000")) '利用頻度1(e)被保険者合計(ロ)当月分延受診回数
                    JISYFDW(105, OUTCNT) = If(objCon("tb1_J104705") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104705"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104705"))).ToString("000000000000")) '利用頻度1(e)被保険者合計(ロ)当月分重複処方件数
                    JISYFDW(106, OUTCNT) = If(objCon("tb1_J104805") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104805"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104805"))).ToString("000000000000")) '利用頻度1(e)被保険者合計(ロ)当月分重複処方件数
                    JISYFDW(52, OUTCNT) = If(LenB(objCon("tb1_J100106")) < 10, objCon("tb1_J100106") & New String(" ", 10 - LenB(objCon("tb1_J100106"))), objCon("tb1_J100106")) '利用頻度1(f)薬の種類コード
                    JISYFDW(107, OUTCNT) = If(objCon("tb1_J104106") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104106"))).ToString("000000000000")) '利用頻度1(f)被保険者(イ)当月分延受診件数
                    JISYFDW(108, OUTCNT) = If(objCon("tb1_J104206") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104206"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104206"))).ToString("000000000000")) '利用頻度1(f)被保険者(イ)当月分重複処方件数
                    JISYFDW(109, OUTCNT) = "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104406" & "") * 100000)).ToString("000000000000").ToString '利用頻度1(f)同一薬剤(イ)当月分
                    JISYFDW(110, OUTCNT) = If(objCon("tb1_J104506") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104506"))).ToString("000000000000")) '利用頻度1(f)被保険者合計(ロ)当月分延受診回数
                    JISYFDW(111, OUTCNT) = If(objCon("tb1_J104706") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104706"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104706"))).ToString("000000000000")) '利用頻度1(f)被保険者合計(ロ)当月分重複処方件数
                    JISYFDW(112, OUTCNT) = If(objCon("tb1_J104806") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104806"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104806"))).ToString("000000000000")) '利用頻度1(f)被保険者合計(ロ)当月分重複処方件数
                    JISYFDW(53, OUTCNT) = If(LenB(objCon("tb1_J100107")) < 10, objCon("tb1_J100107") & New String(" ", 10 - LenB(objCon("tb1_J100107"))), objCon("tb1_J100107")) '利用頻度1(g)薬の種類コード
                    JISYFDW(113, OUTCNT) = If(objCon("tb1_J104107") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104107"))).ToString("000000000000")) '利用頻度1(g)被保険者(イ)当月分延受診件数
                    JISYFDW(114, OUTCNT) = If(objCon("tb1_J104207") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104207"))).ToString("000000000000")) '利用頻度1(g)被保険者(イ)当月分重複処方件数
                    JISYFDW(115, OUTCNT) = "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104407" & "") * 100000)).ToString("000000000000").ToString '利用頻度1(g)同一薬剤(イ)当月分
                    JISYFDW(116, OUTCNT) = If(objCon("tb1_J104507") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104507"))).ToString("000000000000")) '利用頻度1(g)被保険者合計(ロ)当月分延受診回数
                    JISYFDW(117, OUTCNT) = If(objCon("tb1_J104707") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104707"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104707"))).ToString("000000000000")) '利用頻度1(g)被保険者合計(ロ)当月分重複処方件数
                    JISYFDW(118, OUTCNT) = If(objCon("tb1_J104807") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104807"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104807"))).ToString("000000000000")) '利用頻度1(g)被保険者合計(ロ)当月分重複処方件数
                    JISYFDW(54, OUTCNT) = If(LenB(objCon("tb1_J100108")) < 10, objCon("tb1_J100108") & New String(" ", 10 - LenB(objCon("tb1_J100108"))), objCon("tb1_J100108")) '利用頻度1(h)薬の種類コード
                    JISYFDW(119, OUTCNT) = If(objCon("tb1_J104108") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104108"))).ToString("000000000000")) '利用頻度1(h)被保険者(イ)当月分延受診件数
                    JISYFDW(120, OUTCNT) = If(objCon("tb1_J104208") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104208"))).ToString("000000000000")) '利用頻度1(h)被保険者(イ)当月分重複処方件数
                    JISYFDW(121, OUTCNT) = "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104408" & "") * 100000)).ToString("000000000000").ToString '利用頻度1(h)同一薬剤(イ)当月分
                    JISYFDW(122, OUTCNT) = If(objCon("tb1_J104508") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104508"))).ToString("000000000000")) '利用頻度1(h)被保険者合計(ロ)当月分延受診回数
                    JISYFDW(123, OUTCNT) = If(objCon("tb1_J104708") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104708"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104708"))).ToString("000000000000")) '利用頻度1(h)被保険者合計(ロ)当月分重複処方件数
                    JISYFDW(124, OUTCNT) = If(objCon("tb1_J104808") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104808"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104808"))).ToString("000000000000")) '利用頻度1(h)被保険者合計(ロ)当月分重複処方件数
                    ' The last item, (i), uses code slot 55 and numeric slots 125–130, which
                    ' closes the 77–130 numeric block.
                    JISYFDW(55, OUTCNT) = If(LenB(objCon("tb1_J100109")) < 10, objCon("tb1_J100109") & New String(" ", 10 - LenB(objCon("tb1_J100109"))), objCon("tb1_J100109")) '利用頻度1(i)薬の種類コード
                    JISYFDW(125, OUTCNT) = If(objCon("tb1_J104109") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104109"))).ToString("000000000000")) '利用頻度1(i)被保険者(イ)当月分延受診件数
                    JISYFDW(126, OUTCNT) = If(objCon("tb1_J104209") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104209"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104209"))).ToString("000000000000")) '利用頻度1(i)被保険者(イ)当月分重複処方件数
                    JISYFDW(127, OUTCNT) = "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104409" & "") * 100000)).ToString("000000000000").ToString '利用頻度1(i)同一薬剤(イ)当月分
                    JISYFDW(128, OUTCNT) = If(objCon("tb1_J104509") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104509"))).ToString("000000000000")) '利用頻度1(i)被保険者合計(ロ)当月分延受診回数
                    JISYFDW(129, OUTCNT) = If(objCon("tb1_J104709") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104709"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104709"))).ToString("000000000000")) '利用頻度1(i)被保険者合計(ロ)当月分重複処方件数
                    ' Slot 130 is the highest slot written per row, so slots 131–200 of the 201
                    ' allocated stay unassigned.
                    JISYFDW(130, OUTCNT) = If(objCon("tb1_J104809") >= 0, "0" & Math.Abs(Decimal.Parse(objCon("tb1_J104809"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCon("tb1_J104809"))).ToString("000000000000")) '利用頻度1(i)被保険者合計(ロ)当月分重複処方件数
                End While
            End If
        Catch ex As Exception
            ' Wraps any failure in reading, parsing or formatting. The message is prefixed with
            ' the method name and the original exception is kept as the inner exception. The rows
            ' already written stay in JISYFDW, with OUTCNT pointing at the last complete row.
            Throw New Exception("DJOY06001Z1 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is disposed before the exception
            ' reaches the caller. objCon is Nothing here only if ExecuteSql2 threw before
            ' returning a reader.
            If Not objCon Is Nothing Then
                objCon.Dispose()
            End If
        End Try
        ' Reached only when no exception was thrown, including the case where the query matched no
        ' rows.
        DJOY06001Z1 = True
    End Function

End Class
