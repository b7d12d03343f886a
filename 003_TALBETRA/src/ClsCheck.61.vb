' Checks one fiscal year's summary rows for the chosen insurers. It reads each row, pairs it with
' the row of the same year, prefecture code and insurer code in a second table, and writes one row
' of check results into the shared array HJERRW, advancing the shared counter OUTCNT. Each row
' moves through a pipeline: second-table values are buffered as strings with NULLs defaulting to
' "0", then turned into numbers. Each check then writes a code, the reported value, the value it
' is compared against and a mark into four slots spaced 80 apart. The globals for year, prefecture
' and insurer, and the data access object dbj, must be set before the call. Option Strict Off
' permits the late-bound arithmetic and comparisons on reader values used throughout.
Option Strict Off
Imports System.Data.SqlClient
Imports JBKCommon.ClsComFn
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsCheck

    ''' <summary>
    ''' J07033CHK   チェック（様式第７－３（その３）　前期高齢者医療交付金及び退職者医療保険分の調整）
    '''　　　　　　　　　　　　　総括表（その３）
    ''' </summary>
    Public Function J07033CHK(ByVal g選択 As Integer) As Boolean
        ' Any exception is rethrown by the Catch block, so this False is never what a caller
        ' receives: the function either returns True at the end or throws.
        J07033CHK = False

        ' Declared outside the Try so the Finally block can still dispose the reader when an
        ' exception leaves it open.
        Dim objDR As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""


        ' Holds the 31 numeric values taken from the joined second table (indexes 0 to 30),
        ' refilled for every row and used as the expected side of the equality checks.
        Dim strJ0151(30) As Decimal
        ' These nine Decimal ratios are recomputed for each row before any result slot is written,
        ' because the band checks near the end of the row depend on them.
        Dim dblJ0011 As Decimal
        Dim dblJ0012 As Decimal
        Dim dblJ0013 As Decimal
        Dim dblJ0014 As Decimal
        Dim dblJ0015 As Decimal
        Dim dblJ0016 As Decimal
        Dim dblJ0017 As Decimal
        Dim dblJ0021 As Decimal
        Dim dblJ0022 As Decimal

        ' The alias prefixes tb1_ and tb2_ keep the two J0151 columns apart. The summary table's
        ' J0151 is used in the EJ73349 sum, while the joined table's J0151 is the expected value
        ' for EJ73301.
        strSQL = "SELECT "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TUKI As tb1_TUKI"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0021 As tb1_J0021"
        strSQL &= ", tb1.J0022 As tb1_J0022"
        strSQL &= ", tb1.J0023 As tb1_J0023"
        strSQL &= ", tb1.J0025 As tb1_J0025"
        strSQL &= ", tb1.J0026 As tb1_J0026"
        strSQL &= ", tb1.J0027 As tb1_J0027"
        strSQL &= ", tb1.J0028 As tb1_J0028"
        strSQL &= ", tb1.J0029 As tb1_J0029"
        strSQL &= ", tb1.J0031 As tb1_J0031"
        strSQL &= ", tb1.J0032 As tb1_J0032"
        strSQL &= ", tb1.J0033 As tb1_J0033"
        strSQL &= ", tb1.J0037 As tb1_J0037"
        strSQL &= ", tb1.J0041 As tb1_J0041"
        strSQL &= ", tb1.J0042 As tb1_J0042"
        strSQL &= ", tb1.J0043 As tb1_J0043"
        strSQL &= ", tb1.J0045 As tb1_J0045"
        strSQL &= ", tb1.J0046 As tb1_J0046"
        strSQL &= ", tb1.J0047 As tb1_J0047"
        strSQL &= ", tb1.J0048 As tb1_J0048"
        strSQL &= ", tb1.J0049 As tb1_J0049"
        strSQL &= ", tb1.J0051 As tb1_J0051"
        strSQL &= ", tb1.J0052 As tb1_J0052"
        strSQL &= ", tb1.J0053 As tb1_J0053"
        strSQL &= ", tb1.J0057 As tb1_J0057"
        strSQL &= ", tb1.J0061 As tb1_J0061"
        strSQL &= ", tb1.J0062 As tb1_J0062"
        strSQL &= ", tb1.J0071 As tb1_J0071"
        strSQL &= ", tb1.J0072 As tb1_J0072"
        strSQL &= ", tb1.J0081 As tb1_J0081"
        strSQL &= ", tb1.J0082 As tb1_J0082"
        strSQL &= ", tb1.J0083 As tb1_J0083"
        strSQL &= ", tb1.J0085 As tb1_J0085"
        strSQL &= ", tb1.J0086 As tb1_J0086"
        strSQL &= ", tb1.J0088 As tb1_J0088"
        strSQL &= ", tb1.J0089 As tb1_J0089"
        strSQL &= ", tb1.J0091 As tb1_J0091"
        strSQL &= ", tb1.J0092 As tb1_J0092"
        strSQL &= ", tb1.J0101 As tb1_J0101"
        strSQL &= ", tb1.J0102 As tb1_J0102"
        strSQL &= ", tb1.J0103 As tb1_J0103"
        strSQL &= ", tb1.J0105 As tb1_J0105"
        strSQL &= ", tb1.J0106 As tb1_J0106"
        strSQL &= ", tb1.J0108 As tb1_J0108"
        strSQL &= ", tb1.J0109 As tb1_J0109"
        strSQL &= ", tb1.J0111 As tb1_J0111"
        strSQL &= ", tb1.J0112 As tb1_J0112"
        strSQL &= ", tb1.J0121 As tb1_J0121"
        strSQL &= ", tb1.J0122 As tb1_J0122"
        strSQL &= ", tb1.J0131 As tb1_J0131"
        strSQL &= ", tb1.J0132 As tb1_J0132"
        strSQL &= ", tb1.J0133 As tb1_J0133"
        strSQL &= ", tb1.J0137 As tb1_J0137"
        strSQL &= ", tb1.J0141 As tb1_J0141"
        strSQL &= ", tb1.J0142 As tb1_J0142"
        strSQL &= ", tb1.J0143 As tb1_J0143"
        strSQL &= ", tb1.J0147 As tb1_J0147"
        strSQL &= ", tb1.J0151 As tb1_J0151"
        strSQL &= ", tb1.J0152 As tb1_J0152"
        strSQL &= ", tb1.J0161 As tb1_J0161"
        strSQL &= ", tb1.J0162 As tb1_J0162"
        strSQL &= ", tb1.J0163 As tb1_J0163"
        strSQL &= ", tb1.J0167 As tb1_J0167"
        strSQL &= ", tb1.J0171 As tb1_J0171"
        strSQL &= ", tb1.J0172 As tb1_J0172"
        strSQL &= ", tb1.J0173 As tb1_J0173"
        strSQL &= ", tb1.J0177 As tb1_J0177"
        strSQL &= ", tb1.J0181 As tb1_J0181"
        strSQL &= ", tb1.J0182 As tb1_J0182"
        strSQL &= ", tb1.J0191 As tb1_J0191"
        strSQL &= ", tb1.J0192 As tb1_J0192"
        ' The second-table columns come in four groups (J15xx, J25xx, J35xx, J45xx). Each group
        ' skips some suffixes, such as 07, and the J35xx and J45xx groups also skip 06. This is
        ' why the buffer indexes below do not follow the suffixes one to one.
        strSQL &= ", tb2.J0151 As tb2_J0151"
        strSQL &= ", tb2.J1501 As tb2_J1501"
        strSQL &= ", tb2.J1502 As tb2_J1502"
        strSQL &= ", tb2.J1503 As tb2_J1503"
        strSQL &= ", tb2.J1504 As tb2_J1504"
        strSQL &= ", tb2.J1505 As tb2_J1505"
        strSQL &= ", tb2.J1506 As tb2_J1506"
        strSQL &= ", tb2.J1508 As tb2_J1508"
        strSQL &= ", tb2.J1509 As tb2_J1509"
        strSQL &= ", tb2.J2501 As tb2_J2501"
        strSQL &= ", tb2.J2502 As tb2_J2502"
        strSQL &= ", tb2.J2503 As tb2_J2503"
        strSQL &= ", tb2.J2504 As tb2_J2504"
        strSQL &= ", tb2.J2505 As tb2_J2505"
        strSQL &= ", tb2.J2506 As tb2_J2506"
        strSQL &= ", tb2.J2508 As tb2_J2508"
        strSQL &= ", tb2.J2509 As tb2_J2509"
        strSQL &= ", tb2.J3501 As tb2_J3501"
        strSQL &= ", tb2.J3502 As tb2_J3502"
        strSQL &= ", tb2.J3503 As tb2_J3503"
        strSQL &= ", tb2.J3504 As tb2_J3504"
        strSQL &= ", tb2.J3505 As tb2_J3505"
        strSQL &= ", tb2.J3508 As tb2_J3508"
        strSQL &= ", tb2.J3509 As tb2_J3509"
        strSQL &= ", tb2.J4501 As tb2_J4501"
        strSQL &= ", tb2.J4502 As tb2_J4502"
        strSQL &= ", tb2.J4503 As tb2_J4503"
        strSQL &= ", tb2.J4504 As tb2_J4504"
        strSQL &= ", tb2.J4505 As tb2_J4505"
        strSQL &= ", tb2.J4508 As tb2_J4508"
        strSQL &= ", tb2.J4509 As tb2_J4509"
        strSQL &= " FROM JISY0932 As tb1 "
        ' A LEFT JOIN keeps every summary row even when no matching second-table row exists. In
        ' that case all tb2_ columns come back NULL and the buffer keeps its "0" defaults.
        strSQL &= " LEFT JOIN JISY08F32C As tb2"
        strSQL &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' AND binds tighter than OR in SQL, so the filter keeps rows for either of two cases. With
        ' g選択 = 0, it keeps the one insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With g選択 = 1, it keeps every insurer
        ' whose master record has SEL = 1. Both cases are limited to insurer codes from 1 to 299.
        ' Only the year text has its quotes doubled; the numeric globals are appended as their
        ' ToString output.
        strSQL &= " where tb1.NENDO='" & Replace(gﾈﾝﾄﾞ, "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        Try

            ' The ODBC reader returned here is consumed forward-only by the loop below, one row
            ' per iteration.
            objDR = dbj.ExecuteSql2(strSQL)

            ' With no rows, the loop is skipped entirely and HJERRW and OUTCNT are left unchanged,
            ' but the function still returns True.
            If objDR.HasRows Then

                ' Read returns False after the last row, which ends the loop. Each pass produces
                ' exactly one result row.
                Do Until objDR.Read = False


                    Dim J0001 As Date
                    J0001 = objDR("tb1_NENDO")

                    ' The buffer has 32 slots, but only indexes 0 to 30 are filled and converted
                    ' below; slot 31 stays "0" and is never read.
                    Dim strValue(31) As String
                    For i As Integer = 0 To 31
                        strValue(i) = "0"
                    Next i

                    If objDR.HasRows Then

                        ' Each tb2 column overwrites its buffer slot only when it is not NULL. For
                        ' example, a row with no join match leaves all 31 slots at "0", so every
                        ' expected value becomes 0.
                        If Not IsDBNull(objDR("tb2_J0151")) Then
                            strValue(0) = objDR("tb2_J0151")
                        End If
                        If Not IsDBNull(objDR("tb2_J1501")) Then
                            strValue(1) = objDR("tb2_J1501")
                        End If
                        If Not IsDBNull(objDR("tb2_J1502")) Then
                            strValue(2) = objDR("tb2_J1502")
                        End If
                        If Not IsDBNull(objDR("tb2_J1503")) Then
                            strValue(3) = objDR("tb2_J1503")
                        End If
                        If Not IsDBNull(objDR("tb2_J1504")) Then
                            strValue(4) = objDR("tb2_J1504")
                        End If
                        If Not IsDBNull(objDR("tb2_J1505")) Then
                            strValue(5) = objDR("tb2_J1505")
                        End If
                        If Not IsDBNull(objDR("tb2_J1506")) Then
                            strValue(6) = objDR("tb2_J1506")
                        End If
                        If Not IsDBNull(objDR("tb2_J1508")) Then
                            strValue(7) = objDR("tb2_J1508")
                        End If
                        If Not IsDBNull(objDR("tb2_J1509")) Then
                            strValue(8) = objDR("tb2_J1509")
                        End If

                        ' Indexes 9 to 16 take the J25xx group. Their expected values are later
                        ' compared with J0041, J0042, J0043 and J0045 to J0049.
                        If Not IsDBNull(objDR("tb2_J2501")) Then
                            strValue(9) = objDR("tb2_J2501")
                        End If
                        If Not IsDBNull(objDR("tb2_J2502")) Then
                            strValue(10) = objDR("tb2_J2502")
                        End If
                        If Not IsDBNull(objDR("tb2_J2503")) Then
                            strValue(11) = objDR("tb2_J2503")
                        End If
                        If Not IsDBNull(objDR("tb2_J2504")) Then
                            strValue(12) = objDR("tb2_J2504")
                        End If
                        If Not IsDBNull(objDR("tb2_J2505")) Then
                            strValue(13) = objDR("tb2_J2505")
                        End If
                        If Not IsDBNull(objDR("tb2_J2506")) Then
                            strValue(14) = objDR("tb2_J2506")
                        End If
                        If Not IsDBNull(objDR("tb2_J2508")) Then
                            strValue(15) = objDR("tb2_J2508")
                        End If
                        If Not IsDBNull(objDR("tb2_J2509")) Then
                            strValue(16) = objDR("tb2_J2509")
                        End If

                        ' Indexes 17 to 23 take the J35xx group, compared later with J0081 to
                        ' J0089. Indexes 24 to 30 below take the J45xx group, compared with J0101
                        ' to J0109.
                        If Not IsDBNull(objDR("tb2_J3501")) Then
                            strValue(17) = objDR("tb2_J3501")
                        End If
                        If Not IsDBNull(objDR("tb2_J3502")) Then
                            strValue(18) = objDR("tb2_J3502")
                        End If
                        If Not IsDBNull(objDR("tb2_J3503")) Then
                            strValue(19) = objDR("tb2_J3503")
                        End If
                        If Not IsDBNull(objDR("tb2_J3504")) Then
                            strValue(20) = objDR("tb2_J3504")
                        End If
                        If Not IsDBNull(objDR("tb2_J3505")) Then
                            strValue(21) = objDR("tb2_J3505")
                        End If
                        If Not IsDBNull(objDR("tb2_J3508")) Then
                            strValue(22) = objDR("tb2_J3508")
                        End If
                        If Not IsDBNull(objDR("tb2_J3509")) Then
                            strValue(23) = objDR("tb2_J3509")
                        End If

                        If Not IsDBNull(objDR("tb2_J4501")) Then
                            strValue(24) = objDR("tb2_J4501")
                        End If
                        If Not IsDBNull(objDR("tb2_J4502")) Then
                            strValue(25) = objDR("tb2_J4502")
                        End If
                        If Not IsDBNull(objDR("tb2_J4503")) Then
                            strValue(26) = objDR("tb2_J4503")
                        End If
                        If Not IsDBNull(objDR("tb2_J4504")) Then
                            strValue(27) = objDR("tb2_J4504")
                        End If
                        If Not IsDBNull(objDR("tb2_J4505")) Then
                            strValue(28) = objDR("tb2_J4505")
                        End If
                        If Not IsDBNull(objDR("tb2_J4508")) Then
                            strValue(29) = objDR("tb2_J4508")
                        End If
                        If Not IsDBNull(objDR("tb2_J4509")) Then
                            strValue(30) = objDR("tb2_J4509")
                        End If
                    End If

                    ' Each ratio divides a J00x2 column by its J00x1 partner, rounded to two
                    ' places. A zero denominator yields 0 instead of a division error. For
                    ' example, J0012 = 150 and J0011 = 200 give 0.75, which later passes the band
                    ' check. J0011 = 0 gives 0, which later falls outside the band.
                    If objDR("tb1_J0011") <> 0 Then
                        dblJ0011 = Round(objDR("tb1_J0012") / objDR("tb1_J0011"), 2, 0)
                    Else
                        dblJ0011 = 0
                    End If

                    If objDR("tb1_J0021") <> 0 Then
                        dblJ0012 = Round(objDR("tb1_J0022") / objDR("tb1_J0021"), 2, 0)
                    Else
                        dblJ0012 = 0
                    End If


                    If objDR("tb1_J0031") <> 0 Then
                        dblJ0013 = Round(objDR("tb1_J0032") / objDR("tb1_J0031"), 2, 0)
                    Else
                        dblJ0013 = 0
                    End If

                    If objDR("tb1_J0041") <> 0 Then
                        dblJ0014 = Round(objDR("tb1_J0042") / objDR("tb1_J0041"), 2, 0)
                    Else
                        dblJ0014 = 0
                    End If

                    If objDR("tb1_J0051") <> 0 Then
                        dblJ0015 = Round(objDR("tb1_J0052") / objDR("tb1_J0051"), 2, 0)
                    Else
                        dblJ0015 = 0
                    End If


                    ' The same pattern continues for the J013x, J014x, J016x and J017x pairs.
                    ' Their ratios feed the checks EJ73377 to EJ73380.
                    If objDR("tb1_J0131") <> 0 Then
                        dblJ0016 = Round(objDR("tb1_J0132") / objDR("tb1_J0131"), 2, 0)
                    Else
                        dblJ0016 = 0
                    End If

                    If objDR("tb1_J0141") <> 0 Then
                        dblJ0017 = Round(objDR("tb1_J0142") / objDR("tb1_J0141"), 2, 0)
                    Else
                        dblJ0017 = 0
                    End If

                    If objDR("tb1_J0161") <> 0 Then
                        dblJ0021 = Round(objDR("tb1_J0162") / objDR("tb1_J0161"), 2, 0)
                    Else
                        dblJ0021 = 0
                    End If

                    If objDR("tb1_J0171") <> 0 Then
                        dblJ0022 = Round(objDR("tb1_J0172") / objDR("tb1_J0171"), 2, 0)
                    Else
                        dblJ0022 = 0
                    End If


                    ' Val turns each buffered string into a number, so the "0" defaults become 0.
                    ' These numbers are the expected values in the "○"/"×" equality checks that
                    ' follow.
                    strJ0151(0) = Val(strValue(0))
                    strJ0151(1) = Val(strValue(1))
                    strJ0151(2) = Val(strValue(2))
                    strJ0151(3) = Val(strValue(3))
                    strJ0151(4) = Val(strValue(4))
                    strJ0151(5) = Val(strValue(5))
                    strJ0151(6) = Val(strValue(6))
                    strJ0151(7) = Val(strValue(7))
                    strJ0151(8) = Val(strValue(8))
                    strJ0151(9) = Val(strValue(9))
                    strJ0151(10) = Val(strValue(10))
                    strJ0151(11) = Val(strValue(11))
                    strJ0151(12) = Val(strValue(12))
                    strJ0151(13) = Val(strValue(13))
                    strJ0151(14) = Val(strValue(14))
                    strJ0151(15) = Val(strValue(15))
                    strJ0151(16) = Val(strValue(16))
                    strJ0151(17) = Val(strValue(17))
                    strJ0151(18) = Val(strValue(18))
                    strJ0151(19) = Val(strValue(19))
                    strJ0151(20) = Val(strValue(20))
                    strJ0151(21) = Val(strValue(21))
                    strJ0151(22) = Val(strValue(22))
                    strJ0151(23) = Val(strValue(23))
                    strJ0151(24) = Val(strValue(24))
                    strJ0151(25) = Val(strValue(25))
                    strJ0151(26) = Val(strValue(26))
                    strJ0151(27) = Val(strValue(27))
                    strJ0151(28) = Val(strValue(28))
                    strJ0151(29) = Val(strValue(29))
                    strJ0151(30) = Val(strValue(30))

                    ' The counter is advanced before the row is written, so each new result row
                    ' lands at the incremented OUTCNT index. The counter is shared with other
                    ' check routines that append to the same array.
                    OUTCNT += 1
                    ' ReDim Preserve may only change the last dimension, so rows grow along the
                    ' second index while the first index is fixed at 401 slots per row.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Slots 0 to 3 hold the row key (year, month, prefecture code, insurer code),
                    ' and slots 4 and 5 hold the fixed number 502 and the form title.
                    HJERRW(0, OUTCNT) = objDR("tb1_NENDO")

                    ' A NULL month is stored as an empty string, so downstream readers of slot 1
                    ' never see DBNull.
                    If Not IsDBNull(objDR("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = objDR("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If

                    HJERRW(2, OUTCNT) = objDR("tb1_TCD")
                    HJERRW(3, OUTCNT) = objDR("tb1_HCD")
                    HJERRW(4, OUTCNT) = 502
                    HJERRW(5, OUTCNT) = "様式第７－３（その３）"
                    HJERRW(6, OUTCNT) = "EJ73301"
                    ' For each check, the code goes in slot n (6 to 85), the reported value in
                    ' n+80, the expected value in n+160, and the mark in n+240. This first check
                    ' uses eight decimal places.
                    HJERRW(86, OUTCNT) = Val(objDR("tb1_J0001") + 0).ToString("#,0.00000000")
                    HJERRW(166, OUTCNT) = Val(strJ0151(0)).ToString("#,0.00000000")
                    ' An equality check marks "○" on a match and "×" otherwise. For example, J0001
                    ' = 12 against a joined J0151 of 12 gives "○"; a missing join row makes the
                    ' expected value 0, so any nonzero J0001 gives "×".
                    HJERRW(246, OUTCNT) = IIf((objDR("tb1_J0001") + 0) = strJ0151(0), "○", "×")

                    ' Checks EJ73302 to EJ73310 compare J0021, J0022, J0023 and J0025 to J0029
                    ' with buffer indexes 1 to 8, in that order.
                    HJERRW(7, OUTCNT) = "EJ73302"
                    HJERRW(87, OUTCNT) = Val(objDR("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(strJ0151(1)).ToString("#,0")
                    HJERRW(247, OUTCNT) = IIf((objDR("tb1_J0021") + 0) = strJ0151(1), "○", "×")

                    HJERRW(8, OUTCNT) = "EJ73303"
                    HJERRW(88, OUTCNT) = Val(objDR("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(strJ0151(2)).ToString("#,0")
                    HJERRW(248, OUTCNT) = IIf((objDR("tb1_J0022") + 0) = strJ0151(2), "○", "×")

                    HJERRW(9, OUTCNT) = "EJ73304"
                    HJERRW(89, OUTCNT) = Val(objDR("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(strJ0151(3)).ToString("#,0")
                    HJERRW(249, OUTCNT) = IIf((objDR("tb1_J0023") + 0) = strJ0151(3), "○", "×")

                    ' Slot group 10/90/170/250 is written as blanks, so no code EJ73305 is
                    ' produced. The buffer index does not advance here, which keeps EJ73306 paired
                    ' with index 4.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""

                    HJERRW(11, OUTCNT) = "EJ73306"
                    HJERRW(91, OUTCNT) = Val(objDR("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(strJ0151(4)).ToString("#,0")
                    HJERRW(251, OUTCNT) = IIf((objDR("tb1_J0025") + 0) = strJ0151(4), "○", "×")

                    HJERRW(12, OUTCNT) = "EJ73307"
                    HJERRW(92, OUTCNT) = Val(objDR("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(strJ0151(5)).ToString("#,0")
                    HJERRW(252, OUTCNT) = IIf((objDR("tb1_J0026") + 0) = strJ0151(5), "○", "×")

                    HJERRW(13, OUTCNT) = "EJ73308"
                    HJERRW(93, OUTCNT) = Val(objDR("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(strJ0151(6)).ToString("#,0")
                    HJERRW(253, OUTCNT) = IIf((objDR("tb1_J0027") + 0) = strJ0151(6), "○", "×")

                    HJERRW(14, OUTCNT) = "EJ73309"
                    HJERRW(94, OUTCNT) = Val(objDR("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(strJ0151(7)).ToString("#,0")
                    HJERRW(254, OUTCNT) = IIf((objDR("tb1_J0028") + 0) = strJ0151(7), "○", "×")

                    HJERRW(15, OUTCNT) = "EJ73310"
                    HJERRW(95, OUTCNT) = Val(objDR("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(strJ0151(8)).ToString("#,0")
                    HJERRW(255, OUTCNT) = IIf((objDR("tb1_J0029") + 0) = strJ0151(8), "○", "×")

                    ' Checks EJ73311 to EJ73319 compare the J004x columns with buffer indexes 9 to
                    ' 16, skipping slot group 19 in the same way as group 10.
                    HJERRW(16, OUTCNT) = "EJ73311"
                    HJERRW(96, OUTCNT) = Val(objDR("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(strJ0151(9)).ToString("#,0")
                    HJERRW(256, OUTCNT) = IIf((objDR("tb1_J0041") + 0) = strJ0151(9), "○", "×")

                    HJERRW(17, OUTCNT) = "EJ73312"
                    HJERRW(97, OUTCNT) = Val(objDR("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(strJ0151(10)).ToString("#,0")
                    HJERRW(257, OUTCNT) = IIf((objDR("tb1_J0042") + 0) = strJ0151(10), "○", "×")

                    HJERRW(18, OUTCNT) = "EJ73313"
                    HJERRW(98, OUTCNT) = Val(objDR("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(strJ0151(11)).ToString("#,0")
                    HJERRW(258, OUTCNT) = IIf((objDR("tb1_J0043") + 0) = strJ0151(11), "○", "×")

                    ' Blank group for the unused code EJ73314; the buffer index stays at 12 for
                    ' the next check.
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""

                    HJERRW(20, OUTCNT) = "EJ73315"
                    HJERRW(100, OUTCNT) = Val(objDR("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(strJ0151(12)).ToString("#,0")
                    HJERRW(260, OUTCNT) = IIf((objDR("tb1_J0045") + 0) = strJ0151(12), "○", "×")

                    HJERRW(21, OUTCNT) = "EJ73316"
                    HJERRW(101, OUTCNT) = Val(objDR("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(strJ0151(13)).ToString("#,0")
                    HJERRW(261, OUTCNT) = IIf((objDR("tb1_J0046") + 0) = strJ0151(13), "○", "×")

                    HJERRW(22, OUTCNT) = "EJ73317"
                    HJERRW(102, OUTCNT) = Val(objDR("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(strJ0151(14)).ToString("#,0")
                    HJERRW(262, OUTCNT) = IIf((objDR("tb1_J0047") + 0) = strJ0151(14), "○", "×")

                    HJERRW(23, OUTCNT) = "EJ73318"
                    HJERRW(103, OUTCNT) = Val(objDR("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(strJ0151(15)).ToString("#,0")
                    HJERRW(263, OUTCNT) = IIf((objDR("tb1_J0048") + 0) = strJ0151(15), "○", "×")

                    HJERRW(24, OUTCNT) = "EJ73319"
                    HJERRW(104, OUTCNT) = Val(objDR("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(strJ0151(16)).ToString("#,0")
                    HJERRW(264, OUTCNT) = IIf((objDR("tb1_J0049") + 0) = strJ0151(16), "○", "×")

                    ' Checks EJ73320 to EJ73324 show 0 as the comparison value and mark "△" rather
                    ' than "×" when the reported amount is negative. For example, J0013 = -5 gives
                    ' "△".
                    HJERRW(25, OUTCNT) = "EJ73320"
                    HJERRW(105, OUTCNT) = Val(objDR("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(265, OUTCNT) = IIf((objDR("tb1_J0013") + 0) >= 0, "○", "△")

                    HJERRW(26, OUTCNT) = "EJ73321"
                    HJERRW(106, OUTCNT) = Val(objDR("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = IIf((objDR("tb1_J0023") + 0) >= 0, "○", "△")

                    HJERRW(27, OUTCNT) = "EJ73322"
                    HJERRW(107, OUTCNT) = Val(objDR("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = IIf((objDR("tb1_J0033") + 0) >= 0, "○", "△")

                    HJERRW(28, OUTCNT) = "EJ73323"
                    HJERRW(108, OUTCNT) = Val(objDR("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = IIf((objDR("tb1_J0043") + 0) >= 0, "○", "△")

                    HJERRW(29, OUTCNT) = "EJ73324"
                    HJERRW(109, OUTCNT) = Val(objDR("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = IIf((objDR("tb1_J0053") + 0) >= 0, "○", "△")

                    ' Checks EJ73325 to EJ73329 require each J00x1 column to be at least its J00x7
                    ' partner. For example, J0011 = 100 and J0017 = 120 give "△".
                    HJERRW(30, OUTCNT) = "EJ73325"
                    HJERRW(110, OUTCNT) = Val(objDR("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(objDR("tb1_J0017") + 0).ToString("#,0")
                    HJERRW(270, OUTCNT) = IIf((objDR("tb1_J0011") + 0) >= (objDR("tb1_J0017") + 0), "○", "△")
                    HJERRW(31, OUTCNT) = "EJ73326"
                    HJERRW(111, OUTCNT) = Val(objDR("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(objDR("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = IIf((objDR("tb1_J0021") + 0) >= (objDR("tb1_J0027") + 0), "○", "△")
                    HJERRW(32, OUTCNT) = "EJ73327"
                    HJERRW(112, OUTCNT) = Val(objDR("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(objDR("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = IIf((objDR("tb1_J0031") + 0) >= (objDR("tb1_J0037") + 0), "○", "△")
                    HJERRW(33, OUTCNT) = "EJ73328"
                    HJERRW(113, OUTCNT) = Val(objDR("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(objDR("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = IIf((objDR("tb1_J0041") + 0) >= (objDR("tb1_J0047") + 0), "○", "△")

                    HJERRW(34, OUTCNT) = "EJ73329"
                    HJERRW(114, OUTCNT) = Val(objDR("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(objDR("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = IIf((objDR("tb1_J0051") + 0) >= (objDR("tb1_J0057") + 0), "○", "△")

                    ' Checks EJ73330 to EJ73343 compare the J008x and J010x columns with buffer
                    ' indexes 17 to 30, the J35xx and J45xx groups of the second table.
                    HJERRW(35, OUTCNT) = "EJ73330"
                    HJERRW(115, OUTCNT) = Val(objDR("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(strJ0151(17)).ToString("#,0")
                    HJERRW(275, OUTCNT) = IIf((objDR("tb1_J0081") + 0) = strJ0151(17), "○", "×")

                    HJERRW(36, OUTCNT) = "EJ73331"
                    HJERRW(116, OUTCNT) = Val(objDR("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(strJ0151(18)).ToString("#,0")

                    HJERRW(276, OUTCNT) = IIf((objDR("tb1_J0082") + 0) = strJ0151(18), "○", "×")

                    HJERRW(37, OUTCNT) = "EJ73332"
                    HJERRW(117, OUTCNT) = Val(objDR("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(strJ0151(19)).ToString("#,0")
                    HJERRW(277, OUTCNT) = IIf((objDR("tb1_J0083") + 0) = strJ0151(19), "○", "×")
                    HJERRW(38, OUTCNT) = "EJ73333"
                    HJERRW(118, OUTCNT) = Val(objDR("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(strJ0151(20)).ToString("#,0")
                    HJERRW(278, OUTCNT) = IIf((objDR("tb1_J0085") + 0) = strJ0151(20), "○", "×")

                    HJERRW(39, OUTCNT) = "EJ73334"
                    HJERRW(119, OUTCNT) = Val(objDR("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(strJ0151(21)).ToString("#,0")
                    HJERRW(279, OUTCNT) = IIf((objDR("tb1_J0086") + 0) = strJ0151(21), "○", "×")

                    HJERRW(40, OUTCNT) = "EJ73335"
                    HJERRW(120, OUTCNT) = Val(objDR("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(strJ0151(22)).ToString("#,0")
                    HJERRW(280, OUTCNT) = IIf((objDR("tb1_J0088") + 0) = strJ0151(22), "○", "×")

                    HJERRW(41, OUTCNT) = "EJ73336"
                    HJERRW(121, OUTCNT) = Val(objDR("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(strJ0151(23)).ToString("#,0")
                    HJERRW(281, OUTCNT) = IIf((objDR("tb1_J0089") + 0) = strJ0151(23), "○", "×")

                    HJERRW(42, OUTCNT) = "EJ73337"
                    HJERRW(122, OUTCNT) = Val(objDR("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(strJ0151(24)).ToString("#,0")
                    HJERRW(282, OUTCNT) = IIf((objDR("tb1_J0101") + 0) = strJ0151(24), "○", "×")

                    HJERRW(43, OUTCNT) = "EJ73338"
                    HJERRW(123, OUTCNT) = Val(objDR("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(strJ0151(25)).ToString("#,0")
                    HJERRW(283, OUTCNT) = IIf((objDR("tb1_J0102") + 0) = strJ0151(25), "○", "×")

                    HJERRW(44, OUTCNT) = "EJ73339"
                    HJERRW(124, OUTCNT) = Val(objDR("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(strJ0151(26)).ToString("#,0")
                    HJERRW(284, OUTCNT) = IIf((objDR("tb1_J0103") + 0) = strJ0151(26), "○", "×")

                    HJERRW(45, OUTCNT) = "EJ73340"
                    HJERRW(125, OUTCNT) = Val(objDR("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(strJ0151(27)).ToString("#,0")
                    HJERRW(285, OUTCNT) = IIf((objDR("tb1_J0105") + 0) = strJ0151(27), "○", "×")

                    HJERRW(46, OUTCNT) = "EJ73341"
                    HJERRW(126, OUTCNT) = Val(objDR("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(strJ0151(28)).ToString("#,0")
                    HJERRW(286, OUTCNT) = IIf((objDR("tb1_J0106") + 0) = strJ0151(28), "○", "×")

                    HJERRW(47, OUTCNT) = "EJ73342"
                    HJERRW(127, OUTCNT) = Val(objDR("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(strJ0151(29)).ToString("#,0")
                    HJERRW(287, OUTCNT) = IIf((objDR("tb1_J0108") + 0) = strJ0151(29), "○", "×")

                    HJERRW(48, OUTCNT) = "EJ73343"
                    HJERRW(128, OUTCNT) = Val(objDR("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(strJ0151(30)).ToString("#,0")
                    HJERRW(288, OUTCNT) = IIf((objDR("tb1_J0109") + 0) = strJ0151(30), "○", "×")

                    ' Check codes EJ73344 to EJ73348 are written only when both columns of the
                    ' pair are nonzero. The reported values and the mark are filled regardless, so
                    ' a row with a blank code can still carry "△".
                    HJERRW(49, OUTCNT) = IIf((objDR("tb1_J0071") + 0) <> 0 And (objDR("tb1_J0072") + 0) <> 0, "EJ73344", "")
                    HJERRW(129, OUTCNT) = Val(objDR("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(objDR("tb1_J0072") + 0).ToString("#,0")
                    ' The comparison is strict: equal values, such as 50 and 50, give "△".
                    HJERRW(289, OUTCNT) = IIf((objDR("tb1_J0071") + 0) > (objDR("tb1_J0072") + 0), "○", "△")

                    HJERRW(50, OUTCNT) = IIf((objDR("tb1_J0081") + 0) <> 0 And (objDR("tb1_J0082") + 0) <> 0, "EJ73345", "")
                    HJERRW(130, OUTCNT) = Val(objDR("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(objDR("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = IIf((objDR("tb1_J0081") + 0) > (objDR("tb1_J0082") + 0), "○", "△")

                    HJERRW(51, OUTCNT) = IIf((objDR("tb1_J0091") + 0) <> 0 And (objDR("tb1_J0092") + 0) <> 0, "EJ73346", "")
                    HJERRW(131, OUTCNT) = Val(objDR("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(objDR("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = IIf((objDR("tb1_J0091") + 0) > (objDR("tb1_J0092") + 0), "○", "△")

                    HJERRW(52, OUTCNT) = IIf((objDR("tb1_J0101") + 0) <> 0 And (objDR("tb1_J0102") + 0) <> 0, "EJ73347", "")
                    HJERRW(132, OUTCNT) = Val(objDR("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(objDR("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = IIf((objDR("tb1_J0101") + 0) > (objDR("tb1_J0102") + 0), "○", "△")

                    HJERRW(53, OUTCNT) = IIf((objDR("tb1_J0111") + 0) <> 0 And (objDR("tb1_J0112") + 0) <> 0, "EJ73348", "")
                    HJERRW(133, OUTCNT) = Val(objDR("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(objDR("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = IIf((objDR("tb1_J0111") + 0) > (objDR("tb1_J0112") + 0), "○", "△")


                    ' Checks EJ73349 and EJ73350 test that a total column equals the sum of four
                    ' other columns. For example, J0191 = 100 with parts 40, 30, 20 and 10 gives
                    ' "○".
                    HJERRW(54, OUTCNT) = "EJ73349"
                    HJERRW(134, OUTCNT) = Val(objDR("tb1_J0191") + 0).ToString("#,0")
                    ' The expected side is the sum of J0061, J0121, the summary table's own J0151
                    ' and J0181, not the joined J0151 used in EJ73301.
                    HJERRW(214, OUTCNT) = Val(objDR("tb1_J0061") + objDR("tb1_J0121") + objDR("tb1_J0151") + objDR("tb1_J0181") + 0).ToString("#,0")
                    HJERRW(294, OUTCNT) = IIf((objDR("tb1_J0191") + 0) = (objDR("tb1_J0061") + objDR("tb1_J0121") + objDR("tb1_J0151") + objDR("tb1_J0181") + 0), "○", "×")

                    HJERRW(55, OUTCNT) = "EJ73350"
                    HJERRW(135, OUTCNT) = Val( _
                        objDR("tb1_J0192") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(objDR("tb1_J0062") + objDR("tb1_J0122") + objDR("tb1_J0152") + objDR("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = IIf((objDR("tb1_J0192") + 0) = (objDR("tb1_J0062") + objDR("tb1_J0122") + objDR("tb1_J0152") + objDR("tb1_J0182") + 0), "○", "×")

                    ' Checks EJ73351 to EJ73354 repeat the non-negative test for the J013x to
                    ' J017x group, marking "△" below zero.
                    HJERRW(56, OUTCNT) = "EJ73351"
                    HJERRW(136, OUTCNT) = Val(objDR("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(296, OUTCNT) = IIf((objDR("tb1_J0133") + 0) >= 0, "○", "△")
                    HJERRW(57, OUTCNT) = "EJ73352"
                    HJERRW(137, OUTCNT) = Val(objDR("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = IIf((objDR("tb1_J0143") + 0) >= 0, "○", "△")

                    HJERRW(58, OUTCNT) = "EJ73353"
                    HJERRW(138, OUTCNT) = Val(objDR("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = IIf((objDR("tb1_J0163") + 0) >= 0, "○", "△")
                    HJERRW(59, OUTCNT) = "EJ73354"
                    HJERRW(139, OUTCNT) = Val(objDR("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = IIf((objDR("tb1_J0173") + 0) >= 0, "○", "△")

                    ' Checks EJ73355 to EJ73358 repeat the "at least its partner" test: J0131
                    ' against J0137, J0141 against J0147, J0161 against J0167, and J0171 against
                    ' J0177.
                    HJERRW(60, OUTCNT) = "EJ73355"
                    HJERRW(140, OUTCNT) = Val(objDR("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(objDR("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = IIf((objDR("tb1_J0131") + 0) >= (objDR("tb1_J0137") + 0), "○", "△")
                    HJERRW(61, OUTCNT) = "EJ73356"
                    HJERRW(141, OUTCNT) = Val(objDR("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(objDR("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = IIf((objDR("tb1_J0141") + 0) >= (objDR("tb1_J0147") + 0), "○", "△")

                    HJERRW(62, OUTCNT) = "EJ73357"
                    HJERRW(142, OUTCNT) = Val(objDR("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(objDR("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = IIf((objDR("tb1_J0161") + 0) >= (objDR("tb1_J0167") + 0), "○", "△")
                    HJERRW(63, OUTCNT) = "EJ73358"
                    HJERRW(143, OUTCNT) = Val(objDR("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(objDR("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = IIf((objDR("tb1_J0171") + 0) >= (objDR("tb1_J0177") + 0), "○", "△")

                    ' Slot groups 64 to 71 are not written by this routine. The ratio checks
                    ' resume at 72, and each code is written only when its denominator column is
                    ' nonzero.
                    HJERRW(72, OUTCNT) = IIf(objDR("tb1_J0011") <> 0, "EJ73367", "")
                    HJERRW(152, OUTCNT) = Val(dblJ0011 + 0).ToString("#,0.00")
                    ' The range text is only for display; the actual test on the next line is 0.6
                    ' or more and below 0.8.
                    HJERRW(232, OUTCNT) = "0.60 ～ 0.79"
                    ' A ratio of 0.79 passes and 0.80 gives "△". A zero denominator forces the
                    ' ratio to 0, which is always "△" even though the code slot is then blank.
                    HJERRW(312, OUTCNT) = IIf(dblJ0011 >= 0.6 And dblJ0011 < 0.8, "○", "△")

                    HJERRW(73, OUTCNT) = IIf(objDR("tb1_J0021") <> 0, "EJ73368", "")
                    HJERRW(153, OUTCNT) = Val(dblJ0012 + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(313, OUTCNT) = IIf(dblJ0012 >= 0.6 And dblJ0012 < 0.8, "○", "△")

                    HJERRW(74, OUTCNT) = IIf(objDR("tb1_J0031") <> 0, "EJ73369", "")
                    HJERRW(154, OUTCNT) = Val(dblJ0013 + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(314, OUTCNT) = IIf(dblJ0013 >= 0.6 And dblJ0013 < 0.8, "○", "△")

                    HJERRW(75, OUTCNT) = IIf(objDR("tb1_J0041") <> 0, "EJ73370", "")
                    HJERRW(155, OUTCNT) = Val(dblJ0014 + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(315, OUTCNT) = IIf(dblJ0014 >= 0.6 And dblJ0014 < 0.8, "○", "△")

                    HJERRW(76, OUTCNT) = IIf(objDR("tb1_J0051") <> 0, "EJ73371", "")
                    HJERRW(156, OUTCNT) = Val(dblJ0015 + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(316, OUTCNT) = IIf(dblJ0015 >= 0.6 And dblJ0015 < 0.8, "○", "△")

                    ' Slot groups 77 to 81 are cleared to blanks so each row carries empty strings
                    ' there rather than unset entries.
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

                    ' The last four band checks use the ratios computed from the J013x, J014x,
                    ' J016x and J017x pairs. They fill slot groups 82 to 85, which are the final
                    ' columns written for the row.
                    HJERRW(82, OUTCNT) = IIf(objDR("tb1_J0131") <> 0, "EJ73377", "")
                    HJERRW(162, OUTCNT) = Val(dblJ0016 + 0).ToString("#,0.00")
                    HJERRW(242, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(322, OUTCNT) = IIf(dblJ0016 >= 0.6 And dblJ0016 < 0.8, "○", "△")

                    HJERRW(83, OUTCNT) = IIf(objDR("tb1_J0141") <> 0, "EJ73378", "")
                    HJERRW(163, OUTCNT) = Val(dblJ0017 + 0).ToString("#,0.00")
                    HJERRW(243, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(323, OUTCNT) = IIf(dblJ0017 >= 0.6 And dblJ0017 < 0.8, "○", "△")

                    HJERRW(84, OUTCNT) = IIf(objDR("tb1_J0161") <> 0, "EJ73379", "")
                    HJERRW(164, OUTCNT) = Val(dblJ0021 + 0).ToString("#,0.00")
                    HJERRW(244, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(324, OUTCNT) = IIf(dblJ0021 >= 0.6 And dblJ0021 < 0.8, "○", "△")

                    HJERRW(85, OUTCNT) = IIf(objDR("tb1_J0171") <> 0, "EJ73380", "")
                    HJERRW(165, OUTCNT) = Val(dblJ0022 + 0).ToString("#,0.00")
                    HJERRW(245, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(325, OUTCNT) = IIf(dblJ0022 >= 0.6 And dblJ0022 < 0.8, "○", "△")


                Loop

            End If

            ' Setting the variable to Nothing after disposing keeps the Finally block from
            ' disposing the same reader a second time on the normal path.
            objDR.Dispose()
            objDR = Nothing


        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the routine name so callers can tell which check failed.
            Throw New Exception("J07033CHK " & ex.Message, ex)
        Finally

            ' On the error path, the reader is still referenced here and is disposed; on the
            ' normal path it is already Nothing.
            If Not (objDR Is Nothing) Then
                objDR.Dispose()
            End If

        End Try

        ' Reached only when the query and all rows were processed without an exception. Rows
        ' written to HJERRW before a failure stay in the array, because the rethrow does not roll
        ' them back.
        J07033CHK = True

    End Function

End Class
