' Recalculates derived amounts for JISY08F121Z rows whose NENDO equals gﾈﾝﾄﾞ and TCD equals
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then writes them back to the same table. Rows stream through db.ExecuteSql2, and
' each row pulls rates via Refer2 and a name via Refer, derives amounts with cm.Round, and issues
' its own UPDATE keyed on PKSEQ. QuoteSqlLiteral doubles single quotes in every text value built
' into those SQL strings.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    Public Function J07011FZ更1(gikbn1 As Integer) As Boolean
        Dim reader As OdbcDataReader = Nothing
        J07011FZ更1 = False
        Dim sql_select = "select "

        sql_select &= " tb1.PKSEQ as tb1_PKSEQ"
        sql_select &= ",tb1.NENDO as tb1_NENDO"
        sql_select &= ",tb1.TUKI as tb1_TUKI"
        sql_select &= ",tb1.TCD as tb1_TCD"
        sql_select &= ",tb1.HCD as tb1_HCD"
        sql_select &= ",tb1.DIV as tb1_DIV"
        sql_select &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql_select &= ",tb1.J0001 as tb1_J0001"
        sql_select &= ",tb1.J0002 as tb1_J0002"
        sql_select &= ",tb1.J0003 as tb1_J0003"
        sql_select &= ",tb1.J0004 as tb1_J0004"
        sql_select &= ",tb1.J0010 as tb1_J0010"
        sql_select &= ",tb1.J0011 as tb1_J0011"
        sql_select &= ",tb1.J0012 as tb1_J0012"
        sql_select &= ",tb1.J0013 as tb1_J0013"
        sql_select &= ",tb1.J0161 as tb1_J0161"
        sql_select &= ",tb1.J0014 as tb1_J0014"
        sql_select &= ",tb1.J0015 as tb1_J0015"
        sql_select &= ",tb1.J0016 as tb1_J0016"
        sql_select &= ",tb1.J0017 as tb1_J0017"
        sql_select &= ",tb1.J0018 as tb1_J0018"
        sql_select &= ",tb1.J0019 as tb1_J0019"

        sql_select &= " from JISY08F121Z" & " as tb1"
        sql_select &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        sql_select &= " " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' With gikbn1 = 0 only HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches; with gikbn1 = 1 only rows whose
        ' 保険者マスタ SEL is 1 match; any other gikbn1 value makes both branches false, so no rows are
        ' read.
        sql_select &= " " & " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " = 0) or ( " &
                    "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString & "= 1)) "
        sql_select &= " " & " and " & " tb1.HCD between 001 and 299 "
        Try
            reader = db.ExecuteSql2(sql_select)

            Dim sql_update As String
            If reader.HasRows Then
                While reader.Read
                    Dim NENDO As Date = reader("tb1_NENDO")
                    Dim HCD As Decimal = reader("tb1_HCD")
                    Dim J0001 As String
                    If IsDBNull(reader("tb1_J0001")) Then
                        ' A null J0001 becomes empty, which later sends the update down the branch
                        ' that blanks J0002 to J0004.
                        J0001 = ""
                    Else
                        J0001 = reader("tb1_J0001")
                    End If
                    Dim J0011 As Decimal = reader("tb1_J0011")
                    Dim J0012 As Decimal = reader("tb1_J0012")
                    Dim J0161 As Decimal = reader("tb1_J0161")
                    Dim J0014 As Decimal = reader("tb1_J0014")
                    Dim J0015 As Decimal = reader("tb1_J0015")
                    Dim J0016 As Decimal = reader("tb1_J0016")

                    Dim J0163 As Decimal
                    If HCD >= 1 And HCD <= 299 Then
                        ' NENDO is a Date concatenated into the filter, so it appears in its
                        ' default string form for the current culture.
                        J0163 = Refer2("基礎率", "率", "年度 = '" & NENDO & "' And 区分コード = 09", "")
                    ElseIf HCD >= 300 And HCD <= 887 Then
                        J0163 = Refer2("基礎率", "率", "年度 = '" & NENDO & "' And 区分コード = 13", "")
                    Else
                        J0163 = 0
                    End If
                    Dim J0017 As Decimal
                    J0017 = Refer2("附表事業名", "調整率", "NENDO = '" & NENDO & "' And 区分 = 2 And CD = '" & QuoteSqlLiteral(J0001) & "'", "")
                    Dim J0018 As Decimal
                    ' With J0011 = 1000, J0014 = 200 and J0017 = 0.5, J0018 is round(800 × 0.5) =
                    ' 400, and J0020 below is round(400 × 7 / 10) = 280.
                    J0018 = cm.Round((J0011 - J0014) * J0017, 0, 1)
                    Dim J0020 As Decimal
                    J0020 = cm.Round(J0018 * 7 / 10, 0, 1)
                    Dim J0021 As Decimal
                    J0021 = cm.Round(J0161 * J0017, 0, 1)
                    Dim J0022 As Decimal
                    J0022 = cm.Round(J0018 * J0163, 0, 1)
                    Dim J0023 As Decimal
                    ' With J0011 − J0014 = 800, J0161 = 500 and J0016 = 60, J0023 = round(560) −
                    ' 500 + 60 = 120.
                    J0023 = cm.Round((J0011 - J0014) * 7 / 10, 0, 1) - J0161 + J0016
                    Dim J0164 As Decimal
                    ' Avoids dividing by zero when J0011 equals J0014; the ratio, and so J0024 and
                    ' J0026, become zero.
                    If J0011 - J0014 = 0 Then
                        J0164 = 0
                    Else
                        ' Continuing the example, J0164 = 120 / 800 = 0.15 kept to 8 places, so
                        ' J0024 = round(0.15 × 400) = 60.
                        J0164 = cm.Round(J0023 / (J0011 - J0014), 8, 0)
                    End If
                    Dim J0024 As Decimal
                    J0024 = cm.Round(J0164 * J0018, 0, 1)
                    Dim J0025 As Decimal
                    J0025 = J0020 - J0021 + J0022
                    Dim J0026 As Decimal
                    J0026 = J0024
                    Dim J0027 As Decimal
                    J0027 = cm.Round(J0012 * J0017, 0, 1)
                    Dim J0019 As Decimal
                    ' DIV 1–15 stores J0025, 16–30 stores J0026, and any other value, including 0,
                    ' stores J0027.
                    If reader("tb1_DIV") >= 1 And reader("tb1_DIV") <= 15 Then
                        J0019 = J0025
                    ElseIf reader("tb1_DIV") >= 16 And reader("tb1_DIV") <= 30 Then
                        J0019 = J0026
                    Else
                        J0019 = J0027
                    End If

                    sql_update = "UPDATE JISY08F121Z SET "
                    sql_update &= " J0001 = " & " '" & QuoteSqlLiteral(J0001) & "'"
                    If J0001 = "" Then
                        sql_update &= "," & "J0002 = " & " ''"
                        sql_update &= "," & "J0003 = " & " ''"
                        sql_update &= "," & "J0004 = " & " ''"
                    Else
                        ' A non-empty J0001 must be at least six characters; a shorter one makes
                        ' Substring throw, which ends the loop through the Catch below.
                        sql_update &= "," & "J0002 = " & " '" & QuoteSqlLiteral(J0001.Substring(0, 2)) & "'"
                        sql_update &= "," & "J0003 = " & " '" & QuoteSqlLiteral(J0001.Substring(2, 2)) & "'"
                        sql_update &= "," & "J0004 = " & " '" & QuoteSqlLiteral(J0001.Substring(4, 2)) & "'"
                    End If
                    sql_update &= "," & "J0010 = " & " '" & QuoteSqlLiteral(Convert.ToString(Refer("附表事業名", "中名称", "NENDO = '" & NENDO & "' And 区分 = 2 And CD = '" & QuoteSqlLiteral(J0001) & "'", ""))) & "'"
                    ' Concatenation binds looser than subtraction in VB, so the whole difference
                    ' is computed before it is appended.
                    sql_update &= "," & "J0013 = " & " " & J0011 - J0012 - J0014 - J0015
                    sql_update &= "," & "J0017 = " & " " & J0017
                    sql_update &= "," & "J0018 = " & " " & J0018
                    sql_update &= "," & "J0019 = " & " " & J0019
                    ' Each UPDATE runs while the reader is still open, one statement per row,
                    ' matched by PKSEQ.
                    sql_update += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql_update)

                End While
            End If
            ' True is reached only after every row is updated; any failure throws rather than
            ' returning False.
            J07011FZ更1 = True
        Catch ex As Exception

            ' The message gains the method name, and the original exception is kept as the inner
            ' exception.
            Throw New Exception("J07011FZ更1 " & ex.Message, ex)

        Finally
            ' Runs on both success and failure, so the reader is released even when an update
            ' throws.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Nothing yields an empty string; otherwise each quote is doubled, so a'b becomes a''b and
    ''' stays one literal inside single quotes.
    ''' </summary>
    Private Shared Function QuoteSqlLiteral(value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

End Class
