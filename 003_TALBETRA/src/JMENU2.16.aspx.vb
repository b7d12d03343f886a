' Handles the button clicks of a menu page, with one handler per 様式 named in its titles. Each
' handler acts on whichever 処理 options are checked, for the current gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Every handler first calls Prs_処理Ctrl and then tests each option in a separate If:
' 処理2 refreshes data through mae and then kou and redirects to the 様式's 画 page, 処理4 prints, 処理5
' sets up a CSV file and 処理6 opens a PDF chosen by year. Only 様0600B0 also handles 処理1, a run
' through mae, ten, kou and jan that ends in a message box. mae, kou and ten are each opened
' before their calls and closed afterwards, and kou gets the three key values before any of its
' update calls.
Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    '共通データ

    '業務固有

    Protected Sub 様060030_Click(sender As Object, e As EventArgs) Handles 様060030.Click
        ' Called first in every handler, before any 処理 option is read; keep that order when adding
        ' a handler.
        Prs_処理Ctrl()
        ' Each option has its own If rather than an ElseIf, so several checked options would run
        ' in turn, but the redirect that closes this block ends the request before the 処理4, 処理5
        ' and 処理6 checks are reached.
        If 処理2.Checked() = True Then
            ' When gLock is nonzero the refresh is skipped, yet the redirect below still runs, so
            ' a lock stops recomputation but not navigation to the 画 page.
            If gLock = 0 Then
                ' The Try/Finally makes mae.Close run even when a JIS前 call throws; the exception
                ' still propagates, so the kou block and the redirect are then skipped.
                mae.Open()
                Try
                ' Both calls differ only in the code string; the fifth argument 2 is what
                ' separates this handler from 様060040, which passes 3 to the same two codes, and
                ' the last three arguments match the JS印 call in the print branch.
                mae.JIS前("JISY07001", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, 1, EdHcd市) '短期入所生活介護
                mae.JIS前("JISY07002", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, 1, EdHcd市) '指定短期入所生活介護
                Finally
                mae.Close()
                End Try
                ' kou is opened only after mae has been closed, so the two are never open together
                ' in this handler.
                kou.Open()
                Try
                ' The update calls below receive only 0 or nothing, so these three assignments are
                ' the only place where the current selection reaches kou in this handler, and they
                ' must come before the first update call.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Fixed order: the two CL calls first, then groups 11–13, 21–23, 31–33 and 41–43,
                ' each with ST() between its first and second call, then 51 and 52 with no ST();
                ' the other handlers repeat this shape with their own prefix, so keep ST() in
                ' these positions when editing.
                kou.J06003更CL1(0)
                kou.J06003更CL2(0)
                kou.J06003更11(0)
                kou.J06003更ST()
                kou.J06003更12(0)
                kou.J06003更13(0)
                kou.J06003更21(0)
                kou.J06003更ST()
                kou.J06003更22(0)
                kou.J06003更23(0)
                kou.J06003更31(0)
                kou.J06003更ST()
                kou.J06003更32(0)
                kou.J06003更33(0)
                kou.J06003更41(0)
                kou.J06003更ST()
                kou.J06003更42(0)
                kou.J06003更43(0)
                kou.J06003更51(0)
                kou.J06003更52(0)
                Finally
                ' Runs even if an update call throws, so kou is closed before the exception leaves
                ' the handler and the redirect is skipped.
                kou.Close()
                End Try
            End If
            ' Response.Redirect(String) ends the current response, so nothing after this line runs
            ' in this request; it is reached whether or not gLock allowed the refresh, and the
            ' target page carries this 様式's number, J06003.
            Response.Redirect("J06003画.aspx")
        End If
        ' Print branch: each handler passes its own number to PriSelSet, 150 here and one higher
        ' in each following handler up to 158 in 様060111Z.
        If 処理4.Checked() = True Then
            PriSelSet(150)
            ' The print window is opened before JS印, the log entry and Prs_状況Set, in the same
            ' order in every handler; the window title reappears in the log's action text.
            Window_Open("JPRINT.aspx?P=J", "様式６（３）") '新しいWindowをOpen
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市) '短期入所生活介護
            ' gﾈﾝﾄﾞ is passed twice, with the text of HNM; of the string arguments only the action
            ' text changes between handlers.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６（３）", "") ' Log
            Prs_状況Set()
        End If
        ' CSV branch: the id, the display title and the file name are all literal strings for this
        ' 様式, so a new 様式 needs all three set by hand.
        If 処理5.Checked() = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06003", "様式６（３）", "実様6(3).csv")
        End If
        ' The path joins a literal prefix with gﾈﾝﾄﾞ formatted as "yyyy", so only the year part of
        ' gﾈﾝﾄﾞ picks the file: for this handler the name is PDF/J060003_, then that year, then
        ' .pdf.
        If 処理6.Checked() = True Then
            Window_Open("PDF/J060003_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as 様060030 but for 様式６（４）: JIS前 gets 3 as its fifth argument, and the kou sequence
    ''' has only the 21–23, 31–33 and 51–52 groups, with no 11–13 or 41–43 calls.
    ''' </summary>
    Protected Sub 様060040_Click(sender As Object, e As EventArgs) Handles 様060040.Click
        Prs_処理Ctrl()
        If 処理2.Checked() = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07001", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 3, Mn.複保F, 1, EdHcd市) '介護予防短期入所生活介護
                mae.JIS前("JISY07002", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 3, Mn.複保F, 1, EdHcd市) '指定介護予防短期入所生活介護
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J06004更CL1(0)
                kou.J06004更CL2(0)
                kou.J06004更21(0)
                kou.J06004更ST()
                kou.J06004更22(0)
                kou.J06004更23(0)
                kou.J06004更31(0)
                kou.J06004更ST()
                kou.J06004更32(0)
                kou.J06004更33(0)
                kou.J06004更51(0)
                kou.J06004更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06004画.aspx")
        End If
        If 処理4.Checked() = True Then
            PriSelSet(151)
            Window_Open("JPRINT.aspx?P=J", "様式６（４）") '新しいWindowをOpen
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市) '介護予防短期入所生活介護
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６（４）", "") ' Log
            Prs_状況Set()
        End If
        If 処理5.Checked() = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06004", "様式６（４）", "実様6(4).csv")
        End If
        If 処理6.Checked() = True Then
            Window_Open("PDF/J060004_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as 様060030 for 様式６（５）, except that JIS前 receives the A-suffixed codes with 0 as
    ''' the fifth argument; the J06005 sequence has all four ST()-split groups plus 51 and 52.
    ''' </summary>
    Protected Sub 様060050_Click(sender As Object, e As EventArgs) Handles 様060050.Click
        Prs_処理Ctrl()
        If 処理2.Checked() = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07001A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市) '短期入所療養介護（介護老人保健施設）
                mae.JIS前("JISY07002A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市) '指定短期入所療養介護（介護老人保健施設）
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J06005更CL1(0)
                kou.J06005更CL2(0)
                kou.J06005更11(0)
                kou.J06005更ST()
                kou.J06005更12(0)
                kou.J06005更13(0)
                kou.J06005更21(0)
                kou.J06005更ST()
                kou.J06005更22(0)
                kou.J06005更23(0)
                kou.J06005更31(0)
                kou.J06005更ST()
                kou.J06005更32(0)
                kou.J06005更33(0)
                kou.J06005更41(0)
                kou.J06005更ST()
                kou.J06005更42(0)
                kou.J06005更43(0)
                kou.J06005更51(0)
                kou.J06005更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06005画.aspx")
        End If
        If 処理4.Checked() = True Then
            PriSelSet(152)
            Window_Open("JPRINT.aspx?P=J", "様式６（５）") '新しいWindowをOpen
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市) '短期入所療養介護（介護老人保健施設）
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６（５）", "") ' Log
            Prs_状況Set()
        End If
        If 処理5.Checked() = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06005", "様式６（５）", "実様6(5).csv")
        End If
        If 処理6.Checked() = True Then
            Window_Open("PDF/J060005_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors 様060050 for 様式６（６）: the B-suffixed codes with 0, then J06006 update calls in the
    ''' same order.
    ''' </summary>
    Protected Sub 様060060_Click(sender As Object, e As EventArgs) Handles 様060060.Click
        Prs_処理Ctrl()
        If 処理2.Checked() = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07001B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市) '介護予防短期入所療養介護（介護老人保健施設）
                mae.JIS前("JISY07002B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市) '指定介護予防短期入所療養介護（介護老人保健施設）
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J06006更CL1(0)
                kou.J06006更CL2(0)
                kou.J06006更11(0)
                kou.J06006更ST()
                kou.J06006更12(0)
                kou.J06006更13(0)
                kou.J06006更21(0)
                kou.J06006更ST()
                kou.J06006更22(0)
                kou.J06006更23(0)
                kou.J06006更31(0)
                kou.J06006更ST()
                kou.J06006更32(0)
                kou.J06006更33(0)
                kou.J06006更41(0)
                kou.J06006更ST()
                kou.J06006更42(0)
                kou.J06006更43(0)
                kou.J06006更51(0)
                kou.J06006更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06006画.aspx")
        End If
        If 処理4.Checked() = True Then
            PriSelSet(153)
            Window_Open("JPRINT.aspx?P=J", "様式６（６）") '新しいWindowをOpen
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市) '介護予防短期入所療養介護（介護老人保健施設）
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６（６）", "") ' Log
            Prs_状況Set()
        End If
        If 処理5.Checked() = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06006", "様式６（６）", "実様6(6).csv")
        End If
        If 処理6.Checked() = True Then
            Window_Open("PDF/J060006_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' The only handler that acts on 処理1; that branch ends with a message box instead of a
    ''' redirect, and its 処理2 branch uses a single kou call instead of a grouped sequence.
    ''' </summary>
    Protected Sub 様0600B0_Click(sender As Object, e As EventArgs) Handles 様0600B0.Click
        Prs_処理Ctrl()
        ' Order of the run: mae, then ten, then kou, then jan.JS画, then the log and the two Prs_
        ' refreshes; each object is closed before the next is opened.
        If 処理1.Checked() = True Then
            mae.Open()
            Try
            mae.JIS前("JISY07001C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市) '介護医療院
            Finally
            mae.Close()
            End Try
            ten.Open()
            ' ten gets the same three key values that kou gets, before its single call with
            ' Mn.複保F.
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ten.J0600B転(Mn.複保F)
            ten.Close()
            kou.Open()
            Try
            kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' Here J0600B更 receives Mn.複保F, while the 処理2 branch below passes 0 to the same
            ' method.
            kou.J0600B更(Mn.複保F)
            Finally
            kou.Close()
            End Try
            ' JS画 takes seven arguments, with 0 before Mn.複保F and 887 last, whereas JS印 in the
            ' print branch takes six ending in EdHcd市, so the two argument lists are not
            ' interchangeable.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "データ集計処理　様式６－Ｂ", "")
            ' Prs_有無Set is called only here, after the run and before Prs_状況Set, which every print
            ' branch also calls.
            Prs_有無Set()
            Prs_状況Set()
            ' No redirect follows, so after the message the 処理2, 処理4, 処理5 and 処理6 checks are still
            ' evaluated in this same request.
            JMsgBox("様式第６－Ｂ", "データ集計処理が終了しました。")
        End If
        If 処理2.Checked() = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07001C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市) '介護医療院
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                ' In this branch J0600B更 gets 0 rather than the Mn.複保F passed in the 処理1 branch.
                kou.J0600B更(0)

                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0600B画.aspx")
        End If
        If 処理4.Checked() = True Then
            PriSelSet(154)
            Window_Open("JPRINT.aspx?P=J", "様式６－Ｂ") '新しいWindowをOpen
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市) '介護医療院（市町村）
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－Ｂ", "") ' Log
            Prs_状況Set()
        End If
        If 処理5.Checked() = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY060B", "様式６－Ｂ", "実様6-B.csv")
        End If
        If 処理6.Checked() = True Then
            Window_Open("PDF/J06000B_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 様式６－１（１）: JIS前 runs three times, JISY07011 with 0, JISY07012 with 0, then JISY07011 again
    ''' with 2, and the last two arguments are StHcd組 and 887 instead of 1 and EdHcd市; the print
    ''' branch's JS印 uses the same pair.
    ''' </summary>
    Protected Sub 様060110_Click(sender As Object, e As EventArgs) Handles 様060110.Click
        Prs_処理Ctrl()
        If 処理2.Checked() = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887) '自立支援施設予算計算書（短期入所生活介護）
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887) '認知症対応型予算計算書（短期入所生活介護）
                ' 様060110Z repeats only this call on its own before running the same kou sequence.
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887) '栄養マネジメントに係る加算予算計算書（短期入所生活介護）
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J06011更CL1(0)
                kou.J06011更CL2(0)
                kou.J06011更11(0)
                kou.J06011更ST()
                kou.J06011更12(0)
                kou.J06011更13(0)
                kou.J06011更21(0)
                ' Z-named calls are interleaved with the J06011 ones: Z更21 comes just before the
                ' second ST(), and Z更CL1, Z更22, Z更23, Z更51, Z更24 and Z更25 run after 更23 and before
                ' the 31 group, in exactly that order.
                kou.J06011Z更21(0)
                kou.J06011更ST()
                kou.J06011更22(0)
                kou.J06011更23(0)
                kou.J06011Z更CL1(0)
                kou.J06011Z更22(0)
                kou.J06011Z更23(0)
                kou.J06011Z更51(0)
                kou.J06011Z更24(0)
                kou.J06011Z更25(0)
                kou.J06011更31(0)
                kou.J06011更ST()
                kou.J06011更32(0)
                kou.J06011更33(0)
                kou.J06011更41(0)
                kou.J06011更ST()
                kou.J06011更42(0)
                kou.J06011更43(0)
                kou.J06011更51(0)
                kou.J06011更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06011画.aspx")
        End If
        If 処理4.Checked() = True Then
            PriSelSet(155)
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１）") '新しいWindowをOpen
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '自立支援施設予算計算書（短期入所生活介護）
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１）", "") ' Log
            Prs_状況Set()
        End If
        If 処理5.Checked() = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06011", "様式６－１（１）", "実様6-1(1).csv")
        End If
        If 処理6.Checked() = True Then
            ' J060101 in the PDF name and JY06011 in the CSV id are separate literals; neither is
            ' derived from the other.
            Window_Open("PDF/J060101_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 続紙 handler of 様060110: 処理2 runs only the JISY07011 call with 2, then the whole J06011 and
    ''' J06011Z sequence exactly as in 様060110, and redirects to J06011Z画.aspx.
    ''' </summary>
    Protected Sub 様060110Z_Click(sender As Object, e As EventArgs) Handles 様060110Z.Click
        Prs_処理Ctrl()
        If 処理2.Checked() = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887) '栄養マネジメントに係る加算予算計算書（短期入所生活介護）
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J06011更CL1(0)
                kou.J06011更CL2(0)
                kou.J06011更11(0)
                kou.J06011更ST()
                kou.J06011更12(0)
                kou.J06011更13(0)
                kou.J06011更21(0)
                kou.J06011Z更21(0)
                kou.J06011更ST()
                kou.J06011更22(0)
                kou.J06011更23(0)
                kou.J06011Z更CL1(0)
                kou.J06011Z更22(0)
                kou.J06011Z更23(0)
                kou.J06011Z更51(0)
                kou.J06011Z更24(0)
                kou.J06011Z更25(0)
                kou.J06011更31(0)
                kou.J06011更ST()
                kou.J06011更32(0)
                kou.J06011更33(0)
                kou.J06011更41(0)
                kou.J06011更ST()
                kou.J06011更42(0)
                kou.J06011更43(0)
                kou.J06011更51(0)
                kou.J06011更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06011Z画.aspx")
        End If
        If 処理4.Checked() = True Then
            PriSelSet(156)
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１）続紙") '新しいWindowをOpen
            ' Same JS印 call with the same arguments as in 様060110; only the PriSelSet number, the
            ' window title and the log text differ.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '栄養マネジメントに係る加算予算計算書（短期入所生活介護）
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１）続紙", "") ' Log
            Prs_状況Set()
        End If
        If 処理5.Checked() = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06011Z", "様式６－１（１）続紙", "実様6-1(1)続.csv")
        End If
        If 処理6.Checked() = True Then
            Window_Open("PDF/J060101Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' 様式６－１（１－１）: the J060111 counterpart of 様060110, with fifth arguments 3, 3 and 4 in place of
    ''' 0, 0 and 2 and the same interleaving of Z-named calls.
    ''' </summary>
    Protected Sub 様060111_Click(sender As Object, e As EventArgs) Handles 様060111.Click
        Prs_処理Ctrl()
        If 処理2.Checked() = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 3, Mn.複保F, StHcd組, 887) '自立支援施設予算計算書（介護予防短期入所生活介護）
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 3, Mn.複保F, StHcd組, 887) '認知症対応型予算計算書（介護予防短期入所生活介護）
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 4, Mn.複保F, StHcd組, 887) '栄養マネジメントに係る加算予算計算書（介護予防短期入所生活介護）
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J060111更CL1(0)
                kou.J060111更CL2(0)
                kou.J060111更11(0)
                kou.J060111更ST()
                kou.J060111更12(0)
                kou.J060111更13(0)
                kou.J060111更21(0)
                kou.J060111Z更21(0)
                kou.J060111更ST()
                kou.J060111更22(0)
                kou.J060111更23(0)
                kou.J060111Z更CL1(0)
                kou.J060111Z更22(0)
                kou.J060111Z更23(0)
                kou.J060111Z更51(0)
                kou.J060111Z更24(0)
                kou.J060111Z更25(0)
                kou.J060111更31(0)
                kou.J060111更ST()
                kou.J060111更32(0)
                kou.J060111更33(0)
                kou.J060111更41(0)
                kou.J060111更ST()
                kou.J060111更42(0)
                kou.J060111更43(0)
                kou.J060111更51(0)
                kou.J060111更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J060111画.aspx")
        End If
        If 処理4.Checked() = True Then
            PriSelSet(157)
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１－１）") '新しいWindowをOpen
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '自立支援施設予算計算書（介護予防短期入所生活介護）
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－１）", "") ' Log
            Prs_状況Set()
        End If
        If 処理5.Checked() = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY060111", "様式６－１（１－１）", "実様6-1(1-1).csv")
        End If
        If 処理6.Checked() = True Then
            Window_Open("PDF/J0601011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 続紙 handler of 様060111: only the JISY07011 call with 4 runs before the same full J060111
    ''' sequence, and the redirect goes to J060111Z画.aspx.
    ''' </summary>
    Protected Sub 様060111Z_Click(sender As Object, e As EventArgs) Handles 様060111Z.Click
        Prs_処理Ctrl()
        If 処理2.Checked() = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 4, Mn.複保F, StHcd組, 887) '栄養マネジメントに係る加算予算計算書（介護予防短期入所生活介護）
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J060111更CL1(0)
                kou.J060111更CL2(0)
                kou.J060111更11(0)
                kou.J060111更ST()
                kou.J060111更12(0)
                kou.J060111更13(0)
                kou.J060111更21(0)
                kou.J060111Z更21(0)
                kou.J060111更ST()
                kou.J060111更22(0)
                kou.J060111更23(0)
                kou.J060111Z更CL1(0)
                kou.J060111Z更22(0)
                kou.J060111Z更23(0)
                kou.J060111Z更51(0)
                kou.J060111Z更24(0)
                kou.J060111Z更25(0)
                kou.J060111更31(0)
                kou.J060111更ST()
                kou.J060111更32(0)
                kou.J060111更33(0)
                kou.J060111更41(0)
                kou.J060111更ST()
                kou.J060111更42(0)
                kou.J060111更43(0)
                kou.J060111更51(0)
                kou.J060111更52(0)
                Finally
                kou.Close()
                End Try

            End If
            Response.Redirect("J060111Z画.aspx")
        End If
        If 処理4.Checked() = True Then
            PriSelSet(158)
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１－１）続紙") '新しいWindowをOpen
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '栄養マネジメントに係る加算予算計算書（介護予防短期入所生活介護）
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－１）続紙", "") ' Log
            Prs_状況Set()
        End If
        If 処理5.Checked() = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY060111Z", "様式６－１（１－１）続紙", "実様6-1(1-1)続.csv")
        End If
        If 処理6.Checked() = True Then
            ' The PDF name uses J0601011Z while the CSV id above is JY060111Z, so the two strings
            ' must be edited separately.
            Window_Open("PDF/J0601011Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
End Class
