' Copies per-division figures from JISY08F21A into numbered slot columns of the matching JISYFINP3
' rows, issuing one UPDATE for each joined row. J07025FS7 reads the join of the two tables for the
' year held in gﾈﾝﾄﾞ and the code held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, limited to DIV 19 through 27 and sorted
' by DIV. For each row it turns DIV into a two-digit slot, DIV minus 18, so 19 becomes 01 and 27
' becomes 09. It then writes the source values J0010 through J0019, J0016 excepted, into the
' columns J3010ss through J3019ss. Empty numeric values are rewritten as SQL NULL before each
' UPDATE runs, and any failure is rethrown with the method name in front of the message.
Option Explicit On
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsPrtput

    ''' <summary>
    ''' J07025FS7 事業損益計算書
    ''' </summary>
    Public Function J07025FS7() As Boolean

        ' The result starts as False and is set to True only after the loop completes. Every
        ' failure leaves through the rethrow in the Catch, so a caller gets either True or an
        ' exception.
        J07025FS7 = False

        '(1)J07025FS7 読込

        Dim rcd As OdbcDataReader = Nothing
        Dim strSQL As String
        ' The select list carries the three key columns and slots 01 to 15 of each J301x group
        ' from JISYFINP3, then DIV and the source values from JISY08F21A. The loop below reads the
        ' tb1 keys, DIV and the tb2 values, each through the tb1_ or tb2_ alias given here, so an
        ' alias must not be renamed without changing the matching reader lookup.
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J301001 as tb1_J301001"
        strSQL &= ",tb1.J301002 as tb1_J301002"
        strSQL &= ",tb1.J301003 as tb1_J301003"
        strSQL &= ",tb1.J301004 as tb1_J301004"
        strSQL &= ",tb1.J301005 as tb1_J301005"
        strSQL &= ",tb1.J301006 as tb1_J301006"
        strSQL &= ",tb1.J301007 as tb1_J301007"
        strSQL &= ",tb1.J301008 as tb1_J301008"
        strSQL &= ",tb1.J301009 as tb1_J301009"
        strSQL &= ",tb1.J301010 as tb1_J301010"
        strSQL &= ",tb1.J301011 as tb1_J301011"
        strSQL &= ",tb1.J301012 as tb1_J301012"
        strSQL &= ",tb1.J301013 as tb1_J301013"
        strSQL &= ",tb1.J301014 as tb1_J301014"
        strSQL &= ",tb1.J301015 as tb1_J301015"
        strSQL &= ",tb1.J301101 as tb1_J301101"
        strSQL &= ",tb1.J301102 as tb1_J301102"
        strSQL &= ",tb1.J301103 as tb1_J301103"
        strSQL &= ",tb1.J301104 as tb1_J301104"
        strSQL &= ",tb1.J301105 as tb1_J301105"
        strSQL &= ",tb1.J301106 as tb1_J301106"
        strSQL &= ",tb1.J301107 as tb1_J301107"
        strSQL &= ",tb1.J301108 as tb1_J301108"
        strSQL &= ",tb1.J301109 as tb1_J301109"
        strSQL &= ",tb1.J301110 as tb1_J301110"
        strSQL &= ",tb1.J301111 as tb1_J301111"
        strSQL &= ",tb1.J301112 as tb1_J301112"
        strSQL &= ",tb1.J301113 as tb1_J301113"
        strSQL &= ",tb1.J301114 as tb1_J301114"
        strSQL &= ",tb1.J301115 as tb1_J301115"
        strSQL &= ",tb1.J301201 as tb1_J301201"
        strSQL &= ",tb1.J301202 as tb1_J301202"
        strSQL &= ",tb1.J301203 as tb1_J301203"
        strSQL &= ",tb1.J301204 as tb1_J301204"
        strSQL &= ",tb1.J301205 as tb1_J301205"
        strSQL &= ",tb1.J301206 as tb1_J301206"
        strSQL &= ",tb1.J301207 as tb1_J301207"
        strSQL &= ",tb1.J301208 as tb1_J301208"
        strSQL &= ",tb1.J301209 as tb1_J301209"
        strSQL &= ",tb1.J301210 as tb1_J301210"
        strSQL &= ",tb1.J301211 as tb1_J301211"
        strSQL &= ",tb1.J301212 as tb1_J301212"
        strSQL &= ",tb1.J301213 as tb1_J301213"
        strSQL &= ",tb1.J301214 as tb1_J301214"
        strSQL &= ",tb1.J301215 as tb1_J301215"
        strSQL &= ",tb1.J301301 as tb1_J301301"
        strSQL &= ",tb1.J301302 as tb1_J301302"
        strSQL &= ",tb1.J301303 as tb1_J301303"
        strSQL &= ",tb1.J301304 as tb1_J301304"
        strSQL &= ",tb1.J301305 as tb1_J301305"
        strSQL &= ",tb1.J301306 as tb1_J301306"
        strSQL &= ",tb1.J301307 as tb1_J301307"
        strSQL &= ",tb1.J301308 as tb1_J301308"
        strSQL &= ",tb1.J301309 as tb1_J301309"
        strSQL &= ",tb1.J301310 as tb1_J301310"
        strSQL &= ",tb1.J301311 as tb1_J301311"
        strSQL &= ",tb1.J301312 as tb1_J301312"
        strSQL &= ",tb1.J301313 as tb1_J301313"
        strSQL &= ",tb1.J301314 as tb1_J301314"
        strSQL &= ",tb1.J301315 as tb1_J301315"
        strSQL &= ",tb1.J301401 as tb1_J301401"
        strSQL &= ",tb1.J301402 as tb1_J301402"
        strSQL &= ",tb1.J301403 as tb1_J301403"
        strSQL &= ",tb1.J301404 as tb1_J301404"
        strSQL &= ",tb1.J301405 as tb1_J301405"
        strSQL &= ",tb1.J301406 as tb1_J301406"
        strSQL &= ",tb1.J301407 as tb1_J301407"
        strSQL &= ",tb1.J301408 as tb1_J301408"
        strSQL &= ",tb1.J301409 as tb1_J301409"
        strSQL &= ",tb1.J301410 as tb1_J301410"
        strSQL &= ",tb1.J301411 as tb1_J301411"
        strSQL &= ",tb1.J301412 as tb1_J301412"
        strSQL &= ",tb1.J301413 as tb1_J301413"
        strSQL &= ",tb1.J301414 as tb1_J301414"
        strSQL &= ",tb1.J301415 as tb1_J301415"
        strSQL &= ",tb1.J301501 as tb1_J301501"
        strSQL &= ",tb1.J301502 as tb1_J301502"
        strSQL &= ",tb1.J301503 as tb1_J301503"
        strSQL &= ",tb1.J301504 as tb1_J301504"
        strSQL &= ",tb1.J301505 as tb1_J301505"
        strSQL &= ",tb1.J301506 as tb1_J301506"
        strSQL &= ",tb1.J301507 as tb1_J301507"
        strSQL &= ",tb1.J301508 as tb1_J301508"
        strSQL &= ",tb1.J301509 as tb1_J301509"
        strSQL &= ",tb1.J301510 as tb1_J301510"
        strSQL &= ",tb1.J301511 as tb1_J301511"
        strSQL &= ",tb1.J301512 as tb1_J301512"
        strSQL &= ",tb1.J301513 as tb1_J301513"
        strSQL &= ",tb1.J301514 as tb1_J301514"
        strSQL &= ",tb1.J301515 as tb1_J301515"
        strSQL &= ",tb1.J301701 as tb1_J301701"
        strSQL &= ",tb1.J301702 as tb1_J301702"
        strSQL &= ",tb1.J301703 as tb1_J301703"
        strSQL &= ",tb1.J301704 as tb1_J301704"
        strSQL &= ",tb1.J301705 as tb1_J301705"
        strSQL &= ",tb1.J301706 as tb1_J301706"
        strSQL &= ",tb1.J301707 as tb1_J301707"
        strSQL &= ",tb1.J301708 as tb1_J301708"
        strSQL &= ",tb1.J301709 as tb1_J301709"
        strSQL &= ",tb1.J301710 as tb1_J301710"
        strSQL &= ",tb1.J301711 as tb1_J301711"
        strSQL &= ",tb1.J301712 as tb1_J301712"
        strSQL &= ",tb1.J301713 as tb1_J301713"
        strSQL &= ",tb1.J301714 as tb1_J301714"
        strSQL &= ",tb1.J301715 as tb1_J301715"
        strSQL &= ",tb1.J301801 as tb1_J301801"
        strSQL &= ",tb1.J301802 as tb1_J301802"
        strSQL &= ",tb1.J301803 as tb1_J301803"
        strSQL &= ",tb1.J301804 as tb1_J301804"
        strSQL &= ",tb1.J301805 as tb1_J301805"
        strSQL &= ",tb1.J301806 as tb1_J301806"
        strSQL &= ",tb1.J301807 as tb1_J301807"
        strSQL &= ",tb1.J301808 as tb1_J301808"
        strSQL &= ",tb1.J301809 as tb1_J301809"
        strSQL &= ",tb1.J301810 as tb1_J301810"
        strSQL &= ",tb1.J301811 as tb1_J301811"
        strSQL &= ",tb1.J301812 as tb1_J301812"
        strSQL &= ",tb1.J301813 as tb1_J301813"
        strSQL &= ",tb1.J301814 as tb1_J301814"
        strSQL &= ",tb1.J301815 as tb1_J301815"
        strSQL &= ",tb1.J301901 as tb1_J301901"
        strSQL &= ",tb1.J301902 as tb1_J301902"
        strSQL &= ",tb1.J301903 as tb1_J301903"
        strSQL &= ",tb1.J301904 as tb1_J301904"
        strSQL &= ",tb1.J301905 as tb1_J301905"
        strSQL &= ",tb1.J301906 as tb1_J301906"
        strSQL &= ",tb1.J301907 as tb1_J301907"
        strSQL &= ",tb1.J301908 as tb1_J301908"
        strSQL &= ",tb1.J301909 as tb1_J301909"
        strSQL &= ",tb1.J301910 as tb1_J301910"
        strSQL &= ",tb1.J301911 as tb1_J301911"
        strSQL &= ",tb1.J301912 as tb1_J301912"
        strSQL &= ",tb1.J301913 as tb1_J301913"
        strSQL &= ",tb1.J301914 as tb1_J301914"
        strSQL &= ",tb1.J301915 as tb1_J301915"
        ' J0016 is not selected, so there is no J3016 group to fill: the nine tb2 value columns
        ' feed the J3010, J3011 to J3015 and J3017 to J3019 groups in that order.
        strSQL &= ",tb2.DIV as tb2_DIV"
        strSQL &= ",tb2.J0010 as tb2_J0010"
        strSQL &= ",tb2.J0011 as tb2_J0011"
        strSQL &= ",tb2.J0012 as tb2_J0012"
        strSQL &= ",tb2.J0013 as tb2_J0013"
        strSQL &= ",tb2.J0014 as tb2_J0014"
        strSQL &= ",tb2.J0015 as tb2_J0015"
        strSQL &= ",tb2.J0017 as tb2_J0017"
        strSQL &= ",tb2.J0018 as tb2_J0018"
        strSQL &= ",tb2.J0019 as tb2_J0019"
        strSQL &= " from JISYFINP3 as tb1"
        ' Because the join is inner and covers all three keys, a JISYFINP3 row with no JISY08F21A
        ' row in the DIV range is never touched. One JISYFINP3 row can meet up to nine DIV rows,
        ' and each of them yields its own UPDATE against that same row.
        strSQL &= " inner join JISY08F21A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The nine DIV values 19 to 27 line up with the nine slots 01 to 09 written below; a DIV
        ' outside this range would match none of the If tests and would only reset NENDO.
        strSQL &= " where tb2.DIV between 19 and 27"
        ' The year is compared as text, with every single quote doubled so it cannot close the
        ' literal early. The code on the next line is appended as its plain ToString form without
        ' quotes, so it is compared as a number.
        strSQL &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        strSQL &= " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Sorting by DIV makes the updates for one key run in slot order 01, 02 and so on. If two
        ' source rows share a DIV for the same key, the one read later overwrites the earlier
        ' value in that slot.
        strSQL &= " order by tb2.DIV;"
        Try
            ' The reader stays open for the whole loop, because each UPDATE is built from the
            ' current row, and it is released in the Finally block.
            rcd = db.ExecuteSql2(strSQL, -1)

            ' When no rows match, nothing is written and the function still reports True.
            If rcd.HasRows Then

                Do Until rcd.Read = False

                    ' strSQL is reused: each row starts a fresh statement here, discarding the
                    ' select text and the previous row's UPDATE.
                    strSQL = "UPDATE JISYFINP3 SET "

                    ' NENDO is set to its own value so that the SET list always has a first item.
                    ' Every assignment that follows can then begin with a comma, whichever DIV the
                    ' row carries.
                    strSQL += " NENDO" & " =  " & "'" + Replace(rcd("tb1_NENDO").ToString, "'", "''") + "'"

                    ' Slot rule for the J3010 group: DIV 23 gives 23 minus 18 = 5, so J0010 goes
                    ' to J301005. These values are quoted as text, so an empty source value is
                    ' stored as an empty string rather than NULL.
                    If rcd("tb2_DIV") = 19 Then
                        strSQL += ",J301001 =  " & "'" + Replace(rcd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rcd("tb2_DIV") = 20 Then
                        strSQL += ",J301002 =  " & "'" + Replace(rcd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rcd("tb2_DIV") = 21 Then
                        strSQL += ",J301003 =  " & "'" + Replace(rcd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rcd("tb2_DIV") = 22 Then
                        strSQL += ",J301004 =  " & "'" + Replace(rcd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rcd("tb2_DIV") = 23 Then
                        strSQL += ",J301005 =  " & "'" + Replace(rcd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rcd("tb2_DIV") = 24 Then
                        strSQL += ",J301006 =  " & "'" + Replace(rcd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rcd("tb2_DIV") = 25 Then
                        strSQL += ",J301007 =  " & "'" + Replace(rcd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rcd("tb2_DIV") = 26 Then
                        strSQL += ",J301008 =  " & "'" + Replace(rcd("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rcd("tb2_DIV") = 27 Then
                        strSQL += ",J301009 =  " & "'" + Replace(rcd("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos records where the text assignment ends. The NULL rewrite further
                    ' down only looks at the part after this point, which keeps the quoted J3010
                    ' assignment out of it.
                    Dim nullPos As Integer = strSQL.Length
                    ' From here on the values are written without quotes, as numbers. A NULL
                    ' source value reads back as DBNull, whose ToString is an empty string,
                    ' leaving an assignment such as "J301101 =  " with nothing after it until the
                    ' rewrite fills in NULL.
                    If rcd("tb2_DIV") = 19 Then
                        strSQL += ",J301101 =  " & rcd("tb2_J0011").ToString
                    End If
                    If rcd("tb2_DIV") = 20 Then
                        strSQL += ",J301102 =  " & rcd("tb2_J0011").ToString
                    End If
                    If rcd("tb2_DIV") = 21 Then
                        strSQL += ",J301103 =  " & rcd("tb2_J0011").ToString
                    End If
                    If rcd("tb2_DIV") = 22 Then
                        strSQL += ",J301104 =  " & rcd("tb2_J0011").ToString
                    End If
                    If rcd("tb2_DIV") = 23 Then
                        strSQL += ",J301105 =  " & rcd("tb2_J0011").ToString
                    End If
                    If rcd("tb2_DIV") = 24 Then
                        strSQL += ",J301106 =  " & rcd("tb2_J0011").ToString
                    End If
                    If rcd("tb2_DIV") = 25 Then
                        strSQL += ",J301107 =  " & rcd("tb2_J0011").ToString
                    End If
                    If rcd("tb2_DIV") = 26 Then
                        strSQL += ",J301108 =  " & rcd("tb2_J0011").ToString
                    End If
                    If rcd("tb2_DIV") = 27 Then
                        strSQL += ",J301109 =  " & rcd("tb2_J0011").ToString
                    End If

                    ' Same slot rule as above, here applied to J0012 and the J3012 group: DIV 19
                    ' writes J301201 and DIV 27 writes J301209.
                    If rcd("tb2_DIV") = 19 Then
                        strSQL += ",J301201 =  " & rcd("tb2_J0012").ToString
                    End If
                    If rcd("tb2_DIV") = 20 Then
                        strSQL += ",J301202 =  " & rcd("tb2_J0012").ToString
                    End If
                    If rcd("tb2_DIV") = 21 Then
                        strSQL += ",J301203 =  " & rcd("tb2_J0012").ToString
                    End If
                    If rcd("tb2_DIV") = 22 Then
                        strSQL += ",J301204 =  " & rcd("tb2_J0012").ToString
                    End If
                    If rcd("tb2_DIV") = 23 Then
                        strSQL += ",J301205 =  " & rcd("tb2_J0012").ToString
                    End If
                    If rcd("tb2_DIV") = 24 Then
                        strSQL += ",J301206 =  " & rcd("tb2_J0012").ToString
                    End If
                    If rcd("tb2_DIV") = 25 Then
                        strSQL += ",J301207 =  " & rcd("tb2_J0012").ToString
                    End If
                    If rcd("tb2_DIV") = 26 Then
                        strSQL += ",J301208 =  " & rcd("tb2_J0012").ToString
                    End If
                    If rcd("tb2_DIV") = 27 Then
                        strSQL += ",J301209 =  " & rcd("tb2_J0012").ToString
                    End If

                    If rcd("tb2_DIV") = 19 Then
                        strSQL += ",J301301 =  " & rcd("tb2_J0013").ToString
                    End If
                    If rcd("tb2_DIV") = 20 Then
                        strSQL += ",J301302 =  " & rcd("tb2_J0013").ToString
                    End If
                    If rcd("tb2_DIV") = 21 Then
                        strSQL += ",J301303 =  " & rcd("tb2_J0013").ToString
                    End If
                    If rcd("tb2_DIV") = 22 Then
                        strSQL += ",J301304 =  " & rcd("tb2_J0013").ToString
                    End If
                    If rcd("tb2_DIV") = 23 Then
                        strSQL += ",J301305 =  " & rcd("tb2_J0013").ToString
                    End If
                    If rcd("tb2_DIV") = 24 Then
                        strSQL += ",J301306 =  " & rcd("tb2_J0013").ToString
                    End If
                    If rcd("tb2_DIV") = 25 Then
                        strSQL += ",J301307 =  " & rcd("tb2_J0013").ToString
                    End If
                    If rcd("tb2_DIV") = 26 Then
                        strSQL += ",J301308 =  " & rcd("tb2_J0013").ToString
                    End If
                    If rcd("tb2_DIV") = 27 Then
                        strSQL += ",J301309 =  " & rcd("tb2_J0013").ToString
                    End If

                    If rcd("tb2_DIV") = 19 Then
                        strSQL += ",J301401 =  " & rcd("tb2_J0014").ToString
                    End If
                    If rcd("tb2_DIV") = 20 Then
                        strSQL += ",J301402 =  " & rcd("tb2_J0014").ToString
                    End If
                    If rcd("tb2_DIV") = 21 Then
                        strSQL += ",J301403 =  " & rcd("tb2_J0014").ToString
                    End If
                    If rcd("tb2_DIV") = 22 Then
                        strSQL += ",J301404 =  " & rcd("tb2_J0014").ToString
                    End If
                    If rcd("tb2_DIV") = 23 Then
                        strSQL += ",J301405 =  " & rcd("tb2_J0014").ToString
                    End If
                    If rcd("tb2_DIV") = 24 Then
                        strSQL += ",J301406 =  " & rcd("tb2_J0014").ToString
                    End If
                    If rcd("tb2_DIV") = 25 Then
                        strSQL += ",J301407 =  " & rcd("tb2_J0014").ToString
                    End If
                    If rcd("tb2_DIV") = 26 Then
                        strSQL += ",J301408 =  " & rcd("tb2_J0014").ToString
                    End If
                    If rcd("tb2_DIV") = 27 Then
                        strSQL += ",J301409 =  " & rcd("tb2_J0014").ToString
                    End If

                    ' J0015 fills the J3015 group; only slots 01 to 09 are ever set, so slots 10
                    ' to 15 of each group keep whatever they held before.
                    If rcd("tb2_DIV") = 19 Then
                        strSQL += ",J301501 =  " & rcd("tb2_J0015").ToString
                    End If
                    If rcd("tb2_DIV") = 20 Then
                        strSQL += ",J301502 =  " & rcd("tb2_J0015").ToString
                    End If
                    If rcd("tb2_DIV") = 21 Then
                        strSQL += ",J301503 =  " & rcd("tb2_J0015").ToString
                    End If
                    If rcd("tb2_DIV") = 22 Then
                        strSQL += ",J301504 =  " & rcd("tb2_J0015").ToString
                    End If
                    If rcd("tb2_DIV") = 23 Then
                        strSQL += ",J301505 =  " & rcd("tb2_J0015").ToString
                    End If
                    If rcd("tb2_DIV") = 24 Then
                        strSQL += ",J301506 =  " & rcd("tb2_J0015").ToString
                    End If
                    If rcd("tb2_DIV") = 25 Then
                        strSQL += ",J301507 =  " & rcd("tb2_J0015").ToString
                    End If
                    If rcd("tb2_DIV") = 26 Then
                        strSQL += ",J301508 =  " & rcd("tb2_J0015").ToString
                    End If
                    If rcd("tb2_DIV") = 27 Then
                        strSQL += ",J301509 =  " & rcd("tb2_J0015").ToString
                    End If

                    ' The J3016 group is skipped, so after J3015 the next group filled is J3017,
                    ' taken from J0017.
                    If rcd("tb2_DIV") = 19 Then
                        strSQL += ",J301701 =  " & rcd("tb2_J0017").ToString
                    End If
                    If rcd("tb2_DIV") = 20 Then
                        strSQL += ",J301702 =  " & rcd("tb2_J0017").ToString
                    End If
                    If rcd("tb2_DIV") = 21 Then
                        strSQL += ",J301703 =  " & rcd("tb2_J0017").ToString
                    End If
                    If rcd("tb2_DIV") = 22 Then
                        strSQL += ",J301704 =  " & rcd("tb2_J0017").ToString
                    End If
                    If rcd("tb2_DIV") = 23 Then
                        strSQL += ",J301705 =  " & rcd("tb2_J0017").ToString
                    End If
                    If rcd("tb2_DIV") = 24 Then
                        strSQL += ",J301706 =  " & rcd("tb2_J0017").ToString
                    End If
                    If rcd("tb2_DIV") = 25 Then
                        strSQL += ",J301707 =  " & rcd("tb2_J0017").ToString
                    End If
                    If rcd("tb2_DIV") = 26 Then
                        strSQL += ",J301708 =  " & rcd("tb2_J0017").ToString
                    End If
                    If rcd("tb2_DIV") = 27 Then
                        strSQL += ",J301709 =  " & rcd("tb2_J0017").ToString
                    End If

                    If rcd("tb2_DIV") = 19 Then
                        strSQL += ",J301801 =  " & rcd("tb2_J0018").ToString
                    End If
                    If rcd("tb2_DIV") = 20 Then
                        strSQL += ",J301802 =  " & rcd("tb2_J0018").ToString
                    End If
                    If rcd("tb2_DIV") = 21 Then
                        strSQL += ",J301803 =  " & rcd("tb2_J0018").ToString
                    End If
                    If rcd("tb2_DIV") = 22 Then
                        strSQL += ",J301804 =  " & rcd("tb2_J0018").ToString
                    End If
                    If rcd("tb2_DIV") = 23 Then
                        strSQL += ",J301805 =  " & rcd("tb2_J0018").ToString
                    End If
                    If rcd("tb2_DIV") = 24 Then
                        strSQL += ",J301806 =  " & rcd("tb2_J0018").ToString
                    End If
                    If rcd("tb2_DIV") = 25 Then
                        strSQL += ",J301807 =  " & rcd("tb2_J0018").ToString
                    End If
                    If rcd("tb2_DIV") = 26 Then
                        strSQL += ",J301808 =  " & rcd("tb2_J0018").ToString
                    End If
                    If rcd("tb2_DIV") = 27 Then
                        strSQL += ",J301809 =  " & rcd("tb2_J0018").ToString
                    End If

                    ' The J3019 group is appended last, so its assignment ends the SET list. That
                    ' is why the rewrite below adds a trailing comma first: otherwise an empty
                    ' value in this final position would not match the "=  ," pattern.
                    If rcd("tb2_DIV") = 19 Then
                        strSQL += ",J301901 =  " & rcd("tb2_J0019").ToString
                    End If
                    If rcd("tb2_DIV") = 20 Then
                        strSQL += ",J301902 =  " & rcd("tb2_J0019").ToString
                    End If
                    If rcd("tb2_DIV") = 21 Then
                        strSQL += ",J301903 =  " & rcd("tb2_J0019").ToString
                    End If
                    If rcd("tb2_DIV") = 22 Then
                        strSQL += ",J301904 =  " & rcd("tb2_J0019").ToString
                    End If
                    If rcd("tb2_DIV") = 23 Then
                        strSQL += ",J301905 =  " & rcd("tb2_J0019").ToString
                    End If
                    If rcd("tb2_DIV") = 24 Then
                        strSQL += ",J301906 =  " & rcd("tb2_J0019").ToString
                    End If
                    If rcd("tb2_DIV") = 25 Then
                        strSQL += ",J301907 =  " & rcd("tb2_J0019").ToString
                    End If
                    If rcd("tb2_DIV") = 26 Then
                        strSQL += ",J301908 =  " & rcd("tb2_J0019").ToString
                    End If
                    If rcd("tb2_DIV") = 27 Then
                        strSQL += ",J301909 =  " & rcd("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQL = strSQL.Substring(0, nullPos) & (strSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' Trace of the rewrite just above: the tail ",J301101 =  ,J301201 =  5" gets a
                    ' comma appended, "=  ," becomes "=  NULL,", and TrimEnd removes the added
                    ' comma, giving ",J301101 =  NULL,J301201 =  5". The WHERE clause then targets
                    ' the current row's keys, with NENDO quoted and TCD and HCD appended as they
                    ' stand.
                    strSQL += " where NENDO = " & "'" & Replace(rcd("tb1_NENDO").ToString, "'", "''") & "'"
                    strSQL += " and TCD = " & rcd("tb1_TCD")
                    strSQL += " and HCD = " & rcd("tb1_HCD") & ";"

                    ' Each statement is run at once, before the next row is read, so every DIV row
                    ' for a key updates that key separately.
                    db.ExecuteSql(strSQL, -1)

                Loop

            End If

            ' This is reached only after every row has been read and written, including the case
            ' where no row matched.
            J07025FS7 = True

        Catch ex As Exception
            ' The original exception is kept as the inner exception and its message is prefixed
            ' with the method name, so the log shows which statement failed.
            Throw New Exception("J07025FS7 " & ex.Message, ex)
        Finally
            ' The reader is released on success and on failure. The null check covers a failure
            ' inside ExecuteSql2, where rcd was never assigned.
            If rcd IsNot Nothing Then
                rcd.Dispose()
            End If
        End Try
    End Function

End Class
