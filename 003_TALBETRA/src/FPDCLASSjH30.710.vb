' Builds one fixed-layout output record for each JISY08F41B row that matches a NENDO range and a
' TCD, and optionally one HCD. Each record is appended to the class-level JISYFDW table, and
' OUTCNT is the record counter. For each outer row, two lookups use the same NENDO, TCD and HCD:
' the DIV=18 row of JISY08F41B and the JISY08F42B row. Each lookup uses only its first row and
' fills absent amounts with "0". The outer row feeds header columns 0 to 6 and columns 47 and 77
' to 85, the DIV=18 row feeds columns 48 and 86 to 94, and the JISY08F42B row feeds columns 95 to
' 102. Records pile up across calls because nothing here resets OUTCNT or JISYFDW.
Imports TALBETRA.CmnCode
Imports System.Data.Odbc


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends records to JISYFDW and OUTCNT and returns True once every matching row is written.
    ''' Any failure leaves as a wrapped exception, so a caller never sees False. If no rows match,
    ''' it returns True and adds nothing.
    ''' </summary>
    Public Function DJOY07046F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim dr1 As Odbc.OdbcDataReader = Nothing
        Dim sqlWhere As String = ""
        Dim s As String = ""
        ' The outer query reads the DIV=17 rows. The columns selected here are read straight from
        ' dr later, with no null check.
        sqlWhere = "Select "
        sqlWhere += " tb1.NENDO As tb1_NENDO"
        sqlWhere += ", tb1.TCD As tb1_TCD"
        sqlWhere += ", tb1.HCD As tb1_HCD"

        sqlWhere += ", tb1.J0001 As tb1_J0001"
        sqlWhere += ", tb1.J0011 As tb1_J0011"
        sqlWhere += ", tb1.J0012 As tb1_J0012"
        sqlWhere += ", tb1.J0013 As tb1_J0013"
        sqlWhere += ", tb1.J0014 As tb1_J0014"
        sqlWhere += ", tb1.J0015 As tb1_J0015"
        sqlWhere += ", tb1.J0016 As tb1_J0016"
        sqlWhere += ", tb1.J0017 As tb1_J0017"
        sqlWhere += ", tb1.J0018 As tb1_J0018"
        sqlWhere += ", tb1.J0019 As tb1_J0019"

        sqlWhere += ", tb1.NENDO  As tb1_NENDO "
        sqlWhere += ", tb1.TCD  As tb1_TCD "
        sqlWhere += ", tb1.HCD  As tb1_HCD "


        ' The two branches differ only in the extra HCD filter. An empty g保険者番号 means all insurers
        ' of the given TCD.
        sqlWhere += " from JISY08F41B As tb1 "
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row qualifies only if all of these hold: its HCD/TCD pair exists in 保険者マスタ, the
            ' matching 報告マスタ row has J_FPD=1, and HCD is none of '901' to '914'. Year bounds have
            ' single quotes doubled so the literal stays closed. The TCD literal comes from
            ' ToNumericCodeLiteral.
            sqlWhere &= " where " & " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" + ToNumericCodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and   tb1.DIV=17" & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)" & "=1" & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the branch above, with HCD also fixed through ToNumericCodeLiteral.
            sqlWhere &= " where " & " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" + ToNumericCodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & "  and   tb1.HCD=" + ToNumericCodeLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & "  and   tb1.DIV=17" & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)" & "=1" & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The return value starts False, but it is only ever seen as True, because failures
        ' rethrow.
        DJOY07046F04 = False
        Try
            ' dr stays open for the whole loop while dr1 runs further queries through the same
            ' dbj.
            dr = dbj.ExecuteSql2(sqlWhere)
            If dr.HasRows = True Then
                Do While dr.Read()
                    ' NENDO is typed as Date so the inner queries can format it as yyyy/MM/dd. The
                    ' outer column must convert to Date, or the assignment throws into the Catch.
                    Dim NENDO As Date = dr("tb1_NENDO")
                    s = ""
                    s += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    s += " FROM JISY08F41B As t1"
                    ' The inner lookup keys come from the outer row. TCD and HCD are appended
                    ' unquoted as they come from the reader.
                    s = s & " WHERE " & " t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr("tb1_TCD") & " AND t1.HCD=" & dr("tb1_HCD")
                    ' In SQL this evaluates to DIV=18, the companion row of the DIV=17 outer row.
                    s = s & " AND t1.DIV=1+17"
                    ' The previous reader is disposed before dr1 is reassigned, so at most one
                    ' inner reader is open at a time.
                    If dr1 IsNot Nothing Then dr1.Dispose()
                    dr1 = dbj.ExecuteSql2(s)
                    ' This holds 11 slots, but only 0 to 9 are used. An amount slot keeps "0" when
                    ' its column is null.
                    Dim t1_J00(10) As String
                    ' k runs 0 to 9, so the Mod test skips only slot 0. The name slot therefore
                    ' stays Nothing when the DIV=18 row is missing or its J0001 is null.
                    For k As Integer = 0 To 9
                        If k Mod 10 <> 0 Then t1_J00(k) = "0"
                    Next
                    ' Only the first matching row is read. If there is no row, the prefilled
                    ' defaults pass through unchanged.
                    If dr1.HasRows = True AndAlso dr1.Read() Then
                        If Not IsDBNull(dr1("t1_J0001")) Then
                            t1_J00(0) = dr1("t1_J0001")
                        End If
                        If Not IsDBNull(dr1("t1_J0011")) Then
                            t1_J00(1) = dr1("t1_J0011")
                        End If
                        If Not IsDBNull(dr1("t1_J0012")) Then
                            t1_J00(2) = dr1("t1_J0012")
                        End If
                        If Not IsDBNull(dr1("t1_J0013")) Then
                            t1_J00(3) = dr1("t1_J0013")
                        End If
                        If Not IsDBNull(dr1("t1_J0014")) Then
                            t1_J00(4) = dr1("t1_J0014")
                        End If
                        If Not IsDBNull(dr1("t1_J0015")) Then
                            t1_J00(5) = dr1("t1_J0015")
                        End If
                        If Not IsDBNull(dr1("t1_J0016")) Then
                            t1_J00(6) = dr1("t1_J0016")
                        End If
                        If Not IsDBNull(dr1("t1_J0017")) Then
                            t1_J00(7) = dr1("t1_J0017")
                        End If
                        If Not IsDBNull(dr1("t1_J0018")) Then
                            t1_J00(8) = dr1("t1_J0018")
                        End If
                        If Not IsDBNull(dr1("t1_J0019")) Then
                            t1_J00(9) = dr1("t1_J0019")
                        End If

                    End If
                    s = ""
                    ' J2507 is not selected. The eight columns J2501 to J2506, J2508 and J2509
                    ' fill slots 0 to 7 in that order.
                    s += "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    s += " FROM JISY08F42B As t1"
                    s = s & " WHERE " & " t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr("tb1_TCD") & " AND t1.HCD=" & dr("tb1_HCD")
                    ' Disposing the DIV=18 reader here means its values must already sit in
                    ' t1_J00, since they are read later from BUF01 to BUF10.
                    If dr1 IsNot Nothing Then dr1.Dispose()
                    dr1 = dbj.ExecuteSql2(s)
                    ' Eleven slots are declared and 0 to 7 are used. All eight get "0" first, so a
                    ' missing JISY08F42B row yields zero amounts.
                    Dim t1_J25(8) As String
                    For k As Integer = 0 To 7
                        t1_J25(k) = "0"
                    Next
                    If dr1.HasRows = True AndAlso dr1.Read() Then
                        If Not IsDBNull(dr1("t1_J2501")) Then
                            t1_J25(0) = dr1("t1_J2501")
                        End If
                        If Not IsDBNull(dr1("t1_J2502")) Then
                            t1_J25(1) = dr1("t1_J2502")
                        End If
                        If Not IsDBNull(dr1("t1_J2503")) Then
                            t1_J25(2) = dr1("t1_J2503")
                        End If
                        If Not IsDBNull(dr1("t1_J2504")) Then
                            t1_J25(3) = dr1("t1_J2504")
                        End If
                        If Not IsDBNull(dr1("t1_J2505")) Then
                            t1_J25(4) = dr1("t1_J2505")
                        End If
                        If Not IsDBNull(dr1("t1_J2506")) Then
                            t1_J25(5) = dr1("t1_J2506")
                        End If
                        If Not IsDBNull(dr1("t1_J2508")) Then
                            t1_J25(6) = dr1("t1_J2508")
                        End If
                        If Not IsDBNull(dr1("t1_J2509")) Then
                            t1_J25(7) = dr1("t1_J2509")
                        End If

                    End If
                    ' BUF01 goes to column 48. It is padded with spaces until LenB reaches 10; for
                    ' example, a LenB of 6 gets 4 spaces. Longer values are kept whole, not cut.
                    Dim BUF01 As String = t1_J00(0)
                    ' Each amount BUF is compared with 0 through implicit string-to-number
                    ' conversion. A value of zero or more gets a "0" prefix and a negative value
                    ' gets "-". The absolute value then follows as 12 digits, 13 characters in
                    ' all: 56 becomes "0000000000056" and -1234 becomes "-000000001234".
                    Dim BUF02 As String = t1_J00(1)
                    Dim BUF03 As String = t1_J00(2)
                    Dim BUF04 As String = t1_J00(3)
                    Dim BUF05 As String = t1_J00(4)
                    Dim BUF06 As String = t1_J00(5)
                    Dim BUF07 As String = t1_J00(6)
                    ' BUF08 carries J0017, the one amount multiplied by 100000 before formatting,
                    ' as is the outer row's J0017. For example, 0.25 becomes 25000, written
                    ' "0000000025000".
                    Dim BUF08 As String = t1_J00(7)
                    Dim BUF09 As String = t1_J00(8)
                    Dim BUF10 As String = t1_J00(9)
                    ' BUF11 to BUF18 fill columns 95 to 102 in order, with the same 13-character
                    ' signed layout.
                    Dim BUF11 As String = t1_J25(0)
                    Dim BUF12 As String = t1_J25(1)
                    Dim BUF13 As String = t1_J25(2)
                    Dim BUF14 As String = t1_J25(3)
                    Dim BUF15 As String = t1_J25(4)
                    Dim BUF16 As String = t1_J25(5)
                    Dim BUF17 As String = t1_J25(6)
                    Dim BUF18 As String = t1_J25(7)
                    ' OUTCNT is incremented before use, so this record lands at the new counter
                    ' value and never overwrites an earlier record.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, which is why the record
                    ' index is the second subscript. The table is reallocated once per row, with
                    ' 201 columns (0 to 200) per record.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is parsed again from the reader. "yy" keeps the last two digits, so a
                    ' NENDO of 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' Val turns the code into a number before zero-padding, so a TCD of 7 gives
                    ' "07". Codes already longer than the pattern keep all their digits.
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00")
                    ' The HCD gets three digits the same way, so 12 gives "012".
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000")
                    'ﾃﾞｰﾀ区分
                    JISYFDW(3, OUTCNT) = "04"
                    ' Column 4 is the date of the run, not of NENDO. Two calls on different days
                    ' write different values.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Refer2 fetches DIV from 保険者マスタ for this HCD/TCD pair. Val turns it into a
                    ' number and "0" prints it without padding, so "3" gives "3" and an empty
                    ' result gives "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")

                    ' Column 6 is 84 spaces. This method writes only columns 0 to 6, 47, 48 and 77
                    ' to 102 of each record.
                    JISYFDW(6, OUTCNT) = New String(CType(" ", Char), CType(84, Integer))

                    '歯疾患及び保健指導に係る事業費集計表（都道府県分）
                    '市町村名
                    'BUF22
                    'COBOL PICX(10),
                    JISYFDW(47, OUTCNT) = If(LenB(dr("tb1_J0001")) < 10, dr("tb1_J0001") & New String(CType(" ", Char), CType(10 - LenB(dr("tb1_J0001")), Integer)), dr("tb1_J0001"))
                    'BUF23
                    'COBOL 9(12),
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J0011") >= 0, "0" + (Math.Abs(Decimal.Parse(dr("tb1_J0011")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(dr("tb1_J0011")))).ToString("000000000000"))
                    'BUF24
                    'COBOL 9(12),
                    JISYFDW(78, OUTCNT) = If(dr("tb1_J0012") >= 0, "0" + (Math.Abs(Decimal.Parse(dr("tb1_J0012")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(dr("tb1_J0012")))).ToString("000000000000"))
                    'BUF25
                    'COBOL 9(12),
                    JISYFDW(79, OUTCNT) = If(dr("tb1_J0013") >= 0, "0" + (Math.Abs(Decimal.Parse(dr("tb1_J0013")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(dr("tb1_J0013")))).ToString("000000000000"))
                    'BUF26
                    'COBOL 9(12),
                    JISYFDW(80, OUTCNT) = If(dr("tb1_J0014") >= 0, "0" + (Math.Abs(Decimal.Parse(dr("tb1_J0014")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(dr("tb1_J0014")))).ToString("000000000000"))
                    'BUF27
                    'COBOL 9(12),
                    JISYFDW(81, OUTCNT) = If(dr("tb1_J0015") >= 0, "0" + (Math.Abs(Decimal.Parse(dr("tb1_J0015")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(dr("tb1_J0015")))).ToString("000000000000"))
                    'BUF28
                    'COBOL 9(12),
                    JISYFDW(82, OUTCNT) = If(dr("tb1_J0016") >= 0, "0" + (Math.Abs(Decimal.Parse(dr("tb1_J0016")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(dr("tb1_J0016")))).ToString("000000000000"))
                    'BUF29
                    'COBOL 9(12),
                    JISYFDW(83, OUTCNT) = If(dr("tb1_J0017") >= 0, "0" + (Math.Abs(Decimal.Parse(dr("tb1_J0017") * 100000))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(dr("tb1_J0017") * 100000))).ToString("000000000000"))
                    'BUF30
                    'COBOL 9(12),
                    JISYFDW(84, OUTCNT) = If(dr("tb1_J0018") >= 0, "0" + (Math.Abs(Decimal.Parse(dr("tb1_J0018")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(dr("tb1_J0018")))).ToString("000000000000"))
                    'BUF31
                    'COBOL 9(12),
                    JISYFDW(85, OUTCNT) = If(dr("tb1_J0019") >= 0, "0" + (Math.Abs(Decimal.Parse(dr("tb1_J0019")))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(dr("tb1_J0019")))).ToString("000000000000"))
                    '歯疾患及び保健指導に係る事業費集計表（市町村分）
                    '市町村名
                    'BUF44
                    'COBOL PICX(10),
                    JISYFDW(48, OUTCNT) = If(LenB(BUF01) < 10, BUF01 & New String(CType(" ", Char), CType(10 - LenB(BUF01), Integer)), BUF01)
                    'BUF45
                    'COBOL 9(12),
                    JISYFDW(86, OUTCNT) = If(BUF02 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF02))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF02))).ToString("000000000000"))
                    'BUF46
                    'COBOL 9(12),
                    JISYFDW(87, OUTCNT) = If(BUF03 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF03))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF03))).ToString("000000000000"))
                    'BUF47
                    'COBOL 9(12),
                    JISYFDW(88, OUTCNT) = If(BUF04 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF04))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF04))).ToString("000000000000"))
                    'BUF48
                    'COBOL 9(12),
                    JISYFDW(89, OUTCNT) = If(BUF05 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF05))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF05))).ToString("000000000000"))
                    'BUF49
                    'COBOL 9(12),
                    JISYFDW(90, OUTCNT) = If(BUF06 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF06))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF06))).ToString("000000000000"))
                    'BUF50
                    'COBOL 9(12),
                    JISYFDW(91, OUTCNT) = If(BUF07 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF07))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF07))).ToString("000000000000"))
                    'BUF51
                    'COBOL 9(12),
                    JISYFDW(92, OUTCNT) = If(BUF08 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF08 * 100000))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF08 * 100000))).ToString("000000000000"))
                    'BUF52
                    'COBOL 9(12),
                    JISYFDW(93, OUTCNT) = If(BUF09 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF09))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF09))).ToString("000000000000"))
                    'BUF53
                    'COBOL 9(12),
                    JISYFDW(94, OUTCNT) = If(BUF10 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF10))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF10))).ToString("000000000000"))

                    '保健衛生普及宣伝及び栄養普及費集計表（都道府県分）
                    'BUF55
                    'COBOL 9(12),
                    JISYFDW(95, OUTCNT) = If(BUF11 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF11))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF11))).ToString("000000000000"))
                    'BUF56
                    'COBOL 9(12),
                    JISYFDW(96, OUTCNT) = If(BUF12 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF12))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF12))).ToString("000000000000"))
                    'BUF57
                    'COBOL 9(12),
                    JISYFDW(97, OUTCNT) = If(BUF13 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF13))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF13))).ToString("000000000000"))
                    'BUF58
                    'COBOL 9(12),
                    JISYFDW(98, OUTCNT) = If(BUF14 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF14))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF14))).ToString("000000000000"))
                    'BUF59
                    'COBOL 9(12),
                    JISYFDW(99, OUTCNT) = If(BUF15 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF15))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF15))).ToString("000000000000"))
                    'BUF60
                    'COBOL 9(12),
                    JISYFDW(100, OUTCNT) = If(BUF16 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF16))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF16))).ToString("000000000000"))
                    'BUF61
                    'COBOL 9(12),
                    JISYFDW(101, OUTCNT) = If(BUF17 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF17))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF17))).ToString("000000000000"))
                    'BUF62
                    'COBOL 9(12),
                    JISYFDW(102, OUTCNT) = If(BUF18 >= 0, "0" + (Math.Abs(Decimal.Parse(BUF18))).ToString("000000000000"), "-" + (Math.Abs(Decimal.Parse(BUF18))).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner exception. Records appended before the failure stay in JISYFDW and OUTCNT.
            Throw New Exception("DJOY07046F04 " & ex.Message, ex)
        Finally
            ' Both readers are disposed on success and on failure, and the inner one is closed
            ' before the outer one.
            If dr1 IsNot Nothing Then dr1.Dispose()
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' This is reached only when no exception was thrown, even if no rows were found.
        DJOY07046F04 = True
    End Function

End Class
