' Rolls up monthly G0B figures held in GETUB02 into one total row for a year, month, prefecture
' code and insurer code taken from shared variables. It first makes sure the target row exists,
' inserting a zero-filled one if needed. It then sums the G0B columns over the member rows picked
' by an insurer-code range and the g_add flag in 報告マスタ, and writes those sums onto the target row.
' Every statement is built by string concatenation and run through the shared db object, so gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv must be set before the call.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsSumm

#Region "戻り変数の定義(呼出以外)"

    '追加分2013.3.7
    '事業所コード
    '年月
    '年度

#End Region

#Region "一括集計02"

    ''' <summary>
    ''' Returns True once the insert check and the update (if any) have run. Any database error is
    ''' rethrown wrapped, never returned as False.
    ''' </summary>
    Function GB0集02() As Boolean
        ' One reader variable serves both queries in turn, so the Finally block only sees
        ' whichever reader was assigned last.
        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim bl As Boolean = False

        ' Joins fixed-width parts so each key has the same layout: for example prefecture 5 gives
        ' "05", insurer 888 gives "888" and div 2 gives "02", following the year and year-month
        ' text.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim sql_where As String

        ' Identifies the single target row by year, month, prefecture and insurer; div is not part
        ' of this match. It is reused for both the existence check and the update.
        sql_where = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sql_where &= " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString


        Dim sql_sel As String
        Dim sql_ins As String
        Dim sql_upd As String
        Dim sql_sum As String
        Dim sql_sumwhere As String

        ' Used only to test whether the target row is already there.
        sql_sel = "select tcd from GETUB02 as tb1"
        sql_sel &= sql_where

        ' Column order here must match the VALUES list below one for one; adding a G0B column
        ' means adding it to this list, the zero list, the sum query and the update.
        sql_ins = "insert into GETUB02 ("
        sql_ins &= " nendo"
        sql_ins &= ",tuki"
        sql_ins &= ",tcd"
        sql_ins &= ",hcd"
        sql_ins &= ",div"
        sql_ins &= ",chkkey"
        sql_ins &= ",g0b220"
        sql_ins &= ",g0b221"
        sql_ins &= ",g0b222"
        sql_ins &= ",g0b223"
        sql_ins &= ",g0b224"
        sql_ins &= ",g0b225"
        sql_ins &= ",g0b226"
        sql_ins &= ",g0b228"
        sql_ins &= ",g0b229"
        sql_ins &= ",g0b231"
        sql_ins &= ",g0b232"
        sql_ins &= ",g0b233"
        sql_ins &= ",g0b234"
        sql_ins &= ",g0b235"
        sql_ins &= ",g0b236"
        sql_ins &= ",g0b237"
        sql_ins &= ",g0b238"
        sql_ins &= ",g0b239"
        sql_ins &= ",g0b240"
        sql_ins &= ",g0b241"
        sql_ins &= ",g0b242"
        sql_ins &= ",g0b243"
        sql_ins &= ",g0b244"
        sql_ins &= ",g0b246"
        sql_ins &= ",g0b247"
        sql_ins &= ",g0b248"
        sql_ins &= ",g0b249"
        sql_ins &= ",g0b250"
        sql_ins &= ",g0b251"
        sql_ins &= ",g0b252"
        sql_ins &= ",g0b253"
        sql_ins &= ",g0b254"
        sql_ins &= ",g0b255"
        sql_ins &= ",g0b256"
        sql_ins &= ",g0b257"
        sql_ins &= ",g0b258"
        sql_ins &= ",g0b259"
        sql_ins &= ",g0b260"
        sql_ins &= ",g0b278"
        sql_ins &= ",g0b279"
        sql_ins &= ",g0b280"
        sql_ins &= ",g0b281"
        sql_ins &= ",g0b282"
        sql_ins &= ",g0b283"
        sql_ins &= ",g0b284"
        sql_ins &= ",g0b285"
        sql_ins &= ",g0b286"
        sql_ins &= ",g0b287"
        sql_ins &= ",g0b288"
        sql_ins &= ",sel"
        sql_ins &= ",cdate"
        sql_ins &= ",fdate"
        sql_ins &= ")"
        sql_ins &= " VALUES("
        sql_ins &= " '" & gﾈﾝﾄﾞ & "'"
        sql_ins &= ",'" & gﾈﾝｹﾞﾂ & "'"
        sql_ins &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sql_ins &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sql_ins &= "," & gdiv.ToString
        sql_ins &= ",'" & gchkkey & "'"
        ' There are 50 zeros for 49 G0B columns plus sel, so sel also starts at 0; a missing or
        ' extra zero shifts every later value.
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        sql_ins &= ",0"
        ' cdate and fdate are set only when the row is first created; the update below does not
        ' touch them.
        sql_ins &= ", now()"
        sql_ins &= ", now()"
        sql_ins &= ");"


        'B-2
        sql_sumwhere = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' The insurer code picks which member rows are summed: 0 takes 1 to 887, 888 takes 300 to
        ' 887, and 999 takes 1 to 299. The target row's own code (0, 888 or 999) falls outside its
        ' range, so it is never added to itself. Any other code adds no insurer filter at all.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            Case 0
                sql_sumwhere &= " and tb1.hcd between 1   and 887 "
            Case 888
                sql_sumwhere &= " and tb1.hcd between 300 and 887 "
            Case 999
                sql_sumwhere &= " and tb1.hcd between 1   and 299 "
        End Select
        ' Only insurers whose 報告マスタ row has g_add = 1 count toward the total.
        sql_sumwhere &= " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"
        ' Grouping by year, month and prefecture yields at most one row. If no member rows match,
        ' it yields none, and the target row keeps its zeros or its earlier totals.
        sql_sumwhere &= " group by nendo, tuki, tcd;"

        ' Aliases with the tb1_ prefix let the update read each sum back by name.
        sql_sum = "select "

        sql_sum &= " sum(G0B220) as tb1_G0B220"
        sql_sum &= ",sum(G0B221) as tb1_G0B221"
        sql_sum &= ",sum(G0B222) as tb1_G0B222"
        sql_sum &= ",sum(G0B223) as tb1_G0B223"
        sql_sum &= ",sum(G0B224) as tb1_G0B224"
        sql_sum &= ",sum(G0B225) as tb1_G0B225"
        sql_sum &= ",sum(G0B226) as tb1_G0B226"
        sql_sum &= ",sum(G0B228) as tb1_G0B228"
        sql_sum &= ",sum(G0B229) as tb1_G0B229"
        sql_sum &= ",sum(G0B231) as tb1_G0B231"
        sql_sum &= ",sum(G0B232) as tb1_G0B232"
        sql_sum &= ",sum(G0B233) as tb1_G0B233"
        sql_sum &= ",sum(G0B234) as tb1_G0B234"
        sql_sum &= ",sum(G0B235) as tb1_G0B235"
        sql_sum &= ",sum(G0B236) as tb1_G0B236"
        sql_sum &= ",sum(G0B237) as tb1_G0B237"
        sql_sum &= ",sum(G0B238) as tb1_G0B238"
        sql_sum &= ",sum(G0B239) as tb1_G0B239"
        sql_sum &= ",sum(G0B240) as tb1_G0B240"
        sql_sum &= ",sum(G0B241) as tb1_G0B241"
        sql_sum &= ",sum(G0B242) as tb1_G0B242"
        sql_sum &= ",sum(G0B243) as tb1_G0B243"
        sql_sum &= ",sum(G0B244) as tb1_G0B244"
        sql_sum &= ",sum(G0B246) as tb1_G0B246"
        sql_sum &= ",sum(G0B247) as tb1_G0B247"
        sql_sum &= ",sum(G0B248) as tb1_G0B248"
        sql_sum &= ",sum(G0B249) as tb1_G0B249"
        sql_sum &= ",sum(G0B250) as tb1_G0B250"
        sql_sum &= ",sum(G0B251) as tb1_G0B251"
        sql_sum &= ",sum(G0B252) as tb1_G0B252"
        sql_sum &= ",sum(G0B253) as tb1_G0B253"
        sql_sum &= ",sum(G0B254) as tb1_G0B254"
        sql_sum &= ",sum(G0B255) as tb1_G0B255"
        sql_sum &= ",sum(G0B256) as tb1_G0B256"
        sql_sum &= ",sum(G0B257) as tb1_G0B257"
        sql_sum &= ",sum(G0B258) as tb1_G0B258"
        sql_sum &= ",sum(G0B259) as tb1_G0B259"
        sql_sum &= ",sum(G0B260) as tb1_G0B260"
        sql_sum &= ",sum(G0B278) as tb1_G0B278"
        sql_sum &= ",sum(G0B279) as tb1_G0B279"
        sql_sum &= ",sum(G0B280) as tb1_G0B280"
        sql_sum &= ",sum(G0B281) as tb1_G0B281"
        sql_sum &= ",sum(G0B282) as tb1_G0B282"
        sql_sum &= ",sum(G0B283) as tb1_G0B283"
        sql_sum &= ",sum(G0B284) as tb1_G0B284"
        sql_sum &= ",sum(G0B285) as tb1_G0B285"
        sql_sum &= ",sum(G0B286) as tb1_G0B286"
        sql_sum &= ",sum(G0B287) as tb1_G0B287"
        sql_sum &= ",sum(G0B288) as tb1_G0B288"
        sql_sum &= " from GETUB02 as tb1"

        sql_sum &= sql_sumwhere


        Try
            ' The existence check must come before the update, because the update only changes a
            ' row that is already present.
            dr = db.ExecuteSql2(sql_sel, -1)
            If dr.HasRows = False Then
                db.ExecuteSql(sql_ins, -1)
            End If
            ' Releases the first reader before the variable is reused; otherwise only the second
            ' reader would be disposed in Finally.
            dr.Dispose()

            dr = db.ExecuteSql2(sql_sum, -1)

            ' Only the first row is read, which is enough because the grouping above returns at
            ' most one.
            If dr.HasRows Then
                dr.Read()
                sql_upd = "update GETUB02 set "
                sql_upd &= " G0B220 = " & dr("tb1_G0B220")
                sql_upd &= ",G0B221 = " & dr("tb1_G0B221")
                sql_upd &= ",G0B222 = " & dr("tb1_G0B222")
                sql_upd &= ",G0B223 = " & dr("tb1_G0B223")
                sql_upd &= ",G0B224 = " & dr("tb1_G0B224")
                sql_upd &= ",G0B225 = " & dr("tb1_G0B225")
                sql_upd &= ",G0B226 = " & dr("tb1_G0B226")
                sql_upd &= ",G0B228 = " & dr("tb1_G0B228")
                sql_upd &= ",G0B229 = " & dr("tb1_G0B229")
                sql_upd &= ",G0B231 = " & dr("tb1_G0B231")
                sql_upd &= ",G0B232 = " & dr("tb1_G0B232")
                sql_upd &= ",G0B233 = " & dr("tb1_G0B233")
                sql_upd &= ",G0B234 = " & dr("tb1_G0B234")
                sql_upd &= ",G0B235 = " & dr("tb1_G0B235")
                sql_upd &= ",G0B236 = " & dr("tb1_G0B236")
                sql_upd &= ",G0B237 = " & dr("tb1_G0B237")
                sql_upd &= ",G0B238 = " & dr("tb1_G0B238")
                sql_upd &= ",G0B239 = " & dr("tb1_G0B239")
                sql_upd &= ",G0B240 = " & dr("tb1_G0B240")
                sql_upd &= ",G0B241 = " & dr("tb1_G0B241")
                sql_upd &= ",G0B242 = " & dr("tb1_G0B242")
                sql_upd &= ",G0B243 = " & dr("tb1_G0B243")
                sql_upd &= ",G0B244 = " & dr("tb1_G0B244")
                sql_upd &= ",G0B246 = " & dr("tb1_G0B246")
                sql_upd &= ",G0B247 = " & dr("tb1_G0B247")
                sql_upd &= ",G0B248 = " & dr("tb1_G0B248")
                sql_upd &= ",G0B249 = " & dr("tb1_G0B249")
                sql_upd &= ",G0B250 = " & dr("tb1_G0B250")
                sql_upd &= ",G0B251 = " & dr("tb1_G0B251")
                sql_upd &= ",G0B252 = " & dr("tb1_G0B252")
                sql_upd &= ",G0B253 = " & dr("tb1_G0B253")
                sql_upd &= ",G0B254 = " & dr("tb1_G0B254")
                sql_upd &= ",G0B255 = " & dr("tb1_G0B255")
                sql_upd &= ",G0B256 = " & dr("tb1_G0B256")
                sql_upd &= ",G0B257 = " & dr("tb1_G0B257")
                sql_upd &= ",G0B258 = " & dr("tb1_G0B258")
                sql_upd &= ",G0B259 = " & dr("tb1_G0B259")
                sql_upd &= ",G0B260 = " & dr("tb1_G0B260")
                sql_upd &= ",G0B278 = " & dr("tb1_G0B278")
                sql_upd &= ",G0B279 = " & dr("tb1_G0B279")
                sql_upd &= ",G0B280 = " & dr("tb1_G0B280")
                sql_upd &= ",G0B281 = " & dr("tb1_G0B281")
                sql_upd &= ",G0B282 = " & dr("tb1_G0B282")
                sql_upd &= ",G0B283 = " & dr("tb1_G0B283")
                sql_upd &= ",G0B284 = " & dr("tb1_G0B284")
                sql_upd &= ",G0B285 = " & dr("tb1_G0B285")
                sql_upd &= ",G0B286 = " & dr("tb1_G0B286")
                sql_upd &= ",G0B287 = " & dr("tb1_G0B287")
                sql_upd &= ",G0B288 = " & dr("tb1_G0B288")

                ' The update statement has no tb1 alias, so the prefix is stripped to turn the
                ' shared filter into plain column names.
                sql_upd &= sql_where.Replace("tb1.", "")

                db.ExecuteSql(sql_upd, -1)
            End If

            bl = True
        Catch ex As Exception
            ' Wraps the error with the function's name so the caller can tell which rollup step
            ' failed.
            Throw New Exception("GB0集02", ex)
        Finally
            ' Disposes the sum reader on success or failure; the check reader was already disposed
            ' earlier.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' The result is False only if this line is reached without the Try block finishing, which
        ' cannot happen because the Catch always rethrows.
        GB0集02 = bl

    End Function

#End Region


#Region "変数の定義(呼出)"

#End Region

End Class
