' Checks the figures of one form for the given NENDO, TCD, insurer selection and KBN. J070221CHK
' reads each JISY08K7 row together with its JISY08KF722 partner from one left-joined ODBC query.
' For each row it appends one entry to the grid HJERRW and advances OUTCNT. Each entry holds the
' row keys, a form code and title chosen by g区分, and items 01 to 58. Each item is an item code, a
' JISY08K7 value, the value it is compared with and a mark: ○ or × for equality checks, ○ or △ for
' sign and ordering checks. The inputs gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and dbj come from
' outside the method, and this method never resets OUTCNT or HJERRW, so entries accumulate across
' calls.
Imports System.Data.Odbc
Partial Public Class ClsCheck

    '****************************************************
    '　機能：内容点検　データチェック(要支援再掲)
    '　戻値：True- 正常終了、False-エラー終了
    '****************************************************
    Public Function J070221CHK(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean

        ' Reader over the joined rows. It stays Nothing until the query returns, so the Finally
        ' block can tell whether a reader is still open and must be disposed.
        Dim adapJ As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' Every column is aliased with its table prefix (tb1_ or tb2_) because both tables have a
        ' J0151 column. The loop reads fields only by these aliases, so any column added to this
        ' list must be read back under the same alias.
        strSQL = "SELECT "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TUKI As tb1_TUKI"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.KBN As tb1_KBN"
        ' J0001 is the only value shown with eight decimals in its item. The other tb1 values are
        ' shown as whole numbers, although the checks compare the numbers themselves.
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        ' J0021 to J0049 are compared for equality with tb2 slots 1 to 16. J0023 and J0043 are
        ' also reused in the sign checks, and J0021, J0027, J0041 and J0047 in the ordering
        ' checks.
        strSQL = strSQL & ", tb1.J0021 As tb1_J0021"
        strSQL = strSQL & ", tb1.J0022 As tb1_J0022"
        strSQL = strSQL & ", tb1.J0023 As tb1_J0023"
        strSQL = strSQL & ", tb1.J0025 As tb1_J0025"
        strSQL = strSQL & ", tb1.J0026 As tb1_J0026"
        strSQL = strSQL & ", tb1.J0027 As tb1_J0027"
        strSQL = strSQL & ", tb1.J0028 As tb1_J0028"
        strSQL = strSQL & ", tb1.J0029 As tb1_J0029"
        strSQL = strSQL & ", tb1.J0041 As tb1_J0041"
        strSQL = strSQL & ", tb1.J0042 As tb1_J0042"
        strSQL = strSQL & ", tb1.J0043 As tb1_J0043"
        strSQL = strSQL & ", tb1.J0045 As tb1_J0045"
        strSQL = strSQL & ", tb1.J0046 As tb1_J0046"
        strSQL = strSQL & ", tb1.J0047 As tb1_J0047"
        strSQL = strSQL & ", tb1.J0048 As tb1_J0048"
        strSQL = strSQL & ", tb1.J0049 As tb1_J0049"
        ' J0013, J0033 and J0053, together with J0023 and J0043, feed only the sign checks, items
        ' 20 to 24.
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0033 As tb1_J0033"
        strSQL = strSQL & ", tb1.J0053 As tb1_J0053"
        ' The pairs J0011/J0017, J0021/J0027, J0031/J0037, J0041/J0047 and J0051/J0057 feed the
        ' ordering checks, items 25 to 29. In each pair the first value must be at least the
        ' second.
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0031 As tb1_J0031"
        strSQL = strSQL & ", tb1.J0037 As tb1_J0037"
        strSQL = strSQL & ", tb1.J0051 As tb1_J0051"
        strSQL = strSQL & ", tb1.J0057 As tb1_J0057"
        ' J0081 to J0109 are compared for equality with tb2 slots 17 to 30 in items 30 to 43.
        strSQL = strSQL & ", tb1.J0081 As tb1_J0081"
        strSQL = strSQL & ", tb1.J0082 As tb1_J0082"
        strSQL = strSQL & ", tb1.J0083 As tb1_J0083"
        strSQL = strSQL & ", tb1.J0085 As tb1_J0085"
        strSQL = strSQL & ", tb1.J0086 As tb1_J0086"
        strSQL = strSQL & ", tb1.J0088 As tb1_J0088"
        strSQL = strSQL & ", tb1.J0089 As tb1_J0089"
        strSQL = strSQL & ", tb1.J0101 As tb1_J0101"
        strSQL = strSQL & ", tb1.J0102 As tb1_J0102"
        strSQL = strSQL & ", tb1.J0103 As tb1_J0103"
        strSQL = strSQL & ", tb1.J0105 As tb1_J0105"
        strSQL = strSQL & ", tb1.J0106 As tb1_J0106"
        strSQL = strSQL & ", tb1.J0108 As tb1_J0108"
        strSQL = strSQL & ", tb1.J0109 As tb1_J0109"
        ' J0071 and J0072, J0091 and J0092, and J0111 and J0112 feed items 44 to 48, together with
        ' J0081/J0082 and J0101/J0102 selected above. Each item compares a ...1 column with its
        ' ...2 partner.
        strSQL = strSQL & ", tb1.J0071 As tb1_J0071"
        strSQL = strSQL & ", tb1.J0072 As tb1_J0072"
        strSQL = strSQL & ", tb1.J0091 As tb1_J0091"
        strSQL = strSQL & ", tb1.J0092 As tb1_J0092"
        strSQL = strSQL & ", tb1.J0111 As tb1_J0111"
        strSQL = strSQL & ", tb1.J0112 As tb1_J0112"
        ' J0191 and J0192 are totals. Items 49 and 50 check them against J0061+J0121+J0151+J0181
        ' and J0062+J0122+J0152+J0182 of the same tb1 row.
        strSQL = strSQL & ", tb1.J0191 As tb1_J0191"
        strSQL = strSQL & ", tb1.J0061 As tb1_J0061"
        strSQL = strSQL & ", tb1.J0121 As tb1_J0121"
        strSQL = strSQL & ", tb1.J0151 As tb1_J0151"
        strSQL = strSQL & ", tb1.J0181 As tb1_J0181"
        strSQL = strSQL & ", tb1.J0192 As tb1_J0192"
        strSQL = strSQL & ", tb1.J0062 As tb1_J0062"
        strSQL = strSQL & ", tb1.J0122 As tb1_J0122"
        strSQL = strSQL & ", tb1.J0152 As tb1_J0152"
        strSQL = strSQL & ", tb1.J0182 As tb1_J0182"
        ' J0133 to J0173 feed the sign checks 51 to 54. J0131 to J0177 feed the ordering checks 55
        ' to 58.
        strSQL = strSQL & ", tb1.J0133 As tb1_J0133"
        strSQL = strSQL & ", tb1.J0143 As tb1_J0143"
        strSQL = strSQL & ", tb1.J0163 As tb1_J0163"
        strSQL = strSQL & ", tb1.J0173 As tb1_J0173"
        strSQL = strSQL & ", tb1.J0131 As tb1_J0131"
        strSQL = strSQL & ", tb1.J0137 As tb1_J0137"
        strSQL = strSQL & ", tb1.J0141 As tb1_J0141"
        strSQL = strSQL & ", tb1.J0147 As tb1_J0147"
        strSQL = strSQL & ", tb1.J0161 As tb1_J0161"
        strSQL = strSQL & ", tb1.J0167 As tb1_J0167"
        strSQL = strSQL & ", tb1.J0171 As tb1_J0171"
        strSQL = strSQL & ", tb1.J0177 As tb1_J0177"
        ' The tb2 columns are copied, in this order, into slots 0 to 30 of the work array. Slot n
        ' is then compared with the n-th tb1 value in the equality items. For example, tb2.J1501
        ' goes to slot 1 and is compared with tb1.J0021, and tb2.J3501 goes to slot 17 and is
        ' compared with tb1.J0081.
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
        strSQL = strSQL & " FROM JISY08K7 As tb1 "
        ' The LEFT JOIN keeps every selected JISY08K7 row even when JISY08KF722 has no row with
        ' the same NENDO, TCD, HCD and KBN. In that case every tb2 field is NULL, which the loop
        ' treats as 0.
        strSQL = strSQL & " LEFT JOIN JISY08KF722 As tb2"
        strSQL = strSQL & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.KBN=tb1.KBN)"
        ' The year and g区分 are quoted with embedded apostrophes doubled. TCD and HCD are inserted
        ' as bare numbers. g選択 is inserted literally, so exactly one branch of the OR can hold.
        ' With g選択=0 the test becomes "HCD=X AND 0=0 OR (…)=1 AND 0=1", which keeps only
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With g選択=1 it keeps every HCD whose 保険者マスタ SEL is 1. With any other value
        ' neither branch holds and no rows come back. In every case HCD is limited to 300 to 887
        ' inclusive.
        strSQL = strSQL & " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND (" & _
                                                "(tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR " & _
                                                "(select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1" & _
                                                ")" & _
                                            ")" & _
                    " AND tb1.HCD between 300 AND 887 AND tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' Any exception is rethrown from the Catch block, so this False is never handed back. A
        ' normal return always carries the True set after the loop.
        J070221CHK = False
        Try


            ' The OdbcDataReader returned here is disposed by this method, either after the loop
            ' or in the Finally block.
            adapJ = dbj.ExecuteSql2(strSQL)

            ' When no rows match, nothing is appended, OUTCNT is unchanged and the method still
            ' returns True.
            If adapJ.HasRows Then
                ' All per-row variables are declared inside the loop, so each row starts from
                ' fresh values.
                Do Until Not adapJ.Read
                    ' NENDO must convert to Date. Otherwise CType throws, and the whole call fails
                    ' through the Catch block with the entries appended so far left in place.
                    Dim checkD1 As Date = CType(adapJ("tb1_NENDO"), Date)
                    ' Work array of 32 strings, indexes 0 to 31. Slots 0 to 30 receive tb2 values,
                    ' and slot 31 is never filled.
                    Dim 内容点検WK(31) As String
                    ' Despite their tb1_ names, these Decimal locals hold the JISY08KF722 (tb2)
                    ' values parsed from the work array. They are the right-hand side of every
                    ' equality item against tb2.
                    Dim tb1_J0001 As Decimal
                    Dim tb1_J0021 As Decimal
                    Dim tb1_J0022 As Decimal
                    Dim tb1_J0023 As Decimal
                    Dim tb1_J0025 As Decimal
                    Dim tb1_J0026 As Decimal
                    Dim tb1_J0027 As Decimal
                    Dim tb1_J0028 As Decimal
                    Dim tb1_J0029 As Decimal
                    Dim tb1_J0041 As Decimal
                    Dim tb1_J0042 As Decimal
                    Dim tb1_J0043 As Decimal
                    Dim tb1_J0045 As Decimal
                    Dim tb1_J0046 As Decimal
                    Dim tb1_J0047 As Decimal
                    Dim tb1_J0048 As Decimal
                    Dim tb1_J0049 As Decimal
                    Dim tb1_J0081 As Decimal
                    Dim tb1_J0082 As Decimal
                    Dim tb1_J0083 As Decimal
                    Dim tb1_J0085 As Decimal
                    Dim tb1_J0086 As Decimal
                    Dim tb1_J0088 As Decimal
                    Dim tb1_J0089 As Decimal
                    Dim tb1_J0101 As Decimal
                    Dim tb1_J0102 As Decimal
                    Dim tb1_J0103 As Decimal
                    Dim tb1_J0105 As Decimal
                    Dim tb1_J0106 As Decimal
                    Dim tb1_J0108 As Decimal
                    Dim tb1_J0109 As Decimal

                    ' Every slot is reset to "0" for each row, so a value from the previous row
                    ' never carries over when the current tb2 field is NULL.
                    For i = 0 To 31
                        内容点検WK(i) = "0"
                    Next

                    ' A tb2 value replaces its "0" default only when it is not NULL. A missing
                    ' JISY08KF722 row or a NULL column therefore compares as 0.
                    If adapJ.HasRows Then
                        If IsDBNull(adapJ("tb2_J0151")) = False Then 内容点検WK(0) = CStr(adapJ("tb2_J0151"))
                        If IsDBNull(adapJ("tb2_J1501")) = False Then 内容点検WK(1) = CStr(adapJ("tb2_J1501"))
                        If IsDBNull(adapJ("tb2_J1502")) = False Then 内容点検WK(2) = CStr(adapJ("tb2_J1502"))
                        If IsDBNull(adapJ("tb2_J1503")) = False Then 内容点検WK(3) = CStr(adapJ("tb2_J1503"))
                        If IsDBNull(adapJ("tb2_J1504")) = False Then 内容点検WK(4) = CStr(adapJ("tb2_J1504"))
                        If IsDBNull(adapJ("tb2_J1505")) = False Then 内容点検WK(5) = CStr(adapJ("tb2_J1505"))
                        If IsDBNull(adapJ("tb2_J1506")) = False Then 内容点検WK(6) = CStr(adapJ("tb2_J1506"))
                        If IsDBNull(adapJ("tb2_J1508")) = False Then 内容点検WK(7) = CStr(adapJ("tb2_J1508"))
                        If IsDBNull(adapJ("tb2_J1509")) = False Then 内容点検WK(8) = CStr(adapJ("tb2_J1509"))
                        If IsDBNull(adapJ("tb2_J2501")) = False Then 内容点検WK(9) = CStr(adapJ("tb2_J2501"))
                        If IsDBNull(adapJ("tb2_J2502")) = False Then 内容点検WK(10) = CStr(adapJ("tb2_J2502"))
                        If IsDBNull(adapJ("tb2_J2503")) = False Then 内容点検WK(11) = CStr(adapJ("tb2_J2503"))
                        If IsDBNull(adapJ("tb2_J2504")) = False Then 内容点検WK(12) = CStr(adapJ("tb2_J2504"))
                        If IsDBNull(adapJ("tb2_J2505")) = False Then 内容点検WK(13) = CStr(adapJ("tb2_J2505"))
                        If IsDBNull(adapJ("tb2_J2506")) = False Then 内容点検WK(14) = CStr(adapJ("tb2_J2506"))
                        If IsDBNull(adapJ("tb2_J2508")) = False Then 内容点検WK(15) = CStr(adapJ("tb2_J2508"))
                        If IsDBNull(adapJ("tb2_J2509")) = False Then 内容点検WK(16) = CStr(adapJ("tb2_J2509"))
                        If IsDBNull(adapJ("tb2_J3501")) = False Then 内容点検WK(17) = CStr(adapJ("tb2_J3501"))
                        If IsDBNull(adapJ("tb2_J3502")) = False Then 内容点検WK(18) = CStr(adapJ("tb2_J3502"))
                        If IsDBNull(adapJ("tb2_J3503")) = False Then 内容点検WK(19) = CStr(adapJ("tb2_J3503"))
                        If IsDBNull(adapJ("tb2_J3504")) = False Then 内容点検WK(20) = CStr(adapJ("tb2_J3504"))
                        If IsDBNull(adapJ("tb2_J3505")) = False Then 内容点検WK(21) = CStr(adapJ("tb2_J3505"))
                        If IsDBNull(adapJ("tb2_J3508")) = False Then 内容点検WK(22) = CStr(adapJ("tb2_J3508"))
                        If IsDBNull(adapJ("tb2_J3509")) = False Then 内容点検WK(23) = CStr(adapJ("tb2_J3509"))
                        If IsDBNull(adapJ("tb2_J4501")) = False Then 内容点検WK(24) = CStr(adapJ("tb2_J4501"))
                        If IsDBNull(adapJ("tb2_J4502")) = False Then 内容点検WK(25) = CStr(adapJ("tb2_J4502"))
                        If IsDBNull(adapJ("tb2_J4503")) = False Then 内容点検WK(26) = CStr(adapJ("tb2_J4503"))
                        If IsDBNull(adapJ("tb2_J4504")) = False Then 内容点検WK(27) = CStr(adapJ("tb2_J4504"))
                        If IsDBNull(adapJ("tb2_J4505")) = False Then 内容点検WK(28) = CStr(adapJ("tb2_J4505"))
                        If IsDBNull(adapJ("tb2_J4508")) = False Then 内容点検WK(29) = CStr(adapJ("tb2_J4508"))
                        If IsDBNull(adapJ("tb2_J4509")) = False Then 内容点検WK(30) = CStr(adapJ("tb2_J4509"))
                    End If

                    ' Val reads the leading numeric part of each string, so "1500" gives 1500 and
                    ' the "0" default gives 0. The result is stored as Decimal for the equality
                    ' checks.
                    tb1_J0001 = Val(内容点検WK(0))
                    tb1_J0021 = Val(内容点検WK(1))
                    tb1_J0022 = Val(内容点検WK(2))
                    tb1_J0023 = Val(内容点検WK(3))
                    tb1_J0025 = Val(内容点検WK(4))
                    tb1_J0026 = Val(内容点検WK(5))
                    tb1_J0027 = Val(内容点検WK(6))
                    tb1_J0028 = Val(内容点検WK(7))
                    tb1_J0029 = Val(内容点検WK(8))
                    tb1_J0041 = Val(内容点検WK(9))
                    tb1_J0042 = Val(内容点検WK(10))
                    tb1_J0043 = Val(内容点検WK(11))
                    tb1_J0045 = Val(内容点検WK(12))
                    tb1_J0046 = Val(内容点検WK(13))
                    tb1_J0047 = Val(内容点検WK(14))
                    tb1_J0048 = Val(内容点検WK(15))
                    tb1_J0049 = Val(内容点検WK(16))
                    tb1_J0081 = Val(内容点検WK(17))
                    tb1_J0082 = Val(内容点検WK(18))
                    tb1_J0083 = Val(内容点検WK(19))
                    tb1_J0085 = Val(内容点検WK(20))
                    tb1_J0086 = Val(内容点検WK(21))
                    tb1_J0088 = Val(内容点検WK(22))
                    tb1_J0089 = Val(内容点検WK(23))
                    tb1_J0101 = Val(内容点検WK(24))
                    tb1_J0102 = Val(内容点検WK(25))
                    tb1_J0103 = Val(内容点検WK(26))
                    tb1_J0105 = Val(内容点検WK(27))
                    tb1_J0106 = Val(内容点検WK(28))
                    tb1_J0108 = Val(内容点検WK(29))
                    tb1_J0109 = Val(内容点検WK(30))

                    ' OUTCNT is advanced before use, so the entry for this row sits at the new
                    ' count. If the caller starts OUTCNT at 0, the first entry lands at index 1.
                    OUTCNT += 1
                    ' ReDim Preserve can only enlarge the last dimension, which is why the entry
                    ' index is the second subscript. The first subscript, 0 to 400, holds the
                    ' fields of one entry.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Fields 0 to 3 carry the row keys NENDO, TUKI, TCD and HCD. A NULL TUKI is
                    ' stored as an empty string.
                    HJERRW(0, OUTCNT) = adapJ("tb1_NENDO")
                    If IsDBNull(adapJ("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = adapJ("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = adapJ("tb1_TCD")
                    HJERRW(3, OUTCNT) = adapJ("tb1_HCD")
                    ' Default prefix, which stays in use when g区分 matches none of the cases below.
                    Dim wkERR1 As String = "EJ72C"

                    ' g区分 picks the item-code prefix for fields 6 to 63, the number in field 4 and
                    ' the title in field 5. For example, "7223" gives EJ72H, 258 and その２－３, so its
                    ' first item code is EJ72H01. Any other value leaves fields 4 and 5 empty and
                    ' keeps the EJ72C prefix.
                    Select Case g区分
                        Case "7221"
                            wkERR1 = "EJ72C"
                            HJERRW(4, OUTCNT) = 254
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－１）"
                        Case "7222"
                            wkERR1 = "EJ72D"
                            HJERRW(4, OUTCNT) = 256
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－２）"
                        Case "7223"
                            wkERR1 = "EJ72H"
                            HJERRW(4, OUTCNT) = 258
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－３）"
                        Case "7224"
                            wkERR1 = "EJ72J"
                            HJERRW(4, OUTCNT) = 260
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－４）"
                        Case "7225"
                            wkERR1 = "EJ72L"
                            HJERRW(4, OUTCNT) = 262
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－５）"
                        Case "7226"
                            wkERR1 = "EJ72N"
                            HJERRW(4, OUTCNT) = 264
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－６）"
                        Case "7227"
                            wkERR1 = "EJ72P"
                            HJERRW(4, OUTCNT) = 266
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－７）"
                        Case "7228"
                            wkERR1 = "EJ72R"
                            HJERRW(4, OUTCNT) = 268
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－８）"
                        Case "7229"
                            wkERR1 = "EJ72T"
                            HJERRW(4, OUTCNT) = 270
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－９）"
                        Case "722A"
                            wkERR1 = "EJ72V"
                            HJERRW(4, OUTCNT) = 272
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－１０）"
                        Case Else
                            HJERRW(4, OUTCNT) = ""
                            HJERRW(5, OUTCNT) = ""
                    End Select

                    ' Each item n fills four fields of the entry: the code at field f, the
                    ' JISY08K7 value at f+80, the compared value at f+160 and the mark at f+240.
                    ' For item 01, f=6, giving fields 6, 86, 166 and 246.
                    HJERRW(6, OUTCNT) = wkERR1 & "01"
                    ' "#,0.00000000" shows 1234.5 as 1,234.50000000. The mark compares the
                    ' numbers, not this text, so a difference beyond the eighth decimal still
                    ' gives ×.
                    HJERRW(86, OUTCNT) = Val(adapJ("tb1_J0001") + 0).ToString("#,0.00000000")
                    HJERRW(166, OUTCNT) = Val(tb1_J0001).ToString("#,0.00000000")
                    ' ○ when the JISY08K7 value equals the parsed JISY08KF722 value, × otherwise.
                    ' Adding 0 turns the reader's Object into a number before the comparison.
                    HJERRW(246, OUTCNT) = If(adapJ("tb1_J0001") + 0 = tb1_J0001, "○", "×")

                    HJERRW(7, OUTCNT) = wkERR1 & "02"
                    HJERRW(87, OUTCNT) = Val(adapJ("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(tb1_J0021).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(adapJ("tb1_J0021") + 0 = tb1_J0021, "○", "×")
                    HJERRW(8, OUTCNT) = wkERR1 & "03"
                    HJERRW(88, OUTCNT) = Val(adapJ("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(tb1_J0022).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(adapJ("tb1_J0022") + 0 = tb1_J0022, "○", "×")
                    HJERRW(9, OUTCNT) = wkERR1 & "04"
                    HJERRW(89, OUTCNT) = Val(adapJ("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(tb1_J0023).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(adapJ("tb1_J0023") + 0 = tb1_J0023, "○", "×")
                    ' Items 05 and 14 have no check. Their four fields are set to empty strings
                    ' rather than left unset, so the numbering of the following items keeps its
                    ' place.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""
                    HJERRW(11, OUTCNT) = wkERR1 & "06"
                    HJERRW(91, OUTCNT) = Val(adapJ("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(tb1_J0025).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(adapJ("tb1_J0025") + 0 = tb1_J0025, "○", "×")
                    HJERRW(12, OUTCNT) = wkERR1 & "07"
                    HJERRW(92, OUTCNT) = Val(adapJ("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(tb1_J0026).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(adapJ("tb1_J0026") + 0 = tb1_J0026, "○", "×")
                    HJERRW(13, OUTCNT) = wkERR1 & "08"
                    HJERRW(93, OUTCNT) = Val(adapJ("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(tb1_J0027).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(adapJ("tb1_J0027") + 0 = tb1_J0027, "○", "×")
                    HJERRW(14, OUTCNT) = wkERR1 & "09"
                    HJERRW(94, OUTCNT) = Val(adapJ("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(tb1_J0028).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(adapJ("tb1_J0028") + 0 = tb1_J0028, "○", "×")
                    HJERRW(15, OUTCNT) = wkERR1 & "10"
                    HJERRW(95, OUTCNT) = Val(adapJ("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(tb1_J0029).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(adapJ("tb1_J0029") + 0 = tb1_J0029, "○", "×")
                    HJERRW(16, OUTCNT) = wkERR1 & "11"
                    HJERRW(96, OUTCNT) = Val(adapJ("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(tb1_J0041).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(adapJ("tb1_J0041") + 0 = tb1_J0041, "○", "×")
                    HJERRW(17, OUTCNT) = wkERR1 & "12"
                    HJERRW(97, OUTCNT) = Val(adapJ("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(tb1_J0042).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(adapJ("tb1_J0042") + 0 = tb1_J0042, "○", "×")
                    HJERRW(18, OUTCNT) = wkERR1 & "13"
                    HJERRW(98, OUTCNT) = Val(adapJ("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(tb1_J0043).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(adapJ("tb1_J0043") + 0 = tb1_J0043, "○", "×")
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""
                    HJERRW(20, OUTCNT) = wkERR1 & "15"
                    HJERRW(100, OUTCNT) = Val(adapJ("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(tb1_J0045).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(adapJ("tb1_J0045") + 0 = tb1_J0045, "○", "×")
                    HJERRW(21, OUTCNT) = wkERR1 & "16"
                    HJERRW(101, OUTCNT) = Val(adapJ("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(tb1_J0046).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(adapJ("tb1_J0046") + 0 = tb1_J0046, "○", "×")
                    HJERRW(22, OUTCNT) = wkERR1 & "17"
                    HJERRW(102, OUTCNT) = Val(adapJ("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(tb1_J0047).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(adapJ("tb1_J0047") + 0 = tb1_J0047, "○", "×")
                    HJERRW(23, OUTCNT) = wkERR1 & "18"
                    HJERRW(103, OUTCNT) = Val(adapJ("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(tb1_J0048).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(adapJ("tb1_J0048") + 0 = tb1_J0048, "○", "×")
                    HJERRW(24, OUTCNT) = wkERR1 & "19"
                    HJERRW(104, OUTCNT) = Val(adapJ("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(tb1_J0049).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(adapJ("tb1_J0049") + 0 = tb1_J0049, "○", "×")
                    ' Items 20 to 24 are sign checks. The compared value is shown as 0, and the
                    ' mark is ○ when the value is zero or more and △ when it is negative; for
                    ' example, -3 gives △.
                    HJERRW(25, OUTCNT) = wkERR1 & "20"
                    HJERRW(105, OUTCNT) = Val(adapJ("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(adapJ("tb1_J0013") + 0 >= 0, "○", "△")
                    HJERRW(26, OUTCNT) = wkERR1 & "21"
                    HJERRW(106, OUTCNT) = Val(adapJ("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(adapJ("tb1_J0023") + 0 >= 0, "○", "△")
                    HJERRW(27, OUTCNT) = wkERR1 & "22"
                    HJERRW(107, OUTCNT) = Val(adapJ("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(adapJ("tb1_J0033") + 0 >= 0, "○", "△")
                    HJERRW(28, OUTCNT) = wkERR1 & "23"
                    HJERRW(108, OUTCNT) = Val(adapJ("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(adapJ("tb1_J0043") + 0 >= 0, "○", "△")
                    HJERRW(29, OUTCNT) = wkERR1 & "24"
                    HJERRW(109, OUTCNT) = Val(adapJ("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(adapJ("tb1_J0053") + 0 >= 0, "○", "△")
                    ' Items 25 to 29 compare two JISY08K7 columns of the same row. The mark is ○
                    ' when the first is at least the second and △ otherwise; for example, J0011=10
                    ' with J0017=12 gives △.
                    HJERRW(30, OUTCNT) = wkERR1 & "25"
                    HJERRW(110, OUTCNT) = Val(adapJ("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(adapJ("tb1_J0017") + 0).ToString("#,0")
                    HJERRW(270, OUTCNT) = If(adapJ("tb1_J0011") + 0 >= adapJ("tb1_J0017") + 0, "○", "△")
                    HJERRW(31, OUTCNT) = wkERR1 & "26"
                    HJERRW(111, OUTCNT) = Val(adapJ("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(adapJ("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(adapJ("tb1_J0021") + 0 >= adapJ("tb1_J0027") + 0, "○", "△")
                    HJERRW(32, OUTCNT) = wkERR1 & "27"
                    HJERRW(112, OUTCNT) = Val(adapJ("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(adapJ("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(adapJ("tb1_J0031") + 0 >= adapJ("tb1_J0037") + 0, "○", "△")
                    HJERRW(33, OUTCNT) = wkERR1 & "28"
                    HJERRW(113, OUTCNT) = Val(adapJ("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(adapJ("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(adapJ("tb1_J0041") + 0 >= adapJ("tb1_J0047") + 0, "○", "△")
                    HJERRW(34, OUTCNT) = wkERR1 & "29"
                    HJERRW(114, OUTCNT) = Val(adapJ("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(adapJ("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(adapJ("tb1_J0051") + 0 >= adapJ("tb1_J0057") + 0, "○", "△")
                    '↓－－追加　2012.04.05 －－↓
                    HJERRW(35, OUTCNT) = wkERR1 & "30"
                    ' Items 30 to 43 apply the same equality pattern to J0081 to J0109, matched
                    ' with tb2 slots 17 to 30.
                    HJERRW(115, OUTCNT) = Val(adapJ("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(tb1_J0081).ToString("#,0")
                    HJERRW(275, OUTCNT) = If(adapJ("tb1_J0081") + 0 = tb1_J0081, "○", "×")
                    HJERRW(36, OUTCNT) = wkERR1 & "31"
                    HJERRW(116, OUTCNT) = Val(adapJ("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(tb1_J0082).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(adapJ("tb1_J0082") + 0 = tb1_J0082, "○", "×")
                    HJERRW(37, OUTCNT) = wkERR1 & "32"
                    HJERRW(117, OUTCNT) = Val(adapJ("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(tb1_J0083).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(adapJ("tb1_J0083") + 0 = tb1_J0083, "○", "×")
                    HJERRW(38, OUTCNT) = wkERR1 & "33"
                    HJERRW(118, OUTCNT) = Val(adapJ("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(tb1_J0085).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(adapJ("tb1_J0085") + 0 = tb1_J0085, "○", "×")
                    HJERRW(39, OUTCNT) = wkERR1 & "34"
                    HJERRW(119, OUTCNT) = Val(adapJ("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(tb1_J0086).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(adapJ("tb1_J0086") + 0 = tb1_J0086, "○", "×")
                    HJERRW(40, OUTCNT) = wkERR1 & "35"
                    HJERRW(120, OUTCNT) = Val(adapJ("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(tb1_J0088).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(adapJ("tb1_J0088") + 0 = tb1_J0088, "○", "×")
                    HJERRW(41, OUTCNT) = wkERR1 & "36"
                    HJERRW(121, OUTCNT) = Val(adapJ("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(tb1_J0089).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(adapJ("tb1_J0089") + 0 = tb1_J0089, "○", "×")
                    HJERRW(42, OUTCNT) = wkERR1 & "37"
                    HJERRW(122, OUTCNT) = Val(adapJ("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(tb1_J0101).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(adapJ("tb1_J0101") + 0 = tb1_J0101, "○", "×")
                    HJERRW(43, OUTCNT) = wkERR1 & "38"
                    HJERRW(123, OUTCNT) = Val(adapJ("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(tb1_J0102).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(adapJ("tb1_J0102") + 0 = tb1_J0102, "○", "×")
                    HJERRW(44, OUTCNT) = wkERR1 & "39"
                    HJERRW(124, OUTCNT) = Val(adapJ("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(tb1_J0103).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(adapJ("tb1_J0103") + 0 = tb1_J0103, "○", "×")
                    HJERRW(45, OUTCNT) = wkERR1 & "40"
                    HJERRW(125, OUTCNT) = Val(adapJ("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(tb1_J0105).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(adapJ("tb1_J0105") + 0 = tb1_J0105, "○", "×")
                    HJERRW(46, OUTCNT) = wkERR1 & "41"
                    HJERRW(126, OUTCNT) = Val(adapJ("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(tb1_J0106).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(adapJ("tb1_J0106") + 0 = tb1_J0106, "○", "×")
                    HJERRW(47, OUTCNT) = wkERR1 & "42"
                    HJERRW(127, OUTCNT) = Val(adapJ("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(tb1_J0108).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(adapJ("tb1_J0108") + 0 = tb1_J0108, "○", "×")
                    HJERRW(48, OUTCNT) = wkERR1 & "43"
                    HJERRW(128, OUTCNT) = Val(adapJ("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(tb1_J0109).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(adapJ("tb1_J0109") + 0 = tb1_J0109, "○", "×")
                    ' Items 44 to 48 get their item code only when both columns are non-zero;
                    ' otherwise the code field is empty while the two values and the mark are
                    ' still written. The mark needs the first value to be strictly greater, so
                    ' J0071=5 with J0072=5 gives △.
                    HJERRW(49, OUTCNT) = If((adapJ("tb1_J0071") + 0) <> 0 And (adapJ("tb1_J0072") + 0) <> 0, wkERR1 & "44", "")
                    HJERRW(129, OUTCNT) = Val(adapJ("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(adapJ("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(289, OUTCNT) = If(adapJ("tb1_J0071") + 0 > adapJ("tb1_J0072") + 0, "○", "△")
                    HJERRW(50, OUTCNT) = If((adapJ("tb1_J0081") + 0) <> 0 And (adapJ("tb1_J0082") + 0) <> 0, wkERR1 & "45", "")
                    HJERRW(130, OUTCNT) = Val(adapJ("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(adapJ("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(adapJ("tb1_J0081") + 0 > adapJ("tb1_J0082") + 0, "○", "△")
                    HJERRW(51, OUTCNT) = If((adapJ("tb1_J0091") + 0) <> 0 And (adapJ("tb1_J0092") + 0) <> 0, wkERR1 & "46", "")
                    HJERRW(131, OUTCNT) = Val(adapJ("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(adapJ("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(adapJ("tb1_J0091") + 0 > adapJ("tb1_J0092") + 0, "○", "△")
                    HJERRW(52, OUTCNT) = If((adapJ("tb1_J0101") + 0) <> 0 And (adapJ("tb1_J0102") + 0) <> 0, wkERR1 & "47", "")
                    HJERRW(132, OUTCNT) = Val(adapJ("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(adapJ("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(adapJ("tb1_J0101") + 0 > adapJ("tb1_J0102") + 0, "○", "△")
                    HJERRW(53, OUTCNT) = If((adapJ("tb1_J0111") + 0) <> 0 And (adapJ("tb1_J0112") + 0) <> 0, wkERR1 & "48", "")
                    HJERRW(133, OUTCNT) = Val(adapJ("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(adapJ("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(adapJ("tb1_J0111") + 0 > adapJ("tb1_J0112") + 0, "○", "△")
                    ' Items 49 and 50 check a total against the sum of four columns of the same
                    ' row. For example, 10+20+30+40 shows 100 in the compared field, and the mark
                    ' is ○ only when J0191 is exactly 100, × otherwise.
                    HJERRW(54, OUTCNT) = wkERR1 & "49"
                    HJERRW(134, OUTCNT) = Val(adapJ("tb1_J0191") + 0).ToString("#,0")
                    HJERRW(214, OUTCNT) = Val(adapJ("tb1_J0061") + adapJ("tb1_J0121") + adapJ("tb1_J0151") + adapJ("tb1_J0181") + 0).ToString("#,0")
                    HJERRW(294, OUTCNT) = If(adapJ("tb1_J0191") + 0 = adapJ("tb1_J0061") + adapJ("tb1_J0121") + adapJ("tb1_J0151") + adapJ("tb1_J0181") + 0, "○", "×")
                    HJERRW(55, OUTCNT) = wkERR1 & "50"
                    HJERRW(135, OUTCNT) = Val(adapJ("tb1_J0192") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(adapJ("tb1_J0062") + adapJ("tb1_J0122") + adapJ("tb1_J0152") + adapJ("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(adapJ("tb1_J0192") + 0 = adapJ("tb1_J0062") + adapJ("tb1_J0122") + adapJ("tb1_J0152") + adapJ("tb1_J0182") + 0, "○", "×")
                    ' Items 51 to 54 repeat the sign check of items 20 to 24 for J0133, J0143,
                    ' J0163 and J0173. The compared value is again shown as 0.
                    HJERRW(56, OUTCNT) = wkERR1 & "51"
                    HJERRW(136, OUTCNT) = Val(adapJ("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(296, OUTCNT) = If(adapJ("tb1_J0133") + 0 >= 0, "○", "△")
                    HJERRW(57, OUTCNT) = wkERR1 & "52"
                    HJERRW(137, OUTCNT) = Val(adapJ("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(adapJ("tb1_J0143") + 0 >= 0, "○", "△")
                    HJERRW(58, OUTCNT) = wkERR1 & "53"
                    HJERRW(138, OUTCNT) = Val(adapJ("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(adapJ("tb1_J0163") + 0 >= 0, "○", "△")
                    HJERRW(59, OUTCNT) = wkERR1 & "54"
                    HJERRW(139, OUTCNT) = Val(adapJ("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(adapJ("tb1_J0173") + 0 >= 0, "○", "△")
                    ' Items 55 to 58 repeat the at-least check of items 25 to 29. Field 303 is the
                    ' last one written, so fields 64 to 85, 144 to 165, 224 to 245 and 304 to 400
                    ' are not set by this method.
                    HJERRW(60, OUTCNT) = wkERR1 & "55"
                    HJERRW(140, OUTCNT) = Val(adapJ("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(adapJ("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = If(adapJ("tb1_J0131") + 0 >= adapJ("tb1_J0137") + 0, "○", "△")
                    HJERRW(61, OUTCNT) = wkERR1 & "56"
                    HJERRW(141, OUTCNT) = Val(adapJ("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(adapJ("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(adapJ("tb1_J0141") + 0 >= adapJ("tb1_J0147") + 0, "○", "△")
                    HJERRW(62, OUTCNT) = wkERR1 & "57"
                    HJERRW(142, OUTCNT) = Val(adapJ("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(adapJ("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(adapJ("tb1_J0161") + 0 >= adapJ("tb1_J0167") + 0, "○", "△")
                    HJERRW(63, OUTCNT) = wkERR1 & "58"
                    HJERRW(143, OUTCNT) = Val(adapJ("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(adapJ("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(adapJ("tb1_J0171") + 0 >= adapJ("tb1_J0177") + 0, "○", "△")

                    '↑－－追加　－－↑
                Loop
            End If
            ' Disposing the reader and clearing it here means the Finally block disposes it only
            ' when an exception left it open.
            adapJ.Dispose()
            adapJ = Nothing
            ' Reached only after every row has been read and appended.
            J070221CHK = True

        Catch ex As Exception
            ' The new message names the method and g区分 and keeps the original exception as
            ' InnerException. Entries appended before the failure stay in HJERRW, and OUTCNT keeps
            ' its advanced value.
            Throw New Exception("J070221CHK(" & g区分 & ") " & ex.Message, ex)
        Finally
            ' The reader is still non-Nothing only when an exception occurred after the query
            ' returned it, so this covers the failure path without disposing twice.
            If adapJ Is Nothing = False Then
                adapJ.Dispose()
            End If

        End Try

    End Function


End Class
