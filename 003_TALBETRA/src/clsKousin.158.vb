' Recomputes the derived columns of selected JISY082 rows and writes them back one row at a time.
' A SELECT picks rows by year, TCD and HCD. For each row the loop reads stored amounts from the
' reader HB and pulls more amounts from JISY08F12A, plus one rate from 基礎率, through Refer2. It
' then works out per-line differences and flag-controlled pairs, group subtotals, two grand totals
' and their ratio, and sends one UPDATE keyed on PKSEQ before reading the next row. Any exception
' is rethrown with the function name prefixed, and the reader is disposed in Finally.
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses the row set: 0 takes only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every
    ''' HCD whose 保険者マスタ.SEL is 1. Any other value makes both OR branches false, so no row is
    ''' selected. The result is True once the loop finishes, and an error surfaces as a thrown
    ''' exception instead of False.
    ''' </summary>
    Public Function J07015更(ByVal gikbn1 As Integer) As Boolean
        ' HB starts as Nothing so that Finally can tell whether ExecuteSql2 ever returned a reader
        ' before disposing it.
        Dim HB As OdbcDataReader = Nothing
        ' rtn is only set to True on the successful path, and any error leaves the function
        ' through the rethrow.
        Dim rtn As Boolean = False
        Dim strSQL As String = ""
        ' Every column gets a tb1_ alias, and the loop reads values by those alias strings. Adding
        ' or renaming a column here needs the matching HB.Item key changed as well.
        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0018 as tb1_J0018"
        strSQL += ",tb1.J0019 as tb1_J0019"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0025 as tb1_J0025"
        strSQL += ",tb1.J0026 as tb1_J0026"
        strSQL += ",tb1.J0027 as tb1_J0027"
        strSQL += ",tb1.J0028 as tb1_J0028"
        strSQL += ",tb1.J0029 as tb1_J0029"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0033 as tb1_J0033"
        strSQL += ",tb1.J0035 as tb1_J0035"
        strSQL += ",tb1.J0036 as tb1_J0036"
        strSQL += ",tb1.J0037 as tb1_J0037"
        strSQL += ",tb1.J0038 as tb1_J0038"
        strSQL += ",tb1.J0039 as tb1_J0039"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0043 as tb1_J0043"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += ",tb1.J0046 as tb1_J0046"
        strSQL += ",tb1.J0047 as tb1_J0047"
        strSQL += ",tb1.J0048 as tb1_J0048"
        strSQL += ",tb1.J0049 as tb1_J0049"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0053 as tb1_J0053"
        strSQL += ",tb1.J0055 as tb1_J0055"
        strSQL += ",tb1.J0056 as tb1_J0056"
        strSQL += ",tb1.J0057 as tb1_J0057"
        strSQL += ",tb1.J0058 as tb1_J0058"
        strSQL += ",tb1.J0059 as tb1_J0059"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0073 as tb1_J0073"
        strSQL += ",tb1.J0075 as tb1_J0075"
        strSQL += ",tb1.J0076 as tb1_J0076"
        strSQL += ",tb1.J0078 as tb1_J0078"
        strSQL += ",tb1.J0079 as tb1_J0079"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0083 as tb1_J0083"
        strSQL += ",tb1.J0085 as tb1_J0085"
        strSQL += ",tb1.J0086 as tb1_J0086"
        strSQL += ",tb1.J0088 as tb1_J0088"
        strSQL += ",tb1.J0089 as tb1_J0089"
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0095 as tb1_J0095"
        strSQL += ",tb1.J0096 as tb1_J0096"
        strSQL += ",tb1.J0098 as tb1_J0098"
        strSQL += ",tb1.J0099 as tb1_J0099"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0103 as tb1_J0103"
        strSQL += ",tb1.J0105 as tb1_J0105"
        strSQL += ",tb1.J0106 as tb1_J0106"
        strSQL += ",tb1.J0108 as tb1_J0108"
        strSQL += ",tb1.J0109 as tb1_J0109"
        strSQL += ",tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0113 as tb1_J0113"
        strSQL += ",tb1.J0115 as tb1_J0115"
        strSQL += ",tb1.J0116 as tb1_J0116"
        strSQL += ",tb1.J0118 as tb1_J0118"
        strSQL += ",tb1.J0119 as tb1_J0119"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0133 as tb1_J0133"
        strSQL += ",tb1.J0135 as tb1_J0135"
        strSQL += ",tb1.J0136 as tb1_J0136"
        strSQL += ",tb1.J0137 as tb1_J0137"
        strSQL += ",tb1.J0138 as tb1_J0138"
        strSQL += ",tb1.J0139 as tb1_J0139"
        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0143 as tb1_J0143"
        strSQL += ",tb1.J0145 as tb1_J0145"
        strSQL += ",tb1.J0146 as tb1_J0146"
        strSQL += ",tb1.J0147 as tb1_J0147"
        strSQL += ",tb1.J0148 as tb1_J0148"
        strSQL += ",tb1.J0149 as tb1_J0149"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += ",tb1.J0161 as tb1_J0161"
        strSQL += ",tb1.J0162 as tb1_J0162"
        strSQL += ",tb1.J0163 as tb1_J0163"
        strSQL += ",tb1.J0165 as tb1_J0165"
        strSQL += ",tb1.J0166 as tb1_J0166"
        strSQL += ",tb1.J0167 as tb1_J0167"
        strSQL += ",tb1.J0168 as tb1_J0168"
        strSQL += ",tb1.J0169 as tb1_J0169"
        strSQL += ",tb1.J0171 as tb1_J0171"
        strSQL += ",tb1.J0172 as tb1_J0172"
        strSQL += ",tb1.J0173 as tb1_J0173"
        strSQL += ",tb1.J0175 as tb1_J0175"
        strSQL += ",tb1.J0176 as tb1_J0176"
        strSQL += ",tb1.J0177 as tb1_J0177"
        strSQL += ",tb1.J0178 as tb1_J0178"
        strSQL += ",tb1.J0179 as tb1_J0179"
        strSQL += ",tb1.J0181 as tb1_J0181"
        strSQL += ",tb1.J0182 as tb1_J0182"
        strSQL += ",tb1.J0191 as tb1_J0191"
        strSQL += ",tb1.J0192 as tb1_J0192"
        strSQL += ",tb1.J0193 as tb1_J0193"
        ' Each of 入力フラグ01 to 入力フラグ10 governs one pair of columns. At 0 the pair is recomputed from
        ' the raw amounts, and at any other value the stored pair is kept.
        strSQL += ",tb1.入力フラグ01 as tb1_入力フラグ01"
        strSQL += ",tb1.入力フラグ02 as tb1_入力フラグ02"
        strSQL += ",tb1.入力フラグ03 as tb1_入力フラグ03"
        strSQL += ",tb1.入力フラグ04 as tb1_入力フラグ04"
        strSQL += ",tb1.入力フラグ05 as tb1_入力フラグ05"
        strSQL += ",tb1.入力フラグ06 as tb1_入力フラグ06"
        strSQL += ",tb1.入力フラグ07 as tb1_入力フラグ07"
        strSQL += ",tb1.入力フラグ08 as tb1_入力フラグ08"
        strSQL += ",tb1.入力フラグ09 as tb1_入力フラグ09"
        strSQL += ",tb1.入力フラグ10 as tb1_入力フラグ10"
        strSQL += " from JISY082 as tb1"
        ' Example with gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5: the first branch becomes "HCD = 5 and 0 =
        ' 0" and the second ends in "0= 1", so only HCD 5 matches. With gikbn1 = 1 the first
        ' branch is false, and a row matches when its 保険者マスタ SEL is 1. NENDO is compared as a
        ' quoted string, TCD and HCD as bare numbers, and HCD is further limited to 1 through 299.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
               "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
               "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" & _
               " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" & _
               "  and   " & gikbn1.ToString & "= 1))" & _
               "  and  tb1.HCD between 001 and 299 "

        Try
            ' The reader returned here is kept open for the whole loop and released in Finally.
            HB = db.ExecuteSql2(strSQL)
            '
            If HB.HasRows = True Then

                ' Each pass handles exactly one JISY082 row and finishes its UPDATE before Read
                ' moves on.
                Do Until HB.Read = False
                    '
                    ' 変数宣言
                    '
                    Dim strSQL2 As String
                    '
                    Dim dNendo As Date = HB.Item("tb1_NENDO")

                    ' The aGk_ values are stored amounts taken straight from the row. A NULL in
                    ' any of these columns fails the Decimal conversion and aborts the whole run.
                    Dim aGk_J11 As Decimal = HB.Item("tb1_J0011")
                    Dim aGk_J12 As Decimal = HB.Item("tb1_J0012")
                    Dim aGk_J15 As Decimal = HB.Item("tb1_J0015")
                    Dim aGk_J16 As Decimal = HB.Item("tb1_J0016")
                    Dim aGk_J17 As Decimal = HB.Item("tb1_J0017")
                    ' The aRk_ values J28/J29, J48/J49, J88/J89 and J108/J109 do not come from
                    ' JISY082. They are fetched through Refer2 from JISY08F12A (columns
                    ' J1508/J1509, J2508/J2509, J3508/J3509, J4508/J4509) with a condition on the
                    ' current row's NENDO, TCD and HCD.
                    Dim aRk_J28 As Decimal = Refer2("JISY08F12A", "J1508", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    Dim aRk_J29 As Decimal = Refer2("JISY08F12A", "J1509", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    Dim aGk_J31 As Decimal = HB.Item("tb1_J0031")
                    Dim aGk_J32 As Decimal = HB.Item("tb1_J0032")
                    Dim aGk_J35 As Decimal = HB.Item("tb1_J0035")
                    Dim aGk_J36 As Decimal = HB.Item("tb1_J0036")
                    Dim aGk_J37 As Decimal = HB.Item("tb1_J0037")
                    Dim aRk_J48 As Decimal = Refer2("JISY08F12A", "J2508", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    Dim aRk_J49 As Decimal = Refer2("JISY08F12A", "J2509", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    Dim aGk_J51 As Decimal = HB.Item("tb1_J0051")
                    Dim aGk_J52 As Decimal = HB.Item("tb1_J0052")
                    Dim aGk_J55 As Decimal = HB.Item("tb1_J0055")
                    Dim aGk_J56 As Decimal = HB.Item("tb1_J0056")
                    Dim aGk_J57 As Decimal = HB.Item("tb1_J0057")
                    Dim aGk_J71 As Decimal = HB.Item("tb1_J0071")
                    Dim aGk_J72 As Decimal = HB.Item("tb1_J0072")
                    Dim aGk_J75 As Decimal = HB.Item("tb1_J0075")
                    Dim aGk_J76 As Decimal = HB.Item("tb1_J0076")
                    Dim aRk_J88 As Decimal = Refer2("JISY08F12A", "J3508", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    Dim aRk_J89 As Decimal = Refer2("JISY08F12A", "J3509", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    Dim aGk_J91 As Decimal = HB.Item("tb1_J0091")
                    Dim aGk_J92 As Decimal = HB.Item("tb1_J0092")
                    Dim aGk_J95 As Decimal = HB.Item("tb1_J0095")
                    Dim aGk_J96 As Decimal = HB.Item("tb1_J0096")
                    Dim aRk_J108 As Decimal = Refer2("JISY08F12A", "J4508", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    Dim aRk_J109 As Decimal = Refer2("JISY08F12A", "J4509", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    Dim aGk_J111 As Decimal = HB.Item("tb1_J0111")
                    Dim aGk_J112 As Decimal = HB.Item("tb1_J0112")
                    Dim aGk_J115 As Decimal = HB.Item("tb1_J0115")
                    Dim aGk_J116 As Decimal = HB.Item("tb1_J0116")
                    Dim aGk_J131 As Decimal = HB.Item("tb1_J0131")
                    Dim aGk_J132 As Decimal = HB.Item("tb1_J0132")
                    Dim aGk_J135 As Decimal = HB.Item("tb1_J0135")
                    Dim aGk_J136 As Decimal = HB.Item("tb1_J0136")
                    Dim aGk_J141 As Decimal = HB.Item("tb1_J0141")
                    Dim aGk_J142 As Decimal = HB.Item("tb1_J0142")
                    Dim aGk_J145 As Decimal = HB.Item("tb1_J0145")
                    Dim aGk_J146 As Decimal = HB.Item("tb1_J0146")
                    Dim aGk_J147 As Decimal = HB.Item("tb1_J0147")
                    Dim aGk_J161 As Decimal = HB.Item("tb1_J0161")
                    Dim aGk_J162 As Decimal = HB.Item("tb1_J0162")
                    Dim aGk_J165 As Decimal = HB.Item("tb1_J0165")
                    Dim aGk_J166 As Decimal = HB.Item("tb1_J0166")
                    Dim aGk_J171 As Decimal = HB.Item("tb1_J0171")
                    Dim aGk_J172 As Decimal = HB.Item("tb1_J0172")
                    Dim aGk_J175 As Decimal = HB.Item("tb1_J0175")
                    Dim aGk_J176 As Decimal = HB.Item("tb1_J0176")
                    Dim aGk_J177 As Decimal = HB.Item("tb1_J0177")
                    '
                    Dim aRk_J01 As Decimal = Refer2("基礎率", "率", "年度 = '" & dNendo & "' And 区分コード = 09", "")
                    '
                    Dim aRk_J18 As Decimal = If(HB.Item("tb1_入力フラグ01") = 0, aGk_J11 - aGk_J15, HB.Item("tb1_J0018"))
                    ' With 入力フラグ01 at 0, J18 = J11 - J15 and J19 = J12 + J17. For example, J11
                    ' 1000, J15 200, J12 300 and J17 50 give 800 and 350; otherwise the stored
                    ' J0018 and J0019 are reused.
                    Dim aRk_J19 As Decimal = If(HB.Item("tb1_入力フラグ01") = 0, aGk_J12 + aGk_J17, HB.Item("tb1_J0019"))

                    Dim aRk_J38 As Decimal = If(HB.Item("tb1_入力フラグ02") = 0, aGk_J31 - aGk_J35, HB.Item("tb1_J0038"))
                    ' J39 is 70% of J38 rounded to a whole number away from zero, plus J37. For
                    ' example, J38 = 1235 gives 864.5, which rounds to 865, and J37 = 40 makes
                    ' 905; J38 = -1235 gives -865. The arithmetic stays in Decimal, so the half is
                    ' exact.
                    Dim aRk_J39 As Decimal = If(HB.Item("tb1_入力フラグ02") = 0, Round(aRk_J38 * 7 / 10, 0, MidpointRounding.AwayFromZero) + aGk_J37, HB.Item("tb1_J0039"))

                    Dim aRk_J58 As Decimal = If(HB.Item("tb1_入力フラグ03") = 0, aGk_J51 - aGk_J55, HB.Item("tb1_J0058"))
                    ' Same rule for the 入力フラグ03 pair, built from J51, J55 and J57.
                    Dim aRk_J59 As Decimal = If(HB.Item("tb1_入力フラグ03") = 0, Round(aRk_J58 * 7 / 10, 0, MidpointRounding.AwayFromZero) + aGk_J57, HB.Item("tb1_J0059"))

                    ' First group subtotals. They add the three flag-controlled pairs and the two
                    ' JISY08F12A pairs, and the looked-up pairs are included whatever the flags
                    ' say.
                    Dim cJ0061 As Decimal = aRk_J18 + aRk_J28 + aRk_J38 + aRk_J48 + aRk_J58
                    Dim cJ0062 As Decimal = aRk_J19 + aRk_J29 + aRk_J39 + aRk_J49 + aRk_J59

                    Dim aRk_J78 As Decimal = If(HB.Item("tb1_入力フラグ04") = 0, aGk_J71 - aGk_J75, HB.Item("tb1_J0078"))
                    ' With 入力フラグ04 at 0, J79 is just J72, with no rate and no rounding, unlike the
                    ' J39 and J59 rule.
                    Dim aRk_J79 As Decimal = If(HB.Item("tb1_入力フラグ04") = 0, aGk_J72, HB.Item("tb1_J0079"))

                    Dim aRk_J98 As Decimal = If(HB.Item("tb1_入力フラグ05") = 0, aGk_J91 - aGk_J95, HB.Item("tb1_J0098"))
                    ' Same pattern as the 入力フラグ04 pair, using J91, J92 and J95.
                    Dim aRk_J99 As Decimal = If(HB.Item("tb1_入力フラグ05") = 0, aGk_J92, HB.Item("tb1_J0099"))

                    Dim aRk_J118 As Decimal = If(HB.Item("tb1_入力フラグ06") = 0, aGk_J111 - aGk_J115, HB.Item("tb1_J0118"))
                    ' Same pattern again, using J111, J112 and J115.
                    Dim aRk_J119 As Decimal = If(HB.Item("tb1_入力フラグ06") = 0, aGk_J112, HB.Item("tb1_J0119"))

                    ' Second group subtotals, mixing three flag pairs with the JISY08F12A pairs
                    ' J88/J89 and J108/J109.
                    Dim cJ0121 As Decimal = aRk_J78 + aRk_J88 + aRk_J98 + aRk_J108 + aRk_J118
                    Dim cJ0122 As Decimal = aRk_J79 + aRk_J89 + aRk_J99 + aRk_J109 + aRk_J119

                    Dim aRk_J138 As Decimal = If(HB.Item("tb1_入力フラグ07") = 0, aGk_J131 - aGk_J135, HB.Item("tb1_J0138"))
                    ' Both parts are computed even when 入力フラグ07 is nonzero, but they are used only
                    ' when the flag is 0.
                    Dim cJ0139A As Decimal = Round(aRk_J138 * 7 / 10, 0, MidpointRounding.AwayFromZero)
                    ' aRk_J01 is the 率 that Refer2 returns from 基礎率 for this year with 区分コード 09.
                    ' Each part is rounded separately before adding. For example, J138 = 5 with a
                    ' rate of 0.1 gives 3.5→4 and 0.5→1, so J139 = 5, whereas a single rounding of
                    ' 5 × 0.8 would give 4.
                    Dim cJ0139B As Decimal = Round(aRk_J138 * aRk_J01, 0, MidpointRounding.AwayFromZero)
                    Dim aRk_J139 As Decimal = If(HB.Item("tb1_入力フラグ07") = 0, cJ0139A + cJ0139B, HB.Item("tb1_J0139"))

                    Dim aRk_J148 As Decimal = If(HB.Item("tb1_入力フラグ08") = 0, aGk_J141 - aGk_J145, HB.Item("tb1_J0148"))
                    ' With 入力フラグ08 at 0, J148 = J141 - J145 and J149 = J142 + J147.
                    Dim aRk_J149 As Decimal = If(HB.Item("tb1_入力フラグ08") = 0, aGk_J142 + aGk_J147, HB.Item("tb1_J0149"))

                    ' Third group subtotals, built from two pairs only.
                    Dim cJ0151 As Decimal = aRk_J138 + aRk_J148
                    Dim cJ0152 As Decimal = aRk_J139 + aRk_J149

                    Dim aRk_J168 As Decimal = If(HB.Item("tb1_入力フラグ09") = 0, aGk_J161 - aGk_J165, HB.Item("tb1_J0168"))
                    ' Unlike J139, this uses one rounding of J168 × (0.7 + rate). Because 0.7 is a
                    ' Double literal, the product is computed in Double and converted with CDec
                    ' before rounding. For example, J168 = 5 with a rate of 0.1 gives 4.
                    Dim aRk_J169 As Decimal = If(HB.Item("tb1_入力フラグ09") = 0, Round(CDec(aRk_J168 * (0.7 + aRk_J01)), 0, MidpointRounding.AwayFromZero), HB.Item("tb1_J0169"))

                    Dim aRk_J178 As Decimal = If(HB.Item("tb1_入力フラグ10") = 0, aGk_J171 - aGk_J175, HB.Item("tb1_J0178"))
                    ' With 入力フラグ10 at 0, J178 = J171 - J175 and J179 = J172 + J177.
                    Dim aRk_J179 As Decimal = If(HB.Item("tb1_入力フラグ10") = 0, aGk_J172 + aGk_J177, HB.Item("tb1_J0179"))

                    ' Fourth group subtotals from the 入力フラグ09 and 入力フラグ10 pairs.
                    Dim cJ0181 As Decimal = aRk_J168 + aRk_J178
                    Dim cJ0182 As Decimal = aRk_J169 + aRk_J179

                    ' dJ_ totals the four first-column subtotals and cJ_ the four second-column
                    ' ones. They feed J0191, J0192 and the ratio J0193.
                    Dim dJ_ As Decimal = cJ0061 + cJ0121 + cJ0151 + cJ0181
                    Dim cJ_ As Decimal = cJ0062 + cJ0122 + cJ0152 + cJ0182
                    '
                    strSQL2 = "UPDATE JISY082 SET "
                    ' J0001 stores the 基礎率 rate that was used, so the row records the rate behind
                    ' J0139 and J0169.
                    strSQL2 += " J0001 =  " & aRk_J01
                    ' Subtraction binds tighter than &, so the whole difference is computed before
                    ' it is appended. For example, 1000 - 300 - 200 - 50 appends 450. The same
                    ' holds for every J00x3 line below.
                    strSQL2 += ",J0013 =  " & aGk_J11 - aGk_J12 - aGk_J15 - aGk_J16
                    strSQL2 += ",J0018 =  " & aRk_J18
                    strSQL2 += ",J0019 =  " & aRk_J19
                    ' J0021 to J0027 (and the J0041, J0081 and J0101 blocks below) are copied
                    ' directly from JISY08F12A columns J1501 to J1506 at update time. They never
                    ' enter any subtotal here.
                    strSQL2 += ",J0021 =  " & Refer2("JISY08F12A", "J1501", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0022 =  " & Refer2("JISY08F12A", "J1502", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0023 =  " & Refer2("JISY08F12A", "J1503", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0025 =  " & Refer2("JISY08F12A", "J1504", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0026 =  " & Refer2("JISY08F12A", "J1505", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0027 =  " & Refer2("JISY08F12A", "J1506", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    ' The looked-up J28 and J29 are written back, so JISY082 holds the same values
                    ' that went into J0061 and J0062.
                    strSQL2 += ",J0028 =  " & aRk_J28
                    strSQL2 += ",J0029 =  " & aRk_J29
                    strSQL2 += ",J0033 =  " & aGk_J31 - aGk_J32 - aGk_J35 - aGk_J36
                    strSQL2 += ",J0038 =  " & aRk_J38
                    strSQL2 += ",J0039 =  " & aRk_J39
                    strSQL2 += ",J0041 =  " & Refer2("JISY08F12A", "J2501", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0042 =  " & Refer2("JISY08F12A", "J2502", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0043 =  " & Refer2("JISY08F12A", "J2503", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0045 =  " & Refer2("JISY08F12A", "J2504", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0046 =  " & Refer2("JISY08F12A", "J2505", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0047 =  " & Refer2("JISY08F12A", "J2506", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0048 =  " & aRk_J48
                    strSQL2 += ",J0049 =  " & aRk_J49
                    ' Same four-way difference for the third line, written before its pair J58 and
                    ' J59.
                    strSQL2 += ",J0053 =  " & aGk_J51 - aGk_J52 - aGk_J55 - aGk_J56
                    strSQL2 += ",J0058 =  " & aRk_J58
                    strSQL2 += ",J0059 =  " & aRk_J59
                    ' These expressions repeat the sums in cJ0061 and cJ0062, so a change to one
                    ' formula needs the other kept in step.
                    strSQL2 += ",J0061 =  " & aRk_J18 + aRk_J28 + aRk_J38 + aRk_J48 + aRk_J58
                    strSQL2 += ",J0062 =  " & aRk_J19 + aRk_J29 + aRk_J39 + aRk_J49 + aRk_J59
                    strSQL2 += ",J0073 =  " & aGk_J71 - aGk_J72 - aGk_J75 - aGk_J76
                    strSQL2 += ",J0078 =  " & aRk_J78
                    strSQL2 += ",J0079 =  " & aRk_J79
                    strSQL2 += ",J0081 =  " & Refer2("JISY08F12A", "J3501", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0082 =  " & Refer2("JISY08F12A", "J3502", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0083 =  " & Refer2("JISY08F12A", "J3503", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0085 =  " & Refer2("JISY08F12A", "J3504", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0086 =  " & Refer2("JISY08F12A", "J3505", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0088 =  " & aRk_J88
                    strSQL2 += ",J0089 =  " & aRk_J89
                    ' Same four-way difference for the fourth line.
                    strSQL2 += ",J0093 =  " & aGk_J91 - aGk_J92 - aGk_J95 - aGk_J96
                    strSQL2 += ",J0098 =  " & aRk_J98
                    strSQL2 += ",J0099 =  " & aRk_J99
                    strSQL2 += ",J0101 =  " & Refer2("JISY08F12A", "J4501", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0102 =  " & Refer2("JISY08F12A", "J4502", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0103 =  " & Refer2("JISY08F12A", "J4503", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0105 =  " & Refer2("JISY08F12A", "J4504", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0106 =  " & Refer2("JISY08F12A", "J4505", "NENDO = '" & HB("tb1_NENDO") & "'" & " And " & "TCD" & " = " & HB("tb1_TCD") & " And " & "HCD" & " = " & HB("tb1_HCD"), "")
                    strSQL2 += ",J0108 =  " & aRk_J108
                    strSQL2 += ",J0109 =  " & aRk_J109
                    strSQL2 += ",J0113 =  " & aGk_J111 - aGk_J112 - aGk_J115 - aGk_J116
                    strSQL2 += ",J0118 =  " & aRk_J118
                    strSQL2 += ",J0119 =  " & aRk_J119
                    ' Repeats cJ0121 and cJ0122, which must stay equal to keep J0191 and J0192
                    ' consistent with J0121 and J0122.
                    strSQL2 += ",J0121 =  " & aRk_J78 + aRk_J88 + aRk_J98 + aRk_J108 + aRk_J118
                    strSQL2 += ",J0122 =  " & aRk_J79 + aRk_J89 + aRk_J99 + aRk_J109 + aRk_J119
                    strSQL2 += ",J0133 =  " & aGk_J131 - aGk_J132 - aGk_J135 - aGk_J136
                    strSQL2 += ",J0138 =  " & aRk_J138
                    strSQL2 += ",J0139 =  " & aRk_J139
                    strSQL2 += ",J0143 =  " & aGk_J141 - aGk_J142 - aGk_J145 - aGk_J146
                    strSQL2 += ",J0148 =  " & aRk_J148
                    strSQL2 += ",J0149 =  " & aRk_J149
                    ' Repeats cJ0151 and cJ0152.
                    strSQL2 += ",J0151 =  " & aRk_J138 + aRk_J148
                    strSQL2 += ",J0152 =  " & aRk_J139 + aRk_J149
                    strSQL2 += ",J0163 =  " & aGk_J161 - aGk_J162 - aGk_J165 - aGk_J166
                    strSQL2 += ",J0168 =  " & aRk_J168
                    strSQL2 += ",J0169 =  " & aRk_J169
                    strSQL2 += ",J0173 =  " & aGk_J171 - aGk_J172 - aGk_J175 - aGk_J176
                    strSQL2 += ",J0178 =  " & aRk_J178
                    strSQL2 += ",J0179 =  " & aRk_J179
                    ' Repeats cJ0181 and cJ0182.
                    strSQL2 += ",J0181 =  " & aRk_J168 + aRk_J178
                    strSQL2 += ",J0182 =  " & aRk_J169 + aRk_J179
                    ' J0191 and J0192 are the same totals as dJ_ and cJ_.
                    strSQL2 += ",J0191 =  " & cJ0061 + cJ0121 + cJ0151 + cJ0181
                    strSQL2 += ",J0192 =  " & cJ0062 + cJ0122 + cJ0152 + cJ0182
                    ' The ratio of second to first grand total is rounded to eight places with
                    ' banker's rounding, and 0 is stored when the denominator is zero instead of
                    ' dividing. For example, cJ_ = 1 and dJ_ = 3 give 0.33333333.
                    strSQL2 += ",J0193 =  " & If(dJ_ = 0, 0, Round(cJ_ / dJ_, 8, MidpointRounding.ToEven))
                    '
                    strSQL2 += " where PKSEQ = " & HB("tb1_PKSEQ") & ";"
                    ' Each row is written before the next Read, so rows already processed stay
                    ' updated if a later row fails.
                    db.ExecuteSql(strSQL2)

                Loop

            End If

            ' Reached only after every selected row has been written, or at once when the query
            ' returns no rows.
            rtn = True
            ' Jumping out of the Try still runs Finally before SUB_EXIT.
            GoTo SUB_EXIT

        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is prefixed with
            ' the function name.
            Throw New Exception("J07015更 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, releasing the reader even when the query or a row
            ' update threw.
            If HB IsNot Nothing Then
                HB.Dispose()
            End If
        End Try
SUB_EXIT:
        ' The result is returned by assigning to the function name, which after SUB_EXIT is always
        ' the True set above.
        J07015更 = rtn
    End Function

End Class
