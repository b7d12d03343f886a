' Builds and ranks a work table. J060111更11 empties JISY07WK and refills it with one row for each
' qualifying JISY08F121 row for the year gﾈﾝﾄﾞ and TCD gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Each new row combines the
' source row with its partner at DIV+30 and with JISY08KF711 amounts looked up by KBN. J060111更ST
' then reads that same table back, ordered by HCD and by J0041SORT descending, and rewrites DIV as
' a running 1-based position within each TCD/HCD group. Both send their SQL through db, return
' True when they finish, and rethrow any failure prefixed with their own name.
Imports System.Data.Odbc
Partial Public Class ClsKousin

    '''更１・１
    Public Function J060111更11(ByVal gikbn1 As Integer) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String
        Dim strSQL2 As String

        ' The work table is cleared first, so after this call it holds only the rows this call
        ' inserts, and J060111更ST reads exactly those.
        db.ExecuteSql("Delete From JISY07WK")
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
        strSQL &= ",tb1.J0017 as tb1_J0017"
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0014 as tb1_J0014"

        strSQL &= " from JISY08F121 as tb1"
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL &= " and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        strSQL &= " and  ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " "
        ' gikbn1 picks the HCD filter: 0 keeps only the single HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every
        ' HCD whose 保険者マスタ row has SEL = 1; any other value matches neither branch, so nothing is
        ' inserted.
        strSQL &= " and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1)) "
        strSQL &= " and  tb1.J0010<>'' "
        strSQL &= " and  tb1.HCD between 300 and 887 "
        strSQL &= " and  tb1.DIV between 01 and 30 "
        ' A row with J0011 = 0 still qualifies when its paired row at DIV+30 has a nonzero J0011,
        ' e.g. DIV 12 is kept if DIV 42 has J0011 = 5.
        strSQL &= " and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F121 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)) "

        Try
            dr = CType(db.ExecuteSql2(strSQL), OdbcDataReader)

            If dr.HasRows = True Then
                While dr.Read = True
                    strSQL2 = "insert into JISY07WK("
                    strSQL2 &= "  NENDO"
                    strSQL2 &= " ,TUKI"
                    strSQL2 &= " ,TCD"
                    strSQL2 &= " ,HCD"
                    strSQL2 &= " ,DIV"
                    strSQL2 &= " ,CHKKEY"
                    strSQL2 &= " ,J0001"
                    strSQL2 &= " ,J0002"
                    strSQL2 &= " ,J0003"
                    strSQL2 &= " ,J0004"
                    strSQL2 &= " ,J0040"
                    strSQL2 &= " ,J0041"
                    strSQL2 &= " ,J0042"
                    strSQL2 &= " ,J0044"
                    strSQL2 &= " ,J0045"
                    strSQL2 &= " ,J0341"
                    strSQL2 &= " ,J0345"
                    strSQL2 &= " ,J0641"
                    strSQL2 &= " ,J0645"
                    strSQL2 &= " ,J0041SORT"
                    strSQL2 &= ")"
                    strSQL2 &= " values("
                    ' Text values are quoted with embedded apostrophes doubled, while TCD and HCD
                    ' are written unquoted as numbers.
                    strSQL2 &= " '" & dr!tb1_NENDO.ToString().Replace("'", "''") & "'"
                    ' A database null in TUKI is written as SQL null rather than as an empty
                    ' quoted string.
                    strSQL2 &= "," & IIf(IsDBNull(dr!tb1_TUKI), "null", "'" & dr!tb1_TUKI.ToString().Replace("'", "''") & "'")
                    strSQL2 &= "," & dr!tb1_TCD.ToString()
                    strSQL2 &= "," & dr!tb1_HCD.ToString()
                    strSQL2 &= ",'" & dr!tb1_DIV.ToString().Replace("'", "''") & "'"
                    strSQL2 &= ",'" & dr!tb1_CHKKEY.ToString().Replace("'", "''") & "'"
                    strSQL2 &= ",'" & dr!tb1_J0001.ToString().Replace("'", "''") & "'"
                    strSQL2 &= ",'" & dr!tb1_J0002.ToString().Replace("'", "''") & "'"
                    strSQL2 &= ",'" & dr!tb1_J0003.ToString().Replace("'", "''") & "'"
                    strSQL2 &= ",'" & dr!tb1_J0004.ToString().Replace("'", "''") & "'"
                    ' J0040 in the work table takes the source column J0010.
                    strSQL2 &= ",'" & dr!tb1_J0010.ToString().Replace("'", "''") & "'"
                    ' J0041 combines the JISY08KF711 J0011-J0014 figures for KBN 7111 on this DIV
                    ' and on DIV+30. Because + binds tighter than &, the two lookups are combined
                    ' before being appended, and in the condition DIV + 30 is evaluated before
                    ' concatenation, giving DIV = 35 for DIV 5.
                    strSQL2 &= "," & Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & dr!tb1_NENDO & "' And TCD = " & dr!tb1_TCD & " And HCD = " & dr!tb1_HCD & " And DIV = " & dr!tb1_DIV & " And KBN = '7111'", "") + Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & dr!tb1_NENDO & "' And TCD = " & dr!tb1_TCD & " And HCD = " & dr!tb1_HCD & " And DIV = " & dr!tb1_DIV + 30 & " And KBN = '7111'", "") + 0
                    strSQL2 &= ",0"
                    ' J0044 carries J0017 + 0, and the addition happens before the quotes are
                    ' attached.
                    strSQL2 &= ",'" & dr!tb1_J0017 + 0 & "'"
                    strSQL2 &= ",0"
                    ' J0341 and J0641 repeat the J0041 lookup with KBN 7112 and 7113, and the
                    ' columns between them are set to 0.
                    strSQL2 &= "," & Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & dr!tb1_NENDO & "' And TCD = " & dr!tb1_TCD & " And HCD = " & dr!tb1_HCD & " And DIV = " & dr!tb1_DIV & " And KBN = '7112'", "") + Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & dr!tb1_NENDO & "' And TCD = " & dr!tb1_TCD & " And HCD = " & dr!tb1_HCD & " And DIV = " & dr!tb1_DIV + 30 & " And KBN = '7112'", "") + 0
                    strSQL2 &= ",0"
                    strSQL2 &= "," & Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & dr!tb1_NENDO & "' And TCD = " & dr!tb1_TCD & " And HCD = " & dr!tb1_HCD & " And DIV = " & dr!tb1_DIV & " And KBN = '7113'", "") + Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & dr!tb1_NENDO & "' And TCD = " & dr!tb1_TCD & " And HCD = " & dr!tb1_HCD & " And DIV = " & dr!tb1_DIV + 30 & " And KBN = '7113'", "") + 0
                    strSQL2 &= ",0"

                    ' J0041SORT is this row's J0011 - J0014 plus the same difference from its
                    ' DIV+30 partner in JISY08F121, e.g. 500 - 100 + (80 - 30) = 450; J060111更ST
                    ' orders by it descending.
                    strSQL2 &= "," & dr!tb1_J0011 - dr!tb1_J0014 + Refer2("JISY08F121", "J0011-J0014", "NENDO = '" & dr!tb1_NENDO & "' And TCD = " & dr!tb1_TCD & " And HCD = " & dr!tb1_HCD & " And DIV = " & dr!tb1_DIV + 30, "") + 0
                    strSQL2 &= ");"

                    db.ExecuteSql(strSQL2)
                End While
            End If

            Return True
        Catch ex As Exception
            Throw New Exception("J060111更11 " & ex.Message, ex)
        Finally
            ' Disposing in Finally releases the reader whether the loop ends normally or throws.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function
    Public Function J060111更ST() As Boolean
        Dim strSQL As String
        Dim strSQL2 As String
        Dim wTCD As Integer = 0
        Dim wHCD As Integer = 0
        Dim wDIV As Integer = 0
        Dim dr As OdbcDataReader = Nothing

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
        ' This order decides the ranking: within each HCD, a higher J0041SORT comes first and
        ' J0001 breaks ties.
        strSQL &= " order by tb1.HCD,tb1.J0041SORT desc,tb1.J0001;"

        Try

            dr = CType(db.ExecuteSql2(strSQL), OdbcDataReader)

            If dr.HasRows = True Then
                While dr.Read = True

                    ' A change of TCD or HCD restarts the count at 1. The first row always gets 1,
                    ' because wDIV starts at 0 and the Else branch would add 1. For example, HCD
                    ' 301 rows with J0041SORT 500, 200 and 200 get DIV 1, 2 and 3, and the next
                    ' HCD starts again at 1.
                    If wTCD <> dr!tb1_TCD Or wHCD <> dr!tb1_HCD Then
                        wTCD = dr!tb1_TCD
                        wHCD = dr!tb1_HCD
                        wDIV = 1
                    Else
                        wDIV += 1
                    End If

                    strSQL2 = "UPDATE JISY07WK SET "
                    strSQL2 &= " DIV =  " & wDIV
                    ' Each row is found again by CHKKEY, so that key is what ties the new DIV to
                    ' the row just read.
                    strSQL2 &= " where CHKKEY ='" & dr!tb1_CHKKEY & "';"

                    db.ExecuteSql(strSQL2)

                End While
            End If

            Return True
        Catch ex As Exception
            Throw New Exception("J060111更ST " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function
End Class
