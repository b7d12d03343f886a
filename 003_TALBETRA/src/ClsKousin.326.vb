' Recomputes the summary columns of the JISY07032 table for one year and one TCD value. Its single
' method selects the qualifying DIV 01 rows. For each row it gathers matching figures from
' JISY07031, JISY07012 and JISY07022 through Refer2, using that row's NENDO, TCD and HCD. It then
' derives sums and three per-head ratios and writes them back with one UPDATE per row, keyed on
' PKSEQ. The globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the call, and each
' update is issued through db while the select's reader is still open.
Imports System.IO.Compression
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every selected row has been updated, including when no row matches. Any
    ''' failure surfaces as an exception whose message is prefixed with the method name.
    ''' </summary>
    Public Function J06032更52(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose it even when ExecuteSql2
        ' throws.
        Dim dr As OdbcDataReader = Nothing
        Dim xresult As Boolean = False

        Dim sql As String

        ' The select lists every column under a tb1_ alias. The loop reads values by those alias
        ' names, so renaming an alias here means changing the matching dr(...) lookup below.
        sql = "select "
        sql = sql + " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql + ",tb1.NENDO as tb1_NENDO"
        sql = sql + ",tb1.TUKI as tb1_TUKI"
        sql = sql + ",tb1.TCD as tb1_TCD"
        sql = sql + ",tb1.HCD as tb1_HCD"
        sql = sql + ",tb1.DIV as tb1_DIV"
        sql = sql + ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql + ",tb1.J3021 as tb1_J3021"
        sql = sql + ",tb1.J3031 as tb1_J3031"
        sql = sql + ",tb1.J300101 as tb1_J300101"
        sql = sql + ",tb1.J300102 as tb1_J300102"
        sql = sql + ",tb1.J300103 as tb1_J300103"
        sql = sql + ",tb1.J300104 as tb1_J300104"
        sql = sql + ",tb1.J300105 as tb1_J300105"
        sql = sql + ",tb1.J300106 as tb1_J300106"
        sql = sql + ",tb1.J300107 as tb1_J300107"
        sql = sql + ",tb1.J300201 as tb1_J300201"
        sql = sql + ",tb1.J300202 as tb1_J300202"
        sql = sql + ",tb1.J300203 as tb1_J300203"
        sql = sql + ",tb1.J300204 as tb1_J300204"
        sql = sql + ",tb1.J300205 as tb1_J300205"
        sql = sql + ",tb1.J300206 as tb1_J300206"
        sql = sql + ",tb1.J300207 as tb1_J300207"
        sql = sql + ",tb1.J300301 as tb1_J300301"
        sql = sql + ",tb1.J300302 as tb1_J300302"
        sql = sql + ",tb1.J300303 as tb1_J300303"
        sql = sql + ",tb1.J300304 as tb1_J300304"
        sql = sql + ",tb1.J300305 as tb1_J300305"
        sql = sql + ",tb1.J300306 as tb1_J300306"
        sql = sql + ",tb1.J300307 as tb1_J300307"
        sql = sql + ",tb1.J300401 as tb1_J300401"
        sql = sql + ",tb1.J300402 as tb1_J300402"
        sql = sql + ",tb1.J300403 as tb1_J300403"
        sql = sql + ",tb1.J300404 as tb1_J300404"
        sql = sql + ",tb1.J300405 as tb1_J300405"
        sql = sql + ",tb1.J300406 as tb1_J300406"
        sql = sql + ",tb1.J300407 as tb1_J300407"
        sql = sql + ",tb1.J304001 as tb1_J304001"
        sql = sql + ",tb1.J304002 as tb1_J304002"
        sql = sql + ",tb1.J304003 as tb1_J304003"
        sql = sql + ",tb1.J304004 as tb1_J304004"
        sql = sql + ",tb1.J304005 as tb1_J304005"
        sql = sql + ",tb1.J304006 as tb1_J304006"
        sql = sql + ",tb1.J304007 as tb1_J304007"
        sql = sql + ",tb1.J304101 as tb1_J304101"
        sql = sql + ",tb1.J304102 as tb1_J304102"
        sql = sql + ",tb1.J304103 as tb1_J304103"
        sql = sql + ",tb1.J304104 as tb1_J304104"
        sql = sql + ",tb1.J304105 as tb1_J304105"
        sql = sql + ",tb1.J304106 as tb1_J304106"
        sql = sql + ",tb1.J304107 as tb1_J304107"
        sql = sql + ",tb1.J304201 as tb1_J304201"
        sql = sql + ",tb1.J304202 as tb1_J304202"
        sql = sql + ",tb1.J304203 as tb1_J304203"
        sql = sql + ",tb1.J304204 as tb1_J304204"
        sql = sql + ",tb1.J304205 as tb1_J304205"
        sql = sql + ",tb1.J304206 as tb1_J304206"
        sql = sql + ",tb1.J304207 as tb1_J304207"
        sql = sql + ",tb1.J304701 as tb1_J304701"
        sql = sql + ",tb1.J304702 as tb1_J304702"
        sql = sql + ",tb1.J304703 as tb1_J304703"
        sql = sql + ",tb1.J304704 as tb1_J304704"
        sql = sql + ",tb1.J304705 as tb1_J304705"
        sql = sql + ",tb1.J304706 as tb1_J304706"
        sql = sql + ",tb1.J304707 as tb1_J304707"
        sql = sql + ",tb1.J304801 as tb1_J304801"
        sql = sql + ",tb1.J304802 as tb1_J304802"
        sql = sql + ",tb1.J304803 as tb1_J304803"
        sql = sql + ",tb1.J304804 as tb1_J304804"
        sql = sql + ",tb1.J304805 as tb1_J304805"
        sql = sql + ",tb1.J304806 as tb1_J304806"
        sql = sql + ",tb1.J304807 as tb1_J304807"
        sql = sql + ",tb1.J304401 as tb1_J304401"
        sql = sql + ",tb1.J304402 as tb1_J304402"
        sql = sql + ",tb1.J304403 as tb1_J304403"
        sql = sql + ",tb1.J304404 as tb1_J304404"
        sql = sql + ",tb1.J304405 as tb1_J304405"
        sql = sql + ",tb1.J304406 as tb1_J304406"
        sql = sql + ",tb1.J304407 as tb1_J304407"
        sql = sql + ",tb1.J304501 as tb1_J304501"
        sql = sql + ",tb1.J304502 as tb1_J304502"
        sql = sql + ",tb1.J304503 as tb1_J304503"
        sql = sql + ",tb1.J304504 as tb1_J304504"
        sql = sql + ",tb1.J304505 as tb1_J304505"
        sql = sql + ",tb1.J304506 as tb1_J304506"
        sql = sql + ",tb1.J304507 as tb1_J304507"
        sql = sql + ",tb1.J3201 as tb1_J3201"
        sql = sql + ",tb1.J3202 as tb1_J3202"
        sql = sql + ",tb1.J3207 as tb1_J3207"
        sql = sql + ",tb1.J3208 as tb1_J3208"
        sql = sql + ",tb1.J3205 as tb1_J3205"
        sql = sql + ",tb1.J3211 as tb1_J3211"
        sql = sql + ",tb1.J3212 as tb1_J3212"
        sql = sql + ",tb1.J3217 as tb1_J3217"
        sql = sql + ",tb1.J3218 as tb1_J3218"
        sql = sql + ",tb1.J3215 as tb1_J3215"
        sql = sql + ",tb1.J4212 as tb1_J4212"
        sql = sql + ",tb1.J4217 as tb1_J4217"
        sql = sql + ",tb1.J4218 as tb1_J4218"
        sql = sql + ",tb1.J5211 as tb1_J5211"
        sql = sql + ",tb1.J5212 as tb1_J5212"
        sql = sql + ",tb1.J5217 as tb1_J5217"
        sql = sql + ",tb1.J5219 as tb1_J5219"
        sql = sql + ",tb1.J5215 as tb1_J5215"
        sql = sql + ",tb1.J5213 as tb1_J5213"
        sql = sql + ",tb1.J5218 as tb1_J5218"
        sql = sql + ",tb1.J5220 as tb1_J5220"
        sql = sql + ",tb1.J2191 as tb1_J2191"
        sql = sql + ",tb1.J3191 as tb1_J3191"
        sql = sql + ",tb1.J5191 as tb1_J5191"
        sql = sql + " from JISY07032 as tb1"
        ' NENDO is compared as a quoted string and TCD as an unquoted number, both taken from
        ' globals rather than parameters.
        sql = sql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql = sql + " and "
        sql = sql + " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sql = sql + " and "
        ' gikbn1 picks the HCD set. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies.
        ' With 1, every HCD whose 保険者マスタ row for the same TCD and HCD has SEL = 1 qualifies. With
        ' any other value neither branch holds and nothing is selected.
        sql = sql + "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or (" _
                                    & " (select SEL from 保険者マスタ where " _
                                    & " TCD = tb1.TCD " _
                                    & " and " _
                                    & " HCD = tb1.HCD" _
                                    & ") " _
                                    & " = 1 " _
                                    & " and " _
                                    & "  " & gikbn1.ToString & "= 1))" _
                                    & " and "
        ' BETWEEN is inclusive, so HCD 300 and 887 themselves are processed.
        sql = sql + " tb1.HCD between 300 and 887 "
        sql = sql + " and "
        ' The literal 01 is numeric, so it matches DIV = 1. The same filter is repeated in every
        ' Refer2 condition below, so the lookups stay in step with this row set.
        sql = sql + " tb1.DIV = 01 "


        Try

            ' ExecuteSql2 is expected to return an open OdbcDataReader. Its rows are consumed one
            ' at a time in the loop below.
            dr = db.ExecuteSql2(sql)

            ' These three values become the denominators for the J5213, J5218 and J5220 ratios. A
            ' zero in any of them yields a ratio of 0 instead of a division.
            Dim kykmin As Decimal      '加入者数
            Dim kykreimin As Decimal
            Dim ts_hpmin As Decimal

            If dr.HasRows Then
                While dr.Read
                    Dim tnd = CType(dr("tb1_NENDO"), DateTime)
                    ' Each Refer2 call is given a table, a column expression and a where clause
                    ' built from this row's NENDO, TCD and HCD with DIV = 01. This ties the lookup
                    ' to the same key as the row being updated.
                    kykmin = Refer2("JISY07031", "J0011", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "")
                    kykreimin = Refer2("JISY07031", "J0015", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "")
                    ts_hpmin = Refer2("JISY07031", "J0024", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "")

                    ' J3021 is rebuilt as the sum of the same-keyed J3021 values in JISY07012 and
                    ' JISY07022, for example 5 + 7 = 12. It replaces whatever JISY07032 held.
                    Dim ts_kszsl As Decimal = Refer2("JISY07012", "J3021", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "") _
                                            + Refer2("JISY07022", "J3021", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "")

                    ' J3031 is rebuilt the same way, from the J3031 columns of JISY07012 and
                    ' JISY07022.
                    Dim ts_snkszs As Decimal = Refer2("JISY07012", "J3031", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "") _
                                             + Refer2("JISY07022", "J3031", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "")

                    ' Reader values convert implicitly to Decimal, so a NULL in any of these
                    ' columns throws and ends the run through the Catch. The J30410x group only
                    ' feeds the kg_svz total. The J30420x, J30470x and J30480x groups are written
                    ' back unchanged next to their totals.
                    Dim ts_hhnsl As Decimal = dr("tb1_J304101")  '歯科-ｲ 本人　診療日数
                    Dim ts_hhnten As Decimal = dr("tb1_J304102") '歯科-ｲ 本人　医科点数
                    Dim ts_hhntake As Decimal = dr("tb1_J304103") '歯科-ｲ 本人　食事数
                    Dim ts_hhnmx As Decimal = dr("tb1_J304104") '歯科-ｲ 本人　請求金額
                    Dim ts_hhijil As Decimal = dr("tb1_J304105") '歯科-ｲ 本人　自己負担額（一部負担金）
                    Dim ts_hhfili As Decimal = dr("tb1_J304106") '歯科-ｲ 本人　食事負担額（生活療養標準負担額）
                    Dim ts_hhhib As Decimal = dr("tb1_J304107") '歯科-ｲ 本人　Ｔ日
                    Dim ts_hknsl As Decimal = dr("tb1_J304201") '歯科-ｲ 家族　診療日数
                    Dim ts_hknten As Decimal = dr("tb1_J304202") '歯科-ｲ 家族　医科点数
                    Dim ts_hkntake As Decimal = dr("tb1_J304203") '歯科-ｲ 家族　食事数
                    Dim ts_hknmx As Decimal = dr("tb1_J304204") '歯科-ｲ 家族　請求金額
                    Dim ts_hkijil As Decimal = dr("tb1_J304205") '歯科-ｲ 家族　自己負担額（一部負担金）
                    Dim ts_hkfili As Decimal = dr("tb1_J304206") '歯科-ｲ 家族　食事負担額（生活療養標準負担額）
                    Dim ts_hkhib As Decimal = dr("tb1_J304207") '歯科-ｲ 家族　Ｔ日
                    Dim gk_hhnsl As Decimal = dr("tb1_J304701") '後期-ｲ 本人　診療日数
                    Dim gk_hhnten As Decimal = dr("tb1_J304702") '後期-ｲ 本人　医科点数
                    Dim gk_hhntake As Decimal = dr("tb1_J304703") '後期-ｲ 本人　食事数
                    Dim gk_hhnmx As Decimal = dr("tb1_J304704") '後期-ｲ 本人　請求金額
                    Dim gk_hhijil As Decimal = dr("tb1_J304705") '後期-ｲ 本人　自己負担額（一部負担金）
                    Dim gk_hhfili As Decimal = dr("tb1_J304706") '後期-ｲ 本人　食事負担額（生活療養標準負担額）
                    Dim gk_hhhib As Decimal = dr("tb1_J304707") '後期-ｲ 本人　Ｔ日
                    Dim gk_hknsl As Decimal = dr("tb1_J304801") '後期-ｲ 家族　診療日数
                    Dim gk_hknten As Decimal = dr("tb1_J304802") '後期-ｲ 家族　医科点数
                    Dim gk_hkntake As Decimal = dr("tb1_J304803") '後期-ｲ 家族　食事数
                    Dim gk_hknmx As Decimal = dr("tb1_J304804") '後期-ｲ 家族　請求金額
                    Dim gk_hkijil As Decimal = dr("tb1_J304805") '後期-ｲ 家族　自己負担額（一部負担金）
                    Dim gk_hkfili As Decimal = dr("tb1_J304806") '後期-ｲ 家族　食事負担額（生活療養標準負担額）
                    Dim gk_hkhib As Decimal = dr("tb1_J304807") '後期-ｲ 家族　Ｔ日

                    ' The J30450x group is likewise used only through its total, kg_zz.
                    Dim ts_hh1sl As Decimal = dr("tb1_J304501") '本人外　診療日数
                    Dim ts_hh1ten As Decimal = dr("tb1_J304502") '本人外　医科点数
                    Dim ts_hh1take As Decimal = dr("tb1_J304503") '本人外　食事数
                    Dim ts_hh1mx As Decimal = dr("tb1_J304504") '本人外　請求金額
                    Dim ts_hh1iji As Decimal = dr("tb1_J304505") '本人外　自己負担額（一部負担金）
                    Dim ts_hh1fil As Decimal = dr("tb1_J304506") '本人外　食事負担額（生活療養標準負担額）
                    Dim ts_hh1hib As Decimal = dr("tb1_J304507") '本人外　Ｔ日

                    ' Adds all seven J30410x values into one figure, for example 10 + 200 + 0 +
                    ' 3000 + 900 + 0 + 2 = 4112. This total is stored in J3201 and feeds ts_okh.
                    Dim kg_svz As Decimal = ts_hhnsl + ts_hhnten + ts_hhntake + ts_hhnmx + ts_hhijil + ts_hhfili + ts_hhhib           '後期(医科)計
                    ' Same seven-column sum over the J30450x group. It is stored in J3205 and
                    ' feeds ts_j3215.
                    Dim kg_zz As Decimal = ts_hh1sl + ts_hh1ten + ts_hh1take + ts_hh1mx + ts_hh1iji + ts_hh1fil + ts_hh1hib          'その他(本人外)計
                    ' Example: 12 + 9 + 4112 = 4133 when the two rebuilt J3021/J3031 values are 12
                    ' and 9. The result goes to J3211 and into J5211.
                    Dim ts_okh As Decimal = ts_kszsl + ts_snkszs + kg_svz                                                            '後期高齢者計
                    ' J3212, J3217 and J3218 are kept as read and serve as the middle term of
                    ' J5212, J5217 and J5219.
                    Dim ts_j3212 As Decimal = dr("tb1_J3212")
                    Dim ts_j3217 As Decimal = dr("tb1_J3217")
                    Dim ts_j3218 As Decimal = dr("tb1_J3218")
                    ' Uses kg_zz where ts_okh uses kg_svz. The result goes to J3215 and into
                    ' J5215.
                    Dim ts_j3215 As Decimal = ts_kszsl + ts_snkszs + kg_zz
                    ' The three J42xx values are written back unchanged and form the last term of
                    ' J5212, J5217 and J5219.
                    Dim ts_ss As Decimal = dr("tb1_J4212")                                                                           '保険基金　請求金額

                    Dim ts_ssjs As Decimal = dr("tb1_J4217")                                                                         '日数　調定(請求)
                    Dim ts_ssj As Decimal = dr("tb1_J4218")                                                                          'Ｔ日　調定(請求)

                    ' The second argument is a column expression, so Refer2 is asked for
                    ' J1212+J2212 from the JISY07031 row. Example: 1000 from that sum + 200
                    ' (J3212) + 300 (J4212) = 1500.
                    Dim ts_j5212 As Decimal = Refer2("JISY07031", "J1212+J2212", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "") _
                                            + ts_j3212 _
                                            + ts_ss
                    ' Same pattern for the J1217/J2217 pair, plus J3217 and J4217.
                    Dim ts_j5217 As Decimal = Refer2("JISY07031", "J1217+J2217", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "") _
                                            + ts_j3217 _
                                            + ts_ssjs
                    ' Same pattern for the J1218/J2218 pair, plus J3218 and J4218. The result is
                    ' J5219 and the numerator for J5220.
                    Dim ts_j5219 As Decimal = Refer2("JISY07031", "J1218+J2218", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "") _
                                            + ts_j3218 _
                                            + ts_ssj

                    ' Decimals are appended as text through string concatenation. Each row gets
                    ' its own complete UPDATE statement.
                    Dim sql2 = "UPDATE JISY07032 SET "
                    ' The key columns NENDO, TCD, HCD, DIV and CHKKEY are set to the values just
                    ' read, so they end up unchanged. Only NENDO and CHKKEY are quoted.
                    sql2 += " NENDO =  " & "'" & dr("tb1_NENDO") & "'"
                    sql2 += ",TCD =  " & dr("tb1_TCD")
                    sql2 += ",HCD =  " & dr("tb1_HCD")
                    sql2 += ",DIV =  " & dr("tb1_DIV")
                    sql2 += ",CHKKEY =  " & "'" & dr("tb1_CHKKEY") & "'"

                    ' Stores the rebuilt sums from JISY07012/JISY07022 in place of the values that
                    ' were selected.
                    sql2 += ",J3021 =  " & ts_kszsl
                    sql2 += ",J3031 =  " & ts_snkszs
                    sql2 += ",J304201 =  " & ts_hknsl
                    sql2 += ",J304202 =  " & ts_hknten
                    sql2 += ",J304203 =  " & ts_hkntake
                    sql2 += ",J304204 =  " & ts_hknmx
                    sql2 += ",J304205 =  " & ts_hkijil
                    sql2 += ",J304206 =  " & ts_hkfili
                    sql2 += ",J304207 =  " & ts_hkhib
                    sql2 += ",J304701 =  " & gk_hhnsl
                    sql2 += ",J304702 =  " & gk_hhnten
                    sql2 += ",J304703 =  " & gk_hhntake
                    sql2 += ",J304704 =  " & gk_hhnmx
                    sql2 += ",J304705 =  " & gk_hhijil
                    sql2 += ",J304706 =  " & gk_hhfili
                    sql2 += ",J304707 =  " & gk_hhhib
                    sql2 += ",J304801 =  " & gk_hknsl
                    sql2 += ",J304802 =  " & gk_hknten
                    sql2 += ",J304803 =  " & gk_hkntake
                    sql2 += ",J304804 =  " & gk_hknmx
                    sql2 += ",J304805 =  " & gk_hkijil
                    sql2 += ",J304806 =  " & gk_hkfili
                    sql2 += ",J304807 =  " & gk_hkhib
                    sql2 += ",J3201 =  " & kg_svz
                    ' In VB, + binds tighter than &, so the seven values are summed as numbers
                    ' first and only the total is appended.
                    sql2 += ",J3202 =  " & ts_hknsl + ts_hknten + ts_hkntake + ts_hknmx + ts_hkijil + ts_hkfili + ts_hkhib
                    sql2 += ",J3207 =  " & gk_hhnsl + gk_hhnten + gk_hhntake + gk_hhnmx + gk_hhijil + gk_hhfili + gk_hhhib
                    sql2 += ",J3208 =  " & gk_hknsl + gk_hknten + gk_hkntake + gk_hknmx + gk_hkijil + gk_hkfili + gk_hkhib
                    sql2 += ",J3205 =  " & kg_zz
                    ' J3211 and J3215 come from the two combined totals computed above the UPDATE.
                    sql2 += ",J3211 =  " & ts_okh
                    sql2 += ",J3212 =  " & ts_j3212
                    sql2 += ",J3217 =  " & ts_j3217
                    sql2 += ",J3218 =  " & ts_j3218
                    sql2 += ",J3215 =  " & ts_j3215
                    sql2 += ",J4212 =  " & ts_ss
                    sql2 += ",J4217 =  " & ts_ssjs
                    sql2 += ",J4218 =  " & ts_ssj
                    ' J5211 is JISY07031's J2211 plus ts_okh. The addition runs before the &
                    ' because of operator precedence.
                    sql2 += ",J5211 =  " & Refer2("JISY07031", "J2211", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "") _
                                         + ts_okh
                    sql2 += ",J5212 =  " & ts_j5212
                    sql2 += ",J5217 =  " & ts_j5217
                    sql2 += ",J5219 =  " & ts_j5219
                    ' J5215 is JISY07031's J2215 plus ts_j3215.
                    sql2 += ",J5215 =  " & Refer2("JISY07031", "J2215", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "") _
                                         + ts_j3215
                    ' Per-head figure rounded to three decimals, with halves rounded away from
                    ' zero. Examples: 1500 / 7 = 214.2857… gives 214.286, and an exact 1.2345
                    ' gives 1.235. The zero check prevents a Decimal DivideByZeroException.
                    sql2 += ",J5213 =  " & If(kykmin = 0, 0, Math.Round(ts_j5212 / kykmin, 3, MidpointRounding.AwayFromZero))
                    ' J5217 divided by kykreimin, with the same rounding and zero rule.
                    sql2 += ",J5218 =  " & If(kykreimin = 0, 0, Math.Round(ts_j5217 / kykreimin, 3, MidpointRounding.AwayFromZero))
                    ' J5219 divided by ts_hpmin, with the same rounding and zero rule.
                    sql2 += ",J5220 =  " & If(ts_hpmin = 0, 0, Math.Round(ts_j5219 / ts_hpmin, 3, MidpointRounding.AwayFromZero))
                    ' J2191, J3191 and J5191 are each rebuilt as the sum of the same column in
                    ' JISY07012 and JISY07022 for this key.
                    sql2 += ",J2191 =  " & Refer2("JISY07012", "J2191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "") _
                                         + Refer2("JISY07022", "J2191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "")
                    sql2 += ",J3191 =  " & Refer2("JISY07012", "J3191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "") _
                                         + Refer2("JISY07022", "J3191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "")
                    sql2 += ",J5191 =  " & Refer2("JISY07012", "J5191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "") _
                                         + Refer2("JISY07022", "J5191", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 01", "")
                    ' PKSEQ comes from the row being read, so each statement touches exactly that
                    ' row.
                    sql2 += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' The update runs inside the read loop. A failure partway leaves earlier rows
                    ' already updated and later rows untouched.
                    db.ExecuteSql(sql2)
                End While
            End If

            ' Reached only after the loop finishes, so True also covers the case of zero matching
            ' rows.
            xresult = True
            Return xresult
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name is prefixed to
            ' its message for the caller's logs.
            Throw New Exception("J06032更52 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is closed whether or not an update
            ' threw.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function

End Class
