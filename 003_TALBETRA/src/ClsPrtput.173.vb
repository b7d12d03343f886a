' Copies values from JISY08KF711 into a grid of columns on JISYFINP2, for the NENDO held in gﾈﾝﾄﾞ
' and the TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One joined select returns every source row whose DIV lies
' from 16 to 30 and whose KBN equals the argument. For each row, one UPDATE is built as text and
' run through db before the next row is read. DIV picks the slot (DIV minus 15, as two digits),
' and source columns J0010 to J0019 land in J2010nn to J2019nn: J0010 as quoted text, the rest as
' bare numbers, with empty ones rewritten to NULL. Option Strict Off lets reader values of type
' Object be compared with integers and joined into SQL without casts.
Option Strict Off
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Data.SqlClient
Partial Public Class ClsPrtput
    ''' <summary>
    ''' Returns True once every matching joined row has been written back, and also when the query
    ''' finds no rows, so failure reaches the caller only as an exception. g区分 filters tb2.KBN.
    ''' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ are only read here, and they fix the NENDO and TCD of the rows
    ''' considered. Both the select and the updates go through db, and each update runs while the
    ''' reader from ExecuteSql2 is still open.
    ''' </summary>
    Public Function J070112FS6(ByVal g区分 As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader
        ' before something failed.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        ' Holds the whole select, built by concatenation and sent once; the per-row UPDATE text is
        ' kept separately in wsql2.
        Dim wsql As String
        ' Each selected column gets a tb1_ or tb2_ alias so the loop can read values by a name
        ' that stays distinct, even though NENDO, TCD and HCD exist in both tables. The tb1
        ' columns follow a fixed pattern: J201, then a digit 0 to 9, then a slot 01 to 15. That
        ' gives 150 names, the same ones the UPDATE below writes.
        wsql = "select "
        wsql = wsql & " tb1.NENDO as tb1_NENDO"
        wsql = wsql & ",tb1.TCD as tb1_TCD"
        wsql = wsql & ",tb1.HCD as tb1_HCD"
        ' J201001 to J201015 are the quoted-text targets fed from tb2.J0010; slot 01 pairs with
        ' DIV 16 and slot 15 with DIV 30.
        wsql = wsql & ",tb1.J201001 as tb1_J201001"
        wsql = wsql & ",tb1.J201002 as tb1_J201002"
        wsql = wsql & ",tb1.J201003 as tb1_J201003"
        wsql = wsql & ",tb1.J201004 as tb1_J201004"
        wsql = wsql & ",tb1.J201005 as tb1_J201005"
        wsql = wsql & ",tb1.J201006 as tb1_J201006"
        wsql = wsql & ",tb1.J201007 as tb1_J201007"
        wsql = wsql & ",tb1.J201008 as tb1_J201008"
        wsql = wsql & ",tb1.J201009 as tb1_J201009"
        wsql = wsql & ",tb1.J201010 as tb1_J201010"
        wsql = wsql & ",tb1.J201011 as tb1_J201011"
        wsql = wsql & ",tb1.J201012 as tb1_J201012"
        wsql = wsql & ",tb1.J201013 as tb1_J201013"
        wsql = wsql & ",tb1.J201014 as tb1_J201014"
        wsql = wsql & ",tb1.J201015 as tb1_J201015"
        ' From the J2011nn group onward, targets receive bare literals, one group of fifteen for
        ' each source column J0011 to J0019.
        wsql = wsql & ",tb1.J201101 as tb1_J201101"
        wsql = wsql & ",tb1.J201102 as tb1_J201102"
        wsql = wsql & ",tb1.J201103 as tb1_J201103"
        wsql = wsql & ",tb1.J201104 as tb1_J201104"
        wsql = wsql & ",tb1.J201105 as tb1_J201105"
        wsql = wsql & ",tb1.J201106 as tb1_J201106"
        wsql = wsql & ",tb1.J201107 as tb1_J201107"
        wsql = wsql & ",tb1.J201108 as tb1_J201108"
        wsql = wsql & ",tb1.J201109 as tb1_J201109"
        wsql = wsql & ",tb1.J201110 as tb1_J201110"
        wsql = wsql & ",tb1.J201111 as tb1_J201111"
        wsql = wsql & ",tb1.J201112 as tb1_J201112"
        wsql = wsql & ",tb1.J201113 as tb1_J201113"
        wsql = wsql & ",tb1.J201114 as tb1_J201114"
        wsql = wsql & ",tb1.J201115 as tb1_J201115"
        wsql = wsql & ",tb1.J201201 as tb1_J201201"
        wsql = wsql & ",tb1.J201202 as tb1_J201202"
        wsql = wsql & ",tb1.J201203 as tb1_J201203"
        wsql = wsql & ",tb1.J201204 as tb1_J201204"
        wsql = wsql & ",tb1.J201205 as tb1_J201205"
        wsql = wsql & ",tb1.J201206 as tb1_J201206"
        wsql = wsql & ",tb1.J201207 as tb1_J201207"
        wsql = wsql & ",tb1.J201208 as tb1_J201208"
        wsql = wsql & ",tb1.J201209 as tb1_J201209"
        wsql = wsql & ",tb1.J201210 as tb1_J201210"
        wsql = wsql & ",tb1.J201211 as tb1_J201211"
        wsql = wsql & ",tb1.J201212 as tb1_J201212"
        wsql = wsql & ",tb1.J201213 as tb1_J201213"
        wsql = wsql & ",tb1.J201214 as tb1_J201214"
        wsql = wsql & ",tb1.J201215 as tb1_J201215"
        wsql = wsql & ",tb1.J201301 as tb1_J201301"
        wsql = wsql & ",tb1.J201302 as tb1_J201302"
        wsql = wsql & ",tb1.J201303 as tb1_J201303"
        wsql = wsql & ",tb1.J201304 as tb1_J201304"
        wsql = wsql & ",tb1.J201305 as tb1_J201305"
        wsql = wsql & ",tb1.J201306 as tb1_J201306"
        wsql = wsql & ",tb1.J201307 as tb1_J201307"
        wsql = wsql & ",tb1.J201308 as tb1_J201308"
        wsql = wsql & ",tb1.J201309 as tb1_J201309"
        wsql = wsql & ",tb1.J201310 as tb1_J201310"
        wsql = wsql & ",tb1.J201311 as tb1_J201311"
        wsql = wsql & ",tb1.J201312 as tb1_J201312"
        wsql = wsql & ",tb1.J201313 as tb1_J201313"
        wsql = wsql & ",tb1.J201314 as tb1_J201314"
        wsql = wsql & ",tb1.J201315 as tb1_J201315"
        wsql = wsql & ",tb1.J201401 as tb1_J201401"
        wsql = wsql & ",tb1.J201402 as tb1_J201402"
        wsql = wsql & ",tb1.J201403 as tb1_J201403"
        wsql = wsql & ",tb1.J201404 as tb1_J201404"
        wsql = wsql & ",tb1.J201405 as tb1_J201405"
        wsql = wsql & ",tb1.J201406 as tb1_J201406"
        wsql = wsql & ",tb1.J201407 as tb1_J201407"
        wsql = wsql & ",tb1.J201408 as tb1_J201408"
        wsql = wsql & ",tb1.J201409 as tb1_J201409"
        wsql = wsql & ",tb1.J201410 as tb1_J201410"
        wsql = wsql & ",tb1.J201411 as tb1_J201411"
        wsql = wsql & ",tb1.J201412 as tb1_J201412"
        wsql = wsql & ",tb1.J201413 as tb1_J201413"
        wsql = wsql & ",tb1.J201414 as tb1_J201414"
        wsql = wsql & ",tb1.J201415 as tb1_J201415"
        wsql = wsql & ",tb1.J201501 as tb1_J201501"
        wsql = wsql & ",tb1.J201502 as tb1_J201502"
        wsql = wsql & ",tb1.J201503 as tb1_J201503"
        wsql = wsql & ",tb1.J201504 as tb1_J201504"
        wsql = wsql & ",tb1.J201505 as tb1_J201505"
        wsql = wsql & ",tb1.J201506 as tb1_J201506"
        wsql = wsql & ",tb1.J201507 as tb1_J201507"
        wsql = wsql & ",tb1.J201508 as tb1_J201508"
        wsql = wsql & ",tb1.J201509 as tb1_J201509"
        wsql = wsql & ",tb1.J201510 as tb1_J201510"
        wsql = wsql & ",tb1.J201511 as tb1_J201511"
        wsql = wsql & ",tb1.J201512 as tb1_J201512"
        wsql = wsql & ",tb1.J201513 as tb1_J201513"
        wsql = wsql & ",tb1.J201514 as tb1_J201514"
        wsql = wsql & ",tb1.J201515 as tb1_J201515"
        wsql = wsql & ",tb1.J201601 as tb1_J201601"
        wsql = wsql & ",tb1.J201602 as tb1_J201602"
        wsql = wsql & ",tb1.J201603 as tb1_J201603"
        wsql = wsql & ",tb1.J201604 as tb1_J201604"
        wsql = wsql & ",tb1.J201605 as tb1_J201605"
        wsql = wsql & ",tb1.J201606 as tb1_J201606"
        wsql = wsql & ",tb1.J201607 as tb1_J201607"
        wsql = wsql & ",tb1.J201608 as tb1_J201608"
        wsql = wsql & ",tb1.J201609 as tb1_J201609"
        wsql = wsql & ",tb1.J201610 as tb1_J201610"
        wsql = wsql & ",tb1.J201611 as tb1_J201611"
        wsql = wsql & ",tb1.J201612 as tb1_J201612"
        wsql = wsql & ",tb1.J201613 as tb1_J201613"
        wsql = wsql & ",tb1.J201614 as tb1_J201614"
        wsql = wsql & ",tb1.J201615 as tb1_J201615"
        wsql = wsql & ",tb1.J201701 as tb1_J201701"
        wsql = wsql & ",tb1.J201702 as tb1_J201702"
        wsql = wsql & ",tb1.J201703 as tb1_J201703"
        wsql = wsql & ",tb1.J201704 as tb1_J201704"
        wsql = wsql & ",tb1.J201705 as tb1_J201705"
        wsql = wsql & ",tb1.J201706 as tb1_J201706"
        wsql = wsql & ",tb1.J201707 as tb1_J201707"
        wsql = wsql & ",tb1.J201708 as tb1_J201708"
        wsql = wsql & ",tb1.J201709 as tb1_J201709"
        wsql = wsql & ",tb1.J201710 as tb1_J201710"
        wsql = wsql & ",tb1.J201711 as tb1_J201711"
        wsql = wsql & ",tb1.J201712 as tb1_J201712"
        wsql = wsql & ",tb1.J201713 as tb1_J201713"
        wsql = wsql & ",tb1.J201714 as tb1_J201714"
        wsql = wsql & ",tb1.J201715 as tb1_J201715"
        wsql = wsql & ",tb1.J201801 as tb1_J201801"
        wsql = wsql & ",tb1.J201802 as tb1_J201802"
        wsql = wsql & ",tb1.J201803 as tb1_J201803"
        wsql = wsql & ",tb1.J201804 as tb1_J201804"
        wsql = wsql & ",tb1.J201805 as tb1_J201805"
        wsql = wsql & ",tb1.J201806 as tb1_J201806"
        wsql = wsql & ",tb1.J201807 as tb1_J201807"
        wsql = wsql & ",tb1.J201808 as tb1_J201808"
        wsql = wsql & ",tb1.J201809 as tb1_J201809"
        wsql = wsql & ",tb1.J201810 as tb1_J201810"
        wsql = wsql & ",tb1.J201811 as tb1_J201811"
        wsql = wsql & ",tb1.J201812 as tb1_J201812"
        wsql = wsql & ",tb1.J201813 as tb1_J201813"
        wsql = wsql & ",tb1.J201814 as tb1_J201814"
        wsql = wsql & ",tb1.J201815 as tb1_J201815"
        wsql = wsql & ",tb1.J201901 as tb1_J201901"
        wsql = wsql & ",tb1.J201902 as tb1_J201902"
        wsql = wsql & ",tb1.J201903 as tb1_J201903"
        wsql = wsql & ",tb1.J201904 as tb1_J201904"
        wsql = wsql & ",tb1.J201905 as tb1_J201905"
        wsql = wsql & ",tb1.J201906 as tb1_J201906"
        wsql = wsql & ",tb1.J201907 as tb1_J201907"
        wsql = wsql & ",tb1.J201908 as tb1_J201908"
        wsql = wsql & ",tb1.J201909 as tb1_J201909"
        wsql = wsql & ",tb1.J201910 as tb1_J201910"
        wsql = wsql & ",tb1.J201911 as tb1_J201911"
        wsql = wsql & ",tb1.J201912 as tb1_J201912"
        wsql = wsql & ",tb1.J201913 as tb1_J201913"
        wsql = wsql & ",tb1.J201914 as tb1_J201914"
        ' J201915 is slot 15 of the last group, the column written when DIV is 30 and the source
        ' is J0019.
        wsql = wsql & ",tb1.J201915 as tb1_J201915"

        ' DIV chooses the slot, and J0010 to J0019 are the ten values one source row supplies. A
        ' single tb2 row therefore fills one slot in each of the ten target groups.
        wsql = wsql & ",tb2.DIV as tb2_DIV"
        wsql = wsql & ",tb2.J0010 as tb2_J0010"
        wsql = wsql & ",tb2.J0011 as tb2_J0011"
        wsql = wsql & ",tb2.J0012 as tb2_J0012"
        wsql = wsql & ",tb2.J0013 as tb2_J0013"
        wsql = wsql & ",tb2.J0014 as tb2_J0014"
        wsql = wsql & ",tb2.J0015 as tb2_J0015"
        wsql = wsql & ",tb2.J0016 as tb2_J0016"
        wsql = wsql & ",tb2.J0017 as tb2_J0017"
        wsql = wsql & ",tb2.J0018 as tb2_J0018"
        ' Each bare group below reads its source by this alias. A name missing from the select
        ' list makes the reader's indexer throw, which the Catch then wraps.
        wsql = wsql & ",tb2.J0019 as tb2_J0019"

        ' The inner join keeps only tb1 rows that have a tb2 row with the same NENDO, TCD and HCD.
        ' tb1 rows without a match are never updated, and one tb1 row can pair with several tb2
        ' rows that differ in DIV.
        wsql = wsql & " from JISYFINP2 as tb1"
        wsql = wsql & " inner join JISY08KF711 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN is inclusive, so DIV takes at most the fifteen values 16 to 30 that the
        ' if-chains cover. Single quotes in the KBN argument are doubled before it is wrapped in
        ' quotes, so O'K is sent as 'O''K'.
        wsql = wsql & " where tb2.DIV between 16 and 30 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' NENDO gets the same quote doubling. The TCD value is inserted through ToString with no
        ' quotes, so its text becomes a bare literal in the query. ORDER BY DIV fixes the order of
        ' updates across slots, but rows that share a DIV are not ordered against each other.
        wsql = wsql & " and tb1.NENDO = '" & Replace(gﾈﾝﾄﾞ, "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' Every later step reads from this reader, and it stays open through each ExecuteSql
            ' call inside the loop.
            dr = db.ExecuteSql2(wsql, -1)
            ' When nothing matches, the loop is skipped and the method still returns True, so an
            ' empty result is not an error.
            If dr.HasRows Then
                ' Each joined row yields its own UPDATE. A tb1 row matched by several DIV values
                ' is updated once per DIV, each time touching only that slot's columns, so the
                ' writes add up rather than overwrite. If two rows for the same key share a DIV,
                ' the one read later wins.
                Do While dr.Read = True
                    ' Declared inside the loop so each row starts a fresh statement and nothing
                    ' from the previous row's SET list carries over.
                    Dim wsql2 As String
                    ' Quotes are doubled once here, and the result is reused in both the SET part
                    ' and the WHERE part.
                    Dim wNendo As String = Replace(dr("tb1_NENDO").ToString, "'", "''")
                    ' J0010 is the only source value written as quoted text. A DBNull J0010
                    ' becomes '' (an empty string, not NULL), because the NULL rewrite below
                    ' starts after this assignment.
                    Dim wJ0010 As String = Replace(dr("tb2_J0010").ToString, "'", "''")
                    wsql2 = "UPDATE JISYFINP2 SET "
                    ' Assigning NENDO its own value gives the SET list a fixed first item, so
                    ' every later piece can begin with a comma whichever DIV branch runs.
                    wsql2 = wsql2 + (" NENDO =  " & "'" + wNendo + "'")
                    ' The slot number is DIV minus 15, written as two digits: DIV 16 targets
                    ' J201001, DIV 22 targets J201007 and DIV 30 targets J201015.
                    If dr("tb2_DIV") = 16 Then
                        wsql2 = wsql2 + (",J201001 =  " & "'" + wJ0010 + "'")
                    End If
                    ' These tests are separate Ifs rather than an ElseIf chain, but a row carries
                    ' one DIV, so at most one of the fifteen adds an assignment.
                    If dr("tb2_DIV") = 17 Then
                        wsql2 = wsql2 + (",J201002 =  " & "'" + wJ0010 + "'")
                    End If
                    If dr("tb2_DIV") = 18 Then
                        wsql2 = wsql2 + (",J201003 =  " & "'" + wJ0010 + "'")
                    End If
                    If dr("tb2_DIV") = 19 Then
                        wsql2 = wsql2 + (",J201004 =  " & "'" + wJ0010 + "'")
                    End If
                    If dr("tb2_DIV") = 20 Then
                        wsql2 = wsql2 + (",J201005 =  " & "'" + wJ0010 + "'")
                    End If
                    If dr("tb2_DIV") = 21 Then
                        wsql2 = wsql2 + (",J201006 =  " & "'" + wJ0010 + "'")
                    End If
                    If dr("tb2_DIV") = 22 Then
                        wsql2 = wsql2 + (",J201007 =  " & "'" + wJ0010 + "'")
                    End If
                    If dr("tb2_DIV") = 23 Then
                        wsql2 = wsql2 + (",J201008 =  " & "'" + wJ0010 + "'")
                    End If
                    If dr("tb2_DIV") = 24 Then
                        wsql2 = wsql2 + (",J201009 =  " & "'" + wJ0010 + "'")
                    End If
                    If dr("tb2_DIV") = 25 Then
                        wsql2 = wsql2 + (",J201010 =  " & "'" + wJ0010 + "'")
                    End If
                    If dr("tb2_DIV") = 26 Then
                        wsql2 = wsql2 + (",J201011 =  " & "'" + wJ0010 + "'")
                    End If
                    If dr("tb2_DIV") = 27 Then
                        wsql2 = wsql2 + (",J201012 =  " & "'" + wJ0010 + "'")
                    End If
                    If dr("tb2_DIV") = 28 Then
                        wsql2 = wsql2 + (",J201013 =  " & "'" + wJ0010 + "'")
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wsql2 = wsql2 + (",J201014 =  " & "'" + wJ0010 + "'")
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wsql2 = wsql2 + (",J201015 =  " & "'" + wJ0010 + "'")
                    End If

                    ' Marks where the quoted part of the SET list ends, so the NULL rewrite below
                    ' scans only the bare assignments and leaves the NENDO and J2010nn text
                    ' unchanged.
                    Dim nullPos As Integer = wsql2.Length
                    ' From here on, J0011 to J0019 are added as bare literals, so each must hold a
                    ' number. DBNull.ToString returns an empty string, and that assignment is
                    ' given NULL before the WHERE clause is added. & binds more loosely than +,
                    ' but every operand is a String, so the result is plain concatenation.
                    ' Example: DIV 16 writes J0011 into J201101.
                    If dr("tb2_DIV") = 16 Then
                        wsql2 = wsql2 + ",J201101 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        ' DIV 17 writes J0011 into J201102. A DBNull there leaves ",J201102 =  "
                        ' with nothing after it until the NULL rewrite fills the gap.
                        wsql2 = wsql2 + ",J201102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        wsql2 = wsql2 + ",J201103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        wsql2 = wsql2 + ",J201104 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        wsql2 = wsql2 + ",J201105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        wsql2 = wsql2 + ",J201106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        wsql2 = wsql2 + ",J201107 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        wsql2 = wsql2 + ",J201108 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        wsql2 = wsql2 + ",J201109 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        wsql2 = wsql2 + ",J201110 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        wsql2 = wsql2 + ",J201111 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        wsql2 = wsql2 + ",J201112 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        wsql2 = wsql2 + ",J201113 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wsql2 = wsql2 + ",J201114 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wsql2 = wsql2 + ",J201115 =  " & dr("tb2_J0011").ToString
                    End If

                    ' Second bare group: J0012 goes to J2012nn by the same DIV-to-slot rule, so
                    ' DIV 18 writes J0012 into J201203.
                    If dr("tb2_DIV") = 16 Then
                        wsql2 = wsql2 + ",J201201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        wsql2 = wsql2 + ",J201202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        wsql2 = wsql2 + ",J201203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        wsql2 = wsql2 + ",J201204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        wsql2 = wsql2 + ",J201205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        wsql2 = wsql2 + ",J201206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        wsql2 = wsql2 + ",J201207 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        wsql2 = wsql2 + ",J201208 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        wsql2 = wsql2 + ",J201209 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        wsql2 = wsql2 + ",J201210 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        wsql2 = wsql2 + ",J201211 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        wsql2 = wsql2 + ",J201212 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        wsql2 = wsql2 + ",J201213 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wsql2 = wsql2 + ",J201214 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wsql2 = wsql2 + ",J201215 =  " & dr("tb2_J0012").ToString
                    End If

                    ' J0013 goes to J2013nn; DIV 25 is slot 10 and writes J0013 into J201310.
                    If dr("tb2_DIV") = 16 Then
                        wsql2 = wsql2 + ",J201301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        wsql2 = wsql2 + ",J201302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        wsql2 = wsql2 + ",J201303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        wsql2 = wsql2 + ",J201304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        wsql2 = wsql2 + ",J201305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        wsql2 = wsql2 + ",J201306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        wsql2 = wsql2 + ",J201307 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        wsql2 = wsql2 + ",J201308 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        wsql2 = wsql2 + ",J201309 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        wsql2 = wsql2 + ",J201310 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        wsql2 = wsql2 + ",J201311 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        wsql2 = wsql2 + ",J201312 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        wsql2 = wsql2 + ",J201313 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wsql2 = wsql2 + ",J201314 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wsql2 = wsql2 + ",J201315 =  " & dr("tb2_J0013").ToString
                    End If

                    ' J0014 goes to J2014nn; DIV 20 is slot 05 and writes J0014 into J201405.
                    If dr("tb2_DIV") = 16 Then
                        wsql2 = wsql2 + ",J201401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        wsql2 = wsql2 + ",J201402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        wsql2 = wsql2 + ",J201403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        wsql2 = wsql2 + ",J201404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        wsql2 = wsql2 + ",J201405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        wsql2 = wsql2 + ",J201406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        wsql2 = wsql2 + ",J201407 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        wsql2 = wsql2 + ",J201408 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        wsql2 = wsql2 + ",J201409 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        wsql2 = wsql2 + ",J201410 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        wsql2 = wsql2 + ",J201411 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        wsql2 = wsql2 + ",J201412 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        wsql2 = wsql2 + ",J201413 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wsql2 = wsql2 + ",J201414 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wsql2 = wsql2 + ",J201415 =  " & dr("tb2_J0014").ToString
                    End If

                    ' J0015 goes to J2015nn; DIV 27 is slot 12 and writes J0015 into J201512.
                    If dr("tb2_DIV") = 16 Then
                        wsql2 = wsql2 + ",J201501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        wsql2 = wsql2 + ",J201502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        wsql2 = wsql2 + ",J201503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        wsql2 = wsql2 + ",J201504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        wsql2 = wsql2 + ",J201505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        wsql2 = wsql2 + ",J201506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        wsql2 = wsql2 + ",J201507 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        wsql2 = wsql2 + ",J201508 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        wsql2 = wsql2 + ",J201509 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        wsql2 = wsql2 + ",J201510 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        wsql2 = wsql2 + ",J201511 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        wsql2 = wsql2 + ",J201512 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        wsql2 = wsql2 + ",J201513 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wsql2 = wsql2 + ",J201514 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wsql2 = wsql2 + ",J201515 =  " & dr("tb2_J0015").ToString
                    End If

                    ' J0016 goes to J2016nn; DIV 17 is slot 02 and writes J0016 into J201602.
                    If dr("tb2_DIV") = 16 Then
                        wsql2 = wsql2 + ",J201601 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        wsql2 = wsql2 + ",J201602 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        wsql2 = wsql2 + ",J201603 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        wsql2 = wsql2 + ",J201604 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        wsql2 = wsql2 + ",J201605 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        wsql2 = wsql2 + ",J201606 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        wsql2 = wsql2 + ",J201607 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        wsql2 = wsql2 + ",J201608 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        wsql2 = wsql2 + ",J201609 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        wsql2 = wsql2 + ",J201610 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        wsql2 = wsql2 + ",J201611 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        wsql2 = wsql2 + ",J201612 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        wsql2 = wsql2 + ",J201613 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wsql2 = wsql2 + ",J201614 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wsql2 = wsql2 + ",J201615 =  " & dr("tb2_J0016").ToString
                    End If

                    ' J0017 goes to J2017nn; DIV 29 is slot 14 and writes J0017 into J201714.
                    If dr("tb2_DIV") = 16 Then
                        wsql2 = wsql2 + ",J201701 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        wsql2 = wsql2 + ",J201702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        wsql2 = wsql2 + ",J201703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        wsql2 = wsql2 + ",J201704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        wsql2 = wsql2 + ",J201705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        wsql2 = wsql2 + ",J201706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        wsql2 = wsql2 + ",J201707 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        wsql2 = wsql2 + ",J201708 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        wsql2 = wsql2 + ",J201709 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        wsql2 = wsql2 + ",J201710 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        wsql2 = wsql2 + ",J201711 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        wsql2 = wsql2 + ",J201712 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        wsql2 = wsql2 + ",J201713 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wsql2 = wsql2 + ",J201714 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wsql2 = wsql2 + ",J201715 =  " & dr("tb2_J0017").ToString
                    End If

                    ' J0018 goes to J2018nn; DIV 23 is slot 08 and writes J0018 into J201808.
                    If dr("tb2_DIV") = 16 Then
                        wsql2 = wsql2 + ",J201801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        wsql2 = wsql2 + ",J201802 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        wsql2 = wsql2 + ",J201803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        wsql2 = wsql2 + ",J201804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        wsql2 = wsql2 + ",J201805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        wsql2 = wsql2 + ",J201806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        wsql2 = wsql2 + ",J201807 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        wsql2 = wsql2 + ",J201808 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        wsql2 = wsql2 + ",J201809 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        wsql2 = wsql2 + ",J201810 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        wsql2 = wsql2 + ",J201811 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        wsql2 = wsql2 + ",J201812 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        wsql2 = wsql2 + ",J201813 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wsql2 = wsql2 + ",J201814 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wsql2 = wsql2 + ",J201815 =  " & dr("tb2_J0018").ToString
                    End If

                    ' Last group: J0019 goes to J2019nn, so DIV 26 writes it into J201911. For a
                    ' whole-number DIV from 16 to 30, the SET list after this group holds NENDO
                    ' plus exactly ten assignments for that row's slot.
                    If dr("tb2_DIV") = 16 Then
                        wsql2 = wsql2 + ",J201901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        wsql2 = wsql2 + ",J201902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        wsql2 = wsql2 + ",J201903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        wsql2 = wsql2 + ",J201904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        wsql2 = wsql2 + ",J201905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        wsql2 = wsql2 + ",J201906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        wsql2 = wsql2 + ",J201907 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        wsql2 = wsql2 + ",J201908 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        wsql2 = wsql2 + ",J201909 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        wsql2 = wsql2 + ",J201910 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        wsql2 = wsql2 + ",J201911 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        wsql2 = wsql2 + ",J201912 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        wsql2 = wsql2 + ",J201913 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        wsql2 = wsql2 + ",J201914 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        wsql2 = wsql2 + ",J201915 =  " & dr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    wsql2 = wsql2.Substring(0, nullPos) & (wsql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause keys on NENDO, TCD and HCD from the tb1 side of the joined
                    ' row, so the UPDATE writes back to the row that was read. TCD and HCD are
                    ' joined in unquoted from the reader's Object values.
                    wsql2 = wsql2 + (" where NENDO = '" & wNendo & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";")
                    ' Runs at once, one statement per row, before the next Read. This method opens
                    ' no transaction of its own, so rows updated before an exception are not
                    ' undone here.
                    db.ExecuteSql(wsql2, -1)
                Loop
            End If
            ' Reached only after the loop finishes or is skipped; the Finally block still runs
            ' before the value is handed back.
            Return True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so the caller sees where the failure happened and still has the full
            ' original detail.
            Throw New Exception("J070112FS6 " & ex.Message, ex)
        Finally
            ' dr stays Nothing if ExecuteSql2 itself threw, and this check keeps a
            ' NullReferenceException from hiding that first error. Otherwise the reader is
            ' disposed on both success and failure.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function
End Class
