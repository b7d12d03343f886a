' Resets the status flags of rows in 状況県F for one NENDO and TCD. Prs_JSKCK reads the matching rows
' with DIV 'J' and sends one UPDATE per row, choosing 集計F from an Exist lookup in HJERR. Exist
' opens its own connection for each lookup and rethrows any failure wrapped in a new exception.
' Prs_JSKCK's handler turns that failure into a browser alert through JMsgBox2.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

Partial Public Class JCHECK
    Inherits System.Web.UI.Page

    Private Sub Prs_JSKCK(ByVal pPara() As String, ByVal gTCD As Integer, ByVal gNENDO As Date)

        Dim OdbcReader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        Dim odbcdb As New OdbcDbIf2

        Dim DB_NAME As String = pPara(2)

        'チェック
        SQLSTR = ""
        SQLSTR &= " SELECT t1.*"
        SQLSTR &= "  FROM 状況県F As t1"
        ' gNENDO is turned into text by Visual Basic's default Date conversion, so this literal
        ' follows the current culture's date format.
        SQLSTR &= " WHERE NENDO = '" & gNENDO & "'"
        SQLSTR &= "   AND TCD  = " & gTCD
        SQLSTR &= "   AND DIV  = 'J'"

        Try
            odbcdb.Connect(DB_NAME, "kokuho", "YOUR_DB_PASSWORD", -1)
            OdbcReader = odbcdb.ExecuteSql2(SQLSTR, -1)

            If OdbcReader.HasRows Then

                While OdbcReader.Read

                    '年 月 日
                    Dim dt_ncnv As Date = CDate(OdbcReader("NENDO"))

                    '------------------------------------------------------------------------------------------------------
                    '状況県
                    '------------------------------------------------------------------------------------------------------
                    SQLSTR = ""
                    SQLSTR &= "UPDATE 状況県F"
                    SQLSTR &= "   SET 保険者F = 1"
                    SQLSTR &= "      ,ﾁｪｯｸF   = 1"

                    ' Exist with pKbn 1 is True when HJERR has any row whose 正誤 is '×', which sets
                    ' 集計F to 0. Otherwise 集計F is 1. The condition does not use the current row, so
                    ' every row gets the same value.
                    If Exist(pPara, 1, "HJERR", "HCD", "正誤 ='×'") = True Then
                        SQLSTR &= "      ,集計F   = 0"
                    Else
                        SQLSTR &= "      ,集計F   = 1"
                    End If

                    SQLSTR &= "      ,ﾁｪｯｸ未F = 0"
                    SQLSTR &= "      ,印刷F   = 0"
                    SQLSTR &= "      ,ﾌﾛｯﾋﾟｨF = 0"
                    SQLSTR &= "      ,完了F   = 0"
                    SQLSTR &= "      ,ﾁｪｯｸ日付 = Null"
                    SQLSTR &= "      ,ﾁｪｯｸ時間 = Null"
                    SQLSTR &= "      ,印刷日付 = Null"
                    SQLSTR &= "      ,印刷時間 = Null"
                    ' NENDO, TCD and HCD come from the row just read, so each UPDATE is aimed at
                    ' that row's key with DIV 'J'.
                    SQLSTR = SQLSTR & " WHERE NENDO = '" & OdbcReader("NENDO") & "'"
                    SQLSTR = SQLSTR & "   AND TCD   = " & OdbcReader("TCD")
                    SQLSTR = SQLSTR & "   AND HCD   = " & OdbcReader("HCD")
                    SQLSTR &= "   AND DIV   = 'J'"
                    odbcdb.ExecuteSql5(SQLSTR, -1)

                End While

            End If

        Catch ex As Exception
            ' Any error, including one rethrown by Exist, becomes an alert that also closes the
            ' window. The Finally block still releases the reader and the connection.
            JMsgBox2("Prs_JSKCK", ex.Message)
            Exit Sub
        Finally
            If Not OdbcReader Is Nothing Then OdbcReader.Dispose()
            odbcdb.Disconnect()

        End Try

    End Sub

    Public Function Exist(ByVal pPara() As String, ByVal pKbn As Integer, ByVal pTable As String, ByVal pData As String, Optional pCond As String = "") As Boolean

        Dim ret As Boolean = False
        Dim odbcdb As New OdbcDbIf2
        Dim odbcdr As OdbcDataReader = Nothing

        Dim DB_NAME As String = pPara(2)
        Dim SQLSTR As String = ""

        SQLSTR = "SELECT " & pData & " FROM " & pTable

        If pCond <> "" Then
            SQLSTR &= " WHERE " & pCond
        End If

        SQLSTR &= ";"

        Try

            odbcdb.Connect(DB_NAME, "kokuho", "YOUR_DB_PASSWORD", -1)
            odbcdr = odbcdb.ExecuteSql2(SQLSTR, -1)

            If odbcdr.HasRows Then
                ' pKbn 1 asks whether rows exist, and any other value inverts the answer. For
                ' example, pKbn 0 with no rows returns True.
                If pKbn = 1 Then
                    ret = True '存在する
                Else
                    ret = False '存在しない
                End If
            Else
                If pKbn = 1 Then
                    ret = False '存在しない
                Else
                    ret = True '存在する
                End If
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message gets an "Exist"
            ' prefix.
            Throw New Exception("Exist " & ex.Message, ex)
        Finally
            If Not odbcdr Is Nothing Then odbcdr.Dispose()
            odbcdb.Disconnect()
        End Try

        Return ret

    End Function

    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")

        Dim RndNum As New Random
        ' Next(99999) gives 0 to 99998, padded to five digits. Separate keys let several calls in
        ' one request each register a script, because a repeated type and key pair is ignored.
        Dim iNum As Integer = RndNum.Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & iNum.ToString("00000"),
                                           "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)

        '----------------------------------------------------------------------------------------------------------------
        '改行コード、一部特殊文字を削除
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")

        ' Line breaks and both quote kinds were removed from pMsg2 above so that it cannot end the
        ' single-quoted literal early. The \n is read by JavaScript as a line break.
        Dim segJavaScript As String = "alert('" & pMsg1 & "\n" & pMsg2 & "');window.close();"

        ' Because the key "Error" is fixed, only the first message registered in a request reaches
        ' the browser.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Error", segJavaScript, True) 'チェックスクリプトをクライアントへ送り返す

    End Sub

End Class
