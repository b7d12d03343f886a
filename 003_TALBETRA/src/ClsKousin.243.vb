' Recomputes, marks and deletes rows of JISY07011 and rebuilds the JISY07WK work table, for the
' year in gﾈﾝﾄﾞ and the prefecture code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Each method opens a reader with
' db.ExecuteSql2 and sends one statement per row read through db.ExecuteSql, keeping the reader
' open while it writes. J06011Z更24 counts the rows that J06011更31 inserts into JISY07WK, and
' J06011Z更25 deletes the rows that J06011Z更24 marks with SEL = 1. On success a method returns
' True; on failure it throws an exception whose message starts with the method name.
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Gives every matching DIV 02 row J2201 = the sum of J204101..J204109 and J2205 = the sum of
    ''' J204501..J204509. For example, J204101 = 2, J204104 = 3 and the other seven at 0 give J2201
    ''' = 5.
    ''' </summary>
    Public Function J06011Z更51(ByVal gikbn1 As Integer) As Boolean
        'J06011Z更51:数量欄の再計算

        Dim rs3 As OdbcDataReader = Nothing
        J06011Z更51 = False

        Dim sql3 As String
        sql3 = "select "
        sql3 &= " tb1.PKSEQ as tb1_PKSEQ"
        sql3 &= ",tb1.NENDO as tb1_NENDO"
        sql3 &= ",tb1.TUKI as tb1_TUKI"
        sql3 &= ",tb1.TCD as tb1_TCD"
        sql3 &= ",tb1.HCD as tb1_HCD"
        sql3 &= ",tb1.DIV as tb1_DIV"
        sql3 &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql3 &= ",tb1.J200101 as tb1_J200101"
        sql3 &= ",tb1.J200102 as tb1_J200102"
        sql3 &= ",tb1.J200103 as tb1_J200103"
        sql3 &= ",tb1.J200104 as tb1_J200104"
        sql3 &= ",tb1.J200105 as tb1_J200105"
        sql3 &= ",tb1.J200106 as tb1_J200106"
        sql3 &= ",tb1.J200107 as tb1_J200107"
        sql3 &= ",tb1.J200108 as tb1_J200108"
        sql3 &= ",tb1.J200109 as tb1_J200109"
        sql3 &= ",tb1.J200201 as tb1_J200201"
        sql3 &= ",tb1.J200202 as tb1_J200202"
        sql3 &= ",tb1.J200203 as tb1_J200203"
        sql3 &= ",tb1.J200204 as tb1_J200204"
        sql3 &= ",tb1.J200205 as tb1_J200205"
        sql3 &= ",tb1.J200206 as tb1_J200206"
        sql3 &= ",tb1.J200207 as tb1_J200207"
        sql3 &= ",tb1.J200208 as tb1_J200208"
        sql3 &= ",tb1.J200209 as tb1_J200209"
        sql3 &= ",tb1.J200301 as tb1_J200301"
        sql3 &= ",tb1.J200302 as tb1_J200302"
        sql3 &= ",tb1.J200303 as tb1_J200303"
        sql3 &= ",tb1.J200304 as tb1_J200304"
        sql3 &= ",tb1.J200305 as tb1_J200305"
        sql3 &= ",tb1.J200306 as tb1_J200306"
        sql3 &= ",tb1.J200307 as tb1_J200307"
        sql3 &= ",tb1.J200308 as tb1_J200308"
        sql3 &= ",tb1.J200309 as tb1_J200309"
        sql3 &= ",tb1.J200401 as tb1_J200401"
        sql3 &= ",tb1.J200402 as tb1_J200402"
        sql3 &= ",tb1.J200403 as tb1_J200403"
        sql3 &= ",tb1.J200404 as tb1_J200404"
        sql3 &= ",tb1.J200405 as tb1_J200405"
        sql3 &= ",tb1.J200406 as tb1_J200406"
        sql3 &= ",tb1.J200407 as tb1_J200407"
        sql3 &= ",tb1.J200408 as tb1_J200408"
        sql3 &= ",tb1.J200409 as tb1_J200409"
        sql3 &= ",tb1.J204001 as tb1_J204001"
        sql3 &= ",tb1.J204002 as tb1_J204002"
        sql3 &= ",tb1.J204003 as tb1_J204003"
        sql3 &= ",tb1.J204004 as tb1_J204004"
        sql3 &= ",tb1.J204005 as tb1_J204005"
        sql3 &= ",tb1.J204006 as tb1_J204006"
        sql3 &= ",tb1.J204007 as tb1_J204007"
        sql3 &= ",tb1.J204008 as tb1_J204008"
        sql3 &= ",tb1.J204009 as tb1_J204009"
        sql3 &= ",tb1.J204101 as tb1_J204101"
        sql3 &= ",tb1.J204102 as tb1_J204102"
        sql3 &= ",tb1.J204103 as tb1_J204103"
        sql3 &= ",tb1.J204104 as tb1_J204104"
        sql3 &= ",tb1.J204105 as tb1_J204105"
        sql3 &= ",tb1.J204106 as tb1_J204106"
        sql3 &= ",tb1.J204107 as tb1_J204107"
        sql3 &= ",tb1.J204108 as tb1_J204108"
        sql3 &= ",tb1.J204109 as tb1_J204109"
        sql3 &= ",tb1.J204401 as tb1_J204401"
        sql3 &= ",tb1.J204402 as tb1_J204402"
        sql3 &= ",tb1.J204403 as tb1_J204403"
        sql3 &= ",tb1.J204404 as tb1_J204404"
        sql3 &= ",tb1.J204405 as tb1_J204405"
        sql3 &= ",tb1.J204406 as tb1_J204406"
        sql3 &= ",tb1.J204407 as tb1_J204407"
        sql3 &= ",tb1.J204408 as tb1_J204408"
        sql3 &= ",tb1.J204409 as tb1_J204409"
        sql3 &= ",tb1.J204501 as tb1_J204501"
        sql3 &= ",tb1.J204502 as tb1_J204502"
        sql3 &= ",tb1.J204503 as tb1_J204503"
        sql3 &= ",tb1.J204504 as tb1_J204504"
        sql3 &= ",tb1.J204505 as tb1_J204505"
        sql3 &= ",tb1.J204506 as tb1_J204506"
        sql3 &= ",tb1.J204507 as tb1_J204507"
        sql3 &= ",tb1.J204508 as tb1_J204508"
        sql3 &= ",tb1.J204509 as tb1_J204509"
        sql3 &= ",tb1.J2201 as tb1_J2201"
        sql3 &= ",tb1.J2205 as tb1_J2205"
        sql3 &= " from JISY07011 as tb1"

        ' gikbn1 is inlined as a literal, so with 0 the test "0 = 0" holds and only the HCD in
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches, with 1 every HCD whose 保険者マスタ SEL is 1 matches, and any other
        ' value matches no row while the method still returns True. HCD must also lie in 300–887.
        sql3 &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " _
            & " TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD) " _
            & " = 1 " _
            & " and   " & gikbn1.ToString & "= 1)) " _
            & " and  tb1.HCD between 300 and 887 " _
            & " and  tb1.DIV = 02 "

        Try
            rs3 = db.ExecuteSql2(sql3)

            If rs3.HasRows = True Then

                While rs3.Read

                    ''''''''''''''''''''
                    'データの読み込み↓
                    ''''''''''''''''''''

                    Dim tmp_tbl1_J204101, tmp_tbl1_J204102, tmp_tbl1_J204103, tmp_tbl1_J204104, tmp_tbl1_J204105, tmp_tbl1_J204106, tmp_tbl1_J204107, tmp_tbl1_J204108, tmp_tbl1_J204109 As Decimal
                    Dim tmp_tbl1_J204501, tmp_tbl1_J204502, tmp_tbl1_J204503, tmp_tbl1_J204504, tmp_tbl1_J204505, tmp_tbl1_J204506, tmp_tbl1_J204507, tmp_tbl1_J204508, tmp_tbl1_J204509 As Decimal

                    Dim tb1_NENDO As Date = rs3("tb1_NENDO")

                    ' Each assignment converts the column value to Decimal, so a database null
                    ' here fails the conversion and ends the run through the Catch. Updates
                    ' already sent for earlier rows are not undone in this method.
                    tmp_tbl1_J204101 = rs3("tb1_J204101") '在支診・在支病（対象患者）
                    tmp_tbl1_J204102 = rs3("tb1_J204102") '在支診・在支病の訪問診療料（外来）
                    tmp_tbl1_J204103 = rs3("tb1_J204103") '在支診・在支病の訪問診療料（往診）
                    tmp_tbl1_J204104 = rs3("tb1_J204104") '訪問看護
                    tmp_tbl1_J204105 = rs3("tb1_J204105") '点数
                    tmp_tbl1_J204106 = rs3("tb1_J204106") '訪問診療患者（月）
                    tmp_tbl1_J204107 = rs3("tb1_J204107") '訪問診療（月）
                    tmp_tbl1_J204108 = rs3("tb1_J204108") '訪問看護（月）
                    tmp_tbl1_J204109 = rs3("tb1_J204109") '訪問看護　点数（月）

                    '入力項目
                    tmp_tbl1_J204501 = rs3("tb1_J204501") '特養患者（月）
                    tmp_tbl1_J204502 = rs3("tb1_J204502") '訪問診療（月）
                    tmp_tbl1_J204503 = rs3("tb1_J204503") '老健
                    tmp_tbl1_J204504 = rs3("tb1_J204504") '有料
                    tmp_tbl1_J204505 = rs3("tb1_J204505") 'ケループ
                    tmp_tbl1_J204506 = rs3("tb1_J204506") 'グループホーム
                    tmp_tbl1_J204507 = rs3("tb1_J204507") 'ケアハウス等
                    tmp_tbl1_J204508 = rs3("tb1_J204508") '看多機等
                    tmp_tbl1_J204509 = rs3("tb1_J204509") 'サービス付き高齢者向け住宅

                    '更新

                    Dim sql4 As String

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so in effect only J2201 and J2205 change. The row is found by PKSEQ. Only
                    ' CHKKEY goes through SqlTextConv; the rest are inserted as read.
                    sql4 = "UPDATE JISY07011 SET "
                    sql4 &= " NENDO =  '" & rs3("tb1_NENDO") & "'"
                    sql4 &= ",TCD =  " & rs3("tb1_TCD")
                    sql4 &= ",HCD =  " & rs3("tb1_HCD")
                    sql4 &= ",DIV =  " & rs3("tb1_DIV")
                    sql4 &= ",CHKKEY =  '" & SqlTextConv(rs3("tb1_CHKKEY")) & "'"
                    ' Because + binds tighter than &, the nine Decimal values are added first and
                    ' only the total is appended to the text.
                    sql4 &= ",J2201 =  " & tmp_tbl1_J204101 + tmp_tbl1_J204102 + tmp_tbl1_J204103 + tmp_tbl1_J204104 + tmp_tbl1_J204105 + tmp_tbl1_J204106 + tmp_tbl1_J204107 + tmp_tbl1_J204108 + tmp_tbl1_J204109
                    sql4 &= ",J2205 =  " & tmp_tbl1_J204501 + tmp_tbl1_J204502 + tmp_tbl1_J204503 + tmp_tbl1_J204504 + tmp_tbl1_J204505 + tmp_tbl1_J204506 + tmp_tbl1_J204507 + tmp_tbl1_J204508 + tmp_tbl1_J204509
                    sql4 &= " where PKSEQ = " & rs3("tb1_PKSEQ") & ";"

                    Call db.ExecuteSql(sql4)

                End While

            End If

            J06011Z更51 = True

            ' Exit Function inside the Try still runs the Finally, so the reader is disposed on
            ' success as well as on error.
            Exit Function

        Catch ex As Exception
            ' Keeps the original exception as InnerException and puts the method name in front of
            ' its message, so the caller can tell which step failed.
            Throw New Exception("J06011Z更51 " & ex.Message, ex)
        Finally
            If rs3 IsNot Nothing Then rs3.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' For each matching JISY07011 row, counts the JISY07WK rows with the same NENDO, TCD and HCD
    ''' and sets SEL to 1 when the count is below 10, otherwise 0. For example, 9 work rows give SEL
    ''' = 1 and 10 give SEL = 0. JISY07WK should already hold the rows from J06011更31.
    ''' </summary>
    Public Function J06011Z更24(ByVal gikbn1 As Integer) As Boolean
        'J06011Z更24:処方箋集中率

        Dim rs2 As OdbcDataReader = Nothing

        J06011Z更24 = False

        Dim sql2 As String
        Dim sql3 As String

        sql2 = "select "
        sql2 &= " tb1.PKSEQ as tb1_PKSEQ"
        sql2 &= ",tb1.NENDO as tb1_NENDO"
        sql2 &= ",tb1.TCD as tb1_TCD"
        sql2 &= ",tb1.HCD as tb1_HCD"
        sql2 &= ",tb1.SEL as tb1_SEL"
        sql2 &= " from JISY07011 as tb1"

        ' Same year, prefecture, gikbn1, HCD and DIV 02 filter as in J06011Z更51.
        sql2 &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " _
            & " TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD) " _
            & " = 1 " _
            & " and   " & gikbn1.ToString & "= 1)) " _
            & " and  tb1.HCD between 300 and 887 " _
            & " and  tb1.DIV = 02 "

        Try
            rs2 = db.ExecuteSql2(sql2)

            If rs2.HasRows = True Then

                While rs2.Read

                    Dim riCount As Decimal

                    ' The condition quotes NENDO as text and puts TCD and HCD in as bare numbers,
                    ' the same way the JISY07WK insert writes them.
                    riCount = Refer2("JISY07WK", "count(NENDO) as cnt", "NENDO = '" & rs2("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs2("tb1_TCD") & " And " & "HCD" & " = " & rs2("tb1_HCD"), "")

                    sql3 = "UPDATE JISY07011 SET "
                    ' The threshold is strict: exactly 10 work rows counts as enough and clears
                    ' SEL.
                    sql3 &= " SEL =  " & If(riCount < 10, "1", "0")
                    sql3 &= " where PKSEQ = " & rs2("tb1_PKSEQ") & ";"

                    Call db.ExecuteSql(sql3)

                End While

            End If

            J06011Z更24 = True

            Exit Function

        Catch ex As Exception
            Throw New Exception("J06011Z更24 " & ex.Message, ex)
        Finally
            If rs2 IsNot Nothing Then rs2.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Removes every row of the year and prefecture that J06011Z更24 marked with SEL = 1. Unlike the
    ''' selects, the delete does not filter by HCD range, DIV or gikbn1, so a SEL = 1 row under any
    ''' HCD of that prefecture is removed.
    ''' </summary>
    Public Function J06011Z更25(ByVal gikbn1 As Integer) As Boolean
        J06011Z更25 = False
        'J06011Z更25:下準備作成条件に該当しないデータの削除


        Dim riki1 As String

        riki1 = "  Delete From JISY07011 as tb1 "
        riki1 &= "  where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'" _
            & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
            & " and tb1.SEL = 1"

        Try
            Call db.ExecuteSql(riki1)
            ' True is set only after ExecuteSql returns without throwing; a failed delete reaches
            ' the caller as the wrapped exception.
            J06011Z更25 = True

        Catch ex As Exception
            Throw New Exception("J06011Z更25 " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Empties JISY07WK, then copies each qualifying JISY08F31 row into it, one insert per source
    ''' row. A row qualifies when J0010 is not empty, DIV is 01–18, and J0011 is nonzero either on
    ''' the row itself or on its partner row with DIV 18 higher.
    ''' </summary>
    Public Function J06011更31(ByVal gikbn1 As Integer) As Boolean
        'J06011更31:基データ作成(要介護５・後期高齢者・生保・一負)

        Dim rs10 As OdbcDataReader = Nothing

        J06011更31 = False

        'データ削除
        db.ExecuteSql("Delete From JISY07WK")

        Dim sql10 As String
        Dim sqlWK1 As String

        sql10 = "select "
        sql10 &= " tb1.NENDO as tb1_NENDO"
        sql10 &= ",tb1.TUKI as tb1_TUKI"
        sql10 &= ",tb1.TCD as tb1_TCD"
        sql10 &= ",tb1.HCD as tb1_HCD"
        sql10 &= ",tb1.DIV as tb1_DIV"
        sql10 &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql10 &= ",tb1.J0001 as tb1_J0001"
        sql10 &= ",tb1.J0002 as tb1_J0002"
        sql10 &= ",tb1.J0003 as tb1_J0003"
        sql10 &= ",tb1.J0004 as tb1_J0004"
        sql10 &= ",tb1.J0010 as tb1_J0010"
        sql10 &= ",tb1.J0011 as tb1_J0011"
        sql10 &= ",tb1.J0014 as tb1_J0014"
        sql10 &= ",tb1.J0017 as tb1_J0017"
        sql10 &= " from JISY08F31 as tb1"

        ' The partner subquery pairs DIV 03 with DIV 21 for the same NENDO, TCD and HCD. Because
        ' of the OR, a row with J0011 = 0 is still copied when its partner's J0011 is nonzero.
        sql10 &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " _
            & " TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD) " _
            & " = 1 " _
            & " and   " & gikbn1.ToString & "= 1)) " _
            & " and  tb1.J0010<>'' " _
            & " and  tb1.HCD between 300 and 887 " _
            & " and  tb1.DIV between 01 and 18 " _
            & " and  (tb1.J0011<>0 " _
            & " or  ( (select J0011 from JISY08F31 where " _
            & " NENDO = tb1.NENDO " _
            & " and  TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD " _
            & " and  DIV = tb1.DIV+18) " _
            & "<>0)) "

        Try
            rs10 = db.ExecuteSql2(sql10)

            If rs10.HasRows = True Then

                While rs10.Read

                    ' Columns and values line up by position: J0010 goes into J0040, the computed
                    ' total into J0041, J0017 into J0044, and J0042 and J0045 get 0.
                    sqlWK1 = "insert into JISY07WK("
                    sqlWK1 &= "  NENDO"
                    sqlWK1 &= " ,TUKI"
                    sqlWK1 &= " ,TCD"
                    sqlWK1 &= " ,HCD"
                    sqlWK1 &= " ,DIV"
                    sqlWK1 &= " ,CHKKEY"
                    sqlWK1 &= " ,J0001"
                    sqlWK1 &= " ,J0002"
                    sqlWK1 &= " ,J0003"
                    sqlWK1 &= " ,J0004"
                    sqlWK1 &= " ,J0040"
                    sqlWK1 &= " ,J0041"
                    sqlWK1 &= " ,J0042"
                    sqlWK1 &= " ,J0044"
                    sqlWK1 &= " ,J0045"
                    sqlWK1 &= ")"
                    sqlWK1 &= " values("
                    sqlWK1 &= " '" & rs10("tb1_NENDO") & "'"
                    ' TUKI keeps a database null as SQL null. The other text columns go through
                    ' SqlTextConv and turn null into ''.
                    sqlWK1 &= "," & IIf(IsDBNull(rs10("tb1_TUKI")), "null", "'" & SqlTextConv(rs10("tb1_TUKI")) & "'")
                    ' TCD and HCD are appended unquoted, so they are written as numbers; DIV and
                    ' the J000x codes are quoted text.
                    sqlWK1 &= "," & rs10("tb1_TCD").ToString
                    sqlWK1 &= "," & rs10("tb1_HCD").ToString
                    sqlWK1 &= ",'" & SqlTextConv(rs10("tb1_DIV")) & "'"
                    sqlWK1 &= ",'" & SqlTextConv(rs10("tb1_CHKKEY")) & "'"
                    sqlWK1 &= ",'" & SqlTextConv(rs10("tb1_J0001")) & "'"
                    sqlWK1 &= ",'" & SqlTextConv(rs10("tb1_J0002")) & "'"
                    sqlWK1 &= ",'" & SqlTextConv(rs10("tb1_J0003")) & "'"
                    sqlWK1 &= ",'" & SqlTextConv(rs10("tb1_J0004")) & "'"
                    sqlWK1 &= ",'" & SqlTextConv(rs10("tb1_J0010")) & "'"
                    ' J0041 is (J0011 − J0014) of this row plus the same difference that Refer2
                    ' reads from the DIV + 18 partner row. For example, a row with 5 − 1 and a
                    ' partner with 3 − 0 gives 7. The arithmetic is done before the & joins it to
                    ' the statement.
                    sqlWK1 &= "," & rs10("tb1_J0011") - rs10("tb1_J0014") + Refer2("JISY08F31", "J0011-J0014", "NENDO = '" & rs10("tb1_NENDO") & "' And TCD = " & rs10("tb1_TCD") & " And HCD = " & rs10("tb1_HCD") & " And DIV = " & rs10("tb1_DIV") + 18, "") + 0
                    sqlWK1 &= ",0"
                    ' J0017 plus 0 is appended as a quoted value for J0044.
                    sqlWK1 &= ",'" & rs10("tb1_J0017") + 0 & "'"
                    sqlWK1 &= ",0"
                    sqlWK1 &= ");"

                    db.ExecuteSql(sqlWK1)

                End While

            End If

            J06011更31 = True

            Exit Function

        Catch ex As Exception
            Throw New Exception("J06011更31 " & ex.Message, ex)
        Finally
            ' The Finally disposes the reader on every path, including the Exit Function above and
            ' rethrown errors.
            If rs10 IsNot Nothing Then rs10.Dispose()
        End Try
    End Function

End Class
