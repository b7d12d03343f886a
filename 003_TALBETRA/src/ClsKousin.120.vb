' Clears the J item groups of selected JISY07002 rows and renumbers DIV in JISY07WK, both through
' the shared db object. J06003更CL2 selects rows of JISY07002 for the year and prefecture held in
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with DIV 2, HCD from 1 to 299 and an HCD choice set by gikbn1. It then
' runs one UPDATE per row, keyed on PKSEQ, that sets the J300xxx and J400xxx groups to empty
' strings or zeros. J06003更ST reads every JISY07WK row sorted by HCD and then J0041 descending,
' and writes each row's position within its HCD into DIV, keyed on CHKKEY. Both open a reader with
' ExecuteSql2, run updates with ExecuteSql while it is still open, dispose the reader in Finally,
' and either return True or throw.
Imports System.Data.Odbc

Partial Public Class ClsKousin

#Region "自己負担上限額管理票対象者リスト情報 Update文発行処理"
    ''' <summary>
    ''' 自己負担上限額管理票対象者リスト情報 Update文発行処理
    ''' </summary>
    ''' <param name="gikbn1">処理区分</param>
    ''' <returns></returns>
    Public Function J06003更CL2(gikbn1 As Integer) As Boolean
        '-----------------------------------------------------------------------
        '機能：自己負担上限額管理票対象者リスト情報 Update文発行処理
        '
        '引数：gikbn1      :処理区分 0:連合会 1:国保
        '
        '戻値：True:正常終了、False:エラー終了
        '
        '備考：
        '-----------------------------------------------------------------------
        Dim RtnSts As Boolean       'リターン値
        Dim ExeSql As String        'ExecuteSQL文("")

        Dim Sql As String           'SQL文
        ' Sql holds the select and is built once. SqlUpdate is rebuilt from scratch at the start
        ' of each loop pass, so no text carries over from the previous row's statement.
        Dim SqlUpdate As String     'SQL文

        ' Assigning to the function name only sets a default. The Return at the end supplies the
        ' value actually returned, which is RtnSts, and RtnSts stays False until every step has
        ' succeeded.
        J06003更CL2 = False
        RtnSts = False

        ' rs starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader. If the select itself throws, rs stays Nothing and nothing is disposed.
        Dim rs As OdbcDataReader = Nothing

        '-------------------------------------------------------------------------------
        '   JISY07002 select
        '-------------------------------------------------------------------------------
        Sql = "select "
        ' Every column gets a tb1_ alias, and the loop looks values up by that alias, so it reads
        ' tb1_PKSEQ and not PKSEQ. Renaming an alias here means changing the matching rs.Item
        ' lookup too.
        Sql += " tb1.PKSEQ as tb1_PKSEQ"
        Sql += ",tb1.NENDO as tb1_NENDO"
        Sql += ",tb1.TUKI as tb1_TUKI"
        Sql += ",tb1.TCD as tb1_TCD"
        Sql += ",tb1.HCD as tb1_HCD"
        Sql += ",tb1.DIV as tb1_DIV"
        Sql += ",tb1.CHKKEY as tb1_CHKKEY"
        ' The J items come in groups of nine, with suffixes 01 to 09, under the prefixes J3001,
        ' J3002, J3003, J3004, J3040, J3041, J3044 and J3045. The same eight prefixes follow under
        ' J400 and J404. The UPDATE below resets exactly these 144 columns.
        Sql += ",tb1.J300101 as tb1_J300101"
        Sql += ",tb1.J300102 as tb1_J300102"
        Sql += ",tb1.J300103 as tb1_J300103"
        Sql += ",tb1.J300104 as tb1_J300104"
        Sql += ",tb1.J300105 as tb1_J300105"
        Sql += ",tb1.J300106 as tb1_J300106"
        Sql += ",tb1.J300107 as tb1_J300107"
        Sql += ",tb1.J300108 as tb1_J300108"
        Sql += ",tb1.J300109 as tb1_J300109"
        Sql += ",tb1.J300201 as tb1_J300201"
        Sql += ",tb1.J300202 as tb1_J300202"
        Sql += ",tb1.J300203 as tb1_J300203"
        Sql += ",tb1.J300204 as tb1_J300204"
        Sql += ",tb1.J300205 as tb1_J300205"
        Sql += ",tb1.J300206 as tb1_J300206"
        Sql += ",tb1.J300207 as tb1_J300207"
        Sql += ",tb1.J300208 as tb1_J300208"
        Sql += ",tb1.J300209 as tb1_J300209"
        Sql += ",tb1.J300301 as tb1_J300301"
        Sql += ",tb1.J300302 as tb1_J300302"
        Sql += ",tb1.J300303 as tb1_J300303"
        Sql += ",tb1.J300304 as tb1_J300304"
        Sql += ",tb1.J300305 as tb1_J300305"
        Sql += ",tb1.J300306 as tb1_J300306"
        Sql += ",tb1.J300307 as tb1_J300307"
        Sql += ",tb1.J300308 as tb1_J300308"
        Sql += ",tb1.J300309 as tb1_J300309"
        Sql += ",tb1.J300401 as tb1_J300401"
        Sql += ",tb1.J300402 as tb1_J300402"
        Sql += ",tb1.J300403 as tb1_J300403"
        Sql += ",tb1.J300404 as tb1_J300404"
        Sql += ",tb1.J300405 as tb1_J300405"
        Sql += ",tb1.J300406 as tb1_J300406"
        Sql += ",tb1.J300407 as tb1_J300407"
        Sql += ",tb1.J300408 as tb1_J300408"
        Sql += ",tb1.J300409 as tb1_J300409"
        Sql += ",tb1.J304001 as tb1_J304001"
        Sql += ",tb1.J304002 as tb1_J304002"
        Sql += ",tb1.J304003 as tb1_J304003"
        Sql += ",tb1.J304004 as tb1_J304004"
        Sql += ",tb1.J304005 as tb1_J304005"
        Sql += ",tb1.J304006 as tb1_J304006"
        Sql += ",tb1.J304007 as tb1_J304007"
        Sql += ",tb1.J304008 as tb1_J304008"
        Sql += ",tb1.J304009 as tb1_J304009"
        Sql += ",tb1.J304101 as tb1_J304101"
        Sql += ",tb1.J304102 as tb1_J304102"
        Sql += ",tb1.J304103 as tb1_J304103"
        Sql += ",tb1.J304104 as tb1_J304104"
        Sql += ",tb1.J304105 as tb1_J304105"
        Sql += ",tb1.J304106 as tb1_J304106"
        Sql += ",tb1.J304107 as tb1_J304107"
        Sql += ",tb1.J304108 as tb1_J304108"
        Sql += ",tb1.J304109 as tb1_J304109"
        Sql += ",tb1.J304401 as tb1_J304401"
        Sql += ",tb1.J304402 as tb1_J304402"
        Sql += ",tb1.J304403 as tb1_J304403"
        Sql += ",tb1.J304404 as tb1_J304404"
        Sql += ",tb1.J304405 as tb1_J304405"
        Sql += ",tb1.J304406 as tb1_J304406"
        Sql += ",tb1.J304407 as tb1_J304407"
        Sql += ",tb1.J304408 as tb1_J304408"
        Sql += ",tb1.J304409 as tb1_J304409"
        Sql += ",tb1.J304501 as tb1_J304501"
        Sql += ",tb1.J304502 as tb1_J304502"
        Sql += ",tb1.J304503 as tb1_J304503"
        Sql += ",tb1.J304504 as tb1_J304504"
        Sql += ",tb1.J304505 as tb1_J304505"
        Sql += ",tb1.J304506 as tb1_J304506"
        Sql += ",tb1.J304507 as tb1_J304507"
        Sql += ",tb1.J304508 as tb1_J304508"
        Sql += ",tb1.J304509 as tb1_J304509"
        ' The J400 and J404 groups repeat the J300 and J304 layout one for one. Any group added to
        ' one half usually needs its counterpart in the other half, and an entry in the UPDATE.
        Sql += ",tb1.J400101 as tb1_J400101"
        Sql += ",tb1.J400102 as tb1_J400102"
        Sql += ",tb1.J400103 as tb1_J400103"
        Sql += ",tb1.J400104 as tb1_J400104"
        Sql += ",tb1.J400105 as tb1_J400105"
        Sql += ",tb1.J400106 as tb1_J400106"
        Sql += ",tb1.J400107 as tb1_J400107"
        Sql += ",tb1.J400108 as tb1_J400108"
        Sql += ",tb1.J400109 as tb1_J400109"
        Sql += ",tb1.J400201 as tb1_J400201"
        Sql += ",tb1.J400202 as tb1_J400202"
        Sql += ",tb1.J400203 as tb1_J400203"
        Sql += ",tb1.J400204 as tb1_J400204"
        Sql += ",tb1.J400205 as tb1_J400205"
        Sql += ",tb1.J400206 as tb1_J400206"
        Sql += ",tb1.J400207 as tb1_J400207"
        Sql += ",tb1.J400208 as tb1_J400208"
        Sql += ",tb1.J400209 as tb1_J400209"
        Sql += ",tb1.J400301 as tb1_J400301"
        Sql += ",tb1.J400302 as tb1_J400302"
        Sql += ",tb1.J400303 as tb1_J400303"
        Sql += ",tb1.J400304 as tb1_J400304"
        Sql += ",tb1.J400305 as tb1_J400305"
        Sql += ",tb1.J400306 as tb1_J400306"
        Sql += ",tb1.J400307 as tb1_J400307"
        Sql += ",tb1.J400308 as tb1_J400308"
        Sql += ",tb1.J400309 as tb1_J400309"
        Sql += ",tb1.J400401 as tb1_J400401"
        Sql += ",tb1.J400402 as tb1_J400402"
        Sql += ",tb1.J400403 as tb1_J400403"
        Sql += ",tb1.J400404 as tb1_J400404"
        Sql += ",tb1.J400405 as tb1_J400405"
        Sql += ",tb1.J400406 as tb1_J400406"
        Sql += ",tb1.J400407 as tb1_J400407"
        Sql += ",tb1.J400408 as tb1_J400408"
        Sql += ",tb1.J400409 as tb1_J400409"
        Sql += ",tb1.J404001 as tb1_J404001"
        Sql += ",tb1.J404002 as tb1_J404002"
        Sql += ",tb1.J404003 as tb1_J404003"
        Sql += ",tb1.J404004 as tb1_J404004"
        Sql += ",tb1.J404005 as tb1_J404005"
        Sql += ",tb1.J404006 as tb1_J404006"
        Sql += ",tb1.J404007 as tb1_J404007"
        Sql += ",tb1.J404008 as tb1_J404008"
        Sql += ",tb1.J404009 as tb1_J404009"
        Sql += ",tb1.J404101 as tb1_J404101"
        Sql += ",tb1.J404102 as tb1_J404102"
        Sql += ",tb1.J404103 as tb1_J404103"
        Sql += ",tb1.J404104 as tb1_J404104"
        Sql += ",tb1.J404105 as tb1_J404105"
        Sql += ",tb1.J404106 as tb1_J404106"
        Sql += ",tb1.J404107 as tb1_J404107"
        Sql += ",tb1.J404108 as tb1_J404108"
        Sql += ",tb1.J404109 as tb1_J404109"
        Sql += ",tb1.J404401 as tb1_J404401"
        Sql += ",tb1.J404402 as tb1_J404402"
        Sql += ",tb1.J404403 as tb1_J404403"
        Sql += ",tb1.J404404 as tb1_J404404"
        Sql += ",tb1.J404405 as tb1_J404405"
        Sql += ",tb1.J404406 as tb1_J404406"
        Sql += ",tb1.J404407 as tb1_J404407"
        Sql += ",tb1.J404408 as tb1_J404408"
        Sql += ",tb1.J404409 as tb1_J404409"
        Sql += ",tb1.J404501 as tb1_J404501"
        Sql += ",tb1.J404502 as tb1_J404502"
        Sql += ",tb1.J404503 as tb1_J404503"
        Sql += ",tb1.J404504 as tb1_J404504"
        Sql += ",tb1.J404505 as tb1_J404505"
        Sql += ",tb1.J404506 as tb1_J404506"
        Sql += ",tb1.J404507 as tb1_J404507"
        Sql += ",tb1.J404508 as tb1_J404508"
        Sql += ",tb1.J404509 as tb1_J404509"
        ' The alias tb1 is required because the subquery on 保険者マスタ refers to tb1.TCD and tb1.HCD
        ' to tie itself to the outer row. In the where clause NENDO is placed between quotes,
        ' while TCD, HCD and gikbn1 are inserted as bare numbers through ToString. The literals
        ' 001 and 02 read as 1 and 2, so a row with HCD 300 or with DIV 1 is never cleared.
        Sql += " from JISY07002 as tb1"
        ' gikbn1 = 0 clears only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 = 1 clears every insurer of
        ' the same TCD whose 保険者マスタ row has SEL = 1. Any other value matches nothing, and the
        ' function still returns True. The subquery must yield at most one row per TCD and HCD, or
        ' the select fails.
        Sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
                " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) " &
                "or ( (select SEL from 保険者マスタ where " &
                " TCD = tb1.TCD" &
                " " & " and  HCD = tb1.HCD" &
                ")  = 1  and   " & gikbn1.ToString() & "= 1))" &
                " " & " and  tb1.HCD between 001 and 299" &
                " " & " and  tb1.DIV = 02 "

        ' The select, the loop and every update share this one Try, so a failure on any row stops
        ' the loop at that row. Updates already run for earlier rows are not undone by this
        ' function.
        Try
            ' The reader holds the full list before any update runs, so rows changed by the loop
            ' are not selected again.
            rs = db.ExecuteSql2(Sql)

            ' When nothing matches, no row is changed and the function still returns True.
            If rs.HasRows Then
                ' Read moves to the next row and returns False after the last one, which ends the
                ' loop. HasRows only guards entry, since an empty reader would also leave the loop
                ' at once.
                Do Until Not rs.Read
                    '-------------------------------------------------------------------------------
                    '   JISY07002 Update
                    '-------------------------------------------------------------------------------
                    SqlUpdate = "UPDATE JISY07002 SET "
                    ' Code and text items are set to an empty string, not NULL. The J3041xx,
                    ' J3044xx, J3045xx and matching J404xxx groups are set to 0 instead, so each
                    ' column keeps a value of its own type.
                    SqlUpdate = SqlUpdate & " J300101 = ''"
                    ' Every column after the first begins with a comma, so a line can be added or
                    ' removed anywhere except the first without breaking the SET list.
                    SqlUpdate = SqlUpdate & ",J300102 = ''"
                    SqlUpdate = SqlUpdate & ",J300103 = ''"
                    SqlUpdate = SqlUpdate & ",J300104 = ''"
                    SqlUpdate = SqlUpdate & ",J300105 = ''"
                    SqlUpdate = SqlUpdate & ",J300106 = ''"
                    SqlUpdate = SqlUpdate & ",J300107 = ''"
                    SqlUpdate = SqlUpdate & ",J300108 = ''"
                    SqlUpdate = SqlUpdate & ",J300109 = ''"
                    SqlUpdate = SqlUpdate & ",J300201 = ''"
                    SqlUpdate = SqlUpdate & ",J300202 = ''"
                    SqlUpdate = SqlUpdate & ",J300203 = ''"
                    SqlUpdate = SqlUpdate & ",J300204 = ''"
                    SqlUpdate = SqlUpdate & ",J300205 = ''"
                    SqlUpdate = SqlUpdate & ",J300206 = ''"
                    SqlUpdate = SqlUpdate & ",J300207 = ''"
                    SqlUpdate = SqlUpdate & ",J300208 = ''"
                    SqlUpdate = SqlUpdate & ",J300209 = ''"
                    SqlUpdate = SqlUpdate & ",J300301 = ''"
                    SqlUpdate = SqlUpdate & ",J300302 = ''"
                    SqlUpdate = SqlUpdate & ",J300303 = ''"
                    SqlUpdate = SqlUpdate & ",J300304 = ''"
                    SqlUpdate = SqlUpdate & ",J300305 = ''"
                    SqlUpdate = SqlUpdate & ",J300306 = ''"
                    SqlUpdate = SqlUpdate & ",J300307 = ''"
                    SqlUpdate = SqlUpdate & ",J300308 = ''"
                    SqlUpdate = SqlUpdate & ",J300309 = ''"
                    SqlUpdate = SqlUpdate & ",J300401 = ''"
                    SqlUpdate = SqlUpdate & ",J300402 = ''"
                    SqlUpdate = SqlUpdate & ",J300403 = ''"
                    SqlUpdate = SqlUpdate & ",J300404 = ''"
                    SqlUpdate = SqlUpdate & ",J300405 = ''"
                    SqlUpdate = SqlUpdate & ",J300406 = ''"
                    SqlUpdate = SqlUpdate & ",J300407 = ''"
                    SqlUpdate = SqlUpdate & ",J300408 = ''"
                    SqlUpdate = SqlUpdate & ",J300409 = ''"
                    SqlUpdate = SqlUpdate & ",J304001 = ''"
                    SqlUpdate = SqlUpdate & ",J304002 = ''"
                    SqlUpdate = SqlUpdate & ",J304003 = ''"
                    SqlUpdate = SqlUpdate & ",J304004 = ''"
                    SqlUpdate = SqlUpdate & ",J304005 = ''"
                    SqlUpdate = SqlUpdate & ",J304006 = ''"
                    SqlUpdate = SqlUpdate & ",J304007 = ''"
                    SqlUpdate = SqlUpdate & ",J304008 = ''"
                    SqlUpdate = SqlUpdate & ",J304009 = ''"
                    ' Concatenating the Integer 0 adds the bare text 0 to the statement, giving
                    ' for example ",J304101 =  0", a number literal rather than a quoted string.
                    SqlUpdate = SqlUpdate & ",J304101 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304102 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304103 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304104 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304105 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304106 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304107 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304108 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304109 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304401 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304402 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304403 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304404 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304405 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304406 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304407 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304408 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304409 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304501 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304502 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304503 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304504 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304505 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304506 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304507 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304508 =  " & 0
                    SqlUpdate = SqlUpdate & ",J304509 =  " & 0
                    ' J4001xx to J4004xx and J4040xx take empty strings, following the same
                    ' pattern as J3001xx to J3004xx and J3040xx above.
                    SqlUpdate = SqlUpdate & ",J400101 = ''"
                    SqlUpdate = SqlUpdate & ",J400102 = ''"
                    SqlUpdate = SqlUpdate & ",J400103 = ''"
                    SqlUpdate = SqlUpdate & ",J400104 = ''"
                    SqlUpdate = SqlUpdate & ",J400105 = ''"
                    SqlUpdate = SqlUpdate & ",J400106 = ''"
                    SqlUpdate = SqlUpdate & ",J400107 = ''"
                    SqlUpdate = SqlUpdate & ",J400108 = ''"
                    SqlUpdate = SqlUpdate & ",J400109 = ''"
                    SqlUpdate = SqlUpdate & ",J400201 = ''"
                    SqlUpdate = SqlUpdate & ",J400202 = ''"
                    SqlUpdate = SqlUpdate & ",J400203 = ''"
                    SqlUpdate = SqlUpdate & ",J400204 = ''"
                    SqlUpdate = SqlUpdate & ",J400205 = ''"
                    SqlUpdate = SqlUpdate & ",J400206 = ''"
                    SqlUpdate = SqlUpdate & ",J400207 = ''"
                    SqlUpdate = SqlUpdate & ",J400208 = ''"
                    SqlUpdate = SqlUpdate & ",J400209 = ''"
                    SqlUpdate = SqlUpdate & ",J400301 = ''"
                    SqlUpdate = SqlUpdate & ",J400302 = ''"
                    SqlUpdate = SqlUpdate & ",J400303 = ''"
                    SqlUpdate = SqlUpdate & ",J400304 = ''"
                    SqlUpdate = SqlUpdate & ",J400305 = ''"
                    SqlUpdate = SqlUpdate & ",J400306 = ''"
                    SqlUpdate = SqlUpdate & ",J400307 = ''"
                    SqlUpdate = SqlUpdate & ",J400308 = ''"
                    SqlUpdate = SqlUpdate & ",J400309 = ''"
                    SqlUpdate = SqlUpdate & ",J400401 = ''"
                    SqlUpdate = SqlUpdate & ",J400402 = ''"
                    SqlUpdate = SqlUpdate & ",J400403 = ''"
                    SqlUpdate = SqlUpdate & ",J400404 = ''"
                    SqlUpdate = SqlUpdate & ",J400405 = ''"
                    SqlUpdate = SqlUpdate & ",J400406 = ''"
                    SqlUpdate = SqlUpdate & ",J400407 = ''"
                    SqlUpdate = SqlUpdate & ",J400408 = ''"
                    SqlUpdate = SqlUpdate & ",J400409 = ''"
                    SqlUpdate = SqlUpdate & ",J404001 = ''"
                    SqlUpdate = SqlUpdate & ",J404002 = ''"
                    SqlUpdate = SqlUpdate & ",J404003 = ''"
                    SqlUpdate = SqlUpdate & ",J404004 = ''"
                    SqlUpdate = SqlUpdate & ",J404005 = ''"
                    SqlUpdate = SqlUpdate & ",J404006 = ''"
                    SqlUpdate = SqlUpdate & ",J404007 = ''"
                    SqlUpdate = SqlUpdate & ",J404008 = ''"
                    SqlUpdate = SqlUpdate & ",J404009 = ''"
                    SqlUpdate = SqlUpdate & ",J404101 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404102 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404103 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404104 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404105 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404106 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404107 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404108 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404109 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404401 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404402 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404403 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404404 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404405 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404406 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404407 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404408 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404409 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404501 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404502 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404503 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404504 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404505 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404506 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404507 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404508 =  " & 0
                    SqlUpdate = SqlUpdate & ",J404509 =  " & 0
                    ' Each matched row is cleared by its own statement while the reader is still
                    ' open. db must be able to run ExecuteSql while an ExecuteSql2 reader is open.
                    SqlUpdate += " where PKSEQ = " & rs.Item("tb1_PKSEQ") & ";"

                    ' PKSEQ is inserted without quotes, so it is matched as a number. A row with
                    ' PKSEQ 42 gets a statement ending in "where PKSEQ = 42;". Each row's UPDATE
                    ' runs here, before Read moves on to the next row.
                    db.ExecuteSql(SqlUpdate)

                Loop

            End If

            ' Reached only after the select and every update have succeeded. An empty result also
            ' lands here.
            RtnSts = True

        Catch ex As Exception
            ' Every failure is rethrown with the function name added and the original kept as the
            ' inner exception. The caller therefore gets True or an exception and never a False
            ' return.
            Throw New Exception("J06003更CL2 " & ex.Message, ex)
        Finally
            ' The reader is disposed in Finally, so it is closed even when a select or an update
            ' throws.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        ' Because the Catch always throws, execution reaches this line only with RtnSts set to
        ' True.
        Return RtnSts

    End Function

#End Region

#Region "自己負担上限額管理票対象者リスト情報 Computer文発行処理"
    ''' <summary>
    ''' 自己負担上限額管理票対象者リスト情報 Computer文発行処理
    ''' </summary>
    ''' <returns></returns>
    Public Function J06003更ST() As Boolean
        '-----------------------------------------------------------------------
        '機能：自己負担上限額管理票対象者リスト情報 Computer文発行処理
        '
        '戻値：True:正常終了、False:エラー終了
        '
        '備考：
        '-----------------------------------------------------------------------
        Dim RtnSts As Boolean       'リターン値
        Dim ExeSql As String        'ExecuteSQL文("")

        Dim Sql As String           'SQL文
        ' SqlUpdate is rebuilt for each row and holds only the DIV assignment and the CHKKEY
        ' filter.
        Dim SqlUpdate As String     'SQL文

        ' As in J06003更CL2, the Return at the end decides the result, and RtnSts becomes True only
        ' after the loop completes.
        J06003更ST = False
        RtnSts = False

        ' rs starts as Nothing so Finally disposes it only if ExecuteSql2 returned a reader.
        Dim rs As OdbcDataReader = Nothing

        '-------------------------------------------------------------------------------
        '   JISY07WK select
        '-------------------------------------------------------------------------------
        Sql = "select "
        ' The loop reads only HCD and CHKKEY. The other selected columns do not change what gets
        ' written.
        Sql += " tb1.NENDO as tb1_NENDO"
        Sql += ",tb1.TUKI as tb1_TUKI"
        Sql += ",tb1.TCD as tb1_TCD"
        Sql += ",tb1.HCD as tb1_HCD"
        Sql += ",tb1.DIV as tb1_DIV"
        Sql += ",tb1.CHKKEY as tb1_CHKKEY"
        ' J0041 and J0001 are the second and third sort keys below. They decide which row of an
        ' HCD gets DIV 1 and how ties are broken.
        Sql += ",tb1.J0001 as tb1_J0001"
        Sql += ",tb1.J0002 as tb1_J0002"
        Sql += ",tb1.J0003 as tb1_J0003"
        Sql += ",tb1.J0004 as tb1_J0004"
        Sql += ",tb1.J0040 as tb1_J0040"
        Sql += ",tb1.J0041 as tb1_J0041"
        Sql += ",tb1.J0044 as tb1_J0044"
        Sql += ",tb1.J0045 as tb1_J0045"
        Sql += " from JISY07WK as tb1"
        ' The numbering relies on this order. Each HCD's rows arrive together, highest J0041
        ' first, and J0001 breaks ties so equal J0041 values always number the same way. DIV is
        ' not a sort column, so rewriting it while the reader is open leaves the order unchanged.
        Sql += " order by tb1.HCD ASC ,tb1.J0041 DESC ,tb1.J0001 ASC;"

        ' Div_kei is the running position within the current HCD, and it is the value written to
        ' DIV for the row just read.
        Dim Div_kei As Integer = 0
        ' Hcd_bk starts at 0, so the first row starts group 1 whatever its HCD is. If that HCD is
        ' 0, Div_kei still goes from 0 to 1. Example: HCDs 5, 5, 7, 7, 7 in read order get DIV 1,
        ' 2, 1, 2, 3.
        Dim Hcd_bk As Integer = 0

        Try

            ' The numbering depends on all rows of one HCD arriving in a single run. If HCD were
            ' no longer the first sort key, one HCD could appear in several runs and restart at 1
            ' each time, giving duplicate DIV values.
            rs = db.ExecuteSql2(Sql)

            If rs.HasRows Then
                ' Each Read moves to the next row in sorted order, and the loop ends when Read
                ' returns False.
                Do Until Not rs.Read
                    '-------------------------------------------------------------------------------
                    '   JISY07WK Update
                    '-------------------------------------------------------------------------------
                    If Hcd_bk <> rs.Item("tb1_HCD") Then
                        ' rs.Item returns an Object, which is converted to Integer for the
                        ' comparison above and for this assignment. A NULL HCD cannot be converted
                        ' to Integer, and the resulting exception goes to the Catch.
                        Hcd_bk = rs.Item("tb1_HCD")
                        ' A new HCD restarts the count, so the group's first row, the one with the
                        ' highest J0041, gets DIV 1.
                        Div_kei = 1
                    Else
                        ' Same HCD as the previous row, so the row takes the next position. For
                        ' example, the third row of HCD 7 gets 3.
                        Div_kei += 1
                    End If

                    ' This renumbers every row in JISY07WK. Nothing limits it to the year,
                    ' prefecture or insurer held in the public fields.
                    SqlUpdate = "UPDATE JISY07WK SET "
                    ' The value DIV held before is overwritten. After this pass DIV is the row's
                    ' position within its HCD, counted from 1.
                    SqlUpdate = SqlUpdate & " DIV =  " & Div_kei.ToString()

                    ' CHKKEY must be unique in JISY07WK. If it is not, every row sharing a key is
                    ' set to the number of the last one read, and the per-insurer sequence gets
                    ' gaps and repeats.
                    SqlUpdate += " where CHKKEY ='" & rs.Item("tb1_CHKKEY") & "';"

                    ' As in J06003更CL2, each UPDATE runs while the reader is still open on the
                    ' same db object, one statement per row. For example, the second row read for
                    ' an HCD, with CHKKEY A1, gets "UPDATE JISY07WK SET  DIV =  2 where CHKKEY
                    ' ='A1';".
                    db.ExecuteSql(SqlUpdate)
                Loop
            End If
            ' True is set only after every row has been renumbered. An empty work table also gives
            ' True.
            RtnSts = True

        Catch ex As Exception
            ' Failures are wrapped the same way as in J06003更CL2, with this function's name as the
            ' message prefix and the original kept as the inner exception.
            Throw New Exception("J06003更ST " & ex.Message, ex)
        Finally
            ' Disposing in Finally closes the reader whether the loop ended normally or an update
            ' threw partway through the table.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        ' Because the Catch always rethrows, this line is reached only with RtnSts set to True.
        Return RtnSts

    End Function

#End Region

End Class
