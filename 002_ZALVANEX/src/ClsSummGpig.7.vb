' Rolls up summed figures in the GETUC03 table. For each month from gskbn1 through gskbn2 it first
' calls cm.Data_Insert for GETUC03. It then sums a fixed set of G0C columns over all rows whose
' hcd maps through 保険者マスタ.NEWHCD to gikbn1, grouped by nendo, tuki and tcd, and writes each
' group's totals onto the row for the same nendo, tuki and tcd whose hcd equals gikbn1. Every
' input comes from shared class members (gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gskbn1, gskbn2, gikbn1, gdiv, db,
' cm, ConFlg), so these must be set before the call. The select and all updates share one
' transaction on db, and any failure is rethrown with the method name prefixed.
Imports System.Data.Odbc

Partial Public Class ClsSummGpig
    ''' <summary>合_GC合03</summary>
    Public Function 合_GC合03() As Boolean
        ' Declared outside the Try so the Finally block can dispose the reader whether the select
        ' succeeded, failed or was never run.
        Dim dr As OdbcDataReader = Nothing
        ' Becomes True only after the commit, and the Catch block always rethrows, so whenever the
        ' function returns normally it returns True.
        Dim sts As Boolean = False

        Dim ss_wk As String
        Dim ss_wk2 As String
        Dim ss_upd As String

        ' i_wk_skbn holds the month currently being inserted and i_wk_jyogai holds the last month
        ' to insert; both are Strings, so the loop's comparison is a text comparison, not a date
        ' comparison.
        Dim i_wk_skbn As String
        Dim i_wk_jyogai As String

        '初期化
        i_wk_skbn = gskbn1
        ' The loop below moves only the working copy, so gskbn1 and gskbn2 keep their values for
        ' the range filter built after the loop.
        i_wk_jyogai = gskbn2

        '新規抽出処理
        Do While True

            ' The call runs before the end check, so at least one insert always happens, even when
            ' gskbn1 is already after gskbn2. The numeric arguments pass through CInt, so a
            ' non-numeric value throws here, before any transaction has begun.
            cm.Data_Insert("GETUC03", gﾈﾝﾄﾞ, i_wk_skbn, CInt(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString), CInt(gikbn1.ToString), CInt(gdiv.ToString))

            ' DateAdd returns a Date, and assigning it to the String variable converts it back to
            ' text in the current culture's date format; the check below relies on that text
            ' ordering the same way as gskbn2.
            i_wk_skbn = DateAdd("m", 1, i_wk_skbn)

            ' Worked case: if gskbn1 is three months before gskbn2, inserts run for months 0, 1, 2
            ' and 3, and month 4 compares greater, so four inserts in all; equal start and end
            ' give exactly one insert.
            If i_wk_skbn > i_wk_jyogai Then
                '次月が除外月の場合、終了
                Exit Do
            End If
        Loop

        '計算処理
        ss_wk2 = " where tb1.nendo = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Quotes inside gskbn1 and gskbn2 are doubled, as for nendo, so a value such as O'X
        ' becomes 'O''X' in the SQL. BETWEEN includes both ends, matching the inclusive month loop
        ' above.
        ss_wk2 = ss_wk2 & " and tb1.tuki between '" & Replace(gskbn1, "'", "''") & "' and '" & Replace(gskbn2, "'", "''") & "' and "
        ' The correlated subquery looks up each row's hcd in 保険者マスタ for the same tcd and keeps the
        ' row only when its NEWHCD equals gikbn1. Rows whose hcd has no master entry yield NULL,
        ' fail the comparison and drop out of the sums.
        ss_wk2 = ss_wk2 & " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString
        ' Grouping leaves hcd out, so each result row is the total across every matching hcd for
        ' one nendo, tuki and tcd; the trailing semicolon is part of the text sent to the driver.
        ss_wk2 = ss_wk2 & " group by nendo, tuki, tcd;"

        ' Each aggregate is aliased tb1_ plus its column name, and the update loop reads the
        ' results back through exactly those aliases, so any column added here needs the same
        ' alias and a matching SET entry below.
        ss_wk = "select "
        ss_wk = ss_wk & " NENDO"
        ss_wk = ss_wk & ",TUKI"
        ss_wk = ss_wk & ",TCD"
        ss_wk = ss_wk & ",sum(G0C240) as tb1_G0C240"
        ss_wk = ss_wk & ",sum(G0C241) as tb1_G0C241"
        ss_wk = ss_wk & ",sum(G0C242) as tb1_G0C242"
        ss_wk = ss_wk & ",sum(G0C243) as tb1_G0C243"
        ss_wk = ss_wk & ",sum(G0C244) as tb1_G0C244"
        ss_wk = ss_wk & ",sum(G0C245) as tb1_G0C245"
        ss_wk = ss_wk & ",sum(G0C246) as tb1_G0C246"
        ss_wk = ss_wk & ",sum(G0C247) as tb1_G0C247"
        ss_wk = ss_wk & ",sum(G0C248) as tb1_G0C248"
        ss_wk = ss_wk & ",sum(G0C249) as tb1_G0C249"
        ss_wk = ss_wk & ",sum(G0C250) as tb1_G0C250"
        ss_wk = ss_wk & ",sum(G0C251) as tb1_G0C251"
        ss_wk = ss_wk & ",sum(G0C252) as tb1_G0C252"
        ss_wk = ss_wk & ",sum(G0C253) as tb1_G0C253"
        ss_wk = ss_wk & ",sum(G0C254) as tb1_G0C254"
        ss_wk = ss_wk & ",sum(G0C255) as tb1_G0C255"
        ss_wk = ss_wk & ",sum(G0C256) as tb1_G0C256"
        ss_wk = ss_wk & ",sum(G0C257) as tb1_G0C257"
        ss_wk = ss_wk & ",sum(G0C258) as tb1_G0C258"
        ss_wk = ss_wk & ",sum(G0C259) as tb1_G0C259"
        ss_wk = ss_wk & ",sum(G0C260) as tb1_G0C260"
        ss_wk = ss_wk & ",sum(G0C261) as tb1_G0C261"
        ss_wk = ss_wk & ",sum(G0C262) as tb1_G0C262"
        ss_wk = ss_wk & ",sum(G0C263) as tb1_G0C263"
        ss_wk = ss_wk & ",sum(G0C264) as tb1_G0C264"
        ss_wk = ss_wk & ",sum(G0C265) as tb1_G0C265"
        ss_wk = ss_wk & ",sum(G0C266) as tb1_G0C266"
        ss_wk = ss_wk & ",sum(G0C267) as tb1_G0C267"
        ss_wk = ss_wk & ",sum(G0C268) as tb1_G0C268"
        ss_wk = ss_wk & ",sum(G0C269) as tb1_G0C269"
        ss_wk = ss_wk & ",sum(G0C270) as tb1_G0C270"
        ss_wk = ss_wk & ",sum(G0C271) as tb1_G0C271"
        ss_wk = ss_wk & ",sum(G0C272) as tb1_G0C272"
        ss_wk = ss_wk & ",sum(G0C273) as tb1_G0C273"
        ss_wk = ss_wk & ",sum(G0C274) as tb1_G0C274"
        ss_wk = ss_wk & ",sum(G0C275) as tb1_G0C275"
        ss_wk = ss_wk & ",sum(G0C276) as tb1_G0C276"
        ss_wk = ss_wk & ",sum(G0C277) as tb1_G0C277"
        ss_wk = ss_wk & ",sum(G0C278) as tb1_G0C278"
        ss_wk = ss_wk & ",sum(G0C279) as tb1_G0C279"
        ss_wk = ss_wk & ",sum(G0C280) as tb1_G0C280"
        ss_wk = ss_wk & ",sum(G0C281) as tb1_G0C281"
        ss_wk = ss_wk & ",sum(G0C282) as tb1_G0C282"
        ss_wk = ss_wk & ",sum(G0C283) as tb1_G0C283"
        ss_wk = ss_wk & ",sum(G0C284) as tb1_G0C284"
        ss_wk = ss_wk & ",sum(G0C285) as tb1_G0C285"
        ss_wk = ss_wk & ",sum(G0C286) as tb1_G0C286"
        ss_wk = ss_wk & ",sum(G0C287) as tb1_G0C287"
        ss_wk = ss_wk & ",sum(G0C288) as tb1_G0C288"
        ss_wk = ss_wk & ",sum(G0C289) as tb1_G0C289"
        ss_wk = ss_wk & ",sum(G0C290) as tb1_G0C290"
        ss_wk = ss_wk & ",sum(G0C291) as tb1_G0C291"
        ss_wk = ss_wk & ",sum(G0C292) as tb1_G0C292"
        ss_wk = ss_wk & ",sum(G0C293) as tb1_G0C293"
        ' The summed columns form four separate runs: G0C240–G0C293, G0C396–G0C419, G0C462–G0C485
        ' and G0C587–G0C592; the columns between these runs are neither read nor overwritten.
        ss_wk = ss_wk & ",sum(G0C396) as tb1_G0C396"
        ss_wk = ss_wk & ",sum(G0C397) as tb1_G0C397"
        ss_wk = ss_wk & ",sum(G0C398) as tb1_G0C398"
        ss_wk = ss_wk & ",sum(G0C399) as tb1_G0C399"
        ss_wk = ss_wk & ",sum(G0C400) as tb1_G0C400"
        ss_wk = ss_wk & ",sum(G0C401) as tb1_G0C401"
        ss_wk = ss_wk & ",sum(G0C402) as tb1_G0C402"
        ss_wk = ss_wk & ",sum(G0C403) as tb1_G0C403"
        ss_wk = ss_wk & ",sum(G0C404) as tb1_G0C404"
        ss_wk = ss_wk & ",sum(G0C405) as tb1_G0C405"
        ss_wk = ss_wk & ",sum(G0C406) as tb1_G0C406"
        ss_wk = ss_wk & ",sum(G0C407) as tb1_G0C407"
        ss_wk = ss_wk & ",sum(G0C408) as tb1_G0C408"
        ss_wk = ss_wk & ",sum(G0C409) as tb1_G0C409"
        ss_wk = ss_wk & ",sum(G0C410) as tb1_G0C410"
        ss_wk = ss_wk & ",sum(G0C411) as tb1_G0C411"
        ss_wk = ss_wk & ",sum(G0C412) as tb1_G0C412"
        ss_wk = ss_wk & ",sum(G0C413) as tb1_G0C413"
        ss_wk = ss_wk & ",sum(G0C414) as tb1_G0C414"
        ss_wk = ss_wk & ",sum(G0C415) as tb1_G0C415"
        ss_wk = ss_wk & ",sum(G0C416) as tb1_G0C416"
        ss_wk = ss_wk & ",sum(G0C417) as tb1_G0C417"
        ss_wk = ss_wk & ",sum(G0C418) as tb1_G0C418"
        ss_wk = ss_wk & ",sum(G0C419) as tb1_G0C419"
        ss_wk = ss_wk & ",sum(G0C462) as tb1_G0C462"
        ss_wk = ss_wk & ",sum(G0C463) as tb1_G0C463"
        ss_wk = ss_wk & ",sum(G0C464) as tb1_G0C464"
        ss_wk = ss_wk & ",sum(G0C465) as tb1_G0C465"
        ss_wk = ss_wk & ",sum(G0C466) as tb1_G0C466"
        ss_wk = ss_wk & ",sum(G0C467) as tb1_G0C467"
        ss_wk = ss_wk & ",sum(G0C468) as tb1_G0C468"
        ss_wk = ss_wk & ",sum(G0C469) as tb1_G0C469"
        ss_wk = ss_wk & ",sum(G0C470) as tb1_G0C470"
        ss_wk = ss_wk & ",sum(G0C471) as tb1_G0C471"
        ss_wk = ss_wk & ",sum(G0C472) as tb1_G0C472"
        ss_wk = ss_wk & ",sum(G0C473) as tb1_G0C473"
        ss_wk = ss_wk & ",sum(G0C474) as tb1_G0C474"
        ss_wk = ss_wk & ",sum(G0C475) as tb1_G0C475"
        ss_wk = ss_wk & ",sum(G0C476) as tb1_G0C476"
        ss_wk = ss_wk & ",sum(G0C477) as tb1_G0C477"
        ss_wk = ss_wk & ",sum(G0C478) as tb1_G0C478"
        ss_wk = ss_wk & ",sum(G0C479) as tb1_G0C479"
        ss_wk = ss_wk & ",sum(G0C480) as tb1_G0C480"
        ss_wk = ss_wk & ",sum(G0C481) as tb1_G0C481"
        ss_wk = ss_wk & ",sum(G0C482) as tb1_G0C482"
        ss_wk = ss_wk & ",sum(G0C483) as tb1_G0C483"
        ss_wk = ss_wk & ",sum(G0C484) as tb1_G0C484"
        ss_wk = ss_wk & ",sum(G0C485) as tb1_G0C485"
        ss_wk = ss_wk & ",sum(G0C587) as tb1_G0C587"
        ss_wk = ss_wk & ",sum(G0C588) as tb1_G0C588"
        ss_wk = ss_wk & ",sum(G0C589) as tb1_G0C589"
        ss_wk = ss_wk & ",sum(G0C590) as tb1_G0C590"
        ss_wk = ss_wk & ",sum(G0C591) as tb1_G0C591"
        ss_wk = ss_wk & ",sum(G0C592) as tb1_G0C592"

        ' ss_wk2 begins with a space and holds the WHERE, GROUP BY and semicolon, so plain
        ' concatenation completes the statement.
        ss_wk = ss_wk & " from GETUC03 as tb1"
        ss_wk = ss_wk & ss_wk2

        Try
            ' The transaction starts only after all Data_Insert calls have been issued, so the
            ' rollback in the Catch block covers only the select and the updates.
            Call db.BeginTransaction()
            ' The -1 is passed through to db.ExecuteSql2 as given, and the same value is used for
            ' each update below.
            dr = db.ExecuteSql2(ss_wk, -1)
            ' With no matching rows nothing is updated, but the empty transaction is still
            ' committed and the method returns True.
            If dr.HasRows Then
                Do While dr.Read()
                    ' ss_wk2 is reused here for the update's WHERE clause; the select text has
                    ' already been built, so overwriting it does not affect the reader.
                    ss_wk2 = " where nendo = '" & Replace(dr("nendo").ToString, "'", "''") & "'" & " and tuki =  " & "'" & Replace(dr("tuki").ToString, "'", "''") & "'"
                    ' The target row is keyed by hcd = gikbn1, so the grouped totals land on the
                    ' row for the gikbn1 code itself. If no such row exists for that nendo, tuki
                    ' and tcd, the UPDATE matches nothing and no error is raised.
                    ss_wk2 = ss_wk2 & " and tcd = " & dr("tcd") & " and hcd = " & gikbn1.ToString

                    ' Every G0C column is overwritten with the fresh total rather than added to,
                    ' so running the method again on unchanged data writes the same values.
                    ss_upd = "update GETUC03 set "
                    ss_upd = ss_upd & " G0C240 = " & dr("tb1_G0C240")
                    ss_upd = ss_upd & ",G0C241 = " & dr("tb1_G0C241")
                    ss_upd = ss_upd & ",G0C242 = " & dr("tb1_G0C242")
                    ss_upd = ss_upd & ",G0C243 = " & dr("tb1_G0C243")
                    ss_upd = ss_upd & ",G0C244 = " & dr("tb1_G0C244")
                    ss_upd = ss_upd & ",G0C245 = " & dr("tb1_G0C245")
                    ss_upd = ss_upd & ",G0C246 = " & dr("tb1_G0C246")
                    ss_upd = ss_upd & ",G0C247 = " & dr("tb1_G0C247")
                    ss_upd = ss_upd & ",G0C248 = " & dr("tb1_G0C248")
                    ss_upd = ss_upd & ",G0C249 = " & dr("tb1_G0C249")
                    ss_upd = ss_upd & ",G0C250 = " & dr("tb1_G0C250")
                    ss_upd = ss_upd & ",G0C251 = " & dr("tb1_G0C251")
                    ss_upd = ss_upd & ",G0C252 = " & dr("tb1_G0C252")
                    ss_upd = ss_upd & ",G0C253 = " & dr("tb1_G0C253")
                    ss_upd = ss_upd & ",G0C254 = " & dr("tb1_G0C254")
                    ss_upd = ss_upd & ",G0C255 = " & dr("tb1_G0C255")
                    ss_upd = ss_upd & ",G0C256 = " & dr("tb1_G0C256")
                    ss_upd = ss_upd & ",G0C257 = " & dr("tb1_G0C257")
                    ss_upd = ss_upd & ",G0C258 = " & dr("tb1_G0C258")
                    ss_upd = ss_upd & ",G0C259 = " & dr("tb1_G0C259")
                    ss_upd = ss_upd & ",G0C260 = " & dr("tb1_G0C260")
                    ss_upd = ss_upd & ",G0C261 = " & dr("tb1_G0C261")
                    ss_upd = ss_upd & ",G0C262 = " & dr("tb1_G0C262")
                    ss_upd = ss_upd & ",G0C263 = " & dr("tb1_G0C263")
                    ss_upd = ss_upd & ",G0C264 = " & dr("tb1_G0C264")
                    ss_upd = ss_upd & ",G0C265 = " & dr("tb1_G0C265")
                    ss_upd = ss_upd & ",G0C266 = " & dr("tb1_G0C266")
                    ss_upd = ss_upd & ",G0C267 = " & dr("tb1_G0C267")
                    ss_upd = ss_upd & ",G0C268 = " & dr("tb1_G0C268")
                    ss_upd = ss_upd & ",G0C269 = " & dr("tb1_G0C269")
                    ss_upd = ss_upd & ",G0C270 = " & dr("tb1_G0C270")
                    ss_upd = ss_upd & ",G0C271 = " & dr("tb1_G0C271")
                    ss_upd = ss_upd & ",G0C272 = " & dr("tb1_G0C272")
                    ss_upd = ss_upd & ",G0C273 = " & dr("tb1_G0C273")
                    ss_upd = ss_upd & ",G0C274 = " & dr("tb1_G0C274")
                    ss_upd = ss_upd & ",G0C275 = " & dr("tb1_G0C275")
                    ss_upd = ss_upd & ",G0C276 = " & dr("tb1_G0C276")
                    ss_upd = ss_upd & ",G0C277 = " & dr("tb1_G0C277")
                    ss_upd = ss_upd & ",G0C278 = " & dr("tb1_G0C278")
                    ss_upd = ss_upd & ",G0C279 = " & dr("tb1_G0C279")
                    ss_upd = ss_upd & ",G0C280 = " & dr("tb1_G0C280")
                    ss_upd = ss_upd & ",G0C281 = " & dr("tb1_G0C281")
                    ss_upd = ss_upd & ",G0C282 = " & dr("tb1_G0C282")
                    ss_upd = ss_upd & ",G0C283 = " & dr("tb1_G0C283")
                    ss_upd = ss_upd & ",G0C284 = " & dr("tb1_G0C284")
                    ss_upd = ss_upd & ",G0C285 = " & dr("tb1_G0C285")
                    ss_upd = ss_upd & ",G0C286 = " & dr("tb1_G0C286")
                    ss_upd = ss_upd & ",G0C287 = " & dr("tb1_G0C287")
                    ss_upd = ss_upd & ",G0C288 = " & dr("tb1_G0C288")
                    ss_upd = ss_upd & ",G0C289 = " & dr("tb1_G0C289")
                    ss_upd = ss_upd & ",G0C290 = " & dr("tb1_G0C290")
                    ss_upd = ss_upd & ",G0C291 = " & dr("tb1_G0C291")
                    ss_upd = ss_upd & ",G0C292 = " & dr("tb1_G0C292")
                    ss_upd = ss_upd & ",G0C293 = " & dr("tb1_G0C293")
                    ss_upd = ss_upd & ",G0C396 = " & dr("tb1_G0C396")
                    ss_upd = ss_upd & ",G0C397 = " & dr("tb1_G0C397")
                    ss_upd = ss_upd & ",G0C398 = " & dr("tb1_G0C398")
                    ss_upd = ss_upd & ",G0C399 = " & dr("tb1_G0C399")
                    ss_upd = ss_upd & ",G0C400 = " & dr("tb1_G0C400")
                    ss_upd = ss_upd & ",G0C401 = " & dr("tb1_G0C401")
                    ss_upd = ss_upd & ",G0C402 = " & dr("tb1_G0C402")
                    ss_upd = ss_upd & ",G0C403 = " & dr("tb1_G0C403")
                    ss_upd = ss_upd & ",G0C404 = " & dr("tb1_G0C404")
                    ss_upd = ss_upd & ",G0C405 = " & dr("tb1_G0C405")
                    ss_upd = ss_upd & ",G0C406 = " & dr("tb1_G0C406")
                    ss_upd = ss_upd & ",G0C407 = " & dr("tb1_G0C407")
                    ss_upd = ss_upd & ",G0C408 = " & dr("tb1_G0C408")
                    ss_upd = ss_upd & ",G0C409 = " & dr("tb1_G0C409")
                    ss_upd = ss_upd & ",G0C410 = " & dr("tb1_G0C410")
                    ss_upd = ss_upd & ",G0C411 = " & dr("tb1_G0C411")
                    ss_upd = ss_upd & ",G0C412 = " & dr("tb1_G0C412")
                    ss_upd = ss_upd & ",G0C413 = " & dr("tb1_G0C413")
                    ss_upd = ss_upd & ",G0C414 = " & dr("tb1_G0C414")
                    ss_upd = ss_upd & ",G0C415 = " & dr("tb1_G0C415")
                    ss_upd = ss_upd & ",G0C416 = " & dr("tb1_G0C416")
                    ss_upd = ss_upd & ",G0C417 = " & dr("tb1_G0C417")
                    ss_upd = ss_upd & ",G0C418 = " & dr("tb1_G0C418")
                    ss_upd = ss_upd & ",G0C419 = " & dr("tb1_G0C419")
                    ss_upd = ss_upd & ",G0C462 = " & dr("tb1_G0C462")
                    ss_upd = ss_upd & ",G0C463 = " & dr("tb1_G0C463")
                    ss_upd = ss_upd & ",G0C464 = " & dr("tb1_G0C464")
                    ss_upd = ss_upd & ",G0C465 = " & dr("tb1_G0C465")
                    ss_upd = ss_upd & ",G0C466 = " & dr("tb1_G0C466")
                    ss_upd = ss_upd & ",G0C467 = " & dr("tb1_G0C467")
                    ss_upd = ss_upd & ",G0C468 = " & dr("tb1_G0C468")
                    ss_upd = ss_upd & ",G0C469 = " & dr("tb1_G0C469")
                    ss_upd = ss_upd & ",G0C470 = " & dr("tb1_G0C470")
                    ss_upd = ss_upd & ",G0C471 = " & dr("tb1_G0C471")
                    ss_upd = ss_upd & ",G0C472 = " & dr("tb1_G0C472")
                    ss_upd = ss_upd & ",G0C473 = " & dr("tb1_G0C473")
                    ss_upd = ss_upd & ",G0C474 = " & dr("tb1_G0C474")
                    ss_upd = ss_upd & ",G0C475 = " & dr("tb1_G0C475")
                    ss_upd = ss_upd & ",G0C476 = " & dr("tb1_G0C476")
                    ss_upd = ss_upd & ",G0C477 = " & dr("tb1_G0C477")
                    ss_upd = ss_upd & ",G0C478 = " & dr("tb1_G0C478")
                    ss_upd = ss_upd & ",G0C479 = " & dr("tb1_G0C479")
                    ss_upd = ss_upd & ",G0C480 = " & dr("tb1_G0C480")
                    ss_upd = ss_upd & ",G0C481 = " & dr("tb1_G0C481")
                    ss_upd = ss_upd & ",G0C482 = " & dr("tb1_G0C482")
                    ss_upd = ss_upd & ",G0C483 = " & dr("tb1_G0C483")
                    ss_upd = ss_upd & ",G0C484 = " & dr("tb1_G0C484")
                    ss_upd = ss_upd & ",G0C485 = " & dr("tb1_G0C485")
                    ss_upd = ss_upd & ",G0C587 = " & dr("tb1_G0C587")
                    ss_upd = ss_upd & ",G0C588 = " & dr("tb1_G0C588")
                    ss_upd = ss_upd & ",G0C589 = " & dr("tb1_G0C589")
                    ss_upd = ss_upd & ",G0C590 = " & dr("tb1_G0C590")
                    ss_upd = ss_upd & ",G0C591 = " & dr("tb1_G0C591")
                    ss_upd = ss_upd & ",G0C592 = " & dr("tb1_G0C592")

                    ' The per-row WHERE clause is appended last; without it the UPDATE would
                    ' overwrite every row of GETUC03.
                    ss_upd = ss_upd & ss_wk2

                    ' One UPDATE runs per grouped row while the reader is still being read, all
                    ' inside the transaction opened above.
                    Call db.ExecuteSql(ss_upd, -1)
                Loop
            End If
            ' The commit comes after the last update, so the updates from all grouped rows are
            ' committed together.
            Call db.CommitTransaction()
            sts = True
        Catch ex As Exception
            ' Rollback is attempted only when ConFlg is True; otherwise the exception is rethrown
            ' without any rollback call.
            If ConFlg = True Then
                Call db.RollbackTransaction()
            End If
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name so callers can tell which rollup failed.
            Throw New Exception("合_GC合03 " & ex.Message, ex)
        Finally
            ' dr stays Nothing if the failure happened before or inside ExecuteSql2, so the check
            ' keeps the Finally block from throwing over the original exception.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only on the success path, so the value is True; every failure leaves the method
        ' through the Throw above.
        Return sts
    End Function
End Class
