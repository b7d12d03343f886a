' Recalculates the derived columns of the JISY0823 rows for the current year and code and writes
' them back. Each selected row is read once; its base amounts are combined with extra amounts
' fetched from JISY08F32A through Refer2 and with a rate from 基礎率. An UPDATE keyed by PKSEQ is
' then built and run for that row before the next row is read. The set of rows depends on the
' shared variables gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｼﾞｮｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and on the gikbn1 argument, so the
' shared values must be set before the call.
Imports System.Data.Odbc
Imports System.Math
Partial Public Class ClsKousin
    ''' <summary>
    ''' gikbn1 chooses the scope: 0 limits the run to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes
    ''' every HCD flagged with SEL = 1 in 保険者マスタ. Any other value matches no row, so nothing is
    ''' updated and the function still returns True.
    ''' </summary>
    Public Function J07035更(ByVal gikbn1 As Integer) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim Ret As Boolean = False
        Dim sql As String

        ' The select aliases each column with a tb1_ prefix, and the reader below looks values up
        ' by those aliases. Renaming a column here means changing both the alias and the matching
        ' dbReader("tb1_…") lookup.
        sql = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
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
        sql += " from JISY0823 as tb1"
        ' gikbn1 is pasted in as a literal, so the database evaluates "0 = 0" or "1 = 1" to pick
        ' one branch. The subquery compares SEL for the row's own TCD and HCD. A row with no
        ' 保険者マスタ entry gives a null, which never equals 1, so that row is dropped in the gikbn1 =
        ' 1 branch. The trailing range keeps only HCD 1 to 299 in either branch.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  " & " " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  " & "HCD = tb1.HCD)  = 1 " & " and  " & " " & gikbn1.ToString & "= 1))" & "  and  " & "tb1.HCD between 001 and 299 "

        Try
            ' The reader stays open through the whole loop and is disposed only in the Finally
            ' block, whether the loop ends normally or throws.
            dbReader = db.ExecuteSql2(sql)
            ' With no matching rows the loop is skipped and Ret still becomes True, so "nothing to
            ' update" is reported as success.
            If dbReader.HasRows Then
                While dbReader.Read
                    '予算執行表データ
                    Dim k_NENDO As Date = dbReader("tb1_NENDO")  '年度
                    ' Each column is converted to Decimal as it is read. A null in any of these
                    ' columns fails the conversion and jumps to the Catch. Updates already run for
                    ' earlier rows stay in place.
                    Dim k_J0011 As Decimal = dbReader("tb1_J0011")  '一般会計収入予算額　計　Ａ
                    Dim k_J0012 As Decimal = dbReader("tb1_J0012")  '追加更正額　Ｂ
                    Dim k_J0015 As Decimal = dbReader("tb1_J0015")  '本年度分調定額　収入済額　Ｃ
                    Dim k_J0016 As Decimal = dbReader("tb1_J0016")  '還付未済額　Ｄ
                    Dim k_J0017 As Decimal = dbReader("tb1_J0017")  '過年度分調定額　収入済額　Ｅ
                    ' The JISY08F32A condition is rebuilt from the current row's NENDO, TCD and
                    ' HCD. NENDO is quoted, while TCD and HCD go in unquoted as numbers. The same
                    ' key is rebuilt for every Refer2 call in this loop, one lookup per column.
                    Dim k_J1508 As Decimal = Refer2("JISY08F32A", "J1508", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")  '予備費　Ｊ
                    Dim k_J1509 As Decimal = Refer2("JISY08F32A", "J1509", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")  '更正減額　Ｆ（△）
                    Dim k_J0031 As Decimal = dbReader("tb1_J0031")  '一般会計支出予算額　計　Ａ
                    Dim k_J0032 As Decimal = dbReader("tb1_J0032")  '支出命令による未執行額　Ｂ
                    Dim k_J0035 As Decimal = dbReader("tb1_J0035")  '要綱による執行未済の繰越額　Ｃ
                    Dim k_J0036 As Decimal = dbReader("tb1_J0036")  '過年度繰越額　Ｄ
                    Dim k_J0037 As Decimal = dbReader("tb1_J0037")  '当年度中に発生した過誤納金　Ｅ
                    Dim k_J2508 As Decimal = Refer2("JISY08F32A", "J2508", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")  '予備費　Ｊ　Ｇ
                    Dim k_J2509 As Decimal = Refer2("JISY08F32A", "J2509", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")  '流用減額　△　Ｆ（△）
                    Dim k_J0051 As Decimal = dbReader("tb1_J0051")  '税に関する収入　調定額①　Ａ
                    Dim k_J0052 As Decimal = dbReader("tb1_J0052")  '（うち過年度収入分）　Ｂ
                    Dim k_J0055 As Decimal = dbReader("tb1_J0055")  '手数料　調定額②　Ａ
                    Dim k_J0056 As Decimal = dbReader("tb1_J0056")  '（うち過年度収入分）　Ｂ
                    Dim k_J0057 As Decimal = dbReader("tb1_J0057")  '分担金及び負担金　調定額③　Ａ
                    Dim k_J0071 As Decimal = dbReader("tb1_J0071")  '一般所得税に関する収入　調定額①　Ａ’’
                    Dim k_J0072 As Decimal = dbReader("tb1_J0072")  '（うち過年度収入分）　Ｂ’
                    Dim k_J0075 As Decimal = dbReader("tb1_J0075")  '軽自動車税　調定額②　Ａ’’’
                    Dim k_J0076 As Decimal = dbReader("tb1_J0076")  '（うち過年度収入分）
                    Dim k_J3508 As Decimal = Refer2("JISY08F32A", "J3508", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")  '予備費　Ｊ　Ｇ
                    Dim k_J3509 As Decimal = Refer2("JISY08F32A", "J3509", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")  '流用減額　△　Ｆ（△）
                    Dim k_J0091 As Decimal = dbReader("tb1_J0091")  '国民健康保険事業勘定繰入　Ａ’
                    Dim k_J0092 As Decimal = dbReader("tb1_J0092")  '（うち過年度収入分）　Ｂ’
                    Dim k_J0095 As Decimal = dbReader("tb1_J0095")  '介護保険事業勘定繰入　Ａ’’’
                    Dim k_J0096 As Decimal = dbReader("tb1_J0096")  '　その他　Ｂ’’
                    Dim k_J4508 As Decimal = Refer2("JISY08F32A", "J4508", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")  '予備費　Ｊ　Ｇ
                    Dim k_J4509 As Decimal = Refer2("JISY08F32A", "J4509", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")  '流用減額　△　Ｆ（△）
                    Dim k_J0111 As Decimal = dbReader("tb1_J0111")  '保険料　Ａ
                    Dim k_J0112 As Decimal = dbReader("tb1_J0112")  '（うち過年度収入分）　Ｂ
                    Dim k_J0115 As Decimal = dbReader("tb1_J0115")  '法等の規定に基づくもの　Ａ
                    Dim k_J0116 As Decimal = dbReader("tb1_J0116")  '（うち過年度収入分）　Ｂ
                    Dim k_J0131 As Decimal = dbReader("tb1_J0131")  '県補助金　Ａ
                    Dim k_J0132 As Decimal = dbReader("tb1_J0132")  '　Ｂ
                    Dim k_J0135 As Decimal = dbReader("tb1_J0135")  '県負担金　Ａ
                    Dim k_J0136 As Decimal = dbReader("tb1_J0136")  '　Ｂ
                    Dim k_J0141 As Decimal = dbReader("tb1_J0141")  '県交付金　Ａ
                    Dim k_J0142 As Decimal = dbReader("tb1_J0142")  '（うち過年度収入分）　Ｂ
                    Dim k_J0145 As Decimal = dbReader("tb1_J0145")  '療養給付費等負担金　Ａ
                    Dim k_J0146 As Decimal = dbReader("tb1_J0146")  'Ｂ
                    Dim k_J0147 As Decimal = dbReader("tb1_J0147")  '高額医療費共同事業負担金　Ａ’
                    Dim k_J0161 As Decimal = dbReader("tb1_J0161")  '国庫補助金　Ａ
                    Dim k_J0162 As Decimal = dbReader("tb1_J0162")  '　Ｂ
                    Dim k_J0165 As Decimal = dbReader("tb1_J0165")  '国庫負担金　Ａ
                    Dim k_J0166 As Decimal = dbReader("tb1_J0166")  '　Ｂ
                    Dim k_J0171 As Decimal = dbReader("tb1_J0171")  '療養給付費等負担金　Ａ’
                    Dim k_J0172 As Decimal = dbReader("tb1_J0172")  '（うち過年度収入分）　Ｂ’
                    Dim k_J0175 As Decimal = dbReader("tb1_J0175")  '普通調整交付金　Ａ
                    Dim k_J0176 As Decimal = dbReader("tb1_J0176")  'Ｂ’
                    Dim k_J0177 As Decimal = dbReader("tb1_J0177")  '高額医療費共同事業補助金　Ａ’
                    ' The rate lookup takes its year from k_NENDO, a Date. The text put into the
                    ' condition is therefore that Date's string form, not the reader value used in
                    ' the JISY08F32A keys above. The rate is read once per row and feeds
                    ' k_J00xi2b, k_J00xiv2 and J0001.
                    Dim k_Ritu As Decimal = Refer2("基礎率", "率", "年度 = '" & k_NENDO & "' And " & "区分コード = 09", "")  '基礎率
                    ' These intermediates repeat the same expressions that are later written to
                    ' J0018, J0019, J0038 and so on. The stored columns and the totals built from
                    ' them therefore always agree.
                    Dim k_J00i1 As Decimal = k_J0011 - k_J0015   '予算額　計　Ａ－Ｃ
                    Dim k_J00i2 As Decimal = k_J0012 + k_J0017   '過年度調定収入　Ｂ＋Ｅ
                    Dim k_J00ii1 As Decimal = k_J0031 - k_J0035   '予算執行残額　Ａ－Ｃ
                    ' The amount is taken at 80 percent and rounded to a whole number, away from
                    ' zero. It is formatted with group separators, turned back into a number when
                    ' added to k_J0037, and stored as Decimal. Example: 1,234 × 8 / 10 = 987.2,
                    ' which rounds to 987; with k_J0037 = 50 the result is 1,037.
                    Dim k_J00ii2 As Decimal = String.Format("{0:###,###,###,##0}", Round((k_J00ii1 * 8) / 10, 0, MidpointRounding.AwayFromZero)) + k_J0037  '過年度支出額　（　（Ａ－Ｃ）×0.8　）　十　Ｅ
                    Dim k_J00iii1 As Decimal = k_J0051 - k_J0055   '収入予算額　計
                    ' This uses the same 80-percent-and-round step as k_J00ii2, applied to
                    ' k_J00iii1 with k_J0057 added. Example: k_J00iii1 = 2,000 gives 1,600; with
                    ' k_J0057 = 300 the result is 1,900.
                    Dim k_J00iii2 As Decimal = String.Format("{0:###,###,###,##0}", Round((k_J00iii1 * 8) / 10, 0, MidpointRounding.AwayFromZero)) + k_J0057  '過年度収入額　（　計×0.8　）　十　分担金及び負担金
                    ' This is the ア total, and the identical sum is written to J0061. k_J00vi2 is
                    ' the matching イ total, written to J0062. Both totals also feed k_J7 and k_J8.
                    Dim k_J00vi1 As Decimal = k_J00i1 + k_J1508 + k_J00ii1 + k_J2508 + k_J00iii1  '本年度分予算額　ア
                    Dim k_J00vi2 As Decimal = k_J00i2 + k_J1509 + k_J00ii2 + k_J2509 + k_J00iii2  '　過年度分予算額　イ
                    Dim k_J00vii1 As Decimal = k_J0071 - k_J0075   '一般所得税計　Ａ’’－Ａ’’’
                    Dim k_J00vii2 As Decimal = k_J0072   '　（うち過年度収入分）　Ｂ’
                    Dim k_J00viii1 As Decimal = k_J0091 - k_J0095   '繰入金　計　Ａ’－Ａ’’’
                    Dim k_J00viii2 As Decimal = k_J0092   '　（うち過年度収入分）　Ｂ’
                    Dim k_J00ix1 As Decimal = k_J0111 - k_J0115   '保険料　計　Ａ－Ａ’
                    Dim k_J00ix2 As Decimal = k_J0112   '（うち過年度収入分）　Ｂ
                    ' ウ and エ total the second group the same way, using the J35xx and J45xx
                    ' figures from JISY08F32A. These are the values written to J0121 and J0122.
                    Dim k_J00x1 As Decimal = k_J00vii1 + k_J3508 + k_J00viii1 + k_J4508 + k_J00ix1   '本年度分収入額　ウ
                    Dim k_J00x2 As Decimal = k_J00vii2 + k_J3509 + k_J00viii2 + k_J4509 + k_J00ix2   '　過年度分収入額　エ
                    Dim k_J00xi1 As Decimal = k_J0131 - k_J0135  '県補助金－県負担金
                    ' The prefectural difference is rounded in two separate parts, 80 percent here
                    ' and the rate share on the next line, and the two parts are then added.
                    Dim k_J00xi2a As Decimal = String.Format("{0:###,###,###,##0}", Round((k_J00xi1 * 8) / 10, 0, MidpointRounding.AwayFromZero))  '（県補助金－県負担金）×0.8
                    Dim k_J00xi2b As Decimal = String.Format("{0:###,###,###,##0}", Round(k_J00xi1 * k_Ritu, 0, MidpointRounding.AwayFromZero))  '（県補助金－県負担金）×基礎率
                    ' Because each part is rounded before adding, the sum can differ from rounding
                    ' the whole product once. Example: difference 2 with rate 0.25 gives 2 + 1 = 3
                    ' here, while the single rounding on the k_J00xiv2 line would give round(2.1)
                    ' = 2.
                    Dim k_J00xi2 As Decimal = k_J00xi2a + k_J00xi2b  '　過年度収入額　（県補助金－県負担金）×（0.8＋基礎率）
                    Dim k_J00xii1 As Decimal = k_J0141 - k_J0145  '県交付金－療養給付費等負担金
                    Dim k_J00xii2 As Decimal = k_J0142 + k_J0147  '（うち過年度収入分）　十　高額医療費共同事業負担金
                    Dim k_J00xiii1 As Decimal = k_J00xi1 + k_J00xii1
                    Dim k_J00xiii2 As Decimal = k_J00xi2 + k_J00xii2
                    Dim k_J00xiv1 As Decimal = k_J0161 - k_J0165  '国庫補助金－国庫負担金
                    ' Unlike k_J00xi2, the national figure is rounded once over the combined
                    ' factor. The 0.8 literal is a Double, so the product is worked in floating
                    ' point and only converted to Decimal by CDec before rounding.
                    Dim k_J00xiv2 As Decimal = String.Format("{0:###,###,###,##0}", Round(CDec(k_J00xiv1 * (0.8 + k_Ritu)), 0, MidpointRounding.AwayFromZero))  '　過年度収入額　（国庫補助金－国庫負担金）×（0.8＋基礎率）
                    Dim k_J00xv1 As Decimal = k_J0171 - k_J0175  '療養給付費等負担金－普通調整交付金
                    Dim k_J00xv2 As Decimal = k_J0172 + k_J0177  '（うち過年度収入分）　十　高額医療費共同事業補助金
                    Dim k_J00xvi1 As Decimal = k_J00xiv1 + k_J00xv1
                    Dim k_J00xvi2 As Decimal = k_J00xiv2 + k_J00xv2
                    ' k_J7 is the grand total of ア, ウ and the two subsidy groups, and k_J8 is its
                    ' past-year part. They are stored in J0191 and J0192 and are the denominator
                    ' and numerator of J0193.
                    Dim k_J7 As Decimal = k_J00vi1 + k_J00x1 + k_J00xiii1 + k_J00xvi1   '予算額　計　７
                    Dim k_J8 As Decimal = k_J00vi2 + k_J00x2 + k_J00xiii2 + k_J00xvi2   'うち過年度分　８

                    ' In each SET item, & binds more loosely than + and −, so the arithmetic is
                    ' finished as Decimal before it is appended as text. Example: 1000 − 100 − 600
                    ' − 50 is appended as "250", not as separate pieces.
                    sql = "UPDATE JISY0823 SET "
                    ' J0001 receives the rate fetched for this row, so it is overwritten on every
                    ' run.
                    sql += " J0001 =  " & k_Ritu
                    ' Example: A = 1000, B = 100, C = 600, D = 50 gives J0013 = 250. The same A −
                    ' B − C − D pattern is used for J0033, J0053, J0073, J0093, J0113, J0133,
                    ' J0143, J0163 and J0173.
                    sql += ",J0013 =  " & k_J0011 - k_J0012 - k_J0015 - k_J0016
                    sql += ",J0018 =  " & k_J0011 - k_J0015
                    sql += ",J0019 =  " & k_J0012 + k_J0017
                    ' JISY08F32A columns J1501 to J1506 are copied straight into J0021 to J0027,
                    ' skipping J0024. The J25xx, J35xx and J45xx blocks below fill J004x, J008x
                    ' and J010x the same way. Whatever Refer2 returns is appended to the SQL text
                    ' as it is.
                    sql += ",J0021 =  " & Refer2("JISY08F32A", "J1501", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0022 =  " & Refer2("JISY08F32A", "J1502", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0023 =  " & Refer2("JISY08F32A", "J1503", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0025 =  " & Refer2("JISY08F32A", "J1504", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0026 =  " & Refer2("JISY08F32A", "J1505", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0027 =  " & Refer2("JISY08F32A", "J1506", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    ' J0028 and J0029 reuse the values already fetched for the totals, so the
                    ' stored reserve figures match those summed into J0061 and J0062.
                    sql += ",J0028 =  " & k_J1508
                    sql += ",J0029 =  " & k_J1509
                    sql += ",J0033 =  " & k_J0031 - k_J0032 - k_J0035 - k_J0036
                    sql += ",J0038 =  " & k_J0031 - k_J0035
                    ' k_J00ii2 is a Decimal by this point, so it is appended as plain digits
                    ' without the group separators used during rounding.
                    sql += ",J0039 =  " & k_J00ii2
                    sql += ",J0041 =  " & Refer2("JISY08F32A", "J2501", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0042 =  " & Refer2("JISY08F32A", "J2502", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0043 =  " & Refer2("JISY08F32A", "J2503", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0045 =  " & Refer2("JISY08F32A", "J2504", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0046 =  " & Refer2("JISY08F32A", "J2505", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0047 =  " & Refer2("JISY08F32A", "J2506", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0048 =  " & k_J2508
                    sql += ",J0049 =  " & k_J2509
                    sql += ",J0053 =  " & k_J0051 - k_J0052 - k_J0055 - k_J0056
                    sql += ",J0058 =  " & k_J0051 - k_J0055
                    sql += ",J0059 =  " & k_J00iii2
                    ' This is the same sum as k_J00vi1, recomputed inline, so J0061 and the ア
                    ' total used in J0191 cannot drift apart.
                    sql += ",J0061 =  " & k_J00i1 + k_J1508 + k_J00ii1 + k_J2508 + k_J00iii1
                    sql += ",J0062 =  " & k_J00i2 + k_J1509 + k_J00ii2 + k_J2509 + k_J00iii2
                    sql += ",J0073 =  " & k_J0071 - k_J0072 - k_J0075 - k_J0076
                    sql += ",J0078 =  " & k_J0071 - k_J0075
                    sql += ",J0079 =  " & k_J0072
                    sql += ",J0081 =  " & Refer2("JISY08F32A", "J3501", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0082 =  " & Refer2("JISY08F32A", "J3502", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0083 =  " & Refer2("JISY08F32A", "J3503", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0085 =  " & Refer2("JISY08F32A", "J3504", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0086 =  " & Refer2("JISY08F32A", "J3505", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0088 =  " & k_J3508
                    sql += ",J0089 =  " & k_J3509
                    sql += ",J0093 =  " & k_J0091 - k_J0092 - k_J0095 - k_J0096
                    sql += ",J0098 =  " & k_J0091 - k_J0095
                    sql += ",J0099 =  " & k_J0092
                    sql += ",J0101 =  " & Refer2("JISY08F32A", "J4501", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0102 =  " & Refer2("JISY08F32A", "J4502", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0103 =  " & Refer2("JISY08F32A", "J4503", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0105 =  " & Refer2("JISY08F32A", "J4504", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0106 =  " & Refer2("JISY08F32A", "J4505", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD"), "")
                    sql += ",J0108 =  " & k_J4508
                    sql += ",J0109 =  " & k_J4509
                    sql += ",J0113 =  " & k_J0111 - k_J0112 - k_J0115 - k_J0116
                    sql += ",J0118 =  " & k_J0111 - k_J0115
                    sql += ",J0119 =  " & k_J0112
                    ' This repeats the ウ sum (k_J00x1), and the next line repeats エ (k_J00x2).
                    sql += ",J0121 =  " & k_J00vii1 + k_J3508 + k_J00viii1 + k_J4508 + k_J00ix1
                    sql += ",J0122 =  " & k_J00vii2 + k_J3509 + k_J00viii2 + k_J4509 + k_J00ix2
                    sql += ",J0133 =  " & k_J0131 - k_J0132 - k_J0135 - k_J0136
                    sql += ",J0138 =  " & k_J0131 - k_J0135
                    ' J0139 holds the two-part rounded prefectural figure. J0169 below holds the
                    ' once-rounded national figure, so the two columns can differ in their last
                    ' unit for the same inputs.
                    sql += ",J0139 =  " & k_J00xi2
                    sql += ",J0143 =  " & k_J0141 - k_J0142 - k_J0145 - k_J0146
                    sql += ",J0148 =  " & k_J0141 - k_J0145
                    sql += ",J0149 =  " & k_J0142 + k_J0147
                    sql += ",J0151 =  " & k_J00xi1 + k_J00xii1
                    sql += ",J0152 =  " & k_J00xi2 + k_J00xii2
                    sql += ",J0163 =  " & k_J0161 - k_J0162 - k_J0165 - k_J0166
                    sql += ",J0168 =  " & k_J0161 - k_J0165
                    sql += ",J0169 =  " & k_J00xiv2
                    sql += ",J0173 =  " & k_J0171 - k_J0172 - k_J0175 - k_J0176
                    sql += ",J0178 =  " & k_J0171 - k_J0175
                    sql += ",J0179 =  " & k_J0172 + k_J0177
                    sql += ",J0181 =  " & k_J00xiv1 + k_J00xv1
                    sql += ",J0182 =  " & k_J00xiv2 + k_J00xv2
                    ' J0191 and J0192 equal k_J7 and k_J8, the totals the ratio on the following
                    ' line is built from.
                    sql += ",J0191 =  " & k_J00vi1 + k_J00x1 + k_J00xiii1 + k_J00xvi1
                    sql += ",J0192 =  " & k_J00vi2 + k_J00x2 + k_J00xiii2 + k_J00xvi2
                    ' The past-year share is k_J8 / k_J7, rounded to 8 decimals with ties to even.
                    ' A zero total writes 0 instead of dividing. Example: 150 / 400 = 0.375 is
                    ' written as "0.37500000". The format has no group separator, so the text is a
                    ' valid SQL number.
                    sql += ",J0193 =  " & If(k_J7 = 0, 0, String.Format("{0:###########0.00000000}", Round(k_J8 / k_J7, 8, MidpointRounding.ToEven)))
                    ' PKSEQ from the current row targets exactly the row just read, so each row
                    ' gets its own UPDATE.
                    sql += " where PKSEQ = " & dbReader("tb1_PKSEQ") & ";"
                    ' Each update runs before the next Read, while the reader is still open. A
                    ' failure here stops the loop, and rows already updated keep their new values.
                    db.ExecuteSql(sql)
                End While
            End If
            ' Reached only after every row has been updated, so the function either returns True
            ' or throws.
            Ret = True
        Catch ex As Exception
            ' The error is rethrown with the function name prefixed to the message and the
            ' original kept as InnerException, so callers see an exception rather than a False
            ' result.
            Throw New Exception("J07035更 " & ex.Message, ex)
        Finally
            ' The reader is disposed even when the loop throws, so an open reader is not left
            ' behind after an error.
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        Return Ret
    End Function
End Class
