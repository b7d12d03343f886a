' Reads one row per matching year, prefecture code and insurer code from JISY07001 and appends
' each row as a fixed-width record to the class-level array JISYFDW, using the class-level counter
' OUTCNT as the record index. The caller owns both: records from earlier calls stay in place and
' new ones are added after them, so OUTCNT must be set before the first call. Option Strict Off is
' what lets the Object values from the reader be compared with 0, multiplied and concatenated
' without explicit casts. The function either returns True or throws, with its own name added to
' the front of the error message.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The first two arguments bound the NENDO range, the third selects TCD, and the fourth, when
    ''' not empty, narrows the query to a single HCD. The result goes only into JISYFDW and OUTCNT;
    ''' the Boolean result carries no other information.
    ''' </summary>
    Function DJOY06001Z4(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim reader As OdbcDataReader = Nothing
        Dim sql As String = ""

        ' Every column gets a tb1_ alias, and the reader lookups below use those aliases. Renaming
        ' a column here means changing the matching reader(...) key too, or that lookup fails for
        ' every row.
        sql = "Select "
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ", tb1.TCD As tb1_TCD"
        sql = sql & ", tb1.HCD As tb1_HCD"
        sql = sql & ", tb1.J200110 As tb1_J200110"
        sql = sql & ", tb1.J204110 As tb1_J204110"
        sql = sql & ", tb1.J204210 As tb1_J204210"
        sql = sql & ", tb1.J204410 As tb1_J204410"
        sql = sql & ", tb1.J204510 As tb1_J204510"
        sql = sql & ", tb1.J204710 As tb1_J204710"
        sql = sql & ", tb1.J204810 As tb1_J204810"
        sql = sql & ", tb1.J200111 As tb1_J200111"
        sql = sql & ", tb1.J204111 As tb1_J204111"
        sql = sql & ", tb1.J204211 As tb1_J204211"
        sql = sql & ", tb1.J204411 As tb1_J204411"
        sql = sql & ", tb1.J204511 As tb1_J204511"
        sql = sql & ", tb1.J204711 As tb1_J204711"
        sql = sql & ", tb1.J204811 As tb1_J204811"
        sql = sql & ", tb1.J200112 As tb1_J200112"
        sql = sql & ", tb1.J204112 As tb1_J204112"
        sql = sql & ", tb1.J204212 As tb1_J204212"
        sql = sql & ", tb1.J204412 As tb1_J204412"
        sql = sql & ", tb1.J204512 As tb1_J204512"
        sql = sql & ", tb1.J204712 As tb1_J204712"
        sql = sql & ", tb1.J204812 As tb1_J204812"
        sql = sql & ", tb1.J200113 As tb1_J200113"
        sql = sql & ", tb1.J204113 As tb1_J204113"
        sql = sql & ", tb1.J204213 As tb1_J204213"
        sql = sql & ", tb1.J204413 As tb1_J204413"
        sql = sql & ", tb1.J204513 As tb1_J204513"
        sql = sql & ", tb1.J204713 As tb1_J204713"
        sql = sql & ", tb1.J204813 As tb1_J204813"
        sql = sql & ", tb1.J200114 As tb1_J200114"
        sql = sql & ", tb1.J204114 As tb1_J204114"
        sql = sql & ", tb1.J204214 As tb1_J204214"
        sql = sql & ", tb1.J204414 As tb1_J204414"
        sql = sql & ", tb1.J204514 As tb1_J204514"
        sql = sql & ", tb1.J204714 As tb1_J204714"
        sql = sql & ", tb1.J204814 As tb1_J204814"
        sql = sql & ", tb1.J200115 As tb1_J200115"
        sql = sql & ", tb1.J204115 As tb1_J204115"
        sql = sql & ", tb1.J204215 As tb1_J204215"
        sql = sql & ", tb1.J204415 As tb1_J204415"
        sql = sql & ", tb1.J204515 As tb1_J204515"
        sql = sql & ", tb1.J204715 As tb1_J204715"
        sql = sql & ", tb1.J204815 As tb1_J204815"
        sql = sql & ", tb1.J2201 As tb1_J2201"
        sql = sql & ", tb1.J2202 As tb1_J2202"
        sql = sql & ", tb1.J2205 As tb1_J2205"
        sql = sql & ", tb1.J2207 As tb1_J2207"
        sql = sql & ", tb1.J2208 As tb1_J2208"
        sql = sql & " from JISY07001 As tb1 "

        ' With an empty fourth argument, every insurer under the prefecture that passes the master
        ' checks is read. The year strings are quoted with any single quote doubled. TCD goes
        ' through Val, so "13" becomes 13 and text that is not a number becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sql = sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "  " _
                    & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                    & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & "  " _
                    & " and   tb1.DIV=04"
        Else
            ' Same filter as above with one extra test on HCD. HCD is written unquoted through
            ' Val, so "005" is sent as 5, while the 901 to 914 exclusions compare HCD with quoted
            ' strings.
            sql = sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "  " _
                    & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " _
                    & " and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                    & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & "  " _
                    & " and   tb1.DIV=04 "
        End If

        ' The result is set to False first and becomes True only at the end. Because the Catch
        ' always throws again, a caller never actually receives False.
        DJOY06001Z4 = False
        Try

            ' The reader obtained here is read until it is exhausted and then disposed in Finally,
            ' whatever the outcome.
            reader = dbj.ExecuteSql2(sql)
            ' An empty result adds no records and leaves OUTCNT unchanged, yet the function still
            ' returns True.
            If reader.HasRows = True Then

                Do Until reader.Read() = False

                    ' CDate throws for a NENDO value that cannot be converted to a date, and that
                    ' exception leaves through the Catch below.
                    Dim tbl1_NENDO = CDate(reader("tb1_NENDO"))
                    ' OUTCNT is incremented before the array is resized, so record n is stored in
                    ' column n. If OUTCNT starts at 0, the first row goes to JISYFDW(*, 1) and
                    ' column 0 is never filled here.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only grow the last dimension, which is why records run
                    ' along the second index and the fields, 0 to 200, along the first. The array
                    ' is reallocated once for each row. Field slots this method does not assign
                    ' stay Nothing in the newly added column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year is parsed as a date and reduced to two digits; a NENDO of
                    ' 2021-04-01 gives "21".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(reader("tb1_NENDO")).ToString("yy")      '-- 年度
                    ' Val removes any padding, and the format restores two digits: "1" becomes
                    ' "01", and "47" stays "47".
                    JISYFDW(1, OUTCNT) = Val(reader("tb1_TCD")).ToString("00")                   '-- 都道府県コード
                    ' Same approach as above with three digits: "5" becomes "005".
                    JISYFDW(2, OUTCNT) = Val(reader("tb1_HCD")).ToString("000")                  '-- 保険者コード
                    JISYFDW(3, OUTCNT) = "04"                                   '-- レコード種別
                    ' The date is taken from the clock for each row, so all rows share one value
                    ' unless a run crosses midnight.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")      '-- 作成日付
                    ' Looks up DIV in 保険者マスタ for this row's HCD and TCD, with the values inserted
                    ' unquoted. Val turns a result that is not a number into 0, and the "0" format
                    ' writes it as at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & reader("tb1_HCD") & " and TCD=" & reader("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                   '-- ブランク

                    '07.歯科診療報酬点（再）－③
                    JISYFDW(47, OUTCNT) = If(LenB(reader("tb1_J200110")) < 10, reader("tb1_J200110") & New String(" ", 10 - LenB(reader("tb1_J200110"))), reader("tb1_J200110"))
                    ' Field 47, on the line above, pads the text on the right with spaces until
                    ' LenB reaches 10 and leaves longer values as they are. Each numeric field
                    ' here is 13 characters: "0" for zero or above, "-" for negatives, then the
                    ' absolute value in 12 digits. For example, 1234 becomes "0000000001234" and
                    ' -56 becomes "-000000000056". A DBNull value cannot be compared with 0 and
                    ' throws.
                    JISYFDW(77, OUTCNT) = If(reader("tb1_J204110") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204110"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204110"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(reader("tb1_J204210") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204210"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204210"))).ToString("000000000000"))
                    ' This field takes no sign: the value is scaled by 100000 and its absolute
                    ' value is written after a "0". So 1.5 becomes 150000, giving "0000000150000",
                    ' and -1.5 gives the same text. Digits left after scaling are rounded by the
                    ' 12-digit format.
                    JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J204410") * 100000)).ToString("000000000000").ToString
                    JISYFDW(80, OUTCNT) = If(reader("tb1_J204510") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204510"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204510"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(reader("tb1_J204710") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204710"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204710"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(reader("tb1_J204810") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204810"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204810"))).ToString("000000000000"))

                    '08.歯科診療報酬点（旧）－一般診療④
                    JISYFDW(48, OUTCNT) = If(LenB(reader("tb1_J200111")) < 10, reader("tb1_J200111") & New String(" ", 10 - LenB(reader("tb1_J200111"))), reader("tb1_J200111"))
                    ' Each group follows a fixed index rule. For column suffix s from 10 to 15,
                    ' with k = s - 10, the text field is 47 + k and the six numeric fields are 77
                    ' + 6k to 82 + 6k. Here s = 11 gives 48 and 83 to 88.
                    JISYFDW(83, OUTCNT) = If(reader("tb1_J204111") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204111"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(reader("tb1_J204211") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204211"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J204411") * 100000)).ToString("000000000000").ToString
                    JISYFDW(86, OUTCNT) = If(reader("tb1_J204511") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204511"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204511"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(reader("tb1_J204711") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204711"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204711"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(reader("tb1_J204811") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204811"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204811"))).ToString("000000000000"))


                    '09.歯科診療報酬点（旧）－矯正診療⑤
                    JISYFDW(49, OUTCNT) = If(LenB(reader("tb1_J200112")) < 10, reader("tb1_J200112") & New String(" ", 10 - LenB(reader("tb1_J200112"))), reader("tb1_J200112"))
                    ' Using the same rule, s = 12 gives field 49 and fields 89 to 94, with the
                    ' scaled, unsigned value at 91.
                    JISYFDW(89, OUTCNT) = If(reader("tb1_J204112") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204112"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(reader("tb1_J204212") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204212"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J204412") * 100000)).ToString("000000000000").ToString
                    JISYFDW(92, OUTCNT) = If(reader("tb1_J204512") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204512"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204512"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(reader("tb1_J204712") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204712"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204712"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(reader("tb1_J204812") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204812"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204812"))).ToString("000000000000"))


                    '10.歯科診療報酬点（旧）－その他の保険者⑥
                    JISYFDW(50, OUTCNT) = If(LenB(reader("tb1_J200113")) < 10, reader("tb1_J200113") & New String(" ", 10 - LenB(reader("tb1_J200113"))), reader("tb1_J200113"))
                    ' With s = 13 the fields are 50 and 95 to 100; the last one, 100, falls on the
                    ' boundary the 200-slot first dimension leaves room for.
                    JISYFDW(95, OUTCNT) = If(reader("tb1_J204113") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204113"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(reader("tb1_J204213") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204213"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204213"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J204413") * 100000)).ToString("000000000000").ToString
                    JISYFDW(98, OUTCNT) = If(reader("tb1_J204513") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204513"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204513"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(reader("tb1_J204713") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204713"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204713"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(reader("tb1_J204813") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204813"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204813"))).ToString("000000000000"))

                    '11.歯科診療報酬点（新）－一般診療⑦
                    JISYFDW(51, OUTCNT) = If(LenB(reader("tb1_J200114")) < 10, reader("tb1_J200114") & New String(" ", 10 - LenB(reader("tb1_J200114"))), reader("tb1_J200114"))
                    ' With s = 14 the fields are 51 and 101 to 106, and the scaled field is 103.
                    JISYFDW(101, OUTCNT) = If(reader("tb1_J204114") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204114"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204114"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(reader("tb1_J204214") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204214"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204214"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J204414") * 100000)).ToString("000000000000").ToString
                    JISYFDW(104, OUTCNT) = If(reader("tb1_J204514") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204514"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204514"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(reader("tb1_J204714") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204714"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204714"))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(reader("tb1_J204814") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204814"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204814"))).ToString("000000000000"))

                    '12.歯科診療報酬点（新）－矯正診療⑧
                    JISYFDW(52, OUTCNT) = If(LenB(reader("tb1_J200115")) < 10, reader("tb1_J200115") & New String(" ", 10 - LenB(reader("tb1_J200115"))), reader("tb1_J200115"))
                    ' With s = 15 the fields are 52 and 107 to 112. After this group, fields 113
                    ' to 117 take J2201, J2202, J2205, J2207 and J2208 in the same signed
                    ' 13-character layout, but without a scaled field.
                    JISYFDW(107, OUTCNT) = If(reader("tb1_J204115") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204115"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(reader("tb1_J204215") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204215"))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J204415") * 100000)).ToString("000000000000").ToString
                    JISYFDW(110, OUTCNT) = If(reader("tb1_J204515") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204515"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204515"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(reader("tb1_J204715") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204715"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204715"))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(reader("tb1_J204815") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J204815"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J204815"))).ToString("000000000000"))

                    '13.差額自己負担　公費･一般 ＊旧
                    JISYFDW(113, OUTCNT) = If(reader("tb1_J2201") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J2201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J2201"))).ToString("000000000000"))
                    '14.差額自己負担　公費･矯正
                    JISYFDW(114, OUTCNT) = If(reader("tb1_J2202") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J2202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J2202"))).ToString("000000000000"))
                    '15.食事療養費（入院時食事765の食事代含む)    ＊H20,21
                    JISYFDW(115, OUTCNT) = If(reader("tb1_J2205") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J2205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J2205"))).ToString("000000000000"))
                    '16.生活療養費（入院食事部分）    ＊H20
                    JISYFDW(116, OUTCNT) = If(reader("tb1_J2207") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J2207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J2207"))).ToString("000000000000"))
                    '17.生活療養費（生活療養標準負担額） ＊H20
                    JISYFDW(117, OUTCNT) = If(reader("tb1_J2208") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J2208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J2208"))).ToString("000000000000"))

                Loop

            End If
        Catch ex As Exception
            ' The original exception is kept as the inner exception. If the failure happens
            ' partway through a row, OUTCNT and the array size have already grown, so the partly
            ' filled record stays in JISYFDW.
            Throw New Exception("DJOY06001Z4 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure. The reader is still Nothing when the query call
            ' itself threw.
            If reader IsNot Nothing Then reader.Dispose()
        End Try

        ' Reached only when every row was read without an exception.
        DJOY06001Z4 = True
    End Function

End Class
