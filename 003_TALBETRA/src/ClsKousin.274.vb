' Rebuilds the JISY07WK work table for one fiscal year and prefecture code, then ranks its rows.
' J060121更21 must run first: it empties JISY07WK, copies qualifying JISY08F21C rows into it, fills
' amount columns from JISY08KF721 and from each row's partner row at DIV+18, and stores a sort
' total in J0041SORT. J060121更ST then reads the work table back by HCD and descending J0041SORT,
' and rewrites DIV as a 1-based rank within each TCD/HCD group. Both functions use the shared db
' connection, return True on success and rethrow any failure with the function name prefixed to
' the message.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Math
Imports System.Data.Odbc

Partial Public Class ClsKousin
#Region " 月次処理 "
#Region " 訪問指導 (介護) "
#Region " バージョン更新(V20.12.1).1 "
    '**********************************************************************************
    '* 関数名     : J060121更21
    '* 機能       : バージョン更新(V20.12.1).1
    '* 機能説明   : 
    '* 戻り値     : 
    '* 備考       : 
    '**********************************************************************************
    Public Function J060121更21(gikbn1 As Integer) As Boolean
        Dim reader As OdbcDataReader = Nothing
        ' The result stays False until every row has been inserted; on any error the exception is
        ' rethrown instead of returning False.
        J060121更21 = False
        Dim strSQL As String
        Dim strbuf As String

        ''データ削除
        Call db.ExecuteSql("Delete From JISY07WK")
        ' JISY07WK has just been emptied, so after this function it holds only the rows selected
        ' here, and a rerun replaces rows rather than appending them.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"

        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0002 as tb1_J0002"
        strSQL = strSQL & ",tb1.J0003 as tb1_J0003"
        strSQL = strSQL & ",tb1.J0004 as tb1_J0004"

        ' J0010 is read only to be copied into the J0040 column of the work table.
        strSQL = strSQL & ",tb1.J0010 as tb1_J0010"                                    '' 19.03.28

        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & " from JISY08F21C as tb1"
        ' When gikbn1 is 0, only the insurer Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches; when it is 1, every insurer
        ' of the prefecture whose 保険者マスタ SEL is 1 matches; any other value matches nothing. Only
        ' base rows with DIV 1 to 18 are taken, each paired with the row at DIV+18. A row is kept
        ' if its own J0011 or its partner's J0011 is non-zero. For example, DIV 5 with J0011 = 0
        ' is still kept when DIV 23 has J0011 = 120.
        strSQL = strSQL & "  where tb1.NENDO =  '" & Me.gﾈﾝﾄﾞ & "' " _
                        & " and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                        & " and  ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                        & " and   " & gikbn1.ToString & " = 0) " _
                        & "or ( (select SEL from 保険者マスタ where " _
                        & " TCD = tb1.TCD " _
                        & " and  HCD = tb1.HCD) " _
                        & " = 1  and   " & gikbn1.ToString & "= 1)) " _
                        & " and  tb1.J0010<>''  and  tb1.HCD between 300 and 887 " _
                        & " and  tb1.DIV between 01 and 18 " _
                        & " and  (tb1.J0011<>0 " _
                        & " or  ( (select J0011 from JISY08F21C where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) "

        Try
            reader = db.ExecuteSql2(strSQL)

            If reader.HasRows = True Then

                ' Builds and executes one INSERT into JISY07WK for each selected row.
                While reader.Read
                    strbuf = "insert into JISY07WK("
                    strbuf = strbuf & "  NENDO"
                    strbuf = strbuf & " ,TUKI"
                    strbuf = strbuf & " ,TCD"
                    strbuf = strbuf & " ,HCD"
                    strbuf = strbuf & " ,DIV"
                    strbuf = strbuf & " ,CHKKEY"
                    strbuf = strbuf & " ,J0001"
                    strbuf = strbuf & " ,J0002"
                    strbuf = strbuf & " ,J0003"
                    strbuf = strbuf & " ,J0004"
                    strbuf = strbuf & " ,J0040"
                    strbuf = strbuf & " ,J0041"
                    strbuf = strbuf & " ,J0042"
                    strbuf = strbuf & " ,J0044"
                    strbuf = strbuf & " ,J0045"
                    strbuf = strbuf & " ,J0341"
                    strbuf = strbuf & " ,J0345"
                    strbuf = strbuf & " ,J0641"
                    strbuf = strbuf & " ,J0645"
                    strbuf = strbuf & " ,J0041SORT"
                    strbuf = strbuf & ")"
                    strbuf = strbuf & " values("

                    strbuf = strbuf & " '" & SqlText(reader("tb1_NENDO")) & "'"
                    ' A null TUKI is written as SQL null; the other text fields are quoted after
                    ' passing through SqlText.
                    strbuf = strbuf & "," & IIf(IsDBNull(reader("tb1_TUKI")) = True, "null", "'" & SqlText(reader("tb1_TUKI")) & "'")
                    ' TCD and HCD are written unquoted as numbers, while DIV and CHKKEY are
                    ' quoted.
                    strbuf = strbuf & "," & reader("tb1_TCD").ToString
                    strbuf = strbuf & "," & reader("tb1_HCD").ToString
                    strbuf = strbuf & ",'" & SqlText(reader("tb1_DIV")) & "'"
                    strbuf = strbuf & ",'" & SqlText(reader("tb1_CHKKEY")) & "'"
                    strbuf = strbuf & ",'" & SqlText(reader("tb1_J0001")) & "'"
                    strbuf = strbuf & ",'" & SqlText(reader("tb1_J0002")) & "'"
                    strbuf = strbuf & ",'" & SqlText(reader("tb1_J0003")) & "'"
                    strbuf = strbuf & ",'" & SqlText(reader("tb1_J0004")) & "'"
                    ' The value of J0010 fills the J0040 column listed above.
                    strbuf = strbuf & ",'" & SqlText(reader("tb1_J0010")) & "'"
                    ' J0041 is the sum of two JISY08KF721 lookups of J0011-J0014 with KBN 7221:
                    ' one for this DIV and one for DIV+18. For DIV 3, the lookups read DIV 3 and
                    ' DIV 21.
                    strbuf = strbuf & "," & (CDec(Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(reader("tb1_NENDO")) & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = " & reader("tb1_DIV") & " And KBN = '7221'", "")) + CDec(Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(reader("tb1_NENDO")) & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = " & (reader("tb1_DIV") + 18) & " And KBN = '7221'", "")) + 0)
                    ' J0042 is written as zero, and so are J0045, J0345 and J0645 below.
                    strbuf = strbuf & ",0"
                    ' Because + binds tighter than &, J0017 is added to 0 before it is
                    ' concatenated, so J0044 receives J0017 as a number inside quotes.
                    strbuf = strbuf & ",'" & reader("tb1_J0017") + 0 & "'"
                    strbuf = strbuf & ",0"
                    ' J0341 uses the same two-lookup sum as J0041, with KBN 7222.
                    strbuf = strbuf & "," & (CDec(Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(reader("tb1_NENDO")) & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = " & reader("tb1_DIV") & " And KBN = '7222'", "")) + CDec(Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(reader("tb1_NENDO")) & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = " & (reader("tb1_DIV") + 18) & " And KBN = '7222'", "")) + 0)
                    strbuf = strbuf & ",0"
                    ' J0641 uses the same two-lookup sum, with KBN 7223.
                    strbuf = strbuf & "," & (CDec(Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(reader("tb1_NENDO")) & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = " & reader("tb1_DIV") & " And KBN = '7223'", "")) + CDec(Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(reader("tb1_NENDO")) & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = " & (reader("tb1_DIV") + 18) & " And KBN = '7223'", "")) + 0)
                    strbuf = strbuf & ",0"
                    ' J0041SORT is this row's J0011 minus J0014, plus J0011-J0014 from the
                    ' JISY08F21C partner row at DIV+18. For example, J0011 = 500 and J0014 = 200
                    ' with a partner value of 100 gives 400.
                    strbuf = strbuf & "," & ((reader("tb1_J0011") - reader("tb1_J0014")) + Refer2("JISY08F21C", "J0011-J0014", "NENDO = '" & SqlText(reader("tb1_NENDO")) & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = " & (reader("tb1_DIV") + 18), "") + 0)
                    strbuf = strbuf & ");"
                    Call db.ExecuteSql(strbuf)

                End While

            End If

            ' Reached only when the select and all inserts have succeeded, including the case
            ' where no rows matched.
            J060121更21 = True
        Catch ex As Exception

            ' Keeps the original exception as the inner exception and prefixes the function name
            ' for the caller.
            Throw New Exception("J060121更21 " & ex.Message, ex)

        Finally

            ' The reader is disposed whether the loop finished or threw.
            If reader IsNot Nothing Then reader.Dispose()

        End Try

    End Function
    '**********************************************************************************
    '* 関数名     : J060121更ST
    '* 機能       : バージョン更新(V20.12.1).1
    '* 機能説明   : 
    '* 戻り値     : 
    '* 備考       : 
    '**********************************************************************************
    Public Function J060121更ST() As Boolean
        Dim reader As OdbcDataReader = Nothing
        J060121更ST = False
        Dim strSQL As String
        Dim strbuf As String
        Dim TCD As Integer
        Dim HCD As Integer
        Dim DIV As Integer

        ' Zero values make the first row always start a new group, because rows from J060121更21
        ' have HCD between 300 and 887.
        TCD = 0
        HCD = 0
        DIV = 0

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"

        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0002 as tb1_J0002"
        strSQL = strSQL & ",tb1.J0003 as tb1_J0003"
        strSQL = strSQL & ",tb1.J0004 as tb1_J0004"

        strSQL = strSQL & ",tb1.J0040 as tb1_J0040"
        strSQL = strSQL & ",tb1.J0041 as tb1_J0041"
        strSQL = strSQL & ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL & ",tb1.J0044 as tb1_J0044"
        strSQL = strSQL & ",tb1.J0045 as tb1_J0045"
        strSQL = strSQL & ",tb1.J0341 as tb1_J0341"
        strSQL = strSQL & ",tb1.J0345 as tb1_J0345"
        strSQL = strSQL & ",tb1.J0641 as tb1_J0641"
        strSQL = strSQL & ",tb1.J0645 as tb1_J0645"
        strSQL = strSQL & ",tb1.J0041SORT as tb1_J0041SORT"

        strSQL = strSQL & " from JISY07WK as tb1"
        ' The order sets the ranking: within each HCD, the largest J0041SORT comes first, and ties
        ' are broken by J0001. TCD is not in the sort, which is enough when the table was filled
        ' by J060121更21, since all its rows share one TCD.
        strSQL = strSQL & " order by tb1.HCD,tb1.J0041SORT desc,tb1.J0001;"

        Try
            reader = db.ExecuteSql2(strSQL)

            If reader.HasRows = True Then

                While reader.Read

                    ' A change of TCD or HCD restarts numbering at 1. For example, HCD 301 with
                    ' sort totals 900, 400 and 400 gets DIV 1, 2 and 3, and the next HCD starts
                    ' again at 1.
                    If TCD <> reader("tb1_TCD") Or HCD <> reader("tb1_HCD") Then

                        TCD = reader("tb1_TCD")
                        HCD = reader("tb1_HCD")
                        DIV = 1

                    Else

                        DIV = DIV + 1

                    End If

                    strbuf = "UPDATE JISY07WK SET "
                    strbuf = strbuf & " DIV =  " & DIV

                    ' The update is keyed only by CHKKEY, so every JISY07WK row sharing that
                    ' CHKKEY receives this DIV.
                    strbuf = strbuf & " where CHKKEY ='" & SqlText(reader("tb1_CHKKEY")) & "';"
                    Call db.ExecuteSql(strbuf)

                End While

            End If

            ' Set only after every row has been renumbered; failures are rethrown in the same way
            ' as in J060121更21.
            J060121更ST = True
        Catch ex As Exception

            Throw New Exception("J060121更ST " & ex.Message, ex)

        Finally

            If reader IsNot Nothing Then reader.Dispose()

        End Try

    End Function

#End Region
#End Region
#End Region
End Class
