' Checks one report's figures for a given year and prefecture, and adds the results to the shared
' table HJERRW, one row for each matching insurer row. J07036CHK builds one SQL statement from the
' globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and from its g選択 argument, and runs it through
' dbj.ExecuteSql2. For each returned row it advances the shared counter OUTCNT and grows HJERRW to
' hold that row. Each row gets equality checks against the joined summary table, sign, ordering
' and total checks within the report, and ratio range checks, each marked ○, × or △. The globals
' must be set, and OUTCNT must match HJERRW's last row index, before the call, because each new
' row goes at OUTCNT + 1. Option Strict Off is what allows arithmetic and comparisons directly on
' the reader's Object values, as in odrJ0796(...) + 0.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsCheck

    '*********************************************************************************
    '機能：様式第７－３（その６）のチェック
    '
    '引数：g選択
    '
    '戻値：  True   --  成功
    '        False  --  失敗
    '
    '備考：
    '*********************************************************************************
    Public Function J07036CHK(g選択 As Integer) As Boolean

        ' Adds one HJERRW row per matching insurer. Slots 0 to 5 hold year, month, prefecture,
        ' insurer, a fixed number and the form name, and the check bands follow.
        Dim odrJ0796 As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' Every selected column gets a tb1_ or tb2_ alias because J0151 is read from both tables.
        ' Without the prefixes, a lookup by name such as odrJ0796("tb1_J0151") could not tell the
        ' two apart.
        strSQL = "SELECT "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TUKI As tb1_TUKI"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        ' J0001 is the only report column shown with eight decimal places below. Every other tb1
        ' column is shown as a whole number.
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

        ' These 31 tb2 columns are copied in this exact order into total(0) to total(30).
        ' Inserting, removing or reordering one shifts every later pairing in the equality checks.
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

        ' tb1 supplies all reported values, the ratios and the within-report checks. tb2 only
        ' feeds the total array that the equality checks compare against.
        strSQL = strSQL & " FROM JISY0833 As tb1 "
        ' The LEFT JOIN keeps every report row even without a summary row. Matching is on NENDO,
        ' TCD and HCD only.
        strSQL = strSQL & " LEFT JOIN JISY08F32B As tb2"
        ' TUKI is not part of the join, so every tb1 row for the same NENDO, TCD and HCD meets the
        ' same tb2 row. If tb2 held two rows for one key, each tb1 row would come back twice and
        ' produce two HJERRW rows.
        strSQL = strSQL & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"

        ' NENDO is compared as a quoted string and TCD as an unquoted number.
        strSQL = strSQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'"
        ' The prefecture value is written into the statement without quotes, so its ToString
        ' result must be plain digits for the comparison to parse.
        strSQL = strSQL & " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        '県単位
        strSQL = strSQL & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0"
        '市町村単位（KSS001当該市町村のみ）
        strSQL = strSQL & " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1"
        ' AND binds tighter than OR, so the filter reads (HCD = current insurer AND g選択=0) OR
        ' (SEL=1 in 保険者マスタ AND g選択=1). With 0 one insurer is checked, with 1 every insurer flagged
        ' SEL=1 is checked, and any other value matches no rows. The subquery must yield at most
        ' one row per TCD and HCD.
        strSQL = strSQL & " AND " & g選択 & "=1))"
        ' 001 is a numeric literal, so this limits HCD to 1 through 299 in both selection modes.
        strSQL = strSQL & " AND tb1.HCD between 001 AND 299 "

        ' The result stays False until the loop finishes. Any failure is rethrown from the Catch,
        ' so callers see an exception rather than False.
        J07036CHK = False

        ' The Try covers the query, the reads, the conversions and every HJERRW write. A failure
        ' partway through can therefore leave earlier rows, and the already-enlarged current row,
        ' in HJERRW before the exception is rethrown.
        Try
            '集計対象のデータを取得
            odrJ0796 = dbj.ExecuteSql2(strSQL)

            ' With no matching rows nothing is added, OUTCNT is unchanged and the function still
            ' returns True.
            If odrJ0796.HasRows Then
                ' Read moves to the next row and returns False once the rows are used up. The
                ' first call positions the reader on the first row, so no row is skipped.
                Do Until odrJ0796.Read = False

                    ' CDate throws when NENDO cannot be read as a date, which ends the whole check
                    ' through the Catch.
                    Dim tb1NENDO As Date = CDate(odrJ0796("tb1_NENDO"))

                    ' Every summary value starts as "0" so that a missing tb2 row from the LEFT
                    ' JOIN compares as zero. Any non-zero reported figure then gets ×.
                    Dim total(31) As String
                    ' Dim total(31) gives indexes 0 to 31, that is 32 entries. The copies below
                    ' fill 0 to 30 from tb2, and index 31 keeps its "0".
                    For i1 = 0 To 31
                        total(i1) = "0"
                    Next


                    ' Inside the loop this gives the same result as the outer HasRows test, so the
                    ' copies below run for every row read.
                    If odrJ0796.HasRows Then
                        ' A NULL summary column, including every column when no tb2 row matched,
                        ' leaves the "0" default in place.
                        If IsDBNull(odrJ0796("tb2_J0151")) = False Then total(0) = odrJ0796("tb2_J0151")
                        ' The assignment turns the column value into a String under Strict Off.
                        ' Val below parses it back, so each summary figure passes through its text
                        ' form before it is compared.
                        If IsDBNull(odrJ0796("tb2_J1501")) = False Then total(1) = odrJ0796("tb2_J1501")
                        If IsDBNull(odrJ0796("tb2_J1502")) = False Then total(2) = odrJ0796("tb2_J1502")
                        If IsDBNull(odrJ0796("tb2_J1503")) = False Then total(3) = odrJ0796("tb2_J1503")
                        If IsDBNull(odrJ0796("tb2_J1504")) = False Then total(4) = odrJ0796("tb2_J1504")
                        If IsDBNull(odrJ0796("tb2_J1505")) = False Then total(5) = odrJ0796("tb2_J1505")
                        If IsDBNull(odrJ0796("tb2_J1506")) = False Then total(6) = odrJ0796("tb2_J1506")
                        If IsDBNull(odrJ0796("tb2_J1508")) = False Then total(7) = odrJ0796("tb2_J1508")
                        If IsDBNull(odrJ0796("tb2_J1509")) = False Then total(8) = odrJ0796("tb2_J1509")
                        If IsDBNull(odrJ0796("tb2_J2501")) = False Then total(9) = odrJ0796("tb2_J2501")
                        If IsDBNull(odrJ0796("tb2_J2502")) = False Then total(10) = odrJ0796("tb2_J2502")
                        If IsDBNull(odrJ0796("tb2_J2503")) = False Then total(11) = odrJ0796("tb2_J2503")
                        If IsDBNull(odrJ0796("tb2_J2504")) = False Then total(12) = odrJ0796("tb2_J2504")
                        If IsDBNull(odrJ0796("tb2_J2505")) = False Then total(13) = odrJ0796("tb2_J2505")
                        If IsDBNull(odrJ0796("tb2_J2506")) = False Then total(14) = odrJ0796("tb2_J2506")
                        If IsDBNull(odrJ0796("tb2_J2508")) = False Then total(15) = odrJ0796("tb2_J2508")
                        If IsDBNull(odrJ0796("tb2_J2509")) = False Then total(16) = odrJ0796("tb2_J2509")
                        If IsDBNull(odrJ0796("tb2_J3501")) = False Then total(17) = odrJ0796("tb2_J3501")
                        If IsDBNull(odrJ0796("tb2_J3502")) = False Then total(18) = odrJ0796("tb2_J3502")
                        If IsDBNull(odrJ0796("tb2_J3503")) = False Then total(19) = odrJ0796("tb2_J3503")
                        If IsDBNull(odrJ0796("tb2_J3504")) = False Then total(20) = odrJ0796("tb2_J3504")
                        If IsDBNull(odrJ0796("tb2_J3505")) = False Then total(21) = odrJ0796("tb2_J3505")
                        If IsDBNull(odrJ0796("tb2_J3508")) = False Then total(22) = odrJ0796("tb2_J3508")
                        If IsDBNull(odrJ0796("tb2_J3509")) = False Then total(23) = odrJ0796("tb2_J3509")
                        If IsDBNull(odrJ0796("tb2_J4501")) = False Then total(24) = odrJ0796("tb2_J4501")
                        If IsDBNull(odrJ0796("tb2_J4502")) = False Then total(25) = odrJ0796("tb2_J4502")
                        If IsDBNull(odrJ0796("tb2_J4503")) = False Then total(26) = odrJ0796("tb2_J4503")
                        If IsDBNull(odrJ0796("tb2_J4504")) = False Then total(27) = odrJ0796("tb2_J4504")
                        If IsDBNull(odrJ0796("tb2_J4505")) = False Then total(28) = odrJ0796("tb2_J4505")
                        If IsDBNull(odrJ0796("tb2_J4508")) = False Then total(29) = odrJ0796("tb2_J4508")
                        If IsDBNull(odrJ0796("tb2_J4509")) = False Then total(30) = odrJ0796("tb2_J4509")

                    End If

                    ' These hold the nine rounded ratios for the current row. Five come from the
                    ' 1x to 5x column groups and four from the 13x to 17x groups. Each is
                    ' recomputed on every pass.
                    Dim dec157 As Decimal
                    Dim dec159 As Decimal
                    Dim dec165 As Decimal
                    Dim dec171 As Decimal
                    Dim dec177 As Decimal
                    Dim dec347 As Decimal
                    Dim dec349 As Decimal
                    Dim dec357 As Decimal
                    Dim dec363 As Decimal

                    ' These are the numeric forms of total(0) to total(30), one for each tb2
                    ' column, used on the compared side of the equality checks.
                    Dim decJ0151 As Decimal
                    Dim decJ1501 As Decimal
                    Dim decJ1502 As Decimal
                    Dim decJ1503 As Decimal
                    Dim decJ1504 As Decimal
                    Dim decJ1505 As Decimal
                    Dim decJ1506 As Decimal
                    Dim decJ1508 As Decimal
                    Dim decJ1509 As Decimal
                    Dim decJ2501 As Decimal
                    Dim decJ2502 As Decimal
                    Dim decJ2503 As Decimal
                    Dim decJ2504 As Decimal
                    Dim decJ2505 As Decimal
                    Dim decJ2506 As Decimal
                    Dim decJ2508 As Decimal
                    Dim decJ2509 As Decimal
                    Dim decJ3501 As Decimal
                    Dim decJ3502 As Decimal
                    Dim decJ3503 As Decimal
                    Dim decJ3504 As Decimal
                    Dim decJ3505 As Decimal
                    Dim decJ3508 As Decimal
                    Dim decJ3509 As Decimal
                    Dim decJ4501 As Decimal
                    Dim decJ4502 As Decimal
                    Dim decJ4503 As Decimal
                    Dim decJ4504 As Decimal
                    Dim decJ4505 As Decimal
                    Dim decJ4508 As Decimal
                    Dim decJ4509 As Decimal

                    ' A zero denominator gives a ratio of 0 instead of a division error. 0 lies
                    ' outside 0.70 to 0.89, so the mark is still △, although the matching check
                    ' code is left blank for that case.
                    dec157 = If(odrJ0796("tb1_J0011") <> 0, Round(odrJ0796("tb1_J0012") / odrJ0796("tb1_J0011"), 2, 0), 0)   'J0012/J0011
                    ' Each ratio is a numerator column divided by its denominator column and
                    ' rounded to two decimal places by the second argument to Round. For example,
                    ' 2 divided by 3 gives 0.67.
                    dec159 = If(odrJ0796("tb1_J0021") <> 0, Round(odrJ0796("tb1_J0022") / odrJ0796("tb1_J0021"), 2, 0), 0)   'J0022/J0021
                    dec165 = If(odrJ0796("tb1_J0031") <> 0, Round(odrJ0796("tb1_J0032") / odrJ0796("tb1_J0031"), 2, 0), 0)   'J0032/J0031
                    dec171 = If(odrJ0796("tb1_J0041") <> 0, Round(odrJ0796("tb1_J0042") / odrJ0796("tb1_J0041"), 2, 0), 0)   'J0042/J0041
                    dec177 = If(odrJ0796("tb1_J0051") <> 0, Round(odrJ0796("tb1_J0052") / odrJ0796("tb1_J0051"), 2, 0), 0)   'J0052/J0051

                    ' This second group of ratios uses the 13x, 14x, 16x and 17x columns and feeds
                    ' check slots 82 to 85.
                    dec347 = If(odrJ0796("tb1_J0131") <> 0, Round(odrJ0796("tb1_J0132") / odrJ0796("tb1_J0131"), 2, 0), 0)   'J0132/J0131
                    dec349 = If(odrJ0796("tb1_J0141") <> 0, Round(odrJ0796("tb1_J0142") / odrJ0796("tb1_J0141"), 2, 0), 0)   'J0142/J0141
                    dec357 = If(odrJ0796("tb1_J0161") <> 0, Round(odrJ0796("tb1_J0162") / odrJ0796("tb1_J0161"), 2, 0), 0)   'J0162/J0161
                    dec363 = If(odrJ0796("tb1_J0171") <> 0, Round(odrJ0796("tb1_J0172") / odrJ0796("tb1_J0171"), 2, 0), 0)   'J0172/J0171

                    ' Val reads the leading number of the string, using "." as the decimal point.
                    ' The "0" defaults give 0.
                    decJ0151 = Val(total(0))
                    ' Val returns a Double, which is converted to Decimal when assigned to these
                    ' variables.
                    decJ1501 = Val(total(1))
                    decJ1502 = Val(total(2))
                    decJ1503 = Val(total(3))
                    decJ1504 = Val(total(4))
                    decJ1505 = Val(total(5))
                    decJ1506 = Val(total(6))
                    decJ1508 = Val(total(7))
                    decJ1509 = Val(total(8))
                    decJ2501 = Val(total(9))
                    decJ2502 = Val(total(10))
                    decJ2503 = Val(total(11))
                    decJ2504 = Val(total(12))
                    decJ2505 = Val(total(13))
                    decJ2506 = Val(total(14))
                    decJ2508 = Val(total(15))
                    decJ2509 = Val(total(16))
                    decJ3501 = Val(total(17))
                    decJ3502 = Val(total(18))
                    decJ3503 = Val(total(19))
                    decJ3504 = Val(total(20))
                    decJ3505 = Val(total(21))
                    decJ3508 = Val(total(22))
                    decJ3509 = Val(total(23))
                    decJ4501 = Val(total(24))
                    decJ4502 = Val(total(25))
                    decJ4503 = Val(total(26))
                    decJ4504 = Val(total(27))
                    decJ4505 = Val(total(28))
                    decJ4508 = Val(total(29))
                    decJ4509 = Val(total(30))


                    ' OUTCNT is advanced before writing, so it always indexes the row filled in
                    ' this pass. Rows already in HJERRW are kept by Preserve.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, which is why the row
                    ' number is the second index. The first dimension must stay 400 wherever else
                    ' HJERRW is redimensioned, or Preserve fails at run time. Each row uses four
                    ' bands 80 slots apart: the check code at k (6 to 85), the reported value at
                    ' k+80, the compared value at k+160 and the mark at k+240. For example, code
                    ' slot 6 pairs with 86, 166 and 246.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Slot 0 receives the raw NENDO column value, not the Date produced by CDate
                    ' above. That conversion only serves as a validity test.
                    HJERRW(0, OUTCNT) = odrJ0796("tb1_NENDO")
                    ' A NULL TUKI is stored as an empty string, so later readers of slot 1 see ""
                    ' rather than DBNull.
                    If IsDBNull(odrJ0796("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = odrJ0796("tb1_TUKI")
                    Else

                        HJERRW(1, OUTCNT) = ""
                    End If
                    ' TCD and HCD are copied as returned by the reader, with no formatting.
                    HJERRW(2, OUTCNT) = odrJ0796("tb1_TCD")
                    HJERRW(3, OUTCNT) = odrJ0796("tb1_HCD")
                    ' The same constant is written for every row this function adds.
                    HJERRW(4, OUTCNT) = 508

                    HJERRW(5, OUTCNT) = "様式第７－３（その６）"
                    ' EJ73601 opens the code band at slot 6. Codes and slots then advance
                    ' together, apart from where slots are skipped or blanked.
                    HJERRW(6, OUTCNT) = "EJ73601"
                    ' J0001 is shown with eight decimal places. Every other figure in this row is
                    ' shown as a whole number with thousands separators.
                    HJERRW(86, OUTCNT) = Val(odrJ0796("tb1_J0001") + 0).ToString("#,0.00000000")
                    ' The summary value uses the same eight-place format as slot 86, so the two
                    ' columns line up when listed together.
                    HJERRW(166, OUTCNT) = Val(decJ0151).ToString("#,0.00000000")
                    ' Equality against the summary gives ○ when equal and × otherwise. The same
                    ' pattern covers EJ73602 to EJ73619 and EJ73630 to EJ73643, each pairing a
                    ' report column with its tb2 counterpart.
                    HJERRW(246, OUTCNT) = If(odrJ0796("tb1_J0001") + 0 = decJ0151, "○", "×")

                    ' EJ73602 to EJ73610 pair J0021, J0022, J0023 and J0025 to J0029 with total(1)
                    ' to total(8) in order. The tb2 select order has to keep matching this
                    ' sequence.
                    HJERRW(7, OUTCNT) = "EJ73602"
                    ' Adding 0 makes the late-bound reader value numeric before formatting. "#,0"
                    ' shows a whole number with group separators, so 1234567 is shown as
                    ' 1,234,567.
                    HJERRW(87, OUTCNT) = Val(odrJ0796("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(decJ1501).ToString("#,0")
                    ' The comparison is exact. 1234 against a summary of 1234.0 gives ○, and 1234
                    ' against 1235 gives ×.
                    HJERRW(247, OUTCNT) = If(odrJ0796("tb1_J0021") + 0 = decJ1501, "○", "×")

                    HJERRW(8, OUTCNT) = "EJ73603"
                    HJERRW(88, OUTCNT) = Val(odrJ0796("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(decJ1502).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(odrJ0796("tb1_J0022") + 0 = decJ1502, "○", "×")

                    HJERRW(9, OUTCNT) = "EJ73604"
                    HJERRW(89, OUTCNT) = Val(odrJ0796("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(decJ1503).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(odrJ0796("tb1_J0023") + 0 = decJ1503, "○", "×")

                    ' Slot 10 is blanked so the four bands keep their positions. No EJ73605 check
                    ' is produced.
                    HJERRW(10, OUTCNT) = ""
                    ' The value and mark slots are set to "" rather than left as Nothing, which is
                    ' what ReDim Preserve gives the elements of a new row.
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""

                    ' The code number skips 05 while the slot number carries on at 11. J0025 pairs
                    ' with total(4), the J1504 column.
                    HJERRW(11, OUTCNT) = "EJ73606"
                    HJERRW(91, OUTCNT) = Val(odrJ0796("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(decJ1504).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(odrJ0796("tb1_J0025") + 0 = decJ1504, "○", "×")

                    HJERRW(12, OUTCNT) = "EJ73607"
                    HJERRW(92, OUTCNT) = Val(odrJ0796("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(decJ1505).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(odrJ0796("tb1_J0026") + 0 = decJ1505, "○", "×")

                    HJERRW(13, OUTCNT) = "EJ73608"
                    HJERRW(93, OUTCNT) = Val(odrJ0796("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(decJ1506).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(odrJ0796("tb1_J0027") + 0 = decJ1506, "○", "×")

                    HJERRW(14, OUTCNT) = "EJ73609"
                    HJERRW(94, OUTCNT) = Val(odrJ0796("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(decJ1508).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(odrJ0796("tb1_J0028") + 0 = decJ1508, "○", "×")

                    HJERRW(15, OUTCNT) = "EJ73610"
                    HJERRW(95, OUTCNT) = Val(odrJ0796("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(decJ1509).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(odrJ0796("tb1_J0029") + 0 = decJ1509, "○", "×")



                    ' EJ73611 to EJ73619 pair the 4x report columns with total(9) to total(16),
                    ' the J25xx summary columns.
                    HJERRW(16, OUTCNT) = "EJ73611"
                    HJERRW(96, OUTCNT) = Val(odrJ0796("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(decJ2501).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(odrJ0796("tb1_J0041") + 0 = decJ2501, "○", "×")

                    HJERRW(17, OUTCNT) = "EJ73612"
                    HJERRW(97, OUTCNT) = Val(odrJ0796("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(decJ2502).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(odrJ0796("tb1_J0042") + 0 = decJ2502, "○", "×")

                    HJERRW(18, OUTCNT) = "EJ73613"
                    HJERRW(98, OUTCNT) = Val(odrJ0796("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(decJ2503).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(odrJ0796("tb1_J0043") + 0 = decJ2503, "○", "×")

                    ' Slot 19 is blanked for the same alignment. No EJ73614 check is produced.
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""

                    ' After the blank slot 19, J0045 pairs with total(12), the J2504 column.
                    HJERRW(20, OUTCNT) = "EJ73615"
                    HJERRW(100, OUTCNT) = Val(odrJ0796("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(decJ2504).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(odrJ0796("tb1_J0045") + 0 = decJ2504, "○", "×")

                    HJERRW(21, OUTCNT) = "EJ73616"
                    HJERRW(101, OUTCNT) = Val(odrJ0796("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(decJ2505).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(odrJ0796("tb1_J0046") + 0 = decJ2505, "○", "×")

                    HJERRW(22, OUTCNT) = "EJ73617"
                    HJERRW(102, OUTCNT) = Val(odrJ0796("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(decJ2506).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(odrJ0796("tb1_J0047") + 0 = decJ2506, "○", "×")

                    HJERRW(23, OUTCNT) = "EJ73618"
                    HJERRW(103, OUTCNT) = Val(odrJ0796("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(decJ2508).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(odrJ0796("tb1_J0048") + 0 = decJ2508, "○", "×")

                    HJERRW(24, OUTCNT) = "EJ73619"
                    HJERRW(104, OUTCNT) = Val(odrJ0796("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(decJ2509).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(odrJ0796("tb1_J0049") + 0 = decJ2509, "○", "×")

                    ' EJ73620 begins five sign checks on J0013, J0023, J0033, J0043 and J0053. Two
                    ' of these columns are also compared with the summary above, so one column can
                    ' earn both a × and a △ in the same row.
                    HJERRW(25, OUTCNT) = "EJ73620"
                    HJERRW(105, OUTCNT) = Val(odrJ0796("tb1_J0013") + 0).ToString("#,0")
                    ' Val(0).ToString("#,0") always gives "0", which is shown as the bound in the
                    ' compared column.
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    ' Sign check: the value must be zero or positive. The compared column only
                    ' shows the bound 0, and a negative figure gets △ rather than ×.
                    HJERRW(265, OUTCNT) = If(odrJ0796("tb1_J0013") + 0 >= 0, "○", "△")

                    HJERRW(26, OUTCNT) = "EJ73621"
                    HJERRW(106, OUTCNT) = Val(odrJ0796("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(odrJ0796("tb1_J0023") + 0 >= 0, "○", "△")

                    HJERRW(27, OUTCNT) = "EJ73622"
                    HJERRW(107, OUTCNT) = Val(odrJ0796("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(odrJ0796("tb1_J0033") + 0 >= 0, "○", "△")

                    HJERRW(28, OUTCNT) = "EJ73623"
                    HJERRW(108, OUTCNT) = Val(odrJ0796("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(odrJ0796("tb1_J0043") + 0 >= 0, "○", "△")

                    HJERRW(29, OUTCNT) = "EJ73624"
                    HJERRW(109, OUTCNT) = Val(odrJ0796("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(odrJ0796("tb1_J0053") + 0 >= 0, "○", "△")

                    ' EJ73625 starts the ordering checks. The reported column shows the
                    ' larger-side value and the compared column shows the column ending in 7.
                    HJERRW(30, OUTCNT) = "EJ73625"
                    HJERRW(110, OUTCNT) = Val(odrJ0796("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(odrJ0796("tb1_J0017") + 0).ToString("#,0")
                    ' Ordering check: J0011 must be at least J0017, and equal values pass. The
                    ' following four checks apply the same rule to the 2x, 3x, 4x and 5x columns.
                    HJERRW(270, OUTCNT) = If(odrJ0796("tb1_J0011") + 0 >= odrJ0796("tb1_J0017") + 0, "○", "△")

                    HJERRW(31, OUTCNT) = "EJ73626"
                    HJERRW(111, OUTCNT) = Val(odrJ0796("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(odrJ0796("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(odrJ0796("tb1_J0021") + 0 >= odrJ0796("tb1_J0027") + 0, "○", "△")

                    HJERRW(32, OUTCNT) = "EJ73627"
                    HJERRW(112, OUTCNT) = Val(odrJ0796("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(odrJ0796("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(odrJ0796("tb1_J0031") + 0 >= odrJ0796("tb1_J0037") + 0, "○", "△")

                    HJERRW(33, OUTCNT) = "EJ73628"
                    HJERRW(113, OUTCNT) = Val(odrJ0796("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(odrJ0796("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(odrJ0796("tb1_J0041") + 0 >= odrJ0796("tb1_J0047") + 0, "○", "△")

                    HJERRW(34, OUTCNT) = "EJ73629"
                    HJERRW(114, OUTCNT) = Val(odrJ0796("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(odrJ0796("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(odrJ0796("tb1_J0051") + 0 >= odrJ0796("tb1_J0057") + 0, "○", "△")

                    ' EJ73630 to EJ73636 pair J0081, J0082, J0083, J0085, J0086, J0088 and J0089
                    ' with total(17) to total(23), the J35xx summary columns.
                    HJERRW(35, OUTCNT) = "EJ73630"
                    HJERRW(115, OUTCNT) = Val(odrJ0796("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(decJ3501).ToString("#,0")
                    HJERRW(275, OUTCNT) = If(odrJ0796("tb1_J0081") + 0 = decJ3501, "○", "×")

                    HJERRW(36, OUTCNT) = "EJ73631"
                    HJERRW(116, OUTCNT) = Val(odrJ0796("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(decJ3502).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(odrJ0796("tb1_J0082") + 0 = decJ3502, "○", "×")

                    HJERRW(37, OUTCNT) = "EJ73632"
                    HJERRW(117, OUTCNT) = Val(odrJ0796("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(decJ3503).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(odrJ0796("tb1_J0083") + 0 = decJ3503, "○", "×")

                    HJERRW(38, OUTCNT) = "EJ73633"
                    HJERRW(118, OUTCNT) = Val(odrJ0796("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(decJ3504).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(odrJ0796("tb1_J0085") + 0 = decJ3504, "○", "×")

                    HJERRW(39, OUTCNT) = "EJ73634"
                    HJERRW(119, OUTCNT) = Val(odrJ0796("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(decJ3505).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(odrJ0796("tb1_J0086") + 0 = decJ3505, "○", "×")

                    HJERRW(40, OUTCNT) = "EJ73635"
                    HJERRW(120, OUTCNT) = Val(odrJ0796("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(decJ3508).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(odrJ0796("tb1_J0088") + 0 = decJ3508, "○", "×")

                    HJERRW(41, OUTCNT) = "EJ73636"
                    HJERRW(121, OUTCNT) = Val(odrJ0796("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(decJ3509).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(odrJ0796("tb1_J0089") + 0 = decJ3509, "○", "×")

                    ' EJ73637 to EJ73643 pair the 10x report columns with total(24) to total(30),
                    ' the J45xx summary columns, in the same order as the 8x group.
                    HJERRW(42, OUTCNT) = "EJ73637"
                    HJERRW(122, OUTCNT) = Val(odrJ0796("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(decJ4501).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(odrJ0796("tb1_J0101") + 0 = decJ4501, "○", "×")

                    HJERRW(43, OUTCNT) = "EJ73638"
                    HJERRW(123, OUTCNT) = Val(odrJ0796("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(decJ4502).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(odrJ0796("tb1_J0102") + 0 = decJ4502, "○", "×")

                    HJERRW(44, OUTCNT) = "EJ73639"
                    HJERRW(124, OUTCNT) = Val(odrJ0796("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(decJ4503).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(odrJ0796("tb1_J0103") + 0 = decJ4503, "○", "×")

                    HJERRW(45, OUTCNT) = "EJ73640"
                    HJERRW(125, OUTCNT) = Val(odrJ0796("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(decJ4504).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(odrJ0796("tb1_J0105") + 0 = decJ4504, "○", "×")

                    HJERRW(46, OUTCNT) = "EJ73641"
                    HJERRW(126, OUTCNT) = Val(odrJ0796("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(decJ4505).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(odrJ0796("tb1_J0106") + 0 = decJ4505, "○", "×")

                    HJERRW(47, OUTCNT) = "EJ73642"
                    HJERRW(127, OUTCNT) = Val(odrJ0796("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(decJ4508).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(odrJ0796("tb1_J0108") + 0 = decJ4508, "○", "×")

                    HJERRW(48, OUTCNT) = "EJ73643"
                    HJERRW(128, OUTCNT) = Val(odrJ0796("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(decJ4509).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(odrJ0796("tb1_J0109") + 0 = decJ4509, "○", "×")


                    ' The check code is written only when both values are non-zero, but the values
                    ' and mark are always written. The test is strict, so equal values get △.
                    HJERRW(49, OUTCNT) = If((odrJ0796("tb1_J0071") + 0 <> 0 And odrJ0796("tb1_J0072") + 0 <> 0), "EJ73644", "")
                    HJERRW(129, OUTCNT) = Val(odrJ0796("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(odrJ0796("tb1_J0072") + 0).ToString("#,0")
                    ' Example: J0071 = 0 and J0072 = 3 gives a blank code and the mark △, because
                    ' 0 > 3 is false. J0071 = 7 and J0072 = 3 gives EJ73644 and ○.
                    HJERRW(289, OUTCNT) = If(odrJ0796("tb1_J0071") + 0 > odrJ0796("tb1_J0072") + 0, "○", "△")

                    ' J0081 and J0082 were each compared with the summary above. Here they are
                    ' compared with each other, and the first must be strictly larger.
                    HJERRW(50, OUTCNT) = If((odrJ0796("tb1_J0081") + 0 <> 0 And odrJ0796("tb1_J0082") + 0 <> 0), "EJ73645", "")
                    HJERRW(130, OUTCNT) = Val(odrJ0796("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(odrJ0796("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(odrJ0796("tb1_J0081") + 0 > odrJ0796("tb1_J0082") + 0, "○", "△")

                    HJERRW(51, OUTCNT) = If((odrJ0796("tb1_J0091") + 0 <> 0 And odrJ0796("tb1_J0092") + 0 <> 0), "EJ73646", "")
                    HJERRW(131, OUTCNT) = Val(odrJ0796("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(odrJ0796("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(odrJ0796("tb1_J0091") + 0 > odrJ0796("tb1_J0092") + 0, "○", "△")

                    HJERRW(52, OUTCNT) = If((odrJ0796("tb1_J0101") + 0 <> 0 And odrJ0796("tb1_J0102") + 0 <> 0), "EJ73647", "")
                    HJERRW(132, OUTCNT) = Val(odrJ0796("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(odrJ0796("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(odrJ0796("tb1_J0101") + 0 > odrJ0796("tb1_J0102") + 0, "○", "△")

                    HJERRW(53, OUTCNT) = If((odrJ0796("tb1_J0111") + 0 <> 0 And odrJ0796("tb1_J0112") + 0 <> 0), "EJ73648", "")
                    HJERRW(133, OUTCNT) = Val(odrJ0796("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(odrJ0796("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(odrJ0796("tb1_J0111") + 0 > odrJ0796("tb1_J0112") + 0, "○", "△")


                    ' EJ73649 and EJ73650 are the only total checks. Each compares one report
                    ' column with the sum of four others.
                    HJERRW(54, OUTCNT) = "EJ73649"
                    HJERRW(134, OUTCNT) = Val(odrJ0796("tb1_J0191") + 0).ToString("#,0")
                    ' Total check: J0191 must equal J0061 + J0121 + J0151 + J0181. For example, 10
                    ' + 20 + 30 + 40 must give 100 or the mark is ×.
                    HJERRW(214, OUTCNT) = Val(odrJ0796("tb1_J0061") + odrJ0796("tb1_J0121") + odrJ0796("tb1_J0151") + odrJ0796("tb1_J0181") + 0).ToString("#,0")
                    ' The right side repeats the sum instead of reading slot 214, because slot 214
                    ' holds formatted text with separators, not a number.
                    HJERRW(294, OUTCNT) = If(odrJ0796("tb1_J0191") + 0 = odrJ0796("tb1_J0061") + odrJ0796("tb1_J0121") + odrJ0796("tb1_J0151") + odrJ0796("tb1_J0181") + 0, "○", "×")

                    HJERRW(55, OUTCNT) = "EJ73650"
                    HJERRW(135, OUTCNT) = Val(odrJ0796("tb1_J0192") + 0).ToString("#,0")
                    ' Same total check for the second column: J0192 must equal J0062 + J0122 +
                    ' J0152 + J0182.
                    HJERRW(215, OUTCNT) = Val(odrJ0796("tb1_J0062") + odrJ0796("tb1_J0122") + odrJ0796("tb1_J0152") + odrJ0796("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(odrJ0796("tb1_J0192") + 0 = odrJ0796("tb1_J0062") + odrJ0796("tb1_J0122") + odrJ0796("tb1_J0152") + odrJ0796("tb1_J0182") + 0, "○", "×")


                    ' EJ73651 to EJ73654 apply the same zero-or-positive rule to J0133, J0143,
                    ' J0163 and J0173, the columns ending in 3 of the 13x to 17x groups.
                    HJERRW(56, OUTCNT) = "EJ73651"
                    HJERRW(136, OUTCNT) = Val(odrJ0796("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(296, OUTCNT) = If(odrJ0796("tb1_J0133") + 0 >= 0, "○", "△")

                    HJERRW(57, OUTCNT) = "EJ73652"
                    HJERRW(137, OUTCNT) = Val(odrJ0796("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(odrJ0796("tb1_J0143") + 0 >= 0, "○", "△")

                    HJERRW(58, OUTCNT) = "EJ73653"
                    HJERRW(138, OUTCNT) = Val(odrJ0796("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(odrJ0796("tb1_J0163") + 0 >= 0, "○", "△")

                    HJERRW(59, OUTCNT) = "EJ73654"
                    HJERRW(139, OUTCNT) = Val(odrJ0796("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(odrJ0796("tb1_J0173") + 0 >= 0, "○", "△")

                    HJERRW(60, OUTCNT) = "EJ73655"
                    HJERRW(140, OUTCNT) = Val(odrJ0796("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(odrJ0796("tb1_J0137") + 0).ToString("#,0")
                    ' Same ordering rule for the 13x to 17x columns: the first column must be at
                    ' least the one ending in 7.
                    HJERRW(300, OUTCNT) = If(odrJ0796("tb1_J0131") + 0 >= odrJ0796("tb1_J0137") + 0, "○", "△")

                    HJERRW(61, OUTCNT) = "EJ73656"
                    HJERRW(141, OUTCNT) = Val(odrJ0796("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(odrJ0796("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(odrJ0796("tb1_J0141") + 0 >= odrJ0796("tb1_J0147") + 0, "○", "△")

                    HJERRW(62, OUTCNT) = "EJ73657"
                    HJERRW(142, OUTCNT) = Val(odrJ0796("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(odrJ0796("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(odrJ0796("tb1_J0161") + 0 >= odrJ0796("tb1_J0167") + 0, "○", "△")

                    HJERRW(63, OUTCNT) = "EJ73658"
                    HJERRW(143, OUTCNT) = Val(odrJ0796("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(odrJ0796("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(odrJ0796("tb1_J0171") + 0 >= odrJ0796("tb1_J0177") + 0, "○", "△")

                    ' The check code appears only when J0011 is non-zero. The ratio, range text
                    ' and mark are written either way.
                    HJERRW(72, OUTCNT) = If(odrJ0796("tb1_J0011") <> 0, "EJ73667", "")
                    ' "#,0.00" shows the rounded ratio, for example 0.85. When the denominator was
                    ' zero it shows 0.00.
                    HJERRW(152, OUTCNT) = Val(dec157 + 0).ToString("#,0.00")
                    ' The range text is a fixed literal for every ratio check. If the bounds in
                    ' the mark test change, this text and its copies below must be changed to
                    ' match.
                    HJERRW(232, OUTCNT) = "0.70 ～ 0.89"
                    ' The ratio is already rounded to two places, so "< 0.9" is the same bound as
                    ' the 0.89 shown in the listing. For example, J0012=85 and J0011=100 give 0.85
                    ' and ○, 90/100 gives 0.90 and △, and 0.70 itself passes.
                    HJERRW(312, OUTCNT) = If(CDbl(dec157 + 0) >= 0.7 And CDbl(dec157 + 0) < 0.9, "○", "△")

                    ' EJ73668 to EJ73671 repeat the ratio check for the 2x to 5x column pairs,
                    ' each written only when its denominator is non-zero.
                    HJERRW(73, OUTCNT) = If(odrJ0796("tb1_J0021") <> 0, "EJ73668", "")
                    HJERRW(153, OUTCNT) = Val(dec159 + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(313, OUTCNT) = If(CDbl(dec159 + 0) >= 0.7 And CDbl(dec159 + 0) < 0.9, "○", "△")

                    HJERRW(74, OUTCNT) = If(odrJ0796("tb1_J0031") <> 0, "EJ73669", "")
                    HJERRW(154, OUTCNT) = Val(dec165 + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(314, OUTCNT) = If(CDbl(dec165 + 0) >= 0.7 And CDbl(dec165 + 0) < 0.9, "○", "△")

                    HJERRW(75, OUTCNT) = If(odrJ0796("tb1_J0041") <> 0, "EJ73670", "")
                    HJERRW(155, OUTCNT) = Val(dec171 + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(315, OUTCNT) = If(CDbl(dec171 + 0) >= 0.7 And CDbl(dec171 + 0) < 0.9, "○", "△")

                    HJERRW(76, OUTCNT) = If(odrJ0796("tb1_J0051") <> 0, "EJ73671", "")
                    HJERRW(156, OUTCNT) = Val(dec177 + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(316, OUTCNT) = If(CDbl(dec177 + 0) >= 0.7 And CDbl(dec177 + 0) < 0.9, "○", "△")

                    ' Slots 77 to 81 and their value and mark slots are blanked so the ratio
                    ' checks keep their positions in the listing.
                    HJERRW(77, OUTCNT) = ""
                    HJERRW(157, OUTCNT) = ""
                    HJERRW(237, OUTCNT) = ""
                    HJERRW(317, OUTCNT) = ""

                    HJERRW(78, OUTCNT) = ""
                    HJERRW(158, OUTCNT) = ""
                    HJERRW(238, OUTCNT) = ""
                    HJERRW(318, OUTCNT) = ""

                    HJERRW(79, OUTCNT) = ""
                    HJERRW(159, OUTCNT) = ""
                    HJERRW(239, OUTCNT) = ""
                    HJERRW(319, OUTCNT) = ""

                    HJERRW(80, OUTCNT) = ""
                    HJERRW(160, OUTCNT) = ""
                    HJERRW(240, OUTCNT) = ""
                    HJERRW(320, OUTCNT) = ""

                    HJERRW(81, OUTCNT) = ""
                    HJERRW(161, OUTCNT) = ""
                    HJERRW(241, OUTCNT) = ""
                    HJERRW(321, OUTCNT) = ""

                    ' EJ73677 to EJ73680 check the second group of ratios in the last four code
                    ' slots, 82 to 85.
                    HJERRW(82, OUTCNT) = If(odrJ0796("tb1_J0131") <> 0, "EJ73677", "")
                    HJERRW(162, OUTCNT) = Val(dec347 + 0).ToString("#,0.00")
                    HJERRW(242, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(322, OUTCNT) = If(CDbl(dec347 + 0) >= 0.7 And CDbl(dec347 + 0) < 0.9, "○", "△")

                    HJERRW(83, OUTCNT) = If(odrJ0796("tb1_J0141") <> 0, "EJ73678", "")
                    HJERRW(163, OUTCNT) = Val(dec349 + 0).ToString("#,0.00")
                    HJERRW(243, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(323, OUTCNT) = If(CDbl(dec349 + 0) >= 0.7 And CDbl(dec349 + 0) < 0.9, "○", "△")

                    HJERRW(84, OUTCNT) = If(odrJ0796("tb1_J0161") <> 0, "EJ73679", "")
                    HJERRW(164, OUTCNT) = Val(dec357 + 0).ToString("#,0.00")
                    HJERRW(244, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(324, OUTCNT) = If(CDbl(dec357 + 0) >= 0.7 And CDbl(dec357 + 0) < 0.9, "○", "△")

                    HJERRW(85, OUTCNT) = If(odrJ0796("tb1_J0171") <> 0, "EJ73680", "")
                    HJERRW(165, OUTCNT) = Val(dec363 + 0).ToString("#,0.00")
                    HJERRW(245, OUTCNT) = "0.70 ～ 0.89"
                    ' Slot 325 is the highest index written for a row, well within the first
                    ' dimension's range of 0 to 400.
                    HJERRW(325, OUTCNT) = If(CDbl(dec363 + 0) >= 0.7 And CDbl(dec363 + 0) < 0.9, "○", "△")


                Loop
            End If


            ' Setting the reader to Nothing after Dispose keeps the Finally block from disposing
            ' it a second time. Finally still disposes it when an exception leaves the loop early.
            odrJ0796.Dispose()
            odrJ0796 = Nothing

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the function name.
            Throw New Exception("J07036CHK " + ex.Message, ex)
        Finally
            ' Finally runs after both normal completion and a rethrow. The reader is Nothing here
            ' when it was already disposed, and also when ExecuteSql2 failed before assigning it.
            If Not odrJ0796 Is Nothing Then
                odrJ0796.Dispose()
            End If

        End Try

        ' This line is reached only when the Try block finished without an exception, because the
        ' Catch always throws.
        J07036CHK = True

        ' The function ends here with the True set on the line before.
        Exit Function

    End Function

End Class
