' Reads monthly statistics rows for a range of fiscal years and one prefecture, either for all
' insurers or for one insurer, and turns each row into a fixed-width record appended to the shared
' JISYFDW array. DJOY07013F06 runs an outer query on JISY08F11C. For every row it reads, it runs a
' second query on JISY08F12C, keyed by the same year, prefecture and insurer, to fetch eight
' benefit amounts. Each record takes one new column of JISYFDW at the shared counter OUTCNT, which
' the method advances. SqlIntegerLiteral3 checks the prefecture and insurer numbers before they
' are put into the SQL, and Option Strict Off lets database values and strings be compared with
' numbers without explicit conversions.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports System.Globalization

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 様式３月次統計データ(実月)テンプレ 02～06行
    ''' </summary>
    Public Function DJOY07013F06(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' cn is the outer reader over statistics rows and rsft is reused for each row's benefit
        ' lookup; the Finally block closes both.
        Dim cn As OdbcDataReader = Nothing
        Dim rsft As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""

        ' 月次統計データ(実月)
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        ' The WHERE clause keeps rows whose year lies between the two bounds (single quotes
        ' doubled), whose prefecture matches and whose DIV is 30. The insurer must also exist in
        ' 保険者マスタ for that prefecture and have J_FPD 1 in 報告マスタ, and insurer codes 901 through 914
        ' are dropped. An empty insurer number selects every insurer in the prefecture; that test
        ' must come first because SqlIntegerLiteral3 throws on an empty string.
        strSQL = strSQL & " from JISY08F11C As tb1 "
        '保険者で抽出ならば
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '全て(その都道府県の全保険者)
            strSQL = strSQL & " where " & _
                     " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "' " & _
                     "  and " & _
                     "  tb1.TCD=" & SqlIntegerLiteral3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                     "  and " & _
                     "  tb1.DIV=30" & _
                     " and " & _
                     "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE " & _
                     "HCD =  tb1.HCD and TCD=tb1.TCD)  and " & _
                     "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                     " and " & _
                     " (tb1.HCD<>'901' and tb1.HCD<>'902' and " & _
                     "tb1.HCD<>'903' and tb1.HCD<>'904' and " & _
                     "tb1.HCD<>'905' and tb1.HCD<>'906' and " & _
                     "tb1.HCD<>'907' and tb1.HCD<>'908' and " & _
                     "tb1.HCD<>'909' and tb1.HCD<>'910' and " & _
                     "tb1.HCD<>'911' and tb1.HCD<>'912' and " & _
                     "tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            '1保険者のみ
            strSQL = strSQL & " where " & _
                     " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "' " & _
                     "  and " & _
                     "  tb1.TCD=" & SqlIntegerLiteral3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                     "   and " & _
                     "  tb1.HCD=" & SqlIntegerLiteral3(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & _
                     "   and " & _
                     "  tb1.DIV=30" & _
                     " and " & _
                     "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE " & _
                     "HCD =  tb1.HCD and TCD=tb1.TCD)  and " & _
                     "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                     " and " & _
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and " & _
                    "tb1.HCD<>'903' and tb1.HCD<>'904' and " & _
                    "tb1.HCD<>'905' and tb1.HCD<>'906' and " & _
                    "tb1.HCD<>'907' and tb1.HCD<>'908' and " & _
                    "tb1.HCD<>'909' and tb1.HCD<>'910' and " & _
                    "tb1.HCD<>'911' and tb1.HCD<>'912' and " & _
                    "tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' False holds only until the Try ends, because any failure is rethrown. Callers therefore
        ' see either True or an exception, and they see True when no rows match.
        DJOY07013F06 = False
        Try
            '月次統計データ(実月)該当レコードの読込
            cn = DirectCast(dbj.ExecuteSql2(strSQL), OdbcDataReader)
            Dim dateW As DateTime

            '月次統計データ(実月)
            If (cn.HasRows) Then
                ' Each outer row yields exactly one output record, whether or not the benefit
                ' lookup finds a row.
                While cn.Read

                    '年度(西暦)
                    dateW = CDate(cn("tb1_NENDO"))
                    ' The inner query matches the benefit table on the same year, written as
                    ' yyyy/MM/dd text, and on the current row's raw prefecture and insurer values.
                    strSQL1 = ""
                    strSQL1 = strSQL1 & "SELECT " & _
                              "t1.J2501 As t1_J2501," & _
                              "t1.J2502 As t1_J2502," & _
                              "t1.J2503 As t1_J2503," & _
                              "t1.J2504 As t1_J2504," & _
                              "t1.J2505 As t1_J2505," & _
                              "t1.J2506 As t1_J2506," & _
                              "t1.J2508 As t1_J2508," & _
                              "t1.J2509 As t1_J2509"
                    strSQL1 = strSQL1 & " FROM JISY08F12C As t1"
                    strSQL1 = strSQL1 & " WHERE " & _
                               " t1.NENDO='" + dateW.ToString("yyyy/MM/dd") + "' " & _
                               "AND t1.TCD=" & cn("tb1_TCD") & _
                               " AND t1.HCD=" & cn("tb1_HCD")
                    ' SQLの発行
                    If rsft IsNot Nothing Then rsft.Dispose()
                    ' Because the previous row's reader is disposed just above, at most one inner
                    ' reader is open alongside cn.
                    rsft = DirectCast(dbj.ExecuteSql2(strSQL1), OdbcDataReader)

                    ' Slots 1 to 8 hold the benefit amounts as text, and slots 0 and 9 are unused.
                    ' Only the first matching benefit row is read.
                    Dim JFh(9) As String
                    For k As Integer = 1 To 8
                        JFh(k) = "0"
                    Next
                    If (rsft.HasRows) AndAlso rsft.Read() Then
                        If Not IsDBNull(rsft("t1_J2501")) Then
                            JFh(1) = rsft("t1_J2501")
                        End If
                        If Not IsDBNull(rsft("t1_J2502")) Then
                            JFh(2) = rsft("t1_J2502")
                        End If
                        If Not IsDBNull(rsft("t1_J2503")) Then
                            JFh(3) = rsft("t1_J2503")
                        End If
                        If Not IsDBNull(rsft("t1_J2504")) Then
                            JFh(4) = rsft("t1_J2504")
                        End If
                        If Not IsDBNull(rsft("t1_J2505")) Then
                            JFh(5) = rsft("t1_J2505")
                        End If
                        If Not IsDBNull(rsft("t1_J2506")) Then
                            JFh(6) = rsft("t1_J2506")
                        End If
                        ' J2507 is not selected, so slot 7 takes J2508 and slot 8 takes J2509, and
                        ' output fields 92 and 93 carry those two.
                        If Not IsDBNull(rsft("t1_J2508")) Then
                            JFh(7) = rsft("t1_J2508")
                        End If
                        If Not IsDBNull(rsft("t1_J2509")) Then
                            JFh(8) = rsft("t1_J2509")
                        End If
                    End If
                    ' An entry stays "0" when there is no benefit row or the column is null, and is
                    ' written as zero.
                    Dim JF1 As String = JFh(1)
                    ' JF1 to JF8 stay strings; the later JF >= 0 tests convert them to numbers at
                    ' run time, which Option Strict Off permits.
                    Dim JF2 As String = JFh(2)
                    Dim JF3 As String = JFh(3)
                    Dim JF4 As String = JFh(4)
                    Dim JF5 As String = JFh(5)
                    Dim JF6 As String = JFh(6)
                    Dim JF7 As String = JFh(7)
                    Dim JF8 As String = JFh(8)

                    OUTCNT += 1
                    ' ReDim Preserve can grow only the last dimension, so each record is a column.
                    ' The first index is the field position (0 to 200) and OUTCNT is the record
                    ' number.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '月次統計データ　に出力データをマッピング;
                    JISYFDW(0, OUTCNT) = DateTime.Parse(cn("tb1_NENDO")).ToString("yy")
                    ' Val reads the leading number from the value, so TCD 1 becomes "01" and HCD 5
                    ' becomes "005".
                    JISYFDW(1, OUTCNT) = Val(cn("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(cn("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "06"
                    ' Field 4 is the run date rather than a date from the data, so reruns on other
                    ' days give different output.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' Field 5 is the insurer's DIV, looked up through Refer2 in 保険者マスタ; Val turns
                    ' an empty or non-numeric result into 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & cn("tb1_HCD") & " and TCD=" & cn("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces, and this method does not assign fields 7 to
                    ' 46 or 48 to 76.
                    JISYFDW(6, OUTCNT) = New String(CType(" ", Char), 84)
                    '保険者名
                    JISYFDW(47, OUTCNT) = If(LenB(cn("tb1_J0001")) < 10, cn("tb1_J0001") & New String(" ", (10 - LenB(cn("tb1_J0001")))), cn("tb1_J0001"))
                    '件数計
                    JISYFDW(77, OUTCNT) = If(cn("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0011"))).ToString("000000000000"))
                    ' Each amount field is a sign character ("0" for zero or positive, "-" for
                    ' negative) followed by the absolute value padded to 12 digits. For example,
                    ' -1234 becomes "-000000001234" and 56 becomes "0000000000056". Values longer
                    ' than 12 digits lengthen the field, and fractions are rounded by the format.
                    JISYFDW(78, OUTCNT) = If(cn("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(cn("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(cn("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(cn("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(cn("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 first, so up to five decimal places survive as
                    ' integer digits; 0.12345 becomes 12345 and is written "0000000012345".
                    JISYFDW(83, OUTCNT) = If(cn("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(cn("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(cn("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0019"))).ToString("000000000000"))
                    '給付費A
                    JISYFDW(86, OUTCNT) = If(JF1 >= 0, "0" & Math.Abs(Decimal.Parse(JF1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JF1)).ToString("000000000000"))
                    '給付費B
                    JISYFDW(87, OUTCNT) = If(JF2 >= 0, "0" & Math.Abs(Decimal.Parse(JF2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JF2)).ToString("000000000000"))
                    '給付費C
                    JISYFDW(88, OUTCNT) = If(JF3 >= 0, "0" & Math.Abs(Decimal.Parse(JF3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JF3)).ToString("000000000000"))
                    '給付費D
                    JISYFDW(89, OUTCNT) = If(JF4 >= 0, "0" & Math.Abs(Decimal.Parse(JF4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JF4)).ToString("000000000000"))
                    '給付費E
                    JISYFDW(90, OUTCNT) = If(JF5 >= 0, "0" & Math.Abs(Decimal.Parse(JF5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JF5)).ToString("000000000000"))
                    '給付費F
                    JISYFDW(91, OUTCNT) = If(JF6 >= 0, "0" & Math.Abs(Decimal.Parse(JF6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JF6)).ToString("000000000000"))
                    '給付費G
                    JISYFDW(92, OUTCNT) = If(JF7 >= 0, "0" & Math.Abs(Decimal.Parse(JF7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JF7)).ToString("000000000000"))
                    '給付費H
                    JISYFDW(93, OUTCNT) = If(JF8 >= 0, "0" & Math.Abs(Decimal.Parse(JF8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JF8)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' The error is rethrown with the method name prefixed to its message, and the original
            ' is kept as the inner exception.
            Throw New Exception("DJOY07013F06 " + ex.Message, ex)
        Finally
            ' This runs on success and failure alike and closes the last inner reader as well as
            ' the outer reader.
            If rsft IsNot Nothing Then rsft.Dispose()
            If (cn IsNot Nothing) Then
                cn.Dispose()
            End If
        End Try

        ' Reached only when the Try block finished without an exception.
        DJOY07013F06 = True
        Exit Function

    End Function

    ''' <summary>
    ''' Returns the prefecture or insurer number as a canonical integer literal, so only integer
    ''' text is spliced into the SQL.
    ''' </summary>
    Private Shared Function SqlIntegerLiteral3(ByVal value As String) As String
        Dim n As Long
        ' NumberStyles.Integer allows surrounding whitespace and a leading sign, so " 013" becomes
        ' "13". Empty text, decimals or values outside the Long range raise ArgumentException.
        If Not Long.TryParse(value, NumberStyles.Integer, CultureInfo.InvariantCulture, n) Then
            Throw New ArgumentException("数値ではありません。", "value")
        End If
        Return n.ToString(CultureInfo.InvariantCulture)
    End Function

End Class
