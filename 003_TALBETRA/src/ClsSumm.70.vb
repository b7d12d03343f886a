' Rebuilds the JB04001 rows for one division code at a time, for the year in gﾈﾝﾄﾞ and the code in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, by copying selected numeric columns out of the JISY tables. Each of the five
' functions first deletes the JB04001 rows for its division (15, 17, 18, 19 or 20). It then reads
' the qualifying source rows through db.ExecuteSql2 and writes one JB04001 row per source row with
' db.ExecuteSql. A source row qualifies only when its HCD lies in the function's range and its
' 報告マスタ entry has J_ADD = 1. The fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and db must be set before any call;
' the functions work on different DIV values, so they can run in any order.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic

Imports System.Math
Imports System.Web.Security

Imports System.Data.SqlClient
Imports System.Data.Odbc
Partial Public Class ClsSumm

    ''' <summary>
    ''' Copies J0121, J0122, J0301 and J0302 from JISY12 rows whose own DIV is 1 and whose HCD is
    ''' 300 to 887 into JB0012, JB0013, JB0016 and JB0017 of division 15. Returns True once every
    ''' row is written; any failure is rethrown, so False never reaches the caller.
    ''' </summary>
    Public Function JB415集() As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened.
        Dim dr As OdbcDataReader = Nothing

        Dim rc As Boolean = False

        Dim gSQLT As String
        Dim wSQL As String

        Dim wkey As String

        ' Written to DIV; it must match the div literal in the delete and the suffix of wkey, or a
        ' rerun leaves old rows behind and keys disagree with DIV.
        Dim hnb As String = "15"

        ' The delete runs before the inserts, so rerunning replaces this division's rows instead
        ' of duplicating them; rows of other divisions for the same year and code are untouched.
        wSQL = "delete from JB04001"
        wSQL = wSQL & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and div = 15;"

        gSQLT = "select "
        gSQLT = gSQLT & " tb1.NENDO as tb1_NENDO"
        gSQLT = gSQLT & ",tb1.TCD as tb1_TCD"
        gSQLT = gSQLT & ",tb1.HCD as tb1_HCD"
        gSQLT = gSQLT & ",tb1.J0121 as tb1_J0121"
        gSQLT = gSQLT & ",tb1.J0122 as tb1_J0122"
        gSQLT = gSQLT & ",tb1.J0301 as tb1_J0301"
        gSQLT = gSQLT & ",tb1.J0302 as tb1_J0302"

        gSQLT = gSQLT & " from JISY12 as tb1"

        ' Uses the same string form of gﾈﾝﾄﾞ as the delete, so both statements address the same
        ' year.
        gSQLT = gSQLT & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        gSQLT = gSQLT & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' BETWEEN is inclusive, so HCD 300 and 887 both qualify.
        gSQLT = gSQLT & " and  tb1.HCD between 300 and 887 "

        ' When 報告マスタ has no row for the TCD and HCD pair, the scalar subquery yields NULL, and
        ' NULL = 1 is not true, so that source row is skipped; more than one master row per pair
        ' makes the query fail.
        gSQLT = gSQLT & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "

        ' 01 is a numeric literal, so this is the same as DIV = 1.
        gSQLT = gSQLT & "and tb1.DIV = 01"

        Try

            ' The delete has already run if the select or any insert fails afterwards; the error
            ' then propagates through the Catch.
            db.ExecuteSql(wSQL)
            dr = db.ExecuteSql2(gSQLT)

            ' With no qualifying rows nothing is inserted, but the division has still been emptied
            ' and rc still becomes True.
            If dr.HasRows() Then
                ' Loops while Read returns True, giving one pass per source row.
                Do Until dr.Read <> True

                    ' Key layout is four-digit year, six zeros, two-digit TCD, three-digit HCD,
                    ' then the division; e.g. year 2023, TCD 5, HCD 42 gives "20230000000504215".
                    ' A TCD of 100 or more would widen the key.
                    wkey = Me.gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", dr("tb1_HCD")) & "15"

                    wSQL = "insert into JB04001("
                    wSQL = wSQL & "  NENDO"
                    wSQL = wSQL & " ,TCD"
                    wSQL = wSQL & " ,HCD"
                    wSQL = wSQL & " ,DIV"
                    wSQL = wSQL & " ,CHKKEY"
                    wSQL = wSQL & " ,JB0012"
                    wSQL = wSQL & " ,JB0013"
                    wSQL = wSQL & " ,JB0016"
                    wSQL = wSQL & " ,JB0017"
                    wSQL = wSQL & ")"
                    wSQL = wSQL & " values("
                    ' NENDO is taken from the source row, not from gﾈﾝﾄﾞ, and is quoted as text.
                    wSQL += " " & "'" + dr("tb1_NENDO") + "'"
                    wSQL = wSQL & "," & dr("tb1_TCD")
                    wSQL = wSQL & "," & dr("tb1_HCD")
                    wSQL = wSQL & "," & hnb
                    wSQL = wSQL & "," & "'" & wkey & "'"
                    ' A NULL source value is written as 0, so the target never receives NULL in
                    ' these columns.
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0121")), 0, dr("tb1_J0121"))
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0122")), 0, dr("tb1_J0122"))
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0301")), 0, dr("tb1_J0301"))
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0302")), 0, dr("tb1_J0302"))

                    wSQL = wSQL & ");"

                    db.ExecuteSql(wSQL)

                Loop

            End If

            rc = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("JB415集 " & ex.Message, ex)
        Finally
            ' Runs whether the loop finished or threw, so the reader is closed on both paths.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return rc
    End Function
    ''' <summary>
    ''' Copies J0062 from JISY11 rows with HCD 1 to 299 into JB0012 of division 17; unlike JB415集,
    ''' the source rows are not filtered on DIV.
    ''' </summary>
    Public Function JB417集() As Boolean
        Dim dr As OdbcDataReader = Nothing

        Dim rc As Boolean = False

        Dim gSQLT As String
        Dim wSQL As String

        Dim wkey As String

        ' Must agree with the delete literal and the key suffix, as in the other functions.
        Dim hnb As String
        hnb = "17"

        wSQL = "delete from JB04001"
        wSQL = wSQL & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and div = 17;"

        gSQLT = "select "
        gSQLT = gSQLT & " tb1.NENDO as tb1_NENDO"
        gSQLT = gSQLT & ",tb1.TCD as tb1_TCD"
        gSQLT = gSQLT & ",tb1.HCD as tb1_HCD"
        gSQLT = gSQLT & ",tb1.J0062 as tb1_J0062"

        gSQLT = gSQLT & " from JISY11 as tb1"

        gSQLT = gSQLT & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        gSQLT = gSQLT & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' 001 and 299 are numeric literals, so the range is 1 to 299, the complement of the 300 to
        ' 887 range used elsewhere.
        gSQLT = gSQLT & " and  tb1.HCD between 001 and 299 "

        gSQLT = gSQLT & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "



        Try

            db.ExecuteSql(wSQL)

            dr = db.ExecuteSql2(gSQLT)

            If dr.HasRows() Then
                Do Until dr.Read <> True

                    ' Same layout as in JB415集; HCD 7 is padded to "007" and the suffix is "17".
                    wkey = Me.gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", dr("tb1_HCD")) & "17"


                    wSQL = "insert into JB04001("
                    wSQL = wSQL & "  NENDO"
                    wSQL = wSQL & " ,TCD"
                    wSQL = wSQL & " ,HCD"
                    wSQL = wSQL & " ,DIV"
                    wSQL = wSQL & " ,CHKKEY"
                    wSQL = wSQL & " ,JB0012"
                    wSQL = wSQL & ")"
                    wSQL = wSQL & " values("
                    wSQL += " " & "'" + dr("tb1_NENDO") + "'"
                    wSQL = wSQL & "," & dr("tb1_TCD")
                    wSQL = wSQL & "," & dr("tb1_HCD")
                    wSQL = wSQL & "," & hnb
                    wSQL = wSQL & "," & "'" & wkey & "'"
                    ' Only one value column is written; the other JB columns are left to their
                    ' table defaults.
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0062")), 0, dr("tb1_J0062"))

                    wSQL = wSQL & ");"

                    db.ExecuteSql(wSQL)


                Loop

            End If

            rc = True

        Catch ex As Exception
            Throw New Exception("JB417集 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return rc
    End Function

    ''' <summary>
    ''' Copies J0171 to J0174 from JISY01 into JB0012 to JB0015 of division 18. The HCD range 1 to
    ''' 887 spans both the 1 to 299 and the 300 to 887 ranges.
    ''' </summary>
    Public Function JB418集() As Boolean
        Dim dr As OdbcDataReader = Nothing

        Dim rc As Boolean = False

        Dim gSQLT As String
        Dim wSQL As String

        Dim wkey As String

        Dim hnb As String
        hnb = "18"

        wSQL = "delete from JB04001"
        wSQL = wSQL & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and div = 18;"

        gSQLT = "select "
        gSQLT = gSQLT & " tb1.NENDO as tb1_NENDO"
        gSQLT = gSQLT & ",tb1.TCD as tb1_TCD"
        gSQLT = gSQLT & ",tb1.HCD as tb1_HCD"
        gSQLT = gSQLT & ",tb1.J0171 as tb1_J0171"
        gSQLT = gSQLT & ",tb1.J0172 as tb1_J0172"
        gSQLT = gSQLT & ",tb1.J0173 as tb1_J0173"
        gSQLT = gSQLT & ",tb1.J0174 as tb1_J0174"

        gSQLT = gSQLT & " from JISY01 as tb1"

        gSQLT = gSQLT & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        gSQLT = gSQLT & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Covers both HCD bands in one pass, again only for rows that pass the J_ADD check.
        gSQLT = gSQLT & " and  tb1.HCD between 001 and 887 "

        gSQLT = gSQLT & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "


        Try

            db.ExecuteSql(wSQL)

            dr = db.ExecuteSql2(gSQLT)

            If dr.HasRows() Then
                Do Until dr.Read <> True

                    ' Suffix "18" must equal hnb so the key and DIV agree.
                    wkey = Me.gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", dr("tb1_HCD")) & "18"

                    wSQL = "insert into JB04001("
                    wSQL = wSQL & "  NENDO"
                    wSQL = wSQL & " ,TCD"
                    wSQL = wSQL & " ,HCD"
                    wSQL = wSQL & " ,DIV"
                    wSQL = wSQL & " ,CHKKEY"
                    wSQL = wSQL & " ,JB0012"
                    wSQL = wSQL & " ,JB0013"
                    wSQL = wSQL & " ,JB0014"
                    wSQL = wSQL & " ,JB0015"
                    wSQL = wSQL & ")"
                    wSQL = wSQL & " values("
                    wSQL += " " & "'" + dr("tb1_NENDO") + "'"
                    wSQL = wSQL & "," & dr("tb1_TCD")
                    wSQL = wSQL & "," & dr("tb1_HCD")
                    wSQL = wSQL & "," & hnb
                    wSQL = wSQL & "," & "'" & wkey & "'"
                    ' The four source columns map in order onto JB0012 to JB0015, each NULL
                    ' becoming 0.
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0171")), 0, dr("tb1_J0171"))
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0172")), 0, dr("tb1_J0172"))
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0173")), 0, dr("tb1_J0173"))
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0174")), 0, dr("tb1_J0174"))
                    wSQL = wSQL & ");"
                    db.ExecuteSql(wSQL)


                Loop

            End If
            rc = True

        Catch ex As Exception
            Throw New Exception("JB418集 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return rc
    End Function

    ''' <summary>
    ''' Uses the same column mapping as JB418集, but reads JISY012 with HCD 300 to 887 and writes
    ''' division 19. Only the source table, the range and the division differ.
    ''' </summary>
    Public Function JB419集() As Boolean
        Dim dr As OdbcDataReader = Nothing

        Dim rc As Boolean = False

        Dim gSQLT As String
        Dim wSQL As String

        Dim wkey As String

        Dim hnb As String
        hnb = "19"

        wSQL = "delete from JB04001"
        wSQL = wSQL & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and div = 19;"

        gSQLT = "select "
        gSQLT = gSQLT & " tb1.NENDO as tb1_NENDO"
        gSQLT = gSQLT & ",tb1.TCD as tb1_TCD"
        gSQLT = gSQLT & ",tb1.HCD as tb1_HCD"
        gSQLT = gSQLT & ",tb1.J0171 as tb1_J0171"
        gSQLT = gSQLT & ",tb1.J0172 as tb1_J0172"
        gSQLT = gSQLT & ",tb1.J0173 as tb1_J0173"
        gSQLT = gSQLT & ",tb1.J0174 as tb1_J0174"

        ' Reads JISY012, a different table from the JISY01 read by JB418集, though the column names
        ' match.
        gSQLT = gSQLT & " from JISY012 as tb1"

        gSQLT = gSQLT & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        gSQLT = gSQLT & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        gSQLT = gSQLT & " and  tb1.HCD between 300 and 887 "

        gSQLT = gSQLT & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "


        Try

            db.ExecuteSql(wSQL)

            dr = db.ExecuteSql2(gSQLT)

            If dr.HasRows() Then
                Do Until dr.Read <> True

                    ' Suffix "19" must equal hnb so the key and DIV agree.
                    wkey = Me.gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", dr("tb1_HCD")) & "19"

                    wSQL = "insert into JB04001("
                    wSQL = wSQL & "  NENDO"
                    wSQL = wSQL & " ,TCD"
                    wSQL = wSQL & " ,HCD"
                    wSQL = wSQL & " ,DIV"
                    wSQL = wSQL & " ,CHKKEY"
                    wSQL = wSQL & " ,JB0012"
                    wSQL = wSQL & " ,JB0013"
                    wSQL = wSQL & " ,JB0014"
                    wSQL = wSQL & " ,JB0015"
                    wSQL = wSQL & ")"
                    wSQL = wSQL & " values("
                    wSQL += " " & "'" + dr("tb1_NENDO") + "'"
                    wSQL = wSQL & "," & dr("tb1_TCD")
                    wSQL = wSQL & "," & dr("tb1_HCD")
                    wSQL = wSQL & "," & hnb
                    wSQL = wSQL & "," & "'" & wkey & "'"
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0171")), 0, dr("tb1_J0171"))
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0172")), 0, dr("tb1_J0172"))
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0173")), 0, dr("tb1_J0173"))
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0174")), 0, dr("tb1_J0174"))
                    wSQL = wSQL & ");"

                    db.ExecuteSql(wSQL)

                Loop

            End If

            rc = True

        Catch ex As Exception
            Throw New Exception("JB419集 " & ex.Message, ex)
        Finally

            ' Closes the reader even when an insert throws.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        Return rc
    End Function
    ''' <summary>
    ''' Reads JISY12 rows with DIV 1 and HCD 300 to 887, like JB415集, but copies J0501, J0502, J0511
    ''' and J0512 into JB0012 to JB0015 of division 20.
    ''' </summary>
    Public Function JB420集() As Boolean
        Dim dr As OdbcDataReader = Nothing

        Dim rc As Boolean = False

        Dim gSQLT As String
        Dim wSQL As String

        Dim wkey As String

        Dim hnb As String
        hnb = "20"

        wSQL = "delete from JB04001"
        wSQL = wSQL & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and div = 20;"

        gSQLT = "select "
        gSQLT = gSQLT & " tb1.NENDO as tb1_NENDO"
        gSQLT = gSQLT & ",tb1.TCD as tb1_TCD"
        gSQLT = gSQLT & ",tb1.HCD as tb1_HCD"
        gSQLT = gSQLT & ",tb1.J0501 as tb1_J0501"
        gSQLT = gSQLT & ",tb1.J0502 as tb1_J0502"
        gSQLT = gSQLT & ",tb1.J0511 as tb1_J0511"
        gSQLT = gSQLT & ",tb1.J0512 as tb1_J0512"

        gSQLT = gSQLT & " from JISY12 as tb1"

        gSQLT = gSQLT & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        gSQLT = gSQLT & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        gSQLT = gSQLT & " and  tb1.HCD between 300 and 887 "

        gSQLT = gSQLT & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "

        ' Same source filter as JB415集, so both divisions are built from the same JISY12 rows.
        gSQLT = gSQLT & "and tb1.DIV = 01"

        Try

            db.ExecuteSql(wSQL)

            dr = db.ExecuteSql2(gSQLT)

            If dr.HasRows() Then
                Do Until dr.Read <> True

                    ' Suffix "20" must equal hnb so the key and DIV agree.
                    wkey = Me.gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", dr("tb1_HCD")) & "20"

                    wSQL = "insert into JB04001("
                    wSQL = wSQL & "  NENDO"
                    wSQL = wSQL & " ,TCD"
                    wSQL = wSQL & " ,HCD"
                    wSQL = wSQL & " ,DIV"
                    wSQL = wSQL & " ,CHKKEY"
                    wSQL = wSQL & " ,JB0012"
                    wSQL = wSQL & " ,JB0013"
                    wSQL = wSQL & " ,JB0014"
                    wSQL = wSQL & " ,JB0015"
                    wSQL = wSQL & ")"
                    wSQL = wSQL & " values("
                    wSQL += " " & "'" + dr("tb1_NENDO") + "'"
                    wSQL = wSQL & "," & dr("tb1_TCD")
                    wSQL = wSQL & "," & dr("tb1_HCD")
                    wSQL = wSQL & "," & hnb
                    wSQL = wSQL & "," & "'" & wkey & "'"
                    ' NULL becomes 0, as in the other functions.
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0501")), 0, dr("tb1_J0501"))
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0502")), 0, dr("tb1_J0502"))
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0511")), 0, dr("tb1_J0511"))
                    wSQL = wSQL & "," & If(IsDBNull(dr("tb1_J0512")), 0, dr("tb1_J0512"))
                    wSQL = wSQL & ");"

                    db.ExecuteSql(wSQL)
                Loop
            End If

            rc = True

        Catch ex As Exception
            Throw New Exception("JB420集 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only without an exception, so the value is always True.
        Return rc
    End Function

End Class
