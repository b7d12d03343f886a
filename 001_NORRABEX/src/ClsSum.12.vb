' Recomputes the stored totals of JISKT22 rows from monthly figures. One query picks the JISKT22
' rows for the current year and prefecture, either a single insurer or every insurer flagged in
' 保険者マスタ. For each picked row, a second query sums the joined HENKT12/HENKT125 month rows over
' that row's STUKI–ETUKI range, and an UPDATE writes the sums back by PKSEQ. All of this runs in
' one transaction that is committed once at the end or rolled back on any error.
Imports System.Data.Odbc

Partial Public Class ClsSum

    ''' <summary>
    ''' gikbn1 chooses the scope: 0 updates only the row for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 updates every
    ''' insurer whose 保険者マスタ SEL is 1. Any other value matches no rows, so the commit happens with
    ''' nothing written. The function returns True whenever it returns normally; every failure is
    ''' thrown instead.
    ''' </summary>
    Public Function JT22集31(ByVal gikbn1 As Integer) As Boolean

        ' udr is the outer reader over the selected JISKT22 rows and stays open for the whole
        ' loop. rdr is the per-row sum reader. Both are declared outside the Try so that Finally
        ' can dispose whichever is still open.
        Dim udr As OdbcDataReader = Nothing
        Dim rdr As OdbcDataReader = Nothing
        ' This only becomes True after the commit succeeds, so a normal return always yields True.
        Dim Ret As Boolean = False

        Dim strSQL As String = ""
        Dim sql As String = ""

        'JT22対象抽出
        strSQL = ""
        ' Every column is selected because the loop later reads STUKI, ETUKI, TCD, HCD and PKSEQ
        ' from each row.
        strSQL = strSQL & "select * from JISKT22 as tb1"
        ' gﾈﾝﾄﾞ is quoted, so NENDO is compared as text, while TCD is compared as a bare number.
        strSQL = strSQL & " where tb1.NENDO = '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' BETWEEN is inclusive, so HCD 300 and 887 both qualify. If gikbn1 is 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' falls outside this range, no rows are found.
        strSQL = strSQL & " and tb1.HCD between 300 and 887"
        ' gikbn1 is spliced in as a literal, so the database evaluates the branch choice itself.
        ' With gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 345, the text becomes "((0 = 0 and tb1.HCD = 345) or
        ' (0 = 1 and ...))". Only the first branch can then be true.
        strSQL = strSQL & " and ((" & gikbn1 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ")"
        ' The scalar subquery looks up the 保険者マスタ row for the same TCD/HCD. If that row is
        ' missing, the comparison is not true, so the JISKT22 row is skipped.
        strSQL = strSQL & " or (" & gikbn1 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1))"

        Try

            ' The transaction starts before the first read, so every UPDATE issued in the loop
            ' stays in one unit. Either all of them are committed at the end, or all are rolled
            ' back.
            db.BeginTransaction()

            ' The reader is only iterated forward. The loop below opens a second reader and runs
            ' updates while this one is still open.
            udr = db.ExecuteSql2(strSQL, -1)

            ' If the selection is empty, the loop is skipped and the empty transaction is still
            ' committed, giving a True return.
            If udr.HasRows() = True Then
                Do While udr.Read = True

                    'HENKT12集計
                    sql = ""
                    ' The aliases below, such as tb1_H0011, are the names the UPDATE reads back
                    ' from rdr. Renaming one here requires the same change in the matching
                    ' rdr(...) lookup.
                    sql = sql & "select"
                    sql = sql & " sum(tb1.H0011) as tb1_H0011"
                    sql = sql & ",sum(tb1.H0012) as tb1_H0012"
                    sql = sql & ",sum(tb1.H0013) as tb1_H0013"
                    sql = sql & ",sum(tb1.H0014) as tb1_H0014"
                    sql = sql & ",sum(tb1.H0017) as tb1_H0017"
                    sql = sql & ",sum(tb1.H0301) as tb1_H0301"
                    sql = sql & ",sum(tb1.H0302) as tb1_H0302"
                    sql = sql & ",sum(tb1.H0303) as tb1_H0303"
                    sql = sql & ",sum(tb1.H0304) as tb1_H0304"
                    sql = sql & ",sum(tb1.H0307) as tb1_H0307"
                    sql = sql & ",sum(tb1.H0021) as tb1_H0021"
                    sql = sql & ",sum(tb1.H0023) as tb1_H0023"
                    sql = sql & ",sum(tb1.H0024) as tb1_H0024"
                    sql = sql & ",sum(tb1.H0027) as tb1_H0027"
                    sql = sql & ",sum(tb1.H0031) as tb1_H0031"
                    sql = sql & ",sum(tb1.H0032) as tb1_H0032"
                    sql = sql & ",sum(tb1.H0033) as tb1_H0033"
                    sql = sql & ",sum(tb1.H0034) as tb1_H0034"
                    sql = sql & ",sum(tb1.H0037) as tb1_H0037"
                    sql = sql & ",sum(tb1.H0041) as tb1_H0041"
                    sql = sql & ",sum(tb1.H0042) as tb1_H0042"
                    sql = sql & ",sum(tb1.H0043) as tb1_H0043"
                    sql = sql & ",sum(tb1.H0044) as tb1_H0044"
                    sql = sql & ",sum(tb1.H0047) as tb1_H0047"
                    sql = sql & ",sum(tb1.H0051) as tb1_H0051"
                    sql = sql & ",sum(tb1.H0052) as tb1_H0052"
                    sql = sql & ",sum(tb1.H0053) as tb1_H0053"
                    sql = sql & ",sum(tb1.H0054) as tb1_H0054"
                    sql = sql & ",sum(tb1.H0057) as tb1_H0057"
                    sql = sql & ",sum(tb1.H0071) as tb1_H0071"
                    sql = sql & ",sum(tb1.H0072) as tb1_H0072"
                    sql = sql & ",sum(tb1.H0073) as tb1_H0073"
                    sql = sql & ",sum(tb1.H0074) as tb1_H0074"
                    sql = sql & ",sum(tb1.H0077) as tb1_H0077"
                    sql = sql & ",sum(tb1.H0081) as tb1_H0081"
                    sql = sql & ",sum(tb1.H0082) as tb1_H0082"
                    sql = sql & ",sum(tb1.H0083) as tb1_H0083"
                    sql = sql & ",sum(tb1.H0084) as tb1_H0084"
                    sql = sql & ",sum(tb1.H0087) as tb1_H0087"
                    sql = sql & ",sum(tb1.H0091) as tb1_H0091"
                    sql = sql & ",sum(tb1.H0092) as tb1_H0092"
                    sql = sql & ",sum(tb1.H0094) as tb1_H0094"
                    sql = sql & ",sum(tb1.H0095) as tb1_H0095"
                    sql = sql & ",sum(tb1.H0096) as tb1_H0096"
                    sql = sql & ",sum(tb1.H0098) as tb1_H0098"
                    sql = sql & ",sum(tb1.H0111) as tb1_H0111"
                    sql = sql & ",sum(tb1.H0112) as tb1_H0112"
                    sql = sql & ",sum(tb1.H0114) as tb1_H0114"
                    sql = sql & ",sum(tb1.H0115) as tb1_H0115"
                    sql = sql & ",sum(tb1.H0116) as tb1_H0116"
                    sql = sql & ",sum(tb1.H0118) as tb1_H0118"
                    sql = sql & ",sum(tb1.H0181) as tb1_H0181"
                    sql = sql & ",sum(tb1.H0182) as tb1_H0182"
                    sql = sql & ",sum(tb1.H0183) as tb1_H0183"
                    sql = sql & ",sum(tb1.H0191) as tb1_H0191"
                    sql = sql & ",sum(tb1.H0192) as tb1_H0192"
                    sql = sql & ",sum(tb1.H0193) as tb1_H0193"
                    sql = sql & ",sum(tb1.H0201) as tb1_H0201"
                    sql = sql & ",sum(tb1.H0202) as tb1_H0202"
                    sql = sql & ",sum(tb1.H0203) as tb1_H0203"
                    sql = sql & ",sum(tb1.H0211) as tb1_H0211"
                    sql = sql & ",sum(tb1.H0212) as tb1_H0212"
                    sql = sql & ",sum(tb1.H0213) as tb1_H0213"
                    sql = sql & ",sum(tb1.H0221) as tb1_H0221"
                    sql = sql & ",sum(tb1.H0222) as tb1_H0222"
                    sql = sql & ",sum(tb1.H0223) as tb1_H0223"
                    sql = sql & ",sum(tb1.H0231) as tb1_H0231"
                    sql = sql & ",sum(tb1.H0232) as tb1_H0232"
                    sql = sql & ",sum(tb1.H0233) as tb1_H0233"
                    sql = sql & ",sum(tb1.H0241) as tb1_H0241"
                    sql = sql & ",sum(tb1.H0242) as tb1_H0242"
                    sql = sql & ",sum(tb1.H0243) as tb1_H0243"
                    sql = sql & ",sum(tb1.H0251) as tb1_H0251"
                    sql = sql & ",sum(tb1.H0252) as tb1_H0252"
                    sql = sql & ",sum(tb1.H0253) as tb1_H0253"
                    ' From here the sums come from HENKT125. These are read through tb2_ aliases
                    ' and written to J1xxx columns with the same four digits.
                    sql = sql & ",sum(tb2.H1261) as tb2_H1261"
                    sql = sql & ",sum(tb2.H1262) as tb2_H1262"
                    sql = sql & ",sum(tb2.H1263) as tb2_H1263"
                    sql = sql & ",sum(tb2.H1264) as tb2_H1264"
                    sql = sql & ",sum(tb2.H1267) as tb2_H1267"
                    sql = sql & ",sum(tb2.H1271) as tb2_H1271"
                    sql = sql & ",sum(tb2.H1272) as tb2_H1272"
                    sql = sql & ",sum(tb2.H1273) as tb2_H1273"
                    sql = sql & ",sum(tb2.H1274) as tb2_H1274"
                    sql = sql & ",sum(tb2.H1277) as tb2_H1277"
                    sql = sql & ",sum(tb2.H1281) as tb2_H1281"
                    sql = sql & ",sum(tb2.H1282) as tb2_H1282"
                    sql = sql & ",sum(tb2.H1283) as tb2_H1283"
                    sql = sql & ",sum(tb2.H1284) as tb2_H1284"
                    sql = sql & ",sum(tb2.H1287) as tb2_H1287"
                    sql = sql & ",sum(tb2.H1291) as tb2_H1291"
                    sql = sql & ",sum(tb2.H1292) as tb2_H1292"
                    sql = sql & ",sum(tb2.H1293) as tb2_H1293"
                    sql = sql & ",sum(tb2.H1294) as tb2_H1294"
                    sql = sql & ",sum(tb2.H1297) as tb2_H1297"
                    ' These six HENKT125 columns plus H1161 and H1171 are written to J4xxx columns
                    ' rather than J1xxx. For example, tb2_H1061 goes to J4061.
                    sql = sql & ",sum(tb2.H1061) as tb2_H1061"
                    sql = sql & ",sum(tb2.H1062) as tb2_H1062"
                    sql = sql & ",sum(tb2.H1063) as tb2_H1063"
                    sql = sql & ",sum(tb2.H1071) as tb2_H1071"
                    sql = sql & ",sum(tb2.H1072) as tb2_H1072"
                    sql = sql & ",sum(tb2.H1073) as tb2_H1073"
                    sql = sql & ",sum(tb2.H1161) as tb2_H1161"
                    sql = sql & ",sum(tb2.H1171) as tb2_H1171"
                    ' The inner join keeps only months that exist in both tables for the same
                    ' TUKI, TCD and HCD. A month present in only one table adds nothing to any
                    ' sum.
                    sql = sql & " from HENKT12 as tb1"
                    sql = sql & " inner join HENKT125 as tb2"
                    sql = sql & " on tb1.TUKI = tb2.TUKI"
                    sql = sql & " and tb1.TCD = tb2.TCD"
                    sql = sql & " and tb1.HCD = tb2.HCD"
                    ' STUKI and ETUKI are quoted, so months are compared as text. Both ends are
                    ' inclusive.
                    sql = sql & " where tb1.TUKI between '" & udr("STUKI") & "' and '" & udr("ETUKI") & "'"
                    sql = sql & " and tb1.TCD = " & udr("TCD")
                    sql = sql & " and tb1.HCD = " & udr("HCD")
                    ' TCD and HCD are fixed by the WHERE clause, so the grouping yields at most
                    ' one row. If no month rows match, it yields no row.
                    sql = sql & " group by tb1.TCD , tb1.HCD;"

                    ' A fresh reader is opened for each outer row. It is disposed at the end of
                    ' each pass, before the next one replaces it.
                    rdr = db.ExecuteSql2(sql, -1)

                    ' When the sum query returns nothing, the UPDATE is skipped. The JISKT22 row
                    ' then keeps its previous J values rather than being reset to zero.
                    If rdr.HasRows Then
                        ' One Read is enough because the grouping allows at most one row.
                        rdr.Read()

                        'JT22更新
                        sql = "update JISKT22 set "
                        ' Each sum is converted to text by string concatenation and inserted as a
                        ' literal value. The J column on the left takes the H column's four
                        ' digits; for example, tb1_H0011 goes to J0011.
                        sql = sql & " J0011 = " & rdr("tb1_H0011")
                        sql = sql & ",J0012 = " & rdr("tb1_H0012")
                        sql = sql & ",J0013 = " & rdr("tb1_H0013")
                        sql = sql & ",J0014 = " & rdr("tb1_H0014")
                        sql = sql & ",J0017 = " & rdr("tb1_H0017")
                        sql = sql & ",J0301 = " & rdr("tb1_H0301")
                        sql = sql & ",J0302 = " & rdr("tb1_H0302")
                        sql = sql & ",J0303 = " & rdr("tb1_H0303")
                        sql = sql & ",J0304 = " & rdr("tb1_H0304")
                        sql = sql & ",J0307 = " & rdr("tb1_H0307")
                        sql = sql & ",J0021 = " & rdr("tb1_H0021")
                        sql = sql & ",J0023 = " & rdr("tb1_H0023")
                        sql = sql & ",J0024 = " & rdr("tb1_H0024")
                        sql = sql & ",J0027 = " & rdr("tb1_H0027")
                        sql = sql & ",J0031 = " & rdr("tb1_H0031")
                        sql = sql & ",J0032 = " & rdr("tb1_H0032")
                        sql = sql & ",J0033 = " & rdr("tb1_H0033")
                        sql = sql & ",J0034 = " & rdr("tb1_H0034")
                        sql = sql & ",J0037 = " & rdr("tb1_H0037")
                        sql = sql & ",J0041 = " & rdr("tb1_H0041")
                        sql = sql & ",J0042 = " & rdr("tb1_H0042")
                        sql = sql & ",J0043 = " & rdr("tb1_H0043")
                        sql = sql & ",J0044 = " & rdr("tb1_H0044")
                        sql = sql & ",J0047 = " & rdr("tb1_H0047")
                        sql = sql & ",J0051 = " & rdr("tb1_H0051")
                        sql = sql & ",J0052 = " & rdr("tb1_H0052")
                        sql = sql & ",J0053 = " & rdr("tb1_H0053")
                        sql = sql & ",J0054 = " & rdr("tb1_H0054")
                        sql = sql & ",J0057 = " & rdr("tb1_H0057")
                        sql = sql & ",J0071 = " & rdr("tb1_H0071")
                        sql = sql & ",J0072 = " & rdr("tb1_H0072")
                        sql = sql & ",J0073 = " & rdr("tb1_H0073")
                        sql = sql & ",J0074 = " & rdr("tb1_H0074")
                        sql = sql & ",J0077 = " & rdr("tb1_H0077")
                        sql = sql & ",J0081 = " & rdr("tb1_H0081")
                        sql = sql & ",J0082 = " & rdr("tb1_H0082")
                        sql = sql & ",J0083 = " & rdr("tb1_H0083")
                        sql = sql & ",J0084 = " & rdr("tb1_H0084")
                        sql = sql & ",J0087 = " & rdr("tb1_H0087")
                        sql = sql & ",J0091 = " & rdr("tb1_H0091")
                        sql = sql & ",J0092 = " & rdr("tb1_H0092")
                        sql = sql & ",J0094 = " & rdr("tb1_H0094")
                        sql = sql & ",J0095 = " & rdr("tb1_H0095")
                        sql = sql & ",J0096 = " & rdr("tb1_H0096")
                        sql = sql & ",J0098 = " & rdr("tb1_H0098")
                        sql = sql & ",J0111 = " & rdr("tb1_H0111")
                        sql = sql & ",J0112 = " & rdr("tb1_H0112")
                        sql = sql & ",J0114 = " & rdr("tb1_H0114")
                        sql = sql & ",J0115 = " & rdr("tb1_H0115")
                        sql = sql & ",J0116 = " & rdr("tb1_H0116")
                        sql = sql & ",J0118 = " & rdr("tb1_H0118")
                        sql = sql & ",J0181 = " & rdr("tb1_H0181")
                        sql = sql & ",J0182 = " & rdr("tb1_H0182")
                        sql = sql & ",J0183 = " & rdr("tb1_H0183")
                        sql = sql & ",J0191 = " & rdr("tb1_H0191")
                        sql = sql & ",J0192 = " & rdr("tb1_H0192")
                        sql = sql & ",J0193 = " & rdr("tb1_H0193")
                        sql = sql & ",J0201 = " & rdr("tb1_H0201")
                        sql = sql & ",J0202 = " & rdr("tb1_H0202")
                        sql = sql & ",J0203 = " & rdr("tb1_H0203")
                        sql = sql & ",J0211 = " & rdr("tb1_H0211")
                        sql = sql & ",J0212 = " & rdr("tb1_H0212")
                        sql = sql & ",J0213 = " & rdr("tb1_H0213")
                        sql = sql & ",J0221 = " & rdr("tb1_H0221")
                        sql = sql & ",J0222 = " & rdr("tb1_H0222")
                        sql = sql & ",J0223 = " & rdr("tb1_H0223")
                        sql = sql & ",J0231 = " & rdr("tb1_H0231")
                        sql = sql & ",J0232 = " & rdr("tb1_H0232")
                        sql = sql & ",J0233 = " & rdr("tb1_H0233")
                        sql = sql & ",J0241 = " & rdr("tb1_H0241")
                        sql = sql & ",J0242 = " & rdr("tb1_H0242")
                        sql = sql & ",J0243 = " & rdr("tb1_H0243")
                        sql = sql & ",J0251 = " & rdr("tb1_H0251")
                        sql = sql & ",J0252 = " & rdr("tb1_H0252")
                        sql = sql & ",J0253 = " & rdr("tb1_H0253")
                        ' HENKT125 sums H1261 to H1297 map one-to-one onto J1261 to J1297.
                        sql = sql & ",J1261 = " & rdr("tb2_H1261")
                        sql = sql & ",J1262 = " & rdr("tb2_H1262")
                        sql = sql & ",J1263 = " & rdr("tb2_H1263")
                        sql = sql & ",J1264 = " & rdr("tb2_H1264")
                        sql = sql & ",J1267 = " & rdr("tb2_H1267")
                        sql = sql & ",J1271 = " & rdr("tb2_H1271")
                        sql = sql & ",J1272 = " & rdr("tb2_H1272")
                        sql = sql & ",J1273 = " & rdr("tb2_H1273")
                        sql = sql & ",J1274 = " & rdr("tb2_H1274")
                        sql = sql & ",J1277 = " & rdr("tb2_H1277")
                        sql = sql & ",J1281 = " & rdr("tb2_H1281")
                        sql = sql & ",J1282 = " & rdr("tb2_H1282")
                        sql = sql & ",J1283 = " & rdr("tb2_H1283")
                        sql = sql & ",J1284 = " & rdr("tb2_H1284")
                        sql = sql & ",J1287 = " & rdr("tb2_H1287")
                        sql = sql & ",J1291 = " & rdr("tb2_H1291")
                        sql = sql & ",J1292 = " & rdr("tb2_H1292")
                        sql = sql & ",J1293 = " & rdr("tb2_H1293")
                        sql = sql & ",J1294 = " & rdr("tb2_H1294")
                        sql = sql & ",J1297 = " & rdr("tb2_H1297")
                        ' Here the digit prefix changes between source and target: H1061 to H1073
                        ' go to J4061 to J4073.
                        sql = sql & ",J4061 = " & rdr("tb2_H1061")
                        sql = sql & ",J4062 = " & rdr("tb2_H1062")
                        sql = sql & ",J4063 = " & rdr("tb2_H1063")
                        sql = sql & ",J4071 = " & rdr("tb2_H1071")
                        sql = sql & ",J4072 = " & rdr("tb2_H1072")
                        sql = sql & ",J4073 = " & rdr("tb2_H1073")
                        sql = sql & ",J4161 = " & rdr("tb2_H1161")
                        sql = sql & ",J4171 = " & rdr("tb2_H1171")
                        ' PKSEQ is taken from the current outer row, so exactly the JISKT22 row
                        ' that supplied STUKI, ETUKI, TCD and HCD is updated.
                        sql = sql & " where PKSEQ = " & udr("PKSEQ")
                        sql = sql & ";"

                        ' The update runs inside the open transaction and is not visible as
                        ' committed until CommitTransaction below.
                        db.ExecuteSql(sql, -1)

                    End If

                    ' The sum reader is closed inside the loop so that only one is open at a time
                    ' alongside udr. The Finally block also disposes the last instance.
                    rdr.Dispose()

                Loop
            End If

            ' The commit is reached only after every outer row has been processed without an
            ' exception.
            db.CommitTransaction()

            ' Ret is set after the commit, so a failure during the commit leaves it False. In that
            ' case the Catch path throws anyway.
            Ret = True

        Catch ex As Exception
            ' The rollback is issued only when ConFlg is True. Otherwise the exception is still
            ' wrapped and thrown without a rollback call.
            If ConFlg = True Then
                db.RollbackTransaction()
            End If
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException so its stack trace survives.
            Throw New Exception("JT22集31 " & ex.Message, ex)
        Finally
            ' Finally runs on both success and failure, so whichever readers were assigned are
            ' disposed before the result is returned or the exception propagates.
            If rdr IsNot Nothing Then rdr.Dispose()
            If udr IsNot Nothing Then udr.Dispose()
        End Try

        ' Reached only on the success path, because the Catch always throws.
        Return Ret

    End Function

End Class
