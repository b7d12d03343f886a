' Recalculates summary columns of JISKT223 from HENKT123 inside one database transaction. The
' outer query picks the JISKT223 rows for year gﾈﾝﾄﾞ and TCD gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, joined to JISKT22 for
' each row's STUKI–ETUKI month range. For each picked row, a second query sums the matching
' HENKT123 columns over that range, and an update writes the sums into the row's J columns by
' PKSEQ. The outer reader stays open while the inner query and the update run on the same db
' object. The commit happens only after every row is processed, so a failure rolls back all
' earlier updates in the batch.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsSum
    '印刷ファイル作成用



    Public Function JT22集33(ByVal gikbn1 As Integer) As Boolean

        ' Set to True only after the commit; the Catch always rethrows, so callers get either True
        ' or an exception, never False.
        Dim ret As Boolean = False

        ' Declared outside the Try so the Finally block can dispose a reader left open when an
        ' exception occurs inside the loop.
        Dim rs2 As OdbcDataReader = Nothing


        'レコードセットの定義
        Dim rs As OdbcDataReader = Nothing

        Dim sql As String

        ' The query is built by concatenating literal values, not parameters, so each value's text
        ' form becomes part of the SQL.
        sql = "" 'SQL文初期化

        sql = sql & " Select"
        sql = sql & " tb1.*"
        sql = sql & ",tb2.STUKI"
        sql = sql & ",tb2.ETUKI"
        ' The inner join keeps only JISKT223 rows that have a JISKT22 row with the same NENDO, TCD
        ' and HCD; without one, a row gets no month range and is not recalculated.
        sql = sql & " from JISKT223 As tb1"
        sql = sql & " inner join JISKT22 As tb2 On tb1.NENDO = tb2.NENDO And tb1.TCD = tb2.TCD And tb1.HCD = tb2.HCD"
        ' gikbn1 chooses which HCDs are processed within the inclusive range 300–887. With 0, only
        ' HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, every HCD whose 保険者マスタ row has SEL = 1 matches. For
        ' example, gikbn1 = 0 produces "(0 = 0 and tb1.HCD = …) or (0 = 1 and …)", so only the
        ' first branch can be true. Any other value matches nothing, and the method commits an
        ' empty transaction and returns True.
        sql = sql & " where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " and tb1.HCD between 300 and 887 and (" & _
              "(" & gikbn1 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ") or (" & _
              "" & gikbn1 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1))"

        Try

            ' The transaction starts before the first read, so the selection and all updates share
            ' one transaction.
            db.BeginTransaction()

            '明細11取得
            rs = db.ExecuteSql2(sql, -1)

            ' With no matching rows the loop is skipped, and the commit below still runs.
            If rs.HasRows Then
                Do Until rs.Read = False

                    ' Built anew for each outer row because the TUKI range, TCD and HCD come from
                    ' that row.
                    Dim sql2 As String = ""
                    sql2 = sql2 & "select"
                    sql2 = sql2 & " sum(H0401) as tb1_H0401"
                    sql2 = sql2 & ",sum(H0402) as tb1_H0402"
                    sql2 = sql2 & ",sum(H0403) as tb1_H0403"
                    sql2 = sql2 & ",sum(H0404) as tb1_H0404"
                    sql2 = sql2 & ",sum(H0407) as tb1_H0407"
                    sql2 = sql2 & ",sum(H0411) as tb1_H0411"
                    sql2 = sql2 & ",sum(H0412) as tb1_H0412"
                    sql2 = sql2 & ",sum(H0413) as tb1_H0413"
                    sql2 = sql2 & ",sum(H0414) as tb1_H0414"
                    sql2 = sql2 & ",sum(H0417) as tb1_H0417"
                    sql2 = sql2 & ",sum(H0421) as tb1_H0421"
                    sql2 = sql2 & ",sum(H0423) as tb1_H0423"
                    sql2 = sql2 & ",sum(H0424) as tb1_H0424"
                    sql2 = sql2 & ",sum(H0427) as tb1_H0427"
                    sql2 = sql2 & ",sum(H0451) as tb1_H0451"
                    sql2 = sql2 & ",sum(H0452) as tb1_H0452"
                    sql2 = sql2 & ",sum(H0453) as tb1_H0453"
                    sql2 = sql2 & ",sum(H0454) as tb1_H0454"
                    sql2 = sql2 & ",sum(H0457) as tb1_H0457"
                    sql2 = sql2 & ",sum(H0471) as tb1_H0471"
                    sql2 = sql2 & ",sum(H0472) as tb1_H0472"
                    sql2 = sql2 & ",sum(H0473) as tb1_H0473"
                    sql2 = sql2 & ",sum(H0474) as tb1_H0474"
                    sql2 = sql2 & ",sum(H0477) as tb1_H0477"
                    sql2 = sql2 & ",sum(H0481) as tb1_H0481"
                    sql2 = sql2 & ",sum(H0482) as tb1_H0482"
                    sql2 = sql2 & ",sum(H0483) as tb1_H0483"
                    sql2 = sql2 & ",sum(H0484) as tb1_H0484"
                    sql2 = sql2 & ",sum(H0487) as tb1_H0487"
                    sql2 = sql2 & ",sum(H0704) as tb1_H0704"
                    sql2 = sql2 & ",sum(H0705) as tb1_H0705"
                    sql2 = sql2 & ",sum(H0706) as tb1_H0706"
                    sql2 = sql2 & ",sum(H0707) as tb1_H0707"
                    ' H1121 and H1122 sit between H0707 and H0708 here and are written to J4121
                    ' and J4122 below; the column order does not matter to the update, only the
                    ' aliases do.
                    sql2 = sql2 & ",sum(H1121) as tb1_H1121"
                    sql2 = sql2 & ",sum(H0708) as tb1_H0708"
                    sql2 = sql2 & ",sum(H1122) as tb1_H1122"
                    sql2 = sql2 & ",sum(H0709) as tb1_H0709"
                    sql2 = sql2 & ",sum(H0724) as tb1_H0724"
                    sql2 = sql2 & ",sum(H0725) as tb1_H0725"
                    sql2 = sql2 & ",sum(H0726) as tb1_H0726"
                    sql2 = sql2 & ",sum(H0727) as tb1_H0727"
                    sql2 = sql2 & ",sum(H1131) as tb1_H1131"
                    sql2 = sql2 & ",sum(H0728) as tb1_H0728"
                    sql2 = sql2 & ",sum(H1132) as tb1_H1132"
                    sql2 = sql2 & ",sum(H0729) as tb1_H0729"
                    sql2 = sql2 & ",sum(H0841) as tb1_H0841"
                    sql2 = sql2 & ",sum(H0842) as tb1_H0842"
                    sql2 = sql2 & ",sum(H0843) as tb1_H0843"
                    sql2 = sql2 & ",sum(H0851) as tb1_H0851"
                    sql2 = sql2 & ",sum(H0852) as tb1_H0852"
                    sql2 = sql2 & ",sum(H0853) as tb1_H0853"
                    sql2 = sql2 & ",sum(H0861) as tb1_H0861"
                    sql2 = sql2 & ",sum(H0862) as tb1_H0862"
                    sql2 = sql2 & ",sum(H0863) as tb1_H0863"
                    sql2 = sql2 & ",sum(H0871) as tb1_H0871"
                    sql2 = sql2 & ",sum(H0872) as tb1_H0872"
                    sql2 = sql2 & ",sum(H0873) as tb1_H0873"
                    sql2 = sql2 & ",sum(H0881) as tb1_H0881"
                    sql2 = sql2 & ",sum(H0882) as tb1_H0882"
                    sql2 = sql2 & ",sum(H0883) as tb1_H0883"
                    sql2 = sql2 & ",sum(H0891) as tb1_H0891"
                    sql2 = sql2 & ",sum(H0892) as tb1_H0892"
                    sql2 = sql2 & ",sum(H0893) as tb1_H0893"
                    sql2 = sql2 & ",sum(H0901) as tb1_H0901"
                    sql2 = sql2 & ",sum(H0902) as tb1_H0902"
                    sql2 = sql2 & ",sum(H0903) as tb1_H0903"
                    sql2 = sql2 & ",sum(H0911) as tb1_H0911"
                    sql2 = sql2 & ",sum(H0912) as tb1_H0912"
                    sql2 = sql2 & ",sum(H0913) as tb1_H0913"
                    ' STUKI and ETUKI are quoted, so TUKI is compared with an inclusive between on
                    ' the text values as stored.
                    sql2 = sql2 & " from HENKT123 as tb1"
                    sql2 = sql2 & " where tb1.TUKI between '" & rs("STUKI") & "' and '" & rs("ETUKI") & "' and tb1.TCD = " & rs("TCD") & " and tb1.HCD = " & rs("HCD")

                    ' The where clause fixes a single TCD and HCD, so grouping by them yields at
                    ' most one row of sums.
                    sql2 = sql2 & " group by tb1.TCD , tb1.HCD;"
                    rs2 = db.ExecuteSql2(sql2, -1)

                    ' When HENKT123 has no rows in the range, nothing is returned, and this
                    ' JISKT223 row keeps its previous J values instead of being set to zero.
                    If rs2.HasRows Then
                        rs2.Read()

                        ' Each J column receives the sum of the H column with the same digits,
                        ' except J4121, J4122, J4131 and J4132, which take H1121, H1122, H1131 and
                        ' H1132.
                        Dim str As String = "update JISKT223 set "
                        str = str & " J0401 = " & rs2("tb1_H0401")
                        str = str & ",J0402 = " & rs2("tb1_H0402")
                        str = str & ",J0403 = " & rs2("tb1_H0403")
                        str = str & ",J0404 = " & rs2("tb1_H0404")
                        str = str & ",J0407 = " & rs2("tb1_H0407")
                        str = str & ",J0411 = " & rs2("tb1_H0411")
                        str = str & ",J0412 = " & rs2("tb1_H0412")
                        str = str & ",J0413 = " & rs2("tb1_H0413")
                        str = str & ",J0414 = " & rs2("tb1_H0414")
                        str = str & ",J0417 = " & rs2("tb1_H0417")
                        str = str & ",J0421 = " & rs2("tb1_H0421")
                        str = str & ",J0423 = " & rs2("tb1_H0423")
                        str = str & ",J0424 = " & rs2("tb1_H0424")
                        str = str & ",J0427 = " & rs2("tb1_H0427")
                        str = str & ",J0451 = " & rs2("tb1_H0451")
                        str = str & ",J0452 = " & rs2("tb1_H0452")
                        str = str & ",J0453 = " & rs2("tb1_H0453")
                        str = str & ",J0454 = " & rs2("tb1_H0454")
                        str = str & ",J0457 = " & rs2("tb1_H0457")
                        str = str & ",J0471 = " & rs2("tb1_H0471")
                        str = str & ",J0472 = " & rs2("tb1_H0472")
                        str = str & ",J0473 = " & rs2("tb1_H0473")
                        str = str & ",J0474 = " & rs2("tb1_H0474")
                        str = str & ",J0477 = " & rs2("tb1_H0477")
                        str = str & ",J0481 = " & rs2("tb1_H0481")
                        str = str & ",J0482 = " & rs2("tb1_H0482")
                        str = str & ",J0483 = " & rs2("tb1_H0483")
                        str = str & ",J0484 = " & rs2("tb1_H0484")
                        str = str & ",J0487 = " & rs2("tb1_H0487")
                        str = str & ",J0704 = " & rs2("tb1_H0704")
                        str = str & ",J0705 = " & rs2("tb1_H0705")
                        str = str & ",J0706 = " & rs2("tb1_H0706")
                        str = str & ",J0707 = " & rs2("tb1_H0707")
                        str = str & ",J4121 = " & rs2("tb1_H1121")
                        str = str & ",J0708 = " & rs2("tb1_H0708")
                        str = str & ",J4122 = " & rs2("tb1_H1122")
                        str = str & ",J0709 = " & rs2("tb1_H0709")
                        str = str & ",J0724 = " & rs2("tb1_H0724")
                        str = str & ",J0725 = " & rs2("tb1_H0725")
                        str = str & ",J0726 = " & rs2("tb1_H0726")
                        str = str & ",J0727 = " & rs2("tb1_H0727")
                        str = str & ",J4131 = " & rs2("tb1_H1131")
                        str = str & ",J0728 = " & rs2("tb1_H0728")
                        str = str & ",J4132 = " & rs2("tb1_H1132")
                        str = str & ",J0729 = " & rs2("tb1_H0729")
                        str = str & ",J0841 = " & rs2("tb1_H0841")
                        str = str & ",J0842 = " & rs2("tb1_H0842")
                        str = str & ",J0843 = " & rs2("tb1_H0843")
                        str = str & ",J0851 = " & rs2("tb1_H0851")
                        str = str & ",J0852 = " & rs2("tb1_H0852")
                        str = str & ",J0853 = " & rs2("tb1_H0853")
                        str = str & ",J0861 = " & rs2("tb1_H0861")
                        str = str & ",J0862 = " & rs2("tb1_H0862")
                        str = str & ",J0863 = " & rs2("tb1_H0863")
                        str = str & ",J0871 = " & rs2("tb1_H0871")
                        str = str & ",J0872 = " & rs2("tb1_H0872")
                        str = str & ",J0873 = " & rs2("tb1_H0873")
                        str = str & ",J0881 = " & rs2("tb1_H0881")
                        str = str & ",J0882 = " & rs2("tb1_H0882")
                        str = str & ",J0883 = " & rs2("tb1_H0883")
                        str = str & ",J0891 = " & rs2("tb1_H0891")
                        str = str & ",J0892 = " & rs2("tb1_H0892")
                        str = str & ",J0893 = " & rs2("tb1_H0893")
                        str = str & ",J0901 = " & rs2("tb1_H0901")
                        str = str & ",J0902 = " & rs2("tb1_H0902")
                        str = str & ",J0903 = " & rs2("tb1_H0903")
                        str = str & ",J0911 = " & rs2("tb1_H0911")
                        str = str & ",J0912 = " & rs2("tb1_H0912")
                        str = str & ",J0913 = " & rs2("tb1_H0913")
                        ' PKSEQ from the outer reader identifies exactly the row whose TCD, HCD
                        ' and range were used for the sums.
                        str = str & " where PKSEQ = " & rs("PKSEQ")
                        str = str & ";"

                        ' The update runs while the outer reader rs is still open, so each update
                        ' touches a row that the outer selection has already read.
                        db.ExecuteSql(str, -1)

                    End If

                    ' The inner reader is released for each row before the next iteration assigns
                    ' a new one to rs2.
                    rs2.Dispose()

                Loop
            End If

            ' Reached only when every row has been summed and updated; any exception before this
            ' point skips the commit.
            db.CommitTransaction()

            ret = True

            Return ret
        Catch ex As Exception
            ' A rollback is attempted only when ConFlg is True; otherwise the exception propagates
            ' without an explicit rollback here.
            If ConFlg = True Then db.RollbackTransaction()
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so callers can tell which summary step failed.
            Throw New Exception("JT22集33 " & ex.Message, ex)
        Finally
            ' After a normal run rs2 has already been disposed inside the loop; this line covers
            ' an exception raised between opening rs2 and that dispose.
            If rs2 IsNot Nothing Then rs2.Dispose()
            If rs IsNot Nothing Then rs.Dispose() 'レコードセットのクローズ
        End Try

    End Function


End Class
