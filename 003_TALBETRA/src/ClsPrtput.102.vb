' Copies per-division values from JISY08F31B into numbered slot columns of JISYFINP4, for the
' NENDO given by gﾈﾝﾄﾞ and the TCD given by gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07036FS8 first runs a SELECT that
' joins the two tables on NENDO, TCD and HCD and keeps only DIV values 28 to 36, read through an
' ODBC reader from db.ExecuteSql2. For each joined row it builds and runs one UPDATE, through
' db.ExecuteSql, that writes that row's nine values into the column slot chosen by its DIV.
' ToSqlLiteral turns most of those reader values into SQL literal text. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' db must be ready before the call.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Math
Imports System.Web.UI.WebControls
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms
Imports Microsoft.SqlServer.Server
Imports System.Web
Imports System.Windows
Partial Public Class ClsPrtput

    ''' <summary>
    ''' IŒöû‘U•ª(‘Œû‹æ•ª 28~36)‚ÌŒŸõğŒÇ‰Á
    ''' </summary>
    ''' <returns></returns>
    Public Function J07036FS8() As Boolean
        ' The reader is declared outside the Try and starts as Nothing, so the Finally block can
        ' test it and dispose it even when the query call itself fails.
        Dim odrJISYFINP4 As Odbc.OdbcDataReader = Nothing
        ' The result stays False until every joined row has been written; because the Catch block
        ' rethrows, a caller never gets False back, only True or an exception.
        J07036FS8 = False
        Dim strSQL As String
        ' Every selected column gets an alias with a tb1_ or tb2_ prefix, and the loop below reads
        ' values by those alias names through Item, so renaming an alias here needs the same
        ' change in the loop.
        strSQL = "select "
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
        ' From JISY08F31B the query takes DIV, J0010 to J0015 and J0017 to J0019; each value
        ' column feeds one J401 column family in the update, keyed by its last digit.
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
        ' JISYFINP4 is both the source of the key values and the table the loop updates, so the
        ' reader and the updates work on the same rows.
        strSQL += " from JISYFINP4 as tb1"
        ' The inner join needs all three key parts to match, so a JISYFINP4 row with no JISY08F31B
        ' row in the DIV range gets no update and keeps its earlier slot values.
        strSQL += " inner join JISY08F31B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range 28 to 36 gives nine division cases, one for each slot suffix 01 to 09 used
        ' when the UPDATE is built.
        strSQL += " where tb2.DIV between 28 and 36"
        ' NENDO comes from gﾈﾝﾄﾞ as quoted text with each single quote doubled, while
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is added unquoted, so its ToString text must already be valid in SQL,
        ' such as a number. Rows are ordered by DIV only, so the rows for one HCD are spread
        ' through the result rather than grouped together.
        strSQL += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' DBŒ»İƒf[ƒ^æ“¾
            odrJISYFINP4 = db.ExecuteSql2(strSQL, -1)
            ' When the join finds no rows, the loop is skipped and the function still returns
            ' True, so an empty match does not count as an error.
            If odrJISYFINP4.HasRows = True Then
                ' Each joined row leads to one UPDATE. A JISYFINP4 row matched by several DIV
                ' values is updated several times, each time filling a different slot. If two
                ' joined rows share a key and a DIV, whichever one is read later overwrites the
                ' same slot.
                While odrJISYFINP4.Read()
                    ' The statement is rebuilt from scratch for every row, so no assignment
                    ' carries over from one division to the next.
                    Dim strSQLW As String = "UPDATE JISYFINP4 SET "
                    '    '»”NìŒ ’PˆÊ
                    strSQLW += " NENDO =  " & "'" + odrJISYFINP4.Item("tb1_NENDO").ToString.Replace("'", "''") + "'"
                    ' A DIV maps to slot suffix DIV minus 27. For example, 28 writes the 01
                    ' column, 31 writes 04 and 36 writes 09. Every block below uses the same
                    ' mapping, so DIV 31 sets J401004 from J0010, J401104 from J0011, and so on up
                    ' to J401904 from J0019.
                    If odrJISYFINP4.Item("tb2_DIV") = 28 Then
                        ' J0010 is escaped and quoted straight from its ToString instead of going
                        ' through ToSqlLiteral. It is therefore always written as quoted text, and
                        ' a database null here does not become NULL as it does in the other
                        ' families.
                        strSQLW += ",J401001 =  " & "'" + odrJISYFINP4.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 29 Then
                        strSQLW += ",J401002 =  " & "'" + odrJISYFINP4.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 30 Then
                        strSQLW += ",J401003 =  " & "'" + odrJISYFINP4.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 31 Then
                        strSQLW += ",J401004 =  " & "'" + odrJISYFINP4.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 32 Then
                        strSQLW += ",J401005 =  " & "'" + odrJISYFINP4.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 33 Then
                        strSQLW += ",J401006 =  " & "'" + odrJISYFINP4.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 34 Then
                        strSQLW += ",J401007 =  " & "'" + odrJISYFINP4.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 35 Then
                        strSQLW += ",J401008 =  " & "'" + odrJISYFINP4.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 36 Then
                        strSQLW += ",J401009 =  " & "'" + odrJISYFINP4.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    '    '¯•Ê’PˆÊ¦¬¼°Ä
                    If odrJISYFINP4.Item("tb2_DIV") = 28 Then
                        ' The J4011 family takes J0011 for the same slot. What ToSqlLiteral writes
                        ' depends on the runtime type the reader returns, so changing this
                        ' column's type in JISY08F31B changes whether the literal is quoted.
                        strSQLW += ",J401101 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0011"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 29 Then
                        strSQLW += ",J401102 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0011"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 30 Then
                        strSQLW += ",J401103 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0011"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 31 Then
                        strSQLW += ",J401104 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0011"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 32 Then
                        strSQLW += ",J401105 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0011"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 33 Then
                        strSQLW += ",J401106 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0011"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 34 Then
                        strSQLW += ",J401107 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0011"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 35 Then
                        strSQLW += ",J401108 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0011"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 36 Then
                        strSQLW += ",J401109 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0011"))
                    End If
                    '    '’P‰¿
                    If odrJISYFINP4.Item("tb2_DIV") = 28 Then
                        ' The J4012 family takes J0012. For example, DIV 30 gives suffix 03 and
                        ' writes J401203.
                        strSQLW += ",J401201 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0012"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 29 Then
                        strSQLW += ",J401202 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0012"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 30 Then
                        strSQLW += ",J401203 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0012"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 31 Then
                        strSQLW += ",J401204 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0012"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 32 Then
                        strSQLW += ",J401205 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0012"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 33 Then
                        strSQLW += ",J401206 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0012"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 34 Then
                        strSQLW += ",J401207 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0012"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 35 Then
                        strSQLW += ",J401208 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0012"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 36 Then
                        strSQLW += ",J401209 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0012"))
                    End If
                    '    '‹àŠz
                    If odrJISYFINP4.Item("tb2_DIV") = 28 Then
                        ' The J4013 family takes J0013. For example, DIV 35 gives suffix 08 and
                        ' writes J401308.
                        strSQLW += ",J401301 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0013"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 29 Then
                        strSQLW += ",J401302 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0013"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 30 Then
                        strSQLW += ",J401303 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0013"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 31 Then
                        strSQLW += ",J401304 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0013"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 32 Then
                        strSQLW += ",J401305 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0013"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 33 Then
                        strSQLW += ",J401306 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0013"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 34 Then
                        strSQLW += ",J401307 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0013"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 35 Then
                        strSQLW += ",J401308 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0013"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 36 Then
                        strSQLW += ",J401309 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0013"))
                    End If
                    '    '”õl
                    If odrJISYFINP4.Item("tb2_DIV") = 28 Then
                        ' The J4014 family takes J0014, under the same DIV-minus-27 slot rule as
                        ' the blocks above.
                        strSQLW += ",J401401 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0014"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 29 Then
                        strSQLW += ",J401402 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0014"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 30 Then
                        strSQLW += ",J401403 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0014"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 31 Then
                        strSQLW += ",J401404 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0014"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 32 Then
                        strSQLW += ",J401405 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0014"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 33 Then
                        strSQLW += ",J401406 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0014"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 34 Then
                        strSQLW += ",J401407 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0014"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 35 Then
                        strSQLW += ",J401408 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0014"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 36 Then
                        strSQLW += ",J401409 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0014"))
                    End If
                    '    '¯•Êƒ}ƒXƒ^[
                    If odrJISYFINP4.Item("tb2_DIV") = 28 Then
                        ' The J4015 family takes J0015. The next family written is J4017 from
                        ' J0017, so this method sets no J4016 column.
                        strSQLW += ",J401501 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0015"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 29 Then
                        strSQLW += ",J401502 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0015"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 30 Then
                        strSQLW += ",J401503 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0015"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 31 Then
                        strSQLW += ",J401504 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0015"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 32 Then
                        strSQLW += ",J401505 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0015"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 33 Then
                        strSQLW += ",J401506 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0015"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 34 Then
                        strSQLW += ",J401507 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0015"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 35 Then
                        strSQLW += ",J401508 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0015"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 36 Then
                        strSQLW += ",J401509 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0015"))
                    End If
                    '    '»”NìŒ ”NŒ
                    If odrJISYFINP4.Item("tb2_DIV") = 28 Then
                        ' The J4017 family takes J0017. For example, DIV 29 gives suffix 02 and
                        ' writes J401702.
                        strSQLW += ",J401701 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0017"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 29 Then
                        strSQLW += ",J401702 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0017"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 30 Then
                        strSQLW += ",J401703 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0017"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 31 Then
                        strSQLW += ",J401704 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0017"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 32 Then
                        strSQLW += ",J401705 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0017"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 33 Then
                        strSQLW += ",J401706 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0017"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 34 Then
                        strSQLW += ",J401707 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0017"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 35 Then
                        strSQLW += ",J401708 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0017"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 36 Then
                        strSQLW += ",J401709 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0017"))
                    End If
                    '    '»”NìŒ ‘º•Ò
                    If odrJISYFINP4.Item("tb2_DIV") = 28 Then
                        ' The J4018 family takes J0018, under the same slot rule. For example, DIV
                        ' 33 writes J401806.
                        strSQLW += ",J401801 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0018"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 29 Then
                        strSQLW += ",J401802 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0018"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 30 Then
                        strSQLW += ",J401803 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0018"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 31 Then
                        strSQLW += ",J401804 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0018"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 32 Then
                        strSQLW += ",J401805 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0018"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 33 Then
                        strSQLW += ",J401806 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0018"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 34 Then
                        strSQLW += ",J401807 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0018"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 35 Then
                        strSQLW += ",J401808 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0018"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 36 Then
                        strSQLW += ",J401809 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0018"))
                    End If
                    '    '—š—pŒö‹ÆƒR[ƒh
                    If odrJISYFINP4.Item("tb2_DIV") = 28 Then
                        ' The J4019 family is the last block and takes J0019. After it, the SET
                        ' list is complete, and the WHERE clause is added next.
                        strSQLW += ",J401901 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0019"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 29 Then
                        strSQLW += ",J401902 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0019"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 30 Then
                        strSQLW += ",J401903 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0019"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 31 Then
                        strSQLW += ",J401904 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0019"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 32 Then
                        strSQLW += ",J401905 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0019"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 33 Then
                        strSQLW += ",J401906 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0019"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 34 Then
                        strSQLW += ",J401907 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0019"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 35 Then
                        strSQLW += ",J401908 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0019"))
                    End If
                    If odrJISYFINP4.Item("tb2_DIV") = 36 Then
                        strSQLW += ",J401909 =  " & ToSqlLiteral(odrJISYFINP4.Item("tb2_J0019"))
                    End If
                    ' The WHERE clause targets the one JISYFINP4 key from this joined row. NENDO
                    ' is quoted and escaped as in the SET clause, while TCD and HCD go through
                    ' ToSqlLiteral, so they are quoted only when the reader returns them as
                    ' strings.
                    strSQLW += " where NENDO = '" & odrJISYFINP4.Item("tb1_NENDO").ToString.Replace("'", "''") _
                        & "'" & " and TCD = " & ToSqlLiteral(odrJISYFINP4.Item("tb1_TCD")) _
                        & " and HCD = " & ToSqlLiteral(odrJISYFINP4.Item("tb1_HCD")) _
                        & ";"
                    ' Each UPDATE runs right away inside the read loop, while the reader is still
                    ' open on the joined rows. This method opens no transaction of its own, so
                    ' whether earlier updates stay after a later failure depends on db.
                    db.ExecuteSql(strSQLW, -1)
                End While
            End If

            ' This line is reached only after the loop has handled every joined row, or straight
            ' away when the join returned nothing.
            J07036FS8 = True
        Catch ex As Exception
            ' The new exception puts the method name in front of the message and keeps the
            ' original exception as InnerException. Callers can then see which routine failed
            ' without losing the original stack trace.
            Throw New Exception("J07036FS8 " & ex.Message, ex)
        Finally
            ' Disposal runs on success and on failure alike. The Nothing check covers a failure
            ' inside ExecuteSql2 that happens before any reader was assigned.
            If odrJISYFINP4 IsNot Nothing Then
                odrJISYFINP4.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Turns a reader value into SQL literal text. A String is wrapped in single quotes with
    ''' embedded quotes doubled, so a'b becomes 'a''b'. A database null becomes NULL. Any other
    ''' value is written with its ToString, unquoted; an integer 1200 becomes 1200.
    ''' </summary>
    Private Shared Function ToSqlLiteral(ByVal value As Object) As String
        ' DBNull is checked first, so a database null becomes the bare keyword instead of reaching
        ' the string or ToString paths. Reader items return DBNull rather than Nothing for null
        ' columns, so this check covers null data.
        If TypeOf value Is DBNull Then
            Return "NULL"
        End If
        ' Doubling every single quote keeps the literal closed only at its final quote; for
        ' example, the text it's becomes 'it''s'.
        If TypeOf value Is String Then
            Return "'" & CStr(value).Replace("'", "''") & "'"
        End If
        ' Every value that is neither DBNull nor String goes into the SQL as its plain ToString
        ' text with no quotes, so its type's default text form must already be something the
        ' database accepts.
        Return value.ToString
    End Function

End Class
