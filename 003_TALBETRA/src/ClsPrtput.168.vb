' Copies per-division values from JISY08KF711 into column groups of JISYFINP3. The rows are chosen
' by the KBN argument and by the class-level gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ values. One join query reads
' every matching pair of rows, keyed by NENDO, TCD and HCD, limited to DIV 31 to 45 and sorted by
' DIV. For each pair it builds and runs one UPDATE whose target columns depend on DIV, with empty
' numeric values written as NULL. The class members db, gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must already hold
' the intended connection and filter values, because the method reads them directly.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Math
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI

Partial Public Class ClsPrtput


#Region "事業所調査票様式７これから行うこと PDFデータUP"

    '**************************************************************************
    '機能      : 事業所調査票様式７これから行うこと PDFデータUP関数
    '返り値    : True  = 正常
    '            False = 異常
    '引き数    : g区分 : 1=抽出対象 2=対象外
    '機能説明  : 対象テーブル JISYFINP3
    '**************************************************************************
    Public Function J070111FS7(ByVal g区分 As String) As Boolean
        '------------------------------------------------------------
        ' 変数
        '------------------------------------------------------------
        Dim OdrData As OdbcDataReader = Nothing     'DataReader
        ' Result flag. It is set to True only after the read loop has finished with no exception;
        ' the Catch block rethrows, so a failure reaches the caller as an exception rather than as
        ' this False value.
        Dim rtn As Boolean = False

        ' The select statement is built by string concatenation. Every selected column gets a tb1_
        ' or tb2_ alias, so the reader is indexed by these aliases and never by the bare column
        ' names, which both joined tables share for NENDO, TCD and HCD.
        Dim SqlStr As String = ""

        ' The key columns NENDO, TCD and HCD from tb1 are read back later to form the WHERE clause
        ' of each UPDATE, so they must stay in this list under these exact aliases.
        SqlStr &= "select "
        SqlStr &= " tb1.NENDO as tb1_NENDO"
        SqlStr &= ",tb1.TCD as tb1_TCD"
        SqlStr &= ",tb1.HCD as tb1_HCD"

        ' The tb1 columns follow a pattern J30 + group digit + two-digit slot. Group 10 through 19
        ' (without 16) matches a source column J0010 to J0019 in tb2, and slot 01 to 15 matches
        ' DIV 31 to 45. For example, J301203 is group 12, slot 03, filled from J0012 when DIV is
        ' 33.
        SqlStr &= ",tb1.J301001 as tb1_J301001"
        SqlStr &= ",tb1.J301002 as tb1_J301002"
        SqlStr &= ",tb1.J301003 as tb1_J301003"
        SqlStr &= ",tb1.J301004 as tb1_J301004"
        SqlStr &= ",tb1.J301005 as tb1_J301005"
        SqlStr &= ",tb1.J301006 as tb1_J301006"
        SqlStr &= ",tb1.J301007 as tb1_J301007"
        SqlStr &= ",tb1.J301008 as tb1_J301008"
        SqlStr &= ",tb1.J301009 as tb1_J301009"
        SqlStr &= ",tb1.J301010 as tb1_J301010"
        SqlStr &= ",tb1.J301011 as tb1_J301011"
        SqlStr &= ",tb1.J301012 as tb1_J301012"
        SqlStr &= ",tb1.J301013 as tb1_J301013"
        SqlStr &= ",tb1.J301014 as tb1_J301014"
        SqlStr &= ",tb1.J301015 as tb1_J301015"

        SqlStr &= ",tb1.J301101 as tb1_J301101"
        SqlStr &= ",tb1.J301102 as tb1_J301102"
        SqlStr &= ",tb1.J301103 as tb1_J301103"
        SqlStr &= ",tb1.J301104 as tb1_J301104"
        SqlStr &= ",tb1.J301105 as tb1_J301105"
        SqlStr &= ",tb1.J301106 as tb1_J301106"
        SqlStr &= ",tb1.J301107 as tb1_J301107"
        SqlStr &= ",tb1.J301108 as tb1_J301108"
        SqlStr &= ",tb1.J301109 as tb1_J301109"
        SqlStr &= ",tb1.J301110 as tb1_J301110"
        SqlStr &= ",tb1.J301111 as tb1_J301111"
        SqlStr &= ",tb1.J301112 as tb1_J301112"
        SqlStr &= ",tb1.J301113 as tb1_J301113"
        SqlStr &= ",tb1.J301114 as tb1_J301114"
        SqlStr &= ",tb1.J301115 as tb1_J301115"

        SqlStr &= ",tb1.J301201 as tb1_J301201"
        SqlStr &= ",tb1.J301202 as tb1_J301202"
        SqlStr &= ",tb1.J301203 as tb1_J301203"
        SqlStr &= ",tb1.J301204 as tb1_J301204"
        SqlStr &= ",tb1.J301205 as tb1_J301205"
        SqlStr &= ",tb1.J301206 as tb1_J301206"
        SqlStr &= ",tb1.J301207 as tb1_J301207"
        SqlStr &= ",tb1.J301208 as tb1_J301208"
        SqlStr &= ",tb1.J301209 as tb1_J301209"
        SqlStr &= ",tb1.J301210 as tb1_J301210"
        SqlStr &= ",tb1.J301211 as tb1_J301211"
        SqlStr &= ",tb1.J301212 as tb1_J301212"
        SqlStr &= ",tb1.J301213 as tb1_J301213"
        SqlStr &= ",tb1.J301214 as tb1_J301214"
        SqlStr &= ",tb1.J301215 as tb1_J301215"

        SqlStr &= ",tb1.J301301 as tb1_J301301"
        SqlStr &= ",tb1.J301302 as tb1_J301302"
        SqlStr &= ",tb1.J301303 as tb1_J301303"
        SqlStr &= ",tb1.J301304 as tb1_J301304"
        SqlStr &= ",tb1.J301305 as tb1_J301305"
        SqlStr &= ",tb1.J301306 as tb1_J301306"
        SqlStr &= ",tb1.J301307 as tb1_J301307"
        SqlStr &= ",tb1.J301308 as tb1_J301308"
        SqlStr &= ",tb1.J301309 as tb1_J301309"
        SqlStr &= ",tb1.J301310 as tb1_J301310"
        SqlStr &= ",tb1.J301311 as tb1_J301311"
        SqlStr &= ",tb1.J301312 as tb1_J301312"
        SqlStr &= ",tb1.J301313 as tb1_J301313"
        SqlStr &= ",tb1.J301314 as tb1_J301314"
        SqlStr &= ",tb1.J301315 as tb1_J301315"

        SqlStr &= ",tb1.J301401 as tb1_J301401"
        SqlStr &= ",tb1.J301402 as tb1_J301402"
        SqlStr &= ",tb1.J301403 as tb1_J301403"
        SqlStr &= ",tb1.J301404 as tb1_J301404"
        SqlStr &= ",tb1.J301405 as tb1_J301405"
        SqlStr &= ",tb1.J301406 as tb1_J301406"
        SqlStr &= ",tb1.J301407 as tb1_J301407"
        SqlStr &= ",tb1.J301408 as tb1_J301408"
        SqlStr &= ",tb1.J301409 as tb1_J301409"
        SqlStr &= ",tb1.J301410 as tb1_J301410"
        SqlStr &= ",tb1.J301411 as tb1_J301411"
        SqlStr &= ",tb1.J301412 as tb1_J301412"
        SqlStr &= ",tb1.J301413 as tb1_J301413"
        SqlStr &= ",tb1.J301414 as tb1_J301414"
        SqlStr &= ",tb1.J301415 as tb1_J301415"

        SqlStr &= ",tb1.J301501 as tb1_J301501"
        SqlStr &= ",tb1.J301502 as tb1_J301502"
        SqlStr &= ",tb1.J301503 as tb1_J301503"
        SqlStr &= ",tb1.J301504 as tb1_J301504"
        SqlStr &= ",tb1.J301505 as tb1_J301505"
        SqlStr &= ",tb1.J301506 as tb1_J301506"
        SqlStr &= ",tb1.J301507 as tb1_J301507"
        SqlStr &= ",tb1.J301508 as tb1_J301508"
        SqlStr &= ",tb1.J301509 as tb1_J301509"
        SqlStr &= ",tb1.J301510 as tb1_J301510"
        SqlStr &= ",tb1.J301511 as tb1_J301511"
        SqlStr &= ",tb1.J301512 as tb1_J301512"
        SqlStr &= ",tb1.J301513 as tb1_J301513"
        SqlStr &= ",tb1.J301514 as tb1_J301514"
        SqlStr &= ",tb1.J301515 as tb1_J301515"

        SqlStr &= ",tb1.J301701 as tb1_J301701"
        SqlStr &= ",tb1.J301702 as tb1_J301702"
        SqlStr &= ",tb1.J301703 as tb1_J301703"
        SqlStr &= ",tb1.J301704 as tb1_J301704"
        SqlStr &= ",tb1.J301705 as tb1_J301705"
        SqlStr &= ",tb1.J301706 as tb1_J301706"
        SqlStr &= ",tb1.J301707 as tb1_J301707"
        SqlStr &= ",tb1.J301708 as tb1_J301708"
        SqlStr &= ",tb1.J301709 as tb1_J301709"
        SqlStr &= ",tb1.J301710 as tb1_J301710"
        SqlStr &= ",tb1.J301711 as tb1_J301711"
        SqlStr &= ",tb1.J301712 as tb1_J301712"
        SqlStr &= ",tb1.J301713 as tb1_J301713"
        SqlStr &= ",tb1.J301714 as tb1_J301714"
        SqlStr &= ",tb1.J301715 as tb1_J301715"

        SqlStr &= ",tb1.J301801 as tb1_J301801"
        SqlStr &= ",tb1.J301802 as tb1_J301802"
        SqlStr &= ",tb1.J301803 as tb1_J301803"
        SqlStr &= ",tb1.J301804 as tb1_J301804"
        SqlStr &= ",tb1.J301805 as tb1_J301805"
        SqlStr &= ",tb1.J301806 as tb1_J301806"
        SqlStr &= ",tb1.J301807 as tb1_J301807"
        SqlStr &= ",tb1.J301808 as tb1_J301808"
        SqlStr &= ",tb1.J301809 as tb1_J301809"
        SqlStr &= ",tb1.J301810 as tb1_J301810"
        SqlStr &= ",tb1.J301811 as tb1_J301811"
        SqlStr &= ",tb1.J301812 as tb1_J301812"
        SqlStr &= ",tb1.J301813 as tb1_J301813"
        SqlStr &= ",tb1.J301814 as tb1_J301814"
        SqlStr &= ",tb1.J301815 as tb1_J301815"

        SqlStr &= ",tb1.J301901 as tb1_J301901"
        SqlStr &= ",tb1.J301902 as tb1_J301902"
        SqlStr &= ",tb1.J301903 as tb1_J301903"
        SqlStr &= ",tb1.J301904 as tb1_J301904"
        SqlStr &= ",tb1.J301905 as tb1_J301905"
        SqlStr &= ",tb1.J301906 as tb1_J301906"
        SqlStr &= ",tb1.J301907 as tb1_J301907"
        SqlStr &= ",tb1.J301908 as tb1_J301908"
        SqlStr &= ",tb1.J301909 as tb1_J301909"
        SqlStr &= ",tb1.J301910 as tb1_J301910"
        SqlStr &= ",tb1.J301911 as tb1_J301911"
        SqlStr &= ",tb1.J301912 as tb1_J301912"
        SqlStr &= ",tb1.J301913 as tb1_J301913"
        SqlStr &= ",tb1.J301914 as tb1_J301914"
        SqlStr &= ",tb1.J301915 as tb1_J301915"

        ' These tb2 values are the ones copied into JISYFINP3. DIV picks the target slot. J0010 is
        ' written as a quoted string, and J0011 to J0015 and J0017 to J0019 are written unquoted.
        ' No J0016 column is selected or copied.
        SqlStr &= ",tb2.DIV as tb2_DIV"
        SqlStr &= ",tb2.J0010 as tb2_J0010"
        SqlStr &= ",tb2.J0011 as tb2_J0011"
        SqlStr &= ",tb2.J0012 as tb2_J0012"
        SqlStr &= ",tb2.J0013 as tb2_J0013"
        SqlStr &= ",tb2.J0014 as tb2_J0014"
        SqlStr &= ",tb2.J0015 as tb2_J0015"
        SqlStr &= ",tb2.J0017 as tb2_J0017"
        SqlStr &= ",tb2.J0018 as tb2_J0018"
        SqlStr &= ",tb2.J0019 as tb2_J0019"

        ' tb1 is the table being updated and tb2 supplies the values. The inner join keeps only
        ' key combinations that exist in both tables, so a JISYFINP3 row with no matching
        ' JISY08KF711 row is never touched.
        SqlStr &= " from JISYFINP3 as tb1"
        ' The join uses all three keys, NENDO, TCD and HCD. One tb1 row can therefore pair with
        ' several tb2 rows, one per DIV, and each pair produces its own UPDATE against the same
        ' tb1 row.
        SqlStr &= " inner join JISY08KF711 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The DIV range 31 to 45 is what guarantees that exactly one of the fifteen slot branches
        ' below matches each row. A DIV outside this range would add no slot columns and would
        ' only rewrite NENDO. g区分 has its single quotes doubled so it can sit inside a SQL string
        ' literal.
        SqlStr &= " where tb2.DIV between 31 and 45 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' gﾈﾝﾄﾞ is placed inside quotes as a string literal, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is placed
        ' unquoted, so its ToString text must form a valid numeric literal. Sorting by DIV makes
        ' the updates for one HCD run in slot order 01 to 15.
        SqlStr &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try

            ' ExecuteSql2 on the class-level db object returns the reader for the join. The reader
            ' stays open for the whole loop, and each UPDATE below is issued through the same db
            ' object while it is still open.
            OdrData = db.ExecuteSql2(SqlStr, -1)

            ' If no pair of rows matches, the loop is skipped. The method still reaches the
            ' success line and returns True, so a caller cannot tell "nothing to copy" apart from
            ' "copied everything".
            If OdrData.HasRows Then
                ' Each Read moves to the next joined row. Each row is handled on its own and
                ' yields exactly one UPDATE statement, run before the next row is read.
                while (OdrData.Read)

                    ' The UPDATE begins by setting NENDO to its own current value. This gives the
                    ' SET list a fixed first item, so every column added afterwards can start with
                    ' a comma whatever DIV is.
                    Dim SqlKousin As String 
                    SqlKousin = "UPDATE JISYFINP3 SET "
                    ' Values pulled from the reader go through ToString, so a DBNull becomes an
                    ' empty string. Here the value is quoted with its single quotes doubled,
                    ' giving for example NENDO =  'abc'.
                    SqlKousin += " NENDO =  " & "'" + Replace(OdrData("tb1_NENDO").ToString, "'", "''") + "'"

                    ' First group: J0010 is written as a quoted string into J3010 plus the slot.
                    ' DIV 31 gives slot 01 and DIV 45 gives slot 15, so the slot number is DIV
                    ' minus 30. An empty J0010 becomes '' rather than NULL, because this group
                    ' lies before nullPos.
                    if( OdrData("tb2_DIV") = 31) then 
                        SqlKousin += ",J301001 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    ' Only one of these comparisons can be true for a row. Each branch only
                    ' appends text, so their order does not change the result. Because Option
                    ' Strict is off, the DIV value from the reader is compared with each integer
                    ' late-bound.
                    if( OdrData("tb2_DIV") = 32) then 
                        SqlKousin += ",J301002 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    if( OdrData("tb2_DIV") = 33) then 
                        SqlKousin += ",J301003 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    if( OdrData("tb2_DIV") = 34) then 
                        SqlKousin += ",J301004 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    if( OdrData("tb2_DIV") = 35) then 
                        SqlKousin += ",J301005 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    if( OdrData("tb2_DIV") = 36) then 
                        SqlKousin += ",J301006 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    if( OdrData("tb2_DIV") = 37) then 
                        SqlKousin += ",J301007 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    if( OdrData("tb2_DIV") = 38) then 
                        SqlKousin += ",J301008 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    if( OdrData("tb2_DIV") = 39) then 
                        SqlKousin += ",J301009 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    if( OdrData("tb2_DIV") = 40) then 
                        SqlKousin += ",J301010 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    if( OdrData("tb2_DIV") = 41) then 
                        SqlKousin += ",J301011 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    if( OdrData("tb2_DIV") = 42) then 
                        SqlKousin += ",J301012 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    if( OdrData("tb2_DIV") = 43) then 
                        SqlKousin += ",J301013 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    if( OdrData("tb2_DIV") = 44) then 
                        SqlKousin += ",J301014 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if
                    ' DIV 45 is the last slot, 15. If the WHERE range were widened, new branches,
                    ' new selected columns and new target columns would all be needed together for
                    ' the extra DIV values to be copied.
                    if( OdrData("tb2_DIV") = 45) then 
                        SqlKousin += ",J301015 =  " & "'" + Replace(OdrData("tb2_J0010").ToString, "'", "''") + "'"
                    end if

                    ' nullPos records where the quoted J3010 part ends. Only text after this point
                    ' is later scanned to turn empty values into NULL, so a quoted J0010 string
                    ' that happens to contain =  , is left unchanged.
                    Dim nullPos As Integer = SqlKousin.Length
                    ' From here on, values are appended without quotes, so each one must already
                    ' be a valid SQL number or an empty string. An empty string leaves a line such
                    ' as ",J301103 =  " with nothing after the two spaces, and that is fixed
                    ' later.
                    if( OdrData("tb2_DIV") = 31) then 
                        SqlKousin += ",J301101 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 32) then 
                        SqlKousin += ",J301102 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 33) then 
                        SqlKousin += ",J301103 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 34) then 
                        SqlKousin += ",J301104 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 35) then 
                        SqlKousin += ",J301105 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 36) then 
                        SqlKousin += ",J301106 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 37) then 
                        SqlKousin += ",J301107 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 38) then 
                        SqlKousin += ",J301108 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 39) then 
                        SqlKousin += ",J301109 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 40) then 
                        SqlKousin += ",J301110 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 41) then 
                        SqlKousin += ",J301111 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 42) then 
                        SqlKousin += ",J301112 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 43) then 
                        SqlKousin += ",J301113 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 44) then 
                        SqlKousin += ",J301114 =  " & OdrData("tb2_J0011").ToString
                    end if
                    if( OdrData("tb2_DIV") = 45) then 
                        SqlKousin += ",J301115 =  " & OdrData("tb2_J0011").ToString
                    end if


                    ' Second unquoted group, J0012 into J3012 plus the slot. As with every group,
                    ' DIV picks one slot and the other fourteen columns of the group are not
                    ' mentioned, so the UPDATE leaves them as they are.
                    if( OdrData("tb2_DIV") = 31) then 
                        SqlKousin += ",J301201 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 32) then 
                        SqlKousin += ",J301202 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 33) then 
                        SqlKousin += ",J301203 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 34) then 
                        SqlKousin += ",J301204 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 35) then 
                        SqlKousin += ",J301205 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 36) then 
                        SqlKousin += ",J301206 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 37) then 
                        SqlKousin += ",J301207 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 38) then 
                        SqlKousin += ",J301208 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 39) then 
                        SqlKousin += ",J301209 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 40) then 
                        SqlKousin += ",J301210 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 41) then 
                        SqlKousin += ",J301211 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 42) then 
                        SqlKousin += ",J301212 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 43) then 
                        SqlKousin += ",J301213 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 44) then 
                        SqlKousin += ",J301214 =  " & OdrData("tb2_J0012").ToString
                    end if
                    if( OdrData("tb2_DIV") = 45) then 
                        SqlKousin += ",J301215 =  " & OdrData("tb2_J0012").ToString
                    end if


                    ' J0013 goes into J3013 plus the slot. For DIV 33 with J0011 = 5, J0012 empty
                    ' and J0013 = 7, the text after nullPos reads ",J301103 =  5,J301203 =
                    ' ,J301303 =  7" at this point.
                    if( OdrData("tb2_DIV") = 31) then 
                        SqlKousin += ",J301301 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 32) then 
                        SqlKousin += ",J301302 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 33) then 
                        SqlKousin += ",J301303 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 34) then 
                        SqlKousin += ",J301304 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 35) then 
                        SqlKousin += ",J301305 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 36) then 
                        SqlKousin += ",J301306 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 37) then 
                        SqlKousin += ",J301307 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 38) then 
                        SqlKousin += ",J301308 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 39) then 
                        SqlKousin += ",J301309 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 40) then 
                        SqlKousin += ",J301310 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 41) then 
                        SqlKousin += ",J301311 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 42) then 
                        SqlKousin += ",J301312 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 43) then 
                        SqlKousin += ",J301313 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 44) then 
                        SqlKousin += ",J301314 =  " & OdrData("tb2_J0013").ToString
                    end if
                    if( OdrData("tb2_DIV") = 45) then 
                        SqlKousin += ",J301315 =  " & OdrData("tb2_J0013").ToString
                    end if


                    ' J0014 goes into J3014 plus the slot, following the same empty-to-NULL rule
                    ' as the other unquoted groups.
                    if( OdrData("tb2_DIV") = 31) then 
                        SqlKousin += ",J301401 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 32) then 
                        SqlKousin += ",J301402 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 33) then 
                        SqlKousin += ",J301403 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 34) then 
                        SqlKousin += ",J301404 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 35) then 
                        SqlKousin += ",J301405 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 36) then 
                        SqlKousin += ",J301406 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 37) then 
                        SqlKousin += ",J301407 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 38) then 
                        SqlKousin += ",J301408 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 39) then 
                        SqlKousin += ",J301409 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 40) then 
                        SqlKousin += ",J301410 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 41) then 
                        SqlKousin += ",J301411 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 42) then 
                        SqlKousin += ",J301412 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 43) then 
                        SqlKousin += ",J301413 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 44) then 
                        SqlKousin += ",J301414 =  " & OdrData("tb2_J0014").ToString
                    end if
                    if( OdrData("tb2_DIV") = 45) then 
                        SqlKousin += ",J301415 =  " & OdrData("tb2_J0014").ToString
                    end if


                    ' J0015 goes into J3015 plus the slot. The next group jumps to J0017 and
                    ' J3017.
                    if( OdrData("tb2_DIV") = 31) then 
                        SqlKousin += ",J301501 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 32) then 
                        SqlKousin += ",J301502 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 33) then 
                        SqlKousin += ",J301503 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 34) then 
                        SqlKousin += ",J301504 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 35) then 
                        SqlKousin += ",J301505 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 36) then 
                        SqlKousin += ",J301506 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 37) then 
                        SqlKousin += ",J301507 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 38) then 
                        SqlKousin += ",J301508 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 39) then 
                        SqlKousin += ",J301509 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 40) then 
                        SqlKousin += ",J301510 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 41) then 
                        SqlKousin += ",J301511 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 42) then 
                        SqlKousin += ",J301512 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 43) then 
                        SqlKousin += ",J301513 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 44) then 
                        SqlKousin += ",J301514 =  " & OdrData("tb2_J0015").ToString
                    end if
                    if( OdrData("tb2_DIV") = 45) then 
                        SqlKousin += ",J301515 =  " & OdrData("tb2_J0015").ToString
                    end if


                    ' J0017 goes into J3017 plus the slot. The source and target numbering move
                    ' together, so group 17 reads J0017 and group 18 reads J0018.
                    if( OdrData("tb2_DIV") = 31) then 
                        SqlKousin += ",J301701 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 32) then 
                        SqlKousin += ",J301702 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 33) then 
                        SqlKousin += ",J301703 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 34) then 
                        SqlKousin += ",J301704 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 35) then 
                        SqlKousin += ",J301705 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 36) then 
                        SqlKousin += ",J301706 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 37) then 
                        SqlKousin += ",J301707 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 38) then 
                        SqlKousin += ",J301708 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 39) then 
                        SqlKousin += ",J301709 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 40) then 
                        SqlKousin += ",J301710 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 41) then 
                        SqlKousin += ",J301711 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 42) then 
                        SqlKousin += ",J301712 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 43) then 
                        SqlKousin += ",J301713 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 44) then 
                        SqlKousin += ",J301714 =  " & OdrData("tb2_J0017").ToString
                    end if
                    if( OdrData("tb2_DIV") = 45) then 
                        SqlKousin += ",J301715 =  " & OdrData("tb2_J0017").ToString
                    end if

                    ' J0018 goes into J3018 plus the slot.
                    if( OdrData("tb2_DIV") = 31) then 
                        SqlKousin += ",J301801 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 32) then 
                        SqlKousin += ",J301802 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 33) then 
                        SqlKousin += ",J301803 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 34) then 
                        SqlKousin += ",J301804 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 35) then 
                        SqlKousin += ",J301805 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 36) then 
                        SqlKousin += ",J301806 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 37) then 
                        SqlKousin += ",J301807 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 38) then 
                        SqlKousin += ",J301808 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 39) then 
                        SqlKousin += ",J301809 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 40) then 
                        SqlKousin += ",J301810 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 41) then 
                        SqlKousin += ",J301811 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 42) then 
                        SqlKousin += ",J301812 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 43) then 
                        SqlKousin += ",J301813 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 44) then 
                        SqlKousin += ",J301814 =  " & OdrData("tb2_J0018").ToString
                    end if
                    if( OdrData("tb2_DIV") = 45) then 
                        SqlKousin += ",J301815 =  " & OdrData("tb2_J0018").ToString
                    end if

                    ' J0019 into J3019 plus the slot is the last SET item. It is followed by the
                    ' NULL pass, which adds one comma, changes every "=  ," to "=  NULL," and
                    ' trims the trailing comma. For example, "=  5,J301203 =  ,J301303 =  7"
                    ' becomes "=  5,J301203 =  NULL,J301303 =  7".
                    if( OdrData("tb2_DIV") = 31) then 
                        SqlKousin += ",J301901 =  " & OdrData("tb2_J0019").ToString
                    end if
                    if( OdrData("tb2_DIV") = 32) then 
                        SqlKousin += ",J301902 =  " & OdrData("tb2_J0019").ToString
                    end if
                    if( OdrData("tb2_DIV") = 33) then 
                        SqlKousin += ",J301903 =  " & OdrData("tb2_J0019").ToString
                    end if
                    if( OdrData("tb2_DIV") = 34) then 
                        SqlKousin += ",J301904 =  " & OdrData("tb2_J0019").ToString
                    end if
                    if( OdrData("tb2_DIV") = 35) then 
                        SqlKousin += ",J301905 =  " & OdrData("tb2_J0019").ToString
                    end if
                    if( OdrData("tb2_DIV") = 36) then 
                        SqlKousin += ",J301906 =  " & OdrData("tb2_J0019").ToString
                    end if
                    if( OdrData("tb2_DIV") = 37) then 
                        SqlKousin += ",J301907 =  " & OdrData("tb2_J0019").ToString
                    end if
                    if( OdrData("tb2_DIV") = 38) then 
                        SqlKousin += ",J301908 =  " & OdrData("tb2_J0019").ToString
                    end if
                    if( OdrData("tb2_DIV") = 39) then 
                        SqlKousin += ",J301909 =  " & OdrData("tb2_J0019").ToString
                    end if
                    if( OdrData("tb2_DIV") = 40) then 
                        SqlKousin += ",J301910 =  " & OdrData("tb2_J0019").ToString
                    end if
                    if( OdrData("tb2_DIV") = 41) then 
                        SqlKousin += ",J301911 =  " & OdrData("tb2_J0019").ToString
                    end if
                    if( OdrData("tb2_DIV") = 42) then 
                        SqlKousin += ",J301912 =  " & OdrData("tb2_J0019").ToString
                    end if
                    if( OdrData("tb2_DIV") = 43) then 
                        SqlKousin += ",J301913 =  " & OdrData("tb2_J0019").ToString
                    end if
                    if( OdrData("tb2_DIV") = 44) then 
                        SqlKousin += ",J301914 =  " & OdrData("tb2_J0019").ToString
                    end if
                    ' The NULL pass matches the exact text equals sign plus two spaces plus comma.
                    ' The separator "=  " used in every unquoted branch must therefore keep
                    ' exactly two spaces, or empty values would reach the database as bare "=  "
                    ' and break the statement.
                    if( OdrData("tb2_DIV") = 45) then 
                        SqlKousin += ",J301915 =  " & OdrData("tb2_J0019").ToString
                    end if


                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    SqlKousin = SqlKousin.Substring(0, nullPos) & (SqlKousin.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause targets the tb1 row that produced this joined row, using
                    ' all three keys. NENDO is quoted with its quotes doubled, and TCD and HCD are
                    ' placed as unquoted values, as in the select statement.
                    SqlKousin +=    " where " &
                                    "NENDO = '" & Replace(OdrData("tb1_NENDO").ToString, "'", "''") & "'"      &
                                    " and TCD = " & OdrData("tb1_TCD") &
                                    " and HCD = " & OdrData("tb1_HCD") &
                                    ";"
                    ' The update is run at once through db before the next Read. A failure here
                    ' leaves the updates from earlier rows in place and jumps to the Catch block
                    ' with the reader still open until the Finally block runs.
                    db.ExecuteSql(SqlKousin, -1)


                End While
            End If

            ' Reached only when the select and every UPDATE finished without an exception. This
            ' includes the case where no rows matched.
            rtn = True

        Catch ex As Exception

            ' The message is prefixed with the function name and the original exception is kept as
            ' the inner exception. The caller can then see both which routine failed and the
            ' underlying database or conversion error.
            Throw New Exception("J070111FS7 " & ex.Message, ex)

        Finally
            ' The reader is disposed whether the loop succeeded or threw. The Nothing check covers
            ' a failure inside ExecuteSql2, where OdrData was never assigned.
            If OdrData IsNot Nothing Then OdrData.Dispose()

        End Try

        ' Either True is returned, or control never gets here because the Catch block rethrew. The
        ' initial False can only come back if the Catch block is changed to stop rethrowing.
        Return rtn

    End Function

#End Region


End Class
