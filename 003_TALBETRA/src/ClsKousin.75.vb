' Rebuilds the work table JISY07WK for one year and prefecture from JISY08F111, keeping only the
' insurers chosen by gikbn1. Each qualifying row with DIV 1 to 18 is paired with its companion row
' at DIV+18, and the values of both rows are added together. The function first clears the table,
' then reads the source rows through one reader, then issues one INSERT per row. The INSERT pulls
' further totals through Refer2 lookups on JISY08KF731 and JISY08F111. The function returns True
' on success and throws a wrapped exception otherwise.
Imports System.Data.Odbc
Imports System.Web
Partial Public Class ClsKousin

    '---------------------------------------------------------------------------------------
    '【処理：条件指定データ取込処理】
    '
    '【変数】
    '　戻り値：True=正常　False=異常
    '　引数　：なし
    '【機能説明】
    '　　  　：
    '---------------------------------------------------------------------------------------
    Public Function J060123更31(ByVal gikbn1 As Integer) As Boolean
        ' The reader is declared outside Try so the Finally block can dispose it on both success
        ' and failure.
        Dim rs1 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        '前処理（ワークテーブルクリア）
        db.ExecuteSql("Delete From JISY07WK")

        'データの取り込み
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
        strSQL = strSQL & ",tb1.J0010 as tb1_J0010"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & " from JISY08F111 as tb1"
        ' The year is quoted as text, while the prefecture and insurer numbers below are inserted
        ' unquoted as numbers; all three come from shared fields, not from parameters.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 picks the insurer set. With 0, only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ passes, because "0 =
        ' 0" is true and "0 = 1" is false. With 1, every insurer whose 保険者マスタ row has SEL = 1
        ' passes. Any other value matches no rows, so the work table ends up empty and the
        ' function still returns True.
        strSQL = strSQL & " and " & _
                    " (" & _
                   "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                   " and   " & gikbn1.ToString & " = 0) or ( " & _
                   "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)" & _
                   "  = 1  and   " & gikbn1.ToString & "= 1)" & _
                   ") "
        ' Rows with an empty J0010 are skipped; that value is copied into J0040.
        strSQL = strSQL & " and  tb1.J0010<>'' "
        strSQL = strSQL & " and  tb1.HCD between 300 and 887 "
        ' Only the first half of DIV codes is read, because each row's companion is looked up at
        ' DIV+18. For example, DIV 5 is paired with DIV 23.
        strSQL = strSQL & " and  tb1.DIV between 01 and 18 "
        ' A row is kept if either it or its DIV+18 companion has a nonzero J0011, so a pair is
        ' dropped only when both halves are zero.
        strSQL = strSQL & " and  (tb1.J0011<>0  or " & _
                                 " ( (select J0011 from JISY08F111" & _
                                    " where  NENDO = tb1.NENDO " & _
                                    " and  TCD = tb1.TCD " & _
                                    " and  HCD = tb1.HCD " & _
                                    " and  DIV = tb1.DIV+18) <>0)" & _
                                 ") "
        Try
            ' Any failure while reading or inserting is caught below. The earlier DELETE runs
            ' outside Try, so an error there surfaces unwrapped.
            rs1 = db.ExecuteSql2(strSQL)
            If rs1.HasRows Then
                ' Each row becomes one INSERT as it is read. Inserts run while this reader is
                ' still open on the same db object.
                Do Until Not rs1.Read
                    'フレームと合わせる為、得点変換後データ出力順
                    strSQL2 = "insert into JISY07WK("
                    '入力支所
                    strSQL2 = strSQL2 & "  NENDO"
                    strSQL2 = strSQL2 & " ,TUKI"
                    strSQL2 = strSQL2 & " ,TCD"
                    strSQL2 = strSQL2 & " ,HCD"
                    strSQL2 = strSQL2 & " ,DIV"
                    strSQL2 = strSQL2 & " ,CHKKEY"
                    strSQL2 = strSQL2 & " ,J0001"
                    strSQL2 = strSQL2 & " ,J0002"
                    strSQL2 = strSQL2 & " ,J0003"
                    strSQL2 = strSQL2 & " ,J0004"
                    strSQL2 = strSQL2 & " ,J0040"
                    strSQL2 = strSQL2 & " ,J0041"
                    strSQL2 = strSQL2 & " ,J0042"
                    strSQL2 = strSQL2 & " ,J0044"
                    strSQL2 = strSQL2 & " ,J0045"
                    strSQL2 = strSQL2 & " ,J0341"
                    strSQL2 = strSQL2 & " ,J0345"
                    strSQL2 = strSQL2 & " ,J0641"
                    strSQL2 = strSQL2 & " ,J0645"
                    strSQL2 = strSQL2 & " ,J0041SORT"
                    strSQL2 = strSQL2 & ")"
                    ' Text values have single quotes doubled before being embedded. TCD and HCD
                    ' are written raw because they are numeric.
                    strSQL2 = strSQL2 & " values("
                    '年度
                    strSQL2 = strSQL2 & " '" & rs1("tb1_NENDO").ToString.Replace("'", "''") & "'"
                    ' A NULL TUKI is written as SQL null rather than as an empty quoted string.
                    strSQL2 = strSQL2 & "," & IIf(IsDBNull(rs1("tb1_TUKI")), "null", "'" & rs1("tb1_TUKI").ToString.Replace("'", "''") & "'")
                    '都道府県番号
                    strSQL2 = strSQL2 & "," & rs1("tb1_TCD").ToString
                    '保険者番号
                    strSQL2 = strSQL2 & "," & rs1("tb1_HCD").ToString
                    '小分類
                    strSQL2 = strSQL2 & ",'" & rs1("tb1_DIV").ToString.Replace("'", "''") & "'"
                    'チェックキー
                    strSQL2 = strSQL2 & ",'" & rs1("tb1_CHKKEY").ToString.Replace("'", "''") & "'"
                    '状態
                    strSQL2 = strSQL2 & ",'" & rs1("tb1_J0001").ToString.Replace("'", "''") & "'"
                    '要介護度
                    strSQL2 = strSQL2 & ",'" & rs1("tb1_J0002").ToString.Replace("'", "''") & "'"
                    'サービス種類コード
                    strSQL2 = strSQL2 & ",'" & rs1("tb1_J0003").ToString.Replace("'", "''") & "'"
                    '給付率
                    strSQL2 = strSQL2 & ",'" & rs1("tb1_J0004").ToString.Replace("'", "''") & "'"
                    '保険者コード
                    strSQL2 = strSQL2 & ",'" & rs1("tb1_J0010").ToString.Replace("'", "''") & "'"
                    '種類限度基準額対象単位数
                    strSQL2 = strSQL2 & "," & Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & rs1("tb1_NENDO").ToString.Replace("'", "''") & "' And TCD = " & rs1("tb1_TCD") & " And HCD = " & rs1("tb1_HCD") & " And DIV = " & rs1("tb1_DIV") & " And KBN = '7327'", "") + Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & rs1("tb1_NENDO").ToString.Replace("'", "''") & "' And TCD = " & rs1("tb1_TCD") & " And HCD = " & rs1("tb1_HCD") & " And DIV = " & rs1("tb1_DIV") + 18 & " And KBN = '7327'", "") + 0
                    '種類の超える額
                    strSQL2 = strSQL2 & ",0"
                    '保険者の超える額
                    strSQL2 = strSQL2 & ",'" & rs1("tb1_J0017") + 0 & "'"
                    '食事の状態
                    strSQL2 = strSQL2 & ",0"
                    '総数（対象単位数＋超える額）
                    strSQL2 = strSQL2 & "," & Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & rs1("tb1_NENDO").ToString.Replace("'", "''") & "' And TCD = " & rs1("tb1_TCD") & " And HCD = " & rs1("tb1_HCD") & " And DIV = " & rs1("tb1_DIV") & " And KBN = '7328'", "") + Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & rs1("tb1_NENDO").ToString.Replace("'", "''") & "' And TCD = " & rs1("tb1_TCD") & " And HCD = " & rs1("tb1_HCD") & " And DIV = " & rs1("tb1_DIV") + 18 & " And KBN = '7328'", "") + 0
                    '食事の超える額
                    strSQL2 = strSQL2 & ",0"
                    '合計
                    strSQL2 = strSQL2 & "," & Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & rs1("tb1_NENDO").ToString.Replace("'", "''") & "' And TCD = " & rs1("tb1_TCD") & " And HCD = " & rs1("tb1_HCD") & " And DIV = " & rs1("tb1_DIV") & " And KBN = '7329'", "") + Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & rs1("tb1_NENDO").ToString.Replace("'", "''") & "' And TCD = " & rs1("tb1_TCD") & " And HCD = " & rs1("tb1_HCD") & " And DIV = " & rs1("tb1_DIV") + 18 & " And KBN = '7329'", "") + 0
                    '住所地特例またはサービス利用不可
                    strSQL2 = strSQL2 & ",0"
                    '合計（都道府県内＋都道府県外＋特例・不可）
                    strSQL2 = strSQL2 & "," & rs1("tb1_J0011") - rs1("tb1_J0014") _
                     + Refer2("JISY08F111", "J0011-J0014", "NENDO = '" & rs1("tb1_NENDO").ToString.Replace("'", "''") & "' And TCD = " & rs1("tb1_TCD") & " And HCD = " & rs1("tb1_HCD") & " And DIV = " & rs1("tb1_DIV") + 18, "") + 0
                    ' After J0010, the remaining values are: J0041, J0341 and J0641, each
                    ' combining the KBN 7327, 7328 and 7329 lookups for DIV and DIV+18; zeros in
                    ' J0042, J0045, J0345 and J0645; J0017 in J0044; and in J0041SORT, J0011 minus
                    ' J0014 of this row combined with the companion row's lookup.
                    strSQL2 = strSQL2 & ");"
                    db.ExecuteSql(strSQL2)
                Loop
            End If
            ' The function is set to True even when no rows matched; the shown code has no path
            ' that returns False.
            J060123更31 = True
        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J060123更31 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop completed or threw.
            If rs1 IsNot Nothing Then rs1.Dispose()
        End Try
    End Function

End Class
