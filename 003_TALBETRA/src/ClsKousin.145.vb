' Recalculates the total columns of JISY07002B for one year and one TCD, one row at a time. Each
' row's inputs come from values already stored in that row plus results that Refer2 fetches from
' JISY0833, JISY0834 and JISY07001B. A single select picks the rows to touch. Each row read from
' the open reader then becomes one UPDATE keyed on PKSEQ, which db.ExecuteSql runs before the next
' row is read. The year, TCD and HCD filters come from the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be set before the call. Option Strict Off is what lets reader items
' and Refer2 results be assigned to Decimal and String locals without explicit casts.
Option Strict Off
Partial Public Class ClsKousin
#Region "宣言"
#End Region
    ''' <summary>
    ''' Returns True once every selected row has been updated, including when nothing matches; every
    ''' failure leaves as an exception instead. gikbn1 sets the HCD scope: 0 limits the update to
    ''' the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 covers every HCD whose 保険者マスタ row has SEL = 1, and any
    ''' other value selects no rows.
    ''' </summary>
    Public Function J06006更52(gikbn1 As Integer) As Boolean
        ' Declared outside the Try so that Finally can reach it, whether or not the select
        ' succeeded.
        Dim rd As Odbc.OdbcDataReader = Nothing
        ' Only set to True after the loop finishes; because the Catch rethrows, the False value is
        ' never returned.
        Dim rtn As Boolean = False
        ' The statement is built by string concatenation, so the column list, the FROM and the
        ' WHERE must keep their leading spaces and commas to stay valid SQL.
        Dim strsql As String = "select "
        ' Each column is aliased with a tb1_ prefix, and the loop reads by those alias names, so
        ' renaming a column or alias here requires changing the matching rd.Item key below.
        strsql = strsql & " tb1.PKSEQ as tb1_PKSEQ"
        strsql = strsql & ",tb1.NENDO as tb1_NENDO"
        strsql = strsql & ",tb1.TUKI as tb1_TUKI"
        strsql = strsql & ",tb1.TCD as tb1_TCD"
        strsql = strsql & ",tb1.HCD as tb1_HCD"
        strsql = strsql & ",tb1.DIV as tb1_DIV"
        strsql = strsql & ",tb1.CHKKEY as tb1_CHKKEY"
        strsql = strsql & ",tb1.J3021 as tb1_J3021"
        strsql = strsql & ",tb1.J3031 as tb1_J3031"
        strsql = strsql & ",tb1.J300101 as tb1_J300101"
        strsql = strsql & ",tb1.J300102 as tb1_J300102"
        strsql = strsql & ",tb1.J300103 as tb1_J300103"
        strsql = strsql & ",tb1.J300104 as tb1_J300104"
        strsql = strsql & ",tb1.J300105 as tb1_J300105"
        strsql = strsql & ",tb1.J300106 as tb1_J300106"
        strsql = strsql & ",tb1.J300107 as tb1_J300107"
        strsql = strsql & ",tb1.J300108 as tb1_J300108"
        strsql = strsql & ",tb1.J300109 as tb1_J300109"
        strsql = strsql & ",tb1.J300201 as tb1_J300201"
        strsql = strsql & ",tb1.J300202 as tb1_J300202"
        strsql = strsql & ",tb1.J300203 as tb1_J300203"
        strsql = strsql & ",tb1.J300204 as tb1_J300204"
        strsql = strsql & ",tb1.J300205 as tb1_J300205"
        strsql = strsql & ",tb1.J300206 as tb1_J300206"
        strsql = strsql & ",tb1.J300207 as tb1_J300207"
        strsql = strsql & ",tb1.J300208 as tb1_J300208"
        strsql = strsql & ",tb1.J300209 as tb1_J300209"
        strsql = strsql & ",tb1.J300301 as tb1_J300301"
        strsql = strsql & ",tb1.J300302 as tb1_J300302"
        strsql = strsql & ",tb1.J300303 as tb1_J300303"
        strsql = strsql & ",tb1.J300304 as tb1_J300304"
        strsql = strsql & ",tb1.J300305 as tb1_J300305"
        strsql = strsql & ",tb1.J300306 as tb1_J300306"
        strsql = strsql & ",tb1.J300307 as tb1_J300307"
        strsql = strsql & ",tb1.J300308 as tb1_J300308"
        strsql = strsql & ",tb1.J300309 as tb1_J300309"
        strsql = strsql & ",tb1.J300401 as tb1_J300401"
        strsql = strsql & ",tb1.J300402 as tb1_J300402"
        strsql = strsql & ",tb1.J300403 as tb1_J300403"
        strsql = strsql & ",tb1.J300404 as tb1_J300404"
        strsql = strsql & ",tb1.J300405 as tb1_J300405"
        strsql = strsql & ",tb1.J300406 as tb1_J300406"
        strsql = strsql & ",tb1.J300407 as tb1_J300407"
        strsql = strsql & ",tb1.J300408 as tb1_J300408"
        strsql = strsql & ",tb1.J300409 as tb1_J300409"
        strsql = strsql & ",tb1.J304001 as tb1_J304001"
        strsql = strsql & ",tb1.J304002 as tb1_J304002"
        strsql = strsql & ",tb1.J304003 as tb1_J304003"
        strsql = strsql & ",tb1.J304004 as tb1_J304004"
        strsql = strsql & ",tb1.J304005 as tb1_J304005"
        strsql = strsql & ",tb1.J304006 as tb1_J304006"
        strsql = strsql & ",tb1.J304007 as tb1_J304007"
        strsql = strsql & ",tb1.J304008 as tb1_J304008"
        strsql = strsql & ",tb1.J304009 as tb1_J304009"
        strsql = strsql & ",tb1.J304101 as tb1_J304101"
        strsql = strsql & ",tb1.J304102 as tb1_J304102"
        strsql = strsql & ",tb1.J304103 as tb1_J304103"
        strsql = strsql & ",tb1.J304104 as tb1_J304104"
        strsql = strsql & ",tb1.J304105 as tb1_J304105"
        strsql = strsql & ",tb1.J304106 as tb1_J304106"
        strsql = strsql & ",tb1.J304107 as tb1_J304107"
        strsql = strsql & ",tb1.J304108 as tb1_J304108"
        strsql = strsql & ",tb1.J304109 as tb1_J304109"
        strsql = strsql & ",tb1.J304401 as tb1_J304401"
        strsql = strsql & ",tb1.J304402 as tb1_J304402"
        strsql = strsql & ",tb1.J304403 as tb1_J304403"
        strsql = strsql & ",tb1.J304404 as tb1_J304404"
        strsql = strsql & ",tb1.J304405 as tb1_J304405"
        strsql = strsql & ",tb1.J304406 as tb1_J304406"
        strsql = strsql & ",tb1.J304407 as tb1_J304407"
        strsql = strsql & ",tb1.J304408 as tb1_J304408"
        strsql = strsql & ",tb1.J304409 as tb1_J304409"
        strsql = strsql & ",tb1.J304501 as tb1_J304501"
        strsql = strsql & ",tb1.J304502 as tb1_J304502"
        strsql = strsql & ",tb1.J304503 as tb1_J304503"
        strsql = strsql & ",tb1.J304504 as tb1_J304504"
        strsql = strsql & ",tb1.J304505 as tb1_J304505"
        strsql = strsql & ",tb1.J304506 as tb1_J304506"
        strsql = strsql & ",tb1.J304507 as tb1_J304507"
        strsql = strsql & ",tb1.J304508 as tb1_J304508"
        strsql = strsql & ",tb1.J304509 as tb1_J304509"
        strsql = strsql & ",tb1.J3201 as tb1_J3201"
        strsql = strsql & ",tb1.J3205 as tb1_J3205"
        strsql = strsql & ",tb1.J3211 as tb1_J3211"
        strsql = strsql & ",tb1.J3215 as tb1_J3215"
        strsql = strsql & ",tb1.J4021 as tb1_J4021"
        strsql = strsql & ",tb1.J4031 as tb1_J4031"
        strsql = strsql & ",tb1.J400101 as tb1_J400101"
        strsql = strsql & ",tb1.J400102 as tb1_J400102"
        strsql = strsql & ",tb1.J400103 as tb1_J400103"
        strsql = strsql & ",tb1.J400104 as tb1_J400104"
        strsql = strsql & ",tb1.J400105 as tb1_J400105"
        strsql = strsql & ",tb1.J400106 as tb1_J400106"
        strsql = strsql & ",tb1.J400107 as tb1_J400107"
        strsql = strsql & ",tb1.J400108 as tb1_J400108"
        strsql = strsql & ",tb1.J400109 as tb1_J400109"
        strsql = strsql & ",tb1.J400201 as tb1_J400201"
        strsql = strsql & ",tb1.J400202 as tb1_J400202"
        strsql = strsql & ",tb1.J400203 as tb1_J400203"
        strsql = strsql & ",tb1.J400204 as tb1_J400204"
        strsql = strsql & ",tb1.J400205 as tb1_J400205"
        strsql = strsql & ",tb1.J400206 as tb1_J400206"
        strsql = strsql & ",tb1.J400207 as tb1_J400207"
        strsql = strsql & ",tb1.J400208 as tb1_J400208"
        strsql = strsql & ",tb1.J400209 as tb1_J400209"
        strsql = strsql & ",tb1.J400301 as tb1_J400301"
        strsql = strsql & ",tb1.J400302 as tb1_J400302"
        strsql = strsql & ",tb1.J400303 as tb1_J400303"
        strsql = strsql & ",tb1.J400304 as tb1_J400304"
        strsql = strsql & ",tb1.J400305 as tb1_J400305"
        strsql = strsql & ",tb1.J400306 as tb1_J400306"
        strsql = strsql & ",tb1.J400307 as tb1_J400307"
        strsql = strsql & ",tb1.J400308 as tb1_J400308"
        strsql = strsql & ",tb1.J400309 as tb1_J400309"
        strsql = strsql & ",tb1.J400401 as tb1_J400401"
        strsql = strsql & ",tb1.J400402 as tb1_J400402"
        strsql = strsql & ",tb1.J400403 as tb1_J400403"
        strsql = strsql & ",tb1.J400404 as tb1_J400404"
        strsql = strsql & ",tb1.J400405 as tb1_J400405"
        strsql = strsql & ",tb1.J400406 as tb1_J400406"
        strsql = strsql & ",tb1.J400407 as tb1_J400407"
        strsql = strsql & ",tb1.J400408 as tb1_J400408"
        strsql = strsql & ",tb1.J400409 as tb1_J400409"
        strsql = strsql & ",tb1.J404001 as tb1_J404001"
        strsql = strsql & ",tb1.J404002 as tb1_J404002"
        strsql = strsql & ",tb1.J404003 as tb1_J404003"
        strsql = strsql & ",tb1.J404004 as tb1_J404004"
        strsql = strsql & ",tb1.J404005 as tb1_J404005"
        strsql = strsql & ",tb1.J404006 as tb1_J404006"
        strsql = strsql & ",tb1.J404007 as tb1_J404007"
        strsql = strsql & ",tb1.J404008 as tb1_J404008"
        strsql = strsql & ",tb1.J404009 as tb1_J404009"
        strsql = strsql & ",tb1.J404101 as tb1_J404101"
        strsql = strsql & ",tb1.J404102 as tb1_J404102"
        strsql = strsql & ",tb1.J404103 as tb1_J404103"
        strsql = strsql & ",tb1.J404104 as tb1_J404104"
        strsql = strsql & ",tb1.J404105 as tb1_J404105"
        strsql = strsql & ",tb1.J404106 as tb1_J404106"
        strsql = strsql & ",tb1.J404107 as tb1_J404107"
        strsql = strsql & ",tb1.J404108 as tb1_J404108"
        strsql = strsql & ",tb1.J404109 as tb1_J404109"
        strsql = strsql & ",tb1.J404401 as tb1_J404401"
        strsql = strsql & ",tb1.J404402 as tb1_J404402"
        strsql = strsql & ",tb1.J404403 as tb1_J404403"
        strsql = strsql & ",tb1.J404404 as tb1_J404404"
        strsql = strsql & ",tb1.J404405 as tb1_J404405"
        strsql = strsql & ",tb1.J404406 as tb1_J404406"
        strsql = strsql & ",tb1.J404407 as tb1_J404407"
        strsql = strsql & ",tb1.J404408 as tb1_J404408"
        strsql = strsql & ",tb1.J404409 as tb1_J404409"
        strsql = strsql & ",tb1.J404501 as tb1_J404501"
        strsql = strsql & ",tb1.J404502 as tb1_J404502"
        strsql = strsql & ",tb1.J404503 as tb1_J404503"
        strsql = strsql & ",tb1.J404504 as tb1_J404504"
        strsql = strsql & ",tb1.J404505 as tb1_J404505"
        strsql = strsql & ",tb1.J404506 as tb1_J404506"
        strsql = strsql & ",tb1.J404507 as tb1_J404507"
        strsql = strsql & ",tb1.J404508 as tb1_J404508"
        strsql = strsql & ",tb1.J404509 as tb1_J404509"
        strsql = strsql & ",tb1.J4201 as tb1_J4201"
        strsql = strsql & ",tb1.J4205 as tb1_J4205"
        strsql = strsql & ",tb1.J4211 as tb1_J4211"
        strsql = strsql & ",tb1.J4215 as tb1_J4215"
        strsql = strsql & ",tb1.J5211 as tb1_J5211"
        strsql = strsql & ",tb1.J5215 as tb1_J5215"
        strsql = strsql & ",tb1.J1191 as tb1_J1191"
        strsql = strsql & ",tb1.J2191 as tb1_J2191"
        strsql = strsql & ",tb1.J3191 as tb1_J3191"
        strsql = strsql & ",tb1.J4191 as tb1_J4191"
        strsql = strsql & ",tb1.J5191 as tb1_J5191"
        ' This is the only table read through the reader; every other source is fetched per row
        ' through Refer2.
        strsql = strsql & " from JISY07002B as tb1"
        ' gﾈﾝﾄﾞ is inlined as a quoted literal, and the same quoting of NENDO is repeated in every
        ' Refer2 filter below.
        strsql = strsql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' TCD is compared without quotes, so it is matched as a number.
        strsql = strsql & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' The gikbn1 tests are constant for the whole call, so at most one branch of the OR can
        ' match. With gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 12, only rows with HCD 12 qualify. With gikbn1
        ' = 1, the correlated subquery looks up the 保険者マスタ row for the same TCD and HCD, and the
        ' row is kept when SEL is 1. The closing range limits HCD to 1 through 299 in either case,
        ' since 001 is read as the number 1.
        strsql = strsql & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and   " & gikbn1.ToString & "= 1)" & ") " & " and " & " tb1.HCD between 001 and 299 "
        Try
            Dim strSql1 As String
            ' strSql and strsql are the same variable, because Visual Basic identifiers are
            ' case-insensitive.
            rd = db.ExecuteSql2(strSql)
            ' With no rows the loop is skipped and the function still reports success.
            If rd.HasRows = True Then
                Do While rd.Read = True
                    Dim gNENDO As Date
                    gNENDO = rd.Item("tb1_NENDO")
                    ' Refer2 receives the table, the signed column expression and a filter on this
                    ' row's NENDO, TCD and HCD; its result is converted to Decimal implicitly and
                    ' becomes J3021.
                    Dim gJ0011J0015 As Decimal = Refer2("JISY0833", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & rd.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd.Item("tb1_TCD") & " And " & "HCD" & " = " & rd.Item("tb1_HCD"), "")
                    ' A second lookup on the same JISY0833 row with a longer expression; it
                    ' becomes J3031, and both lookups feed the J3211 and J3215 totals.
                    Dim gJ0031J0035 As Decimal = Refer2("JISY0833", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & rd.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd.Item("tb1_TCD") & " And " & "HCD" & " = " & rd.Item("tb1_HCD"), "")
                    Dim gJ00101 As String = rd.Item("tb1_J300101")
                    Dim gJ00102 As String = rd.Item("tb1_J300102")
                    Dim gJ00103 As String = rd.Item("tb1_J300103")
                    Dim gJ00104 As String = rd.Item("tb1_J300104")
                    Dim gJ00105 As String = rd.Item("tb1_J300105")
                    Dim gJ00106 As String = rd.Item("tb1_J300106")
                    Dim gJ00107 As String = rd.Item("tb1_J300107")
                    Dim gJ00108 As String = rd.Item("tb1_J300108")
                    Dim gJ00109 As String = rd.Item("tb1_J300109")
                    ' J304101 through J304109 are copied into Decimal locals for the first
                    ' nine-term sum; a NULL in any of these columns fails the conversion and ends
                    ' the run through the Catch.
                    Dim gJ00210 As Decimal = rd.Item("tb1_J304101")
                    Dim gJ00220 As Decimal = rd.Item("tb1_J304102")
                    Dim gJ00230 As Decimal = rd.Item("tb1_J304103")
                    Dim gJ00240 As Decimal = rd.Item("tb1_J304104")
                    Dim gJ00250 As Decimal = rd.Item("tb1_J304105")
                    Dim gJ00260 As Decimal = rd.Item("tb1_J304106")
                    Dim gJ00270 As Decimal = rd.Item("tb1_J304107")
                    Dim gJ00280 As Decimal = rd.Item("tb1_J304108")
                    Dim gJ00290 As Decimal = rd.Item("tb1_J304109")
                    Dim gJ00410 As Decimal = rd.Item("tb1_J304401")
                    Dim gJ00420 As Decimal = rd.Item("tb1_J304402")
                    Dim gJ00430 As Decimal = rd.Item("tb1_J304403")
                    Dim gJ00440 As Decimal = rd.Item("tb1_J304404")
                    Dim gJ00450 As Decimal = rd.Item("tb1_J304405")
                    Dim gJ00460 As Decimal = rd.Item("tb1_J304406")
                    Dim gJ00470 As Decimal = rd.Item("tb1_J304407")
                    Dim gJ00480 As Decimal = rd.Item("tb1_J304408")
                    Dim gJ00490 As Decimal = rd.Item("tb1_J304409")
                    Dim gJ00510 As Decimal = rd.Item("tb1_J304501")
                    Dim gJ00520 As Decimal = rd.Item("tb1_J304502")
                    Dim gJ00530 As Decimal = rd.Item("tb1_J304503")
                    Dim gJ00540 As Decimal = rd.Item("tb1_J304504")
                    Dim gJ00550 As Decimal = rd.Item("tb1_J304505")
                    Dim gJ00560 As Decimal = rd.Item("tb1_J304506")
                    Dim gJ00570 As Decimal = rd.Item("tb1_J304507")
                    Dim gJ00580 As Decimal = rd.Item("tb1_J304508")
                    Dim gJ00590 As Decimal = rd.Item("tb1_J304509")
                    ' Written back as J3201. Example: values 3, 0, 2, 0, 0, 1, 0, 0, 0 give 6.
                    Dim gJ00210J00290 As Decimal = gJ00210 + gJ00220 + gJ00230 + gJ00240 + gJ00250 + gJ00260 + gJ00270 + gJ00280 + gJ00290 '常時雇用労働者被保険者数
                    ' The same nine-term sum over J304501 through J304509, written back as J3205.
                    Dim gJ00510J00590 As Decimal = gJ00510 + gJ00520 + gJ00530 + gJ00540 + gJ00550 + gJ00560 + gJ00570 + gJ00580 + gJ00590
                    ' Example: with the two JISY0833 results 12 and 4 and the J3041 sum of 6,
                    ' J3211 becomes 22. gJ003003 is the same total with the J3045 sum in place of
                    ' the J3041 sum, and both totals are also terms of J5211 and J5215.
                    Dim gJ003002 As Decimal = gJ0011J0015 + gJ0031J0035 + gJ00210J00290
                    Dim gJ003003 As Decimal = gJ0011J0015 + gJ0031J0035 + gJ00510J00590
                    '①　事業所の労働分配率②　事業所保険料率
                    Dim gJ0035J0055 As Decimal = Refer2("JISY0834", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & rd.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd.Item("tb1_TCD") & " And " & "HCD" & " = " & rd.Item("tb1_HCD"), "")
                    ' The second JISY0834 lookup, written back as J4031.
                    Dim gJ009002 As Decimal = Refer2("JISY0834", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & rd.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd.Item("tb1_TCD") & " And " & "HCD" & " = " & rd.Item("tb1_HCD"), "")
                    Dim gJ009102 As String = rd.Item("tb1_J400101")
                    Dim gJ009202 As String = rd.Item("tb1_J400102")
                    Dim gJ009302 As String = rd.Item("tb1_J400103")
                    Dim gJ009402 As String = rd.Item("tb1_J400104")
                    Dim gJ009502 As String = rd.Item("tb1_J400105")
                    Dim gJ009602 As String = rd.Item("tb1_J400106")
                    Dim gJ009702 As String = rd.Item("tb1_J400107")
                    Dim gJ009802 As String = rd.Item("tb1_J400108")
                    Dim gJ009902 As String = rd.Item("tb1_J400109")
                    ' J404101 through J404109 and J404501 through J404509 are the J4 counterparts
                    ' of the J3041 and J3045 blocks above, with the same NULL behavior.
                    Dim gJ010102 As Decimal = rd.Item("tb1_J404101")
                    Dim gJ010202 As Decimal = rd.Item("tb1_J404102")
                    Dim gJ010302 As Decimal = rd.Item("tb1_J404103")
                    Dim gJ010402 As Decimal = rd.Item("tb1_J404104")
                    Dim gJ010502 As Decimal = rd.Item("tb1_J404105")
                    Dim gJ010602 As Decimal = rd.Item("tb1_J404106")
                    Dim gJ010702 As Decimal = rd.Item("tb1_J404107")
                    Dim gJ010802 As Decimal = rd.Item("tb1_J404108")
                    Dim gJ010902 As Decimal = rd.Item("tb1_J404109")
                    Dim gJ404401 As Decimal = rd.Item("tb1_J404401")
                    Dim gJ404402 As Decimal = rd.Item("tb1_J404402")
                    Dim gJ404403 As Decimal = rd.Item("tb1_J404403")
                    Dim gJ404404 As Decimal = rd.Item("tb1_J404404")
                    Dim gJ404405 As Decimal = rd.Item("tb1_J404405")
                    Dim gJ404406 As Decimal = rd.Item("tb1_J404406")
                    Dim gJ404407 As Decimal = rd.Item("tb1_J404407")
                    Dim gJ404408 As Decimal = rd.Item("tb1_J404408")
                    Dim gJ404409 As Decimal = rd.Item("tb1_J404409")
                    Dim gJ011402 As Decimal = rd.Item("tb1_J404501")
                    Dim gJ011502 As Decimal = rd.Item("tb1_J404502")
                    Dim gJ011602 As Decimal = rd.Item("tb1_J404503")
                    Dim gJ011702 As Decimal = rd.Item("tb1_J404504")
                    Dim gJ011802 As Decimal = rd.Item("tb1_J404505")
                    Dim gJ011902 As Decimal = rd.Item("tb1_J404506")
                    Dim gJ012002 As Decimal = rd.Item("tb1_J404507")
                    Dim gJ012102 As Decimal = rd.Item("tb1_J404508")
                    Dim gJ012202 As Decimal = rd.Item("tb1_J404509")
                    ' Written back as J4201.
                    Dim gJ010102J010902 As Decimal = gJ010102 + gJ010202 + gJ010302 + gJ010402 + gJ010502 + gJ010602 + gJ010702 + gJ010802 + gJ010902
                    ' Written back as J4205.
                    Dim gJ011402J012202 As Decimal = gJ011402 + gJ011502 + gJ011602 + gJ011702 + gJ011802 + gJ011902 + gJ012002 + gJ012102 + gJ012202

                    ' The J4 counterpart of gJ003002: both JISY0834 lookups plus the J4041 sum. It
                    ' becomes J4211 and is also a term of J5211.
                    Dim gJ008J009J0010902 As Decimal = gJ0035J0055 + gJ009002 + gJ010102J010902
                    ' The same total built on the J4045 sum; it is a term of J5215.
                    Dim gJ008J009J012202 As Decimal = gJ0035J0055 + gJ009002 + gJ011402J012202
                    ' These four values are read only to be totalled into J5191.
                    Dim gJ1191 As Decimal = rd.Item("tb1_J1191")
                    Dim gJ2191 As Decimal = rd.Item("tb1_J2191")
                    Dim gJ3191 As Decimal = rd.Item("tb1_J3191")
                    Dim gJ4191 As Decimal = rd.Item("tb1_J4191")

                    ' The statement is rebuilt for each row, and each Decimal is concatenated into
                    ' it as text rather than passed as a parameter.
                    strSql1 = "UPDATE JISY07002B SET "
                    strSql1 = strSql1 + " J3021 =  " & gJ0011J0015
                    strSql1 = strSql1 + ",J3031 =  " & gJ0031J0035
                    strSql1 = strSql1 + ",J3201 =  " & gJ00210J00290
                    strSql1 = strSql1 + ",J3205 =  " & gJ00510J00590
                    strSql1 = strSql1 + ",J3211 =  " & gJ003002
                    strSql1 = strSql1 + ",J3215 =  " & gJ003003
                    strSql1 = strSql1 + ",J4021 =  " & gJ0035J0055
                    strSql1 = strSql1 + ",J4031 =  " & gJ009002
                    strSql1 = strSql1 + ",J4201 =  " & gJ010102J010902
                    strSql1 = strSql1 + ",J4205 =  " & gJ011402J012202
                    strSql1 = strSql1 + ",J4211 =  " & gJ008J009J0010902
                    ' In Visual Basic + binds tighter than &, so the three terms are added before
                    ' being appended. J4215 therefore gets the same number as gJ008J009J012202:
                    ' for terms 3, 4 and 5 it writes 12, not 345.
                    strSql1 = strSql1 + ",J4215 =  " & gJ0035J0055 + gJ009002 + gJ011402J012202
                    ' By the same precedence, the JISY07001B lookup of J1211+J2211 is added
                    ' arithmetically to the J3 and J4 totals before concatenation. Example: 30 +
                    ' 22 + 18 writes J5211 = 70.
                    strSql1 = strSql1 + ",J5211 =  " & Refer2("JISY07001B", "J1211+J2211", "NENDO = '" & rd.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd.Item("tb1_TCD") & " And " & "HCD" & " = " & rd.Item("tb1_HCD"), "") + gJ003002 + gJ008J009J0010902
                    ' Mirrors J5211, using the J1215+J2215 lookup and the totals built on the
                    ' J3045 and J4045 sums.
                    strSql1 = strSql1 + ",J5215 =  " & Refer2("JISY07001B", "J1215+J2215", "NENDO = '" & rd.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rd.Item("tb1_TCD") & " And " & "HCD" & " = " & rd.Item("tb1_HCD"), "") + gJ003003 + gJ008J009J012202
                    ' Summed before concatenation as well. Example: 1, 2, 3 and 4 write J5191 =
                    ' 10.
                    strSql1 = strSql1 + ",J5191 =  " & gJ1191 + gJ2191 + gJ3191 + gJ4191

                    ' PKSEQ from the current reader row ties the update to exactly the row whose
                    ' values were just read.
                    strSql1 = strSql1 + " where PKSEQ = " & rd.Item("tb1_PKSEQ") & ";"
                    ' Runs while the reader is still open, one statement per row. A failure here
                    ' stops the loop, and this method does not roll back the rows already updated.
                    db.ExecuteSql(strSql1)

                Loop
            End If
            ' Reached only after the loop ends without an exception.
            rtn = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so callers can see which update failed.
            Throw New Exception("J06006更52 " & ex.Message, ex)
        Finally
            ' rd is still Nothing when ExecuteSql2 throws before returning a reader.
            If rd IsNot Nothing Then
                rd.Dispose()
            End If
        End Try
        ' Always True at this point, since every failure leaves through the rethrow.
        Return rtn
    End Function
End Class
