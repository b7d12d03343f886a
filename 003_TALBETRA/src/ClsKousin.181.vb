' Recomputes derived amounts for each matching JISY08F31A row and writes them back one UPDATE at a
' time. The selected rows belong to the year in gﾈﾝﾄﾞ and the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. For
' each row, the function looks up a rate and several text fields in the JISY08F111 record with the
' same NENDO, TCD, HCD and DIV, and a base rate in 基礎率. Several results are formatted with
' thousands separators and then assigned back to Decimal, which relies on Option Strict Off for
' the implicit string conversion. SqlLiteral quotes the looked-up text before it goes into the
' UPDATE.
Option Strict Off
Imports System.Data.Odbc
Imports TALBETRA.ClsDB
Imports TALBETRA.ClsCommon
Imports System.Net.Mail
Imports System.Data.SqlClient

Partial Public Class ClsKousin
#Region "J07035F更1"
    ''' <summary>
    ''' Returns True once every selected row has been updated, including when no rows match. Any
    ''' failure is rethrown with the function name prefixed, so the function either returns True or
    ''' throws.
    ''' </summary>
    Public Function J07035F更1(gikbn1 As Integer) As Boolean
        Dim dbreadJ4 As OdbcDataReader = Nothing
        J07035F更1 = False
        Dim w_sqlstr As String
        w_sqlstr = "select "
        w_sqlstr = w_sqlstr & " tb1.PKSEQ as tb1_PKSEQ"
        w_sqlstr = w_sqlstr & ",tb1.NENDO as tb1_NENDO"
        w_sqlstr = w_sqlstr & ",tb1.TUKI as tb1_TUKI"
        w_sqlstr = w_sqlstr & ",tb1.TCD as tb1_TCD"
        w_sqlstr = w_sqlstr & ",tb1.HCD as tb1_HCD"
        w_sqlstr = w_sqlstr & ",tb1.DIV as tb1_DIV"
        w_sqlstr = w_sqlstr & ",tb1.CHKKEY as tb1_CHKKEY"
        w_sqlstr = w_sqlstr & ",tb1.J0001 as tb1_J0001"
        w_sqlstr = w_sqlstr & ",tb1.J0002 as tb1_J0002"
        w_sqlstr = w_sqlstr & ",tb1.J0003 as tb1_J0003"
        w_sqlstr = w_sqlstr & ",tb1.J0004 as tb1_J0004"
        w_sqlstr = w_sqlstr & ",tb1.J0010 as tb1_J0010"
        w_sqlstr = w_sqlstr & ",tb1.J0011 as tb1_J0011"
        w_sqlstr = w_sqlstr & ",tb1.J0012 as tb1_J0012"
        w_sqlstr = w_sqlstr & ",tb1.J0013 as tb1_J0013"
        w_sqlstr = w_sqlstr & ",tb1.J0014 as tb1_J0014"
        w_sqlstr = w_sqlstr & ",tb1.J0015 as tb1_J0015"
        w_sqlstr = w_sqlstr & ",tb1.J0016 as tb1_J0016"
        w_sqlstr = w_sqlstr & ",tb1.J0017 as tb1_J0017"
        w_sqlstr = w_sqlstr & ",tb1.J0018 as tb1_J0018"
        w_sqlstr = w_sqlstr & ",tb1.J0019 as tb1_J0019"
        w_sqlstr = w_sqlstr & " from JISY08F31A as tb1"
        w_sqlstr = w_sqlstr & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        w_sqlstr = w_sqlstr & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is written into the SQL as a literal. With 0, only the single insurer
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With 1, every insurer whose SEL in 保険者マスタ is 1 is taken. Any
        ' other value satisfies neither branch, so no rows are updated.
        w_sqlstr = w_sqlstr & " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
            " and " & "  " & gikbn1.ToString & " = 0) " &
            "or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD" & " " &
            " and " & " HCD = tb1.HCD" & ") " & " = 1 " & " and " & "  " & gikbn1.ToString & "= 1)) "
        ' The numeric literals limit HCD to 1 through 299 in both modes.
        w_sqlstr = w_sqlstr & " and " & " tb1.HCD between 001 and 299 "
        Try

            dbreadJ4 = db.ExecuteSql2(w_sqlstr)

            If dbreadJ4.HasRows Then
                Do While dbreadJ4.Read
                    Dim j0008 As Decimal : Dim j0009 As Decimal
                    Dim nend As DateTime
                    nend = dbreadJ4!tb1_NENDO
                    j0008 = dbreadJ4!tb1_J0011
                    j0009 = dbreadJ4!tb1_J0012
                    Dim j0019 As Decimal
                    j0019 = dbreadJ4!tb1_J0014
                    Dim l_j0022 As Decimal
                    l_j0022 = dbreadJ4!tb1_J0015
                    Dim l_j0023 As Decimal
                    l_j0023 = dbreadJ4!tb1_J0016
                    Dim l_r As Decimal
                    ' This rate comes from the JISY08F111 record with the same NENDO, TCD, HCD and
                    ' DIV. It scales both the net amount and J0012.
                    l_r = Refer2("JISY08F111", "J0017", "NENDO = " & "'" & dbreadJ4!tb1_NENDO & "' And " & "TCD" & " = " & dbreadJ4!tb1_TCD & " And " & "HCD" & " = " & dbreadJ4!tb1_HCD & " And " & "DIV" & " = " & dbreadJ4!tb1_DIV, "")

                    Dim l_j0029 As Decimal
                    Dim l_J0027 As Decimal
                    ' This is the base rate from 基礎率 for the row's year with category 09. NENDO
                    ' passes through DateTime here, so the year in the condition is that
                    ' DateTime's string form.
                    l_J0027 = Refer2("基礎率", "率", "年度 =" & " '" & nend & "' And " & "区分コード" & " = " & "09", "")
                    Dim l_j0013 As Decimal
                    ' The net base is J0011 minus J0014. For example, a net base of 1000 with a
                    ' rate of 0.5 gives 500. The 8/10 share is then 400, and with a base rate of
                    ' 0.1 l_j0029 is 50, so l_j0028 is 450.
                    l_j0013 = String.Format("{0:###,###,###,##0}", cm.Round((j0008 - j0019) * l_r, 0, 1))

                    Dim l_j0014 As Decimal
                    l_j0014 = String.Format("{0:###,###,###,##0}", cm.Round(l_j0013 * 8 / 10, 0, 1))

                    l_j0029 = String.Format("{0:###,###,###,##0}", cm.Round(l_j0013 * l_J0027, 0, 1))

                    Dim l_j0028 As Decimal
                    Dim l_j0030 As Decimal
                    l_j0028 = l_j0014 + l_j0029
                    ' The second path takes 8/10 of the net base plus J0016. For example, a net
                    ' base of 1000 with J0016 at 0 gives 800, the ratio is 0.8, and l_j0032
                    ' becomes 0.8 × 500 = 400.
                    l_j0030 = String.Format("{0:###,###,###,##0}", cm.Round((j0008 - j0019) * 8 / 10, 0, 1) + l_j0023)

                    Dim l_j0031 As Decimal
                    ' A zero net base yields 0 instead of dividing by zero; otherwise the ratio is
                    ' kept to 8 decimal places.
                    l_j0031 = If((j0008 - j0019) = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(l_j0030 / (j0008 - j0019), 8, 0)))


                    Dim l_j0032 As Decimal
                    l_j0032 = String.Format("{0:###,###,###,##0}", cm.Round(l_j0031 * l_j0013, 0, 1))


                    Dim l_j0033 As Decimal
                    l_j0033 = String.Format("{0:###,###,###,##0}", cm.Round(j0009 * l_r, 0, 1))

                    Dim l_J0038 As Decimal
                    ' DIV 1–9 stores l_j0028 and DIV 10–18 stores l_j0032. Any other DIV,
                    ' including 0 or anything above 18, stores the J0012-based amount l_j0033.
                    l_J0038 = If(dbreadJ4!tb1_DIV >= 1 And dbreadJ4!tb1_DIV <= 9, l_j0028, If(dbreadJ4!tb1_DIV >= 10 And dbreadJ4!tb1_DIV <= 18, l_j0032, l_j0033))

                    'w_sqlstrは多用されるので再使用
                    w_sqlstr = "UPDATE JISY08F31A SET "
                    ' J0001 to J0004 and J0010 are copied as text from the same JISY08F111 record,
                    ' each through its own lookup.
                    w_sqlstr = w_sqlstr & " J0001 = " & " '" & SqlLiteral(Refer("JISY08F111", "J0001", "NENDO = " & "'" & dbreadJ4!tb1_NENDO & "' And " & "TCD" & " = " & dbreadJ4!tb1_TCD & " And " & "HCD" & " = " & dbreadJ4!tb1_HCD & " And " & "DIV" & " = " & dbreadJ4!tb1_DIV, "")) & "'"
                    w_sqlstr = w_sqlstr & ",J0002 = " & " '" & SqlLiteral(Refer("JISY08F111", "J0002", "NENDO = " & "'" & dbreadJ4!tb1_NENDO & "' And " & "TCD" & " = " & dbreadJ4!tb1_TCD & " And " & "HCD" & " = " & dbreadJ4!tb1_HCD & " And " & "DIV" & " = " & dbreadJ4!tb1_DIV, "")) & "'"
                    w_sqlstr = w_sqlstr & ",J0003 = " & " '" & SqlLiteral(Refer("JISY08F111", "J0003", "NENDO = " & "'" & dbreadJ4!tb1_NENDO & "' And " & "TCD" & " = " & dbreadJ4!tb1_TCD & " And " & "HCD" & " = " & dbreadJ4!tb1_HCD & " And " & "DIV" & " = " & dbreadJ4!tb1_DIV, "")) & "'"
                    w_sqlstr = w_sqlstr & ",J0004 = " & " '" & SqlLiteral(Refer("JISY08F111", "J0004", "NENDO = " & "'" & dbreadJ4!tb1_NENDO & "' And " & "TCD" & " = " & dbreadJ4!tb1_TCD & " And " & "HCD" & " = " & dbreadJ4!tb1_HCD & " And " & "DIV" & " = " & dbreadJ4!tb1_DIV, "")) & "'"
                    w_sqlstr = w_sqlstr & ",J0010 = " & " '" & SqlLiteral(Refer("JISY08F111", "J0010", "NENDO = " & "'" & dbreadJ4!tb1_NENDO & "' And " & "TCD" & " = " & dbreadJ4!tb1_TCD & " And " & "HCD" & " = " & dbreadJ4!tb1_HCD & " And " & "DIV" & " = " & dbreadJ4!tb1_DIV, "")) & "'"
                    ' J0013 is J0011 minus J0012, J0014 and J0015, with no rounding applied.
                    w_sqlstr = w_sqlstr & ",J0013 = " & " " & (j0008 - (j0009) - j0019 - l_j0022)
                    w_sqlstr = w_sqlstr & ",J0017 = " & " " & l_r
                    w_sqlstr = w_sqlstr & ",J0018 = " & " " & l_j0013
                    w_sqlstr = w_sqlstr & ",J0019 = " & " " & l_J0038


                    ' PKSEQ limits the update to the row just read.
                    w_sqlstr += " where PKSEQ = " & dbreadJ4!tb1_PKSEQ & ";"

                    db.ExecuteSql(w_sqlstr)
                Loop

            End If
            J07035F更1 = True
            Exit Function
        Catch ex As Exception
            Throw New Exception("J07035F更1 " + ex.Message, ex)

        Finally
            ' This runs both on success and on exception, so the reader is closed even after Exit
            ' Function.
            If dbreadJ4 IsNot Nothing Then dbreadJ4.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal. Convert.ToString
    ''' turns Nothing into an empty string.
    ''' </summary>
    Private Function SqlLiteral(value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
#End Region
End Class
