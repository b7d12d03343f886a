' Rebuilds a work table and resets result columns for one year, prefecture code and insurer scope,
' all taken from the class fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. J06005更11 empties
' JISY07WK and refills it from JISY08F11A, folding each base row's amounts together with those of
' its partner row at DIV+30. J06005更12 blanks and zeroes a large block of columns in JISY07001A
' for rows in the same scope. Both methods pick that scope the same way from gikbn1: 0 keeps only
' the single insurer number, and 1 takes every insurer flagged SEL = 1 in 保険者マスタ. Each reads with
' db.ExecuteSql2 and writes one statement per row through db.ExecuteSql, then either returns True
' or throws.
Partial Public Class ClsKousin

#Region "JISY07WK"
    'サブサブルーチン.SQL文整形
    '
    '【引数】
    ' kbn1(0:全広連　1:専給)
    '
    '【戻値】
    '  True:正常　False:異常
    '
    Public Function J06005更11(ByVal gikbn1 As Integer) As Boolean
        Dim dataReader As Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean = False

        ' Every row of the work table is removed, not only rows for this year's scope, before it
        ' is refilled. This runs outside the Try, so a failure here propagates as the raw
        ' exception without the method-name prefix.
        db.ExecuteSql("Delete From JISY07WK")

        Dim strSQL As String = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J0001 as tb1_J0001"
        strSQL &= ",tb1.J0002 as tb1_J0002"
        strSQL &= ",tb1.J0003 as tb1_J0003"
        strSQL &= ",tb1.J0004 as tb1_J0004"
        strSQL &= ",tb1.J0010 as tb1_J0010"
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0014 as tb1_J0014"
        strSQL &= ",tb1.J0017 as tb1_J0017"
        strSQL &= " from JISY08F11A as tb1"
        ' NENDO is compared as quoted text, while TCD and HCD are spliced in as bare numbers.
        strSQL &= "  where tb1.NENDO = " & " '" & Me.gﾈﾝﾄﾞ & "' "
        strSQL &= " and  tb1.TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is written into the SQL as a literal, so each branch ends in a constant test such
        ' as "0 = 0". With gikbn1 = 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are kept. With 1,
        ' rows are kept whose insurer has SEL = 1 in 保険者マスタ. Any other value matches neither
        ' branch, so nothing is selected. The subquery must return at most one row per TCD and
        ' HCD.
        strSQL &= " and  ((tb1.HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString() & " " & "= 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " & " " & gikbn1.ToString() & "= 1)) "
        ' Rows with an empty J0010 are skipped, because J0010 is what ends up in the work table's
        ' J0040.
        strSQL &= " and  tb1.J0010<>'' "
        ' HCD is limited to 1 through 299, and DIV to 1 through 30, so only base rows are
        ' selected. Their partner rows sit at DIV+30 (31 to 60); they are never selected
        ' themselves and are reached only through the subquery below and through Refer2. For
        ' example, DIV 5 pairs with DIV 35.
        strSQL &= " and  tb1.HCD between 001 and 299 "
        strSQL &= " and  tb1.DIV between 01 and 30 "
        ' A base row is kept when its own J0011 is nonzero or its partner's J0011 is nonzero. If
        ' the partner row does not exist, the subquery yields null and "null <> 0" is not true, so
        ' the base row's own J0011 alone decides.
        strSQL &= " and  (tb1.J0011<>0 "
        strSQL &= " or  ( (select J0011 from JISY08F11A where  NENDO = tb1.NENDO "
        strSQL &= " and  TCD = tb1.TCD "
        strSQL &= " and  HCD = tb1.HCD "
        strSQL &= " and  DIV = tb1.DIV+30) <>0)) "


        Try
            dataReader = db.ExecuteSql2(strSQL)

            ' With no matching rows, the work table is simply left empty and the method still
            ' returns True.
            If dataReader.HasRows Then
                While dataReader.Read
                    ' One INSERT is built and run per source row. The target columns differ from
                    ' the source: J0010 goes to J0040, a computed amount goes to J0041, J0017 goes
                    ' to J0044, and J0042 and J0045 are fixed at 0.
                    Dim strINSSQL As String = "insert into JISY07WK("
                    strINSSQL &= "  NENDO"
                    strINSSQL &= " ,TUKI"
                    strINSSQL &= " ,TCD"
                    strINSSQL &= " ,HCD"
                    strINSSQL &= " ,DIV"
                    strINSSQL &= " ,CHKKEY"
                    strINSSQL &= " ,J0001"
                    strINSSQL &= " ,J0002"
                    strINSSQL &= " ,J0003"
                    strINSSQL &= " ,J0004"
                    strINSSQL &= " ,J0040"
                    strINSSQL &= " ,J0041"
                    strINSSQL &= " ,J0042"
                    strINSSQL &= " ,J0044"
                    strINSSQL &= " ,J0045"
                    strINSSQL &= ")"
                    strINSSQL &= " values("
                    ' Text values are wrapped in single quotes after passing through SqlTextConv.
                    strINSSQL += " '" + SqlTextConv(dataReader.Item("tb1_NENDO")) + "'"
                    ' Only TUKI maps DBNull to SQL null. The other text columns pass through
                    ' SqlTextConv, which turns DBNull into an empty string.
                    strINSSQL += "," + If(IsDBNull(dataReader.Item("tb1_TUKI")), "null", "'" & SqlTextConv(dataReader.Item("tb1_TUKI")) & "'")
                    ' TCD, HCD and DIV are inserted unquoted, as numeric literals produced by
                    ' ToString.
                    strINSSQL &= "," & dataReader.Item("tb1_TCD").ToString
                    strINSSQL &= "," & dataReader.Item("tb1_HCD").ToString
                    strINSSQL &= "," & dataReader.Item("tb1_DIV").ToString
                    strINSSQL += ",'" + SqlTextConv(dataReader.Item("tb1_CHKKEY")) + "'"
                    strINSSQL += ",'" + SqlTextConv(dataReader.Item("tb1_J0001")) + "'"
                    strINSSQL += ",'" + SqlTextConv(dataReader.Item("tb1_J0002")) + "'"
                    strINSSQL += ",'" + SqlTextConv(dataReader.Item("tb1_J0003")) + "'"
                    strINSSQL += ",'" + SqlTextConv(dataReader.Item("tb1_J0004")) + "'"
                    ' The source's J0010 is stored in the J0040 position of the column list.
                    strINSSQL += ",'" + SqlTextConv(dataReader.Item("tb1_J0010")) + "'"
                    ' J0041 is the base row's J0011 minus J0014, plus the partner row's
                    ' J0011-J0014 read by Refer2 from JISY08F11A. In the condition, + binds
                    ' tighter than &, so DIV + 30 is summed before being appended: DIV 5 looks up
                    ' DIV = 35. Worked example: base J0011 800, J0014 300 and a partner difference
                    ' of 120 give 800 - 300 + 120 = 620. The arithmetic on reader items relies on
                    ' late binding of their values.
                    strINSSQL &= "," & (dataReader.Item("tb1_J0011") - dataReader.Item("tb1_J0014") + Refer2("JISY08F11A", "J0011-J0014", "NENDO = '" & SqlTextConv(dataReader.Item("tb1_NENDO")) & "' And TCD = " & dataReader.Item("tb1_TCD") & " And HCD = " & dataReader.Item("tb1_HCD") & " And DIV = " & dataReader.Item("tb1_DIV") + 30, "")).ToString
                    ' J0042 is always written as 0.
                    strINSSQL &= ",0"
                    ' The source's J0017 lands in J0044, inserted unquoted.
                    strINSSQL &= "," & dataReader.Item("tb1_J0017").ToString
                    ' J0045 is always written as 0.
                    strINSSQL &= ",0"
                    strINSSQL &= ");"

                    ' Each INSERT runs as soon as it is built, while the reader over JISY08F11A is
                    ' still open.
                    db.ExecuteSql(strINSSQL)
                End While
            End If

            ' This is the only assignment to ret. Any error leaves through the Throw below, so a
            ' caller receives either True or an exception, never False.
            ret = True
            ' Exit Try jumps to the Finally block, which disposes the reader before Return.
            Exit Try

        Catch ex As Exception
            ' The message gets the method name in front, and the original exception is kept as
            ' InnerException for the caller.
            Throw New Exception("J06005更11 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success and the failure path. The Nothing check
            ' covers the case where ExecuteSql2 threw before the reader was assigned.
            If dataReader IsNot Nothing Then dataReader.Dispose()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Clears the detail columns of every JISY07001A row in the year, prefecture and insurer scope.
    ''' It follows the same read-then-write-per-row pattern and the same True-or-throw result as
    ''' J06005更11.
    ''' </summary>
    Public Function J06005更12(ByVal gikbn1 As Integer) As Boolean
        Dim dataReader As Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean = False

        'データ取得
        Dim strSQL As String = ""
        ' Unlike J06005更11, this query has no HCD, DIV or J0010 filters, so every DIV of each
        ' matching insurer is reset.
        strSQL = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J100101 as tb1_J100101"
        strSQL &= ",tb1.J100102 as tb1_J100102"
        strSQL &= ",tb1.J100103 as tb1_J100103"
        strSQL &= ",tb1.J100104 as tb1_J100104"
        strSQL &= ",tb1.J100105 as tb1_J100105"
        strSQL &= ",tb1.J100106 as tb1_J100106"
        strSQL &= ",tb1.J100107 as tb1_J100107"
        strSQL &= ",tb1.J100108 as tb1_J100108"
        strSQL &= ",tb1.J100109 as tb1_J100109"
        strSQL &= ",tb1.J100110 as tb1_J100110"
        strSQL &= ",tb1.J100111 as tb1_J100111"
        strSQL &= ",tb1.J100112 as tb1_J100112"
        strSQL &= ",tb1.J100113 as tb1_J100113"
        strSQL &= ",tb1.J100114 as tb1_J100114"
        strSQL &= ",tb1.J100115 as tb1_J100115"
        strSQL &= ",tb1.J100201 as tb1_J100201"
        strSQL &= ",tb1.J100202 as tb1_J100202"
        strSQL &= ",tb1.J100203 as tb1_J100203"
        strSQL &= ",tb1.J100204 as tb1_J100204"
        strSQL &= ",tb1.J100205 as tb1_J100205"
        strSQL &= ",tb1.J100206 as tb1_J100206"
        strSQL &= ",tb1.J100207 as tb1_J100207"
        strSQL &= ",tb1.J100208 as tb1_J100208"
        strSQL &= ",tb1.J100209 as tb1_J100209"
        strSQL &= ",tb1.J100210 as tb1_J100210"
        strSQL &= ",tb1.J100211 as tb1_J100211"
        strSQL &= ",tb1.J100212 as tb1_J100212"
        strSQL &= ",tb1.J100213 as tb1_J100213"
        strSQL &= ",tb1.J100214 as tb1_J100214"
        strSQL &= ",tb1.J100215 as tb1_J100215"
        strSQL &= ",tb1.J100301 as tb1_J100301"
        strSQL &= ",tb1.J100302 as tb1_J100302"
        strSQL &= ",tb1.J100303 as tb1_J100303"
        strSQL &= ",tb1.J100304 as tb1_J100304"
        strSQL &= ",tb1.J100305 as tb1_J100305"
        strSQL &= ",tb1.J100306 as tb1_J100306"
        strSQL &= ",tb1.J100307 as tb1_J100307"
        strSQL &= ",tb1.J100308 as tb1_J100308"
        strSQL &= ",tb1.J100309 as tb1_J100309"
        strSQL &= ",tb1.J100310 as tb1_J100310"
        strSQL &= ",tb1.J100311 as tb1_J100311"
        strSQL &= ",tb1.J100312 as tb1_J100312"
        strSQL &= ",tb1.J100313 as tb1_J100313"
        strSQL &= ",tb1.J100314 as tb1_J100314"
        strSQL &= ",tb1.J100315 as tb1_J100315"
        strSQL &= ",tb1.J100401 as tb1_J100401"
        strSQL &= ",tb1.J100402 as tb1_J100402"
        strSQL &= ",tb1.J100403 as tb1_J100403"
        strSQL &= ",tb1.J100404 as tb1_J100404"
        strSQL &= ",tb1.J100405 as tb1_J100405"
        strSQL &= ",tb1.J100406 as tb1_J100406"
        strSQL &= ",tb1.J100407 as tb1_J100407"
        strSQL &= ",tb1.J100408 as tb1_J100408"
        strSQL &= ",tb1.J100409 as tb1_J100409"
        strSQL &= ",tb1.J100410 as tb1_J100410"
        strSQL &= ",tb1.J100411 as tb1_J100411"
        strSQL &= ",tb1.J100412 as tb1_J100412"
        strSQL &= ",tb1.J100413 as tb1_J100413"
        strSQL &= ",tb1.J100414 as tb1_J100414"
        strSQL &= ",tb1.J100415 as tb1_J100415"
        strSQL &= ",tb1.J104001 as tb1_J104001"
        strSQL &= ",tb1.J104002 as tb1_J104002"
        strSQL &= ",tb1.J104003 as tb1_J104003"
        strSQL &= ",tb1.J104004 as tb1_J104004"
        strSQL &= ",tb1.J104005 as tb1_J104005"
        strSQL &= ",tb1.J104006 as tb1_J104006"
        strSQL &= ",tb1.J104007 as tb1_J104007"
        strSQL &= ",tb1.J104008 as tb1_J104008"
        strSQL &= ",tb1.J104009 as tb1_J104009"
        strSQL &= ",tb1.J104010 as tb1_J104010"
        strSQL &= ",tb1.J104011 as tb1_J104011"
        strSQL &= ",tb1.J104012 as tb1_J104012"
        strSQL &= ",tb1.J104013 as tb1_J104013"
        strSQL &= ",tb1.J104014 as tb1_J104014"
        strSQL &= ",tb1.J104015 as tb1_J104015"
        strSQL &= ",tb1.J104101 as tb1_J104101"
        strSQL &= ",tb1.J104102 as tb1_J104102"
        strSQL &= ",tb1.J104103 as tb1_J104103"
        strSQL &= ",tb1.J104104 as tb1_J104104"
        strSQL &= ",tb1.J104105 as tb1_J104105"
        strSQL &= ",tb1.J104106 as tb1_J104106"
        strSQL &= ",tb1.J104107 as tb1_J104107"
        strSQL &= ",tb1.J104108 as tb1_J104108"
        strSQL &= ",tb1.J104109 as tb1_J104109"
        strSQL &= ",tb1.J104110 as tb1_J104110"
        strSQL &= ",tb1.J104111 as tb1_J104111"
        strSQL &= ",tb1.J104112 as tb1_J104112"
        strSQL &= ",tb1.J104113 as tb1_J104113"
        strSQL &= ",tb1.J104114 as tb1_J104114"
        strSQL &= ",tb1.J104115 as tb1_J104115"
        strSQL &= ",tb1.J104401 as tb1_J104401"
        strSQL &= ",tb1.J104402 as tb1_J104402"
        strSQL &= ",tb1.J104403 as tb1_J104403"
        strSQL &= ",tb1.J104404 as tb1_J104404"
        strSQL &= ",tb1.J104405 as tb1_J104405"
        strSQL &= ",tb1.J104406 as tb1_J104406"
        strSQL &= ",tb1.J104407 as tb1_J104407"
        strSQL &= ",tb1.J104408 as tb1_J104408"
        strSQL &= ",tb1.J104409 as tb1_J104409"
        strSQL &= ",tb1.J104410 as tb1_J104410"
        strSQL &= ",tb1.J104411 as tb1_J104411"
        strSQL &= ",tb1.J104412 as tb1_J104412"
        strSQL &= ",tb1.J104413 as tb1_J104413"
        strSQL &= ",tb1.J104414 as tb1_J104414"
        strSQL &= ",tb1.J104415 as tb1_J104415"
        strSQL &= ",tb1.J104501 as tb1_J104501"
        strSQL &= ",tb1.J104502 as tb1_J104502"
        strSQL &= ",tb1.J104503 as tb1_J104503"
        strSQL &= ",tb1.J104504 as tb1_J104504"
        strSQL &= ",tb1.J104505 as tb1_J104505"
        strSQL &= ",tb1.J104506 as tb1_J104506"
        strSQL &= ",tb1.J104507 as tb1_J104507"
        strSQL &= ",tb1.J104508 as tb1_J104508"
        strSQL &= ",tb1.J104509 as tb1_J104509"
        strSQL &= ",tb1.J104510 as tb1_J104510"
        strSQL &= ",tb1.J104511 as tb1_J104511"
        strSQL &= ",tb1.J104512 as tb1_J104512"
        strSQL &= ",tb1.J104513 as tb1_J104513"
        strSQL &= ",tb1.J104514 as tb1_J104514"
        strSQL &= ",tb1.J104515 as tb1_J104515"
        strSQL &= " from JISY07001A as tb1"
        ' The year and prefecture are spliced in exactly as in J06005更11: NENDO is quoted, TCD is
        ' bare.
        strSQL &= "  where tb1.NENDO = " & " '" & Me.gﾈﾝﾄﾞ & "' "
        strSQL &= " and  tb1.TCD = " & " " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' This is the same gikbn1 scope rule: 0 keeps only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps insurers with SEL
        ' = 1 in 保険者マスタ, and any other value selects nothing.
        strSQL &= " and  ((tb1.HCD = " & " " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString() & " " & "= 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " & " " & gikbn1.ToString() & "= 1)) "

        Try
            ' The select runs inside the Try, so a failure here is rewrapped with the method name.
            dataReader = db.ExecuteSql2(strSQL)

            ' With no matching rows, no update runs and the method still returns True.
            If dataReader.HasRows Then
                While dataReader.Read
                    ' One UPDATE is issued per selected row, so the number of statements equals
                    ' the number of rows in scope.
                    Dim strUPDSQL As String = "UPDATE JISY07001A SET "


                    ' The text groups J1001xx through J1004xx and J1040xx, each with suffixes 01
                    ' to 15, are set to empty strings.
                    strUPDSQL &= " J100101 = ''"
                    strUPDSQL &= ",J100102 = ''"
                    strUPDSQL &= ",J100103 = ''"
                    strUPDSQL &= ",J100104 = ''"
                    strUPDSQL &= ",J100105 = ''"
                    strUPDSQL &= ",J100106 = ''"
                    strUPDSQL &= ",J100107 = ''"
                    strUPDSQL &= ",J100108 = ''"
                    strUPDSQL &= ",J100109 = ''"
                    strUPDSQL &= ",J100110 = ''"
                    strUPDSQL &= ",J100111 = ''"
                    strUPDSQL &= ",J100112 = ''"
                    strUPDSQL &= ",J100113 = ''"
                    strUPDSQL &= ",J100114 = ''"
                    strUPDSQL &= ",J100115 = ''"
                    strUPDSQL &= ",J100201 = ''"
                    strUPDSQL &= ",J100202 = ''"
                    strUPDSQL &= ",J100203 = ''"
                    strUPDSQL &= ",J100204 = ''"
                    strUPDSQL &= ",J100205 = ''"
                    strUPDSQL &= ",J100206 = ''"
                    strUPDSQL &= ",J100207 = ''"
                    strUPDSQL &= ",J100208 = ''"
                    strUPDSQL &= ",J100209 = ''"
                    strUPDSQL &= ",J100210 = ''"
                    strUPDSQL &= ",J100211 = ''"
                    strUPDSQL &= ",J100212 = ''"
                    strUPDSQL &= ",J100213 = ''"
                    strUPDSQL &= ",J100214 = ''"
                    strUPDSQL &= ",J100215 = ''"
                    strUPDSQL &= ",J100301 = ''"
                    strUPDSQL &= ",J100302 = ''"
                    strUPDSQL &= ",J100303 = ''"
                    strUPDSQL &= ",J100304 = ''"
                    strUPDSQL &= ",J100305 = ''"
                    strUPDSQL &= ",J100306 = ''"
                    strUPDSQL &= ",J100307 = ''"
                    strUPDSQL &= ",J100308 = ''"
                    strUPDSQL &= ",J100309 = ''"
                    strUPDSQL &= ",J100310 = ''"
                    strUPDSQL &= ",J100311 = ''"
                    strUPDSQL &= ",J100312 = ''"
                    strUPDSQL &= ",J100313 = ''"
                    strUPDSQL &= ",J100314 = ''"
                    strUPDSQL &= ",J100315 = ''"
                    strUPDSQL &= ",J100401 = ''"
                    strUPDSQL &= ",J100402 = ''"
                    strUPDSQL &= ",J100403 = ''"
                    strUPDSQL &= ",J100404 = ''"
                    strUPDSQL &= ",J100405 = ''"
                    strUPDSQL &= ",J100406 = ''"
                    strUPDSQL &= ",J100407 = ''"
                    strUPDSQL &= ",J100408 = ''"
                    strUPDSQL &= ",J100409 = ''"
                    strUPDSQL &= ",J100410 = ''"
                    strUPDSQL &= ",J100411 = ''"
                    strUPDSQL &= ",J100412 = ''"
                    strUPDSQL &= ",J100413 = ''"
                    strUPDSQL &= ",J100414 = ''"
                    strUPDSQL &= ",J100415 = ''"
                    strUPDSQL &= ",J104001 = ''"
                    strUPDSQL &= ",J104002 = ''"
                    strUPDSQL &= ",J104003 = ''"
                    strUPDSQL &= ",J104004 = ''"
                    strUPDSQL &= ",J104005 = ''"
                    strUPDSQL &= ",J104006 = ''"
                    strUPDSQL &= ",J104007 = ''"
                    strUPDSQL &= ",J104008 = ''"
                    strUPDSQL &= ",J104009 = ''"
                    strUPDSQL &= ",J104010 = ''"
                    strUPDSQL &= ",J104011 = ''"
                    strUPDSQL &= ",J104012 = ''"
                    strUPDSQL &= ",J104013 = ''"
                    strUPDSQL &= ",J104014 = ''"
                    strUPDSQL &= ",J104015 = ''"
                    ' The numeric groups J1041xx, J1044xx and J1045xx are set to zero. Appending
                    ' the integer 0 with & produces the text "0" in the SQL.
                    strUPDSQL &= ",J104101 =  " & 0
                    strUPDSQL &= ",J104102 =  " & 0
                    strUPDSQL &= ",J104103 =  " & 0
                    strUPDSQL &= ",J104104 =  " & 0
                    strUPDSQL &= ",J104105 =  " & 0
                    strUPDSQL &= ",J104106 =  " & 0
                    strUPDSQL &= ",J104107 =  " & 0
                    strUPDSQL &= ",J104108 =  " & 0
                    strUPDSQL &= ",J104109 =  " & 0
                    strUPDSQL &= ",J104110 =  " & 0
                    strUPDSQL &= ",J104111 =  " & 0
                    strUPDSQL &= ",J104112 =  " & 0
                    strUPDSQL &= ",J104113 =  " & 0
                    strUPDSQL &= ",J104114 =  " & 0
                    strUPDSQL &= ",J104115 =  " & 0
                    strUPDSQL &= ",J104401 =  " & 0
                    strUPDSQL &= ",J104402 =  " & 0
                    strUPDSQL &= ",J104403 =  " & 0
                    strUPDSQL &= ",J104404 =  " & 0
                    strUPDSQL &= ",J104405 =  " & 0
                    strUPDSQL &= ",J104406 =  " & 0
                    strUPDSQL &= ",J104407 =  " & 0
                    strUPDSQL &= ",J104408 =  " & 0
                    strUPDSQL &= ",J104409 =  " & 0
                    strUPDSQL &= ",J104410 =  " & 0
                    strUPDSQL &= ",J104411 =  " & 0
                    strUPDSQL &= ",J104412 =  " & 0
                    strUPDSQL &= ",J104413 =  " & 0
                    strUPDSQL &= ",J104414 =  " & 0
                    strUPDSQL &= ",J104415 =  " & 0
                    strUPDSQL &= ",J104501 =  " & 0
                    strUPDSQL &= ",J104502 =  " & 0
                    strUPDSQL &= ",J104503 =  " & 0
                    strUPDSQL &= ",J104504 =  " & 0
                    strUPDSQL &= ",J104505 =  " & 0
                    strUPDSQL &= ",J104506 =  " & 0
                    strUPDSQL &= ",J104507 =  " & 0
                    strUPDSQL &= ",J104508 =  " & 0
                    strUPDSQL &= ",J104509 =  " & 0
                    strUPDSQL &= ",J104510 =  " & 0
                    strUPDSQL &= ",J104511 =  " & 0
                    strUPDSQL &= ",J104512 =  " & 0
                    strUPDSQL &= ",J104513 =  " & 0
                    strUPDSQL &= ",J104514 =  " & 0
                    strUPDSQL &= ",J104515 =  " & 0

                    ' The row is identified by PKSEQ alone, appended unquoted.
                    strUPDSQL += " where PKSEQ = " & dataReader.Item("tb1_PKSEQ") & ";"

                    ' Each UPDATE runs immediately, while the reader over the same table is still
                    ' open.
                    db.ExecuteSql(strUPDSQL)
                End While
            End If

            ' This is the only assignment to ret; any failure leaves through the Throw below
            ' instead.
            ret = True
            Exit Try

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("J06005更12 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw. The null check covers a
            ' failure inside ExecuteSql2 itself.
            If dataReader IsNot Nothing Then dataReader.Dispose()
        End Try

        Return ret
    End Function
#End Region

End Class
