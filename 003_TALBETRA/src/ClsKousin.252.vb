' Rebuilds the JISY07WK work table for one year and prefecture from JISY08F221. The table is
' emptied first. The rows for DIV 01 to 30 that match are read, and each is written back with one
' INSERT. Each new row copies the key columns, takes J0040 from J0010 and J0044 from J0017, and
' fills J0041, J0341 and J0641 from JISY08KF721 values for KBN 7211, 7212 and 7213. Those values
' are taken for both the row's DIV and its partner DIV+30. The filters use the shared fields
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and all SQL goes through db and Refer2.
Imports System
Imports System.Configuration.ConfigurationSettings
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Imports System.Web.Mail
Imports System.Security.Cryptography
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Web.UI.HtmlControls

Partial Public Class ClsKousin

    ''' <summary>
    ''' Callers get either True or an exception. Errors inside the Try are rethrown with the method
    ''' name in front, so the False set below is never returned.
    ''' </summary>
    Public Function J060111更21(ByVal gikbn1 As Integer) As Boolean
        Dim rs As odbc.odbcdatareader = Nothing
        Dim log As STRING = ""
        J060111更21 = False
        ' This runs before the Try. The work table is emptied even if the select later fails, and
        ' an error here is not prefixed with the method name.
        db.ExecuteSql("Delete From JISY07WK")

        Dim stb1 As String = "select "

        stb1 += " tb1.NENDO as tb1_NENDO"
        stb1 += ",tb1.TUKI as tb1_TUKI"
        stb1 += ",tb1.TCD as tb1_TCD"
        stb1 += ",tb1.HCD as tb1_HCD"
        stb1 += ",tb1.DIV as tb1_DIV"
        stb1 += ",tb1.CHKKEY as tb1_CHKKEY"
        stb1 += ",tb1.J0001 as tb1_J0001"
        stb1 += ",tb1.J0002 as tb1_J0002"
        stb1 += ",tb1.J0003 as tb1_J0003"
        stb1 += ",tb1.J0004 as tb1_J0004"
        stb1 += ",tb1.J0010 as tb1_J0010"
        stb1 += ",tb1.J0017 as tb1_J0017"
        stb1 += ",tb1.J0011 as tb1_J0011"
        stb1 += ",tb1.J0014 as tb1_J0014"

        stb1 += " from JISY08F221 as tb1"
        ' gikbn1 goes into the SQL as a literal. With 0 the test becomes "0 = 0" and only HCD =
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1 it matches every HCD whose 保険者マスタ row has SEL = 1. Any
        ' other value matches nothing. A row is kept when its own J0011 is non-zero or its DIV+30
        ' partner row's J0011 is non-zero. If the partner row is missing, the subquery gives NULL
        ' and that branch fails.
        stb1 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
           & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
               & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
               & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " _
               & " = 1  and   " & gikbn1.ToString & "= 1))  " _
               & "and  tb1.J0010<>''  and  tb1.HCD between 300 and 887 " _
               & " and  tb1.DIV between 01 and 30 " _
               & " and  (tb1.J0011<>0 " _
               & " or  ( (select J0011 from JISY08F221 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  " _
               & "and  DIV = tb1.DIV+30) <>0)) "

        Try
            rs = db.ExecuteSql2(stb1)
            ' With no matching rows the work table stays empty and the method still returns True.
            If rs.HasRows Then
                Do While rs.Read
                    log = "insert into JISY07WK("
                    log += "  NENDO"
                    log += " ,TUKI"
                    log += " ,TCD"
                    log += " ,HCD"
                    log += " ,DIV"
                    log += " ,CHKKEY"
                    log += " ,J0001"
                    log += " ,J0002"
                    log += " ,J0003"
                    log += " ,J0004"
                    log += " ,J0040"
                    log += " ,J0041"
                    log += " ,J0042"
                    log += " ,J0044"
                    log += " ,J0045"
                    log += " ,J0341"
                    log += " ,J0345"
                    log += " ,J0641"
                    log += " ,J0645"
                    log += " ,J0041SORT"
                    log += ")"
                    log += " values("
                    ' Quoted text columns pass through SqlLiteralSafe. TUKI is the only column
                    ' written as SQL null when it is DBNull.
                    log += " " & "'" & SqlLiteralSafe(rs("tb1_NENDO")) & "'"
                    log += "," & IIf(IsDBNull(rs("tb1_TUKI")), "null", "'" & SqlLiteralSafe(rs("tb1_TUKI")) & "'")
                    log += "," & rs("tb1_TCD").ToString
                    log += "," & rs("tb1_HCD").ToString
                    log += "," & "'" & SqlLiteralSafe(rs("tb1_DIV")) & "'"
                    log += "," & "'" & SqlLiteralSafe(rs("tb1_CHKKEY")) & "'"
                    log += "," & "'" & SqlLiteralSafe(rs("tb1_J0001")) & "'"
                    log += "," & "'" & SqlLiteralSafe(rs("tb1_J0002")) & "'"
                    log += "," & "'" & SqlLiteralSafe(rs("tb1_J0003")) & "'"
                    log += "," & "'" & SqlLiteralSafe(rs("tb1_J0004")) & "'"
                    log += "," & "'" & SqlLiteralSafe(rs("tb1_J0010")) & "'"
                    ' J0041 is Refer2's J0011-J0014 for KBN '7211' at this DIV, plus the same
                    ' lookup at DIV+30, plus 0. J0341 and J0641 below repeat this for KBN '7212'
                    ' and '7213'.
                    log += "," & (Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlLiteralSafe(rs!tb1_NENDO) & "' And TCD = " & rs!tb1_TCD & " And HCD = " & rs!tb1_HCD & " And DIV = " & rs!tb1_DIV & " And KBN = '7211'", "")) _
                        + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlLiteralSafe(rs!tb1_NENDO) & "' And TCD = " & rs!tb1_TCD & " And HCD = " & rs!tb1_HCD & " And DIV = " & rs!tb1_DIV + 30 & " And KBN = '7211'", "") + 0
                    log += "," & 0 '請求拒否項目
                    ' In VB + binds tighter than &, so J0017 + 0 is worked out before the quotes
                    ' are added.
                    log += "," & ("'" & rs!tb1_J0017 + 0 & "'") '診察費
                    log += "," & 0
                    log += "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlLiteralSafe(rs!tb1_NENDO) & "' And TCD = " & rs!tb1_TCD & " And HCD = " & rs!tb1_HCD & " And DIV = " & rs!tb1_DIV & " And KBN = '7212'", "") _
                     + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlLiteralSafe(rs!tb1_NENDO) & "' And TCD = " & rs!tb1_TCD & " And HCD = " & rs!tb1_HCD & " And DIV = " & rs!tb1_DIV + 30 & " And KBN = '7212'", "") + 0
                    log += "," & 0 '請求拒否項目
                    log += "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlLiteralSafe(rs!tb1_NENDO) & "' And TCD = " & rs!tb1_TCD & " And HCD = " & rs!tb1_HCD & " And DIV = " & rs!tb1_DIV & " And KBN = '7213'", "") _
                        + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlLiteralSafe(rs!tb1_NENDO) & "' And TCD = " & rs!tb1_TCD & " And HCD = " & rs!tb1_HCD & " And DIV = " & rs!tb1_DIV + 30 & " And KBN = '7213'", "") + 0
                    log += "," & 0 '請求拒否項目
                    ' J0041SORT is this row's J0011 - J0014 plus Refer2's J0011-J0014 from its
                    ' DIV+30 partner in JISY08F221. For example, 500 - 100 + 50 writes 450. All of
                    ' the arithmetic is done before the comma is joined on.
                    log += "," & rs!tb1_J0011 - rs!tb1_J0014 + Refer2("JISY08F221", "J0011-J0014", "NENDO = '" & SqlLiteralSafe(rs!tb1_NENDO) & "' And TCD = " & rs!tb1_TCD & " And HCD = " & rs!tb1_HCD & " And DIV = " & rs!tb1_DIV + 30, "") + 0
                    log += ");"
                    ' Each source row is inserted with its own statement.
                    db.ExecuteSql(log)
                Loop
            End If
            J060111更21 = True
        Catch ex As Exception
            Throw New Exception("J060111更21 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Turns value into a string with "" &amp; value and doubles each single quote, so it's becomes
    ''' it''s. It is only used for values written between quotes. TCD, HCD and DIV are joined into
    ''' the SQL unquoted.
    ''' </summary>
    Private Function SqlLiteralSafe(ByVal value As Object) As String
        Dim text As String = "" & value
        Return text.Replace("'", "''")
    End Function

End Class
