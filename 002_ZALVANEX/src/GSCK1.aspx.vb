''' <summary>
''' 一括チェックの終了画面（GCHECK の結果 gmenu3）。チェック完了にすると、その年月の状況（H_CHK完 と同じく
''' 印刷F・ﾌﾛｯﾋﾟｨF を 1、ﾁｪｯｸ日付・時間）を立てて gmenu へ戻る。データ入出力は 印刷F の立った月だけを出力・報告する。
''' GSCK1 はログイン中の保険者、GSCK2 は選択（保険者マスタ.SEL = 1）の保険者、GSKCK1 は県計（状況県F の HCD 0）、
''' HTCK1 は別添１（DIV 'B'、組合）が対象で、このクラスを継いで項目を替える。
''' </summary>
Public Class GSCK1
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents チェック完了 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button

    ''' <summary>
    ''' Refreshed from Session on every load; this page never writes it back.
    ''' </summary>
    Protected pm As New ClsCommon.Param_Struct

    '状況の表と区分
    Protected 表 As String = "状況F"
    ''' <summary>
    ''' 表, 区分, gSEL and the HCD range are the values the subclasses change in their constructors,
    ''' and GSCKUPDATE builds its statement from them.
    ''' </summary>
    Protected 区分 As String = "G"
    '選択区分（0:ログイン中の保険者 1:選択保険者）と保険者番号の範囲
    Protected gSEL As Integer = 0
    Protected gSHCD As Integer = 1
    Protected gEHCD As Integer = 887

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        ' If the box is not ticked, nothing is updated and the page just returns to gmenu.
        If チェック完了.Checked = True Then
            '県計の行は HCD 0（保険者選択で選んだ保険者番号は使わない）
            Call GSCKUPDATE(pm.gﾈﾝｹﾞﾂ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, If(表 = "状況県F", 0, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ))
        End If
        Response.Redirect(pm.gmenu)
    End Sub

    ''' <summary>
    ''' 状況のﾁｪｯｸ処理済（印刷F = 1、ﾌﾛｯﾋﾟｨF = 1、ﾁｪｯｸ日付・時間）を出力する処理（H_CHK完 の Sql_Update_Set と同じ項目）
    ''' </summary>
    Public Function GSCKUPDATE(gTUKI As Date, gTCD As Integer, gHCD As Integer) As Boolean
        Dim db1 As New OdbcDbIf
        ' Both the Between range and the added HCD condition must hold. With gSEL 0 only the given
        ' insurer matches; otherwise the insurers marked SEL = 1 for the same TCD match. For 状況県F,
        ' the range 0 to 0 together with HCD 0 selects only the prefecture row.
        Dim s As String = "Update " & 表 & " Set 印刷F = 1, ﾌﾛｯﾋﾟｨF = 1, ﾁｪｯｸ日付 = ?, ﾁｪｯｸ時間 = CAST(? AS time)" &
            " Where TUKI = ? And TCD = ? And DIV = ? And HCD Between ? And ?"
        Dim v As Object = gHCD
        If gSEL = 0 Then
            s &= " And HCD = ?"
        Else
            s &= " And HCD In (Select HCD From 保険者マスタ Where TCD = ? And SEL = 1)"
            ' The last placeholder takes either the insurer number or the prefecture number, so
            ' the parameter list has the same length in both branches.
            v = gTCD
        End If
        Try
            db1.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Parameter order follows the placeholders: check date, time text cast in SQL, month,
            ' TCD, DIV, range start, range end, then v.
            db1.ExecuteParam(s, Date.Today, DateTime.Now.ToString("HH:mm:ss"), gTUKI, gTCD, 区分, gSHCD, gEHCD, v)
            db1.Disconnect()
        Catch ex As Exception
            ' Database errors are rethrown wrapped with the method name; otherwise the function
            ' returns True.
            Throw New Exception("GSCKUPDATE", ex)
        Finally
            db1.Dispose()
        End Try
        Return True
    End Function

End Class
