' J0801更 selects the JISY091 rows that match gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, limited to either one HCD
' or every HCD marked in 保険者マスタ depending on gikbn1, and rewrites each row's derived columns with
' one UPDATE keyed on PKSEQ. For each row it reads the raw J columns, fetches companion figures
' from JISY09F12 through Refer2 using that row's NENDO, TCD and HCD, and looks up one 基礎率 rate.
' Each paired result column is recomputed only when its 入力フラグ is 0 and is otherwise kept as
' stored. Block totals, grand totals and their ratio are then built from those pairs. Any failure
' is rethrown with the method name prefixed, and the reader is disposed on every path.
Partial Public Class ClsKousin
    Public Function J0801更(gikbn1 As Integer) As Boolean

        ' Declared outside the Try and initialised to Nothing so the Finally block can test it
        ' even when ExecuteSql2 throws before anything is assigned.
        Dim R_Reader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Set to True only after the loop finishes. Failures are rethrown rather than swallowed,
        ' so a normal return always yields True, including when no rows match.
        Dim Flag As Boolean = False
        Dim StrSql As String

        ' Receives the row's NENDO column, which is later embedded as the 年度 value in the 基礎率
        ' lookup condition.
        Dim sysD As DateTime

        Dim J1508 As Decimal '保継負担金所属機関数（一般）
        Dim J1509 As Decimal '保継負担金所属機関数（退職）

        Dim J2508 As Decimal '平均移行率（一般）
        Dim J2509 As Decimal '平均移行率（退職）

        Dim J3508 As Decimal '平均標準負担額（一般）
        Dim J3509 As Decimal '平均標準負担額（退職）

        Dim J4508 As Decimal '過年度償還金（一般）
        Dim J4509 As Decimal '過年度償還金（退職）

        ' Holds the 基礎率 rate for 区分コード 13. It is not the JISY09F12 column of the same name, which
        ' is copied into J0021 further down.
        Dim J1501 As Decimal

        ' Raw per-row inputs, grouped by block. In a block such as J0011 to J0017, the 1, 2, 5, 6
        ' and, where present, 7 columns feed the recomputed 8 and 9 columns and the difference
        ' written to the 3 column.
        Dim J0011 As Decimal
        Dim J0012 As Decimal
        Dim J0015 As Decimal
        Dim J0016 As Decimal
        Dim J0017 As Decimal

        Dim J0031 As Decimal
        Dim J0032 As Decimal
        Dim J0035 As Decimal
        Dim J0036 As Decimal
        Dim J0037 As Decimal

        Dim J0051 As Decimal
        Dim J0052 As Decimal
        Dim J0055 As Decimal
        Dim J0056 As Decimal
        Dim J0057 As Decimal

        Dim J0071 As Decimal
        Dim J0072 As Decimal
        Dim J0075 As Decimal
        Dim J0076 As Decimal

        Dim J0091 As Decimal
        Dim J0092 As Decimal
        Dim J0095 As Decimal
        Dim J0096 As Decimal

        Dim J0111 As Decimal
        Dim J0112 As Decimal
        Dim J0115 As Decimal
        Dim J0116 As Decimal

        Dim J0131 As Decimal
        Dim J0132 As Decimal
        Dim J0135 As Decimal
        Dim J0136 As Decimal

        Dim J0141 As Decimal
        Dim J0142 As Decimal
        Dim J0145 As Decimal
        Dim J0146 As Decimal
        Dim J0147 As Decimal

        Dim J0161 As Decimal
        Dim J0162 As Decimal
        Dim J0165 As Decimal
        Dim J0166 As Decimal

        Dim J0171 As Decimal
        Dim J0172 As Decimal
        Dim J0175 As Decimal
        Dim J0176 As Decimal
        Dim J0177 As Decimal

        ' Derived values that are written back. Each 8/9 pair is governed by one 入力フラグ.
        ' J0061/J0062, J0121/J0122, J0151/J0152, J0181/J0182 and J0191/J0192 are totals that are
        ' recomputed on every row.
        Dim J0018 As Decimal
        Dim J0019 As Decimal

        Dim J0038 As Decimal
        Dim J0039 As Decimal

        Dim J0058 As Decimal
        Dim J0059 As Decimal

        Dim J0061 As Decimal
        Dim J0062 As Decimal

        Dim J0078 As Decimal
        Dim J0079 As Decimal

        Dim J0098 As Decimal
        Dim J0099 As Decimal

        Dim J0118 As Decimal
        Dim J0119 As Decimal
        Dim J0121 As Decimal
        Dim J0122 As Decimal

        Dim J0138 As Decimal
        Dim J0139 As Decimal

        Dim J0148 As Decimal
        Dim J0149 As Decimal

        Dim J0151 As Decimal
        Dim J0152 As Decimal

        Dim J0168 As Decimal
        Dim J0169 As Decimal

        Dim J0178 As Decimal
        Dim J0179 As Decimal

        Dim J0181 As Decimal
        Dim J0182 As Decimal

        Dim J0191 As Decimal
        Dim J0192 As Decimal

        ' Selects the key columns, every J column and all ten input flags. Columns such as J0013
        ' or J0021 are selected too, but the UPDATE below overwrites them regardless of their
        ' current values.
        StrSql = "select "
        StrSql = StrSql & " tb1.PKSEQ as tb1_PKSEQ"
        StrSql = StrSql & ",tb1.NENDO as tb1_NENDO"
        StrSql = StrSql & ",tb1.TUKI as tb1_TUKI"
        StrSql = StrSql & ",tb1.TCD as tb1_TCD"
        StrSql = StrSql & ",tb1.HCD as tb1_HCD"
        StrSql = StrSql & ",tb1.DIV as tb1_DIV"
        StrSql = StrSql & ",tb1.CHKKEY as tb1_CHKKEY"
        StrSql = StrSql & ",tb1.J0001 as tb1_J0001"
        StrSql = StrSql & ",tb1.J0011 as tb1_J0011"
        StrSql = StrSql & ",tb1.J0012 as tb1_J0012"
        StrSql = StrSql & ",tb1.J0013 as tb1_J0013"
        StrSql = StrSql & ",tb1.J0015 as tb1_J0015"
        StrSql = StrSql & ",tb1.J0016 as tb1_J0016"
        StrSql = StrSql & ",tb1.J0017 as tb1_J0017"
        StrSql = StrSql & ",tb1.J0018 as tb1_J0018"
        StrSql = StrSql & ",tb1.J0019 as tb1_J0019"
        StrSql = StrSql & ",tb1.J0021 as tb1_J0021"
        StrSql = StrSql & ",tb1.J0022 as tb1_J0022"
        StrSql = StrSql & ",tb1.J0023 as tb1_J0023"
        StrSql = StrSql & ",tb1.J0025 as tb1_J0025"
        StrSql = StrSql & ",tb1.J0026 as tb1_J0026"
        StrSql = StrSql & ",tb1.J0027 as tb1_J0027"
        StrSql = StrSql & ",tb1.J0028 as tb1_J0028"
        StrSql = StrSql & ",tb1.J0029 as tb1_J0029"
        StrSql = StrSql & ",tb1.J0031 as tb1_J0031"
        StrSql = StrSql & ",tb1.J0032 as tb1_J0032"
        StrSql = StrSql & ",tb1.J0033 as tb1_J0033"
        StrSql = StrSql & ",tb1.J0035 as tb1_J0035"
        StrSql = StrSql & ",tb1.J0036 as tb1_J0036"
        StrSql = StrSql & ",tb1.J0037 as tb1_J0037"
        StrSql = StrSql & ",tb1.J0038 as tb1_J0038"
        StrSql = StrSql & ",tb1.J0039 as tb1_J0039"
        StrSql = StrSql & ",tb1.J0041 as tb1_J0041"
        StrSql = StrSql & ",tb1.J0042 as tb1_J0042"
        StrSql = StrSql & ",tb1.J0043 as tb1_J0043"
        StrSql = StrSql & ",tb1.J0045 as tb1_J0045"
        StrSql = StrSql & ",tb1.J0046 as tb1_J0046"
        StrSql = StrSql & ",tb1.J0047 as tb1_J0047"
        StrSql = StrSql & ",tb1.J0048 as tb1_J0048"
        StrSql = StrSql & ",tb1.J0049 as tb1_J0049"
        StrSql = StrSql & ",tb1.J0051 as tb1_J0051"
        StrSql = StrSql & ",tb1.J0052 as tb1_J0052"
        StrSql = StrSql & ",tb1.J0053 as tb1_J0053"
        StrSql = StrSql & ",tb1.J0055 as tb1_J0055"
        StrSql = StrSql & ",tb1.J0056 as tb1_J0056"
        StrSql = StrSql & ",tb1.J0057 as tb1_J0057"
        StrSql = StrSql & ",tb1.J0058 as tb1_J0058"
        StrSql = StrSql & ",tb1.J0059 as tb1_J0059"
        StrSql = StrSql & ",tb1.J0061 as tb1_J0061"
        StrSql = StrSql & ",tb1.J0062 as tb1_J0062"
        StrSql = StrSql & ",tb1.J0071 as tb1_J0071"
        StrSql = StrSql & ",tb1.J0072 as tb1_J0072"
        StrSql = StrSql & ",tb1.J0073 as tb1_J0073"
        StrSql = StrSql & ",tb1.J0075 as tb1_J0075"
        StrSql = StrSql & ",tb1.J0076 as tb1_J0076"
        StrSql = StrSql & ",tb1.J0078 as tb1_J0078"
        StrSql = StrSql & ",tb1.J0079 as tb1_J0079"
        StrSql = StrSql & ",tb1.J0081 as tb1_J0081"
        StrSql = StrSql & ",tb1.J0082 as tb1_J0082"
        StrSql = StrSql & ",tb1.J0083 as tb1_J0083"
        StrSql = StrSql & ",tb1.J0085 as tb1_J0085"
        StrSql = StrSql & ",tb1.J0086 as tb1_J0086"
        StrSql = StrSql & ",tb1.J0088 as tb1_J0088"
        StrSql = StrSql & ",tb1.J0089 as tb1_J0089"
        StrSql = StrSql & ",tb1.J0091 as tb1_J0091"
        StrSql = StrSql & ",tb1.J0092 as tb1_J0092"
        StrSql = StrSql & ",tb1.J0093 as tb1_J0093"
        StrSql = StrSql & ",tb1.J0095 as tb1_J0095"
        StrSql = StrSql & ",tb1.J0096 as tb1_J0096"
        StrSql = StrSql & ",tb1.J0098 as tb1_J0098"
        StrSql = StrSql & ",tb1.J0099 as tb1_J0099"
        StrSql = StrSql & ",tb1.J0101 as tb1_J0101"
        StrSql = StrSql & ",tb1.J0102 as tb1_J0102"
        StrSql = StrSql & ",tb1.J0103 as tb1_J0103"
        StrSql = StrSql & ",tb1.J0105 as tb1_J0105"
        StrSql = StrSql & ",tb1.J0106 as tb1_J0106"
        StrSql = StrSql & ",tb1.J0108 as tb1_J0108"
        StrSql = StrSql & ",tb1.J0109 as tb1_J0109"
        StrSql = StrSql & ",tb1.J0111 as tb1_J0111"
        StrSql = StrSql & ",tb1.J0112 as tb1_J0112"
        StrSql = StrSql & ",tb1.J0113 as tb1_J0113"
        StrSql = StrSql & ",tb1.J0115 as tb1_J0115"
        StrSql = StrSql & ",tb1.J0116 as tb1_J0116"
        StrSql = StrSql & ",tb1.J0118 as tb1_J0118"
        StrSql = StrSql & ",tb1.J0119 as tb1_J0119"
        StrSql = StrSql & ",tb1.J0121 as tb1_J0121"
        StrSql = StrSql & ",tb1.J0122 as tb1_J0122"
        StrSql = StrSql & ",tb1.J0131 as tb1_J0131"
        StrSql = StrSql & ",tb1.J0132 as tb1_J0132"
        StrSql = StrSql & ",tb1.J0133 as tb1_J0133"
        StrSql = StrSql & ",tb1.J0135 as tb1_J0135"
        StrSql = StrSql & ",tb1.J0136 as tb1_J0136"
        StrSql = StrSql & ",tb1.J0137 as tb1_J0137"
        StrSql = StrSql & ",tb1.J0138 as tb1_J0138"
        StrSql = StrSql & ",tb1.J0139 as tb1_J0139"
        StrSql = StrSql & ",tb1.J0141 as tb1_J0141"
        StrSql = StrSql & ",tb1.J0142 as tb1_J0142"
        StrSql = StrSql & ",tb1.J0143 as tb1_J0143"
        StrSql = StrSql & ",tb1.J0145 as tb1_J0145"
        StrSql = StrSql & ",tb1.J0146 as tb1_J0146"
        StrSql = StrSql & ",tb1.J0147 as tb1_J0147"
        StrSql = StrSql & ",tb1.J0148 as tb1_J0148"
        StrSql = StrSql & ",tb1.J0149 as tb1_J0149"
        StrSql = StrSql & ",tb1.J0151 as tb1_J0151"
        StrSql = StrSql & ",tb1.J0152 as tb1_J0152"
        StrSql = StrSql & ",tb1.J0161 as tb1_J0161"
        StrSql = StrSql & ",tb1.J0162 as tb1_J0162"
        StrSql = StrSql & ",tb1.J0163 as tb1_J0163"
        StrSql = StrSql & ",tb1.J0165 as tb1_J0165"
        StrSql = StrSql & ",tb1.J0166 as tb1_J0166"
        StrSql = StrSql & ",tb1.J0167 as tb1_J0167"
        StrSql = StrSql & ",tb1.J0168 as tb1_J0168"
        StrSql = StrSql & ",tb1.J0169 as tb1_J0169"
        StrSql = StrSql & ",tb1.J0171 as tb1_J0171"
        StrSql = StrSql & ",tb1.J0172 as tb1_J0172"
        StrSql = StrSql & ",tb1.J0173 as tb1_J0173"
        StrSql = StrSql & ",tb1.J0175 as tb1_J0175"
        StrSql = StrSql & ",tb1.J0176 as tb1_J0176"
        StrSql = StrSql & ",tb1.J0177 as tb1_J0177"
        StrSql = StrSql & ",tb1.J0178 as tb1_J0178"
        StrSql = StrSql & ",tb1.J0179 as tb1_J0179"
        StrSql = StrSql & ",tb1.J0181 as tb1_J0181"
        StrSql = StrSql & ",tb1.J0182 as tb1_J0182"
        StrSql = StrSql & ",tb1.J0191 as tb1_J0191"
        StrSql = StrSql & ",tb1.J0192 as tb1_J0192"
        StrSql = StrSql & ",tb1.J0193 as tb1_J0193"
        StrSql = StrSql & ",tb1.入力フラグ01 as tb1_入力フラグ01"
        StrSql = StrSql & ",tb1.入力フラグ02 as tb1_入力フラグ02"
        StrSql = StrSql & ",tb1.入力フラグ03 as tb1_入力フラグ03"
        StrSql = StrSql & ",tb1.入力フラグ04 as tb1_入力フラグ04"
        StrSql = StrSql & ",tb1.入力フラグ05 as tb1_入力フラグ05"
        StrSql = StrSql & ",tb1.入力フラグ06 as tb1_入力フラグ06"
        StrSql = StrSql & ",tb1.入力フラグ07 as tb1_入力フラグ07"
        StrSql = StrSql & ",tb1.入力フラグ08 as tb1_入力フラグ08"
        StrSql = StrSql & ",tb1.入力フラグ09 as tb1_入力フラグ09"
        StrSql = StrSql & ",tb1.入力フラグ10 as tb1_入力フラグ10"
        StrSql = StrSql & " from JISY091 as tb1"
        ' gikbn1 is spliced in as a literal, so at most one branch of the OR can hold. With 0, the
        ' row's HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With 1, the subquery must find SEL = 1 in 保険者マスタ for
        ' the row's TCD and HCD. Any other value matches no rows. In every case HCD must lie
        ' between 300 and 887 inclusive, so gikbn1 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 250 selects nothing.
        StrSql = StrSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))  and  tb1.HCD between 300 and 887 "

        Try

            ' The reader stays open for the whole loop, while each row's UPDATE string is passed
            ' to db.ExecuteSql.
            R_Reader = db.ExecuteSql2(StrSql)

            ' With no rows the loop is skipped, and execution still reaches the line that sets
            ' Flag to True.
            If R_Reader.HasRows Then
                Do While R_Reader.Read()

                    ' Assigning the column to a DateTime relies on implicit conversion. A value
                    ' that cannot convert raises an exception, which the Catch wraps.
                    sysD = R_Reader.Item("tb1_NENDO")

                    ' Item returns Object, so each assignment converts to Decimal implicitly. A
                    ' DBNull column makes the conversion throw, which stops the remaining rows and
                    ' goes to the Catch.
                    J0011 = R_Reader.Item("tb1_J0011")
                    J0012 = R_Reader.Item("tb1_J0012")
                    J0015 = R_Reader.Item("tb1_J0015")
                    J0016 = R_Reader.Item("tb1_J0016")
                    J0017 = R_Reader.Item("tb1_J0017")

                    ' Each condition is built from the current row's NENDO, TCD and HCD, so every
                    ' JISY091 row fetches only its own counterpart. The 8/9 figures are held in
                    ' variables because they feed both the totals and the written columns.
                    J1508 = Refer2("JISY09F12", "J1508", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    J1509 = Refer2("JISY09F12", "J1509", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")

                    J0031 = R_Reader.Item("tb1_J0031")
                    J0032 = R_Reader.Item("tb1_J0032")
                    J0035 = R_Reader.Item("tb1_J0035")
                    J0036 = R_Reader.Item("tb1_J0036")
                    J0037 = R_Reader.Item("tb1_J0037")

                    J2508 = Refer2("JISY09F12", "J2508", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    J2509 = Refer2("JISY09F12", "J2509", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")

                    J0051 = R_Reader.Item("tb1_J0051")
                    J0052 = R_Reader.Item("tb1_J0052")
                    J0055 = R_Reader.Item("tb1_J0055")
                    J0056 = R_Reader.Item("tb1_J0056")
                    J0057 = R_Reader.Item("tb1_J0057")

                    J0071 = R_Reader.Item("tb1_J0071")
                    J0072 = R_Reader.Item("tb1_J0072")
                    J0075 = R_Reader.Item("tb1_J0075")
                    J0076 = R_Reader.Item("tb1_J0076")

                    J3508 = Refer2("JISY09F12", "J3508", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    J3509 = Refer2("JISY09F12", "J3509", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")

                    J0091 = R_Reader.Item("tb1_J0091")
                    J0092 = R_Reader.Item("tb1_J0092")
                    J0095 = R_Reader.Item("tb1_J0095")
                    J0096 = R_Reader.Item("tb1_J0096")

                    J4508 = Refer2("JISY09F12", "J4508", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    J4509 = Refer2("JISY09F12", "J4509", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")

                    J0111 = R_Reader.Item("tb1_J0111")
                    J0112 = R_Reader.Item("tb1_J0112")
                    J0115 = R_Reader.Item("tb1_J0115")
                    J0116 = R_Reader.Item("tb1_J0116")

                    J0131 = R_Reader.Item("tb1_J0131")
                    J0132 = R_Reader.Item("tb1_J0132")
                    J0135 = R_Reader.Item("tb1_J0135")
                    J0136 = R_Reader.Item("tb1_J0136")

                    J0141 = R_Reader.Item("tb1_J0141")
                    J0142 = R_Reader.Item("tb1_J0142")
                    J0145 = R_Reader.Item("tb1_J0145")
                    J0146 = R_Reader.Item("tb1_J0146")
                    J0147 = R_Reader.Item("tb1_J0147")

                    J0161 = R_Reader.Item("tb1_J0161")
                    J0162 = R_Reader.Item("tb1_J0162")
                    J0165 = R_Reader.Item("tb1_J0165")
                    J0166 = R_Reader.Item("tb1_J0166")

                    J0171 = R_Reader.Item("tb1_J0171")
                    J0172 = R_Reader.Item("tb1_J0172")
                    J0175 = R_Reader.Item("tb1_J0175")
                    J0176 = R_Reader.Item("tb1_J0176")
                    J0177 = R_Reader.Item("tb1_J0177")

                    ' The rate is looked up per row from 基礎率 for the row's year with 区分コード 13 and
                    ' passed through cm.Round with 8 and 0. It is written to J0001 and used by
                    ' J0139 and J0169, so it must be set before those lines.
                    J1501 = cm.Round(Refer2("基礎率", "率", "年度 = '" & sysD & "' And 区分コード = 13", ""), 8, 0)
                    ' Every pair below follows this pattern: when the flag is 0 the value is
                    ' recomputed from this row's inputs, otherwise the stored column is kept.
                    ' Example: J0011 = 1000 and J0015 = 200 with 入力フラグ01 = 0 give J0018 = 800.
                    ' With the flag at 1, the existing J0018 is kept even if it differs.
                    J0018 = If(R_Reader.Item("tb1_入力フラグ01") = 0, J0011 - J0015, R_Reader.Item("tb1_J0018"))
                    ' J0019 adds J0017 to J0012 rather than subtracting. Both halves of the pair
                    ' test 入力フラグ01, so a kept J0018 is never paired with a recomputed J0019.
                    J0019 = If(R_Reader.Item("tb1_入力フラグ01") = 0, J0012 + J0017, R_Reader.Item("tb1_J0019"))
                    J0038 = If(R_Reader.Item("tb1_入力フラグ02") = 0, J0031 - J0035, R_Reader.Item("tb1_J0038"))
                    ' The 7/10 share of J0038 goes through cm.Round with 0 and 1, and then J0037
                    ' is added. Example: J0031 = 1000 and J0035 = 200 give J0038 = 800, and 800 *
                    ' 7 / 10 = 560 is passed to cm.Round before J0037 is added. This line must
                    ' follow the J0038 line because it reads the value just chosen.
                    J0039 = If(R_Reader.Item("tb1_入力フラグ02") = 0, cm.Round(J0038 * 7 / 10, 0, 1) + J0037, R_Reader.Item("tb1_J0039"))
                    J0058 = If(R_Reader.Item("tb1_入力フラグ03") = 0, J0051 - J0055, R_Reader.Item("tb1_J0058"))
                    ' Applies the same 7/10 rule as J0039 to the 05x block, adding J0057.
                    J0059 = If(R_Reader.Item("tb1_入力フラグ03") = 0, cm.Round(J0058 * 7 / 10, 0, 1) + J0057, R_Reader.Item("tb1_J0059"))

                    ' The first totals mix the values chosen under flags 01 to 03 with the
                    ' JISY09F12 figures, so a manual override in any of those pairs flows into
                    ' J0061/J0062 and on into J0191/J0192. Example: J0018 = 800, J1508 = 5, J0038
                    ' = 300, J2508 = 0 and J0058 = 100 give J0061 = 1205.
                    J0061 = J0018 + J1508 + J0038 + J2508 + J0058
                    J0062 = J0019 + J1509 + J0039 + J2509 + J0059

                    ' Blocks 07x, 09x and 11x have no 7 column. When the flag is 0, their 9 column
                    ' is simply the 2 column, with no 7/10 factor and nothing added.
                    J0078 = If(R_Reader.Item("tb1_入力フラグ04") = 0, J0071 - J0075, R_Reader.Item("tb1_J0078"))
                    J0079 = If(R_Reader.Item("tb1_入力フラグ04") = 0, J0072, R_Reader.Item("tb1_J0079"))
                    J0098 = If(R_Reader.Item("tb1_入力フラグ05") = 0, J0091 - J0095, R_Reader.Item("tb1_J0098"))
                    J0099 = If(R_Reader.Item("tb1_入力フラグ05") = 0, J0092, R_Reader.Item("tb1_J0099"))
                    J0118 = If(R_Reader.Item("tb1_入力フラグ06") = 0, J0111 - J0115, R_Reader.Item("tb1_J0118"))
                    J0119 = If(R_Reader.Item("tb1_入力フラグ06") = 0, J0112, R_Reader.Item("tb1_J0119"))
                    ' The second totals combine the pairs under flags 04 to 06 with J3508/J3509
                    ' and J4508/J4509, in the same way as J0061/J0062.
                    J0121 = J0078 + J3508 + J0098 + J4508 + J0118
                    J0122 = J0079 + J3509 + J0099 + J4509 + J0119

                    J0138 = If(R_Reader.Item("tb1_入力フラグ07") = 0, J0131 - J0135, R_Reader.Item("tb1_J0138"))
                    ' Unlike J0039, the second term here is J0138 times the 基礎率 rate. Each of the
                    ' two terms goes through cm.Round with 0 and 1 on its own before they are
                    ' added.
                    J0139 = If(R_Reader.Item("tb1_入力フラグ07") = 0, cm.Round(J0138 * 7 / 10, 0, 1) + cm.Round(J0138 * J1501, 0, 1), R_Reader.Item("tb1_J0139"))

                    J0148 = If(R_Reader.Item("tb1_入力フラグ08") = 0, J0141 - J0145, R_Reader.Item("tb1_J0148"))
                    J0149 = If(R_Reader.Item("tb1_入力フラグ08") = 0, J0142 + J0147, R_Reader.Item("tb1_J0149"))

                    ' These simply add the 13x and 14x pairs. No JISY09F12 figures enter this
                    ' total.
                    J0151 = J0138 + J0148
                    J0152 = J0139 + J0149

                    J0168 = If(R_Reader.Item("tb1_入力フラグ09") = 0, J0161 - J0165, R_Reader.Item("tb1_J0168"))
                    ' Here the 0.7 share and the rate are added first, and the single product is
                    ' rounded once. J0139 rounds its two shares separately, so equal inputs in the
                    ' 13x and 16x blocks can give results that differ by rounding. Example: J0168
                    ' = 15 with a rate of 0.1 gives 15 * 0.8 = 12 before rounding, while J0139
                    ' would round 10.5 and 1.5 separately.
                    J0169 = If(R_Reader.Item("tb1_入力フラグ09") = 0, cm.Round((J0168) * (0.7 + J1501), 0, 1), R_Reader.Item("tb1_J0169"))
                    J0178 = If(R_Reader.Item("tb1_入力フラグ10") = 0, J0171 - J0175, R_Reader.Item("tb1_J0178"))
                    J0179 = If(R_Reader.Item("tb1_入力フラグ10") = 0, J0172 + J0177, R_Reader.Item("tb1_J0179"))

                    ' Pairs the 16x and 17x blocks the same way J0151/J0152 pair 13x and 14x.
                    J0181 = J0168 + J0178
                    J0182 = J0169 + J0179

                    ' The grand totals sum the four block totals, so they must be computed after
                    ' all of them.
                    J0191 = J0061 + J0121 + J0151 + J0181
                    J0192 = J0062 + J0122 + J0152 + J0182

                    ' The statement is built by concatenation, with one SET clause per column,
                    ' following the order in which the values were derived.
                    StrSql = "UPDATE JISY091 SET "
                    ' J0001 receives the rate variable, not a value read from the row.
                    StrSql = StrSql & " J0001 =  " & J1501
                    ' Arithmetic binds tighter than &, so the difference is computed before it is
                    ' concatenated. J0011 = 1000, J0012 = 300, J0015 = 200 and J0016 = 100 write
                    ' J0013 = 400. These 3 columns are recomputed on every row, with no input
                    ' flag.
                    StrSql = StrSql & ",J0013 =  " & J0011 - J0012 - J0015 - J0016
                    StrSql = StrSql & ",J0018 =  " & J0018
                    StrSql = StrSql & ",J0019 =  " & J0019
                    ' J0021 to J0027, skipping J0024, copy JISY09F12 columns J1501 to J1506
                    ' directly. The column J1501 here is the JISY09F12 field, not the rate
                    ' variable of the same name.
                    StrSql = StrSql & ",J0021 =  " & Refer2("JISY09F12", "J1501", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0022 =  " & Refer2("JISY09F12", "J1502", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0023 =  " & Refer2("JISY09F12", "J1503", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0025 =  " & Refer2("JISY09F12", "J1504", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0026 =  " & Refer2("JISY09F12", "J1505", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0027 =  " & Refer2("JISY09F12", "J1506", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    ' These take the values already held in J1508/J1509, the same numbers that
                    ' were added into J0061/J0062.
                    StrSql = StrSql & ",J0028 =  " & J1508
                    StrSql = StrSql & ",J0029 =  " & J1509
                    StrSql = StrSql & ",J0033 =  " & J0031 - J0032 - J0035 - J0036
                    StrSql = StrSql & ",J0038 =  " & J0038
                    StrSql = StrSql & ",J0039 =  " & J0039
                    ' The 04x, 08x and 10x blocks repeat the copy pattern, from J2501–J2506,
                    ' J3501–J3505 and J4501–J4505 respectively. The 08x and 10x blocks receive
                    ' five copied columns each, the 04x block six.
                    StrSql = StrSql & ",J0041 =  " & Refer2("JISY09F12", "J2501", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0042 =  " & Refer2("JISY09F12", "J2502", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0043 =  " & Refer2("JISY09F12", "J2503", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0045 =  " & Refer2("JISY09F12", "J2504", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0046 =  " & Refer2("JISY09F12", "J2505", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0047 =  " & Refer2("JISY09F12", "J2506", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0048 =  " & J2508
                    StrSql = StrSql & ",J0049 =  " & J2509
                    StrSql = StrSql & ",J0053 =  " & J0051 - J0052 - J0055 - J0056
                    StrSql = StrSql & ",J0058 =  " & J0058
                    StrSql = StrSql & ",J0059 =  " & J0059
                    StrSql = StrSql & ",J0061 =  " & J0061
                    StrSql = StrSql & ",J0062 =  " & J0062
                    StrSql = StrSql & ",J0073 =  " & J0071 - J0072 - J0075 - J0076
                    StrSql = StrSql & ",J0078 =  " & J0078
                    StrSql = StrSql & ",J0079 =  " & J0079
                    StrSql = StrSql & ",J0081 =  " & Refer2("JISY09F12", "J3501", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0082 =  " & Refer2("JISY09F12", "J3502", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0083 =  " & Refer2("JISY09F12", "J3503", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0085 =  " & Refer2("JISY09F12", "J3504", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0086 =  " & Refer2("JISY09F12", "J3505", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0088 =  " & J3508
                    StrSql = StrSql & ",J0089 =  " & J3509
                    StrSql = StrSql & ",J0093 =  " & J0091 - J0092 - J0095 - J0096
                    StrSql = StrSql & ",J0098 =  " & J0098
                    StrSql = StrSql & ",J0099 =  " & J0099
                    StrSql = StrSql & ",J0101 =  " & Refer2("JISY09F12", "J4501", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0102 =  " & Refer2("JISY09F12", "J4502", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0103 =  " & Refer2("JISY09F12", "J4503", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0105 =  " & Refer2("JISY09F12", "J4504", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0106 =  " & Refer2("JISY09F12", "J4505", "NENDO = '" & R_Reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & R_Reader.Item("tb1_TCD") & " And " & "HCD" & " = " & R_Reader.Item("tb1_HCD"), "")
                    StrSql = StrSql & ",J0108 =  " & J4508
                    StrSql = StrSql & ",J0109 =  " & J4509
                    StrSql = StrSql & ",J0113 =  " & J0111 - J0112 - J0115 - J0116
                    StrSql = StrSql & ",J0118 =  " & J0118
                    StrSql = StrSql & ",J0119 =  " & J0119
                    StrSql = StrSql & ",J0121 =  " & J0121
                    StrSql = StrSql & ",J0122 =  " & J0122
                    StrSql = StrSql & ",J0133 =  " & J0131 - J0132 - J0135 - J0136
                    StrSql = StrSql & ",J0138 =  " & J0138
                    StrSql = StrSql & ",J0139 =  " & J0139
                    StrSql = StrSql & ",J0143 =  " & J0141 - J0142 - J0145 - J0146
                    StrSql = StrSql & ",J0148 =  " & J0148
                    StrSql = StrSql & ",J0149 =  " & J0149
                    StrSql = StrSql & ",J0151 =  " & J0151
                    StrSql = StrSql & ",J0152 =  " & J0152
                    StrSql = StrSql & ",J0163 =  " & J0161 - J0162 - J0165 - J0166
                    StrSql = StrSql & ",J0168 =  " & J0168
                    StrSql = StrSql & ",J0169 =  " & J0169
                    StrSql = StrSql & ",J0173 =  " & J0171 - J0172 - J0175 - J0176
                    StrSql = StrSql & ",J0178 =  " & J0178
                    StrSql = StrSql & ",J0179 =  " & J0179
                    StrSql = StrSql & ",J0181 =  " & J0181
                    StrSql = StrSql & ",J0182 =  " & J0182
                    StrSql = StrSql & ",J0191 =  " & J0191
                    StrSql = StrSql & ",J0192 =  " & J0192
                    ' When J0191 is 0, the ratio is written as 0 and no division happens.
                    ' Otherwise, for example J0192 = 1500 and J0191 = 2000, the quotient 0.75 is
                    ' passed through cm.Round with 8 and 0.
                    StrSql = StrSql & ",J0193 =  " & If(J0191 = 0, 0, cm.Round((J0192 / J0191), 8, 0))

                    ' The UPDATE targets the row whose PKSEQ was just read, so the values computed
                    ' from that row go back to it.
                    StrSql += " where PKSEQ = " & R_Reader.Item("tb1_PKSEQ") & ";"

                    ' Each row is written before the next one is read. An exception here ends the
                    ' loop and goes to the Catch.
                    db.ExecuteSql(StrSql)
                Loop

            End If
            ' Reached once the loop completes, whether or not any rows matched.
            Flag = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException, so callers can tell which update step failed.
            Throw New Exception("J0801更 " + ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released even when a conversion
            ' or an UPDATE throws partway through the loop.
            If R_Reader IsNot Nothing Then
                R_Reader.Dispose()
            End If
        End Try

        Return Flag

    End Function

End Class
