' Turns the rows of JISY07022 that match a year range and a prefecture, and optionally one
' insurer, into fixed-width text records with one record per row. Each record is appended to the
' class-level string array JISYFDW, and the shared counter OUTCNT is advanced. DJOY060214 builds
' the SQL text, runs it through dbj.ExecuteSql2 and reads each row. It writes every value into a
' fixed slot as zero-padded digits with a sign character, or as space-padded text. Records already
' in JISYFDW stay in place, and new ones are added after the current OUTCNT.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms

Partial Public Class FPDCLASSjH30

    '帳票情報


    Public Function DJOY060214(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reader for the query result. It is disposed in Finally, so it is released whether the
        ' loop completes or throws.
        Dim JDB As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        ' Column aliases carry the tb1_ prefix, and the loop below reads values only through these
        ' alias names.
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J4021 As tb1_J4021"
        SQL = SQL & ", tb1.J4031 As tb1_J4031"
        SQL = SQL & ", tb1.J400101 As tb1_J400101"
        SQL = SQL & ", tb1.J404101 As tb1_J404101"
        SQL = SQL & ", tb1.J404401 As tb1_J404401"
        SQL = SQL & ", tb1.J404501 As tb1_J404501"
        SQL = SQL & ", tb1.J400102 As tb1_J400102"
        SQL = SQL & ", tb1.J404102 As tb1_J404102"
        SQL = SQL & ", tb1.J404402 As tb1_J404402"
        SQL = SQL & ", tb1.J404502 As tb1_J404502"
        SQL = SQL & ", tb1.J400103 As tb1_J400103"
        SQL = SQL & ", tb1.J404103 As tb1_J404103"
        SQL = SQL & ", tb1.J404403 As tb1_J404403"
        SQL = SQL & ", tb1.J404503 As tb1_J404503"
        SQL = SQL & ", tb1.J400104 As tb1_J400104"
        SQL = SQL & ", tb1.J404104 As tb1_J404104"
        SQL = SQL & ", tb1.J404404 As tb1_J404404"
        SQL = SQL & ", tb1.J404504 As tb1_J404504"
        SQL = SQL & ", tb1.J400105 As tb1_J400105"
        SQL = SQL & ", tb1.J404105 As tb1_J404105"
        SQL = SQL & ", tb1.J404405 As tb1_J404405"
        SQL = SQL & ", tb1.J404505 As tb1_J404505"
        SQL = SQL & ", tb1.J400106 As tb1_J400106"
        SQL = SQL & ", tb1.J404106 As tb1_J404106"
        SQL = SQL & ", tb1.J404406 As tb1_J404406"
        SQL = SQL & ", tb1.J404506 As tb1_J404506"
        SQL = SQL & ", tb1.J400107 As tb1_J400107"
        SQL = SQL & ", tb1.J404107 As tb1_J404107"
        SQL = SQL & ", tb1.J404407 As tb1_J404407"
        SQL = SQL & ", tb1.J404507 As tb1_J404507"
        SQL = SQL & ", tb1.J4191 As tb1_J4191"
        SQL = SQL & ", tb1.J4201 As tb1_J4201"
        SQL = SQL & ", tb1.J4205 As tb1_J4205"
        SQL = SQL & ", tb1.J4211 As tb1_J4211"
        SQL = SQL & ", tb1.J4215 As tb1_J4215"
        SQL = SQL & ", tb1.J5191 As tb1_J5191"
        SQL = SQL & ", tb1.J5211 As tb1_J5211"
        SQL = SQL & ", tb1.J5215 As tb1_J5215"
        SQL = SQL & " from JISY07022 As tb1 "

        ' An empty insurer number selects every insurer in the prefecture. The year bounds are
        ' quoted with single quotes doubled, and TCD passes through Val, so it enters the SQL as a
        ' bare number (for example "13" becomes 13, and non-numeric text becomes 0). Rows are kept
        ' only if the insurer exists in 保険者マスタ, its 報告マスタ J_FPD flag is 1, its HCD is not 901 to
        ' 914, and DIV is 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                      & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                      & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                      & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                      & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                      & "   and   tb1.DIV=00"
        Else
            ' Same filter as above, with HCD additionally fixed to Val of the given insurer
            ' number.
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                      & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                      & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                      & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                      & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                      & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                      & "   and   tb1.DIV=00 "
        End If
        ' Only exceptions stop the True assignment at the end, and they are rethrown. So a normal
        ' return is True, even when no row matches.
        DJOY060214 = False
        Try
            JDB = dbj.ExecuteSql2(SQL)
            If JDB.HasRows Then
                Dim 医療期間 As Date
                Do While JDB.Read
                    医療期間 = JDB("tb1_NENDO")

                    ' OUTCNT is incremented before use, so each new record goes one position past
                    ' the last one written. Starting from 0, the first record lands at index 1.
                    OUTCNT = OUTCNT + 1
                    ' Preserve can only grow the last dimension. The slot dimension stays fixed at
                    ' 0–200, and the record dimension grows by one per row while keeping earlier
                    ' records.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Slots 0–6 form the record header. Slot 0 is the two-digit year of the NENDO
                    ' date (a 2021 date gives "21"). Slot 1 is the two-digit prefecture number,
                    ' slot 2 is the three-digit insurer number, and slot 3 is the fixed report
                    ' kind "04".
                    JISYFDW(0, OUTCNT) = Date.Parse(JDB("tb1_NENDO")).ToString("yy")      '調定年度　　英数
                    JISYFDW(1, OUTCNT) = Val(JDB("tb1_TCD")).ToString("00")          '都道府県番号　英数
                    JISYFDW(2, OUTCNT) = Val(JDB("tb1_HCD")).ToString("000")         '保険者番号
                    JISYFDW(3, OUTCNT) = "04"                                        '報告書種
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")               '作成年月日
                    ' The insurer's DIV value is looked up through Refer2 using this row's HCD and
                    ' TCD, then written as one digit. A non-numeric lookup result becomes "0"
                    ' through Val.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & JDB("tb1_HCD") & " and TCD=" & JDB("tb1_TCD"))).ToString("0")  '国保区分
                    ' Slot 6 is 84 spaces of padding.
                    JISYFDW(6, OUTCNT) = Space(84)

                    '(4)保険者別　一般診療科
                    'Ⅰ一般診療科
                    JISYFDW(77, OUTCNT) = If(JDB("tb1_J4021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J4021"))).ToString("000000000000")
                    ' Amount fields take 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value padded to 12 digits. For example, -345
                    ' becomes "-000000000345" and 1234 becomes "0000000001234".
                    JISYFDW(78, OUTCNT) = If(JDB("tb1_J4031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J4031"))).ToString("000000000000")
                    '①内科
                    JISYFDW(47, OUTCNT) = If(LenB(JDB("tb1_J400101")) < 10, JDB("tb1_J400101") & Space(10 - LenB(JDB("tb1_J400101"))), JDB("tb1_J400101")) '箇所数（件数）
                    ' Slots 47–53 hold the count for each department. Values shorter than 10 bytes
                    ' by LenB are right-padded with spaces to 10. Longer values are stored
                    ' unchanged, without truncation. Each department then fills three consecutive
                    ' amount slots, starting at 79 and ending at 99.
                    JISYFDW(79, OUTCNT) = If(JDB("tb1_J404101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404101"))).ToString("000000000000")
                    ' The J4044xx value is scaled by 100000 and stored as its absolute value with
                    ' a constant "0" prefix, so no minus sign is ever written here. For example,
                    ' 0.12345 becomes 12345 and is stored as "0000000012345".
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(JDB("tb1_J404401") * 100000)).ToString("000000000000").ToString
                    JISYFDW(81, OUTCNT) = If(JDB("tb1_J404501") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404501"))).ToString("000000000000")
                    '②外科
                    JISYFDW(48, OUTCNT) = If(LenB(JDB("tb1_J400102")) < 10, JDB("tb1_J400102") & Space(10 - LenB(JDB("tb1_J400102"))), JDB("tb1_J400102")) '箇所数（件数）
                    JISYFDW(82, OUTCNT) = If(JDB("tb1_J404102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404102"))).ToString("000000000000")
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(JDB("tb1_J404402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(84, OUTCNT) = If(JDB("tb1_J404502") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404502"))).ToString("000000000000")
                    '③整形外科
                    JISYFDW(49, OUTCNT) = If(LenB(JDB("tb1_J400103")) < 10, JDB("tb1_J400103") & Space(10 - LenB(JDB("tb1_J400103"))), JDB("tb1_J400103")) '箇所数（件数）
                    JISYFDW(85, OUTCNT) = If(JDB("tb1_J404103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404103"))).ToString("000000000000")
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(JDB("tb1_J404403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(87, OUTCNT) = If(JDB("tb1_J404503") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404503"))).ToString("000000000000")
                    '④リハビリテーション科
                    JISYFDW(50, OUTCNT) = If(LenB(JDB("tb1_J400104")) < 10, JDB("tb1_J400104") & Space(10 - LenB(JDB("tb1_J400104"))), JDB("tb1_J400104")) '箇所数（件数）
                    JISYFDW(88, OUTCNT) = If(JDB("tb1_J404104") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404104"))).ToString("000000000000")
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(JDB("tb1_J404404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(90, OUTCNT) = If(JDB("tb1_J404504") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404504"))).ToString("000000000000")
                    '⑤その他
                    JISYFDW(51, OUTCNT) = If(LenB(JDB("tb1_J400105")) < 10, JDB("tb1_J400105") & Space(10 - LenB(JDB("tb1_J400105"))), JDB("tb1_J400105")) '箇所数（件数）
                    JISYFDW(91, OUTCNT) = If(JDB("tb1_J404105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404105"))).ToString("000000000000")
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(JDB("tb1_J404405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(93, OUTCNT) = If(JDB("tb1_J404505") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404505"))).ToString("000000000000")
                    'Ⅱ歯科・矯正歯科
                    '⑥歯科
                    JISYFDW(52, OUTCNT) = If(LenB(JDB("tb1_J400106")) < 10, JDB("tb1_J400106") & Space(10 - LenB(JDB("tb1_J400106"))), JDB("tb1_J400106")) '箇所数（件数）
                    ' The dental departments (⑥ and ⑦) use the same three-slot layout as the
                    ' general departments, in slots 94–99.
                    JISYFDW(94, OUTCNT) = If(JDB("tb1_J404106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404106"))).ToString("000000000000")
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(JDB("tb1_J404406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(96, OUTCNT) = If(JDB("tb1_J404506") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404506"))).ToString("000000000000")
                    '⑦小児歯科
                    JISYFDW(53, OUTCNT) = If(LenB(JDB("tb1_J400107")) < 10, JDB("tb1_J400107") & Space(10 - LenB(JDB("tb1_J400107"))), JDB("tb1_J400107")) '箇所数（件数）
                    JISYFDW(97, OUTCNT) = If(JDB("tb1_J404107") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404107"))).ToString("000000000000")
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(JDB("tb1_J404407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(99, OUTCNT) = If(JDB("tb1_J404507") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J404507"))).ToString("000000000000")
                    'Ⅲ調剤
                    JISYFDW(100, OUTCNT) = If(JDB("tb1_J4191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J4191"))).ToString("000000000000")
                    ' Dispensing figures fill slots 100–104 with the signed 13-character amount
                    ' format and have no count slot.
                    JISYFDW(101, OUTCNT) = If(JDB("tb1_J4201") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J4201"))).ToString("000000000000")
                    JISYFDW(102, OUTCNT) = If(JDB("tb1_J4205") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J4205"))).ToString("000000000000")
                    JISYFDW(103, OUTCNT) = If(JDB("tb1_J4211") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J4211"))).ToString("000000000000")
                    JISYFDW(104, OUTCNT) = If(JDB("tb1_J4215") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J4215"))).ToString("000000000000")
                    'Ⅳ訪問看護ステーション
                    JISYFDW(105, OUTCNT) = If(JDB("tb1_J5191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J5191"))).ToString("000000000000")
                    ' Visiting nursing station figures fill slots 105–107 in the same signed
                    ' format. Slot 107 is the highest slot this method writes.
                    JISYFDW(106, OUTCNT) = If(JDB("tb1_J5211") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J5211"))).ToString("000000000000")
                    JISYFDW(107, OUTCNT) = If(JDB("tb1_J5215") >= 0, "0", "-") & Math.Abs(Decimal.Parse(JDB("tb1_J5215"))).ToString("000000000000")
                Loop
            End If
        Catch ex As Exception
            ' Any failure, including a non-numeric column value in Decimal.Parse, is rethrown with
            ' the method name prefixed and the original exception kept as InnerException. Records
            ' appended before the failure remain in JISYFDW, and OUTCNT stays advanced.
            Throw New Exception("DJOY060214 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. The reader can be Nothing when ExecuteSql2 threw
            ' before returning one.
            If JDB IsNot Nothing Then JDB.Dispose()
        End Try
        ' Reached only when no exception escaped, so True here means the query ran and every row
        ' was converted.
        DJOY060214 = True

    End Function
End Class
