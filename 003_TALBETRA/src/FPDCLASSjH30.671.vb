' Builds one set of output fields for each matching row. A main query selects DIV 17 rows of
' JISY08KF741 for a year range, a prefecture code, a KBN value and, optionally, one insurer. It
' keeps only insurers listed in 保険者マスタ whose 報告マスタ J_FPD is 1 and whose code is not 901–914. For
' each of those rows, two follow-up queries fetch the DIV 18 row of JISY08KF741 and the row of
' JISY08KF742 with the same NENDO, TCD, HCD and KBN. The values from all three rows are formatted
' into a new column of the class-level array JISYFDW, and the class-level counter OUTCNT is
' advanced first, so repeated calls append records rather than overwrite them. ToNumericLiteral12
' checks that the prefecture and insurer numbers contain only digits before they are written
' unquoted into the SQL text.
Option Explicit On


Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one JISYFDW column per main-query row and returns True whenever it finishes; any
    ''' database or formatting failure is thrown, so callers never see False. If no row matches,
    ''' nothing is appended and the result is still True.
    ''' </summary>
    Public Function DJOY070411F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim ret As Boolean
        Dim WwReader1 As OdbcDataReader = Nothing
        Dim WwReader2 As OdbcDataReader = Nothing
        Dim WW_SQL1 As String
        Dim WW_SQL2 As String

        WW_SQL1 = ""
        WW_SQL2 = ""

        WW_SQL1 = "Select "


        WW_SQL1 = WW_SQL1 & " tb1.NENDO As tb1_NENDO"
        WW_SQL1 = WW_SQL1 & ", tb1.TCD As tb1_TCD"
        WW_SQL1 = WW_SQL1 & ", tb1.HCD As tb1_HCD"
        WW_SQL1 = WW_SQL1 & ", tb1.J0001 As tb1_J0001"
        WW_SQL1 = WW_SQL1 & ", tb1.J0011 As tb1_J0011"
        WW_SQL1 = WW_SQL1 & ", tb1.J0012 As tb1_J0012"
        WW_SQL1 = WW_SQL1 & ", tb1.J0013 As tb1_J0013"
        WW_SQL1 = WW_SQL1 & ", tb1.J0014 As tb1_J0014"
        WW_SQL1 = WW_SQL1 & ", tb1.J0015 As tb1_J0015"
        WW_SQL1 = WW_SQL1 & ", tb1.J0016 As tb1_J0016"
        WW_SQL1 = WW_SQL1 & ", tb1.J0017 As tb1_J0017"
        WW_SQL1 = WW_SQL1 & ", tb1.J0018 As tb1_J0018"
        WW_SQL1 = WW_SQL1 & ", tb1.J0019 As tb1_J0019"
        WW_SQL1 = WW_SQL1 & ", tb1.NENDO  As tb1_NENDO "
        WW_SQL1 = WW_SQL1 & ", tb1.TCD  As tb1_TCD "
        WW_SQL1 = WW_SQL1 & ", tb1.HCD  As tb1_HCD "
        WW_SQL1 = WW_SQL1 & ", tb1.KBN  As tb1_KBN "
        WW_SQL1 = WW_SQL1 & ", tb1.KBN As tb1_KBN"

        WW_SQL1 = WW_SQL1 & " from JISY08KF741 As tb1 "
        ' When no insurer number is given, the HCD condition is left out, so every qualifying
        ' insurer of the prefecture is selected; otherwise only that one insurer is selected.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            WW_SQL1 = WW_SQL1 & " where "
            ' The year bounds are quoted strings with each single quote doubled, and BETWEEN
            ' includes both bounds.
            WW_SQL1 = WW_SQL1 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and "
            ' ToNumericLiteral12 runs while the SQL is being built, before the Try block, so a
            ' non-digit prefecture or insurer number reaches the caller as a plain
            ' ArgumentException without the method-name prefix added further down.
            WW_SQL1 = WW_SQL1 & "  tb1.TCD=" & ToNumericLiteral12(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and "
            WW_SQL1 = WW_SQL1 & " " & " tb1.DIV=17" & " and "
            ' EXISTS drops any row whose insurer is missing from 保険者マスタ under the same prefecture.
            ' If the 報告マスタ subquery finds no row, its result is NULL, the =1 test is not true, and
            ' the row is dropped as well.
            WW_SQL1 = WW_SQL1 & " " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and "
            WW_SQL1 = WW_SQL1 & " " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and " & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            WW_SQL1 = WW_SQL1 & " where "
            WW_SQL1 = WW_SQL1 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and "
            WW_SQL1 = WW_SQL1 & "  tb1.TCD=" & ToNumericLiteral12(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & "  and "
            ' Same conditions as the branch above plus HCD; the insurer number is validated the
            ' same way as the prefecture code.
            WW_SQL1 = WW_SQL1 & "  tb1.HCD=" & ToNumericLiteral12(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & "  and "
            WW_SQL1 = WW_SQL1 & " " & " tb1.DIV=17" & " and "
            WW_SQL1 = WW_SQL1 & " " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and "
            WW_SQL1 = WW_SQL1 & " " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and " & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        End If

        ret = False
        Try

            'SQL文のコマンド
            WwReader1 = dbj.ExecuteSql2(WW_SQL1)

            ' With no rows the loop is skipped, JISYFDW and OUTCNT stay unchanged, and the method
            ' still returns True.
            If WwReader1.HasRows = True Then


                ' NENDO is read as a Date, so the follow-up queries can rebuild it in one fixed
                ' text layout.
                Dim WW_NENDO As Date
                While WwReader1.Read = True

                    '被保険者情報
                    WW_NENDO = WwReader1("tb1_NENDO")
                    WW_SQL2 = ""
                    WW_SQL2 = WW_SQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    WW_SQL2 = WW_SQL2 & " FROM JISY08KF741 As t1"
                    ' TCD and HCD are copied unquoted from the current main row, and KBN is quoted
                    ' with its single quotes doubled. NENDO is written as yyyy/MM/dd; in a .NET
                    ' custom format the "/" becomes the current culture's date separator, so the
                    ' literal depends on that culture.
                    WW_SQL2 = WW_SQL2 & " WHERE " & " t1.NENDO='" & WW_NENDO.ToString("yyyy/MM/dd") & "'" & " AND" & " t1.TCD=" & WwReader1("tb1_TCD") & " AND" & " t1.HCD=" & WwReader1("tb1_HCD") & " AND" & " t1.KBN   = '" & Replace(WwReader1("tb1_KBN").ToString(), "'", "''") & "'"
                    ' Fetches the DIV 18 companion of the current DIV 17 row; its values fill
                    ' record 3 and record 4 below.
                    WW_SQL2 = WW_SQL2 & " AND t1.DIV=1+17"


                    ' The reader from the previous step or iteration is disposed before it is
                    ' replaced, so at most one follow-up reader is open alongside WwReader1.
                    If WwReader2 IsNot Nothing Then WwReader2.Dispose()
                    WwReader2 = dbj.ExecuteSql2(WW_SQL2)
                    ' Slots 0–9 hold J0001 and J0011–J0019 in that order.
                    Dim J1(10) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        J1(k) = "0"
                    Next
                    If WwReader2.HasRows = True Then
                        ' Only the first matching row is read; any further rows are ignored.
                        WwReader2.Read()
                        If Not IsDBNull(WwReader2("t1_J0001")) Then J1(0) = WwReader2("t1_J0001")
                        If Not IsDBNull(WwReader2("t1_J0011")) Then J1(1) = WwReader2("t1_J0011")
                        If Not IsDBNull(WwReader2("t1_J0012")) Then J1(2) = WwReader2("t1_J0012")
                        If Not IsDBNull(WwReader2("t1_J0013")) Then J1(3) = WwReader2("t1_J0013")
                        If Not IsDBNull(WwReader2("t1_J0014")) Then J1(4) = WwReader2("t1_J0014")
                        If Not IsDBNull(WwReader2("t1_J0015")) Then J1(5) = WwReader2("t1_J0015")
                        If Not IsDBNull(WwReader2("t1_J0016")) Then J1(6) = WwReader2("t1_J0016")
                        If Not IsDBNull(WwReader2("t1_J0017")) Then J1(7) = WwReader2("t1_J0017")
                        If Not IsDBNull(WwReader2("t1_J0018")) Then J1(8) = WwReader2("t1_J0018")
                        If Not IsDBNull(WwReader2("t1_J0019")) Then J1(9) = WwReader2("t1_J0019")

                    End If

                    WW_SQL2 = ""
                    ' This column list has no J2507, so J2(6) and J2(7) hold J2508 and J2509.
                    WW_SQL2 = WW_SQL2 & "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    WW_SQL2 = WW_SQL2 & " FROM JISY08KF742 As t1"
                    ' Same keys as the DIV 18 query, but without a DIV condition.
                    WW_SQL2 = WW_SQL2 & " WHERE " & " t1.NENDO='" & WW_NENDO.ToString("yyyy/MM/dd") & "'" & " AND" & " t1.TCD=" & WwReader1("tb1_TCD") & " AND" & " t1.HCD=" & WwReader1("tb1_HCD") & " AND" & " t1.KBN   = '" & Replace(WwReader1("tb1_KBN").ToString(), "'", "''") & "'"

                    If WwReader2 IsNot Nothing Then WwReader2.Dispose()
                    WwReader2 = dbj.ExecuteSql2(WW_SQL2)
                    ' All eight used slots start as "0", so a missing row or a NULL column is
                    ' written as zero in record 5.
                    Dim J2(8) As String
                    For k As Integer = 0 To 7
                        J2(k) = "0"
                    Next
                    If WwReader2.HasRows = True Then
                        WwReader2.Read()
                        If Not IsDBNull(WwReader2("t1_J2501")) Then J2(0) = WwReader2("t1_J2501")
                        If Not IsDBNull(WwReader2("t1_J2502")) Then J2(1) = WwReader2("t1_J2502")
                        If Not IsDBNull(WwReader2("t1_J2503")) Then J2(2) = WwReader2("t1_J2503")
                        If Not IsDBNull(WwReader2("t1_J2504")) Then J2(3) = WwReader2("t1_J2504")
                        If Not IsDBNull(WwReader2("t1_J2505")) Then J2(4) = WwReader2("t1_J2505")
                        If Not IsDBNull(WwReader2("t1_J2506")) Then J2(5) = WwReader2("t1_J2506")
                        If Not IsDBNull(WwReader2("t1_J2508")) Then J2(6) = WwReader2("t1_J2508")
                        If Not IsDBNull(WwReader2("t1_J2509")) Then J2(7) = WwReader2("t1_J2509")
                    End If

                    Dim i0001 As String = J1(0)
                    Dim i0011 As String = J1(1)
                    Dim i0012 As String = J1(2)
                    Dim i0013 As String = J1(3)
                    Dim i0014 As String = J1(4)
                    Dim i0015 As String = J1(5)
                    Dim i0016 As String = J1(6)
                    Dim i0017 As String = J1(7)
                    Dim i0018 As String = J1(8)
                    Dim i0019 As String = J1(9)

                    Dim i2501 As String = J2(0)
                    Dim i2502 As String = J2(1)
                    Dim i2503 As String = J2(2)
                    Dim i2504 As String = J2(3)
                    Dim i2505 As String = J2(4)
                    Dim i2506 As String = J2(5)
                    Dim i2508 As String = J2(6)
                    Dim i2509 As String = J2(7)

                    ' OUTCNT is advanced before the resize, so the new record goes into column
                    ' OUTCNT after the increment, and earlier columns from this or earlier calls
                    ' are kept.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only change the last dimension, so the first bound must
                    ' stay 200 wherever JISYFDW is resized. Slots this method does not set in the
                    ' new column are left unset.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The NENDO value is turned back into a date and cut to a two-digit year, so a
                    ' date in 2023 gives "23".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(WwReader1("tb1_NENDO")).ToString("yy")                         '01桁  年度
                    ' Val drops the text form and ToString pads the number, so a TCD of 7 gives
                    ' "07" and an HCD of 12 gives "012".
                    JISYFDW(1, OUTCNT) = Val(WwReader1("tb1_TCD")).ToString("00")                                           '02-03桁  都道府県コード
                    JISYFDW(2, OUTCNT) = Val(WwReader1("tb1_HCD")).ToString("000")                                          '04-06桁  保険者番号
                    JISYFDW(3, OUTCNT) = "04"                                                               '07-08桁  データ区分　04:後期高齢者被保険者
                    ' The run date is stamped as yyMMdd, so the same data gives different output
                    ' on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                              '09-14桁  作成年月日
                    ' The value Refer2 returns for this insurer and prefecture is passed through
                    ' Val, which gives 0 for non-numeric text, and is written as one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & WwReader1("tb1_HCD") & " and TCD=" & WwReader1("tb1_TCD"))).ToString("0")       '15桁  データ種別 1:事業内容等情報、2:現年度決算状況等情報、3:過年度決算状況等情報、4:一般事業824データ
                    JISYFDW(6, OUTCNT) = StrDup(84, " ")                                                                  '16-99桁  予備

                    '---  ﾚｺｰﾄ　番号 1
                    JISYFDW(47, OUTCNT) = If(LenB(WwReader1("tb1_J0001")) < 10, WwReader1("tb1_J0001") & StrDup(10 - LenB(WwReader1("tb1_J0001")), " "), WwReader1("tb1_J0001"))                        '100-109桁 リース契約番号

                    '------ ﾚｺｰﾄ　番号 2
                    JISYFDW(77, OUTCNT) = If(WwReader1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0011"))).ToString("000000000000"))                       '211-222桁  リース料
                    ' Each amount is one sign character ("0" for zero or positive, "-" for
                    ' negative) followed by the absolute value padded to 12 digits, 13 characters
                    ' in all. For example, 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234".
                    JISYFDW(78, OUTCNT) = If(WwReader1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0012"))).ToString("000000000000"))                       '223-234桁  負担金
                    JISYFDW(79, OUTCNT) = If(WwReader1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0013"))).ToString("000000000000"))                       '235-246桁  その他(人件費)
                    JISYFDW(80, OUTCNT) = If(WwReader1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0014"))).ToString("000000000000"))                       '247-258桁  その他(管理費)
                    JISYFDW(81, OUTCNT) = If(WwReader1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0015"))).ToString("000000000000"))                       '259-270桁  その他
                    JISYFDW(82, OUTCNT) = If(WwReader1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0016"))).ToString("000000000000"))                       '281-282桁  小計
                    ' The ratio is scaled by 100000 before formatting, so 12.5 becomes 1250000 and
                    ' is written as "0000001250000". Any fraction left after scaling is kept by
                    ' the Decimal and is not padded into the 12 digits.
                    JISYFDW(83, OUTCNT) = If(WwReader1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0017") * 100000)).ToString("000000000000"))                       '283-294桁  割合(%)
                    JISYFDW(84, OUTCNT) = If(WwReader1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0018"))).ToString("000000000000"))                       '295-306桁  リース期間
                    JISYFDW(85, OUTCNT) = If(WwReader1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WwReader1("tb1_J0019"))).ToString("000000000000"))                       '307-318桁  リース諸料

                    '------ ﾚｺｰﾄ　番号 3
                    JISYFDW(48, OUTCNT) = If(LenB(i0001) < 10, i0001 & StrDup(10 - LenB(i0001), " "), i0001)                        '110-119桁 リース契約番号
                    '------ ﾚｺｰﾄ　番号 4
                    JISYFDW(86, OUTCNT) = If(i0011 >= 0, "0" & Math.Abs(Decimal.Parse(i0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i0011)).ToString("000000000000"))                       '211-222桁  リース料
                    ' If the DIV=18 query found no row, these values stay "0" and are written as
                    ' zero.
                    JISYFDW(87, OUTCNT) = If(i0012 >= 0, "0" & Math.Abs(Decimal.Parse(i0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i0012)).ToString("000000000000"))                       '223-234桁  負担金
                    ' The string locals are compared with 0 as numbers, the same way as the reader
                    ' values in record 2, and use the same sign-plus-12-digit layout.
                    JISYFDW(88, OUTCNT) = If(i0013 >= 0, "0" & Math.Abs(Decimal.Parse(i0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i0013)).ToString("000000000000"))                       '235-246桁  その他(人件費)
                    JISYFDW(89, OUTCNT) = If(i0014 >= 0, "0" & Math.Abs(Decimal.Parse(i0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i0014)).ToString("000000000000"))                       '247-258桁  その他(管理費)
                    JISYFDW(90, OUTCNT) = If(i0015 >= 0, "0" & Math.Abs(Decimal.Parse(i0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i0015)).ToString("000000000000"))                       '259-270桁  その他
                    JISYFDW(91, OUTCNT) = If(i0016 >= 0, "0" & Math.Abs(Decimal.Parse(i0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i0016)).ToString("000000000000"))                       '281-282桁  小計
                    ' Scaled by 100000 exactly like the record 2 ratio.
                    JISYFDW(92, OUTCNT) = If(i0017 >= 0, "0" & Math.Abs(Decimal.Parse(i0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i0017 * 100000)).ToString("000000000000"))                       '283-294桁  割合(%)
                    JISYFDW(93, OUTCNT) = If(i0018 >= 0, "0" & Math.Abs(Decimal.Parse(i0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i0018)).ToString("000000000000"))                       '295-306桁  リース期間
                    JISYFDW(94, OUTCNT) = If(i0019 >= 0, "0" & Math.Abs(Decimal.Parse(i0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i0019)).ToString("000000000000"))                       '307-318桁  リース諸料
                    '------ ﾚｺｰﾄ　番号 5
                    JISYFDW(95, OUTCNT) = If(i2501 >= 0, "0" & Math.Abs(Decimal.Parse(i2501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i2501)).ToString("000000000000"))                       '211-222桁  リース料
                    ' Record 5 has no ratio field; its slots 95–102 follow the J2 order, with
                    ' J2508 and J2509 in slots 101 and 102.
                    JISYFDW(96, OUTCNT) = If(i2502 >= 0, "0" & Math.Abs(Decimal.Parse(i2502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i2502)).ToString("000000000000"))                       '223-234桁  負担金
                    JISYFDW(97, OUTCNT) = If(i2503 >= 0, "0" & Math.Abs(Decimal.Parse(i2503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i2503)).ToString("000000000000"))                       '235-246桁  その他(人件費)
                    JISYFDW(98, OUTCNT) = If(i2504 >= 0, "0" & Math.Abs(Decimal.Parse(i2504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i2504)).ToString("000000000000"))                       '247-258桁  その他(管理費)
                    JISYFDW(99, OUTCNT) = If(i2505 >= 0, "0" & Math.Abs(Decimal.Parse(i2505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i2505)).ToString("000000000000"))                       '259-270桁  その他
                    JISYFDW(100, OUTCNT) = If(i2506 >= 0, "0" & Math.Abs(Decimal.Parse(i2506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i2506)).ToString("000000000000"))                       '281-282桁  小計
                    JISYFDW(101, OUTCNT) = If(i2508 >= 0, "0" & Math.Abs(Decimal.Parse(i2508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i2508)).ToString("000000000000"))                       '295-306桁  リース期間
                    JISYFDW(102, OUTCNT) = If(i2509 >= 0, "0" & Math.Abs(Decimal.Parse(i2509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i2509)).ToString("000000000000"))                       '307-318桁  リース諸料

                End While
            End If

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException. Columns already appended before the failure stay in JISYFDW.
            Throw New Exception("DJOY070411F04 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure, so both readers are released even when a query or a
            ' format step throws.
            If WwReader2 IsNot Nothing Then WwReader2.Dispose()
            If WwReader1 Is Nothing = False Then
                WwReader1.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped the Try block.
        ret = True
        Return ret

    End Function

    ''' <summary>
    ''' Returns the trimmed text only if it is one or more ASCII digits; Nothing is treated as
    ''' empty. For example, " 13 " returns "13", while "", "1a" and "-5" throw ArgumentException.
    ''' The length is not checked, so leading zeros are kept, as in "007".
    ''' </summary>
    Private Shared Function ToNumericLiteral12(ByVal value As String) As String
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then Throw New ArgumentException("Numeric value expected.")
        For Each c As Char In s
            ' Every character is checked against the range "0"–"9", so signs, decimal points,
            ' spaces inside the number and full-width digits are all rejected.
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("Numeric value expected.")
        Next
        Return s
    End Function

End Class
