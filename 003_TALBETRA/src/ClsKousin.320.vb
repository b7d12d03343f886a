' Builds the 未収金 work table JISY07WK and then numbers its rows. J06032更21 clears the table and
' reads qualifying JISY08F21C rows for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. For each row it combines the row
' with its DIV+18 companion and with the matching JISY09F21A rows to get two counts, multiplies
' each count by the rate in J0017, and inserts one work row. J06032更ST must run afterwards: it
' rereads the work table in sorted order and overwrites DIV with a running number that restarts
' for each TCD/HCD pair. Both methods rethrow any error with their own name prefixed.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class ClsKousin
#Region "J06032更21"
    '機能      :未収金データの作成
    '返り値    :True:正常、False:エラー
    Public Function J06032更21(ByVal gikbn1 As Integer) As Boolean
        Dim rsl As OdbcDataReader = Nothing
        Dim sql As String
        ' s becomes True only after the whole loop finishes; a failure never reaches Return
        ' because the Catch rethrows.
        Dim s As Boolean = False
        ''未収金データの削除
        db.ExecuteSql("Delete From JISY07WK")
        ''未収金データの作成
        sql = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J0001 as tb1_J0001"
        sql = sql & ",tb1.J0002 as tb1_J0002"
        sql = sql & ",tb1.J0003 as tb1_J0003"
        sql = sql & ",tb1.J0004 as tb1_J0004"
        sql = sql & ",tb1.J0010 as tb1_J0010"
        sql = sql & ",tb1.J0011 as tb1_J0011"
        sql = sql & ",tb1.J0014 as tb1_J0014"
        sql = sql & ",tb1.J0017 as tb1_J0017"
        sql = sql & " from JISY08F21C as tb1"
        '基金
        sql = sql & "  where tb1.NENDO =  " & "'" & Me.gﾈﾝﾄﾞ & "'" & " "
        sql = sql & " and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 picks the insurer filter: 0 keeps only HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps
        ' every HCD whose 保険者マスタ row for the same TCD has SEL = 1. Any other value matches no row.
        sql = sql & " and  " & "((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        '国保
        sql = sql & " and   " & gikbn1.ToString & " = 0)"
        sql = sql & " or ( " & "(select"
        sql = sql & " SEL from 保険者マスタ"
        sql = sql & " where  TCD = tb1.TCD "
        sql = sql & " and  HCD = tb1.HCD)" & "  = 1 "
        sql = sql & " and   " & gikbn1.ToString & "= 1)) "
        '療養費金額以外
        sql = sql & " and  tb1.J0010<>''" & " "
        ' Only DIV 1 to 18 drive rows; DIV 19 to 36 are reached as DIV+18 companions in the
        ' subqueries and lookups, so a DIV 3 row also draws on DIV 21.
        sql = sql & " and  tb1.HCD between 300 and 887 "
        sql = sql & " and  tb1.DIV between 01 and 18 "
        ' A row qualifies if J0011 is nonzero in itself, in its JISY08F21C DIV+18 companion, or in
        ' the same or DIV+18 row of JISY09F21A; rows where all four are zero are skipped.
        sql = sql & " and  (tb1.J0011<>0 "
        sql = sql & " or " & " ( "
        sql = sql & "(select"
        sql = sql & " J0011 from JISY08F21C"
        sql = sql & " where  NENDO = tb1.NENDO "
        sql = sql & " and  TCD = tb1.TCD "
        sql = sql & " and  HCD = tb1.HCD "
        sql = sql & " and  DIV = tb1.DIV+18)" & " "
        sql = sql & "<>0) "
        sql = sql & " or " & " "
        sql = sql & " (select"
        sql = sql & " J0011 from JISY09F21A"
        sql = sql & " where  NENDO = tb1.NENDO "
        sql = sql & " and  TCD = tb1.TCD "
        sql = sql & " and  HCD = tb1.HCD "
        sql = sql & " and  DIV = tb1.DIV)" & " <>0 "
        sql = sql & " or " & " "
        sql = sql & " (select"
        sql = sql & " J0011 from JISY09F21A"
        sql = sql & " where  NENDO = tb1.NENDO "
        sql = sql & " and  TCD = tb1.TCD "
        sql = sql & " and  HCD = tb1.HCD "
        sql = sql & " and  DIV = tb1.DIV+18)" & " <>0) "
        Try
            rsl = db.ExecuteSql2(sql)
            ' With no matching rows nothing is inserted, the work table stays empty after the
            ' delete, and the method still returns True.
            If rsl.HasRows Then
                Do While rsl.Read()
                    ' Ｋ符 is J0011-J0014 of this row plus the same expression from its DIV+18 row
                    ' via Refer2. Ｊ符 sums that expression over the JISY09F21A DIV and DIV+18 rows.
                    ' In those where clauses + binds before &, so DIV 3 yields the text DIV = 21.
                    ' The trailing + 0 coerces the result to a number under Option Strict Off.
                    Dim Ｋ符 As Decimal
                    Dim Ｊ符 As Decimal
                    Dim 療率 As Decimal
                    Dim Ｋ療 As Decimal
                    Dim Ｊ療 As Decimal
                    Dim 往生内 As Decimal
                    Dim 療合計 As Decimal
                    Ｋ符 = rsl("tb1_J0011") - rsl("tb1_J0014") _
                            + Refer2("JISY08F21C", "J0011-J0014", _
                            "NENDO = '" & rsl("tb1_NENDO") & "'" & _
                            " And TCD = " & rsl("tb1_TCD") & _
                            " And HCD = " & rsl("tb1_HCD") & _
                            " And DIV = " & rsl("tb1_DIV") + 18, "") + 0

                    Ｊ符 = Refer2("JISY09F21A", "J0011-J0014", _
                            "NENDO = '" & rsl("tb1_NENDO") & "'" & _
                            " And " & _
                            "TCD" & " = " & rsl("tb1_TCD") & _
                            " And " & _
                            "HCD" & " = " & rsl("tb1_HCD") & _
                            " And " & _
                            "DIV" & " = " & rsl("tb1_DIV"), "") + _
                            Refer2("JISY09F21A", "J0011-J0014", _
                            "NENDO = '" & rsl("tb1_NENDO") & "'" & _
                            " And TCD = " & rsl("tb1_TCD") & _
                            " And HCD = " & rsl("tb1_HCD") & _
                            " And DIV = " & rsl("tb1_DIV") + 18, "") + 0

                    往生内 = Ｋ符 + Ｊ符

                    療率 = rsl("tb1_J0017") + 0

                    'Ｋ療＝四捨五入（Ｋ符×療率,0）
                    Ｋ療 = cm.Round(Ｋ符 * 療率, 0, 1)

                    'Ｊ療＝四捨五入（Ｊ符×療率,0）
                    Ｊ療 = cm.Round(Ｊ符 * 療率, 0, 1)

                    療合計 = Ｋ療 + Ｊ療

                    ''20140316合計額は枚数×療養費金額
                    sql = "insert into JISY07WK("
                    sql = sql & "  NENDO"
                    sql = sql & " ,TUKI"
                    sql = sql & " ,TCD"
                    sql = sql & " ,HCD"
                    sql = sql & " ,DIV"
                    sql = sql & " ,CHKKEY"
                    sql = sql & " ,J0001"
                    sql = sql & " ,J0002"
                    sql = sql & " ,J0003"
                    sql = sql & " ,J0004"
                    sql = sql & " ,J0040"
                    sql = sql & " ,J0041"
                    sql = sql & " ,J0042"
                    sql = sql & " ,J0044"
                    sql = sql & " ,J0045"
                    sql = sql & ")"
                    sql = sql & " values("
                    sql = sql & " " & "'" & rsl("tb1_NENDO") & "'"
                    ' A null TUKI is written as SQL null rather than as a quoted empty string.
                    sql = sql & "," & IIf(IsDBNull(rsl("tb1_TUKI")), "null", "'" & rsl("tb1_TUKI") & "'")
                    sql = sql & "," & rsl("tb1_TCD").ToString
                    sql = sql & "," & rsl("tb1_HCD").ToString
                    ' DIV is copied from the source row here, but J06032更ST later overwrites it
                    ' with the running number.
                    sql = sql & "," & "'" & rsl("tb1_DIV") & "'"
                    ' Appending "" turns DBNull into empty text, and doubling single quotes keeps
                    ' the literal intact.
                    sql = sql & "," & "'" & Replace(rsl("tb1_CHKKEY") & "", "'", "''") & "'"
                    sql = sql & "," & "'" & Replace(rsl("tb1_J0001") & "", "'", "''") & "'"
                    sql = sql & "," & "'" & Replace(rsl("tb1_J0002") & "", "'", "''") & "'"
                    sql = sql & "," & "'" & Replace(rsl("tb1_J0003") & "", "'", "''") & "'"
                    sql = sql & "," & "'" & Replace(rsl("tb1_J0004") & "", "'", "''") & "'"
                    sql = sql & "," & "'" & Replace(rsl("tb1_J0010") & "", "'", "''") & "'"
                    ' J0041 gets the count total and J0045 the sum of the separately rounded
                    ' parts, which can differ from rounding the total. For example, with rate 0.4
                    ' and Ｋ符 = Ｊ符 = 1, each part rounds to 0 for a sum of 0, while 0.8 would round
                    ' to 1.
                    sql = sql & "," & "'" & Ｋ符 + Ｊ符 & "'"
                    ' J0042 is inserted as 0 for every row.
                    sql = sql & "," & 0
                    sql = sql & "," & "'" & rsl("tb1_J0017") + 0 & "'"
                    sql = sql & "," & "'" & Ｋ療 + Ｊ療 & "'"
                    sql = sql & ");"
                    db.ExecuteSql(sql)

                Loop
            End If
            s = True
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the message gains the
            ' method name.
            Throw New Exception("J06032更21 " & ex.Message, ex)
        Finally
            ' The reader is disposed even when the loop throws.
            If rsl IsNot Nothing Then rsl.Dispose()
        End Try

        Return s

    End Function
