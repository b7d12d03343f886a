' Builds month-by-month rows in GETUF03 for one group code and fills them with totals of the other
' rows that map to that code. First, one GETUF03 record is inserted through cm.Data_Insert for
' each month from gskbn1 to gskbn2. Then one query sums 102 G0F columns over every GETUF03 row in
' that year, prefecture code and month range whose 保険者マスタ NEWHCD equals gikbn1, giving one total
' per month. Each total is written back onto the row whose hcd is gikbn1. The select and the
' per-row updates run inside one db transaction, and the shared globals gﾈﾝﾄﾞ, gskbn1, gskbn2,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gikbn1 and gdiv must be set before the call.
Partial Public Class ClsSummGpig
    '○請求マスタの月を１か月づつ増やしていき開始月のレコードを作成する
    Public Function 合_GF合03() As Boolean
        ' The reader starts as Nothing so that the Finally block can tell whether the query ever
        ' opened it.
        Dim Rs As System.Data.Odbc.OdbcDataReader = Nothing
        ' The flag stays False unless the commit succeeds. The Catch always rethrows, so in
        ' practice the function either returns True or throws.
        Dim myFlg As Boolean = False
        Dim WHERE As String
        Dim SQL As String
        Dim saveSQL As String
        Dim UPDSQL As String
        ' Working copies are taken so that the loop can advance the month without changing gskbn1
        ' and gskbn2. Both are needed unchanged in the WHERE range below.
        Dim wkｽﾀｰﾄ As String = gskbn1
        Dim wkｴﾝﾄﾞ As String = gskbn2

        '開始月レコードの作成
        Do
            ' Inserts the record for one month. The three codes go through ToString and CInt, so
            ' each must hold numeric text or the conversion throws. This loop sits outside the
            ' Try, so an error here reaches the caller without the method-name prefix added in the
            ' Catch.
            cm.Data_Insert("GETUF03",
                           gﾈﾝﾄﾞ,
                           wkｽﾀｰﾄ,
                           CInt(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString), CInt(gikbn1.ToString), CInt(gdiv.ToString))
            ' DateAdd with "m" adds one calendar month, so month 12 rolls over to month 1 of the
            ' next year. Because the test comes after the body, one insert happens even when the
            ' start is already past the end.
            wkｽﾀｰﾄ = DateAdd("m", 1, wkｽﾀｰﾄ)
        Loop Until wkｽﾀｰﾄ > wkｴﾝﾄﾞ

        ' The year is quoted as text, but the prefecture code is placed unquoted as a number. The
        ' values are concatenated straight into the SQL text.
        WHERE = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' BETWEEN includes both the start month and the end month. The trailing "and" joins this
        ' range to the subquery condition on the next line.
        WHERE = WHERE & " and tb1.tuki between '" & gskbn1 & "' and '" & gskbn2 & "' and "
        ' The correlated subquery looks up each row's HCD in 保険者マスタ. Only rows whose NEWHCD equals
        ' gikbn1 are summed. A row with no match yields NULL, fails the comparison and is left
        ' out.
        WHERE = WHERE & " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString

        ' Grouping by year, month and prefecture code gives one result row per month, because year
        ' and prefecture are already fixed by the WHERE clause.
        WHERE = WHERE & " group by nendo, tuki, tcd;"

        '保存用SQL
        SQL = "select "
        ' The three key columns are selected so that each result row can rebuild the WHERE clause
        ' of its own update.
        SQL = SQL & " NENDO"
        SQL = SQL & ",TUKI"
        SQL = SQL & ",TCD"

        ' Each sum gets a tb1_ alias, and the update loop reads the value back by that exact name.
        ' The three blocks (270–323, 426–449, 492–515; 54 + 24 + 24 = 102 columns) must stay in
        ' step with the SET list below.
        SQL = SQL & ",sum(G0F270) as tb1_G0F270"
        SQL = SQL & ",sum(G0F271) as tb1_G0F271"
        SQL = SQL & ",sum(G0F272) as tb1_G0F272"
        SQL = SQL & ",sum(G0F273) as tb1_G0F273"
        SQL = SQL & ",sum(G0F274) as tb1_G0F274"
        SQL = SQL & ",sum(G0F275) as tb1_G0F275"
        SQL = SQL & ",sum(G0F276) as tb1_G0F276"
        SQL = SQL & ",sum(G0F277) as tb1_G0F277"
        SQL = SQL & ",sum(G0F278) as tb1_G0F278"
        SQL = SQL & ",sum(G0F279) as tb1_G0F279"
        SQL = SQL & ",sum(G0F280) as tb1_G0F280"
        SQL = SQL & ",sum(G0F281) as tb1_G0F281"
        SQL = SQL & ",sum(G0F282) as tb1_G0F282"
        SQL = SQL & ",sum(G0F283) as tb1_G0F283"
        SQL = SQL & ",sum(G0F284) as tb1_G0F284"
        SQL = SQL & ",sum(G0F285) as tb1_G0F285"
        SQL = SQL & ",sum(G0F286) as tb1_G0F286"
        SQL = SQL & ",sum(G0F287) as tb1_G0F287"
        SQL = SQL & ",sum(G0F288) as tb1_G0F288"
        SQL = SQL & ",sum(G0F289) as tb1_G0F289"
        SQL = SQL & ",sum(G0F290) as tb1_G0F290"
        SQL = SQL & ",sum(G0F291) as tb1_G0F291"
        SQL = SQL & ",sum(G0F292) as tb1_G0F292"
        SQL = SQL & ",sum(G0F293) as tb1_G0F293"
        SQL = SQL & ",sum(G0F294) as tb1_G0F294"
        SQL = SQL & ",sum(G0F295) as tb1_G0F295"
        SQL = SQL & ",sum(G0F296) as tb1_G0F296"
        SQL = SQL & ",sum(G0F297) as tb1_G0F297"
        SQL = SQL & ",sum(G0F298) as tb1_G0F298"
        SQL = SQL & ",sum(G0F299) as tb1_G0F299"
        SQL = SQL & ",sum(G0F300) as tb1_G0F300"
        SQL = SQL & ",sum(G0F301) as tb1_G0F301"
        SQL = SQL & ",sum(G0F302) as tb1_G0F302"
        SQL = SQL & ",sum(G0F303) as tb1_G0F303"
        SQL = SQL & ",sum(G0F304) as tb1_G0F304"
        SQL = SQL & ",sum(G0F305) as tb1_G0F305"
        SQL = SQL & ",sum(G0F306) as tb1_G0F306"
        SQL = SQL & ",sum(G0F307) as tb1_G0F307"
        SQL = SQL & ",sum(G0F308) as tb1_G0F308"
        SQL = SQL & ",sum(G0F309) as tb1_G0F309"
        SQL = SQL & ",sum(G0F310) as tb1_G0F310"
        SQL = SQL & ",sum(G0F311) as tb1_G0F311"
        SQL = SQL & ",sum(G0F312) as tb1_G0F312"
        SQL = SQL & ",sum(G0F313) as tb1_G0F313"
        SQL = SQL & ",sum(G0F314) as tb1_G0F314"
        SQL = SQL & ",sum(G0F315) as tb1_G0F315"
        SQL = SQL & ",sum(G0F316) as tb1_G0F316"
        SQL = SQL & ",sum(G0F317) as tb1_G0F317"
        SQL = SQL & ",sum(G0F318) as tb1_G0F318"
        SQL = SQL & ",sum(G0F319) as tb1_G0F319"
        SQL = SQL & ",sum(G0F320) as tb1_G0F320"
        SQL = SQL & ",sum(G0F321) as tb1_G0F321"
        SQL = SQL & ",sum(G0F322) as tb1_G0F322"
        SQL = SQL & ",sum(G0F323) as tb1_G0F323"

        ' Second block of summed columns; columns 324–425 are not part of the total.
        SQL = SQL & ",sum(G0F426) as tb1_G0F426"
        SQL = SQL & ",sum(G0F427) as tb1_G0F427"
        SQL = SQL & ",sum(G0F428) as tb1_G0F428"
        SQL = SQL & ",sum(G0F429) as tb1_G0F429"
        SQL = SQL & ",sum(G0F430) as tb1_G0F430"
        SQL = SQL & ",sum(G0F431) as tb1_G0F431"
        SQL = SQL & ",sum(G0F432) as tb1_G0F432"
        SQL = SQL & ",sum(G0F433) as tb1_G0F433"
        SQL = SQL & ",sum(G0F434) as tb1_G0F434"
        SQL = SQL & ",sum(G0F435) as tb1_G0F435"
        SQL = SQL & ",sum(G0F436) as tb1_G0F436"
        SQL = SQL & ",sum(G0F437) as tb1_G0F437"
        SQL = SQL & ",sum(G0F438) as tb1_G0F438"
        SQL = SQL & ",sum(G0F439) as tb1_G0F439"
        SQL = SQL & ",sum(G0F440) as tb1_G0F440"
        SQL = SQL & ",sum(G0F441) as tb1_G0F441"
        SQL = SQL & ",sum(G0F442) as tb1_G0F442"
        SQL = SQL & ",sum(G0F443) as tb1_G0F443"
        SQL = SQL & ",sum(G0F444) as tb1_G0F444"
        SQL = SQL & ",sum(G0F445) as tb1_G0F445"
        SQL = SQL & ",sum(G0F446) as tb1_G0F446"
        SQL = SQL & ",sum(G0F447) as tb1_G0F447"
        SQL = SQL & ",sum(G0F448) as tb1_G0F448"
        SQL = SQL & ",sum(G0F449) as tb1_G0F449"

        ' Third block of summed columns; columns 450–491 are not part of the total.
        SQL = SQL & ",sum(G0F492) as tb1_G0F492"
        SQL = SQL & ",sum(G0F493) as tb1_G0F493"
        SQL = SQL & ",sum(G0F494) as tb1_G0F494"
        SQL = SQL & ",sum(G0F495) as tb1_G0F495"
        SQL = SQL & ",sum(G0F496) as tb1_G0F496"
        SQL = SQL & ",sum(G0F497) as tb1_G0F497"
        SQL = SQL & ",sum(G0F498) as tb1_G0F498"
        SQL = SQL & ",sum(G0F499) as tb1_G0F499"
        SQL = SQL & ",sum(G0F500) as tb1_G0F500"
        SQL = SQL & ",sum(G0F501) as tb1_G0F501"
        SQL = SQL & ",sum(G0F502) as tb1_G0F502"
        SQL = SQL & ",sum(G0F503) as tb1_G0F503"
        SQL = SQL & ",sum(G0F504) as tb1_G0F504"
        SQL = SQL & ",sum(G0F505) as tb1_G0F505"
        SQL = SQL & ",sum(G0F506) as tb1_G0F506"
        SQL = SQL & ",sum(G0F507) as tb1_G0F507"
        SQL = SQL & ",sum(G0F508) as tb1_G0F508"
        SQL = SQL & ",sum(G0F509) as tb1_G0F509"
        SQL = SQL & ",sum(G0F510) as tb1_G0F510"
        SQL = SQL & ",sum(G0F511) as tb1_G0F511"
        SQL = SQL & ",sum(G0F512) as tb1_G0F512"
        SQL = SQL & ",sum(G0F513) as tb1_G0F513"
        SQL = SQL & ",sum(G0F514) as tb1_G0F514"
        SQL = SQL & ",sum(G0F515) as tb1_G0F515"


        ' The source is the same GETUF03 table that receives the updates, aliased tb1 to match the
        ' subquery's tb1.TCD and tb1.HCD.
        SQL = SQL & " from GETUF03 as tb1"
        SQL = SQL & WHERE
        Try
            ' The transaction is opened before the read, so all the monthly updates are committed
            ' together or rolled back together.
            db.BeginTransaction()
            Rs = db.ExecuteSql2(SQL, -1)
            ' When no rows match, no update runs, and the method still commits and returns True.
            If Rs.HasRows = True Then

                Do While Rs.Read

                    ' The year and month come from the group keys of the current result row. The
                    ' month is quoted as text, the same way as in the range filter.
                    saveSQL = " where nendo = '" & Rs.Item("nendo") & "'" & " and tuki =  " & "'" & Rs.Item("tuki") & "'"

                    ' The target row is picked by its raw hcd equal to gikbn1. The summed rows
                    ' were instead picked through their NEWHCD mapping.
                    saveSQL = saveSQL & " and tcd = " & Rs.Item("tcd") & " and hcd = " & gikbn1.ToString

                    ' One UPDATE statement is built per month, overwriting the 102 columns of the
                    ' target row with the month's totals.
                    UPDSQL = "update GETUF03 set "

                    ' Each value is concatenated as literal SQL text taken from the reader.
                    UPDSQL = UPDSQL & " G0F270 = " & Rs.Item("tb1_G0F270")
                    UPDSQL = UPDSQL & ",G0F271 = " & Rs.Item("tb1_G0F271")
                    UPDSQL = UPDSQL & ",G0F272 = " & Rs.Item("tb1_G0F272")
                    UPDSQL = UPDSQL & ",G0F273 = " & Rs.Item("tb1_G0F273")
                    UPDSQL = UPDSQL & ",G0F274 = " & Rs.Item("tb1_G0F274")
                    UPDSQL = UPDSQL & ",G0F275 = " & Rs.Item("tb1_G0F275")
                    UPDSQL = UPDSQL & ",G0F276 = " & Rs.Item("tb1_G0F276")
                    UPDSQL = UPDSQL & ",G0F277 = " & Rs.Item("tb1_G0F277")
                    UPDSQL = UPDSQL & ",G0F278 = " & Rs.Item("tb1_G0F278")
                    UPDSQL = UPDSQL & ",G0F279 = " & Rs.Item("tb1_G0F279")
                    UPDSQL = UPDSQL & ",G0F280 = " & Rs.Item("tb1_G0F280")
                    UPDSQL = UPDSQL & ",G0F281 = " & Rs.Item("tb1_G0F281")
                    UPDSQL = UPDSQL & ",G0F282 = " & Rs.Item("tb1_G0F282")
                    UPDSQL = UPDSQL & ",G0F283 = " & Rs.Item("tb1_G0F283")
                    UPDSQL = UPDSQL & ",G0F284 = " & Rs.Item("tb1_G0F284")
                    UPDSQL = UPDSQL & ",G0F285 = " & Rs.Item("tb1_G0F285")
                    UPDSQL = UPDSQL & ",G0F286 = " & Rs.Item("tb1_G0F286")
                    UPDSQL = UPDSQL & ",G0F287 = " & Rs.Item("tb1_G0F287")
                    UPDSQL = UPDSQL & ",G0F288 = " & Rs.Item("tb1_G0F288")
                    UPDSQL = UPDSQL & ",G0F289 = " & Rs.Item("tb1_G0F289")
                    UPDSQL = UPDSQL & ",G0F290 = " & Rs.Item("tb1_G0F290")
                    UPDSQL = UPDSQL & ",G0F291 = " & Rs.Item("tb1_G0F291")
                    UPDSQL = UPDSQL & ",G0F292 = " & Rs.Item("tb1_G0F292")
                    UPDSQL = UPDSQL & ",G0F293 = " & Rs.Item("tb1_G0F293")
                    UPDSQL = UPDSQL & ",G0F294 = " & Rs.Item("tb1_G0F294")
                    UPDSQL = UPDSQL & ",G0F295 = " & Rs.Item("tb1_G0F295")
                    UPDSQL = UPDSQL & ",G0F296 = " & Rs.Item("tb1_G0F296")
                    UPDSQL = UPDSQL & ",G0F297 = " & Rs.Item("tb1_G0F297")
                    UPDSQL = UPDSQL & ",G0F298 = " & Rs.Item("tb1_G0F298")
                    UPDSQL = UPDSQL & ",G0F299 = " & Rs.Item("tb1_G0F299")
                    UPDSQL = UPDSQL & ",G0F300 = " & Rs.Item("tb1_G0F300")
                    UPDSQL = UPDSQL & ",G0F301 = " & Rs.Item("tb1_G0F301")
                    UPDSQL = UPDSQL & ",G0F302 = " & Rs.Item("tb1_G0F302")
                    UPDSQL = UPDSQL & ",G0F303 = " & Rs.Item("tb1_G0F303")
                    UPDSQL = UPDSQL & ",G0F304 = " & Rs.Item("tb1_G0F304")
                    UPDSQL = UPDSQL & ",G0F305 = " & Rs.Item("tb1_G0F305")
                    UPDSQL = UPDSQL & ",G0F306 = " & Rs.Item("tb1_G0F306")
                    UPDSQL = UPDSQL & ",G0F307 = " & Rs.Item("tb1_G0F307")
                    UPDSQL = UPDSQL & ",G0F308 = " & Rs.Item("tb1_G0F308")
                    UPDSQL = UPDSQL & ",G0F309 = " & Rs.Item("tb1_G0F309")
                    UPDSQL = UPDSQL & ",G0F310 = " & Rs.Item("tb1_G0F310")
                    UPDSQL = UPDSQL & ",G0F311 = " & Rs.Item("tb1_G0F311")
                    UPDSQL = UPDSQL & ",G0F312 = " & Rs.Item("tb1_G0F312")
                    UPDSQL = UPDSQL & ",G0F313 = " & Rs.Item("tb1_G0F313")
                    UPDSQL = UPDSQL & ",G0F314 = " & Rs.Item("tb1_G0F314")
                    UPDSQL = UPDSQL & ",G0F315 = " & Rs.Item("tb1_G0F315")
                    UPDSQL = UPDSQL & ",G0F316 = " & Rs.Item("tb1_G0F316")
                    UPDSQL = UPDSQL & ",G0F317 = " & Rs.Item("tb1_G0F317")
                    UPDSQL = UPDSQL & ",G0F318 = " & Rs.Item("tb1_G0F318")
                    UPDSQL = UPDSQL & ",G0F319 = " & Rs.Item("tb1_G0F319")
                    UPDSQL = UPDSQL & ",G0F320 = " & Rs.Item("tb1_G0F320")
                    UPDSQL = UPDSQL & ",G0F321 = " & Rs.Item("tb1_G0F321")
                    UPDSQL = UPDSQL & ",G0F322 = " & Rs.Item("tb1_G0F322")
                    UPDSQL = UPDSQL & ",G0F323 = " & Rs.Item("tb1_G0F323")
                    UPDSQL = UPDSQL & ",G0F426 = " & Rs.Item("tb1_G0F426")
                    UPDSQL = UPDSQL & ",G0F427 = " & Rs.Item("tb1_G0F427")
                    UPDSQL = UPDSQL & ",G0F428 = " & Rs.Item("tb1_G0F428")
                    UPDSQL = UPDSQL & ",G0F429 = " & Rs.Item("tb1_G0F429")
                    UPDSQL = UPDSQL & ",G0F430 = " & Rs.Item("tb1_G0F430")
                    UPDSQL = UPDSQL & ",G0F431 = " & Rs.Item("tb1_G0F431")
                    UPDSQL = UPDSQL & ",G0F432 = " & Rs.Item("tb1_G0F432")
                    UPDSQL = UPDSQL & ",G0F433 = " & Rs.Item("tb1_G0F433")
                    UPDSQL = UPDSQL & ",G0F434 = " & Rs.Item("tb1_G0F434")
                    UPDSQL = UPDSQL & ",G0F435 = " & Rs.Item("tb1_G0F435")
                    UPDSQL = UPDSQL & ",G0F436 = " & Rs.Item("tb1_G0F436")
                    UPDSQL = UPDSQL & ",G0F437 = " & Rs.Item("tb1_G0F437")
                    UPDSQL = UPDSQL & ",G0F438 = " & Rs.Item("tb1_G0F438")
                    UPDSQL = UPDSQL & ",G0F439 = " & Rs.Item("tb1_G0F439")
                    UPDSQL = UPDSQL & ",G0F440 = " & Rs.Item("tb1_G0F440")
                    UPDSQL = UPDSQL & ",G0F441 = " & Rs.Item("tb1_G0F441")
                    UPDSQL = UPDSQL & ",G0F442 = " & Rs.Item("tb1_G0F442")
                    UPDSQL = UPDSQL & ",G0F443 = " & Rs.Item("tb1_G0F443")
                    UPDSQL = UPDSQL & ",G0F444 = " & Rs.Item("tb1_G0F444")
                    UPDSQL = UPDSQL & ",G0F445 = " & Rs.Item("tb1_G0F445")
                    UPDSQL = UPDSQL & ",G0F446 = " & Rs.Item("tb1_G0F446")
                    UPDSQL = UPDSQL & ",G0F447 = " & Rs.Item("tb1_G0F447")
                    UPDSQL = UPDSQL & ",G0F448 = " & Rs.Item("tb1_G0F448")
                    UPDSQL = UPDSQL & ",G0F449 = " & Rs.Item("tb1_G0F449")
                    UPDSQL = UPDSQL & ",G0F492 = " & Rs.Item("tb1_G0F492")
                    UPDSQL = UPDSQL & ",G0F493 = " & Rs.Item("tb1_G0F493")
                    UPDSQL = UPDSQL & ",G0F494 = " & Rs.Item("tb1_G0F494")
                    UPDSQL = UPDSQL & ",G0F495 = " & Rs.Item("tb1_G0F495")
                    UPDSQL = UPDSQL & ",G0F496 = " & Rs.Item("tb1_G0F496")
                    UPDSQL = UPDSQL & ",G0F497 = " & Rs.Item("tb1_G0F497")
                    UPDSQL = UPDSQL & ",G0F498 = " & Rs.Item("tb1_G0F498")
                    UPDSQL = UPDSQL & ",G0F499 = " & Rs.Item("tb1_G0F499")
                    UPDSQL = UPDSQL & ",G0F500 = " & Rs.Item("tb1_G0F500")
                    UPDSQL = UPDSQL & ",G0F501 = " & Rs.Item("tb1_G0F501")
                    UPDSQL = UPDSQL & ",G0F502 = " & Rs.Item("tb1_G0F502")
                    UPDSQL = UPDSQL & ",G0F503 = " & Rs.Item("tb1_G0F503")
                    UPDSQL = UPDSQL & ",G0F504 = " & Rs.Item("tb1_G0F504")
                    UPDSQL = UPDSQL & ",G0F505 = " & Rs.Item("tb1_G0F505")
                    UPDSQL = UPDSQL & ",G0F506 = " & Rs.Item("tb1_G0F506")
                    UPDSQL = UPDSQL & ",G0F507 = " & Rs.Item("tb1_G0F507")
                    UPDSQL = UPDSQL & ",G0F508 = " & Rs.Item("tb1_G0F508")
                    UPDSQL = UPDSQL & ",G0F509 = " & Rs.Item("tb1_G0F509")
                    UPDSQL = UPDSQL & ",G0F510 = " & Rs.Item("tb1_G0F510")
                    UPDSQL = UPDSQL & ",G0F511 = " & Rs.Item("tb1_G0F511")
                    UPDSQL = UPDSQL & ",G0F512 = " & Rs.Item("tb1_G0F512")
                    UPDSQL = UPDSQL & ",G0F513 = " & Rs.Item("tb1_G0F513")
                    UPDSQL = UPDSQL & ",G0F514 = " & Rs.Item("tb1_G0F514")
                    UPDSQL = UPDSQL & ",G0F515 = " & Rs.Item("tb1_G0F515")
                    ' Appending the key filter limits the update to the single target row for this
                    ' month. Without it, every row of GETUF03 would receive these totals.
                    UPDSQL = UPDSQL & saveSQL

                    ' The update is sent while the reader is still being iterated, inside the same
                    ' transaction.
                    db.ExecuteSql(UPDSQL, -1)

                Loop
            End If
            ' The commit is reached only after every month has been updated. Only then is the
            ' result flag set.
            db.CommitTransaction()
            myFlg = True
        Catch ex As Exception
            ' A rollback is attempted only when ConFlg is True.
            If ConFlg = True Then
                db.RollbackTransaction()
            End If
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("合_GF合03 " & ex.Message, ex)
        Finally
            ' The reader is disposed on every path, whether the code succeeds or throws.
            If Rs IsNot Nothing Then Rs.Dispose()
        End Try
        ' Reached only after a successful commit, so the value returned here is True.
        Return myFlg
    End Function
End Class
