' Rebuilds the work table JISY07WK from the 41 data. It empties the table, then selects matching
' JISY08F41 rows for the current year and prefecture. For each selected row it writes one work row
' holding combined net amounts and their rounded products with J0017. Those amounts come from four
' rows per selected row: the row itself, its JISY08F41 partner at DIV+18, and the JISY09F41 rows
' at DIV and DIV+18, the last three read through Refer2. Because the delete runs first, each call
' replaces the work contents instead of adding to them.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsKousin

    ''' <summary>
    ''' 41の集計
    ''' </summary>
    ''' <param name="gikbn1">
    ''' 1=議会用集計する
    ''' </param>
    Public Function J06031更41(ByVal gikbn1 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim owhere As String
        Dim sql As String
        Dim s As Boolean = False

        '初期化
        db.ExecuteSql("Delete From JISY07WK")

        '対象データ抽出
        sql = "select "
        sql = sql + " tb1.NENDO as tb1_NENDO"
        sql = sql + ",tb1.TUKI as tb1_TUKI"
        sql = sql + ",tb1.TCD as tb1_TCD"
        sql = sql + ",tb1.HCD as tb1_HCD"
        sql = sql + ",tb1.DIV as tb1_DIV"
        sql = sql + ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql + ",tb1.J0001 as tb1_J0001"
        sql = sql + ",tb1.J0002 as tb1_J0002"
        sql = sql + ",tb1.J0003 as tb1_J0003"
        sql = sql + ",tb1.J0004 as tb1_J0004"
        sql = sql + ",tb1.J0010 as tb1_J0010"            '契約総被保険者数(当月人員)
        sql = sql + ",tb1.J0011 as tb1_J0011"
        sql = sql + ",tb1.J0014 as tb1_J0014"
        sql = sql + ",tb1.J0017 as tb1_J0017"
        sql = sql + " from JISY08F41 as tb1"
        ' With gikbn1 = 0 only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken, with 1 every HCD whose 保険者マスタ SEL
        ' is 1, and any other value matches nothing. Rows also need a non-empty J0010, HCD 300 to
        ' 887, DIV 1 to 18, and a nonzero J0011 in this row, its DIV+18 partner or either
        ' JISY09F41 counterpart.
        owhere = "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                 " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                 " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                       " and   " & gikbn1.ToString & " = 0) " &
                       "or ( " &
                          "(select SEL from 保険者マスタ where  TCD = tb1.TCD " &
                           " and  HCD = tb1.HCD) " &
                           " = 1 " &
                           " and   " & gikbn1.ToString & "= 1)) " &
                       " and  tb1.J0010<>'' " &
                       " and  tb1.HCD between 300 and 887 " &
                       " and  tb1.DIV between 01 and 18 " &
                       " and  (tb1.J0011<>0 " &
                              " or " &
                               " ( " &
                                 "(select J0011" &
                                  " from JISY08F41" &
                                  " where  NENDO = tb1.NENDO " &
                                    " and  TCD = tb1.TCD " &
                                    " and  HCD = tb1.HCD " &
                                    " and  DIV = tb1.DIV+18)" &
                                    " <>0" &
                               ") " &
                              " or " &
                                "  (select J0011" &
                                 " from JISY09F41" &
                                 " where  NENDO = tb1.NENDO " &
                                 " and  TCD = tb1.TCD " &
                                 " and  HCD = tb1.HCD " &
                                 " and  DIV = tb1.DIV)" &
                                 " <>0 " &
                              " or " &
                                "  (select J0011" &
                                 " from JISY09F41" &
                                 " where  NENDO = tb1.NENDO " &
                                 " and  TCD = tb1.TCD " &
                                 " and  HCD = tb1.HCD " &
                                 " and  DIV = tb1.DIV+18)" &
                                 " <>0" &
                              ") "

        sql = sql & owhere

        Try
            '物件取得
            rs = db.ExecuteSql2(sql)

            ' With no matching rows the work table stays empty and the function still returns
            ' True.
            If rs.HasRows Then
                Do Until rs.Read = False

                    ' mj0011 is this row's J0011 minus J0014 plus the same difference from the
                    ' JISY08F41 row at DIV+18. In "DIV = " & rs("tb1_DIV") + 18 the + binds before
                    ' &, so DIV 5 looks up DIV 23.
                    Dim mj0011 As Decimal
                    Dim mj0012 As Decimal
                    Dim mj0015 As Decimal
                    Dim mj0017 As Decimal
                    Dim wkj0011 As Decimal
                    Dim wkj0012 As Decimal
                    Dim wkj0014 As Decimal

                    '仮入金
                    mj0011 = rs("tb1_J0011") - rs("tb1_J0014") + Refer2("JISY08F41", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & rs("tb1_DIV") + 18, "") + 0
                    ' mj0012 sums J0011-J0014 from the JISY09F41 rows at the same DIV and at
                    ' DIV+18, with the same year, TCD and HCD.
                    mj0012 = Refer2("JISY09F41", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD") & " And " & "DIV" & " = " & rs("tb1_DIV"), "") + Refer2("JISY09F41", "J0011-J0014", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = " & rs("tb1_DIV") + 18, "") + 0
                    mj0015 = mj0011 + mj0012

                    mj0017 = rs("tb1_J0017") + 0
                    ' Each part is multiplied by J0017 and passed to cm.Round with 0 as the digits
                    ' argument before summing, so J0045 is the sum of two separately rounded
                    ' products. Example: nets 800 and 300 give mj0011 1100, JISY09F41 nets 400 and
                    ' 100 give mj0012 500, and with J0017 3 this yields J0041 1600 and J0045
                    ' 3300+1500 = 4800.
                    wkj0011 = cm.Round(mj0011 * mj0017, 0, 1)
                    wkj0012 = cm.Round(mj0012 * mj0017, 0, 1)
                    wkj0014 = wkj0011 + wkj0012


                    ' J0040 gets J0010, J0041 the combined net, J0042 zero, J0044 J0017, and J0045
                    ' the rounded total; the key columns are copied unchanged.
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
                    sql = sql & " '" & rs("tb1_NENDO") & "'"
                    ' A null TUKI is written as SQL null rather than as a quoted text.
                    sql = sql & "," & IIf(IsDBNull(rs("tb1_TUKI")), "null", "'" & rs("tb1_TUKI") & "'")
                    sql = sql & "," & rs("tb1_TCD").ToString
                    sql = sql & "," & rs("tb1_HCD").ToString
                    sql = sql & ",'" & rs("tb1_DIV") & "'"
                    ' Text values double embedded quotes so the literal stays intact; TCD and HCD
                    ' are appended unquoted as numbers.
                    sql = sql & ",'" & rs("tb1_CHKKEY").ToString().Replace("'", "''") & "'"
                    sql = sql & ",'" & rs("tb1_J0001").ToString().Replace("'", "''") & "'"
                    sql = sql & ",'" & rs("tb1_J0002").ToString().Replace("'", "''") & "'"
                    sql = sql & ",'" & rs("tb1_J0003").ToString().Replace("'", "''") & "'"
                    sql = sql & ",'" & rs("tb1_J0004").ToString().Replace("'", "''") & "'"
                    sql = sql & ",'" & rs("tb1_J0010").ToString().Replace("'", "''") & "'"
                    sql = sql & ",'" & mj0011 + mj0012 & "'"
                    sql = sql & ",0"
                    sql = sql & ",'" & rs("tb1_J0017") + 0 & "'"
                    sql = sql & ",'" & wkj0011 + wkj0012 & "'"
                    sql = sql & ");"

                    db.ExecuteSql(sql)
                Loop
            End If

            ' Reached only after every insert succeeds; any error is rethrown by the catch, so a
            ' returned value is always True.
            s = True

        Catch ex As Exception
            ' The message gets the function name as a prefix, and the original exception is kept
            ' as the inner exception.
            Throw New Exception("J06031更41 " & ex.Message, ex)
        Finally
            ' The reader is released whether the loop finished or failed; the Delete at the top is
            ' outside Try, so its errors pass through unwrapped.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        Return s

    End Function


End Class
