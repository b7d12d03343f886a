' Rebuilds the work tables JISYFINP1 and JISYFINP2 from the NENDO/TCD/HCD keys of JISY08F121, over
' one ODBC connection held in a private OdbcDbIf field. Callers set gdsn and call Open before
' anything else, set gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, then call J07011FS1 and/or J07011FS2,
' and finish with Close. Each build method first empties its target table and then reads the
' matching keys. It inserts one row per key, with the first block of 15 data columns null and the
' other 150 set to zero. Every method rethrows any failure as a new Exception whose message starts
' with the method's name.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Compared with tb1.TCD in both build queries, so each build copies rows for this one TCD
    ''' only. The 保険者マスタ lookup uses the row's own TCD, which equals this value once the filter
    ''' holds.
    ''' </summary>
    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Used only when the selection argument is 0: then just the rows whose HCD equals this value
    ''' are copied. With selection 1 the value still appears in the SQL, but its branch is false.
    ''' </summary>
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Public gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Concatenated with &amp; into both queries as a quoted text literal compared with NENDO. VB
    ''' turns the Date into text at that point, so which rows match depends on that text agreeing
    ''' with how NENDO is stored.
    ''' </summary>
    Public gﾈﾝﾄﾞ As Date
    Public gdiv As Integer
    ''' <summary>
    ''' ODBC data source name handed to Connect2 by Open. Set it before Open, because it is read
    ''' only there.
    ''' </summary>
    Public gdsn As String

    Private gchkkey As String
    Private cm As New ClsCommon

    ''' <summary>
    ''' Single connection object used by Open, Close and both build methods; all SQL in this class
    ''' goes through it. The build methods never connect it themselves, so Open must have run first.
    ''' </summary>
    Private db As New OdbcDbIf

    ''' <summary>
    ''' Becomes True only after Connect2 returns and False only after both Disconnect and Dispose
    ''' return. If either step throws, the flag keeps its previous value.
    ''' </summary>
    Private ConFlg As Boolean = False

    ' オープン
    Public Function Open() As Boolean
        ' Stays False only on the exception path, and that path rethrows, so Open either returns
        ' True or throws.
        Dim bRtn As Boolean = False

        '接続処理
        Try
            ' Connects with the DSN taken from gdsn. If this throws, ConFlg and bRtn are left
            ' unchanged and control goes straight to the catch.
            db.Connect2(gdsn, "kokuho", "<password>", -1)               'DB接続処理
            ConFlg = True                        'DB接続済みフラグON
            bRtn = True
        Catch ex As Exception
            ' Keeps the original exception as InnerException and prefixes "Open " to the message,
            ' so callers can tell a connect failure from a build failure.
            Throw New Exception("Open " + ex.Message, ex)
        End Try

        Return bRtn
    End Function

    ' 閉じる
    Public Function Close() As Boolean
        ' As in Open, the catch rethrows, so Close returns True or throws and never returns False.
        Dim bRtn As Boolean = False

        Try
            ' Disconnects before disposing, so the connection is closed through the object while
            ' it is still usable. A throw from either call skips the ConFlg reset.
            db.Disconnect()                         'DB切断処理
            db.Dispose()
            ConFlg = False                                  'DB接続済みフラグOFF
            bRtn = True
        Catch ex As Exception
            ' Same wrapping pattern as Open, with "Close " as the prefix and the original failure
            ' kept as InnerException.
            Throw New Exception("Close " + ex.Message, ex)
        End Try

        Return bRtn
    End Function


    '****************************************************************
    '   【戻値】True:終了、False:中止
    '****************************************************************
    Public Function J07011FS1(ByVal g選択 As Integer) As Boolean

        ' Rebuilds JISYFINP1 from scratch on each call. g選択 selects the HCD filter: 0 copies only
        ' HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 copies every HCD whose 保険者マスタ.SEL is 1. Any other value
        ' satisfies neither branch, so the table ends empty while the method still returns True.
        Dim myReader As OdbcDataReader = Nothing
        Dim bRtn As Boolean = False


        Dim strSQL1 As String
        Dim strSQLr As String


        ' Unconditional delete with no WHERE clause. After each call the table holds only that
        ' call's output, whatever NENDO or TCD earlier calls used.
        strSQL1 = "delete from JISYFINP1;"

        ' The aliases tb1_NENDO, tb1_TCD and tb1_HCD are the names the insert loop reads back from
        ' the reader, so renaming them here means changing the loop too.
        strSQLr = "select "
        strSQLr += " tb1.NENDO as tb1_NENDO"
        strSQLr += ",tb1.TCD as tb1_TCD"
        strSQLr += ",tb1.HCD as tb1_HCD"
        strSQLr += " from JISY08F121 as tb1"
        ' The Date is turned into text and wrapped in single quotes, so the comparison is made
        ' against the text form of gﾈﾝﾄﾞ.
        strSQLr += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strSQLr += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' g選択 goes into the SQL as a literal, so the database decides which branch applies. With
        ' g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5 the text is "(tb1.HCD = 5 and 0 = 0) or (... and 0= 1)",
        ' which keeps HCD 5 only. With g選択 = 1 the first branch becomes "1 = 0" and only rows
        ' whose master SEL is 1 remain. If no master row exists, the scalar subquery yields NULL
        ' and the row is dropped.
        strSQLr += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString & "= 1)) "
        ' Applies in both modes, so with g選択 = 0 a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 1..887 yields no rows at
        ' all. The leading zeros in 001 do not matter, because it is a numeric literal equal to 1.
        strSQLr += " and  tb1.HCD between 001 and 887 " '全保険者の検索に加える
        ' A literal 1 written into the query; it does not read gdiv.
        strSQLr += " and  tb1.DIV = 1"


        ' The delete runs before the select. If the select or an insert then fails, the exception
        ' propagates with JISYFINP1 already emptied or only partly refilled.
        Try

            '前のデータを削除
            db.ExecuteSql(strSQL1, -1)

            'データ抽出
            myReader = db.ExecuteSql2(strSQLr, -1)

            ' With no matching rows the loop is skipped, JISYFINP1 stays empty after the delete,
            ' and bRtn still becomes True below.
            If myReader.HasRows = True Then

                ' One insert statement is built and executed per key row, inside the loop, while
                ' the reader is still open.
                Do While myReader.Read = True

                    Dim strSQLw As String

                    ' The column list is NENDO, TCD and HCD, followed by 165 data columns. These
                    ' come in eleven blocks of 15: J1010xx through J1019xx, then J1161xx. The
                    ' value list below must keep exactly the same count and order, or the insert
                    ' fails.
                    strSQLw = "insert into JISYFINP1("
                    strSQLw += "  NENDO"
                    strSQLw += " ,TCD"
                    strSQLw += " ,HCD"
                    strSQLw += " ,J101001"
                    strSQLw += " ,J101002"
                    strSQLw += " ,J101003"
                    strSQLw += " ,J101004"
                    strSQLw += " ,J101005"
                    strSQLw += " ,J101006"
                    strSQLw += " ,J101007"
                    strSQLw += " ,J101008"
                    strSQLw += " ,J101009"
                    strSQLw += " ,J101010"
                    strSQLw += " ,J101011"
                    strSQLw += " ,J101012"
                    strSQLw += " ,J101013"
                    strSQLw += " ,J101014"
                    strSQLw += " ,J101015"
                    strSQLw += " ,J101101"
                    strSQLw += " ,J101102"
                    strSQLw += " ,J101103"
                    strSQLw += " ,J101104"
                    strSQLw += " ,J101105"
                    strSQLw += " ,J101106"
                    strSQLw += " ,J101107"
                    strSQLw += " ,J101108"
                    strSQLw += " ,J101109"
                    strSQLw += " ,J101110"
                    strSQLw += " ,J101111"
                    strSQLw += " ,J101112"
                    strSQLw += " ,J101113"
                    strSQLw += " ,J101114"
                    strSQLw += " ,J101115"
                    strSQLw += " ,J101201"
                    strSQLw += " ,J101202"
                    strSQLw += " ,J101203"
                    strSQLw += " ,J101204"
                    strSQLw += " ,J101205"
                    strSQLw += " ,J101206"
                    strSQLw += " ,J101207"
                    strSQLw += " ,J101208"
                    strSQLw += " ,J101209"
                    strSQLw += " ,J101210"
                    strSQLw += " ,J101211"
                    strSQLw += " ,J101212"
                    strSQLw += " ,J101213"
                    strSQLw += " ,J101214"
                    strSQLw += " ,J101215"
                    strSQLw += " ,J101301"
                    strSQLw += " ,J101302"
                    strSQLw += " ,J101303"
                    strSQLw += " ,J101304"
                    strSQLw += " ,J101305"
                    strSQLw += " ,J101306"
                    strSQLw += " ,J101307"
                    strSQLw += " ,J101308"
                    strSQLw += " ,J101309"
                    strSQLw += " ,J101310"
                    strSQLw += " ,J101311"
                    strSQLw += " ,J101312"
                    strSQLw += " ,J101313"
                    strSQLw += " ,J101314"
                    strSQLw += " ,J101315"
                    strSQLw += " ,J101401"
                    strSQLw += " ,J101402"
                    strSQLw += " ,J101403"
                    strSQLw += " ,J101404"
                    strSQLw += " ,J101405"
                    strSQLw += " ,J101406"
                    strSQLw += " ,J101407"
                    strSQLw += " ,J101408"
                    strSQLw += " ,J101409"
                    strSQLw += " ,J101410"
                    strSQLw += " ,J101411"
                    strSQLw += " ,J101412"
                    strSQLw += " ,J101413"
                    strSQLw += " ,J101414"
                    strSQLw += " ,J101415"
                    strSQLw += " ,J101501"
                    strSQLw += " ,J101502"
                    strSQLw += " ,J101503"
                    strSQLw += " ,J101504"
                    strSQLw += " ,J101505"
                    strSQLw += " ,J101506"
                    strSQLw += " ,J101507"
                    strSQLw += " ,J101508"
                    strSQLw += " ,J101509"
                    strSQLw += " ,J101510"
                    strSQLw += " ,J101511"
                    strSQLw += " ,J101512"
                    strSQLw += " ,J101513"
                    strSQLw += " ,J101514"
                    strSQLw += " ,J101515"
                    strSQLw += " ,J101601"
                    strSQLw += " ,J101602"
                    strSQLw += " ,J101603"
                    strSQLw += " ,J101604"
                    strSQLw += " ,J101605"
                    strSQLw += " ,J101606"
                    strSQLw += " ,J101607"
                    strSQLw += " ,J101608"
                    strSQLw += " ,J101609"
                    strSQLw += " ,J101610"
                    strSQLw += " ,J101611"
                    strSQLw += " ,J101612"
                    strSQLw += " ,J101613"
                    strSQLw += " ,J101614"
                    strSQLw += " ,J101615"
                    strSQLw += " ,J101701"
                    strSQLw += " ,J101702"
                    strSQLw += " ,J101703"
                    strSQLw += " ,J101704"
                    strSQLw += " ,J101705"
                    strSQLw += " ,J101706"
                    strSQLw += " ,J101707"
                    strSQLw += " ,J101708"
                    strSQLw += " ,J101709"
                    strSQLw += " ,J101710"
                    strSQLw += " ,J101711"
                    strSQLw += " ,J101712"
                    strSQLw += " ,J101713"
                    strSQLw += " ,J101714"
                    strSQLw += " ,J101715"
                    strSQLw += " ,J101801"
                    strSQLw += " ,J101802"
                    strSQLw += " ,J101803"
                    strSQLw += " ,J101804"
                    strSQLw += " ,J101805"
                    strSQLw += " ,J101806"
                    strSQLw += " ,J101807"
                    strSQLw += " ,J101808"
                    strSQLw += " ,J101809"
                    strSQLw += " ,J101810"
                    strSQLw += " ,J101811"
                    strSQLw += " ,J101812"
                    strSQLw += " ,J101813"
                    strSQLw += " ,J101814"
                    strSQLw += " ,J101815"
                    strSQLw += " ,J101901"
                    strSQLw += " ,J101902"
                    strSQLw += " ,J101903"
                    strSQLw += " ,J101904"
                    strSQLw += " ,J101905"
                    strSQLw += " ,J101906"
                    strSQLw += " ,J101907"
                    strSQLw += " ,J101908"
                    strSQLw += " ,J101909"
                    strSQLw += " ,J101910"
                    strSQLw += " ,J101911"
                    strSQLw += " ,J101912"
                    strSQLw += " ,J101913"
                    strSQLw += " ,J101914"
                    strSQLw += " ,J101915"
                    strSQLw += " ,J116101"
                    strSQLw += " ,J116102"
                    strSQLw += " ,J116103"
                    strSQLw += " ,J116104"
                    strSQLw += " ,J116105"
                    strSQLw += " ,J116106"
                    strSQLw += " ,J116107"
                    strSQLw += " ,J116108"
                    strSQLw += " ,J116109"
                    strSQLw += " ,J116110"
                    strSQLw += " ,J116111"
                    strSQLw += " ,J116112"
                    strSQLw += " ,J116113"
                    strSQLw += " ,J116114"
                    strSQLw += " ,J116115"
                    ' Closes the column list at 168 columns: 3 keys plus 165 data columns.
                    strSQLw += ")"
                    strSQLw += " values("
                    ' NENDO is written back as a single-quoted literal built from the value just
                    ' read, so it returns in the same text form the database gave out.
                    strSQLw += " '" + myReader("tb1_NENDO") + "'"

                    ' TCD and HCD go in unquoted, using their ToString text, just as the filter
                    ' above compares TCD and HCD to unquoted numbers.
                    strSQLw += "," & myReader("tb1_TCD").ToString
                    strSQLw += "," & myReader("tb1_HCD").ToString
                    ' Only the first block, J101001 to J101015, starts as null; every later block
                    ' starts at zero.
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    ' From J101101 onward, all 150 remaining data columns start at 0. That covers
                    ' J1011xx to J1019xx (135 columns) plus the 15 J1161xx columns.
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"

                    ' Closes the value list with 3 key values, 15 nulls and 150 zeros, which
                    ' matches the 168 columns named above.
                    strSQLw += ");"

                    ' If one insert throws, the loop stops there. Rows inserted for earlier keys
                    ' stay in the table and later keys are missing.
                    db.ExecuteSql(strSQLw, -1)
                Loop

            End If

            ' Reached only after the delete, the select and every insert have succeeded.
            bRtn = True

        Catch ex As Exception
            ' The failure is rethrown with the method name as prefix and kept as InnerException.
            ' So the method either returns True or throws, and never returns False.
            Throw New Exception("J07011FS1 " + ex.Message, ex)

        Finally
            ' Runs on success and on failure alike. The Nothing check covers a throw from the
            ' delete or from ExecuteSql2, before the reader was assigned.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If

        End Try

        Return bRtn


    End Function
    '****************************************************************
    '   【戻値】True:終了、False:中止
    '****************************************************************
    Public Function J07011FS2(ByVal g選択 As Integer) As Boolean

        ' Same rebuild as J07011FS1, but into JISYFINP2 with J2-prefixed columns. The source
        ' table, the filter and the handling of g選択 are identical: 0 copies only HCD =
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 copies every HCD whose SEL is 1, and any other value leaves JISYFINP2
        ' empty with a True result.
        Dim myReader As OdbcDataReader = Nothing
        Dim bRtn As Boolean = False


        Dim strSQL1 As String
        Dim strSQLr As String


        ' Empties the whole of JISYFINP2 on every call. It does not touch JISYFINP1, so the two
        ' tables are rebuilt independently.
        strSQL1 = "delete from JISYFINP2;"

        ' Same select text as J07011FS1, so both tables receive the same key set when called with
        ' the same fields and selection.
        strSQLr = "select "
        strSQLr += " tb1.NENDO as tb1_NENDO"
        strSQLr += ",tb1.TCD as tb1_TCD"
        strSQLr += ",tb1.HCD as tb1_HCD"
        strSQLr += " from JISY08F121 as tb1"
        strSQLr += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strSQLr += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The worked cases are the same as in J07011FS1. For example, g選択 = 1 turns the first
        ' branch into "1 = 0" and keeps only keys whose 保険者マスタ.SEL is 1. A missing master row
        ' gives NULL, so that key is skipped.
        strSQLr += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString & "= 1)) "
        ' Bounds HCD to 1..887 in both modes. A gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 0 or 888 with g選択 = 0 therefore
        ' copies nothing.
        strSQLr += " and  tb1.HCD between 001 and 887 " '全保険者の検索に加える
        ' Fixed DIV = 1 literal, as in J07011FS1.
        strSQLr += " and  tb1.DIV = 1"

        ' Delete first, then read. A failure after the delete leaves JISYFINP2 emptied or only
        ' partly filled when the exception propagates.
        Try

            '前のデータを削除
            db.ExecuteSql(strSQL1, -1)

            'データ抽出
            myReader = db.ExecuteSql2(strSQLr, -1)

            ' An empty result skips the loop and the method still reports True with JISYFINP2 left
            ' empty.
            If myReader.HasRows = True Then

                ' Executes one insert per key row while the reader stays open.
                Do While myReader.Read = True

                    Dim strSQLw As String

                    ' NENDO, TCD and HCD are followed by 165 data columns in eleven blocks of 15:
                    ' J2010xx to J2019xx, then J2161xx. Keep the value list below in step with
                    ' this order and count.
                    strSQLw = "insert into JISYFINP2("
                    strSQLw += "  NENDO"
                    strSQLw += " ,TCD"
                    strSQLw += " ,HCD"
                    strSQLw += " ,J201001"
                    strSQLw += " ,J201002"
                    strSQLw += " ,J201003"
                    strSQLw += " ,J201004"
                    strSQLw += " ,J201005"
                    strSQLw += " ,J201006"
                    strSQLw += " ,J201007"
                    strSQLw += " ,J201008"
                    strSQLw += " ,J201009"
                    strSQLw += " ,J201010"
                    strSQLw += " ,J201011"
                    strSQLw += " ,J201012"
                    strSQLw += " ,J201013"
                    strSQLw += " ,J201014"
                    strSQLw += " ,J201015"
                    strSQLw += " ,J201101"
                    strSQLw += " ,J201102"
                    strSQLw += " ,J201103"
                    strSQLw += " ,J201104"
                    strSQLw += " ,J201105"
                    strSQLw += " ,J201106"
                    strSQLw += " ,J201107"
                    strSQLw += " ,J201108"
                    strSQLw += " ,J201109"
                    strSQLw += " ,J201110"
                    strSQLw += " ,J201111"
                    strSQLw += " ,J201112"
                    strSQLw += " ,J201113"
                    strSQLw += " ,J201114"
                    strSQLw += " ,J201115"
                    strSQLw += " ,J201201"
                    strSQLw += " ,J201202"
                    strSQLw += " ,J201203"
                    strSQLw += " ,J201204"
                    strSQLw += " ,J201205"
                    strSQLw += " ,J201206"
                    strSQLw += " ,J201207"
                    strSQLw += " ,J201208"
                    strSQLw += " ,J201209"
                    strSQLw += " ,J201210"
                    strSQLw += " ,J201211"
                    strSQLw += " ,J201212"
                    strSQLw += " ,J201213"
                    strSQLw += " ,J201214"
                    strSQLw += " ,J201215"
                    strSQLw += " ,J201301"
                    strSQLw += " ,J201302"
                    strSQLw += " ,J201303"
                    strSQLw += " ,J201304"
                    strSQLw += " ,J201305"
                    strSQLw += " ,J201306"
                    strSQLw += " ,J201307"
                    strSQLw += " ,J201308"
                    strSQLw += " ,J201309"
                    strSQLw += " ,J201310"
                    strSQLw += " ,J201311"
                    strSQLw += " ,J201312"
                    strSQLw += " ,J201313"
                    strSQLw += " ,J201314"
                    strSQLw += " ,J201315"
                    strSQLw += " ,J201401"
                    strSQLw += " ,J201402"
                    strSQLw += " ,J201403"
                    strSQLw += " ,J201404"
                    strSQLw += " ,J201405"
                    strSQLw += " ,J201406"
                    strSQLw += " ,J201407"
                    strSQLw += " ,J201408"
                    strSQLw += " ,J201409"
                    strSQLw += " ,J201410"
                    strSQLw += " ,J201411"
                    strSQLw += " ,J201412"
                    strSQLw += " ,J201413"
                    strSQLw += " ,J201414"
                    strSQLw += " ,J201415"
                    strSQLw += " ,J201501"
                    strSQLw += " ,J201502"
                    strSQLw += " ,J201503"
                    strSQLw += " ,J201504"
                    strSQLw += " ,J201505"
                    strSQLw += " ,J201506"
                    strSQLw += " ,J201507"
                    strSQLw += " ,J201508"
                    strSQLw += " ,J201509"
                    strSQLw += " ,J201510"
                    strSQLw += " ,J201511"
                    strSQLw += " ,J201512"
                    strSQLw += " ,J201513"
                    strSQLw += " ,J201514"
                    strSQLw += " ,J201515"
                    strSQLw += " ,J201601"
                    strSQLw += " ,J201602"
                    strSQLw += " ,J201603"
                    strSQLw += " ,J201604"
                    strSQLw += " ,J201605"
                    strSQLw += " ,J201606"
                    strSQLw += " ,J201607"
                    strSQLw += " ,J201608"
                    strSQLw += " ,J201609"
                    strSQLw += " ,J201610"
                    strSQLw += " ,J201611"
                    strSQLw += " ,J201612"
                    strSQLw += " ,J201613"
                    strSQLw += " ,J201614"
                    strSQLw += " ,J201615"
                    strSQLw += " ,J201701"
                    strSQLw += " ,J201702"
                    strSQLw += " ,J201703"
                    strSQLw += " ,J201704"
                    strSQLw += " ,J201705"
                    strSQLw += " ,J201706"
                    strSQLw += " ,J201707"
                    strSQLw += " ,J201708"
                    strSQLw += " ,J201709"
                    strSQLw += " ,J201710"
                    strSQLw += " ,J201711"
                    strSQLw += " ,J201712"
                    strSQLw += " ,J201713"
                    strSQLw += " ,J201714"
                    strSQLw += " ,J201715"
                    strSQLw += " ,J201801"
                    strSQLw += " ,J201802"
                    strSQLw += " ,J201803"
                    strSQLw += " ,J201804"
                    strSQLw += " ,J201805"
                    strSQLw += " ,J201806"
                    strSQLw += " ,J201807"
                    strSQLw += " ,J201808"
                    strSQLw += " ,J201809"
                    strSQLw += " ,J201810"
                    strSQLw += " ,J201811"
                    strSQLw += " ,J201812"
                    strSQLw += " ,J201813"
                    strSQLw += " ,J201814"
                    strSQLw += " ,J201815"
                    strSQLw += " ,J201901"
                    strSQLw += " ,J201902"
                    strSQLw += " ,J201903"
                    strSQLw += " ,J201904"
                    strSQLw += " ,J201905"
                    strSQLw += " ,J201906"
                    strSQLw += " ,J201907"
                    strSQLw += " ,J201908"
                    strSQLw += " ,J201909"
                    strSQLw += " ,J201910"
                    strSQLw += " ,J201911"
                    strSQLw += " ,J201912"
                    strSQLw += " ,J201913"
                    strSQLw += " ,J201914"
                    strSQLw += " ,J201915"
                    strSQLw += " ,J216101"
                    strSQLw += " ,J216102"
                    strSQLw += " ,J216103"
                    strSQLw += " ,J216104"
                    strSQLw += " ,J216105"
                    strSQLw += " ,J216106"
                    strSQLw += " ,J216107"
                    strSQLw += " ,J216108"
                    strSQLw += " ,J216109"
                    strSQLw += " ,J216110"
                    strSQLw += " ,J216111"
                    strSQLw += " ,J216112"
                    strSQLw += " ,J216113"
                    strSQLw += " ,J216114"
                    strSQLw += " ,J216115"
                    ' 168 columns in all, matching J07011FS1's layout block for block.
                    strSQLw += ")"
                    strSQLw += " values("
                    ' NENDO is re-quoted from the read value, and TCD and HCD follow unquoted, the
                    ' same way as in J07011FS1.
                    strSQLw += " '" + myReader("tb1_NENDO") + "'"

                    strSQLw += "," & myReader("tb1_TCD").ToString
                    strSQLw += "," & myReader("tb1_HCD").ToString
                    ' The J201001 to J201015 block starts as null.
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    strSQLw += ",null"
                    ' The remaining 150 columns, J201101 through J216115, all start at 0.
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"
                    strSQLw += ",0"


                    ' Completes 3 keys, 15 nulls and 150 zeros, which is 168 values for the 168
                    ' columns listed above.
                    strSQLw += ");"

                    ' A failing insert ends the loop with only the earlier keys written.
                    db.ExecuteSql(strSQLw, -1)
                Loop

            End If

            ' Set only after every statement has succeeded.
            bRtn = True

        Catch ex As Exception
            ' The failure is wrapped with the "J07011FS2 " prefix and the original kept as
            ' InnerException. Like J07011FS1, this method returns True or throws.
            Throw New Exception("J07011FS2 " + ex.Message, ex)

        Finally
            ' Releases the reader on every exit path. If the delete or the select threw first, it
            ' is still Nothing and is skipped.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If

        End Try

        Return bRtn


    End Function

End Class
