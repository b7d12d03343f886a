' Copies one year's figures for one TCD from JISY08KF721 into JISYFINP4, turning each joined
' source row into a single UPDATE of its matching target row. The select joins the two tables on
' NENDO, TCD and HCD, keeps DIV 28 to 36 for the KBN passed in, and filters on year and TCD values
' held by the class. Each row's DIV picks one column position, and that position is filled in
' every one of nine column groups from the matching tb2 field. The shared db object serves both
' the open reader and the UPDATE calls, and the reader is disposed once the loop ends or fails.
Imports System.Data.Odbc
Imports iTextSharp.text
Imports System.Drawing.Printing
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms
Partial Public Class ClsPrtput
    ''' <summary>
    ''' データ年度更新
    ''' </summary>
    Public Function J070221FS8(ByVal g区分 As String) As Boolean
        ' Copies the tb2 figures for DIV 28 to 36 into tb1's positions 01 to 09, one UPDATE per
        ' joined row. The result is True or an exception. False is never returned, because every
        ' failure is rethrown below.
        Dim dr As OdbcDataReader = Nothing
        ' The function name doubles as its return variable, and it becomes True only after every
        ' joined row has been processed without an exception.
        J070221FS8 = False
        ' strw holds the whole select text, built piece by piece, so each fragment must end with a
        ' comma or a space for the next one to join cleanly.
        Dim strw As String
        ' The trailing space after select separates the keyword from the first column, which also
        ' begins with a space.
        strw = "select "
        ' Every column gets a tb1_ or tb2_ alias because both tables share names such as NENDO,
        ' TCD and HCD, and the loop reads values through dr.Item with exactly these alias strings.
        strw = strw & " tb1.NENDO as tb1_NENDO,"
        strw = strw & "tb1.TCD as tb1_TCD,"
        strw = strw & "tb1.HCD as tb1_HCD,"
        ' The tb1 columns come in groups of fifteen positions, 01 to 15, named J4010 followed by
        ' the position for this first group, while the UPDATE below writes only positions 01 to 09
        ' of each group.
        strw = strw & "tb1.J401001 as tb1_J401001,"
        strw = strw & "tb1.J401002 as tb1_J401002,"
        strw = strw & "tb1.J401003 as tb1_J401003,"
        strw = strw & "tb1.J401004 as tb1_J401004,"
        strw = strw & "tb1.J401005 as tb1_J401005,"
        strw = strw & "tb1.J401006 as tb1_J401006,"
        strw = strw & "tb1.J401007 as tb1_J401007,"
        strw = strw & "tb1.J401008 as tb1_J401008,"
        strw = strw & "tb1.J401009 as tb1_J401009,"
        strw = strw & "tb1.J401010 as tb1_J401010,"
        strw = strw & "tb1.J401011 as tb1_J401011,"
        strw = strw & "tb1.J401012 as tb1_J401012,"
        strw = strw & "tb1.J401013 as tb1_J401013,"
        strw = strw & "tb1.J401014 as tb1_J401014,"
        strw = strw & "tb1.J401015 as tb1_J401015,"
        ' Group J4011 begins here, and the UPDATE fills it from tb2.J0011.
        strw = strw & "tb1.J401101 as tb1_J401101,"
        strw = strw & "tb1.J401102 as tb1_J401102,"
        strw = strw & "tb1.J401103 as tb1_J401103,"
        strw = strw & "tb1.J401104 as tb1_J401104,"
        strw = strw & "tb1.J401105 as tb1_J401105,"
        strw = strw & "tb1.J401106 as tb1_J401106,"
        strw = strw & "tb1.J401107 as tb1_J401107,"
        strw = strw & "tb1.J401108 as tb1_J401108,"
        strw = strw & "tb1.J401109 as tb1_J401109,"
        strw = strw & "tb1.J401110 as tb1_J401110,"
        strw = strw & "tb1.J401111 as tb1_J401111,"
        strw = strw & "tb1.J401112 as tb1_J401112,"
        strw = strw & "tb1.J401113 as tb1_J401113,"
        strw = strw & "tb1.J401114 as tb1_J401114,"
        strw = strw & "tb1.J401115 as tb1_J401115,"
        ' Group J4012 begins here, and the UPDATE fills it from tb2.J0012.
        strw = strw & "tb1.J401201 as tb1_J401201,"
        strw = strw & "tb1.J401202 as tb1_J401202,"
        strw = strw & "tb1.J401203 as tb1_J401203,"
        strw = strw & "tb1.J401204 as tb1_J401204,"
        strw = strw & "tb1.J401205 as tb1_J401205,"
        strw = strw & "tb1.J401206 as tb1_J401206,"
        strw = strw & "tb1.J401207 as tb1_J401207,"
        strw = strw & "tb1.J401208 as tb1_J401208,"
        strw = strw & "tb1.J401209 as tb1_J401209,"
        strw = strw & "tb1.J401210 as tb1_J401210,"
        strw = strw & "tb1.J401211 as tb1_J401211,"
        strw = strw & "tb1.J401212 as tb1_J401212,"
        strw = strw & "tb1.J401213 as tb1_J401213,"
        strw = strw & "tb1.J401214 as tb1_J401214,"
        strw = strw & "tb1.J401215 as tb1_J401215,"
        ' Group J4013 begins here, and the UPDATE fills it from tb2.J0013.
        strw = strw & "tb1.J401301 as tb1_J401301,"
        strw = strw & "tb1.J401302 as tb1_J401302,"
        strw = strw & "tb1.J401303 as tb1_J401303,"
        strw = strw & "tb1.J401304 as tb1_J401304,"
        strw = strw & "tb1.J401305 as tb1_J401305,"
        strw = strw & "tb1.J401306 as tb1_J401306,"
        strw = strw & "tb1.J401307 as tb1_J401307,"
        strw = strw & "tb1.J401308 as tb1_J401308,"
        strw = strw & "tb1.J401309 as tb1_J401309,"
        strw = strw & "tb1.J401310 as tb1_J401310,"
        strw = strw & "tb1.J401311 as tb1_J401311,"
        strw = strw & "tb1.J401312 as tb1_J401312,"
        strw = strw & "tb1.J401313 as tb1_J401313,"
        strw = strw & "tb1.J401314 as tb1_J401314,"
        strw = strw & "tb1.J401315 as tb1_J401315,"
        ' Group J4014 begins here, and the UPDATE fills it from tb2.J0014.
        strw = strw & "tb1.J401401 as tb1_J401401,"
        strw = strw & "tb1.J401402 as tb1_J401402,"
        strw = strw & "tb1.J401403 as tb1_J401403,"
        strw = strw & "tb1.J401404 as tb1_J401404,"
        strw = strw & "tb1.J401405 as tb1_J401405,"
        strw = strw & "tb1.J401406 as tb1_J401406,"
        strw = strw & "tb1.J401407 as tb1_J401407,"
        strw = strw & "tb1.J401408 as tb1_J401408,"
        strw = strw & "tb1.J401409 as tb1_J401409,"
        strw = strw & "tb1.J401410 as tb1_J401410,"
        strw = strw & "tb1.J401411 as tb1_J401411,"
        strw = strw & "tb1.J401412 as tb1_J401412,"
        strw = strw & "tb1.J401413 as tb1_J401413,"
        strw = strw & "tb1.J401414 as tb1_J401414,"
        strw = strw & "tb1.J401415 as tb1_J401415,"
        ' Group J4015 begins here, and the UPDATE fills it from tb2.J0015.
        strw = strw & "tb1.J401501 as tb1_J401501,"
        strw = strw & "tb1.J401502 as tb1_J401502,"
        strw = strw & "tb1.J401503 as tb1_J401503,"
        strw = strw & "tb1.J401504 as tb1_J401504,"
        strw = strw & "tb1.J401505 as tb1_J401505,"
        strw = strw & "tb1.J401506 as tb1_J401506,"
        strw = strw & "tb1.J401507 as tb1_J401507,"
        strw = strw & "tb1.J401508 as tb1_J401508,"
        strw = strw & "tb1.J401509 as tb1_J401509,"
        strw = strw & "tb1.J401510 as tb1_J401510,"
        strw = strw & "tb1.J401511 as tb1_J401511,"
        strw = strw & "tb1.J401512 as tb1_J401512,"
        strw = strw & "tb1.J401513 as tb1_J401513,"
        strw = strw & "tb1.J401514 as tb1_J401514,"
        strw = strw & "tb1.J401515 as tb1_J401515,"
        ' The select moves from group J4015 straight to J4017, just as the UPDATE mapping does, so
        ' no J4016 column appears here either.
        strw = strw & "tb1.J401701 as tb1_J401701,"
        strw = strw & "tb1.J401702 as tb1_J401702,"
        strw = strw & "tb1.J401703 as tb1_J401703,"
        strw = strw & "tb1.J401704 as tb1_J401704,"
        strw = strw & "tb1.J401705 as tb1_J401705,"
        strw = strw & "tb1.J401706 as tb1_J401706,"
        strw = strw & "tb1.J401707 as tb1_J401707,"
        strw = strw & "tb1.J401708 as tb1_J401708,"
        strw = strw & "tb1.J401709 as tb1_J401709,"
        strw = strw & "tb1.J401710 as tb1_J401710,"
        strw = strw & "tb1.J401711 as tb1_J401711,"
        strw = strw & "tb1.J401712 as tb1_J401712,"
        strw = strw & "tb1.J401713 as tb1_J401713,"
        strw = strw & "tb1.J401714 as tb1_J401714,"
        strw = strw & "tb1.J401715 as tb1_J401715,"
        ' Group J4018 begins here, and the UPDATE fills it from tb2.J0018.
        strw = strw & "tb1.J401801 as tb1_J401801,"
        strw = strw & "tb1.J401802 as tb1_J401802,"
        strw = strw & "tb1.J401803 as tb1_J401803,"
        strw = strw & "tb1.J401804 as tb1_J401804,"
        strw = strw & "tb1.J401805 as tb1_J401805,"
        strw = strw & "tb1.J401806 as tb1_J401806,"
        strw = strw & "tb1.J401807 as tb1_J401807,"
        strw = strw & "tb1.J401808 as tb1_J401808,"
        strw = strw & "tb1.J401809 as tb1_J401809,"
        strw = strw & "tb1.J401810 as tb1_J401810,"
        strw = strw & "tb1.J401811 as tb1_J401811,"
        strw = strw & "tb1.J401812 as tb1_J401812,"
        strw = strw & "tb1.J401813 as tb1_J401813,"
        strw = strw & "tb1.J401814 as tb1_J401814,"
        strw = strw & "tb1.J401815 as tb1_J401815,"
        ' Group J4019 is the last tb1 group, and its final item still ends with a comma because
        ' the tb2 columns follow.
        strw = strw & "tb1.J401901 as tb1_J401901,"
        strw = strw & "tb1.J401902 as tb1_J401902,"
        strw = strw & "tb1.J401903 as tb1_J401903,"
        strw = strw & "tb1.J401904 as tb1_J401904,"
        strw = strw & "tb1.J401905 as tb1_J401905,"
        strw = strw & "tb1.J401906 as tb1_J401906,"
        strw = strw & "tb1.J401907 as tb1_J401907,"
        strw = strw & "tb1.J401908 as tb1_J401908,"
        strw = strw & "tb1.J401909 as tb1_J401909,"
        strw = strw & "tb1.J401910 as tb1_J401910,"
        strw = strw & "tb1.J401911 as tb1_J401911,"
        strw = strw & "tb1.J401912 as tb1_J401912,"
        strw = strw & "tb1.J401913 as tb1_J401913,"
        strw = strw & "tb1.J401914 as tb1_J401914,"
        strw = strw & "tb1.J401915 as tb1_J401915,"
        ' DIV decides which of positions 01 to 09 each UPDATE writes, through the value DIV minus
        ' 27.
        strw = strw & "tb2.DIV as tb2_DIV,"
        ' J0010 is the only source field later quoted as text. The J0011 to J0019 fields are
        ' placed into the SQL without quotes.
        strw = strw & "tb2.J0010 as tb2_J0010,"
        strw = strw & "tb2.J0011 as tb2_J0011,"
        strw = strw & "tb2.J0012 as tb2_J0012,"
        strw = strw & "tb2.J0013 as tb2_J0013,"
        strw = strw & "tb2.J0014 as tb2_J0014,"
        strw = strw & "tb2.J0015 as tb2_J0015,"
        ' The source list has no J0016, which matches the gap in the tb1 groups.
        strw = strw & "tb2.J0017 as tb2_J0017,"
        strw = strw & "tb2.J0018 as tb2_J0018,"
        ' This is the last select item, so it has no trailing comma, and the next fragment begins
        ' with a space before from.
        strw = strw & "tb2.J0019 as tb2_J0019"
        ' JISYFINP4 is both the joined source here, under the alias tb1, and the table the UPDATEs
        ' write to.
        strw = strw & " from JISYFINP4 as tb1"
        ' With an inner join, a tb1 row that has no tb2 partner for this KBN is left unchanged. A
        ' tb2 row with no tb1 row is skipped, because this method only issues UPDATEs and never
        ' inserts.
        strw = strw & " inner join JISY08KF721 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range 28 to 36 gives exactly nine DIV values, one for each position 01 to 09. Quotes
        ' in g区分 are doubled so the value stays inside its SQL literal.
        strw = strw & " where tb2.DIV between 28 and 36 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' The year and TCD filters come from class-level values, so the caller must set them
        ' before calling.
        strw = strw & " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "'"
        ' TCD is appended unquoted, so it is compared as a number.
        strw = strw & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows are applied in DIV order. If two rows share the same keys and the same DIV, the one
        ' read later overwrites the earlier one's columns.
        strw = strw & " order by tb2.DIV;"
        ' The query and every UPDATE run inside one Try, so the first failing statement stops the
        ' loop and the rows after it are not processed.
        Try
            ' The reader returned here is the one disposed in the Finally block.
            dr = db.ExecuteSql2(strw, -1)
            ' When no rows match, nothing is written and the method still returns True.
            If dr.HasRows Then
                ' Read moves to the next joined row and returns False after the last one, which
                ' ends the loop. Rows arrive in the DIV order that the query set.
                Do While dr.Read()
                    ' A new statement is started for each row, so assignments from one row never
                    ' carry over into the next.
                    Dim sql As String = "UPDATE JISYFINP4 SET "
                    ' NENDO is set to its own value so the SET list always starts with one
                    ' assignment. Every assignment after it can then begin with a comma, whichever
                    ' DIV branch fires.
                    sql += " NENDO =  " & "'" + Replace(dr.Item("tb1_NENDO").ToString, "'", "''") + "'"
                    ' Position comes from DIV minus 27, and the tb2 field picks the group digit.
                    ' For DIV 31, J0010 goes to J401004, J0011 to J401104, and so on up to J0019
                    ' to J401904. A row can match only one DIV, so each UPDATE sets exactly one
                    ' column per group.
                    If dr.Item("tb2_DIV") = 28 Then
                        ' A null J0010 is written as empty text, not as NULL.
                        sql += ",J401001 =  " & "'" + Replace(dr.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' Each DIV test is a separate If rather than an ElseIf, and each one reads the
                    ' DIV value from the reader again. A given DIV matches at most one test in
                    ' each block of nine. The comparison is made on the Object the reader returns,
                    ' and VB converts it at run time.
                    If dr.Item("tb2_DIV") = 29 Then
                        sql += ",J401002 =  " & "'" + Replace(dr.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        sql += ",J401003 =  " & "'" + Replace(dr.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        sql += ",J401004 =  " & "'" + Replace(dr.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        sql += ",J401005 =  " & "'" + Replace(dr.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        sql += ",J401006 =  " & "'" + Replace(dr.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        sql += ",J401007 =  " & "'" + Replace(dr.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        sql += ",J401008 =  " & "'" + Replace(dr.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' DIV 36, the top of the query's range, maps to position 09, the highest
                    ' position this method writes.
                    If dr.Item("tb2_DIV") = 36 Then
                        sql += ",J401009 =  " & "'" + Replace(dr.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' nullPos marks where the quoted part of the statement ends, after the NENDO
                    ' and J0010 assignments. The NULL rewrite further down scans only from this
                    ' point, so text inside those quoted literals is never changed, even if it
                    ' contains the equals-spaces-comma pattern. For example, DIV 29 with J0011
                    ' null and J0012 equal to 5 gives ",J401102 =  ,J401202 =  5" after this
                    ' point. A comma is appended, "=  ," becomes "=  NULL,", and the trailing
                    ' comma is trimmed, leaving ",J401102 =  NULL,J401202 =  5".
                    Dim nullPos As Integer = sql.Length
                    ' From the J0011 group on, the value is written without quotes, as a numeric
                    ' literal. Only the J0010 group is quoted as text.
                    If dr.Item("tb2_DIV") = 28 Then
                        ' The pattern that the NULL rewrite searches for depends on the exact two
                        ' spaces after the equals sign in these fragments, so any change to that
                        ' spacing must be made both here and in the rewrite.
                        sql += ",J401101 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        ' ToString renders the value using the thread's current culture, so the
                        ' text of the numeric literal, including any decimal separator, follows
                        ' that culture.
                        sql += ",J401102 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        sql += ",J401103 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        sql += ",J401104 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        sql += ",J401105 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        sql += ",J401106 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        sql += ",J401107 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        sql += ",J401108 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        sql += ",J401109 =  " & dr.Item("tb2_J0011").ToString
                    End If
                    ' Group J4012 receives J0012 at the same position, so DIV 28 writes J401201
                    ' and DIV 36 writes J401209.
                    If dr.Item("tb2_DIV") = 28 Then
                        sql += ",J401201 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        sql += ",J401202 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        sql += ",J401203 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        sql += ",J401204 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        sql += ",J401205 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        sql += ",J401206 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        sql += ",J401207 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        sql += ",J401208 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        sql += ",J401209 =  " & dr.Item("tb2_J0012").ToString
                    End If
                    ' J0013 goes to group J4013 at position DIV minus 27. For example, DIV 33
                    ' writes J401306.
                    If dr.Item("tb2_DIV") = 28 Then
                        sql += ",J401301 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        sql += ",J401302 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        sql += ",J401303 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        sql += ",J401304 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        sql += ",J401305 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        sql += ",J401306 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        sql += ",J401307 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        sql += ",J401308 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        sql += ",J401309 =  " & dr.Item("tb2_J0013").ToString
                    End If
                    ' J0014 goes to group J4014, so DIV 30 writes J401403.
                    If dr.Item("tb2_DIV") = 28 Then
                        sql += ",J401401 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        sql += ",J401402 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        sql += ",J401403 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        sql += ",J401404 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        sql += ",J401405 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        sql += ",J401406 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        sql += ",J401407 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        sql += ",J401408 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        sql += ",J401409 =  " & dr.Item("tb2_J0014").ToString
                    End If
                    ' J0015 fills group J4015, the last group before the gap. DIV 34 writes
                    ' J401507.
                    If dr.Item("tb2_DIV") = 28 Then
                        sql += ",J401501 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        sql += ",J401502 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        sql += ",J401503 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        sql += ",J401504 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        sql += ",J401505 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        sql += ",J401506 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        sql += ",J401507 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        sql += ",J401508 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        sql += ",J401509 =  " & dr.Item("tb2_J0015").ToString
                    End If
                    ' There is no J0016 or J4016 group. The mapping jumps from group 5 straight to
                    ' group 7.
                    If dr.Item("tb2_DIV") = 28 Then
                        ' J0017 fills group J4017, so DIV 35 writes J401708.
                        sql += ",J401701 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        sql += ",J401702 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        sql += ",J401703 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        sql += ",J401704 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        sql += ",J401705 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        sql += ",J401706 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        sql += ",J401707 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        sql += ",J401708 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        sql += ",J401709 =  " & dr.Item("tb2_J0017").ToString
                    End If
                    ' J0018 fills group J4018, so DIV 32 writes J401805.
                    If dr.Item("tb2_DIV") = 28 Then
                        sql += ",J401801 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        sql += ",J401802 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        sql += ",J401803 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        sql += ",J401804 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        sql += ",J401805 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        sql += ",J401806 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        sql += ",J401807 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        sql += ",J401808 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        sql += ",J401809 =  " & dr.Item("tb2_J0018").ToString
                    End If
                    ' J0019 fills the last group, J4019. Once this block has run, the statement
                    ' holds NENDO followed by the group assignments in group order, J4010 first
                    ' and J4019 last.
                    If dr.Item("tb2_DIV") = 28 Then
                        sql += ",J401901 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 29 Then
                        sql += ",J401902 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 30 Then
                        sql += ",J401903 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 31 Then
                        sql += ",J401904 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 32 Then
                        sql += ",J401905 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 33 Then
                        sql += ",J401906 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 34 Then
                        sql += ",J401907 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 35 Then
                        sql += ",J401908 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    If dr.Item("tb2_DIV") = 36 Then
                        sql += ",J401909 =  " & dr.Item("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sql = sql.Substring(0, nullPos) & (sql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The row is located by its own tb1 keys, so each UPDATE only touches the tb1
                    ' row that produced it. TCD and HCD are appended unquoted, so they are
                    ' compared as numbers.
                    sql += " where NENDO = " & "'" & Replace(dr.Item("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & dr.Item("tb1_TCD") & " and HCD = " & dr.Item("tb1_HCD") & ";"
                    ' Each UPDATE is sent while dr is still open on the select.
                    db.ExecuteSql(sql, -1)
                Loop
            End If
            ' Execution reaches here after the last row, or at once when the query returned no
            ' rows. This value is what the caller sees.
            J070221FS8 = True
            ' Leaving here still runs the Finally block, so the reader is disposed on success too.
            Exit Function
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Any UPDATE already run before the failure has been sent.
            Throw New Exception("J070221FS8 " & ex.Message, ex)
        Finally
            ' dr is still Nothing when ExecuteSql2 itself threw, so it is checked before being
            ' disposed.
            If dr IsNot Nothing Then
                ' Disposing the reader closes it. This runs after the return value has been set,
                ' or after the wrapped exception has been thrown.
                dr.Dispose()
            End If
        End Try
    End Function

End Class
