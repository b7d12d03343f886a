' Recomputes the summary columns of JISY07002 rows for the year and prefecture held in gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J06001更52 selects the matching DIV 00 rows and works on one row at a time. For
' each row it sums the row's nine-part column groups and adds figures fetched through Refer2 and
' Refer from JISY0813, JISY0814 and JISY07001 for the same NENDO, TCD and HCD. It then writes the
' results back with an UPDATE keyed on PKSEQ. The J3xxx targets draw on JISY0813, the J4xxx
' targets on JISY0814, and the J5xxx targets combine both with JISY07001. The globals gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ go straight into the WHERE clause, so they must hold the target
' values before the call.
Imports System.Web
Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' Selects the qualifying JISY07002 rows and issues one UPDATE per row. gikbn1 picks the rows:
    ''' 0 limits the work to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every HCD whose 保険者マスタ SEL
    ''' is 1. Any other value matches no rows, so nothing is updated and the method still returns
    ''' True. The method never returns False: it either returns True or throws.
    ''' </summary>
    Public Function J06001更52(gikbn1 As Integer) As Boolean
        ' Kept outside the Try so the Finally block can dispose the reader whether the loop
        ' finishes or throws.
        Dim odj As OdbcDataReader = Nothing
        ' Becomes True only after every row has been updated; on any error the Catch rethrows
        ' before this value is used.
        Dim bRtn As Boolean = False
        Dim W_SQL As String = ""
        ' Every column is aliased with a tb1_ prefix, and the odj.Item lookups below use those
        ' aliases. Renaming or dropping a column here means changing the matching lookup, or that
        ' lookup fails at run time.
        W_SQL = "select "
        W_SQL = W_SQL & " tb1.PKSEQ as tb1_PKSEQ"
        W_SQL = W_SQL & ",tb1.NENDO as tb1_NENDO"
        W_SQL = W_SQL & ",tb1.TUKI as tb1_TUKI"
        W_SQL = W_SQL & ",tb1.TCD as tb1_TCD"
        W_SQL = W_SQL & ",tb1.HCD as tb1_HCD"
        W_SQL = W_SQL & ",tb1.DIV as tb1_DIV"
        W_SQL = W_SQL & ",tb1.CHKKEY as tb1_CHKKEY"
        W_SQL = W_SQL & ",tb1.J3021 as tb1_J3021"
        W_SQL = W_SQL & ",tb1.J3031 as tb1_J3031"
        W_SQL = W_SQL & ",tb1.J300101 as tb1_J300101"
        W_SQL = W_SQL & ",tb1.J300102 as tb1_J300102"
        W_SQL = W_SQL & ",tb1.J300103 as tb1_J300103"
        W_SQL = W_SQL & ",tb1.J300104 as tb1_J300104"
        W_SQL = W_SQL & ",tb1.J300105 as tb1_J300105"
        W_SQL = W_SQL & ",tb1.J300106 as tb1_J300106"
        W_SQL = W_SQL & ",tb1.J300107 as tb1_J300107"
        W_SQL = W_SQL & ",tb1.J300108 as tb1_J300108"
        W_SQL = W_SQL & ",tb1.J300109 as tb1_J300109"
        W_SQL = W_SQL & ",tb1.J300201 as tb1_J300201"
        W_SQL = W_SQL & ",tb1.J300202 as tb1_J300202"
        W_SQL = W_SQL & ",tb1.J300203 as tb1_J300203"
        W_SQL = W_SQL & ",tb1.J300204 as tb1_J300204"
        W_SQL = W_SQL & ",tb1.J300205 as tb1_J300205"
        W_SQL = W_SQL & ",tb1.J300206 as tb1_J300206"
        W_SQL = W_SQL & ",tb1.J300207 as tb1_J300207"
        W_SQL = W_SQL & ",tb1.J300208 as tb1_J300208"
        W_SQL = W_SQL & ",tb1.J300209 as tb1_J300209"
        W_SQL = W_SQL & ",tb1.J300301 as tb1_J300301"
        W_SQL = W_SQL & ",tb1.J300302 as tb1_J300302"
        W_SQL = W_SQL & ",tb1.J300303 as tb1_J300303"
        W_SQL = W_SQL & ",tb1.J300304 as tb1_J300304"
        W_SQL = W_SQL & ",tb1.J300305 as tb1_J300305"
        W_SQL = W_SQL & ",tb1.J300306 as tb1_J300306"
        W_SQL = W_SQL & ",tb1.J300307 as tb1_J300307"
        W_SQL = W_SQL & ",tb1.J300308 as tb1_J300308"
        W_SQL = W_SQL & ",tb1.J300309 as tb1_J300309"
        W_SQL = W_SQL & ",tb1.J300401 as tb1_J300401"
        W_SQL = W_SQL & ",tb1.J300402 as tb1_J300402"
        W_SQL = W_SQL & ",tb1.J300403 as tb1_J300403"
        W_SQL = W_SQL & ",tb1.J300404 as tb1_J300404"
        W_SQL = W_SQL & ",tb1.J300405 as tb1_J300405"
        W_SQL = W_SQL & ",tb1.J300406 as tb1_J300406"
        W_SQL = W_SQL & ",tb1.J300407 as tb1_J300407"
        W_SQL = W_SQL & ",tb1.J300408 as tb1_J300408"
        W_SQL = W_SQL & ",tb1.J300409 as tb1_J300409"
        ' The J3040xx through J3045xx groups hold nine values each, suffixes 01 to 09. Several of
        ' these groups are summed below into a single J32xx target column.
        W_SQL = W_SQL & ",tb1.J304001 as tb1_J304001"
        W_SQL = W_SQL & ",tb1.J304002 as tb1_J304002"
        W_SQL = W_SQL & ",tb1.J304003 as tb1_J304003"
        W_SQL = W_SQL & ",tb1.J304004 as tb1_J304004"
        W_SQL = W_SQL & ",tb1.J304005 as tb1_J304005"
        W_SQL = W_SQL & ",tb1.J304006 as tb1_J304006"
        W_SQL = W_SQL & ",tb1.J304007 as tb1_J304007"
        W_SQL = W_SQL & ",tb1.J304008 as tb1_J304008"
        W_SQL = W_SQL & ",tb1.J304009 as tb1_J304009"
        W_SQL = W_SQL & ",tb1.J304101 as tb1_J304101"
        W_SQL = W_SQL & ",tb1.J304102 as tb1_J304102"
        W_SQL = W_SQL & ",tb1.J304103 as tb1_J304103"
        W_SQL = W_SQL & ",tb1.J304104 as tb1_J304104"
        W_SQL = W_SQL & ",tb1.J304105 as tb1_J304105"
        W_SQL = W_SQL & ",tb1.J304106 as tb1_J304106"
        W_SQL = W_SQL & ",tb1.J304107 as tb1_J304107"
        W_SQL = W_SQL & ",tb1.J304108 as tb1_J304108"
        W_SQL = W_SQL & ",tb1.J304109 as tb1_J304109"
        W_SQL = W_SQL & ",tb1.J304201 as tb1_J304201"
        W_SQL = W_SQL & ",tb1.J304202 as tb1_J304202"
        W_SQL = W_SQL & ",tb1.J304203 as tb1_J304203"
        W_SQL = W_SQL & ",tb1.J304204 as tb1_J304204"
        W_SQL = W_SQL & ",tb1.J304205 as tb1_J304205"
        W_SQL = W_SQL & ",tb1.J304206 as tb1_J304206"
        W_SQL = W_SQL & ",tb1.J304207 as tb1_J304207"
        W_SQL = W_SQL & ",tb1.J304208 as tb1_J304208"
        W_SQL = W_SQL & ",tb1.J304209 as tb1_J304209"
        W_SQL = W_SQL & ",tb1.J304701 as tb1_J304701"
        W_SQL = W_SQL & ",tb1.J304702 as tb1_J304702"
        W_SQL = W_SQL & ",tb1.J304703 as tb1_J304703"
        W_SQL = W_SQL & ",tb1.J304704 as tb1_J304704"
        W_SQL = W_SQL & ",tb1.J304705 as tb1_J304705"
        W_SQL = W_SQL & ",tb1.J304706 as tb1_J304706"
        W_SQL = W_SQL & ",tb1.J304707 as tb1_J304707"
        W_SQL = W_SQL & ",tb1.J304708 as tb1_J304708"
        W_SQL = W_SQL & ",tb1.J304709 as tb1_J304709"
        W_SQL = W_SQL & ",tb1.J304801 as tb1_J304801"
        W_SQL = W_SQL & ",tb1.J304802 as tb1_J304802"
        W_SQL = W_SQL & ",tb1.J304803 as tb1_J304803"
        W_SQL = W_SQL & ",tb1.J304804 as tb1_J304804"
        W_SQL = W_SQL & ",tb1.J304805 as tb1_J304805"
        W_SQL = W_SQL & ",tb1.J304806 as tb1_J304806"
        W_SQL = W_SQL & ",tb1.J304807 as tb1_J304807"
        W_SQL = W_SQL & ",tb1.J304808 as tb1_J304808"
        W_SQL = W_SQL & ",tb1.J304809 as tb1_J304809"
        W_SQL = W_SQL & ",tb1.J304401 as tb1_J304401"
        W_SQL = W_SQL & ",tb1.J304402 as tb1_J304402"
        W_SQL = W_SQL & ",tb1.J304403 as tb1_J304403"
        W_SQL = W_SQL & ",tb1.J304404 as tb1_J304404"
        W_SQL = W_SQL & ",tb1.J304405 as tb1_J304405"
        W_SQL = W_SQL & ",tb1.J304406 as tb1_J304406"
        W_SQL = W_SQL & ",tb1.J304407 as tb1_J304407"
        W_SQL = W_SQL & ",tb1.J304408 as tb1_J304408"
        W_SQL = W_SQL & ",tb1.J304409 as tb1_J304409"
        W_SQL = W_SQL & ",tb1.J304501 as tb1_J304501"
        W_SQL = W_SQL & ",tb1.J304502 as tb1_J304502"
        W_SQL = W_SQL & ",tb1.J304503 as tb1_J304503"
        W_SQL = W_SQL & ",tb1.J304504 as tb1_J304504"
        W_SQL = W_SQL & ",tb1.J304505 as tb1_J304505"
        W_SQL = W_SQL & ",tb1.J304506 as tb1_J304506"
        W_SQL = W_SQL & ",tb1.J304507 as tb1_J304507"
        W_SQL = W_SQL & ",tb1.J304508 as tb1_J304508"
        W_SQL = W_SQL & ",tb1.J304509 as tb1_J304509"
        ' These J32xx summary columns are selected, but the loop reads only J3212, J3217 and J3218
        ' from them. The others are overwritten by the UPDATE.
        W_SQL = W_SQL & ",tb1.J3201 as tb1_J3201"
        W_SQL = W_SQL & ",tb1.J3202 as tb1_J3202"
        W_SQL = W_SQL & ",tb1.J3207 as tb1_J3207"
        W_SQL = W_SQL & ",tb1.J3208 as tb1_J3208"
        W_SQL = W_SQL & ",tb1.J3205 as tb1_J3205"
        W_SQL = W_SQL & ",tb1.J3211 as tb1_J3211"
        W_SQL = W_SQL & ",tb1.J3212 as tb1_J3212"
        W_SQL = W_SQL & ",tb1.J3217 as tb1_J3217"
        W_SQL = W_SQL & ",tb1.J3218 as tb1_J3218"
        W_SQL = W_SQL & ",tb1.J3215 as tb1_J3215"
        W_SQL = W_SQL & ",tb1.J3221 as tb1_J3221"
        W_SQL = W_SQL & ",tb1.J4021 as tb1_J4021"
        W_SQL = W_SQL & ",tb1.J4031 as tb1_J4031"
        W_SQL = W_SQL & ",tb1.J400101 as tb1_J400101"
        W_SQL = W_SQL & ",tb1.J400102 as tb1_J400102"
        W_SQL = W_SQL & ",tb1.J400103 as tb1_J400103"
        W_SQL = W_SQL & ",tb1.J400104 as tb1_J400104"
        W_SQL = W_SQL & ",tb1.J400105 as tb1_J400105"
        W_SQL = W_SQL & ",tb1.J400106 as tb1_J400106"
        W_SQL = W_SQL & ",tb1.J400107 as tb1_J400107"
        W_SQL = W_SQL & ",tb1.J400108 as tb1_J400108"
        W_SQL = W_SQL & ",tb1.J400109 as tb1_J400109"
        W_SQL = W_SQL & ",tb1.J400201 as tb1_J400201"
        W_SQL = W_SQL & ",tb1.J400202 as tb1_J400202"
        W_SQL = W_SQL & ",tb1.J400203 as tb1_J400203"
        W_SQL = W_SQL & ",tb1.J400204 as tb1_J400204"
        W_SQL = W_SQL & ",tb1.J400205 as tb1_J400205"
        W_SQL = W_SQL & ",tb1.J400206 as tb1_J400206"
        W_SQL = W_SQL & ",tb1.J400207 as tb1_J400207"
        W_SQL = W_SQL & ",tb1.J400208 as tb1_J400208"
        W_SQL = W_SQL & ",tb1.J400209 as tb1_J400209"
        W_SQL = W_SQL & ",tb1.J400301 as tb1_J400301"
        W_SQL = W_SQL & ",tb1.J400302 as tb1_J400302"
        W_SQL = W_SQL & ",tb1.J400303 as tb1_J400303"
        W_SQL = W_SQL & ",tb1.J400304 as tb1_J400304"
        W_SQL = W_SQL & ",tb1.J400305 as tb1_J400305"
        W_SQL = W_SQL & ",tb1.J400306 as tb1_J400306"
        W_SQL = W_SQL & ",tb1.J400307 as tb1_J400307"
        W_SQL = W_SQL & ",tb1.J400308 as tb1_J400308"
        W_SQL = W_SQL & ",tb1.J400309 as tb1_J400309"
        W_SQL = W_SQL & ",tb1.J400401 as tb1_J400401"
        W_SQL = W_SQL & ",tb1.J400402 as tb1_J400402"
        W_SQL = W_SQL & ",tb1.J400403 as tb1_J400403"
        W_SQL = W_SQL & ",tb1.J400404 as tb1_J400404"
        W_SQL = W_SQL & ",tb1.J400405 as tb1_J400405"
        W_SQL = W_SQL & ",tb1.J400406 as tb1_J400406"
        W_SQL = W_SQL & ",tb1.J400407 as tb1_J400407"
        W_SQL = W_SQL & ",tb1.J400408 as tb1_J400408"
        W_SQL = W_SQL & ",tb1.J400409 as tb1_J400409"
        ' The J4040xx to J4045xx groups mirror the J304 groups above. They feed the J42xx targets
        ' in the same way.
        W_SQL = W_SQL & ",tb1.J404001 as tb1_J404001"
        W_SQL = W_SQL & ",tb1.J404002 as tb1_J404002"
        W_SQL = W_SQL & ",tb1.J404003 as tb1_J404003"
        W_SQL = W_SQL & ",tb1.J404004 as tb1_J404004"
        W_SQL = W_SQL & ",tb1.J404005 as tb1_J404005"
        W_SQL = W_SQL & ",tb1.J404006 as tb1_J404006"
        W_SQL = W_SQL & ",tb1.J404007 as tb1_J404007"
        W_SQL = W_SQL & ",tb1.J404008 as tb1_J404008"
        W_SQL = W_SQL & ",tb1.J404009 as tb1_J404009"
        W_SQL = W_SQL & ",tb1.J404101 as tb1_J404101"
        W_SQL = W_SQL & ",tb1.J404102 as tb1_J404102"
        W_SQL = W_SQL & ",tb1.J404103 as tb1_J404103"
        W_SQL = W_SQL & ",tb1.J404104 as tb1_J404104"
        W_SQL = W_SQL & ",tb1.J404105 as tb1_J404105"
        W_SQL = W_SQL & ",tb1.J404106 as tb1_J404106"
        W_SQL = W_SQL & ",tb1.J404107 as tb1_J404107"
        W_SQL = W_SQL & ",tb1.J404108 as tb1_J404108"
        W_SQL = W_SQL & ",tb1.J404109 as tb1_J404109"
        W_SQL = W_SQL & ",tb1.J404201 as tb1_J404201"
        W_SQL = W_SQL & ",tb1.J404202 as tb1_J404202"
        W_SQL = W_SQL & ",tb1.J404203 as tb1_J404203"
        W_SQL = W_SQL & ",tb1.J404204 as tb1_J404204"
        W_SQL = W_SQL & ",tb1.J404205 as tb1_J404205"
        W_SQL = W_SQL & ",tb1.J404206 as tb1_J404206"
        W_SQL = W_SQL & ",tb1.J404207 as tb1_J404207"
        W_SQL = W_SQL & ",tb1.J404208 as tb1_J404208"
        W_SQL = W_SQL & ",tb1.J404209 as tb1_J404209"
        W_SQL = W_SQL & ",tb1.J404701 as tb1_J404701"
        W_SQL = W_SQL & ",tb1.J404702 as tb1_J404702"
        W_SQL = W_SQL & ",tb1.J404703 as tb1_J404703"
        W_SQL = W_SQL & ",tb1.J404704 as tb1_J404704"
        W_SQL = W_SQL & ",tb1.J404705 as tb1_J404705"
        W_SQL = W_SQL & ",tb1.J404706 as tb1_J404706"
        W_SQL = W_SQL & ",tb1.J404707 as tb1_J404707"
        W_SQL = W_SQL & ",tb1.J404708 as tb1_J404708"
        W_SQL = W_SQL & ",tb1.J404709 as tb1_J404709"
        W_SQL = W_SQL & ",tb1.J404801 as tb1_J404801"
        W_SQL = W_SQL & ",tb1.J404802 as tb1_J404802"
        W_SQL = W_SQL & ",tb1.J404803 as tb1_J404803"
        W_SQL = W_SQL & ",tb1.J404804 as tb1_J404804"
        W_SQL = W_SQL & ",tb1.J404805 as tb1_J404805"
        W_SQL = W_SQL & ",tb1.J404806 as tb1_J404806"
        W_SQL = W_SQL & ",tb1.J404807 as tb1_J404807"
        W_SQL = W_SQL & ",tb1.J404808 as tb1_J404808"
        W_SQL = W_SQL & ",tb1.J404809 as tb1_J404809"
        W_SQL = W_SQL & ",tb1.J404401 as tb1_J404401"
        W_SQL = W_SQL & ",tb1.J404402 as tb1_J404402"
        W_SQL = W_SQL & ",tb1.J404403 as tb1_J404403"
        W_SQL = W_SQL & ",tb1.J404404 as tb1_J404404"
        W_SQL = W_SQL & ",tb1.J404405 as tb1_J404405"
        W_SQL = W_SQL & ",tb1.J404406 as tb1_J404406"
        W_SQL = W_SQL & ",tb1.J404407 as tb1_J404407"
        W_SQL = W_SQL & ",tb1.J404408 as tb1_J404408"
        W_SQL = W_SQL & ",tb1.J404409 as tb1_J404409"
        W_SQL = W_SQL & ",tb1.J404501 as tb1_J404501"
        W_SQL = W_SQL & ",tb1.J404502 as tb1_J404502"
        W_SQL = W_SQL & ",tb1.J404503 as tb1_J404503"
        W_SQL = W_SQL & ",tb1.J404504 as tb1_J404504"
        W_SQL = W_SQL & ",tb1.J404505 as tb1_J404505"
        W_SQL = W_SQL & ",tb1.J404506 as tb1_J404506"
        W_SQL = W_SQL & ",tb1.J404507 as tb1_J404507"
        W_SQL = W_SQL & ",tb1.J404508 as tb1_J404508"
        W_SQL = W_SQL & ",tb1.J404509 as tb1_J404509"
        W_SQL = W_SQL & ",tb1.J4201 as tb1_J4201"
        W_SQL = W_SQL & ",tb1.J4202 as tb1_J4202"
        W_SQL = W_SQL & ",tb1.J4207 as tb1_J4207"
        W_SQL = W_SQL & ",tb1.J4208 as tb1_J4208"
        W_SQL = W_SQL & ",tb1.J4205 as tb1_J4205"
        W_SQL = W_SQL & ",tb1.J4211 as tb1_J4211"
        W_SQL = W_SQL & ",tb1.J4212 as tb1_J4212"
        W_SQL = W_SQL & ",tb1.J4217 as tb1_J4217"
        W_SQL = W_SQL & ",tb1.J4218 as tb1_J4218"
        W_SQL = W_SQL & ",tb1.J4215 as tb1_J4215"
        W_SQL = W_SQL & ",tb1.J4221 as tb1_J4221"
        W_SQL = W_SQL & ",tb1.J5211 as tb1_J5211"
        W_SQL = W_SQL & ",tb1.J5212 as tb1_J5212"
        W_SQL = W_SQL & ",tb1.J5217 as tb1_J5217"
        W_SQL = W_SQL & ",tb1.J5219 as tb1_J5219"
        W_SQL = W_SQL & ",tb1.J5215 as tb1_J5215"
        W_SQL = W_SQL & ",tb1.J5213 as tb1_J5213"
        W_SQL = W_SQL & ",tb1.J5218 as tb1_J5218"
        W_SQL = W_SQL & ",tb1.J5220 as tb1_J5220"
        ' J1191 to J4191 are added together into J5191 by the UPDATE.
        W_SQL = W_SQL & ",tb1.J1191 as tb1_J1191"
        W_SQL = W_SQL & ",tb1.J2191 as tb1_J2191"
        W_SQL = W_SQL & ",tb1.J3191 as tb1_J3191"
        W_SQL = W_SQL & ",tb1.J4191 as tb1_J4191"
        W_SQL = W_SQL & ",tb1.J5191 as tb1_J5191"
        W_SQL = W_SQL & " from JISY07002 as tb1"
        W_SQL = W_SQL & "  where "
        ' NENDO is compared as a quoted literal, while TCD and HCD are compared as unquoted
        ' numbers. The Refer2 conditions below follow the same quoting.
        W_SQL = W_SQL & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        W_SQL = W_SQL & " and "
        W_SQL = W_SQL & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        W_SQL = W_SQL & " and "
        ' gikbn1 is embedded as a literal, so one of the two branches always reduces to a constant
        ' test. With gikbn1 = 0, the text becomes "HCD = n and 0 = 0", which keeps only
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ's row. The second branch becomes "... = 1 and 0 = 1" and is false. With
        ' gikbn1 = 1 the roles swap, and every HCD flagged SEL = 1 in 保険者マスタ under the same TCD
        ' qualifies.
        W_SQL = W_SQL & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        W_SQL = W_SQL & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD" & " " _
       & " and " & " " _
       & "HCD = tb1.HCD)  = 1" & " " _
       & " and " & " " _
       & " " & gikbn1.ToString & "= 1))"

        W_SQL = W_SQL & " and "
        ' The leading zeros are numeric literals, so the range is 1 to 299 inclusive. It applies
        ' on top of the gikbn1 choice.
        W_SQL = W_SQL & " tb1.HCD between 001 and 299"
        W_SQL = W_SQL & " and "
        ' DIV = 00 is the number 0. The JISY07001 lookups in the loop use the same DIV = 00
        ' filter, so both sides refer to the same division.
        W_SQL = W_SQL & " tb1.DIV = 00 "
        Try
            odj = db.ExecuteSql2(W_SQL)
            ' With no matching rows the loop is skipped, and the method still reports True.
            If odj.HasRows = True Then
                Do While odj.Read
                    Dim wkNENDO As Date = odj.Item("tb1_NENDO")

                    ' These three JISY07001 values are the divisors for the J5213, J5218 and J5220
                    ' ratios written at the end of the UPDATE.
                    Dim I0011MasterKIGEN As Decimal = Refer2("JISY07001", "J0011", "NENDO = '" & odj.Item("tb1_NENDO") & "' And TCD = " & odj.Item("tb1_TCD") & " And HCD = " & odj.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim I0015MasterKIGEN As Decimal = Refer2("JISY07001", "J0015", "NENDO = '" & odj.Item("tb1_NENDO") & "' And TCD = " & odj.Item("tb1_TCD") & " And HCD = " & odj.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim I0022MasterKIGEN As Decimal = Refer2("JISY07001", "J0022", "NENDO = '" & odj.Item("tb1_NENDO") & "' And TCD = " & odj.Item("tb1_TCD") & " And HCD = " & odj.Item("tb1_HCD") & " And DIV = 00", "")
                    '****************************************************************
                    '***　指定料金の取得 
                    '***
                    Dim J30021MasterSITEI As Decimal = Refer2("JISY0813", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & odj.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odj.Item("tb1_TCD") & " And " & "HCD" & " = " & odj.Item("tb1_HCD"), "")
                    ' Each Refer2 call passes an arithmetic expression over JISY0813 columns plus
                    ' a NENDO/TCD/HCD condition without any DIV filter. The two results are stored
                    ' in J3021 and J3031. Both also go into J34Gokei and J3215Total.
                    Dim J30021MasterSITEIGK As Decimal = Refer2("JISY0813", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & odj.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odj.Item("tb1_TCD") & " And " & "HCD" & " = " & odj.Item("tb1_HCD"), "")
                    Dim J3201TOKYUSHASU As String = odj.Item("tb1_J300101")
                    Dim J3202TOKYUSHASU As String = odj.Item("tb1_J300102")
                    Dim J3203TOKYUSHASU As String = odj.Item("tb1_J300103")
                    Dim J3204TOKYUSHASU As String = odj.Item("tb1_J300104")
                    Dim J3205TOKYUSHASU As String = odj.Item("tb1_J300105")
                    Dim J3206TOKYUSHASU As String = odj.Item("tb1_J300106")
                    Dim J3207TOKYUSHASU As String = odj.Item("tb1_J300107")
                    Dim J3208TOKYUSHASU As String = odj.Item("tb1_J300108")
                    Dim J3209TOKYUSHASU As String = odj.Item("tb1_J300109")

                    ' The group read from J304101–J304109 is summed into J34Total, which is
                    ' written to J3201.
                    Dim J34101 As Decimal = odj.Item("tb1_J304101")
                    Dim J34102 As Decimal = odj.Item("tb1_J304102")
                    Dim J34103 As Decimal = odj.Item("tb1_J304103")
                    Dim J34104 As Decimal = odj.Item("tb1_J304104")
                    Dim J34105 As Decimal = odj.Item("tb1_J304105")
                    Dim J34106 As Decimal = odj.Item("tb1_J304106")
                    Dim J34107 As Decimal = odj.Item("tb1_J304107")
                    Dim J34108 As Decimal = odj.Item("tb1_J304108")
                    Dim J34109 As Decimal = odj.Item("tb1_J304109")

                    ' The group from J304201–J304209 is summed inline in the UPDATE into J3202.
                    Dim J34201 As Decimal = odj.Item("tb1_J304201")
                    Dim J34202 As Decimal = odj.Item("tb1_J304202")
                    Dim J34203 As Decimal = odj.Item("tb1_J304203")
                    Dim J34204 As Decimal = odj.Item("tb1_J304204")
                    Dim J34205 As Decimal = odj.Item("tb1_J304205")
                    Dim J34206 As Decimal = odj.Item("tb1_J304206")
                    Dim J34207 As Decimal = odj.Item("tb1_J304207")
                    Dim J34208 As Decimal = odj.Item("tb1_J304208")
                    Dim J34209 As Decimal = odj.Item("tb1_J304209")

                    ' The group from J304701–J304709 is summed inline in the UPDATE into J3207.
                    Dim J34701 As Decimal = odj.Item("tb1_J304701")
                    Dim J34702 As Decimal = odj.Item("tb1_J304702")
                    Dim J34703 As Decimal = odj.Item("tb1_J304703")
                    Dim J34704 As Decimal = odj.Item("tb1_J304704")
                    Dim J34705 As Decimal = odj.Item("tb1_J304705")
                    Dim J34706 As Decimal = odj.Item("tb1_J304706")
                    Dim J34707 As Decimal = odj.Item("tb1_J304707")
                    Dim J34708 As Decimal = odj.Item("tb1_J304708")
                    Dim J34709 As Decimal = odj.Item("tb1_J304709")

                    ' The group from J304801–J304809 is summed inline in the UPDATE into J3208.
                    Dim J34801 As Decimal = odj.Item("tb1_J304801")
                    Dim J34802 As Decimal = odj.Item("tb1_J304802")
                    Dim J34803 As Decimal = odj.Item("tb1_J304803")
                    Dim J34804 As Decimal = odj.Item("tb1_J304804")
                    Dim J34805 As Decimal = odj.Item("tb1_J304805")
                    Dim J34806 As Decimal = odj.Item("tb1_J304806")
                    Dim J34807 As Decimal = odj.Item("tb1_J304807")
                    Dim J34808 As Decimal = odj.Item("tb1_J304808")
                    Dim J34809 As Decimal = odj.Item("tb1_J304809")

                    Dim J34401 As Decimal = odj.Item("tb1_J304401")
                    Dim J34402 As Decimal = odj.Item("tb1_J304402")
                    Dim J34403 As Decimal = odj.Item("tb1_J304403")
                    Dim J34404 As Decimal = odj.Item("tb1_J304404")
                    Dim J34405 As Decimal = odj.Item("tb1_J304405")
                    Dim J34406 As Decimal = odj.Item("tb1_J304406")
                    Dim J34407 As Decimal = odj.Item("tb1_J304407")
                    Dim J34408 As Decimal = odj.Item("tb1_J304408")
                    Dim J34409 As Decimal = odj.Item("tb1_J304409")

                    ' The group from J304501–J304509 is summed into J34GaiTotal. That total goes
                    ' to J3205 and into J3215Total.
                    Dim J34501 As Decimal = odj.Item("tb1_J304501")
                    Dim J34502 As Decimal = odj.Item("tb1_J304502")
                    Dim J34503 As Decimal = odj.Item("tb1_J304503")
                    Dim J34504 As Decimal = odj.Item("tb1_J304504")
                    Dim J34505 As Decimal = odj.Item("tb1_J304505")
                    Dim J34506 As Decimal = odj.Item("tb1_J304506")
                    Dim J34507 As Decimal = odj.Item("tb1_J304507")
                    Dim J34508 As Decimal = odj.Item("tb1_J304508")
                    Dim J34509 As Decimal = odj.Item("tb1_J304509")

                    ' Worked example: if each of J304101 to J304109 holds 10, then J34Total = 90.
                    Dim J34Total As Decimal = J34101 + J34102 + J34103 + J34104 + J34105 + J34106 + J34107 + J34108 + J34109
                    Dim J34GaiTotal As Decimal = J34501 + J34502 + J34503 + J34504 + J34505 + J34506 + J34507 + J34508 + J34509
                    ' Continuing the example: with SITEI = 1000, SITEIGK = 500 and J34Total = 90,
                    ' J34Gokei = 1590. That value is written to J3211 and added into J5211.
                    Dim J34Gokei As Decimal = J30021MasterSITEI + J30021MasterSITEIGK + J34Total
                    '収入の基
                    Dim J3212Mat As Decimal = odj.Item("tb1_J3212")
                    ' J3212, J3217 and J3218 are taken from the row as stored, because this UPDATE
                    ' does not set them. They feed J40Gokei1, J40Gokei2 and J40Gokei3
                    ' respectively.
                    Dim J3217Mat As Decimal = odj.Item("tb1_J3217")
                    Dim J3218Mat As Decimal = odj.Item("tb1_J3218")
                    ' Uses the same two JISY0813 figures as J34Gokei, but adds the 45 group
                    ' instead of the 41 group. The result is written to J3215 and into J5215.
                    Dim J3215Total As Decimal = J30021MasterSITEI + J30021MasterSITEIGK + J34GaiTotal
                    ' Uses the same two expressions as the JISY0813 lookups, applied to JISY0814.
                    ' The results are written to J4021 and J4031.
                    Dim I00214MasterSITEI As Decimal = Refer2("JISY0814", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & odj.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odj.Item("tb1_TCD") & " And " & "HCD" & " = " & odj.Item("tb1_HCD"), "")
                    Dim I00214MasterSITEIGK As Decimal = Refer2("JISY0814", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & odj.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odj.Item("tb1_TCD") & " And " & "HCD" & " = " & odj.Item("tb1_HCD"), "")

                    Dim J40101 As String = odj.Item("tb1_J400101")
                    Dim J40102 As String = odj.Item("tb1_J400102")
                    Dim J40103 As String = odj.Item("tb1_J400103")
                    Dim J40104 As String = odj.Item("tb1_J400104")
                    Dim J40105 As String = odj.Item("tb1_J400105")
                    Dim J40106 As String = odj.Item("tb1_J400106")
                    Dim J40107 As String = odj.Item("tb1_J400107")
                    Dim J40108 As String = odj.Item("tb1_J400108")
                    Dim J40109 As String = odj.Item("tb1_J400109")

                    ' The local names do not follow the column names. J40201–J40209 hold
                    ' J404101–J404109, and their sum J40Total is written to J4201.
                    Dim J40201 As Decimal = odj.Item("tb1_J404101")
                    Dim J40202 As Decimal = odj.Item("tb1_J404102")
                    Dim J40203 As Decimal = odj.Item("tb1_J404103")
                    Dim J40204 As Decimal = odj.Item("tb1_J404104")
                    Dim J40205 As Decimal = odj.Item("tb1_J404105")
                    Dim J40206 As Decimal = odj.Item("tb1_J404106")
                    Dim J40207 As Decimal = odj.Item("tb1_J404107")
                    Dim J40208 As Decimal = odj.Item("tb1_J404108")
                    Dim J40209 As Decimal = odj.Item("tb1_J404109")

                    ' J40301–J40309 hold J404201–J404209, and their sum is written to J4202.
                    Dim J40301 As Decimal = odj.Item("tb1_J404201")
                    Dim J40302 As Decimal = odj.Item("tb1_J404202")
                    Dim J40303 As Decimal = odj.Item("tb1_J404203")
                    Dim J40304 As Decimal = odj.Item("tb1_J404204")
                    Dim J40305 As Decimal = odj.Item("tb1_J404205")
                    Dim J40306 As Decimal = odj.Item("tb1_J404206")
                    Dim J40307 As Decimal = odj.Item("tb1_J404207")
                    Dim J40308 As Decimal = odj.Item("tb1_J404208")
                    Dim J40309 As Decimal = odj.Item("tb1_J404209")

                    ' J40401–J40409 hold J404701–J404709, and their sum is written to J4207.
                    Dim J40401 As Decimal = odj.Item("tb1_J404701")
                    Dim J40402 As Decimal = odj.Item("tb1_J404702")
                    Dim J40403 As Decimal = odj.Item("tb1_J404703")
                    Dim J40404 As Decimal = odj.Item("tb1_J404704")
                    Dim J40405 As Decimal = odj.Item("tb1_J404705")
                    Dim J40406 As Decimal = odj.Item("tb1_J404706")
                    Dim J40407 As Decimal = odj.Item("tb1_J404707")
                    Dim J40408 As Decimal = odj.Item("tb1_J404708")
                    Dim J40409 As Decimal = odj.Item("tb1_J404709")

                    ' J40501–J40509 hold J404801–J404809, and their sum is written to J4208.
                    Dim J40501 As Decimal = odj.Item("tb1_J404801")
                    Dim J40502 As Decimal = odj.Item("tb1_J404802")
                    Dim J40503 As Decimal = odj.Item("tb1_J404803")
                    Dim J40504 As Decimal = odj.Item("tb1_J404804")
                    Dim J40505 As Decimal = odj.Item("tb1_J404805")
                    Dim J40506 As Decimal = odj.Item("tb1_J404806")
                    Dim J40507 As Decimal = odj.Item("tb1_J404807")
                    Dim J40508 As Decimal = odj.Item("tb1_J404808")
                    Dim J40509 As Decimal = odj.Item("tb1_J404809")

                    Dim J40601 As Decimal = odj.Item("tb1_J404401")
                    Dim J40602 As Decimal = odj.Item("tb1_J404402")
                    Dim J40603 As Decimal = odj.Item("tb1_J404403")
                    Dim J40604 As Decimal = odj.Item("tb1_J404404")
                    Dim J40605 As Decimal = odj.Item("tb1_J404405")
                    Dim J40606 As Decimal = odj.Item("tb1_J404406")
                    Dim J40607 As Decimal = odj.Item("tb1_J404407")
                    Dim J40608 As Decimal = odj.Item("tb1_J404408")
                    Dim J40609 As Decimal = odj.Item("tb1_J404409")

                    ' J40701–J40709 hold J404501–J404509, and their sum J40Gokei is written to
                    ' J4205. The same sum is the base of J40Ko.
                    Dim J40701 As Decimal = odj.Item("tb1_J404501")
                    Dim J40702 As Decimal = odj.Item("tb1_J404502")
                    Dim J40703 As Decimal = odj.Item("tb1_J404503")
                    Dim J40704 As Decimal = odj.Item("tb1_J404504")
                    Dim J40705 As Decimal = odj.Item("tb1_J404505")
                    Dim J40706 As Decimal = odj.Item("tb1_J404506")
                    Dim J40707 As Decimal = odj.Item("tb1_J404507")
                    Dim J40708 As Decimal = odj.Item("tb1_J404508")
                    Dim J40709 As Decimal = odj.Item("tb1_J404509")

                    Dim J40Total As Decimal = J40201 + J40202 + J40203 + J40204 + J40205 + J40206 + J40207 + J40208 + J40209
                    Dim J40Gokei As Decimal = J40701 + J40702 + J40703 + J40704 + J40705 + J40706 + J40707 + J40708 + J40709
                    ' This is the JISY0814 counterpart of J34Gokei. It is written to J4211 and
                    ' added into J5211.
                    Dim J40 As Decimal = I00214MasterSITEI + I00214MasterSITEIGK + J40Total
                    '収入の基
                    Dim J4212Mat As Decimal = odj.Item("tb1_J4212")
                    ' J4212, J4217 and J4218 are taken from the row as stored, because this UPDATE
                    ' does not set them. Each joins its J32xx counterpart in the J40Gokei1,
                    ' J40Gokei2 and J40Gokei3 totals.
                    Dim J4217Mat As Decimal = odj.Item("tb1_J4217")
                    Dim J4218Mat As Decimal = odj.Item("tb1_J4218")

                    ' This is the JISY0814 counterpart of J3215Total. It is written to J4215 and
                    ' added into J5215.
                    Dim J40Ko As Decimal = I00214MasterSITEI + I00214MasterSITEIGK + J40Gokei
                    ' Adds the J1212+J2212 figure from the JISY07001 row with the same keys and
                    ' DIV 00 to this row's J3212 and J4212. Example: 200 + 30 + 20 = 250, which
                    ' goes to J5212 and is the numerator of J5213.
                    Dim J40Gokei1 As Decimal = Refer2("JISY07001", "J1212+J2212", "NENDO = '" & odj.Item("tb1_NENDO") & "' And TCD = " & odj.Item("tb1_TCD") & " And HCD = " & odj.Item("tb1_HCD") & " And DIV = 00", "") + J3212Mat + J4212Mat
                    ' This is the same pattern for the 17 columns. It goes to J5217 and is the
                    ' numerator of J5218.
                    Dim J40Gokei2 As Decimal = Refer2("JISY07001", "J1217+J2217", "NENDO = '" & odj.Item("tb1_NENDO") & "' And TCD = " & odj.Item("tb1_TCD") & " And HCD = " & odj.Item("tb1_HCD") & " And DIV = 00", "") + J3217Mat + J4217Mat
                    ' This is the same pattern for the 18 columns. It goes to J5219 and is the
                    ' numerator of J5220.
                    Dim J40Gokei3 As Decimal = Refer2("JISY07001", "J1218+J2218", "NENDO = '" & odj.Item("tb1_NENDO") & "' And TCD = " & odj.Item("tb1_TCD") & " And HCD = " & odj.Item("tb1_HCD") & " And DIV = 00", "") + J3218Mat + J4218Mat
                    ' These four values are added together into J5191.
                    Dim I1191 As Decimal = odj.Item("tb1_J1191")
                    Dim I2191 As Decimal = odj.Item("tb1_J2191")
                    Dim I3191 As Decimal = odj.Item("tb1_J3191")
                    Dim I4191 As Decimal = odj.Item("tb1_J4191")
                    ' Reassigning W_SQL here does not affect the reader, because the select text
                    ' was already passed to ExecuteSql2 and strings are immutable.
                    W_SQL = "UPDATE JISY07002 SET "
                    W_SQL = W_SQL & " J3021 =  " & J30021MasterSITEI
                    W_SQL = W_SQL & ",J3031 =  " & J30021MasterSITEIGK
                    W_SQL = W_SQL & ",J3201 =  " & J34Total
                    ' In Visual Basic, + binds tighter than &. The nine values are therefore added
                    ' as Decimals first, and only the total is appended to the text.
                    W_SQL = W_SQL & ",J3202 =  " & J34201 + J34202 + J34203 + J34204 + J34205 + J34206 + J34207 + J34208 + J34209
                    W_SQL = W_SQL & ",J3207 =  " & J34701 + J34702 + J34703 + J34704 + J34705 + J34706 + J34707 + J34708 + J34709
                    W_SQL = W_SQL & ",J3208 =  " & J34801 + J34802 + J34803 + J34804 + J34805 + J34806 + J34807 + J34808 + J34809
                    W_SQL = W_SQL & ",J3205 =  " & J34GaiTotal
                    W_SQL = W_SQL & ",J3211 =  " & J34Gokei
                    W_SQL = W_SQL & ",J3215 =  " & J3215Total
                    ' J3221 comes from the J0063+J0123 expression over JISY0813 for the same
                    ' NENDO, TCD and HCD.
                    W_SQL = W_SQL & ",J3221 =  " & Refer("JISY0813", "J0063+J0123", "NENDO = '" & odj.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odj.Item("tb1_TCD") & " And " & "HCD" & " = " & odj.Item("tb1_HCD"), "")
                    W_SQL = W_SQL & ",J4021 =  " & I00214MasterSITEI
                    W_SQL = W_SQL & ",J4031 =  " & I00214MasterSITEIGK
                    W_SQL = W_SQL & ",J4201 =  " & J40Total
                    W_SQL = W_SQL & ",J4202 =  " & J40301 + J40302 + J40303 + J40304 + J40305 + J40306 + J40307 + J40308 + J40309
                    W_SQL = W_SQL & ",J4207 =  " & J40401 + J40402 + J40403 + J40404 + J40405 + J40406 + J40407 + J40408 + J40409
                    W_SQL = W_SQL & ",J4208 =  " & J40501 + J40502 + J40503 + J40504 + J40505 + J40506 + J40507 + J40508 + J40509
                    W_SQL = W_SQL & ",J4205 =  " & J40Gokei
                    W_SQL = W_SQL & ",J4211 =  " & J40
                    W_SQL = W_SQL & ",J4215 =  " & J40Ko
                    ' J4221 takes the same J0063+J0123 expression from JISY0814.
                    W_SQL = W_SQL & ",J4221 =  " & Refer2("JISY0814", "J0063+J0123", "NENDO = '" & odj.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odj.Item("tb1_TCD") & " And " & "HCD" & " = " & odj.Item("tb1_HCD"), "")
                    ' Because + binds tighter than &, the JISY07001 J1211+J2211 figure, J34Gokei
                    ' and J40 are added before concatenation. Example: 300 + 1590 + 700 = 2590.
                    W_SQL = W_SQL & ",J5211 =  " & Refer2("JISY07001", "J1211+J2211", "NENDO = '" & odj.Item("tb1_NENDO") & "' And TCD = " & odj.Item("tb1_TCD") & " And HCD = " & odj.Item("tb1_HCD") & " And DIV = 00", "") + J34Gokei + J40
                    W_SQL = W_SQL & ",J5212 =  " & J40Gokei1
                    W_SQL = W_SQL & ",J5217 =  " & J40Gokei2
                    W_SQL = W_SQL & ",J5219 =  " & J40Gokei3
                    ' J5215 is built the same way from the J1215+J2215 figure, J3215Total and
                    ' J40Ko.
                    W_SQL = W_SQL & ",J5215 =  " & Refer2("JISY07001", "J1215+J2215", "NENDO = '" & odj.Item("tb1_NENDO") & "' And TCD = " & odj.Item("tb1_TCD") & " And HCD = " & odj.Item("tb1_HCD") & " And DIV = 00", "") + J3215Total + J40Ko
                    ' A zero master value writes 0 instead of dividing by zero. Example: J40Gokei1
                    ' = 250 and I0011MasterKIGEN = 200 give 1.25, which is passed to cm.Round with
                    ' the arguments 3 and 1.
                    W_SQL = W_SQL & ",J5213 =  " & If(I0011MasterKIGEN = 0, 0, cm.Round(J40Gokei1 / I0011MasterKIGEN, 3, 1))
                    W_SQL = W_SQL & ",J5218 =  " & If(I0015MasterKIGEN = 0, 0, cm.Round(J40Gokei2 / I0015MasterKIGEN, 3, 1))
                    W_SQL = W_SQL & ",J5220 =  " & If(I0022MasterKIGEN = 0, 0, cm.Round(J40Gokei3 / I0022MasterKIGEN, 3, 1))
                    ' The four Decimals are added first, and the total is then appended as one
                    ' number.
                    W_SQL = W_SQL & ",J5191 =  " & I1191 + I2191 + I3191 + I4191
                    ' PKSEQ comes from the row being read, so each UPDATE touches exactly the row
                    ' that supplied its inputs.
                    W_SQL += " where PKSEQ = " & odj.Item("tb1_PKSEQ") & ";"
                    ' Runs once per row while the reader is still open. If a later row throws, the
                    ' UPDATEs for the earlier rows have already been sent.
                    db.ExecuteSql(W_SQL)
                Loop
            End If

            ' Reached only after every row has been updated, or immediately when there were no
            ' rows.
            bRtn = True
        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException. A NULL column reaching a Decimal or Date conversion throws and ends
            ' up here.
            Throw New Exception("J06001更52 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is always released.
            If odj IsNot Nothing Then odj.Dispose()
        End Try
        ' Assigning to the function name sets the return value, which is always True at this
        ' point.
        J06001更52 = bRtn

    End Function

End Class
