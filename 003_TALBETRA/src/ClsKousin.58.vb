' Writes computed totals into JISY07012 rows with DIV 12 that match gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' either for the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or for every HCD whose 保険者マスタ row has SEL = 1.
' J060114更52 reads the matching rows through db.ExecuteSql2. For each row it pulls two aggregate
' figures from JISY08K7 through Refer2, once for KBN '731A' and once for '741A', and adds them to
' sums of the row's own seven-column groups. It then sends an UPDATE through db.ExecuteSql keyed
' by PKSEQ. The class values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the call,
' because they are read straight into the query text.
Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every selected row has been processed, including when no row matches. Any
    ''' exception inside the Try is rethrown wrapped, so a caller in practice sees either True or an
    ''' exception. gikbn1 chooses the selection mode: 0 means the one insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
    ''' means all insurers with SEL = 1 in 保険者マスタ.
    ''' </summary>
    Public Function J060114更52(gikbn1 As Integer) As Boolean
        Dim dbDR As OdbcDataReader = Nothing
        Dim strSQL As String
        Dim strSQL2 As String
        ' Default result, replaced by True only after the read/update loop finishes without an
        ' exception.
        J060114更52 = False
        strSQL = "select "
        ' Every column gets a tb1_ alias, and the loop below reads values by those alias names, so
        ' renaming or dropping an alias here breaks the matching dbDR("tb1_...") lookup at run
        ' time.
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J3021 as tb1_J3021"
        strSQL = strSQL & ",tb1.J3031 as tb1_J3031"
        strSQL = strSQL & ",tb1.J300101 as tb1_J300101"
        strSQL = strSQL & ",tb1.J300102 as tb1_J300102"
        strSQL = strSQL & ",tb1.J300103 as tb1_J300103"
        strSQL = strSQL & ",tb1.J300104 as tb1_J300104"
        strSQL = strSQL & ",tb1.J300105 as tb1_J300105"
        strSQL = strSQL & ",tb1.J300106 as tb1_J300106"
        strSQL = strSQL & ",tb1.J300107 as tb1_J300107"
        strSQL = strSQL & ",tb1.J300201 as tb1_J300201"
        strSQL = strSQL & ",tb1.J300202 as tb1_J300202"
        strSQL = strSQL & ",tb1.J300203 as tb1_J300203"
        strSQL = strSQL & ",tb1.J300204 as tb1_J300204"
        strSQL = strSQL & ",tb1.J300205 as tb1_J300205"
        strSQL = strSQL & ",tb1.J300206 as tb1_J300206"
        strSQL = strSQL & ",tb1.J300207 as tb1_J300207"
        strSQL = strSQL & ",tb1.J300301 as tb1_J300301"
        strSQL = strSQL & ",tb1.J300302 as tb1_J300302"
        strSQL = strSQL & ",tb1.J300303 as tb1_J300303"
        strSQL = strSQL & ",tb1.J300304 as tb1_J300304"
        strSQL = strSQL & ",tb1.J300305 as tb1_J300305"
        strSQL = strSQL & ",tb1.J300306 as tb1_J300306"
        strSQL = strSQL & ",tb1.J300307 as tb1_J300307"
        strSQL = strSQL & ",tb1.J300401 as tb1_J300401"
        strSQL = strSQL & ",tb1.J300402 as tb1_J300402"
        strSQL = strSQL & ",tb1.J300403 as tb1_J300403"
        strSQL = strSQL & ",tb1.J300404 as tb1_J300404"
        strSQL = strSQL & ",tb1.J300405 as tb1_J300405"
        strSQL = strSQL & ",tb1.J300406 as tb1_J300406"
        strSQL = strSQL & ",tb1.J300407 as tb1_J300407"
        strSQL = strSQL & ",tb1.J304001 as tb1_J304001"
        strSQL = strSQL & ",tb1.J304002 as tb1_J304002"
        strSQL = strSQL & ",tb1.J304003 as tb1_J304003"
        strSQL = strSQL & ",tb1.J304004 as tb1_J304004"
        strSQL = strSQL & ",tb1.J304005 as tb1_J304005"
        strSQL = strSQL & ",tb1.J304006 as tb1_J304006"
        strSQL = strSQL & ",tb1.J304007 as tb1_J304007"
        strSQL = strSQL & ",tb1.J304101 as tb1_J304101"
        strSQL = strSQL & ",tb1.J304102 as tb1_J304102"
        strSQL = strSQL & ",tb1.J304103 as tb1_J304103"
        strSQL = strSQL & ",tb1.J304104 as tb1_J304104"
        strSQL = strSQL & ",tb1.J304105 as tb1_J304105"
        strSQL = strSQL & ",tb1.J304106 as tb1_J304106"
        strSQL = strSQL & ",tb1.J304107 as tb1_J304107"
        strSQL = strSQL & ",tb1.J304401 as tb1_J304401"
        strSQL = strSQL & ",tb1.J304402 as tb1_J304402"
        strSQL = strSQL & ",tb1.J304403 as tb1_J304403"
        strSQL = strSQL & ",tb1.J304404 as tb1_J304404"
        strSQL = strSQL & ",tb1.J304405 as tb1_J304405"
        strSQL = strSQL & ",tb1.J304406 as tb1_J304406"
        strSQL = strSQL & ",tb1.J304407 as tb1_J304407"
        strSQL = strSQL & ",tb1.J304501 as tb1_J304501"
        strSQL = strSQL & ",tb1.J304502 as tb1_J304502"
        strSQL = strSQL & ",tb1.J304503 as tb1_J304503"
        strSQL = strSQL & ",tb1.J304504 as tb1_J304504"
        strSQL = strSQL & ",tb1.J304505 as tb1_J304505"
        strSQL = strSQL & ",tb1.J304506 as tb1_J304506"
        strSQL = strSQL & ",tb1.J304507 as tb1_J304507"
        strSQL = strSQL & ",tb1.J3201 as tb1_J3201"
        strSQL = strSQL & ",tb1.J3205 as tb1_J3205"
        strSQL = strSQL & ",tb1.J3211 as tb1_J3211"
        strSQL = strSQL & ",tb1.J3215 as tb1_J3215"
        strSQL = strSQL & ",tb1.J3321 as tb1_J3321"
        strSQL = strSQL & ",tb1.J3331 as tb1_J3331"
        strSQL = strSQL & ",tb1.J334101 as tb1_J334101"
        strSQL = strSQL & ",tb1.J334102 as tb1_J334102"
        strSQL = strSQL & ",tb1.J334103 as tb1_J334103"
        strSQL = strSQL & ",tb1.J334104 as tb1_J334104"
        strSQL = strSQL & ",tb1.J334105 as tb1_J334105"
        strSQL = strSQL & ",tb1.J334106 as tb1_J334106"
        strSQL = strSQL & ",tb1.J334107 as tb1_J334107"
        strSQL = strSQL & ",tb1.J334501 as tb1_J334501"
        strSQL = strSQL & ",tb1.J334502 as tb1_J334502"
        strSQL = strSQL & ",tb1.J334503 as tb1_J334503"
        strSQL = strSQL & ",tb1.J334504 as tb1_J334504"
        strSQL = strSQL & ",tb1.J334505 as tb1_J334505"
        strSQL = strSQL & ",tb1.J334506 as tb1_J334506"
        strSQL = strSQL & ",tb1.J334507 as tb1_J334507"
        strSQL = strSQL & ",tb1.J3501 as tb1_J3501"
        strSQL = strSQL & ",tb1.J3505 as tb1_J3505"
        strSQL = strSQL & ",tb1.J3511 as tb1_J3511"
        strSQL = strSQL & ",tb1.J3515 as tb1_J3515"
        strSQL = strSQL & ",tb1.J3621 as tb1_J3621"
        strSQL = strSQL & ",tb1.J3631 as tb1_J3631"
        strSQL = strSQL & ",tb1.J364101 as tb1_J364101"
        strSQL = strSQL & ",tb1.J364102 as tb1_J364102"
        strSQL = strSQL & ",tb1.J364103 as tb1_J364103"
        strSQL = strSQL & ",tb1.J364104 as tb1_J364104"
        strSQL = strSQL & ",tb1.J364105 as tb1_J364105"
        strSQL = strSQL & ",tb1.J364106 as tb1_J364106"
        strSQL = strSQL & ",tb1.J364107 as tb1_J364107"
        strSQL = strSQL & ",tb1.J364501 as tb1_J364501"
        strSQL = strSQL & ",tb1.J364502 as tb1_J364502"
        strSQL = strSQL & ",tb1.J364503 as tb1_J364503"
        strSQL = strSQL & ",tb1.J364504 as tb1_J364504"
        strSQL = strSQL & ",tb1.J364505 as tb1_J364505"
        strSQL = strSQL & ",tb1.J364506 as tb1_J364506"
        strSQL = strSQL & ",tb1.J364507 as tb1_J364507"
        strSQL = strSQL & ",tb1.J3801 as tb1_J3801"
        strSQL = strSQL & ",tb1.J3805 as tb1_J3805"
        strSQL = strSQL & ",tb1.J3811 as tb1_J3811"
        strSQL = strSQL & ",tb1.J3815 as tb1_J3815"
        strSQL = strSQL & ",tb1.J4021 as tb1_J4021"
        strSQL = strSQL & ",tb1.J4031 as tb1_J4031"
        strSQL = strSQL & ",tb1.J400101 as tb1_J400101"
        strSQL = strSQL & ",tb1.J400102 as tb1_J400102"
        strSQL = strSQL & ",tb1.J400103 as tb1_J400103"
        strSQL = strSQL & ",tb1.J400104 as tb1_J400104"
        strSQL = strSQL & ",tb1.J400105 as tb1_J400105"
        strSQL = strSQL & ",tb1.J400106 as tb1_J400106"
        strSQL = strSQL & ",tb1.J400107 as tb1_J400107"
        strSQL = strSQL & ",tb1.J400201 as tb1_J400201"
        strSQL = strSQL & ",tb1.J400202 as tb1_J400202"
        strSQL = strSQL & ",tb1.J400203 as tb1_J400203"
        strSQL = strSQL & ",tb1.J400204 as tb1_J400204"
        strSQL = strSQL & ",tb1.J400205 as tb1_J400205"
        strSQL = strSQL & ",tb1.J400206 as tb1_J400206"
        strSQL = strSQL & ",tb1.J400207 as tb1_J400207"
        strSQL = strSQL & ",tb1.J400301 as tb1_J400301"
        strSQL = strSQL & ",tb1.J400302 as tb1_J400302"
        strSQL = strSQL & ",tb1.J400303 as tb1_J400303"
        strSQL = strSQL & ",tb1.J400304 as tb1_J400304"
        strSQL = strSQL & ",tb1.J400305 as tb1_J400305"
        strSQL = strSQL & ",tb1.J400306 as tb1_J400306"
        strSQL = strSQL & ",tb1.J400307 as tb1_J400307"
        strSQL = strSQL & ",tb1.J400401 as tb1_J400401"
        strSQL = strSQL & ",tb1.J400402 as tb1_J400402"
        strSQL = strSQL & ",tb1.J400403 as tb1_J400403"
        strSQL = strSQL & ",tb1.J400404 as tb1_J400404"
        strSQL = strSQL & ",tb1.J400405 as tb1_J400405"
        strSQL = strSQL & ",tb1.J400406 as tb1_J400406"
        strSQL = strSQL & ",tb1.J400407 as tb1_J400407"
        strSQL = strSQL & ",tb1.J404001 as tb1_J404001"
        strSQL = strSQL & ",tb1.J404002 as tb1_J404002"
        strSQL = strSQL & ",tb1.J404003 as tb1_J404003"
        strSQL = strSQL & ",tb1.J404004 as tb1_J404004"
        strSQL = strSQL & ",tb1.J404005 as tb1_J404005"
        strSQL = strSQL & ",tb1.J404006 as tb1_J404006"
        strSQL = strSQL & ",tb1.J404007 as tb1_J404007"
        strSQL = strSQL & ",tb1.J404101 as tb1_J404101"
        strSQL = strSQL & ",tb1.J404102 as tb1_J404102"
        strSQL = strSQL & ",tb1.J404103 as tb1_J404103"
        strSQL = strSQL & ",tb1.J404104 as tb1_J404104"
        strSQL = strSQL & ",tb1.J404105 as tb1_J404105"
        strSQL = strSQL & ",tb1.J404106 as tb1_J404106"
        strSQL = strSQL & ",tb1.J404107 as tb1_J404107"
        strSQL = strSQL & ",tb1.J404401 as tb1_J404401"
        strSQL = strSQL & ",tb1.J404402 as tb1_J404402"
        strSQL = strSQL & ",tb1.J404403 as tb1_J404403"
        strSQL = strSQL & ",tb1.J404404 as tb1_J404404"
        strSQL = strSQL & ",tb1.J404405 as tb1_J404405"
        strSQL = strSQL & ",tb1.J404406 as tb1_J404406"
        strSQL = strSQL & ",tb1.J404407 as tb1_J404407"
        strSQL = strSQL & ",tb1.J404501 as tb1_J404501"
        strSQL = strSQL & ",tb1.J404502 as tb1_J404502"
        strSQL = strSQL & ",tb1.J404503 as tb1_J404503"
        strSQL = strSQL & ",tb1.J404504 as tb1_J404504"
        strSQL = strSQL & ",tb1.J404505 as tb1_J404505"
        strSQL = strSQL & ",tb1.J404506 as tb1_J404506"
        strSQL = strSQL & ",tb1.J404507 as tb1_J404507"
        strSQL = strSQL & ",tb1.J4201 as tb1_J4201"
        strSQL = strSQL & ",tb1.J4205 as tb1_J4205"
        strSQL = strSQL & ",tb1.J4211 as tb1_J4211"
        strSQL = strSQL & ",tb1.J4215 as tb1_J4215"
        strSQL = strSQL & ",tb1.J4321 as tb1_J4321"
        strSQL = strSQL & ",tb1.J4331 as tb1_J4331"
        strSQL = strSQL & ",tb1.J434101 as tb1_J434101"
        strSQL = strSQL & ",tb1.J434102 as tb1_J434102"
        strSQL = strSQL & ",tb1.J434103 as tb1_J434103"
        strSQL = strSQL & ",tb1.J434104 as tb1_J434104"
        strSQL = strSQL & ",tb1.J434105 as tb1_J434105"
        strSQL = strSQL & ",tb1.J434106 as tb1_J434106"
        strSQL = strSQL & ",tb1.J434107 as tb1_J434107"
        strSQL = strSQL & ",tb1.J434501 as tb1_J434501"
        strSQL = strSQL & ",tb1.J434502 as tb1_J434502"
        strSQL = strSQL & ",tb1.J434503 as tb1_J434503"
        strSQL = strSQL & ",tb1.J434504 as tb1_J434504"
        strSQL = strSQL & ",tb1.J434505 as tb1_J434505"
        strSQL = strSQL & ",tb1.J434506 as tb1_J434506"
        strSQL = strSQL & ",tb1.J434507 as tb1_J434507"
        strSQL = strSQL & ",tb1.J4501 as tb1_J4501"
        strSQL = strSQL & ",tb1.J4505 as tb1_J4505"
        strSQL = strSQL & ",tb1.J4511 as tb1_J4511"
        strSQL = strSQL & ",tb1.J4515 as tb1_J4515"
        strSQL = strSQL & ",tb1.J4621 as tb1_J4621"
        strSQL = strSQL & ",tb1.J4631 as tb1_J4631"
        strSQL = strSQL & ",tb1.J464101 as tb1_J464101"
        strSQL = strSQL & ",tb1.J464102 as tb1_J464102"
        strSQL = strSQL & ",tb1.J464103 as tb1_J464103"
        strSQL = strSQL & ",tb1.J464104 as tb1_J464104"
        strSQL = strSQL & ",tb1.J464105 as tb1_J464105"
        strSQL = strSQL & ",tb1.J464106 as tb1_J464106"
        strSQL = strSQL & ",tb1.J464107 as tb1_J464107"
        strSQL = strSQL & ",tb1.J464501 as tb1_J464501"
        strSQL = strSQL & ",tb1.J464502 as tb1_J464502"
        strSQL = strSQL & ",tb1.J464503 as tb1_J464503"
        strSQL = strSQL & ",tb1.J464504 as tb1_J464504"
        strSQL = strSQL & ",tb1.J464505 as tb1_J464505"
        strSQL = strSQL & ",tb1.J464506 as tb1_J464506"
        strSQL = strSQL & ",tb1.J464507 as tb1_J464507"
        strSQL = strSQL & ",tb1.J4801 as tb1_J4801"
        strSQL = strSQL & ",tb1.J4805 as tb1_J4805"
        strSQL = strSQL & ",tb1.J4811 as tb1_J4811"
        strSQL = strSQL & ",tb1.J4815 as tb1_J4815"
        strSQL = strSQL & ",tb1.J5211 as tb1_J5211"
        strSQL = strSQL & ",tb1.J5215 as tb1_J5215"
        strSQL = strSQL & ",tb1.J5511 as tb1_J5511"
        strSQL = strSQL & ",tb1.J5515 as tb1_J5515"
        strSQL = strSQL & ",tb1.J5811 as tb1_J5811"
        strSQL = strSQL & ",tb1.J5815 as tb1_J5815"
        strSQL = strSQL & ",tb1.J1191 as tb1_J1191"
        strSQL = strSQL & ",tb1.J2191 as tb1_J2191"
        strSQL = strSQL & ",tb1.J3191 as tb1_J3191"
        strSQL = strSQL & ",tb1.J4191 as tb1_J4191"
        strSQL = strSQL & ",tb1.J5191 as tb1_J5191"
        strSQL = strSQL & ",tb1.J1491 as tb1_J1491"
        strSQL = strSQL & ",tb1.J2491 as tb1_J2491"
        strSQL = strSQL & ",tb1.J3491 as tb1_J3491"
        strSQL = strSQL & ",tb1.J4491 as tb1_J4491"
        strSQL = strSQL & ",tb1.J5491 as tb1_J5491"
        strSQL = strSQL & ",tb1.J1791 as tb1_J1791"
        strSQL = strSQL & ",tb1.J2791 as tb1_J2791"
        strSQL = strSQL & ",tb1.J3791 as tb1_J3791"
        strSQL = strSQL & ",tb1.J4791 as tb1_J4791"
        strSQL = strSQL & ",tb1.J5791 as tb1_J5791"
        ' The rows being read and the rows being updated are in the same table, JISY07012.
        strSQL = strSQL & " from JISY07012 as tb1"
        ' NENDO is compared as quoted text, while TCD and HCD below are compared as unquoted
        ' numbers; the values are pasted into the SQL text rather than passed as parameters.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' gikbn1 is pasted in as a literal, so the SQL holds a constant test such as 0 = 0 that
        ' switches between the two branches. With gikbn1 = 0, the text is (HCD = n and 0 = 0) or
        ' (... and 0 = 1), so only HCD n is selected. With gikbn1 = 1, only the master-flag branch
        ' can be true. Any other value makes both branches false, so no row is selected and the
        ' function still returns True.
        strSQL = strSQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & CStr(gikbn1.ToString()) & " = 0) or ( ("
        ' Scalar subquery on 保険者マスタ for the same TCD/HCD pair. If no master row exists it yields
        ' NULL, which fails = 1. Standard SQL expects at most one master row per pair here.
        strSQL = strSQL & "select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        strSQL = strSQL & " and   " & CStr(gikbn1.ToString()) & "= 1))"
        ' This range applies to both modes, so with gikbn1 = 0 an HCD outside 300 to 887 selects
        ' nothing.
        strSQL = strSQL & "  and  tb1.HCD between 300 and 887 "
        ' Only DIV 12 rows are read. The JISY07011 lookups for J5211 and J5215 below also use DIV
        ' = 12.
        strSQL = strSQL & " and  tb1.DIV = 12 "
        Try
            dbDR = db.ExecuteSql2(strSQL)
            ' With no matching rows the loop is skipped and the function falls through to return
            ' True.
            If dbDR.HasRows = True Then
                Do While dbDR.Read() = True
                    Dim wDate As Date = dbDR("tb1_NENDO")
                    ' Refer2 receives the table JISY08K7, an SQL expression over its columns, and
                    ' a where condition built from the current row's NENDO, TCD and HCD with KBN
                    ' '731A'. Its result is converted to Decimal and later written to J3021.
                    Dim gJ0011_0015 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175",
              "NENDO = '" & dbDR("tb1_NENDO") & "' And TCD = " & dbDR("tb1_TCD") & " And HCD = " & dbDR("tb1_HCD") & " And KBN = '731A'", "")
                    ' Same key and KBN '731A' as the previous lookup, but with the second
                    ' expression. The result is written to J3031.
                    Dim gJ0031_0035 As Decimal = Refer2("JISY08K7",
              "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165",
              "NENDO = '" & dbDR("tb1_NENDO") & "' And TCD = " & dbDR("tb1_TCD") & " And HCD = " & dbDR("tb1_HCD") & " And KBN = '731A'", "")

                    ' The seven J30410x columns and the seven J30450x columns are read as two
                    ' groups. A DBNull in any of them fails the Decimal conversion and ends the
                    ' method through the Catch.
                    Dim gJ041 As Decimal = dbDR("tb1_J304101")
                    Dim gJ042 As Decimal = dbDR("tb1_J304102")
                    Dim gJ043 As Decimal = dbDR("tb1_J304103")
                    Dim gJ044 As Decimal = dbDR("tb1_J304104")
                    Dim gJ045 As Decimal = dbDR("tb1_J304105")
                    Dim gJ046 As Decimal = dbDR("tb1_J304106")
                    Dim gJ047 As Decimal = dbDR("tb1_J304107")
                    Dim gJ051 As Decimal = dbDR("tb1_J304501")
                    Dim gJ052 As Decimal = dbDR("tb1_J304502")
                    Dim gJ053 As Decimal = dbDR("tb1_J304503")
                    Dim gJ054 As Decimal = dbDR("tb1_J304504")
                    Dim gJ055 As Decimal = dbDR("tb1_J304505")
                    Dim gJ056 As Decimal = dbDR("tb1_J304506")
                    Dim gJ057 As Decimal = dbDR("tb1_J304507")
                    ' Sum of the first group, written to J3201. Example: if J304101 to J304107
                    ' hold 1 to 7, gJ0071 = 28.
                    Dim gJ0071 As Decimal = gJ041 + gJ042 + gJ043 + gJ044 + gJ045 + gJ046 + gJ047
                    ' Sum of the J30450x group, written to J3205.
                    Dim gJ0081 As Decimal = gJ051 + gJ052 + gJ053 + gJ054 + gJ055 + gJ056 + gJ057
                    ' Written to J3211. Example: with gJ0011_0015 = 100, gJ0031_0035 = 50 and
                    ' gJ0071 = 28, gJ0091 = 178.
                    Dim gJ0091 As Decimal = gJ0011_0015 + gJ0031_0035 + gJ0071
                    ' Same two JISY08K7 figures plus the J30450x sum, written to J3215.
                    Dim gJ0101 As Decimal = gJ0011_0015 + gJ0031_0035 + gJ0081
                    ' Repeats the '731A' lookups with KBN '741A'. The results feed J4021 and
                    ' J4031, and this block mirrors the J30xx block for the J404xx columns.
                    Dim gJ0111 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175",
              "NENDO = '" & dbDR("tb1_NENDO") & "' And TCD = " & dbDR("tb1_TCD") & " And HCD = " & dbDR("tb1_HCD") & " And KBN = '741A'", "")
                    Dim gJ0121 As Decimal = Refer2("JISY08K7",
              "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165",
              "NENDO = '" & dbDR("tb1_NENDO") & "' And TCD = " & dbDR("tb1_TCD") & " And HCD = " & dbDR("tb1_HCD") & " And KBN = '741A'", "")
                    Dim gJ0411 As Decimal = dbDR("tb1_J404101")
                    Dim gJ0421 As Decimal = dbDR("tb1_J404102")
                    Dim gJ0431 As Decimal = dbDR("tb1_J404103")
                    Dim gJ0441 As Decimal = dbDR("tb1_J404104")
                    Dim gJ0451 As Decimal = dbDR("tb1_J404105")
                    Dim gJ0461 As Decimal = dbDR("tb1_J404106")
                    Dim gJ0471 As Decimal = dbDR("tb1_J404107")
                    Dim gJ0511 As Decimal = dbDR("tb1_J404501")
                    Dim gJ0521 As Decimal = dbDR("tb1_J404502")
                    Dim gJ0531 As Decimal = dbDR("tb1_J404503")
                    Dim gJ0541 As Decimal = dbDR("tb1_J404504")
                    Dim gJ0551 As Decimal = dbDR("tb1_J404505")
                    Dim gJ0561 As Decimal = dbDR("tb1_J404506")
                    Dim gJ0571 As Decimal = dbDR("tb1_J404507")
                    ' Sums of the J40410x and J40450x groups, written to J4201 and J4205.
                    Dim gJ1011 As Decimal = gJ0411 + gJ0421 + gJ0431 + gJ0441 + gJ0451 + gJ0461 + gJ0471
                    Dim gJ1111 As Decimal = gJ0511 + gJ0521 + gJ0531 + gJ0541 + gJ0551 + gJ0561 + gJ0571
                    ' Written to J4211 and J4215, combined in the same way as gJ0091 and gJ0101
                    ' but with the '741A' figures.
                    Dim gJ1211 As Decimal = gJ0111 + gJ0121 + gJ1011
                    Dim gJ1311 As Decimal = gJ0111 + gJ0121 + gJ1111
                    ' J1191 to J4191 are written back unchanged. They are read only so that J5191
                    ' can be set to their sum.
                    Dim gJ1191 As Decimal = dbDR("tb1_J1191")
                    Dim gJ2191 As Decimal = dbDR("tb1_J2191")
                    Dim gJ3191 As Decimal = dbDR("tb1_J3191")
                    Dim gJ4191 As Decimal = dbDR("tb1_J4191")
                    ' The SET list also rewrites NENDO, TCD, HCD, DIV and CHKKEY with the values
                    ' just read from the same row, so those columns keep their values. Only the
                    ' computed columns actually change. Values are joined into the SQL as text,
                    ' with NENDO and CHKKEY quoted and numbers unquoted.
                    strSQL2 = "UPDATE JISY07012 SET "
                    strSQL2 += " NENDO =  '" & dbDR("tb1_NENDO") & "'"
                    strSQL2 += ",TCD =  " & dbDR("tb1_TCD") & ""
                    strSQL2 += ",HCD =  " & dbDR("tb1_HCD") & ""
                    strSQL2 += ",DIV =  " & dbDR("tb1_DIV") & ""
                    strSQL2 += ",CHKKEY =  '" & dbDR("tb1_CHKKEY") & "'"
                    ' Each computed Decimal is turned into text by the & operator as it is
                    ' appended.
                    strSQL2 += ",J3021 =  " & gJ0011_0015 & ""
                    strSQL2 += ",J3031 =  " & gJ0031_0035 & ""
                    strSQL2 += ",J3201 =  " & gJ0071 & ""
                    strSQL2 += ",J3205 =  " & gJ0081 & ""
                    strSQL2 += ",J3211 =  " & gJ0091 & ""
                    strSQL2 += ",J3215 =  " & gJ0101 & ""
                    strSQL2 += ",J4021 =  " & gJ0111 & ""
                    strSQL2 += ",J4031 =  " & gJ0121 & ""
                    strSQL2 += ",J4201 =  " & gJ1011 & ""
                    strSQL2 += ",J4205 =  " & gJ1111 & ""
                    strSQL2 += ",J4211 =  " & gJ1211 & ""
                    strSQL2 += ",J4215 =  " & gJ1311 & ""
                    ' J5211 adds the JISY07011 value J1211+J2211, looked up for the same NENDO,
                    ' TCD, HCD and DIV 12, to gJ0091 and gJ1211. In VB, + binds tighter than &, so
                    ' the numbers are added before being turned into text. Example: 300 + 178 +
                    ' 122 becomes "600".
                    strSQL2 += ",J5211 =  " & Refer2("JISY07011", "J1211+J2211",
                  "NENDO = '" & dbDR("tb1_NENDO") & "' And TCD = " & dbDR("tb1_TCD") & " And HCD = " & dbDR("tb1_HCD") & " And DIV = 12",
                  "") + gJ0091 + gJ1211 & ""
                    ' Parallel to J5211, using J1215+J2215 from JISY07011 plus gJ0101 and gJ1311.
                    strSQL2 += ",J5215 =  " & Refer2("JISY07011", "J1215+J2215",
                  "NENDO = '" & dbDR("tb1_NENDO") & "' And TCD = " & dbDR("tb1_TCD") & " And HCD = " & dbDR("tb1_HCD") & " And DIV = 12",
                  "") + gJ0101 + gJ1311 & ""
                    strSQL2 += ",J1191 =  " & gJ1191 & ""
                    strSQL2 += ",J2191 =  " & gJ2191 & ""
                    strSQL2 += ",J3191 =  " & gJ3191 & ""
                    strSQL2 += ",J4191 =  " & gJ4191 & ""
                    ' Because + binds before &, the four values are summed first. Example: 10, 20,
                    ' 30 and 40 append "100".
                    strSQL2 += ",J5191 =  " & gJ1191 + gJ2191 + gJ3191 + gJ4191 & ""
                    ' PKSEQ alone identifies the target, so each UPDATE touches only the row just
                    ' read.
                    strSQL2 += " where PKSEQ = " & dbDR("tb1_PKSEQ") & ";"
                    ' Each UPDATE is sent as soon as its row is read, while the reader is still
                    ' open. If a later row throws, the loop stops, but the updates already sent
                    ' for earlier rows have gone out.
                    db.ExecuteSql(strSQL2)
                Loop
            End If
            ' Reached after the loop, or directly when HasRows is False.
            J060114更52 = True
        Catch ex As System.Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so callers can tell which update step failed.
            Throw New Exception("J060114更52" & " " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, releasing the reader. It stays Nothing if
            ' ExecuteSql2 threw before returning.
            If dbDR IsNot Nothing Then dbDR.Dispose()
        End Try
    End Function

End Class
