' Decides whether aggregated data for the selected year is locked by reading a lock year for the
' prefecture and the user's insurer. The result goes into pm.gLock, and on success pm is stored
' back into the session. The same file also declares a menu parameter structure.
Imports TALBETRA.ClsCommon

Partial Public Class JMENU3
    Inherits System.Web.UI.Page

    '集計データ ﾛｯｸ
    Protected Function SysLock_Get() As Integer

        Dim cn As New OdbcDbIf
        Dim dr As Data.Odbc.OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim daylimit As String
        Dim Recordcnt As Integer

        daylimit = ""
        Recordcnt = 0

        ' gLock ends as 1 only when a lock year on or after gﾈﾝﾄﾞ is found or an exception occurs,
        ' and the function returns the same value.
        pm.gLock = 0
        Try
            cn.ConnectKyo("klkyo", "kokuho", "YOUR_DB_PASSWORD", -1)

            SqlStr = ""
            SqlStr = SqlStr & " select"
            SqlStr = SqlStr & " TALBETRA_YM"
            SqlStr = SqlStr & " from KLSYSLOCK"
            SqlStr = SqlStr & " where TALBETRA = 1"
            SqlStr = SqlStr & "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            SqlStr = SqlStr & "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            SqlStr = SqlStr & ";"
            dr = cn.ExecuteSql2(SqlStr, -1)

            If dr.HasRows AndAlso dr.Read() Then
                If Not IsDBNull(dr("TALBETRA_YM")) Then
                    ' The stored year gets "/01/01" appended, so 2020 becomes 2020/01/01, which
                    ' locks a gﾈﾝﾄﾞ of 2019-04-01 but not one of 2020-04-01. Only the first row
                    ' read is used.
                    daylimit = dr("TALBETRA_YM") & "/01/01"
                Else
                    daylimit = ""
                End If
                If IsDate(daylimit) = False Then
                    Recordcnt = 0
                    pm.gLock = 0
                Else
                    If DateTime.Parse(daylimit) >= gﾈﾝﾄﾞ Then
                        Recordcnt = 1
                        pm.gLock = 1
                    Else
                        Recordcnt = 0
                        pm.gLock = 0
                    End If
                End If
            Else
                Recordcnt = 0
                pm.gLock = 0
            End If
            ' The session copy is written only on success, so the catch branch marks pm locked
            ' without saving it.
            Session("Param") = pm

        Catch ex As Exception
            Recordcnt = 1
            pm.gLock = 1
            Call JMsgBox("SysLock_Get ", ex.Message)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
            cn.Dispose()
            cn.Disconnect()
        End Try

        SysLock_Get = Recordcnt
    End Function

    '- ﾒﾆｭｰﾊﾟﾗﾒｰﾀ構造体定義　※クライアント側
    Private Structure MenuF
        Public 処理F As Integer
        Public 県計F As Integer
        Public 複保F As Integer
        Public 継続F As String
        Public 再設F As Integer
        ''' <summary>
        ''' 選択F is declared without bounds, so it stays Nothing until it is sized with ReDim.
        ''' </summary>
        Public 選択F() As Integer
    End Structure

End Class
