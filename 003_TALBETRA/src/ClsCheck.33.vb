' Checks one year's survey records for a form against the figures held in a second table, and
' records every result in the shared HJERRW grid. J07015CHK builds one SQL query that joins each
' selected main-table row to its matching second-table row. For each row it then tests fields for
' equality, non-negativity, ordering, subtotals and ratio ranges. Every check writes a code, the
' two compared values as text and a mark into fixed slots of one new HJERRW column. The method
' relies on class-level state: the year, prefecture and insurer numbers, the dbj helper, and
' OUTCNT and HJERRW, which it only increments and grows and never clears, so its columns follow
' any already stored.
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Data.Odbc

Partial Public Class ClsCheck

    ''' <summary>
    ''' チェック処理（様式第７－１（その５）)ｴﾗｰﾊﾞｯﾁ
    ''' </summary>
    ''' <param name="g選択"></param>
    ''' <returns></returns>
    ''' <remarks>0:保険者、1:都道府県</remarks>
    Public Function J07015CHK(g選択 As Integer) As Boolean

        ' J07015CHK returns True after writing one HJERRW column per selected row, or throws; it
        ' never returns False. g選択 chooses the scope: 0 means the current insurer only, and 1
        ' means every insurer in the prefecture that the insurer master marks with SEL = 1. dr is
        ' declared outside the Try so that Finally can still dispose it.
        Dim dr As OdbcDataReader = Nothing
        ' strSQL is built by plain concatenation, one column per step, and run once; every value
        ' the WHERE clause uses is read from class state at this moment.
        Dim strSQL As String = ""
        ' The select list aliases every column with its table prefix because both tables have a
        ' J0151 column; without the aliases, tb1.J0151 and tb2.J0151 could not be read separately
        ' by name.
        strSQL = ""
        strSQL = strSQL & "SELECT "
        ' NENDO, TUKI, TCD and HCD identify the row and are copied into the header slots; the J
        ' columns after them are the main-table figures the checks compare.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TUKI As tb1_TUKI"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0021 As tb1_J0021"
        strSQL = strSQL & ", tb1.J0022 As tb1_J0022"
        strSQL = strSQL & ", tb1.J0023 As tb1_J0023"
        strSQL = strSQL & ", tb1.J0025 As tb1_J0025"
        strSQL = strSQL & ", tb1.J0026 As tb1_J0026"
        strSQL = strSQL & ", tb1.J0027 As tb1_J0027"
        strSQL = strSQL & ", tb1.J0028 As tb1_J0028"
        strSQL = strSQL & ", tb1.J0029 As tb1_J0029"
        strSQL = strSQL & ", tb1.J0031 As tb1_J0031"
        strSQL = strSQL & ", tb1.J0032 As tb1_J0032"
        strSQL = strSQL & ", tb1.J0033 As tb1_J0033"
        strSQL = strSQL & ", tb1.J0037 As tb1_J0037"
        strSQL = strSQL & ", tb1.J0041 As tb1_J0041"
        strSQL = strSQL & ", tb1.J0042 As tb1_J0042"
        strSQL = strSQL & ", tb1.J0043 As tb1_J0043"
        strSQL = strSQL & ", tb1.J0045 As tb1_J0045"
        strSQL = strSQL & ", tb1.J0046 As tb1_J0046"
        strSQL = strSQL & ", tb1.J0047 As tb1_J0047"
        strSQL = strSQL & ", tb1.J0048 As tb1_J0048"
        strSQL = strSQL & ", tb1.J0049 As tb1_J0049"
        strSQL = strSQL & ", tb1.J0051 As tb1_J0051"
        strSQL = strSQL & ", tb1.J0052 As tb1_J0052"
        strSQL = strSQL & ", tb1.J0053 As tb1_J0053"
        strSQL = strSQL & ", tb1.J0057 As tb1_J0057"
        strSQL = strSQL & ", tb1.J0061 As tb1_J0061"
        strSQL = strSQL & ", tb1.J0062 As tb1_J0062"
        strSQL = strSQL & ", tb1.J0071 As tb1_J0071"
        strSQL = strSQL & ", tb1.J0072 As tb1_J0072"
        strSQL = strSQL & ", tb1.J0081 As tb1_J0081"
        strSQL = strSQL & ", tb1.J0082 As tb1_J0082"
        strSQL = strSQL & ", tb1.J0083 As tb1_J0083"
        strSQL = strSQL & ", tb1.J0085 As tb1_J0085"
        strSQL = strSQL & ", tb1.J0086 As tb1_J0086"
        strSQL = strSQL & ", tb1.J0088 As tb1_J0088"
        strSQL = strSQL & ", tb1.J0089 As tb1_J0089"
        strSQL = strSQL & ", tb1.J0091 As tb1_J0091"
        strSQL = strSQL & ", tb1.J0092 As tb1_J0092"
        strSQL = strSQL & ", tb1.J0101 As tb1_J0101"
        strSQL = strSQL & ", tb1.J0102 As tb1_J0102"
        strSQL = strSQL & ", tb1.J0103 As tb1_J0103"
        strSQL = strSQL & ", tb1.J0105 As tb1_J0105"
        strSQL = strSQL & ", tb1.J0106 As tb1_J0106"
        strSQL = strSQL & ", tb1.J0108 As tb1_J0108"
        strSQL = strSQL & ", tb1.J0109 As tb1_J0109"
        strSQL = strSQL & ", tb1.J0111 As tb1_J0111"
        strSQL = strSQL & ", tb1.J0112 As tb1_J0112"
        strSQL = strSQL & ", tb1.J0121 As tb1_J0121"
        strSQL = strSQL & ", tb1.J0122 As tb1_J0122"
        strSQL = strSQL & ", tb1.J0131 As tb1_J0131"
        strSQL = strSQL & ", tb1.J0132 As tb1_J0132"
        strSQL = strSQL & ", tb1.J0133 As tb1_J0133"
        strSQL = strSQL & ", tb1.J0137 As tb1_J0137"
        strSQL = strSQL & ", tb1.J0141 As tb1_J0141"
        strSQL = strSQL & ", tb1.J0142 As tb1_J0142"
        strSQL = strSQL & ", tb1.J0143 As tb1_J0143"
        strSQL = strSQL & ", tb1.J0147 As tb1_J0147"
        strSQL = strSQL & ", tb1.J0151 As tb1_J0151"
        strSQL = strSQL & ", tb1.J0152 As tb1_J0152"
        strSQL = strSQL & ", tb1.J0161 As tb1_J0161"
        strSQL = strSQL & ", tb1.J0162 As tb1_J0162"
        strSQL = strSQL & ", tb1.J0163 As tb1_J0163"
        strSQL = strSQL & ", tb1.J0167 As tb1_J0167"
        strSQL = strSQL & ", tb1.J0171 As tb1_J0171"
        strSQL = strSQL & ", tb1.J0172 As tb1_J0172"
        strSQL = strSQL & ", tb1.J0173 As tb1_J0173"
        strSQL = strSQL & ", tb1.J0177 As tb1_J0177"
        strSQL = strSQL & ", tb1.J0181 As tb1_J0181"
        strSQL = strSQL & ", tb1.J0182 As tb1_J0182"
        strSQL = strSQL & ", tb1.J0191 As tb1_J0191"
        strSQL = strSQL & ", tb1.J0192 As tb1_J0192"
        ' The tb2 columns, read in this order, are the expected figures; after the null handling
        ' below they become the hospital values cJ0251 to cJ0459 and the clinic values cJ0261 to
        ' cJ0362.
        strSQL = strSQL & ", tb2.J0151 As tb2_J0151"
        strSQL = strSQL & ", tb2.J1501 As tb2_J1501"
        strSQL = strSQL & ", tb2.J1502 As tb2_J1502"
        strSQL = strSQL & ", tb2.J1503 As tb2_J1503"
        strSQL = strSQL & ", tb2.J1504 As tb2_J1504"
        strSQL = strSQL & ", tb2.J1505 As tb2_J1505"
        strSQL = strSQL & ", tb2.J1506 As tb2_J1506"
        strSQL = strSQL & ", tb2.J1508 As tb2_J1508"
        strSQL = strSQL & ", tb2.J1509 As tb2_J1509"
        strSQL = strSQL & ", tb2.J2501 As tb2_J2501"
        strSQL = strSQL & ", tb2.J2502 As tb2_J2502"
        strSQL = strSQL & ", tb2.J2503 As tb2_J2503"
        strSQL = strSQL & ", tb2.J2504 As tb2_J2504"
        strSQL = strSQL & ", tb2.J2505 As tb2_J2505"
        strSQL = strSQL & ", tb2.J2506 As tb2_J2506"
        strSQL = strSQL & ", tb2.J2508 As tb2_J2508"
        strSQL = strSQL & ", tb2.J2509 As tb2_J2509"
        strSQL = strSQL & ", tb2.J3501 As tb2_J3501"
        strSQL = strSQL & ", tb2.J3502 As tb2_J3502"
        strSQL = strSQL & ", tb2.J3503 As tb2_J3503"
        strSQL = strSQL & ", tb2.J3504 As tb2_J3504"
        strSQL = strSQL & ", tb2.J3505 As tb2_J3505"
        strSQL = strSQL & ", tb2.J3508 As tb2_J3508"
        strSQL = strSQL & ", tb2.J3509 As tb2_J3509"
        strSQL = strSQL & ", tb2.J4501 As tb2_J4501"
        strSQL = strSQL & ", tb2.J4502 As tb2_J4502"
        strSQL = strSQL & ", tb2.J4503 As tb2_J4503"
        strSQL = strSQL & ", tb2.J4504 As tb2_J4504"
        strSQL = strSQL & ", tb2.J4505 As tb2_J4505"
        strSQL = strSQL & ", tb2.J4508 As tb2_J4508"
        strSQL = strSQL & ", tb2.J4509 As tb2_J4509"
        ' JISY082 is the main table whose rows drive the output, one HJERRW column per row
        ' returned.
        strSQL = strSQL & " FROM JISY082 As tb1 "
        ' With LEFT JOIN a main-table row is returned even without a matching tb2 row; all tb2
        ' columns are then null, and the "0" defaults in w make every expected figure zero.
        strSQL = strSQL & " LEFT JOIN JISY08F12A As tb2"
        strSQL = strSQL & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' AND binds tighter than OR, so the inner condition reads as (own insurer and g選択 = 0) or
        ' (insurer master SEL = 1 and g選択 = 1). g選択 is written into the text as a number, so the
        ' database picks the branch, and any other value matches no rows. Only the year is quoted,
        ' with its single quotes doubled; the prefecture and insurer numbers are placed unquoted.
        ' The master subquery must yield at most one row per TCD and HCD to be used as a scalar.
        ' HCD is limited to 001–299 inclusive.
        strSQL = strSQL & " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 &
                 "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "
        ' The False preset is overwritten at SYORI_END on every path that does not throw, so
        ' callers see True or an exception.
        J07015CHK = False
        Try
            ' If ExecuteSql2 throws, dr stays Nothing, Finally skips the dispose and the exception
            ' reaches the Catch.
            dr = dbj.ExecuteSql2(strSQL)
            ' With no rows nothing is appended to HJERRW and OUTCNT is unchanged, yet the method
            ' still returns True.
            If dr.HasRows Then
                ' Each Read moves to one main-table row, which becomes exactly one new HJERRW
                ' column.
                While dr.Read
                    '年度
                    Dim cNENDO As Date = dr("tb1_NENDO")

                    ' w is rebuilt with every slot "0" for each row, so a missing tb2 row or a
                    ' null column reads as zero through Val, and no value from the previous row
                    ' survives. Slots 4, 13 and 33 are never filled and stay "0".
                    Dim w(33) As String 'ワーク
                    For i = 0 To 33
                        w(i) = "0"
                    Next
                    If dr.HasRows Then
                        ' Each non-null tb2 column overwrites its slot; the fill skips 4 and 13,
                        ' so J1504 lands in w(5) and J2504 in w(14), and the Val reads below use
                        ' the same slots.
                        If Not IsDBNull(dr("tb2_J0151")) Then w(0) = dr("tb2_J0151")
                        If Not IsDBNull(dr("tb2_J1501")) Then w(1) = dr("tb2_J1501")
                        If Not IsDBNull(dr("tb2_J1502")) Then w(2) = dr("tb2_J1502")
                        If Not IsDBNull(dr("tb2_J1503")) Then w(3) = dr("tb2_J1503")
                        If Not IsDBNull(dr("tb2_J1504")) Then w(5) = dr("tb2_J1504")
                        If Not IsDBNull(dr("tb2_J1505")) Then w(6) = dr("tb2_J1505")
                        If Not IsDBNull(dr("tb2_J1506")) Then w(7) = dr("tb2_J1506")
                        If Not IsDBNull(dr("tb2_J1508")) Then w(8) = dr("tb2_J1508")
                        If Not IsDBNull(dr("tb2_J1509")) Then w(9) = dr("tb2_J1509")
                        If Not IsDBNull(dr("tb2_J2501")) Then w(10) = dr("tb2_J2501")
                        If Not IsDBNull(dr("tb2_J2502")) Then w(11) = dr("tb2_J2502")
                        If Not IsDBNull(dr("tb2_J2503")) Then w(12) = dr("tb2_J2503")
                        If Not IsDBNull(dr("tb2_J2504")) Then w(14) = dr("tb2_J2504")
                        If Not IsDBNull(dr("tb2_J2505")) Then w(15) = dr("tb2_J2505")
                        If Not IsDBNull(dr("tb2_J2506")) Then w(16) = dr("tb2_J2506")
                        If Not IsDBNull(dr("tb2_J2508")) Then w(17) = dr("tb2_J2508")
                        If Not IsDBNull(dr("tb2_J2509")) Then w(18) = dr("tb2_J2509")
                        If Not IsDBNull(dr("tb2_J3501")) Then w(19) = dr("tb2_J3501")
                        If Not IsDBNull(dr("tb2_J3502")) Then w(20) = dr("tb2_J3502")
                        If Not IsDBNull(dr("tb2_J3503")) Then w(21) = dr("tb2_J3503")
                        If Not IsDBNull(dr("tb2_J3504")) Then w(22) = dr("tb2_J3504")
                        If Not IsDBNull(dr("tb2_J3505")) Then w(23) = dr("tb2_J3505")
                        If Not IsDBNull(dr("tb2_J3508")) Then w(24) = dr("tb2_J3508")
                        If Not IsDBNull(dr("tb2_J3509")) Then w(25) = dr("tb2_J3509")
                        If Not IsDBNull(dr("tb2_J4501")) Then w(26) = dr("tb2_J4501")
                        If Not IsDBNull(dr("tb2_J4502")) Then w(27) = dr("tb2_J4502")
                        If Not IsDBNull(dr("tb2_J4503")) Then w(28) = dr("tb2_J4503")
                        If Not IsDBNull(dr("tb2_J4504")) Then w(29) = dr("tb2_J4504")
                        If Not IsDBNull(dr("tb2_J4505")) Then w(30) = dr("tb2_J4505")
                        If Not IsDBNull(dr("tb2_J4508")) Then w(31) = dr("tb2_J4508")
                        If Not IsDBNull(dr("tb2_J4509")) Then w(32) = dr("tb2_J4509")
                    End If

                    '計算式
                    Dim czJ0011J0012 As Decimal    '長期入院（総数）
                    Dim cJ0021J0022 As Decimal    '精神一般（総数）
                    Dim cJ0031J0032 As Decimal    '精神療養（総数）
                    Dim cJ0041J0042 As Decimal    '結核（総数）
                    Dim cJ0051J0052 As Decimal    '感染症等（総数）

                    Dim cJ0131J0132 As Decimal    '介護保険適用対象者の数（総数）
                    Dim cJ0141J0142 As Decimal    '要介護状態区分等に係る判定ができない者（総数）
                    Dim cJ0161J0162 As Decimal    '介護保険適用除外施設利用者の数（総数）
                    Dim cJ0171J0172 As Decimal    '介護保険適用対象者の数（総数）
                    ' Each ratio divides the second field of a pair by the first, converts the
                    ' late-bound quotient to Decimal and rounds it to two places with mode 0,
                    ' MidpointRounding.ToEven; a zero first field gives 0 without dividing. For
                    ' example, J0012 = 150 and J0011 = 200 give 0.75, while J0011 = 0 gives 0. The
                    ' range checks at the end of the row use these rounded values.
                    czJ0011J0012 = If(dr("tb1_J0011") <> 0, Round(CDec(dr("tb1_J0012") / dr("tb1_J0011")), 2, 0), 0)
                    cJ0021J0022 = If(dr("tb1_J0021") <> 0, Round(CDec(dr("tb1_J0022") / dr("tb1_J0021")), 2, 0), 0)
                    cJ0031J0032 = If(dr("tb1_J0031") <> 0, Round(CDec(dr("tb1_J0032") / dr("tb1_J0031")), 2, 0), 0)
                    cJ0041J0042 = If(dr("tb1_J0041") <> 0, Round(CDec(dr("tb1_J0042") / dr("tb1_J0041")), 2, 0), 0)
                    cJ0051J0052 = If(dr("tb1_J0051") <> 0, Round(CDec(dr("tb1_J0052") / dr("tb1_J0051")), 2, 0), 0)
                    cJ0131J0132 = If(dr("tb1_J0131") <> 0, Round(CDec(dr("tb1_J0132") / dr("tb1_J0131")), 2, 0), 0)
                    cJ0141J0142 = If(dr("tb1_J0141") <> 0, Round(CDec(dr("tb1_J0142") / dr("tb1_J0141")), 2, 0), 0)
                    cJ0161J0162 = If(dr("tb1_J0161") <> 0, Round(CDec(dr("tb1_J0162") / dr("tb1_J0161")), 2, 0), 0)
                    cJ0171J0172 = If(dr("tb1_J0171") <> 0, Round(CDec(dr("tb1_J0172") / dr("tb1_J0171")), 2, 0), 0)

                    ' These are the hospital figures from tb2. Their names do not follow the tb2
                    ' column names, so the mapping goes by slot: cJ0251 holds J0151, cJ0255 holds
                    ' J1504, cJ0351 holds J1509 and cJ0453 holds J3501.
                    Dim cJ0251 As Decimal     '療養病床を有する病院※
                    Dim cJ0252 As Decimal     '療養病床を有する病院※
                    Dim cJ0253 As Decimal     '療養病床を有する病院※
                    Dim cJ0254 As Decimal     '療養病床を有する病院※
                    Dim cJ0255 As Decimal     '療養病床を有する病院※
                    Dim cJ0256 As Decimal     '療養病床を有する病院※
                    Dim cJ0258 As Decimal     '療養病床を有する病院※
                    Dim cJ0259 As Decimal     '療養病床を有する病院※
                    Dim cJ0351 As Decimal     '療養病床を有する病院※
                    Dim cJ0352 As Decimal     '療養病床を有する病院※
                    Dim cJ0353 As Decimal     '療養病床を有する病院※
                    Dim cJ0354 As Decimal     '療養病床を有する病院※
                    Dim cJ0355 As Decimal     '療養病床を有する病院※
                    Dim cJ0358 As Decimal     '療養病床を有する病院※
                    Dim cJ0359 As Decimal     '療養病床を有する病院※
                    Dim cJ0451 As Decimal     '療養病床を有する病院※
                    Dim cJ0452 As Decimal     '療養病床を有する病院※
                    Dim cJ0453 As Decimal     '療養病床を有する病院※
                    Dim cJ0454 As Decimal     '療養病床を有する病院※
                    Dim cJ0455 As Decimal     '療養病床を有する病院※
                    Dim cJ0458 As Decimal     '療養病床を有する病院※
                    Dim cJ0459 As Decimal     '療養病床を有する病院※
                    ' Val turns each slot back into a number; a "0" default gives 0, so a row
                    ' without tb2 data is compared against zeros.
                    cJ0251 = Val(w(0))
                    cJ0252 = Val(w(1))
                    cJ0253 = Val(w(2))
                    cJ0254 = Val(w(3))
                    cJ0255 = Val(w(5))
                    cJ0256 = Val(w(6))
                    cJ0258 = Val(w(7))
                    cJ0259 = Val(w(8))
                    cJ0351 = Val(w(9))
                    cJ0352 = Val(w(10))
                    cJ0353 = Val(w(11))
                    cJ0354 = Val(w(12))
                    cJ0355 = Val(w(14))
                    cJ0358 = Val(w(15))
                    cJ0359 = Val(w(16))
                    cJ0451 = Val(w(17))
                    cJ0452 = Val(w(18))
                    cJ0453 = Val(w(19))
                    cJ0454 = Val(w(20))
                    cJ0455 = Val(w(21))
                    cJ0458 = Val(w(22))
                    cJ0459 = Val(w(23))
                    ' The clinic figures take the rest of w, slots 24 to 32: cJ0261 holds J3508,
                    ' cJ0263 holds J4501 and cJ0362 holds J4509.
                    Dim cJ0261 As Decimal     '療養病床を有する診療所※
                    Dim cJ0262 As Decimal     '療養病床を有する診療所※
                    Dim cJ0263 As Decimal     '療養病床を有する診療所※
                    Dim cJ0264 As Decimal     '療養病床を有する診療所※
                    Dim cJ0265 As Decimal     '療養病床を有する診療所※
                    Dim cJ0268 As Decimal     '療養病床を有する診療所※
                    Dim cJ0269 As Decimal     '療養病床を有する診療所※
                    Dim cJ0361 As Decimal     '療養病床を有する診療所※
                    Dim cJ0362 As Decimal     '療養病床を有する診療所※
                    cJ0261 = Val(w(24))
                    cJ0262 = Val(w(25))
                    cJ0263 = Val(w(26))
                    cJ0264 = Val(w(27))
                    cJ0265 = Val(w(28))
                    cJ0268 = Val(w(29))
                    cJ0269 = Val(w(30))
                    cJ0361 = Val(w(31))
                    cJ0362 = Val(w(32))

                    '出力エリア
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only change the last bound, so field slots 0–400 stay
                    ' fixed and each row is a new second index; the whole array is reallocated and
                    ' copied once per row. Slots 0 to 5 hold year, month ("" when null),
                    ' prefecture, insurer, the fixed SEQ 104 and the form name. This method writes
                    ' nothing above slot 325.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    '年度
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")
                    '月
                    If Not IsDBNull(dr("tb1_TUKI")) Then HJERRW(1, OUTCNT) = dr("tb1_TUKI") Else HJERRW(1, OUTCNT) = ""
                    '都道府県番号
                    HJERRW(2, OUTCNT) = dr("tb1_TCD")
                    '保険者番号
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")
                    'SEQ
                    HJERRW(4, OUTCNT) = 104
                    '様式名称
                    HJERRW(5, OUTCNT) = "様式第７－１（その５）"
                    'コード
                    HJERRW(6, OUTCNT) = "EJ71501"
                    ' From here each check owns four slots spaced 80 apart: code k, left value k +
                    ' 80, right value k + 160 and mark k + 240. EJ71501 uses 6, 86, 166 and 246.
                    ' J0001 alone is shown with eight decimals. ○ means equal and × means not, and
                    ' the mark compares the raw numbers, not the formatted text.
                    HJERRW(86, OUTCNT) = Val(dr("tb1_J0001") + 0).ToString("#,0.00000000")
                    HJERRW(166, OUTCNT) = Val(cJ0251).ToString("#,0.00000000")
                    '判
                    HJERRW(246, OUTCNT) = If(dr("tb1_J0001") + 0 = cJ0251, "○", "×")
                    'コード
                    HJERRW(7, OUTCNT) = "EJ71502"
                    ' "#,0" rounds to a whole number with grouping, so 1234.6 shows as "1,235";
                    ' two values that display alike can still get × when their fractions differ.
                    HJERRW(87, OUTCNT) = Val(dr("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(cJ0252).ToString("#,0")
                    '判
                    HJERRW(247, OUTCNT) = If(dr("tb1_J0021") + 0 = cJ0252, "○", "×")
                    'コード
                    HJERRW(8, OUTCNT) = "EJ71503"
                    HJERRW(88, OUTCNT) = Val(dr("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(cJ0253).ToString("#,0")
                    '判
                    HJERRW(248, OUTCNT) = If(dr("tb1_J0022") + 0 = cJ0253, "○", "×")
                    'コード
                    HJERRW(9, OUTCNT) = "EJ71504"
                    HJERRW(89, OUTCNT) = Val(dr("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(cJ0254).ToString("#,0")
                    '判
                    HJERRW(249, OUTCNT) = If(dr("tb1_J0023") + 0 = cJ0254, "○", "×")
                    'コード
                    HJERRW(10, OUTCNT) = ""
                    ' Slot 10 is a placeholder: all four of its cells are set to "" so later
                    ' checks keep their slot numbers, and the code sequence skips EJ71505.
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    '判
                    HJERRW(250, OUTCNT) = ""
                    'コード
                    HJERRW(11, OUTCNT) = "EJ71506"
                    HJERRW(91, OUTCNT) = Val(dr("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(cJ0255).ToString("#,0")
                    '判
                    HJERRW(251, OUTCNT) = If(dr("tb1_J0025") + 0 = cJ0255, "○", "×")
                    'コード
                    HJERRW(12, OUTCNT) = "EJ71507"
                    HJERRW(92, OUTCNT) = Val(dr("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(cJ0256).ToString("#,0")
                    '判
                    HJERRW(252, OUTCNT) = If(dr("tb1_J0026") + 0 = cJ0256, "○", "×")
                    'コード
                    HJERRW(13, OUTCNT) = "EJ71508"
                    ' J0027 is checked twice, here for equality with cJ0258 (tb2 J1506) and again
                    ' in EJ71526 as the lower bound for J0021.
                    HJERRW(93, OUTCNT) = Val(dr("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(cJ0258).ToString("#,0")
                    '判
                    HJERRW(253, OUTCNT) = If(dr("tb1_J0027") + 0 = cJ0258, "○", "×")
                    'コード
                    HJERRW(14, OUTCNT) = "EJ71509"
                    HJERRW(94, OUTCNT) = Val(dr("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(cJ0259).ToString("#,0")
                    '判
                    HJERRW(254, OUTCNT) = If(dr("tb1_J0028") + 0 = cJ0259, "○", "×")
                    'コード
                    HJERRW(15, OUTCNT) = "EJ71510"
                    HJERRW(95, OUTCNT) = Val(dr("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(cJ0351).ToString("#,0")
                    '判
                    HJERRW(255, OUTCNT) = If(dr("tb1_J0029") + 0 = cJ0351, "○", "×")
                    'コード
                    HJERRW(16, OUTCNT) = "EJ71511"
                    ' EJ71511 to EJ71519 continue with the J004x fields against cJ0352 to cJ0452.
                    ' Slot 19 below is another empty placeholder, so EJ71514 is skipped.
                    HJERRW(96, OUTCNT) = Val(dr("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(cJ0352).ToString("#,0")
                    '判
                    HJERRW(256, OUTCNT) = If(dr("tb1_J0041") + 0 = cJ0352, "○", "×")
                    'コード
                    HJERRW(17, OUTCNT) = "EJ71512"
                    HJERRW(97, OUTCNT) = Val(dr("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(cJ0353).ToString("#,0")
                    '判
                    HJERRW(257, OUTCNT) = If(dr("tb1_J0042") + 0 = cJ0353, "○", "×")
                    'コード
                    HJERRW(18, OUTCNT) = "EJ71513"
                    HJERRW(98, OUTCNT) = Val(dr("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(cJ0354).ToString("#,0")
                    '判
                    HJERRW(258, OUTCNT) = If(dr("tb1_J0043") + 0 = cJ0354, "○", "×")
                    'コード
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    '判
                    HJERRW(259, OUTCNT) = ""
                    'コード
                    HJERRW(20, OUTCNT) = "EJ71515"
                    HJERRW(100, OUTCNT) = Val(dr("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(cJ0355).ToString("#,0")
                    '判
                    HJERRW(260, OUTCNT) = If(dr("tb1_J0045") + 0 = cJ0355, "○", "×")
                    'コード
                    HJERRW(21, OUTCNT) = "EJ71516"
                    HJERRW(101, OUTCNT) = Val(dr("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(cJ0358).ToString("#,0")
                    '判
                    HJERRW(261, OUTCNT) = If(dr("tb1_J0046") + 0 = cJ0358, "○", "×")
                    'コード
                    HJERRW(22, OUTCNT) = "EJ71517"
                    HJERRW(102, OUTCNT) = Val(dr("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(cJ0359).ToString("#,0")
                    '判
                    HJERRW(262, OUTCNT) = If(dr("tb1_J0047") + 0 = cJ0359, "○", "×")
                    'コード
                    HJERRW(23, OUTCNT) = "EJ71518"
                    HJERRW(103, OUTCNT) = Val(dr("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(cJ0451).ToString("#,0")
                    '判
                    HJERRW(263, OUTCNT) = If(dr("tb1_J0048") + 0 = cJ0451, "○", "×")
                    'コード
                    HJERRW(24, OUTCNT) = "EJ71519"
                    HJERRW(104, OUTCNT) = Val(dr("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(cJ0452).ToString("#,0")
                    '判
                    HJERRW(264, OUTCNT) = If(dr("tb1_J0049") + 0 = cJ0452, "○", "×")
                    'コード
                    HJERRW(25, OUTCNT) = "EJ71520"
                    ' EJ71520 to EJ71524 only require a field to be zero or more. The right value
                    ' is a literal 0, and a negative field gets △ instead of ×. J0023 and J0043
                    ' appear here a second time.
                    HJERRW(105, OUTCNT) = Val(dr("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    '判
                    HJERRW(265, OUTCNT) = If(dr("tb1_J0013") + 0 >= 0, "○", "△")
                    'コード
                    HJERRW(26, OUTCNT) = "EJ71521"
                    HJERRW(106, OUTCNT) = Val(dr("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    '判
                    HJERRW(266, OUTCNT) = If(dr("tb1_J0023") + 0 >= 0, "○", "△")
                    'コード
                    HJERRW(27, OUTCNT) = "EJ71522"
                    HJERRW(107, OUTCNT) = Val(dr("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    '判
                    HJERRW(267, OUTCNT) = If(dr("tb1_J0033") + 0 >= 0, "○", "△")
                    'コード
                    HJERRW(28, OUTCNT) = "EJ71523"
                    HJERRW(108, OUTCNT) = Val(dr("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    '判
                    HJERRW(268, OUTCNT) = If(dr("tb1_J0043") + 0 >= 0, "○", "△")
                    'コード
                    HJERRW(29, OUTCNT) = "EJ71524"
                    HJERRW(109, OUTCNT) = Val(dr("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    '判
                    HJERRW(269, OUTCNT) = If(dr("tb1_J0053") + 0 >= 0, "○", "△")
                    'コード
                    HJERRW(30, OUTCNT) = "EJ71525"
                    ' EJ71525 to EJ71529 require the first field of each group to be at least its
                    ' seventh, and equality passes: J0011 = 10 with J0017 = 10 gives ○, and J0017
                    ' = 11 gives △.
                    HJERRW(110, OUTCNT) = Val(dr("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(dr("tb1_J0017") + 0).ToString("#,0")
                    '判
                    HJERRW(270, OUTCNT) = If(dr("tb1_J0011") + 0 >= dr("tb1_J0017") + 0, "○", "△")
                    'コード
                    HJERRW(31, OUTCNT) = "EJ71526"
                    HJERRW(111, OUTCNT) = Val(dr("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(dr("tb1_J0027") + 0).ToString("#,0")
                    '判
                    HJERRW(271, OUTCNT) = If(dr("tb1_J0021") + 0 >= dr("tb1_J0027") + 0, "○", "△")
                    'コード
                    HJERRW(32, OUTCNT) = "EJ71527"
                    HJERRW(112, OUTCNT) = Val(dr("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(dr("tb1_J0037") + 0).ToString("#,0")
                    '判
                    HJERRW(272, OUTCNT) = If(dr("tb1_J0031") + 0 >= dr("tb1_J0037") + 0, "○", "△")
                    'コード
                    HJERRW(33, OUTCNT) = "EJ71528"
                    HJERRW(113, OUTCNT) = Val(dr("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(dr("tb1_J0047") + 0).ToString("#,0")
                    '判
                    HJERRW(273, OUTCNT) = If(dr("tb1_J0041") + 0 >= dr("tb1_J0047") + 0, "○", "△")
                    'コード
                    HJERRW(34, OUTCNT) = "EJ71529"
                    HJERRW(114, OUTCNT) = Val(dr("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(dr("tb1_J0057") + 0).ToString("#,0")
                    '判
                    HJERRW(274, OUTCNT) = If(dr("tb1_J0051") + 0 >= dr("tb1_J0057") + 0, "○", "△")
                    'コード
                    HJERRW(35, OUTCNT) = "EJ71530"
                    ' EJ71530 to EJ71543 compare J0081 through J0109 with the remaining hospital
                    ' and clinic figures, in the same slot pattern, with × on any difference.
                    HJERRW(115, OUTCNT) = Val(dr("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(cJ0453).ToString("#,0")
                    '判
                    HJERRW(275, OUTCNT) = If(dr("tb1_J0081") + 0 = cJ0453, "○", "×")
                    'コード
                    HJERRW(36, OUTCNT) = "EJ71531"
                    ' J0081 and J0082 are compared here for equality and again in EJ71545, where
                    ' J0081 must exceed J0082; J0101 and J0102 reappear the same way in EJ71547.
                    HJERRW(116, OUTCNT) = Val(dr("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(cJ0454).ToString("#,0")
                    '判
                    HJERRW(276, OUTCNT) = If(dr("tb1_J0082") + 0 = cJ0454, "○", "×")
                    'コード
                    HJERRW(37, OUTCNT) = "EJ71532"
                    HJERRW(117, OUTCNT) = Val(dr("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(cJ0455).ToString("#,0")
                    '判
                    HJERRW(277, OUTCNT) = If(dr("tb1_J0083") + 0 = cJ0455, "○", "×")
                    'コード
                    HJERRW(38, OUTCNT) = "EJ71533"
                    HJERRW(118, OUTCNT) = Val(dr("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(cJ0458).ToString("#,0")
                    '判
                    HJERRW(278, OUTCNT) = If(dr("tb1_J0085") + 0 = cJ0458, "○", "×")
                    'コード
                    HJERRW(39, OUTCNT) = "EJ71534"
                    HJERRW(119, OUTCNT) = Val(dr("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(cJ0459).ToString("#,0")
                    '判
                    HJERRW(279, OUTCNT) = If(dr("tb1_J0086") + 0 = cJ0459, "○", "×")
                    'コード
                    HJERRW(40, OUTCNT) = "EJ71535"
                    HJERRW(120, OUTCNT) = Val(dr("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(cJ0261).ToString("#,0")
                    '判
                    HJERRW(280, OUTCNT) = If(dr("tb1_J0088") + 0 = cJ0261, "○", "×")
                    'コード
                    HJERRW(41, OUTCNT) = "EJ71536"
                    HJERRW(121, OUTCNT) = Val(dr("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(cJ0262).ToString("#,0")
                    '判
                    HJERRW(281, OUTCNT) = If(dr("tb1_J0089") + 0 = cJ0262, "○", "×")
                    'コード
                    HJERRW(42, OUTCNT) = "EJ71537"
                    HJERRW(122, OUTCNT) = Val(dr("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(cJ0263).ToString("#,0")
                    '判
                    HJERRW(282, OUTCNT) = If(dr("tb1_J0101") + 0 = cJ0263, "○", "×")
                    'コード
                    HJERRW(43, OUTCNT) = "EJ71538"
                    HJERRW(123, OUTCNT) = Val(dr("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(cJ0264).ToString("#,0")
                    '判
                    HJERRW(283, OUTCNT) = If(dr("tb1_J0102") + 0 = cJ0264, "○", "×")
                    'コード
                    HJERRW(44, OUTCNT) = "EJ71539"
                    HJERRW(124, OUTCNT) = Val(dr("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(cJ0265).ToString("#,0")
                    '判
                    HJERRW(284, OUTCNT) = If(dr("tb1_J0103") + 0 = cJ0265, "○", "×")
                    'コード
                    HJERRW(45, OUTCNT) = "EJ71540"
                    HJERRW(125, OUTCNT) = Val(dr("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(cJ0268).ToString("#,0")
                    '判
                    HJERRW(285, OUTCNT) = If(dr("tb1_J0105") + 0 = cJ0268, "○", "×")
                    'コード
                    HJERRW(46, OUTCNT) = "EJ71541"
                    HJERRW(126, OUTCNT) = Val(dr("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(cJ0269).ToString("#,0")
                    '判
                    HJERRW(286, OUTCNT) = If(dr("tb1_J0106") + 0 = cJ0269, "○", "×")
                    'コード
                    HJERRW(47, OUTCNT) = "EJ71542"
                    HJERRW(127, OUTCNT) = Val(dr("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(cJ0361).ToString("#,0")
                    '判
                    HJERRW(287, OUTCNT) = If(dr("tb1_J0108") + 0 = cJ0361, "○", "×")
                    'コード
                    HJERRW(48, OUTCNT) = "EJ71543"
                    HJERRW(128, OUTCNT) = Val(dr("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(cJ0362).ToString("#,0")
                    '判
                    HJERRW(288, OUTCNT) = If(dr("tb1_J0109") + 0 = cJ0362, "○", "×")
                    'コード
                    HJERRW(49, OUTCNT) = If((dr("tb1_J0071") + 0 <> 0) And (dr("tb1_J0072") + 0 <> 0), "EJ71544", "")
                    ' For EJ71544 to EJ71548 the code is filled only when both fields are nonzero
                    ' (And evaluates both sides), yet the values and mark are always written. The
                    ' mark needs strictly greater, so J0071 = J0072 = 0 gives △ next to an empty
                    ' code, and 5 against 5 also gives △.
                    HJERRW(129, OUTCNT) = Val(dr("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(dr("tb1_J0072") + 0).ToString("#,0")
                    '判
                    HJERRW(289, OUTCNT) = If(dr("tb1_J0071") + 0 > dr("tb1_J0072") + 0, "○", "△")
                    'コード
                    HJERRW(50, OUTCNT) = If((dr("tb1_J0081") + 0 <> 0) And (dr("tb1_J0082") + 0 <> 0), "EJ71545", "")
                    HJERRW(130, OUTCNT) = Val(dr("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(dr("tb1_J0082") + 0).ToString("#,0")
                    '判
                    HJERRW(290, OUTCNT) = If(dr("tb1_J0081") + 0 > dr("tb1_J0082") + 0, "○", "△")
                    'コード
                    HJERRW(51, OUTCNT) = If((dr("tb1_J0091") + 0 <> 0) And (dr("tb1_J0092") + 0 <> 0), "EJ71546", "")
                    HJERRW(131, OUTCNT) = Val(dr("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(dr("tb1_J0092") + 0).ToString("#,0")
                    '判
                    HJERRW(291, OUTCNT) = If(dr("tb1_J0091") + 0 > dr("tb1_J0092") + 0, "○", "△")
                    'コード
                    HJERRW(52, OUTCNT) = If((dr("tb1_J0101") + 0 <> 0) And (dr("tb1_J0102") + 0 <> 0), "EJ71547", "")
                    HJERRW(132, OUTCNT) = Val(dr("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(dr("tb1_J0102") + 0).ToString("#,0")
                    '判
                    HJERRW(292, OUTCNT) = If(dr("tb1_J0101") + 0 > dr("tb1_J0102") + 0, "○", "△")
                    'コード
                    HJERRW(53, OUTCNT) = If((dr("tb1_J0111") + 0 <> 0) And (dr("tb1_J0112") + 0 <> 0), "EJ71548", "")
                    HJERRW(133, OUTCNT) = Val(dr("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(dr("tb1_J0112") + 0).ToString("#,0")
                    '判
                    HJERRW(293, OUTCNT) = If(dr("tb1_J0111") + 0 > dr("tb1_J0112") + 0, "○", "△")
                    'コード
                    HJERRW(54, OUTCNT) = "EJ71549"
                    ' EJ71549 requires J0191 to equal J0061 + J0121 + J0151 + J0181, using the tb1
                    ' J0151, not the tb2 one. For example, 10 + 20 + 5 + 0 requires J0191 = 35;
                    ' any other value gets ×.
                    HJERRW(134, OUTCNT) = Val(dr("tb1_J0191") + 0).ToString("#,0")
                    HJERRW(214, OUTCNT) = Val(dr("tb1_J0061") + dr("tb1_J0121") + dr("tb1_J0151") + dr("tb1_J0181") + 0).ToString("#,0")
                    '判
                    HJERRW(294, OUTCNT) = If(dr("tb1_J0191") + 0 = dr("tb1_J0061") + dr("tb1_J0121") + dr("tb1_J0151") + dr("tb1_J0181") + 0, "○", "×")
                    'コード
                    HJERRW(55, OUTCNT) = "EJ71550"
                    ' EJ71550 repeats the subtotal for the second field of each group, J0192
                    ' against J0062 + J0122 + J0152 + J0182.
                    HJERRW(135, OUTCNT) = Val(dr("tb1_J0192") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(dr("tb1_J0062") + dr("tb1_J0122") + dr("tb1_J0152") + dr("tb1_J0182") + 0).ToString("#,0")
                    '判
                    HJERRW(295, OUTCNT) = If(dr("tb1_J0192") + 0 = dr("tb1_J0062") + dr("tb1_J0122") + dr("tb1_J0152") + dr("tb1_J0182") + 0, "○", "×")
                    'コード
                    HJERRW(56, OUTCNT) = "EJ71551"
                    ' EJ71551 to EJ71554 are non-negative checks like EJ71520, on the third fields
                    ' J0133, J0143, J0163 and J0173.
                    HJERRW(136, OUTCNT) = Val(dr("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    '判
                    HJERRW(296, OUTCNT) = If(dr("tb1_J0133") + 0 >= 0, "○", "△")
                    'コード
                    HJERRW(57, OUTCNT) = "EJ71552"
                    HJERRW(137, OUTCNT) = Val(dr("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    '判
                    HJERRW(297, OUTCNT) = If(dr("tb1_J0143") + 0 >= 0, "○", "△")
                    'コード
                    HJERRW(58, OUTCNT) = "EJ71553"
                    HJERRW(138, OUTCNT) = Val(dr("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    '判
                    HJERRW(298, OUTCNT) = If(dr("tb1_J0163") + 0 >= 0, "○", "△")
                    'コード
                    HJERRW(59, OUTCNT) = "EJ71554"
                    HJERRW(139, OUTCNT) = Val(dr("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    '判
                    HJERRW(299, OUTCNT) = If(dr("tb1_J0173") + 0 >= 0, "○", "△")
                    'コード
                    HJERRW(60, OUTCNT) = "EJ71555"
                    ' EJ71555 to EJ71558 repeat the at-least check of EJ71525 for groups 13, 14,
                    ' 16 and 17, so J0131 must be at least J0137, and so on.
                    HJERRW(140, OUTCNT) = Val(dr("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(dr("tb1_J0137") + 0).ToString("#,0")
                    '判
                    HJERRW(300, OUTCNT) = If(dr("tb1_J0131") + 0 >= dr("tb1_J0137") + 0, "○", "△")
                    'コード
                    HJERRW(61, OUTCNT) = "EJ71556"
                    HJERRW(141, OUTCNT) = Val(dr("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(dr("tb1_J0147") + 0).ToString("#,0")
                    '判
                    HJERRW(301, OUTCNT) = If(dr("tb1_J0141") + 0 >= dr("tb1_J0147") + 0, "○", "△")
                    'コード
                    HJERRW(62, OUTCNT) = "EJ71557"
                    HJERRW(142, OUTCNT) = Val(dr("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(dr("tb1_J0167") + 0).ToString("#,0")
                    '判
                    HJERRW(302, OUTCNT) = If(dr("tb1_J0161") + 0 >= dr("tb1_J0167") + 0, "○", "△")
                    'コード
                    HJERRW(63, OUTCNT) = "EJ71558"
                    HJERRW(143, OUTCNT) = Val(dr("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(dr("tb1_J0177") + 0).ToString("#,0")
                    '判
                    HJERRW(303, OUTCNT) = If(dr("tb1_J0171") + 0 >= dr("tb1_J0177") + 0, "○", "△")
                    'コード
                    HJERRW(72, OUTCNT) = If(dr("tb1_J0011") <> 0, "EJ71567", "")
                    ' The code jumps from slot 63 to 72, so this method never writes slots 64–71
                    ' or their value and mark slots. The range test is ≥ 0.6 and < 0.8; on a value
                    ' already rounded to two places that is 0.60 to 0.79, matching the text in the
                    ' right cell. So 0.75 gives ○ and 0.80 gives △. When J0011 is 0 the code is
                    ' empty, but the ratio 0 still yields △.
                    HJERRW(152, OUTCNT) = Val(czJ0011J0012 + 0).ToString("#,0.00")
                    HJERRW(232, OUTCNT) = "0.60 ～ 0.79"
                    '判
                    HJERRW(312, OUTCNT) = If(czJ0011J0012 + 0 >= 0.6 And czJ0011J0012 + 0 < 0.8, "○", "△")
                    'コード
                    HJERRW(73, OUTCNT) = If(dr("tb1_J0021") <> 0, "EJ71568", "")
                    ' EJ71568 to EJ71571 repeat the same range test on the ratios for groups 2 to
                    ' 5, each code present only when its denominator is nonzero.
                    HJERRW(153, OUTCNT) = Val(cJ0021J0022 + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.60 ～ 0.79"
                    '判
                    HJERRW(313, OUTCNT) = If(cJ0021J0022 + 0 >= 0.6 And cJ0021J0022 + 0 < 0.8, "○", "△")
                    'コード
                    HJERRW(74, OUTCNT) = If(dr("tb1_J0031") <> 0, "EJ71569", "")
                    HJERRW(154, OUTCNT) = Val(cJ0031J0032 + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.60 ～ 0.79"
                    '判
                    HJERRW(314, OUTCNT) = If(cJ0031J0032 + 0 >= 0.6 And cJ0031J0032 + 0 < 0.8, "○", "△")
                    'コード
                    HJERRW(75, OUTCNT) = If(dr("tb1_J0041") <> 0, "EJ71570", "")
                    HJERRW(155, OUTCNT) = Val(cJ0041J0042 + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.60 ～ 0.79"
                    '判
                    HJERRW(315, OUTCNT) = If(cJ0041J0042 + 0 >= 0.6 And cJ0041J0042 + 0 < 0.8, "○", "△")
                    'コード
                    HJERRW(76, OUTCNT) = If(dr("tb1_J0051") <> 0, "EJ71571", "")
                    HJERRW(156, OUTCNT) = Val(cJ0051J0052 + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.60 ～ 0.79"
                    '判
                    HJERRW(316, OUTCNT) = If(cJ0051J0052 + 0 >= 0.6 And cJ0051J0052 + 0 < 0.8, "○", "△")
                    'コード
                    HJERRW(77, OUTCNT) = ""
                    ' Slots 77 to 81 are five empty placeholders and the code sequence skips
                    ' EJ71572 to EJ71576, so the last four ratio checks keep slots 82 to 85.
                    HJERRW(157, OUTCNT) = ""
                    HJERRW(237, OUTCNT) = ""
                    '判
                    HJERRW(317, OUTCNT) = ""
                    'コード
                    HJERRW(78, OUTCNT) = ""
                    HJERRW(158, OUTCNT) = ""
                    HJERRW(238, OUTCNT) = ""
                    '判
                    HJERRW(318, OUTCNT) = ""
                    'コード
                    HJERRW(79, OUTCNT) = ""
                    HJERRW(159, OUTCNT) = ""
                    HJERRW(239, OUTCNT) = ""
                    '判
                    HJERRW(319, OUTCNT) = ""
                    'コード
                    HJERRW(80, OUTCNT) = ""
                    HJERRW(160, OUTCNT) = ""
                    HJERRW(240, OUTCNT) = ""
                    '判
                    HJERRW(320, OUTCNT) = ""
                    'コード
                    HJERRW(81, OUTCNT) = ""
                    HJERRW(161, OUTCNT) = ""
                    HJERRW(241, OUTCNT) = ""
                    '判
                    HJERRW(321, OUTCNT) = ""
                    'コード
                    HJERRW(82, OUTCNT) = If(dr("tb1_J0131") <> 0, "EJ71577", "")
                    ' EJ71577 to EJ71580 apply the 0.60–0.79 range to J0132 / J0131, J0142 /
                    ' J0141, J0162 / J0161 and J0172 / J0171, each computed above.
                    HJERRW(162, OUTCNT) = Val(cJ0131J0132 + 0).ToString("#,0.00")
                    HJERRW(242, OUTCNT) = "0.60 ～ 0.79"
                    '判
                    HJERRW(322, OUTCNT) = If(cJ0131J0132 + 0 >= 0.6 And cJ0131J0132 + 0 < 0.8, "○", "△")
                    'コード
                    HJERRW(83, OUTCNT) = If(dr("tb1_J0141") <> 0, "EJ71578", "")
                    HJERRW(163, OUTCNT) = Val(cJ0141J0142 + 0).ToString("#,0.00")
                    HJERRW(243, OUTCNT) = "0.60 ～ 0.79"
                    '判
                    HJERRW(323, OUTCNT) = If(cJ0141J0142 + 0 >= 0.6 And cJ0141J0142 + 0 < 0.8, "○", "△")
                    'コード
                    HJERRW(84, OUTCNT) = If(dr("tb1_J0161") <> 0, "EJ71579", "")
                    HJERRW(164, OUTCNT) = Val(cJ0161J0162 + 0).ToString("#,0.00")
                    HJERRW(244, OUTCNT) = "0.60 ～ 0.79"
                    '判
                    HJERRW(324, OUTCNT) = If(cJ0161J0162 + 0 >= 0.6 And cJ0161J0162 + 0 < 0.8, "○", "△")
                    'コード
                    HJERRW(85, OUTCNT) = If(dr("tb1_J0171") <> 0, "EJ71580", "")
                    ' EJ71580 fills slot 85, the last code slot, and puts its mark in 325, the
                    ' highest slot this method writes.
                    HJERRW(165, OUTCNT) = Val(cJ0171J0172 + 0).ToString("#,0.00")
                    HJERRW(245, OUTCNT) = "0.60 ～ 0.79"
                    '判
                    HJERRW(325, OUTCNT) = If(cJ0171J0172 + 0 >= 0.6 And cJ0171J0172 + 0 < 0.8, "○", "△")
                End While
            End If
            ' Disposing here and clearing dr keeps Finally from disposing the reader a second
            ' time. GoTo leaves the Try, and Finally runs before control reaches SYORI_END.
            dr.Dispose()
            dr = Nothing
            GoTo SYORI_END
            '例外処理
        Catch ex As Exception
            '例外が発生した時の処理
            Throw New Exception("J07015CHK " & ex.Message, ex)
        Finally
            ' On an exception, Catch rethrows with "J07015CHK " before the message and the
            ' original as inner exception, and this line then disposes the reader if it was
            ' opened. Any columns already added stay in HJERRW and OUTCNT.
            If Not dr Is Nothing Then dr.Dispose()
        End Try
SYORI_END:
        ' This line is reached only through the GoTo after normal completion, so True means every
        ' selected row was checked and stored.
        J07015CHK = True
    End Function

End Class
