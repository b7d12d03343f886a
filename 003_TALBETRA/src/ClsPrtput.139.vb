' Copies figures from JISY09F21B into JISYFINP3 for joined rows whose DIV lies between 31 and 39,
' limited to the year in gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J08021FZS7 runs one joined SELECT
' through db.ExecuteSql2, then builds and runs one UPDATE through db.ExecuteSql for every row it
' reads. DIV selects a slot from 01 to 09, and that slot's column in each J3010..J3019 group
' receives the matching J0010..J0019 value; no J3016 group or J0016 value takes part. The reader
' stays open while the updates run and is disposed in Finally, and any failure is rethrown with
' the method name prefixed.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    '---------------------------------------------------------------------------------------
    '　機能：JISYFINP3補完（J08021FZS7）
    '
    '　戻値：True-補完成功、False-補完失敗
    '---------------------------------------------------------------------------------------
    Public Function J08021FZS7() As Boolean

        ' Declared outside the Try and set to Nothing so that Finally can test it; if ExecuteSql2
        ' throws before returning, it is still Nothing and Dispose is skipped.
        Dim objJYP3ReadData As OdbcDataReader = Nothing

        ' Starts as False and becomes True only once the read loop has finished, or has been
        ' skipped because there were no rows.
        Dim blnRetValue As Boolean = False

        ' Holds the joined SELECT text. The loop finds its values through the tb1_/tb2_ aliases
        ' defined here, so renaming an alias means changing the matching Item("...") lookup too.
        Dim strSQL As String

        ' Every later fragment starts with a space or a comma, so plain concatenation gives valid
        ' separators between the select items and clauses.
        strSQL = "select "              'SQL文の編集開始
        ' Year key of the joined row. The loop reads it back to build both the first SET item and
        ' the WHERE clause of each UPDATE.
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"                        '年度
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        ' Group J3010, suffixes 01 to 15. The loop writes the text value tb2.J0010 into one of the
        ' suffixes 01 to 09, inside single quotes. Because DIV is limited to 31..39, this method
        ' never writes suffixes 10 to 15.
        strSQL = strSQL & ",tb1.J301001 as tb1_J301001"
        strSQL = strSQL & ",tb1.J301002 as tb1_J301002"
        strSQL = strSQL & ",tb1.J301003 as tb1_J301003"
        strSQL = strSQL & ",tb1.J301004 as tb1_J301004"
        strSQL = strSQL & ",tb1.J301005 as tb1_J301005"
        strSQL = strSQL & ",tb1.J301006 as tb1_J301006"
        strSQL = strSQL & ",tb1.J301007 as tb1_J301007"
        strSQL = strSQL & ",tb1.J301008 as tb1_J301008"
        strSQL = strSQL & ",tb1.J301009 as tb1_J301009"
        strSQL = strSQL & ",tb1.J301010 as tb1_J301010"
        strSQL = strSQL & ",tb1.J301011 as tb1_J301011"
        strSQL = strSQL & ",tb1.J301012 as tb1_J301012"
        strSQL = strSQL & ",tb1.J301013 as tb1_J301013"
        strSQL = strSQL & ",tb1.J301014 as tb1_J301014"
        strSQL = strSQL & ",tb1.J301015 as tb1_J301015"
        ' Group J3011. For a row with DIV d, the column with suffix d − 30 receives tb2.J0011
        ' without quotes. For example, DIV 31 writes J301101.
        strSQL = strSQL & ",tb1.J301101 as tb1_J301101"
        strSQL = strSQL & ",tb1.J301102 as tb1_J301102"
        strSQL = strSQL & ",tb1.J301103 as tb1_J301103"
        strSQL = strSQL & ",tb1.J301104 as tb1_J301104"
        strSQL = strSQL & ",tb1.J301105 as tb1_J301105"
        strSQL = strSQL & ",tb1.J301106 as tb1_J301106"
        strSQL = strSQL & ",tb1.J301107 as tb1_J301107"
        strSQL = strSQL & ",tb1.J301108 as tb1_J301108"
        strSQL = strSQL & ",tb1.J301109 as tb1_J301109"
        strSQL = strSQL & ",tb1.J301110 as tb1_J301110"
        strSQL = strSQL & ",tb1.J301111 as tb1_J301111"
        strSQL = strSQL & ",tb1.J301112 as tb1_J301112"
        strSQL = strSQL & ",tb1.J301113 as tb1_J301113"
        strSQL = strSQL & ",tb1.J301114 as tb1_J301114"
        strSQL = strSQL & ",tb1.J301115 as tb1_J301115"
        ' Group J3012. It is filled from tb2.J0012 in the same way, so DIV 36 writes J301206.
        strSQL = strSQL & ",tb1.J301201 as tb1_J301201"
        strSQL = strSQL & ",tb1.J301202 as tb1_J301202"
        strSQL = strSQL & ",tb1.J301203 as tb1_J301203"
        strSQL = strSQL & ",tb1.J301204 as tb1_J301204"
        strSQL = strSQL & ",tb1.J301205 as tb1_J301205"
        strSQL = strSQL & ",tb1.J301206 as tb1_J301206"
        strSQL = strSQL & ",tb1.J301207 as tb1_J301207"
        strSQL = strSQL & ",tb1.J301208 as tb1_J301208"
        strSQL = strSQL & ",tb1.J301209 as tb1_J301209"
        strSQL = strSQL & ",tb1.J301210 as tb1_J301210"
        strSQL = strSQL & ",tb1.J301211 as tb1_J301211"
        strSQL = strSQL & ",tb1.J301212 as tb1_J301212"
        strSQL = strSQL & ",tb1.J301213 as tb1_J301213"
        strSQL = strSQL & ",tb1.J301214 as tb1_J301214"
        strSQL = strSQL & ",tb1.J301215 as tb1_J301215"
        ' Group J3013. It is filled from tb2.J0013, so DIV 32 writes J301302.
        strSQL = strSQL & ",tb1.J301301 as tb1_J301301"
        strSQL = strSQL & ",tb1.J301302 as tb1_J301302"
        strSQL = strSQL & ",tb1.J301303 as tb1_J301303"
        strSQL = strSQL & ",tb1.J301304 as tb1_J301304"
        strSQL = strSQL & ",tb1.J301305 as tb1_J301305"
        strSQL = strSQL & ",tb1.J301306 as tb1_J301306"
        strSQL = strSQL & ",tb1.J301307 as tb1_J301307"
        strSQL = strSQL & ",tb1.J301308 as tb1_J301308"
        strSQL = strSQL & ",tb1.J301309 as tb1_J301309"
        strSQL = strSQL & ",tb1.J301310 as tb1_J301310"
        strSQL = strSQL & ",tb1.J301311 as tb1_J301311"
        strSQL = strSQL & ",tb1.J301312 as tb1_J301312"
        strSQL = strSQL & ",tb1.J301313 as tb1_J301313"
        strSQL = strSQL & ",tb1.J301314 as tb1_J301314"
        strSQL = strSQL & ",tb1.J301315 as tb1_J301315"
        ' Group J3014. It is filled from tb2.J0014, so DIV 38 writes J301408.
        strSQL = strSQL & ",tb1.J301401 as tb1_J301401"
        strSQL = strSQL & ",tb1.J301402 as tb1_J301402"
        strSQL = strSQL & ",tb1.J301403 as tb1_J301403"
        strSQL = strSQL & ",tb1.J301404 as tb1_J301404"
        strSQL = strSQL & ",tb1.J301405 as tb1_J301405"
        strSQL = strSQL & ",tb1.J301406 as tb1_J301406"
        strSQL = strSQL & ",tb1.J301407 as tb1_J301407"
        strSQL = strSQL & ",tb1.J301408 as tb1_J301408"
        strSQL = strSQL & ",tb1.J301409 as tb1_J301409"
        strSQL = strSQL & ",tb1.J301410 as tb1_J301410"
        strSQL = strSQL & ",tb1.J301411 as tb1_J301411"
        strSQL = strSQL & ",tb1.J301412 as tb1_J301412"
        strSQL = strSQL & ",tb1.J301413 as tb1_J301413"
        strSQL = strSQL & ",tb1.J301414 as tb1_J301414"
        strSQL = strSQL & ",tb1.J301415 as tb1_J301415"
        ' Group J3015. It is filled from tb2.J0015, so DIV 35 writes J301505.
        strSQL = strSQL & ",tb1.J301501 as tb1_J301501"
        strSQL = strSQL & ",tb1.J301502 as tb1_J301502"
        strSQL = strSQL & ",tb1.J301503 as tb1_J301503"
        strSQL = strSQL & ",tb1.J301504 as tb1_J301504"
        strSQL = strSQL & ",tb1.J301505 as tb1_J301505"
        strSQL = strSQL & ",tb1.J301506 as tb1_J301506"
        strSQL = strSQL & ",tb1.J301507 as tb1_J301507"
        strSQL = strSQL & ",tb1.J301508 as tb1_J301508"
        strSQL = strSQL & ",tb1.J301509 as tb1_J301509"
        strSQL = strSQL & ",tb1.J301510 as tb1_J301510"
        strSQL = strSQL & ",tb1.J301511 as tb1_J301511"
        strSQL = strSQL & ",tb1.J301512 as tb1_J301512"
        strSQL = strSQL & ",tb1.J301513 as tb1_J301513"
        strSQL = strSQL & ",tb1.J301514 as tb1_J301514"
        strSQL = strSQL & ",tb1.J301515 as tb1_J301515"
        ' Group J3017 follows straight after J3015, since no J3016 group is selected here. It is
        ' filled from tb2.J0017, so DIV 37 writes J301707.
        strSQL = strSQL & ",tb1.J301701 as tb1_J301701"
        strSQL = strSQL & ",tb1.J301702 as tb1_J301702"
        strSQL = strSQL & ",tb1.J301703 as tb1_J301703"
        strSQL = strSQL & ",tb1.J301704 as tb1_J301704"
        strSQL = strSQL & ",tb1.J301705 as tb1_J301705"
        strSQL = strSQL & ",tb1.J301706 as tb1_J301706"
        strSQL = strSQL & ",tb1.J301707 as tb1_J301707"
        strSQL = strSQL & ",tb1.J301708 as tb1_J301708"
        strSQL = strSQL & ",tb1.J301709 as tb1_J301709"
        strSQL = strSQL & ",tb1.J301710 as tb1_J301710"
        strSQL = strSQL & ",tb1.J301711 as tb1_J301711"
        strSQL = strSQL & ",tb1.J301712 as tb1_J301712"
        strSQL = strSQL & ",tb1.J301713 as tb1_J301713"
        strSQL = strSQL & ",tb1.J301714 as tb1_J301714"
        strSQL = strSQL & ",tb1.J301715 as tb1_J301715"
        ' Group J3018. It is filled from tb2.J0018, so DIV 33 writes J301803.
        strSQL = strSQL & ",tb1.J301801 as tb1_J301801"
        strSQL = strSQL & ",tb1.J301802 as tb1_J301802"
        strSQL = strSQL & ",tb1.J301803 as tb1_J301803"
        strSQL = strSQL & ",tb1.J301804 as tb1_J301804"
        strSQL = strSQL & ",tb1.J301805 as tb1_J301805"
        strSQL = strSQL & ",tb1.J301806 as tb1_J301806"
        strSQL = strSQL & ",tb1.J301807 as tb1_J301807"
        strSQL = strSQL & ",tb1.J301808 as tb1_J301808"
        strSQL = strSQL & ",tb1.J301809 as tb1_J301809"
        strSQL = strSQL & ",tb1.J301810 as tb1_J301810"
        strSQL = strSQL & ",tb1.J301811 as tb1_J301811"
        strSQL = strSQL & ",tb1.J301812 as tb1_J301812"
        strSQL = strSQL & ",tb1.J301813 as tb1_J301813"
        strSQL = strSQL & ",tb1.J301814 as tb1_J301814"
        strSQL = strSQL & ",tb1.J301815 as tb1_J301815"
        ' Group J3019 is the last group. It is filled from tb2.J0019, so DIV 39 writes J301909.
        strSQL = strSQL & ",tb1.J301901 as tb1_J301901"
        strSQL = strSQL & ",tb1.J301902 as tb1_J301902"
        strSQL = strSQL & ",tb1.J301903 as tb1_J301903"
        strSQL = strSQL & ",tb1.J301904 as tb1_J301904"
        strSQL = strSQL & ",tb1.J301905 as tb1_J301905"
        strSQL = strSQL & ",tb1.J301906 as tb1_J301906"
        strSQL = strSQL & ",tb1.J301907 as tb1_J301907"
        strSQL = strSQL & ",tb1.J301908 as tb1_J301908"
        strSQL = strSQL & ",tb1.J301909 as tb1_J301909"
        strSQL = strSQL & ",tb1.J301910 as tb1_J301910"
        strSQL = strSQL & ",tb1.J301911 as tb1_J301911"
        strSQL = strSQL & ",tb1.J301912 as tb1_J301912"
        strSQL = strSQL & ",tb1.J301913 as tb1_J301913"
        strSQL = strSQL & ",tb1.J301914 as tb1_J301914"
        strSQL = strSQL & ",tb1.J301915 as tb1_J301915"
        ' DIV decides the target slot for the whole row: slot = DIV − 30. DIV 31 therefore maps to
        ' suffix 01 and DIV 39 to suffix 09 in every group.
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        ' J0010 is the only source column that goes into the UPDATE inside quotes. J0011 to J0019
        ' are placed into the statement text as they are.
        strSQL = strSQL & ",tb2.J0010 as tb2_J0010"
        strSQL = strSQL & ",tb2.J0011 as tb2_J0011"
        strSQL = strSQL & ",tb2.J0012 as tb2_J0012"
        strSQL = strSQL & ",tb2.J0013 as tb2_J0013"
        strSQL = strSQL & ",tb2.J0014 as tb2_J0014"
        strSQL = strSQL & ",tb2.J0015 as tb2_J0015"
        ' The list moves from J0015 to J0017. This matches the absence of a J3016 group among the
        ' target columns.
        strSQL = strSQL & ",tb2.J0017 as tb2_J0017"
        strSQL = strSQL & ",tb2.J0018 as tb2_J0018"
        strSQL = strSQL & ",tb2.J0019 as tb2_J0019"
        ' The rows to be updated come from this table. Each UPDATE later targets this same table
        ' through the NENDO, TCD and HCD values read here.
        strSQL = strSQL & " from JISYFINP3 as tb1"                                              '業種別原価計算表テーブル
        ' Because this is an inner join on all three keys, a JISYFINP3 row with no JISY09F21B
        ' partner is never returned and so is never updated. A row with several partners comes
        ' back once per partner.
        strSQL = strSQL & " inner join JISY09F21B as tb2" _
                        & " on tb1.NENDO =  tb2.NENDO" _
                        & " and tb1.TCD =  tb2.TCD" _
                        & " and tb1.HCD =  tb2.HCD"    '業種別保有機械リストテーブル
        ' The range is inclusive and matches exactly the nine DIV values that the If chains below
        ' test. A row with any other DIV would match no branch and would only reassign NENDO.
        strSQL = strSQL & " where tb2.DIV between 31 and 39"

        '20170110 抽出条件にNENDO追加  条件にTCD追加
        strSQL = strSQL & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                        & " order by tb2.DIV;"                                       '’SQL文の編集終了

        ' The Try covers the SELECT, every Read and every UPDATE, so a failure at any of these
        ' steps ends the method through the Catch below.
        Try
            ' Runs the SELECT and keeps the returned OdbcDataReader. The -1 is passed on
            ' unchanged.
            objJYP3ReadData = db.ExecuteSql2(strSQL, -1)

            ' If no rows match, the loop is skipped, nothing is changed, and the method still ends
            ' with True.
            If objJYP3ReadData.HasRows Then

                ' Each Read moves to the next joined row in ascending DIV order. If two partner
                ' rows share the same keys and the same DIV, both write the same columns, and the
                ' UPDATE that runs later decides the stored values.
                While objJYP3ReadData.Read()

                    ' The UPDATE text is declared inside the loop so that each row starts from an
                    ' empty statement, with nothing carried over from the previous row.
                    Dim strSQL2 As String = ""

                    ' Writes back into JISYFINP3, the same table that the SELECT read as tb1.
                    strSQL2 = "UPDATE JISYFINP3 SET "       'UPDATE文の編集開始

                    ' NENDO is set to its own value so that the SET list always has a first item.
                    ' This lets every following assignment begin with a comma. Single quotes in
                    ' the value are doubled to keep the literal closed.
                    strSQL2 &= " NENDO = " _
                            & " " _
                            & "'" _
                            + Replace(objJYP3ReadData.Item("tb1_NENDO").ToString(), "'", "''") _
                            + "'"             '年度
                    ' Exactly one of these nine checks adds a quoted J0010 value, in the column
                    ' whose suffix is DIV − 30. A null J0010 becomes the empty literal '' and not
                    ' NULL, because DBNull.ToString() gives an empty string. For example, DIV 33
                    ' with J0010 = A'B adds ,J301003 =  'A''B'.
                    If objJYP3ReadData.Item("tb2_DIV") = 31 Then
                        strSQL2 &= ",J301001 = " _
                                & " " _
                                & "'" _
                                + Replace(objJYP3ReadData.Item("tb2_J0010").ToString(), "'", "''") _
                                + "'"         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 32 Then
                        strSQL2 &= ",J301002 = " _
                                & " " _
                                & "'" _
                                + Replace(objJYP3ReadData.Item("tb2_J0010").ToString(), "'", "''") _
                                + "'"         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 33 Then
                        strSQL2 &= ",J301003 = " _
                                & " " _
                                & "'" _
                                + Replace(objJYP3ReadData.Item("tb2_J0010").ToString(), "'", "''") _
                                + "'"         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 34 Then
                        strSQL2 &= ",J301004 = " _
                                & " " _
                                & "'" _
                                + Replace(objJYP3ReadData.Item("tb2_J0010").ToString(), "'", "''") _
                                + "'"         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 35 Then
                        strSQL2 &= ",J301005 = " _
                                & " " _
                                & "'" _
                                + Replace(objJYP3ReadData.Item("tb2_J0010").ToString(), "'", "''") _
                                + "'"         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 36 Then
                        strSQL2 &= ",J301006 = " _
                                & " " _
                                & "'" _
                                + Replace(objJYP3ReadData.Item("tb2_J0010").ToString(), "'", "''") _
                                + "'"         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 37 Then
                        strSQL2 &= ",J301007 = " _
                                & " " _
                                & "'" _
                                + Replace(objJYP3ReadData.Item("tb2_J0010").ToString(), "'", "''") _
                                + "'"         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 38 Then
                        strSQL2 &= ",J301008 = " _
                                & " " _
                                & "'" _
                                + Replace(objJYP3ReadData.Item("tb2_J0010").ToString(), "'", "''") _
                                + "'"         '内容
                    End If
                    ' DIV 39 is the highest value allowed by the WHERE filter, so suffix 09 is the
                    ' highest one any UPDATE writes.
                    If objJYP3ReadData.Item("tb2_DIV") = 39 Then
                        strSQL2 &= ",J301009 = " _
                                & " " _
                                & "'" _
                                + Replace(objJYP3ReadData.Item("tb2_J0010").ToString(), "'", "''") _
                                + "'"         '内容
                    End If
                    ' Marks the end of the quoted part of the statement. The NULL rewrite applied
                    ' after the last group works only on the text after this position, so a quoted
                    ' J0010 value that happens to contain "=  ," is left as it is.
                    Dim nullPos As Integer = strSQL2.Length
                    ' From here on, the figures J0011 to J0019 go in with no quotes and no
                    ' escaping, so each must turn into text that reads as a numeric literal. A
                    ' null figure becomes an empty string, and that assignment is given NULL
                    ' before the WHERE clause is added.
                    If objJYP3ReadData.Item("tb2_DIV") = 31 Then
                        ' Each unquoted assignment is written as ",column =  value", with two
                        ' spaces after the equals sign. An empty value therefore leaves exactly
                        ' the "=  ," pattern that the later rewrite turns into NULL. Changing this
                        ' spacing would stop null figures from being found.
                        strSQL2 &= ",J301101 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0011").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 32 Then
                        strSQL2 &= ",J301102 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0011").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 33 Then
                        strSQL2 &= ",J301103 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0011").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 34 Then
                        strSQL2 &= ",J301104 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0011").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 35 Then
                        strSQL2 &= ",J301105 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0011").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 36 Then
                        strSQL2 &= ",J301106 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0011").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 37 Then
                        strSQL2 &= ",J301107 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0011").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 38 Then
                        strSQL2 &= ",J301108 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0011").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 39 Then
                        strSQL2 &= ",J301109 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0011").ToString()         '内容
                    End If
                    ' Second unquoted group. For DIV 34 with J0012 = 7, this adds ,J301204 =  7.
                    If objJYP3ReadData.Item("tb2_DIV") = 31 Then
                        strSQL2 &= ",J301201 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0012").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 32 Then
                        strSQL2 &= ",J301202 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0012").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 33 Then
                        strSQL2 &= ",J301203 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0012").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 34 Then
                        strSQL2 &= ",J301204 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0012").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 35 Then
                        strSQL2 &= ",J301205 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0012").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 36 Then
                        strSQL2 &= ",J301206 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0012").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 37 Then
                        strSQL2 &= ",J301207 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0012").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 38 Then
                        strSQL2 &= ",J301208 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0012").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 39 Then
                        strSQL2 &= ",J301209 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0012").ToString()         '内容
                    End If
                    ' Third unquoted group. For DIV 31 with a null J0013, this adds ",J301301 =  "
                    ' with nothing after it, which the later rewrite turns into NULL.
                    If objJYP3ReadData.Item("tb2_DIV") = 31 Then
                        strSQL2 &= ",J301301 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0013").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 32 Then
                        strSQL2 &= ",J301302 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0013").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 33 Then
                        strSQL2 &= ",J301303 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0013").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 34 Then
                        strSQL2 &= ",J301304 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0013").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 35 Then
                        strSQL2 &= ",J301305 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0013").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 36 Then
                        strSQL2 &= ",J301306 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0013").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 37 Then
                        strSQL2 &= ",J301307 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0013").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 38 Then
                        strSQL2 &= ",J301308 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0013").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 39 Then
                        strSQL2 &= ",J301309 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0013").ToString()         '内容
                    End If
                    ' Fourth unquoted group. As in every group, only the branch whose DIV matches
                    ' adds anything.
                    If objJYP3ReadData.Item("tb2_DIV") = 31 Then
                        strSQL2 &= ",J301401 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0014").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 32 Then
                        strSQL2 &= ",J301402 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0014").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 33 Then
                        strSQL2 &= ",J301403 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0014").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 34 Then
                        strSQL2 &= ",J301404 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0014").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 35 Then
                        strSQL2 &= ",J301405 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0014").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 36 Then
                        strSQL2 &= ",J301406 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0014").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 37 Then
                        strSQL2 &= ",J301407 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0014").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 38 Then
                        strSQL2 &= ",J301408 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0014").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 39 Then
                        strSQL2 &= ",J301409 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0014").ToString()         '内容
                    End If
                    ' Fifth unquoted group, from J0015. A row always gains one assignment from
                    ' each of the nine groups, ten SET items in all counting NENDO.
                    If objJYP3ReadData.Item("tb2_DIV") = 31 Then
                        strSQL2 &= ",J301501 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0015").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 32 Then
                        strSQL2 &= ",J301502 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0015").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 33 Then
                        strSQL2 &= ",J301503 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0015").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 34 Then
                        strSQL2 &= ",J301504 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0015").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 35 Then
                        strSQL2 &= ",J301505 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0015").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 36 Then
                        strSQL2 &= ",J301506 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0015").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 37 Then
                        strSQL2 &= ",J301507 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0015").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 38 Then
                        strSQL2 &= ",J301508 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0015").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 39 Then
                        strSQL2 &= ",J301509 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0015").ToString()         '内容
                    End If
                    ' Sixth unquoted group, from J0017. A value whose text is not a valid numeric
                    ' literal makes the statement fail, and the Catch then reports that failure.
                    If objJYP3ReadData.Item("tb2_DIV") = 31 Then
                        strSQL2 &= ",J301701 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0017").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 32 Then
                        strSQL2 &= ",J301702 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0017").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 33 Then
                        strSQL2 &= ",J301703 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0017").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 34 Then
                        strSQL2 &= ",J301704 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0017").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 35 Then
                        strSQL2 &= ",J301705 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0017").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 36 Then
                        strSQL2 &= ",J301706 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0017").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 37 Then
                        strSQL2 &= ",J301707 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0017").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 38 Then
                        strSQL2 &= ",J301708 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0017").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 39 Then
                        strSQL2 &= ",J301709 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0017").ToString()         '内容
                    End If
                    ' Seventh unquoted group, from J0018.
                    If objJYP3ReadData.Item("tb2_DIV") = 31 Then
                        strSQL2 &= ",J301801 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0018").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 32 Then
                        strSQL2 &= ",J301802 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0018").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 33 Then
                        strSQL2 &= ",J301803 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0018").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 34 Then
                        strSQL2 &= ",J301804 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0018").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 35 Then
                        strSQL2 &= ",J301805 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0018").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 36 Then
                        strSQL2 &= ",J301806 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0018").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 37 Then
                        strSQL2 &= ",J301807 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0018").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 38 Then
                        strSQL2 &= ",J301808 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0018").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 39 Then
                        strSQL2 &= ",J301809 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0018").ToString()         '内容
                    End If
                    ' Last group, from J0019. After it, a comma is added to the text after nullPos
                    ' so that the final assignment also ends in "=  ,". Each "=  ," becomes "=
                    ' NULL,", and then the added comma is trimmed. For example, ",J301904 =  "
                    ' becomes ",J301904 =  NULL".
                    If objJYP3ReadData.Item("tb2_DIV") = 31 Then
                        strSQL2 &= ",J301901 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0019").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 32 Then
                        strSQL2 &= ",J301902 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0019").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 33 Then
                        strSQL2 &= ",J301903 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0019").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 34 Then
                        strSQL2 &= ",J301904 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0019").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 35 Then
                        strSQL2 &= ",J301905 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0019").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 36 Then
                        strSQL2 &= ",J301906 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0019").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 37 Then
                        strSQL2 &= ",J301907 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0019").ToString()         '内容
                    End If
                    If objJYP3ReadData.Item("tb2_DIV") = 38 Then
                        strSQL2 &= ",J301908 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0019").ToString()         '内容
                    End If
                    ' The WHERE clause added after this matches NENDO as a quoted, escaped
                    ' literal, and TCD and HCD as unquoted values from the same joined row. For
                    ' DIV 32 the finished statement sets NENDO, J301002, J301102 … J301902 and
                    ' ends with a semicolon before db.ExecuteSql runs it while the reader is still
                    ' open.
                    If objJYP3ReadData.Item("tb2_DIV") = 39 Then
                        strSQL2 &= ",J301909 = " _
                                & " " _
                                + objJYP3ReadData.Item("tb2_J0019").ToString()         '内容
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQL2 = strSQL2.Substring(0, nullPos) & (strSQL2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    '20170110 更新条件にNENDO追加  条件にTCD追加
                    strSQL2 &= " where NENDO = '" _
                             & Replace(objJYP3ReadData.Item("tb1_NENDO").ToString(), "'", "''") _
                             & "'" _
                             & " and TCD = " _
                             & objJYP3ReadData.Item("tb1_TCD") _
                             & " and HCD = " _
                             & objJYP3ReadData.Item("tb1_HCD") _
                             & ";"
                    '20170110 更新条件にNENDO追加  条件にTCD追加  ここまで

                    Call db.ExecuteSql(strSQL2, -1)

                End While

            End If
            ' Reached only after every joined row has been read and its UPDATE executed. This
            ' method opens no transaction, so if an UPDATE throws partway through, the updates
            ' already executed are not undone here.
            blnRetValue = True
        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException. The caller therefore receives an exception for any failure, not a
            ' False result.
            Throw New Exception("J08021FZS7 " + ex.Message, ex)
        Finally
            ' The check is needed because the reader is still Nothing when ExecuteSql2 itself
            ' failed.
            If objJYP3ReadData IsNot Nothing Then
                ' Releases the reader on both the normal path and the exception path, after all
                ' UPDATE statements have run.
                objJYP3ReadData.Dispose()
            End If
        End Try

        ' Every failure path rethrows, so this line can only return True. The False that the flag
        ' starts with is never returned.
        Return blnRetValue

    End Function

End Class
