' Rolls up monthly figures into HENKT225 for the year and prefecture held in the shared globals,
' for insurer codes from 300 to 887. It reads the HENKT225 rows that match, each joined to HENKT22
' for its start and end month. For each row it sums the columns of HENKT125 over those months and
' writes the totals back to the same HENKT225 row by PKSEQ. All the updates run inside one
' transaction on the shared db object, which is committed after the last row. Any error is rolled
' back and thrown again with the method name added to the message.
Imports System.Data.Odbc
Partial Public Class ClsSum

    ''' <summary>
    ''' ３５混合集計（１月～１２月）
    ''' </summary>
    ''' <param name="gikbn1">議員区分</param>
    Public Function HT022集35(ByVal gikbn1 As Integer) As Boolean

        ' Outer reader over the target HENKT225 rows. It stays open for the whole loop, because
        ' each row's TCD, HCD, STUKI, ETUKI and PKSEQ are read from it while the inner query and
        ' the update run.
        Dim myDataReader1 As OdbcDataReader = Nothing
        ' Inner reader for the one row of sums per outer row. It is declared outside the loop so
        ' that the Finally block can dispose it when an exception leaves the loop part way
        ' through.
        Dim myDataReader2 As OdbcDataReader = Nothing
        ' Stays False until the commit succeeds. Every failure is thrown again rather than
        ' returned, so a caller that gets a result always gets True.
        Dim bln As Boolean = False

        ' The values are joined straight into the SQL text. NENDO is compared as a quoted string,
        ' while TCD, HCD and gikbn1 go in as bare numbers.
        Dim SQLtxt As String = ""

        SQLtxt &= " select"
        SQLtxt &= " tb1.*"
        SQLtxt &= ",tb2.STUKI"
        SQLtxt &= ",tb2.ETUKI"
        SQLtxt &= " from HENKT225 as tb1"
        ' The join keeps only HENKT225 rows that have a HENKT22 row with the same NENDO, TCD and
        ' HCD. A row with no such match is skipped and keeps its old values.
        SQLtxt &= " inner join HENKT22 as tb2 on tb1.NENDO = tb2.NENDO and tb1.TCD = tb2.TCD and tb1.HCD = tb2.HCD"
        ' The gikbn1 test runs inside the SQL. With 0, only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
        ' chosen. With 1, every HCD from 300 to 887 whose 保険者マスタ row has SEL = 1 is chosen. With
        ' any other value both branches are false, so no rows come back. Example: gikbn1 = 0 and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 250 also gives no rows, because 250 is outside the between range.
        SQLtxt &= " where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " and tb1.HCD between 300 and 887 and ((" & gikbn1 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ") or (" & gikbn1 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1))"

        Try

            ' The transaction starts before the first read, so every row's update is committed
            ' together or rolled back together.
            db.BeginTransaction()

            ' The second argument of -1 is passed the same way to each ExecuteSql2 and ExecuteSql
            ' call in this method.
            myDataReader1 = db.ExecuteSql2(SQLtxt, -1)

            ' If no rows match, the loop is skipped and the empty transaction is still committed,
            ' so the method returns True having changed nothing.
            If myDataReader1.HasRows = True Then

                Do While myDataReader1.Read

                    ' A fresh query is built for each outer row, because the month range and the
                    ' TCD and HCD keys change from row to row.
                    Dim SQLtxt2 As String = ""
                    ' Each sum has the alias tb1_ plus its column name, and the update below reads
                    ' it back by that alias. When adding or removing a column, change both lists
                    ' together. A sum with no matching set line is quietly dropped, and a set line
                    ' with no matching alias fails at Item.
                    SQLtxt2 &= "select"
                    SQLtxt2 &= " sum(H1261) as tb1_H1261"
                    SQLtxt2 &= ",sum(H1262) as tb1_H1262"
                    SQLtxt2 &= ",sum(H1263) as tb1_H1263"
                    SQLtxt2 &= ",sum(H1264) as tb1_H1264"
                    SQLtxt2 &= ",sum(H1267) as tb1_H1267"
                    SQLtxt2 &= ",sum(H1271) as tb1_H1271"
                    SQLtxt2 &= ",sum(H1272) as tb1_H1272"
                    SQLtxt2 &= ",sum(H1273) as tb1_H1273"
                    SQLtxt2 &= ",sum(H1274) as tb1_H1274"
                    SQLtxt2 &= ",sum(H1277) as tb1_H1277"
                    SQLtxt2 &= ",sum(H1281) as tb1_H1281"
                    SQLtxt2 &= ",sum(H1282) as tb1_H1282"
                    SQLtxt2 &= ",sum(H1283) as tb1_H1283"
                    SQLtxt2 &= ",sum(H1284) as tb1_H1284"
                    SQLtxt2 &= ",sum(H1287) as tb1_H1287"
                    SQLtxt2 &= ",sum(H1291) as tb1_H1291"
                    SQLtxt2 &= ",sum(H1292) as tb1_H1292"
                    SQLtxt2 &= ",sum(H1293) as tb1_H1293"
                    SQLtxt2 &= ",sum(H1294) as tb1_H1294"
                    SQLtxt2 &= ",sum(H1297) as tb1_H1297"
                    SQLtxt2 &= ",sum(H1061) as tb1_H1061"
                    SQLtxt2 &= ",sum(H1062) as tb1_H1062"
                    SQLtxt2 &= ",sum(H1063) as tb1_H1063"
                    SQLtxt2 &= ",sum(H1071) as tb1_H1071"
                    SQLtxt2 &= ",sum(H1072) as tb1_H1072"
                    SQLtxt2 &= ",sum(H1073) as tb1_H1073"
                    SQLtxt2 &= ",sum(H1161) as tb1_H1161"
                    SQLtxt2 &= ",sum(H1171) as tb1_H1171"
                    SQLtxt2 &= ",sum(H1001) as tb1_H1001"
                    SQLtxt2 &= ",sum(H1002) as tb1_H1002"
                    SQLtxt2 &= ",sum(H1003) as tb1_H1003"
                    SQLtxt2 &= ",sum(H1004) as tb1_H1004"
                    SQLtxt2 &= ",sum(H1007) as tb1_H1007"
                    SQLtxt2 &= ",sum(H1011) as tb1_H1011"
                    SQLtxt2 &= ",sum(H1012) as tb1_H1012"
                    SQLtxt2 &= ",sum(H1013) as tb1_H1013"
                    SQLtxt2 &= ",sum(H1014) as tb1_H1014"
                    SQLtxt2 &= ",sum(H1017) as tb1_H1017"
                    SQLtxt2 &= ",sum(H1021) as tb1_H1021"
                    SQLtxt2 &= ",sum(H1023) as tb1_H1023"
                    SQLtxt2 &= ",sum(H1024) as tb1_H1024"
                    SQLtxt2 &= ",sum(H1027) as tb1_H1027"
                    SQLtxt2 &= ",sum(H1031) as tb1_H1031"
                    SQLtxt2 &= ",sum(H1032) as tb1_H1032"
                    SQLtxt2 &= ",sum(H1033) as tb1_H1033"
                    SQLtxt2 &= ",sum(H1034) as tb1_H1034"
                    SQLtxt2 &= ",sum(H1037) as tb1_H1037"
                    SQLtxt2 &= ",sum(H1041) as tb1_H1041"
                    SQLtxt2 &= ",sum(H1042) as tb1_H1042"
                    SQLtxt2 &= ",sum(H1043) as tb1_H1043"
                    SQLtxt2 &= ",sum(H1044) as tb1_H1044"
                    SQLtxt2 &= ",sum(H1047) as tb1_H1047"
                    SQLtxt2 &= ",sum(H1051) as tb1_H1051"
                    SQLtxt2 &= ",sum(H1052) as tb1_H1052"
                    SQLtxt2 &= ",sum(H1053) as tb1_H1053"
                    SQLtxt2 &= ",sum(H1054) as tb1_H1054"
                    SQLtxt2 &= ",sum(H1057) as tb1_H1057"
                    SQLtxt2 &= ",sum(H1081) as tb1_H1081"
                    SQLtxt2 &= ",sum(H1082) as tb1_H1082"
                    SQLtxt2 &= ",sum(H1083) as tb1_H1083"
                    SQLtxt2 &= ",sum(H1084) as tb1_H1084"
                    SQLtxt2 &= ",sum(H1085) as tb1_H1085"
                    SQLtxt2 &= ",sum(H1086) as tb1_H1086"
                    SQLtxt2 &= ",sum(H1087) as tb1_H1087"
                    SQLtxt2 &= ",sum(H1088) as tb1_H1088"
                    SQLtxt2 &= ",sum(H1091) as tb1_H1091"
                    SQLtxt2 &= ",sum(H1092) as tb1_H1092"
                    SQLtxt2 &= ",sum(H1093) as tb1_H1093"
                    SQLtxt2 &= ",sum(H1094) as tb1_H1094"
                    SQLtxt2 &= ",sum(H1095) as tb1_H1095"
                    SQLtxt2 &= ",sum(H1096) as tb1_H1096"
                    SQLtxt2 &= ",sum(H1097) as tb1_H1097"
                    SQLtxt2 &= ",sum(H1098) as tb1_H1098"
                    SQLtxt2 &= ",sum(H1181) as tb1_H1181"
                    SQLtxt2 &= ",sum(H1182) as tb1_H1182"
                    SQLtxt2 &= ",sum(H1183) as tb1_H1183"
                    SQLtxt2 &= ",sum(H1191) as tb1_H1191"
                    SQLtxt2 &= ",sum(H1192) as tb1_H1192"
                    SQLtxt2 &= ",sum(H1193) as tb1_H1193"
                    SQLtxt2 &= ",sum(H1201) as tb1_H1201"
                    SQLtxt2 &= ",sum(H1202) as tb1_H1202"
                    SQLtxt2 &= ",sum(H1203) as tb1_H1203"
                    SQLtxt2 &= ",sum(H1211) as tb1_H1211"
                    SQLtxt2 &= ",sum(H1212) as tb1_H1212"
                    SQLtxt2 &= ",sum(H1213) as tb1_H1213"
                    SQLtxt2 &= ",sum(H1221) as tb1_H1221"
                    SQLtxt2 &= ",sum(H1222) as tb1_H1222"
                    SQLtxt2 &= ",sum(H1223) as tb1_H1223"
                    SQLtxt2 &= ",sum(H1231) as tb1_H1231"
                    SQLtxt2 &= ",sum(H1232) as tb1_H1232"
                    SQLtxt2 &= ",sum(H1233) as tb1_H1233"
                    SQLtxt2 &= ",sum(H1241) as tb1_H1241"
                    SQLtxt2 &= ",sum(H1242) as tb1_H1242"
                    SQLtxt2 &= ",sum(H1243) as tb1_H1243"
                    SQLtxt2 &= ",sum(H1251) as tb1_H1251"
                    SQLtxt2 &= ",sum(H1252) as tb1_H1252"
                    SQLtxt2 &= ",sum(H1253) as tb1_H1253"
                    ' Only HENKT125 is read here. The totals are written to the HENKT225 columns
                    ' of the same names.
                    SQLtxt2 &= " from HENKT125 as tb1"
                    ' TUKI is compared as quoted text between STUKI and ETUKI, and the between is
                    ' inclusive at both ends. Example: STUKI '01' and ETUKI '12' take in all
                    ' twelve months. STUKI '04' and ETUKI '06' take in only April to June. This
                    ' assumes month values of equal width, so that text order matches month order.
                    SQLtxt2 &= " where tb1.TUKI between '" & myDataReader1.Item("STUKI") & "' and '" & myDataReader1.Item("ETUKI") & "' and tb1.TCD = " & myDataReader1.Item("TCD") & " and tb1.HCD = " & myDataReader1.Item("HCD")
                    ' TCD and HCD are fixed by the where clause, so grouping by them gives at most
                    ' one row. That is why a single Read is enough below.
                    SQLtxt2 &= " group by tb1.TCD , tb1.HCD;"

                    myDataReader2 = db.ExecuteSql2(SQLtxt2, -1)
                    ' If HENKT125 has no rows in the range, no update runs. The HENKT225 row keeps
                    ' whatever it held before, rather than being set to zero.
                    If myDataReader2.HasRows = True Then
                        ' Moves to the only row of totals. There is no need to loop, because the
                        ' grouping above allows at most one row.
                        myDataReader2.Read()
                        ' Every aggregated column is overwritten in one statement. Columns not
                        ' listed here keep their current values.
                        Dim SQLtext3 As String = "update HENKT225 set "
                        SQLtext3 &= " H1261 = " & myDataReader2.Item("tb1_H1261")
                        SQLtext3 &= ",H1262 = " & myDataReader2.Item("tb1_H1262")
                        SQLtext3 &= ",H1263 = " & myDataReader2.Item("tb1_H1263")
                        SQLtext3 &= ",H1264 = " & myDataReader2.Item("tb1_H1264")
                        SQLtext3 &= ",H1267 = " & myDataReader2.Item("tb1_H1267")
                        SQLtext3 &= ",H1271 = " & myDataReader2.Item("tb1_H1271")
                        SQLtext3 &= ",H1272 = " & myDataReader2.Item("tb1_H1272")
                        SQLtext3 &= ",H1273 = " & myDataReader2.Item("tb1_H1273")
                        SQLtext3 &= ",H1274 = " & myDataReader2.Item("tb1_H1274")
                        SQLtext3 &= ",H1277 = " & myDataReader2.Item("tb1_H1277")
                        SQLtext3 &= ",H1281 = " & myDataReader2.Item("tb1_H1281")
                        SQLtext3 &= ",H1282 = " & myDataReader2.Item("tb1_H1282")
                        SQLtext3 &= ",H1283 = " & myDataReader2.Item("tb1_H1283")
                        SQLtext3 &= ",H1284 = " & myDataReader2.Item("tb1_H1284")
                        SQLtext3 &= ",H1287 = " & myDataReader2.Item("tb1_H1287")
                        SQLtext3 &= ",H1291 = " & myDataReader2.Item("tb1_H1291")
                        SQLtext3 &= ",H1292 = " & myDataReader2.Item("tb1_H1292")
                        SQLtext3 &= ",H1293 = " & myDataReader2.Item("tb1_H1293")
                        SQLtext3 &= ",H1294 = " & myDataReader2.Item("tb1_H1294")
                        SQLtext3 &= ",H1297 = " & myDataReader2.Item("tb1_H1297")
                        SQLtext3 &= ",H1061 = " & myDataReader2.Item("tb1_H1061")
                        SQLtext3 &= ",H1062 = " & myDataReader2.Item("tb1_H1062")
                        SQLtext3 &= ",H1063 = " & myDataReader2.Item("tb1_H1063")
                        SQLtext3 &= ",H1071 = " & myDataReader2.Item("tb1_H1071")
                        SQLtext3 &= ",H1072 = " & myDataReader2.Item("tb1_H1072")
                        SQLtext3 &= ",H1073 = " & myDataReader2.Item("tb1_H1073")
                        SQLtext3 &= ",H1161 = " & myDataReader2.Item("tb1_H1161")
                        SQLtext3 &= ",H1171 = " & myDataReader2.Item("tb1_H1171")
                        SQLtext3 &= ",H1001 = " & myDataReader2.Item("tb1_H1001")
                        SQLtext3 &= ",H1002 = " & myDataReader2.Item("tb1_H1002")
                        SQLtext3 &= ",H1003 = " & myDataReader2.Item("tb1_H1003")
                        SQLtext3 &= ",H1004 = " & myDataReader2.Item("tb1_H1004")
                        SQLtext3 &= ",H1007 = " & myDataReader2.Item("tb1_H1007")
                        SQLtext3 &= ",H1011 = " & myDataReader2.Item("tb1_H1011")
                        SQLtext3 &= ",H1012 = " & myDataReader2.Item("tb1_H1012")
                        SQLtext3 &= ",H1013 = " & myDataReader2.Item("tb1_H1013")
                        SQLtext3 &= ",H1014 = " & myDataReader2.Item("tb1_H1014")
                        SQLtext3 &= ",H1017 = " & myDataReader2.Item("tb1_H1017")
                        SQLtext3 &= ",H1021 = " & myDataReader2.Item("tb1_H1021")
                        SQLtext3 &= ",H1023 = " & myDataReader2.Item("tb1_H1023")
                        SQLtext3 &= ",H1024 = " & myDataReader2.Item("tb1_H1024")
                        SQLtext3 &= ",H1027 = " & myDataReader2.Item("tb1_H1027")
                        SQLtext3 &= ",H1031 = " & myDataReader2.Item("tb1_H1031")
                        SQLtext3 &= ",H1032 = " & myDataReader2.Item("tb1_H1032")
                        SQLtext3 &= ",H1033 = " & myDataReader2.Item("tb1_H1033")
                        SQLtext3 &= ",H1034 = " & myDataReader2.Item("tb1_H1034")
                        SQLtext3 &= ",H1037 = " & myDataReader2.Item("tb1_H1037")
                        SQLtext3 &= ",H1041 = " & myDataReader2.Item("tb1_H1041")
                        SQLtext3 &= ",H1042 = " & myDataReader2.Item("tb1_H1042")
                        SQLtext3 &= ",H1043 = " & myDataReader2.Item("tb1_H1043")
                        SQLtext3 &= ",H1044 = " & myDataReader2.Item("tb1_H1044")
                        SQLtext3 &= ",H1047 = " & myDataReader2.Item("tb1_H1047")
                        SQLtext3 &= ",H1051 = " & myDataReader2.Item("tb1_H1051")
                        SQLtext3 &= ",H1052 = " & myDataReader2.Item("tb1_H1052")
                        SQLtext3 &= ",H1053 = " & myDataReader2.Item("tb1_H1053")
                        SQLtext3 &= ",H1054 = " & myDataReader2.Item("tb1_H1054")
                        SQLtext3 &= ",H1057 = " & myDataReader2.Item("tb1_H1057")
                        SQLtext3 &= ",H1081 = " & myDataReader2.Item("tb1_H1081")
                        SQLtext3 &= ",H1082 = " & myDataReader2.Item("tb1_H1082")
                        SQLtext3 &= ",H1083 = " & myDataReader2.Item("tb1_H1083")
                        SQLtext3 &= ",H1084 = " & myDataReader2.Item("tb1_H1084")
                        SQLtext3 &= ",H1085 = " & myDataReader2.Item("tb1_H1085")
                        SQLtext3 &= ",H1086 = " & myDataReader2.Item("tb1_H1086")
                        SQLtext3 &= ",H1087 = " & myDataReader2.Item("tb1_H1087")
                        SQLtext3 &= ",H1088 = " & myDataReader2.Item("tb1_H1088")
                        SQLtext3 &= ",H1091 = " & myDataReader2.Item("tb1_H1091")
                        SQLtext3 &= ",H1092 = " & myDataReader2.Item("tb1_H1092")
                        SQLtext3 &= ",H1093 = " & myDataReader2.Item("tb1_H1093")
                        SQLtext3 &= ",H1094 = " & myDataReader2.Item("tb1_H1094")
                        SQLtext3 &= ",H1095 = " & myDataReader2.Item("tb1_H1095")
                        SQLtext3 &= ",H1096 = " & myDataReader2.Item("tb1_H1096")
                        SQLtext3 &= ",H1097 = " & myDataReader2.Item("tb1_H1097")
                        SQLtext3 &= ",H1098 = " & myDataReader2.Item("tb1_H1098")
                        SQLtext3 &= ",H1181 = " & myDataReader2.Item("tb1_H1181")
                        SQLtext3 &= ",H1182 = " & myDataReader2.Item("tb1_H1182")
                        SQLtext3 &= ",H1183 = " & myDataReader2.Item("tb1_H1183")
                        SQLtext3 &= ",H1191 = " & myDataReader2.Item("tb1_H1191")
                        SQLtext3 &= ",H1192 = " & myDataReader2.Item("tb1_H1192")
                        SQLtext3 &= ",H1193 = " & myDataReader2.Item("tb1_H1193")
                        SQLtext3 &= ",H1201 = " & myDataReader2.Item("tb1_H1201")
                        SQLtext3 &= ",H1202 = " & myDataReader2.Item("tb1_H1202")
                        SQLtext3 &= ",H1203 = " & myDataReader2.Item("tb1_H1203")
                        SQLtext3 &= ",H1211 = " & myDataReader2.Item("tb1_H1211")
                        SQLtext3 &= ",H1212 = " & myDataReader2.Item("tb1_H1212")
                        SQLtext3 &= ",H1213 = " & myDataReader2.Item("tb1_H1213")
                        SQLtext3 &= ",H1221 = " & myDataReader2.Item("tb1_H1221")
                        SQLtext3 &= ",H1222 = " & myDataReader2.Item("tb1_H1222")
                        SQLtext3 &= ",H1223 = " & myDataReader2.Item("tb1_H1223")
                        SQLtext3 &= ",H1231 = " & myDataReader2.Item("tb1_H1231")
                        SQLtext3 &= ",H1232 = " & myDataReader2.Item("tb1_H1232")
                        SQLtext3 &= ",H1233 = " & myDataReader2.Item("tb1_H1233")
                        SQLtext3 &= ",H1241 = " & myDataReader2.Item("tb1_H1241")
                        SQLtext3 &= ",H1242 = " & myDataReader2.Item("tb1_H1242")
                        SQLtext3 &= ",H1243 = " & myDataReader2.Item("tb1_H1243")
                        SQLtext3 &= ",H1251 = " & myDataReader2.Item("tb1_H1251")
                        SQLtext3 &= ",H1252 = " & myDataReader2.Item("tb1_H1252")
                        SQLtext3 &= ",H1253 = " & myDataReader2.Item("tb1_H1253")
                        ' PKSEQ comes from the outer reader, so only the one HENKT225 row whose
                        ' keys drove this sum is updated.
                        SQLtext3 &= " where PKSEQ = " & myDataReader1.Item("PKSEQ")
                        SQLtext3 &= ";"

                        ' The update goes through the same db object and so falls inside the
                        ' transaction begun above. If it fails, control jumps to the Catch block
                        ' and everything written so far is rolled back.
                        db.ExecuteSql(SQLtext3, -1)
                    End If

                    ' The inner reader is closed on every pass, whether or not a row was found, so
                    ' that only one inner reader is open at a time.
                    myDataReader2.Dispose()

                Loop

            End If

            ' The commit happens only after every selected row has been updated.
            db.CommitTransaction()

            ' Set only after the commit succeeds, so it is True only when all the updates are
            ' stored.
            bln = True

        Catch ex As Exception
            ' The rollback depends on the shared ConFlg flag. When ConFlg is False, nothing is
            ' rolled back here.
            If ConFlg = True Then db.RollbackTransaction()
            ' The method name is added to the front of the message, and the original exception is
            ' kept as the inner exception so the first cause is not lost.
            Throw New Exception("HT022集35 " + ex.Message, ex)
        Finally
            ' Disposes whichever readers are still set, so they are also closed when an exception
            ' leaves the loop part way through.
            If myDataReader2 IsNot Nothing Then myDataReader2.Dispose()
            ' The outer reader is disposed last, after the inner one, in both the normal path and
            ' the error path.
            If myDataReader1 IsNot Nothing Then myDataReader1.Dispose()
        End Try

        ' Reached only on success, so the value returned is always True. A caller should catch
        ' exceptions rather than test for False.
        Return bln

    End Function

End Class
