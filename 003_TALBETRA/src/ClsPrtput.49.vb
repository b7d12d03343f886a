' Copies values from JISY08F21D rows into the matching JISYFINP3 rows for the year held in gﾈﾝﾄﾞ
' and the TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, using each source row's DIV to choose which column slot it
' fills. J07023FS7 reads the joined rows through db.ExecuteSql2 and builds one UPDATE statement
' per row by string concatenation. It runs each statement through db.ExecuteSql before reading the
' next row. DIV 19 to 27 selects slot 01 to 09, and nine source columns land in the nine target
' columns of that slot. The class members gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and db are read when the method
' runs, so they must already hold the wanted key and connection.
Option Explicit On

Imports System
Imports System.Data.Odbc

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class ClsPrtput

    ''' <summary>
    ''' The function returns True both when rows were copied and when the query found none. Any
    ''' failure surfaces as a thrown exception, so the False assigned at the start is never the
    ''' value a caller gets back.
    ''' </summary>
    Public Function J07023FS7() As Boolean

        ' The reader is declared outside the Try so the Finally block can reach it. It starts as
        ' Nothing so that block can tell whether ExecuteSql2 ever returned a reader.
        Dim dcls As OdbcDataReader = Nothing

        J07023FS7 = False

        Dim sSQL As String

        ' Every selected column gets an alias prefixed with tb1_ or tb2_, because both tables
        ' carry NENDO, TCD and HCD. Without the prefixes the reader could not tell the two tables'
        ' values apart by name. The loop reads tb1 only through tb1_NENDO, tb1_TCD and tb1_HCD,
        ' which form the key of the row it updates.
        sSQL = "select "
        sSQL = sSQL & " tb1.NENDO as tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD as tb1_TCD"
        sSQL = sSQL & ",tb1.HCD as tb1_HCD"
        sSQL = sSQL & ",tb1.J301001 as tb1_J301001"
        sSQL = sSQL & ",tb1.J301002 as tb1_J301002"
        sSQL = sSQL & ",tb1.J301003 as tb1_J301003"
        sSQL = sSQL & ",tb1.J301004 as tb1_J301004"
        sSQL = sSQL & ",tb1.J301005 as tb1_J301005"
        sSQL = sSQL & ",tb1.J301006 as tb1_J301006"
        sSQL = sSQL & ",tb1.J301007 as tb1_J301007"
        sSQL = sSQL & ",tb1.J301008 as tb1_J301008"
        sSQL = sSQL & ",tb1.J301009 as tb1_J301009"
        sSQL = sSQL & ",tb1.J301010 as tb1_J301010"
        sSQL = sSQL & ",tb1.J301011 as tb1_J301011"
        sSQL = sSQL & ",tb1.J301012 as tb1_J301012"
        sSQL = sSQL & ",tb1.J301013 as tb1_J301013"
        sSQL = sSQL & ",tb1.J301014 as tb1_J301014"
        sSQL = sSQL & ",tb1.J301015 as tb1_J301015"

        sSQL = sSQL & ",tb1.J301101 as tb1_J301101"
        sSQL = sSQL & ",tb1.J301102 as tb1_J301102"
        sSQL = sSQL & ",tb1.J301103 as tb1_J301103"
        sSQL = sSQL & ",tb1.J301104 as tb1_J301104"
        sSQL = sSQL & ",tb1.J301105 as tb1_J301105"
        sSQL = sSQL & ",tb1.J301106 as tb1_J301106"
        sSQL = sSQL & ",tb1.J301107 as tb1_J301107"
        sSQL = sSQL & ",tb1.J301108 as tb1_J301108"
        sSQL = sSQL & ",tb1.J301109 as tb1_J301109"
        sSQL = sSQL & ",tb1.J301110 as tb1_J301110"
        sSQL = sSQL & ",tb1.J301111 as tb1_J301111"
        sSQL = sSQL & ",tb1.J301112 as tb1_J301112"
        sSQL = sSQL & ",tb1.J301113 as tb1_J301113"
        sSQL = sSQL & ",tb1.J301114 as tb1_J301114"
        sSQL = sSQL & ",tb1.J301115 as tb1_J301115"

        sSQL = sSQL & ",tb1.J301201 as tb1_J301201"
        sSQL = sSQL & ",tb1.J301202 as tb1_J301202"
        sSQL = sSQL & ",tb1.J301203 as tb1_J301203"
        sSQL = sSQL & ",tb1.J301204 as tb1_J301204"
        sSQL = sSQL & ",tb1.J301205 as tb1_J301205"
        sSQL = sSQL & ",tb1.J301206 as tb1_J301206"
        sSQL = sSQL & ",tb1.J301207 as tb1_J301207"
        sSQL = sSQL & ",tb1.J301208 as tb1_J301208"
        sSQL = sSQL & ",tb1.J301209 as tb1_J301209"
        sSQL = sSQL & ",tb1.J301210 as tb1_J301210"
        sSQL = sSQL & ",tb1.J301211 as tb1_J301211"
        sSQL = sSQL & ",tb1.J301212 as tb1_J301212"
        sSQL = sSQL & ",tb1.J301213 as tb1_J301213"
        sSQL = sSQL & ",tb1.J301214 as tb1_J301214"
        sSQL = sSQL & ",tb1.J301215 as tb1_J301215"

        sSQL = sSQL & ",tb1.J301301 as tb1_J301301"
        sSQL = sSQL & ",tb1.J301302 as tb1_J301302"
        sSQL = sSQL & ",tb1.J301303 as tb1_J301303"
        sSQL = sSQL & ",tb1.J301304 as tb1_J301304"
        sSQL = sSQL & ",tb1.J301305 as tb1_J301305"
        sSQL = sSQL & ",tb1.J301306 as tb1_J301306"
        sSQL = sSQL & ",tb1.J301307 as tb1_J301307"
        sSQL = sSQL & ",tb1.J301308 as tb1_J301308"
        sSQL = sSQL & ",tb1.J301309 as tb1_J301309"
        sSQL = sSQL & ",tb1.J301310 as tb1_J301310"
        sSQL = sSQL & ",tb1.J301311 as tb1_J301311"
        sSQL = sSQL & ",tb1.J301312 as tb1_J301312"
        sSQL = sSQL & ",tb1.J301313 as tb1_J301313"
        sSQL = sSQL & ",tb1.J301314 as tb1_J301314"
        sSQL = sSQL & ",tb1.J301315 as tb1_J301315"

        sSQL = sSQL & ",tb1.J301401 as tb1_J301401"
        sSQL = sSQL & ",tb1.J301402 as tb1_J301402"
        sSQL = sSQL & ",tb1.J301403 as tb1_J301403"
        sSQL = sSQL & ",tb1.J301404 as tb1_J301404"
        sSQL = sSQL & ",tb1.J301405 as tb1_J301405"
        sSQL = sSQL & ",tb1.J301406 as tb1_J301406"
        sSQL = sSQL & ",tb1.J301407 as tb1_J301407"
        sSQL = sSQL & ",tb1.J301408 as tb1_J301408"
        sSQL = sSQL & ",tb1.J301409 as tb1_J301409"
        sSQL = sSQL & ",tb1.J301410 as tb1_J301410"
        sSQL = sSQL & ",tb1.J301411 as tb1_J301411"
        sSQL = sSQL & ",tb1.J301412 as tb1_J301412"
        sSQL = sSQL & ",tb1.J301413 as tb1_J301413"
        sSQL = sSQL & ",tb1.J301414 as tb1_J301414"
        sSQL = sSQL & ",tb1.J301415 as tb1_J301415"

        sSQL = sSQL & ",tb1.J301501 as tb1_J301501"
        sSQL = sSQL & ",tb1.J301502 as tb1_J301502"
        sSQL = sSQL & ",tb1.J301503 as tb1_J301503"
        sSQL = sSQL & ",tb1.J301504 as tb1_J301504"
        sSQL = sSQL & ",tb1.J301505 as tb1_J301505"
        sSQL = sSQL & ",tb1.J301506 as tb1_J301506"
        sSQL = sSQL & ",tb1.J301507 as tb1_J301507"
        sSQL = sSQL & ",tb1.J301508 as tb1_J301508"
        sSQL = sSQL & ",tb1.J301509 as tb1_J301509"
        sSQL = sSQL & ",tb1.J301510 as tb1_J301510"
        sSQL = sSQL & ",tb1.J301511 as tb1_J301511"
        sSQL = sSQL & ",tb1.J301512 as tb1_J301512"
        sSQL = sSQL & ",tb1.J301513 as tb1_J301513"
        sSQL = sSQL & ",tb1.J301514 as tb1_J301514"
        sSQL = sSQL & ",tb1.J301515 as tb1_J301515"

        sSQL = sSQL & ",tb1.J301701 as tb1_J301701"
        sSQL = sSQL & ",tb1.J301702 as tb1_J301702"
        sSQL = sSQL & ",tb1.J301703 as tb1_J301703"
        sSQL = sSQL & ",tb1.J301704 as tb1_J301704"
        sSQL = sSQL & ",tb1.J301705 as tb1_J301705"
        sSQL = sSQL & ",tb1.J301706 as tb1_J301706"
        sSQL = sSQL & ",tb1.J301707 as tb1_J301707"
        sSQL = sSQL & ",tb1.J301708 as tb1_J301708"
        sSQL = sSQL & ",tb1.J301709 as tb1_J301709"
        sSQL = sSQL & ",tb1.J301710 as tb1_J301710"
        sSQL = sSQL & ",tb1.J301711 as tb1_J301711"
        sSQL = sSQL & ",tb1.J301712 as tb1_J301712"
        sSQL = sSQL & ",tb1.J301713 as tb1_J301713"
        sSQL = sSQL & ",tb1.J301714 as tb1_J301714"
        sSQL = sSQL & ",tb1.J301715 as tb1_J301715"

        sSQL = sSQL & ",tb1.J301801 as tb1_J301801"
        sSQL = sSQL & ",tb1.J301802 as tb1_J301802"
        sSQL = sSQL & ",tb1.J301803 as tb1_J301803"
        sSQL = sSQL & ",tb1.J301804 as tb1_J301804"
        sSQL = sSQL & ",tb1.J301805 as tb1_J301805"
        sSQL = sSQL & ",tb1.J301806 as tb1_J301806"
        sSQL = sSQL & ",tb1.J301807 as tb1_J301807"
        sSQL = sSQL & ",tb1.J301808 as tb1_J301808"
        sSQL = sSQL & ",tb1.J301809 as tb1_J301809"
        sSQL = sSQL & ",tb1.J301810 as tb1_J301810"
        sSQL = sSQL & ",tb1.J301811 as tb1_J301811"
        sSQL = sSQL & ",tb1.J301812 as tb1_J301812"
        sSQL = sSQL & ",tb1.J301813 as tb1_J301813"
        sSQL = sSQL & ",tb1.J301814 as tb1_J301814"
        sSQL = sSQL & ",tb1.J301815 as tb1_J301815"

        sSQL = sSQL & ",tb1.J301901 as tb1_J301901"
        sSQL = sSQL & ",tb1.J301902 as tb1_J301902"
        sSQL = sSQL & ",tb1.J301903 as tb1_J301903"
        sSQL = sSQL & ",tb1.J301904 as tb1_J301904"
        sSQL = sSQL & ",tb1.J301905 as tb1_J301905"
        sSQL = sSQL & ",tb1.J301906 as tb1_J301906"
        sSQL = sSQL & ",tb1.J301907 as tb1_J301907"
        sSQL = sSQL & ",tb1.J301908 as tb1_J301908"
        sSQL = sSQL & ",tb1.J301909 as tb1_J301909"
        sSQL = sSQL & ",tb1.J301910 as tb1_J301910"
        sSQL = sSQL & ",tb1.J301911 as tb1_J301911"
        sSQL = sSQL & ",tb1.J301912 as tb1_J301912"
        sSQL = sSQL & ",tb1.J301913 as tb1_J301913"
        sSQL = sSQL & ",tb1.J301914 as tb1_J301914"
        sSQL = sSQL & ",tb1.J301915 as tb1_J301915"

        ' tb2_DIV selects the target slot. The nine value columns read below are J0010 to J0015
        ' and J0017 to J0019; each is copied into the same-numbered J301x column of that slot.
        sSQL = sSQL & ",tb2.DIV as tb2_DIV"
        '分類１
        sSQL = sSQL & ",tb2.J0010 as tb2_J0010"
        sSQL = sSQL & ",tb2.J0011 as tb2_J0011"
        sSQL = sSQL & ",tb2.J0012 as tb2_J0012"
        sSQL = sSQL & ",tb2.J0013 as tb2_J0013"
        sSQL = sSQL & ",tb2.J0014 as tb2_J0014"
        sSQL = sSQL & ",tb2.J0015 as tb2_J0015"
        sSQL = sSQL & ",tb2.J0017 as tb2_J0017"
        sSQL = sSQL & ",tb2.J0018 as tb2_J0018"
        sSQL = sSQL & ",tb2.J0019 as tb2_J0019"

        ' The column list ends here, so the FROM clause starts with a space rather than a comma.
        sSQL = sSQL & " from JISYFINP3 as tb1"
        ' The join uses all three key columns. One JISYFINP3 row can therefore pair with several
        ' JISY08F21D rows, one per DIV, and each pairing produces its own UPDATE that fills a
        ' different slot of the same target row.
        sSQL = sSQL & " inner join JISY08F21D as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN includes both ends, giving exactly the nine values 19 to 27, one for each branch
        ' in every group of If blocks below.
        sSQL = sSQL & " where tb2.DIV between 19 and 27"
        ' The year goes into the SQL as a quoted literal with each single quote doubled, so a
        ' value O'X becomes 'O''X'. The TCD value is inserted unquoted as plain text. Ordering by
        ' DIV means the updates for one key run slot 01 first and slot 09 last. If two source rows
        ' share the same key and DIV, the later UPDATE overwrites the earlier one, and the query
        ' does not fix which of them runs later.
        sSQL = sSQL & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try

            ' The reader stays open for the whole loop. Each UPDATE below is sent through the same
            ' db object while the reader is still positioned on the current row.
            dcls = db.ExecuteSql2(sSQL, -1)

            ' With no joined rows the loop is skipped, nothing is written, and the method still
            ' returns True.
            If dcls.HasRows Then
                While dcls.Read

                    ' A fresh statement is built for every row, so the assignments for one DIV
                    ' never carry over into the next row's update.
                    Dim sSQLU As String = "UPDATE JISYFINP3 SET "

                    ' Assigning NENDO its own value gives the SET list a first item. That lets
                    ' every assignment added below begin with a comma, whichever DIV the row has.
                    sSQLU += " NENDO =  " & "'" + Replace(dcls("tb1_NENDO").ToString, "'", "''") + "'"

                    '19
                    If dcls("tb2_DIV") = 19 Then
                        ' The J0010 value is the only one written as a quoted text literal, with
                        ' quotes doubled. A NULL source value renders through ToString as an empty
                        ' string, so it is stored as '' rather than NULL. For example, DIV 19 with
                        ' J0010 = A'B appends ,J301001 =  'A''B'.
                        sSQLU += ",J301001 =  " & "'" + Replace(dcls("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' Within each group the target column's last two digits are DIV minus 18. DIV
                    ' 20 writes slot 02 and DIV 27 writes slot 09, so exactly one branch per group
                    ' fires for any DIV the query can return.
                    If dcls("tb2_DIV") = 20 Then
                        sSQLU += ",J301002 =  " & "'" + Replace(dcls("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dcls("tb2_DIV") = 21 Then
                        sSQLU += ",J301003 =  " & "'" + Replace(dcls("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dcls("tb2_DIV") = 22 Then
                        sSQLU += ",J301004 =  " & "'" + Replace(dcls("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dcls("tb2_DIV") = 23 Then
                        sSQLU += ",J301005 =  " & "'" + Replace(dcls("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dcls("tb2_DIV") = 24 Then
                        sSQLU += ",J301006 =  " & "'" + Replace(dcls("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dcls("tb2_DIV") = 25 Then
                        sSQLU += ",J301007 =  " & "'" + Replace(dcls("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dcls("tb2_DIV") = 26 Then
                        sSQLU += ",J301008 =  " & "'" + Replace(dcls("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dcls("tb2_DIV") = 27 Then
                        sSQLU += ",J301009 =  " & "'" + Replace(dcls("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos marks where the quoted text assignment ends. The NULL rewrite below
                    ' starts at this point, so it never touches the text part, even if the quoted
                    ' text contains the same characters the rewrite searches for.
                    Dim nullPos As Integer = sSQLU.Length
                    '20
                    If dcls("tb2_DIV") = 19 Then
                        ' Numeric values are appended unquoted. When the source value is NULL,
                        ' ToString gives an empty string, which leaves a bare "=  " for the
                        ' rewrite below to turn into NULL. For example, DIV 23 with J0011 NULL and
                        ' J0012 = 4 first yields ,J301105 =  ,J301205 =  4; after the rewrite this
                        ' becomes ,J301105 =  NULL,J301205 =  4.
                        sSQLU += ",J301101 =  " & dcls("tb2_J0011").ToString
                    End If
                    If dcls("tb2_DIV") = 20 Then
                        sSQLU += ",J301102 =  " & dcls("tb2_J0011").ToString
                    End If
                    If dcls("tb2_DIV") = 21 Then
                        sSQLU += ",J301103 =  " & dcls("tb2_J0011").ToString
                    End If
                    If dcls("tb2_DIV") = 22 Then
                        sSQLU += ",J301104 =  " & dcls("tb2_J0011").ToString
                    End If
                    If dcls("tb2_DIV") = 23 Then
                        sSQLU += ",J301105 =  " & dcls("tb2_J0011").ToString
                    End If
                    If dcls("tb2_DIV") = 24 Then
                        sSQLU += ",J301106 =  " & dcls("tb2_J0011").ToString
                    End If
                    If dcls("tb2_DIV") = 25 Then
                        sSQLU += ",J301107 =  " & dcls("tb2_J0011").ToString
                    End If
                    If dcls("tb2_DIV") = 26 Then
                        sSQLU += ",J301108 =  " & dcls("tb2_J0011").ToString
                    End If
                    If dcls("tb2_DIV") = 27 Then
                        sSQLU += ",J301109 =  " & dcls("tb2_J0011").ToString
                    End If

                    '21
                    If dcls("tb2_DIV") = 19 Then
                        ' This group and each group after it repeat the same DIV-to-slot rule with
                        ' their own source column. Here J0012 fills J3012 followed by the slot
                        ' number.
                        sSQLU += ",J301201 =  " & dcls("tb2_J0012").ToString
                    End If
                    If dcls("tb2_DIV") = 20 Then
                        sSQLU += ",J301202 =  " & dcls("tb2_J0012").ToString
                    End If
                    If dcls("tb2_DIV") = 21 Then
                        sSQLU += ",J301203 =  " & dcls("tb2_J0012").ToString
                    End If
                    If dcls("tb2_DIV") = 22 Then
                        sSQLU += ",J301204 =  " & dcls("tb2_J0012").ToString
                    End If
                    If dcls("tb2_DIV") = 23 Then
                        sSQLU += ",J301205 =  " & dcls("tb2_J0012").ToString
                    End If
                    If dcls("tb2_DIV") = 24 Then
                        sSQLU += ",J301206 =  " & dcls("tb2_J0012").ToString
                    End If
                    If dcls("tb2_DIV") = 25 Then
                        sSQLU += ",J301207 =  " & dcls("tb2_J0012").ToString
                    End If
                    If dcls("tb2_DIV") = 26 Then
                        sSQLU += ",J301208 =  " & dcls("tb2_J0012").ToString
                    End If
                    If dcls("tb2_DIV") = 27 Then
                        sSQLU += ",J301209 =  " & dcls("tb2_J0012").ToString
                    End If

                    '22
                    If dcls("tb2_DIV") = 19 Then
                        sSQLU += ",J301301 =  " & dcls("tb2_J0013").ToString
                    End If
                    If dcls("tb2_DIV") = 20 Then
                        sSQLU += ",J301302 =  " & dcls("tb2_J0013").ToString
                    End If
                    If dcls("tb2_DIV") = 21 Then
                        sSQLU += ",J301303 =  " & dcls("tb2_J0013").ToString
                    End If
                    If dcls("tb2_DIV") = 22 Then
                        sSQLU += ",J301304 =  " & dcls("tb2_J0013").ToString
                    End If
                    If dcls("tb2_DIV") = 23 Then
                        sSQLU += ",J301305 =  " & dcls("tb2_J0013").ToString
                    End If
                    If dcls("tb2_DIV") = 24 Then
                        sSQLU += ",J301306 =  " & dcls("tb2_J0013").ToString
                    End If
                    If dcls("tb2_DIV") = 25 Then
                        sSQLU += ",J301307 =  " & dcls("tb2_J0013").ToString
                    End If
                    If dcls("tb2_DIV") = 26 Then
                        sSQLU += ",J301308 =  " & dcls("tb2_J0013").ToString
                    End If
                    If dcls("tb2_DIV") = 27 Then
                        sSQLU += ",J301309 =  " & dcls("tb2_J0013").ToString
                    End If

                    '23
                    If dcls("tb2_DIV") = 19 Then
                        sSQLU += ",J301401 =  " & dcls("tb2_J0014").ToString
                    End If
                    If dcls("tb2_DIV") = 20 Then
                        sSQLU += ",J301402 =  " & dcls("tb2_J0014").ToString
                    End If
                    If dcls("tb2_DIV") = 21 Then
                        sSQLU += ",J301403 =  " & dcls("tb2_J0014").ToString
                    End If
                    If dcls("tb2_DIV") = 22 Then
                        sSQLU += ",J301404 =  " & dcls("tb2_J0014").ToString
                    End If
                    If dcls("tb2_DIV") = 23 Then
                        sSQLU += ",J301405 =  " & dcls("tb2_J0014").ToString
                    End If
                    If dcls("tb2_DIV") = 24 Then
                        sSQLU += ",J301406 =  " & dcls("tb2_J0014").ToString
                    End If
                    If dcls("tb2_DIV") = 25 Then
                        sSQLU += ",J301407 =  " & dcls("tb2_J0014").ToString
                    End If
                    If dcls("tb2_DIV") = 26 Then
                        sSQLU += ",J301408 =  " & dcls("tb2_J0014").ToString
                    End If
                    If dcls("tb2_DIV") = 27 Then
                        sSQLU += ",J301409 =  " & dcls("tb2_J0014").ToString
                    End If

                    '24
                    If dcls("tb2_DIV") = 19 Then
                        ' J0015 feeds J3015 plus the slot; this is the last column before the
                        ' suffix skips 6 on both sides.
                        sSQLU += ",J301501 =  " & dcls("tb2_J0015").ToString
                    End If
                    If dcls("tb2_DIV") = 20 Then
                        sSQLU += ",J301502 =  " & dcls("tb2_J0015").ToString
                    End If
                    If dcls("tb2_DIV") = 21 Then
                        sSQLU += ",J301503 =  " & dcls("tb2_J0015").ToString
                    End If
                    If dcls("tb2_DIV") = 22 Then
                        sSQLU += ",J301504 =  " & dcls("tb2_J0015").ToString
                    End If
                    If dcls("tb2_DIV") = 23 Then
                        sSQLU += ",J301505 =  " & dcls("tb2_J0015").ToString
                    End If
                    If dcls("tb2_DIV") = 24 Then
                        sSQLU += ",J301506 =  " & dcls("tb2_J0015").ToString
                    End If
                    If dcls("tb2_DIV") = 25 Then
                        sSQLU += ",J301507 =  " & dcls("tb2_J0015").ToString
                    End If
                    If dcls("tb2_DIV") = 26 Then
                        sSQLU += ",J301508 =  " & dcls("tb2_J0015").ToString
                    End If
                    If dcls("tb2_DIV") = 27 Then
                        sSQLU += ",J301509 =  " & dcls("tb2_J0015").ToString
                    End If

                    '25
                    If dcls("tb2_DIV") = 19 Then
                        ' The suffix moves from 5 to 7 on both the source and the target side, so
                        ' J0017 fills J3017 followed by the slot number.
                        sSQLU += ",J301701 =  " & dcls("tb2_J0017").ToString
                    End If
                    If dcls("tb2_DIV") = 20 Then
                        sSQLU += ",J301702 =  " & dcls("tb2_J0017").ToString
                    End If
                    If dcls("tb2_DIV") = 21 Then
                        sSQLU += ",J301703 =  " & dcls("tb2_J0017").ToString
                    End If
                    If dcls("tb2_DIV") = 22 Then
                        sSQLU += ",J301704 =  " & dcls("tb2_J0017").ToString
                    End If
                    If dcls("tb2_DIV") = 23 Then
                        sSQLU += ",J301705 =  " & dcls("tb2_J0017").ToString
                    End If
                    If dcls("tb2_DIV") = 24 Then
                        sSQLU += ",J301706 =  " & dcls("tb2_J0017").ToString
                    End If
                    If dcls("tb2_DIV") = 25 Then
                        sSQLU += ",J301707 =  " & dcls("tb2_J0017").ToString
                    End If
                    If dcls("tb2_DIV") = 26 Then
                        sSQLU += ",J301708 =  " & dcls("tb2_J0017").ToString
                    End If
                    If dcls("tb2_DIV") = 27 Then
                        sSQLU += ",J301709 =  " & dcls("tb2_J0017").ToString
                    End If

                    '26
                    If dcls("tb2_DIV") = 19 Then
                        sSQLU += ",J301801 =  " & dcls("tb2_J0018").ToString
                    End If
                    If dcls("tb2_DIV") = 20 Then
                        sSQLU += ",J301802 =  " & dcls("tb2_J0018").ToString
                    End If
                    If dcls("tb2_DIV") = 21 Then
                        sSQLU += ",J301803 =  " & dcls("tb2_J0018").ToString
                    End If
                    If dcls("tb2_DIV") = 22 Then
                        sSQLU += ",J301804 =  " & dcls("tb2_J0018").ToString
                    End If
                    If dcls("tb2_DIV") = 23 Then
                        sSQLU += ",J301805 =  " & dcls("tb2_J0018").ToString
                    End If
                    If dcls("tb2_DIV") = 24 Then
                        sSQLU += ",J301806 =  " & dcls("tb2_J0018").ToString
                    End If
                    If dcls("tb2_DIV") = 25 Then
                        sSQLU += ",J301807 =  " & dcls("tb2_J0018").ToString
                    End If
                    If dcls("tb2_DIV") = 26 Then
                        sSQLU += ",J301808 =  " & dcls("tb2_J0018").ToString
                    End If
                    If dcls("tb2_DIV") = 27 Then
                        sSQLU += ",J301809 =  " & dcls("tb2_J0018").ToString
                    End If

                    '27
                    If dcls("tb2_DIV") = 19 Then
                        ' This last group ends the assignment list. The NULL rewrite that follows
                        ' relies on every numeric assignment having the form ",column =  value",
                        ' with exactly two spaces after the equals sign.
                        sSQLU += ",J301901 =  " & dcls("tb2_J0019").ToString
                    End If
                    If dcls("tb2_DIV") = 20 Then
                        sSQLU += ",J301902 =  " & dcls("tb2_J0019").ToString
                    End If
                    If dcls("tb2_DIV") = 21 Then
                        sSQLU += ",J301903 =  " & dcls("tb2_J0019").ToString
                    End If
                    If dcls("tb2_DIV") = 22 Then
                        sSQLU += ",J301904 =  " & dcls("tb2_J0019").ToString
                    End If
                    If dcls("tb2_DIV") = 23 Then
                        sSQLU += ",J301905 =  " & dcls("tb2_J0019").ToString
                    End If
                    If dcls("tb2_DIV") = 24 Then
                        sSQLU += ",J301906 =  " & dcls("tb2_J0019").ToString
                    End If
                    If dcls("tb2_DIV") = 25 Then
                        sSQLU += ",J301907 =  " & dcls("tb2_J0019").ToString
                    End If
                    If dcls("tb2_DIV") = 26 Then
                        sSQLU += ",J301908 =  " & dcls("tb2_J0019").ToString
                    End If
                    If dcls("tb2_DIV") = 27 Then
                        sSQLU += ",J301909 =  " & dcls("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sSQLU = sSQLU.Substring(0, nullPos) & (sSQLU.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The key values come from the joined row itself, so the update hits exactly
                    ' the JISYFINP3 row that produced it. The year is quoted with its quotes
                    ' doubled, while TCD and HCD are concatenated unquoted.
                    sSQLU += " where NENDO = '" & Replace(dcls("tb1_NENDO").ToString, "'", "''") & "' and TCD = " & dcls("tb1_TCD") & " and HCD = " & dcls("tb1_HCD") & ";"

                    ' Each row's update is sent before the next Read. If a later row fails, the
                    ' updates already sent for earlier rows are not undone by this method.
                    db.ExecuteSql(sSQLU, -1)

                End While

            End If

            ' This point is reached after every joined row has been processed, or immediately when
            ' there were none.
            Return True

        Catch ex As Exception
            ' The rethrown exception carries the method name as a prefix and keeps the original
            ' exception as its inner exception, so callers can still inspect the underlying
            ' database error.
            Throw New Exception("J07023FS7 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw. The Nothing check covers
            ' the case where ExecuteSql2 failed before returning a reader.
            If dcls IsNot Nothing Then
                dcls.Dispose()
            End If

        End Try

    End Function

End Class
