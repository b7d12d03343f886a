' Fills and prunes the JISY07011 rows for the year gﾈﾝﾄﾞ and the TCD gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The first two
' methods select rows in one of two ways: when gikbn1 is 0 they take only HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and
' when gikbn1 is 1 they take every HCD whose 保険者マスタ SEL is 1. J060113Z更23 copies each joined
' JISY07WK row (DIV 10 to 18) into one of nine numbered column slots of its DIV 10 JISY07011 row
' and derives the product columns. J060113Z更24 sets JISY07011.SEL from the count of JISY07WK rows,
' and J060113Z更25 deletes the rows whose SEL is 1, so 更25 acts on the flags that 更24 leaves. On
' failure each method rethrows the error with its own name prefixed, so a caller sees an exception
' rather than a False result.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class ClsKousin

    ''' <summary>
    ''' A gikbn1 other than 0 or 1 makes both OR branches false, so no rows are selected and the
    ''' method returns True without updating anything.
    ''' </summary>
    Function J060113Z更23(gikbn1 As Integer) As Boolean
        Dim dc As OdbcDataReader = Nothing
        J060113Z更23 = False

        Dim sql = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J200101 as tb1_J200101"
        sql &= ",tb1.J200102 as tb1_J200102"
        sql &= ",tb1.J200103 as tb1_J200103"
        sql &= ",tb1.J200104 as tb1_J200104"
        sql &= ",tb1.J200105 as tb1_J200105"
        sql &= ",tb1.J200106 as tb1_J200106"
        sql &= ",tb1.J200107 as tb1_J200107"
        sql &= ",tb1.J200108 as tb1_J200108"
        sql &= ",tb1.J200109 as tb1_J200109"
        sql &= ",tb1.J200201 as tb1_J200201"
        sql &= ",tb1.J200202 as tb1_J200202"
        sql &= ",tb1.J200203 as tb1_J200203"
        sql &= ",tb1.J200204 as tb1_J200204"
        sql &= ",tb1.J200205 as tb1_J200205"
        sql &= ",tb1.J200206 as tb1_J200206"
        sql &= ",tb1.J200207 as tb1_J200207"
        sql &= ",tb1.J200208 as tb1_J200208"
        sql &= ",tb1.J200209 as tb1_J200209"
        sql &= ",tb1.J200301 as tb1_J200301"
        sql &= ",tb1.J200302 as tb1_J200302"
        sql &= ",tb1.J200303 as tb1_J200303"
        sql &= ",tb1.J200304 as tb1_J200304"
        sql &= ",tb1.J200305 as tb1_J200305"
        sql &= ",tb1.J200306 as tb1_J200306"
        sql &= ",tb1.J200307 as tb1_J200307"
        sql &= ",tb1.J200308 as tb1_J200308"
        sql &= ",tb1.J200309 as tb1_J200309"
        sql &= ",tb1.J200401 as tb1_J200401"
        sql &= ",tb1.J200402 as tb1_J200402"
        sql &= ",tb1.J200403 as tb1_J200403"
        sql &= ",tb1.J200404 as tb1_J200404"
        sql &= ",tb1.J200405 as tb1_J200405"
        sql &= ",tb1.J200406 as tb1_J200406"
        sql &= ",tb1.J200407 as tb1_J200407"
        sql &= ",tb1.J200408 as tb1_J200408"
        sql &= ",tb1.J200409 as tb1_J200409"
        sql &= ",tb1.J204001 as tb1_J204001"
        sql &= ",tb1.J204002 as tb1_J204002"
        sql &= ",tb1.J204003 as tb1_J204003"
        sql &= ",tb1.J204004 as tb1_J204004"
        sql &= ",tb1.J204005 as tb1_J204005"
        sql &= ",tb1.J204006 as tb1_J204006"
        sql &= ",tb1.J204007 as tb1_J204007"
        sql &= ",tb1.J204008 as tb1_J204008"
        sql &= ",tb1.J204009 as tb1_J204009"
        sql &= ",tb1.J204101 as tb1_J204101"
        sql &= ",tb1.J204102 as tb1_J204102"
        sql &= ",tb1.J204103 as tb1_J204103"
        sql &= ",tb1.J204104 as tb1_J204104"
        sql &= ",tb1.J204105 as tb1_J204105"
        sql &= ",tb1.J204106 as tb1_J204106"
        sql &= ",tb1.J204107 as tb1_J204107"
        sql &= ",tb1.J204108 as tb1_J204108"
        sql &= ",tb1.J204109 as tb1_J204109"
        sql &= ",tb1.J204401 as tb1_J204401"
        sql &= ",tb1.J204402 as tb1_J204402"
        sql &= ",tb1.J204403 as tb1_J204403"
        sql &= ",tb1.J204404 as tb1_J204404"
        sql &= ",tb1.J204405 as tb1_J204405"
        sql &= ",tb1.J204406 as tb1_J204406"
        sql &= ",tb1.J204407 as tb1_J204407"
        sql &= ",tb1.J204408 as tb1_J204408"
        sql &= ",tb1.J204409 as tb1_J204409"
        sql &= ",tb1.J204501 as tb1_J204501"
        sql &= ",tb1.J204502 as tb1_J204502"
        sql &= ",tb1.J204503 as tb1_J204503"
        sql &= ",tb1.J204504 as tb1_J204504"
        sql &= ",tb1.J204505 as tb1_J204505"
        sql &= ",tb1.J204506 as tb1_J204506"
        sql &= ",tb1.J204507 as tb1_J204507"
        sql &= ",tb1.J204508 as tb1_J204508"
        sql &= ",tb1.J204509 as tb1_J204509"
        sql &= ",tb1.J234101 as tb1_J234101"
        sql &= ",tb1.J234102 as tb1_J234102"
        sql &= ",tb1.J234103 as tb1_J234103"
        sql &= ",tb1.J234104 as tb1_J234104"
        sql &= ",tb1.J234105 as tb1_J234105"
        sql &= ",tb1.J234106 as tb1_J234106"
        sql &= ",tb1.J234107 as tb1_J234107"
        sql &= ",tb1.J234108 as tb1_J234108"
        sql &= ",tb1.J234109 as tb1_J234109"
        sql &= ",tb1.J234501 as tb1_J234501"
        sql &= ",tb1.J234502 as tb1_J234502"
        sql &= ",tb1.J234503 as tb1_J234503"
        sql &= ",tb1.J234504 as tb1_J234504"
        sql &= ",tb1.J234505 as tb1_J234505"
        sql &= ",tb1.J234506 as tb1_J234506"
        sql &= ",tb1.J234507 as tb1_J234507"
        sql &= ",tb1.J234508 as tb1_J234508"
        sql &= ",tb1.J234509 as tb1_J234509"
        sql &= ",tb1.J264101 as tb1_J264101"
        sql &= ",tb1.J264102 as tb1_J264102"
        sql &= ",tb1.J264103 as tb1_J264103"
        sql &= ",tb1.J264104 as tb1_J264104"
        sql &= ",tb1.J264105 as tb1_J264105"
        sql &= ",tb1.J264106 as tb1_J264106"
        sql &= ",tb1.J264107 as tb1_J264107"
        sql &= ",tb1.J264108 as tb1_J264108"
        sql &= ",tb1.J264109 as tb1_J264109"
        sql &= ",tb1.J264501 as tb1_J264501"
        sql &= ",tb1.J264502 as tb1_J264502"
        sql &= ",tb1.J264503 as tb1_J264503"
        sql &= ",tb1.J264504 as tb1_J264504"
        sql &= ",tb1.J264505 as tb1_J264505"
        sql &= ",tb1.J264506 as tb1_J264506"
        sql &= ",tb1.J264507 as tb1_J264507"
        sql &= ",tb1.J264508 as tb1_J264508"
        sql &= ",tb1.J264509 as tb1_J264509"
        sql &= ",tb2.DIV as tb2_DIV"
        sql &= ",tb2.J0001 as tb2_J0001"
        sql &= ",tb2.J0002 as tb2_J0002"
        sql &= ",tb2.J0003 as tb2_J0003"
        sql &= ",tb2.J0004 as tb2_J0004"
        sql &= ",tb2.J0040 as tb2_J0040"
        sql &= ",tb2.J0041 as tb2_J0041"
        sql &= ",tb2.J0044 as tb2_J0044"
        sql &= ",tb2.J0341 as tb2_J0341"
        sql &= ",tb2.J0641 as tb2_J0641"
        sql &= " from JISY07011 as tb1"
        ' The query returns one reader row per matching tb2 row. Because each tb2 DIV writes its
        ' own slot, tb2 rows with different DIV values fill different columns of the same tb1 row.
        sql &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) and  tb1.NENDO = tb2.NENDO" & _
        "  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb2.DIV >= 10  and  tb2.DIV <= 18  and  tb1.DIV = 10"

        '「JISY07011」を料金集計ワークに更新する。

        Try
            Dim strUpdate As String


            ' Each UPDATE is sent while this reader is still open, one statement per row read.
            dc = db.ExecuteSql2(sql)
            If dc.HasRows Then
                Do While dc.Read   '更新
                    Dim t As Decimal
                    Dim K As Decimal
                    Dim E1 As Decimal
                    Dim E2 As Decimal


                    ' Under Option Strict Off these reader values are converted implicitly to
                    ' Decimal. K is passed through cm.Round once, so the three products below all
                    ' use the same factor.
                    t = dc("tb2_J0041")
                    K = cm.Round(CDec(dc("tb2_J0044")), 4, 0)
                    E1 = dc("tb2_J0341")
                    E2 = dc("tb2_J0641")


                    strUpdate = "UPDATE JISY07011 SET "

                    ' The key columns and CHKKEY are written back with the values just read, so
                    ' they keep their current contents.
                    strUpdate &= " NENDO =  '" & dc("tb1_NENDO") & "'"
                    strUpdate &= ",TCD =  " & dc("tb1_TCD") & ""
                    strUpdate &= ",HCD =  " & dc("tb1_HCD") & ""
                    strUpdate &= ",DIV =  " & dc("tb1_DIV") & ""
                    strUpdate &= ",CHKKEY =  '" & dc("tb1_CHKKEY") & "'"

                    Dim i As Integer  ''WKのDIVは10-18

                    ' The slot number comes from the tb2 DIV: DIV 10 gives i = 1, formatted "01",
                    ' and DIV 18 gives 9 ("09"). So DIV 12 writes J200103, J204103 and so on,
                    ' matching the 01 to 09 column sets read above.
                    i = dc("tb2_DIV") - 9
                    ' The text values have each single quote doubled so that the value stays
                    ' inside its SQL string literal.
                    strUpdate &= ",J2001" & i.ToString("d2") & "='" & dc("tb2_J0001").ToString().Replace("'", "''") & "'"
                    strUpdate &= ",J2002" & i.ToString("d2") & "='" & dc("tb2_J0002").ToString().Replace("'", "''") & "'"
                    strUpdate &= ",J2003" & i.ToString("d2") & "='" & dc("tb2_J0003").ToString().Replace("'", "''") & "'"
                    strUpdate &= ",J2004" & i.ToString("d2") & "='" & dc("tb2_J0004").ToString().Replace("'", "''") & "'"
                    strUpdate &= ",J2040" & i.ToString("d2") & "='" & dc("tb2_J0040").ToString().Replace("'", "''") & "'"
                    strUpdate &= ",J2041" & i.ToString("d2") & "=" & t
                    strUpdate &= ",J2044" & i.ToString("d2") & "=" & K
                    ' Each product column holds the source amount times K, passed through
                    ' cm.Round. For example, t = 1200 and K = 1.2345 give 1481.4 before that call.
                    strUpdate &= ",J2045" & i.ToString("d2") & "=" & cm.Round(t * K, 0, 1)
                    strUpdate &= ",J2341" & i.ToString("d2") & "=" & E1
                    strUpdate &= ",J2345" & i.ToString("d2") & "=" & cm.Round(E1 * K, 0, 1)
                    strUpdate &= ",J2641" & i.ToString("d2") & "=" & E2
                    strUpdate &= ",J2645" & i.ToString("d2") & "=" & cm.Round(E2 * K, 0, 1)


                    ' Each statement targets only the tb1 row that was read, by its PKSEQ.
                    strUpdate &= " where PKSEQ = " & dc("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strUpdate)
                Loop
            End If

            ' This line is reached only after every reader row has been updated.
            J060113Z更23 = True

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J060113Z更23 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success and the failure path.
            If dc IsNot Nothing Then dc.Dispose()
        End Try

    End Function


    Function J060113Z更24(gikbn1 As Integer) As Boolean

        Dim dc As OdbcDataReader = Nothing
        J060113Z更24 = False

        Dim strSQL = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.SEL as tb1_SEL"
        strSQL &= " from JISY07011 as tb1"
        ' This uses the same year, TCD and gikbn1 filter as J060113Z更23, further limited to HCD
        ' 300 to 887 and DIV 10. There is no join, so rows that have no JISY07WK match are still
        ' visited.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " & _
        " and  tb1.HCD between 300 and 887  and  tb1.DIV = 10 "

        'NENDO - TCD = @ NENDO And @ TCD のクエリを投げる

        Try
            Dim strUpdate As String

            Dim RecCnt As Decimal
            dc = db.ExecuteSql2(strSQL)
            If dc.HasRows Then
                Do While dc.Read   '更新
                    '１レコード取得

                    RecCnt = Refer2("JISY07WK", "count(NENDO) as cnt", "NENDO" & " = '" & dc("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dc("tb1_TCD") & " And " & "HCD" & " = " & dc("tb1_HCD"), "")
                    strUpdate = "UPDATE JISY07011 SET "
                    ' A count of 9 sets SEL to 1 and a count of 10 sets it to 0. Rows with an HCD
                    ' outside 300 to 887 are not touched and keep their previous SEL.
                    strUpdate &= " SEL =  " & If(RecCnt < 10, 1, 0)
                    strUpdate &= " where PKSEQ = " & dc("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strUpdate)

                Loop
            End If
            J060113Z更24 = True

        Catch ex As Exception
            Throw New Exception("J060113Z更24 " & ex.Message, ex)
        Finally
            If dc IsNot Nothing Then dc.Dispose()
        End Try
    End Function

    Function J060113Z更25(gikbn1 As Integer) As Boolean

        J060113Z更25 = False
        Dim strSQL = "  Delete From JISY07011 as tb1 "
        ' The delete covers every HCD for the year and TCD, so it removes all rows that any
        ' earlier run flagged with SEL = 1. This SEL is the JISY07011 column, not the 保険者マスタ one
        ' used in the filters above.
        strSQL &= "  where tb1.NENDO ='" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " and tb1.SEL = 1"
        Try
            db.ExecuteSql(strSQL)
            ' True is set only after the delete has run without an exception.
            J060113Z更25 = True
        Catch ex As Exception
            Throw New Exception("J060113Z更25 " & ex.Message, ex)
        End Try
    End Function

End Class
