' Rolls up GETUA0 rows for one year, one prefecture number and a month range into the row keyed by
' the code gikbn1. It first inserts a GETUA0 row for each month in the range through
' cm.Data_Insert. It then sums a fixed set of G0A columns over every row whose HCD maps to gikbn1
' through NEWHCD in 保険者マスタ, grouped by month. Each month's sums are written back into the gikbn1
' row with an UPDATE, and the read and the updates share one transaction on db. The values gﾈﾝﾄﾞ,
' gskbn1, gskbn2, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gikbn1 and gdiv come from outside this method and must be set
' before the call.
Imports System.Data.Odbc

Imports ZALVANEX.Constants

Partial Public Class ClsSummGpig
#Region "集計"
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Ａ表合計集計
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Public Function 合_GA合() As Boolean
        ' Declared outside the Try so that the Finally block can dispose it whichever way the
        ' method leaves.
        Dim rd As OdbcDataReader = Nothing

        ' Becomes True only after the commit succeeds, and every failure is rethrown from the
        ' Catch, so a value returned by this function is always True.
        Dim DataErrFlg As Boolean = False
        ' Month cursor for the insert loop, starting at the first month of the range; tukiEnd
        ' holds gskbn2 as the inclusive end.
        Dim tuki As String = gskbn1
        Dim tukiEnd As String = gskbn2
        ' The condition is tested after the body, so at least one insert happens even when gskbn1
        ' is already later than gskbn2. For a range spanning three months, Data_Insert runs three
        ' times, once per month, each time with the same year, prefecture number, gikbn1 and gdiv.
        ' These inserts run before BeginTransaction, so a rollback later in this method does not
        ' undo them.
        Do
            'GETUA0登録
            Call cm.Data_Insert("GETUA0", gﾈﾝﾄﾞ, tuki, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString, gikbn1.ToString, gdiv.ToString)
            ' DateAdd reads the string as a date and adds one month, and the resulting Date is
            ' stored back as text. The next insert and the loop test both use that string form,
            ' and the test compares it with tukiEnd as text.
            tuki = DateAdd("m", 1, tuki)
        Loop While tuki <= tukiEnd

        ' Shared WHERE and GROUP BY tail for the summary query. The year and the month bounds are
        ' quoted as text, while tcd is compared unquoted as a number.
        Dim Joken As String = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' between is inclusive, so both the first and the last month of the range are summed.
        Joken &= " and tb1.tuki between '" & gskbn1 & "' and '" & gskbn2 & "' and "
        ' Rows are chosen by their mapped code rather than by their own HCD. Each row's HCD is
        ' looked up in 保険者マスタ under the same TCD, and the row is included when its NEWHCD equals
        ' gikbn1. Whether the gikbn1 row itself is among the summed rows depends on how 保険者マスタ
        ' maps hcd = gikbn1.
        Joken &= " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString
        ' The filter fixes nendo and tcd, so grouping yields one result row per month that has
        ' data. The semicolon closes the statement after this tail is appended.
        Joken = Joken & " group by nendo, tuki, tcd;"

        'GETUA0の集計
        Dim strSqlSelect As String = "select "
        strSqlSelect &= " NENDO"
        strSqlSelect &= ",TUKI"
        strSqlSelect &= ",TCD"
        strSqlSelect &= ",sum(G0A005) as tb1_G0A005"
        strSqlSelect &= ",sum(G0A006) as tb1_G0A006"
        strSqlSelect &= ",sum(G0A007) as tb1_G0A007"
        strSqlSelect &= ",sum(G0A008) as tb1_G0A008"
        strSqlSelect &= ",sum(G0A013) as tb1_G0A013"
        strSqlSelect &= ",sum(G0A014) as tb1_G0A014"
        strSqlSelect &= ",sum(G0A015) as tb1_G0A015"
        strSqlSelect &= ",sum(G0A016) as tb1_G0A016"
        strSqlSelect &= ",sum(G0A017) as tb1_G0A017"
        strSqlSelect &= ",sum(G0A018) as tb1_G0A018"
        strSqlSelect &= ",sum(G0A019) as tb1_G0A019"
        strSqlSelect &= ",sum(G0A020) as tb1_G0A020"
        strSqlSelect &= ",sum(G0A025) as tb1_G0A025"
        strSqlSelect &= ",sum(G0A026) as tb1_G0A026"
        strSqlSelect &= ",sum(G0A027) as tb1_G0A027"
        strSqlSelect &= ",sum(G0A028) as tb1_G0A028"
        strSqlSelect &= ",sum(G0A033) as tb1_G0A033"
        strSqlSelect &= ",sum(G0A034) as tb1_G0A034"
        strSqlSelect &= ",sum(G0A035) as tb1_G0A035"
        strSqlSelect &= ",sum(G0A036) as tb1_G0A036"
        strSqlSelect &= ",sum(G0A037) as tb1_G0A037"
        strSqlSelect &= ",sum(G0A038) as tb1_G0A038"
        strSqlSelect &= ",sum(G0A039) as tb1_G0A039"
        strSqlSelect &= ",sum(G0A040) as tb1_G0A040"
        strSqlSelect &= ",sum(G0A041) as tb1_G0A041"
        strSqlSelect &= ",sum(G0A042) as tb1_G0A042"
        strSqlSelect &= ",sum(G0A043) as tb1_G0A043"
        strSqlSelect &= ",sum(G0A044) as tb1_G0A044"
        strSqlSelect &= ",sum(G0A045) as tb1_G0A045"
        strSqlSelect &= ",sum(G0A046) as tb1_G0A046"
        strSqlSelect &= ",sum(G0A047) as tb1_G0A047"
        strSqlSelect &= ",sum(G0A048) as tb1_G0A048"
        strSqlSelect &= ",sum(G0A049) as tb1_G0A049"
        strSqlSelect &= ",sum(G0A050) as tb1_G0A050"
        strSqlSelect &= ",sum(G0A051) as tb1_G0A051"
        strSqlSelect &= ",sum(G0A052) as tb1_G0A052"
        strSqlSelect &= ",sum(G0A053) as tb1_G0A053"
        strSqlSelect &= ",sum(G0A054) as tb1_G0A054"
        strSqlSelect &= ",sum(G0A055) as tb1_G0A055"
        strSqlSelect &= ",sum(G0A056) as tb1_G0A056"
        strSqlSelect &= ",sum(G0A057) as tb1_G0A057"
        strSqlSelect &= ",sum(G0A058) as tb1_G0A058"
        strSqlSelect &= ",sum(G0A085) as tb1_G0A085"
        strSqlSelect &= ",sum(G0A086) as tb1_G0A086"
        strSqlSelect &= ",sum(G0A087) as tb1_G0A087"
        strSqlSelect &= ",sum(G0A088) as tb1_G0A088"
        strSqlSelect &= ",sum(G0A089) as tb1_G0A089"
        strSqlSelect &= ",sum(G0A090) as tb1_G0A090"
        strSqlSelect &= ",sum(G0A091) as tb1_G0A091"
        strSqlSelect &= ",sum(G0A092) as tb1_G0A092"
        strSqlSelect &= ",sum(G0A093) as tb1_G0A093"
        strSqlSelect &= ",sum(G0A094) as tb1_G0A094"
        strSqlSelect &= ",sum(G0A095) as tb1_G0A095"
        strSqlSelect &= ",sum(G0A096) as tb1_G0A096"
        strSqlSelect &= ",sum(G0A097) as tb1_G0A097"
        strSqlSelect &= ",sum(G0A098) as tb1_G0A098"
        strSqlSelect &= ",sum(G0A099) as tb1_G0A099"
        strSqlSelect &= ",sum(G0A100) as tb1_G0A100"
        strSqlSelect &= ",sum(G0A101) as tb1_G0A101"

        ' The same pattern continues. G0A102 to G0A109 and G0A114 to G0A119 are outside both the
        ' sum and the update.
        strSqlSelect &= ",sum(G0A110) as tb1_G0A110"
        strSqlSelect &= ",sum(G0A111) as tb1_G0A111"
        strSqlSelect &= ",sum(G0A112) as tb1_G0A112"
        strSqlSelect &= ",sum(G0A113) as tb1_G0A113"
        strSqlSelect &= ",sum(G0A120) as tb1_G0A120"
        strSqlSelect &= ",sum(G0A121) as tb1_G0A121"
        strSqlSelect &= ",sum(G0A122) as tb1_G0A122"
        strSqlSelect &= ",sum(G0A123) as tb1_G0A123"
        strSqlSelect &= ",sum(G0A124) as tb1_G0A124"
        strSqlSelect &= ",sum(G0A125) as tb1_G0A125"
        strSqlSelect &= ",sum(G0A126) as tb1_G0A126"
        strSqlSelect &= ",sum(G0A127) as tb1_G0A127"
        strSqlSelect &= ",sum(G0A128) as tb1_G0A128"
        strSqlSelect &= ",sum(G0A129) as tb1_G0A129"
        strSqlSelect &= ",sum(G0A130) as tb1_G0A130"
        strSqlSelect &= ",sum(G0A131) as tb1_G0A131"
        strSqlSelect &= ",sum(G0A132) as tb1_G0A132"
        strSqlSelect &= ",sum(G0A147) as tb1_G0A147"
        strSqlSelect &= ",sum(G0A148) as tb1_G0A148"
        strSqlSelect &= ",sum(G0A149) as tb1_G0A149"
        strSqlSelect &= ",sum(G0A150) as tb1_G0A150"
        strSqlSelect &= ",sum(G0A151) as tb1_G0A151"
        strSqlSelect &= ",sum(G0A152) as tb1_G0A152"
        strSqlSelect &= ",sum(G0A153) as tb1_G0A153"
        strSqlSelect &= ",sum(G0A170) as tb1_G0A170"
        strSqlSelect &= ",sum(G0A171) as tb1_G0A171"
        strSqlSelect &= ",sum(G0A172) as tb1_G0A172"
        strSqlSelect &= ",sum(G0A174) as tb1_G0A174"
        strSqlSelect &= ",sum(G0A176) as tb1_G0A176"
        strSqlSelect &= ",sum(G0A178) as tb1_G0A178"
        strSqlSelect &= ",sum(G0A179) as tb1_G0A179"
        strSqlSelect &= ",sum(G0A180) as tb1_G0A180"
        strSqlSelect &= ",sum(G0A181) as tb1_G0A181"
        strSqlSelect &= ",sum(G0A182) as tb1_G0A182"
        strSqlSelect &= ",sum(G0A183) as tb1_G0A183"

        ' tb1 is the alias that the correlated subquery in Joken uses to match TCD and HCD against
        ' 保険者マスタ.
        strSqlSelect &= " from GETUA0 as tb1"
        strSqlSelect &= Joken

        Dim Joken_temp As String
        Dim sMaster_sql As String
        Try
            ' Opens the transaction that covers the summary read and every per-month update, so
            ' all the updates commit together.
            db.BeginTransaction()
            rd = db.ExecuteSql2(strSqlSelect, -1)
            ' With no source rows in the range nothing is updated, yet the transaction is still
            ' committed and the method returns True.
            If rd.HasRows = True Then
                While rd.Read

                    ' Targets the single gikbn1 row for the month and prefecture of the current
                    ' grouped row. It uses the values the query returned, so only months that
                    ' produced sums are touched, not every month from gskbn1 to gskbn2.
                    Joken_temp = " where nendo = '" & rd("nendo") & "'" & " and tuki =  " & "'" & rd("tuki") & "'"
                    Joken_temp = Joken_temp & " and tcd = " & rd("tcd") & " and hcd = " & gikbn1.ToString

                    ' Each SET pair copies one summed alias into the column of the same name. The
                    ' target row ends up holding the month totals in place of its previous values
                    ' in those columns.
                    sMaster_sql = "update GETUA0 set "

                    sMaster_sql = sMaster_sql & " G0A005 = " & rd("tb1_G0A005")
                    sMaster_sql = sMaster_sql & ",G0A006 = " & rd("tb1_G0A006")
                    sMaster_sql = sMaster_sql & ",G0A007 = " & rd("tb1_G0A007")
                    sMaster_sql = sMaster_sql & ",G0A008 = " & rd("tb1_G0A008")
                    sMaster_sql = sMaster_sql & ",G0A013 = " & rd("tb1_G0A013")
                    sMaster_sql = sMaster_sql & ",G0A014 = " & rd("tb1_G0A014")
                    sMaster_sql = sMaster_sql & ",G0A015 = " & rd("tb1_G0A015")
                    sMaster_sql = sMaster_sql & ",G0A016 = " & rd("tb1_G0A016")
                    sMaster_sql = sMaster_sql & ",G0A017 = " & rd("tb1_G0A017")
                    sMaster_sql = sMaster_sql & ",G0A018 = " & rd("tb1_G0A018")
                    sMaster_sql = sMaster_sql & ",G0A019 = " & rd("tb1_G0A019")
                    sMaster_sql = sMaster_sql & ",G0A020 = " & rd("tb1_G0A020")
                    sMaster_sql = sMaster_sql & ",G0A025 = " & rd("tb1_G0A025")
                    sMaster_sql = sMaster_sql & ",G0A026 = " & rd("tb1_G0A026")
                    sMaster_sql = sMaster_sql & ",G0A027 = " & rd("tb1_G0A027")
                    sMaster_sql = sMaster_sql & ",G0A028 = " & rd("tb1_G0A028")
                    sMaster_sql = sMaster_sql & ",G0A033 = " & rd("tb1_G0A033")
                    sMaster_sql = sMaster_sql & ",G0A034 = " & rd("tb1_G0A034")
                    sMaster_sql = sMaster_sql & ",G0A035 = " & rd("tb1_G0A035")
                    sMaster_sql = sMaster_sql & ",G0A036 = " & rd("tb1_G0A036")
                    sMaster_sql = sMaster_sql & ",G0A037 = " & rd("tb1_G0A037")
                    sMaster_sql = sMaster_sql & ",G0A038 = " & rd("tb1_G0A038")
                    sMaster_sql = sMaster_sql & ",G0A039 = " & rd("tb1_G0A039")
                    sMaster_sql = sMaster_sql & ",G0A040 = " & rd("tb1_G0A040")
                    sMaster_sql = sMaster_sql & ",G0A041 = " & rd("tb1_G0A041")
                    sMaster_sql = sMaster_sql & ",G0A042 = " & rd("tb1_G0A042")
                    sMaster_sql = sMaster_sql & ",G0A043 = " & rd("tb1_G0A043")
                    sMaster_sql = sMaster_sql & ",G0A044 = " & rd("tb1_G0A044")
                    sMaster_sql = sMaster_sql & ",G0A045 = " & rd("tb1_G0A045")
                    sMaster_sql = sMaster_sql & ",G0A046 = " & rd("tb1_G0A046")
                    sMaster_sql = sMaster_sql & ",G0A047 = " & rd("tb1_G0A047")
                    sMaster_sql = sMaster_sql & ",G0A048 = " & rd("tb1_G0A048")
                    sMaster_sql = sMaster_sql & ",G0A049 = " & rd("tb1_G0A049")
                    sMaster_sql = sMaster_sql & ",G0A050 = " & rd("tb1_G0A050")
                    sMaster_sql = sMaster_sql & ",G0A051 = " & rd("tb1_G0A051")
                    sMaster_sql = sMaster_sql & ",G0A052 = " & rd("tb1_G0A052")
                    sMaster_sql = sMaster_sql & ",G0A053 = " & rd("tb1_G0A053")
                    sMaster_sql = sMaster_sql & ",G0A054 = " & rd("tb1_G0A054")
                    sMaster_sql = sMaster_sql & ",G0A055 = " & rd("tb1_G0A055")
                    sMaster_sql = sMaster_sql & ",G0A056 = " & rd("tb1_G0A056")
                    sMaster_sql = sMaster_sql & ",G0A057 = " & rd("tb1_G0A057")
                    sMaster_sql = sMaster_sql & ",G0A058 = " & rd("tb1_G0A058")
                    sMaster_sql = sMaster_sql & ",G0A085 = " & rd("tb1_G0A085")
                    sMaster_sql = sMaster_sql & ",G0A086 = " & rd("tb1_G0A086")
                    sMaster_sql = sMaster_sql & ",G0A087 = " & rd("tb1_G0A087")
                    sMaster_sql = sMaster_sql & ",G0A088 = " & rd("tb1_G0A088")
                    sMaster_sql = sMaster_sql & ",G0A089 = " & rd("tb1_G0A089")
                    sMaster_sql = sMaster_sql & ",G0A090 = " & rd("tb1_G0A090")
                    sMaster_sql = sMaster_sql & ",G0A091 = " & rd("tb1_G0A091")
                    sMaster_sql = sMaster_sql & ",G0A092 = " & rd("tb1_G0A092")
                    sMaster_sql = sMaster_sql & ",G0A093 = " & rd("tb1_G0A093")
                    sMaster_sql = sMaster_sql & ",G0A094 = " & rd("tb1_G0A094")
                    sMaster_sql = sMaster_sql & ",G0A095 = " & rd("tb1_G0A095")
                    sMaster_sql = sMaster_sql & ",G0A096 = " & rd("tb1_G0A096")
                    sMaster_sql = sMaster_sql & ",G0A097 = " & rd("tb1_G0A097")
                    sMaster_sql = sMaster_sql & ",G0A098 = " & rd("tb1_G0A098")
                    sMaster_sql = sMaster_sql & ",G0A099 = " & rd("tb1_G0A099")
                    sMaster_sql = sMaster_sql & ",G0A100 = " & rd("tb1_G0A100")
                    sMaster_sql = sMaster_sql & ",G0A101 = " & rd("tb1_G0A101")
                    sMaster_sql = sMaster_sql & ",G0A110 = " & rd("tb1_G0A110")
                    sMaster_sql = sMaster_sql & ",G0A111 = " & rd("tb1_G0A111")
                    sMaster_sql = sMaster_sql & ",G0A112 = " & rd("tb1_G0A112")
                    sMaster_sql = sMaster_sql & ",G0A113 = " & rd("tb1_G0A113")
                    sMaster_sql = sMaster_sql & ",G0A120 = " & rd("tb1_G0A120")
                    sMaster_sql = sMaster_sql & ",G0A121 = " & rd("tb1_G0A121")
                    sMaster_sql = sMaster_sql & ",G0A122 = " & rd("tb1_G0A122")
                    sMaster_sql = sMaster_sql & ",G0A123 = " & rd("tb1_G0A123")
                    sMaster_sql = sMaster_sql & ",G0A124 = " & rd("tb1_G0A124")
                    sMaster_sql = sMaster_sql & ",G0A125 = " & rd("tb1_G0A125")
                    sMaster_sql = sMaster_sql & ",G0A126 = " & rd("tb1_G0A126")
                    sMaster_sql = sMaster_sql & ",G0A127 = " & rd("tb1_G0A127")
                    sMaster_sql = sMaster_sql & ",G0A128 = " & rd("tb1_G0A128")
                    sMaster_sql = sMaster_sql & ",G0A129 = " & rd("tb1_G0A129")
                    sMaster_sql = sMaster_sql & ",G0A130 = " & rd("tb1_G0A130")
                    sMaster_sql = sMaster_sql & ",G0A131 = " & rd("tb1_G0A131")
                    sMaster_sql = sMaster_sql & ",G0A132 = " & rd("tb1_G0A132")
                    sMaster_sql = sMaster_sql & ",G0A147 = " & rd("tb1_G0A147")
                    sMaster_sql = sMaster_sql & ",G0A148 = " & rd("tb1_G0A148")
                    sMaster_sql = sMaster_sql & ",G0A149 = " & rd("tb1_G0A149")
                    sMaster_sql = sMaster_sql & ",G0A150 = " & rd("tb1_G0A150")
                    sMaster_sql = sMaster_sql & ",G0A151 = " & rd("tb1_G0A151")
                    sMaster_sql = sMaster_sql & ",G0A152 = " & rd("tb1_G0A152")
                    sMaster_sql = sMaster_sql & ",G0A153 = " & rd("tb1_G0A153")
                    sMaster_sql = sMaster_sql & ",G0A170 = " & rd("tb1_G0A170")
                    sMaster_sql = sMaster_sql & ",G0A171 = " & rd("tb1_G0A171")
                    sMaster_sql = sMaster_sql & ",G0A172 = " & rd("tb1_G0A172")
                    sMaster_sql = sMaster_sql & ",G0A174 = " & rd("tb1_G0A174")
                    sMaster_sql = sMaster_sql & ",G0A176 = " & rd("tb1_G0A176")
                    sMaster_sql = sMaster_sql & ",G0A178 = " & rd("tb1_G0A178")
                    sMaster_sql = sMaster_sql & ",G0A179 = " & rd("tb1_G0A179")
                    sMaster_sql = sMaster_sql & ",G0A180 = " & rd("tb1_G0A180")
                    sMaster_sql = sMaster_sql & ",G0A181 = " & rd("tb1_G0A181")
                    sMaster_sql = sMaster_sql & ",G0A182 = " & rd("tb1_G0A182")
                    sMaster_sql = sMaster_sql & ",G0A183 = " & rd("tb1_G0A183")

                    sMaster_sql = sMaster_sql & Joken_temp
                    ' One UPDATE is issued per grouped month while the reader is still being
                    ' iterated. For a three-month range with data in every month, this runs three
                    ' times.
                    db.ExecuteSql(sMaster_sql, -1)

                End While
            End If
            ' The commit comes only after the reader has been read through and every month has
            ' been updated. An exception from any single UPDATE skips it and goes to the Catch.
            db.CommitTransaction()

            DataErrFlg = True
        Catch ex As Exception
            ' Rollback depends on ConFlg. When ConFlg is False, the exception is rethrown without
            ' a rollback here.
            If ConFlg = True Then
                db.RollbackTransaction()
            End If
            ' Puts the method name before the message and keeps the original exception as
            ' InnerException, so callers can see which roll-up failed and why.
            Throw New Exception("合_GA合" & " " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike and releases the reader that the summary query
            ' opened. rd stays Nothing when the failure happens before ExecuteSql2 returns.
            If rd IsNot Nothing Then
                rd.Dispose()
            End If
        End Try

        ' Reached only on the success path, after the commit, so the caller receives True here.
        Return DataErrFlg
    End Function
#End Region

End Class
