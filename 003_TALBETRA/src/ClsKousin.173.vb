' Recalculates derived amount columns of JISY0832 for one year and one TCD, then writes them back
' one row at a time. A single select fetches the matching rows. For each row the loop reads the
' stored amounts, fetches further amounts through Refer2 from JISY08F22B (keyed by that row's
' NENDO, TCD and HCD) and a rate from 基礎率, and derives differences, rounded shares, group totals
' and a ratio. It then issues one UPDATE keyed by PKSEQ. Which rows are chosen depends on gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the gikbn1 argument, so those globals must be set before the
' call.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports TALBETRA.ClsFunc
Imports System.Math

Partial Public Class ClsKousin
    ''' <summary>
    ''' The function either returns True or throws: it starts as False and becomes True only after
    ''' the loop ends, and every error leaves through the Catch as a new exception. gikbn1 chooses
    ''' the row filter: 0 selects one HCD, 1 selects the HCDs flagged in 保険者マスタ.
    ''' </summary>
    Public Function J07026更(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose it. If ExecuteSql2 itself
        ' throws, it stays Nothing and the Finally check skips it.
        Dim objRead As OdbcDataReader = Nothing

        J07026更 = False

        Dim strSQL_Upd As String = ""

        Dim strSQL_Read As String = ""

        ' Every column is aliased with a tb1_ prefix, and the loop reads values only through those
        ' aliases. Renaming a column here means changing the matching objRead("tb1_...") key as
        ' well.
        strSQL_Read = "select "
        strSQL_Read = strSQL_Read & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL_Read = strSQL_Read & ",tb1.NENDO as tb1_NENDO"
        strSQL_Read = strSQL_Read & ",tb1.TUKI as tb1_TUKI"
        strSQL_Read = strSQL_Read & ",tb1.TCD as tb1_TCD"
        strSQL_Read = strSQL_Read & ",tb1.HCD as tb1_HCD"
        strSQL_Read = strSQL_Read & ",tb1.DIV as tb1_DIV"
        strSQL_Read = strSQL_Read & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL_Read = strSQL_Read & ",tb1.J0001 as tb1_J0001"
        strSQL_Read = strSQL_Read & ",tb1.J0011 as tb1_J0011"
        strSQL_Read = strSQL_Read & ",tb1.J0012 as tb1_J0012"
        strSQL_Read = strSQL_Read & ",tb1.J0013 as tb1_J0013"
        strSQL_Read = strSQL_Read & ",tb1.J0015 as tb1_J0015"
        strSQL_Read = strSQL_Read & ",tb1.J0016 as tb1_J0016"
        strSQL_Read = strSQL_Read & ",tb1.J0017 as tb1_J0017"
        strSQL_Read = strSQL_Read & ",tb1.J0018 as tb1_J0018"
        strSQL_Read = strSQL_Read & ",tb1.J0019 as tb1_J0019"
        strSQL_Read = strSQL_Read & ",tb1.J0021 as tb1_J0021"
        strSQL_Read = strSQL_Read & ",tb1.J0022 as tb1_J0022"
        strSQL_Read = strSQL_Read & ",tb1.J0023 as tb1_J0023"
        strSQL_Read = strSQL_Read & ",tb1.J0025 as tb1_J0025"
        strSQL_Read = strSQL_Read & ",tb1.J0026 as tb1_J0026"
        strSQL_Read = strSQL_Read & ",tb1.J0027 as tb1_J0027"
        strSQL_Read = strSQL_Read & ",tb1.J0028 as tb1_J0028"
        strSQL_Read = strSQL_Read & ",tb1.J0029 as tb1_J0029"
        strSQL_Read = strSQL_Read & ",tb1.J0031 as tb1_J0031"
        strSQL_Read = strSQL_Read & ",tb1.J0032 as tb1_J0032"
        strSQL_Read = strSQL_Read & ",tb1.J0033 as tb1_J0033"
        strSQL_Read = strSQL_Read & ",tb1.J0035 as tb1_J0035"
        strSQL_Read = strSQL_Read & ",tb1.J0036 as tb1_J0036"
        strSQL_Read = strSQL_Read & ",tb1.J0037 as tb1_J0037"
        strSQL_Read = strSQL_Read & ",tb1.J0038 as tb1_J0038"
        strSQL_Read = strSQL_Read & ",tb1.J0039 as tb1_J0039"
        strSQL_Read = strSQL_Read & ",tb1.J0041 as tb1_J0041"
        strSQL_Read = strSQL_Read & ",tb1.J0042 as tb1_J0042"
        strSQL_Read = strSQL_Read & ",tb1.J0043 as tb1_J0043"
        strSQL_Read = strSQL_Read & ",tb1.J0045 as tb1_J0045"
        strSQL_Read = strSQL_Read & ",tb1.J0046 as tb1_J0046"
        strSQL_Read = strSQL_Read & ",tb1.J0047 as tb1_J0047"
        strSQL_Read = strSQL_Read & ",tb1.J0048 as tb1_J0048"
        strSQL_Read = strSQL_Read & ",tb1.J0049 as tb1_J0049"
        strSQL_Read = strSQL_Read & ",tb1.J0051 as tb1_J0051"
        strSQL_Read = strSQL_Read & ",tb1.J0052 as tb1_J0052"
        strSQL_Read = strSQL_Read & ",tb1.J0053 as tb1_J0053"
        strSQL_Read = strSQL_Read & ",tb1.J0055 as tb1_J0055"
        strSQL_Read = strSQL_Read & ",tb1.J0056 as tb1_J0056"
        strSQL_Read = strSQL_Read & ",tb1.J0057 as tb1_J0057"
        strSQL_Read = strSQL_Read & ",tb1.J0058 as tb1_J0058"
        strSQL_Read = strSQL_Read & ",tb1.J0059 as tb1_J0059"
        strSQL_Read = strSQL_Read & ",tb1.J0061 as tb1_J0061"
        strSQL_Read = strSQL_Read & ",tb1.J0062 as tb1_J0062"
        strSQL_Read = strSQL_Read & ",tb1.J0071 as tb1_J0071"
        strSQL_Read = strSQL_Read & ",tb1.J0072 as tb1_J0072"
        strSQL_Read = strSQL_Read & ",tb1.J0073 as tb1_J0073"
        strSQL_Read = strSQL_Read & ",tb1.J0075 as tb1_J0075"
        strSQL_Read = strSQL_Read & ",tb1.J0076 as tb1_J0076"
        strSQL_Read = strSQL_Read & ",tb1.J0078 as tb1_J0078"
        strSQL_Read = strSQL_Read & ",tb1.J0079 as tb1_J0079"
        strSQL_Read = strSQL_Read & ",tb1.J0081 as tb1_J0081"
        strSQL_Read = strSQL_Read & ",tb1.J0082 as tb1_J0082"
        strSQL_Read = strSQL_Read & ",tb1.J0083 as tb1_J0083"
        strSQL_Read = strSQL_Read & ",tb1.J0085 as tb1_J0085"
        strSQL_Read = strSQL_Read & ",tb1.J0086 as tb1_J0086"
        strSQL_Read = strSQL_Read & ",tb1.J0088 as tb1_J0088"
        strSQL_Read = strSQL_Read & ",tb1.J0089 as tb1_J0089"
        strSQL_Read = strSQL_Read & ",tb1.J0091 as tb1_J0091"
        strSQL_Read = strSQL_Read & ",tb1.J0092 as tb1_J0092"
        strSQL_Read = strSQL_Read & ",tb1.J0093 as tb1_J0093"
        strSQL_Read = strSQL_Read & ",tb1.J0095 as tb1_J0095"
        strSQL_Read = strSQL_Read & ",tb1.J0096 as tb1_J0096"
        strSQL_Read = strSQL_Read & ",tb1.J0098 as tb1_J0098"
        strSQL_Read = strSQL_Read & ",tb1.J0099 as tb1_J0099"
        strSQL_Read = strSQL_Read & ",tb1.J0101 as tb1_J0101"
        strSQL_Read = strSQL_Read & ",tb1.J0102 as tb1_J0102"
        strSQL_Read = strSQL_Read & ",tb1.J0103 as tb1_J0103"
        strSQL_Read = strSQL_Read & ",tb1.J0105 as tb1_J0105"
        strSQL_Read = strSQL_Read & ",tb1.J0106 as tb1_J0106"
        strSQL_Read = strSQL_Read & ",tb1.J0108 as tb1_J0108"
        strSQL_Read = strSQL_Read & ",tb1.J0109 as tb1_J0109"
        strSQL_Read = strSQL_Read & ",tb1.J0111 as tb1_J0111"
        strSQL_Read = strSQL_Read & ",tb1.J0112 as tb1_J0112"
        strSQL_Read = strSQL_Read & ",tb1.J0113 as tb1_J0113"
        strSQL_Read = strSQL_Read & ",tb1.J0115 as tb1_J0115"
        strSQL_Read = strSQL_Read & ",tb1.J0116 as tb1_J0116"
        strSQL_Read = strSQL_Read & ",tb1.J0118 as tb1_J0118"
        strSQL_Read = strSQL_Read & ",tb1.J0119 as tb1_J0119"
        strSQL_Read = strSQL_Read & ",tb1.J0121 as tb1_J0121"
        strSQL_Read = strSQL_Read & ",tb1.J0122 as tb1_J0122"
        strSQL_Read = strSQL_Read & ",tb1.J0131 as tb1_J0131"
        strSQL_Read = strSQL_Read & ",tb1.J0132 as tb1_J0132"
        strSQL_Read = strSQL_Read & ",tb1.J0133 as tb1_J0133"
        strSQL_Read = strSQL_Read & ",tb1.J0135 as tb1_J0135"
        strSQL_Read = strSQL_Read & ",tb1.J0136 as tb1_J0136"
        strSQL_Read = strSQL_Read & ",tb1.J0137 as tb1_J0137"
        strSQL_Read = strSQL_Read & ",tb1.J0138 as tb1_J0138"
        strSQL_Read = strSQL_Read & ",tb1.J0139 as tb1_J0139"
        strSQL_Read = strSQL_Read & ",tb1.J0141 as tb1_J0141"
        strSQL_Read = strSQL_Read & ",tb1.J0142 as tb1_J0142"
        strSQL_Read = strSQL_Read & ",tb1.J0143 as tb1_J0143"
        strSQL_Read = strSQL_Read & ",tb1.J0145 as tb1_J0145"
        strSQL_Read = strSQL_Read & ",tb1.J0146 as tb1_J0146"
        strSQL_Read = strSQL_Read & ",tb1.J0147 as tb1_J0147"
        strSQL_Read = strSQL_Read & ",tb1.J0148 as tb1_J0148"
        strSQL_Read = strSQL_Read & ",tb1.J0149 as tb1_J0149"
        strSQL_Read = strSQL_Read & ",tb1.J0151 as tb1_J0151"
        strSQL_Read = strSQL_Read & ",tb1.J0152 as tb1_J0152"
        strSQL_Read = strSQL_Read & ",tb1.J0161 as tb1_J0161"
        strSQL_Read = strSQL_Read & ",tb1.J0162 as tb1_J0162"
        strSQL_Read = strSQL_Read & ",tb1.J0163 as tb1_J0163"
        strSQL_Read = strSQL_Read & ",tb1.J0165 as tb1_J0165"
        strSQL_Read = strSQL_Read & ",tb1.J0166 as tb1_J0166"
        strSQL_Read = strSQL_Read & ",tb1.J0167 as tb1_J0167"
        strSQL_Read = strSQL_Read & ",tb1.J0168 as tb1_J0168"
        strSQL_Read = strSQL_Read & ",tb1.J0169 as tb1_J0169"
        strSQL_Read = strSQL_Read & ",tb1.J0171 as tb1_J0171"
        strSQL_Read = strSQL_Read & ",tb1.J0172 as tb1_J0172"
        strSQL_Read = strSQL_Read & ",tb1.J0173 as tb1_J0173"
        strSQL_Read = strSQL_Read & ",tb1.J0175 as tb1_J0175"
        strSQL_Read = strSQL_Read & ",tb1.J0176 as tb1_J0176"
        strSQL_Read = strSQL_Read & ",tb1.J0177 as tb1_J0177"
        strSQL_Read = strSQL_Read & ",tb1.J0178 as tb1_J0178"
        strSQL_Read = strSQL_Read & ",tb1.J0179 as tb1_J0179"
        strSQL_Read = strSQL_Read & ",tb1.J0181 as tb1_J0181"
        strSQL_Read = strSQL_Read & ",tb1.J0182 as tb1_J0182"
        strSQL_Read = strSQL_Read & ",tb1.J0191 as tb1_J0191"
        strSQL_Read = strSQL_Read & ",tb1.J0192 as tb1_J0192"
        strSQL_Read = strSQL_Read & ",tb1.J0193 as tb1_J0193"
        strSQL_Read = strSQL_Read & " from JISY0832 as tb1"
        ' gikbn1 is pasted in as a literal, so the database sees a constant test. For example,
        ' gikbn1 = 1 gives "(HCD = … and 1 = 0) or ((select SEL …) = 1 and 1= 1)". With 0, only
        ' the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, every HCD whose 保険者マスタ row for the same
        ' TCD and HCD has SEL = 1 matches. With any other value, no row matches and the function
        ' still returns True. Both branches are also limited to HCD 1–299 and to the given NENDO
        ' (compared as quoted text) and TCD.
        strSQL_Read = strSQL_Read & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and " & "  " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and " & "  " & gikbn1.ToString() & "= 1)) " & " and " & " tb1.HCD between 001 and 299 "

        Try
            ' The HasRows check below lets an empty result skip the loop entirely.
            objRead = db.ExecuteSql2(strSQL_Read)

            If objRead.HasRows Then
                ' Each iteration handles one JISY0832 row, and that row's UPDATE runs while this
                ' reader is still positioned on the same result set.
                Do While objRead.Read()

                    ' NENDO is read as a DateTime only for the 基礎率 lookup. The JISY08F22B lookups
                    ' concatenate objRead("tb1_NENDO") directly. Either way, the value reaches the
                    ' SQL text through default string conversion.
                    Dim NENDO1 As DateTime = objRead("tb1_NENDO")

                    ' Reader values are converted to Decimal implicitly, which Option Strict Off
                    ' allows. A NULL in any of these columns makes the conversion throw, which
                    ' aborts the remaining rows through the Catch below.
                    Dim J0011 As Decimal = objRead("tb1_J0011")
                    Dim J0012 As Decimal = objRead("tb1_J0012")
                    Dim J0015 As Decimal = objRead("tb1_J0015")
                    Dim J0016 As Decimal = objRead("tb1_J0016")
                    Dim J0017 As Decimal = objRead("tb1_J0017")
                    ' J1508 and J1509 come from JISY08F22B for the current NENDO, TCD and HCD.
                    ' They feed both the columns J0028/J0029 and the first-block totals
                    ' J0121/J0122, so both places receive the same fetched value.
                    Dim J1508 As Decimal = Refer2("JISY08F22B", "J1508", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                          & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") 'Refer2関数を使用　債権額
                    Dim J1509 As Decimal = Refer2("JISY08F22B", "J1509", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                   & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") 'Refer2関数を使用　収入済額

                    ' The second group follows the first group's pattern, again paired with two
                    ' JISY08F22B amounts (J2508/J2509).
                    Dim J0031 As Decimal = objRead("tb1_J0031")
                    Dim J0032 As Decimal = objRead("tb1_J0032")
                    Dim J0035 As Decimal = objRead("tb1_J0035")
                    Dim J0036 As Decimal = objRead("tb1_J0036")
                    Dim J0037 As Decimal = objRead("tb1_J0037")
                    Dim J2508 As Decimal = Refer2("JISY08F22B", "J2508", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                    & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") 'Refer2関数を使用　債権額
                    Dim J2509 As Decimal = Refer2("JISY08F22B", "J2509", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                    & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") 'Refer2関数を使用　収入済額

                    ' The third group has no JISY08F22B pair. Its amounts enter the first-block
                    ' totals directly.
                    Dim J0051 As Decimal = objRead("tb1_J0051")
                    Dim J0052 As Decimal = objRead("tb1_J0052")
                    Dim J0055 As Decimal = objRead("tb1_J0055")
                    Dim J0056 As Decimal = objRead("tb1_J0056")
                    Dim J0057 As Decimal = objRead("tb1_J0057")

                    ' In the 0071 and 0091 groups, the paid side is taken straight from J0072 and
                    ' J0092, with no add-on column. Each group is paired with its own JISY08F22B
                    ' amounts.
                    Dim J0071 As Decimal = objRead("tb1_J0071")
                    Dim J0072 As Decimal = objRead("tb1_J0072")
                    Dim J0075 As Decimal = objRead("tb1_J0075")
                    Dim J0076 As Decimal = objRead("tb1_J0076")
                    Dim J3508 As Decimal = Refer2("JISY08F22B", "J3508", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                    & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") 'Refer2関数を使用　債権額
                    Dim J3509 As Decimal = Refer2("JISY08F22B", "J3509", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                    & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") 'Refer2関数を使用　収入済額

                    Dim J0091 As Decimal = objRead("tb1_J0091")
                    Dim J0092 As Decimal = objRead("tb1_J0092")
                    Dim J0095 As Decimal = objRead("tb1_J0095")
                    Dim J0096 As Decimal = objRead("tb1_J0096")
                    Dim J4508 As Decimal = Refer2("JISY08F22B", "J4508", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                    & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") 'Refer2関数を使用　債権額
                    Dim J4509 As Decimal = Refer2("JISY08F22B", "J4509", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                    & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") 'Refer2関数を使用　収入済額

                    ' The 0111 group closes the second block of totals (J0121a/J0122a) and has no
                    ' JISY08F22B pair.
                    Dim J0111 As Decimal = objRead("tb1_J0111")
                    Dim J0112 As Decimal = objRead("tb1_J0112")
                    Dim J0115 As Decimal = objRead("tb1_J0115")
                    Dim J0116 As Decimal = objRead("tb1_J0116")

                    ' The 0131 and 0141 groups are combined into J0151/J0152. Only the 0131 side
                    ' gets the rate-based treatment.
                    Dim J0131 As Decimal = objRead("tb1_J0131")
                    Dim J0132 As Decimal = objRead("tb1_J0132")
                    Dim J0135 As Decimal = objRead("tb1_J0135")
                    Dim J0136 As Decimal = objRead("tb1_J0136")
                    Dim J0141 As Decimal = objRead("tb1_J0141")
                    Dim J0142 As Decimal = objRead("tb1_J0142")
                    Dim J0145 As Decimal = objRead("tb1_J0145")
                    Dim J0146 As Decimal = objRead("tb1_J0146")
                    Dim J0147 As Decimal = objRead("tb1_J0147")

                    ' The 0161 and 0171 groups are combined into J0181/J0182. Only the 0161 side
                    ' gets the rate-based treatment.
                    Dim J0161 As Decimal = objRead("tb1_J0161")
                    Dim J0162 As Decimal = objRead("tb1_J0162")
                    Dim J0165 As Decimal = objRead("tb1_J0165")
                    Dim J0166 As Decimal = objRead("tb1_J0166")
                    Dim J0171 As Decimal = objRead("tb1_J0171")
                    Dim J0172 As Decimal = objRead("tb1_J0172")
                    Dim J0175 As Decimal = objRead("tb1_J0175")
                    Dim J0176 As Decimal = objRead("tb1_J0176")
                    Dim J0177 As Decimal = objRead("tb1_J0177")

                    ' The rate comes from 基礎率 for year NENDO1 with 区分コード 09. It is used in both
                    ' J0148 and J0169 and is also written back to column J0001 of the row.
                    Dim J0001 As Decimal = Refer2("基礎率", "率", "年度 = '" & NENDO1 & "' And " & "区分コード = 09", "")
                    ' Each group follows the same pattern: the balance is the first amount minus
                    ' the fifth, and the paid side is the second amount plus the seventh.
                    Dim J0018 As Decimal = J0011 - J0015
                    Dim J0019 As Decimal = J0012 + J0017
                    Dim J0038 As Decimal = J0031 - J0035
                    ' J0039 is 90% of J0038, rounded to a whole number with halves away from zero,
                    ' plus J0037. For example, J0038 = 1005 gives 904.5 → 905, and with J0037 = 20
                    ' the result is 925. The rounded value is formatted with group separators and
                    ' converted back to Decimal implicitly.
                    Dim J0039 As Decimal = String.Format("{0:###,###,###,##0}", Math.Round(J0038 * 9 / 10, 0, MidpointRounding.AwayFromZero)) + J0037
                    Dim J0058 As Decimal = J0051 - J0055
                    Dim J0059 As Decimal = String.Format("{0:###,###,###,##0}", Math.Round(J0058 * 9 / 10, 0, MidpointRounding.AwayFromZero)) + J0057
                    ' J0121 and J0122 total the first three groups together with the 1508/1509 and
                    ' 2508/2509 pairs. In the UPDATE they are written to columns J0061 and J0062,
                    ' not to J0121/J0122.
                    Dim J0121 As Decimal = J0018 + J1508 + J0038 + J2508 + J0058
                    Dim J0122 As Decimal = J0019 + J1509 + J0039 + J2509 + J0059
                    Dim J0078 As Decimal = J0071 - J0075
                    ' The locals J3504 and J4504 hold J0072 and J0092. They are separate from the
                    ' JISY08F22B columns J3504 and J4504, which are read later for J0085 and
                    ' J0105.
                    Dim J3504 As Decimal = J0072
                    Dim J0098 As Decimal = J0091 - J0095
                    Dim J4504 As Decimal = J0092
                    Dim J0118 As Decimal = J0111 - J0115
                    Dim J0119 As Decimal = J0112
                    ' J0121a and J0122a total the 0071, 0091 and 0111 groups together with their
                    ' JISY08F22B pairs. These are the values the UPDATE writes to columns J0121
                    ' and J0122.
                    Dim J0121a As Decimal = J0078 + J3508 + J0098 + J4508 + J0118
                    Dim J0122a As Decimal = J3504 + J3509 + J4504 + J4509 + J0119
                    Dim J0138 As Decimal = J0131 - J0135
                    ' J0148 is round(J0138 × 0.9) plus round(J0138 × J0001), with each part
                    ' rounded separately. For example, J0138 = 1005 and J0001 = 0.05 give 904.5 →
                    ' 905 and 50.25 → 50, so J0148 = 955. This local is written to column J0139.
                    Dim J0138Round As Decimal = String.Format("{0:###,###,###,##0}", Math.Round(J0138 * 9 / 10, 0, MidpointRounding.AwayFromZero))
                    Dim J0148SanbGan As Decimal = String.Format("{0:###,###,###,##0}", Math.Round(J0138 * J0001, 0, MidpointRounding.AwayFromZero))
                    Dim J0148 As Decimal = J0138Round + J0148SanbGan

                    ' J0148a is the 0141 balance. It is the value written to column J0148, so the
                    ' column J0148 differs from the local J0148.
                    Dim J0148a As Decimal = J0141 - J0145
                    Dim J0149 As Decimal = J0142 + J0147


                    ' J0151 adds the two balances. J0152 adds the rate-based J0148 to the 0141
                    ' paid side.
                    Dim J0151 As Decimal = J0138 + J0148a
                    Dim J0152 As Decimal = J0148 + J0149


                    ' Unlike J0148, J0169 rounds once over the combined factor 0.9 + J0001. The
                    ' Double literal makes the product a Double, which CDec returns to Decimal
                    ' before rounding. For example, J0168 = 1005 and J0001 = 0.05 give 954.75 →
                    ' 955.
                    Dim J0168 As Decimal = J0161 - J0165
                    Dim J0169 As Decimal = String.Format("{0:###,###,###,##0}", Math.Round(CDec(J0168 * (0.9 + J0001)), 0, MidpointRounding.AwayFromZero))
                    Dim J0178 As Decimal = J0171 - J0175
                    Dim J0179 As Decimal = J0172 + J0177
                    ' J0181/J0182 combine the 0161 and 0171 groups the same way J0151/J0152
                    ' combine the 0131 and 0141 groups.
                    Dim J0181 As Decimal = J0168 + J0178
                    Dim J0182 As Decimal = J0169 + J0179
                    ' The grand totals add the four subtotals. After the SET list, J0193 becomes
                    ' J0192 / J0191 rounded to 8 places with halves to even, or 0 when J0191 is 0.
                    ' For example, 3 / 7 gives 0.42857143.
                    Dim J0191 As Decimal = J0121 + J0121a + J0151 + J0181
                    Dim J0192 As Decimal = J0122 + J0122a + J0152 + J0182

                    '------------------------'2022.05.01

                    strSQL_Upd = "UPDATE JISY0832 SET "
                    ' In each SET item, arithmetic binds tighter than &, so an expression such as
                    ' J0011 - J0012 - J0015 - J0016 is computed before it is joined to the text.
                    ' Decimals become SQL text by default string conversion.
                    strSQL_Upd += " J0001 = " & " " & J0001 & vbNullString & ""
                    ' Each group's remainder column (J0013, J0033, …) subtracts the first four
                    ' stored amounts. These remainders are only written back and never enter the
                    ' totals.
                    strSQL_Upd += ",J0013 = " & " " & J0011 - J0012 - J0015 - J0016 & vbNullString & "" '代入
                    strSQL_Upd += ",J0018 = " & " " & J0011 - J0015 & vbNullString & "" '代入
                    strSQL_Upd += ",J0019 = " & " " & J0012 + J0017 & vbNullString & "" '代入
                    ' Columns J0021–J0027 are copied one by one from J1501–J1506 of JISY08F22B for
                    ' the same NENDO, TCD and HCD, using one Refer2 call per column.
                    strSQL_Upd += ",J0021 = " & " " & Refer2("JISY08F22B", "J1501", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0022 = " & " " & Refer2("JISY08F22B", "J1502", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0023 = " & " " & Refer2("JISY08F22B", "J1503", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0025 = " & " " & Refer2("JISY08F22B", "J1504", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0026 = " & " " & Refer2("JISY08F22B", "J1505", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0027 = " & " " & Refer2("JISY08F22B", "J1506", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    ' These columns reuse the values fetched before the calculations, so they
                    ' match what went into the totals.
                    strSQL_Upd += ",J0028 = " & " " & J1508 & vbNullString & "" '代入
                    strSQL_Upd += ",J0029 = " & " " & J1509 & vbNullString & "" '代入

                    strSQL_Upd += ",J0033 = " & " " & J0031 - J0032 - J0035 - J0036 & vbNullString & "" '代入
                    strSQL_Upd += ",J0038 = " & " " & J0031 - J0035 & vbNullString & "" '代入
                    ' J0039 and J0059 receive the rounded 90%-plus values computed above, not a
                    ' plain sum.
                    strSQL_Upd += ",J0039 = " & " " & J0039 & vbNullString & "" '代入
                    ' Columns J0041–J0047 are copied from J2501–J2506 in the same way as the first
                    ' group.
                    strSQL_Upd += ",J0041 = " & " " & Refer2("JISY08F22B", "J2501", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0042 = " & " " & Refer2("JISY08F22B", "J2502", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0043 = " & " " & Refer2("JISY08F22B", "J2503", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0045 = " & " " & Refer2("JISY08F22B", "J2504", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0046 = " & " " & Refer2("JISY08F22B", "J2505", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0047 = " & " " & Refer2("JISY08F22B", "J2506", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0048 = " & " " & J2508 & vbNullString & "" '代入
                    strSQL_Upd += ",J0049 = " & " " & J2509 & vbNullString & "" '代入

                    strSQL_Upd += ",J0053 = " & " " & J0051 - J0052 - J0055 - J0056 & vbNullString & "" '代入
                    strSQL_Upd += ",J0058 = " & " " & J0051 - J0055 & vbNullString & "" '代入
                    strSQL_Upd += ",J0059 = " & " " & J0059 & vbNullString & "" '代入

                    ' Columns J0061 and J0062 repeat the expressions of the locals J0121 and
                    ' J0122, which are the first-block totals.
                    strSQL_Upd += ",J0061 = " & " " & J0018 + J1508 + J0038 + J2508 + J0058 & vbNullString & "" '代入
                    strSQL_Upd += ",J0062 = " & " " & J0019 + J1509 + J0039 + J2509 + J0059 & vbNullString & "" '代入

                    strSQL_Upd += ",J0073 = " & " " & J0071 - J0072 - J0075 - J0076 & vbNullString & "" '代入
                    strSQL_Upd += ",J0078 = " & " " & J0071 - J0075 & vbNullString & "" '代入
                    ' In the 0071, 0091 and 0111 groups, the paid column (J0079, J0099, J0119) is
                    ' just the second stored amount.
                    strSQL_Upd += ",J0079 = " & " " & J0072 & vbNullString & "" '代入
                    strSQL_Upd += ",J0081 = " & " " & Refer2("JISY08F22B", "J3501", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0082 = " & " " & Refer2("JISY08F22B", "J3502", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0083 = " & " " & Refer2("JISY08F22B", "J3503", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    ' J0085 reads the JISY08F22B column J3504 through Refer2, not the local J3504.
                    ' J0105 follows the same rule with J4504.
                    strSQL_Upd += ",J0085 = " & " " & Refer2("JISY08F22B", "J3504", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0086 = " & " " & Refer2("JISY08F22B", "J3505", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入

                    strSQL_Upd += ",J0088 = " & " " & J3508 & vbNullString & "" '代入
                    strSQL_Upd += ",J0089 = " & " " & J3509 & vbNullString & "" '代入

                    strSQL_Upd += ",J0093 = " & " " & J0091 - J0092 - J0095 - J0096 & vbNullString & "" '代入
                    strSQL_Upd += ",J0098 = " & " " & J0091 - J0095 & vbNullString & "" '代入
                    strSQL_Upd += ",J0099 = " & " " & J0092 & vbNullString & "" '代入

                    ' Columns J0101–J0106 are copied from J4501–J4505 in the same way as
                    ' J0081–J0086.
                    strSQL_Upd += ",J0101 = " & " " & Refer2("JISY08F22B", "J4501", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0102 = " & " " & Refer2("JISY08F22B", "J4502", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0103 = " & " " & Refer2("JISY08F22B", "J4503", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0105 = " & " " & Refer2("JISY08F22B", "J4504", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入
                    strSQL_Upd += ",J0106 = " & " " & Refer2("JISY08F22B", "J4505", "NENDO = '" & objRead("tb1_NENDO") & "'" & " And " & "TCD" & " = " & objRead("tb1_TCD") _
                           & " And " & "HCD" & " = " & objRead("tb1_HCD"), "") & vbNullString & "" '代入

                    strSQL_Upd += ",J0108 = " & " " & J4508 & vbNullString & "" '代入
                    strSQL_Upd += ",J0109 = " & " " & J4509 & vbNullString & "" '代入

                    strSQL_Upd += ",J0113 = " & " " & J0111 - J0112 - J0115 - J0116 & vbNullString & "" '代入
                    strSQL_Upd += ",J0118 = " & " " & J0111 - J0115 & vbNullString & "" '代入
                    strSQL_Upd += ",J0119 = " & " " & J0112 & vbNullString & "" '代入

                    ' Columns J0121 and J0122 receive the second-block totals, that is, the locals
                    ' J0121a and J0122a.
                    strSQL_Upd += ",J0121 = " & " " & J0078 + J3508 + J0098 + J4508 + J0118 & vbNullString & "" '代入
                    strSQL_Upd += ",J0122 = " & " " & J3504 + J3509 + J4504 + J4509 + J0119 & vbNullString & "" '代入

                    strSQL_Upd += ",J0133 = " & " " & J0131 - J0132 - J0135 - J0136 & vbNullString & "" '代入
                    strSQL_Upd += ",J0138 = " & " " & J0131 - J0135 & vbNullString & "" '代入
                    ' Column J0139 receives the local J0148, the separately rounded 90% share plus
                    ' the rate share.
                    strSQL_Upd += ",J0139 = " & " " & J0148 & vbNullString & "" '代入

                    strSQL_Upd += ",J0143 = " & " " & J0141 - J0142 - J0145 - J0146 & vbNullString & "" '代入
                    ' Column J0148 receives J0141 − J0145 (the local J0148a). Column J0151 uses
                    ' this value, while column J0152 uses the local J0148.
                    strSQL_Upd += ",J0148 = " & " " & J0141 - J0145 & vbNullString & "" '代入
                    strSQL_Upd += ",J0149 = " & " " & J0142 + J0147 & vbNullString & "" '代入

                    strSQL_Upd += ",J0151 = " & " " & J0138 + J0148a & vbNullString & "" '代入
                    strSQL_Upd += ",J0152 = " & " " & J0148 + J0149 & vbNullString & "" '代入

                    strSQL_Upd += ",J0163 = " & " " & J0161 - J0162 - J0165 - J0166 & vbNullString & "" '代入
                    strSQL_Upd += ",J0168 = " & " " & J0161 - J0165 & vbNullString & "" '代入
                    ' Column J0169 receives the single-rounded value with the factor 0.9 + J0001.
                    strSQL_Upd += ",J0169 = " & " " & J0169 & vbNullString & "" '代入

                    strSQL_Upd += ",J0173 = " & " " & J0171 - J0172 - J0175 - J0176 & vbNullString & "" '代入
                    strSQL_Upd += ",J0178 = " & " " & J0171 - J0175 & vbNullString & "" '代入
                    strSQL_Upd += ",J0179 = " & " " & J0172 + J0177 & vbNullString & "" '代入

                    strSQL_Upd += ",J0181 = " & " " & J0168 + J0178 & vbNullString & "" '代入
                    strSQL_Upd += ",J0182 = " & " " & J0169 + J0179 & vbNullString & "" '代入

                    ' The grand totals are written here. The ratio column J0193 and the PKSEQ
                    ' condition are then appended, so each statement changes only the current row.
                    strSQL_Upd += ",J0191 = " & " " & J0121 + J0121a + J0151 + J0181 & vbNullString & "" '代入
                    strSQL_Upd += ",J0192 = " & " " & J0122 + J0122a + J0152 + J0182 & vbNullString & "" '代入


                    '------------------------------------
                    strSQL_Upd += ",J0193 = " & " " & If(J0191 = 0, 0, String.Format("{0:###########0.00000000}", Math.Round(J0192 / J0191, 8, MidpointRounding.ToEven)))

                    '------------------------------------

                    strSQL_Upd += " where PKSEQ = " & objRead("tb1_PKSEQ") & ";"


                    ' Each row's UPDATE runs immediately. This method issues no rollback, so rows
                    ' updated before a failure stay updated.
                    db.ExecuteSql(strSQL_Upd)
                Loop
            End If

            ' Reached after the last row, or at once when the select returned nothing.
            J07026更 = True

        Catch ex As Exception
            ' The method name is prepended to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J07026更 " & ex.Message, ex)
        Finally

            ' The reader is released on every path, including after an exception thrown inside the
            ' loop.
            If objRead IsNot Nothing Then
                objRead.Dispose()
            End If

        End Try

    End Function


End Class
