''' <summary>
''' 様式６－Ｂの県の入力（JMENU3 の様06B が処理３で開く。集計 JSUMM が書いた JISY07001C公 の市町村計 999 の行）。
''' 同じ項目の保険者の画面 J0600B画 を継ぎ、表を JISY07001C公 に替える。登録は ClsKousin.J0600B公集2 で計を求め直し、
''' J09001公画 と同じくそれを使う様式１・交付４－１の県計（J01公集2、JK41公集2、JK41B公集2）も求め直す。
''' ﾁｪｯｸはなく、戻るは登録していれば状況県F を戻し（ClsJan.JSK画）、行は消さずに JMENU3 へ帰る。
''' </summary>
Public Class J0600B公画
    Inherits J0600B画

    ''' <summary>
    ''' The base page reads these fields: the prefecture table JISY07001C公, the HCD condition "=
    ''' 999" that picks the municipal total row, and the calculation sheet J06000BT.
    ''' </summary>
    Public Sub New()
        g入力表 = "JISY07001C公"
        gHCD範囲 = "= 999"
        g計算式 = "J06000BT"
    End Sub

    ''' <summary>
    ''' Hidden after the base load so that the base setup runs first.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ﾁｪｯｸボタン.Visible = False
    End Sub

    ''' <summary>
    ''' J0600B公集2 runs first because the three county totals that follow are recomputed from its
    ''' result.
    ''' </summary>
    Protected Overrides Sub 登録更新(ByVal cKousin As ClsKousin)
        cKousin.J0600B公集2()
        cKousin.J01公集2()
        cKousin.JK41公集2()
        cKousin.JK41B公集2()
    End Sub

    Protected Overrides Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim pm As ClsCommon.Param_Struct = Session("Param")
        ' A locked session skips state update and logging and goes straight to the redirect.
        If pm.gLock <> 1 Then
            Dim cm As New ClsCommon
            ' An empty OnClientClick is taken to mean the data was registered: JSK画 resets the
            ' county status, and a normal log line is written; otherwise only a cancel line is
            ' logged.
            If 戻るボタン.OnClientClick = "" Then
                Dim jan As New ClsJan
                jan.JSK画(pm.gﾈﾝﾄﾞ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                cm.Log_Put(pm.guserid, pm.gﾈﾝﾄﾞ, pm.gﾈﾝﾄﾞ, "市町村計", "実績報告", "入力処理　様式第６－Ｂ（公）", "")
            Else
                cm.Log_Put(pm.guserid, pm.gﾈﾝﾄﾞ, pm.gﾈﾝﾄﾞ, "市町村計", "実績報告", "入力処理　様式第６－Ｂ（公）（キャンセル）", "")
            End If
        End If
        ' Goes to JMENU3 unless the session names another menu.
        If pm.gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(pm.gmenu)
        End If
    End Sub

End Class
