' Copies records of one kind, marked "08", for a range of years into the shared two-dimensional
' buffer JISYFDW, with one column per source row. DJOY07024F08 selects the DIV 35 rows of
' JISY08F21E for a prefecture, and optionally for one insurer. For each row it fetches the
' matching DIV 36 row of the same table and the matching JISY08F22E row, both keyed by year, TCD
' and HCD. It formats header fields and signed, zero-padded amounts into fixed slots and advances
' the shared counter OUTCNT. 数字コード3 checks the codes that are pasted into the SQL without quotes.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Appends one JISYFDW column for each qualifying row and returns True once all rows are
    ''' written. Any failure, including a code that is not all digits, comes back as an exception
    ''' whose message starts with the method name. In that case no False is returned, and the
    ''' columns already added stay in JISYFDW.
    ''' </summary>
    Public Function DJOY07024F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim objReader As OdbcDataReader = Nothing
        ' objReader1 is reused for both detail queries of every row, so it is disposed before each
        ' reuse and again in Finally.
        Dim objReader1 As OdbcDataReader = Nothing
        Dim SQLSTR1 As String = ""
        Dim SQLSTR2 As String = ""

        Dim WW各施設 As String
        ' DW holds the nine DIV 36 values and DWJ the seven JISY08F22E values, all as strings. The
        ' numeric ones are later compared with 0 and parsed as Decimal, so they must hold numeric
        ' text.
        Dim DW() As String
        Dim DWJ() As String
        SQLSTR1 = "Select "
        SQLSTR1 &= " tb1.NENDO As tb1_NENDO"
        SQLSTR1 &= ", tb1.TCD As tb1_TCD"
        SQLSTR1 &= ", tb1.HCD As tb1_HCD"
        SQLSTR1 &= ", tb1.J0001 As tb1_J0001"
        SQLSTR1 &= ", tb1.J0011 As tb1_J0011"
        SQLSTR1 &= ", tb1.J0012 As tb1_J0012"
        SQLSTR1 &= ", tb1.J0013 As tb1_J0013"
        SQLSTR1 &= ", tb1.J0014 As tb1_J0014"
        SQLSTR1 &= ", tb1.J0015 As tb1_J0015"
        SQLSTR1 &= ", tb1.J0017 As tb1_J0017"
        SQLSTR1 &= ", tb1.J0018 As tb1_J0018"
        SQLSTR1 &= ", tb1.J0019 As tb1_J0019"
        SQLSTR1 &= ", tb1.NENDO  As tb1_NENDO "
        SQLSTR1 &= ", tb1.TCD  As tb1_TCD "
        SQLSTR1 &= ", tb1.HCD  As tb1_HCD "
        SQLSTR1 &= " from JISY08F21E As tb1 "
        ' An empty insurer number selects every insurer in the prefecture. Any other value, even
        ' spaces, takes the Else branch, where 数字コード3 throws unless it is digits.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then '都道府県
            ' Single quotes in the year bounds are doubled, while TCD goes in unquoted after
            ' passing 数字コード3. A row qualifies only if it is DIV 35, has an entry in 保険者マスタ, has
            ' J_FPD = 1 in 報告マスタ and has an HCD outside '901' to '914'.
            SQLSTR1 &= " where " & " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'" & "   and   tb1.TCD=" & 数字コード3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and   tb1.DIV=35" & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and" & "   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else

            ' Same filter as the prefecture branch, narrowed to the validated insurer number.
            SQLSTR1 &= " where " & " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'" & "   and   tb1.TCD=" & 数字コード3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=" & 数字コード3(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "   and   tb1.DIV=35" & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and" & "   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If
        DJOY07024F08 = False
        Try
            objReader = dbj.ExecuteSql2(SQLSTR1)

            ' With no matching rows, JISYFDW and OUTCNT are untouched and the method still returns
            ' True.
            If objReader.HasRows Then
                While objReader.Read
                    'DATE: 年度範囲が指定された場合でも、年度順にデータ出力するため、
                    '      ここでもう一度番号順に並んだテーブルデータから該当データ読込
                    Dim Record_NEN As DateTime = objReader("tb1_NENDO")
                    SQLSTR2 = ""
                    SQLSTR2 = SQLSTR2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"

                    SQLSTR2 = SQLSTR2 & " FROM JISY08F21E As t1"
                    ' The detail query is keyed by the same year, written back as yyyy/MM/dd text,
                    ' and by the TCD and HCD of the current main row.
                    SQLSTR2 = SQLSTR2 & " WHERE  t1.NENDO=" & "'" & Record_NEN.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & objReader("tb1_TCD") & " AND t1.HCD=" & objReader("tb1_HCD")
                    ' The detail values come from the DIV 36 row for the same key, and only the
                    ' first row returned is read.
                    SQLSTR2 = SQLSTR2 & " AND t1.DIV=1+35"
                    If objReader1 IsNot Nothing Then objReader1.Dispose()
                    objReader1 = dbj.ExecuteSql2(SQLSTR2)
                    ' Ten slots, 0 to 9. Without a detail row or with a null column, an amount
                    ' slot keeps "0" and is written as zero.
                    ReDim DW(9)
                    ' The loop presets only slots 1 to 8. Slot 0 holds the text field and stays
                    ' Nothing when there is no detail row.
                    For k As Integer = 1 To 8
                        DW(k) = "0"
                    Next
                    If objReader1.Read Then
                        If Not (IsDBNull(objReader1("t1_J0001"))) Then DW(0) = objReader1("t1_J0001")
                        If Not (IsDBNull(objReader1("t1_J0011"))) Then DW(1) = objReader1("t1_J0011")
                        If Not (IsDBNull(objReader1("t1_J0012"))) Then DW(2) = objReader1("t1_J0012")
                        If Not (IsDBNull(objReader1("t1_J0013"))) Then DW(3) = objReader1("t1_J0013")
                        If Not (IsDBNull(objReader1("t1_J0014"))) Then DW(4) = objReader1("t1_J0014")
                        If Not (IsDBNull(objReader1("t1_J0015"))) Then DW(5) = objReader1("t1_J0015")
                        If Not (IsDBNull(objReader1("t1_J0017"))) Then DW(6) = objReader1("t1_J0017")
                        If Not (IsDBNull(objReader1("t1_J0018"))) Then DW(7) = objReader1("t1_J0018")
                        If Not (IsDBNull(objReader1("t1_J0019"))) Then DW(8) = objReader1("t1_J0019")
                    End If
                    SQLSTR2 = ""
                    SQLSTR2 = SQLSTR2 & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"

                    SQLSTR2 = SQLSTR2 & " FROM JISY08F22E As t1"
                    ' This query has no DIV filter, so the first JISY08F22E row for the key is
                    ' used. When there is none, all seven slots stay "0".
                    SQLSTR2 = SQLSTR2 & " WHERE  t1.NENDO=" & "'" & Record_NEN.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & objReader("tb1_TCD") & " AND t1.HCD=" & objReader("tb1_HCD")
                    If objReader1 IsNot Nothing Then objReader1.Dispose()
                    objReader1 = dbj.ExecuteSql2(SQLSTR2)
                    ReDim DWJ(7)
                    For k As Integer = 0 To 6
                        DWJ(k) = "0"
                    Next
                    If objReader1.Read Then
                        If Not (IsDBNull(objReader1("t1_J4501"))) Then DWJ(0) = objReader1("t1_J4501")
                        If Not (IsDBNull(objReader1("t1_J4502"))) Then DWJ(1) = objReader1("t1_J4502")
                        If Not (IsDBNull(objReader1("t1_J4503"))) Then DWJ(2) = objReader1("t1_J4503")
                        If Not (IsDBNull(objReader1("t1_J4504"))) Then DWJ(3) = objReader1("t1_J4504")
                        If Not (IsDBNull(objReader1("t1_J4505"))) Then DWJ(4) = objReader1("t1_J4505")
                        If Not (IsDBNull(objReader1("t1_J4508"))) Then DWJ(5) = objReader1("t1_J4508")
                        If Not (IsDBNull(objReader1("t1_J4509"))) Then DWJ(6) = objReader1("t1_J4509")
                    End If

                    ' DW and DWJ are redimensioned without Preserve for each row, so no value from
                    ' the previous row carries over into these copies.
                    WW各施設 = DW(0)
                    Dim WW主な疾病の退院患者1 As String = DW(1)
                    Dim WW主な疾病の退院患者2 As String = DW(2)
                    Dim WW主な疾病の在院患者数 As String = DW(3)
                    Dim WW医療区分 As String = DW(4)
                    Dim WW診療報酬 As String = DW(5)
                    Dim WW入院基本料等 As String = DW(6)
                    Dim WW他都道府県の相互間移動 As String = DW(7)
                    Dim WW施設基準加算等の状況 As String = DW(8)
                    Dim WW公費負担医療の状況 As String = DWJ(0)
                    Dim ww他都道府県の相互間移りこみ患者1 As String = DWJ(1)
                    Dim ww他都道府県の相互間移りこみ患者2 As String = DWJ(2)
                    Dim ww他都道府県の相互間移りこみ患者3 As String = DWJ(3)
                    Dim ww他都道府県の相互間移りこみ患者4 As String = DWJ(4)
                    Dim ww他都道府県の相互間移りこみ患者5 As String = DWJ(5)
                    Dim ww他都道府県の相互間移りこみ患者6 As String = DWJ(6)

