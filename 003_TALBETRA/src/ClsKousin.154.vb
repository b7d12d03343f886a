' Recalculates annual average insured and dependent counts in JISY081 rows. It covers the current
' year and prefecture code, for either one insurer or every insurer flagged in 保険者マスタ. J07011更
' selects the matching rows and reads each one's stored J columns, takes further counts from
' JISY08F122 and JISY08F122Z through Refer2 and a rate from 基礎率, then derives subtotals and grand
' totals. Ten 入力フラグ columns decide, pair by pair, whether a derived value is recomputed or the
' stored one is kept. Each row is written back by its own UPDATE keyed on PKSEQ while the select
' reader stays open. The globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the
' call.
Partial Public Class ClsKousin

    '==============================================================================
    '      機能：年間平均被保険者数・被扶養者数を再計算して更新する。
    '    引数：gikbn1　：0:本保険者(H)　1:合算(G)
    ' 戻り値：True：正常終了
    '==============================================================================
    Public Function J07011更(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether db.ExecuteSql2 ever handed back
        ' a reader before it tries to dispose it.
        Dim myReader As Odbc.OdbcDataReader = Nothing
        ' Becomes True only after the loop has finished. Any exception is rethrown by the Catch,
        ' so the Return is skipped and the method either returns True or throws.
        Dim vbApiRet As Boolean = False

        ' Reused: it first holds the SELECT text, then is overwritten inside the loop with each
        ' row's UPDATE text, so the SELECT cannot be rebuilt from it after the loop starts.
        Dim strSQL As String

        ' Working copies of JISY081 columns, each w_ＪNNNN mirroring column JNNNN. Every one that
        ' is used is reassigned for each row in both branches of its If, so no value carries over
        ' from the previous row.
        Dim w_Ｊ0001 As Decimal
        Dim w_Ｊ0011 As Decimal
        Dim w_Ｊ0012 As Decimal
        Dim w_Ｊ0015 As Decimal
        Dim w_Ｊ0016 As Decimal
        Dim w_Ｊ0017 As Decimal
        Dim w_Ｊ0018 As Decimal
        Dim w_Ｊ0019 As Decimal
        Dim w_Ｊ0022 As Decimal
        Dim w_Ｊ0027 As Decimal
        Dim w_Ｊ0028 As Decimal
        Dim w_Ｊ0029 As Decimal
        Dim w_Ｊ0031 As Decimal
        Dim w_Ｊ0032 As Decimal
        Dim w_Ｊ0034 As Decimal
        Dim w_Ｊ0035 As Decimal
        Dim w_Ｊ0036 As Decimal
        Dim w_Ｊ0037 As Decimal
        Dim w_Ｊ0038 As Decimal
        Dim w_Ｊ0039 As Decimal
        Dim w_Ｊ0042 As Decimal
        Dim w_Ｊ0047 As Decimal
        Dim w_Ｊ0048 As Decimal
        Dim w_Ｊ0049 As Decimal
        Dim w_Ｊ0051 As Decimal
        Dim w_Ｊ0052 As Decimal
        Dim w_Ｊ0054 As Decimal
        Dim w_Ｊ0055 As Decimal
        Dim w_Ｊ0056 As Decimal
        Dim w_Ｊ0057 As Decimal
        Dim w_Ｊ0058 As Decimal
        Dim w_Ｊ0059 As Decimal
        Dim w_Ｊ0061 As Decimal
        Dim w_Ｊ0062 As Decimal
        Dim w_Ｊ0071 As Decimal
        Dim w_Ｊ0072 As Decimal
        Dim w_Ｊ0075 As Decimal
        Dim w_Ｊ0076 As Decimal
        Dim w_Ｊ0078 As Decimal
        Dim w_Ｊ0079 As Decimal
        Dim w_Ｊ0082 As Decimal
        Dim w_Ｊ0088 As Decimal
        Dim w_Ｊ0089 As Decimal
        Dim w_Ｊ0091 As Decimal
        Dim w_Ｊ0092 As Decimal
        Dim w_Ｊ0095 As Decimal
        Dim w_Ｊ0096 As Decimal
        Dim w_Ｊ0098 As Decimal
        Dim w_Ｊ0099 As Decimal
        Dim w_Ｊ0102 As Decimal
        Dim w_Ｊ0108 As Decimal
        Dim w_Ｊ0109 As Decimal
        Dim w_Ｊ0111 As Decimal
        Dim w_Ｊ0112 As Decimal
        Dim w_Ｊ0115 As Decimal
        Dim w_Ｊ0116 As Decimal
        Dim w_Ｊ0118 As Decimal
        Dim w_Ｊ0119 As Decimal
        Dim w_Ｊ0121 As Decimal
        Dim w_Ｊ0122 As Decimal
        Dim w_Ｊ0131 As Decimal
        Dim w_Ｊ0132 As Decimal
        Dim w_Ｊ0134 As Decimal
        Dim w_Ｊ0135 As Decimal
        Dim w_Ｊ0136 As Decimal
        Dim w_Ｊ0138 As Decimal
        ' Holds the seven-tenths share of J0138. It is computed for every row but only used when
        ' 入力フラグ07 is 0.
        Dim w_七割 As Decimal
        ' Holds J0138 multiplied by the 基礎率 rate in w_Ｊ0001, used the same way as w_七割.
        Dim w_率加算 As Decimal
        Dim w_Ｊ0139 As Decimal
        Dim w_Ｊ0141 As Decimal
        Dim w_Ｊ0142 As Decimal
        Dim w_Ｊ0145 As Decimal
        Dim w_Ｊ0146 As Decimal
        Dim w_Ｊ0147 As Decimal
        Dim w_Ｊ0148 As Decimal
        Dim w_Ｊ0149 As Decimal
        Dim w_Ｊ0151 As Decimal
        Dim w_Ｊ0152 As Decimal
        Dim w_Ｊ0161 As Decimal
        Dim w_Ｊ0162 As Decimal
        Dim w_Ｊ0165 As Decimal
        Dim w_Ｊ0166 As Decimal
        Dim w_Ｊ0168 As Decimal
        Dim w_Ｊ0169 As Decimal
        Dim w_Ｊ0171 As Decimal
        Dim w_Ｊ0172 As Decimal
        Dim w_Ｊ0175 As Decimal
        Dim w_Ｊ0176 As Decimal
        Dim w_Ｊ0177 As Decimal
        Dim w_Ｊ0178 As Decimal
        Dim w_Ｊ0179 As Decimal
        Dim w_Ｊ0181 As Decimal
        Dim w_Ｊ0182 As Decimal
        Dim w_Ｊ0191 As Decimal
        Dim w_Ｊ0192 As Decimal
        ' NENDO of the current row. Its string conversion is spliced into the 基礎率 lookup
        ' condition.
        Dim w_年度 As Date
        ' HCD of the current row. Its range, 1–299 or 300–887, picks the 基礎率 code and decides
        ' whether J0063 and J0123 get a value or 0.
        Dim w_保険者番号 As Decimal

        'gikbn1 = 0 の時は指定保険者、gikbn1 = 1 の時は保険者マスタのSEL=1の保険者が対象です。
        strSQL = "select "
        ' Every column gets a tb1_ alias, and the loop reads fields only by these aliases, so
        ' renaming an alias here means changing its myReader(...) key below as well.
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & ",tb1.J0018 as tb1_J0018"
        strSQL = strSQL & ",tb1.J0019 as tb1_J0019"
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL & ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL & ",tb1.J0024 as tb1_J0024"
        strSQL = strSQL & ",tb1.J0025 as tb1_J0025"
        strSQL = strSQL & ",tb1.J0026 as tb1_J0026"
        strSQL = strSQL & ",tb1.J0027 as tb1_J0027"
        strSQL = strSQL & ",tb1.J0028 as tb1_J0028"
        strSQL = strSQL & ",tb1.J0029 as tb1_J0029"
        strSQL = strSQL & ",tb1.J0031 as tb1_J0031"
        strSQL = strSQL & ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL & ",tb1.J0033 as tb1_J0033"
        strSQL = strSQL & ",tb1.J0034 as tb1_J0034"
        strSQL = strSQL & ",tb1.J0035 as tb1_J0035"
        strSQL = strSQL & ",tb1.J0036 as tb1_J0036"
        strSQL = strSQL & ",tb1.J0037 as tb1_J0037"
        strSQL = strSQL & ",tb1.J0038 as tb1_J0038"
        strSQL = strSQL & ",tb1.J0039 as tb1_J0039"
        strSQL = strSQL & ",tb1.J0041 as tb1_J0041"
        strSQL = strSQL & ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL & ",tb1.J0043 as tb1_J0043"
        strSQL = strSQL & ",tb1.J0044 as tb1_J0044"
        strSQL = strSQL & ",tb1.J0045 as tb1_J0045"
        strSQL = strSQL & ",tb1.J0046 as tb1_J0046"
        strSQL = strSQL & ",tb1.J0047 as tb1_J0047"
        strSQL = strSQL & ",tb1.J0048 as tb1_J0048"
        strSQL = strSQL & ",tb1.J0049 as tb1_J0049"
        strSQL = strSQL & ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL & ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL & ",tb1.J0053 as tb1_J0053"
        strSQL = strSQL & ",tb1.J0054 as tb1_J0054"
        strSQL = strSQL & ",tb1.J0055 as tb1_J0055"
        strSQL = strSQL & ",tb1.J0056 as tb1_J0056"
        strSQL = strSQL & ",tb1.J0057 as tb1_J0057"
        strSQL = strSQL & ",tb1.J0058 as tb1_J0058"
        strSQL = strSQL & ",tb1.J0059 as tb1_J0059"
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL & ",tb1.J0063 as tb1_J0063"
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL & ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL & ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL & ",tb1.J0075 as tb1_J0075"
        strSQL = strSQL & ",tb1.J0076 as tb1_J0076"
        strSQL = strSQL & ",tb1.J0078 as tb1_J0078"
        strSQL = strSQL & ",tb1.J0079 as tb1_J0079"
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL & ",tb1.J0083 as tb1_J0083"
        strSQL = strSQL & ",tb1.J0085 as tb1_J0085"
        strSQL = strSQL & ",tb1.J0086 as tb1_J0086"
        strSQL = strSQL & ",tb1.J0088 as tb1_J0088"
        strSQL = strSQL & ",tb1.J0089 as tb1_J0089"
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL & ",tb1.J0093 as tb1_J0093"
        strSQL = strSQL & ",tb1.J0095 as tb1_J0095"
        strSQL = strSQL & ",tb1.J0096 as tb1_J0096"
        strSQL = strSQL & ",tb1.J0098 as tb1_J0098"
        strSQL = strSQL & ",tb1.J0099 as tb1_J0099"
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL & ",tb1.J0103 as tb1_J0103"
        strSQL = strSQL & ",tb1.J0105 as tb1_J0105"
        strSQL = strSQL & ",tb1.J0106 as tb1_J0106"
        strSQL = strSQL & ",tb1.J0108 as tb1_J0108"
        strSQL = strSQL & ",tb1.J0109 as tb1_J0109"
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL & ",tb1.J0113 as tb1_J0113"
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115"
        strSQL = strSQL & ",tb1.J0116 as tb1_J0116"
        strSQL = strSQL & ",tb1.J0118 as tb1_J0118"
        strSQL = strSQL & ",tb1.J0119 as tb1_J0119"
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL & ",tb1.J0123 as tb1_J0123"
        strSQL = strSQL & ",tb1.J0131 as tb1_J0131"
        strSQL = strSQL & ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL & ",tb1.J0133 as tb1_J0133"
        strSQL = strSQL & ",tb1.J0134 as tb1_J0134"
        strSQL = strSQL & ",tb1.J0135 as tb1_J0135"
        strSQL = strSQL & ",tb1.J0136 as tb1_J0136"
        strSQL = strSQL & ",tb1.J0137 as tb1_J0137"
        strSQL = strSQL & ",tb1.J0138 as tb1_J0138"
        strSQL = strSQL & ",tb1.J0139 as tb1_J0139"
        strSQL = strSQL & ",tb1.J0141 as tb1_J0141"
        strSQL = strSQL & ",tb1.J0142 as tb1_J0142"
        strSQL = strSQL & ",tb1.J0143 as tb1_J0143"
        strSQL = strSQL & ",tb1.J0144 as tb1_J0144"
        strSQL = strSQL & ",tb1.J0145 as tb1_J0145"
        strSQL = strSQL & ",tb1.J0146 as tb1_J0146"
        strSQL = strSQL & ",tb1.J0147 as tb1_J0147"
        strSQL = strSQL & ",tb1.J0148 as tb1_J0148"
        strSQL = strSQL & ",tb1.J0149 as tb1_J0149"
        strSQL = strSQL & ",tb1.J0151 as tb1_J0151"
        strSQL = strSQL & ",tb1.J0152 as tb1_J0152"
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL & ",tb1.J0163 as tb1_J0163"
        strSQL = strSQL & ",tb1.J0165 as tb1_J0165"
        strSQL = strSQL & ",tb1.J0166 as tb1_J0166"
        strSQL = strSQL & ",tb1.J0167 as tb1_J0167"
        strSQL = strSQL & ",tb1.J0168 as tb1_J0168"
        strSQL = strSQL & ",tb1.J0169 as tb1_J0169"
        strSQL = strSQL & ",tb1.J0171 as tb1_J0171"
        strSQL = strSQL & ",tb1.J0172 as tb1_J0172"
        strSQL = strSQL & ",tb1.J0173 as tb1_J0173"
        strSQL = strSQL & ",tb1.J0175 as tb1_J0175"
        strSQL = strSQL & ",tb1.J0176 as tb1_J0176"
        strSQL = strSQL & ",tb1.J0177 as tb1_J0177"
        strSQL = strSQL & ",tb1.J0178 as tb1_J0178"
        strSQL = strSQL & ",tb1.J0179 as tb1_J0179"
        strSQL = strSQL & ",tb1.J0181 as tb1_J0181"
        strSQL = strSQL & ",tb1.J0182 as tb1_J0182"
        strSQL = strSQL & ",tb1.J0191 as tb1_J0191"
        strSQL = strSQL & ",tb1.J0192 as tb1_J0192"
        strSQL = strSQL & ",tb1.J0193 as tb1_J0193"
        ' 入力フラグ01 to 10 are the switches tested in the calculation section. Each one governs one
        ' pair of derived columns, and 0 means recompute.
        strSQL = strSQL & ",tb1.入力フラグ01 as tb1_入力フラグ01"
        strSQL = strSQL & ",tb1.入力フラグ02 as tb1_入力フラグ02"
        strSQL = strSQL & ",tb1.入力フラグ03 as tb1_入力フラグ03"
        strSQL = strSQL & ",tb1.入力フラグ04 as tb1_入力フラグ04"
        strSQL = strSQL & ",tb1.入力フラグ05 as tb1_入力フラグ05"
        strSQL = strSQL & ",tb1.入力フラグ06 as tb1_入力フラグ06"
        strSQL = strSQL & ",tb1.入力フラグ07 as tb1_入力フラグ07"
        strSQL = strSQL & ",tb1.入力フラグ08 as tb1_入力フラグ08"
        strSQL = strSQL & ",tb1.入力フラグ09 as tb1_入力フラグ09"
        strSQL = strSQL & ",tb1.入力フラグ10 as tb1_入力フラグ10"
        ' tb1 is also the name the subquery in the where clause uses to match 保険者マスタ on TCD and
        ' HCD.
        strSQL = strSQL & " from JISY081 as tb1"

        ' The year is compared as a quoted string; the prefecture code below goes in as a bare
        ' number from the global's ToString.
        strSQL = strSQL & " " & " where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With gikbn1 = 0 the left branch keeps only the insurer number held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        strSQL = strSQL & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 is spliced in as a literal, so the SQL sees "0 = 0" or "1 = 1" and only one
        ' branch can be true. With 1, a row qualifies when its 保険者マスタ SEL is 1. Any other gikbn1
        ' makes both branches false, no rows are selected, and the method still returns True.
        strSQL = strSQL & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " & " " & gikbn1.ToString & "= 1))"
        ' 001 is just the number 1 in SQL, so HCD is limited to 1–887, which is exactly the union
        ' of the two ranges used later for J0001.
        strSQL = strSQL & " " & " and  tb1.HCD between 001 and 887 "

        Try

            ' The reader obtained here stays open for the whole loop while the per-row UPDATE
            ' statements are executed.
            myReader = db.ExecuteSql2(strSQL)

            ' With no matching rows nothing is updated and the method still returns True.
            If myReader.HasRows = True Then
                ' Each Read advances to the next JISY081 row; every value computed below belongs
                ' to that row alone.
                Do While myReader.Read

                    w_年度 = myReader("tb1_NENDO")
                    w_保険者番号 = myReader("tb1_HCD")

                    ''#######################################################################
                    ''' 年間平均被保険者数 被扶養者数

                    w_Ｊ0011 = myReader("tb1_J0011")
                    w_Ｊ0012 = myReader("tb1_J0012")
                    w_Ｊ0015 = myReader("tb1_J0015")
                    w_Ｊ0016 = myReader("tb1_J0016")
                    w_Ｊ0017 = myReader("tb1_J0017")

                    ' J0022 combines, with +, the value Refer2 gives for column J1502 from
                    ' JISY08F122 and from JISY08F122Z, both filtered on this row's NENDO, TCD and
                    ' HCD. The same two-table pattern is used for every count drawn from those
                    ' tables.
                    w_Ｊ0022 = Refer2("JISY08F122", "J1502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J1502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")
                    ' J0027, J0028 and J0029 follow the same pattern with J1506, J1508 and J1509.
                    ' J0028 and J0029 enter the J0061 and J0062 totals, and J0022, J0027 and J0029
                    ' feed J0063.
                    w_Ｊ0027 = Refer2("JISY08F122", "J1506", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J1506", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")
                    w_Ｊ0028 = Refer2("JISY08F122", "J1508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J1508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")
                    w_Ｊ0029 = Refer2("JISY08F122", "J1509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J1509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    ' 14UP
                    w_Ｊ0031 = myReader("tb1_J0031")
                    ' 14DOWN
                    w_Ｊ0032 = myReader("tb1_J0032")
                    ' 未達のある14歳３ヶ月
                    w_Ｊ0034 = myReader("tb1_J0034")
                    ' 喪失のある15歳到達前
                    w_Ｊ0035 = myReader("tb1_J0035")
                    ' 未達又は喪失のある15歳～19歳
                    w_Ｊ0036 = myReader("tb1_J0036")
                    ' 未達又は喪失のある20歳～69歳
                    w_Ｊ0037 = myReader("tb1_J0037")

                    ' The J25xx columns fill the J004x block: J2502, J2506, J2508 and J2509 become
                    ' J0042, J0047, J0048 and J0049. J0048 and J0049 enter J0061 and J0062.
                    w_Ｊ0042 = Refer2("JISY08F122", "J2502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J2502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")
                    w_Ｊ0047 = Refer2("JISY08F122", "J2506", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J2506", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")
                    w_Ｊ0048 = Refer2("JISY08F122", "J2508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J2508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")
                    w_Ｊ0049 = Refer2("JISY08F122", "J2509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J2509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    ' 65～69UP
                    w_Ｊ0051 = myReader("tb1_J0051")
                    ' 65～69DOWN
                    w_Ｊ0052 = myReader("tb1_J0052")
                    ' J0054 and J0057 adjust J0059, J0055 is subtracted for J0058, and J0056 only
                    ' appears in the J0053 figure written later.
                    w_Ｊ0054 = myReader("tb1_J0054")
                    w_Ｊ0055 = myReader("tb1_J0055")
                    w_Ｊ0056 = myReader("tb1_J0056")
                    w_Ｊ0057 = myReader("tb1_J0057")

                    ' 70歳UP
                    w_Ｊ0071 = myReader("tb1_J0071")
                    ' 70歳DOWN
                    w_Ｊ0072 = myReader("tb1_J0072")
                    ' J0075 is subtracted for J0078; J0076 only appears in J0073.
                    w_Ｊ0075 = myReader("tb1_J0075")
                    w_Ｊ0076 = myReader("tb1_J0076")

                    ' J35xx values from both tables fill J0082, J0088 and J0089. J0088 and J0089
                    ' enter J0121 and J0122, and J0082 and J0089 feed J0123.
                    w_Ｊ0082 = Refer2("JISY08F122", "J3502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J3502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")
                    w_Ｊ0088 = Refer2("JISY08F122", "J3508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J3508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")
                    w_Ｊ0089 = Refer2("JISY08F122", "J3509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J3509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    ' 75～79UP
                    w_Ｊ0091 = myReader("tb1_J0091")
                    ' 75～79DOWN
                    w_Ｊ0092 = myReader("tb1_J0092")
                    ' 未達のある75歳到達
                    w_Ｊ0095 = myReader("tb1_J0095")
                    ' 未達のある75～79歳
                    w_Ｊ0096 = myReader("tb1_J0096")

                    ' J45xx values fill J0102, J0108 and J0109 the same way. J0108 and J0109 enter
                    ' J0121 and J0122, and J0102 and J0109 feed J0123.
                    w_Ｊ0102 = Refer2("JISY08F122", "J4502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J4502", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")
                    w_Ｊ0108 = Refer2("JISY08F122", "J4508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J4508", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")
                    w_Ｊ0109 = Refer2("JISY08F122", "J4509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") _
                        + Refer2("JISY08F122Z", "J4509", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    ' 被保険者
                    w_Ｊ0111 = myReader("tb1_J0111")
                    ' 被扶養者
                    w_Ｊ0112 = myReader("tb1_J0112")
                    ' J0115 is subtracted for J0118; J0116 only appears in J0113.
                    w_Ｊ0115 = myReader("tb1_J0115")
                    w_Ｊ0116 = myReader("tb1_J0116")

                    ' 後期高齢者支援金
                    ' 総数（被保険者数）
                    w_Ｊ0131 = myReader("tb1_J0131")
                    ' 総数（被扶養者数）
                    w_Ｊ0132 = myReader("tb1_J0132")
                    ' 後期高齢（被保険者数）
                    w_Ｊ0134 = myReader("tb1_J0134")
                    ' 後期高齢（被扶養者数）
                    w_Ｊ0135 = myReader("tb1_J0135")
                    ' J0136 only appears in the J0133 figure. J0131 and J0135 give J0138, and
                    ' J0134 lowers J0139.
                    w_Ｊ0136 = myReader("tb1_J0136")

                    ' 総数（被保険者数）
                    w_Ｊ0141 = myReader("tb1_J0141")
                    ' 総数（被扶養者数）
                    w_Ｊ0142 = myReader("tb1_J0142")
                    ' J0145 is subtracted for J0148 and J0147 is added for J0149; J0146 only
                    ' appears in J0143.
                    w_Ｊ0145 = myReader("tb1_J0145")
                    w_Ｊ0146 = myReader("tb1_J0146")
                    w_Ｊ0147 = myReader("tb1_J0147")

                    ' 計（被保険者数）
                    w_Ｊ0161 = myReader("tb1_J0161")
                    ' 計（被扶養者数）
                    w_Ｊ0162 = myReader("tb1_J0162")
                    ' 後期高齢（被保険者数）
                    w_Ｊ0165 = myReader("tb1_J0165")
                    ' 後期高齢（被扶養者数）
                    w_Ｊ0166 = myReader("tb1_J0166")

                    ' J0171 and J0175 give J0178, and J0172 and J0177 give J0179; J0176 only
                    ' appears in J0173.
                    w_Ｊ0171 = myReader("tb1_J0171")
                    w_Ｊ0172 = myReader("tb1_J0172")
                    w_Ｊ0175 = myReader("tb1_J0175")
                    w_Ｊ0176 = myReader("tb1_J0176")
                    w_Ｊ0177 = myReader("tb1_J0177")

                    '#######################################################################
                    ''' 計算処理

                    ' Ｊ0001
                    If w_保険者番号 >= 1 And w_保険者番号 <= 299 Then
                        ' Insurer numbers 1–299 take the 基礎率 rate for 区分コード 09 of the row's year,
                        ' which goes into the condition as the Date's string conversion.
                        w_Ｊ0001 = Refer2("基礎率", "率", "年度 = '" & w_年度 & "' And 区分コード = 09", "")
                    ElseIf w_保険者番号 >= 300 And w_保険者番号 <= 887 Then
                        ' Numbers 300–887 take the rate for 区分コード 13 instead.
                        w_Ｊ0001 = Refer2("基礎率", "率", "年度 = '" & w_年度 & "' And 区分コード = 13", "")
                    Else
                        ' A number outside both ranges gets rate 0. That removes the rate add-on
                        ' from J0139 and leaves J0169 at 0.7 times J0168 before cm.Round.
                        w_Ｊ0001 = 0
                    End If
                    ' Ｊ0018
                    If myReader("tb1_入力フラグ01") = 0 Then
                        ' With 入力フラグ01 = 0 the pair is recomputed: J0011 = 120 and J0015 = 20 give
                        ' J0018 = 100. Any other flag keeps the stored J0018, which the UPDATE
                        ' then writes back unchanged.
                        w_Ｊ0018 = w_Ｊ0011 - w_Ｊ0015
                    Else
                        w_Ｊ0018 = myReader("tb1_J0018")
                    End If
                    ' Ｊ0019
                    If myReader("tb1_入力フラグ01") = 0 Then
                        ' Tested on the same flag as J0018, so the pair is always recomputed or
                        ' kept together; J0012 = 30 and J0017 = 4 give 34.
                        w_Ｊ0019 = w_Ｊ0012 + w_Ｊ0017
                    Else
                        w_Ｊ0019 = myReader("tb1_J0019")
                    End If
                    ' Ｊ0038
                    If myReader("tb1_入力フラグ02") = 0 Then
                        ' 入力フラグ02 governs J0038 and J0039; J0031 = 50 and J0035 = 10 give J0038 =
                        ' 40.
                        w_Ｊ0038 = w_Ｊ0031 - w_Ｊ0035
                    Else
                        w_Ｊ0038 = myReader("tb1_J0038")
                    End If
                    ' Ｊ0039
                    If myReader("tb1_入力フラグ02") = 0 Then
                        ' Uses the J0038 chosen just above, so this must stay after it. With J0038
                        ' = 40, the value handed to cm.Round is 40 * 7 / 10 = 28, then J0034 is
                        ' subtracted and J0037 added.
                        w_Ｊ0039 = cm.Round(w_Ｊ0038 * 7 / 10, 0, 1) - w_Ｊ0034 + w_Ｊ0037
                    Else
                        w_Ｊ0039 = myReader("tb1_J0039")
                    End If
                    ' Ｊ0058
                    If myReader("tb1_入力フラグ03") = 0 Then
                        ' 入力フラグ03 governs J0058 and J0059 in the same shape as the 02 pair.
                        w_Ｊ0058 = w_Ｊ0051 - w_Ｊ0055
                    Else
                        w_Ｊ0058 = myReader("tb1_J0058")
                    End If
                    ' Ｊ0059
                    If myReader("tb1_入力フラグ03") = 0 Then
                        ' Same formula as J0039 over the J005x columns, and it relies on J0058
                        ' having been set first.
                        w_Ｊ0059 = cm.Round(w_Ｊ0058 * 7 / 10, 0, 1) - w_Ｊ0054 + w_Ｊ0057
                    Else
                        w_Ｊ0059 = myReader("tb1_J0059")
                    End If
                    ' Ｊ0061
                    w_Ｊ0061 = w_Ｊ0018 + w_Ｊ0028 + w_Ｊ0038 + w_Ｊ0048 + w_Ｊ0058
                    ' Ｊ0062
                    w_Ｊ0062 = w_Ｊ0019 + w_Ｊ0029 + w_Ｊ0039 + w_Ｊ0049 + w_Ｊ0059
                    ' Ｊ0078
                    If myReader("tb1_入力フラグ04") = 0 Then
                        ' 入力フラグ04 governs J0078 and J0079.
                        w_Ｊ0078 = w_Ｊ0071 - w_Ｊ0075
                    Else
                        w_Ｊ0078 = myReader("tb1_J0078")
                    End If
                    ' Ｊ0079
                    If myReader("tb1_入力フラグ04") = 0 Then
                        ' Unlike the 02 and 03 pairs, J0079 is copied straight from J0072 with no
                        ' seven-tenths share or adjustment.
                        w_Ｊ0079 = w_Ｊ0072
                    Else
                        w_Ｊ0079 = myReader("tb1_J0079")
                    End If
                    ' Ｊ0098
                    If myReader("tb1_入力フラグ05") = 0 Then
                        ' 入力フラグ05 governs J0098 and J0099, built the same way as the 04 pair.
                        w_Ｊ0098 = w_Ｊ0091 - w_Ｊ0095
                    Else
                        w_Ｊ0098 = myReader("tb1_J0098")
                    End If
                    ' Ｊ0099
                    If myReader("tb1_入力フラグ05") = 0 Then
                        ' J0099 is J0092 as stored.
                        w_Ｊ0099 = w_Ｊ0092
                    Else
                        w_Ｊ0099 = myReader("tb1_J0099")
                    End If
                    ' Ｊ0118
                    If myReader("tb1_入力フラグ06") = 0 Then
                        ' 入力フラグ06 governs J0118 and J0119, again in the 04 pattern.
                        w_Ｊ0118 = w_Ｊ0111 - w_Ｊ0115
                    Else
                        w_Ｊ0118 = myReader("tb1_J0118")
                    End If
                    ' Ｊ0119
                    If myReader("tb1_入力フラグ06") = 0 Then
                        ' J0119 is J0112 as stored.
                        w_Ｊ0119 = w_Ｊ0112
                    Else
                        w_Ｊ0119 = myReader("tb1_J0119")
                    End If
                    ' Ｊ0121
                    w_Ｊ0121 = w_Ｊ0078 + w_Ｊ0088 + w_Ｊ0098 + w_Ｊ0108 + w_Ｊ0118
                    ' Ｊ0122
                    w_Ｊ0122 = w_Ｊ0079 + w_Ｊ0089 + w_Ｊ0099 + w_Ｊ0109 + w_Ｊ0119
                    ' Ｊ0138
                    If myReader("tb1_入力フラグ07") = 0 Then
                        ' 入力フラグ07 governs J0138 and J0139.
                        w_Ｊ0138 = w_Ｊ0131 - w_Ｊ0135
                    Else
                        w_Ｊ0138 = myReader("tb1_J0138")
                    End If
                    ' Ｊ0139
                    w_七割 = cm.Round(w_Ｊ0138 * 7 / 10, 0, 1)
                    ' Needs both J0138 and the J0001 rate set first. With J0138 = 200 and a rate
                    ' of 0.05, 10 goes to cm.Round here, and 200 * 7 / 10 = 140 went to cm.Round
                    ' for w_七割 on the line above.
                    w_率加算 = cm.Round(w_Ｊ0138 * w_Ｊ0001, 0, 1)
                    If myReader("tb1_入力フラグ07") = 0 Then
                        ' Continuing the example, with 140 and 10 coming back from cm.Round and
                        ' J0134 = 15, J0139 = 140 - 15 + 10 = 135.
                        w_Ｊ0139 = w_七割 - w_Ｊ0134 + w_率加算
                    Else
                        w_Ｊ0139 = myReader("tb1_J0139")
                    End If
                    ' Ｊ0148
                    If myReader("tb1_入力フラグ08") = 0 Then
                        ' 入力フラグ08 governs J0148 and J0149 in the 01 shape: subtraction on the
                        ' insured side, addition on the dependent side.
                        w_Ｊ0148 = w_Ｊ0141 - w_Ｊ0145
                    Else
                        w_Ｊ0148 = myReader("tb1_J0148")
                    End If
                    ' Ｊ0149
                    If myReader("tb1_入力フラグ08") = 0 Then
                        ' J0142 = 40 and J0147 = 6 give J0149 = 46.
                        w_Ｊ0149 = w_Ｊ0142 + w_Ｊ0147
                    Else
                        w_Ｊ0149 = myReader("tb1_J0149")
                    End If
                    ' Ｊ0151
                    w_Ｊ0151 = w_Ｊ0138 + w_Ｊ0148
                    ' Ｊ0152
                    w_Ｊ0152 = w_Ｊ0139 + w_Ｊ0149
                    ' Ｊ0168
                    If myReader("tb1_入力フラグ09") = 0 Then
                        ' 入力フラグ09 governs J0168 and J0169.
                        w_Ｊ0168 = w_Ｊ0161 - w_Ｊ0165
                    Else
                        w_Ｊ0168 = myReader("tb1_J0168")
                    End If
                    ' Ｊ0169
                    If myReader("tb1_入力フラグ09") = 0 Then
                        ' The factor is 0.7 plus the 基礎率 rate, e.g. 0.7 + 0.05 = 0.75, so J0168 =
                        ' 100 hands 75 to cm.Round. A stored J0169 is kept when the flag is not 0.
                        w_Ｊ0169 = cm.Round(w_Ｊ0168 * (0.7 + w_Ｊ0001), 0, 1)
                    Else
                        w_Ｊ0169 = myReader("tb1_J0169")
                    End If
                    ' Ｊ0178
                    If myReader("tb1_入力フラグ10") = 0 Then
                        ' 入力フラグ10 governs J0178 and J0179 in the 01 pattern.
                        w_Ｊ0178 = w_Ｊ0171 - w_Ｊ0175
                    Else
                        w_Ｊ0178 = myReader("tb1_J0178")
                    End If
                    ' Ｊ0179
                    If myReader("tb1_入力フラグ10") = 0 Then
                        ' J0172 = 12 and J0177 = 3 give J0179 = 15.
                        w_Ｊ0179 = w_Ｊ0172 + w_Ｊ0177
                    Else
                        w_Ｊ0179 = myReader("tb1_J0179")
                    End If
                    ' Ｊ0181
                    w_Ｊ0181 = w_Ｊ0168 + w_Ｊ0178
                    ' Ｊ0182
                    w_Ｊ0182 = w_Ｊ0169 + w_Ｊ0179
                    ' Ｊ0191
                    w_Ｊ0191 = w_Ｊ0061 + w_Ｊ0121 + w_Ｊ0151 + w_Ｊ0181
                    ' Ｊ0192
                    w_Ｊ0192 = w_Ｊ0062 + w_Ｊ0122 + w_Ｊ0152 + w_Ｊ0182

                    '#######################################################################

                    '更新処理
                    strSQL = "UPDATE JISY081 SET "
                    ' Every row rewrites J0001 and all derived columns, including those a flag
                    ' told it to keep, so kept values simply go back unchanged.
                    strSQL = strSQL & " J0001 =  " & w_Ｊ0001
                    ' Arithmetic binds tighter than &, so the difference is computed before being
                    ' appended. J0011 = 100, J0012 = 20, J0015 = 5 and J0016 = 3 write 72. J0013
                    ' is recomputed whatever 入力フラグ01 says.
                    strSQL = strSQL & ",J0013 =  " & w_Ｊ0011 - w_Ｊ0012 - w_Ｊ0015 - w_Ｊ0016
                    strSQL = strSQL & ",J0018 =  " & w_Ｊ0018
                    strSQL = strSQL & ",J0019 =  " & w_Ｊ0019

                    ' J0021, J0023, J0024, J0025 and J0026 are not held in variables. They are
                    ' fetched from both JISY08F122 tables while the statement is built, from
                    ' J1501, J1503, J1311, J1504 and J1505.
                    strSQL = strSQL & ",J0021 =  " & _
                        Refer2("JISY08F122", "J1501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J1501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0022 =  " & w_Ｊ0022
                    strSQL = strSQL & ",J0023 =  " & _
                        Refer2("JISY08F122", "J1503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J1503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0024 =  " & _
                        Refer2("JISY08F122", "J1311", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J1311", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0025 =  " & _
                        Refer2("JISY08F122", "J1504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J1504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0026 =  " & _
                        Refer2("JISY08F122", "J1505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J1505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0027 =  " & w_Ｊ0027
                    strSQL = strSQL & ",J0028 =  " & w_Ｊ0028
                    strSQL = strSQL & ",J0029 =  " & w_Ｊ0029
                    ' J0033 is recomputed on every row in the J0013 shape, over J0031, J0032,
                    ' J0035 and J0036.
                    strSQL = strSQL & ",J0033 =  " & w_Ｊ0031 - w_Ｊ0032 - w_Ｊ0035 - w_Ｊ0036
                    strSQL = strSQL & ",J0038 =  " & w_Ｊ0038
                    strSQL = strSQL & ",J0039 =  " & w_Ｊ0039

                    ' The J004x block repeats the J002x pattern with J2501, J2503, J2311, J2504
                    ' and J2505.
                    strSQL = strSQL & ",J0041 =  " & _
                        Refer2("JISY08F122", "J2501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J2501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0042 =  " & w_Ｊ0042

                    strSQL = strSQL & ",J0043 =  " & _
                        Refer2("JISY08F122", "J2503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J2503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0044 =  " & _
                        Refer2("JISY08F122", "J2311", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J2311", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0045 =  " & _
                        Refer2("JISY08F122", "J2504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J2504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0046 =  " & _
                        Refer2("JISY08F122", "J2505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J2505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0047 =  " & w_Ｊ0047
                    strSQL = strSQL & ",J0048 =  " & w_Ｊ0048
                    strSQL = strSQL & ",J0049 =  " & w_Ｊ0049
                    ' J0053 follows the J0013 shape using J0051, J0052, J0055 and J0056.
                    strSQL = strSQL & ",J0053 =  " & w_Ｊ0051 - w_Ｊ0052 - w_Ｊ0055 - w_Ｊ0056
                    strSQL = strSQL & ",J0058 =  " & w_Ｊ0058
                    strSQL = strSQL & ",J0059 =  " & w_Ｊ0059
                    ' These repeat the w_Ｊ0061 and w_Ｊ0062 formulas rather than reading those
                    ' variables, so a change to either formula must be made in both places. The
                    ' variables are still what feeds J0191 and J0192.
                    strSQL = strSQL & ",J0061 =  " & w_Ｊ0018 + w_Ｊ0028 + w_Ｊ0038 + w_Ｊ0048 + w_Ｊ0058
                    strSQL = strSQL & ",J0062 =  " & w_Ｊ0019 + w_Ｊ0029 + w_Ｊ0039 + w_Ｊ0049 + w_Ｊ0059
                    ' Only insurer numbers 1–299 get a value; 300–887 write 0. J0022 = 10, J0027 =
                    ' 5, J0029 = 3, J0042 = 8, J0047 = 2 and J0049 = 1 give 10 + 5 - 3 + (8 + 2 -
                    ' 1) = 21.
                    strSQL = strSQL & ",J0063 =  " & If((w_保険者番号 >= 1 And w_保険者番号 <= 299), w_Ｊ0022 + w_Ｊ0027 - w_Ｊ0029 + (w_Ｊ0042 + w_Ｊ0047 - w_Ｊ0049), 0)
                    ' J0073 follows the J0013 shape over J0071, J0072, J0075 and J0076.
                    strSQL = strSQL & ",J0073 =  " & w_Ｊ0071 - w_Ｊ0072 - w_Ｊ0075 - w_Ｊ0076
                    strSQL = strSQL & ",J0078 =  " & w_Ｊ0078
                    strSQL = strSQL & ",J0079 =  " & w_Ｊ0079

                    ' J008x values come inline from J3501, J3503, J3504 and J3505, like J0021.
                    strSQL = strSQL & ",J0081 =  " & _
                        Refer2("JISY08F122", "J3501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J3501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0082 =  " & w_Ｊ0082

                    strSQL = strSQL & ",J0083 =  " & _
                        Refer2("JISY08F122", "J3503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J3503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0085 =  " & _
                        Refer2("JISY08F122", "J3504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J3504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0086 =  " & _
                        Refer2("JISY08F122", "J3505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J3505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0088 =  " & w_Ｊ0088
                    strSQL = strSQL & ",J0089 =  " & w_Ｊ0089
                    ' J0093 uses J0091, J0092, J0095 and J0096 in the J0013 shape.
                    strSQL = strSQL & ",J0093 =  " & w_Ｊ0091 - w_Ｊ0092 - w_Ｊ0095 - w_Ｊ0096
                    strSQL = strSQL & ",J0098 =  " & w_Ｊ0098
                    strSQL = strSQL & ",J0099 =  " & w_Ｊ0099

                    ' J010x values come from J4501, J4503, J4504 and J4505 in the same inline way.
                    strSQL = strSQL & ",J0101 =  " & _
                        Refer2("JISY08F122", "J4501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J4501", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0102 =  " & w_Ｊ0102

                    strSQL = strSQL & ",J0103 =  " & _
                        Refer2("JISY08F122", "J4503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J4503", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0105 =  " & _
                        Refer2("JISY08F122", "J4504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J4504", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0106 =  " & _
                        Refer2("JISY08F122", "J4505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "") + _
                        Refer2("JISY08F122Z", "J4505", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD"), "")

                    strSQL = strSQL & ",J0108 =  " & w_Ｊ0108
                    strSQL = strSQL & ",J0109 =  " & w_Ｊ0109

                    ' J0113 uses J0111, J0112, J0115 and J0116.
                    strSQL = strSQL & ",J0113 =  " & w_Ｊ0111 - w_Ｊ0112 - w_Ｊ0115 - w_Ｊ0116
                    strSQL = strSQL & ",J0118 =  " & w_Ｊ0118
                    strSQL = strSQL & ",J0119 =  " & w_Ｊ0119
                    ' These repeat the w_Ｊ0121 and w_Ｊ0122 formulas, so both copies must change
                    ' together.
                    strSQL = strSQL & ",J0121 =  " & w_Ｊ0078 + w_Ｊ0088 + w_Ｊ0098 + w_Ｊ0108 + w_Ｊ0118
                    strSQL = strSQL & ",J0122 =  " & w_Ｊ0079 + w_Ｊ0089 + w_Ｊ0099 + w_Ｊ0109 + w_Ｊ0119
                    ' Again only for numbers 1–299. J0082 = 12, J0089 = 2, J0102 = 6 and J0109 = 1
                    ' give 12 - 2 + (6 - 1) = 15.
                    strSQL = strSQL & ",J0123 =  " & If((w_保険者番号 >= 1 And w_保険者番号 <= 299), w_Ｊ0082 - w_Ｊ0089 + (w_Ｊ0102 - w_Ｊ0109), 0)
                    ' J0133 subtracts J0132, J0135 and J0136 from J0131.
                    strSQL = strSQL & ",J0133 =  " & w_Ｊ0131 - w_Ｊ0132 - w_Ｊ0135 - w_Ｊ0136

                    strSQL = strSQL & ",J0138 =  " & w_Ｊ0138
                    strSQL = strSQL & ",J0139 =  " & w_Ｊ0139

                    ' J0143 uses J0141, J0142, J0145 and J0146.
                    strSQL = strSQL & ",J0143 =  " & w_Ｊ0141 - w_Ｊ0142 - w_Ｊ0145 - w_Ｊ0146
                    strSQL = strSQL & ",J0148 =  " & w_Ｊ0148
                    strSQL = strSQL & ",J0149 =  " & w_Ｊ0149
                    ' J0151 and J0152 combine the J0138/J0148 and J0139/J0149 pairs, matching
                    ' w_Ｊ0151 and w_Ｊ0152 used in the grand totals.
                    strSQL = strSQL & ",J0151 =  " & w_Ｊ0138 + w_Ｊ0148
                    strSQL = strSQL & ",J0152 =  " & w_Ｊ0139 + w_Ｊ0149

                    ' J0163 uses J0161, J0162, J0165 and J0166.
                    strSQL = strSQL & ",J0163 =  " & w_Ｊ0161 - w_Ｊ0162 - w_Ｊ0165 - w_Ｊ0166
                    strSQL = strSQL & ",J0168 =  " & w_Ｊ0168
                    strSQL = strSQL & ",J0169 =  " & w_Ｊ0169

                    ' J0173 uses J0171, J0172, J0175 and J0176.
                    strSQL = strSQL & ",J0173 =  " & w_Ｊ0171 - w_Ｊ0172 - w_Ｊ0175 - w_Ｊ0176
                    strSQL = strSQL & ",J0178 =  " & w_Ｊ0178
                    strSQL = strSQL & ",J0179 =  " & w_Ｊ0179

                    ' Same duplication again: these match w_Ｊ0181 and w_Ｊ0182.
                    strSQL = strSQL & ",J0181 =  " & w_Ｊ0168 + w_Ｊ0178
                    strSQL = strSQL & ",J0182 =  " & w_Ｊ0169 + w_Ｊ0179
                    ' The grand totals add the four subtotal pairs held in the w_ variables;
                    ' subtotals 100, 50, 30 and 20 give J0191 = 200.
                    strSQL = strSQL & ",J0191 =  " & w_Ｊ0061 + w_Ｊ0121 + w_Ｊ0151 + w_Ｊ0181
                    strSQL = strSQL & ",J0192 =  " & w_Ｊ0062 + w_Ｊ0122 + w_Ｊ0152 + w_Ｊ0182
                    ' Ratio of the J0192 total to the J0191 total, passed to cm.Round with 8. A
                    ' zero J0191 writes 0 instead of dividing. J0191 = 200 and J0192 = 150 give
                    ' the quotient 0.75.
                    strSQL = strSQL & ",J0193 =  " & If(w_Ｊ0191 = 0, 0, cm.Round(w_Ｊ0192 / w_Ｊ0191, 8, 0))
                    ' PKSEQ from the select identifies the row, so each UPDATE touches only the
                    ' row just read.
                    strSQL = strSQL & " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"
                    ' Runs once per row while the reader is still open. Nothing in this method
                    ' groups the statements, so rows written before an exception keep their new
                    ' values unless a caller undoes them.
                    db.ExecuteSql(strSQL)

                Loop
            End If

            ' Reached after the loop ends or when no rows matched.
            vbApiRet = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner one, so callers can see where it arose.
            Throw New Exception("J07011更 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike; the Nothing check covers a failure before any
            ' reader was assigned.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' Returns True on every normal exit, since failures leave by the rethrow.
        Return vbApiRet

    End Function

End Class
