' Two work-table routines that run against the JISY07WK table through the shared db helper,
' building SQL by string concatenation. J060113Z更21 copies qualifying JISY08F21F rows into
' JISY07WK, storing each with DIV+30 and filling the count columns from Refer2 lookups on
' JISY08KF721 for both the DIV and DIV+30 rows. J060113更ST then reads every JISY07WK row, ranked
' within each HCD by J0041SORT descending. It rewrites DIV as 1, 2, 3… within each TCD/HCD group,
' so run after the copy it replaces the +30 numbers. Both return True only after every row is
' processed and wrap any error in a new exception prefixed with the method name.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Web.HttpContext
Imports System.Web.UI.Page

Partial Public Class ClsKousin

#Region "帳票作成"


#Region "SQLからKSKマスタにコピー"
    ''' <summary>
    ''' WKのDIVを保険者ごとに振り直す
    ''' </summary>
    Public Function J060113更ST() As Boolean
        ' The reader is opened inside Try and disposed in Finally, so it is released whether the
        ' loop finishes or an update throws.
        Dim dr As Odbc.OdbcDataReader = Nothing
        J060113更ST = False

        Dim strSQL As String
        Dim strSQLU As String
        Dim wTCD As Integer
        Dim wHCD As Integer
        Dim wDIV As Integer

        ' Starting both keys at 0 makes the first row open a new group; even a row with TCD 0 and
        ' HCD 0 gets DIV 0+1 = 1, so numbering always starts at 1.
        wTCD = 0
        wHCD = 0
        wDIV = 0
        'WK読込み
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0002 as tb1_J0002"
        strSQL += ",tb1.J0003 as tb1_J0003"
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0040 as tb1_J0040"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0044 as tb1_J0044"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += ",tb1.J0341 as tb1_J0341"
        strSQL += ",tb1.J0345 as tb1_J0345"
        strSQL += ",tb1.J0641 as tb1_J0641"
        strSQL += ",tb1.J0645 as tb1_J0645"
        strSQL += ",tb1.J0041SORT as tb1_J0041SORT"
        strSQL += " from JISY07WK as tb1"
        ' The new DIV numbers follow this order: within an HCD, the highest J0041SORT gets 1, and
        ' ties fall back to J0001.
        strSQL += " order by tb1.HCD,tb1.J0041SORT desc,tb1.J0001;"

        'SQL実行
        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                Do While dr.Read() = True
                    ' Example: rows (TCD 13, HCD 301) with J0041SORT 50, 20, 20 get DIV 1, 2, 3,
                    ' and the next row with HCD 302 resets to 1.
                    If wTCD <> dr("tb1_TCD") Or wHCD <> dr("tb1_HCD") Then
                        wTCD = dr("tb1_TCD")
                        wHCD = dr("tb1_HCD")
                        wDIV = 1
                    Else
                        wDIV = wDIV + 1
                    End If
                    strSQLU = "UPDATE JISY07WK SET "
                    strSQLU += " DIV =  " & wDIV
                    ' Each row is located by its CHKKEY, so rows sharing a CHKKEY all end up with
                    ' the last number written.
                    strSQLU += " where CHKKEY ='" & SqlText(dr("tb1_CHKKEY")) & "';"
                    db.ExecuteSql(strSQLU)
                Loop
            End If
            ' Reached only after every row is updated; any failure is rethrown with the method
            ' name, so the routine never returns False.
            J060113更ST = True
        Catch ex As Exception
            Throw New Exception("J060113更ST " + ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function
#End Region
    ''' <summary>
    '''  JISY08F21FよりWKにコピー
    ''' </summary>
    ''' <param name="gikbn1">議案書区分</param>
    Public Function J060113Z更21(gikbn1 As Integer) As Boolean

        ' The reader is disposed in Finally on success and on error alike.
        Dim dr As Odbc.OdbcDataReader = Nothing
        J060113Z更21 = False

        Dim strSQL As String
        Dim strSQLU As String
        'JISY08F21F読込み
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0002 as tb1_J0002"
        strSQL += ",tb1.J0003 as tb1_J0003"
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0010 as tb1_J0010"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0014 as tb1_J0014"
        ' The WHERE clause appended next keeps rows for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. With gikbn1 = 0
        ' it keeps only HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; with gikbn1 = 1 it keeps every HCD whose 保険者マスタ SEL is
        ' 1; any other value selects nothing. It further requires non-empty J0010, HCD 300–887 and
        ' DIV 1–30. J0011 must be non-zero either on this row or on its DIV+30 companion row.
        strSQL += " from JISY08F21F as tb1"
        ' 議案書区分：2013/11/12
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                        & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                        & " and   " & gikbn1.ToString _
                        & " = 0)" _
                        & " or ( (select SEL from 保険者マスタ where " _
                        & " TCD = tb1.TCD " _
                        & " and  HCD = tb1.HCD)  = 1 " _
                        & " and   " & gikbn1.ToString _
                        & "= 1)) " _
                        & " and  tb1.J0010<>'' " _
                        & " and  tb1.HCD between 300 and 887 " _
                        & " and  tb1.DIV between 01 and 30 " _
                        & " and  (tb1.J0011<>0  or " _
                        & " ( (select J0011 from JISY08F21F where " _
                        & " NENDO = tb1.NENDO " _
                        & " and  TCD = tb1.TCD " _
                        & " and  HCD = tb1.HCD " _
                        & " and  DIV = tb1.DIV+30) " _
                        & "<>0)) "
        'SQL実行
        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                Do While dr.Read() = True
                    strSQLU = "insert into JISY07WK("
                    strSQLU += "  NENDO"
                    strSQLU += " ,TUKI"
                    strSQLU += " ,TCD"
                    strSQLU += " ,HCD"
                    strSQLU += " ,DIV"
                    strSQLU += " ,CHKKEY"
                    strSQLU += " ,J0001"
                    strSQLU += " ,J0002"
                    strSQLU += " ,J0003"
                    strSQLU += " ,J0004"
                    strSQLU += " ,J0040"
                    strSQLU += " ,J0041"
                    strSQLU += " ,J0042"
                    strSQLU += " ,J0044"
                    strSQLU += " ,J0045"
                    strSQLU += " ,J0341"
                    strSQLU += " ,J0345"
                    strSQLU += " ,J0641"
                    strSQLU += " ,J0645"
                    strSQLU += " ,J0041SORT"
                    strSQLU += ")"
                    strSQLU += " values("
                    strSQLU += " '" & SqlText(dr("tb1_NENDO")) & "'"
                    ' A null TUKI is written as SQL null; any other value is quoted.
                    strSQLU += "," & IIf(IsDBNull(dr("tb1_TUKI")) = True, "null", "'" & SqlText(dr("tb1_TUKI")) & "'")
                    strSQLU += "," & dr("tb1_TCD").ToString ': 2014/03/19
                    ' HCD is copied as-is. The DIV and CHKKEY that follow store DIV+30: DIV 5
                    ' becomes '35', and CHKKEY keeps its first 15 characters then appends 35. A
                    ' CHKKEY shorter than 15 characters makes Substring throw, which is rethrown
                    ' below.
                    strSQLU += "," & dr("tb1_HCD").ToString ': 2014/03/19
                    '2014/02/18 (+30追加)
                    strSQLU += ",'" & dr("tb1_DIV") + 30 & "'"
                    '2014/02/18 (+30追加)
                    strSQLU += ",'" & SqlText(dr("tb1_CHKKEY").ToString.Substring(0, 15) & dr("tb1_DIV") + 30) & "'"
                    strSQLU += ",'" & SqlText(dr("tb1_J0001")) & "'"
                    strSQLU += ",'" & SqlText(dr("tb1_J0002")) & "'"
                    strSQLU += ",'" & SqlText(dr("tb1_J0003")) & "'"
                    strSQLU += ",'" & SqlText(dr("tb1_J0004")) & "'"
                    ' The source J0010 fills the J0040 column.
                    strSQLU += ",'" & SqlText(dr("tb1_J0010")) & "'"
                    '2012/06/14 (該当者)
                    strSQLU += "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") _
                                      & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") _
                                      & " And KBN = '" & "7217Z" & "'", "") _
                                    + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") _
                                      & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 30 _
                                      & " And KBN = '" & "7217Z" & "'", "") _
                                    + 0
                    ' The value just appended fills J0041 with the two Refer2 results for KBN
                    ' 7217Z at DIV and DIV+30. Because + binds tighter than &, they are combined
                    ' before being concatenated. J0042 is set to 0.
                    strSQLU += ",0"
                    ' J0017 fills J0044 as a quoted value.
                    strSQLU += ",'" & dr("tb1_J0017") + 0 & "'"   '2012/08/13
                    strSQLU += ",0"

                    ' J0341 gets the same DIV and DIV+30 pair of lookups, here for KBN 7218Z;
                    ' J0345 is then set to 0.
                    strSQLU += "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") _
                                      & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") _
                                      & " And KBN = '" & "7218Z" & "'", "") _
                                    + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") _
                                      & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 30 _
                                      & " And KBN = '" & "7218Z" & "'", "") _
                                    + 0
                    strSQLU += ",0"

                    ' J0641 gets the same pair of lookups for KBN 7219Z; J0645 is then set to 0.
                    strSQLU += "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") _
                                         & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") _
                                         & " And KBN = '" & "7219Z" & "'", "") _
                                    + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") _
                                      & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 30 _
                                      & " And KBN = '" & "7219Z" & "'", "") _
                                    + 0
                    ' After J0645, J0041SORT is this row's J0011 minus J0014 plus the Refer2
                    ' result for the DIV+30 row of JISY08F21F. J060113更ST ranks rows by this
                    ' value, descending.
                    strSQLU += ",0"

                    '2014/02/24
                    strSQLU += "," & dr("tb1_J0011") - dr("tb1_J0014") _
                                + Refer2("JISY08F21F", "J0011-J0014", "NENDO = '" & SqlText(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") _
                                & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 30, "") _
                                + 0

                    strSQLU += ");"
                    ' One INSERT runs per source row, without checking whether the CHKKEY already
                    ' exists in JISY07WK.
                    db.ExecuteSql(strSQLU)
                Loop
            End If
            ' Reached only after every row is inserted; errors are rethrown with the method name
            ' instead of returning False.
            J060113Z更21 = True
        Catch ex As Exception
            Throw New Exception("J060113Z更21 " + ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

#End Region

End Class
