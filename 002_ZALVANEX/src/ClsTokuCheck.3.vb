' Runs one batch of month-report B-table checks and appends one result row to the shared GETUERRW
' grid for each matching GETUB0 record. A single query joins the current-month GETUB0 row (tb1)
' with three tables: the insurer master (tb2), the same month's GETUE0 row (tb3) and the previous
' month's GETUB0 row (tb4). For each row read, the nullable joined values go into the string array
' tb5, which defaults to "0". Fiscal year, month and period values are derived, then each check
' writes its code, current value, comparison value and mark into fixed columns. OUTCNT and
' GETUERRW are shared and grow across calls, and gopt1 chooses between the △ and ▲ failure marks.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.String
Imports System.Math
Imports ZALVANEX.Common
Imports System.Web

Partial Public Class ClsTokuCheck
    ' 　[ｸﾞﾙｰﾌﾟ内評価ﾁｪｯｸ] - 事業月報　各時点　年度内比較(月報Ｂ表)
    Public Function CHKGB11_31(ByVal g選択 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained and
        ' still needs disposing.
        Dim MR As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        '**********************************************************************************
        ' 同グループの同一年月のマスタ抽出
        '**********************************************************************************
        strSQL = ""
        ' Every column is aliased with its table prefix so the same column from tb1 and tb4 (for
        ' example G0B116) can be read separately by name from the reader.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TUKI As tb1_TUKI"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.G0B043 As tb1_G0B043"
        strSQL = strSQL & ", tb1.G0B114 As tb1_G0B114"
        strSQL = strSQL & ", tb1.G0B119 As tb1_G0B119"
        strSQL = strSQL & ", tb1.G0B115 As tb1_G0B115"
        strSQL = strSQL & ", tb1.G0B120 As tb1_G0B120"
        strSQL = strSQL & ", tb1.G0B116 As tb1_G0B116"
        strSQL = strSQL & ", tb1.G0B121 As tb1_G0B121"
        strSQL = strSQL & ", tb1.G0B117 As tb1_G0B117"
        strSQL = strSQL & ", tb1.G0B122 As tb1_G0B122"
        strSQL = strSQL & ", tb1.G0B124 As tb1_G0B124"
        strSQL = strSQL & ", tb1.G0B129 As tb1_G0B129"
        strSQL = strSQL & ", tb1.G0B125 As tb1_G0B125"
        strSQL = strSQL & ", tb1.G0B130 As tb1_G0B130"
        strSQL = strSQL & ", tb1.G0B126 As tb1_G0B126"
        strSQL = strSQL & ", tb1.G0B131 As tb1_G0B131"
        strSQL = strSQL & ", tb1.G0B127 As tb1_G0B127"
        strSQL = strSQL & ", tb1.G0B132 As tb1_G0B132"
        strSQL = strSQL & ", tb1.G0B033 As tb1_G0B033"
        strSQL = strSQL & ", tb1.G0B152 As tb1_G0B152"
        strSQL = strSQL & ", tb1.G0B078 As tb1_G0B078"
        strSQL = strSQL & ", tb1.G0B079 As tb1_G0B079"
        strSQL = strSQL & ", tb1.G0B094 As tb1_G0B094"
        strSQL = strSQL & ", tb1.G0B082 As tb1_G0B082"
        strSQL = strSQL & ", tb1.G0B156 As tb1_G0B156"
        strSQL = strSQL & ", tb1.G0B090 As tb1_G0B090"
        strSQL = strSQL & ", tb1.G0B136 As tb1_G0B136"
        strSQL = strSQL & ", tb1.G0B161 As tb1_G0B161"
        strSQL = strSQL & ", tb1.G0B141 As tb1_G0B141"
        strSQL = strSQL & ", tb1.G0B134 As tb1_G0B134"
        strSQL = strSQL & ", tb1.G0B159 As tb1_G0B159"
        strSQL = strSQL & ", tb1.G0B139 As tb1_G0B139"
        strSQL = strSQL & ", tb1.G0B102 As tb1_G0B102"
        strSQL = strSQL & ", tb1.G0B118 As tb1_G0B118"
        strSQL = strSQL & ", tb1.G0B123 As tb1_G0B123"
        strSQL = strSQL & ", tb1.G0B128 As tb1_G0B128"
        strSQL = strSQL & ", tb1.G0B133 As tb1_G0B133"
        strSQL = strSQL & ", tb1.G0B138 As tb1_G0B138"
        strSQL = strSQL & ", tb1.G0B163 As tb1_G0B163"

        ' The master's DIV becomes tb5(0) and then T_Div, which decides whether check EGB1024 gets
        ' a code.
        strSQL = strSQL & ", tb2.DIV As tb2_DIV"

        ' Same-month GETUE0 values: G0E087 feeds tb5(1) for EGB1028, and G0E141 feeds tb5(2) for
        ' EGB1029 (and also tb5(3)).
        strSQL = strSQL & ", tb3.G0E087 As tb3_G0E087"
        strSQL = strSQL & ", tb3.G0E141 As tb3_G0E141"

        ' Previous-month counterparts of the tb1 columns, copied into tb5 from index 4 onward and
        ' compared against the current month in checks EGB1032 to EGB1054.
        strSQL = strSQL & ", tb4.G0B090 As tb4_G0B090"
        strSQL = strSQL & ", tb4.G0B116 As tb4_G0B116"
        strSQL = strSQL & ", tb4.G0B126 As tb4_G0B126"
        strSQL = strSQL & ", tb4.G0B136 As tb4_G0B136"
        strSQL = strSQL & ", tb4.G0B161 As tb4_G0B161"
        strSQL = strSQL & ", tb4.G0B141 As tb4_G0B141"
        strSQL = strSQL & ", tb4.G0B114 As tb4_G0B114"
        strSQL = strSQL & ", tb4.G0B124 As tb4_G0B124"
        strSQL = strSQL & ", tb4.G0B134 As tb4_G0B134"
        strSQL = strSQL & ", tb4.G0B159 As tb4_G0B159"
        strSQL = strSQL & ", tb4.G0B139 As tb4_G0B139"
        strSQL = strSQL & ", tb4.G0B102 As tb4_G0B102"
        strSQL = strSQL & ", tb4.G0B116 As tb4_G0B116"
        strSQL = strSQL & ", tb4.G0B121 As tb4_G0B121"
        strSQL = strSQL & ", tb4.G0B126 As tb4_G0B126"
        strSQL = strSQL & ", tb4.G0B131 As tb4_G0B131"
        strSQL = strSQL & ", tb4.G0B136 As tb4_G0B136"
        strSQL = strSQL & ", tb4.G0B161 As tb4_G0B161"
        strSQL = strSQL & ", tb4.G0B141 As tb4_G0B141"

        ' All joins are LEFT JOINs, so a current-month row is still checked when its master,
        ' GETUE0 or previous-month row is absent; those columns come back as DBNull and the
        ' matching tb5 entries stay "0".
        strSQL = strSQL & " FROM GETUB0 As tb1 "
        strSQL = strSQL & " LEFT JOIN 保険者マスタ As tb2"
        strSQL = strSQL & " On(tb2.TCD=tb1.TCD And tb2.HCD=tb1.HCD)"
        strSQL = strSQL & " LEFT JOIN GETUE0 As tb3"
        strSQL = strSQL & " On(tb3.NENDO=tb1.NENDO And tb3.TUKI=tb1.TUKI And tb3.TCD=tb1.TCD And tb3.HCD=tb1.HCD)"
        strSQL = strSQL & " LEFT JOIN GETUB0 As tb4"
        ' The previous-month row must have the same NENDO and a TUKI one month earlier, computed
        ' in SQL with interval arithmetic. When the prior month is stored under a different NENDO,
        ' nothing matches and every tb4 value reads as null.
        strSQL = strSQL & " On(tb1.NENDO=tb4.NENDO And tb4.TCD=tb1.TCD And tb4.HCD=tb1.HCD And tb4.TUKI=(tb1.TUKI + interval '-1 month'))"

        ' g選択 is spliced in as a literal, so the filter becomes "(0=0 AND tb1.HCD=<insurer>) OR
        ' (0=1 AND ...)" for 0, which selects the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. For 1 the second
        ' branch is taken, selecting every insurer of the prefecture whose master SEL is 1. Any
        ' other value makes both branches false and returns no rows. HCD is further limited to 1
        ' through 299.
        strSQL = strSQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND tb1.HCD between 1 AND 299 "

        ' The result stays False until the read loop finishes. Failures are rethrown instead of
        ' being returned as False, so a caller that gets a return value normally gets True.
        CHKGB11_31 = False

        Try
            MR = dbj.ExecuteSql2(strSQL)

            ' With no matching rows, nothing is appended, OUTCNT is unchanged and the method still
            ' reaches the True assignment.
            If MR.HasRows = True Then
                While MR.Read()
                    Dim tb1_NENDO As Date = MR("tb1_NENDO")
                    ' Holds the joined values as strings, indexes 0 to 41. Index 0 is the master
                    ' DIV, 1 to 3 come from GETUE0, and 4 onward come from the previous-month row,
                    ' several copied in pairs from the same column. Prefilling with "0" means a
                    ' missing join compares and formats as zero. For example, with no
                    ' previous-month row, tb5(4) stays "0" and EGB1032 compares the current G0B090
                    ' against 0.
                    Dim tb5(41) As String
                    Dim T_Nendo As Decimal             ' 当月年度
                    Dim T_Kiji As Decimal              ' 当月期次
                    Dim T_Yy, T_Ym, T_Mm, T_Div As Decimal
                    Dim i As Integer

                    For i = 0 To 41
                        tb5(i) = "0"
                    Next
                    If MR.HasRows = True Then
                        ' Each value is copied only when it is non-null, so the "0" default
                        ' survives for any absent column.
                        If IsDBNull(MR("tb2_DIV")) = False Then tb5(0) = MR("tb2_DIV")  ' 保険者区分(マスタ)
                        If IsDBNull(MR("tb3_G0E087")) = False Then tb5(1) = MR("tb3_G0E087")  ' 定員|当月
                        If IsDBNull(MR("tb3_G0E141")) = False Then tb5(2) = MR("tb3_G0E141")  ' 前期末対象者数
                        If IsDBNull(MR("tb3_G0E141")) = False Then tb5(3) = MR("tb3_G0E141")  ' 当月前期末対象者数
                        If IsDBNull(MR("tb4_G0B090")) = False Then tb5(4) = MR("tb4_G0B090")  ' 対象者数|前月
                        If IsDBNull(MR("tb4_G0B116")) = False Then tb5(5) = MR("tb4_G0B116")  ' 一般入所者|前月
                        If IsDBNull(MR("tb4_G0B116")) = False Then tb5(6) = MR("tb4_G0B116")  ' 一般入所者（うち単身世帯）|前月
                        If IsDBNull(MR("tb4_G0B126")) = False Then tb5(7) = MR("tb4_G0B126")  ' 軽減入所者|前月
                        If IsDBNull(MR("tb4_G0B126")) = False Then tb5(8) = MR("tb4_G0B126")  ' 軽減入所者（うち単身世帯）|前月
                        If IsDBNull(MR("tb4_G0B136")) = False Then tb5(9) = MR("tb4_G0B136") ' 履行延期入所者【国】|前月
                        If IsDBNull(MR("tb4_G0B136")) = False Then tb5(10) = MR("tb4_G0B136") ' 履行延期入所者（うち単身世帯）【国】|前月
                        If IsDBNull(MR("tb4_G0B161")) = False Then tb5(11) = MR("tb4_G0B161") ' 履行延期入所者【政】|前月
                        If IsDBNull(MR("tb4_G0B161")) = False Then tb5(12) = MR("tb4_G0B161") ' 履行延期入所者（うち単身世帯）【政】|前月
                        If IsDBNull(MR("tb4_G0B141")) = False Then tb5(13) = MR("tb4_G0B141") ' 自己負担なし入所者|前月
                        If IsDBNull(MR("tb4_G0B141")) = False Then tb5(14) = MR("tb4_G0B141") ' 自己負担なし入所者（うち単身世帯）|前月
                        If IsDBNull(MR("tb4_G0B114")) = False Then tb5(15) = MR("tb4_G0B114") ' 一般在宅者|前月
                        If IsDBNull(MR("tb4_G0B114")) = False Then tb5(16) = MR("tb4_G0B114") ' 一般在宅者（うち単身世帯）|前月
                        If IsDBNull(MR("tb4_G0B124")) = False Then tb5(17) = MR("tb4_G0B124") ' 軽減在宅者|前月
                        If IsDBNull(MR("tb4_G0B124")) = False Then tb5(18) = MR("tb4_G0B124") ' 軽減在宅者（うち単身世帯）|前月
                        If IsDBNull(MR("tb4_G0B134")) = False Then tb5(19) = MR("tb4_G0B134") ' 履行延期在宅者【国】|前月
                        If IsDBNull(MR("tb4_G0B134")) = False Then tb5(20) = MR("tb4_G0B134") ' 履行延期在宅者（うち単身世帯）【国】|前月
                        If IsDBNull(MR("tb4_G0B159")) = False Then tb5(21) = MR("tb4_G0B159") ' 履行延期在宅者【政】|前月
                        If IsDBNull(MR("tb4_G0B159")) = False Then tb5(22) = MR("tb4_G0B159") ' 履行延期在宅者（うち単身世帯）【政】|前月
                        If IsDBNull(MR("tb4_G0B139")) = False Then tb5(23) = MR("tb4_G0B139") ' 自己負担なし在宅者|前月
                        If IsDBNull(MR("tb4_G0B139")) = False Then tb5(24) = MR("tb4_G0B139") ' 自己負担なし在宅者（うち単身世帯）|前月
                        If IsDBNull(MR("tb4_G0B102")) = False Then tb5(25) = MR("tb4_G0B102") ' 特定世帯|前月
                        If IsDBNull(MR("tb4_G0B102")) = False Then tb5(26) = MR("tb4_G0B102") ' 一般入所者（一般世帯）|前月
                        If IsDBNull(MR("tb4_G0B116")) = False Then tb5(27) = MR("tb4_G0B116") ' 主な離職による一般入所者（一般世帯）|前月
                        If IsDBNull(MR("tb4_G0B116")) = False Then tb5(28) = MR("tb4_G0B116") ' 主な離職による一般入所者（特定世帯）|前月
                        If IsDBNull(MR("tb4_G0B121")) = False Then tb5(29) = MR("tb4_G0B121") ' 軽減入所者（一般世帯）|前月
                        If IsDBNull(MR("tb4_G0B121")) = False Then tb5(30) = MR("tb4_G0B121") ' 主な離職による軽減入所者（一般世帯）|前月
                        If IsDBNull(MR("tb4_G0B126")) = False Then tb5(31) = MR("tb4_G0B126") ' 主な離職による軽減入所者（特定世帯）|前月
                        If IsDBNull(MR("tb4_G0B126")) = False Then tb5(32) = MR("tb4_G0B126") ' 主な離職による軽減入所者（特定世帯）|前月
                        If IsDBNull(MR("tb4_G0B131")) = False Then tb5(33) = MR("tb4_G0B131") ' 履行延期入所者【国】（一般世帯）|前月
                        If IsDBNull(MR("tb4_G0B131")) = False Then tb5(34) = MR("tb4_G0B131") ' 履行延期入所者【国】（特定世帯）|前月
                        If IsDBNull(MR("tb4_G0B136")) = False Then tb5(35) = MR("tb4_G0B136") ' 履行延期入所者【政】（一般世帯）|前月
                        If IsDBNull(MR("tb4_G0B136")) = False Then tb5(36) = MR("tb4_G0B136") ' 履行延期入所者【政】（特定世帯）|前月
                        If IsDBNull(MR("tb4_G0B161")) = False Then tb5(37) = MR("tb4_G0B161") ' 自己負担なし入所者（一般世帯）|前月
                        If IsDBNull(MR("tb4_G0B161")) = False Then tb5(38) = MR("tb4_G0B161") ' 自己負担なし入所者（特定世帯）|前月
                        If IsDBNull(MR("tb4_G0B141")) = False Then tb5(39) = MR("tb4_G0B141") ' 自己負担なし入所者（一般世帯）|前月
                        If IsDBNull(MR("tb4_G0B141")) = False Then tb5(40) = MR("tb4_G0B141") ' 自己負担なし入所者（特定世帯）|前月
                    End If

                    ' Period code: 20 when the TUKI month is April or May and TUKI's year differs
                    ' from NENDO's year, otherwise 21. Substring(4, 2) of the yyyyMMdd text is the
                    ' month. Example: NENDO in 2020 with TUKI 2021-04-01 gives "04" and 2021 ≠
                    ' 2020, so 20; TUKI 2020-05-01 with the same NENDO gives 21.
                    T_Kiji = If((DateTime.Parse(MR("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or DateTime.Parse(MR("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05") And DateTime.Parse(MR("tb1_NENDO")).ToString("yyyy") <> DateTime.Parse(MR("tb1_TUKI")).ToString("yyyy"), 20, 21)
                    ' The formatted year and month strings are converted to Decimal, so "04"
                    ' becomes 4. The later comparisons of T_Mm with "04" and "05" are therefore
                    ' numeric, and T_Mm >= "04" And T_Mm <= "05" accepts months 4 and 5.
                    T_Yy = DateTime.Parse(MR("tb1_NENDO")).ToString("yyyy")
                    T_Ym = DateTime.Parse(MR("tb1_TUKI")).ToString("yyyy")
                    T_Mm = DateTime.Parse(MR("tb1_TUKI")).ToString("MM")
                    ' Val turns a missing or non-numeric DIV into 0, so only a master DIV of
                    ' exactly 4 suppresses EGB1024.
                    T_Div = CDec(Val(tb5(0)))    ' 保険者区分(マスタ)

                    ' Each record takes the next column of GETUERRW. ReDim Preserve may only
                    ' enlarge the last dimension, which is why records run along the second index
                    ' while the first stays fixed at 400 result slots.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Columns 0 to 4 hold the record key: NENDO and TUKI as yyyy/MM/dd text,
                    ' prefecture, insurer, and the period code recomputed with the same rule as
                    ' T_Kiji.
                    GETUERRW(0, OUTCNT) = DateTime.Parse(MR("tb1_NENDO")).ToString("yyyy/MM/dd")          ' 年度
                    If IsDBNull(MR("tb1_TUKI")) = False Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(MR("tb1_TUKI")).ToString("yyyy/MM/dd")          ' 月
                    Else
                        GETUERRW(1, OUTCNT) = ""          ' 月
                    End If
                    GETUERRW(2, OUTCNT) = MR("tb1_TCD")                    ' 都道府県
                    GETUERRW(3, OUTCNT) = MR("tb1_HCD")                    ' 保険者
                    GETUERRW(4, OUTCNT) = If((DateTime.Parse(MR("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or DateTime.Parse(MR("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05") And DateTime.Parse(MR("tb1_NENDO")).ToString("yyyy") <> DateTime.Parse(MR("tb1_TUKI")).ToString("yyyy"), 20, 21)                        ' 期次

                    ' The "(前年)" report title is chosen exactly when the period code is 20.
                    GETUERRW(5, OUTCNT) = If((T_Kiji = 20), "事業月報Ｂ表（前年）", "事業月報Ｂ表")      ' '報告書名
                    ' Each check uses four slots spaced 84 apart: code at 8+k, current value at
                    ' 92+k, comparison value at 176+k, mark at 260+k. For EGB1008, k is 0, giving
                    ' 8, 92, 176 and 260; for EGB1061, k is 42, giving 50, 134, 218 and 302.
                    GETUERRW(8, OUTCNT) = "EGB1008"                                                         ' 'チェック番号
                    ' Val then "#,0" formatting shows whole numbers with thousands separators, so
                    ' 1234567 shows as "1,234,567" and 12.6 as "13".
                    GETUERRW(92, OUTCNT) = CStr(Val(MR("tb1_G0B043")).ToString("#,0"))                      ' '当月|当月入所措置児童数|一般
                    GETUERRW(176, OUTCNT) = CStr(Val(0).ToString("#,0"))                                     ' 'D会計加入者(年度内)[国]
                    ' ○ means pass. On failure the mark is △ when gopt1 is "0" or empty and ▲ for
                    ' any other gopt1. EGB1008 passes for any non-negative G0B043, and its
                    ' comparison column shows a fixed 0.
                    GETUERRW(260, OUTCNT) = If(MR("tb1_G0B043") >= 0, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))                             ' 'OK/NG !!!
                    GETUERRW(9, OUTCNT) = "EGB1009"                                                         ' 'チェック番号
                    GETUERRW(93, OUTCNT) = CStr(Val(MR("tb1_G0B114")).ToString("#,0"))                      ' '一般在宅者数
                    GETUERRW(177, OUTCNT) = CStr(Val(MR("tb1_G0B119")).ToString("#,0"))                      ' 'Ｄ会計−一般在宅者数
                    ' EGB1009 through EGB1017 each require two current-month columns to be equal:
                    ' 114/119, 115/120, 116/121, 117/122, 124/129, 125/130, 126/131 and 127/132.
                    ' The comparison uses the raw reader values, not the formatted text.
                    GETUERRW(261, OUTCNT) = If(MR("tb1_G0B114") = MR("tb1_G0B119"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))                             ' 'OK/NG !!!
                    GETUERRW(10, OUTCNT) = "EGB1010"                                                        ' 'チェック番号
                    GETUERRW(94, OUTCNT) = CStr(Val(MR("tb1_G0B115")).ToString("#,0"))                      ' '軽減在宅者数
                    GETUERRW(178, OUTCNT) = CStr(Val(MR("tb1_G0B120")).ToString("#,0"))                      ' 'Ｄ会計−軽減在宅者数
                    GETUERRW(262, OUTCNT) = If(MR("tb1_G0B115") = MR("tb1_G0B120"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))                             ' 'OK/NG !!!
                    GETUERRW(11, OUTCNT) = "EGB1011"                                                        ' 'チェック番号
                    GETUERRW(95, OUTCNT) = CStr(Val(MR("tb1_G0B116")).ToString("#,0"))                      ' '一般入所者数
                    GETUERRW(179, OUTCNT) = CStr(Val(MR("tb1_G0B121")).ToString("#,0"))                      ' 'Ｄ会計−一般入所者数
                    GETUERRW(263, OUTCNT) = If(MR("tb1_G0B116") = MR("tb1_G0B121"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))                             ' 'OK/NG !!!
                    GETUERRW(12, OUTCNT) = "EGB1012"                                                        ' 'チェック番号
                    GETUERRW(96, OUTCNT) = CStr(Val(MR("tb1_G0B117")).ToString("#,0"))                      ' '軽減入所者数
                    GETUERRW(180, OUTCNT) = CStr(Val(MR("tb1_G0B122")).ToString("#,0"))                      ' 'Ｄ会計−軽減入所者数
                    GETUERRW(264, OUTCNT) = If(MR("tb1_G0B117") = MR("tb1_G0B122"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))                             ' 'OK/NG !!!
                    GETUERRW(13, OUTCNT) = "EGB1014"                                                        ' 'チェック番号
                    GETUERRW(97, OUTCNT) = CStr(Val(MR("tb1_G0B124")).ToString("#,0"))                      ' '一般入所者に伴う一般世帯数
                    GETUERRW(181, OUTCNT) = CStr(Val(MR("tb1_G0B129")).ToString("#,0"))                      ' 'Ｄ会計−一般入所者に伴う一般世帯数
                    GETUERRW(265, OUTCNT) = If(MR("tb1_G0B124") = MR("tb1_G0B129"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))                             ' 'OK/NG !!!
                    GETUERRW(14, OUTCNT) = "EGB1015"                                                        ' 'チェック番号
                    GETUERRW(98, OUTCNT) = CStr(Val(MR("tb1_G0B125")).ToString("#,0"))                      ' '軽減入所者に伴う一般世帯数
                    GETUERRW(182, OUTCNT) = CStr(Val(MR("tb1_G0B130")).ToString("#,0"))                      ' 'Ｄ会計−軽減入所者に伴う一般世帯数
                    GETUERRW(266, OUTCNT) = If(MR("tb1_G0B125") = MR("tb1_G0B130"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))                             ' 'OK/NG !!!
                    GETUERRW(15, OUTCNT) = "EGB1016"                                                        ' 'チェック番号
                    GETUERRW(99, OUTCNT) = CStr(Val(MR("tb1_G0B126")).ToString("#,0"))                      ' '一般入所者に伴う特定世帯数
                    GETUERRW(183, OUTCNT) = CStr(Val(MR("tb1_G0B131")).ToString("#,0"))                      ' 'Ｄ会計−一般入所者に伴う特定世帯数
                    GETUERRW(267, OUTCNT) = If(MR("tb1_G0B126") = MR("tb1_G0B131"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))                             ' 'OK/NG !!!
                    GETUERRW(16, OUTCNT) = "EGB1017"                                                        ' 'チェック番号
                    GETUERRW(100, OUTCNT) = CStr(Val(MR("tb1_G0B127")).ToString("#,0"))                      ' '軽減入所者に伴う特定世帯数
                    GETUERRW(184, OUTCNT) = CStr(Val(MR("tb1_G0B132")).ToString("#,0"))                      ' 'Ｄ会計−軽減入所者に伴う特定世帯数
                    GETUERRW(268, OUTCNT) = If(MR("tb1_G0B127") = MR("tb1_G0B132"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))                             ' 'OK/NG !!!
                    GETUERRW(18, OUTCNT) = "EGB1021"                                                        ' 'チェック番号
                    GETUERRW(102, OUTCNT) = CStr(Val(MR("tb1_G0B033")).ToString("#,0"))                     ' '履行延期額【国】
                    GETUERRW(186, OUTCNT) = CStr(Val(0).ToString("#,0"))                                    ' 'Ｄ会計 - 履行延期額【国】
                    ' EGB1021 to EGB1026 require the amount to be exactly zero. Their failure mark
                    ' is always △, whatever gopt1 holds, and the comparison column is a fixed "0".
                    GETUERRW(270, OUTCNT) = If(MR("tb1_G0B033") = 0, "○", "△")                             ' 'OK/NG !!!
                    GETUERRW(19, OUTCNT) = "EGB1022"                                                        ' 'チェック番号
                    GETUERRW(103, OUTCNT) = CStr(Val(MR("tb1_G0B152")).ToString("#,0"))                     ' '履行延期額【政】
                    GETUERRW(187, OUTCNT) = CStr(Val(0).ToString("#,0"))                                    ' 'Ｄ会計 - 履行延期額【政】
                    GETUERRW(271, OUTCNT) = If(MR("tb1_G0B152") = 0, "○", "△")                            ' 'OK/NG !!!
                    GETUERRW(20, OUTCNT) = "EGB1023"                                                        ' 'チェック番号
                    GETUERRW(104, OUTCNT) = CStr(Val(MR("tb1_G0B078")).ToString("#,0"))                     ' '措置費返納額|前年度精算額分
                    GETUERRW(188, OUTCNT) = CStr(Val(0).ToString("#,0"))                                    ' 'Ｄ会計 - 措置費返納額|前年度精算額分
                    GETUERRW(272, OUTCNT) = If(MR("tb1_G0B078") = 0, "○", "△")                            ' 'OK/NG !!!
                    ' The EGB1024 code is blank when the master DIV is 4. The HCD range test
                    ' repeats the query filter, so in practice T_Div decides. Example: DIV 3 gives
                    ' "EGB1024"; DIV 4 gives "".
                    GETUERRW(21, OUTCNT) = If((MR("tb1_HCD") >= 1 And MR("tb1_HCD") <= 299 And T_Div <> 4), "EGB1024", "")      ' 'チェック番号
                    GETUERRW(105, OUTCNT) = CStr(Val(MR("tb1_G0B079")).ToString("#,0"))                     ' '措置費返納額|年度末対象者分
                    GETUERRW(189, OUTCNT) = CStr(Val(0).ToString("#,0"))                                    ' 'Ｄ会計 - 措置費返納額|年度末対象者分
                    GETUERRW(273, OUTCNT) = If(MR("tb1_G0B079") = 0, "○", "△")                            ' 'OK/NG !!!
                    GETUERRW(23, OUTCNT) = "EGB1026"                                                        ' 'チェック番号
                    GETUERRW(107, OUTCNT) = CStr(Val(MR("tb1_G0B094")).ToString("#,0"))                     ' '保育所運営費負担金
                    GETUERRW(191, OUTCNT) = CStr(Val(0).ToString("#,0"))                                    ' 'Ｄ会計 - 保育所運営費負担金
                    GETUERRW(275, OUTCNT) = If(MR("tb1_G0B094") = 0, "○", "△")                            ' 'OK/NG !!!
                    GETUERRW(24, OUTCNT) = "EGB1028"                                                        ' 'チェック番号
                    GETUERRW(108, OUTCNT) = CStr(Val(MR("tb1_G0B082")).ToString("#,0"))                     ' '措置費返納額／保育所運営費負担金返納額
                    GETUERRW(192, OUTCNT) = CStr(Val(tb5(1)).ToString("#,0"))                               ' '定員|当月
                    ' EGB1028 compares G0B082 with the same-month GETUE0 G0E087 held in tb5(1),
                    ' which is "0" when there is no GETUE0 row. EGB1029 below does the same with
                    ' G0B156 and tb5(2).
                    GETUERRW(276, OUTCNT) = If(MR("tb1_G0B082") = tb5(1), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))                             ' 'OK/NG !!!
                    GETUERRW(25, OUTCNT) = "EGB1029"                                                        ' 'チェック番号
                    GETUERRW(109, OUTCNT) = CStr(Val(MR("tb1_G0B156")).ToString("#,0"))                     ' '措置費国庫負担金・都道府県負担金・指定都市負担金
                    GETUERRW(193, OUTCNT) = CStr(Val(tb5(2)).ToString("#,0"))                                ' '前期末対象者数
                    GETUERRW(277, OUTCNT) = If(MR("tb1_G0B156") = tb5(2), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))                             ' 'OK/NG !!!
                    ' EGB1032 to EGB1039 leave their code blank only in the month where TUKI's
                    ' year equals NENDO's year and the month is April. Example: NENDO 2020 with
                    ' TUKI 2020-04 gives ""; TUKI 2020-05 gives "EGB1032". These checks pass when
                    ' the current value is at least the previous month's value from tb5.
                    GETUERRW(26, OUTCNT) = If((T_Ym = T_Yy And T_Mm = "04"), "", "EGB1032")                                ' 'チェック番号
                    GETUERRW(110, OUTCNT) = CStr(Val(MR("tb1_G0B090")).ToString("#,0"))                     ' '対象者数|当月
                    GETUERRW(194, OUTCNT) = CStr(Val(tb5(4)).ToString("#,0"))                               ' '対象者数|前月
                    GETUERRW(278, OUTCNT) = If(MR("tb1_G0B090") >= tb5(4), "○", "△")                       ' 'OK/NG !!!
                    GETUERRW(27, OUTCNT) = If((T_Ym = T_Yy And T_Mm = "04"), "", "EGB1034")                                ' 'チェック番号
                    GETUERRW(111, OUTCNT) = CStr(Val(MR("tb1_G0B116")).ToString("#,0"))                     ' '一般入所者数
                    GETUERRW(195, OUTCNT) = CStr(Val(tb5(5)).ToString("#,0"))                               ' 'Ｄ会計−一般入所者数
                    ' Current G0B116 is checked against the previous month's G0B116 (tb5(5)). The
                    ' following checks pair G0B126 with tb5(7), G0B136 with tb5(9), G0B161 with
                    ' tb5(11) and G0B141 with tb5(13).
                    GETUERRW(279, OUTCNT) = If(MR("tb1_G0B116") >= tb5(5), "○", "△")                      ' 'OK/NG !!!
                    GETUERRW(28, OUTCNT) = If((T_Ym = T_Yy And T_Mm = "04"), "", "EGB1035")                                ' 'チェック番号
                    GETUERRW(112, OUTCNT) = CStr(Val(MR("tb1_G0B126")).ToString("#,0"))                     ' '一般入所者に伴う特定世帯数
                    GETUERRW(196, OUTCNT) = CStr(Val(tb5(7)).ToString("#,0"))                               ' 'Ｄ会計−一般入所者に伴う特定世帯数
                    GETUERRW(280, OUTCNT) = If(MR("tb1_G0B126") >= tb5(7), "○", "△")                      ' 'OK/NG !!!
                    GETUERRW(29, OUTCNT) = If((T_Ym = T_Yy And T_Mm = "04"), "", "EGB1036")                                ' 'チェック番号
                    GETUERRW(113, OUTCNT) = CStr(Val(MR("tb1_G0B136")).ToString("#,0"))                     ' '履行延期入所者【国】
                    GETUERRW(197, OUTCNT) = CStr(Val(tb5(9)).ToString("#,0"))                               ' 'Ｄ会計−履行延期入所者【国】
                    GETUERRW(281, OUTCNT) = If(MR("tb1_G0B136") >= tb5(9), "○", "△")                      ' 'OK/NG !!!
                    GETUERRW(30, OUTCNT) = If((T_Ym = T_Yy And T_Mm = "04"), "", "EGB1038")                                ' 'チェック番号
                    GETUERRW(114, OUTCNT) = CStr(Val(MR("tb1_G0B161")).ToString("#,0"))                     ' '履行延期入所者【政】
                    GETUERRW(198, OUTCNT) = CStr(Val(tb5(11)).ToString("#,0"))                              ' 'Ｄ会計−履行延期入所者【政】
                    GETUERRW(282, OUTCNT) = If(MR("tb1_G0B161") >= tb5(11), "○", "△")                     ' 'OK/NG !!!
                    GETUERRW(31, OUTCNT) = If((T_Ym = T_Yy And T_Mm = "04"), "", "EGB1039")                                ' 'チェック番号
                    GETUERRW(115, OUTCNT) = CStr(Val(MR("tb1_G0B141")).ToString("#,0"))                     ' '自己負担なし入所者
                    GETUERRW(199, OUTCNT) = CStr(Val(tb5(13)).ToString("#,0"))                              ' 'Ｄ会計−自己負担なし入所者
                    GETUERRW(283, OUTCNT) = If(MR("tb1_G0B141") >= tb5(13), "○", "△")                     ' 'OK/NG !!!
                    ' EGB1040 gets a code only when TUKI's year differs from NENDO's and the month
                    ' is May, and it requires equality with the previous month. Example: NENDO
                    ' 2020 with TUKI 2021-05 gives "EGB1040"; TUKI 2021-04 gives "".
                    GETUERRW(32, OUTCNT) = If((T_Ym <> T_Yy And T_Mm = "05"), "EGB1040", "")               ' 'チェック番号
                    GETUERRW(116, OUTCNT) = CStr(Val(MR("tb1_G0B114")).ToString("#,0"))                     ' '一般在宅者
                    GETUERRW(200, OUTCNT) = CStr(Val(tb5(15)).ToString("#,0"))                              ' 'Ｄ会計−一般在宅者
                    GETUERRW(284, OUTCNT) = If(MR("tb1_G0B114") = tb5(15), "○", "△")                      ' 'OK/NG !!!
                    ' EGB1041 to EGB1054 get a code when TUKI's year differs from NENDO's and the
                    ' month is April or May. Each requires the current value to equal the
                    ' previous-month value from tb5. Any failure is marked △.
                    GETUERRW(33, OUTCNT) = If((T_Ym <> T_Yy And T_Mm >= "04" And T_Mm <= "05"), "EGB1041", "")            ' 'チェック番号
                    GETUERRW(117, OUTCNT) = CStr(Val(MR("tb1_G0B124")).ToString("#,0"))                     ' '軽減在宅者
                    GETUERRW(201, OUTCNT) = CStr(Val(tb5(17)).ToString("#,0"))                              ' 'Ｄ会計−軽減在宅者
                    GETUERRW(285, OUTCNT) = If(MR("tb1_G0B124") = tb5(17), "○", "△")                      ' 'OK/NG !!!
                    GETUERRW(34, OUTCNT) = If((T_Ym <> T_Yy And T_Mm >= "04" And T_Mm <= "05"), "EGB1042", "")            ' 'チェック番号
                    GETUERRW(118, OUTCNT) = CStr(Val(MR("tb1_G0B134")).ToString("#,0"))                     ' '履行延期在宅者【国】
                    GETUERRW(202, OUTCNT) = CStr(Val(tb5(19)).ToString("#,0"))                              ' 'Ｄ会計−履行延期在宅者【国】
                    GETUERRW(286, OUTCNT) = If(MR("tb1_G0B134") = tb5(19), "○", "△")                      ' 'OK/NG !!!
                    GETUERRW(35, OUTCNT) = If((T_Ym <> T_Yy And T_Mm >= "04" And T_Mm <= "05"), "EGB1044", "")            ' 'チェック番号
                    GETUERRW(119, OUTCNT) = CStr(Val(MR("tb1_G0B159")).ToString("#,0"))                     ' '履行延期在宅者【政】
                    GETUERRW(203, OUTCNT) = CStr(Val(tb5(21)).ToString("#,0"))                              ' 'Ｄ会計−履行延期在宅者【政】
                    GETUERRW(287, OUTCNT) = If(MR("tb1_G0B159") = tb5(21), "○", "△")                      ' 'OK/NG !!!
                    GETUERRW(36, OUTCNT) = If((T_Ym <> T_Yy And T_Mm >= "04" And T_Mm <= "05"), "EGB1045", "")            ' 'チェック番号
                    GETUERRW(120, OUTCNT) = CStr(Val(MR("tb1_G0B139")).ToString("#,0"))                     ' '自己負担なし在宅者
                    GETUERRW(204, OUTCNT) = CStr(Val(tb5(23)).ToString("#,0"))                              ' 'Ｄ会計−自己負担なし在宅者
                    GETUERRW(288, OUTCNT) = If(MR("tb1_G0B139") = tb5(23), "○", "△")                      ' 'OK/NG !!!
                    GETUERRW(37, OUTCNT) = If((T_Ym <> T_Yy And T_Mm >= "04" And T_Mm <= "05"), "EGB1046", "")            ' 'チェック番号
                    ' The current G0B102 is compared with the previous month's G0B102 held in
                    ' tb5(25).
                    GETUERRW(121, OUTCNT) = CStr(Val(MR("tb1_G0B102")).ToString("#,0"))                     ' '特定世帯
                    GETUERRW(205, OUTCNT) = CStr(Val(tb5(25)).ToString("#,0"))                              ' '一般入所者に伴う一般世帯数|前月
                    GETUERRW(289, OUTCNT) = If(MR("tb1_G0B102") = tb5(25), "○", "△")                      ' 'OK/NG !!!
                    GETUERRW(38, OUTCNT) = If((T_Ym <> T_Yy And T_Mm >= "04" And T_Mm <= "05"), "EGB1047", "")            ' 'チェック番号
                    ' These checks take their previous-month values from tb5 indexes 5, 29, 7, 33,
                    ' 9, 11 and 13, which come from tb4 columns G0B116, G0B121, G0B126, G0B131,
                    ' G0B136, G0B161 and G0B141 respectively.
                    GETUERRW(122, OUTCNT) = CStr(Val(MR("tb1_G0B116")).ToString("#,0"))                     ' '一般入所者（一般世帯）
                    GETUERRW(206, OUTCNT) = CStr(Val(tb5(5)).ToString("#,0"))                             '    一般入所者|前月
                    GETUERRW(290, OUTCNT) = If(MR("tb1_G0B116") = tb5(5), "○", "△")                    ' 'OK/NG !!!
                    GETUERRW(39, OUTCNT) = If((T_Ym <> T_Yy And T_Mm >= "04" And T_Mm <= "05"), "EGB1048", "")          ' 'チェック番号
                    GETUERRW(123, OUTCNT) = CStr(Val(MR("tb1_G0B121")).ToString("#,0"))                   '   主な離職による一般入所者（一般世帯）
                    GETUERRW(207, OUTCNT) = CStr(Val(tb5(29)).ToString("#,0"))                          '  一般入所者（一般世帯）|前月
                    GETUERRW(291, OUTCNT) = If(MR("tb1_G0B121") = tb5(29), "○", "△")                     ' 'OK/NG !!!
                    GETUERRW(40, OUTCNT) = If((T_Ym <> T_Yy And T_Mm >= "04" And T_Mm <= "05"), "EGB1049", "")            ' 'チェック番号
                    GETUERRW(124, OUTCNT) = CStr(Val(MR("tb1_G0B126")).ToString("#,0"))                   '   主な離職による軽減入所者（一般世帯）
                    GETUERRW(208, OUTCNT) = CStr(Val(tb5(7)).ToString("#,0"))                          '  一般入所者に伴う特定世帯数|前月
                    GETUERRW(292, OUTCNT) = If(MR("tb1_G0B126") = tb5(7), "○", "△")                     ' 'OK/NG !!!
                    GETUERRW(41, OUTCNT) = If((T_Ym <> T_Yy And T_Mm >= "04" And T_Mm <= "05"), "EGB1050", "")            ' 'チェック番号
                    GETUERRW(125, OUTCNT) = CStr(Val(MR("tb1_G0B131")).ToString("#,0"))                   '   履行延期入所者【国】（一般世帯）
                    GETUERRW(209, OUTCNT) = CStr(Val(tb5(33)).ToString("#,0"))                          '  履行延期入所者【国】（特定世帯）|前月
                    GETUERRW(293, OUTCNT) = If(MR("tb1_G0B131") = tb5(33), "○", "△")                     ' 'OK/NG !!!
                    GETUERRW(42, OUTCNT) = If((T_Ym <> T_Yy And T_Mm >= "04" And T_Mm <= "05"), "EGB1051", "")            ' 'チェック番号
                    GETUERRW(126, OUTCNT) = CStr(Val(MR("tb1_G0B136")).ToString("#,0"))                   '   履行延期入所者【政】（一般世帯）
                    GETUERRW(210, OUTCNT) = CStr(Val(tb5(9)).ToString("#,0"))                          '  履行延期入所者【政】（特定世帯）|前月
                    GETUERRW(294, OUTCNT) = If(MR("tb1_G0B136") = tb5(9), "○", "△")                     ' 'OK/NG !!!
                    GETUERRW(43, OUTCNT) = If((T_Ym <> T_Yy And T_Mm >= "04" And T_Mm <= "05"), "EGB1053", "")            ' 'チェック番号
                    GETUERRW(127, OUTCNT) = CStr(Val(MR("tb1_G0B161")).ToString("#,0"))                   '    自己負担なし入所者（一般世帯）
                    GETUERRW(211, OUTCNT) = CStr(Val(tb5(11)).ToString("#,0"))                          '  自己負担なし入所者（特定世帯）|前月
                    GETUERRW(295, OUTCNT) = If(MR("tb1_G0B161") = tb5(11), "○", "△")                     ' 'OK/NG !!!
                    GETUERRW(44, OUTCNT) = If((T_Ym <> T_Yy And T_Mm >= "04" And T_Mm <= "05"), "EGB1054", "")            ' 'チェック番号
                    GETUERRW(128, OUTCNT) = CStr(Val(MR("tb1_G0B141")).ToString("#,0"))                   '   自己負担なし入所者（一般世帯）
                    GETUERRW(212, OUTCNT) = CStr(Val(tb5(13)).ToString("#,0"))                          '  自己負担なし入所者（一般世帯）|前月
                    GETUERRW(296, OUTCNT) = If(MR("tb1_G0B141") = tb5(13), "○", "△")                     ' 'OK/NG !!!
                    ' EGB1055 to EGB1061 get a code only when TUKI's year differs from NENDO's and
                    ' the month is May. Each requires its current-month count to be zero and is
                    ' marked △ otherwise.
                    GETUERRW(45, OUTCNT) = If((T_Ym <> T_Yy And T_Mm = "05"), "EGB1055", "")               ' 'チェック番号
                    GETUERRW(129, OUTCNT) = CStr(Val(MR("tb1_G0B118")).ToString("#,0"))                     ' '認定死亡者数
                    GETUERRW(213, OUTCNT) = CStr(Val(0).ToString("#,0"))                                    ' 'Ｄ会計 - 認定死亡者数
                    GETUERRW(297, OUTCNT) = If(MR("tb1_G0B118") = 0, "○", "△")                           ' 'OK/NG !!!
                    GETUERRW(46, OUTCNT) = If((T_Ym <> T_Yy And T_Mm = "05"), "EGB1056", "")               ' 'チェック番号
                    GETUERRW(130, OUTCNT) = CStr(Val(MR("tb1_G0B123")).ToString("#,0"))                     ' '支払保留者数
                    GETUERRW(214, OUTCNT) = CStr(Val(0).ToString("#,0"))                                    ' 'Ｄ会計 - 支払保留者数
                    GETUERRW(298, OUTCNT) = If(MR("tb1_G0B123") = 0, "○", "△")                           ' 'OK/NG !!!
                    GETUERRW(47, OUTCNT) = If((T_Ym <> T_Yy And T_Mm = "05"), "EGB1057", "")               ' 'チェック番号
                    GETUERRW(131, OUTCNT) = CStr(Val(MR("tb1_G0B128")).ToString("#,0"))                     ' '欠席者数
                    GETUERRW(215, OUTCNT) = CStr(Val(0).ToString("#,0"))                                    ' 'Ｄ会計 - 欠席者数
                    GETUERRW(299, OUTCNT) = If(MR("tb1_G0B128") = 0, "○", "△")                           ' 'OK/NG !!!
                    GETUERRW(48, OUTCNT) = If((T_Ym <> T_Yy And T_Mm = "05"), "EGB1058", "")               ' 'チェック番号
                    GETUERRW(132, OUTCNT) = CStr(Val(MR("tb1_G0B133")).ToString("#,0"))                     ' '負担金額設定誤りによる返納者数
                    GETUERRW(216, OUTCNT) = CStr(Val(0).ToString("#,0"))                                    ' 'Ｄ会計 - 負担金額設定誤りによる返納者数
                    GETUERRW(300, OUTCNT) = If(MR("tb1_G0B133") = 0, "○", "△")                           ' 'OK/NG !!!
                    GETUERRW(49, OUTCNT) = If((T_Ym <> T_Yy And T_Mm = "05"), "EGB1059", "")               ' 'チェック番号
                    GETUERRW(133, OUTCNT) = CStr(Val(MR("tb1_G0B138")).ToString("#,0"))                     ' 'IEC端末導入設定報酬額返納対象者数
                    GETUERRW(217, OUTCNT) = CStr(Val(0).ToString("#,0"))                                    ' 'Ｄ会計 - IEC端末導入設定報酬額返納対象者数
                    GETUERRW(301, OUTCNT) = If(MR("tb1_G0B138") = 0, "○", "△")                           ' 'OK/NG !!!
                    GETUERRW(50, OUTCNT) = If((T_Ym <> T_Yy And T_Mm = "05"), "EGB1061", "")               ' 'チェック番号
                    GETUERRW(134, OUTCNT) = CStr(Val(MR("tb1_G0B163")).ToString("#,0"))                     ' '児童に係る給付費返還額
                    GETUERRW(218, OUTCNT) = CStr(Val(0).ToString("#,0"))                                    ' 'Ｄ会計 - 児童に係る給付費返還額
                    GETUERRW(302, OUTCNT) = If(MR("tb1_G0B163") = 0, "○", "△")                           ' 'OK/NG !!!
                End While
            End If
            ' Setting MR to Nothing after disposing on the normal path keeps the Finally block
            ' from disposing it a second time.
            MR.Dispose()
            MR = Nothing

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the failing query or conversion can still be traced.
            Throw New Exception("CHKGB11_31 " + ex.Message, ex)
        Finally
            ' Reached on the exception path while the reader may still be open, so it is released
            ' here before the wrapped exception leaves the method.
            If MR IsNot Nothing Then
                MR.Dispose()
            End If
        End Try

        ' True is reached only when the query and every row's checks complete without an
        ' exception.
        CHKGB11_31 = True

    End Function

End Class
