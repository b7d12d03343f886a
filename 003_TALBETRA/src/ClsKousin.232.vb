' Recomputes the derived columns of table JISY0913 for one year and one 当健保組合コード. Each selected
' row's source figures are read, and per-row totals from JISY09F32 and a 基礎率 rate are looked up
' through Refer2. Differences, weighted amounts, section totals and grand totals are then computed
' in memory, and one UPDATE per row writes them back by PKSEQ. The year, TCD and single HCD come
' from the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so they must be set before the
' call, and db must be able to run both the reader query and the updates.
Option Explicit On

Imports System.Data.Odbc
Imports TALBETRA.cm

Partial Public Class ClsKousin

    ''' <summary>
    ''' 事業所別表更新
    ''' </summary>
    Public Function J08031更(ByVal gikbn1 As Integer) As Boolean
        ' The reader stays open for the whole loop, and the Finally block disposes it whether the
        ' loop finishes or throws, so it must start as Nothing for the null check there to work.
        Dim dr1 As OdbcDataReader = Nothing
        ' The result starts False and becomes True only after every selected row has been updated;
        ' because the Catch always rethrows, a caller sees either True or an exception, never a
        ' False return.
        J08031更 = False
        ' Every selected column gets a tb1_ alias and the loop reads values only through these
        ' aliases, so a column added here must be read back as tb1_ plus its name.
        Dim sql As String = "select "
        sql = sql + " tb1.PKSEQ as tb1_PKSEQ"                    '連番
        sql = sql + ",tb1.NENDO as tb1_NENDO"                    '年度
        sql = sql + ",tb1.TUKI as tb1_TUKI"                      '月
        sql = sql + ",tb1.TCD as tb1_TCD"                        '当健保組合コード
        sql = sql + ",tb1.HCD as tb1_HCD"                        '保険者番号
        sql = sql + ",tb1.DIV as tb1_DIV"                        '組合区分
        sql = sql + ",tb1.CHKKEY as tb1_CHKKEY"                  'チェック用キー
        sql = sql + ",tb1.J0001 as tb1_J0001"                    '1-1.前期比β
        sql = sql + ",tb1.J0011 as tb1_J0011"                    '1-1.平均被保険者数（7月～翌6月）前期
        sql = sql + ",tb1.J0012 as tb1_J0012"                    '1-1.平均被保険者数（7月～翌6月）当期
        sql = sql + ",tb1.J0013 as tb1_J0013"                    '1-1.増減
        sql = sql + ",tb1.J0015 as tb1_J0015"                    '1-1.うち被扶養者数（7月～翌6月）前期
        sql = sql + ",tb1.J0016 as tb1_J0016"                    '1-1.うち被扶養者数（7月～翌6月）当期
        sql = sql + ",tb1.J0017 as tb1_J0017"                    '1-1.増減
        sql = sql + ",tb1.J0018 as tb1_J0018"                    '1-1.前期①
        sql = sql + ",tb1.J0019 as tb1_J0019"                    '1-1.当期
        sql = sql + ",tb1.J0021 as tb1_J0021"                    '1-2.法定給付費_医療費_一般_件数　前期
        sql = sql + ",tb1.J0022 as tb1_J0022"                    '1-2.法定給付費_医療費_一般_件数　当期
        sql = sql + ",tb1.J0023 as tb1_J0023"                    '1-2.増減
        sql = sql + ",tb1.J0025 as tb1_J0025"                    '1-2.法定給付費_医療費_退職_件数　前期
        sql = sql + ",tb1.J0026 as tb1_J0026"                    '1-2.法定給付費_医療費_退職_件数　当期
        sql = sql + ",tb1.J0027 as tb1_J0027"                    '1-2.増減
        sql = sql + ",tb1.J0028 as tb1_J0028"                    '1-2.法定給付費_医療費_件数計　前期
        sql = sql + ",tb1.J0029 as tb1_J0029"                    '1-2.法定給付費_医療費_件数計　当期
        sql = sql + ",tb1.J0031 as tb1_J0031"                    '1-3.一人当たり診療費　前期-一般
        sql = sql + ",tb1.J0032 as tb1_J0032"                    '1-3.一人当たり診療費　当期-一般
        sql = sql + ",tb1.J0033 as tb1_J0033"                    '1-3.増減
        sql = sql + ",tb1.J0035 as tb1_J0035"                    '1-3.一人当たり診療費　前期-退職
        sql = sql + ",tb1.J0036 as tb1_J0036"                    '1-3.一人当たり診療費　当期-退職
        sql = sql + ",tb1.J0037 as tb1_J0037"                    '1-3.増減
        sql = sql + ",tb1.J0038 as tb1_J0038"                    '1-3.診療費_一般　一人当たり保険給付費(10)　前期
        sql = sql + ",tb1.J0039 as tb1_J0039"                    '1-3.診療費_一般　一人当たり保険給付費(10)　当期
        sql = sql + ",tb1.J0041 as tb1_J0041"
        sql = sql + ",tb1.J0042 as tb1_J0042"
        sql = sql + ",tb1.J0043 as tb1_J0043"
        sql = sql + ",tb1.J0045 as tb1_J0045"
        sql = sql + ",tb1.J0046 as tb1_J0046"
        sql = sql + ",tb1.J0047 as tb1_J0047"
        sql = sql + ",tb1.J0048 as tb1_J0048"
        sql = sql + ",tb1.J0049 as tb1_J0049"
        sql = sql + ",tb1.J0051 as tb1_J0051"                    '1-3.一人当たり診療費　前期-計
        sql = sql + ",tb1.J0052 as tb1_J0052"                    '1-3.一人当たり診療費　当期-計
        sql = sql + ",tb1.J0053 as tb1_J0053"                    '1-3.増減
        sql = sql + ",tb1.J0055 as tb1_J0055"                    '1-3.診療費(A)　前期
        sql = sql + ",tb1.J0056 as tb1_J0056"                    '1-3.診療費(A)　当期
        sql = sql + ",tb1.J0057 as tb1_J0057"                    '1-3.増減
        sql = sql + ",tb1.J0058 as tb1_J0058"
        sql = sql + ",tb1.J0059 as tb1_J0059"
        sql = sql + ",tb1.J0061 as tb1_J0061"
        sql = sql + ",tb1.J0062 as tb1_J0062"
        sql = sql + ",tb1.J0071 as tb1_J0071"                    '1-3.一人当たり診療費　前期-外来
        sql = sql + ",tb1.J0072 as tb1_J0072"                    '1-3.一人当たり診療費　当期-外来
        sql = sql + ",tb1.J0073 as tb1_J0073"                    '1-3.増減
        sql = sql + ",tb1.J0075 as tb1_J0075"                    '1-3.診療費(B)　前期
        sql = sql + ",tb1.J0076 as tb1_J0076"                    '1-3.診療費(B)　当期
        sql = sql + ",tb1.J0078 as tb1_J0078"
        sql = sql + ",tb1.J0079 as tb1_J0079"
        sql = sql + ",tb1.J0081 as tb1_J0081"
        sql = sql + ",tb1.J0082 as tb1_J0082"
        sql = sql + ",tb1.J0083 as tb1_J0083"
        sql = sql + ",tb1.J0085 as tb1_J0085"
        sql = sql + ",tb1.J0086 as tb1_J0086"
        sql = sql + ",tb1.J0088 as tb1_J0088"
        sql = sql + ",tb1.J0089 as tb1_J0089"
        sql = sql + ",tb1.J0091 as tb1_J0091"
        sql = sql + ",tb1.J0092 as tb1_J0092"
        sql = sql + ",tb1.J0093 as tb1_J0093"
        sql = sql + ",tb1.J0095 as tb1_J0095"
        sql = sql + ",tb1.J0096 as tb1_J0096"
        sql = sql + ",tb1.J0098 as tb1_J0098"
        sql = sql + ",tb1.J0099 as tb1_J0099"
        sql = sql + ",tb1.J0101 as tb1_J0101"
        sql = sql + ",tb1.J0102 as tb1_J0102"
        sql = sql + ",tb1.J0103 as tb1_J0103"
        sql = sql + ",tb1.J0105 as tb1_J0105"
        sql = sql + ",tb1.J0106 as tb1_J0106"
        sql = sql + ",tb1.J0108 as tb1_J0108"
        sql = sql + ",tb1.J0109 as tb1_J0109"
        sql = sql + ",tb1.J0111 as tb1_J0111"
        sql = sql + ",tb1.J0112 as tb1_J0112"
        sql = sql + ",tb1.J0113 as tb1_J0113"
        sql = sql + ",tb1.J0115 as tb1_J0115"
        sql = sql + ",tb1.J0116 as tb1_J0116"
        sql = sql + ",tb1.J0118 as tb1_J0118"
        sql = sql + ",tb1.J0119 as tb1_J0119"
        sql = sql + ",tb1.J0121 as tb1_J0121"
        sql = sql + ",tb1.J0122 as tb1_J0122"
        sql = sql + ",tb1.J0131 as tb1_J0131"
        sql = sql + ",tb1.J0132 as tb1_J0132"
        sql = sql + ",tb1.J0133 as tb1_J0133"
        sql = sql + ",tb1.J0135 as tb1_J0135"
        sql = sql + ",tb1.J0136 as tb1_J0136"
        sql = sql + ",tb1.J0137 as tb1_J0137"
        sql = sql + ",tb1.J0138 as tb1_J0138"
        sql = sql + ",tb1.J0139 as tb1_J0139"
        sql = sql + ",tb1.J0141 as tb1_J0141"
        sql = sql + ",tb1.J0142 as tb1_J0142"
        sql = sql + ",tb1.J0143 as tb1_J0143"
        sql = sql + ",tb1.J0145 as tb1_J0145"
        sql = sql + ",tb1.J0146 as tb1_J0146"
        sql = sql + ",tb1.J0147 as tb1_J0147"
        sql = sql + ",tb1.J0148 as tb1_J0148"
        sql = sql + ",tb1.J0149 as tb1_J0149"
        sql = sql + ",tb1.J0151 as tb1_J0151"
        sql = sql + ",tb1.J0152 as tb1_J0152"
        sql = sql + ",tb1.J0161 as tb1_J0161"
        sql = sql + ",tb1.J0162 as tb1_J0162"
        sql = sql + ",tb1.J0163 as tb1_J0163"
        sql = sql + ",tb1.J0165 as tb1_J0165"
        sql = sql + ",tb1.J0166 as tb1_J0166"
        sql = sql + ",tb1.J0167 as tb1_J0167"
        sql = sql + ",tb1.J0168 as tb1_J0168"
        sql = sql + ",tb1.J0169 as tb1_J0169"
        sql = sql + ",tb1.J0171 as tb1_J0171"
        sql = sql + ",tb1.J0172 as tb1_J0172"
        sql = sql + ",tb1.J0173 as tb1_J0173"
        sql = sql + ",tb1.J0175 as tb1_J0175"
        sql = sql + ",tb1.J0176 as tb1_J0176"
        sql = sql + ",tb1.J0177 as tb1_J0177"
        sql = sql + ",tb1.J0178 as tb1_J0178"
        sql = sql + ",tb1.J0179 as tb1_J0179"
        sql = sql + ",tb1.J0181 as tb1_J0181"
        sql = sql + ",tb1.J0182 as tb1_J0182"
        sql = sql + ",tb1.J0191 as tb1_J0191"                    '1-5.全給付対象費用額 前期
        sql = sql + ",tb1.J0192 as tb1_J0192"                    '1-5.全給付対象費用額 当期
        sql = sql + ",tb1.J0193 as tb1_J0193"
        ' JISY0913 is both the source of this SELECT and the target of the per-row UPDATE, so each
        ' row's stored inputs are read before its derived columns are overwritten.
        sql = sql + " from JISY0913 as tb1"
        ' NENDO is compared as a quoted string built from gﾈﾝﾄﾞ, while the TCD and HCD values are
        ' inserted unquoted as numbers.
        sql = sql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql = sql + " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "          '当健保組合コード
        ' gikbn1 chooses the scope: with 0 only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualify, and
        ' with 1 every row whose 保険者マスタ entry for the same TCD and HCD has SEL = 1 qualifies. Any
        ' other value matches no row, so nothing is updated and the method still returns True.
        sql = sql + " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "
        ' Whatever gikbn1 selects, only HCD values from 300 to 887 inclusive are processed, so a
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside that range yields no rows.
        sql = sql + " and  tb1.HCD between 300 and 887 "
        Try
            dr1 = db.ExecuteSql2(sql)
            ' With no matching rows the loop is skipped and the method still reports success.
            If dr1.HasRows = True Then
                ' None of the columns read as inputs in this loop is among the columns the UPDATE
                ' sets, so running the method again on unchanged data reproduces the same values.
                Do While dr1.Read()
                    'データ取得
                    Dim zNENDO As Date = dr1("tb1_NENDO")          '年度
                    Dim z1_1_J0011 As Decimal = dr1("tb1_J0011")   '1-1.平均被保険者数（7月～翌6月）前期
                    Dim z1_1_J0012 As Decimal = dr1("tb1_J0012")   '1-1.平均被保険者数（7月～翌6月）当期
                    Dim z1_1_J0015 As Decimal = dr1("tb1_J0015")   '1-1.うち被扶養者数（7月～翌6月）前期
                    Dim z1_1_J0016 As Decimal = dr1("tb1_J0016")   '1-1.うち被扶養者数（7月～翌6月）当期
                    Dim z1_1_J0017 As Decimal = dr1("tb1_J0017")   '1-1.増減

                    Dim z1_2_J1508 As Decimal
                    ' J1508 and J1509 come from JISY09F32 through Refer2, matched on this row's
                    ' NENDO, TCD and HCD. They feed the J0061/J0062 totals and are also stored in
                    ' J0028/J0029.
                    z1_2_J1508 = Refer2("JISY09F32", "J1508", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim z1_2_J1509 As Decimal
                    z1_2_J1509 = Refer2("JISY09F32", "J1509", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim z1_3_J0031 As Decimal = dr1("tb1_J0031")   '1-3.一人当たり診療費　前期-一般
                    Dim z1_3_J0032 As Decimal = dr1("tb1_J0032")   '1-3.一人当たり診療費　当期-一般
                    Dim z1_3_J0035 As Decimal = dr1("tb1_J0035")   '1-3.一人当たり診療費　前期-退職
                    Dim z1_3_J0036 As Decimal = dr1("tb1_J0036")   '1-3.一人当たり診療費　当期-退職
                    Dim z1_3_J0037 As Decimal = dr1("tb1_J0037")   '1-3.増減

                    Dim z1_3_J2508 As Decimal
                    ' J2508 and J2509 are the matching totals for the next group; they join the
                    ' J0061/J0062 sums and are stored in J0048/J0049.
                    z1_3_J2508 = Refer2("JISY09F32", "J2508", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim z1_3_J2509 As Decimal
                    z1_3_J2509 = Refer2("JISY09F32", "J2509", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim z1_3_J0051 As Decimal = dr1("tb1_J0051")   '1-3.一人当たり診療費　前期-計
                    Dim z1_3_J0052 As Decimal = dr1("tb1_J0052")   '1-3.一人当たり診療費　当期-計
                    Dim z1_3_J0055 As Decimal = dr1("tb1_J0055")   '1-3.診療費(A)　前期
                    Dim z1_3_J0056 As Decimal = dr1("tb1_J0056")   '1-3.診療費(A)　当期
                    Dim z1_3_J0057 As Decimal = dr1("tb1_J0057")   '1-3.診療費(A)　増減
                    Dim z1_3_J0071 As Decimal = dr1("tb1_J0071")   '1-3.一人当たり診療費　前期-外来
                    Dim z1_3_J0072 As Decimal = dr1("tb1_J0072")   '1-3.一人当たり診療費　当期-外来
                    Dim z1_3_J0075 As Decimal = dr1("tb1_J0075")   '1-3.診療費(B)　前期
                    Dim z1_3_J0076 As Decimal = dr1("tb1_J0076")   '1-3.診療費(B)　当期

                    Dim z1_3_J3508 As Decimal
                    ' J3508 and J3509 feed the J0121/J0122 totals and are stored in J0088/J0089.
                    z1_3_J3508 = Refer2("JISY09F32", "J3508", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim z1_3_J3509 As Decimal
                    z1_3_J3509 = Refer2("JISY09F32", "J3509", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")

                    Dim z1_3_J0091 As Decimal = dr1("tb1_J0091")
                    Dim z1_3_J0092 As Decimal = dr1("tb1_J0092")
                    Dim z1_3_J0095 As Decimal = dr1("tb1_J0095")
                    Dim z1_3_J0096 As Decimal = dr1("tb1_J0096")

                    Dim z1_3_J4508 As Decimal
                    ' J4508 and J4509 also feed J0121/J0122 and are stored in J0108/J0109.
                    z1_3_J4508 = Refer2("JISY09F32", "J4508", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim z1_3_J4509 As Decimal
                    z1_3_J4509 = Refer2("JISY09F32", "J4509", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")

                    ' These 1-4 inputs are used only to compute the derived values below; none of
                    ' them is written back unchanged.
                    Dim z1_4_J0111 As Decimal = dr1("tb1_J0111")
                    Dim z1_4_J0112 As Decimal = dr1("tb1_J0112")
                    Dim z1_4_J0115 As Decimal = dr1("tb1_J0115")
                    Dim z1_4_J0116 As Decimal = dr1("tb1_J0116")
                    Dim z1_4_J0131 As Decimal = dr1("tb1_J0131")
                    Dim z1_4_J0132 As Decimal = dr1("tb1_J0132")
                    Dim z1_4_J0135 As Decimal = dr1("tb1_J0135")
                    Dim z1_4_J0136 As Decimal = dr1("tb1_J0136")
                    Dim z1_4_J0141 As Decimal = dr1("tb1_J0141")
                    Dim z1_4_J0142 As Decimal = dr1("tb1_J0142")
                    Dim z1_4_J0145 As Decimal = dr1("tb1_J0145")
                    Dim z1_4_J0146 As Decimal = dr1("tb1_J0146")
                    Dim z1_4_J0147 As Decimal = dr1("tb1_J0147")
                    Dim z1_4_J0161 As Decimal = dr1("tb1_J0161")
                    Dim z1_4_J0162 As Decimal = dr1("tb1_J0162")
                    Dim z1_4_J0165 As Decimal = dr1("tb1_J0165")
                    Dim z1_4_J0166 As Decimal = dr1("tb1_J0166")
                    Dim z1_4_J0171 As Decimal = dr1("tb1_J0171")
                    Dim z1_4_J0172 As Decimal = dr1("tb1_J0172")
                    Dim z1_4_J0175 As Decimal = dr1("tb1_J0175")
                    Dim z1_4_J0176 As Decimal = dr1("tb1_J0176")
                    Dim z1_4_J0177 As Decimal = dr1("tb1_J0177")

                    Dim z基礎率 As Decimal                                         '1-1.前期比β
                    ' The rate is the 率 of 基礎率 for this row's year with 区分コード 13, passed through
                    ' cm.Round with arguments 8 and 0. The zNENDO Date becomes text through string
                    ' concatenation for the comparison. The value is stored in J0001 and also
                    ' scales J0138 and J0168.
                    z基礎率 = cm.Round(Refer2("基礎率", "率", "年度 = '" & zNENDO & "' And 区分コード = 13", ""), 8, 0)

                    ' In the in-memory chain, z1_1_J0013 is J0011 minus J0015 and z1_1_J0018 is
                    ' J0012 plus J0017. These locals are stored in the J0018 and J0019 columns,
                    ' not in J0013.
                    Dim z1_1_J0013 As Decimal = z1_1_J0011 - z1_1_J0015
                    Dim z1_1_J0018 As Decimal = z1_1_J0012 + z1_1_J0017
                    Dim z1_3_J0033 As Decimal = z1_3_J0031 - z1_3_J0035
                    ' Example: J0031 = 1000 and J0035 = 200 give z1_3_J0033 = 800. Then 800 * 7 /
                    ' 10 = 560 goes through cm.Round with arguments 0 and 1, and J0037 is added to
                    ' the result. z1_3_J0058 follows the same pattern with J0053 and J0057.
                    Dim z1_3_J0038 As Decimal = cm.Round(z1_3_J0033 * 7 / 10, 0, 1) + z1_3_J0037
                    Dim z1_3_J0053 As Decimal = z1_3_J0051 - z1_3_J0055
                    Dim z1_3_J0058 As Decimal = cm.Round(z1_3_J0053 * 7 / 10, 0, 1) + z1_3_J0057
                    ' The prior-side total adds five prior figures: z1_1_J0013, J1508, z1_3_J0033,
                    ' J2508 and z1_3_J0053. J0062 adds their current-side counterparts in the same
                    ' order, and both feed the grand totals J0191/J0192.
                    Dim z1_3_J0061 As Decimal = z1_1_J0013 + z1_2_J1508 + z1_3_J0033 + z1_3_J2508 + z1_3_J0053
                    Dim z1_3_J0062 As Decimal = z1_1_J0018 + z1_2_J1509 + z1_3_J0038 + z1_3_J2509 + z1_3_J0058

                    ' For J0078, J0098 and J0118 the current-side value is taken unchanged from
                    ' the source current column, with no 7/10 weighting.
                    Dim z1_3_J0073 As Decimal = z1_3_J0071 - z1_3_J0075
                    Dim z1_3_J0078 As Decimal = z1_3_J0072
                    Dim z1_3_J0093 As Decimal = z1_3_J0091 - z1_3_J0095
                    Dim z1_3_J0098 As Decimal = z1_3_J0092
                    Dim z1_4_J0113 As Decimal = z1_4_J0111 - z1_4_J0115
                    Dim z1_4_J0118 As Decimal = z1_4_J0112
                    Dim z1_4_J0121 As Decimal = z1_3_J0073 + z1_3_J3508 + z1_3_J0093 + z1_3_J4508 + z1_4_J0113
                    Dim z1_4_J0122 As Decimal = z1_3_J0078 + z1_3_J3509 + z1_3_J0098 + z1_3_J4509 + z1_4_J0118
                    Dim z1_4_J0133 As Decimal = z1_4_J0131 - z1_4_J0135
                    ' J0138 rounds the 7/10 share and the rate share separately and then adds
                    ' them, while J0168 below adds 0.7 and the rate first and rounds once, so the
                    ' two styles can differ by the rounding of one part. Example: J0133 = 1000 and
                    ' rate 0.1 give 700 + 100 = 800, where no rounding is needed.
                    Dim z1_4_J0138 As Decimal = cm.Round(z1_4_J0133 * 7 / 10, 0, 1) + cm.Round(z1_4_J0133 * z基礎率, 0, 1)
                    Dim z1_4_J0143 As Decimal = z1_4_J0141 - z1_4_J0145
                    Dim z1_4_J0148 As Decimal = z1_4_J0142 + z1_4_J0147
                    Dim z1_4_J0151 As Decimal = z1_4_J0133 + z1_4_J0143
                    Dim z1_4_J0152 As Decimal = z1_4_J0138 + z1_4_J0148
                    Dim z1_4_J0163 As Decimal = z1_4_J0161 - z1_4_J0165
                    ' 0.7 is a Double literal, so 0.7 + z基礎率 and the product are computed as
                    ' Double, and CDec converts the result back to Decimal before cm.Round.
                    Dim z1_4_J0168 As Decimal = cm.Round(CDec(z1_4_J0163 * (0.7 + z基礎率)), 0, 1)
                    Dim z1_4_J0173 As Decimal = z1_4_J0171 - z1_4_J0175
                    Dim z1_4_J0178 As Decimal = z1_4_J0172 + z1_4_J0177
                    Dim z1_4_J0181 As Decimal = z1_4_J0163 + z1_4_J0173
                    Dim z1_4_J0182 As Decimal = z1_4_J0168 + z1_4_J0178
                    ' The grand totals add the four section totals, J0061, J0121, J0151 and J0181
                    ' on the prior side and J0062, J0122, J0152 and J0182 on the current side.
                    Dim z1_5_J0191 As Decimal = z1_3_J0061 + z1_4_J0121 + z1_4_J0151 + z1_4_J0181   '1-5.全給付対象費用額 前期
                    Dim z1_5_J0192 As Decimal = z1_3_J0062 + z1_4_J0122 + z1_4_J0152 + z1_4_J0182   '1-5.全給付対象費用額 当期

                    'データ更新
                    sql = "UPDATE JISY0913 SET "
                    sql = sql + " J0001 =  " & z基礎率
                    ' Arithmetic binds tighter than &, so the four-way subtraction becomes one
                    ' Decimal before it is appended. Example: 100, 90, 10 and 5 give 100 - 90 - 10
                    ' - 5 = -5. The same pattern sets J0033, J0053, J0073, J0093, J0113, J0133,
                    ' J0143, J0163 and J0173.
                    sql = sql + ",J0013 =  " & z1_1_J0011 - z1_1_J0012 - z1_1_J0015 - z1_1_J0016
                    sql = sql + ",J0018 =  " & z1_1_J0013
                    sql = sql + ",J0019 =  " & z1_1_J0018
                    ' J0021 to J0027 take six further JISY09F32 lookups (J1501 to J1506) with the
                    ' same key; they are written directly and take no part in the totals.
                    sql = sql + ",J0021 =  " & Refer2("JISY09F32", "J1501", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0022 =  " & Refer2("JISY09F32", "J1502", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0023 =  " & Refer2("JISY09F32", "J1503", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0025 =  " & Refer2("JISY09F32", "J1504", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0026 =  " & Refer2("JISY09F32", "J1505", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0027 =  " & Refer2("JISY09F32", "J1506", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")

                    ' These are the same J1508/J1509 values used in the J0061/J0062 sums, so the
                    ' stored columns agree with the totals written in the same statement.
                    sql = sql + ",J0028 =  " & z1_2_J1508
                    sql = sql + ",J0029 =  " & z1_2_J1509
                    sql = sql + ",J0033 =  " & z1_3_J0031 - z1_3_J0032 - z1_3_J0035 - z1_3_J0036
                    sql = sql + ",J0038 =  " & z1_3_J0033
                    sql = sql + ",J0039 =  " & z1_3_J0038
                    ' J2501 to J2506 are copied to J0041 to J0047 in the same way, with the same
                    ' row key.
                    sql = sql + ",J0041 =  " & Refer2("JISY09F32", "J2501", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0042 =  " & Refer2("JISY09F32", "J2502", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0043 =  " & Refer2("JISY09F32", "J2503", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0045 =  " & Refer2("JISY09F32", "J2504", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0046 =  " & Refer2("JISY09F32", "J2505", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0047 =  " & Refer2("JISY09F32", "J2506", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0048 =  " & z1_3_J2508
                    sql = sql + ",J0049 =  " & z1_3_J2509
                    sql = sql + ",J0053 =  " & z1_3_J0051 - z1_3_J0052 - z1_3_J0055 - z1_3_J0056
                    ' Each derived pair shifts one slot: the local named J0053 goes to column
                    ' J0058 and the local named J0058 to J0059, matching the J0018/J0019 and
                    ' J0038/J0039 pattern above.
                    sql = sql + ",J0058 =  " & z1_3_J0053
                    sql = sql + ",J0059 =  " & z1_3_J0058
                    sql = sql + ",J0061 =  " & z1_3_J0061
                    sql = sql + ",J0062 =  " & z1_3_J0062
                    sql = sql + ",J0073 =  " & z1_3_J0071 - z1_3_J0072 - z1_3_J0075 - z1_3_J0076
                    sql = sql + ",J0078 =  " & z1_3_J0073
                    sql = sql + ",J0079 =  " & z1_3_J0078
                    ' J3501 to J3505 are copied to J0081, J0082, J0083, J0085 and J0086.
                    sql = sql + ",J0081 =  " & Refer2("JISY09F32", "J3501", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0082 =  " & Refer2("JISY09F32", "J3502", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0083 =  " & Refer2("JISY09F32", "J3503", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0085 =  " & Refer2("JISY09F32", "J3504", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0086 =  " & Refer2("JISY09F32", "J3505", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0088 =  " & z1_3_J3508
                    sql = sql + ",J0089 =  " & z1_3_J3509
                    sql = sql + ",J0093 =  " & z1_3_J0091 - z1_3_J0092 - z1_3_J0095 - z1_3_J0096
                    sql = sql + ",J0098 =  " & z1_3_J0093
                    sql = sql + ",J0099 =  " & z1_3_J0098
                    ' J4501 to J4505 are copied to J0101, J0102, J0103, J0105 and J0106 in the
                    ' same way.
                    sql = sql + ",J0101 =  " & Refer2("JISY09F32", "J4501", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0102 =  " & Refer2("JISY09F32", "J4502", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0103 =  " & Refer2("JISY09F32", "J4503", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0105 =  " & Refer2("JISY09F32", "J4504", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0106 =  " & Refer2("JISY09F32", "J4505", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    sql = sql + ",J0108 =  " & z1_3_J4508
                    sql = sql + ",J0109 =  " & z1_3_J4509
                    sql = sql + ",J0113 =  " & z1_4_J0111 - z1_4_J0112 - z1_4_J0115 - z1_4_J0116
                    sql = sql + ",J0118 =  " & z1_4_J0113
                    sql = sql + ",J0119 =  " & z1_4_J0118
                    sql = sql + ",J0121 =  " & z1_4_J0121
                    sql = sql + ",J0122 =  " & z1_4_J0122
                    sql = sql + ",J0133 =  " & z1_4_J0131 - z1_4_J0132 - z1_4_J0135 - z1_4_J0136
                    sql = sql + ",J0138 =  " & z1_4_J0133
                    sql = sql + ",J0139 =  " & z1_4_J0138
                    sql = sql + ",J0143 =  " & z1_4_J0141 - z1_4_J0142 - z1_4_J0145 - z1_4_J0146
                    sql = sql + ",J0148 =  " & z1_4_J0143
                    sql = sql + ",J0149 =  " & z1_4_J0148
                    sql = sql + ",J0151 =  " & z1_4_J0151
                    sql = sql + ",J0152 =  " & z1_4_J0152
                    sql = sql + ",J0163 =  " & z1_4_J0161 - z1_4_J0162 - z1_4_J0165 - z1_4_J0166
                    sql = sql + ",J0168 =  " & z1_4_J0163
                    sql = sql + ",J0169 =  " & z1_4_J0168
                    sql = sql + ",J0173 =  " & z1_4_J0171 - z1_4_J0172 - z1_4_J0175 - z1_4_J0176
                    sql = sql + ",J0178 =  " & z1_4_J0173
                    sql = sql + ",J0179 =  " & z1_4_J0178
                    sql = sql + ",J0181 =  " & z1_4_J0181
                    sql = sql + ",J0182 =  " & z1_4_J0182
                    sql = sql + ",J0191 =  " & z1_5_J0191
                    sql = sql + ",J0192 =  " & z1_5_J0192
                    ' The ratio is the current total divided by the prior total, passed through
                    ' cm.Round with 8 and 0. A zero prior total writes 0 instead, because Decimal
                    ' division by zero would throw DivideByZeroException. Example: 1,200,000 /
                    ' 1,000,000 = 1.2.
                    sql = sql + ",J0193 =  " & If(z1_5_J0191 = 0, 0D, cm.Round(z1_5_J0192 / z1_5_J0191, 8, 0))
                    ' Only the current row is updated, selected by its PKSEQ, while the reader is
                    ' still open; this method does not undo updates already executed for earlier
                    ' rows if a later row fails.
                    sql += " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql)
                Loop
            End If
            J08031更 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers can tell which update step failed.
            Throw New Exception("J08031更 " & ex.Message, ex)
        Finally
            ' Disposal runs on both the success and the failure path; dr1 is still Nothing only if
            ' ExecuteSql2 threw before returning a reader.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try

    End Function


End Class
'END CLASS DEFINITION ClsKousin
'========================================================================================
