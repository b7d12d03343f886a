' Rebuilds two work tables, JISYFINP3 and JISYFINP4, from the same selection of rows in
' JISY08F21B. Each method first empties its target table. It then queries JISY08F21B using the
' year, TCD and HCD held in the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and inserts
' one initialised row for each match: the key columns NENDO, TCD and HCD, fifteen nulls, then 120
' zeros. The g選択 argument switches between a single HCD (0) and every HCD flagged SEL = 1 in
' 保険者マスタ (1). The two methods differ only in the target table and its column prefix, J301 versus
' J401, and both run all SQL through the shared db object.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class ClsPrtput

    ''' <summary>
    ''' Empties JISYFINP3, then fills it with one placeholder row per matching JISY08F21B row. It
    ''' returns True once every insert has run and never returns False, because any failure is
    ''' rethrown from the Catch instead. g選択 must be 0 or 1 to select anything. For example, g選択 = 2
    ''' makes both halves of the HCD condition false, so the table is cleared and left empty while
    ''' the method still returns True.
    ''' </summary>
    Public Function J07026FS3(ByVal g選択 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can dispose it. It stays Nothing if the
        ' delete or the select throws before it is assigned.
        Dim rs As OdbcDataReader = Nothing
        Dim result As Boolean = False

        ' The delete has no WHERE clause, so every existing row is discarded, whatever its NENDO
        ' or TCD, not just the rows about to be rebuilt.
        Dim sqlDELT As String = "delete from " & "JISYFINP3" & ";"

        ' Only the three key columns are read, and they are copied unchanged into the insert. The
        ' tb1_ aliases are the names the reader is indexed by inside the loop.
        Dim sql As String = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"

        ' JISY08F21B is the only source of rows. The 保険者マスタ lookup in the filter only decides
        ' which of its rows qualify and adds no columns.
        sql = sql & " from " & "JISY08F21B" & " as tb1"
        ' NENDO is compared as a quoted string built from gﾈﾝﾄﾞ, while TCD and HCD are spliced in
        ' unquoted as numbers. All three shared values are read when the method runs, so they must
        ' be set before it is called.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql = sql & " " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' g選択 is written into the SQL as a literal, so the database itself picks which bracketed
        ' branch of the OR applies. With g選択 = 0 the text reads "(tb1.HCD = X and 0 = 0) or (...
        ' and 0= 1)", which keeps only the one HCD held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        sql = sql & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and  " & " " & g選択.ToString() & " = 0)"
        ' With g選択 = 1 the first branch becomes "1 = 0" and falls away. Every HCD whose 保険者マスタ row
        ' for the same TCD and HCD has SEL = 1 is kept, and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is ignored. An HCD with
        ' no 保険者マスタ row gives a null subquery result, which is not equal to 1, so that HCD is
        ' excluded.
        sql = sql & " or ( (select SEL" & " from " & "保険者マスタ" & " where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and  " & " " & g選択.ToString() & "= 1))"
        ' These conditions are ANDed after the closing bracket of the OR, so they restrict both
        ' branches. The leading zeros in 001 do not matter in a numeric literal, so HCD must lie
        ' between 1 and 299 inclusive, and DIV must be 1. For example, HCD 300 is dropped even
        ' when it is flagged SEL = 1.
        sql = sql & " " & " and " & " tb1.HCD between 001 and 299 " & " and " & " tb1.DIV = 1"

        Try
            ' The delete runs before the select, so the table ends up empty even when the select
            ' returns no rows. If the select or an insert throws, nothing here restores the
            ' deleted rows.
            db.ExecuteSql(sqlDELT, -1)
            ' The reader stays open while each insert in the loop is run through db.ExecuteSql.
            rs = db.ExecuteSql2(sql, -1)

            ' When nothing matches, the loop is skipped and the method still reaches result =
            ' True, leaving the table empty.
            If rs.HasRows = True Then

                ' One insert is built and executed per source row. Rows are written one at a time,
                ' so a failure partway through leaves the rows already inserted in place.
                Do While rs.Read()

                    ' The column list and the value list must stay aligned position by position.
                    ' There are three keys, then 135 J301 columns in nine groups of fifteen (010
                    ' to 015, 017, 018, 019), matched by 3 key values, 15 nulls and 120 zeros.
                    ' Adding or removing a column means adding or removing a value at the same
                    ' position.
                    Dim sqlINS As String = "insert into " & "JISYFINP3" & "("

                    sqlINS = sqlINS & "  NENDO"
                    sqlINS = sqlINS & " ,TCD"
                    sqlINS = sqlINS & " ,HCD"
                    ' The first group, J301001 to J301015, is the only one that receives null
                    ' instead of 0.
                    sqlINS = sqlINS & " ,J301001"
                    sqlINS = sqlINS & " ,J301002"
                    sqlINS = sqlINS & " ,J301003"
                    sqlINS = sqlINS & " ,J301004"
                    sqlINS = sqlINS & " ,J301005"
                    sqlINS = sqlINS & " ,J301006"
                    sqlINS = sqlINS & " ,J301007"
                    sqlINS = sqlINS & " ,J301008"
                    sqlINS = sqlINS & " ,J301009"
                    sqlINS = sqlINS & " ,J301010"
                    sqlINS = sqlINS & " ,J301011"
                    sqlINS = sqlINS & " ,J301012"
                    sqlINS = sqlINS & " ,J301013"
                    sqlINS = sqlINS & " ,J301014"
                    sqlINS = sqlINS & " ,J301015"
                    ' From J301101 onward every column receives 0. The group numbers jump from 015
                    ' to 017, so there is no J3016xx column.
                    sqlINS = sqlINS & " ,J301101"
                    sqlINS = sqlINS & " ,J301102"
                    sqlINS = sqlINS & " ,J301103"
                    sqlINS = sqlINS & " ,J301104"
                    sqlINS = sqlINS & " ,J301105"
                    sqlINS = sqlINS & " ,J301106"
                    sqlINS = sqlINS & " ,J301107"
                    sqlINS = sqlINS & " ,J301108"
                    sqlINS = sqlINS & " ,J301109"
                    sqlINS = sqlINS & " ,J301110"
                    sqlINS = sqlINS & " ,J301111"
                    sqlINS = sqlINS & " ,J301112"
                    sqlINS = sqlINS & " ,J301113"
                    sqlINS = sqlINS & " ,J301114"
                    sqlINS = sqlINS & " ,J301115"
                    sqlINS = sqlINS & " ,J301201"
                    sqlINS = sqlINS & " ,J301202"
                    sqlINS = sqlINS & " ,J301203"
                    sqlINS = sqlINS & " ,J301204"
                    sqlINS = sqlINS & " ,J301205"
                    sqlINS = sqlINS & " ,J301206"
                    sqlINS = sqlINS & " ,J301207"
                    sqlINS = sqlINS & " ,J301208"
                    sqlINS = sqlINS & " ,J301209"
                    sqlINS = sqlINS & " ,J301210"
                    sqlINS = sqlINS & " ,J301211"
                    sqlINS = sqlINS & " ,J301212"
                    sqlINS = sqlINS & " ,J301213"
                    sqlINS = sqlINS & " ,J301214"
                    sqlINS = sqlINS & " ,J301215"
                    sqlINS = sqlINS & " ,J301301"
                    sqlINS = sqlINS & " ,J301302"
                    sqlINS = sqlINS & " ,J301303"
                    sqlINS = sqlINS & " ,J301304"
                    sqlINS = sqlINS & " ,J301305"
                    sqlINS = sqlINS & " ,J301306"
                    sqlINS = sqlINS & " ,J301307"
                    sqlINS = sqlINS & " ,J301308"
                    sqlINS = sqlINS & " ,J301309"
                    sqlINS = sqlINS & " ,J301310"
                    sqlINS = sqlINS & " ,J301311"
                    sqlINS = sqlINS & " ,J301312"
                    sqlINS = sqlINS & " ,J301313"
                    sqlINS = sqlINS & " ,J301314"
                    sqlINS = sqlINS & " ,J301315"
                    sqlINS = sqlINS & " ,J301401"
                    sqlINS = sqlINS & " ,J301402"
                    sqlINS = sqlINS & " ,J301403"
                    sqlINS = sqlINS & " ,J301404"
                    sqlINS = sqlINS & " ,J301405"
                    sqlINS = sqlINS & " ,J301406"
                    sqlINS = sqlINS & " ,J301407"
                    sqlINS = sqlINS & " ,J301408"
                    sqlINS = sqlINS & " ,J301409"
                    sqlINS = sqlINS & " ,J301410"
                    sqlINS = sqlINS & " ,J301411"
                    sqlINS = sqlINS & " ,J301412"
                    sqlINS = sqlINS & " ,J301413"
                    sqlINS = sqlINS & " ,J301414"
                    sqlINS = sqlINS & " ,J301415"
                    sqlINS = sqlINS & " ,J301501"
                    sqlINS = sqlINS & " ,J301502"
                    sqlINS = sqlINS & " ,J301503"
                    sqlINS = sqlINS & " ,J301504"
                    sqlINS = sqlINS & " ,J301505"
                    sqlINS = sqlINS & " ,J301506"
                    sqlINS = sqlINS & " ,J301507"
                    sqlINS = sqlINS & " ,J301508"
                    sqlINS = sqlINS & " ,J301509"
                    sqlINS = sqlINS & " ,J301510"
                    sqlINS = sqlINS & " ,J301511"
                    sqlINS = sqlINS & " ,J301512"
                    sqlINS = sqlINS & " ,J301513"
                    sqlINS = sqlINS & " ,J301514"
                    sqlINS = sqlINS & " ,J301515"
                    ' This is where the group numbering skips 016. Its values are still the next
                    ' fifteen zeros in order.
                    sqlINS = sqlINS & " ,J301701"
                    sqlINS = sqlINS & " ,J301702"
                    sqlINS = sqlINS & " ,J301703"
                    sqlINS = sqlINS & " ,J301704"
                    sqlINS = sqlINS & " ,J301705"
                    sqlINS = sqlINS & " ,J301706"
                    sqlINS = sqlINS & " ,J301707"
                    sqlINS = sqlINS & " ,J301708"
                    sqlINS = sqlINS & " ,J301709"
                    sqlINS = sqlINS & " ,J301710"
                    sqlINS = sqlINS & " ,J301711"
                    sqlINS = sqlINS & " ,J301712"
                    sqlINS = sqlINS & " ,J301713"
                    sqlINS = sqlINS & " ,J301714"
                    sqlINS = sqlINS & " ,J301715"
                    sqlINS = sqlINS & " ,J301801"
                    sqlINS = sqlINS & " ,J301802"
                    sqlINS = sqlINS & " ,J301803"
                    sqlINS = sqlINS & " ,J301804"
                    sqlINS = sqlINS & " ,J301805"
                    sqlINS = sqlINS & " ,J301806"
                    sqlINS = sqlINS & " ,J301807"
                    sqlINS = sqlINS & " ,J301808"
                    sqlINS = sqlINS & " ,J301809"
                    sqlINS = sqlINS & " ,J301810"
                    sqlINS = sqlINS & " ,J301811"
                    sqlINS = sqlINS & " ,J301812"
                    sqlINS = sqlINS & " ,J301813"
                    sqlINS = sqlINS & " ,J301814"
                    sqlINS = sqlINS & " ,J301815"
                    sqlINS = sqlINS & " ,J301901"
                    sqlINS = sqlINS & " ,J301902"
                    sqlINS = sqlINS & " ,J301903"
                    sqlINS = sqlINS & " ,J301904"
                    sqlINS = sqlINS & " ,J301905"
                    sqlINS = sqlINS & " ,J301906"
                    sqlINS = sqlINS & " ,J301907"
                    sqlINS = sqlINS & " ,J301908"
                    sqlINS = sqlINS & " ,J301909"
                    sqlINS = sqlINS & " ,J301910"
                    sqlINS = sqlINS & " ,J301911"
                    sqlINS = sqlINS & " ,J301912"
                    sqlINS = sqlINS & " ,J301913"
                    sqlINS = sqlINS & " ,J301914"
                    sqlINS = sqlINS & " ,J301915"
                    sqlINS = sqlINS & ")"
                    sqlINS = sqlINS & " values("

                    ' NENDO is wrapped in single quotes as text, matching how it is compared in
                    ' the select. Under Option Strict Off the Object returned by the reader is
                    ' joined with + through late binding, so its value is converted at run time.
                    sqlINS += " '" + rs("tb1_NENDO") + "'"
                    ' TCD and HCD are written unquoted through ToString(), the same way they were
                    ' compared in the select.
                    sqlINS = sqlINS & "," & rs("tb1_TCD").ToString()
                    sqlINS = sqlINS & "," & rs("tb1_HCD").ToString()
                    ' Fifteen nulls, one for each of J301001 to J301015.
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    ' From here, 120 zeros fill J301101 through J301915, eight groups of fifteen.
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    ' This closes the value list. The number of values before it must total 138 to
                    ' match the column list.
                    sqlINS = sqlINS & ");"

                    ' Each row's insert is executed at once rather than collected into a batch.
                    db.ExecuteSql(sqlINS, -1)

                Loop
            End If
            ' Reached only after the delete, the select and every insert have completed without
            ' throwing.
            result = True

            Return result

        Catch ex As Exception
            ' Any failure from the delete, the select or a single insert is rethrown. The new
            ' message has the method name in front of the original one, and the original exception
            ' is kept as the inner exception, so the caller never sees a False result.
            Throw New Exception("J07026FS3 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike to close the reader. The Nothing check covers a
            ' throw from the delete or the select before the reader was assigned.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Follows the same procedure as J07026FS3 but targets JISYFINP4 with J401-prefixed columns.
    ''' The selection, the g選択 rules and the null/zero layout are identical, so a filter change made
    ''' in one method needs the same change in the other for both tables to be built from the same
    ''' rows.
    ''' </summary>
    Public Function J07026FS4(ByVal g選択 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim result As Boolean = False

        ' Clears all of JISYFINP4 unconditionally. JISYFINP3 is not touched, so running this
        ' method alone leaves that table as it was.
        Dim sqlDELT As String = "delete from " & "JISYFINP4" & ";"

        ' This select text is identical to the one in J07026FS3. Given the same g選択 and shared
        ' values, both tables receive the same set of NENDO, TCD and HCD keys.
        Dim sql As String = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"

        sql = sql & " from " & "JISY08F21B" & " as tb1"
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql = sql & " " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' g選択 = 0 limits the result to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Any value other than 0 or 1
        ' makes both branches false and selects nothing.
        sql = sql & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and  " & " " & g選択.ToString() & " = 0)"
        ' With g選択 = 1, keys come from every HCD whose matching 保険者マスタ row has SEL = 1, regardless
        ' of gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. A missing 保険者マスタ row excludes that HCD.
        sql = sql & " or ( (select SEL" & " from " & "保険者マスタ" & " where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and  " & " " & g選択.ToString() & "= 1))"
        ' The HCD range of 1 to 299 and DIV = 1 are ANDed after the whole OR group, so they apply
        ' whichever branch g選択 picks.
        sql = sql & " " & " and " & " tb1.HCD between 001 and 299 " & " and " & " tb1.DIV = 1"

        Try
            ' The delete is issued first here as well, so a later failure can leave JISYFINP4
            ' empty or partly filled.
            db.ExecuteSql(sqlDELT, -1)
            ' The reader supplies the tb1_-aliased key columns that the loop copies into each
            ' insert.
            rs = db.ExecuteSql2(sql, -1)

            ' An empty result skips the loop and leaves JISYFINP4 with no rows, yet the method
            ' still returns True.
            If rs.HasRows = True Then

                Do While rs.Read()

                    ' A fresh statement is built for each row: 3 key columns plus 135 J401
                    ' columns, in the same nine groups of fifteen, with no 016 group.
                    Dim sqlINS As String = "insert into " & "JISYFINP4" & "("

                    sqlINS = sqlINS & "  NENDO"
                    sqlINS = sqlINS & " ,TCD"
                    sqlINS = sqlINS & " ,HCD"
                    ' J401001 to J401015 line up with the fifteen nulls in the value list. Each
                    ' later column lines up with a 0.
                    sqlINS = sqlINS & " ,J401001"
                    sqlINS = sqlINS & " ,J401002"
                    sqlINS = sqlINS & " ,J401003"
                    sqlINS = sqlINS & " ,J401004"
                    sqlINS = sqlINS & " ,J401005"
                    sqlINS = sqlINS & " ,J401006"
                    sqlINS = sqlINS & " ,J401007"
                    sqlINS = sqlINS & " ,J401008"
                    sqlINS = sqlINS & " ,J401009"
                    sqlINS = sqlINS & " ,J401010"
                    sqlINS = sqlINS & " ,J401011"
                    sqlINS = sqlINS & " ,J401012"
                    sqlINS = sqlINS & " ,J401013"
                    sqlINS = sqlINS & " ,J401014"
                    sqlINS = sqlINS & " ,J401015"
                    sqlINS = sqlINS & " ,J401101"
                    sqlINS = sqlINS & " ,J401102"
                    sqlINS = sqlINS & " ,J401103"
                    sqlINS = sqlINS & " ,J401104"
                    sqlINS = sqlINS & " ,J401105"
                    sqlINS = sqlINS & " ,J401106"
                    sqlINS = sqlINS & " ,J401107"
                    sqlINS = sqlINS & " ,J401108"
                    sqlINS = sqlINS & " ,J401109"
                    sqlINS = sqlINS & " ,J401110"
                    sqlINS = sqlINS & " ,J401111"
                    sqlINS = sqlINS & " ,J401112"
                    sqlINS = sqlINS & " ,J401113"
                    sqlINS = sqlINS & " ,J401114"
                    sqlINS = sqlINS & " ,J401115"
                    sqlINS = sqlINS & " ,J401201"
                    sqlINS = sqlINS & " ,J401202"
                    sqlINS = sqlINS & " ,J401203"
                    sqlINS = sqlINS & " ,J401204"
                    sqlINS = sqlINS & " ,J401205"
                    sqlINS = sqlINS & " ,J401206"
                    sqlINS = sqlINS & " ,J401207"
                    sqlINS = sqlINS & " ,J401208"
                    sqlINS = sqlINS & " ,J401209"
                    sqlINS = sqlINS & " ,J401210"
                    sqlINS = sqlINS & " ,J401211"
                    sqlINS = sqlINS & " ,J401212"
                    sqlINS = sqlINS & " ,J401213"
                    sqlINS = sqlINS & " ,J401214"
                    sqlINS = sqlINS & " ,J401215"
                    sqlINS = sqlINS & " ,J401301"
                    sqlINS = sqlINS & " ,J401302"
                    sqlINS = sqlINS & " ,J401303"
                    sqlINS = sqlINS & " ,J401304"
                    sqlINS = sqlINS & " ,J401305"
                    sqlINS = sqlINS & " ,J401306"
                    sqlINS = sqlINS & " ,J401307"
                    sqlINS = sqlINS & " ,J401308"
                    sqlINS = sqlINS & " ,J401309"
                    sqlINS = sqlINS & " ,J401310"
                    sqlINS = sqlINS & " ,J401311"
                    sqlINS = sqlINS & " ,J401312"
                    sqlINS = sqlINS & " ,J401313"
                    sqlINS = sqlINS & " ,J401314"
                    sqlINS = sqlINS & " ,J401315"
                    sqlINS = sqlINS & " ,J401401"
                    sqlINS = sqlINS & " ,J401402"
                    sqlINS = sqlINS & " ,J401403"
                    sqlINS = sqlINS & " ,J401404"
                    sqlINS = sqlINS & " ,J401405"
                    sqlINS = sqlINS & " ,J401406"
                    sqlINS = sqlINS & " ,J401407"
                    sqlINS = sqlINS & " ,J401408"
                    sqlINS = sqlINS & " ,J401409"
                    sqlINS = sqlINS & " ,J401410"
                    sqlINS = sqlINS & " ,J401411"
                    sqlINS = sqlINS & " ,J401412"
                    sqlINS = sqlINS & " ,J401413"
                    sqlINS = sqlINS & " ,J401414"
                    sqlINS = sqlINS & " ,J401415"
                    sqlINS = sqlINS & " ,J401501"
                    sqlINS = sqlINS & " ,J401502"
                    sqlINS = sqlINS & " ,J401503"
                    sqlINS = sqlINS & " ,J401504"
                    sqlINS = sqlINS & " ,J401505"
                    sqlINS = sqlINS & " ,J401506"
                    sqlINS = sqlINS & " ,J401507"
                    sqlINS = sqlINS & " ,J401508"
                    sqlINS = sqlINS & " ,J401509"
                    sqlINS = sqlINS & " ,J401510"
                    sqlINS = sqlINS & " ,J401511"
                    sqlINS = sqlINS & " ,J401512"
                    sqlINS = sqlINS & " ,J401513"
                    sqlINS = sqlINS & " ,J401514"
                    sqlINS = sqlINS & " ,J401515"
                    ' The numbering skips from J4015xx to J4017xx. The matching values are still
                    ' the next fifteen zeros in sequence.
                    sqlINS = sqlINS & " ,J401701"
                    sqlINS = sqlINS & " ,J401702"
                    sqlINS = sqlINS & " ,J401703"
                    sqlINS = sqlINS & " ,J401704"
                    sqlINS = sqlINS & " ,J401705"
                    sqlINS = sqlINS & " ,J401706"
                    sqlINS = sqlINS & " ,J401707"
                    sqlINS = sqlINS & " ,J401708"
                    sqlINS = sqlINS & " ,J401709"
                    sqlINS = sqlINS & " ,J401710"
                    sqlINS = sqlINS & " ,J401711"
                    sqlINS = sqlINS & " ,J401712"
                    sqlINS = sqlINS & " ,J401713"
                    sqlINS = sqlINS & " ,J401714"
                    sqlINS = sqlINS & " ,J401715"
                    sqlINS = sqlINS & " ,J401801"
                    sqlINS = sqlINS & " ,J401802"
                    sqlINS = sqlINS & " ,J401803"
                    sqlINS = sqlINS & " ,J401804"
                    sqlINS = sqlINS & " ,J401805"
                    sqlINS = sqlINS & " ,J401806"
                    sqlINS = sqlINS & " ,J401807"
                    sqlINS = sqlINS & " ,J401808"
                    sqlINS = sqlINS & " ,J401809"
                    sqlINS = sqlINS & " ,J401810"
                    sqlINS = sqlINS & " ,J401811"
                    sqlINS = sqlINS & " ,J401812"
                    sqlINS = sqlINS & " ,J401813"
                    sqlINS = sqlINS & " ,J401814"
                    sqlINS = sqlINS & " ,J401815"
                    sqlINS = sqlINS & " ,J401901"
                    sqlINS = sqlINS & " ,J401902"
                    sqlINS = sqlINS & " ,J401903"
                    sqlINS = sqlINS & " ,J401904"
                    sqlINS = sqlINS & " ,J401905"
                    sqlINS = sqlINS & " ,J401906"
                    sqlINS = sqlINS & " ,J401907"
                    sqlINS = sqlINS & " ,J401908"
                    sqlINS = sqlINS & " ,J401909"
                    sqlINS = sqlINS & " ,J401910"
                    sqlINS = sqlINS & " ,J401911"
                    sqlINS = sqlINS & " ,J401912"
                    sqlINS = sqlINS & " ,J401913"
                    sqlINS = sqlINS & " ,J401914"
                    sqlINS = sqlINS & " ,J401915"
                    sqlINS = sqlINS & ")"
                    sqlINS = sqlINS & " values("

                    ' The year is quoted as text to match the string comparison on NENDO in the
                    ' select.
                    sqlINS += " '" + rs("tb1_NENDO") + "'"
                    sqlINS = sqlINS & "," & rs("tb1_TCD").ToString()
                    sqlINS = sqlINS & "," & rs("tb1_HCD").ToString()
                    ' The nulls run for fifteen values, matching J401001 through J401015.
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    sqlINS = sqlINS & ",null"
                    ' The 120 zeros start here with J401101 and end at J401915. This count must
                    ' equal the number of remaining columns, or the insert fails.
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ",0"
                    sqlINS = sqlINS & ");"

                    ' Executed while the reader is still open, before the next Read moves to the
                    ' following source row.
                    db.ExecuteSql(sqlINS, -1)

                Loop
            End If
            ' Set only after every matching row has been inserted into JISYFINP4.
            result = True

            Return result

        Catch ex As Exception
            ' The J07026FS4 prefix on the message lets a caller tell which table's rebuild failed.
            ' The original exception is kept as InnerException.
            Throw New Exception("J07026FS4 " & ex.Message, ex)
        Finally
            ' Disposes the reader whether the rebuild succeeded or threw.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
    End Function
End Class
