' Copies per-division values from JISY08F111 into numbered slot columns of JISYFINP4 for one NENDO
' (gﾈﾝﾄﾞ) and one TCD (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ). J07032FS8 reads the join of the two tables on NENDO, TCD
' and HCD, limited to DIV 28 through 36. For each joined row it builds and runs one UPDATE against
' the matching JISYFINP4 row. The DIV value picks the slot: DIV minus 27 gives the last two digits
' of every target column, so source J00nn lands in column J40nn followed by that slot number. The
' reader from db.ExecuteSql2 stays open while each UPDATE runs through db.ExecuteSql, and it is
' disposed in the Finally block whatever the outcome.
Imports TALBETRA.ClsComVer2
Imports System.Data.Odbc
Imports IText = iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been turned into an UPDATE and run, including the
    ''' case where no row matched. Any failure, whether in the SELECT, in reading a column or in an
    ''' UPDATE, is rethrown as a new exception rather than reported through a False result.
    ''' </summary>
    Public Function J07032FS8() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before trying to dispose it.
        Dim dr As OdbcDataReader = Nothing
        ' The result stays False until the loop completes. The Catch block always throws, so a
        ' caller never actually receives this False.
        J07032FS8 = False
        '--出力順指定
        Dim Sql As String
        ' Every column gets a tb1_ or tb2_ alias, and the loop looks values up by those alias
        ' strings through dr.Item. Renaming an alias here means changing the matching dr.Item key
        ' below, or the lookup fails at run time.
        Sql = "select "
        Sql = Sql & " tb1.NENDO as tb1_NENDO"
        Sql = Sql & ",tb1.TCD as tb1_TCD"
        Sql = Sql & ",tb1.HCD as tb1_HCD"
        Sql = Sql & ",tb1.J401001 as tb1_J401001"
        Sql = Sql & ",tb1.J401002 as tb1_J401002"
        Sql = Sql & ",tb1.J401003 as tb1_J401003"
        Sql = Sql & ",tb1.J401004 as tb1_J401004"
        Sql = Sql & ",tb1.J401005 as tb1_J401005"
        Sql = Sql & ",tb1.J401006 as tb1_J401006"
        Sql = Sql & ",tb1.J401007 as tb1_J401007"
        Sql = Sql & ",tb1.J401008 as tb1_J401008"
        Sql = Sql & ",tb1.J401009 as tb1_J401009"
        Sql = Sql & ",tb1.J401010 as tb1_J401010"
        Sql = Sql & ",tb1.J401011 as tb1_J401011"
        Sql = Sql & ",tb1.J401012 as tb1_J401012"
        Sql = Sql & ",tb1.J401013 as tb1_J401013"
        Sql = Sql & ",tb1.J401014 as tb1_J401014"
        Sql = Sql & ",tb1.J401015 as tb1_J401015"
        Sql = Sql & ",tb1.J401101 as tb1_J401101"
        Sql = Sql & ",tb1.J401102 as tb1_J401102"
        Sql = Sql & ",tb1.J401103 as tb1_J401103"
        Sql = Sql & ",tb1.J401104 as tb1_J401104"
        Sql = Sql & ",tb1.J401105 as tb1_J401105"
        Sql = Sql & ",tb1.J401106 as tb1_J401106"
        Sql = Sql & ",tb1.J401107 as tb1_J401107"
        Sql = Sql & ",tb1.J401108 as tb1_J401108"
        Sql = Sql & ",tb1.J401109 as tb1_J401109"
        Sql = Sql & ",tb1.J401110 as tb1_J401110"
        Sql = Sql & ",tb1.J401111 as tb1_J401111"
        Sql = Sql & ",tb1.J401112 as tb1_J401112"
        Sql = Sql & ",tb1.J401113 as tb1_J401113"
        Sql = Sql & ",tb1.J401114 as tb1_J401114"
        Sql = Sql & ",tb1.J401115 as tb1_J401115"
        Sql = Sql & ",tb1.J401201 as tb1_J401201"
        Sql = Sql & ",tb1.J401202 as tb1_J401202"
        Sql = Sql & ",tb1.J401203 as tb1_J401203"
        Sql = Sql & ",tb1.J401204 as tb1_J401204"
        Sql = Sql & ",tb1.J401205 as tb1_J401205"
        Sql = Sql & ",tb1.J401206 as tb1_J401206"
        Sql = Sql & ",tb1.J401207 as tb1_J401207"
        Sql = Sql & ",tb1.J401208 as tb1_J401208"
        Sql = Sql & ",tb1.J401209 as tb1_J401209"
        Sql = Sql & ",tb1.J401210 as tb1_J401210"
        Sql = Sql & ",tb1.J401211 as tb1_J401211"
        Sql = Sql & ",tb1.J401212 as tb1_J401212"
        Sql = Sql & ",tb1.J401213 as tb1_J401213"
        Sql = Sql & ",tb1.J401214 as tb1_J401214"
        Sql = Sql & ",tb1.J401215 as tb1_J401215"
        Sql = Sql & ",tb1.J401301 as tb1_J401301"
        Sql = Sql & ",tb1.J401302 as tb1_J401302"
        Sql = Sql & ",tb1.J401303 as tb1_J401303"
        Sql = Sql & ",tb1.J401304 as tb1_J401304"
        Sql = Sql & ",tb1.J401305 as tb1_J401305"
        Sql = Sql & ",tb1.J401306 as tb1_J401306"
        Sql = Sql & ",tb1.J401307 as tb1_J401307"
        Sql = Sql & ",tb1.J401308 as tb1_J401308"
        Sql = Sql & ",tb1.J401309 as tb1_J401309"
        Sql = Sql & ",tb1.J401310 as tb1_J401310"
        Sql = Sql & ",tb1.J401311 as tb1_J401311"
        Sql = Sql & ",tb1.J401312 as tb1_J401312"
        Sql = Sql & ",tb1.J401313 as tb1_J401313"
        Sql = Sql & ",tb1.J401314 as tb1_J401314"
        Sql = Sql & ",tb1.J401315 as tb1_J401315"
        Sql = Sql & ",tb1.J401401 as tb1_J401401"
        Sql = Sql & ",tb1.J401402 as tb1_J401402"
        Sql = Sql & ",tb1.J401403 as tb1_J401403"
        Sql = Sql & ",tb1.J401404 as tb1_J401404"
        Sql = Sql & ",tb1.J401405 as tb1_J401405"
        Sql = Sql & ",tb1.J401406 as tb1_J401406"
        Sql = Sql & ",tb1.J401407 as tb1_J401407"
        Sql = Sql & ",tb1.J401408 as tb1_J401408"
        Sql = Sql & ",tb1.J401409 as tb1_J401409"
        Sql = Sql & ",tb1.J401410 as tb1_J401410"
        Sql = Sql & ",tb1.J401411 as tb1_J401411"
        Sql = Sql & ",tb1.J401412 as tb1_J401412"
        Sql = Sql & ",tb1.J401413 as tb1_J401413"
        Sql = Sql & ",tb1.J401414 as tb1_J401414"
        Sql = Sql & ",tb1.J401415 as tb1_J401415"
        Sql = Sql & ",tb1.J401501 as tb1_J401501"
        Sql = Sql & ",tb1.J401502 as tb1_J401502"
        Sql = Sql & ",tb1.J401503 as tb1_J401503"
        Sql = Sql & ",tb1.J401504 as tb1_J401504"
        Sql = Sql & ",tb1.J401505 as tb1_J401505"
        Sql = Sql & ",tb1.J401506 as tb1_J401506"
        Sql = Sql & ",tb1.J401507 as tb1_J401507"
        Sql = Sql & ",tb1.J401508 as tb1_J401508"
        Sql = Sql & ",tb1.J401509 as tb1_J401509"
        Sql = Sql & ",tb1.J401510 as tb1_J401510"
        Sql = Sql & ",tb1.J401511 as tb1_J401511"
        Sql = Sql & ",tb1.J401512 as tb1_J401512"
        Sql = Sql & ",tb1.J401513 as tb1_J401513"
        Sql = Sql & ",tb1.J401514 as tb1_J401514"
        Sql = Sql & ",tb1.J401515 as tb1_J401515"
        Sql = Sql & ",tb1.J401701 as tb1_J401701"
        Sql = Sql & ",tb1.J401702 as tb1_J401702"
        Sql = Sql & ",tb1.J401703 as tb1_J401703"
        Sql = Sql & ",tb1.J401704 as tb1_J401704"
        Sql = Sql & ",tb1.J401705 as tb1_J401705"
        Sql = Sql & ",tb1.J401706 as tb1_J401706"
        Sql = Sql & ",tb1.J401707 as tb1_J401707"
        Sql = Sql & ",tb1.J401708 as tb1_J401708"
        Sql = Sql & ",tb1.J401709 as tb1_J401709"
        Sql = Sql & ",tb1.J401710 as tb1_J401710"
        Sql = Sql & ",tb1.J401711 as tb1_J401711"
        Sql = Sql & ",tb1.J401712 as tb1_J401712"
        Sql = Sql & ",tb1.J401713 as tb1_J401713"
        Sql = Sql & ",tb1.J401714 as tb1_J401714"
        Sql = Sql & ",tb1.J401715 as tb1_J401715"
        Sql = Sql & ",tb1.J401801 as tb1_J401801"
        Sql = Sql & ",tb1.J401802 as tb1_J401802"
        Sql = Sql & ",tb1.J401803 as tb1_J401803"
        Sql = Sql & ",tb1.J401804 as tb1_J401804"
        Sql = Sql & ",tb1.J401805 as tb1_J401805"
        Sql = Sql & ",tb1.J401806 as tb1_J401806"
        Sql = Sql & ",tb1.J401807 as tb1_J401807"
        Sql = Sql & ",tb1.J401808 as tb1_J401808"
        Sql = Sql & ",tb1.J401809 as tb1_J401809"
        Sql = Sql & ",tb1.J401810 as tb1_J401810"
        Sql = Sql & ",tb1.J401811 as tb1_J401811"
        Sql = Sql & ",tb1.J401812 as tb1_J401812"
        Sql = Sql & ",tb1.J401813 as tb1_J401813"
        Sql = Sql & ",tb1.J401814 as tb1_J401814"
        Sql = Sql & ",tb1.J401815 as tb1_J401815"
        Sql = Sql & ",tb1.J401901 as tb1_J401901"
        Sql = Sql & ",tb1.J401902 as tb1_J401902"
        Sql = Sql & ",tb1.J401903 as tb1_J401903"
        Sql = Sql & ",tb1.J401904 as tb1_J401904"
        Sql = Sql & ",tb1.J401905 as tb1_J401905"
        Sql = Sql & ",tb1.J401906 as tb1_J401906"
        Sql = Sql & ",tb1.J401907 as tb1_J401907"
        Sql = Sql & ",tb1.J401908 as tb1_J401908"
        Sql = Sql & ",tb1.J401909 as tb1_J401909"
        Sql = Sql & ",tb1.J401910 as tb1_J401910"
        Sql = Sql & ",tb1.J401911 as tb1_J401911"
        Sql = Sql & ",tb1.J401912 as tb1_J401912"
        Sql = Sql & ",tb1.J401913 as tb1_J401913"
        Sql = Sql & ",tb1.J401914 as tb1_J401914"
        Sql = Sql & ",tb1.J401915 as tb1_J401915"
        ' tb2 supplies DIV plus J0010 to J0015 and J0017 to J0019. There is no J0016, so no J4016
        ' slot column is ever written by this method.
        Sql = Sql & ",tb2.DIV as tb2_DIV"
        Sql = Sql & ",tb2.J0010 as tb2_J0010"
        Sql = Sql & ",tb2.J0011 as tb2_J0011"
        Sql = Sql & ",tb2.J0012 as tb2_J0012"
        Sql = Sql & ",tb2.J0013 as tb2_J0013"
        Sql = Sql & ",tb2.J0014 as tb2_J0014"
        Sql = Sql & ",tb2.J0015 as tb2_J0015"
        Sql = Sql & ",tb2.J0017 as tb2_J0017"
        Sql = Sql & ",tb2.J0018 as tb2_J0018"
        Sql = Sql & ",tb2.J0019 as tb2_J0019"
        Sql = Sql & " from JISYFINP4 as tb1"
        ' With an inner join, a JISYFINP4 row that has no JISY08F111 partner in the DIV range is
        ' left untouched. One JISYFINP4 row can match several partners with different DIV values,
        ' and each match produces its own UPDATE on that same row.
        Sql = Sql & " inner join JISY08F111 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN is inclusive, so nine DIV values (28 to 36) pass, one for each slot 01 to 09.
        ' This means every row read matches exactly one branch in each of the If groups below.
        Sql = Sql & " where tb2.DIV between 28 and 36"
        ' NENDO is quoted with its single quotes doubled, while the TCD global is pasted in as its
        ' ToString text with no quotes, so it must render as a numeric literal. Ordering by DIV
        ' makes the UPDATEs run in ascending slot order. If two joined rows share the same key and
        ' DIV, the later one overwrites the earlier one's slot.
        Sql = Sql & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' The reader is filled from the SELECT text above, and its rows are consumed one by
            ' one while the UPDATEs below run on the same db object.
            dr = db.ExecuteSql2(Sql, -1)
            ' With no matching rows the loop is skipped and the method still reports success,
            ' having changed nothing.
            If dr.HasRows Then
                Do While dr.Read()
                    ' Each pass builds one complete UPDATE statement in wsql and sends it before
                    ' reading the next row, so every statement affects only the row named by its
                    ' own key values.
                    Dim wsql As String = "UPDATE JISYFINP4 SET "
                    ' NENDO is set to the value it already has, which leaves the row unchanged
                    ' because the WHERE clause matches the same NENDO. This gives the statement a
                    ' first assignment, so every slot assignment that follows can begin with a
                    ' comma.
                    wsql += " NENDO" & " =  " & "'" & Replace(dr.Item("tb1_NENDO").ToString, "'", "''") & "'"
                    ' The J0010 group writes text: the value is wrapped in quotes with inner
                    ' quotes doubled, so ab'c becomes 'ab''c'. A DBNull value has an empty
                    ' ToString and is written as '' rather than NULL. DIV 28 targets J401001, and
                    ' in the same way DIV 36 targets J401009.
                    If dr.Item("tb2_DIV") = 28 Then
                        wsql += "," & "J401001" & " =  " & "'" & Replace(dr.Item("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        wsql += "," & "J401002" & " =  " & "'" & Replace(dr.Item("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        wsql += "," & "J401003" & " =  " & "'" & Replace(dr.Item("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        wsql += "," & "J401004" & " =  " & "'" & Replace(dr.Item("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        wsql += "," & "J401005" & " =  " & "'" & Replace(dr.Item("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        wsql += "," & "J401006" & " =  " & "'" & Replace(dr.Item("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        wsql += "," & "J401007" & " =  " & "'" & Replace(dr.Item("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        wsql += "," & "J401008" & " =  " & "'" & Replace(dr.Item("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        wsql += "," & "J401009" & " =  " & "'" & Replace(dr.Item("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    ' Marks where the quoted part of the statement ends. The NULL substitution
                    ' after the last group scans only from this point, so text inside a quoted
                    ' NENDO or J0010 value is never altered, even if it happens to contain an
                    ' equals sign and two spaces followed by a comma.
                    Dim nullPos As Integer = wsql.Length
                    ' J0011 to J0019 go in unquoted as their ToString text, so each must render as
                    ' a valid SQL numeric literal. A null value leaves nothing after the equals
                    ' sign and is written as NULL below.
                    If dr.Item("tb2_DIV") = 28 Then
                        ' The J0011 group fills slot columns J4011xx. For example, with DIV 29 and
                        ' J0011 equal to 12, this step appends ",J401102 =  12", because 29 minus
                        ' 27 gives slot 02.
                        wsql += "," & "J401101" & " =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        wsql += "," & "J401102" & " =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        wsql += "," & "J401103" & " =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        wsql += "," & "J401104" & " =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        wsql += "," & "J401105" & " =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        wsql += "," & "J401106" & " =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        wsql += "," & "J401107" & " =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        wsql += "," & "J401108" & " =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        wsql += "," & "J401109" & " =  " & dr.Item("tb2_J0011").ToString
                    End If
                    ' The J0012 group fills J4012xx. A row with DIV 33 writes only J401206; the
                    ' other eight branches are false and add nothing.
                    If dr.Item("tb2_DIV") = 28 Then
                        wsql += "," & "J401201" & " =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        wsql += "," & "J401202" & " =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        wsql += "," & "J401203" & " =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        wsql += "," & "J401204" & " =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        wsql += "," & "J401205" & " =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        wsql += "," & "J401206" & " =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        wsql += "," & "J401207" & " =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        wsql += "," & "J401208" & " =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        wsql += "," & "J401209" & " =  " & dr.Item("tb2_J0012").ToString
                    End If
                    ' The J0013 group fills J4013xx. The value goes in as its ToString text, so a
                    ' decimal must print with a period for the statement to parse as a number.
                    If dr.Item("tb2_DIV") = 28 Then
                        wsql += "," & "J401301" & " =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        wsql += "," & "J401302" & " =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        wsql += "," & "J401303" & " =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        wsql += "," & "J401304" & " =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        wsql += "," & "J401305" & " =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        wsql += "," & "J401306" & " =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        wsql += "," & "J401307" & " =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        wsql += "," & "J401308" & " =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        wsql += "," & "J401309" & " =  " & dr.Item("tb2_J0013").ToString
                    End If
                    ' The J0014 group fills J4014xx. If this value is null, the appended text ends
                    ' right after the equals sign and two spaces, and the next group's leading
                    ' comma makes it match the NULL pattern.
                    If dr.Item("tb2_DIV") = 28 Then
                        wsql += "," & "J401401" & " =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        wsql += "," & "J401402" & " =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        wsql += "," & "J401403" & " =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        wsql += "," & "J401404" & " =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        wsql += "," & "J401405" & " =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        wsql += "," & "J401406" & " =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        wsql += "," & "J401407" & " =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        wsql += "," & "J401408" & " =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        wsql += "," & "J401409" & " =  " & dr.Item("tb2_J0014").ToString
                    End If
                    ' The J0015 group fills J4015xx. The numbering then skips to 17, matching the
                    ' source columns that the SELECT provides.
                    If dr.Item("tb2_DIV") = 28 Then
                        wsql += "," & "J401501" & " =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        wsql += "," & "J401502" & " =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        wsql += "," & "J401503" & " =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        wsql += "," & "J401504" & " =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        wsql += "," & "J401505" & " =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        wsql += "," & "J401506" & " =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        wsql += "," & "J401507" & " =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        wsql += "," & "J401508" & " =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        wsql += "," & "J401509" & " =  " & dr.Item("tb2_J0015").ToString
                    End If
                    ' The J0017 group fills J4017xx. For example, DIV 35 gives slot 08, so the
                    ' value lands in J401708.
                    If dr.Item("tb2_DIV") = 28 Then
                        wsql += "," & "J401701" & " =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        wsql += "," & "J401702" & " =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        wsql += "," & "J401703" & " =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        wsql += "," & "J401704" & " =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        wsql += "," & "J401705" & " =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        wsql += "," & "J401706" & " =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        wsql += "," & "J401707" & " =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        wsql += "," & "J401708" & " =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        wsql += "," & "J401709" & " =  " & dr.Item("tb2_J0017").ToString
                    End If
                    ' The J0018 group fills J4018xx, following the same DIV-to-slot rule as every
                    ' other group.
                    If dr.Item("tb2_DIV") = 28 Then
                        wsql += "," & "J401801" & " =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        wsql += "," & "J401802" & " =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        wsql += "," & "J401803" & " =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        wsql += "," & "J401804" & " =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        wsql += "," & "J401805" & " =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        wsql += "," & "J401806" & " =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        wsql += "," & "J401807" & " =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        wsql += "," & "J401808" & " =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        wsql += "," & "J401809" & " =  " & dr.Item("tb2_J0018").ToString
                    End If
                    ' The J0019 group is the last assignment before the WHERE clause. If its value
                    ' is null, the empty assignment sits at the very end of wsql, where the $ in
                    ' the NULL pattern matches it.
                    If dr.Item("tb2_DIV") = 28 Then
                        wsql += "," & "J401901" & " =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        wsql += "," & "J401902" & " =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        wsql += "," & "J401903" & " =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        wsql += "," & "J401904" & " =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        wsql += "," & "J401905" & " =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        wsql += "," & "J401906" & " =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        wsql += "," & "J401907" & " =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        wsql += "," & "J401908" & " =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        wsql += "," & "J401909" & " =  " & dr.Item("tb2_J0019").ToString
                    End If
                    ' A numeric assignment left with no value is written as NULL.
                    wsql = wsql.Substring(0, nullPos) & System.Text.RegularExpressions.Regex.Replace(wsql.Substring(nullPos), "=  (?=,|$)", "=  NULL")
                    ' The WHERE clause must be appended after the NULL substitution. If it were
                    ' appended first, a trailing empty value would be followed by " where" instead
                    ' of the end of the string and would go out empty. For example, with DIV 30
                    ' and a null J0019, the statement ends ",J401903 =  NULL where NENDO = ... and
                    ' TCD = ... and HCD = ...;". TCD and HCD are pasted in unquoted from the
                    ' reader values.
                    wsql += " where" & " NENDO" & " = " & "'" & Replace(dr.Item("tb1_NENDO").ToString, "'", "''") & "'" _
                        & " and" & " TCD" & " = " & dr.Item("tb1_TCD") _
                        & " and" & " HCD" & " = " & dr.Item("tb1_HCD") & ";"

                    ' An exception from this UPDATE stops the loop at the current row and jumps to
                    ' the Catch block, so the remaining joined rows are not processed on that
                    ' call.
                    db.ExecuteSql(wsql, -1)
                Loop
            End If
            ' Reached both after the last row and when the reader had no rows.
            J07032FS8 = True
            ' Leaving from inside the Try block still runs the Finally block, so the reader is
            ' disposed on the success path as well.
            Exit Function
        Catch ex As Exception
            ' The new message is the original one prefixed with the method name, and the original
            ' exception is kept as InnerException, so its type and stack trace remain available to
            ' the caller.
            Throw New Exception("J07032FS8 " & ex.Message, ex)
        Finally
            ' The reader is Nothing only if ExecuteSql2 threw before returning, and in that case
            ' there is nothing to dispose.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function


End Class
