' Rebuilds the rows of JB04001 for one division code at a time (09, 12, 13 or 14), scoped to the
' nendo and TCD held in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Each method first deletes that division's
' existing rows. It then reads source rows from JISY012 or JISY12 whose HCD is 300–887 and whose
' 報告マスタ entry has J_ADD = 1, and inserts one JB04001 row per source row. All SQL runs through the
' shared db object, using ExecuteSql for the delete and inserts and ExecuteSql2 for the reader. No
' method reads JB04001 and each touches only its own DIV value, so they can run in any order.
Option Strict Off
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Math

Partial Public Class ClsSumm

    ''' <summary>
    ''' Division 09 copies J0121–J0124 from JISY012 unchanged into JB0012–JB0015, with no DIV filter
    ''' on the source.
    ''' </summary>
    Public Function JB409集() As Boolean
        Dim pOdrRis As Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim sSql As String
        Dim ssql1 As String
        Dim chkkey As String
        ' This value is written into the insert without quotes, so DIV receives the number 9,
        ' which matches the literal "div = 09" in the delete below.
        Dim div As String = "09"
        ssql1 = "delete from JB04001"
        ' The division literal here must agree with div. Otherwise a rerun would not remove the
        ' rows this method inserts, and they would pile up as duplicates.
        ssql1 = ssql1 & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and div = 09;"
        '抽出SQL
        sSql = "select "
        ' The tb1_ aliases are the names the loop looks up on the reader, so renaming a column
        ' here means changing the matching pOdrRis lookup too.
        sSql = sSql & " tb1.NENDO as tb1_NENDO"

        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.J0121 as tb1_J0121"
        sSql = sSql & ",tb1.J0122 as tb1_J0122"
        sSql = sSql & ",tb1.J0123 as tb1_J0123"
        sSql = sSql & ",tb1.J0124 as tb1_J0124"

        sSql = sSql & " from JISY012 as tb1"


        sSql = sSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSql = sSql & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' BETWEEN includes both ends. It also keeps HCD at three digits, which the CHKKEY layout
        ' below depends on.
        sSql = sSql & " and " & " tb1.HCD between 300 and 887 "
        ' A correlated subquery admits a row only when the 報告マスタ entry for the same TCD and HCD
        ' has J_ADD = 1. With no such entry the subquery yields NULL, the comparison is not true,
        ' and the row is skipped.
        sSql = sSql & " and " & "  (select J_ADD from 報告マスタ where " & " TCD = tb1.TCD "
        sSql = sSql & " and " & " HCD = tb1.HCD)" & "  = 1 "

        Try
            ' The delete runs before the select, so each run replaces this division's rows for the
            ' current nendo and TCD and leaves other divisions alone.
            db.ExecuteSql(ssql1)
            pOdrRis = db.ExecuteSql2(sSql)
            ' With no matching rows the loop is skipped, but the delete has already run, so the
            ' division ends up empty and the method still returns True.
            If pOdrRis.HasRows = True Then
                While pOdrRis.Read
                    ' CHKKEY is built from the year of gﾈﾝﾄﾞ, six zeros, TCD padded to two digits,
                    ' HCD padded to three, and the division code. For example, year 2020, TCD 5
                    ' and HCD 305 give "2020"+"000000"+"05"+"305"+"09" = "20200000000530509", 17
                    ' characters.
                    chkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", pOdrRis("tb1_HCD")) & "09"
                    '行の作成
                    ssql1 = "insert into JB04001("
                    ssql1 += "  NENDO"
                    ssql1 += " ,TCD"
                    ssql1 += " ,HCD"
                    ssql1 += " ,DIV"
                    ssql1 += " ,CHKKEY"

                    ssql1 += " ,JB0012"
                    ssql1 += " ,JB0013"
                    ssql1 += " ,JB0014"
                    ssql1 += " ,JB0015"

                    ssql1 += ")"
                    ssql1 += " values("

                    'nendo

                    ssql1 = ssql1 + " " & "'" + pOdrRis("tb1_NENDO") + "'"


                    ' TCD and HCD go in unquoted, as the numbers read from the source row.
                    ssql1 = ssql1 + "," & pOdrRis("tb1_TCD")        'TCD
                    ssql1 = ssql1 + "," & pOdrRis("tb1_HCD")        'HCD
                    ssql1 = ssql1 + "," & div 'DIV
                    ssql1 = ssql1 + ",'" & chkkey & "'"
                    ' A NULL source value is written as 0, so each value column always receives a
                    ' number.
                    ssql1 = ssql1 + "," & If(IsDBNull(pOdrRis("tb1_J0121")), 0, pOdrRis("tb1_J0121"))
                    ssql1 = ssql1 + "," & If(IsDBNull(pOdrRis("tb1_J0122")), 0, pOdrRis("tb1_J0122"))
                    ssql1 = ssql1 + "," & If(IsDBNull(pOdrRis("tb1_J0123")), 0, pOdrRis("tb1_J0123"))
                    ssql1 = ssql1 + "," & If(IsDBNull(pOdrRis("tb1_J0124")), 0, pOdrRis("tb1_J0124"))

                    ssql1 = ssql1 + ");"

                    db.ExecuteSql(ssql1)
                End While
            End If
            ' This line is reached only after every insert succeeds. Because the Catch always
            ' rethrows, the method either returns True or throws and never returns False.
            ret = True
        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as InnerException, so the
            ' caller can tell which division failed.
            Throw New Exception("JB409集 " & ex.Message, ex)
        Finally
            ' Closes the reader on both success and failure.
            If pOdrRis IsNot Nothing Then
                pOdrRis.Dispose()
            End If
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Division 12 writes totals, not copies, and reads only JISY12 rows whose DIV is 00.
    ''' </summary>
    Public Function JB412集() As Boolean
        Dim pOdrRis As Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim sSql As String
        Dim ssql1 As String
        Dim chkkey As String
        ' Must match the "div = 12" literal in the delete and the "12" suffix of CHKKEY.
        Dim div As String = "12"
        ssql1 = "delete from JB04001"
        ssql1 = ssql1 & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and div = 12;"
        '抽出SQL
        sSql = "select "
        sSql = sSql & " tb1.NENDO as tb1_NENDO"

        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.J0241 as tb1_J0241"
        sSql = sSql & ",tb1.J0242 as tb1_J0242"
        sSql = sSql & ",tb1.J0251 as tb1_J0251"
        sSql = sSql & ",tb1.J0252 as tb1_J0252"
        sSql = sSql & ",tb1.J0261 as tb1_J0261"
        sSql = sSql & ",tb1.J0262 as tb1_J0262"
        sSql = sSql & ",tb1.J0271 as tb1_J0271"
        sSql = sSql & ",tb1.J0272 as tb1_J0272"
        sSql = sSql & ",tb1.J0281 as tb1_J0281"
        sSql = sSql & ",tb1.J0282 as tb1_J0282"
        sSql = sSql & ",tb1.J0291 as tb1_J0291"
        sSql = sSql & ",tb1.J0292 as tb1_J0292"
        sSql = sSql & ",tb1.J0331 as tb1_J0331"
        sSql = sSql & ",tb1.J0332 as tb1_J0332"
        sSql = sSql & ",tb1.J0341 as tb1_J0341"
        sSql = sSql & ",tb1.J0342 as tb1_J0342"

        sSql = sSql & ",tb1.J0351 as tb1_J0351"
        sSql = sSql & ",tb1.J0352 as tb1_J0352"

        sSql = sSql & ",tb1.J0361 as tb1_J0361"
        sSql = sSql & ",tb1.J0362 as tb1_J0362"

        sSql = sSql & ",tb1.J0371 as tb1_J0371"
        sSql = sSql & ",tb1.J0372 as tb1_J0372"

        sSql = sSql & ",tb1.J0051 as tb1_J0051"
        sSql = sSql & ",tb1.J0052 as tb1_J0052"

        sSql = sSql & ",tb1.J0151 as tb1_J0151"
        sSql = sSql & ",tb1.J0152 as tb1_J0152"

        sSql = sSql & ",tb1.J0601 as tb1_J0601"
        sSql = sSql & ",tb1.J0602 as tb1_J0602"


        ' Divisions 12, 13 and 14 read JISY12, whereas division 09 reads JISY012.
        sSql = sSql & " from JISY12 as tb1"


        sSql = sSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSql = sSql & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sSql = sSql & " and " & " tb1.HCD between 300 and 887 "
        sSql = sSql & " and " & "  (select J_ADD from 報告マスタ where " & " TCD = tb1.TCD "
        sSql = sSql & " and " & " HCD = tb1.HCD)" & "  = 1 "

        ' DIV 00 feeds division 12, while divisions 13 and 14 both read DIV 01 rows.
        sSql = sSql & "and tb1.DIV = 00"

        Try
            db.ExecuteSql(ssql1)
            pOdrRis = db.ExecuteSql2(sSql)
            If pOdrRis.HasRows = True Then
                While pOdrRis.Read
                    ' Same CHKKEY layout as in JB409集, ending in "12".
                    chkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", pOdrRis("tb1_HCD")) & "12"
                    '行の作成
                    ssql1 = "insert into JB04001("
                    ssql1 += "  NENDO"
                    ssql1 += " ,TCD"
                    ssql1 += " ,HCD"
                    ssql1 += " ,DIV"
                    ssql1 += " ,CHKKEY"

                    ssql1 += " ,JB0012"
                    ssql1 += " ,JB0013"
                    ssql1 += " ,JB0014"
                    ssql1 += " ,JB0015"
                    ssql1 += ")"
                    ssql1 += " values("

                    'nendo

                    ssql1 = ssql1 + " " & "'" + pOdrRis("tb1_NENDO") + "'"


                    ssql1 = ssql1 + "," & pOdrRis("tb1_TCD")        'TCD
                    ssql1 = ssql1 + "," & pOdrRis("tb1_HCD")        'HCD
                    ssql1 = ssql1 + "," & div 'DIV
                    ssql1 = ssql1 + ",'" & chkkey & "'"
                    ' Because + binds tighter than &, numeric column values are added first and
                    ' only the total is appended. For example, 1, 2 and nine zeros give ",3".
                    ' JB0012 receives the eleven first-of-pair columns J0241…J0371, and JB0013 the
                    ' eleven matching second columns on the next line. These sums have no IsDBNull
                    ' substitution, unlike the copied columns in the other methods.
                    ssql1 = ssql1 + "," & pOdrRis("tb1_J0241") + pOdrRis("tb1_J0251") + pOdrRis("tb1_J0261") + pOdrRis("tb1_J0271") + pOdrRis("tb1_J0281") + pOdrRis("tb1_J0291") + pOdrRis("tb1_J0331") + pOdrRis("tb1_J0341") + pOdrRis("tb1_J0351") + pOdrRis("tb1_J0361") + pOdrRis("tb1_J0371")
                    ssql1 = ssql1 + "," & pOdrRis("tb1_J0242") + pOdrRis("tb1_J0252") + pOdrRis("tb1_J0262") + pOdrRis("tb1_J0272") + pOdrRis("tb1_J0282") + pOdrRis("tb1_J0292") + pOdrRis("tb1_J0332") + pOdrRis("tb1_J0342") + pOdrRis("tb1_J0352") + pOdrRis("tb1_J0362") + pOdrRis("tb1_J0372")

                    ' The same pattern totals J0051, J0151 and J0601 into JB0014, and their second
                    ' columns into JB0015.
                    ssql1 = ssql1 + "," & pOdrRis("tb1_J0051") + pOdrRis("tb1_J0151") + pOdrRis("tb1_J0601")
                    ssql1 = ssql1 + "," & pOdrRis("tb1_J0052") + pOdrRis("tb1_J0152") + pOdrRis("tb1_J0602")

                    ssql1 = ssql1 + ");"

                    db.ExecuteSql(ssql1)
                End While
            End If
            ret = True
        Catch ex As Exception
            Throw New Exception("JB412集 " & ex.Message, ex)
        Finally
            If pOdrRis IsNot Nothing Then
                pOdrRis.Dispose()
            End If
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Division 13 copies J0091, J0092, J0101 and J0102 from JISY12 rows with DIV 01 into
    ''' JB0012–JB0015, writing 0 for NULL.
    ''' </summary>
    Public Function JB413集() As Boolean
        Dim pOdrRis As Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim sSql As String
        Dim ssql1 As String
        Dim chkkey As String
        Dim div As String = "13"
        ssql1 = "delete from JB04001"
        ssql1 = ssql1 & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and div = 13;"
        '抽出SQL
        sSql = "select "
        sSql = sSql & " tb1.NENDO as tb1_NENDO"

        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.J0091 as tb1_J0091"
        sSql = sSql & ",tb1.J0092 as tb1_J0092"
        sSql = sSql & ",tb1.J0101 as tb1_J0101"
        sSql = sSql & ",tb1.J0102 as tb1_J0102"

        sSql = sSql & " from JISY12 as tb1"


        sSql = sSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSql = sSql & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sSql = sSql & " and " & " tb1.HCD between 300 and 887 "
        sSql = sSql & " and " & "  (select J_ADD from 報告マスタ where " & " TCD = tb1.TCD "
        sSql = sSql & " and " & " HCD = tb1.HCD)" & "  = 1 "

        ' This is the same DIV 01 source filter as in JB414集. The two methods differ only in which
        ' columns they read and write.
        sSql = sSql & "and tb1.DIV = 01"
        Try
            db.ExecuteSql(ssql1)
            pOdrRis = db.ExecuteSql2(sSql)
            If pOdrRis.HasRows = True Then
                While pOdrRis.Read
                    ' Same CHKKEY layout, ending in "13".
                    chkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", pOdrRis("tb1_HCD")) & "13"
                    '行の作成
                    ssql1 = "insert into JB04001("
                    ssql1 += "  NENDO"
                    ssql1 += " ,TCD"
                    ssql1 += " ,HCD"
                    ssql1 += " ,DIV"
                    ssql1 += " ,CHKKEY"

                    ssql1 += " ,JB0012"
                    ssql1 += " ,JB0013"
                    ssql1 += " ,JB0014"
                    ssql1 += " ,JB0015"
                    ssql1 += ")"
                    ssql1 += " values("

                    'nendo

                    ssql1 = ssql1 + " " & "'" + pOdrRis("tb1_NENDO") + "'"


                    ssql1 = ssql1 + "," & pOdrRis("tb1_TCD")        'TCD
                    ssql1 = ssql1 + "," & pOdrRis("tb1_HCD")        'HCD
                    ssql1 = ssql1 + "," & div 'DIV
                    ssql1 = ssql1 + ",'" & chkkey & "'"
                    ' NULL is written as 0, as in JB409集.
                    ssql1 = ssql1 + "," & If(IsDBNull(pOdrRis("tb1_J0091")), 0, pOdrRis("tb1_J0091"))
                    ssql1 = ssql1 + "," & If(IsDBNull(pOdrRis("tb1_J0092")), 0, pOdrRis("tb1_J0092"))
                    ssql1 = ssql1 + "," & If(IsDBNull(pOdrRis("tb1_J0101")), 0, pOdrRis("tb1_J0101"))
                    ssql1 = ssql1 + "," & If(IsDBNull(pOdrRis("tb1_J0102")), 0, pOdrRis("tb1_J0102"))

                    ssql1 = ssql1 + ");"

                    db.ExecuteSql(ssql1)
                End While
            End If
            ret = True
        Catch ex As Exception
            Throw New Exception("JB413集 " & ex.Message, ex)
        Finally
            If pOdrRis IsNot Nothing Then
                pOdrRis.Dispose()
            End If
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Division 14 copies J0161 and J0162 into JB0012 and JB0013, and J0221 and J0222 into JB0016
    ''' and JB0017.
    ''' </summary>
    Public Function JB414集() As Boolean
        Dim pOdrRis As Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim sSql As String
        Dim ssql1 As String
        Dim chkkey As String
        Dim div As String = "14"
        ssql1 = "delete from JB04001"
        ' Clears only division 14, so the DIV 01 source rows already written for division 13 by
        ' JB413集 stay in place.
        ssql1 = ssql1 & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and div = 14;"
        '抽出SQL
        sSql = "select "
        sSql = sSql & " tb1.NENDO as tb1_NENDO"

        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.J0161 as tb1_J0161"
        sSql = sSql & ",tb1.J0162 as tb1_J0162"
        sSql = sSql & ",tb1.J0221 as tb1_J0221"
        sSql = sSql & ",tb1.J0222 as tb1_J0222"

        sSql = sSql & " from JISY12 as tb1"


        sSql = sSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sSql = sSql & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sSql = sSql & " and " & " tb1.HCD between 300 and 887 "
        sSql = sSql & " and " & "  (select J_ADD from 報告マスタ where " & " TCD = tb1.TCD "
        sSql = sSql & " and " & " HCD = tb1.HCD)" & "  = 1 "

        ' Uses the same DIV 01 source rows as JB413集.
        sSql = sSql & "and tb1.DIV = 01"
        Try
            db.ExecuteSql(ssql1)
            pOdrRis = db.ExecuteSql2(sSql)
            If pOdrRis.HasRows = True Then
                While pOdrRis.Read
                    ' Same CHKKEY layout, ending in "14".
                    chkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", pOdrRis("tb1_HCD")) & "14"
                    '行の作成
                    ssql1 = "insert into JB04001("
                    ssql1 += "  NENDO"
                    ssql1 += " ,TCD"
                    ssql1 += " ,HCD"
                    ssql1 += " ,DIV"
                    ssql1 += " ,CHKKEY"

                    ssql1 += " ,JB0012"
                    ssql1 += " ,JB0013"
                    ' Division 14 writes JB0016 and JB0017 instead of JB0014 and JB0015. Its rows
                    ' therefore leave JB0014 and JB0015 to whatever the table supplies for an
                    ' omitted column.
                    ssql1 += " ,JB0016"
                    ssql1 += " ,JB0017"
                    ssql1 += ")"
                    ssql1 += " values("

                    'nendo

                    ssql1 = ssql1 + " " & "'" + pOdrRis("tb1_NENDO") + "'"


                    ssql1 = ssql1 + "," & pOdrRis("tb1_TCD")        'TCD
                    ssql1 = ssql1 + "," & pOdrRis("tb1_HCD")        'HCD
                    ssql1 = ssql1 + "," & div 'DIV
                    ssql1 = ssql1 + ",'" & chkkey & "'"
                    ' NULL is written as 0, as in the other copy methods.
                    ssql1 = ssql1 + "," & If(IsDBNull(pOdrRis("tb1_J0161")), 0, pOdrRis("tb1_J0161"))
                    ssql1 = ssql1 + "," & If(IsDBNull(pOdrRis("tb1_J0162")), 0, pOdrRis("tb1_J0162"))
                    ssql1 = ssql1 + "," & If(IsDBNull(pOdrRis("tb1_J0221")), 0, pOdrRis("tb1_J0221"))
                    ssql1 = ssql1 + "," & If(IsDBNull(pOdrRis("tb1_J0222")), 0, pOdrRis("tb1_J0222"))

                    ssql1 = ssql1 + ");"

                    db.ExecuteSql(ssql1)
                End While
            End If
            ' As in the other methods, True is set only after the loop completes without an
            ' exception.
            ret = True
        Catch ex As Exception
            Throw New Exception("JB414集 " & ex.Message, ex)
        Finally
            If pOdrRis IsNot Nothing Then
                pOdrRis.Dispose()
            End If
        End Try
        Return ret
    End Function



End Class
