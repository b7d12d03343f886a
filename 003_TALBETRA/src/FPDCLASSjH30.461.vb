' Builds type 09 rows of a fixed-width output table from database figures. DJOY07013F09 selects
' base rows from JISY08F11C for a year range and a prefecture, optionally for one insurer. For
' each base row it fetches the matching supplementary amounts from JISY08F12C. Each result becomes
' a new record in the shared JISYFDW array, and OUTCNT, the record count, is advanced here, so
' repeated calls keep appending to the same table rather than replacing it. Amounts are written as
' a sign character followed by twelve zero-padded digits.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True after every selected row has been appended; any database or conversion failure
    ''' is rethrown as an exception rather than returned as False.
    ''' </summary>
    Public Function DJOY07013F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rs As OdbcDataReader = Nothing 'Recordset
        Dim rs1 As OdbcDataReader = Nothing 'Recordset

        Dim SQL As String = ""
        Dim SQL1 As String = ""

        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & " from JISY08F11C As tb1 "

        ' An empty insurer number selects every insurer of the prefecture, and any other value
        ' selects only that insurer. Both branches keep rows with DIV 45, insurers present in
        ' 保険者マスタ, J_FPD equal to 1 in 報告マスタ, and insurer codes outside 901 to 914. Quotes in the
        ' year strings are doubled, and the codes pass through Val, so a non-numeric code becomes
        ' 0; for example "13" gives 13 but "abc" gives 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where " _
                            & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'" _
                            & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" _
                            & "  and   tb1.DIV=45" _
                            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQL = SQL & " where " _
                        & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" _
                        & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "" _
                        & "   and   tb1.DIV=45" _
                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07013F09 = False

        Try
            rs = dbj.ExecuteSql2(SQL)

            If rs.HasRows Then
                While rs.Read
                    '年度
                    Dim g年度 As Date = rs("tb1_NENDO")

                    Dim 変動交付金 As String
                    Dim 修正額 As String
                    Dim 退職給与金 As String
                    Dim 特定健診等 As String
                    Dim 新型コロナ As String
                    Dim 特定保健指導 As String

                    SQL1 = ""
                    SQL1 = SQL1 & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502," _
                                & "t1.J3503 As t1_J3503,t1.J3504 As t1_J3504," _
                                & "t1.J3505 As t1_J3505," _
                                & "t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    SQL1 = SQL1 & " FROM JISY08F12C As t1"
                    ' The supplementary query matches the current base row on the same date,
                    ' formatted yyyy/MM/dd, and on the same prefecture and insurer codes.
                    SQL1 = SQL1 & " WHERE  t1.NENDO='" & g年度.ToString("yyyy/MM/dd") & "'" _
                                    & " AND t1.TCD=" & rs("tb1_TCD") _
                                    & " AND t1.HCD=" & rs("tb1_HCD")

                    ' Only the first matching row is read. With no row, every amount below
                    ' stays "0".
                    If rs1 IsNot Nothing Then rs1.Dispose()
                    ' Disposing the previous reader just above keeps only one supplementary reader
                    ' open at a time; the last one is closed in the Finally block.
                    rs1 = dbj.ExecuteSql2(SQL1)

                    ' Slots 0 to 6 are used and slot 7 is never filled. A NULL column leaves
                    ' its slot at "0".
                    Dim tmp(7) As String
                    For k As Integer = 0 To 6
                        tmp(k) = "0"
                    Next
                    If rs1.Read Then
                        '退職給与金分
                        If Not IsDBNull(rs1("t1_J3501")) Then
                            tmp(0) = rs1("t1_J3501")
                        End If
                        '新型コロナ分
                        If Not IsDBNull(rs1("t1_J3502")) Then
                            tmp(1) = rs1("t1_J3502")
                        End If
                        If Not IsDBNull(rs1("t1_J3503")) Then
                            tmp(2) = rs1("t1_J3503")
                        End If
                        If Not IsDBNull(rs1("t1_J3504")) Then
                            tmp(3) = rs1("t1_J3504")
                        End If
                        '特定健診等分
                        If Not IsDBNull(rs1("t1_J3505")) Then
                            tmp(4) = rs1("t1_J3505")
                        End If
                        '特定保健指導分
                        If Not IsDBNull(rs1("t1_J3508")) Then
                            tmp(5) = rs1("t1_J3508")
                        End If
                        'コロナ流行初期特例交付金分
                        If Not IsDBNull(rs1("t1_J3509")) Then
                            tmp(6) = rs1("t1_J3509")
                        End If
                    End If
                    退職給与金 = tmp(0)
                    新型コロナ = tmp(1)
                    変動交付金 = tmp(2)
                    修正額 = tmp(3)
                    特定健診等 = tmp(4)
                    特定保健指導 = tmp(5)
                    Dim コロナ流行初期特例交付金分 As String = tmp(6)

                    ' Each record gets the year as two digits (a NENDO of 2023/04/01 gives "23")
                    ' and the prefecture code as two digits (1 gives "01"). The insurer code takes
                    ' three digits (7 gives "007"), then come record name "09", today's date as
                    ' yyMMdd, and the DIV value Refer2 returns for this insurer. After 84 spaces,
                    ' the name is padded with spaces to 10 as counted by LenB, and amount fields
                    ' 77 to 91 follow.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so the second subscript
                    ' indexes records and the first (0 to 200) indexes fields. OUTCNT is
                    ' incremented before use, so with OUTCNT starting at 0 the first record lands
                    ' at index 1.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    'Output 西暦下2ケタ
                    JISYFDW(0, OUTCNT) = DateTime.Parse(rs!tb1_NENDO).ToString("yy")

                    'Output 都道府県番号
                    JISYFDW(1, OUTCNT) = Val(rs!tb1_TCD).ToString("00")

                    'Output 保険者番号
                    JISYFDW(2, OUTCNT) = Val(rs!tb1_HCD).ToString("000")

                    'レコード名
                    JISYFDW(3, OUTCNT) = "09"

                    'データ作成年月日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    '機種識別符号
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs!tb1_HCD & " and TCD=" & rs!tb1_TCD)).ToString("0")

                    'ダミー
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    '診療所名または薬局名
                    JISYFDW(47, OUTCNT) = If(LenB(rs!tb1_J0001) < 10, rs!tb1_J0001 & New String(" "c, 10 - LenB(rs!tb1_J0001)), rs!tb1_J0001)

                    'Output 償還払い額
                    JISYFDW(77, OUTCNT) = If(rs!tb1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0011)).ToString("000000000000"))
                    'Output 現物給付額
                    JISYFDW(78, OUTCNT) = If(rs!tb1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0012)).ToString("000000000000"))
                    'Output 食事療養分　(うち一部負担額)
                    JISYFDW(79, OUTCNT) = If(rs!tb1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0013)).ToString("000000000000"))
                    'Output 食事療養分　(うち食事療養費)
                    JISYFDW(80, OUTCNT) = If(rs!tb1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0014)).ToString("000000000000"))
                    'Output 生活療養分　(11)　(うち一部負担額)
                    JISYFDW(81, OUTCNT) = If(rs!tb1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0015)).ToString("000000000000"))
                    'Output 生活療養分　(11)　(うち生活療養費)
                    JISYFDW(82, OUTCNT) = If(rs!tb1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0017 * 100000)).ToString("000000000000"))
                    'Output 非課税者等運用額　(再掲)
                    JISYFDW(83, OUTCNT) = If(rs!tb1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0018)).ToString("000000000000"))

                    ' Every amount field is a sign character plus twelve zero-padded digits of the
                    ' absolute value: 5678 gives "0000000005678" and -1234 gives "-000000001234".
                    ' A value needing more than twelve digits is written in full, lengthening the
                    ' field. Field 82 differs in that J0017 is multiplied by 100000 before
                    ' formatting, so 1.5 gives "0000000150000".
                    JISYFDW(84, OUTCNT) = If(rs!tb1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0019)).ToString("000000000000"))

                    '退職給与金
                    JISYFDW(85, OUTCNT) = If(退職給与金 >= 0, "0" & Math.Abs(Decimal.Parse(退職給与金)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(退職給与金)).ToString("000000000000"))
                    '新型コロナ
                    JISYFDW(86, OUTCNT) = If(新型コロナ >= 0, "0" & Math.Abs(Decimal.Parse(新型コロナ)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(新型コロナ)).ToString("000000000000"))
                    ' Fields 85 to 91 come from the supplementary row. With Option Strict Off each
                    ' string is compared to 0 numerically, so the default "0" yields
                    ' "0000000000000".
                    JISYFDW(87, OUTCNT) = If(変動交付金 >= 0, "0" & Math.Abs(Decimal.Parse(変動交付金)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(変動交付金)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(修正額 >= 0, "0" & Math.Abs(Decimal.Parse(修正額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(修正額)).ToString("000000000000"))
                    '特定健診等
                    JISYFDW(89, OUTCNT) = If(特定健診等 >= 0, "0" & Math.Abs(Decimal.Parse(特定健診等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(特定健診等)).ToString("000000000000"))
                    '特定保健指導
                    JISYFDW(90, OUTCNT) = If(特定保健指導 >= 0, "0" & Math.Abs(Decimal.Parse(特定保健指導)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(特定保健指導)).ToString("000000000000"))
                    'コロナ流行初期特例交付金分
                    JISYFDW(91, OUTCNT) = If(コロナ流行初期特例交付金分 >= 0, "0" & Math.Abs(Decimal.Parse(コロナ流行初期特例交付金分)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(コロナ流行初期特例交付金分)).ToString("000000000000"))
                End While
            End If

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner one, so the caller can see which record builder failed; the Finally block
            ' still disposes both readers.
            Throw New Exception("DJOY07013F09 " & ex.Message, ex)
        Finally
            If rs1 IsNot Nothing Then rs1.Dispose()
            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try
        ' Reached only when no exception occurred, including when the base query returned no rows
        ' and nothing was appended.
        DJOY07013F09 = True
    End Function

End Class
