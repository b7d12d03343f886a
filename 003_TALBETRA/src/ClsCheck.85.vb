' Cross-checks each JISY0913 row for the NENDO value gﾈﾝﾄﾞ and TCD value gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ against
' related figures from JISY09F32, JISKT223 and JISY08B, joined on NENDO, TCD and HCD. J08031CHK
' builds one SQL string and reads the joined rows through dbj.ExecuteSql2. It turns nullable
' joined values into numbers via the string buffer W, then writes each check into fixed rows of
' one new HJERRW column: a check code, the two compared values and a mark. The mark is ○ when the
' check holds, × when an equality fails, and △ when a sign, ordering or range check fails. OUTCNT
' and HJERRW are shared with the rest of the class; each read row increments OUTCNT and widens
' HJERRW to that column, so rows accumulate rather than overwrite. Option Strict Off lets the
' reader's Object values be added, divided and compared directly, with their types resolved at run
' time.
Option Strict OFF
Option Explicit On
Imports System.Data.Odbc
Imports System.Math
Partial Public Class ClsCheck

    '*******************************************************************************
    '* 処理概要   : チェック処理
    '* 　　　　 　: J0803(様式第８－３（その１）)
    '* 引き数     :
    '*
    '* 戻り値     : True  ：正常終了
    '*            : False ：異常終了
    '*
    '* 備考       :
    '*******************************************************************************
    Public Function J08031CHK(g選択 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader
        ' before something failed.
        Dim myReader As OdbcDataReader = Nothing
        Dim SSQL As String = ""

        ' Decimal copies of the joined values, refilled from W by Val for every row. Val returns
        ' Double, and storing that in a Decimal is a narrowing conversion that Option Strict Off
        ' allows.
        Dim W_J0151 As Decimal
        Dim W_J1501 As Decimal
        Dim W_J1502 As Decimal
        Dim W_J1503 As Decimal
        Dim W_J1504 As Decimal
        Dim W_J1505 As Decimal
        Dim W_J1506 As Decimal
        Dim W_J1508 As Decimal
        Dim W_J1509 As Decimal
        Dim W_J2501 As Decimal
        Dim W_J2502 As Decimal
        Dim W_J2503 As Decimal
        Dim W_J2504 As Decimal
        Dim W_J2505 As Decimal
        Dim W_J2506 As Decimal
        Dim W_J2508 As Decimal
        Dim W_J2509 As Decimal
        Dim W_J3501 As Decimal
        Dim W_J3502 As Decimal
        Dim W_J3503 As Decimal
        Dim W_J3504 As Decimal
        Dim W_J3505 As Decimal
        Dim W_J3508 As Decimal
        Dim W_J3509 As Decimal
        Dim W_J4501 As Decimal
        Dim W_J4502 As Decimal
        Dim W_J4503 As Decimal
        Dim W_J4504 As Decimal
        Dim W_J4505 As Decimal
        Dim W_J4508 As Decimal
        Dim W_J4509 As Decimal

        ' Holders for the tb3 derived differences and tb3 J0729. There is no Decimal for the tb4
        ' sum in W(33), which check EJ83160 adds directly as a string.
        Dim W_J0403W As Decimal
        Dim W_J0729 As Decimal
        Dim W_J0413W As Decimal
        Dim W_J0453W As Decimal

        Dim wk_開始日付 As Date
        ' The False default is never returned on the shown paths: a failure leaves through the
        ' rethrow in the Catch block, and normal completion sets True at the end.
        J08031CHK = False
        'J0803 - J0403 に対しての合計
        SSQL = "SELECT "
        ' Every column is aliased with its table prefix (tb1_, tb2_, tb3_, tb4_) because the
        ' joined tables share names such as J0151, and the reader is indexed by these aliases. The
        ' key columns NENDO, TUKI, TCD and HCD are copied into HJERRW rows 0 to 3 of each output
        ' column.
        SSQL = SSQL & " tb1.NENDO As tb1_NENDO"
        SSQL = SSQL & ", tb1.TUKI As tb1_TUKI"
        SSQL = SSQL & ", tb1.TCD As tb1_TCD"
        SSQL = SSQL & ", tb1.HCD As tb1_HCD"

        ' tb1 supplies the left value of every check and both sides of the sign, ordering, sum and
        ' ratio checks. Check EJ83160 is the exception, since it also adds the tb4 sum to its left
        ' side.
        SSQL = SSQL & ", tb1.J0001 As tb1_J0001"
        SSQL = SSQL & ", tb1.J0011 As tb1_J0011"
        SSQL = SSQL & ", tb1.J0012 As tb1_J0012"
        SSQL = SSQL & ", tb1.J0013 As tb1_J0013"
        SSQL = SSQL & ", tb1.J0017 As tb1_J0017"

        SSQL = SSQL & ", tb1.J0021 As tb1_J0021"
        SSQL = SSQL & ", tb1.J0022 As tb1_J0022"
        SSQL = SSQL & ", tb1.J0023 As tb1_J0023"
        SSQL = SSQL & ", tb1.J0025 As tb1_J0025"
        SSQL = SSQL & ", tb1.J0026 As tb1_J0026"
        SSQL = SSQL & ", tb1.J0027 As tb1_J0027"
        SSQL = SSQL & ", tb1.J0028 As tb1_J0028"
        SSQL = SSQL & ", tb1.J0029 As tb1_J0029"

        SSQL = SSQL & ", tb1.J0031 As tb1_J0031"
        SSQL = SSQL & ", tb1.J0032 As tb1_J0032"
        SSQL = SSQL & ", tb1.J0033 As tb1_J0033"
        SSQL = SSQL & ", tb1.J0037 As tb1_J0037"

        SSQL = SSQL & ", tb1.J0041 As tb1_J0041"
        SSQL = SSQL & ", tb1.J0042 As tb1_J0042"
        SSQL = SSQL & ", tb1.J0043 As tb1_J0043"
        SSQL = SSQL & ", tb1.J0045 As tb1_J0045"
        SSQL = SSQL & ", tb1.J0046 As tb1_J0046"
        SSQL = SSQL & ", tb1.J0047 As tb1_J0047"
        SSQL = SSQL & ", tb1.J0048 As tb1_J0048"
        SSQL = SSQL & ", tb1.J0049 As tb1_J0049"

        SSQL = SSQL & ", tb1.J0051 As tb1_J0051"
        SSQL = SSQL & ", tb1.J0052 As tb1_J0052"
        SSQL = SSQL & ", tb1.J0053 As tb1_J0053"
        SSQL = SSQL & ", tb1.J0057 As tb1_J0057"

        SSQL = SSQL & ", tb1.J0061 As tb1_J0061"
        SSQL = SSQL & ", tb1.J0062 As tb1_J0062"

        SSQL = SSQL & ", tb1.J0071 As tb1_J0071"
        SSQL = SSQL & ", tb1.J0072 As tb1_J0072"
        SSQL = SSQL & ", tb1.J0081 As tb1_J0081"
        SSQL = SSQL & ", tb1.J0082 As tb1_J0082"
        SSQL = SSQL & ", tb1.J0083 As tb1_J0083"
        SSQL = SSQL & ", tb1.J0085 As tb1_J0085"
        SSQL = SSQL & ", tb1.J0086 As tb1_J0086"
        SSQL = SSQL & ", tb1.J0088 As tb1_J0088"
        SSQL = SSQL & ", tb1.J0089 As tb1_J0089"
        SSQL = SSQL & ", tb1.J0091 As tb1_J0091"
        SSQL = SSQL & ", tb1.J0092 As tb1_J0092"
        SSQL = SSQL & ", tb1.J0101 As tb1_J0101"
        SSQL = SSQL & ", tb1.J0102 As tb1_J0102"
        SSQL = SSQL & ", tb1.J0103 As tb1_J0103"
        SSQL = SSQL & ", tb1.J0105 As tb1_J0105"
        SSQL = SSQL & ", tb1.J0106 As tb1_J0106"
        SSQL = SSQL & ", tb1.J0108 As tb1_J0108"
        SSQL = SSQL & ", tb1.J0109 As tb1_J0109"
        SSQL = SSQL & ", tb1.J0111 As tb1_J0111"
        SSQL = SSQL & ", tb1.J0112 As tb1_J0112"

        SSQL = SSQL & ", tb1.J0121 As tb1_J0121"
        SSQL = SSQL & ", tb1.J0122 As tb1_J0122"

        SSQL = SSQL & ", tb1.J0131 As tb1_J0131"
        SSQL = SSQL & ", tb1.J0132 As tb1_J0132"
        SSQL = SSQL & ", tb1.J0133 As tb1_J0133"
        SSQL = SSQL & ", tb1.J0137 As tb1_J0137"

        SSQL = SSQL & ", tb1.J0141 As tb1_J0141"
        SSQL = SSQL & ", tb1.J0142 As tb1_J0142"
        SSQL = SSQL & ", tb1.J0143 As tb1_J0143"
        SSQL = SSQL & ", tb1.J0147 As tb1_J0147"

        ' J0151 exists in both tb1 and tb2. tb1.J0151 feeds the EJ83149 sum, while tb2.J0151 is
        ' compared with tb1.J0001 in EJ83101.
        SSQL = SSQL & ", tb1.J0151 As tb1_J0151"
        SSQL = SSQL & ", tb1.J0152 As tb1_J0152"

        SSQL = SSQL & ", tb1.J0161 As tb1_J0161"
        SSQL = SSQL & ", tb1.J0162 As tb1_J0162"
        SSQL = SSQL & ", tb1.J0163 As tb1_J0163"
        SSQL = SSQL & ", tb1.J0167 As tb1_J0167"

        SSQL = SSQL & ", tb1.J0171 As tb1_J0171"
        SSQL = SSQL & ", tb1.J0172 As tb1_J0172"
        SSQL = SSQL & ", tb1.J0173 As tb1_J0173"
        SSQL = SSQL & ", tb1.J0177 As tb1_J0177"

        SSQL = SSQL & ", tb1.J0181 As tb1_J0181"
        SSQL = SSQL & ", tb1.J0182 As tb1_J0182"
        SSQL = SSQL & ", tb1.J0191 As tb1_J0191"
        SSQL = SSQL & ", tb1.J0192 As tb1_J0192"


        ' The tb2 columns are read into W(0) to W(30) in exactly this order. Adding or removing
        ' one means shifting the W indexes and the Val copies below.
        SSQL = SSQL & ", tb2.J0151 As tb2_J0151"

        SSQL = SSQL & ", tb2.J1501 As tb2_J1501"
        SSQL = SSQL & ", tb2.J1502 As tb2_J1502"

        SSQL = SSQL & ", tb2.J1503 As tb2_J1503"
        SSQL = SSQL & ", tb2.J1504 As tb2_J1504"

        SSQL = SSQL & ", tb2.J1505 As tb2_J1505"
        SSQL = SSQL & ", tb2.J1506 As tb2_J1506"

        SSQL = SSQL & ", tb2.J1508 As tb2_J1508"
        SSQL = SSQL & ", tb2.J1509 As tb2_J1509"

        SSQL = SSQL & ", tb2.J2501 As tb2_J2501"
        SSQL = SSQL & ", tb2.J2502 As tb2_J2502"

        SSQL = SSQL & ", tb2.J2503 As tb2_J2503"
        SSQL = SSQL & ", tb2.J2504 As tb2_J2504"

        SSQL = SSQL & ", tb2.J2505 As tb2_J2505"
        SSQL = SSQL & ", tb2.J2506 As tb2_J2506"

        SSQL = SSQL & ", tb2.J2508 As tb2_J2508"
        SSQL = SSQL & ", tb2.J2509 As tb2_J2509"

        SSQL = SSQL & ", tb2.J3501 As tb2_J3501"
        SSQL = SSQL & ", tb2.J3502 As tb2_J3502"

        SSQL = SSQL & ", tb2.J3503 As tb2_J3503"
        SSQL = SSQL & ", tb2.J3504 As tb2_J3504"

        SSQL = SSQL & ", tb2.J3505 As tb2_J3505"
        SSQL = SSQL & ", tb2.J3508 As tb2_J3508"
        SSQL = SSQL & ", tb2.J3509 As tb2_J3509"
        SSQL = SSQL & ", tb2.J4501 As tb2_J4501"

        SSQL = SSQL & ", tb2.J4502 As tb2_J4502"
        SSQL = SSQL & ", tb2.J4503 As tb2_J4503"

        SSQL = SSQL & ", tb2.J4504 As tb2_J4504"
        SSQL = SSQL & ", tb2.J4505 As tb2_J4505"

        SSQL = SSQL & ", tb2.J4508 As tb2_J4508"
        SSQL = SSQL & ", tb2.J4509 As tb2_J4509"

        ' These differences are derived in SQL. If any of the four tb3 columns is NULL, the whole
        ' expression is NULL, the reader reports DBNull and the value stays 0. Example: J0403=50,
        ' J0413=10, J1003=20, J1013=5 gives (50-10)-(20-5)=25.
        SSQL = SSQL & ", (tb3.J0403-tb3.J0413)-(tb3.J1003-tb3.J1013) As tb3_J0403W"
        SSQL = SSQL & ", (tb3.J0413+tb3.J0423)-(tb3.J1013+tb3.J1023) As tb3_J0413W"
        SSQL = SSQL & ", (tb3.J0453+tb3.J0473)-(tb3.J1053+tb3.J1073) As tb3_J0453W"

        ' J0729 is the right-hand threshold of check EJ83160.
        SSQL = SSQL & ", tb3.J0729 As tb3_J0729"
        ' This is the sum of the nine tb4 J00x7 columns, the same nine that check EJ83160 adds
        ' from tb1. A NULL in any one of them makes the total NULL, which is then treated as 0.
        SSQL = SSQL & ", tb4.J0017+tb4.J0027+tb4.J0037+tb4.J0047+tb4.J0057+tb4.J0137+tb4.J0147+tb4.J0167+tb4.J0177 As tb4_J0017W"


        ' tb1 drives the result: one reader row for each tb1 row that passes the filter, as long
        ' as each joined table has at most one row per NENDO, TCD and HCD. Extra matches would
        ' repeat the tb1 row and append more HJERRW columns.
        SSQL = SSQL & " FROM JISY0913 As tb1 "

        ' LEFT JOIN keeps tb1 rows that have no tb2 match. Every tb2 column is then NULL and the
        ' matching W slot keeps "0", so those checks compare tb1 against zero.
        SSQL = SSQL & " LEFT JOIN JISY09F32 As tb2"
        SSQL = SSQL & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"

        ' tb3 supplies the right-hand values of EJ83159, EJ83160, EJ83161 and EJ83162.
        SSQL = SSQL & " LEFT JOIN JISKT223 As tb3"
        SSQL = SSQL & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"

        ' tb4 only contributes its J00x7 total, which is added to the left side of EJ83160.
        SSQL = SSQL & " LEFT JOIN JISY08B As tb4"
        SSQL = SSQL & " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"

        ' NENDO is quoted with its single quotes doubled, while TCD, HCD and g選択 are inserted as
        ' literal numbers. AND binds tighter than OR, so the filter is (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND
        ' g選択=0) OR (保険者マスタ.SEL = 1 for this TCD/HCD AND g選択=1). Example: g選択=0 yields "0=0" and
        ' "0=1", so only that one HCD qualifies. g選択=1 takes every HCD flagged SEL=1, and any
        ' other g選択 selects nothing. The inclusive HCD range 300 to 887 applies in every case.
        SSQL = SSQL & " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                                    " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                                    " AND " & g選択 & "=0" & _
                                    " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" & _
                                    " AND tb1.HCD between 300 AND 887 "
        ' The query and all per-row work run inside Try, so any failure, including a bad
        ' conversion in one row, ends the whole check and is rethrown with context.
        Try
            ' The reader returned here serves all rows. It is disposed either at the end of the
            ' Try block or in Finally.
            myReader = dbj.ExecuteSql2(SSQL)
            ' When no rows match, nothing is appended to HJERRW and OUTCNT is unchanged, yet the
            ' method still returns True.
            If myReader.HasRows = True Then
                Do While myReader.Read = True
                    ' CDate throws for a NENDO it cannot convert. The Catch block then rethrows,
                    ' which aborts the check for all remaining rows.
                    wk_開始日付 = CDate(myReader("tb1_NENDO"))
                    ' W is reallocated for every row. Slots 0 to 30 hold tb2 values, 31 holds tb3
                    ' J0403W, 32 holds J0729, 33 holds the tb4 sum, 34 holds J0413W and 35 holds
                    ' J0453W.
                    Dim W(35) As String
                    ' Per-row ratios J00x2 / J00x1 for nine column pairs, used only by the range
                    ' checks EJ83163 to EJ83171.
                    Dim W_J0012 As Decimal
                    Dim W_J0022 As Decimal
                    Dim W_J0032 As Decimal
                    Dim W_J0042 As Decimal
                    Dim W_J0052 As Decimal
                    Dim W_J0132 As Decimal
                    Dim W_J0142 As Decimal
                    Dim W_J0162 As Decimal
                    Dim W_J0172 As Decimal
                    ' Each slot starts as "0" so that a NULL joined value leaves a parseable zero.
                    ' This matters both for Val and for the late-bound addition that uses W(33) in
                    ' check EJ83160.
                    For i As Integer = 0 To 35
                        W(i) = "0"
                    Next

                    ' Copies each non-null joined value into its W slot as text; a NULL leaves the
                    ' "0" set above.
                    If myReader.HasRows = True Then
                        If IsDBNull(myReader("tb2_J0151")) = False Then
                            W(0) = myReader("tb2_J0151")
                        End If


                        If IsDBNull(myReader("tb2_J1501")) = False Then
                            W(1) = myReader("tb2_J1501")
                        End If

                        If IsDBNull(myReader("tb2_J1502")) = False Then
                            W(2) = myReader("tb2_J1502")
                        End If

                        If IsDBNull(myReader("tb2_J1503")) = False Then
                            W(3) = myReader("tb2_J1503")
                        End If


                        If IsDBNull(myReader("tb2_J1504")) = False Then
                            W(4) = myReader("tb2_J1504")
                        End If


                        If IsDBNull(myReader("tb2_J1505")) = False Then
                            W(5) = myReader("tb2_J1505")
                        End If


                        If IsDBNull(myReader("tb2_J1506")) = False Then
                            W(6) = myReader("tb2_J1506")
                        End If

                        If IsDBNull(myReader("tb2_J1508")) = False Then
                            W(7) = myReader("tb2_J1508")
                        End If

                        If IsDBNull(myReader("tb2_J1509")) = False Then
                            W(8) = myReader("tb2_J1509")
                        End If

                        If IsDBNull(myReader("tb2_J2501")) = False Then
                            W(9) = myReader("tb2_J2501")
                        End If

                        If IsDBNull(myReader("tb2_J2502")) = False Then
                            W(10) = myReader("tb2_J2502")
                        End If

                        If IsDBNull(myReader("tb2_J2503")) = False Then
                            W(11) = myReader("tb2_J2503")
                        End If

                        If IsDBNull(myReader("tb2_J2504")) = False Then
                            W(12) = myReader("tb2_J2504")
                        End If

                        If IsDBNull(myReader("tb2_J2505")) = False Then
                            W(13) = myReader("tb2_J2505")
                        End If

                        If IsDBNull(myReader("tb2_J2506")) = False Then
                            W(14) = myReader("tb2_J2506")
                        End If

                        If IsDBNull(myReader("tb2_J2508")) = False Then
                            W(15) = myReader("tb2_J2508")
                        End If

                        If IsDBNull(myReader("tb2_J2509")) = False Then
                            W(16) = myReader("tb2_J2509")
                        End If

                        If IsDBNull(myReader("tb2_J3501")) = False Then
                            W(17) = myReader("tb2_J3501")
                        End If

                        If IsDBNull(myReader("tb2_J3502")) = False Then
                            W(18) = myReader("tb2_J3502")
                        End If

                        If IsDBNull(myReader("tb2_J3503")) = False Then
                            W(19) = myReader("tb2_J3503")
                        End If

                        If IsDBNull(myReader("tb2_J3504")) = False Then
                            W(20) = myReader("tb2_J3504")
                        End If

                        If IsDBNull(myReader("tb2_J3505")) = False Then
                            W(21) = myReader("tb2_J3505")
                        End If

                        If IsDBNull(myReader("tb2_J3508")) = False Then
                            W(22) = myReader("tb2_J3508")
                        End If

                        If IsDBNull(myReader("tb2_J3509")) = False Then
                            W(23) = myReader("tb2_J3509")
                        End If

                        If IsDBNull(myReader("tb2_J4501")) = False Then
                            W(24) = myReader("tb2_J4501")
                        End If

                        If IsDBNull(myReader("tb2_J4502")) = False Then
                            W(25) = myReader("tb2_J4502")
                        End If

                        If IsDBNull(myReader("tb2_J4503")) = False Then
                            W(26) = myReader("tb2_J4503")
                        End If

                        If IsDBNull(myReader("tb2_J4504")) = False Then
                            W(27) = myReader("tb2_J4504")
                        End If

                        If IsDBNull(myReader("tb2_J4505")) = False Then
                            W(28) = myReader("tb2_J4505")
                        End If

                        If IsDBNull(myReader("tb2_J4508")) = False Then
                            W(29) = myReader("tb2_J4508")
                        End If

                        If IsDBNull(myReader("tb2_J4509")) = False Then
                            W(30) = myReader("tb2_J4509")
                        End If

                        ' W(31) to W(35) come from tb3 and tb4, and their slot order differs from
                        ' the SELECT order: W(33) is the tb4 sum, while W(34) and W(35) are tb3
                        ' values.
                        If IsDBNull(myReader("tb3_J0403W")) = False Then
                            W(31) = myReader("tb3_J0403W")
                        End If
                        If IsDBNull(myReader("tb3_J0729")) = False Then
                            W(32) = myReader("tb3_J0729")
                        End If

                        If IsDBNull(myReader("tb4_J0017W")) = False Then
                            W(33) = myReader("tb4_J0017W")
                        End If

                        If IsDBNull(myReader("tb3_J0413W")) = False Then
                            W(34) = myReader("tb3_J0413W")
                        End If

                        If IsDBNull(myReader("tb3_J0453W")) = False Then
                            W(35) = myReader("tb3_J0453W")
                        End If

                    End If

                    ' Each ratio is rounded to two decimals with midpoint mode 0
                    ' (MidpointRounding.ToEven). A zero denominator gives 0 without dividing.
                    ' Example: J0012=2, J0011=3 gives 0.666… and then 0.67; J0012=3, J0011=4 gives
                    ' 0.75.
                    W_J0012 = If(myReader("tb1_J0011") <> 0, Round(myReader("tb1_J0012") / myReader("tb1_J0011"), 2, 0), 0)
                    W_J0022 = If(myReader("tb1_J0021") <> 0, Round(myReader("tb1_J0022") / myReader("tb1_J0021"), 2, 0), 0)
                    W_J0032 = If(myReader("tb1_J0031") <> 0, Round(myReader("tb1_J0032") / myReader("tb1_J0031"), 2, 0), 0)
                    W_J0042 = If(myReader("tb1_J0041") <> 0, Round(myReader("tb1_J0042") / myReader("tb1_J0041"), 2, 0), 0)
                    W_J0052 = If(myReader("tb1_J0051") <> 0, Round(myReader("tb1_J0052") / myReader("tb1_J0051"), 2, 0), 0)
                    W_J0132 = If(myReader("tb1_J0131") <> 0, Round(myReader("tb1_J0132") / myReader("tb1_J0131"), 2, 0), 0)
                    W_J0142 = If(myReader("tb1_J0141") <> 0, Round(myReader("tb1_J0142") / myReader("tb1_J0141"), 2, 0), 0)
                    W_J0162 = If(myReader("tb1_J0161") <> 0, Round(myReader("tb1_J0162") / myReader("tb1_J0161"), 2, 0), 0)
                    W_J0172 = If(myReader("tb1_J0171") <> 0, Round(myReader("tb1_J0172") / myReader("tb1_J0171"), 2, 0), 0)


                    ' Val turns each W string into a number, giving 0 for the "0" default. The
                    ' Double result is stored in the Decimal holders used by the equality checks
                    ' below.
                    W_J0151 = Val(W(0))
                    W_J1501 = Val(W(1))
                    W_J1502 = Val(W(2))
                    W_J1503 = Val(W(3))
                    W_J1504 = Val(W(4))
                    W_J1505 = Val(W(5))
                    W_J1506 = Val(W(6))
                    W_J1508 = Val(W(7))
                    W_J1509 = Val(W(8))
                    W_J2501 = Val(W(9))
                    W_J2502 = Val(W(10))
                    W_J2503 = Val(W(11))
                    W_J2504 = Val(W(12))
                    W_J2505 = Val(W(13))
                    W_J2506 = Val(W(14))
                    W_J2508 = Val(W(15))
                    W_J2509 = Val(W(16))
                    W_J3501 = Val(W(17))
                    W_J3502 = Val(W(18))
                    W_J3503 = Val(W(19))
                    W_J3504 = Val(W(20))
                    W_J3505 = Val(W(21))
                    W_J3508 = Val(W(22))
                    W_J3509 = Val(W(23))
                    W_J4501 = Val(W(24))
                    W_J4502 = Val(W(25))
                    W_J4503 = Val(W(26))
                    W_J4504 = Val(W(27))
                    W_J4505 = Val(W(28))
                    W_J4508 = Val(W(29))
                    W_J4509 = Val(W(30))

                    ' W(33) is skipped here, because check EJ83160 adds the string W(33) directly.
                    W_J0403W = Val(W(31))
                    W_J0729 = Val(W(32))
                    W_J0413W = Val(W(34))
                    W_J0453W = Val(W(35))

                    ' Each row gets a new column at the incremented OUTCNT. ReDim Preserve may
                    ' only change the last dimension, so the first dimension stays fixed at
                    ' indexes 0 to 400 while the column count grows.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Layout of each column: rows 6 to 79 hold check codes, and for the code in
                    ' row r, row r+80 holds the left value, r+160 the right value and r+240 the
                    ' mark. Example: EJ83125 in row 30 uses rows 110, 190 and 270.
                    HJERRW(0, OUTCNT) = myReader("tb1_NENDO")
                    If IsDBNull(myReader("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = myReader("tb1_TUKI")
                    Else
                        ' A NULL TUKI becomes an empty string. TCD and HCD below are stored as
                        ' read, without a NULL test.
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = myReader("tb1_TCD")
                    HJERRW(3, OUTCNT) = myReader("tb1_HCD")
                    '<< ADD START 2018/01/29 >
                    HJERRW(4, OUTCNT) = CStr(659)
                    HJERRW(5, OUTCNT) = "様式第８－３（その１）"
                    '<< ADD E N D 2018/01/29 >
                    HJERRW(6, OUTCNT) = "EJ83101" '    J0001
                    ' J0001 and tb2 J0151 are shown with eight decimals, so 1234.5 appears as
                    ' "1,234.50000000". The other value rows use "#,0", which shows no decimals,
                    ' so 1234567 appears as "1,234,567".
                    HJERRW(86, OUTCNT) = Val(myReader("tb1_J0001") + 0).ToString("#,0.00000000")
                    HJERRW(166, OUTCNT) = Val(W_J0151).ToString("#,0.00000000")
                    ' ○ only when tb1 J0001 equals tb2 J0151. A missing tb2 row compares against
                    ' 0, so a non-zero J0001 then gives ×.
                    HJERRW(246, OUTCNT) = If(myReader("tb1_J0001") + 0 = W_J0151, "○", "×")

                    ' EJ83102 to EJ83119 repeat this equality pattern. The pairs are J0021/J1501,
                    ' J0022/J1502, J0023/J1503, J0025/J1504, J0026/J1505, J0027/J1506,
                    ' J0028/J1508, J0029/J1509, and J0041 to J0049 with the J25xx values.
                    HJERRW(7, OUTCNT) = "EJ83102"  '    J0021
                    HJERRW(87, OUTCNT) = Val(myReader("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(W_J1501).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(myReader("tb1_J0021") + 0 = W_J1501, "○", "×")

                    HJERRW(8, OUTCNT) = "EJ83103" '    J0022
                    HJERRW(88, OUTCNT) = Val(myReader("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(W_J1502).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(myReader("tb1_J0022") + 0 = W_J1502, "○", "×")

                    HJERRW(9, OUTCNT) = "EJ83104" '    J0023
                    HJERRW(89, OUTCNT) = Val(myReader("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(W_J1503).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(myReader("tb1_J0023") + 0 = W_J1503, "○", "×")

                    ' Slot 10 and its partners 90, 170 and 250 are set to empty strings, so this
                    ' column shows no check there. Slot 19 below is blanked the same way.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""

                    HJERRW(11, OUTCNT) = "EJ83106"  '    J0025
                    HJERRW(91, OUTCNT) = Val(myReader("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(W_J1504).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(myReader("tb1_J0025") + 0 = W_J1504, "○", "×")


                    HJERRW(12, OUTCNT) = "EJ83107" '    J0026
                    HJERRW(92, OUTCNT) = Val(myReader("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(W_J1505).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(myReader("tb1_J0026") + 0 = W_J1505, "○", "×")

                    HJERRW(13, OUTCNT) = "EJ83108"   '  J0027
                    HJERRW(93, OUTCNT) = Val(myReader("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(W_J1506).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(myReader("tb1_J0027") + 0 = W_J1506, "○", "×")

                    HJERRW(14, OUTCNT) = "EJ83109" '    J0028
                    HJERRW(94, OUTCNT) = Val(myReader("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(W_J1508).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(myReader("tb1_J0028") + 0 = W_J1508, "○", "×")

                    HJERRW(15, OUTCNT) = "EJ83110" '    J0029
                    HJERRW(95, OUTCNT) = Val(myReader("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(W_J1509).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(myReader("tb1_J0029") + 0 = W_J1509, "○", "×")

                    HJERRW(16, OUTCNT) = "EJ83111"  '    J0041
                    HJERRW(96, OUTCNT) = Val(myReader("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(W_J2501).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(myReader("tb1_J0041") + 0 = W_J2501, "○", "×")

                    HJERRW(17, OUTCNT) = "EJ83112"  '    J0042
                    HJERRW(97, OUTCNT) = Val(myReader("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(W_J2502).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(myReader("tb1_J0042") + 0 = W_J2502, "○", "×")

                    HJERRW(18, OUTCNT) = "EJ83113" 'J0043
                    HJERRW(98, OUTCNT) = Val(myReader("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(W_J2503).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(myReader("tb1_J0043") + 0 = W_J2503, "○", "×")

                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""

                    HJERRW(20, OUTCNT) = "EJ83115" 'J0045
                    HJERRW(100, OUTCNT) = Val(myReader("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(W_J2504).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(myReader("tb1_J0045") + 0 = W_J2504, "○", "×")

                    HJERRW(21, OUTCNT) = "EJ83116" 'J0046
                    HJERRW(101, OUTCNT) = Val(myReader("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(W_J2505).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(myReader("tb1_J0046") + 0 = W_J2505, "○", "×")

                    HJERRW(22, OUTCNT) = "EJ83117" 'J0047
                    HJERRW(102, OUTCNT) = Val(myReader("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(W_J2506).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(myReader("tb1_J0047") + 0 = W_J2506, "○", "×")

                    HJERRW(23, OUTCNT) = "EJ83118" 'J0048
                    HJERRW(103, OUTCNT) = Val(myReader("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(W_J2508).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(myReader("tb1_J0048") + 0 = W_J2508, "○", "×")

                    HJERRW(24, OUTCNT) = "EJ83119" 'J0049
                    HJERRW(104, OUTCNT) = Val(myReader("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(W_J2509).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(myReader("tb1_J0049") + 0 = W_J2509, "○", "×")

                    ' EJ83120 to EJ83124 are sign tests. The right side is the constant 0, and a
                    ' negative value gets △, a mark distinct from the × used by equality checks.
                    HJERRW(25, OUTCNT) = "EJ83120" 'J0013
                    HJERRW(105, OUTCNT) = Val(myReader("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(myReader("tb1_J0013") + 0 >= 0, "○", "△")

                    HJERRW(26, OUTCNT) = "EJ83121" 'J0023
                    ' J0023 is also the left side of EJ83104; here it is only tested for sign.
                    HJERRW(106, OUTCNT) = Val(myReader("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(myReader("tb1_J0023") + 0 >= 0, "○", "△")


                    HJERRW(27, OUTCNT) = "EJ83122" 'J0033
                    HJERRW(107, OUTCNT) = Val(myReader("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(myReader("tb1_J0033") + 0 >= 0, "○", "△")

                    HJERRW(28, OUTCNT) = "EJ83123" 'J0043
                    HJERRW(108, OUTCNT) = Val(myReader("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(myReader("tb1_J0043") + 0 >= 0, "○", "△")

                    HJERRW(29, OUTCNT) = "EJ83124" 'J0053
                    HJERRW(109, OUTCNT) = Val(myReader("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(myReader("tb1_J0053") + 0 >= 0, "○", "△")

                    HJERRW(30, OUTCNT) = "EJ83125"  'J0011 >= J0017
                    HJERRW(110, OUTCNT) = Val(myReader("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(myReader("tb1_J0017") + 0).ToString("#,0")
                    ' The test is >=, so equal values pass. Example: J0011=10 with J0017=10 gives
                    ' ○, while J0017=11 gives △.
                    HJERRW(270, OUTCNT) = If(myReader("tb1_J0011") + 0 >= myReader("tb1_J0017") + 0, "○", "△")

                    HJERRW(31, OUTCNT) = "EJ83126"  'J0021 >= J0027
                    HJERRW(111, OUTCNT) = Val(myReader("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(myReader("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(myReader("tb1_J0021") + 0 >= myReader("tb1_J0027") + 0, "○", "△")

                    HJERRW(32, OUTCNT) = "EJ83127"  'J0031 >= J0037
                    HJERRW(112, OUTCNT) = Val(myReader("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(myReader("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(myReader("tb1_J0031") + 0 >= myReader("tb1_J0037") + 0, "○", "△")

                    HJERRW(33, OUTCNT) = "EJ83128"  'J0041 >= J0047
                    HJERRW(113, OUTCNT) = Val(myReader("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(myReader("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(myReader("tb1_J0041") + 0 >= myReader("tb1_J0047") + 0, "○", "△")


                    HJERRW(34, OUTCNT) = "EJ83129"  'J0051 >= J0057
                    HJERRW(114, OUTCNT) = Val(myReader("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(myReader("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(myReader("tb1_J0051") + 0 >= myReader("tb1_J0057") + 0, "○", "△")

                    ' EJ83130 to EJ83143 compare the tb1 J008x and J010x columns with the tb2
                    ' J35xx and J45xx values in W(17) to W(30). A missing tb2 row again compares
                    ' against 0.
                    HJERRW(35, OUTCNT) = "EJ83130"  'J0081 = J3501
                    HJERRW(115, OUTCNT) = Val(myReader("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(W_J3501).ToString("#,0")
                    HJERRW(275, OUTCNT) = If(myReader("tb1_J0081") + 0 = W_J3501, "○", "×")

                    HJERRW(36, OUTCNT) = "EJ83131"  'J0082 = J3502
                    HJERRW(116, OUTCNT) = Val(myReader("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(W_J3502).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(myReader("tb1_J0082") + 0 = W_J3502, "○", "×")

                    HJERRW(37, OUTCNT) = "EJ83132"  'J0083 = J3503
                    HJERRW(117, OUTCNT) = Val(myReader("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(W_J3503).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(myReader("tb1_J0083") + 0 = W_J3503, "○", "×")

                    HJERRW(38, OUTCNT) = "EJ83133"  'J0085 = J3504
                    HJERRW(118, OUTCNT) = Val(myReader("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(W_J3504).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(myReader("tb1_J0085") + 0 = W_J3504, "○", "×")

                    HJERRW(39, OUTCNT) = "EJ83134"  'J0086 = J3505
                    HJERRW(119, OUTCNT) = Val(myReader("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(W_J3505).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(myReader("tb1_J0086") + 0 = W_J3505, "○", "×")

                    HJERRW(40, OUTCNT) = "EJ83135"  'J0088 = J3508
                    HJERRW(120, OUTCNT) = Val(myReader("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(W_J3508).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(myReader("tb1_J0088") + 0 = W_J3508, "○", "×")

                    HJERRW(41, OUTCNT) = "EJ83136"  'J0089 = J3509
                    HJERRW(121, OUTCNT) = Val(myReader("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(W_J3509).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(myReader("tb1_J0089") + 0 = W_J3509, "○", "×")

                    HJERRW(42, OUTCNT) = "EJ83137"  'J0101 = J4501
                    HJERRW(122, OUTCNT) = Val(myReader("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(W_J4501).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(myReader("tb1_J0101") + 0 = W_J4501, "○", "×")

                    HJERRW(43, OUTCNT) = "EJ83138"  'J0102 = J4502
                    HJERRW(123, OUTCNT) = Val(myReader("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(W_J4502).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(myReader("tb1_J0102") + 0 = W_J4502, "○", "×")

                    HJERRW(44, OUTCNT) = "EJ83139"  'J0103 = J4503
                    HJERRW(124, OUTCNT) = Val(myReader("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(W_J4503).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(myReader("tb1_J0103") + 0 = W_J4503, "○", "×")

                    HJERRW(45, OUTCNT) = "EJ83140"  'J0105 = J4504
                    HJERRW(125, OUTCNT) = Val(myReader("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(W_J4504).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(myReader("tb1_J0105") + 0 = W_J4504, "○", "×")

                    HJERRW(46, OUTCNT) = "EJ83141"  'J0106 = J4505
                    HJERRW(126, OUTCNT) = Val(myReader("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(W_J4505).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(myReader("tb1_J0106") + 0 = W_J4505, "○", "×")

                    HJERRW(47, OUTCNT) = "EJ83142"  'J0108 = J4508
                    HJERRW(127, OUTCNT) = Val(myReader("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(W_J4508).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(myReader("tb1_J0108") + 0 = W_J4508, "○", "×")


                    HJERRW(48, OUTCNT) = "EJ83143"  'J0109 = J4509
                    HJERRW(128, OUTCNT) = Val(myReader("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(W_J4509).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(myReader("tb1_J0109") + 0 = W_J4509, "○", "×")

                    ' The code is set only when both J0071 and J0072 are non-zero; otherwise row
                    ' 49 is empty. The values and the mark are still written in either case. The
                    ' same rule applies to EJ83145 to EJ83148.
                    HJERRW(49, OUTCNT) = If(myReader("tb1_J0071") + 0 <> 0 And myReader("tb1_J0072") + 0 <> 0, "EJ83144", "") 'J0071 > J0072
                    HJERRW(129, OUTCNT) = Val(myReader("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(myReader("tb1_J0072") + 0).ToString("#,0")
                    ' Strict >, so equal values fail. Example: J0071=5 with J0072=5 gives △.
                    HJERRW(289, OUTCNT) = If(myReader("tb1_J0071") + 0 > myReader("tb1_J0072") + 0, "○", "△")

                    HJERRW(50, OUTCNT) = If(myReader("tb1_J0081") + 0 <> 0 And myReader("tb1_J0082") + 0 <> 0, "EJ83145", "")  'J0081 > J0082
                    HJERRW(130, OUTCNT) = Val(myReader("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(myReader("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(myReader("tb1_J0081") + 0 > myReader("tb1_J0082") + 0, "○", "△")

                    HJERRW(51, OUTCNT) = If(myReader("tb1_J0091") + 0 <> 0 And myReader("tb1_J0092") + 0 <> 0, "EJ83146", "")  'J0091 > J0092
                    HJERRW(131, OUTCNT) = Val(myReader("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(myReader("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(myReader("tb1_J0091") + 0 > myReader("tb1_J0092") + 0, "○", "△")

                    HJERRW(52, OUTCNT) = If(myReader("tb1_J0101") + 0 <> 0 And myReader("tb1_J0102") + 0 <> 0, "EJ83147", "")  'J0101 > J0102
                    HJERRW(132, OUTCNT) = Val(myReader("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(myReader("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(myReader("tb1_J0101") + 0 > myReader("tb1_J0102") + 0, "○", "△")

                    HJERRW(53, OUTCNT) = If(myReader("tb1_J0111") + 0 <> 0 And myReader("tb1_J0112") + 0 <> 0, "EJ83148", "")  'J0111 > J0112
                    HJERRW(133, OUTCNT) = Val(myReader("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(myReader("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(myReader("tb1_J0111") + 0 > myReader("tb1_J0112") + 0, "○", "△")

                    HJERRW(54, OUTCNT) = "EJ83149"  'J0191 = J0061+J0121+J0151+J0181
                    HJERRW(134, OUTCNT) = Val(myReader("tb1_J0191") + 0).ToString("#,0")
                    ' The right value is the sum of four tb1 columns computed here. The mark in
                    ' row 294 recomputes the same sum, so both expressions must change together.
                    ' Example: 10+20+30+40=100 must equal J0191.
                    HJERRW(214, OUTCNT) = Val(myReader("tb1_J0061") + myReader("tb1_J0121") + myReader("tb1_J0151") + myReader("tb1_J0181") + 0).ToString("#,0")
                    HJERRW(294, OUTCNT) = If(myReader("tb1_J0191") + 0 = myReader("tb1_J0061") + myReader("tb1_J0121") + myReader("tb1_J0151") + myReader("tb1_J0181") + 0, "○", "×")

                    HJERRW(55, OUTCNT) = "EJ83150" 'J0192 = J0062+J0122+J0152+J0182
                    HJERRW(135, OUTCNT) = Val(myReader("tb1_J0192") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(myReader("tb1_J0062") + myReader("tb1_J0122") + myReader("tb1_J0152") + myReader("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(myReader("tb1_J0192") + 0 = myReader("tb1_J0062") + myReader("tb1_J0122") + myReader("tb1_J0152") + myReader("tb1_J0182") + 0, "○", "×")

                    ' EJ83151 to EJ83154 repeat the sign test of EJ83120 for J0133, J0143, J0163
                    ' and J0173.
                    HJERRW(56, OUTCNT) = "EJ83151" 'J0133 >= 0
                    HJERRW(136, OUTCNT) = Val(myReader("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(296, OUTCNT) = If(myReader("tb1_J0133") + 0 >= 0, "○", "△")

                    HJERRW(57, OUTCNT) = "EJ83152" 'J0143 >= 0
                    HJERRW(137, OUTCNT) = Val(myReader("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(myReader("tb1_J0143") + 0 >= 0, "○", "△")

                    HJERRW(58, OUTCNT) = "EJ83153" 'J0163 >= 0
                    HJERRW(138, OUTCNT) = Val(myReader("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(myReader("tb1_J0163") + 0 >= 0, "○", "△")

                    HJERRW(59, OUTCNT) = "EJ83154" 'J0173 >= 0
                    HJERRW(139, OUTCNT) = Val(myReader("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(myReader("tb1_J0173") + 0 >= 0, "○", "△")

                    ' EJ83155 to EJ83158 repeat the >= ordering test for the J0131/J0137,
                    ' J0141/J0147, J0161/J0167 and J0171/J0177 pairs.
                    HJERRW(60, OUTCNT) = "EJ83155" 'J0131 >= J0137
                    HJERRW(140, OUTCNT) = Val(myReader("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(myReader("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = If(myReader("tb1_J0131") + 0 >= myReader("tb1_J0137") + 0, "○", "△")

                    HJERRW(61, OUTCNT) = "EJ83156" 'J0141 >= J0147
                    HJERRW(141, OUTCNT) = Val(myReader("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(myReader("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(myReader("tb1_J0141") + 0 >= myReader("tb1_J0147") + 0, "○", "△")

                    HJERRW(62, OUTCNT) = "EJ83157" 'J0161 >= J0167
                    HJERRW(142, OUTCNT) = Val(myReader("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(myReader("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(myReader("tb1_J0161") + 0 >= myReader("tb1_J0167") + 0, "○", "△")


                    HJERRW(63, OUTCNT) = "EJ83158" 'J0171 >= J0177
                    HJERRW(143, OUTCNT) = Val(myReader("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(myReader("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(myReader("tb1_J0171") + 0 >= myReader("tb1_J0177") + 0, "○", "△")

                    'J0011 -> J0017
                    'J0021 -> J0027
                    'J0031 -> J0037
                    'J0041 -> J0047
                    'J0051 -> J0057
                    'J0161 -> J0167
                    'J0171 -> J0177
                    'J0012 -> J0017
                    'J0022 -> J0027
                    'J0032 -> J0037
                    'J0042 -> J0047
                    'J0052 -> J0057
                    'J0162 -> J0167
                    'J0172 -> J0177

                    HJERRW(64, OUTCNT) = "EJ83159"  '平均在院日数(入院)
                    ' The left value is the sum of seven tb1 J00x2 columns, compared for equality
                    ' with the tb3 difference W_J0403W. Example: 5+5+5+5+5+0+0=25 passes when
                    ' W_J0403W is 25.
                    HJERRW(144, OUTCNT) = Val(myReader("tb1_J0012") + myReader("tb1_J0022") + myReader("tb1_J0032") + myReader("tb1_J0042") + myReader("tb1_J0052") + myReader("tb1_J0162") + myReader("tb1_J0172") + 0).ToString("#,0")
                    HJERRW(224, OUTCNT) = Val(W_J0403W + 0).ToString("#,0")
                    ' The mark recomputes the seven-column sum. W_J0403W is 0 when tb3 has no row
                    ' or any of its four columns is NULL, so a non-zero tb1 sum then gives ×.
                    HJERRW(304, OUTCNT) = If(myReader("tb1_J0012") + myReader("tb1_J0022") + myReader("tb1_J0032") + myReader("tb1_J0042") + myReader("tb1_J0052") + myReader("tb1_J0162") + myReader("tb1_J0172") + 0 = W_J0403W + 0, "○", "×")


                    HJERRW(65, OUTCNT) = "EJ83160"  'H17再掲 J0017+J0027+J0037+J0047+J0057+J0137+J0147+J0167+J0177 >= J0729
                    ' W(33) is a String. Adding it to the numeric sum makes late binding convert
                    ' it to a number, and its "0" default keeps this valid when tb4 has no row.
                    ' Example: tb1 sum 100 plus tb4 sum 20 gives 120, which is compared with
                    ' J0729.
                    HJERRW(145, OUTCNT) = Val(myReader("tb1_J0017") + myReader("tb1_J0027") + myReader("tb1_J0037") + myReader("tb1_J0047") + myReader("tb1_J0057") + myReader("tb1_J0137") + myReader("tb1_J0147") + myReader("tb1_J0167") + myReader("tb1_J0177") + W(33) + 0).ToString("#,0")
                    HJERRW(225, OUTCNT) = Val(W_J0729 + 0).ToString("#,0")
                    ' >=, so the check passes when the tb1 and tb4 sums together reach tb3 J0729.
                    ' With J0729=110 the example above gives ○, and with J0729=130 it gives ×.
                    HJERRW(305, OUTCNT) = If(myReader("tb1_J0017") + myReader("tb1_J0027") + myReader("tb1_J0037") + myReader("tb1_J0047") + myReader("tb1_J0057") + myReader("tb1_J0137") + myReader("tb1_J0147") + myReader("tb1_J0167") + myReader("tb1_J0177") + W(33) + 0 >= W_J0729 + 0, "○", "×")

                    'J0072 -> J0082 -> J0092 -> J0102 -> J0112
                    HJERRW(69, OUTCNT) = "EJ83161"  'H23再掲
                    ' Row 69 follows row 65 directly, so this method assigns nothing to rows 66 to
                    ' 68 or their partners 146 to 148, 226 to 228 and 306 to 308 in this column.
                    ' The left value sums J0072, J0082, J0092, J0102 and J0112; for example
                    ' 3+4+5+6+7=25 must equal W_J0413W.
                    HJERRW(149, OUTCNT) = Val(myReader("tb1_J0072") + myReader("tb1_J0082") + myReader("tb1_J0092") + myReader("tb1_J0102") + myReader("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(229, OUTCNT) = Val(W_J0413W + 0).ToString("#,0")
                    HJERRW(309, OUTCNT) = If(myReader("tb1_J0072") + myReader("tb1_J0082") + myReader("tb1_J0092") + myReader("tb1_J0102") + myReader("tb1_J0112") + 0 = W_J0413W + 0, "○", "×")

                    HJERRW(70, OUTCNT) = "EJ83162"  'J0132+J0142
                    ' J0132 + J0142 is compared with the tb3 difference
                    ' (J0453+J0473)-(J1053+J1073). Example: 12+8=20 passes only if W_J0453W is 20.
                    HJERRW(150, OUTCNT) = Val(myReader("tb1_J0132") + myReader("tb1_J0142") + 0).ToString("#,0")
                    HJERRW(230, OUTCNT) = Val(W_J0453W + 0).ToString("#,0")
                    HJERRW(310, OUTCNT) = If(myReader("tb1_J0132") + myReader("tb1_J0142") + 0 = W_J0453W + 0, "○", "×")

                    ' The code is set only when the denominator J0011 is non-zero. With a zero
                    ' denominator the ratio is 0, the mark below is △ and row 71 stays empty.
                    HJERRW(71, OUTCNT) = If(myReader("tb1_J0011") <> 0, "EJ83163", "")
                    ' The ratio is shown with two decimals, so a zero-denominator ratio appears as
                    ' "0.00".
                    HJERRW(151, OUTCNT) = Val(W_J0012 + 0).ToString("#,0.00")
                    ' This is display text for the accepted range. The test on the next line is
                    ' 0.6 <= ratio < 0.8 on the rounded ratio, so 0.79 is the highest passing
                    ' value.
                    HJERRW(231, OUTCNT) = "0.60 ～ 0.79"
                    ' Example: J0012=3, J0011=4 gives 0.75 and ○. J0012=4, J0011=5 gives 0.80 and
                    ' △, as does 1/2 = 0.50.
                    HJERRW(311, OUTCNT) = If(W_J0012 >= 0.6 And W_J0012 < 0.8, "○", "△")

                    ' EJ83164 to EJ83171 repeat the same range test for the J002x, J003x, J004x,
                    ' J005x, J013x, J014x, J016x and J017x ratios, each coded only when its J00x1
                    ' denominator is non-zero.
                    HJERRW(72, OUTCNT) = If(myReader("tb1_J0021") <> 0, "EJ83164", "")
                    HJERRW(152, OUTCNT) = Val(W_J0022 + 0).ToString("#,0.00")
                    HJERRW(232, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(312, OUTCNT) = If(W_J0022 >= 0.6 And W_J0022 < 0.8, "○", "△")

                    HJERRW(73, OUTCNT) = If(myReader("tb1_J0031") <> 0, "EJ83165", "")
                    HJERRW(153, OUTCNT) = Val(W_J0032 + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(313, OUTCNT) = If(W_J0032 >= 0.6 And W_J0032 < 0.8, "○", "△")

                    HJERRW(74, OUTCNT) = If(myReader("tb1_J0041") <> 0, "EJ83166", "")
                    HJERRW(154, OUTCNT) = Val(W_J0042 + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(314, OUTCNT) = If(W_J0042 >= 0.6 And W_J0042 < 0.8, "○", "△")

                    HJERRW(75, OUTCNT) = If(myReader("tb1_J0051") <> 0, "EJ83167", "")
                    HJERRW(155, OUTCNT) = Val(W_J0052 + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(315, OUTCNT) = If(W_J0052 >= 0.6 And W_J0052 < 0.8, "○", "△")

                    HJERRW(76, OUTCNT) = If(myReader("tb1_J0131") <> 0, "EJ83168", "")
                    HJERRW(156, OUTCNT) = Val(W_J0132 + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(316, OUTCNT) = If(W_J0132 >= 0.6 And W_J0132 < 0.8, "○", "△")

                    HJERRW(77, OUTCNT) = If(myReader("tb1_J0141") <> 0, "EJ83169", "")
                    HJERRW(157, OUTCNT) = Val(W_J0142 + 0).ToString("#,0.00")
                    HJERRW(237, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(317, OUTCNT) = If(W_J0142 >= 0.6 And W_J0142 < 0.8, "○", "△")

                    HJERRW(78, OUTCNT) = If(myReader("tb1_J0161") <> 0, "EJ83170", "")
                    HJERRW(158, OUTCNT) = Val(W_J0162 + 0).ToString("#,0.00")
                    HJERRW(238, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(318, OUTCNT) = If(W_J0162 >= 0.6 And W_J0162 < 0.8, "○", "△")

                    HJERRW(79, OUTCNT) = If(myReader("tb1_J0171") <> 0, "EJ83171", "")
                    HJERRW(159, OUTCNT) = Val(W_J0172 + 0).ToString("#,0.00")
                    HJERRW(239, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(319, OUTCNT) = If(W_J0172 >= 0.6 And W_J0172 < 0.8, "○", "△")

                Loop
            End If
            ' Setting the variable to Nothing after disposing keeps the Finally block from
            ' disposing the same reader a second time.
            myReader.Dispose()
            myReader = Nothing
        Catch ex As Exception
            ' The method prefixes its name to the message and keeps the original exception as the
            ' inner exception, so callers see which check failed.
            Throw New Exception("J08031CHK " & ex.Message, ex)
        Finally
            ' This disposal only runs on paths where the Try block did not finish, because a
            ' normal run has already set myReader to Nothing.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
        ' True is reached only when every row was processed without an exception, including the
        ' case of no rows at all.
        J08031CHK = True
    End Function


End Class
