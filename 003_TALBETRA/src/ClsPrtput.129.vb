' Copies values from JISY09F11 rows into the matching JISYFINP4 rows for one NENDO and one TCD,
' taken from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J0801FS8 runs one joined SELECT limited to DIV 46 through
' 54. For each result row it then builds and runs a separate UPDATE keyed on that row's NENDO, TCD
' and HCD. The row's DIV picks a column suffix from 01 to 09, and the source values J0010 to J0015
' and J0017 to J0019 go into the columns of groups J4010 to J4015 and J4017 to J4019 with that
' suffix. The query and the updates both go through db, and a Finally block disposes the reader
' however the method exits.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Imports TALBETRA.ClsErrLog
Imports TALBETRA.DbClass
Imports TALBETRA.Configuration_init
Imports TALBETRA.ClsCommon
Imports System.Math
Partial Public Class ClsPrtput

#Region "データ抽出"


    '*-----------------------------------------------------------------------------------------------
    '
    ' 機能　: 弾力運用資金繰表（期間計画）用　各情報取得
    '
    ' 返り値: True:成功、False:失敗
    '
    ' 機能説明：弾力運用資金繰表（期間計画）の選択値で各情報を取得
    '         
    '*-----------------------------------------------------------------------------------------------
    Public Function J0801FS8() As Boolean
        ' The reader is declared outside the Try so the Finally block can reach it. It stays
        ' Nothing if ExecuteSql2 throws, which is why the Finally checks it before calling
        ' Dispose.
        Dim oReader As OdbcDataReader = Nothing
        ' rtn starts False and becomes True only after the whole loop has run. The Catch always
        ' rethrows, so any normal return carries True, even when the join finds no rows and
        ' nothing is updated.
        Dim rtn As Boolean = False

        'SELECT作成
        Dim strSQL As String = "select "

        ' Every selected column gets a tb1_ or tb2_ alias so the reader can address both tables by
        ' distinct names. The loop reads back only the tb1 key columns NENDO, TCD and HCD, which
        ' it uses to build each UPDATE's WHERE clause.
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

        ' The tb1 column names follow the pattern J401, then a group digit, then a two-digit
        ' suffix from 01 to 15. Groups 0 to 5 and 7 to 9 appear, but the UPDATE below writes only
        ' suffixes 01 to 09.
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

        ' The groups jump from J4015xx to J4017xx here, matching tb2, which selects J0017 right
        ' after J0015 and has no J0016.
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

        ' From tb2 the loop uses DIV, which chooses the target suffix, and the nine source values.
        ' Each value goes to the tb1 group with the same last digit; for example J0013 feeds
        ' J4013xx and J0019 feeds J4019xx.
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


        ' JISYFINP4 is both the table read here and the table written by every UPDATE in the loop.
        strSQL += " from JISYFINP4 as tb1"

        ' The join uses all three of NENDO, TCD and HCD, so each result row pairs a JISYFINP4 row
        ' with a JISY09F11 row of the same key. If one key has several JISY09F11 rows in the DIV
        ' range, the join yields several rows, and each writes a different suffix of the same
        ' JISYFINP4 row.
        strSQL += " inner join JISY09F11 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Only DIV 46 to 54 is fetched, which are exactly the nine values the If chains below
        ' handle. So each fetched row matches one branch in every group, and each UPDATE gets one
        ' assignment per group after NENDO.
        strSQL += " where tb2.DIV between 46 and 54"
        ' NENDO is passed through QuoteSqlText, while the TCD value is added with ToString and no
        ' quoting. Ordering by DIV runs the updates in rising DIV order, and so from suffix 01
        ' upward within a key.
        strSQL += " and tb1.NENDO = " & QuoteSqlText(gﾈﾝﾄﾞ) & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try

            'SQL実行
            oReader = db.ExecuteSql2(strSQL, -1)

            '行が有る時
            If True = oReader.HasRows Then

                '読取
                While oReader.Read

                    ' A new UPDATE string is built for each fetched row and run before the next
                    ' row is read, so the database gets one statement per joined row.
                    Dim strSQL2 As String = "UPDATE JISYFINP4 SET "


                    ' Setting NENDO to its own value changes nothing but opens the SET list. This
                    ' lets every assignment after it start with a comma, whichever DIV branch
                    ' supplies it.
                    strSQL2 += " NENDO =  " & QuoteSqlText(oReader("tb1_NENDO"))

                    ' The suffix is DIV minus 45: 46 gives 01, 47 gives 02, and so on up to 54,
                    ' which gives 09. This group alone passes its value through QuoteSqlText; the
                    ' eight groups below add raw text.
                    If oReader("tb2_DIV") = 46 Then
                        strSQL2 = strSQL2 + (",J401001 =  " & QuoteSqlText(oReader("tb2_J0010")))
                    End If
                    If oReader("tb2_DIV") = 47 Then

                        strSQL2 = strSQL2 + (",J401002 =  " & QuoteSqlText(oReader("tb2_J0010")))
                    End If
                    If oReader("tb2_DIV") = 48 Then

                        strSQL2 = strSQL2 + (",J401003 =  " & QuoteSqlText(oReader("tb2_J0010")))
                    End If
                    If oReader("tb2_DIV") = 49 Then

                        strSQL2 = strSQL2 + (",J401004 =  " & QuoteSqlText(oReader("tb2_J0010")))
                    End If
                    If oReader("tb2_DIV") = 50 Then

                        strSQL2 = strSQL2 + (",J401005 =  " & QuoteSqlText(oReader("tb2_J0010")))
                    End If
                    If oReader("tb2_DIV") = 51 Then

                        strSQL2 = strSQL2 + (",J401006 =  " & QuoteSqlText(oReader("tb2_J0010")))
                    End If
                    If oReader("tb2_DIV") = 52 Then

                        strSQL2 = strSQL2 + (",J401007 =  " & QuoteSqlText(oReader("tb2_J0010")))
                    End If
                    If oReader("tb2_DIV") = 53 Then

                        strSQL2 = strSQL2 + (",J401008 =  " & QuoteSqlText(oReader("tb2_J0010")))
                    End If
                    If oReader("tb2_DIV") = 54 Then

                        strSQL2 = strSQL2 + (",J401009 =  " & QuoteSqlText(oReader("tb2_J0010")))
                    End If

                    ' nullPos records the string length once the J0010 assignment is in place. The
                    ' NULL substitution after the chains works only on text past this point, so it
                    ' never alters the QuoteSqlText-wrapped J0010 part.
                    Dim nullPos As Integer = strSQL2.Length
                    If oReader("tb2_DIV") = 46 Then
                        ' The values from J0011 to J0019 are added with ToString and no quoting,
                        ' so a DBNull source leaves "=  " directly before the next comma. For
                        ' example, a tail of ",J401305 =  ,J401405 =  7" gets a trailing comma,
                        ' becomes ",J401305 =  NULL,J401405 =  7,", and the trailing comma is then
                        ' trimmed.
                        strSQL2 = strSQL2 + ",J401101 =  " & oReader("tb2_J0011").ToString
                    End If
                    If oReader("tb2_DIV") = 47 Then
                        strSQL2 = strSQL2 + ",J401102 =  " & oReader("tb2_J0011").ToString
                    End If
                    If oReader("tb2_DIV") = 48 Then
                        strSQL2 = strSQL2 + ",J401103 =  " & oReader("tb2_J0011").ToString
                    End If
                    If oReader("tb2_DIV") = 49 Then
                        strSQL2 = strSQL2 + ",J401104 =  " & oReader("tb2_J0011").ToString
                    End If
                    If oReader("tb2_DIV") = 50 Then
                        strSQL2 = strSQL2 + ",J401105 =  " & oReader("tb2_J0011").ToString
                    End If
                    If oReader("tb2_DIV") = 51 Then
                        strSQL2 = strSQL2 + ",J401106 =  " & oReader("tb2_J0011").ToString
                    End If
                    If oReader("tb2_DIV") = 52 Then
                        strSQL2 = strSQL2 + ",J401107 =  " & oReader("tb2_J0011").ToString
                    End If
                    If oReader("tb2_DIV") = 53 Then
                        strSQL2 = strSQL2 + ",J401108 =  " & oReader("tb2_J0011").ToString
                    End If
                    If oReader("tb2_DIV") = 54 Then
                        strSQL2 = strSQL2 + ",J401109 =  " & oReader("tb2_J0011").ToString
                    End If

                    ' This group uses the same DIV-to-suffix mapping as the group above. Each
                    ' chain needs a branch for every DIV in the WHERE range; if one is missing,
                    ' rows with that DIV get no assignment in that group.
                    If oReader("tb2_DIV") = 46 Then
                        strSQL2 = strSQL2 + ",J401201 =  " & oReader("tb2_J0012").ToString
                    End If
                    If oReader("tb2_DIV") = 47 Then
                        strSQL2 = strSQL2 + ",J401202 =  " & oReader("tb2_J0012").ToString
                    End If
                    If oReader("tb2_DIV") = 48 Then
                        strSQL2 = strSQL2 + ",J401203 =  " & oReader("tb2_J0012").ToString
                    End If
                    If oReader("tb2_DIV") = 49 Then
                        strSQL2 = strSQL2 + ",J401204 =  " & oReader("tb2_J0012").ToString
                    End If
                    If oReader("tb2_DIV") = 50 Then
                        strSQL2 = strSQL2 + ",J401205 =  " & oReader("tb2_J0012").ToString
                    End If
                    If oReader("tb2_DIV") = 51 Then
                        strSQL2 = strSQL2 + ",J401206 =  " & oReader("tb2_J0012").ToString
                    End If
                    If oReader("tb2_DIV") = 52 Then
                        strSQL2 = strSQL2 + ",J401207 =  " & oReader("tb2_J0012").ToString
                    End If
                    If oReader("tb2_DIV") = 53 Then
                        strSQL2 = strSQL2 + ",J401208 =  " & oReader("tb2_J0012").ToString
                    End If
                    If oReader("tb2_DIV") = 54 Then
                        strSQL2 = strSQL2 + ",J401209 =  " & oReader("tb2_J0012").ToString
                    End If

                    If oReader("tb2_DIV") = 46 Then
                        strSQL2 = strSQL2 + ",J401301 =  " & oReader("tb2_J0013").ToString
                    End If
                    If oReader("tb2_DIV") = 47 Then
                        strSQL2 = strSQL2 + ",J401302 =  " & oReader("tb2_J0013").ToString
                    End If
                    If oReader("tb2_DIV") = 48 Then
                        strSQL2 = strSQL2 + ",J401303 =  " & oReader("tb2_J0013").ToString
                    End If
                    If oReader("tb2_DIV") = 49 Then
                        strSQL2 = strSQL2 + ",J401304 =  " & oReader("tb2_J0013").ToString
                    End If
                    If oReader("tb2_DIV") = 50 Then
                        strSQL2 = strSQL2 + ",J401305 =  " & oReader("tb2_J0013").ToString
                    End If
                    If oReader("tb2_DIV") = 51 Then
                        strSQL2 = strSQL2 + ",J401306 =  " & oReader("tb2_J0013").ToString
                    End If
                    If oReader("tb2_DIV") = 52 Then
                        strSQL2 = strSQL2 + ",J401307 =  " & oReader("tb2_J0013").ToString
                    End If
                    If oReader("tb2_DIV") = 53 Then
                        strSQL2 = strSQL2 + ",J401308 =  " & oReader("tb2_J0013").ToString
                    End If
                    If oReader("tb2_DIV") = 54 Then
                        strSQL2 = strSQL2 + ",J401309 =  " & oReader("tb2_J0013").ToString
                    End If

                    ' The J0014 group follows the same pattern: for example, DIV 51 writes J0014
                    ' into J401406 and leaves every other J4014xx column of that row unchanged.
                    If oReader("tb2_DIV") = 46 Then
                        strSQL2 = strSQL2 + ",J401401 =  " & oReader("tb2_J0014").ToString
                    End If
                    If oReader("tb2_DIV") = 47 Then
                        strSQL2 = strSQL2 + ",J401402 =  " & oReader("tb2_J0014").ToString
                    End If
                    If oReader("tb2_DIV") = 48 Then
                        strSQL2 = strSQL2 + ",J401403 =  " & oReader("tb2_J0014").ToString
                    End If
                    If oReader("tb2_DIV") = 49 Then
                        strSQL2 = strSQL2 + ",J401404 =  " & oReader("tb2_J0014").ToString
                    End If
                    If oReader("tb2_DIV") = 50 Then
                        strSQL2 = strSQL2 + ",J401405 =  " & oReader("tb2_J0014").ToString
                    End If
                    If oReader("tb2_DIV") = 51 Then
                        strSQL2 = strSQL2 + ",J401406 =  " & oReader("tb2_J0014").ToString
                    End If
                    If oReader("tb2_DIV") = 52 Then
                        strSQL2 = strSQL2 + ",J401407 =  " & oReader("tb2_J0014").ToString
                    End If
                    If oReader("tb2_DIV") = 53 Then
                        strSQL2 = strSQL2 + ",J401408 =  " & oReader("tb2_J0014").ToString
                    End If
                    If oReader("tb2_DIV") = 54 Then
                        strSQL2 = strSQL2 + ",J401409 =  " & oReader("tb2_J0014").ToString
                    End If

                    If oReader("tb2_DIV") = 46 Then
                        strSQL2 = strSQL2 + ",J401501 =  " & oReader("tb2_J0015").ToString
                    End If
                    If oReader("tb2_DIV") = 47 Then
                        strSQL2 = strSQL2 + ",J401502 =  " & oReader("tb2_J0015").ToString
                    End If
                    If oReader("tb2_DIV") = 48 Then
                        strSQL2 = strSQL2 + ",J401503 =  " & oReader("tb2_J0015").ToString
                    End If
                    If oReader("tb2_DIV") = 49 Then
                        strSQL2 = strSQL2 + ",J401504 =  " & oReader("tb2_J0015").ToString
                    End If
                    If oReader("tb2_DIV") = 50 Then
                        strSQL2 = strSQL2 + ",J401505 =  " & oReader("tb2_J0015").ToString
                    End If
                    If oReader("tb2_DIV") = 51 Then
                        strSQL2 = strSQL2 + ",J401506 =  " & oReader("tb2_J0015").ToString
                    End If
                    If oReader("tb2_DIV") = 52 Then
                        strSQL2 = strSQL2 + ",J401507 =  " & oReader("tb2_J0015").ToString
                    End If
                    If oReader("tb2_DIV") = 53 Then
                        strSQL2 = strSQL2 + ",J401508 =  " & oReader("tb2_J0015").ToString
                    End If
                    If oReader("tb2_DIV") = 54 Then
                        strSQL2 = strSQL2 + ",J401509 =  " & oReader("tb2_J0015").ToString
                    End If

                    ' The chains skip from J0015 to J0017; no J4016xx column is ever assigned,
                    ' matching the column list selected from tb2.
                    If oReader("tb2_DIV") = 46 Then
                        strSQL2 = strSQL2 + ",J401701 =  " & oReader("tb2_J0017").ToString
                    End If
                    If oReader("tb2_DIV") = 47 Then
                        strSQL2 = strSQL2 + ",J401702 =  " & oReader("tb2_J0017").ToString
                    End If
                    If oReader("tb2_DIV") = 48 Then
                        strSQL2 = strSQL2 + ",J401703 =  " & oReader("tb2_J0017").ToString
                    End If
                    If oReader("tb2_DIV") = 49 Then
                        strSQL2 = strSQL2 + ",J401704 =  " & oReader("tb2_J0017").ToString
                    End If
                    If oReader("tb2_DIV") = 50 Then
                        strSQL2 = strSQL2 + ",J401705 =  " & oReader("tb2_J0017").ToString
                    End If
                    If oReader("tb2_DIV") = 51 Then
                        strSQL2 = strSQL2 + ",J401706 =  " & oReader("tb2_J0017").ToString
                    End If
                    If oReader("tb2_DIV") = 52 Then
                        strSQL2 = strSQL2 + ",J401707 =  " & oReader("tb2_J0017").ToString
                    End If
                    If oReader("tb2_DIV") = 53 Then
                        strSQL2 = strSQL2 + ",J401708 =  " & oReader("tb2_J0017").ToString
                    End If
                    If oReader("tb2_DIV") = 54 Then
                        strSQL2 = strSQL2 + ",J401709 =  " & oReader("tb2_J0017").ToString
                    End If

                    If oReader("tb2_DIV") = 46 Then
                        strSQL2 = strSQL2 + ",J401801 =  " & oReader("tb2_J0018").ToString
                    End If
                    If oReader("tb2_DIV") = 47 Then
                        strSQL2 = strSQL2 + ",J401802 =  " & oReader("tb2_J0018").ToString
                    End If
                    If oReader("tb2_DIV") = 48 Then
                        strSQL2 = strSQL2 + ",J401803 =  " & oReader("tb2_J0018").ToString
                    End If
                    If oReader("tb2_DIV") = 49 Then
                        strSQL2 = strSQL2 + ",J401804 =  " & oReader("tb2_J0018").ToString
                    End If
                    If oReader("tb2_DIV") = 50 Then
                        strSQL2 = strSQL2 + ",J401805 =  " & oReader("tb2_J0018").ToString
                    End If
                    If oReader("tb2_DIV") = 51 Then
                        strSQL2 = strSQL2 + ",J401806 =  " & oReader("tb2_J0018").ToString
                    End If
                    If oReader("tb2_DIV") = 52 Then
                        strSQL2 = strSQL2 + ",J401807 =  " & oReader("tb2_J0018").ToString
                    End If
                    If oReader("tb2_DIV") = 53 Then
                        strSQL2 = strSQL2 + ",J401808 =  " & oReader("tb2_J0018").ToString
                    End If
                    If oReader("tb2_DIV") = 54 Then
                        strSQL2 = strSQL2 + ",J401809 =  " & oReader("tb2_J0018").ToString
                    End If

                    ' This is the last group. After it, a DIV 49 row has produced NENDO, J401004
                    ' from the quoted J0010, and J401104 through J401904 from the eight unquoted
                    ' values, with J401604 skipped.
                    If oReader("tb2_DIV") = 46 Then
                        strSQL2 = strSQL2 + ",J401901 =  " & oReader("tb2_J0019").ToString
                    End If
                    If oReader("tb2_DIV") = 47 Then
                        strSQL2 = strSQL2 + ",J401902 =  " & oReader("tb2_J0019").ToString
                    End If
                    If oReader("tb2_DIV") = 48 Then
                        strSQL2 = strSQL2 + ",J401903 =  " & oReader("tb2_J0019").ToString
                    End If
                    If oReader("tb2_DIV") = 49 Then
                        strSQL2 = strSQL2 + ",J401904 =  " & oReader("tb2_J0019").ToString
                    End If
                    If oReader("tb2_DIV") = 50 Then
                        strSQL2 = strSQL2 + ",J401905 =  " & oReader("tb2_J0019").ToString
                    End If
                    If oReader("tb2_DIV") = 51 Then
                        strSQL2 = strSQL2 + ",J401906 =  " & oReader("tb2_J0019").ToString
                    End If
                    If oReader("tb2_DIV") = 52 Then
                        strSQL2 = strSQL2 + ",J401907 =  " & oReader("tb2_J0019").ToString
                    End If
                    If oReader("tb2_DIV") = 53 Then
                        strSQL2 = strSQL2 + ",J401908 =  " & oReader("tb2_J0019").ToString
                    End If
                    If oReader("tb2_DIV") = 54 Then
                        strSQL2 = strSQL2 + ",J401909 =  " & oReader("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQL2 = strSQL2.Substring(0, nullPos) & (strSQL2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause targets the JISYFINP4 rows that have the NENDO, TCD and HCD
                    ' of the joined row. NENDO goes through QuoteSqlText again, while TCD and HCD
                    ' are added as raw reader values, and the statement ends with a semicolon.
                    strSQL2 += " where " & _
                      "NENDO = " & QuoteSqlText(oReader("tb1_NENDO")) & _
                      " and TCD = " & oReader("tb1_TCD") & _
                      " and HCD = " & oReader("tb1_HCD") & ";"

                    'UPDATE実行
                    db.ExecuteSql(strSQL2, -1)

                End While

            End If

            ' This is reached only after every fetched row's UPDATE has run. An exception from the
            ' query, a field read or any UPDATE skips this line and is rethrown by the Catch with
            ' "J0801FS8 " prefixed to its message and the original kept as the inner exception.
            rtn = True

        Catch ex As Exception
            '例外が発生した時の処理
            Throw New Exception("J0801FS8 " & ex.Message, ex)
        Finally
            ' Disposing here closes the reader whether the loop finished or an UPDATE threw
            ' partway through; the check covers the case where ExecuteSql2 failed before a reader
            ' existed.
            If oReader IsNot Nothing Then
                oReader.Dispose()
            End If
        End Try

        ' The method returns rtn, which is True on every normal return; failures reach the caller
        ' as exceptions instead.
        Return rtn

    End Function

#End Region

End Class
