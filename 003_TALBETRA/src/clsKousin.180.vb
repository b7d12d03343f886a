' Recomputes the derived columns of each JISY0933 row selected for the year in gﾈﾝﾄﾞ and the TCD
' in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Depending on gikbn1, the HCD is either the single value in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or
' each HCD flagged in 保険者マスタ. For every row, J07034更 reads the raw figures, fetches matching
' totals from JISY08F32D and a rate from 基礎率 through Refer2, and derives net figures, block sums,
' grand totals and a ratio. The results go back as one UPDATE per row, keyed by PKSEQ and issued
' while the reader still sits on that row. None of the columns it reads are among those it writes,
' so rerunning it over unchanged source tables yields the same values.
Partial Public Class ClsKousin

    '************************************************************************************************
    '　機能：更新処理 （JISY0933:自己負担限度額情報）前期高齢公費40  　　Rev.12.0
    '  引数：gikbn1
    '  戻値：True=正常、False=異常
    '************************************************************************************************
    Public Function J07034更(ByVal gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained, even
        ' when the query itself throws before assignment.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Stays False until every selected row has been processed; the only assignment of True
        ' comes after the loop.
        J07034更 = False

        '   読込，更新用sql文字列
        Dim SQLcmd As String = "select "
        ' Each "tb1_" alias is the key that the dr("tb1_...") reads below use, so renaming a
        ' column alias here means changing the matching read as well.
        SQLcmd &= " tb1.PKSEQ as tb1_PKSEQ"     'PKSEQ
        SQLcmd &= ",tb1.NENDO as tb1_NENDO"     '年度
        SQLcmd &= ",tb1.TUKI as tb1_TUKI"       '月
        SQLcmd &= ",tb1.TCD as tb1_TCD"         '保険者番号
        SQLcmd &= ",tb1.HCD as tb1_HCD"         '被保険者番号
        SQLcmd &= ",tb1.DIV as tb1_DIV"         '区分
        SQLcmd &= ",tb1.CHKKEY as tb1_CHKKEY"   'チェックキー
        SQLcmd &= ",tb1.J0001 as tb1_J0001"     '食事医療適用率
        SQLcmd &= ",tb1.J0011 as tb1_J0011"     '総日数
        SQLcmd &= ",tb1.J0012 as tb1_J0012"     '現物額
        SQLcmd &= ",tb1.J0013 as tb1_J0013"     '本来の療養費等
        SQLcmd &= ",tb1.J0015 as tb1_J0015"     '特定疾病日数
        SQLcmd &= ",tb1.J0016 as tb1_J0016"     '現金額（食事療養費相当額）
        SQLcmd &= ",tb1.J0017 as tb1_J0017"     '現金額（その他）
        SQLcmd &= ",tb1.J0018 as tb1_J0018"     '一部負担金等の額
        SQLcmd &= ",tb1.J0019 as tb1_J0019"     '一般療養費等
        SQLcmd &= ",tb1.J0021 as tb1_J0021"     '医療保険，介護保険額（食事中）
        SQLcmd &= ",tb1.J0022 as tb1_J0022"     '医療保険，介護保険額（食事外）
        SQLcmd &= ",tb1.J0023 as tb1_J0023"     '老人保健額（食事中）
        SQLcmd &= ",tb1.J0025 as tb1_J0025"     '高額療養費（食事中）
        SQLcmd &= ",tb1.J0026 as tb1_J0026"     '高額療養費（食事外）
        SQLcmd &= ",tb1.J0027 as tb1_J0027"     '保険者から支給（現金）
        SQLcmd &= ",tb1.J0028 as tb1_J0028"     '保険者から支給（現物額）
        SQLcmd &= ",tb1.J0029 as tb1_J0029"     '保険者への請求額
        SQLcmd &= ",tb1.J0031 as tb1_J0031"     '総日数
        SQLcmd &= ",tb1.J0032 as tb1_J0032"     '現物額
        SQLcmd &= ",tb1.J0033 as tb1_J0033"     '本来の療養費等
        SQLcmd &= ",tb1.J0035 as tb1_J0035"     '特定疾病日数
        SQLcmd &= ",tb1.J0036 as tb1_J0036"     '現金額（食事療養費相当額）
        SQLcmd &= ",tb1.J0037 as tb1_J0037"     '現金額（その他）
        SQLcmd &= ",tb1.J0038 as tb1_J0038"     '一部負担金等の額
        SQLcmd &= ",tb1.J0039 as tb1_J0039"     '一般療養費等
        SQLcmd &= ",tb1.J0041 as tb1_J0041"     '医療保険，介護保険額（食事中）
        SQLcmd &= ",tb1.J0042 as tb1_J0042"     '医療保険，介護保険額（食事外）
        SQLcmd &= ",tb1.J0043 as tb1_J0043"     '老人保健額（食事中）
        SQLcmd &= ",tb1.J0045 as tb1_J0045"     '高額療養費（食事中）
        SQLcmd &= ",tb1.J0046 as tb1_J0046"     '高額療養費（食事外）
        SQLcmd &= ",tb1.J0047 as tb1_J0047"     '保険者から支給（現金）
        SQLcmd &= ",tb1.J0048 as tb1_J0048"     '保険者から支給（現物額）
        SQLcmd &= ",tb1.J0049 as tb1_J0049"     '保険者への請求額
        SQLcmd &= ",tb1.J0051 as tb1_J0051"     '総日数
        SQLcmd &= ",tb1.J0052 as tb1_J0052"     '現物額
        SQLcmd &= ",tb1.J0053 as tb1_J0053"     '本来の療養費等
        SQLcmd &= ",tb1.J0055 as tb1_J0055"     '特定疾病日数
        SQLcmd &= ",tb1.J0056 as tb1_J0056"     '現金額（食事療養費相当額）
        SQLcmd &= ",tb1.J0057 as tb1_J0057"     '現金額（その他）
        SQLcmd &= ",tb1.J0058 as tb1_J0058"     '一部負担金等の額
        SQLcmd &= ",tb1.J0059 as tb1_J0059"     '一般療養費等
        SQLcmd &= ",tb1.J0061 as tb1_J0061"     '医療保険，介護保険額（食事中）
        SQLcmd &= ",tb1.J0062 as tb1_J0062"     '医療保険，介護保険額（食事外）
        SQLcmd &= ",tb1.J0071 as tb1_J0071"     '総日数
        SQLcmd &= ",tb1.J0072 as tb1_J0072"     '現物額
        SQLcmd &= ",tb1.J0073 as tb1_J0073"     '本来の療養費等
        SQLcmd &= ",tb1.J0075 as tb1_J0075"     '特定疾病日数
        SQLcmd &= ",tb1.J0076 as tb1_J0076"     '現金額（食事療養費相当額）
        SQLcmd &= ",tb1.J0078 as tb1_J0078"     '一部負担金等の額
        SQLcmd &= ",tb1.J0079 as tb1_J0079"     '一般療養費等
        SQLcmd &= ",tb1.J0081 as tb1_J0081"     '医療保険，介護保険額（食事中）
        SQLcmd &= ",tb1.J0082 as tb1_J0082"     '医療保険，介護保険額（食事外）
        SQLcmd &= ",tb1.J0083 as tb1_J0083"     '国保高額療養費_限C額
        SQLcmd &= ",tb1.J0085 as tb1_J0085"     '国保高額療養費_限73
        SQLcmd &= ",tb1.J0086 as tb1_J0086"     '国保高額療養費_長期（食事）
        SQLcmd &= ",tb1.J0088 as tb1_J0088"     '保険者から支給（現金）
        SQLcmd &= ",tb1.J0089 as tb1_J0089"     '保険者から支給（現物額）
        SQLcmd &= ",tb1.J0091 as tb1_J0091"     '総日数
        SQLcmd &= ",tb1.J0092 as tb1_J0092"     '現物額
        SQLcmd &= ",tb1.J0093 as tb1_J0093"     '本来の療養費等
        SQLcmd &= ",tb1.J0095 as tb1_J0095"     '特定疾病日数
        SQLcmd &= ",tb1.J0096 as tb1_J0096"     '現金額（食事療養費相当額）
        SQLcmd &= ",tb1.J0098 as tb1_J0098"     '一部負担金等の額
        SQLcmd &= ",tb1.J0099 as tb1_J0099"     '一般療養費等
        SQLcmd &= ",tb1.J0101 as tb1_J0101"     '医療保険，介護保険額（食事中）
        SQLcmd &= ",tb1.J0102 as tb1_J0102"     '医療保険，介護保険額（食事外）
        SQLcmd &= ",tb1.J0103 as tb1_J0103"     '老人保健額（食事中）
        SQLcmd &= ",tb1.J0105 as tb1_J0105"     '高額療養費（食事中）
        SQLcmd &= ",tb1.J0106 as tb1_J0106"     '高額療養費（食事外）
        SQLcmd &= ",tb1.J0108 as tb1_J0108"     '保険者から支給（現金）
        SQLcmd &= ",tb1.J0109 as tb1_J0109"     '保険者から支給（現物額）
        SQLcmd &= ",tb1.J0111 as tb1_J0111"     '総日数
        SQLcmd &= ",tb1.J0112 as tb1_J0112"     '現物額
        SQLcmd &= ",tb1.J0113 as tb1_J0113"     '本来の療養費等
        SQLcmd &= ",tb1.J0115 as tb1_J0115"     '特定疾病日数
        SQLcmd &= ",tb1.J0116 as tb1_J0116"     '現金額（食事療養費相当額）
        SQLcmd &= ",tb1.J0118 as tb1_J0118"     '一部負担金等の額
        SQLcmd &= ",tb1.J0119 as tb1_J0119"     '一般療養費等
        SQLcmd &= ",tb1.J0121 as tb1_J0121"     '医療保険，介護保険額（食事中）
        SQLcmd &= ",tb1.J0122 as tb1_J0122"     '医療保険，介護保険額（食事外）
        SQLcmd &= ",tb1.J0131 as tb1_J0131"     '総日数
        SQLcmd &= ",tb1.J0132 as tb1_J0132"     '現物額
        SQLcmd &= ",tb1.J0133 as tb1_J0133"     '本来の療養費等
        SQLcmd &= ",tb1.J0135 as tb1_J0135"     '特定疾病日数
        SQLcmd &= ",tb1.J0136 as tb1_J0136"     '現金額（食事療養費相当額）
        SQLcmd &= ",tb1.J0137 as tb1_J0137"     '現金額（その他）
        SQLcmd &= ",tb1.J0138 as tb1_J0138"     '一部負担金等の額
        SQLcmd &= ",tb1.J0139 as tb1_J0139"     '一般療養費等
        SQLcmd &= ",tb1.J0141 as tb1_J0141"     '医療保険，介護保険額（食事中）
        SQLcmd &= ",tb1.J0142 as tb1_J0142"     '医療保険，介護保険額（食事外）
        SQLcmd &= ",tb1.J0143 as tb1_J0143"     '老人保健額（食事中）
        SQLcmd &= ",tb1.J0145 as tb1_J0145"     '高額療養費（食事中）
        SQLcmd &= ",tb1.J0146 as tb1_J0146"     '高額療養費（食事外）
        SQLcmd &= ",tb1.J0147 as tb1_J0147"     '保険者から支給（現金）
        SQLcmd &= ",tb1.J0148 as tb1_J0148"     '保険者から支給（現物額）
        SQLcmd &= ",tb1.J0149 as tb1_J0149"     '保険者への請求額
        SQLcmd &= ",tb1.J0151 as tb1_J0151"     '総日数
        SQLcmd &= ",tb1.J0152 as tb1_J0152"     '現物額
        SQLcmd &= ",tb1.J0161 as tb1_J0161"     '総日数
        SQLcmd &= ",tb1.J0162 as tb1_J0162"     '現物額
        SQLcmd &= ",tb1.J0163 as tb1_J0163"     '本来の療養費等
        SQLcmd &= ",tb1.J0165 as tb1_J0165"     '特定疾病日数
        SQLcmd &= ",tb1.J0166 as tb1_J0166"     '現金額（食事療養費相当額）
        SQLcmd &= ",tb1.J0167 as tb1_J0167"     '一部負担金等の額
        SQLcmd &= ",tb1.J0168 as tb1_J0168"     '一般療養費等
        SQLcmd &= ",tb1.J0169 as tb1_J0169"     '医療保険，介護保険額（食事中）
        SQLcmd &= ",tb1.J0171 as tb1_J0171"     '総日数
        SQLcmd &= ",tb1.J0172 as tb1_J0172"     '現物額
        SQLcmd &= ",tb1.J0173 as tb1_J0173"     '本来の療養費等
        SQLcmd &= ",tb1.J0175 as tb1_J0175"     '特定疾病日数
        SQLcmd &= ",tb1.J0176 as tb1_J0176"     '現金額（食事療養費相当額）
        SQLcmd &= ",tb1.J0177 as tb1_J0177"     '現金額（その他）
        SQLcmd &= ",tb1.J0178 as tb1_J0178"     '一部負担金等の額
        SQLcmd &= ",tb1.J0179 as tb1_J0179"     '一般療養費等
        SQLcmd &= ",tb1.J0181 as tb1_J0181"     '医療保険，介護保険額（食事中）
        SQLcmd &= ",tb1.J0182 as tb1_J0182"     '医療保険，介護保険額（食事外）
        SQLcmd &= ",tb1.J0191 as tb1_J0191"     '総合計
        SQLcmd &= ",tb1.J0192 as tb1_J0192"     '総日数
        SQLcmd &= ",tb1.J0193 as tb1_J0193"     '更新レコード
        SQLcmd &= " from JISY0933 as tb1"   '　処理対象テーブル:自己負担限度額情報

        ' The year goes in as a quoted text literal, while TCD and HCD go in unquoted as numbers.
        ' gikbn1 is pasted in as a literal, so each branch's test on it is a constant inside SQL.
        ' With 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass. With 1, only rows whose 保険者マスタ SEL
        ' for the same TCD and HCD is 1 pass. Any other value matches neither branch, and no row
        ' is selected. The literal 001 compares as the number 1.
        SQLcmd &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & _
                    " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                    " and  " & _
                                "(" & _
                                "(tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & _
                                 gikbn1.ToString & " = 0)" & _
                                " or " & _
                                "( " & _
                                "(select SEL from 保険者マスタ where " & _
                                " TCD = tb1.TCD " & _
                                " and  HCD = tb1.HCD)" & _
                                "  = 1 " & _
                                " and   " & gikbn1.ToString & _
                                "= 1)" & _
                                ")" & _
                    "  and  tb1.HCD between 001 and 299 "         '------------- 国保組合を含む

        ' Everything from the query to the last UPDATE runs inside this block, so any failure ends
        ' up in the single Catch below.
        Try

            ' The reader stays open for the whole loop; the per-row UPDATEs are issued while it
            ' still points at the current row.
            dr = db.ExecuteSql2(SQLcmd)
            ' When nothing matches, the loop is skipped and the method still reaches the True
            ' assignment, so an empty selection counts as success.
            If dr.HasRows Then

                ' Each pass handles exactly one JISY0933 row: read its values, derive, then write
                ' them back before moving on.
                While dr.Read

                    '----------------------------------------------------------------
                    '     変数退避
                    '----------------------------------------------------------------
                    Dim w1_TNEN As Date = dr("tb1_NENDO")                       '年度
                    ' Each column is assigned straight into a Decimal; a NULL arrives as DBNull,
                    ' which cannot convert, so it throws and ends the whole run through the Catch.
                    Dim w1_J0011 As Decimal = dr("tb1_J0011")                         '本来の療養費等　総日数
                    Dim w1_J0012 As Decimal = dr("tb1_J0012")                         '本来の療養費等　現物額
                    Dim w1_J0015 As Decimal = dr("tb1_J0015")                         '本来の療養費等　特定疾病日数
                    Dim w1_J0016 As Decimal = dr("tb1_J0016")                         '本来の療養費等　現金額（食事療養費相当額）
                    Dim w1_J0017 As Decimal = dr("tb1_J0017")                         '本来の療養費等　現金額（その他）
                    ' The filter is built from the current row's NENDO (quoted), TCD and HCD, and
                    ' every JISY08F32D lookup in this method repeats the same filter with a
                    ' different column name. These two values feed the first block sum and are
                    ' also written to J0028 and J0029.
                    Dim w1_J1508 As Decimal = Refer2("JISY08F32D", "J1508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")      '本来の療養費等　総合計（食事療養費相当額）
                    Dim w1_J1509 As Decimal = Refer2("JISY08F32D", "J1509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")      '本来の療養費等　総合計現金（その他）
                    Dim w1_J0031 As Decimal = dr("tb1_J0031")                         '保険者への請求額　総日数
                    Dim w1_J0032 As Decimal = dr("tb1_J0032")                         '保険者への請求額　現物額
                    Dim w1_J0035 As Decimal = dr("tb1_J0035")                         '保険者への請求額　特定疾病日数
                    Dim w1_J0036 As Decimal = dr("tb1_J0036")                         '保険者への請求額　現金額（食事療養費相当額）
                    Dim w1_J0037 As Decimal = dr("tb1_J0037")                         '保険者への請求額　現金額（その他）
                    ' Same filter as above; J2508 and J2509 feed the first block sums and are
                    ' written unchanged to J0048 and J0049.
                    Dim w1_J2508 As Decimal = Refer2("JISY08F32D", "J2508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")      '保険者への請求額　総合計（食事療養費相当額）
                    Dim w1_J2509 As Decimal = Refer2("JISY08F32D", "J2509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")      '保険者への請求額　総合計現金（その他）
                    Dim w1_J0051 As Decimal = dr("tb1_J0051")                         '食事療養費　総日数
                    Dim w1_J0052 As Decimal = dr("tb1_J0052")                         '食事療養費　現物額
                    Dim w1_J0055 As Decimal = dr("tb1_J0055")                         '食事療養費　特定疾病日数
                    Dim w1_J0056 As Decimal = dr("tb1_J0056")                         '食事療養費　現金額（食事療養費相当額）
                    Dim w1_J0057 As Decimal = dr("tb1_J0057")                         '食事療養費　現金額（その他）
                    Dim w1_J0071 As Decimal = dr("tb1_J0071")                         '高額療養費　総日数
                    Dim w1_J0072 As Decimal = dr("tb1_J0072")                         '高額療養費　現物額
                    Dim w1_J0075 As Decimal = dr("tb1_J0075")                         '高額療養費　特定疾病日数
                    Dim w1_J0076 As Decimal = dr("tb1_J0076")                         '高額療養費　現金額（食事療養費相当額）
                    ' J3508 and J3509 join the second block sums and are written unchanged to
                    ' J0088 and J0089.
                    Dim w1_J3508 As Decimal = Refer2("JISY08F32D", "J3508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")      '高額療養費　総合計（食事療養費相当額）
                    Dim w1_J3509 As Decimal = Refer2("JISY08F32D", "J3509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")      '高額療養費　総合計現金（その他）
                    Dim w1_J0091 As Decimal = dr("tb1_J0091")                         '（食事中）　総日数
                    Dim w1_J0092 As Decimal = dr("tb1_J0092")                         '（食事中）　現物額
                    Dim w1_J0095 As Decimal = dr("tb1_J0095")                         '（食事中）　特定疾病日数
                    Dim w1_J0096 As Decimal = dr("tb1_J0096")                         '（食事中）　現金額（食事療養費相当額）
                    ' J4508 and J4509 join the second block sums and are written unchanged to
                    ' J0108 and J0109.
                    Dim w1_J4508 As Decimal = Refer2("JISY08F32D", "J4508", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")      '医療費以外　総合計（食事療養費相当額）
                    Dim w1_J4509 As Decimal = Refer2("JISY08F32D", "J4509", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")      '医療費以外　総合計現金（その他）
                    Dim w1_J0111 As Decimal = dr("tb1_J0111")                         '（食事外）　総日数
                    Dim w1_J0112 As Decimal = dr("tb1_J0112")                         '（食事外）　現物額
                    Dim w1_J0115 As Decimal = dr("tb1_J0115")                         '（食事外）　特定疾病日数
                    Dim w1_J0116 As Decimal = dr("tb1_J0116")                         '（食事外）　現金額（食事療養費相当額）
                    Dim w1_J0131 As Decimal = dr("tb1_J0131")
                    Dim w1_J0132 As Decimal = dr("tb1_J0132")
                    Dim w1_J0135 As Decimal = dr("tb1_J0135")
                    Dim w1_J0136 As Decimal = dr("tb1_J0136")
                    Dim w1_J0141 As Decimal = dr("tb1_J0141")
                    Dim w1_J0142 As Decimal = dr("tb1_J0142")
                    Dim w1_J0145 As Decimal = dr("tb1_J0145")
                    Dim w1_J0146 As Decimal = dr("tb1_J0146")
                    Dim w1_J0147 As Decimal = dr("tb1_J0147")
                    Dim w1_J0161 As Decimal = dr("tb1_J0161")                         '保険者からの支給　総日数
                    Dim w1_J0162 As Decimal = dr("tb1_J0162")                         '保険者からの支給　現物額
                    Dim w1_J0165 As Decimal = dr("tb1_J0165")                         '保険者からの支給　特定疾病日数
                    Dim w1_J0166 As Decimal = dr("tb1_J0166")                         '保険者からの支給　現金額（食事療養費相当額）
                    Dim w1_J0171 As Decimal = dr("tb1_J0171")
                    Dim w1_J0172 As Decimal = dr("tb1_J0172")
                    Dim w1_J0175 As Decimal = dr("tb1_J0175")
                    Dim w1_J0176 As Decimal = dr("tb1_J0176")
                    Dim w1_J0177 As Decimal = dr("tb1_J0177")
                    ' The year is the row's Date value turned into text by concatenation, paired
                    ' with 区分コード 09. The rate drives J0001, the extra part of w2_J0132 and the
                    ' factor in w2_J0162, so a different rate changes all three.
                    Dim w1_J0192 As Decimal = Refer2("基礎率", "率", "年度 = '" & w1_TNEN & "' And 区分コード = 09", "")       '基礎率
                    '----------------------------------------------------------------
                    '   計算
                    '----------------------------------------------------------------
                    Dim w2_J0011 As Decimal = w1_J0011 - w1_J0015
                    ' Every group in this section follows one pattern: the first column minus the
                    ' fourth gives the net count, and the second column, plus the sixth where one
                    ' is read, gives the amount.
                    Dim w2_J0012 As Decimal = w1_J0012 + w1_J0017
                    Dim w2_J0031 As Decimal = w1_J0031 - w1_J0035
                    ' Takes 8/10 of the net count, renders it with no decimal places and group
                    ' separators, parses it back, then adds J0037. Example: a net count of 1000
                    ' gives 800, and with J0037 = 50 the result is 850.
                    Dim w2_J0032 As Decimal = CDec(CDbl(String.Format("{0:###,###,###,##0}", cm.Round(w2_J0031 * 8 / 10, 0, 1))) + CDbl(w1_J0037))
                    Dim w2_J0051 As Decimal = w1_J0051 - w1_J0055
                    ' Same 8/10 treatment as w2_J0032, applied to the third group's net count and
                    ' topped up with J0057.
                    Dim w2_J0052 As Decimal = CDec(CDbl(String.Format("{0:###,###,###,##0}", cm.Round(w2_J0051 * 8 / 10, 0, 1))) + CDbl(w1_J0057))
                    Dim w4_J0061 As Decimal = w2_J0011 + w1_J1508 + w2_J0031 + w1_J2508 + w2_J0051
                    Dim w4_J0062 As Decimal = w2_J0012 + w1_J1509 + w2_J0032 + w1_J2509 + w2_J0052
                    ' The next three groups use only a net count and their second column as is; no
                    ' sixth column is added to them.
                    Dim w2_J0071 As Decimal = w1_J0071 - w1_J0075
                    Dim w2_J0072 As Decimal = w1_J0072
                    Dim w2_J0091 As Decimal = w1_J0091 - w1_J0095
                    Dim w2_J0092 As Decimal = w1_J0092
                    Dim w2_J0111 As Decimal = w1_J0111 - w1_J0115
                    Dim w2_J0112 As Decimal = w1_J0112
                    ' The second block sum has the same shape as the first: three net counts or
                    ' amounts plus the J35xx and J45xx totals fetched earlier.
                    Dim w4_J0121 As Decimal = w2_J0071 + w1_J3508 + w2_J0091 + w1_J4508 + w2_J0111
                    Dim w4_J0122 As Decimal = w2_J0072 + w1_J3509 + w2_J0092 + w1_J4509 + w2_J0112
                    Dim w2_J0131 As Decimal = w1_J0131 - w1_J0135
                    ' Both parts of the amount are taken separately from the same net count, one
                    ' at 8/10 and one at the base rate, and each is formatted to a whole number
                    ' before they are added. Example: with a net count of 500 and a rate of 0.1,
                    ' the products are 400 and 50, and w2_J0132 is the sum of their formatted
                    ' forms.
                    Dim w3_J0132 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(w2_J0131 * 8 / 10, 0, 1)))
                    Dim w3_J0133 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(w2_J0131 * w1_J0192, 0, 1)))
                    Dim w2_J0132 As Decimal = w3_J0132 + w3_J0133
                    Dim w2_J0141 As Decimal = w1_J0141 - w1_J0145
                    ' This group's amount adds J0147 to J0142, mirroring what w2_J0012 does for
                    ' the first group.
                    Dim w2_J0142 As Decimal = w1_J0142 + w1_J0147
                    ' The third block sum covers only two groups, J0131 and J0141.
                    Dim w4_J0151 As Decimal = w2_J0131 + w2_J0141
                    Dim w4_J0152 As Decimal = w2_J0132 + w2_J0142
                    Dim w2_J0161 As Decimal = w1_J0161 - w1_J0165
                    Dim w2_J0162 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(CDec(w2_J0161 * (0.8 + w1_J0192)), 0, 1)))
                    Dim w2_J0171 As Decimal = w1_J0171 - w1_J0175
                    Dim w2_J0172 As Decimal = w1_J0172 + w1_J0177
                    ' The fourth block sum covers the two groups J0161 and J0171.
                    Dim w4_J0181 As Decimal = w2_J0161 + w2_J0171
                    Dim w4_J0182 As Decimal = w2_J0162 + w2_J0172
                    ' The grand totals add the four block sums; the count total is the denominator
                    ' of J0193 and the amount total is its numerator.
                    Dim w4_J0191 As Decimal = w4_J0061 + w4_J0121 + w4_J0151 + w4_J0181
                    Dim w4_J0192 As Decimal = w4_J0062 + w4_J0122 + w4_J0152 + w4_J0182
                    '---------------------------------------------------------

                    '   更新処理
                    SQLcmd = "UPDATE JISY0933 SET "
                    ' The whole UPDATE for the current row is rebuilt into the same variable that
                    ' held the SELECT; that SELECT has already run, so overwriting it affects
                    ' nothing.
                    SQLcmd &= " J0001 =  " & w1_J0192                                   '基礎率

                    ' In Visual Basic, & binds more loosely than + and -, so the arithmetic on the
                    ' right is done first and only its result is appended as text. The same holds
                    ' for every computed assignment below.
                    SQLcmd &= ",J0013 =  " & w1_J0011 - w1_J0012 - w1_J0015 - w1_J0016
                    SQLcmd &= ",J0018 =  " & w1_J0011 - w1_J0015
                    SQLcmd &= ",J0019 =  " & w1_J0012 + w1_J0017
                    ' The first block's other outputs, J0021 to J0027, come straight from
                    ' JISY08F32D columns J1501 to J1506. Each is a separate Refer2 call with the
                    ' same row filter.
                    SQLcmd &= ",J0021 =  " & Refer2("JISY08F32D", "J1501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0022 =  " & Refer2("JISY08F32D", "J1502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0023 =  " & Refer2("JISY08F32D", "J1503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0025 =  " & Refer2("JISY08F32D", "J1504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0026 =  " & Refer2("JISY08F32D", "J1505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0027 =  " & Refer2("JISY08F32D", "J1506", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    ' These reuse the values already fetched for the first block sum, so
                    ' J0028/J0029 always agree with what went into J0061/J0062.
                    SQLcmd &= ",J0028 =  " & w1_J1508
                    SQLcmd &= ",J0029 =  " & w1_J1509
                    SQLcmd &= ",J0033 =  " & w1_J0031 - w1_J0032 - w1_J0035 - w1_J0036
                    SQLcmd &= ",J0038 =  " & w1_J0031 - w1_J0035
                    ' J0039 receives the 8/10 figure plus J0037 derived above, rather than a plain
                    ' sum of stored columns.
                    SQLcmd &= ",J0039 =  " & w2_J0032
                    ' J0041 to J0047 map to JISY08F32D J2501 to J2506 in the same order as the
                    ' first group's lookups.
                    SQLcmd &= ",J0041 =  " & Refer2("JISY08F32D", "J2501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0042 =  " & Refer2("JISY08F32D", "J2502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0043 =  " & Refer2("JISY08F32D", "J2503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0045 =  " & Refer2("JISY08F32D", "J2504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0046 =  " & Refer2("JISY08F32D", "J2505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0047 =  " & Refer2("JISY08F32D", "J2506", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0048 =  " & w1_J2508
                    SQLcmd &= ",J0049 =  " & w1_J2509
                    SQLcmd &= ",J0053 =  " & w1_J0051 - w1_J0052 - w1_J0055 - w1_J0056
                    SQLcmd &= ",J0058 =  " & w1_J0051 - w1_J0055
                    ' J0059 stores w2_J0052, the 8/10 figure for this group plus J0057.
                    SQLcmd &= ",J0059 =  " & w2_J0052
                    ' This is the same expression as w4_J0061, written out again, so J0061 equals
                    ' the first block sum used in J0191. J0062 equals w4_J0062 in the same way.
                    SQLcmd &= ",J0061 =  " & w2_J0011 + w1_J1508 + w2_J0031 + w1_J2508 + w2_J0051
                    SQLcmd &= ",J0062 =  " & w2_J0012 + w1_J1509 + w2_J0032 + w1_J2509 + w2_J0052


                    ' In this group the stored amount J0079 is just J0072; unlike the first
                    ' groups, nothing is added to it.
                    SQLcmd &= ",J0073 =  " & w1_J0071 - w1_J0072 - w1_J0075 - w1_J0076
                    SQLcmd &= ",J0078 =  " & w1_J0071 - w1_J0075
                    SQLcmd &= ",J0079 =  " & w1_J0072
                    ' J0081 to J0086 take JISY08F32D columns J3501 to J3505; the J3508/J3509 pair
                    ' already fetched goes to J0088/J0089.
                    SQLcmd &= ",J0081 =  " & Refer2("JISY08F32D", "J3501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0082 =  " & Refer2("JISY08F32D", "J3502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0083 =  " & Refer2("JISY08F32D", "J3503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0085 =  " & Refer2("JISY08F32D", "J3504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0086 =  " & Refer2("JISY08F32D", "J3505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0088 =  " & w1_J3508
                    SQLcmd &= ",J0089 =  " & w1_J3509


                    SQLcmd &= ",J0093 =  " & w1_J0091 - w1_J0092 - w1_J0095 - w1_J0096
                    SQLcmd &= ",J0098 =  " & w1_J0091 - w1_J0095
                    SQLcmd &= ",J0099 =  " & w1_J0092
                    ' J0101 to J0106 take JISY08F32D columns J4501 to J4505; the J4508/J4509 pair
                    ' already fetched goes to J0108/J0109.
                    SQLcmd &= ",J0101 =  " & Refer2("JISY08F32D", "J4501", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0102 =  " & Refer2("JISY08F32D", "J4502", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0103 =  " & Refer2("JISY08F32D", "J4503", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0105 =  " & Refer2("JISY08F32D", "J4504", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0106 =  " & Refer2("JISY08F32D", "J4505", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    SQLcmd &= ",J0108 =  " & w1_J4508
                    SQLcmd &= ",J0109 =  " & w1_J4509


                    SQLcmd &= ",J0113 =  " & w1_J0111 - w1_J0112 - w1_J0115 - w1_J0116
                    SQLcmd &= ",J0118 =  " & w1_J0111 - w1_J0115
                    SQLcmd &= ",J0119 =  " & w1_J0112
                    ' This repeats the w4_J0121 and w4_J0122 expressions, so the stored second
                    ' block sums match the figures used for the grand totals.
                    SQLcmd &= ",J0121 =  " & w2_J0071 + w1_J3508 + w2_J0091 + w1_J4508 + w2_J0111
                    SQLcmd &= ",J0122 =  " & w2_J0072 + w1_J3509 + w2_J0092 + w1_J4509 + w2_J0112


                    SQLcmd &= ",J0133 =  " & w1_J0131 - w1_J0132 - w1_J0135 - w1_J0136
                    SQLcmd &= ",J0138 =  " & w1_J0131 - w1_J0135
                    SQLcmd &= ",J0139 =  " & w2_J0132
                    SQLcmd &= ",J0143 =  " & w1_J0141 - w1_J0142 - w1_J0145 - w1_J0146
                    SQLcmd &= ",J0148 =  " & w1_J0141 - w1_J0145
                    ' J0149 is J0142 plus J0147, the same value as w2_J0142.
                    SQLcmd &= ",J0149 =  " & w1_J0142 + w1_J0147
                    SQLcmd &= ",J0151 =  " & w2_J0131 + w2_J0141
                    SQLcmd &= ",J0152 =  " & w2_J0132 + w2_J0142


                    SQLcmd &= ",J0163 =  " & w1_J0161 - w1_J0162 - w1_J0165 - w1_J0166
                    SQLcmd &= ",J0168 =  " & w1_J0161 - w1_J0165
                    SQLcmd &= ",J0169 =  " & w2_J0162
                    SQLcmd &= ",J0173 =  " & w1_J0171 - w1_J0172 - w1_J0175 - w1_J0176
                    SQLcmd &= ",J0178 =  " & w1_J0171 - w1_J0175
                    SQLcmd &= ",J0179 =  " & w1_J0172 + w1_J0177
                    SQLcmd &= ",J0181 =  " & w2_J0161 + w2_J0171
                    SQLcmd &= ",J0182 =  " & w2_J0162 + w2_J0172

                    ' These write the same grand totals held in w4_J0191 and w4_J0192, so J0193 is
                    ' always computed from the stored J0191 and J0192 values.
                    SQLcmd &= ",J0191 =  " & w4_J0061 + w4_J0121 + w4_J0151 + w4_J0181
                    SQLcmd &= ",J0192 =  " & w4_J0062 + w4_J0122 + w4_J0152 + w4_J0182
                    ' When the count total is zero, 0 is written, so the division never runs.
                    ' Otherwise the ratio goes through cm.Round with 8 places and is formatted
                    ' with exactly eight decimals. Example: 1500 over 2000 is written as
                    ' 0.75000000.
                    SQLcmd += ",J0193 =  " & If(w4_J0191 = 0, 0, String.Format("{0:###########0.00000000}", cm.Round(w4_J0192 / w4_J0191, 8, 0)))
                    ' PKSEQ comes from the row the reader is on, so exactly that row receives the
                    ' values computed from it.
                    SQLcmd += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' Each row's UPDATE runs before the next row is read, and nothing in this
                    ' method undoes earlier rows if a later one fails.
                    db.ExecuteSql(SQLcmd)

                End While
            End If

            ' Reached only when the loop has finished without an exception, including when no rows
            ' matched.
            J07034更 = True

        Catch ex As Exception
            ' Any failure is rethrown with the method name added to the message and the original
            ' as the inner exception. So a normal return always carries True, and callers see
            ' failures as exceptions.
            Throw New Exception("J07034更 " & ex.Message, ex)
        Finally
            ' Runs on both the success and the failure path; the check covers the case where the
            ' query threw before a reader existed.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

End Class
