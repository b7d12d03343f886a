' Copies one worker-table row per division from JISY07WK into the matching division-suffixed
' columns of JISY07011 rows with DIV 03, for the year and prefecture held in the shared fields
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J060111更13 builds one joined SELECT, reads it with db.ExecuteSql2, and
' for each row issues a separate UPDATE through db.ExecuteSql keyed by PKSEQ. Per row it stores
' three rates, a factor from J0044 passed through cm.Round, and the three products of each rate
' with that factor. Any failure is rethrown with the function name prefixed, and the reader is
' disposed either way.
Option Strict Off
Imports System.Data.Odbc
Imports System.Math
Imports System.DBNull

Partial Public Class ClsKousin

    ''--------------------------------------------------------------------------------------------------
    ''　機能：J060111更13 都道府県別の負担額更新
    Public Function J060111更13(ByVal gikbn1 As Integer) As Boolean
        Dim sql As String
        Dim readDr As OdbcDataReader = Nothing
        Dim updsql As String = ""
        Dim J0045 As Decimal
        Dim ksgk As Decimal
        Dim ksbn As Integer
        Dim J0341 As Decimal
        Dim J0641 As Decimal
        ' The result stays False until every selected row has been updated; a failure leaves
        ' through the Catch block instead of returning False.
        J060111更13 = False
        ' Of the selected columns, the update below reads only tb1's PKSEQ, NENDO, TCD, HCD, DIV
        ' and CHKKEY; all other values it writes come from tb2.
        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J100101 as tb1_J100101"
        sql = sql & ",tb1.J100102 as tb1_J100102"
        sql = sql & ",tb1.J100103 as tb1_J100103"
        sql = sql & ",tb1.J100104 as tb1_J100104"
        sql = sql & ",tb1.J100105 as tb1_J100105"
        sql = sql & ",tb1.J100106 as tb1_J100106"
        sql = sql & ",tb1.J100107 as tb1_J100107"
        sql = sql & ",tb1.J100108 as tb1_J100108"
        sql = sql & ",tb1.J100109 as tb1_J100109"
        sql = sql & ",tb1.J100201 as tb1_J100201"
        sql = sql & ",tb1.J100202 as tb1_J100202"
        sql = sql & ",tb1.J100203 as tb1_J100203"
        sql = sql & ",tb1.J100204 as tb1_J100204"
        sql = sql & ",tb1.J100205 as tb1_J100205"
        sql = sql & ",tb1.J100206 as tb1_J100206"
        sql = sql & ",tb1.J100207 as tb1_J100207"
        sql = sql & ",tb1.J100208 as tb1_J100208"
        sql = sql & ",tb1.J100209 as tb1_J100209"
        sql = sql & ",tb1.J100301 as tb1_J100301"
        sql = sql & ",tb1.J100302 as tb1_J100302"
        sql = sql & ",tb1.J100303 as tb1_J100303"
        sql = sql & ",tb1.J100304 as tb1_J100304"
        sql = sql & ",tb1.J100305 as tb1_J100305"
        sql = sql & ",tb1.J100306 as tb1_J100306"
        sql = sql & ",tb1.J100307 as tb1_J100307"
        sql = sql & ",tb1.J100308 as tb1_J100308"
        sql = sql & ",tb1.J100309 as tb1_J100309"
        sql = sql & ",tb1.J100401 as tb1_J100401"
        sql = sql & ",tb1.J100402 as tb1_J100402"
        sql = sql & ",tb1.J100403 as tb1_J100403"
        sql = sql & ",tb1.J100404 as tb1_J100404"
        sql = sql & ",tb1.J100405 as tb1_J100405"
        sql = sql & ",tb1.J100406 as tb1_J100406"
        sql = sql & ",tb1.J100407 as tb1_J100407"
        sql = sql & ",tb1.J100408 as tb1_J100408"
        sql = sql & ",tb1.J100409 as tb1_J100409"

        sql = sql & ",tb1.J104001 as tb1_J104001"
        sql = sql & ",tb1.J104002 as tb1_J104002"
        sql = sql & ",tb1.J104003 as tb1_J104003"
        sql = sql & ",tb1.J104004 as tb1_J104004"
        sql = sql & ",tb1.J104005 as tb1_J104005"
        sql = sql & ",tb1.J104006 as tb1_J104006"
        sql = sql & ",tb1.J104007 as tb1_J104007"
        sql = sql & ",tb1.J104008 as tb1_J104008"
        sql = sql & ",tb1.J104009 as tb1_J104009"
        sql = sql & ",tb1.J104101 as tb1_J104101"
        sql = sql & ",tb1.J104102 as tb1_J104102"
        sql = sql & ",tb1.J104103 as tb1_J104103"
        sql = sql & ",tb1.J104104 as tb1_J104104"
        sql = sql & ",tb1.J104105 as tb1_J104105"
        sql = sql & ",tb1.J104106 as tb1_J104106"
        sql = sql & ",tb1.J104107 as tb1_J104107"
        sql = sql & ",tb1.J104108 as tb1_J104108"
        sql = sql & ",tb1.J104109 as tb1_J104109"
        sql = sql & ",tb1.J104401 as tb1_J104401"
        sql = sql & ",tb1.J104402 as tb1_J104402"
        sql = sql & ",tb1.J104403 as tb1_J104403"
        sql = sql & ",tb1.J104404 as tb1_J104404"
        sql = sql & ",tb1.J104405 as tb1_J104405"
        sql = sql & ",tb1.J104406 as tb1_J104406"
        sql = sql & ",tb1.J104407 as tb1_J104407"
        sql = sql & ",tb1.J104408 as tb1_J104408"
        sql = sql & ",tb1.J104409 as tb1_J104409"
        sql = sql & ",tb1.J104501 as tb1_J104501"
        sql = sql & ",tb1.J104502 as tb1_J104502"
        sql = sql & ",tb1.J104503 as tb1_J104503"
        sql = sql & ",tb1.J104504 as tb1_J104504"
        sql = sql & ",tb1.J104505 as tb1_J104505"
        sql = sql & ",tb1.J104506 as tb1_J104506"
        sql = sql & ",tb1.J104507 as tb1_J104507"
        sql = sql & ",tb1.J104508 as tb1_J104508"
        sql = sql & ",tb1.J104509 as tb1_J104509"

        sql = sql & ",tb1.J134101 as tb1_J134101"
        sql = sql & ",tb1.J134102 as tb1_J134102"
        sql = sql & ",tb1.J134103 as tb1_J134103"
        sql = sql & ",tb1.J134104 as tb1_J134104"
        sql = sql & ",tb1.J134105 as tb1_J134105"
        sql = sql & ",tb1.J134106 as tb1_J134106"
        sql = sql & ",tb1.J134107 as tb1_J134107"
        sql = sql & ",tb1.J134108 as tb1_J134108"
        sql = sql & ",tb1.J134109 as tb1_J134109"
        sql = sql & ",tb1.J134501 as tb1_J134501"
        sql = sql & ",tb1.J134502 as tb1_J134502"
        sql = sql & ",tb1.J134503 as tb1_J134503"
        sql = sql & ",tb1.J134504 as tb1_J134504"
        sql = sql & ",tb1.J134505 as tb1_J134505"
        sql = sql & ",tb1.J134506 as tb1_J134506"
        sql = sql & ",tb1.J134507 as tb1_J134507"
        sql = sql & ",tb1.J134508 as tb1_J134508"
        sql = sql & ",tb1.J134509 as tb1_J134509"

        sql = sql & ",tb1.J164101 as tb1_J164101"
        sql = sql & ",tb1.J164102 as tb1_J164102"
        sql = sql & ",tb1.J164103 as tb1_J164103"
        sql = sql & ",tb1.J164104 as tb1_J164104"
        sql = sql & ",tb1.J164105 as tb1_J164105"
        sql = sql & ",tb1.J164106 as tb1_J164106"
        sql = sql & ",tb1.J164107 as tb1_J164107"
        sql = sql & ",tb1.J164108 as tb1_J164108"
        sql = sql & ",tb1.J164109 as tb1_J164109"
        sql = sql & ",tb1.J164501 as tb1_J164501"
        sql = sql & ",tb1.J164502 as tb1_J164502"
        sql = sql & ",tb1.J164503 as tb1_J164503"
        sql = sql & ",tb1.J164504 as tb1_J164504"
        sql = sql & ",tb1.J164505 as tb1_J164505"
        sql = sql & ",tb1.J164506 as tb1_J164506"
        sql = sql & ",tb1.J164507 as tb1_J164507"
        sql = sql & ",tb1.J164508 as tb1_J164508"
        sql = sql & ",tb1.J164509 as tb1_J164509"

        ' tb2.DIV selects which division suffix is written, and tb2's J0041, J0044, J0341 and
        ' J0641 are the rate and factor inputs.
        sql = sql & ",tb2.DIV as tb2_DIV"
        sql = sql & ",tb2.J0001 as tb2_J0001"
        sql = sql & ",tb2.J0002 as tb2_J0002"
        sql = sql & ",tb2.J0003 as tb2_J0003"
        sql = sql & ",tb2.J0004 as tb2_J0004"
        sql = sql & ",tb2.J0040 as tb2_J0040"
        sql = sql & ",tb2.J0041 as tb2_J0041"
        sql = sql & ",tb2.J0044 as tb2_J0044"
        sql = sql & ",tb2.J0341 as tb2_J0341"
        sql = sql & ",tb2.J0641 as tb2_J0641"
        sql = sql & " from JISY07011 as tb1"
        sql = sql & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gﾈﾝﾄﾞ is quoted as text while the prefecture and insurer numbers are inserted unquoted,
        ' so they are compared as numbers.
        sql = sql & " " & " where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        sql = sql & " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' gikbn1 is written into the SQL as a literal, so the OR acts as a switch: 0 limits the
        ' rows to the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Any value other than 0 or 1 makes both
        ' branches false, so no rows are read and the function returns True without updating
        ' anything.
        sql = sql & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)"
        ' With gikbn1 = 1, every insurer of the prefecture whose 保険者マスタ row has SEL = 1 is
        ' included, whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds.
        sql = sql & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))"
        sql = sql & " and  tb1.NENDO = tb2.NENDO"
        sql = sql & " " & " and  tb1.TCD = tb2.TCD"
        sql = sql & " " & " and  tb1.HCD = tb2.HCD"
        ' Only JISY07011 rows of DIV 03 are targets, and worker divisions are capped at 9, so the
        ' two-digit suffix built below stays within 01 to 09 for positive divisions.
        sql = sql & " " & " and  tb1.DIV = 03 and tb2.DIV <= 9"

        Try
            'SQL発行
            readDr = db.ExecuteSql2(sql)
            ' When no rows match, the loop is skipped and the function still succeeds.
            If readDr.HasRows Then
                Do While readDr.Read
                    ' J0045 holds the worker's J0041 value; the update stores it in the J1041
                    ' column and multiplies it by the factor for J1045.
                    J0045 = readDr("tb2_J0041")
                    ' The factor J0044 goes through cm.Round with arguments 4 and 0 once, here,
                    ' and the same value is both stored and used for all three products below.
                    ksgk = cm.Round(readDr("tb2_J0044"), 4, 0)
                    J0341 = readDr("tb2_J0341")
                    J0641 = readDr("tb2_J0641")
                    updsql = "UPDATE JISY07011 SET "
                    ' The key columns NENDO, TCD, HCD and DIV are written back with the values
                    ' just read, so the row keeps its identity and only the division columns
                    ' change.
                    updsql += " NENDO =  " & "'" & readDr("tb1_NENDO") & "'"
                    updsql += "," & "TCD =  " & readDr("tb1_TCD")
                    updsql += "," & "HCD =  " & readDr("tb1_HCD")
                    updsql += "," & "DIV =  " & readDr("tb1_DIV")
                    ' Text values are concatenated with "" so that a DBNull becomes an empty
                    ' string, and single quotes are doubled so they stay inside the SQL string
                    ' literal.
                    updsql += "," & "CHKKEY =  " & "'" & Replace(readDr("tb1_CHKKEY") & "", "'", "''") & "'"
                    ' The worker division picks the column set: for example, DIV 3 formats as
                    ' "03", so the columns written are J100103, J104103, J104503 and so on.
                    ksbn = readDr("tb2_DIV")
                    ' J0001 to J0004 and J0040 are copied as quoted text into J1001xx to J1004xx
                    ' and J1040xx of the same division.
                    updsql += ",J1001" & ksbn.ToString("d2") & "=" & "'" & Replace(readDr("tb2_J0001") & "", "'", "''") & "'"
                    updsql += ",J1002" & ksbn.ToString("d2") & "=" & "'" & Replace(readDr("tb2_J0002") & "", "'", "''") & "'"
                    updsql += ",J1003" & ksbn.ToString("d2") & "=" & "'" & Replace(readDr("tb2_J0003") & "", "'", "''") & "'"
                    updsql += ",J1004" & ksbn.ToString("d2") & "=" & "'" & Replace(readDr("tb2_J0004") & "", "'", "''") & "'"
                    updsql += ",J1040" & ksbn.ToString("d2") & "=" & "'" & Replace(readDr("tb2_J0040") & "", "'", "''") & "'"
                    ' The numeric values are appended without quotes, using the string form of
                    ' each Decimal.
                    updsql += ",J1041" & ksbn.ToString("d2") & "=" & J0045
                    updsql += ",J1044" & ksbn.ToString("d2") & "=" & ksgk
                    ' The amount is the rate times the factor, passed through cm.Round with
                    ' arguments 0 and 1. For example, a rate of 100 and a factor of 0.5 give
                    ' cm.Round(50, 0, 1).
                    updsql += ",J1045" & ksbn.ToString("d2") & "=" & cm.Round(J0045 * ksgk, 0, 1)

                    ' The J1341/J1345 and J1641/J1645 pairs repeat the J1041/J1045 pattern with
                    ' J0341 and J0641, sharing the same factor.
                    updsql += ",J1341" & ksbn.ToString("d2") & "=" & J0341
                    updsql += ",J1345" & ksbn.ToString("d2") & "=" & cm.Round(J0341 * ksgk, 0, 1)
                    updsql += ",J1641" & ksbn.ToString("d2") & "=" & J0641
                    updsql += ",J1645" & ksbn.ToString("d2") & "=" & cm.Round(J0641 * ksgk, 0, 1)

                    ' PKSEQ alone identifies the target row, so each joined row updates exactly
                    ' the JISY07011 row it came from.
                    updsql = updsql & " where PKSEQ = " & readDr("tb1_PKSEQ") & ";"
                    ' Each update runs at once, while the reader is still open, one statement per
                    ' joined row.
                    db.ExecuteSql(updsql)
                Loop
            End If

            ' Reached only after every update statement has run without throwing.
            J060111更13 = True

        Catch ex As Exception
            ' The function name is added to the message and the original exception is kept as
            ' InnerException, so the caller sees where the failure happened.
            Throw New Exception("J060111更13 " & ex.Message, ex)
        Finally
            ' The reader may still be Nothing if ExecuteSql2 threw, so it is checked before
            ' Dispose.
            If readDr IsNot Nothing Then
                readDr.Dispose()
            End If
        End Try

    End Function
End Class
