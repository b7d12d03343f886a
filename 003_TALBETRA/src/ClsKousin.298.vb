' Resets chosen column groups of the table JISY07032 for one year (NENDO) and one TCD, either for
' a single HCD or for every HCD flagged in 保険者マスタ. The method first builds a SELECT whose filter
' takes the year, TCD and HCD from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are not
' parameters. It runs that query through db.ExecuteSql2 and walks the returned reader. For each
' row it reuses the same string to build an UPDATE keyed on PKSEQ and sends it with db.ExecuteSql.
' That UPDATE blanks some column groups, zeroes others and writes back the current values of the
' rest. The reader stays open while those updates run, and the Finally block disposes it whether
' or not an error occurred.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports TALBETRA.Global
Imports TALBETRA.clsCom
Imports TALBETRA.ErrManager

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses which rows are reset: 0 limits the work to the one HCD held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
    ''' 1 covers every HCD whose 保険者マスタ row has SEL = 1, and any other value matches no row, so the
    ''' method does nothing and still returns True. The result is True once every matching row has
    ''' been updated. Any failure is rethrown instead of returned, so False never reaches the
    ''' caller.
    ''' </summary>
    Public Function J06031更CL2(ByVal gikbn1 As Integer) As Boolean

        ' Set only by ExecuteSql2. It starts as Nothing so that the Finally block can tell whether
        ' the query ever produced a reader before it tries to dispose it.
        Dim readeraddData As OdbcDataReader = Nothing
        ' The same string holds the SELECT first and is then overwritten with a fresh UPDATE for
        ' every row read. The SELECT text is no longer needed once the reader is open.
        Dim ODBCstrSQL As String
        ' The return value. It changes to True only after the read loop has finished without an
        ' exception.
        Dim ODBCret As Boolean

        ' Stays False if execution leaves the Try early, but the Catch always throws, so this
        ' value is never returned.
        ODBCret = False
        ' The column list that follows is appended to this prefix one comma-led item at a time.
        ' The first item therefore has no leading comma.
        ODBCstrSQL = "select "


        'SELECT
        ODBCstrSQL = ODBCstrSQL & " tb1.PKSEQ as tb1_PKSEQ"
        ' Every column gets a tb1_ alias. The update loop reads values back by these alias names,
        ' so renaming an alias here means changing the matching readeraddData("tb1_...") lookup
        ' below as well.
        ODBCstrSQL = ODBCstrSQL & ",tb1.NENDO as tb1_NENDO"
        ODBCstrSQL = ODBCstrSQL & ",tb1.TUKI as tb1_TUKI"
        ODBCstrSQL = ODBCstrSQL & ",tb1.TCD as tb1_TCD"
        ODBCstrSQL = ODBCstrSQL & ",tb1.HCD as tb1_HCD"
        ODBCstrSQL = ODBCstrSQL & ",tb1.DIV as tb1_DIV"
        ODBCstrSQL = ODBCstrSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        ' Columns come in groups of seven that share a prefix and end in 01 to 07. The J3 family
        ' has 11 such groups (77 columns), and the J4 family mirrors it with another 77.
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300101" & " as tb1_J300101"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300102" & " as tb1_J300102"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300103" & " as tb1_J300103"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300104" & " as tb1_J300104"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300105" & " as tb1_J300105"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300106" & " as tb1_J300106"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300107" & " as tb1_J300107"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300201" & " as tb1_J300201"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300202" & " as tb1_J300202"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300203" & " as tb1_J300203"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300204" & " as tb1_J300204"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300205" & " as tb1_J300205"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300206" & " as tb1_J300206"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300207" & " as tb1_J300207"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300301" & " as tb1_J300301"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300302" & " as tb1_J300302"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300303" & " as tb1_J300303"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300304" & " as tb1_J300304"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300305" & " as tb1_J300305"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300306" & " as tb1_J300306"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300307" & " as tb1_J300307"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300401" & " as tb1_J300401"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300402" & " as tb1_J300402"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300403" & " as tb1_J300403"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300404" & " as tb1_J300404"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300405" & " as tb1_J300405"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300406" & " as tb1_J300406"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J300407" & " as tb1_J300407"
        ' The groups J3040 to J3045 are listed in the order 3040, 3041, 3042, 3047, 3048, 3044,
        ' 3045, and the UPDATE follows the same order. Only 3042, 3047 and 3048 are read back from
        ' this result.
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304001" & " as tb1_J304001"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304002" & " as tb1_J304002"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304003" & " as tb1_J304003"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304004" & " as tb1_J304004"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304005" & " as tb1_J304005"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304006" & " as tb1_J304006"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304007" & " as tb1_J304007"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304101" & " as tb1_J304101"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304102" & " as tb1_J304102"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304103" & " as tb1_J304103"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304104" & " as tb1_J304104"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304105" & " as tb1_J304105"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304106" & " as tb1_J304106"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304107" & " as tb1_J304107"
        ' J304201 to J304207 are among the 21 J3 columns whose current values the UPDATE copies
        ' back unchanged.
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304201" & " as tb1_J304201"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304202" & " as tb1_J304202"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304203" & " as tb1_J304203"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304204" & " as tb1_J304204"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304205" & " as tb1_J304205"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304206" & " as tb1_J304206"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304207" & " as tb1_J304207"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304701" & " as tb1_J304701"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304702" & " as tb1_J304702"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304703" & " as tb1_J304703"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304704" & " as tb1_J304704"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304705" & " as tb1_J304705"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304706" & " as tb1_J304706"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304707" & " as tb1_J304707"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304801" & " as tb1_J304801"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304802" & " as tb1_J304802"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304803" & " as tb1_J304803"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304804" & " as tb1_J304804"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304805" & " as tb1_J304805"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304806" & " as tb1_J304806"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304807" & " as tb1_J304807"
        ' J3044 and J3045 are selected here but are set to 0 in the UPDATE, so their current
        ' values play no part in the result.
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304401" & " as tb1_J304401"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304402" & " as tb1_J304402"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304403" & " as tb1_J304403"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304404" & " as tb1_J304404"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304405" & " as tb1_J304405"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304406" & " as tb1_J304406"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304407" & " as tb1_J304407"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304501" & " as tb1_J304501"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304502" & " as tb1_J304502"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304503" & " as tb1_J304503"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304504" & " as tb1_J304504"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304505" & " as tb1_J304505"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304506" & " as tb1_J304506"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J304507" & " as tb1_J304507"
        ' The J4 family repeats the J3 layout group by group: 4001 to 4004, then 4040, 4041, 4042,
        ' 4047, 4048, 4044, 4045, each with suffixes 01 to 07.
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400101" & " as tb1_J400101"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400102" & " as tb1_J400102"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400103" & " as tb1_J400103"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400104" & " as tb1_J400104"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400105" & " as tb1_J400105"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400106" & " as tb1_J400106"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400107" & " as tb1_J400107"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400201" & " as tb1_J400201"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400202" & " as tb1_J400202"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400203" & " as tb1_J400203"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400204" & " as tb1_J400204"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400205" & " as tb1_J400205"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400206" & " as tb1_J400206"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400207" & " as tb1_J400207"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400301" & " as tb1_J400301"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400302" & " as tb1_J400302"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400303" & " as tb1_J400303"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400304" & " as tb1_J400304"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400305" & " as tb1_J400305"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400306" & " as tb1_J400306"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400307" & " as tb1_J400307"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400401" & " as tb1_J400401"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400402" & " as tb1_J400402"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400403" & " as tb1_J400403"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400404" & " as tb1_J400404"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400405" & " as tb1_J400405"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400406" & " as tb1_J400406"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J400407" & " as tb1_J400407"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404001" & " as tb1_J404001"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404002" & " as tb1_J404002"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404003" & " as tb1_J404003"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404004" & " as tb1_J404004"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404005" & " as tb1_J404005"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404006" & " as tb1_J404006"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404007" & " as tb1_J404007"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404101" & " as tb1_J404101"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404102" & " as tb1_J404102"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404103" & " as tb1_J404103"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404104" & " as tb1_J404104"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404105" & " as tb1_J404105"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404106" & " as tb1_J404106"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404107" & " as tb1_J404107"
        ' As in the J3 family, only J4042, J4047 and J4048 are read back. The other J4 groups are
        ' blanked or zeroed whatever they held.
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404201" & " as tb1_J404201"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404202" & " as tb1_J404202"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404203" & " as tb1_J404203"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404204" & " as tb1_J404204"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404205" & " as tb1_J404205"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404206" & " as tb1_J404206"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404207" & " as tb1_J404207"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404701" & " as tb1_J404701"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404702" & " as tb1_J404702"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404703" & " as tb1_J404703"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404704" & " as tb1_J404704"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404705" & " as tb1_J404705"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404706" & " as tb1_J404706"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404707" & " as tb1_J404707"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404801" & " as tb1_J404801"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404802" & " as tb1_J404802"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404803" & " as tb1_J404803"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404804" & " as tb1_J404804"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404805" & " as tb1_J404805"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404806" & " as tb1_J404806"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404807" & " as tb1_J404807"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404401" & " as tb1_J404401"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404402" & " as tb1_J404402"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404403" & " as tb1_J404403"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404404" & " as tb1_J404404"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404405" & " as tb1_J404405"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404406" & " as tb1_J404406"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404407" & " as tb1_J404407"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404501" & " as tb1_J404501"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404502" & " as tb1_J404502"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404503" & " as tb1_J404503"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404504" & " as tb1_J404504"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404505" & " as tb1_J404505"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404506" & " as tb1_J404506"
        ODBCstrSQL = ODBCstrSQL & ",tb1.J404507" & " as tb1_J404507"

        ' All columns come from a single table aliased tb1. The correlated subquery in the filter
        ' refers to that alias.
        ODBCstrSQL = ODBCstrSQL & " from JISY07032 as tb1"

        ' NENDO is compared as quoted text, while TCD and HCD are compared as unquoted numbers.
        ' gikbn1 is pasted in as a literal, so the expression 0 = 0 or 1 = 0 enables or disables
        ' this first branch before the database evaluates anything. For example, with gikbn1 = 0
        ' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 350, only rows with HCD 350 pass this branch.
        ODBCstrSQL = ODBCstrSQL & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " " & gikbn1.ToString & " = 0)"
        ' The second branch is live only when gikbn1 is 1. It keeps a row when the 保険者マスタ entry
        ' with the same TCD and HCD has SEL = 1. If no such entry exists, the subquery yields NULL
        ' and the row fails the test. Both branches are further limited to HCD 300 to 887
        ' inclusive and DIV 0, so with gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 900, nothing is selected.
        ODBCstrSQL = ODBCstrSQL & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and " & " " & gikbn1.ToString & "= 1))" & " " & " and " & " tb1.HCD between 300 and 887 " & " and " & " tb1.DIV = 00 "

        ' Covers the query, the read loop and every UPDATE, so a failure at any of these points
        ' ends in the same Catch.
        Try

            ' The reader returned here supplies both the rows to reset and the values that the
            ' UPDATEs write back.
            readeraddData = db.ExecuteSql2(ODBCstrSQL)

            ' With no matching rows the loop is skipped entirely, and the method still reports
            ' success.
            If (readeraddData.HasRows = True) Then

                ' Each row produces exactly one UPDATE statement, sent before the next row is
                ' read. Nothing in this method groups these statements, so rows updated before a
                ' later failure stay updated.
                While readeraddData.Read()


                    'UPDATE
                    ODBCstrSQL = "UPDATE JISY07032 SET "

                    ' NENDO, TCD, HCD, DIV and CHKKEY are set to the values just read from the
                    ' same row, which leaves them unchanged. NENDO and CHKKEY are quoted as text,
                    ' while TCD, HCD and DIV are written as bare numbers.
                    ODBCstrSQL = ODBCstrSQL & " NENDO =  " & "'" & readeraddData("tb1_NENDO") & "'"
                    ODBCstrSQL = ODBCstrSQL & ",TCD =  " & readeraddData("tb1_TCD")
                    ODBCstrSQL = ODBCstrSQL & ",HCD =  " & readeraddData("tb1_HCD")
                    ODBCstrSQL = ODBCstrSQL & ",DIV =  " & readeraddData("tb1_DIV")
                    ODBCstrSQL = ODBCstrSQL & ",CHKKEY =  " & "'" & readeraddData("tb1_CHKKEY") & "'"
                    ' The four groups J3001 to J3004 (28 columns) are set to an empty string
                    ' rather than NULL.
                    ODBCstrSQL = ODBCstrSQL & ",J300101 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300102 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300103 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300104 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300105 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300106 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300107 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300201 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300202 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300203 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300204 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300205 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300206 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300207 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300301 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300302 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300303 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300304 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300305 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300306 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300307 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300401 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300402 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300403 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300404 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300405 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300406 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J300407 =  " & "''"
                    ' J3040 is also cleared to an empty string. Together with the four groups
                    ' above, 35 J3 columns are blanked.
                    ODBCstrSQL = ODBCstrSQL & ",J304001 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J304002 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J304003 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J304004 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J304005 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J304006 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J304007 =  " & "''"
                    ' J3041 is written as a numeric 0, not as text. The J3044 and J3045 groups
                    ' below get the same treatment, 21 columns in all.
                    ODBCstrSQL = ODBCstrSQL & ",J304101 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304102 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304103 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304104 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304105 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304106 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304107 =  " & 0
                    ' J3042, J3047 and J3048 receive the values read from this row, so these 21
                    ' columns keep their contents. Each value is concatenated without quotes,
                    ' which matches a numeric column.
                    ODBCstrSQL = ODBCstrSQL & ",J304201 =  " & readeraddData("tb1_J304201")
                    ODBCstrSQL = ODBCstrSQL & ",J304202 =  " & readeraddData("tb1_J304202")
                    ODBCstrSQL = ODBCstrSQL & ",J304203 =  " & readeraddData("tb1_J304203")
                    ODBCstrSQL = ODBCstrSQL & ",J304204 =  " & readeraddData("tb1_J304204")
                    ODBCstrSQL = ODBCstrSQL & ",J304205 =  " & readeraddData("tb1_J304205")
                    ODBCstrSQL = ODBCstrSQL & ",J304206 =  " & readeraddData("tb1_J304206")
                    ODBCstrSQL = ODBCstrSQL & ",J304207 =  " & readeraddData("tb1_J304207")
                    ODBCstrSQL = ODBCstrSQL & ",J304701 =  " & readeraddData("tb1_J304701")
                    ODBCstrSQL = ODBCstrSQL & ",J304702 =  " & readeraddData("tb1_J304702")
                    ODBCstrSQL = ODBCstrSQL & ",J304703 =  " & readeraddData("tb1_J304703")
                    ODBCstrSQL = ODBCstrSQL & ",J304704 =  " & readeraddData("tb1_J304704")
                    ODBCstrSQL = ODBCstrSQL & ",J304705 =  " & readeraddData("tb1_J304705")
                    ODBCstrSQL = ODBCstrSQL & ",J304706 =  " & readeraddData("tb1_J304706")
                    ODBCstrSQL = ODBCstrSQL & ",J304707 =  " & readeraddData("tb1_J304707")
                    ODBCstrSQL = ODBCstrSQL & ",J304801 =  " & readeraddData("tb1_J304801")
                    ODBCstrSQL = ODBCstrSQL & ",J304802 =  " & readeraddData("tb1_J304802")
                    ODBCstrSQL = ODBCstrSQL & ",J304803 =  " & readeraddData("tb1_J304803")
                    ODBCstrSQL = ODBCstrSQL & ",J304804 =  " & readeraddData("tb1_J304804")
                    ODBCstrSQL = ODBCstrSQL & ",J304805 =  " & readeraddData("tb1_J304805")
                    ODBCstrSQL = ODBCstrSQL & ",J304806 =  " & readeraddData("tb1_J304806")
                    ODBCstrSQL = ODBCstrSQL & ",J304807 =  " & readeraddData("tb1_J304807")
                    ' Zeroing J3044 and J3045 completes the J3 family: 35 columns blanked, 21
                    ' zeroed and 21 kept, which accounts for all 77.
                    ODBCstrSQL = ODBCstrSQL & ",J304401 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304402 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304403 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304404 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304405 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304406 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304407 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304501 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304502 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304503 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304504 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304505 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304506 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J304507 =  " & 0
                    ' The J4 family receives exactly the same treatment as J3. J4001 to J4004 and
                    ' J4040 are blanked here.
                    ODBCstrSQL = ODBCstrSQL & ",J400101 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400102 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400103 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400104 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400105 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400106 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400107 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400201 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400202 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400203 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400204 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400205 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400206 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400207 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400301 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400302 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400303 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400304 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400305 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400306 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400307 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400401 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400402 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400403 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400404 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400405 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400406 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J400407 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J404001 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J404002 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J404003 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J404004 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J404005 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J404006 =  " & "''"
                    ODBCstrSQL = ODBCstrSQL & ",J404007 =  " & "''"
                    ' J4041 is zeroed just like J3041.
                    ODBCstrSQL = ODBCstrSQL & ",J404101 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404102 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404103 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404104 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404105 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404106 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404107 =  " & 0
                    ' J4042, J4047 and J4048 are carried over from the reader unchanged, mirroring
                    ' the J3 columns.
                    ODBCstrSQL = ODBCstrSQL & ",J404201 =  " & readeraddData("tb1_J404201")
                    ODBCstrSQL = ODBCstrSQL & ",J404202 =  " & readeraddData("tb1_J404202")
                    ODBCstrSQL = ODBCstrSQL & ",J404203 =  " & readeraddData("tb1_J404203")
                    ODBCstrSQL = ODBCstrSQL & ",J404204 =  " & readeraddData("tb1_J404204")
                    ODBCstrSQL = ODBCstrSQL & ",J404205 =  " & readeraddData("tb1_J404205")
                    ODBCstrSQL = ODBCstrSQL & ",J404206 =  " & readeraddData("tb1_J404206")
                    ODBCstrSQL = ODBCstrSQL & ",J404207 =  " & readeraddData("tb1_J404207")
                    ODBCstrSQL = ODBCstrSQL & ",J404701 =  " & readeraddData("tb1_J404701")
                    ODBCstrSQL = ODBCstrSQL & ",J404702 =  " & readeraddData("tb1_J404702")
                    ODBCstrSQL = ODBCstrSQL & ",J404703 =  " & readeraddData("tb1_J404703")
                    ODBCstrSQL = ODBCstrSQL & ",J404704 =  " & readeraddData("tb1_J404704")
                    ODBCstrSQL = ODBCstrSQL & ",J404705 =  " & readeraddData("tb1_J404705")
                    ODBCstrSQL = ODBCstrSQL & ",J404706 =  " & readeraddData("tb1_J404706")
                    ODBCstrSQL = ODBCstrSQL & ",J404707 =  " & readeraddData("tb1_J404707")
                    ODBCstrSQL = ODBCstrSQL & ",J404801 =  " & readeraddData("tb1_J404801")
                    ODBCstrSQL = ODBCstrSQL & ",J404802 =  " & readeraddData("tb1_J404802")
                    ODBCstrSQL = ODBCstrSQL & ",J404803 =  " & readeraddData("tb1_J404803")
                    ODBCstrSQL = ODBCstrSQL & ",J404804 =  " & readeraddData("tb1_J404804")
                    ODBCstrSQL = ODBCstrSQL & ",J404805 =  " & readeraddData("tb1_J404805")
                    ODBCstrSQL = ODBCstrSQL & ",J404806 =  " & readeraddData("tb1_J404806")
                    ODBCstrSQL = ODBCstrSQL & ",J404807 =  " & readeraddData("tb1_J404807")
                    ' J4044 and J4045 are zeroed, finishing the J4 family with the same split of
                    ' 35 blanked, 21 zeroed and 21 kept.
                    ODBCstrSQL = ODBCstrSQL & ",J404401 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404402 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404403 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404404 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404405 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404406 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404407 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404501 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404502 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404503 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404504 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404505 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404506 =  " & 0
                    ODBCstrSQL = ODBCstrSQL & ",J404507 =  " & 0
                    ' PKSEQ from the same reader row confines each statement to the one row just
                    ' read.
                    ODBCstrSQL = ODBCstrSQL & " where PKSEQ = " & readeraddData("tb1_PKSEQ") & ";"
                    ' Runs while readeraddData is still open and positioned on this row. The next
                    ' Read call happens only after this statement returns.
                    db.ExecuteSql(ODBCstrSQL)


                End While
            End If

            ' Reached only after the last row's UPDATE has returned, which also covers the case
            ' where no rows matched.
            ODBCret = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception. Callers therefore get an exception rather than a False result.
            Throw New Exception("J06031更CL2 " & ex.Message, ex)

        Finally

            ' Runs on success and on failure. The Nothing check covers a failure inside
            ' ExecuteSql2 itself, before any reader was assigned.
            If readeraddData IsNot Nothing Then
                readeraddData.Dispose()
            End If

        End Try

        ' Always True at this point, because every error path leaves through the Throw above.
        Return ODBCret

    End Function

End Class
