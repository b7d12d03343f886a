' Copies amounts from HENY08002 into JISY07001C for the current year and prefecture, matching rows
' on NENDO, TCD and HCD. One query reads the joined rows, and each row then drives its own UPDATE
' through db.ExecuteSql. gikbn1 decides which insurers are covered.
Option Strict Off
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class ClsKousin

    'データ移行　更新
    'J0600B転 移送データ作成
    Public Function J0600B転(ByVal gikbn1 As Integer) As Boolean

        ' Every caught exception is rethrown, so a caller gets either True or an exception.
        J0600B転 = False

        Dim reader As OdbcDataReader = Nothing
        Dim sql As String
        Dim sql1 As String

        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb2.PKSEQ as tb2_PKSEQ"
        sql = sql & ",tb2.H5241 as tb2_H5241"
        sql = sql & ",tb2.H5252 as tb2_H5252"
        sql = sql & ",tb2.H5211 as tb2_H5211"
        sql = sql & ",tb2.H5272 as tb2_H5272"
        sql = sql & ",tb2.H5291 as tb2_H5291"
        sql = sql & ",tb2.H5292 as tb2_H5292"
        sql = sql & ",tb2.H5321 as tb2_H5321"
        sql = sql & ",tb2.H5322 as tb2_H5322"
        sql = sql & ",tb2.H5301 as tb2_H5301"
        sql = sql & ",tb2.H5302 as tb2_H5302"
        sql = sql & ",tb2.H5311 as tb2_H5311"
        sql = sql & ",tb2.H5312 as tb2_H5312"
        sql = sql & " from JISY07001C as tb1"
        sql = sql & " inner join HENY08002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' With gikbn1 = 0 only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, every insurer of the
        ' prefecture whose 保険者マスタ.SEL is 1 matches, because the literal "1 = 0" makes the first
        ' branch false. Any other value matches nothing, so the function still returns True. HCD
        ' is limited to 1–299.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD)  = 1" _
            & "  and   " & gikbn1.ToString & "= 1))" _
            & "  and  tb1.HCD between 001 and 299" _
            & " and  tb1.NENDO = tb2.NENDO" _
            & "  and  tb1.TCD = tb2.TCD" _
            & "  and  tb1.HCD = tb2.HCD"

        Try
            reader = db.ExecuteSql2(sql)

            If reader.HasRows Then
                Do Until reader.Read = False

                    sql1 = "UPDATE JISY07001C SET "
                    ' Source and target suffixes differ for some columns: H5272 goes to J5212,
                    ' H5291/H5292 to J5321/J5322, and H5321/H5322 to J5331/J5332.
                    sql1 += " J5241 =  " & reader("tb2_H5241")
                    sql1 += ",J5252 =  " & reader("tb2_H5252")
                    sql1 += ",J5211 =  " & reader("tb2_H5211")
                    sql1 += ",J5212 =  " & reader("tb2_H5272")
                    sql1 += ",J5321 =  " & reader("tb2_H5291")
                    sql1 += ",J5322 =  " & reader("tb2_H5292")
                    sql1 += ",J5331 =  " & reader("tb2_H5321")
                    sql1 += ",J5332 =  " & reader("tb2_H5322")
                    sql1 += ",J5301 =  " & reader("tb2_H5301")
                    sql1 += ",J5302 =  " & reader("tb2_H5302")
                    sql1 += ",J5311 =  " & reader("tb2_H5311")
                    sql1 += ",J5312 =  " & reader("tb2_H5312")
                    ' PKSEQ is taken from tb1, so each UPDATE targets exactly the JISY07001C row
                    ' that was read.
                    sql1 += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql1)
                Loop
            End If

            J0600B転 = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original error is kept as the
            ' inner exception.
            Throw New Exception("J0600B転 " + ex.Message, ex)
        Finally
            If reader IsNot Nothing Then
                ' This runs on both success and failure, closing the reader that stayed open
                ' during the updates.
                reader.Dispose()
            End If
        End Try
    End Function

End Class
