' Resets the detail columns of selected JISY07002 rows and renumbers the DIV column of JISY07WK,
' as two functions of the partial class ClsKousin. Both follow the same path: build a select as a
' string, open a reader through db.ExecuteSql2, then for each row read build and run one UPDATE
' through db.ExecuteSql, keyed on a column of that row. The clearing function takes its filter
' from its gikbn1 argument and from the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' which must hold the wanted values before it is called. Each function either returns True or
' throws an exception whose message begins with its own name, and each disposes its reader on both
' paths.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '変数

#Region "function"

    ''' <summary>
    ''' J06001明細クリア処理
    ''' </summary>
    Public Function J06001更CL2(ByVal gikbn1 As Integer) As Boolean

        ' The reader starts as Nothing so the Finally block can tell whether ExecuteSql2 ever
        ' returned one before disposing it.
        Dim dr As OdbcDataReader = Nothing
        Dim SQLCmd1 As String
        Dim wEXE As String

        ' False is only the starting value: every failure inside the Try is rethrown, so a caller
        ' sees either True or an exception, never False.
        J06001更CL2 = False

        ' The tb1_ alias prefix matters because the loop reads the key back as dr("tb1_PKSEQ");
        ' renaming that alias here breaks the UPDATE built below.
        SQLCmd1 = "select "
        '既存の明細データの内容をクリアする
        SQLCmd1 = SQLCmd1 & " tb1.PKSEQ as tb1_PKSEQ"
        SQLCmd1 = SQLCmd1 & ",tb1.NENDO as tb1_NENDO"
        SQLCmd1 = SQLCmd1 & ",tb1.TUKI as tb1_TUKI"
        SQLCmd1 = SQLCmd1 & ",tb1.TCD as tb1_TCD"
        SQLCmd1 = SQLCmd1 & ",tb1.HCD as tb1_HCD"
        SQLCmd1 = SQLCmd1 & ",tb1.DIV as tb1_DIV"
        SQLCmd1 = SQLCmd1 & ",tb1.CHKKEY as tb1_CHKKEY"
        SQLCmd1 = SQLCmd1 & ",tb1.J300101 as tb1_J300101"
        SQLCmd1 = SQLCmd1 & ",tb1.J300102 as tb1_J300102"
        SQLCmd1 = SQLCmd1 & ",tb1.J300103 as tb1_J300103"
        SQLCmd1 = SQLCmd1 & ",tb1.J300104 as tb1_J300104"
        SQLCmd1 = SQLCmd1 & ",tb1.J300105 as tb1_J300105"
        SQLCmd1 = SQLCmd1 & ",tb1.J300106 as tb1_J300106"
        SQLCmd1 = SQLCmd1 & ",tb1.J300107 as tb1_J300107"
        SQLCmd1 = SQLCmd1 & ",tb1.J300108 as tb1_J300108"
        SQLCmd1 = SQLCmd1 & ",tb1.J300109 as tb1_J300109"
        SQLCmd1 = SQLCmd1 & ",tb1.J300201 as tb1_J300201"
        SQLCmd1 = SQLCmd1 & ",tb1.J300202 as tb1_J300202"
        SQLCmd1 = SQLCmd1 & ",tb1.J300203 as tb1_J300203"
        SQLCmd1 = SQLCmd1 & ",tb1.J300204 as tb1_J300204"
        SQLCmd1 = SQLCmd1 & ",tb1.J300205 as tb1_J300205"
        SQLCmd1 = SQLCmd1 & ",tb1.J300206 as tb1_J300206"
        SQLCmd1 = SQLCmd1 & ",tb1.J300207 as tb1_J300207"
        SQLCmd1 = SQLCmd1 & ",tb1.J300208 as tb1_J300208"
        SQLCmd1 = SQLCmd1 & ",tb1.J300209 as tb1_J300209"
        SQLCmd1 = SQLCmd1 & ",tb1.J300301 as tb1_J300301"
        SQLCmd1 = SQLCmd1 & ",tb1.J300302 as tb1_J300302"
        SQLCmd1 = SQLCmd1 & ",tb1.J300303 as tb1_J300303"
        SQLCmd1 = SQLCmd1 & ",tb1.J300304 as tb1_J300304"
        SQLCmd1 = SQLCmd1 & ",tb1.J300305 as tb1_J300305"
        SQLCmd1 = SQLCmd1 & ",tb1.J300306 as tb1_J300306"
        SQLCmd1 = SQLCmd1 & ",tb1.J300307 as tb1_J300307"
        SQLCmd1 = SQLCmd1 & ",tb1.J300308 as tb1_J300308"
        SQLCmd1 = SQLCmd1 & ",tb1.J300309 as tb1_J300309"
        SQLCmd1 = SQLCmd1 & ",tb1.J300401 as tb1_J300401"
        SQLCmd1 = SQLCmd1 & ",tb1.J300402 as tb1_J300402"
        SQLCmd1 = SQLCmd1 & ",tb1.J300403 as tb1_J300403"
        SQLCmd1 = SQLCmd1 & ",tb1.J300404 as tb1_J300404"
        SQLCmd1 = SQLCmd1 & ",tb1.J300405 as tb1_J300405"
        SQLCmd1 = SQLCmd1 & ",tb1.J300406 as tb1_J300406"
        SQLCmd1 = SQLCmd1 & ",tb1.J300407 as tb1_J300407"
        SQLCmd1 = SQLCmd1 & ",tb1.J300408 as tb1_J300408"
        SQLCmd1 = SQLCmd1 & ",tb1.J300409 as tb1_J300409"
        SQLCmd1 = SQLCmd1 & ",tb1.J304001 as tb1_J304001"
        SQLCmd1 = SQLCmd1 & ",tb1.J304002 as tb1_J304002"
        SQLCmd1 = SQLCmd1 & ",tb1.J304003 as tb1_J304003"
        SQLCmd1 = SQLCmd1 & ",tb1.J304004 as tb1_J304004"
        SQLCmd1 = SQLCmd1 & ",tb1.J304005 as tb1_J304005"
        SQLCmd1 = SQLCmd1 & ",tb1.J304006 as tb1_J304006"
        SQLCmd1 = SQLCmd1 & ",tb1.J304007 as tb1_J304007"
        SQLCmd1 = SQLCmd1 & ",tb1.J304008 as tb1_J304008"
        SQLCmd1 = SQLCmd1 & ",tb1.J304009 as tb1_J304009"
        SQLCmd1 = SQLCmd1 & ",tb1.J304101 as tb1_J304101"
        SQLCmd1 = SQLCmd1 & ",tb1.J304102 as tb1_J304102"
        SQLCmd1 = SQLCmd1 & ",tb1.J304103 as tb1_J304103"
        SQLCmd1 = SQLCmd1 & ",tb1.J304104 as tb1_J304104"
        SQLCmd1 = SQLCmd1 & ",tb1.J304105 as tb1_J304105"
        SQLCmd1 = SQLCmd1 & ",tb1.J304106 as tb1_J304106"
        SQLCmd1 = SQLCmd1 & ",tb1.J304107 as tb1_J304107"
        SQLCmd1 = SQLCmd1 & ",tb1.J304108 as tb1_J304108"
        SQLCmd1 = SQLCmd1 & ",tb1.J304109 as tb1_J304109"
        SQLCmd1 = SQLCmd1 & ",tb1.J304201 as tb1_J304201"
        SQLCmd1 = SQLCmd1 & ",tb1.J304202 as tb1_J304202"
        SQLCmd1 = SQLCmd1 & ",tb1.J304203 as tb1_J304203"
        SQLCmd1 = SQLCmd1 & ",tb1.J304204 as tb1_J304204"
        SQLCmd1 = SQLCmd1 & ",tb1.J304205 as tb1_J304205"
        SQLCmd1 = SQLCmd1 & ",tb1.J304206 as tb1_J304206"
        SQLCmd1 = SQLCmd1 & ",tb1.J304207 as tb1_J304207"
        SQLCmd1 = SQLCmd1 & ",tb1.J304208 as tb1_J304208"
        SQLCmd1 = SQLCmd1 & ",tb1.J304209 as tb1_J304209"
        SQLCmd1 = SQLCmd1 & ",tb1.J304701 as tb1_J304701"
        SQLCmd1 = SQLCmd1 & ",tb1.J304702 as tb1_J304702"
        SQLCmd1 = SQLCmd1 & ",tb1.J304703 as tb1_J304703"
        SQLCmd1 = SQLCmd1 & ",tb1.J304704 as tb1_J304704"
        SQLCmd1 = SQLCmd1 & ",tb1.J304705 as tb1_J304705"
        SQLCmd1 = SQLCmd1 & ",tb1.J304706 as tb1_J304706"
        SQLCmd1 = SQLCmd1 & ",tb1.J304707 as tb1_J304707"
        SQLCmd1 = SQLCmd1 & ",tb1.J304708 as tb1_J304708"
        SQLCmd1 = SQLCmd1 & ",tb1.J304709 as tb1_J304709"
        SQLCmd1 = SQLCmd1 & ",tb1.J304801 as tb1_J304801"
        SQLCmd1 = SQLCmd1 & ",tb1.J304802 as tb1_J304802"
        SQLCmd1 = SQLCmd1 & ",tb1.J304803 as tb1_J304803"
        SQLCmd1 = SQLCmd1 & ",tb1.J304804 as tb1_J304804"
        SQLCmd1 = SQLCmd1 & ",tb1.J304805 as tb1_J304805"
        SQLCmd1 = SQLCmd1 & ",tb1.J304806 as tb1_J304806"
        SQLCmd1 = SQLCmd1 & ",tb1.J304807 as tb1_J304807"
        SQLCmd1 = SQLCmd1 & ",tb1.J304808 as tb1_J304808"
        SQLCmd1 = SQLCmd1 & ",tb1.J304809 as tb1_J304809"
        SQLCmd1 = SQLCmd1 & ",tb1.J304401 as tb1_J304401"
        SQLCmd1 = SQLCmd1 & ",tb1.J304402 as tb1_J304402"
        SQLCmd1 = SQLCmd1 & ",tb1.J304403 as tb1_J304403"
        SQLCmd1 = SQLCmd1 & ",tb1.J304404 as tb1_J304404"
        SQLCmd1 = SQLCmd1 & ",tb1.J304405 as tb1_J304405"
        SQLCmd1 = SQLCmd1 & ",tb1.J304406 as tb1_J304406"
        SQLCmd1 = SQLCmd1 & ",tb1.J304407 as tb1_J304407"
        SQLCmd1 = SQLCmd1 & ",tb1.J304408 as tb1_J304408"
        SQLCmd1 = SQLCmd1 & ",tb1.J304409 as tb1_J304409"
        SQLCmd1 = SQLCmd1 & ",tb1.J304501 as tb1_J304501"
        SQLCmd1 = SQLCmd1 & ",tb1.J304502 as tb1_J304502"
        SQLCmd1 = SQLCmd1 & ",tb1.J304503 as tb1_J304503"
        SQLCmd1 = SQLCmd1 & ",tb1.J304504 as tb1_J304504"
        SQLCmd1 = SQLCmd1 & ",tb1.J304505 as tb1_J304505"
        SQLCmd1 = SQLCmd1 & ",tb1.J304506 as tb1_J304506"
        SQLCmd1 = SQLCmd1 & ",tb1.J304507 as tb1_J304507"
        SQLCmd1 = SQLCmd1 & ",tb1.J304508 as tb1_J304508"
        SQLCmd1 = SQLCmd1 & ",tb1.J304509 as tb1_J304509"
        SQLCmd1 = SQLCmd1 & ",tb1.J400101 as tb1_J400101"
        SQLCmd1 = SQLCmd1 & ",tb1.J400102 as tb1_J400102"
        SQLCmd1 = SQLCmd1 & ",tb1.J400103 as tb1_J400103"
        SQLCmd1 = SQLCmd1 & ",tb1.J400104 as tb1_J400104"
        SQLCmd1 = SQLCmd1 & ",tb1.J400105 as tb1_J400105"
        SQLCmd1 = SQLCmd1 & ",tb1.J400106 as tb1_J400106"
        SQLCmd1 = SQLCmd1 & ",tb1.J400107 as tb1_J400107"
        SQLCmd1 = SQLCmd1 & ",tb1.J400108 as tb1_J400108"
        SQLCmd1 = SQLCmd1 & ",tb1.J400109 as tb1_J400109"
        SQLCmd1 = SQLCmd1 & ",tb1.J400201 as tb1_J400201"
        SQLCmd1 = SQLCmd1 & ",tb1.J400202 as tb1_J400202"
        SQLCmd1 = SQLCmd1 & ",tb1.J400203 as tb1_J400203"
        SQLCmd1 = SQLCmd1 & ",tb1.J400204 as tb1_J400204"
        SQLCmd1 = SQLCmd1 & ",tb1.J400205 as tb1_J400205"
        SQLCmd1 = SQLCmd1 & ",tb1.J400206 as tb1_J400206"
        SQLCmd1 = SQLCmd1 & ",tb1.J400207 as tb1_J400207"
        SQLCmd1 = SQLCmd1 & ",tb1.J400208 as tb1_J400208"
        SQLCmd1 = SQLCmd1 & ",tb1.J400209 as tb1_J400209"
        SQLCmd1 = SQLCmd1 & ",tb1.J400301 as tb1_J400301"
        SQLCmd1 = SQLCmd1 & ",tb1.J400302 as tb1_J400302"
        SQLCmd1 = SQLCmd1 & ",tb1.J400303 as tb1_J400303"
        SQLCmd1 = SQLCmd1 & ",tb1.J400304 as tb1_J400304"
        SQLCmd1 = SQLCmd1 & ",tb1.J400305 as tb1_J400305"
        SQLCmd1 = SQLCmd1 & ",tb1.J400306 as tb1_J400306"
        SQLCmd1 = SQLCmd1 & ",tb1.J400307 as tb1_J400307"
        SQLCmd1 = SQLCmd1 & ",tb1.J400308 as tb1_J400308"
        SQLCmd1 = SQLCmd1 & ",tb1.J400309 as tb1_J400309"
        SQLCmd1 = SQLCmd1 & ",tb1.J400401 as tb1_J400401"
        SQLCmd1 = SQLCmd1 & ",tb1.J400402 as tb1_J400402"
        SQLCmd1 = SQLCmd1 & ",tb1.J400403 as tb1_J400403"
        SQLCmd1 = SQLCmd1 & ",tb1.J400404 as tb1_J400404"
        SQLCmd1 = SQLCmd1 & ",tb1.J400405 as tb1_J400405"
        SQLCmd1 = SQLCmd1 & ",tb1.J400406 as tb1_J400406"
        SQLCmd1 = SQLCmd1 & ",tb1.J400407 as tb1_J400407"
        SQLCmd1 = SQLCmd1 & ",tb1.J400408 as tb1_J400408"
        SQLCmd1 = SQLCmd1 & ",tb1.J400409 as tb1_J400409"
        SQLCmd1 = SQLCmd1 & ",tb1.J404001 as tb1_J404001"
        SQLCmd1 = SQLCmd1 & ",tb1.J404002 as tb1_J404002"
        SQLCmd1 = SQLCmd1 & ",tb1.J404003 as tb1_J404003"
        SQLCmd1 = SQLCmd1 & ",tb1.J404004 as tb1_J404004"
        SQLCmd1 = SQLCmd1 & ",tb1.J404005 as tb1_J404005"
        SQLCmd1 = SQLCmd1 & ",tb1.J404006 as tb1_J404006"
        SQLCmd1 = SQLCmd1 & ",tb1.J404007 as tb1_J404007"
        SQLCmd1 = SQLCmd1 & ",tb1.J404008 as tb1_J404008"
        SQLCmd1 = SQLCmd1 & ",tb1.J404009 as tb1_J404009"
        SQLCmd1 = SQLCmd1 & ",tb1.J404101 as tb1_J404101"
        SQLCmd1 = SQLCmd1 & ",tb1.J404102 as tb1_J404102"
        SQLCmd1 = SQLCmd1 & ",tb1.J404103 as tb1_J404103"
        SQLCmd1 = SQLCmd1 & ",tb1.J404104 as tb1_J404104"
        SQLCmd1 = SQLCmd1 & ",tb1.J404105 as tb1_J404105"
        SQLCmd1 = SQLCmd1 & ",tb1.J404106 as tb1_J404106"
        SQLCmd1 = SQLCmd1 & ",tb1.J404107 as tb1_J404107"
        SQLCmd1 = SQLCmd1 & ",tb1.J404108 as tb1_J404108"
        SQLCmd1 = SQLCmd1 & ",tb1.J404109 as tb1_J404109"
        SQLCmd1 = SQLCmd1 & ",tb1.J404201 as tb1_J404201"
        SQLCmd1 = SQLCmd1 & ",tb1.J404202 as tb1_J404202"
        SQLCmd1 = SQLCmd1 & ",tb1.J404203 as tb1_J404203"
        SQLCmd1 = SQLCmd1 & ",tb1.J404204 as tb1_J404204"
        SQLCmd1 = SQLCmd1 & ",tb1.J404205 as tb1_J404205"
        SQLCmd1 = SQLCmd1 & ",tb1.J404206 as tb1_J404206"
        SQLCmd1 = SQLCmd1 & ",tb1.J404207 as tb1_J404207"
        SQLCmd1 = SQLCmd1 & ",tb1.J404208 as tb1_J404208"
        SQLCmd1 = SQLCmd1 & ",tb1.J404209 as tb1_J404209"
        SQLCmd1 = SQLCmd1 & ",tb1.J404701 as tb1_J404701"
        SQLCmd1 = SQLCmd1 & ",tb1.J404702 as tb1_J404702"
        SQLCmd1 = SQLCmd1 & ",tb1.J404703 as tb1_J404703"
        SQLCmd1 = SQLCmd1 & ",tb1.J404704 as tb1_J404704"
        SQLCmd1 = SQLCmd1 & ",tb1.J404705 as tb1_J404705"
        SQLCmd1 = SQLCmd1 & ",tb1.J404706 as tb1_J404706"
        SQLCmd1 = SQLCmd1 & ",tb1.J404707 as tb1_J404707"
        SQLCmd1 = SQLCmd1 & ",tb1.J404708 as tb1_J404708"
        SQLCmd1 = SQLCmd1 & ",tb1.J404709 as tb1_J404709"
        SQLCmd1 = SQLCmd1 & ",tb1.J404801 as tb1_J404801"
        SQLCmd1 = SQLCmd1 & ",tb1.J404802 as tb1_J404802"
        SQLCmd1 = SQLCmd1 & ",tb1.J404803 as tb1_J404803"
        SQLCmd1 = SQLCmd1 & ",tb1.J404804 as tb1_J404804"
        SQLCmd1 = SQLCmd1 & ",tb1.J404805 as tb1_J404805"
        SQLCmd1 = SQLCmd1 & ",tb1.J404806 as tb1_J404806"
        SQLCmd1 = SQLCmd1 & ",tb1.J404807 as tb1_J404807"
        SQLCmd1 = SQLCmd1 & ",tb1.J404808 as tb1_J404808"
        SQLCmd1 = SQLCmd1 & ",tb1.J404809 as tb1_J404809"
        SQLCmd1 = SQLCmd1 & ",tb1.J404401 as tb1_J404401"
        SQLCmd1 = SQLCmd1 & ",tb1.J404402 as tb1_J404402"
        SQLCmd1 = SQLCmd1 & ",tb1.J404403 as tb1_J404403"
        SQLCmd1 = SQLCmd1 & ",tb1.J404404 as tb1_J404404"
        SQLCmd1 = SQLCmd1 & ",tb1.J404405 as tb1_J404405"
        SQLCmd1 = SQLCmd1 & ",tb1.J404406 as tb1_J404406"
        SQLCmd1 = SQLCmd1 & ",tb1.J404407 as tb1_J404407"
        SQLCmd1 = SQLCmd1 & ",tb1.J404408 as tb1_J404408"
        SQLCmd1 = SQLCmd1 & ",tb1.J404409 as tb1_J404409"
        SQLCmd1 = SQLCmd1 & ",tb1.J404501 as tb1_J404501"
        SQLCmd1 = SQLCmd1 & ",tb1.J404502 as tb1_J404502"
        SQLCmd1 = SQLCmd1 & ",tb1.J404503 as tb1_J404503"
        SQLCmd1 = SQLCmd1 & ",tb1.J404504 as tb1_J404504"
        SQLCmd1 = SQLCmd1 & ",tb1.J404505 as tb1_J404505"
        SQLCmd1 = SQLCmd1 & ",tb1.J404506 as tb1_J404506"
        SQLCmd1 = SQLCmd1 & ",tb1.J404507 as tb1_J404507"
        SQLCmd1 = SQLCmd1 & ",tb1.J404508 as tb1_J404508"
        SQLCmd1 = SQLCmd1 & ",tb1.J404509 as tb1_J404509"
        ' Rows come from JISY07002, which is also the table the loop updates, so this selection
        ' alone decides which rows get cleared.
        SQLCmd1 = SQLCmd1 & " from JISY07002 as tb1"


        ' Keeps rows for the year in gﾈﾝﾄﾞ (compared as a quoted string) and the code in
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with HCD from 001 to 299 and DIV 00. gikbn1 is pasted in as a literal to
        ' pick a branch: with 0 the text reads "... and 0 = 0) or (... and 0= 1)", keeping only
        ' rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; with 1 it keeps rows whose 保険者マスタ entry for the same
        ' TCD and HCD has SEL = 1. Any other value, such as 2, makes both branches false, so
        ' nothing is selected and the function returns True unchanged.
        SQLCmd1 = SQLCmd1 + "  where tb1.NENDO = " _
                                       + " '" + gﾈﾝﾄﾞ + "' " _
                                       + " " _
                                       + " and " _
                                       + " tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString +
                                       " " _
                                       + " and " _
                                       + " ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + "  and   " + gikbn1.ToString + " = 0)" _
                                       + " or " _
                                       + "( " _
                                       + "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " _
                                       + " and   " + gikbn1.ToString + "= 1))" _
                                       + "  and " _
                                       + " tb1.HCD between 001 and 299" _
                                       + "  and " _
                                       + " tb1.DIV = 00 "

        ' Everything that touches the database is inside the Try, so a failure in the select or in
        ' any single update is wrapped and rethrown, and the reader is still disposed.
        Try

            dr = db.ExecuteSql2(SQLCmd1)
            ' With no matching rows the loop is skipped and the function still reports success.
            If dr.HasRows = True Then
                Do While dr.Read

                    ' A fresh UPDATE is built for each row and run before the next Read; the shown
                    ' code opens no transaction of its own, so rows already processed stay cleared
                    ' if a later update throws.
                    wEXE = "UPDATE JISY07002 SET "
                    ' The groups J3001xx to J3004xx and J3040xx are set to the empty string, so
                    ' they are written as text columns.
                    wEXE = wEXE & " J300101 = ''"
                    wEXE = wEXE & ",J300102 = ''"
                    wEXE = wEXE & ",J300103 = ''"
                    wEXE = wEXE & ",J300104 = ''"
                    wEXE = wEXE & ",J300105 = ''"
                    wEXE = wEXE & ",J300106 = ''"
                    wEXE = wEXE & ",J300107 = ''"
                    wEXE = wEXE & ",J300108 = ''"
                    wEXE = wEXE & ",J300109 = ''"
                    wEXE = wEXE & ",J300201 = ''"
                    wEXE = wEXE & ",J300202 = ''"
                    wEXE = wEXE & ",J300203 = ''"
                    wEXE = wEXE & ",J300204 = ''"
                    wEXE = wEXE & ",J300205 = ''"
                    wEXE = wEXE & ",J300206 = ''"
                    wEXE = wEXE & ",J300207 = ''"
                    wEXE = wEXE & ",J300208 = ''"
                    wEXE = wEXE & ",J300209 = ''"
                    wEXE = wEXE & ",J300301 = ''"
                    wEXE = wEXE & ",J300302 = ''"
                    wEXE = wEXE & ",J300303 = ''"
                    wEXE = wEXE & ",J300304 = ''"
                    wEXE = wEXE & ",J300305 = ''"
                    wEXE = wEXE & ",J300306 = ''"
                    wEXE = wEXE & ",J300307 = ''"
                    wEXE = wEXE & ",J300308 = ''"
                    wEXE = wEXE & ",J300309 = ''"
                    wEXE = wEXE & ",J300401 = ''"
                    wEXE = wEXE & ",J300402 = ''"
                    wEXE = wEXE & ",J300403 = ''"
                    wEXE = wEXE & ",J300404 = ''"
                    wEXE = wEXE & ",J300405 = ''"
                    wEXE = wEXE & ",J300406 = ''"
                    wEXE = wEXE & ",J300407 = ''"
                    wEXE = wEXE & ",J300408 = ''"
                    wEXE = wEXE & ",J300409 = ''"
                    wEXE = wEXE & ",J304001 = ''"
                    wEXE = wEXE & ",J304002 = ''"
                    wEXE = wEXE & ",J304003 = ''"
                    wEXE = wEXE & ",J304004 = ''"
                    wEXE = wEXE & ",J304005 = ''"
                    wEXE = wEXE & ",J304006 = ''"
                    wEXE = wEXE & ",J304007 = ''"
                    wEXE = wEXE & ",J304008 = ''"
                    wEXE = wEXE & ",J304009 = ''"
                    ' The J3041xx group, and the J3044xx and J3045xx groups after it, are set to
                    ' the number 0 instead of ''; CStr(0) yields "0", giving text such as
                    ' ",J304101 =  0".
                    wEXE = wEXE & ",J304101 =  " + CStr(0)
                    wEXE = wEXE & ",J304102 =  " + CStr(0)
                    wEXE = wEXE & ",J304103 =  " + CStr(0)
                    wEXE = wEXE & ",J304104 =  " + CStr(0)
                    wEXE = wEXE & ",J304105 =  " + CStr(0)
                    wEXE = wEXE & ",J304106 =  " + CStr(0)
                    wEXE = wEXE & ",J304107 =  " + CStr(0)
                    wEXE = wEXE & ",J304108 =  " + CStr(0)
                    wEXE = wEXE & ",J304109 =  " + CStr(0)
                    ' The SET list goes from J3041xx straight to J3044xx, so the J3042xx, J3047xx
                    ' and J3048xx groups keep their stored values after the clear.
                    wEXE = wEXE & ",J304401 =  " + CStr(0)
                    wEXE = wEXE & ",J304402 =  " + CStr(0)
                    wEXE = wEXE & ",J304403 =  " + CStr(0)
                    wEXE = wEXE & ",J304404 =  " + CStr(0)
                    wEXE = wEXE & ",J304405 =  " + CStr(0)
                    wEXE = wEXE & ",J304406 =  " + CStr(0)
                    wEXE = wEXE & ",J304407 =  " + CStr(0)
                    wEXE = wEXE & ",J304408 =  " + CStr(0)
                    wEXE = wEXE & ",J304409 =  " + CStr(0)
                    wEXE = wEXE & ",J304501 =  " + CStr(0)
                    wEXE = wEXE & ",J304502 =  " + CStr(0)
                    wEXE = wEXE & ",J304503 =  " + CStr(0)
                    wEXE = wEXE & ",J304504 =  " + CStr(0)
                    wEXE = wEXE & ",J304505 =  " + CStr(0)
                    wEXE = wEXE & ",J304506 =  " + CStr(0)
                    wEXE = wEXE & ",J304507 =  " + CStr(0)
                    wEXE = wEXE & ",J304508 =  " + CStr(0)
                    wEXE = wEXE & ",J304509 =  " + CStr(0)
                    ' The J400/J404 blocks repeat the J300/J304 pattern column for column: J4001xx
                    ' to J4004xx and J4040xx get '' here.
                    wEXE = wEXE & ",J400101 = ''"
                    wEXE = wEXE & ",J400102 = ''"
                    wEXE = wEXE & ",J400103 = ''"
                    wEXE = wEXE & ",J400104 = ''"
                    wEXE = wEXE & ",J400105 = ''"
                    wEXE = wEXE & ",J400106 = ''"
                    wEXE = wEXE & ",J400107 = ''"
                    wEXE = wEXE & ",J400108 = ''"
                    wEXE = wEXE & ",J400109 = ''"
                    wEXE = wEXE & ",J400201 = ''"
                    wEXE = wEXE & ",J400202 = ''"
                    wEXE = wEXE & ",J400203 = ''"
                    wEXE = wEXE & ",J400204 = ''"
                    wEXE = wEXE & ",J400205 = ''"
                    wEXE = wEXE & ",J400206 = ''"
                    wEXE = wEXE & ",J400207 = ''"
                    wEXE = wEXE & ",J400208 = ''"
                    wEXE = wEXE & ",J400209 = ''"
                    wEXE = wEXE & ",J400301 = ''"
                    wEXE = wEXE & ",J400302 = ''"
                    wEXE = wEXE & ",J400303 = ''"
                    wEXE = wEXE & ",J400304 = ''"
                    wEXE = wEXE & ",J400305 = ''"
                    wEXE = wEXE & ",J400306 = ''"
                    wEXE = wEXE & ",J400307 = ''"
                    wEXE = wEXE & ",J400308 = ''"
                    wEXE = wEXE & ",J400309 = ''"
                    wEXE = wEXE & ",J400401 = ''"
                    wEXE = wEXE & ",J400402 = ''"
                    wEXE = wEXE & ",J400403 = ''"
                    wEXE = wEXE & ",J400404 = ''"
                    wEXE = wEXE & ",J400405 = ''"
                    wEXE = wEXE & ",J400406 = ''"
                    wEXE = wEXE & ",J400407 = ''"
                    wEXE = wEXE & ",J400408 = ''"
                    wEXE = wEXE & ",J400409 = ''"
                    wEXE = wEXE & ",J404001 = ''"
                    wEXE = wEXE & ",J404002 = ''"
                    wEXE = wEXE & ",J404003 = ''"
                    wEXE = wEXE & ",J404004 = ''"
                    wEXE = wEXE & ",J404005 = ''"
                    wEXE = wEXE & ",J404006 = ''"
                    wEXE = wEXE & ",J404007 = ''"
                    wEXE = wEXE & ",J404008 = ''"
                    wEXE = wEXE & ",J404009 = ''"
                    ' As on the J304 side, J4041xx, J4044xx and J4045xx get 0, while J4042xx,
                    ' J4047xx and J4048xx are not in the SET list and keep their values.
                    wEXE = wEXE & ",J404101 =  " + CStr(0)
                    wEXE = wEXE & ",J404102 =  " + CStr(0)
                    wEXE = wEXE & ",J404103 =  " + CStr(0)
                    wEXE = wEXE & ",J404104 =  " + CStr(0)
                    wEXE = wEXE & ",J404105 =  " + CStr(0)
                    wEXE = wEXE & ",J404106 =  " + CStr(0)
                    wEXE = wEXE & ",J404107 =  " + CStr(0)
                    wEXE = wEXE & ",J404108 =  " + CStr(0)
                    wEXE = wEXE & ",J404109 =  " + CStr(0)
                    wEXE = wEXE & ",J404401 =  " + CStr(0)
                    wEXE = wEXE & ",J404402 =  " + CStr(0)
                    wEXE = wEXE & ",J404403 =  " + CStr(0)
                    wEXE = wEXE & ",J404404 =  " + CStr(0)
                    wEXE = wEXE & ",J404405 =  " + CStr(0)
                    wEXE = wEXE & ",J404406 =  " + CStr(0)
                    wEXE = wEXE & ",J404407 =  " + CStr(0)
                    wEXE = wEXE & ",J404408 =  " + CStr(0)
                    wEXE = wEXE & ",J404409 =  " + CStr(0)
                    wEXE = wEXE & ",J404501 =  " + CStr(0)
                    wEXE = wEXE & ",J404502 =  " + CStr(0)
                    wEXE = wEXE & ",J404503 =  " + CStr(0)
                    wEXE = wEXE & ",J404504 =  " + CStr(0)
                    wEXE = wEXE & ",J404505 =  " + CStr(0)
                    wEXE = wEXE & ",J404506 =  " + CStr(0)
                    wEXE = wEXE & ",J404507 =  " + CStr(0)
                    wEXE = wEXE & ",J404508 =  " + CStr(0)
                    wEXE = wEXE & ",J404509 =  " + CStr(0)
                    ' The row is picked by its PKSEQ value, pasted in unquoted, so each UPDATE
                    ' touches only the row just read.
                    wEXE += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' One statement per row: for 12 matching rows this issues 12 UPDATEs with the
                    ' same SET list and 12 different PKSEQ values.
                    db.ExecuteSql(wEXE)

                Loop

            End If

            ' Reached only after the last row has been updated, or at once when the select found
            ' nothing.
            J06001更CL2 = True
        Catch ex As Exception
            ' The caught exception is kept as InnerException and the message gets the function
            ' name in front, so a failure reads as "J06001更CL2 " followed by the underlying
            ' message.
            Throw New Exception("J06001更CL2 " + ex.Message, ex)
        Finally
            ' Runs on success and on the rethrow alike; the guard covers a failure inside
            ' ExecuteSql2 that leaves dr as Nothing.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' J06001区分連番更新処理
    ''' </summary>
    Public Function J06001更ST() As Boolean

        ' Same reader lifecycle as in J06001更CL2: Nothing until ExecuteSql2 returns, disposed in
        ' Finally.
        Dim dr As OdbcDataReader = Nothing
        Dim SQLCmd2 As String
        Dim wEXE As String

        ' As in J06001更CL2, this False is overwritten with True on success and any failure is
        ' rethrown, so False is never returned.
        J06001更ST = False

        ' Rows are read from JISY07WK and written back to the same table, so the numbering depends
        ' only on the rows present in JISY07WK when this runs.
        SQLCmd2 = "select "
        SQLCmd2 = SQLCmd2 & " tb1.NENDO as tb1_NENDO"
        SQLCmd2 = SQLCmd2 & ",tb1.TUKI as tb1_TUKI"
        SQLCmd2 = SQLCmd2 & ",tb1.TCD as tb1_TCD"
        SQLCmd2 = SQLCmd2 & ",tb1.HCD as tb1_HCD"
        SQLCmd2 = SQLCmd2 & ",tb1.DIV as tb1_DIV"
        SQLCmd2 = SQLCmd2 & ",tb1.CHKKEY as tb1_CHKKEY"
        SQLCmd2 = SQLCmd2 & ",tb1.J0001 as tb1_J0001"
        SQLCmd2 = SQLCmd2 & ",tb1.J0002 as tb1_J0002"
        SQLCmd2 = SQLCmd2 & ",tb1.J0003 as tb1_J0003"
        SQLCmd2 = SQLCmd2 & ",tb1.J0004 as tb1_J0004"
        SQLCmd2 = SQLCmd2 & ",tb1.J0040 as tb1_J0040"
        SQLCmd2 = SQLCmd2 & ",tb1.J0041 as tb1_J0041"
        SQLCmd2 = SQLCmd2 & ",tb1.J0042 as tb1_J0042"
        SQLCmd2 = SQLCmd2 & ",tb1.J0044 as tb1_J0044"
        SQLCmd2 = SQLCmd2 & ",tb1.J0045 as tb1_J0045"
        ' There is no where clause: every row of JISY07WK is renumbered on each call.
        SQLCmd2 = SQLCmd2 & " from JISY07WK as tb1"
        ' The sort decides the numbers: rows are grouped by HCD, and within one HCD the row with
        ' the largest J0041 comes first, ties broken by the smallest J0001. Changing this order
        ' changes which row gets DIV 1.
        SQLCmd2 = SQLCmd2 & " order by tb1.HCD ASC ,tb1.J0041 DESC ,tb1.J0001 ASC;"

        ' wNO is the running number within the current HCD group and wHCD is the HCD of that
        ' group; both start at 0 before the first row.
        Dim wNO As Integer = 0
        Dim wHCD As Integer = 0

        Try

            dr = db.ExecuteSql2(SQLCmd2)
            If dr.HasRows = True Then
                Do While dr.Read


                    ' A new HCD starts a new group. Rows read with HCD 5, 5, 5, 7, 7 get DIV 1, 2,
                    ' 3, 1, 2. If the first row's HCD is 0, it matches the starting wHCD and takes
                    ' the Else branch, but wNO then goes from 0 to 1, so it still gets 1.
                    If wHCD <> dr("tb1_HCD") Then
                        wHCD = dr("tb1_HCD")
                        wNO = 1
                    Else
                        ' Counting up works only because the sort keeps each HCD together; if rows
                        ' of one HCD were split apart, the later run would restart at 1.
                        wNO = wNO + 1
                    End If

                    'データの再構築
                    wEXE = "UPDATE JISY07WK SET "
                    ' DIV is written as a bare number with no leading zeros, for example "DIV =
                    ' 3".
                    wEXE = wEXE & " DIV =  " & wNO.ToString
                    ' The row is found by its CHKKEY in quotes, so if two rows share a CHKKEY,
                    ' both end with the number given to whichever of them is read last.
                    wEXE += " where CHKKEY ='" & dr("tb1_CHKKEY") & "';"
                    ' Each update runs before the next Read, so reading and writing interleave
                    ' over the same table.
                    db.ExecuteSql(wEXE)

                Loop

            End If
            ' Reached after every row has been renumbered, or at once when JISY07WK is empty.
            J06001更ST = True
        Catch ex As Exception
            ' Prefixes the message with the function name and keeps the caught exception as
            ' InnerException, the same way J06001更CL2 does.
            Throw New Exception("J06001更ST " + ex.Message, ex)
        Finally
            ' Disposes the reader on both success and failure; the guard covers a failure inside
            ' ExecuteSql2 that leaves dr as Nothing.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

#End Region

End Class
