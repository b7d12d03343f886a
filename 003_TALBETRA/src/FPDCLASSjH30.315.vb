' Reads one JISY07001 row per fiscal year in a start/end range for one prefecture, and optionally
' one insurer, and converts each row into fixed-width text fields in the shared two-dimensional
' array JISYFDW. Field position is the first index (0–200) and the row is the second, so OUTCNT
' ends as the last filled row index, or -1 when nothing matched. The caller must read JISYFDW and
' OUTCNT after this returns. The next call to this method resets both. dbj.ExecuteSql2 runs the
' query. Refer2 adds a per-row DIV lookup. GetWareki2 formats the dates.
Partial Public Class FPDCLASSjH30

    '
    'JISYF（JH30_保険者情報）
    '
    Public Function DJOY060011(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside the Try so the Finally block can dispose it. It stays Nothing if
        ' ExecuteSql2 throws before assigning it.
        Dim Reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLtxt As String = ""

        ' Rows are counted from -1 so the first Read moves OUTCNT to 0, which is the first column
        ' of JISYFDW. After the loop, OUTCNT + 1 is the number of rows, and -1 means the query
        ' returned nothing.
        OUTCNT = -1
        ' Clears earlier results and leaves 201 field slots for one row. Rows go on the last
        ' dimension because ReDim Preserve can only resize the last dimension of an array. With
        ' zero rows, this empty column 0 is what the caller sees.
        ReDim JISYFDW(200, 0)

        ' The SELECT lists NENDO, TCD, HCD and seven single columns. It then lists nine numbered
        ' groups (suffix 01–09) of seven columns each: J1001nn, J1041nn, J1042nn, J1044nn,
        ' J1045nn, J1047nn and J1048nn. Every column gets a tb1_ alias because the reader looks
        ' values up by those aliases.
        SQLtxt = "Select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ", tb1.TCD As tb1_TCD"
        SQLtxt += ", tb1.HCD As tb1_HCD"
        SQLtxt += ", tb1.J0011 As tb1_J0011"
        SQLtxt += ", tb1.J0012 As tb1_J0012"
        SQLtxt += ", tb1.J0015 As tb1_J0015"
        SQLtxt += ", tb1.J0019 As tb1_J0019"
        SQLtxt += ", tb1.J0022 As tb1_J0022"
        SQLtxt += ", tb1.J1021 As tb1_J1021"
        SQLtxt += ", tb1.J1031 As tb1_J1031"
        SQLtxt += ", tb1.J100101 As tb1_J100101"
        SQLtxt += ", tb1.J104101 As tb1_J104101"
        SQLtxt += ", tb1.J104201 As tb1_J104201"
        SQLtxt += ", tb1.J104401 As tb1_J104401"
        SQLtxt += ", tb1.J104501 As tb1_J104501"
        SQLtxt += ", tb1.J104701 As tb1_J104701"
        SQLtxt += ", tb1.J104801 As tb1_J104801"
        SQLtxt += ", tb1.J100102 As tb1_J100102"
        SQLtxt += ", tb1.J104102 As tb1_J104102"
        SQLtxt += ", tb1.J104202 As tb1_J104202"
        SQLtxt += ", tb1.J104402 As tb1_J104402"
        SQLtxt += ", tb1.J104502 As tb1_J104502"
        SQLtxt += ", tb1.J104702 As tb1_J104702"
        SQLtxt += ", tb1.J104802 As tb1_J104802"
        SQLtxt += ", tb1.J100103 As tb1_J100103"
        SQLtxt += ", tb1.J104103 As tb1_J104103"
        SQLtxt += ", tb1.J104203 As tb1_J104203"
        SQLtxt += ", tb1.J104403 As tb1_J104403"
        SQLtxt += ", tb1.J104503 As tb1_J104503"
        SQLtxt += ", tb1.J104703 As tb1_J104703"
        SQLtxt += ", tb1.J104803 As tb1_J104803"
        SQLtxt += ", tb1.J100104 As tb1_J100104"
        SQLtxt += ", tb1.J104104 As tb1_J104104"
        SQLtxt += ", tb1.J104204 As tb1_J104204"
        SQLtxt += ", tb1.J104404 As tb1_J104404"
        SQLtxt += ", tb1.J104504 As tb1_J104504"
        SQLtxt += ", tb1.J104704 As tb1_J104704"
        SQLtxt += ", tb1.J104804 As tb1_J104804"
        SQLtxt += ", tb1.J100105 As tb1_J100105"
        SQLtxt += ", tb1.J104105 As tb1_J104105"
        SQLtxt += ", tb1.J104205 As tb1_J104205"
        SQLtxt += ", tb1.J104405 As tb1_J104405"
        SQLtxt += ", tb1.J104505 As tb1_J104505"
        SQLtxt += ", tb1.J104705 As tb1_J104705"
        SQLtxt += ", tb1.J104805 As tb1_J104805"
        SQLtxt += ", tb1.J100106 As tb1_J100106"
        SQLtxt += ", tb1.J104106 As tb1_J104106"
        SQLtxt += ", tb1.J104206 As tb1_J104206"
        SQLtxt += ", tb1.J104406 As tb1_J104406"
        SQLtxt += ", tb1.J104506 As tb1_J104506"
        SQLtxt += ", tb1.J104706 As tb1_J104706"
        SQLtxt += ", tb1.J104806 As tb1_J104806"
        SQLtxt += ", tb1.J100107 As tb1_J100107"
        SQLtxt += ", tb1.J104107 As tb1_J104107"
        SQLtxt += ", tb1.J104207 As tb1_J104207"
        SQLtxt += ", tb1.J104407 As tb1_J104407"
        SQLtxt += ", tb1.J104507 As tb1_J104507"
        SQLtxt += ", tb1.J104707 As tb1_J104707"
        SQLtxt += ", tb1.J104807 As tb1_J104807"
        SQLtxt += ", tb1.J100108 As tb1_J100108"
        SQLtxt += ", tb1.J104108 As tb1_J104108"
        SQLtxt += ", tb1.J104208 As tb1_J104208"
        SQLtxt += ", tb1.J104408 As tb1_J104408"
        SQLtxt += ", tb1.J104508 As tb1_J104508"
        SQLtxt += ", tb1.J104708 As tb1_J104708"
        SQLtxt += ", tb1.J104808 As tb1_J104808"
        SQLtxt += ", tb1.J100109 As tb1_J100109"
        SQLtxt += ", tb1.J104109 As tb1_J104109"
        SQLtxt += ", tb1.J104209 As tb1_J104209"
        SQLtxt += ", tb1.J104409 As tb1_J104409"
        SQLtxt += ", tb1.J104509 As tb1_J104509"
        SQLtxt += ", tb1.J104709 As tb1_J104709"
        SQLtxt += ", tb1.J104809 As tb1_J104809"

        ' The two WHERE branches below differ only in the HCD condition. An empty insurer number
        ' selects every qualifying insurer in the prefecture.
        SQLtxt += " from JISY07001 As tb1 "

        ' The comparison is against the empty string only. An insurer number made of spaces takes
        ' the Else branch, and Val turns it into HCD=0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with embedded apostrophes doubled, and BETWEEN includes
            ' both ends. The prefecture number goes through Val, so "013" becomes 13 and
            ' non-numeric text becomes 0. A row also needs a matching 保険者マスタ entry and a 報告マスタ row
            ' whose J_FPD is 1. If there is no 報告マスタ row, the subquery yields NULL and the row is
            ' dropped. HCD values 901–914 are excluded as string comparisons, and only DIV=00 rows
            ' are kept.
            SQLtxt += " where  tb1.NENDO" & " between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " _
                      & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " and  " _
                      & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and  " _
                      & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                      & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')   and  " _
                      & " tb1.DIV=00"
        Else
            ' This branch repeats the filter above and adds an exact HCD match. The insurer number
            ' also goes through Val, so "012" is sent as 12 and non-numeric input as 0.
            SQLtxt += " where  tb1.NENDO" & " between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " _
                      & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "   and  " _
                      & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " and  " _
                      & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and  " _
                      & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                      & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')   and  " _
                      & " tb1.DIV=00 "
        End If

        DJOY060011 = False
        ' Any failure here, in the query or in any field conversion, goes to the Catch. Rows
        ' already written to JISYFDW and the current OUTCNT stay as they were when the exception
        ' is raised.
        Try
            'SQLコマンド実行
            Reader = dbj.ExecuteSql2(SQLtxt)
            ' With no rows, the loop is skipped, OUTCNT stays -1, and the array keeps the single
            ' empty column from the reset above.
            If Reader.HasRows Then
                While Reader.Read
                    Dim chkNendo As Date = CDate(Reader("tb1_NENDO"))
                    OUTCNT += 1
                    ' Grows the row dimension by one for each record. ReDim Preserve allocates a
                    ' new array and copies the old contents, so each row copies all earlier rows.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Slot 0 holds the two-digit year of NENDO. For example, a NENDO of 2023-04-01
                    ' gives "23".
                    JISYFDW(00, OUTCNT) = Date.Parse(Reader("tb1_NENDO")).ToString("yy")   '開始年度
                    ' The prefecture number is padded to two digits, so 1 becomes "01" and 13
                    ' stays "13".
                    JISYFDW(01, OUTCNT) = Val(Reader("tb1_TCD")).ToString("00")      '都道府県番号
                    ' The insurer number is padded to three digits, so 5 becomes "005".
                    JISYFDW(02, OUTCNT) = Val(Reader("tb1_HCD")).ToString("000")      '保険者番号
                    ' The data category in slot 3 is the constant "01" for every row.
                    JISYFDW(03, OUTCNT) = "01"                         '検診データ区分
                    ' The creation date comes from the clock at run time, so two runs on different
                    ' days give different slot-4 values for the same data.
                    JISYFDW(04, OUTCNT) = Date.Today().ToString("yyMMdd")   '作成年月日
                    ' Looks up the insurer's DIV in 保険者マスタ by this row's HCD and TCD, then
                    ' reformats its numeric part with no padding. A value of 3 gives "3", and 12
                    ' would give two characters.
                    JISYFDW(05, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Reader("tb1_HCD") & " and TCD=" & Reader("tb1_TCD"))).ToString("0")  '集約プロトコル分類
                    ' Slot 6 is filled with 84 spaces.
                    JISYFDW(06, OUTCNT) = New String(" ", 84)                  'ダミデータ

                    ' The signed-amount pattern used from here on writes a sign character followed
                    ' by the absolute value padded to 12 digits. For example, 1234 becomes
                    ' "0000000001234", -56 becomes "-000000000056", and 0 becomes "0000000000000".
                    ' A magnitude of 10^12 or more prints extra digits and makes the field wider
                    ' than 13. These numeric columns have no DBNull check, unlike the date slots.
                    JISYFDW(77, OUTCNT) = If(Reader("tb1_J0011") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J0011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J0011"))).ToString("000000000000"))      '被扶養者　加入者数
                    ' Slots are assigned out of numeric order, and the layout follows the index,
                    ' not the order of the statements. A NULL date becomes "000000" instead of
                    ' calling GetWareki2.
                    JISYFDW(27, OUTCNT) = If(IsDBNull(Reader("tb1_J0012")) = False, GetWareki2(Reader("tb1_J0012"), "JJMMdd"), "000000")            '加入者数　基準日
                    JISYFDW(78, OUTCNT) = If(Reader("tb1_J0015") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J0015"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J0015"))).ToString("000000000000"))      '後期計　加入者数
                    ' Slot 28 is read from the same J0012 column as slot 27, so both slots hold
                    ' the same formatted date.
                    JISYFDW(28, OUTCNT) = If(IsDBNull(Reader("tb1_J0012")) = False, GetWareki2(Reader("tb1_J0012"), "JJMMdd"), "000000")            '加入者数　基準日
                    JISYFDW(29, OUTCNT) = If(IsDBNull(Reader("tb1_J0019")) = False, GetWareki2(Reader("tb1_J0019"), "JJMMdd"), "000000")            '老人保健拠出金　実施月
                    JISYFDW(79, OUTCNT) = If(Reader("tb1_J0022") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J0022"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J0022"))).ToString("000000000000"))      '　　　対象者　加入者数
                    ' Slot 30 is read from the same J0019 column as slot 29, so both slots hold
                    ' the same date.
                    JISYFDW(30, OUTCNT) = If(IsDBNull(Reader("tb1_J0019")) = False, GetWareki2(Reader("tb1_J0019"), "JJMMdd"), "000000")            '　　　対象者　実施月
                    JISYFDW(80, OUTCNT) = If(Reader("tb1_J1021") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J1021"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J1021"))).ToString("000000000000"))      '介護納付金　課税標準額
                    JISYFDW(81, OUTCNT) = If(Reader("tb1_J1031") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J1031"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J1031"))).ToString("000000000000"))      '　　　加入者数
                    ' This text-field pattern, used once per group, pads the value with spaces to
                    ' 10, counting its length with LenB. For example, if LenB returns 6, four
                    ' spaces are appended. A value whose LenB is 10 or more is stored unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(CStr(Reader("tb1_J100101"))) < 10, Reader("tb1_J100101") & New String(" ", 10 - LenB(CStr(Reader("tb1_J100101")))), Reader("tb1_J100101"))    '高額医療交付金収入　交付金交付月
                    ' In each group, the six amounts fill six consecutive slots. Group nn starts
                    ' at 82 + 6 × (nn - 1), so group 01 uses 82–87 and group 09 uses 130–135. The
                    ' month text of group nn goes to slot 46 + nn, which covers 47–55.
                    JISYFDW(82, OUTCNT) = If(Reader("tb1_J104101") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104101"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104101"))).ToString("000000000000"))      '　　　　　　交付金額
                    JISYFDW(83, OUTCNT) = If(Reader("tb1_J104201") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104201"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104201"))).ToString("000000000000"))      '特定費用額交付金　交付金額
                    ' Unlike the other amounts, this one is multiplied by 100000 before
                    ' formatting, and it always gets a "0" prefix with no sign branch. A value of
                    ' 0.00123 becomes 123 and is written as "0000000000123". A negative value is
                    ' written as its magnitude.
                    JISYFDW(84, OUTCNT) = "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104401") * 100000)).ToString("000000000000").ToString             '高額医療費拠出金　　　　　　自己負担額
                    JISYFDW(85, OUTCNT) = If(Reader("tb1_J104501") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104501"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104501"))).ToString("000000000000"))      '　　　　　　加入者数
                    JISYFDW(86, OUTCNT) = If(Reader("tb1_J104701") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104701"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104701"))).ToString("000000000000"))      '　　　　　　低所得者　加入者数
                    JISYFDW(87, OUTCNT) = If(Reader("tb1_J104801") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104801"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104801"))).ToString("000000000000"))      '　　　　　　一般　　　加入者数
                    ' Group 02 repeats the pattern of group 01, with the month in slot 48 and the
                    ' amounts in slots 88–93.
                    JISYFDW(48, OUTCNT) = If(LenB(CStr(Reader("tb1_J100102"))) < 10, Reader("tb1_J100102") & New String(" ", 10 - LenB(CStr(Reader("tb1_J100102")))), Reader("tb1_J100102"))    '高額医療交付金収入　交付金交付月
                    JISYFDW(88, OUTCNT) = If(Reader("tb1_J104102") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104102"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104102"))).ToString("000000000000"))      '　　　　　　交付金額
                    JISYFDW(89, OUTCNT) = If(Reader("tb1_J104202") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104202"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104202"))).ToString("000000000000"))      '特定費用額交付金　交付金額
                    JISYFDW(90, OUTCNT) = "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104402") * 100000)).ToString("000000000000").ToString             '高額医療費拠出金　　　　　　自己負担額
                    JISYFDW(91, OUTCNT) = If(Reader("tb1_J104502") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104502"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104502"))).ToString("000000000000"))      '　　　　　　加入者数
                    JISYFDW(92, OUTCNT) = If(Reader("tb1_J104702") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104702"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104702"))).ToString("000000000000"))      '　　　　　　低所得者　加入者数
                    JISYFDW(93, OUTCNT) = If(Reader("tb1_J104802") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104802"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104802"))).ToString("000000000000"))      '　　　　　　一般　　　加入者数
                    JISYFDW(49, OUTCNT) = If(LenB(CStr(Reader("tb1_J100103"))) < 10, Reader("tb1_J100103") & New String(" ", 10 - LenB(CStr(Reader("tb1_J100103")))), Reader("tb1_J100103"))    '高額医療交付金収入　交付金交付月
                    JISYFDW(94, OUTCNT) = If(Reader("tb1_J104103") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104103"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104103"))).ToString("000000000000"))      '　　　　　　交付金額
                    JISYFDW(95, OUTCNT) = If(Reader("tb1_J104203") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104203"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104203"))).ToString("000000000000"))      '特定費用額交付金　交付金額
                    JISYFDW(96, OUTCNT) = "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104403") * 100000)).ToString("000000000000").ToString             '高額医療費拠出金　　　　　　自己負担額
                    JISYFDW(97, OUTCNT) = If(Reader("tb1_J104503") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104503"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104503"))).ToString("000000000000"))      '　　　　　　加入者数
                    JISYFDW(98, OUTCNT) = If(Reader("tb1_J104703") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104703"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104703"))).ToString("000000000000"))      '　　　　　　低所得者　加入者数
                    JISYFDW(99, OUTCNT) = If(Reader("tb1_J104803") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104803"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104803"))).ToString("000000000000"))      '　　　　　　一般　　　加入者数
                    JISYFDW(50, OUTCNT) = If(LenB(CStr(Reader("tb1_J100104"))) < 10, Reader("tb1_J100104") & New String(" ", 10 - LenB(CStr(Reader("tb1_J100104")))), Reader("tb1_J100104"))    '高額医療交付金収入　交付金交付月
                    JISYFDW(100, OUTCNT) = If(Reader("tb1_J104104") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104104"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104104"))).ToString("000000000000"))      '　　　　　　交付金額
                    JISYFDW(101, OUTCNT) = If(Reader("tb1_J104204") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104204"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104204"))).ToString("000000000000"))      '特定費用額交付金　交付金額
                    JISYFDW(102, OUTCNT) = "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104404") * 100000)).ToString("000000000000").ToString             '高額医療費拠出金　　　　　　自己負担額
                    JISYFDW(103, OUTCNT) = If(Reader("tb1_J104504") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104504"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104504"))).ToString("000000000000"))      '　　　　　　加入者数
                    JISYFDW(104, OUTCNT) = If(Reader("tb1_J104704") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104704"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104704"))).ToString("000000000000"))      '　　　　　　低所得者　加入者数
                    JISYFDW(105, OUTCNT) = If(Reader("tb1_J104804") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104804"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104804"))).ToString("000000000000"))      '　　　　　　一般　　　加入者数
                    JISYFDW(51, OUTCNT) = If(LenB(CStr(Reader("tb1_J100105"))) < 10, Reader("tb1_J100105") & New String(" ", 10 - LenB(CStr(Reader("tb1_J100105")))), Reader("tb1_J100105"))    '高額医療交付金収入　交付金交付月
                    JISYFDW(106, OUTCNT) = If(Reader("tb1_J104105") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104105"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104105"))).ToString("000000000000"))      '　　　　　　交付金額
                    JISYFDW(107, OUTCNT) = If(Reader("tb1_J104205") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104205"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104205"))).ToString("000000000000"))      '特定費用額交付金　交付金額
                    JISYFDW(108, OUTCNT) = "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104405") * 100000)).ToString("000000000000").ToString             '高額医療費拠出金　　　　　　自己負担額
                    JISYFDW(109, OUTCNT) = If(Reader("tb1_J104505") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104505"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104505"))).ToString("000000000000"))      '　　　　　　加入者数
                    JISYFDW(110, OUTCNT) = If(Reader("tb1_J104705") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104705"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104705"))).ToString("000000000000"))      '　　　　　　低所得者　加入者数
                    JISYFDW(111, OUTCNT) = If(Reader("tb1_J104805") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104805"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104805"))).ToString("000000000000"))      '　　　　　　一般　　　加入者数
                    JISYFDW(52, OUTCNT) = If(LenB(CStr(Reader("tb1_J100106"))) < 10, Reader("tb1_J100106") & New String(" ", 10 - LenB(CStr(Reader("tb1_J100106")))), Reader("tb1_J100106"))    '高額医療交付金収入　交付金交付月
                    JISYFDW(112, OUTCNT) = If(Reader("tb1_J104106") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104106"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104106"))).ToString("000000000000"))      '　　　　　　交付金額
                    JISYFDW(113, OUTCNT) = If(Reader("tb1_J104206") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104206"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104206"))).ToString("000000000000"))      '特定費用額交付金　交付金額
                    JISYFDW(114, OUTCNT) = "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104406") * 100000)).ToString("000000000000").ToString             '高額医療費拠出金　　　　　　自己負担額
                    JISYFDW(115, OUTCNT) = If(Reader("tb1_J104506") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104506"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104506"))).ToString("000000000000"))      '　　　　　　加入者数
                    JISYFDW(116, OUTCNT) = If(Reader("tb1_J104706") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104706"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104706"))).ToString("000000000000"))      '　　　　　　低所得者　加入者数
                    JISYFDW(117, OUTCNT) = If(Reader("tb1_J104806") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104806"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104806"))).ToString("000000000000"))      '　　　　　　一般　　　加入者数
                    JISYFDW(53, OUTCNT) = If(LenB(CStr(Reader("tb1_J100107"))) < 10, Reader("tb1_J100107") & New String(" ", 10 - LenB(CStr(Reader("tb1_J100107")))), Reader("tb1_J100107"))    '高額医療交付金収入　交付金交付月
                    JISYFDW(118, OUTCNT) = If(Reader("tb1_J104107") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104107"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104107"))).ToString("000000000000"))      '　　　　　　交付金額
                    JISYFDW(119, OUTCNT) = If(Reader("tb1_J104207") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104207"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104207"))).ToString("000000000000"))      '特定費用額交付金　交付金額
                    JISYFDW(120, OUTCNT) = "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104407") * 100000)).ToString("000000000000").ToString             '高額医療費拠出金　　　　　　自己負担額
                    JISYFDW(121, OUTCNT) = If(Reader("tb1_J104507") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104507"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104507"))).ToString("000000000000"))      '　　　　　　加入者数
                    JISYFDW(122, OUTCNT) = If(Reader("tb1_J104707") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104707"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104707"))).ToString("000000000000"))      '　　　　　　低所得者　加入者数
                    JISYFDW(123, OUTCNT) = If(Reader("tb1_J104807") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104807"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104807"))).ToString("000000000000"))      '　　　　　　一般　　　加入者数
                    JISYFDW(54, OUTCNT) = If(LenB(CStr(Reader("tb1_J100108"))) < 10, Reader("tb1_J100108") & New String(" ", 10 - LenB(CStr(Reader("tb1_J100108")))), Reader("tb1_J100108"))    '高額医療交付金収入　交付金交付月
                    JISYFDW(124, OUTCNT) = If(Reader("tb1_J104108") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104108"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104108"))).ToString("000000000000"))      '　　　　　　交付金額
                    JISYFDW(125, OUTCNT) = If(Reader("tb1_J104208") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104208"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104208"))).ToString("000000000000"))      '特定費用額交付金　交付金額
                    JISYFDW(126, OUTCNT) = "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104408") * 100000)).ToString("000000000000").ToString             '高額医療費拠出金　　　　　　自己負担額
                    JISYFDW(127, OUTCNT) = If(Reader("tb1_J104508") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104508"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104508"))).ToString("000000000000"))      '　　　　　　加入者数
                    JISYFDW(128, OUTCNT) = If(Reader("tb1_J104708") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104708"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104708"))).ToString("000000000000"))      '　　　　　　低所得者　加入者数
                    JISYFDW(129, OUTCNT) = If(Reader("tb1_J104808") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104808"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104808"))).ToString("000000000000"))      '　　　　　　一般　　　加入者数
                    ' The last group, 09, puts its month in slot 55 and its amounts in slots
                    ' 130–135. Slots 7–26, 31–46, 56–76 and 136–200 are never assigned in this
                    ' loop.
                    JISYFDW(55, OUTCNT) = If(LenB(CStr(Reader("tb1_J100109"))) < 10, Reader("tb1_J100109") & New String(" ", 10 - LenB(CStr(Reader("tb1_J100109")))), Reader("tb1_J100109"))    '高額医療交付金収入　交付金交付月
                    JISYFDW(130, OUTCNT) = If(Reader("tb1_J104109") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104109"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104109"))).ToString("000000000000"))      '　　　　　　交付金額
                    JISYFDW(131, OUTCNT) = If(Reader("tb1_J104209") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104209"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104209"))).ToString("000000000000"))      '特定費用額交付金　交付金額
                    JISYFDW(132, OUTCNT) = "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104409") * 100000)).ToString("000000000000").ToString             '高額医療費拠出金　　　　　　自己負担額
                    JISYFDW(133, OUTCNT) = If(Reader("tb1_J104509") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104509"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104509"))).ToString("000000000000"))      '　　　　　　加入者数
                    JISYFDW(134, OUTCNT) = If(Reader("tb1_J104709") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104709"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104709"))).ToString("000000000000"))      '　　　　　　低所得者　加入者数
                    ' After this statement, the row is complete, and the next Read either fills
                    ' column OUTCNT + 1 or ends the loop.
                    JISYFDW(135, OUTCNT) = If(Reader("tb1_J104809") >= 0, "0" + Math.Abs(Decimal.Parse(Reader("tb1_J104809"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Reader("tb1_J104809"))).ToString("000000000000"))      '　　　　　　一般　　　加入者数

                End While
            End If
        Catch ex As Exception
            ' The original message is prefixed with the method name, and the original exception is
            ' kept as InnerException so its stack trace survives.
            Throw New Exception("DJOY060011 " & ex.Message, ex)
        Finally
            ' Disposes the reader on both the success path and the failure path. The Nothing check
            ' covers the case where ExecuteSql2 threw before returning a reader.
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try

        ' The Catch always rethrows, so execution reaches this point only when every row
        ' converted. The function therefore either returns True or raises an exception, and never
        ' hands the caller False.
        DJOY060011 = True


    End Function
End Class
