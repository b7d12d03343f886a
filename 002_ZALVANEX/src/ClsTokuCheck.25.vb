' Checks each selected row of the monthly GETUF04 report against a set of rules and appends one
' result row per record to the shared GETUERRW array, advancing the shared OUTCNT counter. The
' query pulls the month and key columns plus the fields the rules need. For each row, four
' quotients are compared with fixed limits, and several field pairs are compared by ≤, = or ≥.
' Each rule writes its code, its two values and a mark: "○" when the rule holds, "△" when it does
' not.
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck

#Region "内部変数"
#End Region

#Region "生月報Ｆ表（２）項目チェック"

    ''' <summary>
    ''' g選択 picks the scope. With 0, only the record whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is checked. With
    ''' 1, every HCD under the same TCD whose 保険者マスタ row has SEL=1 is checked. With any other value,
    ''' no row matches and nothing is appended.
    ''' </summary>
    Public Function CHKGF24_3(g選択 As Integer) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "SELECT "
        sql &= " tb1.NENDO As tb1_NENDO"
        sql &= ", tb1.TUKI As tb1_TUKI"
        sql &= ", tb1.TCD As tb1_TCD"
        sql &= ", tb1.HCD As tb1_HCD"
        sql &= ", tb1.G0F516 As tb1_G0F516"
        sql &= ", tb1.G0F524 As tb1_G0F524"
        sql &= ", tb1.G0F517 As tb1_G0F517"
        sql &= ", tb1.G0F525 As tb1_G0F525"
        sql &= ", tb1.G0F518 As tb1_G0F518"
        sql &= ", tb1.G0F526 As tb1_G0F526"
        sql &= ", tb1.G0F522 As tb1_G0F522"
        sql &= ", tb1.G0F530 As tb1_G0F530"
        sql &= ", tb1.G0F521 As tb1_G0F521"
        sql &= ", tb1.G0F331 As tb1_G0F331"
        sql &= ", tb1.G0F537 As tb1_G0F537"
        sql &= ", tb1.G0F332 As tb1_G0F332"
        sql &= ", tb1.G0F523 As tb1_G0F523"
        sql &= ", tb1.G0F325 As tb1_G0F325"
        sql &= ", tb1.G0F539 As tb1_G0F539"
        sql &= ", tb1.G0F326 As tb1_G0F326"
        sql &= ", tb1.G0F520 As tb1_G0F520"
        sql &= " FROM GETUF04 As tb1 "
        ' The 保険者マスタ subquery is evaluated per row and matched on both TCD and HCD, so the master
        ' needs one row per pair for the comparison to give a single value.
        sql &= " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        ' Any exception is rethrown below rather than returned, so the caller gets True once all
        ' rows are appended.
        CHKGF24_3 = False
        Try
            dbReader = dbj.ExecuteSql2(SQL)
            ' With no matching rows, OUTCNT and GETUERRW are left untouched.
            If dbReader.HasRows Then
                ' 取得したデータを順に処理します。
                Do While dbReader.Read
                    Dim yyyy = CDate(dbReader("tb1_NENDO"))
                    Dim R01 As Decimal = 0
                    ' A zero divisor yields 0, which passes the limit check instead of dividing by
                    ' zero. Otherwise the quotient is truncated, e.g. G0F524=95 and G0F516=3 give
                    ' 31.67, stored as 31.
                    If Val(dbReader("tb1_G0F516")) = 0 Then
                        R01 = 0
                    Else
                        R01 = Math.Truncate(Decimal.Parse(Val(dbReader("tb1_G0F524")) / Val(dbReader("tb1_G0F516"))))
                    End If
                    Dim R02 As Decimal = 0
                    If Val(dbReader("tb1_G0F517")) = 0 Then
                        R02 = 0
                    Else
                        R02 = Math.Truncate(Decimal.Parse(Val(dbReader("tb1_G0F525")) / Val(dbReader("tb1_G0F517"))))
                    End If
                    Dim R03 As Decimal = 0
                    If Val(dbReader("tb1_G0F518")) = 0 Then
                        R03 = 0
                    Else
                        R03 = Math.Truncate(Decimal.Parse(Val(dbReader("tb1_G0F526")) / Val(dbReader("tb1_G0F518"))))
                    End If
                    Dim R04 As Decimal = 0
                    If Val(dbReader("tb1_G0F522")) = 0 Then
                        R04 = 0
                    Else
                        R04 = Math.Truncate(Decimal.Parse(Val(dbReader("tb1_G0F530")) / Val(dbReader("tb1_G0F522"))))
                    End If
                    ' ReDim Preserve can only grow the last dimension, so each record becomes a
                    ' new column OUTCNT, while the first dimension stays fixed at 0..400 and holds
                    ' the fields.
                    OUTCNT += 1
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Row layout: 0–3 are keys, 4–5 identify the check, and for rule k (0..12) the
                    ' code is at 6+k, the checked value at 90+k, the limit or compared value at
                    ' 174+k, and the mark at 258+k, each band 84 apart.
                    GETUERRW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If Not IsDBNull(dbReader("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = Date.Parse(dbReader("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        ' A null TUKI is stored as an empty string so the column stays filled.
                        GETUERRW(1, OUTCNT) = ""
                    End If

                    GETUERRW(2, OUTCNT) = dbReader("tb1_TCD")
                    GETUERRW(3, OUTCNT) = dbReader("tb1_HCD")
                    ' Number 62 and the form name are the same for every row this method writes.
                    GETUERRW(4, OUTCNT) = 62    'NO
                    GETUERRW(5, OUTCNT) = "事業月報Ｆ表（２）"
                    GETUERRW(6, OUTCNT) = "EGF3021"
                    GETUERRW(90, OUTCNT) = R01.ToString("#,0")
                    GETUERRW(174, OUTCNT) = 31.ToString("#,0")
                    ' With the example above, R01=31 meets the limit of 31 and gets "○"; 100/3
                    ' truncates to 33 and gets "△".
                    GETUERRW(258, OUTCNT) = If(R01 <= 31, "○", "△")
                    GETUERRW(7, OUTCNT) = "EGF3022"
                    GETUERRW(91, OUTCNT) = R02.ToString("#,0")
                    GETUERRW(175, OUTCNT) = 10.ToString("#,0")
                    GETUERRW(259, OUTCNT) = If(R02 <= 10, "○", "△")
                    GETUERRW(8, OUTCNT) = "EGF3023"
                    GETUERRW(92, OUTCNT) = R03.ToString("#,0")
                    GETUERRW(176, OUTCNT) = 10.ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(R03 <= 10, "○", "△")
                    GETUERRW(9, OUTCNT) = "EGF3025"
                    GETUERRW(93, OUTCNT) = R04.ToString("#,0")
                    GETUERRW(177, OUTCNT) = 31.ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(R04 <= 31, "○", "△")
                    GETUERRW(10, OUTCNT) = "EGF3049"
                    ' The displayed values go through Val, but the mark compares the raw reader
                    ' values directly.
                    GETUERRW(94, OUTCNT) = Val(dbReader("tb1_G0F516")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(dbReader("tb1_G0F524")).ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(dbReader("tb1_G0F516") <= dbReader("tb1_G0F524"), "○", "△")
                    GETUERRW(11, OUTCNT) = "EGF3050"
                    GETUERRW(95, OUTCNT) = Val(dbReader("tb1_G0F517")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(dbReader("tb1_G0F525")).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(dbReader("tb1_G0F517") <= dbReader("tb1_G0F525"), "○", "△")
                    GETUERRW(12, OUTCNT) = "EGF3051"
                    GETUERRW(96, OUTCNT) = Val(dbReader("tb1_G0F518")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(dbReader("tb1_G0F526")).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(dbReader("tb1_G0F518") <= dbReader("tb1_G0F526"), "○", "△")
                    GETUERRW(13, OUTCNT) = "EGF3056"
                    GETUERRW(97, OUTCNT) = Val(dbReader("tb1_G0F521")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = Val(dbReader("tb1_G0F331")).ToString("#,0")
                    ' Rules EGF3056 to EGF3059 require the two fields to be equal, not just
                    ' ordered.
                    GETUERRW(265, OUTCNT) = If(dbReader("tb1_G0F521") = dbReader("tb1_G0F331"), "○", "△")
                    GETUERRW(14, OUTCNT) = "EGF3057"
                    GETUERRW(98, OUTCNT) = Val(dbReader("tb1_G0F537")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(dbReader("tb1_G0F332")).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(dbReader("tb1_G0F537") = dbReader("tb1_G0F332"), "○", "△")
                    GETUERRW(15, OUTCNT) = "EGF3058"
                    GETUERRW(99, OUTCNT) = Val(dbReader("tb1_G0F523")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(dbReader("tb1_G0F325")).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(dbReader("tb1_G0F523") = dbReader("tb1_G0F325"), "○", "△")
                    GETUERRW(16, OUTCNT) = "EGF3059"
                    GETUERRW(100, OUTCNT) = Val(dbReader("tb1_G0F539")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(dbReader("tb1_G0F326")).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(dbReader("tb1_G0F539") = dbReader("tb1_G0F326"), "○", "△")
                    GETUERRW(17, OUTCNT) = "EGF3064"
                    GETUERRW(101, OUTCNT) = Val(dbReader("tb1_G0F516")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(dbReader("tb1_G0F521")).ToString("#,0")
                    ' These last two rules reverse the direction: the first field must be at least
                    ' the second.
                    GETUERRW(269, OUTCNT) = If(dbReader("tb1_G0F516") >= dbReader("tb1_G0F521"), "○", "△")
                    GETUERRW(18, OUTCNT) = "EGF3065"
                    GETUERRW(102, OUTCNT) = Val(dbReader("tb1_G0F517")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = Val(dbReader("tb1_G0F520")).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(dbReader("tb1_G0F517") >= dbReader("tb1_G0F520"), "○", "△")
                Loop
            End If
            ' Setting the reader to Nothing after disposing keeps Finally from disposing it a
            ' second time; Finally handles disposal only when an exception skipped this line.
            dbReader.Dispose()
            dbReader = Nothing
        Catch slsex As Exception
            ' The method name is prefixed to the message so the caller can tell which check
            ' failed, and the original exception is kept as InnerException.
            Throw New Exception("CHKGF24_3 " & slsex.Message, slsex)
        Finally
            If Not dbReader Is Nothing Then dbReader.Dispose()
        End Try
        ' Reached only when the query and every row have been processed without an exception.
        CHKGF24_3 = True
    End Function
#End Region

End Class
