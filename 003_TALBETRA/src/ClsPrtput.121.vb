' Copies values from JISY08F41B into matching columns of JISYFINP1 for one NENDO value (gﾈﾝﾄﾞ) and
' one TCD value (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ). J07046FS5 runs one joined SELECT, then walks the reader row by
' row and builds and runs one UPDATE per row, whose target column names end in the row's DIV as
' two digits. The J0010 value is written as a quoted string, while J0011 to J0019 are written as
' bare literals, and any empty bare value becomes NULL before the WHERE clause is added. gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and db are only read here, so they must already hold their values when the method
' is called.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Reads every joined row for the current NENDO and TCD and turns each one into a single-row
    ''' UPDATE of JISYFINP1, keyed by that row's NENDO, TCD and HCD. The return value is True once
    ''' all rows have been processed. Any failure, including a failed UPDATE partway through, is
    ''' rethrown as a new exception, so a caller gets either True or an exception. UPDATEs already
    ''' run before a failure are not undone by this method.
    ''' </summary>
    Public Function J07046FS5() As Boolean

        'データリーダー
        Dim Dr As OdbcDataReader = Nothing

        '戻り値;正常=True、エラー=False
        J07046FS5 = False

        'SQL作成(SELECT)
        Dim w_SelSQL As String
        ' The SELECT is built by plain string concatenation, so each piece must keep its leading
        ' comma or space for the final text to stay valid SQL.
        w_SelSQL = "select "
        ' Each column gets a tb1_ or tb2_ alias, and the loop below reads values back through
        ' these alias names. Renaming an alias here means renaming it in every Dr(...) lookup that
        ' uses it.
        w_SelSQL = w_SelSQL & " tb1.NENDO as tb1_NENDO"
        w_SelSQL = w_SelSQL & ",tb1.TCD as tb1_TCD"
        w_SelSQL = w_SelSQL & ",tb1.HCD as tb1_HCD"
        w_SelSQL = w_SelSQL & ",tb1.J101001 as tb1_J101001"
        w_SelSQL = w_SelSQL & ",tb1.J101002 as tb1_J101002"
        w_SelSQL = w_SelSQL & ",tb1.J101003 as tb1_J101003"
        w_SelSQL = w_SelSQL & ",tb1.J101004 as tb1_J101004"
        w_SelSQL = w_SelSQL & ",tb1.J101005 as tb1_J101005"
        w_SelSQL = w_SelSQL & ",tb1.J101006 as tb1_J101006"
        w_SelSQL = w_SelSQL & ",tb1.J101007 as tb1_J101007"
        w_SelSQL = w_SelSQL & ",tb1.J101008 as tb1_J101008"
        w_SelSQL = w_SelSQL & ",tb1.J101009 as tb1_J101009"
        w_SelSQL = w_SelSQL & ",tb1.J101010 as tb1_J101010"
        w_SelSQL = w_SelSQL & ",tb1.J101011 as tb1_J101011"
        w_SelSQL = w_SelSQL & ",tb1.J101012 as tb1_J101012"
        w_SelSQL = w_SelSQL & ",tb1.J101013 as tb1_J101013"
        w_SelSQL = w_SelSQL & ",tb1.J101014 as tb1_J101014"
        w_SelSQL = w_SelSQL & ",tb1.J101015 as tb1_J101015"
        w_SelSQL = w_SelSQL & ",tb1.J101101 as tb1_J101101"
        w_SelSQL = w_SelSQL & ",tb1.J101102 as tb1_J101102"
        w_SelSQL = w_SelSQL & ",tb1.J101103 as tb1_J101103"
        w_SelSQL = w_SelSQL & ",tb1.J101104 as tb1_J101104"
        w_SelSQL = w_SelSQL & ",tb1.J101105 as tb1_J101105"
        w_SelSQL = w_SelSQL & ",tb1.J101106 as tb1_J101106"
        w_SelSQL = w_SelSQL & ",tb1.J101107 as tb1_J101107"
        w_SelSQL = w_SelSQL & ",tb1.J101108 as tb1_J101108"
        w_SelSQL = w_SelSQL & ",tb1.J101109 as tb1_J101109"
        w_SelSQL = w_SelSQL & ",tb1.J101110 as tb1_J101110"
        w_SelSQL = w_SelSQL & ",tb1.J101111 as tb1_J101111"
        w_SelSQL = w_SelSQL & ",tb1.J101112 as tb1_J101112"
        w_SelSQL = w_SelSQL & ",tb1.J101113 as tb1_J101113"
        w_SelSQL = w_SelSQL & ",tb1.J101114 as tb1_J101114"
        w_SelSQL = w_SelSQL & ",tb1.J101115 as tb1_J101115"
        w_SelSQL = w_SelSQL & ",tb1.J101201 as tb1_J101201"
        w_SelSQL = w_SelSQL & ",tb1.J101202 as tb1_J101202"
        w_SelSQL = w_SelSQL & ",tb1.J101203 as tb1_J101203"
        w_SelSQL = w_SelSQL & ",tb1.J101204 as tb1_J101204"
        w_SelSQL = w_SelSQL & ",tb1.J101205 as tb1_J101205"
        w_SelSQL = w_SelSQL & ",tb1.J101206 as tb1_J101206"
        w_SelSQL = w_SelSQL & ",tb1.J101207 as tb1_J101207"
        w_SelSQL = w_SelSQL & ",tb1.J101208 as tb1_J101208"
        w_SelSQL = w_SelSQL & ",tb1.J101209 as tb1_J101209"
        w_SelSQL = w_SelSQL & ",tb1.J101210 as tb1_J101210"
        w_SelSQL = w_SelSQL & ",tb1.J101211 as tb1_J101211"
        w_SelSQL = w_SelSQL & ",tb1.J101212 as tb1_J101212"
        w_SelSQL = w_SelSQL & ",tb1.J101213 as tb1_J101213"
        w_SelSQL = w_SelSQL & ",tb1.J101214 as tb1_J101214"
        w_SelSQL = w_SelSQL & ",tb1.J101215 as tb1_J101215"
        w_SelSQL = w_SelSQL & ",tb1.J101301 as tb1_J101301"
        w_SelSQL = w_SelSQL & ",tb1.J101302 as tb1_J101302"
        w_SelSQL = w_SelSQL & ",tb1.J101303 as tb1_J101303"
        w_SelSQL = w_SelSQL & ",tb1.J101304 as tb1_J101304"
        w_SelSQL = w_SelSQL & ",tb1.J101305 as tb1_J101305"
        w_SelSQL = w_SelSQL & ",tb1.J101306 as tb1_J101306"
        w_SelSQL = w_SelSQL & ",tb1.J101307 as tb1_J101307"
        w_SelSQL = w_SelSQL & ",tb1.J101308 as tb1_J101308"
        w_SelSQL = w_SelSQL & ",tb1.J101309 as tb1_J101309"
        w_SelSQL = w_SelSQL & ",tb1.J101310 as tb1_J101310"
        w_SelSQL = w_SelSQL & ",tb1.J101311 as tb1_J101311"
        w_SelSQL = w_SelSQL & ",tb1.J101312 as tb1_J101312"
        w_SelSQL = w_SelSQL & ",tb1.J101313 as tb1_J101313"
        w_SelSQL = w_SelSQL & ",tb1.J101314 as tb1_J101314"
        w_SelSQL = w_SelSQL & ",tb1.J101315 as tb1_J101315"
        w_SelSQL = w_SelSQL & ",tb1.J101401 as tb1_J101401"
        w_SelSQL = w_SelSQL & ",tb1.J101402 as tb1_J101402"
        w_SelSQL = w_SelSQL & ",tb1.J101403 as tb1_J101403"
        w_SelSQL = w_SelSQL & ",tb1.J101404 as tb1_J101404"
        w_SelSQL = w_SelSQL & ",tb1.J101405 as tb1_J101405"
        w_SelSQL = w_SelSQL & ",tb1.J101406 as tb1_J101406"
        w_SelSQL = w_SelSQL & ",tb1.J101407 as tb1_J101407"
        w_SelSQL = w_SelSQL & ",tb1.J101408 as tb1_J101408"
        w_SelSQL = w_SelSQL & ",tb1.J101409 as tb1_J101409"
        w_SelSQL = w_SelSQL & ",tb1.J101410 as tb1_J101410"
        w_SelSQL = w_SelSQL & ",tb1.J101411 as tb1_J101411"
        w_SelSQL = w_SelSQL & ",tb1.J101412 as tb1_J101412"
        w_SelSQL = w_SelSQL & ",tb1.J101413 as tb1_J101413"
        w_SelSQL = w_SelSQL & ",tb1.J101414 as tb1_J101414"
        w_SelSQL = w_SelSQL & ",tb1.J101415 as tb1_J101415"
        w_SelSQL = w_SelSQL & ",tb1.J101501 as tb1_J101501"
        w_SelSQL = w_SelSQL & ",tb1.J101502 as tb1_J101502"
        w_SelSQL = w_SelSQL & ",tb1.J101503 as tb1_J101503"
        w_SelSQL = w_SelSQL & ",tb1.J101504 as tb1_J101504"
        w_SelSQL = w_SelSQL & ",tb1.J101505 as tb1_J101505"
        w_SelSQL = w_SelSQL & ",tb1.J101506 as tb1_J101506"
        w_SelSQL = w_SelSQL & ",tb1.J101507 as tb1_J101507"
        w_SelSQL = w_SelSQL & ",tb1.J101508 as tb1_J101508"
        w_SelSQL = w_SelSQL & ",tb1.J101509 as tb1_J101509"
        w_SelSQL = w_SelSQL & ",tb1.J101510 as tb1_J101510"
        w_SelSQL = w_SelSQL & ",tb1.J101511 as tb1_J101511"
        w_SelSQL = w_SelSQL & ",tb1.J101512 as tb1_J101512"
        w_SelSQL = w_SelSQL & ",tb1.J101513 as tb1_J101513"
        w_SelSQL = w_SelSQL & ",tb1.J101514 as tb1_J101514"
        w_SelSQL = w_SelSQL & ",tb1.J101515 as tb1_J101515"
        w_SelSQL = w_SelSQL & ",tb1.J101601 as tb1_J101601"
        w_SelSQL = w_SelSQL & ",tb1.J101602 as tb1_J101602"
        w_SelSQL = w_SelSQL & ",tb1.J101603 as tb1_J101603"
        w_SelSQL = w_SelSQL & ",tb1.J101604 as tb1_J101604"
        w_SelSQL = w_SelSQL & ",tb1.J101605 as tb1_J101605"
        w_SelSQL = w_SelSQL & ",tb1.J101606 as tb1_J101606"
        w_SelSQL = w_SelSQL & ",tb1.J101607 as tb1_J101607"
        w_SelSQL = w_SelSQL & ",tb1.J101608 as tb1_J101608"
        w_SelSQL = w_SelSQL & ",tb1.J101609 as tb1_J101609"
        w_SelSQL = w_SelSQL & ",tb1.J101610 as tb1_J101610"
        w_SelSQL = w_SelSQL & ",tb1.J101611 as tb1_J101611"
        w_SelSQL = w_SelSQL & ",tb1.J101612 as tb1_J101612"
        w_SelSQL = w_SelSQL & ",tb1.J101613 as tb1_J101613"
        w_SelSQL = w_SelSQL & ",tb1.J101614 as tb1_J101614"
        w_SelSQL = w_SelSQL & ",tb1.J101615 as tb1_J101615"
        w_SelSQL = w_SelSQL & ",tb1.J101701 as tb1_J101701"
        w_SelSQL = w_SelSQL & ",tb1.J101702 as tb1_J101702"
        w_SelSQL = w_SelSQL & ",tb1.J101703 as tb1_J101703"
        w_SelSQL = w_SelSQL & ",tb1.J101704 as tb1_J101704"
        w_SelSQL = w_SelSQL & ",tb1.J101705 as tb1_J101705"
        w_SelSQL = w_SelSQL & ",tb1.J101706 as tb1_J101706"
        w_SelSQL = w_SelSQL & ",tb1.J101707 as tb1_J101707"
        w_SelSQL = w_SelSQL & ",tb1.J101708 as tb1_J101708"
        w_SelSQL = w_SelSQL & ",tb1.J101709 as tb1_J101709"
        w_SelSQL = w_SelSQL & ",tb1.J101710 as tb1_J101710"
        w_SelSQL = w_SelSQL & ",tb1.J101711 as tb1_J101711"
        w_SelSQL = w_SelSQL & ",tb1.J101712 as tb1_J101712"
        w_SelSQL = w_SelSQL & ",tb1.J101713 as tb1_J101713"
        w_SelSQL = w_SelSQL & ",tb1.J101714 as tb1_J101714"
        w_SelSQL = w_SelSQL & ",tb1.J101715 as tb1_J101715"
        w_SelSQL = w_SelSQL & ",tb1.J101801 as tb1_J101801"
        w_SelSQL = w_SelSQL & ",tb1.J101802 as tb1_J101802"
        w_SelSQL = w_SelSQL & ",tb1.J101803 as tb1_J101803"
        w_SelSQL = w_SelSQL & ",tb1.J101804 as tb1_J101804"
        w_SelSQL = w_SelSQL & ",tb1.J101805 as tb1_J101805"
        w_SelSQL = w_SelSQL & ",tb1.J101806 as tb1_J101806"
        w_SelSQL = w_SelSQL & ",tb1.J101807 as tb1_J101807"
        w_SelSQL = w_SelSQL & ",tb1.J101808 as tb1_J101808"
        w_SelSQL = w_SelSQL & ",tb1.J101809 as tb1_J101809"
        w_SelSQL = w_SelSQL & ",tb1.J101810 as tb1_J101810"
        w_SelSQL = w_SelSQL & ",tb1.J101811 as tb1_J101811"
        w_SelSQL = w_SelSQL & ",tb1.J101812 as tb1_J101812"
        w_SelSQL = w_SelSQL & ",tb1.J101813 as tb1_J101813"
        w_SelSQL = w_SelSQL & ",tb1.J101814 as tb1_J101814"
        w_SelSQL = w_SelSQL & ",tb1.J101815 as tb1_J101815"
        w_SelSQL = w_SelSQL & ",tb1.J101901 as tb1_J101901"
        w_SelSQL = w_SelSQL & ",tb1.J101902 as tb1_J101902"
        w_SelSQL = w_SelSQL & ",tb1.J101903 as tb1_J101903"
        w_SelSQL = w_SelSQL & ",tb1.J101904 as tb1_J101904"
        w_SelSQL = w_SelSQL & ",tb1.J101905 as tb1_J101905"
        w_SelSQL = w_SelSQL & ",tb1.J101906 as tb1_J101906"
        w_SelSQL = w_SelSQL & ",tb1.J101907 as tb1_J101907"
        w_SelSQL = w_SelSQL & ",tb1.J101908 as tb1_J101908"
        w_SelSQL = w_SelSQL & ",tb1.J101909 as tb1_J101909"
        w_SelSQL = w_SelSQL & ",tb1.J101910 as tb1_J101910"
        w_SelSQL = w_SelSQL & ",tb1.J101911 as tb1_J101911"
        w_SelSQL = w_SelSQL & ",tb1.J101912 as tb1_J101912"
        w_SelSQL = w_SelSQL & ",tb1.J101913 as tb1_J101913"
        w_SelSQL = w_SelSQL & ",tb1.J101914 as tb1_J101914"
        w_SelSQL = w_SelSQL & ",tb1.J101915 as tb1_J101915"

        ' These eleven tb2 columns are the data source: DIV chooses which target column suffix to
        ' use, J0010 feeds the quoted text column, and J0011 to J0019 feed the bare-literal
        ' columns.
        w_SelSQL = w_SelSQL & ",tb2.DIV as tb2_DIV"
        w_SelSQL = w_SelSQL & ",tb2.J0010 as tb2_J0010"
        w_SelSQL = w_SelSQL & ",tb2.J0011 as tb2_J0011"
        w_SelSQL = w_SelSQL & ",tb2.J0012 as tb2_J0012"
        w_SelSQL = w_SelSQL & ",tb2.J0013 as tb2_J0013"
        w_SelSQL = w_SelSQL & ",tb2.J0014 as tb2_J0014"
        w_SelSQL = w_SelSQL & ",tb2.J0015 as tb2_J0015"
        w_SelSQL = w_SelSQL & ",tb2.J0016 as tb2_J0016"
        w_SelSQL = w_SelSQL & ",tb2.J0017 as tb2_J0017"
        w_SelSQL = w_SelSQL & ",tb2.J0018 as tb2_J0018"
        w_SelSQL = w_SelSQL & ",tb2.J0019 as tb2_J0019"
        w_SelSQL = w_SelSQL & " from JISYFINP1 as tb1"
        ' An inner join keeps only key triples (NENDO, TCD, HCD) that exist in both tables. A
        ' JISYFINP1 row with no JISY08F41B partner is never updated, and a partner row with no
        ' JISYFINP1 row is never inserted.
        w_SelSQL = w_SelSQL & " inner join JISY08F41B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Limiting DIV to 1 through 9 means that, for a whole-number DIV, exactly one branch in
        ' each group of nine If blocks below matches. No row therefore reaches the UPDATE without
        ' its J101 assignments.
        w_SelSQL = w_SelSQL & " where tb2.DIV between 1 and 9"
        ' The NENDO value is quoted, with single quotes doubled, so a value such as O'K goes into
        ' the SQL as 'O''K'. The TCD value is appended unquoted, so its ToString must already be
        ' valid numeric SQL text.
        w_SelSQL = w_SelSQL & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows are processed in ascending DIV order. If two joined rows share the same key and the
        ' same DIV, both UPDATEs write the same columns and the later one wins, but this ORDER BY
        ' does not fix which of those two rows comes last.
        w_SelSQL = w_SelSQL & " order by tb2.DIV;"

        Try
            ' The finished SELECT and -1 are passed to db.ExecuteSql2, and the result is used as
            ' an OdbcDataReader. If the result is Nothing, the HasRows check throws, and the Catch
            ' below wraps that exception.
            Dr = db.ExecuteSql2(w_SelSQL, -1)

            ' With no joined rows, no UPDATE runs at all, and the method still falls through to
            ' return True.
            If Dr.HasRows Then
                While Dr.Read()
                    ' A fresh statement is started for every reader row, so one UPDATE carries
                    ' only the columns belonging to that row's DIV.
                    Dim w As String = "UPDATE JISYFINP1 SET "
                    ' NENDO is set to its own value, taken from the row being processed and
                    ' matched again in the WHERE clause, so the stored value does not change. This
                    ' assignment gives the SET list a fixed first item, which lets every later
                    ' assignment start with a comma.
                    w += " NENDO =  " & "'" + Replace(Dr("tb1_NENDO").ToString, "'", "''") + "'"

                    ' Under Option Strict Off, Dr("tb2_DIV") = 1 is a late-bound comparison of the
                    ' database value with an integer. The matching DIV picks the last two digits
                    ' of the target column; for example, DIV 3 writes J0010 into J101003. This
                    ' text value is quoted with its single quotes doubled, so an empty J0010
                    ' becomes '' rather than NULL.
                    If Dr("tb2_DIV") = 1 Then
                        w += ",J101001 =  " & "'" + Replace(Dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Dr("tb2_DIV") = 2 Then
                        w += ",J101002 =  " & "'" + Replace(Dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Dr("tb2_DIV") = 3 Then
                        w += ",J101003 =  " & "'" + Replace(Dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Dr("tb2_DIV") = 4 Then
                        w += ",J101004 =  " & "'" + Replace(Dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Dr("tb2_DIV") = 5 Then
                        w += ",J101005 =  " & "'" + Replace(Dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Dr("tb2_DIV") = 6 Then
                        w += ",J101006 =  " & "'" + Replace(Dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Dr("tb2_DIV") = 7 Then
                        w += ",J101007 =  " & "'" + Replace(Dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Dr("tb2_DIV") = 8 Then
                        w += ",J101008 =  " & "'" + Replace(Dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If Dr("tb2_DIV") = 9 Then
                        w += ",J101009 =  " & "'" + Replace(Dr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' nullPos records where the quoted assignments end. The NULL substitution
                    ' further down only rewrites text after this point, so a quoted NENDO or J0010
                    ' value that happens to contain "=  ," is never altered.
                    Dim nullPos As Integer = w.Length
                    ' J0011 to J0019 go in unquoted, so each must render as a SQL numeric literal.
                    ' A DBNull renders as an empty string, which leaves "J1011dd =" with no value;
                    ' that assignment is given NULL before the WHERE clause is added.
                    If Dr("tb2_DIV") = 1 Then
                        ' The nine groups from here on follow one pattern: source column J001n is
                        ' written to J101n followed by the two-digit DIV. For example, DIV 3 with
                        ' J0011 equal to 42 appends ",J101103 =  42". The two spaces after "="
                        ' must stay exactly as written, because the NULL substitution searches for
                        ' that exact spacing.
                        w += ",J101101 =  " & Dr("tb2_J0011").ToString
                    End If
                    If Dr("tb2_DIV") = 2 Then
                        w += ",J101102 =  " & Dr("tb2_J0011").ToString
                    End If
                    If Dr("tb2_DIV") = 3 Then
                        w += ",J101103 =  " & Dr("tb2_J0011").ToString
                    End If
                    If Dr("tb2_DIV") = 4 Then
                        w += ",J101104 =  " & Dr("tb2_J0011").ToString
                    End If
                    If Dr("tb2_DIV") = 5 Then
                        w += ",J101105 =  " & Dr("tb2_J0011").ToString
                    End If
                    If Dr("tb2_DIV") = 6 Then
                        w += ",J101106 =  " & Dr("tb2_J0011").ToString
                    End If
                    If Dr("tb2_DIV") = 7 Then
                        w += ",J101107 =  " & Dr("tb2_J0011").ToString
                    End If
                    If Dr("tb2_DIV") = 8 Then
                        w += ",J101108 =  " & Dr("tb2_J0011").ToString
                    End If
                    If Dr("tb2_DIV") = 9 Then
                        w += ",J101109 =  " & Dr("tb2_J0011").ToString
                    End If
                    ' J0012 goes to J1012 plus the two-digit DIV; for example, DIV 9 with J0012
                    ' equal to 7 appends ",J101209 =  7".
                    If Dr("tb2_DIV") = 1 Then
                        w += ",J101201 =  " & Dr("tb2_J0012").ToString
                    End If
                    If Dr("tb2_DIV") = 2 Then
                        w += ",J101202 =  " & Dr("tb2_J0012").ToString
                    End If
                    If Dr("tb2_DIV") = 3 Then
                        w += ",J101203 =  " & Dr("tb2_J0012").ToString
                    End If
                    If Dr("tb2_DIV") = 4 Then
                        w += ",J101204 =  " & Dr("tb2_J0012").ToString
                    End If
                    If Dr("tb2_DIV") = 5 Then
                        w += ",J101205 =  " & Dr("tb2_J0012").ToString
                    End If
                    If Dr("tb2_DIV") = 6 Then
                        w += ",J101206 =  " & Dr("tb2_J0012").ToString
                    End If
                    If Dr("tb2_DIV") = 7 Then
                        w += ",J101207 =  " & Dr("tb2_J0012").ToString
                    End If
                    If Dr("tb2_DIV") = 8 Then
                        w += ",J101208 =  " & Dr("tb2_J0012").ToString
                    End If
                    If Dr("tb2_DIV") = 9 Then
                        w += ",J101209 =  " & Dr("tb2_J0012").ToString
                    End If
                    ' J0013 goes to the J1013 columns, using the same DIV-to-suffix mapping as the
                    ' groups above.
                    If Dr("tb2_DIV") = 1 Then
                        w += ",J101301 =  " & Dr("tb2_J0013").ToString
                    End If
                    If Dr("tb2_DIV") = 2 Then
                        w += ",J101302 =  " & Dr("tb2_J0013").ToString
                    End If
                    If Dr("tb2_DIV") = 3 Then
                        w += ",J101303 =  " & Dr("tb2_J0013").ToString
                    End If
                    If Dr("tb2_DIV") = 4 Then
                        w += ",J101304 =  " & Dr("tb2_J0013").ToString
                    End If
                    If Dr("tb2_DIV") = 5 Then
                        w += ",J101305 =  " & Dr("tb2_J0013").ToString
                    End If
                    If Dr("tb2_DIV") = 6 Then
                        w += ",J101306 =  " & Dr("tb2_J0013").ToString
                    End If
                    If Dr("tb2_DIV") = 7 Then
                        w += ",J101307 =  " & Dr("tb2_J0013").ToString
                    End If
                    If Dr("tb2_DIV") = 8 Then
                        w += ",J101308 =  " & Dr("tb2_J0013").ToString
                    End If
                    If Dr("tb2_DIV") = 9 Then
                        w += ",J101309 =  " & Dr("tb2_J0013").ToString
                    End If
                    ' J0014 goes to the J1014 columns; for example, DIV 5 targets J101405.
                    If Dr("tb2_DIV") = 1 Then
                        w += ",J101401 =  " & Dr("tb2_J0014").ToString
                    End If
                    If Dr("tb2_DIV") = 2 Then
                        w += ",J101402 =  " & Dr("tb2_J0014").ToString
                    End If
                    If Dr("tb2_DIV") = 3 Then
                        w += ",J101403 =  " & Dr("tb2_J0014").ToString
                    End If
                    If Dr("tb2_DIV") = 4 Then
                        w += ",J101404 =  " & Dr("tb2_J0014").ToString
                    End If
                    If Dr("tb2_DIV") = 5 Then
                        w += ",J101405 =  " & Dr("tb2_J0014").ToString
                    End If
                    If Dr("tb2_DIV") = 6 Then
                        w += ",J101406 =  " & Dr("tb2_J0014").ToString
                    End If
                    If Dr("tb2_DIV") = 7 Then
                        w += ",J101407 =  " & Dr("tb2_J0014").ToString
                    End If
                    If Dr("tb2_DIV") = 8 Then
                        w += ",J101408 =  " & Dr("tb2_J0014").ToString
                    End If
                    If Dr("tb2_DIV") = 9 Then
                        w += ",J101409 =  " & Dr("tb2_J0014").ToString
                    End If
                    ' J0015 goes to the J1015 columns; for example, DIV 7 with J0015 equal to 0
                    ' appends ",J101507 =  0", which is kept as zero rather than turned into NULL.
                    If Dr("tb2_DIV") = 1 Then
                        w += ",J101501 =  " & Dr("tb2_J0015").ToString
                    End If
                    If Dr("tb2_DIV") = 2 Then
                        w += ",J101502 =  " & Dr("tb2_J0015").ToString
                    End If
                    If Dr("tb2_DIV") = 3 Then
                        w += ",J101503 =  " & Dr("tb2_J0015").ToString
                    End If
                    If Dr("tb2_DIV") = 4 Then
                        w += ",J101504 =  " & Dr("tb2_J0015").ToString
                    End If
                    If Dr("tb2_DIV") = 5 Then
                        w += ",J101505 =  " & Dr("tb2_J0015").ToString
                    End If
                    If Dr("tb2_DIV") = 6 Then
                        w += ",J101506 =  " & Dr("tb2_J0015").ToString
                    End If
                    If Dr("tb2_DIV") = 7 Then
                        w += ",J101507 =  " & Dr("tb2_J0015").ToString
                    End If
                    If Dr("tb2_DIV") = 8 Then
                        w += ",J101508 =  " & Dr("tb2_J0015").ToString
                    End If
                    If Dr("tb2_DIV") = 9 Then
                        w += ",J101509 =  " & Dr("tb2_J0015").ToString
                    End If
                    ' J0016 goes to the J1016 columns, again exactly one per row for a
                    ' whole-number DIV from 1 to 9.
                    If Dr("tb2_DIV") = 1 Then
                        w += ",J101601 =  " & Dr("tb2_J0016").ToString
                    End If
                    If Dr("tb2_DIV") = 2 Then
                        w += ",J101602 =  " & Dr("tb2_J0016").ToString
                    End If
                    If Dr("tb2_DIV") = 3 Then
                        w += ",J101603 =  " & Dr("tb2_J0016").ToString
                    End If
                    If Dr("tb2_DIV") = 4 Then
                        w += ",J101604 =  " & Dr("tb2_J0016").ToString
                    End If
                    If Dr("tb2_DIV") = 5 Then
                        w += ",J101605 =  " & Dr("tb2_J0016").ToString
                    End If
                    If Dr("tb2_DIV") = 6 Then
                        w += ",J101606 =  " & Dr("tb2_J0016").ToString
                    End If
                    If Dr("tb2_DIV") = 7 Then
                        w += ",J101607 =  " & Dr("tb2_J0016").ToString
                    End If
                    If Dr("tb2_DIV") = 8 Then
                        w += ",J101608 =  " & Dr("tb2_J0016").ToString
                    End If
                    If Dr("tb2_DIV") = 9 Then
                        w += ",J101609 =  " & Dr("tb2_J0016").ToString
                    End If
                    ' J0017 goes to the J1017 columns.
                    If Dr("tb2_DIV") = 1 Then
                        w += ",J101701 =  " & Dr("tb2_J0017").ToString
                    End If
                    If Dr("tb2_DIV") = 2 Then
                        w += ",J101702 =  " & Dr("tb2_J0017").ToString
                    End If
                    If Dr("tb2_DIV") = 3 Then
                        w += ",J101703 =  " & Dr("tb2_J0017").ToString
                    End If
                    If Dr("tb2_DIV") = 4 Then
                        w += ",J101704 =  " & Dr("tb2_J0017").ToString
                    End If
                    If Dr("tb2_DIV") = 5 Then
                        w += ",J101705 =  " & Dr("tb2_J0017").ToString
                    End If
                    If Dr("tb2_DIV") = 6 Then
                        w += ",J101706 =  " & Dr("tb2_J0017").ToString
                    End If
                    If Dr("tb2_DIV") = 7 Then
                        w += ",J101707 =  " & Dr("tb2_J0017").ToString
                    End If
                    If Dr("tb2_DIV") = 8 Then
                        w += ",J101708 =  " & Dr("tb2_J0017").ToString
                    End If
                    If Dr("tb2_DIV") = 9 Then
                        w += ",J101709 =  " & Dr("tb2_J0017").ToString
                    End If
                    ' J0018 goes to the J1018 columns.
                    If Dr("tb2_DIV") = 1 Then
                        w += ",J101801 =  " & Dr("tb2_J0018").ToString
                    End If
                    If Dr("tb2_DIV") = 2 Then
                        w += ",J101802 =  " & Dr("tb2_J0018").ToString
                    End If
                    If Dr("tb2_DIV") = 3 Then
                        w += ",J101803 =  " & Dr("tb2_J0018").ToString
                    End If
                    If Dr("tb2_DIV") = 4 Then
                        w += ",J101804 =  " & Dr("tb2_J0018").ToString
                    End If
                    If Dr("tb2_DIV") = 5 Then
                        w += ",J101805 =  " & Dr("tb2_J0018").ToString
                    End If
                    If Dr("tb2_DIV") = 6 Then
                        w += ",J101806 =  " & Dr("tb2_J0018").ToString
                    End If
                    If Dr("tb2_DIV") = 7 Then
                        w += ",J101807 =  " & Dr("tb2_J0018").ToString
                    End If
                    If Dr("tb2_DIV") = 8 Then
                        w += ",J101808 =  " & Dr("tb2_J0018").ToString
                    End If
                    If Dr("tb2_DIV") = 9 Then
                        w += ",J101809 =  " & Dr("tb2_J0018").ToString
                    End If
                    ' J0019 goes to the J1019 columns. This is the last bare-literal group, so its
                    ' assignment ends the text that the NULL substitution works on.
                    If Dr("tb2_DIV") = 1 Then
                        w += ",J101901 =  " & Dr("tb2_J0019").ToString
                    End If
                    If Dr("tb2_DIV") = 2 Then
                        w += ",J101902 =  " & Dr("tb2_J0019").ToString
                    End If
                    If Dr("tb2_DIV") = 3 Then
                        w += ",J101903 =  " & Dr("tb2_J0019").ToString
                    End If
                    If Dr("tb2_DIV") = 4 Then
                        w += ",J101904 =  " & Dr("tb2_J0019").ToString
                    End If
                    If Dr("tb2_DIV") = 5 Then
                        w += ",J101905 =  " & Dr("tb2_J0019").ToString
                    End If
                    If Dr("tb2_DIV") = 6 Then
                        w += ",J101906 =  " & Dr("tb2_J0019").ToString
                    End If
                    If Dr("tb2_DIV") = 7 Then
                        w += ",J101907 =  " & Dr("tb2_J0019").ToString
                    End If
                    If Dr("tb2_DIV") = 8 Then
                        w += ",J101908 =  " & Dr("tb2_J0019").ToString
                    End If
                    If Dr("tb2_DIV") = 9 Then
                        w += ",J101909 =  " & Dr("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    w = w.Substring(0, nullPos) & (w.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause takes the key from the tb1 side of the row just read, so
                    ' the UPDATE touches only that NENDO, TCD and HCD. NENDO is quoted with its
                    ' quotes doubled, while TCD and HCD are concatenated bare as the reader
                    ' returns them.
                    w += " where NENDO = '" & Replace(Dr("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & Dr("tb1_TCD") & " and HCD = " & Dr("tb1_HCD") & ";"
                    'データ更新
                    db.ExecuteSql(w, -1)
                End While
            End If
            ' This is reached only after every row's UPDATE has run without an exception, so True
            ' means the whole result set was processed.
            J07046FS5 = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so the caller can tell which step failed and still see the
            ' underlying error.
            Throw New Exception("J07046FS5 " + ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the failure path. The Nothing
            ' check covers a failure inside db.ExecuteSql2 itself, before Dr has been assigned.
            If Dr IsNot Nothing Then
                Dr.Dispose()
            End If
        End Try
    End Function
End Class
