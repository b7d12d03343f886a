' Copies the per-division figures (DIV 28 to 36) held in JISY08F31D into the single wide row of
' JISYFINP4 for each insurer of the current year and prefecture. J07034FS8 reads the joined rows
' through db.ExecuteSql2, then builds one UPDATE per row and runs it through db.ExecuteSql; the
' row's DIV value decides which slot of each column group receives the tb2 figures. The year
' gﾈﾝﾄﾞ, the prefecture number gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the db helper are read from outside the method,
' so they must be set before it is called. Empty figures are written as NULL, except in the first
' column group, which is written as quoted text. The function either returns True or throws an
' exception whose message starts with its name.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports System.Web.UI
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.WebControls.Style
Imports System.Web.HttpServerUtility
Imports Microsoft.Reporting.WebForms

Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Public Class ClsPrtput

    '************************************************************************************************
    '* 機能       :　国保基金財政状況調の出力（総括表）
    '*
    '* 返り値     : True  = 成功、False  = 失敗
    '************************************************************************************************
    Public Function J07034FS8() As Boolean

        ' Reader over the joined SELECT. It starts as Nothing so the Finally block can tell
        ' whether ExecuteSql2 ever handed back a reader that needs disposing.
        Dim Row As System.Data.Odbc.OdbcDataReader = Nothing
        ' Becomes True only after the read loop finishes. Because the Catch always rethrows, a
        ' caller sees either True or an exception, never a returned False.
        Dim rtn As Boolean = False

        ' Holds the SELECT text, which is assembled one column at a time so each column can carry
        ' its own label comment.
        Dim sSql As String

        ' Every column is aliased with a tb1_ or tb2_ prefix. Both tables have NENDO, TCD and HCD,
        ' and the prefixes let the reader address each table's copy by a distinct name.
        sSql = "select "
        ' These three tb1 key values are reused in the WHERE clause of each UPDATE, so the
        ' statement targets exactly the JISYFINP4 row that the join matched.
        sSql = sSql + " tb1.NENDO as tb1_NENDO"                     '年度
        sSql = sSql + ",tb1.TCD as tb1_TCD"                         '都道府県コード
        sSql = sSql + ",tb1.HCD as tb1_HCD"                         '保険者コード
        ' Column names follow the pattern J40, then a two-digit item group, then a two-digit slot.
        ' The update loop maps DIV 28 to 36 onto slots 01 to 09 of each group.
        sSql = sSql + ",tb1.J401001 as tb1_J401001"                 '国保基金期末現在高（歳一般診調）
        sSql = sSql + ",tb1.J401002 as tb1_J401002"                 '国保基金期末現在高（歳退確診調）
        sSql = sSql + ",tb1.J401003 as tb1_J401003"                 '国保基金期末現在高（歳老満診調）
        sSql = sSql + ",tb1.J401004 as tb1_J401004"                 '国保基金期末現在高（歳前期診調）
        sSql = sSql + ",tb1.J401005 as tb1_J401005"                 '国保基金期末現在高（歳後期診調）
        sSql = sSql + ",tb1.J401006 as tb1_J401006"                 '国保基金期末現在高（歳介２診調）
        sSql = sSql + ",tb1.J401007 as tb1_J401007"                 '国保基金期末現在高（歳介３診調）
        sSql = sSql + ",tb1.J401008 as tb1_J401008"                 '国保基金期末現在高（歳後期診調）
        sSql = sSql + ",tb1.J401009 as tb1_J401009"                 '国保基金期末現在高（歳合計診調）
        sSql = sSql + ",tb1.J401010 as tb1_J401010"                 '国保基金期末現在高（歳メモ）
        sSql = sSql + ",tb1.J401011 as tb1_J401011"                 '国保基金期末現在高（歳現滞診調）
        sSql = sSql + ",tb1.J401012 as tb1_J401012"                 '国保基金期末現在高（歳退滞診調）
        sSql = sSql + ",tb1.J401013 as tb1_J401013"                 '国保基金期末現在高（歳老満滞診）
        sSql = sSql + ",tb1.J401014 as tb1_J401014"                 '国保基金期末現在高（歳前期滞診）
        sSql = sSql + ",tb1.J401015 as tb1_J401015"                 '国保基金期末現在高（歳後期滞診）
        ' Group 11 repeats the slot layout of group 10. The loop fills it from tb2_J0011 and,
        ' unlike group 10, writes the value without quotes.
        sSql = sSql + ",tb1.J401101 as tb1_J401101"                 'その他基金への積立金（歳一般保険）
        sSql = sSql + ",tb1.J401102 as tb1_J401102"                 'その他基金への積立金（歳退確保険）
        sSql = sSql + ",tb1.J401103 as tb1_J401103"                 'その他基金への積立金（歳老満保険）
        sSql = sSql + ",tb1.J401104 as tb1_J401104"                 'その他基金への積立金（歳前期保険）
        sSql = sSql + ",tb1.J401105 as tb1_J401105"                 'その他基金への積立金（歳後期保険）
        sSql = sSql + ",tb1.J401106 as tb1_J401106"                 'その他基金への積立金（歳介２保険）
        sSql = sSql + ",tb1.J401107 as tb1_J401107"                 'その他基金への積立金（歳介３保険）
        sSql = sSql + ",tb1.J401108 as tb1_J401108"                 'その他基金への積立金（歳後期保険）
        sSql = sSql + ",tb1.J401109 as tb1_J401109"                 'その他基金への積立金（歳合計保険）
        sSql = sSql + ",tb1.J401110 as tb1_J401110"                 'その他基金への積立金（歳メモ）
        sSql = sSql + ",tb1.J401111 as tb1_J401111"                 'その他基金への積立金（歳現滞診調）
        sSql = sSql + ",tb1.J401112 as tb1_J401112"                 'その他基金への積立金（歳退滞診調）
        sSql = sSql + ",tb1.J401113 as tb1_J401113"                 'その他基金への積立金（歳老満滞診）
        sSql = sSql + ",tb1.J401114 as tb1_J401114"                 'その他基金への積立金（歳前期滞診）
        sSql = sSql + ",tb1.J401115 as tb1_J401115"                 'その他基金への積立金（歳後期滞診）
        sSql = sSql + ",tb1.J401201 as tb1_J401201"                 '基金繰入金（歳一般保険）
        sSql = sSql + ",tb1.J401202 as tb1_J401202"                 '基金繰入金（歳退確保険）
        sSql = sSql + ",tb1.J401203 as tb1_J401203"                 '基金繰入金（歳老満保険）
        sSql = sSql + ",tb1.J401204 as tb1_J401204"                 '基金繰入金（歳前期保険）
        sSql = sSql + ",tb1.J401205 as tb1_J401205"                 '基金繰入金（歳後期保険）
        sSql = sSql + ",tb1.J401206 as tb1_J401206"                 '基金繰入金（歳介２保険）
        sSql = sSql + ",tb1.J401207 as tb1_J401207"                 '基金繰入金（歳介３保険）
        sSql = sSql + ",tb1.J401208 as tb1_J401208"                 '基金繰入金（歳後期保険）
        sSql = sSql + ",tb1.J401209 as tb1_J401209"                 '基金繰入金（歳合計保険）
        sSql = sSql + ",tb1.J401210 as tb1_J401210"                 '基金繰入金（歳メモ）
        sSql = sSql + ",tb1.J401211 as tb1_J401211"                 '基金繰入金（歳現滞診調）
        sSql = sSql + ",tb1.J401212 as tb1_J401212"                 '基金繰入金（歳退滞診調）
        sSql = sSql + ",tb1.J401213 as tb1_J401213"                 '基金繰入金（歳老満滞診）
        sSql = sSql + ",tb1.J401214 as tb1_J401214"                 '基金繰入金（歳前期滞診）
        sSql = sSql + ",tb1.J401215 as tb1_J401215"                 '基金繰入金（歳後期滞診）
        sSql = sSql + ",tb1.J401301 as tb1_J401301"                 '一般運営基金繰入金（歳一般保険）
        sSql = sSql + ",tb1.J401302 as tb1_J401302"                 '一般運営基金繰入金（歳退確保険）
        sSql = sSql + ",tb1.J401303 as tb1_J401303"                 '一般運営基金繰入金（歳老満保険）
        sSql = sSql + ",tb1.J401304 as tb1_J401304"                 '一般運営基金繰入金（歳前期保険）
        sSql = sSql + ",tb1.J401305 as tb1_J401305"                 '一般運営基金繰入金（歳後期保険）
        sSql = sSql + ",tb1.J401306 as tb1_J401306"                 '一般運営基金繰入金（歳介２保険）
        sSql = sSql + ",tb1.J401307 as tb1_J401307"                 '一般運営基金繰入金（歳介３保険）
        sSql = sSql + ",tb1.J401308 as tb1_J401308"                 '一般運営基金繰入金（歳後期保険）
        sSql = sSql + ",tb1.J401309 as tb1_J401309"                 '一般運営基金繰入金（歳合計保険）
        sSql = sSql + ",tb1.J401310 as tb1_J401310"                 '一般運営基金繰入金（歳メモ）
        sSql = sSql + ",tb1.J401311 as tb1_J401311"                 '一般運営基金繰入金（歳現滞診調）
        sSql = sSql + ",tb1.J401312 as tb1_J401312"                 '一般運営基金繰入金（歳退滞診調）
        sSql = sSql + ",tb1.J401313 as tb1_J401313"                 '一般運営基金繰入金（歳老満滞診）
        sSql = sSql + ",tb1.J401314 as tb1_J401314"                 '一般運営基金繰入金（歳前期滞診）
        sSql = sSql + ",tb1.J401315 as tb1_J401315"                 '一般運営基金繰入金（歳後期滞診）
        sSql = sSql + ",tb1.J401401 as tb1_J401401"                 '基金繰入金（歳一般保険）
        sSql = sSql + ",tb1.J401402 as tb1_J401402"                 '基金繰入金（歳退確保険）
        sSql = sSql + ",tb1.J401403 as tb1_J401403"                 '基金繰入金（歳老満保険）
        sSql = sSql + ",tb1.J401404 as tb1_J401404"                 '基金繰入金（歳前期保険）
        sSql = sSql + ",tb1.J401405 as tb1_J401405"                 '基金繰入金（歳後期保険）
        sSql = sSql + ",tb1.J401406 as tb1_J401406"                 '基金繰入金（歳介２保険）
        sSql = sSql + ",tb1.J401407 as tb1_J401407"                 '基金繰入金（歳介３保険）
        sSql = sSql + ",tb1.J401408 as tb1_J401408"                 '基金繰入金（歳後期保険）
        sSql = sSql + ",tb1.J401409 as tb1_J401409"                 '基金繰入金（歳合計保険）
        sSql = sSql + ",tb1.J401410 as tb1_J401410"                 '基金繰入金（歳メモ）
        sSql = sSql + ",tb1.J401411 as tb1_J401411"                 '基金繰入金（歳現滞診調）
        sSql = sSql + ",tb1.J401412 as tb1_J401412"                 '基金繰入金（歳退滞診調）
        sSql = sSql + ",tb1.J401413 as tb1_J401413"                 '基金繰入金（歳老満滞診）
        sSql = sSql + ",tb1.J401414 as tb1_J401414"                 '基金繰入金（歳前期滞診）
        sSql = sSql + ",tb1.J401415 as tb1_J401415"                 '基金繰入金（歳後期滞診）
        sSql = sSql + ",tb1.J401501 as tb1_J401501"                 '基金期末現在高（歳一般保険）
        sSql = sSql + ",tb1.J401502 as tb1_J401502"                 '基金期末現在高（歳退確保険）
        sSql = sSql + ",tb1.J401503 as tb1_J401503"                 '基金期末現在高（歳老満保険）
        sSql = sSql + ",tb1.J401504 as tb1_J401504"                 '基金期末現在高（歳前期保険）
        sSql = sSql + ",tb1.J401505 as tb1_J401505"                 '基金期末現在高（歳後期保険）
        sSql = sSql + ",tb1.J401506 as tb1_J401506"                 '基金期末現在高（歳介２保険）
        sSql = sSql + ",tb1.J401507 as tb1_J401507"                 '基金期末現在高（歳介３保険）
        sSql = sSql + ",tb1.J401508 as tb1_J401508"                 '基金期末現在高（歳後期保険）
        sSql = sSql + ",tb1.J401509 as tb1_J401509"                 '基金期末現在高（歳合計保険）
        sSql = sSql + ",tb1.J401510 as tb1_J401510"                 '基金期末現在高（歳メモ）
        sSql = sSql + ",tb1.J401511 as tb1_J401511"                 '基金期末現在高（歳現滞診調）
        sSql = sSql + ",tb1.J401512 as tb1_J401512"                 '基金期末現在高（歳退滞診調）
        sSql = sSql + ",tb1.J401513 as tb1_J401513"                 '基金期末現在高（歳老満滞診）
        sSql = sSql + ",tb1.J401514 as tb1_J401514"                 '基金期末現在高（歳前期滞診）
        sSql = sSql + ",tb1.J401515 as tb1_J401515"                 '基金期末現在高（歳後期滞診）
        ' Numbering jumps from group 15 to group 17. The tb2 side likewise has no J0016, so every
        ' written group still pairs one to one with a single tb2 column.
        sSql = sSql + ",tb1.J401701 as tb1_J401701"                 '単年度収支（歳一般保険）
        sSql = sSql + ",tb1.J401702 as tb1_J401702"                 '単年度収支（歳退確保険）
        sSql = sSql + ",tb1.J401703 as tb1_J401703"                 '単年度収支（歳老満保険）
        sSql = sSql + ",tb1.J401704 as tb1_J401704"                 '単年度収支（歳前期保険）
        sSql = sSql + ",tb1.J401705 as tb1_J401705"                 '単年度収支（歳後期保険）
        sSql = sSql + ",tb1.J401706 as tb1_J401706"                 '単年度収支（歳介２保険）
        sSql = sSql + ",tb1.J401707 as tb1_J401707"                 '単年度収支（歳介３保険）
        sSql = sSql + ",tb1.J401708 as tb1_J401708"                 '単年度収支（歳後期保険）
        sSql = sSql + ",tb1.J401709 as tb1_J401709"                 '単年度収支（歳合計保険）
        sSql = sSql + ",tb1.J401710 as tb1_J401710"                 '単年度収支（歳メモ）
        sSql = sSql + ",tb1.J401711 as tb1_J401711"                 '単年度収支（歳現滞診調）
        sSql = sSql + ",tb1.J401712 as tb1_J401712"                 '単年度収支（歳退滞診調）
        sSql = sSql + ",tb1.J401713 as tb1_J401713"                 '単年度収支（歳老満滞診）
        sSql = sSql + ",tb1.J401714 as tb1_J401714"                 '単年度収支（歳前期滞診）
        sSql = sSql + ",tb1.J401715 as tb1_J401715"                 '単年度収支（歳後期滞診）
        sSql = sSql + ",tb1.J401801 as tb1_J401801"                 '収支累計（歳一般保険）
        sSql = sSql + ",tb1.J401802 as tb1_J401802"                 '収支累計（歳退確保険）
        sSql = sSql + ",tb1.J401803 as tb1_J401803"                 '収支累計（歳老満保険）
        sSql = sSql + ",tb1.J401804 as tb1_J401804"                 '収支累計（歳前期保険）
        sSql = sSql + ",tb1.J401805 as tb1_J401805"                 '収支累計（歳後期保険）
        sSql = sSql + ",tb1.J401806 as tb1_J401806"                 '収支累計（歳介２保険）
        sSql = sSql + ",tb1.J401807 as tb1_J401807"                 '収支累計（歳介３保険）
        sSql = sSql + ",tb1.J401808 as tb1_J401808"                 '収支累計（歳後期保険）
        sSql = sSql + ",tb1.J401809 as tb1_J401809"                 '収支累計（歳合計保険）
        sSql = sSql + ",tb1.J401810 as tb1_J401810"                 '収支累計（歳メモ）
        sSql = sSql + ",tb1.J401811 as tb1_J401811"                 '収支累計（歳現滞診調）
        sSql = sSql + ",tb1.J401812 as tb1_J401812"                 '収支累計（歳退滞診調）
        sSql = sSql + ",tb1.J401813 as tb1_J401813"                 '収支累計（歳老満滞診）
        sSql = sSql + ",tb1.J401814 as tb1_J401814"                 '収支累計（歳前期滞診）
        sSql = sSql + ",tb1.J401815 as tb1_J401815"                 '収支累計（歳後期滞診）
        ' Last group. Its slots are filled from tb2_J0019, in the same DIV-to-slot way as the
        ' groups before it.
        sSql = sSql + ",tb1.J401901 as tb1_J401901"                 '死亡者数（歳一般保険）
        sSql = sSql + ",tb1.J401902 as tb1_J401902"                 '死亡者数（歳退確保険）
        sSql = sSql + ",tb1.J401903 as tb1_J401903"                 '死亡者数（歳老満保険）
        sSql = sSql + ",tb1.J401904 as tb1_J401904"                 '死亡者数（歳前期保険）
        sSql = sSql + ",tb1.J401905 as tb1_J401905"                 '死亡者数（歳後期保険）
        sSql = sSql + ",tb1.J401906 as tb1_J401906"                 '死亡者数（歳介２保険）
        sSql = sSql + ",tb1.J401907 as tb1_J401907"                 '死亡者数（歳介３保険）
        sSql = sSql + ",tb1.J401908 as tb1_J401908"                 '死亡者数（歳後期保険）
        sSql = sSql + ",tb1.J401909 as tb1_J401909"                 '死亡者数（歳合計保険）
        sSql = sSql + ",tb1.J401910 as tb1_J401910"                 '死亡者数（歳メモ）
        sSql = sSql + ",tb1.J401911 as tb1_J401911"                 '死亡者数（歳現滞診調）
        sSql = sSql + ",tb1.J401912 as tb1_J401912"                 '死亡者数（歳退滞診調）
        sSql = sSql + ",tb1.J401913 as tb1_J401913"                 '死亡者数（歳老満滞診）
        sSql = sSql + ",tb1.J401914 as tb1_J401914"                 '死亡者数（歳前期滞診）
        sSql = sSql + ",tb1.J401915 as tb1_J401915"                 '死亡者数（歳後期滞診）
        ' DIV selects the target slot. J0010 through J0019 each supply one value per row, and each
        ' value goes to the matching group in tb1.
        sSql = sSql + ",tb2.DIV as tb2_DIV"                         '診調
        sSql = sSql + ",tb2.J0010 as tb2_J0010"                     '国保基金期末現在高（歳）
        sSql = sSql + ",tb2.J0011 as tb2_J0011"                     'その他基金への積立金（歳）
        sSql = sSql + ",tb2.J0012 as tb2_J0012"                     '基金繰入金（歳）
        sSql = sSql + ",tb2.J0013 as tb2_J0013"                     '一般運営基金繰入金（歳）
        sSql = sSql + ",tb2.J0014 as tb2_J0014"                     '基金繰入金（歳）
        sSql = sSql + ",tb2.J0015 as tb2_J0015"                     '基金期末現在高（歳）
        sSql = sSql + ",tb2.J0017 as tb2_J0017"                     '単年度収支（歳）
        sSql = sSql + ",tb2.J0018 as tb2_J0018"                     '収支累計（歳）
        sSql = sSql + ",tb2.J0019 as tb2_J0019"                     '死亡者数（歳）
        ' tb1 is both the source of the key values and the table that the loop updates.
        sSql = sSql + " from JISYFINP4 as tb1"
        ' Inner join on year, prefecture and insurer, so only JISYFINP4 rows that have a
        ' JISY08F31D counterpart are touched. A tb1 row with rows for all nine DIV values appears
        ' nine times and therefore receives nine separate UPDATEs, each writing a different slot.
        sSql = sSql & " inner join JISY08F31D as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Limits DIV to the nine values that the If chains below handle, so for every whole DIV
        ' that passes this filter one branch in each group fires.
        sSql = sSql & " where tb2.DIV between 28 and 36"
        ' The year is written as a quoted literal with embedded single quotes doubled. The
        ' prefecture number is appended as bare ToString text, so TCD is compared as a plain value
        ' and not as a string.
        sSql = sSql & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Rows come ordered by DIV only, so different insurers interleave: all DIV 28 rows, then
        ' all DIV 29 rows, and so on. Each DIV writes its own slot, so this order changes nothing
        ' unless two tb2 rows share a key and a DIV; in that case the later one overwrites the
        ' earlier.
        sSql = sSql & " order by tb2.DIV;"

        ' Any failure from the SELECT, from reading a column or from an UPDATE leaves this block,
        ' and the Catch below reports it.
        Try
            '   sqlの実行
            Row = db.ExecuteSql2(sSql, -1)
            ' When nothing matches, the loop is skipped and the method still succeeds with no
            ' updates made.
            If Row.HasRows Then
                ' One UPDATE is built and executed for each joined row as the reader advances. An
                ' exception stops processing at that row, so the rows after it get no UPDATE.
                While Row.Read
                    ' Rebuilt from scratch for each row, so assignments from a previous DIV never
                    ' carry over.
                    Dim sUpdSql As String

                    ' The SET list opens by assigning NENDO its own current value. This gives the
                    ' list a fixed first item, so every later assignment can simply start with a
                    ' leading comma.
                    sUpdSql = "UPDATE JISYFINP4 SET "
                    ' The key value is wrapped in quotes by string concatenation with the
                    ' late-bound reader value.
                    sUpdSql += " NENDO =  " & ("'" + Row("tb1_NENDO") + "'")
                    ' First group: the slot is DIV minus 27, so for example DIV 31 writes J401004.
                    ' Only this group quotes its value and doubles single quotes, and it sits
                    ' before nullPos, so an empty source becomes '' here and not NULL.
                    If Row("tb2_DIV") = 28 Then
                        sUpdSql += ",J401001 =  " & ("'" + Row("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If Row("tb2_DIV") = 29 Then
                        sUpdSql += ",J401002 =  " & ("'" + Row("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If Row("tb2_DIV") = 30 Then
                        sUpdSql += ",J401003 =  " & ("'" + Row("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If Row("tb2_DIV") = 31 Then
                        sUpdSql += ",J401004 =  " & ("'" + Row("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If Row("tb2_DIV") = 32 Then
                        sUpdSql += ",J401005 =  " & ("'" + Row("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If Row("tb2_DIV") = 33 Then
                        sUpdSql += ",J401006 =  " & ("'" + Row("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If Row("tb2_DIV") = 34 Then
                        sUpdSql += ",J401007 =  " & ("'" + Row("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If Row("tb2_DIV") = 35 Then
                        sUpdSql += ",J401008 =  " & ("'" + Row("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    If Row("tb2_DIV") = 36 Then
                        sUpdSql += ",J401009 =  " & ("'" + Row("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    ' Marks where the unquoted assignments begin. Only text after this point goes
                    ' through the empty-to-NULL rewrite. Example: for DIV 30 with J0011 empty and
                    ' J0012 = 500, the tail is ",J401103 =  ,J401203 =  500"; with a comma
                    ' appended it becomes ",J401103 =  NULL,J401203 =  500," and the trim then
                    ' removes that final comma. The rewrite matches the exact text "=  ," with two
                    ' spaces, so changing the spacing of any assignment would stop the NULL
                    ' substitution for that column.
                    Dim nullPos As Integer = sUpdSql.Length
                    ' From here on, eight groups append raw ToString text with no quoting. DIV 28
                    ' writes J401101 from tb2_J0011, and each group tests DIV again on its own.
                    If Row("tb2_DIV") = 28 Then
                        sUpdSql += ",J401101 =  " & Row("tb2_J0011").ToString
                    End If
                    If Row("tb2_DIV") = 29 Then
                        sUpdSql += ",J401102 =  " & Row("tb2_J0011").ToString
                    End If
                    If Row("tb2_DIV") = 30 Then
                        sUpdSql += ",J401103 =  " & Row("tb2_J0011").ToString
                    End If
                    If Row("tb2_DIV") = 31 Then
                        sUpdSql += ",J401104 =  " & Row("tb2_J0011").ToString
                    End If
                    If Row("tb2_DIV") = 32 Then
                        sUpdSql += ",J401105 =  " & Row("tb2_J0011").ToString
                    End If
                    If Row("tb2_DIV") = 33 Then
                        sUpdSql += ",J401106 =  " & Row("tb2_J0011").ToString
                    End If
                    If Row("tb2_DIV") = 34 Then
                        sUpdSql += ",J401107 =  " & Row("tb2_J0011").ToString
                    End If
                    If Row("tb2_DIV") = 35 Then
                        sUpdSql += ",J401108 =  " & Row("tb2_J0011").ToString
                    End If
                    If Row("tb2_DIV") = 36 Then
                        sUpdSql += ",J401109 =  " & Row("tb2_J0011").ToString
                    End If
                    ' Group 12 takes tb2_J0012. For example, DIV 36 lands in slot 09, giving
                    ' J401209.
                    If Row("tb2_DIV") = 28 Then
                        sUpdSql += ",J401201 =  " & Row("tb2_J0012").ToString
                    End If
                    If Row("tb2_DIV") = 29 Then
                        sUpdSql += ",J401202 =  " & Row("tb2_J0012").ToString
                    End If
                    If Row("tb2_DIV") = 30 Then
                        sUpdSql += ",J401203 =  " & Row("tb2_J0012").ToString
                    End If
                    If Row("tb2_DIV") = 31 Then
                        sUpdSql += ",J401204 =  " & Row("tb2_J0012").ToString
                    End If
                    If Row("tb2_DIV") = 32 Then
                        sUpdSql += ",J401205 =  " & Row("tb2_J0012").ToString
                    End If
                    If Row("tb2_DIV") = 33 Then
                        sUpdSql += ",J401206 =  " & Row("tb2_J0012").ToString
                    End If
                    If Row("tb2_DIV") = 34 Then
                        sUpdSql += ",J401207 =  " & Row("tb2_J0012").ToString
                    End If
                    If Row("tb2_DIV") = 35 Then
                        sUpdSql += ",J401208 =  " & Row("tb2_J0012").ToString
                    End If
                    If Row("tb2_DIV") = 36 Then
                        sUpdSql += ",J401209 =  " & Row("tb2_J0012").ToString
                    End If
                    ' Group 13 takes tb2_J0013. For example, DIV 29 lands in slot 02, giving
                    ' J401302.
                    If Row("tb2_DIV") = 28 Then
                        sUpdSql += ",J401301 =  " & Row("tb2_J0013").ToString
                    End If
                    If Row("tb2_DIV") = 29 Then
                        sUpdSql += ",J401302 =  " & Row("tb2_J0013").ToString
                    End If
                    If Row("tb2_DIV") = 30 Then
                        sUpdSql += ",J401303 =  " & Row("tb2_J0013").ToString
                    End If
                    If Row("tb2_DIV") = 31 Then
                        sUpdSql += ",J401304 =  " & Row("tb2_J0013").ToString
                    End If
                    If Row("tb2_DIV") = 32 Then
                        sUpdSql += ",J401305 =  " & Row("tb2_J0013").ToString
                    End If
                    If Row("tb2_DIV") = 33 Then
                        sUpdSql += ",J401306 =  " & Row("tb2_J0013").ToString
                    End If
                    If Row("tb2_DIV") = 34 Then
                        sUpdSql += ",J401307 =  " & Row("tb2_J0013").ToString
                    End If
                    If Row("tb2_DIV") = 35 Then
                        sUpdSql += ",J401308 =  " & Row("tb2_J0013").ToString
                    End If
                    If Row("tb2_DIV") = 36 Then
                        sUpdSql += ",J401309 =  " & Row("tb2_J0013").ToString
                    End If
                    ' Group 14 takes tb2_J0014. For example, DIV 33 lands in slot 06, giving
                    ' J401406.
                    If Row("tb2_DIV") = 28 Then
                        sUpdSql += ",J401401 =  " & Row("tb2_J0014").ToString
                    End If
                    If Row("tb2_DIV") = 29 Then
                        sUpdSql += ",J401402 =  " & Row("tb2_J0014").ToString
                    End If
                    If Row("tb2_DIV") = 30 Then
                        sUpdSql += ",J401403 =  " & Row("tb2_J0014").ToString
                    End If
                    If Row("tb2_DIV") = 31 Then
                        sUpdSql += ",J401404 =  " & Row("tb2_J0014").ToString
                    End If
                    If Row("tb2_DIV") = 32 Then
                        sUpdSql += ",J401405 =  " & Row("tb2_J0014").ToString
                    End If
                    If Row("tb2_DIV") = 33 Then
                        sUpdSql += ",J401406 =  " & Row("tb2_J0014").ToString
                    End If
                    If Row("tb2_DIV") = 34 Then
                        sUpdSql += ",J401407 =  " & Row("tb2_J0014").ToString
                    End If
                    If Row("tb2_DIV") = 35 Then
                        sUpdSql += ",J401408 =  " & Row("tb2_J0014").ToString
                    End If
                    If Row("tb2_DIV") = 36 Then
                        sUpdSql += ",J401409 =  " & Row("tb2_J0014").ToString
                    End If
                    ' Group 15 takes tb2_J0015. For example, DIV 35 lands in slot 08, giving
                    ' J401508.
                    If Row("tb2_DIV") = 28 Then
                        sUpdSql += ",J401501 =  " & Row("tb2_J0015").ToString
                    End If
                    If Row("tb2_DIV") = 29 Then
                        sUpdSql += ",J401502 =  " & Row("tb2_J0015").ToString
                    End If
                    If Row("tb2_DIV") = 30 Then
                        sUpdSql += ",J401503 =  " & Row("tb2_J0015").ToString
                    End If
                    If Row("tb2_DIV") = 31 Then
                        sUpdSql += ",J401504 =  " & Row("tb2_J0015").ToString
                    End If
                    If Row("tb2_DIV") = 32 Then
                        sUpdSql += ",J401505 =  " & Row("tb2_J0015").ToString
                    End If
                    If Row("tb2_DIV") = 33 Then
                        sUpdSql += ",J401506 =  " & Row("tb2_J0015").ToString
                    End If
                    If Row("tb2_DIV") = 34 Then
                        sUpdSql += ",J401507 =  " & Row("tb2_J0015").ToString
                    End If
                    If Row("tb2_DIV") = 35 Then
                        sUpdSql += ",J401508 =  " & Row("tb2_J0015").ToString
                    End If
                    If Row("tb2_DIV") = 36 Then
                        sUpdSql += ",J401509 =  " & Row("tb2_J0015").ToString
                    End If
                    ' Group 17 takes tb2_J0017. For example, DIV 32 lands in slot 05, giving
                    ' J401705.
                    If Row("tb2_DIV") = 28 Then
                        sUpdSql += ",J401701 =  " & Row("tb2_J0017").ToString
                    End If
                    If Row("tb2_DIV") = 29 Then
                        sUpdSql += ",J401702 =  " & Row("tb2_J0017").ToString
                    End If
                    If Row("tb2_DIV") = 30 Then
                        sUpdSql += ",J401703 =  " & Row("tb2_J0017").ToString
                    End If
                    If Row("tb2_DIV") = 31 Then
                        sUpdSql += ",J401704 =  " & Row("tb2_J0017").ToString
                    End If
                    If Row("tb2_DIV") = 32 Then
                        sUpdSql += ",J401705 =  " & Row("tb2_J0017").ToString
                    End If
                    If Row("tb2_DIV") = 33 Then
                        sUpdSql += ",J401706 =  " & Row("tb2_J0017").ToString
                    End If
                    If Row("tb2_DIV") = 34 Then
                        sUpdSql += ",J401707 =  " & Row("tb2_J0017").ToString
                    End If
                    If Row("tb2_DIV") = 35 Then
                        sUpdSql += ",J401708 =  " & Row("tb2_J0017").ToString
                    End If
                    If Row("tb2_DIV") = 36 Then
                        sUpdSql += ",J401709 =  " & Row("tb2_J0017").ToString
                    End If
                    ' Group 18 takes tb2_J0018. For example, DIV 34 lands in slot 07, giving
                    ' J401807.
                    If Row("tb2_DIV") = 28 Then
                        sUpdSql += ",J401801 =  " & Row("tb2_J0018").ToString
                    End If
                    If Row("tb2_DIV") = 29 Then
                        sUpdSql += ",J401802 =  " & Row("tb2_J0018").ToString
                    End If
                    If Row("tb2_DIV") = 30 Then
                        sUpdSql += ",J401803 =  " & Row("tb2_J0018").ToString
                    End If
                    If Row("tb2_DIV") = 31 Then
                        sUpdSql += ",J401804 =  " & Row("tb2_J0018").ToString
                    End If
                    If Row("tb2_DIV") = 32 Then
                        sUpdSql += ",J401805 =  " & Row("tb2_J0018").ToString
                    End If
                    If Row("tb2_DIV") = 33 Then
                        sUpdSql += ",J401806 =  " & Row("tb2_J0018").ToString
                    End If
                    If Row("tb2_DIV") = 34 Then
                        sUpdSql += ",J401807 =  " & Row("tb2_J0018").ToString
                    End If
                    If Row("tb2_DIV") = 35 Then
                        sUpdSql += ",J401808 =  " & Row("tb2_J0018").ToString
                    End If
                    If Row("tb2_DIV") = 36 Then
                        sUpdSql += ",J401809 =  " & Row("tb2_J0018").ToString
                    End If
                    ' Final group, from tb2_J0019. Because this assignment ends the string, the
                    ' rewrite appends a comma before matching, so an empty value in this last
                    ' position also turns into NULL.
                    If Row("tb2_DIV") = 28 Then
                        sUpdSql += ",J401901 =  " & Row("tb2_J0019").ToString
                    End If
                    If Row("tb2_DIV") = 29 Then
                        sUpdSql += ",J401902 =  " & Row("tb2_J0019").ToString
                    End If
                    If Row("tb2_DIV") = 30 Then
                        sUpdSql += ",J401903 =  " & Row("tb2_J0019").ToString
                    End If
                    If Row("tb2_DIV") = 31 Then
                        sUpdSql += ",J401904 =  " & Row("tb2_J0019").ToString
                    End If
                    If Row("tb2_DIV") = 32 Then
                        sUpdSql += ",J401905 =  " & Row("tb2_J0019").ToString
                    End If
                    If Row("tb2_DIV") = 33 Then
                        sUpdSql += ",J401906 =  " & Row("tb2_J0019").ToString
                    End If
                    If Row("tb2_DIV") = 34 Then
                        sUpdSql += ",J401907 =  " & Row("tb2_J0019").ToString
                    End If
                    If Row("tb2_DIV") = 35 Then
                        sUpdSql += ",J401908 =  " & Row("tb2_J0019").ToString
                    End If
                    If Row("tb2_DIV") = 36 Then
                        sUpdSql += ",J401909 =  " & Row("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sUpdSql = sUpdSql.Substring(0, nullPos) & (sUpdSql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' NENDO is compared as a quoted literal and TCD and HCD as bare values, the
                    ' same way the SELECT compared NENDO and TCD. All three come from tb1 itself,
                    ' so each statement updates the row that produced this joined record.
                    sUpdSql += " where NENDO = '" & Row("tb1_NENDO") & "'" & " and TCD = " & Row("tb1_TCD") & " and HCD = " & Row("tb1_HCD") & ";"
                    '   sqlの実行
                    db.ExecuteSql(sUpdSql, -1)
                End While
            End If
            ' Reached after the loop completes, or at once when the SELECT returned no rows.
            rtn = True
        Catch ex As Exception
            ' The message is prefixed with the method name to show which output routine failed.
            ' The original exception is kept as InnerException, so its type and stack trace
            ' survive.
            Throw New Exception("J07034FS8 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. The Nothing check covers the case where
            ' ExecuteSql2 threw before a reader was assigned.
            If Row IsNot Nothing Then
                Row.Dispose()
            End If
        End Try
        ' Only reached without an exception, so the value here is always True.
        Return rtn
    End Function

End Class
