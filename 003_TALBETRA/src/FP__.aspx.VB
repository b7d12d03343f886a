Partial Public Class FPDCLASSjH30

    '自立支援医療（精神通院）データの作成(NEW)
    Public Function DJOY060312(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        SQLSTR = ""

        SQLSTR = "Select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ", tb1.TCD As tb1_TCD"
        SQLSTR &= ", tb1.HCD As tb1_HCD"
        SQLSTR &= ", tb1.J1201 As tb1_J1201"
        SQLSTR &= ", tb1.J1202 As tb1_J1202"
        SQLSTR &= ", tb1.J1205 As tb1_J1205"
        SQLSTR &= ", tb1.J1207 As tb1_J1207"
        SQLSTR &= ", tb1.J1208 As tb1_J1208"
        SQLSTR &= ", tb1.J1211 As tb1_J1211"
        SQLSTR &= ", tb1.J1212 As tb1_J1212"
        SQLSTR &= ", tb1.J1215 As tb1_J1215"
        SQLSTR &= ", tb1.J1217 As tb1_J1217"
        SQLSTR &= ", tb1.J1218 As tb1_J1218"
        SQLSTR &= ", tb1.J2021 As tb1_J2021"
        SQLSTR &= ", tb1.J2031 As tb1_J2031"
        SQLSTR &= ", tb1.J200101 As tb1_J200101"
        SQLSTR &= ", tb1.J204101 As tb1_J204101"
        SQLSTR &= ", tb1.J204201 As tb1_J204201"
        SQLSTR &= ", tb1.J204401 As tb1_J204401"
        SQLSTR &= ", tb1.J204501 As tb1_J204501"
        SQLSTR &= ", tb1.J204701 As tb1_J204701"
        SQLSTR &= ", tb1.J204801 As tb1_J204801"
        SQLSTR &= ", tb1.J200102 As tb1_J200102"
        SQLSTR &= ", tb1.J204102 As tb1_J204102"
        SQLSTR &= ", tb1.J204202 As tb1_J204202"
        SQLSTR &= ", tb1.J204402 As tb1_J204402"
        SQLSTR &= ", tb1.J204502 As tb1_J204502"
        SQLSTR &= ", tb1.J204702 As tb1_J204702"
        SQLSTR &= ", tb1.J204802 As tb1_J204802"
        SQLSTR &= ", tb1.J200103 As tb1_J200103"
        SQLSTR &= ", tb1.J204103 As tb1_J204103"
        SQLSTR &= ", tb1.J204203 As tb1_J204203"
        SQLSTR &= ", tb1.J204403 As tb1_J204403"
        SQLSTR &= ", tb1.J204503 As tb1_J204503"
        SQLSTR &= ", tb1.J204703 As tb1_J204703"
        SQLSTR &= ", tb1.J204803 As tb1_J204803"
        SQLSTR &= ", tb1.J200104 As tb1_J200104"
        SQLSTR &= ", tb1.J204104 As tb1_J204104"
        SQLSTR &= ", tb1.J204204 As tb1_J204204"
        SQLSTR &= ", tb1.J204404 As tb1_J204404"
        SQLSTR &= ", tb1.J204504 As tb1_J204504"
        SQLSTR &= ", tb1.J204704 As tb1_J204704"
        SQLSTR &= ", tb1.J204804 As tb1_J204804"
        SQLSTR &= ", tb1.J200105 As tb1_J200105"
        SQLSTR &= ", tb1.J204105 As tb1_J204105"
        SQLSTR &= ", tb1.J204205 As tb1_J204205"
        SQLSTR &= ", tb1.J204405 As tb1_J204405"
        SQLSTR &= ", tb1.J204505 As tb1_J204505"
        SQLSTR &= ", tb1.J204705 As tb1_J204705"
        SQLSTR &= ", tb1.J204805 As tb1_J204805"
        SQLSTR &= ", tb1.J200106 As tb1_J200106"
        SQLSTR &= ", tb1.J204106 As tb1_J204106"
        SQLSTR &= ", tb1.J204206 As tb1_J204206"
        SQLSTR &= ", tb1.J204406 As tb1_J204406"
        SQLSTR &= ", tb1.J204506 As tb1_J204506"
        SQLSTR &= ", tb1.J204706 As tb1_J204706"
        SQLSTR &= ", tb1.J204806 As tb1_J204806"
        SQLSTR &= ", tb1.J200107 As tb1_J200107"
        SQLSTR &= ", tb1.J204107 As tb1_J204107"
        SQLSTR &= ", tb1.J204207 As tb1_J204207"
        SQLSTR &= ", tb1.J204407 As tb1_J204407"
        SQLSTR &= ", tb1.J204507 As tb1_J204507"
        SQLSTR &= ", tb1.J204707 As tb1_J204707"
        SQLSTR &= ", tb1.J204807 As tb1_J204807"
        SQLSTR &= ", tb1.J200108 As tb1_J200108"
        SQLSTR &= ", tb1.J204108 As tb1_J204108"
        SQLSTR &= ", tb1.J204208 As tb1_J204208"
        SQLSTR &= ", tb1.J204408 As tb1_J204408"
        SQLSTR &= ", tb1.J204508 As tb1_J204508"
        SQLSTR &= ", tb1.J204708 As tb1_J204708"
        SQLSTR &= ", tb1.J204808 As tb1_J204808"
        SQLSTR &= " from JISY07031 As tb1 "

        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then      '　都道府県選択処理

            SQLSTR = SQLSTR & " where " _
                    & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'" _
                    & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                    & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                    & " and   tb1.DIV=00"
        Else                            '　保険者選択処理

            SQLSTR = SQLSTR & " where " _
                    & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'" _
                    & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                    & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                    & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                    & " and   tb1.DIV=00 "
        End If

        DJOY060312 = False

        Try
            RS = dbj.ExecuteSql2(SQLSTR)

            If RS.HasRows Then
                While RS.Read
                    Dim w年度 As Date = RS.Item("tb1_NENDO")
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    JISYFDW(0, OUTCNT) = DateTime.Parse(RS.Item("tb1_NENDO")).ToString("yy")           '年度
                    JISYFDW(1, OUTCNT) = Val(RS.Item("tb1_TCD")).ToString("00")                        '都道府県コード
                    JISYFDW(2, OUTCNT) = Val(RS.Item("tb1_HCD")).ToString("000")                       '実施主体
                    JISYFDW(3, OUTCNT) = "02"                                                          '統計表番号
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")                             '作成日付
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS.Item("tb1_HCD"))).ToString("0")  '保険者種別

                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    JISYFDW(77, OUTCNT) = If(RS.Item("tb1_J1201") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1201"))).ToString("000000000000"))   '3-1　対象患者数　収入なし　本年度総数　男
                    JISYFDW(78, OUTCNT) = If(RS.Item("tb1_J1202") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1202"))).ToString("000000000000"))   '3-2　対象患者数　収入なし　本年度総数　女
                    JISYFDW(79, OUTCNT) = If(RS.Item("tb1_J1205") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1205"))).ToString("000000000000"))   '3-1　対象患者数　生活保護　本年度総数　男
                    JISYFDW(80, OUTCNT) = If(RS.Item("tb1_J1207") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1207"))).ToString("000000000000"))   '3-1　対象患者数　市町村民税非課税　本年度総数　男
                    JISYFDW(81, OUTCNT) = If(RS.Item("tb1_J1208") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1208"))).ToString("000000000000"))   '3-2　対象患者数　市町村民税非課税　本年度総数　女
                    JISYFDW(82, OUTCNT) = If(RS.Item("tb1_J1211") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1211"))).ToString("000000000000"))   '3-1　対象患者数　所得税非課税　本年度総数　男
                    JISYFDW(83, OUTCNT) = If(RS.Item("tb1_J1212") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1212"))).ToString("000000000000"))   '3-2　対象患者数　所得税非課税　本年度総数　女
                    JISYFDW(84, OUTCNT) = If(RS.Item("tb1_J1215") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1215"))).ToString("000000000000"))   '3-1　対象患者数　市町村民税課税　本年度総数　男
                    JISYFDW(85, OUTCNT) = If(RS.Item("tb1_J1217") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1217"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1217"))).ToString("000000000000"))   '3-1　対象患者数　所得税課税　本年度総数　男
                    JISYFDW(86, OUTCNT) = If(RS.Item("tb1_J1218") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1218"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J1218"))).ToString("000000000000"))   '3-1　対象患者数　所得税課税　本年度総数　女
                    JISYFDW(87, OUTCNT) = If(RS.Item("tb1_J2021") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J2021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J2021"))).ToString("000000000000"))   '3-1　対象患者数　低所得Ⅰ　男
                    JISYFDW(88, OUTCNT) = If(RS.Item("tb1_J2031") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J2031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J2031"))).ToString("000000000000"))   '3-1　対象患者数　低所得Ⅱ　男

                    JISYFDW(47, OUTCNT) = If(LenB(RS.Item("tb1_J200101")) < 10, RS.Item("tb1_J200101") & New String(" ", 10 - LenB(RS.Item("tb1_J200101"))), RS.Item("tb1_J200101"))   '新規継続判定不能者（新規　５）
                    JISYFDW(89, OUTCNT) = If(RS.Item("tb1_J204101") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204101"))).ToString("000000000000"))   '新規継続判定不能自己負担額総額（新規）
                    JISYFDW(90, OUTCNT) = If(RS.Item("tb1_J204201") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204201"))).ToString("000000000000"))   '新規継続判定不能審査請求件数（新規）
                    JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204401") * 100000)).ToString("000000000000").ToString                       '新規継続判定不能原処分を取消した件数（新規）
                    JISYFDW(92, OUTCNT) = If(RS.Item("tb1_J204501") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204501"))).ToString("000000000000"))   '新規継続判定不能指定した医療機関の数（新規）
                    JISYFDW(93, OUTCNT) = If(RS.Item("tb1_J204701") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204701"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204701"))).ToString("000000000000"))   '新規継続判定不能医療機関変更認定件数（新規）
                    JISYFDW(94, OUTCNT) = If(RS.Item("tb1_J204801") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204801"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204801"))).ToString("000000000000"))   '新規継続判定不能医療機関変更申請件数（新規）
                    JISYFDW(48, OUTCNT) = If(LenB(RS.Item("tb1_J200102")) < 10, RS.Item("tb1_J200102") & New String(" ", 10 - LenB(RS.Item("tb1_J200102"))), RS.Item("tb1_J200102"))   '新規継続判定不能者（初診５）
                    JISYFDW(95, OUTCNT) = If(RS.Item("tb1_J204102") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204102"))).ToString("000000000000"))   '新規継続判定不能自己負担額総額（初診）
                    JISYFDW(96, OUTCNT) = If(RS.Item("tb1_J204202") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204202"))).ToString("000000000000"))   '新規継続判定不能審査請求件数（初診）
                    JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204402") * 100000)).ToString("000000000000").ToString                       '新規継続判定不能原処分を取消した件数（初診）
                    JISYFDW(98, OUTCNT) = If(RS.Item("tb1_J204502") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204502"))).ToString("000000000000"))   '新規継続判定不能指定した医療機関の数（初診）
                    JISYFDW(99, OUTCNT) = If(RS.Item("tb1_J204702") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204702"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204702"))).ToString("000000000000"))   '新規継続判定不能医療機関変更認定件数（初診）
                    JISYFDW(100, OUTCNT) = If(RS.Item("tb1_J204802") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204802"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204802"))).ToString("000000000000"))   '新規継続判定不能医療機関変更申請件数（初診）
                    JISYFDW(49, OUTCNT) = If(LenB(RS.Item("tb1_J200103")) < 10, RS.Item("tb1_J200103") & New String(" ", 10 - LenB(RS.Item("tb1_J200103"))), RS.Item("tb1_J200103"))   '新規継続判定不能者（他337）
                    JISYFDW(101, OUTCNT) = If(RS.Item("tb1_J204103") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204103"))).ToString("000000000000"))   '新規継続判定不能自己負担額総額（他337）
                    JISYFDW(102, OUTCNT) = If(RS.Item("tb1_J204203") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204203"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204203"))).ToString("000000000000"))   '新規継続判定不能審査請求件数（他337）
                    JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204403") * 100000)).ToString("000000000000").ToString                       '新規継続判定不能原処分を取消した件数（他337）
                    JISYFDW(104, OUTCNT) = If(RS.Item("tb1_J204503") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204503"))).ToString("000000000000"))   '新規継続判定不能指定した医療機関の数（他337）
                    JISYFDW(105, OUTCNT) = If(RS.Item("tb1_J204703") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204703"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204703"))).ToString("000000000000"))   '新規継続判定不能医療機関変更認定件数（他337）
                    JISYFDW(106, OUTCNT) = If(RS.Item("tb1_J204803") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204803"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204803"))).ToString("000000000000"))   '新規継続判定不能医療機関変更申請件数（他337）
                    JISYFDW(50, OUTCNT) = If(LenB(RS.Item("tb1_J200104")) < 10, RS.Item("tb1_J200104") & New String(" ", 10 - LenB(RS.Item("tb1_J200104"))), RS.Item("tb1_J200104"))   '継続前期高額Ⅰ（新規　１）
                    JISYFDW(107, OUTCNT) = If(RS.Item("tb1_J204104") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204104"))).ToString("000000000000"))   '継続前期高額Ⅰ自己負担額総額（新規）
                    JISYFDW(108, OUTCNT) = If(RS.Item("tb1_J204204") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204204"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204204"))).ToString("000000000000"))   '継続前期高額Ⅰ審査請求件数（新規）
                    JISYFDW(109, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204404") * 100000)).ToString("000000000000").ToString                       '継続前期高額Ⅰ原処分を取消した件数（新規）
                    JISYFDW(110, OUTCNT) = If(RS.Item("tb1_J204504") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204504"))).ToString("000000000000"))   '継続前期高額Ⅰ指定した医療機関の数（新規）
                    JISYFDW(111, OUTCNT) = If(RS.Item("tb1_J204704") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204704"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204704"))).ToString("000000000000"))   '継続前期高額Ⅰ医療機関変更認定件数（新規）
                    JISYFDW(112, OUTCNT) = If(RS.Item("tb1_J204804") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204804"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204804"))).ToString("000000000000"))   '継続前期高額Ⅰ医療機関変更申請件数（新規）
                    JISYFDW(51, OUTCNT) = If(LenB(RS.Item("tb1_J200105")) < 10, RS.Item("tb1_J200105") & New String(" ", 10 - LenB(RS.Item("tb1_J200105"))), RS.Item("tb1_J200105"))   '継続前期高額Ⅰ（初診１）
                    JISYFDW(113, OUTCNT) = If(RS.Item("tb1_J204105") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204105"))).ToString("000000000000"))   '継続前期高額Ⅰ自己負担額総額（初診）
                    JISYFDW(114, OUTCNT) = If(RS.Item("tb1_J204205") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204205"))).ToString("000000000000"))   '継続前期高額Ⅰ審査請求件数（初診）
                    JISYFDW(115, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204405") * 100000)).ToString("000000000000").ToString                       '継続前期高額Ⅰ原処分を取消した件数（初診）
                    JISYFDW(116, OUTCNT) = If(RS.Item("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204505"))).ToString("000000000000"))   '継続前期高額Ⅰ指定した医療機関の数（初診）
                    JISYFDW(117, OUTCNT) = If(RS.Item("tb1_J204705") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204705"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204705"))).ToString("000000000000"))   '継続前期高額Ⅰ医療機関変更認定件数（初診）
                    JISYFDW(118, OUTCNT) = If(RS.Item("tb1_J204805") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204805"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204805"))).ToString("000000000000"))   '継続前期高額Ⅰ医療機関変更申請件数（初診）
                    JISYFDW(52, OUTCNT) = If(LenB(RS.Item("tb1_J200106")) < 10, RS.Item("tb1_J200106") & New String(" ", 10 - LenB(RS.Item("tb1_J200106"))), RS.Item("tb1_J200106"))   '継続前期高額Ⅰ（他337）
                    JISYFDW(119, OUTCNT) = If(RS.Item("tb1_J204106") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204106"))).ToString("000000000000"))   '継続前期高額Ⅰ自己負担額総額（他337）
                    JISYFDW(120, OUTCNT) = If(RS.Item("tb1_J204206") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204206"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204206"))).ToString("000000000000"))   '継続前期高額Ⅰ審査請求件数（他337）
                    JISYFDW(121, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204406") * 100000)).ToString("000000000000").ToString                       '継続前期高額Ⅰ原処分を取消した件数（他337）
                    JISYFDW(122, OUTCNT) = If(RS.Item("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204506"))).ToString("000000000000"))   '継続前期高額Ⅰ指定した医療機関の数（他337）
                    JISYFDW(123, OUTCNT) = If(RS.Item("tb1_J204706") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204706"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204706"))).ToString("000000000000"))   '継続前期高額Ⅰ医療機関変更認定件数（他337）
                    JISYFDW(124, OUTCNT) = If(RS.Item("tb1_J204806") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204806"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204806"))).ToString("000000000000"))   '継続前期高額Ⅰ医療機関変更申請件数（他337）
                    JISYFDW(53, OUTCNT) = If(LenB(RS.Item("tb1_J200107")) < 10, RS.Item("tb1_J200107") & New String(" ", 10 - LenB(RS.Item("tb1_J200107"))), RS.Item("tb1_J200107"))   '継続前期高額Ⅱ（新規　１）
                    JISYFDW(125, OUTCNT) = If(RS.Item("tb1_J204107") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204107"))).ToString("000000000000"))   '継続前期高額Ⅱ自己負担額総額（新規）
                    JISYFDW(126, OUTCNT) = If(RS.Item("tb1_J204207") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204207"))).ToString("000000000000"))   '継続前期高額Ⅱ審査請求件数（新規）
                    JISYFDW(127, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204407") * 100000)).ToString("000000000000").ToString                       '継続前期高額Ⅱ原処分を取消した件数（新規）
                    JISYFDW(128, OUTCNT) = If(RS.Item("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204507"))).ToString("000000000000"))   '継続前期高額Ⅱ指定した医療機関の数（新規）
                    JISYFDW(129, OUTCNT) = If(RS.Item("tb1_J204707") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204707"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204707"))).ToString("000000000000"))   '継続前期高額Ⅱ医療機関変更認定件数（新規）
                    JISYFDW(130, OUTCNT) = If(RS.Item("tb1_J204807") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204807"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204807"))).ToString("000000000000"))   '継続前期高額Ⅱ医療機関変更申請件数（新規）
                    JISYFDW(54, OUTCNT) = If(LenB(RS.Item("tb1_J200108")) < 10, RS.Item("tb1_J200108") & New String(" ", 10 - LenB(RS.Item("tb1_J200108"))), RS.Item("tb1_J200108"))   '継続前期高額Ⅱ（初診）
                    JISYFDW(131, OUTCNT) = If(RS.Item("tb1_J204108") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204108"))).ToString("000000000000"))   '継続前期高額Ⅱ自己負担額総額（初診）
                    JISYFDW(132, OUTCNT) = If(RS.Item("tb1_J204208") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204208"))).ToString("000000000000"))   '継続前期高額Ⅱ審査請求件数（初診）
                    JISYFDW(133, OUTCNT) = "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204408") * 100000)).ToString("000000000000").ToString                       '継続前期高額Ⅱ原処分を取消した件数（初診）
                    JISYFDW(134, OUTCNT) = If(RS.Item("tb1_J204508") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204508"))).ToString("000000000000"))   '継続前期高額Ⅱ指定した医療機関の数（初診）
                    JISYFDW(135, OUTCNT) = If(RS.Item("tb1_J204708") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204708"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204708"))).ToString("000000000000"))   '継続前期高額Ⅱ医療機関変更認定件数（初診）
                    JISYFDW(136, OUTCNT) = If(RS.Item("tb1_J204808") >= 0, "0" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204808"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS.Item("tb1_J204808"))).ToString("000000000000"))   '継続前期高額Ⅱ医療機関変更申請件数（初診）
                End While
            End If
        Catch ex As Exception
            Throw New Exception("DJOY060312 " & ex.Message, ex)
        Finally
            If Not RS Is Nothing Then RS.Dispose()
        End Try

        DJOY060312 = True

    End Function


End Class
