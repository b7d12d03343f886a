' Appends one fixed-layout output record to the shared JISYFDW array for each JISY08KF741 row of
' division 8 that matches a year range, a prefecture, a KBN and, when one is given, a single
' insurer. For each such row it reads the division 9 row with the same keys from the same table
' and the matching row of JISY08KF742, so their values sit beside the row's own amounts. Each
' record column holds a fixed field: header fields, 10-wide text fields and signed 13-character
' amount fields. OUTCNT is shared with the rest of the class, counts records and picks the record
' column to write, so repeated calls add after earlier output. Both readers come from
' dbj.ExecuteSql2 and are disposed before reuse and in Finally.
Partial Public Class FPDCLASSjH30

    '県民計/保険者国保
#Region "DJOY070411F02"
    ''' <summary>
    ''' Year bounds are compared with BETWEEN, so both ends are inclusive. Callers see either True
    ''' or a rethrown exception, because a failure never returns normally; a query that matches no
    ''' rows still returns True and appends nothing.
    ''' </summary>
    Function DJOY070411F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' dr walks the division 8 rows. dr1 is reused for the two per-row lookups and is disposed
        ' before each reuse.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim dr1 As Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strSQL1 As String = ""

        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0001 As tb1_J0001"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0014 As tb1_J0014"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0016 As tb1_J0016"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"

        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "
        strSQL += ", tb1.KBN  As tb1_KBN "

        strSQL += ", tb1.KBN As tb1_KBN"
        ' Every filter value is put into the SQL as a quoted literal with single quotes doubled,
        ' so a quote inside an argument stays part of the value.
        strSQL += " from JISY08KF741 As tb1 "

        ' VB treats Nothing = "" as True, so a Nothing insurer number also selects every insurer
        ' in the prefecture. Rows pass only if the insurer exists in 保険者マスタ and its 報告マスタ J_FPD is
        ' 1; a missing 報告マスタ row makes the subquery NULL and drops the row. Insurer codes 901 to
        ' 914 are excluded.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL += " where " _
                             + " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'  " _
                             + " and   tb1.TCD='" + Replace(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString, "'", "''") + "'" _
                             + "  and   tb1.DIV=8" _
                             + " and " _
                             + "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                             + "  and " _
                             + "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                             + " and " _
                             + "  HCD=tb1.HCD)=1" _
                             + "" _
                             + " and" _
                             + "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                             + "  " _
                             + " and " _
                             + "  tb1.KBN='" + Replace(gKBN, "'", "''") + "'"
        Else
            ' Same filter as the branch above, narrowed to the one insurer code given.
            strSQL += " where " _
                             + " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'  " _
                             + " and   tb1.TCD='" + Replace(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString, "'", "''") + "'" _
                             + "   and   tb1.HCD='" + Replace(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString, "'", "''") + "'" _
                             + "   and   tb1.DIV=8" _
                             + " and " _
                             + "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                             + "  and " _
                             + "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                             + " and " _
                             + "  HCD=tb1.HCD)=1" _
                             + "" _
                             + " and" _
                             + "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                             + "  " _
                             + " and " _
                             + "  tb1.KBN='" + Replace(gKBN, "'", "''") + "'"
        End If


        DJOY070411F02 = False

        Try
            ' An empty result skips the loop entirely, and no OUTCNT change is made.
            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                Do Until dr.Read = False
                    Dim wDate As DateTime
                    ' NENDO is read as a DateTime here and is used only to key the two lookups
                    ' below.
                    wDate = dr("tb1_NENDO")

                    strSQL1 = ""
                    strSQL1 += "SELECT" _
                             + " t1.J0001 As t1_J0001" _
                             + ",t1.J0011 As t1_J0011" _
                             + ",t1.J0012 As t1_J0012" _
                             + ",t1.J0013 As t1_J0013" _
                             + ",t1.J0014 As t1_J0014" _
                             + ",t1.J0015 As t1_J0015" _
                             + ",t1.J0016 As t1_J0016" _
                             + ",t1.J0017 As t1_J0017" _
                             + ",t1.J0018 As t1_J0018" _
                             + ",t1.J0019 As t1_J0019"

                    strSQL1 += " FROM JISY08KF741 As t1"

                    ' The lookup keys come from the current outer row. In the custom format, "/"
                    ' is replaced by the current culture's date separator, so the literal matches
                    ' NENDO only under a culture that uses "/".
                    strSQL1 = strSQL1 & " WHERE " _
                             & " t1.NENDO='" & wDate.ToString("yyyy/MM/dd") & "' AND" _
                             & " t1.TCD=" & dr("tb1_TCD") & " AND t1.HCD=" & dr("tb1_HCD") _
                             & " AND t1.KBN   = '" & Replace(CStr(dr("tb1_KBN")), "'", "''") & "'"

                    ' 1+8 evaluates to 9, so this reads the division 9 counterpart of the current
                    ' division 8 row.
                    strSQL1 += " AND t1.DIV=1+8"

                    If dr1 IsNot Nothing Then dr1.Dispose()
                    dr1 = dbj.ExecuteSql2(strSQL1)
                    ' When no DIV 9 row exists, or an amount column is NULL, the slot keeps "0"
                    ' and is written as zero.
                    Dim sbJ(10) As String
                    ' The Mod test is false only for k = 0, so slots 1 to 9 start as "0" while
                    ' slot 0 (the text field J0001) gets a value only from a read row. Slot 10 is
                    ' never used.
                    For k As Integer = 0 To 9
                        If k Mod 10 <> 0 Then sbJ(k) = "0"
                    Next
                    ' Only the first matching row is used; NULL columns leave their preset value
                    ' in place.
                    If dr1.HasRows = True AndAlso dr1.Read() Then
                        If IsDBNull(dr1("t1_J0001")) = False Then sbJ(0) = dr1("t1_J0001")
                        If IsDBNull(dr1("t1_J0011")) = False Then sbJ(1) = dr1("t1_J0011")
                        If IsDBNull(dr1("t1_J0012")) = False Then sbJ(2) = dr1("t1_J0012")
                        If IsDBNull(dr1("t1_J0013")) = False Then sbJ(3) = dr1("t1_J0013")
                        If IsDBNull(dr1("t1_J0014")) = False Then sbJ(4) = dr1("t1_J0014")
                        If IsDBNull(dr1("t1_J0015")) = False Then sbJ(5) = dr1("t1_J0015")
                        If IsDBNull(dr1("t1_J0016")) = False Then sbJ(6) = dr1("t1_J0016")
                        If IsDBNull(dr1("t1_J0017")) = False Then sbJ(7) = dr1("t1_J0017")
                        If IsDBNull(dr1("t1_J0018")) = False Then sbJ(8) = dr1("t1_J0018")
                        If IsDBNull(dr1("t1_J0019")) = False Then sbJ(9) = dr1("t1_J0019")
                    End If

                    strSQL1 = ""
                    ' The second lookup uses the same NENDO, TCD, HCD and KBN keys on JISY08KF742
                    ' but has no DIV filter. J1507 is not selected, so the eight slots map to
                    ' J1501–J1506, J1508 and J1509.
                    strSQL1 += "SELECT" _
                             + " t1.J1501 As t1_J1501" _
                             + ",t1.J1502 As t1_J1502" _
                             + ",t1.J1503 As t1_J1503" _
                             + ",t1.J1504 As t1_J1504" _
                             + ",t1.J1505 As t1_J1505" _
                             + ",t1.J1506 As t1_J1506" _
                             + ",t1.J1508 As t1_J1508" _
                             + ",t1.J1509 As t1_J1509"

                    strSQL1 += " FROM JISY08KF742 As t1"

                    strSQL1 = strSQL1 & " WHERE " _
                             & " t1.NENDO='" & wDate.ToString("yyyy/MM/dd") & "' AND" _
                             & " t1.TCD=" & dr("tb1_TCD") & " AND t1.HCD=" & dr("tb1_HCD") _
                             & " AND t1.KBN   = '" & Replace(CStr(dr("tb1_KBN")), "'", "''") & "'"

                    If dr1 IsNot Nothing Then dr1.Dispose()
                    dr1 = dbj.ExecuteSql2(strSQL1)

                    ' All eight slots start as "0", so a missing row or a NULL column is written
                    ' as a zero amount.
                    Dim sbS(8) As String
                    For k As Integer = 0 To 7
                        sbS(k) = "0"
                    Next
                    If dr1.HasRows = True AndAlso dr1.Read() Then
                        If IsDBNull(dr1("t1_J1501")) = False Then sbS(0) = dr1("t1_J1501")
                        If IsDBNull(dr1("t1_J1502")) = False Then sbS(1) = dr1("t1_J1502")
                        If IsDBNull(dr1("t1_J1503")) = False Then sbS(2) = dr1("t1_J1503")
                        If IsDBNull(dr1("t1_J1504")) = False Then sbS(3) = dr1("t1_J1504")
                        If IsDBNull(dr1("t1_J1505")) = False Then sbS(4) = dr1("t1_J1505")
                        If IsDBNull(dr1("t1_J1506")) = False Then sbS(5) = dr1("t1_J1506")
                        If IsDBNull(dr1("t1_J1508")) = False Then sbS(6) = dr1("t1_J1508")
                        If IsDBNull(dr1("t1_J1509")) = False Then sbS(7) = dr1("t1_J1509")
                    End If
                    ' The T values are the division 9 amounts and the S values are the JISY08KF742
                    ' amounts. They are written after the outer row's own J fields.
                    Dim T0001 As String = sbJ(0)
                    Dim T0011 As String = sbJ(1)
                    Dim T0012 As String = sbJ(2)
                    Dim T0013 As String = sbJ(3)
                    Dim T0014 As String = sbJ(4)
                    Dim T0015 As String = sbJ(5)
                    Dim T0016 As String = sbJ(6)
                    Dim T0017 As String = sbJ(7)
                    Dim T0018 As String = sbJ(8)
                    Dim T0019 As String = sbJ(9)

                    Dim S1501 As String = sbS(0)
                    Dim S1502 As String = sbS(1)
                    Dim S1503 As String = sbS(2)
                    Dim S1504 As String = sbS(3)
                    Dim S1505 As String = sbS(4)
                    Dim S1506 As String = sbS(5)
                    Dim S1508 As String = sbS(6)
                    Dim S1509 As String = sbS(7)

                    ' OUTCNT is incremented before use, so the new record is written to column
                    ' OUTCNT. That column index is the running count across calls.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, which is why records are
                    ' columns and the 201 field slots (0 to 200) are rows. Field slots that this
                    ' method does not assign are left for other code.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The year field is the last two digits of the NENDO year. For example, a
                    ' NENDO in 2019 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(dr("tb1_NENDO")).ToString("yy") '年度
                    ' Val drops non-numeric text, and the result is zero-padded. For example,
                    ' prefecture "1" becomes "01" and insurer "5" becomes "005".
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00") '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000") '保険者番号

                    JISYFDW(3, OUTCNT) = "02" '自治体コード

                    ' The report creation date is taken from the machine clock at run time, as six
                    ' digits, so rerunning on another day changes this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '報告作成日
                    ' The insurer's DIV is looked up through Refer2 and written without padding.
                    ' Val turns a non-numeric or empty result into 0, which is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0") '保険者国保
                    ' 84 spaces fill a fixed-width gap in the layout.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) 'フィラー


                    ' Text is right-padded with spaces until LenB reaches 10. A value whose LenB
                    ' is already 10 or more is kept as is and is not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dr("tb1_J0001")) < 10, dr("tb1_J0001") & New String(" "c, 10 - LenB(dr("tb1_J0001"))), dr("tb1_J0001"))                                                                                                                           'J00010	専門教育員に係る一般経費1	10
                    ' Amount fields are a sign character followed by 12 digits, 13 characters in
                    ' all. Zero or positive values get a leading "0", and negatives get a leading
                    ' "-". For example, 5678 becomes "0000000005678" and -1234 becomes
                    ' "-000000001234". Fractions are rounded to whole units by the "0" format.
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"))                                                                                       'J00110	専門教育員に係る一般経費1（一般機関控除額）	12
                    JISYFDW(78, OUTCNT) = If(dr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"))                                                                                       'J00120	専門教育員に係る一般経費2	12
                    JISYFDW(79, OUTCNT) = If(dr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"))                                                                                       'J00130	専門教育員に係る一般経費3	12

                    JISYFDW(80, OUTCNT) = If(dr("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"))                                                                                       'J00140	保険者一般経費1	12
                    JISYFDW(81, OUTCNT) = If(dr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"))                                                                                       'J00150	保険者一般経費2（保険料賦課・徴収に要する経費）	12
                    JISYFDW(82, OUTCNT) = If(dr("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000"))                                                                                       'J00160	保険者一般経費2（広報に要する経費）	12
                    ' This amount is multiplied by 100000 before formatting, so up to five decimal
                    ' places are kept as a scaled integer. For example, 0.12345 becomes 12345,
                    ' which is written as "0000000012345". The sign test uses the unscaled value,
                    ' which has the same sign.
                    JISYFDW(83, OUTCNT) = If(dr("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0017") * 100000)).ToString("000000000000"))                                                                    'J00170	保険者一般経費3（保健事業費のうち保健指導に要する経費）	12

                    JISYFDW(84, OUTCNT) = If(dr("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"))                                                                                       'J00180	保険者一般経費3（保健事業費のうち保健指導に要する経費以外の人件費相当額）	12
                    JISYFDW(85, OUTCNT) = If(dr("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"))                                                                                       'J00190	保険者一般経費3（保健事業費のうち保健指導に要する経費以外の経費）	12

                    ' T0001 comes from the division 9 row and is padded the same way as J0001.
                    JISYFDW(48, OUTCNT) = If(LenB(T0001) < 10, T0001 + New String(" "c, 10 - LenB(T0001)), T0001)                                                                                                                                                                   'T00010	健診（検診等）1	10
                    ' The T strings are compared with 0 through late binding, so a preset "0"
                    ' counts as zero and is written as "0000000000000".
                    JISYFDW(86, OUTCNT) = If(T0011 >= 0, "0" & Math.Abs(Decimal.Parse(T0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T0011)).ToString("000000000000"))                                                                                                                'T00110	健診（検診等）1（健診に係る経費）	12
                    JISYFDW(87, OUTCNT) = If(T0012 >= 0, "0" & Math.Abs(Decimal.Parse(T0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T0012)).ToString("000000000000"))                                                                                                                'T00120	健診（検診等）2（健診に係る経費）	12
                    JISYFDW(88, OUTCNT) = If(T0013 >= 0, "0" & Math.Abs(Decimal.Parse(T0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T0013)).ToString("000000000000"))                                                                                                                'T00130	健診（検診等）3（健診に係る経費）	12

                    JISYFDW(89, OUTCNT) = If(T0014 >= 0, "0" & Math.Abs(Decimal.Parse(T0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T0014)).ToString("000000000000"))                                                                                                                'T00140	健診（検診等）1（保健指導に係る経費）	12
                    JISYFDW(90, OUTCNT) = If(T0015 >= 0, "0" & Math.Abs(Decimal.Parse(T0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T0015)).ToString("000000000000"))                                                                                                                'T00150	健診（検診等）2（保健指導に係る経費）	12
                    JISYFDW(91, OUTCNT) = If(T0016 >= 0, "0" & Math.Abs(Decimal.Parse(T0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T0016)).ToString("000000000000"))                                                                                                                'T00160	健診（検診等）3（保健指導に係る経費）	12


                    ' As with J0017, this value is scaled by 100000 so that its fractional part
                    ' survives the integer format.
                    JISYFDW(92, OUTCNT) = If(T0017 >= 0, "0" & Math.Abs(Decimal.Parse(T0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T0017 * 100000)).ToString("000000000000"))                                                                                               'T00170	事業推進相当分（重複健診該当者数）（　％）	12
                    JISYFDW(93, OUTCNT) = If(T0018 >= 0, "0" & Math.Abs(Decimal.Parse(T0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T0018)).ToString("000000000000"))                                                                                                                'T00180	事業推進相当分（重複健診保健指導実施者数）（　％）	12

                    JISYFDW(94, OUTCNT) = If(T0019 >= 0, "0" & Math.Abs(Decimal.Parse(T0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T0019)).ToString("000000000000"))                                                                                                                'T00190	健診（検診等）（　％）	12

                    ' The S fields come from JISY08KF742 and use the same sign-plus-12-digit
                    ' layout.
                    JISYFDW(95, OUTCNT) = If(S1501 >= 0, "0" & Math.Abs(Decimal.Parse(S1501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S1501)).ToString("000000000000"))                                                                                                                'S15010	医療費通知（　％）に要する経費	12
                    JISYFDW(96, OUTCNT) = If(S1502 >= 0, "0" & Math.Abs(Decimal.Parse(S1502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S1502)).ToString("000000000000"))                                                                                                                'S15020	保健事業（データヘルス計画に基づく事業）（　）	12
                    JISYFDW(97, OUTCNT) = If(S1503 >= 0, "0" & Math.Abs(Decimal.Parse(S1503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S1503)).ToString("000000000000"))                                                                                                                'S15030	保健事業（データヘルス計画に基づく事業に該当しない事業）（　）	12
                    JISYFDW(98, OUTCNT) = If(S1504 >= 0, "0" & Math.Abs(Decimal.Parse(S1504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S1504)).ToString("000000000000"))                                                                                                                'S15040	後期高齢者支援金の納付事務費拠出分	12
                    JISYFDW(99, OUTCNT) = If(S1505 >= 0, "0" & Math.Abs(Decimal.Parse(S1505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S1505)).ToString("000000000000"))                                                                                                                'S15050	介護納付金の納付事務費拠出分	12
                    JISYFDW(100, OUTCNT) = If(S1506 >= 0, "0" & Math.Abs(Decimal.Parse(S1506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S1506)).ToString("000000000000"))                                                                                                                'S15060	その他経費	12
                    JISYFDW(101, OUTCNT) = If(S1508 >= 0, "0" & Math.Abs(Decimal.Parse(S1508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S1508)).ToString("000000000000"))                                                                                                                'S15080	後期高齢者医療制度以外に要する経費	12
                    JISYFDW(102, OUTCNT) = If(S1509 >= 0, "0" & Math.Abs(Decimal.Parse(S1509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(S1509)).ToString("000000000000"))                                                                                                                'S15090	国民健康保険制度に要する経費	12

                Loop
            End If

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' InnerException, so the failing step can still be traced.
            Throw New Exception("DJOY070411F02 " + ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop ends normally or throws.
            If dr1 IsNot Nothing Then dr1.Dispose()
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        '正常終了
        DJOY070411F02 = True

    End Function
#End Region


End Class
