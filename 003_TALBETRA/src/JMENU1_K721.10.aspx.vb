Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.HttpContext

Partial Public Class JMENU1_K721
    Inherits System.Web.UI.Page

    '共通項目

    '---------------------------------------------------------------------------------

    Protected Sub 様070219F_Click(sender As Object, e As EventArgs) Handles 様070219F.Click

        Dim C As Integer = 0

        Prs_処理Ctrl("7219")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                    For C = 1 To 60
                        mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, C, "7219", Mn.複保F, StHcd組, 887)
                    Next
                    mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7219", Mn.複保F, StHcd組, 887)
                Finally
                    mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211F更1(0, "7219")
                kou.J070211F更2(0, "7219")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ : pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ : pt.gdiv = gdiv
            Try
                pt.J070211FS1(Mn.複保F, "7219")                                    '様式７－２（１－９）附表
                pt.J070211FS2(Mn.複保F, "7219")
                pt.J070211FS3(Mn.複保F, "7219")
                pt.J070211FS4(Mn.複保F, "7219")
                pt.J070211FS5("7219")
                pt.J070211FS6("7219")
                pt.J070211FS7("7219")
                pt.J070211FS8("7219")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（１－９）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            PriSelSet(205)                                             '数値種類をセット
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－９）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '20110407
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－９）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070219F1", "様式７－２（１－９）附表", "実様7-2(1-9)附.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様070219FZ_Click(sender As Object, e As EventArgs) Handles 様070219FZ.Click

        Dim C As Integer = 0
        Prs_処理Ctrl("7219Z")


        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For C = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, C, "7219Z", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7219Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211FZ更1(0, "7219Z")
                kou.J070211FZ更2(0, "7219Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211FZ画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ : pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ : pt.gdiv = gdiv
            Try
                pt.J070211FS1(Mn.複保F, "7219Z")                                    '様式７－２（１－９）附表続紙
                pt.J070211FS2(Mn.複保F, "7219Z")
                pt.J070211FS3(Mn.複保F, "7219Z")
                pt.J070211FS4(Mn.複保F, "7219Z")
                pt.J070211FS5("7219Z")
                pt.J070211FS6("7219Z")
                pt.J070211FS7("7219Z")
                pt.J070211FS8("7219Z")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（１－９）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            PriSelSet(206)                                             '数値種類をセット
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－９）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－９）附表続紙", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070219FZ1", "様式７－２（１－９）附表続紙", "実様7-2(1-9)附続.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 様070219_Click(sender As Object, e As EventArgs) Handles 様070219.Click

        Prs_処理Ctrl("7219")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7219", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211更(0, "7219", "7219Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211画.aspx")
        End If

        If 処理4.Checked = True Then
            PriSelSet(207)                                             '数値種類をセット
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－９）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '20110407
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－９）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070219", "様式７－２（１－９）", "実様7-2(1-9).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 様07021AF_Click(sender As Object, e As EventArgs) Handles 様07021AF.Click

        Dim C As Integer = 0

        Prs_処理Ctrl("721A")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For C = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, C, "721A", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "721A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211F更1(0, "721A")
                kou.J070211F更2(0, "721A")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ : pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ : pt.gdiv = gdiv
            Try
                pt.J070211FS1(Mn.複保F, "721A")                                    '様式７－２（１－１０）附表
                pt.J070211FS2(Mn.複保F, "721A")
                pt.J070211FS3(Mn.複保F, "721A")
                pt.J070211FS4(Mn.複保F, "721A")
                pt.J070211FS5("721A")
                pt.J070211FS6("721A")
                pt.J070211FS7("721A")
                pt.J070211FS8("721A")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（１－１０）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            PriSelSet(240)                                             '数値種類をセット
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－１０）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－１０）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07021AF1", "様式７－２（１－１０）附表", "実様7-2(1-10)附.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 様07021AFZ_Click(sender As Object, e As EventArgs) Handles 様07021AFZ.Click

        Dim C As Integer = 0
        Prs_処理Ctrl("721AZ")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For C = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, C, "721AZ", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "721AZ", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211FZ更1(0, "721AZ")
                kou.J070211FZ更2(0, "721AZ")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211FZ画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ : pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ : pt.gdiv = gdiv
            Try
                pt.J070211FS1(Mn.複保F, "721AZ")                                    '様式７－２（１－１０）附表続紙
                pt.J070211FS2(Mn.複保F, "721AZ")
                pt.J070211FS3(Mn.複保F, "721AZ")
                pt.J070211FS4(Mn.複保F, "721AZ")
                pt.J070211FS5("721AZ")
                pt.J070211FS6("721AZ")
                pt.J070211FS7("721AZ")
                pt.J070211FS8("721AZ")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（１－１０）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            PriSelSet(241)                                             '数値種類をセット
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－１０）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－１０）附表続紙", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07021AFZ1", "様式７－２（１－１０）附表続紙", "実様7-2(1-10)附続.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 様07021A_Click(sender As Object, e As EventArgs) Handles 様07021A.Click

        Prs_処理Ctrl("721A")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "721A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211更(0, "721A", "721AZ")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211画.aspx")
        End If

        If 処理4.Checked = True Then
            PriSelSet(242)                                             '数値種類をセット
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－１０）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '20110407
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－１０）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07021A", "様式７－２（１－１０）", "実様7-2(1-10).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click
        Window_Open("PDF/HELP_KJ1_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "ヘルプ")
    End Sub

    Protected Sub 事業名設定_Click(sender As Object, e As EventArgs) Handles 事業名設定.Click
        Prs_処理Ctrl("")

        pm.gmenu = "JMENU1_K721.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("附表設定J.aspx")

    End Sub

    Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click
        Prs_処理Ctrl("")

        pm.gmenu = "JMENU1_K721.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Mn.再設F = 1
        Session("JMENU1") = Mn
        Response.Redirect("複数選択.aspx")

    End Sub

    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click

        Dim pCHECK As Boolean = 複保.Checked

        Prs_処理Ctrl("")

        If 処理4.Checked = True Then
            If SelStatus() = True Then
                PriSelSet(999)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（選択）", "")
            Else
                PriSelSet(0)    '1:選択　それ以外すべて
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（一括）", "")
            End If

            Window_Open("JPRINT.aspx?P=J", "一括印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) '20110407
            Prs_状況Set()
        End If

    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click

        Mn.再設F = 1
        If 処理1.Checked = True Then Mn.処理F = 1
        If 処理2.Checked = True Then Mn.処理F = 2
        If 処理3.Checked = True Then Mn.処理F = 3
        If 処理4.Checked = True Then Mn.処理F = 4
        If 処理5.Checked = True Then Mn.処理F = 5
        If 処理6.Checked = True Then Mn.処理F = 6
        If 複保.Checked = True Then Mn.複保F = 1 Else Mn.複保F = 0
        Session("JMENU1") = Mn

        If gmenu1 = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu1)
        End If

    End Sub

    '新しいウィンドウを立ち上げるメソッド
    '引数１：開きたいウインドウの名前（パス）
    '引数２：新しく開いたウインドウのタイトル
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        System.Web.UI.ScriptManager.RegisterStartupScript(Me, Me.GetType, "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub

    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        '型Aのメッセージボックス表示（遷移しないメッセージ表示）
        pMsg2 = pMsg2.Replace(ControlChars.Cr, "").Replace(ControlChars.Lf, "").Replace("'", "").Replace("""", "")     '2015/04/08
        System.Web.UI.ScriptManager.RegisterStartupScript(Me, Me.GetType, pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub

    Private Sub JMsgBox2(pMsg1 As String, pMsg2 As String)
        pMsg2 = pMsg2.Replace(ControlChars.Cr, "").Replace(ControlChars.Lf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub

    'CSVファイル出力：指定の様式をCSVファイル出力します
    Private Function CSVFILE_NAME_SET(複数様式 As String, SET表識別 As String, 様式名 As String, ファイル名 As String) As Boolean
        Dim CL As New OdbcDbIf
        Dim pReadF As Boolean = False
        Dim pFILE_NAME As String = ""
        Dim pSet様式名 As String = ""
        CSVFILE_NAME_SET = False
        userid.Value = guserid : menu.Value = gmenu : 年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
        Try
            pReadF = True : pSet様式名 = 様式名 : pFILE_NAME = ファイル名
            様式.Value = SET表識別 : CSV.Value = pFILE_NAME : 様式名称.Value = pSet様式名 : 処理.Value = "出力処理"
            CSVFILE_NAME_SET = True
        Catch ex As Exception
            MSG_STR.Value = ex.Message : MSG_KBN.Value = "1" : CSVFILE_NAME_SET = False
        Finally
        End Try
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Dim pDWNAME As String
        Dim pDWPATH As String

        If 処理.Value = "ダウンロード" Then
            '2011/07/04ｽｸﾘﾌﾟﾄ追加
            処理.Value = ""
            pDWNAME = DWNAME.Value
            pDWPATH = DWPATH.Value
            Try
                DWNAME.Value = "" : DWPATH.Value = ""
                If Not String.Equals(pDWPATH, CType(Session.Item("JMENU1_K721_DWPATH"), String)) Then Exit Try
                With System.Web.HttpContext.Current.Response
                    .Clear()                                                                            '// クリア
                    .Buffer = True                                                                      '// バッファ有効
                    .ContentType = "application/octet-stream"                                           '// 出力ファイル補正(CONTENT-TYPEにoctet/streamを指定)
                    .ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                    .AddHeader("content-disposition", "attachment; filename=" + System.Web.HttpUtility.UrlEncode(pDWNAME)) '// ファイル名指定
                    .TransmitFile(pDWPATH)                                                              '// ファイルのダウンロード
                    .Flush()
                    .SuppressContent = True
                End With
            Catch ex As Exception
                System.Web.HttpContext.Current.Response.ClearHeaders()
                System.Web.HttpContext.Current.Response.ContentEncoding = System.Text.Encoding.UTF8
                JMsgBox("ダウンロード", ex.Message)
            End Try
        End If

        If 処理.Value = "出力処理" Then
            処理.Value = ""
            CSV出力処理(Mn.複保F, 様式名称.Value)
            実行中.Hide()
        Else
            処理.Value = ""
        End If

    End Sub
End Class
