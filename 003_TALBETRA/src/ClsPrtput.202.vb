' Copies values from rows of JISY08KF741 into matching rows of JISYFINP4, for the year in gﾈﾝﾄﾞ,
' the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the KBN passed in as g区分. A joined SELECT reads one row per key
' and DIV in the range 28 to 36. The loop turns each row into its own UPDATE statement. That
' statement writes the row's J0010–J0019 values into the JISYFINP4 columns whose two-digit slot is
' DIV minus 27. ToSqlLiteral2 quotes the NENDO values and the J0010 value. The other source values
' go in as bare text, and empty ones are rewritten to NULL.
Imports System
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc

Imports TALBETRA.com_ex
Imports TALBETRA.ClsComFnc
Imports TALBETRA.ClsFaid

Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.AspNet.Identity
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Public Class ClsPrtput

    '==============================================================================
    ' 機能：実査SVデータ設定
    '
    ' 戻値：True   = 抽出成功、False = 抽出失敗
    '
    '==============================================================================
    Public Function J070411FS8(ByVal g区分 As String) As Boolean

        ' The result starts as False, but every failure is rethrown below. A caller therefore only
        ' ever receives True, including when no row matches.
        J070411FS8 = False

        ' Declared outside the Try so the Finally block can dispose it. It is still Nothing there
        ' if ExecuteSql2 throws before returning a reader.
        Dim dw As OdbcDataReader = Nothing

        '### 2018/05/25 Stt 変更指示（新規対応）
        Dim sql As String

        ' 年度と団体は必ず特定できるので、テーブルはそれでjoin

        sql = "select "
        ' Both tables have NENDO, TCD and HCD, so the key columns are aliased with a tb1_ prefix.
        ' The loop reads them under these aliases to build each UPDATE's WHERE clause.
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"

        ' The tb1 column names are J40, then a group digit, then a two-digit slot. Slots 01–15 are
        ' selected for groups 0–5 and 7–9. The update below writes slots 01–09 only.
        sql += ",tb1.J401001 as tb1_J401001"
        sql += ",tb1.J401002 as tb1_J401002"
        sql += ",tb1.J401003 as tb1_J401003"
        sql += ",tb1.J401004 as tb1_J401004"
        sql += ",tb1.J401005 as tb1_J401005"
        sql += ",tb1.J401006 as tb1_J401006"
        sql += ",tb1.J401007 as tb1_J401007"
        sql += ",tb1.J401008 as tb1_J401008"
        sql += ",tb1.J401009 as tb1_J401009"
        sql += ",tb1.J401010 as tb1_J401010"
        sql += ",tb1.J401011 as tb1_J401011"
        sql += ",tb1.J401012 as tb1_J401012"
        sql += ",tb1.J401013 as tb1_J401013"
        sql += ",tb1.J401014 as tb1_J401014"
        sql += ",tb1.J401015 as tb1_J401015"

        sql += ",tb1.J401101 as tb1_J401101"
        sql += ",tb1.J401102 as tb1_J401102"
        sql += ",tb1.J401103 as tb1_J401103"
        sql += ",tb1.J401104 as tb1_J401104"
        sql += ",tb1.J401105 as tb1_J401105"
        sql += ",tb1.J401106 as tb1_J401106"
        sql += ",tb1.J401107 as tb1_J401107"
        sql += ",tb1.J401108 as tb1_J401108"
        sql += ",tb1.J401109 as tb1_J401109"
        sql += ",tb1.J401110 as tb1_J401110"
        sql += ",tb1.J401111 as tb1_J401111"
        sql += ",tb1.J401112 as tb1_J401112"
        sql += ",tb1.J401113 as tb1_J401113"
        sql += ",tb1.J401114 as tb1_J401114"
        sql += ",tb1.J401115 as tb1_J401115"

        sql += ",tb1.J401201 as tb1_J401201"
        sql += ",tb1.J401202 as tb1_J401202"
        sql += ",tb1.J401203 as tb1_J401203"
        sql += ",tb1.J401204 as tb1_J401204"
        sql += ",tb1.J401205 as tb1_J401205"
        sql += ",tb1.J401206 as tb1_J401206"
        sql += ",tb1.J401207 as tb1_J401207"
        sql += ",tb1.J401208 as tb1_J401208"
        sql += ",tb1.J401209 as tb1_J401209"
        sql += ",tb1.J401210 as tb1_J401210"
        sql += ",tb1.J401211 as tb1_J401211"
        sql += ",tb1.J401212 as tb1_J401212"
        sql += ",tb1.J401213 as tb1_J401213"
        sql += ",tb1.J401214 as tb1_J401214"
        sql += ",tb1.J401215 as tb1_J401215"

        sql += ",tb1.J401301 as tb1_J401301"
        sql += ",tb1.J401302 as tb1_J401302"
        sql += ",tb1.J401303 as tb1_J401303"
        sql += ",tb1.J401304 as tb1_J401304"
        sql += ",tb1.J401305 as tb1_J401305"
        sql += ",tb1.J401306 as tb1_J401306"
        sql += ",tb1.J401307 as tb1_J401307"
        sql += ",tb1.J401308 as tb1_J401308"
        sql += ",tb1.J401309 as tb1_J401309"
        sql += ",tb1.J401310 as tb1_J401310"
        sql += ",tb1.J401311 as tb1_J401311"
        sql += ",tb1.J401312 as tb1_J401312"
        sql += ",tb1.J401313 as tb1_J401313"
        sql += ",tb1.J401314 as tb1_J401314"
        sql += ",tb1.J401315 as tb1_J401315"

        sql += ",tb1.J401401 as tb1_J401401"
        sql += ",tb1.J401402 as tb1_J401402"
        sql += ",tb1.J401403 as tb1_J401403"
        sql += ",tb1.J401404 as tb1_J401404"
        sql += ",tb1.J401405 as tb1_J401405"
        sql += ",tb1.J401406 as tb1_J401406"
        sql += ",tb1.J401407 as tb1_J401407"
        sql += ",tb1.J401408 as tb1_J401408"
        sql += ",tb1.J401409 as tb1_J401409"
        sql += ",tb1.J401410 as tb1_J401410"
        sql += ",tb1.J401411 as tb1_J401411"
        sql += ",tb1.J401412 as tb1_J401412"
        sql += ",tb1.J401413 as tb1_J401413"
        sql += ",tb1.J401414 as tb1_J401414"
        sql += ",tb1.J401415 as tb1_J401415"

        sql += ",tb1.J401501 as tb1_J401501"
        sql += ",tb1.J401502 as tb1_J401502"
        sql += ",tb1.J401503 as tb1_J401503"
        sql += ",tb1.J401504 as tb1_J401504"
        sql += ",tb1.J401505 as tb1_J401505"
        sql += ",tb1.J401506 as tb1_J401506"
        sql += ",tb1.J401507 as tb1_J401507"
        sql += ",tb1.J401508 as tb1_J401508"
        sql += ",tb1.J401509 as tb1_J401509"
        sql += ",tb1.J401510 as tb1_J401510"
        sql += ",tb1.J401511 as tb1_J401511"
        sql += ",tb1.J401512 as tb1_J401512"
        sql += ",tb1.J401513 as tb1_J401513"
        sql += ",tb1.J401514 as tb1_J401514"
        sql += ",tb1.J401515 as tb1_J401515"

        sql += ",tb1.J401701 as tb1_J401701"
        sql += ",tb1.J401702 as tb1_J401702"
        sql += ",tb1.J401703 as tb1_J401703"
        sql += ",tb1.J401704 as tb1_J401704"
        sql += ",tb1.J401705 as tb1_J401705"
        sql += ",tb1.J401706 as tb1_J401706"
        sql += ",tb1.J401707 as tb1_J401707"
        sql += ",tb1.J401708 as tb1_J401708"
        sql += ",tb1.J401709 as tb1_J401709"
        sql += ",tb1.J401710 as tb1_J401710"
        sql += ",tb1.J401711 as tb1_J401711"
        sql += ",tb1.J401712 as tb1_J401712"
        sql += ",tb1.J401713 as tb1_J401713"
        sql += ",tb1.J401714 as tb1_J401714"
        sql += ",tb1.J401715 as tb1_J401715"

        sql += ",tb1.J401801 as tb1_J401801"
        sql += ",tb1.J401802 as tb1_J401802"
        sql += ",tb1.J401803 as tb1_J401803"
        sql += ",tb1.J401804 as tb1_J401804"
        sql += ",tb1.J401805 as tb1_J401805"
        sql += ",tb1.J401806 as tb1_J401806"
        sql += ",tb1.J401807 as tb1_J401807"
        sql += ",tb1.J401808 as tb1_J401808"
        sql += ",tb1.J401809 as tb1_J401809"
        sql += ",tb1.J401810 as tb1_J401810"
        sql += ",tb1.J401811 as tb1_J401811"
        sql += ",tb1.J401812 as tb1_J401812"
        sql += ",tb1.J401813 as tb1_J401813"
        sql += ",tb1.J401814 as tb1_J401814"
        sql += ",tb1.J401815 as tb1_J401815"

        sql += ",tb1.J401901 as tb1_J401901"
        sql += ",tb1.J401902 as tb1_J401902"
        sql += ",tb1.J401903 as tb1_J401903"
        sql += ",tb1.J401904 as tb1_J401904"
        sql += ",tb1.J401905 as tb1_J401905"
        sql += ",tb1.J401906 as tb1_J401906"
        sql += ",tb1.J401907 as tb1_J401907"
        sql += ",tb1.J401908 as tb1_J401908"
        sql += ",tb1.J401909 as tb1_J401909"
        sql += ",tb1.J401910 as tb1_J401910"
        sql += ",tb1.J401911 as tb1_J401911"
        sql += ",tb1.J401912 as tb1_J401912"
        sql += ",tb1.J401913 as tb1_J401913"
        sql += ",tb1.J401914 as tb1_J401914"
        sql += ",tb1.J401915 as tb1_J401915"

        ' DIV picks the slot. J0010–J0019, without J0016, are the source values, and J001g feeds
        ' target group g (J401gnn).
        sql += ",tb2.DIV as tb2_DIV"
        sql += ",tb2.J0010 as tb2_J0010"
        sql += ",tb2.J0011 as tb2_J0011"
        sql += ",tb2.J0012 as tb2_J0012"
        sql += ",tb2.J0013 as tb2_J0013"
        sql += ",tb2.J0014 as tb2_J0014"
        sql += ",tb2.J0015 as tb2_J0015"
        sql += ",tb2.J0017 as tb2_J0017"
        sql += ",tb2.J0018 as tb2_J0018"
        sql += ",tb2.J0019 as tb2_J0019"

        sql += " from JISYFINP4 as tb1"
        ' This is an inner join on all three key columns. A JISYFINP4 row without a JISY08KF741
        ' partner in the DIV range yields no reader row, so it is left unchanged.
        sql += " inner join JISY08KF741 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Limiting DIV to 28–36 keeps the derived slot between 01 and 09. g区分 is embedded as a
        ' quoted literal with its single quotes doubled, so a value a'b becomes 'a''b'.
        sql += " where tb2.DIV between 28 and 36 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' The year is quoted the same way after CStr. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is appended without quotes.
        ' ORDER BY DIV makes the updates for one key run in ascending slot order.
        sql += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        '### 2018/05/25 End

        Try
            ' The reader stays open for the whole loop. Each UPDATE below is issued through
            ' db.ExecuteSql while it is still being read.
            dw = db.ExecuteSql2(sql, -1)    '### 2018/05/25 変更

            '### 2018/05/28 Stt リスト方式で追加更新に変更
            If dw.HasRows = True Then
                ' Each reader row is one DIV for one key. The same JISYFINP4 row can therefore be
                ' updated several times, once per DIV, and each pass touches a different set of
                ' slot columns.
                While dw.Read = True

                    Dim sqlStr As String = "UPDATE " & "JISYFINP4" & " SET "
                    ' NENDO is set to its own value, which changes nothing but gives the SET list
                    ' a first item. That lets every conditional assignment below start with a
                    ' comma.
                    sqlStr += " NENDO =  " & ToSqlLiteral2(dw("tb1_NENDO"))

                    ' DIV maps to slot DIV−27, so 28 gives 01 and 36 gives 09. For DIV 31 only the
                    ' J401004 branch of this chain matches. DIV is compared to the integer
                    ' constants through late binding on the reader's object value.
                    If dw("tb2_DIV") = 28 Then
                        ' Only J0010 goes through ToSqlLiteral2. Group 0 is the only target written
                        ' as a quoted text literal.
                        sqlStr += ",J401001 =  " & ToSqlLiteral2(dw("tb2_J0010"))
                    End If
                    If dw("tb2_DIV") = 29 Then
                        sqlStr += ",J401002 =  " & ToSqlLiteral2(dw("tb2_J0010"))
                    End If
                    If dw("tb2_DIV") = 30 Then
                        sqlStr += ",J401003 =  " & ToSqlLiteral2(dw("tb2_J0010"))
                    End If
                    If dw("tb2_DIV") = 31 Then
                        sqlStr += ",J401004 =  " & ToSqlLiteral2(dw("tb2_J0010"))
                    End If
                    If dw("tb2_DIV") = 32 Then
                        sqlStr += ",J401005 =  " & ToSqlLiteral2(dw("tb2_J0010"))
                    End If
                    If dw("tb2_DIV") = 33 Then
                        sqlStr += ",J401006 =  " & ToSqlLiteral2(dw("tb2_J0010"))
                    End If
                    If dw("tb2_DIV") = 34 Then
                        sqlStr += ",J401007 =  " & ToSqlLiteral2(dw("tb2_J0010"))
                    End If
                    If dw("tb2_DIV") = 35 Then
                        sqlStr += ",J401008 =  " & ToSqlLiteral2(dw("tb2_J0010"))
                    End If
                    If dw("tb2_DIV") = 36 Then
                        sqlStr += ",J401009 =  " & ToSqlLiteral2(dw("tb2_J0010"))
                    End If
                    ' nullPos marks where the unquoted assignments begin, so the NULL rewrite
                    ' below only looks at text after this point. The quoted J4010nn assignment
                    ' lies before it and is never rewritten, so a NULL J0010 is stored as ''.
                    Dim nullPos As Integer = sqlStr.Length
                    ' The J0011–J0019 values are appended through ToString without quotes. A
                    ' DBNull yields empty text and leaves the assignment ending in "=  " with
                    ' nothing after it.
                    If dw("tb2_DIV") = 28 Then
                        sqlStr += ",J401101 =  " + dw("tb2_J0011").ToString
                    End If
                    If dw("tb2_DIV") = 29 Then
                        sqlStr += ",J401102 =  " + dw("tb2_J0011").ToString
                    End If
                    If dw("tb2_DIV") = 30 Then
                        sqlStr += ",J401103 =  " + dw("tb2_J0011").ToString
                    End If
                    If dw("tb2_DIV") = 31 Then
                        sqlStr += ",J401104 =  " + dw("tb2_J0011").ToString
                    End If
                    If dw("tb2_DIV") = 32 Then
                        sqlStr += ",J401105 =  " + dw("tb2_J0011").ToString
                    End If
                    If dw("tb2_DIV") = 33 Then
                        sqlStr += ",J401106 =  " + dw("tb2_J0011").ToString
                    End If
                    If dw("tb2_DIV") = 34 Then
                        sqlStr += ",J401107 =  " + dw("tb2_J0011").ToString
                    End If
                    If dw("tb2_DIV") = 35 Then
                        sqlStr += ",J401108 =  " + dw("tb2_J0011").ToString
                    End If
                    If dw("tb2_DIV") = 36 Then
                        sqlStr += ",J401109 =  " + dw("tb2_J0011").ToString
                    End If
                    ' Group 2 takes J0012 and uses the same DIV-to-slot rule as group 1. Exactly
                    ' one branch per group matches for a DIV in 28–36.
                    If dw("tb2_DIV") = 28 Then
                        sqlStr += ",J401201 =  " + dw("tb2_J0012").ToString
                    End If
                    If dw("tb2_DIV") = 29 Then
                        sqlStr += ",J401202 =  " + dw("tb2_J0012").ToString
                    End If
                    If dw("tb2_DIV") = 30 Then
                        sqlStr += ",J401203 =  " + dw("tb2_J0012").ToString
                    End If
                    If dw("tb2_DIV") = 31 Then
                        sqlStr += ",J401204 =  " + dw("tb2_J0012").ToString
                    End If
                    If dw("tb2_DIV") = 32 Then
                        sqlStr += ",J401205 =  " + dw("tb2_J0012").ToString
                    End If
                    If dw("tb2_DIV") = 33 Then
                        sqlStr += ",J401206 =  " + dw("tb2_J0012").ToString
                    End If
                    If dw("tb2_DIV") = 34 Then
                        sqlStr += ",J401207 =  " + dw("tb2_J0012").ToString
                    End If
                    If dw("tb2_DIV") = 35 Then
                        sqlStr += ",J401208 =  " + dw("tb2_J0012").ToString
                    End If
                    If dw("tb2_DIV") = 36 Then
                        sqlStr += ",J401209 =  " + dw("tb2_J0012").ToString
                    End If
                    ' Group 3 takes J0013. The two spaces after "=" must match the pattern used by
                    ' the NULL rewrite, or an empty value would not be caught.
                    If dw("tb2_DIV") = 28 Then
                        sqlStr += ",J401301 =  " + dw("tb2_J0013").ToString
                    End If
                    If dw("tb2_DIV") = 29 Then
                        sqlStr += ",J401302 =  " + dw("tb2_J0013").ToString
                    End If
                    If dw("tb2_DIV") = 30 Then
                        sqlStr += ",J401303 =  " + dw("tb2_J0013").ToString
                    End If
                    If dw("tb2_DIV") = 31 Then
                        sqlStr += ",J401304 =  " + dw("tb2_J0013").ToString
                    End If
                    If dw("tb2_DIV") = 32 Then
                        sqlStr += ",J401305 =  " + dw("tb2_J0013").ToString
                    End If
                    If dw("tb2_DIV") = 33 Then
                        sqlStr += ",J401306 =  " + dw("tb2_J0013").ToString
                    End If
                    If dw("tb2_DIV") = 34 Then
                        sqlStr += ",J401307 =  " + dw("tb2_J0013").ToString
                    End If
                    If dw("tb2_DIV") = 35 Then
                        sqlStr += ",J401308 =  " + dw("tb2_J0013").ToString
                    End If
                    If dw("tb2_DIV") = 36 Then
                        sqlStr += ",J401309 =  " + dw("tb2_J0013").ToString
                    End If
                    If dw("tb2_DIV") = 28 Then
                        sqlStr += ",J401401 =  " + dw("tb2_J0014").ToString
                    End If
                    If dw("tb2_DIV") = 29 Then
                        sqlStr += ",J401402 =  " + dw("tb2_J0014").ToString
                    End If
                    If dw("tb2_DIV") = 30 Then
                        sqlStr += ",J401403 =  " + dw("tb2_J0014").ToString
                    End If
                    If dw("tb2_DIV") = 31 Then
                        sqlStr += ",J401404 =  " + dw("tb2_J0014").ToString
                    End If
                    If dw("tb2_DIV") = 32 Then
                        sqlStr += ",J401405 =  " + dw("tb2_J0014").ToString
                    End If
                    If dw("tb2_DIV") = 33 Then
                        sqlStr += ",J401406 =  " + dw("tb2_J0014").ToString
                    End If
                    If dw("tb2_DIV") = 34 Then
                        sqlStr += ",J401407 =  " + dw("tb2_J0014").ToString
                    End If
                    If dw("tb2_DIV") = 35 Then
                        sqlStr += ",J401408 =  " + dw("tb2_J0014").ToString
                    End If
                    If dw("tb2_DIV") = 36 Then
                        sqlStr += ",J401409 =  " + dw("tb2_J0014").ToString
                    End If
                    ' Group 5 takes J0015 and is followed directly by group 7. This method has no
                    ' J0016 source and no J4016nn target.
                    If dw("tb2_DIV") = 28 Then
                        sqlStr += ",J401501 =  " + dw("tb2_J0015").ToString
                    End If
                    If dw("tb2_DIV") = 29 Then
                        sqlStr += ",J401502 =  " + dw("tb2_J0015").ToString
                    End If
                    If dw("tb2_DIV") = 30 Then
                        sqlStr += ",J401503 =  " + dw("tb2_J0015").ToString
                    End If
                    If dw("tb2_DIV") = 31 Then
                        sqlStr += ",J401504 =  " + dw("tb2_J0015").ToString
                    End If
                    If dw("tb2_DIV") = 32 Then
                        sqlStr += ",J401505 =  " + dw("tb2_J0015").ToString
                    End If
                    If dw("tb2_DIV") = 33 Then
                        sqlStr += ",J401506 =  " + dw("tb2_J0015").ToString
                    End If
                    If dw("tb2_DIV") = 34 Then
                        sqlStr += ",J401507 =  " + dw("tb2_J0015").ToString
                    End If
                    If dw("tb2_DIV") = 35 Then
                        sqlStr += ",J401508 =  " + dw("tb2_J0015").ToString
                    End If
                    If dw("tb2_DIV") = 36 Then
                        sqlStr += ",J401509 =  " + dw("tb2_J0015").ToString
                    End If
                    ' Group 7 takes J0017, following the same slot mapping.
                    If dw("tb2_DIV") = 28 Then
                        sqlStr += ",J401701 =  " + dw("tb2_J0017").ToString
                    End If
                    If dw("tb2_DIV") = 29 Then
                        sqlStr += ",J401702 =  " + dw("tb2_J0017").ToString
                    End If
                    If dw("tb2_DIV") = 30 Then
                        sqlStr += ",J401703 =  " + dw("tb2_J0017").ToString
                    End If
                    If dw("tb2_DIV") = 31 Then
                        sqlStr += ",J401704 =  " + dw("tb2_J0017").ToString
                    End If
                    If dw("tb2_DIV") = 32 Then
                        sqlStr += ",J401705 =  " + dw("tb2_J0017").ToString
                    End If
                    If dw("tb2_DIV") = 33 Then
                        sqlStr += ",J401706 =  " + dw("tb2_J0017").ToString
                    End If
                    If dw("tb2_DIV") = 34 Then
                        sqlStr += ",J401707 =  " + dw("tb2_J0017").ToString
                    End If
                    If dw("tb2_DIV") = 35 Then
                        sqlStr += ",J401708 =  " + dw("tb2_J0017").ToString
                    End If
                    If dw("tb2_DIV") = 36 Then
                        sqlStr += ",J401709 =  " + dw("tb2_J0017").ToString
                    End If
                    If dw("tb2_DIV") = 28 Then
                        sqlStr += ",J401801 =  " + dw("tb2_J0018").ToString
                    End If
                    If dw("tb2_DIV") = 29 Then
                        sqlStr += ",J401802 =  " + dw("tb2_J0018").ToString
                    End If
                    If dw("tb2_DIV") = 30 Then
                        sqlStr += ",J401803 =  " + dw("tb2_J0018").ToString
                    End If
                    If dw("tb2_DIV") = 31 Then
                        sqlStr += ",J401804 =  " + dw("tb2_J0018").ToString
                    End If
                    If dw("tb2_DIV") = 32 Then
                        sqlStr += ",J401805 =  " + dw("tb2_J0018").ToString
                    End If
                    If dw("tb2_DIV") = 33 Then
                        sqlStr += ",J401806 =  " + dw("tb2_J0018").ToString
                    End If
                    If dw("tb2_DIV") = 34 Then
                        sqlStr += ",J401807 =  " + dw("tb2_J0018").ToString
                    End If
                    If dw("tb2_DIV") = 35 Then
                        sqlStr += ",J401808 =  " + dw("tb2_J0018").ToString
                    End If
                    If dw("tb2_DIV") = 36 Then
                        sqlStr += ",J401809 =  " + dw("tb2_J0018").ToString
                    End If
                    ' In this last group, the string ends with its final assignment and no
                    ' trailing comma. The rewrite below adds one before matching, so this
                    ' assignment is also checked for an empty value.
                    If dw("tb2_DIV") = 28 Then
                        sqlStr += ",J401901 =  " + dw("tb2_J0019").ToString
                    End If
                    If dw("tb2_DIV") = 29 Then
                        sqlStr += ",J401902 =  " + dw("tb2_J0019").ToString
                    End If
                    If dw("tb2_DIV") = 30 Then
                        sqlStr += ",J401903 =  " + dw("tb2_J0019").ToString
                    End If
                    If dw("tb2_DIV") = 31 Then
                        sqlStr += ",J401904 =  " + dw("tb2_J0019").ToString
                    End If
                    If dw("tb2_DIV") = 32 Then
                        sqlStr += ",J401905 =  " + dw("tb2_J0019").ToString
                    End If
                    If dw("tb2_DIV") = 33 Then
                        sqlStr += ",J401906 =  " + dw("tb2_J0019").ToString
                    End If
                    If dw("tb2_DIV") = 34 Then
                        sqlStr += ",J401907 =  " + dw("tb2_J0019").ToString
                    End If
                    If dw("tb2_DIV") = 35 Then
                        sqlStr += ",J401908 =  " + dw("tb2_J0019").ToString
                    End If
                    If dw("tb2_DIV") = 36 Then
                        sqlStr += ",J401909 =  " + dw("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sqlStr = sqlStr.Substring(0, nullPos) & (sqlStr.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause targets the JISYFINP4 row by its three key values. NENDO is
                    ' quoted, while TCD and HCD are concatenated as the reader returns them.
                    sqlStr += " where NENDO = " & ToSqlLiteral2(dw("tb1_NENDO")) & " and TCD = " & dw("tb1_TCD") & " and HCD = " & dw("tb1_HCD") & ";"

                    ' One statement is executed per reader row before the next row is read. A
                    ' failure partway through leaves the statements for earlier rows already
                    ' executed.
                    db.ExecuteSql(sqlStr, -1)       '### 2018/05/25 追加
                End While
            End If

            ' This line is reached only after every matched row's UPDATE has run, or immediately
            ' when the SELECT returned no rows.
            J070411FS8 = True
        Catch ex As Exception
            ' The exception is rethrown with the method name prefixed to its message, and the
            ' original is kept as the inner exception.
            Throw New Exception("J070411FS8 " & ex.Message, ex)
        Finally
            ' The reader is disposed after success and failure alike. It is skipped only when
            ' ExecuteSql2 never returned one.
            If dw IsNot Nothing Then
                dw.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Convert.ToString turns Nothing and DBNull into empty text, so a missing value becomes the
    ''' literal ''. Embedded single quotes are doubled, so ab'c becomes 'ab''c'. The function is
    ''' Shared and uses no instance state.
    ''' </summary>
    Private Shared Function ToSqlLiteral2(ByVal value As Object) As String
        Return "'" & Replace(Convert.ToString(value), "'", "''") & "'"
    End Function

End Class
