' Recomputes derived totals in JISY07001 for one fiscal year and one prefecture. It selects the
' matching DIV 01 rows. For each row it reads groups of amount columns, gets figures for the
' JISY0812A row with the same keys through Refer2, and writes the results back with one UPDATE
' keyed on PKSEQ. The query depends on the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' which must be set before the call, and on the db object for both the read and the writes. Each
' row is read, computed and written before the next Read. Option Strict Off lets the reader's
' Object values be assigned directly to Decimal, Date and String locals.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' J06002更51
    ''' </summary>
    Public Function J06002更51(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so that the Finally block can dispose it whether the query, a
        ' Read or an UPDATE fails.
        Dim RsWk2 As OdbcDataReader = Nothing
        ' Stays False until the loop finishes. Any failure inside the Try is rethrown, so from the
        ' Try onward callers see either True or an exception.
        J06002更51 = False

        ' Every column gets a tb1_ alias, and the loop below reads values by those aliases.
        ' Renaming an alias here means changing the matching RsWk2(...) lookup as well.
        Dim strSQL As String = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL & ",tb1.J0019 as tb1_J0019"
        strSQL = strSQL & ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL & ",tb1.J1212 as tb1_J1212"
        strSQL = strSQL & ",tb1.J1217 as tb1_J1217"
        strSQL = strSQL & ",tb1.J1218 as tb1_J1218"
        strSQL = strSQL & ",tb1.J2021 as tb1_J2021"
        strSQL = strSQL & ",tb1.J2031 as tb1_J2031"
        strSQL = strSQL & ",tb1.J200101 as tb1_J200101"
        strSQL = strSQL & ",tb1.J200102 as tb1_J200102"
        strSQL = strSQL & ",tb1.J200103 as tb1_J200103"
        strSQL = strSQL & ",tb1.J200104 as tb1_J200104"
        strSQL = strSQL & ",tb1.J200105 as tb1_J200105"
        strSQL = strSQL & ",tb1.J200106 as tb1_J200106"
        strSQL = strSQL & ",tb1.J200107 as tb1_J200107"
        strSQL = strSQL & ",tb1.J200108 as tb1_J200108"
        strSQL = strSQL & ",tb1.J200109 as tb1_J200109"
        strSQL = strSQL & ",tb1.J200201 as tb1_J200201"
        strSQL = strSQL & ",tb1.J200202 as tb1_J200202"
        strSQL = strSQL & ",tb1.J200203 as tb1_J200203"
        strSQL = strSQL & ",tb1.J200204 as tb1_J200204"
        strSQL = strSQL & ",tb1.J200205 as tb1_J200205"
        strSQL = strSQL & ",tb1.J200206 as tb1_J200206"
        strSQL = strSQL & ",tb1.J200207 as tb1_J200207"
        strSQL = strSQL & ",tb1.J200208 as tb1_J200208"
        strSQL = strSQL & ",tb1.J200209 as tb1_J200209"
        strSQL = strSQL & ",tb1.J200301 as tb1_J200301"
        strSQL = strSQL & ",tb1.J200302 as tb1_J200302"
        strSQL = strSQL & ",tb1.J200303 as tb1_J200303"
        strSQL = strSQL & ",tb1.J200304 as tb1_J200304"
        strSQL = strSQL & ",tb1.J200305 as tb1_J200305"
        strSQL = strSQL & ",tb1.J200306 as tb1_J200306"
        strSQL = strSQL & ",tb1.J200307 as tb1_J200307"
        strSQL = strSQL & ",tb1.J200308 as tb1_J200308"
        strSQL = strSQL & ",tb1.J200309 as tb1_J200309"
        strSQL = strSQL & ",tb1.J200401 as tb1_J200401"
        strSQL = strSQL & ",tb1.J200402 as tb1_J200402"
        strSQL = strSQL & ",tb1.J200403 as tb1_J200403"
        strSQL = strSQL & ",tb1.J200404 as tb1_J200404"
        strSQL = strSQL & ",tb1.J200405 as tb1_J200405"
        strSQL = strSQL & ",tb1.J200406 as tb1_J200406"
        strSQL = strSQL & ",tb1.J200407 as tb1_J200407"
        strSQL = strSQL & ",tb1.J200408 as tb1_J200408"
        strSQL = strSQL & ",tb1.J200409 as tb1_J200409"
        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204008 as tb1_J204008"
        strSQL = strSQL & ",tb1.J204009 as tb1_J204009"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204108 as tb1_J204108"
        strSQL = strSQL & ",tb1.J204109 as tb1_J204109"
        strSQL = strSQL & ",tb1.J204201 as tb1_J204201"
        strSQL = strSQL & ",tb1.J204202 as tb1_J204202"
        strSQL = strSQL & ",tb1.J204203 as tb1_J204203"
        strSQL = strSQL & ",tb1.J204204 as tb1_J204204"
        strSQL = strSQL & ",tb1.J204205 as tb1_J204205"
        strSQL = strSQL & ",tb1.J204206 as tb1_J204206"
        strSQL = strSQL & ",tb1.J204207 as tb1_J204207"
        strSQL = strSQL & ",tb1.J204208 as tb1_J204208"
        strSQL = strSQL & ",tb1.J204209 as tb1_J204209"
        strSQL = strSQL & ",tb1.J204701 as tb1_J204701"
        strSQL = strSQL & ",tb1.J204702 as tb1_J204702"
        strSQL = strSQL & ",tb1.J204703 as tb1_J204703"
        strSQL = strSQL & ",tb1.J204704 as tb1_J204704"
        strSQL = strSQL & ",tb1.J204705 as tb1_J204705"
        strSQL = strSQL & ",tb1.J204706 as tb1_J204706"
        strSQL = strSQL & ",tb1.J204707 as tb1_J204707"
        strSQL = strSQL & ",tb1.J204708 as tb1_J204708"
        strSQL = strSQL & ",tb1.J204709 as tb1_J204709"
        strSQL = strSQL & ",tb1.J204801 as tb1_J204801"
        strSQL = strSQL & ",tb1.J204802 as tb1_J204802"
        strSQL = strSQL & ",tb1.J204803 as tb1_J204803"
        strSQL = strSQL & ",tb1.J204804 as tb1_J204804"
        strSQL = strSQL & ",tb1.J204805 as tb1_J204805"
        strSQL = strSQL & ",tb1.J204806 as tb1_J204806"
        strSQL = strSQL & ",tb1.J204807 as tb1_J204807"
        strSQL = strSQL & ",tb1.J204808 as tb1_J204808"
        strSQL = strSQL & ",tb1.J204809 as tb1_J204809"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204408 as tb1_J204408"
        strSQL = strSQL & ",tb1.J204409 as tb1_J204409"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J204508 as tb1_J204508"
        strSQL = strSQL & ",tb1.J204509 as tb1_J204509"
        strSQL = strSQL & ",tb1.J2201 as tb1_J2201"
        strSQL = strSQL & ",tb1.J2202 as tb1_J2202"
        strSQL = strSQL & ",tb1.J2207 as tb1_J2207"
        strSQL = strSQL & ",tb1.J2208 as tb1_J2208"
        strSQL = strSQL & ",tb1.J2205 as tb1_J2205"
        strSQL = strSQL & ",tb1.J2211 as tb1_J2211"
        strSQL = strSQL & ",tb1.J2212 as tb1_J2212"
        strSQL = strSQL & ",tb1.J2217 as tb1_J2217"
        strSQL = strSQL & ",tb1.J2218 as tb1_J2218"
        strSQL = strSQL & ",tb1.J2215 as tb1_J2215"
        strSQL = strSQL & ",tb1.J2221 as tb1_J2221"
        strSQL = strSQL & " from JISY07001 as tb1"
        ' gikbn1 decides which rows qualify. With 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' qualifies. With 1, every insurer whose 保険者マスタ row for the same TCD and HCD has SEL = 1
        ' qualifies. The flag is embedded as a literal, so with gikbn1 = 1 the first branch reads
        ' '1 = 0' and is false. Any other value makes both branches false, nothing is updated, and
        ' the function still returns True.
        strSQL = strSQL & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" _
            & "  and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "  and " & " (" _
            & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and " & "  " & gikbn1.ToString() & " = 0" _
            & ") or ( " _
            & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" _
            & "  and " & "  " & gikbn1.ToString() & "= 1" _
            & "))" _
            & "  and " & " tb1.HCD between 001 and 299" _
            & "  and " & " tb1.DIV = " & "01 "
        ' Rebuilt from scratch for each row, starting with the UPDATE assignment inside the loop.
        Dim strSQL2 As String

        Try
            ' ExecuteSql2 supplies the OdbcDataReader that drives the loop. The per-row updates go
            ' through ExecuteSql instead.
            RsWk2 = db.ExecuteSql2(strSQL)
            ' When no rows match, the loop is skipped and the function still reports success.
            If RsWk2.HasRows = True Then
                Do While RsWk2.Read()
                    Dim wk_NENDO As Date = RsWk2("tb1_NENDO")  '年度
                    '82専有面積
                    Dim w_J2021 As Decimal = Refer2("JISY0812A", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & RsWk2("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RsWk2("tb1_TCD") & " And " & "HCD" & " = " & RsWk2("tb1_HCD"), "")
                    '82共用私有面積
                    Dim w_J2031 As Decimal = Refer2("JISY0812A", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & RsWk2("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RsWk2("tb1_TCD") & " And " & "HCD" & " = " & RsWk2("tb1_HCD"), "")

                    Dim w_J200101 As String = RsWk2("tb1_J200101")  '1.入園料(円)扶助認定
                    Dim w_J200102 As String = RsWk2("tb1_J200102")  '2.入会金(円)扶助認定
                    Dim w_J200103 As String = RsWk2("tb1_J200103")  '3.入居契約金(円)扶助認定
                    Dim w_J200104 As String = RsWk2("tb1_J200104")  '4.敷金(円)扶助認定
                    Dim w_J200105 As String = RsWk2("tb1_J200105")  '5.保証金(円)扶助認定
                    Dim w_J200106 As String = RsWk2("tb1_J200106")  '6.その他の入居一時金(円)扶助認定
                    Dim w_J200107 As String = RsWk2("tb1_J200107")  '7.非常用電源設備(円)扶助認定
                    Dim w_J200108 As String = RsWk2("tb1_J200108")  '8.緊急通報システム設備(円)扶助認定
                    Dim w_J200109 As String = RsWk2("tb1_J200109")  '(再掲)介護予防等利用居室(円)扶助認定

                    '権利金49自己資金以外の調達額（任意事業）
                    Dim w_J204101 As Decimal = RsWk2("tb1_J204101")  '1.入園料(円) 任意
                    ' Every amount column is assigned directly to a Decimal. Under Option Strict
                    ' Off, a DBNull in any of them raises InvalidCastException, which aborts the
                    ' whole run through the Catch below.
                    Dim w_J204102 As Decimal = RsWk2("tb1_J204102")  '2.入会金(円) 任意
                    Dim w_J204103 As Decimal = RsWk2("tb1_J204103")  '3.入居契約金(円) 任意
                    Dim w_J204104 As Decimal = RsWk2("tb1_J204104")  '4.敷金(円) 任意
                    Dim w_J204105 As Decimal = RsWk2("tb1_J204105")  '5.保証金(円) 任意
                    Dim w_J204106 As Decimal = RsWk2("tb1_J204106")  '6.その他の入居一時金(円) 任意
                    Dim w_J204107 As Decimal = RsWk2("tb1_J204107")   '7.非常用電源設備(円) 任意
                    Dim w_J204108 As Decimal = RsWk2("tb1_J204108")   '8.緊急通報システム設備(円) 任意
                    Dim w_J204109 As Decimal = RsWk2("tb1_J204109")  '(再掲)介護予防等利用居室(円) 任意
                    '権利金49自己資金以外の調達額（介護事業：介護保険）
                    Dim w_J204201 As Decimal = RsWk2("tb1_J204201")  '1.入園料(円) 介護
                    Dim w_J204202 As Decimal = RsWk2("tb1_J204202")  '2.入会金(円) 介護
                    Dim w_J204203 As Decimal = RsWk2("tb1_J204203")  '3.入居契約金(円) 介護
                    Dim w_J204204 As Decimal = RsWk2("tb1_J204204")  '4.敷金(円) 介護
                    Dim w_J204205 As Decimal = RsWk2("tb1_J204205")  '5.保証金(円) 介護
                    Dim w_J204206 As Decimal = RsWk2("tb1_J204206")  '6.その他の入居一時金(円) 介護
                    Dim w_J204207 As Decimal = RsWk2("tb1_J204207")  '7.非常用電源設備(円) 介護
                    Dim w_J204208 As Decimal = RsWk2("tb1_J204208")  '8.緊急通報システム設備(円) 介護
                    Dim w_J204209 As Decimal = RsWk2("tb1_J204209")  '(再掲)介護予防等利用居室(円) 介護
                    '権利金49自己資金以外の調達額（その他事業）
                    Dim w_J204701 As Decimal = RsWk2("tb1_J204701")  '1.入園料(円) その他1
                    Dim w_J204702 As Decimal = RsWk2("tb1_J204702")  '2.入会金(円) その他1
                    Dim w_J204703 As Decimal = RsWk2("tb1_J204703")  '3.入居契約金(円) その他1
                    Dim w_J204704 As Decimal = RsWk2("tb1_J204704")  '4.敷金(円) その他1
                    Dim w_J204705 As Decimal = RsWk2("tb1_J204705")  '5.保証金(円) その他1
                    Dim w_J204706 As Decimal = RsWk2("tb1_J204706")  '6.その他の入居一時金(円) その他1
                    Dim w_J204707 As Decimal = RsWk2("tb1_J204707")  '7.非常用電源設備(円) その他1
                    Dim w_J204708 As Decimal = RsWk2("tb1_J204708")  '8.緊急通報システム設備(円) その他1
                    Dim w_J204709 As Decimal = RsWk2("tb1_J204709")  '(再掲)介護予防等利用居室(円) その他1
                    '権利金49自己資金以外の調達額（その他事業）
                    Dim w_J204801 As Decimal = RsWk2("tb1_J204801")  '1.入園料(円) その他2
                    Dim w_J204802 As Decimal = RsWk2("tb1_J204802")  '2.入会金(円) その他2
                    Dim w_J204803 As Decimal = RsWk2("tb1_J204803")  '3.入居契約金(円) その他2
                    Dim w_J204804 As Decimal = RsWk2("tb1_J204804")  '4.敷金(円) その他2
                    Dim w_J204805 As Decimal = RsWk2("tb1_J204805")  '5.保証金(円) その他2
                    Dim w_J204806 As Decimal = RsWk2("tb1_J204806")  '6.その他の入居一時金(円) その他2
                    Dim w_J204807 As Decimal = RsWk2("tb1_J204807")  '7.非常用電源設備(円) その他2
                    Dim w_J204808 As Decimal = RsWk2("tb1_J204808")  '8.緊急通報システム設備(円) その他2
                    Dim w_J204809 As Decimal = RsWk2("tb1_J204809")  '(再掲)介護予防等利用居室(円) その他2
                    '権利金49自己資金以外の調達額（非保険）
                    Dim w_J204401 As Decimal = RsWk2("tb1_J204401")  '1.入園料(円) 
                    Dim w_J204402 As Decimal = RsWk2("tb1_J204402")  '2.入会金(円) 
                    Dim w_J204403 As Decimal = RsWk2("tb1_J204403")  '3.入居契約金(円) 
                    Dim w_J204404 As Decimal = RsWk2("tb1_J204404")  '4.敷金(円) 
                    Dim w_J204405 As Decimal = RsWk2("tb1_J204405")  '5.保証金(円) 
                    Dim w_J204406 As Decimal = RsWk2("tb1_J204406")  '6.その他の入居一時金(円) 
                    Dim w_J204407 As Decimal = RsWk2("tb1_J204407")   '7.非常用電源設備(円) 
                    Dim w_J204408 As Decimal = RsWk2("tb1_J204408")   '8.緊急通報システム設備(円) 
                    Dim w_J204409 As Decimal = RsWk2("tb1_J204409")  '(再掲)介護予防等利用居室(円) 
                    '権利金49自己資金以外の調達額（再掲）
                    Dim w_J204501 As Decimal = RsWk2("tb1_J204501")  '1.入園料(円) 再掲
                    Dim w_J204502 As Decimal = RsWk2("tb1_J204502")  '2.入会金(円) 再掲
                    Dim w_J204503 As Decimal = RsWk2("tb1_J204503")  '3.入居契約金(円) 再掲
                    Dim w_J204504 As Decimal = RsWk2("tb1_J204504")  '4.敷金(円) 再掲
                    Dim w_J204505 As Decimal = RsWk2("tb1_J204505")  '5.保証金(円) 再掲
                    Dim w_J204506 As Decimal = RsWk2("tb1_J204506")  '6.その他の入居一時金(円) 再掲
                    Dim w_J204507 As Decimal = RsWk2("tb1_J204507")  '7.非常用電源設備(円) 再掲
                    Dim w_J204508 As Decimal = RsWk2("tb1_J204508")  '8.緊急通報システム設備(円) 再掲
                    Dim w_J204509 As Decimal = RsWk2("tb1_J204509")  '(再掲)介護予防等利用居室(円) 再掲

                    '権利金49Ｍ入居一時金－帳票用(49)住居費１）一時金その他
                    Dim w_一時金その他 As Decimal = w_J204101 + w_J204102 + w_J204103 + w_J204104 + w_J204105 + w_J204106 + w_J204107 + w_J204108 + w_J204109
                    '権利金49Ｍ入居一時金－帳票用(49)住居費２）一時金（再掲）
                    Dim w_一時金再掲 As Decimal = w_J204501 + w_J204502 + w_J204503 + w_J204504 + w_J204505 + w_J204506 + w_J204507 + w_J204508 + w_J204509
                    '権利金49Ｍ入居一時金－帳票用(49)住居費
                    strSQL2 = "UPDATE JISY07001 SET "
                    ' J2021 and J2031 are written from the two Refer2 results computed above, each
                    ' against JISY0812A with this row's NENDO, TCD and HCD. As plain arithmetic,
                    ' the J2021 expression with J0011 = 100, J0015 = 20, J0071 = 50, J0075 = 10
                    ' and J0171 = J0175 = 0 comes to 120.
                    strSQL2 += " J2021 =  " & w_J2021
                    strSQL2 += ",J2031 =  " & w_J2031
                    '82専有面積,82共用私有面積,

                    strSQL2 += ",J2201 =  " & w_J204101 + w_J204102 + w_J204103 + w_J204104 + w_J204105 + w_J204106 + w_J204107 + w_J204108 + w_J204109
                    ' J2202, J2207 and J2208 follow the same pattern for the 2042, 2047 and 2048
                    ' column groups, giving one summed total per group.
                    strSQL2 += ",J2202 =  " & w_J204201 + w_J204202 + w_J204203 + w_J204204 + w_J204205 + w_J204206 + w_J204207 + w_J204208 + w_J204209
                    strSQL2 += ",J2207 =  " & w_J204701 + w_J204702 + w_J204703 + w_J204704 + w_J204705 + w_J204706 + w_J204707 + w_J204708 + w_J204709
                    strSQL2 += ",J2208 =  " & w_J204801 + w_J204802 + w_J204803 + w_J204804 + w_J204805 + w_J204806 + w_J204807 + w_J204808 + w_J204809

                    ' Sums the 2045 group, so the value written equals w_一時金再掲.
                    strSQL2 += ",J2205 =  " & w_J204501 + w_J204502 + w_J204503 + w_J204504 + w_J204505 + w_J204506 + w_J204507 + w_J204508 + w_J204509
                    ' Adds both area figures to the same total written to J2201. For example,
                    ' J2021 = 120, J2031 = 30 and a 1500 total give 1650. J2215 on the next line
                    ' does the same with the J2205 total.
                    strSQL2 += ",J2211 =  " & w_J2021 + w_J2031 + w_一時金その他
                    strSQL2 += ",J2215 =  " & w_J2021 + w_J2031 + w_一時金再掲

                    ' A third Refer2 call passes the expression J0063+J0123 with the same row
                    ' condition, and its result is concatenated into the statement as returned.
                    strSQL2 += ",J2221 =  " & Refer2("JISY0812A", "J0063+J0123", "NENDO = '" & RsWk2("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RsWk2("tb1_TCD") & " And " & "HCD" & " = " & RsWk2("tb1_HCD"), "")

                    ' PKSEQ from the current reader row keys the UPDATE. Each statement therefore
                    ' changes only the row just read, even when gikbn1 = 1 selects rows for many
                    ' insurers.
                    strSQL2 += " where PKSEQ = " & RsWk2("tb1_PKSEQ") & ";"
                    ' Rows are written one statement at a time inside the loop. Statements
                    ' executed before a failure are not undone by this function.
                    db.ExecuteSql(strSQL2)
                Loop
            End If
            ' Reached only after the reader has been read to the end without error.
            J06002更51 = True
        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' InnerException, so the caller can tell which update routine failed.
            Throw New Exception("J06002更51 " & ex.Message(), ex)
        Finally
            ' Disposes the reader on both success and failure. The Nothing check covers the case
            ' where ExecuteSql2 throws before RsWk2 is assigned.
            If RsWk2 IsNot Nothing Then RsWk2.Dispose()
        End Try
    End Function
End Class
