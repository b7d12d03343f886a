' Turns yearly amount rows for insurers into fixed-width text records with report code "12".
' DJOY070112F12 selects the qualifying rows from JISY08KF711. For each row it queries JISY08KF712
' with the same year, prefecture, insurer and KBN, then appends one record to the shared JISYFDW
' array and advances the shared OUTCNT counter. Codes become zero-padded digits, and each amount
' becomes a sign character followed by twelve digits. NumericLiteral2 checks that the prefecture
' and insurer numbers are integers before they go unquoted into the SQL.
Imports System.Math
Imports System.Data.Odbc
Imports System.Globalization
Partial Public Class FPDCLASSjH30
    Function DJOY070112F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String,
                           ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The outer reader over JISY08KF711. JRD1 below is reopened for each outer row, and the
        ' Finally block disposes both readers.
        Dim JRD As OdbcDataReader = Nothing '314
        Dim JRD1 As OdbcDataReader = Nothing '約剤（非集計）
        Dim SQLstr As String = ""
        Dim SQLstr1 As String = ""
        '支払基金
        SQLstr = "Select " '324
        SQLstr += " tb1.NENDO As tb1_NENDO" '076
        SQLstr += ", tb1.TCD As tb1_TCD" '01
        SQLstr += ", tb1.HCD As tb1_HCD" '02
        SQLstr += ", tb1.J0001 As tb1_J0001" '08
        '款ごとの範囲額（１）
        '一般正
        SQLstr += ", tb1.J0011 As tb1_J0011" '12
        '一般副
        SQLstr += ", tb1.J0012 As tb1_J0012" '12
        '酸素正
        SQLstr += ", tb1.J0013 As tb1_J0013" '12
        '酸素副
        SQLstr += ", tb1.J0014 As tb1_J0014" '12
        '在宅正
        SQLstr += ", tb1.J0015 As tb1_J0015" '12
        '酸素副
        SQLstr += ", tb1.J0017 As tb1_J0017" '12
        '基金返戻正
        SQLstr += ", tb1.J0018 As tb1_J0018" '12
        '基金返戻副
        SQLstr += ", tb1.J0019 As tb1_J0019" '12
        '年度
        SQLstr += ", tb1.NENDO  As tb1_NENDO " '07
        '都道府県コード
        SQLstr += ", tb1.TCD  As tb1_TCD " '01
        '保険者番号
        SQLstr += ", tb1.HCD  As tb1_HCD " '02
        '確定識別
        SQLstr += ", tb1.KBN As tb1_KBN" '1
        SQLstr += " from JISY08KF711 As tb1 " '342

        ' An empty insurer number drops the HCD condition, so every insurer in the prefecture that
        ' passes the other conditions is selected. A non-empty one limits the query to that single
        ' insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLstr += " where " _
                + " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "' " _
                + "  and   tb1.TCD=" + NumericLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                + "  and   tb1.DIV=60" _
                + " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                + " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                + " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904'" _
                + " and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908'" _
                + " and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" _
                + " and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                + " and   tb1.KBN='" + Replace(gKBN, "'", "''") + "'" '342
        Else
            ' The year bounds and KBN are quoted with single quotes doubled. TCD and HCD go in
            ' unquoted, after NumericLiteral2 has checked them, so a value such as "13a" throws
            ' ArgumentException before any query runs.
            SQLstr += " where " _
                + " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "' " _
                + "  and   tb1.TCD=" + NumericLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) + " " _
                + "  and   tb1.HCD=" + NumericLiteral2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                + "   and   tb1.DIV=60" _
                + " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                + " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                + " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904'" _
                + " and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908'" _
                + " and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" _
                + " and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                + " and   tb1.KBN='" + Replace(gKBN, "'", "''") + "'" '342
        End If

        ' Any failure below is rethrown as an exception rather than returned, so a caller gets
        ' True only when every selected row has been written.
        DJOY070112F12 = False

        Try
            JRD = dbj.ExecuteSql2(SQLstr) '390
            If JRD.HasRows Then '417
                While JRD.Read '418
                    '年度
                    Dim ﾈﾝﾄﾞ As Date = JRD("tb1_NENDO") '419

                    SQLstr1 = ""
                    SQLstr1 = SQLstr1 + "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502" _
                                + ",t1.J4503 As t1_J4503,t1.J4504 As t1_J4504" _
                                + ",t1.J4505 As t1_J4505" _
                                + ",t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    SQLstr1 = SQLstr1 + " FROM JISY08KF712 As t1"
                    ' The year is formatted as yyyy/MM/dd, so it matches the NENDO value of the
                    ' outer row. TCD and HCD are taken straight from the outer reader.
                    SQLstr1 = SQLstr1 + " WHERE  t1.NENDO='" + ﾈﾝﾄﾞ.ToString("yyyy/MM/dd") + "' AND t1.TCD=" & JRD("tb1_TCD") & _
                                          " AND t1.HCD=" & JRD("tb1_HCD") & _
                                          " AND t1.KBN   = '" & Replace(JRD("tb1_KBN").ToString, "'", "''") & "'"
                    ' Disposes the reader from the previous outer row before opening the next one,
                    ' so only one inner reader is open at a time.
                    If JRD1 IsNot Nothing Then JRD1.Dispose()
                    JRD1 = dbj.ExecuteSql2(SQLstr1) '423
                    ' This has eight slots and only 0–6 are used. A slot keeps its start value when no
                    ' matching row exists or the column is DBNull.
                    Dim s2023521(7) As String
                    For k As Integer = 0 To 6
                        s2023521(k) = "0"
                    Next
                    ' Only the first matching JISY08KF712 row is read, and any further matches are
                    ' ignored.
                    If JRD1.Read Then '424
                        If IsDBNull(JRD1("t1_J4501")) = False Then s2023521(0) = JRD1("t1_J4501") '426 506正
                        If IsDBNull(JRD1("t1_J4502")) = False Then s2023521(1) = JRD1("t1_J4502") '426 506副
                        If IsDBNull(JRD1("t1_J4503")) = False Then s2023521(2) = JRD1("t1_J4503") '426 516正
                        If IsDBNull(JRD1("t1_J4504")) = False Then s2023521(3) = JRD1("t1_J4504") '426 516副
                        If IsDBNull(JRD1("t1_J4505")) = False Then s2023521(4) = JRD1("t1_J4505") '426 110
                        If IsDBNull(JRD1("t1_J4508")) = False Then s2023521(5) = JRD1("t1_J4508") '427特例-特例
                        If IsDBNull(JRD1("t1_J4509")) = False Then s2023521(6) = JRD1("t1_J4509") '427基金返戻-特例
                    End If
                    Dim w018 As String = s2023521(0)
                    Dim w019 As String = s2023521(1)
                    Dim w01A As String = s2023521(2)
                    Dim w01B As String = s2023521(3)
                    Dim w01C As String = s2023521(4)
                    Dim w01D As String = s2023521(5)
                    Dim w01E As String = s2023521(6)

                    ' OUTCNT is incremented before it is used as the index, so each record lands
                    ' just after the ones already written, including those written by earlier
                    ' calls.
                    OUTCNT = OUTCNT + 1
                    ' Preserve can only grow the last dimension, so every record keeps fields 0 to
                    ' 200 and only the record count grows.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Keeps a two-digit year, so a NENDO in 2023 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(JRD("tb1_NENDO")).ToString("yy")                             '年度(2)
                    ' Val tolerates a non-numeric value by giving 0. For example, a TCD of 7
                    ' becomes "07" and an HCD of 5 becomes "005".
                    JISYFDW(1, OUTCNT) = Val(JRD("tb1_TCD")).ToString("00")                                         '都道府県番号(2)
                    JISYFDW(2, OUTCNT) = Val(JRD("tb1_HCD")).ToString("000")                                       '出力保険者番号(3)
                    JISYFDW(3, OUTCNT) = "12"                                                                 '帳表コード(2)
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                  '作成年月日(6)年月
                    ' Looks up the DIV column of the insurer's 保険者マスタ row through Refer2 and
                    ' writes it as one digit, with Val turning a non-numeric result into 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & JRD("tb1_HCD") & " and TCD=" & JRD("tb1_TCD"))).ToString("0")   '有料・無料番号(1)
                    JISYFDW(6, OUTCNT) = Space(84)                                          '予備(84)
                    ' Pads the name with spaces until LenB reports 10. If LenB gives 6, four
                    ' spaces are appended. A name measuring 10 or more is kept unchanged and is
                    ' not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(JRD("tb1_J0001")) < 10, JRD("tb1_J0001") & Space(10 - LenB(JRD("tb1_J0001"))), JRD("tb1_J0001"))   '保険者名(半角10)

                    '金額（単位：十円）
                    '二次減額調整後の額

                    JISYFDW(77, OUTCNT) = If(JRD("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(JRD("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(JRD("tb1_J0011"))).ToString("000000000000"))
                    ' Every amount field has 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value in twelve digits. So 1234 gives
                    ' "0000000001234" and -1234 gives "-000000001234".
                    JISYFDW(78, OUTCNT) = If(JRD("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(JRD("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(JRD("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(JRD("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(JRD("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(JRD("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(JRD("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(JRD("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(JRD("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(JRD("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(JRD("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(JRD("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting. A stored 0.00012
                    ' becomes 12 and is written as "0000000000012".
                    JISYFDW(82, OUTCNT) = If(JRD("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(JRD("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JRD("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(JRD("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(JRD("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(JRD("tb1_J0018"))).ToString("000000000000")) 'あり得ない？
                    JISYFDW(84, OUTCNT) = If(JRD("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(JRD("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(JRD("tb1_J0019"))).ToString("000000000000")) 'あり得ない？

                    ' The w values are strings, and the late-bound comparison with 0 converts them
                    ' to numbers. The "0" default therefore yields "0000000000000" when
                    ' JISY08KF712 has no match.
                    JISYFDW(85, OUTCNT) = If(w018 >= 0, "0" & Abs(Decimal.Parse(w018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w018)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(w019 >= 0, "0" & Abs(Decimal.Parse(w019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w019)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(w01A >= 0, "0" & Abs(Decimal.Parse(w01A)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w01A)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(w01B >= 0, "0" & Abs(Decimal.Parse(w01B)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w01B)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(w01C >= 0, "0" & Abs(Decimal.Parse(w01C)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w01C)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(w01D >= 0, "0" & Abs(Decimal.Parse(w01D)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w01D)).ToString("000000000000")) 'あり得ない？
                    JISYFDW(91, OUTCNT) = If(w01E >= 0, "0" & Abs(Decimal.Parse(w01E)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w01E)).ToString("000000000000")) 'あり得ない？

                End While
            End If

        Catch ex As Exception
            ' Wraps the error with the method name in front and keeps the original exception as
            ' the inner exception.
            Throw New Exception("DJOY070112F12 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure, releasing the last inner reader and the outer
            ' reader.
            If JRD1 IsNot Nothing Then JRD1.Dispose()
            If JRD IsNot Nothing Then
                JRD.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, including when the outer query returned no rows
        ' and nothing was appended.
        DJOY070112F12 = True
    End Function

    ''' <summary>
    ''' Guards values that are placed unquoted into SQL text, and returns the input itself rather
    ''' than the parsed number.
    ''' </summary>
    Private Shared Function NumericLiteral2(ByVal value As String) As String
        Dim parsed As Decimal
        ' NumberStyles.Integer allows surrounding whitespace and a leading sign, but no decimal
        ' point or thousands separator. So " 13" and "-5" pass, while "1.5", "" and Nothing throw.
        If value Is Nothing OrElse Not Decimal.TryParse(value, NumberStyles.Integer, CultureInfo.InvariantCulture, parsed) Then
            Throw New ArgumentException("数値ではありません: " & value)
        End If
        ' Returns the string unchanged, so " 13" keeps its space in the SQL.
        Return value
    End Function

End Class