L30000:
                    ' OUTCNT and JISYFDW belong to the class and keep their contents between
                    ' calls, so each call appends after the columns already there. ReDim Preserve
                    ' may change only the last dimension, so the first bound must stay 200
                    ' wherever JISYFDW is resized.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The header holds the two-digit year of NENDO, TCD as two digits (7 becomes
                    ' "07"), HCD as three digits (5 becomes "005"), the fixed kind "08", and
                    ' today's date as yyMMdd.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(objReader("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(objReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(objReader("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "08"
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' Slot 5 is the insurer's DIV from 保険者マスタ, written with the "0" format, which
                    ' adds no padding and no decimals. Slot 6 is 84 spaces. Slots this method does
                    ' not write keep what ReDim Preserve gave them.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objReader("tb1_HCD") & " and TCD=" & objReader("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' The value is padded on the right until LenB reaches 10, so a value with LenB
                    ' 6 gets four spaces. A value of 10 or more is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(objReader("tb1_J0001")) < 10, objReader("tb1_J0001") & New String(" "c, 10 - LenB(objReader("tb1_J0001"))), objReader("tb1_J0001"))
                    ' Each amount becomes 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value in 12 digits. So -1234 becomes
                    ' "-000000001234" and 56 becomes "0000000000056". Any fraction is rounded by
                    ' the integer format. Slots 77 to 84 take the DIV 35 row itself.
                    JISYFDW(77, OUTCNT) = If(objReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(objReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(objReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(objReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(objReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 first, so five decimal places become digits:
                    ' 0.12345 gives 12345 and then "0000000012345".
                    JISYFDW(82, OUTCNT) = If(objReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(objReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(objReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0019"))).ToString("000000000000"))
                    '各施設
                    JISYFDW(48, OUTCNT) = If(LenB(WW各施設) < 10, WW各施設 & New String(" "c, 10 - LenB(WW各施設)), WW各施設)
                    '主な疾病の退院患者
                    JISYFDW(85, OUTCNT) = If(WW主な疾病の退院患者1 >= 0, "0" & Math.Abs(Decimal.Parse(WW主な疾病の退院患者1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW主な疾病の退院患者1)).ToString("000000000000"))
                    ' Slots 85 to 93 take the DIV 36 row and slots 94 to 99 the JISY08F22E row, in
                    ' the same signed 13-character form. A missing detail row leaves "0" in each
                    ' amount slot, which becomes "0000000000000".
                    JISYFDW(86, OUTCNT) = If(WW主な疾病の退院患者2 >= 0, "0" & Math.Abs(Decimal.Parse(WW主な疾病の退院患者2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW主な疾病の退院患者2)).ToString("000000000000"))
                    '主な疾病の在院患者数
                    JISYFDW(87, OUTCNT) = If(WW主な疾病の在院患者数 >= 0, "0" & Math.Abs(Decimal.Parse(WW主な疾病の在院患者数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW主な疾病の在院患者数)).ToString("000000000000"))
                    '医療区分
                    JISYFDW(88, OUTCNT) = If(WW医療区分 >= 0, "0" & Math.Abs(Decimal.Parse(WW医療区分)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW医療区分)).ToString("000000000000"))
                    '診療報酬
                    JISYFDW(89, OUTCNT) = If(WW診療報酬 >= 0, "0" & Math.Abs(Decimal.Parse(WW診療報酬)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW診療報酬)).ToString("000000000000"))
                    '入院基本料等
                    JISYFDW(90, OUTCNT) = If(WW入院基本料等 >= 0, "0" & Math.Abs(Decimal.Parse(WW入院基本料等 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW入院基本料等 * 100000)).ToString("000000000000"))
                    '他都道府県の相互間移動
                    JISYFDW(91, OUTCNT) = If(WW他都道府県の相互間移動 >= 0, "0" & Math.Abs(Decimal.Parse(WW他都道府県の相互間移動)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW他都道府県の相互間移動)).ToString("000000000000"))
                    '施設基準加算等の状況
                    JISYFDW(92, OUTCNT) = If(WW施設基準加算等の状況 >= 0, "0" & Math.Abs(Decimal.Parse(WW施設基準加算等の状況)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW施設基準加算等の状況)).ToString("000000000000"))
                    '公費負担医療の状況
                    JISYFDW(93, OUTCNT) = If(WW公費負担医療の状況 >= 0, "0" & Math.Abs(Decimal.Parse(WW公費負担医療の状況)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW公費負担医療の状況)).ToString("000000000000"))
                    '他都道府県の相互間移りこみ患者
                    JISYFDW(94, OUTCNT) = If(ww他都道府県の相互間移りこみ患者1 >= 0, "0" & Math.Abs(Decimal.Parse(ww他都道府県の相互間移りこみ患者1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ww他都道府県の相互間移りこみ患者1)).ToString("000000000000"))
                    ' The JISY08F22E values keep their order here: DWJ(1) to DWJ(6) go to slots 94
                    ' to 99.
                    JISYFDW(95, OUTCNT) = If(ww他都道府県の相互間移りこみ患者2 >= 0, "0" & Math.Abs(Decimal.Parse(ww他都道府県の相互間移りこみ患者2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ww他都道府県の相互間移りこみ患者2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(ww他都道府県の相互間移りこみ患者3 >= 0, "0" & Math.Abs(Decimal.Parse(ww他都道府県の相互間移りこみ患者3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ww他都道府県の相互間移りこみ患者3)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(ww他都道府県の相互間移りこみ患者4 >= 0, "0" & Math.Abs(Decimal.Parse(ww他都道府県の相互間移りこみ患者4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ww他都道府県の相互間移りこみ患者4)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(ww他都道府県の相互間移りこみ患者5 >= 0, "0" & Math.Abs(Decimal.Parse(ww他都道府県の相互間移りこみ患者5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ww他都道府県の相互間移りこみ患者5)).ToString("000000000000"))
                    ' Slot 99 is the last slot this method fills, so a column is complete before
                    ' the next main row is read.
                    JISYFDW(99, OUTCNT) = If(ww他都道府県の相互間移りこみ患者6 >= 0, "0" & Math.Abs(Decimal.Parse(ww他都道府県の相互間移りこみ患者6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ww他都道府県の相互間移りこみ患者6)).ToString("000000000000"))
                End While
            End If
            GoTo L30001
L30001:
        Catch ex As Exception
            ' The original exception is kept as InnerException. OUTCNT and the columns already
            ' added are not rolled back.
            Throw New Exception("DJOY07024F08 " & ex.Message, ex)
        Finally
            ' This runs on success and on failure. objReader1 is disposed first because it still
            ' holds the last detail query.
            If objReader1 IsNot Nothing Then objReader1.Dispose()
            ' The readers are disposed here.
            If objReader IsNot Nothing Then
                objReader.Dispose()
            End If
        End Try
        ' This is reached only when no exception escaped the Try.
        DJOY07024F08 = True
    End Function

    ''' <summary>
    ''' Returns the trimmed code when it is nonempty and made only of ASCII digits, and throws
    ''' ArgumentException otherwise, so only digits are pasted into the WHERE clause. For example, "
    ''' 13 " gives "13", while "1a", "" and full-width digits all throw. A Nothing value fails at
    ''' Trim.
    ''' </summary>
    Private Shared Function 数字コード3(ByVal value As String) As String
        Dim code As String = value.Trim()
        If code.Length = 0 Then Throw New ArgumentException("DJOY07024F08 " & value)
        For Each c As Char In code
            ' Char comparison is by code point, so any character outside "0" to "9" fails,
            ' including signs and decimal points.
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("DJOY07024F08 " & value)
        Next
        Return code
    End Function
End Class
