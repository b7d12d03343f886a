' Recalculates the J0211–J0533 columns of JISY10 rows for one year and prefecture from values held
' in JISY07001, JISY07002, JISY0923 and JISY0933. The SELECT chooses the target rows, then each
' row is updated with its own UPDATE. For every row, Refer2 fetches single values by the row's
' NENDO, TCD and HCD, and the new columns are written as copies, sums and one ratio. The selection
' reads the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be set before the
' call. db and cm are used as shared helpers.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc
Partial Public Class ClsKousin
    '--------------------------------------------------------------------------------
    '地域集計表データ取得2 JISY10を更新(J09004)
    '
    '入力　gﾈﾝﾄﾞ
    '　　　gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    '　　　gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    '
    '出力
    '--------------------------------------------------------------------------------
    Public Function J09004更(ByVal gikbn1 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim Sql As String
        ' The result stays False until every selected row has been updated; any failure leaves by
        ' the Catch instead.
        J09004更 = False

        Sql = "select "
        Sql &= " tb1.PKSEQ as tb1_PKSEQ"
        Sql &= ",tb1.NENDO as tb1_NENDO"
        Sql &= ",tb1.TUKI as tb1_TUKI"
        Sql &= ",tb1.TCD as tb1_TCD"
        Sql &= ",tb1.HCD as tb1_HCD"
        Sql &= ",tb1.DIV as tb1_DIV"
        Sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        Sql &= ",tb1.J0211 as tb1_J0211"
        Sql &= ",tb1.J0221 as tb1_J0221"
        Sql &= ",tb1.J0231 as tb1_J0231"
        Sql &= ",tb1.J0232 as tb1_J0232"
        Sql &= ",tb1.J0233 as tb1_J0233"
        Sql &= ",tb1.J0311 as tb1_J0311"
        Sql &= ",tb1.J0321 as tb1_J0321"
        Sql &= ",tb1.J0331 as tb1_J0331"
        Sql &= ",tb1.J0332 as tb1_J0332"
        Sql &= ",tb1.J0333 as tb1_J0333"
        Sql &= ",tb1.J0511 as tb1_J0511"
        Sql &= ",tb1.J0521 as tb1_J0521"
        Sql &= ",tb1.J0531 as tb1_J0531"
        Sql &= ",tb1.J0532 as tb1_J0532"
        Sql &= ",tb1.J0533 as tb1_J0533"
        Sql &= " from JISY10 as tb1"
        ' With gikbn1 = 0 only the row of insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is chosen. With gikbn1 = 1, every
        ' insurer of the prefecture whose 保険者マスタ.SEL is 1 is chosen. Any other gikbn1 value
        ' selects nothing. The year is quoted as text, while prefecture and insurer are placed as
        ' bare numbers, and rows are limited to HCD 1–299 and DIV 3.
        Sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and " _
                & " HCD = tb1.HCD) " _
                & " = 1 " _
                & " and   " & gikbn1.ToString & "= 1)) " _
                & " and  tb1.HCD between 001 and 299 " _
                & " and  DIV = 03 "

        Try
            rs = db.ExecuteSql2(Sql)
            ' When no rows match, nothing is updated and the function still returns True.
            If rs.HasRows = True Then
                While rs.Read
                    Dim JISさん_J2215 As Decimal
                    Dim JISさん_J2191 As Decimal
                    Dim JISさん_J0192 As Decimal
                    Dim JISさん_J3215 As Decimal
                    Dim JISさん_J3191 As Decimal
                    Dim JISさん_J0192_0933 As Decimal
                    Dim JISさん_J5215 As Decimal
                    Dim JISさん_J5191 As Decimal
                    Dim J0230 As Decimal
                    Dim J0530 As Decimal
                    ' The JISY07001/JISY07002 lookups add DIV = 03 to the key, while the JISY0923
                    ' and JISY0933 lookups match on NENDO, TCD and HCD only.
                    JISさん_J2215 = Refer2("JISY07001", "J2215", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = 03", "")
                    JISさん_J2191 = Refer2("JISY07002", "J2191", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = 03", "")
                    JISさん_J0192 = Refer2("JISY0923", "J0192", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")
                    JISさん_J3215 = Refer2("JISY07002", "J3215", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = 03", "")
                    JISさん_J3191 = Refer2("JISY07002", "J3191", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = 03", "")
                    JISさん_J0192_0933 = Refer2("JISY0933", "J0192", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")
                    JISさん_J5215 = Refer2("JISY07002", "J5215", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = 03", "")
                    JISさん_J5191 = Refer2("JISY07002", "J5191", "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & " And DIV = 03", "")
                    ' J0530 is the divisor and J0230 the dividend of the J0532 ratio below.
                    J0530 = JISさん_J5215 + JISさん_J5191
                    J0230 = JISさん_J0192 + JISさん_J0192_0933

                    Sql = "UPDATE JISY10 SET "
                    Sql &= " J0211 =  " & JISさん_J2215
                    Sql &= ",J0221 =  " & JISさん_J2191
                    ' Because + binds tighter than &, the two values are added as numbers before
                    ' being joined to the text; the same holds for J0331, J0531 and J0533.
                    Sql &= ",J0231 =  " & JISさん_J2215 + JISさん_J2191
                    ' J0232 and J0332 take J0193 straight from Refer2 without going through a
                    ' Decimal variable.
                    Sql &= ",J0232 =  " & Refer2("JISY0923", "J0193", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")
                    Sql &= ",J0233 =  " & JISさん_J0192
                    Sql &= ",J0311 =  " & JISさん_J3215
                    Sql &= ",J0321 =  " & JISさん_J3191
                    Sql &= ",J0331 =  " & JISさん_J3215 + JISさん_J3191
                    Sql &= ",J0332 =  " & Refer2("JISY0933", "J0193", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")
                    Sql &= ",J0333 =  " & JISさん_J0192_0933
                    Sql &= ",J0511 =  " & JISさん_J5215
                    Sql &= ",J0521 =  " & JISさん_J5191
                    Sql &= ",J0531 =  " & JISさん_J5215 + JISさん_J5191
                    ' A zero divisor writes 0 instead of dividing. For example, J0192 values of 30
                    ' and 20 give J0230 = 50, and J5215 = 120 with J5191 = 80 gives J0530 = 200,
                    ' so 50 / 200 = 0.25 is passed to cm.Round with 8 places.
                    Sql &= ",J0532 =  " & If(J0530 = 0, 0, cm.Round(J0230 / J0530, 8, 0))
                    Sql &= ",J0533 =  " & JISさん_J0192 + JISさん_J0192_0933
                    ' Each UPDATE targets exactly the row just read, through its PKSEQ.
                    Sql += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"

                    db.ExecuteSql(Sql)
                End While
            End If
            J09004更 = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J09004更 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
    End Function
End Class
