' Rebuilds the JISY07WK work table and then ranks its rows. J060123更21 empties the table, reads
' qualifying JISY08F21C rows for the global year and prefecture, and inserts one work row per
' source row, filling the count columns through Refer2 lookups. J060122更ST then walks the work
' table in HCD and J0041SORT order and overwrites each row's DIV with its position inside its
' TCD/HCD group. Because J060122更ST renumbers whatever the table holds, it only reflects the
' current selection when run after J060123更21. Both methods share the db connection and report
' failure by throwing, never by returning False.
Partial Public Class ClsKousin

    ''' <summary>
    ''' 健診積残リストワーク更新処理
    ''' </summary>
    Public Function J060122更ST() As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim SQL As String
        Dim SQL_U As String
        'CHANGE START 2022/09/27
        Dim NOW_TCD As Integer = 0
        Dim NOW_HCD As Integer = 0
        'CHANGE END   2022/09/27
        Dim DIV As Integer = 0


        SQL = "select "
        SQL += " tb1.NENDO as tb1_NENDO"        'データ年度
        SQL += ",tb1.TUKI as tb1_TUKI"          'データ月
        SQL += ",tb1.TCD as tb1_TCD"            '都道府県
        SQL += ",tb1.HCD as tb1_HCD"            '保険者
        SQL += ",tb1.DIV as tb1_DIV"            '区分
        SQL += ",tb1.CHKKEY as tb1_CHKKEY"      'チェックキー
        SQL += ",tb1.J0001 as tb1_J0001"        '事業所数
        SQL += ",tb1.J0002 as tb1_J0002"        '特定検診対象者数
        SQL += ",tb1.J0003 as tb1_J0003"        '集団健診対象者数
        SQL += ",tb1.J0004 as tb1_J0004"        '個別健診対象者数
        SQL += ",tb1.J0040 as tb1_J0040"        '予診数
        SQL += ",tb1.J0041 as tb1_J0041"        '受診数
        SQL += ",tb1.J0042 as tb1_J0042"        '予診未
        SQL += ",tb1.J0044 as tb1_J0044"        '状況報告書対象人員
        SQL += ",tb1.J0045 as tb1_J0045"        '検診率
        SQL += ",tb1.J0341 as tb1_J0341"        '男_受診数(75)
        SQL += ",tb1.J0345 as tb1_J0345"        '男_検診率(75)
        SQL += ",tb1.J0641 as tb1_J0641"        '女_受診数(75)
        SQL += ",tb1.J0645 as tb1_J0645"        '女_検診率(75)
        SQL += ",tb1.J0041SORT as tb1_J0041SORT"        '受診数(ソート用)
        SQL += " from JISY07WK as tb1"
        ' The ordering defines the rank: within each HCD, the largest J0041SORT comes first, and
        ' ties are broken by ascending J0001.
        SQL += " order by tb1.HCD,tb1.J0041SORT desc,tb1.J0001;"

        Try
            dr = db.ExecuteSql2(SQL)
            If dr.HasRows Then
                ' A change in TCD or HCD restarts DIV at 1, and otherwise DIV counts up. For
                ' example, rows HCD 300 (sort 50), HCD 300 (sort 30) and HCD 301 (sort 70) get DIV
                ' 1, 2 and 1. Even if the first row's keys are 0 and 0, the Else branch raises the
                ' initial 0 to 1.
                Do While dr.Read
                    'CHANGE START 2022/09/27
                    If NOW_TCD <> dr("tb1_TCD") Or NOW_HCD <> dr("tb1_HCD") Then
                        NOW_TCD = dr("tb1_TCD")
                        NOW_HCD = dr("tb1_HCD")
                        'CHANGE END   2022/09/27
                        DIV = 1
                    Else
                        DIV = DIV + 1
                    End If
                    SQL_U = "UPDATE JISY07WK SET "
                    SQL_U += " DIV =  " & DIV
                    ' CHKKEY identifies the row to update, with quotes doubled so that it stays
                    ' one SQL literal; every row sharing that key receives this DIV.
                    SQL_U += " where CHKKEY ='" & dr("tb1_CHKKEY").ToString().Replace("'", "''") & "';"
                    db.ExecuteSql(SQL_U)
                Loop
            End If
            ' Reached only when the loop finishes, and any error is rethrown with the method name
            ' prefixed, so the function returns True or throws.
            rtn = True
        Catch ex As Exception
            Throw New Exception("J060122更ST " + ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return rtn
    End Function


    ''' <summary>
    ''' gikbn1 = 0 selects only the global insurer number, and 1 selects every insurer whose
    ''' 保険者マスタ.SEL is 1; the filter matches no rows for any other value.
    ''' </summary>
    Public Function J060123更21(ByVal gikbn1 As Integer) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim SQL As String
        Dim SQL2 As String

        '２重登録防止（削除してから挿入）
        db.ExecuteSql("Delete From JISY07WK")

        SQL = "select "
        SQL += " tb1.NENDO as tb1_NENDO"        'データ年度
        SQL += ",tb1.TUKI as tb1_TUKI"          'データ月
        SQL += ",tb1.TCD as tb1_TCD"            '都道府県
        SQL += ",tb1.HCD as tb1_HCD"            '保険者
        SQL += ",tb1.DIV as tb1_DIV"            '区分
        SQL += ",tb1.CHKKEY as tb1_CHKKEY"      'チェックキー
        SQL += ",tb1.J0001 as tb1_J0001"        '事業所数
        SQL += ",tb1.J0002 as tb1_J0002"        '特定検診対象者数
        SQL += ",tb1.J0003 as tb1_J0003"        '集団健診対象者数
        SQL += ",tb1.J0004 as tb1_J0004"        '個別健診対象者数
        SQL += ",tb1.J0010 as tb1_J0010"        '住所
        SQL += ",tb1.J0017 as tb1_J0017"        '男1
        SQL += ",tb1.J0011 as tb1_J0011"        '男2   J0011 - J0014 ?
        SQL += ",tb1.J0014 as tb1_J0014"        '男5
        SQL += " from JISY08F21C as tb1"
        ' Rows must have a non-empty J0010, HCD 300–887 and DIV 1–18. They must also have a
        ' nonzero J0011 either on the row itself or on its companion row at DIV+18 for the same
        ' year, prefecture and insurer.
        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
            & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1)) " _
            & " and  tb1.J0010<>''" _
            & " " & " and  tb1.HCD between 300 and 887" _
            & " " & " and  tb1.DIV between 01 and 18" _
            & " " & " and  (tb1.J0011<>0 " & " or  ( (select J0011 from JISY08F21C where  NENDO = tb1.NENDO " & " and  TCD = tb1.TCD " & " and  HCD = tb1.HCD " & " and  DIV = tb1.DIV+18) <>0))" & " "
        Try
            dr = db.ExecuteSql2(SQL)
            If dr.HasRows Then
                ' Each selected row produces exactly one INSERT, run while the reader is still
                ' open.
                Do While dr.Read
                    SQL2 = "insert into JISY07WK("
                    SQL2 += "  NENDO"   'データ年度
                    SQL2 += " ,TUKI"    'データ月
                    SQL2 += " ,TCD"     '都道府県
                    SQL2 += " ,HCD"     '保険者
                    SQL2 += " ,DIV"     '区分
                    SQL2 += " ,CHKKEY"  'チェックキー
                    SQL2 += " ,J0001"   '事業所数
                    SQL2 += " ,J0002"   '特定検診対象者数
                    SQL2 += " ,J0003"   '集団健診対象者数
                    SQL2 += " ,J0004"   '個別健診対象者数
                    SQL2 += " ,J0040"   '予診数
                    SQL2 += " ,J0041"   '受診数
                    SQL2 += " ,J0042"   '予診未
                    SQL2 += " ,J0044"   '状況報告書対象人員
                    SQL2 += " ,J0045"   '検診率
                    SQL2 += " ,J0341"   '男_受診数(75)
                    SQL2 += " ,J0345"   '男_検診率(75)
                    SQL2 += " ,J0641"   '女_受診数(75)
                    SQL2 += " ,J0645"   '女_検診率(75)
                    SQL2 += " ,J0041SORT"   '受診数(ソート用)
                    SQL2 += ")"
                    ' Values map to the column list by position, so the 7227, 7228 and 7229 sums
                    ' below fill J0041, J0341 and J0641, and the last value fills J0041SORT.
                    SQL2 += " values("
                    SQL2 += " '" & dr("tb1_NENDO") & "'"   'データ年度
                    ' A missing month is written as SQL null instead of a quoted empty value.
                    SQL2 += "," & IIf(IsDBNull(dr("tb1_TUKI")), "null", "'" & dr("tb1_TUKI") & "'")        'データ月
                    SQL2 += "," & dr("tb1_TCD").ToString   '都道府県
                    SQL2 += "," & dr("tb1_HCD").ToString   '保険者
                    SQL2 += ",'" & dr("tb1_DIV") & "'"   '区分
                    SQL2 += ",'" & dr("tb1_CHKKEY").ToString().Replace("'", "''") & "'"  'チェックキー
                    SQL2 += ",'" & dr("tb1_J0001") & "'"   '事業所数
                    SQL2 += ",'" & dr("tb1_J0002") & "'"   '特定検診対象者数
                    SQL2 += ",'" & dr("tb1_J0003") & "'"   '集団健診対象者数
                    SQL2 += ",'" & dr("tb1_J0004") & "'"   '個別健診対象者数
                    SQL2 += ",'" & dr("tb1_J0010").ToString().Replace("'", "''") & "'"   '住所
                    ' The two lookups run the same J0011-J0014 expression for the row's DIV and
                    ' for DIV+18 under KBN 7227. Because + binds tighter than &, a row with DIV 5
                    ' makes the second condition read DIV = 23.
                    SQL2 += "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") & " And KBN = '7227'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 18 & " And KBN = '7227'", "") + 0
                    SQL2 += ",0"
                    SQL2 += ",'" & dr("tb1_J0017") + 0 & "'"   '男1
                    SQL2 += ",0"
                    ' This is the same DIV/DIV+18 pair as above, with KBN 7228.
                    SQL2 += "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") & " And KBN = '7228'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 18 & " And KBN = '7228'", "") + 0
                    SQL2 += ",0"
                    ' This is the same pair again, with KBN 7229.
                    SQL2 += "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") & " And KBN = '7229'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 18 & " And KBN = '7229'", "") + 0
                    SQL2 += ",0"
                    ' The arithmetic runs before the concatenation. The sort key is this row's
                    ' J0011 minus J0014 plus the J0011-J0014 lookup on the DIV+18 row of
                    ' JISY08F21C, with no KBN condition. For example, J0011 40 and J0014 10
                    ' contribute 30 before the companion value is added. J060122更ST ranks rows by
                    ' this value.
                    SQL2 += "," & dr("tb1_J0011") - dr("tb1_J0014") + Refer2("JISY08F21C", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 18, "") + 0   '男2   J0011 - J0014 ?
                    SQL2 += ");"
                    db.ExecuteSql(SQL2)

                Loop
            End If
            ' As in J060122更ST, any failure surfaces as a thrown exception with this method's
            ' name, not as a False result.
            rtn = True
        Catch ex As Exception
            Throw New Exception("J060123更21 " + ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return rtn
    End Function

End Class
