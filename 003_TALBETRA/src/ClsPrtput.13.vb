' Copies figures from JISY08F11C into the wide column layout of JISYFINP1. Each source row,
' identified by NENDO, TCD, HCD and a DIV from 1 to 15, fills the ten JISYFINP1 columns whose last
' two digits equal that DIV. J07013FS5 reads the joined rows through db.ExecuteSql2, builds one
' UPDATE as text for each row and runs it through db.ExecuteSql, so a JISYFINP1 row matched by
' several DIV values gets several UPDATEs. When those DIV values differ, each UPDATE touches a
' different set of columns. The key filter comes from the class fields gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' which must hold their values before the call. Any failure is rethrown with the method name in
' front of its message, and the reader is disposed on every path.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Web
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.Odbc
Imports CULTURE = System.Globalization.CultureInfo

Partial Public Class ClsPrtput
#Region "J07013FS5"
    ''' <summary>
    ''' Returns True once every joined row has been written back. When nothing matches, no UPDATE
    ''' runs and the result is still True. A database or conversion error leaves through the rethrow
    ''' in the Catch block, so it never comes back as False.
    ''' </summary>
    Public Function J07013FS5() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever handed back a
        ' reader before it tries to dispose one.
        Dim vReccnt As OdbcDataReader = Nothing
        ' Set to True only after the loop ends; every exception path throws, so False is never the
        ' value a caller receives.
        Dim rtn As Boolean = False
        ' Holds only the select text; each UPDATE is built in its own string, wStrSql2, inside the
        ' loop.
        Dim wStrSql As String

        ' Every column gets a tb1_ or tb2_ alias because both tables share the key column names
        ' NENDO, TCD and HCD. The loop reads values only through these aliases, so renaming an
        ' alias here means changing the matching reader lookup below.
        wStrSql = "select "
        ' NENDO, TCD and HCD are the key that both the join and the WHERE clause of each later
        ' UPDATE use.
        wStrSql &= " tb1.NENDO as tb1_NENDO"
        wStrSql &= ",tb1.TCD as tb1_TCD"
        wStrSql &= ",tb1.HCD as tb1_HCD"
        ' The tb1 columns follow J101 + group digit 0 to 9 + two-digit DIV, and group g is filled
        ' from tb2.J001g. For example, J101305 is group 3, DIV 5, and it takes tb2.J0013 from a
        ' source row whose DIV is 5.
        wStrSql &= ",tb1.J101001 as tb1_J101001"
        wStrSql &= ",tb1.J101002 as tb1_J101002"
        wStrSql &= ",tb1.J101003 as tb1_J101003"
        wStrSql &= ",tb1.J101004 as tb1_J101004"
        wStrSql &= ",tb1.J101005 as tb1_J101005"
        wStrSql &= ",tb1.J101006 as tb1_J101006"
        wStrSql &= ",tb1.J101007 as tb1_J101007"
        wStrSql &= ",tb1.J101008 as tb1_J101008"
        wStrSql &= ",tb1.J101009 as tb1_J101009"
        wStrSql &= ",tb1.J101010 as tb1_J101010"
        wStrSql &= ",tb1.J101011 as tb1_J101011"
        wStrSql &= ",tb1.J101012 as tb1_J101012"
        wStrSql &= ",tb1.J101013 as tb1_J101013"
        wStrSql &= ",tb1.J101014 as tb1_J101014"
        wStrSql &= ",tb1.J101015 as tb1_J101015"
        ' Group 1 runs from J101101 to J101115, one column per DIV value, and takes tb2.J0011.
        wStrSql &= ",tb1.J101101 as tb1_J101101"
        wStrSql &= ",tb1.J101102 as tb1_J101102"
        wStrSql &= ",tb1.J101103 as tb1_J101103"
        wStrSql &= ",tb1.J101104 as tb1_J101104"
        wStrSql &= ",tb1.J101105 as tb1_J101105"
        wStrSql &= ",tb1.J101106 as tb1_J101106"
        wStrSql &= ",tb1.J101107 as tb1_J101107"
        wStrSql &= ",tb1.J101108 as tb1_J101108"
        wStrSql &= ",tb1.J101109 as tb1_J101109"
        wStrSql &= ",tb1.J101110 as tb1_J101110"
        wStrSql &= ",tb1.J101111 as tb1_J101111"
        wStrSql &= ",tb1.J101112 as tb1_J101112"
        wStrSql &= ",tb1.J101113 as tb1_J101113"
        wStrSql &= ",tb1.J101114 as tb1_J101114"
        wStrSql &= ",tb1.J101115 as tb1_J101115"
        ' Group 2, J101201 to J101215, takes tb2.J0012 in the same DIV-indexed way.
        wStrSql &= ",tb1.J101201 as tb1_J101201"
        wStrSql &= ",tb1.J101202 as tb1_J101202"
        wStrSql &= ",tb1.J101203 as tb1_J101203"
        wStrSql &= ",tb1.J101204 as tb1_J101204"
        wStrSql &= ",tb1.J101205 as tb1_J101205"
        wStrSql &= ",tb1.J101206 as tb1_J101206"
        wStrSql &= ",tb1.J101207 as tb1_J101207"
        wStrSql &= ",tb1.J101208 as tb1_J101208"
        wStrSql &= ",tb1.J101209 as tb1_J101209"
        wStrSql &= ",tb1.J101210 as tb1_J101210"
        wStrSql &= ",tb1.J101211 as tb1_J101211"
        wStrSql &= ",tb1.J101212 as tb1_J101212"
        wStrSql &= ",tb1.J101213 as tb1_J101213"
        wStrSql &= ",tb1.J101214 as tb1_J101214"
        wStrSql &= ",tb1.J101215 as tb1_J101215"
        wStrSql &= ",tb1.J101301 as tb1_J101301"
        wStrSql &= ",tb1.J101302 as tb1_J101302"
        wStrSql &= ",tb1.J101303 as tb1_J101303"
        wStrSql &= ",tb1.J101304 as tb1_J101304"
        wStrSql &= ",tb1.J101305 as tb1_J101305"
        wStrSql &= ",tb1.J101306 as tb1_J101306"
        wStrSql &= ",tb1.J101307 as tb1_J101307"
        wStrSql &= ",tb1.J101308 as tb1_J101308"
        wStrSql &= ",tb1.J101309 as tb1_J101309"
        wStrSql &= ",tb1.J101310 as tb1_J101310"
        wStrSql &= ",tb1.J101311 as tb1_J101311"
        wStrSql &= ",tb1.J101312 as tb1_J101312"
        wStrSql &= ",tb1.J101313 as tb1_J101313"
        wStrSql &= ",tb1.J101314 as tb1_J101314"
        wStrSql &= ",tb1.J101315 as tb1_J101315"
        wStrSql &= ",tb1.J101401 as tb1_J101401"
        wStrSql &= ",tb1.J101402 as tb1_J101402"
        wStrSql &= ",tb1.J101403 as tb1_J101403"
        wStrSql &= ",tb1.J101404 as tb1_J101404"
        wStrSql &= ",tb1.J101405 as tb1_J101405"
        wStrSql &= ",tb1.J101406 as tb1_J101406"
        wStrSql &= ",tb1.J101407 as tb1_J101407"
        wStrSql &= ",tb1.J101408 as tb1_J101408"
        wStrSql &= ",tb1.J101409 as tb1_J101409"
        wStrSql &= ",tb1.J101410 as tb1_J101410"
        wStrSql &= ",tb1.J101411 as tb1_J101411"
        wStrSql &= ",tb1.J101412 as tb1_J101412"
        wStrSql &= ",tb1.J101413 as tb1_J101413"
        wStrSql &= ",tb1.J101414 as tb1_J101414"
        wStrSql &= ",tb1.J101415 as tb1_J101415"
        ' Groups 5 to 9 continue the same pattern down to J101915, which takes tb2.J0019 for DIV
        ' 15.
        wStrSql &= ",tb1.J101501 as tb1_J101501"
        wStrSql &= ",tb1.J101502 as tb1_J101502"
        wStrSql &= ",tb1.J101503 as tb1_J101503"
        wStrSql &= ",tb1.J101504 as tb1_J101504"
        wStrSql &= ",tb1.J101505 as tb1_J101505"
        wStrSql &= ",tb1.J101506 as tb1_J101506"
        wStrSql &= ",tb1.J101507 as tb1_J101507"
        wStrSql &= ",tb1.J101508 as tb1_J101508"
        wStrSql &= ",tb1.J101509 as tb1_J101509"
        wStrSql &= ",tb1.J101510 as tb1_J101510"
        wStrSql &= ",tb1.J101511 as tb1_J101511"
        wStrSql &= ",tb1.J101512 as tb1_J101512"
        wStrSql &= ",tb1.J101513 as tb1_J101513"
        wStrSql &= ",tb1.J101514 as tb1_J101514"
        wStrSql &= ",tb1.J101515 as tb1_J101515"
        wStrSql &= ",tb1.J101601 as tb1_J101601"
        wStrSql &= ",tb1.J101602 as tb1_J101602"
        wStrSql &= ",tb1.J101603 as tb1_J101603"
        wStrSql &= ",tb1.J101604 as tb1_J101604"
        wStrSql &= ",tb1.J101605 as tb1_J101605"
        wStrSql &= ",tb1.J101606 as tb1_J101606"
        wStrSql &= ",tb1.J101607 as tb1_J101607"
        wStrSql &= ",tb1.J101608 as tb1_J101608"
        wStrSql &= ",tb1.J101609 as tb1_J101609"
        wStrSql &= ",tb1.J101610 as tb1_J101610"
        wStrSql &= ",tb1.J101611 as tb1_J101611"
        wStrSql &= ",tb1.J101612 as tb1_J101612"
        wStrSql &= ",tb1.J101613 as tb1_J101613"
        wStrSql &= ",tb1.J101614 as tb1_J101614"
        wStrSql &= ",tb1.J101615 as tb1_J101615"
        wStrSql &= ",tb1.J101701 as tb1_J101701"
        wStrSql &= ",tb1.J101702 as tb1_J101702"
        wStrSql &= ",tb1.J101703 as tb1_J101703"
        wStrSql &= ",tb1.J101704 as tb1_J101704"
        wStrSql &= ",tb1.J101705 as tb1_J101705"
        wStrSql &= ",tb1.J101706 as tb1_J101706"
        wStrSql &= ",tb1.J101707 as tb1_J101707"
        wStrSql &= ",tb1.J101708 as tb1_J101708"
        wStrSql &= ",tb1.J101709 as tb1_J101709"
        wStrSql &= ",tb1.J101710 as tb1_J101710"
        wStrSql &= ",tb1.J101711 as tb1_J101711"
        wStrSql &= ",tb1.J101712 as tb1_J101712"
        wStrSql &= ",tb1.J101713 as tb1_J101713"
        wStrSql &= ",tb1.J101714 as tb1_J101714"
        wStrSql &= ",tb1.J101715 as tb1_J101715"
        wStrSql &= ",tb1.J101801 as tb1_J101801"
        wStrSql &= ",tb1.J101802 as tb1_J101802"
        wStrSql &= ",tb1.J101803 as tb1_J101803"
        wStrSql &= ",tb1.J101804 as tb1_J101804"
        wStrSql &= ",tb1.J101805 as tb1_J101805"
        wStrSql &= ",tb1.J101806 as tb1_J101806"
        wStrSql &= ",tb1.J101807 as tb1_J101807"
        wStrSql &= ",tb1.J101808 as tb1_J101808"
        wStrSql &= ",tb1.J101809 as tb1_J101809"
        wStrSql &= ",tb1.J101810 as tb1_J101810"
        wStrSql &= ",tb1.J101811 as tb1_J101811"
        wStrSql &= ",tb1.J101812 as tb1_J101812"
        wStrSql &= ",tb1.J101813 as tb1_J101813"
        wStrSql &= ",tb1.J101814 as tb1_J101814"
        wStrSql &= ",tb1.J101815 as tb1_J101815"
        wStrSql &= ",tb1.J101901 as tb1_J101901"
        wStrSql &= ",tb1.J101902 as tb1_J101902"
        wStrSql &= ",tb1.J101903 as tb1_J101903"
        wStrSql &= ",tb1.J101904 as tb1_J101904"
        wStrSql &= ",tb1.J101905 as tb1_J101905"
        wStrSql &= ",tb1.J101906 as tb1_J101906"
        wStrSql &= ",tb1.J101907 as tb1_J101907"
        wStrSql &= ",tb1.J101908 as tb1_J101908"
        wStrSql &= ",tb1.J101909 as tb1_J101909"
        wStrSql &= ",tb1.J101910 as tb1_J101910"
        wStrSql &= ",tb1.J101911 as tb1_J101911"
        wStrSql &= ",tb1.J101912 as tb1_J101912"
        wStrSql &= ",tb1.J101913 as tb1_J101913"
        wStrSql &= ",tb1.J101914 as tb1_J101914"
        wStrSql &= ",tb1.J101915 as tb1_J101915"
        ' DIV chooses which of the fifteen slots a tb2 row writes to, and J0010 to J0019 supply
        ' the ten values for that slot, one per group.
        wStrSql &= ",tb2.DIV as tb2_DIV"
        wStrSql &= ",tb2.J0010 as tb2_J0010"
        wStrSql &= ",tb2.J0011 as tb2_J0011"
        wStrSql &= ",tb2.J0012 as tb2_J0012"
        wStrSql &= ",tb2.J0013 as tb2_J0013"
        wStrSql &= ",tb2.J0014 as tb2_J0014"
        wStrSql &= ",tb2.J0015 as tb2_J0015"
        wStrSql &= ",tb2.J0016 as tb2_J0016"
        wStrSql &= ",tb2.J0017 as tb2_J0017"
        wStrSql &= ",tb2.J0018 as tb2_J0018"
        wStrSql &= ",tb2.J0019 as tb2_J0019"
        ' JISYFINP1 supplies the key of each matched row and is also the table that every UPDATE
        ' in the loop writes to.
        wStrSql &= " from JISYFINP1 as tb1"
        ' With an inner join, a JISYFINP1 row that has no JISY08F11C partner produces no result
        ' row and keeps its current values. Because SQL equality is never true for NULL, every
        ' joined row has non-NULL NENDO, TCD and HCD values.
        wStrSql &= " inner join JISY08F11C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Rows whose DIV is NULL or outside 1 to 15 are dropped here. An integer DIV that reaches
        ' the loop therefore matches exactly one of the fifteen If tests in each group.
        wStrSql &= " where tb2.DIV between 1 and 15"
        ' NENDO is compared as a quoted text literal, while TCD is placed bare, so
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString must produce a numeric literal. Ordering by DIV makes the
        ' UPDATEs run slot by slot: every DIV 1 row first, then DIV 2, and so on. If two joined
        ' rows share a key and a DIV, both UPDATEs run and the one read later decides the stored
        ' values, because DIV alone does not fix their relative order.
        wStrSql &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' The returned OdbcDataReader is walked forward once by the loop below and is disposed
            ' in Finally.
            vReccnt = db.ExecuteSql2(wStrSql, -1)
            ' When the join has no rows, the loop is skipped, nothing is written, and the method
            ' still reaches rtn = True.
            If vReccnt.HasRows = True Then
                ' Each Read moves to one joined row, and that row produces exactly one UPDATE,
                ' executed before the next Read.
                While vReccnt.Read()
                    ' The statement is rebuilt from empty for every row, so assignments chosen for
                    ' one DIV never carry over into the UPDATE for the next row.
                    Dim wStrSql2 As String = "UPDATE JISYFINP1 SET "
                    ' NENDO is set to its own value so the SET list is never empty and every later
                    ' assignment can begin with a comma. The Replace doubles embedded quotes: a
                    ' value O'K becomes 'O''K', which keeps the text inside its literal.
                    wStrSql2 += " NENDO =  " & "'" & vReccnt("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    ' Group 0 stores J0010 as a quoted string. With DIV = 7, only the test for 7
                    ' passes and the text gains ",J101007 =  'value'". Comparing the Object from
                    ' the reader with an integer literal is resolved at run time by Visual Basic's
                    ' late-bound comparison.
                    If vReccnt("tb2_DIV") = 1 Then
                        wStrSql2 += ",J101001 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    If vReccnt("tb2_DIV") = 2 Then
                        wStrSql2 += ",J101002 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    If vReccnt("tb2_DIV") = 3 Then
                        wStrSql2 += ",J101003 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    If vReccnt("tb2_DIV") = 4 Then
                        wStrSql2 += ",J101004 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    If vReccnt("tb2_DIV") = 5 Then
                        wStrSql2 += ",J101005 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    If vReccnt("tb2_DIV") = 6 Then
                        wStrSql2 += ",J101006 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    If vReccnt("tb2_DIV") = 7 Then
                        wStrSql2 += ",J101007 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    If vReccnt("tb2_DIV") = 8 Then
                        wStrSql2 += ",J101008 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    If vReccnt("tb2_DIV") = 9 Then
                        wStrSql2 += ",J101009 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    If vReccnt("tb2_DIV") = 10 Then
                        wStrSql2 += ",J101010 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    If vReccnt("tb2_DIV") = 11 Then
                        wStrSql2 += ",J101011 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    If vReccnt("tb2_DIV") = 12 Then
                        wStrSql2 += ",J101012 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    If vReccnt("tb2_DIV") = 13 Then
                        wStrSql2 += ",J101013 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    If vReccnt("tb2_DIV") = 14 Then
                        wStrSql2 += ",J101014 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    ' DIV 15 is the last slot in this group and in each of the nine groups that
                    ' follow.
                    If vReccnt("tb2_DIV") = 15 Then
                        wStrSql2 += ",J101015 =  " & "'" & vReccnt("tb2_J0010").ToString().Replace("'", "''") & "'"
                    End If
                    ' nullPos records where the quoted part ends. The NULL substitution further
                    ' down works only on text after this point, so the NENDO and J0010 literals
                    ' are never changed, even if a quoted value such as "a=  ,b" contains the
                    ' pattern the substitution searches for.
                    Dim nullPos As Integer = wStrSql2.Length
                    ' From J0011 onward the values are put in without quotes, so their text must
                    ' already be a valid SQL literal. A DBNull value becomes an empty string
                    ' through ToString, and that assignment is given NULL before the WHERE clause
                    ' is added. Numeric values are formatted by ToString with the current culture, so
                    ' the decimal separator in the text follows that culture.
                    If vReccnt("tb2_DIV") = 1 Then
                        ' Groups 1 to 9 repeat the DIV dispatch with unquoted values. Group g
                        ' writes tb2.J001g into J101 + g + the two-digit DIV, so DIV 1 here
                        ' produces ",J101101 =  " followed by the J0011 text.
                        wStrSql2 += ",J101101 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 2 Then
                        wStrSql2 += ",J101102 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 3 Then
                        wStrSql2 += ",J101103 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 4 Then
                        wStrSql2 += ",J101104 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 5 Then
                        wStrSql2 += ",J101105 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 6 Then
                        wStrSql2 += ",J101106 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 7 Then
                        wStrSql2 += ",J101107 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 8 Then
                        wStrSql2 += ",J101108 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 9 Then
                        wStrSql2 += ",J101109 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 10 Then
                        wStrSql2 += ",J101110 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 11 Then
                        wStrSql2 += ",J101111 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 12 Then
                        wStrSql2 += ",J101112 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 13 Then
                        wStrSql2 += ",J101113 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 14 Then
                        wStrSql2 += ",J101114 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    If vReccnt("tb2_DIV") = 15 Then
                        wStrSql2 += ",J101115 =  " & vReccnt("tb2_J0011").ToString
                    End If
                    ' Group 2 works the same way: with DIV 12, the test below for 12 sends J0012
                    ' into J101212.
                    If vReccnt("tb2_DIV") = 1 Then
                        wStrSql2 += ",J101201 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 2 Then
                        wStrSql2 += ",J101202 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 3 Then
                        wStrSql2 += ",J101203 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 4 Then
                        wStrSql2 += ",J101204 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 5 Then
                        wStrSql2 += ",J101205 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 6 Then
                        wStrSql2 += ",J101206 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 7 Then
                        wStrSql2 += ",J101207 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 8 Then
                        wStrSql2 += ",J101208 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 9 Then
                        wStrSql2 += ",J101209 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 10 Then
                        wStrSql2 += ",J101210 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 11 Then
                        wStrSql2 += ",J101211 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 12 Then
                        wStrSql2 += ",J101212 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 13 Then
                        wStrSql2 += ",J101213 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 14 Then
                        wStrSql2 += ",J101214 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    If vReccnt("tb2_DIV") = 15 Then
                        wStrSql2 += ",J101215 =  " & vReccnt("tb2_J0012").ToString
                    End If
                    ' Group 3 copies J0013; with DIV 9 the value lands in J101309.
                    If vReccnt("tb2_DIV") = 1 Then
                        wStrSql2 += ",J101301 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 2 Then
                        wStrSql2 += ",J101302 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 3 Then
                        wStrSql2 += ",J101303 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 4 Then
                        wStrSql2 += ",J101304 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 5 Then
                        wStrSql2 += ",J101305 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 6 Then
                        wStrSql2 += ",J101306 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 7 Then
                        wStrSql2 += ",J101307 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 8 Then
                        wStrSql2 += ",J101308 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 9 Then
                        wStrSql2 += ",J101309 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 10 Then
                        wStrSql2 += ",J101310 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 11 Then
                        wStrSql2 += ",J101311 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 12 Then
                        wStrSql2 += ",J101312 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 13 Then
                        wStrSql2 += ",J101313 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 14 Then
                        wStrSql2 += ",J101314 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    If vReccnt("tb2_DIV") = 15 Then
                        wStrSql2 += ",J101315 =  " & vReccnt("tb2_J0013").ToString
                    End If
                    ' Group 4 copies J0014; with DIV 4 the value lands in J101404.
                    If vReccnt("tb2_DIV") = 1 Then
                        wStrSql2 += ",J101401 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 2 Then
                        wStrSql2 += ",J101402 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 3 Then
                        wStrSql2 += ",J101403 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 4 Then
                        wStrSql2 += ",J101404 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 5 Then
                        wStrSql2 += ",J101405 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 6 Then
                        wStrSql2 += ",J101406 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 7 Then
                        wStrSql2 += ",J101407 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 8 Then
                        wStrSql2 += ",J101408 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 9 Then
                        wStrSql2 += ",J101409 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 10 Then
                        wStrSql2 += ",J101410 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 11 Then
                        wStrSql2 += ",J101411 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 12 Then
                        wStrSql2 += ",J101412 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 13 Then
                        wStrSql2 += ",J101413 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 14 Then
                        wStrSql2 += ",J101414 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    If vReccnt("tb2_DIV") = 15 Then
                        wStrSql2 += ",J101415 =  " & vReccnt("tb2_J0014").ToString
                    End If
                    ' Group 5 copies J0015; with DIV 10 the value lands in J101510.
                    If vReccnt("tb2_DIV") = 1 Then
                        wStrSql2 += ",J101501 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 2 Then
                        wStrSql2 += ",J101502 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 3 Then
                        wStrSql2 += ",J101503 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 4 Then
                        wStrSql2 += ",J101504 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 5 Then
                        wStrSql2 += ",J101505 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 6 Then
                        wStrSql2 += ",J101506 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 7 Then
                        wStrSql2 += ",J101507 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 8 Then
                        wStrSql2 += ",J101508 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 9 Then
                        wStrSql2 += ",J101509 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 10 Then
                        wStrSql2 += ",J101510 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 11 Then
                        wStrSql2 += ",J101511 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 12 Then
                        wStrSql2 += ",J101512 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 13 Then
                        wStrSql2 += ",J101513 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 14 Then
                        wStrSql2 += ",J101514 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    If vReccnt("tb2_DIV") = 15 Then
                        wStrSql2 += ",J101515 =  " & vReccnt("tb2_J0015").ToString
                    End If
                    ' Group 6 copies J0016; with DIV 2 the value lands in J101602.
                    If vReccnt("tb2_DIV") = 1 Then
                        wStrSql2 += ",J101601 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 2 Then
                        wStrSql2 += ",J101602 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 3 Then
                        wStrSql2 += ",J101603 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 4 Then
                        wStrSql2 += ",J101604 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 5 Then
                        wStrSql2 += ",J101605 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 6 Then
                        wStrSql2 += ",J101606 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 7 Then
                        wStrSql2 += ",J101607 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 8 Then
                        wStrSql2 += ",J101608 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 9 Then
                        wStrSql2 += ",J101609 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 10 Then
                        wStrSql2 += ",J101610 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 11 Then
                        wStrSql2 += ",J101611 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 12 Then
                        wStrSql2 += ",J101612 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 13 Then
                        wStrSql2 += ",J101613 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 14 Then
                        wStrSql2 += ",J101614 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    If vReccnt("tb2_DIV") = 15 Then
                        wStrSql2 += ",J101615 =  " & vReccnt("tb2_J0016").ToString
                    End If
                    ' Group 7 copies J0017; with DIV 13 the value lands in J101713.
                    If vReccnt("tb2_DIV") = 1 Then
                        wStrSql2 += ",J101701 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 2 Then
                        wStrSql2 += ",J101702 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 3 Then
                        wStrSql2 += ",J101703 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 4 Then
                        wStrSql2 += ",J101704 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 5 Then
                        wStrSql2 += ",J101705 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 6 Then
                        wStrSql2 += ",J101706 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 7 Then
                        wStrSql2 += ",J101707 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 8 Then
                        wStrSql2 += ",J101708 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 9 Then
                        wStrSql2 += ",J101709 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 10 Then
                        wStrSql2 += ",J101710 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 11 Then
                        wStrSql2 += ",J101711 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 12 Then
                        wStrSql2 += ",J101712 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 13 Then
                        wStrSql2 += ",J101713 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 14 Then
                        wStrSql2 += ",J101714 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    If vReccnt("tb2_DIV") = 15 Then
                        wStrSql2 += ",J101715 =  " & vReccnt("tb2_J0017").ToString
                    End If
                    ' Group 8 copies J0018; with DIV 6 the value lands in J101806.
                    If vReccnt("tb2_DIV") = 1 Then
                        wStrSql2 += ",J101801 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 2 Then
                        wStrSql2 += ",J101802 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 3 Then
                        wStrSql2 += ",J101803 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 4 Then
                        wStrSql2 += ",J101804 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 5 Then
                        wStrSql2 += ",J101805 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 6 Then
                        wStrSql2 += ",J101806 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 7 Then
                        wStrSql2 += ",J101807 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 8 Then
                        wStrSql2 += ",J101808 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 9 Then
                        wStrSql2 += ",J101809 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 10 Then
                        wStrSql2 += ",J101810 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 11 Then
                        wStrSql2 += ",J101811 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 12 Then
                        wStrSql2 += ",J101812 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 13 Then
                        wStrSql2 += ",J101813 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 14 Then
                        wStrSql2 += ",J101814 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    If vReccnt("tb2_DIV") = 15 Then
                        wStrSql2 += ",J101815 =  " & vReccnt("tb2_J0018").ToString
                    End If
                    ' Group 9 copies J0019. After this group, an integer DIV from 1 to 15 has
                    ' produced eleven assignments: NENDO, one quoted J0010 value and nine unquoted
                    ' values.
                    If vReccnt("tb2_DIV") = 1 Then
                        wStrSql2 += ",J101901 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 2 Then
                        wStrSql2 += ",J101902 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 3 Then
                        wStrSql2 += ",J101903 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 4 Then
                        wStrSql2 += ",J101904 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 5 Then
                        wStrSql2 += ",J101905 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 6 Then
                        wStrSql2 += ",J101906 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 7 Then
                        wStrSql2 += ",J101907 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 8 Then
                        wStrSql2 += ",J101908 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 9 Then
                        wStrSql2 += ",J101909 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 10 Then
                        wStrSql2 += ",J101910 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 11 Then
                        wStrSql2 += ",J101911 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 12 Then
                        wStrSql2 += ",J101912 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 13 Then
                        wStrSql2 += ",J101913 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 14 Then
                        wStrSql2 += ",J101914 =  " & vReccnt("tb2_J0019").ToString
                    End If
                    If vReccnt("tb2_DIV") = 15 Then
                        wStrSql2 += ",J101915 =  " & vReccnt("tb2_J0019").ToString
                    End If


                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    wStrSql2 = wStrSql2.Substring(0, nullPos) & (wStrSql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the tb1 key values from the current joined row, not
                    ' the class fields, so each UPDATE writes only to the JISYFINP1 row whose key
                    ' the join matched. NENDO gets the same quote doubling as in the SET list.
                    wStrSql2 += " where NENDO = '" & vReccnt("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    ' TCD and HCD are appended bare, so their text becomes numeric literals in the
                    ' statement. The inner join guarantees both are non-NULL, so the clause never
                    ' ends with an empty comparison.
                    wStrSql2 += " and TCD = " & vReccnt("tb1_TCD")
                    wStrSql2 += " and HCD = " & vReccnt("tb1_HCD")
                    ' The statement ends with a semicolon, in the same form as the select, and is
                    ' sent on its own.
                    wStrSql2 += ";"
                    ' Each UPDATE runs at once while the reader is still open, one call per joined
                    ' row. A key with fifteen different DIV rows is updated fifteen times, once
                    ' for each slot.
                    db.ExecuteSql(wStrSql2, -1)
                End While
            End If
            ' Reached only after every joined row has been read and its UPDATE has run without
            ' raising an exception.
            rtn = True
        Catch ex As Exception
            ' The wrapper puts the method name in front of the message and keeps the original
            ' exception as InnerException, so callers still see the ODBC details. Nothing in this
            ' method undoes UPDATEs that ran before the failure.
            Throw New Exception("J07013FS5 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure. The Nothing check covers an exception thrown by
            ' ExecuteSql2 before any reader was assigned.
            If vReccnt IsNot Nothing Then vReccnt.Dispose()
        End Try
        ' Because every failure path throws, the value returned here is always True.
        Return rtn
    End Function
#End Region

End Class
