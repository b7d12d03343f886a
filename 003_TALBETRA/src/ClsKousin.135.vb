' Recomputes the derived total columns of JISY07002A rows for the year in gﾈﾝﾄﾞ and the code in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, one row at a time. J06005更52 selects the matching rows and, for each one,
' fetches combined amounts from JISY0823 and JISY0824 through Refer2. It sums the nine-slot J3041,
' J3045, J4041 and J4045 column groups and writes the results back with an UPDATE keyed on that
' row's PKSEQ. J5211 and J5215 also add amounts read from JISY07001A for the same NENDO, TCD and
' HCD, so whatever that table holds at call time feeds into them. The reader stays open while each
' UPDATE is sent through db.ExecuteSql.
Imports System.Data.SqlTypes
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '***<summary>
    '***績年月
    '***</summary>

    Public Function J06005更52(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before disposing it.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Default result only; because the Catch rethrows, the function in practice either returns
        ' True or raises an exception.
        J06005更52 = False
        Dim sSql As String
        ' The select lists far more columns than the loop reads; each gets a tb1_ alias, and the
        ' loop below must use those aliased names (for example tb1_J304101) rather than the bare
        ' column names.
        sSql = "select "
        sSql += " tb1.PKSEQ as tb1_PKSEQ"
        sSql += ",tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TUKI as tb1_TUKI"
        sSql += ",tb1.TCD as tb1_TCD"
        sSql += ",tb1.HCD as tb1_HCD"
        sSql += ",tb1.DIV as tb1_DIV"
        sSql += ",tb1.CHKKEY as tb1_CHKKEY"
        sSql += ",tb1.J3021 as tb1_J3021"
        sSql += ",tb1.J3031 as tb1_J3031"
        sSql += ",tb1.J300101 as tb1_J300101"
        sSql += ",tb1.J300102 as tb1_J300102"
        sSql += ",tb1.J300103 as tb1_J300103"
        sSql += ",tb1.J300104 as tb1_J300104"
        sSql += ",tb1.J300105 as tb1_J300105"
        sSql += ",tb1.J300106 as tb1_J300106"
        sSql += ",tb1.J300107 as tb1_J300107"
        sSql += ",tb1.J300108 as tb1_J300108"
        sSql += ",tb1.J300109 as tb1_J300109"
        sSql += ",tb1.J300201 as tb1_J300201"
        sSql += ",tb1.J300202 as tb1_J300202"
        sSql += ",tb1.J300203 as tb1_J300203"
        sSql += ",tb1.J300204 as tb1_J300204"
        sSql += ",tb1.J300205 as tb1_J300205"
        sSql += ",tb1.J300206 as tb1_J300206"
        sSql += ",tb1.J300207 as tb1_J300207"
        sSql += ",tb1.J300208 as tb1_J300208"
        sSql += ",tb1.J300209 as tb1_J300209"
        sSql += ",tb1.J300301 as tb1_J300301"
        sSql += ",tb1.J300302 as tb1_J300302"
        sSql += ",tb1.J300303 as tb1_J300303"
        sSql += ",tb1.J300304 as tb1_J300304"
        sSql += ",tb1.J300305 as tb1_J300305"
        sSql += ",tb1.J300306 as tb1_J300306"
        sSql += ",tb1.J300307 as tb1_J300307"
        sSql += ",tb1.J300308 as tb1_J300308"
        sSql += ",tb1.J300309 as tb1_J300309"
        sSql += ",tb1.J300401 as tb1_J300401"
        sSql += ",tb1.J300402 as tb1_J300402"
        sSql += ",tb1.J300403 as tb1_J300403"
        sSql += ",tb1.J300404 as tb1_J300404"
        sSql += ",tb1.J300405 as tb1_J300405"
        sSql += ",tb1.J300406 as tb1_J300406"
        sSql += ",tb1.J300407 as tb1_J300407"
        sSql += ",tb1.J300408 as tb1_J300408"
        sSql += ",tb1.J300409 as tb1_J300409"
        sSql += ",tb1.J304001 as tb1_J304001"
        sSql += ",tb1.J304002 as tb1_J304002"
        sSql += ",tb1.J304003 as tb1_J304003"
        sSql += ",tb1.J304004 as tb1_J304004"
        sSql += ",tb1.J304005 as tb1_J304005"
        sSql += ",tb1.J304006 as tb1_J304006"
        sSql += ",tb1.J304007 as tb1_J304007"
        sSql += ",tb1.J304008 as tb1_J304008"
        sSql += ",tb1.J304009 as tb1_J304009"
        sSql += ",tb1.J304101 as tb1_J304101"
        sSql += ",tb1.J304102 as tb1_J304102"
        sSql += ",tb1.J304103 as tb1_J304103"
        sSql += ",tb1.J304104 as tb1_J304104"
        sSql += ",tb1.J304105 as tb1_J304105"
        sSql += ",tb1.J304106 as tb1_J304106"
        sSql += ",tb1.J304107 as tb1_J304107"
        sSql += ",tb1.J304108 as tb1_J304108"
        sSql += ",tb1.J304109 as tb1_J304109"
        sSql += ",tb1.J304401 as tb1_J304401"
        sSql += ",tb1.J304402 as tb1_J304402"
        sSql += ",tb1.J304403 as tb1_J304403"
        sSql += ",tb1.J304404 as tb1_J304404"
        sSql += ",tb1.J304405 as tb1_J304405"
        sSql += ",tb1.J304406 as tb1_J304406"
        sSql += ",tb1.J304407 as tb1_J304407"
        sSql += ",tb1.J304408 as tb1_J304408"
        sSql += ",tb1.J304409 as tb1_J304409"
        sSql += ",tb1.J304501 as tb1_J304501"
        sSql += ",tb1.J304502 as tb1_J304502"
        sSql += ",tb1.J304503 as tb1_J304503"
        sSql += ",tb1.J304504 as tb1_J304504"
        sSql += ",tb1.J304505 as tb1_J304505"
        sSql += ",tb1.J304506 as tb1_J304506"
        sSql += ",tb1.J304507 as tb1_J304507"
        sSql += ",tb1.J304508 as tb1_J304508"
        sSql += ",tb1.J304509 as tb1_J304509"
        sSql += ",tb1.J3201 as tb1_J3201"
        sSql += ",tb1.J3205 as tb1_J3205"
        sSql += ",tb1.J3211 as tb1_J3211"
        sSql += ",tb1.J3215 as tb1_J3215"
        sSql += ",tb1.J4021 as tb1_J4021"
        sSql += ",tb1.J4031 as tb1_J4031"
        sSql += ",tb1.J400101 as tb1_J400101"
        sSql += ",tb1.J400102 as tb1_J400102"
        sSql += ",tb1.J400103 as tb1_J400103"
        sSql += ",tb1.J400104 as tb1_J400104"
        sSql += ",tb1.J400105 as tb1_J400105"
        sSql += ",tb1.J400106 as tb1_J400106"
        sSql += ",tb1.J400107 as tb1_J400107"
        sSql += ",tb1.J400108 as tb1_J400108"
        sSql += ",tb1.J400109 as tb1_J400109"
        sSql += ",tb1.J400201 as tb1_J400201"
        sSql += ",tb1.J400202 as tb1_J400202"
        sSql += ",tb1.J400203 as tb1_J400203"
        sSql += ",tb1.J400204 as tb1_J400204"
        sSql += ",tb1.J400205 as tb1_J400205"
        sSql += ",tb1.J400206 as tb1_J400206"
        sSql += ",tb1.J400207 as tb1_J400207"
        sSql += ",tb1.J400208 as tb1_J400208"
        sSql += ",tb1.J400209 as tb1_J400209"
        sSql += ",tb1.J400301 as tb1_J400301"
        sSql += ",tb1.J400302 as tb1_J400302"
        sSql += ",tb1.J400303 as tb1_J400303"
        sSql += ",tb1.J400304 as tb1_J400304"
        sSql += ",tb1.J400305 as tb1_J400305"
        sSql += ",tb1.J400306 as tb1_J400306"
        sSql += ",tb1.J400307 as tb1_J400307"
        sSql += ",tb1.J400308 as tb1_J400308"
        sSql += ",tb1.J400309 as tb1_J400309"
        sSql += ",tb1.J400401 as tb1_J400401"
        sSql += ",tb1.J400402 as tb1_J400402"
        sSql += ",tb1.J400403 as tb1_J400403"
        sSql += ",tb1.J400404 as tb1_J400404"
        sSql += ",tb1.J400405 as tb1_J400405"
        sSql += ",tb1.J400406 as tb1_J400406"
        sSql += ",tb1.J400407 as tb1_J400407"
        sSql += ",tb1.J400408 as tb1_J400408"
        sSql += ",tb1.J400409 as tb1_J400409"
        sSql += ",tb1.J404001 as tb1_J404001"
        sSql += ",tb1.J404002 as tb1_J404002"
        sSql += ",tb1.J404003 as tb1_J404003"
        sSql += ",tb1.J404004 as tb1_J404004"
        sSql += ",tb1.J404005 as tb1_J404005"
        sSql += ",tb1.J404006 as tb1_J404006"
        sSql += ",tb1.J404007 as tb1_J404007"
        sSql += ",tb1.J404008 as tb1_J404008"
        sSql += ",tb1.J404009 as tb1_J404009"
        sSql += ",tb1.J404101 as tb1_J404101"
        sSql += ",tb1.J404102 as tb1_J404102"
        sSql += ",tb1.J404103 as tb1_J404103"
        sSql += ",tb1.J404104 as tb1_J404104"
        sSql += ",tb1.J404105 as tb1_J404105"
        sSql += ",tb1.J404106 as tb1_J404106"
        sSql += ",tb1.J404107 as tb1_J404107"
        sSql += ",tb1.J404108 as tb1_J404108"
        sSql += ",tb1.J404109 as tb1_J404109"
        sSql += ",tb1.J404401 as tb1_J404401"
        sSql += ",tb1.J404402 as tb1_J404402"
        sSql += ",tb1.J404403 as tb1_J404403"
        sSql += ",tb1.J404404 as tb1_J404404"
        sSql += ",tb1.J404405 as tb1_J404405"
        sSql += ",tb1.J404406 as tb1_J404406"
        sSql += ",tb1.J404407 as tb1_J404407"
        sSql += ",tb1.J404408 as tb1_J404408"
        sSql += ",tb1.J404409 as tb1_J404409"
        sSql += ",tb1.J404501 as tb1_J404501"
        sSql += ",tb1.J404502 as tb1_J404502"
        sSql += ",tb1.J404503 as tb1_J404503"
        sSql += ",tb1.J404504 as tb1_J404504"
        sSql += ",tb1.J404505 as tb1_J404505"
        sSql += ",tb1.J404506 as tb1_J404506"
        sSql += ",tb1.J404507 as tb1_J404507"
        sSql += ",tb1.J404508 as tb1_J404508"
        sSql += ",tb1.J404509 as tb1_J404509"
        sSql += ",tb1.J4201 as tb1_J4201"
        sSql += ",tb1.J4205 as tb1_J4205"
        sSql += ",tb1.J4211 as tb1_J4211"
        sSql += ",tb1.J4215 as tb1_J4215"
        sSql += ",tb1.J5211 as tb1_J5211"
        sSql += ",tb1.J5215 as tb1_J5215"
        sSql += ",tb1.J1191 as tb1_J1191"
        sSql += ",tb1.J2191 as tb1_J2191"
        sSql += ",tb1.J3191 as tb1_J3191"
        sSql += ",tb1.J4191 as tb1_J4191"
        sSql += ",tb1.J5191 as tb1_J5191"
        sSql += " from JISY07002A as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD below are written as bare
        ' numbers, so the global values are concatenated straight into the SQL text.
        sSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' After TCD, the two bracketed branches are switched by gikbn1, which is written into the
        ' SQL as a literal comparison such as 0 = 0. With 0, only the row whose HCD equals
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With 1, every HCD whose 保険者マスタ row has SEL = 1 qualifies. Any
        ' other value makes both branches false and selects nothing. In every case HCD must also
        ' lie between 1 and 299.
        sSql += " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        '本人
        sSql += " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString + " = 0) or"
        '家族
        sSql += " ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString + "= 1))" & " " & " and  tb1.HCD between 001 and 299 "
        ' Any failure in the select, in a per-row lookup or in an UPDATE ends the whole loop; rows
        ' already updated before that point keep their new values.
        Try
            dr = db.ExecuteSql2(sSql)
            ' When no row matches, the loop is skipped and the function still returns True.
            If dr.HasRows Then
                Do While dr.Read
                    Dim dt As Date = dr("tb1_NENDO")
                    ' Refer2 is asked for the expression J0011-J0015+J0071-J0075+J0171-J0175 on
                    ' JISY0823, filtered on the current row's NENDO, TCD and HCD. The result
                    ' becomes J3021 and part of the J3211/J3215 totals.
                    Dim J0021 As Decimal = Refer2("JISY0823", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    ' The second JISY0823 expression pairs five more column couples in the same
                    ' add-then-subtract pattern; its result is written to J3031 and also enters
                    ' the J3211/J3215 totals.
                    Dim J0041 As Decimal = Refer2("JISY0823", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J3001_1 As String = dr("tb1_J300101")
                    Dim J3001_2 As String = dr("tb1_J300102")
                    Dim J3001_3 As String = dr("tb1_J300103")
                    Dim J3001_4 As String = dr("tb1_J300104")
                    Dim J3001_5 As String = dr("tb1_J300105")
                    Dim J3001_6 As String = dr("tb1_J300106")
                    Dim J3001_7 As String = dr("tb1_J300107")
                    Dim J3001_8 As String = dr("tb1_J300108")
                    Dim J3001_9 As String = dr("tb1_J300109")
                    ' These reads convert each column directly to Decimal, so a database null in
                    ' any of the nine slots raises an exception, which the Catch wraps.
                    Dim J3041_1 As Decimal = dr("tb1_J304101")
                    Dim J3041_2 As Decimal = dr("tb1_J304102")
                    Dim J3041_3 As Decimal = dr("tb1_J304103")
                    Dim J3041_4 As Decimal = dr("tb1_J304104")
                    Dim J3041_5 As Decimal = dr("tb1_J304105")
                    Dim J3041_6 As Decimal = dr("tb1_J304106")
                    Dim J3041_7 As Decimal = dr("tb1_J304107")
                    Dim J3041_8 As Decimal = dr("tb1_J304108")
                    Dim J3041_9 As Decimal = dr("tb1_J304109")
                    Dim J3044_1 As Decimal = dr("tb1_J304401")
                    Dim J3044_2 As Decimal = dr("tb1_J304402")
                    Dim J3044_3 As Decimal = dr("tb1_J304403")
                    Dim J3044_4 As Decimal = dr("tb1_J304404")
                    Dim J3044_5 As Decimal = dr("tb1_J304405")
                    Dim J3044_6 As Decimal = dr("tb1_J304406")
                    Dim J3044_7 As Decimal = dr("tb1_J304407")
                    Dim J3044_8 As Decimal = dr("tb1_J304408")
                    Dim J3044_9 As Decimal = dr("tb1_J304409")
                    Dim J3045_1 As Decimal = dr("tb1_J304501")
                    Dim J3045_2 As Decimal = dr("tb1_J304502")
                    Dim J3045_3 As Decimal = dr("tb1_J304503")
                    Dim J3045_4 As Decimal = dr("tb1_J304504")
                    Dim J3045_5 As Decimal = dr("tb1_J304505")
                    Dim J3045_6 As Decimal = dr("tb1_J304506")
                    Dim J3045_7 As Decimal = dr("tb1_J304507")
                    Dim J3045_8 As Decimal = dr("tb1_J304508")
                    Dim J3045_9 As Decimal = dr("tb1_J304509")
                    ' Each total adds the nine numbered slots of one group; the UPDATE below
                    ' writes the same sums again inline.
                    Dim J3041_Total As Decimal = J3041_1 + J3041_2 + J3041_3 + J3041_4 + J3041_5 + J3041_6 + J3041_7 + J3041_8 + J3041_9
                    Dim J3045_Total As Decimal = J3045_1 + J3045_2 + J3045_3 + J3045_4 + J3045_5 + J3045_6 + J3045_7 + J3045_8 + J3045_9
                    ' Despite the name, this local holds the value written to column J3211, not
                    ' J3201. Example: J0021 = 100, J0041 = 50 and J3041 slots summing to 30 give
                    ' 180 here. The J3201 column receives just 30, and J3211 receives 180. The
                    ' local is reused only for J5211.
                    Dim J3201 As Decimal = J0021 + J0041 + J3041_Total
                    ' Same arrangement for the J3045 group: this local equals the value written to
                    ' J3215 and is reused for J5215.
                    Dim J3205 As Decimal = J0021 + J0041 + J3045_Total
                    ' The J4 half mirrors the J3 half. It uses the same two expressions, but they
                    ' are evaluated on JISY0824 instead of JISY0823 for the same NENDO, TCD and
                    ' HCD.
                    Dim J4021 As Decimal = Refer2("JISY0824", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J4031 As Decimal = Refer2("JISY0824", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    Dim J4001_1 As String = dr("tb1_J400101")
                    Dim J4001_2 As String = dr("tb1_J400102")
                    Dim J4001_3 As String = dr("tb1_J400103")
                    Dim J4001_4 As String = dr("tb1_J400104")
                    Dim J4001_5 As String = dr("tb1_J400105")
                    Dim J4001_6 As String = dr("tb1_J400106")
                    Dim J4001_7 As String = dr("tb1_J400107")
                    Dim J4001_8 As String = dr("tb1_J400108")
                    Dim J4001_9 As String = dr("tb1_J400109")
                    Dim J4041_1 As Decimal = dr("tb1_J404101")
                    Dim J4041_2 As Decimal = dr("tb1_J404102")
                    Dim J4041_3 As Decimal = dr("tb1_J404103")
                    Dim J4041_4 As Decimal = dr("tb1_J404104")
                    Dim J4041_5 As Decimal = dr("tb1_J404105")
                    Dim J4041_6 As Decimal = dr("tb1_J404106")
                    Dim J4041_7 As Decimal = dr("tb1_J404107")
                    Dim J4041_8 As Decimal = dr("tb1_J404108")
                    Dim J4041_9 As Decimal = dr("tb1_J404109")
                    Dim J4044_1 As Decimal = dr("tb1_J404401")
                    Dim J4044_2 As Decimal = dr("tb1_J404402")
                    Dim J4044_3 As Decimal = dr("tb1_J404403")
                    Dim J4044_4 As Decimal = dr("tb1_J404404")
                    Dim J4044_5 As Decimal = dr("tb1_J404405")
                    Dim J4044_6 As Decimal = dr("tb1_J404406")
                    Dim J4044_7 As Decimal = dr("tb1_J404407")
                    Dim J4044_8 As Decimal = dr("tb1_J404408")
                    Dim J4044_9 As Decimal = dr("tb1_J404409")
                    Dim J4045_1 As Decimal = dr("tb1_J404501")
                    Dim J4045_2 As Decimal = dr("tb1_J404502")
                    Dim J4045_3 As Decimal = dr("tb1_J404503")
                    Dim J4045_4 As Decimal = dr("tb1_J404504")
                    Dim J4045_5 As Decimal = dr("tb1_J404505")
                    Dim J4045_6 As Decimal = dr("tb1_J404506")
                    Dim J4045_7 As Decimal = dr("tb1_J404507")
                    Dim J4045_8 As Decimal = dr("tb1_J404508")
                    Dim J4045_9 As Decimal = dr("tb1_J404509")
                    ' Nine-slot sums for the J4041 and J4045 groups, the counterparts of the J3041
                    ' and J3045 totals above.
                    Dim J4041_Total As Decimal = J4041_1 + J4041_2 + J4041_3 + J4041_4 + J4041_5 + J4041_6 + J4041_7 + J4041_8 + J4041_9
                    Dim J4045_Total As Decimal = J4045_1 + J4045_2 + J4045_3 + J4045_4 + J4045_5 + J4045_6 + J4045_7 + J4045_8 + J4045_9
                    ' As with J3201, this local matches the value written to J4211 (J4021 + J4031
                    ' + J4041 total) and feeds J5211; J4205 likewise matches J4215 and feeds
                    ' J5215.
                    Dim J4201 As Decimal = J4021 + J4031 + J4041_Total
                    Dim J4205 As Decimal = J4021 + J4031 + J4045_Total
                    ' These four per-section values come from the row as selected and are only
                    ' summed into J5191; they are not recalculated here.
                    Dim J1191 As Decimal = dr("tb1_J1191")
                    Dim J2191 As Decimal = dr("tb1_J2191")
                    Dim J3191 As Decimal = dr("tb1_J3191")
                    Dim J4191 As Decimal = dr("tb1_J4191")
                    ' sSql is reused for the per-row UPDATE; the select text is no longer needed
                    ' because the reader is already open.
                    sSql = "UPDATE JISY07002A SET "

                    sSql += " J3021 =  " & J0021 & ""
                    sSql += ",J3031 =  " & J0041 & ""
                    ' Concatenation binds more loosely than addition, so the nine slots are added
                    ' as Decimals first and only the resulting number is appended to the SQL text.
                    sSql += ",J3201 =  " & J3041_1 + J3041_2 + J3041_3 + J3041_4 + J3041_5 + J3041_6 + J3041_7 + J3041_8 + J3041_9 & ""
                    sSql += ",J3205 =  " & J3045_1 + J3045_2 + J3045_3 + J3045_4 + J3045_5 + J3045_6 + J3045_7 + J3045_8 + J3045_9 & ""
                    ' J3211 = J3021 + J3031 + the J3041 total, and J3215 uses the J3045 total
                    ' instead; both repeat the arithmetic already held in the J3201 and J3205
                    ' locals.
                    sSql += ",J3211 =  " & J0021 + J0041 + J3041_Total & ""
                    sSql += ",J3215 =  " & J0021 + J0041 + J3045_Total & ""
                    ' The J4 columns are filled in the same order and with the same formulas as
                    ' the J3 columns above, from the JISY0824 amounts and the J4041/J4045 totals.
                    sSql += ",J4021 =  " & J4021 & ""
                    sSql += ",J4031 =  " & J4031 & ""
                    sSql += ",J4201 =  " & J4041_1 + J4041_2 + J4041_3 + J4041_4 + J4041_5 + J4041_6 + J4041_7 + J4041_8 + J4041_9 & ""
                    sSql += ",J4205 =  " & J4045_1 + J4045_2 + J4045_3 + J4045_4 + J4045_5 + J4045_6 + J4045_7 + J4045_8 + J4045_9 & ""
                    sSql += ",J4211 =  " & J4021 + J4031 + J4041_Total & ""
                    sSql += ",J4215 =  " & J4021 + J4031 + J4045_Total & ""
                    ' J5211 is the Refer2 result for J1211+J2211 on JISY07001A, plus the
                    ' J3211-equivalent and J4211-equivalent locals. For example, with 500 from
                    ' JISY07001A, 180 and 120, the column becomes 800. J5215 uses J1215+J2215 and
                    ' the J3215/J4215 equivalents in the same way.
                    sSql += ",J5211 =  " & Refer2("JISY07001A", "J1211+J2211", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + J3201 + J4201 & ""
                    sSql += ",J5215 =  " & Refer2("JISY07001A", "J1215+J2215", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + J3205 + J4205 & ""
                    ' J5191 is the plain sum of the four section values read from this row, and it
                    ' overwrites whatever J5191 held before.
                    sSql += ",J5191 =  " & J1191 + J2191 + J3191 + J4191 & ""
                    ' PKSEQ from the current reader row limits each UPDATE to exactly the row just
                    ' read, so rows are written one by one while the reader advances.
                    sSql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sSql)
                Loop
            End If
            ' Reached after every selected row has been updated, or immediately when the select
            ' returned no rows.
            J06005更52 = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers see which update step failed.
            Throw New Exception("J06005更52 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike, releasing the reader even when the exception
            ' is rethrown; dr is still Nothing if ExecuteSql2 itself failed.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

End Class
