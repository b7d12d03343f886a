' Sets the 読込Ｆ flag back to 0 on ﾈｯﾄﾜｰｸＦ rows chosen by facility code, an HCD range of 1 to 887, a
' month range and DIV 'G', then redraws the screen. The inputs come from TCD_INI, TUKIS and TUKIE.
' Failures are reported through MSG_STR and MSG_KBN, not thrown.
Partial Public Class NET読選G
    Inherits System.Web.UI.Page

    Structure tag_NETWK2
        Public FULL_PATH As String       'フォルダーパス 
        Public LZH_NAME As String        'lzhﾌｧｲﾙ名
        Public FILE_DATE As String   'フォルダー更新日時
        Public NENDO As String   '年度
        Public TUKI As String   '月
        Public STUKI As String   '集計開始月
        Public ETUKI As String   '集計終了月
        Public SUU As Integer   '処理済みデータ数
        Public TCD As Integer   '施設コード
        Public HCD As Integer
        ''' <summary>
        ''' Clears every field except FULL_PATH, which keeps its previous value.
        ''' </summary>
        Public Sub Initialize()
            LZH_NAME = ""
            FILE_DATE = ""
            NENDO = ""
            TUKI = ""
            STUKI = ""
            ETUKI = ""
            SUU = 0
            TCD = 0         '施設コード
            HCD = 0
        End Sub
    End Structure

#Region "全解除"
    '**********************************************************
    '   全解除 
    '***********************************************************
    Protected Sub 全解除_Click(sender As Object, e As EventArgs) Handles 全解除.Click
        Dim WW_CMD As String = ""
        Dim WW_TCD As Integer = 0

        Dim odbc As New OdbcDbIf
        Dim WW_odbcflg As Boolean = False

        ' Val returns 0 for text that is not a number, so a blank TCD_INI targets facility code 0
        ' rather than raising an error.
        WW_TCD = CInt(Val(TCD_INI.Value))
        Try
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            WW_odbcflg = True

            WW_CMD = ""
            WW_CMD &= "UPDATE ﾈｯﾄﾜｰｸＦ"
            WW_CMD &= " SET 読込Ｆ = 0"
            WW_CMD &= " WHERE TCD = " & WW_TCD
            WW_CMD &= " AND HCD >= 1 AND HCD <= 887"
            ' The month bounds are compared as strings and include both ends; doubling single
            ' quotes keeps each value inside its SQL literal.
            WW_CMD &= " AND TUKI BETWEEN '" & Replace(TUKIS.Value, "'", "''") & "' AND '" & Replace(TUKIE.Value, "'", "''") & "'"
            WW_CMD &= " AND DIV='G'"
            odbc.ExecuteSql5(WW_CMD, -1)

            If WW_odbcflg Then
                odbc.Disconnect()
            End If
            ' The screen is redrawn only after the update succeeds.
            GAMEN_DISP(0)
        Catch ex As Exception
            ' The exception text gets the button's caption as a prefix, so the page can show which
            ' action failed.
            MSG_STR.Value = "全解除 " & ex.Message
            MSG_KBN.Value = "1"
        Finally
            If WW_odbcflg Then
                odbc.Disconnect()
            End If
        End Try
    End Sub
#End Region

End Class
