Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '国保のみ３０５０２６作成 2050625
    Public Function DJOY060012(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Appends one record per matching insurer-year to JISYFDW and raises OUTCNT by one each
        ' time. Earlier entries are kept.
        Dim RS05 As OdbcDataReader = Nothing
        Dim RS08 As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strSQLa As String = ""

        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J100110 As tb1_J100110"
        strSQL &= ", tb1.J104110 As tb1_J104110"
        strSQL &= ", tb1.J104210 As tb1_J104210"
        strSQL &= ", tb1.J104410 As tb1_J104410"
        strSQL &= ", tb1.J104510 As tb1_J104510"
        strSQL &= ", tb1.J104710 As tb1_J104710"
        strSQL &= ", tb1.J104810 As tb1_J104810"
        strSQL &= ", tb1.J100111 As tb1_J100111"
        strSQL &= ", tb1.J104111 As tb1_J104111"
        strSQL &= ", tb1.J104211 As tb1_J104211"
        strSQL &= ", tb1.J104411 As tb1_J104411"
        strSQL &= ", tb1.J104511 As tb1_J104511"
        strSQL &= ", tb1.J104711 As tb1_J104711"
        strSQL &= ", tb1.J104811 As tb1_J104811"
        strSQL &= ", tb1.J100112 As tb1_J100112"
        strSQL &= ", tb1.J104112 As tb1_J104112"
        strSQL &= ", tb1.J104212 As tb1_J104212"
        strSQL &= ", tb1.J104412 As tb1_J104412"
        strSQL &= ", tb1.J104512 As tb1_J104512"
        strSQL &= ", tb1.J104712 As tb1_J104712"
        strSQL &= ", tb1.J104812 As tb1_J104812"
        strSQL &= ", tb1.J100113 As tb1_J100113"
        strSQL &= ", tb1.J104113 As tb1_J104113"
        strSQL &= ", tb1.J104213 As tb1_J104213"
        strSQL &= ", tb1.J104413 As tb1_J104413"
        strSQL &= ", tb1.J104513 As tb1_J104513"
        strSQL &= ", tb1.J104713 As tb1_J104713"
        strSQL &= ", tb1.J104813 As tb1_J104813"
        strSQL &= ", tb1.J100114 As tb1_J100114"
        strSQL &= ", tb1.J104114 As tb1_J104114"
        strSQL &= ", tb1.J104214 As tb1_J104214"
        strSQL &= ", tb1.J104414 As tb1_J104414"
        strSQL &= ", tb1.J104514 As tb1_J104514"
        strSQL &= ", tb1.J104714 As tb1_J104714"
        strSQL &= ", tb1.J104814 As tb1_J104814"
        strSQL &= ", tb1.J100115 As tb1_J100115"
        strSQL &= ", tb1.J104115 As tb1_J104115"
        strSQL &= ", tb1.J104215 As tb1_J104215"
        strSQL &= ", tb1.J104415 As tb1_J104415"
        strSQL &= ", tb1.J104515 As tb1_J104515"
        strSQL &= ", tb1.J104715 As tb1_J104715"
        strSQL &= ", tb1.J104815 As tb1_J104815"



        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "
        strSQL &= ", tb1.J1201 As tb1_J1201"
        strSQL &= ", tb1.J1202 As tb1_J1202"
        strSQL &= ", tb1.J1205 As tb1_J1205"
        strSQL &= ", tb1.J1207 As tb1_J1207"
        strSQL &= ", tb1.J1208 As tb1_J1208"
        strSQL &= ", tb1.J1211 As tb1_J1211"
        strSQL &= ", tb1.J1212 As tb1_J1212"
        strSQL &= ", tb1.J1215 As tb1_J1215"
        strSQL &= ", tb1.J1217 As tb1_J1217"
        strSQL &= ", tb1.J1218 As tb1_J1218"
        strSQL &= ", tb1.J1221 As tb1_J1221"

        strSQL &= " from JISY07001 As tb1 "

        ' An empty insurer code means every insurer in the prefecture. It cannot go through
        ' DJOY060012Digits, which throws on empty, so this branch omits the HCD filter.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are compared as quoted strings with single quotes doubled. Rows are kept
            ' only if the insurer exists in 保険者マスタ, its 報告マスタ J_FPD is 1, its HCD is not 901 to
            ' 914, and DIV is 00.
            strSQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & DJOY060012Digits(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')   and   tb1.DIV=00"
        Else
            strSQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & DJOY060012Digits(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=" & DJOY060012Digits(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')   and   tb1.DIV=00 "
        End If

        Dim DJOYRtn As Boolean = False

        Try

            RS05 = dbj.ExecuteSql2(strSQL)

            ' With no matching rows, nothing is appended and OUTCNT is unchanged.
            If RS05.HasRows = True Then
                ' Runs until Read returns False, once per insurer-year row.
                Do Until RS05.Read <> True
                    Dim w年度 As Date = RS05("tb1_NENDO")

                    strSQLa = ""
                    strSQLa &= "SELECT t1.J1191 As t1_J1191"
                    strSQLa &= " FROM JISY07002 As t1"
                    ' The year key is rewritten as yyyy/MM/dd from the Date read above. TCD and
                    ' HCD come from the current outer row, so the lookup matches the same insurer
                    ' and year.
                    strSQLa &= " WHERE  t1.NENDO='" & w年度.ToString("yyyy/MM/dd") & "'" _
                    & " AND t1.TCD=" & RS05("tb1_TCD") _
                    & " AND t1.HCD=" & RS05("tb1_HCD")
                    ' Same DIV filter as the outer query.
                    strSQLa &= " AND t1.DIV=00"

                    RS08 = dbj.ExecuteSql2(strSQLa)

                    ' DIV(0) is set only when the lookup row has a non-null J1191, and stays
                    ' Nothing otherwise, so wDIV is then "0".
                    Dim DIV(1) As String
                    If RS08.Read() = True AndAlso IsDBNull(RS08("t1_J1191")) <> True Then
                        DIV(0) = RS08("t1_J1191")
                    End If
                    Dim wDIV As String = If(DIV(0), "0")
                    RS08.Dispose()


                    '取得した レコードの内容を設定する
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension. That is why the record
                    ' index is the second dimension and the field slots 0 to 200 are the first.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year. For example, a NENDO in 2018 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(RS05("tb1_NENDO")).ToString("yy")
                    ' Val strips the text to a number before padding. For example, TCD 1 gives
                    ' "01".
                    JISYFDW(1, OUTCNT) = Val(RS05("tb1_TCD")).ToString("00")
                    ' Three-digit zero-padded insurer code. For example, HCD 5 gives "005".
                    JISYFDW(2, OUTCNT) = Val(RS05("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"
                    ' Record creation date, taken from the server clock when each record is built.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") ':ﾌｧｲﾙ作成年月日
                    ' This lookup filters on HCD and TCD. Val turns a result with no leading
                    ' digits into 0, giving "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS05("tb1_HCD") & " and TCD=" & RS05("tb1_TCD"))).ToString("0")
                    ' Reserve field, always 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84) ':予備項目


                    ' Each suffix 10 to 15 fills one text slot (47 to 52) and six numeric slots,
                    ' starting at 77 and stepping by six per suffix. For example, suffix 10 fills
                    ' 77 to 82 and suffix 15 fills 107 to 112. Text is right-padded with spaces to
                    ' 10 as measured by LenB, and longer values are left uncut.
                    JISYFDW(47, OUTCNT) = If(LenB(RS05("tb1_J100110")) < 10, RS05("tb1_J100110") & New String(" ", 10 - LenB(RS05("tb1_J100110"))), RS05("tb1_J100110"))
                    ' Sign-plus-magnitude layout: one sign character ("0" or "-") followed by
                    ' twelve zero-padded digits. For example, 1234 gives "0000000001234" and -1234
                    ' gives "-000000001234". The format does not truncate, so magnitudes over
                    ' twelve digits make a longer field.
                    JISYFDW(77, OUTCNT) = If(RS05("tb1_J104110") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104110"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104110"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(RS05("tb1_J104210") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104210"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104210"))).ToString("000000000000"))
                    ' Scaled by 100000, so five decimal places become whole digits. For example,
                    ' 1.5 becomes 150000 and then "0000000150000". Math.Abs drops the sign, so
                    ' this field always starts with "0".
                    JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104410") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(80, OUTCNT) = If(RS05("tb1_J104510") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104510"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104510"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS05("tb1_J104710") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104710"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104710"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(RS05("tb1_J104810") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104810"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104810"))).ToString("000000000000"))
                    JISYFDW(48, OUTCNT) = If(LenB(RS05("tb1_J100111")) < 10, RS05("tb1_J100111") & New String(" ", 10 - LenB(RS05("tb1_J100111"))), RS05("tb1_J100111"))
                    JISYFDW(83, OUTCNT) = If(RS05("tb1_J104111") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104111"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(RS05("tb1_J104211") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104211"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104411") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(86, OUTCNT) = If(RS05("tb1_J104511") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104511"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104511"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(RS05("tb1_J104711") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104711"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104711"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(RS05("tb1_J104811") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104811"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104811"))).ToString("000000000000"))
                    JISYFDW(49, OUTCNT) = If(LenB(RS05("tb1_J100112")) < 10, RS05("tb1_J100112") & New String(" ", 10 - LenB(RS05("tb1_J100112"))), RS05("tb1_J100112"))
                    JISYFDW(89, OUTCNT) = If(RS05("tb1_J104112") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104112"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(RS05("tb1_J104212") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104212"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104412") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(92, OUTCNT) = If(RS05("tb1_J104512") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104512"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104512"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(RS05("tb1_J104712") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104712"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104712"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(RS05("tb1_J104812") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104812"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104812"))).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If(LenB(RS05("tb1_J100113")) < 10, RS05("tb1_J100113") & New String(" ", 10 - LenB(RS05("tb1_J100113"))), RS05("tb1_J100113"))
                    JISYFDW(95, OUTCNT) = If(RS05("tb1_J104113") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104113"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(RS05("tb1_J104213") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104213"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104213"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104413") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(98, OUTCNT) = If(RS05("tb1_J104513") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104513"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104513"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(RS05("tb1_J104713") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104713"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104713"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(RS05("tb1_J104813") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104813"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104813"))).ToString("000000000000"))
                    JISYFDW(51, OUTCNT) = If(LenB(RS05("tb1_J100114")) < 10, RS05("tb1_J100114") & New String(" ", 10 - LenB(RS05("tb1_J100114"))), RS05("tb1_J100114"))
                    JISYFDW(101, OUTCNT) = If(RS05("tb1_J104114") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104114"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104114"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(RS05("tb1_J104214") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104214"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104214"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104414") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(104, OUTCNT) = If(RS05("tb1_J104514") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104514"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104514"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(RS05("tb1_J104714") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104714"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104714"))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(RS05("tb1_J104814") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104814"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104814"))).ToString("000000000000"))
                    JISYFDW(52, OUTCNT) = If(LenB(RS05("tb1_J100115")) < 10, RS05("tb1_J100115") & New String(" ", 10 - LenB(RS05("tb1_J100115"))), RS05("tb1_J100115"))
                    JISYFDW(107, OUTCNT) = If(RS05("tb1_J104115") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104115"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(RS05("tb1_J104215") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104215"))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104415") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(110, OUTCNT) = If(RS05("tb1_J104515") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104515"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104515"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(RS05("tb1_J104715") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104715"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104715"))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(RS05("tb1_J104815") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J104815"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J104815"))).ToString("000000000000"))

                    ' Slot 113 uses the same sign-plus-twelve-digit layout, taken from the J1191
                    ' lookup.
                    JISYFDW(113, OUTCNT) = If(wDIV >= 0, "0" & Math.Abs(Decimal.Parse(wDIV)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wDIV)).ToString("000000000000"))


                    ' Slots 114 to 124 take the J12xx figures in the order they are selected, with
                    ' the same sign-plus-twelve-digit layout.
                    JISYFDW(114, OUTCNT) = If(RS05("tb1_J1201") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J1201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J1201"))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(RS05("tb1_J1202") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J1202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J1202"))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(RS05("tb1_J1205") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J1205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J1205"))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(RS05("tb1_J1207") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J1207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J1207"))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(RS05("tb1_J1208") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J1208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J1208"))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(RS05("tb1_J1211") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J1211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J1211"))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(RS05("tb1_J1212") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J1212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J1212"))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(RS05("tb1_J1215") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J1215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J1215"))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(RS05("tb1_J1217") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J1217"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J1217"))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(RS05("tb1_J1218") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J1218"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J1218"))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(RS05("tb1_J1221") >= 0, "0" & Math.Abs(Decimal.Parse(RS05("tb1_J1221"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS05("tb1_J1221"))).ToString("000000000000"))


                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("DJOY060012 " & ex.Message, ex)
        Finally
            If RS08 IsNot Nothing Then RS08.Dispose()
            If RS05 IsNot Nothing Then RS05.Dispose()
        End Try

        ' Reached only when no exception was thrown, so zero rows still returns True.
        DJOYRtn = True

        Return DJOYRtn
    End Function

    ''' <summary>
    ''' Accepts only a non-empty string of ASCII digits 0-9 and throws ArgumentException otherwise.
    ''' Prefecture and insurer codes are spliced into the SQL without quotes, so this keeps each of
    ''' them a bare numeric literal.
    ''' </summary>
    Private Shared Function DJOY060012Digits(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then
            Throw New ArgumentException("DJOY060012 code")
        End If
        For Each c As Char In value
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("DJOY060012 code")
            End If
        Next
        Return value
    End Function


End Class
