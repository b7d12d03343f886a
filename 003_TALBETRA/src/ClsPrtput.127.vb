' Copies values from JISY09F11 into matching JISYFINP2 rows for the year in gﾈﾝﾄﾞ and the TCD in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The two tables are joined on NENDO, TCD and HCD, and only JISY09F11 rows with
' DIV from 16 to 24 are kept. Each joined row becomes one UPDATE on its own JISYFINP2 row. The DIV
' value picks which column in each group is written: DIV minus 15 gives the two-digit column
' suffix. Option Strict Off is needed because the loop compares the Object values from the reader
' directly with Integer literals through late binding.
Option Strict Off
Imports System.Data.Odbc
Imports System.Web.HttpContext

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Reads the joined rows first and issues the UPDATEs one at a time while the reader is still
    ''' open, so the select and the updates must both be able to run at once. The result is True
    ''' once every row has been processed, including when there are no rows. On any failure the
    ''' method throws a wrapped exception instead of returning, so a caller never receives False.
    ''' </summary>
    Public Function J0801FS6() As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before an exception.
        Dim myReader As OdbcDataReader = Nothing
        Dim sSql As String
        ' Stays False unless the loop finishes, and is only returned on the success path.
        Dim sRtn As Boolean = False

        ' Each column is aliased with a tb1_ or tb2_ prefix so the loop can refer to columns from
        ' both tables by distinct names. NENDO, TCD and HCD exist in both tables.
        sSql = "select "
        sSql &= " tb1.NENDO as tb1_NENDO"
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.J201001 as tb1_J201001"
        sSql &= ",tb1.J201002 as tb1_J201002"
        sSql &= ",tb1.J201003 as tb1_J201003"
        sSql &= ",tb1.J201004 as tb1_J201004"
        sSql &= ",tb1.J201005 as tb1_J201005"
        sSql &= ",tb1.J201006 as tb1_J201006"
        sSql &= ",tb1.J201007 as tb1_J201007"
        sSql &= ",tb1.J201008 as tb1_J201008"
        sSql &= ",tb1.J201009 as tb1_J201009"
        sSql &= ",tb1.J201010 as tb1_J201010"
        sSql &= ",tb1.J201011 as tb1_J201011"
        sSql &= ",tb1.J201012 as tb1_J201012"
        sSql &= ",tb1.J201013 as tb1_J201013"
        sSql &= ",tb1.J201014 as tb1_J201014"
        sSql &= ",tb1.J201015 as tb1_J201015"

        ' The tb1 columns come in nine groups of fifteen, J2010xx through J2019xx. The update loop
        ' writes suffixes 01 to 09 of each group, one suffix per DIV.
        sSql &= ",tb1.J201101 as tb1_J201101"
        sSql &= ",tb1.J201102 as tb1_J201102"
        sSql &= ",tb1.J201103 as tb1_J201103"
        sSql &= ",tb1.J201104 as tb1_J201104"
        sSql &= ",tb1.J201105 as tb1_J201105"
        sSql &= ",tb1.J201106 as tb1_J201106"
        sSql &= ",tb1.J201107 as tb1_J201107"
        sSql &= ",tb1.J201108 as tb1_J201108"
        sSql &= ",tb1.J201109 as tb1_J201109"
        sSql &= ",tb1.J201110 as tb1_J201110"
        sSql &= ",tb1.J201111 as tb1_J201111"
        sSql &= ",tb1.J201112 as tb1_J201112"
        sSql &= ",tb1.J201113 as tb1_J201113"
        sSql &= ",tb1.J201114 as tb1_J201114"
        sSql &= ",tb1.J201115 as tb1_J201115"

        sSql &= ",tb1.J201201 as tb1_J201201"
        sSql &= ",tb1.J201202 as tb1_J201202"
        sSql &= ",tb1.J201203 as tb1_J201203"
        sSql &= ",tb1.J201204 as tb1_J201204"
        sSql &= ",tb1.J201205 as tb1_J201205"
        sSql &= ",tb1.J201206 as tb1_J201206"
        sSql &= ",tb1.J201207 as tb1_J201207"
        sSql &= ",tb1.J201208 as tb1_J201208"
        sSql &= ",tb1.J201209 as tb1_J201209"
        sSql &= ",tb1.J201210 as tb1_J201210"
        sSql &= ",tb1.J201211 as tb1_J201211"
        sSql &= ",tb1.J201212 as tb1_J201212"
        sSql &= ",tb1.J201213 as tb1_J201213"
        sSql &= ",tb1.J201214 as tb1_J201214"
        sSql &= ",tb1.J201215 as tb1_J201215"

        sSql &= ",tb1.J201301 as tb1_J201301"
        sSql &= ",tb1.J201302 as tb1_J201302"
        sSql &= ",tb1.J201303 as tb1_J201303"
        sSql &= ",tb1.J201304 as tb1_J201304"
        sSql &= ",tb1.J201305 as tb1_J201305"
        sSql &= ",tb1.J201306 as tb1_J201306"
        sSql &= ",tb1.J201307 as tb1_J201307"
        sSql &= ",tb1.J201308 as tb1_J201308"
        sSql &= ",tb1.J201309 as tb1_J201309"
        sSql &= ",tb1.J201310 as tb1_J201310"
        sSql &= ",tb1.J201311 as tb1_J201311"
        sSql &= ",tb1.J201312 as tb1_J201312"
        sSql &= ",tb1.J201313 as tb1_J201313"
        sSql &= ",tb1.J201314 as tb1_J201314"
        sSql &= ",tb1.J201315 as tb1_J201315"

        sSql &= ",tb1.J201401 as tb1_J201401"
        sSql &= ",tb1.J201402 as tb1_J201402"
        sSql &= ",tb1.J201403 as tb1_J201403"
        sSql &= ",tb1.J201404 as tb1_J201404"
        sSql &= ",tb1.J201405 as tb1_J201405"
        sSql &= ",tb1.J201406 as tb1_J201406"
        sSql &= ",tb1.J201407 as tb1_J201407"
        sSql &= ",tb1.J201408 as tb1_J201408"
        sSql &= ",tb1.J201409 as tb1_J201409"
        sSql &= ",tb1.J201410 as tb1_J201410"
        sSql &= ",tb1.J201411 as tb1_J201411"
        sSql &= ",tb1.J201412 as tb1_J201412"
        sSql &= ",tb1.J201413 as tb1_J201413"
        sSql &= ",tb1.J201414 as tb1_J201414"
        sSql &= ",tb1.J201415 as tb1_J201415"

        sSql &= ",tb1.J201501 as tb1_J201501"
        sSql &= ",tb1.J201502 as tb1_J201502"
        sSql &= ",tb1.J201503 as tb1_J201503"
        sSql &= ",tb1.J201504 as tb1_J201504"
        sSql &= ",tb1.J201505 as tb1_J201505"
        sSql &= ",tb1.J201506 as tb1_J201506"
        sSql &= ",tb1.J201507 as tb1_J201507"
        sSql &= ",tb1.J201508 as tb1_J201508"
        sSql &= ",tb1.J201509 as tb1_J201509"
        sSql &= ",tb1.J201510 as tb1_J201510"
        sSql &= ",tb1.J201511 as tb1_J201511"
        sSql &= ",tb1.J201512 as tb1_J201512"
        sSql &= ",tb1.J201513 as tb1_J201513"
        sSql &= ",tb1.J201514 as tb1_J201514"
        sSql &= ",tb1.J201515 as tb1_J201515"

        sSql &= ",tb1.J201601 as tb1_J201601"
        sSql &= ",tb1.J201602 as tb1_J201602"
        sSql &= ",tb1.J201603 as tb1_J201603"
        sSql &= ",tb1.J201604 as tb1_J201604"
        sSql &= ",tb1.J201605 as tb1_J201605"
        sSql &= ",tb1.J201606 as tb1_J201606"
        sSql &= ",tb1.J201607 as tb1_J201607"
        sSql &= ",tb1.J201608 as tb1_J201608"
        sSql &= ",tb1.J201609 as tb1_J201609"
        sSql &= ",tb1.J201610 as tb1_J201610"
        sSql &= ",tb1.J201611 as tb1_J201611"
        sSql &= ",tb1.J201612 as tb1_J201612"
        sSql &= ",tb1.J201613 as tb1_J201613"
        sSql &= ",tb1.J201614 as tb1_J201614"
        sSql &= ",tb1.J201615 as tb1_J201615"

        sSql &= ",tb1.J201701 as tb1_J201701"
        sSql &= ",tb1.J201702 as tb1_J201702"
        sSql &= ",tb1.J201703 as tb1_J201703"
        sSql &= ",tb1.J201704 as tb1_J201704"
        sSql &= ",tb1.J201705 as tb1_J201705"
        sSql &= ",tb1.J201706 as tb1_J201706"
        sSql &= ",tb1.J201707 as tb1_J201707"
        sSql &= ",tb1.J201708 as tb1_J201708"
        sSql &= ",tb1.J201709 as tb1_J201709"
        sSql &= ",tb1.J201710 as tb1_J201710"
        sSql &= ",tb1.J201711 as tb1_J201711"
        sSql &= ",tb1.J201712 as tb1_J201712"
        sSql &= ",tb1.J201713 as tb1_J201713"
        sSql &= ",tb1.J201714 as tb1_J201714"
        sSql &= ",tb1.J201715 as tb1_J201715"

        sSql &= ",tb1.J201801 as tb1_J201801"
        sSql &= ",tb1.J201802 as tb1_J201802"
        sSql &= ",tb1.J201803 as tb1_J201803"
        sSql &= ",tb1.J201804 as tb1_J201804"
        sSql &= ",tb1.J201805 as tb1_J201805"
        sSql &= ",tb1.J201806 as tb1_J201806"
        sSql &= ",tb1.J201807 as tb1_J201807"
        sSql &= ",tb1.J201808 as tb1_J201808"
        sSql &= ",tb1.J201809 as tb1_J201809"
        sSql &= ",tb1.J201810 as tb1_J201810"
        sSql &= ",tb1.J201811 as tb1_J201811"
        sSql &= ",tb1.J201812 as tb1_J201812"
        sSql &= ",tb1.J201813 as tb1_J201813"
        sSql &= ",tb1.J201814 as tb1_J201814"
        sSql &= ",tb1.J201815 as tb1_J201815"

        sSql &= ",tb1.J201901 as tb1_J201901"
        sSql &= ",tb1.J201902 as tb1_J201902"
        sSql &= ",tb1.J201903 as tb1_J201903"
        sSql &= ",tb1.J201904 as tb1_J201904"
        sSql &= ",tb1.J201905 as tb1_J201905"
        sSql &= ",tb1.J201906 as tb1_J201906"
        sSql &= ",tb1.J201907 as tb1_J201907"
        sSql &= ",tb1.J201908 as tb1_J201908"
        sSql &= ",tb1.J201909 as tb1_J201909"
        sSql &= ",tb1.J201910 as tb1_J201910"
        sSql &= ",tb1.J201911 as tb1_J201911"
        sSql &= ",tb1.J201912 as tb1_J201912"
        sSql &= ",tb1.J201913 as tb1_J201913"
        sSql &= ",tb1.J201914 as tb1_J201914"
        sSql &= ",tb1.J201915 as tb1_J201915"


        ' DIV chooses the target suffix. J0010 to J0019 are the ten source values, one per group
        ' J2010 to J2019, in the same order.
        sSql &= ",tb2.DIV as tb2_DIV"
        sSql &= ",tb2.J0010 as tb2_J0010"
        sSql &= ",tb2.J0011 as tb2_J0011"
        sSql &= ",tb2.J0012 as tb2_J0012"
        sSql &= ",tb2.J0013 as tb2_J0013"
        sSql &= ",tb2.J0014 as tb2_J0014"
        sSql &= ",tb2.J0015 as tb2_J0015"
        sSql &= ",tb2.J0016 as tb2_J0016"
        sSql &= ",tb2.J0017 as tb2_J0017"
        sSql &= ",tb2.J0018 as tb2_J0018"
        sSql &= ",tb2.J0019 as tb2_J0019"

        sSql &= " from JISYFINP2 as tb1"
        ' An inner join, so a JISYFINP2 row with no matching key in JISY09F11 is never updated.
        ' One JISYFINP2 row can pair with several JISY09F11 rows, one per DIV, and each pair
        ' produces its own UPDATE on that same row.
        sSql &= " inner join JISY09F11 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN is inclusive, so DIV takes one of nine values, 16 to 24, matching the nine If
        ' branches in each group below. It also drops rows whose DIV is NULL, so the later
        ' comparisons never see DBNull.
        sSql &= " where tb2.DIV between 16 and 24"
        ' NENDO is quoted with single quotes doubled. TCD is inserted unquoted, so its ToString
        ' must read as a SQL number. ORDER BY DIV means a key that has several DIV rows gets its
        ' UPDATEs in ascending order, for example 16 before 17.
        sSql &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try

            ' The -1 argument is passed as it stands. The returned reader is released in the
            ' Finally block.
            myReader = db.ExecuteSql2(sSql, -1)

            ' With no rows, no UPDATE is built and the method still returns True.
            If myReader.HasRows = True Then
                ' Read returns False after the last row, which ends the loop. Each pass handles
                ' exactly one joined row.
                Do Until myReader.Read = False

                    ' NENDO is set to its own value so that the SET list always has a first item.
                    ' Every assignment added below can then begin with a comma, whichever DIV
                    ' branch fires.
                    Dim lblSql As String = "UPDATE JISYFINP2 SET "
                    lblSql += " NENDO =  " & "'" + myReader("tb1_NENDO").ToString.Replace("'", "''") + "'"
                    ' Suffix = DIV − 15. For example, DIV 16 writes to J201001 and DIV 20 writes
                    ' to J201005. Only one of these nine branches can match a given row. J0010 is
                    ' written as a quoted string literal, so a NULL J0010 becomes '' rather than
                    ' NULL. It sits before nullPos, which keeps the NULL substitution from
                    ' reaching it.
                    If myReader("tb2_DIV") = 16 Then
                        lblSql += ",J201001 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If myReader("tb2_DIV") = 17 Then
                        lblSql += ",J201002 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If myReader("tb2_DIV") = 18 Then
                        lblSql += ",J201003 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If myReader("tb2_DIV") = 19 Then
                        lblSql += ",J201004 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        lblSql += ",J201005 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        lblSql += ",J201006 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        lblSql += ",J201007 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        lblSql += ",J201008 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        lblSql += ",J201009 =  " & "'" + myReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' Marks the end of the quoted J2010xx assignment. The NULL fix-up only scans
                    ' text after this point, so a J0010 value that itself contains "=  ," is never
                    ' altered.
                    Dim nullPos As Integer = lblSql.Length
                    ' From here on, the values from J0011 to J0019 are written without quotes, so
                    ' they must render as SQL numbers. A null renders as an empty string, which
                    ' leaves "J201101 =  ," in the statement; that assignment is given NULL before
                    ' the WHERE clause is added.
                    If myReader("tb2_DIV") = 16 Then
                        ' Example: DIV 16 with J0011 = 42 appends ",J201101 =  42". The value is
                        ' inserted exactly as ToString renders it.
                        lblSql &= ",J201101 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 17 Then
                        lblSql &= ",J201102 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 18 Then
                        lblSql &= ",J201103 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 19 Then
                        lblSql &= ",J201104 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        lblSql &= ",J201105 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        lblSql &= ",J201106 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        lblSql &= ",J201107 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        lblSql &= ",J201108 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        lblSql &= ",J201109 =  " & myReader("tb2_J0011").ToString
                    End If

                    ' Same suffix rule for group J2012: J0012 goes to J20120x, where x = DIV − 15,
                    ' so DIV 18 writes J201203.
                    If myReader("tb2_DIV") = 16 Then
                        lblSql &= ",J201201 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 17 Then
                        lblSql &= ",J201202 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 18 Then
                        lblSql &= ",J201203 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 19 Then
                        lblSql &= ",J201204 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        lblSql &= ",J201205 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        lblSql &= ",J201206 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        lblSql &= ",J201207 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        lblSql &= ",J201208 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        lblSql &= ",J201209 =  " & myReader("tb2_J0012").ToString
                    End If

                    ' Group J2013 takes J0013. For DIV 24 this is J201309, the highest suffix
                    ' reachable under the BETWEEN filter.
                    If myReader("tb2_DIV") = 16 Then
                        lblSql &= ",J201301 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 17 Then
                        lblSql &= ",J201302 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 18 Then
                        lblSql &= ",J201303 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 19 Then
                        lblSql &= ",J201304 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        lblSql &= ",J201305 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        lblSql &= ",J201306 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        lblSql &= ",J201307 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        lblSql &= ",J201308 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        lblSql &= ",J201309 =  " & myReader("tb2_J0013").ToString
                    End If

                    ' Group J2014 takes J0014. Like every unquoted group, a NULL here first
                    ' produces "J20140x =  " followed by the next comma.
                    If myReader("tb2_DIV") = 16 Then
                        lblSql &= ",J201401 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 17 Then
                        lblSql &= ",J201402 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 18 Then
                        lblSql &= ",J201403 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 19 Then
                        lblSql &= ",J201404 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        lblSql &= ",J201405 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        lblSql &= ",J201406 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        lblSql &= ",J201407 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        lblSql &= ",J201408 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        lblSql &= ",J201409 =  " & myReader("tb2_J0014").ToString
                    End If

                    ' Group J2015 takes J0015. The order of these blocks sets the column order in
                    ' the SET list but does not change the result.
                    If myReader("tb2_DIV") = 16 Then
                        lblSql &= ",J201501 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 17 Then
                        lblSql &= ",J201502 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 18 Then
                        lblSql &= ",J201503 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 19 Then
                        lblSql &= ",J201504 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        lblSql &= ",J201505 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        lblSql &= ",J201506 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        lblSql &= ",J201507 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        lblSql &= ",J201508 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        lblSql &= ",J201509 =  " & myReader("tb2_J0015").ToString
                    End If

                    ' Group J2016 takes J0016, with the same nine-way DIV mapping.
                    If myReader("tb2_DIV") = 16 Then
                        lblSql &= ",J201601 =  " & myReader("tb2_J0016").ToString
                    End If
                    If myReader("tb2_DIV") = 17 Then
                        lblSql &= ",J201602 =  " & myReader("tb2_J0016").ToString
                    End If
                    If myReader("tb2_DIV") = 18 Then
                        lblSql &= ",J201603 =  " & myReader("tb2_J0016").ToString
                    End If
                    If myReader("tb2_DIV") = 19 Then
                        lblSql &= ",J201604 =  " & myReader("tb2_J0016").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        lblSql &= ",J201605 =  " & myReader("tb2_J0016").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        lblSql &= ",J201606 =  " & myReader("tb2_J0016").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        lblSql &= ",J201607 =  " & myReader("tb2_J0016").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        lblSql &= ",J201608 =  " & myReader("tb2_J0016").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        lblSql &= ",J201609 =  " & myReader("tb2_J0016").ToString
                    End If

                    ' Group J2017 takes J0017. For DIV 21 it appends ",J201706 =  " plus the
                    ' value.
                    If myReader("tb2_DIV") = 16 Then
                        lblSql &= ",J201701 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 17 Then
                        lblSql &= ",J201702 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 18 Then
                        lblSql &= ",J201703 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 19 Then
                        lblSql &= ",J201704 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        lblSql &= ",J201705 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        lblSql &= ",J201706 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        lblSql &= ",J201707 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        lblSql &= ",J201708 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        lblSql &= ",J201709 =  " & myReader("tb2_J0017").ToString
                    End If

                    ' Group J2018 takes J0018, with suffix DIV − 15 as before.
                    If myReader("tb2_DIV") = 16 Then
                        lblSql &= ",J201801 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 17 Then
                        lblSql &= ",J201802 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 18 Then
                        lblSql &= ",J201803 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 19 Then
                        lblSql &= ",J201804 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        lblSql &= ",J201805 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        lblSql &= ",J201806 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        lblSql &= ",J201807 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        lblSql &= ",J201808 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        lblSql &= ",J201809 =  " & myReader("tb2_J0018").ToString
                    End If

                    ' Group J2019 takes J0019 and is the last assignment, so a NULL here leaves
                    ' the statement ending in "=  " with no comma after it. The fix-up below
                    ' appends a comma first so this case is also caught, then trims that comma
                    ' off. For example, the tail ",J201101 =  5,J201201 =  " becomes ",J201101 =
                    ' 5,J201201 =  NULL".
                    If myReader("tb2_DIV") = 16 Then
                        lblSql &= ",J201901 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 17 Then
                        lblSql &= ",J201902 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 18 Then
                        lblSql &= ",J201903 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 19 Then
                        lblSql &= ",J201904 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 20 Then
                        lblSql &= ",J201905 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 21 Then
                        lblSql &= ",J201906 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 22 Then
                        lblSql &= ",J201907 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 23 Then
                        lblSql &= ",J201908 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 24 Then
                        lblSql &= ",J201909 =  " & myReader("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    lblSql = lblSql.Substring(0, nullPos) & (lblSql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The row is located by the tb1 keys of the current reader row, so each UPDATE
                    ' targets exactly the row it was read from. NENDO is quoted with single quotes
                    ' doubled, while TCD and HCD are concatenated unquoted and must render as SQL
                    ' numbers.
                    lblSql += " where NENDO = " & "'" & myReader("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & myReader("tb1_TCD") & " and HCD = " & myReader("tb1_HCD") & ";"
                    ' Runs once per joined row, inside the loop. If one statement fails, the
                    ' exception leaves the loop, so later rows are not processed, and this method
                    ' does not undo updates already run for earlier rows.
                    db.ExecuteSql(lblSql, -1)

                Loop
            End If

            ' Reached only after the loop ends or when there were no rows.
            sRtn = True

        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException, so callers see failures as exceptions rather than a False result.
            Throw New Exception("J0801FS6 " & ex.Message, ex)
        Finally
            ' Runs on both the success and failure paths. The Nothing check covers an exception
            ' thrown before ExecuteSql2 assigned the reader.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' Always True by this point, since every failure path throws before reaching this line.
        Return sRtn

    End Function


End Class
