' Copies values from JISY09F31 rows into matching JISYFINP1 rows, one UPDATE per joined row.
' J08031FS5 first reads every joined row for the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with
' DIV between 1 and 7. For each row it builds an UPDATE whose target column names come from the
' DIV value, then passes it to db.ExecuteSql before reading the next row. Both globals must be set
' before the call. Option Strict Off is what allows the late-bound comparisons of reader values
' against integer literals and the string concatenation with Object values used throughout.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsPrtput
    ''' <summary>
    ''' Returns True once every joined row has been turned into an UPDATE and executed, and also
    ''' when the query yields no rows. A failure never produces a False return: it leaves as the
    ''' wrapped exception raised in the Catch block.
    ''' </summary>
    Public Function J08031FS5() As Boolean
        ' Declared outside the Try and started as Nothing so the Finally block can tell whether a
        ' reader was ever obtained before disposing it.
        Dim tb2_Reader As OdbcDataReader = Nothing

        J08031FS5 = False
        ' The loop reads columns by these aliases as strings, so renaming an alias without
        ' changing the matching tb2_Reader("...") lookups fails only at run time, on the first row
        ' read.
        Dim SQLstr As String = "select "
        SQLstr &= " tb1.NENDO as tb1_NENDO"
        SQLstr &= ",tb1.TCD as tb1_TCD"
        SQLstr &= ",tb1.HCD as tb1_HCD"
        SQLstr &= ",tb1.J101001 as tb1_J101001"
        SQLstr &= ",tb1.J101002 as tb1_J101002"
        SQLstr &= ",tb1.J101003 as tb1_J101003"
        SQLstr &= ",tb1.J101004 as tb1_J101004"
        SQLstr &= ",tb1.J101005 as tb1_J101005"
        SQLstr &= ",tb1.J101006 as tb1_J101006"
        SQLstr &= ",tb1.J101007 as tb1_J101007"
        SQLstr &= ",tb1.J101008 as tb1_J101008"
        SQLstr &= ",tb1.J101009 as tb1_J101009"
        SQLstr &= ",tb1.J101010 as tb1_J101010"
        SQLstr &= ",tb1.J101011 as tb1_J101011"
        SQLstr &= ",tb1.J101012 as tb1_J101012"
        SQLstr &= ",tb1.J101013 as tb1_J101013"
        SQLstr &= ",tb1.J101014 as tb1_J101014"
        SQLstr &= ",tb1.J101015 as tb1_J101015"
        SQLstr &= ",tb1.J101101 as tb1_J101101"
        SQLstr &= ",tb1.J101102 as tb1_J101102"
        SQLstr &= ",tb1.J101103 as tb1_J101103"
        SQLstr &= ",tb1.J101104 as tb1_J101104"
        SQLstr &= ",tb1.J101105 as tb1_J101105"
        SQLstr &= ",tb1.J101106 as tb1_J101106"
        SQLstr &= ",tb1.J101107 as tb1_J101107"
        SQLstr &= ",tb1.J101108 as tb1_J101108"
        SQLstr &= ",tb1.J101109 as tb1_J101109"
        SQLstr &= ",tb1.J101110 as tb1_J101110"
        SQLstr &= ",tb1.J101111 as tb1_J101111"
        SQLstr &= ",tb1.J101112 as tb1_J101112"
        SQLstr &= ",tb1.J101113 as tb1_J101113"
        SQLstr &= ",tb1.J101114 as tb1_J101114"
        SQLstr &= ",tb1.J101115 as tb1_J101115"
        SQLstr &= ",tb1.J101201 as tb1_J101201"
        SQLstr &= ",tb1.J101202 as tb1_J101202"
        SQLstr &= ",tb1.J101203 as tb1_J101203"
        SQLstr &= ",tb1.J101204 as tb1_J101204"
        SQLstr &= ",tb1.J101205 as tb1_J101205"
        SQLstr &= ",tb1.J101206 as tb1_J101206"
        SQLstr &= ",tb1.J101207 as tb1_J101207"
        SQLstr &= ",tb1.J101208 as tb1_J101208"
        SQLstr &= ",tb1.J101209 as tb1_J101209"
        SQLstr &= ",tb1.J101210 as tb1_J101210"
        SQLstr &= ",tb1.J101211 as tb1_J101211"
        SQLstr &= ",tb1.J101212 as tb1_J101212"
        SQLstr &= ",tb1.J101213 as tb1_J101213"
        SQLstr &= ",tb1.J101214 as tb1_J101214"
        SQLstr &= ",tb1.J101215 as tb1_J101215"
        SQLstr &= ",tb1.J101301 as tb1_J101301"
        SQLstr &= ",tb1.J101302 as tb1_J101302"
        SQLstr &= ",tb1.J101303 as tb1_J101303"
        SQLstr &= ",tb1.J101304 as tb1_J101304"
        SQLstr &= ",tb1.J101305 as tb1_J101305"
        SQLstr &= ",tb1.J101306 as tb1_J101306"
        SQLstr &= ",tb1.J101307 as tb1_J101307"
        SQLstr &= ",tb1.J101308 as tb1_J101308"
        SQLstr &= ",tb1.J101309 as tb1_J101309"
        SQLstr &= ",tb1.J101310 as tb1_J101310"
        SQLstr &= ",tb1.J101311 as tb1_J101311"
        SQLstr &= ",tb1.J101312 as tb1_J101312"
        SQLstr &= ",tb1.J101313 as tb1_J101313"
        SQLstr &= ",tb1.J101314 as tb1_J101314"
        SQLstr &= ",tb1.J101315 as tb1_J101315"
        SQLstr &= ",tb1.J101401 as tb1_J101401"
        SQLstr &= ",tb1.J101402 as tb1_J101402"
        SQLstr &= ",tb1.J101403 as tb1_J101403"
        SQLstr &= ",tb1.J101404 as tb1_J101404"
        SQLstr &= ",tb1.J101405 as tb1_J101405"
        SQLstr &= ",tb1.J101406 as tb1_J101406"
        SQLstr &= ",tb1.J101407 as tb1_J101407"
        SQLstr &= ",tb1.J101408 as tb1_J101408"
        SQLstr &= ",tb1.J101409 as tb1_J101409"
        SQLstr &= ",tb1.J101410 as tb1_J101410"
        SQLstr &= ",tb1.J101411 as tb1_J101411"
        SQLstr &= ",tb1.J101412 as tb1_J101412"
        SQLstr &= ",tb1.J101413 as tb1_J101413"
        SQLstr &= ",tb1.J101414 as tb1_J101414"
        SQLstr &= ",tb1.J101415 as tb1_J101415"
        SQLstr &= ",tb1.J101501 as tb1_J101501"
        SQLstr &= ",tb1.J101502 as tb1_J101502"
        SQLstr &= ",tb1.J101503 as tb1_J101503"
        SQLstr &= ",tb1.J101504 as tb1_J101504"
        SQLstr &= ",tb1.J101505 as tb1_J101505"
        SQLstr &= ",tb1.J101506 as tb1_J101506"
        SQLstr &= ",tb1.J101507 as tb1_J101507"
        SQLstr &= ",tb1.J101508 as tb1_J101508"
        SQLstr &= ",tb1.J101509 as tb1_J101509"
        SQLstr &= ",tb1.J101510 as tb1_J101510"
        SQLstr &= ",tb1.J101511 as tb1_J101511"
        SQLstr &= ",tb1.J101512 as tb1_J101512"
        SQLstr &= ",tb1.J101513 as tb1_J101513"
        SQLstr &= ",tb1.J101514 as tb1_J101514"
        SQLstr &= ",tb1.J101515 as tb1_J101515"
        SQLstr &= ",tb1.J101601 as tb1_J101601"
        SQLstr &= ",tb1.J101602 as tb1_J101602"
        SQLstr &= ",tb1.J101603 as tb1_J101603"
        SQLstr &= ",tb1.J101604 as tb1_J101604"
        SQLstr &= ",tb1.J101605 as tb1_J101605"
        SQLstr &= ",tb1.J101606 as tb1_J101606"
        SQLstr &= ",tb1.J101607 as tb1_J101607"
        SQLstr &= ",tb1.J101608 as tb1_J101608"
        SQLstr &= ",tb1.J101609 as tb1_J101609"
        SQLstr &= ",tb1.J101610 as tb1_J101610"
        SQLstr &= ",tb1.J101611 as tb1_J101611"
        SQLstr &= ",tb1.J101612 as tb1_J101612"
        SQLstr &= ",tb1.J101613 as tb1_J101613"
        SQLstr &= ",tb1.J101614 as tb1_J101614"
        SQLstr &= ",tb1.J101615 as tb1_J101615"
        SQLstr &= ",tb1.J101701 as tb1_J101701"
        SQLstr &= ",tb1.J101702 as tb1_J101702"
        SQLstr &= ",tb1.J101703 as tb1_J101703"
        SQLstr &= ",tb1.J101704 as tb1_J101704"
        SQLstr &= ",tb1.J101705 as tb1_J101705"
        SQLstr &= ",tb1.J101706 as tb1_J101706"
        SQLstr &= ",tb1.J101707 as tb1_J101707"
        SQLstr &= ",tb1.J101708 as tb1_J101708"
        SQLstr &= ",tb1.J101709 as tb1_J101709"
        SQLstr &= ",tb1.J101710 as tb1_J101710"
        SQLstr &= ",tb1.J101711 as tb1_J101711"
        SQLstr &= ",tb1.J101712 as tb1_J101712"
        SQLstr &= ",tb1.J101713 as tb1_J101713"
        SQLstr &= ",tb1.J101714 as tb1_J101714"
        SQLstr &= ",tb1.J101715 as tb1_J101715"
        SQLstr &= ",tb1.J101801 as tb1_J101801"
        SQLstr &= ",tb1.J101802 as tb1_J101802"
        SQLstr &= ",tb1.J101803 as tb1_J101803"
        SQLstr &= ",tb1.J101804 as tb1_J101804"
        SQLstr &= ",tb1.J101805 as tb1_J101805"
        SQLstr &= ",tb1.J101806 as tb1_J101806"
        SQLstr &= ",tb1.J101807 as tb1_J101807"
        SQLstr &= ",tb1.J101808 as tb1_J101808"
        SQLstr &= ",tb1.J101809 as tb1_J101809"
        SQLstr &= ",tb1.J101810 as tb1_J101810"
        SQLstr &= ",tb1.J101811 as tb1_J101811"
        SQLstr &= ",tb1.J101812 as tb1_J101812"
        SQLstr &= ",tb1.J101813 as tb1_J101813"
        SQLstr &= ",tb1.J101814 as tb1_J101814"
        SQLstr &= ",tb1.J101815 as tb1_J101815"
        SQLstr &= ",tb1.J101901 as tb1_J101901"
        SQLstr &= ",tb1.J101902 as tb1_J101902"
        SQLstr &= ",tb1.J101903 as tb1_J101903"
        SQLstr &= ",tb1.J101904 as tb1_J101904"
        SQLstr &= ",tb1.J101905 as tb1_J101905"
        SQLstr &= ",tb1.J101906 as tb1_J101906"
        SQLstr &= ",tb1.J101907 as tb1_J101907"
        SQLstr &= ",tb1.J101908 as tb1_J101908"
        SQLstr &= ",tb1.J101909 as tb1_J101909"
        SQLstr &= ",tb1.J101910 as tb1_J101910"
        SQLstr &= ",tb1.J101911 as tb1_J101911"
        SQLstr &= ",tb1.J101912 as tb1_J101912"
        SQLstr &= ",tb1.J101913 as tb1_J101913"
        SQLstr &= ",tb1.J101914 as tb1_J101914"
        SQLstr &= ",tb1.J101915 as tb1_J101915"
        ' DIV picks which numbered target columns the row writes; J0010 through J0019 are the ten
        ' values copied for that DIV.
        SQLstr &= ",tb2.DIV as tb2_DIV"
        SQLstr &= ",tb2.J0010 as tb2_J0010"
        SQLstr &= ",tb2.J0011 as tb2_J0011"
        SQLstr &= ",tb2.J0012 as tb2_J0012"
        SQLstr &= ",tb2.J0013 as tb2_J0013"
        SQLstr &= ",tb2.J0014 as tb2_J0014"
        SQLstr &= ",tb2.J0015 as tb2_J0015"
        SQLstr &= ",tb2.J0016 as tb2_J0016"
        SQLstr &= ",tb2.J0017 as tb2_J0017"
        SQLstr &= ",tb2.J0018 as tb2_J0018"
        SQLstr &= ",tb2.J0019 as tb2_J0019"

        SQLstr &= " from JISYFINP1 as tb1"

        ' The inner join on all three keys means only JISYFINP1 rows that have a JISY09F31 partner
        ' are ever updated; rows without a partner are left as they are.
        SQLstr &= " inner join JISY09F31 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range 1 to 7 matches the seven If branches in each group below. Each row therefore
        ' adds exactly one assignment per group: eleven assignments in all, counting NENDO. A DIV
        ' outside this range never reaches the loop.
        SQLstr &= " where tb2.DIV between 1 and 7"

        ' The year is written as a quoted literal and the TCD value as bare text from ToString, so
        ' TCD is compared as a number. Ordering by DIV makes rows arrive in ascending DIV. Updates
        ' for different DIV values write different columns, so that order does not change the
        ' final data.
        SQLstr &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try

            ' The reader holds the whole joined result; each row is consumed by the Do loop below.
            tb2_Reader = db.ExecuteSql2(SQLstr, -1)

            ' With no matching rows the loop is skipped and the function still reports True.
            If tb2_Reader.HasRows Then
                ' Each Read advances one joined row, and each row produces and executes its own
                ' UPDATE before the next Read.
                Do Until tb2_Reader.Read = False

                    ' A new statement text is built for every row, so nothing carries over from
                    ' the previous row's assignments.
                    Dim SQLstr2 As String = "UPDATE JISYFINP1 SET "

                    ' NENDO is set to the value it already has, which the WHERE clause also
                    ' matches. This gives the SET list a first assignment, so every later piece
                    ' can begin with a comma.
                    SQLstr2 += " NENDO =  " & "'" + tb2_Reader("tb1_NENDO") + "'"

                    ' The late-bound DIV comparison is evaluated again for every branch. For DIV
                    ' 3, J0010 is written to J101003; a value A'B becomes 'A''B' because embedded
                    ' quotes are doubled. A null J0010 gives DBNull.ToString, the empty string, so
                    ' the column receives '' rather than NULL. That is because this assignment
                    ' lies before nullPos.
                    If tb2_Reader("tb2_DIV") = 1 Then
                        SQLstr2 += ",J101001 =  " & "'" & tb2_Reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If tb2_Reader("tb2_DIV") = 2 Then
                        SQLstr2 += ",J101002 =  " & "'" & tb2_Reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If tb2_Reader("tb2_DIV") = 3 Then
                        SQLstr2 += ",J101003 =  " & "'" & tb2_Reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If tb2_Reader("tb2_DIV") = 4 Then
                        SQLstr2 += ",J101004 =  " & "'" & tb2_Reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If tb2_Reader("tb2_DIV") = 5 Then
                        SQLstr2 += ",J101005 =  " & "'" & tb2_Reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If tb2_Reader("tb2_DIV") = 6 Then
                        SQLstr2 += ",J101006 =  " & "'" & tb2_Reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If tb2_Reader("tb2_DIV") = 7 Then
                        SQLstr2 += ",J101007 =  " & "'" & tb2_Reader("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If

                    ' nullPos marks where the unquoted assignments start, so the NULL substitution
                    ' after the last group touches only J0011 to J0019 and never the quoted J0010
                    ' text or NENDO. Example for DIV 2 with J0011 null and J0012 = 7: the tail
                    ' starts ",J101102 =  ,J101202 =  7". A comma is appended, then "=  ," becomes
                    ' "=  NULL,", and the added comma is trimmed, giving ",J101102 =  NULL,J101202
                    ' =  7".
                    Dim nullPos As Integer = SQLstr2.Length
                    ' J0011 to J0019 are written as bare numbers, without quotes. A null source
                    ' turns into empty text, and that assignment is given NULL before the WHERE
                    ' clause is added. The numeric text follows the current culture's ToString
                    ' format.
                    If tb2_Reader("tb2_DIV") = 1 Then
                        ' Target names follow J101k0d for source J001k and DIV d, so J0011 with
                        ' DIV 1 goes to J101101 and J0019 with DIV 7 to J101907. The two spaces
                        ' after "=" must stay exactly as written: the NULL replacement looks for
                        ' "=  ," and would miss a differently spaced empty assignment.
                        SQLstr2 += ",J101101 =  " & tb2_Reader("tb2_J0011").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 2 Then
                        SQLstr2 += ",J101102 =  " & tb2_Reader("tb2_J0011").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 3 Then
                        SQLstr2 += ",J101103 =  " & tb2_Reader("tb2_J0011").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 4 Then
                        SQLstr2 += ",J101104 =  " & tb2_Reader("tb2_J0011").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 5 Then
                        SQLstr2 += ",J101105 =  " & tb2_Reader("tb2_J0011").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 6 Then
                        SQLstr2 += ",J101106 =  " & tb2_Reader("tb2_J0011").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 7 Then
                        SQLstr2 += ",J101107 =  " & tb2_Reader("tb2_J0011").ToString
                    End If

                    ' J0012 fills the J1012xx column for the row's DIV, following the same naming
                    ' pattern as the J0011 group.
                    If tb2_Reader("tb2_DIV") = 1 Then
                        SQLstr2 += ",J101201 =  " & tb2_Reader("tb2_J0012").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 2 Then
                        SQLstr2 += ",J101202 =  " & tb2_Reader("tb2_J0012").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 3 Then
                        SQLstr2 += ",J101203 =  " & tb2_Reader("tb2_J0012").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 4 Then
                        SQLstr2 += ",J101204 =  " & tb2_Reader("tb2_J0012").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 5 Then
                        SQLstr2 += ",J101205 =  " & tb2_Reader("tb2_J0012").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 6 Then
                        SQLstr2 += ",J101206 =  " & tb2_Reader("tb2_J0012").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 7 Then
                        SQLstr2 += ",J101207 =  " & tb2_Reader("tb2_J0012").ToString
                    End If

                    ' J0013 goes to J1013 followed by the two-digit DIV; for DIV 5 that is
                    ' J101305.
                    If tb2_Reader("tb2_DIV") = 1 Then
                        SQLstr2 += ",J101301 =  " & tb2_Reader("tb2_J0013").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 2 Then
                        SQLstr2 += ",J101302 =  " & tb2_Reader("tb2_J0013").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 3 Then
                        SQLstr2 += ",J101303 =  " & tb2_Reader("tb2_J0013").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 4 Then
                        SQLstr2 += ",J101304 =  " & tb2_Reader("tb2_J0013").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 5 Then
                        SQLstr2 += ",J101305 =  " & tb2_Reader("tb2_J0013").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 6 Then
                        SQLstr2 += ",J101306 =  " & tb2_Reader("tb2_J0013").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 7 Then
                        SQLstr2 += ",J101307 =  " & tb2_Reader("tb2_J0013").ToString
                    End If

                    ' J0014 lands in J1014xx; an empty value here is also turned into NULL later,
                    ' because it lies after nullPos.
                    If tb2_Reader("tb2_DIV") = 1 Then
                        SQLstr2 += ",J101401 =  " & tb2_Reader("tb2_J0014").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 2 Then
                        SQLstr2 += ",J101402 =  " & tb2_Reader("tb2_J0014").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 3 Then
                        SQLstr2 += ",J101403 =  " & tb2_Reader("tb2_J0014").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 4 Then
                        SQLstr2 += ",J101404 =  " & tb2_Reader("tb2_J0014").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 5 Then
                        SQLstr2 += ",J101405 =  " & tb2_Reader("tb2_J0014").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 6 Then
                        SQLstr2 += ",J101406 =  " & tb2_Reader("tb2_J0014").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 7 Then
                        SQLstr2 += ",J101407 =  " & tb2_Reader("tb2_J0014").ToString
                    End If

                    ' J0015 is copied to J1015xx for the current DIV.
                    If tb2_Reader("tb2_DIV") = 1 Then
                        SQLstr2 += ",J101501 =  " & tb2_Reader("tb2_J0015").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 2 Then
                        SQLstr2 += ",J101502 =  " & tb2_Reader("tb2_J0015").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 3 Then
                        SQLstr2 += ",J101503 =  " & tb2_Reader("tb2_J0015").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 4 Then
                        SQLstr2 += ",J101504 =  " & tb2_Reader("tb2_J0015").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 5 Then
                        SQLstr2 += ",J101505 =  " & tb2_Reader("tb2_J0015").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 6 Then
                        SQLstr2 += ",J101506 =  " & tb2_Reader("tb2_J0015").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 7 Then
                        SQLstr2 += ",J101507 =  " & tb2_Reader("tb2_J0015").ToString
                    End If

                    ' J0016 is copied to J1016xx for the current DIV.
                    If tb2_Reader("tb2_DIV") = 1 Then
                        SQLstr2 += ",J101601 =  " & tb2_Reader("tb2_J0016").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 2 Then
                        SQLstr2 += ",J101602 =  " & tb2_Reader("tb2_J0016").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 3 Then
                        SQLstr2 += ",J101603 =  " & tb2_Reader("tb2_J0016").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 4 Then
                        SQLstr2 += ",J101604 =  " & tb2_Reader("tb2_J0016").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 5 Then
                        SQLstr2 += ",J101605 =  " & tb2_Reader("tb2_J0016").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 6 Then
                        SQLstr2 += ",J101606 =  " & tb2_Reader("tb2_J0016").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 7 Then
                        SQLstr2 += ",J101607 =  " & tb2_Reader("tb2_J0016").ToString
                    End If

                    ' J0017 is copied to J1017xx for the current DIV.
                    If tb2_Reader("tb2_DIV") = 1 Then
                        SQLstr2 += ",J101701 =  " & tb2_Reader("tb2_J0017").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 2 Then
                        SQLstr2 += ",J101702 =  " & tb2_Reader("tb2_J0017").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 3 Then
                        SQLstr2 += ",J101703 =  " & tb2_Reader("tb2_J0017").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 4 Then
                        SQLstr2 += ",J101704 =  " & tb2_Reader("tb2_J0017").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 5 Then
                        SQLstr2 += ",J101705 =  " & tb2_Reader("tb2_J0017").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 6 Then
                        SQLstr2 += ",J101706 =  " & tb2_Reader("tb2_J0017").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 7 Then
                        SQLstr2 += ",J101707 =  " & tb2_Reader("tb2_J0017").ToString
                    End If

                    ' J0018 is copied to J1018xx for the current DIV.
                    If tb2_Reader("tb2_DIV") = 1 Then
                        SQLstr2 += ",J101801 =  " & tb2_Reader("tb2_J0018").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 2 Then
                        SQLstr2 += ",J101802 =  " & tb2_Reader("tb2_J0018").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 3 Then
                        SQLstr2 += ",J101803 =  " & tb2_Reader("tb2_J0018").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 4 Then
                        SQLstr2 += ",J101804 =  " & tb2_Reader("tb2_J0018").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 5 Then
                        SQLstr2 += ",J101805 =  " & tb2_Reader("tb2_J0018").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 6 Then
                        SQLstr2 += ",J101806 =  " & tb2_Reader("tb2_J0018").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 7 Then
                        SQLstr2 += ",J101807 =  " & tb2_Reader("tb2_J0018").ToString
                    End If

                    ' This last group leaves no comma after its assignment. That is why the NULL
                    ' substitution appends one before replacing: otherwise a null J0019 would end
                    ' as "=  " and stay unmatched. The trailing comma is then trimmed away.
                    If tb2_Reader("tb2_DIV") = 1 Then
                        SQLstr2 += ",J101901 =  " & tb2_Reader("tb2_J0019").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 2 Then
                        SQLstr2 += ",J101902 =  " & tb2_Reader("tb2_J0019").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 3 Then
                        SQLstr2 += ",J101903 =  " & tb2_Reader("tb2_J0019").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 4 Then
                        SQLstr2 += ",J101904 =  " & tb2_Reader("tb2_J0019").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 5 Then
                        SQLstr2 += ",J101905 =  " & tb2_Reader("tb2_J0019").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 6 Then
                        SQLstr2 += ",J101906 =  " & tb2_Reader("tb2_J0019").ToString
                    End If
                    If tb2_Reader("tb2_DIV") = 7 Then
                        SQLstr2 += ",J101907 =  " & tb2_Reader("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    SQLstr2 = SQLstr2.Substring(0, nullPos) & (SQLstr2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The keys come from the tb1 side of the joined row and equal the tb2 keys
                    ' through the join, so the statement targets the JISYFINP1 row just read. TCD
                    ' and HCD are written unquoted, as the select's TCD filter is. If several
                    ' JISY09F31 rows share the same keys and DIV, each one runs its own UPDATE on
                    ' the same columns. The one read last wins, and ORDER BY DIV does not fix the
                    ' order among them.
                    SQLstr2 += " where NENDO = " & "'" & tb2_Reader("tb1_NENDO") & "'" & " and TCD = " & tb2_Reader("tb1_TCD") & " and HCD = " & tb2_Reader("tb1_HCD") & ";"

                    ' Each UPDATE is executed as soon as its row has been processed. Nothing here
                    ' wraps them in a transaction, so an exception partway through leaves the
                    ' updates already executed in place.
                    db.ExecuteSql(SQLstr2, -1)
                Loop
            End If

            ' Reached only after the loop ends normally or when there were no rows.
            J08031FS5 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the failing SQL step can still be traced by callers.
            Throw New Exception("J08031FS5 " & ex.Message, ex)
        Finally
            ' The reader is disposed on success and on failure alike. The Nothing check covers a
            ' failure in db.ExecuteSql2 before any reader was assigned.
            If tb2_Reader IsNot Nothing Then
                tb2_Reader.Dispose()
            End If
        End Try

    End Function

End Class
