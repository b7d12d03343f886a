' Recomputes derived amounts and totals for the JISY083 rows that match the year gﾈﾝﾄﾞ and the TCD
' value gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then writes them back one row at a time. J07016更 runs a single select over
' JISY083 and walks it with an ODBC reader. For each row it pulls more amounts from JISY08F12B and
' a rate from 基礎率 through Refer2, then sends one UPDATE keyed by PKSEQ through db.ExecuteSql. Each
' of the ten 入力フラグ columns decides whether a pair of derived columns is recalculated or kept as
' stored, while the subtotals and grand totals are always rebuilt from those pairs. gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and db must be set before the call.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Web.Security.AntiXss
Imports System.Math

Partial Public Class ClsKousin
    ''' <summary>
    ''' Returns True once every matched row has been updated, and rethrows any failure, so a caller
    ''' never receives False. gikbn1 picks the row filter. With 0, only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
    ''' used. With 1, every HCD whose 保険者マスタ row has SEL = 1 is used. Any other value matches no
    ''' rows, and the method returns True without updating anything.
    ''' </summary>
    Public Function J07016更(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can dispose it even when the query or an
        ' update throws.
        Dim reader As OdbcDataReader = Nothing
        ' Stays False until the loop has finished. Because the Catch always throws, False is never
        ' actually returned.
        Dim R_Flg As Boolean = False

        Dim SQL As String
        ''JISY083 異動者・基礎テーブル
        SQL = "select "
        ' The loop indexes the reader by these tb1_ aliases, so renaming an alias here also means
        ' changing the matching reader("tb1_...") lookup below.
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.DIV as tb1_DIV"
        SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
        SQL = SQL & ",tb1.J0001 as tb1_J0001"
        SQL = SQL & ",tb1.J0011 as tb1_J0011"
        SQL = SQL & ",tb1.J0012 as tb1_J0012"
        SQL = SQL & ",tb1.J0013 as tb1_J0013"
        SQL = SQL & ",tb1.J0014 as tb1_J0014"
        SQL = SQL & ",tb1.J0015 as tb1_J0015"
        SQL = SQL & ",tb1.J0016 as tb1_J0016"
        SQL = SQL & ",tb1.J0017 as tb1_J0017"
        SQL = SQL & ",tb1.J0018 as tb1_J0018"
        SQL = SQL & ",tb1.J0019 as tb1_J0019"
        SQL = SQL & ",tb1.J0021 as tb1_J0021"
        SQL = SQL & ",tb1.J0022 as tb1_J0022"
        SQL = SQL & ",tb1.J0023 as tb1_J0023"
        SQL = SQL & ",tb1.J0024 as tb1_J0024"
        SQL = SQL & ",tb1.J0025 as tb1_J0025"
        SQL = SQL & ",tb1.J0026 as tb1_J0026"
        SQL = SQL & ",tb1.J0027 as tb1_J0027"
        SQL = SQL & ",tb1.J0028 as tb1_J0028"
        SQL = SQL & ",tb1.J0029 as tb1_J0029"
        SQL = SQL & ",tb1.J0031 as tb1_J0031"
        SQL = SQL & ",tb1.J0032 as tb1_J0032"
        SQL = SQL & ",tb1.J0033 as tb1_J0033"
        SQL = SQL & ",tb1.J0034 as tb1_J0034"
        SQL = SQL & ",tb1.J0035 as tb1_J0035"
        SQL = SQL & ",tb1.J0036 as tb1_J0036"
        SQL = SQL & ",tb1.J0037 as tb1_J0037"
        SQL = SQL & ",tb1.J0038 as tb1_J0038"
        SQL = SQL & ",tb1.J0039 as tb1_J0039"
        SQL = SQL & ",tb1.J0041 as tb1_J0041"
        SQL = SQL & ",tb1.J0042 as tb1_J0042"
        SQL = SQL & ",tb1.J0043 as tb1_J0043"
        SQL = SQL & ",tb1.J0044 as tb1_J0044"
        SQL = SQL & ",tb1.J0045 as tb1_J0045"
        SQL = SQL & ",tb1.J0046 as tb1_J0046"
        SQL = SQL & ",tb1.J0047 as tb1_J0047"
        SQL = SQL & ",tb1.J0048 as tb1_J0048"
        SQL = SQL & ",tb1.J0049 as tb1_J0049"
        SQL = SQL & ",tb1.J0051 as tb1_J0051"
        SQL = SQL & ",tb1.J0052 as tb1_J0052"
        SQL = SQL & ",tb1.J0053 as tb1_J0053"
        SQL = SQL & ",tb1.J0054 as tb1_J0054"
        SQL = SQL & ",tb1.J0055 as tb1_J0055"
        SQL = SQL & ",tb1.J0056 as tb1_J0056"
        SQL = SQL & ",tb1.J0057 as tb1_J0057"
        SQL = SQL & ",tb1.J0058 as tb1_J0058"
        SQL = SQL & ",tb1.J0059 as tb1_J0059"
        SQL = SQL & ",tb1.J0061 as tb1_J0061"
        SQL = SQL & ",tb1.J0062 as tb1_J0062"
        SQL = SQL & ",tb1.J0071 as tb1_J0071"
        SQL = SQL & ",tb1.J0072 as tb1_J0072"
        SQL = SQL & ",tb1.J0073 as tb1_J0073"
        SQL = SQL & ",tb1.J0075 as tb1_J0075"
        SQL = SQL & ",tb1.J0076 as tb1_J0076"
        SQL = SQL & ",tb1.J0078 as tb1_J0078"
        SQL = SQL & ",tb1.J0079 as tb1_J0079"
        SQL = SQL & ",tb1.J0081 as tb1_J0081"
        SQL = SQL & ",tb1.J0082 as tb1_J0082"
        SQL = SQL & ",tb1.J0083 as tb1_J0083"
        SQL = SQL & ",tb1.J0085 as tb1_J0085"
        SQL = SQL & ",tb1.J0086 as tb1_J0086"
        SQL = SQL & ",tb1.J0088 as tb1_J0088"
        SQL = SQL & ",tb1.J0089 as tb1_J0089"
        SQL = SQL & ",tb1.J0091 as tb1_J0091"
        SQL = SQL & ",tb1.J0092 as tb1_J0092"
        SQL = SQL & ",tb1.J0093 as tb1_J0093"
        SQL = SQL & ",tb1.J0095 as tb1_J0095"
        SQL = SQL & ",tb1.J0096 as tb1_J0096"
        SQL = SQL & ",tb1.J0098 as tb1_J0098"
        SQL = SQL & ",tb1.J0099 as tb1_J0099"
        SQL = SQL & ",tb1.J0101 as tb1_J0101"
        SQL = SQL & ",tb1.J0102 as tb1_J0102"
        SQL = SQL & ",tb1.J0103 as tb1_J0103"
        SQL = SQL & ",tb1.J0105 as tb1_J0105"
        SQL = SQL & ",tb1.J0106 as tb1_J0106"
        SQL = SQL & ",tb1.J0108 as tb1_J0108"
        SQL = SQL & ",tb1.J0109 as tb1_J0109"
        SQL = SQL & ",tb1.J0111 as tb1_J0111"
        SQL = SQL & ",tb1.J0112 as tb1_J0112"
        SQL = SQL & ",tb1.J0113 as tb1_J0113"
        SQL = SQL & ",tb1.J0115 as tb1_J0115"
        SQL = SQL & ",tb1.J0116 as tb1_J0116"
        SQL = SQL & ",tb1.J0118 as tb1_J0118"
        SQL = SQL & ",tb1.J0119 as tb1_J0119"
        SQL = SQL & ",tb1.J0121 as tb1_J0121"
        SQL = SQL & ",tb1.J0122 as tb1_J0122"
        SQL = SQL & ",tb1.J0131 as tb1_J0131"
        SQL = SQL & ",tb1.J0132 as tb1_J0132"
        SQL = SQL & ",tb1.J0133 as tb1_J0133"
        SQL = SQL & ",tb1.J0134 as tb1_J0134"
        SQL = SQL & ",tb1.J0135 as tb1_J0135"
        SQL = SQL & ",tb1.J0136 as tb1_J0136"
        SQL = SQL & ",tb1.J0137 as tb1_J0137"
        SQL = SQL & ",tb1.J0138 as tb1_J0138"
        SQL = SQL & ",tb1.J0139 as tb1_J0139"
        SQL = SQL & ",tb1.J0141 as tb1_J0141"
        SQL = SQL & ",tb1.J0142 as tb1_J0142"
        SQL = SQL & ",tb1.J0143 as tb1_J0143"
        SQL = SQL & ",tb1.J0144 as tb1_J0144"
        SQL = SQL & ",tb1.J0145 as tb1_J0145"
        SQL = SQL & ",tb1.J0146 as tb1_J0146"
        SQL = SQL & ",tb1.J0147 as tb1_J0147"
        SQL = SQL & ",tb1.J0148 as tb1_J0148"
        SQL = SQL & ",tb1.J0149 as tb1_J0149"
        SQL = SQL & ",tb1.J0151 as tb1_J0151"
        SQL = SQL & ",tb1.J0152 as tb1_J0152"
        SQL = SQL & ",tb1.J0161 as tb1_J0161"
        SQL = SQL & ",tb1.J0162 as tb1_J0162"
        SQL = SQL & ",tb1.J0163 as tb1_J0163"
        SQL = SQL & ",tb1.J0165 as tb1_J0165"
        SQL = SQL & ",tb1.J0166 as tb1_J0166"
        SQL = SQL & ",tb1.J0167 as tb1_J0167"
        SQL = SQL & ",tb1.J0168 as tb1_J0168"
        SQL = SQL & ",tb1.J0169 as tb1_J0169"
        SQL = SQL & ",tb1.J0171 as tb1_J0171"
        SQL = SQL & ",tb1.J0172 as tb1_J0172"
        SQL = SQL & ",tb1.J0173 as tb1_J0173"
        SQL = SQL & ",tb1.J0175 as tb1_J0175"
        SQL = SQL & ",tb1.J0176 as tb1_J0176"
        SQL = SQL & ",tb1.J0177 as tb1_J0177"
        SQL = SQL & ",tb1.J0178 as tb1_J0178"
        SQL = SQL & ",tb1.J0179 as tb1_J0179"
        SQL = SQL & ",tb1.J0181 as tb1_J0181"
        SQL = SQL & ",tb1.J0182 as tb1_J0182"
        SQL = SQL & ",tb1.J0191 as tb1_J0191"
        SQL = SQL & ",tb1.J0192 as tb1_J0192"
        SQL = SQL & ",tb1.J0193 as tb1_J0193"
        ' Each of the ten 入力フラグ columns guards one pair of derived columns. A flag of 0 means the
        ' pair is recalculated; any other value means the stored pair is reused.
        SQL = SQL & ",tb1.入力フラグ01 as tb1_入力フラグ01"
        SQL = SQL & ",tb1.入力フラグ02 as tb1_入力フラグ02"
        SQL = SQL & ",tb1.入力フラグ03 as tb1_入力フラグ03"
        SQL = SQL & ",tb1.入力フラグ04 as tb1_入力フラグ04"
        SQL = SQL & ",tb1.入力フラグ05 as tb1_入力フラグ05"
        SQL = SQL & ",tb1.入力フラグ06 as tb1_入力フラグ06"
        SQL = SQL & ",tb1.入力フラグ07 as tb1_入力フラグ07"
        SQL = SQL & ",tb1.入力フラグ08 as tb1_入力フラグ08"
        SQL = SQL & ",tb1.入力フラグ09 as tb1_入力フラグ09"
        SQL = SQL & ",tb1.入力フラグ10 as tb1_入力フラグ10"
        SQL = SQL & " from JISY083 as tb1"
        ' The year is spliced in as a quoted string literal, while TCD and HCD are spliced in
        ' unquoted, so those two are compared as numbers.
        SQL = SQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        SQL = SQL & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' Both branches embed gikbn1 as a literal, so the database ends up evaluating "0 = 0" or
        ' "1 = 1", and at most one branch can hold. The second branch is a correlated scalar
        ' subquery on 保険者マスタ matched by the row's own TCD and HCD. It must return at most one row,
        ' or the database reports an error.
        SQL = SQL & " and " & " (" & "(" & "tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " " & gikbn1.ToString & " = 0" & ")" & " or " & "(" & " (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and " & " " & gikbn1.ToString & "= 1" & ")" & ")" & " "
        ' The unquoted 001 and 299 are numeric literals, so this keeps HCD values 1 through 299 in
        ' either gikbn1 mode.
        SQL = SQL & " and " & " tb1.HCD " & "between " & "001" & " and " & "299" & " "

        'レコードセットオブジェクトにデータを蓄積
        Try
            reader = db.ExecuteSql2(SQL)      'SQL文実行開始
            ' With no matching rows the loop is skipped entirely, and the method still returns
            ' True.
            If reader.HasRows Then
                Do While reader.Read
                    ' Each reader value is converted implicitly to the declared type, so a NULL in
                    ' any column read here raises a cast error, which the Catch wraps. NENDO, read
                    ' as DateTime, is later turned back into text inside the 基礎率 where clause.
                    Dim nendo As DateTime = reader("tb1_NENDO")
                    Dim j0011 As Decimal = reader("tb1_J0011")
                    Dim j0012 As Decimal = reader("tb1_J0012")
                    Dim j0015 As Decimal = reader("tb1_J0015")
                    Dim j0016 As Decimal = reader("tb1_J0016")
                    Dim j0017 As Decimal = reader("tb1_J0017")

                    ' Every JISY08F12B lookup uses the same key: the current row's NENDO, TCD and
                    ' HCD. The xx08 and xx09 values fetched into variables feed both the written
                    ' columns and the subtotals. The other JISY08F12B columns are written straight
                    ' into the UPDATE.
                    Dim j1508 As Decimal = Refer2("JISY08F12B", "J1508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim j1509 As Decimal = Refer2("JISY08F12B", "J1509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")

                    Dim j0031 As Decimal = reader("tb1_J0031")
                    Dim j0032 As Decimal = reader("tb1_J0032")
                    Dim j0034 As Decimal = reader("tb1_J0034")
                    Dim j0035 As Decimal = reader("tb1_J0035")
                    Dim j0036 As Decimal = reader("tb1_J0036")
                    Dim j0037 As Decimal = reader("tb1_J0037")

                    Dim j2508 As Decimal = Refer2("JISY08F12B", "J2508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim j2509 As Decimal = Refer2("JISY08F12B", "J2509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")

                    Dim j0051 As Decimal = reader("tb1_J0051")
                    Dim j0052 As Decimal = reader("tb1_J0052")
                    Dim j0054 As Decimal = reader("tb1_J0054")
                    Dim j0055 As Decimal = reader("tb1_J0055")
                    Dim j0056 As Decimal = reader("tb1_J0056")
                    Dim j0057 As Decimal = reader("tb1_J0057")

                    Dim j0071 As Decimal = reader("tb1_J0071")
                    Dim j0072 As Decimal = reader("tb1_J0072")
                    Dim j0075 As Decimal = reader("tb1_J0075")
                    Dim j0076 As Decimal = reader("tb1_J0076")

                    Dim j3508 As Decimal = Refer2("JISY08F12B", "J3508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim j3509 As Decimal = Refer2("JISY08F12B", "J3509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")

                    Dim j0091 As Decimal = reader("tb1_J0091")
                    Dim j0092 As Decimal = reader("tb1_J0092")
                    Dim j0095 As Decimal = reader("tb1_J0095")
                    Dim j0096 As Decimal = reader("tb1_J0096")

                    Dim j4508 As Decimal = Refer2("JISY08F12B", "J4508", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    Dim j4509 As Decimal = Refer2("JISY08F12B", "J4509", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")

                    Dim j0111 As Decimal = reader("tb1_J0111")
                    Dim j0112 As Decimal = reader("tb1_J0112")
                    Dim j0115 As Decimal = reader("tb1_J0115")
                    Dim j0116 As Decimal = reader("tb1_J0116")

                    Dim j0131 As Decimal = reader("tb1_J0131")
                    Dim j0132 As Decimal = reader("tb1_J0132")
                    Dim j0134 As Decimal = reader("tb1_J0134")
                    Dim j0135 As Decimal = reader("tb1_J0135")
                    Dim j0136 As Decimal = reader("tb1_J0136")

                    Dim j0141 As Decimal = reader("tb1_J0141")
                    Dim j0142 As Decimal = reader("tb1_J0142")
                    Dim j0145 As Decimal = reader("tb1_J0145")
                    Dim j0146 As Decimal = reader("tb1_J0146")
                    Dim j0147 As Decimal = reader("tb1_J0147")

                    Dim j0161 As Decimal = reader("tb1_J0161")
                    Dim j0162 As Decimal = reader("tb1_J0162")
                    Dim j0165 As Decimal = reader("tb1_J0165")
                    Dim j0166 As Decimal = reader("tb1_J0166")

                    Dim j0171 As Decimal = reader("tb1_J0171")
                    Dim j0172 As Decimal = reader("tb1_J0172")
                    Dim j0175 As Decimal = reader("tb1_J0175")
                    Dim j0176 As Decimal = reader("tb1_J0176")
                    Dim j0177 As Decimal = reader("tb1_J0177")


                    ' Looked up per row for that row's year with 区分コード 09. It is written to J0001
                    ' and used in both j0139 and j0169.
                    Dim 率 As Decimal = Refer2("基礎率", "率", "年度 = '" & nendo & "' And 区分コード = 09", "")


                    ' Pattern for every flagged pair. When the flag is 0, the first column is the
                    ' input minus its deduction (here J0011 − J0015) and the second is rebuilt
                    ' from its inputs. Otherwise both stored values are reused, so the UPDATE
                    ' rewrites them unchanged.
                    Dim j0018 As Decimal = If(reader("tb1_入力フラグ01") = 0, j0011 - j0015, reader("tb1_J0018"))
                    Dim j0019 As Decimal = If(reader("tb1_入力フラグ01") = 0, j0012 + j0017, reader("tb1_J0019"))

                    Dim j0038 As Decimal = If(reader("tb1_入力フラグ02") = 0, j0031 - j0035, reader("tb1_J0038"))
                    ' Seventy percent of j0038 is rounded to a whole number, away from zero,
                    ' before the adjustments. Example: J0031 = 1005 and J0035 = 0 give j0038 =
                    ' 1005. Then 1005 × 7 / 10 = 703.5 rounds to 704, and with J0034 = 100 and
                    ' J0037 = 20, j0039 = 704 − 100 + 20 = 624.
                    Dim j0039 As Decimal = If(reader("tb1_入力フラグ02") = 0, _
                                              Round(j0038 * 7 / 10, 0, MidpointRounding.AwayFromZero) - j0034 + j0037, reader("tb1_J0039"))

                    Dim j0058 As Decimal = If(reader("tb1_入力フラグ03") = 0, j0051 - j0055, reader("tb1_J0058"))
                    ' Same rule as j0039, applied to the third block's columns J0051 to J0057.
                    Dim j0059 As Decimal = If(reader("tb1_入力フラグ03") = 0, _
                                              Round(j0058 * 7 / 10, 0, MidpointRounding.AwayFromZero) - j0054 + j0057, reader("tb1_J0059"))

                    ' Computed regardless of the flags, so the subtotal always follows the current
                    ' pair values plus the JISY08F12B amounts. The variable feeds j0191, while the
                    ' UPDATE recomputes the same sum inline.
                    Dim j0061 As Decimal = j0018 + j1508 + j0038 + j2508 + j0058
                    Dim j0062 As Decimal = j0019 + j1509 + j0039 + j2509 + j0059

                    ' In this block and the next two, the second column is copied from J0072,
                    ' J0092 or J0112 rather than adjusted.
                    Dim j0078 As Decimal = If(reader("tb1_入力フラグ04") = 0, j0071 - j0075, reader("tb1_J0078"))
                    Dim j0079 As Decimal = If(reader("tb1_入力フラグ04") = 0, j0072, reader("tb1_J0079"))

                    Dim j0098 As Decimal = If(reader("tb1_入力フラグ05") = 0, j0091 - j0095, reader("tb1_J0098"))
                    Dim j0099 As Decimal = If(reader("tb1_入力フラグ05") = 0, j0092, reader("tb1_J0099"))

                    Dim j0118 As Decimal = If(reader("tb1_入力フラグ06") = 0, j0111 - j0115, reader("tb1_J0118"))
                    Dim j0119 As Decimal = If(reader("tb1_入力フラグ06") = 0, j0112, reader("tb1_J0119"))

                    ' Second-tier subtotal built the same way as j0061, combining the three
                    ' flagged blocks with the J3508/J4508 amounts.
                    Dim j0121 As Decimal = j0078 + j3508 + j0098 + j4508 + j0118
                    Dim j0122 As Decimal = j0079 + j3509 + j0099 + j4509 + j0119

                    Dim j0138 As Decimal = If(reader("tb1_入力フラグ07") = 0, j0131 - j0135, reader("tb1_J0138"))
                    ' The seventy percent share and the 率 share are rounded separately, then
                    ' combined. Example: j0138 = 1005, 率 = 0.1 and J0134 = 0. Then 703.5 rounds to
                    ' 704 and 100.5 rounds to 101, giving j0139 = 805.
                    Dim j0139 As Decimal = If(reader("tb1_入力フラグ07") = 0, Round(j0138 * 7 / 10, 0, MidpointRounding.AwayFromZero) - j0134 + Round(j0138 * 率, 0, MidpointRounding.AwayFromZero), reader("tb1_J0139"))

                    Dim j0148 As Decimal = If(reader("tb1_入力フラグ08") = 0, j0141 - j0145, reader("tb1_J0148"))
                    Dim j0149 As Decimal = If(reader("tb1_入力フラグ08") = 0, j0142 + j0147, reader("tb1_J0149"))

                    ' This subtotal has no JISY08F12B component; it adds only the two flagged
                    ' pairs above.
                    Dim j0151 As Decimal = j0138 + j0148
                    Dim j0152 As Decimal = j0139 + j0149


                    Dim j0168 As Decimal = If(reader("tb1_入力フラグ09") = 0, j0161 - j0165, reader("tb1_J0168"))
                    ' The literal 0.7 is a Double, so the factor and the product are computed as
                    ' Double, converted with CDec, and rounded once. Example: j0168 = 1005 and 率 =
                    ' 0.1 give 1005 × 0.8 = 804. For the same inputs, j0139's two separate
                    ' roundings produced 805 before deductions.
                    Dim j0169 As Decimal = If(reader("tb1_入力フラグ09") = 0, Round(CDec(j0168 * (0.7 + 率)), 0, MidpointRounding.AwayFromZero), reader("tb1_J0169"))

                    Dim j0178 As Decimal = If(reader("tb1_入力フラグ10") = 0, j0171 - j0175, reader("tb1_J0178"))
                    Dim j0179 As Decimal = If(reader("tb1_入力フラグ10") = 0, j0172 + j0177, reader("tb1_J0179"))


                    ' Same two-pair subtotal shape as j0151, over the J016x and J017x blocks.
                    Dim j0181 As Decimal = j0168 + j0178
                    Dim j0182 As Decimal = j0169 + j0179


                    ' The grand totals add the four subtotals computed above, not the values
                    ' currently stored in the row.
                    Dim j0191 As Decimal = j0061 + j0121 + j0151 + j0181
                    Dim j0192 As Decimal = j0062 + j0122 + j0152 + j0182
                    ' Ratio of the two grand totals, rounded to eight decimal places with banker's
                    ' rounding. A zero j0191 yields 0 instead of a division error. Example: 1 / 3
                    ' gives 0.33333333, and 0.123456785 rounds to 0.12345678.
                    Dim j0193 As Decimal = If(j0191 = 0, 0, Round(j0192 / j0191, 8, MidpointRounding.ToEven))

                    'ﾚｺｰﾄﾞｾｯﾄオブジェクトに書き込む
                    SQL = "UPDATE JISY083 SET "
                    ' The SQL variable is reused for the UPDATE; the select text was already sent
                    ' when the reader was opened. Every value is appended as text, so its string
                    ' form becomes part of the statement.
                    SQL = SQL & " J0001 =  " & 率
                    ' In VB, & binds more loosely than −, so the whole difference is evaluated
                    ' first and then appended. These difference columns are recomputed on every
                    ' run, whatever the flags say.
                    SQL = SQL & ",J0013 =  " & j0011 - j0012 - j0015 - j0016
                    SQL = SQL & ",J0018 =  " & j0018
                    SQL = SQL & ",J0019 =  " & j0019
                    ' These columns are copied straight from JISY08F12B with no recalculation, and
                    ' whatever Refer2 returns is appended as is.
                    SQL = SQL & ",J0021 =  " & Refer2("JISY08F12B", "J1501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0022 =  " & Refer2("JISY08F12B", "J1502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0023 =  " & Refer2("JISY08F12B", "J1503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    ' J0024 is filled from J1311, unlike its neighbours, which come from the J150x
                    ' columns.
                    SQL = SQL & ",J0024 =  " & Refer2("JISY08F12B", "J1311", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0025 =  " & Refer2("JISY08F12B", "J1504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0026 =  " & Refer2("JISY08F12B", "J1505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0027 =  " & Refer2("JISY08F12B", "J1506", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0028 =  " & j1508
                    SQL = SQL & ",J0029 =  " & j1509

                    SQL = SQL & ",J0033 =  " & j0031 - j0032 - j0035 - j0036
                    SQL = SQL & ",J0038 =  " & j0038
                    SQL = SQL & ",J0039 =  " & j0039
                    SQL = SQL & ",J0041 =  " & Refer2("JISY08F12B", "J2501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0042 =  " & Refer2("JISY08F12B", "J2502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0043 =  " & Refer2("JISY08F12B", "J2503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    ' J0044 likewise comes from J2311, while the rest of this group comes from
                    ' J250x.
                    SQL = SQL & ",J0044 =  " & Refer2("JISY08F12B", "J2311", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0045 =  " & Refer2("JISY08F12B", "J2504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0046 =  " & Refer2("JISY08F12B", "J2505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0047 =  " & Refer2("JISY08F12B", "J2506", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0048 =  " & j2508
                    SQL = SQL & ",J0049 =  " & j2509


                    SQL = SQL & ",J0053 =  " & j0051 - j0052 - j0055 - j0056
                    SQL = SQL & ",J0058 =  " & j0058
                    SQL = SQL & ",J0059 =  " & j0059
                    ' Same expression as the j0061 variable, so the stored subtotal agrees with
                    ' what went into j0191.
                    SQL = SQL & ",J0061 =  " & j0018 + j1508 + j0038 + j2508 + j0058
                    SQL = SQL & ",J0062 =  " & j0019 + j1509 + j0039 + j2509 + j0059
                    SQL = SQL & ",J0073 =  " & j0071 - j0072 - j0075 - j0076
                    SQL = SQL & ",J0078 =  " & j0078
                    SQL = SQL & ",J0079 =  " & j0079
                    ' The third and fourth groups map only five JISY08F12B columns each (xx501 to
                    ' xx505) onto non-contiguous targets; no xx311 column is copied for them.
                    SQL = SQL & ",J0081 =  " & Refer2("JISY08F12B", "J3501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0082 =  " & Refer2("JISY08F12B", "J3502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0083 =  " & Refer2("JISY08F12B", "J3503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0085 =  " & Refer2("JISY08F12B", "J3504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0086 =  " & Refer2("JISY08F12B", "J3505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0088 =  " & j3508
                    SQL = SQL & ",J0089 =  " & j3509

                    SQL = SQL & ",J0093 =  " & j0091 - j0092 - j0095 - j0096
                    SQL = SQL & ",J0098 =  " & j0098
                    SQL = SQL & ",J0099 =  " & j0099
                    SQL = SQL & ",J0101 =  " & Refer2("JISY08F12B", "J4501", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0102 =  " & Refer2("JISY08F12B", "J4502", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0103 =  " & Refer2("JISY08F12B", "J4503", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0105 =  " & Refer2("JISY08F12B", "J4504", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0106 =  " & Refer2("JISY08F12B", "J4505", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD"), "")
                    SQL = SQL & ",J0108 =  " & j4508
                    SQL = SQL & ",J0109 =  " & j4509
                    SQL = SQL & ",J0113 =  " & j0111 - j0112 - j0115 - j0116
                    SQL = SQL & ",J0118 =  " & j0118
                    SQL = SQL & ",J0119 =  " & j0119
                    ' Same sum as the j0121 variable, repeated inline so the stored value matches
                    ' the grand total.
                    SQL = SQL & ",J0121 =  " & j0078 + j3508 + j0098 + j4508 + j0118
                    SQL = SQL & ",J0122 =  " & j0079 + j3509 + j0099 + j4509 + j0119
                    SQL = SQL & ",J0133 =  " & j0131 - j0132 - j0135 - j0136
                    SQL = SQL & ",J0138 =  " & j0138
                    SQL = SQL & ",J0139 =  " & j0139
                    SQL = SQL & ",J0143 =  " & j0141 - j0142 - j0145 - j0146
                    SQL = SQL & ",J0148 =  " & j0148
                    SQL = SQL & ",J0149 =  " & j0149
                    ' Stored subtotals for the last two blocks repeat the j0151 and j0181
                    ' expressions.
                    SQL = SQL & ",J0151 =  " & j0138 + j0148
                    SQL = SQL & ",J0152 =  " & j0139 + j0149
                    SQL = SQL & ",J0163 =  " & j0161 - j0162 - j0165 - j0166
                    SQL = SQL & ",J0168 =  " & j0168
                    SQL = SQL & ",J0169 =  " & j0169
                    SQL = SQL & ",J0173 =  " & j0171 - j0172 - j0175 - j0176
                    SQL = SQL & ",J0178 =  " & j0178
                    SQL = SQL & ",J0179 =  " & j0179
                    SQL = SQL & ",J0181 =  " & j0168 + j0178
                    SQL = SQL & ",J0182 =  " & j0169 + j0179
                    ' The stored grand totals repeat the sums that j0193 was derived from. As a
                    ' result, the J0193 written here always matches the J0191 and J0192 in the
                    ' same statement.
                    SQL = SQL & ",J0191 =  " & j0061 + j0121 + j0151 + j0181
                    SQL = SQL & ",J0192 =  " & j0062 + j0122 + j0152 + j0182
                    SQL = SQL & ",J0193 =  " & j0193

                    ' PKSEQ from the current row limits each UPDATE to that single record.
                    SQL += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"

                    ' Sent once per row while the reader is still open. If a later row fails, the
                    ' updates for earlier rows have already been sent.
                    db.ExecuteSql(SQL)      'SQL文実行開始
                Loop
            End If

            ' Reached only after every row has been read and updated.
            R_Flg = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception, so the caller can tell which routine failed.
            Throw New Exception("J07016更 " + ex.Message, ex)
        Finally
            'Dispose
            If reader IsNot Nothing Then reader.Dispose()
        End Try
        ' Only ever returns True here, because every failure path leaves through the Throw above.
        Return R_Flg
    End Function

End Class
