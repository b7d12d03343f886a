' Reads yearly claim figures for one prefecture, and optionally one insurer, from the joined
' tables JISNC11 and JISNC11A. It lays each result row out as fixed-width text fields in the
' shared array JISYFDW. Every call rebuilds JISYFDW and the row counter OUTCNT from scratch, so a
' caller must use anything it needs from an earlier call before calling again. Each result row
' becomes one column of JISYFDW: fields 0 to 6 hold key and header values, and fields 77 to 123
' hold signed 13-character numbers. Callers read OUTCNT afterward to learn how many columns are
' filled, and it stays -1 when nothing matched.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Public Class FPDCLASSjH30

    'JHのTBLデータ抽出
    Public Function DJON0C011(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        ' OUTCNT is the index of the last filled row in JISYFDW, so -1 means none yet. Each row
        ' read adds one before it is written, which makes the first row index 0.
        OUTCNT = -1
        ' The first dimension is the field number (0 to 200) and the second is the row. Only the
        ' last dimension can grow under ReDim Preserve, which is why rows run along it. This
        ' clears data left by a previous call and leaves one empty row slot, which is still there
        ' if the query returns nothing.
        ReDim JISYFDW(200, 0)

        ' Each column alias carries a table prefix, so fields from both tables are read back under
        ' distinct names such as tb1_J1011 and tb2_J1101.
        sql = "Select "
        sql = sql & " tb1.NENDO As tb1_NENDO"    '年度
        sql = sql & ", tb1.TCD As tb1_TCD"    '都道府県コード      
        sql = sql & ", tb1.HCD As tb1_HCD"    '保険者コード
        sql = sql & ", tb1.J1011 As tb1_J1011"  '健保65歳未満の偶数月（※２ヶ月に１度請求するため19年度までデータを格納する）
        sql = sql & ", tb1.J1012 As tb1_J1012"  '健保65歳未満の奇数月（※２ヶ月に１度請求するため20年度以降データを格納する）
        sql = sql & ", tb1.J1013 As tb1_J1013"  '健保65歳未満の月平均件数
        sql = sql & ", tb1.J1016 As tb1_J1016"  '健保65歳未満の小計（③＋④）
        sql = sql & ", tb1.J1021 As tb1_J1021"  '国保65歳未満の偶数月（※２ヶ月に１度請求するため19年度までデータを格納する）
        sql = sql & ", tb1.J1022 As tb1_J1022"  '国保65歳未満の奇数月（※２ヶ月に１度請求するため20年度以降データを格納する）
        sql = sql & ", tb1.J1023 As tb1_J1023"  '国保65歳未満の月平均件数
        sql = sql & ", tb1.J1026 As tb1_J1026"  '国保65歳未満の小計（⑥＋⑦）
        sql = sql & ", tb1.J1032 As tb1_J1032"  '健保65歳以上の月平均件数
        sql = sql & ", tb1.J1033 As tb1_J1033"  '健保1日平均請求額
        sql = sql & ", tb1.J1036 As tb1_J1036"  '健保65歳以上の小計（⑧＋⑨）
        sql = sql & ", tb1.J1041 As tb1_J1041"  '国保65歳以上の月平均件数
        sql = sql & ", tb1.J1042 As tb1_J1042"  '国保65歳以上の1日平均請求額
        sql = sql & ", tb1.J1043 As tb1_J1043"  '国保65歳以上の小計（⑪＋⑫）
        sql = sql & ", tb1.J1046 As tb1_J1046"  '65歳未満の小計＋65歳以上の小計
        sql = sql & ", tb1.J1051 As tb1_J1051"  '健保65歳未満の偶数月（※２ヶ月に１度請求するため19年度までデータを格納する）
        sql = sql & ", tb1.J1052 As tb1_J1052"  '健保65歳未満の奇数月（※２ヶ月に１度請求するため20年度以降データを格納する）
        sql = sql & ", tb1.J1053 As tb1_J1053"  '国保65歳未満の偶数月（※２ヶ月に１度請求するため19年度までデータを格納する）
        sql = sql & ", tb1.J1056 As tb1_J1056"  '65歳未満の小計
        sql = sql & ", tb1.J1061 As tb1_J1061"  '健保65歳以上の月平均件数
        sql = sql & ", tb1.J1062 As tb1_J1062"  '国保65歳以上の月平均件数
        sql = sql & ", tb1.J1063 As tb1_J1063"  '65歳以上の小計
        sql = sql & ", tb1.J1066 As tb1_J1066"  '65歳未満の小計＋65歳以上の小計
        sql = sql & ", tb1.J1081 As tb1_J1081"  '訪問鍼灸にかかる請求：実日数（日）
        sql = sql & ", tb1.J1082 As tb1_J1082"  '訪問鍼灸にかかる請求：実人数（人）
        sql = sql & ", tb1.J1083 As tb1_J1083"  '訪問鍼灸にかかる請求：実件数（件）
        sql = sql & ", tb1.J1086 As tb1_J1086"  '訪問鍼灸にかかる請求：費用額（千円）
        sql = sql & ", tb1.J1091 As tb1_J1091"  '柔道整復にかかる請求：実日数（日）
        sql = sql & ", tb1.J1092 As tb1_J1092"  '柔道整復にかかる請求：実人数（人）
        sql = sql & ", tb1.J1093 As tb1_J1093"  '柔道整復にかかる請求：実件数（件）
        sql = sql & ", tb1.J1096 As tb1_J1096"  '柔道整復にかかる請求：費用額（千円）
        ' These sixteen values come from JISNC11A and are written, in this same order, to fields
        ' 108 to 123.
        sql = sql & ", tb2.J1101 As tb2_J1101"
        sql = sql & ", tb2.J1102 As tb2_J1102"
        sql = sql & ", tb2.J1103 As tb2_J1103"
        sql = sql & ", tb2.J1106 As tb2_J1106"
        sql = sql & ", tb2.J1111 As tb2_J1111"
        sql = sql & ", tb2.J1112 As tb2_J1112"
        sql = sql & ", tb2.J1113 As tb2_J1113"
        sql = sql & ", tb2.J1116 As tb2_J1116"
        sql = sql & ", tb2.J1121 As tb2_J1121"
        sql = sql & ", tb2.J1122 As tb2_J1122"
        sql = sql & ", tb2.J1123 As tb2_J1123"
        sql = sql & ", tb2.J1126 As tb2_J1126"
        sql = sql & ", tb2.J1131 As tb2_J1131"
        sql = sql & ", tb2.J1132 As tb2_J1132"
        sql = sql & ", tb2.J1133 As tb2_J1133"
        sql = sql & ", tb2.J1136 As tb2_J1136"
        ' The inner join keeps only the prefecture, insurer and year combinations present in both
        ' tables. A row in either table with no partner in the other is not output.
        sql = sql & " from JISNC11 As tb1 "
        sql = sql & " inner join JISNC11A As tb2"
        sql = sql & " On tb1.TCD =  tb2.TCD"
        sql = sql & " And tb1.HCD =  tb2.HCD"
        sql = sql & " And tb1.NENDO =  tb2.NENDO"
        ' An empty insurer code selects every qualifying insurer in the prefecture. Any other
        ' value narrows the result to that one insurer, and the rest of the filter is the same in
        ' both branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '保険者マスター存在チェック＋報告マスター．[J_FPD]チェック
            sql = sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            ' The prefecture code goes through Val, so it is inserted as a number: "03" becomes 3,
            ' text with leading digits keeps only those digits, and text with no leading digits
            ' becomes 0. The year bounds instead stay quoted, with single quotes doubled, and
            ' BETWEEN includes both ends.
            sql = sql & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' The insurer must also exist in 保険者マスタ under the same prefecture code, so a
            ' statistics row for an insurer missing from that master is skipped.
            sql = sql & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' A row with no matching entry in 報告マスタ gives NULL here, which never equals 1, so such
            ' insurers are dropped just like those whose flag holds any other value.
            sql = sql & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            ' Insurer codes 0, 888 and 999 are excluded as numbers, so the leading zeros in 000
            ' carry no meaning in the comparison.
            sql = sql & " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            '保険者マスター存在チェック＋報告マスター．[J_FPD]チェック
            sql = sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            sql = sql & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' As with the prefecture code, the insurer code is converted by Val. So "012" matches
            ' insurer 12, and a non-numeric code becomes 0, which the exclusion below then filters
            ' out.
            sql = sql & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            sql = sql & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            sql = sql & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            sql = sql & " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "
        End If
        '報告マスターのJ_FPDフラグが1の場合は集計データを作成
        '★2022.2.21現在、集計の単位を"レセ提出率報告"と分けるのは複雑になるのでやらない。
        '　代わりに抽出時にフラグを見て抽出範囲を分ける

        DJON0C011 = False

        Try
            ' Any failure in running the query is caught below and rethrown with the function name
            ' in front of the message.
            dbReader = dbj.ExecuteSql2(sql)
            ' There is no ORDER BY, so rows arrive, and are numbered in JISYFDW, in whatever order
            ' the database returns them.
            If dbReader.HasRows = True Then
                'データあり
                Do Until dbReader.Read = False
                    Dim Wdate As Date = dbReader.Item("tb1_NENDO")
                    '**IN**
                    '行
                    OUTCNT = OUTCNT + 1
                    ' Growing the array by one row per record keeps its upper bound equal to
                    ' OUTCNT. Each growth step allocates a new array and copies the rows already
                    ' written.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The year column is parsed as a date and only its two-digit year is kept, so
                    ' a value falling in 2021 gives "21". A value that cannot be parsed as a date
                    ' raises and ends the whole extraction.
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader.Item("tb1_NENDO")).ToString("yy")
                    ' Codes are padded with leading zeros to fixed widths, so prefecture 3 becomes
                    ' "03" and insurer 7 becomes "007".
                    JISYFDW(1, OUTCNT) = Val(dbReader.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dbReader.Item("tb1_HCD")).ToString("000")
                    ' Field 3 is the same constant "01" for every row.
                    JISYFDW(3, OUTCNT) = "01"
                    ' Field 4 is the run date as yyMMdd, so all rows from one call share it. Field
                    ' 5 takes the DIV value through Val and the format "0", so an empty or
                    ' non-numeric lookup result becomes "0".
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' This lookup is keyed by insurer and prefecture codes and is made once for every row
                    ' read.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader.Item("tb1_HCD") & " and TCD=" & dbReader.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces, a fixed-width blank area. Fields 7 to 76 and 124 to
                    ' 200 are not assigned here and stay Nothing in each new row.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    'tb1
                    JISYFDW(77, OUTCNT) = If(dbReader.Item("tb1_J1011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1011"))).ToString("000000000000"))
                    ' This field and field 77 above share one layout: a sign character, "0" for
                    ' zero or positive and "-" for negative, followed by the absolute value padded
                    ' to at least 12 digits with no decimals. For example, 1234 gives
                    ' "0000000001234" and -56 gives "-000000000056", both 13 characters. A
                    ' fractional value is rounded to a whole number. An absolute value of 10^12 or
                    ' more yields more than 12 digits, so the field grows past 13 characters.
                    JISYFDW(78, OUTCNT) = If(dbReader.Item("tb1_J1012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1012"))).ToString("000000000000"))
                    ' Under Option Strict Off, the comparison with 0 and Decimal.Parse convert the
                    ' reader value at run time. A value that cannot be turned into a number
                    ' raises, and Decimal.Parse reads the text using the current culture.
                    JISYFDW(79, OUTCNT) = If(dbReader.Item("tb1_J1013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1013"))).ToString("000000000000"))
                    ' Each field number is 77 plus the column's position in the tb1 select list.
                    ' Adding or removing a selected column therefore means shifting these indexes
                    ' by hand.
                    JISYFDW(80, OUTCNT) = If(dbReader.Item("tb1_J1016") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1016"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dbReader.Item("tb1_J1021") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1021"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dbReader.Item("tb1_J1022") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1022"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dbReader.Item("tb1_J1023") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1023"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dbReader.Item("tb1_J1026") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1026"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dbReader.Item("tb1_J1032") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1032"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(dbReader.Item("tb1_J1033") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1033"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(dbReader.Item("tb1_J1036") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1036"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(dbReader.Item("tb1_J1041") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1041"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(dbReader.Item("tb1_J1042") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1042"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(dbReader.Item("tb1_J1043") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1043"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(dbReader.Item("tb1_J1046") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1046"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1046"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(dbReader.Item("tb1_J1051") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1051"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(dbReader.Item("tb1_J1052") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1052"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(dbReader.Item("tb1_J1053") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1053"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(dbReader.Item("tb1_J1056") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1056"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(dbReader.Item("tb1_J1061") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1061"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(dbReader.Item("tb1_J1062") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1062"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(dbReader.Item("tb1_J1063") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1063"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(dbReader.Item("tb1_J1066") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1066"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1066"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(dbReader.Item("tb1_J1081") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1081"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(dbReader.Item("tb1_J1082") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1082"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(dbReader.Item("tb1_J1083") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1083"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(dbReader.Item("tb1_J1086") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1086"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(dbReader.Item("tb1_J1091") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1091"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(dbReader.Item("tb1_J1092") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1092"))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(dbReader.Item("tb1_J1093") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1093"))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(dbReader.Item("tb1_J1096") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J1096"))).ToString("000000000000"))
                    'tb2
                    JISYFDW(108, OUTCNT) = If(dbReader.Item("tb2_J1101") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1101"))).ToString("000000000000"))
                    ' The JISNC11A values continue the numbering directly after the last JISNC11
                    ' field, 107, so fields 108 to 123 follow the order of the tb2 select list.
                    JISYFDW(109, OUTCNT) = If(dbReader.Item("tb2_J1102") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1102"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(dbReader.Item("tb2_J1103") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1103"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(dbReader.Item("tb2_J1106") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1106"))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(dbReader.Item("tb2_J1111") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1111"))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(dbReader.Item("tb2_J1112") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1112"))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(dbReader.Item("tb2_J1113") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1113"))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(dbReader.Item("tb2_J1116") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1116"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1116"))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(dbReader.Item("tb2_J1121") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1121"))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(dbReader.Item("tb2_J1122") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1122"))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(dbReader.Item("tb2_J1123") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1123"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1123"))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(dbReader.Item("tb2_J1126") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1126"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1126"))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(dbReader.Item("tb2_J1131") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1131"))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(dbReader.Item("tb2_J1132") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1132"))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(dbReader.Item("tb2_J1133") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1133"))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(dbReader.Item("tb2_J1136") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1136"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb2_J1136"))).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, so a caller sees both the
            ' function name and the root cause. Rows converted before the failure remain in
            ' JISYFDW and are counted by OUTCNT. Because nothing is swallowed, the False set
            ' earlier never reaches a caller.
            Throw New Exception("DJON0C011 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or failed. It is still Nothing here
            ' only if ExecuteSql2 threw before returning.
            If Not dbReader Is Nothing Then
                dbReader.Dispose()
            End If

        End Try

        ' Reaching this line means the query ran and every row was converted. True is returned
        ' even when no rows matched, so callers must check OUTCNT rather than the return value to
        ' learn whether anything was extracted.
        DJON0C011 = True

    End Function

End Class
