' Builds and renumbers work rows in JISY07WK through the db connection. J060114Z更21 reads
' qualifying JISY08F21F rows for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and inserts one JISY07WK row for each,
' moving DIV up by 30 and filling J0041SORT. J060114更ST reads JISY07WK ordered on HCD and
' J0041SORT descending and rewrites DIV as a running number within each run of TCD and HCD, so its
' numbering covers only rows already inserted. Both methods either return True or throw an
' exception whose message starts with the method name.
Option Explicit On
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal; Convert.ToString
    ''' turns Nothing or DBNull into an empty string.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    Public Function J060114更ST() As Boolean
        Dim ODR As OdbcDataReader = Nothing
        Dim returnCd As Boolean = False
        Dim strSQL As String
        Dim strUpdate As String
        ' wTCD and wHCD hold the previous row's keys and wDIV the number last given; starting at 0
        ' still gives the first row DIV 1 on either branch.
        Dim wTCD As Integer = 0
        Dim wHCD As Integer = 0
        Dim wDIV As Integer = 0

        ' Preset to False, but every path either reaches the True assignment or throws, so callers
        ' see True or an exception.
        J060114更ST = returnCd

        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0002 as tb1_J0002"
        strSQL += ",tb1.J0003 as tb1_J0003"
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0040 as tb1_J0040"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0044 as tb1_J0044"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += ",tb1.J0341 as tb1_J0341"
        strSQL += ",tb1.J0345 as tb1_J0345"
        strSQL += ",tb1.J0641 as tb1_J0641"
        strSQL += ",tb1.J0645 as tb1_J0645"
        strSQL += ",tb1.J0041SORT as tb1_J0041SORT"
        strSQL += " from JISY07WK as tb1"
        ' This order decides the numbering: within one HCD the row with the largest J0041SORT gets
        ' DIV 1, and ties fall to J0001.
        strSQL += " order by tb1.HCD,tb1.J0041SORT desc,tb1.J0001;"

        Try

            ODR = db.ExecuteSql2(strSQL)

            If ODR.HasRows Then
                While ODR.Read

                    ' A new run starts whenever TCD or HCD differs from the previous row, so rows
                    ' with HCD 301, 301, 302 get DIV 1, 2, 1. Since the order is by HCD alone,
                    ' rows sharing an HCD restart at 1 each time TCD changes between neighbours.
                    If wTCD <> ODR("tb1_TCD") Or wHCD <> ODR("tb1_HCD") Then
                        wTCD = CInt(ODR("tb1_TCD"))
                        wHCD = CInt(ODR("tb1_HCD"))
                        wDIV = 1
                    Else
                        wDIV += 1
                    End If

                    strUpdate = "UPDATE JISY07WK SET "
                    strUpdate += " DIV =  " & wDIV
                    ' Rows are matched by CHKKEY, so rows sharing a CHKKEY all end with the DIV
                    ' given to the last of them read.
                    strUpdate += " where CHKKEY =" & "'" & EscapeSqlText(ODR("tb1_CHKKEY")) & "';"
                    db.ExecuteSql(strUpdate)
                End While
            End If

            returnCd = True

        Catch ex As Exception
            ' The original failure is kept as the inner exception, and Finally still disposes the
            ' reader.
            Throw New Exception("J060114更ST " & ex.Message, ex)
        Finally
            If ODR IsNot Nothing Then
                ODR.Dispose()
            End If
        End Try

        J060114更ST = returnCd
    End Function

    '給付費請求書兼明細書（訪問看護療養費用）
    Public Function J060114Z更21(ByVal gikbn1 As Integer) As Boolean
        Dim ODR As OdbcDataReader = Nothing
        Dim returnCd As Boolean = False
        Dim strSQL As String
        Dim strInsert As String

        J060114Z更21 = returnCd

        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0002 as tb1_J0002"
        strSQL += ",tb1.J0003 as tb1_J0003"
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0010 as tb1_J0010"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += " from JISY08F21F as tb1"
        ' With gikbn1 = 0 only HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is read; with 1, every HCD whose 保険者マスタ row has
        ' SEL = 1; any other value matches nothing. Rows also need non-empty J0010, HCD 300 to 887
        ' and DIV 1 to 30, and either their own J0011 or that of their DIV+30 row must be
        ' non-zero.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ _
            & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString _
            & "= 1))  and  tb1.J0010<>''  and  tb1.HCD between 300 and 887  and  tb1.DIV between 01 and 30  and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F21F where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)) "

        Try

            ODR = db.ExecuteSql2(strSQL)

            If ODR.HasRows Then
                While ODR.Read
                    strInsert = "insert into JISY07WK("
                    strInsert += "  NENDO"
                    strInsert += " ,TUKI"
                    strInsert += " ,TCD"
                    strInsert += " ,HCD"
                    strInsert += " ,DIV"
                    strInsert += " ,CHKKEY"
                    strInsert += " ,J0001"
                    strInsert += " ,J0002"
                    strInsert += " ,J0003"
                    strInsert += " ,J0004"
                    strInsert += " ,J0040"
                    strInsert += " ,J0041"
                    strInsert += " ,J0042"
                    strInsert += " ,J0044"
                    strInsert += " ,J0045"
                    strInsert += " ,J0341"
                    strInsert += " ,J0345"
                    strInsert += " ,J0641"
                    strInsert += " ,J0645"
                    strInsert += " ,J0041SORT"
                    strInsert += ")"
                    strInsert += " values("
                    strInsert += " '" & EscapeSqlText(ODR("tb1_NENDO")) & "'"
                    ' A DBNull TUKI is written as SQL null, anything else as quoted text.
                    strInsert += "," & IIf(IsDBNull(ODR("tb1_TUKI")) = True, "null", "'" & EscapeSqlText(ODR("tb1_TUKI")) & "'")
                    strInsert += "," & ODR("tb1_TCD").ToString
                    strInsert += "," & ODR("tb1_HCD").ToString
                    ' The copy is stored at DIV+30, so a source DIV of 5 becomes '35'.
                    strInsert += ",'" & ODR("tb1_DIV") + 30 & "'"
                    ' The key keeps the first 15 characters of the source CHKKEY and appends the
                    ' new DIV, such as those 15 characters followed by 35. A key shorter than 15
                    ' characters makes Substring throw, which ends the loop through the Catch.
                    strInsert += ",'" & EscapeSqlText(ODR("tb1_CHKKEY").ToString().Substring(0, 15)) & ODR("tb1_DIV") + 30 & "'"
                    strInsert += ",'" & EscapeSqlText(ODR("tb1_J0001")) & "'"
                    strInsert += ",'" & EscapeSqlText(ODR("tb1_J0002")) & "'"
                    strInsert += ",'" & EscapeSqlText(ODR("tb1_J0003")) & "'"
                    strInsert += ",'" & EscapeSqlText(ODR("tb1_J0004")) & "'"
                    strInsert += ",'" & EscapeSqlText(ODR("tb1_J0010")) & "'"
                    ' J0041 comes from two Refer2 lookups of J0011-J0014 in JISY08KF721 with KBN
                    ' '721AZ', one at this DIV and one at DIV+30.
                    strInsert += "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & EscapeSqlText(ODR("tb1_NENDO")) & "' And TCD = " & ODR("tb1_TCD") & " And HCD = " & ODR("tb1_HCD") & " And DIV = " & ODR("tb1_DIV") & " And KBN = '721AZ'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & EscapeSqlText(ODR("tb1_NENDO")) & "' And TCD = " & ODR("tb1_TCD") & " And HCD = " & ODR("tb1_HCD") & " And DIV = " & ODR("tb1_DIV") + 30 & " And KBN = '721AZ'", "") + 0
                    strInsert += ",0"
                    ' J0044 takes J0017; the other amount columns start at 0.
                    strInsert += ",'" & ODR("tb1_J0017") + 0 & "'"
                    strInsert += ",0"
                    strInsert += ",0"
                    strInsert += ",0"
                    strInsert += ",0"
                    strInsert += ",0"
                    ' J0041SORT is this row's J0011 minus J0014 combined with the Refer2 lookup of
                    ' J0011-J0014 for its DIV+30 row in JISY08F21F; J060114更ST orders on it
                    ' descending.
                    strInsert += "," & ODR("tb1_J0011") - ODR("tb1_J0014") + Refer2("JISY08F21F", "J0011-J0014", "NENDO = '" & EscapeSqlText(ODR("tb1_NENDO")) & "' And TCD = " & ODR("tb1_TCD") & " And HCD = " & ODR("tb1_HCD") & " And DIV = " & ODR("tb1_DIV") + 30, "") + 0
                    strInsert += ")" & ";"
                    db.ExecuteSql(strInsert)

                End While
            End If

            returnCd = True

        Catch ex As Exception
            Throw New Exception("J060114Z更21 " & ex.Message, ex)
        Finally
            If ODR IsNot Nothing Then
                ODR.Dispose()
            End If
        End Try

        J060114Z更21 = returnCd
    End Function

End Class
