' Copies values from JISY08F31D into JISYFINP1 for the year in gﾈﾝﾄﾞ and the TCD in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Both globals must hold the wanted values before J07034FS5 is called. The method
' first reads the inner join of the two tables on NENDO, TCD and HCD, limited to DIV 1 to 9. It
' then turns each joined row into one UPDATE that writes J0010 through J0019 into the JISYFINP1
' columns whose last two digits equal DIV. The SELECT and every UPDATE go through db while the
' reader stays open, and the reader is disposed whether the work succeeds or fails.
Option Explicit On
Imports System.Web
Imports System.Data.Odbc
Imports TALBETRA.ClsComFunc

Imports System.Linq


Imports Microsoft.VisualBasic
Partial Public Class ClsPrtput : Inherits ClsComFunc


    '************************************************************************************************
    '　関数名 : J07034FS5
    '
    '　機能　 : Ｒ．１　機能数
    '
    '　返り値 : True  - 取得成功, False - 取得失敗
    '　機能説明 : 機能数集計
    '
    '　備考 :
    '	２０２０．１２．２１　役所帳票の「機能数」を集計する。
    '************************************************************************************************
    Public Function J07034FS5() As Boolean

        ' Declared outside Try so the Finally block can reach it. It starts as Nothing so Finally
        ' can tell whether ExecuteSql2 ever returned a reader.
        Dim OdrV As OdbcDataReader = Nothing
        ' WS holds the SELECT text first. Inside the loop it is reassigned from scratch to hold
        ' each row's UPDATE text.
        Dim WS As String

        ' This False never reaches a caller, because the Catch block rethrows. The function
        ' therefore ends either with True or with an exception.
        J07034FS5 = False
        ' Starts empty so the SELECT below can be built purely by appending.
        WS = ""

        'Ｒ．１　機能数
        '-----------------------------------------
        WS += "select "
        ' NENDO, TCD and HCD are the join key of each row. The UPDATE reads them back so that it
        ' targets the JISYFINP1 row the values were joined to.
        WS += " tb1.NENDO as tb1_NENDO"
        WS += ",tb1.TCD as tb1_TCD"
        WS += ",tb1.HCD as tb1_HCD"

        ' The tb1 value columns are selected in groups of fifteen, suffixes 01 to 15, but the loop
        ' reads none of them back; only the three key columns of tb1 are used.
        WS += ",tb1.J101001 as tb1_J101001"
        WS += ",tb1.J101002 as tb1_J101002"
        WS += ",tb1.J101003 as tb1_J101003"
        WS += ",tb1.J101004 as tb1_J101004"
        WS += ",tb1.J101005 as tb1_J101005"
        WS += ",tb1.J101006 as tb1_J101006"
        WS += ",tb1.J101007 as tb1_J101007"
        WS += ",tb1.J101008 as tb1_J101008"
        WS += ",tb1.J101009 as tb1_J101009"
        WS += ",tb1.J101010 as tb1_J101010"
        WS += ",tb1.J101011 as tb1_J101011"
        WS += ",tb1.J101012 as tb1_J101012"
        WS += ",tb1.J101013 as tb1_J101013"
        WS += ",tb1.J101014 as tb1_J101014"
        WS += ",tb1.J101015 as tb1_J101015"

        ' Each group here lines up with one tb2 column: J1011xx with J0011, J1012xx with J0012,
        ' and so on up to J1019xx with J0019.
        WS += ",tb1.J101101 as tb1_J101101"
        WS += ",tb1.J101102 as tb1_J101102"
        WS += ",tb1.J101103 as tb1_J101103"
        WS += ",tb1.J101104 as tb1_J101104"
        WS += ",tb1.J101105 as tb1_J101105"
        WS += ",tb1.J101106 as tb1_J101106"
        WS += ",tb1.J101107 as tb1_J101107"
        WS += ",tb1.J101108 as tb1_J101108"
        WS += ",tb1.J101109 as tb1_J101109"
        WS += ",tb1.J101110 as tb1_J101110"
        WS += ",tb1.J101111 as tb1_J101111"
        WS += ",tb1.J101112 as tb1_J101112"
        WS += ",tb1.J101113 as tb1_J101113"
        WS += ",tb1.J101114 as tb1_J101114"
        WS += ",tb1.J101115 as tb1_J101115"

        WS += ",tb1.J101201 as tb1_J101201"
        WS += ",tb1.J101202 as tb1_J101202"
        WS += ",tb1.J101203 as tb1_J101203"
        WS += ",tb1.J101204 as tb1_J101204"
        WS += ",tb1.J101205 as tb1_J101205"
        WS += ",tb1.J101206 as tb1_J101206"
        WS += ",tb1.J101207 as tb1_J101207"
        WS += ",tb1.J101208 as tb1_J101208"
        WS += ",tb1.J101209 as tb1_J101209"
        WS += ",tb1.J101210 as tb1_J101210"
        WS += ",tb1.J101211 as tb1_J101211"
        WS += ",tb1.J101212 as tb1_J101212"
        WS += ",tb1.J101213 as tb1_J101213"
        WS += ",tb1.J101214 as tb1_J101214"
        WS += ",tb1.J101215 as tb1_J101215"

        WS += ",tb1.J101301 as tb1_J101301"
        WS += ",tb1.J101302 as tb1_J101302"
        WS += ",tb1.J101303 as tb1_J101303"
        WS += ",tb1.J101304 as tb1_J101304"
        WS += ",tb1.J101305 as tb1_J101305"
        WS += ",tb1.J101306 as tb1_J101306"
        WS += ",tb1.J101307 as tb1_J101307"
        WS += ",tb1.J101308 as tb1_J101308"
        WS += ",tb1.J101309 as tb1_J101309"
        WS += ",tb1.J101310 as tb1_J101310"
        WS += ",tb1.J101311 as tb1_J101311"
        WS += ",tb1.J101312 as tb1_J101312"
        WS += ",tb1.J101313 as tb1_J101313"
        WS += ",tb1.J101314 as tb1_J101314"
        WS += ",tb1.J101315 as tb1_J101315"

        WS += ",tb1.J101401 as tb1_J101401"
        WS += ",tb1.J101402 as tb1_J101402"
        WS += ",tb1.J101403 as tb1_J101403"
        WS += ",tb1.J101404 as tb1_J101404"
        WS += ",tb1.J101405 as tb1_J101405"
        WS += ",tb1.J101406 as tb1_J101406"
        WS += ",tb1.J101407 as tb1_J101407"
        WS += ",tb1.J101408 as tb1_J101408"
        WS += ",tb1.J101409 as tb1_J101409"
        WS += ",tb1.J101410 as tb1_J101410"
        WS += ",tb1.J101411 as tb1_J101411"
        WS += ",tb1.J101412 as tb1_J101412"
        WS += ",tb1.J101413 as tb1_J101413"
        WS += ",tb1.J101414 as tb1_J101414"
        WS += ",tb1.J101415 as tb1_J101415"

        WS += ",tb1.J101501 as tb1_J101501"
        WS += ",tb1.J101502 as tb1_J101502"
        WS += ",tb1.J101503 as tb1_J101503"
        WS += ",tb1.J101504 as tb1_J101504"
        WS += ",tb1.J101505 as tb1_J101505"
        WS += ",tb1.J101506 as tb1_J101506"
        WS += ",tb1.J101507 as tb1_J101507"
        WS += ",tb1.J101508 as tb1_J101508"
        WS += ",tb1.J101509 as tb1_J101509"
        WS += ",tb1.J101510 as tb1_J101510"
        WS += ",tb1.J101511 as tb1_J101511"
        WS += ",tb1.J101512 as tb1_J101512"
        WS += ",tb1.J101513 as tb1_J101513"
        WS += ",tb1.J101514 as tb1_J101514"
        WS += ",tb1.J101515 as tb1_J101515"

        WS += ",tb1.J101601 as tb1_J101601"
        WS += ",tb1.J101602 as tb1_J101602"
        WS += ",tb1.J101603 as tb1_J101603"
        WS += ",tb1.J101604 as tb1_J101604"
        WS += ",tb1.J101605 as tb1_J101605"
        WS += ",tb1.J101606 as tb1_J101606"
        WS += ",tb1.J101607 as tb1_J101607"
        WS += ",tb1.J101608 as tb1_J101608"
        WS += ",tb1.J101609 as tb1_J101609"
        WS += ",tb1.J101610 as tb1_J101610"
        WS += ",tb1.J101611 as tb1_J101611"
        WS += ",tb1.J101612 as tb1_J101612"
        WS += ",tb1.J101613 as tb1_J101613"
        WS += ",tb1.J101614 as tb1_J101614"
        WS += ",tb1.J101615 as tb1_J101615"

        WS += ",tb1.J101701 as tb1_J101701"
        WS += ",tb1.J101702 as tb1_J101702"
        WS += ",tb1.J101703 as tb1_J101703"
        WS += ",tb1.J101704 as tb1_J101704"
        WS += ",tb1.J101705 as tb1_J101705"
        WS += ",tb1.J101706 as tb1_J101706"
        WS += ",tb1.J101707 as tb1_J101707"
        WS += ",tb1.J101708 as tb1_J101708"
        WS += ",tb1.J101709 as tb1_J101709"
        WS += ",tb1.J101710 as tb1_J101710"
        WS += ",tb1.J101711 as tb1_J101711"
        WS += ",tb1.J101712 as tb1_J101712"
        WS += ",tb1.J101713 as tb1_J101713"
        WS += ",tb1.J101714 as tb1_J101714"
        WS += ",tb1.J101715 as tb1_J101715"

        WS += ",tb1.J101801 as tb1_J101801"
        WS += ",tb1.J101802 as tb1_J101802"
        WS += ",tb1.J101803 as tb1_J101803"
        WS += ",tb1.J101804 as tb1_J101804"
        WS += ",tb1.J101805 as tb1_J101805"
        WS += ",tb1.J101806 as tb1_J101806"
        WS += ",tb1.J101807 as tb1_J101807"
        WS += ",tb1.J101808 as tb1_J101808"
        WS += ",tb1.J101809 as tb1_J101809"
        WS += ",tb1.J101810 as tb1_J101810"
        WS += ",tb1.J101811 as tb1_J101811"
        WS += ",tb1.J101812 as tb1_J101812"
        WS += ",tb1.J101813 as tb1_J101813"
        WS += ",tb1.J101814 as tb1_J101814"
        WS += ",tb1.J101815 as tb1_J101815"

        WS += ",tb1.J101901 as tb1_J101901"
        WS += ",tb1.J101902 as tb1_J101902"
        WS += ",tb1.J101903 as tb1_J101903"
        WS += ",tb1.J101904 as tb1_J101904"
        WS += ",tb1.J101905 as tb1_J101905"
        WS += ",tb1.J101906 as tb1_J101906"
        WS += ",tb1.J101907 as tb1_J101907"
        WS += ",tb1.J101908 as tb1_J101908"
        WS += ",tb1.J101909 as tb1_J101909"
        WS += ",tb1.J101910 as tb1_J101910"
        WS += ",tb1.J101911 as tb1_J101911"
        WS += ",tb1.J101912 as tb1_J101912"
        WS += ",tb1.J101913 as tb1_J101913"
        WS += ",tb1.J101914 as tb1_J101914"
        WS += ",tb1.J101915 as tb1_J101915"

        ' tb2 supplies DIV, which picks the target column suffix, and the ten copied values J0010
        ' to J0019. J0010 is written as quoted text, while J0011 to J0019 are written unquoted.
        WS += ",tb2.DIV as tb2_DIV"
        WS += ",tb2.J0010 as tb2_J0010"
        WS += ",tb2.J0011 as tb2_J0011"
        WS += ",tb2.J0012 as tb2_J0012"
        WS += ",tb2.J0013 as tb2_J0013"
        WS += ",tb2.J0014 as tb2_J0014"
        WS += ",tb2.J0015 as tb2_J0015"
        WS += ",tb2.J0016 as tb2_J0016"
        WS += ",tb2.J0017 as tb2_J0017"
        WS += ",tb2.J0018 as tb2_J0018"
        WS += ",tb2.J0019 as tb2_J0019"

        ' JISYFINP1 both provides the keys here and is the table the loop updates.
        WS += " from JISYFINP1 as tb1"
        ' Because this is an inner join, a JISYFINP1 row with no JISY08F31D row of the same NENDO,
        ' TCD and HCD gets no UPDATE and keeps its current values.
        WS += " inner join JISY08F31D as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Only DIV 1 to 9 is read, matching the nine If branches in each column group. As a
        ' result, target suffixes 10 to 15 are never written by this method.
        WS += " where tb2.DIV between 1 and 9"
        ' NENDO is compared as a quoted string with single quotes doubled. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is
        ' spliced in bare, so its ToString must be a numeric literal for the statement to parse.
        WS += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Ordering by DIV only sets the order in which the UPDATEs run. When several joined rows
        ' share the same key and DIV, they write the same columns, and the last one read decides
        ' the stored value.
        WS += " order by tb2.DIV;"

        Try

            ' Runs the SELECT. A failure here or anywhere later in the Try block is caught and
            ' rethrown with the method name in front.
            OdrV = db.ExecuteSql2(WS, -1)

            ' With no matching rows nothing is updated, yet the function still returns True.
            If OdrV.HasRows Then

                ' Each row produces exactly one UPDATE, which is executed at once while the reader
                ' is still positioned on the SELECT result.
                While OdrV.Read

                    ' The statement is rebuilt for every row, so no text carries over from the
                    ' previous row's UPDATE.
                    WS = "UPDATE JISYFINP1 SET "
                    ' NENDO is set to the value just read, with quotes doubled, so the column
                    ' keeps its value. This gives the SET list a first item, which lets every
                    ' later assignment start with a comma whatever DIV is.
                    WS += " NENDO =  " & "'" + Replace(OdrV("tb1_NENDO").ToString(), "'", "''") + "'"
                    ' For DIV d, J0010 goes to column J1010 followed by d as two digits; for
                    ' example DIV 3 writes J101003. At most one of these nine branches matches a
                    ' row. A NULL J0010 becomes the empty string in quotes rather than NULL,
                    ' because this text lies before nullPos and the NULL rewrite does not touch
                    ' it.
                    If OdrV("tb2_DIV") = 1 Then
                        WS += ",J101001 =  " & "'" + Replace(OdrV("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If OdrV("tb2_DIV") = 2 Then
                        WS += ",J101002 =  " & "'" + Replace(OdrV("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If OdrV("tb2_DIV") = 3 Then
                        WS += ",J101003 =  " & "'" + Replace(OdrV("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If OdrV("tb2_DIV") = 4 Then
                        WS += ",J101004 =  " & "'" + Replace(OdrV("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If OdrV("tb2_DIV") = 5 Then
                        WS += ",J101005 =  " & "'" + Replace(OdrV("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If OdrV("tb2_DIV") = 6 Then
                        WS += ",J101006 =  " & "'" + Replace(OdrV("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If OdrV("tb2_DIV") = 7 Then
                        WS += ",J101007 =  " & "'" + Replace(OdrV("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If OdrV("tb2_DIV") = 8 Then
                        WS += ",J101008 =  " & "'" + Replace(OdrV("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If OdrV("tb2_DIV") = 9 Then
                        WS += ",J101009 =  " & "'" + Replace(OdrV("tb2_J0010").ToString(), "'", "''") + "'"
                    End If

                    ' nullPos marks where the unquoted numeric assignments begin. Example: DIV 3
                    ' with J0011 = 5 and J0012 NULL builds ",J101103 =  5,J101203 =  ,...", and
                    ' the rewrite before the WHERE clause turns the empty one into "J101203 =
                    ' NULL". The rewrite depends on every branch writing an equals sign followed
                    ' by exactly two spaces; changing that spacing stops the NULL substitution.
                    Dim nullPos As Integer = WS.Length
                    ' The counts J0011 to J0019 are appended unquoted, so each must be a
                    ' number. A NULL renders as an empty string and leaves an assignment with no
                    ' value, which is given NULL before the WHERE clause is added.
                    If OdrV("tb2_DIV") = 1 Then
                        ' The same suffix rule holds for every numeric group: J001n goes to J101n
                        ' followed by DIV as two digits. So DIV 7 sends J0011 to J101107 and J0019
                        ' to J101907.
                        WS += ",J101101 =  " & OdrV("tb2_J0011").ToString
                    End If
                    If OdrV("tb2_DIV") = 2 Then
                        WS += ",J101102 =  " & OdrV("tb2_J0011").ToString
                    End If
                    If OdrV("tb2_DIV") = 3 Then
                        WS += ",J101103 =  " & OdrV("tb2_J0011").ToString
                    End If
                    If OdrV("tb2_DIV") = 4 Then
                        WS += ",J101104 =  " & OdrV("tb2_J0011").ToString
                    End If
                    If OdrV("tb2_DIV") = 5 Then
                        WS += ",J101105 =  " & OdrV("tb2_J0011").ToString
                    End If
                    If OdrV("tb2_DIV") = 6 Then
                        WS += ",J101106 =  " & OdrV("tb2_J0011").ToString
                    End If
                    If OdrV("tb2_DIV") = 7 Then
                        WS += ",J101107 =  " & OdrV("tb2_J0011").ToString
                    End If
                    If OdrV("tb2_DIV") = 8 Then
                        WS += ",J101108 =  " & OdrV("tb2_J0011").ToString
                    End If
                    If OdrV("tb2_DIV") = 9 Then
                        WS += ",J101109 =  " & OdrV("tb2_J0011").ToString
                    End If

                    ' All groups test the same DIV value, so a statement carries either one
                    ' assignment from every group or, if DIV matched no branch, only the NENDO
                    ' assignment.
                    If OdrV("tb2_DIV") = 1 Then
                        WS += ",J101201 =  " & OdrV("tb2_J0012").ToString
                    End If
                    If OdrV("tb2_DIV") = 2 Then
                        WS += ",J101202 =  " & OdrV("tb2_J0012").ToString
                    End If
                    If OdrV("tb2_DIV") = 3 Then
                        WS += ",J101203 =  " & OdrV("tb2_J0012").ToString
                    End If
                    If OdrV("tb2_DIV") = 4 Then
                        WS += ",J101204 =  " & OdrV("tb2_J0012").ToString
                    End If
                    If OdrV("tb2_DIV") = 5 Then
                        WS += ",J101205 =  " & OdrV("tb2_J0012").ToString
                    End If
                    If OdrV("tb2_DIV") = 6 Then
                        WS += ",J101206 =  " & OdrV("tb2_J0012").ToString
                    End If
                    If OdrV("tb2_DIV") = 7 Then
                        WS += ",J101207 =  " & OdrV("tb2_J0012").ToString
                    End If
                    If OdrV("tb2_DIV") = 8 Then
                        WS += ",J101208 =  " & OdrV("tb2_J0012").ToString
                    End If
                    If OdrV("tb2_DIV") = 9 Then
                        WS += ",J101209 =  " & OdrV("tb2_J0012").ToString
                    End If

                    ' The value is concatenated as whatever ToString produces, so a decimal value
                    ' keeps the separator of the current culture in the SQL text.
                    If OdrV("tb2_DIV") = 1 Then
                        WS += ",J101301 =  " & OdrV("tb2_J0013").ToString
                    End If
                    If OdrV("tb2_DIV") = 2 Then
                        WS += ",J101302 =  " & OdrV("tb2_J0013").ToString
                    End If
                    If OdrV("tb2_DIV") = 3 Then
                        WS += ",J101303 =  " & OdrV("tb2_J0013").ToString
                    End If
                    If OdrV("tb2_DIV") = 4 Then
                        WS += ",J101304 =  " & OdrV("tb2_J0013").ToString
                    End If
                    If OdrV("tb2_DIV") = 5 Then
                        WS += ",J101305 =  " & OdrV("tb2_J0013").ToString
                    End If
                    If OdrV("tb2_DIV") = 6 Then
                        WS += ",J101306 =  " & OdrV("tb2_J0013").ToString
                    End If
                    If OdrV("tb2_DIV") = 7 Then
                        WS += ",J101307 =  " & OdrV("tb2_J0013").ToString
                    End If
                    If OdrV("tb2_DIV") = 8 Then
                        WS += ",J101308 =  " & OdrV("tb2_J0013").ToString
                    End If
                    If OdrV("tb2_DIV") = 9 Then
                        WS += ",J101309 =  " & OdrV("tb2_J0013").ToString
                    End If

                    ' When DIV matches, the groups always append in the order J0011 to J0019. That
                    ' order does not matter to the NULL rewrite, which scans the whole tail after
                    ' nullPos.
                    If OdrV("tb2_DIV") = 1 Then
                        WS += ",J101401 =  " & OdrV("tb2_J0014").ToString
                    End If
                    If OdrV("tb2_DIV") = 2 Then
                        WS += ",J101402 =  " & OdrV("tb2_J0014").ToString
                    End If
                    If OdrV("tb2_DIV") = 3 Then
                        WS += ",J101403 =  " & OdrV("tb2_J0014").ToString
                    End If
                    If OdrV("tb2_DIV") = 4 Then
                        WS += ",J101404 =  " & OdrV("tb2_J0014").ToString
                    End If
                    If OdrV("tb2_DIV") = 5 Then
                        WS += ",J101405 =  " & OdrV("tb2_J0014").ToString
                    End If
                    If OdrV("tb2_DIV") = 6 Then
                        WS += ",J101406 =  " & OdrV("tb2_J0014").ToString
                    End If
                    If OdrV("tb2_DIV") = 7 Then
                        WS += ",J101407 =  " & OdrV("tb2_J0014").ToString
                    End If
                    If OdrV("tb2_DIV") = 8 Then
                        WS += ",J101408 =  " & OdrV("tb2_J0014").ToString
                    End If
                    If OdrV("tb2_DIV") = 9 Then
                        WS += ",J101409 =  " & OdrV("tb2_J0014").ToString
                    End If

                    ' An empty assignment in the middle of the list is followed by a comma from
                    ' the next group. The rewrite therefore finds "=  ," without needing the comma
                    ' it adds itself.
                    If OdrV("tb2_DIV") = 1 Then
                        WS += ",J101501 =  " & OdrV("tb2_J0015").ToString
                    End If
                    If OdrV("tb2_DIV") = 2 Then
                        WS += ",J101502 =  " & OdrV("tb2_J0015").ToString
                    End If
                    If OdrV("tb2_DIV") = 3 Then
                        WS += ",J101503 =  " & OdrV("tb2_J0015").ToString
                    End If
                    If OdrV("tb2_DIV") = 4 Then
                        WS += ",J101504 =  " & OdrV("tb2_J0015").ToString
                    End If
                    If OdrV("tb2_DIV") = 5 Then
                        WS += ",J101505 =  " & OdrV("tb2_J0015").ToString
                    End If
                    If OdrV("tb2_DIV") = 6 Then
                        WS += ",J101506 =  " & OdrV("tb2_J0015").ToString
                    End If
                    If OdrV("tb2_DIV") = 7 Then
                        WS += ",J101507 =  " & OdrV("tb2_J0015").ToString
                    End If
                    If OdrV("tb2_DIV") = 8 Then
                        WS += ",J101508 =  " & OdrV("tb2_J0015").ToString
                    End If
                    If OdrV("tb2_DIV") = 9 Then
                        WS += ",J101509 =  " & OdrV("tb2_J0015").ToString
                    End If

                    ' Only the tail after nullPos is rewritten, so the quoted J0010 value cannot
                    ' be altered even if its text happens to contain the same pattern.
                    If OdrV("tb2_DIV") = 1 Then
                        WS += ",J101601 =  " & OdrV("tb2_J0016").ToString
                    End If
                    If OdrV("tb2_DIV") = 2 Then
                        WS += ",J101602 =  " & OdrV("tb2_J0016").ToString
                    End If
                    If OdrV("tb2_DIV") = 3 Then
                        WS += ",J101603 =  " & OdrV("tb2_J0016").ToString
                    End If
                    If OdrV("tb2_DIV") = 4 Then
                        WS += ",J101604 =  " & OdrV("tb2_J0016").ToString
                    End If
                    If OdrV("tb2_DIV") = 5 Then
                        WS += ",J101605 =  " & OdrV("tb2_J0016").ToString
                    End If
                    If OdrV("tb2_DIV") = 6 Then
                        WS += ",J101606 =  " & OdrV("tb2_J0016").ToString
                    End If
                    If OdrV("tb2_DIV") = 7 Then
                        WS += ",J101607 =  " & OdrV("tb2_J0016").ToString
                    End If
                    If OdrV("tb2_DIV") = 8 Then
                        WS += ",J101608 =  " & OdrV("tb2_J0016").ToString
                    End If
                    If OdrV("tb2_DIV") = 9 Then
                        WS += ",J101609 =  " & OdrV("tb2_J0016").ToString
                    End If

                    ' Every value in these groups comes straight from the reader with no quoting.
                    ' A non-numeric string in J0011 to J0019 would therefore go into the SQL as
                    ' raw text.
                    If OdrV("tb2_DIV") = 1 Then
                        WS += ",J101701 =  " & OdrV("tb2_J0017").ToString
                    End If
                    If OdrV("tb2_DIV") = 2 Then
                        WS += ",J101702 =  " & OdrV("tb2_J0017").ToString
                    End If
                    If OdrV("tb2_DIV") = 3 Then
                        WS += ",J101703 =  " & OdrV("tb2_J0017").ToString
                    End If
                    If OdrV("tb2_DIV") = 4 Then
                        WS += ",J101704 =  " & OdrV("tb2_J0017").ToString
                    End If
                    If OdrV("tb2_DIV") = 5 Then
                        WS += ",J101705 =  " & OdrV("tb2_J0017").ToString
                    End If
                    If OdrV("tb2_DIV") = 6 Then
                        WS += ",J101706 =  " & OdrV("tb2_J0017").ToString
                    End If
                    If OdrV("tb2_DIV") = 7 Then
                        WS += ",J101707 =  " & OdrV("tb2_J0017").ToString
                    End If
                    If OdrV("tb2_DIV") = 8 Then
                        WS += ",J101708 =  " & OdrV("tb2_J0017").ToString
                    End If
                    If OdrV("tb2_DIV") = 9 Then
                        WS += ",J101709 =  " & OdrV("tb2_J0017").ToString
                    End If

                    ' Each branch appends a single comma-led assignment. This keeps the list
                    ' well-formed for the trailing-comma trim that runs after the last group.
                    If OdrV("tb2_DIV") = 1 Then
                        WS += ",J101801 =  " & OdrV("tb2_J0018").ToString
                    End If
                    If OdrV("tb2_DIV") = 2 Then
                        WS += ",J101802 =  " & OdrV("tb2_J0018").ToString
                    End If
                    If OdrV("tb2_DIV") = 3 Then
                        WS += ",J101803 =  " & OdrV("tb2_J0018").ToString
                    End If
                    If OdrV("tb2_DIV") = 4 Then
                        WS += ",J101804 =  " & OdrV("tb2_J0018").ToString
                    End If
                    If OdrV("tb2_DIV") = 5 Then
                        WS += ",J101805 =  " & OdrV("tb2_J0018").ToString
                    End If
                    If OdrV("tb2_DIV") = 6 Then
                        WS += ",J101806 =  " & OdrV("tb2_J0018").ToString
                    End If
                    If OdrV("tb2_DIV") = 7 Then
                        WS += ",J101807 =  " & OdrV("tb2_J0018").ToString
                    End If
                    If OdrV("tb2_DIV") = 8 Then
                        WS += ",J101808 =  " & OdrV("tb2_J0018").ToString
                    End If
                    If OdrV("tb2_DIV") = 9 Then
                        WS += ",J101809 =  " & OdrV("tb2_J0018").ToString
                    End If

                    ' The J0019 group is last, so when its value is NULL the rewrite relies on the
                    ' comma appended to the tail. That turns "J101909 =  " into "J101909 =  NULL,"
                    ' before the trailing comma is trimmed off.
                    If OdrV("tb2_DIV") = 1 Then
                        WS += ",J101901 =  " & OdrV("tb2_J0019").ToString
                    End If
                    If OdrV("tb2_DIV") = 2 Then
                        WS += ",J101902 =  " & OdrV("tb2_J0019").ToString
                    End If
                    If OdrV("tb2_DIV") = 3 Then
                        WS += ",J101903 =  " & OdrV("tb2_J0019").ToString
                    End If
                    If OdrV("tb2_DIV") = 4 Then
                        WS += ",J101904 =  " & OdrV("tb2_J0019").ToString
                    End If
                    If OdrV("tb2_DIV") = 5 Then
                        WS += ",J101905 =  " & OdrV("tb2_J0019").ToString
                    End If
                    If OdrV("tb2_DIV") = 6 Then
                        WS += ",J101906 =  " & OdrV("tb2_J0019").ToString
                    End If
                    If OdrV("tb2_DIV") = 7 Then
                        WS += ",J101907 =  " & OdrV("tb2_J0019").ToString
                    End If
                    If OdrV("tb2_DIV") = 8 Then
                        WS += ",J101908 =  " & OdrV("tb2_J0019").ToString
                    End If
                    ' After this branch the statement is complete apart from the NULL rewrite and
                    ' the WHERE clause.
                    If OdrV("tb2_DIV") = 9 Then
                        WS += ",J101909 =  " & OdrV("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    WS = WS.Substring(0, nullPos) & (WS.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause is appended after the rewrite, so the key values are never
                    ' touched by it. NENDO is quoted and escaped, while TCD and HCD are spliced in
                    ' unquoted as read. Every JISYFINP1 row sharing that key receives the update.
                    WS += " where NENDO = " & "'" & Replace(OdrV("tb1_NENDO").ToString(), "'", "''") & "'" &
                          " and TCD = " & OdrV("tb1_TCD") &
                          " and HCD = " & OdrV("tb1_HCD") & ";"

                    'SQL実行
                    db.ExecuteSql(WS, -1)

                End While


            End If

            ' Reached only when the SELECT and every UPDATE succeeded, including the case where no
            ' row matched.
            J07034FS5 = True

        Catch ex As Exception
            ' The original exception is kept as InnerException and its message gets the method
            ' name in front. UPDATEs that ran before the failure are not undone by this method.
            Throw New Exception("J07034FS5 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. OdrV is still Nothing when ExecuteSql2 threw
            ' before returning a reader.
            If OdrV IsNot Nothing Then
                ' Disposing the reader closes it and releases its hold on the query result.
                OdrV.Dispose()
            End If
        End Try


    End Function


End Class
