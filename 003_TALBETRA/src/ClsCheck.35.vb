' Cross-checks one year's figures in JISY083 against the matching JISY08F12B row and against rules
' among its own columns, and appends one result column per fetched record to the shared
' two-dimensional array HJERRW. J07016CHK builds a single SELECT filtered by gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and its g選択 argument, runs it through dbj.ExecuteSql2, and reads
' the result once, front to back. For each record it raises the shared counter OUTCNT, grows
' HJERRW by one column, and fills a fixed slot layout: header values first, then for each check a
' code, the value under test, the value it is compared with, and a verdict mark. The four parts of
' a check sit 80 slots apart, so a check whose code is in slot k has its values in k+80 and k+160
' and its mark in k+240. Columns written before the call are kept, so results pile up across calls
' that share OUTCNT.
Option Strict Off
Imports Microsoft.VisualBasic

Imports System
Imports System.Data.Odbc


Partial Public Class ClsCheck

    ''' <summary>
    ''' Runs every EJ716xx check for the selected records. g選択 chooses the scope: 0 limits it to the
    ''' single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every HCD whose SEL flag in 保険者マスタ is 1. The
    ''' function returns only by reaching the final assignment, so a normal return yields True. Any
    ''' failure surfaces as an exception rather than as False.
    ''' </summary>
    Public Function J07016CHK(g選択 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened, even
        ' when ExecuteSql2 itself throws.
        Dim R_Rs As OdbcDataReader = Nothing
        Dim SqlSTR As String = ""

        ' The SELECT gives every column a tb1_ or tb2_ alias, and all later reads go through these
        ' aliases. A renamed alias here must be matched in each R_Rs.Item call, or that read fails
        ' at run time.
        SqlSTR = "SELECT "
        ' The four key columns feed the header slots 0 to 3 of each result column. Of these, only
        ' TUKI is checked for DBNull.
        SqlSTR = SqlSTR & " tb1.NENDO As tb1_NENDO"
        SqlSTR = SqlSTR & ", tb1.TUKI As tb1_TUKI"
        SqlSTR = SqlSTR & ", tb1.TCD As tb1_TCD"
        SqlSTR = SqlSTR & ", tb1.HCD As tb1_HCD"

        ' J0001 is compared with tb2.J0151 in EJ71601 and is the only value shown with eight
        ' decimal places.
        SqlSTR = SqlSTR & ", tb1.J0001 As tb1_J0001"

        ' Column groups ending in 1, 2, 3 and 7 feed the ratio checks (x2 divided by x1), the
        ' non-negative checks (x3) and the x1 ≥ x7 checks further down.
        SqlSTR = SqlSTR & ", tb1.J0011 As tb1_J0011"
        SqlSTR = SqlSTR & ", tb1.J0012 As tb1_J0012"
        SqlSTR = SqlSTR & ", tb1.J0013 As tb1_J0013"
        SqlSTR = SqlSTR & ", tb1.J0017 As tb1_J0017"
        SqlSTR = SqlSTR & ", tb1.J0021 As tb1_J0021"
        SqlSTR = SqlSTR & ", tb1.J0022 As tb1_J0022"
        SqlSTR = SqlSTR & ", tb1.J0023 As tb1_J0023"
        SqlSTR = SqlSTR & ", tb1.J0024 As tb1_J0024"
        SqlSTR = SqlSTR & ", tb1.J0025 As tb1_J0025"
        SqlSTR = SqlSTR & ", tb1.J0026 As tb1_J0026"
        SqlSTR = SqlSTR & ", tb1.J0027 As tb1_J0027"
        SqlSTR = SqlSTR & ", tb1.J0028 As tb1_J0028"
        SqlSTR = SqlSTR & ", tb1.J0029 As tb1_J0029"
        SqlSTR = SqlSTR & ", tb1.J0031 As tb1_J0031"
        SqlSTR = SqlSTR & ", tb1.J0032 As tb1_J0032"
        SqlSTR = SqlSTR & ", tb1.J0033 As tb1_J0033"
        SqlSTR = SqlSTR & ", tb1.J0037 As tb1_J0037"
        SqlSTR = SqlSTR & ", tb1.J0041 As tb1_J0041"
        SqlSTR = SqlSTR & ", tb1.J0042 As tb1_J0042"
        SqlSTR = SqlSTR & ", tb1.J0043 As tb1_J0043"
        SqlSTR = SqlSTR & ", tb1.J0044 As tb1_J0044"
        SqlSTR = SqlSTR & ", tb1.J0045 As tb1_J0045"
        SqlSTR = SqlSTR & ", tb1.J0046 As tb1_J0046"
        SqlSTR = SqlSTR & ", tb1.J0047 As tb1_J0047"
        SqlSTR = SqlSTR & ", tb1.J0048 As tb1_J0048"
        SqlSTR = SqlSTR & ", tb1.J0049 As tb1_J0049"
        SqlSTR = SqlSTR & ", tb1.J0051 As tb1_J0051"
        SqlSTR = SqlSTR & ", tb1.J0052 As tb1_J0052"
        SqlSTR = SqlSTR & ", tb1.J0053 As tb1_J0053"
        SqlSTR = SqlSTR & ", tb1.J0057 As tb1_J0057"
        SqlSTR = SqlSTR & ", tb1.J0061 As tb1_J0061"
        SqlSTR = SqlSTR & ", tb1.J0062 As tb1_J0062"

        ' J0071/J0072 and, below, J0091/J0092 are read only by the strict-greater checks EJ71644
        ' and EJ71646.
        SqlSTR = SqlSTR & ", tb1.J0071 As tb1_J0071"
        SqlSTR = SqlSTR & ", tb1.J0072 As tb1_J0072"

        ' J0081 to J0089 are compared with the tb2.J35xx columns in EJ71630 to EJ71636. J0081 and
        ' J0082 are also reused in EJ71645.
        SqlSTR = SqlSTR & ", tb1.J0081 As tb1_J0081"
        SqlSTR = SqlSTR & ", tb1.J0082 As tb1_J0082"
        SqlSTR = SqlSTR & ", tb1.J0083 As tb1_J0083"
        SqlSTR = SqlSTR & ", tb1.J0085 As tb1_J0085"
        SqlSTR = SqlSTR & ", tb1.J0086 As tb1_J0086"
        SqlSTR = SqlSTR & ", tb1.J0088 As tb1_J0088"
        SqlSTR = SqlSTR & ", tb1.J0089 As tb1_J0089"

        SqlSTR = SqlSTR & ", tb1.J0091 As tb1_J0091"
        SqlSTR = SqlSTR & ", tb1.J0092 As tb1_J0092"

        ' J0101 to J0109 are compared with the tb2.J45xx columns in EJ71637 to EJ71643. J0101 and
        ' J0102 are also reused in EJ71647.
        SqlSTR = SqlSTR & ", tb1.J0101 As tb1_J0101"
        SqlSTR = SqlSTR & ", tb1.J0102 As tb1_J0102"
        SqlSTR = SqlSTR & ", tb1.J0103 As tb1_J0103"
        SqlSTR = SqlSTR & ", tb1.J0105 As tb1_J0105"
        SqlSTR = SqlSTR & ", tb1.J0106 As tb1_J0106"
        SqlSTR = SqlSTR & ", tb1.J0108 As tb1_J0108"
        SqlSTR = SqlSTR & ", tb1.J0109 As tb1_J0109"

        SqlSTR = SqlSTR & ", tb1.J0111 As tb1_J0111"
        SqlSTR = SqlSTR & ", tb1.J0112 As tb1_J0112"

        SqlSTR = SqlSTR & ", tb1.J0121 As tb1_J0121"
        SqlSTR = SqlSTR & ", tb1.J0122 As tb1_J0122"

        SqlSTR = SqlSTR & ", tb1.J0131 As tb1_J0131"
        SqlSTR = SqlSTR & ", tb1.J0132 As tb1_J0132"
        SqlSTR = SqlSTR & ", tb1.J0133 As tb1_J0133"
        SqlSTR = SqlSTR & ", tb1.J0137 As tb1_J0137"
        SqlSTR = SqlSTR & ", tb1.J0141 As tb1_J0141"
        SqlSTR = SqlSTR & ", tb1.J0142 As tb1_J0142"
        SqlSTR = SqlSTR & ", tb1.J0143 As tb1_J0143"
        SqlSTR = SqlSTR & ", tb1.J0147 As tb1_J0147"
        SqlSTR = SqlSTR & ", tb1.J0151 As tb1_J0151"
        SqlSTR = SqlSTR & ", tb1.J0152 As tb1_J0152"
        SqlSTR = SqlSTR & ", tb1.J0161 As tb1_J0161"
        SqlSTR = SqlSTR & ", tb1.J0162 As tb1_J0162"
        SqlSTR = SqlSTR & ", tb1.J0163 As tb1_J0163"
        SqlSTR = SqlSTR & ", tb1.J0167 As tb1_J0167"
        SqlSTR = SqlSTR & ", tb1.J0171 As tb1_J0171"
        SqlSTR = SqlSTR & ", tb1.J0172 As tb1_J0172"
        SqlSTR = SqlSTR & ", tb1.J0173 As tb1_J0173"
        SqlSTR = SqlSTR & ", tb1.J0177 As tb1_J0177"


        ' J0181/J0182 and J0191/J0192 feed the sum checks EJ71649 and EJ71650, where J0191 must
        ' equal J0061+J0121+J0151+J0181.
        SqlSTR = SqlSTR & ", tb1.J0181 As tb1_J0181"
        SqlSTR = SqlSTR & ", tb1.J0182 As tb1_J0182"

        SqlSTR = SqlSTR & ", tb1.J0191 As tb1_J0191"
        SqlSTR = SqlSTR & ", tb1.J0192 As tb1_J0192"

        ' The tb2 columns are listed in the same order in which they are copied into CHKETB(0) to
        ' CHKETB(32). Adding or removing one here shifts every later CHKETB index.
        SqlSTR = SqlSTR & ", tb2.J0151 As tb2_J0151"
        SqlSTR = SqlSTR & ", tb2.J1501 As tb2_J1501"
        SqlSTR = SqlSTR & ", tb2.J1502 As tb2_J1502"
        SqlSTR = SqlSTR & ", tb2.J1503 As tb2_J1503"
        SqlSTR = SqlSTR & ", tb2.J1311 As tb2_J1311"
        SqlSTR = SqlSTR & ", tb2.J1504 As tb2_J1504"
        SqlSTR = SqlSTR & ", tb2.J1505 As tb2_J1505"
        SqlSTR = SqlSTR & ", tb2.J1506 As tb2_J1506"
        SqlSTR = SqlSTR & ", tb2.J1508 As tb2_J1508"
        SqlSTR = SqlSTR & ", tb2.J1509 As tb2_J1509"

        SqlSTR = SqlSTR & ", tb2.J2501 As tb2_J2501"
        SqlSTR = SqlSTR & ", tb2.J2502 As tb2_J2502"
        SqlSTR = SqlSTR & ", tb2.J2503 As tb2_J2503"
        SqlSTR = SqlSTR & ", tb2.J2311 As tb2_J2311"
        SqlSTR = SqlSTR & ", tb2.J2504 As tb2_J2504"
        SqlSTR = SqlSTR & ", tb2.J2505 As tb2_J2505"
        SqlSTR = SqlSTR & ", tb2.J2506 As tb2_J2506"
        SqlSTR = SqlSTR & ", tb2.J2508 As tb2_J2508"
        SqlSTR = SqlSTR & ", tb2.J2509 As tb2_J2509"

        SqlSTR = SqlSTR & ", tb2.J3501 As tb2_J3501"
        SqlSTR = SqlSTR & ", tb2.J3502 As tb2_J3502"
        SqlSTR = SqlSTR & ", tb2.J3503 As tb2_J3503"
        SqlSTR = SqlSTR & ", tb2.J3504 As tb2_J3504"
        SqlSTR = SqlSTR & ", tb2.J3505 As tb2_J3505"
        SqlSTR = SqlSTR & ", tb2.J3508 As tb2_J3508"
        SqlSTR = SqlSTR & ", tb2.J3509 As tb2_J3509"


        SqlSTR = SqlSTR & ", tb2.J4501 As tb2_J4501"
        SqlSTR = SqlSTR & ", tb2.J4502 As tb2_J4502"
        SqlSTR = SqlSTR & ", tb2.J4503 As tb2_J4503"
        SqlSTR = SqlSTR & ", tb2.J4504 As tb2_J4504"
        SqlSTR = SqlSTR & ", tb2.J4505 As tb2_J4505"
        SqlSTR = SqlSTR & ", tb2.J4508 As tb2_J4508"
        SqlSTR = SqlSTR & ", tb2.J4509 As tb2_J4509"

        ' The LEFT JOIN keeps a JISY083 row even when no JISY08F12B row matches. In that case
        ' every tb2_ column comes back as DBNull, and the value compared against becomes 0.
        SqlSTR = SqlSTR & " FROM JISY083 As tb1 "
        SqlSTR = SqlSTR & " LEFT JOIN JISY08F12B As tb2"
        ' Rows are matched on year, TCD and HCD only, so a tb1 row for any TUKI joins to the same
        ' tb2 row.
        SqlSTR = SqlSTR & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' SQL binds AND tighter than OR, so the filter means (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and g選択 = 0) or
        ' (SEL = 1 for this TCD/HCD and g選択 = 1). g選択 is pasted in as a number, so with 1 the
        ' first branch becomes 1=0, and a value other than 0 or 1 matches no rows. Only the year
        ' value has its quotes doubled. The literal 001 is the number 1, giving an HCD range of 1
        ' to 299.
        SqlSTR = SqlSTR & " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "
        Dim tROW As Integer
        ' Set before the Try, but it is overwritten with True on success. An exception leaves the
        ' function before any value is returned.
        J07016CHK = False
        Try

            '実施
            R_Rs = dbj.ExecuteSql2(SqlSTR)
            ' When the query matches nothing, no column is added to HJERRW and OUTCNT stays
            ' unchanged. The method still returns True.
            If R_Rs.HasRows Then
                ' Read returns False after the last row, so each matched record is handled exactly
                ' once.
                Do Until R_Rs.Read = False

                    ' Assigning to Date converts the year value. A value that cannot convert
                    ' throws and is rewrapped by the Catch below.
                    Dim tNendo As Date = R_Rs.Item("tb1_NENDO")

                    ' Holds the tb2 comparison values as strings, defaulting to "0". Indices 0 to
                    ' 32 are filled below, and index 33 keeps its default.
                    Dim CHKETB(33) As String
                    For tROW = 0 To 33
                        CHKETB(tROW) = "0"
                    Next tROW
                    ' This repeats the outer HasRows test, so it holds for every row reached here.
                    If R_Rs.HasRows = True Then
                        ' A DBNull, such as a tb1 row with no tb2 match, leaves the entry at "0".
                        ' The check then compares the tb1 value with 0.
                        If IsDBNull(R_Rs.Item("tb2_J0151")) = False Then CHKETB(0) = R_Rs.Item("tb2_J0151")

                        ' Entries 1 to 9 carry the J15xx/J1311 group in the order that checks
                        ' EJ71602 to EJ71610 use them.
                        If IsDBNull(R_Rs.Item("tb2_J1501")) = False Then CHKETB(1) = R_Rs.Item("tb2_J1501")
                        If IsDBNull(R_Rs.Item("tb2_J1502")) = False Then CHKETB(2) = R_Rs.Item("tb2_J1502")
                        If IsDBNull(R_Rs.Item("tb2_J1503")) = False Then CHKETB(3) = R_Rs.Item("tb2_J1503")
                        If IsDBNull(R_Rs.Item("tb2_J1311")) = False Then CHKETB(4) = R_Rs.Item("tb2_J1311")
                        If IsDBNull(R_Rs.Item("tb2_J1504")) = False Then CHKETB(5) = R_Rs.Item("tb2_J1504")
                        If IsDBNull(R_Rs.Item("tb2_J1505")) = False Then CHKETB(6) = R_Rs.Item("tb2_J1505")
                        If IsDBNull(R_Rs.Item("tb2_J1506")) = False Then CHKETB(7) = R_Rs.Item("tb2_J1506")
                        If IsDBNull(R_Rs.Item("tb2_J1508")) = False Then CHKETB(8) = R_Rs.Item("tb2_J1508")
                        If IsDBNull(R_Rs.Item("tb2_J1509")) = False Then CHKETB(9) = R_Rs.Item("tb2_J1509")

                        If IsDBNull(R_Rs.Item("tb2_J2501")) = False Then CHKETB(10) = R_Rs.Item("tb2_J2501")
                        If IsDBNull(R_Rs.Item("tb2_J2502")) = False Then CHKETB(11) = R_Rs.Item("tb2_J2502")
                        If IsDBNull(R_Rs.Item("tb2_J2503")) = False Then CHKETB(12) = R_Rs.Item("tb2_J2503")
                        If IsDBNull(R_Rs.Item("tb2_J2311")) = False Then CHKETB(13) = R_Rs.Item("tb2_J2311")
                        If IsDBNull(R_Rs.Item("tb2_J2504")) = False Then CHKETB(14) = R_Rs.Item("tb2_J2504")
                        If IsDBNull(R_Rs.Item("tb2_J2505")) = False Then CHKETB(15) = R_Rs.Item("tb2_J2505")
                        If IsDBNull(R_Rs.Item("tb2_J2506")) = False Then CHKETB(16) = R_Rs.Item("tb2_J2506")
                        If IsDBNull(R_Rs.Item("tb2_J2508")) = False Then CHKETB(17) = R_Rs.Item("tb2_J2508")
                        If IsDBNull(R_Rs.Item("tb2_J2509")) = False Then CHKETB(18) = R_Rs.Item("tb2_J2509")

                        If IsDBNull(R_Rs.Item("tb2_J3501")) = False Then CHKETB(19) = R_Rs.Item("tb2_J3501")
                        If IsDBNull(R_Rs.Item("tb2_J3502")) = False Then CHKETB(20) = R_Rs.Item("tb2_J3502")
                        If IsDBNull(R_Rs.Item("tb2_J3503")) = False Then CHKETB(21) = R_Rs.Item("tb2_J3503")
                        If IsDBNull(R_Rs.Item("tb2_J3504")) = False Then CHKETB(22) = R_Rs.Item("tb2_J3504")
                        If IsDBNull(R_Rs.Item("tb2_J3505")) = False Then CHKETB(23) = R_Rs.Item("tb2_J3505")
                        If IsDBNull(R_Rs.Item("tb2_J3508")) = False Then CHKETB(24) = R_Rs.Item("tb2_J3508")
                        If IsDBNull(R_Rs.Item("tb2_J3509")) = False Then CHKETB(25) = R_Rs.Item("tb2_J3509")

                        If IsDBNull(R_Rs.Item("tb2_J4501")) = False Then CHKETB(26) = R_Rs.Item("tb2_J4501")
                        If IsDBNull(R_Rs.Item("tb2_J4502")) = False Then CHKETB(27) = R_Rs.Item("tb2_J4502")
                        If IsDBNull(R_Rs.Item("tb2_J4503")) = False Then CHKETB(28) = R_Rs.Item("tb2_J4503")
                        If IsDBNull(R_Rs.Item("tb2_J4504")) = False Then CHKETB(29) = R_Rs.Item("tb2_J4504")
                        If IsDBNull(R_Rs.Item("tb2_J4505")) = False Then CHKETB(30) = R_Rs.Item("tb2_J4505")
                        If IsDBNull(R_Rs.Item("tb2_J4508")) = False Then CHKETB(31) = R_Rs.Item("tb2_J4508")
                        If IsDBNull(R_Rs.Item("tb2_J4509")) = False Then CHKETB(32) = R_Rs.Item("tb2_J4509")
                    End If

                    ' Each ratio divides the x2 column by the x1 column and rounds to two places,
                    ' with ties going to the even digit. A zero divisor gives 0 instead of a
                    ' division error. For example, J0012=215 and J0011=300 give 0.7166…, which
                    ' becomes 0.72; 1/8 = 0.125 becomes 0.12.
                    Dim J0011Ritsu As Decimal = If(R_Rs.Item("tb1_J0011") <> 0, Math.Round(CType(R_Rs.Item("tb1_J0012") / R_Rs.Item("tb1_J0011"), Decimal), 2, MidpointRounding.ToEven), 0)
                    Dim J0021Ritsu As Decimal = If(R_Rs.Item("tb1_J0021") <> 0, Math.Round(CType(R_Rs.Item("tb1_J0022") / R_Rs.Item("tb1_J0021"), Decimal), 2, MidpointRounding.ToEven), 0)
                    Dim J0031Ritsu As Decimal = If(R_Rs.Item("tb1_J0031") <> 0, Math.Round(CType(R_Rs.Item("tb1_J0032") / R_Rs.Item("tb1_J0031"), Decimal), 2, MidpointRounding.ToEven), 0)
                    Dim J0041Ritsu As Decimal = If(R_Rs.Item("tb1_J0041") <> 0, Math.Round(CType(R_Rs.Item("tb1_J0042") / R_Rs.Item("tb1_J0041"), Decimal), 2, MidpointRounding.ToEven), 0)
                    Dim J0051Ritsu As Decimal = If(R_Rs.Item("tb1_J0051") <> 0, Math.Round(CType(R_Rs.Item("tb1_J0052") / R_Rs.Item("tb1_J0051"), Decimal), 2, MidpointRounding.ToEven), 0)

                    ' Ratios are built only for the 13, 14, 16 and 17 groups. Their results appear
                    ' in slots 82 to 85 further down.
                    Dim J0131Ritsu As Decimal = If(R_Rs.Item("tb1_J0131") <> 0, Math.Round(CType(R_Rs.Item("tb1_J0132") / R_Rs.Item("tb1_J0131"), Decimal), 2, MidpointRounding.ToEven), 0)

                    Dim J0141Ritsu As Decimal = If(R_Rs.Item("tb1_J0141") <> 0, Math.Round(CType(R_Rs.Item("tb1_J0142") / R_Rs.Item("tb1_J0141"), Decimal), 2, MidpointRounding.ToEven), 0)

                    Dim J0161Ritsu As Decimal = If(R_Rs.Item("tb1_J0161") <> 0, Math.Round(CType(R_Rs.Item("tb1_J0162") / R_Rs.Item("tb1_J0161"), Decimal), 2, MidpointRounding.ToEven), 0)

                    Dim J0171Ritsu As Decimal = If(R_Rs.Item("tb1_J0171") <> 0, Math.Round(CType(R_Rs.Item("tb1_J0172") / R_Rs.Item("tb1_J0171"), Decimal), 2, MidpointRounding.ToEven), 0)

                    ' Val reads the leading numeric part of the string, and text with no number in
                    ' front becomes 0. The resulting Decimal is what the equality checks compare
                    ' against.
                    Dim tb2J0151 As Decimal = Val(CHKETB(0))
                    Dim tb2J1501 As Decimal = Val(CHKETB(1))
                    Dim tb2J1502 As Decimal = Val(CHKETB(2))
                    Dim tb2J1503 As Decimal = Val(CHKETB(3))
                    Dim tb2J1311 As Decimal = Val(CHKETB(4))
                    Dim tb2J1504 As Decimal = Val(CHKETB(5))
                    Dim tb2J1505 As Decimal = Val(CHKETB(6))
                    Dim tb2J1506 As Decimal = Val(CHKETB(7))
                    Dim tb2J1508 As Decimal = Val(CHKETB(8))
                    Dim tb2J1509 As Decimal = Val(CHKETB(9))

                    Dim tb2J2501 As Decimal = Val(CHKETB(10))
                    Dim tb2J2502 As Decimal = Val(CHKETB(11))
                    Dim tb2J2503 As Decimal = Val(CHKETB(12))
                    Dim tb2J2311 As Decimal = Val(CHKETB(13))
                    Dim tb2J2504 As Decimal = Val(CHKETB(14))
                    Dim tb2J2505 As Decimal = Val(CHKETB(15))
                    Dim tb2J2506 As Decimal = Val(CHKETB(16))
                    Dim tb2J2508 As Decimal = Val(CHKETB(17))
                    Dim tb2J2509 As Decimal = Val(CHKETB(18))

                    Dim tb2J3501 As Decimal = Val(CHKETB(19))
                    Dim tb2J3502 As Decimal = Val(CHKETB(20))
                    Dim tb2J3503 As Decimal = Val(CHKETB(21))
                    Dim tb2J3504 As Decimal = Val(CHKETB(22))
                    Dim tb2J3505 As Decimal = Val(CHKETB(23))
                    Dim tb2J3508 As Decimal = Val(CHKETB(24))
                    Dim tb2J3509 As Decimal = Val(CHKETB(25))

                    Dim tb2J4501 As Decimal = Val(CHKETB(26))
                    Dim tb2J4502 As Decimal = Val(CHKETB(27))
                    Dim tb2J4503 As Decimal = Val(CHKETB(28))
                    Dim tb2J4504 As Decimal = Val(CHKETB(29))
                    Dim tb2J4505 As Decimal = Val(CHKETB(30))
                    Dim tb2J4508 As Decimal = Val(CHKETB(31))
                    Dim tb2J4509 As Decimal = Val(CHKETB(32))

                    ' The counter is raised before use, so this record occupies column OUTCNT
                    ' after the increment. For example, an OUTCNT of 4 on entry puts this record
                    ' in column 5.
                    OUTCNT = OUTCNT + 1

                    ' Preserve keeps the columns already filled. Only the last dimension may
                    ' change under Preserve, so any earlier ReDim of HJERRW must also have used
                    ' 400 as its first bound, or this line throws.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Slots 0 to 5 form the row header: year, TUKI (blank when DBNull), TCD, HCD,
                    ' the fixed number 106 and the form label.
                    HJERRW(0, OUTCNT) = R_Rs.Item("tb1_NENDO")
                    If Not IsDBNull(R_Rs.Item("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = R_Rs.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If

                    HJERRW(2, OUTCNT) = R_Rs.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = R_Rs.Item("tb1_HCD")
                    HJERRW(4, OUTCNT) = 106
                    HJERRW(5, OUTCNT) = "様式第７－１（その６）"

                    ' Slots 6 onward hold the check codes. The value under test goes 80 slots
                    ' later, the value compared with goes 160 slots later, and the mark goes 240
                    ' slots later. EJ71601 therefore uses slots 6, 86, 166 and 246.
                    HJERRW(6, OUTCNT) = "EJ71601"
                    ' Adding "+ 0" makes the late-bound database value numeric before Val and
                    ' formatting. This check alone shows eight decimals, for example 1234.5 →
                    ' "1,234.50000000".
                    HJERRW(86, OUTCNT) = Val(R_Rs.Item("tb1_J0001") + 0).ToString("#,0.00000000")
                    HJERRW(166, OUTCNT) = Val(tb2J0151).ToString("#,0.00000000")
                    ' The mark is "○" when the tb1 value equals the tb2 value and "×" otherwise.
                    ' For example, J0001 = 1.5 with no tb2 row compares 1.5 with 0 and gives "×".
                    HJERRW(246, OUTCNT) = If(R_Rs.Item("tb1_J0001") + 0 = tb2J0151, "○", "×")

                    ' EJ71602 to EJ71610 pair J0021–J0029 with J1501, J1502, J1503, J1311, J1504,
                    ' J1505, J1506, J1508 and J1509, in that order.
                    HJERRW(7, OUTCNT) = "EJ71602"
                    ' "#,0" shows whole numbers with group separators, so 1234567 → "1,234,567".
                    ' The comparison uses the unrounded values, so 10.4 and 10 both display "10"
                    ' yet are marked "×".
                    HJERRW(87, OUTCNT) = Val(R_Rs.Item("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(tb2J1501).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(R_Rs.Item("tb1_J0021") + 0 = tb2J1501, "○", "×")

                    HJERRW(8, OUTCNT) = "EJ71603"
                    HJERRW(88, OUTCNT) = Val(R_Rs.Item("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(tb2J1502).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(R_Rs.Item("tb1_J0022") + 0 = tb2J1502, "○", "×")

                    HJERRW(9, OUTCNT) = "EJ71604"
                    HJERRW(89, OUTCNT) = Val(R_Rs.Item("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(tb2J1503).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(R_Rs.Item("tb1_J0023") + 0 = tb2J1503, "○", "×")

                    HJERRW(10, OUTCNT) = "EJ71605"
                    HJERRW(90, OUTCNT) = Val(R_Rs.Item("tb1_J0024") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(tb2J1311).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(R_Rs.Item("tb1_J0024") + 0 = tb2J1311, "○", "×")

                    HJERRW(11, OUTCNT) = "EJ71606"
                    HJERRW(91, OUTCNT) = Val(R_Rs.Item("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(tb2J1504).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(R_Rs.Item("tb1_J0025") + 0 = tb2J1504, "○", "×")

                    HJERRW(12, OUTCNT) = "EJ71607"
                    HJERRW(92, OUTCNT) = Val(R_Rs.Item("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(tb2J1505).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(R_Rs.Item("tb1_J0026") + 0 = tb2J1505, "○", "×")

                    HJERRW(13, OUTCNT) = "EJ71608"
                    HJERRW(93, OUTCNT) = Val(R_Rs.Item("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(tb2J1506).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(R_Rs.Item("tb1_J0027") + 0 = tb2J1506, "○", "×")

                    HJERRW(14, OUTCNT) = "EJ71609"
                    HJERRW(94, OUTCNT) = Val(R_Rs.Item("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(tb2J1508).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(R_Rs.Item("tb1_J0028") + 0 = tb2J1508, "○", "×")

                    HJERRW(15, OUTCNT) = "EJ71610"
                    HJERRW(95, OUTCNT) = Val(R_Rs.Item("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(tb2J1509).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(R_Rs.Item("tb1_J0029") + 0 = tb2J1509, "○", "×")

                    ' EJ71611 to EJ71619 repeat the pattern for J0041–J0049 against the
                    ' J25xx/J2311 group.
                    HJERRW(16, OUTCNT) = "EJ71611"
                    HJERRW(96, OUTCNT) = Val(R_Rs.Item("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(tb2J2501).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(R_Rs.Item("tb1_J0041") + 0 = tb2J2501, "○", "×")

                    HJERRW(17, OUTCNT) = "EJ71612"
                    HJERRW(97, OUTCNT) = Val(R_Rs.Item("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(tb2J2502).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(R_Rs.Item("tb1_J0042") + 0 = tb2J2502, "○", "×")

                    HJERRW(18, OUTCNT) = "EJ71613"
                    HJERRW(98, OUTCNT) = Val(R_Rs.Item("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(tb2J2503).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(R_Rs.Item("tb1_J0043") + 0 = tb2J2503, "○", "×")

                    HJERRW(19, OUTCNT) = "EJ71614"
                    HJERRW(99, OUTCNT) = Val(R_Rs.Item("tb1_J0044") + 0).ToString("#,0")
                    HJERRW(179, OUTCNT) = Val(tb2J2311).ToString("#,0")
                    HJERRW(259, OUTCNT) = If(R_Rs.Item("tb1_J0044") + 0 = tb2J2311, "○", "×")

                    HJERRW(20, OUTCNT) = "EJ71615"
                    HJERRW(100, OUTCNT) = Val(R_Rs.Item("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(tb2J2504).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(R_Rs.Item("tb1_J0045") + 0 = tb2J2504, "○", "×")

                    HJERRW(21, OUTCNT) = "EJ71616"
                    HJERRW(101, OUTCNT) = Val(R_Rs.Item("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(tb2J2505).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(R_Rs.Item("tb1_J0046") + 0 = tb2J2505, "○", "×")

                    HJERRW(22, OUTCNT) = "EJ71617"
                    HJERRW(102, OUTCNT) = Val(R_Rs.Item("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(tb2J2506).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(R_Rs.Item("tb1_J0047") + 0 = tb2J2506, "○", "×")

                    HJERRW(23, OUTCNT) = "EJ71618"
                    HJERRW(103, OUTCNT) = Val(R_Rs.Item("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(tb2J2508).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(R_Rs.Item("tb1_J0048") + 0 = tb2J2508, "○", "×")

                    HJERRW(24, OUTCNT) = "EJ71619"
                    HJERRW(104, OUTCNT) = Val(R_Rs.Item("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(tb2J2509).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(R_Rs.Item("tb1_J0049") + 0 = tb2J2509, "○", "×")

                    ' EJ71620 to EJ71624 test that each x3 column (J0013 to J0053) is not
                    ' negative. The compared-with slot always shows 0.
                    HJERRW(25, OUTCNT) = "EJ71620"
                    HJERRW(105, OUTCNT) = Val(R_Rs.Item("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    ' These rule checks mark a failure with "△" instead of "×". For example, J0013
                    ' = -1 gives "△", while 0 gives "○".
                    HJERRW(265, OUTCNT) = If(R_Rs.Item("tb1_J0013") + 0 >= 0, "○", "△")

                    HJERRW(26, OUTCNT) = "EJ71621"
                    HJERRW(106, OUTCNT) = Val(R_Rs.Item("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(R_Rs.Item("tb1_J0023") + 0 >= 0, "○", "△")

                    HJERRW(27, OUTCNT) = "EJ71622"
                    HJERRW(107, OUTCNT) = Val(R_Rs.Item("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(R_Rs.Item("tb1_J0033") + 0 >= 0, "○", "△")

                    HJERRW(28, OUTCNT) = "EJ71623"
                    HJERRW(108, OUTCNT) = Val(R_Rs.Item("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(R_Rs.Item("tb1_J0043") + 0 >= 0, "○", "△")

                    HJERRW(29, OUTCNT) = "EJ71624"
                    HJERRW(109, OUTCNT) = Val(R_Rs.Item("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(R_Rs.Item("tb1_J0053") + 0 >= 0, "○", "△")

                    ' EJ71625 to EJ71629 require each x1 column to be at least its x7 column. For
                    ' example, J0011=50 and J0017=50 gives "○", while J0011=49 gives "△".
                    HJERRW(30, OUTCNT) = "EJ71625"
                    HJERRW(110, OUTCNT) = Val(R_Rs.Item("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(R_Rs.Item("tb1_J0017") + 0).ToString("#,0")
                    HJERRW(270, OUTCNT) = If(R_Rs.Item("tb1_J0011") + 0 >= R_Rs.Item("tb1_J0017") + 0, "○", "△")

                    HJERRW(31, OUTCNT) = "EJ71626"
                    HJERRW(111, OUTCNT) = Val(R_Rs.Item("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(R_Rs.Item("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(R_Rs.Item("tb1_J0021") + 0 >= R_Rs.Item("tb1_J0027") + 0, "○", "△")

                    HJERRW(32, OUTCNT) = "EJ71627"
                    HJERRW(112, OUTCNT) = Val(R_Rs.Item("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(R_Rs.Item("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(R_Rs.Item("tb1_J0031") + 0 >= R_Rs.Item("tb1_J0037") + 0, "○", "△")

                    HJERRW(33, OUTCNT) = "EJ71628"
                    HJERRW(113, OUTCNT) = Val(R_Rs.Item("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(R_Rs.Item("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(R_Rs.Item("tb1_J0041") + 0 >= R_Rs.Item("tb1_J0047") + 0, "○", "△")

                    HJERRW(34, OUTCNT) = "EJ71629"
                    HJERRW(114, OUTCNT) = Val(R_Rs.Item("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(R_Rs.Item("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(R_Rs.Item("tb1_J0051") + 0 >= R_Rs.Item("tb1_J0057") + 0, "○", "△")

                    ' EJ71630 to EJ71636 compare J0081–J0089 with the J35xx group, and EJ71637 to
                    ' EJ71643 compare J0101–J0109 with the J45xx group, both by exact equality.
                    HJERRW(35, OUTCNT) = "EJ71630"
                    HJERRW(115, OUTCNT) = Val(R_Rs.Item("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(tb2J3501).ToString("#,0")
                    HJERRW(275, OUTCNT) = If(R_Rs.Item("tb1_J0081") + 0 = tb2J3501, "○", "×")

                    HJERRW(36, OUTCNT) = "EJ71631"
                    HJERRW(116, OUTCNT) = Val(R_Rs.Item("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(tb2J3502).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(R_Rs.Item("tb1_J0082") + 0 = tb2J3502, "○", "×")

                    HJERRW(37, OUTCNT) = "EJ71632"
                    HJERRW(117, OUTCNT) = Val(R_Rs.Item("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(tb2J3503).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(R_Rs.Item("tb1_J0083") + 0 = tb2J3503, "○", "×")

                    HJERRW(38, OUTCNT) = "EJ71633"
                    HJERRW(118, OUTCNT) = Val(R_Rs.Item("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(tb2J3504).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(R_Rs.Item("tb1_J0085") + 0 = tb2J3504, "○", "×")

                    HJERRW(39, OUTCNT) = "EJ71634"
                    HJERRW(119, OUTCNT) = Val(R_Rs.Item("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(tb2J3505).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(R_Rs.Item("tb1_J0086") + 0 = tb2J3505, "○", "×")

                    HJERRW(40, OUTCNT) = "EJ71635"
                    HJERRW(120, OUTCNT) = Val(R_Rs.Item("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(tb2J3508).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(R_Rs.Item("tb1_J0088") + 0 = tb2J3508, "○", "×")

                    HJERRW(41, OUTCNT) = "EJ71636"
                    HJERRW(121, OUTCNT) = Val(R_Rs.Item("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(tb2J3509).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(R_Rs.Item("tb1_J0089") + 0 = tb2J3509, "○", "×")

                    HJERRW(42, OUTCNT) = "EJ71637"
                    HJERRW(122, OUTCNT) = Val(R_Rs.Item("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(tb2J4501).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(R_Rs.Item("tb1_J0101") + 0 = tb2J4501, "○", "×")

                    HJERRW(43, OUTCNT) = "EJ71638"
                    HJERRW(123, OUTCNT) = Val(R_Rs.Item("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(tb2J4502).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(R_Rs.Item("tb1_J0102") + 0 = tb2J4502, "○", "×")

                    HJERRW(44, OUTCNT) = "EJ71639"
                    HJERRW(124, OUTCNT) = Val(R_Rs.Item("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(tb2J4503).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(R_Rs.Item("tb1_J0103") + 0 = tb2J4503, "○", "×")

                    HJERRW(45, OUTCNT) = "EJ71640"
                    HJERRW(125, OUTCNT) = Val(R_Rs.Item("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(tb2J4504).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(R_Rs.Item("tb1_J0105") + 0 = tb2J4504, "○", "×")

                    HJERRW(46, OUTCNT) = "EJ71641"
                    HJERRW(126, OUTCNT) = Val(R_Rs.Item("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(tb2J4505).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(R_Rs.Item("tb1_J0106") + 0 = tb2J4505, "○", "×")

                    HJERRW(47, OUTCNT) = "EJ71642"
                    HJERRW(127, OUTCNT) = Val(R_Rs.Item("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(tb2J4508).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(R_Rs.Item("tb1_J0108") + 0 = tb2J4508, "○", "×")

                    HJERRW(48, OUTCNT) = "EJ71643"
                    HJERRW(128, OUTCNT) = Val(R_Rs.Item("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(tb2J4509).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(R_Rs.Item("tb1_J0109") + 0 = tb2J4509, "○", "×")

                    ' The code is written only when both values are non-zero ("And" evaluates both
                    ' sides). The values and the mark are filled regardless, so a record with a
                    ' zero gets a mark but a blank code. The test is strictly greater: 5 against 5
                    ' gives "△".
                    HJERRW(49, OUTCNT) = If(R_Rs.Item("tb1_J0071") + 0 <> 0 And R_Rs.Item("tb1_J0072") + 0 <> 0, "EJ71644", "")
                    HJERRW(129, OUTCNT) = Val(R_Rs.Item("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(R_Rs.Item("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(289, OUTCNT) = If(R_Rs.Item("tb1_J0071") + 0 > R_Rs.Item("tb1_J0072") + 0, "○", "△")

                    ' EJ71645 and EJ71647 reuse J0081/J0082 and J0101/J0102, which were already
                    ' compared with tb2 above, this time against each other.
                    HJERRW(50, OUTCNT) = If(R_Rs.Item("tb1_J0081") + 0 <> 0 And R_Rs.Item("tb1_J0082") + 0 <> 0, "EJ71645", "")
                    HJERRW(130, OUTCNT) = Val(R_Rs.Item("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(R_Rs.Item("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(R_Rs.Item("tb1_J0081") + 0 > R_Rs.Item("tb1_J0082") + 0, "○", "△")

                    HJERRW(51, OUTCNT) = If(R_Rs.Item("tb1_J0091") + 0 <> 0 And R_Rs.Item("tb1_J0092") + 0 <> 0, "EJ71646", "")
                    HJERRW(131, OUTCNT) = Val(R_Rs.Item("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(R_Rs.Item("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(R_Rs.Item("tb1_J0091") + 0 > R_Rs.Item("tb1_J0092") + 0, "○", "△")

                    HJERRW(52, OUTCNT) = If(R_Rs.Item("tb1_J0101") + 0 <> 0 And R_Rs.Item("tb1_J0102") + 0 <> 0, "EJ71647", "")
                    HJERRW(132, OUTCNT) = Val(R_Rs.Item("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(R_Rs.Item("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(R_Rs.Item("tb1_J0101") + 0 > R_Rs.Item("tb1_J0102") + 0, "○", "△")

                    HJERRW(53, OUTCNT) = If(R_Rs.Item("tb1_J0111") + 0 <> 0 And R_Rs.Item("tb1_J0112") + 0 <> 0, "EJ71648", "")
                    HJERRW(133, OUTCNT) = Val(R_Rs.Item("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(R_Rs.Item("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(R_Rs.Item("tb1_J0111") + 0 > R_Rs.Item("tb1_J0112") + 0, "○", "△")

                    ' The total must equal the sum of four group totals. For example, J0061=10,
                    ' J0121=20, J0151=5 and J0181=0 sum to 35, so J0191=35 gives "○". This J0151
                    ' is the tb1 column, not tb2.J0151.
                    HJERRW(54, OUTCNT) = "EJ71649"
                    HJERRW(134, OUTCNT) = Val(R_Rs.Item("tb1_J0191") + 0).ToString("#,0")
                    ' The four values are added late-bound before "+ 0", so all four must be
                    ' numeric for the addition to succeed.
                    HJERRW(214, OUTCNT) = Val(R_Rs.Item("tb1_J0061") + R_Rs.Item("tb1_J0121") + R_Rs.Item("tb1_J0151") + R_Rs.Item("tb1_J0181") + 0).ToString("#,0")
                    HJERRW(294, OUTCNT) = If(R_Rs.Item("tb1_J0191") + 0 = R_Rs.Item("tb1_J0061") + R_Rs.Item("tb1_J0121") + R_Rs.Item("tb1_J0151") + R_Rs.Item("tb1_J0181") + 0, "○", "×")

                    ' EJ71650 applies the same sum rule to the x2 columns: J0192 must equal
                    ' J0062+J0122+J0152+J0182.
                    HJERRW(55, OUTCNT) = "EJ71650"
                    HJERRW(135, OUTCNT) = Val(R_Rs.Item("tb1_J0192") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(R_Rs.Item("tb1_J0062") + R_Rs.Item("tb1_J0122") + R_Rs.Item("tb1_J0152") + R_Rs.Item("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(R_Rs.Item("tb1_J0192") + 0 = R_Rs.Item("tb1_J0062") + R_Rs.Item("tb1_J0122") + R_Rs.Item("tb1_J0152") + R_Rs.Item("tb1_J0182") + 0, "○", "×")

                    ' EJ71651 to EJ71654 are the non-negative checks for J0133, J0143, J0163 and
                    ' J0173, marked "△" when below 0.
                    HJERRW(56, OUTCNT) = "EJ71651"
                    HJERRW(136, OUTCNT) = Val(R_Rs.Item("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(296, OUTCNT) = If(R_Rs.Item("tb1_J0133") + 0 >= 0, "○", "△")

                    HJERRW(57, OUTCNT) = "EJ71652"
                    HJERRW(137, OUTCNT) = Val(R_Rs.Item("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(R_Rs.Item("tb1_J0143") + 0 >= 0, "○", "△")

                    HJERRW(58, OUTCNT) = "EJ71653"
                    HJERRW(138, OUTCNT) = Val(R_Rs.Item("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(R_Rs.Item("tb1_J0163") + 0 >= 0, "○", "△")

                    HJERRW(59, OUTCNT) = "EJ71654"
                    HJERRW(139, OUTCNT) = Val(R_Rs.Item("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(R_Rs.Item("tb1_J0173") + 0 >= 0, "○", "△")

                    ' EJ71655 to EJ71658 require J0131, J0141, J0161 and J0171 to be at least
                    ' their x7 columns.
                    HJERRW(60, OUTCNT) = "EJ71655"
                    HJERRW(140, OUTCNT) = Val(R_Rs.Item("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(R_Rs.Item("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = If(R_Rs.Item("tb1_J0131") + 0 >= R_Rs.Item("tb1_J0137") + 0, "○", "△")

                    HJERRW(61, OUTCNT) = "EJ71656"
                    HJERRW(141, OUTCNT) = Val(R_Rs.Item("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(R_Rs.Item("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(R_Rs.Item("tb1_J0141") + 0 >= R_Rs.Item("tb1_J0147") + 0, "○", "△")

                    HJERRW(62, OUTCNT) = "EJ71657"
                    HJERRW(142, OUTCNT) = Val(R_Rs.Item("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(R_Rs.Item("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(R_Rs.Item("tb1_J0161") + 0 >= R_Rs.Item("tb1_J0167") + 0, "○", "△")

                    HJERRW(63, OUTCNT) = "EJ71658"
                    HJERRW(143, OUTCNT) = Val(R_Rs.Item("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(R_Rs.Item("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(R_Rs.Item("tb1_J0171") + 0 >= R_Rs.Item("tb1_J0177") + 0, "○", "△")

                    ' The code appears only when the ratio's divisor is non-zero. With a zero
                    ' divisor the ratio is 0, so the mark still becomes "△" under a blank code.
                    HJERRW(72, OUTCNT) = If(R_Rs.Item("tb1_J0011") <> 0, "EJ71667", "")
                    HJERRW(152, OUTCNT) = Val(J0011Ritsu + 0).ToString("#,0.00")
                    ' The label describes the accepted band for the two-place ratio. Because
                    ' rounding happens first, 0.796 becomes 0.80 and fails, while 0.7949 becomes
                    ' 0.79 and passes.
                    HJERRW(232, OUTCNT) = "0.60 ～ 0.79"
                    ' The band includes 0.60 and excludes 0.80. With the ratio rounded to two
                    ' places, that equals the printed range 0.60 to 0.79.
                    HJERRW(312, OUTCNT) = If(J0011Ritsu + 0 >= 0.6 And J0011Ritsu + 0 < 0.8, "○", "△")

                    HJERRW(73, OUTCNT) = If(R_Rs.Item("tb1_J0021") <> 0, "EJ71668", "")
                    HJERRW(153, OUTCNT) = Val(J0021Ritsu + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(313, OUTCNT) = If(J0021Ritsu + 0 >= 0.6 And J0021Ritsu + 0 < 0.8, "○", "△")

                    HJERRW(74, OUTCNT) = If(R_Rs.Item("tb1_J0031") <> 0, "EJ71669", "")
                    HJERRW(154, OUTCNT) = Val(J0031Ritsu + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(314, OUTCNT) = If(J0031Ritsu + 0 >= 0.6 And J0031Ritsu + 0 < 0.8, "○", "△")

                    HJERRW(75, OUTCNT) = If(R_Rs.Item("tb1_J0041") <> 0, "EJ71670", "")
                    HJERRW(155, OUTCNT) = Val(J0041Ritsu + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(315, OUTCNT) = If(J0041Ritsu + 0 >= 0.6 And J0041Ritsu + 0 < 0.8, "○", "△")

                    HJERRW(76, OUTCNT) = If(R_Rs.Item("tb1_J0051") <> 0, "EJ71671", "")
                    HJERRW(156, OUTCNT) = Val(J0051Ritsu + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(316, OUTCNT) = If(J0051Ritsu + 0 >= 0.6 And J0051Ritsu + 0 < 0.8, "○", "△")

                    ' Slots 77 to 81 and their value, target and mark slots are set to blank on
                    ' every record, so those five check positions show nothing. Slots 64 to 71 and
                    ' their partners are not written by this method.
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

                    ' EJ71677 to EJ71680 apply the same 0.60–0.79 ratio band to the 13, 14, 16 and
                    ' 17 groups, each with a code only when its divisor is non-zero.
                    HJERRW(82, OUTCNT) = If(R_Rs.Item("tb1_J0131") <> 0, "EJ71677", "")
                    HJERRW(162, OUTCNT) = Val(J0131Ritsu + 0).ToString("#,0.00")
                    HJERRW(242, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(322, OUTCNT) = If(J0131Ritsu + 0 >= 0.6 And J0131Ritsu + 0 < 0.8, "○", "△")

                    HJERRW(83, OUTCNT) = If(R_Rs.Item("tb1_J0141") <> 0, "EJ71678", "")
                    HJERRW(163, OUTCNT) = Val(J0141Ritsu + 0).ToString("#,0.00")
                    HJERRW(243, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(323, OUTCNT) = If(J0141Ritsu + 0 >= 0.6 And J0141Ritsu + 0 < 0.8, "○", "△")

                    HJERRW(84, OUTCNT) = If(R_Rs.Item("tb1_J0161") <> 0, "EJ71679", "")
                    HJERRW(164, OUTCNT) = Val(J0161Ritsu + 0).ToString("#,0.00")
                    HJERRW(244, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(324, OUTCNT) = If(J0161Ritsu + 0 >= 0.6 And J0161Ritsu + 0 < 0.8, "○", "△")

                    HJERRW(85, OUTCNT) = If(R_Rs.Item("tb1_J0171") <> 0, "EJ71680", "")
                    HJERRW(165, OUTCNT) = Val(J0171Ritsu + 0).ToString("#,0.00")
                    HJERRW(245, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(325, OUTCNT) = If(J0171Ritsu + 0 >= 0.6 And J0171Ritsu + 0 < 0.8, "○", "△")

                Loop
            End If

            ' Setting the reader to Nothing after disposing it keeps the Finally block from
            ' disposing it a second time on the success path.
            R_Rs.Dispose()
            R_Rs = Nothing

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Callers must catch this exception, because a failure never produces
            ' a False return.
            Throw New Exception("J07016CHK " & ex.Message, ex)

        Finally

            ' This covers failures after the reader was opened but before the normal dispose
            ' above, such as a bad cast while reading a row.
            If R_Rs IsNot Nothing Then
                R_Rs.Dispose()
            End If

        End Try

        ' This line is reached only when every record was processed without an exception. Columns
        ' already added to HJERRW stay in place either way.
        J07016CHK = True

    End Function


End Class
