' Copies seven categories of amounts from the table JISY08F211 into the table JISYFINP4 for the
' year in gﾈﾝﾄﾞ and the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The single function J08032FS8 joins the two
' tables on NENDO, TCD and HCD and keeps only source rows whose DIV is 28 through 34. For each
' joined row it builds one UPDATE, choosing target columns by DIV, and runs it through
' db.ExecuteSql while the reader is still open. Option Strict Off matters here: the DIV tests
' compare Object values from the reader against integers late-bound, and reader fields are joined
' into SQL text without casts.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports System.Data.Odbc

Partial Public Class ClsPrtput


#Region "交付基本情報処理内容"
    ''' <summary>
    ''' 【J08:成果品】⑥交付予定台帳 J08032FS8_補助残の計算を行う
    ''' </summary>
    Public Function J08032FS8() As Boolean
        ' sql holds the join query; dr is owned by this function and released in the Finally
        ' block, so it starts as Nothing to make that check valid even if the query call throws.
        Dim sql As String
        Dim dr As OdbcDataReader = Nothing
        ' ret only becomes True after the whole loop finishes, because any failure is rethrown
        ' instead of reaching the Return with False.
        Dim ret As Boolean = False
        sql = "select "
        ' NENDO, TCD and HCD are the join key; the update built for each row uses these same three
        ' values from tb1 to find the row it rewrites.
        sql += " tb1.NENDO as tb1_NENDO"                           ''年度
        sql += ",tb1.TCD as tb1_TCD"                           ''都道府県コード
        sql += ",tb1.HCD as tb1_HCD"                           ''発注者コード
        ' Each J401xyy group has suffixes 01 to 15; the loop below writes only suffixes 01 through
        ' 07 of each group, one suffix for each DIV from 28 to 34.
        sql += ",tb1.J401001 as tb1_J401001"                           ''交付決定額(県)_災害
        sql += ",tb1.J401002 as tb1_J401002"                           ''交付決定額(県)_生産
        sql += ",tb1.J401003 as tb1_J401003"                           ''交付決定額(県)_奨励
        sql += ",tb1.J401004 as tb1_J401004"                           ''交付決定額(県)_帰島漂着
        sql += ",tb1.J401005 as tb1_J401005"                           ''交付決定額(県)_再調査
        sql += ",tb1.J401006 as tb1_J401006"                           ''交付決定額(県)_帰島資源保護
        sql += ",tb1.J401007 as tb1_J401007"                           ''交付決定額(県)_著しく局地
        sql += ",tb1.J401008 as tb1_J401008"                           ''交付決定額(県)_計
        sql += ",tb1.J401009 as tb1_J401009"                           ''交付決定額(県)_その他1
        sql += ",tb1.J401010 as tb1_J401010"                           ''交付決定額(県)_その他2
        sql += ",tb1.J401011 as tb1_J401011"                           ''交付決定額(県)_その他3
        sql += ",tb1.J401012 as tb1_J401012"                           ''交付決定額(県)_その他4
        sql += ",tb1.J401013 as tb1_J401013"                           ''交付決定額(県)_その他5
        sql += ",tb1.J401014 as tb1_J401014"                           ''交付決定額(県)_その他6
        sql += ",tb1.J401015 as tb1_J401015"                           ''交付決定額(県)_その他7
        sql += ",tb1.J401101 as tb1_J401101"                           ''交付決定額(市町村)_災害
        sql += ",tb1.J401102 as tb1_J401102"                           ''交付決定額(市町村)_生産資源
        sql += ",tb1.J401103 as tb1_J401103"                           ''交付決定額(市町村)_奨励
        sql += ",tb1.J401104 as tb1_J401104"                           ''交付決定額(市町村)_帰島漂着
        sql += ",tb1.J401105 as tb1_J401105"                           ''交付決定額(市町村)_再調査
        sql += ",tb1.J401106 as tb1_J401106"                           ''交付決定額(市町村)_帰島資源保護
        sql += ",tb1.J401107 as tb1_J401107"                           ''交付決定額(市町村)_著しく局地
        sql += ",tb1.J401108 as tb1_J401108"                           ''交付決定額(市町村)_計
        sql += ",tb1.J401109 as tb1_J401109"                           ''交付決定額(市町村)_その他1
        sql += ",tb1.J401110 as tb1_J401110"                           ''交付決定額(市町村)_その他2
        sql += ",tb1.J401111 as tb1_J401111"                           ''交付決定額(市町村)_その他3
        sql += ",tb1.J401112 as tb1_J401112"                           ''交付決定額(市町村)_その他4
        sql += ",tb1.J401113 as tb1_J401113"                           ''交付決定額(市町村)_その他5
        sql += ",tb1.J401114 as tb1_J401114"                           ''交付決定額(市町村)_その他6
        sql += ",tb1.J401115 as tb1_J401115"                           ''交付決定額(市町村)_その他7
        sql += ",tb1.J401201 as tb1_J401201"                           ''交付額(県)_災害
        sql += ",tb1.J401202 as tb1_J401202"                           ''交付額(県)_生産資源
        sql += ",tb1.J401203 as tb1_J401203"                           ''交付額(県)_奨励
        sql += ",tb1.J401204 as tb1_J401204"                           ''交付額(県)_帰島漂着
        sql += ",tb1.J401205 as tb1_J401205"                           ''交付額(県)_再調査
        sql += ",tb1.J401206 as tb1_J401206"                           ''交付額(県)_帰島資源保護
        sql += ",tb1.J401207 as tb1_J401207"                           ''交付額(県)_著しく局地
        sql += ",tb1.J401208 as tb1_J401208"                           ''交付額(県)_計
        sql += ",tb1.J401209 as tb1_J401209"                           ''交付額(県)_その他1
        sql += ",tb1.J401210 as tb1_J401210"                           ''交付額(県)_その他2
        sql += ",tb1.J401211 as tb1_J401211"                           ''交付額(県)_その他3
        sql += ",tb1.J401212 as tb1_J401212"                           ''交付額(県)_その他4
        sql += ",tb1.J401213 as tb1_J401213"                           ''交付額(県)_その他5
        sql += ",tb1.J401214 as tb1_J401214"                           ''交付額(県)_その他6
        sql += ",tb1.J401215 as tb1_J401215"                           ''交付額(県)_その他7
        ' The groups J40113xx through J40119xx follow the same 01 to 15 suffix layout; there is no
        ' J40116xx group, which matches the missing J0016 on the tb2 side.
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
        ' DIV decides which suffix gets the values, and J0010 through J0019 (with no J0016) are
        ' the source amounts, one for each target group.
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
        ' An inner join means a JISYFINP4 row with no matching JISY08F211 row in the DIV range
        ' gets no update at all.
        sql += " from JISYFINP4 as tb1"
        sql += " inner join JISY08F211 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV 28 to 34 gives seven categories, so each fetched row matches exactly one of the
        ' seven If branches in every group below.
        sql += " where tb2.DIV between 28 and 34"
        ' The year is compared as quoted text and the prefecture code as an unquoted number;
        ' sorting by DIV makes the updates run category by category, and if two source rows share
        ' a key and a DIV, the one read later overwrites the earlier one.
        sql += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " order by tb2.DIV;"
        Try
            ' The reader is positioned before the first row; each Read below moves to the next
            ' joined row.
            dr = db.ExecuteSql2(sql, -1)
            ' When nothing matches, no update is issued and the function still returns True.
            If dr.HasRows = True Then
                Do While dr.Read = True
                    ' Setting NENDO to its own value gives the SET list a first assignment, so
                    ' every assignment added after it can begin with a comma without a check.
                    Dim moto As String = "UPDATE JISYFINP4 SET "
                    moto += " NENDO =  " & "'" + dr("tb1_NENDO") + "'"
                    ' DIV maps to suffix by DIV minus 27: for example, DIV 30 writes J0010 into
                    ' J401003. J0010 is the only value written as a quoted string, and each
                    ' apostrophe is doubled so the text stays inside the literal.
                    If dr("tb2_DIV") = 28 Then
                        moto += ",J401001 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 29 Then
                        moto += ",J401002 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 30 Then
                        moto += ",J401003 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 31 Then
                        moto += ",J401004 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 32 Then
                        moto += ",J401005 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 33 Then
                        moto += ",J401006 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 34 Then
                        moto += ",J401007 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' nullPos marks where the quoted J0010 assignment ends; only the unquoted
                    ' numeric assignments after it go through the NULL rewrite, so an empty J0010
                    ' stays as a quoted empty string.
                    Dim nullPos As Integer = moto.Length
                    ' J0011 goes into J40111xx with the same DIV-to-suffix rule, written as bare
                    ' text; a DBNull value turns into an empty string here and leaves "=  " with
                    ' nothing after it.
                    If dr("tb2_DIV") = 28 Then
                        moto += ",J401101 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 29 Then
                        moto += ",J401102 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 30 Then
                        moto += ",J401103 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 31 Then
                        moto += ",J401104 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 32 Then
                        moto += ",J401105 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 33 Then
                        moto += ",J401106 =  " & dr("tb2_J0011").ToString()
                    End If
                    If dr("tb2_DIV") = 34 Then
                        moto += ",J401107 =  " & dr("tb2_J0011").ToString()
                    End If
                    ' J0012 fills J40112xx, still one column per row chosen by DIV.
                    If dr("tb2_DIV") = 28 Then
                        moto += ",J401201 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 29 Then
                        moto += ",J401202 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 30 Then
                        moto += ",J401203 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 31 Then
                        moto += ",J401204 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 32 Then
                        moto += ",J401205 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 33 Then
                        moto += ",J401206 =  " & dr("tb2_J0012").ToString()
                    End If
                    If dr("tb2_DIV") = 34 Then
                        moto += ",J401207 =  " & dr("tb2_J0012").ToString()
                    End If
                    ' J0013 fills J40113xx.
                    If dr("tb2_DIV") = 28 Then
                        moto += ",J401301 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 29 Then
                        moto += ",J401302 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 30 Then
                        moto += ",J401303 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 31 Then
                        moto += ",J401304 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 32 Then
                        moto += ",J401305 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 33 Then
                        moto += ",J401306 =  " & dr("tb2_J0013").ToString()
                    End If
                    If dr("tb2_DIV") = 34 Then
                        moto += ",J401307 =  " & dr("tb2_J0013").ToString()
                    End If
                    ' J0014 fills J40114xx.
                    If dr("tb2_DIV") = 28 Then
                        moto += ",J401401 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 29 Then
                        moto += ",J401402 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 30 Then
                        moto += ",J401403 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 31 Then
                        moto += ",J401404 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 32 Then
                        moto += ",J401405 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 33 Then
                        moto += ",J401406 =  " & dr("tb2_J0014").ToString()
                    End If
                    If dr("tb2_DIV") = 34 Then
                        moto += ",J401407 =  " & dr("tb2_J0014").ToString()
                    End If
                    ' J0015 fills J40115xx.
                    If dr("tb2_DIV") = 28 Then
                        moto += ",J401501 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 29 Then
                        moto += ",J401502 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 30 Then
                        moto += ",J401503 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 31 Then
                        moto += ",J401504 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 32 Then
                        moto += ",J401505 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 33 Then
                        moto += ",J401506 =  " & dr("tb2_J0015").ToString()
                    End If
                    If dr("tb2_DIV") = 34 Then
                        moto += ",J401507 =  " & dr("tb2_J0015").ToString()
                    End If
                    ' The mapping jumps from J0015 to J0017 here, so J0017 fills J40117xx and no
                    ' J40116xx column is written.
                    If dr("tb2_DIV") = 28 Then
                        moto += ",J401701 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 29 Then
                        moto += ",J401702 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 30 Then
                        moto += ",J401703 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 31 Then
                        moto += ",J401704 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 32 Then
                        moto += ",J401705 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 33 Then
                        moto += ",J401706 =  " & dr("tb2_J0017").ToString()
                    End If
                    If dr("tb2_DIV") = 34 Then
                        moto += ",J401707 =  " & dr("tb2_J0017").ToString()
                    End If
                    ' J0018 fills J40118xx.
                    If dr("tb2_DIV") = 28 Then
                        moto += ",J401801 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 29 Then
                        moto += ",J401802 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 30 Then
                        moto += ",J401803 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 31 Then
                        moto += ",J401804 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 32 Then
                        moto += ",J401805 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 33 Then
                        moto += ",J401806 =  " & dr("tb2_J0018").ToString()
                    End If
                    If dr("tb2_DIV") = 34 Then
                        moto += ",J401807 =  " & dr("tb2_J0018").ToString()
                    End If
                    ' J0019 fills J40119xx; it is the last assignment, so nothing follows it to
                    ' end the clause, and the step after these branches handles that.
                    If dr("tb2_DIV") = 28 Then
                        moto += ",J401901 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 29 Then
                        moto += ",J401902 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 30 Then
                        moto += ",J401903 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 31 Then
                        moto += ",J401904 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 32 Then
                        moto += ",J401905 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 33 Then
                        moto += ",J401906 =  " & dr("tb2_J0019").ToString()
                    End If
                    If dr("tb2_DIV") = 34 Then
                        moto += ",J401907 =  " & dr("tb2_J0019").ToString()
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    moto = moto.Substring(0, nullPos) & (moto.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' TCD and HCD are written without quotes, so the statement relies on them
                    ' being numeric; the filter targets exactly the tb1 row or rows that produced
                    ' this joined row.
                    moto += " where NENDO = '" & dr("tb1_NENDO") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"
                    ' Each update is sent immediately, once per joined row, while the reader is
                    ' still open. The -1 argument is passed the same way as in the query call.
                    db.ExecuteSql(moto, -1)
                Loop
            End If
            ' This point is reached only when every update succeeds or when no rows matched.
            ret = True
        Catch ex As Exception
            ' The method name is added to the message, and the original exception is kept as the
            ' inner exception, so callers see which step failed and the database error behind it.
            Throw New Exception("J08032FS8 " + ex.Message, ex)
        Finally
            ' This runs on both success and failure, so the reader is released even when an update
            ' throws part way through the loop; updates already sent are not undone here.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' In practice this is True whenever the function returns normally, because every error
        ' leaves through the rethrow above.
        Return ret
    End Function
#End Region

End Class
