' Sums the monthly figures of GETUF02 and writes the totals onto one target row per month. The
' rows summed have year gﾈﾝﾄﾞ, code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and a month from gskbn1 to gskbn2, and their
' 保険者マスタ entry maps them to gikbn1. The target row is the one whose hcd is gikbn1. The shared
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gskbn1, gskbn2, gikbn1 and gdiv, and the helpers cm and db, must
' be ready before 合_GF合02 is called. The method first calls cm.Data_Insert once per month. Then it
' reads grouped sums through db and sends one UPDATE per group, with the read and all updates
' inside a single db transaction.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO.Compression
Imports System.Web
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing.Color
Imports System.Web.UI.HtmlControls
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsSummGpig


    ''' <summary>
    ''' 集約Ｆ_合計
    ''' </summary>
    ''' <returns></returns>
    Public Function 合_GF合02() As Boolean
        ' Reader for the grouped SELECT. It starts as Nothing so the Finally block can tell
        ' whether the query ever returned a reader before disposing it.
        Dim cmd As System.Data.Odbc.OdbcDataReader = Nothing
        ' Stays False unless the commit succeeds. The Catch block always rethrows, so a normal
        ' return from this function always yields True.
        Dim ret As Boolean = False
        Dim sql$ = ""
        Dim getSQL_Where As String
        Dim getSQL As String
        Dim upSQL As String
        '共通部
        '初期化
        '初期化Ver2
        Dim skbn1 = gskbn1
        ' skbn1 is a working copy that the month loop advances. gskbn1 and gskbn2 keep their
        ' original values for the BETWEEN filter built later.
        Dim skbn2 = gskbn2
        ' Do ... Loop While tests at the end, so Data_Insert runs at least once even when skbn1 is
        ' already past skbn2. For example, a range from April 1 to June 1 gives three calls:
        ' April, May and June.
        Do
            ' Runs once per month before BeginTransaction is called below. Each call passes the
            ' same year, code, gikbn1 and gdiv, and only the month changes.
            cm.Data_Insert("GETUF02", gﾈﾝﾄﾞ, skbn1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString, gikbn1.ToString, gdiv.ToString)
            ' Moves the month forward by one calendar month. The loop stops as soon as the new
            ' value is later than skbn2.
            skbn1 = DateAdd("m", 1, skbn1)
        Loop While skbn1 <= skbn2
        'getSQL_Where
        getSQL_Where = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' tuki is compared as a quoted string range, so gskbn1 and gskbn2 must render in the same
        ' text form as the stored tuki values for BETWEEN to pick the intended months.
        getSQL_Where = getSQL_Where & " and tb1.tuki between '" & gskbn1 & "' and '" & gskbn2 & "' and "
        ' The correlated subquery looks up each row's TCD/HCD pair in 保険者マスタ. A row is kept only
        ' when that pair's NEWHCD equals gikbn1, and this is what decides which rows feed the
        ' totals.
        getSQL_Where = getSQL_Where & " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString
        ' The GROUP BY and the closing semicolon live inside this where-string. For that reason
        ' getSQL_Where must be the last piece appended to getSQL.
        getSQL_Where = getSQL_Where & " group by nendo, tuki, tcd;"

        'getSQL
        getSQL = "select "
        ' NENDO, TUKI and TCD are the grouping keys. The update loop reads them back as nendo,
        ' tuki and tcd to address the target row.
        getSQL += " NENDO"
        getSQL += ",TUKI"
        getSQL += ",TCD"
        ' Every summed column gets a tb1_ alias. The update loop reads values by exactly these
        ' aliases, so adding or removing a column here needs the matching line added or removed
        ' there.
        getSQL += ",sum(G0F210) as tb1_G0F210"
        getSQL += ",sum(G0F217) as tb1_G0F217"
        getSQL += ",sum(G0F218) as tb1_G0F218"
        getSQL += ",sum(G0F219) as tb1_G0F219"
        getSQL += ",sum(G0F220) as tb1_G0F220"
        getSQL += ",sum(G0F221) as tb1_G0F221"
        getSQL += ",sum(G0F222) as tb1_G0F222"
        getSQL += ",sum(G0F223) as tb1_G0F223"
        getSQL += ",sum(G0F224) as tb1_G0F224"
        getSQL += ",sum(G0F225) as tb1_G0F225"
        getSQL += ",sum(G0F226) as tb1_G0F226"
        getSQL += ",sum(G0F227) as tb1_G0F227"
        getSQL += ",sum(G0F228) as tb1_G0F228"
        getSQL += ",sum(G0F229) as tb1_G0F229"
        getSQL += ",sum(G0F230) as tb1_G0F230"
        getSQL += ",sum(G0F231) as tb1_G0F231"
        getSQL += ",sum(G0F232) as tb1_G0F232"
        getSQL += ",sum(G0F233) as tb1_G0F233"
        getSQL += ",sum(G0F234) as tb1_G0F234"
        getSQL += ",sum(G0F235) as tb1_G0F235"
        getSQL += ",sum(G0F236) as tb1_G0F236"
        getSQL += ",sum(G0F237) as tb1_G0F237"
        getSQL += ",sum(G0F238) as tb1_G0F238"
        getSQL += ",sum(G0F239) as tb1_G0F239"
        getSQL += ",sum(G0F240) as tb1_G0F240"
        getSQL += ",sum(G0F241) as tb1_G0F241"
        getSQL += ",sum(G0F242) as tb1_G0F242"
        getSQL += ",sum(G0F243) as tb1_G0F243"
        getSQL += ",sum(G0F244) as tb1_G0F244"
        getSQL += ",sum(G0F245) as tb1_G0F245"
        getSQL += ",sum(G0F246) as tb1_G0F246"
        getSQL += ",sum(G0F247) as tb1_G0F247"
        getSQL += ",sum(G0F248) as tb1_G0F248"
        getSQL += ",sum(G0F249) as tb1_G0F249"
        getSQL += ",sum(G0F250) as tb1_G0F250"
        getSQL += ",sum(G0F251) as tb1_G0F251"
        getSQL += ",sum(G0F252) as tb1_G0F252"
        getSQL += ",sum(G0F253) as tb1_G0F253"
        getSQL += ",sum(G0F254) as tb1_G0F254"
        getSQL += ",sum(G0F255) as tb1_G0F255"
        getSQL += ",sum(G0F256) as tb1_G0F256"
        getSQL += ",sum(G0F257) as tb1_G0F257"
        getSQL += ",sum(G0F258) as tb1_G0F258"
        getSQL += ",sum(G0F259) as tb1_G0F259"
        getSQL += ",sum(G0F260) as tb1_G0F260"
        getSQL += ",sum(G0F261) as tb1_G0F261"
        getSQL += ",sum(G0F262) as tb1_G0F262"
        getSQL += ",sum(G0F263) as tb1_G0F263"
        getSQL += ",sum(G0F264) as tb1_G0F264"
        getSQL += ",sum(G0F265) as tb1_G0F265"
        getSQL += ",sum(G0F266) as tb1_G0F266"
        getSQL += ",sum(G0F267) as tb1_G0F267"
        getSQL += ",sum(G0F268) as tb1_G0F268"
        getSQL += ",sum(G0F269) as tb1_G0F269"
        ' This second block of summed columns runs from G0F402 to G0F425. The first block covered
        ' G0F210 and then G0F217 to G0F269.
        getSQL += ",sum(G0F402) as tb1_G0F402"
        getSQL += ",sum(G0F403) as tb1_G0F403"
        getSQL += ",sum(G0F404) as tb1_G0F404"
        getSQL += ",sum(G0F405) as tb1_G0F405"
        getSQL += ",sum(G0F406) as tb1_G0F406"
        getSQL += ",sum(G0F407) as tb1_G0F407"
        getSQL += ",sum(G0F408) as tb1_G0F408"
        getSQL += ",sum(G0F409) as tb1_G0F409"
        getSQL += ",sum(G0F410) as tb1_G0F410"
        getSQL += ",sum(G0F411) as tb1_G0F411"
        getSQL += ",sum(G0F412) as tb1_G0F412"
        getSQL += ",sum(G0F413) as tb1_G0F413"
        getSQL += ",sum(G0F414) as tb1_G0F414"
        getSQL += ",sum(G0F415) as tb1_G0F415"
        getSQL += ",sum(G0F416) as tb1_G0F416"
        getSQL += ",sum(G0F417) as tb1_G0F417"
        getSQL += ",sum(G0F418) as tb1_G0F418"
        getSQL += ",sum(G0F419) as tb1_G0F419"
        getSQL += ",sum(G0F420) as tb1_G0F420"
        getSQL += ",sum(G0F421) as tb1_G0F421"
        getSQL += ",sum(G0F422) as tb1_G0F422"
        getSQL += ",sum(G0F423) as tb1_G0F423"
        getSQL += ",sum(G0F424) as tb1_G0F424"
        getSQL += ",sum(G0F425) as tb1_G0F425"
        ' The third block runs from G0F468 to G0F491, which brings the total to 102 summed
        ' columns.
        getSQL += ",sum(G0F468) as tb1_G0F468"
        getSQL += ",sum(G0F469) as tb1_G0F469"
        getSQL += ",sum(G0F470) as tb1_G0F470"
        getSQL += ",sum(G0F471) as tb1_G0F471"
        getSQL += ",sum(G0F472) as tb1_G0F472"
        getSQL += ",sum(G0F473) as tb1_G0F473"
        getSQL += ",sum(G0F474) as tb1_G0F474"
        getSQL += ",sum(G0F475) as tb1_G0F475"
        getSQL += ",sum(G0F476) as tb1_G0F476"
        getSQL += ",sum(G0F477) as tb1_G0F477"
        getSQL += ",sum(G0F478) as tb1_G0F478"
        getSQL += ",sum(G0F479) as tb1_G0F479"
        getSQL += ",sum(G0F480) as tb1_G0F480"
        getSQL += ",sum(G0F481) as tb1_G0F481"
        getSQL += ",sum(G0F482) as tb1_G0F482"
        getSQL += ",sum(G0F483) as tb1_G0F483"
        getSQL += ",sum(G0F484) as tb1_G0F484"
        getSQL += ",sum(G0F485) as tb1_G0F485"
        getSQL += ",sum(G0F486) as tb1_G0F486"
        getSQL += ",sum(G0F487) as tb1_G0F487"
        getSQL += ",sum(G0F488) as tb1_G0F488"
        getSQL += ",sum(G0F489) as tb1_G0F489"
        getSQL += ",sum(G0F490) as tb1_G0F490"
        getSQL += ",sum(G0F491) as tb1_G0F491"

        ' The FROM clause is joined between the column list and the where/group-by text. The alias
        ' tb1 must match the tb1. prefixes used in getSQL_Where.
        getSQL += " from GETUF02 as tb1"
        getSQL += getSQL_Where

        ' Everything from BeginTransaction to CommitTransaction sits in this Try. Any failure in
        ' the read or in any single UPDATE ends up in the Catch.
        Try
            db.BeginTransaction()
            '取得
            cmd = db.ExecuteSql2(getSQL)
            ' When no rows match, nothing is updated, but the empty transaction is still committed
            ' and the function returns True.
            If cmd.HasRows Then
                ' Each row read is one (nendo, tuki, tcd) group, which becomes one UPDATE. For
                ' example, if rows with hcd A and hcd B both map to gikbn1 for May, their columns
                ' are added together and written onto May's row whose hcd is gikbn1.
                While (cmd.Read)
                    ' Builds the UPDATE's key from the current group. nendo and tuki are quoted as
                    ' text, matching how the SELECT filters them.
                    upSQL = " where nendo = '" & cmd("nendo") & "'" &
                            " and tuki =  " & "'" & cmd("tuki") & "'"
                    ' tcd and hcd go in unquoted as numbers. hcd is fixed to gikbn1, which is what
                    ' makes the totals land on the single target row rather than on the rows they
                    ' came from.
                    upSQL &= " and tcd = " & cmd("tcd") &
                             " and hcd = " & gikbn1.ToString
                    'updateSQL作成
                    sql = "update GETUF02 set "
                    ' Each SET item takes the summed value of the same-named column, concatenated
                    ' as literal text into the statement.
                    sql &= " G0F210 = " & cmd("tb1_G0F210")
                    sql &= ",G0F217 = " & cmd("tb1_G0F217")
                    sql &= ",G0F218 = " & cmd("tb1_G0F218")
                    sql &= ",G0F219 = " & cmd("tb1_G0F219")
                    sql &= ",G0F220 = " & cmd("tb1_G0F220")
                    sql &= ",G0F221 = " & cmd("tb1_G0F221")
                    sql &= ",G0F222 = " & cmd("tb1_G0F222")
                    sql &= ",G0F223 = " & cmd("tb1_G0F223")
                    sql &= ",G0F224 = " & cmd("tb1_G0F224")
                    sql &= ",G0F225 = " & cmd("tb1_G0F225")
                    sql &= ",G0F226 = " & cmd("tb1_G0F226")
                    sql &= ",G0F227 = " & cmd("tb1_G0F227")
                    sql &= ",G0F228 = " & cmd("tb1_G0F228")
                    sql &= ",G0F229 = " & cmd("tb1_G0F229")
                    sql &= ",G0F230 = " & cmd("tb1_G0F230")
                    sql &= ",G0F231 = " & cmd("tb1_G0F231")
                    sql &= ",G0F232 = " & cmd("tb1_G0F232")
                    sql &= ",G0F233 = " & cmd("tb1_G0F233")
                    sql &= ",G0F234 = " & cmd("tb1_G0F234")
                    sql &= ",G0F235 = " & cmd("tb1_G0F235")
                    sql &= ",G0F236 = " & cmd("tb1_G0F236")
                    sql &= ",G0F237 = " & cmd("tb1_G0F237")
                    sql &= ",G0F238 = " & cmd("tb1_G0F238")
                    sql &= ",G0F239 = " & cmd("tb1_G0F239")
                    sql &= ",G0F240 = " & cmd("tb1_G0F240")
                    sql &= ",G0F241 = " & cmd("tb1_G0F241")
                    sql &= ",G0F242 = " & cmd("tb1_G0F242")
                    sql &= ",G0F243 = " & cmd("tb1_G0F243")
                    sql &= ",G0F244 = " & cmd("tb1_G0F244")
                    sql &= ",G0F245 = " & cmd("tb1_G0F245")
                    sql &= ",G0F246 = " & cmd("tb1_G0F246")
                    sql &= ",G0F247 = " & cmd("tb1_G0F247")
                    sql &= ",G0F248 = " & cmd("tb1_G0F248")
                    sql &= ",G0F249 = " & cmd("tb1_G0F249")
                    sql &= ",G0F250 = " & cmd("tb1_G0F250")
                    sql &= ",G0F251 = " & cmd("tb1_G0F251")
                    sql &= ",G0F252 = " & cmd("tb1_G0F252")
                    sql &= ",G0F253 = " & cmd("tb1_G0F253")
                    sql &= ",G0F254 = " & cmd("tb1_G0F254")
                    sql &= ",G0F255 = " & cmd("tb1_G0F255")
                    sql &= ",G0F256 = " & cmd("tb1_G0F256")
                    sql &= ",G0F257 = " & cmd("tb1_G0F257")
                    sql &= ",G0F258 = " & cmd("tb1_G0F258")
                    sql &= ",G0F259 = " & cmd("tb1_G0F259")
                    sql &= ",G0F260 = " & cmd("tb1_G0F260")
                    sql &= ",G0F261 = " & cmd("tb1_G0F261")
                    sql &= ",G0F262 = " & cmd("tb1_G0F262")
                    sql &= ",G0F263 = " & cmd("tb1_G0F263")
                    sql &= ",G0F264 = " & cmd("tb1_G0F264")
                    sql &= ",G0F265 = " & cmd("tb1_G0F265")
                    sql &= ",G0F266 = " & cmd("tb1_G0F266")
                    sql &= ",G0F267 = " & cmd("tb1_G0F267")
                    sql &= ",G0F268 = " & cmd("tb1_G0F268")
                    sql &= ",G0F269 = " & cmd("tb1_G0F269")
                    sql &= ",G0F402 = " & cmd("tb1_G0F402")
                    sql &= ",G0F403 = " & cmd("tb1_G0F403")
                    sql &= ",G0F404 = " & cmd("tb1_G0F404")
                    sql &= ",G0F405 = " & cmd("tb1_G0F405")
                    sql &= ",G0F406 = " & cmd("tb1_G0F406")
                    sql &= ",G0F407 = " & cmd("tb1_G0F407")
                    sql &= ",G0F408 = " & cmd("tb1_G0F408")
                    sql &= ",G0F409 = " & cmd("tb1_G0F409")
                    sql &= ",G0F410 = " & cmd("tb1_G0F410")
                    sql &= ",G0F411 = " & cmd("tb1_G0F411")
                    sql &= ",G0F412 = " & cmd("tb1_G0F412")
                    sql &= ",G0F413 = " & cmd("tb1_G0F413")
                    sql &= ",G0F414 = " & cmd("tb1_G0F414")
                    sql &= ",G0F415 = " & cmd("tb1_G0F415")
                    sql &= ",G0F416 = " & cmd("tb1_G0F416")
                    sql &= ",G0F417 = " & cmd("tb1_G0F417")
                    sql &= ",G0F418 = " & cmd("tb1_G0F418")
                    sql &= ",G0F419 = " & cmd("tb1_G0F419")
                    sql &= ",G0F420 = " & cmd("tb1_G0F420")
                    sql &= ",G0F421 = " & cmd("tb1_G0F421")
                    sql &= ",G0F422 = " & cmd("tb1_G0F422")
                    sql &= ",G0F423 = " & cmd("tb1_G0F423")
                    sql &= ",G0F424 = " & cmd("tb1_G0F424")
                    sql &= ",G0F425 = " & cmd("tb1_G0F425")
                    sql &= ",G0F468 = " & cmd("tb1_G0F468")
                    sql &= ",G0F469 = " & cmd("tb1_G0F469")
                    sql &= ",G0F470 = " & cmd("tb1_G0F470")
                    sql &= ",G0F471 = " & cmd("tb1_G0F471")
                    sql &= ",G0F472 = " & cmd("tb1_G0F472")
                    sql &= ",G0F473 = " & cmd("tb1_G0F473")
                    sql &= ",G0F474 = " & cmd("tb1_G0F474")
                    sql &= ",G0F475 = " & cmd("tb1_G0F475")
                    sql &= ",G0F476 = " & cmd("tb1_G0F476")
                    sql &= ",G0F477 = " & cmd("tb1_G0F477")
                    sql &= ",G0F478 = " & cmd("tb1_G0F478")
                    sql &= ",G0F479 = " & cmd("tb1_G0F479")
                    sql &= ",G0F480 = " & cmd("tb1_G0F480")
                    sql &= ",G0F481 = " & cmd("tb1_G0F481")
                    sql &= ",G0F482 = " & cmd("tb1_G0F482")
                    sql &= ",G0F483 = " & cmd("tb1_G0F483")
                    sql &= ",G0F484 = " & cmd("tb1_G0F484")
                    sql &= ",G0F485 = " & cmd("tb1_G0F485")
                    sql &= ",G0F486 = " & cmd("tb1_G0F486")
                    sql &= ",G0F487 = " & cmd("tb1_G0F487")
                    sql &= ",G0F488 = " & cmd("tb1_G0F488")
                    sql &= ",G0F489 = " & cmd("tb1_G0F489")
                    sql &= ",G0F490 = " & cmd("tb1_G0F490")
                    sql &= ",G0F491 = " & cmd("tb1_G0F491")

                    ' The key clause is appended only after the full SET list has been built,
                    ' giving "update ... set ... where ...".
                    sql += upSQL
                    ' The UPDATE runs while the reader is still being iterated, inside the same
                    ' transaction.
                    db.ExecuteSql(sql)
                End While
            End If
            ' Commits only after every group has been written, so either all of the updates in
            ' this call are kept or the Catch handles the whole batch.
            db.CommitTransaction()
            ret = True
        Catch ex As Exception
            ' The rollback is made only when ConFlg is set.
            If ConFlg Then db.RollbackTransaction()
            ' Rethrows with the method name prefixed to the message and keeps the original
            ' exception as InnerException, so callers can tell which aggregation step failed.
            Throw New Exception("合_GF合02 " & ex.Message, ex)
        Finally
            'デストラクタ
            If cmd IsNot Nothing Then cmd.Dispose()
        End Try
        ' ret can only be True here, because every failure path leaves the function through the
        ' Throw in the Catch.
        Return ret
    End Function

End Class
