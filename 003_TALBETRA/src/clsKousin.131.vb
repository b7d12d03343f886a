' Builds the JISY07WK work table from JISY08F31A count rows, and separately resets the count
' columns of JISY07002A rows. Both methods scope their queries by the shared values gﾈﾝﾄﾞ (year),
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ (prefecture) and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (insurer), and run their SQL through the shared db
' object. gikbn1 chooses between the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (0) and every insurer whose
' SEL in 保険者マスタ is 1 (1). Each method reads the matching rows with an ODBC reader and runs one
' generated statement per row while the reader stays open. Errors are rethrown with the method
' name prepended.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsKousin

    ''' <summary>
    ''' Clears JISY07WK and then writes one row into it for each qualifying JISY08F31A row. It
    ''' returns True once every row is written. It never returns False, because any failure inside
    ''' the Try is rethrown instead.
    ''' </summary>
    Public Function J06005更31(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so that the Finally block can dispose the reader whether or not
        ' the query succeeded.
        Dim readerS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim wk As String

        'JISY07WKを削除
        db.ExecuteSql("Delete From JISY07WK")

        ' The column aliases get a tb1_ prefix, and the loop below reads each value by that alias
        ' name.
        Dim ss As String = "select "
        ss = ss & " tb1.NENDO as tb1_NENDO"              '年度
        ss = ss & ",tb1.TUKI as tb1_TUKI"                '処理月
        ss = ss & ",tb1.TCD as tb1_TCD"                  '都道府県コード
        ss = ss & ",tb1.HCD as tb1_HCD"                  '保険者コード
        ss = ss & ",tb1.DIV as tb1_DIV"                  '作成区分
        ss = ss & ",tb1.CHKKEY as tb1_CHKKEY"            '作成区分キー
        ss = ss & ",tb1.J0001 as tb1_J0001"              '作成区分名
        ss = ss & ",tb1.J0002 as tb1_J0002"              '集計範囲種
        ss = ss & ",tb1.J0003 as tb1_J0003"              '集計範囲階層1コード
        ss = ss & ",tb1.J0004 as tb1_J0004"              '集計範囲階層2コード
        ss = ss & ",tb1.J0010 as tb1_J0010"              '出力有判定
        ss = ss & ",tb1.J0011 as tb1_J0011"              '件数
        ss = ss & ",tb1.J0014 as tb1_J0014"              '共済移管件数
        ss = ss & ",tb1.J0017 as tb1_J0017"              '当月順送件数
        ss = ss & " from JISY08F31A as tb1"
        ' gikbn1 is pasted into the SQL as a literal, so the test becomes "0 = 0" or "1 = 1" and
        ' switches on exactly one branch. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' passes. With 1, every HCD whose 保険者マスタ SEL is 1 passes. Any other value matches no rows,
        ' so the work table is left empty after the delete.
        ss = ss & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) " _
            & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " _
            & " = 1  and   " & gikbn1.ToString & "= 1))" _
            & "  and  tb1.J0010<>''" _
            & "  and  tb1.HCD between 001 and 299" _
            & "  and  tb1.DIV between 01 and 18" _
            & "  and  (tb1.J0011<>0 " _
            & " or  ( (select J0011 from JISY08F31A where " _
            & " NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) " _
            & ""

        Try
            ' Runs the select and returns an open OdbcDataReader. The reader must stay open while
            ' the loop runs its inserts through the same db object.
            readerS = db.ExecuteSql2(ss)

            If readerS.HasRows Then
                ' Each source row becomes one INSERT statement built from its values, and that
                ' statement runs immediately rather than in a batch.
                While readerS.Read()
                    wk = "insert into JISY07WK("
                    wk = wk & "  NENDO"                     '年度
                    wk = wk & " ,TUKI"                     '処理月
                    wk = wk & " ,TCD"                      '都道府県コード
                    wk = wk & " ,HCD"                      '保険者コード
                    wk = wk & " ,DIV"                      '作成区分
                    wk = wk & " ,CHKKEY"                   '作成区分キー
                    wk = wk & " ,J0001"                    '作成区分名
                    wk = wk & " ,J0002"                    '集計範囲種
                    wk = wk & " ,J0003"                    '集計範囲階層1コード
                    wk = wk & " ,J0004"                    '集計範囲階層2コード
                    wk = wk & " ,J0040"                    '件数
                    wk = wk & " ,J0041"                    '当月移管件数
                    wk = wk & " ,J0042"                    '当月再加入件数
                    wk = wk & " ,J0044"                    '当月順送件数
                    wk = wk & " ,J0045"                    '前月繰越件数
                    wk = wk & ")"
                    wk = wk & " values("
                    ' Appending "" turns a DBNull into an empty string, so a null NENDO becomes
                    ' ''. Replace doubles any single quote so the value stays inside its SQL
                    ' string literal.
                    wk += " '" + (readerS("tb1_NENDO") & "").Replace("'", "''") + "'"
                    ' Unlike the other text columns, TUKI keeps a database null as SQL null
                    ' instead of ''. The IIf chooses between the literal null and the quoted,
                    ' escaped value.
                    wk += "," + IIf(IsDBNull(readerS("tb1_TUKI")) = True, "null", "'" & (readerS("tb1_TUKI") & "").Replace("'", "''") & "'")
                    ' TCD, HCD and DIV go into the statement unquoted, as numeric literals.
                    wk = wk & "," & readerS("tb1_TCD").ToString                              '都道府県コード
                    wk = wk & "," & readerS("tb1_HCD").ToString                              '保険者コード
                    wk = wk & "," & readerS("tb1_DIV").ToString                              '作成区分
                    wk += ",'" + (readerS("tb1_CHKKEY") & "").Replace("'", "''") + "'"       '作成区分キー
                    wk += ",'" + (readerS("tb1_J0001") & "").Replace("'", "''") + "'"        '作成区分名
                    wk += ",'" + (readerS("tb1_J0002") & "").Replace("'", "''") + "'"        '集計範囲種
                    wk += ",'" + (readerS("tb1_J0003") & "").Replace("'", "''") + "'"        '集計範囲階層1コード
                    wk += ",'" + (readerS("tb1_J0004") & "").Replace("'", "''") + "'"        '集計範囲階層2コード
                    wk += ",'" + (readerS("tb1_J0010") & "").Replace("'", "''") + "'"        '作成有判断
                    ' The count is this row's J0011 minus J0014, plus the same J0011-J0014
                    ' expression that Refer2 reads from the partner row with DIV+18. Example:
                    ' J0011 = 10 and J0014 = 2, with a partner result of 3, gives 11. Subtracting
                    ' two reader values depends on Option Strict Off, which allows late-bound
                    ' arithmetic on Object.
                    wk = wk & "," & (readerS("tb1_J0011") - readerS("tb1_J0014") _
                        + Refer2("JISY08F31A", "J0011-J0014" _
                        , "NENDO = '" & (readerS("tb1_NENDO") & "").Replace("'", "''") & "' And TCD = " & readerS("tb1_TCD") _
                        & " And HCD = " & readerS("tb1_HCD") & " And DIV = " & (readerS("tb1_DIV") + 18), "")).ToString '件数
                    wk = wk & ",0"                                                           '当月移管件数
                    wk = wk & "," & readerS("tb1_J0017").ToString                            '当月順送件数
                    wk = wk & ",0"                                                           '前月繰越件数
                    wk = wk & ");"


                    'エステートメント実行②（年度・都道府県コード・保険者コード・作成区分）

                    db.ExecuteSql(wk)
                End While
            End If
            ' The result is set only after every row has been inserted. A failure part-way leaves
            ' the rows already inserted in JISY07WK.
            J06005更31 = True
        Catch ex As Exception
            ' The original exception is kept as InnerException. Only the message gains the method
            ' name, so the caller can tell which step failed.
            Throw New Exception("J06005更31 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released even when an insert
            ' throws.
            If readerS IsNot Nothing Then readerS.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' For each JISY07002A row in the selected year, prefecture and insurer scope, resets the count
    ''' columns by primary key. It sets the 45 保険者, 支所届書, 本部OBA, 任継OBA and 一般合算 columns to an empty
    ''' string, and the 27 一般合算①, ② and ③ columns to 0. It returns True on success and rethrows any
    ''' failure with its name prepended.
    ''' </summary>
    Public Function J06005更32(ByVal gikbn1 As Integer) As Boolean
        Dim readerS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim wk As String

        ' Every count column is selected with a tb1_ alias, but the update loop reads only
        ' tb1_PKSEQ to find each row.
        Dim ss As String = "select "
        ss = ss & " tb1.PKSEQ as tb1_PKSEQ"                '通番
        ss = ss & ",tb1.NENDO as tb1_NENDO"                '年度
        ss = ss & ",tb1.TUKI as tb1_TUKI"                  '処理月
        ss = ss & ",tb1.TCD as tb1_TCD"                    '都道府県コード
        ss = ss & ",tb1.HCD as tb1_HCD"                    '保険者コード
        ss = ss & ",tb1.DIV as tb1_DIV"                    '作成区分
        ss = ss & ",tb1.CHKKEY as tb1_CHKKEY"             '作成区分キー
        ss = ss & ",tb1.J300101 as tb1_J300101"            '保険者_前月繰越件数
        ss = ss & ",tb1.J300102 as tb1_J300102"            '保険者_当月移管件数
        ss = ss & ",tb1.J300103 as tb1_J300103"            '保険者_当月再加入件数
        ss = ss & ",tb1.J300104 as tb1_J300104"            '保険者_当月順送件数
        ss = ss & ",tb1.J300105 as tb1_J300105"            '保険者_件数
        ss = ss & ",tb1.J300106 as tb1_J300106"           '保険者_特退者前月繰越件数
        ss = ss & ",tb1.J300107 as tb1_J300107"           '保険者_特退者当月移管件数
        ss = ss & ",tb1.J300108 as tb1_J300108"           '保険者_特退者当月再加入件数
        ss = ss & ",tb1.J300109 as tb1_J300109"           '保険者_特退者件数
        ss = ss & ",tb1.J300201 as tb1_J300201"           '支所届書_前月繰越件数
        ss = ss & ",tb1.J300202 as tb1_J300202"           '支所届書_当月移管件数
        ss = ss & ",tb1.J300203 as tb1_J300203"           '支所届書_当月再加入件数
        ss = ss & ",tb1.J300204 as tb1_J300204"           '支所届書_当月順送件数
        ss = ss & ",tb1.J300205 as tb1_J300205"           '支所届書_件数
        ss = ss & ",tb1.J300206 as tb1_J300206"           '支所届書_特退者前月繰越件数
        ss = ss & ",tb1.J300207 as tb1_J300207"           '支所届書_特退者当月移管件数
        ss = ss & ",tb1.J300208 as tb1_J300208"           '支所届書_特退者当月再加入件数
        ss = ss & ",tb1.J300209 as tb1_J300209"           '支所届書_特退者件数
        ss = ss & ",tb1.J300301 as tb1_J300301"           '本部OBA_前月繰越件数
        ss = ss & ",tb1.J300302 as tb1_J300302"           '本部OBA_当月移管件数
        ss = ss & ",tb1.J300303 as tb1_J300303"           '本部OBA_当月再加入件数
        ss = ss & ",tb1.J300304 as tb1_J300304"           '本部OBA_当月順送件数
        ss = ss & ",tb1.J300305 as tb1_J300305"           '本部OBA_件数
        ss = ss & ",tb1.J300306 as tb1_J300306"           '本部OBA_特退者前月繰越件数
        ss = ss & ",tb1.J300307 as tb1_J300307"           '本部OBA_特退者当月移管件数
        ss = ss & ",tb1.J300308 as tb1_J300308"           '本部OBA_特退者当月再加入件数
        ss = ss & ",tb1.J300309 as tb1_J300309"           '本部OBA_特退者件数
        ss = ss & ",tb1.J300401 as tb1_J300401"           '任継OBA_前月繰越件数
        ss = ss & ",tb1.J300402 as tb1_J300402"           '任継OBA_当月移管件数
        ss = ss & ",tb1.J300403 as tb1_J300403"           '任継OBA_当月再加入件数
        ss = ss & ",tb1.J300404 as tb1_J300404"           '任継OBA_当月順送件数
        ss = ss & ",tb1.J300405 as tb1_J300405"           '任継OBA_件数
        ss = ss & ",tb1.J300406 as tb1_J300406"           '任継OBA_特退者前月繰越件数
        ss = ss & ",tb1.J300407 as tb1_J300407"           '任継OBA_特退者当月移管件数
        ss = ss & ",tb1.J300408 as tb1_J300408"           '任継OBA_特退者当月再加入件数
        ss = ss & ",tb1.J300409 as tb1_J300409"           '任継OBA_特退者件数
        ss = ss & ",tb1.J304001 as tb1_J304001"           '一般合算_前月繰越件数
        ss = ss & ",tb1.J304002 as tb1_J304002"           '一般合算_当月移管件数
        ss = ss & ",tb1.J304003 as tb1_J304003"           '一般合算_当月再加入件数
        ss = ss & ",tb1.J304004 as tb1_J304004"           '一般合算_当月順送件数
        ss = ss & ",tb1.J304005 as tb1_J304005"           '一般合算_件数
        ss = ss & ",tb1.J304006 as tb1_J304006"           '一般合算_特退者前月繰越件数
        ss = ss & ",tb1.J304007 as tb1_J304007"           '一般合算_特退者当月移管件数
        ss = ss & ",tb1.J304008 as tb1_J304008"           '一般合算_特退者当月再加入件数
        ss = ss & ",tb1.J304009 as tb1_J304009"           '一般合算_特退者件数
        ss = ss & ",tb1.J304101 as tb1_J304101"           '一般合算①_前月繰越件数
        ss = ss & ",tb1.J304102 as tb1_J304102"           '一般合算①_当月移管件数
        ss = ss & ",tb1.J304103 as tb1_J304103"           '一般合算①_当月再加入件数
        ss = ss & ",tb1.J304104 as tb1_J304104"           '一般合算①_当月順送件数
        ss = ss & ",tb1.J304105 as tb1_J304105"           '一般合算①_件数
        ss = ss & ",tb1.J304106 as tb1_J304106"           '一般合算①_特退者前月繰越件数
        ss = ss & ",tb1.J304107 as tb1_J304107"           '一般合算①_特退者当月移管件数
        ss = ss & ",tb1.J304108 as tb1_J304108"           '一般合算①_特退者当月再加入件数
        ss = ss & ",tb1.J304109 as tb1_J304109"           '一般合算①_特退者件数
        ss = ss & ",tb1.J304401 as tb1_J304401"           '一般合算②_前月繰越件数
        ss = ss & ",tb1.J304402 as tb1_J304402"           '一般合算②_当月移管件数
        ss = ss & ",tb1.J304403 as tb1_J304403"           '一般合算②_当月再加入件数
        ss = ss & ",tb1.J304404 as tb1_J304404"           '一般合算②_当月順送件数
        ss = ss & ",tb1.J304405 as tb1_J304405"           '一般合算②_件数
        ss = ss & ",tb1.J304406 as tb1_J304406"           '一般合算②_特退者前月繰越件数
        ss = ss & ",tb1.J304407 as tb1_J304407"           '一般合算②_特退者当月移管件数
        ss = ss & ",tb1.J304408 as tb1_J304408"           '一般合算②_特退者当月再加入件数
        ss = ss & ",tb1.J304409 as tb1_J304409"           '一般合算②_特退者件数
        ss = ss & ",tb1.J304501 as tb1_J304501"           '一般合算③_前月繰越件数
        ss = ss & ",tb1.J304502 as tb1_J304502"           '一般合算③_当月移管件数
        ss = ss & ",tb1.J304503 as tb1_J304503"           '一般合算③_当月再加入件数
        ss = ss & ",tb1.J304504 as tb1_J304504"           '一般合算③_当月順送件数
        ss = ss & ",tb1.J304505 as tb1_J304505"           '一般合算③_件数
        ss = ss & ",tb1.J304506 as tb1_J304506"           '一般合算③_特退者前月繰越件数
        ss = ss & ",tb1.J304507 as tb1_J304507"           '一般合算③_特退者当月移管件数
        ss = ss & ",tb1.J304508 as tb1_J304508"           '一般合算③_特退者当月再加入件数
        ss = ss & ",tb1.J304509 as tb1_J304509"           '一般合算③_特退者件数
        ss = ss & " from JISY07002A as tb1"
        ' Uses the same gikbn1 switch as J06005更31 but has none of its J0010, HCD, DIV or count
        ' filters. So every row in scope for the year and prefecture is reset, including rows with
        ' no counts.
        ss = ss & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) " _
            & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " _
            & " = 1  and   " & gikbn1.ToString & "= 1)) " _
            & ""

        Try
            ' The returned reader stays open during the loop, and each UPDATE below runs through
            ' the same db object while rows are still being read.
            readerS = db.ExecuteSql2(ss)

            If readerS.HasRows Then
                While readerS.Read()
                    wk = "UPDATE JISY07002A SET "
                    wk = wk & " J300101 = ''"                     '保険者_前月繰越件数
                    wk = wk & ",J300102 = ''"                     '保険者_当月移管件数
                    wk = wk & ",J300103 = ''"                     '保険者_当月再加入件数
                    wk = wk & ",J300104 = ''"                     '保険者_当月順送件数
                    wk = wk & ",J300105 = ''"                     '保険者_件数
                    wk = wk & ",J300106 = ''"                     '保険者_特退者前月繰越件数
                    wk = wk & ",J300107 = ''"                     '保険者_特退者当月移管件数
                    wk = wk & ",J300108 = ''"                     '保険者_特退者当月再加入件数
                    wk = wk & ",J300109 = ''"                     '保険者_特退者件数
                    wk = wk & ",J300201 = ''"                     '支所届書_前月繰越件数
                    wk = wk & ",J300202 = ''"                     '支所届書_当月移管件数
                    wk = wk & ",J300203 = ''"                     '支所届書_当月再加入件数
                    wk = wk & ",J300204 = ''"                     '支所届書_当月順送件数
                    wk = wk & ",J300205 = ''"                     '支所届書_件数
                    wk = wk & ",J300206 = ''"                     '支所届書_特退者前月繰越件数
                    wk = wk & ",J300207 = ''"                     '支所届書_特退者当月移管件数
                    wk = wk & ",J300208 = ''"                     '支所届書_特退者当月再加入件数
                    wk = wk & ",J300209 = ''"                     '支所届書_特退者件数
                    wk = wk & ",J300301 = ''"                     '本部OBA_前月繰越件数
                    wk = wk & ",J300302 = ''"                     '本部OBA_当月移管件数
                    wk = wk & ",J300303 = ''"                     '本部OBA_当月再加入件数
                    wk = wk & ",J300304 = ''"                     '本部OBA_当月順送件数
                    wk = wk & ",J300305 = ''"                     '本部OBA_件数
                    wk = wk & ",J300306 = ''"                     '本部OBA_特退者前月繰越件数
                    wk = wk & ",J300307 = ''"                     '本部OBA_特退者当月移管件数
                    wk = wk & ",J300308 = ''"                     '本部OBA_特退者当月再加入件数
                    wk = wk & ",J300309 = ''"                     '本部OBA_特退者件数
                    wk = wk & ",J300401 = ''"                     '任継OBA_前月繰越件数
                    wk = wk & ",J300402 = ''"                     '任継OBA_当月移管件数
                    wk = wk & ",J300403 = ''"                     '任継OBA_当月再加入件数
                    wk = wk & ",J300404 = ''"                     '任継OBA_当月順送件数
                    wk = wk & ",J300405 = ''"                     '任継OBA_件数
                    wk = wk & ",J300406 = ''"                     '任継OBA_特退者前月繰越件数
                    wk = wk & ",J300407 = ''"                     '任継OBA_特退者当月移管件数
                    wk = wk & ",J300408 = ''"                     '任継OBA_特退者当月再加入件数
                    wk = wk & ",J300409 = ''"                     '任継OBA_特退者件数
                    wk = wk & ",J304001 = ''"                     '一般合算_前月繰越件数
                    wk = wk & ",J304002 = ''"                     '一般合算_当月移管件数
                    wk = wk & ",J304003 = ''"                     '一般合算_当月再加入件数
                    wk = wk & ",J304004 = ''"                     '一般合算_当月順送件数
                    wk = wk & ",J304005 = ''"                     '一般合算_件数
                    wk = wk & ",J304006 = ''"                     '一般合算_特退者前月繰越件数
                    wk = wk & ",J304007 = ''"                     '一般合算_特退者当月移管件数
                    wk = wk & ",J304008 = ''"                     '一般合算_特退者当月再加入件数
                    wk = wk & ",J304009 = ''"                     '一般合算_特退者件数
                    wk = wk & ",J304101 =  " & 0                  '一般合算①_前月繰越件数
                    wk = wk & ",J304102 =  " & 0                  '一般合算①_当月移管件数
                    wk = wk & ",J304103 =  " & 0                  '一般合算①_当月再加入件数
                    wk = wk & ",J304104 =  " & 0                  '一般合算①_当月順送件数
                    wk = wk & ",J304105 =  " & 0                  '一般合算①_件数
                    wk = wk & ",J304106 =  " & 0                  '一般合算①_特退者前月繰越件数
                    wk = wk & ",J304107 =  " & 0                  '一般合算①_特退者当月移管件数
                    wk = wk & ",J304108 =  " & 0                  '一般合算①_特退者当月再加入件数
                    wk = wk & ",J304109 =  " & 0                  '一般合算①_特退者件数
                    wk = wk & ",J304401 =  " & 0                  '一般合算②_前月繰越件数
                    wk = wk & ",J304402 =  " & 0                  '一般合算②_当月移管件数
                    wk = wk & ",J304403 =  " & 0                  '一般合算②_当月再加入件数
                    wk = wk & ",J304404 =  " & 0                  '一般合算②_当月順送件数
                    wk = wk & ",J304405 =  " & 0                  '一般合算②_件数
                    wk = wk & ",J304406 =  " & 0                  '一般合算②_特退者前月繰越件数
                    wk = wk & ",J304407 =  " & 0                  '一般合算②_特退者当月移管件数
                    wk = wk & ",J304408 =  " & 0                  '一般合算②_特退者当月再加入件数
                    wk = wk & ",J304409 =  " & 0                  '一般合算②_特退者件数
                    wk = wk & ",J304501 =  " & 0                  '一般合算③_前月繰越件数
                    wk = wk & ",J304502 =  " & 0                  '一般合算③_当月移管件数
                    wk = wk & ",J304503 =  " & 0                  '一般合算③_当月再加入件数
                    wk = wk & ",J304504 =  " & 0                  '一般合算③_当月順送件数
                    wk = wk & ",J304505 =  " & 0                  '一般合算③_件数
                    wk = wk & ",J304506 =  " & 0                  '一般合算③_特退者前月繰越件数
                    wk = wk & ",J304507 =  " & 0                  '一般合算③_特退者当月移管件数
                    wk = wk & ",J304508 =  " & 0                  '一般合算③_特退者当月再加入件数
                    wk = wk & ",J304509 =  " & 0                  '一般合算③_特退者件数
                    ' PKSEQ from the current reader row is the only key in the WHERE clause,
                    ' written unquoted. So each statement touches only the rows carrying that
                    ' PKSEQ.
                    wk += " where PKSEQ = " & readerS("tb1_PKSEQ") & ";"

                    ' Each row's update runs as soon as it is built, so the rows already reset
                    ' stay reset if a later statement fails.
                    db.ExecuteSql(wk)
                End While
            End If
            ' True is reached only after the reader is exhausted with no exception. An empty
            ' result set also returns True with nothing changed.
            J06005更32 = True
        Catch ex As Exception
            ' Wraps the failure the same way as J06005更31, keeping the original as InnerException
            ' and prefixing the method name.
            Throw New Exception("J06005更32 " + ex.Message, ex)
        Finally
            ' Disposes the reader on every exit path, including the rethrow from the Catch block.
            If readerS IsNot Nothing Then readerS.Dispose()
        End Try
    End Function

End Class
