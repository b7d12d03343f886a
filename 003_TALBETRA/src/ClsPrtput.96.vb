' Copies per-division values from JISY08F31A into the numbered J401 slot columns of JISYFINP4, for
' the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07035FS8 first reads a join of the two tables
' on NENDO, TCD and HCD through db.ExecuteSql2, limited to DIV 28 through 36 and sorted by DIV.
' For every joined row it builds one UPDATE of the matching JISYFINP4 row. In that UPDATE the DIV
' picks a slot suffix (28 gives 01, 36 gives 09), and the source columns J0010 to J0019, less
' J0016, go to the J4010 to J4019 column families in that slot. Each UPDATE is run at once through
' db.ExecuteSql while the reader is still on that row, failures are rethrown with the method name
' as a prefix, and the reader is disposed on every path.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.Odbc

Imports Microsoft.Reporting.WebForms



Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web.UI

Partial Public Class ClsPrtput
    ''' <summary>
    ''' Returns True once every joined row has been written back, including when there are no rows
    ''' at all. It never returns False, because any error leaves through the Catch as an exception.
    ''' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must be set before the call, since both feed the SELECT.
    ''' </summary>
    Public Function J07035FS8() As Boolean
        ' Declared outside the Try so the Finally block can reach it even when ExecuteSql2 throws
        ' before assigning it, in which case it stays Nothing.
        Dim r As Odbc.OdbcDataReader = Nothing
        ' One string is reused: first for the SELECT, then inside the loop for each row's UPDATE.
        ' The SELECT text is no longer needed once ExecuteSql2 has returned the reader.
        Dim SQLs As String = ""

        ' Every column is aliased with its table prefix so the reader can tell the two tables
        ' apart by name; the loop reads them back as tb1_ and tb2_ items.
        SQLs = "select "
        SQLs = SQLs & " tb1.NENDO as tb1_NENDO"
        SQLs = SQLs & ",tb1.TCD as tb1_TCD"
        SQLs = SQLs & ",tb1.HCD as tb1_HCD"
        ' Each J4010 to J4019 family is selected with slots 01 to 15, but the DIV range 28 to 36
        ' maps only onto slots 01 to 09 in the UPDATE below.
        SQLs = SQLs & ",tb1.J401001 as tb1_J401001"
        SQLs = SQLs & ",tb1.J401002 as tb1_J401002"
        SQLs = SQLs & ",tb1.J401003 as tb1_J401003"
        SQLs = SQLs & ",tb1.J401004 as tb1_J401004"
        SQLs = SQLs & ",tb1.J401005 as tb1_J401005"
        SQLs = SQLs & ",tb1.J401006 as tb1_J401006"
        SQLs = SQLs & ",tb1.J401007 as tb1_J401007"
        SQLs = SQLs & ",tb1.J401008 as tb1_J401008"
        SQLs = SQLs & ",tb1.J401009 as tb1_J401009"
        SQLs = SQLs & ",tb1.J401010 as tb1_J401010"
        SQLs = SQLs & ",tb1.J401011 as tb1_J401011"
        SQLs = SQLs & ",tb1.J401012 as tb1_J401012"
        SQLs = SQLs & ",tb1.J401013 as tb1_J401013"
        SQLs = SQLs & ",tb1.J401014 as tb1_J401014"
        SQLs = SQLs & ",tb1.J401015 as tb1_J401015"
        SQLs = SQLs & ",tb1.J401101 as tb1_J401101"
        SQLs = SQLs & ",tb1.J401102 as tb1_J401102"
        SQLs = SQLs & ",tb1.J401103 as tb1_J401103"
        SQLs = SQLs & ",tb1.J401104 as tb1_J401104"
        SQLs = SQLs & ",tb1.J401105 as tb1_J401105"
        SQLs = SQLs & ",tb1.J401106 as tb1_J401106"
        SQLs = SQLs & ",tb1.J401107 as tb1_J401107"
        SQLs = SQLs & ",tb1.J401108 as tb1_J401108"
        SQLs = SQLs & ",tb1.J401109 as tb1_J401109"
        SQLs = SQLs & ",tb1.J401110 as tb1_J401110"
        SQLs = SQLs & ",tb1.J401111 as tb1_J401111"
        SQLs = SQLs & ",tb1.J401112 as tb1_J401112"
        SQLs = SQLs & ",tb1.J401113 as tb1_J401113"
        SQLs = SQLs & ",tb1.J401114 as tb1_J401114"
        SQLs = SQLs & ",tb1.J401115 as tb1_J401115"
        SQLs = SQLs & ",tb1.J401201 as tb1_J401201"
        SQLs = SQLs & ",tb1.J401202 as tb1_J401202"
        SQLs = SQLs & ",tb1.J401203 as tb1_J401203"
        SQLs = SQLs & ",tb1.J401204 as tb1_J401204"
        SQLs = SQLs & ",tb1.J401205 as tb1_J401205"
        SQLs = SQLs & ",tb1.J401206 as tb1_J401206"
        SQLs = SQLs & ",tb1.J401207 as tb1_J401207"
        SQLs = SQLs & ",tb1.J401208 as tb1_J401208"
        SQLs = SQLs & ",tb1.J401209 as tb1_J401209"
        SQLs = SQLs & ",tb1.J401210 as tb1_J401210"
        SQLs = SQLs & ",tb1.J401211 as tb1_J401211"
        SQLs = SQLs & ",tb1.J401212 as tb1_J401212"
        SQLs = SQLs & ",tb1.J401213 as tb1_J401213"
        SQLs = SQLs & ",tb1.J401214 as tb1_J401214"
        SQLs = SQLs & ",tb1.J401215 as tb1_J401215"
        SQLs = SQLs & ",tb1.J401301 as tb1_J401301"
        SQLs = SQLs & ",tb1.J401302 as tb1_J401302"
        SQLs = SQLs & ",tb1.J401303 as tb1_J401303"
        SQLs = SQLs & ",tb1.J401304 as tb1_J401304"
        SQLs = SQLs & ",tb1.J401305 as tb1_J401305"
        SQLs = SQLs & ",tb1.J401306 as tb1_J401306"
        SQLs = SQLs & ",tb1.J401307 as tb1_J401307"
        SQLs = SQLs & ",tb1.J401308 as tb1_J401308"
        SQLs = SQLs & ",tb1.J401309 as tb1_J401309"
        SQLs = SQLs & ",tb1.J401310 as tb1_J401310"
        SQLs = SQLs & ",tb1.J401311 as tb1_J401311"
        SQLs = SQLs & ",tb1.J401312 as tb1_J401312"
        SQLs = SQLs & ",tb1.J401313 as tb1_J401313"
        SQLs = SQLs & ",tb1.J401314 as tb1_J401314"
        SQLs = SQLs & ",tb1.J401315 as tb1_J401315"
        SQLs = SQLs & ",tb1.J401401 as tb1_J401401"
        SQLs = SQLs & ",tb1.J401402 as tb1_J401402"
        SQLs = SQLs & ",tb1.J401403 as tb1_J401403"
        SQLs = SQLs & ",tb1.J401404 as tb1_J401404"
        SQLs = SQLs & ",tb1.J401405 as tb1_J401405"
        SQLs = SQLs & ",tb1.J401406 as tb1_J401406"
        SQLs = SQLs & ",tb1.J401407 as tb1_J401407"
        SQLs = SQLs & ",tb1.J401408 as tb1_J401408"
        SQLs = SQLs & ",tb1.J401409 as tb1_J401409"
        SQLs = SQLs & ",tb1.J401410 as tb1_J401410"
        SQLs = SQLs & ",tb1.J401411 as tb1_J401411"
        SQLs = SQLs & ",tb1.J401412 as tb1_J401412"
        SQLs = SQLs & ",tb1.J401413 as tb1_J401413"
        SQLs = SQLs & ",tb1.J401414 as tb1_J401414"
        SQLs = SQLs & ",tb1.J401415 as tb1_J401415"
        SQLs = SQLs & ",tb1.J401501 as tb1_J401501"
        SQLs = SQLs & ",tb1.J401502 as tb1_J401502"
        SQLs = SQLs & ",tb1.J401503 as tb1_J401503"
        SQLs = SQLs & ",tb1.J401504 as tb1_J401504"
        SQLs = SQLs & ",tb1.J401505 as tb1_J401505"
        SQLs = SQLs & ",tb1.J401506 as tb1_J401506"
        SQLs = SQLs & ",tb1.J401507 as tb1_J401507"
        SQLs = SQLs & ",tb1.J401508 as tb1_J401508"
        SQLs = SQLs & ",tb1.J401509 as tb1_J401509"
        SQLs = SQLs & ",tb1.J401510 as tb1_J401510"
        SQLs = SQLs & ",tb1.J401511 as tb1_J401511"
        SQLs = SQLs & ",tb1.J401512 as tb1_J401512"
        SQLs = SQLs & ",tb1.J401513 as tb1_J401513"
        SQLs = SQLs & ",tb1.J401514 as tb1_J401514"
        SQLs = SQLs & ",tb1.J401515 as tb1_J401515"
        SQLs = SQLs & ",tb1.J401701 as tb1_J401701"
        SQLs = SQLs & ",tb1.J401702 as tb1_J401702"
        SQLs = SQLs & ",tb1.J401703 as tb1_J401703"
        SQLs = SQLs & ",tb1.J401704 as tb1_J401704"
        SQLs = SQLs & ",tb1.J401705 as tb1_J401705"
        SQLs = SQLs & ",tb1.J401706 as tb1_J401706"
        SQLs = SQLs & ",tb1.J401707 as tb1_J401707"
        SQLs = SQLs & ",tb1.J401708 as tb1_J401708"
        SQLs = SQLs & ",tb1.J401709 as tb1_J401709"
        SQLs = SQLs & ",tb1.J401710 as tb1_J401710"
        SQLs = SQLs & ",tb1.J401711 as tb1_J401711"
        SQLs = SQLs & ",tb1.J401712 as tb1_J401712"
        SQLs = SQLs & ",tb1.J401713 as tb1_J401713"
        SQLs = SQLs & ",tb1.J401714 as tb1_J401714"
        SQLs = SQLs & ",tb1.J401715 as tb1_J401715"
        SQLs = SQLs & ",tb1.J401801 as tb1_J401801"
        SQLs = SQLs & ",tb1.J401802 as tb1_J401802"
        SQLs = SQLs & ",tb1.J401803 as tb1_J401803"
        SQLs = SQLs & ",tb1.J401804 as tb1_J401804"
        SQLs = SQLs & ",tb1.J401805 as tb1_J401805"
        SQLs = SQLs & ",tb1.J401806 as tb1_J401806"
        SQLs = SQLs & ",tb1.J401807 as tb1_J401807"
        SQLs = SQLs & ",tb1.J401808 as tb1_J401808"
        SQLs = SQLs & ",tb1.J401809 as tb1_J401809"
        SQLs = SQLs & ",tb1.J401810 as tb1_J401810"
        SQLs = SQLs & ",tb1.J401811 as tb1_J401811"
        SQLs = SQLs & ",tb1.J401812 as tb1_J401812"
        SQLs = SQLs & ",tb1.J401813 as tb1_J401813"
        SQLs = SQLs & ",tb1.J401814 as tb1_J401814"
        SQLs = SQLs & ",tb1.J401815 as tb1_J401815"
        SQLs = SQLs & ",tb1.J401901 as tb1_J401901"
        SQLs = SQLs & ",tb1.J401902 as tb1_J401902"
        SQLs = SQLs & ",tb1.J401903 as tb1_J401903"
        SQLs = SQLs & ",tb1.J401904 as tb1_J401904"
        SQLs = SQLs & ",tb1.J401905 as tb1_J401905"
        SQLs = SQLs & ",tb1.J401906 as tb1_J401906"
        SQLs = SQLs & ",tb1.J401907 as tb1_J401907"
        SQLs = SQLs & ",tb1.J401908 as tb1_J401908"
        SQLs = SQLs & ",tb1.J401909 as tb1_J401909"
        SQLs = SQLs & ",tb1.J401910 as tb1_J401910"
        SQLs = SQLs & ",tb1.J401911 as tb1_J401911"
        SQLs = SQLs & ",tb1.J401912 as tb1_J401912"
        SQLs = SQLs & ",tb1.J401913 as tb1_J401913"
        SQLs = SQLs & ",tb1.J401914 as tb1_J401914"
        SQLs = SQLs & ",tb1.J401915 as tb1_J401915"
        ' DIV is the value that chooses the target slot, and J0010 to J0019 are the values copied.
        ' J0016 is not read, just as the selected JISYFINP4 columns have no J4016 family.
        SQLs = SQLs & ",tb2.DIV as tb2_DIV"
        SQLs = SQLs & ",tb2.J0010 as tb2_J0010"
        SQLs = SQLs & ",tb2.J0011 as tb2_J0011"
        SQLs = SQLs & ",tb2.J0012 as tb2_J0012"
        SQLs = SQLs & ",tb2.J0013 as tb2_J0013"
        SQLs = SQLs & ",tb2.J0014 as tb2_J0014"
        SQLs = SQLs & ",tb2.J0015 as tb2_J0015"
        SQLs = SQLs & ",tb2.J0017 as tb2_J0017"
        SQLs = SQLs & ",tb2.J0018 as tb2_J0018"
        SQLs = SQLs & ",tb2.J0019 as tb2_J0019"
        ' tb1 is the table later updated and tb2 is the source of the copied values.
        SQLs = SQLs & " from JISYFINP4 as tb1"
        ' Because this is an inner join, a JISYFINP4 row with no JISY08F31A row in the DIV range
        ' gets no UPDATE and keeps its current slot values. A JISYFINP4 row joined to several DIVs
        ' yields one joined row per DIV, and so one UPDATE per DIV.
        SQLs = SQLs & " inner join JISY08F31A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN is inclusive, giving the nine DIV values 28 through 36. These are exactly the
        ' nine values tested by each If block in the loop.
        SQLs = SQLs & " where tb2.DIV between 28 and 36"
        ' The year is quoted with embedded apostrophes doubled, but the TCD value is inserted
        ' bare, so its ToString output must be a valid SQL number. Ordering by DIV makes the
        ' UPDATEs run in DIV order. If two joined rows share a key and a DIV, the values of the
        ' later one are the ones that remain.
        SQLs = SQLs & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' ExecuteSql2 supplies the reader over the joined rows. If it throws, control goes
            ' straight to the Catch and r stays Nothing.
            r = db.ExecuteSql2(SQLs)

            ' With no rows the loop is skipped and no table is touched, yet the function still
            ' reports True.
            If r.HasRows Then
                Do While r.Read

                    ' This overwrites the SELECT text in SQLs, so each pass starts a fresh UPDATE
                    ' for the current joined row.
                    SQLs = "UPDATE JISYFINP4 SET "
                    ' NENDO is set to its own value. That changes nothing, but it gives the SET
                    ' list a first entry, so every slot assignment below can start with a comma
                    ' and no leading-comma special case is needed.
                    SQLs += " NENDO =  " & "'" + r.Item("tb1_NENDO").ToString.Replace("'", "''") + "'"
                    ' J0010 is the only copied value written as a quoted string, with apostrophes
                    ' doubled. The DIV test relies on late binding under Option Strict Off. The
                    ' nine branches cover 28 to 36, one value each, so DIV 28 sends the text to
                    ' J401001 and DIV 36 sends it to J401009.
                    If r.Item("tb2_DIV") = 28 Then
                        SQLs += ",J401001 =  " & "'" + r.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If r.Item("tb2_DIV") = 29 Then
                        SQLs += ",J401002 =  " & "'" + r.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If r.Item("tb2_DIV") = 30 Then
                        SQLs += ",J401003 =  " & "'" + r.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If r.Item("tb2_DIV") = 31 Then
                        SQLs += ",J401004 =  " & "'" + r.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If r.Item("tb2_DIV") = 32 Then
                        SQLs += ",J401005 =  " & "'" + r.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If r.Item("tb2_DIV") = 33 Then
                        SQLs += ",J401006 =  " & "'" + r.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If r.Item("tb2_DIV") = 34 Then
                        SQLs += ",J401007 =  " & "'" + r.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If r.Item("tb2_DIV") = 35 Then
                        SQLs += ",J401008 =  " & "'" + r.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If r.Item("tb2_DIV") = 36 Then
                        SQLs += ",J401009 =  " & "'" + r.Item("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' Records where the numeric assignments begin, so the NULL substitution below
                    ' scans only those assignments. It therefore cannot alter the NENDO or quoted
                    ' J0010 text, which could itself contain the same pattern.
                    Dim nullPos As Integer = SQLs.Length
                    ' J0011 through J0019 are appended without quotes, so their text must be a
                    ' valid SQL number. A null renders as empty text, which leaves "=  ," in
                    ' the statement, so such an assignment is written as NULL below.
                    If r.Item("tb2_DIV") = 28 Then
                        ' Uses the same slot rule as J0010: the suffix is DIV minus 27, so DIV 28
                        ' writes J401101 and DIV 36 writes J401109. The value is the raw ToString
                        ' of J0011.
                        SQLs += ",J401101 =  " & r.Item("tb2_J0011").ToString
                    End If
                    If r.Item("tb2_DIV") = 29 Then
                        SQLs += ",J401102 =  " & r.Item("tb2_J0011").ToString
                    End If
                    If r.Item("tb2_DIV") = 30 Then
                        SQLs += ",J401103 =  " & r.Item("tb2_J0011").ToString
                    End If
                    If r.Item("tb2_DIV") = 31 Then
                        SQLs += ",J401104 =  " & r.Item("tb2_J0011").ToString
                    End If
                    If r.Item("tb2_DIV") = 32 Then
                        SQLs += ",J401105 =  " & r.Item("tb2_J0011").ToString
                    End If
                    If r.Item("tb2_DIV") = 33 Then
                        SQLs += ",J401106 =  " & r.Item("tb2_J0011").ToString
                    End If
                    If r.Item("tb2_DIV") = 34 Then
                        SQLs += ",J401107 =  " & r.Item("tb2_J0011").ToString
                    End If
                    If r.Item("tb2_DIV") = 35 Then
                        SQLs += ",J401108 =  " & r.Item("tb2_J0011").ToString
                    End If
                    If r.Item("tb2_DIV") = 36 Then
                        SQLs += ",J401109 =  " & r.Item("tb2_J0011").ToString
                    End If
                    ' J0012 fills the J4012 family with the same mapping; for example, DIV 33
                    ' writes J401206.
                    If r.Item("tb2_DIV") = 28 Then
                        SQLs += ",J401201 =  " & r.Item("tb2_J0012").ToString
                    End If
                    If r.Item("tb2_DIV") = 29 Then
                        SQLs += ",J401202 =  " & r.Item("tb2_J0012").ToString
                    End If
                    If r.Item("tb2_DIV") = 30 Then
                        SQLs += ",J401203 =  " & r.Item("tb2_J0012").ToString
                    End If
                    If r.Item("tb2_DIV") = 31 Then
                        SQLs += ",J401204 =  " & r.Item("tb2_J0012").ToString
                    End If
                    If r.Item("tb2_DIV") = 32 Then
                        SQLs += ",J401205 =  " & r.Item("tb2_J0012").ToString
                    End If
                    If r.Item("tb2_DIV") = 33 Then
                        SQLs += ",J401206 =  " & r.Item("tb2_J0012").ToString
                    End If
                    If r.Item("tb2_DIV") = 34 Then
                        SQLs += ",J401207 =  " & r.Item("tb2_J0012").ToString
                    End If
                    If r.Item("tb2_DIV") = 35 Then
                        SQLs += ",J401208 =  " & r.Item("tb2_J0012").ToString
                    End If
                    If r.Item("tb2_DIV") = 36 Then
                        SQLs += ",J401209 =  " & r.Item("tb2_J0012").ToString
                    End If
                    ' J0013 fills the J4013 family; for example, DIV 30 writes J401303.
                    If r.Item("tb2_DIV") = 28 Then
                        SQLs += ",J401301 =  " & r.Item("tb2_J0013").ToString
                    End If
                    If r.Item("tb2_DIV") = 29 Then
                        SQLs += ",J401302 =  " & r.Item("tb2_J0013").ToString
                    End If
                    If r.Item("tb2_DIV") = 30 Then
                        SQLs += ",J401303 =  " & r.Item("tb2_J0013").ToString
                    End If
                    If r.Item("tb2_DIV") = 31 Then
                        SQLs += ",J401304 =  " & r.Item("tb2_J0013").ToString
                    End If
                    If r.Item("tb2_DIV") = 32 Then
                        SQLs += ",J401305 =  " & r.Item("tb2_J0013").ToString
                    End If
                    If r.Item("tb2_DIV") = 33 Then
                        SQLs += ",J401306 =  " & r.Item("tb2_J0013").ToString
                    End If
                    If r.Item("tb2_DIV") = 34 Then
                        SQLs += ",J401307 =  " & r.Item("tb2_J0013").ToString
                    End If
                    If r.Item("tb2_DIV") = 35 Then
                        SQLs += ",J401308 =  " & r.Item("tb2_J0013").ToString
                    End If
                    If r.Item("tb2_DIV") = 36 Then
                        SQLs += ",J401309 =  " & r.Item("tb2_J0013").ToString
                    End If
                    ' J0014 goes to the J4014 family, using the same DIV-to-slot mapping.
                    If r.Item("tb2_DIV") = 28 Then
                        SQLs += ",J401401 =  " & r.Item("tb2_J0014").ToString
                    End If
                    If r.Item("tb2_DIV") = 29 Then
                        SQLs += ",J401402 =  " & r.Item("tb2_J0014").ToString
                    End If
                    If r.Item("tb2_DIV") = 30 Then
                        SQLs += ",J401403 =  " & r.Item("tb2_J0014").ToString
                    End If
                    If r.Item("tb2_DIV") = 31 Then
                        SQLs += ",J401404 =  " & r.Item("tb2_J0014").ToString
                    End If
                    If r.Item("tb2_DIV") = 32 Then
                        SQLs += ",J401405 =  " & r.Item("tb2_J0014").ToString
                    End If
                    If r.Item("tb2_DIV") = 33 Then
                        SQLs += ",J401406 =  " & r.Item("tb2_J0014").ToString
                    End If
                    If r.Item("tb2_DIV") = 34 Then
                        SQLs += ",J401407 =  " & r.Item("tb2_J0014").ToString
                    End If
                    If r.Item("tb2_DIV") = 35 Then
                        SQLs += ",J401408 =  " & r.Item("tb2_J0014").ToString
                    End If
                    If r.Item("tb2_DIV") = 36 Then
                        SQLs += ",J401409 =  " & r.Item("tb2_J0014").ToString
                    End If
                    ' J0015 goes to the J4015 family. After this block the source skips to J0017
                    ' and the target skips to the J4017 family.
                    If r.Item("tb2_DIV") = 28 Then
                        SQLs += ",J401501 =  " & r.Item("tb2_J0015").ToString
                    End If
                    If r.Item("tb2_DIV") = 29 Then
                        SQLs += ",J401502 =  " & r.Item("tb2_J0015").ToString
                    End If
                    If r.Item("tb2_DIV") = 30 Then
                        SQLs += ",J401503 =  " & r.Item("tb2_J0015").ToString
                    End If
                    If r.Item("tb2_DIV") = 31 Then
                        SQLs += ",J401504 =  " & r.Item("tb2_J0015").ToString
                    End If
                    If r.Item("tb2_DIV") = 32 Then
                        SQLs += ",J401505 =  " & r.Item("tb2_J0015").ToString
                    End If
                    If r.Item("tb2_DIV") = 33 Then
                        SQLs += ",J401506 =  " & r.Item("tb2_J0015").ToString
                    End If
                    If r.Item("tb2_DIV") = 34 Then
                        SQLs += ",J401507 =  " & r.Item("tb2_J0015").ToString
                    End If
                    If r.Item("tb2_DIV") = 35 Then
                        SQLs += ",J401508 =  " & r.Item("tb2_J0015").ToString
                    End If
                    If r.Item("tb2_DIV") = 36 Then
                        SQLs += ",J401509 =  " & r.Item("tb2_J0015").ToString
                    End If
                    ' J0017 fills the J4017 family; for example, DIV 35 writes J401708.
                    If r.Item("tb2_DIV") = 28 Then
                        SQLs += ",J401701 =  " & r.Item("tb2_J0017").ToString
                    End If
                    If r.Item("tb2_DIV") = 29 Then
                        SQLs += ",J401702 =  " & r.Item("tb2_J0017").ToString
                    End If
                    If r.Item("tb2_DIV") = 30 Then
                        SQLs += ",J401703 =  " & r.Item("tb2_J0017").ToString
                    End If
                    If r.Item("tb2_DIV") = 31 Then
                        SQLs += ",J401704 =  " & r.Item("tb2_J0017").ToString
                    End If
                    If r.Item("tb2_DIV") = 32 Then
                        SQLs += ",J401705 =  " & r.Item("tb2_J0017").ToString
                    End If
                    If r.Item("tb2_DIV") = 33 Then
                        SQLs += ",J401706 =  " & r.Item("tb2_J0017").ToString
                    End If
                    If r.Item("tb2_DIV") = 34 Then
                        SQLs += ",J401707 =  " & r.Item("tb2_J0017").ToString
                    End If
                    If r.Item("tb2_DIV") = 35 Then
                        SQLs += ",J401708 =  " & r.Item("tb2_J0017").ToString
                    End If
                    If r.Item("tb2_DIV") = 36 Then
                        SQLs += ",J401709 =  " & r.Item("tb2_J0017").ToString
                    End If
                    ' J0018 fills the J4018 family with the same mapping.
                    If r.Item("tb2_DIV") = 28 Then
                        SQLs += ",J401801 =  " & r.Item("tb2_J0018").ToString
                    End If
                    If r.Item("tb2_DIV") = 29 Then
                        SQLs += ",J401802 =  " & r.Item("tb2_J0018").ToString
                    End If
                    If r.Item("tb2_DIV") = 30 Then
                        SQLs += ",J401803 =  " & r.Item("tb2_J0018").ToString
                    End If
                    If r.Item("tb2_DIV") = 31 Then
                        SQLs += ",J401804 =  " & r.Item("tb2_J0018").ToString
                    End If
                    If r.Item("tb2_DIV") = 32 Then
                        SQLs += ",J401805 =  " & r.Item("tb2_J0018").ToString
                    End If
                    If r.Item("tb2_DIV") = 33 Then
                        SQLs += ",J401806 =  " & r.Item("tb2_J0018").ToString
                    End If
                    If r.Item("tb2_DIV") = 34 Then
                        SQLs += ",J401807 =  " & r.Item("tb2_J0018").ToString
                    End If
                    If r.Item("tb2_DIV") = 35 Then
                        SQLs += ",J401808 =  " & r.Item("tb2_J0018").ToString
                    End If
                    If r.Item("tb2_DIV") = 36 Then
                        SQLs += ",J401809 =  " & r.Item("tb2_J0018").ToString
                    End If
                    ' J0019 fills the J4019 family and is always the final SET entry. This is why
                    ' the NULL pattern also accepts end of string, not just a comma, after the
                    ' empty value.
                    If r.Item("tb2_DIV") = 28 Then
                        SQLs += ",J401901 =  " & r.Item("tb2_J0019").ToString
                    End If
                    If r.Item("tb2_DIV") = 29 Then
                        SQLs += ",J401902 =  " & r.Item("tb2_J0019").ToString
                    End If
                    If r.Item("tb2_DIV") = 30 Then
                        SQLs += ",J401903 =  " & r.Item("tb2_J0019").ToString
                    End If
                    If r.Item("tb2_DIV") = 31 Then
                        SQLs += ",J401904 =  " & r.Item("tb2_J0019").ToString
                    End If
                    If r.Item("tb2_DIV") = 32 Then
                        SQLs += ",J401905 =  " & r.Item("tb2_J0019").ToString
                    End If
                    If r.Item("tb2_DIV") = 33 Then
                        SQLs += ",J401906 =  " & r.Item("tb2_J0019").ToString
                    End If
                    If r.Item("tb2_DIV") = 34 Then
                        SQLs += ",J401907 =  " & r.Item("tb2_J0019").ToString
                    End If
                    If r.Item("tb2_DIV") = 35 Then
                        SQLs += ",J401908 =  " & r.Item("tb2_J0019").ToString
                    End If
                    If r.Item("tb2_DIV") = 36 Then
                        SQLs += ",J401909 =  " & r.Item("tb2_J0019").ToString
                    End If

                    ' A numeric assignment left with no value is written as NULL.
                    SQLs = SQLs.Substring(0, nullPos) & System.Text.RegularExpressions.Regex.Replace(SQLs.Substring(nullPos), "=  (?=,|$)", "=  NULL")
                    ' The substitution runs before this WHERE is appended, so the $ in its pattern
                    ' can still match an empty final J4019 assignment. For example, with DIV 29
                    ' and a null J0012, the tail ",J401102 =  5,J401202 =  ,J401302 =  7" becomes
                    ' ",J401102 =  5,J401202 =  NULL,J401302 =  7", and the lookahead leaves the
                    ' comma in place. TCD and HCD from the reader are inserted unquoted, like the
                    ' numeric values.
                    SQLs += " where NENDO = '" & r.Item("tb1_NENDO").ToString.Replace("'", "''") & "' and TCD = " & r.Item("tb1_TCD") & " and HCD = " & r.Item("tb1_HCD") & ";"
                    ' Runs the UPDATE while the reader is still on the current row. Every
                    ' JISYFINP4 row sharing this NENDO, TCD and HCD receives the same assignments.
                    db.ExecuteSql(SQLs)
                Loop

            End If

            ' Reached only after the last row's UPDATE succeeds. A failure on any row stops the
            ' loop, and the UPDATEs for earlier rows have already been issued by then.
            J07035FS8 = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Callers can thus see which routine failed and still reach the
            ' underlying ODBC error.
            Throw New Exception("J07035FS8 " & ex.Message, ex)
        Finally
            ' Covers the case where ExecuteSql2 threw and r was never assigned. Otherwise the
            ' reader is released whether the loop finished or failed.
            If r IsNot Nothing Then
                r.Dispose()
            End If
        End Try
    End Function

End Class
