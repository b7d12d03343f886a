' Builds fixed-layout output rows for the 事業拡充集計表（その２）report. DJOY070321F02 reads the DIV=8 rows
' of JISY08KF731 for one prefecture, a NENDO range and a KBN, optionally narrowed to one insurer.
' For each of those rows it fetches the matching DIV=9 row of the same table and the matching
' JISY08KF732 row. The three sources are formatted into one new column of the class-level array
' JISYFDW, and the class-level counter OUTCNT tracks the last column written. NumericCodeLiteral
' checks the prefecture and insurer codes that are placed unquoted into the SQL text. Any failure
' is rethrown with the method name prepended.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one JISYFDW column per qualifying DIV=8 row and returns True once the loop finishes.
    ''' An empty result set leaves JISYFDW and OUTCNT unchanged and still returns True. The two year
    ''' arguments bound NENDO inclusively through a text BETWEEN, gKBN must equal KBN exactly, and
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ may be empty to take every insurer of the prefecture.
    ''' </summary>
    Public Function DJOY070321F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' readFDW drives the outer loop, while readFM is reused for both per-row lookups. Both are
        ' declared outside the Try so the Finally block can dispose whichever is still open.
        Dim readFDW As System.Data.Odbc.OdbcDataReader = Nothing
        Dim readFM As System.Data.Odbc.OdbcDataReader = Nothing
        Dim Sql As String = ""
        Dim SqlFM As String = ""
        Dim 日付 As Date
        '
        '保険者数老人数及び保険者票、老人分割表
        '
        Sql = "Select "
        Sql = Sql & " tb1.NENDO As tb1_NENDO"
        Sql = Sql & ", tb1.TCD As tb1_TCD"
        Sql = Sql & ", tb1.HCD As tb1_HCD"
        Sql = Sql & ", tb1.J0001 As tb1_J0001"
        Sql = Sql & ", tb1.J0011 As tb1_J0011"
        Sql = Sql & ", tb1.J0012 As tb1_J0012"
        Sql = Sql & ", tb1.J0013 As tb1_J0013"
        Sql = Sql & ", tb1.J0014 As tb1_J0014"
        Sql = Sql & ", tb1.J0015 As tb1_J0015"
        Sql = Sql & ", tb1.J0016 As tb1_J0016"
        Sql = Sql & ", tb1.J0017 As tb1_J0017"
        Sql = Sql & ", tb1.J0018 As tb1_J0018"
        Sql = Sql & ", tb1.J0019 As tb1_J0019"
        Sql = Sql & ", tb1.NENDO  As tb1_NENDO "
        Sql = Sql & ", tb1.TCD  As tb1_TCD "
        Sql = Sql & ", tb1.HCD  As tb1_HCD "
        Sql = Sql & ", tb1.KBN  As tb1_KBN "
        Sql = Sql & ", tb1.KBN As tb1_KBN"
        Sql = Sql & " from JISY08KF731 As tb1 "
        ' An empty insurer code drops the HCD condition, so all insurers of the prefecture
        ' qualify. In VB, Nothing also compares equal to "" here.
        If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "") Then
            ' Both branches share the same filters: NENDO between the two year strings, DIV=8, the
            ' insurer present in 保険者マスタ, 報告マスタ.J_FPD equal to 1, HCD outside the text codes 901 to
            ' 914, and the given KBN. Text values are quoted with their single quotes doubled. The
            ' codes go through NumericCodeLiteral, which throws before any query runs if they are
            ' not all digits.
            Sql = Sql & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & NumericCodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and   tb1.DIV=8" & _
                         " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1" & _
                         " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filters as the other branch, plus tb1.HCD equal to the checked insurer code, so
            ' only that insurer's rows are read.
            Sql = Sql & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & NumericCodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & "  and   tb1.HCD=" & NumericCodeLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & "  and   tb1.DIV=8" & _
                         " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1" & _
                         " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        End If

        ' The Catch below rethrows every exception, so a call either throws or reaches the True
        ' assignment at the end.
        DJOY070321F02 = False

        Try

            readFDW = dbj.ExecuteSql2(Sql)

            ' With no matching rows the loop is skipped entirely and nothing is appended.
            If readFDW.HasRows Then

                While (readFDW.Read)

                    '
                    ' 事業拡充集計表（その２）票チェックポイント
                    '
                    日付 = CDate(readFDW("tb1_NENDO"))
                    ' NENDO was converted to a Date just above and is written back as yyyy/MM/dd
                    ' text for both lookups. In .NET the "/" in that pattern becomes the current
                    ' culture's date separator, so the text follows the machine's culture.
                    SqlFM = ""
                    SqlFM = SqlFM & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SqlFM = SqlFM & " FROM JISY08KF731 As t1"
                    ' The companion row is identified by the same NENDO, TCD, HCD and KBN as the
                    ' outer row. TCD and HCD come straight from the outer reader unquoted, while
                    ' KBN is quoted.
                    SqlFM = SqlFM & " WHERE " & " t1.NENDO='" & 日付.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & readFDW("tb1_TCD") & " AND t1.HCD=" & readFDW("tb1_HCD") & " AND t1.KBN   = '" & readFDW("tb1_KBN") & "'"
                    ' The database evaluates 1+8, so this selects the DIV=9 companion of the DIV=8
                    ' row being processed.
                    SqlFM = SqlFM & " AND t1.DIV=1+8"
                    ' readFM is reused on every iteration, so the previous reader is disposed
                    ' before the next query opens one. The Finally block handles the last reader.
                    If readFM IsNot Nothing Then readFM.Dispose()
                    readFM = dbj.ExecuteSql2(SqlFM)
                    ' Amount slots stay "0" when there is no DIV=9 row or when a column is NULL,
                    ' and are written as zero.
                    Dim TblVal1(10) As String
                    ' Slot 0 receives J0001 and slots 1 to 9 receive J0011 to J0019, in the same
                    ' order as the select list.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        TblVal1(k) = "0"
                    Next
                    ' Only the first returned row is read; any further DIV=9 rows for the same key
                    ' are ignored.
                    If readFM.HasRows Then
                        readFM.Read()
                        If Not IsDBNull(readFM("t1_J0001")) Then
                            TblVal1(0) = readFM("t1_J0001")
                        End If
                        If Not IsDBNull(readFM("t1_J0011")) Then
                            TblVal1(1) = readFM("t1_J0011")
                        End If

                        If Not IsDBNull(readFM("t1_J0012")) Then
                            TblVal1(2) = readFM("t1_J0012")
                        End If

                        If Not IsDBNull(readFM("t1_J0013")) Then
                            TblVal1(3) = readFM("t1_J0013")
                        End If

                        If Not IsDBNull(readFM("t1_J0014")) Then
                            TblVal1(4) = readFM("t1_J0014")
                        End If

                        If Not IsDBNull(readFM("t1_J0015")) Then
                            TblVal1(5) = readFM("t1_J0015")
                        End If

                        If Not IsDBNull(readFM("t1_J0016")) Then
                            TblVal1(6) = readFM("t1_J0016")
                        End If

                        If Not IsDBNull(readFM("t1_J0017")) Then
                            TblVal1(7) = readFM("t1_J0017")
                        End If

                        If Not IsDBNull(readFM("t1_J0018")) Then
                            TblVal1(8) = readFM("t1_J0018")
                        End If

                        If Not IsDBNull(readFM("t1_J0019")) Then
                            TblVal1(9) = readFM("t1_J0019")
                        End If

                    End If

                    '
                    ' 事業拡充集計表（その２）票チェックポイント
                    '
                    SqlFM = ""
                    SqlFM = SqlFM & "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    ' JISY08KF732 is matched on the same four keys with no DIV condition, and
                    ' again only its first row is used.
                    SqlFM = SqlFM & " FROM JISY08KF732 As t1"
                    SqlFM = SqlFM & " WHERE " & " t1.NENDO='" & 日付.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & readFDW("tb1_TCD") & " AND t1.HCD=" & readFDW("tb1_HCD") & " AND t1.KBN   = '" & readFDW("tb1_KBN") & "'"
                    If readFM IsNot Nothing Then readFM.Dispose()
                    readFM = dbj.ExecuteSql2(SqlFM)
                    Dim TblVal2(8) As String
                    ' All eight used slots start as "0", so a missing JISY08KF732 row or a NULL
                    ' column is output as zero. J1507 is not selected, so slots 6 and 7 hold J1508
                    ' and J1509.
                    For k As Integer = 0 To 7
                        TblVal2(k) = "0"
                    Next
                    If readFM.HasRows Then
                        readFM.Read()
                        If Not IsDBNull(readFM("t1_J1501")) Then
                            TblVal2(0) = readFM("t1_J1501")
                        End If
                        If Not IsDBNull(readFM("t1_J1502")) Then
                            TblVal2(1) = readFM("t1_J1502")
                        End If
                        If Not IsDBNull(readFM("t1_J1503")) Then
                            TblVal2(2) = readFM("t1_J1503")
                        End If
                        If Not IsDBNull(readFM("t1_J1504")) Then
                            TblVal2(3) = readFM("t1_J1504")
                        End If
                        If Not IsDBNull(readFM("t1_J1505")) Then
                            TblVal2(4) = readFM("t1_J1505")
                        End If
                        If Not IsDBNull(readFM("t1_J1506")) Then
                            TblVal2(5) = readFM("t1_J1506")
                        End If
                        If Not IsDBNull(readFM("t1_J1508")) Then
                            TblVal2(6) = readFM("t1_J1508")
                        End If
                        If Not IsDBNull(readFM("t1_J1509")) Then
                            TblVal2(7) = readFM("t1_J1509")
                        End If
                    End If

                    ' These strings are compared with 0 and parsed further down. The comparisons
                    ' rely on VB late binding to convert the text to a number.
                    Dim YFDW01 As String = TblVal1(0)
                    Dim YFDW02 As String = TblVal1(1)
                    Dim YFDW03 As String = TblVal1(2)
                    Dim YFDW04 As String = TblVal1(3)
                    Dim YFDW05 As String = TblVal1(4)
                    Dim YFDW06 As String = TblVal1(5)
                    Dim YFDW07 As String = TblVal1(6)
                    Dim YFDW08 As String = TblVal1(7)
                    Dim YFDW09 As String = TblVal1(8)
                    Dim YFDW10 As String = TblVal1(9)


                    Dim DFDW01 As String = TblVal2(0)
                    Dim DFDW02 As String = TblVal2(1)
                    Dim DFDW03 As String = TblVal2(2)
                    Dim DFDW04 As String = TblVal2(3)
                    Dim DFDW05 As String = TblVal2(4)
                    Dim DFDW06 As String = TblVal2(5)
                    Dim DFDW07 As String = TblVal2(6)
                    Dim DFDW08 As String = TblVal2(7)


                    ' OUTCNT lives outside this method, so successive calls keep appending after
                    ' earlier output. Each row is written at the column index reached after the
                    ' increment.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, so earlier columns
                    ' survive and every column keeps 201 field slots. The header fields filled
                    ' next render NENDO as a two-digit year, TCD as two digits and HCD as three;
                    ' for example 2019/04/01, 7 and 12 give "19", "07" and "012". They also hold
                    ' the fixed value "02", today's date as yyMMdd, the 保険者マスタ.DIV value from
                    ' Refer2 passed through Val as a whole number, and 84 spaces. Field 47 is the
                    ' name, padded with spaces to 10 when LenB reports less.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '
                    ' レコード区分(2)
                    '
                    JISYFDW(0, OUTCNT) = Date.Parse(readFDW("tb1_NENDO")).ToString("yy")
                    '
                    ' 都道府県番号(3-4)
                    '
                    JISYFDW(1, OUTCNT) = Val(readFDW("tb1_TCD")).ToString("00")
                    '
                    ' 保険者番号(5-7)
                    '
                    JISYFDW(2, OUTCNT) = Val(readFDW("tb1_HCD")).ToString("000")
                    '
                    ' 保険者区分(8)'
                    '
                    JISYFDW(3, OUTCNT) = "02"
                    '
                    ' 抽出年月日('9-14)
                    '
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '
                    ' 集計対象('15)
                    '
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & readFDW("tb1_HCD") & " and TCD=" & readFDW("tb1_TCD"))).ToString("0")
                    '
                    ' フィラー　('16)＋('153-717)
                    '
                    JISYFDW(6, OUTCNT) = Space(84)
                    '
                    '自動引き継ぎフィールド
                    '
                    JISYFDW(47, OUTCNT) = If(LenB(readFDW("tb1_J0001")) < 10, readFDW("tb1_J0001") & Space(10 - LenB(readFDW("tb1_J0001"))), readFDW("tb1_J0001")) '保険者名
                    ' Fields 77 to 85 come from the DIV=8 row itself. Each is a sign character,
                    ' "0" for zero or more and "-" otherwise, followed by the absolute value
                    ' rounded to 12 digits. For example, -345 becomes "-000000000345" and 1234
                    ' becomes "0000000001234", always 13 characters.
                    JISYFDW(77, OUTCNT) = If(readFDW("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(readFDW("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFDW("tb1_J0011"))).ToString("000000000000")) '老人分割表二度チェックエラー
                    JISYFDW(78, OUTCNT) = If(readFDW("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(readFDW("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFDW("tb1_J0012"))).ToString("000000000000")) '老人分割表り災チェックエラー
                    JISYFDW(79, OUTCNT) = If(readFDW("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(readFDW("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFDW("tb1_J0013"))).ToString("000000000000")) '老人分割表施術料チェックエラー
                    JISYFDW(80, OUTCNT) = If(readFDW("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(readFDW("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFDW("tb1_J0014"))).ToString("000000000000")) '老人分割表施術回数チェックエラー
                    JISYFDW(81, OUTCNT) = If(readFDW("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(readFDW("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFDW("tb1_J0015"))).ToString("000000000000")) '老人分割表療養費用額チェックエラー
                    JISYFDW(82, OUTCNT) = If(readFDW("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(readFDW("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFDW("tb1_J0016"))).ToString("000000000000")) '老人分割表一部負担金額等チェックエラー
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' survive the integer pattern. For example, 0.85321 becomes "0000000085321".
                    JISYFDW(83, OUTCNT) = If(readFDW("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(readFDW("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFDW("tb1_J0017") * 100000)).ToString("000000000000")) '老人分割表支給決定率チェックエラー
                    JISYFDW(84, OUTCNT) = If(readFDW("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(readFDW("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFDW("tb1_J0018"))).ToString("000000000000")) '老人分割表審査返戻件数チェックエラー
                    JISYFDW(85, OUTCNT) = If(readFDW("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(readFDW("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFDW("tb1_J0019"))).ToString("000000000000")) '老人分割表審査返戻金額チェックエラー

                    '-----老人票１２保険者票データ--------------------------------------------------------------------------------------------------------------------------------------------------------------
                    JISYFDW(48, OUTCNT) = If(LenB(YFDW01) < 10, YFDW01 & Space(10 - LenB(YFDW01)), YFDW01)
                    ' Fields 86 to 94 repeat the same layout for the DIV=9 values. A default "0"
                    ' renders as "0000000000000".
                    JISYFDW(86, OUTCNT) = If(YFDW02 >= 0, "0" & Math.Abs(Decimal.Parse(YFDW02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(YFDW02)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(YFDW03 >= 0, "0" & Math.Abs(Decimal.Parse(YFDW03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(YFDW03)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(YFDW04 >= 0, "0" & Math.Abs(Decimal.Parse(YFDW04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(YFDW04)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(YFDW05 >= 0, "0" & Math.Abs(Decimal.Parse(YFDW05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(YFDW05)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(YFDW06 >= 0, "0" & Math.Abs(Decimal.Parse(YFDW06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(YFDW06)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(YFDW07 >= 0, "0" & Math.Abs(Decimal.Parse(YFDW07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(YFDW07)).ToString("000000000000"))
                    ' Scaled by 100000 in the same way as field 83, so the DIV=9 value of J0017
                    ' keeps five decimal places.
                    JISYFDW(92, OUTCNT) = If(YFDW08 >= 0, "0" & Math.Abs(Decimal.Parse(YFDW08 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(YFDW08 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(YFDW09 >= 0, "0" & Math.Abs(Decimal.Parse(YFDW09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(YFDW09)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(YFDW10 >= 0, "0" & Math.Abs(Decimal.Parse(YFDW10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(YFDW10)).ToString("000000000000"))
                    '-----高額票１２保険者票データ--------------------------------------------------------------------------------------------------------------------------------------------------------------
                    JISYFDW(95, OUTCNT) = If(DFDW01 >= 0, "0" & Math.Abs(Decimal.Parse(DFDW01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DFDW01)).ToString("000000000000"))
                    ' Fields 95 to 102 take the eight JISY08KF732 values in order, using the same
                    ' sign-plus-12-digit layout.
                    JISYFDW(96, OUTCNT) = If(DFDW02 >= 0, "0" & Math.Abs(Decimal.Parse(DFDW02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DFDW02)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(DFDW03 >= 0, "0" & Math.Abs(Decimal.Parse(DFDW03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DFDW03)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(DFDW04 >= 0, "0" & Math.Abs(Decimal.Parse(DFDW04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DFDW04)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(DFDW05 >= 0, "0" & Math.Abs(Decimal.Parse(DFDW05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DFDW05)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(DFDW06 >= 0, "0" & Math.Abs(Decimal.Parse(DFDW06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DFDW06)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(DFDW07 >= 0, "0" & Math.Abs(Decimal.Parse(DFDW07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DFDW07)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(DFDW08 >= 0, "0" & Math.Abs(Decimal.Parse(DFDW08)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DFDW08)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and only the message gains the
            ' method name.
            Throw New Exception("DJOY070321F02 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so neither reader is left open when an exception
            ' propagates.
            If readFM IsNot Nothing Then readFM.Dispose()
            If Not (readFDW Is Nothing) Then
                readFDW.Dispose()
            End If
        End Try

        ' ----------------------------------
        '
        ' 正常終了の場合
        '
        ' ----------------------------------

        DJOY070321F02 = True

    End Function

    ''' <summary>
    ''' Returns the trimmed code for use as an unquoted SQL number. For example, " 13 " returns
    ''' "13".
    ''' </summary>
    Private Shared Function NumericCodeLiteral(ByVal value As String) As String
        ' A Nothing argument becomes "" and therefore fails the emptiness check below instead of
        ' throwing a NullReferenceException.
        Dim text As String = If(value, "").Trim()
        If text.Length = 0 Then
            Throw New ArgumentException("Numeric code is required.")
        End If
        ' Only ASCII 0 to 9 pass this check. Signs, decimal points, spaces inside the code and
        ' full-width digits all raise ArgumentException, so "1a" throws.
        For Each c As Char In text
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("Numeric code is invalid: " & text)
            End If
        Next
        ' Leading zeros are kept, so "013" stays "013" and the database interprets it as a number.
        Return text
    End Function

End Class
