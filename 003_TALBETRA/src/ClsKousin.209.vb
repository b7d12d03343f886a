' Recalculates the derived columns of JISY062 rows for the current fiscal-year value (gﾈﾝﾄﾞ) and
' prefecture. A single SELECT picks the rows and their stored inputs. For each row, Refer2 then
' pulls totals from JISKT22 and JISKT02, matched on the row's NENDO, TCD and HCD, and an UPDATE
' keyed on PKSEQ writes the results back. Local variables are named J00nn but often hold other
' columns. Read each assignment rather than trusting the name.
Option Explicit On

Imports System.Xml.Serialization

Imports System.Math
Imports System.Web
Imports System.Data.Odbc

Imports System.Security.Cryptography


Imports System.Web.UI.WebControls

' =================================================================================================
Partial Public Class ClsKousin
    ''' <summary>
    ''' gikbn1 chooses the insurer scope. 0 limits the run to the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. 1
    ''' takes every insurer whose 保険者マスタ SEL flag is 1. Any other value matches no rows and still
    ''' returns True.
    ''' </summary>
    Public Function J0502更(ByVal gikbn1 As Integer) As Boolean
        Dim R_reader As OdbcDataReader = Nothing
        Dim txt_sql As String
        ' The function returns True after all rows are processed. Any failure is rethrown, so a
        ' caller gets either True or an exception.
        J0502更 = False

        txt_sql = "select "
        txt_sql += " tb1.PKSEQ as tb1_PKSEQ"
        txt_sql += ",tb1.NENDO as tb1_NENDO"
        txt_sql += ",tb1.TUKI as tb1_TUKI"
        txt_sql += ",tb1.TCD as tb1_TCD"
        txt_sql += ",tb1.HCD as tb1_HCD"
        txt_sql += ",tb1.DIV as tb1_DIV"
        txt_sql += ",tb1.CHKKEY as tb1_CHKKEY"
        txt_sql += ",tb1.J0011 as tb1_J0011"
        txt_sql += ",tb1.J0012 as tb1_J0012"
        txt_sql += ",tb1.J0013 as tb1_J0013"
        txt_sql += ",tb1.J0016 as tb1_J0016"
        txt_sql += ",tb1.J0021 as tb1_J0021"
        txt_sql += ",tb1.J0022 as tb1_J0022"
        txt_sql += ",tb1.J0023 as tb1_J0023"
        txt_sql += ",tb1.J0026 as tb1_J0026"
        txt_sql += ",tb1.J0032 as tb1_J0032"
        txt_sql += ",tb1.J0042 as tb1_J0042"
        txt_sql += ",tb1.J0051 as tb1_J0051"
        txt_sql += ",tb1.J0052 as tb1_J0052"
        txt_sql += ",tb1.J0053 as tb1_J0053"
        txt_sql += ",tb1.J0056 as tb1_J0056"
        txt_sql += ",tb1.J0061 as tb1_J0061"
        txt_sql += ",tb1.J0062 as tb1_J0062"
        txt_sql += ",tb1.J0063 as tb1_J0063"
        txt_sql += ",tb1.J0066 as tb1_J0066"
        txt_sql += ",tb1.J0071 as tb1_J0071"
        txt_sql += ",tb1.J0072 as tb1_J0072"
        txt_sql += ",tb1.J0073 as tb1_J0073"
        txt_sql += ",tb1.J0076 as tb1_J0076"
        txt_sql += ",tb1.J0081 as tb1_J0081"
        txt_sql += ",tb1.J0082 as tb1_J0082"
        txt_sql += ",tb1.J0083 as tb1_J0083"
        txt_sql += ",tb1.J0086 as tb1_J0086"
        txt_sql += ",tb1.J0091 as tb1_J0091"
        txt_sql += ",tb1.J0092 as tb1_J0092"
        txt_sql += ",tb1.J0093 as tb1_J0093"
        txt_sql += ",tb1.J0096 as tb1_J0096"
        txt_sql += ",tb1.J0101 as tb1_J0101"
        txt_sql += ",tb1.J0102 as tb1_J0102"
        txt_sql += ",tb1.J0103 as tb1_J0103"
        txt_sql += ",tb1.J0106 as tb1_J0106"

        txt_sql += " from JISY062 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as unquoted
        ' numbers. The Refer2 conditions below repeat this pattern.
        txt_sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        txt_sql += " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is placed into the SQL as a literal, so each OR branch is switched on or off by
        ' the database comparing the constant with 0 or 1.
        txt_sql += " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        txt_sql += " and " & "  " & gikbn1.ToString & " = 0)"
        ' The correlated subquery reads the SEL flag for this row's own TCD/HCD. If 保険者マスタ has no
        ' match, the subquery gives NULL and the row is dropped.
        txt_sql += " or " & " ( (select SEL from 保険者マスタ where " & " TCD = tb1" & ".TCD "
        txt_sql += " and " & " HCD = tb1" & ".HCD) " & " = 1 " & " and " & "  " & gikbn1.ToString & "= 1)) "

        ' Only insurer numbers from 300 to 887 and DIV 00 rows are recalculated. Other divisions
        ' keep their stored values.
        txt_sql += " and " & " tb1.HCD between 300 and 887 "
        txt_sql += " and " & " tb1.DIV = 00 "

        Try
            R_reader = db.ExecuteSql2(txt_sql)
            If R_reader.HasRows Then
                While R_reader.Read
                    ' Each Refer2 call returns one expression from another table for the same
                    ' year, prefecture and insurer. An expression such as J0014+J0024 sums two
                    ' columns there. The result is converted to Decimal.
                    Dim J0011 As Decimal = Refer2("JISKT22", "J0012", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")
                    Dim J0012 As Decimal = Refer2("JISKT02", "J0061", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")
                    Dim J0013 As Decimal = Refer2("JISKT22", "J0014+J0024", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")
                    Dim J0016 As Decimal = Refer2("JISKT22", "J0017+J0027", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")
                    Dim J0021 As Decimal = Refer2("JISKT22", "J0052+J0072", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")
                    Dim J0022 As Decimal = Refer2("JISKT02", "J0071+J0091", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")
                    Dim J0023 As Decimal = Refer2("JISKT22", "J0054+J0074", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")
                    Dim J0026 As Decimal = Refer2("JISKT22", "J0057+J0077", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")

                    ' These locals read the row's current inputs before the UPDATE changes them.
                    ' Local J0031 holds column J0071, J0033 holds J0076, and J0051 holds J0091.
                    Dim J0031 As Decimal = R_reader("tb1_J0071")
                    Dim J0032 As Decimal = Refer2("JISKT02", "J0063+J0064", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")
                    Dim J0033 As Decimal = R_reader("tb1_J0076")
                    Dim J0041 As Decimal = R_reader("tb1_J0081")
                    Dim J0042 As Decimal = Refer2("JISKT02", "J0073+J0074+J0093+J0094", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")
                    Dim J0043 As Decimal = R_reader("tb1_J0086")
                    Dim J0051 As Decimal = R_reader("tb1_J0091")
                    Dim J0052 As Decimal = Refer2("JISKT02", "J0065", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")
                    Dim J0053 As Decimal = R_reader("tb1_J0096")
                    Dim J0054 As Decimal = R_reader("tb1_J0101")
                    Dim J0064 As Decimal = Refer2("JISKT02", "J0075+J0095", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")
                    Dim J0065 As Decimal = R_reader("tb1_J0106")

                    ' Local J0071 is column J0091 minus JISKT02.J0065 minus column J0096. For
                    ' example, 100 − 30 − 20 = 50, which is written to J0093 and also subtracted
                    ' in the J0053 formula. Local J0072 works the same way with J0101, J0075+J0095
                    ' and J0106.
                    Dim J0071 As Decimal = J0051 - J0052 - J0053
                    Dim J0072 As Decimal = J0054 - J0064 - J0065

                    txt_sql = "UPDATE JISY062 SET "
                    txt_sql += " J0011 =  " & J0011
                    txt_sql += ",J0012 =  " & J0012
                    txt_sql += ",J0013 =  " & J0013
                    txt_sql += ",J0016 =  " & J0016
                    txt_sql += ",J0021 =  " & J0021
                    txt_sql += ",J0022 =  " & J0022
                    txt_sql += ",J0023 =  " & J0023
                    txt_sql += ",J0026 =  " & J0026
                    ' J0032 and J0042 are written straight from their lookups. The locals named
                    ' J0032 and J0042 hold different sums, which go to J0072 and J0082.
                    txt_sql += ",J0032 =  " & Refer2("JISKT02", "J0062", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")
                    txt_sql += ",J0042 =  " & Refer2("JISKT02", "J0072+J0092", "NENDO = '" & R_reader("tb1_NENDO") & "' And " & "TCD" & " = " & R_reader("tb1_TCD") & " And " & "HCD" & " = " & R_reader("tb1_HCD"), "")

                    ' Each of these columns is a looked-up total minus a value from this row or
                    ' derived from it. J0051 becomes the JISKT22 J0012 value minus the row's old
                    ' J0091.
                    txt_sql += ",J0051 =  " & J0011 - J0051
                    txt_sql += ",J0052 =  " & J0012 - J0052
                    txt_sql += ",J0053 =  " & J0013 - J0071
                    txt_sql += ",J0056 =  " & J0016 - J0053
                    txt_sql += ",J0061 =  " & J0021 - J0054
                    txt_sql += ",J0062 =  " & J0022 - J0064
                    txt_sql += ",J0063 =  " & J0023 - J0072
                    txt_sql += ",J0066 =  " & J0026 - J0065
                    ' J0073 is the row's J0071 minus JISKT02 J0063+J0064 minus the row's J0076.
                    ' For example, 500 − 120 − 80 gives 300. J0083 uses J0081,
                    ' J0073+J0074+J0093+J0094 and J0086 in the same way.
                    txt_sql += ",J0072 =  " & J0032
                    txt_sql += ",J0073 =  " & J0031 - J0032 - J0033
                    txt_sql += ",J0082 =  " & J0042
                    txt_sql += ",J0083 =  " & J0041 - J0042 - J0043
                    txt_sql += ",J0092 =  " & J0052
                    txt_sql += ",J0093 =  " & J0071
                    txt_sql += ",J0102 =  " & J0064
                    txt_sql += ",J0103 =  " & J0072
                    ' The UPDATE is issued while the reader is still open. PKSEQ limits it to the
                    ' row just read.
                    txt_sql += " where PKSEQ = " & R_reader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(txt_sql)
                End While
            End If
            J0502更 = True
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the function name is
            ' prefixed to its message.
            Throw New Exception("J0502更 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finishes or throws.
            If R_reader IsNot Nothing Then
                R_reader.Dispose()
            End If
        End Try
    End Function
End Class
' =================================================================================================
