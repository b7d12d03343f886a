' Copies qualifying rows of JISY08F21F into the work table JISY07WK, one insert per row read, with
' each copy re-keyed from DIV to DIV+30. J060112Z更21 builds a filtered select from the shared
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the gikbn1 switch, then reads the result
' through db.ExecuteSql2. For each row it fills the amount columns from Refer2 lookups at both DIV
' and DIV+30. SqlStr doubles quotes in every text value placed inside a literal. The reader stays
' open while each insert runs through db.ExecuteSql.
Option Explicit On
Imports System
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.HttpContext
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsKousin

#Region "グローバル変数の宣言"
#End Region

    ''' <summary>
    ''' Returns True only after every selected row has been inserted; any failure is rethrown rather
    ''' than returned as False.
    ''' </summary>
    Public Function J060112Z更21(ByVal gikbn1 As Integer) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim mySql As String    'SQL文
        Dim sSql As String    'SQL文
        J060112Z更21 = False
        mySql = "select "
        mySql = mySql & " tb1.NENDO as tb1_NENDO"
        mySql = mySql & ",tb1.TUKI as tb1_TUKI"
        mySql = mySql & ",tb1.TCD as tb1_TCD"
        mySql = mySql & ",tb1.HCD as tb1_HCD"
        mySql = mySql & ",tb1.DIV as tb1_DIV"
        mySql = mySql & ",tb1.CHKKEY as tb1_CHKKEY"
        mySql = mySql & ",tb1.J0001 as tb1_J0001"
        mySql = mySql & ",tb1.J0002 as tb1_J0002"
        mySql = mySql & ",tb1.J0003 as tb1_J0003"
        mySql = mySql & ",tb1.J0004 as tb1_J0004"
        mySql = mySql & ",tb1.J0010 as tb1_J0010"
        mySql = mySql & ",tb1.J0017 as tb1_J0017"
        mySql = mySql & ",tb1.J0011 as tb1_J0011"
        mySql = mySql & ",tb1.J0014 as tb1_J0014"
        mySql = mySql & " from JISY08F21F as tb1"
        ' With gikbn1 = 0 only the current HCD is taken; with gikbn1 = 1 it takes every HCD whose
        ' 保険者マスタ row has SEL = 1. Rows also need a non-empty J0010, HCD in 300–887 and DIV in
        ' 1–30. J0011 must be nonzero on this row or on its DIV+30 partner row.
        mySql = mySql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " _
            & gikbn1.ToString() & " = 0) or ( " _
            & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " _
            & gikbn1.ToString() & "= 1))  and  tb1.J0010<>''  and  tb1.HCD between 300 and 887  and  tb1.DIV between 01 and 30  and  (tb1.J0011<>0  or  ( " _
            & "(select J0011 from JISY08F21F where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)) "
        Try
            dr = db.ExecuteSql2(mySql)
            ' An empty result inserts nothing and still returns True.
            If dr.HasRows = True Then
                'EOFまで繰り返し
                Do While dr.Read
                    'SQL文
                    sSql = "insert into JISY07WK("
                    sSql = sSql & "  NENDO"
                    sSql = sSql & " ,TUKI"
                    sSql = sSql & " ,TCD"
                    sSql = sSql & " ,HCD"
                    sSql = sSql & " ,DIV"
                    sSql = sSql & " ,CHKKEY"
                    sSql = sSql & " ,J0001"
                    sSql = sSql & " ,J0002"
                    sSql = sSql & " ,J0003"
                    sSql = sSql & " ,J0004"
                    sSql = sSql & " ,J0040"
                    sSql = sSql & " ,J0041"
                    sSql = sSql & " ,J0042"
                    sSql = sSql & " ,J0044"
                    sSql = sSql & " ,J0045"
                    sSql = sSql & " ,J0341"
                    sSql = sSql & " ,J0345"
                    sSql = sSql & " ,J0641"
                    sSql = sSql & " ,J0645"
                    sSql = sSql & " ,J0041SORT"
                    sSql = sSql & ")"
                    sSql = sSql & " values("
                    sSql = sSql & " '" & SqlStr(dr("tb1_NENDO")) & "'"
                    ' A null TUKI is written as SQL null instead of a quoted empty string.
                    sSql = sSql & "," & IIf(IsDBNull(dr("tb1_TUKI")), "null", "'" & SqlStr(dr("tb1_TUKI")) & "'")
                    sSql = sSql & "," & dr("tb1_TCD").ToString()
                    sSql = sSql & "," & dr("tb1_HCD").ToString()
                    ' The + is evaluated before the &, so a DIV of 5 is stored as '35'.
                    sSql = sSql & ",'" & dr("tb1_DIV") + 30 & "'"
                    ' CHKKEY must be at least 15 characters, or Substring throws. The new key is
                    ' those 15 characters followed by DIV+30, e.g. DIV 5 appends 35.
                    sSql = sSql & ",'" & SqlStr(dr("tb1_CHKKEY").ToString().Substring(0, 15)) & dr("tb1_DIV") + 30 & "'"
                    sSql = sSql & ",'" & SqlStr(dr("tb1_J0001")) & "'"
                    sSql = sSql & ",'" & SqlStr(dr("tb1_J0002")) & "'"
                    sSql = sSql & ",'" & SqlStr(dr("tb1_J0003")) & "'"
                    sSql = sSql & ",'" & SqlStr(dr("tb1_J0004")) & "'"
                    sSql = sSql & ",'" & SqlStr(dr("tb1_J0010")) & "'"
                    ' J0041 adds the J0011-J0014 lookups for KBN 7214Z at DIV and at DIV+30.
                    sSql = sSql & "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlStr(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") & " And KBN = '7214Z'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlStr(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 30 & " And KBN = '7214Z'", "") + 0
                    sSql = sSql & ",0"
                    ' J0044 takes this row's J0017 as a quoted value, while J0042, J0045, J0345
                    ' and J0645 are fixed at zero.
                    sSql = sSql & ",'" & dr("tb1_J0017") + 0 & "'"
                    sSql = sSql & ",0"
                    ' J0341 uses the same pair of lookups as J0041, but with KBN 7215Z.
                    sSql = sSql & "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlStr(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") & " And KBN = '7215Z'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlStr(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 30 & " And KBN = '7215Z'", "") + 0
                    sSql = sSql & ",0"
                    ' J0641 uses the same pair of lookups, with KBN 7216Z.
                    sSql = sSql & "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlStr(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") & " And KBN = '7216Z'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlStr(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 30 & " And KBN = '7216Z'", "") + 0
                    sSql = sSql & ",0"
                    ' J0041SORT is this row's J0011 minus J0014, plus J0011-J0014 of the DIV+30
                    ' row in JISY08F21F. The arithmetic binds tighter than &, so it is computed
                    ' before being appended.
                    sSql = sSql & "," & dr("tb1_J0011") - dr("tb1_J0014") + Refer2("JISY08F21F", "J0011-J0014", "NENDO = '" & SqlStr(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 30, "") + 0
                    sSql = sSql & ");"
                    db.ExecuteSql(sSql)
                Loop
            End If
            J060112Z更21 = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J060112Z更21 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released even when an insert throws
            ' mid-loop.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

    'SQL文字列リテラル用に引用符を二重化する
    Private Shared Function SqlStr(ByVal value As Object) As String
        ' Concatenating onto "" turns Nothing into an empty string before the quotes are doubled.
        Dim s As String = "" & value
        Return s.Replace("'", "''")
    End Function

End Class
