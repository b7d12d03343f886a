' Handles the buttons of a menu page for the 様式７－２ (1-8), (1-9) and (1-10) forms and their 附表 and
' 続紙, plus help, settings, batch print and exit. Each form handler checks the 処理 options in a
' fixed order. 処理2 runs the mae and kou steps when gLock is 0, then redirects, which ends the
' request. 処理4 and 処理5 in the 附表 handlers first run the pt steps; 処理4 then registers a print
' window and logs, 処理5 fills hidden fields through CSVFILE_NAME_SET, and 処理6 opens a PDF named by
' year. The navigation handlers pass state to the next page through Session.
Imports System.Data.Odbc
Imports System.Web.UI
Imports Microsoft.AspNet.FriendlyUrls.Resolvers

Partial Public Class JMENU2_K721
  Inherits System.Web.UI.Page
  '共通変数

  '======================================================================================
  '様式７－２（１－８）様式名称ＣＳＶ
  '======================================================================================
  Protected Sub 様070218_Click(sender As Object, e As EventArgs) Handles 様070218.Click

    ' Each handler passes its own form code here. The same string then goes into every mae, kou
    ' and pt call below, and the 続紙 variants use the code with a trailing Z.
    Prs_処理Ctrl("7218")

    ' Response.Redirect ends the request, so when 処理2 is checked the 処理4 to 処理6 branches below
    ' never run in that click, even if they are also checked.
    If 処理2.Checked Then
      ' When gLock is non-zero, no mae or kou call is made, but the redirect at the end of this
      ' branch still happens.
      If gLock = 0 Then
        mae.Open()
        Try
        ' mae is closed in Finally before kou opens. If JIS前07 throws, the exception leaves the
        ' handler after Close, so the kou steps and the redirect are skipped.
        Call mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7218", Mn.複保F, StHcd組, 887)
        Finally
        mae.Close()
        End Try

        kou.Open()
        Try
        ' kou receives the year and the two codes as fields rather than as arguments, so they must
        ' be assigned before J070211更 is called.
        kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The third argument is the matching 続紙 code, 7218Z here, so one call receives both the
        ' main code and the continuation code.
        Call kou.J070211更(0, "7218", "7218Z")
        Finally
        kou.Close()
        End Try
      End If
      Response.Redirect("J070211画.aspx")
    End If
    If 処理4.Checked = True Then
      ' Each print button passes its own number to PriSelSet: 204 here, 205 to 207 and 240 to 242
      ' in the other handlers. 一括処理 uses 999 or 0 instead.
      PriSelSet(204)
      ' Window_Open only registers a startup script, so the JPRINT window opens in the browser
      ' after this postback returns. By then JS印, Log_Put and Prs_状況Set below have already run on
      ' the server.
      Window_Open("JPRINT.aspx?P=" & "J", "様式７－２（１－８）印刷")
      Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
      cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－８）", "")
      Prs_状況Set()
    End If
    If 処理5.Checked = True Then
      ' CSVFILE_NAME_SET writes no file itself. It fills hidden page fields, here with JY070218
      ' and 実様7-2(1-8).csv, and these go back to the browser with the page.
      CSVFILE_NAME_SET(Mn.複保F, "JY070218", "様式７－２（１－８）", "実様7-2(1-8).csv")
    End If
    If 処理6.Checked = True Then
      ' The file name uses the year of gﾈﾝﾄﾞ as four digits. 様070219 and 様07021A open the same
      ' J0702011_ file.
      Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End If

  End Sub

  '==========================================================================
  '〔様式７－２（１－９）附表〕
  '==========================================================================
  Protected Sub 様070219F_Click(sender As Object, e As EventArgs) Handles 様070219F.Click

    Dim s As Integer = 0

    Prs_処理Ctrl("7219")

    If 処理2.Checked Then
      If gLock = 0 Then
        mae.Open()
        Try
        ' JIS前07 runs 60 times with s from 1 to 60 as its fifth argument and JISY08KF721, then
        ' once more with 0 and JISY08KF722. The count of 60 is fixed, not taken from data.
        For s = 1 To 60
          Call mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7219", Mn.複保F, StHcd組, 887)
        Next s
        Call mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7219", Mn.複保F, StHcd組, 887)
        Finally
        mae.Close()
        End Try

        kou.Open()
        Try
        kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The two kou steps run in order, 1 then 2. If the first throws, the second is skipped and
        ' Finally still closes kou.
        Call kou.J070211F更1(0, "7219")
        Call kou.J070211F更2(0, "7219")
        Finally
        kou.Close()
        End Try
      End If
      ' The 附表 handlers land on J070211F画.aspx, while the main form handlers use J070211画.aspx.
      Response.Redirect("J070211F画.aspx")
    End If
    ' Print and CSV both need the pt preparation, so it runs before either branch. If any step
    ' throws, the later steps are skipped, an alert is queued and the handler ends, so the print
    ' and CSV branches below do not run. pt.Close always runs.
    If 処理4.Checked = True Or 処理5.Checked = True Then
      ' pt.Open sits outside the Try. An exception from Open is therefore not turned into an
      ' alert, and pt.Close is not reached for it. The fields must be set before the FS steps,
      ' which run in order 1 to 8.
      pt.Open()
      pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
      pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
      pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
      pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
      pt.gdiv = gdiv
      Try
        pt.J070211FS1(Mn.複保F, "7219")
        pt.J070211FS2(Mn.複保F, "7219")
        pt.J070211FS3(Mn.複保F, "7219")
        pt.J070211FS4(Mn.複保F, "7219")
        pt.J070211FS5("7219")
        pt.J070211FS6("7219")
        pt.J070211FS7("7219")
        pt.J070211FS8("7219")

      Catch ex As Exception
        Call JMsgBox("準備処理　様式７－２（１－９）附表", ex.Message)
        Exit Sub
      Finally
        pt.Close()
      End Try

    End If

    If 処理4.Checked = True Then
      PriSelSet(205)
      Window_Open("JPRINT.aspx?P=" & "J", "様式７－２（１－９）附表印刷")
      Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
      cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－９）附表", "")
      Prs_状況Set()
    End If
    If 処理5.Checked = True Then
      CSVFILE_NAME_SET(Mn.複保F, "JY070219F1", "様式７－２（１－９）附表", "実様7-2(1-9)附.csv")
    End If
    If 処理6.Checked = True Then
      ' 様07021AF opens this same J0702011F_ file.
      Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End If

  End Sub

  '==========================================================================
  '〔様式７－２（１－９）附表続紙〕
  '==========================================================================
  Protected Sub 様070219FZ_Click(sender As Object, e As EventArgs) Handles 様070219FZ.Click

    Dim s As Integer = 0

    ' This handler passes 7219Z everywhere. Apart from that code, it differs from 様070219F only in
    ' the FZ kou steps, the redirect target, the PriSelSet number and the output names.
    Prs_処理Ctrl("7219Z")

    If 処理2.Checked Then
      If gLock = 0 Then
        mae.Open()
        Try
        For s = 1 To 60
          Call mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7219Z", Mn.複保F, StHcd組, 887)
        Next s
        Call mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7219Z", Mn.複保F, StHcd組, 887)
        Finally
        mae.Close()
        End Try

        kou.Open()
        Try
        kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Call kou.J070211FZ更1(0, "7219Z")
        Call kou.J070211FZ更2(0, "7219Z")
        Finally
        kou.Close()
        End Try
      End If
      Response.Redirect("J070211FZ画.aspx")
    End If

    ' This is the same preparation as in 様070219F, so the same rule holds: a failure shows an
    ' alert with this form's title and skips printing and CSV.
    If 処理4.Checked = True Or 処理5.Checked = True Then
      pt.Open()
      pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
      pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
      pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
      pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
      pt.gdiv = gdiv
      Try
        pt.J070211FS1(Mn.複保F, "7219Z")
        pt.J070211FS2(Mn.複保F, "7219Z")
        pt.J070211FS3(Mn.複保F, "7219Z")
        pt.J070211FS4(Mn.複保F, "7219Z")
        pt.J070211FS5("7219Z")
        pt.J070211FS6("7219Z")
        pt.J070211FS7("7219Z")
        pt.J070211FS8("7219Z")

      Catch ex As Exception
        Call JMsgBox("準備処理　様式７－２（１－９）附表続紙", ex.Message)
        Exit Sub
      Finally
        pt.Close()
      End Try

    End If

    If 処理4.Checked = True Then
      PriSelSet(206)
      Window_Open("JPRINT.aspx?P=" & "J", "様式７－２（１－９）附表続紙印刷")
      Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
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

  '==========================================================================
  '様式７－２（１－９）ＣＳＶ
  '==========================================================================
  Protected Sub 様070219_Click(sender As Object, e As EventArgs) Handles 様070219.Click

    ' 様070219F also passes 7219 here, so the main form and its 附表 share one code.
    Prs_処理Ctrl("7219")

    If 処理2.Checked Then
      If gLock = 0 Then
        mae.Open()
        Try
        ' Unlike the 附表 handlers, the main form runs JIS前07 once, with JISY08K7 and 0, and has no
        ' 60-step loop.
        Call mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7219", Mn.複保F, StHcd組, 887)
        Finally
        mae.Close()
        End Try

        kou.Open()
        Try
        kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' As in 様070218, the third argument is the 続紙 code, 7219Z.
        Call kou.J070211更(0, "7219", "7219Z")
        Finally
        kou.Close()
        End Try
      End If
      Response.Redirect("J070211画.aspx")
    End If

    If 処理4.Checked = True Then
      PriSelSet(207)
      Window_Open("JPRINT.aspx?P=" & "J", "様式７－２（１－９）印刷")
      Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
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

  '==========================================================================
  '〔様式７－２（１－１０）附表〕
  '==========================================================================
  Protected Sub 様07021AF_Click(sender As Object, e As EventArgs) Handles 様07021AF.Click

    Dim s As Integer = 0

    Prs_処理Ctrl("721A")

    If 処理2.Checked Then
      If gLock = 0 Then
        '前期処理実行
        mae.Open()
        Try
        For s = 1 To 60
          ' This is the same 60-plus-one sequence as in 様070219F, with code 721A.
          Call mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "721A", Mn.複保F, StHcd組, 887)
        Next s
        Call mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "721A", Mn.複保F, StHcd組, 887)
        Finally
        mae.Close()
        End Try

        kou.Open()
        Try
        kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Call kou.J070211F更1(0, "721A")
        Call kou.J070211F更2(0, "721A")
        Finally
        kou.Close()
        End Try
      End If
      Response.Redirect("J070211F画.aspx")
    End If

    ' This is the same preparation as in 様070219F. A failure alerts with the (1-10) 附表 title and
    ' ends the handler before printing or CSV.
    If 処理4.Checked = True Or 処理5.Checked = True Then

      pt.Open()
      pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
      pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
      pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
      pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
      pt.gdiv = gdiv
      Try
        pt.J070211FS1(Mn.複保F, "721A")
        pt.J070211FS2(Mn.複保F, "721A")
        pt.J070211FS3(Mn.複保F, "721A")
        pt.J070211FS4(Mn.複保F, "721A")
        pt.J070211FS5("721A")
        pt.J070211FS6("721A")
        pt.J070211FS7("721A")
        pt.J070211FS8("721A")

      Catch ex As Exception
        Call JMsgBox("準備処理　様式７－２（１－１０）附表", ex.Message)
        Exit Sub
      Finally
        pt.Close()
      End Try
    End If

    If 処理4.Checked = True Then
      PriSelSet(240)
      Window_Open("JPRINT.aspx?P=" & "J", "様式７－２（１－１０）附表印刷")
      Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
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

  '==========================================================================
  '〔様式７－２（１－１０）附表続紙〕
  '==========================================================================
  Protected Sub 様07021AFZ_Click(sender As Object, e As EventArgs) Handles 様07021AFZ.Click

    Dim s As Integer = 0

    Prs_処理Ctrl("721AZ")

    If 処理2.Checked Then
      If gLock = 0 Then
        mae.Open()
        Try
        For s = 1 To 60
          ' This is the same loop with the 続紙 code 721AZ, which is also passed to the FZ kou steps
          ' and to every pt step below.
          Call mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "721AZ", Mn.複保F, StHcd組, 887)
        Next s
        Call mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "721AZ", Mn.複保F, StHcd組, 887)
        Finally
        mae.Close()
        End Try

        kou.Open()
        Try
        kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Call kou.J070211FZ更1(0, "721AZ")
        Call kou.J070211FZ更2(0, "721AZ")
        Finally
        kou.Close()
        End Try
      End If
      Response.Redirect("J070211FZ画.aspx")
    End If

    If 処理4.Checked = True Or 処理5.Checked = True Then
      pt.Open()
      pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
      pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
      pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
      pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
      pt.gdiv = gdiv
      Try
        pt.J070211FS1(Mn.複保F, "721AZ")
        pt.J070211FS2(Mn.複保F, "721AZ")
        pt.J070211FS3(Mn.複保F, "721AZ")
        pt.J070211FS4(Mn.複保F, "721AZ")
        pt.J070211FS5("721AZ")
        pt.J070211FS6("721AZ")
        pt.J070211FS7("721AZ")
        pt.J070211FS8("721AZ")

      Catch ex As Exception
        Call JMsgBox("準備処理　様式７－２（１－１０）附表続紙", ex.Message)
        Exit Sub
      Finally
        pt.Close()
      End Try
    End If

    If 処理4.Checked = True Then
      PriSelSet(241)
      Window_Open("JPRINT.aspx?P=" & "J", "様式７－２（１－１０）附表続紙印刷")
      Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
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

  '==========================================================================
  '様式７－２（１－１０）ＣＳＶ
  '==========================================================================
  Protected Sub 様07021A_Click(sender As Object, e As EventArgs) Handles 様07021A.Click

    Prs_処理Ctrl("721A")

    If 処理2.Checked Then
      If gLock = 0 Then
        mae.Open()
        Try
        ' This is the single JISY08K7 call used by the main forms, with code 721A.
        Call mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "721A", Mn.複保F, StHcd組, 887)
        Finally
        mae.Close()
        End Try

        kou.Open()
        Try
        kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The third argument is 721AZ, the 続紙 code of this form.
        Call kou.J070211更(0, "721A", "721AZ")
        Finally
        kou.Close()
        End Try
      End If
      Response.Redirect("J070211画.aspx")
    End If

    If 処理4.Checked = True Then
      PriSelSet(242)
      Window_Open("JPRINT.aspx?P=" & "J", "様式７－２（１－１０）印刷")
      Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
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

  '==========================================================================
  'その他処理
  '==========================================================================
  Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click

    ' The help PDF follows the same naming by four-digit year as the 計算式表示 files.
    Window_Open("PDF/HELP_KJ1_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "ヘルプ")

  End Sub

  '２次メニュー
  '==========================================================================
  '事業名設定
  '==========================================================================
  Protected Sub 事業名設定_Click(sender As Object, e As EventArgs) Handles 事業名設定.Click

    Prs_処理Ctrl("")
    pm.gmenu = "JMENU2_K721.aspx"
    pm.gmenu1 = "JMENU2.aspx"
    pm.gmenu2 = ""
    pm.gmenu3 = ""
    ' Session carries pm across the redirect, so it must be stored before Response.Redirect, which
    ' ends the request. gmenu2 and gmenu3 are cleared so that no earlier value is carried along.
    Session.Item("Param") = pm
    Response.Redirect("附表設定J.aspx")

  End Sub

  '==========================================================================
  '複数保険者設定
  '==========================================================================
  Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click

    Prs_処理Ctrl("")
    pm.gmenu = "JMENU2_K721.aspx"
    pm.gmenu1 = "JMENU2.aspx"
    pm.gmenu2 = ""
    pm.gmenu3 = ""
    Session.Item("Param") = pm
    ' Unlike 事業名設定, this also sets Mn.再設F to 1 and stores Mn under JMENU2, the same key that 終了
    ' writes.
    Mn.再設F = 1
    Session.Item("JMENU2") = Mn
    Response.Redirect("複数選択.aspx")

  End Sub

  '==========================================================================
  '一括処理
  '==========================================================================
  Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click

    Dim f As Boolean

    f = 複保.Checked        '複数保険者チェック

    Prs_処理Ctrl("")
    If 処理4.Checked = True Then

      '印刷処理（選択）
      If SelStatus() = True Then
        ' SelStatus chooses between a selected print (999) and a full batch (0). Only the log text
        ' differs otherwise.
        PriSelSet(999)
        cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（選択）", "")
        '一括印刷
      Else
        PriSelSet(0)
        cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（一括）", "")
      End If
      Window_Open("JPRINT.aspx?P=" & "J", "一括印刷")
      ' Here the sixth argument is the literal 1, where the form handlers pass StHcd組.
      Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
      Prs_状況Set()
    End If

  End Sub

  '==========================================================================
  '終了
  '==========================================================================
  Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click

    ' The checks run from 処理1 to 処理6, so if several are checked the highest number wins. If none
    ' is checked, 処理F keeps its earlier value.
    Mn.再設F = 1
    If 処理1.Checked = True Then Mn.処理F = 1
    If 処理2.Checked = True Then Mn.処理F = 2
    If 処理3.Checked = True Then Mn.処理F = 3
    If 処理4.Checked = True Then Mn.処理F = 4
    If 処理5.Checked = True Then Mn.処理F = 5
    If 処理6.Checked = True Then Mn.処理F = 6

    ' The checkbox state is stored as 1 or 0, the form in which the handlers pass Mn.複保F on.
    If 複保.Checked = True Then
      Mn.複保F = 1
    Else
      Mn.複保F = 0
    End If

    ' Mn must be in Session before the redirect below ends the request.
    Session.Item("JMENU2") = Mn

    ' An empty gmenu1 falls back to JMENU2.aspx; otherwise the stored return page is used.
    If gmenu1 = "" Then
      Response.Redirect("JMENU2.aspx")
    Else
      Response.Redirect(gmenu1)
    End If

  End Sub

  '共通処理
  '========================================================================================
  'Window_Open 印刷画面
  '========================================================================================
  Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")

    ' Every call uses the same empty key with this page's type, and a script with the same type
    ' and key is registered only once. So in one request, only the first Window_Open call takes
    ' effect. pTitle is the window name, so opening the same title again reuses that browser
    ' window.
    ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)

  End Sub
  'メッセージボックス
  Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

    ' CR, LF and both quote characters are removed so the text cannot end the single-quoted
    ' JavaScript string. For example, File 'a' missing followed by CRLF and more becomes File a
    ' missingmore.
    pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(ControlChars.Quote, "")

    ' pMsg1 also serves as the script key, so alerts with different titles each register once per
    ' request. The \n in the VB string reaches the browser as a JavaScript newline escape.
    ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)

  End Sub
  Private Sub JMsgBox2(pMsg1 As String, pMsg2 As String)

    pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(ControlChars.Quote, "")

    ' RegisterClientScriptBlock places the script near the start of the form rather than at its
    ' end. The fixed key Mess1 allows only one such alert per request.
    ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

  End Sub

  'csvファイル名設定処理
  '########################################################################################
  '　引数：複数様式     …  複保F
  '　　　  SET表識別    …  様式名称CSV
  '　　　  様式名       …  様式名称
  '　　　  ファイル名   …  T帳票ファイル名
  '########################################################################################
  Private Function CSVFILE_NAME_SET(複数様式 As String, SET表識別 As String, 様式名 As String, ファイル名 As String) As Boolean

    ' This fills hidden fields for an output request: the user, the menu, the year as yyyy/MM/dd,
    ' both codes, and the name from 保険者マスタ. It then adds the form identifier, the file name, the
    ' form title and the fixed action text 出力処理.
    Dim db As New OdbcDbIf
    Dim bln As Boolean = False
    Dim FILE名 As String = ""
    Dim 様式名称値 As String = ""
    Dim ExcelF As Boolean = False

    CSVFILE_NAME_SET = ExcelF

    userid.Value = guserid
    menu.Value = gmenu

    年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
    TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

    ' The condition is built by plain concatenation, so with codes 13 and 100 it reads TCD = 13
    ' AND HCD = 100. The last argument is passed as an empty string.
    HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

    Try
      bln = True
      '■様式名称切り分け
      様式名称値 = 様式名
      FILE名 = ファイル名
      様式.Value = SET表識別

      ' Traced from 様070218 with 処理5: 様式 holds JY070218, CSV holds 実様7-2(1-8).csv, and 様式名称 holds
      ' 様式７－２（１－８）.
      CSV.Value = FILE名
      様式名称.Value = 様式名称値
      処理.Value = "出力処理"

    Catch ex As Exception
      ' On an exception, the message and kind 1 go into MSG_STR and MSG_KBN rather than an alert.
      ' Fields assigned before the failing line keep their new values.
      MSG_STR.Value = ex.Message
      MSG_KBN.Value = "1"
      ExcelF = False
    Finally
    End Try

    CSVFILE_NAME_SET = ExcelF

  End Function

End Class
