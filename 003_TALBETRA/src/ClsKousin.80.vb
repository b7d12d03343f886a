' Rebuilds the work table JISY07WK from JISY08F21C, then ranks its rows. J060124更21 empties
' JISY07WK and inserts one row per qualifying JISY08F21C record for the selected year, prefecture
' and insurers. Each inserted row gets J0041 and J0041SORT, computed by adding figures from the
' row itself and from its DIV+18 counterpart, with extra lookups through Refer2. J060123更ST then
' reads JISY07WK back in HCD order, highest J0041SORT first, and overwrites each row's DIV with
' its rank in that order. Both methods share the connection object db and return True or throw.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsKousin
    ' 作成日 2021/01/20
    ' J060-1-23更新作成
    Public Function J060123更ST() As Boolean

        Dim DB_READER As OdbcDataReader = Nothing
        ' The function never returns False on failure, because every exception is rethrown from
        ' the Catch; callers get True or an exception.
        J060123更ST = False

        Dim strSQL As String
        ' These hold the previous row's TCD and HCD for group-break detection. intCNT starts at 0,
        ' so the first row is always numbered 1 even if its key were 0/0.
        Dim ChkTCD As Integer = 0
        Dim ChkHCD As Integer = 0
        Dim intCNT As Integer = 0

        '更新項目プロパティの設定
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
        ' The ORDER BY fixes the ranking. Within one HCD, rows come out by J0041SORT descending
        ' with J0001 breaking ties, so rank 1 is the largest J0041SORT.
        strSQL += " order by tb1.HCD,tb1.J0041SORT desc,tb1.J0001;"

        Try
            ' SQL実行
            DB_READER = db.ExecuteSql2(strSQL)
            Dim strSQL2 As String
            If DB_READER.HasRows = True Then
                While DB_READER.Read()
                    ' A change in either TCD or HCD restarts numbering. For example, HCD 301 rows
                    ' with J0041SORT 900, 500, 100 get DIV 1, 2, 3, and the next HCD starts again
                    ' at 1. Rows are sorted by HCD only, so different TCD values under one HCD
                    ' would also reset the counter whenever they alternate.
                    If ChkTCD <> DB_READER("tb1_TCD") Or _
                       ChkHCD <> DB_READER("tb1_HCD") Then
                        ChkTCD = DB_READER("tb1_TCD")
                        ChkHCD = DB_READER("tb1_HCD")
                        intCNT = 1
                    Else
                        intCNT = intCNT + 1
                    End If
                    strSQL2 = "UPDATE JISY07WK SET "
                    strSQL2 = strSQL2 + " DIV =  " & intCNT
                    ' CHKKEY is the only key used to pick the row. Every row sharing a CHKKEY
                    ' value receives the same DIV, the one set last. Embedded quotes are doubled
                    ' so the value stays a valid SQL literal.
                    strSQL2 += " where CHKKEY ='" & Replace(DB_READER("tb1_CHKKEY") & "", "'", "''") & "';"
                    db.ExecuteSql(strSQL2)

                End While
            End If
            J060123更ST = True

        Catch ex As Exception
            '20160526
            Throw New Exception("J060123更ST " & ex.Message, ex)
        Finally
            '終了処理
            If DB_READER IsNot Nothing Then
                ' The reader is disposed whether the loop completed or threw.
                DB_READER.Dispose()
            End If
        End Try
    End Function
    ' J060-1-24更新作成
    Public Function J060124更21(ByVal gikbn1 As Integer) As Boolean

        Dim DB_READER As OdbcDataReader = Nothing
        J060124更21 = False

        'J0010更新項目テーブルの削除
        db.ExecuteSql("Delete From JISY07WK")

        'J0010更新項目プロパティの設定
        Dim strSQL As String
        ' JISY07WK was cleared just above, outside the Try, so a failure in that delete propagates
        ' without the method-name prefix and leaves the reader untouched.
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
        strSQL += " from JISY08F21C as tb1"
        ' The gikbn1 flag chooses the insurer set. With 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
        ' taken. With 1, every insurer whose 保険者マスタ.SEL is 1 is taken. Any other value matches no
        ' row. A row also qualifies when its own J0011 is zero, as long as the row at DIV+18 for
        ' the same year, TCD and HCD has a nonzero J0011.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or " & _
                        "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  " & _
                                                         "and  HCD = tb1.HCD)  = 1 " & _
                        " and   " & gikbn1.ToString & "= 1))" & _
                "  and  tb1.J0010<>''" & _
                "  and  tb1.HCD between 300 and 887" & _
                "  and  tb1.DIV between 01 and 18" & _
                "  and  (tb1.J0011<>0 " & _
                " or  ( (select J0011 from JISY08F21C where  NENDO = tb1.NENDO " & _
                                                      " and  TCD = tb1.TCD " & _
                                                      " and  HCD = tb1.HCD " & _
                                                      " and  DIV = tb1.DIV+18) <>0)) "

        Try
            ' SQL実行
            DB_READER = db.ExecuteSql2(strSQL)
            Dim strSQL2 As String
            If DB_READER.HasRows = True Then
                While DB_READER.Read()
                    ' Each source row becomes one JISY07WK row. Its DIV keeps the source value
                    ' here and is overwritten with a rank if J060123更ST runs afterwards.
                    strSQL2 = "insert into JISY07WK("
                    strSQL2 += "  NENDO"
                    strSQL2 += " ,TUKI"
                    strSQL2 += " ,TCD"
                    strSQL2 += " ,HCD"
                    strSQL2 += " ,DIV"
                    strSQL2 += " ,CHKKEY"
                    strSQL2 += " ,J0001"
                    strSQL2 += " ,J0002"
                    strSQL2 += " ,J0003"
                    strSQL2 += " ,J0004"
                    strSQL2 += " ,J0040"
                    strSQL2 += " ,J0041"
                    strSQL2 += " ,J0042"
                    strSQL2 += " ,J0044"
                    strSQL2 += " ,J0045"
                    strSQL2 += " ,J0341"
                    strSQL2 += " ,J0345"
                    strSQL2 += " ,J0641"
                    strSQL2 += " ,J0645"
                    strSQL2 += " ,J0041SORT"
                    strSQL2 += ")"
                    ' J0040 is filled from the source J0010. J0041 adds two Refer2 lookups of
                    ' J0011-J0014 on JISY08KF721 with KBN '722A', one for DIV and one for DIV+18.
                    ' J0044 is J0017 forced numeric by adding 0. J0042 and the J03xx/J06xx columns
                    ' are always 0.
                    strSQL2 += " values("
                    'NENDO
                    strSQL2 += " '" & Replace(DB_READER("tb1_NENDO") & "", "'", "''") & "'"
                    'TUKI
                    strSQL2 += "," & IIf(IsDBNull(DB_READER("tb1_TUKI")), "null", "'" & Replace(DB_READER("tb1_TUKI") & "", "'", "''") & "'")
                    'TCD
                    strSQL2 += "," & DB_READER("tb1_TCD").ToString
                    'HCD
                    strSQL2 += "," & DB_READER("tb1_HCD").ToString
                    'DIV
                    strSQL2 += ",'" & Replace(DB_READER("tb1_DIV") & "", "'", "''") & "'"
                    'CHKKEY
                    strSQL2 += ",'" & Replace(DB_READER("tb1_CHKKEY") & "", "'", "''") & "'"
                    'J0001
                    strSQL2 += ",'" & Replace(DB_READER("tb1_J0001") & "", "'", "''") & "'"
                    'J0002
                    strSQL2 += ",'" & Replace(DB_READER("tb1_J0002") & "", "'", "''") & "'"
                    'J0003
                    strSQL2 += ",'" & Replace(DB_READER("tb1_J0003") & "", "'", "''") & "'"
                    'J0004
                    strSQL2 += ",'" & Replace(DB_READER("tb1_J0004") & "", "'", "''") & "'"
                    'J0040
                    strSQL2 += ",'" & Replace(DB_READER("tb1_J0010") & "", "'", "''") & "'"
                    'J0041
                    strSQL2 += "," & CStr(
                        CDec(Refer2("JISY08KF721", "J0011-J0014",
                              "NENDO = '" & Replace(DB_READER("tb1_NENDO") & "", "'", "''") & "' And TCD = " & DB_READER("tb1_TCD") & " And HCD = " & DB_READER("tb1_HCD") & " And DIV = " & DB_READER("tb1_DIV") &
                              " And KBN = '722A'", "")) +
                        CDec(Refer2("JISY08KF721", "J0011-J0014",
                              "NENDO = '" & Replace(DB_READER("tb1_NENDO") & "", "'", "''") & "' And TCD = " & DB_READER("tb1_TCD") & " And HCD = " & DB_READER("tb1_HCD") & " And DIV = " & DB_READER("tb1_DIV") + 18 &
                              " And KBN = '722A'", "")) + 0
                        )
                    'J0042
                    strSQL2 += ",0"
                    'J0044
                    strSQL2 += ",'" & DB_READER("tb1_J0017") + 0 & "'"
                    'J0045
                    strSQL2 += ",0"
                    'J0341
                    strSQL2 += ",0"
                    'J0345
                    strSQL2 += ",0"
                    'J0641
                    strSQL2 += ",0"
                    'J0645
                    strSQL2 += ",0"
                    'J0041SORT
                    strSQL2 += "," & (DB_READER("tb1_J0011") - DB_READER("tb1_J0014") + CDec(Refer2("JISY08F21C", "J0011-J0014",
                                   "NENDO = '" & Replace(DB_READER("tb1_NENDO") & "", "'", "''") & "' And TCD = " & DB_READER("tb1_TCD") & " And HCD = " & DB_READER("tb1_HCD") & " And DIV = " & DB_READER("tb1_DIV") + 18, "")) + 0)
                    ' In the Refer2 conditions, + binds tighter than &, so DIV+18 is added
                    ' numerically before concatenation. DIV 5 produces "DIV = 23", not "DIV =
                    ' 518". J0041SORT is this row's J0011 minus J0014 plus the same difference
                    ' looked up for the DIV+18 row.
                    strSQL2 += ");"
                    ' Each insert is sent while the reader is still open. The whole set is built
                    ' row by row, with no batching and no transaction shown.
                    db.ExecuteSql(strSQL2)

                End While
            End If
            J060124更21 = True

        Catch ex As Exception
            '20160526
            Throw New Exception("J060124更21 " & ex.Message, ex)
        Finally
            '終了処理
            If DB_READER IsNot Nothing Then
                ' The reader is released here even if an insert fails partway, but rows already
                ' inserted stay in JISY07WK.
                DB_READER.Dispose()
            End If
        End Try
    End Function

End Class
