' Ends a bulk check run. Page_Load loads the session Param. When the completion box is ticked, 終了
' calls BSCKUPDATE to mark the 状況F rows as checked, with the date and time, and then always
' returns to gmenu. Which insurers are updated depends on the overridable gSEL: the logged-in
' insurer when it is 0, the insurers selected in 保険者マスタ otherwise.
Imports NORRABEX.ClsCommon

''' <summary>
''' 一括チェックの終了画面（BCHECK の結果 gmenu3）。チェック完了にすると
''' 状況F（DIV = gskbn1：K 変更申請 / S 実績報告）のﾁｪｯｸF と日時を立てて gmenu へ戻る。
''' BSCK1 はログイン中の保険者、BSCK2 は選択（保険者マスタ.SEL = 1）の保険者が対象。
''' </summary>
Partial Public Class BSCK1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' pm is Protected so that derived pages see it; BSCKUPDATE takes the DIV value from pm.gskbn1.
    ''' </summary>
    Protected pm As New Param_Struct

    '選択区分（0:個別 1:選択保険者）
    Protected Overridable ReadOnly Property gSEL As Integer
        Get
            ' The base page returns 0, which limits the update to the HCD held in Param.
            Return 0
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), Param_Struct)
        End If
    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        If チェック完了.Checked = True Then
            ' 300 and 887 become the bounds of the HCD Between range.
            Call BSCKUPDATE(pm.gﾈﾝﾄﾞ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gSEL, 300, 887)
        End If
        Response.Redirect(pm.gmenu)
    End Sub

    ''' <summary>
    ''' 状況Fのﾁｪｯｸ処理済（ﾁｪｯｸF = 1、ﾁｪｯｸ未F = 0、ﾁｪｯｸ日付・時間）を出力する処理
    ''' </summary>
    Public Function BSCKUPDATE(gNENDO As Date, gTCD As Integer, gHCD As Integer,
                               gSEL As Integer, gSHCD As Integer, gEHCD As Integer) As Boolean
        Dim db1 As New OdbcDbIf
        ' The ODBC ? markers are positional, so the values below must come in this order: date,
        ' time, NENDO, TCD, DIV, low HCD, high HCD, then v.
        Dim s As String = "Update 状況F Set ﾁｪｯｸF = 1, ﾁｪｯｸ未F = 0, ﾁｪｯｸ日付 = ?, ﾁｪｯｸ時間 = CAST(? AS time)" &
            " Where NENDO = ? And TCD = ? And DIV = ? And HCD Between ? And ?"
        Dim v As Object = gHCD
        ' With gSEL 0 the last marker takes gHCD; otherwise it takes gTCD for the subquery. For
        ' example, gSEL 1 with TCD 13 binds 13 there.
        If gSEL = 0 Then
            s &= " And HCD = ?"
        Else
            s &= " And HCD In (Select HCD From 保険者マスタ Where TCD = ? And SEL = 1)"
            v = gTCD
        End If
        Try
            db1.Connect("kokuho", "kokuho", "kokuho", -1)
            db1.ExecuteParam(s, Date.Today, DateTime.Now.ToString("HH:mm:ss"), gNENDO, gTCD, pm.gskbn1,
                             gSHCD, gEHCD, v)
            db1.Disconnect()
        Catch ex As Exception
            ' The error is wrapped with the method name, and Finally still disposes the
            ' connection.
            Throw New Exception("BSCKUPDATE", ex)
        Finally
            db1.Dispose()
        End Try
        ' The function only returns True; any failure is thrown instead.
        Return True
    End Function

End Class
