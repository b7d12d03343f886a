' Both methods rebuild a staging table from scratch: J07046FS1 rebuilds JISYFINP1 and J07046FS2
' rebuilds JISYFINP2, each getting one placeholder row per qualifying record of JISY08F41B. Each
' method first deletes every row of its table, then reads the NENDO, TCD and HCD keys selected by
' shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plus the g選択 argument. It then inserts each
' key with fixed starting values: null in the first fifteen data columns and 0 in the other 150.
' The two methods share no state with each other beyond those values and the db object, so either
' can be called alone and in any order. A failure is rethrown with the method name in front
' instead of being reported as False.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsPrtput
    '  変数

#Region "事業所FINP作成"
    ''' <summary>
    ''' Rebuilds JISYFINP1 for the current year, prefecture and insurer selection. The steps run in
    ''' this order: clear the table, select qualifying keys, then insert one initialised row per
    ''' key. g選択 picks the mode: 0 takes just the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 takes every insurer
    ''' whose SEL flag in 保険者マスタ is 1, and any other value matches nothing. Returns True whenever it
    ''' completes, including when no rows qualify; any database error comes back as an exception.
    ''' </summary>
    Public Function J07046FS1(ByVal g選択 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before disposing it.
        Dim dataReader As OdbcDataReader = Nothing
        ' Stays False only on the exception path, and that path rethrows, so callers never
        ' actually receive False.
        Dim ret As Boolean = False
        ' Has no where clause, so it empties the whole table, not only the rows for the current
        ' year or prefecture. That is why rerunning the method does not pile up duplicate rows.
        Dim delSql As String = "delete from JISYFINP1;"

        ' 対象データを取得するSQL文の作成
        Dim sql As String="select "
        ' Only the three key columns are read, and each is aliased with a tb1_ prefix. The insert
        ' below looks the columns up by these alias names, so renaming an alias here means
        ' changing that lookup too.
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += " from JISY08F41B as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as bare numbers.
        ' g選択 is spliced in as a literal, so each branch reduces to a constant test. With g選択 = 0
        ' the filter becomes HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and 0 = 0 or (... and 0 = 1), which keeps the one
        ' insurer. With g選択 = 1 it becomes (... and 1 = 0) or (SEL = 1 and 1 = 1), which keeps
        ' every flagged insurer. With g選択 = 2 both branches are false and no rows come back. A row
        ' with no matching 保険者マスタ entry gets a null SEL, so it fails the = 1 test and is excluded
        ' in mode 1.
        sql += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" _
            & " " & " and " & " " _
            & "tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & " " & " and " & " " _
            & "((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & " " & " and " & " " _
            & " " & g選択.ToString() & " = 0)" _
            & " or " _
            & "( (select SEL from 保険者マスタ where " _
            & " TCD = tb1.TCD " _
            & " and " _
            & " HCD = tb1.HCD)" _
            & " " & " = 1" _
            & " " & " and " & " " _
            & " " & g選択.ToString() & "= 1))" _
            & " " & " and " & " " _
            & "tb1.HCD between 001 and 299" _
            & " " & " and " & " " _
            & "tb1.DIV = 1"

        ' Nothing in this method undoes the delete if a later step throws. A failure during the
        ' select or partway through the loop leaves the table empty or holding only the rows
        ' inserted so far.
        Try
            ' FINP格納テーブルを初期化（データ削除）
            Call db.ExecuteSql(delSql, -1)

            ' The delete runs before this select, so the reader never sees rows from an earlier
            ' run. It only reads JISY08F41B and 保険者マスタ, never the table being rebuilt.
            dataReader = db.ExecuteSql2(sql, -1)

            ' Read would return False at once on an empty result anyway, so this test only skips
            ' the loop. An empty result still reaches ret = True, and the table is left empty.
            If dataReader.HasRows = True Then
                While dataReader.Read()
                    ' FINP格納テーブルに永続データを格納するSQL文の作成
                    Dim insSql As String="insert into JISYFINP1("
                    insSql += "  NENDO"
                    insSql += " ,TCD"
                    insSql += " ,HCD"
                    ' The first group of fifteen columns, J101001 to J101015, is the only group
                    ' that receives null. Every later group is set to 0.
                    insSql += " ,J101001"
                    insSql += " ,J101002"
                    insSql += " ,J101003"
                    insSql += " ,J101004"
                    insSql += " ,J101005"
                    insSql += " ,J101006"
                    insSql += " ,J101007"
                    insSql += " ,J101008"
                    insSql += " ,J101009"
                    insSql += " ,J101010"
                    insSql += " ,J101011"
                    insSql += " ,J101012"
                    insSql += " ,J101013"
                    insSql += " ,J101014"
                    insSql += " ,J101015"
                    ' From here on come ten groups of fifteen columns each: J1011xx through
                    ' J1019xx, then J1161xx. That gives 150 columns, each with suffixes 01 to 15,
                    ' and every one of them is matched by a zero value further down.
                    insSql += " ,J101101"
                    insSql += " ,J101102"
                    insSql += " ,J101103"
                    insSql += " ,J101104"
                    insSql += " ,J101105"
                    insSql += " ,J101106"
                    insSql += " ,J101107"
                    insSql += " ,J101108"
                    insSql += " ,J101109"
                    insSql += " ,J101110"
                    insSql += " ,J101111"
                    insSql += " ,J101112"
                    insSql += " ,J101113"
                    insSql += " ,J101114"
                    insSql += " ,J101115"
                    insSql += " ,J101201"
                    insSql += " ,J101202"
                    insSql += " ,J101203"
                    insSql += " ,J101204"
                    insSql += " ,J101205"
                    insSql += " ,J101206"
                    insSql += " ,J101207"
                    insSql += " ,J101208"
                    insSql += " ,J101209"
                    insSql += " ,J101210"
                    insSql += " ,J101211"
                    insSql += " ,J101212"
                    insSql += " ,J101213"
                    insSql += " ,J101214"
                    insSql += " ,J101215"
                    insSql += " ,J101301"
                    insSql += " ,J101302"
                    insSql += " ,J101303"
                    insSql += " ,J101304"
                    insSql += " ,J101305"
                    insSql += " ,J101306"
                    insSql += " ,J101307"
                    insSql += " ,J101308"
                    insSql += " ,J101309"
                    insSql += " ,J101310"
                    insSql += " ,J101311"
                    insSql += " ,J101312"
                    insSql += " ,J101313"
                    insSql += " ,J101314"
                    insSql += " ,J101315"
                    insSql += " ,J101401"
                    insSql += " ,J101402"
                    insSql += " ,J101403"
                    insSql += " ,J101404"
                    insSql += " ,J101405"
                    insSql += " ,J101406"
                    insSql += " ,J101407"
                    insSql += " ,J101408"
                    insSql += " ,J101409"
                    insSql += " ,J101410"
                    insSql += " ,J101411"
                    insSql += " ,J101412"
                    insSql += " ,J101413"
                    insSql += " ,J101414"
                    insSql += " ,J101415"
                    insSql += " ,J101501"
                    insSql += " ,J101502"
                    insSql += " ,J101503"
                    insSql += " ,J101504"
                    insSql += " ,J101505"
                    insSql += " ,J101506"
                    insSql += " ,J101507"
                    insSql += " ,J101508"
                    insSql += " ,J101509"
                    insSql += " ,J101510"
                    insSql += " ,J101511"
                    insSql += " ,J101512"
                    insSql += " ,J101513"
                    insSql += " ,J101514"
                    insSql += " ,J101515"
                    insSql += " ,J101601"
                    insSql += " ,J101602"
                    insSql += " ,J101603"
                    insSql += " ,J101604"
                    insSql += " ,J101605"
                    insSql += " ,J101606"
                    insSql += " ,J101607"
                    insSql += " ,J101608"
                    insSql += " ,J101609"
                    insSql += " ,J101610"
                    insSql += " ,J101611"
                    insSql += " ,J101612"
                    insSql += " ,J101613"
                    insSql += " ,J101614"
                    insSql += " ,J101615"
                    insSql += " ,J101701"
                    insSql += " ,J101702"
                    insSql += " ,J101703"
                    insSql += " ,J101704"
                    insSql += " ,J101705"
                    insSql += " ,J101706"
                    insSql += " ,J101707"
                    insSql += " ,J101708"
                    insSql += " ,J101709"
                    insSql += " ,J101710"
                    insSql += " ,J101711"
                    insSql += " ,J101712"
                    insSql += " ,J101713"
                    insSql += " ,J101714"
                    insSql += " ,J101715"
                    insSql += " ,J101801"
                    insSql += " ,J101802"
                    insSql += " ,J101803"
                    insSql += " ,J101804"
                    insSql += " ,J101805"
                    insSql += " ,J101806"
                    insSql += " ,J101807"
                    insSql += " ,J101808"
                    insSql += " ,J101809"
                    insSql += " ,J101810"
                    insSql += " ,J101811"
                    insSql += " ,J101812"
                    insSql += " ,J101813"
                    insSql += " ,J101814"
                    insSql += " ,J101815"
                    insSql += " ,J101901"
                    insSql += " ,J101902"
                    insSql += " ,J101903"
                    insSql += " ,J101904"
                    insSql += " ,J101905"
                    insSql += " ,J101906"
                    insSql += " ,J101907"
                    insSql += " ,J101908"
                    insSql += " ,J101909"
                    insSql += " ,J101910"
                    insSql += " ,J101911"
                    insSql += " ,J101912"
                    insSql += " ,J101913"
                    insSql += " ,J101914"
                    insSql += " ,J101915"
                    ' The last group breaks the J101 numbering and uses the J116 prefix. Its
                    ' fifteen columns are still filled positionally by the final fifteen zeros.
                    insSql += " ,J116101"
                    insSql += " ,J116102"
                    insSql += " ,J116103"
                    insSql += " ,J116104"
                    insSql += " ,J116105"
                    insSql += " ,J116106"
                    insSql += " ,J116107"
                    insSql += " ,J116108"
                    insSql += " ,J116109"
                    insSql += " ,J116110"
                    insSql += " ,J116111"
                    insSql += " ,J116112"
                    insSql += " ,J116113"
                    insSql += " ,J116114"
                    insSql += " ,J116115"
                    ' The value list below is positional, so its 153 entries must line up
                    ' one-for-one with the 153 names above: 3 keys, 15 nulls and 150 zeros. Adding
                    ' or removing a column name without a matching value line shifts every later
                    ' value into the wrong column, or makes the insert fail on a count mismatch.
                    insSql += ")"
                    insSql += " values("
                    ' NENDO is wrapped in quotes here just as the where clause quotes gﾈﾝﾄﾞ, so
                    ' the year stays a string value.
                    insSql += " '" + dataReader("tb1_NENDO") + "'"
                    ' TCD and HCD go in unquoted, as numbers, just as they were compared in the
                    ' select.
                    insSql += "," & dataReader("tb1_TCD").ToString()
                    insSql += "," & dataReader("tb1_HCD").ToString()
                    ' These fifteen nulls fill J101001 through J101015 in order.
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    ' These 150 zeros fill J101101 through J116115 in column order: nine groups of
                    ' fifteen from J1011xx to J1019xx, then fifteen for J1161xx.
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    ' The statement is closed with a semicolon in the same style as delSql and
                    ' passed to db.ExecuteSql on the next line, one statement per source row. For
                    ' example, three qualifying keys produce three separate inserts.
                    insSql += ");"

                    ' FINP格納テーブルにデータを追加
                    Call db.ExecuteSql(insSql, -1)
                End While
            End If

            ' Reached only after the delete, the select and every insert have finished without an
            ' exception.
            ret = True

        Catch e As Exception
            ' Puts the method name in front of the original message so a caller handling several
            ' steps can tell which table failed. The original exception is kept as the inner
            ' exception, which preserves its type and stack.
            Throw New Exception("J07046FS1 " + e.Message, e)
        Finally
            ' Runs on both success and failure, so the reader is released even when an insert
            ' throws mid-loop. The Nothing test covers a failure that happens before ExecuteSql2
            ' returns.
            If dataReader IsNot Nothing Then
                dataReader.Dispose()
            End If
        End Try

        ' Always True when the method returns normally.
        Return ret
    End Function
    ''' <summary>
    ''' Rebuilds JISYFINP2 the same way J07046FS1 rebuilds JISYFINP1. It uses the same source table,
    ''' the same filter, the same g選択 modes and the same error handling. The only differences are
    ''' the target table and the J2 column prefix, so a change to the filter or to the null/zero
    ''' layout in one method needs the same change in the other to keep the two tables keyed alike.
    ''' </summary>
    Public Function J07046FS2(ByVal g選択 As Integer) As Boolean

        ' Initialised to Nothing for the same reason as in J07046FS1: the Finally block disposes
        ' the reader only if one was actually obtained.
        Dim dataReader As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        ' Empties all of JISYFINP2 whatever the year or prefecture, so each run replaces the
        ' table's full contents. JISYFINP1 is left untouched.
        Dim delSql As String = "delete from JISYFINP2;"

        ' 対象データを取得するSQL文の作成
        Dim sql As String="select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += " from JISY08F41B as tb1"
        ' Identical filter to J07046FS1, so for the same shared values and g選択 both tables receive
        ' exactly the same NENDO, TCD and HCD keys. With g選択 = 0 only HCD = gﾎｹﾝｼｬﾊﾞﾝｼﾞｳ
        ' qualifies. With 1, every HCD whose SEL is 1 qualifies. In both modes HCD must also fall
        ' between 1 and 299 inclusive and DIV must be 1.
        sql += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" _
            & " " & " and " & " " _
            & "tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & " " & " and " & " " _
            & "((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & " " & " and " & " " _
            & " " & g選択.ToString() & " = 0)" _
            & " or " _
            & "( (select SEL from 保険者マスタ where " _
            & " TCD = tb1.TCD " _
            & " and " _
            & " HCD = tb1.HCD)" _
            & " " & " = 1" _
            & " " & " and " & " " _
            & " " & g選択.ToString() & "= 1))" _
            & " " & " and " & " " _
            & "tb1.HCD between 001 and 299" _
            & " " & " and " & " " _
            & "tb1.DIV = 1"

        ' As in the first method, the delete is not reversed if the select or an insert fails
        ' later in this block.
        Try
            ' FINP格納テーブルを初期化（データ削除）
            Call db.ExecuteSql(delSql, -1)

            dataReader = db.ExecuteSql2(sql, -1)

            ' An empty result skips the loop but still counts as success, leaving JISYFINP2 empty.
            If dataReader.HasRows = True Then
                While dataReader.Read()
                    ' FINP格納テーブルに永続データを格納するSQL文の作成
                    Dim insSql As String="insert into JISYFINP2("
                    insSql += "  NENDO"
                    insSql += " ,TCD"
                    insSql += " ,HCD"
                    ' J201001 through J201015 form the only group that starts as null.
                    insSql += " ,J201001"
                    insSql += " ,J201002"
                    insSql += " ,J201003"
                    insSql += " ,J201004"
                    insSql += " ,J201005"
                    insSql += " ,J201006"
                    insSql += " ,J201007"
                    insSql += " ,J201008"
                    insSql += " ,J201009"
                    insSql += " ,J201010"
                    insSql += " ,J201011"
                    insSql += " ,J201012"
                    insSql += " ,J201013"
                    insSql += " ,J201014"
                    insSql += " ,J201015"
                    ' The following 150 names, J2011xx through J2019xx plus J2161xx, are matched
                    ' in order by the 150 zeros in the value list.
                    insSql += " ,J201101"
                    insSql += " ,J201102"
                    insSql += " ,J201103"
                    insSql += " ,J201104"
                    insSql += " ,J201105"
                    insSql += " ,J201106"
                    insSql += " ,J201107"
                    insSql += " ,J201108"
                    insSql += " ,J201109"
                    insSql += " ,J201110"
                    insSql += " ,J201111"
                    insSql += " ,J201112"
                    insSql += " ,J201113"
                    insSql += " ,J201114"
                    insSql += " ,J201115"
                    insSql += " ,J201201"
                    insSql += " ,J201202"
                    insSql += " ,J201203"
                    insSql += " ,J201204"
                    insSql += " ,J201205"
                    insSql += " ,J201206"
                    insSql += " ,J201207"
                    insSql += " ,J201208"
                    insSql += " ,J201209"
                    insSql += " ,J201210"
                    insSql += " ,J201211"
                    insSql += " ,J201212"
                    insSql += " ,J201213"
                    insSql += " ,J201214"
                    insSql += " ,J201215"
                    insSql += " ,J201301"
                    insSql += " ,J201302"
                    insSql += " ,J201303"
                    insSql += " ,J201304"
                    insSql += " ,J201305"
                    insSql += " ,J201306"
                    insSql += " ,J201307"
                    insSql += " ,J201308"
                    insSql += " ,J201309"
                    insSql += " ,J201310"
                    insSql += " ,J201311"
                    insSql += " ,J201312"
                    insSql += " ,J201313"
                    insSql += " ,J201314"
                    insSql += " ,J201315"
                    insSql += " ,J201401"
                    insSql += " ,J201402"
                    insSql += " ,J201403"
                    insSql += " ,J201404"
                    insSql += " ,J201405"
                    insSql += " ,J201406"
                    insSql += " ,J201407"
                    insSql += " ,J201408"
                    insSql += " ,J201409"
                    insSql += " ,J201410"
                    insSql += " ,J201411"
                    insSql += " ,J201412"
                    insSql += " ,J201413"
                    insSql += " ,J201414"
                    insSql += " ,J201415"
                    insSql += " ,J201501"
                    insSql += " ,J201502"
                    insSql += " ,J201503"
                    insSql += " ,J201504"
                    insSql += " ,J201505"
                    insSql += " ,J201506"
                    insSql += " ,J201507"
                    insSql += " ,J201508"
                    insSql += " ,J201509"
                    insSql += " ,J201510"
                    insSql += " ,J201511"
                    insSql += " ,J201512"
                    insSql += " ,J201513"
                    insSql += " ,J201514"
                    insSql += " ,J201515"
                    insSql += " ,J201601"
                    insSql += " ,J201602"
                    insSql += " ,J201603"
                    insSql += " ,J201604"
                    insSql += " ,J201605"
                    insSql += " ,J201606"
                    insSql += " ,J201607"
                    insSql += " ,J201608"
                    insSql += " ,J201609"
                    insSql += " ,J201610"
                    insSql += " ,J201611"
                    insSql += " ,J201612"
                    insSql += " ,J201613"
                    insSql += " ,J201614"
                    insSql += " ,J201615"
                    insSql += " ,J201701"
                    insSql += " ,J201702"
                    insSql += " ,J201703"
                    insSql += " ,J201704"
                    insSql += " ,J201705"
                    insSql += " ,J201706"
                    insSql += " ,J201707"
                    insSql += " ,J201708"
                    insSql += " ,J201709"
                    insSql += " ,J201710"
                    insSql += " ,J201711"
                    insSql += " ,J201712"
                    insSql += " ,J201713"
                    insSql += " ,J201714"
                    insSql += " ,J201715"
                    insSql += " ,J201801"
                    insSql += " ,J201802"
                    insSql += " ,J201803"
                    insSql += " ,J201804"
                    insSql += " ,J201805"
                    insSql += " ,J201806"
                    insSql += " ,J201807"
                    insSql += " ,J201808"
                    insSql += " ,J201809"
                    insSql += " ,J201810"
                    insSql += " ,J201811"
                    insSql += " ,J201812"
                    insSql += " ,J201813"
                    insSql += " ,J201814"
                    insSql += " ,J201815"
                    insSql += " ,J201901"
                    insSql += " ,J201902"
                    insSql += " ,J201903"
                    insSql += " ,J201904"
                    insSql += " ,J201905"
                    insSql += " ,J201906"
                    insSql += " ,J201907"
                    insSql += " ,J201908"
                    insSql += " ,J201909"
                    insSql += " ,J201910"
                    insSql += " ,J201911"
                    insSql += " ,J201912"
                    insSql += " ,J201913"
                    insSql += " ,J201914"
                    insSql += " ,J201915"
                    ' The J216 group comes last, mirroring the J116 group in JISYFINP1.
                    insSql += " ,J216101"
                    insSql += " ,J216102"
                    insSql += " ,J216103"
                    insSql += " ,J216104"
                    insSql += " ,J216105"
                    insSql += " ,J216106"
                    insSql += " ,J216107"
                    insSql += " ,J216108"
                    insSql += " ,J216109"
                    insSql += " ,J216110"
                    insSql += " ,J216111"
                    insSql += " ,J216112"
                    insSql += " ,J216113"
                    insSql += " ,J216114"
                    insSql += " ,J216115"
                    ' The value count must match these 153 column names position by position,
                    ' exactly as in the first method.
                    insSql += ")"
                    insSql += " values("
                    ' The year is quoted and the two codes below are left bare, matching how each
                    ' was compared in the select.
                    insSql += " '" + dataReader("tb1_NENDO") + "'"
                    insSql += "," & dataReader("tb1_TCD").ToString()
                    insSql += "," & dataReader("tb1_HCD").ToString()
                    ' These nulls line up with the fifteen J2010xx columns.
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    insSql += ",null"
                    ' The zero run starts at J201101 and ends at J216115, 150 values in all.
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    insSql += ",0"
                    ' Each insert is a complete, separately executed statement, so rows already
                    ' written stay in the table if a later one fails.
                    insSql += ");"

                    ' FINP格納テーブルにデータを追加
                    Call db.ExecuteSql(insSql, -1)
                End While
            End If

            ' Set only after the delete, the select and every insert have succeeded, whether or
            ' not any rows were found.
            ret = True

        Catch e As Exception
            ' The prefix here names J07046FS2, so a failure can be told apart from one raised by
            ' J07046FS1.
            Throw New Exception("J07046FS2 " + e.Message, e)
        Finally
            ' Releases the reader on every exit path, including an exception thrown inside the
            ' loop.
            If dataReader IsNot Nothing Then
                dataReader.Dispose()
            End If
        End Try

        ' Returns True on every normal exit; errors leave only through the rethrow above.
        Return ret
    End Function
#End Region

End Class
