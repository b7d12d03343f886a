' Copies values from JISY08F21C into matching rows of JISYFINP1 for one year and one TCD, given by
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A single joined query pairs each JISYFINP1 row with the JISY08F21C
' rows that share its NENDO, TCD and HCD and have a DIV from 1 to 9. For every joined row, an
' UPDATE is built as text and run against the same three-part key before the next row is read. DIV
' picks which column in each of ten target groups receives the ten source values J0010 to J0019.
' Both selector values must be set before the call, and any failure reaches the caller as an
' exception rather than as a False result.
Option Explicit On

Imports System
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Web.UI

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been written back, including when the query finds no
    ''' rows. Any exception from the query, the reading or an update is rethrown, so a caller never
    ''' receives False from this method.
    ''' </summary>
    Public Function J07022FS5() As Boolean
        ' Declared outside the Try so that the Finally block can dispose whatever reader was
        ' obtained, even when the failure happens part way through the loop.
        Dim r As OdbcDataReader = Nothing
        ' This default is never returned to a caller: the method either reaches the final Return
        ' True or leaves through the rethrow in the Catch block.
        J07022FS5 = False
        ' Every selected column gets a table-prefixed alias, because the loop reads values by
        ' alias (tb1_… and tb2_…) and both tables have NENDO, TCD and HCD columns.
        Dim strSQL As String = "select "
        ' These three key columns are read back later to build the WHERE clause of each UPDATE, so
        ' they must stay in the select list.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        ' The select list covers J101 columns whose last two digits run from 01 to 15 in every
        ' group. The loop below only writes columns ending 01 to 09, so the values read here for
        ' 10 to 15 never reach an UPDATE.
        strSQL += ",tb1.J101001 as tb1_J101001"
        strSQL += ",tb1.J101002 as tb1_J101002"
        strSQL += ",tb1.J101003 as tb1_J101003"
        strSQL += ",tb1.J101004 as tb1_J101004"
        strSQL += ",tb1.J101005 as tb1_J101005"
        strSQL += ",tb1.J101006 as tb1_J101006"
        strSQL += ",tb1.J101007 as tb1_J101007"
        strSQL += ",tb1.J101008 as tb1_J101008"
        strSQL += ",tb1.J101009 as tb1_J101009"
        strSQL += ",tb1.J101010 as tb1_J101010"
        strSQL += ",tb1.J101011 as tb1_J101011"
        strSQL += ",tb1.J101012 as tb1_J101012"
        strSQL += ",tb1.J101013 as tb1_J101013"
        strSQL += ",tb1.J101014 as tb1_J101014"
        strSQL += ",tb1.J101015 as tb1_J101015"
        strSQL += ",tb1.J101101 as tb1_J101101"
        strSQL += ",tb1.J101102 as tb1_J101102"
        strSQL += ",tb1.J101103 as tb1_J101103"
        strSQL += ",tb1.J101104 as tb1_J101104"
        strSQL += ",tb1.J101105 as tb1_J101105"
        strSQL += ",tb1.J101106 as tb1_J101106"
        strSQL += ",tb1.J101107 as tb1_J101107"
        strSQL += ",tb1.J101108 as tb1_J101108"
        strSQL += ",tb1.J101109 as tb1_J101109"
        strSQL += ",tb1.J101110 as tb1_J101110"
        strSQL += ",tb1.J101111 as tb1_J101111"
        strSQL += ",tb1.J101112 as tb1_J101112"
        strSQL += ",tb1.J101113 as tb1_J101113"
        strSQL += ",tb1.J101114 as tb1_J101114"
        strSQL += ",tb1.J101115 as tb1_J101115"
        strSQL += ",tb1.J101201 as tb1_J101201"
        strSQL += ",tb1.J101202 as tb1_J101202"
        strSQL += ",tb1.J101203 as tb1_J101203"
        strSQL += ",tb1.J101204 as tb1_J101204"
        strSQL += ",tb1.J101205 as tb1_J101205"
        strSQL += ",tb1.J101206 as tb1_J101206"
        strSQL += ",tb1.J101207 as tb1_J101207"
        strSQL += ",tb1.J101208 as tb1_J101208"
        strSQL += ",tb1.J101209 as tb1_J101209"
        strSQL += ",tb1.J101210 as tb1_J101210"
        strSQL += ",tb1.J101211 as tb1_J101211"
        strSQL += ",tb1.J101212 as tb1_J101212"
        strSQL += ",tb1.J101213 as tb1_J101213"
        strSQL += ",tb1.J101214 as tb1_J101214"
        strSQL += ",tb1.J101215 as tb1_J101215"
        strSQL += ",tb1.J101301 as tb1_J101301"
        strSQL += ",tb1.J101302 as tb1_J101302"
        strSQL += ",tb1.J101303 as tb1_J101303"
        strSQL += ",tb1.J101304 as tb1_J101304"
        strSQL += ",tb1.J101305 as tb1_J101305"
        strSQL += ",tb1.J101306 as tb1_J101306"
        strSQL += ",tb1.J101307 as tb1_J101307"
        strSQL += ",tb1.J101308 as tb1_J101308"
        strSQL += ",tb1.J101309 as tb1_J101309"
        strSQL += ",tb1.J101310 as tb1_J101310"
        strSQL += ",tb1.J101311 as tb1_J101311"
        strSQL += ",tb1.J101312 as tb1_J101312"
        strSQL += ",tb1.J101313 as tb1_J101313"
        strSQL += ",tb1.J101314 as tb1_J101314"
        strSQL += ",tb1.J101315 as tb1_J101315"
        strSQL += ",tb1.J101401 as tb1_J101401"
        strSQL += ",tb1.J101402 as tb1_J101402"
        strSQL += ",tb1.J101403 as tb1_J101403"
        strSQL += ",tb1.J101404 as tb1_J101404"
        strSQL += ",tb1.J101405 as tb1_J101405"
        strSQL += ",tb1.J101406 as tb1_J101406"
        strSQL += ",tb1.J101407 as tb1_J101407"
        strSQL += ",tb1.J101408 as tb1_J101408"
        strSQL += ",tb1.J101409 as tb1_J101409"
        strSQL += ",tb1.J101410 as tb1_J101410"
        strSQL += ",tb1.J101411 as tb1_J101411"
        strSQL += ",tb1.J101412 as tb1_J101412"
        strSQL += ",tb1.J101413 as tb1_J101413"
        strSQL += ",tb1.J101414 as tb1_J101414"
        strSQL += ",tb1.J101415 as tb1_J101415"
        strSQL += ",tb1.J101501 as tb1_J101501"
        strSQL += ",tb1.J101502 as tb1_J101502"
        strSQL += ",tb1.J101503 as tb1_J101503"
        strSQL += ",tb1.J101504 as tb1_J101504"
        strSQL += ",tb1.J101505 as tb1_J101505"
        strSQL += ",tb1.J101506 as tb1_J101506"
        strSQL += ",tb1.J101507 as tb1_J101507"
        strSQL += ",tb1.J101508 as tb1_J101508"
        strSQL += ",tb1.J101509 as tb1_J101509"
        strSQL += ",tb1.J101510 as tb1_J101510"
        strSQL += ",tb1.J101511 as tb1_J101511"
        strSQL += ",tb1.J101512 as tb1_J101512"
        strSQL += ",tb1.J101513 as tb1_J101513"
        strSQL += ",tb1.J101514 as tb1_J101514"
        strSQL += ",tb1.J101515 as tb1_J101515"
        strSQL += ",tb1.J101601 as tb1_J101601"
        strSQL += ",tb1.J101602 as tb1_J101602"
        strSQL += ",tb1.J101603 as tb1_J101603"
        strSQL += ",tb1.J101604 as tb1_J101604"
        strSQL += ",tb1.J101605 as tb1_J101605"
        strSQL += ",tb1.J101606 as tb1_J101606"
        strSQL += ",tb1.J101607 as tb1_J101607"
        strSQL += ",tb1.J101608 as tb1_J101608"
        strSQL += ",tb1.J101609 as tb1_J101609"
        strSQL += ",tb1.J101610 as tb1_J101610"
        strSQL += ",tb1.J101611 as tb1_J101611"
        strSQL += ",tb1.J101612 as tb1_J101612"
        strSQL += ",tb1.J101613 as tb1_J101613"
        strSQL += ",tb1.J101614 as tb1_J101614"
        strSQL += ",tb1.J101615 as tb1_J101615"
        strSQL += ",tb1.J101701 as tb1_J101701"
        strSQL += ",tb1.J101702 as tb1_J101702"
        strSQL += ",tb1.J101703 as tb1_J101703"
        strSQL += ",tb1.J101704 as tb1_J101704"
        strSQL += ",tb1.J101705 as tb1_J101705"
        strSQL += ",tb1.J101706 as tb1_J101706"
        strSQL += ",tb1.J101707 as tb1_J101707"
        strSQL += ",tb1.J101708 as tb1_J101708"
        strSQL += ",tb1.J101709 as tb1_J101709"
        strSQL += ",tb1.J101710 as tb1_J101710"
        strSQL += ",tb1.J101711 as tb1_J101711"
        strSQL += ",tb1.J101712 as tb1_J101712"
        strSQL += ",tb1.J101713 as tb1_J101713"
        strSQL += ",tb1.J101714 as tb1_J101714"
        strSQL += ",tb1.J101715 as tb1_J101715"
        strSQL += ",tb1.J101801 as tb1_J101801"
        strSQL += ",tb1.J101802 as tb1_J101802"
        strSQL += ",tb1.J101803 as tb1_J101803"
        strSQL += ",tb1.J101804 as tb1_J101804"
        strSQL += ",tb1.J101805 as tb1_J101805"
        strSQL += ",tb1.J101806 as tb1_J101806"
        strSQL += ",tb1.J101807 as tb1_J101807"
        strSQL += ",tb1.J101808 as tb1_J101808"
        strSQL += ",tb1.J101809 as tb1_J101809"
        strSQL += ",tb1.J101810 as tb1_J101810"
        strSQL += ",tb1.J101811 as tb1_J101811"
        strSQL += ",tb1.J101812 as tb1_J101812"
        strSQL += ",tb1.J101813 as tb1_J101813"
        strSQL += ",tb1.J101814 as tb1_J101814"
        strSQL += ",tb1.J101815 as tb1_J101815"
        strSQL += ",tb1.J101901 as tb1_J101901"
        strSQL += ",tb1.J101902 as tb1_J101902"
        strSQL += ",tb1.J101903 as tb1_J101903"
        strSQL += ",tb1.J101904 as tb1_J101904"
        strSQL += ",tb1.J101905 as tb1_J101905"
        strSQL += ",tb1.J101906 as tb1_J101906"
        strSQL += ",tb1.J101907 as tb1_J101907"
        strSQL += ",tb1.J101908 as tb1_J101908"
        strSQL += ",tb1.J101909 as tb1_J101909"
        strSQL += ",tb1.J101910 as tb1_J101910"
        strSQL += ",tb1.J101911 as tb1_J101911"
        strSQL += ",tb1.J101912 as tb1_J101912"
        strSQL += ",tb1.J101913 as tb1_J101913"
        strSQL += ",tb1.J101914 as tb1_J101914"
        strSQL += ",tb1.J101915 as tb1_J101915"
        ' DIV is the only source column that steers the write: it supplies the last digit of every
        ' target column name. J0010 to J0019 are the ten values that get copied.
        strSQL += ",tb2.DIV as tb2_DIV"
        strSQL += ",tb2.J0010 as tb2_J0010"
        strSQL += ",tb2.J0011 as tb2_J0011"
        strSQL += ",tb2.J0012 as tb2_J0012"
        strSQL += ",tb2.J0013 as tb2_J0013"
        strSQL += ",tb2.J0014 as tb2_J0014"
        strSQL += ",tb2.J0015 as tb2_J0015"
        strSQL += ",tb2.J0016 as tb2_J0016"
        strSQL += ",tb2.J0017 as tb2_J0017"
        strSQL += ",tb2.J0018 as tb2_J0018"
        strSQL += ",tb2.J0019 as tb2_J0019"
        ' JISYFINP1 is both the table read here and the table updated inside the loop while the
        ' reader is still open.
        strSQL += " from JISYFINP1 as tb1"
        ' An inner join keeps only JISYFINP1 rows that have at least one matching JISY08F21C row,
        ' so rows without a match are left untouched. A key that matches several JISY08F21C rows
        ' produces one joined row, and one UPDATE, for each match.
        strSQL += " inner join JISY08F21C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The DIV range keeps every joined row inside the 1 to 9 cases handled by the If chains,
        ' so each group adds a single assignment for an integer DIV.
        strSQL += " where tb2.DIV between 1 and 9"
        ' The year is quoted and has its single quotes doubled, while the TCD value goes into the
        ' SQL unquoted. The results are ordered by DIV, so when two rows share a key and a DIV,
        ' the UPDATE from the later row is the one that stays.
        strSQL += " and tb1.NENDO = '" & (CStr(gﾈﾝﾄﾞ) & "").Replace("'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' The loop below reads from the reader that ExecuteSql2 returns. It relies on that
            ' reader's HasRows and Read members and on indexing by column alias.
            r = db.ExecuteSql2(strSQL, -1)
            ' When no rows match, the loop is skipped and the method still ends with Return True.
            If r.HasRows Then
                Do While r.Read
                    ' The statement starts by setting NENDO to its own value. This gives the SET
                    ' clause a fixed first assignment, so every column added afterwards can start
                    ' with a comma no matter which DIV branch runs.
                    Dim u As String = "UPDATE JISYFINP1 SET "
                    ' The value comes from the row that the WHERE clause selects, so this
                    ' assignment leaves NENDO as it was.
                    u = u + " NENDO =  " + "'" + r("tb1_NENDO").ToString.Replace("'", "''") + "'"
                    ' The first group is the only one written as a quoted string, with single
                    ' quotes doubled. Here the target is J10100 plus the DIV digit, for example
                    ' J101003 when DIV is 3.
                    If r("tb2_DIV") = 1 Then u = u + ",J101001 =  " + "'" + r("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r("tb2_DIV") = 2 Then u = u + ",J101002 =  " + "'" + r("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r("tb2_DIV") = 3 Then u = u + ",J101003 =  " + "'" + r("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r("tb2_DIV") = 4 Then u = u + ",J101004 =  " + "'" + r("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r("tb2_DIV") = 5 Then u = u + ",J101005 =  " + "'" + r("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r("tb2_DIV") = 6 Then u = u + ",J101006 =  " + "'" + r("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r("tb2_DIV") = 7 Then u = u + ",J101007 =  " + "'" + r("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r("tb2_DIV") = 8 Then u = u + ",J101008 =  " + "'" + r("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If r("tb2_DIV") = 9 Then u = u + ",J101009 =  " + "'" + r("tb2_J0010").ToString.Replace("'", "''") + "'"

                    ' nullPos marks where the unquoted groups begin, so the NULL rewrite below
                    ' only touches that tail. The quoted J0010 assignment is left alone, and an
                    ' empty J0010 therefore stays as ''. For example, with DIV 3, an empty J0011
                    ' and a J0012 of 5, the tail ",J101103 =  ,J101203 =  5" becomes ",J101103 =
                    ' NULL,J101203 =  5".
                    Dim nullPos As Integer = u.Length
                    ' Each of these nine-line blocks maps one source column to one target group.
                    ' The target name is J101, then the group digit taken from the source name
                    ' (J0011 gives 1), then 0, then the DIV digit. For example, DIV 4 with J0016
                    ' gives J101604. Values are inserted as raw text without quotes, so they must
                    ' already be valid SQL literals.
                    If r("tb2_DIV") = 1 Then u = u + ",J101101 =  " + r("tb2_J0011").ToString
                    If r("tb2_DIV") = 2 Then u = u + ",J101102 =  " + r("tb2_J0011").ToString
                    If r("tb2_DIV") = 3 Then u = u + ",J101103 =  " + r("tb2_J0011").ToString
                    If r("tb2_DIV") = 4 Then u = u + ",J101104 =  " + r("tb2_J0011").ToString
                    If r("tb2_DIV") = 5 Then u = u + ",J101105 =  " + r("tb2_J0011").ToString
                    If r("tb2_DIV") = 6 Then u = u + ",J101106 =  " + r("tb2_J0011").ToString
                    If r("tb2_DIV") = 7 Then u = u + ",J101107 =  " + r("tb2_J0011").ToString
                    If r("tb2_DIV") = 8 Then u = u + ",J101108 =  " + r("tb2_J0011").ToString
                    If r("tb2_DIV") = 9 Then u = u + ",J101109 =  " + r("tb2_J0011").ToString

                    If r("tb2_DIV") = 1 Then u = u + ",J101201 =  " + r("tb2_J0012").ToString
                    If r("tb2_DIV") = 2 Then u = u + ",J101202 =  " + r("tb2_J0012").ToString
                    If r("tb2_DIV") = 3 Then u = u + ",J101203 =  " + r("tb2_J0012").ToString
                    If r("tb2_DIV") = 4 Then u = u + ",J101204 =  " + r("tb2_J0012").ToString
                    If r("tb2_DIV") = 5 Then u = u + ",J101205 =  " + r("tb2_J0012").ToString
                    If r("tb2_DIV") = 6 Then u = u + ",J101206 =  " + r("tb2_J0012").ToString
                    If r("tb2_DIV") = 7 Then u = u + ",J101207 =  " + r("tb2_J0012").ToString
                    If r("tb2_DIV") = 8 Then u = u + ",J101208 =  " + r("tb2_J0012").ToString
                    If r("tb2_DIV") = 9 Then u = u + ",J101209 =  " + r("tb2_J0012").ToString

                    If r("tb2_DIV") = 1 Then u = u + ",J101301 =  " + r("tb2_J0013").ToString
                    If r("tb2_DIV") = 2 Then u = u + ",J101302 =  " + r("tb2_J0013").ToString
                    If r("tb2_DIV") = 3 Then u = u + ",J101303 =  " + r("tb2_J0013").ToString
                    If r("tb2_DIV") = 4 Then u = u + ",J101304 =  " + r("tb2_J0013").ToString
                    If r("tb2_DIV") = 5 Then u = u + ",J101305 =  " + r("tb2_J0013").ToString
                    If r("tb2_DIV") = 6 Then u = u + ",J101306 =  " + r("tb2_J0013").ToString
                    If r("tb2_DIV") = 7 Then u = u + ",J101307 =  " + r("tb2_J0013").ToString
                    If r("tb2_DIV") = 8 Then u = u + ",J101308 =  " + r("tb2_J0013").ToString
                    If r("tb2_DIV") = 9 Then u = u + ",J101309 =  " + r("tb2_J0013").ToString

                    If r("tb2_DIV") = 1 Then u = u + ",J101401 =  " + r("tb2_J0014").ToString
                    If r("tb2_DIV") = 2 Then u = u + ",J101402 =  " + r("tb2_J0014").ToString
                    If r("tb2_DIV") = 3 Then u = u + ",J101403 =  " + r("tb2_J0014").ToString
                    If r("tb2_DIV") = 4 Then u = u + ",J101404 =  " + r("tb2_J0014").ToString
                    If r("tb2_DIV") = 5 Then u = u + ",J101405 =  " + r("tb2_J0014").ToString
                    If r("tb2_DIV") = 6 Then u = u + ",J101406 =  " + r("tb2_J0014").ToString
                    If r("tb2_DIV") = 7 Then u = u + ",J101407 =  " + r("tb2_J0014").ToString
                    If r("tb2_DIV") = 8 Then u = u + ",J101408 =  " + r("tb2_J0014").ToString
                    If r("tb2_DIV") = 9 Then u = u + ",J101409 =  " + r("tb2_J0014").ToString

                    If r("tb2_DIV") = 1 Then u = u + ",J101501 =  " + r("tb2_J0015").ToString
                    If r("tb2_DIV") = 2 Then u = u + ",J101502 =  " + r("tb2_J0015").ToString
                    If r("tb2_DIV") = 3 Then u = u + ",J101503 =  " + r("tb2_J0015").ToString
                    If r("tb2_DIV") = 4 Then u = u + ",J101504 =  " + r("tb2_J0015").ToString
                    If r("tb2_DIV") = 5 Then u = u + ",J101505 =  " + r("tb2_J0015").ToString
                    If r("tb2_DIV") = 6 Then u = u + ",J101506 =  " + r("tb2_J0015").ToString
                    If r("tb2_DIV") = 7 Then u = u + ",J101507 =  " + r("tb2_J0015").ToString
                    If r("tb2_DIV") = 8 Then u = u + ",J101508 =  " + r("tb2_J0015").ToString
                    If r("tb2_DIV") = 9 Then u = u + ",J101509 =  " + r("tb2_J0015").ToString

                    If r("tb2_DIV") = 1 Then u = u + ",J101601 =  " + r("tb2_J0016").ToString
                    If r("tb2_DIV") = 2 Then u = u + ",J101602 =  " + r("tb2_J0016").ToString
                    If r("tb2_DIV") = 3 Then u = u + ",J101603 =  " + r("tb2_J0016").ToString
                    If r("tb2_DIV") = 4 Then u = u + ",J101604 =  " + r("tb2_J0016").ToString
                    If r("tb2_DIV") = 5 Then u = u + ",J101605 =  " + r("tb2_J0016").ToString
                    If r("tb2_DIV") = 6 Then u = u + ",J101606 =  " + r("tb2_J0016").ToString
                    If r("tb2_DIV") = 7 Then u = u + ",J101607 =  " + r("tb2_J0016").ToString
                    If r("tb2_DIV") = 8 Then u = u + ",J101608 =  " + r("tb2_J0016").ToString
                    If r("tb2_DIV") = 9 Then u = u + ",J101609 =  " + r("tb2_J0016").ToString

                    If r("tb2_DIV") = 1 Then u = u + ",J101701 =  " + r("tb2_J0017").ToString
                    If r("tb2_DIV") = 2 Then u = u + ",J101702 =  " + r("tb2_J0017").ToString
                    If r("tb2_DIV") = 3 Then u = u + ",J101703 =  " + r("tb2_J0017").ToString
                    If r("tb2_DIV") = 4 Then u = u + ",J101704 =  " + r("tb2_J0017").ToString
                    If r("tb2_DIV") = 5 Then u = u + ",J101705 =  " + r("tb2_J0017").ToString
                    If r("tb2_DIV") = 6 Then u = u + ",J101706 =  " + r("tb2_J0017").ToString
                    If r("tb2_DIV") = 7 Then u = u + ",J101707 =  " + r("tb2_J0017").ToString
                    If r("tb2_DIV") = 8 Then u = u + ",J101708 =  " + r("tb2_J0017").ToString
                    If r("tb2_DIV") = 9 Then u = u + ",J101709 =  " + r("tb2_J0017").ToString

                    If r("tb2_DIV") = 1 Then u = u + ",J101801 =  " + r("tb2_J0018").ToString
                    If r("tb2_DIV") = 2 Then u = u + ",J101802 =  " + r("tb2_J0018").ToString
                    If r("tb2_DIV") = 3 Then u = u + ",J101803 =  " + r("tb2_J0018").ToString
                    If r("tb2_DIV") = 4 Then u = u + ",J101804 =  " + r("tb2_J0018").ToString
                    If r("tb2_DIV") = 5 Then u = u + ",J101805 =  " + r("tb2_J0018").ToString
                    If r("tb2_DIV") = 6 Then u = u + ",J101806 =  " + r("tb2_J0018").ToString
                    If r("tb2_DIV") = 7 Then u = u + ",J101807 =  " + r("tb2_J0018").ToString
                    If r("tb2_DIV") = 8 Then u = u + ",J101808 =  " + r("tb2_J0018").ToString
                    If r("tb2_DIV") = 9 Then u = u + ",J101809 =  " + r("tb2_J0018").ToString


                    ' This last group ends the tail that the NULL rewrite scans. Any further
                    ' unquoted group must be appended before that rewrite, or it will not get the
                    ' NULL treatment.
                    If r("tb2_DIV") = 1 Then u = u + ",J101901 =  " + r("tb2_J0019").ToString
                    If r("tb2_DIV") = 2 Then u = u + ",J101902 =  " + r("tb2_J0019").ToString
                    If r("tb2_DIV") = 3 Then u = u + ",J101903 =  " + r("tb2_J0019").ToString
                    If r("tb2_DIV") = 4 Then u = u + ",J101904 =  " + r("tb2_J0019").ToString
                    If r("tb2_DIV") = 5 Then u = u + ",J101905 =  " + r("tb2_J0019").ToString
                    If r("tb2_DIV") = 6 Then u = u + ",J101906 =  " + r("tb2_J0019").ToString
                    If r("tb2_DIV") = 7 Then u = u + ",J101907 =  " + r("tb2_J0019").ToString
                    If r("tb2_DIV") = 8 Then u = u + ",J101908 =  " + r("tb2_J0019").ToString
                    If r("tb2_DIV") = 9 Then u = u + ",J101909 =  " + r("tb2_J0019").ToString

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    u = u.Substring(0, nullPos) & (u.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The statement targets the single JISYFINP1 row that produced this joined
                    ' row. The key is NENDO (quoted, with quotes doubled), with TCD and HCD
                    ' inserted unquoted. The UPDATE is built entirely from this row's values.
                    u += " where NENDO = " & "'" & r("tb1_NENDO").ToString.Replace("'", "''") & "'" _
                                & " and TCD = " & r("tb1_TCD") _
                                & " and HCD = " & r("tb1_HCD") & ";"
                    ' Each UPDATE runs immediately, one row at a time, while the reader on the
                    ' same table is still open. A failure here stops the loop, and the rows
                    ' already updated keep their new values.
                    db.ExecuteSql(u, -1)
                Loop
            End If
        Catch ex As System.Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so callers can tell where the failure came from without losing its
            ' details.
            Throw New Exception("J07022FS5 " + ex.Message, ex)
        Finally
            ' Disposal runs on success, on an empty result and after a failure, and it is skipped
            ' only when the query never returned a reader.
            If r IsNot Nothing Then r.Dispose()
        End Try
        ' Reached only after every joined row has been processed without an exception.
        Return True
    End Function

End Class
