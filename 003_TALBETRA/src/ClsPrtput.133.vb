' Copies values from JISY09F21 rows into the matching JISYFINP2 rows for the year in gﾈﾝﾄﾞ and the
' code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J08021FS6 runs one joined SELECT and reads its rows through an
' OdbcDataReader from db.ExecuteSql2. For each row it builds and runs one UPDATE through
' db.ExecuteSql, while the reader stays open. The row's DIV, from 16 to 24, picks one of nine
' column slots: source J0010 to J0019 go into J2010nn to J2019nn, where nn is DIV minus 15.
' SqlText2 is the shared helper that turns a value into a quoted SQL literal.
Option Explicit On
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web.UI
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.WebControls

Partial Public Class ClsPrtput
    ''' <summary>
    '''地場産品購入費のデータ移行
    ''' </summary>
    Public Function J08021FS6() As Boolean

        ' Declared outside the Try and set to Nothing so the Finally block can test it. If
        ' ExecuteSql2 throws before assigning it, the dispose step is skipped instead of failing.
        Dim dr As OdbcDataReader = Nothing

        ' The result starts as False and becomes True only after every reader row has been
        ' processed. A failure raises an exception rather than returning this False.
        J08021FS6 = False

        ' Every selected column gets an alias prefixed with tb1_ or tb2_. Both tables share NENDO,
        ' TCD and HCD, so the prefixes let the loop read each column by name without ambiguity.
        Dim strSQL As String = "select "

        ' These three key columns are read back per row and reused in the UPDATE's WHERE clause,
        ' so each update targets exactly the tb1 row that produced the reader row.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"

        ' The tb1 columns follow the pattern J201, then a group digit from 0 to 9, then a slot
        ' from 01 to 15. The update below writes only slots 01 to 09, one slot per DIV value.
        strSQL += ",tb1.J201001 as tb1_J201001"
        strSQL += ",tb1.J201002 as tb1_J201002"
        strSQL += ",tb1.J201003 as tb1_J201003"
        strSQL += ",tb1.J201004 as tb1_J201004"
        strSQL += ",tb1.J201005 as tb1_J201005"
        strSQL += ",tb1.J201006 as tb1_J201006"
        strSQL += ",tb1.J201007 as tb1_J201007"
        strSQL += ",tb1.J201008 as tb1_J201008"
        strSQL += ",tb1.J201009 as tb1_J201009"
        strSQL += ",tb1.J201010 as tb1_J201010"
        strSQL += ",tb1.J201011 as tb1_J201011"
        strSQL += ",tb1.J201012 as tb1_J201012"
        strSQL += ",tb1.J201013 as tb1_J201013"
        strSQL += ",tb1.J201014 as tb1_J201014"
        strSQL += ",tb1.J201015 as tb1_J201015"

        strSQL += ",tb1.J201101 as tb1_J201101"
        strSQL += ",tb1.J201102 as tb1_J201102"
        strSQL += ",tb1.J201103 as tb1_J201103"
        strSQL += ",tb1.J201104 as tb1_J201104"
        strSQL += ",tb1.J201105 as tb1_J201105"
        strSQL += ",tb1.J201106 as tb1_J201106"
        strSQL += ",tb1.J201107 as tb1_J201107"
        strSQL += ",tb1.J201108 as tb1_J201108"
        strSQL += ",tb1.J201109 as tb1_J201109"
        strSQL += ",tb1.J201110 as tb1_J201110"
        strSQL += ",tb1.J201111 as tb1_J201111"
        strSQL += ",tb1.J201112 as tb1_J201112"
        strSQL += ",tb1.J201113 as tb1_J201113"
        strSQL += ",tb1.J201114 as tb1_J201114"
        strSQL += ",tb1.J201115 as tb1_J201115"

        strSQL += ",tb1.J201201 as tb1_J201201"
        strSQL += ",tb1.J201202 as tb1_J201202"
        strSQL += ",tb1.J201203 as tb1_J201203"
        strSQL += ",tb1.J201204 as tb1_J201204"
        strSQL += ",tb1.J201205 as tb1_J201205"
        strSQL += ",tb1.J201206 as tb1_J201206"
        strSQL += ",tb1.J201207 as tb1_J201207"
        strSQL += ",tb1.J201208 as tb1_J201208"
        strSQL += ",tb1.J201209 as tb1_J201209"
        strSQL += ",tb1.J201210 as tb1_J201210"
        strSQL += ",tb1.J201211 as tb1_J201211"
        strSQL += ",tb1.J201212 as tb1_J201212"
        strSQL += ",tb1.J201213 as tb1_J201213"
        strSQL += ",tb1.J201214 as tb1_J201214"
        strSQL += ",tb1.J201215 as tb1_J201215"

        strSQL += ",tb1.J201301 as tb1_J201301"
        strSQL += ",tb1.J201302 as tb1_J201302"
        strSQL += ",tb1.J201303 as tb1_J201303"
        strSQL += ",tb1.J201304 as tb1_J201304"
        strSQL += ",tb1.J201305 as tb1_J201305"
        strSQL += ",tb1.J201306 as tb1_J201306"
        strSQL += ",tb1.J201307 as tb1_J201307"
        strSQL += ",tb1.J201308 as tb1_J201308"
        strSQL += ",tb1.J201309 as tb1_J201309"
        strSQL += ",tb1.J201310 as tb1_J201310"
        strSQL += ",tb1.J201311 as tb1_J201311"
        strSQL += ",tb1.J201312 as tb1_J201312"
        strSQL += ",tb1.J201313 as tb1_J201313"
        strSQL += ",tb1.J201314 as tb1_J201314"
        strSQL += ",tb1.J201315 as tb1_J201315"

        strSQL += ",tb1.J201401 as tb1_J201401"
        strSQL += ",tb1.J201402 as tb1_J201402"
        strSQL += ",tb1.J201403 as tb1_J201403"
        strSQL += ",tb1.J201404 as tb1_J201404"
        strSQL += ",tb1.J201405 as tb1_J201405"
        strSQL += ",tb1.J201406 as tb1_J201406"
        strSQL += ",tb1.J201407 as tb1_J201407"
        strSQL += ",tb1.J201408 as tb1_J201408"
        strSQL += ",tb1.J201409 as tb1_J201409"
        strSQL += ",tb1.J201410 as tb1_J201410"
        strSQL += ",tb1.J201411 as tb1_J201411"
        strSQL += ",tb1.J201412 as tb1_J201412"
        strSQL += ",tb1.J201413 as tb1_J201413"
        strSQL += ",tb1.J201414 as tb1_J201414"
        strSQL += ",tb1.J201415 as tb1_J201415"

        strSQL += ",tb1.J201501 as tb1_J201501"
        strSQL += ",tb1.J201502 as tb1_J201502"
        strSQL += ",tb1.J201503 as tb1_J201503"
        strSQL += ",tb1.J201504 as tb1_J201504"
        strSQL += ",tb1.J201505 as tb1_J201505"
        strSQL += ",tb1.J201506 as tb1_J201506"
        strSQL += ",tb1.J201507 as tb1_J201507"
        strSQL += ",tb1.J201508 as tb1_J201508"
        strSQL += ",tb1.J201509 as tb1_J201509"
        strSQL += ",tb1.J201510 as tb1_J201510"
        strSQL += ",tb1.J201511 as tb1_J201511"
        strSQL += ",tb1.J201512 as tb1_J201512"
        strSQL += ",tb1.J201513 as tb1_J201513"
        strSQL += ",tb1.J201514 as tb1_J201514"
        strSQL += ",tb1.J201515 as tb1_J201515"

        strSQL += ",tb1.J201601 as tb1_J201601"
        strSQL += ",tb1.J201602 as tb1_J201602"
        strSQL += ",tb1.J201603 as tb1_J201603"
        strSQL += ",tb1.J201604 as tb1_J201604"
        strSQL += ",tb1.J201605 as tb1_J201605"
        strSQL += ",tb1.J201606 as tb1_J201606"
        strSQL += ",tb1.J201607 as tb1_J201607"
        strSQL += ",tb1.J201608 as tb1_J201608"
        strSQL += ",tb1.J201609 as tb1_J201609"
        strSQL += ",tb1.J201610 as tb1_J201610"
        strSQL += ",tb1.J201611 as tb1_J201611"
        strSQL += ",tb1.J201612 as tb1_J201612"
        strSQL += ",tb1.J201613 as tb1_J201613"
        strSQL += ",tb1.J201614 as tb1_J201614"
        strSQL += ",tb1.J201615 as tb1_J201615"

        strSQL += ",tb1.J201701 as tb1_J201701"
        strSQL += ",tb1.J201702 as tb1_J201702"
        strSQL += ",tb1.J201703 as tb1_J201703"
        strSQL += ",tb1.J201704 as tb1_J201704"
        strSQL += ",tb1.J201705 as tb1_J201705"
        strSQL += ",tb1.J201706 as tb1_J201706"
        strSQL += ",tb1.J201707 as tb1_J201707"
        strSQL += ",tb1.J201708 as tb1_J201708"
        strSQL += ",tb1.J201709 as tb1_J201709"
        strSQL += ",tb1.J201710 as tb1_J201710"
        strSQL += ",tb1.J201711 as tb1_J201711"
        strSQL += ",tb1.J201712 as tb1_J201712"
        strSQL += ",tb1.J201713 as tb1_J201713"
        strSQL += ",tb1.J201714 as tb1_J201714"
        strSQL += ",tb1.J201715 as tb1_J201715"

        strSQL += ",tb1.J201801 as tb1_J201801"
        strSQL += ",tb1.J201802 as tb1_J201802"
        strSQL += ",tb1.J201803 as tb1_J201803"
        strSQL += ",tb1.J201804 as tb1_J201804"
        strSQL += ",tb1.J201805 as tb1_J201805"
        strSQL += ",tb1.J201806 as tb1_J201806"
        strSQL += ",tb1.J201807 as tb1_J201807"
        strSQL += ",tb1.J201808 as tb1_J201808"
        strSQL += ",tb1.J201809 as tb1_J201809"
        strSQL += ",tb1.J201810 as tb1_J201810"
        strSQL += ",tb1.J201811 as tb1_J201811"
        strSQL += ",tb1.J201812 as tb1_J201812"
        strSQL += ",tb1.J201813 as tb1_J201813"
        strSQL += ",tb1.J201814 as tb1_J201814"
        strSQL += ",tb1.J201815 as tb1_J201815"

        strSQL += ",tb1.J201901 as tb1_J201901"
        strSQL += ",tb1.J201902 as tb1_J201902"
        strSQL += ",tb1.J201903 as tb1_J201903"
        strSQL += ",tb1.J201904 as tb1_J201904"
        strSQL += ",tb1.J201905 as tb1_J201905"
        strSQL += ",tb1.J201906 as tb1_J201906"
        strSQL += ",tb1.J201907 as tb1_J201907"
        strSQL += ",tb1.J201908 as tb1_J201908"
        strSQL += ",tb1.J201909 as tb1_J201909"
        strSQL += ",tb1.J201910 as tb1_J201910"
        strSQL += ",tb1.J201911 as tb1_J201911"
        strSQL += ",tb1.J201912 as tb1_J201912"
        strSQL += ",tb1.J201913 as tb1_J201913"
        strSQL += ",tb1.J201914 as tb1_J201914"
        strSQL += ",tb1.J201915 as tb1_J201915"

        ' DIV chooses the target slot. J0010 through J0019 are the ten source values, and the last
        ' digit of each name matches the group digit of the tb1 column it fills.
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


        ' An inner join, so a JISYFINP2 row with no JISY09F21 row of the same NENDO, TCD and HCD
        ' never appears and is left untouched. A key with several JISY09F21 rows yields one reader
        ' row per match.
        strSQL += " from JISYFINP2 as tb1"
        strSQL += " inner join JISY09F21 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' This limits DIV to the nine values that the If chains handle. Rows whose DIV is NULL or
        ' outside 16 to 24 are excluded here, so they never reach the loop.
        strSQL += " where tb2.DIV between 16 and 24"

        ' The year goes through SqlText2 and becomes a quoted literal. TCD is concatenated
        ' unquoted through ToString, so its value has to be valid numeric SQL text. Ordering by
        ' DIV makes the updates run in ascending DIV order.
        strSQL += " and tb1.NENDO = " & SqlText2(gﾈﾝﾄﾞ) & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " order by tb2.DIV;"

        Try
            ' The reader stays open for the whole loop, and db.ExecuteSql issues the updates while
            ' it is still being read.
            dr = db.ExecuteSql2(strSQL, -1)

            ' With no rows the loop is skipped and the method still reaches the line that returns
            ' True.
            If dr.HasRows = True Then
                Do While dr.Read()

                    ' Builds one UPDATE per joined row. Each statement sets at most ten data
                    ' columns, all in the single slot chosen by this row's DIV.
                    Dim sqlUpdate As String = "UPDATE JISYFINP2 SET "

                    ' NENDO is set to its own value so the SET list always has a first assignment.
                    ' That lets every conditional assignment below begin with a comma without
                    ' leaving a leading comma or an empty SET.
                    sqlUpdate += " NENDO =  " & SqlText2(dr("tb1_NENDO"))

                    ' Each group of nine Ifs maps DIV to slot DIV minus 15. An integer DIV from 16
                    ' to 24 matches exactly one branch per group. For example, DIV 20 writes
                    ' J201005 here and J201105 through J201905 in the groups below.
                    If dr("tb2_DIV") = 16 Then
                        ' J0010 is the only value passed through SqlText2, so it is written as a
                        ' quoted literal. A null value becomes ''.
                        sqlUpdate += ",J201001 =  " & SqlText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201002 =  " & SqlText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201003 =  " & SqlText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sqlUpdate += ",J201004 =  " & SqlText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sqlUpdate += ",J201005 =  " & SqlText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sqlUpdate += ",J201006 =  " & SqlText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sqlUpdate += ",J201007 =  " & SqlText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sqlUpdate += ",J201008 =  " & SqlText2(dr("tb2_J0010"))
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sqlUpdate += ",J201009 =  " & SqlText2(dr("tb2_J0010"))
                    End If

                    ' This marks where the unquoted numeric assignments start. The NULL repair
                    ' applies only to text after this position, so the NENDO and J0010 assignments
                    ' before it keep their quoted form.
                    Dim nullPos As Integer = sqlUpdate.Length
                    ' From J0011 on, values are appended through ToString without quotes. A DBNull
                    ' renders as an empty string, so the assignment ends in "=  " with no value
                    ' until the repair step.
                    If dr("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201101 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sqlUpdate += ",J201104 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sqlUpdate += ",J201105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sqlUpdate += ",J201106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sqlUpdate += ",J201107 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sqlUpdate += ",J201108 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sqlUpdate += ",J201109 =  " & dr("tb2_J0011").ToString
                    End If

                    ' J0012 fills group 2 of the chosen slot. For example, DIV 18 gives slot 18
                    ' minus 15 = 3, so the value lands in J201203.
                    If dr("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sqlUpdate += ",J201204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sqlUpdate += ",J201205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sqlUpdate += ",J201206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sqlUpdate += ",J201207 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sqlUpdate += ",J201208 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sqlUpdate += ",J201209 =  " & dr("tb2_J0012").ToString
                    End If

                    ' J0013 fills group 3. For example, DIV 24 gives slot 9, so the target is
                    ' J201309.
                    If dr("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sqlUpdate += ",J201304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sqlUpdate += ",J201305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sqlUpdate += ",J201306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sqlUpdate += ",J201307 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sqlUpdate += ",J201308 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sqlUpdate += ",J201309 =  " & dr("tb2_J0013").ToString
                    End If

                    ' J0014 fills group 4. For example, DIV 16 gives slot 1, so the target is
                    ' J201401.
                    If dr("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sqlUpdate += ",J201404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sqlUpdate += ",J201405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sqlUpdate += ",J201406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sqlUpdate += ",J201407 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sqlUpdate += ",J201408 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sqlUpdate += ",J201409 =  " & dr("tb2_J0014").ToString
                    End If

                    ' J0015 fills group 5 with the same DIV-to-slot mapping. For example, DIV 22
                    ' writes J201507.
                    If dr("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sqlUpdate += ",J201504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sqlUpdate += ",J201505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sqlUpdate += ",J201506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sqlUpdate += ",J201507 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sqlUpdate += ",J201508 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sqlUpdate += ",J201509 =  " & dr("tb2_J0015").ToString
                    End If

                    ' J0016 fills group 6. For example, DIV 21 writes J201606.
                    If dr("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201601 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201602 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201603 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sqlUpdate += ",J201604 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sqlUpdate += ",J201605 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sqlUpdate += ",J201606 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sqlUpdate += ",J201607 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sqlUpdate += ",J201608 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sqlUpdate += ",J201609 =  " & dr("tb2_J0016").ToString
                    End If

                    ' J0017 fills group 7. For example, DIV 19 writes J201704.
                    If dr("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201701 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sqlUpdate += ",J201704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sqlUpdate += ",J201705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sqlUpdate += ",J201706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sqlUpdate += ",J201707 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sqlUpdate += ",J201708 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sqlUpdate += ",J201709 =  " & dr("tb2_J0017").ToString
                    End If

                    ' J0018 fills group 8. For example, DIV 23 writes J201808.
                    If dr("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201802 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sqlUpdate += ",J201804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sqlUpdate += ",J201805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sqlUpdate += ",J201806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sqlUpdate += ",J201807 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sqlUpdate += ",J201808 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sqlUpdate += ",J201809 =  " & dr("tb2_J0018").ToString
                    End If

                    ' J0019 fills group 9, which is the last assignment appended before the NULL
                    ' repair. For example, DIV 17 writes J201902.
                    If dr("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sqlUpdate += ",J201904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sqlUpdate += ",J201905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sqlUpdate += ",J201906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sqlUpdate += ",J201907 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sqlUpdate += ",J201908 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sqlUpdate += ",J201909 =  " & dr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sqlUpdate = sqlUpdate.Substring(0, nullPos) & (sqlUpdate.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the same three columns as the join. NENDO is quoted
                    ' through SqlText2, while TCD and HCD are inserted as raw text. Rows for one
                    ' key with different DIV values update separate columns of the same row. If a
                    ' key has two rows with the same DIV, the row processed later overwrites the
                    ' earlier one.
                    sqlUpdate += " where NENDO = " & SqlText2(dr("tb1_NENDO")) & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"

                    ' The UPDATE is sent as soon as it is built, one statement per reader row,
                    ' before the next row is read.
                    db.ExecuteSql(sqlUpdate, -1)

                Loop
            End If

            ' Reached only when the loop finishes without an exception, including when the SELECT
            ' returned no rows.
            J08021FS6 = True

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' InnerException. Callers must catch this exception, because this path never returns
            ' False.
            Throw New Exception("J08021FS6 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released even when an UPDATE throws
            ' partway through the loop.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Turns any value into a single-quoted SQL string literal and doubles embedded quotes, so
    ''' O'Neil becomes 'O''Neil'. Convert.ToString gives an empty string for Nothing or DBNull, so
    ''' those values become ''. It is Shared and uses no instance state.
    ''' </summary>
    Private Shared Function SqlText2(ByVal value As Object) As String
        Return "'" & Convert.ToString(value).Replace("'", "''") & "'"
    End Function

End Class
