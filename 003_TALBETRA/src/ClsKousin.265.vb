' Recomputes the derived total columns of table JISY07012 for the globally selected NENDO and TCD,
' and writes each selected row back in place. A single SELECT picks the rows. For each row, paired
' totals are pulled from JISY08K7 through Refer2, one pair per KBN code, and seven-column groups
' taken from the row itself are summed. These are combined into subtotals, and grand totals are
' built by adding matching totals from JISY07011. Each row is then rewritten with an UPDATE keyed
' by PKSEQ, sent through the shared db object while the reader is still open. The globals gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and db itself, must be set before the call.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports TALBETRA.ModKyoutuu

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses the scope: 0 updates only the row set whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
    ''' updates every HCD whose 保険者マスタ row has SEL = 1. The result is True whenever the method
    ''' returns normally, including when nothing matched. Any failure surfaces as an exception
    ''' rather than as False.
    ''' </summary>
    Public Function J060111更52(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so that the Finally block can dispose it whether the query
        ' fails, returns no rows or completes the loop.
        Dim readf As OdbcDataReader = Nothing
        ' Only the exit label sets this to True. The Catch always rethrows, so the final Return
        ' never yields the initial False.
        Dim ret As Boolean = False

        ' The SELECT text is built by concatenation. Every column gets a tb1_ alias, and the
        ' readf("tb1_...") lookups below depend on those alias names, so renaming an alias here
        ' means changing every matching lookup.
        Dim SqlExec As String = "select "

        ' PKSEQ is the only key the UPDATE uses to find the row to rewrite.
        SqlExec += " tb1.PKSEQ as tb1_PKSEQ"

        ' NENDO, TCD, HCD, DIV and CHKKEY are read back and written unchanged in the SET list. TCD
        ' and HCD also key every Refer2 lookup for the row.
        SqlExec += ",tb1.NENDO as tb1_NENDO"
        SqlExec += ",tb1.TUKI as tb1_TUKI"
        SqlExec += ",tb1.TCD as tb1_TCD"
        SqlExec += ",tb1.HCD as tb1_HCD"
        SqlExec += ",tb1.DIV as tb1_DIV"
        SqlExec += ",tb1.CHKKEY as tb1_CHKKEY"
        SqlExec += ",tb1.J3021 as tb1_J3021"
        SqlExec += ",tb1.J3031 as tb1_J3031"
        SqlExec += ",tb1.J300101 as tb1_J300101"
        SqlExec += ",tb1.J300102 as tb1_J300102"
        SqlExec += ",tb1.J300103 as tb1_J300103"
        SqlExec += ",tb1.J300104 as tb1_J300104"
        SqlExec += ",tb1.J300105 as tb1_J300105"
        SqlExec += ",tb1.J300106 as tb1_J300106"
        SqlExec += ",tb1.J300107 as tb1_J300107"
        SqlExec += ",tb1.J300201 as tb1_J300201"
        SqlExec += ",tb1.J300202 as tb1_J300202"
        SqlExec += ",tb1.J300203 as tb1_J300203"
        SqlExec += ",tb1.J300204 as tb1_J300204"
        SqlExec += ",tb1.J300205 as tb1_J300205"
        SqlExec += ",tb1.J300206 as tb1_J300206"
        SqlExec += ",tb1.J300207 as tb1_J300207"
        SqlExec += ",tb1.J300301 as tb1_J300301"
        SqlExec += ",tb1.J300302 as tb1_J300302"
        SqlExec += ",tb1.J300303 as tb1_J300303"
        SqlExec += ",tb1.J300304 as tb1_J300304"
        SqlExec += ",tb1.J300305 as tb1_J300305"
        SqlExec += ",tb1.J300306 as tb1_J300306"
        SqlExec += ",tb1.J300307 as tb1_J300307"
        SqlExec += ",tb1.J300401 as tb1_J300401"
        SqlExec += ",tb1.J300402 as tb1_J300402"
        SqlExec += ",tb1.J300403 as tb1_J300403"
        SqlExec += ",tb1.J300404 as tb1_J300404"
        SqlExec += ",tb1.J300405 as tb1_J300405"
        SqlExec += ",tb1.J300406 as tb1_J300406"
        SqlExec += ",tb1.J300407 as tb1_J300407"
        SqlExec += ",tb1.J304001 as tb1_J304001"
        SqlExec += ",tb1.J304002 as tb1_J304002"
        SqlExec += ",tb1.J304003 as tb1_J304003"
        SqlExec += ",tb1.J304004 as tb1_J304004"
        SqlExec += ",tb1.J304005 as tb1_J304005"
        SqlExec += ",tb1.J304006 as tb1_J304006"
        SqlExec += ",tb1.J304007 as tb1_J304007"
        ' The J3041xx group is summed into J3201 below, and the J3045xx group into J3205. Each
        ' later block follows the same seven-column pattern with its own column prefix.
        SqlExec += ",tb1.J304101 as tb1_J304101"
        SqlExec += ",tb1.J304102 as tb1_J304102"
        SqlExec += ",tb1.J304103 as tb1_J304103"
        SqlExec += ",tb1.J304104 as tb1_J304104"
        SqlExec += ",tb1.J304105 as tb1_J304105"
        SqlExec += ",tb1.J304106 as tb1_J304106"
        SqlExec += ",tb1.J304107 as tb1_J304107"
        SqlExec += ",tb1.J304401 as tb1_J304401"
        SqlExec += ",tb1.J304402 as tb1_J304402"
        SqlExec += ",tb1.J304403 as tb1_J304403"
        SqlExec += ",tb1.J304404 as tb1_J304404"
        SqlExec += ",tb1.J304405 as tb1_J304405"
        SqlExec += ",tb1.J304406 as tb1_J304406"
        SqlExec += ",tb1.J304407 as tb1_J304407"
        SqlExec += ",tb1.J304501 as tb1_J304501"
        SqlExec += ",tb1.J304502 as tb1_J304502"
        SqlExec += ",tb1.J304503 as tb1_J304503"
        SqlExec += ",tb1.J304504 as tb1_J304504"
        SqlExec += ",tb1.J304505 as tb1_J304505"
        SqlExec += ",tb1.J304506 as tb1_J304506"
        SqlExec += ",tb1.J304507 as tb1_J304507"
        SqlExec += ",tb1.J3201 as tb1_J3201"
        SqlExec += ",tb1.J3205 as tb1_J3205"
        SqlExec += ",tb1.J3211 as tb1_J3211"
        SqlExec += ",tb1.J3215 as tb1_J3215"
        SqlExec += ",tb1.J3321 as tb1_J3321"
        SqlExec += ",tb1.J3331 as tb1_J3331"
        ' J3341xx and J3345xx feed J3501 and J3505 in the KBN 7312 block.
        SqlExec += ",tb1.J334101 as tb1_J334101"
        SqlExec += ",tb1.J334102 as tb1_J334102"
        SqlExec += ",tb1.J334103 as tb1_J334103"
        SqlExec += ",tb1.J334104 as tb1_J334104"
        SqlExec += ",tb1.J334105 as tb1_J334105"
        SqlExec += ",tb1.J334106 as tb1_J334106"
        SqlExec += ",tb1.J334107 as tb1_J334107"
        SqlExec += ",tb1.J334501 as tb1_J334501"
        SqlExec += ",tb1.J334502 as tb1_J334502"
        SqlExec += ",tb1.J334503 as tb1_J334503"
        SqlExec += ",tb1.J334504 as tb1_J334504"
        SqlExec += ",tb1.J334505 as tb1_J334505"
        SqlExec += ",tb1.J334506 as tb1_J334506"
        SqlExec += ",tb1.J334507 as tb1_J334507"
        SqlExec += ",tb1.J3501 as tb1_J3501"
        SqlExec += ",tb1.J3505 as tb1_J3505"
        SqlExec += ",tb1.J3511 as tb1_J3511"
        SqlExec += ",tb1.J3515 as tb1_J3515"
        SqlExec += ",tb1.J3621 as tb1_J3621"
        SqlExec += ",tb1.J3631 as tb1_J3631"
        ' J3641xx and J3645xx feed J3801 and J3805 in the KBN 7313 block.
        SqlExec += ",tb1.J364101 as tb1_J364101"
        SqlExec += ",tb1.J364102 as tb1_J364102"
        SqlExec += ",tb1.J364103 as tb1_J364103"
        SqlExec += ",tb1.J364104 as tb1_J364104"
        SqlExec += ",tb1.J364105 as tb1_J364105"
        SqlExec += ",tb1.J364106 as tb1_J364106"
        SqlExec += ",tb1.J364107 as tb1_J364107"
        SqlExec += ",tb1.J364501 as tb1_J364501"
        SqlExec += ",tb1.J364502 as tb1_J364502"
        SqlExec += ",tb1.J364503 as tb1_J364503"
        SqlExec += ",tb1.J364504 as tb1_J364504"
        SqlExec += ",tb1.J364505 as tb1_J364505"
        SqlExec += ",tb1.J364506 as tb1_J364506"
        SqlExec += ",tb1.J364507 as tb1_J364507"
        SqlExec += ",tb1.J3801 as tb1_J3801"
        SqlExec += ",tb1.J3805 as tb1_J3805"
        SqlExec += ",tb1.J3811 as tb1_J3811"
        SqlExec += ",tb1.J3815 as tb1_J3815"
        SqlExec += ",tb1.J4021 as tb1_J4021"
        SqlExec += ",tb1.J4031 as tb1_J4031"
        SqlExec += ",tb1.J400101 as tb1_J400101"
        SqlExec += ",tb1.J400102 as tb1_J400102"
        SqlExec += ",tb1.J400103 as tb1_J400103"
        SqlExec += ",tb1.J400104 as tb1_J400104"
        SqlExec += ",tb1.J400105 as tb1_J400105"
        SqlExec += ",tb1.J400106 as tb1_J400106"
        SqlExec += ",tb1.J400107 as tb1_J400107"
        SqlExec += ",tb1.J400201 as tb1_J400201"
        SqlExec += ",tb1.J400202 as tb1_J400202"
        SqlExec += ",tb1.J400203 as tb1_J400203"
        SqlExec += ",tb1.J400204 as tb1_J400204"
        SqlExec += ",tb1.J400205 as tb1_J400205"
        SqlExec += ",tb1.J400206 as tb1_J400206"
        SqlExec += ",tb1.J400207 as tb1_J400207"
        SqlExec += ",tb1.J400301 as tb1_J400301"
        SqlExec += ",tb1.J400302 as tb1_J400302"
        SqlExec += ",tb1.J400303 as tb1_J400303"
        SqlExec += ",tb1.J400304 as tb1_J400304"
        SqlExec += ",tb1.J400305 as tb1_J400305"
        SqlExec += ",tb1.J400306 as tb1_J400306"
        SqlExec += ",tb1.J400307 as tb1_J400307"
        SqlExec += ",tb1.J400401 as tb1_J400401"
        SqlExec += ",tb1.J400402 as tb1_J400402"
        SqlExec += ",tb1.J400403 as tb1_J400403"
        SqlExec += ",tb1.J400404 as tb1_J400404"
        SqlExec += ",tb1.J400405 as tb1_J400405"
        SqlExec += ",tb1.J400406 as tb1_J400406"
        SqlExec += ",tb1.J400407 as tb1_J400407"
        SqlExec += ",tb1.J404001 as tb1_J404001"
        SqlExec += ",tb1.J404002 as tb1_J404002"
        SqlExec += ",tb1.J404003 as tb1_J404003"
        SqlExec += ",tb1.J404004 as tb1_J404004"
        SqlExec += ",tb1.J404005 as tb1_J404005"
        SqlExec += ",tb1.J404006 as tb1_J404006"
        SqlExec += ",tb1.J404007 as tb1_J404007"
        ' J4041xx, and J4045xx further down, feed J4201 and J4205 in the KBN 7411 block.
        SqlExec += ",tb1.J404101 as tb1_J404101"
        SqlExec += ",tb1.J404102 as tb1_J404102"
        SqlExec += ",tb1.J404103 as tb1_J404103"
        SqlExec += ",tb1.J404104 as tb1_J404104"
        SqlExec += ",tb1.J404105 as tb1_J404105"
        SqlExec += ",tb1.J404106 as tb1_J404106"
        SqlExec += ",tb1.J404107 as tb1_J404107"
        SqlExec += ",tb1.J404401 as tb1_J404401"
        SqlExec += ",tb1.J404402 as tb1_J404402"
        SqlExec += ",tb1.J404403 as tb1_J404403"
        SqlExec += ",tb1.J404404 as tb1_J404404"
        SqlExec += ",tb1.J404405 as tb1_J404405"
        SqlExec += ",tb1.J404406 as tb1_J404406"
        SqlExec += ",tb1.J404407 as tb1_J404407"
        SqlExec += ",tb1.J404501 as tb1_J404501"
        SqlExec += ",tb1.J404502 as tb1_J404502"
        SqlExec += ",tb1.J404503 as tb1_J404503"
        SqlExec += ",tb1.J404504 as tb1_J404504"
        SqlExec += ",tb1.J404505 as tb1_J404505"
        SqlExec += ",tb1.J404506 as tb1_J404506"
        SqlExec += ",tb1.J404507 as tb1_J404507"
        SqlExec += ",tb1.J4201 as tb1_J4201"
        SqlExec += ",tb1.J4205 as tb1_J4205"
        SqlExec += ",tb1.J4211 as tb1_J4211"
        SqlExec += ",tb1.J4215 as tb1_J4215"
        SqlExec += ",tb1.J4321 as tb1_J4321"
        SqlExec += ",tb1.J4331 as tb1_J4331"
        ' J4341xx and J4345xx feed J4501 and J4505 in the KBN 7412 block.
        SqlExec += ",tb1.J434101 as tb1_J434101"
        SqlExec += ",tb1.J434102 as tb1_J434102"
        SqlExec += ",tb1.J434103 as tb1_J434103"
        SqlExec += ",tb1.J434104 as tb1_J434104"
        SqlExec += ",tb1.J434105 as tb1_J434105"
        SqlExec += ",tb1.J434106 as tb1_J434106"
        SqlExec += ",tb1.J434107 as tb1_J434107"
        SqlExec += ",tb1.J434501 as tb1_J434501"
        SqlExec += ",tb1.J434502 as tb1_J434502"
        SqlExec += ",tb1.J434503 as tb1_J434503"
        SqlExec += ",tb1.J434504 as tb1_J434504"
        SqlExec += ",tb1.J434505 as tb1_J434505"
        SqlExec += ",tb1.J434506 as tb1_J434506"
        SqlExec += ",tb1.J434507 as tb1_J434507"
        SqlExec += ",tb1.J4501 as tb1_J4501"
        SqlExec += ",tb1.J4505 as tb1_J4505"
        SqlExec += ",tb1.J4511 as tb1_J4511"
        SqlExec += ",tb1.J4515 as tb1_J4515"
        SqlExec += ",tb1.J4621 as tb1_J4621"
        SqlExec += ",tb1.J4631 as tb1_J4631"
        ' J4641xx and J4645xx feed J4801 and J4805 in the KBN 7413 block.
        SqlExec += ",tb1.J464101 as tb1_J464101"
        SqlExec += ",tb1.J464102 as tb1_J464102"
        SqlExec += ",tb1.J464103 as tb1_J464103"
        SqlExec += ",tb1.J464104 as tb1_J464104"
        SqlExec += ",tb1.J464105 as tb1_J464105"
        SqlExec += ",tb1.J464106 as tb1_J464106"
        SqlExec += ",tb1.J464107 as tb1_J464107"
        SqlExec += ",tb1.J464501 as tb1_J464501"
        SqlExec += ",tb1.J464502 as tb1_J464502"
        SqlExec += ",tb1.J464503 as tb1_J464503"
        SqlExec += ",tb1.J464504 as tb1_J464504"
        SqlExec += ",tb1.J464505 as tb1_J464505"
        SqlExec += ",tb1.J464506 as tb1_J464506"
        SqlExec += ",tb1.J464507 as tb1_J464507"
        SqlExec += ",tb1.J4801 as tb1_J4801"
        SqlExec += ",tb1.J4805 as tb1_J4805"
        SqlExec += ",tb1.J4811 as tb1_J4811"
        SqlExec += ",tb1.J4815 as tb1_J4815"
        SqlExec += ",tb1.J5211 as tb1_J5211"
        SqlExec += ",tb1.J5215 as tb1_J5215"
        SqlExec += ",tb1.J5511 as tb1_J5511"
        SqlExec += ",tb1.J5515 as tb1_J5515"
        SqlExec += ",tb1.J5811 as tb1_J5811"
        SqlExec += ",tb1.J5815 as tb1_J5815"
        ' These twelve columns are written back unchanged, and only their four-way sums J5191,
        ' J5491 and J5791 are recomputed.
        SqlExec += ",tb1.J1191 as tb1_J1191"
        SqlExec += ",tb1.J2191 as tb1_J2191"
        SqlExec += ",tb1.J3191 as tb1_J3191"
        SqlExec += ",tb1.J4191 as tb1_J4191"
        SqlExec += ",tb1.J5191 as tb1_J5191"
        SqlExec += ",tb1.J1491 as tb1_J1491"
        SqlExec += ",tb1.J2491 as tb1_J2491"
        SqlExec += ",tb1.J3491 as tb1_J3491"
        SqlExec += ",tb1.J4491 as tb1_J4491"
        SqlExec += ",tb1.J5491 as tb1_J5491"
        SqlExec += ",tb1.J1791 as tb1_J1791"
        SqlExec += ",tb1.J2791 as tb1_J2791"
        SqlExec += ",tb1.J3791 as tb1_J3791"
        SqlExec += ",tb1.J4791 as tb1_J4791"
        SqlExec += ",tb1.J5791 as tb1_J5791"
        ' The UPDATE targets this same table by PKSEQ, so every row this query returns is
        ' rewritten in place.
        SqlExec += " from JISY07012 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as bare numbers, so
        ' the TCD and HCD globals must hold numeric values for the SQL to parse.
        SqlExec += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SqlExec += " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' The first branch is true only when gikbn1 is 0, and it limits the rows to the single HCD
        ' held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        SqlExec += " and  ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        SqlExec += " and   " + gikbn1.ToString & " = 0) "
        SqlExec += "or ( "
        ' The second branch is true only when gikbn1 is 1. It keeps each row whose 保険者マスタ entry
        ' for the same TCD and HCD has SEL = 1. If there is no master row, the subquery yields
        ' NULL, the comparison is not true, and the row is excluded.
        SqlExec += "(select SEL from 保険者マスタ where  TCD = tb1.TCD "
        SqlExec += " and  HCD = tb1.HCD) "
        SqlExec += " = 1 "
        ' Because gikbn1 is spliced into both branches as a literal, any value other than 0 or 1
        ' makes both branches false. The query then returns no rows and the method returns True
        ' without updating anything.
        SqlExec += " and   " + gikbn1.ToString & "= 1)) "
        ' This range applies to both branches. For example, with gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ =
        ' 250, nothing is selected because 250 lies below 300.
        SqlExec += " and  tb1.HCD between 300 and 887 "
        ' The same DIV = 03 filter is used again in the JISY07011 lookups for the J52xx, J55xx and
        ' J58xx grand totals.
        SqlExec += " and  tb1.DIV = 03 "

        Try
            ' The rows are read forward-only through the returned OdbcDataReader, one row per Read
            ' call in the loop below.
            readf = db.ExecuteSql2(SqlExec)

            ' An empty result jumps straight to the exit label, so the method still reports
            ' success.
            If readf.HasRows = False Then
                GoTo J060101更1_EXIT
            End If


            'クエリを取得
            Dim NENDO As Date
            ' NEN and sql7311 hold the two KBN 7311 totals that become J3021 and J3031.
            Dim NEN As Decimal
            ' All of these locals are declared once, outside the loop. Each is reassigned for
            ' every row before it is used, so no value carries over from one row to the next.
            Dim sql7311 As Decimal
            Dim j30410 As Decimal
            Dim j30411 As Decimal
            Dim j30412 As Decimal
            Dim j30413 As Decimal
            Dim j30414 As Decimal
            Dim j30415 As Decimal
            Dim j30416 As Decimal
            Dim j30450 As Decimal
            Dim j30451 As Decimal
            Dim j30452 As Decimal
            Dim j30453 As Decimal
            Dim j30454 As Decimal
            Dim j30455 As Decimal
            Dim j30456 As Decimal
            Dim j3201 As Decimal
            Dim j3205 As Decimal
            Dim j3211 As Decimal
            Dim j3215 As Decimal
            Dim j3321 As Decimal
            Dim j3331 As Decimal
            Dim j33410 As Decimal
            Dim j33411 As Decimal
            Dim j33412 As Decimal
            Dim j33413 As Decimal
            Dim j33414 As Decimal
            Dim j33415 As Decimal
            Dim j33416 As Decimal
            Dim j33450 As Decimal
            Dim j33451 As Decimal
            Dim j33452 As Decimal
            Dim j33453 As Decimal
            Dim j33454 As Decimal
            Dim j33455 As Decimal
            Dim j33456 As Decimal
            Dim j3501 As Decimal
            Dim j3505 As Decimal
            Dim j3511 As Decimal
            Dim j3515 As Decimal
            Dim j3621 As Decimal
            Dim j3631 As Decimal
            Dim j36410 As Decimal
            Dim j36411 As Decimal
            Dim j36412 As Decimal
            Dim j36413 As Decimal
            Dim j36414 As Decimal
            Dim j36415 As Decimal
            Dim j36416 As Decimal
            Dim j36450 As Decimal
            Dim j36451 As Decimal
            Dim j36452 As Decimal
            Dim j36453 As Decimal
            Dim j36454 As Decimal
            Dim j36455 As Decimal
            Dim j36456 As Decimal
            Dim j3801 As Decimal
            Dim j3805 As Decimal
            Dim j3811 As Decimal
            Dim j3815 As Decimal
            Dim j4021 As Decimal
            Dim j4031 As Decimal
            Dim j40410 As Decimal
            Dim j40411 As Decimal
            Dim j40412 As Decimal
            Dim j40413 As Decimal
            Dim j40414 As Decimal
            Dim j40415 As Decimal
            Dim j40416 As Decimal
            Dim j40450 As Decimal
            Dim j40451 As Decimal
            Dim j40452 As Decimal
            Dim j40453 As Decimal
            Dim j40454 As Decimal
            Dim j40455 As Decimal
            Dim j40456 As Decimal
            Dim j4201 As Decimal
            Dim j4205 As Decimal
            Dim j4211 As Decimal
            Dim j4215 As Decimal
            Dim j4321 As Decimal
            Dim j4331 As Decimal
            Dim j43410 As Decimal
            Dim j43411 As Decimal
            Dim j43412 As Decimal
            Dim j43413 As Decimal
            Dim j43414 As Decimal
            Dim j43415 As Decimal
            Dim j43416 As Decimal
            Dim j43450 As Decimal
            Dim j43451 As Decimal
            Dim j43452 As Decimal
            Dim j43453 As Decimal
            Dim j43454 As Decimal
            Dim j43455 As Decimal
            Dim j43456 As Decimal
            Dim j4501 As Decimal
            Dim j4505 As Decimal
            Dim j4511 As Decimal
            Dim j4515 As Decimal
            Dim j4621 As Decimal
            Dim j4631 As Decimal
            Dim j46410 As Decimal
            Dim j46411 As Decimal
            Dim j46412 As Decimal
            Dim j46413 As Decimal
            Dim j46414 As Decimal
            Dim j46415 As Decimal
            Dim j46416 As Decimal
            Dim j46450 As Decimal
            Dim j46451 As Decimal
            Dim j46452 As Decimal
            Dim j46453 As Decimal
            Dim j46454 As Decimal
            Dim j46455 As Decimal
            Dim j46456 As Decimal
            Dim j4801 As Decimal
            Dim j4805 As Decimal
            Dim j4811 As Decimal
            Dim j4815 As Decimal

            ' These twelve hold the row's J1191 to J4791 values, which are written back as read
            ' and summed into J5191, J5491 and J5791.
            Dim j11911 As Decimal
            Dim j21912 As Decimal
            Dim j31913 As Decimal
            Dim j41914 As Decimal
            Dim j14911 As Decimal
            Dim j24912 As Decimal
            Dim j34913 As Decimal
            Dim j44914 As Decimal
            Dim j17911 As Decimal
            Dim j27912 As Decimal
            Dim j37913 As Decimal
            Dim j47914 As Decimal

            ' SqlExec2 is reset by a plain assignment at the start of each row's UPDATE, so text
            ' from the previous row never leaks into the next statement.
            Dim SqlExec2 As String = ""

            ' Each row costs twelve Refer2 calls against JISY08K7, six against JISY07011 and one
            ' UPDATE. The UPDATEs run while this reader is still open.
            Do Until readf.Read = False

                'キーを取得
                NENDO = readf("tb1_NENDO")

                '国保連合会で入力されたデータをセット
                'J3021,J3031 
                'KBN 7311
                NEN = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175",
                    "NENDO = '" & readf("tb1_NENDO") & "'" &
                    " And TCD = " & readf("tb1_TCD") &
                    " And HCD = " & readf("tb1_HCD") &
                    " And KBN = '7311'", "")
                ' This uses the same NENDO, TCD, HCD and KBN filter as NEN, but a different column
                ' expression. Each KBN block below repeats this pair of expressions with its own
                ' KBN code.
                sql7311 = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165",
                    "NENDO = '" & readf("tb1_NENDO") & "'" &
                    " And TCD = " & readf("tb1_TCD") &
                    " And HCD = " & readf("tb1_HCD") &
                    " And KBN = '7311'", "")

                'J3201,J3205
                'J30410-J30416
                j30410 = readf("tb1_J304101")
                j30411 = readf("tb1_J304102")
                j30412 = readf("tb1_J304103")
                j30413 = readf("tb1_J304104")
                j30414 = readf("tb1_J304105")
                j30415 = readf("tb1_J304106")
                j30416 = readf("tb1_J304107")
                'J30450-J30456
                j30450 = readf("tb1_J304501")
                j30451 = readf("tb1_J304502")
                j30452 = readf("tb1_J304503")
                j30453 = readf("tb1_J304504")
                j30454 = readf("tb1_J304505")
                j30455 = readf("tb1_J304506")
                j30456 = readf("tb1_J304507")

                'J3201 = J304101+J304102+J304103+J304104+J304105+J304106+J304107
                'J3205 = J304501+J304502+J304503+J304504+J304505+J304506+J304507
                j3201 = j30410 + j30411 + j30412 + j30413 + j30414 + j30415 + j30416
                j3205 = j30450 + j30451 + j30452 + j30453 + j30454 + j30455 + j30456

                'J3211,J3215
                j3211 = NEN + sql7311 + j3201
                ' For example, NEN = 100, sql7311 = 20 and j3201 = 7 give j3211 = 127. j3215 uses
                ' the same two lookups with the J3045xx sum.
                j3215 = NEN + sql7311 + j3205


                'J3321 = J0011-J0015+J0071-J0075+J0171-J0175
                'J3331 = J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165
                j3321 = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And KBN = '7312'", "")
                j3331 = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And KBN = '7312'", "")

                'J3501 = J334101+J334102+J334103+J334104+J334105+J334106+J334107
                'J3505 = J334501+J334502+J334503+J334504+J334505+J334506+J334507
                'J3511 = J3321+J3331+J3501
                'J3515 = J3321+J3331+J3505
                j33410 = readf("tb1_J334101")
                j33411 = readf("tb1_J334102")
                j33412 = readf("tb1_J334103")
                j33413 = readf("tb1_J334104")
                j33414 = readf("tb1_J334105")
                j33415 = readf("tb1_J334106")
                j33416 = readf("tb1_J334107")
                j33450 = readf("tb1_J334501")
                j33451 = readf("tb1_J334502")
                j33452 = readf("tb1_J334503")
                j33453 = readf("tb1_J334504")
                j33454 = readf("tb1_J334505")
                j33455 = readf("tb1_J334506")
                j33456 = readf("tb1_J334507")
                j3501 = j33410 + j33411 + j33412 + j33413 + j33414 + j33415 + j33416
                j3505 = j33450 + j33451 + j33452 + j33453 + j33454 + j33455 + j33456
                ' For example, j3321 = 50, j3331 = 5 and j3501 = 10 give j3511 = 65.
                j3511 = j3321 + j3331 + j3501
                j3515 = j3321 + j3331 + j3505


                'J3621 = J0011-J0015+J0071-J0075+J0171-J0175
                'J3631 = J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165
                j3621 = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And KBN = '7313'", "")
                j3631 = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And KBN = '7313'", "")

                'J3801 = J364101+J364102+J364103+J364104+J364105+J364106+J364107
                'J3805 = J364501+J364502+J364503+J364504+J364505+J364506+J364507
                'J3811 = J3621+J3631+J3801
                'J3815 = J3621+J3631+J3805
                j36410 = readf("tb1_J364101")
                j36411 = readf("tb1_J364102")
                j36412 = readf("tb1_J364103")
                j36413 = readf("tb1_J364104")
                j36414 = readf("tb1_J364105")
                j36415 = readf("tb1_J364106")
                j36416 = readf("tb1_J364107")
                j36450 = readf("tb1_J364501")
                j36451 = readf("tb1_J364502")
                j36452 = readf("tb1_J364503")
                j36453 = readf("tb1_J364504")
                j36454 = readf("tb1_J364505")
                j36455 = readf("tb1_J364506")
                j36456 = readf("tb1_J364507")
                j3801 = j36410 + j36411 + j36412 + j36413 + j36414 + j36415 + j36416
                j3805 = j36450 + j36451 + j36452 + j36453 + j36454 + j36455 + j36456
                ' J3811 and J3815 are later added into the J5811 and J5815 grand totals.
                j3811 = j3621 + j3631 + j3801
                j3815 = j3621 + j3631 + j3805


                'J4021 = J0011-J0015+J0071-J0075+J0171-J0175
                'J4031 = J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165
                j4021 = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And KBN = '7411'", "")
                j4031 = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And KBN = '7411'", "")

                'J4201 = J404101+J404102+J404103+J404104+J404105+J404106+J404107
                'J4205 = J404501+J404502+J404503+J404504+J404505+J404506+J404507
                'J4211 = J4021+J4031+J4201
                'J4215 = J4021+J4031+J4205
                j40410 = readf("tb1_J404101")
                j40411 = readf("tb1_J404102")
                j40412 = readf("tb1_J404103")
                j40413 = readf("tb1_J404104")
                j40414 = readf("tb1_J404105")
                j40415 = readf("tb1_J404106")
                j40416 = readf("tb1_J404107")
                j40450 = readf("tb1_J404501")
                j40451 = readf("tb1_J404502")
                j40452 = readf("tb1_J404503")
                j40453 = readf("tb1_J404504")
                j40454 = readf("tb1_J404505")
                j40455 = readf("tb1_J404506")
                j40456 = readf("tb1_J404507")
                j4201 = j40410 + j40411 + j40412 + j40413 + j40414 + j40415 + j40416
                j4205 = j40450 + j40451 + j40452 + j40453 + j40454 + j40455 + j40456
                ' j4211 and j4215 are added into J5211 and J5215 in the UPDATE below.
                j4211 = j4021 + j4031 + j4201
                j4215 = j4021 + j4031 + j4205


                'J4321 = J0011-J0015+J0071-J0075+J0171-J0175
                'J4331 = J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165
                j4321 = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And KBN = '7412'", "")
                j4331 = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And KBN = '7412'", "")

                'J4501 = J434101+J434102+J434103+J434104+J434105+J434106+J434107
                'J4505 = J434501+J434502+J434503+J434504+J434505+J434506+J434507
                'J4511 = J4321+J4331+J4501
                'J4515 = J4321+J4331+J4505
                j43410 = readf("tb1_J434101")
                j43411 = readf("tb1_J434102")
                j43412 = readf("tb1_J434103")
                j43413 = readf("tb1_J434104")
                j43414 = readf("tb1_J434105")
                j43415 = readf("tb1_J434106")
                j43416 = readf("tb1_J434107")
                j43450 = readf("tb1_J434501")
                j43451 = readf("tb1_J434502")
                j43452 = readf("tb1_J434503")
                j43453 = readf("tb1_J434504")
                j43454 = readf("tb1_J434505")
                j43455 = readf("tb1_J434506")
                j43456 = readf("tb1_J434507")
                j4501 = j43410 + j43411 + j43412 + j43413 + j43414 + j43415 + j43416
                j4505 = j43450 + j43451 + j43452 + j43453 + j43454 + j43455 + j43456
                ' j4511 and j4515 are added into J5511 and J5515 in the UPDATE below.
                j4511 = j4321 + j4331 + j4501
                j4515 = j4321 + j4331 + j4505


                'J4621 = J0011-J0015+J0071-J0075+J0171-J0175
                'J4631 = J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165
                j4621 = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And KBN = '7413'", "")
                j4631 = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And KBN = '7413'", "")

                'J4801 = J464101+J464102+J464103+J464104+J464105+J464106+J464107
                'J4805 = J464501+J464502+J464503+J464504+J464505+J464506+J464507
                'J4811 = J4621+J4631+J4801
                'J4815 = J4621+J4631+J4805
                j46410 = readf("tb1_J464101")
                j46411 = readf("tb1_J464102")
                j46412 = readf("tb1_J464103")
                j46413 = readf("tb1_J464104")
                j46414 = readf("tb1_J464105")
                j46415 = readf("tb1_J464106")
                j46416 = readf("tb1_J464107")
                j46450 = readf("tb1_J464501")
                j46451 = readf("tb1_J464502")
                j46452 = readf("tb1_J464503")
                j46453 = readf("tb1_J464504")
                j46454 = readf("tb1_J464505")
                j46455 = readf("tb1_J464506")
                j46456 = readf("tb1_J464507")
                j4801 = j46410 + j46411 + j46412 + j46413 + j46414 + j46415 + j46416
                j4805 = j46450 + j46451 + j46452 + j46453 + j46454 + j46455 + j46456
                ' j4811 and j4815 are added into J5811 and J5815 in the UPDATE below.
                j4811 = j4621 + j4631 + j4801
                j4815 = j4621 + j4631 + j4805

                '保険者情報より取得
                'J5191 = J1191+J2191+J3191+J4191
                'J5491 = J1491+J2491+J3491+J4491
                'J5791 = J1791+J2791+J3791+J4791
                j11911 = readf("tb1_J1191")
                j21912 = readf("tb1_J2191")
                j31913 = readf("tb1_J3191")
                j41914 = readf("tb1_J4191")
                j14911 = readf("tb1_J1491")
                j24912 = readf("tb1_J2491")
                j34913 = readf("tb1_J3491")
                j44914 = readf("tb1_J4491")
                j17911 = readf("tb1_J1791")
                j27912 = readf("tb1_J2791")
                j37913 = readf("tb1_J3791")
                j47914 = readf("tb1_J4791")

                ' The SET list first rewrites the key columns with the values just read. The
                ' change the UPDATE makes is in the recomputed J columns.
                SqlExec2 = "UPDATE JISY07012 SET "
                SqlExec2 += " NENDO =  '" & readf("tb1_NENDO") & "'"
                SqlExec2 += ",TCD =  " & readf("tb1_TCD")
                SqlExec2 += ",HCD =  " & readf("tb1_HCD")
                SqlExec2 += ",DIV =  " & readf("tb1_DIV")
                ' Doubling each single quote keeps the CHKKEY string literal well formed. For
                ' example, a value O'X is written as 'O''X'.
                SqlExec2 += ",CHKKEY =  '" & Replace(readf("tb1_CHKKEY").ToString, "'", "''") & "'"
                ' Decimals are turned into text by the & operator, and that text is placed
                ' unquoted into the SQL.
                SqlExec2 += ",J3021 =  " & NEN
                SqlExec2 += ",J3031 =  " & sql7311
                SqlExec2 += ",J3201 =  " & j3201
                SqlExec2 += ",J3205 =  " & j3205
                SqlExec2 += ",J3211 =  " & j3211
                SqlExec2 += ",J3215 =  " & j3215
                SqlExec2 += ",J3321 =  " & j3321
                SqlExec2 += ",J3331 =  " & j3331
                SqlExec2 += ",J3501 =  " & j3501
                SqlExec2 += ",J3505 =  " & j3505
                SqlExec2 += ",J3511 =  " & j3511
                SqlExec2 += ",J3515 =  " & j3515
                SqlExec2 += ",J3621 =  " & j3621
                SqlExec2 += ",J3631 =  " & j3631
                SqlExec2 += ",J3801 =  " & j3801
                SqlExec2 += ",J3805 =  " & j3805
                SqlExec2 += ",J3811 =  " & j3811
                SqlExec2 += ",J3815 =  " & j3815
                SqlExec2 += ",J4021 =  " & j4021
                SqlExec2 += ",J4031 =  " & j4031
                SqlExec2 += ",J4201 =  " & j4201
                SqlExec2 += ",J4205 =  " & j4205
                SqlExec2 += ",J4211 =  " & j4211
                SqlExec2 += ",J4215 =  " & j4215
                SqlExec2 += ",J4321 =  " & j4321
                SqlExec2 += ",J4331 =  " & j4331
                SqlExec2 += ",J4501 =  " & j4501
                SqlExec2 += ",J4505 =  " & j4505
                SqlExec2 += ",J4511 =  " & j4511
                SqlExec2 += ",J4515 =  " & j4515
                SqlExec2 += ",J4621 =  " & j4621
                SqlExec2 += ",J4631 =  " & j4631
                SqlExec2 += ",J4801 =  " & j4801
                SqlExec2 += ",J4805 =  " & j4805
                SqlExec2 += ",J4811 =  " & j4811
                SqlExec2 += ",J4815 =  " & j4815

                ' Because + binds tighter than &, the Refer2 result is added to j3211 and j4211
                ' before the text is appended. For example, a lookup of 30 with j3211 = 127 and
                ' j4211 = 40 writes 197.
                SqlExec2 += ",J5211 =  " & Refer2("JISY07011", "J1211+J2211",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And DIV = 03", "") + j3211 + j4211
                ' This is the same pattern for the 15 columns: the JISY07011 J1215+J2215 total,
                ' plus j3215, plus j4215.
                SqlExec2 += ",J5215 =  " & Refer2("JISY07011", "J1215+J2215",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And DIV = 03", "") + j3215 + j4215

                ' The J5511 grand total is the JISY07011 J1511+J2511 total plus the KBN 7312 and
                ' 7412 subtotals.
                SqlExec2 += ",J5511 =  " & Refer2("JISY07011", "J1511+J2511",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And DIV = 03", "") + j3511 + j4511
                ' J5515 follows the same pattern as J5511, using the 15 columns.
                SqlExec2 += ",J5515 =  " & Refer2("JISY07011", "J1515+J2515",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And DIV = 03", "") + j3515 + j4515

                ' The J5811 grand total is the JISY07011 J1811+J2811 total plus the KBN 7313 and
                ' 7413 subtotals.
                SqlExec2 += ",J5811 =  " & Refer2("JISY07011", "J1811+J2811",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And DIV = 03", "") + j3811 + j4811
                ' J5815 follows the same pattern as J5811, using the 15 columns.
                SqlExec2 += ",J5815 =  " & Refer2("JISY07011", "J1815+J2815",
                    "NENDO = '" & readf("tb1_NENDO") & "'" & _
                    " And TCD = " & readf("tb1_TCD") & _
                    " And HCD = " & readf("tb1_HCD") & _
                    " And DIV = 03", "") + j3815 + j4815

                SqlExec2 += ",J1191 =  " & j11911
                SqlExec2 += ",J2191 =  " & j21912
                SqlExec2 += ",J3191 =  " & j31913
                SqlExec2 += ",J4191 =  " & j41914
                ' The numeric sum is computed before concatenation. For example, 1, 2, 3 and 4
                ' write 10, not the text 1234.
                SqlExec2 += ",J5191 =  " & j11911 + j21912 + j31913 + j41914
                SqlExec2 += ",J1491 =  " & j14911
                SqlExec2 += ",J2491 =  " & j24912
                SqlExec2 += ",J3491 =  " & j34913
                SqlExec2 += ",J4491 =  " & j44914
                ' J5491 is summed the same way from the four J x491 values.
                SqlExec2 += ",J5491 =  " & j14911 + j24912 + j34913 + j44914
                SqlExec2 += ",J1791 =  " & j17911
                SqlExec2 += ",J2791 =  " & j27912
                SqlExec2 += ",J3791 =  " & j37913
                SqlExec2 += ",J4791 =  " & j47914
                ' J5791 is summed the same way from the four J x791 values.
                SqlExec2 += ",J5791 =  " & j17911 + j27912 + j37913 + j47914
                ' PKSEQ is appended unquoted, so it is treated as a numeric key. Only the one row
                ' read in this pass is updated.
                SqlExec2 += " where PKSEQ = " & readf("tb1_PKSEQ") & ";"

                ' Each row is sent as its own statement. A failure here stops the loop, and the
                ' exception is wrapped by the Catch below.
                db.ExecuteSql(SqlExec2)

            Loop

' Both the no-rows jump and normal loop completion arrive here, and both mark the call as
' successful.
J060101更1_EXIT:
            ret = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers see the failing routine and the root cause.
            Throw New Exception("J060111更52 " & ex.Message, ex)
        Finally
            ' The reader is disposed on every path: no rows, a completed loop, or a thrown
            ' exception.
            If readf IsNot Nothing Then
                readf.Dispose()
            End If
        End Try

        ' This is reached only after the label has set ret, so the value returned is True.
        Return ret
    End Function

End Class
