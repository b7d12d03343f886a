' Runs cross-table consistency checks on one month's HENKT12 rows and the four tables joined to
' it, and turns the results into error rows. Open connects dbj, which the queries use, except
' Refer3 and Last, which open their own connection. The public filter fields must be set before
' the check methods run. HT012CHK31, 32 and 33 each write one wide HJERRW row per matched record,
' holding an error code, a left value, a right value and ○ or × in numbered slots. HJERR作 then
' reads HJERRW slot by slot and writes one HJERR row per filled slot, adding master text through
' Refer, while the delete methods clear the two tables or prune HJERR.
Option Explicit On

Imports System.Data.Odbc
Imports System.Security.Cryptography
Public Class ClsCheckB1
    ''' <summary>
    ''' Late-bound connection object. Open puts an OdbcDbIf or OdbcDbIf2 here, and calls such as
    ''' Connect, ExecuteSql, ExecuteSql2 and GetSchema are resolved only at run time, so a misspelt
    ''' member fails when it runs rather than when it compiles. It stays Nothing until Open is
    ''' called.
    ''' </summary>
    Public dbj
    ''' <summary>
    ''' Read by both Open and Close: True makes Open create OdbcDbIf2 and makes Close skip Dispose.
    ''' Changing it between Open and Close changes whether Close disposes the object that Open made.
    ''' </summary>
    Public gBack As Boolean = False
    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer '登録されていればNOT NULL
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer '登録されていればNOT NULL
    ''' <summary>
    ''' TUKI filter for the three check queries. It is joined into the SQL text by VB's
    ''' Date-to-String conversion, which follows the current culture and drops the time part when it
    ''' is midnight, so that text must match how TUKI is stored.
    ''' </summary>
    Public gﾈﾝｹﾞﾂ As DateTime
    ''' <summary>
    ''' NENDO value used in the HJERRMST lookups of HJERR作. It is turned into SQL text by the same
    ''' culture-dependent conversion as gﾈﾝｹﾞﾂ.
    ''' </summary>
    Public gﾈﾝﾄﾞ As DateTime
    Public gdiv As Integer
    Private gchkkey As String
    Private cm As New ClsCommon
    ''' <summary>
    ''' Set to True after a successful Connect and back to False after a successful Close.
    ''' </summary>
    Private ConFlg As Boolean = False
    ''' <summary>
    ''' Creates the connection object chosen by gBack and connects it with its default settings. It
    ''' either returns True or throws. A failure from Connect is rethrown with the prefix "Open "
    ''' and the original exception kept as InnerException, so the False set first never reaches the
    ''' caller.
    ''' </summary>
    Public Function Open() As Boolean
        If gBack Then
            dbj = New OdbcDbIf2
        Else
            dbj = New OdbcDbIf
        End If
        Open = False
        Try
            dbj.Connect()
            ConFlg = True
            Open = True
        Catch ex As Exception
            Throw New Exception("Open " + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Same as Open() but passes pDsn through to Connect. The object choice by gBack and the error
    ''' wrapping are identical.
    ''' </summary>
    Public Function Open(ByVal pDsn As String) As Boolean
        If gBack Then
            dbj = New OdbcDbIf2
        Else
            dbj = New OdbcDbIf
        End If
        Open = False
        Try
            dbj.Connect(pDsn)
            ConFlg = True
            Open = True
        Catch ex As Exception
            Throw New Exception("Open " + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Disconnects dbj and, only when gBack is False, also disposes it. Called before Open, dbj is
    ''' still Nothing, so the late-bound Disconnect fails and the error comes back prefixed "Close
    ''' ".
    ''' </summary>
    Public Function Close() As Boolean
        Close = False
        Try
            dbj.Disconnect()
            If gBack = False Then
                dbj.Dispose()
            End If
            ConFlg = False
            Close = True
        Catch ex As Exception
            Throw New Exception("Close " + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Check set 31. For each record of month gﾈﾝｹﾞﾂ and TCD gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ that has matching rows
    ''' in all five tables, it writes one HJERRW row with 15 slots, each pairing two columns and
    ''' marking ○ or ×. g選択 picks the HCD set: 0 means only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 means every HCD
    ''' whose 保険者マスタ row for the same TCD has SEL = 1. Rows already in HJERRW are left in place, so
    ''' stale rows are carried into HJERR作 unless HJERRW is cleared first.
    ''' </summary>
    Public Function HT012CHK31(ByVal g選択 As Integer) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        HT012CHK31 = False
        Dim strSQL As String = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.H0011 as tb1_H0011"
        strSQL += ",tb1.H0251 as tb1_H0251"
        strSQL += ",tb1.H0012 as tb1_H0012"
        strSQL += ",tb1.H0253 as tb1_H0253"
        strSQL += ",tb1.H0014 as tb1_H0014"
        strSQL += ",tb1.H0304 as tb1_H0304"
        strSQL += ",tb2.H0311 as tb2_H0311"
        strSQL += ",tb2.H0831 as tb2_H0831"
        strSQL += ",tb2.H0312 as tb2_H0312"
        strSQL += ",tb2.H0833 as tb2_H0833"
        strSQL += ",tb2.H0314 as tb2_H0314"
        strSQL += ",tb2.H0324 as tb2_H0324"
        strSQL += ",tb3.H0401 as tb3_H0401"
        strSQL += ",tb3.H0911 as tb3_H0911"
        strSQL += ",tb3.H0402 as tb3_H0402"
        strSQL += ",tb3.H0913 as tb3_H0913"
        strSQL += ",tb3.H0404 as tb3_H0404"
        strSQL += ",tb3.H0414 as tb3_H0414"
        strSQL += ",tb4.H0491 as tb4_H0491"
        strSQL += ",tb4.H0991 as tb4_H0991"
        strSQL += ",tb4.H0492 as tb4_H0492"
        strSQL += ",tb4.H0993 as tb4_H0993"
        strSQL += ",tb4.H0494 as tb4_H0494"
        strSQL += ",tb4.H0504 as tb4_H0504"
        strSQL += ",tb5.H1001 as tb5_H1001"
        strSQL += ",tb5.H1251 as tb5_H1251"
        strSQL += ",tb5.H1002 as tb5_H1002"
        strSQL += ",tb5.H1253 as tb5_H1253"
        strSQL += ",tb5.H1004 as tb5_H1004"
        strSQL += ",tb5.H1014 as tb5_H1014"
        ' HENKT12 drives the query. Each inner join demands a row with the same TUKI, TCD and HCD
        ' in that table, or the record is dropped.
        strSQL += " from HENKT12 as tb1"
        strSQL += " inner join HENKT122 as tb2 on tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL += " inner join HENKT123 as tb3 on tb1.TUKI =  tb3.TUKI and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSQL += " inner join HENKT124 as tb4 on tb1.TUKI =  tb4.TUKI and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        strSQL += " inner join HENKT125 as tb5 on tb1.TUKI =  tb5.TUKI and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        ' g選択 is written into the SQL as a literal, so the database decides which branch holds.
        ' With g選択 = 1 the text reads "( 1 = 0 and tb1.HCD = n) or ( 1= 1 and (select SEL ...) =
        ' 1)", so only the SEL branch can be true. Any value other than 0 or 1 makes both branches
        ' false, no record is selected, and the method still returns True. The trailing equalities
        ' repeat the join conditions and select no fewer rows.
        strSQL += " " & " where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and " & " (" & "( " & g選択.ToString() & " = 0 " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") or ( " & g選択.ToString() & "= 1 " & " and " & "  (select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1)) and tb1.TUKI = tb2.TUKI " & " and " & " tb1.TUKI = tb3.TUKI " & " and " & " tb1.TUKI = tb4.TUKI " & " and " & " tb1.TUKI = tb5.TUKI " & " and " & " tb1.TCD = tb2.TCD " & " and " & " tb1.TCD = tb3.TCD " & " and " & " tb1.TCD = tb4.TCD " & " and " & " tb1.TCD = tb5.TCD " & " and " & " tb1.HCD = tb2.HCD " & " and " & " tb1.HCD = tb3.HCD " & " and " & " tb1.HCD = tb4.HCD " & " and " & " tb1.HCD = tb5.HCD"
        Try
            ' ExecuteSql2 returns an open reader. The inserts below go through ExecuteSql on the
            ' same dbj while this reader is still being read.
            myReader = dbj.ExecuteSql2(strSQL)
            If myReader.HasRows = True Then
                '対象データがある場合
                Dim strSQLi As String
                Do While myReader.Read
                    '差異
                    strSQLi = "insert into HJERRW("
                    strSQLi += "  NENDO"
                    strSQLi += " ,TUKI"
                    strSQLi += " ,TCD"
                    strSQLi += " ,HCD"
                    strSQLi += " ,KBN"
                    strSQLi += " ,様式"
                    strSQLi += " ,ERRCD01"
                    strSQLi += " ,左辺01"
                    strSQLi += " ,右辺01"
                    strSQLi += " ,正誤01"
                    strSQLi += " ,ERRCD02"
                    strSQLi += " ,左辺02"
                    strSQLi += " ,右辺02"
                    strSQLi += " ,正誤02"
                    strSQLi += " ,ERRCD03"
                    strSQLi += " ,左辺03"
                    strSQLi += " ,右辺03"
                    strSQLi += " ,正誤03"
                    strSQLi += " ,ERRCD04"
                    strSQLi += " ,左辺04"
                    strSQLi += " ,右辺04"
                    strSQLi += " ,正誤04"
                    strSQLi += " ,ERRCD05"
                    strSQLi += " ,左辺05"
                    strSQLi += " ,右辺05"
                    strSQLi += " ,正誤05"
                    strSQLi += " ,ERRCD06"
                    strSQLi += " ,左辺06"
                    strSQLi += " ,右辺06"
                    strSQLi += " ,正誤06"
                    strSQLi += " ,ERRCD07"
                    strSQLi += " ,左辺07"
                    strSQLi += " ,右辺07"
                    strSQLi += " ,正誤07"
                    strSQLi += " ,ERRCD08"
                    strSQLi += " ,左辺08"
                    strSQLi += " ,右辺08"
                    strSQLi += " ,正誤08"
                    strSQLi += " ,ERRCD09"
                    strSQLi += " ,左辺09"
                    strSQLi += " ,右辺09"
                    strSQLi += " ,正誤09"
                    strSQLi += " ,ERRCD10"
                    strSQLi += " ,左辺10"
                    strSQLi += " ,右辺10"
                    strSQLi += " ,正誤10"
                    strSQLi += " ,ERRCD11"
                    strSQLi += " ,左辺11"
                    strSQLi += " ,右辺11"
                    strSQLi += " ,正誤11"
                    strSQLi += " ,ERRCD12"
                    strSQLi += " ,左辺12"
                    strSQLi += " ,右辺12"
                    strSQLi += " ,正誤12"
                    strSQLi += " ,ERRCD13"
                    strSQLi += " ,左辺13"
                    strSQLi += " ,右辺13"
                    strSQLi += " ,正誤13"
                    strSQLi += " ,ERRCD14"
                    strSQLi += " ,左辺14"
                    strSQLi += " ,右辺14"
                    strSQLi += " ,正誤14"
                    strSQLi += " ,ERRCD15"
                    strSQLi += " ,左辺15"
                    strSQLi += " ,右辺15"
                    strSQLi += " ,正誤15"
                    strSQLi += ")"
                    strSQLi += " values("
                    ' NENDO and TUKI are copied into quoted literals with each apostrophe doubled,
                    ' so a value O'X becomes 'O''X'.
                    strSQLi += " '" & Replace(myReader("tb1_NENDO"), "'", "''") & "'"
                    strSQLi += ",'" & Replace(myReader("tb1_TUKI"), "'", "''") & "'"
                    ' TCD and HCD go in unquoted through ToString, which yields valid SQL only
                    ' when they are numbers.
                    strSQLi += "," & myReader("tb1_TCD").ToString()
                    strSQLi += "," & myReader("tb1_HCD").ToString()
                    ' KBN 31 and the fixed 様式 text mark every row from this method. HJERR作 copies
                    ' both onto each HJERR row, which keeps the results of the three check sets
                    ' apart.
                    strSQLi += "," & "31" 'KBN"
                    strSQLi += "," & "'別添１－２（１）'" '様式
                    '項目1
                    strSQLi += ",'" & "EHB1221" & "'" 'ERRCD01
                    ' Left and right values are stored as text with thousands separators and no
                    ' decimals. For example, 1234567 becomes "1,234,567", 0 becomes "0", and a
                    ' negative value keeps its minus sign. The + 0 sends each late-bound column
                    ' value through numeric addition before formatting.
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb1_H0011") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb1_H0251") + 0) & "'"
                    ' The ○/× mark is worked out from the raw numbers, not the formatted text. So
                    ' 1234.4 against 1234 shows "1,234" on both sides yet is marked ×.
                    strSQLi += "," & If(myReader("tb1_H0011") + 0 = myReader("tb1_H0251") + 0, "'○'", "'×'") '正誤01
                    '項目2
                    strSQLi += ",'" & "EHB1222" & "'" 'ERRCD02
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb1_H0012") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb1_H0253") + 0) & "'"
                    strSQLi += "," & If(myReader("tb1_H0012") + 0 = myReader("tb1_H0253") + 0, "'○'", "'×'") '正誤02
                    '項目3
                    strSQLi += ",'" & "EHB1223" & "'" 'ERRCD03
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb1_H0014") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb1_H0304") + 0) & "'"
                    ' Slots 3, 6, 9, 12 and 15 use >= instead of =. Left 500 against right 480
                    ' gives ○, and 480 against 500 gives ×.
                    strSQLi += "," & If(myReader("tb1_H0014") + 0 >= myReader("tb1_H0304") + 0, "'○'", "'×'") '正誤03
                    '項目4
                    strSQLi += ",'" & "EHB1226" & "'" 'ERRCD04
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb2_H0311") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb2_H0831") + 0) & "'"
                    strSQLi += "," & If(myReader("tb2_H0311") + 0 = myReader("tb2_H0831") + 0, "'○'", "'×'") '正誤04
                    '項目5
                    strSQLi += ",'" & "EHB1227" & "'" 'ERRCD05
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb2_H0312") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb2_H0833") + 0) & "'"
                    strSQLi += "," & If(myReader("tb2_H0312") + 0 = myReader("tb2_H0833") + 0, "'○'", "'×'") '正誤05
                    '項目6
                    strSQLi += ",'" & "EHB1228" & "'" 'ERRCD06
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb2_H0314") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb2_H0324") + 0) & "'"
                    strSQLi += "," & If(myReader("tb2_H0314") + 0 >= myReader("tb2_H0324") + 0, "'○'", "'×'") '正誤06
                    '項目7
                    strSQLi += ",'" & "EHB1231" & "'" 'ERRCD07
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb3_H0401") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb3_H0911") + 0) & "'"
                    strSQLi += "," & If(myReader("tb3_H0401") + 0 = myReader("tb3_H0911") + 0, "'○'", "'×'") '正誤07
                    '項目8
                    strSQLi += ",'" & "EHB1232" & "'" 'ERRCD08
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb3_H0402") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb3_H0913") + 0) & "'"
                    strSQLi += "," & If(myReader("tb3_H0402") + 0 = myReader("tb3_H0913") + 0, "'○'", "'×'") '正誤08
                    '項目9
                    strSQLi += ",'" & "EHB1233" & "'" 'ERRCD09
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb3_H0404") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb3_H0414") + 0) & "'"
                    strSQLi += "," & If(myReader("tb3_H0404") + 0 >= myReader("tb3_H0414") + 0, "'○'", "'×'") '正誤09
                    '項目10
                    strSQLi += ",'" & "EHB1236" & "'" 'ERRCD10
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb4_H0491") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb4_H0991") + 0) & "'"
                    strSQLi += "," & If(myReader("tb4_H0491") + 0 = myReader("tb4_H0991") + 0, "'○'", "'×'") '正誤10
                    '項目11
                    strSQLi += ",'" & "EHB1237" & "'" 'ERRCD11
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb4_H0492") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb4_H0993") + 0) & "'"
                    strSQLi += "," & If(myReader("tb4_H0492") + 0 = myReader("tb4_H0993") + 0, "'○'", "'×'") '正誤11
                    '項目12
                    strSQLi += ",'" & "EHB1238" & "'" 'ERRCD12
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb4_H0494") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb4_H0504") + 0) & "'"
                    strSQLi += "," & If(myReader("tb4_H0494") + 0 >= myReader("tb4_H0504") + 0, "'○'", "'×'") '正誤12
                    '項目13
                    strSQLi += ",'" & "EHB1241" & "'" 'ERRCD13
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb5_H1001") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb5_H1251") + 0) & "'"
                    strSQLi += "," & If(myReader("tb5_H1001") + 0 = myReader("tb5_H1251") + 0, "'○'", "'×'") '正誤13
                    '項目14
                    strSQLi += ",'" & "EHB1242" & "'" 'ERRCD14
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb5_H1002") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb5_H1253") + 0) & "'"
                    strSQLi += "," & If(myReader("tb5_H1002") + 0 = myReader("tb5_H1253") + 0, "'○'", "'×'") '正誤14
                    '項目15
                    strSQLi += ",'" & "EHB1243" & "'" 'ERRCD15
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb5_H1004") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb5_H1014") + 0) & "'"
                    strSQLi += "," & If(myReader("tb5_H1004") + 0 >= myReader("tb5_H1014") + 0, "'○'", "'×'") '正誤15
                    strSQLi += ");"
                    ' Each record is written by its own ExecuteSql call as soon as it is read.
                    dbj.ExecuteSql(strSQLi)
                Loop
            End If
            ' True is reached both when rows were written and when the query matched nothing.
            ' Failures always throw instead of returning False.
            HT012CHK31 = True
        Catch ex As Exception
            Throw New Exception("HT012CHK31 " + ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Check set 32 uses the same record selection as HT012CHK31 but only two checks, each
    ''' comparing a HENKT12 column against a HENKT125 column with &gt;=. The joins to HENKT122,
    ''' HENKT123 and HENKT124 are still required, so a record missing from any of them produces no
    ''' row even though none of their columns are read.
    ''' </summary>
    Public Function HT012CHK32(ByVal g選択 As Integer) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        HT012CHK32 = False
        Dim strSQL As String = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.H0098 as tb1_H0098"
        strSQL += ",tb1.H0118 as tb1_H0118"
        strSQL += ",tb5.H1063 as tb5_H1063"
        strSQL += ",tb5.H1073 as tb5_H1073"
        strSQL += " from HENKT12 as tb1"
        strSQL += " inner join HENKT122 as tb2 on tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL += " inner join HENKT123 as tb3 on tb1.TUKI =  tb3.TUKI and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSQL += " inner join HENKT124 as tb4 on tb1.TUKI =  tb4.TUKI and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        strSQL += " inner join HENKT125 as tb5 on tb1.TUKI =  tb5.TUKI and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        ' Same filter as in HT012CHK31, including the empty result for g選択 values other than 0 and
        ' 1.
        strSQL += " " & " where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and " & " (" & "( " & g選択.ToString() & " = 0 " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") or ( " & g選択.ToString() & "= 1 " & " and " & "  (select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1)) and tb1.TUKI = tb2.TUKI " & " and " & " tb1.TUKI = tb3.TUKI " & " and " & " tb1.TUKI = tb4.TUKI " & " and " & " tb1.TUKI = tb5.TUKI " & " and " & " tb1.TCD = tb2.TCD " & " and " & " tb1.TCD = tb3.TCD " & " and " & " tb1.TCD = tb4.TCD " & " and " & " tb1.TCD = tb5.TCD " & " and " & " tb1.HCD = tb2.HCD " & " and " & " tb1.HCD = tb3.HCD " & " and " & " tb1.HCD = tb4.HCD " & " and " & " tb1.HCD = tb5.HCD"
        Try
            myReader = dbj.ExecuteSql2(strSQL)
            If myReader.HasRows = True Then
                '対象データがある場合
                Dim strSQLi As String
                Do While myReader.Read
                    '差異
                    strSQLi = "insert into HJERRW("
                    strSQLi += "  NENDO"
                    strSQLi += " ,TUKI"
                    strSQLi += " ,TCD"
                    strSQLi += " ,HCD"
                    strSQLi += " ,KBN"
                    strSQLi += " ,様式"
                    strSQLi += " ,ERRCD01"
                    strSQLi += " ,左辺01"
                    strSQLi += " ,右辺01"
                    strSQLi += " ,正誤01"
                    strSQLi += " ,ERRCD02"
                    strSQLi += " ,左辺02"
                    strSQLi += " ,右辺02"
                    strSQLi += " ,正誤02"
                    strSQLi += ")"
                    strSQLi += " values("
                    strSQLi += " '" & Replace(myReader("tb1_NENDO"), "'", "''") & "'"
                    strSQLi += ",'" & Replace(myReader("tb1_TUKI"), "'", "''") & "'"
                    strSQLi += "," & myReader("tb1_TCD").ToString()
                    strSQLi += "," & myReader("tb1_HCD").ToString()
                    ' KBN 32 with its own 様式 text. Only slots 01 and 02 are filled: the 項目 numbers
                    ' in the comments count checks across the three methods, so 項目16 goes into
                    ' ERRCD01 and 項目17 into ERRCD02. Slots 03 onward get whatever default the
                    ' table defines, and HJERR作 skips a slot only when its ERRCD is null.
                    strSQLi += "," & "32" 'KBN"
                    strSQLi += "," & "'別添１－２（２）'" '様式
                    '項目16
                    strSQLi += ",'" & "EHB1246" & "'" 'ERRCD16
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb1_H0098") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb5_H1063") + 0) & "'"
                    ' Both checks here pass when the HENKT12 value is at least the HENKT125 value.
                    ' For example, 100 against 100 gives ○, and 99 against 100 gives ×.
                    strSQLi += "," & If(myReader("tb1_H0098") + 0 >= myReader("tb5_H1063") + 0, "'○'", "'×'") '正誤16
                    '項目17
                    strSQLi += ",'" & "EHB1247" & "'" 'ERRCD17
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb1_H0118") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb5_H1073") + 0) & "'"
                    strSQLi += "," & If(myReader("tb1_H0118") + 0 >= myReader("tb5_H1073") + 0, "'○'", "'×'") '正誤17
                    strSQLi += ");"
                    dbj.ExecuteSql(strSQLi)
                Loop
            End If
            HT012CHK32 = True
        Catch ex As Exception
            Throw New Exception("HT012CHK32 " + ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Check set 33 uses the same selection again and writes ten checks into slots 01 to 10. Each
    ''' check pairs two columns from the same joined table and requires exact equality.
    ''' </summary>
    Public Function HT012CHK33(ByVal g選択 As Integer) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        HT012CHK33 = False
        Dim strSQL As String = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.H0231 as tb1_H0231"
        strSQL += ",tb1.H0301 as tb1_H0301"
        strSQL += ",tb1.H0233 as tb1_H0233"
        strSQL += ",tb1.H0302 as tb1_H0302"
        strSQL += ",tb2.H0811 as tb2_H0811"
        strSQL += ",tb2.H0321 as tb2_H0321"
        strSQL += ",tb2.H0813 as tb2_H0813"
        strSQL += ",tb2.H0322 as tb2_H0322"
        strSQL += ",tb3.H0891 as tb3_H0891"
        strSQL += ",tb3.H0411 as tb3_H0411"
        strSQL += ",tb3.H0893 as tb3_H0893"
        strSQL += ",tb3.H0412 as tb3_H0412"
        strSQL += ",tb4.H0971 as tb4_H0971"
        strSQL += ",tb4.H0501 as tb4_H0501"
        strSQL += ",tb4.H0973 as tb4_H0973"
        strSQL += ",tb4.H0502 as tb4_H0502"
        strSQL += ",tb5.H1231 as tb5_H1231"
        strSQL += ",tb5.H1011 as tb5_H1011"
        strSQL += ",tb5.H1233 as tb5_H1233"
        strSQL += ",tb5.H1012 as tb5_H1012"
        strSQL += " from HENKT12 as tb1"
        strSQL += " inner join HENKT122 as tb2 on tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL += " inner join HENKT123 as tb3 on tb1.TUKI =  tb3.TUKI and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSQL += " inner join HENKT124 as tb4 on tb1.TUKI =  tb4.TUKI and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        strSQL += " inner join HENKT125 as tb5 on tb1.TUKI =  tb5.TUKI and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        strSQL += " " & " where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and " & " (" & "( " & g選択.ToString() & " = 0 " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") or ( " & g選択.ToString() & "= 1 " & " and " & "  (select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1)) and tb1.TUKI = tb2.TUKI " & " and " & " tb1.TUKI = tb3.TUKI " & " and " & " tb1.TUKI = tb4.TUKI " & " and " & " tb1.TUKI = tb5.TUKI " & " and " & " tb1.TCD = tb2.TCD " & " and " & " tb1.TCD = tb3.TCD " & " and " & " tb1.TCD = tb4.TCD " & " and " & " tb1.TCD = tb5.TCD " & " and " & " tb1.HCD = tb2.HCD " & " and " & " tb1.HCD = tb3.HCD " & " and " & " tb1.HCD = tb4.HCD " & " and " & " tb1.HCD = tb5.HCD"
        Try
            myReader = dbj.ExecuteSql2(strSQL)
            If myReader.HasRows = True Then
                '対象データがある場合
                Dim strSQLi As String
                Do While myReader.Read
                    '差異
                    strSQLi = "insert into HJERRW("
                    strSQLi += "  NENDO"
                    strSQLi += " ,TUKI"
                    strSQLi += " ,TCD"
                    strSQLi += " ,HCD"
                    strSQLi += " ,KBN"
                    strSQLi += " ,様式"
                    strSQLi += " ,ERRCD01"
                    strSQLi += " ,左辺01"
                    strSQLi += " ,右辺01"
                    strSQLi += " ,正誤01"
                    strSQLi += " ,ERRCD02"
                    strSQLi += " ,左辺02"
                    strSQLi += " ,右辺02"
                    strSQLi += " ,正誤02"
                    strSQLi += " ,ERRCD03"
                    strSQLi += " ,左辺03"
                    strSQLi += " ,右辺03"
                    strSQLi += " ,正誤03"
                    strSQLi += " ,ERRCD04"
                    strSQLi += " ,左辺04"
                    strSQLi += " ,右辺04"
                    strSQLi += " ,正誤04"
                    strSQLi += " ,ERRCD05"
                    strSQLi += " ,左辺05"
                    strSQLi += " ,右辺05"
                    strSQLi += " ,正誤05"
                    strSQLi += " ,ERRCD06"
                    strSQLi += " ,左辺06"
                    strSQLi += " ,右辺06"
                    strSQLi += " ,正誤06"
                    strSQLi += " ,ERRCD07"
                    strSQLi += " ,左辺07"
                    strSQLi += " ,右辺07"
                    strSQLi += " ,正誤07"
                    strSQLi += " ,ERRCD08"
                    strSQLi += " ,左辺08"
                    strSQLi += " ,右辺08"
                    strSQLi += " ,正誤08"
                    strSQLi += " ,ERRCD09"
                    strSQLi += " ,左辺09"
                    strSQLi += " ,右辺09"
                    strSQLi += " ,正誤09"
                    strSQLi += " ,ERRCD10"
                    strSQLi += " ,左辺10"
                    strSQLi += " ,右辺10"
                    strSQLi += " ,正誤10"
                    strSQLi += ")"
                    strSQLi += " values("
                    strSQLi += " '" & Replace(myReader("tb1_NENDO"), "'", "''") & "'"
                    strSQLi += ",'" & Replace(myReader("tb1_TUKI"), "'", "''") & "'"
                    strSQLi += "," & myReader("tb1_TCD").ToString()
                    strSQLi += "," & myReader("tb1_HCD").ToString()
                    ' KBN 33 and its 様式 text. As in HT012CHK32, the 項目 numbers continue from the
                    ' other methods, so 項目18 fills slot 01 and 項目27 fills slot 10.
                    strSQLi += "," & "33" 'KBN"
                    strSQLi += "," & "'別添１－２（３）'" '様式
                    '項目18
                    strSQLi += ",'" & "EHB1224" & "'" 'ERRCD18
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb1_H0231") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb1_H0301") + 0) & "'"
                    ' Every check in this set uses =, so any difference gives ×, including a
                    ' fraction that the formatting hides.
                    strSQLi += "," & If(myReader("tb1_H0231") + 0 = myReader("tb1_H0301") + 0, "'○'", "'×'") '正誤18
                    '項目19
                    strSQLi += ",'" & "EHB1225" & "'" 'ERRCD19
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb1_H0233") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb1_H0302") + 0) & "'"
                    strSQLi += "," & If(myReader("tb1_H0233") + 0 = myReader("tb1_H0302") + 0, "'○'", "'×'") '正誤19
                    '項目20
                    strSQLi += ",'" & "EHB1229" & "'" 'ERRCD20
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb2_H0811") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb2_H0321") + 0) & "'"
                    strSQLi += "," & If(myReader("tb2_H0811") + 0 = myReader("tb2_H0321") + 0, "'○'", "'×'") '正誤20
                    '項目21
                    strSQLi += ",'" & "EHB1230" & "'" 'ERRCD21
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb2_H0813") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb2_H0322") + 0) & "'"
                    strSQLi += "," & If(myReader("tb2_H0813") + 0 = myReader("tb2_H0322") + 0, "'○'", "'×'") '正誤21
                    '項目22
                    strSQLi += ",'" & "EHB1234" & "'" 'ERRCD22
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb3_H0891") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb3_H0411") + 0) & "'"
                    strSQLi += "," & If(myReader("tb3_H0891") + 0 = myReader("tb3_H0411") + 0, "'○'", "'×'") '正誤22
                    '項目23
                    strSQLi += ",'" & "EHB1235" & "'" 'ERRCD23
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb3_H0893") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb3_H0412") + 0) & "'"
                    strSQLi += "," & If(myReader("tb3_H0893") + 0 = myReader("tb3_H0412") + 0, "'○'", "'×'") '正誤23
                    '項目24
                    strSQLi += ",'" & "EHB1239" & "'" 'ERRCD24
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb4_H0971") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb4_H0501") + 0) & "'"
                    strSQLi += "," & If(myReader("tb4_H0971") + 0 = myReader("tb4_H0501") + 0, "'○'", "'×'") '正誤24
                    '項目25
                    strSQLi += ",'" & "EHB1240" & "'" 'ERRCD25
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb4_H0973") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb4_H0502") + 0) & "'"
                    strSQLi += "," & If(myReader("tb4_H0973") + 0 = myReader("tb4_H0502") + 0, "'○'", "'×'") '正誤25
                    '項目26
                    strSQLi += ",'" & "EHB1244" & "'" 'ERRCD26
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb5_H1231") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb5_H1011") + 0) & "'"
                    strSQLi += "," & If(myReader("tb5_H1231") + 0 = myReader("tb5_H1011") + 0, "'○'", "'×'") '正誤26
                    '項目27
                    strSQLi += ",'" & "EHB1245" & "'" 'ERRCD27
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb5_H1233") + 0) & "'"
                    strSQLi += ",'" & String.Format("{0:###,###,###,##0}", myReader("tb5_H1012") + 0) & "'"
                    strSQLi += "," & If(myReader("tb5_H1233") + 0 = myReader("tb5_H1012") + 0, "'○'", "'×'") '正誤27
                    strSQLi += ");"
                    dbj.ExecuteSql(strSQLi)
                Loop
            End If
            HT012CHK33 = True
        Catch ex As Exception
            Throw New Exception("HT012CHK33 " + ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Removes every HJERR row whose 正誤 is exactly ○, leaving only the failed checks. The match
    ''' depends on the same ○ text that the check methods write into each slot.
    ''' </summary>
    Public Function HJEOK削() As Boolean
        Dim strSQL As String
        HJEOK削 = False
        strSQL = "  Delete From HJERR as tb1 "
        strSQL += " where tb1.正誤 = '○' "
        Try
            dbj.ExecuteSql(strSQL)
            HJEOK削 = True
        Catch ex As Exception
            Throw New Exception("HJEOK削 " + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Clears both HJERR and HJERRW in one call. The check methods and HJERR作 only ever add rows,
    ''' so this is the way to start from empty tables.
    ''' </summary>
    Public Function HJERRW削() As Boolean
        Dim strSQL As String
        HJERRW削 = False
        ' The two deletes are sent as one command text separated by semicolons. The driver behind
        ' dbj must therefore accept more than one statement per call.
        strSQL = " Delete From HJERR;"
        strSQL += " Delete From HJERRW;"
        Try
            dbj.ExecuteSql(strSQL)
            HJERRW削 = True
        Catch ex As Exception
            Throw New Exception("HJERRW削 " + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Clears only the work table HJERRW and keeps HJERR, so rows already moved into HJERR survive
    ''' while the check methods refill HJERRW.
    ''' </summary>
    Public Function HJERRW削2() As Boolean
        Dim strSQL As String
        HJERRW削2 = False
        strSQL = " Delete From HJERRW;"
        Try
            dbj.ExecuteSql(strSQL)
            HJERRW削2 = True
        Catch ex As Exception
            Throw New Exception("HJERRW削2 " + ex.Message, ex)
        End Try
    End Function
    Public Function HJERR作(ByVal g回数 As Integer) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        HJERR作 = False
        Try
            For I = 1 To g回数
                Dim strSQL As String
                Dim strSQLi As String
                strSQL = "select "
                strSQL += " tb1.NENDO as tb1_NENDO"
                strSQL += ",tb1.TUKI as tb1_TUKI"
                strSQL += ",tb1.TCD as tb1_TCD"
                strSQL += ",tb1.HCD as tb1_HCD"
                strSQL += ",tb1.KBN as tb1_KBN"
                ' The placeholder [tb2.NO] becomes the two-digit slot number and [tb2_NO] is
                ' removed. For I = 3 this line adds ",tb1.ERRCD03 as tb1_ERRCD", so the aliases
                ' carry no number and the loop body reads the same names on every pass.
                strSQL += ",tb1.ERRCD[tb2.NO] as tb1_ERRCD[tb2_NO]".Replace("[tb2.NO]", I.ToString("00")).Replace("[tb2_NO]", "")
                strSQL += ",tb1.様式 as tb1_様式"
                strSQL += ",tb1.左辺[tb2.NO] as tb1_左辺[tb2_NO]".Replace("[tb2.NO]", I.ToString("00")).Replace("[tb2_NO]", "")
                strSQL += ",tb1.右辺[tb2.NO] as tb1_右辺[tb2_NO]".Replace("[tb2.NO]", I.ToString("00")).Replace("[tb2_NO]", "")
                strSQL += ",tb1.正誤[tb2.NO] as tb1_正誤[tb2_NO]".Replace("[tb2.NO]", I.ToString("00")).Replace("[tb2_NO]", "")
                strSQL += " from HJERRW as tb1"
                ' A fresh reader is opened for each slot. It is disposed at the end of the pass
                ' before the next query replaces it.
                myReader = dbj.ExecuteSql2(strSQL)
                If myReader.HasRows = True Then
                    '複数データがある場合
                    Do While myReader.Read
                        If IsDBNull(myReader("tb1_ERRCD")) Then Continue Do '使わない枠（ｴﾗｰｺｰﾄﾞなし）は書かない
                        strSQLi = "insert into HJERR("
                        strSQLi += "  NENDO"
                        strSQLi += " ,TUKI"
                        strSQLi += " ,TCD"
                        strSQLi += " ,HCD"
                        strSQLi += " ,KBN"
                        strSQLi += " ,ERRCD"
                        strSQLi += " ,様式"
                        strSQLi += " ,対象項目"
                        strSQLi += " ,ﾁｪｯｸ内容"
                        strSQLi += " ,左辺"
                        strSQLi += " ,右辺"
                        strSQLi += " ,正誤"
                        strSQLi += ")"
                        strSQLi += " values("
                        strSQLi += " '" & Replace(myReader("tb1_NENDO"), "'", "''") & "'"
                        ' TUKI alone gets a null check: a null TUKI is written as SQL null rather
                        ' than as quoted text. NENDO, TCD, HCD and KBN are copied as read.
                        strSQLi += "," + IIf(IsDBNull(myReader("tb1_TUKI")), "null", "'" & Replace(myReader("tb1_TUKI").ToString(), "'", "''") & "'")
                        strSQLi += "," & myReader("tb1_TCD").ToString()
                        strSQLi += "," & myReader("tb1_HCD").ToString()
                        strSQLi += "," & myReader("tb1_KBN").ToString()
                        strSQLi += ",'" & Replace(myReader("tb1_ERRCD"), "'", "''") & "'"
                        strSQLi += ",'" & Replace(myReader("tb1_様式"), "'", "''") & "'"
                        ' Two extra lookups per written row fetch 対象項目 and ﾁｪｯｸ内容 from HJERRMST
                        ' for this ERRCD with LEVEL 00 and NENDO gﾈﾝﾄﾞ. Refer reads only the first
                        ' match and returns "" when none exists, or "0" if the schema reports the
                        ' column as non-text. The result is quoted again with apostrophes doubled.
                        strSQLi += ",'" & Replace(Refer("HJERRMST", "対象項目", "ERRCD = '" & Replace(myReader("tb1_ERRCD"), "'", "''") & "'" & " And " & "LEVEL" & " = " & "00" & " And " & "NENDO" & " = " & "'" & gﾈﾝﾄﾞ & "'"), "'", "''") & "'"  '正
                        strSQLi += ",'" & Replace(Refer("HJERRMST", "ﾁｪｯｸ内容", "ERRCD = '" & Replace(myReader("tb1_ERRCD"), "'", "''") & "'" & " And " & "LEVEL" & " = " & "00" & " And " & "NENDO" & " = " & "'" & gﾈﾝﾄﾞ & "'"), "'", "''") & "'"  '正
                        strSQLi += ",'" & Replace(myReader("tb1_左辺"), "'", "''") & "'"
                        strSQLi += ",'" & Replace(myReader("tb1_右辺"), "'", "''") & "'"
                        strSQLi += ",'" & Replace(myReader("tb1_正誤"), "'", "''") & "'"
                        strSQLi += ");"
                        dbj.ExecuteSql(strSQLi)
                    Loop
                End If
                ' Disposed on every pass because myReader is reused for the next slot's query.
                myReader.Dispose()
            Next
            HJERR作 = True
        Catch ex As Exception
            Throw New Exception("HJERR作 " + ex.Message, ex)
        Finally
            ' Covers a reader left open when an error breaks out of a pass. After a normal finish
            ' this is the last reader, already disposed once.
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Deletes HJERR rows whose TCD and HCD pair has SEL = 0 in 保険者選択, joined through DELETE ...
    ''' USING. Pairs that do not appear in 保険者選択 at all are kept.
    ''' </summary>
    Public Function HJERR削() As Boolean
        Dim strSQL As String
        HJERR削 = False
        strSQL = "  Delete From HJERR as tb1 "
        strSQL += "  Using 保険者選択 as tb2 "
        strSQL += " Where tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL += "   and  tb2.SEL = 0"
        Try
            dbj.ExecuteSql(strSQL)
            HJERR削 = True
        Catch ex As Exception
            Throw New Exception("HJERR削 " + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns the first row's pItem from pTable as a string, filtered by the optional WHERE text
    ''' pCond. A null value or no row becomes "0" when the item is judged numeric and "" otherwise.
    ''' An item containing +, -, * or / is treated as an expression, aliased as item and judged
    ''' numeric; otherwise the column type is looked up in dbj's schema.
    ''' </summary>
    Public Function Refer(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As String
        Refer = ""
        Dim cb1Ckd As Boolean = False
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim dt As New DataTable
        Dim strType As String
        Dim num As Boolean = False
        ' Any of these characters counts, so a column name that itself contains a hyphen also
        ' takes the expression path.
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            cb1Ckd = True
            num = True
            pItem += " as item"
        End If
        ' For example, pTable "HJERRMST", pItem "対象項目" and pCond "ERRCD = 'X'" give "SELECT 対象項目
        ' FROM HJERRMST Where ERRCD = 'X';". pCond is used as raw SQL text, so callers quote and
        ' escape their own values.
        strSQL = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            strSQL += " Where " & pCond
        End If
        strSQL += ";"
        Try
            If cb1Ckd = False Then
                ' Schema rows are matched on the lowercased table name and a lowercased pItem. If
                ' no COLUMN_NAME equals pItem in lower case, num stays False and an empty result
                ' is returned as "".
                dt = dbj.GetSchema(pTable.ToLower)
                For i As Integer = 0 To dt.Rows.Count - 1
                    If dt.Rows(i)("COLUMN_NAME").ToString = pItem.ToLower Then
                        strType = dt.Rows(i)("TYPE_NAME")
                        ' A type name containing char, date or time counts as text. Any other
                        ' type, such as numeric or integer, counts as a number, and an empty
                        ' result then becomes "0".
                        If strType.IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 _
                                Or strType.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 _
                                Or strType.IndexOf("date", StringComparison.OrdinalIgnoreCase) >= 0 _
                                Or strType.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 _
                                Or strType.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 Then
                            num = False
                        Else
                            num = True
                        End If
                        Exit For
                    End If
                Next
            End If
            myReader = dbj.ExecuteSql2(strSQL)
            If myReader.HasRows = True Then
                myReader.Read()
                If cb1Ckd = True Then
                    ' Only the first row is read; any further matches are ignored.
                    Refer = GetValue(myReader, "item", num)
                Else
                    Refer = GetValue(myReader, pItem, num)
                End If
            Else
                ' No row at all gives the same default as a null value.
                If num = True Then
                    Refer = "0"
                Else
                    Refer = ""
                End If
            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Refer " + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns the first column of the first row as a Decimal, or 0 when no row matches. The value
    ''' is converted implicitly, so a null or non-numeric value fails and comes back as an exception
    ''' prefixed "Refer2 ".
    ''' </summary>
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As Decimal
        Refer2 = 0
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim dt As New DataTable
        Dim cb1Ckd As Boolean = False
        ' The alias added for expressions does not affect the read, which uses column index 0.
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            cb1Ckd = True
            pItem += " as item"
        End If
        strSQL = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            strSQL += " Where " & pCond
        End If
        strSQL += ";"
        Try
            myReader = dbj.ExecuteSql2(strSQL)
            If myReader.HasRows = True Then
                myReader.Read()
                Refer2 = myReader(0)
            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Refer2 " + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Sums pItem over the matching rows. It calls Connect and Disconnect on its own separate
    ''' connection around the query. An aggregate with no GROUP BY always returns one row, so HasRows is true
    ''' even when nothing matches, and the value read is then null, not 0.
    ''' </summary>
    Public Function Refer3(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As Decimal
        Refer3 = 0
        Dim myReader As OdbcDataReader = Nothing
        ' A new OdbcDbIf is created on every call and connected with its default settings,
        ' regardless of gBack. So this query does not run on dbj and works whether or not Open has
        ' been called.
        Dim dbFB As New OdbcDbIf
        Dim strSQL As String = ""
        Dim dt As New DataTable
        Dim cb1Ckd As Boolean = False
        ' For example, pTable "HENKT12", pItem "H0011" and pCond "TCD = 1" give "SELECT sum(H0011)
        ' as item FROM HENKT12 Where TCD = 1;".
        pItem = "sum(" & pItem & ") as item"
        strSQL = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            strSQL += " Where " & pCond
        End If
        strSQL += ";"
        Try
            '2個目オープン
            dbFB.Connect()
            myReader = dbFB.ExecuteSql2(strSQL)
            If myReader.HasRows = True Then
                myReader.Read()
                ' A null sum leaves the result at 0, so no matching rows and a true total of zero
                ' both return 0.
                If Not IsDBNull(myReader(0)) Then Refer3 = myReader(0)
            End If
        Catch ex As Exception
            Throw New Exception("Refer3 " + ex.Message, ex)
        Finally
            If Not myReader Is Nothing Then myReader.Dispose()
            ' Disconnect runs in Finally even when Connect or the query failed.
            dbFB.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Returns the largest pItem among the matching rows, using its own OdbcDbIf connection like
    ''' Refer3. With no match, max is null and 0 is returned, so the caller cannot tell that case
    ''' from a real maximum of 0.
    ''' </summary>
    Public Function Last(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As Decimal
        Last = 0
        Dim myReader As OdbcDataReader = Nothing
        Dim dbFB As New OdbcDbIf
        Dim strSQL As String = ""
        Dim dt As New DataTable
        Dim cb1Ckd As Boolean = False
        ' For example, pItem "NO" becomes "max(NO) as item". An expression such as "A+B" is
        ' wrapped whole, giving max(A+B).
        pItem = "max(" & pItem & ") as item"
        strSQL = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            strSQL += " Where " & pCond
        End If
        strSQL += ";"
        Try
            '2個目オープン
            dbFB.Connect()
            myReader = dbFB.ExecuteSql2(strSQL)
            If myReader.HasRows = True Then
                myReader.Read()
                If Not IsDBNull(myReader(0)) Then Last = myReader(0)
            End If
        Catch ex As Exception
            Throw New Exception("Refer3 " + ex.Message, ex)
        Finally
            If Not myReader Is Nothing Then myReader.Dispose()
            dbFB.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' String overload. pKbn 1 asks whether a row exists and returns True when the query returns
    ''' one. Any other pKbn asks the opposite and returns True when none does. So with a match, pKbn
    ''' 1 gives True and pKbn 0 gives False, and without a match the results swap.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As String, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        '4.
        Exist = False
        Dim strSQL As String = ""
        ' pData is quoted with apostrophes doubled, and pCond is appended after AND as given.
        strSQL = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = '" & Replace(pData, "'", "''") & "'"
        If pCond <> "" Then
            strSQL += " AND " & pCond
        End If
        strSQL += ";"
        Try
            Dim myReader As OdbcDataReader = dbj.ExecuteSql2(strSQL)
            If myReader.HasRows = True Then
                If pKbn = 1 Then
                    '正常
                    Exist = True
                Else
                    'エラー
                    Exist = False
                End If
            Else
                If pKbn = 1 Then
                    'エラー
                    Exist = False
                Else
                    '正常
                    Exist = True
                End If
            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Long overload with the same result rule as the string version, but pData is written
    ''' unquoted. For example, pItem "TCD" and pData 42 give "Where TCD = 42".
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Long, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        '4.
        Exist = False
        Dim strSQL As String = ""
        strSQL = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = " & pData
        If pCond <> "" Then
            strSQL += " AND " & pCond
        End If
        strSQL += ";"
        Try
            Dim myReader As OdbcDataReader = dbj.ExecuteSql2(strSQL)
            If myReader.HasRows = True Then
                If pKbn = 1 Then
                    '正常
                    Exist = True
                Else
                    'エラー
                    Exist = False
                End If
            Else
                If pKbn = 1 Then
                    'エラー
                    Exist = False
                Else
                    '正常
                    Exist = True
                End If
            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Decimal overload of the same check. The number is turned into text by VB's default
    ''' conversion for the current culture and written unquoted.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Decimal, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        '4.
        Exist = False
        Dim strSQL As String = ""
        strSQL = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = " & pData
        If pCond <> "" Then
            strSQL += " AND " & pCond
        End If
        strSQL += ";"
        Try
            Dim myReader As OdbcDataReader = dbj.ExecuteSql2(strSQL)
            If myReader.HasRows = True Then
                If pKbn = 1 Then
                    '正常
                    Exist = True
                Else
                    'エラー
                    Exist = False
                End If
            Else
                If pKbn = 1 Then
                    'エラー
                    Exist = False
                Else
                    '正常
                    Exist = True
                End If
            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Finds the GENGO row whose SDATE to EDATE range contains pDate and returns its GENGO text, a
    ''' space, and the year within that era. The range test compares text, so pDate must use the
    ''' same sortable format as SDATE and EDATE. If no row matches, it returns "".
    ''' </summary>
    Public Function GetWareki(ByVal pDate As String) As String
        Dim myReader As OdbcDataReader = Nothing
        Dim wstr As String
        GetWareki = ""
        Dim strSQL As String = ""
        strSQL = "SELECT * FROM GENGO Where SDATE <= '" & Replace(pDate, "'", "''") & "' AND EDATE >= '" & Replace(pDate, "'", "''") & "';"
        Try
            myReader = dbj.ExecuteSql2(strSQL)
            If myReader.HasRows = True Then
                myReader.Read()
                Dim gengo As String = (myReader("GENGO"))
                wstr = (myReader("SDATE"))
                wstr = wstr.Substring(0, 4)
                ' Year in era = year of pDate - year of SDATE + 1. An SDATE starting 2019 and a
                ' pDate starting 2021 give 3, and a date in the starting year gives 1. Both
                ' strings must begin with four digits or Int32.Parse throws.
                wstr = Int32.Parse(pDate.Substring(0, 4)) - Int32.Parse(wstr) + 1
                GetWareki = gengo & " " & wstr.ToString
            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("GetWareki " + ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Converts the other way through GENGO2. It finds the row whose SDATE to EDATE range contains
    ''' pDate as given and adds that row's ADDNEN to the two-digit year at the front of pDate. If no
    ''' row matches, it returns "".
    ''' </summary>
    Public Function GetSeireki(ByVal pDate As String) As String
        Dim myReader As OdbcDataReader = Nothing
        Dim wstr As String
        GetSeireki = ""
        Dim strSQL As String = ""
        strSQL = "SELECT * FROM GENGO2 Where SDATE <= '" & Replace(pDate, "'", "''") & "' AND EDATE >= '" & Replace(pDate, "'", "''") & "';"
        Try
            myReader = dbj.ExecuteSql2(strSQL)
            If myReader.HasRows = True Then
                myReader.Read()
                wstr = (myReader("ADDNEN"))
                ' With ADDNEN 2018 and pDate "030401", 3 + 2018 = 2021 and the rest is appended
                ' unchanged, giving "20210401". pDate must start with two digits or Int32.Parse
                ' throws.
                wstr = Int32.Parse(pDate.Substring(0, 2)) + Int32.Parse(wstr)
                GetSeireki = wstr.ToString & pDate.Substring(2)
            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("GetSeireki " + ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Deletes HJERR rows whose ERRCD is an empty string. Rows with a null ERRCD do not satisfy =
    ''' '' and stay.
    ''' </summary>
    Public Function ERRCD削() As Boolean
        Dim strSQL As String
        ERRCD削 = False
        strSQL = "  Delete From HJERR as tb1 "
        strSQL += " where tb1.ERRCD = '' "
        Try
            dbj.ExecuteSql(strSQL)
            ERRCD削 = True
        Catch ex As Exception
            Throw New Exception("ERRCD削 " + ex.Message, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Reads column strName from the reader's current row as text. A null becomes "0" when pNum is
    ''' True and "" otherwise. Any other value uses its ToString, which follows the current culture
    ''' for numbers and dates.
    ''' </summary>
    Public Function GetValue(ByVal myReader As OdbcDataReader, ByVal strName As String, ByVal pNum As Boolean) As String
        Dim intIndex As Integer      '//データのインデックスを取得します
        Dim str As String
        GetValue = ""

        ' A name that is not in the result set makes GetOrdinal throw, so the caller's alias must
        ' match exactly, as "item" does in Refer.
        intIndex = myReader.GetOrdinal(strName)

        '//列の値がNULLであるかを調べます
        If myReader.IsDBNull(intIndex) Then
            If pNum = True Then
                str = "0"
            Else
                str = ""
            End If
        Else
            str = myReader.GetValue(intIndex).ToString
        End If
        GetValue = str
    End Function

End Class
