' Builds the "06" output records from table JISY08F21A and adds them to the shared JISYFDW array.
' A main query reads the DIV 26 rows for a range of years and one prefecture, and optionally one
' insurer. For each row, two more queries fetch the matching DIV 27 row in the same table and a
' row in JISY08F22A, keyed on the same year, TCD and HCD. The values from all three rows become
' fixed-width strings in a new column of JISYFDW, and OUTCNT counts that column. ToSqlNumber2
' normalises the numeric codes before they are put into the SQL text.
Imports Microsoft.VisualBasic

Partial Public Class FPDCLASSjH30

    '   DB接続文字列取得 

    '   JIS用出力最大行数

    '   JIS用FDWデータ格納配列

    '   保険者マスタ

    ' 総括表附表(6) レコードの内容 
    Public Function DJOY07025F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' rs holds the outer reader over the main rows. rs1 is reused for each inner lookup and is
        ' disposed before every reassignment. Both readers are released in Finally.
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim rs1 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim stSQL As String = ""
        Dim st1SQL As String = ""

        '   sql文作成 
        stSQL = "Select "
        stSQL = stSQL & " tb1.NENDO As tb1_NENDO"
        stSQL = stSQL & ", tb1.TCD As tb1_TCD"
        stSQL = stSQL & ", tb1.HCD As tb1_HCD"
        stSQL = stSQL & ", tb1.J0001 As tb1_J0001"
        stSQL = stSQL & ", tb1.J0011 As tb1_J0011"
        stSQL = stSQL & ", tb1.J0012 As tb1_J0012"
        stSQL = stSQL & ", tb1.J0013 As tb1_J0013"
        stSQL = stSQL & ", tb1.J0014 As tb1_J0014"
        stSQL = stSQL & ", tb1.J0015 As tb1_J0015"
        stSQL = stSQL & ", tb1.J0017 As tb1_J0017"
        stSQL = stSQL & ", tb1.J0018 As tb1_J0018"
        stSQL = stSQL & ", tb1.J0019 As tb1_J0019"
        stSQL = stSQL & ", tb1.NENDO  As tb1_NENDO "
        stSQL = stSQL & ", tb1.TCD  As tb1_TCD "
        stSQL = stSQL & ", tb1.HCD  As tb1_HCD "
        stSQL = stSQL & " from JISY08F21A As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; otherwise one HCD is
        ' selected. Both branches require DIV 26, a matching 保険者マスタ row, J_FPD = 1 in 報告マスタ, and
        ' an HCD outside 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' The years go into the SQL as quoted strings with each single quote doubled. The
            ' prefecture code goes through ToSqlNumber2, so a non-integer code throws before any
            ' query runs.
            stSQL = stSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and   tb1.TCD=" & ToSqlNumber2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                    & "  and   tb1.DIV=26" _
                    & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD" _
                    & " and TCD=tb1.TCD) " _
                    & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                    & "   and   HCD=tb1.HCD)=1" _
                    & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else

            stSQL = stSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and   tb1.TCD=" & ToSqlNumber2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                    & "   and   tb1.HCD=" & ToSqlNumber2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                    & "   and   tb1.DIV=26" _
                    & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD" _
                    & " and TCD=tb1.TCD) " _
                    & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                    & "   and   HCD=tb1.HCD)=1" _
                    & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Catch rethrows, so a caller gets either True or an exception, never this False.
        DJOY07025F06 = False

        Try

            rs = dbj.ExecuteSql2(stSQL)

            ' With no matching rows the loop is skipped, OUTCNT and JISYFDW stay unchanged, and
            ' the function still returns True.
            If rs.HasRows Then

                Dim InpNend As DateTime

                ' 処理マスターが存在している限り繰り返す 
                While rs.Read

                    ' The year is held as a DateTime so both lookups can match on it as a
                    ' yyyy/MM/dd literal. In a .NET custom format, "/" prints the current
                    ' culture's date separator.
                    InpNend = rs("tb1_NENDO")

                    ' sqlファイル作成 
                    st1SQL = ""
                    st1SQL = st1SQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    st1SQL = st1SQL & " FROM JISY08F21A As t1"
                    ' TCD and HCD from the outer reader are put into the SQL as they are, without
                    ' quotes.
                    st1SQL = st1SQL & " WHERE  t1.NENDO='" & InpNend.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs!tb1_TCD & " AND t1.HCD=" & rs!tb1_HCD
                    ' 1+26 makes the database match DIV 27, the companion row for the same year,
                    ' prefecture and insurer.
                    st1SQL = st1SQL & " AND t1.DIV=1+26"

                    'SQL文の実行 
                    If rs1 IsNot Nothing Then rs1.Dispose()
                    rs1 = dbj.ExecuteSql2(st1SQL)

                    '   文字列配列初期化 
                    Dim TOTAL1STR(9) As String
                    ' k Mod 10 is 0 only when k is 0, so slots 1 to 8 start at "0". Slot 0 stays
                    ' Nothing unless the companion row supplies J0001. Index 9 is never used.
                    For k As Integer = 0 To 8
                        If k Mod 10 <> 0 Then TOTAL1STR(k) = "0"
                    Next

                    ' When no companion row comes back, the TOTAL1STR amount slots keep "0".
                    If rs1.HasRows AndAlso rs1.Read() Then

                        ' Only the first companion row is read. A NULL column keeps the slot's
                        ' starting value.
                        If Not IsDBNull(rs1("t1_J0001")) Then
                            TOTAL1STR(0) = rs1("t1_J0001")
                        End If
                        If Not IsDBNull(rs1("t1_J0011")) Then
                            TOTAL1STR(1) = rs1("t1_J0011")
                        End If
                        If Not IsDBNull(rs1("t1_J0012")) Then
                            TOTAL1STR(2) = rs1("t1_J0012")
                        End If
                        If Not IsDBNull(rs1("t1_J0013")) Then
                            TOTAL1STR(3) = rs1("t1_J0013")
                        End If
                        If Not IsDBNull(rs1("t1_J0014")) Then
                            TOTAL1STR(4) = rs1("t1_J0014")
                        End If
                        If Not IsDBNull(rs1("t1_J0015")) Then
                            TOTAL1STR(5) = rs1("t1_J0015")
                        End If
                        If Not IsDBNull(rs1("t1_J0017")) Then
                            TOTAL1STR(6) = rs1("t1_J0017")
                        End If
                        If Not IsDBNull(rs1("t1_J0018")) Then
                            TOTAL1STR(7) = rs1("t1_J0018")
                        End If
                        If Not IsDBNull(rs1("t1_J0019")) Then
                            TOTAL1STR(8) = rs1("t1_J0019")
                        End If

                    End If

                    '   sqlファイル作成 
                    st1SQL = ""
                    ' The second lookup in JISY08F22A has no DIV condition. Seven columns of its
                    ' first row fill TOTAL3STR, and every slot starts at "0".
                    st1SQL = st1SQL & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    st1SQL = st1SQL & " FROM JISY08F22A As t1"
                    st1SQL = st1SQL & " WHERE  t1.NENDO='" & InpNend.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs!tb1_TCD & " AND t1.HCD=" & rs!tb1_HCD

                    If rs1 IsNot Nothing Then rs1.Dispose()
                    rs1 = dbj.ExecuteSql2(st1SQL)

                    Dim TOTAL3STR(7) As String
                    For k As Integer = 0 To 6
                        TOTAL3STR(k) = "0"
                    Next

                    If rs1.HasRows AndAlso rs1.Read() Then

                        If Not IsDBNull(rs1("t1_J3501")) Then
                            TOTAL3STR(0) = rs1("t1_J3501")
                        End If
                        If Not IsDBNull(rs1("t1_J3502")) Then
                            TOTAL3STR(1) = rs1("t1_J3502")
                        End If
                        If Not IsDBNull(rs1("t1_J3503")) Then
                            TOTAL3STR(2) = rs1("t1_J3503")
                        End If
                        If Not IsDBNull(rs1("t1_J3504")) Then
                            TOTAL3STR(3) = rs1("t1_J3504")
                        End If
                        If Not IsDBNull(rs1("t1_J3505")) Then
                            TOTAL3STR(4) = rs1("t1_J3505")
                        End If
                        If Not IsDBNull(rs1("t1_J3508")) Then
                            TOTAL3STR(5) = rs1("t1_J3508")
                        End If
                        If Not IsDBNull(rs1("t1_J3509")) Then
                            TOTAL3STR(6) = rs1("t1_J3509")
                        End If

                    End If

                    Dim strJ3501 As String
                    Dim strJ3502 As String
                    Dim strJ3503 As String
                    Dim strJ3504 As String
                    Dim strJ3505 As String
                    Dim strJ3506 As String
                    Dim strJ3507 As String
                    Dim strJ3508 As String
                    Dim strJ3509 As String

                    Dim strJ3510 As String
                    Dim strJ3511 As String
                    Dim strJ3512 As String
                    Dim strJ3513 As String
                    Dim strJ3514 As String
                    Dim strJ3515 As String
                    Dim strJ3516 As String

                    ' The values map by position: TOTAL1STR 0 to 8 become strJ3501 to strJ3509,
                    ' and TOTAL3STR 0 to 6 become strJ3510 to strJ3516.
                    strJ3501 = TOTAL1STR(0)
                    strJ3502 = TOTAL1STR(1)
                    strJ3503 = TOTAL1STR(2)
                    strJ3504 = TOTAL1STR(3)
                    strJ3505 = TOTAL1STR(4)
                    strJ3506 = TOTAL1STR(5)
                    strJ3507 = TOTAL1STR(6)
                    strJ3508 = TOTAL1STR(7)
                    strJ3509 = TOTAL1STR(8)

                    strJ3510 = TOTAL3STR(0)
                    strJ3511 = TOTAL3STR(1)
                    strJ3512 = TOTAL3STR(2)
                    strJ3513 = TOTAL3STR(3)
                    strJ3514 = TOTAL3STR(4)
                    strJ3515 = TOTAL3STR(5)
                    strJ3516 = TOTAL3STR(6)

                    ' JIS用FDWデータ格納配列へのデータ移行
                    OUTCNT = OUTCNT + 1
                    ' 配列サイズ変更 
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' OUTCNT was just incremented and the array widened. ReDim Preserve can only
                    ' grow the last dimension, so each record is one column of slots 0 to 200 and
                    ' earlier columns keep their values. Slot 0 takes the two-digit year of NENDO.
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")                 '＊＊＊ｹﾝｼﾞ用
                    ' Val, then a zero-padded format: TCD 5 becomes "05" and HCD 7 becomes "007".
                    JISYFDW(1, OUTCNT) = Val(rs!tb1_TCD).ToString("00")                            '都道府県コード
                    JISYFDW(2, OUTCNT) = Val(rs!tb1_HCD).ToString("000")                           '保険者番号

                    JISYFDW(3, OUTCNT) = "06"                                                      ' レコード番号
                    ' Slot 3 is the fixed record number, and slot 4 is the run day as six digits
                    ' (yyMMdd).
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                             '処理日付
                    ' The insurer's DIV is looked up through Refer2 and printed as a whole number.
                    ' If Val finds no leading number it returns 0, which prints as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs!tb1_HCD & " and TCD=" & rs!tb1_TCD)).ToString("0")

                    ' Slot 6 is a filler of 84 spaces. Slots not assigned below stay unset.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' J0001 is padded on the right with spaces while LenB reports under 10. For
                    ' example, a LenB of 6 gets 4 spaces. Longer values are kept unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(rs!tb1_J0001) < 10, rs!tb1_J0001 & New String(" "c, 10 - LenB(rs!tb1_J0001)), rs!tb1_J0001)
                    ' Each amount becomes 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) and then the 12-digit absolute value. For
                    ' example, -1234 gives "-000000001234" and 56 gives "0000000000056".
                    JISYFDW(77, OUTCNT) = If(rs!tb1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0011)).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rs!tb1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0012)).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs!tb1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0013)).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs!tb1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0014)).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs!tb1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0015)).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 0.12345 becomes 12345
                    ' and prints as "0000000012345".
                    JISYFDW(82, OUTCNT) = If(rs!tb1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(rs!tb1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0018)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rs!tb1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(rs!tb1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs!tb1_J0019)).ToString("000000000000"))

                    ' Slots 48 and 85 to 92 repeat the layout of slots 47 and 77 to 84, using the
                    ' DIV 27 companion values. Slot 90 is scaled by 100000 in the same way as slot
                    ' 82.
                    JISYFDW(48, OUTCNT) = If(LenB(strJ3501) < 10, strJ3501 & New String(" "c, 10 - LenB(strJ3501)), strJ3501)
                    JISYFDW(85, OUTCNT) = If(strJ3502 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3502)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(strJ3503 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3503)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(strJ3504 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3504)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(strJ3505 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3505)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(strJ3506 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3506)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(strJ3507 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3507 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3507 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(strJ3508 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3508)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(strJ3509 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3509)).ToString("000000000000"))

                    ' Slots 93 to 99 take the seven JISY08F22A values in the same 13-character
                    ' signed format.
                    JISYFDW(93, OUTCNT) = If(strJ3510 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3510)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3510)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(strJ3511 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3511)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3511)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(strJ3512 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3512)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3512)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(strJ3513 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3513)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3513)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(strJ3514 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3514)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3514)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(strJ3515 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3515)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3515)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(strJ3516 >= 0, "0" & Math.Abs(Decimal.Parse(strJ3516)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strJ3516)).ToString("000000000000"))

                End While

            End If

        Catch ex As Exception
            ' The method name is added as a prefix to the message, and the original exception is
            ' kept as InnerException.
            Throw New Exception("DJOY07025F06 " & ex.Message, ex)
        Finally
            ' Finally runs on both success and failure, so neither reader stays open after an
            ' error.
            If rs1 IsNot Nothing Then rs1.Dispose()
            '   オブジェクト格納メモリの解放 
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' This line is reached only when no exception was thrown. The records added to JISYFDW,
        ' and the new OUTCNT, are the method's real output.
        DJOY07025F06 = True

    End Function

    ''' <summary>
    ''' The code is parsed as an integer in the invariant culture, which accepts surrounding
    ''' whitespace and a leading sign. For example, " 013 " becomes "13" and "-5" stays "-5". A
    ''' decimal point, digit grouping or an empty string throws a FormatException.
    ''' </summary>
    Private Shared Function ToSqlNumber2(ByVal value As String) As String
        Return Decimal.Parse(value, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
