' Cross-checks each form record for one year and prefecture, for either one insurer or every
' insurer flagged in the insurer master, and appends one result row per record to the shared
' HJERRW table. Each record from JISY0824 is left-joined to its JISY08F42A row. The method then
' compares tb1 amounts against tb2 values, against zero, against each other, against sums and
' against ratio ranges. Each check writes a code, the shown value, the compared value and a mark
' into fixed slots of the row's column in HJERRW. OUTCNT is the shared row counter, raised once
' per record before any slot is written, so callers must keep OUTCNT and HJERRW in step.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsCheck

    '-------------------------------------------------------------------------------
    '　機能：チェック処理７－４（その５）_照合
    '　引数：g選択（0=指定保険者、1=選択済保険者）
    '　戻値：True=正常、False=異常
    '　備考：
    '-------------------------------------------------------------------------------
    Function J07045CHK(ByVal g選択 As Integer) As Boolean

        ' Reader for the joined query; it is disposed on the normal path and again in Finally only
        ' if an exception left it set.
        Dim dr As OdbcDataReader = Nothing
        ' The query is built by string concatenation, including the year, prefecture, insurer and
        ' selection values inserted straight into the text.
        Dim stSQL As String = ""

        ' Two-decimal ratios of a tb1 column ending in 2 over its partner ending in 1, worked out
        ' per row and range-checked near the end of the loop.
        Dim wk_J0012 As Decimal
        Dim wk_J0022 As Decimal
        Dim wk_J0032 As Decimal
        Dim wk_J0042 As Decimal
        Dim wk_J0052 As Decimal
        Dim wk_J0132 As Decimal
        Dim wk_J0142 As Decimal
        Dim wk_J0162 As Decimal
        Dim wk_J0172 As Decimal

        ' Numbers parsed from the tb2 text copied into J_001; each is compared for equality with
        ' one tb1 column in the checks below.
        Dim wk_J1501 As Decimal
        Dim wk_J1502 As Decimal
        Dim wk_J1503 As Decimal
        Dim wk_J1504 As Decimal
        Dim wk_J1505 As Decimal
        Dim wk_J1506 As Decimal
        Dim wk_J1508 As Decimal
        Dim wk_J1509 As Decimal

        Dim wk_J2501 As Decimal
        Dim wk_J2502 As Decimal
        Dim wk_J2503 As Decimal
        Dim wk_J2504 As Decimal
        Dim wk_J2505 As Decimal
        Dim wk_J2506 As Decimal
        Dim wk_J2508 As Decimal
        Dim wk_J2509 As Decimal

        Dim wk_J3501 As Decimal
        Dim wk_J3502 As Decimal
        Dim wk_J3503 As Decimal
        Dim wk_J3504 As Decimal
        Dim wk_J3505 As Decimal
        Dim wk_J3508 As Decimal
        Dim wk_J3509 As Decimal

        Dim wk_J4501 As Decimal
        Dim wk_J4502 As Decimal
        Dim wk_J4503 As Decimal
        Dim wk_J4504 As Decimal
        Dim wk_J4505 As Decimal
        Dim wk_J4508 As Decimal
        Dim wk_J4509 As Decimal
        Dim wk_J4510 As Decimal

        'テキストを作る
        stSQL = "SELECT "
        ' Every column gets a tb1_ or tb2_ alias so columns that exist in both tables, such as
        ' J0151, can be read by name without clashing.
        stSQL += " tb1.NENDO As tb1_NENDO"
        stSQL += ", tb1.TUKI As tb1_TUKI"
        stSQL += ", tb1.TCD As tb1_TCD"
        stSQL += ", tb1.HCD As tb1_HCD"
        stSQL += ", tb1.J0001 As tb1_J0001"
        stSQL += ", tb1.J0011 As tb1_J0011"
        stSQL += ", tb1.J0012 As tb1_J0012"
        stSQL += ", tb1.J0013 As tb1_J0013"
        stSQL += ", tb1.J0017 As tb1_J0017"
        stSQL += ", tb1.J0021 As tb1_J0021"
        stSQL += ", tb1.J0022 As tb1_J0022"
        stSQL += ", tb1.J0023 As tb1_J0023"
        stSQL += ", tb1.J0025 As tb1_J0025"
        stSQL += ", tb1.J0026 As tb1_J0026"
        stSQL += ", tb1.J0027 As tb1_J0027"
        stSQL += ", tb1.J0028 As tb1_J0028"
        stSQL += ", tb1.J0029 As tb1_J0029"
        stSQL += ", tb1.J0031 As tb1_J0031"
        stSQL += ", tb1.J0032 As tb1_J0032"
        stSQL += ", tb1.J0033 As tb1_J0033"
        stSQL += ", tb1.J0037 As tb1_J0037"
        stSQL += ", tb1.J0041 As tb1_J0041"
        stSQL += ", tb1.J0042 As tb1_J0042"
        stSQL += ", tb1.J0043 As tb1_J0043"
        stSQL += ", tb1.J0045 As tb1_J0045"
        stSQL += ", tb1.J0046 As tb1_J0046"
        stSQL += ", tb1.J0047 As tb1_J0047"
        stSQL += ", tb1.J0048 As tb1_J0048"
        stSQL += ", tb1.J0049 As tb1_J0049"
        stSQL += ", tb1.J0051 As tb1_J0051"
        stSQL += ", tb1.J0052 As tb1_J0052"
        stSQL += ", tb1.J0053 As tb1_J0053"
        stSQL += ", tb1.J0057 As tb1_J0057"
        stSQL += ", tb1.J0061 As tb1_J0061"
        stSQL += ", tb1.J0062 As tb1_J0062"
        stSQL += ", tb1.J0071 As tb1_J0071"
        stSQL += ", tb1.J0072 As tb1_J0072"
        stSQL += ", tb1.J0081 As tb1_J0081"
        stSQL += ", tb1.J0082 As tb1_J0082"
        stSQL += ", tb1.J0083 As tb1_J0083"
        stSQL += ", tb1.J0085 As tb1_J0085"
        stSQL += ", tb1.J0086 As tb1_J0086"
        stSQL += ", tb1.J0088 As tb1_J0088"
        stSQL += ", tb1.J0089 As tb1_J0089"
        stSQL += ", tb1.J0091 As tb1_J0091"
        stSQL += ", tb1.J0092 As tb1_J0092"
        stSQL += ", tb1.J0101 As tb1_J0101"
        stSQL += ", tb1.J0102 As tb1_J0102"
        stSQL += ", tb1.J0103 As tb1_J0103"
        stSQL += ", tb1.J0105 As tb1_J0105"
        stSQL += ", tb1.J0106 As tb1_J0106"
        stSQL += ", tb1.J0108 As tb1_J0108"
        stSQL += ", tb1.J0109 As tb1_J0109"
        stSQL += ", tb1.J0111 As tb1_J0111"
        stSQL += ", tb1.J0112 As tb1_J0112"
        stSQL += ", tb1.J0121 As tb1_J0121"
        stSQL += ", tb1.J0122 As tb1_J0122"
        stSQL += ", tb1.J0131 As tb1_J0131"
        stSQL += ", tb1.J0132 As tb1_J0132"
        stSQL += ", tb1.J0133 As tb1_J0133"
        stSQL += ", tb1.J0137 As tb1_J0137"
        stSQL += ", tb1.J0141 As tb1_J0141"
        stSQL += ", tb1.J0142 As tb1_J0142"
        stSQL += ", tb1.J0143 As tb1_J0143"
        stSQL += ", tb1.J0147 As tb1_J0147"
        stSQL += ", tb1.J0151 As tb1_J0151"
        stSQL += ", tb1.J0152 As tb1_J0152"
        stSQL += ", tb1.J0161 As tb1_J0161"
        stSQL += ", tb1.J0162 As tb1_J0162"
        stSQL += ", tb1.J0163 As tb1_J0163"
        stSQL += ", tb1.J0167 As tb1_J0167"
        stSQL += ", tb1.J0171 As tb1_J0171"
        stSQL += ", tb1.J0172 As tb1_J0172"
        stSQL += ", tb1.J0173 As tb1_J0173"
        stSQL += ", tb1.J0177 As tb1_J0177"
        stSQL += ", tb1.J0181 As tb1_J0181"
        stSQL += ", tb1.J0182 As tb1_J0182"
        stSQL += ", tb1.J0191 As tb1_J0191"
        stSQL += ", tb1.J0192 As tb1_J0192"
        ' The tb2 block starts with J0151 and then runs J1501 to J4509 in order; that order is
        ' what fixes the J_001 slot numbers used further down.
        stSQL += ", tb2.J0151 As tb2_J0151"
        stSQL += ", tb2.J1501 As tb2_J1501"
        stSQL += ", tb2.J1502 As tb2_J1502"
        stSQL += ", tb2.J1503 As tb2_J1503"
        stSQL += ", tb2.J1504 As tb2_J1504"
        stSQL += ", tb2.J1505 As tb2_J1505"
        stSQL += ", tb2.J1506 As tb2_J1506"
        stSQL += ", tb2.J1508 As tb2_J1508"
        stSQL += ", tb2.J1509 As tb2_J1509"
        stSQL += ", tb2.J2501 As tb2_J2501"
        stSQL += ", tb2.J2502 As tb2_J2502"
        stSQL += ", tb2.J2503 As tb2_J2503"
        stSQL += ", tb2.J2504 As tb2_J2504"
        stSQL += ", tb2.J2505 As tb2_J2505"
        stSQL += ", tb2.J2506 As tb2_J2506"
        stSQL += ", tb2.J2508 As tb2_J2508"
        stSQL += ", tb2.J2509 As tb2_J2509"
        stSQL += ", tb2.J3501 As tb2_J3501"
        stSQL += ", tb2.J3502 As tb2_J3502"
        stSQL += ", tb2.J3503 As tb2_J3503"
        stSQL += ", tb2.J3504 As tb2_J3504"
        stSQL += ", tb2.J3505 As tb2_J3505"
        stSQL += ", tb2.J3508 As tb2_J3508"
        stSQL += ", tb2.J3509 As tb2_J3509"
        stSQL += ", tb2.J4501 As tb2_J4501"
        stSQL += ", tb2.J4502 As tb2_J4502"
        stSQL += ", tb2.J4503 As tb2_J4503"
        stSQL += ", tb2.J4504 As tb2_J4504"
        stSQL += ", tb2.J4505 As tb2_J4505"
        stSQL += ", tb2.J4508 As tb2_J4508"
        stSQL += ", tb2.J4509 As tb2_J4509"
        stSQL += " FROM JISY0824 As tb1 "
        stSQL += " LEFT JOIN JISY08F42A As tb2"
        ' Because of the LEFT JOIN, a tb1 row with no tb2 row for the same NENDO, TCD and HCD is
        ' still returned, with every tb2 column null. The filter that follows keeps HCD 1 to 299.
        ' When g選択 is 0 it picks only the insurer held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; when it is 1 it picks
        ' insurers whose master SEL is 1. AND binds tighter than OR, so each half of the condition
        ' pairs with its own g選択 value.
        stSQL += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        '16.02.25 保険者単位
        stSQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'" _
            & " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0" _
            & " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" _
            & " AND tb1.HCD between 001 AND 299 "

        '処理
        J07045CHK = False

        ' Any failure while running the query or filling a row is caught below and thrown again
        ' with the method name in front.
        Try

            'SQL実行
            dr = dbj.ExecuteSql2(stSQL)

            ' With no rows nothing is appended, OUTCNT is unchanged, and the method still ends by
            ' returning True.
            If dr.HasRows = True Then
                ' One pass per joined row; each pass adds exactly one new column to HJERRW.
                Do Until dr.Read = False

                    ' NENDO must convert to Date here; a value that cannot convert raises an
                    ' exception, which ends the whole run through the Catch below.
                    Dim dt_NENDO As Date = dr("tb1_NENDO")  '年度

                    ' Holds the tb2 values as text so that a missing or null value can keep the
                    ' default string "0".
                    Dim J_001 As String()

                    'テキストを配列にセット
                    ReDim J_001(31)

                    Dim i As Integer
                    ' Slots 0 to 31 are all preset to "0". A null tb2 column, or a row with no tb2
                    ' match at all, therefore later parses to 0 rather than failing.
                    For i = 0 To 31
                        J_001(i) = "0"
                    Next

                    '年度情報
                    If dr.HasRows = True Then
                        ' Slot 0 takes tb2_J0151 and slots 1 to 30 take J1501 through J4509 in
                        ' select order. Slot 31 is not filled here and keeps "0".
                        If Not IsDBNull(dr("tb2_J0151")) Then J_001(0) = dr("tb2_J0151")
                        If Not IsDBNull(dr("tb2_J1501")) Then J_001(1) = dr("tb2_J1501")
                        If Not IsDBNull(dr("tb2_J1502")) Then J_001(2) = dr("tb2_J1502")
                        If Not IsDBNull(dr("tb2_J1503")) Then J_001(3) = dr("tb2_J1503")
                        If Not IsDBNull(dr("tb2_J1504")) Then J_001(4) = dr("tb2_J1504")
                        If Not IsDBNull(dr("tb2_J1505")) Then J_001(5) = dr("tb2_J1505")
                        If Not IsDBNull(dr("tb2_J1506")) Then J_001(6) = dr("tb2_J1506")
                        If Not IsDBNull(dr("tb2_J1508")) Then J_001(7) = dr("tb2_J1508")
                        If Not IsDBNull(dr("tb2_J1509")) Then J_001(8) = dr("tb2_J1509")
                        If Not IsDBNull(dr("tb2_J2501")) Then J_001(9) = dr("tb2_J2501")
                        If Not IsDBNull(dr("tb2_J2502")) Then J_001(10) = dr("tb2_J2502")
                        If Not IsDBNull(dr("tb2_J2503")) Then J_001(11) = dr("tb2_J2503")
                        If Not IsDBNull(dr("tb2_J2504")) Then J_001(12) = dr("tb2_J2504")
                        If Not IsDBNull(dr("tb2_J2505")) Then J_001(13) = dr("tb2_J2505")
                        If Not IsDBNull(dr("tb2_J2506")) Then J_001(14) = dr("tb2_J2506")
                        If Not IsDBNull(dr("tb2_J2508")) Then J_001(15) = dr("tb2_J2508")
                        If Not IsDBNull(dr("tb2_J2509")) Then J_001(16) = dr("tb2_J2509")
                        If Not IsDBNull(dr("tb2_J3501")) Then J_001(17) = dr("tb2_J3501")
                        If Not IsDBNull(dr("tb2_J3502")) Then J_001(18) = dr("tb2_J3502")
                        If Not IsDBNull(dr("tb2_J3503")) Then J_001(19) = dr("tb2_J3503")
                        If Not IsDBNull(dr("tb2_J3504")) Then J_001(20) = dr("tb2_J3504")
                        If Not IsDBNull(dr("tb2_J3505")) Then J_001(21) = dr("tb2_J3505")
                        If Not IsDBNull(dr("tb2_J3508")) Then J_001(22) = dr("tb2_J3508")
                        If Not IsDBNull(dr("tb2_J3509")) Then J_001(23) = dr("tb2_J3509")
                        If Not IsDBNull(dr("tb2_J4501")) Then J_001(24) = dr("tb2_J4501")
                        If Not IsDBNull(dr("tb2_J4502")) Then J_001(25) = dr("tb2_J4502")
                        If Not IsDBNull(dr("tb2_J4503")) Then J_001(26) = dr("tb2_J4503")
                        If Not IsDBNull(dr("tb2_J4504")) Then J_001(27) = dr("tb2_J4504")
                        If Not IsDBNull(dr("tb2_J4505")) Then J_001(28) = dr("tb2_J4505")
                        If Not IsDBNull(dr("tb2_J4508")) Then J_001(29) = dr("tb2_J4508")
                        If Not IsDBNull(dr("tb2_J4509")) Then J_001(30) = dr("tb2_J4509")
                    End If

                    ' Each ratio is left at 0 when its denominator is 0, so no division by zero
                    ' occurs. Otherwise it is rounded to two places with midpoint-to-even
                    ' rounding: for example, J0012 = 175 and J0011 = 200 give 0.875, which rounds
                    ' to 0.88.
                    wk_J0012 = If(dr("tb1_J0011") <> 0, Round(dr("tb1_J0012") / dr("tb1_J0011"), 2, 0), 0)
                    wk_J0022 = If(dr("tb1_J0021") <> 0, Round(dr("tb1_J0022") / dr("tb1_J0021"), 2, 0), 0)
                    wk_J0032 = If(dr("tb1_J0031") <> 0, Round(dr("tb1_J0032") / dr("tb1_J0031"), 2, 0), 0)
                    wk_J0042 = If(dr("tb1_J0041") <> 0, Round(dr("tb1_J0042") / dr("tb1_J0041"), 2, 0), 0)
                    wk_J0052 = If(dr("tb1_J0051") <> 0, Round(dr("tb1_J0052") / dr("tb1_J0051"), 2, 0), 0)
                    wk_J0132 = If(dr("tb1_J0131") <> 0, Round(dr("tb1_J0132") / dr("tb1_J0131"), 2, 0), 0)
                    wk_J0142 = If(dr("tb1_J0141") <> 0, Round(dr("tb1_J0142") / dr("tb1_J0141"), 2, 0), 0)
                    wk_J0162 = If(dr("tb1_J0161") <> 0, Round(dr("tb1_J0162") / dr("tb1_J0161"), 2, 0), 0)
                    wk_J0172 = If(dr("tb1_J0171") <> 0, Round(dr("tb1_J0172") / dr("tb1_J0171"), 2, 0), 0)

                    ' Each wk value reads the slot one lower than its position in the tb2 list. So
                    ' wk_J1501 gets slot 0 (tb2_J0151), wk_J1502 gets slot 1 (tb2_J1501), and so
                    ' on. Val reads only the leading number of the text, so "0" or an empty string
                    ' yields 0.
                    wk_J1501 = Val(J_001(0))
                    wk_J1502 = Val(J_001(1))
                    wk_J1503 = Val(J_001(2))
                    wk_J1504 = Val(J_001(3))
                    wk_J1505 = Val(J_001(4))
                    wk_J1506 = Val(J_001(5))
                    wk_J1508 = Val(J_001(6))
                    wk_J1509 = Val(J_001(7))

                    ' This block continues the same shift: wk_J2501 takes slot 8, which holds
                    ' tb2_J1509.
                    wk_J2501 = Val(J_001(8))
                    wk_J2502 = Val(J_001(9))
                    wk_J2503 = Val(J_001(10))
                    wk_J2504 = Val(J_001(11))
                    wk_J2505 = Val(J_001(12))
                    wk_J2506 = Val(J_001(13))
                    wk_J2508 = Val(J_001(14))
                    wk_J2509 = Val(J_001(15))

                    ' wk_J3501 takes slot 16, which holds tb2_J2509, following the same offset.
                    wk_J3501 = Val(J_001(16))
                    wk_J3502 = Val(J_001(17))
                    wk_J3503 = Val(J_001(18))
                    wk_J3504 = Val(J_001(19))
                    wk_J3505 = Val(J_001(20))
                    wk_J3508 = Val(J_001(21))
                    wk_J3509 = Val(J_001(22))

                    ' The last group runs up to wk_J4510, which takes slot 30 (tb2_J4509); slot 31
                    ' is never read.
                    wk_J4501 = Val(J_001(23))
                    wk_J4502 = Val(J_001(24))
                    wk_J4503 = Val(J_001(25))
                    wk_J4504 = Val(J_001(26))
                    wk_J4505 = Val(J_001(27))
                    wk_J4508 = Val(J_001(28))
                    wk_J4509 = Val(J_001(29))
                    wk_J4510 = Val(J_001(30))

                    ' OUTCNT is raised before writing, so this row lands in the column after
                    ' whatever earlier checks appended. ReDim Preserve may only grow the last
                    ' dimension; that is why the row index is the second subscript and the slot
                    ' count stays at 0 to 400.
                    OUTCNT += 1
                    ReDim Preserve HJERRW(400, OUTCNT)

                    '年度
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")

                    '月
                    If Not IsDBNull(dr("tb1_TUKI")) Then
                        ' A null month is stored as an empty string instead of DBNull, so the TUKI
                        ' slot is always a String or the month value.
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If

                    '都道府県番号
                    HJERRW(2, OUTCNT) = dr("tb1_TCD")
                    '保険者番号
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")
                    '行番号
                    HJERRW(4, OUTCNT) = 604
                    ' Slots 4 and 5 carry the fixed row number 604 and the form label. Every row
                    ' written by this method shares them, whatever the insurer.
                    HJERRW(5, OUTCNT) = "様式第７－４（その５）"

                    'J0001
                    HJERRW(6, OUTCNT) = "EJ74501"
                    ' Each check uses four slots: the code at k (6 to 85), the tb1 value at k+80,
                    ' the compared value at k+160 and the mark at k+240. Here k is 6, so slots 86,
                    ' 166 and 246 are used. Only this first item is shown with eight decimals.
                    HJERRW(86, OUTCNT) = Val(dr("tb1_J0001") + 0).ToString("#,0.00000000")
                    HJERRW(166, OUTCNT) = Val(wk_J1501).ToString("#,0.00000000")
                    ' Equality items mark ○ when the two numbers are equal and × otherwise. The
                    ' test uses the unformatted values, not the display text.
                    HJERRW(246, OUTCNT) = If(dr("tb1_J0001") + 0 = wk_J1501, "○", "×")

                    HJERRW(7, OUTCNT) = "EJ74502"
                    ' The "#,0" format rounds the shown figure to a whole number with thousands
                    ' separators, so 1234.6 shows as "1,235". Two values can therefore look the
                    ' same in the report while the mark is still ×.
                    HJERRW(87, OUTCNT) = Val(dr("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(wk_J1502).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(dr("tb1_J0021") + 0 = wk_J1502, "○", "×")

                    HJERRW(8, OUTCNT) = "EJ74503"
                    HJERRW(88, OUTCNT) = Val(dr("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(wk_J1503).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(dr("tb1_J0022") + 0 = wk_J1503, "○", "×")

                    HJERRW(9, OUTCNT) = "EJ74504"
                    HJERRW(89, OUTCNT) = Val(dr("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(wk_J1504).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(dr("tb1_J0023") + 0 = wk_J1504, "○", "×")

                    ' All four slots of this item are set to empty strings, so no code, value or
                    ' mark appears for it.
                    HJERRW(10, OUTCNT) = "" '青字のため
                    HJERRW(90, OUTCNT) = "" '青字のため
                    HJERRW(170, OUTCNT) = "" '青字のため
                    HJERRW(250, OUTCNT) = "" '青字のため

                    HJERRW(11, OUTCNT) = "EJ74506"
                    HJERRW(91, OUTCNT) = Val(dr("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(wk_J1505).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(dr("tb1_J0025") + 0 = wk_J1505, "○", "×")

                    HJERRW(12, OUTCNT) = "EJ74507"
                    HJERRW(92, OUTCNT) = Val(dr("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(wk_J1506).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(dr("tb1_J0026") + 0 = wk_J1506, "○", "×")

                    HJERRW(13, OUTCNT) = "EJ74508"
                    HJERRW(93, OUTCNT) = Val(dr("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(wk_J1508).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(dr("tb1_J0027") + 0 = wk_J1508, "○", "×")

                    HJERRW(14, OUTCNT) = "EJ74509"
                    HJERRW(94, OUTCNT) = Val(dr("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(wk_J1509).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(dr("tb1_J0028") + 0 = wk_J1509, "○", "×")

                    ' From here the tb1 columns are compared with the next wk values in sequence.
                    ' The pairing moves on to the J25xx group while the tb1 column names keep
                    ' their own order.
                    HJERRW(15, OUTCNT) = "EJ74510"
                    HJERRW(95, OUTCNT) = Val(dr("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(wk_J2501).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(dr("tb1_J0029") + 0 = wk_J2501, "○", "×")

                    HJERRW(16, OUTCNT) = "EJ74511"
                    HJERRW(96, OUTCNT) = Val(dr("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(wk_J2502).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(dr("tb1_J0041") + 0 = wk_J2502, "○", "×")

                    HJERRW(17, OUTCNT) = "EJ74512"
                    HJERRW(97, OUTCNT) = Val(dr("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(wk_J2503).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(dr("tb1_J0042") + 0 = wk_J2503, "○", "×")

                    HJERRW(18, OUTCNT) = "EJ74513"
                    HJERRW(98, OUTCNT) = Val(dr("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(wk_J2504).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(dr("tb1_J0043") + 0 = wk_J2504, "○", "×")

                    ' A second item with all four slots blanked, placed between the J0043 and
                    ' J0045 comparisons.
                    HJERRW(19, OUTCNT) = "" '青字のため
                    HJERRW(99, OUTCNT) = "" '青字のため
                    HJERRW(179, OUTCNT) = "" '青字のため
                    HJERRW(259, OUTCNT) = "" '青字のため

                    HJERRW(20, OUTCNT) = "EJ74515"
                    HJERRW(100, OUTCNT) = Val(dr("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(wk_J2505).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(dr("tb1_J0045") + 0 = wk_J2505, "○", "×")

                    HJERRW(21, OUTCNT) = "EJ74516"
                    HJERRW(101, OUTCNT) = Val(dr("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(wk_J2506).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(dr("tb1_J0046") + 0 = wk_J2506, "○", "×")

                    HJERRW(22, OUTCNT) = "EJ74517"
                    HJERRW(102, OUTCNT) = Val(dr("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(wk_J2508).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(dr("tb1_J0047") + 0 = wk_J2508, "○", "×")

                    HJERRW(23, OUTCNT) = "EJ74518"
                    HJERRW(103, OUTCNT) = Val(dr("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(wk_J2509).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(dr("tb1_J0048") + 0 = wk_J2509, "○", "×")

                    HJERRW(24, OUTCNT) = "EJ74519"
                    ' The doubled parentheses in dr(("tb1_J0049")) only wrap the name string; the
                    ' lookup is the same as dr("tb1_J0049").
                    HJERRW(104, OUTCNT) = Val(dr(("tb1_J0049")) + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(wk_J3501).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(dr("tb1_J0049") + 0 = wk_J3501, "○", "×")

                    ' Items 25 to 29 compare one tb1 column with a fixed 0. The shown comparison
                    ' value is "0", and the mark is ○ for zero or more and △ for a negative
                    ' amount; for example, -5 gives △.
                    HJERRW(25, OUTCNT) = "EJ74520"
                    HJERRW(105, OUTCNT) = Val(dr(("tb1_J0013")) + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(dr("tb1_J0013") + 0 >= 0, "○", "△")

                    HJERRW(26, OUTCNT) = "EJ74521"
                    HJERRW(106, OUTCNT) = Val(dr(("tb1_J0023")) + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(dr("tb1_J0023") + 0 >= 0, "○", "△")

                    HJERRW(27, OUTCNT) = "EJ74522"
                    HJERRW(107, OUTCNT) = Val(dr(("tb1_J0033")) + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(dr("tb1_J0033") + 0 >= 0, "○", "△")

                    HJERRW(28, OUTCNT) = "EJ74523"
                    HJERRW(108, OUTCNT) = Val(dr(("tb1_J0043")) + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(dr("tb1_J0043") + 0 >= 0, "○", "△")

                    HJERRW(29, OUTCNT) = "EJ74524"
                    HJERRW(109, OUTCNT) = Val(dr(("tb1_J0053")) + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(dr("tb1_J0053") + 0 >= 0, "○", "△")

                    ' Items 30 to 34 require the column ending in 1 to be at least the column
                    ' ending in 7 of the same group. Equal values pass, so 100 against 100 gives
                    ' ○, while 90 against 100 gives △.
                    HJERRW(30, OUTCNT) = "EJ74525"
                    HJERRW(110, OUTCNT) = Val(dr("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(dr("tb1_J0017") + 0).ToString("#,0")
                    HJERRW(270, OUTCNT) = If(dr("tb1_J0011") + 0 >= dr("tb1_J0017") + 0, "○", "△")

                    HJERRW(31, OUTCNT) = "EJ74526"
                    HJERRW(111, OUTCNT) = Val(dr(("tb1_J0021")) + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(dr(("tb1_J0027")) + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(dr("tb1_J0021") + 0 >= dr("tb1_J0027") + 0, "○", "△")

                    HJERRW(32, OUTCNT) = "EJ74527"
                    HJERRW(112, OUTCNT) = Val(dr("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(dr("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(dr("tb1_J0031") + 0 >= dr("tb1_J0037") + 0, "○", "△")

                    HJERRW(33, OUTCNT) = "EJ74528"
                    HJERRW(113, OUTCNT) = Val(dr("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(dr("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(dr("tb1_J0041") + 0 >= dr("tb1_J0047") + 0, "○", "△")

                    HJERRW(34, OUTCNT) = "EJ74529"
                    HJERRW(114, OUTCNT) = Val(dr(("tb1_J0051")) + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(dr(("tb1_J0057")) + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(dr("tb1_J0051") + 0 >= dr("tb1_J0057") + 0, "○", "△")

                    'J0081
                    HJERRW(35, OUTCNT) = "EJ74530"
                    ' These items compare J0081 through J0109 with wk_J3502 through wk_J4510 in
                    ' order, again marking × on any difference.
                    HJERRW(115, OUTCNT) = Val(dr("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(wk_J3502).ToString("#,0")
                    HJERRW(275, OUTCNT) = If(dr("tb1_J0081") + 0 = wk_J3502, "○", "×")

                    'J0082
                    HJERRW(36, OUTCNT) = "EJ74531"
                    HJERRW(116, OUTCNT) = Val(dr("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(wk_J3503).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(dr("tb1_J0082") + 0 = wk_J3503, "○", "×")

                    'J0083
                    HJERRW(37, OUTCNT) = "EJ74532"
                    HJERRW(117, OUTCNT) = Val(dr("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(wk_J3504).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(dr("tb1_J0083") + 0 = wk_J3504, "○", "×")

                    'J0085
                    HJERRW(38, OUTCNT) = "EJ74533"
                    HJERRW(118, OUTCNT) = Val(dr("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(wk_J3505).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(dr("tb1_J0085") + 0 = wk_J3505, "○", "×")

                    'J0086
                    HJERRW(39, OUTCNT) = "EJ74534"
                    HJERRW(119, OUTCNT) = Val(dr("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(wk_J3508).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(dr("tb1_J0086") + 0 = wk_J3508, "○", "×")

                    'J0088
                    HJERRW(40, OUTCNT) = "EJ74535"
                    HJERRW(120, OUTCNT) = Val(dr("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(wk_J3509).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(dr("tb1_J0088") + 0 = wk_J3509, "○", "×")


                    'J0089
                    HJERRW(41, OUTCNT) = "EJ74536"
                    ' J0089 is compared with wk_J4501, which holds the slot-23 text (tb2_J3509)
                    ' because of the offset set up above.
                    HJERRW(121, OUTCNT) = Val(dr("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(wk_J4501).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(dr("tb1_J0089") + 0 = wk_J4501, "○", "×")

                    'J0101
                    HJERRW(42, OUTCNT) = "EJ74537"
                    HJERRW(122, OUTCNT) = Val(dr(("tb1_J0101")) + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(wk_J4502).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(dr("tb1_J0101") + 0 = wk_J4502, "○", "×")

                    HJERRW(43, OUTCNT) = "EJ74538"
                    HJERRW(123, OUTCNT) = Val(dr(("tb1_J0102")) + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(wk_J4503).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(dr("tb1_J0102") + 0 = wk_J4503, "○", "×")

                    HJERRW(44, OUTCNT) = "EJ74539"
                    HJERRW(124, OUTCNT) = Val(dr(("tb1_J0103")) + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(wk_J4504).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(dr("tb1_J0103") + 0 = wk_J4504, "○", "×")

                    HJERRW(45, OUTCNT) = "EJ74540"
                    HJERRW(125, OUTCNT) = Val(dr(("tb1_J0105")) + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(wk_J4505).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(dr("tb1_J0105") + 0 = wk_J4505, "○", "×")

                    HJERRW(46, OUTCNT) = "EJ74541"
                    HJERRW(126, OUTCNT) = Val(dr(("tb1_J0106")) + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(wk_J4508).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(dr("tb1_J0106") + 0 = wk_J4508, "○", "×")

                    HJERRW(47, OUTCNT) = "EJ74542"
                    HJERRW(127, OUTCNT) = Val(dr(("tb1_J0108")) + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(wk_J4509).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(dr("tb1_J0108") + 0 = wk_J4509, "○", "×")

                    HJERRW(48, OUTCNT) = "EJ74543"
                    HJERRW(128, OUTCNT) = Val(dr(("tb1_J0109")) + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(wk_J4510).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(dr("tb1_J0109") + 0 = wk_J4510, "○", "×")

                    ' For items 49 to 53 the code is written only when both columns are nonzero.
                    ' The value, compared value and mark are written either way. The mark needs a
                    ' strictly greater first value, so 0 and 0 give an empty code and a △ mark.
                    ' And evaluates both sides here.
                    HJERRW(49, OUTCNT) = If((dr("tb1_J0071") + 0 <> 0 And dr("tb1_J0072") + 0 <> 0), "EJ74544", "")
                    HJERRW(129, OUTCNT) = Val(dr(("tb1_J0071")) + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(dr(("tb1_J0072")) + 0).ToString("#,0")
                    HJERRW(289, OUTCNT) = If(dr("tb1_J0071") + 0 > dr("tb1_J0072") + 0, "○", "△")

                    ' Same pair rule for J0081 and J0082. These two columns were also checked
                    ' against wk values above, so they appear twice in the row.
                    HJERRW(50, OUTCNT) = If((dr("tb1_J0081") + 0 <> 0 And dr("tb1_J0082") + 0 <> 0), "EJ74545", "")
                    HJERRW(130, OUTCNT) = Val(dr(("tb1_J0081")) + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(dr(("tb1_J0082")) + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(dr("tb1_J0081") + 0 > dr("tb1_J0082") + 0, "○", "△")

                    HJERRW(51, OUTCNT) = If((dr("tb1_J0091") + 0 <> 0 And dr("tb1_J0092") + 0 <> 0), "EJ74546", "")
                    HJERRW(131, OUTCNT) = Val(dr(("tb1_J0091")) + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(dr(("tb1_J0092")) + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(dr("tb1_J0091") + 0 > dr("tb1_J0092") + 0, "○", "△")

                    HJERRW(52, OUTCNT) = If((dr("tb1_J0101") + 0 <> 0 And dr("tb1_J0102") + 0 <> 0), "EJ74547", "")
                    HJERRW(132, OUTCNT) = Val(dr(("tb1_J0101")) + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(dr(("tb1_J0102")) + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(dr("tb1_J0101") + 0 > dr("tb1_J0102") + 0, "○", "△")

                    HJERRW(53, OUTCNT) = If((dr("tb1_J0111") + 0 <> 0 And dr("tb1_J0112") + 0 <> 0), "EJ74548", "")
                    HJERRW(133, OUTCNT) = Val(dr(("tb1_J0111")) + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(dr(("tb1_J0112")) + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(dr("tb1_J0111") + 0 > dr("tb1_J0112") + 0, "○", "△")

                    HJERRW(54, OUTCNT) = "EJ74549"
                    HJERRW(134, OUTCNT) = Val(dr("tb1_J0191") + 0).ToString("#,0")
                    ' The compared value is the sum of J0061, J0121, J0151 and J0181; for example,
                    ' 10 + 20 + 30 + 40 shows as "100". The mark is ○ only when J0191 equals that
                    ' sum exactly.
                    HJERRW(214, OUTCNT) = Val(dr("tb1_J0061") + dr("tb1_J0121") + dr("tb1_J0151") + dr("tb1_J0181") + 0).ToString("#,0")
                    HJERRW(294, OUTCNT) = If(dr("tb1_J0191") + 0 = (dr("tb1_J0061") + dr("tb1_J0121") + dr("tb1_J0151") + dr("tb1_J0181") + 0), "○", "×")

                    HJERRW(55, OUTCNT) = "EJ74550"
                    ' The same sum rule, using the columns ending in 2, checked against J0192.
                    HJERRW(135, OUTCNT) = Val(dr("tb1_J0192") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(dr("tb1_J0062") + dr("tb1_J0122") + dr("tb1_J0152") + dr("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(dr("tb1_J0192") + 0 = (dr("tb1_J0062") + dr("tb1_J0122") + dr("tb1_J0152") + dr("tb1_J0182") + 0), "○", "×")

                    ' Items 56 to 59 repeat the zero floor check for J0133, J0143, J0163 and
                    ' J0173: △ only when the amount is negative.
                    HJERRW(56, OUTCNT) = "EJ74551"
                    HJERRW(136, OUTCNT) = Val(dr(("tb1_J0133")) + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(296, OUTCNT) = If(dr("tb1_J0133") + 0 >= 0, "○", "△")

                    HJERRW(57, OUTCNT) = "EJ74552"
                    HJERRW(137, OUTCNT) = Val(dr(("tb1_J0143")) + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(dr("tb1_J0143") + 0 >= 0, "○", "△")

                    HJERRW(58, OUTCNT) = "EJ74553"
                    HJERRW(138, OUTCNT) = Val(dr(("tb1_J0163")) + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(dr("tb1_J0163") + 0 >= 0, "○", "△")

                    HJERRW(59, OUTCNT) = "EJ74554"
                    HJERRW(139, OUTCNT) = Val(dr(("tb1_J0173")) + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(dr("tb1_J0173") + 0 >= 0, "○", "△")

                    ' Items 60 to 63 repeat the at-least check for the 13x, 14x, 16x and 17x
                    ' groups, comparing the column ending in 1 with the column ending in 7.
                    HJERRW(60, OUTCNT) = "EJ74555"
                    HJERRW(140, OUTCNT) = Val(dr(("tb1_J0131")) + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(dr(("tb1_J0137")) + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = If(dr("tb1_J0131") + 0 >= dr("tb1_J0137") + 0, "○", "△")

                    HJERRW(61, OUTCNT) = "EJ74556"
                    HJERRW(141, OUTCNT) = Val(dr(("tb1_J0141")) + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(dr(("tb1_J0147")) + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(dr("tb1_J0141") + 0 >= dr("tb1_J0147") + 0, "○", "△")

                    HJERRW(62, OUTCNT) = "EJ74557"
                    HJERRW(142, OUTCNT) = Val(dr(("tb1_J0161")) + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(dr(("tb1_J0167")) + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(dr("tb1_J0161") + 0 >= dr("tb1_J0167") + 0, "○", "△")

                    HJERRW(63, OUTCNT) = "EJ74558"
                    HJERRW(143, OUTCNT) = Val(dr(("tb1_J0171")) + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(dr(("tb1_J0177")) + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(dr("tb1_J0171") + 0 >= dr("tb1_J0177") + 0, "○", "△")

                    '行が変わるため書込位置に注意すること 

                    '（４）
                    HJERRW(72, OUTCNT) = If((dr("tb1_J0011") <> 0), "EJ74567", "")
                    ' Slots 64 to 71, and their +80, +160 and +240 partners, are not written by
                    ' this method; the ratio items start at slot 72. When J0011 is 0 the code is
                    ' left empty but the other slots are still filled. The ratio is then 0, shows
                    ' as "0.00" and gets △.
                    HJERRW(152, OUTCNT) = Val(wk_J0012 + 0).ToString("#,0.00")
                    ' The range text is for display only. The real test is at least 0.7 and below
                    ' 0.9 on the already rounded ratio, so 0.8949 rounds to 0.89 and passes, while
                    ' 0.8951 rounds to 0.90 and fails.
                    HJERRW(232, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(312, OUTCNT) = If(wk_J0012 + 0 >= 0.7 And wk_J0012 + 0 < 0.9, "○", "△")

                    HJERRW(73, OUTCNT) = If((dr("tb1_J0021") <> 0), "EJ74568", "")
                    ' The same range check for J0022 over J0021, with its code at 73 and its mark
                    ' at 313.
                    HJERRW(153, OUTCNT) = Val(wk_J0022 + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(313, OUTCNT) = If(wk_J0022 + 0 >= 0.7 And wk_J0022 + 0 < 0.9, "○", "△")

                    ' The same range check for J0032 over J0031.
                    HJERRW(74, OUTCNT) = If((dr("tb1_J0031") <> 0), "EJ74569", "")
                    HJERRW(154, OUTCNT) = Val(wk_J0032 + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(314, OUTCNT) = If(wk_J0032 + 0 >= 0.7 And wk_J0032 + 0 < 0.9, "○", "△")

                    ' The same range check for J0042 over J0041.
                    HJERRW(75, OUTCNT) = If((dr("tb1_J0041") <> 0), "EJ74570", "")
                    HJERRW(155, OUTCNT) = Val(wk_J0042 + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(315, OUTCNT) = If(wk_J0042 + 0 >= 0.7 And wk_J0042 + 0 < 0.9, "○", "△")

                    ' The same range check for J0052 over J0051; this is the last ratio before the
                    ' blanked block.
                    HJERRW(76, OUTCNT) = If((dr("tb1_J0051") <> 0), "EJ74571", "")
                    HJERRW(156, OUTCNT) = Val(wk_J0052 + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(316, OUTCNT) = If(wk_J0052 + 0 >= 0.7 And wk_J0052 + 0 < 0.9, "○", "△")

                    ' Slots 77 to 81 form a run of five items whose four slots are all set to
                    ' empty strings.
                    HJERRW(77, OUTCNT) = "" '青字のため
                    HJERRW(157, OUTCNT) = "" '青字のため
                    HJERRW(237, OUTCNT) = "" '青字のため
                    HJERRW(317, OUTCNT) = "" '青字のため

                    HJERRW(78, OUTCNT) = "" '青字のため
                    HJERRW(158, OUTCNT) = "" '青字のため
                    HJERRW(238, OUTCNT) = "" '青字のため
                    HJERRW(318, OUTCNT) = "" '青字のため

                    HJERRW(79, OUTCNT) = "" '青字のため
                    HJERRW(159, OUTCNT) = "" '青字のため
                    HJERRW(239, OUTCNT) = "" '青字のため
                    HJERRW(319, OUTCNT) = "" '青字のため

                    HJERRW(80, OUTCNT) = "" '青字のため
                    HJERRW(160, OUTCNT) = "" '青字のため
                    HJERRW(240, OUTCNT) = "" '青字のため
                    HJERRW(320, OUTCNT) = "" '青字のため

                    HJERRW(81, OUTCNT) = "" '青字のため
                    HJERRW(161, OUTCNT) = "" '青字のため
                    HJERRW(241, OUTCNT) = "" '青字のため
                    HJERRW(321, OUTCNT) = "" '青字のため

                    ' The ratio checks resume at slot 82 for the 13x, 14x, 16x and 17x groups,
                    ' with the same zero-denominator and range rules as above.
                    HJERRW(82, OUTCNT) = If((dr("tb1_J0131") <> 0), "EJ74577", "")
                    HJERRW(162, OUTCNT) = Val(wk_J0132 + 0).ToString("#,0.00")
                    HJERRW(242, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(322, OUTCNT) = If(wk_J0132 + 0 >= 0.7 And wk_J0132 + 0 < 0.9, "○", "△")

                    ' J0142 over J0141, with its code at 83.
                    HJERRW(83, OUTCNT) = If((dr("tb1_J0141") <> 0), "EJ74578", "")
                    HJERRW(163, OUTCNT) = Val(wk_J0142 + 0).ToString("#,0.00")
                    HJERRW(243, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(323, OUTCNT) = If(wk_J0142 + 0 >= 0.7 And wk_J0142 + 0 < 0.9, "○", "△")

                    ' J0162 over J0161, with its code at 84.
                    HJERRW(84, OUTCNT) = If((dr("tb1_J0161") <> 0), "EJ74579", "")
                    HJERRW(164, OUTCNT) = Val(wk_J0162 + 0).ToString("#,0.00")
                    HJERRW(244, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(324, OUTCNT) = If(wk_J0162 + 0 >= 0.7 And wk_J0162 + 0 < 0.9, "○", "△")

                    ' J0172 over J0171 fills slot 85 and mark slot 325, the highest slot this
                    ' method writes.
                    HJERRW(85, OUTCNT) = If((dr("tb1_J0171") <> 0), "EJ74580", "")
                    HJERRW(165, OUTCNT) = Val(wk_J0172 + 0).ToString("#,0.00")
                    HJERRW(245, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(325, OUTCNT) = If(wk_J0172 + 0 >= 0.7 And wk_J0172 + 0 < 0.9, "○", "△")

                Loop
            End If

            ' Setting dr to Nothing after disposing stops the Finally block from disposing the
            ' same reader a second time.
            dr.Dispose()
            dr = Nothing

        Catch ex As Exception
            ' The original exception is kept as the inner exception and its message is prefixed
            ' with the method name. Callers therefore get either True or an exception, never
            ' False.
            Throw New Exception("J07045CHK " & ex.Message, ex)

        Finally
            ' Reached with dr still set only when an exception interrupted the Try block before
            ' the normal dispose.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when the whole query and every row were processed without an exception.
        J07045CHK = True

    End Function


End Class
