' Builds and renumbers rows in the work table JISY07WK by sending SQL strings through the shared
' db object. J06001Z更21 reads JISY08F21F rows for the year, prefecture and insurer numbers held in
' globals. It copies each qualifying row into JISY07WK with DIV moved up by 30, merging in an
' amount from that row's partner at DIV+30. J060124更ST rewrites DIV in every JISY07WK row as a
' running number inside each TCD/HCD group. Both methods wrap any failure in a new exception whose
' message starts with the method name, and QuoteTextDbNull escapes the text values placed into the
' SQL.
Imports System.Data.Odbc

Partial Public Class ClsKousin
#Region "60124更"
    Public Function J060124更ST() As Boolean
        Dim rs As OdbcDataReader = Nothing
        J060124更ST = False
        Dim strSQL As String
        Dim strUPD As String
        ' The keys start at 0. If the first row has TCD and HCD both 0, it falls to the Else
        ' branch and gets 0+1 = 1, so numbering still starts at 1.
        Dim intKEY_TCD As Integer = 0
        Dim intKEY_HCD As Integer = 0
        Dim intDIV As Integer = 0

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
        strSQL &= ",tb1.J0040 as tb1_J0040"
        strSQL &= ",tb1.J0041 as tb1_J0041"
        strSQL &= ",tb1.J0042 as tb1_J0042"
        strSQL &= ",tb1.J0044 as tb1_J0044"
        strSQL &= ",tb1.J0045 as tb1_J0045"
        strSQL &= ",tb1.J0341 as tb1_J0341"
        strSQL &= ",tb1.J0345 as tb1_J0345"
        strSQL &= ",tb1.J0641 as tb1_J0641"
        strSQL &= ",tb1.J0645 as tb1_J0645"
        strSQL &= ",tb1.J0041SORT as tb1_J0041SORT"
        strSQL &= " from JISY07WK as tb1"
        ' This order sets the numbering. Within each HCD, the row with the highest J0041SORT gets
        ' DIV 1, and ties are ordered by J0001.
        strSQL &= " order by tb1.HCD,tb1.J0041SORT desc,tb1.J0001;"

        Try
            rs = db.ExecuteSql2(strSQL)
            If rs.HasRows() = True Then
                Do While rs.Read
                    ' A change in either key restarts the count. For example, rows with (TCD,HCD)
                    ' of (13,5), (13,5), (13,7) get DIV 1, 2, 1.
                    If intKEY_TCD <> rs("tb1_TCD") Or intKEY_HCD <> rs("tb1_HCD") Then
                        intKEY_TCD = rs("tb1_TCD")
                        intKEY_HCD = rs("tb1_HCD")
                        intDIV = 1
                    Else
                        intDIV = intDIV + 1
                    End If

                    strUPD = "UPDATE JISY07WK SET "
                    strUPD &= " DIV =  " & intDIV
                    ' The row is found by CHKKEY alone, so every row sharing a CHKKEY ends up with
                    ' the last DIV written for it.
                    strUPD += " where CHKKEY ='" & QuoteTextDbNull(rs("tb1_CHKKEY")) & "';"
                    db.ExecuteSql(strUPD)
                Loop
            End If
            ' True is returned only after every update has run, and also when the table is empty.
            J060124更ST = True
        Catch ex As Exception
            Throw New Exception("J060124更ST " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try
    End Function
#End Region
#Region "６０－１－２１、２２更新（２１ＦＩＬＥ部分）"
    Public Function J06001Z更21(gikbn1 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        J06001Z更21 = False
        Dim strSQL As String
        Dim strINS As String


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
        strSQL &= " from JISY08F21F as tb1"
        ' With gikbn1 = 0, only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With 1, every insurer whose
        ' 保険者マスタ SEL is 1 is taken. Any other value matches no rows. A row is kept only when DIV
        ' is 1–30 and either its own J0011 or that of its DIV+30 partner is nonzero.
        strSQL &= "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" _
                        & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                        & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " _
                        & " TCD = tb1.TCD " _
                        & " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " _
                        & " and  tb1.J0010<>''  and  tb1.HCD between 001 and 299" _
                        & "  and  tb1.DIV between 01 and 30" _
                        & "  and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F21F where  NENDO = tb1.NENDO " _
                        & " and  TCD = tb1.TCD " _
                        & " and  HCD = tb1.HCD " _
                        & " and  DIV = tb1.DIV+30) <>0)) "

        Try
            rs = db.ExecuteSql2(strSQL)
            If rs.HasRows() = True Then
                Do While rs.Read
                    strINS = "insert into JISY07WK("
                    strINS &= "  NENDO"
                    strINS &= " ,TUKI"
                    strINS &= " ,TCD"
                    strINS &= " ,HCD"
                    strINS &= " ,DIV"
                    strINS &= " ,CHKKEY"
                    strINS &= " ,J0001"
                    strINS &= " ,J0002"
                    strINS &= " ,J0003"
                    strINS &= " ,J0004"
                    strINS &= " ,J0040"
                    strINS &= " ,J0041"
                    strINS &= " ,J0042"
                    strINS &= " ,J0044"
                    strINS &= " ,J0045"
                    strINS &= ")"
                    strINS &= " values("
                    strINS += " '" + QuoteTextDbNull(rs("tb1_NENDO")) + "'"
                    ' A null TUKI is written as SQL null instead of an empty quoted string.
                    strINS += "," + IIf(IsDBNull(rs("tb1_TUKI")), "null", "'" & QuoteTextDbNull(rs("tb1_TUKI")) & "'")
                    strINS &= "," & rs("tb1_TCD").ToString
                    strINS &= "," & rs("tb1_HCD").ToString
                    strINS &= "," & (rs("tb1_DIV") + 30).ToString
                    ' The new key is the first 15 characters of the old key plus the shifted DIV,
                    ' so DIV 7 gives the old prefix followed by "37". A key shorter than 15
                    ' characters makes Substring throw, which is caught and rethrown below.
                    strINS &= ",'" & QuoteTextDbNull(rs("tb1_CHKKEY").ToString.Substring(0, 15)) & (rs("tb1_DIV") + 30).ToString & "'"
                    strINS += ",'" + QuoteTextDbNull(rs("tb1_J0001")) + "'"
                    strINS += ",'" + QuoteTextDbNull(rs("tb1_J0002")) + "'"
                    strINS += ",'" + QuoteTextDbNull(rs("tb1_J0003")) + "'"
                    strINS += ",'" + QuoteTextDbNull(rs("tb1_J0004")) + "'"
                    strINS += ",'" + QuoteTextDbNull(rs("tb1_J0010")) + "'"
                    ' J0041 is this row's J0011−J0014 plus the same difference that Refer2 reads
                    ' from the partner row at DIV+30. For example, 500−100 plus a partner's 200−50
                    ' gives 550. J0042 and J0045 are set to 0, and J0044 copies J0017.
                    strINS &= "," & ((rs("tb1_J0011") - rs("tb1_J0014")) + Refer2("JISY08F21F", "J0011-J0014", "NENDO = '" & QuoteTextDbNull(rs("tb1_NENDO")) & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & (rs("tb1_DIV") + 30), "")).ToString
                    strINS &= ",0"
                    strINS &= "," & rs("tb1_J0017").ToString
                    strINS &= ",0"
                    strINS &= ");"
                    db.ExecuteSql(strINS)
                Loop
            End If
            J06001Z更21 = True
        Catch ex As Exception
            Throw New Exception("J06001Z更21 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' DBNull becomes an empty string, then each single quote is doubled so the value can sit
    ''' inside a quoted SQL literal; for example, a'b becomes a''b.
    ''' </summary>
    Private Shared Function QuoteTextDbNull(value As Object) As String
        Dim s As String = If(IsDBNull(value), "", CStr(value))
        Return s.Replace("'", "''")
    End Function
#End Region
End Class
