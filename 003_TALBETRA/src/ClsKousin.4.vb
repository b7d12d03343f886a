' Recalculates the derived amount columns of every JISY11公 row for year gﾈﾝﾄﾞ and prefecture code
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ whose HCD is 999. For each such row, it pulls source amounts through Refer2 from
' JISY10公, JISY10A公, JISY10B公 and JISY07001C公, filtered by year, prefecture code and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
' It then applies fixed percentages through cm.Round and writes the results back with one UPDATE
' keyed on PKSEQ. Totals are added from parts that are already rounded, so each written total
' equals the sum of its written components.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports iTextSharp.text.pdf

Partial Public Class ClsKousin

    '*************************************************************************************************
    '　機能：J0011を１10公に更新
    '　引数：Ｎ／Ａ
    '　戻値：Ｎ／Ａ
    '　備考：
    '*************************************************************************************************
    Function J10公集2() As Boolean
        ' Outer reader listing the target rows; it stays open for the whole loop while updates run
        ' through db.ExecuteSql.
        Dim rs2 As OdbcDataReader = Nothing
        ' Per-row reader, replaced on each pass and disposed before that pass's UPDATE.
        Dim rs3 As OdbcDataReader = Nothing
        ' The Catch below always rethrows, so a caller sees either True or an exception, never
        ' this False.
        J10公集2 = False

        Dim strSQL As String
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & " from JISY11公 as tb1"
        ' Only rows with HCD 999 are selected here, while the source lookups below filter on
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. No input depends on the row being read, so every matched row gets the same
        ' values.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  tb1.HCD = 999 "
        Try
            rs2 = db.ExecuteSql2(strSQL)
            ' With no matching rows, nothing is updated and the function still returns True.
            If rs2.HasRows Then
                Do While rs2.Read()

                    strSQL = "select "
                    strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
                    strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
                    strSQL = strSQL & ",tb1.TCD as tb1_TCD"
                    strSQL = strSQL & ",tb1.HCD as tb1_HCD"
                    strSQL = strSQL & ",tb1.DIV as tb1_DIV"
                    strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
                    strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
                    strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
                    strSQL = strSQL & ",tb1.J0031 as tb1_J0031"
                    strSQL = strSQL & ",tb1.J0041 as tb1_J0041"
                    strSQL = strSQL & ",tb1.J0042 as tb1_J0042"
                    strSQL = strSQL & ",tb1.J0051 as tb1_J0051"
                    strSQL = strSQL & ",tb1.J0052 as tb1_J0052"
                    strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
                    strSQL = strSQL & ",tb1.J0062 as tb1_J0062"
                    strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
                    strSQL = strSQL & ",tb1.J0092 as tb1_J0092"
                    strSQL = strSQL & ",tb1.J0141 as tb1_J0141"
                    strSQL = strSQL & ",tb1.J0142 as tb1_J0142"
                    strSQL = strSQL & ",tb1.J0151 as tb1_J0151"
                    strSQL = strSQL & ",tb1.J0152 as tb1_J0152"
                    strSQL = strSQL & ",tb1.J0101 as tb1_J0101"
                    strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
                    strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
                    strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
                    strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
                    strSQL = strSQL & ",tb1.J0162 as tb1_J0162"
                    strSQL = strSQL & ",tb1.J0191 as tb1_J0191"
                    strSQL = strSQL & ",tb1.J0192 as tb1_J0192"
                    strSQL = strSQL & ",tb1.J0171 as tb1_J0171"
                    strSQL = strSQL & ",tb1.J0172 as tb1_J0172"
                    strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
                    strSQL = strSQL & ",tb1.J0122 as tb1_J0122"
                    strSQL = strSQL & ",tb1.J0131 as tb1_J0131"
                    strSQL = strSQL & ",tb1.J0132 as tb1_J0132"
                    strSQL = strSQL & ",tb1.J0201 as tb1_J0201"
                    strSQL = strSQL & ",tb1.J0202 as tb1_J0202"
                    strSQL = strSQL & ",tb1.J0301 as tb1_J0301"
                    strSQL = strSQL & ",tb1.J0302 as tb1_J0302"
                    strSQL = strSQL & ",tb1.SEL as tb1_SEL"
                    strSQL = strSQL & ",tb1.CDATE as tb1_CDATE"
                    strSQL = strSQL & " from JISY11公 as tb1"
                    ' The full row is fetched by its key, but only the key from rs2 is used
                    ' afterwards.
                    strSQL += " where PKSEQ = " & rs2.Item("tb1_PKSEQ") & ";"
                    rs3 = db.ExecuteSql2(strSQL)
                    rs3.Read()

                    Dim J0041 As Decimal
                    ' Base amount: J0533 for DIV 00 and 01, minus J0533 for DIV 02 and 03, minus
                    ' the JISY10A公 and JISY10B公 J0533 amounts, minus J0082 for DIV 00, plus
                    ' -J5303+J5313 from JISY07001C公. The column argument to Refer2 can be an
                    ' expression, not just a single column.
                    J0041 = Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "") +
                            Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01", "") -
                            Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 02", "") -
                            Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 03", "") -
                            Refer2("JISY10A公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") -
                            Refer2("JISY10B公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") -
                            Refer2("JISY10公", "J0082", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "") +
                            Refer2("JISY07001C公", "-J5303+J5313", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")


                    Dim J0042 As Decimal
                    ' 32% share rounded to 0 decimals with cm.Round mode 1. For example, 1000
                    ' gives 320 exactly, and 1234 gives 394.88 before rounding.
                    J0042 = cm.Round(J0041 * 32 / 100, 0, 1)

                    Dim J0051 As Decimal
                    ' Sum of J0071 over DIV 00 and DIV 01.
                    J0051 = Refer2("JISY10公", "J0071", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "") +
                        Refer2("JISY10公", "J0071", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01", "")

                    Dim J0052 As Decimal
                    ' 40% share, rounded the same way.
                    J0052 = cm.Round(J0051 * 40 / 100, 0, 1)

                    Dim J0091 As Decimal
                    ' The JISY07001C公 lookups take no DIV filter, only year, prefecture code and
                    ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
                    J0091 = Refer2("JISY07001C公", "J5211", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                    Dim J0092 As Decimal
                    J0092 = cm.Round(J0091 * 32 / 100, 0, 1)

                    Dim J0141 As Decimal
                    J0141 = Refer2("JISY10A公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                    Dim J0142 As Decimal
                    ' JISY10A公 amounts use a 36% rate, unlike the 32% used for most items.
                    J0142 = cm.Round(J0141 * 36 / 100, 0, 1)

                    Dim J0151 As Decimal
                    J0151 = Refer2("JISY10B公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                    Dim J0152 As Decimal
                    ' JISY10B公 amounts use 40%.
                    J0152 = cm.Round(J0151 * 40 / 100, 0, 1)

                    Dim J0101 As Decimal
                    J0101 = Refer2("JISY07001C公", "J5225", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                    Dim J0102 As Decimal
                    J0102 = cm.Round(J0101 * 32 / 100, 0, 1)

                    Dim J0111 As Decimal
                    ' J0111 and J0112 mirror J0101 and J0102 exactly; only J0112 enters the J0011
                    ' total.
                    J0111 = J0101

                    Dim J0112 As Decimal
                    J0112 = J0102

                    Dim J0161 As Decimal
                    J0161 = Refer2("JISY07001C公", "J5241", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                    Dim J0162 As Decimal
                    J0162 = cm.Round(J0161 * 32 / 100, 0, 1)

                    Dim J0191 As Decimal
                    J0191 = Refer2("JISY07001C公", "J5252", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                    Dim J0192 As Decimal
                    J0192 = cm.Round(J0191 * 32 / 100, 0, 1)

                    Dim J0172 As Decimal
                    ' Total of the two already rounded 32% shares. The matching base total J0171
                    ' is built inline in the UPDATE.
                    J0172 = J0162 + J0192

                    Dim J0121 As Decimal
                    J0121 = Refer2("JISY07001C公", "J5212", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                    Dim J0122 As Decimal
                    J0122 = cm.Round(J0121 * 32 / 100, 0, 1)

                    Dim J0132 As Decimal
                    ' Total of the rounded J0092 and J0122. The base total J0131 is built inline
                    ' in the UPDATE.
                    J0132 = J0092 + J0122

                    Dim J0201 As Decimal
                    ' DIV 02 plus DIV 03 of J0533, which are the two DIV amounts subtracted from
                    ' J0041 above; they are taxed here at 34%.
                    J0201 = Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 02", "") +
                        Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 03", "")

                    Dim J0202 As Decimal
                    J0202 = cm.Round(J0201 * 34 / 100, 0, 1)

                    Dim J0301 As Decimal
                    ' J0561 for DIV 00 and 01. Its 32% share J0302 is computed only inside the
                    ' UPDATE and is not part of any total.
                    J0301 = Refer2("JISY10公", "J0561", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "") +
                        Refer2("JISY10公", "J0561", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01", "")

                    Dim J0011 As Decimal
                    ' Sum of rounded shares. For example, 320 + 170 + 36 + 40 + 32 + 64 + 64 gives
                    ' 726. J0052 is excluded here and goes to J0021 instead.
                    J0011 = J0042 + J0202 + J0142 + J0152 + J0112 + J0172 + J0132

                    Dim J0021 As Decimal
                    J0021 = J0052

                    ' Each Decimal is concatenated into the statement as text, and every column of
                    ' the target row is overwritten on each run.
                    strSQL = "UPDATE JISY11公 SET "
                    strSQL = strSQL & " J0011 =  " & J0011
                    strSQL = strSQL & ",J0021 =  " & J0021
                    ' Grand total of the two groups: J0011 plus J0021.
                    strSQL = strSQL & ",J0031 =  " & J0011 + J0021
                    strSQL = strSQL & ",J0041 =  " & J0041
                    strSQL = strSQL & ",J0042 =  " & J0042
                    strSQL = strSQL & ",J0051 =  " & J0051
                    strSQL = strSQL & ",J0052 =  " & J0052
                    ' Because J0041 already subtracts the DIV 02/03, JISY10A公 and JISY10B公
                    ' amounts, adding J0201, J0141 and J0151 back cancels them. J0061 therefore
                    ' equals J0533 for DIV 00 and 01, minus J0082, plus -J5303+J5313, plus J0051.
                    strSQL = strSQL & ",J0061 =  " & J0041 + J0201 + J0141 + J0151 + J0051
                    ' Unlike J0061, these rounded shares use different rates (32, 34, 36, 40, 40),
                    ' so nothing cancels here.
                    strSQL = strSQL & ",J0062 =  " & J0042 + J0202 + J0142 + J0152 + J0052
                    strSQL = strSQL & ",J0091 =  " & J0091
                    strSQL = strSQL & ",J0092 =  " & J0092
                    strSQL = strSQL & ",J0141 =  " & J0141
                    strSQL = strSQL & ",J0142 =  " & J0142
                    strSQL = strSQL & ",J0151 =  " & J0151
                    strSQL = strSQL & ",J0152 =  " & J0152
                    strSQL = strSQL & ",J0101 =  " & J0101
                    strSQL = strSQL & ",J0102 =  " & J0102
                    strSQL = strSQL & ",J0111 =  " & J0111
                    strSQL = strSQL & ",J0112 =  " & J0112
                    strSQL = strSQL & ",J0161 =  " & J0161
                    strSQL = strSQL & ",J0162 =  " & J0162
                    strSQL = strSQL & ",J0191 =  " & J0191
                    strSQL = strSQL & ",J0192 =  " & J0192
                    ' Base total for the J0161/J0191 pair, matching the rounded total J0172.
                    strSQL = strSQL & ",J0171 =  " & J0161 + J0191
                    strSQL = strSQL & ",J0172 =  " & J0172
                    strSQL = strSQL & ",J0121 =  " & J0121
                    strSQL = strSQL & ",J0122 =  " & J0122
                    ' Base total for the J0091/J0121 pair, matching the rounded total J0132.
                    strSQL = strSQL & ",J0131 =  " & J0091 + J0121
                    strSQL = strSQL & ",J0132 =  " & J0132
                    strSQL = strSQL & ",J0201 =  " & J0201
                    strSQL = strSQL & ",J0202 =  " & J0202
                    strSQL = strSQL & ",J0301 =  " & J0301
                    strSQL = strSQL & ",J0302 =  " & cm.Round(J0301 * 32 / 100, 0, 1)
                    ' Targets the same row rs2 is positioned on, so one UPDATE runs per selected
                    ' row.
                    strSQL += " where PKSEQ = " & rs2.Item("tb1_PKSEQ") & ";"

                    ' The per-row reader is released before the UPDATE runs, leaving only rs2 open
                    ' during the write.
                    rs3.Dispose()

                    ' Each row is written as soon as it is computed. An exception part-way through
                    ' leaves earlier rows already updated.
                    db.ExecuteSql(strSQL)

                Loop
            End If

            ' Reached only after every selected row has been updated.
            J10公集2 = True

        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J10公集2 " & ex.Message, ex)
        Finally
            ' rs2 and rs3 are released on both success and failure.
            If rs3 IsNot Nothing Then
                ' rs3 may already have been disposed inside the loop; this call covers a failure
                ' before that point.
                rs3.Dispose()
            End If
            If rs2 IsNot Nothing Then
                rs2.Dispose()
            End If
        End Try

    End Function
End Class