#End Region

#Region "J06032更ST"
    '機能      :未収金データの連番更新
    '返り値    :True:正常、False:エラー
    Public Function J06032更ST() As Boolean
        Dim rsl As OdbcDataReader = Nothing
        Dim sql As String
        Dim updateSQL As String
        Dim s As Boolean = False
        ' Ｔcd and Ｈcd start at 0. Rows from J06032更21 have HCD 300 to 887, so the first row always
        ' opens a new group.
        Dim Ｔcd As Integer = 0
        Dim Ｈcd As Integer = 0
        Dim NO As Integer = 0

        sql = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J0001 as tb1_J0001"
        sql = sql & ",tb1.J0002 as tb1_J0002"
        sql = sql & ",tb1.J0003 as tb1_J0003"
        sql = sql & ",tb1.J0004 as tb1_J0004"
        sql = sql & ",tb1.J0040 as tb1_J0040"
        sql = sql & ",tb1.J0041 as tb1_J0041"
        sql = sql & ",tb1.J0042 as tb1_J0042"
        sql = sql & ",tb1.J0044 as tb1_J0044"
        sql = sql & ",tb1.J0045 as tb1_J0045"
        sql = sql & " from JISY07WK as tb1"
        ' Within each HCD, larger J0041 totals get lower numbers, with J0001 breaking ties. Rows
        ' from J06032更21 share one TCD, so ordering by HCD keeps each TCD/HCD group contiguous.
        sql = sql & " order by tb1.HCD,tb1.J0041 desc,tb1.J0001;"

        Try
            rsl = db.ExecuteSql2(sql)
            If rsl.HasRows Then
                Do While rsl.Read()
                    ''太組区分ブレイク時採番開始
                    If Ｔcd <> rsl("tb1_TCD") Or Ｈcd <> rsl("tb1_HCD") Then
                        Ｔcd = rsl("tb1_TCD")
                        Ｈcd = rsl("tb1_HCD")
                        ' For example, HCD 301 rows with J0041 500 and 200 followed by an HCD 302
                        ' row get DIV 1, 2, then 1 again.
                        NO = 1
                    Else
                        NO = NO + 1
                    End If

                    updateSQL = "UPDATE JISY07WK SET "
                    updateSQL = updateSQL & " DIV =  " & NO.ToString()
                    ' The update matches on CHKKEY alone, so rows sharing a CHKKEY all end with
                    ' the number of the last one read.
                    updateSQL = updateSQL & " where CHKKEY ='" & Replace(rsl("tb1_CHKKEY") & "", "'", "''") & "';"
                    db.ExecuteSql(updateSQL)
                Loop
            End If
            s = True

        Catch ex As Exception
            ' Errors are wrapped the same way as in J06032更21, so the caller can tell which step
            ' failed.
            Throw New Exception("J06032更ST " & ex.Message, ex)
        Finally
            If rsl IsNot Nothing Then rsl.Dispose()
        End Try

        Return s

    End Function
#End Region

End Class
