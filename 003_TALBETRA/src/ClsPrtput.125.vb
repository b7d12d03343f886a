' Rebuilds the work tables JISYFINP1 and JISYFINP2 from the key rows of JISY09F11. Each row it
' writes keeps the source NENDO, TCD and HCD, with the first 15 count columns null and the other
' 150 set to zero. J0801FS1 and J0801FS2 follow the same path: delete every row of the target
' table, select the matching keys with one shared filter, then run one insert per row read. The
' two differ only in target table and column prefix (J101/J116 against J201/J216). Both read the
' shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the db object, so these must be set
' before either method is called.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc


Partial Public Class ClsPrtput

    '    //*****************************************************************************
    '    //機能：件数表　総括表１帳票用テーブルクリア＆セット
    '    //
    '    //パラメータ:	g選択　0:指定保険者のみ　1:保険者マスタで選択された保険者
    '    //
    '    //戻り値：True:処理完了
    '    //
    '    //備考：
    '    //*****************************************************************************
    '    //総括表1
    Public Function J0801FS1(ByVal g選択 As Integer) As Boolean

        ' Declared outside Try so the Finally block can reach it; it stays Nothing if the delete
        ' or the select throws before a reader is returned.
        Dim dr As OdbcDataReader = Nothing

        ' Every exit path either sets True or throws, so a caller sees True on success and an
        ' exception on failure; False is never actually handed back.
        J0801FS1 = False

        '初期化
        Dim sql As String = "delete from JISYFINP1;"

        '件数表　総括表１用レコード取得
        Dim sql2 As String = "select "
        ' Only the three key columns are read. The aliases tb1_NENDO, tb1_TCD and tb1_HCD are the
        ' names the insert loop reads back through dr(...), so renaming one here needs the same
        ' change in the loop.
        sql2 &= " tb1.NENDO as tb1_NENDO"
        sql2 &= ",tb1.TCD as tb1_TCD"
        sql2 &= ",tb1.HCD as tb1_HCD"
        sql2 &= " from JISY09F11 as tb1"
        ' NENDO is compared as a quoted text literal, while TCD and HCD below are compared as bare
        ' numbers through ToString; the insert uses the same quoting for each column.
        sql2 &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"
        sql2 &= " " & " and  " & "tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The two bracketed branches are switched by writing g選択 into the SQL as a literal. With
        ' g選択 = 0 the text reads "(HCD = x and 0 = 0) or (... and 0= 1)", so only the single HCD
        ' in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ passes. With g選択 = 1 the first branch reads "1 = 0" and fails, leaving
        ' only the master-table branch.
        sql2 &= " " & " and  " & "((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sql2 &= " " & " and  " & " " & g選択.ToString & " = 0)"
        ' The correlated subquery looks up SEL in 保険者マスタ for the same TCD and HCD, and the row
        ' passes only when SEL is 1. If no master row matches, the subquery yields NULL and the
        ' comparison with 1 is not true, so that row is dropped. Any g選択 other than 0 or 1 makes
        ' both branches false, nothing is selected, and the table is left empty.
        sql2 &= " " & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  " & "HCD = tb1.HCD)  = 1  and  " & " " & g選択.ToString & "= 1))"
        ' BETWEEN is inclusive, so HCD 300 and 887 themselves are kept, while for example 299 or
        ' 888 are excluded even when the branch above matches.
        sql2 &= " " & " and  " & "tb1.HCD between 300 and 887"
        ' There is no DISTINCT, so if JISY09F11 holds several DIV = 1 rows with the same NENDO,
        ' TCD and HCD, each one becomes its own insert.
        sql2 &= " " & " and  " & "tb1.DIV = 1"
        ' The delete runs first and unconditionally. Even when the select then finds nothing, the
        ' table ends up empty and the method still returns True.
        Try

            '削除データ作成
            db.ExecuteSql(sql, -1)

            '追加データ作成
            dr = db.ExecuteSql2(sql2, -1)
            ' With no matching rows the loop is skipped entirely and control goes straight to the
            ' True return.
            If dr.HasRows Then
                ' Each row read builds and executes one insert immediately, while the reader is
                ' still open, so the number of statements equals the number of selected rows.
                Do While dr.Read = True
                    ' The column list is 3 keys plus 11 blocks of 15 columns (J1010xx through
                    ' J1019xx, then J1161xx), 168 names in all. Its order must match the value
                    ' list after "values(" one to one.
                    Dim sql1 As String = "insert into JISYFINP1("
                    sql1 &= "  NENDO"
                    sql1 &= " ,TCD"
                    sql1 &= " ,HCD"
                    sql1 &= " ,J101001"
                    sql1 &= " ,J101002"
                    sql1 &= " ,J101003"
                    sql1 &= " ,J101004"
                    sql1 &= " ,J101005"
                    sql1 &= " ,J101006"
                    sql1 &= " ,J101007"
                    sql1 &= " ,J101008"
                    sql1 &= " ,J101009"
                    sql1 &= " ,J101010"
                    sql1 &= " ,J101011"
                    sql1 &= " ,J101012"
                    sql1 &= " ,J101013"
                    sql1 &= " ,J101014"
                    sql1 &= " ,J101015"
                    ' From this block onward, every column receives 0 in the value list; only the
                    ' J1010xx block above receives null.
                    sql1 &= " ,J101101"
                    sql1 &= " ,J101102"
                    sql1 &= " ,J101103"
                    sql1 &= " ,J101104"
                    sql1 &= " ,J101105"
                    sql1 &= " ,J101106"
                    sql1 &= " ,J101107"
                    sql1 &= " ,J101108"
                    sql1 &= " ,J101109"
                    sql1 &= " ,J101110"
                    sql1 &= " ,J101111"
                    sql1 &= " ,J101112"
                    sql1 &= " ,J101113"
                    sql1 &= " ,J101114"
                    sql1 &= " ,J101115"
                    sql1 &= " ,J101201"
                    sql1 &= " ,J101202"
                    sql1 &= " ,J101203"
                    sql1 &= " ,J101204"
                    sql1 &= " ,J101205"
                    sql1 &= " ,J101206"
                    sql1 &= " ,J101207"
                    sql1 &= " ,J101208"
                    sql1 &= " ,J101209"
                    sql1 &= " ,J101210"
                    sql1 &= " ,J101211"
                    sql1 &= " ,J101212"
                    sql1 &= " ,J101213"
                    sql1 &= " ,J101214"
                    sql1 &= " ,J101215"
                    sql1 &= " ,J101301"
                    sql1 &= " ,J101302"
                    sql1 &= " ,J101303"
                    sql1 &= " ,J101304"
                    sql1 &= " ,J101305"
                    sql1 &= " ,J101306"
                    sql1 &= " ,J101307"
                    sql1 &= " ,J101308"
                    sql1 &= " ,J101309"
                    sql1 &= " ,J101310"
                    sql1 &= " ,J101311"
                    sql1 &= " ,J101312"
                    sql1 &= " ,J101313"
                    sql1 &= " ,J101314"
                    sql1 &= " ,J101315"
                    sql1 &= " ,J101401"
                    sql1 &= " ,J101402"
                    sql1 &= " ,J101403"
                    sql1 &= " ,J101404"
                    sql1 &= " ,J101405"
                    sql1 &= " ,J101406"
                    sql1 &= " ,J101407"
                    sql1 &= " ,J101408"
                    sql1 &= " ,J101409"
                    sql1 &= " ,J101410"
                    sql1 &= " ,J101411"
                    sql1 &= " ,J101412"
                    sql1 &= " ,J101413"
                    sql1 &= " ,J101414"
                    sql1 &= " ,J101415"
                    sql1 &= " ,J101501"
                    sql1 &= " ,J101502"
                    sql1 &= " ,J101503"
                    sql1 &= " ,J101504"
                    sql1 &= " ,J101505"
                    sql1 &= " ,J101506"
                    sql1 &= " ,J101507"
                    sql1 &= " ,J101508"
                    sql1 &= " ,J101509"
                    sql1 &= " ,J101510"
                    sql1 &= " ,J101511"
                    sql1 &= " ,J101512"
                    sql1 &= " ,J101513"
                    sql1 &= " ,J101514"
                    sql1 &= " ,J101515"
                    sql1 &= " ,J101601"
                    sql1 &= " ,J101602"
                    sql1 &= " ,J101603"
                    sql1 &= " ,J101604"
                    sql1 &= " ,J101605"
                    sql1 &= " ,J101606"
                    sql1 &= " ,J101607"
                    sql1 &= " ,J101608"
                    sql1 &= " ,J101609"
                    sql1 &= " ,J101610"
                    sql1 &= " ,J101611"
                    sql1 &= " ,J101612"
                    sql1 &= " ,J101613"
                    sql1 &= " ,J101614"
                    sql1 &= " ,J101615"
                    sql1 &= " ,J101701"
                    sql1 &= " ,J101702"
                    sql1 &= " ,J101703"
                    sql1 &= " ,J101704"
                    sql1 &= " ,J101705"
                    sql1 &= " ,J101706"
                    sql1 &= " ,J101707"
                    sql1 &= " ,J101708"
                    sql1 &= " ,J101709"
                    sql1 &= " ,J101710"
                    sql1 &= " ,J101711"
                    sql1 &= " ,J101712"
                    sql1 &= " ,J101713"
                    sql1 &= " ,J101714"
                    sql1 &= " ,J101715"
                    sql1 &= " ,J101801"
                    sql1 &= " ,J101802"
                    sql1 &= " ,J101803"
                    sql1 &= " ,J101804"
                    sql1 &= " ,J101805"
                    sql1 &= " ,J101806"
                    sql1 &= " ,J101807"
                    sql1 &= " ,J101808"
                    sql1 &= " ,J101809"
                    sql1 &= " ,J101810"
                    sql1 &= " ,J101811"
                    sql1 &= " ,J101812"
                    sql1 &= " ,J101813"
                    sql1 &= " ,J101814"
                    sql1 &= " ,J101815"
                    sql1 &= " ,J101901"
                    sql1 &= " ,J101902"
                    sql1 &= " ,J101903"
                    sql1 &= " ,J101904"
                    sql1 &= " ,J101905"
                    sql1 &= " ,J101906"
                    sql1 &= " ,J101907"
                    sql1 &= " ,J101908"
                    sql1 &= " ,J101909"
                    sql1 &= " ,J101910"
                    sql1 &= " ,J101911"
                    sql1 &= " ,J101912"
                    sql1 &= " ,J101913"
                    sql1 &= " ,J101914"
                    sql1 &= " ,J101915"
                    ' J1161xx is the last block of 15 columns and pairs with the last 15 zeros
                    ' before ");".
                    sql1 &= " ,J116101"
                    sql1 &= " ,J116102"
                    sql1 &= " ,J116103"
                    sql1 &= " ,J116104"
                    sql1 &= " ,J116105"
                    sql1 &= " ,J116106"
                    sql1 &= " ,J116107"
                    sql1 &= " ,J116108"
                    sql1 &= " ,J116109"
                    sql1 &= " ,J116110"
                    sql1 &= " ,J116111"
                    sql1 &= " ,J116112"
                    sql1 &= " ,J116113"
                    sql1 &= " ,J116114"
                    sql1 &= " ,J116115"
                    sql1 &= ")"
                    sql1 &= " values("
                    ' The year goes in quoted, as in the WHERE clause. With Option Strict Off, the
                    ' + joins the Object field to the string at run time.
                    sql1 += " '" + dr("tb1_NENDO") + "'"
                    ' TCD and HCD go in unquoted via ToString, matching how the select compares
                    ' them as numbers.
                    sql1 &= "," & dr("tb1_TCD").ToString
                    sql1 &= "," & dr("tb1_HCD").ToString
                    ' These 15 nulls pair with J101001 to J101015, so that block starts out null,
                    ' unlike every later block.
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    ' 150 zeros follow, one for each column from J101101 through J116115 (10
                    ' blocks of 15). Adding or removing a column above means adding or removing
                    ' one value here at the same position, or the insert fails on a count
                    ' mismatch.
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    ' Values total 3 keys + 15 nulls + 150 zeros = 168, equal to the 168 names in
                    ' the column list.
                    sql1 &= ");"
                    '追加データ作成
                    db.ExecuteSql(sql1, -1)
                Loop

            End If

            ' Reached only after the delete and every insert complete without an exception; Exit
            ' Function still runs the Finally block.
            J0801FS1 = True
            Exit Function

        Catch ex As Exception
            ' Puts the method name in front of the original message and keeps the original
            ' exception as InnerException, so the caller can tell which of the two methods failed.
            Throw New Exception("J0801FS1 " + ex.Message, ex)

        Finally
            ' Runs on both success and failure. The Nothing check covers failures that happen
            ' before ExecuteSql2 has returned a reader.
            If dr IsNot Nothing Then dr.Dispose()

        End Try

    End Function

    '    //*****************************************************************************
    '    //機能：件数表　総括表２　帳票用テーブルクリア＆セット
    '    //
    '    //パラメータ:	g選択　0:指定保険者のみ　1:保険者マスタで選択された保険者
    '    //
    '    //戻り値：True:処理完了
    '    //
    '    //備考：
    '    //*****************************************************************************
    '    //総括表2

    Public Function J0801FS2(ByVal g選択 As Integer) As Boolean

        ' Kept outside Try for the same reason as in J0801FS1: Finally must be able to dispose it,
        ' and it stays Nothing if an early step fails.
        Dim dr As OdbcDataReader = Nothing

        ' As in J0801FS1, the result is True or an exception; this False is never returned to the
        ' caller.
        J0801FS2 = False

        '初期化
        Dim sql As String = "delete from JISYFINP2;"

        '件数表　総括表２用レコード取得
        Dim sql2 As String = "select "
        ' These aliases are the keys read back by dr("tb1_NENDO"), dr("tb1_TCD") and dr("tb1_HCD")
        ' in the loop below; a change on one side needs the same change on the other.
        sql2 &= " tb1.NENDO as tb1_NENDO"
        sql2 &= ",tb1.TCD as tb1_TCD"
        sql2 &= ",tb1.HCD as tb1_HCD"
        sql2 &= " from JISY09F11 as tb1"
        ' The WHERE clause is a character-for-character copy of J0801FS1's, so both tables are
        ' built for the same set of keys. A change to the filter in one method must be repeated
        ' here to keep them aligned.
        sql2 &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"
        sql2 &= " " & " and  " & "tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' g選択 = 0 keeps only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. g選択 = 1 turns this branch into "1 = 0"
        ' and defers to the SEL lookup on the next line.
        sql2 &= " " & " and  " & "((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sql2 &= " " & " and  " & " " & g選択.ToString & " = 0)"
        ' A row passes this branch only when 保険者マスタ has a matching TCD and HCD with SEL = 1; a
        ' missing master row gives NULL and fails the test. Values of g選択 other than 0 and 1
        ' select nothing.
        sql2 &= " " & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  " & "HCD = tb1.HCD)  = 1  and  " & " " & g選択.ToString & "= 1))"
        ' Inclusive range: HCD 300 and 887 pass, and anything outside is dropped regardless of
        ' g選択.
        sql2 &= " " & " and  " & "tb1.HCD between 300 and 887"
        ' Duplicate DIV = 1 keys in JISY09F11 are not collapsed, so each produces a separate
        ' JISYFINP2 row.
        sql2 &= " " & " and  " & "tb1.DIV = 1"
        ' The delete of JISYFINP2 happens inside Try before the select, so a failure after it
        ' leaves the table cleared and the exception is rethrown.
        Try

            '削除データ作成
            db.ExecuteSql(sql, -1)

            '追加データ作成
            dr = db.ExecuteSql2(sql2, -1)
            ' An empty result skips the loop; JISYFINP2 stays empty and the method still returns
            ' True.
            If dr.HasRows Then
                ' One insert is built and executed per row read, while the reader remains open.
                Do While dr.Read = True
                    ' Same layout as J0801FS1's insert: 3 keys, then the J2010xx to J2019xx and
                    ' J2161xx blocks of 15 columns, 168 names that must line up with the values.
                    Dim sql1 As String = "insert into JISYFINP2("
                    sql1 &= "  NENDO"
                    sql1 &= " ,TCD"
                    sql1 &= " ,HCD"
                    sql1 &= " ,J201001"
                    sql1 &= " ,J201002"
                    sql1 &= " ,J201003"
                    sql1 &= " ,J201004"
                    sql1 &= " ,J201005"
                    sql1 &= " ,J201006"
                    sql1 &= " ,J201007"
                    sql1 &= " ,J201008"
                    sql1 &= " ,J201009"
                    sql1 &= " ,J201010"
                    sql1 &= " ,J201011"
                    sql1 &= " ,J201012"
                    sql1 &= " ,J201013"
                    sql1 &= " ,J201014"
                    sql1 &= " ,J201015"
                    ' From J201101 onward, every column is given 0; only J201001 to J201015 are
                    ' given null.
                    sql1 &= " ,J201101"
                    sql1 &= " ,J201102"
                    sql1 &= " ,J201103"
                    sql1 &= " ,J201104"
                    sql1 &= " ,J201105"
                    sql1 &= " ,J201106"
                    sql1 &= " ,J201107"
                    sql1 &= " ,J201108"
                    sql1 &= " ,J201109"
                    sql1 &= " ,J201110"
                    sql1 &= " ,J201111"
                    sql1 &= " ,J201112"
                    sql1 &= " ,J201113"
                    sql1 &= " ,J201114"
                    sql1 &= " ,J201115"
                    sql1 &= " ,J201201"
                    sql1 &= " ,J201202"
                    sql1 &= " ,J201203"
                    sql1 &= " ,J201204"
                    sql1 &= " ,J201205"
                    sql1 &= " ,J201206"
                    sql1 &= " ,J201207"
                    sql1 &= " ,J201208"
                    sql1 &= " ,J201209"
                    sql1 &= " ,J201210"
                    sql1 &= " ,J201211"
                    sql1 &= " ,J201212"
                    sql1 &= " ,J201213"
                    sql1 &= " ,J201214"
                    sql1 &= " ,J201215"
                    sql1 &= " ,J201301"
                    sql1 &= " ,J201302"
                    sql1 &= " ,J201303"
                    sql1 &= " ,J201304"
                    sql1 &= " ,J201305"
                    sql1 &= " ,J201306"
                    sql1 &= " ,J201307"
                    sql1 &= " ,J201308"
                    sql1 &= " ,J201309"
                    sql1 &= " ,J201310"
                    sql1 &= " ,J201311"
                    sql1 &= " ,J201312"
                    sql1 &= " ,J201313"
                    sql1 &= " ,J201314"
                    sql1 &= " ,J201315"
                    sql1 &= " ,J201401"
                    sql1 &= " ,J201402"
                    sql1 &= " ,J201403"
                    sql1 &= " ,J201404"
                    sql1 &= " ,J201405"
                    sql1 &= " ,J201406"
                    sql1 &= " ,J201407"
                    sql1 &= " ,J201408"
                    sql1 &= " ,J201409"
                    sql1 &= " ,J201410"
                    sql1 &= " ,J201411"
                    sql1 &= " ,J201412"
                    sql1 &= " ,J201413"
                    sql1 &= " ,J201414"
                    sql1 &= " ,J201415"
                    sql1 &= " ,J201501"
                    sql1 &= " ,J201502"
                    sql1 &= " ,J201503"
                    sql1 &= " ,J201504"
                    sql1 &= " ,J201505"
                    sql1 &= " ,J201506"
                    sql1 &= " ,J201507"
                    sql1 &= " ,J201508"
                    sql1 &= " ,J201509"
                    sql1 &= " ,J201510"
                    sql1 &= " ,J201511"
                    sql1 &= " ,J201512"
                    sql1 &= " ,J201513"
                    sql1 &= " ,J201514"
                    sql1 &= " ,J201515"
                    sql1 &= " ,J201601"
                    sql1 &= " ,J201602"
                    sql1 &= " ,J201603"
                    sql1 &= " ,J201604"
                    sql1 &= " ,J201605"
                    sql1 &= " ,J201606"
                    sql1 &= " ,J201607"
                    sql1 &= " ,J201608"
                    sql1 &= " ,J201609"
                    sql1 &= " ,J201610"
                    sql1 &= " ,J201611"
                    sql1 &= " ,J201612"
                    sql1 &= " ,J201613"
                    sql1 &= " ,J201614"
                    sql1 &= " ,J201615"
                    sql1 &= " ,J201701"
                    sql1 &= " ,J201702"
                    sql1 &= " ,J201703"
                    sql1 &= " ,J201704"
                    sql1 &= " ,J201705"
                    sql1 &= " ,J201706"
                    sql1 &= " ,J201707"
                    sql1 &= " ,J201708"
                    sql1 &= " ,J201709"
                    sql1 &= " ,J201710"
                    sql1 &= " ,J201711"
                    sql1 &= " ,J201712"
                    sql1 &= " ,J201713"
                    sql1 &= " ,J201714"
                    sql1 &= " ,J201715"
                    sql1 &= " ,J201801"
                    sql1 &= " ,J201802"
                    sql1 &= " ,J201803"
                    sql1 &= " ,J201804"
                    sql1 &= " ,J201805"
                    sql1 &= " ,J201806"
                    sql1 &= " ,J201807"
                    sql1 &= " ,J201808"
                    sql1 &= " ,J201809"
                    sql1 &= " ,J201810"
                    sql1 &= " ,J201811"
                    sql1 &= " ,J201812"
                    sql1 &= " ,J201813"
                    sql1 &= " ,J201814"
                    sql1 &= " ,J201815"
                    sql1 &= " ,J201901"
                    sql1 &= " ,J201902"
                    sql1 &= " ,J201903"
                    sql1 &= " ,J201904"
                    sql1 &= " ,J201905"
                    sql1 &= " ,J201906"
                    sql1 &= " ,J201907"
                    sql1 &= " ,J201908"
                    sql1 &= " ,J201909"
                    sql1 &= " ,J201910"
                    sql1 &= " ,J201911"
                    sql1 &= " ,J201912"
                    sql1 &= " ,J201913"
                    sql1 &= " ,J201914"
                    sql1 &= " ,J201915"
                    ' The J2161xx block closes the list and pairs with the final 15 zeros.
                    sql1 &= " ,J216101"
                    sql1 &= " ,J216102"
                    sql1 &= " ,J216103"
                    sql1 &= " ,J216104"
                    sql1 &= " ,J216105"
                    sql1 &= " ,J216106"
                    sql1 &= " ,J216107"
                    sql1 &= " ,J216108"
                    sql1 &= " ,J216109"
                    sql1 &= " ,J216110"
                    sql1 &= " ,J216111"
                    sql1 &= " ,J216112"
                    sql1 &= " ,J216113"
                    sql1 &= " ,J216114"
                    sql1 &= " ,J216115"
                    sql1 &= ")"
                    sql1 &= " values("
                    ' The year is quoted as text, as in the select. The + with an Object operand
                    ' relies on Option Strict Off for run-time conversion.
                    sql1 += " '" + dr("tb1_NENDO") + "'"
                    ' Numeric keys are written unquoted, the same way they are compared in the
                    ' WHERE clause.
                    sql1 &= "," & dr("tb1_TCD").ToString
                    sql1 &= "," & dr("tb1_HCD").ToString
                    ' The 15 nulls fill J201001 through J201015, in order.
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    sql1 &= ",null"
                    ' The 150 zeros fill J201101 through J216115. The count here must track the
                    ' column list exactly, or the database rejects the insert.
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    sql1 &= ",0"
                    ' Closes the list at 168 values, matching the 168 columns named above.
                    sql1 &= ");"
                    '追加データ作成
                    db.ExecuteSql(sql1, -1)
                Loop
            End If

            ' Set only after the delete and every insert succeed; the Finally block still runs on
            ' this exit.
            J0801FS2 = True
            Exit Function

        Catch ex As Exception
            ' Prefixes the message with J0801FS2 and keeps the original exception as
            ' InnerException.
            Throw New Exception("J0801FS2 " + ex.Message, ex)

        Finally
            ' Closes the reader on every path; it is skipped only when no reader was ever
            ' obtained.
            If dr IsNot Nothing Then dr.Dispose()

        End Try

    End Function

End Class
