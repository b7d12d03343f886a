' Compares, for one form kind code, the stored annual figures of one table against those of a
' second table and against rules within the first, and lays the results out for on-screen display.
' J070311CHK builds one SQL string from shared globals (year, prefecture code, insurer code) and
' its two arguments, runs it through dbj.ExecuteSql2, and reads each row from an OdbcDataReader.
' Each row appends one column to the shared array HJERRW after incrementing the shared counter
' OUTCNT, so successive calls accumulate. In that column, slot k holds an item code, k+80 the
' first value, k+160 the value it is checked against, and k+240 a mark.
Imports System.Data.Odbc

Partial Public Class ClsCheck

    '******************************************************************************
    '*機能：介護保健事業状況報告（年報）
    '*機能説明 引数:選択=1は国保組合選択時 それ以外は共通
    '*　　　　　：本処理は、システムでの表示用データの作成を行う
    '******************************************************************************
    Public Function J070311CHK(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean
        '1.1.共通変数の定義                        *****************************

        Dim OdbcDr As Odbc.OdbcDataReader = Nothing
        ' Holds the whole query; every fragment below begins with a space or a comma so that the
        ' concatenated pieces join into one valid SELECT statement.
        Dim SQLstr As String = ""

        '1.2.初処理                                *****************************
        SQLstr = ""
        ' Every column gets an alias prefixed by its table alias (tb1_ or tb2_), because both
        ' tables have columns of the same name, such as J0151, and the reader looks each value up
        ' by these aliases.
        SQLstr = "SELECT "
        ' NENDO, TUKI, TCD and HCD identify the row and are copied into slots 0 to 3 of the
        ' display column.
        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr & ", tb1.TUKI As tb1_TUKI"
        SQLstr = SQLstr & ", tb1.TCD As tb1_TCD"
        SQLstr = SQLstr & ", tb1.HCD As tb1_HCD"
        SQLstr = SQLstr & ", tb1.KBN As tb1_KBN"
        ' J0001 is the only tb1 column later formatted with eight decimal places; it is compared
        ' with tb2.J0151, while all other values are shown as whole numbers.
        SQLstr = SQLstr & ", tb1.J0001 As tb1_J0001"
        ' J0021 to J0029 (without J0024) are compared one by one, in this order, with tb2 J1501 to
        ' J1509 (without J1507).
        SQLstr = SQLstr & ", tb1.J0021 As tb1_J0021"
        SQLstr = SQLstr & ", tb1.J0022 As tb1_J0022"
        SQLstr = SQLstr & ", tb1.J0023 As tb1_J0023"
        SQLstr = SQLstr & ", tb1.J0025 As tb1_J0025"
        SQLstr = SQLstr & ", tb1.J0026 As tb1_J0026"
        SQLstr = SQLstr & ", tb1.J0027 As tb1_J0027"
        SQLstr = SQLstr & ", tb1.J0028 As tb1_J0028"
        SQLstr = SQLstr & ", tb1.J0029 As tb1_J0029"
        ' J0041 to J0049 (without J0044) pair in the same positional way with tb2 J2501 to J2509
        ' (without J2507).
        SQLstr = SQLstr & ", tb1.J0041 As tb1_J0041"
        SQLstr = SQLstr & ", tb1.J0042 As tb1_J0042"
        SQLstr = SQLstr & ", tb1.J0043 As tb1_J0043"
        SQLstr = SQLstr & ", tb1.J0045 As tb1_J0045"
        SQLstr = SQLstr & ", tb1.J0046 As tb1_J0046"
        SQLstr = SQLstr & ", tb1.J0047 As tb1_J0047"
        SQLstr = SQLstr & ", tb1.J0048 As tb1_J0048"
        SQLstr = SQLstr & ", tb1.J0049 As tb1_J0049"
        ' J0013, J0033 and J0053 are never compared with tb2; each is only checked for being zero
        ' or more.
        SQLstr = SQLstr & ", tb1.J0013 As tb1_J0013"
        SQLstr = SQLstr & ", tb1.J0033 As tb1_J0033"
        SQLstr = SQLstr & ", tb1.J0053 As tb1_J0053"
        ' J0011/J0017, J0031/J0037 and J0051/J0057 are checked as pairs within tb1, where the
        ' first must be at least the second.
        SQLstr = SQLstr & ", tb1.J0011 As tb1_J0011"
        SQLstr = SQLstr & ", tb1.J0017 As tb1_J0017"
        SQLstr = SQLstr & ", tb1.J0031 As tb1_J0031"
        SQLstr = SQLstr & ", tb1.J0037 As tb1_J0037"
        SQLstr = SQLstr & ", tb1.J0051 As tb1_J0051"
        SQLstr = SQLstr & ", tb1.J0057 As tb1_J0057"
        ' J0081 to J0089 and J0101 to J0109 are compared with tb2 J35xx and J45xx; J0081/J0082 and
        ' J0101/J0102 are also reused in the strict greater-than checks later.
        SQLstr = SQLstr & ", tb1.J0081 As tb1_J0081"
        SQLstr = SQLstr & ", tb1.J0082 As tb1_J0082"
        SQLstr = SQLstr & ", tb1.J0083 As tb1_J0083"
        SQLstr = SQLstr & ", tb1.J0085 As tb1_J0085"
        SQLstr = SQLstr & ", tb1.J0086 As tb1_J0086"
        SQLstr = SQLstr & ", tb1.J0088 As tb1_J0088"
        SQLstr = SQLstr & ", tb1.J0089 As tb1_J0089"
        SQLstr = SQLstr & ", tb1.J0101 As tb1_J0101"
        SQLstr = SQLstr & ", tb1.J0102 As tb1_J0102"
        SQLstr = SQLstr & ", tb1.J0103 As tb1_J0103"
        SQLstr = SQLstr & ", tb1.J0105 As tb1_J0105"
        SQLstr = SQLstr & ", tb1.J0106 As tb1_J0106"
        SQLstr = SQLstr & ", tb1.J0108 As tb1_J0108"
        SQLstr = SQLstr & ", tb1.J0109 As tb1_J0109"
        ' J0071/J0072, J0091/J0092 and J0111/J0112 feed only the strict greater-than checks near
        ' the end of the row.
        SQLstr = SQLstr & ", tb1.J0071 As tb1_J0071"
        SQLstr = SQLstr & ", tb1.J0072 As tb1_J0072"
        SQLstr = SQLstr & ", tb1.J0091 As tb1_J0091"
        SQLstr = SQLstr & ", tb1.J0092 As tb1_J0092"
        SQLstr = SQLstr & ", tb1.J0111 As tb1_J0111"
        SQLstr = SQLstr & ", tb1.J0112 As tb1_J0112"
        ' J0191 and J0192 are totals, each checked against the sum of four tb1 columns
        ' (J0061+J0121+J0151+J0181 and J0062+J0122+J0152+J0182).
        SQLstr = SQLstr & ", tb1.J0191 As tb1_J0191"
        SQLstr = SQLstr & ", tb1.J0061 As tb1_J0061"
        SQLstr = SQLstr & ", tb1.J0121 As tb1_J0121"
        SQLstr = SQLstr & ", tb1.J0151 As tb1_J0151"
        SQLstr = SQLstr & ", tb1.J0181 As tb1_J0181"
        SQLstr = SQLstr & ", tb1.J0192 As tb1_J0192"
        SQLstr = SQLstr & ", tb1.J0062 As tb1_J0062"
        SQLstr = SQLstr & ", tb1.J0122 As tb1_J0122"
        SQLstr = SQLstr & ", tb1.J0152 As tb1_J0152"
        SQLstr = SQLstr & ", tb1.J0182 As tb1_J0182"
        ' J0133, J0143, J0163 and J0173 get the zero-or-more check; J0131/J0137 through
        ' J0171/J0177 get the at-least check.
        SQLstr = SQLstr & ", tb1.J0133 As tb1_J0133"
        SQLstr = SQLstr & ", tb1.J0143 As tb1_J0143"
        SQLstr = SQLstr & ", tb1.J0163 As tb1_J0163"
        SQLstr = SQLstr & ", tb1.J0173 As tb1_J0173"
        SQLstr = SQLstr & ", tb1.J0131 As tb1_J0131"
        SQLstr = SQLstr & ", tb1.J0137 As tb1_J0137"
        SQLstr = SQLstr & ", tb1.J0141 As tb1_J0141"
        SQLstr = SQLstr & ", tb1.J0147 As tb1_J0147"
        SQLstr = SQLstr & ", tb1.J0161 As tb1_J0161"
        SQLstr = SQLstr & ", tb1.J0167 As tb1_J0167"
        SQLstr = SQLstr & ", tb1.J0171 As tb1_J0171"
        SQLstr = SQLstr & ", tb1.J0177 As tb1_J0177"
        ' These tb2 columns come back as NULL when no tb2 row matches; each is copied into the vs
        ' array only when not NULL, so a missing value counts as zero.
        SQLstr = SQLstr & ", tb2.J0151 As tb2_J0151"
        SQLstr = SQLstr & ", tb2.J1501 As tb2_J1501"
        SQLstr = SQLstr & ", tb2.J1502 As tb2_J1502"
        SQLstr = SQLstr & ", tb2.J1503 As tb2_J1503"
        SQLstr = SQLstr & ", tb2.J1504 As tb2_J1504"
        SQLstr = SQLstr & ", tb2.J1505 As tb2_J1505"
        SQLstr = SQLstr & ", tb2.J1506 As tb2_J1506"
        SQLstr = SQLstr & ", tb2.J1508 As tb2_J1508"
        SQLstr = SQLstr & ", tb2.J1509 As tb2_J1509"
        SQLstr = SQLstr & ", tb2.J2501 As tb2_J2501"
        SQLstr = SQLstr & ", tb2.J2502 As tb2_J2502"
        SQLstr = SQLstr & ", tb2.J2503 As tb2_J2503"
        SQLstr = SQLstr & ", tb2.J2504 As tb2_J2504"
        SQLstr = SQLstr & ", tb2.J2505 As tb2_J2505"
        SQLstr = SQLstr & ", tb2.J2506 As tb2_J2506"
        SQLstr = SQLstr & ", tb2.J2508 As tb2_J2508"
        SQLstr = SQLstr & ", tb2.J2509 As tb2_J2509"
        SQLstr = SQLstr & ", tb2.J3501 As tb2_J3501"
        SQLstr = SQLstr & ", tb2.J3502 As tb2_J3502"
        SQLstr = SQLstr & ", tb2.J3503 As tb2_J3503"
        SQLstr = SQLstr & ", tb2.J3504 As tb2_J3504"
        SQLstr = SQLstr & ", tb2.J3505 As tb2_J3505"
        SQLstr = SQLstr & ", tb2.J3508 As tb2_J3508"
        SQLstr = SQLstr & ", tb2.J3509 As tb2_J3509"
        SQLstr = SQLstr & ", tb2.J4501 As tb2_J4501"
        SQLstr = SQLstr & ", tb2.J4502 As tb2_J4502"
        SQLstr = SQLstr & ", tb2.J4503 As tb2_J4503"
        SQLstr = SQLstr & ", tb2.J4504 As tb2_J4504"
        SQLstr = SQLstr & ", tb2.J4505 As tb2_J4505"
        SQLstr = SQLstr & ", tb2.J4508 As tb2_J4508"
        SQLstr = SQLstr & ", tb2.J4509 As tb2_J4509"
        ' tb1 drives the result: each result row corresponds to a tb1 row that passes the filters.
        SQLstr = SQLstr & " FROM JISY08K7 As tb1 "
        ' LEFT JOIN keeps tb1 rows that have no tb2 counterpart; the join matches on year,
        ' prefecture code, insurer code and kind code, so if tb2 held several rows for one such
        ' key, the tb1 row would appear once per match.
        SQLstr = SQLstr & " LEFT JOIN JISY08KF732 As tb2"
        SQLstr = SQLstr & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.KBN=tb1.KBN)"
        ' The year is quoted as text with any single quote doubled; the prefecture code is
        ' appended unquoted through ToString, so it is compared as a number.
        SQLstr = SQLstr & " where tb1.NENDO='" & Replace(gﾈﾝﾄﾞ, "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' g選択 is pasted into the SQL as a literal, so with g選択=0 the text reads HCD=<insurer> AND
        ' 0=0 OR (...)=1 AND 0=1, and only the single insurer from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. AND binds
        ' tighter than OR, which is what splits the two alternatives.
        SQLstr = SQLstr & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0"
        ' With g選択=1 the first alternative turns false and every insurer of the row's prefecture
        ' whose master row has SEL=1 matches instead; any other g選択 value makes both alternatives
        ' false and the query returns no rows.
        SQLstr = SQLstr & " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))"
        ' Insurer codes are further limited to the inclusive range 300 to 887, whichever of the
        ' two alternatives applied.
        SQLstr = SQLstr & " AND tb1.HCD between 300 AND 887"
        ' The kind code is quoted with single quotes doubled; the same g区分 also picks the
        ' item-code prefix in the Select Case below, so the rows and their labels belong to one
        ' form.
        SQLstr = SQLstr & " AND tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' Stays False until the reading below finishes; a failure leaves through the rethrown
        ' exception rather than through this value.
        J070311CHK = False

        ' All database work sits inside Try so that any error is rethrown with the kind code
        ' attached and the reader is disposed on both paths.
        Try
            '1.10.データベース検索                           *****************************
            OdbcDr = dbj.ExecuteSql2(SQLstr)

            '該当データ無し(ｴﾗｰ)
            If OdbcDr.HasRows = True Then

                ' With no rows the loop body never runs: OUTCNT and HJERRW stay as they were and
                ' the method still returns True.
                Do Until OdbcDr.Read() = False
                    '分割をしていないため対象月の一部データしか抽出されない
                    '事業年度
                    Dim s年度 As Date = OdbcDr("tb1_NENDO")

                    '1.11.抽出データを変数に格納                     *****************************
                    Dim vs(31) As String
                    ' Defaults of "0" make a NULL tb2 value, or a tb1 row with no tb2 match at
                    ' all, compare as zero after Val.
                    For i As Integer = 0 To 31
                        vs(i) = "0"
                    Next

                    ' Each tb2 column lands in vs by position: vs(0) is J0151, vs(1) to vs(8) the
                    ' J15xx columns, vs(9) to vs(16) J25xx, vs(17) to vs(23) J35xx and vs(24) to
                    ' vs(30) J45xx. The n variables below read the same positions, so adding a
                    ' column means shifting every later index in both places.
                    If OdbcDr.HasRows = True Then
                        ' tb2.J0151 is the only tb2 value shown with decimals; it is checked
                        ' against tb1.J0001 in slot 6.
                        If Not IsDBNull(OdbcDr("tb2_J0151")) Then
                            vs(0) = OdbcDr("tb2_J0151")
                        End If

                        ' vs(1) to vs(8) hold J1501 to J1509 without J1507, matching the eight tb1
                        ' columns J0021 to J0029 without J0024.
                        If Not IsDBNull(OdbcDr("tb2_J1501")) Then
                            vs(1) = OdbcDr("tb2_J1501")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J1502")) Then
                            vs(2) = OdbcDr("tb2_J1502")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J1503")) Then
                            vs(3) = OdbcDr("tb2_J1503")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J1504")) Then
                            vs(4) = OdbcDr("tb2_J1504")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J1505")) Then
                            vs(5) = OdbcDr("tb2_J1505")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J1506")) Then
                            vs(6) = OdbcDr("tb2_J1506")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J1508")) Then
                            vs(7) = OdbcDr("tb2_J1508")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J1509")) Then
                            vs(8) = OdbcDr("tb2_J1509")
                        End If

                        ' vs(9) to vs(16) hold J2501 to J2509 without J2507, matching tb1 J0041 to
                        ' J0049 without J0044.
                        If Not IsDBNull(OdbcDr("tb2_J2501")) Then
                            vs(9) = OdbcDr("tb2_J2501")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J2502")) Then
                            vs(10) = OdbcDr("tb2_J2502")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J2503")) Then
                            vs(11) = OdbcDr("tb2_J2503")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J2504")) Then
                            vs(12) = OdbcDr("tb2_J2504")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J2505")) Then
                            vs(13) = OdbcDr("tb2_J2505")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J2506")) Then
                            vs(14) = OdbcDr("tb2_J2506")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J2508")) Then
                            vs(15) = OdbcDr("tb2_J2508")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J2509")) Then
                            vs(16) = OdbcDr("tb2_J2509")
                        End If

                        ' vs(17) to vs(23) hold the seven J35xx columns; J3506 and J3507 are not
                        ' selected, so vs(22) takes J3508 right after J3505.
                        If Not IsDBNull(OdbcDr("tb2_J3501")) Then
                            vs(17) = OdbcDr("tb2_J3501")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J3502")) Then
                            vs(18) = OdbcDr("tb2_J3502")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J3503")) Then
                            vs(19) = OdbcDr("tb2_J3503")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J3504")) Then
                            vs(20) = OdbcDr("tb2_J3504")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J3505")) Then
                            vs(21) = OdbcDr("tb2_J3505")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J3508")) Then
                            vs(22) = OdbcDr("tb2_J3508")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J3509")) Then
                            vs(23) = OdbcDr("tb2_J3509")
                        End If

                        ' vs(24) to vs(30) hold the seven J45xx columns with the same gaps as the
                        ' J35xx group.
                        If Not IsDBNull(OdbcDr("tb2_J4501")) Then
                            vs(24) = OdbcDr("tb2_J4501")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J4502")) Then
                            vs(25) = OdbcDr("tb2_J4502")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J4503")) Then
                            vs(26) = OdbcDr("tb2_J4503")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J4504")) Then
                            vs(27) = OdbcDr("tb2_J4504")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J4505")) Then
                            vs(28) = OdbcDr("tb2_J4505")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J4508")) Then
                            vs(29) = OdbcDr("tb2_J4508")
                        End If

                        If Not IsDBNull(OdbcDr("tb2_J4509")) Then
                            vs(30) = OdbcDr("tb2_J4509")
                        End If

                    End If

                    ' Val parses each text into a Double, which is then stored as Decimal; for
                    ' example a stored "1234" gives 1234 and the default "0" gives 0. Val reads
                    ' only a leading number, so text such as "12abc" would give 12.
                    Dim nJ0151 As Decimal = Val(vs(0))
                    Dim nJ1501 As Decimal = Val(vs(1))
                    Dim nJ1502 As Decimal = Val(vs(2))
                    Dim nJ1503 As Decimal = Val(vs(3))
                    Dim nJ1504 As Decimal = Val(vs(4))
                    Dim nJ1505 As Decimal = Val(vs(5))
                    Dim nJ1506 As Decimal = Val(vs(6))
                    Dim nJ1508 As Decimal = Val(vs(7))
                    Dim nJ1509 As Decimal = Val(vs(8))
                    Dim nJ2501 As Decimal = Val(vs(9))
                    Dim nJ2502 As Decimal = Val(vs(10))
                    Dim nJ2503 As Decimal = Val(vs(11))
                    Dim nJ2504 As Decimal = Val(vs(12))
                    Dim nJ2505 As Decimal = Val(vs(13))
                    Dim nJ2506 As Decimal = Val(vs(14))
                    Dim nJ2508 As Decimal = Val(vs(15))
                    Dim nJ2509 As Decimal = Val(vs(16))
                    Dim nJ3501 As Decimal = Val(vs(17))
                    Dim nJ3502 As Decimal = Val(vs(18))
                    Dim nJ3503 As Decimal = Val(vs(19))
                    Dim nJ3504 As Decimal = Val(vs(20))
                    Dim nJ3505 As Decimal = Val(vs(21))
                    Dim nJ3508 As Decimal = Val(vs(22))
                    Dim nJ3509 As Decimal = Val(vs(23))
                    Dim nJ4501 As Decimal = Val(vs(24))
                    Dim nJ4502 As Decimal = Val(vs(25))
                    Dim nJ4503 As Decimal = Val(vs(26))
                    Dim nJ4504 As Decimal = Val(vs(27))
                    Dim nJ4505 As Decimal = Val(vs(28))
                    Dim nJ4508 As Decimal = Val(vs(29))
                    Dim nJ4509 As Decimal = Val(vs(30))

                    ' OUTCNT is shared and not reset here: the row is appended after whatever
                    ' columns earlier calls left, and when the count starts at 0 the first row
                    ' goes to column 1, so column 0 is never written by this method.
                    OUTCNT = OUTCNT + 1                             '件数加算
                    '画面表示用配列(HJERRW)へデータをセット
                    ReDim Preserve HJERRW(0 To 400, 0 To OUTCNT)  '画面表示用配列
                    ' The ReDim Preserve above can only grow the last dimension, so each column
                    ' keeps 401 slots while the column count follows OUTCNT. Slots 0 to 5 hold the
                    ' row identity, 6 to 63 item codes, 86 to 143 tb1 values, 166 to 223 compared
                    ' values and 246 to 303 marks.
                    HJERRW(0, OUTCNT) = OdbcDr("tb1_NENDO")                             '年度
                    ' A NULL month is stored as an empty string so the display slot never holds
                    ' DBNull.
                    If Not IsDBNull(OdbcDr("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = OdbcDr("tb1_TUKI")                           '月
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = OdbcDr("tb1_TCD")
                    HJERRW(3, OUTCNT) = OdbcDr("tb1_HCD")                             '保険者
                    ' cH starts as EJ73A, which is also what the Case Else path keeps, so an
                    ' unlisted kind code still gets EJ73A item codes but blank slots 4 and 5.
                    Dim cH As String = "EJ73A"                                '保険者番号
                    Select Case g区分
                        ' Kind codes 7311 to 7319 and 731A each set a prefix, a number in slot 4
                        ' that rises by 2 per code (354 to 372) and the matching form label in
                        ' slot 5. The prefixes do not follow a simple sequence, so a new kind code
                        ' needs all three values added here.
                        Case "7311"
                            cH = "EJ73A"
                            HJERRW(4, OUTCNT) = 354                                    '検索名称
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－１）"                                    '検索名称

                        Case "7312"
                            cH = "EJ73B"                                '保険者番号
                            HJERRW(4, OUTCNT) = 356                                    '検索名称
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－２）"                                    '検索名称

                        Case "7313"
                            cH = "EJ73G"                                '保険者番号
                            HJERRW(4, OUTCNT) = 358                                    '検索名称
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－３）"                                    '検索名称

                        Case "7314"
                            cH = "EJ73I"                                '保険者番号
                            HJERRW(4, OUTCNT) = 360                                    '検索名称
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－４）"                                    '検索名称

                        Case "7315"
                            cH = "EJ73K"                                '保険者番号
                            HJERRW(4, OUTCNT) = 362                                    '検索名称
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－５）"                                    '検索名称

                        Case "7316"
                            cH = "EJ73M"                                '保険者番号
                            HJERRW(4, OUTCNT) = 364                                    '検索名称
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－６）"                                    '検索名称

                        Case "7317"
                            cH = "EJ73O"                                '保険者番号
                            HJERRW(4, OUTCNT) = 366                                    '検索名称
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－７）"                                    '検索名称

                        Case "7318"
                            cH = "EJ73Q"                                '保険者番号
                            HJERRW(4, OUTCNT) = 368                                    '検索名称
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－８）"                                    '検索名称

                        Case "7319"
                            cH = "EJ73S"                                '保険者番号
                            HJERRW(4, OUTCNT) = 370                                    '検索名称
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－９）"                                    '検索名称

                        ' The tenth code ends in the letter A, so the match is on the exact
                        ' string, not on a number.
                        Case "731A"
                            cH = "EJ73U"                                '保険者番号
                            HJERRW(4, OUTCNT) = 372                                    '検索名称
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－１０）"                                    '検索名称

                        ' Any other code leaves slots 4 and 5 empty rather than failing.
                        Case Else
                            HJERRW(4, OUTCNT) = ""
                            HJERRW(5, OUTCNT) = ""
                    End Select

                    ' Item codes are the prefix plus a two-digit number, for example EJ73A01 for
                    ' kind 7311; slot k (6 to 63) carries code number k-5, apart from the two
                    ' blank slots and the conditional slots 49 to 53.
                    HJERRW(6, OUTCNT) = cH & "01"                                               '01
                    ' The format "#,0.00000000" gives eight decimals with thousands separators, so
                    ' 1234.5 shows as 1,234.50000000.
                    HJERRW(86, OUTCNT) = Val(OdbcDr("tb1_J0001") + 0).ToString("#,0.00000000")  'tb1
                    ' The tb2 side uses the same eight-decimal format, so matching values look
                    ' identical in the two display bands.
                    HJERRW(166, OUTCNT) = Val(nJ0151).ToString("#,0.00000000")                    'tb2
                    ' Equality check against tb2: ○ when the numbers match, × otherwise. The tb1
                    ' side is the raw reader value plus 0, while the tb2 side went through the vs
                    ' text and Val.
                    HJERRW(246, OUTCNT) = If(OdbcDr("tb1_J0001") + 0 = nJ0151, "○", "×") '判定
                    HJERRW(7, OUTCNT) = cH & "02"                                               '02
                    ' From here on the format "#,0" shows whole numbers with separators, so
                    ' 1234567 shows as 1,234,567.
                    HJERRW(87, OUTCNT) = Val(OdbcDr("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(nJ1501).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(OdbcDr("tb1_J0021") + 0 = nJ1501, "○", "×")
                    HJERRW(8, OUTCNT) = cH & "03"                                               '03
                    HJERRW(88, OUTCNT) = Val(OdbcDr("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(nJ1502).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(OdbcDr("tb1_J0022") + 0 = nJ1502, "○", "×")
                    HJERRW(9, OUTCNT) = cH & "04"                                               '04
                    HJERRW(89, OUTCNT) = Val(OdbcDr("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(nJ1503).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(OdbcDr("tb1_J0023") + 0 = nJ1503, "○", "×")
                    ' Slot 10 (code 05) is blanked in all four bands; tb1.J0024 and tb2.J1507 are
                    ' not selected, so there is nothing to compare there.
                    HJERRW(10, OUTCNT) = ""                                                     '項目名
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""
                    HJERRW(11, OUTCNT) = cH & "06"                                              '06
                    ' Pairing is by position, not by matching suffixes: tb1.J0025 is compared with
                    ' tb2.J1504 (vs(4)), J0026 with J1505, and so on.
                    HJERRW(91, OUTCNT) = Val(OdbcDr("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(nJ1504).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(OdbcDr("tb1_J0025") + 0 = nJ1504, "○", "×")
                    HJERRW(12, OUTCNT) = cH & "07"                                              '07
                    HJERRW(92, OUTCNT) = Val(OdbcDr("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(nJ1505).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(OdbcDr("tb1_J0026") + 0 = nJ1505, "○", "×")
                    HJERRW(13, OUTCNT) = cH & "08"                                              '08
                    HJERRW(93, OUTCNT) = Val(OdbcDr("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(nJ1506).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(OdbcDr("tb1_J0027") + 0 = nJ1506, "○", "×")
                    HJERRW(14, OUTCNT) = cH & "09"                                              '09
                    HJERRW(94, OUTCNT) = Val(OdbcDr("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(nJ1508).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(OdbcDr("tb1_J0028") + 0 = nJ1508, "○", "×")
                    HJERRW(15, OUTCNT) = cH & "10"                                              '10
                    HJERRW(95, OUTCNT) = Val(OdbcDr("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(nJ1509).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(OdbcDr("tb1_J0029") + 0 = nJ1509, "○", "×")
                    HJERRW(16, OUTCNT) = cH & "11"                                              '11
                    HJERRW(96, OUTCNT) = Val(OdbcDr("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(nJ2501).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(OdbcDr("tb1_J0041") + 0 = nJ2501, "○", "×")
                    HJERRW(17, OUTCNT) = cH & "12"                                              '12
                    HJERRW(97, OUTCNT) = Val(OdbcDr("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(nJ2502).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(OdbcDr("tb1_J0042") + 0 = nJ2502, "○", "×")
                    HJERRW(18, OUTCNT) = cH & "13"                                              '13
                    HJERRW(98, OUTCNT) = Val(OdbcDr("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(nJ2503).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(OdbcDr("tb1_J0043") + 0 = nJ2503, "○", "×")
                    ' Slot 19 (code 14) is blanked the same way, in line with the absent J0044 and
                    ' J2507.
                    HJERRW(19, OUTCNT) = ""                                                     '項目名
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""
                    HJERRW(20, OUTCNT) = cH & "15"                                              '15
                    HJERRW(100, OUTCNT) = Val(OdbcDr("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(nJ2504).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(OdbcDr("tb1_J0045") + 0 = nJ2504, "○", "×")
                    HJERRW(21, OUTCNT) = cH & "16"                                              '16
                    HJERRW(101, OUTCNT) = Val(OdbcDr("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(nJ2505).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(OdbcDr("tb1_J0046") + 0 = nJ2505, "○", "×")
                    HJERRW(22, OUTCNT) = cH & "17"                                              '17
                    HJERRW(102, OUTCNT) = Val(OdbcDr("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(nJ2506).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(OdbcDr("tb1_J0047") + 0 = nJ2506, "○", "×")
                    HJERRW(23, OUTCNT) = cH & "18"                                              '18
                    HJERRW(103, OUTCNT) = Val(OdbcDr("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(nJ2508).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(OdbcDr("tb1_J0048") + 0 = nJ2508, "○", "×")
                    HJERRW(24, OUTCNT) = cH & "19"                                              '19
                    HJERRW(104, OUTCNT) = Val(OdbcDr("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(nJ2509).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(OdbcDr("tb1_J0049") + 0 = nJ2509, "○", "×")
                    HJERRW(25, OUTCNT) = cH & "20"                                              '20
                    ' Slots 25 to 29 check one tb1 value against zero: slots 185 to 189 always
                    ' show 0, and the mark is ○ for zero or more and △ for a negative value, so -5
                    ' gives △.
                    HJERRW(105, OUTCNT) = Val(OdbcDr("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(OdbcDr("tb1_J0013") + 0 >= 0, "○", "△")
                    HJERRW(26, OUTCNT) = cH & "21"                                              '21
                    ' J0023 reappears here after its tb2 comparison in slot 9; this slot only
                    ' checks its sign.
                    HJERRW(106, OUTCNT) = Val(OdbcDr("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(OdbcDr("tb1_J0023") + 0 >= 0, "○", "△")
                    HJERRW(27, OUTCNT) = cH & "22"                                              '22
                    HJERRW(107, OUTCNT) = Val(OdbcDr("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(OdbcDr("tb1_J0033") + 0 >= 0, "○", "△")
                    HJERRW(28, OUTCNT) = cH & "23"                                              '23
                    ' J0043 likewise reappears from slot 18 for the sign check only.
                    HJERRW(108, OUTCNT) = Val(OdbcDr("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(OdbcDr("tb1_J0043") + 0 >= 0, "○", "△")
                    HJERRW(29, OUTCNT) = cH & "24"                                              '24
                    HJERRW(109, OUTCNT) = Val(OdbcDr("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(OdbcDr("tb1_J0053") + 0 >= 0, "○", "△")
                    HJERRW(30, OUTCNT) = cH & "25"                                              '25
                    ' Slots 30 to 34 compare two tb1 columns: ○ when the first is at least the
                    ' second, △ otherwise; J0011=100 with J0017=100 gives ○, and J0011=99 gives △.
                    HJERRW(110, OUTCNT) = Val(OdbcDr("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(OdbcDr("tb1_J0017") + 0).ToString("#,0")
                    HJERRW(270, OUTCNT) = If(OdbcDr("tb1_J0011") + 0 >= OdbcDr("tb1_J0017") + 0, "○", "△")
                    HJERRW(31, OUTCNT) = cH & "26"                                              '26
                    ' J0021 and J0027 are reused from slots 7 and 13, now checked against each
                    ' other instead of against tb2.
                    HJERRW(111, OUTCNT) = Val(OdbcDr("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(OdbcDr("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(OdbcDr("tb1_J0021") + 0 >= OdbcDr("tb1_J0027") + 0, "○", "△")
                    HJERRW(32, OUTCNT) = cH & "27"                                              '27
                    HJERRW(112, OUTCNT) = Val(OdbcDr("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(OdbcDr("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(OdbcDr("tb1_J0031") + 0 >= OdbcDr("tb1_J0037") + 0, "○", "△")
                    HJERRW(33, OUTCNT) = cH & "28"                                              '28
                    ' J0041 and J0047 are reused from slots 16 and 22 in the same way.
                    HJERRW(113, OUTCNT) = Val(OdbcDr("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(OdbcDr("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(OdbcDr("tb1_J0041") + 0 >= OdbcDr("tb1_J0047") + 0, "○", "△")
                    HJERRW(34, OUTCNT) = cH & "29"                                              '29
                    HJERRW(114, OUTCNT) = Val(OdbcDr("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(OdbcDr("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(OdbcDr("tb1_J0051") + 0 >= OdbcDr("tb1_J0057") + 0, "○", "△")
                    HJERRW(35, OUTCNT) = cH & "30"                                              '30
                    ' Slots 35 to 48 return to equality checks against tb2, using the J35xx and
                    ' J45xx values read into vs.
                    HJERRW(115, OUTCNT) = Val(OdbcDr("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(nJ3501).ToString("#,0")
                    ' A tb1 value with no tb2 match fails this check unless it is itself zero,
                    ' because the missing tb2 side defaulted to "0".
                    HJERRW(275, OUTCNT) = If(OdbcDr("tb1_J0081") + 0 = nJ3501, "○", "×")
                    HJERRW(36, OUTCNT) = cH & "31"                                              '31
                    HJERRW(116, OUTCNT) = Val(OdbcDr("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(nJ3502).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(OdbcDr("tb1_J0082") + 0 = nJ3502, "○", "×")
                    HJERRW(37, OUTCNT) = cH & "32"                                              '32
                    HJERRW(117, OUTCNT) = Val(OdbcDr("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(nJ3503).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(OdbcDr("tb1_J0083") + 0 = nJ3503, "○", "×")
                    HJERRW(38, OUTCNT) = cH & "33"                                              '33
                    HJERRW(118, OUTCNT) = Val(OdbcDr("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(nJ3504).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(OdbcDr("tb1_J0085") + 0 = nJ3504, "○", "×")
                    HJERRW(39, OUTCNT) = cH & "34"                                              '34
                    HJERRW(119, OUTCNT) = Val(OdbcDr("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(nJ3505).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(OdbcDr("tb1_J0086") + 0 = nJ3505, "○", "×")
                    HJERRW(40, OUTCNT) = cH & "35"                                              '35
                    HJERRW(120, OUTCNT) = Val(OdbcDr("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(nJ3508).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(OdbcDr("tb1_J0088") + 0 = nJ3508, "○", "×")
                    HJERRW(41, OUTCNT) = cH & "36"                                              '36
                    HJERRW(121, OUTCNT) = Val(OdbcDr("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(nJ3509).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(OdbcDr("tb1_J0089") + 0 = nJ3509, "○", "×")
                    HJERRW(42, OUTCNT) = cH & "37"                                              '37
                    HJERRW(122, OUTCNT) = Val(OdbcDr("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(nJ4501).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(OdbcDr("tb1_J0101") + 0 = nJ4501, "○", "×")
                    HJERRW(43, OUTCNT) = cH & "38"                                              '38
                    HJERRW(123, OUTCNT) = Val(OdbcDr("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(nJ4502).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(OdbcDr("tb1_J0102") + 0 = nJ4502, "○", "×")
                    HJERRW(44, OUTCNT) = cH & "39"                                              '39
                    HJERRW(124, OUTCNT) = Val(OdbcDr("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(nJ4503).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(OdbcDr("tb1_J0103") + 0 = nJ4503, "○", "×")
                    HJERRW(45, OUTCNT) = cH & "40"                                              '40
                    HJERRW(125, OUTCNT) = Val(OdbcDr("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(nJ4504).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(OdbcDr("tb1_J0105") + 0 = nJ4504, "○", "×")
                    HJERRW(46, OUTCNT) = cH & "41"                                              '41
                    HJERRW(126, OUTCNT) = Val(OdbcDr("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(nJ4505).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(OdbcDr("tb1_J0106") + 0 = nJ4505, "○", "×")
                    HJERRW(47, OUTCNT) = cH & "42"                                              '42
                    HJERRW(127, OUTCNT) = Val(OdbcDr("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(nJ4508).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(OdbcDr("tb1_J0108") + 0 = nJ4508, "○", "×")
                    HJERRW(48, OUTCNT) = cH & "43"                                              '43
                    HJERRW(128, OUTCNT) = Val(OdbcDr("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(nJ4509).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(OdbcDr("tb1_J0109") + 0 = nJ4509, "○", "×")
                    ' Slots 49 to 53 show their item code only when both tb1 values are non-zero;
                    ' otherwise the code is blank while the values and the mark are still filled.
                    ' And does not short-circuit here, so both values are always read.
                    HJERRW(49, OUTCNT) = If(OdbcDr("tb1_J0071") + 0 <> 0 And OdbcDr("tb1_J0072") + 0 <> 0, cH & "44", "") '項目名
                    HJERRW(129, OUTCNT) = Val(OdbcDr("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(OdbcDr("tb1_J0072") + 0).ToString("#,0")
                    ' This check is strictly greater: equal values such as 5 and 5 give △, unlike
                    ' the at-least checks above.
                    HJERRW(289, OUTCNT) = If(OdbcDr("tb1_J0071") + 0 > OdbcDr("tb1_J0072") + 0, "○", "△")
                    ' J0081 and J0082 were already compared with tb2 in slots 35 and 36; here they
                    ' are checked against each other.
                    HJERRW(50, OUTCNT) = If(OdbcDr("tb1_J0081") + 0 <> 0 And OdbcDr("tb1_J0082") + 0 <> 0, cH & "45", "") '項目名
                    HJERRW(130, OUTCNT) = Val(OdbcDr("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(OdbcDr("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(OdbcDr("tb1_J0081") + 0 > OdbcDr("tb1_J0082") + 0, "○", "△")
                    HJERRW(51, OUTCNT) = If(OdbcDr("tb1_J0091") + 0 <> 0 And OdbcDr("tb1_J0092") + 0 <> 0, cH & "46", "") '項目名
                    HJERRW(131, OUTCNT) = Val(OdbcDr("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(OdbcDr("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(OdbcDr("tb1_J0091") + 0 > OdbcDr("tb1_J0092") + 0, "○", "△")
                    ' J0101 and J0102 likewise come from slots 42 and 43.
                    HJERRW(52, OUTCNT) = If(OdbcDr("tb1_J0101") + 0 <> 0 And OdbcDr("tb1_J0102") + 0 <> 0, cH & "47", "") '項目名
                    HJERRW(132, OUTCNT) = Val(OdbcDr("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(OdbcDr("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(OdbcDr("tb1_J0101") + 0 > OdbcDr("tb1_J0102") + 0, "○", "△")
                    HJERRW(53, OUTCNT) = If(OdbcDr("tb1_J0111") + 0 <> 0 And OdbcDr("tb1_J0112") + 0 <> 0, cH & "48", "") '項目名
                    HJERRW(133, OUTCNT) = Val(OdbcDr("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(OdbcDr("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(OdbcDr("tb1_J0111") + 0 > OdbcDr("tb1_J0112") + 0, "○", "△")
                    HJERRW(54, OUTCNT) = cH & "49"                                              '49
                    HJERRW(134, OUTCNT) = Val(OdbcDr("tb1_J0191") + 0).ToString("#,0")
                    ' The expected total is the sum of four tb1 columns, built the same way for
                    ' display here and for the check on the next line; for example 10+20+30+40
                    ' shows 100.
                    HJERRW(214, OUTCNT) = Val(OdbcDr("tb1_J0061") + OdbcDr("tb1_J0121") + OdbcDr("tb1_J0151") + OdbcDr("tb1_J0181") + 0).ToString("#,0")
                    ' With that example, J0191=100 gives ○ and any other value gives ×.
                    HJERRW(294, OUTCNT) = If(OdbcDr("tb1_J0191") + 0 = OdbcDr("tb1_J0061") + OdbcDr("tb1_J0121") + OdbcDr("tb1_J0151") + OdbcDr("tb1_J0181") + 0, "○", "×")
                    HJERRW(55, OUTCNT) = cH & "50"                                              '50
                    HJERRW(135, OUTCNT) = Val(OdbcDr("tb1_J0192") + 0).ToString("#,0")
                    ' Same total check for the second set: J0192 against J0062+J0122+J0152+J0182.
                    HJERRW(215, OUTCNT) = Val(OdbcDr("tb1_J0062") + OdbcDr("tb1_J0122") + OdbcDr("tb1_J0152") + OdbcDr("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(OdbcDr("tb1_J0192") + 0 = OdbcDr("tb1_J0062") + OdbcDr("tb1_J0122") + OdbcDr("tb1_J0152") + OdbcDr("tb1_J0182") + 0, "○", "×")
                    HJERRW(56, OUTCNT) = cH & "51"                                              '51
                    ' Slots 56 to 59 repeat the zero-or-more check for four more tb1 columns.
                    HJERRW(136, OUTCNT) = Val(OdbcDr("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(296, OUTCNT) = If(OdbcDr("tb1_J0133") + 0 >= 0, "○", "△")
                    HJERRW(57, OUTCNT) = cH & "52"                                              '52
                    HJERRW(137, OUTCNT) = Val(OdbcDr("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(OdbcDr("tb1_J0143") + 0 >= 0, "○", "△")
                    HJERRW(58, OUTCNT) = cH & "53"                                              '53
                    HJERRW(138, OUTCNT) = Val(OdbcDr("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(OdbcDr("tb1_J0163") + 0 >= 0, "○", "△")
                    HJERRW(59, OUTCNT) = cH & "54"                                              '54
                    HJERRW(139, OUTCNT) = Val(OdbcDr("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(OdbcDr("tb1_J0173") + 0 >= 0, "○", "△")
                    HJERRW(60, OUTCNT) = cH & "55"                                              '55
                    ' Slots 60 to 63 repeat the at-least check on tb1 pairs; they are the last
                    ' slots this method writes, so slots 64 to 85 and the matching higher bands of
                    ' the column stay unset.
                    HJERRW(140, OUTCNT) = Val(OdbcDr("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(OdbcDr("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = If(OdbcDr("tb1_J0131") + 0 >= OdbcDr("tb1_J0137") + 0, "○", "△")
                    HJERRW(61, OUTCNT) = cH & "56"                                              '56
                    HJERRW(141, OUTCNT) = Val(OdbcDr("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(OdbcDr("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(OdbcDr("tb1_J0141") + 0 >= OdbcDr("tb1_J0147") + 0, "○", "△")
                    HJERRW(62, OUTCNT) = cH & "57"                                              '57
                    HJERRW(142, OUTCNT) = Val(OdbcDr("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(OdbcDr("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(OdbcDr("tb1_J0161") + 0 >= OdbcDr("tb1_J0167") + 0, "○", "△")
                    HJERRW(63, OUTCNT) = cH & "58"                                              '58
                    HJERRW(143, OUTCNT) = Val(OdbcDr("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(OdbcDr("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(OdbcDr("tb1_J0171") + 0 >= OdbcDr("tb1_J0177") + 0, "○", "△")

                Loop
            End If

            ' On success the reader is disposed and cleared, so the Finally block finds Nothing
            ' and does not dispose it a second time.
            OdbcDr.Dispose()
            OdbcDr = Nothing

            ' Exit Try still runs the Finally block, then continues to the True assignment.
            Exit Try
        Catch ex As Exception
            ' The kind code is prefixed to the message and the original exception kept as inner;
            ' columns already appended to HJERRW and the OUTCNT increments are not undone.
            Throw New Exception("J070311CHK(" & g区分 & ") " & ex.Message, ex)
        Finally
            ' Covers the failure path, where the reader may still be open after an exception
            ' inside the loop.
            If Not (OdbcDr Is Nothing) Then
                OdbcDr.Dispose()
            End If
        End Try

        ' Reached only when the whole result was read without an exception.
        J070311CHK = True

    End Function

End Class
