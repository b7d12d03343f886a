' Rebuilds two work tables, JISYFINP1 and JISYFINP2, for the 特別集計 settlement run. Each method
' empties its table, reads the NENDO/TCD/HCD keys of matching JISY09F21A rows, and inserts one
' seed row per key, filling the other columns with fixed null and zero literals. Both methods
' build the same row filter from the instance fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plus
' the g選択 argument. Both send their SQL through the shared db object, using ExecuteSql for
' statements and ExecuteSql2 for the reader. Each method writes only its own table, so neither
' relies on the other having run first, and rows from an earlier call never accumulate. A failure
' is rethrown with the method name prefixed, and the reader is disposed in Finally either way.
Option Explicit On

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web.UI.Page
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' 特別集計（国保連決算処理）用
    ''' </summary>
    Public Function J08022FS1(ByVal g選択 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 was ever reached. If
        ' the delete or the query throws first, there is no reader to dispose.
        Dim dbredr As OdbcDataReader = Nothing
        ' Set to True only after every insert has run. Because the Catch block rethrows, the
        ' caller either gets True or an exception, never a False return.
        Dim ret As Boolean = False
        ' Holds the delete statement first, then is overwritten with one insert statement for each
        ' reader row.
        Dim strSQL As String
        ' The key query is composed here, before the Try, but it only runs after the delete has
        ' completed.
        Dim selSQL As String

        ' Clears the whole table, not just rows for the current NENDO and TCD. After the call,
        ' JISYFINP1 holds only rows for the keys selected below.
        strSQL = "delete from JISYFINP1;"

        ' Only the three key columns are fetched. The aliases tb1_NENDO, tb1_TCD and tb1_HCD are
        ' the names the insert loop reads back, so renaming one here needs the same change there.
        selSQL = "select "
        selSQL += " tb1.NENDO as tb1_NENDO"
        selSQL += ",tb1.TCD as tb1_TCD"
        selSQL += ",tb1.HCD as tb1_HCD"

        selSQL += " from JISY09F21A as tb1"
        ' The instance fields are written into the SQL text at call time, so they must be set
        ' before the method is called. NENDO is compared as a quoted string, while TCD and HCD are
        ' compared as bare numbers.
        selSQL += "  where tb1.NENDO =  '" & Me.gﾈﾝﾄﾞ & "'"                  '年度（西暦年表現）
        selSQL += "  and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        'SEL追加(保険者ごとにチェック)
        selSQL += "  and  ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString                'マスタ登録者の保険者コード
        ' g選択 is written into the SQL as a literal, so the parenthesised OR acts as a mode switch.
        ' With 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass. With 1, only insurers flagged SEL
        ' = 1 in 保険者マスタ pass. Any other value fails both branches, so the select returns nothing
        ' and the table is left empty. Example: g選択 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301 keeps HCD 301
        ' only.
        selSQL += "  and   " & g選択.ToString & " = 0)"
        ' The correlated subquery looks up SEL for the same TCD and HCD pair. If 保険者マスタ has no
        ' such row, it yields NULL; NULL = 1 is not true, so that insurer is skipped in mode 1.
        selSQL += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString & "= 1))"
        'SEL追加
        selSQL += "  and  tb1.HCD between 300 and 887"                          'インターフェース対象除外
        ' The HCD range just above is inclusive at both ends: 300 and 887 pass, while 299 and 888
        ' do not. It applies in mode 0 as well, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 300..887 selects
        ' nothing. DIV = 1 then narrows the keys further.
        selSQL += "  and  tb1.DIV = 1"                                        '審査年月の翌月以降に再審査されたもの

        ' Everything from the delete through the last insert runs inside this one Try, so a
        ' failure at any step is reported with the J08022FS1 prefix.
        Try

            ' Runs before the select so the old contents are gone even when no key matches. An
            ' empty result therefore leaves JISYFINP1 empty and still returns True.
            db.ExecuteSql(strSQL, -1)

            '審査年月に再審査されたもの全件を処理対象とする（諸届状況から審査情報に更新されたもの）

            dbredr = db.ExecuteSql2(selSQL, -1)

            ' With no rows, the loop is skipped and control goes straight to ret = True.
            If (dbredr.HasRows) Then

                ' Each Read advances to the next key row, and one insert is issued per row read.
                ' Nothing here removes duplicate keys.
                While dbredr.Read

                    ' Reassigning strSQL discards the previous statement, so each iteration builds
                    ' the full column list from scratch.
                    strSQL = "insert into JISYFINP1("
                    strSQL += "  NENDO"
                    strSQL += " ,TCD"
                    strSQL += " ,HCD"
                    '保護
                    strSQL += " ,J101001"
                    strSQL += " ,J101002"
                    strSQL += " ,J101003"
                    strSQL += " ,J101004"
                    strSQL += " ,J101005"
                    strSQL += " ,J101006"
                    strSQL += " ,J101007"
                    strSQL += " ,J101008"
                    strSQL += " ,J101009"
                    strSQL += " ,J101010"
                    strSQL += " ,J101011"
                    strSQL += " ,J101012"
                    strSQL += " ,J101013"
                    strSQL += " ,J101014"
                    strSQL += " ,J101015"
                    '一般
                    strSQL += " ,J101101"
                    strSQL += " ,J101102"
                    strSQL += " ,J101103"
                    strSQL += " ,J101104"
                    strSQL += " ,J101105"
                    strSQL += " ,J101106"
                    strSQL += " ,J101107"
                    strSQL += " ,J101108"
                    strSQL += " ,J101109"
                    strSQL += " ,J101110"
                    strSQL += " ,J101111"
                    strSQL += " ,J101112"
                    strSQL += " ,J101113"
                    strSQL += " ,J101114"
                    strSQL += " ,J101115"
                    '食費
                    strSQL += " ,J101201"
                    strSQL += " ,J101202"
                    strSQL += " ,J101203"
                    strSQL += " ,J101204"
                    strSQL += " ,J101205"
                    strSQL += " ,J101206"
                    strSQL += " ,J101207"
                    strSQL += " ,J101208"
                    strSQL += " ,J101209"
                    strSQL += " ,J101210"
                    strSQL += " ,J101211"
                    strSQL += " ,J101212"
                    strSQL += " ,J101213"
                    strSQL += " ,J101214"
                    strSQL += " ,J101215"
                    '乳幼児
                    strSQL += " ,J101301"
                    strSQL += " ,J101302"
                    strSQL += " ,J101303"
                    strSQL += " ,J101304"
                    strSQL += " ,J101305"
                    strSQL += " ,J101306"
                    strSQL += " ,J101307"
                    strSQL += " ,J101308"
                    strSQL += " ,J101309"
                    strSQL += " ,J101310"
                    strSQL += " ,J101311"
                    strSQL += " ,J101312"
                    strSQL += " ,J101313"
                    strSQL += " ,J101314"
                    strSQL += " ,J101315"
                    '小学生
                    strSQL += " ,J101401"
                    strSQL += " ,J101402"
                    strSQL += " ,J101403"
                    strSQL += " ,J101404"
                    strSQL += " ,J101405"
                    strSQL += " ,J101406"
                    strSQL += " ,J101407"
                    strSQL += " ,J101408"
                    strSQL += " ,J101409"
                    strSQL += " ,J101410"
                    strSQL += " ,J101411"
                    strSQL += " ,J101412"
                    strSQL += " ,J101413"
                    strSQL += " ,J101414"
                    strSQL += " ,J101415"
                    '中学生
                    strSQL += " ,J101501"
                    strSQL += " ,J101502"
                    strSQL += " ,J101503"
                    strSQL += " ,J101504"
                    strSQL += " ,J101505"
                    strSQL += " ,J101506"
                    strSQL += " ,J101507"
                    strSQL += " ,J101508"
                    strSQL += " ,J101509"
                    strSQL += " ,J101510"
                    strSQL += " ,J101511"
                    strSQL += " ,J101512"
                    strSQL += " ,J101513"
                    strSQL += " ,J101514"
                    strSQL += " ,J101515"
                    '基礎
                    strSQL += " ,J101601"
                    strSQL += " ,J101602"
                    strSQL += " ,J101603"
                    strSQL += " ,J101604"
                    strSQL += " ,J101605"
                    strSQL += " ,J101606"
                    strSQL += " ,J101607"
                    strSQL += " ,J101608"
                    strSQL += " ,J101609"
                    strSQL += " ,J101610"
                    strSQL += " ,J101611"
                    strSQL += " ,J101612"
                    strSQL += " ,J101613"
                    strSQL += " ,J101614"
                    strSQL += " ,J101615"
                    '特定企業
                    strSQL += " ,J101701"
                    strSQL += " ,J101702"
                    strSQL += " ,J101703"
                    strSQL += " ,J101704"
                    strSQL += " ,J101705"
                    strSQL += " ,J101706"
                    strSQL += " ,J101707"
                    strSQL += " ,J101708"
                    strSQL += " ,J101709"
                    strSQL += " ,J101710"
                    strSQL += " ,J101711"
                    strSQL += " ,J101712"
                    strSQL += " ,J101713"
                    strSQL += " ,J101714"
                    strSQL += " ,J101715"
                    '食費境界
                    strSQL += " ,J101801"
                    strSQL += " ,J101802"
                    strSQL += " ,J101803"
                    strSQL += " ,J101804"
                    strSQL += " ,J101805"
                    strSQL += " ,J101806"
                    strSQL += " ,J101807"
                    strSQL += " ,J101808"
                    strSQL += " ,J101809"
                    strSQL += " ,J101810"
                    strSQL += " ,J101811"
                    strSQL += " ,J101812"
                    strSQL += " ,J101813"
                    strSQL += " ,J101814"
                    strSQL += " ,J101815"
                    '特定疾病境界年齢
                    strSQL += " ,J101901"
                    strSQL += " ,J101902"
                    strSQL += " ,J101903"
                    strSQL += " ,J101904"
                    strSQL += " ,J101905"
                    strSQL += " ,J101906"
                    strSQL += " ,J101907"
                    strSQL += " ,J101908"
                    strSQL += " ,J101909"
                    strSQL += " ,J101910"
                    strSQL += " ,J101911"
                    strSQL += " ,J101912"
                    strSQL += " ,J101913"
                    strSQL += " ,J101914"
                    strSQL += " ,J101915"
                    '一般境界
                    strSQL += " ,J116101"
                    strSQL += " ,J116102"
                    strSQL += " ,J116103"
                    strSQL += " ,J116104"
                    strSQL += " ,J116105"
                    strSQL += " ,J116106"
                    strSQL += " ,J116107"
                    strSQL += " ,J116108"
                    strSQL += " ,J116109"
                    strSQL += " ,J116110"
                    strSQL += " ,J116111"
                    strSQL += " ,J116112"
                    strSQL += " ,J116113"
                    strSQL += " ,J116114"
                    strSQL += " ,J116115"
                    ' Columns come in blocks of fifteen under the Japanese headings. The J1 prefix
                    ' ties them to JISYFINP1, and the 一般境界 block uses J1161xx instead of
                    ' continuing the J101 numbering.
                    strSQL += ")"
                    strSQL += " values("
                    ' Key values are copied from the current reader row into the statement text.
                    ' NENDO is quoted and TCD and HCD are bare numbers, matching how the filter
                    ' above treated them.
                    strSQL += " '" + dbredr("tb1_NENDO") + "'"
                    strSQL += "," & dbredr("tb1_TCD").ToString
                    strSQL += "," & dbredr("tb1_HCD").ToString
                    ' After the keys, the statement appends a run of null literals and then a run
                    ' of 0 literals. Values bind to columns strictly by position, so adding or
                    ' removing a column above needs a matching literal at the same place here.
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    ' From here to the closing parenthesis, every value is the literal 0, so these
                    ' later positions start at zero rather than null.
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    ' Closing the values list ends the statement; nothing from earlier iterations
                    ' is left in strSQL.
                    strSQL += ");"
                    ' Each insert is sent as soon as it is built, while the reader is still open
                    ' on the select.
                    db.ExecuteSql(strSQL, -1)

                End While

            End If

            ' Reached only when the delete, the select and every insert have completed without
            ' throwing.
            ret = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException. Callers can then tell J08022FS1 failures from J08022FS2 ones while
            ' still seeing the underlying ODBC details.
            Throw New Exception("J08022FS1 " & ex.Message, ex)

        Finally
            ' Runs both on success and after the rethrow. The Nothing check skips Dispose when the
            ' query never produced a reader.
            If dbredr IsNot Nothing Then dbredr.Dispose()
        End Try

        ' Effectively always True here, since every failure path leaves through the Throw above.
        Return ret

    End Function

    ''' <summary>
    ''' 特別集計（国保連決算処理）用
    ''' </summary>
    Public Function J08022FS2(ByVal g選択 As Integer) As Boolean

        ' Same setup as J08022FS1. The two methods share no local state, so they can be called in
        ' either order or on their own.
        Dim dbredr As OdbcDataReader = Nothing
        ' Follows the same rule as in J08022FS1: True on completion, and otherwise an exception
        ' rather than False.
        Dim ret As Boolean = False
        Dim strSQL As String
        Dim selSQL As String

        ' Clears JISYFINP2 in full. JISYFINP1 is not touched, so calling only this method leaves
        ' the other table as it was.
        strSQL = "delete from JISYFINP2;"

        ' This select is built exactly like the one in J08022FS1. Called with the same g選択 and
        ' instance fields, both tables therefore receive the same key set, and the two filters
        ' need to change together.
        selSQL = "select "
        selSQL += " tb1.NENDO as tb1_NENDO"
        selSQL += ",tb1.TCD as tb1_TCD"
        selSQL += ",tb1.HCD as tb1_HCD"

        selSQL += " from JISY09F21A as tb1"
        ' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are read from the instance when this line runs,
        ' so changing them after the call has no effect on its result.
        selSQL += "  where tb1.NENDO =  '" & Me.gﾈﾝﾄﾞ & "'"                  '年度（西暦年表現）
        selSQL += "  and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        'SEL追加(保険者ごとにチェック)
        selSQL += "  and  ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString                'マスタ登録者の保険者コード
        ' Example in mode 1: if 保険者マスタ marks HCD 305 and 410 with SEL = 1 for this TCD, rows for
        ' both pass regardless of gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, provided they also meet the year, range and DIV
        ' tests.
        selSQL += "  and   " & g選択.ToString & " = 0)"
        selSQL += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString & "= 1))"
        'SEL追加
        selSQL += "  and  tb1.HCD between 300 and 887"                          'インターフェース対象除外
        ' A row that passes the insurer test but has any DIV value other than 1 gets no seed row
        ' in JISYFINP2.
        selSQL += "  and  tb1.DIV = 1"                                        '審査年月の翌月以降に再審査されたもの

        Try

            ' The delete is issued before the reader is opened, so the table is emptied even if
            ' the select that follows fails.
            db.ExecuteSql(strSQL, -1)

            '審査年月に再審査されたもの全件を処理対象とする（諸届状況から審査情報に更新されたもの）

            dbredr = db.ExecuteSql2(selSQL, -1)

            ' If nothing matched, JISYFINP2 stays empty after the delete and the method still
            ' reports success.
            If (dbredr.HasRows) Then

                ' One insert per key row read, in the order the reader returns them; nothing here
                ' removes repeated keys.
                While dbredr.Read

                    ' Column names carry this table's J2 prefix. Apart from that and the target
                    ' table, the statement is built the same way as in J08022FS1.
                    strSQL = "insert into JISYFINP2("
                    strSQL += "  NENDO"
                    strSQL += " ,TCD"
                    strSQL += " ,HCD"
                    '保護
                    strSQL += " ,J201001"
                    strSQL += " ,J201002"
                    strSQL += " ,J201003"
                    strSQL += " ,J201004"
                    strSQL += " ,J201005"
                    strSQL += " ,J201006"
                    strSQL += " ,J201007"
                    strSQL += " ,J201008"
                    strSQL += " ,J201009"
                    strSQL += " ,J201010"
                    strSQL += " ,J201011"
                    strSQL += " ,J201012"
                    strSQL += " ,J201013"
                    strSQL += " ,J201014"
                    strSQL += " ,J201015"
                    '一般
                    strSQL += " ,J201101"
                    strSQL += " ,J201102"
                    strSQL += " ,J201103"
                    strSQL += " ,J201104"
                    strSQL += " ,J201105"
                    strSQL += " ,J201106"
                    strSQL += " ,J201107"
                    strSQL += " ,J201108"
                    strSQL += " ,J201109"
                    strSQL += " ,J201110"
                    strSQL += " ,J201111"
                    strSQL += " ,J201112"
                    strSQL += " ,J201113"
                    strSQL += " ,J201114"
                    strSQL += " ,J201115"
                    '食費
                    strSQL += " ,J201201"
                    strSQL += " ,J201202"
                    strSQL += " ,J201203"
                    strSQL += " ,J201204"
                    strSQL += " ,J201205"
                    strSQL += " ,J201206"
                    strSQL += " ,J201207"
                    strSQL += " ,J201208"
                    strSQL += " ,J201209"
                    strSQL += " ,J201210"
                    strSQL += " ,J201211"
                    strSQL += " ,J201212"
                    strSQL += " ,J201213"
                    strSQL += " ,J201214"
                    strSQL += " ,J201215"
                    '乳幼児
                    strSQL += " ,J201301"
                    strSQL += " ,J201302"
                    strSQL += " ,J201303"
                    strSQL += " ,J201304"
                    strSQL += " ,J201305"
                    strSQL += " ,J201306"
                    strSQL += " ,J201307"
                    strSQL += " ,J201308"
                    strSQL += " ,J201309"
                    strSQL += " ,J201310"
                    strSQL += " ,J201311"
                    strSQL += " ,J201312"
                    strSQL += " ,J201313"
                    strSQL += " ,J201314"
                    strSQL += " ,J201315"
                    '小学生
                    strSQL += " ,J201401"
                    strSQL += " ,J201402"
                    strSQL += " ,J201403"
                    strSQL += " ,J201404"
                    strSQL += " ,J201405"
                    strSQL += " ,J201406"
                    strSQL += " ,J201407"
                    strSQL += " ,J201408"
                    strSQL += " ,J201409"
                    strSQL += " ,J201410"
                    strSQL += " ,J201411"
                    strSQL += " ,J201412"
                    strSQL += " ,J201413"
                    strSQL += " ,J201414"
                    strSQL += " ,J201415"
                    '中学生
                    strSQL += " ,J201501"
                    strSQL += " ,J201502"
                    strSQL += " ,J201503"
                    strSQL += " ,J201504"
                    strSQL += " ,J201505"
                    strSQL += " ,J201506"
                    strSQL += " ,J201507"
                    strSQL += " ,J201508"
                    strSQL += " ,J201509"
                    strSQL += " ,J201510"
                    strSQL += " ,J201511"
                    strSQL += " ,J201512"
                    strSQL += " ,J201513"
                    strSQL += " ,J201514"
                    strSQL += " ,J201515"
                    '基礎
                    strSQL += " ,J201601"
                    strSQL += " ,J201602"
                    strSQL += " ,J201603"
                    strSQL += " ,J201604"
                    strSQL += " ,J201605"
                    strSQL += " ,J201606"
                    strSQL += " ,J201607"
                    strSQL += " ,J201608"
                    strSQL += " ,J201609"
                    strSQL += " ,J201610"
                    strSQL += " ,J201611"
                    strSQL += " ,J201612"
                    strSQL += " ,J201613"
                    strSQL += " ,J201614"
                    strSQL += " ,J201615"
                    '特定企業
                    strSQL += " ,J201701"
                    strSQL += " ,J201702"
                    strSQL += " ,J201703"
                    strSQL += " ,J201704"
                    strSQL += " ,J201705"
                    strSQL += " ,J201706"
                    strSQL += " ,J201707"
                    strSQL += " ,J201708"
                    strSQL += " ,J201709"
                    strSQL += " ,J201710"
                    strSQL += " ,J201711"
                    strSQL += " ,J201712"
                    strSQL += " ,J201713"
                    strSQL += " ,J201714"
                    strSQL += " ,J201715"
                    '食費境界
                    strSQL += " ,J201801"
                    strSQL += " ,J201802"
                    strSQL += " ,J201803"
                    strSQL += " ,J201804"
                    strSQL += " ,J201805"
                    strSQL += " ,J201806"
                    strSQL += " ,J201807"
                    strSQL += " ,J201808"
                    strSQL += " ,J201809"
                    strSQL += " ,J201810"
                    strSQL += " ,J201811"
                    strSQL += " ,J201812"
                    strSQL += " ,J201813"
                    strSQL += " ,J201814"
                    strSQL += " ,J201815"
                    '特定疾病境界年齢
                    strSQL += " ,J201901"
                    strSQL += " ,J201902"
                    strSQL += " ,J201903"
                    strSQL += " ,J201904"
                    strSQL += " ,J201905"
                    strSQL += " ,J201906"
                    strSQL += " ,J201907"
                    strSQL += " ,J201908"
                    strSQL += " ,J201909"
                    strSQL += " ,J201910"
                    strSQL += " ,J201911"
                    strSQL += " ,J201912"
                    strSQL += " ,J201913"
                    strSQL += " ,J201914"
                    strSQL += " ,J201915"
                    '一般境界
                    strSQL += " ,J216101"
                    strSQL += " ,J216102"
                    strSQL += " ,J216103"
                    strSQL += " ,J216104"
                    strSQL += " ,J216105"
                    strSQL += " ,J216106"
                    strSQL += " ,J216107"
                    strSQL += " ,J216108"
                    strSQL += " ,J216109"
                    strSQL += " ,J216110"
                    strSQL += " ,J216111"
                    strSQL += " ,J216112"
                    strSQL += " ,J216113"
                    strSQL += " ,J216114"
                    strSQL += " ,J216115"
                    ' The 一般境界 block breaks the J20xx numbering and uses J2161xx. A new column
                    ' must go into this list and also get a literal at the same position in the
                    ' values list.
                    strSQL += ")"
                    strSQL += " values("
                    ' Reads the three aliased key columns of the current row and writes them in
                    ' the same quoted, unquoted, unquoted form used by the filter.
                    strSQL += " '" + dbredr("tb1_NENDO") + "'"
                    strSQL += "," & dbredr("tb1_TCD").ToString
                    strSQL += "," & dbredr("tb1_HCD").ToString
                    ' Leading positions get a null literal, and from the 0 lines onward every
                    ' position gets zero, in the same order as for JISYFINP1.
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",null"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ",0"
                    strSQL += ");"
                    ' Issued per row while the select's reader is still open, like the inserts
                    ' into JISYFINP1.
                    db.ExecuteSql(strSQL, -1)

                End While

            End If

            ' Only reached after the delete, the select and every insert have succeeded.
            ret = True

        Catch ex As Exception
            ' The J08022FS2 prefix tells this failure apart from the sibling method's, and the
            ' inner exception keeps the original cause.
            Throw New Exception("J08022FS2 " & ex.Message, ex)

        Finally
            ' Closes the reader whether the method succeeded or is rethrowing; it is skipped when
            ' ExecuteSql2 was never reached.
            If dbredr IsNot Nothing Then dbredr.Dispose()
        End Try

        ' As in J08022FS1, this return only happens after success, because errors leave through
        ' the Throw.
        Return ret

    End Function

End Class
