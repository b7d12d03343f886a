' Recalculates the total columns of selected HENKT22 rows from HENKT12 detail rows. Each chosen
' HENKT22 row gets the sums of HENKT12 rows with the same TCD and HCD whose TUKI lies in that
' row's STUKI–ETUKI range. The sums are written back by the row's PKSEQ. All reads and updates run
' inside one transaction on the shared db object. The selection depends on the class-level values
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be set before the call.
Partial Public Class ClsSum

    ''' <summary>
    ''' gikbn1 is pasted into the SQL as a literal, so the database picks the branch. With 0 the
    ''' text reads "(0 = 0 and tb1.HCD = X) or (0 = 1 and ...)", which keeps only the single HCD X.
    ''' With 1 it keeps every HCD whose 保険者マスタ row has SEL = 1. Any other value matches no rows, and
    ''' the method still commits and returns True.
    ''' </summary>
    Public Function HT022集31(gikbn1 As Integer) As Boolean

        ' sReader is declared outside the loop so the Finally block can still reach a reader left
        ' open when an exception interrupts an iteration.
        Dim myReader, sReader As System.Data.Odbc.OdbcDataReader  'add 2017/4/27
        Dim Hensei As Boolean
        Dim ｿｰｽ00 As String
        ' Hensei only becomes True after the commit. Every failure path rethrows, so whenever the
        ' function returns, it returns True.
        Hensei = False

        ｿｰｽ00 = ""
        ｿｰｽ00 = ｿｰｽ00 & "select * from HENKT22 as tb1"
        ｿｰｽ00 = ｿｰｽ00 & " where tb1.NENDO = " & "'" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " and tb1.HCD between 300 and 887 and ((" & gikbn1 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ")"
        ｿｰｽ00 = ｿｰｽ00 & " or (" & gikbn1 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1))"

        ' The selection also requires HCD between 300 and 887 inclusive, even for gikbn1 = 0. For
        ' example, a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 299 selects nothing.
        Try
            ' The transaction is opened before any reads so that every update below commits
            ' together or is rolled back together.
            db.BeginTransaction()

            ' myReader stays open for the whole loop, while the same db object runs the per-row
            ' aggregate and update statements.
            myReader = db.ExecuteSql2(ｿｰｽ00, -1)

            ' With no matching HENKT22 rows the loop is skipped, and an empty transaction is
            ' committed.
            If myReader.HasRows Then

                While (myReader.Read())
                    ' The aggregate filters on one fixed TCD and HCD and groups by those same two
                    ' columns, so it yields at most one row. For example, STUKI '04' and ETUKI
                    ' '06' take in HENKT12 rows whose TUKI is '04', '05' or '06', since BETWEEN
                    ' includes both ends.
                    Dim ｿｰｽ01 As String
                    ｿｰｽ01 = ""
                    ｿｰｽ01 = ｿｰｽ01 & "select"
                    ｿｰｽ01 = ｿｰｽ01 & " sum(H0011) as tb1_H0011"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0012) as tb1_H0012"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0013) as tb1_H0013"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0014) as tb1_H0014"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0017) as tb1_H0017"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0301) as tb1_H0301"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0302) as tb1_H0302"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0303) as tb1_H0303"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0304) as tb1_H0304"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0307) as tb1_H0307"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0021) as tb1_H0021"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0023) as tb1_H0023"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0024) as tb1_H0024"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0027) as tb1_H0027"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0031) as tb1_H0031"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0032) as tb1_H0032"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0033) as tb1_H0033"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0034) as tb1_H0034"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0037) as tb1_H0037"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0041) as tb1_H0041"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0042) as tb1_H0042"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0043) as tb1_H0043"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0044) as tb1_H0044"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0047) as tb1_H0047"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0051) as tb1_H0051"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0052) as tb1_H0052"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0053) as tb1_H0053"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0054) as tb1_H0054"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0057) as tb1_H0057"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0071) as tb1_H0071"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0072) as tb1_H0072"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0073) as tb1_H0073"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0074) as tb1_H0074"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0077) as tb1_H0077"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0081) as tb1_H0081"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0082) as tb1_H0082"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0083) as tb1_H0083"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0084) as tb1_H0084"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0087) as tb1_H0087"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0091) as tb1_H0091"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0092) as tb1_H0092"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0094) as tb1_H0094"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0095) as tb1_H0095"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0096) as tb1_H0096"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0098) as tb1_H0098"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0111) as tb1_H0111"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0112) as tb1_H0112"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0114) as tb1_H0114"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0115) as tb1_H0115"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0116) as tb1_H0116"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0118) as tb1_H0118"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0181) as tb1_H0181"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0182) as tb1_H0182"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0183) as tb1_H0183"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0191) as tb1_H0191"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0192) as tb1_H0192"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0193) as tb1_H0193"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0201) as tb1_H0201"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0202) as tb1_H0202"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0203) as tb1_H0203"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0211) as tb1_H0211"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0212) as tb1_H0212"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0213) as tb1_H0213"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0221) as tb1_H0221"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0222) as tb1_H0222"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0223) as tb1_H0223"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0231) as tb1_H0231"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0232) as tb1_H0232"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0233) as tb1_H0233"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0241) as tb1_H0241"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0242) as tb1_H0242"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0243) as tb1_H0243"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0251) as tb1_H0251"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0252) as tb1_H0252"
                    ｿｰｽ01 = ｿｰｽ01 & ",sum(H0253) as tb1_H0253"
                    ｿｰｽ01 = ｿｰｽ01 & " from HENKT12 as tb1"
                    ｿｰｽ01 = ｿｰｽ01 & " where tb1.TUKI between '" & myReader.Item("STUKI") & "' and '" & myReader.Item("ETUKI") & "' and tb1.TCD = " & myReader.Item("TCD") & " and tb1.HCD = " & myReader.Item("HCD")
                    ｿｰｽ01 = ｿｰｽ01 & " group by tb1.TCD , tb1.HCD;"

                    ' The aggregate runs once per HENKT22 row, so the number of queries grows with
                    ' the number of selected rows.
                    sReader = db.ExecuteSql2(ｿｰｽ01, -1)

                    ' When no HENKT12 rows fall in the range, no update is issued. The HENKT22 row
                    ' keeps its earlier totals rather than being set to zero.
                    If sReader.HasRows Then
                        ' A single Read suffices because the grouping guarantees at most one
                        ' result row.
                        sReader.Read()

                        ' Each SET column reads the tb1_ alias of the same name from ｿｰｽ01. Adding
                        ' or removing a total means editing both lists together, or sReader.Item
                        ' will fail on a missing alias. Values are concatenated as text, with no
                        ' parameters.
                        Dim ｿｰｽ02 As String
                        ｿｰｽ02 = "update HENKT22 set "
                        ｿｰｽ02 = ｿｰｽ02 & " H0011 = " & sReader.Item("tb1_H0011")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0012 = " & sReader.Item("tb1_H0012")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0013 = " & sReader.Item("tb1_H0013")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0014 = " & sReader.Item("tb1_H0014")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0017 = " & sReader.Item("tb1_H0017")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0301 = " & sReader.Item("tb1_H0301")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0302 = " & sReader.Item("tb1_H0302")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0303 = " & sReader.Item("tb1_H0303")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0304 = " & sReader.Item("tb1_H0304")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0307 = " & sReader.Item("tb1_H0307")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0021 = " & sReader.Item("tb1_H0021")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0023 = " & sReader.Item("tb1_H0023")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0024 = " & sReader.Item("tb1_H0024")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0027 = " & sReader.Item("tb1_H0027")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0031 = " & sReader.Item("tb1_H0031")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0032 = " & sReader.Item("tb1_H0032")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0033 = " & sReader.Item("tb1_H0033")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0034 = " & sReader.Item("tb1_H0034")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0037 = " & sReader.Item("tb1_H0037")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0041 = " & sReader.Item("tb1_H0041")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0042 = " & sReader.Item("tb1_H0042")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0043 = " & sReader.Item("tb1_H0043")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0044 = " & sReader.Item("tb1_H0044")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0047 = " & sReader.Item("tb1_H0047")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0051 = " & sReader.Item("tb1_H0051")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0052 = " & sReader.Item("tb1_H0052")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0053 = " & sReader.Item("tb1_H0053")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0054 = " & sReader.Item("tb1_H0054")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0057 = " & sReader.Item("tb1_H0057")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0071 = " & sReader.Item("tb1_H0071")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0072 = " & sReader.Item("tb1_H0072")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0073 = " & sReader.Item("tb1_H0073")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0074 = " & sReader.Item("tb1_H0074")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0077 = " & sReader.Item("tb1_H0077")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0081 = " & sReader.Item("tb1_H0081")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0082 = " & sReader.Item("tb1_H0082")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0083 = " & sReader.Item("tb1_H0083")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0084 = " & sReader.Item("tb1_H0084")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0087 = " & sReader.Item("tb1_H0087")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0091 = " & sReader.Item("tb1_H0091")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0092 = " & sReader.Item("tb1_H0092")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0094 = " & sReader.Item("tb1_H0094")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0095 = " & sReader.Item("tb1_H0095")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0096 = " & sReader.Item("tb1_H0096")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0098 = " & sReader.Item("tb1_H0098")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0111 = " & sReader.Item("tb1_H0111")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0112 = " & sReader.Item("tb1_H0112")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0114 = " & sReader.Item("tb1_H0114")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0115 = " & sReader.Item("tb1_H0115")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0116 = " & sReader.Item("tb1_H0116")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0118 = " & sReader.Item("tb1_H0118")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0181 = " & sReader.Item("tb1_H0181")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0182 = " & sReader.Item("tb1_H0182")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0183 = " & sReader.Item("tb1_H0183")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0191 = " & sReader.Item("tb1_H0191")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0192 = " & sReader.Item("tb1_H0192")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0193 = " & sReader.Item("tb1_H0193")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0201 = " & sReader.Item("tb1_H0201")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0202 = " & sReader.Item("tb1_H0202")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0203 = " & sReader.Item("tb1_H0203")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0211 = " & sReader.Item("tb1_H0211")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0212 = " & sReader.Item("tb1_H0212")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0213 = " & sReader.Item("tb1_H0213")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0221 = " & sReader.Item("tb1_H0221")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0222 = " & sReader.Item("tb1_H0222")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0223 = " & sReader.Item("tb1_H0223")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0231 = " & sReader.Item("tb1_H0231")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0232 = " & sReader.Item("tb1_H0232")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0233 = " & sReader.Item("tb1_H0233")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0241 = " & sReader.Item("tb1_H0241")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0242 = " & sReader.Item("tb1_H0242")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0243 = " & sReader.Item("tb1_H0243")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0251 = " & sReader.Item("tb1_H0251")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0252 = " & sReader.Item("tb1_H0252")
                        ｿｰｽ02 = ｿｰｽ02 & ",H0253 = " & sReader.Item("tb1_H0253")
                        ｿｰｽ02 = ｿｰｽ02 & " where PKSEQ = " & myReader.Item("PKSEQ")
                        ｿｰｽ02 = ｿｰｽ02 & ";"
                        ' The update targets only the HENKT22 row being iterated, identified by
                        ' the PKSEQ read from myReader.
                        db.ExecuteSql(ｿｰｽ02, -1)
                    End If
                    ' The aggregate reader is closed on every iteration, before the next
                    ' ExecuteSql2 reassigns sReader.
                    sReader.Dispose()

                End While

            End If

            ' The commit is reached only after every selected row has been processed without an
            ' exception.
            db.CommitTransaction()
            Hensei = True

        Catch ex As Exception
            ' The rollback depends on ConFlg, which is not set in this method. When ConFlg is
            ' False, the open transaction is left for other code to end.
            If ConFlg = True Then
                db.RollbackTransaction()
            End If
            ' The rethrown message is prefixed with the method name, and the original exception is
            ' kept as the inner exception for callers that log it.
            Throw New Exception("HT022集31 " & ex.Message, ex)
        Finally
            ' Both readers are disposed here on success and on failure. This covers an exception
            ' raised between ExecuteSql2 and the in-loop Dispose.
            If sReader IsNot Nothing Then sReader.Dispose()
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

        Return (Hensei)
    End Function

End Class
