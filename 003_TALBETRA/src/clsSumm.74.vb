' Clears and reseeds JB05001 and JB050012 for one key built from the class fields gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gdiv: both tables lose their rows with that key, then each gets one new row
' that also carries gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsSumm

    Public Function JB52集1() As Boolean
        Dim blnRtn As Boolean = False
        ' Number fields are zero-padded, so prefecture 7 and div 3 put 0000000700003 after the
        ' year; gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is left out, so rows differing only in hcd share a key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "000" & gdiv.ToString("d2")
        Try
            ' Deleting first means a rerun replaces the rows rather than duplicating them.
            Dim strSql = "Delete From JB05001 Where chkkey ='" & gchkkey & "';"
            strSql = strSql & "Delete From JB050012 Where chkkey ='" & gchkkey & "';"
            db.ExecuteSql(strSql)
            strSql = "insert into JB05001 ("
            strSql += " nendo"
            strSql += ",tcd"
            strSql += ",hcd"
            strSql += ",div"
            strSql += ",chkkey"
            strSql += ")"
            strSql += " VALUES("
            strSql += " '" & gﾈﾝﾄﾞ & "'"
            strSql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
            strSql += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
            strSql += "," & gdiv.ToString()
            strSql += ",'" & Me.gchkkey & "'"
            strSql += ");"
            strSql += "insert into JB050012 ("
            strSql += " nendo"
            strSql += ",tcd"
            strSql += ",hcd"
            strSql += ",div"
            strSql += ",chkkey"
            strSql += ")"
            strSql += " VALUES("
            strSql += " '" & gﾈﾝﾄﾞ & "'"
            strSql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
            strSql += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
            strSql += "," & gdiv.ToString()
            strSql += ",'" & Me.gchkkey & "'"
            strSql += ");"
            db.ExecuteSql(strSql)

            blnRtn = True
        Catch ex As System.Exception
            ' Callers therefore get True or an exception, never False; the method name prefixes
            ' the message.
            Throw New System.Exception("JB52集1 " & ex.Message, ex)
        End Try
        Return blnRtn
    End Function
End Class
