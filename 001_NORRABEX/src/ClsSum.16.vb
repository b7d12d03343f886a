' Recomputes per-insurer totals and looks up single values through the shared db helper. JT22集35
' opens a transaction and selects the JISKT225 rows for the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. For
' each row it sums HENKT125 over that row's STUKI to ETUKI range, writes the sums back to the same
' row by PKSEQ, and commits once at the end. Refer builds a one-column SELECT, decides from the
' item text or the table schema whether the answer is numeric or text, and returns the first row's
' value as a string.
Imports System
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient

Imports NORRABEX.CommonModule

Partial Public Class ClsSum

    ''' <summary>
    ''' Returns True after committing. Any failure is rethrown with the method name prefixed, so the
    ''' method never returns False.
    ''' </summary>
    Public Function JT22集35(gikbn1 As Integer) As Boolean
        Dim reader As OdbcDataReader = Nothing
        Dim reader2 As OdbcDataReader = Nothing
        Dim ret As Boolean = False

        Dim mySql As String = ""
        mySql += " select"
        mySql += " tb1.*"
        mySql += ",tb2.STUKI"
        mySql += ",tb2.ETUKI"
        mySql += " from JISKT225 as tb1"
        mySql += " inner join JISKT22 as tb2 on tb1.NENDO = tb2.NENDO and tb1.TCD = tb2.TCD and tb1.HCD = tb2.HCD"
        ' Only HCD values from 300 to 887 are taken. Each row also carries STUKI and ETUKI from
        ' the JISKT22 row that shares its NENDO, TCD and HCD.
        mySql += " where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " and tb1.HCD between 300 and 887"
        ' When gikbn1 is 0, only the single HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is picked. When it is 1,
        ' every HCD whose 保険者マスタ row has SEL = 1 is picked. Any other value matches no rows, so
        ' the loop is skipped and the empty transaction still commits and returns True.
        mySql += " and ((" & gikbn1 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ") or (" & gikbn1 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1))"

        Try
            ' The transaction is opened before the first read so that all row updates below are
            ' committed together at the end. Whether they are rolled back on failure depends on
            ' ConFlg.
            db.BeginTransaction()
            reader = db.ExecuteSql2(mySql, -1)
            If reader.HasRows Then
                While reader.Read
                    Dim sql As String

                    sql = ""
                    ' Sums 69 HENKT125 columns. Filtering on a single TCD and HCD and grouping by
                    ' them yields at most one row.
                    sql += "select"
                    sql += " sum(H1001) as tb1_H1001"
                    sql += ",sum(H1002) as tb1_H1002"
                    sql += ",sum(H1003) as tb1_H1003"
                    sql += ",sum(H1004) as tb1_H1004"
                    sql += ",sum(H1007) as tb1_H1007"
                    sql += ",sum(H1011) as tb1_H1011"
                    sql += ",sum(H1012) as tb1_H1012"
                    sql += ",sum(H1013) as tb1_H1013"
                    sql += ",sum(H1014) as tb1_H1014"
                    sql += ",sum(H1017) as tb1_H1017"
                    sql += ",sum(H1021) as tb1_H1021"
                    sql += ",sum(H1023) as tb1_H1023"
                    sql += ",sum(H1024) as tb1_H1024"
                    sql += ",sum(H1027) as tb1_H1027"
                    sql += ",sum(H1031) as tb1_H1031"
                    sql += ",sum(H1032) as tb1_H1032"
                    sql += ",sum(H1033) as tb1_H1033"
                    sql += ",sum(H1034) as tb1_H1034"
                    sql += ",sum(H1037) as tb1_H1037"
                    sql += ",sum(H1041) as tb1_H1041"
                    sql += ",sum(H1042) as tb1_H1042"
                    sql += ",sum(H1043) as tb1_H1043"
                    sql += ",sum(H1044) as tb1_H1044"
                    sql += ",sum(H1047) as tb1_H1047"
                    sql += ",sum(H1051) as tb1_H1051"
                    sql += ",sum(H1052) as tb1_H1052"
                    sql += ",sum(H1053) as tb1_H1053"
                    sql += ",sum(H1054) as tb1_H1054"
                    sql += ",sum(H1057) as tb1_H1057"
                    sql += ",sum(H1081) as tb1_H1081"
                    sql += ",sum(H1082) as tb1_H1082"
                    sql += ",sum(H1083) as tb1_H1083"
                    sql += ",sum(H1084) as tb1_H1084"
                    sql += ",sum(H1085) as tb1_H1085"
                    sql += ",sum(H1086) as tb1_H1086"
                    sql += ",sum(H1087) as tb1_H1087"
                    sql += ",sum(H1088) as tb1_H1088"
                    sql += ",sum(H1091) as tb1_H1091"
                    sql += ",sum(H1092) as tb1_H1092"
                    sql += ",sum(H1093) as tb1_H1093"
                    sql += ",sum(H1094) as tb1_H1094"
                    sql += ",sum(H1095) as tb1_H1095"
                    sql += ",sum(H1096) as tb1_H1096"
                    sql += ",sum(H1097) as tb1_H1097"
                    sql += ",sum(H1098) as tb1_H1098"
                    sql += ",sum(H1181) as tb1_H1181"
                    sql += ",sum(H1182) as tb1_H1182"
                    sql += ",sum(H1183) as tb1_H1183"
                    sql += ",sum(H1191) as tb1_H1191"
                    sql += ",sum(H1192) as tb1_H1192"
                    sql += ",sum(H1193) as tb1_H1193"
                    sql += ",sum(H1201) as tb1_H1201"
                    sql += ",sum(H1202) as tb1_H1202"
                    sql += ",sum(H1203) as tb1_H1203"
                    sql += ",sum(H1211) as tb1_H1211"
                    sql += ",sum(H1212) as tb1_H1212"
                    sql += ",sum(H1213) as tb1_H1213"
                    sql += ",sum(H1221) as tb1_H1221"
                    sql += ",sum(H1222) as tb1_H1222"
                    sql += ",sum(H1223) as tb1_H1223"
                    sql += ",sum(H1231) as tb1_H1231"
                    sql += ",sum(H1232) as tb1_H1232"
                    sql += ",sum(H1233) as tb1_H1233"
                    sql += ",sum(H1241) as tb1_H1241"
                    sql += ",sum(H1242) as tb1_H1242"
                    sql += ",sum(H1243) as tb1_H1243"
                    sql += ",sum(H1251) as tb1_H1251"
                    sql += ",sum(H1252) as tb1_H1252"
                    sql += ",sum(H1253) as tb1_H1253"
                    sql += " from HENKT125 as tb1"
                    ' The month bounds come from the current outer row and are inclusive, because
                    ' between includes both ends. TCD and HCD tie the sums to that same row.
                    sql &= " where tb1.TUKI between '" & reader("STUKI") & "' and '" & reader("ETUKI") & "' and tb1.TCD = " & reader("TCD") & " and tb1.HCD = " & reader("HCD")
                    sql += " group by tb1.TCD , tb1.HCD;"

                    reader2 = db.ExecuteSql2(sql, -1)
                    ' When HENKT125 has no rows in the range, no group is returned. The JISKT225
                    ' row then keeps its previous J values rather than being set to zero.
                    If reader2.HasRows Then
                        reader2.Read()

                        ' Source columns map to targets in blocks. H1001 to H1027 keep their
                        ' suffix (H1004 goes to J2004). H1031 to H1037 go to J2051 to J2057, and
                        ' H1041 to H1057 go to J2071 to J2087. H1081 to H1098 go to J4081 to
                        ' J4098. H1181 to H1253 drop their suffix by 90 (H1212 goes to J2122).
                        sql = "update JISKT225 set "
                        sql &= " J2001 = " & reader2("tb1_H1001")
                        sql &= ",J2002 = " & reader2("tb1_H1002")
                        sql &= ",J2003 = " & reader2("tb1_H1003")
                        sql &= ",J2004 = " & reader2("tb1_H1004")
                        sql &= ",J2007 = " & reader2("tb1_H1007")
                        sql &= ",J2011 = " & reader2("tb1_H1011")
                        sql &= ",J2012 = " & reader2("tb1_H1012")
                        sql &= ",J2013 = " & reader2("tb1_H1013")
                        sql &= ",J2014 = " & reader2("tb1_H1014")
                        sql &= ",J2017 = " & reader2("tb1_H1017")
                        sql &= ",J2021 = " & reader2("tb1_H1021")
                        sql &= ",J2023 = " & reader2("tb1_H1023")
                        sql &= ",J2024 = " & reader2("tb1_H1024")
                        sql &= ",J2027 = " & reader2("tb1_H1027")
                        sql &= ",J2051 = " & reader2("tb1_H1031")
                        sql &= ",J2052 = " & reader2("tb1_H1032")
                        sql &= ",J2053 = " & reader2("tb1_H1033")
                        sql &= ",J2054 = " & reader2("tb1_H1034")
                        sql &= ",J2057 = " & reader2("tb1_H1037")
                        sql &= ",J2071 = " & reader2("tb1_H1041")
                        sql &= ",J2072 = " & reader2("tb1_H1042")
                        sql &= ",J2073 = " & reader2("tb1_H1043")
                        sql &= ",J2074 = " & reader2("tb1_H1044")
                        sql &= ",J2077 = " & reader2("tb1_H1047")
                        sql &= ",J2081 = " & reader2("tb1_H1051")
                        sql &= ",J2082 = " & reader2("tb1_H1052")
                        sql &= ",J2083 = " & reader2("tb1_H1053")
                        sql &= ",J2084 = " & reader2("tb1_H1054")
                        sql &= ",J2087 = " & reader2("tb1_H1057")
                        sql &= ",J4081 = " & reader2("tb1_H1081")
                        sql &= ",J4082 = " & reader2("tb1_H1082")
                        sql &= ",J4083 = " & reader2("tb1_H1083")
                        sql &= ",J4084 = " & reader2("tb1_H1084")
                        sql &= ",J4085 = " & reader2("tb1_H1085")
                        sql &= ",J4086 = " & reader2("tb1_H1086")
                        sql &= ",J4087 = " & reader2("tb1_H1087")
                        sql &= ",J4088 = " & reader2("tb1_H1088")
                        sql &= ",J4091 = " & reader2("tb1_H1091")
                        sql &= ",J4092 = " & reader2("tb1_H1092")
                        sql &= ",J4093 = " & reader2("tb1_H1093")
                        sql &= ",J4094 = " & reader2("tb1_H1094")
                        sql &= ",J4095 = " & reader2("tb1_H1095")
                        sql &= ",J4096 = " & reader2("tb1_H1096")
                        sql &= ",J4097 = " & reader2("tb1_H1097")
                        sql &= ",J4098 = " & reader2("tb1_H1098")
                        sql &= ",J2091 = " & reader2("tb1_H1181")
                        sql &= ",J2092 = " & reader2("tb1_H1182")
                        sql &= ",J2093 = " & reader2("tb1_H1183")
                        sql &= ",J2101 = " & reader2("tb1_H1191")
                        sql &= ",J2102 = " & reader2("tb1_H1192")
                        sql &= ",J2103 = " & reader2("tb1_H1193")
                        sql &= ",J2111 = " & reader2("tb1_H1201")
                        sql &= ",J2112 = " & reader2("tb1_H1202")
                        sql &= ",J2113 = " & reader2("tb1_H1203")
                        sql &= ",J2121 = " & reader2("tb1_H1211")
                        sql &= ",J2122 = " & reader2("tb1_H1212")
                        sql &= ",J2123 = " & reader2("tb1_H1213")
                        sql &= ",J2131 = " & reader2("tb1_H1221")
                        sql &= ",J2132 = " & reader2("tb1_H1222")
                        sql &= ",J2133 = " & reader2("tb1_H1223")
                        sql &= ",J2141 = " & reader2("tb1_H1231")
                        sql &= ",J2142 = " & reader2("tb1_H1232")
                        sql &= ",J2143 = " & reader2("tb1_H1233")
                        sql &= ",J2151 = " & reader2("tb1_H1241")
                        sql &= ",J2152 = " & reader2("tb1_H1242")
                        sql &= ",J2153 = " & reader2("tb1_H1243")
                        sql &= ",J2161 = " & reader2("tb1_H1251")
                        sql &= ",J2162 = " & reader2("tb1_H1252")
                        sql &= ",J2163 = " & reader2("tb1_H1253")
                        ' Only the outer row is updated, identified by its PKSEQ, so each JISKT225
                        ' row receives only the sums for its own TCD, HCD and month range.
                        sql &= " where PKSEQ = " & reader("PKSEQ")
                        sql += ";"
                        db.ExecuteSql(sql, -1)
                    End If
                    ' reader2 is closed on every iteration before the next HENKT125 query reuses
                    ' the variable. The Finally block covers a failure that happens partway
                    ' through an iteration.
                    reader2.Dispose()
                End While
            End If
            db.CommitTransaction()
            ret = True
        Catch ex As Exception
            ' Rollback runs only when ConFlg is True. The original exception is kept as the
            ' InnerException of the rethrown one.
            If ConFlg = True Then
                db.RollbackTransaction()
            End If
            Throw New Exception("JT22集35 " & ex.Message, ex)
        Finally
            If reader2 IsNot Nothing Then
                reader2.Dispose()
            End If
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' pTable, pItem and pCond are inserted into the statement as given. An empty pCond means no
    ''' Where clause is added. Returns the first matching row's value as a string.
    ''' </summary>
    Public Function Refer(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As String
        Dim myRecord As String = ""
        Dim selected As Boolean = False
        Dim reader As Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim myTable As New DataTable
        Dim [cType] As String
        Dim rType As Boolean = False


        ' An item containing +, -, * or / is treated as an expression. It is aliased as item,
        ' assumed numeric, and the schema lookup is skipped. Example: pItem "QTY*2" on table T
        ' gives "SELECT QTY*2 as item FROM T;".
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            selected = True
            rType = True
            pItem = pItem & " as item"
        End If

        sqlstr = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sqlstr = sqlstr & " Where " & pCond
        End If
        sqlstr = sqlstr & ";"

        Try
            If selected = False Then
                ' The schema is requested with the lowercased table name, and COLUMN_NAME is
                ' compared with the lowercased pItem. If no column matches, rType stays False and
                ' the value is handled as text.
                myTable = db.GetSchema(pTable.ToLower)

                For cnt As Integer = 0 To myTable.Rows.Count - 1
                    If myTable.Rows(cnt)("COLUMN_NAME").ToString = pItem.ToLower Then
                        [cType] = CStr(myTable.Rows(cnt)("TYPE_NAME"))
                        ' Any type name containing char, date or time marks the column as text
                        ' (rType False). Every other type name sets rType to True.
                        If [cType].IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 Or [cType].IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 Or [cType].IndexOf("date", StringComparison.OrdinalIgnoreCase) >= 0 Or [cType].IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 Or [cType].IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 Then
                            rType = False
                        Else
                            rType = True
                        End If
                        Exit For
                    End If
                Next
            End If

            reader = db.ExecuteSql2(sqlstr, -1)

            ' Only the first row is read, even if pCond matches several rows.
            If reader.HasRows Then
                reader.Read()

                If selected = True Then
                    ' An expression has no column name of its own, so it must be read back through
                    ' the alias added above.
                    myRecord = GetValue(reader, "item", rType)
                Else
                    myRecord = GetValue(reader, pItem, rType)
                End If

            Else
                ' With no matching row, numeric items yield "0" and text items yield an empty
                ' string, so this path never returns Nothing.
                If rType = True Then
                    myRecord = "0"
                Else
                    myRecord = ""
                End If
            End If
            reader.Dispose()

        Catch ex As Exception
            ' Errors are rethrown with the method name prefixed and the original exception as
            ' InnerException.
            Throw New Exception("Refer " & ex.Message, ex)
        Finally
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try

        Return myRecord
    End Function
End Class
