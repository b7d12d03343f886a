' Copies figures for divisions 28 to 36 from JISY08F21C into the matching columns of JISYFINP4,
' for the year in gﾈﾝﾄﾞ and the TCD value in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One SELECT joins the two tables on
' NENDO, TCD and HCD, and the reader loop turns each joined row into one UPDATE of the JISYFINP4
' row it was joined from. DIV picks the column suffix, so DIV 28 writes the columns ending in 01
' and DIV 36 those ending in 09, one column in each of the J4010 to J4019 groups except J4016.
' J0010 is written as quoted text and the other eight source values as unquoted numbers, with
' empty numbers turned into NULL. Both globals and the shared db object must be set before the
' function is called.
Option Explicit On

Imports TALBETRA.ClsComFnc
Imports TALBETRA.ClsCom
Imports TALBETRA.clsIFFM02
Imports TALBETRA.clsIFIM03
Imports TALBETRA.ClsKeisyoInfo

Partial Public Class ClsPrtput

    '[IF 0702.2FS8]
    '関数名：J07022FS8
    '機能　：J07022FS8を作成
    Public Function J07022FS8() As Boolean
        ' Declared outside the Try so that Finally can dispose the reader whichever way the block
        ' exits.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        ' Becomes True once the loop finishes. Any exception is rethrown, so a caller gets either
        ' True or an exception and never False.
        Dim sRtn As Boolean = False
        Dim strSQL As String = ""

        ' Each column gets an alias with its table prefix (tb1_, tb2_) because both tables share
        ' NENDO, TCD and HCD. The loop reads values by these alias names, so renaming an alias
        ' breaks the matching dr(...) lookup.
        strSQL += "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J401001 as tb1_J401001"
        strSQL += ",tb1.J401002 as tb1_J401002"
        strSQL += ",tb1.J401003 as tb1_J401003"
        strSQL += ",tb1.J401004 as tb1_J401004"
        strSQL += ",tb1.J401005 as tb1_J401005"
        strSQL += ",tb1.J401006 as tb1_J401006"
        strSQL += ",tb1.J401007 as tb1_J401007"
        strSQL += ",tb1.J401008 as tb1_J401008"
        strSQL += ",tb1.J401009 as tb1_J401009"
        strSQL += ",tb1.J401010 as tb1_J401010"
        strSQL += ",tb1.J401011 as tb1_J401011"
        strSQL += ",tb1.J401012 as tb1_J401012"
        strSQL += ",tb1.J401013 as tb1_J401013"
        strSQL += ",tb1.J401014 as tb1_J401014"
        strSQL += ",tb1.J401015 as tb1_J401015"
        strSQL += ",tb1.J401101 as tb1_J401101"
        strSQL += ",tb1.J401102 as tb1_J401102"
        strSQL += ",tb1.J401103 as tb1_J401103"
        strSQL += ",tb1.J401104 as tb1_J401104"
        strSQL += ",tb1.J401105 as tb1_J401105"
        strSQL += ",tb1.J401106 as tb1_J401106"
        strSQL += ",tb1.J401107 as tb1_J401107"
        strSQL += ",tb1.J401108 as tb1_J401108"
        strSQL += ",tb1.J401109 as tb1_J401109"
        strSQL += ",tb1.J401110 as tb1_J401110"
        strSQL += ",tb1.J401111 as tb1_J401111"
        strSQL += ",tb1.J401112 as tb1_J401112"
        strSQL += ",tb1.J401113 as tb1_J401113"
        strSQL += ",tb1.J401114 as tb1_J401114"
        strSQL += ",tb1.J401115 as tb1_J401115"
        strSQL += ",tb1.J401201 as tb1_J401201"
        strSQL += ",tb1.J401202 as tb1_J401202"
        strSQL += ",tb1.J401203 as tb1_J401203"
        strSQL += ",tb1.J401204 as tb1_J401204"
        strSQL += ",tb1.J401205 as tb1_J401205"
        strSQL += ",tb1.J401206 as tb1_J401206"
        strSQL += ",tb1.J401207 as tb1_J401207"
        strSQL += ",tb1.J401208 as tb1_J401208"
        strSQL += ",tb1.J401209 as tb1_J401209"
        strSQL += ",tb1.J401210 as tb1_J401210"
        strSQL += ",tb1.J401211 as tb1_J401211"
        strSQL += ",tb1.J401212 as tb1_J401212"
        strSQL += ",tb1.J401213 as tb1_J401213"
        strSQL += ",tb1.J401214 as tb1_J401214"
        strSQL += ",tb1.J401215 as tb1_J401215"
        strSQL += ",tb1.J401301 as tb1_J401301"
        strSQL += ",tb1.J401302 as tb1_J401302"
        strSQL += ",tb1.J401303 as tb1_J401303"
        strSQL += ",tb1.J401304 as tb1_J401304"
        strSQL += ",tb1.J401305 as tb1_J401305"
        strSQL += ",tb1.J401306 as tb1_J401306"
        strSQL += ",tb1.J401307 as tb1_J401307"
        strSQL += ",tb1.J401308 as tb1_J401308"
        strSQL += ",tb1.J401309 as tb1_J401309"
        strSQL += ",tb1.J401310 as tb1_J401310"
        strSQL += ",tb1.J401311 as tb1_J401311"
        strSQL += ",tb1.J401312 as tb1_J401312"
        strSQL += ",tb1.J401313 as tb1_J401313"
        strSQL += ",tb1.J401314 as tb1_J401314"
        strSQL += ",tb1.J401315 as tb1_J401315"
        strSQL += ",tb1.J401401 as tb1_J401401"
        strSQL += ",tb1.J401402 as tb1_J401402"
        strSQL += ",tb1.J401403 as tb1_J401403"
        strSQL += ",tb1.J401404 as tb1_J401404"
        strSQL += ",tb1.J401405 as tb1_J401405"
        strSQL += ",tb1.J401406 as tb1_J401406"
        strSQL += ",tb1.J401407 as tb1_J401407"
        strSQL += ",tb1.J401408 as tb1_J401408"
        strSQL += ",tb1.J401409 as tb1_J401409"
        strSQL += ",tb1.J401410 as tb1_J401410"
        strSQL += ",tb1.J401411 as tb1_J401411"
        strSQL += ",tb1.J401412 as tb1_J401412"
        strSQL += ",tb1.J401413 as tb1_J401413"
        strSQL += ",tb1.J401414 as tb1_J401414"
        strSQL += ",tb1.J401415 as tb1_J401415"
        strSQL += ",tb1.J401501 as tb1_J401501"
        strSQL += ",tb1.J401502 as tb1_J401502"
        strSQL += ",tb1.J401503 as tb1_J401503"
        strSQL += ",tb1.J401504 as tb1_J401504"
        strSQL += ",tb1.J401505 as tb1_J401505"
        strSQL += ",tb1.J401506 as tb1_J401506"
        strSQL += ",tb1.J401507 as tb1_J401507"
        strSQL += ",tb1.J401508 as tb1_J401508"
        strSQL += ",tb1.J401509 as tb1_J401509"
        strSQL += ",tb1.J401510 as tb1_J401510"
        strSQL += ",tb1.J401511 as tb1_J401511"
        strSQL += ",tb1.J401512 as tb1_J401512"
        strSQL += ",tb1.J401513 as tb1_J401513"
        strSQL += ",tb1.J401514 as tb1_J401514"
        strSQL += ",tb1.J401515 as tb1_J401515"
        strSQL += ",tb1.J401701 as tb1_J401701"
        strSQL += ",tb1.J401702 as tb1_J401702"
        strSQL += ",tb1.J401703 as tb1_J401703"
        strSQL += ",tb1.J401704 as tb1_J401704"
        strSQL += ",tb1.J401705 as tb1_J401705"
        strSQL += ",tb1.J401706 as tb1_J401706"
        strSQL += ",tb1.J401707 as tb1_J401707"
        strSQL += ",tb1.J401708 as tb1_J401708"
        strSQL += ",tb1.J401709 as tb1_J401709"
        strSQL += ",tb1.J401710 as tb1_J401710"
        strSQL += ",tb1.J401711 as tb1_J401711"
        strSQL += ",tb1.J401712 as tb1_J401712"
        strSQL += ",tb1.J401713 as tb1_J401713"
        strSQL += ",tb1.J401714 as tb1_J401714"
        strSQL += ",tb1.J401715 as tb1_J401715"
        strSQL += ",tb1.J401801 as tb1_J401801"
        strSQL += ",tb1.J401802 as tb1_J401802"
        strSQL += ",tb1.J401803 as tb1_J401803"
        strSQL += ",tb1.J401804 as tb1_J401804"
        strSQL += ",tb1.J401805 as tb1_J401805"
        strSQL += ",tb1.J401806 as tb1_J401806"
        strSQL += ",tb1.J401807 as tb1_J401807"
        strSQL += ",tb1.J401808 as tb1_J401808"
        strSQL += ",tb1.J401809 as tb1_J401809"
        strSQL += ",tb1.J401810 as tb1_J401810"
        strSQL += ",tb1.J401811 as tb1_J401811"
        strSQL += ",tb1.J401812 as tb1_J401812"
        strSQL += ",tb1.J401813 as tb1_J401813"
        strSQL += ",tb1.J401814 as tb1_J401814"
        strSQL += ",tb1.J401815 as tb1_J401815"
        strSQL += ",tb1.J401901 as tb1_J401901"
        strSQL += ",tb1.J401902 as tb1_J401902"
        strSQL += ",tb1.J401903 as tb1_J401903"
        strSQL += ",tb1.J401904 as tb1_J401904"
        strSQL += ",tb1.J401905 as tb1_J401905"
        strSQL += ",tb1.J401906 as tb1_J401906"
        strSQL += ",tb1.J401907 as tb1_J401907"
        strSQL += ",tb1.J401908 as tb1_J401908"
        strSQL += ",tb1.J401909 as tb1_J401909"
        strSQL += ",tb1.J401910 as tb1_J401910"
        strSQL += ",tb1.J401911 as tb1_J401911"
        strSQL += ",tb1.J401912 as tb1_J401912"
        strSQL += ",tb1.J401913 as tb1_J401913"
        strSQL += ",tb1.J401914 as tb1_J401914"
        strSQL += ",tb1.J401915 as tb1_J401915"
        ' From JISY08F21C, DIV chooses the target suffix and J0010 to J0019 are the copied values.
        ' J0016 is not selected.
        strSQL += ",tb2.DIV as tb2_DIV"
        strSQL += ",tb2.J0010 as tb2_J0010"
        strSQL += ",tb2.J0011 as tb2_J0011"
        strSQL += ",tb2.J0012 as tb2_J0012"
        strSQL += ",tb2.J0013 as tb2_J0013"
        strSQL += ",tb2.J0014 as tb2_J0014"
        strSQL += ",tb2.J0015 as tb2_J0015"
        strSQL += ",tb2.J0017 as tb2_J0017"
        strSQL += ",tb2.J0018 as tb2_J0018"
        strSQL += ",tb2.J0019 as tb2_J0019"
        strSQL += " from JISYFINP4 as tb1"
        ' This is an inner join, so a JISYFINP4 row with no JISY08F21C row for the same NENDO, TCD
        ' and HCD is not updated and keeps its current values.
        strSQL += " inner join JISY08F21C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Only the nine divisions 28 to 36 are read, and they map one-to-one to suffixes 01 to 09
        ' below. If this range is widened, the extra DIV values need their own branches; otherwise
        ' their UPDATE would set only NENDO.
        strSQL += " where tb2.DIV between 28 and 36"
        ' NENDO is compared as quoted text with single quotes doubled. The TCD value is
        ' concatenated without quotes, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must render as a numeric literal or the
        ' statement fails.
        strSQL += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows arrive in ascending DIV order. Two source rows with the same NENDO, TCD, HCD and
        ' DIV write the same columns, and the later UPDATE wins.
        strSQL += " order by tb2.DIV;"

        ' A failure in the read or in any UPDATE goes to the Catch. This function issues no
        ' rollback, so rows already updated for earlier source rows stay as written.
        Try
            '集計結果格納テーブルの取得
            dr = db.ExecuteSql2(strSQL, -1)
            ' When nothing joins, the loop is skipped, JISYFINP4 is left unchanged and the
            ' function still returns True.
            If dr.HasRows = True Then
                ' One UPDATE is sent per joined row through the same db object while this reader
                ' is still open and positioned on that row.
                Do While dr.Read()
                    ' NENDO is set to its own current value so that the SET list always has a
                    ' first item. Every later assignment can then start with a comma, whichever
                    ' DIV branch fires.
                    Dim sqlStr As String = "UPDATE JISYFINP4 SET "
                    sqlStr += " NENDO =  " & "'" & dr("tb1_NENDO").ToString.Replace("'", "''") & "'"
                    ' The suffix is DIV minus 27: DIV 28 writes J401001 and DIV 33 writes J401006.
                    ' J0010 is wrapped in quotes with embedded quotes doubled, so a null here is
                    ' stored as the empty string '' rather than NULL.
                    If dr("tb2_DIV") = 28 Then
                        sqlStr += ",J401001 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sqlStr += ",J401002 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sqlStr += ",J401003 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 31 Then
                        sqlStr += ",J401004 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 32 Then
                        sqlStr += ",J401005 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 33 Then
                        sqlStr += ",J401006 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 34 Then
                        sqlStr += ",J401007 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 35 Then
                        sqlStr += ",J401008 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 36 Then
                        sqlStr += ",J401009 =  " & "'" & dr("tb2_J0010").ToString.Replace("'", "''") & "'"
                    End If
                    ' Everything before nullPos is the NENDO and J4010 text part, and the NULL
                    ' rewrite scans only from here on, so quoted text that happens to contain "=
                    ' ," is never altered. For DIV 31 with J0012 null, the segment holds ",J401204
                    ' =  ,J401304 =  7", which the rewrite turns into ",J401204 =  NULL,J401304 =
                    ' 7".
                    Dim nullPos As Integer = sqlStr.Length
                    ' Counts are concatenated without quotes, so each value must render as a
                    ' numeric literal. A null value renders as empty text, and that assignment is
                    ' given NULL before the WHERE clause is added.
                    If dr("tb2_DIV") = 28 Then
                        ' J0011 fills the J4011 group using the same DIV-minus-27 suffix rule as
                        ' the text group, and each numeric group below repeats that rule with its
                        ' own source column.
                        sqlStr += ",J401101 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sqlStr += ",J401102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sqlStr += ",J401103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        sqlStr += ",J401104 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        sqlStr += ",J401105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        sqlStr += ",J401106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        sqlStr += ",J401107 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        sqlStr += ",J401108 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        sqlStr += ",J401109 =  " & dr("tb2_J0011").ToString
                    End If
                    ' J0012 fills the J4012 group. A row with DIV 29, for example, appends
                    ' ",J401202 =  " followed by its J0012 value.
                    If dr("tb2_DIV") = 28 Then
                        sqlStr += ",J401201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sqlStr += ",J401202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sqlStr += ",J401203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        sqlStr += ",J401204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        sqlStr += ",J401205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        sqlStr += ",J401206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        sqlStr += ",J401207 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        sqlStr += ",J401208 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        sqlStr += ",J401209 =  " & dr("tb2_J0012").ToString
                    End If
                    ' J0013 fills the J4013 group. The two spaces after "=" are part of the
                    ' pattern the NULL rewrite searches for, so this spacing must match in every
                    ' numeric assignment.
                    If dr("tb2_DIV") = 28 Then
                        sqlStr += ",J401301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sqlStr += ",J401302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sqlStr += ",J401303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        sqlStr += ",J401304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        sqlStr += ",J401305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        sqlStr += ",J401306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        sqlStr += ",J401307 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        sqlStr += ",J401308 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        sqlStr += ",J401309 =  " & dr("tb2_J0013").ToString
                    End If
                    ' J0014 fills the J4014 group. A decimal value is written the way ToString
                    ' renders it, so it must render as a valid SQL numeric literal.
                    If dr("tb2_DIV") = 28 Then
                        sqlStr += ",J401401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sqlStr += ",J401402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sqlStr += ",J401403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        sqlStr += ",J401404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        sqlStr += ",J401405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        sqlStr += ",J401406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        sqlStr += ",J401407 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        sqlStr += ",J401408 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        sqlStr += ",J401409 =  " & dr("tb2_J0014").ToString
                    End If
                    ' J0015 fills the J4015 group. After this comes the J4017 group, and the J4016
                    ' columns are never assigned by this function.
                    If dr("tb2_DIV") = 28 Then
                        sqlStr += ",J401501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sqlStr += ",J401502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sqlStr += ",J401503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        sqlStr += ",J401504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        sqlStr += ",J401505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        sqlStr += ",J401506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        sqlStr += ",J401507 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        sqlStr += ",J401508 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        sqlStr += ",J401509 =  " & dr("tb2_J0015").ToString
                    End If
                    ' J0017 fills the J4017 group, for example J401707 when DIV is 34.
                    If dr("tb2_DIV") = 28 Then
                        sqlStr += ",J401701 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sqlStr += ",J401702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sqlStr += ",J401703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        sqlStr += ",J401704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        sqlStr += ",J401705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        sqlStr += ",J401706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        sqlStr += ",J401707 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        sqlStr += ",J401708 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        sqlStr += ",J401709 =  " & dr("tb2_J0017").ToString
                    End If
                    ' J0018 fills the J4018 group, for example J401808 when DIV is 35.
                    If dr("tb2_DIV") = 28 Then
                        sqlStr += ",J401801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sqlStr += ",J401802 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sqlStr += ",J401803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        sqlStr += ",J401804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        sqlStr += ",J401805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        sqlStr += ",J401806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        sqlStr += ",J401807 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        sqlStr += ",J401808 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        sqlStr += ",J401809 =  " & dr("tb2_J0018").ToString
                    End If
                    ' J0019 fills the J4019 group, and its assignment ends the SET list. The
                    ' rewrite appends a comma before replacing so that an empty last value such as
                    ' ",J401909 =  " still matches "=  ,", and TrimEnd then removes that added
                    ' comma.
                    If dr("tb2_DIV") = 28 Then
                        sqlStr += ",J401901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sqlStr += ",J401902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sqlStr += ",J401903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        sqlStr += ",J401904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        sqlStr += ",J401905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        sqlStr += ",J401906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        sqlStr += ",J401907 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 35 Then
                        sqlStr += ",J401908 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 36 Then
                        sqlStr += ",J401909 =  " & dr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sqlStr = sqlStr.Substring(0, nullPos) & (sqlStr.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause targets the JISYFINP4 row the values were joined from.
                    ' NENDO is quoted and escaped as in the SELECT, while TCD and HCD are
                    ' concatenated raw and so must be numeric. For DIV 31 the finished statement
                    ' reads "UPDATE JISYFINP4 SET NENDO = '…',J401004 = '…',J401104 = …,…,J401904
                    ' = … where NENDO = '…' and TCD = … and HCD = …;".
                    sqlStr += " where NENDO = " & "'" & dr("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"
                    'テーブルの更新
                    db.ExecuteSql(sqlStr, -1)
                Loop
            End If
            ' Reached after the last joined row is written, or at once when no rows joined.
            sRtn = True
        Catch ex As Exception
            ' Prefixes the message with the function name and keeps the original exception as
            ' InnerException, so a caller can tell which step failed without losing the database
            ' error.
            Throw New Exception("J07022FS8 " + ex.Message, ex)
        Finally
            ' Runs on both success and failure. dr is still Nothing if ExecuteSql2 threw before
            ' returning, which is why the check comes first.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Only reached with True, since every failure path leaves through the rethrow above.
        Return sRtn

    End Function

End Class
