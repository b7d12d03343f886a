' Recomputes the derived figures of table JISY08B for one NENDO and TCD and writes them back row
' by row. A SELECT picks the rows in one of two ways. It takes either the single HCD given by
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every HCD flagged SEL = 1 in 保険者マスタ, always restricted to HCD 300 through 887.
' For each row, counts read from the row, values looked up through Refer2 in JISY08F212 and a rate
' from 基礎率 are combined into differences, weighted figures, subtotals, totals and a ratio. An
' UPDATE keyed on PKSEQ then stores them before the next row is read. The globals gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the call, and any failure is rethrown with
' the method name in front of the message.
Option Explicit On

Imports System.Data.Odbc
Imports TALBETRA.ClsBusinessFuncs
Imports TALBETRA.ClsSQLcmn

Partial Public Class ClsKousin

    '==================================================
    '  予防月報
    '==================================================

    ''' <summary>
    ''' ＪＩＳＹ０８Ｂ（予防月報）データ更新
    ''' </summary>
    ''' <param name="gikbn1">0:対象保険者のみ,1:選択された保険者</param>
    ''' <returns>正常終了時True</returns>
    Function J08032更(gikbn1 As Integer) As Boolean

        ' Declared outside the Try so that Finally can dispose it; it stays Nothing if the SELECT
        ' fails before a reader is assigned.
        Dim JIS08hn_data As OdbcDataReader = Nothing

        ' Set to True only after every selected row has been updated. Because the Catch rethrows,
        ' a caller sees either True or an exception, never False.
        Dim rtn As Boolean = False

        ' Every column is aliased with a tb1_ prefix, and the loop reads the row only through
        ' those aliases, so renaming an alias here needs the matching change in the reader lookups
        ' below.
        Dim strSQL As String = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J0001 as tb1_J0001"     '率ただし、範囲が決められているため、フォーマットに合わせて更新を行うこと
        strSQL &= ",tb1.J0011 as tb1_J0011"     '１.相談指導
        strSQL &= ",tb1.J0012 as tb1_J0012"
        strSQL &= ",tb1.J0013 as tb1_J0013"
        strSQL &= ",tb1.J0015 as tb1_J0015"
        strSQL &= ",tb1.J0016 as tb1_J0016"
        strSQL &= ",tb1.J0017 as tb1_J0017"
        strSQL &= ",tb1.J0018 as tb1_J0018"
        strSQL &= ",tb1.J0019 as tb1_J0019"
        strSQL &= ",tb1.J0021 as tb1_J0021"
        strSQL &= ",tb1.J0022 as tb1_J0022"
        strSQL &= ",tb1.J0023 as tb1_J0023"
        strSQL &= ",tb1.J0025 as tb1_J0025"
        strSQL &= ",tb1.J0026 as tb1_J0026"
        strSQL &= ",tb1.J0027 as tb1_J0027"
        strSQL &= ",tb1.J0028 as tb1_J0028"
        strSQL &= ",tb1.J0029 as tb1_J0029"
        strSQL &= ",tb1.J0031 as tb1_J0031"      '２.動機付け支援
        strSQL &= ",tb1.J0032 as tb1_J0032"
        strSQL &= ",tb1.J0033 as tb1_J0033"
        strSQL &= ",tb1.J0035 as tb1_J0035"
        strSQL &= ",tb1.J0036 as tb1_J0036"
        strSQL &= ",tb1.J0037 as tb1_J0037"
        strSQL &= ",tb1.J0038 as tb1_J0038"
        strSQL &= ",tb1.J0039 as tb1_J0039"
        strSQL &= ",tb1.J0041 as tb1_J0041"
        strSQL &= ",tb1.J0042 as tb1_J0042"
        strSQL &= ",tb1.J0043 as tb1_J0043"
        strSQL &= ",tb1.J0045 as tb1_J0045"
        strSQL &= ",tb1.J0046 as tb1_J0046"
        strSQL &= ",tb1.J0047 as tb1_J0047"
        strSQL &= ",tb1.J0048 as tb1_J0048"
        strSQL &= ",tb1.J0049 as tb1_J0049"
        strSQL &= ",tb1.J0051 as tb1_J0051"     '３-1.積極的支援@1～9人
        strSQL &= ",tb1.J0052 as tb1_J0052"
        strSQL &= ",tb1.J0053 as tb1_J0053"
        strSQL &= ",tb1.J0055 as tb1_J0055"
        strSQL &= ",tb1.J0056 as tb1_J0056"
        strSQL &= ",tb1.J0057 as tb1_J0057"
        strSQL &= ",tb1.J0058 as tb1_J0058"
        strSQL &= ",tb1.J0059 as tb1_J0059"
        strSQL &= ",tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0062 as tb1_J0062"
        strSQL &= ",tb1.J0071 as tb1_J0071"      '３-2.積極的支援A10～19人
        strSQL &= ",tb1.J0072 as tb1_J0072"
        strSQL &= ",tb1.J0073 as tb1_J0073"
        strSQL &= ",tb1.J0075 as tb1_J0075"
        strSQL &= ",tb1.J0076 as tb1_J0076"
        strSQL &= ",tb1.J0078 as tb1_J0078"
        strSQL &= ",tb1.J0079 as tb1_J0079"
        strSQL &= ",tb1.J0081 as tb1_J0081"
        strSQL &= ",tb1.J0082 as tb1_J0082"
        strSQL &= ",tb1.J0083 as tb1_J0083"
        strSQL &= ",tb1.J0085 as tb1_J0085"
        strSQL &= ",tb1.J0086 as tb1_J0086"
        strSQL &= ",tb1.J0088 as tb1_J0088"
        strSQL &= ",tb1.J0089 as tb1_J0089"
        strSQL &= ",tb1.J0091 as tb1_J0091"      '３-3.積極的支援B20人以上
        strSQL &= ",tb1.J0092 as tb1_J0092"
        strSQL &= ",tb1.J0093 as tb1_J0093"
        strSQL &= ",tb1.J0095 as tb1_J0095"
        strSQL &= ",tb1.J0096 as tb1_J0096"
        strSQL &= ",tb1.J0098 as tb1_J0098"
        strSQL &= ",tb1.J0099 as tb1_J0099"
        strSQL &= ",tb1.J0101 as tb1_J0101"
        strSQL &= ",tb1.J0102 as tb1_J0102"
        strSQL &= ",tb1.J0103 as tb1_J0103"
        strSQL &= ",tb1.J0105 as tb1_J0105"
        strSQL &= ",tb1.J0106 as tb1_J0106"
        strSQL &= ",tb1.J0108 as tb1_J0108"
        strSQL &= ",tb1.J0109 as tb1_J0109"
        strSQL &= ",tb1.J0111 as tb1_J0111"      '４.未受診対策支援
        strSQL &= ",tb1.J0112 as tb1_J0112"
        strSQL &= ",tb1.J0113 as tb1_J0113"
        strSQL &= ",tb1.J0115 as tb1_J0115"
        strSQL &= ",tb1.J0116 as tb1_J0116"
        strSQL &= ",tb1.J0118 as tb1_J0118"
        strSQL &= ",tb1.J0119 as tb1_J0119"
        strSQL &= ",tb1.J0121 as tb1_J0121"
        strSQL &= ",tb1.J0122 as tb1_J0122"
        strSQL &= ",tb1.J0131 as tb1_J0131"      '５.重症化予防
        strSQL &= ",tb1.J0132 as tb1_J0132"
        strSQL &= ",tb1.J0133 as tb1_J0133"
        strSQL &= ",tb1.J0135 as tb1_J0135"
        strSQL &= ",tb1.J0136 as tb1_J0136"
        strSQL &= ",tb1.J0137 as tb1_J0137"
        strSQL &= ",tb1.J0138 as tb1_J0138"
        strSQL &= ",tb1.J0139 as tb1_J0139"
        strSQL &= ",tb1.J0141 as tb1_J0141"
        strSQL &= ",tb1.J0142 as tb1_J0142"
        strSQL &= ",tb1.J0143 as tb1_J0143"
        strSQL &= ",tb1.J0145 as tb1_J0145"
        strSQL &= ",tb1.J0146 as tb1_J0146"
        strSQL &= ",tb1.J0147 as tb1_J0147"
        strSQL &= ",tb1.J0148 as tb1_J0148"
        strSQL &= ",tb1.J0149 as tb1_J0149"
        strSQL &= ",tb1.J0151 as tb1_J0151"
        strSQL &= ",tb1.J0152 as tb1_J0152"
        strSQL &= ",tb1.J0161 as tb1_J0161"      '支援合計　全部
        strSQL &= ",tb1.J0162 as tb1_J0162"
        strSQL &= ",tb1.J0163 as tb1_J0163"
        strSQL &= ",tb1.J0165 as tb1_J0165"
        strSQL &= ",tb1.J0166 as tb1_J0166"
        strSQL &= ",tb1.J0167 as tb1_J0167"
        strSQL &= ",tb1.J0168 as tb1_J0168"
        strSQL &= ",tb1.J0169 as tb1_J0169"
        strSQL &= ",tb1.J0171 as tb1_J0171"
        strSQL &= ",tb1.J0172 as tb1_J0172"
        strSQL &= ",tb1.J0173 as tb1_J0173"
        strSQL &= ",tb1.J0175 as tb1_J0175"
        strSQL &= ",tb1.J0176 as tb1_J0176"
        strSQL &= ",tb1.J0177 as tb1_J0177"
        strSQL &= ",tb1.J0178 as tb1_J0178"
        strSQL &= ",tb1.J0179 as tb1_J0179"
        strSQL &= ",tb1.J0181 as tb1_J0181"
        strSQL &= ",tb1.J0182 as tb1_J0182"
        strSQL &= ",tb1.J0191 as tb1_J0191"      'その他　全部
        strSQL &= ",tb1.J0192 as tb1_J0192"
        strSQL &= ",tb1.J0193 as tb1_J0193"
        ' Source and target are the same table; rows read through this SELECT are updated one at a
        ' time below by their PKSEQ.
        strSQL &= " from JISY08B as tb1"
        ' The year is quoted as text, while TCD, HCD and gikbn1 are inserted as bare numbers. With
        ' gikbn1 = 0 only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With gikbn1 = 1 every
        ' HCD whose 保険者マスタ row has SEL = 1 qualifies. Any other gikbn1 value satisfies neither
        ' branch, so nothing is selected and the method still returns True. Both modes are limited
        ' to HCD 300 through 887 inclusive.
        strSQL &= "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 300 and 887 "


        Try
            ' The OdbcDataReader returned here is read forward once, row by row, in the loop
            ' below.
            JIS08hn_data = db.ExecuteSql2(strSQL)

            ' With no matching rows the loop is skipped, and the method still reports success.
            If JIS08hn_data.HasRows = True Then

                ' Each iteration reads one JISY08B row, derives its values and issues that row's
                ' UPDATE before the reader advances.
                Do Until JIS08hn_data.Read = False

                    ' NENDO is held as a Date for the 基礎率 lookup, whereas the JISY08F212 filters
                    ' concatenate the raw reader value instead.
                    Dim w_NENDO As Date = JIS08hn_data("tb1_NENDO")

                    ' Each reader value is implicitly converted to Decimal; a NULL column cannot
                    ' convert, so it ends the whole run through the Catch.
                    Dim w_J0011 As Decimal = JIS08hn_data("tb1_J0011")  '１.相談指導保険者保健師栄養士実施
                    Dim w_J0012 As Decimal = JIS08hn_data("tb1_J0012")  '１.相談指導委託機関実施
                    Dim w_J0015 As Decimal = JIS08hn_data("tb1_J0015")  '１.相談指導終了優先実施
                    Dim w_J0016 As Decimal = JIS08hn_data("tb1_J0016")  '１.相談指導終了委託実施
                    Dim w_J0017 As Decimal = JIS08hn_data("tb1_J0017")  '１.相談指導終了その他実施
                    ' The 検収 pairs J1508/J1509, J2508/J2509, J3508/J3509 and J4508/J4509 come from
                    ' JISY08F212, not from this row, using the current row's NENDO, TCD and HCD.
                    ' They are written back to this row and also feed the subtotals J0061/J0062
                    ' and J0121/J0122.
                    Dim w_J0028 As Decimal = Refer2("JISY08F212", "J1508", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")      '１.相談指導検収　健診＋結果　実施
                    Dim w_J0029 As Decimal = Refer2("JISY08F212", "J1509", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")      '１.相談指導検収　相談指導　実施
                    Dim w_J0031 As Decimal = JIS08hn_data("tb1_J0031")  '２.動機付け支援保険者保健師栄養士実施
                    Dim w_J0032 As Decimal = JIS08hn_data("tb1_J0032")  '２.動機付け支援委託機関実施
                    Dim w_J0035 As Decimal = JIS08hn_data("tb1_J0035")  '２.動機付け支援終了優先実施
                    Dim w_J0036 As Decimal = JIS08hn_data("tb1_J0036")  '２.動機付け支援終了委託実施
                    Dim w_J0037 As Decimal = JIS08hn_data("tb1_J0037")  '２.動機付け支援終了その他実施
                    Dim w_J0048 As Decimal = Refer2("JISY08F212", "J2508", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")      '２.動機付け支援検収　健診　　　　　　実施
                    Dim w_J0049 As Decimal = Refer2("JISY08F212", "J2509", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")      '２.動機付け支援検収　動機付け支援　　実施
                    Dim w_J0051 As Decimal = JIS08hn_data("tb1_J0051")  '３-1.積極的支援@1～9人保険者保健師栄養士実施
                    Dim w_J0052 As Decimal = JIS08hn_data("tb1_J0052")  '３-1.積極的支援@1～9人委託機関実施
                    Dim w_J0055 As Decimal = JIS08hn_data("tb1_J0055")  '３-1.積極的支援@1～9人終了優先実施
                    Dim w_J0056 As Decimal = JIS08hn_data("tb1_J0056")  '３-1.積極的支援@1～9人終了委託実施
                    Dim w_J0057 As Decimal = JIS08hn_data("tb1_J0057")  '３-1.積極的支援@1～9人終了その他実施
                    Dim w_J0071 As Decimal = JIS08hn_data("tb1_J0071")  '３-2.積極的支援A10～19人保険者保健師栄養士実施
                    Dim w_J0072 As Decimal = JIS08hn_data("tb1_J0072")  '３-2.積極的支援A10～19人委託機関実施
                    Dim w_J0075 As Decimal = JIS08hn_data("tb1_J0075")  '３-2.積極的支援A10～19人終了優先実施
                    Dim w_J0076 As Decimal = JIS08hn_data("tb1_J0076")  '３-2.積極的支援A10～19人終了委託実施
                    Dim w_J0078 As Decimal = Refer2("JISY08F212", "J3508", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")      '３-2.積極的支援A10～19人検収　健診　　　　　　実施
                    Dim w_J0079 As Decimal = Refer2("JISY08F212", "J3509", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")      '３-2.積極的支援A10～19人検収　動機付け支援　　実施
                    Dim w_J0091 As Decimal = JIS08hn_data("tb1_J0091")  '３-3.積極的支援B20人以上保険者保健師栄養士実施
                    Dim w_J0092 As Decimal = JIS08hn_data("tb1_J0092")  '３-3.積極的支援B20人以上委託機関実施
                    Dim w_J0095 As Decimal = JIS08hn_data("tb1_J0095")  '３-3.積極的支援B20人以上終了優先実施
                    Dim w_J0096 As Decimal = JIS08hn_data("tb1_J0096")  '３-3.積極的支援B20人以上終了委託実施
                    Dim w_J0098 As Decimal = Refer2("JISY08F212", "J4508", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")       '３-3.積極的支援B20人以上検収　健診　　　　　　実施
                    Dim w_J0099 As Decimal = Refer2("JISY08F212", "J4509", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")       '３-3.積極的支援B20人以上検収　動機付け支援　　実施
                    Dim w_J0111 As Decimal = JIS08hn_data("tb1_J0111")  '４.未受診対策支援保険者保健師栄養士実施
                    Dim w_J0112 As Decimal = JIS08hn_data("tb1_J0112")  '４.未受診対策支援委託機関実施
                    Dim w_J0115 As Decimal = JIS08hn_data("tb1_J0115")  '４.未受診対策支援終了優先実施
                    Dim w_J0116 As Decimal = JIS08hn_data("tb1_J0116")  '４.未受診対策支援終了委託実施
                    Dim w_J0131 As Decimal = JIS08hn_data("tb1_J0131")  '５.重症化予防保険者保健師栄養士実施
                    Dim w_J0132 As Decimal = JIS08hn_data("tb1_J0132")  '５.重症化予防委託機関実施
                    Dim w_J0135 As Decimal = JIS08hn_data("tb1_J0135")  '５.重症化予防終了優先実施
                    Dim w_J0136 As Decimal = JIS08hn_data("tb1_J0136")  '５.重症化予防終了委託実施
                    Dim w_J0141 As Decimal = JIS08hn_data("tb1_J0141")  '６.ジェネリック医薬品*+9療養費の方優先実施
                    Dim w_J0142 As Decimal = JIS08hn_data("tb1_J0142")  '６.ジェネリック医薬品*+9療養費の方委託実施
                    Dim w_J0145 As Decimal = JIS08hn_data("tb1_J0145")  '６.ジェネリック医薬品*+9差額通知優先実施
                    Dim w_J0146 As Decimal = JIS08hn_data("tb1_J0146")  '６.ジェネリック医薬品*+9差額通知委託実施
                    Dim w_J0147 As Decimal = JIS08hn_data("tb1_J0147")  '６.ジェネリック医薬品*+9その他優先実施
                    Dim w_J0161 As Decimal = JIS08hn_data("tb1_J0161")  '支援合計　全部保険者保健師栄養士実施
                    Dim w_J0162 As Decimal = JIS08hn_data("tb1_J0162")  '支援合計　全部委託機関実施
                    Dim w_J0165 As Decimal = JIS08hn_data("tb1_J0165")  '支援合計　全部終了優先実施
                    Dim w_J0166 As Decimal = JIS08hn_data("tb1_J0166")  '支援合計　全部終了委託実施
                    Dim w_J0171 As Decimal = JIS08hn_data("tb1_J0171")  'その他　全部保険者保健師栄養士実施
                    Dim w_J0172 As Decimal = JIS08hn_data("tb1_J0172")  'その他　全部委託機関実施
                    Dim w_J0175 As Decimal = JIS08hn_data("tb1_J0175")  'その他　全部終了優先実施
                    Dim w_J0176 As Decimal = JIS08hn_data("tb1_J0176")  'その他　全部終了委託実施
                    Dim w_J0177 As Decimal = JIS08hn_data("tb1_J0177")  'その他　全部終了その他実施

                    ' The rate for the row's year is taken from 基礎率 where 区分コード is 13 and is
                    ' passed to cm.Round with 8 and 0. It is stored as J0001 and used in w_J0134
                    ' and w_J0164. It is fetched once per row, so rows of the same year repeat the
                    ' same lookup.
                    Dim w_J0001 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & w_NENDO & "'" & " And " & "区分コード" & " = 13", ""), 8, 0)     '基礎率
                    ' Each 動機発生 value is the implemented count minus the 終了優先 count; for example,
                    ' J0011 = 50 and J0015 = 20 give 30. This local is written to column J0018,
                    ' while column J0013 receives a four-term difference in the UPDATE.
                    Dim w_J0013 As Decimal = w_J0011 - w_J0015  '１.相談指導動機発生
                    Dim w_J0014 As Decimal = w_J0012 + w_J0017  '１.相談指導動機その他
                    Dim w_J0033 As Decimal = w_J0031 - w_J0035  '２.動機付け支援動機発生
                    ' The difference is scaled by 8/10, passed to cm.Round with 0 and 1, and then
                    ' J0037 is added; for example, w_J0033 = 30 gives 24 before cm.Round. Sections
                    ' 2, 3-1 and 5 use this 8/10 factor, while the other sections use a plain sum
                    ' or a copy.
                    Dim w_J0034 As Decimal = cm.Round(w_J0033 * 8 / 10, 0, 1) + w_J0037   '２.動機付け支援動機その他
                    Dim w_J0053 As Decimal = w_J0051 - w_J0055  '３-1.積極的支援@1～9人動機発生
                    Dim w_J0054 As Decimal = cm.Round(w_J0053 * 8 / 10, 0, 1) + w_J0057   '３-1.積極的支援@1～9人動機その他
                    ' This subtotal mixes locally derived differences with the JISY08F212 検収
                    ' lookups. J0062 pairs each term with its その他 counterpart in the same order.
                    Dim w_J0061 As Decimal = w_J0013 + w_J0028 + w_J0033 + w_J0048 + w_J0053     '１～３-1.小計
                    Dim w_J0062 As Decimal = w_J0014 + w_J0029 + w_J0034 + w_J0049 + w_J0054     '１～３-1.小計
                    Dim w_J0073 As Decimal = w_J0071 - w_J0075  '３-2.積極的支援A10～19人動機発生
                    ' For sections 3-2, 3-3 and 4 the その他 figure is just the 委託機関 count, with no
                    ' added term and no weighting.
                    Dim w_J0074 As Decimal = w_J0072   '３-2.積極的支援A10～19人動機その他
                    Dim w_J0093 As Decimal = w_J0091 - w_J0095  '３-3.積極的支援B20人以上動機発生
                    Dim w_J0094 As Decimal = w_J0092   '３-3.積極的支援B20人以上動機その他
                    Dim w_J0113 As Decimal = w_J0111 - w_J0115  '４.未受診対策支援動機発生
                    Dim w_J0114 As Decimal = w_J0112  '４.未受診対策支援動機その他
                    ' For example, w_J0073 = 5, w_J0078 = 2, w_J0093 = 4, w_J0098 = 1 and w_J0113
                    ' = 3 give 15.
                    Dim w_J0121 As Decimal = w_J0073 + w_J0078 + w_J0093 + w_J0098 + w_J0113     '３-2～４.小計
                    Dim w_J0122 As Decimal = w_J0074 + w_J0079 + w_J0094 + w_J0099 + w_J0114     '３-2～４.小計
                    Dim w_J0133 As Decimal = w_J0131 - w_J0135  '５.重症化予防動機発生
                    ' The two parts go through cm.Round separately: eight tenths of the
                    ' difference, plus the difference times the rate. For example, w_J0133 = 10
                    ' and w_J0001 = 0.1 give 8 and 1 before rounding. Compare w_J0164, which
                    ' passes the combined product to cm.Round once.
                    Dim w_J0134 As Decimal = cm.Round(w_J0133 * 8 / 10, 0, 1) + cm.Round(w_J0133 * w_J0001, 0, 1)  '５.重症化予防動機その他
                    Dim w_J0143 As Decimal = w_J0141 - w_J0145  '６.ジェネリック医薬品*+9療養費の方動機発生
                    Dim w_J0144 As Decimal = w_J0142 + w_J0147  '６.ジェネリック医薬品*+9療養費の方動機その他
                    Dim w_J0151 As Decimal = w_J0133 + w_J0143  '５～６.小計
                    Dim w_J0152 As Decimal = w_J0134 + w_J0144  '５～６.小計
                    Dim w_J0163 As Decimal = w_J0161 - w_J0165  '支援合計　全部動機発生
                    ' The factor 0.8 plus the rate is applied before a single cm.Round call; for
                    ' example, w_J0163 = 10 and a rate of 0.1 give 10 × 0.9 = 9 before rounding.
                    Dim w_J0164 As Decimal = cm.Round(w_J0163 * (0.8 + w_J0001), 0, 1)  '支援合計　全部動機その他
                    Dim w_J0173 As Decimal = w_J0171 - w_J0175  'その他　全部動機発生
                    Dim w_J0174 As Decimal = w_J0172 + w_J0177 'その他　全部動機その他
                    Dim w_J0181 As Decimal = w_J0163 + w_J0173  '支援合計～その他.小計
                    Dim w_J0182 As Decimal = w_J0164 + w_J0174  '支援合計～その他.小計
                    ' The grand total adds the four subtotals (sections 1 to 3-1, 3-2 to 4, 5 to
                    ' 6, and 支援合計 with その他). J0192 is the matching sum of the その他 subtotals, and
                    ' later it is divided by J0191 for the ratio.
                    Dim w_J0191 As Decimal = w_J0061 + w_J0121 + w_J0151 + w_J0181  '合計
                    Dim w_J0192 As Decimal = w_J0062 + w_J0122 + w_J0152 + w_J0182  '合計

                    ' The statement is rebuilt from scratch for each row by reusing strSQL. It
                    ' sets only derived or looked-up columns, so inputs read from the row, such as
                    ' J0011 or J0031, are not rewritten.
                    strSQL = "UPDATE JISY08B SET "
                    strSQL &= " J0001 =  " & w_J0001                '予防率（修正項目）
                    ' In VB, & binds more loosely than the arithmetic operators, so the
                    ' subtraction is evaluated first and only its result is appended. For example,
                    ' 100 − 30 − 20 − 10 appends 40. Each section's first SET item follows this
                    ' pattern.
                    strSQL &= ",J0013 =  " & w_J0011 - w_J0012 - w_J0015 - w_J0016               '１.相談指導保険者保健師栄養士実施
                    strSQL &= ",J0018 =  " & w_J0013    '１.相談指導動機発生
                    strSQL &= ",J0019 =  " & w_J0014   '１.相談指導動機その他
                    ' The continuation and first-visit counts J1501 to J1506 are copied straight
                    ' from JISY08F212 into this row, each through its own Refer2 call filtered by
                    ' the row's NENDO, TCD and HCD.
                    strSQL &= ",J0021 =  " & Refer2("JISY08F212", "J1501", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '１.相談指導継続優先実施
                    strSQL &= ",J0022 =  " & Refer2("JISY08F212", "J1502", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '１.相談指導継続委託実施
                    strSQL &= ",J0023 =  " & Refer2("JISY08F212", "J1503", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '１.相談指導継続その他実施
                    strSQL &= ",J0025 =  " & Refer2("JISY08F212", "J1504", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '１.相談指導初回優先実施
                    strSQL &= ",J0026 =  " & Refer2("JISY08F212", "J1505", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '１.相談指導初回委託実施
                    strSQL &= ",J0027 =  " & Refer2("JISY08F212", "J1506", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '１.相談指導初回その他実施
                    ' The 検収 locals fetched earlier are written to the same-numbered columns, so
                    ' the stored values match the ones already summed into J0061 and J0062.
                    strSQL &= ",J0028 =  " & w_J0028    '１.相談指導検収　健診＋結果　実施
                    strSQL &= ",J0029 =  " & w_J0029  '１.相談指導検収　相談指導　実施

                    ' Section 2 mirrors section 1: a four-term difference, the two 動機 values, six
                    ' JISY08F212 copies (J2501 to J2506) and the two 検収 locals.
                    strSQL &= ",J0033 =  " & w_J0031 - w_J0032 - w_J0035 - w_J0036               '２.動機付け支援保険者保健師栄養士実施
                    strSQL &= ",J0038 =  " & w_J0033                '２.動機付け支援動機発生
                    strSQL &= ",J0039 =  " & w_J0034               '２.動機付け支援動機その他
                    strSQL &= ",J0041 =  " & Refer2("JISY08F212", "J2501", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '２.動機付け支援継続優先実施
                    strSQL &= ",J0042 =  " & Refer2("JISY08F212", "J2502", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '２.動機付け支援継続委託実施
                    strSQL &= ",J0043 =  " & Refer2("JISY08F212", "J2503", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '２.動機付け支援継続その他実施
                    strSQL &= ",J0045 =  " & Refer2("JISY08F212", "J2504", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '２.動機付け支援初回優先実施
                    strSQL &= ",J0046 =  " & Refer2("JISY08F212", "J2505", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '２.動機付け支援初回委託実施
                    strSQL &= ",J0047 =  " & Refer2("JISY08F212", "J2506", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '２.動機付け支援初回その他実施
                    strSQL &= ",J0048 =  " & w_J0048    '２.動機付け支援検収　健診　　　　実施
                    strSQL &= ",J0049 =  " & w_J0049  '２.動機付け支援検収　動機付け支援　　 実施
                    ' Section 3-1 takes no JISY08F212 copies; its figures reach the table only
                    ' through J0053, J0058, J0059 and the subtotals J0061 and J0062.
                    strSQL &= ",J0053 =  " & w_J0051 - w_J0052 - w_J0055 - w_J0056               '３-1.積極的支援@1～9人保険者保健師栄養士実施
                    strSQL &= ",J0058 =  " & w_J0053                '３-1.積極的支援@1～9人動機発生
                    strSQL &= ",J0059 =  " & w_J0054               '３-1.積極的支援@1～9人動機その他
                    strSQL &= ",J0061 =  " & w_J0061   '１～３-1.小計
                    strSQL &= ",J0062 =  " & w_J0062  '１～３-1.小計
                    ' Sections 3-2 and 3-3 copy only five lookups each (xx501 to xx505), and their
                    ' 検収 locals go to J0088/J0089 and J0108/J0109.
                    strSQL &= ",J0073 =  " & w_J0071 - w_J0072 - w_J0075 - w_J0076               '３-2.積極的支援A10～19人保険者保健師栄養士実施
                    strSQL &= ",J0078 =  " & w_J0073                '３-2.積極的支援A10～19人動機発生
                    strSQL &= ",J0079 =  " & w_J0074               '３-2.積極的支援A10～19人動機その他
                    strSQL &= ",J0081 =  " & Refer2("JISY08F212", "J3501", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '３-2.積極的支援A10～19人継続優先実施
                    strSQL &= ",J0082 =  " & Refer2("JISY08F212", "J3502", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '３-2.積極的支援A10～19人継続委託実施
                    strSQL &= ",J0083 =  " & Refer2("JISY08F212", "J3503", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '３-2.積極的支援A10～19人継続その他実施
                    strSQL &= ",J0085 =  " & Refer2("JISY08F212", "J3504", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '３-2.積極的支援A10～19人初回優先実施
                    strSQL &= ",J0086 =  " & Refer2("JISY08F212", "J3505", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '３-2.積極的支援A10～19人初回委託実施
                    strSQL &= ",J0088 =  " & w_J0078   '３-2.積極的支援A10～19人検収　健診　　　　　　実施
                    strSQL &= ",J0089 =  " & w_J0079  '３-2.積極的支援A10～19人検収　動機付け支援　　実施
                    strSQL &= ",J0093 =  " & w_J0091 - w_J0092 - w_J0095 - w_J0096               '３-3.積極的支援B20人以上保険者保健師栄養士実施
                    strSQL &= ",J0098 =  " & w_J0093                '３-3.積極的支援B20人以上動機発生
                    strSQL &= ",J0099 =  " & w_J0094               '３-3.積極的支援B20人以上動機その他
                    strSQL &= ",J0101 =  " & Refer2("JISY08F212", "J4501", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '３-3.積極的支援B20人以上継続優先実施
                    strSQL &= ",J0102 =  " & Refer2("JISY08F212", "J4502", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '３-3.積極的支援B20人以上継続委託実施
                    strSQL &= ",J0103 =  " & Refer2("JISY08F212", "J4503", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '３-3.積極的支援B20人以上継続その他実施
                    strSQL &= ",J0105 =  " & Refer2("JISY08F212", "J4504", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '３-3.積極的支援B20人以上初回優先実施
                    strSQL &= ",J0106 =  " & Refer2("JISY08F212", "J4505", "NENDO = '" & JIS08hn_data("tb1_NENDO") & "'" & " And " & "TCD" & " = " & JIS08hn_data("tb1_TCD") & " And " & "HCD" & " = " & JIS08hn_data("tb1_HCD"), "")    '３-3.積極的支援B20人以上初回委託実施
                    strSQL &= ",J0108 =  " & w_J0098    '３-3.積極的支援B20人以上検収　健診　　　　　　実施
                    strSQL &= ",J0109 =  " & w_J0099  '３-3.積極的支援B20人以上検収　動機付け支援　　実施
                    ' Section 4 takes nothing from JISY08F212; its values in J0118 and J0119 feed
                    ' the 3-2 to 4 subtotal J0121/J0122.
                    strSQL &= ",J0113 =  " & w_J0111 - w_J0112 - w_J0115 - w_J0116               '４.未受診対策支援保険者保健師栄養士実施
                    strSQL &= ",J0118 =  " & w_J0113                '４.未受診対策支援動機発生
                    strSQL &= ",J0119 =  " & w_J0114               '４.未受診対策支援動機その他
                    strSQL &= ",J0121 =  " & w_J0121   '３-2～４.小計
                    strSQL &= ",J0122 =  " & w_J0122  '３-2～４.小計
                    strSQL &= ",J0133 =  " & w_J0131 - w_J0132 - w_J0135 - w_J0136               '５.重症化予防保険者保健師栄養士実施
                    strSQL &= ",J0138 =  " & w_J0133                '５.重症化予防動機発生
                    strSQL &= ",J0139 =  " & w_J0134               '５.重症化予防動機その他
                    ' Section 6 uses J0141, J0142, J0145 and J0146 for this column, and its 動機
                    ' values go to J0148 and J0149 and into the 5 to 6 subtotal.
                    strSQL &= ",J0143 =  " & w_J0141 - w_J0142 - w_J0145 - w_J0146               '６.ジェネリック医薬品*+9差額通知優先実施
                    strSQL &= ",J0148 =  " & w_J0143                '６.ジェネリック医薬品*+9差額通知動機発生
                    strSQL &= ",J0149 =  " & w_J0144               '６.ジェネリック医薬品*+9差額通知動機その他
                    strSQL &= ",J0151 =  " & w_J0151               '５～６.小計
                    strSQL &= ",J0152 =  " & w_J0152               '５～６.小計
                    ' 支援合計 and その他 follow the same four-term pattern; their 動機 values (J0168/J0169
                    ' and J0178/J0179) make up the J0181/J0182 subtotal.
                    strSQL &= ",J0163 =  " & w_J0161 - w_J0162 - w_J0165 - w_J0166              '支援合計　全部保険者保健師栄養士実施
                    strSQL &= ",J0168 =  " & w_J0163               '支援合計　全部動機発生
                    strSQL &= ",J0169 =  " & w_J0164               '支援合計　全部動機その他
                    strSQL &= ",J0173 =  " & w_J0171 - w_J0172 - w_J0175 - w_J0176              'その他　全部保険者保健師栄養士実施
                    strSQL &= ",J0178 =  " & w_J0173               'その他　全部動機発生
                    strSQL &= ",J0179 =  " & w_J0174               'その他　全部動機その他
                    strSQL &= ",J0181 =  " & w_J0181               '支援合計～その他.小計
                    strSQL &= ",J0182 =  " & w_J0182               '支援合計～その他.小計
                    strSQL &= ",J0191 =  " & w_J0191               '合計
                    strSQL &= ",J0192 =  " & w_J0192               '合計
                    ' The ratio of the two grand totals is guarded so that a J0191 of zero stores
                    ' 0 instead of dividing by zero. For example, J0192 = 30 and J0191 = 40 give
                    ' 0.75, which is passed to cm.Round with 8 and 0.
                    strSQL &= ",J0193 =  " & If(w_J0191 = 0, 0, cm.Round(w_J0192 / w_J0191, 8, 0))               '合計率

                    ' The PKSEQ of the current reader row picks the single row to change; += on
                    ' two strings concatenates just as &= does.
                    strSQL += " where PKSEQ = " & JIS08hn_data("tb1_PKSEQ") & ";"

                    ' Each row's UPDATE runs before the reader moves on. This method opens no
                    ' transaction, so rows already updated stay updated when a later row fails.
                    db.ExecuteSql(strSQL)

                Loop

            End If

            ' This point is reached only when every selected row has been processed without an
            ' exception.
            rtn = True

        Catch ex As Exception
            ' Any failure, whether in the SELECT, a conversion, a lookup or an UPDATE, is rethrown
            ' with the method name prefixed, and the original exception is kept as InnerException.
            Throw New Exception("J08032更 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop completed or threw.
            If JIS08hn_data IsNot Nothing Then
                JIS08hn_data.Dispose()
            End If
        End Try

        ' The value returned here is True, since every failure leaves through the rethrown
        ' exception.
        Return rtn

    End Function

End Class
