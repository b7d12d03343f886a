' Runs one monthly-processing check for the 様式第６－３（その２） form. A single SQL query reads matching
' rows of JISY07031 joined to JISY07032 and four summary tables, and each returned row becomes one
' new result column of the HJERRW array. J06032CHK reads gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' which are not declared in the method. It appends past the current OUTCNT, so columns left by
' earlier checks are kept and this check's columns follow them. Within a column, each check stores
' a code, a displayed value, a reference value and a ○/×/△ verdict at fixed slot offsets.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports Microsoft.Reporting.WebForms
Imports Microsoft.VisualBasic.FileIO


Partial Public Class ClsCheck

    ''' <summary>
    ''' 2-4.月次処理チェック(20180410)
    ''' </summary>
    Public Function J06032CHK(ByVal g選択 As Integer) As Boolean

        ' Stays Nothing until ExecuteSql2 returns, so the Finally block can tell whether there is
        ' a reader to dispose.
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        strSQL = ""
        ' Every column is aliased with its table prefix (tb1_…, tb2_…) because tb1, tb3 and tb4
        ' share names such as J2021, and tb2, tb5 and tb6 share J3021; the row loop reads fields
        ' only through these aliases.
        strSQL = "SELECT "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TUKI As tb1_TUKI"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        '①A107001
        strSQL = strSQL & ", tb1.J204001 As tb1_J204001"
        strSQL = strSQL & ", tb1.J204201 As tb1_J204201"
        strSQL = strSQL & ", tb1.J204701 As tb1_J204701"
        strSQL = strSQL & ", tb1.J204801 As tb1_J204801"
        '②A107002
        strSQL = strSQL & ", tb1.J204002 As tb1_J204002"
        strSQL = strSQL & ", tb1.J204202 As tb1_J204202"
        strSQL = strSQL & ", tb1.J204702 As tb1_J204702"
        strSQL = strSQL & ", tb1.J204802 As tb1_J204802"
        '③A107003
        strSQL = strSQL & ", tb1.J204003 As tb1_J204003"
        strSQL = strSQL & ", tb1.J204203 As tb1_J204203"
        strSQL = strSQL & ", tb1.J204703 As tb1_J204703"
        strSQL = strSQL & ", tb1.J204803 As tb1_J204803"
        '④A107004
        strSQL = strSQL & ", tb1.J204004 As tb1_J204004"
        strSQL = strSQL & ", tb1.J204204 As tb1_J204204"
        strSQL = strSQL & ", tb1.J204704 As tb1_J204704"
        strSQL = strSQL & ", tb1.J204804 As tb1_J204804"
        '⑤A107005
        strSQL = strSQL & ", tb1.J204005 As tb1_J204005"
        strSQL = strSQL & ", tb1.J204205 As tb1_J204205"
        strSQL = strSQL & ", tb1.J204705 As tb1_J204705"
        strSQL = strSQL & ", tb1.J204805 As tb1_J204805"
        '⑥A101002
        strSQL = strSQL & ", tb1.J2021 As tb1_J2021"
        strSQL = strSQL & ", tb1.J2031 As tb1_J2031"
        strSQL = strSQL & ", tb1.J2211 As tb1_J2211"
        '⑦A103002
        strSQL = strSQL & ", tb1.J2205 As tb1_J2205"
        ' J0011 and J0015 here, and J0024 below, are the divisors for the tb2 J5212, J5217 and
        ' J5219 ratios checked in slots 22, 23 and 37.
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        '⑬A107703
        strSQL = strSQL & ", tb1.J2202 As tb1_J2202"
        strSQL = strSQL & ", tb1.J2212 As tb1_J2212"
        '⑭A107705
        strSQL = strSQL & ", tb1.J2207 As tb1_J2207"
        strSQL = strSQL & ", tb1.J2217 As tb1_J2217"
        '⑮A108001
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        '⑯A108002
        strSQL = strSQL & ", tb1.J0020 As tb1_J0020"
        '⑰A108003
        strSQL = strSQL & ", tb1.J204006 As tb1_J204006"
        strSQL = strSQL & ", tb1.J204206 As tb1_J204206"
        strSQL = strSQL & ", tb1.J204706 As tb1_J204706"
        strSQL = strSQL & ", tb1.J204806 As tb1_J204806"
        '⑱A108004
        strSQL = strSQL & ", tb1.J204007 As tb1_J204007"
        strSQL = strSQL & ", tb1.J204207 As tb1_J204207"
        strSQL = strSQL & ", tb1.J204707 As tb1_J204707"
        strSQL = strSQL & ", tb1.J204807 As tb1_J204807"
        '⑲
        strSQL = strSQL & ", tb1.J0024 As tb1_J0024"
        strSQL = strSQL & ", tb1.J2208 As tb1_J2208"
        strSQL = strSQL & ", tb1.J2218 As tb1_J2218"

        '①A207001
        strSQL = strSQL & ", tb2.J304001 As tb2_J304001"
        strSQL = strSQL & ", tb2.J304201 As tb2_J304201"
        strSQL = strSQL & ", tb2.J304701 As tb2_J304701"
        strSQL = strSQL & ", tb2.J304801 As tb2_J304801"
        '②A207002
        strSQL = strSQL & ", tb2.J304002 As tb2_J304002"
        strSQL = strSQL & ", tb2.J304202 As tb2_J304202"
        strSQL = strSQL & ", tb2.J304702 As tb2_J304702"
        strSQL = strSQL & ", tb2.J304802 As tb2_J304802"
        '③A207003
        strSQL = strSQL & ", tb2.J304003 As tb2_J304003"
        strSQL = strSQL & ", tb2.J304203 As tb2_J304203"
        strSQL = strSQL & ", tb2.J304703 As tb2_J304703"
        strSQL = strSQL & ", tb2.J304803 As tb2_J304803"
        '④A207004
        strSQL = strSQL & ", tb2.J304004 As tb2_J304004"
        strSQL = strSQL & ", tb2.J304204 As tb2_J304204"
        strSQL = strSQL & ", tb2.J304704 As tb2_J304704"
        strSQL = strSQL & ", tb2.J304804 As tb2_J304804"
        '⑤A207005
        strSQL = strSQL & ", tb2.J304005 As tb2_J304005"
        strSQL = strSQL & ", tb2.J304205 As tb2_J304205"
        strSQL = strSQL & ", tb2.J304705 As tb2_J304705"
        strSQL = strSQL & ", tb2.J304805 As tb2_J304805"
        '⑥A201002
        strSQL = strSQL & ", tb2.J3021 As tb2_J3021"
        strSQL = strSQL & ", tb2.J3031 As tb2_J3031"
        strSQL = strSQL & ", tb2.J3211 As tb2_J3211"
        '⑦A203002
        strSQL = strSQL & ", tb2.J3205 As tb2_J3205"
        strSQL = strSQL & ", tb2.J5212 As tb2_J5212"
        strSQL = strSQL & ", tb2.J5217 As tb2_J5217"
        strSQL = strSQL & ", tb2.J5191 As tb2_J5191"
        strSQL = strSQL & ", tb2.J2191 As tb2_J2191"
        strSQL = strSQL & ", tb2.J3191 As tb2_J3191"

        '⑬A207703
        strSQL = strSQL & ", tb2.J3202 As tb2_J3202"
        strSQL = strSQL & ", tb2.J3212 As tb2_J3212"
        '⑭A207705
        strSQL = strSQL & ", tb2.J3207 As tb2_J3207"
        strSQL = strSQL & ", tb2.J3217 As tb2_J3217"
        '⑰A208003
        strSQL = strSQL & ", tb2.J304006 As tb2_J304006"
        strSQL = strSQL & ", tb2.J304206 As tb2_J304206"
        strSQL = strSQL & ", tb2.J304706 As tb2_J304706"
        strSQL = strSQL & ", tb2.J304806 As tb2_J304806"
        '⑱A208004
        strSQL = strSQL & ", tb2.J304007 As tb2_J304007"
        strSQL = strSQL & ", tb2.J304207 As tb2_J304207"
        strSQL = strSQL & ", tb2.J304707 As tb2_J304707"
        strSQL = strSQL & ", tb2.J304807 As tb2_J304807"
        '⑲
        strSQL = strSQL & ", tb2.J5219 As tb2_J5219"
        strSQL = strSQL & ", tb2.J3208 As tb2_J3208"
        strSQL = strSQL & ", tb2.J3218 As tb2_J3218"

        '100円未満
        '①A301001
        strSQL = strSQL & ", tb3.J2021 As tb3_J2021"
        strSQL = strSQL & ", tb3.J2031 As tb3_J2031"
        strSQL = strSQL & ", tb3.J2211 As tb3_J2211"
        '②A301003
        strSQL = strSQL & ", tb4.J2021 As tb4_J2021"
        strSQL = strSQL & ", tb4.J2031 As tb4_J2031"
        strSQL = strSQL & ", tb4.J2211 As tb4_J2211"

        '①A301101
        strSQL = strSQL & ", tb5.J3021 As tb5_J3021"
        strSQL = strSQL & ", tb5.J3031 As tb5_J3031"
        strSQL = strSQL & ", tb5.J3211 As tb5_J3211"
        '②A301103
        strSQL = strSQL & ", tb6.J3021 As tb6_J3021"
        strSQL = strSQL & ", tb6.J3031 As tb6_J3031"
        strSQL = strSQL & ", tb6.J3211 As tb6_J3211"


        strSQL = strSQL & " FROM JISY07031 As tb1 "

        '100円未満
        strSQL = strSQL & " LEFT JOIN JISY07011 As tb3"
        strSQL = strSQL & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=01)"
        strSQL = strSQL & " LEFT JOIN JISY07021 As tb4"
        strSQL = strSQL & " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.DIV=01)"
        strSQL = strSQL & " LEFT JOIN JISY07012 As tb5"
        strSQL = strSQL & " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.DIV=01)"
        strSQL = strSQL & " LEFT JOIN JISY07022 As tb6"
        strSQL = strSQL & " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD AND tb6.DIV=01)"

        ' The inner join drops any tb1 row that has no JISY07032 row with the same NENDO, TCD, HCD
        ' and DIV, so such rows produce no result column.
        strSQL = strSQL & " INNER JOIN JISY07032 As tb2 On tb1.NENDO =  tb2.NENDO AND tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD AND tb1.DIV =  tb2.DIV"
        ' The year is quoted with its single quotes doubled, while the TCD, HCD and g選択 values are
        ' inserted as plain numbers. AND binds tighter than OR, so the filter reads as (HCD =
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ when g選択 is 0) or (the 保険者マスタ row for that TCD/HCD has SEL = 1 when g選択 is
        ' 1). Any other g選択 matches neither branch and returns no rows. In every case HCD must
        ' also lie in 300..887 and DIV must be 01.
        strSQL = strSQL & " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=01 "


        ' The function reaches True at the end only if no exception occurs; a failure is rethrown
        ' from the Catch rather than returned as False.
        J06032CHK = False
        Try

            ' ExecuteSql2 hands back an OdbcDataReader, which this method disposes itself.
            rs = dbj.ExecuteSql2(strSQL)
            If rs.HasRows = True Then
                ' Reads rows until Read returns False; each row adds exactly one result column, so
                ' the number of columns added equals the number of rows returned.
                Do Until rs.Read <> True
                    Dim w_NENDO As Date = rs.Item("tb1_NENDO")
                    '①A301001
                    '②A301003
                    Dim A301(12) As String
                    ' All entries default to the text "0", so a missing left-joined row counts as
                    ' zero. Indices 0–2 hold tb3's J2021, J2031 and J2211, 3–5 the same columns of
                    ' tb4, 6–8 tb5's J3021, J3031 and J3211, and 9–11 the same columns of tb6.
                    For i As Integer = 0 To 12
                        A301(i) = "0"
                    Next
                    If rs.HasRows = True Then
                        If IsDBNull(rs.Item("tb3_J2021")) = False Then A301(0) = rs.Item("tb3_J2021")
                        If IsDBNull(rs.Item("tb3_J2031")) = False Then A301(1) = rs.Item("tb3_J2031")
                        If IsDBNull(rs.Item("tb3_J2211")) = False Then A301(2) = rs.Item("tb3_J2211")

                        If IsDBNull(rs.Item("tb4_J2021")) = False Then A301(3) = rs.Item("tb4_J2021")
                        If IsDBNull(rs.Item("tb4_J2031")) = False Then A301(4) = rs.Item("tb4_J2031")
                        If IsDBNull(rs.Item("tb4_J2211")) = False Then A301(5) = rs.Item("tb4_J2211")

                        If IsDBNull(rs.Item("tb5_J3021")) = False Then A301(6) = rs.Item("tb5_J3021")
                        If IsDBNull(rs.Item("tb5_J3031")) = False Then A301(7) = rs.Item("tb5_J3031")
                        If IsDBNull(rs.Item("tb5_J3211")) = False Then A301(8) = rs.Item("tb5_J3211")

                        If IsDBNull(rs.Item("tb6_J3021")) = False Then A301(9) = rs.Item("tb6_J3021")
                        If IsDBNull(rs.Item("tb6_J3031")) = False Then A301(10) = rs.Item("tb6_J3031")
                        If IsDBNull(rs.Item("tb6_J3211")) = False Then A301(11) = rs.Item("tb6_J3211")
                    End If

                    ' Val turns each text into a number, and the w_ names pair same-named columns
                    ' of two tables. w_A301001/002 are the J2021 values of tb3 and tb4, 003/004
                    ' their J2031, 005/006 their J2211, and 007–012 pair tb5 and tb6 the same way.
                    ' For example, tb3_J2021 = 1000 with no tb4 row gives w_A301001 = 1000 and
                    ' w_A301002 = 0.
                    Dim w_A301001 As Decimal = Val(A301(0))
                    Dim w_A301002 As Decimal = Val(A301(3))
                    Dim w_A301003 As Decimal = Val(A301(1))
                    Dim w_A301004 As Decimal = Val(A301(4))
                    Dim w_A301005 As Decimal = Val(A301(2))
                    Dim w_A301006 As Decimal = Val(A301(5))
                    Dim w_A301007 As Decimal = Val(A301(6))
                    Dim w_A301008 As Decimal = Val(A301(9))
                    Dim w_A301009 As Decimal = Val(A301(7))
                    Dim w_A301010 As Decimal = Val(A301(10))
                    Dim w_A301011 As Decimal = Val(A301(8))
                    Dim w_A301012 As Decimal = Val(A301(11))

                    '⑲
                    Dim w_J0024 As Decimal = If(rs.Item("tb1_J0011") = 0, 0, rs.Item("tb2_J5212") / rs.Item("tb1_J0011"))

                    ' Each ratio yields 0 instead of dividing by a zero divisor. w_J0024 is
                    ' tb2_J5212 / tb1_J0011, this one is tb2_J5217 / tb1_J0015, and the next is
                    ' tb2_J5219 / tb1_J0024. For example, J5217 = 3 over J0015 = 200 gives 0.015.
                    Dim w_J0025 As Decimal = If(rs.Item("tb1_J0015") = 0, 0, rs.Item("tb2_J5217") / rs.Item("tb1_J0015"))

                    Dim w_J0026 As Decimal = If(rs.Item("tb1_J0024") = 0, 0, rs.Item("tb2_J5219") / rs.Item("tb1_J0024"))

                    ' OUTCNT is not local, so it carries on from earlier checks. ReDim Preserve
                    ' can only grow the last dimension, so the slot range stays fixed at 0..400
                    ' while the array widens by one column per row and earlier columns keep their
                    ' contents.
                    OUTCNT += 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Slots 0–5 identify the column: year, month (empty text when TUKI is null),
                    ' TCD, HCD, the number 729 and the form label.
                    HJERRW(0, OUTCNT) = rs.Item("tb1_NENDO")
                    If IsDBNull(rs.Item("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = rs.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = rs.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = rs.Item("tb1_HCD")
                    HJERRW(4, OUTCNT) = 729
                    HJERRW(5, OUTCNT) = "様式第６－３（その２）"

                    ''①A107001
                    HJERRW(6, OUTCNT) = If(rs.Item("tb1_J204001") = "", "", "EJ63210") '単位エラー
                    ' From slot 6 on, each check k uses four slots 80 apart: k holds the check
                    ' code or empty text, k+80 the value shown, k+160 the reference value and
                    ' k+240 the verdict mark. Here the code is set only when J204001 is non-empty
                    ' text. The verdict is ○ when any of J204201, J204701 or J204801 is non-zero,
                    ' otherwise △.
                    HJERRW(86, OUTCNT) = rs.Item("tb1_J204001")
                    HJERRW(166, OUTCNT) = ""
                    HJERRW(246, OUTCNT) = If(rs.Item("tb1_J204201") <> 0 Or rs.Item("tb1_J204701") <> 0 Or rs.Item("tb1_J204801") <> 0, "○", "△")
                    ''②A107002
                    HJERRW(7, OUTCNT) = If(rs.Item("tb1_J204002") = "", "", "EJ63211") '単位エラー
                    HJERRW(87, OUTCNT) = rs.Item("tb1_J204002")
                    HJERRW(167, OUTCNT) = ""
                    HJERRW(247, OUTCNT) = If(rs.Item("tb1_J204202") <> 0 Or rs.Item("tb1_J204702") <> 0 Or rs.Item("tb1_J204802") <> 0, "○", "△")
                    ''③A107003
                    HJERRW(8, OUTCNT) = If(rs.Item("tb1_J204003") = "", "", "EJ63212") '単位エラー
                    HJERRW(88, OUTCNT) = rs.Item("tb1_J204003")
                    HJERRW(168, OUTCNT) = ""
                    HJERRW(248, OUTCNT) = If(rs.Item("tb1_J204203") <> 0 Or rs.Item("tb1_J204703") <> 0 Or rs.Item("tb1_J204803") <> 0, "○", "△")
                    ''④A107004
                    HJERRW(9, OUTCNT) = If(rs.Item("tb1_J204004") = "", "", "EJ63213") '単位エラー
                    HJERRW(89, OUTCNT) = rs.Item("tb1_J204004")
                    HJERRW(169, OUTCNT) = ""
                    HJERRW(249, OUTCNT) = If(rs.Item("tb1_J204204") <> 0 Or rs.Item("tb1_J204704") <> 0 Or rs.Item("tb1_J204804") <> 0, "○", "△")
                    ''⑤A107005
                    HJERRW(10, OUTCNT) = If(rs.Item("tb1_J204005") = "", "", "EJ63214") '単位エラー
                    HJERRW(90, OUTCNT) = rs.Item("tb1_J204005")
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = If(rs.Item("tb1_J204205") <> 0 Or rs.Item("tb1_J204705") <> 0 Or rs.Item("tb1_J204805") <> 0, "○", "△")

                    ' Slots 11–15 repeat the same test on the tb2 J304xxx columns, with codes
                    ' EJ63215 to EJ63219.
                    HJERRW(11, OUTCNT) = If(rs.Item("tb2_J304001") = "", "", "EJ63215") '単位エラー
                    HJERRW(91, OUTCNT) = rs.Item("tb2_J304001")
                    HJERRW(171, OUTCNT) = ""
                    HJERRW(251, OUTCNT) = If(rs.Item("tb2_J304201") <> 0 Or rs.Item("tb2_J304701") <> 0 Or rs.Item("tb2_J304801") <> 0, "○", "△")

                    HJERRW(12, OUTCNT) = If(rs.Item("tb2_J304002") = "", "", "EJ63216") '単位エラー
                    HJERRW(92, OUTCNT) = rs.Item("tb2_J304002")
                    HJERRW(172, OUTCNT) = ""
                    HJERRW(252, OUTCNT) = If(rs.Item("tb2_J304202") <> 0 Or rs.Item("tb2_J304702") <> 0 Or rs.Item("tb2_J304802") <> 0, "○", "△")

                    HJERRW(13, OUTCNT) = If(rs.Item("tb2_J304003") = "", "", "EJ63217") '単位エラー
                    HJERRW(93, OUTCNT) = rs.Item("tb2_J304003")
                    HJERRW(173, OUTCNT) = ""
                    HJERRW(253, OUTCNT) = If(rs.Item("tb2_J304203") <> 0 Or rs.Item("tb2_J304703") <> 0 Or rs.Item("tb2_J304803") <> 0, "○", "△")

                    HJERRW(14, OUTCNT) = If(rs.Item("tb2_J304004") = "", "", "EJ63218") '単位エラー
                    HJERRW(94, OUTCNT) = rs.Item("tb2_J304004")
                    HJERRW(174, OUTCNT) = ""
                    HJERRW(254, OUTCNT) = If(rs.Item("tb2_J304204") <> 0 Or rs.Item("tb2_J304704") <> 0 Or rs.Item("tb2_J304804") <> 0, "○", "△")

                    HJERRW(15, OUTCNT) = If(rs.Item("tb2_J304005") = "", "", "EJ63219") '単位エラー
                    HJERRW(95, OUTCNT) = rs.Item("tb2_J304005")
                    HJERRW(175, OUTCNT) = ""
                    HJERRW(255, OUTCNT) = If(rs.Item("tb2_J304205") <> 0 Or rs.Item("tb2_J304705") <> 0 Or rs.Item("tb2_J304805") <> 0, "○", "△")

                    '⑥A101002
                    HJERRW(16, OUTCNT) = "EJ63228" '単位エラー
                    ' Adding 0 makes the field numeric before Val, and "#,0" prints it with
                    ' thousands separators and no decimals, so 1234567 becomes 1,234,567.
                    HJERRW(96, OUTCNT) = Val(rs.Item("tb1_J2021") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(w_A301001 + w_A301002).ToString("#,0")
                    ' tb1's J2021 must equal tb3 plus tb4 J2021: 1500 against 1000 + 500 gives ○,
                    ' and any difference gives ×. Slots 17–21 apply the same sum test to J2031 and
                    ' J2211, and to tb2's J3021, J3031 and J3211 against tb5 plus tb6.
                    HJERRW(256, OUTCNT) = If(rs.Item("tb1_J2021") + 0 = w_A301001 + w_A301002, "○", "×")

                    HJERRW(17, OUTCNT) = "EJ63229" '単位エラー
                    HJERRW(97, OUTCNT) = Val(rs.Item("tb1_J2031") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(w_A301003 + w_A301004).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(rs.Item("tb1_J2031") + 0 = w_A301003 + w_A301004, "○", "×")

                    HJERRW(18, OUTCNT) = "EJ63230" '単位エラー
                    HJERRW(98, OUTCNT) = Val(rs.Item("tb1_J2211") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(w_A301005 + w_A301006).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(rs.Item("tb1_J2211") + 0 = w_A301005 + w_A301006, "○", "×")

                    '⑥A201002
                    HJERRW(19, OUTCNT) = "EJ63231" '単位エラー
                    HJERRW(99, OUTCNT) = Val(rs.Item("tb2_J3021") + 0).ToString("#,0")
                    HJERRW(179, OUTCNT) = Val(w_A301007 + w_A301008).ToString("#,0")
                    HJERRW(259, OUTCNT) = If(rs.Item("tb2_J3021") + 0 = w_A301007 + w_A301008, "○", "×")

                    HJERRW(20, OUTCNT) = "EJ63232" '単位エラー
                    HJERRW(100, OUTCNT) = Val(rs.Item("tb2_J3031") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(w_A301009 + w_A301010).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(rs.Item("tb2_J3031") + 0 = w_A301009 + w_A301010, "○", "×")

                    HJERRW(21, OUTCNT) = "EJ63233" '単位エラー
                    HJERRW(101, OUTCNT) = Val(rs.Item("tb2_J3211") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(w_A301011 + w_A301012).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(rs.Item("tb2_J3211") + 0 = w_A301011 + w_A301012, "○", "×")

                    ' The code is set only when tb1_J2205 plus tb2_J3205 is positive, but the
                    ' ratio and verdict are filled for every row. The verdict is ○ only when the
                    ' ratio is strictly above 0.01: 0.015 gives ○, while exactly 0.01 or a
                    ' zero-divisor 0 gives ×.
                    HJERRW(22, OUTCNT) = If(rs.Item("tb1_J2205") + rs.Item("tb2_J3205") + 0 > 0, "EJ63237", "") '非表示
                    ' Printed with eight fixed decimals, so 0.015 appears as 0.01500000 beside the
                    ' 0.01000000 reference.
                    HJERRW(102, OUTCNT) = Val(w_J0024).ToString("#,0.00000000")
                    HJERRW(182, OUTCNT) = Val(0.01).ToString("#,0.00000000")
                    HJERRW(262, OUTCNT) = If(w_J0024 > 0.01, "○", "×")

                    ' Unlike slot 22, this code also requires tb1_J0015 to be non-zero. A row
                    ' whose ratio was forced to 0 by a zero divisor therefore gets empty text
                    ' here, while its verdict still reads ×.
                    HJERRW(23, OUTCNT) = If(rs.Item("tb1_J2205") + rs.Item("tb2_J3205") + 0 > 0 And rs.Item("tb1_J0015") <> 0, "EJ63238", "") '非表示
                    HJERRW(103, OUTCNT) = Val(w_J0025).ToString("#,0.00000000")
                    HJERRW(183, OUTCNT) = Val(0.01).ToString("#,0.00000000")
                    HJERRW(263, OUTCNT) = If(w_J0025 > 0.01, "○", "×")

                    HJERRW(24, OUTCNT) = "EJ63239" '単位エラー
                    HJERRW(104, OUTCNT) = Val(rs.Item("tb2_J5191") + 0).ToString("#,0")
                    ' tb2's J5191 must equal the sum of tb2's own J2191 and J3191.
                    HJERRW(184, OUTCNT) = Val(rs.Item("tb2_J2191") + rs.Item("tb2_J3191") + 0).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(rs.Item("tb2_J5191") + 0 = rs.Item("tb2_J2191") + rs.Item("tb2_J3191") + 0, "○", "×")

                    '⑬A107703
                    HJERRW(25, OUTCNT) = "EJ63242" '単位エラー
                    ' Slots 25–28 and 38–39 check that the first column does not exceed its
                    ' partner (J2202 ≤ J2212 and so on). Equality passes, and a larger first value
                    ' gives △ rather than ×.
                    HJERRW(105, OUTCNT) = Val(rs.Item("tb1_J2202") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(rs.Item("tb1_J2212") + 0).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(rs.Item("tb1_J2202") + 0 <= rs.Item("tb1_J2212") + 0, "○", "△")

                    '⑭A107705
                    HJERRW(26, OUTCNT) = "EJ63243" '単位エラー
                    HJERRW(106, OUTCNT) = Val(rs.Item("tb1_J2207") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(rs.Item("tb1_J2217") + 0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(rs.Item("tb1_J2207") + 0 <= rs.Item("tb1_J2217") + 0, "○", "△")

                    '⑬A207703
                    HJERRW(27, OUTCNT) = "EJ63244" '単位エラー
                    HJERRW(107, OUTCNT) = Val(rs.Item("tb2_J3202") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(rs.Item("tb2_J3212") + 0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(rs.Item("tb2_J3202") + 0 <= rs.Item("tb2_J3212") + 0, "○", "△")

                    '⑭A207705
                    HJERRW(28, OUTCNT) = "EJ63245" '単位エラー
                    HJERRW(108, OUTCNT) = Val(rs.Item("tb2_J3207") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(rs.Item("tb2_J3217") + 0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(rs.Item("tb2_J3207") + 0 <= rs.Item("tb2_J3217") + 0, "○", "△")

                    '⑮A108001
                    HJERRW(29, OUTCNT) = "EJ63248" '単位エラー
                    HJERRW(109, OUTCNT) = Val(rs.Item("tb1_J0019") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = ""
                    ' J0019 passes only for 0, 3, 5, 8, 10, 13, 15, 18, 20 or 23; any other value,
                    ' such as 4, gives ×.
                    HJERRW(269, OUTCNT) = If(rs.Item("tb1_J0019") + 0 = 0 Or
                                              rs.Item("tb1_J0019") + 0 = 3 Or
                                              rs.Item("tb1_J0019") + 0 = 5 Or
                                              rs.Item("tb1_J0019") + 0 = 8 Or
                                              rs.Item("tb1_J0019") + 0 = 10 Or
                                              rs.Item("tb1_J0019") + 0 = 13 Or
                                              rs.Item("tb1_J0019") + 0 = 15 Or
                                              rs.Item("tb1_J0019") + 0 = 18 Or
                                              rs.Item("tb1_J0019") + 0 = 20 Or
                                              rs.Item("tb1_J0019") + 0 = 23, "○", "×")

                    '⑯A108002
                    HJERRW(30, OUTCNT) = "EJ63249" '単位エラー
                    HJERRW(110, OUTCNT) = Val(rs.Item("tb1_J0020") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = ""
                    ' J0020 passes only for 1, 2 or 3.
                    HJERRW(270, OUTCNT) = If(rs.Item("tb1_J0020") + 0 = 1 Or
                                             rs.Item("tb1_J0020") + 0 = 2 Or
                                             rs.Item("tb1_J0020") + 0 = 3, "○", "×")

                    '⑮A108001
                    HJERRW(31, OUTCNT) = If(rs.Item("tb1_J0020") + 0 = 1, "EJ63250", "") '非表示
                    ' Slots 31 and 32 narrow the J0019 test by J0020. Code EJ63250 is set only
                    ' when J0020 is 1, and this verdict requires J0019 to be 0, shown against a
                    ' formatted 0 reference.
                    HJERRW(111, OUTCNT) = Val(rs.Item("tb1_J0019") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(rs.Item("tb1_J0019") + 0 = 0, "○", "×")

                    '⑮A108001
                    HJERRW(32, OUTCNT) = If(rs.Item("tb1_J0020") + 0 = 2, "EJ63251", "") '非表示
                    HJERRW(112, OUTCNT) = Val(rs.Item("tb1_J0019") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = ""
                    ' With J0020 = 2 (code EJ63251), the allowed J0019 values shrink to 0, 3, 5 or
                    ' 8. Both narrowed verdicts are filled for every row; only the code slots
                    ' depend on J0020.
                    HJERRW(272, OUTCNT) = If(rs.Item("tb1_J0019") + 0 = 0 Or
                                            rs.Item("tb1_J0019") + 0 = 3 Or
                                            rs.Item("tb1_J0019") + 0 = 5 Or
                                            rs.Item("tb1_J0019") + 0 = 8, "○", "×")
                    ''⑰A108003
                    HJERRW(33, OUTCNT) = If(rs.Item("tb1_J204006") = "", "", "EJ63252") '単位エラー
                    ' Slots 33–36 repeat the text-and-flags test of slots 6–15 for the 06 and 07
                    ' column groups of tb1 and tb2.
                    HJERRW(113, OUTCNT) = rs.Item("tb1_J204006")
                    HJERRW(193, OUTCNT) = ""
                    HJERRW(273, OUTCNT) = If(rs.Item("tb1_J204206") <> 0 Or rs.Item("tb1_J204706") <> 0 Or rs.Item("tb1_J204806") <> 0, "○", "△")

                    ''⑱A108004
                    HJERRW(34, OUTCNT) = If(rs.Item("tb1_J204007") = "", "", "EJ63253") '単位エラー
                    HJERRW(114, OUTCNT) = rs.Item("tb1_J204007")
                    HJERRW(194, OUTCNT) = ""
                    HJERRW(274, OUTCNT) = If(rs.Item("tb1_J204207") <> 0 Or rs.Item("tb1_J204707") <> 0 Or rs.Item("tb1_J204807") <> 0, "○", "△")

                    HJERRW(35, OUTCNT) = If(rs.Item("tb2_J304006") = "", "", "EJ63254") '単位エラー
                    HJERRW(115, OUTCNT) = rs.Item("tb2_J304006")
                    HJERRW(195, OUTCNT) = ""
                    HJERRW(275, OUTCNT) = If(rs.Item("tb2_J304206") <> 0 Or rs.Item("tb2_J304706") <> 0 Or rs.Item("tb2_J304806") <> 0, "○", "△")

                    HJERRW(36, OUTCNT) = If(rs.Item("tb2_J304007") = "", "", "EJ63255") '単位エラー
                    HJERRW(116, OUTCNT) = rs.Item("tb2_J304007")
                    HJERRW(196, OUTCNT) = ""
                    HJERRW(276, OUTCNT) = If(rs.Item("tb2_J304207") <> 0 Or rs.Item("tb2_J304707") <> 0 Or rs.Item("tb2_J304807") <> 0, "○", "△")


                    '⑲
                    HJERRW(37, OUTCNT) = If(rs.Item("tb1_J2205") + rs.Item("tb2_J3205") + 0 > 0 And rs.Item("tb1_J0024") <> 0, "EJ63258", "") '非表示
                    HJERRW(117, OUTCNT) = Val(w_J0026).ToString("#,0.00000000")
                    HJERRW(197, OUTCNT) = Val(0.01).ToString("#,0.00000000")
                    HJERRW(277, OUTCNT) = If(w_J0026 > 0.01, "○", "×")

                    HJERRW(38, OUTCNT) = "EJ63260" '単位エラー
                    HJERRW(118, OUTCNT) = Val(rs.Item("tb1_J2208") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(rs.Item("tb1_J2218") + 0).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(rs.Item("tb1_J2208") + 0 <= rs.Item("tb1_J2218") + 0, "○", "△")

                    HJERRW(39, OUTCNT) = "EJ63261" '単位エラー
                    HJERRW(119, OUTCNT) = Val(rs.Item("tb2_J3208") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(rs.Item("tb2_J3218") + 0).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(rs.Item("tb2_J3208") + 0 <= rs.Item("tb2_J3218") + 0, "○", "△")

                Loop
            End If
            ' Setting rs to Nothing after disposing keeps the Finally block from disposing it a
            ' second time.
            rs.Dispose()
            rs = Nothing

        Catch ex As Exception
            ' Wraps any failure, whether from the query or from reading a field, with the method
            ' name prefixed to the message and the original kept as InnerException. Columns
            ' already appended to HJERRW before the failure stay in place.
            Throw New Exception("J06032CHK " & ex.Message, ex)
        Finally
            ' rs is still set here only when an exception interrupted the work after the reader
            ' was obtained.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Reached only when every returned row was read and recorded without an exception.
        J06032CHK = True

    End Function

End Class
