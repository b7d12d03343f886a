' Sums monthly insurer figures in GETUC04 for one fiscal year, prefecture and month range, and
' writes each month's totals back onto the row for the insurer code in gikbn1. First
' cm.Data_Insert is called once per month from gskbn1 to gskbn2 to load GETUC04. A grouped SELECT
' then totals a fixed set of G0C columns over every row whose insurer maps through 保険者マスタ.NEWHCD
' to gikbn1. Each result row drives one UPDATE, and all the updates run inside one transaction on
' db, which begins only after the inserts. The shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gskbn1,
' gskbn2, gikbn1 and gdiv must be set before the call; the function returns True on success and
' throws otherwise.
Imports System.Data.SqlTypes
Imports System.Data.Odbc
Partial Public Class ClsSummGpig

    '----(GCMの処理)----

    Public Function 合_GC合04() As Boolean
        ' Declared outside the Try so Finally can dispose it; it stays Nothing if the SELECT
        ' throws before assignment, which the check in Finally relies on.
        Dim rs As OdbcDataReader = Nothing           ' OdbcDataReaderオブジェクト
        合_GC合04 = False

        Dim strWhere As String
        Dim strWhere2 As String
        Dim strSql As String
        Dim strUpdate As String
        ' Current month of the copy loop. DateAdd returns a Date, which is converted back to
        ' String on each assignment, so the loop test compares strings.
        Dim str取込対象月 As String
        Dim str取込対象月to As String

        '// 対象月の最終データをGETUC04にコピー
        str取込対象月 = gskbn1
        ' Upper bound of the copy loop. The same gskbn1 and gskbn2 also bound the SELECT below, so
        ' both steps cover the same month range.
        str取込対象月to = gskbn2
        ' Post-test loop: the body runs once even if gskbn1 is later than gskbn2. For a range of
        ' April to June, Data_Insert is called three times: April, May, June.
        Do
            ' Arguments are the table name, fiscal year, current month, prefecture number, the
            ' insurer code gikbn1 and gdiv. The numeric globals are passed as strings.
            cm.Data_Insert("GETUC04", gﾈﾝﾄﾞ, str取込対象月, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString, gikbn1.ToString, gdiv.ToString)
            ' DateAdd parses the string as a date and adds one calendar month. It clamps the day
            ' to the month's end, so Jan 31 becomes Feb 28 or 29.
            str取込対象月 = DateAdd("m", 1, str取込対象月)
        Loop While str取込対象月 <= str取込対象月to

        ' Filter for the grouped SELECT. Year and months are quoted as text, while tcd is compared
        ' unquoted as a number.
        strWhere = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        strWhere = strWhere & " and tb1.tuki between '" & gskbn1 & "' and '" & gskbn2 & "' and "
        ' The correlated subquery maps each row's TCD/HCD pair to its NEWHCD. Every insurer whose
        ' NEWHCD equals gikbn1 is summed together, including rows whose own HCD differs from
        ' gikbn1.
        strWhere = strWhere & " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString()
        ' Grouping by year, month and prefecture yields at most one total row per month. The
        ' trailing semicolon ends the statement, so nothing may be appended after strWhere.
        strWhere = strWhere & " group by nendo, tuki, tcd;"
        ' The same table supplies the sums and receives the updates.
        Const tbl As String = "GETUC04"

        '****************02推計***************
        '----
        'Create Sql

        strSql = "select "
        ' The three key columns are returned so that each total row can build the WHERE of its own
        ' UPDATE.
        strSql = strSql & " NENDO"
        strSql = strSql & ",TUKI"
        strSql = strSql & ",TCD"
        ' Each sum is aliased with a tb1_ prefix. The update loop reads values back by exactly
        ' these alias names, so a column added or removed here must be mirrored there.
        strSql = strSql & ",sum(G0C294) as tb1_G0C294"
        strSql = strSql & ",sum(G0C295) as tb1_G0C295"
        strSql = strSql & ",sum(G0C296) as tb1_G0C296"
        strSql = strSql & ",sum(G0C297) as tb1_G0C297"
        strSql = strSql & ",sum(G0C298) as tb1_G0C298"
        strSql = strSql & ",sum(G0C299) as tb1_G0C299"
        strSql = strSql & ",sum(G0C300) as tb1_G0C300"
        strSql = strSql & ",sum(G0C301) as tb1_G0C301"
        strSql = strSql & ",sum(G0C302) as tb1_G0C302"
        strSql = strSql & ",sum(G0C303) as tb1_G0C303"
        strSql = strSql & ",sum(G0C304) as tb1_G0C304"
        strSql = strSql & ",sum(G0C305) as tb1_G0C305"
        strSql = strSql & ",sum(G0C306) as tb1_G0C306"
        strSql = strSql & ",sum(G0C307) as tb1_G0C307"
        strSql = strSql & ",sum(G0C308) as tb1_G0C308"
        strSql = strSql & ",sum(G0C309) as tb1_G0C309"
        strSql = strSql & ",sum(G0C310) as tb1_G0C310"
        strSql = strSql & ",sum(G0C311) as tb1_G0C311"
        strSql = strSql & ",sum(G0C312) as tb1_G0C312"
        strSql = strSql & ",sum(G0C313) as tb1_G0C313"
        strSql = strSql & ",sum(G0C314) as tb1_G0C314"
        strSql = strSql & ",sum(G0C315) as tb1_G0C315"
        strSql = strSql & ",sum(G0C316) as tb1_G0C316"
        strSql = strSql & ",sum(G0C317) as tb1_G0C317"
        strSql = strSql & ",sum(G0C318) as tb1_G0C318"
        strSql = strSql & ",sum(G0C319) as tb1_G0C319"
        strSql = strSql & ",sum(G0C320) as tb1_G0C320"
        strSql = strSql & ",sum(G0C321) as tb1_G0C321"
        strSql = strSql & ",sum(G0C322) as tb1_G0C322"
        strSql = strSql & ",sum(G0C323) as tb1_G0C323"
        strSql = strSql & ",sum(G0C324) as tb1_G0C324"
        strSql = strSql & ",sum(G0C325) as tb1_G0C325"
        strSql = strSql & ",sum(G0C326) as tb1_G0C326"
        strSql = strSql & ",sum(G0C327) as tb1_G0C327"
        strSql = strSql & ",sum(G0C328) as tb1_G0C328"
        strSql = strSql & ",sum(G0C329) as tb1_G0C329"
        strSql = strSql & ",sum(G0C330) as tb1_G0C330"
        strSql = strSql & ",sum(G0C331) as tb1_G0C331"
        strSql = strSql & ",sum(G0C332) as tb1_G0C332"
        strSql = strSql & ",sum(G0C333) as tb1_G0C333"
        strSql = strSql & ",sum(G0C334) as tb1_G0C334"
        strSql = strSql & ",sum(G0C335) as tb1_G0C335"
        strSql = strSql & ",sum(G0C336) as tb1_G0C336"
        strSql = strSql & ",sum(G0C337) as tb1_G0C337"
        strSql = strSql & ",sum(G0C338) as tb1_G0C338"
        strSql = strSql & ",sum(G0C339) as tb1_G0C339"
        strSql = strSql & ",sum(G0C340) as tb1_G0C340"
        strSql = strSql & ",sum(G0C341) as tb1_G0C341"
        strSql = strSql & ",sum(G0C342) as tb1_G0C342"
        strSql = strSql & ",sum(G0C343) as tb1_G0C343"
        strSql = strSql & ",sum(G0C344) as tb1_G0C344"
        strSql = strSql & ",sum(G0C345) as tb1_G0C345"
        strSql = strSql & ",sum(G0C346) as tb1_G0C346"
        strSql = strSql & ",sum(G0C347) as tb1_G0C347"
        ' The list jumps from G0C347 to G0C420 and later skips further ranges. Only the listed
        ' columns are totalled; all other GETUC04 columns on the target row keep their values.
        strSql = strSql & ",sum(G0C420) as tb1_G0C420"
        strSql = strSql & ",sum(G0C421) as tb1_G0C421"
        strSql = strSql & ",sum(G0C422) as tb1_G0C422"
        strSql = strSql & ",sum(G0C423) as tb1_G0C423"
        strSql = strSql & ",sum(G0C424) as tb1_G0C424"
        strSql = strSql & ",sum(G0C425) as tb1_G0C425"
        strSql = strSql & ",sum(G0C426) as tb1_G0C426"
        strSql = strSql & ",sum(G0C427) as tb1_G0C427"
        strSql = strSql & ",sum(G0C428) as tb1_G0C428"
        strSql = strSql & ",sum(G0C429) as tb1_G0C429"
        strSql = strSql & ",sum(G0C430) as tb1_G0C430"
        strSql = strSql & ",sum(G0C431) as tb1_G0C431"
        strSql = strSql & ",sum(G0C432) as tb1_G0C432"
        strSql = strSql & ",sum(G0C433) as tb1_G0C433"
        strSql = strSql & ",sum(G0C434) as tb1_G0C434"
        strSql = strSql & ",sum(G0C435) as tb1_G0C435"
        strSql = strSql & ",sum(G0C436) as tb1_G0C436"
        strSql = strSql & ",sum(G0C437) as tb1_G0C437"
        strSql = strSql & ",sum(G0C486) as tb1_G0C486"
        strSql = strSql & ",sum(G0C487) as tb1_G0C487"
        strSql = strSql & ",sum(G0C488) as tb1_G0C488"
        strSql = strSql & ",sum(G0C489) as tb1_G0C489"
        strSql = strSql & ",sum(G0C490) as tb1_G0C490"
        strSql = strSql & ",sum(G0C491) as tb1_G0C491"
        strSql = strSql & ",sum(G0C492) as tb1_G0C492"
        strSql = strSql & ",sum(G0C493) as tb1_G0C493"
        strSql = strSql & ",sum(G0C494) as tb1_G0C494"
        strSql = strSql & ",sum(G0C495) as tb1_G0C495"
        strSql = strSql & ",sum(G0C496) as tb1_G0C496"
        strSql = strSql & ",sum(G0C497) as tb1_G0C497"
        strSql = strSql & ",sum(G0C498) as tb1_G0C498"
        strSql = strSql & ",sum(G0C499) as tb1_G0C499"
        strSql = strSql & ",sum(G0C500) as tb1_G0C500"
        strSql = strSql & ",sum(G0C501) as tb1_G0C501"
        strSql = strSql & ",sum(G0C502) as tb1_G0C502"
        strSql = strSql & ",sum(G0C503) as tb1_G0C503"
        strSql = strSql & ",sum(G0C504) as tb1_G0C504"
        strSql = strSql & ",sum(G0C505) as tb1_G0C505"
        strSql = strSql & ",sum(G0C506) as tb1_G0C506"
        strSql = strSql & ",sum(G0C507) as tb1_G0C507"
        strSql = strSql & ",sum(G0C508) as tb1_G0C508"
        strSql = strSql & ",sum(G0C509) as tb1_G0C509"
        ' Last block of summed columns. It must stay in step with the last lines of the update
        ' list.
        strSql = strSql & ",sum(G0C593) as tb1_G0C593"
        strSql = strSql & ",sum(G0C594) as tb1_G0C594"
        strSql = strSql & ",sum(G0C595) as tb1_G0C595"
        strSql = strSql & ",sum(G0C596) as tb1_G0C596"
        ' The alias tb1 is the name the correlated subquery in strWhere uses for tb1.TCD and
        ' tb1.HCD.
        strSql = strSql & " from GETUC04 as tb1"

        ' Appends the filter, grouping and terminating semicolon to complete the SELECT.
        strSql = strSql & strWhere

        Try
            ' Only the updates below run under this transaction; the Data_Insert calls above were
            ' made before it began.
            db.BeginTransaction()

            '--累積作成する対象データをＳＥＬＥＣＴ
            rs = db.ExecuteSql2(strSql, -1)
            ' When no rows match, nothing is updated, yet the transaction is still committed and
            ' the function returns True.
            If rs.HasRows Then
                ' One iteration per year, month and prefecture group, that is, per month in the
                ' range that has matching data.
                Do While rs.Read
                    '累積データ更新条件作成
                    strWhere2 = " where nendo = '" & rs.Item("nendo") & "'" & " and tuki =  " & "'" & rs.Item("tuki") & "'"
                    ' The target is the row for that month whose hcd equals gikbn1, the code the
                    ' group was mapped to. If no such row exists, the UPDATE affects no rows.
                    strWhere2 = strWhere2 & " and tcd = " & rs.Item("tcd") & " and hcd = " & gikbn1.ToString()

                    '更新SQL作成
                    strUpdate = "update " & tbl & " set "

                    ' Worked example: three rows for one month map to gikbn1 with G0C294 of 10, 20
                    ' and 5. The row with hcd = gikbn1 is then set to G0C294 = 35. Sums are
                    ' written into the SQL as literal text from their default string conversion.
                    strUpdate = strUpdate & " G0C294" & " = " & rs.Item("tb1_G0C294")
                    strUpdate = strUpdate & ",G0C295" & " = " & rs.Item("tb1_G0C295")
                    strUpdate = strUpdate & ",G0C296" & " = " & rs.Item("tb1_G0C296")
                    strUpdate = strUpdate & ",G0C297" & " = " & rs.Item("tb1_G0C297")
                    strUpdate = strUpdate & ",G0C298" & " = " & rs.Item("tb1_G0C298")
                    strUpdate = strUpdate & ",G0C299" & " = " & rs.Item("tb1_G0C299")
                    strUpdate = strUpdate & ",G0C300" & " = " & rs.Item("tb1_G0C300")
                    strUpdate = strUpdate & ",G0C301" & " = " & rs.Item("tb1_G0C301")
                    strUpdate = strUpdate & ",G0C302" & " = " & rs.Item("tb1_G0C302")
                    strUpdate = strUpdate & ",G0C303" & " = " & rs.Item("tb1_G0C303")
                    strUpdate = strUpdate & ",G0C304" & " = " & rs.Item("tb1_G0C304")
                    strUpdate = strUpdate & ",G0C305" & " = " & rs.Item("tb1_G0C305")
                    strUpdate = strUpdate & ",G0C306" & " = " & rs.Item("tb1_G0C306")
                    strUpdate = strUpdate & ",G0C307" & " = " & rs.Item("tb1_G0C307")
                    strUpdate = strUpdate & ",G0C308" & " = " & rs.Item("tb1_G0C308")
                    strUpdate = strUpdate & ",G0C309" & " = " & rs.Item("tb1_G0C309")
                    strUpdate = strUpdate & ",G0C310" & " = " & rs.Item("tb1_G0C310")
                    strUpdate = strUpdate & ",G0C311" & " = " & rs.Item("tb1_G0C311")
                    strUpdate = strUpdate & ",G0C312" & " = " & rs.Item("tb1_G0C312")
                    strUpdate = strUpdate & ",G0C313" & " = " & rs.Item("tb1_G0C313")
                    strUpdate = strUpdate & ",G0C314" & " = " & rs.Item("tb1_G0C314")
                    strUpdate = strUpdate & ",G0C315" & " = " & rs.Item("tb1_G0C315")
                    strUpdate = strUpdate & ",G0C316" & " = " & rs.Item("tb1_G0C316")
                    strUpdate = strUpdate & ",G0C317" & " = " & rs.Item("tb1_G0C317")
                    strUpdate = strUpdate & ",G0C318" & " = " & rs.Item("tb1_G0C318")
                    strUpdate = strUpdate & ",G0C319" & " = " & rs.Item("tb1_G0C319")
                    strUpdate = strUpdate & ",G0C320" & " = " & rs.Item("tb1_G0C320")
                    strUpdate = strUpdate & ",G0C321" & " = " & rs.Item("tb1_G0C321")
                    strUpdate = strUpdate & ",G0C322" & " = " & rs.Item("tb1_G0C322")
                    strUpdate = strUpdate & ",G0C323" & " = " & rs.Item("tb1_G0C323")
                    strUpdate = strUpdate & ",G0C324" & " = " & rs.Item("tb1_G0C324")
                    strUpdate = strUpdate & ",G0C325" & " = " & rs.Item("tb1_G0C325")
                    strUpdate = strUpdate & ",G0C326" & " = " & rs.Item("tb1_G0C326")
                    strUpdate = strUpdate & ",G0C327" & " = " & rs.Item("tb1_G0C327")
                    strUpdate = strUpdate & ",G0C328" & " = " & rs.Item("tb1_G0C328")
                    strUpdate = strUpdate & ",G0C329" & " = " & rs.Item("tb1_G0C329")
                    strUpdate = strUpdate & ",G0C330" & " = " & rs.Item("tb1_G0C330")
                    strUpdate = strUpdate & ",G0C331" & " = " & rs.Item("tb1_G0C331")
                    strUpdate = strUpdate & ",G0C332" & " = " & rs.Item("tb1_G0C332")
                    strUpdate = strUpdate & ",G0C333" & " = " & rs.Item("tb1_G0C333")
                    strUpdate = strUpdate & ",G0C334" & " = " & rs.Item("tb1_G0C334")
                    strUpdate = strUpdate & ",G0C335" & " = " & rs.Item("tb1_G0C335")
                    strUpdate = strUpdate & ",G0C336" & " = " & rs.Item("tb1_G0C336")
                    strUpdate = strUpdate & ",G0C337" & " = " & rs.Item("tb1_G0C337")
                    strUpdate = strUpdate & ",G0C338" & " = " & rs.Item("tb1_G0C338")
                    strUpdate = strUpdate & ",G0C339" & " = " & rs.Item("tb1_G0C339")
                    strUpdate = strUpdate & ",G0C340" & " = " & rs.Item("tb1_G0C340")
                    strUpdate = strUpdate & ",G0C341" & " = " & rs.Item("tb1_G0C341")
                    strUpdate = strUpdate & ",G0C342" & " = " & rs.Item("tb1_G0C342")
                    strUpdate = strUpdate & ",G0C343" & " = " & rs.Item("tb1_G0C343")
                    strUpdate = strUpdate & ",G0C344" & " = " & rs.Item("tb1_G0C344")
                    strUpdate = strUpdate & ",G0C345" & " = " & rs.Item("tb1_G0C345")
                    strUpdate = strUpdate & ",G0C346" & " = " & rs.Item("tb1_G0C346")
                    strUpdate = strUpdate & ",G0C347" & " = " & rs.Item("tb1_G0C347")
                    strUpdate = strUpdate & ",G0C420" & " = " & rs.Item("tb1_G0C420")
                    strUpdate = strUpdate & ",G0C421" & " = " & rs.Item("tb1_G0C421")
                    strUpdate = strUpdate & ",G0C422" & " = " & rs.Item("tb1_G0C422")
                    strUpdate = strUpdate & ",G0C423" & " = " & rs.Item("tb1_G0C423")
                    strUpdate = strUpdate & ",G0C424" & " = " & rs.Item("tb1_G0C424")
                    strUpdate = strUpdate & ",G0C425" & " = " & rs.Item("tb1_G0C425")
                    strUpdate = strUpdate & ",G0C426" & " = " & rs.Item("tb1_G0C426")
                    strUpdate = strUpdate & ",G0C427" & " = " & rs.Item("tb1_G0C427")
                    strUpdate = strUpdate & ",G0C428" & " = " & rs.Item("tb1_G0C428")
                    strUpdate = strUpdate & ",G0C429" & " = " & rs.Item("tb1_G0C429")
                    strUpdate = strUpdate & ",G0C430" & " = " & rs.Item("tb1_G0C430")
                    strUpdate = strUpdate & ",G0C431" & " = " & rs.Item("tb1_G0C431")
                    strUpdate = strUpdate & ",G0C432" & " = " & rs.Item("tb1_G0C432")
                    strUpdate = strUpdate & ",G0C433" & " = " & rs.Item("tb1_G0C433")
                    strUpdate = strUpdate & ",G0C434" & " = " & rs.Item("tb1_G0C434")
                    strUpdate = strUpdate & ",G0C435" & " = " & rs.Item("tb1_G0C435")
                    strUpdate = strUpdate & ",G0C436" & " = " & rs.Item("tb1_G0C436")
                    strUpdate = strUpdate & ",G0C437" & " = " & rs.Item("tb1_G0C437")
                    strUpdate = strUpdate & ",G0C486" & " = " & rs.Item("tb1_G0C486")
                    strUpdate = strUpdate & ",G0C487" & " = " & rs.Item("tb1_G0C487")
                    strUpdate = strUpdate & ",G0C488" & " = " & rs.Item("tb1_G0C488")
                    strUpdate = strUpdate & ",G0C489" & " = " & rs.Item("tb1_G0C489")
                    strUpdate = strUpdate & ",G0C490" & " = " & rs.Item("tb1_G0C490")
                    strUpdate = strUpdate & ",G0C491" & " = " & rs.Item("tb1_G0C491")
                    strUpdate = strUpdate & ",G0C492" & " = " & rs.Item("tb1_G0C492")
                    strUpdate = strUpdate & ",G0C493" & " = " & rs.Item("tb1_G0C493")
                    strUpdate = strUpdate & ",G0C494" & " = " & rs.Item("tb1_G0C494")
                    strUpdate = strUpdate & ",G0C495" & " = " & rs.Item("tb1_G0C495")
                    strUpdate = strUpdate & ",G0C496" & " = " & rs.Item("tb1_G0C496")
                    strUpdate = strUpdate & ",G0C497" & " = " & rs.Item("tb1_G0C497")
                    strUpdate = strUpdate & ",G0C498" & " = " & rs.Item("tb1_G0C498")
                    strUpdate = strUpdate & ",G0C499" & " = " & rs.Item("tb1_G0C499")
                    strUpdate = strUpdate & ",G0C500" & " = " & rs.Item("tb1_G0C500")
                    strUpdate = strUpdate & ",G0C501" & " = " & rs.Item("tb1_G0C501")
                    strUpdate = strUpdate & ",G0C502" & " = " & rs.Item("tb1_G0C502")
                    strUpdate = strUpdate & ",G0C503" & " = " & rs.Item("tb1_G0C503")
                    strUpdate = strUpdate & ",G0C504" & " = " & rs.Item("tb1_G0C504")
                    strUpdate = strUpdate & ",G0C505" & " = " & rs.Item("tb1_G0C505")
                    strUpdate = strUpdate & ",G0C506" & " = " & rs.Item("tb1_G0C506")
                    strUpdate = strUpdate & ",G0C507" & " = " & rs.Item("tb1_G0C507")
                    strUpdate = strUpdate & ",G0C508" & " = " & rs.Item("tb1_G0C508")
                    strUpdate = strUpdate & ",G0C509" & " = " & rs.Item("tb1_G0C509")
                    strUpdate = strUpdate & ",G0C593" & " = " & rs.Item("tb1_G0C593")
                    strUpdate = strUpdate & ",G0C594" & " = " & rs.Item("tb1_G0C594")
                    strUpdate = strUpdate & ",G0C595" & " = " & rs.Item("tb1_G0C595")
                    strUpdate = strUpdate & ",G0C596" & " = " & rs.Item("tb1_G0C596")



                    ' strWhere2 is rebuilt for each row, so each UPDATE touches only that row's
                    ' year, month and prefecture.
                    strUpdate = strUpdate & strWhere2

                    ' 更新
                    Call db.ExecuteSql(strUpdate, -1)


                Loop

            End If

            ' The commit comes only after every group has been updated, so this code never commits
            ' a partial set of updates.
            db.CommitTransaction()

            合_GC合04 = True
            ' Exit Function leaves at once, but the Finally block still runs and disposes the
            ' reader.
            Exit Function
        Catch ex As Exception
            ' A rollback is issued only when ConFlg is True; when it is False, no rollback happens
            ' here.
            If ConFlg = True Then
                db.RollbackTransaction()
            End If
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException, so callers get context without losing the original stack.
            Throw New Exception("合_GC合04 " & ex.Message, ex)
        Finally
            ' Runs on success, on failure and after Exit Function alike. The Nothing check covers
            ' a failure before rs was assigned.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

    End Function
End Class
