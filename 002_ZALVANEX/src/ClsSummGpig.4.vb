' Combines the monthly GETUB02 figures of every insurer that 保険者マスタ maps to gikbn1 into gikbn1's
' own row, one month at a time, for year gﾈﾝﾄﾞ, code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the month range gskbn1 to
' gskbn2. First cm.Data_Insert creates a target row for each month in the range. Then one grouped
' select sums the figure columns per month, and each result row becomes one update of the target
' row, inside a transaction on db. All inputs are class members that must be set before the call,
' and cm, db and ConFlg are shared with the rest of the class.
Imports System.Data.Odbc

Partial Public Class ClsSummGpig

    ''' <summary>
    ''' 合_GB合02(月単位)
    ''' </summary>
    Public Function 合_GB合02() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader. If the failure came from BeginTransaction or the query itself, there is nothing
        ' to dispose.
        Dim dr As OdbcDataReader = Nothing
        ' Stays False until the commit has succeeded.
        Dim ret As Boolean = False
        ' where, setst, sqlstr and updsqlstr are plain SQL strings built by concatenation. Values
        ' from the class members and from the reader are pasted straight into the text, so they
        ' must already be in a form the database accepts as literals.
        Dim where As String
        Dim setst As String
        Dim sqlstr As String
        Dim updsqlstr As String

        ' Fdate is advanced by the loop below, while the query further down still reads gskbn1 and
        ' gskbn2, so the totals cover the whole original range.
        Dim Fdate As String = gskbn1
        ' Used only as the loop bound. With gskbn2 two months after gskbn1, the loop inserts the
        ' start month, start+1 and start+2, and then stops once Fdate has moved past Tdate.
        Dim Tdate As String = gskbn2

        '取り扱いは月単位。登録＆更新を行う
        Do
            ' Adds the merged insurer's row (hcd = gikbn1) for this month. The update below only
            ' matches existing rows, so a month with no row here gets no totals. This runs before
            ' BeginTransaction is called.
            cm.Data_Insert("GETUB02", gﾈﾝﾄﾞ, Fdate, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString, gikbn1.ToString, gdiv.ToString)

            '取り込み年月を繰り上げる
            Fdate = DateAdd("m", 1, Fdate)
            ' The test comes after the insert, so the starting month is always inserted, even when
            ' it is already past Tdate, and Tdate itself is included. Fdate and Tdate are compared
            ' as strings, so their text must sort in date order.
            If Fdate > Tdate Then
                'すべての取り込んだ月が取り込み終われば終了
                Exit Do
            End If
        Loop

        ' Only rows whose insurer maps to gikbn1 through NEWHCD in 保険者マスタ are summed. The subquery
        ' must give at most one row per TCD and HCD, or the statement fails.
        where = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "'"
        where &= " and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        where &= " and tb1.tuki between '" & gskbn1 & "' and '" & gskbn2 & "' and "
        where &= " (select NEWHCD from 保険者マスタ where "
        where &= " TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString
        where &= " group by nendo, tuki, tcd;"

        ' Every sum alias here is read back by name in the update below. Adding or removing a
        ' column means changing both lists.
        setst = "select "
        ' NENDO, TUKI and TCD are the group keys. The update loop reads them back by name to find
        ' the target row. Because nendo and tcd are fixed by the filter, each result row stands
        ' for exactly one month in the range that has matching source rows.
        setst &= " NENDO"
        setst &= ",TUKI"
        setst &= ",TCD"
        ' Columns of GETUB02 that are not named in this list, such as the gaps in the numbering,
        ' are not summed. The update leaves those columns in the target row as Data_Insert wrote
        ' them.
        setst &= ",sum(G0B220) as tb1_G0B220"
        setst &= ",sum(G0B221) as tb1_G0B221"
        setst &= ",sum(G0B222) as tb1_G0B222"
        setst &= ",sum(G0B223) as tb1_G0B223"
        setst &= ",sum(G0B224) as tb1_G0B224"
        setst &= ",sum(G0B225) as tb1_G0B225"
        setst &= ",sum(G0B226) as tb1_G0B226"
        setst &= ",sum(G0B228) as tb1_G0B228"
        setst &= ",sum(G0B229) as tb1_G0B229"
        setst &= ",sum(G0B231) as tb1_G0B231"
        setst &= ",sum(G0B232) as tb1_G0B232"
        setst &= ",sum(G0B233) as tb1_G0B233"
        setst &= ",sum(G0B234) as tb1_G0B234"
        setst &= ",sum(G0B235) as tb1_G0B235"
        setst &= ",sum(G0B236) as tb1_G0B236"
        setst &= ",sum(G0B237) as tb1_G0B237"
        setst &= ",sum(G0B238) as tb1_G0B238"
        setst &= ",sum(G0B239) as tb1_G0B239"
        setst &= ",sum(G0B240) as tb1_G0B240"
        setst &= ",sum(G0B241) as tb1_G0B241"
        setst &= ",sum(G0B242) as tb1_G0B242"
        setst &= ",sum(G0B243) as tb1_G0B243"
        setst &= ",sum(G0B244) as tb1_G0B244"
        setst &= ",sum(G0B246) as tb1_G0B246"
        setst &= ",sum(G0B247) as tb1_G0B247"
        setst &= ",sum(G0B248) as tb1_G0B248"
        setst &= ",sum(G0B249) as tb1_G0B249"
        setst &= ",sum(G0B250) as tb1_G0B250"
        setst &= ",sum(G0B251) as tb1_G0B251"
        setst &= ",sum(G0B252) as tb1_G0B252"
        setst &= ",sum(G0B253) as tb1_G0B253"
        setst &= ",sum(G0B254) as tb1_G0B254"
        setst &= ",sum(G0B255) as tb1_G0B255"
        setst &= ",sum(G0B256) as tb1_G0B256"
        setst &= ",sum(G0B257) as tb1_G0B257"
        setst &= ",sum(G0B258) as tb1_G0B258"
        setst &= ",sum(G0B259) as tb1_G0B259"
        setst &= ",sum(G0B260) as tb1_G0B260"
        setst &= ",sum(G0B278) as tb1_G0B278"
        setst &= ",sum(G0B279) as tb1_G0B279"
        setst &= ",sum(G0B280) as tb1_G0B280"
        setst &= ",sum(G0B281) as tb1_G0B281"
        setst &= ",sum(G0B282) as tb1_G0B282"
        setst &= ",sum(G0B283) as tb1_G0B283"
        setst &= ",sum(G0B284) as tb1_G0B284"
        setst &= ",sum(G0B285) as tb1_G0B285"
        setst &= ",sum(G0B286) as tb1_G0B286"
        setst &= ",sum(G0B287) as tb1_G0B287"
        setst &= ",sum(G0B288) as tb1_G0B288"
        setst &= ",sum(G0B293) as tb1_G0B293"
        setst &= ",sum(G0B294) as tb1_G0B294"
        setst &= ",sum(G0B295) as tb1_G0B295"
        setst &= ",sum(G0B296) as tb1_G0B296"
        setst &= ",sum(G0B297) as tb1_G0B297"
        setst &= ",sum(G0B298) as tb1_G0B298"
        setst &= ",sum(G0B299) as tb1_G0B299"
        setst &= ",sum(G0B300) as tb1_G0B300"
        setst &= ",sum(G0B301) as tb1_G0B301"
        setst &= ",sum(G0B302) as tb1_G0B302"
        setst &= ",sum(G0B303) as tb1_G0B303"
        setst &= ",sum(G0B304) as tb1_G0B304"
        setst &= ",sum(G0B305) as tb1_G0B305"
        setst &= ",sum(G0B306) as tb1_G0B306"
        setst &= ",sum(G0B307) as tb1_G0B307"
        setst &= ",sum(G0B308) as tb1_G0B308"
        setst &= ",sum(G0B309) as tb1_G0B309"
        setst &= ",sum(G0B310) as tb1_G0B310"
        setst &= ",sum(G0B311) as tb1_G0B311"
        setst &= ",sum(G0B312) as tb1_G0B312"
        setst &= ",sum(G0B313) as tb1_G0B313"
        setst &= ",sum(G0B314) as tb1_G0B314"
        setst &= ",sum(G0B315) as tb1_G0B315"
        setst &= ",sum(G0B316) as tb1_G0B316"
        setst &= ",sum(G0B317) as tb1_G0B317"
        setst &= ",sum(G0B318) as tb1_G0B318"
        setst &= ",sum(G0B319) as tb1_G0B319"
        setst &= ",sum(G0B320) as tb1_G0B320"
        setst &= ",sum(G0B321) as tb1_G0B321"
        setst &= ",sum(G0B322) as tb1_G0B322"
        setst &= ",sum(G0B323) as tb1_G0B323"
        setst &= ",sum(G0B325) as tb1_G0B325"
        setst &= ",sum(G0B328) as tb1_G0B328"
        setst &= ",sum(G0B329) as tb1_G0B329"
        setst &= ",sum(G0B330) as tb1_G0B330"
        setst &= ",sum(G0B331) as tb1_G0B331"
        setst &= ",sum(G0B332) as tb1_G0B332"
        setst &= ",sum(G0B333) as tb1_G0B333"
        setst &= ",sum(G0B334) as tb1_G0B334"
        setst &= ",sum(G0B473) as tb1_G0B473"
        setst &= ",sum(G0B474) as tb1_G0B474"
        setst &= ",sum(G0B475) as tb1_G0B475"
        ' If 保険者マスタ maps HCD gikbn1 to NEWHCD gikbn1, the target row also passes this filter. Its
        ' current values then become part of the sum that is written back into it.
        setst &= " from GETUB02 as tb1"
        ' The where text already ends with the group by clause and a semicolon, so it must stay
        ' the last part of the statement.
        setst &= where

        Try
            ' The select and every update run inside this transaction. A commit or rollback
            ' therefore covers only the summed values and not the rows inserted above.
            db.BeginTransaction()

            ' The reader stays open while the loop below runs db.ExecuteSql for each row, so the
            ' updates are issued during the read and not after it.
            dr = db.ExecuteSql2(setst)

            ' With no source rows nothing is updated, but the transaction is still committed and
            ' the function returns True.
            If dr.HasRows Then
                ' Each pass reads one month's sums and writes them straight away. A month with no
                ' source rows produces no result row, so its target row keeps the values
                ' Data_Insert gave it.
                While dr.Read
                    ' The update targets the merged insurer's own row for the month just read, not
                    ' the source rows.
                    sqlstr = " where nendo = '" & dr("nendo") & "'"
                    ' tuki is quoted as a string literal, while tcd on the next line and hcd are
                    ' written as bare numbers. This matches how the select filter above compares
                    ' the same columns.
                    sqlstr &= " and tuki =  " & "'" & dr("tuki") & "'"
                    sqlstr &= " and tcd = " & dr("tcd")
                    ' This is the row cm.Data_Insert created with gikbn1.ToString for the same
                    ' month. If that insert produced no row, this update matches nothing and fails
                    ' without an error.
                    sqlstr &= " and hcd = " & gikbn1.ToString
                    updsqlstr = "update GETUB02 set "
                    ' Each value is the sum from the reader, concatenated as text. The list must
                    ' stay in step with the select aliases, because a missing alias makes the name
                    ' lookup throw.
                    updsqlstr &= " G0B220 = " & dr("tb1_G0B220")
                    updsqlstr &= ",G0B221 = " & dr("tb1_G0B221")
                    updsqlstr &= ",G0B222 = " & dr("tb1_G0B222")
                    updsqlstr &= ",G0B223 = " & dr("tb1_G0B223")
                    updsqlstr &= ",G0B224 = " & dr("tb1_G0B224")
                    updsqlstr &= ",G0B225 = " & dr("tb1_G0B225")
                    updsqlstr &= ",G0B226 = " & dr("tb1_G0B226")
                    updsqlstr &= ",G0B228 = " & dr("tb1_G0B228")
                    updsqlstr &= ",G0B229 = " & dr("tb1_G0B229")
                    updsqlstr &= ",G0B231 = " & dr("tb1_G0B231")
                    updsqlstr &= ",G0B232 = " & dr("tb1_G0B232")
                    updsqlstr &= ",G0B233 = " & dr("tb1_G0B233")
                    updsqlstr &= ",G0B234 = " & dr("tb1_G0B234")
                    updsqlstr &= ",G0B235 = " & dr("tb1_G0B235")
                    updsqlstr &= ",G0B236 = " & dr("tb1_G0B236")
                    updsqlstr &= ",G0B237 = " & dr("tb1_G0B237")
                    updsqlstr &= ",G0B238 = " & dr("tb1_G0B238")
                    updsqlstr &= ",G0B239 = " & dr("tb1_G0B239")
                    updsqlstr &= ",G0B240 = " & dr("tb1_G0B240")
                    updsqlstr &= ",G0B241 = " & dr("tb1_G0B241")
                    updsqlstr &= ",G0B242 = " & dr("tb1_G0B242")
                    updsqlstr &= ",G0B243 = " & dr("tb1_G0B243")
                    updsqlstr &= ",G0B244 = " & dr("tb1_G0B244")
                    updsqlstr &= ",G0B246 = " & dr("tb1_G0B246")
                    updsqlstr &= ",G0B247 = " & dr("tb1_G0B247")
                    updsqlstr &= ",G0B248 = " & dr("tb1_G0B248")
                    updsqlstr &= ",G0B249 = " & dr("tb1_G0B249")
                    updsqlstr &= ",G0B250 = " & dr("tb1_G0B250")
                    updsqlstr &= ",G0B251 = " & dr("tb1_G0B251")
                    updsqlstr &= ",G0B252 = " & dr("tb1_G0B252")
                    updsqlstr &= ",G0B253 = " & dr("tb1_G0B253")
                    updsqlstr &= ",G0B254 = " & dr("tb1_G0B254")
                    updsqlstr &= ",G0B255 = " & dr("tb1_G0B255")
                    updsqlstr &= ",G0B256 = " & dr("tb1_G0B256")
                    updsqlstr &= ",G0B257 = " & dr("tb1_G0B257")
                    updsqlstr &= ",G0B258 = " & dr("tb1_G0B258")
                    updsqlstr &= ",G0B259 = " & dr("tb1_G0B259")
                    updsqlstr &= ",G0B260 = " & dr("tb1_G0B260")
                    updsqlstr &= ",G0B278 = " & dr("tb1_G0B278")
                    updsqlstr &= ",G0B279 = " & dr("tb1_G0B279")
                    updsqlstr &= ",G0B280 = " & dr("tb1_G0B280")
                    updsqlstr &= ",G0B281 = " & dr("tb1_G0B281")
                    updsqlstr &= ",G0B282 = " & dr("tb1_G0B282")
                    updsqlstr &= ",G0B283 = " & dr("tb1_G0B283")
                    updsqlstr &= ",G0B284 = " & dr("tb1_G0B284")
                    updsqlstr &= ",G0B285 = " & dr("tb1_G0B285")
                    updsqlstr &= ",G0B286 = " & dr("tb1_G0B286")
                    updsqlstr &= ",G0B287 = " & dr("tb1_G0B287")
                    updsqlstr &= ",G0B288 = " & dr("tb1_G0B288")
                    updsqlstr &= ",G0B293 = " & dr("tb1_G0B293")
                    updsqlstr &= ",G0B294 = " & dr("tb1_G0B294")
                    updsqlstr &= ",G0B295 = " & dr("tb1_G0B295")
                    updsqlstr &= ",G0B296 = " & dr("tb1_G0B296")
                    updsqlstr &= ",G0B297 = " & dr("tb1_G0B297")
                    updsqlstr &= ",G0B298 = " & dr("tb1_G0B298")
                    updsqlstr &= ",G0B299 = " & dr("tb1_G0B299")
                    updsqlstr &= ",G0B300 = " & dr("tb1_G0B300")
                    updsqlstr &= ",G0B301 = " & dr("tb1_G0B301")
                    updsqlstr &= ",G0B302 = " & dr("tb1_G0B302")
                    updsqlstr &= ",G0B303 = " & dr("tb1_G0B303")
                    updsqlstr &= ",G0B304 = " & dr("tb1_G0B304")
                    updsqlstr &= ",G0B305 = " & dr("tb1_G0B305")
                    updsqlstr &= ",G0B306 = " & dr("tb1_G0B306")
                    updsqlstr &= ",G0B307 = " & dr("tb1_G0B307")
                    updsqlstr &= ",G0B308 = " & dr("tb1_G0B308")
                    updsqlstr &= ",G0B309 = " & dr("tb1_G0B309")
                    updsqlstr &= ",G0B310 = " & dr("tb1_G0B310")
                    updsqlstr &= ",G0B311 = " & dr("tb1_G0B311")
                    updsqlstr &= ",G0B312 = " & dr("tb1_G0B312")
                    updsqlstr &= ",G0B313 = " & dr("tb1_G0B313")
                    updsqlstr &= ",G0B314 = " & dr("tb1_G0B314")
                    updsqlstr &= ",G0B315 = " & dr("tb1_G0B315")
                    updsqlstr &= ",G0B316 = " & dr("tb1_G0B316")
                    updsqlstr &= ",G0B317 = " & dr("tb1_G0B317")
                    updsqlstr &= ",G0B318 = " & dr("tb1_G0B318")
                    updsqlstr &= ",G0B319 = " & dr("tb1_G0B319")
                    updsqlstr &= ",G0B320 = " & dr("tb1_G0B320")
                    updsqlstr &= ",G0B321 = " & dr("tb1_G0B321")
                    updsqlstr &= ",G0B322 = " & dr("tb1_G0B322")
                    updsqlstr &= ",G0B323 = " & dr("tb1_G0B323")
                    updsqlstr &= ",G0B325 = " & dr("tb1_G0B325")
                    updsqlstr &= ",G0B328 = " & dr("tb1_G0B328")
                    updsqlstr &= ",G0B329 = " & dr("tb1_G0B329")
                    updsqlstr &= ",G0B330 = " & dr("tb1_G0B330")
                    updsqlstr &= ",G0B331 = " & dr("tb1_G0B331")
                    updsqlstr &= ",G0B332 = " & dr("tb1_G0B332")
                    updsqlstr &= ",G0B333 = " & dr("tb1_G0B333")
                    updsqlstr &= ",G0B334 = " & dr("tb1_G0B334")
                    updsqlstr &= ",G0B473 = " & dr("tb1_G0B473")
                    updsqlstr &= ",G0B474 = " & dr("tb1_G0B474")
                    updsqlstr &= ",G0B475 = " & dr("tb1_G0B475")
                    ' The where clause goes last because the SET list has to come before it.
                    updsqlstr &= sqlstr
                    ' One update per month. It runs on the same db object as the open reader and
                    ' inside the same transaction.
                    db.ExecuteSql(updsqlstr)
                End While
            End If

            ' ret becomes True only after a successful commit.
            db.CommitTransaction()
            ret = True

        Catch ex As Exception
            ' The rollback runs only when ConFlg is set.
            If ConFlg Then
                ' When ConFlg is not set, nothing undoes updates that already ran before the
                ' failure.
                db.RollbackTransaction()
            End If
            ' The error is rethrown with the method name in front, so the caller never gets False
            ' back. The function either returns True or throws.
            Throw New Exception("合_GB合02 " & ex.Message, ex)
        Finally
            ' This runs on success and on failure alike, so the reader is released even when the
            ' exception is rethrown.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Only reached after a successful commit, so this returns True.
        Return ret
    End Function

End Class
