' Recalculates the derived amount columns of JISY08K7 rows for one NENDO, TCD and KBN and writes
' them back one row at a time. A single select reads the rows that pass the HCD filter. While its
' reader is still open, each row is processed in turn. Input amounts come from the row itself,
' some amounts come from JISY08KF742 through Refer2, and one rate comes from 基礎率. The values are
' built in order: per group differences first, then group subtotals, then grand totals and their
' ratio. Each row is saved by its own UPDATE keyed on PKSEQ, and any failure is rethrown with g区分
' added to the message.
Option Explicit On 

Imports TALBETRA.cm

Imports System.Data.Odbc

Partial Public Class ClsKousin

#Region "国保連伝送（介護月報変換様式２付表Ｇ・Ｈ）"

    '************************************************************************************************
    '機能      : 国保連伝送（介護月報変換様式２付表Ｇ・Ｈ）調整率率データ更新
    '************************************************************************************************
    Function J070411更(ByVal gikbn1 As Integer, ByVal g区分 As String) As Boolean

        ' Declared outside the Try so that Finally can dispose it. It stays Nothing if the query
        ' itself throws, and the Nothing check in Finally covers that case.
        Dim odr As OdbcDataReader = Nothing

        ' The Catch block always rethrows, so a caller sees either True or an exception, never
        ' this False.
        J070411更 = False

        '----- データ読込 -----
        Dim sql As String = "select "
        ' Every column is given a tb1_ alias, and the reads below use these aliases. Renaming a
        ' column here means changing the matching odr.Item name as well.
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.KBN as tb1_KBN"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J0001 as tb1_J0001"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0012 as tb1_J0012"
        sql += ",tb1.J0013 as tb1_J0013"
        sql += ",tb1.J0015 as tb1_J0015"
        sql += ",tb1.J0016 as tb1_J0016"
        sql += ",tb1.J0017 as tb1_J0017"
        sql += ",tb1.J0018 as tb1_J0018"
        sql += ",tb1.J0019 as tb1_J0019"
        sql += ",tb1.J0021 as tb1_J0021"
        sql += ",tb1.J0022 as tb1_J0022"
        sql += ",tb1.J0023 as tb1_J0023"
        sql += ",tb1.J0025 as tb1_J0025"
        sql += ",tb1.J0026 as tb1_J0026"
        sql += ",tb1.J0027 as tb1_J0027"
        sql += ",tb1.J0028 as tb1_J0028"
        sql += ",tb1.J0029 as tb1_J0029"
        sql += ",tb1.J0031 as tb1_J0031"
        sql += ",tb1.J0032 as tb1_J0032"
        sql += ",tb1.J0033 as tb1_J0033"
        sql += ",tb1.J0035 as tb1_J0035"
        sql += ",tb1.J0036 as tb1_J0036"
        sql += ",tb1.J0037 as tb1_J0037"
        sql += ",tb1.J0038 as tb1_J0038"
        sql += ",tb1.J0039 as tb1_J0039"
        sql += ",tb1.J0041 as tb1_J0041"
        sql += ",tb1.J0042 as tb1_J0042"
        sql += ",tb1.J0043 as tb1_J0043"
        sql += ",tb1.J0045 as tb1_J0045"
        sql += ",tb1.J0046 as tb1_J0046"
        sql += ",tb1.J0047 as tb1_J0047"
        sql += ",tb1.J0048 as tb1_J0048"
        sql += ",tb1.J0049 as tb1_J0049"
        sql += ",tb1.J0051 as tb1_J0051"
        sql += ",tb1.J0052 as tb1_J0052"
        sql += ",tb1.J0053 as tb1_J0053"
        sql += ",tb1.J0055 as tb1_J0055"
        sql += ",tb1.J0056 as tb1_J0056"
        sql += ",tb1.J0057 as tb1_J0057"
        sql += ",tb1.J0058 as tb1_J0058"
        sql += ",tb1.J0059 as tb1_J0059"
        sql += ",tb1.J0061 as tb1_J0061"
        sql += ",tb1.J0062 as tb1_J0062"
        sql += ",tb1.J0063 as tb1_J0063"
        sql += ",tb1.J0071 as tb1_J0071"
        sql += ",tb1.J0072 as tb1_J0072"
        sql += ",tb1.J0073 as tb1_J0073"
        sql += ",tb1.J0075 as tb1_J0075"
        sql += ",tb1.J0076 as tb1_J0076"
        sql += ",tb1.J0078 as tb1_J0078"
        sql += ",tb1.J0079 as tb1_J0079"
        sql += ",tb1.J0081 as tb1_J0081"
        sql += ",tb1.J0082 as tb1_J0082"
        sql += ",tb1.J0083 as tb1_J0083"
        sql += ",tb1.J0085 as tb1_J0085"
        sql += ",tb1.J0086 as tb1_J0086"
        sql += ",tb1.J0088 as tb1_J0088"
        sql += ",tb1.J0089 as tb1_J0089"
        sql += ",tb1.J0091 as tb1_J0091"
        sql += ",tb1.J0092 as tb1_J0092"
        sql += ",tb1.J0093 as tb1_J0093"
        sql += ",tb1.J0095 as tb1_J0095"
        sql += ",tb1.J0096 as tb1_J0096"
        sql += ",tb1.J0098 as tb1_J0098"
        sql += ",tb1.J0099 as tb1_J0099"
        sql += ",tb1.J0101 as tb1_J0101"
        sql += ",tb1.J0102 as tb1_J0102"
        sql += ",tb1.J0103 as tb1_J0103"
        sql += ",tb1.J0105 as tb1_J0105"
        sql += ",tb1.J0106 as tb1_J0106"
        sql += ",tb1.J0108 as tb1_J0108"
        sql += ",tb1.J0109 as tb1_J0109"
        sql += ",tb1.J0111 as tb1_J0111"
        sql += ",tb1.J0112 as tb1_J0112"
        sql += ",tb1.J0113 as tb1_J0113"
        sql += ",tb1.J0115 as tb1_J0115"
        sql += ",tb1.J0116 as tb1_J0116"
        sql += ",tb1.J0118 as tb1_J0118"
        sql += ",tb1.J0119 as tb1_J0119"
        sql += ",tb1.J0121 as tb1_J0121"
        sql += ",tb1.J0122 as tb1_J0122"
        sql += ",tb1.J0123 as tb1_J0123"
        sql += ",tb1.J0131 as tb1_J0131"
        sql += ",tb1.J0132 as tb1_J0132"
        sql += ",tb1.J0133 as tb1_J0133"
        sql += ",tb1.J0135 as tb1_J0135"
        sql += ",tb1.J0136 as tb1_J0136"
        sql += ",tb1.J0137 as tb1_J0137"
        sql += ",tb1.J0138 as tb1_J0138"
        sql += ",tb1.J0139 as tb1_J0139"
        sql += ",tb1.J0141 as tb1_J0141"
        sql += ",tb1.J0142 as tb1_J0142"
        sql += ",tb1.J0143 as tb1_J0143"
        sql += ",tb1.J0145 as tb1_J0145"
        sql += ",tb1.J0146 as tb1_J0146"
        sql += ",tb1.J0147 as tb1_J0147"
        sql += ",tb1.J0148 as tb1_J0148"
        sql += ",tb1.J0149 as tb1_J0149"
        sql += ",tb1.J0151 as tb1_J0151"
        sql += ",tb1.J0152 as tb1_J0152"
        sql += ",tb1.J0161 as tb1_J0161"
        sql += ",tb1.J0162 as tb1_J0162"
        sql += ",tb1.J0163 as tb1_J0163"
        sql += ",tb1.J0165 as tb1_J0165"
        sql += ",tb1.J0166 as tb1_J0166"
        sql += ",tb1.J0167 as tb1_J0167"
        sql += ",tb1.J0168 as tb1_J0168"
        sql += ",tb1.J0169 as tb1_J0169"
        sql += ",tb1.J0171 as tb1_J0171"
        sql += ",tb1.J0172 as tb1_J0172"
        sql += ",tb1.J0173 as tb1_J0173"
        sql += ",tb1.J0175 as tb1_J0175"
        sql += ",tb1.J0176 as tb1_J0176"
        sql += ",tb1.J0177 as tb1_J0177"
        sql += ",tb1.J0178 as tb1_J0178"
        sql += ",tb1.J0179 as tb1_J0179"
        sql += ",tb1.J0181 as tb1_J0181"
        sql += ",tb1.J0182 as tb1_J0182"
        sql += ",tb1.J0191 as tb1_J0191"
        sql += ",tb1.J0192 as tb1_J0192"
        sql += ",tb1.J0193 as tb1_J0193"
        sql += " from JISY08K7 as tb1"
        ' gikbn1 chooses the HCD rule. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
        ' taken. With 1, every HCD whose 保険者マスタ row has SEL = 1 is taken. Any other value matches
        ' neither branch, so no rows are returned and the function still returns True. HCD must
        ' also fall between 300 and 887. In g区分, each single quote is doubled so the value stays
        ' inside its quoted literal.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            + " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " " _
            + " and  ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " " _
            + " and   " + gikbn1.ToString + " = 0) or ( (select SEL from 保険者マスタ where " _
            + " TCD = tb1.TCD " _
            + " and  HCD = tb1.HCD)  = 1 " _
            + " and   " + gikbn1.ToString + "= 1))" _
            + " and  tb1.HCD between 300 and 887 " _
            + " and  tb1.KBN = '" + Replace(g区分, "'", "''") + "'"
        ' Everything from the read to the last UPDATE is inside the Try, so one failing row stops
        ' the rows after it. Rows already updated stay updated, because no transaction is opened
        ' here.
        Try

            ' The reader remains open for the whole loop, and the UPDATE statements run through
            ' db.ExecuteSql while it is open.
            odr = db.ExecuteSql2(sql)

            '----- データ書込 -----
            If odr.HasRows = True Then

                ' One pass per selected row, and each pass ends with exactly one UPDATE for that
                ' row.
                While odr.Read()

                    '==== 1件のレコードから項目を得る ====
                    Dim wNENDO As Date = odr.Item("tb1_NENDO")
                    ' wNENDO is used only in the 基礎率 lookup. The JISY08KF742 lookups use the raw
                    ' NENDO item together with wKBN.
                    Dim wKBN As String = odr.Item("tb1_KBN")
                    ' These assignments convert the reader's Object values to Decimal implicitly.
                    ' A NULL in any of these columns makes the conversion throw, which sends
                    ' control to the Catch block.
                    Dim w0011 As Decimal = odr.Item("tb1_J0011")
                    Dim w0012 As Decimal = odr.Item("tb1_J0012")
                    Dim w0015 As Decimal = odr.Item("tb1_J0015")
                    Dim w0016 As Decimal = odr.Item("tb1_J0016")
                    Dim w0017 As Decimal = odr.Item("tb1_J0017")
                    ' For the 08/09 columns of four groups, the value is taken from JISY08KF742
                    ' instead of from tb1. The row is matched on NENDO, TCD, HCD and KBN.
                    ' J1508/J1509 feed J0028/J0029, J25xx feeds J0048/J0049, J35xx feeds
                    ' J0088/J0089, and J45xx feeds J0108/J0109. These values enter the subtotals
                    ' and are also written back.
                    Dim w0028 As Decimal = Refer2("JISY08KF742", "J1508", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    Dim w0029 As Decimal = Refer2("JISY08KF742", "J1509", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    Dim w0031 As Decimal = odr.Item("tb1_J0031")
                    Dim w0032 As Decimal = odr.Item("tb1_J0032")
                    Dim w0035 As Decimal = odr.Item("tb1_J0035")
                    Dim w0036 As Decimal = odr.Item("tb1_J0036")
                    Dim w0037 As Decimal = odr.Item("tb1_J0037")
                    Dim w0048 As Decimal = Refer2("JISY08KF742", "J2508", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    Dim w0049 As Decimal = Refer2("JISY08KF742", "J2509", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    Dim w0051 As Decimal = odr.Item("tb1_J0051")
                    Dim w0052 As Decimal = odr.Item("tb1_J0052")
                    Dim w0055 As Decimal = odr.Item("tb1_J0055")
                    Dim w0056 As Decimal = odr.Item("tb1_J0056")
                    Dim w0057 As Decimal = odr.Item("tb1_J0057")
                    ' In the 71, 91 and 111 groups the charge column is just the 2 column, so no 7
                    ' column is read for them.
                    Dim w0071 As Decimal = odr.Item("tb1_J0071")
                    Dim w0072 As Decimal = odr.Item("tb1_J0072")
                    Dim w0075 As Decimal = odr.Item("tb1_J0075")
                    Dim w0076 As Decimal = odr.Item("tb1_J0076")
                    Dim w0088 As Decimal = Refer2("JISY08KF742", "J3508", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    Dim w0089 As Decimal = Refer2("JISY08KF742", "J3509", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    Dim w0091 As Decimal = odr.Item("tb1_J0091")
                    Dim w0092 As Decimal = odr.Item("tb1_J0092")
                    Dim w0095 As Decimal = odr.Item("tb1_J0095")
                    Dim w0096 As Decimal = odr.Item("tb1_J0096")
                    Dim w0108 As Decimal = Refer2("JISY08KF742", "J4508", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    Dim w0109 As Decimal = Refer2("JISY08KF742", "J4509", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    Dim w0111 As Decimal = odr.Item("tb1_J0111")
                    Dim w0112 As Decimal = odr.Item("tb1_J0112")
                    Dim w0115 As Decimal = odr.Item("tb1_J0115")
                    Dim w0116 As Decimal = odr.Item("tb1_J0116")
                    ' The 131 and 161 groups get their charge from the rate read below. The 141
                    ' and 171 groups add their 7 column to their 2 column, as the first group
                    ' does.
                    Dim w0131 As Decimal = odr.Item("tb1_J0131")
                    Dim w0132 As Decimal = odr.Item("tb1_J0132")
                    Dim w0135 As Decimal = odr.Item("tb1_J0135")
                    Dim w0136 As Decimal = odr.Item("tb1_J0136")
                    Dim w0141 As Decimal = odr.Item("tb1_J0141")
                    Dim w0142 As Decimal = odr.Item("tb1_J0142")
                    Dim w0145 As Decimal = odr.Item("tb1_J0145")
                    Dim w0146 As Decimal = odr.Item("tb1_J0146")
                    Dim w0147 As Decimal = odr.Item("tb1_J0147")
                    Dim w0161 As Decimal = odr.Item("tb1_J0161")
                    Dim w0162 As Decimal = odr.Item("tb1_J0162")
                    Dim w0165 As Decimal = odr.Item("tb1_J0165")
                    Dim w0166 As Decimal = odr.Item("tb1_J0166")
                    Dim w0171 As Decimal = odr.Item("tb1_J0171")
                    Dim w0172 As Decimal = odr.Item("tb1_J0172")
                    Dim w0175 As Decimal = odr.Item("tb1_J0175")
                    Dim w0176 As Decimal = odr.Item("tb1_J0176")
                    Dim w0177 As Decimal = odr.Item("tb1_J0177")

                    '==== データ計算 ====
                    '------------------------------------------------
                    ' 調整率取得
                    '------------------------------------------------
                    Dim w0131Ritu As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & wNENDO & "'" & " And " & "区分コード" & " = " & 13, ""), 8, MidpointRounding.ToEven)

                    ' w0131Ritu, read just above, is the 基礎率 row for this NENDO with 区分コード 13,
                    ' passed through cm.Round to 8 places; it is the same for every row of one
                    ' year. Every group follows one pattern: the 8 column is the 1 column minus
                    ' the 5 column. Example: J0011 = 5000 and J0015 = 1000 give w0018 = 4000. If
                    ' J0012 = 3000 and J0017 = 200, then w0019 = 3200. Subtotals must be computed
                    ' after their groups, and the grand totals after the subtotals.
                    Dim w0018 As Decimal
                    Dim w0019 As Decimal
                    Dim w0038 As Decimal
                    Dim w0039 As Decimal
                    Dim w0058 As Decimal
                    Dim w0059 As Decimal
                    Dim w0061 As Decimal
                    Dim w0062 As Decimal
                    Dim w0078 As Decimal
                    Dim w0079 As Decimal
                    Dim w0098 As Decimal
                    Dim w0099 As Decimal
                    Dim w0118 As Decimal
                    Dim w0119 As Decimal
                    Dim w0121 As Decimal
                    Dim w0122 As Decimal
                    Dim w0138 As Decimal
                    Dim w0139 As Decimal
                    Dim w0148 As Decimal
                    Dim w0149 As Decimal
                    Dim w0151 As Decimal
                    Dim w0152 As Decimal
                    Dim w0168 As Decimal
                    Dim w0169 As Decimal
                    Dim w0178 As Decimal
                    Dim w0179 As Decimal
                    Dim w0181 As Decimal
                    Dim w0182 As Decimal
                    Dim w0191 As Decimal
                    Dim w0192 As Decimal

                    '----- 設定 -----
                    ' J0018
                    w0018 = w0011 - w0015
                    ' J0019
                    w0019 = w0012 + w0017
                    ' J0038
                    w0038 = w0031 - w0035
                    ' J0039
                    w0039 = cm.Round(w0038 * 8 / 10, 0, MidpointRounding.AwayFromZero) + w0037
                    ' J0058
                    w0058 = w0051 - w0055
                    ' J0059
                    w0059 = cm.Round(w0058 * 8 / 10, 0, MidpointRounding.AwayFromZero) + w0057
                    ' J0061
                    w0061 = w0018 + w0028 + w0038 + w0048 + w0058
                    ' J0062
                    w0062 = w0019 + w0029 + w0039 + w0049 + w0059
                    ' J0078
                    w0078 = w0071 - w0075
                    ' J0079
                    w0079 = w0072
                    ' J0098
                    w0098 = w0091 - w0095
                    ' J0099
                    w0099 = w0092
                    ' J0118
                    w0118 = w0111 - w0115
                    ' J0119
                    w0119 = w0112
                    ' J0121
                    w0121 = w0078 + w0088 + w0098 + w0108 + w0118
                    ' J0122
                    w0122 = w0079 + w0089 + w0099 + w0109 + w0119
                    ' J0138
                    w0138 = w0131 - w0135
                    ' J0139
                    w0139 = cm.Round(w0138 * 8 / 10, 0, MidpointRounding.AwayFromZero) + cm.Round(w0138 * w0131Ritu, 0, MidpointRounding.AwayFromZero)
                    ' J0148
                    w0148 = w0141 - w0145
                    ' J0149
                    w0149 = w0142 + w0147
                    ' J0151
                    w0151 = w0138 + w0148
                    ' J0152
                    w0152 = w0139 + w0149
                    ' J0168
                    w0168 = w0161 - w0165
                    ' J0169
                    w0169 = cm.Round(CDec(w0168 * (0.8 + w0131Ritu)), 0, MidpointRounding.AwayFromZero)
                    ' J0178
                    w0178 = w0171 - w0175
                    ' J0179
                    w0179 = w0172 + w0177
                    ' J0181
                    w0181 = w0168 + w0178
                    ' J0182
                    w0182 = w0169 + w0179
                    ' J0191
                    w0191 = w0061 + w0121 + w0151 + w0181
                    ' J0192
                    w0192 = w0062 + w0122 + w0152 + w0182


                    '==== データ書込 ====
                    'SQL文作成
                    Dim sSQL As String
                    ' Only the columns listed here are rewritten. The input columns such as J0011,
                    ' J0012, J0015 and J0016 keep their stored values.
                    sSQL = "UPDATE JISY08K7 SET "
                    ' The rate used for this row is stored with it, so the stored 139 and 169
                    ' amounts can be traced back to it.
                    sSQL &= " J0001 =  " & w0131Ritu
                    ' In VB, & binds more loosely than -, so the subtraction is done first and
                    ' only the result is appended. With 5000, 3000, 1000 and 100, J0013 becomes
                    ' 900. Adding parentheses or changing the operator order would change this.
                    sSQL &= ",J0013 =  " & w0011 - w0012 - w0015 - w0016
                    ' J0018 and J0019 are written from the values computed above. They are not
                    ' recomputed in the SQL.
                    sSQL &= ",J0018 =  " & w0018
                    sSQL &= ",J0019 =  " & w0019
                    ' J0021 to J0027 are copied straight from J1501 to J1506 of the same
                    ' JISY08KF742 row. Each copy is its own Refer2 call, and none of them enters
                    ' any sum here.
                    sSQL &= ",J0021 =  " & Refer2("JISY08KF742", "J1501", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0022 =  " & Refer2("JISY08KF742", "J1502", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0023 =  " & Refer2("JISY08KF742", "J1503", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0025 =  " & Refer2("JISY08KF742", "J1504", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0026 =  " & Refer2("JISY08KF742", "J1505", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0027 =  " & Refer2("JISY08KF742", "J1506", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0028 =  " & w0028
                    sSQL &= ",J0029 =  " & w0029
                    sSQL &= ",J0033 =  " & w0031 - w0032 - w0035 - w0036
                    sSQL &= ",J0038 =  " & w0038
                    ' Example: J0031 = 1200 and J0035 = 200 give w0038 = 1000. The 8/10 share
                    ' passed to cm.Round is 800, and J0037 is added to the result. The 59 column
                    ' follows the same rule.
                    sSQL &= ",J0039 =  " & w0039
                    sSQL &= ",J0041 =  " & Refer2("JISY08KF742", "J2501", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0042 =  " & Refer2("JISY08KF742", "J2502", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0043 =  " & Refer2("JISY08KF742", "J2503", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0045 =  " & Refer2("JISY08KF742", "J2504", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0046 =  " & Refer2("JISY08KF742", "J2505", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0047 =  " & Refer2("JISY08KF742", "J2506", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0048 =  " & w0048
                    sSQL &= ",J0049 =  " & w0049
                    sSQL &= ",J0053 =  " & w0051 - w0052 - w0055 - w0056
                    sSQL &= ",J0058 =  " & w0058
                    sSQL &= ",J0059 =  " & w0059
                    ' These are sums across five groups: the 18/38/58 differences plus the J0028
                    ' and J0048 amounts, and the 19/39/59 charges plus J0029 and J0049.
                    sSQL &= ",J0061 =  " & w0061
                    sSQL &= ",J0062 =  " & w0062
                    ' J0063 is overwritten with zero on every row, whatever was read.
                    sSQL &= ",J0063 =  " & 0
                    sSQL &= ",J0073 =  " & w0071 - w0072 - w0075 - w0076
                    sSQL &= ",J0078 =  " & w0078
                    ' For the 71, 91 and 111 groups, the 9 column simply repeats the 2 column.
                    sSQL &= ",J0079 =  " & w0079
                    sSQL &= ",J0081 =  " & Refer2("JISY08KF742", "J3501", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0082 =  " & Refer2("JISY08KF742", "J3502", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0083 =  " & Refer2("JISY08KF742", "J3503", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0085 =  " & Refer2("JISY08KF742", "J3504", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0086 =  " & Refer2("JISY08KF742", "J3505", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0088 =  " & w0088
                    sSQL &= ",J0089 =  " & w0089
                    sSQL &= ",J0093 =  " & w0091 - w0092 - w0095 - w0096
                    sSQL &= ",J0098 =  " & w0098
                    sSQL &= ",J0099 =  " & w0099
                    sSQL &= ",J0101 =  " & Refer2("JISY08KF742", "J4501", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0102 =  " & Refer2("JISY08KF742", "J4502", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0103 =  " & Refer2("JISY08KF742", "J4503", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0105 =  " & Refer2("JISY08KF742", "J4504", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0106 =  " & Refer2("JISY08KF742", "J4505", "NENDO" & " = '" & odr.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr.Item("tb1_TCD") & " And " & "HCD" & " = " & odr.Item("tb1_HCD") & " And " & "KBN" & " = '" & wKBN & "'", "")
                    sSQL &= ",J0108 =  " & w0108
                    sSQL &= ",J0109 =  " & w0109
                    sSQL &= ",J0113 =  " & w0111 - w0112 - w0115 - w0116
                    sSQL &= ",J0118 =  " & w0118
                    sSQL &= ",J0119 =  " & w0119
                    ' These follow the same five-group sum as J0061/J0062, using the 71 to 111
                    ' groups and the J0088/J0108 and J0089/J0109 amounts. J0123 is also set to
                    ' zero.
                    sSQL &= ",J0121 =  " & w0121
                    sSQL &= ",J0122 =  " & w0122
                    sSQL &= ",J0123 =  " & 0
                    sSQL &= ",J0133 =  " & w0131 - w0132 - w0135 - w0136
                    sSQL &= ",J0138 =  " & w0138
                    ' The charge is split into two parts, each passed separately to cm.Round.
                    ' Example: w0138 = 1000 and a rate of 0.05 give 800 and 50, so J0139 is 850.
                    sSQL &= ",J0139 =  " & w0139
                    sSQL &= ",J0143 =  " & w0141 - w0142 - w0145 - w0146
                    sSQL &= ",J0148 =  " & w0148
                    sSQL &= ",J0149 =  " & w0149
                    sSQL &= ",J0151 =  " & w0151
                    sSQL &= ",J0152 =  " & w0152
                    sSQL &= ",J0163 =  " & w0161 - w0162 - w0165 - w0166
                    sSQL &= ",J0168 =  " & w0168
                    ' Unlike J0139, the 8/10 share and the rate are added before multiplying.
                    ' Because 0.8 is a Double literal, the product is a Double, and CDec turns it
                    ' back into a Decimal before cm.Round.
                    sSQL &= ",J0169 =  " & w0169
                    sSQL &= ",J0173 =  " & w0171 - w0172 - w0175 - w0176
                    sSQL &= ",J0178 =  " & w0178
                    sSQL &= ",J0179 =  " & w0179
                    ' J0181/J0182 combine the 161 and 171 groups, in the same way J0151/J0152
                    ' combine the 131 and 141 groups.
                    sSQL &= ",J0181 =  " & w0181
                    sSQL &= ",J0182 =  " & w0182
                    ' The grand totals add the four subtotals: 61, 121, 151 and 181 for the
                    ' differences, and 62, 122, 152 and 182 for the charges.
                    sSQL &= ",J0191 =  " & w0191
                    sSQL &= ",J0192 =  " & w0192
                    ' This is the ratio of total charge to total difference, passed to cm.Round to
                    ' 8 places. When the difference total is zero, 0 is written so no division by
                    ' zero occurs. Example: 3200 / 4000 gives 0.8.
                    sSQL &= ",J0193 =  " & If(w0191 = 0, 0, cm.Round(w0192 / w0191, 8, MidpointRounding.ToEven))


                    ' PKSEQ from the current reader row identifies the single row to update. This
                    ' ties each UPDATE to the row it was computed from.
                    sSQL += " where PKSEQ = " & odr.Item("tb1_PKSEQ") & ";"

                    'UpDate処理
                    db.ExecuteSql(sSQL)

                End While

            End If


            ' This is reached after the loop, and also when the select returned no rows.
            J070411更 = True

        Catch ex As Exception
            ' The message is prefixed with the function name and g区分, and the original exception
            ' is kept as InnerException.
            Throw New Exception("J070411更(" & g区分 & ") " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. This ends the open read that was
            ' held during all the updates.
            If odr IsNot Nothing Then odr.Dispose()
        End Try

    End Function

#End Region

End Class
