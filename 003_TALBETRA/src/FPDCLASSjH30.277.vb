' Queries two joined yearly tables for one prefecture code, and optionally one insurer code, and
' appends one fixed-width text record per matching row to the shared two-dimensional array
' JISYFDW. DJOK2213 validates the numeric codes through 整数条件値 while it builds the SQL text, then
' reads the result. For each row it increments the shared counter OUTCNT, grows the array by one
' column and fills header slots 0 to 6 and amount slots 77 to 125. Repeated calls keep appending
' after the rows that earlier calls left, because OUTCNT and JISYFDW live outside this method.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    '-----------------------------------------------------------------------------------------------
    Public Function DJOK2213(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '-----------------------------------------------------------------------------------------------
        Dim SQLstring As String
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained
        ' before disposing it.
        Dim TORK1 As OdbcDataReader = Nothing

        ' The function either reaches the final assignment to True or throws, so callers never see
        ' this False on a normal return.
        DJOK2213 = False
        SQLstring = ""
        ' Every column gets a tb1_ or tb2_ alias because the loop reads fields by these alias
        ' names, not by the raw column names.
        SQLstring = "Select "
        SQLstring += " tb1.NENDO As tb1_NENDO"
        SQLstring += ", tb1.TCD As tb1_TCD"
        SQLstring += ", tb1.HCD As tb1_HCD"
        SQLstring += ", tb1.J1261 As tb1_J1261"
        SQLstring += ", tb1.J1262 As tb1_J1262"
        SQLstring += ", tb1.J1263 As tb1_J1263"
        SQLstring += ", tb1.J1264 As tb1_J1264"
        SQLstring += ", tb1.J1267 As tb1_J1267"
        SQLstring += ", tb1.J1271 As tb1_J1271"
        SQLstring += ", tb1.J1272 As tb1_J1272"
        SQLstring += ", tb1.J1273 As tb1_J1273"
        SQLstring += ", tb1.J1274 As tb1_J1274"
        SQLstring += ", tb1.J1277 As tb1_J1277"
        SQLstring += ", tb1.J1281 As tb1_J1281"
        SQLstring += ", tb1.J1282 As tb1_J1282"
        SQLstring += ", tb1.J1283 As tb1_J1283"
        SQLstring += ", tb1.J1284 As tb1_J1284"
        SQLstring += ", tb1.J1287 As tb1_J1287"
        SQLstring += ", tb1.J1291 As tb1_J1291"
        SQLstring += ", tb1.J1292 As tb1_J1292"
        SQLstring += ", tb1.J1293 As tb1_J1293"
        SQLstring += ", tb1.J1294 As tb1_J1294"
        SQLstring += ", tb1.J1297 As tb1_J1297"
        SQLstring += ", tb2.J1001 As tb2_J1001"
        SQLstring += ", tb2.J1002 As tb2_J1002"
        SQLstring += ", tb2.J1003 As tb2_J1003"
        SQLstring += ", tb2.J1004 As tb2_J1004"
        SQLstring += ", tb2.J1007 As tb2_J1007"
        SQLstring += ", tb2.J1011 As tb2_J1011"
        SQLstring += ", tb2.J1012 As tb2_J1012"
        SQLstring += ", tb2.J1013 As tb2_J1013"
        SQLstring += ", tb2.J1014 As tb2_J1014"
        SQLstring += ", tb2.J1017 As tb2_J1017"
        SQLstring += ", tb2.J1021 As tb2_J1021"
        SQLstring += ", tb2.J1023 As tb2_J1023"
        SQLstring += ", tb2.J1024 As tb2_J1024"
        SQLstring += ", tb2.J1027 As tb2_J1027"
        SQLstring += ", tb2.J1051 As tb2_J1051"
        SQLstring += ", tb2.J1052 As tb2_J1052"
        SQLstring += ", tb2.J1053 As tb2_J1053"
        SQLstring += ", tb2.J1054 As tb2_J1054"
        SQLstring += ", tb2.J1057 As tb2_J1057"
        SQLstring += ", tb2.J1071 As tb2_J1071"
        SQLstring += ", tb2.J1072 As tb2_J1072"
        SQLstring += ", tb2.J1073 As tb2_J1073"
        SQLstring += ", tb2.J1074 As tb2_J1074"
        SQLstring += ", tb2.J1077 As tb2_J1077"
        SQLstring += ", tb2.J1081 As tb2_J1081"
        SQLstring += ", tb2.J1082 As tb2_J1082"
        SQLstring += ", tb2.J1083 As tb2_J1083"
        SQLstring += ", tb2.J1084 As tb2_J1084"
        SQLstring += ", tb2.J1087 As tb2_J1087"
        SQLstring += " from JISKT22 As tb1 "
        ' The inner join keeps only JISKT22 rows that have a JISKT223 row with the same TCD, HCD
        ' and NENDO, so a year missing from either table produces no output record.
        SQLstring += " inner join JISKT223 As tb2 On tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD And tb1.NENDO =  tb2.NENDO"
        ' A Nothing insurer code also compares equal to "" in Visual Basic, so both select every
        ' insurer in the prefecture instead of a single one.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' NENDO is matched as a quoted literal with embedded quotes doubled, and the range is
            ' inclusive at both ends. TCD is inserted unquoted after 整数条件値 checks it. EXISTS keeps
            ' only insurers present in 保険者マスタ, and the listed HCD values 901 through 914 are
            ' always excluded.
            SQLstring += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                "   and   tb1.TCD=" & 整数条件値(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the other branch plus an unquoted HCD equality. Because 整数条件値 runs
            ' here, before the Try block, an invalid code raises its ArgumentException unwrapped.
            SQLstring += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                "   and   tb1.TCD=" & 整数条件値(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                "   and   tb1.HCD=" & 整数条件値(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
                " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Errors inside this block are rethrown with the method name prefixed. Any records already
        ' appended stay in JISYFDW, and OUTCNT stays advanced.
        Try
            ' ExecuteSql2 returns the reader that the loop consumes. If the call throws, TORK1
            ' stays Nothing, and the Finally check handles that.
            TORK1 = dbj.ExecuteSql2(SQLstring)
            ' With no rows, nothing is appended, OUTCNT is unchanged and the function still
            ' returns True.
            If TORK1.HasRows = False Then

            Else
                ' Each joined row yields exactly one output record at the next OUTCNT index.
                Do While TORK1.Read
                    ' A NENDO value that cannot convert to Date throws here, before OUTCNT is
                    ' incremented, so no partially filled record is created for that row.
                    Dim xx As Date
                    xx = TORK1("tb1_NENDO")
                    '                   ************************************************************************************************************************
                    '                •	処理年度が4月～翌年3月の場合、21-YYYY出力。出力する西暦は、2013年度をYYYY=13として出力する。 モ10-740  015   02．年度の出力について
                    '                   ************************************************************************************************************************
                    OUTCNT += 1
                    ' OUTCNT is incremented first, so the new record lands at the new upper bound.
                    ' ReDim Preserve may only change the last dimension, so the first bound must
                    ' stay 200 wherever else JISYFDW is dimensioned, or this statement throws.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Only the two-digit year survives. For example, a NENDO that parses to a date
                    ' in 2014 gives "14" whatever the month or day.
                    JISYFDW(0, OUTCNT) = Date.Parse(TORK1("tb1_NENDO")).ToString("yy")
                    ' Val reads the leading numeric part, and the format pads to two digits: "7"
                    ' becomes "07", and a non-numeric value becomes "00".
                    JISYFDW(1, OUTCNT) = (Val(TORK1("tb1_TCD"))).ToString("00")
                    ' Same padding to three digits: "1" becomes "001", "123" stays "123".
                    JISYFDW(2, OUTCNT) = (Val(TORK1("tb1_HCD"))).ToString("000")
                    ' Every record produced by this method carries this fixed value in slot 3.
                    JISYFDW(3, OUTCNT) = "03"
                    ' This is the run date, not the fiscal year, so all records written on one day
                    ' share it.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Looks up DIV for this insurer and prefecture pair. Val turns a non-numeric
                    ' result into 0, which is written as "0", and a value of 10 or more would
                    ' widen the field beyond one character.
                    JISYFDW(5, OUTCNT) = (Val(Refer2("保険者マスタ", "DIV", "HCD=" & TORK1("tb1_HCD") & " and TCD=" & TORK1("tb1_TCD")))).ToString("0")
                    ' Slot 6 holds 84 blanks. Slots 7 to 76 are never assigned by this method, so
                    ' a new record leaves them as ReDim created them.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' Slots 77 to 105 take the tb2 amounts in SELECT order, then slots 106 to 125
                    ' take the tb1 amounts. Each field is a sign character, "0" or "-", followed
                    ' by the absolute value padded to twelve digits. For example, 1234 becomes
                    ' "0000000001234" and -56 becomes "-000000000056". A magnitude of 10^12 or
                    ' more prints extra digits and lengthens the field.
                    JISYFDW(77, OUTCNT) = If(TORK1("tb2_J1001") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1001"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1001"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(TORK1("tb2_J1002") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1002"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1002"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(TORK1("tb2_J1003") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1003"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1003"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(TORK1("tb2_J1004") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1004"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1004"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(TORK1("tb2_J1007") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1007"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1007"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(TORK1("tb2_J1011") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1011"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(TORK1("tb2_J1012") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1012"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(TORK1("tb2_J1013") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1013"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(TORK1("tb2_J1014") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1014"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(TORK1("tb2_J1017") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1017"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(TORK1("tb2_J1021") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1021"))).ToString("000000000000"))
                    ' The J1021 group has only four columns, so every later tb2 slot is one lower
                    ' than a five-per-group pattern would give. Inserting a column means shifting
                    ' all following slot numbers.
                    JISYFDW(88, OUTCNT) = If(TORK1("tb2_J1023") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1023"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(TORK1("tb2_J1024") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1024"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1024"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(TORK1("tb2_J1027") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1027"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(TORK1("tb2_J1051") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1051"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(TORK1("tb2_J1052") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1052"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(TORK1("tb2_J1053") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1053"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(TORK1("tb2_J1054") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1054"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1054"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(TORK1("tb2_J1057") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1057"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(TORK1("tb2_J1071") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1071"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(TORK1("tb2_J1072") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1072"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(TORK1("tb2_J1073") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1073"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(TORK1("tb2_J1074") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1074"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1074"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(TORK1("tb2_J1077") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1077"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1077"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(TORK1("tb2_J1081") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1081"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(TORK1("tb2_J1082") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1082"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(TORK1("tb2_J1083") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1083"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(TORK1("tb2_J1084") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1084"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1084"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(TORK1("tb2_J1087") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb2_J1087"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb2_J1087"))).ToString("000000000000"))
                    ' The tb1 block starts right after the last tb2 slot. Its twenty columns, four
                    ' groups of five, fill slots 106 to 125.
                    JISYFDW(106, OUTCNT) = If(TORK1("tb1_J1261") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1261"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1261"))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(TORK1("tb1_J1262") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1262"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1262"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(TORK1("tb1_J1263") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1263"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1263"))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(TORK1("tb1_J1264") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1264"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1264"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(TORK1("tb1_J1267") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1267"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1267"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(TORK1("tb1_J1271") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1271"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1271"))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(TORK1("tb1_J1272") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1272"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1272"))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(TORK1("tb1_J1273") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1273"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1273"))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(TORK1("tb1_J1274") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1274"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1274"))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(TORK1("tb1_J1277") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1277"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1277"))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(TORK1("tb1_J1281") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1281"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1281"))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(TORK1("tb1_J1282") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1282"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1282"))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(TORK1("tb1_J1283") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1283"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1283"))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(TORK1("tb1_J1284") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1284"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1284"))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(TORK1("tb1_J1287") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1287"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1287"))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(TORK1("tb1_J1291") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1291"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1291"))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(TORK1("tb1_J1292") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1292"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1292"))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(TORK1("tb1_J1293") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1293"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1293"))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(TORK1("tb1_J1294") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1294"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1294"))).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(TORK1("tb1_J1297") >= 0, "0" & Math.Abs(Decimal.Parse(TORK1("tb1_J1297"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TORK1("tb1_J1297"))).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message follows the method
            ' name.
            Throw New Exception("DJOK2213 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure, which releases it before the
            ' caller issues further queries.
            If Not TORK1 Is Nothing Then
                TORK1.Dispose()
            End If
        End Try
        ' Reached only when every row was read and formatted without an exception.
        DJOK2213 = True
    End Function

    ''' <summary>
    ''' Checks that a code is an integer that fits in Long before it is concatenated unquoted into
    ''' the SQL. The style parameter allows leading and trailing whitespace and a leading sign, and
    ''' InvariantCulture makes the check independent of the machine's culture settings.
    ''' </summary>
    Private Shared Function 整数条件値(value As String) As String
        Dim n As Long
        ' Nothing, "", "13a" and values beyond the Long range all fail here. " 13" and "-5" pass.
        If value Is Nothing OrElse Not Long.TryParse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, n) Then
            ' The message names DJOK2213 and includes the rejected text, which is empty when the
            ' value is Nothing.
            Throw New ArgumentException("DJOK2213 invalid numeric code: " & value)
        End If
        ' Returns the caller's original text, not the parsed number, so surrounding whitespace or
        ' a plus sign that passed the check is inserted into the SQL as given.
        Return value
    End Function

End Class
