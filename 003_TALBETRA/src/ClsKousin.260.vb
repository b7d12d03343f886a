' Fills the report work table JISY07WK from JISY08F31. The method empties the table, reads the
' qualifying JISY08F31 rows for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and inserts one work row for each row it
' reads. Each work row copies the key and text columns and builds its amount columns from Refer2
' lookups that pair the row's DIV with DIV+18. All statements go through db: ExecuteSql runs the
' delete and each insert, and ExecuteSql2 opens the reader, which stays open while the inserts
' run.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

#Region " 帳票データ抽出 "
    '
    '   機能： 帳票用データを抽出する
    '
    '  引数： gikbn1 0=指定保険者 1=選択保険者
    '
    ' 戻り値： 正常終了時 True
    '
    '  備考： 
    '
    Public Function J060111更31(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so that the Finally block can dispose the reader even when
        ' ExecuteSql2 itself throws.
        Dim OdbcReader As OdbcDataReader = Nothing
        ' The result becomes True only after every selected row has been inserted; an error inside
        ' the Try is rethrown rather than returned as False.
        J060111更31 = False

        ' Clears the work table so that each run replaces, rather than adds to, the earlier
        ' contents. This runs before the Try, so an error here is not wrapped with the method
        ' name.
        db.ExecuteSql("Delete From JISY07WK")

        Dim Sql As String

        '***** データの読み込み *****
        Sql = "select "
        ' Each column gets a tb1_ alias, and the insert loop reads the values back by these alias
        ' names.
        Sql = Sql & " tb1.NENDO" & " as tb1_NENDO"
        Sql = Sql & ",tb1.TUKI" & " as tb1_TUKI"
        Sql = Sql & ",tb1.TCD" & " as tb1_TCD"
        Sql = Sql & ",tb1.HCD" & " as tb1_HCD"
        Sql = Sql & ",tb1.DIV" & " as tb1_DIV"
        Sql = Sql & ",tb1.CHKKEY" & " as tb1_CHKKEY"
        Sql = Sql & ",tb1.J0001" & " as tb1_J0001"
        Sql = Sql & ",tb1.J0002" & " as tb1_J0002"
        Sql = Sql & ",tb1.J0003" & " as tb1_J0003"
        Sql = Sql & ",tb1.J0004" & " as tb1_J0004"
        Sql = Sql & ",tb1.J0010" & " as tb1_J0010"
        Sql = Sql & ",tb1.J0017" & " as tb1_J0017"
        Sql = Sql & ",tb1.J0011" & " as tb1_J0011"
        Sql = Sql & ",tb1.J0014" & " as tb1_J0014"
        Sql = Sql & " from JISY08F31 as tb1"
        ' gikbn1 is placed literally into the SQL. With 0, only HCD = gﾎｹﾝｼｬﾊﾞﾝｼｬﾊﾞﾝｺﾞｳ is kept;
        ' with 1, only insurers whose SEL in 保険者マスタ is 1 are kept; any other value makes both
        ' branches false, so no rows are selected. Rows also need a non-empty J0010, HCD from 300
        ' to 887 and DIV from 1 to 18. They also need a nonzero J0011 on either the row itself or
        ' its partner at DIV+18. For example, DIV 3 with J0011 = 0 is still kept when the DIV 21
        ' row has J0011 = 500.
        Sql = Sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                                                               "  and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or " & _
                                                               "(" & " (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & _
                                                               " and " & " HCD = tb1.HCD) " & " = 1 " & " and   " & gikbn1.ToString() & "= 1)) " & _
                                                               " and  tb1.J0010<>'' " & _
                                                               " and  tb1.HCD between 300 and 887 " & _
                                                               " and  tb1.DIV between 01 and 18 " & _
                                                               " and  (tb1.J0011<>0 " & _
                                                               " or  ( " & "(select J0011 from JISY08F31 where " & _
                                                               " NENDO = tb1.NENDO " & _
                                                               " and  TCD = tb1.TCD " & _
                                                               " and  HCD = tb1.HCD " & _
                                                               " and  DIV = tb1.DIV+18) <>0)) "


        Try
            ' The reader is opened over the select above and stays open while each insert is sent
            ' through db.ExecuteSql.
            OdbcReader = db.ExecuteSql2(Sql)

            ' When no rows match, nothing is inserted, JISY07WK stays empty and the method still
            ' returns True.
            If OdbcReader.HasRows = True Then
                Dim Sqlins As String
                '***** データの読み込み *****
                While OdbcReader.Read
                    ' The column list is fixed, and the values appended below must follow the same
                    ' order, one value for each column.
                    Sqlins = "insert into JISY07WK("
                    Sqlins = Sqlins & "  NENDO"
                    Sqlins = Sqlins & " ,TUKI"
                    Sqlins = Sqlins & " ,TCD"
                    Sqlins = Sqlins & " ,HCD"
                    Sqlins = Sqlins & " ,DIV"
                    Sqlins = Sqlins & " ,CHKKEY"
                    Sqlins = Sqlins & " ,J0001"
                    Sqlins = Sqlins & " ,J0002"
                    Sqlins = Sqlins & " ,J0003"
                    Sqlins = Sqlins & " ,J0004"
                    Sqlins = Sqlins & " ,J0040"
                    Sqlins = Sqlins & " ,J0041"
                    Sqlins = Sqlins & " ,J0042"
                    Sqlins = Sqlins & " ,J0044"
                    Sqlins = Sqlins & " ,J0045"
                    Sqlins = Sqlins & " ,J0341"
                    Sqlins = Sqlins & " ,J0345"
                    Sqlins = Sqlins & " ,J0641"
                    Sqlins = Sqlins & " ,J0645"
                    Sqlins = Sqlins & " ,J0041SORT"
                    Sqlins = Sqlins & ")"
                    Sqlins = Sqlins & " values("
                    ' NENDO, DIV and CHKKEY are quoted as text, while a null TUKI is written as
                    ' the SQL keyword null instead of a quoted value.
                    Sqlins += " '" & OdbcReader("tb1_NENDO") & "'"
                    Sqlins += "," & IIf((IsDBNull(OdbcReader("tb1_TUKI"))), "null", "'" & OdbcReader("tb1_TUKI") & "'")
                    ' TCD and HCD are inserted without quotes, as numbers.
                    Sqlins += "," & OdbcReader("tb1_TCD").ToString
                    Sqlins += "," & OdbcReader("tb1_HCD").ToString
                    Sqlins += ",'" & OdbcReader("tb1_DIV") & "'"
                    Sqlins += ",'" & OdbcReader("tb1_CHKKEY") & "'"
                    ' Concatenating with "" turns a null column into an empty string, and doubling
                    ' single quotes keeps each text value inside its quoted literal.
                    Sqlins += ",'" & Replace(OdbcReader("tb1_J0001") & "", "'", "''") & "'"
                    Sqlins += ",'" & Replace(OdbcReader("tb1_J0002") & "", "'", "''") & "'"
                    Sqlins += ",'" & Replace(OdbcReader("tb1_J0003") & "", "'", "''") & "'"
                    ' The values that follow fill the remaining columns. J0040 comes from J0010,
                    ' and J0044 comes from J0017. J0042, J0045, J0345 and J0645 are always 0.
                    ' J0041, J0341 and J0641 each combine two Refer2 lookups on JISY08KF731 with
                    ' KBN 7311, 7312 and 7313 respectively, one for the row's DIV and one for
                    ' DIV+18. For example, DIV 5 is looked up together with DIV 23. J0041SORT is
                    ' this row's J0011 minus J0014, plus the Refer2 result for the DIV+18 row in
                    ' JISY08F31.
                    Sqlins += ",'" & Replace(OdbcReader("tb1_J0004") & "", "'", "''") & "'"
                    'J0040
                    Sqlins += ",'" & Replace(OdbcReader("tb1_J0010") & "", "'", "''") & "'"
                    'J0041
                    Sqlins += "," & Refer2("JISY08KF731", "J0011-J0014",
                     "NENDO = '" & OdbcReader("tb1_NENDO") & "'" &
                     " And TCD = " & OdbcReader("tb1_TCD") &
                     " And HCD = " & OdbcReader("tb1_HCD") &
                     " And DIV = " & OdbcReader("tb1_DIV") &
                     " And KBN = '7311'", "") + Refer2("JISY08KF731", "J0011-J0014",
                     "NENDO = '" & OdbcReader("tb1_NENDO") & "'" &
                     " And TCD = " & OdbcReader("tb1_TCD") &
                     " And HCD = " & OdbcReader("tb1_HCD") &
                     " And DIV = " & OdbcReader("tb1_DIV") + 18 &
                     " And KBN = '7311'", "") + 0
                    'J0042
                    Sqlins += ",0"
                    'J0044
                    Sqlins += ",'" & OdbcReader("tb1_J0017") + 0 & "'"
                    'J0045
                    Sqlins += ",0"
                    'J0341
                    Sqlins += "," & Refer2("JISY08KF731", "J0011-J0014",
                     "NENDO = '" & OdbcReader("tb1_NENDO") & "'" &
                     " And TCD = " & OdbcReader("tb1_TCD") &
                     " And HCD = " & OdbcReader("tb1_HCD") &
                     " And DIV = " & OdbcReader("tb1_DIV") &
                     " And KBN = '7312'", "") + Refer2("JISY08KF731", "J0011-J0014",
                     "NENDO = '" & OdbcReader("tb1_NENDO") & "'" &
                     " And TCD = " & OdbcReader("tb1_TCD") &
                     " And HCD = " & OdbcReader("tb1_HCD") &
                     " And DIV = " & OdbcReader("tb1_DIV") + 18 &
                     " And KBN = '7312'", "") + 0
                    'J0345
                    Sqlins += ",0"
                    'J0641
                    Sqlins += "," & Refer2("JISY08KF731", "J0011-J0014",
                     "NENDO = '" & OdbcReader("tb1_NENDO") & "'" &
                     " And TCD = " & OdbcReader("tb1_TCD") &
                     " And HCD = " & OdbcReader("tb1_HCD") &
                     " And DIV = " & OdbcReader("tb1_DIV") &
                     " And KBN = '7313'", "") + Refer2("JISY08KF731", "J0011-J0014",
                     "NENDO = '" & OdbcReader("tb1_NENDO") & "'" &
                     " And TCD = " & OdbcReader("tb1_TCD") &
                     " And HCD = " & OdbcReader("tb1_HCD") &
                     " And DIV = " & OdbcReader("tb1_DIV") + 18 &
                     " And KBN = '7313'", "") + 0 '決定額
                    'J0645
                    Sqlins += ",0"
                    'J0041SORT
                    Sqlins += "," & (OdbcReader("tb1_J0011") - OdbcReader("tb1_J0014") + Refer2("JISY08F31", "J0011-J0014",
                     "NENDO = '" & OdbcReader("tb1_NENDO") & "'" &
                     " And TCD = " & OdbcReader("tb1_TCD") &
                     " And HCD = " & OdbcReader("tb1_HCD") &
                     " And DIV = " & OdbcReader("tb1_DIV") + 18, "") + 0)
                    '----------------
                    Sqlins += ");"

                    ' Each row is inserted by its own statement while the reader is still open; no
                    ' transaction is shown around the loop.
                    db.ExecuteSql(Sqlins)
                End While
            End If
            ' Reached only after the delete, the read and every insert have finished without an
            ' exception.
            J060111更31 = True
        Catch ex As Exception
            ' The method name is put before the message, and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J060111更31 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike, so the reader is released even when an insert
            ' throws partway through the loop.
            If OdbcReader IsNot Nothing Then OdbcReader.Dispose()
        End Try

    End Function
#End Region

End Class
