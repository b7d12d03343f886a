' Replaces the JB05000 row for the current year and number: deletes any row with the same chkkey,
' then inserts a fresh one.
Partial Public Class ClsSumm

#Region "JB51集"

    Public Function JB51集1() As Boolean

        JB51集1 = False

        ' Key is 17 characters: four-digit year, six zeros, the number padded to two digits (7
        ' gives "07"), then five zeros.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & _
                  "000000" & _
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                  "00000"

        Try
            db.ExecuteSql("Delete From JB05000 Where chkkey ='" & gchkkey & "'")

            Dim sql As String = "insert into JB05000 ("

            sql &= " nendo"
            sql &= ",tcd"
            sql &= ",hcd"
            sql &= ",div"
            sql &= ",chkkey"
            sql &= ")"
            sql &= " VALUES("

            sql &= " '" & gﾈﾝﾄﾞ & "'"
            sql &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            sql &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            sql &= "," & gdiv.ToString
            sql &= ",'" & gchkkey & "'"
            sql &= ");"

            db.ExecuteSql(sql)

            Return True

        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed, so callers never receive
            ' False.
            Throw New Exception("JB51集1 " & ex.Message, ex)
        End Try

    End Function

#End Region

End Class
