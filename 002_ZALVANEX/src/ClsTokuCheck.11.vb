' Checks one month of GETUB02 figures against fixed rules and against the same insurer's previous
' month, and appends one result row per record to the shared GETUERRW grid. CHKGB12_32 builds a
' self-join query in which tb1 is the selected month and tb2 is the row one month earlier with the
' same NENDO, TCD and HCD. The query is filtered by the global year, month and TCD, and then by
' either one HCD or every insurer flagged in 保険者マスタ. For each row the function buffers the
' previous-month values, decides whether the row belongs to the prior-year sheet, and writes check
' codes, current values, comparison values and ○/△ marks into fixed slots. OUTCNT and GETUERRW are
' shared with the rest of the class, so rows from earlier checks are kept and new rows are
' appended after them.
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck
    ''' <summary>
    '''NENDO00001 NENDO
    '''STUKI00002 TUKI
    '''TTCD00003 TCD
    '''THCD00004 HCD
    '''[0B246]00005 G0B246
    '''[0B279]00006 G0B279
    '''[0B254]00007 G0B254
    '''[0B255]00008 G0B255
    '''[0B280]00009 G0B280
    '''[0B278]00010 G0B278
    '''[0B282]00011 G0B282
    '''[0B285]00012 G0B285
    '''[0B288]00013 G0B288
    '''[0B220]00014 G0B220
    '''[0B231]00015 G0B231
    '''[0B235]00016 G0B235
    '''[0B222]00017 G0B222
    '''[0B299]00018 G0B299
    '''[0B226]00019 G0B226
    '''[0B244]00020 G0B244
    '''[0B229]00021 G0B229
    '''[0B316]00022 G0B316
    '''[0B259]00023 G0B259
    '''[0B256]00024 G0B256
    '''[0B260]00025 G0B260
    '''[0B257]00026 G0B257
    '''[0B250]00027 G0B250
    '''[0B258]00028 G0B258
    '''[0B253]00029 G0B253
    ''' </summary>
    Public Function CHKGB12_32(ByVal g選択 As Integer) As Boolean

        ' The result stays False until the whole result set has been processed. Any failure leaves
        ' through the rethrow in the Catch block, so a caller sees an exception rather than a
        ' False return.
        CHKGB12_32 = False

        ' The reader starts as Nothing so that the Finally block can tell whether a reader was
        ' ever opened and still needs disposing.
        Dim OdrGETUB02 As OdbcDataReader = Nothing

        Dim wNENDO As Date
        Dim wKI As Decimal
        Dim wNENN As Decimal
        Dim wNENNA As Decimal
        Dim wGAKI As Decimal
        Dim sRsGETUB02 As String = ""

        ' tb1 is the month being checked and tb2 is the same table one month earlier. The tb1_ and
        ' tb2_ prefixes keep the two sets of identically named columns apart when they are read by
        ' name. Because the join is a LEFT JOIN, a month with no earlier row still returns a row,
        ' with every tb2 column NULL.
        sRsGETUB02 = "SELECT " &
            " tb1.NENDO As tb1_NENDO" &
            ", tb1.TUKI As tb1_TUKI" &
            ", tb1.TCD As tb1_TCD" &
            ", tb1.HCD As tb1_HCD" &
            ", tb1.G0B246 As tb1_G0B246" &
            ", tb1.G0B279 As tb1_G0B279" &
            ", tb1.G0B254 As tb1_G0B254" &
            ", tb1.G0B255 As tb1_G0B255" &
            ", tb1.G0B280 As tb1_G0B280" &
            ", tb1.G0B278 As tb1_G0B278" &
            ", tb1.G0B282 As tb1_G0B282" &
            ", tb1.G0B285 As tb1_G0B285" &
            ", tb1.G0B288 As tb1_G0B288" &
            ", tb1.G0B220 As tb1_G0B220" &
            ", tb1.G0B231 As tb1_G0B231" &
            ", tb1.G0B235 As tb1_G0B235" &
            ", tb1.G0B222 As tb1_G0B222" &
            ", tb1.G0B299 As tb1_G0B299" &
            ", tb1.G0B226 As tb1_G0B226" &
            ", tb1.G0B244 As tb1_G0B244" &
            ", tb1.G0B229 As tb1_G0B229" &
            ", tb1.G0B316 As tb1_G0B316" &
            ", tb1.G0B259 As tb1_G0B259" &
            ", tb1.G0B256 As tb1_G0B256" &
            ", tb1.G0B260 As tb1_G0B260" &
            ", tb1.G0B257 As tb1_G0B257" &
            ", tb1.G0B250 As tb1_G0B250" &
            ", tb1.G0B258 As tb1_G0B258" &
            ", tb1.G0B253 As tb1_G0B253" &
            ", tb2.G0B254 As tb2_G0B254" &
            ", tb2.G0B255 As tb2_G0B255" &
            ", tb2.G0B280 As tb2_G0B280" &
            ", tb2.G0B278 As tb2_G0B278" &
            ", tb2.G0B280 As tb2_G0B280" &
            ", tb2.G0B220 As tb2_G0B220" &
            ", tb2.G0B231 As tb2_G0B231" &
            ", tb2.G0B235 As tb2_G0B235" &
            ", tb2.G0B222 As tb2_G0B222" &
            ", tb2.G0B299 As tb2_G0B299" &
            ", tb2.G0B226 As tb2_G0B226" &
            ", tb2.G0B244 As tb2_G0B244" &
            ", tb2.G0B229 As tb2_G0B229" &
            ", tb2.G0B246 As tb2_G0B246" &
            ", tb2.G0B316 As tb2_G0B316" &
            ", tb2.G0B259 As tb2_G0B259" &
            ", tb2.G0B256 As tb2_G0B256" &
            ", tb2.G0B260 As tb2_G0B260" &
            ", tb2.G0B257 As tb2_G0B257" &
            ", tb2.G0B250 As tb2_G0B250" &
            ", tb2.G0B258 As tb2_G0B258" &
            ", tb2.G0B253 As tb2_G0B253" &
            " FROM GETUB02 As tb1 " &
            " LEFT JOIN GETUB02 As tb2" &
            " ON(tb1.NENDO=tb2.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.TUKI=(tb1.TUKI + interval '-1 month'))"
        ' NENDO and TUKI are quoted with embedded single quotes doubled, while TCD and HCD are
        ' written unquoted as numbers. g選択 is written as a literal, so the database evaluates
        ' either the 0 branch (a single HCD from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) or the 1 branch (insurers whose
        ' master SEL is 1). Any other value makes both branches false, so no rows are returned.
        ' Only HCD values from 300 through 887 are checked.
        sRsGETUB02 = sRsGETUB02 & " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TUKI='" & Replace(CStr(gﾈﾝｹﾞﾂ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
            " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) " &
            "AND tb1.HCD between 300 AND 887 "

        Try
            ' Any error from the database call is caught below and rethrown with the method name
            ' as a prefix.
            OdrGETUB02 = dbj.ExecuteSql2(sRsGETUB02)

            ' With no matching rows, nothing is appended to GETUERRW and the function still
            ' returns True.
            If OdrGETUB02.HasRows Then
                Do While OdrGETUB02.Read

                    wNENDO = CDate(OdrGETUB02.Item("tb1_NENDO"))
                    ' A fresh 44-slot buffer is created for each row, so previous-month values
                    ' never carry over between insurers. Every slot starts as "0", so when tb2 is
                    ' NULL (no earlier month) each comparison is made against zero.
                    Dim RsG0B015(44 - 1) As String
                    For i0 = 0 To 43
                        RsG0B015(i0) = "0"
                    Next
                    If OdrGETUB02.HasRows Then
                        ' Each previous-month column is copied into one slot or an adjacent pair
                        ' of slots. The checks below read slots 0, 1, 3 and 5, and then every odd
                        ' slot from 9 through 41. The reader value is stored as a string and
                        ' converted back when it is compared.
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B254")) = False Then
                            RsG0B015(0) = OdrGETUB02.Item("tb2_G0B254")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B255")) = False Then
                            RsG0B015(1) = OdrGETUB02.Item("tb2_G0B255")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B255")) = False Then
                            RsG0B015(2) = OdrGETUB02.Item("tb2_G0B255")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B280")) = False Then
                            RsG0B015(3) = OdrGETUB02.Item("tb2_G0B280")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B280")) = False Then
                            RsG0B015(4) = OdrGETUB02.Item("tb2_G0B280")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B278")) = False Then
                            RsG0B015(5) = OdrGETUB02.Item("tb2_G0B278")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B278")) = False Then
                            RsG0B015(6) = OdrGETUB02.Item("tb2_G0B278")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B280")) = False Then
                            RsG0B015(7) = OdrGETUB02.Item("tb2_G0B280")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B280")) = False Then
                            RsG0B015(8) = OdrGETUB02.Item("tb2_G0B280")
                        End If
                        ' From here on, slot pairs follow the tb2 select order (G0B220, G0B231,
                        ' G0B235 and so on), two slots per column, ending with G0B253 in slots 41
                        ' and 42.
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B220")) = False Then
                            RsG0B015(9) = OdrGETUB02.Item("tb2_G0B220")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B220")) = False Then
                            RsG0B015(10) = OdrGETUB02.Item("tb2_G0B220")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B231")) = False Then
                            RsG0B015(11) = OdrGETUB02.Item("tb2_G0B231")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B231")) = False Then
                            RsG0B015(12) = OdrGETUB02.Item("tb2_G0B231")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B235")) = False Then
                            RsG0B015(13) = OdrGETUB02.Item("tb2_G0B235")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B235")) = False Then
                            RsG0B015(14) = OdrGETUB02.Item("tb2_G0B235")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B222")) = False Then
                            RsG0B015(15) = OdrGETUB02.Item("tb2_G0B222")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B222")) = False Then
                            RsG0B015(16) = OdrGETUB02.Item("tb2_G0B222")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B299")) = False Then
                            RsG0B015(17) = OdrGETUB02.Item("tb2_G0B299")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B299")) = False Then
                            RsG0B015(18) = OdrGETUB02.Item("tb2_G0B299")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B226")) = False Then
                            RsG0B015(19) = OdrGETUB02.Item("tb2_G0B226")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B226")) = False Then
                            RsG0B015(20) = OdrGETUB02.Item("tb2_G0B226")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B244")) = False Then
                            RsG0B015(21) = OdrGETUB02.Item("tb2_G0B244")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B244")) = False Then
                            RsG0B015(22) = OdrGETUB02.Item("tb2_G0B244")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B229")) = False Then
                            RsG0B015(23) = OdrGETUB02.Item("tb2_G0B229")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B229")) = False Then
                            RsG0B015(24) = OdrGETUB02.Item("tb2_G0B229")
                        End If
                        ' G0B246 falls into slots 25 and 26 here, even though it appears earlier
                        ' in the tb1 column list. Its previous-month value is therefore read from
                        ' slot 25, not slot 0.
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B246")) = False Then
                            RsG0B015(25) = OdrGETUB02.Item("tb2_G0B246")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B246")) = False Then
                            RsG0B015(26) = OdrGETUB02.Item("tb2_G0B246")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B316")) = False Then
                            RsG0B015(27) = OdrGETUB02.Item("tb2_G0B316")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B316")) = False Then
                            RsG0B015(28) = OdrGETUB02.Item("tb2_G0B316")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B259")) = False Then
                            RsG0B015(29) = OdrGETUB02.Item("tb2_G0B259")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B259")) = False Then
                            RsG0B015(30) = OdrGETUB02.Item("tb2_G0B259")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B256")) = False Then
                            RsG0B015(31) = OdrGETUB02.Item("tb2_G0B256")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B256")) = False Then
                            RsG0B015(32) = OdrGETUB02.Item("tb2_G0B256")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B260")) = False Then
                            RsG0B015(33) = OdrGETUB02.Item("tb2_G0B260")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B260")) = False Then
                            RsG0B015(34) = OdrGETUB02.Item("tb2_G0B260")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B257")) = False Then
                            RsG0B015(35) = OdrGETUB02.Item("tb2_G0B257")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B257")) = False Then
                            RsG0B015(36) = OdrGETUB02.Item("tb2_G0B257")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B250")) = False Then
                            RsG0B015(37) = OdrGETUB02.Item("tb2_G0B250")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B250")) = False Then
                            RsG0B015(38) = OdrGETUB02.Item("tb2_G0B250")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B258")) = False Then
                            RsG0B015(39) = OdrGETUB02.Item("tb2_G0B258")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B258")) = False Then
                            RsG0B015(40) = OdrGETUB02.Item("tb2_G0B258")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B253")) = False Then
                            RsG0B015(41) = OdrGETUB02.Item("tb2_G0B253")
                        End If
                        If IsDBNull(OdrGETUB02.Item("tb2_G0B253")) = False Then
                            RsG0B015(42) = OdrGETUB02.Item("tb2_G0B253")
                        End If

                    End If
                    ' wKI is 20 when the month part of TUKI is 04 or 05 and the TUKI year differs
                    ' from the NENDO year. In every other case it is 21. For example, a TUKI in
                    ' month 05 whose year is one more than the NENDO year gives 20, and a TUKI in
                    ' month 05 of the NENDO year gives 21.
                    wKI = If(((DateTime.Parse(CStr(OdrGETUB02.Item("tb1_TUKI"))).ToString("yyyyMMdd").Substring(4, 2) = "04" Or DateTime.Parse(CStr(OdrGETUB02.Item("tb1_TUKI"))).ToString("yyyyMMdd").Substring(4, 2) = "05") And DateTime.Parse(CStr(OdrGETUB02.Item("tb1_NENDO"))).ToString("yyyy") <> DateTime.Parse(CStr(OdrGETUB02.Item("tb1_TUKI"))).ToString("yyyy")), 20, 21)
                    ' wNENN (the NENDO year), wNENNA (the TUKI year) and wGAKI (the TUKI month
                    ' number) drive the code-selection conditions below.
                    wNENN = CDec(DateTime.Parse(CStr(OdrGETUB02.Item("tb1_NENDO"))).ToString("yyyy"))
                    wNENNA = CDec(DateTime.Parse(CStr(OdrGETUB02.Item("tb1_TUKI"))).ToString("yyyy"))
                    ' wGAKI is a Decimal, but it is later compared with strings such as "04". Late
                    ' binding converts those strings to numbers, so "04" matches month 4.
                    wGAKI = CDec(DateTime.Parse(CStr(OdrGETUB02.Item("tb1_TUKI"))).ToString("MM"))

                    ' OUTCNT is incremented before use, so each qualifying row fills the next
                    ' column after any rows already in the grid.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension. The 401 attribute slots (0
                    ' to 400) stay fixed while the row dimension grows, and rows written by
                    ' earlier calls are kept.
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    ' Slot 0 holds NENDO and slot 1 holds TUKI, both as yyyy/MM/dd. Slots 2 and 3
                    ' hold TCD and HCD, and slot 4 holds wKI as text.
                    GETUERRW(0, OUTCNT) = DateTime.Parse(CStr(OdrGETUB02.Item("tb1_NENDO"))).ToString("yyyy/MM/dd")
                    If IsDBNull(OdrGETUB02.Item("tb1_TUKI")) = False Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(CStr(OdrGETUB02.Item("tb1_TUKI"))).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = CStr(OdrGETUB02.Item("tb1_TCD"))
                    GETUERRW(3, OUTCNT) = CStr(OdrGETUB02.Item("tb1_HCD"))

                    GETUERRW(4, OUTCNT) = CStr(wKI)
                    ' Slot 5 carries the sheet label, and the prior-year label is chosen exactly
                    ' when wKI is 20.
                    GETUERRW(5, OUTCNT) = If(wKI = 20, "事業月報Ｂ表（前年）", "事業月報Ｂ表")
                    ' Each check uses four slots spaced 84 apart: the check code at n, the current
                    ' value at n+84, the comparison value at n+168 and the ○/△ mark at n+252. For
                    ' example, code slot 7 pairs with slots 91, 175 and 259. This first check is
                    ' written for every row and compares two columns of the same month for
                    ' equality.
                    GETUERRW(7, OUTCNT) = "EGB1115"
                    GETUERRW(91, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B246")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B279")).ToString("#,0")
                    ' The two reader values are compared through late binding, and ○ means they
                    ' are equal.
                    GETUERRW(259, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B246") = OdrGETUB02.Item("tb1_G0B279"), "○", "△")

                    ' In month 4 of a TUKI year equal to the NENDO year, there is no earlier month
                    ' in the same NENDO to compare with, so the code slot is left blank. In every
                    ' other month the code is set. The value comparison is still written either
                    ' way.
                    GETUERRW(9, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1116")
                    GETUERRW(93, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B254")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(RsG0B015(0)).ToString("#,0")
                    ' The current value must be at least the previous month's value. When there is
                    ' no earlier row, the comparison is against the buffer default of "0".
                    GETUERRW(261, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B254") >= RsG0B015(0), "○", "△")

                    GETUERRW(10, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1118")
                    GETUERRW(94, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B255")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(RsG0B015(1)).ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B255") >= RsG0B015(1), "○", "△")

                    GETUERRW(11, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1122")
                    GETUERRW(95, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B280")).ToString("#,0")
                    ' This check, and the equality check at code slot 13, both take their
                    ' previous-month value from slot 3 (G0B280).
                    GETUERRW(179, OUTCNT) = Val(RsG0B015(3)).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B280") >= RsG0B015(3), "○", "△")

                    ' Codes 12 and 13 are set only for months 4 and 5 of a TUKI year that differs
                    ' from the NENDO year, which is the same window that sets wKI to 20. For
                    ' example, month 05 one year after NENDO sets the code, and month 05 of the
                    ' NENDO year leaves it blank.
                    GETUERRW(12, OUTCNT) = If(wNENNA <> wNENN And wGAKI >= "04" And wGAKI <= "05", "EGB1128", "")
                    GETUERRW(96, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B278")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(RsG0B015(5)).ToString("#,0")
                    ' Unlike the at-least checks, this check and the one for code slot 13 require
                    ' the current value to equal the previous month's value exactly.
                    GETUERRW(264, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B278") = RsG0B015(5), "○", "△")

                    GETUERRW(13, OUTCNT) = If(wNENNA <> wNENN And wGAKI >= "04" And wGAKI <= "05", "EGB1137", "")
                    GETUERRW(97, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B280")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = Val(RsG0B015(3)).ToString("#,0")
                    GETUERRW(265, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B280") = RsG0B015(3), "○", "△")

                    ' Codes 14 to 16 are set only for month 5 of a TUKI year that differs from the
                    ' NENDO year. Their values must be exactly zero, which is why the comparison
                    ' column is a fixed 0 rather than a previous-month value.
                    GETUERRW(14, OUTCNT) = If(wNENNA <> wNENN And wGAKI = "05", "EGB1145", "")
                    GETUERRW(98, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B282")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = (0).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B282") = 0, "○", "△")

                    GETUERRW(15, OUTCNT) = If(wNENNA <> wNENN And wGAKI = "05", "EGB1147", "")
                    GETUERRW(99, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B285")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = (0).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B285") = 0, "○", "△")

                    GETUERRW(16, OUTCNT) = If(wNENNA <> wNENN And wGAKI = "05", "EGB1148", "")
                    GETUERRW(100, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B288")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = (0).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B288") = 0, "○", "△")

                    ' Code slots 17 through 33 follow the same pattern as slot 9: the code is
                    ' blank only in month 4 of the NENDO year, and the current value must be at
                    ' least the previous month's value in the matching odd buffer slot.
                    GETUERRW(17, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1166")
                    GETUERRW(101, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B220")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(RsG0B015(9)).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B220") >= RsG0B015(9), "○", "△")

                    GETUERRW(18, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1167")
                    GETUERRW(102, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B231")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = Val(RsG0B015(11)).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B231") >= RsG0B015(11), "○", "△")

                    GETUERRW(19, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1182")
                    GETUERRW(103, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B235")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(RsG0B015(13)).ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B235") >= RsG0B015(13), "○", "△")

                    GETUERRW(20, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1189")
                    GETUERRW(104, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B222")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = Val(RsG0B015(15)).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B222") >= RsG0B015(15), "○", "△")

                    GETUERRW(21, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1193")
                    GETUERRW(105, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B299")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(RsG0B015(17)).ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B299") >= RsG0B015(17), "○", "△")

                    GETUERRW(22, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1210")
                    GETUERRW(106, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B226")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = Val(RsG0B015(19)).ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B226") >= RsG0B015(19), "○", "△")

                    GETUERRW(23, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1211")
                    GETUERRW(107, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B244")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(RsG0B015(21)).ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B244") >= RsG0B015(21), "○", "△")

                    GETUERRW(24, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1212")
                    GETUERRW(108, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B229")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = Val(RsG0B015(23)).ToString("#,0")
                    GETUERRW(276, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B229") >= RsG0B015(23), "○", "△")

                    GETUERRW(25, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1218")
                    ' Code slot 25 shows G0B246 again, this time against its previous-month value,
                    ' whereas code slot 7 compared it with G0B279 in the same month.
                    GETUERRW(109, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B246")).ToString("#,0")
                    GETUERRW(193, OUTCNT) = Val(RsG0B015(25)).ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B246") >= RsG0B015(25), "○", "△")

                    GETUERRW(26, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1249")
                    GETUERRW(110, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B316")).ToString("#,0")
                    GETUERRW(194, OUTCNT) = Val(RsG0B015(27)).ToString("#,0")
                    GETUERRW(278, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B316") >= RsG0B015(27), "○", "△")

                    GETUERRW(27, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1253")
                    GETUERRW(111, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B259")).ToString("#,0")
                    GETUERRW(195, OUTCNT) = Val(RsG0B015(29)).ToString("#,0")
                    GETUERRW(279, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B259") >= RsG0B015(29), "○", "△")

                    GETUERRW(28, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1255")
                    GETUERRW(112, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B256")).ToString("#,0")
                    GETUERRW(196, OUTCNT) = Val(RsG0B015(31)).ToString("#,0")
                    GETUERRW(280, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B256") >= RsG0B015(31), "○", "△")

                    GETUERRW(29, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1256")
                    GETUERRW(113, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B260")).ToString("#,0")
                    GETUERRW(197, OUTCNT) = Val(RsG0B015(33)).ToString("#,0")
                    GETUERRW(281, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B260") >= RsG0B015(33), "○", "△")

                    GETUERRW(30, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1257")
                    GETUERRW(114, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B257")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(RsG0B015(35)).ToString("#,0")
                    GETUERRW(282, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B257") >= RsG0B015(35), "○", "△")

                    GETUERRW(31, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1260")
                    GETUERRW(115, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B250")).ToString("#,0")
                    GETUERRW(199, OUTCNT) = Val(RsG0B015(37)).ToString("#,0")
                    GETUERRW(283, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B250") >= RsG0B015(37), "○", "△")

                    GETUERRW(32, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1261")
                    GETUERRW(116, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B258")).ToString("#,0")
                    GETUERRW(200, OUTCNT) = Val(RsG0B015(39)).ToString("#,0")
                    GETUERRW(284, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B258") >= RsG0B015(39), "○", "△")

                    ' Code slot 33 is the last check. In this function, code slot 8 and its paired
                    ' slots 92, 176 and 260 are not written.
                    GETUERRW(33, OUTCNT) = If(wNENNA = wNENN And wGAKI = "04", "", "EGB1262")
                    GETUERRW(117, OUTCNT) = Val(OdrGETUB02.Item("tb1_G0B253")).ToString("#,0")
                    GETUERRW(201, OUTCNT) = Val(RsG0B015(41)).ToString("#,0")
                    GETUERRW(285, OUTCNT) = If(OdrGETUB02.Item("tb1_G0B253") >= RsG0B015(41), "○", "△")

                Loop
            End If
            ' The reader is disposed and cleared on the normal path, so the Finally block skips a
            ' second dispose. The Finally block only disposes when an exception left the reader
            ' open.
            OdrGETUB02.Dispose()
            OdrGETUB02 = Nothing

        Catch ex As Exception
            ' The inner exception is kept, and the message is prefixed with the method name so
            ' that the failing check can be identified upstream.
            Throw New Exception("CHKGB12_32 " & ex.Message, ex)
        Finally
            If OdrGETUB02 IsNot Nothing Then
                OdrGETUB02.Dispose()
            End If
        End Try

        ' True is reached only after every row has been appended without an exception.
        CHKGB12_32 = True

    End Function

End Class
